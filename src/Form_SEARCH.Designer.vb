<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_SEARCH
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_SEARCH))
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ButtonStart = New System.Windows.Forms.Button()
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.SlewMs = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button1x = New System.Windows.Forms.Button()
        Me.Button12x = New System.Windows.Forms.Button()
        Me.Button64x = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ButtonSave = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ButtonRestore = New System.Windows.Forms.Button()
        Me.DelayMS = New System.Windows.Forms.NumericUpDown()
        Me.ButtonVar = New System.Windows.Forms.Button()
        Me.Button600x = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer4 = New System.Windows.Forms.Timer(Me.components)
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LabelRADEC = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LabelS = New System.Windows.Forms.Label()
        Me.LabelW = New System.Windows.Forms.Label()
        Me.LabelE = New System.Windows.Forms.Label()
        Me.LabelN = New System.Windows.Forms.Label()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.SlewMs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DelayMS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 161)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(1, 0, 18, 0)
        Me.StatusStrip1.Size = New System.Drawing.Size(291, 22)
        Me.StatusStrip1.TabIndex = 0
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(272, 17)
        Me.ToolStripStatusLabel1.Spring = True
        Me.ToolStripStatusLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonStart
        '
        Me.ButtonStart.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonStart.Location = New System.Drawing.Point(8, 56)
        Me.ButtonStart.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.ButtonStart.Name = "ButtonStart"
        Me.ButtonStart.Size = New System.Drawing.Size(82, 31)
        Me.ButtonStart.TabIndex = 1
        Me.ButtonStart.Text = "Begin"
        Me.ButtonStart.UseVisualStyleBackColor = True
        '
        'ButtonClose
        '
        Me.ButtonClose.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonClose.Location = New System.Drawing.Point(232, 5)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(54, 21)
        Me.ButtonClose.TabIndex = 13
        Me.ButtonClose.Text = "Close"
        Me.ButtonClose.UseVisualStyleBackColor = True
        '
        'SlewMs
        '
        Me.SlewMs.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.SlewMs.Location = New System.Drawing.Point(8, 27)
        Me.SlewMs.Maximum = New Decimal(New Integer() {9000, 0, 0, 0})
        Me.SlewMs.Name = "SlewMs"
        Me.SlewMs.Size = New System.Drawing.Size(82, 22)
        Me.SlewMs.TabIndex = 18
        Me.SlewMs.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.SlewMs, "Milliseconds to move NSEW")
        Me.SlewMs.Value = New Decimal(New Integer() {500, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(5, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(89, 19)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "MS to move"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button1x
        '
        Me.Button1x.Location = New System.Drawing.Point(63, 109)
        Me.Button1x.Name = "Button1x"
        Me.Button1x.Size = New System.Drawing.Size(48, 23)
        Me.Button1x.TabIndex = 21
        Me.Button1x.Text = "1x"
        Me.Button1x.UseVisualStyleBackColor = True
        '
        'Button12x
        '
        Me.Button12x.Location = New System.Drawing.Point(118, 109)
        Me.Button12x.Name = "Button12x"
        Me.Button12x.Size = New System.Drawing.Size(48, 23)
        Me.Button12x.TabIndex = 22
        Me.Button12x.Text = "12x"
        Me.Button12x.UseVisualStyleBackColor = True
        '
        'Button64x
        '
        Me.Button64x.Location = New System.Drawing.Point(174, 109)
        Me.Button64x.Name = "Button64x"
        Me.Button64x.Size = New System.Drawing.Size(48, 23)
        Me.Button64x.TabIndex = 23
        Me.Button64x.Text = "64x"
        Me.Button64x.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(109, 94)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(68, 13)
        Me.Label2.TabIndex = 25
        Me.Label2.Text = "Slew rate"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ButtonSave
        '
        Me.ButtonSave.Location = New System.Drawing.Point(109, 55)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(82, 32)
        Me.ButtonSave.TabIndex = 26
        Me.ButtonSave.Text = "Save"
        Me.ToolTip1.SetToolTip(Me.ButtonSave, "Save current mount position")
        Me.ButtonSave.UseVisualStyleBackColor = True
        '
        'ButtonRestore
        '
        Me.ButtonRestore.Enabled = False
        Me.ButtonRestore.Location = New System.Drawing.Point(202, 55)
        Me.ButtonRestore.Name = "ButtonRestore"
        Me.ButtonRestore.Size = New System.Drawing.Size(82, 32)
        Me.ButtonRestore.TabIndex = 27
        Me.ButtonRestore.Text = "Restore"
        Me.ToolTip1.SetToolTip(Me.ButtonRestore, "Slew mount to saved position")
        Me.ButtonRestore.UseVisualStyleBackColor = True
        '
        'DelayMS
        '
        Me.DelayMS.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.DelayMS.Location = New System.Drawing.Point(96, 26)
        Me.DelayMS.Maximum = New Decimal(New Integer() {9000, 0, 0, 0})
        Me.DelayMS.Minimum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.DelayMS.Name = "DelayMS"
        Me.DelayMS.Size = New System.Drawing.Size(82, 22)
        Me.DelayMS.TabIndex = 31
        Me.DelayMS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.DelayMS, "Milliseconds to delay between NSEW")
        Me.DelayMS.Value = New Decimal(New Integer() {200, 0, 0, 0})
        '
        'ButtonVar
        '
        Me.ButtonVar.Location = New System.Drawing.Point(8, 109)
        Me.ButtonVar.Name = "ButtonVar"
        Me.ButtonVar.Size = New System.Drawing.Size(48, 23)
        Me.ButtonVar.TabIndex = 33
        Me.ButtonVar.Text = "Var."
        Me.ToolTip1.SetToolTip(Me.ButtonVar, "GTOCP3 variable slew rate")
        Me.ButtonVar.UseVisualStyleBackColor = True
        '
        'Button600x
        '
        Me.Button600x.Location = New System.Drawing.Point(230, 109)
        Me.Button600x.Name = "Button600x"
        Me.Button600x.Size = New System.Drawing.Size(50, 23)
        Me.Button600x.TabIndex = 28
        Me.Button600x.Text = "600x"
        Me.Button600x.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Interval = 200
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(5, 140)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(105, 14)
        Me.Label3.TabIndex = 29
        Me.Label3.Text = "Saved RA/DEC"
        '
        'LabelRADEC
        '
        Me.LabelRADEC.AutoSize = True
        Me.LabelRADEC.ForeColor = System.Drawing.Color.MediumBlue
        Me.LabelRADEC.Location = New System.Drawing.Point(115, 140)
        Me.LabelRADEC.Name = "LabelRADEC"
        Me.LabelRADEC.Size = New System.Drawing.Size(170, 14)
        Me.LabelRADEC.TabIndex = 30
        Me.LabelRADEC.Text = "00:00:00.0  +00*00:00"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(91, 6)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(89, 19)
        Me.Label4.TabIndex = 32
        Me.Label4.Text = "MS delay"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelS
        '
        Me.LabelS.AutoSize = True
        Me.LabelS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelS.Location = New System.Drawing.Point(201, 36)
        Me.LabelS.Name = "LabelS"
        Me.LabelS.Size = New System.Drawing.Size(15, 13)
        Me.LabelS.TabIndex = 37
        Me.LabelS.Text = "S"
        '
        'LabelW
        '
        Me.LabelW.AutoSize = True
        Me.LabelW.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelW.Location = New System.Drawing.Point(183, 24)
        Me.LabelW.Name = "LabelW"
        Me.LabelW.Size = New System.Drawing.Size(19, 13)
        Me.LabelW.TabIndex = 36
        Me.LabelW.Text = "W"
        '
        'LabelE
        '
        Me.LabelE.AutoSize = True
        Me.LabelE.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelE.Location = New System.Drawing.Point(216, 24)
        Me.LabelE.Name = "LabelE"
        Me.LabelE.Size = New System.Drawing.Size(15, 13)
        Me.LabelE.TabIndex = 35
        Me.LabelE.Text = "E"
        '
        'LabelN
        '
        Me.LabelN.AutoSize = True
        Me.LabelN.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelN.Location = New System.Drawing.Point(200, 10)
        Me.LabelN.Name = "LabelN"
        Me.LabelN.Size = New System.Drawing.Size(16, 13)
        Me.LabelN.TabIndex = 34
        Me.LabelN.Text = "N"
        '
        'Form_SEARCH
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(291, 183)
        Me.Controls.Add(Me.LabelS)
        Me.Controls.Add(Me.LabelW)
        Me.Controls.Add(Me.LabelE)
        Me.Controls.Add(Me.LabelN)
        Me.Controls.Add(Me.ButtonVar)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.DelayMS)
        Me.Controls.Add(Me.LabelRADEC)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Button600x)
        Me.Controls.Add(Me.ButtonRestore)
        Me.Controls.Add(Me.ButtonSave)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Button1x)
        Me.Controls.Add(Me.Button12x)
        Me.Controls.Add(Me.Button64x)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.SlewMs)
        Me.Controls.Add(Me.ButtonClose)
        Me.Controls.Add(Me.ButtonStart)
        Me.Controls.Add(Me.StatusStrip1)
        Me.DataBindings.Add(New System.Windows.Forms.Binding("Location", My.MySettings.Default, "SearchPos", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = My.MySettings.Default.SearchPos
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_SEARCH"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "AP  Search"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.SlewMs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DelayMS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ButtonStart As System.Windows.Forms.Button
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
    Friend WithEvents SlewMs As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button1x As System.Windows.Forms.Button
    Friend WithEvents Button12x As System.Windows.Forms.Button
    Friend WithEvents Button64x As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ButtonSave As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ButtonRestore As System.Windows.Forms.Button
    Friend WithEvents Button600x As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    Friend WithEvents Timer4 As System.Windows.Forms.Timer
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LabelRADEC As System.Windows.Forms.Label
    Friend WithEvents DelayMS As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ButtonVar As System.Windows.Forms.Button
    Friend WithEvents LabelS As System.Windows.Forms.Label
    Friend WithEvents LabelW As System.Windows.Forms.Label
    Friend WithEvents LabelE As System.Windows.Forms.Label
    Friend WithEvents LabelN As System.Windows.Forms.Label
End Class
