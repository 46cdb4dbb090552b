Partial Class Form_Dome
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonGetAz As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonDomeGet As System.Windows.Forms.Button
    Friend WithEvents ButtonDomeGoto As System.Windows.Forms.Button
    Friend WithEvents ButtonDomeSync As System.Windows.Forms.Button
    Friend WithEvents ButtonDomeStop As System.Windows.Forms.Button
    Friend WithEvents TimerDomeMove As System.Windows.Forms.Timer
    Friend WithEvents TimerUdpTimeout As System.Windows.Forms.Timer
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents VersionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FullStatusLineToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ControlToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ButtonMoveCCW As System.Windows.Forms.Button
    Friend WithEvents ButtonMoveCW As System.Windows.Forms.Button
    Friend WithEvents DomeControllerWebPageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SentINITCommandToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents LabelTmove As System.Windows.Forms.Label
    Friend WithEvents TrackBarDome As System.Windows.Forms.TrackBar
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBoxDome As System.Windows.Forms.PictureBox
    Friend WithEvents LabelTdome As System.Windows.Forms.Label
    Friend WithEvents TrackBarDomePos As System.Windows.Forms.TrackBar
    Friend WithEvents TrackBarScope As System.Windows.Forms.TrackBar
    Friend WithEvents CommandLogsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandsSentResponseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LastCommandSentToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LastCommandReceivedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LastStatusReceivedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClearLastStatusToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents ShowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandsSentResponseToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LastStatusReceivedToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DomeControllerVersionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DomeControllerHelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DomeControllerWebPageToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents StatusLineFullTextToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ControlToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents CalibrateDomeToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SendDomeINITCommandToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents UseLocalhostToLocateDomeControllerEmulatorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UseNetworkMaskBelowToLocateDomeControllerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripTextBoxMask As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ButtonGetAz = New System.Windows.Forms.Button()
        Me.LabelTmount = New System.Windows.Forms.Label()
        Me.LabelMaz = New System.Windows.Forms.Label()
        Me.TrackBarScope = New System.Windows.Forms.TrackBar()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.LabelTmove = New System.Windows.Forms.Label()
        Me.TrackBarDome = New System.Windows.Forms.TrackBar()
        Me.LabelTdome = New System.Windows.Forms.Label()
        Me.LabelDomeAz = New System.Windows.Forms.Label()
        Me.TrackBarDomePos = New System.Windows.Forms.TrackBar()
        Me.ButtonDomeGoto = New System.Windows.Forms.Button()
        Me.ButtonDomeStop = New System.Windows.Forms.Button()
        Me.ButtonMoveCCW = New System.Windows.Forms.Button()
        Me.ButtonMoveCW = New System.Windows.Forms.Button()
        Me.ButtonDC = New System.Windows.Forms.Button()
        Me.LabelCalc = New System.Windows.Forms.Label()
        Me.ButtonMoveDomeToCalc = New System.Windows.Forms.Button()
        Me.ButtonDomeSync = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.PictureBoxDome = New System.Windows.Forms.PictureBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.ButtonLocate = New System.Windows.Forms.Button()
        Me.LabelNet = New System.Windows.Forms.Label()
        Me.ButtonDomeConnect = New System.Windows.Forms.Button()
        Me.LabelRemoteIP = New System.Windows.Forms.Label()
        Me.ButtonDomeStatus = New System.Windows.Forms.Button()
        Me.ButtonDomeGet = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.ComboBoxAGF = New System.Windows.Forms.ComboBox()
        Me.ButtonAGFconnect = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.MaskedTextBoxDegSec = New System.Windows.Forms.MaskedTextBox()
        Me.ButtonSetDomeAGF = New System.Windows.Forms.Button()
        Me.ButtonSetPosAGF = New System.Windows.Forms.Button()
        Me.ButtonSetCalcAGF = New System.Windows.Forms.Button()
        Me.ConnectDSRport = New System.Windows.Forms.CheckBox()
        Me.LabelDsr = New System.Windows.Forms.Label()
        Me.GroupBoxTrack = New System.Windows.Forms.GroupBox()
        Me.CheckBoxTrack = New System.Windows.Forms.CheckBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.NumericUpDownTrack = New System.Windows.Forms.NumericUpDown()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.NumericUpDownSyncDeg = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ComboBoxDomes = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextBoxDomeRadius = New System.Windows.Forms.MaskedTextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBoxOTA = New System.Windows.Forms.MaskedTextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TextBoxOTAEW = New System.Windows.Forms.MaskedTextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TextBoxUpDown = New System.Windows.Forms.MaskedTextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TextBoxMntNS = New System.Windows.Forms.MaskedTextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.NumericUpDownMD = New System.Windows.Forms.NumericUpDown()
        Me.LabelMD = New System.Windows.Forms.Label()
        Me.PictureBoxInd = New System.Windows.Forms.PictureBox()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.TimerDomeMove = New System.Windows.Forms.Timer(Me.components)
        Me.TimerUdpTimeout = New System.Windows.Forms.Timer(Me.components)
        Me.TimerTrack = New System.Windows.Forms.Timer(Me.components)
        Me.TimerMoveAGF = New System.Windows.Forms.Timer(Me.components)
        Me.TimerDomeMoveAGF = New System.Windows.Forms.Timer(Me.components)
        Me.TimerAGFwait = New System.Windows.Forms.Timer(Me.components)
        Me.TimerDSR = New System.Windows.Forms.Timer(Me.components)
        Me.TimerAGFdiag = New System.Windows.Forms.Timer(Me.components)
        Me.TimerAGFdebug = New System.Windows.Forms.Timer(Me.components)
        Me.SerialPort2 = New System.IO.Ports.SerialPort(Me.components)
        Me.SerialPort3 = New System.IO.Ports.SerialPort(Me.components)
        Me.SerialPortAGFdebug = New System.IO.Ports.SerialPort(Me.components)
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.StatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ParkDomeButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.ComboBoxDomePark = New System.Windows.Forms.ToolStripComboBox()
        Me.DurTimerParksDome = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.StopTrackingOnTimeout = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.InternalWebToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DomeControlToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DomesFilenameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DomeConfigurationSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.EditObservatoriesDomesFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenObservatoriesCustomeDomeFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReloadCurrentObservatoryDomeFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResetDomesFileToDefaultToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.OpenObservatoriesDomeFileLocationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ControlToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SendDomeINITCommandToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CalibrateDomeToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DomeControllerEmulatorModeOnOffToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.UseLocalhostToLocateDomeControllerEmulatorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UseRemoteNetworkToLocateDomeControllerEmulatorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.UseNetworkMaskBelowToLocateDomeControllerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripTextBoxMask = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.UseIPAddressBelowForDomeControllerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripTextBoxIP = New System.Windows.Forms.ToolStripTextBox()
        Me.AGFcontrol = New System.Windows.Forms.ToolStripMenuItem()
        Me.InitializeAGFDomeController = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetDomePositionFromDomeControllerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetAGFExtendedStatus = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.GetDomeWheelBias = New System.Windows.Forms.ToolStripMenuItem()
        Me.SetDomeWheelBias = New System.Windows.Forms.ToolStripMenuItem()
        Me.TextBoxDomeWheelBias = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.ButtonAGFencoder = New System.Windows.Forms.ToolStripMenuItem()
        Me.AGFdomeEmulatorMode = New System.Windows.Forms.ToolStripMenuItem()
        Me.StartComDiag = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.DebugAGF = New System.Windows.Forms.ToolStripMenuItem()
        Me.ComboBoxAGFdebugCom = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AGFip = New System.Windows.Forms.ToolStripTextBox()
        Me.ComboBoxAGFtimeout = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.ManualDSRSerialPortToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ComboboxAGFdsrCom = New System.Windows.Forms.ToolStripComboBox()
        Me.ButtonEWSwitchDoesCP3MeridianDelay = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CommandsSentResponseToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.LastStatusReceivedToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusLineFullTextToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClearStatusLineToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.NoDupStatusEntries = New System.Windows.Forms.ToolStripMenuItem()
        Me.DebugLogging = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DomeControllerHelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DomeControllerVersionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.DomeControllerWebPageToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.VersionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FullStatusLineToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ControlToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DomeControllerWebPageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SentINITCommandToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CommandLogsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CommandsSentResponseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LastCommandSentToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.LastCommandReceivedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LastStatusReceivedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClearLastStatusToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator()
        Me.GroupBox1.SuspendLayout()
        CType(Me.TrackBarScope, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.TrackBarDome, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBarDomePos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxDome, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBoxTrack.SuspendLayout()
        CType(Me.NumericUpDownTrack, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownSyncDeg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.NumericUpDownMD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxInd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 20000
        Me.ToolTip1.InitialDelay = 300
        Me.ToolTip1.ReshowDelay = 100
        '
        'ButtonClose
        '
        Me.ButtonClose.Location = New System.Drawing.Point(585, 482)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(75, 23)
        Me.ButtonClose.TabIndex = 6
        Me.ButtonClose.Text = "Close"
        Me.ToolTip1.SetToolTip(Me.ButtonClose, "Hide the dome window (connections stay open)")
        Me.ButtonClose.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ButtonGetAz)
        Me.GroupBox1.Controls.Add(Me.LabelTmount)
        Me.GroupBox1.Controls.Add(Me.LabelMaz)
        Me.GroupBox1.Controls.Add(Me.TrackBarScope)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 30)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(320, 100)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Mount azimuth"
        '
        'ButtonGetAz
        '
        Me.ButtonGetAz.Enabled = False
        Me.ButtonGetAz.Location = New System.Drawing.Point(8, 18)
        Me.ButtonGetAz.Name = "ButtonGetAz"
        Me.ButtonGetAz.Size = New System.Drawing.Size(100, 23)
        Me.ButtonGetAz.TabIndex = 0
        Me.ButtonGetAz.Text = "Get Mount Az"
        Me.ToolTip1.SetToolTip(Me.ButtonGetAz, "Read the azimuth from the mount")
        Me.ButtonGetAz.UseVisualStyleBackColor = True
        '
        'LabelTmount
        '
        Me.LabelTmount.AutoSize = True
        Me.LabelTmount.Location = New System.Drawing.Point(116, 23)
        Me.LabelTmount.Name = "LabelTmount"
        Me.LabelTmount.Size = New System.Drawing.Size(62, 13)
        Me.LabelTmount.TabIndex = 1
        Me.LabelTmount.Text = "Mount Az = "
        '
        'LabelMaz
        '
        Me.LabelMaz.AutoSize = True
        Me.LabelMaz.Location = New System.Drawing.Point(280, 23)
        Me.LabelMaz.Name = "LabelMaz"
        Me.LabelMaz.Size = New System.Drawing.Size(25, 13)
        Me.LabelMaz.TabIndex = 2
        Me.LabelMaz.Text = "000"
        Me.ToolTip1.SetToolTip(Me.LabelMaz, "Mount azimuth")
        '
        'TrackBarScope
        '
        Me.TrackBarScope.LargeChange = 10
        Me.TrackBarScope.Location = New System.Drawing.Point(6, 46)
        Me.TrackBarScope.Maximum = 359
        Me.TrackBarScope.Name = "TrackBarScope"
        Me.TrackBarScope.Size = New System.Drawing.Size(308, 45)
        Me.TrackBarScope.TabIndex = 3
        Me.TrackBarScope.TickFrequency = 15
        Me.ToolTip1.SetToolTip(Me.TrackBarScope, "Mount azimuth")
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.LabelTmove)
        Me.GroupBox3.Controls.Add(Me.TrackBarDome)
        Me.GroupBox3.Controls.Add(Me.LabelTdome)
        Me.GroupBox3.Controls.Add(Me.LabelDomeAz)
        Me.GroupBox3.Controls.Add(Me.TrackBarDomePos)
        Me.GroupBox3.Controls.Add(Me.ButtonDomeGoto)
        Me.GroupBox3.Controls.Add(Me.ButtonDomeStop)
        Me.GroupBox3.Controls.Add(Me.ButtonMoveCCW)
        Me.GroupBox3.Controls.Add(Me.ButtonMoveCW)
        Me.GroupBox3.Controls.Add(Me.ButtonDC)
        Me.GroupBox3.Controls.Add(Me.LabelCalc)
        Me.GroupBox3.Controls.Add(Me.ButtonMoveDomeToCalc)
        Me.GroupBox3.Controls.Add(Me.ButtonDomeSync)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.PictureBoxDome)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 136)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(320, 310)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Dome azimuth"
        '
        'LabelTmove
        '
        Me.LabelTmove.AutoSize = True
        Me.LabelTmove.Location = New System.Drawing.Point(8, 18)
        Me.LabelTmove.Name = "LabelTmove"
        Me.LabelTmove.Size = New System.Drawing.Size(66, 13)
        Me.LabelTmove.TabIndex = 0
        Me.LabelTmove.Text = "Dome goto Az"
        '
        'TrackBarDome
        '
        Me.TrackBarDome.LargeChange = 10
        Me.TrackBarDome.Location = New System.Drawing.Point(6, 34)
        Me.TrackBarDome.Maximum = 359
        Me.TrackBarDome.Name = "TrackBarDome"
        Me.TrackBarDome.Size = New System.Drawing.Size(308, 45)
        Me.TrackBarDome.TabIndex = 1
        Me.TrackBarDome.TickFrequency = 15
        Me.ToolTip1.SetToolTip(Me.TrackBarDome, "Azimuth to move the dome to")
        '
        'LabelTdome
        '
        Me.LabelTdome.AutoSize = True
        Me.LabelTdome.Location = New System.Drawing.Point(8, 82)
        Me.LabelTdome.Name = "LabelTdome"
        Me.LabelTdome.Size = New System.Drawing.Size(66, 13)
        Me.LabelTdome.TabIndex = 2
        Me.LabelTdome.Text = "Current Az = "
        '
        'LabelDomeAz
        '
        Me.LabelDomeAz.AutoSize = True
        Me.LabelDomeAz.Location = New System.Drawing.Point(280, 82)
        Me.LabelDomeAz.Name = "LabelDomeAz"
        Me.LabelDomeAz.Size = New System.Drawing.Size(25, 13)
        Me.LabelDomeAz.TabIndex = 3
        Me.LabelDomeAz.Text = "000"
        Me.ToolTip1.SetToolTip(Me.LabelDomeAz, "Current dome azimuth")
        '
        'TrackBarDomePos
        '
        Me.TrackBarDomePos.LargeChange = 10
        Me.TrackBarDomePos.Location = New System.Drawing.Point(6, 98)
        Me.TrackBarDomePos.Maximum = 359
        Me.TrackBarDomePos.Name = "TrackBarDomePos"
        Me.TrackBarDomePos.Size = New System.Drawing.Size(308, 45)
        Me.TrackBarDomePos.TabIndex = 4
        Me.TrackBarDomePos.TickFrequency = 15
        Me.ToolTip1.SetToolTip(Me.TrackBarDomePos, "Current dome azimuth")
        '
        'ButtonDomeGoto
        '
        Me.ButtonDomeGoto.Enabled = False
        Me.ButtonDomeGoto.Location = New System.Drawing.Point(8, 148)
        Me.ButtonDomeGoto.Name = "ButtonDomeGoto"
        Me.ButtonDomeGoto.Size = New System.Drawing.Size(70, 23)
        Me.ButtonDomeGoto.TabIndex = 5
        Me.ButtonDomeGoto.Text = "Goto"
        Me.ToolTip1.SetToolTip(Me.ButtonDomeGoto, "Move the dome to the goto azimuth")
        Me.ButtonDomeGoto.UseVisualStyleBackColor = True
        '
        'ButtonDomeStop
        '
        Me.ButtonDomeStop.Enabled = False
        Me.ButtonDomeStop.Location = New System.Drawing.Point(84, 148)
        Me.ButtonDomeStop.Name = "ButtonDomeStop"
        Me.ButtonDomeStop.Size = New System.Drawing.Size(70, 23)
        Me.ButtonDomeStop.TabIndex = 6
        Me.ButtonDomeStop.Text = "Stop"
        Me.ToolTip1.SetToolTip(Me.ButtonDomeStop, "Stop the dome")
        Me.ButtonDomeStop.UseVisualStyleBackColor = True
        '
        'ButtonMoveCCW
        '
        Me.ButtonMoveCCW.Enabled = False
        Me.ButtonMoveCCW.Location = New System.Drawing.Point(160, 148)
        Me.ButtonMoveCCW.Name = "ButtonMoveCCW"
        Me.ButtonMoveCCW.Size = New System.Drawing.Size(70, 23)
        Me.ButtonMoveCCW.TabIndex = 7
        Me.ButtonMoveCCW.Text = "< CCW"
        Me.ToolTip1.SetToolTip(Me.ButtonMoveCCW, "Hold to turn the dome counter clockwise")
        Me.ButtonMoveCCW.UseVisualStyleBackColor = True
        '
        'ButtonMoveCW
        '
        Me.ButtonMoveCW.Enabled = False
        Me.ButtonMoveCW.Location = New System.Drawing.Point(236, 148)
        Me.ButtonMoveCW.Name = "ButtonMoveCW"
        Me.ButtonMoveCW.Size = New System.Drawing.Size(70, 23)
        Me.ButtonMoveCW.TabIndex = 8
        Me.ButtonMoveCW.Text = "CW >"
        Me.ToolTip1.SetToolTip(Me.ButtonMoveCW, "Hold to turn the dome clockwise")
        Me.ButtonMoveCW.UseVisualStyleBackColor = True
        '
        'ButtonDC
        '
        Me.ButtonDC.Enabled = False
        Me.ButtonDC.Location = New System.Drawing.Point(8, 178)
        Me.ButtonDC.Name = "ButtonDC"
        Me.ButtonDC.Size = New System.Drawing.Size(70, 23)
        Me.ButtonDC.TabIndex = 9
        Me.ButtonDC.Text = "DC"
        Me.ToolTip1.SetToolTip(Me.ButtonDC, "Calculate the dome azimuth for the mount position")
        Me.ButtonDC.UseVisualStyleBackColor = True
        '
        'LabelCalc
        '
        Me.LabelCalc.AutoSize = True
        Me.LabelCalc.Location = New System.Drawing.Point(86, 183)
        Me.LabelCalc.Name = "LabelCalc"
        Me.LabelCalc.Size = New System.Drawing.Size(27, 13)
        Me.LabelCalc.TabIndex = 10
        Me.LabelCalc.Text = "N/A"
        Me.ToolTip1.SetToolTip(Me.LabelCalc, "Calculated dome azimuth")
        '
        'ButtonMoveDomeToCalc
        '
        Me.ButtonMoveDomeToCalc.Enabled = False
        Me.ButtonMoveDomeToCalc.Location = New System.Drawing.Point(130, 178)
        Me.ButtonMoveDomeToCalc.Name = "ButtonMoveDomeToCalc"
        Me.ButtonMoveDomeToCalc.Size = New System.Drawing.Size(100, 23)
        Me.ButtonMoveDomeToCalc.TabIndex = 11
        Me.ButtonMoveDomeToCalc.Text = "Move to calc"
        Me.ToolTip1.SetToolTip(Me.ButtonMoveDomeToCalc, "Move the dome to the calculated azimuth")
        Me.ButtonMoveDomeToCalc.UseVisualStyleBackColor = True
        '
        'ButtonDomeSync
        '
        Me.ButtonDomeSync.Enabled = False
        Me.ButtonDomeSync.Location = New System.Drawing.Point(236, 178)
        Me.ButtonDomeSync.Name = "ButtonDomeSync"
        Me.ButtonDomeSync.Size = New System.Drawing.Size(70, 23)
        Me.ButtonDomeSync.TabIndex = 12
        Me.ButtonDomeSync.Text = "Sync"
        Me.ToolTip1.SetToolTip(Me.ButtonDomeSync, "Calculate and move the dome to the mount position")
        Me.ButtonDomeSync.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(153, 210)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(15, 13)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "N"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(198, 250)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(14, 13)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "E"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(153, 290)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(14, 13)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "S"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(110, 250)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(18, 13)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "W"
        '
        'PictureBoxDome
        '
        Me.PictureBoxDome.Location = New System.Drawing.Point(128, 224)
        Me.PictureBoxDome.Name = "PictureBoxDome"
        Me.PictureBoxDome.Size = New System.Drawing.Size(64, 64)
        Me.PictureBoxDome.TabIndex = 17
        Me.PictureBoxDome.TabStop = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(340, 30)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(320, 170)
        Me.TabControl1.TabIndex = 2
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.ButtonLocate)
        Me.TabPage1.Controls.Add(Me.LabelNet)
        Me.TabPage1.Controls.Add(Me.ButtonDomeConnect)
        Me.TabPage1.Controls.Add(Me.LabelRemoteIP)
        Me.TabPage1.Controls.Add(Me.ButtonDomeStatus)
        Me.TabPage1.Controls.Add(Me.ButtonDomeGet)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(312, 144)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "NCO"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'ButtonLocate
        '
        Me.ButtonLocate.Location = New System.Drawing.Point(8, 10)
        Me.ButtonLocate.Name = "ButtonLocate"
        Me.ButtonLocate.Size = New System.Drawing.Size(90, 23)
        Me.ButtonLocate.TabIndex = 0
        Me.ButtonLocate.Text = "Locate"
        Me.ToolTip1.SetToolTip(Me.ButtonLocate, "Locate the dome controller on the network (UDP)")
        Me.ButtonLocate.UseVisualStyleBackColor = True
        '
        'LabelNet
        '
        Me.LabelNet.AutoSize = True
        Me.LabelNet.Location = New System.Drawing.Point(106, 15)
        Me.LabelNet.Name = "LabelNet"
        Me.LabelNet.Size = New System.Drawing.Size(0, 13)
        Me.LabelNet.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.LabelNet, "Network used to locate the dome controller")
        '
        'ButtonDomeConnect
        '
        Me.ButtonDomeConnect.Enabled = False
        Me.ButtonDomeConnect.Location = New System.Drawing.Point(8, 40)
        Me.ButtonDomeConnect.Name = "ButtonDomeConnect"
        Me.ButtonDomeConnect.Size = New System.Drawing.Size(90, 23)
        Me.ButtonDomeConnect.TabIndex = 2
        Me.ButtonDomeConnect.Text = "Connect"
        Me.ToolTip1.SetToolTip(Me.ButtonDomeConnect, "Connect to / disconnect from the dome controller")
        Me.ButtonDomeConnect.UseVisualStyleBackColor = True
        '
        'LabelRemoteIP
        '
        Me.LabelRemoteIP.AutoSize = True
        Me.LabelRemoteIP.Location = New System.Drawing.Point(106, 45)
        Me.LabelRemoteIP.Name = "LabelRemoteIP"
        Me.LabelRemoteIP.Size = New System.Drawing.Size(0, 13)
        Me.LabelRemoteIP.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.LabelRemoteIP, "Dome controller IP address")
        '
        'ButtonDomeStatus
        '
        Me.ButtonDomeStatus.Enabled = False
        Me.ButtonDomeStatus.Location = New System.Drawing.Point(8, 70)
        Me.ButtonDomeStatus.Name = "ButtonDomeStatus"
        Me.ButtonDomeStatus.Size = New System.Drawing.Size(90, 23)
        Me.ButtonDomeStatus.TabIndex = 4
        Me.ButtonDomeStatus.Text = "Status"
        Me.ToolTip1.SetToolTip(Me.ButtonDomeStatus, "Get the dome controller status")
        Me.ButtonDomeStatus.UseVisualStyleBackColor = True
        '
        'ButtonDomeGet
        '
        Me.ButtonDomeGet.Enabled = False
        Me.ButtonDomeGet.Location = New System.Drawing.Point(104, 70)
        Me.ButtonDomeGet.Name = "ButtonDomeGet"
        Me.ButtonDomeGet.Size = New System.Drawing.Size(90, 23)
        Me.ButtonDomeGet.TabIndex = 5
        Me.ButtonDomeGet.Text = "Get Dome Az"
        Me.ToolTip1.SetToolTip(Me.ButtonDomeGet, "Get the dome azimuth from the controller")
        Me.ButtonDomeGet.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.ComboBoxAGF)
        Me.TabPage2.Controls.Add(Me.ButtonAGFconnect)
        Me.TabPage2.Controls.Add(Me.Label10)
        Me.TabPage2.Controls.Add(Me.MaskedTextBoxDegSec)
        Me.TabPage2.Controls.Add(Me.ButtonSetDomeAGF)
        Me.TabPage2.Controls.Add(Me.ButtonSetPosAGF)
        Me.TabPage2.Controls.Add(Me.ButtonSetCalcAGF)
        Me.TabPage2.Controls.Add(Me.ConnectDSRport)
        Me.TabPage2.Controls.Add(Me.LabelDsr)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(312, 144)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "AGF"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'ComboBoxAGF
        '
        Me.ComboBoxAGF.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxAGF.FormattingEnabled = True
        Me.ComboBoxAGF.Location = New System.Drawing.Point(8, 11)
        Me.ComboBoxAGF.Name = "ComboBoxAGF"
        Me.ComboBoxAGF.Size = New System.Drawing.Size(196, 21)
        Me.ComboBoxAGF.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.ComboBoxAGF, "Serial port of the AGF dome controller, or Network")
        '
        'ButtonAGFconnect
        '
        Me.ButtonAGFconnect.Location = New System.Drawing.Point(212, 10)
        Me.ButtonAGFconnect.Name = "ButtonAGFconnect"
        Me.ButtonAGFconnect.Size = New System.Drawing.Size(90, 23)
        Me.ButtonAGFconnect.TabIndex = 1
        Me.ButtonAGFconnect.Text = "Connect"
        Me.ToolTip1.SetToolTip(Me.ButtonAGFconnect, "Connect to / disconnect from the AGF dome controller")
        Me.ButtonAGFconnect.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(8, 45)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(83, 13)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "Move deg. / sec."
        '
        'MaskedTextBoxDegSec
        '
        Me.MaskedTextBoxDegSec.Location = New System.Drawing.Point(112, 42)
        Me.MaskedTextBoxDegSec.Mask = "0.00"
        Me.MaskedTextBoxDegSec.Name = "MaskedTextBoxDegSec"
        Me.MaskedTextBoxDegSec.Size = New System.Drawing.Size(40, 20)
        Me.MaskedTextBoxDegSec.TabIndex = 3
        Me.MaskedTextBoxDegSec.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.ToolTip1.SetToolTip(Me.MaskedTextBoxDegSec, "AGF dome rotation rate in degrees per second")
        '
        'ButtonSetDomeAGF
        '
        Me.ButtonSetDomeAGF.Location = New System.Drawing.Point(8, 72)
        Me.ButtonSetDomeAGF.Name = "ButtonSetDomeAGF"
        Me.ButtonSetDomeAGF.Size = New System.Drawing.Size(94, 23)
        Me.ButtonSetDomeAGF.TabIndex = 4
        Me.ButtonSetDomeAGF.Text = "Set to goto Az"
        Me.ToolTip1.SetToolTip(Me.ButtonSetDomeAGF, "Set the dome position to the goto azimuth slider")
        Me.ButtonSetDomeAGF.UseVisualStyleBackColor = True
        '
        'ButtonSetPosAGF
        '
        Me.ButtonSetPosAGF.Location = New System.Drawing.Point(108, 72)
        Me.ButtonSetPosAGF.Name = "ButtonSetPosAGF"
        Me.ButtonSetPosAGF.Size = New System.Drawing.Size(94, 23)
        Me.ButtonSetPosAGF.TabIndex = 5
        Me.ButtonSetPosAGF.Text = "Set to mount Az"
        Me.ToolTip1.SetToolTip(Me.ButtonSetPosAGF, "Set the dome position to the mount azimuth")
        Me.ButtonSetPosAGF.UseVisualStyleBackColor = True
        '
        'ButtonSetCalcAGF
        '
        Me.ButtonSetCalcAGF.Location = New System.Drawing.Point(208, 72)
        Me.ButtonSetCalcAGF.Name = "ButtonSetCalcAGF"
        Me.ButtonSetCalcAGF.Size = New System.Drawing.Size(94, 23)
        Me.ButtonSetCalcAGF.TabIndex = 6
        Me.ButtonSetCalcAGF.Text = "Set to calc Az"
        Me.ToolTip1.SetToolTip(Me.ButtonSetCalcAGF, "Set the dome position to the calculated azimuth")
        Me.ButtonSetCalcAGF.UseVisualStyleBackColor = True
        '
        'ConnectDSRport
        '
        Me.ConnectDSRport.AutoSize = True
        Me.ConnectDSRport.Location = New System.Drawing.Point(8, 106)
        Me.ConnectDSRport.Name = "ConnectDSRport"
        Me.ConnectDSRport.Size = New System.Drawing.Size(112, 17)
        Me.ConnectDSRport.TabIndex = 7
        Me.ConnectDSRport.Text = "DSR switch port"
        Me.ToolTip1.SetToolTip(Me.ConnectDSRport, "Monitor the DSR switch box on the port chosen in the AGF control menu")
        Me.ConnectDSRport.UseVisualStyleBackColor = True
        '
        'LabelDsr
        '
        Me.LabelDsr.AutoSize = True
        Me.LabelDsr.Location = New System.Drawing.Point(130, 107)
        Me.LabelDsr.Name = "LabelDsr"
        Me.LabelDsr.Size = New System.Drawing.Size(0, 13)
        Me.LabelDsr.TabIndex = 8
        '
        'GroupBoxTrack
        '
        Me.GroupBoxTrack.Controls.Add(Me.CheckBoxTrack)
        Me.GroupBoxTrack.Controls.Add(Me.Label14)
        Me.GroupBoxTrack.Controls.Add(Me.NumericUpDownTrack)
        Me.GroupBoxTrack.Controls.Add(Me.Label15)
        Me.GroupBoxTrack.Controls.Add(Me.NumericUpDownSyncDeg)
        Me.GroupBoxTrack.Location = New System.Drawing.Point(340, 206)
        Me.GroupBoxTrack.Name = "GroupBoxTrack"
        Me.GroupBoxTrack.Size = New System.Drawing.Size(320, 76)
        Me.GroupBoxTrack.TabIndex = 3
        Me.GroupBoxTrack.TabStop = False
        Me.GroupBoxTrack.Text = "Dome tracking"
        '
        'CheckBoxTrack
        '
        Me.CheckBoxTrack.AutoSize = True
        Me.CheckBoxTrack.Enabled = False
        Me.CheckBoxTrack.Location = New System.Drawing.Point(8, 20)
        Me.CheckBoxTrack.Name = "CheckBoxTrack"
        Me.CheckBoxTrack.Size = New System.Drawing.Size(95, 17)
        Me.CheckBoxTrack.TabIndex = 0
        Me.CheckBoxTrack.Text = "Track the mount"
        Me.ToolTip1.SetToolTip(Me.CheckBoxTrack, "Move the dome with the mount")
        Me.CheckBoxTrack.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(8, 48)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(64, 13)
        Me.Label14.TabIndex = 1
        Me.Label14.Text = "Update (sec)"
        '
        'NumericUpDownTrack
        '
        Me.NumericUpDownTrack.Location = New System.Drawing.Point(90, 46)
        Me.NumericUpDownTrack.Maximum = New Decimal(New Integer() {600, 0, 0, 0})
        Me.NumericUpDownTrack.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownTrack.Name = "NumericUpDownTrack"
        Me.NumericUpDownTrack.Size = New System.Drawing.Size(50, 20)
        Me.NumericUpDownTrack.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.NumericUpDownTrack, "Seconds between dome tracking updates")
        Me.NumericUpDownTrack.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(160, 48)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(74, 13)
        Me.Label15.TabIndex = 3
        Me.Label15.Text = "Move at (deg)"
        '
        'NumericUpDownSyncDeg
        '
        Me.NumericUpDownSyncDeg.Location = New System.Drawing.Point(250, 46)
        Me.NumericUpDownSyncDeg.Maximum = New Decimal(New Integer() {90, 0, 0, 0})
        Me.NumericUpDownSyncDeg.Name = "NumericUpDownSyncDeg"
        Me.NumericUpDownSyncDeg.Size = New System.Drawing.Size(50, 20)
        Me.NumericUpDownSyncDeg.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.NumericUpDownSyncDeg, "Move the dome only when it is off by at least this many degrees")
        Me.NumericUpDownSyncDeg.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.ComboBoxDomes)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.TextBoxDomeRadius)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.TextBoxOTA)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.TextBoxOTAEW)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.TextBoxUpDown)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.TextBoxMntNS)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.NumericUpDownMD)
        Me.GroupBox2.Controls.Add(Me.LabelMD)
        Me.GroupBox2.Location = New System.Drawing.Point(340, 288)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(320, 186)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Dome configuration"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(8, 22)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(35, 13)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Dome"
        '
        'ComboBoxDomes
        '
        Me.ComboBoxDomes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxDomes.FormattingEnabled = True
        Me.ComboBoxDomes.Location = New System.Drawing.Point(56, 19)
        Me.ComboBoxDomes.Name = "ComboBoxDomes"
        Me.ComboBoxDomes.Size = New System.Drawing.Size(254, 21)
        Me.ComboBoxDomes.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.ComboBoxDomes, "Dome from the domes file")
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 52)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(62, 13)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Radius (cm)"
        '
        'TextBoxDomeRadius
        '
        Me.TextBoxDomeRadius.Location = New System.Drawing.Point(124, 49)
        Me.TextBoxDomeRadius.Name = "TextBoxDomeRadius"
        Me.TextBoxDomeRadius.Size = New System.Drawing.Size(50, 20)
        Me.TextBoxDomeRadius.TabIndex = 3
        Me.TextBoxDomeRadius.Text = "0"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(190, 52)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(78, 13)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "Offsets in mm"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 78)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(86, 13)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "OTA offset RA"
        '
        'TextBoxOTA
        '
        Me.TextBoxOTA.Location = New System.Drawing.Point(124, 75)
        Me.TextBoxOTA.Name = "TextBoxOTA"
        Me.TextBoxOTA.Size = New System.Drawing.Size(50, 20)
        Me.TextBoxOTA.TabIndex = 6
        Me.TextBoxOTA.Text = "0"
        Me.ToolTip1.SetToolTip(Me.TextBoxOTA, "OTA offset from the RA axis centre")
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(8, 104)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(100, 13)
        Me.Label11.TabIndex = 7
        Me.Label11.Text = "OTA offset E- W+"
        '
        'TextBoxOTAEW
        '
        Me.TextBoxOTAEW.Location = New System.Drawing.Point(124, 101)
        Me.TextBoxOTAEW.Name = "TextBoxOTAEW"
        Me.TextBoxOTAEW.Size = New System.Drawing.Size(50, 20)
        Me.TextBoxOTAEW.TabIndex = 8
        Me.TextBoxOTAEW.Text = "0"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(8, 130)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(70, 13)
        Me.Label13.TabIndex = 9
        Me.Label13.Text = "Mount height"
        '
        'TextBoxUpDown
        '
        Me.TextBoxUpDown.Location = New System.Drawing.Point(124, 127)
        Me.TextBoxUpDown.Name = "TextBoxUpDown"
        Me.TextBoxUpDown.Size = New System.Drawing.Size(50, 20)
        Me.TextBoxUpDown.TabIndex = 10
        Me.TextBoxUpDown.Text = "0"
        Me.ToolTip1.SetToolTip(Me.TextBoxUpDown, "Mount offset up from the dome centre")
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(8, 156)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(104, 13)
        Me.Label17.TabIndex = 11
        Me.Label17.Text = "Mount offset N+ S-"
        '
        'TextBoxMntNS
        '
        Me.TextBoxMntNS.Location = New System.Drawing.Point(124, 153)
        Me.TextBoxMntNS.Name = "TextBoxMntNS"
        Me.TextBoxMntNS.Size = New System.Drawing.Size(50, 20)
        Me.TextBoxMntNS.TabIndex = 12
        Me.TextBoxMntNS.Text = "0"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(190, 78)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(80, 13)
        Me.Label16.TabIndex = 13
        Me.Label16.Text = "Meridian delay"
        '
        'NumericUpDownMD
        '
        Me.NumericUpDownMD.Location = New System.Drawing.Point(190, 101)
        Me.NumericUpDownMD.Maximum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumericUpDownMD.Minimum = New Decimal(New Integer() {2, 0, 0, -2147483648})
        Me.NumericUpDownMD.Name = "NumericUpDownMD"
        Me.NumericUpDownMD.Size = New System.Drawing.Size(40, 20)
        Me.NumericUpDownMD.TabIndex = 14
        Me.ToolTip1.SetToolTip(Me.NumericUpDownMD, "Dome offset in hours (15° steps), East - / West +")
        '
        'LabelMD
        '
        Me.LabelMD.AutoSize = True
        Me.LabelMD.Location = New System.Drawing.Point(238, 104)
        Me.LabelMD.Name = "LabelMD"
        Me.LabelMD.Size = New System.Drawing.Size(33, 13)
        Me.LabelMD.TabIndex = 15
        Me.LabelMD.Text = "None"
        '
        'PictureBoxInd
        '
        Me.PictureBoxInd.Location = New System.Drawing.Point(560, 486)
        Me.PictureBoxInd.Name = "PictureBoxInd"
        Me.PictureBoxInd.Size = New System.Drawing.Size(16, 16)
        Me.PictureBoxInd.TabIndex = 5
        Me.PictureBoxInd.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBoxInd, "Dome controller connected")
        Me.PictureBoxInd.Visible = False
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(64, 64)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'ImageList2
        '
        Me.ImageList2.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList2.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = ""
        '
        'TimerDomeMove
        '
        Me.TimerDomeMove.Interval = 1000
        '
        'TimerUdpTimeout
        '
        Me.TimerUdpTimeout.Interval = 5000
        '
        'TimerTrack
        '
        Me.TimerTrack.Interval = 5000
        '
        'TimerMoveAGF
        '
        Me.TimerMoveAGF.Interval = 1000
        '
        'TimerDomeMoveAGF
        '
        Me.TimerDomeMoveAGF.Interval = 250
        '
        'TimerAGFwait
        '
        Me.TimerAGFwait.Interval = 10000
        '
        'TimerDSR
        '
        Me.TimerDSR.Interval = 250
        '
        'TimerAGFdiag
        '
        Me.TimerAGFdiag.Interval = 5000
        '
        'TimerAGFdebug
        '
        Me.TimerAGFdebug.Interval = 250
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabel})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 514)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(672, 22)
        Me.StatusStrip1.TabIndex = 7
        '
        'StatusLabel
        '
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(657, 17)
        Me.StatusLabel.Spring = True
        Me.StatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.StatusLabel.ToolTipText = "Click for the full text, right click to clear"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.DomeControlToolStripMenuItem, Me.ControlToolStripMenuItem1, Me.AGFcontrol, Me.ShowToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(672, 24)
        Me.MenuStrip1.TabIndex = 8
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ParkDomeButton, Me.ComboBoxDomePark, Me.DurTimerParksDome, Me.ToolStripSeparator1, Me.StopTrackingOnTimeout, Me.ToolStripSeparator2, Me.InternalWebToolStripMenuItem})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(50, 20)
        Me.ToolStripMenuItem1.Text = "Dome"
        '
        'ParkDomeButton
        '
        Me.ParkDomeButton.Name = "ParkDomeButton"
        Me.ParkDomeButton.Size = New System.Drawing.Size(300, 22)
        Me.ParkDomeButton.Text = "Park dome (position below)"
        '
        'ComboBoxDomePark
        '
        Me.ComboBoxDomePark.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxDomePark.Items.AddRange(New Object() {"000 North", "090 East", "180 South", "270 West"})
        Me.ComboBoxDomePark.Name = "ComboBoxDomePark"
        Me.ComboBoxDomePark.Size = New System.Drawing.Size(121, 23)
        Me.ComboBoxDomePark.ToolTipText = "Dome park position"
        '
        'DurTimerParksDome
        '
        Me.DurTimerParksDome.Name = "DurTimerParksDome"
        Me.DurTimerParksDome.Size = New System.Drawing.Size(300, 22)
        Me.DurTimerParksDome.Text = "Stop timers park the dome"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(297, 6)
        '
        'StopTrackingOnTimeout
        '
        Me.StopTrackingOnTimeout.Name = "StopTrackingOnTimeout"
        Me.StopTrackingOnTimeout.Size = New System.Drawing.Size(300, 22)
        Me.StopTrackingOnTimeout.Text = "Stop dome tracking on timeout or error"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(297, 6)
        '
        'InternalWebToolStripMenuItem
        '
        Me.InternalWebToolStripMenuItem.Name = "InternalWebToolStripMenuItem"
        Me.InternalWebToolStripMenuItem.Size = New System.Drawing.Size(300, 22)
        Me.InternalWebToolStripMenuItem.Text = "Show web pages in the internal browser"
        '
        'DomeControlToolStripMenuItem
        '
        Me.DomeControlToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DomesFilenameToolStripMenuItem, Me.DomeConfigurationSettingsToolStripMenuItem, Me.ToolStripSeparator3, Me.EditObservatoriesDomesFileToolStripMenuItem, Me.OpenObservatoriesCustomeDomeFileToolStripMenuItem, Me.ReloadCurrentObservatoryDomeFileToolStripMenuItem, Me.ResetDomesFileToDefaultToolStripMenuItem, Me.ToolStripSeparator4, Me.OpenObservatoriesDomeFileLocationToolStripMenuItem})
        Me.DomeControlToolStripMenuItem.Name = "DomeControlToolStripMenuItem"
        Me.DomeControlToolStripMenuItem.Size = New System.Drawing.Size(76, 20)
        Me.DomeControlToolStripMenuItem.Text = "Domes file"
        '
        'DomesFilenameToolStripMenuItem
        '
        Me.DomesFilenameToolStripMenuItem.Name = "DomesFilenameToolStripMenuItem"
        Me.DomesFilenameToolStripMenuItem.Size = New System.Drawing.Size(280, 22)
        Me.DomesFilenameToolStripMenuItem.Text = "Show domes file name"
        '
        'DomeConfigurationSettingsToolStripMenuItem
        '
        Me.DomeConfigurationSettingsToolStripMenuItem.Name = "DomeConfigurationSettingsToolStripMenuItem"
        Me.DomeConfigurationSettingsToolStripMenuItem.Size = New System.Drawing.Size(280, 22)
        Me.DomeConfigurationSettingsToolStripMenuItem.Text = "Show current dome configuration"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(277, 6)
        '
        'EditObservatoriesDomesFileToolStripMenuItem
        '
        Me.EditObservatoriesDomesFileToolStripMenuItem.Name = "EditObservatoriesDomesFileToolStripMenuItem"
        Me.EditObservatoriesDomesFileToolStripMenuItem.Size = New System.Drawing.Size(280, 22)
        Me.EditObservatoriesDomesFileToolStripMenuItem.Text = "Edit domes file..."
        '
        'OpenObservatoriesCustomeDomeFileToolStripMenuItem
        '
        Me.OpenObservatoriesCustomeDomeFileToolStripMenuItem.Name = "OpenObservatoriesCustomeDomeFileToolStripMenuItem"
        Me.OpenObservatoriesCustomeDomeFileToolStripMenuItem.Size = New System.Drawing.Size(280, 22)
        Me.OpenObservatoriesCustomeDomeFileToolStripMenuItem.Text = "Open custom domes file..."
        '
        'ReloadCurrentObservatoryDomeFileToolStripMenuItem
        '
        Me.ReloadCurrentObservatoryDomeFileToolStripMenuItem.Name = "ReloadCurrentObservatoryDomeFileToolStripMenuItem"
        Me.ReloadCurrentObservatoryDomeFileToolStripMenuItem.Size = New System.Drawing.Size(280, 22)
        Me.ReloadCurrentObservatoryDomeFileToolStripMenuItem.Text = "Reload current domes file"
        '
        'ResetDomesFileToDefaultToolStripMenuItem
        '
        Me.ResetDomesFileToDefaultToolStripMenuItem.Name = "ResetDomesFileToDefaultToolStripMenuItem"
        Me.ResetDomesFileToDefaultToolStripMenuItem.Size = New System.Drawing.Size(280, 22)
        Me.ResetDomesFileToDefaultToolStripMenuItem.Text = "Reset to the default domes file"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(277, 6)
        '
        'OpenObservatoriesDomeFileLocationToolStripMenuItem
        '
        Me.OpenObservatoriesDomeFileLocationToolStripMenuItem.Name = "OpenObservatoriesDomeFileLocationToolStripMenuItem"
        Me.OpenObservatoriesDomeFileLocationToolStripMenuItem.Size = New System.Drawing.Size(280, 22)
        Me.OpenObservatoriesDomeFileLocationToolStripMenuItem.Text = "Open domes file folder"
        '
        'ControlToolStripMenuItem1
        '
        Me.ControlToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SendDomeINITCommandToolStripMenuItem, Me.CalibrateDomeToolStripMenuItem1, Me.DomeControllerEmulatorModeOnOffToolStripMenuItem, Me.ToolStripSeparator5, Me.UseLocalhostToLocateDomeControllerEmulatorToolStripMenuItem, Me.UseRemoteNetworkToLocateDomeControllerEmulatorToolStripMenuItem, Me.ToolStripSeparator8, Me.UseNetworkMaskBelowToLocateDomeControllerToolStripMenuItem, Me.ToolStripTextBoxMask, Me.ToolStripSeparator9, Me.UseIPAddressBelowForDomeControllerToolStripMenuItem, Me.ToolStripTextBoxIP})
        Me.ControlToolStripMenuItem1.Name = "ControlToolStripMenuItem1"
        Me.ControlToolStripMenuItem1.Size = New System.Drawing.Size(86, 20)
        Me.ControlToolStripMenuItem1.Text = "NCO control"
        '
        'SendDomeINITCommandToolStripMenuItem
        '
        Me.SendDomeINITCommandToolStripMenuItem.Name = "SendDomeINITCommandToolStripMenuItem"
        Me.SendDomeINITCommandToolStripMenuItem.Size = New System.Drawing.Size(380, 22)
        Me.SendDomeINITCommandToolStripMenuItem.Text = "Send dome INIT command"
        '
        'CalibrateDomeToolStripMenuItem1
        '
        Me.CalibrateDomeToolStripMenuItem1.Name = "CalibrateDomeToolStripMenuItem1"
        Me.CalibrateDomeToolStripMenuItem1.Size = New System.Drawing.Size(380, 22)
        Me.CalibrateDomeToolStripMenuItem1.Text = "Calibrate dome (settings web page)..."
        '
        'DomeControllerEmulatorModeOnOffToolStripMenuItem
        '
        Me.DomeControllerEmulatorModeOnOffToolStripMenuItem.Name = "DomeControllerEmulatorModeOnOffToolStripMenuItem"
        Me.DomeControllerEmulatorModeOnOffToolStripMenuItem.Size = New System.Drawing.Size(380, 22)
        Me.DomeControllerEmulatorModeOnOffToolStripMenuItem.Text = "Dome controller emulator mode on/off"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(377, 6)
        '
        'UseLocalhostToLocateDomeControllerEmulatorToolStripMenuItem
        '
        Me.UseLocalhostToLocateDomeControllerEmulatorToolStripMenuItem.Name = "UseLocalhostToLocateDomeControllerEmulatorToolStripMenuItem"
        Me.UseLocalhostToLocateDomeControllerEmulatorToolStripMenuItem.Size = New System.Drawing.Size(380, 22)
        Me.UseLocalhostToLocateDomeControllerEmulatorToolStripMenuItem.Text = "Use localhost to locate the dome controller emulator"
        '
        'UseRemoteNetworkToLocateDomeControllerEmulatorToolStripMenuItem
        '
        Me.UseRemoteNetworkToLocateDomeControllerEmulatorToolStripMenuItem.Name = "UseRemoteNetworkToLocateDomeControllerEmulatorToolStripMenuItem"
        Me.UseRemoteNetworkToLocateDomeControllerEmulatorToolStripMenuItem.Size = New System.Drawing.Size(380, 22)
        Me.UseRemoteNetworkToLocateDomeControllerEmulatorToolStripMenuItem.Text = "Use remote network to locate the dome controller emulator"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(377, 6)
        '
        'UseNetworkMaskBelowToLocateDomeControllerToolStripMenuItem
        '
        Me.UseNetworkMaskBelowToLocateDomeControllerToolStripMenuItem.Name = "UseNetworkMaskBelowToLocateDomeControllerToolStripMenuItem"
        Me.UseNetworkMaskBelowToLocateDomeControllerToolStripMenuItem.Size = New System.Drawing.Size(380, 22)
        Me.UseNetworkMaskBelowToLocateDomeControllerToolStripMenuItem.Text = "Use network mask below to locate the dome controller"
        '
        'ToolStripTextBoxMask
        '
        Me.ToolStripTextBoxMask.Name = "ToolStripTextBoxMask"
        Me.ToolStripTextBoxMask.Size = New System.Drawing.Size(120, 23)
        Me.ToolStripTextBoxMask.ToolTipText = "Network mask, e.g. 192.168.0.255"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(377, 6)
        '
        'UseIPAddressBelowForDomeControllerToolStripMenuItem
        '
        Me.UseIPAddressBelowForDomeControllerToolStripMenuItem.Name = "UseIPAddressBelowForDomeControllerToolStripMenuItem"
        Me.UseIPAddressBelowForDomeControllerToolStripMenuItem.Size = New System.Drawing.Size(380, 22)
        Me.UseIPAddressBelowForDomeControllerToolStripMenuItem.Text = "Use IP address below for the dome controller"
        '
        'ToolStripTextBoxIP
        '
        Me.ToolStripTextBoxIP.Name = "ToolStripTextBoxIP"
        Me.ToolStripTextBoxIP.Size = New System.Drawing.Size(120, 23)
        Me.ToolStripTextBoxIP.ToolTipText = "Dome controller IP address"
        '
        'AGFcontrol
        '
        Me.AGFcontrol.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InitializeAGFDomeController, Me.GetDomePositionFromDomeControllerToolStripMenuItem, Me.GetAGFExtendedStatus, Me.ToolStripSeparator10, Me.GetDomeWheelBias, Me.SetDomeWheelBias, Me.TextBoxDomeWheelBias, Me.ToolStripSeparator11, Me.ButtonAGFencoder, Me.AGFdomeEmulatorMode, Me.StartComDiag, Me.ToolStripSeparator12, Me.DebugAGF, Me.ComboBoxAGFdebugCom, Me.ToolStripSeparator13, Me.ToolStripMenuItem2, Me.AGFip, Me.ComboBoxAGFtimeout, Me.ToolStripSeparator14, Me.ManualDSRSerialPortToolStripMenuItem, Me.ButtonEWSwitchDoesCP3MeridianDelay})
        Me.AGFcontrol.Name = "AGFcontrol"
        Me.AGFcontrol.Size = New System.Drawing.Size(84, 20)
        Me.AGFcontrol.Text = "AGF control"
        Me.AGFcontrol.Visible = False
        '
        'InitializeAGFDomeController
        '
        Me.InitializeAGFDomeController.Enabled = False
        Me.InitializeAGFDomeController.Name = "InitializeAGFDomeController"
        Me.InitializeAGFDomeController.Size = New System.Drawing.Size(330, 22)
        Me.InitializeAGFDomeController.Text = "Initialize AGF dome controller"
        '
        'GetDomePositionFromDomeControllerToolStripMenuItem
        '
        Me.GetDomePositionFromDomeControllerToolStripMenuItem.Enabled = False
        Me.GetDomePositionFromDomeControllerToolStripMenuItem.Name = "GetDomePositionFromDomeControllerToolStripMenuItem"
        Me.GetDomePositionFromDomeControllerToolStripMenuItem.Size = New System.Drawing.Size(330, 22)
        Me.GetDomePositionFromDomeControllerToolStripMenuItem.Text = "Get dome position from the dome controller"
        '
        'GetAGFExtendedStatus
        '
        Me.GetAGFExtendedStatus.Enabled = False
        Me.GetAGFExtendedStatus.Name = "GetAGFExtendedStatus"
        Me.GetAGFExtendedStatus.Size = New System.Drawing.Size(330, 22)
        Me.GetAGFExtendedStatus.Text = "Get extended status"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(327, 6)
        '
        'GetDomeWheelBias
        '
        Me.GetDomeWheelBias.Enabled = False
        Me.GetDomeWheelBias.Name = "GetDomeWheelBias"
        Me.GetDomeWheelBias.Size = New System.Drawing.Size(330, 22)
        Me.GetDomeWheelBias.Text = "Get dome wheel bias"
        '
        'SetDomeWheelBias
        '
        Me.SetDomeWheelBias.Enabled = False
        Me.SetDomeWheelBias.Name = "SetDomeWheelBias"
        Me.SetDomeWheelBias.Size = New System.Drawing.Size(330, 22)
        Me.SetDomeWheelBias.Text = "Set dome wheel bias to the value below"
        '
        'TextBoxDomeWheelBias
        '
        Me.TextBoxDomeWheelBias.Name = "TextBoxDomeWheelBias"
        Me.TextBoxDomeWheelBias.Size = New System.Drawing.Size(60, 23)
        Me.TextBoxDomeWheelBias.Text = "0"
        Me.TextBoxDomeWheelBias.ToolTipText = "Dome wheel bias"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(327, 6)
        '
        'ButtonAGFencoder
        '
        Me.ButtonAGFencoder.Name = "ButtonAGFencoder"
        Me.ButtonAGFencoder.Size = New System.Drawing.Size(330, 22)
        Me.ButtonAGFencoder.Text = "Move by encoder degrees"
        '
        'AGFdomeEmulatorMode
        '
        Me.AGFdomeEmulatorMode.Enabled = False
        Me.AGFdomeEmulatorMode.Name = "AGFdomeEmulatorMode"
        Me.AGFdomeEmulatorMode.Size = New System.Drawing.Size(330, 22)
        Me.AGFdomeEmulatorMode.Text = "AGF dome controller emulator mode"
        '
        'StartComDiag
        '
        Me.StartComDiag.Enabled = False
        Me.StartComDiag.Name = "StartComDiag"
        Me.StartComDiag.Size = New System.Drawing.Size(330, 22)
        Me.StartComDiag.Text = "Com diagnostics"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(327, 6)
        '
        'DebugAGF
        '
        Me.DebugAGF.Enabled = False
        Me.DebugAGF.Name = "DebugAGF"
        Me.DebugAGF.Size = New System.Drawing.Size(330, 22)
        Me.DebugAGF.Text = "Controller debug (to the port below)"
        '
        'ComboBoxAGFdebugCom
        '
        Me.ComboBoxAGFdebugCom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxAGFdebugCom.Name = "ComboBoxAGFdebugCom"
        Me.ComboBoxAGFdebugCom.Size = New System.Drawing.Size(160, 23)
        Me.ComboBoxAGFdebugCom.ToolTipText = "Controller debug serial port"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(327, 6)
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(330, 22)
        Me.ToolStripMenuItem2.Text = "Set AGF network IP address below"
        '
        'AGFip
        '
        Me.AGFip.Name = "AGFip"
        Me.AGFip.Size = New System.Drawing.Size(120, 23)
        Me.AGFip.ToolTipText = "AGF dome controller IP address"
        '
        'ComboBoxAGFtimeout
        '
        Me.ComboBoxAGFtimeout.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxAGFtimeout.Items.AddRange(New Object() {"1 sec", "2 sec", "3 sec", "4 sec", "5 sec", "6 sec", "7 sec", "8 sec", "9 sec", "10 sec"})
        Me.ComboBoxAGFtimeout.Name = "ComboBoxAGFtimeout"
        Me.ComboBoxAGFtimeout.Size = New System.Drawing.Size(120, 23)
        Me.ComboBoxAGFtimeout.ToolTipText = "AGF read timeout"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(327, 6)
        '
        'ManualDSRSerialPortToolStripMenuItem
        '
        Me.ManualDSRSerialPortToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ComboboxAGFdsrCom})
        Me.ManualDSRSerialPortToolStripMenuItem.Name = "ManualDSRSerialPortToolStripMenuItem"
        Me.ManualDSRSerialPortToolStripMenuItem.Size = New System.Drawing.Size(330, 22)
        Me.ManualDSRSerialPortToolStripMenuItem.Text = "DSR switch serial port"
        '
        'ComboboxAGFdsrCom
        '
        Me.ComboboxAGFdsrCom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboboxAGFdsrCom.Name = "ComboboxAGFdsrCom"
        Me.ComboboxAGFdsrCom.Size = New System.Drawing.Size(160, 23)
        Me.ComboboxAGFdsrCom.ToolTipText = "Serial port of the DSR switch box"
        '
        'ButtonEWSwitchDoesCP3MeridianDelay
        '
        Me.ButtonEWSwitchDoesCP3MeridianDelay.Name = "ButtonEWSwitchDoesCP3MeridianDelay"
        Me.ButtonEWSwitchDoesCP3MeridianDelay.Size = New System.Drawing.Size(330, 22)
        Me.ButtonEWSwitchDoesCP3MeridianDelay.Text = "E/W switch sets the CP3 meridian delay"
        '
        'ShowToolStripMenuItem
        '
        Me.ShowToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CommandsSentResponseToolStripMenuItem1, Me.LastStatusReceivedToolStripMenuItem1, Me.StatusLineFullTextToolStripMenuItem, Me.ClearStatusLineToolStripMenuItem, Me.ToolStripSeparator6, Me.NoDupStatusEntries, Me.DebugLogging})
        Me.ShowToolStripMenuItem.Name = "ShowToolStripMenuItem"
        Me.ShowToolStripMenuItem.Size = New System.Drawing.Size(48, 20)
        Me.ShowToolStripMenuItem.Text = "Show"
        '
        'CommandsSentResponseToolStripMenuItem1
        '
        Me.CommandsSentResponseToolStripMenuItem1.Name = "CommandsSentResponseToolStripMenuItem1"
        Me.CommandsSentResponseToolStripMenuItem1.Size = New System.Drawing.Size(280, 22)
        Me.CommandsSentResponseToolStripMenuItem1.Text = "Dome command log..."
        '
        'LastStatusReceivedToolStripMenuItem1
        '
        Me.LastStatusReceivedToolStripMenuItem1.Name = "LastStatusReceivedToolStripMenuItem1"
        Me.LastStatusReceivedToolStripMenuItem1.Size = New System.Drawing.Size(280, 22)
        Me.LastStatusReceivedToolStripMenuItem1.Text = "Last status received"
        '
        'StatusLineFullTextToolStripMenuItem
        '
        Me.StatusLineFullTextToolStripMenuItem.Name = "StatusLineFullTextToolStripMenuItem"
        Me.StatusLineFullTextToolStripMenuItem.Size = New System.Drawing.Size(280, 22)
        Me.StatusLineFullTextToolStripMenuItem.Text = "Status line full text..."
        '
        'ClearStatusLineToolStripMenuItem
        '
        Me.ClearStatusLineToolStripMenuItem.Name = "ClearStatusLineToolStripMenuItem"
        Me.ClearStatusLineToolStripMenuItem.Size = New System.Drawing.Size(280, 22)
        Me.ClearStatusLineToolStripMenuItem.Text = "Clear status line"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(277, 6)
        '
        'NoDupStatusEntries
        '
        Me.NoDupStatusEntries.Name = "NoDupStatusEntries"
        Me.NoDupStatusEntries.Size = New System.Drawing.Size(280, 22)
        Me.NoDupStatusEntries.Text = "No duplicate log entries"
        '
        'DebugLogging
        '
        Me.DebugLogging.Name = "DebugLogging"
        Me.DebugLogging.Size = New System.Drawing.Size(280, 22)
        Me.DebugLogging.Text = "Debug logging"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DomeControllerHelpToolStripMenuItem, Me.DomeControllerVersionToolStripMenuItem, Me.ToolStripSeparator7, Me.DomeControllerWebPageToolStripMenuItem1})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'DomeControllerHelpToolStripMenuItem
        '
        Me.DomeControllerHelpToolStripMenuItem.Name = "DomeControllerHelpToolStripMenuItem"
        Me.DomeControllerHelpToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.DomeControllerHelpToolStripMenuItem.Text = "Dome controller help..."
        '
        'DomeControllerVersionToolStripMenuItem
        '
        Me.DomeControllerVersionToolStripMenuItem.Name = "DomeControllerVersionToolStripMenuItem"
        Me.DomeControllerVersionToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.DomeControllerVersionToolStripMenuItem.Text = "Dome controller version"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(227, 6)
        '
        'DomeControllerWebPageToolStripMenuItem1
        '
        Me.DomeControllerWebPageToolStripMenuItem1.Name = "DomeControllerWebPageToolStripMenuItem1"
        Me.DomeControllerWebPageToolStripMenuItem1.Size = New System.Drawing.Size(230, 22)
        Me.DomeControllerWebPageToolStripMenuItem1.Text = "Dome controller web page..."
        '
        'Form_Dome
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(672, 536)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.GroupBoxTrack)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.PictureBoxInd)
        Me.Controls.Add(Me.ButtonClose)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.DataBindings.Add(New System.Windows.Forms.Binding("Location", Global.PrinoLia.My.MySettings.Default, "DomePos", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Location = Global.PrinoLia.My.MySettings.Default.DomePos
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Form_Dome"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Dome Control"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.TrackBarScope, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.TrackBarDome, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBarDomePos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxDome, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.GroupBoxTrack.ResumeLayout(False)
        Me.GroupBoxTrack.PerformLayout()
        CType(Me.NumericUpDownTrack, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownSyncDeg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.NumericUpDownMD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxInd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
