Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ProgramToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DomeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AutoDomeTrackStartup = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.SettingsMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItemRDadjust = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.MeridianOffsetButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveRestoreRADECToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GTOCP3TrackingRateButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.ScopePositionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.DiagnosticsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ParkTelescopeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Position1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Position2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Position3ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Position4ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SyncToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ClearStatusLineToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripComboBoxCom = New System.Windows.Forms.ToolStripComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.LabelDurCnt = New System.Windows.Forms.Label()
        Me.PictureBoxStopTimer = New System.Windows.Forms.PictureBox()
        Me.LabelClearSlew = New System.Windows.Forms.Label()
        Me.RadioButtonLunar = New System.Windows.Forms.RadioButton()
        Me.SlewSave = New System.Windows.Forms.Button()
        Me.RadioButtonSolar = New System.Windows.Forms.RadioButton()
        Me.ButtonSearch = New System.Windows.Forms.Button()
        Me.CheckBoxDT = New System.Windows.Forms.CheckBox()
        Me.LabelShowRestore = New System.Windows.Forms.Label()
        Me.RadioButtonStop = New System.Windows.Forms.RadioButton()
        Me.SlewRestore = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.RadioButtonSideral = New System.Windows.Forms.RadioButton()
        Me.LabelCenterRateVar = New System.Windows.Forms.Label()
        Me.NumericUpDownRateC = New System.Windows.Forms.NumericUpDown()
        Me.ButtonALTAZ = New System.Windows.Forms.Button()
        Me.LabelSlewRateVar = New System.Windows.Forms.Label()
        Me.ButtonRADEC = New System.Windows.Forms.Button()
        Me.NumericUpDownRate = New System.Windows.Forms.NumericUpDown()
        Me.CheckBoxFlipEW = New System.Windows.Forms.CheckBox()
        Me.CheckBoxFlipNS = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.LabelSlewRate600 = New System.Windows.Forms.Label()
        Me.LabelSlewRate64 = New System.Windows.Forms.Label()
        Me.LabelSlewRate12 = New System.Windows.Forms.Label()
        Me.LabelSlewRate10 = New System.Windows.Forms.Label()
        Me.LabelSlewRate50 = New System.Windows.Forms.Label()
        Me.LabelSlewRate25 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ButtonE = New System.Windows.Forms.Button()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.TextBoxEWcount = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.TextBoxNScount = New System.Windows.Forms.TextBox()
        Me.NumericUpDownSlew = New System.Windows.Forms.NumericUpDown()
        Me.CheckBoxSlewTime = New System.Windows.Forms.CheckBox()
        Me.ButtonW = New System.Windows.Forms.Button()
        Me.ButtonSlewStop = New System.Windows.Forms.Button()
        Me.ButtonS = New System.Windows.Forms.Button()
        Me.ButtonN = New System.Windows.Forms.Button()
        Me.ShapeContainer2 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape2 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.TextBoxDome = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ButtonKeyboardDummy = New System.Windows.Forms.Button()
        Me.ButtonConnect = New System.Windows.Forms.Button()
        Me.ButtonConnect2 = New System.Windows.Forms.Button()
        Me.ButtonChoose = New System.Windows.Forms.Button()
        Me.ButtonFocus = New System.Windows.Forms.Button()
        Me.ComboBoxCom2 = New System.Windows.Forms.ComboBox()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.StatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TimerN = New System.Windows.Forms.Timer(Me.components)
        Me.TimerS = New System.Windows.Forms.Timer(Me.components)
        Me.TimerE = New System.Windows.Forms.Timer(Me.components)
        Me.TimerW = New System.Windows.Forms.Timer(Me.components)
        Me.TimerProgN = New System.Windows.Forms.Timer(Me.components)
        Me.TimerProgS = New System.Windows.Forms.Timer(Me.components)
        Me.TimerProgE = New System.Windows.Forms.Timer(Me.components)
        Me.TimerProgW = New System.Windows.Forms.Timer(Me.components)
        Me.TimerAltStopDeg = New System.Windows.Forms.Timer(Me.components)
        Me.TimerO = New System.Windows.Forms.Timer(Me.components)
        Me.TimerProgI = New System.Windows.Forms.Timer(Me.components)
        Me.TimerProgO = New System.Windows.Forms.Timer(Me.components)
        Me.TimerHomeI = New System.Windows.Forms.Timer(Me.components)
        Me.TimerHomeO = New System.Windows.Forms.Timer(Me.components)
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.TimerAutoDomeTrack = New System.Windows.Forms.Timer(Me.components)
        Me.TimerMeridianStopDeg = New System.Windows.Forms.Timer(Me.components)
        Me.TimerMeridianStopDur = New System.Windows.Forms.Timer(Me.components)
        Me.TimerComNotFound = New System.Windows.Forms.Timer(Me.components)
        Me.SerialPort2 = New System.IO.Ports.SerialPort(Me.components)
        Me.TimerSerial2BufferCheck = New System.Windows.Forms.Timer(Me.components)
        Me.LabelKey = New System.Windows.Forms.Label()
        Me.ComboBoxFocuser = New System.Windows.Forms.ComboBox()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ButtonSetSlewRateContext = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripComboBox1 = New System.Windows.Forms.ToolStripComboBox()
        Me.TimerMeridianStopDurCnt = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBoxStopTimer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownRateC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownRate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.NumericUpDownSlew, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.AutoSize = False
        Me.MenuStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.MenuStrip1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ProgramToolStripMenuItem, Me.ToolStripComboBoxCom})
        Me.MenuStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.MenuStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.MenuStrip1.ShowItemToolTips = True
        Me.MenuStrip1.Size = New System.Drawing.Size(266, 55)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ProgramToolStripMenuItem
        '
        Me.ProgramToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DomeToolStripMenuItem, Me.AutoDomeTrackStartup, Me.ToolStripSeparator9, Me.SettingsMenu, Me.ToolStripMenuItem4, Me.ToolStripSeparator2, Me.ToolStripMenuItemRDadjust, Me.ToolStripSeparator3, Me.MeridianOffsetButton, Me.SaveRestoreRADECToolStripMenuItem, Me.GTOCP3TrackingRateButton, Me.ScopePositionToolStripMenuItem, Me.ToolStripSeparator7, Me.DiagnosticsToolStripMenuItem, Me.ParkTelescopeToolStripMenuItem, Me.SyncToolStripMenuItem, Me.ToolStripSeparator5, Me.ClearStatusLineToolStripMenuItem, Me.AboutToolStripMenuItem, Me.ToolStripSeparator1, Me.ExitToolStripMenuItem})
        Me.ProgramToolStripMenuItem.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProgramToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.ProgramToolStripMenuItem.Name = "ProgramToolStripMenuItem"
        Me.ProgramToolStripMenuItem.Padding = New System.Windows.Forms.Padding(4, 0, 4, 6)
        Me.ProgramToolStripMenuItem.Size = New System.Drawing.Size(53, 23)
        Me.ProgramToolStripMenuItem.Text = "Menu"
        '
        'DomeToolStripMenuItem
        '
        Me.DomeToolStripMenuItem.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DomeToolStripMenuItem.Image = CType(resources.GetObject("DomeToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DomeToolStripMenuItem.Name = "DomeToolStripMenuItem"
        Me.DomeToolStripMenuItem.Size = New System.Drawing.Size(235, 22)
        Me.DomeToolStripMenuItem.Text = "Dome control..."
        '
        'AutoDomeTrackStartup
        '
        Me.AutoDomeTrackStartup.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AutoDomeTrackStartup.Name = "AutoDomeTrackStartup"
        Me.AutoDomeTrackStartup.Size = New System.Drawing.Size(235, 22)
        Me.AutoDomeTrackStartup.Text = "Auto Dome Track at Startup"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(232, 6)
        '
        'SettingsMenu
        '
        Me.SettingsMenu.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SettingsMenu.Name = "SettingsMenu"
        Me.SettingsMenu.Size = New System.Drawing.Size(235, 22)
        Me.SettingsMenu.Text = "Settings and Control..."
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(235, 22)
        Me.ToolStripMenuItem4.Text = "Command log..."
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(232, 6)
        '
        'ToolStripMenuItemRDadjust
        '
        Me.ToolStripMenuItemRDadjust.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripMenuItemRDadjust.Name = "ToolStripMenuItemRDadjust"
        Me.ToolStripMenuItemRDadjust.Size = New System.Drawing.Size(235, 22)
        Me.ToolStripMenuItemRDadjust.Text = "COM port2 RA/DEC is J2000"
        Me.ToolStripMenuItemRDadjust.ToolTipText = "Adjust RA & DEC to and from" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "J2000 to current JD for commands" & _
    Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "coming from COM port2"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(232, 6)
        '
        'MeridianOffsetButton
        '
        Me.MeridianOffsetButton.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MeridianOffsetButton.Name = "MeridianOffsetButton"
        Me.MeridianOffsetButton.Size = New System.Drawing.Size(235, 22)
        Me.MeridianOffsetButton.Text = "Meridian Offset..."
        Me.MeridianOffsetButton.ToolTipText = "CP3 Rev. S and later"
        '
        'SaveRestoreRADECToolStripMenuItem
        '
        Me.SaveRestoreRADECToolStripMenuItem.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SaveRestoreRADECToolStripMenuItem.Name = "SaveRestoreRADECToolStripMenuItem"
        Me.SaveRestoreRADECToolStripMenuItem.Size = New System.Drawing.Size(235, 22)
        Me.SaveRestoreRADECToolStripMenuItem.Text = "Save/Restore RA/DEC..."
        Me.SaveRestoreRADECToolStripMenuItem.ToolTipText = "Save & Restore RA/DEC" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "with many options"
        '
        'GTOCP3TrackingRateButton
        '
        Me.GTOCP3TrackingRateButton.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GTOCP3TrackingRateButton.Name = "GTOCP3TrackingRateButton"
        Me.GTOCP3TrackingRateButton.Size = New System.Drawing.Size(235, 22)
        Me.GTOCP3TrackingRateButton.Text = "Set Tracking Rate..."
        '
        'ScopePositionToolStripMenuItem
        '
        Me.ScopePositionToolStripMenuItem.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScopePositionToolStripMenuItem.Name = "ScopePositionToolStripMenuItem"
        Me.ScopePositionToolStripMenuItem.Size = New System.Drawing.Size(235, 22)
        Me.ScopePositionToolStripMenuItem.Text = "Scope && Dome position..."
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(232, 6)
        '
        'DiagnosticsToolStripMenuItem
        '
        Me.DiagnosticsToolStripMenuItem.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DiagnosticsToolStripMenuItem.Name = "DiagnosticsToolStripMenuItem"
        Me.DiagnosticsToolStripMenuItem.Size = New System.Drawing.Size(235, 22)
        Me.DiagnosticsToolStripMenuItem.Text = "Oscillate Mount Axis..."
        '
        'ParkTelescopeToolStripMenuItem
        '
        Me.ParkTelescopeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Position1ToolStripMenuItem, Me.Position2ToolStripMenuItem, Me.Position3ToolStripMenuItem, Me.Position4ToolStripMenuItem})
        Me.ParkTelescopeToolStripMenuItem.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ParkTelescopeToolStripMenuItem.Name = "ParkTelescopeToolStripMenuItem"
        Me.ParkTelescopeToolStripMenuItem.Size = New System.Drawing.Size(235, 22)
        Me.ParkTelescopeToolStripMenuItem.Text = "Park Telescope"
        '
        'Position1ToolStripMenuItem
        '
        Me.Position1ToolStripMenuItem.Image = My.Resources.Resources.Park_1_64
        Me.Position1ToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Position1ToolStripMenuItem.Name = "Position1ToolStripMenuItem"
        Me.Position1ToolStripMenuItem.Size = New System.Drawing.Size(210, 82)
        Me.Position1ToolStripMenuItem.Text = "Position 1"
        '
        'Position2ToolStripMenuItem
        '
        Me.Position2ToolStripMenuItem.Image = My.Resources.Resources.Park_2_64
        Me.Position2ToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Position2ToolStripMenuItem.Name = "Position2ToolStripMenuItem"
        Me.Position2ToolStripMenuItem.Size = New System.Drawing.Size(210, 82)
        Me.Position2ToolStripMenuItem.Text = "Position 2"
        '
        'Position3ToolStripMenuItem
        '
        Me.Position3ToolStripMenuItem.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Position3ToolStripMenuItem.Image = My.Resources.Resources.Park_3_64
        Me.Position3ToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Position3ToolStripMenuItem.Name = "Position3ToolStripMenuItem"
        Me.Position3ToolStripMenuItem.Size = New System.Drawing.Size(210, 82)
        Me.Position3ToolStripMenuItem.Text = "Position 3"
        '
        'Position4ToolStripMenuItem
        '
        Me.Position4ToolStripMenuItem.Image = CType(resources.GetObject("Position4ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.Position4ToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Position4ToolStripMenuItem.Name = "Position4ToolStripMenuItem"
        Me.Position4ToolStripMenuItem.Size = New System.Drawing.Size(210, 82)
        Me.Position4ToolStripMenuItem.Text = "Positon 4"
        Me.Position4ToolStripMenuItem.ToolTipText = "Use Menu item Altitute/Azimuth... to set."
        '
        'SyncToolStripMenuItem
        '
        Me.SyncToolStripMenuItem.Enabled = False
        Me.SyncToolStripMenuItem.ForeColor = System.Drawing.Color.OrangeRed
        Me.SyncToolStripMenuItem.Name = "SyncToolStripMenuItem"
        Me.SyncToolStripMenuItem.Size = New System.Drawing.Size(235, 22)
        Me.SyncToolStripMenuItem.Text = "Re-calibrate..."
        Me.SyncToolStripMenuItem.ToolTipText = "Use with caution"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(232, 6)
        '
        'ClearStatusLineToolStripMenuItem
        '
        Me.ClearStatusLineToolStripMenuItem.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClearStatusLineToolStripMenuItem.Name = "ClearStatusLineToolStripMenuItem"
        Me.ClearStatusLineToolStripMenuItem.Size = New System.Drawing.Size(235, 22)
        Me.ClearStatusLineToolStripMenuItem.Text = "Clear status line"
        Me.ClearStatusLineToolStripMenuItem.ToolTipText = "Right mouse click will also clear status line"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(235, 22)
        Me.AboutToolStripMenuItem.Text = "Help / About..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(232, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(235, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'ToolStripComboBoxCom
        '
        Me.ToolStripComboBoxCom.BackColor = System.Drawing.SystemColors.Menu
        Me.ToolStripComboBoxCom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ToolStripComboBoxCom.DropDownWidth = 150
        Me.ToolStripComboBoxCom.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ToolStripComboBoxCom.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripComboBoxCom.Items.AddRange(New Object() {"COM 254"})
        Me.ToolStripComboBoxCom.Margin = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.ToolStripComboBoxCom.MaxDropDownItems = 20
        Me.ToolStripComboBoxCom.Name = "ToolStripComboBoxCom"
        Me.ToolStripComboBoxCom.Padding = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ToolStripComboBoxCom.Size = New System.Drawing.Size(75, 21)
        Me.ToolStripComboBoxCom.ToolTipText = "Main COM port to mount"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.LabelDurCnt)
        Me.GroupBox1.Controls.Add(Me.PictureBoxStopTimer)
        Me.GroupBox1.Controls.Add(Me.LabelClearSlew)
        Me.GroupBox1.Controls.Add(Me.RadioButtonLunar)
        Me.GroupBox1.Controls.Add(Me.SlewSave)
        Me.GroupBox1.Controls.Add(Me.RadioButtonSolar)
        Me.GroupBox1.Controls.Add(Me.ButtonSearch)
        Me.GroupBox1.Controls.Add(Me.CheckBoxDT)
        Me.GroupBox1.Controls.Add(Me.LabelShowRestore)
        Me.GroupBox1.Controls.Add(Me.RadioButtonStop)
        Me.GroupBox1.Controls.Add(Me.SlewRestore)
        Me.GroupBox1.Controls.Add(Me.TextBox1)
        Me.GroupBox1.Controls.Add(Me.RadioButtonSideral)
        Me.GroupBox1.Controls.Add(Me.LabelCenterRateVar)
        Me.GroupBox1.Controls.Add(Me.NumericUpDownRateC)
        Me.GroupBox1.Controls.Add(Me.ButtonALTAZ)
        Me.GroupBox1.Controls.Add(Me.LabelSlewRateVar)
        Me.GroupBox1.Controls.Add(Me.ButtonRADEC)
        Me.GroupBox1.Controls.Add(Me.NumericUpDownRate)
        Me.GroupBox1.Controls.Add(Me.CheckBoxFlipEW)
        Me.GroupBox1.Controls.Add(Me.CheckBoxFlipNS)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.LabelSlewRate600)
        Me.GroupBox1.Controls.Add(Me.LabelSlewRate64)
        Me.GroupBox1.Controls.Add(Me.LabelSlewRate12)
        Me.GroupBox1.Controls.Add(Me.LabelSlewRate10)
        Me.GroupBox1.Controls.Add(Me.LabelSlewRate50)
        Me.GroupBox1.Controls.Add(Me.LabelSlewRate25)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.ButtonE)
        Me.GroupBox1.Controls.Add(Me.GroupBox5)
        Me.GroupBox1.Controls.Add(Me.GroupBox4)
        Me.GroupBox1.Controls.Add(Me.NumericUpDownSlew)
        Me.GroupBox1.Controls.Add(Me.CheckBoxSlewTime)
        Me.GroupBox1.Controls.Add(Me.ButtonW)
        Me.GroupBox1.Controls.Add(Me.ButtonSlewStop)
        Me.GroupBox1.Controls.Add(Me.ButtonS)
        Me.GroupBox1.Controls.Add(Me.ButtonN)
        Me.GroupBox1.Controls.Add(Me.ShapeContainer2)
        Me.GroupBox1.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.DarkGreen
        Me.GroupBox1.Location = New System.Drawing.Point(4, 112)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(259, 276)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        '
        'LabelDurCnt
        '
        Me.LabelDurCnt.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDurCnt.Location = New System.Drawing.Point(203, 122)
        Me.LabelDurCnt.Name = "LabelDurCnt"
        Me.LabelDurCnt.Size = New System.Drawing.Size(39, 13)
        Me.LabelDurCnt.TabIndex = 65
        Me.LabelDurCnt.Text = "0000"
        Me.LabelDurCnt.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.LabelDurCnt, "Stop tracking info.")
        Me.LabelDurCnt.Visible = False
        '
        'PictureBoxStopTimer
        '
        Me.PictureBoxStopTimer.Image = My.Resources.Resources.StopTclock
        Me.PictureBoxStopTimer.Location = New System.Drawing.Point(210, 94)
        Me.PictureBoxStopTimer.Name = "PictureBoxStopTimer"
        Me.PictureBoxStopTimer.Size = New System.Drawing.Size(25, 25)
        Me.PictureBoxStopTimer.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBoxStopTimer.TabIndex = 64
        Me.PictureBoxStopTimer.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBoxStopTimer, "A stop tracking timer is active")
        Me.PictureBoxStopTimer.Visible = False
        '
        'LabelClearSlew
        '
        Me.LabelClearSlew.AutoSize = True
        Me.LabelClearSlew.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelClearSlew.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelClearSlew.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelClearSlew.Location = New System.Drawing.Point(210, 174)
        Me.LabelClearSlew.Name = "LabelClearSlew"
        Me.LabelClearSlew.Padding = New System.Windows.Forms.Padding(0, 0, 0, 1)
        Me.LabelClearSlew.Size = New System.Drawing.Size(36, 16)
        Me.LabelClearSlew.TabIndex = 35
        Me.LabelClearSlew.Text = "Zero"
        Me.ToolTip1.SetToolTip(Me.LabelClearSlew, "Zero NS-EW counters")
        '
        'RadioButtonLunar
        '
        Me.RadioButtonLunar.AutoSize = True
        Me.RadioButtonLunar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RadioButtonLunar.Location = New System.Drawing.Point(188, 252)
        Me.RadioButtonLunar.Name = "RadioButtonLunar"
        Me.RadioButtonLunar.Size = New System.Drawing.Size(62, 17)
        Me.RadioButtonLunar.TabIndex = 1
        Me.RadioButtonLunar.TabStop = True
        Me.RadioButtonLunar.Text = "Lunar"
        Me.RadioButtonLunar.UseVisualStyleBackColor = True
        '
        'SlewSave
        '
        Me.SlewSave.BackColor = System.Drawing.SystemColors.Control
        Me.SlewSave.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SlewSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SlewSave.Location = New System.Drawing.Point(3, 38)
        Me.SlewSave.Margin = New System.Windows.Forms.Padding(0)
        Me.SlewSave.Name = "SlewSave"
        Me.SlewSave.Size = New System.Drawing.Size(68, 21)
        Me.SlewSave.TabIndex = 42
        Me.SlewSave.Text = "Save"
        Me.SlewSave.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.SlewSave, "Save current RA/DEC")
        Me.SlewSave.UseVisualStyleBackColor = True
        '
        'RadioButtonSolar
        '
        Me.RadioButtonSolar.AutoSize = True
        Me.RadioButtonSolar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RadioButtonSolar.Location = New System.Drawing.Point(125, 252)
        Me.RadioButtonSolar.Name = "RadioButtonSolar"
        Me.RadioButtonSolar.Size = New System.Drawing.Size(59, 17)
        Me.RadioButtonSolar.TabIndex = 2
        Me.RadioButtonSolar.TabStop = True
        Me.RadioButtonSolar.Text = "Solar"
        Me.RadioButtonSolar.UseVisualStyleBackColor = True
        '
        'ButtonSearch
        '
        Me.ButtonSearch.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonSearch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonSearch.Location = New System.Drawing.Point(197, 37)
        Me.ButtonSearch.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonSearch.Name = "ButtonSearch"
        Me.ButtonSearch.Size = New System.Drawing.Size(58, 21)
        Me.ButtonSearch.TabIndex = 40
        Me.ButtonSearch.Text = "Search"
        Me.ButtonSearch.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.ButtonSearch, "Start spiral search")
        Me.ButtonSearch.UseVisualStyleBackColor = True
        '
        'CheckBoxDT
        '
        Me.CheckBoxDT.AutoSize = True
        Me.CheckBoxDT.Location = New System.Drawing.Point(192, 71)
        Me.CheckBoxDT.Name = "CheckBoxDT"
        Me.CheckBoxDT.Size = New System.Drawing.Size(63, 17)
        Me.CheckBoxDT.TabIndex = 62
        Me.CheckBoxDT.Text = "Dome"
        Me.ToolTip1.SetToolTip(Me.CheckBoxDT, "Dome Tracking")
        Me.CheckBoxDT.UseVisualStyleBackColor = True
        '
        'LabelShowRestore
        '
        Me.LabelShowRestore.AutoSize = True
        Me.LabelShowRestore.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelShowRestore.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelShowRestore.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelShowRestore.Location = New System.Drawing.Point(144, 41)
        Me.LabelShowRestore.Name = "LabelShowRestore"
        Me.LabelShowRestore.Size = New System.Drawing.Size(40, 15)
        Me.LabelShowRestore.TabIndex = 49
        Me.LabelShowRestore.Text = "Show"
        Me.ToolTip1.SetToolTip(Me.LabelShowRestore, "Show the Restore RA/DEC")
        '
        'RadioButtonStop
        '
        Me.RadioButtonStop.AutoSize = True
        Me.RadioButtonStop.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RadioButtonStop.Location = New System.Drawing.Point(10, 252)
        Me.RadioButtonStop.Name = "RadioButtonStop"
        Me.RadioButtonStop.Size = New System.Drawing.Size(54, 17)
        Me.RadioButtonStop.TabIndex = 3
        Me.RadioButtonStop.TabStop = True
        Me.RadioButtonStop.Text = "Stop"
        Me.RadioButtonStop.UseVisualStyleBackColor = True
        '
        'SlewRestore
        '
        Me.SlewRestore.BackColor = System.Drawing.SystemColors.Control
        Me.SlewRestore.Enabled = False
        Me.SlewRestore.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SlewRestore.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SlewRestore.Location = New System.Drawing.Point(75, 38)
        Me.SlewRestore.Margin = New System.Windows.Forms.Padding(0)
        Me.SlewRestore.Name = "SlewRestore"
        Me.SlewRestore.Size = New System.Drawing.Size(68, 21)
        Me.SlewRestore.TabIndex = 41
        Me.SlewRestore.Text = "Restore"
        Me.SlewRestore.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.SlewRestore, "Slew to saved RA/DEC")
        Me.SlewRestore.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.Cursor = System.Windows.Forms.Cursors.Default
        Me.TextBox1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(3, 118)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(48, 14)
        Me.TextBox1.TabIndex = 9
        Me.TextBox1.TabStop = False
        Me.TextBox1.Text = "0.0.0"
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox1.Visible = False
        '
        'RadioButtonSideral
        '
        Me.RadioButtonSideral.AutoSize = True
        Me.RadioButtonSideral.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RadioButtonSideral.Location = New System.Drawing.Point(68, 252)
        Me.RadioButtonSideral.Name = "RadioButtonSideral"
        Me.RadioButtonSideral.Size = New System.Drawing.Size(53, 17)
        Me.RadioButtonSideral.TabIndex = 0
        Me.RadioButtonSideral.TabStop = True
        Me.RadioButtonSideral.Text = "Side"
        Me.ToolTip1.SetToolTip(Me.RadioButtonSideral, "Sidereal")
        Me.RadioButtonSideral.UseVisualStyleBackColor = True
        '
        'LabelCenterRateVar
        '
        Me.LabelCenterRateVar.AutoSize = True
        Me.LabelCenterRateVar.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelCenterRateVar.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCenterRateVar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelCenterRateVar.Location = New System.Drawing.Point(14, 224)
        Me.LabelCenterRateVar.Name = "LabelCenterRateVar"
        Me.LabelCenterRateVar.Padding = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.LabelCenterRateVar.Size = New System.Drawing.Size(32, 17)
        Me.LabelCenterRateVar.TabIndex = 48
        Me.LabelCenterRateVar.Text = "CP3"
        Me.LabelCenterRateVar.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LabelCenterRateVar, "Set centering rate GTOCP3 only")
        '
        'NumericUpDownRateC
        '
        Me.NumericUpDownRateC.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.NumericUpDownRateC.Location = New System.Drawing.Point(49, 222)
        Me.NumericUpDownRateC.Maximum = New Decimal(New Integer() {254, 0, 0, 0})
        Me.NumericUpDownRateC.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownRateC.Name = "NumericUpDownRateC"
        Me.NumericUpDownRateC.Size = New System.Drawing.Size(54, 20)
        Me.NumericUpDownRateC.TabIndex = 46
        Me.NumericUpDownRateC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.NumericUpDownRateC, "Centering rate 1 to 255 for GTOCP3 only")
        Me.NumericUpDownRateC.Value = New Decimal(New Integer() {32, 0, 0, 0})
        '
        'ButtonALTAZ
        '
        Me.ButtonALTAZ.Location = New System.Drawing.Point(75, 11)
        Me.ButtonALTAZ.Name = "ButtonALTAZ"
        Me.ButtonALTAZ.Size = New System.Drawing.Size(68, 23)
        Me.ButtonALTAZ.TabIndex = 48
        Me.ButtonALTAZ.Text = "Alt/Az"
        Me.ButtonALTAZ.UseVisualStyleBackColor = True
        '
        'LabelSlewRateVar
        '
        Me.LabelSlewRateVar.AutoSize = True
        Me.LabelSlewRateVar.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelSlewRateVar.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSlewRateVar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelSlewRateVar.Location = New System.Drawing.Point(125, 224)
        Me.LabelSlewRateVar.Name = "LabelSlewRateVar"
        Me.LabelSlewRateVar.Padding = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.LabelSlewRateVar.Size = New System.Drawing.Size(63, 17)
        Me.LabelSlewRateVar.TabIndex = 45
        Me.LabelSlewRateVar.Text = "Goto CP3"
        Me.LabelSlewRateVar.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LabelSlewRateVar, "Set slew rate GTOCP3 only")
        '
        'ButtonRADEC
        '
        Me.ButtonRADEC.Location = New System.Drawing.Point(3, 11)
        Me.ButtonRADEC.Name = "ButtonRADEC"
        Me.ButtonRADEC.Size = New System.Drawing.Size(68, 23)
        Me.ButtonRADEC.TabIndex = 47
        Me.ButtonRADEC.Text = "Ra/Dec"
        Me.ButtonRADEC.UseVisualStyleBackColor = True
        '
        'NumericUpDownRate
        '
        Me.NumericUpDownRate.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.NumericUpDownRate.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDownRate.Location = New System.Drawing.Point(192, 222)
        Me.NumericUpDownRate.Maximum = New Decimal(New Integer() {1200, 0, 0, 0})
        Me.NumericUpDownRate.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownRate.Name = "NumericUpDownRate"
        Me.NumericUpDownRate.Size = New System.Drawing.Size(54, 20)
        Me.NumericUpDownRate.TabIndex = 43
        Me.NumericUpDownRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.NumericUpDownRate, "Slew goto rate 1 to 1200 for GTOCP3 only")
        Me.NumericUpDownRate.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'CheckBoxFlipEW
        '
        Me.CheckBoxFlipEW.AutoSize = True
        Me.CheckBoxFlipEW.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxFlipEW.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBoxFlipEW.Location = New System.Drawing.Point(120, 115)
        Me.CheckBoxFlipEW.Name = "CheckBoxFlipEW"
        Me.CheckBoxFlipEW.Size = New System.Drawing.Size(60, 17)
        Me.CheckBoxFlipEW.TabIndex = 39
        Me.CheckBoxFlipEW.Text = "R. EW"
        Me.ToolTip1.SetToolTip(Me.CheckBoxFlipEW, "Reverse E-W button function")
        Me.CheckBoxFlipEW.UseVisualStyleBackColor = True
        '
        'CheckBoxFlipNS
        '
        Me.CheckBoxFlipNS.AutoSize = True
        Me.CheckBoxFlipNS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxFlipNS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBoxFlipNS.Location = New System.Drawing.Point(120, 67)
        Me.CheckBoxFlipNS.Name = "CheckBoxFlipNS"
        Me.CheckBoxFlipNS.Size = New System.Drawing.Size(58, 17)
        Me.CheckBoxFlipNS.TabIndex = 38
        Me.CheckBoxFlipNS.Text = "R. NS"
        Me.ToolTip1.SetToolTip(Me.CheckBoxFlipNS, "Reverse N-S button function")
        Me.CheckBoxFlipNS.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(11, 202)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(36, 13)
        Me.Label9.TabIndex = 34
        Me.Label9.Text = "Rate"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Label9, "Slew/guiding rates")
        '
        'LabelSlewRate600
        '
        Me.LabelSlewRate600.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelSlewRate600.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSlewRate600.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelSlewRate600.Location = New System.Drawing.Point(216, 201)
        Me.LabelSlewRate600.Name = "LabelSlewRate600"
        Me.LabelSlewRate600.Padding = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.LabelSlewRate600.Size = New System.Drawing.Size(30, 16)
        Me.LabelSlewRate600.TabIndex = 33
        Me.LabelSlewRate600.Text = "600"
        Me.LabelSlewRate600.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LabelSlewRate600, "button rate 600x")
        '
        'LabelSlewRate64
        '
        Me.LabelSlewRate64.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelSlewRate64.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSlewRate64.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelSlewRate64.Location = New System.Drawing.Point(183, 201)
        Me.LabelSlewRate64.Name = "LabelSlewRate64"
        Me.LabelSlewRate64.Padding = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.LabelSlewRate64.Size = New System.Drawing.Size(30, 16)
        Me.LabelSlewRate64.TabIndex = 32
        Me.LabelSlewRate64.Text = "64"
        Me.LabelSlewRate64.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LabelSlewRate64, "button rate 64x")
        '
        'LabelSlewRate12
        '
        Me.LabelSlewRate12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelSlewRate12.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSlewRate12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelSlewRate12.Location = New System.Drawing.Point(150, 201)
        Me.LabelSlewRate12.Name = "LabelSlewRate12"
        Me.LabelSlewRate12.Padding = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.LabelSlewRate12.Size = New System.Drawing.Size(30, 16)
        Me.LabelSlewRate12.TabIndex = 31
        Me.LabelSlewRate12.Text = "12"
        Me.LabelSlewRate12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LabelSlewRate12, "button rate 12x")
        '
        'LabelSlewRate10
        '
        Me.LabelSlewRate10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelSlewRate10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSlewRate10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelSlewRate10.Location = New System.Drawing.Point(117, 201)
        Me.LabelSlewRate10.Name = "LabelSlewRate10"
        Me.LabelSlewRate10.Padding = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.LabelSlewRate10.Size = New System.Drawing.Size(30, 16)
        Me.LabelSlewRate10.TabIndex = 30
        Me.LabelSlewRate10.Text = "1"
        Me.LabelSlewRate10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LabelSlewRate10, "button rate 1.0x")
        '
        'LabelSlewRate50
        '
        Me.LabelSlewRate50.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelSlewRate50.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSlewRate50.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelSlewRate50.Location = New System.Drawing.Point(84, 201)
        Me.LabelSlewRate50.Name = "LabelSlewRate50"
        Me.LabelSlewRate50.Padding = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.LabelSlewRate50.Size = New System.Drawing.Size(30, 16)
        Me.LabelSlewRate50.TabIndex = 29
        Me.LabelSlewRate50.Text = ".5"
        Me.LabelSlewRate50.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LabelSlewRate50, "button rate 0.5x")
        '
        'LabelSlewRate25
        '
        Me.LabelSlewRate25.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelSlewRate25.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSlewRate25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelSlewRate25.Location = New System.Drawing.Point(51, 201)
        Me.LabelSlewRate25.Name = "LabelSlewRate25"
        Me.LabelSlewRate25.Padding = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.LabelSlewRate25.Size = New System.Drawing.Size(30, 16)
        Me.LabelSlewRate25.TabIndex = 28
        Me.LabelSlewRate25.Text = ".25"
        Me.LabelSlewRate25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LabelSlewRate25, "button rate 0.25x")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(194, 139)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(26, 13)
        Me.Label1.TabIndex = 27
        Me.Label1.Text = "ms"
        '
        'ButtonE
        '
        Me.ButtonE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonE.Location = New System.Drawing.Point(114, 88)
        Me.ButtonE.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonE.Name = "ButtonE"
        Me.ButtonE.Size = New System.Drawing.Size(52, 21)
        Me.ButtonE.TabIndex = 7
        Me.ButtonE.Text = "East"
        Me.ButtonE.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.TextBoxEWcount)
        Me.GroupBox5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(110, 162)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(96, 34)
        Me.GroupBox5.TabIndex = 26
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "East-West"
        '
        'TextBoxEWcount
        '
        Me.TextBoxEWcount.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxEWcount.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TextBoxEWcount.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxEWcount.Font = New System.Drawing.Font("Verdana", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxEWcount.Location = New System.Drawing.Point(6, 13)
        Me.TextBoxEWcount.Name = "TextBoxEWcount"
        Me.TextBoxEWcount.Size = New System.Drawing.Size(84, 17)
        Me.TextBoxEWcount.TabIndex = 20
        Me.TextBoxEWcount.TabStop = False
        Me.TextBoxEWcount.Text = "0"
        Me.TextBoxEWcount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.TextBoxNScount)
        Me.GroupBox4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(8, 160)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(96, 34)
        Me.GroupBox4.TabIndex = 25
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "North-South"
        '
        'TextBoxNScount
        '
        Me.TextBoxNScount.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxNScount.BackColor = System.Drawing.SystemColors.Control
        Me.TextBoxNScount.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxNScount.Font = New System.Drawing.Font("Verdana", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxNScount.Location = New System.Drawing.Point(6, 13)
        Me.TextBoxNScount.Name = "TextBoxNScount"
        Me.TextBoxNScount.Size = New System.Drawing.Size(84, 17)
        Me.TextBoxNScount.TabIndex = 18
        Me.TextBoxNScount.TabStop = False
        Me.TextBoxNScount.Text = "0"
        Me.TextBoxNScount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NumericUpDownSlew
        '
        Me.NumericUpDownSlew.BackColor = System.Drawing.SystemColors.Control
        Me.NumericUpDownSlew.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.NumericUpDownSlew.Location = New System.Drawing.Point(133, 137)
        Me.NumericUpDownSlew.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NumericUpDownSlew.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDownSlew.Name = "NumericUpDownSlew"
        Me.NumericUpDownSlew.Size = New System.Drawing.Size(61, 20)
        Me.NumericUpDownSlew.TabIndex = 9
        Me.NumericUpDownSlew.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.NumericUpDownSlew, "Time in ms")
        Me.NumericUpDownSlew.Value = New Decimal(New Integer() {1000, 0, 0, 0})
        '
        'CheckBoxSlewTime
        '
        Me.CheckBoxSlewTime.AutoSize = True
        Me.CheckBoxSlewTime.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBoxSlewTime.Location = New System.Drawing.Point(36, 138)
        Me.CheckBoxSlewTime.Name = "CheckBoxSlewTime"
        Me.CheckBoxSlewTime.Size = New System.Drawing.Size(100, 17)
        Me.CheckBoxSlewTime.TabIndex = 8
        Me.CheckBoxSlewTime.Text = "Timed Slew"
        Me.CheckBoxSlewTime.UseVisualStyleBackColor = True
        '
        'ButtonW
        '
        Me.ButtonW.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonW.Location = New System.Drawing.Point(8, 88)
        Me.ButtonW.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonW.Name = "ButtonW"
        Me.ButtonW.Size = New System.Drawing.Size(52, 21)
        Me.ButtonW.TabIndex = 6
        Me.ButtonW.Text = "West"
        Me.ButtonW.UseVisualStyleBackColor = True
        '
        'ButtonSlewStop
        '
        Me.ButtonSlewStop.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonSlewStop.Location = New System.Drawing.Point(61, 88)
        Me.ButtonSlewStop.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonSlewStop.Name = "ButtonSlewStop"
        Me.ButtonSlewStop.Size = New System.Drawing.Size(52, 21)
        Me.ButtonSlewStop.TabIndex = 3
        Me.ButtonSlewStop.Text = "Stop"
        Me.ButtonSlewStop.UseVisualStyleBackColor = True
        '
        'ButtonS
        '
        Me.ButtonS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonS.Location = New System.Drawing.Point(61, 110)
        Me.ButtonS.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonS.Name = "ButtonS"
        Me.ButtonS.Size = New System.Drawing.Size(52, 21)
        Me.ButtonS.TabIndex = 5
        Me.ButtonS.Text = "South"
        Me.ButtonS.UseVisualStyleBackColor = True
        '
        'ButtonN
        '
        Me.ButtonN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonN.Location = New System.Drawing.Point(61, 66)
        Me.ButtonN.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonN.Name = "ButtonN"
        Me.ButtonN.Size = New System.Drawing.Size(52, 21)
        Me.ButtonN.TabIndex = 4
        Me.ButtonN.Text = "North"
        Me.ButtonN.UseVisualStyleBackColor = True
        '
        'ShapeContainer2
        '
        Me.ShapeContainer2.Location = New System.Drawing.Point(3, 16)
        Me.ShapeContainer2.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer2.Name = "ShapeContainer2"
        Me.ShapeContainer2.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape2, Me.LineShape1})
        Me.ShapeContainer2.Size = New System.Drawing.Size(253, 257)
        Me.ShapeContainer2.TabIndex = 63
        Me.ShapeContainer2.TabStop = False
        '
        'LineShape2
        '
        Me.LineShape2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LineShape2.BorderColor = System.Drawing.Color.CornflowerBlue
        Me.LineShape2.Name = "LineShape2"
        Me.LineShape2.X1 = -7
        Me.LineShape2.X2 = 260
        Me.LineShape2.Y1 = 46
        Me.LineShape2.Y2 = 46
        '
        'LineShape1
        '
        Me.LineShape1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LineShape1.BorderColor = System.Drawing.Color.CornflowerBlue
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = -9
        Me.LineShape1.X2 = 258
        Me.LineShape1.Y1 = 231
        Me.LineShape1.Y2 = 231
        '
        'TextBoxDome
        '
        Me.TextBoxDome.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxDome.BackColor = System.Drawing.SystemColors.Control
        Me.TextBoxDome.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxDome.ForeColor = System.Drawing.Color.CornflowerBlue
        Me.TextBoxDome.Location = New System.Drawing.Point(0, 78)
        Me.TextBoxDome.Multiline = True
        Me.TextBoxDome.Name = "TextBoxDome"
        Me.TextBoxDome.ReadOnly = True
        Me.TextBoxDome.Size = New System.Drawing.Size(265, 38)
        Me.TextBoxDome.TabIndex = 61
        Me.TextBoxDome.Text = "Dome tracking"
        Me.ToolTip1.SetToolTip(Me.TextBoxDome, "Dome tracking info.")
        '
        'ButtonKeyboardDummy
        '
        Me.ButtonKeyboardDummy.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonKeyboardDummy.Location = New System.Drawing.Point(18, 28)
        Me.ButtonKeyboardDummy.Name = "ButtonKeyboardDummy"
        Me.ButtonKeyboardDummy.Size = New System.Drawing.Size(32, 21)
        Me.ButtonKeyboardDummy.TabIndex = 5
        Me.ButtonKeyboardDummy.Text = "KB"
        Me.ToolTip1.SetToolTip(Me.ButtonKeyboardDummy, "Click to activate keyboard control")
        Me.ButtonKeyboardDummy.UseVisualStyleBackColor = True
        Me.ButtonKeyboardDummy.Visible = False
        '
        'ButtonConnect
        '
        Me.ButtonConnect.Location = New System.Drawing.Point(132, 2)
        Me.ButtonConnect.Name = "ButtonConnect"
        Me.ButtonConnect.Size = New System.Drawing.Size(99, 23)
        Me.ButtonConnect.TabIndex = 10
        Me.ButtonConnect.Text = "Connect"
        Me.ToolTip1.SetToolTip(Me.ButtonConnect, "Connect / Disconnect telescope mount")
        Me.ButtonConnect.UseVisualStyleBackColor = True
        '
        'ButtonConnect2
        '
        Me.ButtonConnect2.Location = New System.Drawing.Point(132, 27)
        Me.ButtonConnect2.Name = "ButtonConnect2"
        Me.ButtonConnect2.Size = New System.Drawing.Size(99, 23)
        Me.ButtonConnect2.TabIndex = 46
        Me.ButtonConnect2.Text = "Connect 2"
        Me.ToolTip1.SetToolTip(Me.ButtonConnect2, "Connect / Disconnect COM port2 used as a" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "bridge to the AP mount by other softwa" & _
    "re")
        Me.ButtonConnect2.UseVisualStyleBackColor = True
        '
        'ButtonChoose
        '
        Me.ButtonChoose.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonChoose.BackgroundImage = My.Resources.Resources.ASCOM
        Me.ButtonChoose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ButtonChoose.Location = New System.Drawing.Point(237, 2)
        Me.ButtonChoose.Name = "ButtonChoose"
        Me.ButtonChoose.Size = New System.Drawing.Size(24, 24)
        Me.ButtonChoose.TabIndex = 59
        Me.ToolTip1.SetToolTip(Me.ButtonChoose, "ASCOM Chooser or" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Show Driver ID")
        Me.ButtonChoose.UseVisualStyleBackColor = True
        Me.ButtonChoose.Visible = False
        '
        'ButtonFocus
        '
        Me.ButtonFocus.Location = New System.Drawing.Point(154, 124)
        Me.ButtonFocus.Name = "ButtonFocus"
        Me.ButtonFocus.Size = New System.Drawing.Size(36, 23)
        Me.ButtonFocus.TabIndex = 76
        Me.ButtonFocus.Text = "FC"
        Me.ToolTip1.SetToolTip(Me.ButtonFocus, "Focus Control")
        Me.ButtonFocus.UseVisualStyleBackColor = True
        '
        'ComboBoxCom2
        '
        Me.ComboBoxCom2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxCom2.FormattingEnabled = True
        Me.ComboBoxCom2.Location = New System.Drawing.Point(59, 29)
        Me.ComboBoxCom2.Name = "ComboBoxCom2"
        Me.ComboBoxCom2.Size = New System.Drawing.Size(68, 20)
        Me.ComboBoxCom2.TabIndex = 45
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Dock = System.Windows.Forms.DockStyle.Top
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabel})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 55)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.ShowItemToolTips = True
        Me.StatusStrip1.Size = New System.Drawing.Size(266, 22)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 8
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'StatusLabel
        '
        Me.StatusLabel.AutoSize = False
        Me.StatusLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusLabel.ForeColor = System.Drawing.Color.MediumBlue
        Me.StatusLabel.Margin = New System.Windows.Forms.Padding(1, 2, 0, 2)
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
        Me.StatusLabel.Size = New System.Drawing.Size(250, 18)
        Me.StatusLabel.Spring = True
        Me.StatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TimerN
        '
        '
        'TimerS
        '
        '
        'TimerE
        '
        '
        'TimerW
        '
        '
        'TimerProgN
        '
        Me.TimerProgN.Interval = 500
        '
        'TimerProgS
        '
        Me.TimerProgS.Interval = 500
        '
        'TimerProgE
        '
        Me.TimerProgE.Interval = 500
        '
        'TimerProgW
        '
        Me.TimerProgW.Interval = 500
        '
        'TimerAltStopDeg
        '
        Me.TimerAltStopDeg.Interval = 5000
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
        'ColorDialog1
        '
        Me.ColorDialog1.AnyColor = True
        Me.ColorDialog1.FullOpen = True
        '
        'TimerAutoDomeTrack
        '
        Me.TimerAutoDomeTrack.Interval = 1000
        '
        'TimerMeridianStopDeg
        '
        Me.TimerMeridianStopDeg.Interval = 5000
        '
        'TimerMeridianStopDur
        '
        Me.TimerMeridianStopDur.Interval = 6000
        '
        'TimerComNotFound
        '
        Me.TimerComNotFound.Interval = 1000
        '
        'SerialPort2
        '
        Me.SerialPort2.PortName = "COM2"
        '
        'TimerSerial2BufferCheck
        '
        Me.TimerSerial2BufferCheck.Interval = 20
        '
        'LabelKey
        '
        Me.LabelKey.AutoSize = True
        Me.LabelKey.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelKey.ForeColor = System.Drawing.Color.LimeGreen
        Me.LabelKey.Location = New System.Drawing.Point(1, 29)
        Me.LabelKey.Name = "LabelKey"
        Me.LabelKey.Size = New System.Drawing.Size(19, 18)
        Me.LabelKey.TabIndex = 75
        Me.LabelKey.Text = "•"
        Me.LabelKey.Visible = False
        '
        'ComboBoxFocuser
        '
        Me.ComboBoxFocuser.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxFocuser.DropDownWidth = 46
        Me.ComboBoxFocuser.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxFocuser.FormattingEnabled = True
        Me.ComboBoxFocuser.Items.AddRange(New Object() {"AP Mount", "AGF Box", "MoonLite", "ASCOM"})
        Me.ComboBoxFocuser.Location = New System.Drawing.Point(196, 125)
        Me.ComboBoxFocuser.Name = "ComboBoxFocuser"
        Me.ComboBoxFocuser.Size = New System.Drawing.Size(62, 21)
        Me.ComboBoxFocuser.TabIndex = 77
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ButtonSetSlewRateContext, Me.ToolStripComboBox1})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.ShowImageMargin = False
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(157, 53)
        Me.ContextMenuStrip1.Text = "Set"
        '
        'ButtonSetSlewRateContext
        '
        Me.ButtonSetSlewRateContext.Name = "ButtonSetSlewRateContext"
        Me.ButtonSetSlewRateContext.Size = New System.Drawing.Size(156, 22)
        Me.ButtonSetSlewRateContext.Text = "Set Slew Rate"
        '
        'ToolStripComboBox1
        '
        Me.ToolStripComboBox1.Items.AddRange(New Object() {"600", "900", "1200"})
        Me.ToolStripComboBox1.Name = "ToolStripComboBox1"
        Me.ToolStripComboBox1.Size = New System.Drawing.Size(121, 23)
        Me.ToolStripComboBox1.Text = "Select Slew Rate"
        '
        'TimerMeridianStopDurCnt
        '
        Me.TimerMeridianStopDurCnt.Interval = 60000
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(266, 391)
        Me.ContextMenuStrip = Me.ContextMenuStrip1
        Me.Controls.Add(Me.ButtonFocus)
        Me.Controls.Add(Me.ComboBoxFocuser)
        Me.Controls.Add(Me.ButtonKeyboardDummy)
        Me.Controls.Add(Me.LabelKey)
        Me.Controls.Add(Me.ButtonChoose)
        Me.Controls.Add(Me.ButtonConnect2)
        Me.Controls.Add(Me.ComboBoxCom2)
        Me.Controls.Add(Me.ButtonConnect)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.TextBoxDome)
        Me.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.Text = "AP Mini  v00.0-0"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBoxStopTimer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownRateC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownRate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.NumericUpDownSlew, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
