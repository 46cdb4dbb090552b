Partial Class Form_ControlP
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_ControlP))
        Me.TabControlP = New System.Windows.Forms.TabControl()
        Me.TabPageSettings = New System.Windows.Forms.TabPage()
        Me.TextBoxStopMountTracking = New System.Windows.Forms.TextBox()
        Me.ButtonDefaultLogsFolder = New System.Windows.Forms.Button()
        Me.ButtonSetLogsFolder = New System.Windows.Forms.Button()
        Me.TextBoxLogsFolder = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.NumUpDownDelay1 = New System.Windows.Forms.NumericUpDown()
        Me.TextBoxSetMOConnect = New System.Windows.Forms.TextBox()
        Me.TextBoxStartTrackingOnConnect = New System.Windows.Forms.TextBox()
        Me.ButtonTestSpeakRate = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComboBoxSpeakRate = New System.Windows.Forms.ComboBox()
        Me.CheckBoxSetMOonConnect = New System.Windows.Forms.CheckBox()
        Me.CheckBoxStartTrackingOnConnect = New System.Windows.Forms.CheckBox()
        Me.CheckBoxStopOnAlAzSlew = New System.Windows.Forms.CheckBox()
        Me.CheckBoxStopOnPark = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CheckBoxStopOnConnect = New System.Windows.Forms.CheckBox()
        Me.ButtonC1 = New System.Windows.Forms.Button()
        Me.TextBoxTimedBeep = New System.Windows.Forms.TextBox()
        Me.CheckBoxTimedBeep = New System.Windows.Forms.CheckBox()
        Me.TextBoxSaveSettings = New System.Windows.Forms.TextBox()
        Me.ButtonSaveSettings = New System.Windows.Forms.Button()
        Me.TextBoxPosWinStartup = New System.Windows.Forms.TextBox()
        Me.CheckBoxPosWinStartup = New System.Windows.Forms.CheckBox()
        Me.TextBoxErrorMsgBox = New System.Windows.Forms.TextBox()
        Me.CheckBoxErrorMsgBox = New System.Windows.Forms.CheckBox()
        Me.TextBoxDelay1stCommand = New System.Windows.Forms.TextBox()
        Me.CheckBoxDelay1stCommand = New System.Windows.Forms.CheckBox()
        Me.TextBoxDebugLogging = New System.Windows.Forms.TextBox()
        Me.CheckBoxDebugLogging = New System.Windows.Forms.CheckBox()
        Me.ButtonResetMouseHoverColor = New System.Windows.Forms.Button()
        Me.TextBoxMouseHoverColor = New System.Windows.Forms.TextBox()
        Me.ButtonSetMouseHoverColor = New System.Windows.Forms.Button()
        Me.TextBoxAlwaysOnTop = New System.Windows.Forms.TextBox()
        Me.CheckBoxAlwaysOnTop = New System.Windows.Forms.CheckBox()
        Me.TextBoxAddRemoveStartup = New System.Windows.Forms.TextBox()
        Me.ButtonAddRemoveStartup = New System.Windows.Forms.Button()
        Me.TabPageCom = New System.Windows.Forms.TabPage()
        Me.ButtonSetCP4ip = New System.Windows.Forms.Button()
        Me.ButtonGetCP4ip = New System.Windows.Forms.Button()
        Me.ButtonCP4Port = New System.Windows.Forms.Button()
        Me.ButtonXPortPort = New System.Windows.Forms.Button()
        Me.TextBoxAPpurge = New System.Windows.Forms.TextBox()
        Me.ButtonUpdateAPnetpurge = New System.Windows.Forms.Button()
        Me.APpurge = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextBoxAPport = New System.Windows.Forms.TextBox()
        Me.ButtonUpdateAPport = New System.Windows.Forms.Button()
        Me.APport = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBoxAPip = New System.Windows.Forms.TextBox()
        Me.ButtonUpdateAPip = New System.Windows.Forms.Button()
        Me.APip = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBoxReadTimeout = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ReadTimeoutComboBox = New System.Windows.Forms.ComboBox()
        Me.ButtonShowCOMports = New System.Windows.Forms.Button()
        Me.ButtonC2 = New System.Windows.Forms.Button()
        Me.TabPageControl = New System.Windows.Forms.TabPage()
        Me.LabelCnt = New System.Windows.Forms.Label()
        Me.CheckBoxAltPark = New System.Windows.Forms.CheckBox()
        Me.NumericUpDownStopAlt = New System.Windows.Forms.NumericUpDown()
        Me.CheckBoxStopAlt = New System.Windows.Forms.CheckBox()
        Me.TextBoxPHDname = New System.Windows.Forms.TextBox()
        Me.CheckBoxStopPHD = New System.Windows.Forms.CheckBox()
        Me.CheckBoxDurPark = New System.Windows.Forms.CheckBox()
        Me.CheckBoxMerPark = New System.Windows.Forms.CheckBox()
        Me.ButtonSetRelays = New System.Windows.Forms.Button()
        Me.ButtonAbort = New System.Windows.Forms.Button()
        Me.CheckBoxDisconnect = New System.Windows.Forms.CheckBox()
        Me.PictureBoxR3 = New System.Windows.Forms.PictureBox()
        Me.PictureBoxR2 = New System.Windows.Forms.PictureBox()
        Me.PictureBoxR1 = New System.Windows.Forms.PictureBox()
        Me.Label1Thelp = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.NumericUpDownStopDeg = New System.Windows.Forms.NumericUpDown()
        Me.CheckBoxStopMeridian = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.CheckBoxPark4 = New System.Windows.Forms.CheckBox()
        Me.CheckBoxPark3 = New System.Windows.Forms.CheckBox()
        Me.CheckBoxPark2 = New System.Windows.Forms.CheckBox()
        Me.CheckBoxPark1 = New System.Windows.Forms.CheckBox()
        Me.CheckBoxStopDur = New System.Windows.Forms.CheckBox()
        Me.TextBoxStopDur = New System.Windows.Forms.MaskedTextBox()
        Me.TextBoxPwrBox = New System.Windows.Forms.TextBox()
        Me.LabelUpdateR3Name = New System.Windows.Forms.Label()
        Me.LabelUpdateR2Name = New System.Windows.Forms.Label()
        Me.LabelUpdateR1Name = New System.Windows.Forms.Label()
        Me.TextBoxR3Name = New System.Windows.Forms.TextBox()
        Me.TextBoxR2Name = New System.Windows.Forms.TextBox()
        Me.TextBoxR1Name = New System.Windows.Forms.TextBox()
        Me.CheckBoxR3 = New System.Windows.Forms.CheckBox()
        Me.CheckBoxR2 = New System.Windows.Forms.CheckBox()
        Me.CheckBoxR1 = New System.Windows.Forms.CheckBox()
        Me.TextBoxDurPwrOff = New System.Windows.Forms.TextBox()
        Me.CheckBoxDurPwrOff = New System.Windows.Forms.CheckBox()
        Me.ButtonPower = New System.Windows.Forms.Button()
        Me.TextBoxUpdateXportPort = New System.Windows.Forms.TextBox()
        Me.ButtonSetXportPort = New System.Windows.Forms.Button()
        Me.TextBoxXportIPport = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBoxUpdateXportIP = New System.Windows.Forms.TextBox()
        Me.ButtonSetXportIP = New System.Windows.Forms.Button()
        Me.TextBoxXportIPaddress = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ButtonC5 = New System.Windows.Forms.Button()
        Me.TabPageData = New System.Windows.Forms.TabPage()
        Me.LabelGOS = New System.Windows.Forms.Label()
        Me.TextBoxGOS = New System.Windows.Forms.TextBox()
        Me.CheckboxGOS = New System.Windows.Forms.CheckBox()
        Me.CheckBoxMerOffset = New System.Windows.Forms.CheckBox()
        Me.TextBoxMerOffset = New System.Windows.Forms.TextBox()
        Me.ButtonAllClear = New System.Windows.Forms.Button()
        Me.ButtonAllOff = New System.Windows.Forms.Button()
        Me.ButtonAllOn = New System.Windows.Forms.Button()
        Me.CheckBoxMerDist = New System.Windows.Forms.CheckBox()
        Me.TextBoxMerDist = New System.Windows.Forms.TextBox()
        Me.ButtonC3 = New System.Windows.Forms.Button()
        Me.ButtonMountDiag = New System.Windows.Forms.Button()
        Me.CheckBoxMountTime = New System.Windows.Forms.CheckBox()
        Me.TextBoxMountTime = New System.Windows.Forms.TextBox()
        Me.ButtonDateTime = New System.Windows.Forms.Button()
        Me.TextBoxAZ = New System.Windows.Forms.TextBox()
        Me.TextBoxALT = New System.Windows.Forms.TextBox()
        Me.TextBoxDEC = New System.Windows.Forms.TextBox()
        Me.TextBoxRA = New System.Windows.Forms.TextBox()
        Me.TextBoxST = New System.Windows.Forms.TextBox()
        Me.TextBoxLON = New System.Windows.Forms.TextBox()
        Me.CheckBoxAZ = New System.Windows.Forms.CheckBox()
        Me.CheckBoxALT = New System.Windows.Forms.CheckBox()
        Me.CheckBoxDEC = New System.Windows.Forms.CheckBox()
        Me.CheckBoxRA = New System.Windows.Forms.CheckBox()
        Me.CheckBoxST = New System.Windows.Forms.CheckBox()
        Me.CheckBoxLON = New System.Windows.Forms.CheckBox()
        Me.CheckBoxLAT = New System.Windows.Forms.CheckBox()
        Me.TextBoxLAT = New System.Windows.Forms.TextBox()
        Me.TextBoxSP = New System.Windows.Forms.TextBox()
        Me.CheckBoxSP = New System.Windows.Forms.CheckBox()
        Me.ButtonQuery = New System.Windows.Forms.Button()
        Me.TextBoxFW = New System.Windows.Forms.TextBox()
        Me.CheckBoxFW = New System.Windows.Forms.CheckBox()
        Me.TabPageDome = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.CheckBoxToggle = New System.Windows.Forms.CheckBox()
        Me.LabelDomeTestRunning = New System.Windows.Forms.Label()
        Me.LabelTestCnt = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.NumLoop = New System.Windows.Forms.NumericUpDown()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.ButtonDomeTest = New System.Windows.Forms.Button()
        Me.DirCCW = New System.Windows.Forms.RadioButton()
        Me.DirCW = New System.Windows.Forms.RadioButton()
        Me.NumWait = New System.Windows.Forms.NumericUpDown()
        Me.NumDegs = New System.Windows.Forms.NumericUpDown()
        Me.CloseC6 = New System.Windows.Forms.Button()
        Me.TabPageHelp = New System.Windows.Forms.TabPage()
        Me.ButtonMainKeysHelp = New System.Windows.Forms.Button()
        Me.ButtonFocuserHelp = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TextBoxDECNow = New System.Windows.Forms.TextBox()
        Me.TextBoxRANow = New System.Windows.Forms.TextBox()
        Me.TextBoxDECJ2000 = New System.Windows.Forms.TextBox()
        Me.TextBoxRAJ2000 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TextBoxTestRA = New System.Windows.Forms.MaskedTextBox()
        Me.TextBoxTestDEC = New System.Windows.Forms.MaskedTextBox()
        Me.ButtonTestToJ2000 = New System.Windows.Forms.Button()
        Me.TextBoxDescription = New System.Windows.Forms.TextBox()
        Me.LabelCopyright = New System.Windows.Forms.Label()
        Me.LabelCompanyName = New System.Windows.Forms.Label()
        Me.LabelVersion = New System.Windows.Forms.Label()
        Me.LabelProductName = New System.Windows.Forms.Label()
        Me.LogoPictureBox = New System.Windows.Forms.PictureBox()
        Me.ButtonC4 = New System.Windows.Forms.Button()
        Me.ButtonShowPDF = New System.Windows.Forms.Button()
        Me.ButtonShowSplash = New System.Windows.Forms.Button()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TimerDomeTest = New System.Windows.Forms.Timer(Me.components)
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.TabControlP.SuspendLayout()
        Me.TabPageSettings.SuspendLayout()
        CType(Me.NumUpDownDelay1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageCom.SuspendLayout()
        Me.TabPageControl.SuspendLayout()
        CType(Me.NumericUpDownStopAlt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxR3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxR2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownStopDeg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageData.SuspendLayout()
        Me.TabPageDome.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.NumLoop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumWait, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumDegs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageHelp.SuspendLayout()
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'TabControlP
        Me.TabControlP.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControlP.Controls.Add(Me.TabPageSettings)
        Me.TabControlP.Controls.Add(Me.TabPageCom)
        Me.TabControlP.Controls.Add(Me.TabPageControl)
        Me.TabControlP.Controls.Add(Me.TabPageData)
        Me.TabControlP.Controls.Add(Me.TabPageDome)
        Me.TabControlP.Controls.Add(Me.TabPageHelp)
        Me.TabControlP.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControlP.Location = New System.Drawing.Point(1, 1)
        Me.TabControlP.Name = "TabControlP"
        Me.TabControlP.SelectedIndex = 0
        Me.TabControlP.Size = New System.Drawing.Size(586, 423)
        Me.TabControlP.TabIndex = 0
        'TabPageSettings
        Me.TabPageSettings.BackColor = System.Drawing.SystemColors.Control
        Me.TabPageSettings.Controls.Add(Me.TextBoxStopMountTracking)
        Me.TabPageSettings.Controls.Add(Me.ButtonDefaultLogsFolder)
        Me.TabPageSettings.Controls.Add(Me.ButtonSetLogsFolder)
        Me.TabPageSettings.Controls.Add(Me.TextBoxLogsFolder)
        Me.TabPageSettings.Controls.Add(Me.Label11)
        Me.TabPageSettings.Controls.Add(Me.NumUpDownDelay1)
        Me.TabPageSettings.Controls.Add(Me.TextBoxSetMOConnect)
        Me.TabPageSettings.Controls.Add(Me.TextBoxStartTrackingOnConnect)
        Me.TabPageSettings.Controls.Add(Me.ButtonTestSpeakRate)
        Me.TabPageSettings.Controls.Add(Me.Label2)
        Me.TabPageSettings.Controls.Add(Me.ComboBoxSpeakRate)
        Me.TabPageSettings.Controls.Add(Me.CheckBoxSetMOonConnect)
        Me.TabPageSettings.Controls.Add(Me.CheckBoxStartTrackingOnConnect)
        Me.TabPageSettings.Controls.Add(Me.CheckBoxStopOnAlAzSlew)
        Me.TabPageSettings.Controls.Add(Me.CheckBoxStopOnPark)
        Me.TabPageSettings.Controls.Add(Me.Label1)
        Me.TabPageSettings.Controls.Add(Me.CheckBoxStopOnConnect)
        Me.TabPageSettings.Controls.Add(Me.ButtonC1)
        Me.TabPageSettings.Controls.Add(Me.TextBoxTimedBeep)
        Me.TabPageSettings.Controls.Add(Me.CheckBoxTimedBeep)
        Me.TabPageSettings.Controls.Add(Me.TextBoxSaveSettings)
        Me.TabPageSettings.Controls.Add(Me.ButtonSaveSettings)
        Me.TabPageSettings.Controls.Add(Me.TextBoxPosWinStartup)
        Me.TabPageSettings.Controls.Add(Me.CheckBoxPosWinStartup)
        Me.TabPageSettings.Controls.Add(Me.TextBoxErrorMsgBox)
        Me.TabPageSettings.Controls.Add(Me.CheckBoxErrorMsgBox)
        Me.TabPageSettings.Controls.Add(Me.TextBoxDelay1stCommand)
        Me.TabPageSettings.Controls.Add(Me.CheckBoxDelay1stCommand)
        Me.TabPageSettings.Controls.Add(Me.TextBoxDebugLogging)
        Me.TabPageSettings.Controls.Add(Me.CheckBoxDebugLogging)
        Me.TabPageSettings.Controls.Add(Me.ButtonResetMouseHoverColor)
        Me.TabPageSettings.Controls.Add(Me.TextBoxMouseHoverColor)
        Me.TabPageSettings.Controls.Add(Me.ButtonSetMouseHoverColor)
        Me.TabPageSettings.Controls.Add(Me.TextBoxAlwaysOnTop)
        Me.TabPageSettings.Controls.Add(Me.CheckBoxAlwaysOnTop)
        Me.TabPageSettings.Controls.Add(Me.TextBoxAddRemoveStartup)
        Me.TabPageSettings.Controls.Add(Me.ButtonAddRemoveStartup)
        Me.TabPageSettings.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPageSettings.Location = New System.Drawing.Point(4, 23)
        Me.TabPageSettings.Name = "TabPageSettings"
        Me.TabPageSettings.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageSettings.Size = New System.Drawing.Size(578, 396)
        Me.TabPageSettings.TabIndex = 0
        Me.TabPageSettings.Text = "Program Settings"
        'TextBoxStopMountTracking
        Me.TextBoxStopMountTracking.Location = New System.Drawing.Point(342, 260)
        Me.TextBoxStopMountTracking.Name = "TextBoxStopMountTracking"
        Me.TextBoxStopMountTracking.ReadOnly = True
        Me.TextBoxStopMountTracking.Size = New System.Drawing.Size(207, 22)
        Me.TextBoxStopMountTracking.TabIndex = 39
        'ButtonDefaultLogsFolder
        Me.ButtonDefaultLogsFolder.Location = New System.Drawing.Point(169, 297)
        Me.ButtonDefaultLogsFolder.Name = "ButtonDefaultLogsFolder"
        Me.ButtonDefaultLogsFolder.Size = New System.Drawing.Size(76, 23)
        Me.ButtonDefaultLogsFolder.TabIndex = 38
        Me.ButtonDefaultLogsFolder.Text = "Default"
        Me.ToolTip1.SetToolTip(Me.ButtonDefaultLogsFolder, "Sets save logs to MyDocuments folder")
        Me.ButtonDefaultLogsFolder.UseVisualStyleBackColor = True
        'ButtonSetLogsFolder
        Me.ButtonSetLogsFolder.Location = New System.Drawing.Point(7, 297)
        Me.ButtonSetLogsFolder.Name = "ButtonSetLogsFolder"
        Me.ButtonSetLogsFolder.Size = New System.Drawing.Size(156, 23)
        Me.ButtonSetLogsFolder.TabIndex = 37
        Me.ButtonSetLogsFolder.Text = "Set Save Logs Folder"
        Me.ToolTip1.SetToolTip(Me.ButtonSetLogsFolder, "Sets the folder for saving command log files on exit")
        Me.ButtonSetLogsFolder.UseVisualStyleBackColor = True
        'TextBoxLogsFolder
        Me.TextBoxLogsFolder.Location = New System.Drawing.Point(251, 297)
        Me.TextBoxLogsFolder.Name = "TextBoxLogsFolder"
        Me.TextBoxLogsFolder.ReadOnly = True
        Me.TextBoxLogsFolder.Size = New System.Drawing.Size(298, 22)
        Me.TextBoxLogsFolder.TabIndex = 36
        'Label11
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(231, 115)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(25, 14)
        Me.Label11.TabIndex = 35
        Me.Label11.Text = "ms"
        'NumUpDownDelay1
        Me.NumUpDownDelay1.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.NumUpDownDelay1.Location = New System.Drawing.Point(162, 111)
        Me.NumUpDownDelay1.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NumUpDownDelay1.Name = "NumUpDownDelay1"
        Me.NumUpDownDelay1.Size = New System.Drawing.Size(63, 22)
        Me.NumUpDownDelay1.TabIndex = 34
        Me.NumUpDownDelay1.Value = New Decimal(New Integer() {1000, 0, 0, 0})
        'TextBoxSetMOConnect
        Me.TextBoxSetMOConnect.Location = New System.Drawing.Point(342, 206)
        Me.TextBoxSetMOConnect.Name = "TextBoxSetMOConnect"
        Me.TextBoxSetMOConnect.ReadOnly = True
        Me.TextBoxSetMOConnect.Size = New System.Drawing.Size(207, 22)
        Me.TextBoxSetMOConnect.TabIndex = 33
        'TextBoxStartTrackingOnConnect
        Me.TextBoxStartTrackingOnConnect.Location = New System.Drawing.Point(342, 230)
        Me.TextBoxStartTrackingOnConnect.Name = "TextBoxStartTrackingOnConnect"
        Me.TextBoxStartTrackingOnConnect.ReadOnly = True
        Me.TextBoxStartTrackingOnConnect.Size = New System.Drawing.Size(207, 22)
        Me.TextBoxStartTrackingOnConnect.TabIndex = 32
        'ButtonTestSpeakRate
        Me.ButtonTestSpeakRate.Location = New System.Drawing.Point(212, 325)
        Me.ButtonTestSpeakRate.Name = "ButtonTestSpeakRate"
        Me.ButtonTestSpeakRate.Size = New System.Drawing.Size(132, 23)
        Me.ButtonTestSpeakRate.TabIndex = 31
        Me.ButtonTestSpeakRate.Text = "Test Speak Rate"
        Me.ButtonTestSpeakRate.UseVisualStyleBackColor = True
        'Label2
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 329)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(101, 14)
        Me.Label2.TabIndex = 30
        Me.Label2.Text = "Set Speak rate"
        'ComboBoxSpeakRate
        Me.ComboBoxSpeakRate.FormattingEnabled = True
        Me.ComboBoxSpeakRate.Items.AddRange(New Object() {"2", "1", "0", "-1", "-2", "-3", "-4", "-5"})
        Me.ComboBoxSpeakRate.Location = New System.Drawing.Point(111, 326)
        Me.ComboBoxSpeakRate.Name = "ComboBoxSpeakRate"
        Me.ComboBoxSpeakRate.Size = New System.Drawing.Size(95, 22)
        Me.ComboBoxSpeakRate.TabIndex = 29
        'CheckBoxSetMOonConnect
        Me.CheckBoxSetMOonConnect.AutoSize = True
        Me.CheckBoxSetMOonConnect.Location = New System.Drawing.Point(7, 208)
        Me.CheckBoxSetMOonConnect.Name = "CheckBoxSetMOonConnect"
        Me.CheckBoxSetMOonConnect.Size = New System.Drawing.Size(265, 18)
        Me.CheckBoxSetMOonConnect.TabIndex = 27
        Me.CheckBoxSetMOonConnect.Text = "Set Mount Meridian Offset on Connect"
        Me.CheckBoxSetMOonConnect.UseVisualStyleBackColor = True
        'CheckBoxStartTrackingOnConnect
        Me.CheckBoxStartTrackingOnConnect.AutoSize = True
        Me.CheckBoxStartTrackingOnConnect.Location = New System.Drawing.Point(6, 232)
        Me.CheckBoxStartTrackingOnConnect.Name = "CheckBoxStartTrackingOnConnect"
        Me.CheckBoxStartTrackingOnConnect.Size = New System.Drawing.Size(232, 18)
        Me.CheckBoxStartTrackingOnConnect.TabIndex = 26
        Me.CheckBoxStartTrackingOnConnect.Text = "Start Mount Tracking on Connect"
        Me.CheckBoxStartTrackingOnConnect.UseVisualStyleBackColor = True
        'CheckBoxStopOnAlAzSlew
        Me.CheckBoxStopOnAlAzSlew.AutoSize = True
        Me.CheckBoxStopOnAlAzSlew.Location = New System.Drawing.Point(167, 275)
        Me.CheckBoxStopOnAlAzSlew.Name = "CheckBoxStopOnAlAzSlew"
        Me.CheckBoxStopOnAlAzSlew.Size = New System.Drawing.Size(96, 18)
        Me.CheckBoxStopOnAlAzSlew.TabIndex = 25
        Me.CheckBoxStopOnAlAzSlew.Text = "Alt/Az Slew"
        Me.CheckBoxStopOnAlAzSlew.UseVisualStyleBackColor = True
        'CheckBoxStopOnPark
        Me.CheckBoxStopOnPark.AutoSize = True
        Me.CheckBoxStopOnPark.Location = New System.Drawing.Point(251, 256)
        Me.CheckBoxStopOnPark.Name = "CheckBoxStopOnPark"
        Me.CheckBoxStopOnPark.Size = New System.Drawing.Size(54, 18)
        Me.CheckBoxStopOnPark.TabIndex = 24
        Me.CheckBoxStopOnPark.Text = "Park"
        Me.CheckBoxStopOnPark.UseVisualStyleBackColor = True
        'Label1
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 266)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(157, 14)
        Me.Label1.TabIndex = 23
        Me.Label1.Text = "Stop Mount Tracking On"
        'CheckBoxStopOnConnect
        Me.CheckBoxStopOnConnect.AutoSize = True
        Me.CheckBoxStopOnConnect.Location = New System.Drawing.Point(167, 256)
        Me.CheckBoxStopOnConnect.Name = "CheckBoxStopOnConnect"
        Me.CheckBoxStopOnConnect.Size = New System.Drawing.Size(78, 18)
        Me.CheckBoxStopOnConnect.TabIndex = 22
        Me.CheckBoxStopOnConnect.Text = "Connect"
        Me.CheckBoxStopOnConnect.UseVisualStyleBackColor = True
        'ButtonC1
        Me.ButtonC1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonC1.Location = New System.Drawing.Point(500, 370)
        Me.ButtonC1.Name = "ButtonC1"
        Me.ButtonC1.Size = New System.Drawing.Size(75, 23)
        Me.ButtonC1.TabIndex = 21
        Me.ButtonC1.Text = "Close"
        Me.ButtonC1.UseVisualStyleBackColor = True
        'TextBoxTimedBeep
        Me.TextBoxTimedBeep.Location = New System.Drawing.Point(342, 182)
        Me.TextBoxTimedBeep.Name = "TextBoxTimedBeep"
        Me.TextBoxTimedBeep.ReadOnly = True
        Me.TextBoxTimedBeep.Size = New System.Drawing.Size(207, 22)
        Me.TextBoxTimedBeep.TabIndex = 20
        'CheckBoxTimedBeep
        Me.CheckBoxTimedBeep.AutoSize = True
        Me.CheckBoxTimedBeep.Location = New System.Drawing.Point(7, 184)
        Me.CheckBoxTimedBeep.Name = "CheckBoxTimedBeep"
        Me.CheckBoxTimedBeep.Size = New System.Drawing.Size(99, 18)
        Me.CheckBoxTimedBeep.TabIndex = 19
        Me.CheckBoxTimedBeep.Text = "Timed beep"
        Me.ToolTip1.SetToolTip(Me.CheckBoxTimedBeep, "Timed move and focus" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "will beep at completion")
        Me.CheckBoxTimedBeep.UseVisualStyleBackColor = True
        'TextBoxSaveSettings
        Me.TextBoxSaveSettings.Location = New System.Drawing.Point(137, 354)
        Me.TextBoxSaveSettings.Name = "TextBoxSaveSettings"
        Me.TextBoxSaveSettings.ReadOnly = True
        Me.TextBoxSaveSettings.Size = New System.Drawing.Size(207, 22)
        Me.TextBoxSaveSettings.TabIndex = 18
        'ButtonSaveSettings
        Me.ButtonSaveSettings.Location = New System.Drawing.Point(7, 353)
        Me.ButtonSaveSettings.Name = "ButtonSaveSettings"
        Me.ButtonSaveSettings.Size = New System.Drawing.Size(117, 23)
        Me.ButtonSaveSettings.TabIndex = 17
        Me.ButtonSaveSettings.Text = "Save settings"
        Me.ButtonSaveSettings.UseVisualStyleBackColor = True
        'TextBoxPosWinStartup
        Me.TextBoxPosWinStartup.Location = New System.Drawing.Point(342, 158)
        Me.TextBoxPosWinStartup.Name = "TextBoxPosWinStartup"
        Me.TextBoxPosWinStartup.ReadOnly = True
        Me.TextBoxPosWinStartup.Size = New System.Drawing.Size(207, 22)
        Me.TextBoxPosWinStartup.TabIndex = 15
        'CheckBoxPosWinStartup
        Me.CheckBoxPosWinStartup.AutoSize = True
        Me.CheckBoxPosWinStartup.Location = New System.Drawing.Point(7, 160)
        Me.CheckBoxPosWinStartup.Name = "CheckBoxPosWinStartup"
        Me.CheckBoxPosWinStartup.Size = New System.Drawing.Size(199, 18)
        Me.CheckBoxPosWinStartup.TabIndex = 14
        Me.CheckBoxPosWinStartup.Text = "Position Window at Startup"
        Me.ToolTip1.SetToolTip(Me.CheckBoxPosWinStartup, "Show Mount and Dome position" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "window at program start")
        Me.CheckBoxPosWinStartup.UseVisualStyleBackColor = True
        'TextBoxErrorMsgBox
        Me.TextBoxErrorMsgBox.Location = New System.Drawing.Point(342, 134)
        Me.TextBoxErrorMsgBox.Name = "TextBoxErrorMsgBox"
        Me.TextBoxErrorMsgBox.ReadOnly = True
        Me.TextBoxErrorMsgBox.Size = New System.Drawing.Size(207, 22)
        Me.TextBoxErrorMsgBox.TabIndex = 13
        'CheckBoxErrorMsgBox
        Me.CheckBoxErrorMsgBox.AutoSize = True
        Me.CheckBoxErrorMsgBox.Location = New System.Drawing.Point(7, 136)
        Me.CheckBoxErrorMsgBox.Name = "CheckBoxErrorMsgBox"
        Me.CheckBoxErrorMsgBox.Size = New System.Drawing.Size(145, 18)
        Me.CheckBoxErrorMsgBox.TabIndex = 12
        Me.CheckBoxErrorMsgBox.Text = "Error message box"
        Me.ToolTip1.SetToolTip(Me.CheckBoxErrorMsgBox, "Popup message box with" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "more details for some errors")
        Me.CheckBoxErrorMsgBox.UseVisualStyleBackColor = True
        'TextBoxDelay1stCommand
        Me.TextBoxDelay1stCommand.Location = New System.Drawing.Point(342, 110)
        Me.TextBoxDelay1stCommand.Name = "TextBoxDelay1stCommand"
        Me.TextBoxDelay1stCommand.ReadOnly = True
        Me.TextBoxDelay1stCommand.Size = New System.Drawing.Size(207, 22)
        Me.TextBoxDelay1stCommand.TabIndex = 11
        'CheckBoxDelay1stCommand
        Me.CheckBoxDelay1stCommand.AutoSize = True
        Me.CheckBoxDelay1stCommand.Location = New System.Drawing.Point(7, 112)
        Me.CheckBoxDelay1stCommand.Name = "CheckBoxDelay1stCommand"
        Me.CheckBoxDelay1stCommand.Size = New System.Drawing.Size(149, 18)
        Me.CheckBoxDelay1stCommand.TabIndex = 10
        Me.CheckBoxDelay1stCommand.Text = "Delay 1st command"
        Me.ToolTip1.SetToolTip(Me.CheckBoxDelay1stCommand, "Needed for some Bluetooth" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "serail devices, delays 1st" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "c" & _
                "ommand by 1 second")
        Me.CheckBoxDelay1stCommand.UseVisualStyleBackColor = True
        'TextBoxDebugLogging
        Me.TextBoxDebugLogging.Location = New System.Drawing.Point(342, 86)
        Me.TextBoxDebugLogging.Name = "TextBoxDebugLogging"
        Me.TextBoxDebugLogging.ReadOnly = True
        Me.TextBoxDebugLogging.Size = New System.Drawing.Size(207, 22)
        Me.TextBoxDebugLogging.TabIndex = 9
        'CheckBoxDebugLogging
        Me.CheckBoxDebugLogging.AutoSize = True
        Me.CheckBoxDebugLogging.Location = New System.Drawing.Point(7, 88)
        Me.CheckBoxDebugLogging.Name = "CheckBoxDebugLogging"
        Me.CheckBoxDebugLogging.Size = New System.Drawing.Size(117, 18)
        Me.CheckBoxDebugLogging.TabIndex = 8
        Me.CheckBoxDebugLogging.Text = "Debug logging"
        Me.CheckBoxDebugLogging.UseVisualStyleBackColor = True
        'ButtonResetMouseHoverColor
        Me.ButtonResetMouseHoverColor.Location = New System.Drawing.Point(189, 59)
        Me.ButtonResetMouseHoverColor.Name = "ButtonResetMouseHoverColor"
        Me.ButtonResetMouseHoverColor.Size = New System.Drawing.Size(64, 23)
        Me.ButtonResetMouseHoverColor.TabIndex = 7
        Me.ButtonResetMouseHoverColor.Text = "Reset"
        Me.ButtonResetMouseHoverColor.UseVisualStyleBackColor = True
        'TextBoxMouseHoverColor
        Me.TextBoxMouseHoverColor.Location = New System.Drawing.Point(342, 60)
        Me.TextBoxMouseHoverColor.Name = "TextBoxMouseHoverColor"
        Me.TextBoxMouseHoverColor.ReadOnly = True
        Me.TextBoxMouseHoverColor.Size = New System.Drawing.Size(207, 22)
        Me.TextBoxMouseHoverColor.TabIndex = 6
        'ButtonSetMouseHoverColor
        Me.ButtonSetMouseHoverColor.Location = New System.Drawing.Point(7, 59)
        Me.ButtonSetMouseHoverColor.Name = "ButtonSetMouseHoverColor"
        Me.ButtonSetMouseHoverColor.Size = New System.Drawing.Size(176, 23)
        Me.ButtonSetMouseHoverColor.TabIndex = 5
        Me.ButtonSetMouseHoverColor.Text = "Set Mouse Hover Color"
        Me.ButtonSetMouseHoverColor.UseVisualStyleBackColor = True
        'TextBoxAlwaysOnTop
        Me.TextBoxAlwaysOnTop.Location = New System.Drawing.Point(342, 33)
        Me.TextBoxAlwaysOnTop.Name = "TextBoxAlwaysOnTop"
        Me.TextBoxAlwaysOnTop.ReadOnly = True
        Me.TextBoxAlwaysOnTop.Size = New System.Drawing.Size(207, 22)
        Me.TextBoxAlwaysOnTop.TabIndex = 4
        'CheckBoxAlwaysOnTop
        Me.CheckBoxAlwaysOnTop.AutoSize = True
        Me.CheckBoxAlwaysOnTop.Location = New System.Drawing.Point(7, 35)
        Me.CheckBoxAlwaysOnTop.Name = "CheckBoxAlwaysOnTop"
        Me.CheckBoxAlwaysOnTop.Size = New System.Drawing.Size(218, 18)
        Me.CheckBoxAlwaysOnTop.TabIndex = 3
        Me.CheckBoxAlwaysOnTop.Text = "Always on Top for all Windows"
        Me.CheckBoxAlwaysOnTop.UseVisualStyleBackColor = True
        'TextBoxAddRemoveStartup
        Me.TextBoxAddRemoveStartup.Location = New System.Drawing.Point(342, 7)
        Me.TextBoxAddRemoveStartup.Name = "TextBoxAddRemoveStartup"
        Me.TextBoxAddRemoveStartup.ReadOnly = True
        Me.TextBoxAddRemoveStartup.Size = New System.Drawing.Size(207, 22)
        Me.TextBoxAddRemoveStartup.TabIndex = 2
        'ButtonAddRemoveStartup
        Me.ButtonAddRemoveStartup.Location = New System.Drawing.Point(6, 6)
        Me.ButtonAddRemoveStartup.Name = "ButtonAddRemoveStartup"
        Me.ButtonAddRemoveStartup.Size = New System.Drawing.Size(247, 23)
        Me.ButtonAddRemoveStartup.TabIndex = 0
        Me.ButtonAddRemoveStartup.Text = "Add/Remove from Windows Startup"
        Me.ButtonAddRemoveStartup.UseVisualStyleBackColor = True
        'TabPageCom
        Me.TabPageCom.BackColor = System.Drawing.SystemColors.Control
        Me.TabPageCom.Controls.Add(Me.ButtonSetCP4ip)
        Me.TabPageCom.Controls.Add(Me.ButtonGetCP4ip)
        Me.TabPageCom.Controls.Add(Me.ButtonCP4Port)
        Me.TabPageCom.Controls.Add(Me.ButtonXPortPort)
        Me.TabPageCom.Controls.Add(Me.TextBoxAPpurge)
        Me.TabPageCom.Controls.Add(Me.ButtonUpdateAPnetpurge)
        Me.TabPageCom.Controls.Add(Me.APpurge)
        Me.TabPageCom.Controls.Add(Me.Label6)
        Me.TabPageCom.Controls.Add(Me.TextBoxAPport)
        Me.TabPageCom.Controls.Add(Me.ButtonUpdateAPport)
        Me.TabPageCom.Controls.Add(Me.APport)
        Me.TabPageCom.Controls.Add(Me.Label5)
        Me.TabPageCom.Controls.Add(Me.TextBoxAPip)
        Me.TabPageCom.Controls.Add(Me.ButtonUpdateAPip)
        Me.TabPageCom.Controls.Add(Me.APip)
        Me.TabPageCom.Controls.Add(Me.Label4)
        Me.TabPageCom.Controls.Add(Me.TextBoxReadTimeout)
        Me.TabPageCom.Controls.Add(Me.Label3)
        Me.TabPageCom.Controls.Add(Me.ReadTimeoutComboBox)
        Me.TabPageCom.Controls.Add(Me.ButtonShowCOMports)
        Me.TabPageCom.Controls.Add(Me.ButtonC2)
        Me.TabPageCom.Location = New System.Drawing.Point(4, 23)
        Me.TabPageCom.Name = "TabPageCom"
        Me.TabPageCom.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageCom.Size = New System.Drawing.Size(578, 396)
        Me.TabPageCom.TabIndex = 2
        Me.TabPageCom.Text = "COM and Network"
        'ButtonSetCP4ip
        Me.ButtonSetCP4ip.Location = New System.Drawing.Point(280, 84)
        Me.ButtonSetCP4ip.Name = "ButtonSetCP4ip"
        Me.ButtonSetCP4ip.Size = New System.Drawing.Size(55, 23)
        Me.ButtonSetCP4ip.TabIndex = 42
        Me.ButtonSetCP4ip.Text = "Fill"
        Me.ToolTip1.SetToolTip(Me.ButtonSetCP4ip, "Fill IP address from CP4 query")
        Me.ButtonSetCP4ip.UseVisualStyleBackColor = True
        'ButtonGetCP4ip
        Me.ButtonGetCP4ip.Location = New System.Drawing.Point(222, 84)
        Me.ButtonGetCP4ip.Name = "ButtonGetCP4ip"
        Me.ButtonGetCP4ip.Size = New System.Drawing.Size(55, 23)
        Me.ButtonGetCP4ip.TabIndex = 41
        Me.ButtonGetCP4ip.Text = "CP4"
        Me.ToolTip1.SetToolTip(Me.ButtonGetCP4ip, "Get CP4 ethernet IP address")
        Me.ButtonGetCP4ip.UseVisualStyleBackColor = True
        'ButtonCP4Port
        Me.ButtonCP4Port.Location = New System.Drawing.Point(280, 132)
        Me.ButtonCP4Port.Name = "ButtonCP4Port"
        Me.ButtonCP4Port.Size = New System.Drawing.Size(55, 23)
        Me.ButtonCP4Port.TabIndex = 40
        Me.ButtonCP4Port.Text = "CP4"
        Me.ToolTip1.SetToolTip(Me.ButtonCP4Port, "CP4 Ethernet")
        Me.ButtonCP4Port.UseVisualStyleBackColor = True
        'ButtonXPortPort
        Me.ButtonXPortPort.Location = New System.Drawing.Point(222, 132)
        Me.ButtonXPortPort.Name = "ButtonXPortPort"
        Me.ButtonXPortPort.Size = New System.Drawing.Size(55, 23)
        Me.ButtonXPortPort.TabIndex = 39
        Me.ButtonXPortPort.Text = "XPort"
        Me.ToolTip1.SetToolTip(Me.ButtonXPortPort, "XPort defaultXPort default")
        Me.ButtonXPortPort.UseVisualStyleBackColor = True
        'TextBoxAPpurge
        Me.TextBoxAPpurge.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxAPpurge.Location = New System.Drawing.Point(342, 180)
        Me.TextBoxAPpurge.Name = "TextBoxAPpurge"
        Me.TextBoxAPpurge.ReadOnly = True
        Me.TextBoxAPpurge.Size = New System.Drawing.Size(207, 22)
        Me.TextBoxAPpurge.TabIndex = 38
        'ButtonUpdateAPnetpurge
        Me.ButtonUpdateAPnetpurge.Location = New System.Drawing.Point(136, 180)
        Me.ButtonUpdateAPnetpurge.Name = "ButtonUpdateAPnetpurge"
        Me.ButtonUpdateAPnetpurge.Size = New System.Drawing.Size(80, 23)
        Me.ButtonUpdateAPnetpurge.TabIndex = 37
        Me.ButtonUpdateAPnetpurge.Text = "Set"
        Me.ButtonUpdateAPnetpurge.UseVisualStyleBackColor = True
        'APpurge
        Me.APpurge.Location = New System.Drawing.Point(10, 180)
        Me.APpurge.Name = "APpurge"
        Me.APpurge.Size = New System.Drawing.Size(120, 22)
        Me.APpurge.TabIndex = 36
        'Label6
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(7, 163)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(289, 14)
        Me.Label6.TabIndex = 35
        Me.Label6.Text = "AP mount network purge time in milliseconds"
        'TextBoxAPport
        Me.TextBoxAPport.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxAPport.Location = New System.Drawing.Point(341, 132)
        Me.TextBoxAPport.Name = "TextBoxAPport"
        Me.TextBoxAPport.ReadOnly = True
        Me.TextBoxAPport.Size = New System.Drawing.Size(207, 22)
        Me.TextBoxAPport.TabIndex = 34
        'ButtonUpdateAPport
        Me.ButtonUpdateAPport.Location = New System.Drawing.Point(135, 132)
        Me.ButtonUpdateAPport.Name = "ButtonUpdateAPport"
        Me.ButtonUpdateAPport.Size = New System.Drawing.Size(81, 23)
        Me.ButtonUpdateAPport.TabIndex = 33
        Me.ButtonUpdateAPport.Text = "Set"
        Me.ButtonUpdateAPport.UseVisualStyleBackColor = True
        'APport
        Me.APport.Location = New System.Drawing.Point(9, 132)
        Me.APport.Name = "APport"
        Me.APport.Size = New System.Drawing.Size(120, 22)
        Me.APport.TabIndex = 32
        Me.ToolTip1.SetToolTip(Me.APport, "Use 7777 for Xport" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Fixed at 23 for CP4 ethernet")
        'Label5
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 115)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(115, 14)
        Me.Label5.TabIndex = 31
        Me.Label5.Text = "IP port for mount"
        'TextBoxAPip
        Me.TextBoxAPip.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxAPip.Location = New System.Drawing.Point(342, 84)
        Me.TextBoxAPip.Name = "TextBoxAPip"
        Me.TextBoxAPip.ReadOnly = True
        Me.TextBoxAPip.Size = New System.Drawing.Size(207, 22)
        Me.TextBoxAPip.TabIndex = 30
        'ButtonUpdateAPip
        Me.ButtonUpdateAPip.Location = New System.Drawing.Point(136, 84)
        Me.ButtonUpdateAPip.Name = "ButtonUpdateAPip"
        Me.ButtonUpdateAPip.Size = New System.Drawing.Size(80, 23)
        Me.ButtonUpdateAPip.TabIndex = 29
        Me.ButtonUpdateAPip.Text = "Set"
        Me.ButtonUpdateAPip.UseVisualStyleBackColor = True
        'APip
        Me.APip.Location = New System.Drawing.Point(10, 84)
        Me.APip.Name = "APip"
        Me.APip.Size = New System.Drawing.Size(120, 22)
        Me.APip.TabIndex = 28
        'Label4
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(7, 67)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(140, 14)
        Me.Label4.TabIndex = 27
        Me.Label4.Text = "IP address for mount"
        'TextBoxReadTimeout
        Me.TextBoxReadTimeout.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxReadTimeout.Location = New System.Drawing.Point(342, 36)
        Me.TextBoxReadTimeout.Name = "TextBoxReadTimeout"
        Me.TextBoxReadTimeout.ReadOnly = True
        Me.TextBoxReadTimeout.Size = New System.Drawing.Size(207, 22)
        Me.TextBoxReadTimeout.TabIndex = 26
        'Label3
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 39)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(91, 14)
        Me.Label3.TabIndex = 25
        Me.Label3.Text = "Read timeout"
        'ReadTimeoutComboBox
        Me.ReadTimeoutComboBox.DropDownWidth = 200
        Me.ReadTimeoutComboBox.FormattingEnabled = True
        Me.ReadTimeoutComboBox.Items.AddRange(New Object() {"1 sec. timeout", "2 sec. timeout", "3 sec. timeout", "4 sec. timeout", "5 sec. timeout", "6 sec. timeout", "7 sec. timeout", "8 sec. timeout", "9 sec. timeout", "10 sec. timeout"})
        Me.ReadTimeoutComboBox.Location = New System.Drawing.Point(103, 36)
        Me.ReadTimeoutComboBox.Name = "ReadTimeoutComboBox"
        Me.ReadTimeoutComboBox.Size = New System.Drawing.Size(113, 22)
        Me.ReadTimeoutComboBox.TabIndex = 24
        'ButtonShowCOMports
        Me.ButtonShowCOMports.Location = New System.Drawing.Point(7, 6)
        Me.ButtonShowCOMports.Name = "ButtonShowCOMports"
        Me.ButtonShowCOMports.Size = New System.Drawing.Size(176, 23)
        Me.ButtonShowCOMports.TabIndex = 23
        Me.ButtonShowCOMports.Text = "Show COM Ports..."
        Me.ButtonShowCOMports.UseVisualStyleBackColor = True
        'ButtonC2
        Me.ButtonC2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonC2.Location = New System.Drawing.Point(500, 370)
        Me.ButtonC2.Name = "ButtonC2"
        Me.ButtonC2.Size = New System.Drawing.Size(75, 23)
        Me.ButtonC2.TabIndex = 22
        Me.ButtonC2.Text = "Close"
        Me.ButtonC2.UseVisualStyleBackColor = True
        'TabPageControl
        Me.TabPageControl.BackColor = System.Drawing.SystemColors.Control
        Me.TabPageControl.Controls.Add(Me.LabelCnt)
        Me.TabPageControl.Controls.Add(Me.CheckBoxAltPark)
        Me.TabPageControl.Controls.Add(Me.NumericUpDownStopAlt)
        Me.TabPageControl.Controls.Add(Me.CheckBoxStopAlt)
        Me.TabPageControl.Controls.Add(Me.TextBoxPHDname)
        Me.TabPageControl.Controls.Add(Me.CheckBoxStopPHD)
        Me.TabPageControl.Controls.Add(Me.CheckBoxDurPark)
        Me.TabPageControl.Controls.Add(Me.CheckBoxMerPark)
        Me.TabPageControl.Controls.Add(Me.ButtonSetRelays)
        Me.TabPageControl.Controls.Add(Me.ButtonAbort)
        Me.TabPageControl.Controls.Add(Me.CheckBoxDisconnect)
        Me.TabPageControl.Controls.Add(Me.PictureBoxR3)
        Me.TabPageControl.Controls.Add(Me.PictureBoxR2)
        Me.TabPageControl.Controls.Add(Me.PictureBoxR1)
        Me.TabPageControl.Controls.Add(Me.Label1Thelp)
        Me.TabPageControl.Controls.Add(Me.Label10)
        Me.TabPageControl.Controls.Add(Me.NumericUpDownStopDeg)
        Me.TabPageControl.Controls.Add(Me.CheckBoxStopMeridian)
        Me.TabPageControl.Controls.Add(Me.Label9)
        Me.TabPageControl.Controls.Add(Me.CheckBoxPark4)
        Me.TabPageControl.Controls.Add(Me.CheckBoxPark3)
        Me.TabPageControl.Controls.Add(Me.CheckBoxPark2)
        Me.TabPageControl.Controls.Add(Me.CheckBoxPark1)
        Me.TabPageControl.Controls.Add(Me.CheckBoxStopDur)
        Me.TabPageControl.Controls.Add(Me.TextBoxStopDur)
        Me.TabPageControl.Controls.Add(Me.TextBoxPwrBox)
        Me.TabPageControl.Controls.Add(Me.LabelUpdateR3Name)
        Me.TabPageControl.Controls.Add(Me.LabelUpdateR2Name)
        Me.TabPageControl.Controls.Add(Me.LabelUpdateR1Name)
        Me.TabPageControl.Controls.Add(Me.TextBoxR3Name)
        Me.TabPageControl.Controls.Add(Me.TextBoxR2Name)
        Me.TabPageControl.Controls.Add(Me.TextBoxR1Name)
        Me.TabPageControl.Controls.Add(Me.CheckBoxR3)
        Me.TabPageControl.Controls.Add(Me.CheckBoxR2)
        Me.TabPageControl.Controls.Add(Me.CheckBoxR1)
        Me.TabPageControl.Controls.Add(Me.TextBoxDurPwrOff)
        Me.TabPageControl.Controls.Add(Me.CheckBoxDurPwrOff)
        Me.TabPageControl.Controls.Add(Me.ButtonPower)
        Me.TabPageControl.Controls.Add(Me.TextBoxUpdateXportPort)
        Me.TabPageControl.Controls.Add(Me.ButtonSetXportPort)
        Me.TabPageControl.Controls.Add(Me.TextBoxXportIPport)
        Me.TabPageControl.Controls.Add(Me.Label7)
        Me.TabPageControl.Controls.Add(Me.TextBoxUpdateXportIP)
        Me.TabPageControl.Controls.Add(Me.ButtonSetXportIP)
        Me.TabPageControl.Controls.Add(Me.TextBoxXportIPaddress)
        Me.TabPageControl.Controls.Add(Me.Label8)
        Me.TabPageControl.Controls.Add(Me.ButtonC5)
        Me.TabPageControl.Location = New System.Drawing.Point(4, 23)
        Me.TabPageControl.Name = "TabPageControl"
        Me.TabPageControl.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageControl.Size = New System.Drawing.Size(578, 396)
        Me.TabPageControl.TabIndex = 4
        Me.TabPageControl.Text = "Control"
        'LabelCnt
        Me.LabelCnt.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabelCnt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelCnt.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCnt.Location = New System.Drawing.Point(255, 281)
        Me.LabelCnt.Name = "LabelCnt"
        Me.LabelCnt.Padding = New System.Windows.Forms.Padding(2)
        Me.LabelCnt.Size = New System.Drawing.Size(54, 21)
        Me.LabelCnt.TabIndex = 82
        Me.LabelCnt.Text = "0000"
        Me.LabelCnt.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.LabelCnt, "Remaining time in minutes")
        Me.LabelCnt.Visible = False
        'CheckBoxAltPark
        Me.CheckBoxAltPark.AutoSize = True
        Me.CheckBoxAltPark.Location = New System.Drawing.Point(408, 309)
        Me.CheckBoxAltPark.Name = "CheckBoxAltPark"
        Me.CheckBoxAltPark.Size = New System.Drawing.Size(54, 18)
        Me.CheckBoxAltPark.TabIndex = 81
        Me.CheckBoxAltPark.Text = "Park"
        Me.ToolTip1.SetToolTip(Me.CheckBoxAltPark, "Park mount after altitude stop")
        Me.CheckBoxAltPark.UseVisualStyleBackColor = True
        'NumericUpDownStopAlt
        Me.NumericUpDownStopAlt.Location = New System.Drawing.Point(333, 308)
        Me.NumericUpDownStopAlt.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.NumericUpDownStopAlt.Name = "NumericUpDownStopAlt"
        Me.NumericUpDownStopAlt.Size = New System.Drawing.Size(48, 22)
        Me.NumericUpDownStopAlt.TabIndex = 80
        Me.NumericUpDownStopAlt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'CheckBoxStopAlt
        Me.CheckBoxStopAlt.AutoSize = True
        Me.CheckBoxStopAlt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBoxStopAlt.Location = New System.Drawing.Point(7, 309)
        Me.CheckBoxStopAlt.Name = "CheckBoxStopAlt"
        Me.CheckBoxStopAlt.Size = New System.Drawing.Size(320, 18)
        Me.CheckBoxStopAlt.TabIndex = 79
        Me.CheckBoxStopAlt.Text = "Stop Tracking when altitude equal or less than"
        Me.ToolTip1.SetToolTip(Me.CheckBoxStopAlt, "Stop tracking when mount tracks Alt less or" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "equal to altitude number of degrees i" & _
                "ndicated." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.CheckBoxStopAlt.UseVisualStyleBackColor = True
        'TextBoxPHDname
        Me.TextBoxPHDname.Location = New System.Drawing.Point(299, 360)
        Me.TextBoxPHDname.Name = "TextBoxPHDname"
        Me.TextBoxPHDname.Size = New System.Drawing.Size(101, 22)
        Me.TextBoxPHDname.TabIndex = 77
        Me.ToolTip1.SetToolTip(Me.TextBoxPHDname, "Process name of PHD guiding")
        'CheckBoxStopPHD
        Me.CheckBoxStopPHD.AutoSize = True
        Me.CheckBoxStopPHD.Location = New System.Drawing.Point(7, 364)
        Me.CheckBoxStopPHD.Name = "CheckBoxStopPHD"
        Me.CheckBoxStopPHD.Size = New System.Drawing.Size(286, 18)
        Me.CheckBoxStopPHD.TabIndex = 76
        Me.CheckBoxStopPHD.Text = "Stop Timers will End PHD Guiding Process"
        Me.CheckBoxStopPHD.UseVisualStyleBackColor = True
        'CheckBoxDurPark
        Me.CheckBoxDurPark.AutoSize = True
        Me.CheckBoxDurPark.Location = New System.Drawing.Point(408, 284)
        Me.CheckBoxDurPark.Name = "CheckBoxDurPark"
        Me.CheckBoxDurPark.Size = New System.Drawing.Size(54, 18)
        Me.CheckBoxDurPark.TabIndex = 75
        Me.CheckBoxDurPark.Text = "Park"
        Me.ToolTip1.SetToolTip(Me.CheckBoxDurPark, "Park mount after duration stop")
        Me.CheckBoxDurPark.UseVisualStyleBackColor = True
        'CheckBoxMerPark
        Me.CheckBoxMerPark.AutoSize = True
        Me.CheckBoxMerPark.Location = New System.Drawing.Point(408, 257)
        Me.CheckBoxMerPark.Name = "CheckBoxMerPark"
        Me.CheckBoxMerPark.Size = New System.Drawing.Size(54, 18)
        Me.CheckBoxMerPark.TabIndex = 74
        Me.CheckBoxMerPark.Text = "Park"
        Me.ToolTip1.SetToolTip(Me.CheckBoxMerPark, "Park mount after meridian stop")
        Me.CheckBoxMerPark.UseVisualStyleBackColor = True
        'ButtonSetRelays
        Me.ButtonSetRelays.Enabled = False
        Me.ButtonSetRelays.Location = New System.Drawing.Point(157, 178)
        Me.ButtonSetRelays.Name = "ButtonSetRelays"
        Me.ButtonSetRelays.Size = New System.Drawing.Size(50, 23)
        Me.ButtonSetRelays.TabIndex = 73
        Me.ButtonSetRelays.Text = "Set"
        Me.ToolTip1.SetToolTip(Me.ButtonSetRelays, "Set Power Box Relays" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "to Relay checkbox state")
        Me.ButtonSetRelays.UseVisualStyleBackColor = True
        'ButtonAbort
        Me.ButtonAbort.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ButtonAbort.ForeColor = System.Drawing.Color.White
        Me.ButtonAbort.Location = New System.Drawing.Point(471, 281)
        Me.ButtonAbort.Name = "ButtonAbort"
        Me.ButtonAbort.Size = New System.Drawing.Size(97, 23)
        Me.ButtonAbort.TabIndex = 72
        Me.ButtonAbort.Text = "Abort Park"
        Me.ToolTip1.SetToolTip(Me.ButtonAbort, "Abort waiting for mount to stop")
        Me.ButtonAbort.UseVisualStyleBackColor = False
        Me.ButtonAbort.Visible = False
        'CheckBoxDisconnect
        Me.CheckBoxDisconnect.AutoSize = True
        Me.CheckBoxDisconnect.Location = New System.Drawing.Point(7, 232)
        Me.CheckBoxDisconnect.Name = "CheckBoxDisconnect"
        Me.CheckBoxDisconnect.Size = New System.Drawing.Size(324, 18)
        Me.CheckBoxDisconnect.TabIndex = 71
        Me.CheckBoxDisconnect.Text = "Stop Timers will Disconnect from Mount && Dome"
        Me.CheckBoxDisconnect.UseVisualStyleBackColor = True
        'PictureBoxR3
        Me.PictureBoxR3.Location = New System.Drawing.Point(123, 206)
        Me.PictureBoxR3.Name = "PictureBoxR3"
        Me.PictureBoxR3.Size = New System.Drawing.Size(16, 16)
        Me.PictureBoxR3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBoxR3.TabIndex = 70
        Me.PictureBoxR3.TabStop = False
        'PictureBoxR2
        Me.PictureBoxR2.Location = New System.Drawing.Point(123, 182)
        Me.PictureBoxR2.Name = "PictureBoxR2"
        Me.PictureBoxR2.Size = New System.Drawing.Size(16, 16)
        Me.PictureBoxR2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBoxR2.TabIndex = 69
        Me.PictureBoxR2.TabStop = False
        'PictureBoxR1
        Me.PictureBoxR1.Location = New System.Drawing.Point(123, 158)
        Me.PictureBoxR1.Name = "PictureBoxR1"
        Me.PictureBoxR1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBoxR1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBoxR1.TabIndex = 68
        Me.PictureBoxR1.TabStop = False
        'Label1Thelp
        Me.Label1Thelp.AutoSize = True
        Me.Label1Thelp.Location = New System.Drawing.Point(344, 258)
        Me.Label1Thelp.Name = "Label1Thelp"
        Me.Label1Thelp.Size = New System.Drawing.Size(14, 14)
        Me.Label1Thelp.TabIndex = 67
        Me.Label1Thelp.Text = "?"
        Me.ToolTip1.SetToolTip(Me.Label1Thelp, "Help")
        'Label10
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(189, 258)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(149, 14)
        Me.Label10.TabIndex = 66
        Me.Label10.Text = "degrees past meridian"
        'NumericUpDownStopDeg
        Me.NumericUpDownStopDeg.Location = New System.Drawing.Point(137, 256)
        Me.NumericUpDownStopDeg.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.NumericUpDownStopDeg.Name = "NumericUpDownStopDeg"
        Me.NumericUpDownStopDeg.Size = New System.Drawing.Size(48, 22)
        Me.NumericUpDownStopDeg.TabIndex = 65
        Me.NumericUpDownStopDeg.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'CheckBoxStopMeridian
        Me.CheckBoxStopMeridian.AutoSize = True
        Me.CheckBoxStopMeridian.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBoxStopMeridian.Location = New System.Drawing.Point(7, 257)
        Me.CheckBoxStopMeridian.Name = "CheckBoxStopMeridian"
        Me.CheckBoxStopMeridian.Size = New System.Drawing.Size(132, 18)
        Me.CheckBoxStopMeridian.TabIndex = 64
        Me.CheckBoxStopMeridian.Text = "Stop Tracking at "
        Me.ToolTip1.SetToolTip(Me.CheckBoxStopMeridian, "Stop tracking when mount moves past" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "meridian number of degrees indicated." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Click on ?" & _
                " for details)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.CheckBoxStopMeridian.UseVisualStyleBackColor = True
        'Label9
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(189, 284)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(50, 14)
        Me.Label9.TabIndex = 63
        Me.Label9.Text = "HH:MM"
        'CheckBoxPark4
        Me.CheckBoxPark4.AutoSize = True
        Me.CheckBoxPark4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBoxPark4.Location = New System.Drawing.Point(230, 335)
        Me.CheckBoxPark4.Name = "CheckBoxPark4"
        Me.CheckBoxPark4.Size = New System.Drawing.Size(62, 18)
        Me.CheckBoxPark4.TabIndex = 62
        Me.CheckBoxPark4.Text = "Park4"
        Me.ToolTip1.SetToolTip(Me.CheckBoxPark4, "Stop tracking and park telescope" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "to park position 4 (custom alt/az)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "when Durat" & _
                "ion timer expires.")
        Me.CheckBoxPark4.UseVisualStyleBackColor = True
        'CheckBoxPark3
        Me.CheckBoxPark3.AutoSize = True
        Me.CheckBoxPark3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBoxPark3.Location = New System.Drawing.Point(162, 335)
        Me.CheckBoxPark3.Name = "CheckBoxPark3"
        Me.CheckBoxPark3.Size = New System.Drawing.Size(62, 18)
        Me.CheckBoxPark3.TabIndex = 61
        Me.CheckBoxPark3.Text = "Park3"
        Me.ToolTip1.SetToolTip(Me.CheckBoxPark3, "Stop tracking and park telescope" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "to park position 3" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "when Duration timer" & _
                " expires.")
        Me.CheckBoxPark3.UseVisualStyleBackColor = True
        'CheckBoxPark2
        Me.CheckBoxPark2.AutoSize = True
        Me.CheckBoxPark2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBoxPark2.Location = New System.Drawing.Point(94, 335)
        Me.CheckBoxPark2.Name = "CheckBoxPark2"
        Me.CheckBoxPark2.Size = New System.Drawing.Size(62, 18)
        Me.CheckBoxPark2.TabIndex = 60
        Me.CheckBoxPark2.Text = "Park2"
        Me.ToolTip1.SetToolTip(Me.CheckBoxPark2, "Stop tracking and park telescope" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "to park position 2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "when Duration timer" & _
                " expires.")
        Me.CheckBoxPark2.UseVisualStyleBackColor = True
        'CheckBoxPark1
        Me.CheckBoxPark1.AutoSize = True
        Me.CheckBoxPark1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBoxPark1.Location = New System.Drawing.Point(26, 335)
        Me.CheckBoxPark1.Name = "CheckBoxPark1"
        Me.CheckBoxPark1.Size = New System.Drawing.Size(62, 18)
        Me.CheckBoxPark1.TabIndex = 59
        Me.CheckBoxPark1.Text = "Park1"
        Me.ToolTip1.SetToolTip(Me.CheckBoxPark1, "Stop tracking and park telescope" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "to park position 1" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "when Duration timer" & _
                " expires.")
        Me.CheckBoxPark1.UseVisualStyleBackColor = True
        'CheckBoxStopDur
        Me.CheckBoxStopDur.AutoSize = True
        Me.CheckBoxStopDur.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBoxStopDur.Location = New System.Drawing.Point(7, 284)
        Me.CheckBoxStopDur.Name = "CheckBoxStopDur"
        Me.CheckBoxStopDur.Size = New System.Drawing.Size(126, 18)
        Me.CheckBoxStopDur.TabIndex = 58
        Me.CheckBoxStopDur.Text = "Stop Tracking in"
        Me.ToolTip1.SetToolTip(Me.CheckBoxStopDur, "Stop tracking after duration" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "indicated in hours & minutes.")
        Me.CheckBoxStopDur.UseVisualStyleBackColor = True
        'TextBoxStopDur
        Me.TextBoxStopDur.Location = New System.Drawing.Point(137, 281)
        Me.TextBoxStopDur.Mask = "90:00"
        Me.TextBoxStopDur.Name = "TextBoxStopDur"
        Me.TextBoxStopDur.Size = New System.Drawing.Size(48, 22)
        Me.TextBoxStopDur.TabIndex = 57
        Me.TextBoxStopDur.Text = "0100"
        Me.TextBoxStopDur.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TextBoxStopDur, "HH:MM")
        Me.TextBoxStopDur.ValidatingType = GetType(Date)
        'TextBoxPwrBox
        Me.TextBoxPwrBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxPwrBox.Location = New System.Drawing.Point(353, 7)
        Me.TextBoxPwrBox.Name = "TextBoxPwrBox"
        Me.TextBoxPwrBox.ReadOnly = True
        Me.TextBoxPwrBox.Size = New System.Drawing.Size(207, 22)
        Me.TextBoxPwrBox.TabIndex = 56
        Me.TextBoxPwrBox.Text = "Disconnected"
        'LabelUpdateR3Name
        Me.LabelUpdateR3Name.AutoSize = True
        Me.LabelUpdateR3Name.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelUpdateR3Name.Location = New System.Drawing.Point(223, 205)
        Me.LabelUpdateR3Name.Name = "LabelUpdateR3Name"
        Me.LabelUpdateR3Name.Size = New System.Drawing.Size(55, 16)
        Me.LabelUpdateR3Name.TabIndex = 55
        Me.LabelUpdateR3Name.Text = "Update"
        Me.ToolTip1.SetToolTip(Me.LabelUpdateR3Name, "Update relay #3 name")
        'LabelUpdateR2Name
        Me.LabelUpdateR2Name.AutoSize = True
        Me.LabelUpdateR2Name.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelUpdateR2Name.Location = New System.Drawing.Point(223, 181)
        Me.LabelUpdateR2Name.Name = "LabelUpdateR2Name"
        Me.LabelUpdateR2Name.Size = New System.Drawing.Size(55, 16)
        Me.LabelUpdateR2Name.TabIndex = 54
        Me.LabelUpdateR2Name.Text = "Update"
        Me.ToolTip1.SetToolTip(Me.LabelUpdateR2Name, "Update relay #2 name")
        'LabelUpdateR1Name
        Me.LabelUpdateR1Name.AutoSize = True
        Me.LabelUpdateR1Name.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelUpdateR1Name.Location = New System.Drawing.Point(223, 157)
        Me.LabelUpdateR1Name.Name = "LabelUpdateR1Name"
        Me.LabelUpdateR1Name.Size = New System.Drawing.Size(55, 16)
        Me.LabelUpdateR1Name.TabIndex = 53
        Me.LabelUpdateR1Name.Text = "Update"
        Me.ToolTip1.SetToolTip(Me.LabelUpdateR1Name, "Update relay #1 name")
        'TextBoxR3Name
        Me.TextBoxR3Name.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxR3Name.Location = New System.Drawing.Point(353, 202)
        Me.TextBoxR3Name.Name = "TextBoxR3Name"
        Me.TextBoxR3Name.Size = New System.Drawing.Size(207, 22)
        Me.TextBoxR3Name.TabIndex = 51
        'TextBoxR2Name
        Me.TextBoxR2Name.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxR2Name.Location = New System.Drawing.Point(353, 178)
        Me.TextBoxR2Name.Name = "TextBoxR2Name"
        Me.TextBoxR2Name.Size = New System.Drawing.Size(207, 22)
        Me.TextBoxR2Name.TabIndex = 50
        'TextBoxR1Name
        Me.TextBoxR1Name.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxR1Name.Location = New System.Drawing.Point(353, 154)
        Me.TextBoxR1Name.Name = "TextBoxR1Name"
        Me.TextBoxR1Name.Size = New System.Drawing.Size(207, 22)
        Me.TextBoxR1Name.TabIndex = 49
        'CheckBoxR3
        Me.CheckBoxR3.AutoSize = True
        Me.CheckBoxR3.Location = New System.Drawing.Point(31, 204)
        Me.CheckBoxR3.Name = "CheckBoxR3"
        Me.CheckBoxR3.Size = New System.Drawing.Size(82, 18)
        Me.CheckBoxR3.TabIndex = 48
        Me.CheckBoxR3.Text = "Relay #3"
        Me.CheckBoxR3.UseVisualStyleBackColor = True
        'CheckBoxR2
        Me.CheckBoxR2.AutoSize = True
        Me.CheckBoxR2.Location = New System.Drawing.Point(31, 180)
        Me.CheckBoxR2.Name = "CheckBoxR2"
        Me.CheckBoxR2.Size = New System.Drawing.Size(82, 18)
        Me.CheckBoxR2.TabIndex = 47
        Me.CheckBoxR2.Text = "Relay #2"
        Me.CheckBoxR2.UseVisualStyleBackColor = True
        'CheckBoxR1
        Me.CheckBoxR1.AutoSize = True
        Me.CheckBoxR1.Location = New System.Drawing.Point(31, 156)
        Me.CheckBoxR1.Name = "CheckBoxR1"
        Me.CheckBoxR1.Size = New System.Drawing.Size(82, 18)
        Me.CheckBoxR1.TabIndex = 46
        Me.CheckBoxR1.Text = "Relay #1"
        Me.CheckBoxR1.UseVisualStyleBackColor = True
        'TextBoxDurPwrOff
        Me.TextBoxDurPwrOff.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxDurPwrOff.Location = New System.Drawing.Point(353, 130)
        Me.TextBoxDurPwrOff.Name = "TextBoxDurPwrOff"
        Me.TextBoxDurPwrOff.ReadOnly = True
        Me.TextBoxDurPwrOff.Size = New System.Drawing.Size(207, 22)
        Me.TextBoxDurPwrOff.TabIndex = 45
        'CheckBoxDurPwrOff
        Me.CheckBoxDurPwrOff.AutoSize = True
        Me.CheckBoxDurPwrOff.Location = New System.Drawing.Point(7, 132)
        Me.CheckBoxDurPwrOff.Name = "CheckBoxDurPwrOff"
        Me.CheckBoxDurPwrOff.Size = New System.Drawing.Size(221, 18)
        Me.CheckBoxDurPwrOff.TabIndex = 44
        Me.CheckBoxDurPwrOff.Text = "Stop Timers will turn Off Relays"
        Me.CheckBoxDurPwrOff.UseVisualStyleBackColor = True
        'ButtonPower
        Me.ButtonPower.Location = New System.Drawing.Point(7, 6)
        Me.ButtonPower.Name = "ButtonPower"
        Me.ButtonPower.Size = New System.Drawing.Size(239, 23)
        Me.ButtonPower.TabIndex = 43
        Me.ButtonPower.Text = "Connect XPort Power Box"
        Me.ButtonPower.UseVisualStyleBackColor = True
        'TextBoxUpdateXportPort
        Me.TextBoxUpdateXportPort.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxUpdateXportPort.Location = New System.Drawing.Point(353, 98)
        Me.TextBoxUpdateXportPort.Name = "TextBoxUpdateXportPort"
        Me.TextBoxUpdateXportPort.ReadOnly = True
        Me.TextBoxUpdateXportPort.Size = New System.Drawing.Size(207, 22)
        Me.TextBoxUpdateXportPort.TabIndex = 42
        'ButtonSetXportPort
        Me.ButtonSetXportPort.Location = New System.Drawing.Point(146, 98)
        Me.ButtonSetXportPort.Name = "ButtonSetXportPort"
        Me.ButtonSetXportPort.Size = New System.Drawing.Size(100, 23)
        Me.ButtonSetXportPort.TabIndex = 41
        Me.ButtonSetXportPort.Text = "Set"
        Me.ButtonSetXportPort.UseVisualStyleBackColor = True
        'TextBoxXportIPport
        Me.TextBoxXportIPport.Location = New System.Drawing.Point(20, 98)
        Me.TextBoxXportIPport.Name = "TextBoxXportIPport"
        Me.TextBoxXportIPport.Size = New System.Drawing.Size(120, 22)
        Me.TextBoxXportIPport.TabIndex = 40
        'Label7
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(17, 81)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(180, 14)
        Me.Label7.TabIndex = 39
        Me.Label7.Text = "IP port for XPort Power box"
        'TextBoxUpdateXportIP
        Me.TextBoxUpdateXportIP.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxUpdateXportIP.Location = New System.Drawing.Point(353, 50)
        Me.TextBoxUpdateXportIP.Name = "TextBoxUpdateXportIP"
        Me.TextBoxUpdateXportIP.ReadOnly = True
        Me.TextBoxUpdateXportIP.Size = New System.Drawing.Size(207, 22)
        Me.TextBoxUpdateXportIP.TabIndex = 38
        'ButtonSetXportIP
        Me.ButtonSetXportIP.Location = New System.Drawing.Point(147, 50)
        Me.ButtonSetXportIP.Name = "ButtonSetXportIP"
        Me.ButtonSetXportIP.Size = New System.Drawing.Size(99, 23)
        Me.ButtonSetXportIP.TabIndex = 37
        Me.ButtonSetXportIP.Text = "Set"
        Me.ButtonSetXportIP.UseVisualStyleBackColor = True
        'TextBoxXportIPaddress
        Me.TextBoxXportIPaddress.Location = New System.Drawing.Point(21, 50)
        Me.TextBoxXportIPaddress.Name = "TextBoxXportIPaddress"
        Me.TextBoxXportIPaddress.Size = New System.Drawing.Size(120, 22)
        Me.TextBoxXportIPaddress.TabIndex = 36
        'Label8
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(18, 33)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(205, 14)
        Me.Label8.TabIndex = 35
        Me.Label8.Text = "IP address for XPort Power box"
        'ButtonC5
        Me.ButtonC5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonC5.Location = New System.Drawing.Point(500, 370)
        Me.ButtonC5.Name = "ButtonC5"
        Me.ButtonC5.Size = New System.Drawing.Size(75, 23)
        Me.ButtonC5.TabIndex = 22
        Me.ButtonC5.Text = "Close"
        Me.ButtonC5.UseVisualStyleBackColor = True
        'TabPageData
        Me.TabPageData.BackColor = System.Drawing.SystemColors.Control
        Me.TabPageData.Controls.Add(Me.LabelGOS)
        Me.TabPageData.Controls.Add(Me.TextBoxGOS)
        Me.TabPageData.Controls.Add(Me.CheckboxGOS)
        Me.TabPageData.Controls.Add(Me.CheckBoxMerOffset)
        Me.TabPageData.Controls.Add(Me.TextBoxMerOffset)
        Me.TabPageData.Controls.Add(Me.ButtonAllClear)
        Me.TabPageData.Controls.Add(Me.ButtonAllOff)
        Me.TabPageData.Controls.Add(Me.ButtonAllOn)
        Me.TabPageData.Controls.Add(Me.CheckBoxMerDist)
        Me.TabPageData.Controls.Add(Me.TextBoxMerDist)
        Me.TabPageData.Controls.Add(Me.ButtonC3)
        Me.TabPageData.Controls.Add(Me.ButtonMountDiag)
        Me.TabPageData.Controls.Add(Me.CheckBoxMountTime)
        Me.TabPageData.Controls.Add(Me.TextBoxMountTime)
        Me.TabPageData.Controls.Add(Me.ButtonDateTime)
        Me.TabPageData.Controls.Add(Me.TextBoxAZ)
        Me.TabPageData.Controls.Add(Me.TextBoxALT)
        Me.TabPageData.Controls.Add(Me.TextBoxDEC)
        Me.TabPageData.Controls.Add(Me.TextBoxRA)
        Me.TabPageData.Controls.Add(Me.TextBoxST)
        Me.TabPageData.Controls.Add(Me.TextBoxLON)
        Me.TabPageData.Controls.Add(Me.CheckBoxAZ)
        Me.TabPageData.Controls.Add(Me.CheckBoxALT)
        Me.TabPageData.Controls.Add(Me.CheckBoxDEC)
        Me.TabPageData.Controls.Add(Me.CheckBoxRA)
        Me.TabPageData.Controls.Add(Me.CheckBoxST)
        Me.TabPageData.Controls.Add(Me.CheckBoxLON)
        Me.TabPageData.Controls.Add(Me.CheckBoxLAT)
        Me.TabPageData.Controls.Add(Me.TextBoxLAT)
        Me.TabPageData.Controls.Add(Me.TextBoxSP)
        Me.TabPageData.Controls.Add(Me.CheckBoxSP)
        Me.TabPageData.Controls.Add(Me.ButtonQuery)
        Me.TabPageData.Controls.Add(Me.TextBoxFW)
        Me.TabPageData.Controls.Add(Me.CheckBoxFW)
        Me.TabPageData.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPageData.Location = New System.Drawing.Point(4, 23)
        Me.TabPageData.Name = "TabPageData"
        Me.TabPageData.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageData.Size = New System.Drawing.Size(578, 396)
        Me.TabPageData.TabIndex = 1
        Me.TabPageData.Text = "Mount"
        'LabelGOS
        Me.LabelGOS.AutoSize = True
        Me.LabelGOS.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelGOS.Location = New System.Drawing.Point(93, 293)
        Me.LabelGOS.Name = "LabelGOS"
        Me.LabelGOS.Padding = New System.Windows.Forms.Padding(2)
        Me.LabelGOS.Size = New System.Drawing.Size(60, 20)
        Me.LabelGOS.TabIndex = 37
        Me.LabelGOS.Text = "Expand"
        Me.ToolTip1.SetToolTip(Me.LabelGOS, "Expand Mount Operating Status")
        'TextBoxGOS
        Me.TextBoxGOS.Location = New System.Drawing.Point(171, 292)
        Me.TextBoxGOS.Name = "TextBoxGOS"
        Me.TextBoxGOS.ReadOnly = True
        Me.TextBoxGOS.Size = New System.Drawing.Size(217, 22)
        Me.TextBoxGOS.TabIndex = 36
        'CheckboxGOS
        Me.CheckboxGOS.AutoSize = True
        Me.CheckboxGOS.Checked = True
        Me.CheckboxGOS.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckboxGOS.Location = New System.Drawing.Point(8, 294)
        Me.CheckboxGOS.Name = "CheckboxGOS"
        Me.CheckboxGOS.Size = New System.Drawing.Size(53, 18)
        Me.CheckboxGOS.TabIndex = 35
        Me.CheckboxGOS.Text = "GOS"
        Me.CheckboxGOS.UseVisualStyleBackColor = True
        'CheckBoxMerOffset
        Me.CheckBoxMerOffset.AutoSize = True
        Me.CheckBoxMerOffset.Checked = True
        Me.CheckBoxMerOffset.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxMerOffset.Location = New System.Drawing.Point(8, 246)
        Me.CheckBoxMerOffset.Name = "CheckBoxMerOffset"
        Me.CheckBoxMerOffset.Size = New System.Drawing.Size(121, 18)
        Me.CheckBoxMerOffset.TabIndex = 34
        Me.CheckBoxMerOffset.Text = "Meridian Offset"
        Me.CheckBoxMerOffset.UseVisualStyleBackColor = True
        'TextBoxMerOffset
        Me.TextBoxMerOffset.Location = New System.Drawing.Point(171, 244)
        Me.TextBoxMerOffset.Name = "TextBoxMerOffset"
        Me.TextBoxMerOffset.ReadOnly = True
        Me.TextBoxMerOffset.Size = New System.Drawing.Size(217, 22)
        Me.TextBoxMerOffset.TabIndex = 33
        'ButtonAllClear
        Me.ButtonAllClear.Location = New System.Drawing.Point(411, 260)
        Me.ButtonAllClear.Name = "ButtonAllClear"
        Me.ButtonAllClear.Size = New System.Drawing.Size(75, 23)
        Me.ButtonAllClear.TabIndex = 32
        Me.ButtonAllClear.Text = "Clear"
        Me.ButtonAllClear.UseVisualStyleBackColor = True
        'ButtonAllOff
        Me.ButtonAllOff.Location = New System.Drawing.Point(411, 57)
        Me.ButtonAllOff.Name = "ButtonAllOff"
        Me.ButtonAllOff.Size = New System.Drawing.Size(75, 23)
        Me.ButtonAllOff.TabIndex = 31
        Me.ButtonAllOff.Text = "All Off"
        Me.ButtonAllOff.UseVisualStyleBackColor = True
        'ButtonAllOn
        Me.ButtonAllOn.Location = New System.Drawing.Point(411, 28)
        Me.ButtonAllOn.Name = "ButtonAllOn"
        Me.ButtonAllOn.Size = New System.Drawing.Size(75, 23)
        Me.ButtonAllOn.TabIndex = 30
        Me.ButtonAllOn.Text = "All On"
        Me.ButtonAllOn.UseVisualStyleBackColor = True
        'CheckBoxMerDist
        Me.CheckBoxMerDist.AutoSize = True
        Me.CheckBoxMerDist.Checked = True
        Me.CheckBoxMerDist.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxMerDist.Location = New System.Drawing.Point(8, 222)
        Me.CheckBoxMerDist.Name = "CheckBoxMerDist"
        Me.CheckBoxMerDist.Size = New System.Drawing.Size(137, 18)
        Me.CheckBoxMerDist.TabIndex = 29
        Me.CheckBoxMerDist.Text = "Meridian Distance"
        Me.CheckBoxMerDist.UseVisualStyleBackColor = True
        'TextBoxMerDist
        Me.TextBoxMerDist.Location = New System.Drawing.Point(171, 220)
        Me.TextBoxMerDist.Name = "TextBoxMerDist"
        Me.TextBoxMerDist.ReadOnly = True
        Me.TextBoxMerDist.Size = New System.Drawing.Size(217, 22)
        Me.TextBoxMerDist.TabIndex = 28
        'ButtonC3
        Me.ButtonC3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonC3.Location = New System.Drawing.Point(500, 370)
        Me.ButtonC3.Name = "ButtonC3"
        Me.ButtonC3.Size = New System.Drawing.Size(75, 23)
        Me.ButtonC3.TabIndex = 27
        Me.ButtonC3.Text = "Close"
        Me.ButtonC3.UseVisualStyleBackColor = True
        'ButtonMountDiag
        Me.ButtonMountDiag.Enabled = False
        Me.ButtonMountDiag.Location = New System.Drawing.Point(7, 354)
        Me.ButtonMountDiag.Name = "ButtonMountDiag"
        Me.ButtonMountDiag.Size = New System.Drawing.Size(150, 23)
        Me.ButtonMountDiag.TabIndex = 24
        Me.ButtonMountDiag.Text = "Mount Diagnostics..."
        Me.ButtonMountDiag.UseVisualStyleBackColor = True
        'CheckBoxMountTime
        Me.CheckBoxMountTime.AutoSize = True
        Me.CheckBoxMountTime.Checked = True
        Me.CheckBoxMountTime.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxMountTime.Location = New System.Drawing.Point(8, 270)
        Me.CheckBoxMountTime.Name = "CheckBoxMountTime"
        Me.CheckBoxMountTime.Size = New System.Drawing.Size(55, 18)
        Me.CheckBoxMountTime.TabIndex = 23
        Me.CheckBoxMountTime.Text = "Time"
        Me.CheckBoxMountTime.UseVisualStyleBackColor = True
        'TextBoxMountTime
        Me.TextBoxMountTime.Location = New System.Drawing.Point(171, 268)
        Me.TextBoxMountTime.Name = "TextBoxMountTime"
        Me.TextBoxMountTime.ReadOnly = True
        Me.TextBoxMountTime.Size = New System.Drawing.Size(217, 22)
        Me.TextBoxMountTime.TabIndex = 22
        'ButtonDateTime
        Me.ButtonDateTime.Enabled = False
        Me.ButtonDateTime.Location = New System.Drawing.Point(7, 325)
        Me.ButtonDateTime.Name = "ButtonDateTime"
        Me.ButtonDateTime.Size = New System.Drawing.Size(150, 23)
        Me.ButtonDateTime.TabIndex = 21
        Me.ButtonDateTime.Text = "Mount Date && Time..."
        Me.ButtonDateTime.UseVisualStyleBackColor = True
        'TextBoxAZ
        Me.TextBoxAZ.Location = New System.Drawing.Point(171, 100)
        Me.TextBoxAZ.Name = "TextBoxAZ"
        Me.TextBoxAZ.ReadOnly = True
        Me.TextBoxAZ.Size = New System.Drawing.Size(217, 22)
        Me.TextBoxAZ.TabIndex = 20
        'TextBoxALT
        Me.TextBoxALT.Location = New System.Drawing.Point(171, 76)
        Me.TextBoxALT.Name = "TextBoxALT"
        Me.TextBoxALT.ReadOnly = True
        Me.TextBoxALT.Size = New System.Drawing.Size(218, 22)
        Me.TextBoxALT.TabIndex = 19
        'TextBoxDEC
        Me.TextBoxDEC.Location = New System.Drawing.Point(171, 52)
        Me.TextBoxDEC.Name = "TextBoxDEC"
        Me.TextBoxDEC.ReadOnly = True
        Me.TextBoxDEC.Size = New System.Drawing.Size(218, 22)
        Me.TextBoxDEC.TabIndex = 18
        'TextBoxRA
        Me.TextBoxRA.Location = New System.Drawing.Point(171, 28)
        Me.TextBoxRA.Name = "TextBoxRA"
        Me.TextBoxRA.ReadOnly = True
        Me.TextBoxRA.Size = New System.Drawing.Size(218, 22)
        Me.TextBoxRA.TabIndex = 17
        'TextBoxST
        Me.TextBoxST.Location = New System.Drawing.Point(171, 172)
        Me.TextBoxST.Name = "TextBoxST"
        Me.TextBoxST.ReadOnly = True
        Me.TextBoxST.Size = New System.Drawing.Size(218, 22)
        Me.TextBoxST.TabIndex = 16
        'TextBoxLON
        Me.TextBoxLON.Location = New System.Drawing.Point(171, 148)
        Me.TextBoxLON.Name = "TextBoxLON"
        Me.TextBoxLON.ReadOnly = True
        Me.TextBoxLON.Size = New System.Drawing.Size(218, 22)
        Me.TextBoxLON.TabIndex = 15
        'CheckBoxAZ
        Me.CheckBoxAZ.AutoSize = True
        Me.CheckBoxAZ.Checked = True
        Me.CheckBoxAZ.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxAZ.Location = New System.Drawing.Point(8, 102)
        Me.CheckBoxAZ.Name = "CheckBoxAZ"
        Me.CheckBoxAZ.Size = New System.Drawing.Size(42, 18)
        Me.CheckBoxAZ.TabIndex = 14
        Me.CheckBoxAZ.Text = "AZ"
        Me.CheckBoxAZ.UseVisualStyleBackColor = True
        'CheckBoxALT
        Me.CheckBoxALT.AutoSize = True
        Me.CheckBoxALT.Checked = True
        Me.CheckBoxALT.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxALT.Location = New System.Drawing.Point(8, 78)
        Me.CheckBoxALT.Name = "CheckBoxALT"
        Me.CheckBoxALT.Size = New System.Drawing.Size(48, 18)
        Me.CheckBoxALT.TabIndex = 13
        Me.CheckBoxALT.Text = "ALT"
        Me.CheckBoxALT.UseVisualStyleBackColor = True
        'CheckBoxDEC
        Me.CheckBoxDEC.AutoSize = True
        Me.CheckBoxDEC.Checked = True
        Me.CheckBoxDEC.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxDEC.Location = New System.Drawing.Point(8, 54)
        Me.CheckBoxDEC.Name = "CheckBoxDEC"
        Me.CheckBoxDEC.Size = New System.Drawing.Size(52, 18)
        Me.CheckBoxDEC.TabIndex = 12
        Me.CheckBoxDEC.Text = "DEC"
        Me.CheckBoxDEC.UseVisualStyleBackColor = True
        'CheckBoxRA
        Me.CheckBoxRA.AutoSize = True
        Me.CheckBoxRA.Checked = True
        Me.CheckBoxRA.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxRA.Location = New System.Drawing.Point(8, 30)
        Me.CheckBoxRA.Name = "CheckBoxRA"
        Me.CheckBoxRA.Size = New System.Drawing.Size(42, 18)
        Me.CheckBoxRA.TabIndex = 11
        Me.CheckBoxRA.Text = "RA"
        Me.CheckBoxRA.UseVisualStyleBackColor = True
        'CheckBoxST
        Me.CheckBoxST.AutoSize = True
        Me.CheckBoxST.Checked = True
        Me.CheckBoxST.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxST.Location = New System.Drawing.Point(8, 174)
        Me.CheckBoxST.Name = "CheckBoxST"
        Me.CheckBoxST.Size = New System.Drawing.Size(110, 18)
        Me.CheckBoxST.TabIndex = 10
        Me.CheckBoxST.Text = "Sidereal Time"
        Me.CheckBoxST.UseVisualStyleBackColor = True
        'CheckBoxLON
        Me.CheckBoxLON.AutoSize = True
        Me.CheckBoxLON.Checked = True
        Me.CheckBoxLON.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxLON.Location = New System.Drawing.Point(8, 150)
        Me.CheckBoxLON.Name = "CheckBoxLON"
        Me.CheckBoxLON.Size = New System.Drawing.Size(89, 18)
        Me.CheckBoxLON.TabIndex = 9
        Me.CheckBoxLON.Text = "Longitude"
        Me.CheckBoxLON.UseVisualStyleBackColor = True
        'CheckBoxLAT
        Me.CheckBoxLAT.AutoSize = True
        Me.CheckBoxLAT.Checked = True
        Me.CheckBoxLAT.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxLAT.Location = New System.Drawing.Point(8, 126)
        Me.CheckBoxLAT.Name = "CheckBoxLAT"
        Me.CheckBoxLAT.Size = New System.Drawing.Size(78, 18)
        Me.CheckBoxLAT.TabIndex = 8
        Me.CheckBoxLAT.Text = "Latitude"
        Me.CheckBoxLAT.UseVisualStyleBackColor = True
        'TextBoxLAT
        Me.TextBoxLAT.Location = New System.Drawing.Point(171, 124)
        Me.TextBoxLAT.Name = "TextBoxLAT"
        Me.TextBoxLAT.ReadOnly = True
        Me.TextBoxLAT.Size = New System.Drawing.Size(217, 22)
        Me.TextBoxLAT.TabIndex = 7
        'TextBoxSP
        Me.TextBoxSP.Location = New System.Drawing.Point(171, 196)
        Me.TextBoxSP.Name = "TextBoxSP"
        Me.TextBoxSP.ReadOnly = True
        Me.TextBoxSP.Size = New System.Drawing.Size(218, 22)
        Me.TextBoxSP.TabIndex = 4
        'CheckBoxSP
        Me.CheckBoxSP.AutoSize = True
        Me.CheckBoxSP.Checked = True
        Me.CheckBoxSP.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxSP.Location = New System.Drawing.Point(8, 198)
        Me.CheckBoxSP.Name = "CheckBoxSP"
        Me.CheckBoxSP.Size = New System.Drawing.Size(97, 18)
        Me.CheckBoxSP.TabIndex = 3
        Me.CheckBoxSP.Text = "Side of Pier"
        Me.CheckBoxSP.UseVisualStyleBackColor = True
        'ButtonQuery
        Me.ButtonQuery.Enabled = False
        Me.ButtonQuery.Location = New System.Drawing.Point(411, 289)
        Me.ButtonQuery.Name = "ButtonQuery"
        Me.ButtonQuery.Size = New System.Drawing.Size(75, 23)
        Me.ButtonQuery.TabIndex = 2
        Me.ButtonQuery.Text = "Query"
        Me.ButtonQuery.UseVisualStyleBackColor = True
        'TextBoxFW
        Me.TextBoxFW.Location = New System.Drawing.Point(171, 4)
        Me.TextBoxFW.Name = "TextBoxFW"
        Me.TextBoxFW.ReadOnly = True
        Me.TextBoxFW.Size = New System.Drawing.Size(218, 22)
        Me.TextBoxFW.TabIndex = 1
        'CheckBoxFW
        Me.CheckBoxFW.AutoSize = True
        Me.CheckBoxFW.Checked = True
        Me.CheckBoxFW.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxFW.Location = New System.Drawing.Point(8, 6)
        Me.CheckBoxFW.Name = "CheckBoxFW"
        Me.CheckBoxFW.Size = New System.Drawing.Size(135, 18)
        Me.CheckBoxFW.TabIndex = 0
        Me.CheckBoxFW.Text = "Firmware Version"
        Me.CheckBoxFW.UseVisualStyleBackColor = True
        'TabPageDome
        Me.TabPageDome.BackColor = System.Drawing.SystemColors.Control
        Me.TabPageDome.Controls.Add(Me.GroupBox1)
        Me.TabPageDome.Controls.Add(Me.CloseC6)
        Me.TabPageDome.Location = New System.Drawing.Point(4, 23)
        Me.TabPageDome.Name = "TabPageDome"
        Me.TabPageDome.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageDome.Size = New System.Drawing.Size(578, 396)
        Me.TabPageDome.TabIndex = 5
        Me.TabPageDome.Text = "Dome"
        'GroupBox1
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.CheckBoxToggle)
        Me.GroupBox1.Controls.Add(Me.LabelDomeTestRunning)
        Me.GroupBox1.Controls.Add(Me.LabelTestCnt)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.NumLoop)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.ButtonDomeTest)
        Me.GroupBox1.Controls.Add(Me.DirCCW)
        Me.GroupBox1.Controls.Add(Me.DirCW)
        Me.GroupBox1.Controls.Add(Me.NumWait)
        Me.GroupBox1.Controls.Add(Me.NumDegs)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(113, 237)
        Me.GroupBox1.TabIndex = 34
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Dome Test"
        'Label15
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(52, 69)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(36, 14)
        Me.Label15.TabIndex = 5
        Me.Label15.Text = "Wait"
        'CheckBoxToggle
        Me.CheckBoxToggle.AutoSize = True
        Me.CheckBoxToggle.Location = New System.Drawing.Point(9, 164)
        Me.CheckBoxToggle.Name = "CheckBoxToggle"
        Me.CheckBoxToggle.Size = New System.Drawing.Size(96, 32)
        Me.CheckBoxToggle.TabIndex = 11
        Me.CheckBoxToggle.Text = "Toggle " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "CW && CCW"
        Me.CheckBoxToggle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBoxToggle.UseVisualStyleBackColor = True
        'LabelDomeTestRunning
        Me.LabelDomeTestRunning.AutoSize = True
        Me.LabelDomeTestRunning.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDomeTestRunning.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelDomeTestRunning.Location = New System.Drawing.Point(15, 18)
        Me.LabelDomeTestRunning.Name = "LabelDomeTestRunning"
        Me.LabelDomeTestRunning.Size = New System.Drawing.Size(60, 14)
        Me.LabelDomeTestRunning.TabIndex = 10
        Me.LabelDomeTestRunning.Text = "Running"
        Me.LabelDomeTestRunning.Visible = False
        'LabelTestCnt
        Me.LabelTestCnt.AutoSize = True
        Me.LabelTestCnt.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTestCnt.Location = New System.Drawing.Point(67, 133)
        Me.LabelTestCnt.Name = "LabelTestCnt"
        Me.LabelTestCnt.Size = New System.Drawing.Size(16, 14)
        Me.LabelTestCnt.TabIndex = 9
        Me.LabelTestCnt.Text = "0"
        Me.LabelTestCnt.Visible = False
        'Label17
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(52, 97)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(38, 14)
        Me.Label17.TabIndex = 8
        Me.Label17.Text = "Loop"
        'NumLoop
        Me.NumLoop.Location = New System.Drawing.Point(6, 93)
        Me.NumLoop.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.NumLoop.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumLoop.Name = "NumLoop"
        Me.NumLoop.Size = New System.Drawing.Size(45, 22)
        Me.NumLoop.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.NumLoop, "Loop count for test")
        Me.NumLoop.Value = New Decimal(New Integer() {1, 0, 0, 0})
        'Label16
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(52, 41)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(36, 14)
        Me.Label16.TabIndex = 6
        Me.Label16.Text = "Deg."
        'ButtonDomeTest
        Me.ButtonDomeTest.Enabled = False
        Me.ButtonDomeTest.Location = New System.Drawing.Point(15, 205)
        Me.ButtonDomeTest.Name = "ButtonDomeTest"
        Me.ButtonDomeTest.Size = New System.Drawing.Size(75, 22)
        Me.ButtonDomeTest.TabIndex = 4
        Me.ButtonDomeTest.Text = "Start"
        Me.ButtonDomeTest.UseVisualStyleBackColor = True
        'DirCCW
        Me.DirCCW.AutoSize = True
        Me.DirCCW.Location = New System.Drawing.Point(9, 142)
        Me.DirCCW.Name = "DirCCW"
        Me.DirCCW.Size = New System.Drawing.Size(56, 18)
        Me.DirCCW.TabIndex = 3
        Me.DirCCW.Text = "CCW"
        Me.ToolTip1.SetToolTip(Me.DirCCW, "Move counter clockwise")
        Me.DirCCW.UseVisualStyleBackColor = True
        'DirCW
        Me.DirCW.AutoSize = True
        Me.DirCW.Checked = True
        Me.DirCW.Location = New System.Drawing.Point(9, 121)
        Me.DirCW.Name = "DirCW"
        Me.DirCW.Size = New System.Drawing.Size(47, 18)
        Me.DirCW.TabIndex = 2
        Me.DirCW.TabStop = True
        Me.DirCW.Text = "CW"
        Me.ToolTip1.SetToolTip(Me.DirCW, "Move clockwise")
        Me.DirCW.UseVisualStyleBackColor = True
        'NumWait
        Me.NumWait.Location = New System.Drawing.Point(6, 65)
        Me.NumWait.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.NumWait.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumWait.Name = "NumWait"
        Me.NumWait.Size = New System.Drawing.Size(45, 22)
        Me.NumWait.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.NumWait, "Wait seconds between moves")
        Me.NumWait.Value = New Decimal(New Integer() {2, 0, 0, 0})
        'NumDegs
        Me.NumDegs.Location = New System.Drawing.Point(5, 37)
        Me.NumDegs.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NumDegs.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumDegs.Name = "NumDegs"
        Me.NumDegs.Size = New System.Drawing.Size(45, 22)
        Me.NumDegs.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.NumDegs, "Degrees to move")
        Me.NumDegs.Value = New Decimal(New Integer() {1, 0, 0, 0})
        'CloseC6
        Me.CloseC6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CloseC6.Location = New System.Drawing.Point(500, 370)
        Me.CloseC6.Name = "CloseC6"
        Me.CloseC6.Size = New System.Drawing.Size(75, 23)
        Me.CloseC6.TabIndex = 23
        Me.CloseC6.Text = "Close"
        Me.CloseC6.UseVisualStyleBackColor = True
        'TabPageHelp
        Me.TabPageHelp.BackColor = System.Drawing.SystemColors.Control
        Me.TabPageHelp.Controls.Add(Me.ButtonMainKeysHelp)
        Me.TabPageHelp.Controls.Add(Me.ButtonFocuserHelp)
        Me.TabPageHelp.Controls.Add(Me.Label14)
        Me.TabPageHelp.Controls.Add(Me.Label13)
        Me.TabPageHelp.Controls.Add(Me.TextBoxDECNow)
        Me.TabPageHelp.Controls.Add(Me.TextBoxRANow)
        Me.TabPageHelp.Controls.Add(Me.TextBoxDECJ2000)
        Me.TabPageHelp.Controls.Add(Me.TextBoxRAJ2000)
        Me.TabPageHelp.Controls.Add(Me.Label12)
        Me.TabPageHelp.Controls.Add(Me.TextBoxTestRA)
        Me.TabPageHelp.Controls.Add(Me.TextBoxTestDEC)
        Me.TabPageHelp.Controls.Add(Me.ButtonTestToJ2000)
        Me.TabPageHelp.Controls.Add(Me.TextBoxDescription)
        Me.TabPageHelp.Controls.Add(Me.LabelCopyright)
        Me.TabPageHelp.Controls.Add(Me.LabelCompanyName)
        Me.TabPageHelp.Controls.Add(Me.LabelVersion)
        Me.TabPageHelp.Controls.Add(Me.LabelProductName)
        Me.TabPageHelp.Controls.Add(Me.LogoPictureBox)
        Me.TabPageHelp.Controls.Add(Me.ButtonC4)
        Me.TabPageHelp.Controls.Add(Me.ButtonShowPDF)
        Me.TabPageHelp.Controls.Add(Me.ButtonShowSplash)
        Me.TabPageHelp.Location = New System.Drawing.Point(4, 23)
        Me.TabPageHelp.Name = "TabPageHelp"
        Me.TabPageHelp.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageHelp.Size = New System.Drawing.Size(578, 396)
        Me.TabPageHelp.TabIndex = 3
        Me.TabPageHelp.Text = "Help & About"
        'ButtonMainKeysHelp
        Me.ButtonMainKeysHelp.Location = New System.Drawing.Point(7, 324)
        Me.ButtonMainKeysHelp.Name = "ButtonMainKeysHelp"
        Me.ButtonMainKeysHelp.Size = New System.Drawing.Size(201, 23)
        Me.ButtonMainKeysHelp.TabIndex = 59
        Me.ButtonMainKeysHelp.Text = "Main Keys"
        Me.ButtonMainKeysHelp.UseVisualStyleBackColor = True
        'ButtonFocuserHelp
        Me.ButtonFocuserHelp.Location = New System.Drawing.Point(7, 353)
        Me.ButtonFocuserHelp.Name = "ButtonFocuserHelp"
        Me.ButtonFocuserHelp.Size = New System.Drawing.Size(201, 23)
        Me.ButtonFocuserHelp.TabIndex = 58
        Me.ButtonFocuserHelp.Text = "Focuser Keys"
        Me.ButtonFocuserHelp.UseVisualStyleBackColor = True
        'Label14
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(417, 325)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(134, 14)
        Me.Label14.TabIndex = 57
        Me.Label14.Text = "Output RA/DEC Now"
        Me.Label14.Visible = False
        'Label13
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(417, 303)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(147, 14)
        Me.Label13.TabIndex = 56
        Me.Label13.Text = "Output  RA/DEC J2000"
        Me.Label13.Visible = False
        'TextBoxDECNow
        Me.TextBoxDECNow.Location = New System.Drawing.Point(324, 322)
        Me.TextBoxDECNow.Name = "TextBoxDECNow"
        Me.TextBoxDECNow.ReadOnly = True
        Me.TextBoxDECNow.Size = New System.Drawing.Size(87, 22)
        Me.TextBoxDECNow.TabIndex = 55
        Me.TextBoxDECNow.Visible = False
        'TextBoxRANow
        Me.TextBoxRANow.Location = New System.Drawing.Point(230, 323)
        Me.TextBoxRANow.Name = "TextBoxRANow"
        Me.TextBoxRANow.ReadOnly = True
        Me.TextBoxRANow.Size = New System.Drawing.Size(87, 22)
        Me.TextBoxRANow.TabIndex = 54
        Me.TextBoxRANow.Visible = False
        'TextBoxDECJ2000
        Me.TextBoxDECJ2000.Location = New System.Drawing.Point(324, 295)
        Me.TextBoxDECJ2000.Name = "TextBoxDECJ2000"
        Me.TextBoxDECJ2000.ReadOnly = True
        Me.TextBoxDECJ2000.Size = New System.Drawing.Size(87, 22)
        Me.TextBoxDECJ2000.TabIndex = 53
        Me.TextBoxDECJ2000.Visible = False
        'TextBoxRAJ2000
        Me.TextBoxRAJ2000.Location = New System.Drawing.Point(228, 295)
        Me.TextBoxRAJ2000.Name = "TextBoxRAJ2000"
        Me.TextBoxRAJ2000.ReadOnly = True
        Me.TextBoxRAJ2000.Size = New System.Drawing.Size(87, 22)
        Me.TextBoxRAJ2000.TabIndex = 52
        Me.TextBoxRAJ2000.Visible = False
        'Label12
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(417, 269)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(133, 14)
        Me.Label12.TabIndex = 51
        Me.Label12.Text = "Input RA/DEC J2000"
        Me.Label12.Visible = False
        'TextBoxTestRA
        Me.TextBoxTestRA.Location = New System.Drawing.Point(229, 265)
        Me.TextBoxTestRA.Mask = "00:00:00.0"
        Me.TextBoxTestRA.Name = "TextBoxTestRA"
        Me.TextBoxTestRA.Size = New System.Drawing.Size(88, 22)
        Me.TextBoxTestRA.TabIndex = 50
        Me.TextBoxTestRA.Text = "0851240"
        Me.TextBoxTestRA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxTestRA.Visible = False
        'TextBoxTestDEC
        Me.TextBoxTestDEC.Location = New System.Drawing.Point(323, 265)
        Me.TextBoxTestDEC.Mask = "#00:00:00"
        Me.TextBoxTestDEC.Name = "TextBoxTestDEC"
        Me.TextBoxTestDEC.Size = New System.Drawing.Size(88, 22)
        Me.TextBoxTestDEC.TabIndex = 49
        Me.TextBoxTestDEC.Text = "+114900"
        Me.TextBoxTestDEC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxTestDEC.Visible = False
        'ButtonTestToJ2000
        Me.ButtonTestToJ2000.Location = New System.Drawing.Point(230, 350)
        Me.ButtonTestToJ2000.Name = "ButtonTestToJ2000"
        Me.ButtonTestToJ2000.Size = New System.Drawing.Size(134, 23)
        Me.ButtonTestToJ2000.TabIndex = 48
        Me.ButtonTestToJ2000.Text = "Test to/from J2000"
        Me.ButtonTestToJ2000.UseVisualStyleBackColor = True
        Me.ButtonTestToJ2000.Visible = False
        'TextBoxDescription
        Me.TextBoxDescription.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxDescription.Location = New System.Drawing.Point(220, 85)
        Me.TextBoxDescription.Margin = New System.Windows.Forms.Padding(6, 3, 3, 3)
        Me.TextBoxDescription.Multiline = True
        Me.TextBoxDescription.Name = "TextBoxDescription"
        Me.TextBoxDescription.ReadOnly = True
        Me.TextBoxDescription.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBoxDescription.Size = New System.Drawing.Size(344, 170)
        Me.TextBoxDescription.TabIndex = 28
        Me.TextBoxDescription.TabStop = False
        Me.TextBoxDescription.Text = resources.GetString("TextBoxDescription.Text")
        'LabelCopyright
        Me.LabelCopyright.AutoSize = True
        Me.LabelCopyright.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCopyright.Location = New System.Drawing.Point(217, 64)
        Me.LabelCopyright.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
        Me.LabelCopyright.Name = "LabelCopyright"
        Me.LabelCopyright.Size = New System.Drawing.Size(68, 14)
        Me.LabelCopyright.TabIndex = 27
        Me.LabelCopyright.Text = "Copyright"
        'LabelCompanyName
        Me.LabelCompanyName.AutoSize = True
        Me.LabelCompanyName.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCompanyName.Location = New System.Drawing.Point(217, 47)
        Me.LabelCompanyName.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
        Me.LabelCompanyName.MaximumSize = New System.Drawing.Size(0, 17)
        Me.LabelCompanyName.Name = "LabelCompanyName"
        Me.LabelCompanyName.Size = New System.Drawing.Size(106, 14)
        Me.LabelCompanyName.TabIndex = 26
        Me.LabelCompanyName.Text = "Company Name"
        Me.LabelCompanyName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'LabelVersion
        Me.LabelVersion.AutoSize = True
        Me.LabelVersion.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelVersion.Location = New System.Drawing.Point(217, 30)
        Me.LabelVersion.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
        Me.LabelVersion.MaximumSize = New System.Drawing.Size(0, 17)
        Me.LabelVersion.Name = "LabelVersion"
        Me.LabelVersion.Size = New System.Drawing.Size(57, 14)
        Me.LabelVersion.TabIndex = 25
        Me.LabelVersion.Text = "Version"
        Me.LabelVersion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'LabelProductName
        Me.LabelProductName.AutoSize = True
        Me.LabelProductName.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelProductName.Location = New System.Drawing.Point(217, 13)
        Me.LabelProductName.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
        Me.LabelProductName.MaximumSize = New System.Drawing.Size(0, 17)
        Me.LabelProductName.Name = "LabelProductName"
        Me.LabelProductName.Size = New System.Drawing.Size(100, 14)
        Me.LabelProductName.TabIndex = 24
        Me.LabelProductName.Text = "Product Name"
        Me.LabelProductName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'LogoPictureBox
        Me.LogoPictureBox.Image = CType(resources.GetObject("LogoPictureBox.Image"), System.Drawing.Image)
        Me.LogoPictureBox.Location = New System.Drawing.Point(3, 3)
        Me.LogoPictureBox.Name = "LogoPictureBox"
        Me.LogoPictureBox.Size = New System.Drawing.Size(205, 248)
        Me.LogoPictureBox.TabIndex = 23
        Me.LogoPictureBox.TabStop = False
        'ButtonC4
        Me.ButtonC4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonC4.Location = New System.Drawing.Point(500, 370)
        Me.ButtonC4.Name = "ButtonC4"
        Me.ButtonC4.Size = New System.Drawing.Size(75, 23)
        Me.ButtonC4.TabIndex = 22
        Me.ButtonC4.Text = "Close"
        Me.ButtonC4.UseVisualStyleBackColor = True
        'ButtonShowPDF
        Me.ButtonShowPDF.Location = New System.Drawing.Point(7, 295)
        Me.ButtonShowPDF.Name = "ButtonShowPDF"
        Me.ButtonShowPDF.Size = New System.Drawing.Size(201, 23)
        Me.ButtonShowPDF.TabIndex = 18
        Me.ButtonShowPDF.Text = "View PDF manual"
        Me.ButtonShowPDF.UseVisualStyleBackColor = True
        'ButtonShowSplash
        Me.ButtonShowSplash.Location = New System.Drawing.Point(7, 266)
        Me.ButtonShowSplash.Name = "ButtonShowSplash"
        Me.ButtonShowSplash.Size = New System.Drawing.Size(201, 23)
        Me.ButtonShowSplash.TabIndex = 17
        Me.ButtonShowSplash.Text = "Display splash screen"
        Me.ButtonShowSplash.UseVisualStyleBackColor = True
        'TimerDomeTest
        Me.TimerDomeTest.Interval = 2000
        'FolderBrowserDialog1
        Me.FolderBrowserDialog1.Description = "Select folder to save logs to"
        'Form_ControlP
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(590, 428)
        Me.Controls.Add(Me.TabControlP)
        Me.DataBindings.Add(New System.Windows.Forms.Binding("Location", My.MySettings.Default, "ControlPpos", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = My.MySettings.Default.ControlPpos
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "Form_ControlP"
        Me.Text = "AP Mini - Settings and Control"
        Me.TabControlP.ResumeLayout(False)
        Me.TabPageSettings.ResumeLayout(False)
        Me.TabPageSettings.PerformLayout()
        CType(Me.NumUpDownDelay1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageCom.ResumeLayout(False)
        Me.TabPageCom.PerformLayout()
        Me.TabPageControl.ResumeLayout(False)
        Me.TabPageControl.PerformLayout()
        CType(Me.NumericUpDownStopAlt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxR3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxR2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownStopDeg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageData.ResumeLayout(False)
        Me.TabPageData.PerformLayout()
        Me.TabPageDome.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.NumLoop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumWait, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumDegs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageHelp.ResumeLayout(False)
        Me.TabPageHelp.PerformLayout()
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
