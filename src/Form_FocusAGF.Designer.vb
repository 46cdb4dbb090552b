<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_FocusAGF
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_FocusAGF))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ProgramToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ServoControllerVersionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InitializeResetControllerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowCommandsSentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ClearLoggingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnableControllerDebugToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TimedBeepToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripComboBoxCom = New System.Windows.Forms.ToolStripComboBox()
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TimerI = New System.Windows.Forms.Timer(Me.components)
        Me.TimerO = New System.Windows.Forms.Timer(Me.components)
        Me.TimerI2 = New System.Windows.Forms.Timer(Me.components)
        Me.TimerO2 = New System.Windows.Forms.Timer(Me.components)
        Me.TimerHomeO = New System.Windows.Forms.Timer(Me.components)
        Me.TimerHomeI = New System.Windows.Forms.Timer(Me.components)
        Me.TimerProgI2 = New System.Windows.Forms.Timer(Me.components)
        Me.TimerProgO2 = New System.Windows.Forms.Timer(Me.components)
        Me.TimerHomeI2 = New System.Windows.Forms.Timer(Me.components)
        Me.TimerHomeO2 = New System.Windows.Forms.Timer(Me.components)
        Me.TimerProgI = New System.Windows.Forms.Timer(Me.components)
        Me.TimerProgO = New System.Windows.Forms.Timer(Me.components)
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.ButtonConnect = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.CheckBoxRev1 = New System.Windows.Forms.CheckBox()
        Me.NumericUpDownFocus = New System.Windows.Forms.NumericUpDown()
        Me.CheckBoxFocusTime = New System.Windows.Forms.CheckBox()
        Me.ButtonHomeF = New System.Windows.Forms.Button()
        Me.ButtonClearFocus = New System.Windows.Forms.Button()
        Me.ButtonIn = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ButtonFocusStop = New System.Windows.Forms.Button()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.TextBoxIOcount = New System.Windows.Forms.TextBox()
        Me.ButtonOut = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.CheckBoxRev2 = New System.Windows.Forms.CheckBox()
        Me.NumericUpDownFocus2 = New System.Windows.Forms.NumericUpDown()
        Me.CheckBoxfocusTime2 = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ButtonFocusStop2 = New System.Windows.Forms.Button()
        Me.ButtonOut2 = New System.Windows.Forms.Button()
        Me.ButtonHomeF2 = New System.Windows.Forms.Button()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.TextBoxIOcount2 = New System.Windows.Forms.TextBox()
        Me.ButtonIn2 = New System.Windows.Forms.Button()
        Me.ButtonClearFocus2 = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ButtonKeyboardDummy = New System.Windows.Forms.Button()
        Me.LabelKey = New System.Windows.Forms.Label()
        Me.LabelKeyHelp = New System.Windows.Forms.Label()
        Me.MenuStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.NumericUpDownFocus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.NumericUpDownFocus2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox8.SuspendLayout()
        Me.SuspendLayout()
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
        Me.MenuStrip1.Size = New System.Drawing.Size(305, 27)
        Me.MenuStrip1.TabIndex = 2
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ProgramToolStripMenuItem
        '
        Me.ProgramToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator1, Me.ServoControllerVersionToolStripMenuItem, Me.InitializeResetControllerToolStripMenuItem, Me.ShowCommandsSentToolStripMenuItem, Me.ToolStripSeparator5, Me.ClearLoggingToolStripMenuItem, Me.EnableControllerDebugToolStripMenuItem, Me.TimedBeepToolStripMenuItem})
        Me.ProgramToolStripMenuItem.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProgramToolStripMenuItem.Name = "ProgramToolStripMenuItem"
        Me.ProgramToolStripMenuItem.Size = New System.Drawing.Size(53, 24)
        Me.ProgramToolStripMenuItem.Text = "Menu"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(238, 6)
        '
        'ServoControllerVersionToolStripMenuItem
        '
        Me.ServoControllerVersionToolStripMenuItem.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ServoControllerVersionToolStripMenuItem.Name = "ServoControllerVersionToolStripMenuItem"
        Me.ServoControllerVersionToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.ServoControllerVersionToolStripMenuItem.Text = "Get controller version"
        Me.ServoControllerVersionToolStripMenuItem.ToolTipText = "Get version of Microprocessor Controller"
        '
        'InitializeResetControllerToolStripMenuItem
        '
        Me.InitializeResetControllerToolStripMenuItem.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InitializeResetControllerToolStripMenuItem.Name = "InitializeResetControllerToolStripMenuItem"
        Me.InitializeResetControllerToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.InitializeResetControllerToolStripMenuItem.Text = "Initialize controller"
        Me.InitializeResetControllerToolStripMenuItem.ToolTipText = "Set pins 1-31 to LOW"
        '
        'ShowCommandsSentToolStripMenuItem
        '
        Me.ShowCommandsSentToolStripMenuItem.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShowCommandsSentToolStripMenuItem.Name = "ShowCommandsSentToolStripMenuItem"
        Me.ShowCommandsSentToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.ShowCommandsSentToolStripMenuItem.Text = "Show commands sent to AGF"
        Me.ShowCommandsSentToolStripMenuItem.ToolTipText = "Also shows acsii data sent to AGF controller"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(238, 6)
        '
        'ClearLoggingToolStripMenuItem
        '
        Me.ClearLoggingToolStripMenuItem.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClearLoggingToolStripMenuItem.Name = "ClearLoggingToolStripMenuItem"
        Me.ClearLoggingToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.ClearLoggingToolStripMenuItem.Text = "Clear status text"
        '
        'EnableControllerDebugToolStripMenuItem
        '
        Me.EnableControllerDebugToolStripMenuItem.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EnableControllerDebugToolStripMenuItem.Name = "EnableControllerDebugToolStripMenuItem"
        Me.EnableControllerDebugToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.EnableControllerDebugToolStripMenuItem.Text = "Enable controller debug"
        Me.EnableControllerDebugToolStripMenuItem.ToolTipText = "AGF controller will output commands received to Debug Terminal"
        '
        'TimedBeepToolStripMenuItem
        '
        Me.TimedBeepToolStripMenuItem.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TimedBeepToolStripMenuItem.Name = "TimedBeepToolStripMenuItem"
        Me.TimedBeepToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.TimedBeepToolStripMenuItem.Text = "Timed beep"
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
        'TextBox1
        '
        Me.TextBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox1.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox1.Location = New System.Drawing.Point(7, 165)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox1.Size = New System.Drawing.Size(290, 124)
        Me.TextBox1.TabIndex = 29
        Me.TextBox1.TabStop = False
        '
        'TimerI
        '
        '
        'TimerO
        '
        '
        'TimerI2
        '
        '
        'TimerO2
        '
        '
        'TimerHomeO
        '
        '
        'TimerHomeI
        '
        '
        'TimerProgI2
        '
        Me.TimerProgI2.Interval = 500
        '
        'TimerProgO2
        '
        Me.TimerProgO2.Interval = 500
        '
        'TimerHomeI2
        '
        '
        'TimerHomeO2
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
        'ButtonClose
        '
        Me.ButtonClose.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonClose.Location = New System.Drawing.Point(252, 3)
        Me.ButtonClose.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(48, 21)
        Me.ButtonClose.TabIndex = 56
        Me.ButtonClose.TabStop = False
        Me.ButtonClose.Text = "Close"
        Me.ButtonClose.UseVisualStyleBackColor = True
        '
        'ButtonConnect
        '
        Me.ButtonConnect.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonConnect.Location = New System.Drawing.Point(134, 3)
        Me.ButtonConnect.Name = "ButtonConnect"
        Me.ButtonConnect.Size = New System.Drawing.Size(92, 23)
        Me.ButtonConnect.TabIndex = 0
        Me.ButtonConnect.TabStop = False
        Me.ButtonConnect.Text = "Connect"
        Me.ButtonConnect.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(7, 32)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(290, 127)
        Me.TabControl1.TabIndex = 57
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.CheckBoxRev1)
        Me.TabPage1.Controls.Add(Me.NumericUpDownFocus)
        Me.TabPage1.Controls.Add(Me.CheckBoxFocusTime)
        Me.TabPage1.Controls.Add(Me.ButtonHomeF)
        Me.TabPage1.Controls.Add(Me.ButtonClearFocus)
        Me.TabPage1.Controls.Add(Me.ButtonIn)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.ButtonFocusStop)
        Me.TabPage1.Controls.Add(Me.GroupBox7)
        Me.TabPage1.Controls.Add(Me.ButtonOut)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(282, 101)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Motor 1"
        '
        'CheckBoxRev1
        '
        Me.CheckBoxRev1.AutoSize = True
        Me.CheckBoxRev1.Location = New System.Drawing.Point(218, 71)
        Me.CheckBoxRev1.Name = "CheckBoxRev1"
        Me.CheckBoxRev1.Size = New System.Drawing.Size(54, 17)
        Me.CheckBoxRev1.TabIndex = 49
        Me.CheckBoxRev1.Text = "Rev."
        Me.ToolTip1.SetToolTip(Me.CheckBoxRev1, "Reverse In-Out" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "direction")
        Me.CheckBoxRev1.UseVisualStyleBackColor = True
        '
        'NumericUpDownFocus
        '
        Me.NumericUpDownFocus.BackColor = System.Drawing.SystemColors.Control
        Me.NumericUpDownFocus.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDownFocus.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NumericUpDownFocus.Location = New System.Drawing.Point(97, 70)
        Me.NumericUpDownFocus.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NumericUpDownFocus.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NumericUpDownFocus.Name = "NumericUpDownFocus"
        Me.NumericUpDownFocus.Size = New System.Drawing.Size(76, 21)
        Me.NumericUpDownFocus.TabIndex = 47
        Me.NumericUpDownFocus.TabStop = False
        Me.NumericUpDownFocus.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDownFocus.Value = New Decimal(New Integer() {1000, 0, 0, 0})
        '
        'CheckBoxFocusTime
        '
        Me.CheckBoxFocusTime.AutoSize = True
        Me.CheckBoxFocusTime.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxFocusTime.Location = New System.Drawing.Point(25, 71)
        Me.CheckBoxFocusTime.Name = "CheckBoxFocusTime"
        Me.CheckBoxFocusTime.Size = New System.Drawing.Size(66, 17)
        Me.CheckBoxFocusTime.TabIndex = 46
        Me.CheckBoxFocusTime.TabStop = False
        Me.CheckBoxFocusTime.Text = "Timed"
        Me.CheckBoxFocusTime.UseVisualStyleBackColor = True
        '
        'ButtonHomeF
        '
        Me.ButtonHomeF.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonHomeF.Location = New System.Drawing.Point(12, 40)
        Me.ButtonHomeF.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonHomeF.Name = "ButtonHomeF"
        Me.ButtonHomeF.Size = New System.Drawing.Size(62, 21)
        Me.ButtonHomeF.TabIndex = 44
        Me.ButtonHomeF.TabStop = False
        Me.ButtonHomeF.Text = "1 Home"
        Me.ButtonHomeF.UseVisualStyleBackColor = True
        '
        'ButtonClearFocus
        '
        Me.ButtonClearFocus.FlatAppearance.BorderSize = 0
        Me.ButtonClearFocus.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonClearFocus.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonClearFocus.Location = New System.Drawing.Point(81, 40)
        Me.ButtonClearFocus.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.ButtonClearFocus.Name = "ButtonClearFocus"
        Me.ButtonClearFocus.Size = New System.Drawing.Size(62, 22)
        Me.ButtonClearFocus.TabIndex = 45
        Me.ButtonClearFocus.TabStop = False
        Me.ButtonClearFocus.Text = "1 Zero"
        Me.ButtonClearFocus.UseVisualStyleBackColor = True
        '
        'ButtonIn
        '
        Me.ButtonIn.Location = New System.Drawing.Point(9, 12)
        Me.ButtonIn.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonIn.Name = "ButtonIn"
        Me.ButtonIn.Size = New System.Drawing.Size(40, 21)
        Me.ButtonIn.TabIndex = 40
        Me.ButtonIn.Text = "In"
        Me.ButtonIn.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(176, 72)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(26, 13)
        Me.Label1.TabIndex = 48
        Me.Label1.Text = "ms"
        '
        'ButtonFocusStop
        '
        Me.ButtonFocusStop.Location = New System.Drawing.Point(52, 12)
        Me.ButtonFocusStop.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonFocusStop.Name = "ButtonFocusStop"
        Me.ButtonFocusStop.Size = New System.Drawing.Size(50, 21)
        Me.ButtonFocusStop.TabIndex = 42
        Me.ButtonFocusStop.Text = "Stop"
        Me.ButtonFocusStop.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.TextBoxIOcount)
        Me.GroupBox7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox7.Location = New System.Drawing.Point(160, 17)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(113, 36)
        Me.GroupBox7.TabIndex = 43
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "1 In-Out"
        '
        'TextBoxIOcount
        '
        Me.TextBoxIOcount.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxIOcount.BackColor = System.Drawing.SystemColors.Control
        Me.TextBoxIOcount.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxIOcount.Font = New System.Drawing.Font("Verdana", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxIOcount.Location = New System.Drawing.Point(6, 13)
        Me.TextBoxIOcount.Name = "TextBoxIOcount"
        Me.TextBoxIOcount.Size = New System.Drawing.Size(101, 17)
        Me.TextBoxIOcount.TabIndex = 18
        Me.TextBoxIOcount.Text = "0"
        Me.TextBoxIOcount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ButtonOut
        '
        Me.ButtonOut.Location = New System.Drawing.Point(105, 12)
        Me.ButtonOut.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonOut.Name = "ButtonOut"
        Me.ButtonOut.Size = New System.Drawing.Size(40, 21)
        Me.ButtonOut.TabIndex = 41
        Me.ButtonOut.Text = "Out"
        Me.ButtonOut.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage2.Controls.Add(Me.CheckBoxRev2)
        Me.TabPage2.Controls.Add(Me.NumericUpDownFocus2)
        Me.TabPage2.Controls.Add(Me.CheckBoxfocusTime2)
        Me.TabPage2.Controls.Add(Me.Label2)
        Me.TabPage2.Controls.Add(Me.ButtonFocusStop2)
        Me.TabPage2.Controls.Add(Me.ButtonOut2)
        Me.TabPage2.Controls.Add(Me.ButtonHomeF2)
        Me.TabPage2.Controls.Add(Me.GroupBox8)
        Me.TabPage2.Controls.Add(Me.ButtonIn2)
        Me.TabPage2.Controls.Add(Me.ButtonClearFocus2)
        Me.TabPage2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(282, 101)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Motor 2"
        '
        'CheckBoxRev2
        '
        Me.CheckBoxRev2.AutoSize = True
        Me.CheckBoxRev2.Location = New System.Drawing.Point(218, 71)
        Me.CheckBoxRev2.Name = "CheckBoxRev2"
        Me.CheckBoxRev2.Size = New System.Drawing.Size(54, 17)
        Me.CheckBoxRev2.TabIndex = 52
        Me.CheckBoxRev2.Text = "Rev."
        Me.ToolTip1.SetToolTip(Me.CheckBoxRev2, "Reverse In-Out" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "direction")
        Me.CheckBoxRev2.UseVisualStyleBackColor = True
        '
        'NumericUpDownFocus2
        '
        Me.NumericUpDownFocus2.BackColor = System.Drawing.SystemColors.Control
        Me.NumericUpDownFocus2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDownFocus2.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NumericUpDownFocus2.Location = New System.Drawing.Point(97, 70)
        Me.NumericUpDownFocus2.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NumericUpDownFocus2.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NumericUpDownFocus2.Name = "NumericUpDownFocus2"
        Me.NumericUpDownFocus2.Size = New System.Drawing.Size(76, 21)
        Me.NumericUpDownFocus2.TabIndex = 50
        Me.NumericUpDownFocus2.TabStop = False
        Me.NumericUpDownFocus2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDownFocus2.Value = New Decimal(New Integer() {1000, 0, 0, 0})
        '
        'CheckBoxfocusTime2
        '
        Me.CheckBoxfocusTime2.AutoSize = True
        Me.CheckBoxfocusTime2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxfocusTime2.Location = New System.Drawing.Point(25, 71)
        Me.CheckBoxfocusTime2.Name = "CheckBoxfocusTime2"
        Me.CheckBoxfocusTime2.Size = New System.Drawing.Size(66, 17)
        Me.CheckBoxfocusTime2.TabIndex = 49
        Me.CheckBoxfocusTime2.TabStop = False
        Me.CheckBoxfocusTime2.Text = "Timed"
        Me.CheckBoxfocusTime2.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(176, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(26, 13)
        Me.Label2.TabIndex = 51
        Me.Label2.Text = "ms"
        '
        'ButtonFocusStop2
        '
        Me.ButtonFocusStop2.Location = New System.Drawing.Point(52, 12)
        Me.ButtonFocusStop2.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonFocusStop2.Name = "ButtonFocusStop2"
        Me.ButtonFocusStop2.Size = New System.Drawing.Size(50, 21)
        Me.ButtonFocusStop2.TabIndex = 34
        Me.ButtonFocusStop2.Text = "Stop"
        Me.ButtonFocusStop2.UseVisualStyleBackColor = True
        '
        'ButtonOut2
        '
        Me.ButtonOut2.Location = New System.Drawing.Point(105, 12)
        Me.ButtonOut2.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonOut2.Name = "ButtonOut2"
        Me.ButtonOut2.Size = New System.Drawing.Size(40, 21)
        Me.ButtonOut2.TabIndex = 33
        Me.ButtonOut2.Text = "Out"
        Me.ButtonOut2.UseVisualStyleBackColor = True
        '
        'ButtonHomeF2
        '
        Me.ButtonHomeF2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonHomeF2.Location = New System.Drawing.Point(12, 40)
        Me.ButtonHomeF2.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonHomeF2.Name = "ButtonHomeF2"
        Me.ButtonHomeF2.Size = New System.Drawing.Size(62, 21)
        Me.ButtonHomeF2.TabIndex = 36
        Me.ButtonHomeF2.TabStop = False
        Me.ButtonHomeF2.Text = "2 Home"
        Me.ButtonHomeF2.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.TextBoxIOcount2)
        Me.GroupBox8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox8.Location = New System.Drawing.Point(160, 17)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(113, 36)
        Me.GroupBox8.TabIndex = 35
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "2 In-Out"
        '
        'TextBoxIOcount2
        '
        Me.TextBoxIOcount2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxIOcount2.BackColor = System.Drawing.SystemColors.Control
        Me.TextBoxIOcount2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxIOcount2.Font = New System.Drawing.Font("Verdana", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxIOcount2.Location = New System.Drawing.Point(6, 13)
        Me.TextBoxIOcount2.Name = "TextBoxIOcount2"
        Me.TextBoxIOcount2.Size = New System.Drawing.Size(101, 17)
        Me.TextBoxIOcount2.TabIndex = 18
        Me.TextBoxIOcount2.Text = "0"
        Me.TextBoxIOcount2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ButtonIn2
        '
        Me.ButtonIn2.Location = New System.Drawing.Point(9, 12)
        Me.ButtonIn2.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonIn2.Name = "ButtonIn2"
        Me.ButtonIn2.Size = New System.Drawing.Size(40, 21)
        Me.ButtonIn2.TabIndex = 32
        Me.ButtonIn2.Text = "In"
        Me.ButtonIn2.UseVisualStyleBackColor = True
        '
        'ButtonClearFocus2
        '
        Me.ButtonClearFocus2.FlatAppearance.BorderSize = 0
        Me.ButtonClearFocus2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonClearFocus2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonClearFocus2.Location = New System.Drawing.Point(81, 40)
        Me.ButtonClearFocus2.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.ButtonClearFocus2.Name = "ButtonClearFocus2"
        Me.ButtonClearFocus2.Size = New System.Drawing.Size(62, 22)
        Me.ButtonClearFocus2.TabIndex = 37
        Me.ButtonClearFocus2.TabStop = False
        Me.ButtonClearFocus2.Text = "2 Zero"
        Me.ButtonClearFocus2.UseVisualStyleBackColor = True
        '
        'ButtonKeyboardDummy
        '
        Me.ButtonKeyboardDummy.Location = New System.Drawing.Point(247, 26)
        Me.ButtonKeyboardDummy.Name = "ButtonKeyboardDummy"
        Me.ButtonKeyboardDummy.Size = New System.Drawing.Size(32, 21)
        Me.ButtonKeyboardDummy.TabIndex = 59
        Me.ButtonKeyboardDummy.Text = "KB"
        Me.ToolTip1.SetToolTip(Me.ButtonKeyboardDummy, "Click to activate keyboard control")
        Me.ButtonKeyboardDummy.UseVisualStyleBackColor = True
        Me.ButtonKeyboardDummy.Visible = False
        '
        'LabelKey
        '
        Me.LabelKey.AutoSize = True
        Me.LabelKey.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelKey.ForeColor = System.Drawing.Color.LimeGreen
        Me.LabelKey.Location = New System.Drawing.Point(231, 27)
        Me.LabelKey.Name = "LabelKey"
        Me.LabelKey.Size = New System.Drawing.Size(19, 18)
        Me.LabelKey.TabIndex = 75
        Me.LabelKey.Text = "•"
        Me.LabelKey.Visible = False
        '
        'LabelKeyHelp
        '
        Me.LabelKeyHelp.AutoSize = True
        Me.LabelKeyHelp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelKeyHelp.Location = New System.Drawing.Point(283, 29)
        Me.LabelKeyHelp.Name = "LabelKeyHelp"
        Me.LabelKeyHelp.Size = New System.Drawing.Size(15, 15)
        Me.LabelKeyHelp.TabIndex = 76
        Me.LabelKeyHelp.Text = "?"
        Me.ToolTip1.SetToolTip(Me.LabelKeyHelp, "Keyboard Help")
        '
        'Form_FocusAGF
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(305, 293)
        Me.Controls.Add(Me.LabelKeyHelp)
        Me.Controls.Add(Me.ButtonKeyboardDummy)
        Me.Controls.Add(Me.LabelKey)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ButtonConnect)
        Me.Controls.Add(Me.ButtonClose)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.DataBindings.Add(New System.Windows.Forms.Binding("Location", My.MySettings.Default, "FocusAgfPos", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = My.MySettings.Default.FocusAgfPos
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_FocusAGF"
        Me.Text = "WELTEDEX Focus AGF Box"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.NumericUpDownFocus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.NumericUpDownFocus2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ProgramToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ' "WithEvents" creates the space below where we can call these procedures
    Friend WithEvents ClearLoggingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ServoControllerVersionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InitializeResetControllerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowCommandsSentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EnableControllerDebugToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripComboBoxCom As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TimerI As System.Windows.Forms.Timer
    Friend WithEvents TimerO As System.Windows.Forms.Timer
    Friend WithEvents TimerI2 As System.Windows.Forms.Timer
    Friend WithEvents TimerO2 As System.Windows.Forms.Timer
    Friend WithEvents TimerHomeO As System.Windows.Forms.Timer
    Friend WithEvents TimerHomeI As System.Windows.Forms.Timer
    Friend WithEvents TimerProgI2 As System.Windows.Forms.Timer
    Friend WithEvents TimerProgO2 As System.Windows.Forms.Timer
    Friend WithEvents TimerHomeI2 As System.Windows.Forms.Timer
    Friend WithEvents TimerHomeO2 As System.Windows.Forms.Timer
    Friend WithEvents TimerProgI As System.Windows.Forms.Timer
    Friend WithEvents TimerProgO As System.Windows.Forms.Timer
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
    Friend WithEvents TimedBeepToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ButtonConnect As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Public WithEvents NumericUpDownFocus As System.Windows.Forms.NumericUpDown
    Friend WithEvents CheckBoxFocusTime As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonHomeF As System.Windows.Forms.Button
    Friend WithEvents ButtonClearFocus As System.Windows.Forms.Button
    Friend WithEvents ButtonIn As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ButtonFocusStop As System.Windows.Forms.Button
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBoxIOcount As System.Windows.Forms.TextBox
    Friend WithEvents ButtonOut As System.Windows.Forms.Button
    Public WithEvents NumericUpDownFocus2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents CheckBoxfocusTime2 As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ButtonFocusStop2 As System.Windows.Forms.Button
    Friend WithEvents ButtonOut2 As System.Windows.Forms.Button
    Friend WithEvents ButtonHomeF2 As System.Windows.Forms.Button
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBoxIOcount2 As System.Windows.Forms.TextBox
    Friend WithEvents ButtonIn2 As System.Windows.Forms.Button
    Friend WithEvents ButtonClearFocus2 As System.Windows.Forms.Button
    Friend WithEvents CheckBoxRev1 As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents CheckBoxRev2 As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonKeyboardDummy As System.Windows.Forms.Button
    Friend WithEvents LabelKey As System.Windows.Forms.Label
    Friend WithEvents LabelKeyHelp As System.Windows.Forms.Label

End Class
