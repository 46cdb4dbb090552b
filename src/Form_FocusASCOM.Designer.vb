<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_FocusASCOM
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_FocusASCOM))
        Me.LabelKeyHelp = New System.Windows.Forms.Label()
        Me.ButtonKeyboardDummy = New System.Windows.Forms.Button()
        Me.CheckBoxRev = New System.Windows.Forms.CheckBox()
        Me.ButtonStepDec = New System.Windows.Forms.Button()
        Me.ButtonStepInc = New System.Windows.Forms.Button()
        Me.NumericUpDownIncDec = New System.Windows.Forms.NumericUpDown()
        Me.LabelMaxStep = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.NumericUpDownMoveSize = New System.Windows.Forms.NumericUpDown()
        Me.ButtonFocusSet = New System.Windows.Forms.Button()
        Me.LabelMoving = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ButtonFocusPos = New System.Windows.Forms.Button()
        Me.ButtonProp = New System.Windows.Forms.Button()
        Me.ButtonFocusStop = New System.Windows.Forms.Button()
        Me.ButtonFocusOut = New System.Windows.Forms.Button()
        Me.ButtonFocusIn = New System.Windows.Forms.Button()
        Me.LabelDriverVersion = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.labelDriverId = New System.Windows.Forms.Label()
        Me.buttonConnect = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.buttonChoose = New System.Windows.Forms.Button()
        Me.TimerIsMoving = New System.Windows.Forms.Timer(Me.components)
        Me.LabelKey = New System.Windows.Forms.Label()
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.TextBoxPos = New System.Windows.Forms.MaskedTextBox()
        CType(Me.NumericUpDownIncDec, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownMoveSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelKeyHelp
        '
        Me.LabelKeyHelp.AutoSize = True
        Me.LabelKeyHelp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelKeyHelp.Location = New System.Drawing.Point(337, 32)
        Me.LabelKeyHelp.Name = "LabelKeyHelp"
        Me.LabelKeyHelp.Size = New System.Drawing.Size(15, 15)
        Me.LabelKeyHelp.TabIndex = 73
        Me.LabelKeyHelp.Text = "?"
        Me.ToolTip1.SetToolTip(Me.LabelKeyHelp, "Keyboard Help")
        '
        'ButtonKeyboardDummy
        '
        Me.ButtonKeyboardDummy.Enabled = False
        Me.ButtonKeyboardDummy.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonKeyboardDummy.Location = New System.Drawing.Point(303, 29)
        Me.ButtonKeyboardDummy.Name = "ButtonKeyboardDummy"
        Me.ButtonKeyboardDummy.Size = New System.Drawing.Size(32, 21)
        Me.ButtonKeyboardDummy.TabIndex = 72
        Me.ButtonKeyboardDummy.Text = "KB"
        Me.ToolTip1.SetToolTip(Me.ButtonKeyboardDummy, "Click to activate keyboard control" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "to focus In-Out and change step")
        Me.ButtonKeyboardDummy.UseVisualStyleBackColor = True
        Me.ButtonKeyboardDummy.Visible = False
        '
        'CheckBoxRev
        '
        Me.CheckBoxRev.AutoSize = True
        Me.CheckBoxRev.Location = New System.Drawing.Point(13, 120)
        Me.CheckBoxRev.Name = "CheckBoxRev"
        Me.CheckBoxRev.Size = New System.Drawing.Size(114, 17)
        Me.CheckBoxRev.TabIndex = 71
        Me.CheckBoxRev.Text = "Reverse In-Out"
        Me.CheckBoxRev.UseVisualStyleBackColor = True
        '
        'ButtonStepDec
        '
        Me.ButtonStepDec.Enabled = False
        Me.ButtonStepDec.Location = New System.Drawing.Point(189, 149)
        Me.ButtonStepDec.Name = "ButtonStepDec"
        Me.ButtonStepDec.Size = New System.Drawing.Size(62, 23)
        Me.ButtonStepDec.TabIndex = 70
        Me.ButtonStepDec.Text = "- Step"
        Me.ButtonStepDec.UseVisualStyleBackColor = True
        '
        'ButtonStepInc
        '
        Me.ButtonStepInc.Enabled = False
        Me.ButtonStepInc.Location = New System.Drawing.Point(121, 149)
        Me.ButtonStepInc.Name = "ButtonStepInc"
        Me.ButtonStepInc.Size = New System.Drawing.Size(62, 23)
        Me.ButtonStepInc.TabIndex = 69
        Me.ButtonStepInc.Text = "+ Step"
        Me.ButtonStepInc.UseVisualStyleBackColor = True
        '
        'NumericUpDownIncDec
        '
        Me.NumericUpDownIncDec.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDownIncDec.Location = New System.Drawing.Point(258, 149)
        Me.NumericUpDownIncDec.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDownIncDec.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDownIncDec.Name = "NumericUpDownIncDec"
        Me.NumericUpDownIncDec.Size = New System.Drawing.Size(85, 21)
        Me.NumericUpDownIncDec.TabIndex = 68
        Me.ToolTip1.SetToolTip(Me.NumericUpDownIncDec, "Inc/Dec button value")
        Me.NumericUpDownIncDec.Value = New Decimal(New Integer() {500, 0, 0, 0})
        '
        'LabelMaxStep
        '
        Me.LabelMaxStep.AutoSize = True
        Me.LabelMaxStep.Location = New System.Drawing.Point(156, 218)
        Me.LabelMaxStep.Name = "LabelMaxStep"
        Me.LabelMaxStep.Size = New System.Drawing.Size(73, 13)
        Me.LabelMaxStep.TabIndex = 66
        Me.LabelMaxStep.Text = "MaxStep = "
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(183, 116)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(73, 26)
        Me.Label4.TabIndex = 65
        Me.Label4.Text = "Focus Step Size"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'NumericUpDownMoveSize
        '
        Me.NumericUpDownMoveSize.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.NumericUpDownMoveSize.Location = New System.Drawing.Point(258, 117)
        Me.NumericUpDownMoveSize.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDownMoveSize.Name = "NumericUpDownMoveSize"
        Me.NumericUpDownMoveSize.Size = New System.Drawing.Size(85, 21)
        Me.NumericUpDownMoveSize.TabIndex = 64
        Me.NumericUpDownMoveSize.Value = New Decimal(New Integer() {2000, 0, 0, 0})
        '
        'ButtonFocusSet
        '
        Me.ButtonFocusSet.Enabled = False
        Me.ButtonFocusSet.Location = New System.Drawing.Point(11, 213)
        Me.ButtonFocusSet.Name = "ButtonFocusSet"
        Me.ButtonFocusSet.Size = New System.Drawing.Size(134, 23)
        Me.ButtonFocusSet.TabIndex = 63
        Me.ButtonFocusSet.Text = "Set Focus Position"
        Me.ButtonFocusSet.UseVisualStyleBackColor = True
        '
        'LabelMoving
        '
        Me.LabelMoving.AutoSize = True
        Me.LabelMoving.BackColor = System.Drawing.Color.Blue
        Me.LabelMoving.ForeColor = System.Drawing.Color.Yellow
        Me.LabelMoving.Location = New System.Drawing.Point(7, 151)
        Me.LabelMoving.Name = "LabelMoving"
        Me.LabelMoving.Padding = New System.Windows.Forms.Padding(3)
        Me.LabelMoving.Size = New System.Drawing.Size(77, 19)
        Me.LabelMoving.TabIndex = 62
        Me.LabelMoving.Text = "Moving Out"
        Me.LabelMoving.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.LabelMoving.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(159, 185)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 26)
        Me.Label2.TabIndex = 61
        Me.Label2.Text = "Absolute" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Position"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ButtonFocusPos
        '
        Me.ButtonFocusPos.Enabled = False
        Me.ButtonFocusPos.Location = New System.Drawing.Point(11, 184)
        Me.ButtonFocusPos.Name = "ButtonFocusPos"
        Me.ButtonFocusPos.Size = New System.Drawing.Size(134, 23)
        Me.ButtonFocusPos.TabIndex = 59
        Me.ButtonFocusPos.Text = "Get Focus Position"
        Me.ButtonFocusPos.UseVisualStyleBackColor = True
        '
        'ButtonProp
        '
        Me.ButtonProp.Location = New System.Drawing.Point(195, 3)
        Me.ButtonProp.Name = "ButtonProp"
        Me.ButtonProp.Size = New System.Drawing.Size(89, 23)
        Me.ButtonProp.TabIndex = 58
        Me.ButtonProp.Text = "Properties..."
        Me.ButtonProp.UseVisualStyleBackColor = True
        '
        'ButtonFocusStop
        '
        Me.ButtonFocusStop.Enabled = False
        Me.ButtonFocusStop.Location = New System.Drawing.Point(210, 87)
        Me.ButtonFocusStop.Name = "ButtonFocusStop"
        Me.ButtonFocusStop.Size = New System.Drawing.Size(89, 23)
        Me.ButtonFocusStop.TabIndex = 57
        Me.ButtonFocusStop.Text = "Focus Stop"
        Me.ButtonFocusStop.UseVisualStyleBackColor = True
        '
        'ButtonFocusOut
        '
        Me.ButtonFocusOut.Enabled = False
        Me.ButtonFocusOut.Location = New System.Drawing.Point(100, 87)
        Me.ButtonFocusOut.Name = "ButtonFocusOut"
        Me.ButtonFocusOut.Size = New System.Drawing.Size(89, 23)
        Me.ButtonFocusOut.TabIndex = 56
        Me.ButtonFocusOut.Text = "Focus Out"
        Me.ButtonFocusOut.UseVisualStyleBackColor = True
        '
        'ButtonFocusIn
        '
        Me.ButtonFocusIn.Enabled = False
        Me.ButtonFocusIn.Location = New System.Drawing.Point(5, 87)
        Me.ButtonFocusIn.Name = "ButtonFocusIn"
        Me.ButtonFocusIn.Size = New System.Drawing.Size(89, 23)
        Me.ButtonFocusIn.TabIndex = 55
        Me.ButtonFocusIn.Text = "Focus In"
        Me.ButtonFocusIn.UseVisualStyleBackColor = True
        '
        'LabelDriverVersion
        '
        Me.LabelDriverVersion.AutoSize = True
        Me.LabelDriverVersion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDriverVersion.Location = New System.Drawing.Point(8, 44)
        Me.LabelDriverVersion.Name = "LabelDriverVersion"
        Me.LabelDriverVersion.Size = New System.Drawing.Size(81, 15)
        Me.LabelDriverVersion.TabIndex = 54
        Me.LabelDriverVersion.Text = "Driver version"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(212, 15)
        Me.Label1.TabIndex = 53
        Me.Label1.Text = "Use Choose button to select a focuser"
        '
        'labelDriverId
        '
        Me.labelDriverId.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.labelDriverId.Location = New System.Drawing.Point(5, 61)
        Me.labelDriverId.Name = "labelDriverId"
        Me.labelDriverId.Size = New System.Drawing.Size(307, 21)
        Me.labelDriverId.TabIndex = 52
        Me.labelDriverId.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'buttonConnect
        '
        Me.buttonConnect.Location = New System.Drawing.Point(100, 3)
        Me.buttonConnect.Name = "buttonConnect"
        Me.buttonConnect.Size = New System.Drawing.Size(89, 23)
        Me.buttonConnect.TabIndex = 51
        Me.buttonConnect.Text = "Connect"
        Me.buttonConnect.UseVisualStyleBackColor = True
        '
        'buttonChoose
        '
        Me.buttonChoose.Location = New System.Drawing.Point(5, 2)
        Me.buttonChoose.Name = "buttonChoose"
        Me.buttonChoose.Size = New System.Drawing.Size(89, 23)
        Me.buttonChoose.TabIndex = 50
        Me.buttonChoose.Text = "Choose"
        Me.buttonChoose.UseVisualStyleBackColor = True
        '
        'TimerIsMoving
        '
        Me.TimerIsMoving.Interval = 200
        '
        'LabelKey
        '
        Me.LabelKey.AutoSize = True
        Me.LabelKey.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelKey.ForeColor = System.Drawing.Color.LimeGreen
        Me.LabelKey.Location = New System.Drawing.Point(287, 30)
        Me.LabelKey.Name = "LabelKey"
        Me.LabelKey.Size = New System.Drawing.Size(19, 18)
        Me.LabelKey.TabIndex = 74
        Me.LabelKey.Text = "•"
        Me.LabelKey.Visible = False
        '
        'ButtonClose
        '
        Me.ButtonClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonClose.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonClose.Location = New System.Drawing.Point(299, 5)
        Me.ButtonClose.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(56, 21)
        Me.ButtonClose.TabIndex = 75
        Me.ButtonClose.TabStop = False
        Me.ButtonClose.Text = "Close"
        Me.ButtonClose.UseVisualStyleBackColor = True
        '
        'TextBoxPos
        '
        Me.TextBoxPos.Location = New System.Drawing.Point(229, 186)
        Me.TextBoxPos.Mask = "00000"
        Me.TextBoxPos.Name = "TextBoxPos"
        Me.TextBoxPos.Size = New System.Drawing.Size(77, 21)
        Me.TextBoxPos.TabIndex = 76
        Me.TextBoxPos.Text = "00000"
        Me.TextBoxPos.ValidatingType = GetType(Integer)
        '
        'Form_FocusASCOM
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(358, 243)
        Me.Controls.Add(Me.TextBoxPos)
        Me.Controls.Add(Me.ButtonClose)
        Me.Controls.Add(Me.LabelKeyHelp)
        Me.Controls.Add(Me.ButtonKeyboardDummy)
        Me.Controls.Add(Me.CheckBoxRev)
        Me.Controls.Add(Me.ButtonStepDec)
        Me.Controls.Add(Me.ButtonStepInc)
        Me.Controls.Add(Me.NumericUpDownIncDec)
        Me.Controls.Add(Me.LabelMaxStep)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.NumericUpDownMoveSize)
        Me.Controls.Add(Me.ButtonFocusSet)
        Me.Controls.Add(Me.LabelMoving)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ButtonFocusPos)
        Me.Controls.Add(Me.ButtonProp)
        Me.Controls.Add(Me.ButtonFocusStop)
        Me.Controls.Add(Me.ButtonFocusOut)
        Me.Controls.Add(Me.ButtonFocusIn)
        Me.Controls.Add(Me.LabelDriverVersion)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.labelDriverId)
        Me.Controls.Add(Me.buttonConnect)
        Me.Controls.Add(Me.buttonChoose)
        Me.Controls.Add(Me.LabelKey)
        Me.DataBindings.Add(New System.Windows.Forms.Binding("Location", My.MySettings.Default, "FocusASCOMpos", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = My.MySettings.Default.FocusASCOMpos
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_FocusASCOM"
        Me.Text = "AP Focus ASCOM"
        CType(Me.NumericUpDownIncDec, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownMoveSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelKeyHelp As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ButtonKeyboardDummy As System.Windows.Forms.Button
    Friend WithEvents CheckBoxRev As System.Windows.Forms.CheckBox
    Private WithEvents ButtonStepDec As System.Windows.Forms.Button
    Private WithEvents ButtonStepInc As System.Windows.Forms.Button
    Friend WithEvents NumericUpDownIncDec As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelMaxStep As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownMoveSize As System.Windows.Forms.NumericUpDown
    Private WithEvents ButtonFocusSet As System.Windows.Forms.Button
    Friend WithEvents LabelMoving As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents ButtonFocusPos As System.Windows.Forms.Button
    Private WithEvents ButtonProp As System.Windows.Forms.Button
    Private WithEvents ButtonFocusStop As System.Windows.Forms.Button
    Private WithEvents ButtonFocusOut As System.Windows.Forms.Button
    Private WithEvents ButtonFocusIn As System.Windows.Forms.Button
    Friend WithEvents LabelDriverVersion As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents labelDriverId As System.Windows.Forms.Label
    Private WithEvents buttonConnect As System.Windows.Forms.Button
    Private WithEvents buttonChoose As System.Windows.Forms.Button
    Friend WithEvents TimerIsMoving As System.Windows.Forms.Timer
    Friend WithEvents LabelKey As System.Windows.Forms.Label
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
    Friend WithEvents TextBoxPos As System.Windows.Forms.MaskedTextBox
End Class
