<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_FocusASCOM2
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_FocusASCOM2))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.ButtonRestoreFocusPos1 = New System.Windows.Forms.Button()
        Me.ButtonSaveFocusPos1 = New System.Windows.Forms.Button()
        Me.TextBoxName = New System.Windows.Forms.TextBox()
        Me.TextBoxPos = New System.Windows.Forms.MaskedTextBox()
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
        Me.buttonChoose = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TextBoxName2 = New System.Windows.Forms.TextBox()
        Me.TextBoxPos2 = New System.Windows.Forms.MaskedTextBox()
        Me.CheckBoxRev2 = New System.Windows.Forms.CheckBox()
        Me.ButtonStepDec2 = New System.Windows.Forms.Button()
        Me.ButtonStepInc2 = New System.Windows.Forms.Button()
        Me.NumericUpDownIncDec2 = New System.Windows.Forms.NumericUpDown()
        Me.LabelMaxStep2 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.NumericUpDownMoveSize2 = New System.Windows.Forms.NumericUpDown()
        Me.ButtonFocusSet2 = New System.Windows.Forms.Button()
        Me.LabelMoving2 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ButtonFocusPos2 = New System.Windows.Forms.Button()
        Me.ButtonProp2 = New System.Windows.Forms.Button()
        Me.ButtonFocusStop2 = New System.Windows.Forms.Button()
        Me.ButtonFocusOut2 = New System.Windows.Forms.Button()
        Me.ButtonFocusIn2 = New System.Windows.Forms.Button()
        Me.LabelDriverVersion2 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.labelDriverId2 = New System.Windows.Forms.Label()
        Me.buttonConnect2 = New System.Windows.Forms.Button()
        Me.buttonChoose2 = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ButtonKeyboardDummy = New System.Windows.Forms.Button()
        Me.LabelKeyHelp = New System.Windows.Forms.Label()
        Me.TimerIsMoving = New System.Windows.Forms.Timer(Me.components)
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.LabelKey = New System.Windows.Forms.Label()
        Me.TimerIsMoving2 = New System.Windows.Forms.Timer(Me.components)
        Me.ButtonRestoreFocusPos2 = New System.Windows.Forms.Button()
        Me.ButtonSaveFocusPos2 = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.NumericUpDownIncDec, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownMoveSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.NumericUpDownIncDec2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownMoveSize2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(2, 7)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(361, 299)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.ButtonRestoreFocusPos1)
        Me.TabPage1.Controls.Add(Me.ButtonSaveFocusPos1)
        Me.TabPage1.Controls.Add(Me.TextBoxName)
        Me.TabPage1.Controls.Add(Me.TextBoxPos)
        Me.TabPage1.Controls.Add(Me.CheckBoxRev)
        Me.TabPage1.Controls.Add(Me.ButtonStepDec)
        Me.TabPage1.Controls.Add(Me.ButtonStepInc)
        Me.TabPage1.Controls.Add(Me.NumericUpDownIncDec)
        Me.TabPage1.Controls.Add(Me.LabelMaxStep)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.NumericUpDownMoveSize)
        Me.TabPage1.Controls.Add(Me.ButtonFocusSet)
        Me.TabPage1.Controls.Add(Me.LabelMoving)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.ButtonFocusPos)
        Me.TabPage1.Controls.Add(Me.ButtonProp)
        Me.TabPage1.Controls.Add(Me.ButtonFocusStop)
        Me.TabPage1.Controls.Add(Me.ButtonFocusOut)
        Me.TabPage1.Controls.Add(Me.ButtonFocusIn)
        Me.TabPage1.Controls.Add(Me.LabelDriverVersion)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.labelDriverId)
        Me.TabPage1.Controls.Add(Me.buttonConnect)
        Me.TabPage1.Controls.Add(Me.buttonChoose)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(353, 273)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Focuser 1"
        '
        'ButtonRestoreFocusPos1
        '
        Me.ButtonRestoreFocusPos1.Enabled = False
        Me.ButtonRestoreFocusPos1.Location = New System.Drawing.Point(178, 247)
        Me.ButtonRestoreFocusPos1.Name = "ButtonRestoreFocusPos1"
        Me.ButtonRestoreFocusPos1.Size = New System.Drawing.Size(150, 23)
        Me.ButtonRestoreFocusPos1.TabIndex = 104
        Me.ButtonRestoreFocusPos1.Text = "Restore Focus Pos."
        Me.ButtonRestoreFocusPos1.UseVisualStyleBackColor = True
        '
        'ButtonSaveFocusPos1
        '
        Me.ButtonSaveFocusPos1.Enabled = False
        Me.ButtonSaveFocusPos1.Location = New System.Drawing.Point(22, 247)
        Me.ButtonSaveFocusPos1.Name = "ButtonSaveFocusPos1"
        Me.ButtonSaveFocusPos1.Size = New System.Drawing.Size(150, 23)
        Me.ButtonSaveFocusPos1.TabIndex = 103
        Me.ButtonSaveFocusPos1.Text = "Save Focus Pos."
        Me.ButtonSaveFocusPos1.UseVisualStyleBackColor = True
        '
        'TextBoxName
        '
        Me.TextBoxName.BackColor = System.Drawing.SystemColors.Control
        Me.TextBoxName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxName.Location = New System.Drawing.Point(252, 42)
        Me.TextBoxName.Name = "TextBoxName"
        Me.TextBoxName.Size = New System.Drawing.Size(93, 21)
        Me.TextBoxName.TabIndex = 102
        Me.TextBoxName.Text = "SKYMAX 180"
        Me.ToolTip1.SetToolTip(Me.TextBoxName, "Name for focuser" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Overwrite to edit")
        '
        'TextBoxPos
        '
        Me.TextBoxPos.Location = New System.Drawing.Point(230, 191)
        Me.TextBoxPos.Mask = "00000"
        Me.TextBoxPos.Name = "TextBoxPos"
        Me.TextBoxPos.Size = New System.Drawing.Size(77, 21)
        Me.TextBoxPos.TabIndex = 101
        Me.TextBoxPos.Text = "00000"
        Me.TextBoxPos.ValidatingType = GetType(Integer)
        '
        'CheckBoxRev
        '
        Me.CheckBoxRev.AutoSize = True
        Me.CheckBoxRev.Location = New System.Drawing.Point(14, 125)
        Me.CheckBoxRev.Name = "CheckBoxRev"
        Me.CheckBoxRev.Size = New System.Drawing.Size(125, 17)
        Me.CheckBoxRev.TabIndex = 96
        Me.CheckBoxRev.Text = "Reverse In-Out"
        Me.CheckBoxRev.UseVisualStyleBackColor = True
        '
        'ButtonStepDec
        '
        Me.ButtonStepDec.Enabled = False
        Me.ButtonStepDec.Location = New System.Drawing.Point(205, 154)
        Me.ButtonStepDec.Name = "ButtonStepDec"
        Me.ButtonStepDec.Size = New System.Drawing.Size(62, 23)
        Me.ButtonStepDec.TabIndex = 95
        Me.ButtonStepDec.Text = "- Step"
        Me.ButtonStepDec.UseVisualStyleBackColor = True
        '
        'ButtonStepInc
        '
        Me.ButtonStepInc.Enabled = False
        Me.ButtonStepInc.Location = New System.Drawing.Point(137, 154)
        Me.ButtonStepInc.Name = "ButtonStepInc"
        Me.ButtonStepInc.Size = New System.Drawing.Size(62, 23)
        Me.ButtonStepInc.TabIndex = 94
        Me.ButtonStepInc.Text = "+ Step"
        Me.ButtonStepInc.UseVisualStyleBackColor = True
        '
        'NumericUpDownIncDec
        '
        Me.NumericUpDownIncDec.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDownIncDec.Location = New System.Drawing.Point(275, 154)
        Me.NumericUpDownIncDec.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDownIncDec.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDownIncDec.Name = "NumericUpDownIncDec"
        Me.NumericUpDownIncDec.Size = New System.Drawing.Size(69, 21)
        Me.NumericUpDownIncDec.TabIndex = 93
        Me.ToolTip1.SetToolTip(Me.NumericUpDownIncDec, "Inc/Dec button value")
        Me.NumericUpDownIncDec.Value = New Decimal(New Integer() {500, 0, 0, 0})
        '
        'LabelMaxStep
        '
        Me.LabelMaxStep.AutoSize = True
        Me.LabelMaxStep.Location = New System.Drawing.Point(160, 223)
        Me.LabelMaxStep.Name = "LabelMaxStep"
        Me.LabelMaxStep.Size = New System.Drawing.Size(79, 13)
        Me.LabelMaxStep.TabIndex = 92
        Me.LabelMaxStep.Text = "MaxStep = "
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(196, 121)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(73, 26)
        Me.Label4.TabIndex = 91
        Me.Label4.Text = "Focus Step Size"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'NumericUpDownMoveSize
        '
        Me.NumericUpDownMoveSize.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.NumericUpDownMoveSize.Location = New System.Drawing.Point(275, 123)
        Me.NumericUpDownMoveSize.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDownMoveSize.Name = "NumericUpDownMoveSize"
        Me.NumericUpDownMoveSize.Size = New System.Drawing.Size(69, 21)
        Me.NumericUpDownMoveSize.TabIndex = 90
        Me.NumericUpDownMoveSize.Value = New Decimal(New Integer() {2000, 0, 0, 0})
        '
        'ButtonFocusSet
        '
        Me.ButtonFocusSet.Enabled = False
        Me.ButtonFocusSet.Location = New System.Drawing.Point(12, 218)
        Me.ButtonFocusSet.Name = "ButtonFocusSet"
        Me.ButtonFocusSet.Size = New System.Drawing.Size(134, 23)
        Me.ButtonFocusSet.TabIndex = 89
        Me.ButtonFocusSet.Text = "Set Focus Position"
        Me.ButtonFocusSet.UseVisualStyleBackColor = True
        '
        'LabelMoving
        '
        Me.LabelMoving.AutoSize = True
        Me.LabelMoving.BackColor = System.Drawing.Color.Blue
        Me.LabelMoving.ForeColor = System.Drawing.Color.Yellow
        Me.LabelMoving.Location = New System.Drawing.Point(8, 156)
        Me.LabelMoving.Name = "LabelMoving"
        Me.LabelMoving.Padding = New System.Windows.Forms.Padding(3)
        Me.LabelMoving.Size = New System.Drawing.Size(85, 19)
        Me.LabelMoving.TabIndex = 88
        Me.LabelMoving.Text = "Moving Out"
        Me.LabelMoving.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.LabelMoving.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(160, 190)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 26)
        Me.Label2.TabIndex = 87
        Me.Label2.Text = "Absolute" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Position"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ButtonFocusPos
        '
        Me.ButtonFocusPos.Enabled = False
        Me.ButtonFocusPos.Location = New System.Drawing.Point(12, 189)
        Me.ButtonFocusPos.Name = "ButtonFocusPos"
        Me.ButtonFocusPos.Size = New System.Drawing.Size(134, 23)
        Me.ButtonFocusPos.TabIndex = 86
        Me.ButtonFocusPos.Text = "Get Focus Position"
        Me.ButtonFocusPos.UseVisualStyleBackColor = True
        '
        'ButtonProp
        '
        Me.ButtonProp.Location = New System.Drawing.Point(196, 8)
        Me.ButtonProp.Name = "ButtonProp"
        Me.ButtonProp.Size = New System.Drawing.Size(104, 23)
        Me.ButtonProp.TabIndex = 85
        Me.ButtonProp.Text = "Properties..."
        Me.ButtonProp.UseVisualStyleBackColor = True
        '
        'ButtonFocusStop
        '
        Me.ButtonFocusStop.Enabled = False
        Me.ButtonFocusStop.Location = New System.Drawing.Point(211, 92)
        Me.ButtonFocusStop.Name = "ButtonFocusStop"
        Me.ButtonFocusStop.Size = New System.Drawing.Size(89, 23)
        Me.ButtonFocusStop.TabIndex = 84
        Me.ButtonFocusStop.Text = "Focus Stop"
        Me.ButtonFocusStop.UseVisualStyleBackColor = True
        '
        'ButtonFocusOut
        '
        Me.ButtonFocusOut.Enabled = False
        Me.ButtonFocusOut.Location = New System.Drawing.Point(101, 92)
        Me.ButtonFocusOut.Name = "ButtonFocusOut"
        Me.ButtonFocusOut.Size = New System.Drawing.Size(89, 23)
        Me.ButtonFocusOut.TabIndex = 83
        Me.ButtonFocusOut.Text = "Focus Out"
        Me.ButtonFocusOut.UseVisualStyleBackColor = True
        '
        'ButtonFocusIn
        '
        Me.ButtonFocusIn.Enabled = False
        Me.ButtonFocusIn.Location = New System.Drawing.Point(6, 92)
        Me.ButtonFocusIn.Name = "ButtonFocusIn"
        Me.ButtonFocusIn.Size = New System.Drawing.Size(89, 23)
        Me.ButtonFocusIn.TabIndex = 82
        Me.ButtonFocusIn.Text = "Focus In"
        Me.ButtonFocusIn.UseVisualStyleBackColor = True
        '
        'LabelDriverVersion
        '
        Me.LabelDriverVersion.AutoSize = True
        Me.LabelDriverVersion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDriverVersion.Location = New System.Drawing.Point(9, 48)
        Me.LabelDriverVersion.Name = "LabelDriverVersion"
        Me.LabelDriverVersion.Size = New System.Drawing.Size(81, 15)
        Me.LabelDriverVersion.TabIndex = 81
        Me.LabelDriverVersion.Text = "Driver version"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(9, 33)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(212, 15)
        Me.Label1.TabIndex = 80
        Me.Label1.Text = "Use Choose button to select a focuser"
        '
        'labelDriverId
        '
        Me.labelDriverId.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.labelDriverId.Location = New System.Drawing.Point(6, 66)
        Me.labelDriverId.Name = "labelDriverId"
        Me.labelDriverId.Size = New System.Drawing.Size(339, 21)
        Me.labelDriverId.TabIndex = 79
        Me.labelDriverId.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'buttonConnect
        '
        Me.buttonConnect.Location = New System.Drawing.Point(101, 8)
        Me.buttonConnect.Name = "buttonConnect"
        Me.buttonConnect.Size = New System.Drawing.Size(89, 23)
        Me.buttonConnect.TabIndex = 78
        Me.buttonConnect.Text = "Connect"
        Me.buttonConnect.UseVisualStyleBackColor = True
        '
        'buttonChoose
        '
        Me.buttonChoose.Location = New System.Drawing.Point(6, 7)
        Me.buttonChoose.Name = "buttonChoose"
        Me.buttonChoose.Size = New System.Drawing.Size(89, 23)
        Me.buttonChoose.TabIndex = 77
        Me.buttonChoose.Text = "Choose"
        Me.buttonChoose.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage2.Controls.Add(Me.ButtonRestoreFocusPos2)
        Me.TabPage2.Controls.Add(Me.ButtonSaveFocusPos2)
        Me.TabPage2.Controls.Add(Me.TextBoxName2)
        Me.TabPage2.Controls.Add(Me.TextBoxPos2)
        Me.TabPage2.Controls.Add(Me.CheckBoxRev2)
        Me.TabPage2.Controls.Add(Me.ButtonStepDec2)
        Me.TabPage2.Controls.Add(Me.ButtonStepInc2)
        Me.TabPage2.Controls.Add(Me.NumericUpDownIncDec2)
        Me.TabPage2.Controls.Add(Me.LabelMaxStep2)
        Me.TabPage2.Controls.Add(Me.Label6)
        Me.TabPage2.Controls.Add(Me.NumericUpDownMoveSize2)
        Me.TabPage2.Controls.Add(Me.ButtonFocusSet2)
        Me.TabPage2.Controls.Add(Me.LabelMoving2)
        Me.TabPage2.Controls.Add(Me.Label8)
        Me.TabPage2.Controls.Add(Me.ButtonFocusPos2)
        Me.TabPage2.Controls.Add(Me.ButtonProp2)
        Me.TabPage2.Controls.Add(Me.ButtonFocusStop2)
        Me.TabPage2.Controls.Add(Me.ButtonFocusOut2)
        Me.TabPage2.Controls.Add(Me.ButtonFocusIn2)
        Me.TabPage2.Controls.Add(Me.LabelDriverVersion2)
        Me.TabPage2.Controls.Add(Me.Label12)
        Me.TabPage2.Controls.Add(Me.labelDriverId2)
        Me.TabPage2.Controls.Add(Me.buttonConnect2)
        Me.TabPage2.Controls.Add(Me.buttonChoose2)
        Me.TabPage2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(353, 273)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Focuser 2"
        '
        'TextBoxName2
        '
        Me.TextBoxName2.BackColor = System.Drawing.SystemColors.Control
        Me.TextBoxName2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxName2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxName2.Location = New System.Drawing.Point(252, 42)
        Me.TextBoxName2.Name = "TextBoxName2"
        Me.TextBoxName2.Size = New System.Drawing.Size(93, 21)
        Me.TextBoxName2.TabIndex = 103
        Me.TextBoxName2.Text = "SKYMAX 180"
        Me.ToolTip1.SetToolTip(Me.TextBoxName2, "Name for focuser" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Overwrite to edit")
        '
        'TextBoxPos2
        '
        Me.TextBoxPos2.Location = New System.Drawing.Point(230, 191)
        Me.TextBoxPos2.Mask = "00000"
        Me.TextBoxPos2.Name = "TextBoxPos2"
        Me.TextBoxPos2.Size = New System.Drawing.Size(77, 21)
        Me.TextBoxPos2.TabIndex = 101
        Me.TextBoxPos2.Text = "00000"
        Me.TextBoxPos2.ValidatingType = GetType(Integer)
        '
        'CheckBoxRev2
        '
        Me.CheckBoxRev2.AutoSize = True
        Me.CheckBoxRev2.Location = New System.Drawing.Point(14, 125)
        Me.CheckBoxRev2.Name = "CheckBoxRev2"
        Me.CheckBoxRev2.Size = New System.Drawing.Size(125, 17)
        Me.CheckBoxRev2.TabIndex = 96
        Me.CheckBoxRev2.Text = "Reverse In-Out"
        Me.CheckBoxRev2.UseVisualStyleBackColor = True
        '
        'ButtonStepDec2
        '
        Me.ButtonStepDec2.Enabled = False
        Me.ButtonStepDec2.Location = New System.Drawing.Point(205, 154)
        Me.ButtonStepDec2.Name = "ButtonStepDec2"
        Me.ButtonStepDec2.Size = New System.Drawing.Size(62, 23)
        Me.ButtonStepDec2.TabIndex = 95
        Me.ButtonStepDec2.Text = "- Step"
        Me.ButtonStepDec2.UseVisualStyleBackColor = True
        '
        'ButtonStepInc2
        '
        Me.ButtonStepInc2.Enabled = False
        Me.ButtonStepInc2.Location = New System.Drawing.Point(137, 154)
        Me.ButtonStepInc2.Name = "ButtonStepInc2"
        Me.ButtonStepInc2.Size = New System.Drawing.Size(62, 23)
        Me.ButtonStepInc2.TabIndex = 94
        Me.ButtonStepInc2.Text = "+ Step"
        Me.ButtonStepInc2.UseVisualStyleBackColor = True
        '
        'NumericUpDownIncDec2
        '
        Me.NumericUpDownIncDec2.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDownIncDec2.Location = New System.Drawing.Point(275, 154)
        Me.NumericUpDownIncDec2.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDownIncDec2.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDownIncDec2.Name = "NumericUpDownIncDec2"
        Me.NumericUpDownIncDec2.Size = New System.Drawing.Size(69, 21)
        Me.NumericUpDownIncDec2.TabIndex = 93
        Me.NumericUpDownIncDec2.Value = New Decimal(New Integer() {500, 0, 0, 0})
        '
        'LabelMaxStep2
        '
        Me.LabelMaxStep2.AutoSize = True
        Me.LabelMaxStep2.Location = New System.Drawing.Point(160, 223)
        Me.LabelMaxStep2.Name = "LabelMaxStep2"
        Me.LabelMaxStep2.Size = New System.Drawing.Size(79, 13)
        Me.LabelMaxStep2.TabIndex = 92
        Me.LabelMaxStep2.Text = "MaxStep = "
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(196, 121)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(73, 26)
        Me.Label6.TabIndex = 91
        Me.Label6.Text = "Focus Step Size"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'NumericUpDownMoveSize2
        '
        Me.NumericUpDownMoveSize2.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.NumericUpDownMoveSize2.Location = New System.Drawing.Point(275, 123)
        Me.NumericUpDownMoveSize2.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDownMoveSize2.Name = "NumericUpDownMoveSize2"
        Me.NumericUpDownMoveSize2.Size = New System.Drawing.Size(69, 21)
        Me.NumericUpDownMoveSize2.TabIndex = 90
        Me.NumericUpDownMoveSize2.Value = New Decimal(New Integer() {2000, 0, 0, 0})
        '
        'ButtonFocusSet2
        '
        Me.ButtonFocusSet2.Enabled = False
        Me.ButtonFocusSet2.Location = New System.Drawing.Point(12, 218)
        Me.ButtonFocusSet2.Name = "ButtonFocusSet2"
        Me.ButtonFocusSet2.Size = New System.Drawing.Size(134, 23)
        Me.ButtonFocusSet2.TabIndex = 89
        Me.ButtonFocusSet2.Text = "Set Focus Position"
        Me.ButtonFocusSet2.UseVisualStyleBackColor = True
        '
        'LabelMoving2
        '
        Me.LabelMoving2.AutoSize = True
        Me.LabelMoving2.BackColor = System.Drawing.Color.Blue
        Me.LabelMoving2.ForeColor = System.Drawing.Color.Yellow
        Me.LabelMoving2.Location = New System.Drawing.Point(8, 156)
        Me.LabelMoving2.Name = "LabelMoving2"
        Me.LabelMoving2.Padding = New System.Windows.Forms.Padding(3)
        Me.LabelMoving2.Size = New System.Drawing.Size(85, 19)
        Me.LabelMoving2.TabIndex = 88
        Me.LabelMoving2.Text = "Moving Out"
        Me.LabelMoving2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.LabelMoving2.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(160, 190)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 26)
        Me.Label8.TabIndex = 87
        Me.Label8.Text = "Absolute" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Position"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ButtonFocusPos2
        '
        Me.ButtonFocusPos2.Enabled = False
        Me.ButtonFocusPos2.Location = New System.Drawing.Point(12, 189)
        Me.ButtonFocusPos2.Name = "ButtonFocusPos2"
        Me.ButtonFocusPos2.Size = New System.Drawing.Size(134, 23)
        Me.ButtonFocusPos2.TabIndex = 86
        Me.ButtonFocusPos2.Text = "Get Focus Position"
        Me.ButtonFocusPos2.UseVisualStyleBackColor = True
        '
        'ButtonProp2
        '
        Me.ButtonProp2.Location = New System.Drawing.Point(196, 8)
        Me.ButtonProp2.Name = "ButtonProp2"
        Me.ButtonProp2.Size = New System.Drawing.Size(104, 23)
        Me.ButtonProp2.TabIndex = 85
        Me.ButtonProp2.Text = "Properties..."
        Me.ButtonProp2.UseVisualStyleBackColor = True
        '
        'ButtonFocusStop2
        '
        Me.ButtonFocusStop2.Enabled = False
        Me.ButtonFocusStop2.Location = New System.Drawing.Point(211, 92)
        Me.ButtonFocusStop2.Name = "ButtonFocusStop2"
        Me.ButtonFocusStop2.Size = New System.Drawing.Size(89, 23)
        Me.ButtonFocusStop2.TabIndex = 84
        Me.ButtonFocusStop2.Text = "Focus Stop"
        Me.ButtonFocusStop2.UseVisualStyleBackColor = True
        '
        'ButtonFocusOut2
        '
        Me.ButtonFocusOut2.Enabled = False
        Me.ButtonFocusOut2.Location = New System.Drawing.Point(101, 92)
        Me.ButtonFocusOut2.Name = "ButtonFocusOut2"
        Me.ButtonFocusOut2.Size = New System.Drawing.Size(89, 23)
        Me.ButtonFocusOut2.TabIndex = 83
        Me.ButtonFocusOut2.Text = "Focus Out"
        Me.ButtonFocusOut2.UseVisualStyleBackColor = True
        '
        'ButtonFocusIn2
        '
        Me.ButtonFocusIn2.Enabled = False
        Me.ButtonFocusIn2.Location = New System.Drawing.Point(6, 92)
        Me.ButtonFocusIn2.Name = "ButtonFocusIn2"
        Me.ButtonFocusIn2.Size = New System.Drawing.Size(89, 23)
        Me.ButtonFocusIn2.TabIndex = 82
        Me.ButtonFocusIn2.Text = "Focus In"
        Me.ButtonFocusIn2.UseVisualStyleBackColor = True
        '
        'LabelDriverVersion2
        '
        Me.LabelDriverVersion2.AutoSize = True
        Me.LabelDriverVersion2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDriverVersion2.Location = New System.Drawing.Point(9, 48)
        Me.LabelDriverVersion2.Name = "LabelDriverVersion2"
        Me.LabelDriverVersion2.Size = New System.Drawing.Size(81, 15)
        Me.LabelDriverVersion2.TabIndex = 81
        Me.LabelDriverVersion2.Text = "Driver version"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(9, 33)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(212, 15)
        Me.Label12.TabIndex = 80
        Me.Label12.Text = "Use Choose button to select a focuser"
        '
        'labelDriverId2
        '
        Me.labelDriverId2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.labelDriverId2.Location = New System.Drawing.Point(6, 66)
        Me.labelDriverId2.Name = "labelDriverId2"
        Me.labelDriverId2.Size = New System.Drawing.Size(339, 21)
        Me.labelDriverId2.TabIndex = 79
        Me.labelDriverId2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'buttonConnect2
        '
        Me.buttonConnect2.Location = New System.Drawing.Point(101, 8)
        Me.buttonConnect2.Name = "buttonConnect2"
        Me.buttonConnect2.Size = New System.Drawing.Size(89, 23)
        Me.buttonConnect2.TabIndex = 78
        Me.buttonConnect2.Text = "Connect"
        Me.buttonConnect2.UseVisualStyleBackColor = True
        '
        'buttonChoose2
        '
        Me.buttonChoose2.Location = New System.Drawing.Point(6, 7)
        Me.buttonChoose2.Name = "buttonChoose2"
        Me.buttonChoose2.Size = New System.Drawing.Size(89, 23)
        Me.buttonChoose2.TabIndex = 77
        Me.buttonChoose2.Text = "Choose"
        Me.buttonChoose2.UseVisualStyleBackColor = True
        '
        'ButtonKeyboardDummy
        '
        Me.ButtonKeyboardDummy.Enabled = False
        Me.ButtonKeyboardDummy.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonKeyboardDummy.Location = New System.Drawing.Point(218, 4)
        Me.ButtonKeyboardDummy.Name = "ButtonKeyboardDummy"
        Me.ButtonKeyboardDummy.Size = New System.Drawing.Size(32, 21)
        Me.ButtonKeyboardDummy.TabIndex = 103
        Me.ButtonKeyboardDummy.Text = "KB"
        Me.ToolTip1.SetToolTip(Me.ButtonKeyboardDummy, "Click to activate keyboard control" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "to focus In-Out and ch" & _
        "ange step")
        Me.ButtonKeyboardDummy.UseVisualStyleBackColor = True
        Me.ButtonKeyboardDummy.Visible = False
        '
        'LabelKeyHelp
        '
        Me.LabelKeyHelp.AutoSize = True
        Me.LabelKeyHelp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelKeyHelp.Location = New System.Drawing.Point(258, 7)
        Me.LabelKeyHelp.Name = "LabelKeyHelp"
        Me.LabelKeyHelp.Size = New System.Drawing.Size(15, 15)
        Me.LabelKeyHelp.TabIndex = 104
        Me.LabelKeyHelp.Text = "?"
        Me.ToolTip1.SetToolTip(Me.LabelKeyHelp, "Keyboard Help")
        '
        'TimerIsMoving
        '
        Me.TimerIsMoving.Interval = 10
        '
        'ButtonClose
        '
        Me.ButtonClose.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonClose.Location = New System.Drawing.Point(302, 4)
        Me.ButtonClose.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(56, 21)
        Me.ButtonClose.TabIndex = 101
        Me.ButtonClose.TabStop = False
        Me.ButtonClose.Text = "Close"
        Me.ButtonClose.UseVisualStyleBackColor = True
        '
        'LabelKey
        '
        Me.LabelKey.AutoSize = True
        Me.LabelKey.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelKey.ForeColor = System.Drawing.Color.LimeGreen
        Me.LabelKey.Location = New System.Drawing.Point(201, 5)
        Me.LabelKey.Name = "LabelKey"
        Me.LabelKey.Size = New System.Drawing.Size(19, 18)
        Me.LabelKey.TabIndex = 102
        Me.LabelKey.Text = "•"
        Me.LabelKey.Visible = False
        '
        'TimerIsMoving2
        '
        Me.TimerIsMoving2.Interval = 10
        '
        'ButtonRestoreFocusPos2
        '
        Me.ButtonRestoreFocusPos2.Enabled = False
        Me.ButtonRestoreFocusPos2.Location = New System.Drawing.Point(178, 247)
        Me.ButtonRestoreFocusPos2.Name = "ButtonRestoreFocusPos2"
        Me.ButtonRestoreFocusPos2.Size = New System.Drawing.Size(150, 23)
        Me.ButtonRestoreFocusPos2.TabIndex = 106
        Me.ButtonRestoreFocusPos2.Text = "Restore Focus Pos."
        Me.ButtonRestoreFocusPos2.UseVisualStyleBackColor = True
        '
        'ButtonSaveFocusPos2
        '
        Me.ButtonSaveFocusPos2.Enabled = False
        Me.ButtonSaveFocusPos2.Location = New System.Drawing.Point(22, 247)
        Me.ButtonSaveFocusPos2.Name = "ButtonSaveFocusPos2"
        Me.ButtonSaveFocusPos2.Size = New System.Drawing.Size(150, 23)
        Me.ButtonSaveFocusPos2.TabIndex = 105
        Me.ButtonSaveFocusPos2.Text = "Save Focus Pos."
        Me.ButtonSaveFocusPos2.UseVisualStyleBackColor = True
        '
        'Form_FocusASCOM2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(363, 307)
        Me.Controls.Add(Me.LabelKeyHelp)
        Me.Controls.Add(Me.ButtonKeyboardDummy)
        Me.Controls.Add(Me.LabelKey)
        Me.Controls.Add(Me.ButtonClose)
        Me.Controls.Add(Me.TabControl1)
        Me.DataBindings.Add(New System.Windows.Forms.Binding("Location", My.MySettings.Default, "FocusASCOMpos", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = My.MySettings.Default.FocusASCOMpos
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_FocusASCOM2"
        Me.Text = "WELTEDEX Focus ASCOM"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.NumericUpDownIncDec, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownMoveSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.NumericUpDownIncDec2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownMoveSize2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TextBoxPos As System.Windows.Forms.MaskedTextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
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
    Friend WithEvents TextBoxPos2 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents CheckBoxRev2 As System.Windows.Forms.CheckBox
    Private WithEvents ButtonStepDec2 As System.Windows.Forms.Button
    Private WithEvents ButtonStepInc2 As System.Windows.Forms.Button
    Friend WithEvents NumericUpDownIncDec2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelMaxStep2 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownMoveSize2 As System.Windows.Forms.NumericUpDown
    Private WithEvents ButtonFocusSet2 As System.Windows.Forms.Button
    Friend WithEvents LabelMoving2 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Private WithEvents ButtonFocusPos2 As System.Windows.Forms.Button
    Private WithEvents ButtonProp2 As System.Windows.Forms.Button
    Private WithEvents ButtonFocusStop2 As System.Windows.Forms.Button
    Private WithEvents ButtonFocusOut2 As System.Windows.Forms.Button
    Private WithEvents ButtonFocusIn2 As System.Windows.Forms.Button
    Friend WithEvents LabelDriverVersion2 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Private WithEvents labelDriverId2 As System.Windows.Forms.Label
    Private WithEvents buttonConnect2 As System.Windows.Forms.Button
    Private WithEvents buttonChoose2 As System.Windows.Forms.Button
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
    Friend WithEvents LabelKey As System.Windows.Forms.Label
    Friend WithEvents ButtonKeyboardDummy As System.Windows.Forms.Button
    Friend WithEvents LabelKeyHelp As System.Windows.Forms.Label
    Friend WithEvents TimerIsMoving2 As System.Windows.Forms.Timer
    Friend WithEvents TextBoxName As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxName2 As System.Windows.Forms.TextBox
    Private WithEvents ButtonRestoreFocusPos1 As System.Windows.Forms.Button
    Private WithEvents ButtonSaveFocusPos1 As System.Windows.Forms.Button
    Private WithEvents ButtonRestoreFocusPos2 As System.Windows.Forms.Button
    Private WithEvents ButtonSaveFocusPos2 As System.Windows.Forms.Button
End Class
