<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_TrackingRate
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.NumericUpDownRA = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDownRAinc = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.NumericUpDownDEC = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDownDECinc = New System.Windows.Forms.NumericUpDown()
        Me.ButtonSet = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.GroupBox1.SuspendLayout()
        CType(Me.NumericUpDownRA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownRAinc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.NumericUpDownDEC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownDECinc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.NumericUpDownRA)
        Me.GroupBox1.Controls.Add(Me.NumericUpDownRAinc)
        Me.GroupBox1.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.MediumBlue
        Me.GroupBox1.Location = New System.Drawing.Point(5, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(250, 54)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "RA rate"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 13)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Rate"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(140, 14)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 13)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Step"
        '
        'NumericUpDownRA
        '
        Me.NumericUpDownRA.DecimalPlaces = 5
        Me.NumericUpDownRA.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDownRA.Location = New System.Drawing.Point(8, 27)
        Me.NumericUpDownRA.Maximum = New Decimal(New Integer() {99999999, 0, 0, 327680})
        Me.NumericUpDownRA.Minimum = New Decimal(New Integer() {99999999, 0, 0, -2147155968})
        Me.NumericUpDownRA.Name = "NumericUpDownRA"
        Me.NumericUpDownRA.Size = New System.Drawing.Size(110, 23)
        Me.NumericUpDownRA.TabIndex = 1
        Me.NumericUpDownRA.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'NumericUpDownRAinc
        '
        Me.NumericUpDownRAinc.DecimalPlaces = 5
        Me.NumericUpDownRAinc.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDownRAinc.Location = New System.Drawing.Point(140, 27)
        Me.NumericUpDownRAinc.Maximum = New Decimal(New Integer() {99999999, 0, 0, 327680})
        Me.NumericUpDownRAinc.Name = "NumericUpDownRAinc"
        Me.NumericUpDownRAinc.Size = New System.Drawing.Size(100, 23)
        Me.NumericUpDownRAinc.TabIndex = 2
        Me.NumericUpDownRAinc.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.NumericUpDownDEC)
        Me.GroupBox2.Controls.Add(Me.NumericUpDownDECinc)
        Me.GroupBox2.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.MediumBlue
        Me.GroupBox2.Location = New System.Drawing.Point(5, 65)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(250, 54)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Dec rate"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 14)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 13)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Rate"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(140, 14)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 13)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "Step"
        '
        'NumericUpDownDEC
        '
        Me.NumericUpDownDEC.DecimalPlaces = 5
        Me.NumericUpDownDEC.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDownDEC.Location = New System.Drawing.Point(8, 27)
        Me.NumericUpDownDEC.Maximum = New Decimal(New Integer() {99999999, 0, 0, 327680})
        Me.NumericUpDownDEC.Minimum = New Decimal(New Integer() {99999999, 0, 0, -2147155968})
        Me.NumericUpDownDEC.Name = "NumericUpDownDEC"
        Me.NumericUpDownDEC.Size = New System.Drawing.Size(110, 23)
        Me.NumericUpDownDEC.TabIndex = 4
        Me.NumericUpDownDEC.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'NumericUpDownDECinc
        '
        Me.NumericUpDownDECinc.DecimalPlaces = 5
        Me.NumericUpDownDECinc.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDownDECinc.Location = New System.Drawing.Point(140, 27)
        Me.NumericUpDownDECinc.Maximum = New Decimal(New Integer() {99999999, 0, 0, 327680})
        Me.NumericUpDownDECinc.Name = "NumericUpDownDECinc"
        Me.NumericUpDownDECinc.Size = New System.Drawing.Size(100, 23)
        Me.NumericUpDownDECinc.TabIndex = 5
        Me.NumericUpDownDECinc.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'ButtonSet
        '
        Me.ButtonSet.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonSet.Location = New System.Drawing.Point(5, 125)
        Me.ButtonSet.Name = "ButtonSet"
        Me.ButtonSet.Size = New System.Drawing.Size(250, 21)
        Me.ButtonSet.TabIndex = 6
        Me.ButtonSet.Text = "Set tracking rate"
        Me.ButtonSet.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 152)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(260, 22)
        Me.StatusStrip1.TabIndex = 7
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel
        '
        Me.ToolStripStatusLabel.Name = "ToolStripStatusLabel"
        Me.ToolStripStatusLabel.Size = New System.Drawing.Size(245, 17)
        Me.ToolStripStatusLabel.Spring = True
        Me.ToolStripStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Form_TrackingRate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(260, 174)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ButtonSet)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.DataBindings.Add(New System.Windows.Forms.Binding("Location", My.MySettings.Default, "TrackingRatePos", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = My.MySettings.Default.TrackingRatePos
        Me.MaximizeBox = False
        Me.Name = "Form_TrackingRate"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "AP Tracking Rate"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.NumericUpDownRA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownRAinc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.NumericUpDownDEC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownDECinc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownRA As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDownRAinc As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownDEC As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDownDECinc As System.Windows.Forms.NumericUpDown
    Friend WithEvents ButtonSet As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
End Class
