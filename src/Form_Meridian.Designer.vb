<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Meridian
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Meridian))
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.ButtonSetMD = New System.Windows.Forms.Button()
        Me.ButtonGetMD = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MerWest = New System.Windows.Forms.RadioButton()
        Me.MerEast = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.MDss = New System.Windows.Forms.NumericUpDown()
        Me.MDs = New System.Windows.Forms.NumericUpDown()
        Me.MDm = New System.Windows.Forms.NumericUpDown()
        Me.MDh = New System.Windows.Forms.NumericUpDown()
        Me.ButtonClear = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.MDss, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MDs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MDm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MDh, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ButtonClose
        '
        Me.ButtonClose.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonClose.Location = New System.Drawing.Point(191, 5)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(48, 21)
        Me.ButtonClose.TabIndex = 302
        Me.ButtonClose.TabStop = False
        Me.ButtonClose.Text = "Close"
        Me.ButtonClose.UseVisualStyleBackColor = True
        '
        'ButtonSetMD
        '
        Me.ButtonSetMD.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonSetMD.Location = New System.Drawing.Point(65, 5)
        Me.ButtonSetMD.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.ButtonSetMD.Name = "ButtonSetMD"
        Me.ButtonSetMD.Size = New System.Drawing.Size(52, 21)
        Me.ButtonSetMD.TabIndex = 303
        Me.ButtonSetMD.Text = "Set"
        Me.ButtonSetMD.UseVisualStyleBackColor = True
        '
        'ButtonGetMD
        '
        Me.ButtonGetMD.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonGetMD.Location = New System.Drawing.Point(5, 5)
        Me.ButtonGetMD.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.ButtonGetMD.Name = "ButtonGetMD"
        Me.ButtonGetMD.Size = New System.Drawing.Size(52, 21)
        Me.ButtonGetMD.TabIndex = 301
        Me.ButtonGetMD.Text = "Get"
        Me.ButtonGetMD.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 125)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(1, 0, 18, 0)
        Me.StatusStrip1.Size = New System.Drawing.Size(245, 22)
        Me.StatusStrip1.TabIndex = 304
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel
        '
        Me.ToolStripStatusLabel.Name = "ToolStripStatusLabel"
        Me.ToolStripStatusLabel.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
        Me.ToolStripStatusLabel.Size = New System.Drawing.Size(226, 17)
        Me.ToolStripStatusLabel.Spring = True
        Me.ToolStripStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MerWest
        '
        Me.MerWest.AutoSize = True
        Me.MerWest.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MerWest.Location = New System.Drawing.Point(12, 32)
        Me.MerWest.Name = "MerWest"
        Me.MerWest.Size = New System.Drawing.Size(59, 18)
        Me.MerWest.TabIndex = 306
        Me.MerWest.TabStop = True
        Me.MerWest.Text = "West"
        Me.MerWest.UseVisualStyleBackColor = True
        '
        'MerEast
        '
        Me.MerEast.AutoSize = True
        Me.MerEast.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MerEast.Location = New System.Drawing.Point(77, 32)
        Me.MerEast.Name = "MerEast"
        Me.MerEast.Size = New System.Drawing.Size(53, 18)
        Me.MerEast.TabIndex = 305
        Me.MerEast.TabStop = True
        Me.MerEast.Text = "East"
        Me.MerEast.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(76, 54)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(22, 16)
        Me.Label3.TabIndex = 314
        Me.Label3.Text = "m"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(27, 54)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(17, 16)
        Me.Label4.TabIndex = 313
        Me.Label4.Text = "h"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(136, 54)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(16, 16)
        Me.Label2.TabIndex = 312
        Me.Label2.Text = "s"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(179, 54)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(21, 16)
        Me.Label1.TabIndex = 311
        Me.Label1.Text = ".s"
        '
        'MDss
        '
        Me.MDss.AllowDrop = True
        Me.MDss.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MDss.Location = New System.Drawing.Point(179, 72)
        Me.MDss.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.MDss.Name = "MDss"
        Me.MDss.Size = New System.Drawing.Size(40, 27)
        Me.MDss.TabIndex = 310
        Me.MDss.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'MDs
        '
        Me.MDs.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MDs.Location = New System.Drawing.Point(123, 72)
        Me.MDs.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.MDs.Name = "MDs"
        Me.MDs.Size = New System.Drawing.Size(50, 27)
        Me.MDs.TabIndex = 309
        Me.MDs.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'MDm
        '
        Me.MDm.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MDm.Location = New System.Drawing.Point(67, 72)
        Me.MDm.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.MDm.Name = "MDm"
        Me.MDm.Size = New System.Drawing.Size(50, 27)
        Me.MDm.TabIndex = 308
        Me.MDm.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'MDh
        '
        Me.MDh.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MDh.Location = New System.Drawing.Point(11, 72)
        Me.MDh.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.MDh.Name = "MDh"
        Me.MDh.Size = New System.Drawing.Size(50, 27)
        Me.MDh.TabIndex = 307
        Me.MDh.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ButtonClear
        '
        Me.ButtonClear.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonClear.Location = New System.Drawing.Point(125, 5)
        Me.ButtonClear.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.ButtonClear.Name = "ButtonClear"
        Me.ButtonClear.Size = New System.Drawing.Size(52, 21)
        Me.ButtonClear.TabIndex = 315
        Me.ButtonClear.Text = "Clear"
        Me.ButtonClear.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(12, 105)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(183, 14)
        Me.Label5.TabIndex = 316
        Me.Label5.Text = "GOTCP3 Rev. S and later only"
        '
        'Form_Meridian
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(245, 147)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.ButtonClear)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.MDss)
        Me.Controls.Add(Me.MDs)
        Me.Controls.Add(Me.MDm)
        Me.Controls.Add(Me.MDh)
        Me.Controls.Add(Me.MerWest)
        Me.Controls.Add(Me.MerEast)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ButtonClose)
        Me.Controls.Add(Me.ButtonSetMD)
        Me.Controls.Add(Me.ButtonGetMD)
        Me.DataBindings.Add(New System.Windows.Forms.Binding("Location", My.MySettings.Default, "MeridianPos", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = My.MySettings.Default.MeridianPos
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_Meridian"
        Me.Text = "WELTEDEX Logical Meridian Offset"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.MDss, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MDs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MDm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MDh, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
    Friend WithEvents ButtonSetMD As System.Windows.Forms.Button
    Friend WithEvents ButtonGetMD As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents MerWest As System.Windows.Forms.RadioButton
    Friend WithEvents MerEast As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents MDss As System.Windows.Forms.NumericUpDown
    Friend WithEvents MDs As System.Windows.Forms.NumericUpDown
    Friend WithEvents MDm As System.Windows.Forms.NumericUpDown
    Friend WithEvents MDh As System.Windows.Forms.NumericUpDown
    Friend WithEvents ButtonClear As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
End Class
