<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_FocusML
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_FocusML))
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ProgramToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.DualMotorController = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ServoControllerVersionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetTemperatureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CheckMotor1RunningToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CheckRunningForMotor2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SetREDLedBacklightValueToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetRedLedBacklight = New System.Windows.Forms.ToolStripMenuItem()
        Me.SetRedLedBacklight = New System.Windows.Forms.ToolStripMenuItem()
        Me.ComboBoxRedBacklight = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ShowCommandsSent = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClearLoggingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DualMotorControllerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripComboBoxCom = New System.Windows.Forms.ToolStripComboBox()
        Me.ButtonConnect = New System.Windows.Forms.Button()
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.ButtonFocusStop1 = New System.Windows.Forms.Button()
        Me.ComboBoxInc1 = New System.Windows.Forms.ComboBox()
        Me.LabelZeroInOut1 = New System.Windows.Forms.Label()
        Me.ButtonIn1 = New System.Windows.Forms.Button()
        Me.ButtonOut1 = New System.Windows.Forms.Button()
        Me.TextBoxIOcount1 = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.TextBoxNewPos1 = New System.Windows.Forms.MaskedTextBox()
        Me.ButtonMoveNewPos1 = New System.Windows.Forms.Button()
        Me.ButtonSetNewPos1 = New System.Windows.Forms.Button()
        Me.ButtonGetNewPos1 = New System.Windows.Forms.Button()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.ButtonSetStepHalf1 = New System.Windows.Forms.Button()
        Me.ButtonSetStepFull1 = New System.Windows.Forms.Button()
        Me.TextBoxStep1 = New System.Windows.Forms.TextBox()
        Me.TextBoxGetSpeed1 = New System.Windows.Forms.TextBox()
        Me.ButtonSetSpeed1 = New System.Windows.Forms.Button()
        Me.ButtonGetSpeed1 = New System.Windows.Forms.Button()
        Me.ButtonGH1 = New System.Windows.Forms.Button()
        Me.ComboBoxMotorSpeed1 = New System.Windows.Forms.ComboBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.ButtonRestorePos1 = New System.Windows.Forms.Button()
        Me.ButtonSavePos1 = New System.Windows.Forms.Button()
        Me.TextBoxCurPos1 = New System.Windows.Forms.MaskedTextBox()
        Me.LabelMovingM1 = New System.Windows.Forms.Label()
        Me.ButtonSetCurPos1 = New System.Windows.Forms.Button()
        Me.ButtonGetCurPos1 = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TextBoxNewPos2 = New System.Windows.Forms.MaskedTextBox()
        Me.ButtonMoveNewPos2 = New System.Windows.Forms.Button()
        Me.ButtonSetNewPos2 = New System.Windows.Forms.Button()
        Me.ButtonGetNewPos2 = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ButtonSetStepHalf2 = New System.Windows.Forms.Button()
        Me.ButtonSetStepFull2 = New System.Windows.Forms.Button()
        Me.TextBoxStep2 = New System.Windows.Forms.TextBox()
        Me.TextBoxGetSpeed2 = New System.Windows.Forms.TextBox()
        Me.ButtonSetSpeed2 = New System.Windows.Forms.Button()
        Me.ButtonGetSpeed2 = New System.Windows.Forms.Button()
        Me.ButtonGH2 = New System.Windows.Forms.Button()
        Me.ComboBoxMotorSpeed2 = New System.Windows.Forms.ComboBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.TextBoxCurPos2 = New System.Windows.Forms.MaskedTextBox()
        Me.LabelMovingM2 = New System.Windows.Forms.Label()
        Me.ButtonSetCurPos2 = New System.Windows.Forms.Button()
        Me.ButtonGetCurPos2 = New System.Windows.Forms.Button()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.ButtonFocusStop2 = New System.Windows.Forms.Button()
        Me.ComboBoxInc2 = New System.Windows.Forms.ComboBox()
        Me.LabelZeroInOut2 = New System.Windows.Forms.Label()
        Me.ButtonIn2 = New System.Windows.Forms.Button()
        Me.ButtonOut2 = New System.Windows.Forms.Button()
        Me.TextBoxIOcount2 = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ButtonKeyboardDummy = New System.Windows.Forms.Button()
        Me.LabelKeyHelp = New System.Windows.Forms.Label()
        Me.TimerM1 = New System.Windows.Forms.Timer(Me.components)
        Me.TimerM2 = New System.Windows.Forms.Timer(Me.components)
        Me.LabelKey = New System.Windows.Forms.Label()
        Me.ButtonRestorePos2 = New System.Windows.Forms.Button()
        Me.ButtonSavePos2 = New System.Windows.Forms.Button()
        Me.MenuStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonClose
        '
        Me.ButtonClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonClose.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonClose.Location = New System.Drawing.Point(245, 3)
        Me.ButtonClose.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(48, 21)
        Me.ButtonClose.TabIndex = 56
        Me.ButtonClose.TabStop = False
        Me.ButtonClose.Text = "Close"
        Me.ButtonClose.UseVisualStyleBackColor = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.MenuStrip1.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ProgramToolStripMenuItem, Me.ToolStripComboBoxCom})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.MenuStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.MenuStrip1.ShowItemToolTips = True
        Me.MenuStrip1.Size = New System.Drawing.Size(297, 27)
        Me.MenuStrip1.TabIndex = 57
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ProgramToolStripMenuItem
        '
        Me.ProgramToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator1, Me.DualMotorController, Me.ToolStripSeparator2, Me.ServoControllerVersionToolStripMenuItem, Me.GetTemperatureToolStripMenuItem, Me.CheckMotor1RunningToolStripMenuItem, Me.CheckRunningForMotor2ToolStripMenuItem, Me.SetREDLedBacklightValueToolStripMenuItem, Me.ToolStripSeparator5, Me.ShowCommandsSent, Me.ClearLoggingToolStripMenuItem, Me.DualMotorControllerToolStripMenuItem})
        Me.ProgramToolStripMenuItem.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProgramToolStripMenuItem.Name = "ProgramToolStripMenuItem"
        Me.ProgramToolStripMenuItem.Size = New System.Drawing.Size(53, 24)
        Me.ProgramToolStripMenuItem.Text = "Menu"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(233, 6)
        '
        'DualMotorController
        '
        Me.DualMotorController.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DualMotorController.Name = "DualMotorController"
        Me.DualMotorController.Size = New System.Drawing.Size(236, 22)
        Me.DualMotorController.Text = "Dual Motor Controller"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(233, 6)
        '
        'ServoControllerVersionToolStripMenuItem
        '
        Me.ServoControllerVersionToolStripMenuItem.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ServoControllerVersionToolStripMenuItem.Name = "ServoControllerVersionToolStripMenuItem"
        Me.ServoControllerVersionToolStripMenuItem.Size = New System.Drawing.Size(236, 22)
        Me.ServoControllerVersionToolStripMenuItem.Text = "Get firmware version"
        Me.ServoControllerVersionToolStripMenuItem.ToolTipText = "Get version of Microprocessor Controller"
        '
        'GetTemperatureToolStripMenuItem
        '
        Me.GetTemperatureToolStripMenuItem.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetTemperatureToolStripMenuItem.Name = "GetTemperatureToolStripMenuItem"
        Me.GetTemperatureToolStripMenuItem.Size = New System.Drawing.Size(236, 22)
        Me.GetTemperatureToolStripMenuItem.Text = "Get temperature"
        '
        'CheckMotor1RunningToolStripMenuItem
        '
        Me.CheckMotor1RunningToolStripMenuItem.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckMotor1RunningToolStripMenuItem.Name = "CheckMotor1RunningToolStripMenuItem"
        Me.CheckMotor1RunningToolStripMenuItem.Size = New System.Drawing.Size(236, 22)
        Me.CheckMotor1RunningToolStripMenuItem.Text = "Check moving for Motor 1"
        '
        'CheckRunningForMotor2ToolStripMenuItem
        '
        Me.CheckRunningForMotor2ToolStripMenuItem.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckRunningForMotor2ToolStripMenuItem.Name = "CheckRunningForMotor2ToolStripMenuItem"
        Me.CheckRunningForMotor2ToolStripMenuItem.Size = New System.Drawing.Size(236, 22)
        Me.CheckRunningForMotor2ToolStripMenuItem.Text = "Check moving for Motor 2"
        '
        'SetREDLedBacklightValueToolStripMenuItem
        '
        Me.SetREDLedBacklightValueToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GetRedLedBacklight, Me.SetRedLedBacklight, Me.ComboBoxRedBacklight})
        Me.SetREDLedBacklightValueToolStripMenuItem.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SetREDLedBacklightValueToolStripMenuItem.Name = "SetREDLedBacklightValueToolStripMenuItem"
        Me.SetREDLedBacklightValueToolStripMenuItem.Size = New System.Drawing.Size(236, 22)
        Me.SetREDLedBacklightValueToolStripMenuItem.Text = "RED Led Backlight value"
        '
        'GetRedLedBacklight
        '
        Me.GetRedLedBacklight.Name = "GetRedLedBacklight"
        Me.GetRedLedBacklight.Size = New System.Drawing.Size(130, 22)
        Me.GetRedLedBacklight.Text = "Get"
        '
        'SetRedLedBacklight
        '
        Me.SetRedLedBacklight.Name = "SetRedLedBacklight"
        Me.SetRedLedBacklight.Size = New System.Drawing.Size(130, 22)
        Me.SetRedLedBacklight.Text = "Set"
        '
        'ComboBoxRedBacklight
        '
        Me.ComboBoxRedBacklight.AutoSize = False
        Me.ComboBoxRedBacklight.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxRedBacklight.Name = "ComboBoxRedBacklight"
        Me.ComboBoxRedBacklight.Size = New System.Drawing.Size(70, 21)
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(233, 6)
        '
        'ShowCommandsSent
        '
        Me.ShowCommandsSent.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShowCommandsSent.Name = "ShowCommandsSent"
        Me.ShowCommandsSent.Size = New System.Drawing.Size(236, 22)
        Me.ShowCommandsSent.Text = "Show commands"
        '
        'ClearLoggingToolStripMenuItem
        '
        Me.ClearLoggingToolStripMenuItem.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClearLoggingToolStripMenuItem.Name = "ClearLoggingToolStripMenuItem"
        Me.ClearLoggingToolStripMenuItem.Size = New System.Drawing.Size(236, 22)
        Me.ClearLoggingToolStripMenuItem.Text = "Clear status && command log"
        '
        'DualMotorControllerToolStripMenuItem
        '
        Me.DualMotorControllerToolStripMenuItem.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DualMotorControllerToolStripMenuItem.Name = "DualMotorControllerToolStripMenuItem"
        Me.DualMotorControllerToolStripMenuItem.Size = New System.Drawing.Size(236, 22)
        Me.DualMotorControllerToolStripMenuItem.Text = "Dual Motor Controller"
        '
        'ToolStripComboBoxCom
        '
        Me.ToolStripComboBoxCom.BackColor = System.Drawing.SystemColors.Menu
        Me.ToolStripComboBoxCom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ToolStripComboBoxCom.DropDownWidth = 70
        Me.ToolStripComboBoxCom.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.ToolStripComboBoxCom.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripComboBoxCom.Margin = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.ToolStripComboBoxCom.MaxDropDownItems = 20
        Me.ToolStripComboBoxCom.Name = "ToolStripComboBoxCom"
        Me.ToolStripComboBoxCom.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
        Me.ToolStripComboBoxCom.Padding = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ToolStripComboBoxCom.Size = New System.Drawing.Size(75, 21)
        '
        'ButtonConnect
        '
        Me.ButtonConnect.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonConnect.Location = New System.Drawing.Point(134, 3)
        Me.ButtonConnect.Name = "ButtonConnect"
        Me.ButtonConnect.Size = New System.Drawing.Size(92, 23)
        Me.ButtonConnect.TabIndex = 0
        Me.ButtonConnect.Text = "Connect"
        Me.ButtonConnect.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox1.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox1.Location = New System.Drawing.Point(8, 411)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox1.Size = New System.Drawing.Size(283, 135)
        Me.TextBox1.TabIndex = 62
        Me.TextBox1.TabStop = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(8, 32)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(283, 377)
        Me.TabControl1.TabIndex = 63
        Me.ToolTip1.SetToolTip(Me.TabControl1, "Amount to move motor")
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.GroupBox7)
        Me.TabPage1.Controls.Add(Me.GroupBox4)
        Me.TabPage1.Controls.Add(Me.GroupBox5)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(275, 351)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Motor 1"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.ButtonFocusStop1)
        Me.GroupBox7.Controls.Add(Me.ComboBoxInc1)
        Me.GroupBox7.Controls.Add(Me.LabelZeroInOut1)
        Me.GroupBox7.Controls.Add(Me.ButtonIn1)
        Me.GroupBox7.Controls.Add(Me.ButtonOut1)
        Me.GroupBox7.Controls.Add(Me.TextBoxIOcount1)
        Me.GroupBox7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox7.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(263, 81)
        Me.GroupBox7.TabIndex = 80
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Movement"
        '
        'ButtonFocusStop1
        '
        Me.ButtonFocusStop1.Location = New System.Drawing.Point(12, 49)
        Me.ButtonFocusStop1.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonFocusStop1.Name = "ButtonFocusStop1"
        Me.ButtonFocusStop1.Size = New System.Drawing.Size(105, 21)
        Me.ButtonFocusStop1.TabIndex = 3
        Me.ButtonFocusStop1.Text = "Stop"
        Me.ButtonFocusStop1.UseVisualStyleBackColor = True
        '
        'ComboBoxInc1
        '
        Me.ComboBoxInc1.FormattingEnabled = True
        Me.ComboBoxInc1.Items.AddRange(New Object() {"10", "20", "50", "100", "200", "500", "1000", "2000", "5000"})
        Me.ComboBoxInc1.Location = New System.Drawing.Point(151, 50)
        Me.ComboBoxInc1.Name = "ComboBoxInc1"
        Me.ComboBoxInc1.Size = New System.Drawing.Size(57, 21)
        Me.ComboBoxInc1.TabIndex = 71
        Me.ComboBoxInc1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.ComboBoxInc1, "Amount to move motor")
        '
        'LabelZeroInOut1
        '
        Me.LabelZeroInOut1.AutoSize = True
        Me.LabelZeroInOut1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelZeroInOut1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelZeroInOut1.Location = New System.Drawing.Point(221, 47)
        Me.LabelZeroInOut1.Name = "LabelZeroInOut1"
        Me.LabelZeroInOut1.Size = New System.Drawing.Size(36, 15)
        Me.LabelZeroInOut1.TabIndex = 67
        Me.LabelZeroInOut1.Text = "Zero"
        '
        'ButtonIn1
        '
        Me.ButtonIn1.Location = New System.Drawing.Point(12, 23)
        Me.ButtonIn1.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonIn1.Name = "ButtonIn1"
        Me.ButtonIn1.Size = New System.Drawing.Size(50, 21)
        Me.ButtonIn1.TabIndex = 1
        Me.ButtonIn1.Text = "In"
        Me.ButtonIn1.UseVisualStyleBackColor = True
        '
        'ButtonOut1
        '
        Me.ButtonOut1.Location = New System.Drawing.Point(68, 23)
        Me.ButtonOut1.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonOut1.Name = "ButtonOut1"
        Me.ButtonOut1.Size = New System.Drawing.Size(50, 21)
        Me.ButtonOut1.TabIndex = 2
        Me.ButtonOut1.Text = "Out"
        Me.ButtonOut1.UseVisualStyleBackColor = True
        '
        'TextBoxIOcount1
        '
        Me.TextBoxIOcount1.BackColor = System.Drawing.SystemColors.Control
        Me.TextBoxIOcount1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxIOcount1.Font = New System.Drawing.Font("Verdana", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxIOcount1.Location = New System.Drawing.Point(151, 20)
        Me.TextBoxIOcount1.Name = "TextBoxIOcount1"
        Me.TextBoxIOcount1.Size = New System.Drawing.Size(106, 24)
        Me.TextBoxIOcount1.TabIndex = 18
        Me.TextBoxIOcount1.TabStop = False
        Me.TextBoxIOcount1.Text = "0"
        Me.TextBoxIOcount1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.TextBoxNewPos1)
        Me.GroupBox4.Controls.Add(Me.ButtonMoveNewPos1)
        Me.GroupBox4.Controls.Add(Me.ButtonSetNewPos1)
        Me.GroupBox4.Controls.Add(Me.ButtonGetNewPos1)
        Me.GroupBox4.Location = New System.Drawing.Point(6, 179)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(263, 50)
        Me.GroupBox4.TabIndex = 83
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "New Position"
        '
        'TextBoxNewPos1
        '
        Me.TextBoxNewPos1.Location = New System.Drawing.Point(123, 18)
        Me.TextBoxNewPos1.Mask = "00000"
        Me.TextBoxNewPos1.Name = "TextBoxNewPos1"
        Me.TextBoxNewPos1.Size = New System.Drawing.Size(54, 21)
        Me.TextBoxNewPos1.TabIndex = 14
        Me.TextBoxNewPos1.Text = "00000"
        Me.TextBoxNewPos1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxNewPos1.ValidatingType = GetType(Integer)
        '
        'ButtonMoveNewPos1
        '
        Me.ButtonMoveNewPos1.Location = New System.Drawing.Point(184, 18)
        Me.ButtonMoveNewPos1.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonMoveNewPos1.Name = "ButtonMoveNewPos1"
        Me.ButtonMoveNewPos1.Size = New System.Drawing.Size(73, 21)
        Me.ButtonMoveNewPos1.TabIndex = 13
        Me.ButtonMoveNewPos1.Text = "Move"
        Me.ButtonMoveNewPos1.UseVisualStyleBackColor = True
        '
        'ButtonSetNewPos1
        '
        Me.ButtonSetNewPos1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonSetNewPos1.Location = New System.Drawing.Point(68, 19)
        Me.ButtonSetNewPos1.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonSetNewPos1.Name = "ButtonSetNewPos1"
        Me.ButtonSetNewPos1.Size = New System.Drawing.Size(50, 21)
        Me.ButtonSetNewPos1.TabIndex = 12
        Me.ButtonSetNewPos1.Text = "Set"
        Me.ButtonSetNewPos1.UseVisualStyleBackColor = True
        '
        'ButtonGetNewPos1
        '
        Me.ButtonGetNewPos1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonGetNewPos1.Location = New System.Drawing.Point(12, 19)
        Me.ButtonGetNewPos1.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonGetNewPos1.Name = "ButtonGetNewPos1"
        Me.ButtonGetNewPos1.Size = New System.Drawing.Size(50, 21)
        Me.ButtonGetNewPos1.TabIndex = 10
        Me.ButtonGetNewPos1.Text = "Get"
        Me.ButtonGetNewPos1.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.ButtonSetStepHalf1)
        Me.GroupBox5.Controls.Add(Me.ButtonSetStepFull1)
        Me.GroupBox5.Controls.Add(Me.TextBoxStep1)
        Me.GroupBox5.Controls.Add(Me.TextBoxGetSpeed1)
        Me.GroupBox5.Controls.Add(Me.ButtonSetSpeed1)
        Me.GroupBox5.Controls.Add(Me.ButtonGetSpeed1)
        Me.GroupBox5.Controls.Add(Me.ButtonGH1)
        Me.GroupBox5.Controls.Add(Me.ComboBoxMotorSpeed1)
        Me.GroupBox5.Location = New System.Drawing.Point(6, 236)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(263, 108)
        Me.GroupBox5.TabIndex = 82
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Speed"
        '
        'ButtonSetStepHalf1
        '
        Me.ButtonSetStepHalf1.Location = New System.Drawing.Point(172, 45)
        Me.ButtonSetStepHalf1.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonSetStepHalf1.Name = "ButtonSetStepHalf1"
        Me.ButtonSetStepHalf1.Size = New System.Drawing.Size(85, 21)
        Me.ButtonSetStepHalf1.TabIndex = 41
        Me.ButtonSetStepHalf1.Text = "Step Half"
        Me.ButtonSetStepHalf1.UseVisualStyleBackColor = True
        '
        'ButtonSetStepFull1
        '
        Me.ButtonSetStepFull1.Location = New System.Drawing.Point(172, 18)
        Me.ButtonSetStepFull1.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonSetStepFull1.Name = "ButtonSetStepFull1"
        Me.ButtonSetStepFull1.Size = New System.Drawing.Size(85, 21)
        Me.ButtonSetStepFull1.TabIndex = 40
        Me.ButtonSetStepFull1.Text = "Step Full"
        Me.ButtonSetStepFull1.UseVisualStyleBackColor = True
        '
        'TextBoxStep1
        '
        Me.TextBoxStep1.Location = New System.Drawing.Point(61, 78)
        Me.TextBoxStep1.Name = "TextBoxStep1"
        Me.TextBoxStep1.ReadOnly = True
        Me.TextBoxStep1.Size = New System.Drawing.Size(85, 21)
        Me.TextBoxStep1.TabIndex = 83
        Me.TextBoxStep1.TabStop = False
        Me.TextBoxStep1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBoxGetSpeed1
        '
        Me.TextBoxGetSpeed1.Location = New System.Drawing.Point(61, 18)
        Me.TextBoxGetSpeed1.Name = "TextBoxGetSpeed1"
        Me.TextBoxGetSpeed1.ReadOnly = True
        Me.TextBoxGetSpeed1.Size = New System.Drawing.Size(85, 21)
        Me.TextBoxGetSpeed1.TabIndex = 82
        Me.TextBoxGetSpeed1.TabStop = False
        Me.TextBoxGetSpeed1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ButtonSetSpeed1
        '
        Me.ButtonSetSpeed1.Location = New System.Drawing.Point(8, 45)
        Me.ButtonSetSpeed1.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonSetSpeed1.Name = "ButtonSetSpeed1"
        Me.ButtonSetSpeed1.Size = New System.Drawing.Size(50, 21)
        Me.ButtonSetSpeed1.TabIndex = 32
        Me.ButtonSetSpeed1.Text = "Set"
        Me.ButtonSetSpeed1.UseVisualStyleBackColor = True
        '
        'ButtonGetSpeed1
        '
        Me.ButtonGetSpeed1.Location = New System.Drawing.Point(8, 18)
        Me.ButtonGetSpeed1.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonGetSpeed1.Name = "ButtonGetSpeed1"
        Me.ButtonGetSpeed1.Size = New System.Drawing.Size(50, 21)
        Me.ButtonGetSpeed1.TabIndex = 30
        Me.ButtonGetSpeed1.Text = "Get"
        Me.ButtonGetSpeed1.UseVisualStyleBackColor = True
        '
        'ButtonGH1
        '
        Me.ButtonGH1.Location = New System.Drawing.Point(172, 77)
        Me.ButtonGH1.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonGH1.Name = "ButtonGH1"
        Me.ButtonGH1.Size = New System.Drawing.Size(85, 21)
        Me.ButtonGH1.TabIndex = 42
        Me.ButtonGH1.Text = "Get Step"
        Me.ButtonGH1.UseVisualStyleBackColor = True
        '
        'ComboBoxMotorSpeed1
        '
        Me.ComboBoxMotorSpeed1.FormattingEnabled = True
        Me.ComboBoxMotorSpeed1.Items.AddRange(New Object() {"15 PPS", "30 PPS", "60 PPS", "125 PPS", "250 PPS"})
        Me.ComboBoxMotorSpeed1.Location = New System.Drawing.Point(61, 45)
        Me.ComboBoxMotorSpeed1.Name = "ComboBoxMotorSpeed1"
        Me.ComboBoxMotorSpeed1.Size = New System.Drawing.Size(85, 21)
        Me.ComboBoxMotorSpeed1.TabIndex = 31
        Me.ComboBoxMotorSpeed1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.ComboBoxMotorSpeed1, "Higher the PPS the faster the motor moves")
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.ButtonRestorePos1)
        Me.GroupBox3.Controls.Add(Me.ButtonSavePos1)
        Me.GroupBox3.Controls.Add(Me.TextBoxCurPos1)
        Me.GroupBox3.Controls.Add(Me.LabelMovingM1)
        Me.GroupBox3.Controls.Add(Me.ButtonSetCurPos1)
        Me.GroupBox3.Controls.Add(Me.ButtonGetCurPos1)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 93)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(263, 80)
        Me.GroupBox3.TabIndex = 81
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Current Position"
        '
        'ButtonRestorePos1
        '
        Me.ButtonRestorePos1.Enabled = False
        Me.ButtonRestorePos1.Location = New System.Drawing.Point(93, 48)
        Me.ButtonRestorePos1.Name = "ButtonRestorePos1"
        Me.ButtonRestorePos1.Size = New System.Drawing.Size(75, 23)
        Me.ButtonRestorePos1.TabIndex = 83
        Me.ButtonRestorePos1.Text = "Restore"
        Me.ToolTip1.SetToolTip(Me.ButtonRestorePos1, "Will set New Position and do Move")
        Me.ButtonRestorePos1.UseVisualStyleBackColor = True
        '
        'ButtonSavePos1
        '
        Me.ButtonSavePos1.Location = New System.Drawing.Point(12, 48)
        Me.ButtonSavePos1.Name = "ButtonSavePos1"
        Me.ButtonSavePos1.Size = New System.Drawing.Size(75, 23)
        Me.ButtonSavePos1.TabIndex = 82
        Me.ButtonSavePos1.Text = "Save"
        Me.ButtonSavePos1.UseVisualStyleBackColor = True
        '
        'TextBoxCurPos1
        '
        Me.TextBoxCurPos1.Location = New System.Drawing.Point(123, 20)
        Me.TextBoxCurPos1.Mask = "00000"
        Me.TextBoxCurPos1.Name = "TextBoxCurPos1"
        Me.TextBoxCurPos1.Size = New System.Drawing.Size(54, 21)
        Me.TextBoxCurPos1.TabIndex = 81
        Me.TextBoxCurPos1.Text = "00000"
        Me.TextBoxCurPos1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxCurPos1.ValidatingType = GetType(Integer)
        '
        'LabelMovingM1
        '
        Me.LabelMovingM1.AutoSize = True
        Me.LabelMovingM1.ForeColor = System.Drawing.Color.Green
        Me.LabelMovingM1.Location = New System.Drawing.Point(193, 23)
        Me.LabelMovingM1.Name = "LabelMovingM1"
        Me.LabelMovingM1.Size = New System.Drawing.Size(53, 13)
        Me.LabelMovingM1.TabIndex = 80
        Me.LabelMovingM1.Text = "Moving"
        Me.LabelMovingM1.Visible = False
        '
        'ButtonSetCurPos1
        '
        Me.ButtonSetCurPos1.Location = New System.Drawing.Point(68, 20)
        Me.ButtonSetCurPos1.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonSetCurPos1.Name = "ButtonSetCurPos1"
        Me.ButtonSetCurPos1.Size = New System.Drawing.Size(50, 21)
        Me.ButtonSetCurPos1.TabIndex = 22
        Me.ButtonSetCurPos1.Text = "Set"
        Me.ButtonSetCurPos1.UseVisualStyleBackColor = True
        '
        'ButtonGetCurPos1
        '
        Me.ButtonGetCurPos1.Location = New System.Drawing.Point(12, 20)
        Me.ButtonGetCurPos1.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonGetCurPos1.Name = "ButtonGetCurPos1"
        Me.ButtonGetCurPos1.Size = New System.Drawing.Size(50, 21)
        Me.ButtonGetCurPos1.TabIndex = 20
        Me.ButtonGetCurPos1.Text = "Get"
        Me.ButtonGetCurPos1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage2.Controls.Add(Me.GroupBox1)
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Controls.Add(Me.GroupBox6)
        Me.TabPage2.Controls.Add(Me.GroupBox8)
        Me.TabPage2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(275, 351)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Motor 2"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TextBoxNewPos2)
        Me.GroupBox1.Controls.Add(Me.ButtonMoveNewPos2)
        Me.GroupBox1.Controls.Add(Me.ButtonSetNewPos2)
        Me.GroupBox1.Controls.Add(Me.ButtonGetNewPos2)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 179)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(263, 50)
        Me.GroupBox1.TabIndex = 87
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "New Position"
        '
        'TextBoxNewPos2
        '
        Me.TextBoxNewPos2.Location = New System.Drawing.Point(123, 18)
        Me.TextBoxNewPos2.Mask = "00000"
        Me.TextBoxNewPos2.Name = "TextBoxNewPos2"
        Me.TextBoxNewPos2.Size = New System.Drawing.Size(54, 21)
        Me.TextBoxNewPos2.TabIndex = 114
        Me.TextBoxNewPos2.Text = "00000"
        Me.TextBoxNewPos2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxNewPos2.ValidatingType = GetType(Integer)
        '
        'ButtonMoveNewPos2
        '
        Me.ButtonMoveNewPos2.Location = New System.Drawing.Point(184, 18)
        Me.ButtonMoveNewPos2.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonMoveNewPos2.Name = "ButtonMoveNewPos2"
        Me.ButtonMoveNewPos2.Size = New System.Drawing.Size(73, 21)
        Me.ButtonMoveNewPos2.TabIndex = 113
        Me.ButtonMoveNewPos2.Text = "Move"
        Me.ButtonMoveNewPos2.UseVisualStyleBackColor = True
        '
        'ButtonSetNewPos2
        '
        Me.ButtonSetNewPos2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonSetNewPos2.Location = New System.Drawing.Point(68, 19)
        Me.ButtonSetNewPos2.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonSetNewPos2.Name = "ButtonSetNewPos2"
        Me.ButtonSetNewPos2.Size = New System.Drawing.Size(50, 21)
        Me.ButtonSetNewPos2.TabIndex = 112
        Me.ButtonSetNewPos2.Text = "Set"
        Me.ButtonSetNewPos2.UseVisualStyleBackColor = True
        '
        'ButtonGetNewPos2
        '
        Me.ButtonGetNewPos2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonGetNewPos2.Location = New System.Drawing.Point(12, 19)
        Me.ButtonGetNewPos2.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonGetNewPos2.Name = "ButtonGetNewPos2"
        Me.ButtonGetNewPos2.Size = New System.Drawing.Size(50, 21)
        Me.ButtonGetNewPos2.TabIndex = 110
        Me.ButtonGetNewPos2.Text = "Get"
        Me.ButtonGetNewPos2.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ButtonSetStepHalf2)
        Me.GroupBox2.Controls.Add(Me.ButtonSetStepFull2)
        Me.GroupBox2.Controls.Add(Me.TextBoxStep2)
        Me.GroupBox2.Controls.Add(Me.TextBoxGetSpeed2)
        Me.GroupBox2.Controls.Add(Me.ButtonSetSpeed2)
        Me.GroupBox2.Controls.Add(Me.ButtonGetSpeed2)
        Me.GroupBox2.Controls.Add(Me.ButtonGH2)
        Me.GroupBox2.Controls.Add(Me.ComboBoxMotorSpeed2)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 236)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(263, 108)
        Me.GroupBox2.TabIndex = 86
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Speed"
        '
        'ButtonSetStepHalf2
        '
        Me.ButtonSetStepHalf2.Location = New System.Drawing.Point(172, 45)
        Me.ButtonSetStepHalf2.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonSetStepHalf2.Name = "ButtonSetStepHalf2"
        Me.ButtonSetStepHalf2.Size = New System.Drawing.Size(85, 21)
        Me.ButtonSetStepHalf2.TabIndex = 151
        Me.ButtonSetStepHalf2.Text = "Step Half"
        Me.ButtonSetStepHalf2.UseVisualStyleBackColor = True
        '
        'ButtonSetStepFull2
        '
        Me.ButtonSetStepFull2.Location = New System.Drawing.Point(172, 18)
        Me.ButtonSetStepFull2.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonSetStepFull2.Name = "ButtonSetStepFull2"
        Me.ButtonSetStepFull2.Size = New System.Drawing.Size(85, 21)
        Me.ButtonSetStepFull2.TabIndex = 150
        Me.ButtonSetStepFull2.Text = "Step Full"
        Me.ButtonSetStepFull2.UseVisualStyleBackColor = True
        '
        'TextBoxStep2
        '
        Me.TextBoxStep2.Location = New System.Drawing.Point(61, 78)
        Me.TextBoxStep2.Name = "TextBoxStep2"
        Me.TextBoxStep2.ReadOnly = True
        Me.TextBoxStep2.Size = New System.Drawing.Size(85, 21)
        Me.TextBoxStep2.TabIndex = 83
        Me.TextBoxStep2.TabStop = False
        Me.TextBoxStep2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBoxGetSpeed2
        '
        Me.TextBoxGetSpeed2.Location = New System.Drawing.Point(61, 18)
        Me.TextBoxGetSpeed2.Name = "TextBoxGetSpeed2"
        Me.TextBoxGetSpeed2.ReadOnly = True
        Me.TextBoxGetSpeed2.Size = New System.Drawing.Size(85, 21)
        Me.TextBoxGetSpeed2.TabIndex = 82
        Me.TextBoxGetSpeed2.TabStop = False
        Me.TextBoxGetSpeed2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ButtonSetSpeed2
        '
        Me.ButtonSetSpeed2.Location = New System.Drawing.Point(8, 45)
        Me.ButtonSetSpeed2.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonSetSpeed2.Name = "ButtonSetSpeed2"
        Me.ButtonSetSpeed2.Size = New System.Drawing.Size(50, 21)
        Me.ButtonSetSpeed2.TabIndex = 131
        Me.ButtonSetSpeed2.Text = "Set"
        Me.ButtonSetSpeed2.UseVisualStyleBackColor = True
        '
        'ButtonGetSpeed2
        '
        Me.ButtonGetSpeed2.Location = New System.Drawing.Point(8, 18)
        Me.ButtonGetSpeed2.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonGetSpeed2.Name = "ButtonGetSpeed2"
        Me.ButtonGetSpeed2.Size = New System.Drawing.Size(50, 21)
        Me.ButtonGetSpeed2.TabIndex = 130
        Me.ButtonGetSpeed2.Text = "Get"
        Me.ButtonGetSpeed2.UseVisualStyleBackColor = True
        '
        'ButtonGH2
        '
        Me.ButtonGH2.Location = New System.Drawing.Point(172, 77)
        Me.ButtonGH2.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonGH2.Name = "ButtonGH2"
        Me.ButtonGH2.Size = New System.Drawing.Size(85, 21)
        Me.ButtonGH2.TabIndex = 152
        Me.ButtonGH2.Text = "Get Step"
        Me.ButtonGH2.UseVisualStyleBackColor = True
        '
        'ComboBoxMotorSpeed2
        '
        Me.ComboBoxMotorSpeed2.FormattingEnabled = True
        Me.ComboBoxMotorSpeed2.Items.AddRange(New Object() {"15 PPS", "30 PPS", "60 PPS", "125 PPS", "250 PPS"})
        Me.ComboBoxMotorSpeed2.Location = New System.Drawing.Point(61, 45)
        Me.ComboBoxMotorSpeed2.Name = "ComboBoxMotorSpeed2"
        Me.ComboBoxMotorSpeed2.Size = New System.Drawing.Size(85, 21)
        Me.ComboBoxMotorSpeed2.TabIndex = 78
        Me.ComboBoxMotorSpeed2.TabStop = False
        Me.ToolTip1.SetToolTip(Me.ComboBoxMotorSpeed2, "Lower the PPS the faster the motor moves")
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.ButtonRestorePos2)
        Me.GroupBox6.Controls.Add(Me.ButtonSavePos2)
        Me.GroupBox6.Controls.Add(Me.TextBoxCurPos2)
        Me.GroupBox6.Controls.Add(Me.LabelMovingM2)
        Me.GroupBox6.Controls.Add(Me.ButtonSetCurPos2)
        Me.GroupBox6.Controls.Add(Me.ButtonGetCurPos2)
        Me.GroupBox6.Location = New System.Drawing.Point(6, 93)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(263, 80)
        Me.GroupBox6.TabIndex = 85
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Current Position"
        '
        'TextBoxCurPos2
        '
        Me.TextBoxCurPos2.Location = New System.Drawing.Point(123, 20)
        Me.TextBoxCurPos2.Mask = "00000"
        Me.TextBoxCurPos2.Name = "TextBoxCurPos2"
        Me.TextBoxCurPos2.Size = New System.Drawing.Size(54, 21)
        Me.TextBoxCurPos2.TabIndex = 123
        Me.TextBoxCurPos2.Text = "00000"
        Me.TextBoxCurPos2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxCurPos2.ValidatingType = GetType(Integer)
        '
        'LabelMovingM2
        '
        Me.LabelMovingM2.AutoSize = True
        Me.LabelMovingM2.ForeColor = System.Drawing.Color.Green
        Me.LabelMovingM2.Location = New System.Drawing.Point(193, 23)
        Me.LabelMovingM2.Name = "LabelMovingM2"
        Me.LabelMovingM2.Size = New System.Drawing.Size(53, 13)
        Me.LabelMovingM2.TabIndex = 81
        Me.LabelMovingM2.Text = "Moving"
        Me.LabelMovingM2.Visible = False
        '
        'ButtonSetCurPos2
        '
        Me.ButtonSetCurPos2.Location = New System.Drawing.Point(68, 20)
        Me.ButtonSetCurPos2.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonSetCurPos2.Name = "ButtonSetCurPos2"
        Me.ButtonSetCurPos2.Size = New System.Drawing.Size(50, 21)
        Me.ButtonSetCurPos2.TabIndex = 122
        Me.ButtonSetCurPos2.Text = "Set"
        Me.ButtonSetCurPos2.UseVisualStyleBackColor = True
        '
        'ButtonGetCurPos2
        '
        Me.ButtonGetCurPos2.Location = New System.Drawing.Point(12, 20)
        Me.ButtonGetCurPos2.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonGetCurPos2.Name = "ButtonGetCurPos2"
        Me.ButtonGetCurPos2.Size = New System.Drawing.Size(50, 21)
        Me.ButtonGetCurPos2.TabIndex = 120
        Me.ButtonGetCurPos2.Text = "Get"
        Me.ButtonGetCurPos2.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.ButtonFocusStop2)
        Me.GroupBox8.Controls.Add(Me.ComboBoxInc2)
        Me.GroupBox8.Controls.Add(Me.LabelZeroInOut2)
        Me.GroupBox8.Controls.Add(Me.ButtonIn2)
        Me.GroupBox8.Controls.Add(Me.ButtonOut2)
        Me.GroupBox8.Controls.Add(Me.TextBoxIOcount2)
        Me.GroupBox8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox8.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(263, 81)
        Me.GroupBox8.TabIndex = 84
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Movement"
        '
        'ButtonFocusStop2
        '
        Me.ButtonFocusStop2.Location = New System.Drawing.Point(12, 49)
        Me.ButtonFocusStop2.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonFocusStop2.Name = "ButtonFocusStop2"
        Me.ButtonFocusStop2.Size = New System.Drawing.Size(105, 21)
        Me.ButtonFocusStop2.TabIndex = 102
        Me.ButtonFocusStop2.Text = "Stop"
        Me.ButtonFocusStop2.UseVisualStyleBackColor = True
        '
        'ComboBoxInc2
        '
        Me.ComboBoxInc2.FormattingEnabled = True
        Me.ComboBoxInc2.Items.AddRange(New Object() {"10", "20", "50", "100", "200", "500", "1000", "2000", "5000"})
        Me.ComboBoxInc2.Location = New System.Drawing.Point(151, 50)
        Me.ComboBoxInc2.Name = "ComboBoxInc2"
        Me.ComboBoxInc2.Size = New System.Drawing.Size(57, 21)
        Me.ComboBoxInc2.TabIndex = 71
        Me.ComboBoxInc2.TabStop = False
        Me.ToolTip1.SetToolTip(Me.ComboBoxInc2, "Amount to move motor")
        '
        'LabelZeroInOut2
        '
        Me.LabelZeroInOut2.AutoSize = True
        Me.LabelZeroInOut2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelZeroInOut2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelZeroInOut2.Location = New System.Drawing.Point(221, 47)
        Me.LabelZeroInOut2.Name = "LabelZeroInOut2"
        Me.LabelZeroInOut2.Size = New System.Drawing.Size(36, 15)
        Me.LabelZeroInOut2.TabIndex = 67
        Me.LabelZeroInOut2.Text = "Zero"
        '
        'ButtonIn2
        '
        Me.ButtonIn2.Location = New System.Drawing.Point(12, 23)
        Me.ButtonIn2.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonIn2.Name = "ButtonIn2"
        Me.ButtonIn2.Size = New System.Drawing.Size(50, 21)
        Me.ButtonIn2.TabIndex = 100
        Me.ButtonIn2.Text = "In"
        Me.ButtonIn2.UseVisualStyleBackColor = True
        '
        'ButtonOut2
        '
        Me.ButtonOut2.Location = New System.Drawing.Point(68, 23)
        Me.ButtonOut2.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonOut2.Name = "ButtonOut2"
        Me.ButtonOut2.Size = New System.Drawing.Size(50, 21)
        Me.ButtonOut2.TabIndex = 101
        Me.ButtonOut2.Text = "Out"
        Me.ButtonOut2.UseVisualStyleBackColor = True
        '
        'TextBoxIOcount2
        '
        Me.TextBoxIOcount2.BackColor = System.Drawing.SystemColors.Control
        Me.TextBoxIOcount2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxIOcount2.Font = New System.Drawing.Font("Verdana", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxIOcount2.Location = New System.Drawing.Point(151, 20)
        Me.TextBoxIOcount2.Name = "TextBoxIOcount2"
        Me.TextBoxIOcount2.Size = New System.Drawing.Size(106, 24)
        Me.TextBoxIOcount2.TabIndex = 18
        Me.TextBoxIOcount2.TabStop = False
        Me.TextBoxIOcount2.Text = "0"
        Me.TextBoxIOcount2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ButtonKeyboardDummy
        '
        Me.ButtonKeyboardDummy.Location = New System.Drawing.Point(240, 28)
        Me.ButtonKeyboardDummy.Name = "ButtonKeyboardDummy"
        Me.ButtonKeyboardDummy.Size = New System.Drawing.Size(32, 21)
        Me.ButtonKeyboardDummy.TabIndex = 64
        Me.ButtonKeyboardDummy.Text = "KB"
        Me.ToolTip1.SetToolTip(Me.ButtonKeyboardDummy, "Click to activate keyboard control")
        Me.ButtonKeyboardDummy.UseVisualStyleBackColor = True
        Me.ButtonKeyboardDummy.Visible = False
        '
        'LabelKeyHelp
        '
        Me.LabelKeyHelp.AutoSize = True
        Me.LabelKeyHelp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelKeyHelp.Location = New System.Drawing.Point(274, 31)
        Me.LabelKeyHelp.Name = "LabelKeyHelp"
        Me.LabelKeyHelp.Size = New System.Drawing.Size(15, 15)
        Me.LabelKeyHelp.TabIndex = 77
        Me.LabelKeyHelp.Text = "?"
        Me.ToolTip1.SetToolTip(Me.LabelKeyHelp, "Keyboard Help")
        '
        'TimerM1
        '
        Me.TimerM1.Interval = 500
        '
        'TimerM2
        '
        Me.TimerM2.Interval = 500
        '
        'LabelKey
        '
        Me.LabelKey.AutoSize = True
        Me.LabelKey.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelKey.ForeColor = System.Drawing.Color.LimeGreen
        Me.LabelKey.Location = New System.Drawing.Point(226, 29)
        Me.LabelKey.Name = "LabelKey"
        Me.LabelKey.Size = New System.Drawing.Size(19, 18)
        Me.LabelKey.TabIndex = 76
        Me.LabelKey.Text = "•"
        Me.LabelKey.Visible = False
        '
        'ButtonRestorePos2
        '
        Me.ButtonRestorePos2.Enabled = False
        Me.ButtonRestorePos2.Location = New System.Drawing.Point(93, 48)
        Me.ButtonRestorePos2.Name = "ButtonRestorePos2"
        Me.ButtonRestorePos2.Size = New System.Drawing.Size(75, 23)
        Me.ButtonRestorePos2.TabIndex = 125
        Me.ButtonRestorePos2.Text = "Restore"
        Me.ToolTip1.SetToolTip(Me.ButtonRestorePos2, "Will set New Position and do Move")
        Me.ButtonRestorePos2.UseVisualStyleBackColor = True
        '
        'ButtonSavePos2
        '
        Me.ButtonSavePos2.Location = New System.Drawing.Point(12, 48)
        Me.ButtonSavePos2.Name = "ButtonSavePos2"
        Me.ButtonSavePos2.Size = New System.Drawing.Size(75, 23)
        Me.ButtonSavePos2.TabIndex = 124
        Me.ButtonSavePos2.Text = "Save"
        Me.ButtonSavePos2.UseVisualStyleBackColor = True
        '
        'Form_FocusML
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(297, 547)
        Me.Controls.Add(Me.LabelKeyHelp)
        Me.Controls.Add(Me.ButtonKeyboardDummy)
        Me.Controls.Add(Me.LabelKey)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.ButtonClose)
        Me.Controls.Add(Me.ButtonConnect)
        Me.Controls.Add(Me.MenuStrip1)
        Me.DataBindings.Add(New System.Windows.Forms.Binding("Location", My.MySettings.Default, "FocusMoonLitePos", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = My.MySettings.Default.FocusMoonLitePos
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_FocusML"
        Me.Text = "AP Focus MoonLite"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ProgramToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClearLoggingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ServoControllerVersionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowCommandsSent As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripComboBoxCom As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ButtonConnect As System.Windows.Forms.Button
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonMoveNewPos1 As System.Windows.Forms.Button
    Friend WithEvents ButtonSetNewPos1 As System.Windows.Forms.Button
    Friend WithEvents ButtonGetNewPos1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonSetStepHalf1 As System.Windows.Forms.Button
    Friend WithEvents ButtonSetStepFull1 As System.Windows.Forms.Button
    Friend WithEvents TextBoxStep1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxGetSpeed1 As System.Windows.Forms.TextBox
    Friend WithEvents ButtonSetSpeed1 As System.Windows.Forms.Button
    Friend WithEvents ButtonGetSpeed1 As System.Windows.Forms.Button
    Friend WithEvents ButtonGH1 As System.Windows.Forms.Button
    Friend WithEvents ComboBoxMotorSpeed1 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonSetCurPos1 As System.Windows.Forms.Button
    Friend WithEvents ButtonGetCurPos1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonFocusStop1 As System.Windows.Forms.Button
    Friend WithEvents ComboBoxInc1 As System.Windows.Forms.ComboBox
    Friend WithEvents LabelZeroInOut1 As System.Windows.Forms.Label
    Friend WithEvents ButtonIn1 As System.Windows.Forms.Button
    Friend WithEvents ButtonOut1 As System.Windows.Forms.Button
    Friend WithEvents TextBoxIOcount1 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonMoveNewPos2 As System.Windows.Forms.Button
    Friend WithEvents ButtonSetNewPos2 As System.Windows.Forms.Button
    Friend WithEvents ButtonGetNewPos2 As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonSetStepHalf2 As System.Windows.Forms.Button
    Friend WithEvents ButtonSetStepFull2 As System.Windows.Forms.Button
    Friend WithEvents TextBoxStep2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxGetSpeed2 As System.Windows.Forms.TextBox
    Friend WithEvents ButtonSetSpeed2 As System.Windows.Forms.Button
    Friend WithEvents ButtonGetSpeed2 As System.Windows.Forms.Button
    Friend WithEvents ButtonGH2 As System.Windows.Forms.Button
    Friend WithEvents ComboBoxMotorSpeed2 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonSetCurPos2 As System.Windows.Forms.Button
    Friend WithEvents ButtonGetCurPos2 As System.Windows.Forms.Button
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonFocusStop2 As System.Windows.Forms.Button
    Friend WithEvents ComboBoxInc2 As System.Windows.Forms.ComboBox
    Friend WithEvents LabelZeroInOut2 As System.Windows.Forms.Label
    Friend WithEvents ButtonIn2 As System.Windows.Forms.Button
    Friend WithEvents ButtonOut2 As System.Windows.Forms.Button
    Friend WithEvents TextBoxIOcount2 As System.Windows.Forms.TextBox
    Friend WithEvents CheckMotor1RunningToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckRunningForMotor2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetTemperatureToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents TimerM1 As System.Windows.Forms.Timer
    Friend WithEvents TimerM2 As System.Windows.Forms.Timer
    Friend WithEvents LabelMovingM1 As System.Windows.Forms.Label
    Friend WithEvents LabelMovingM2 As System.Windows.Forms.Label
    Friend WithEvents SetREDLedBacklightValueToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ComboBoxRedBacklight As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents SetRedLedBacklight As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetRedLedBacklight As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ButtonKeyboardDummy As System.Windows.Forms.Button
    Friend WithEvents DualMotorController As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DualMotorControllerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LabelKey As System.Windows.Forms.Label
    Friend WithEvents LabelKeyHelp As System.Windows.Forms.Label
    Friend WithEvents TextBoxNewPos1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents TextBoxCurPos1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents TextBoxNewPos2 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents TextBoxCurPos2 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents ButtonRestorePos1 As System.Windows.Forms.Button
    Friend WithEvents ButtonSavePos1 As System.Windows.Forms.Button
    Friend WithEvents ButtonRestorePos2 As System.Windows.Forms.Button
    Friend WithEvents ButtonSavePos2 As System.Windows.Forms.Button
End Class
