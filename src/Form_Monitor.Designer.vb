<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Monitor
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ButtonUpdate = New System.Windows.Forms.Button()
        Me.TextPos = New System.Windows.Forms.RichTextBox()
        Me.SuspendLayout()
        '
        'ButtonUpdate
        '
        Me.ButtonUpdate.Dock = System.Windows.Forms.DockStyle.Left
        Me.ButtonUpdate.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonUpdate.Location = New System.Drawing.Point(0, 0)
        Me.ButtonUpdate.Name = "ButtonUpdate"
        Me.ButtonUpdate.Size = New System.Drawing.Size(58, 44)
        Me.ButtonUpdate.TabIndex = 0
        Me.ButtonUpdate.Text = "Update"
        Me.ButtonUpdate.UseVisualStyleBackColor = True
        '
        'TextPos
        '
        Me.TextPos.BackColor = System.Drawing.Color.Black
        Me.TextPos.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextPos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextPos.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextPos.ForeColor = System.Drawing.Color.White
        Me.TextPos.Location = New System.Drawing.Point(58, 0)
        Me.TextPos.Name = "TextPos"
        Me.TextPos.ReadOnly = True
        Me.TextPos.Size = New System.Drawing.Size(662, 44)
        Me.TextPos.TabIndex = 1
        Me.TextPos.Text = ""
        '
        'Form_Monitor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(720, 44)
        Me.Controls.Add(Me.TextPos)
        Me.Controls.Add(Me.ButtonUpdate)
        Me.DataBindings.Add(New System.Windows.Forms.Binding("Location", My.MySettings.Default, "MonitorPos", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Location = My.MySettings.Default.MonitorPos
        Me.Name = "Form_Monitor"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Scope & Dome Position"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonUpdate As System.Windows.Forms.Button
    Friend WithEvents TextPos As System.Windows.Forms.RichTextBox
End Class
