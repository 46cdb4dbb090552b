<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_FOCUS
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_FOCUS))
        Me.ButtonFocusRestore = New System.Windows.Forms.Button()
        Me.LabelClearFocus = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.TextBoxFocusCount = New System.Windows.Forms.TextBox()
        Me.ButtonFocusIn = New System.Windows.Forms.Button()
        Me.ButtonFocusOut = New System.Windows.Forms.Button()
        Me.CheckBoxFocusTime = New System.Windows.Forms.CheckBox()
        Me.NumericUpDownFocus = New System.Windows.Forms.NumericUpDown()
        Me.RadioButtonUnk = New System.Windows.Forms.RadioButton()
        Me.ButtonFocusStop = New System.Windows.Forms.Button()
        Me.RadioButtonFocusFast = New System.Windows.Forms.RadioButton()
        Me.RadioButtonFocusSlow = New System.Windows.Forms.RadioButton()
        Me.TimerI = New System.Windows.Forms.Timer(Me.components)
        Me.TimerO = New System.Windows.Forms.Timer(Me.components)
        Me.TimerProgI = New System.Windows.Forms.Timer(Me.components)
        Me.TimerProgO = New System.Windows.Forms.Timer(Me.components)
        Me.TimerHomeI = New System.Windows.Forms.Timer(Me.components)
        Me.TimerHomeO = New System.Windows.Forms.Timer(Me.components)
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ButtonKeyboard = New System.Windows.Forms.Button()
        Me.LabelKeyHelp = New System.Windows.Forms.Label()
        Me.GroupBox6.SuspendLayout()
        CType(Me.NumericUpDownFocus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ButtonFocusRestore
        '
        Me.ButtonFocusRestore.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonFocusRestore.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonFocusRestore.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonFocusRestore.Location = New System.Drawing.Point(171, 34)
        Me.ButtonFocusRestore.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.ButtonFocusRestore.Name = "ButtonFocusRestore"
        Me.ButtonFocusRestore.Size = New System.Drawing.Size(62, 21)
        Me.ButtonFocusRestore.TabIndex = 54
        Me.ButtonFocusRestore.TabStop = False
        Me.ButtonFocusRestore.Text = "Restore"
        Me.ButtonFocusRestore.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButtonFocusRestore.UseVisualStyleBackColor = True
        '
        'LabelClearFocus
        '
        Me.LabelClearFocus.AutoSize = True
        Me.LabelClearFocus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelClearFocus.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelClearFocus.Location = New System.Drawing.Point(167, 95)
        Me.LabelClearFocus.Name = "LabelClearFocus"
        Me.LabelClearFocus.Padding = New System.Windows.Forms.Padding(0, 0, 0, 1)
        Me.LabelClearFocus.Size = New System.Drawing.Size(36, 16)
        Me.LabelClearFocus.TabIndex = 53
        Me.LabelClearFocus.Text = "Zero"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(164, 62)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(26, 13)
        Me.Label2.TabIndex = 52
        Me.Label2.Text = "ms"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.TextBoxFocusCount)
        Me.GroupBox6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.Location = New System.Drawing.Point(9, 83)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(149, 34)
        Me.GroupBox6.TabIndex = 51
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "In-Out"
        '
        'TextBoxFocusCount
        '
        Me.TextBoxFocusCount.BackColor = System.Drawing.SystemColors.Control
        Me.TextBoxFocusCount.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxFocusCount.Font = New System.Drawing.Font("Verdana", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxFocusCount.ForeColor = System.Drawing.Color.Black
        Me.TextBoxFocusCount.Location = New System.Drawing.Point(6, 12)
        Me.TextBoxFocusCount.Name = "TextBoxFocusCount"
        Me.TextBoxFocusCount.Size = New System.Drawing.Size(137, 17)
        Me.TextBoxFocusCount.TabIndex = 13
        Me.TextBoxFocusCount.TabStop = False
        Me.TextBoxFocusCount.Text = "0"
        Me.TextBoxFocusCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ButtonFocusIn
        '
        Me.ButtonFocusIn.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonFocusIn.Location = New System.Drawing.Point(5, 5)
        Me.ButtonFocusIn.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.ButtonFocusIn.Name = "ButtonFocusIn"
        Me.ButtonFocusIn.Size = New System.Drawing.Size(52, 21)
        Me.ButtonFocusIn.TabIndex = 1
        Me.ButtonFocusIn.Text = "In"
        Me.ButtonFocusIn.UseVisualStyleBackColor = True
        '
        'ButtonFocusOut
        '
        Me.ButtonFocusOut.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonFocusOut.Location = New System.Drawing.Point(125, 5)
        Me.ButtonFocusOut.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.ButtonFocusOut.Name = "ButtonFocusOut"
        Me.ButtonFocusOut.Size = New System.Drawing.Size(52, 21)
        Me.ButtonFocusOut.TabIndex = 2
        Me.ButtonFocusOut.Text = "Out"
        Me.ButtonFocusOut.UseVisualStyleBackColor = True
        '
        'CheckBoxFocusTime
        '
        Me.CheckBoxFocusTime.AutoSize = True
        Me.CheckBoxFocusTime.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxFocusTime.Location = New System.Drawing.Point(12, 61)
        Me.CheckBoxFocusTime.Name = "CheckBoxFocusTime"
        Me.CheckBoxFocusTime.Size = New System.Drawing.Size(66, 17)
        Me.CheckBoxFocusTime.TabIndex = 50
        Me.CheckBoxFocusTime.TabStop = False
        Me.CheckBoxFocusTime.Text = "Timed"
        Me.CheckBoxFocusTime.UseVisualStyleBackColor = True
        '
        'NumericUpDownFocus
        '
        Me.NumericUpDownFocus.BackColor = System.Drawing.SystemColors.Control
        Me.NumericUpDownFocus.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDownFocus.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.NumericUpDownFocus.Location = New System.Drawing.Point(84, 60)
        Me.NumericUpDownFocus.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NumericUpDownFocus.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDownFocus.Name = "NumericUpDownFocus"
        Me.NumericUpDownFocus.Size = New System.Drawing.Size(74, 21)
        Me.NumericUpDownFocus.TabIndex = 49
        Me.NumericUpDownFocus.TabStop = False
        Me.NumericUpDownFocus.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDownFocus.Value = New Decimal(New Integer() {1000, 0, 0, 0})
        '
        'RadioButtonUnk
        '
        Me.RadioButtonUnk.AutoSize = True
        Me.RadioButtonUnk.Checked = True
        Me.RadioButtonUnk.Location = New System.Drawing.Point(138, 36)
        Me.RadioButtonUnk.Name = "RadioButtonUnk"
        Me.RadioButtonUnk.Size = New System.Drawing.Size(31, 17)
        Me.RadioButtonUnk.TabIndex = 48
        Me.RadioButtonUnk.TabStop = True
        Me.RadioButtonUnk.Text = "?"
        Me.RadioButtonUnk.UseVisualStyleBackColor = True
        Me.RadioButtonUnk.Visible = False
        '
        'ButtonFocusStop
        '
        Me.ButtonFocusStop.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonFocusStop.Location = New System.Drawing.Point(65, 5)
        Me.ButtonFocusStop.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.ButtonFocusStop.Name = "ButtonFocusStop"
        Me.ButtonFocusStop.Size = New System.Drawing.Size(52, 21)
        Me.ButtonFocusStop.TabIndex = 3
        Me.ButtonFocusStop.Text = "Stop"
        Me.ButtonFocusStop.UseVisualStyleBackColor = True
        '
        'RadioButtonFocusFast
        '
        Me.RadioButtonFocusFast.AutoSize = True
        Me.RadioButtonFocusFast.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButtonFocusFast.Location = New System.Drawing.Point(12, 35)
        Me.RadioButtonFocusFast.Name = "RadioButtonFocusFast"
        Me.RadioButtonFocusFast.Size = New System.Drawing.Size(53, 17)
        Me.RadioButtonFocusFast.TabIndex = 44
        Me.RadioButtonFocusFast.Text = "Fast"
        Me.RadioButtonFocusFast.UseVisualStyleBackColor = True
        '
        'RadioButtonFocusSlow
        '
        Me.RadioButtonFocusSlow.AutoSize = True
        Me.RadioButtonFocusSlow.FlatAppearance.CheckedBackColor = System.Drawing.Color.White
        Me.RadioButtonFocusSlow.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButtonFocusSlow.Location = New System.Drawing.Point(84, 35)
        Me.RadioButtonFocusSlow.Name = "RadioButtonFocusSlow"
        Me.RadioButtonFocusSlow.Size = New System.Drawing.Size(55, 17)
        Me.RadioButtonFocusSlow.TabIndex = 43
        Me.RadioButtonFocusSlow.Text = "Slow"
        Me.RadioButtonFocusSlow.UseVisualStyleBackColor = True
        '
        'TimerI
        '
        '
        'TimerO
        '
        '
        'TimerProgI
        '
        Me.TimerProgI.Interval = 500
        '
        'TimerProgO
        '
        Me.TimerProgO.Interval = 500
        '
        'TimerHomeI
        '
        '
        'TimerHomeO
        '
        '
        'ButtonClose
        '
        Me.ButtonClose.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonClose.Location = New System.Drawing.Point(185, 5)
        Me.ButtonClose.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(48, 21)
        Me.ButtonClose.TabIndex = 55
        Me.ButtonClose.TabStop = False
        Me.ButtonClose.Text = "Close"
        Me.ButtonClose.UseVisualStyleBackColor = True
        '
        'ButtonKeyboard
        '
        Me.ButtonKeyboard.Location = New System.Drawing.Point(201, 61)
        Me.ButtonKeyboard.Name = "ButtonKeyboard"
        Me.ButtonKeyboard.Size = New System.Drawing.Size(32, 21)
        Me.ButtonKeyboard.TabIndex = 57
        Me.ButtonKeyboard.Text = "KB"
        Me.ToolTip1.SetToolTip(Me.ButtonKeyboard, "Click to activate keyboard control")
        Me.ButtonKeyboard.UseVisualStyleBackColor = True
        '
        'LabelKeyHelp
        '
        Me.LabelKeyHelp.AutoSize = True
        Me.LabelKeyHelp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelKeyHelp.Location = New System.Drawing.Point(218, 85)
        Me.LabelKeyHelp.Name = "LabelKeyHelp"
        Me.LabelKeyHelp.Size = New System.Drawing.Size(15, 15)
        Me.LabelKeyHelp.TabIndex = 74
        Me.LabelKeyHelp.Text = "?"
        Me.ToolTip1.SetToolTip(Me.LabelKeyHelp, "Keyboard Help")
        '
        'Form_FOCUS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(238, 121)
        Me.Controls.Add(Me.LabelKeyHelp)
        Me.Controls.Add(Me.ButtonKeyboard)
        Me.Controls.Add(Me.ButtonClose)
        Me.Controls.Add(Me.ButtonFocusRestore)
        Me.Controls.Add(Me.LabelClearFocus)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.ButtonFocusIn)
        Me.Controls.Add(Me.ButtonFocusOut)
        Me.Controls.Add(Me.CheckBoxFocusTime)
        Me.Controls.Add(Me.NumericUpDownFocus)
        Me.Controls.Add(Me.RadioButtonUnk)
        Me.Controls.Add(Me.ButtonFocusStop)
        Me.Controls.Add(Me.RadioButtonFocusFast)
        Me.Controls.Add(Me.RadioButtonFocusSlow)
        Me.DataBindings.Add(New System.Windows.Forms.Binding("Location", My.MySettings.Default, "FocusPos", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = My.MySettings.Default.FocusPos
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_FOCUS"
        Me.ShowInTaskbar = False
        Me.Text = "AP  Focus"
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.NumericUpDownFocus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonFocusRestore As System.Windows.Forms.Button
    Friend WithEvents LabelClearFocus As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBoxFocusCount As System.Windows.Forms.TextBox
    Friend WithEvents ButtonFocusIn As System.Windows.Forms.Button
    Friend WithEvents ButtonFocusOut As System.Windows.Forms.Button
    Friend WithEvents CheckBoxFocusTime As System.Windows.Forms.CheckBox
    Friend WithEvents NumericUpDownFocus As System.Windows.Forms.NumericUpDown
    Friend WithEvents RadioButtonUnk As System.Windows.Forms.RadioButton
    Friend WithEvents ButtonFocusStop As System.Windows.Forms.Button
    Friend WithEvents RadioButtonFocusFast As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonFocusSlow As System.Windows.Forms.RadioButton
    Friend WithEvents TimerI As System.Windows.Forms.Timer
    Friend WithEvents TimerO As System.Windows.Forms.Timer
    Friend WithEvents TimerProgI As System.Windows.Forms.Timer
    Friend WithEvents TimerProgO As System.Windows.Forms.Timer
    Friend WithEvents TimerHomeI As System.Windows.Forms.Timer
    Friend WithEvents TimerHomeO As System.Windows.Forms.Timer
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ButtonKeyboard As System.Windows.Forms.Button
    Friend WithEvents LabelKeyHelp As System.Windows.Forms.Label
End Class
