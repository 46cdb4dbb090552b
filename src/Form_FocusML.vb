' Provides a window for driving one or two focuser motors on a serial servo controller, plus
' keyboard shortcuts that also start and stop mount moves on Form1. Button and menu handlers build
' short text commands of the form ":XX#", with a "2" after the colon for motor 2. Commands that
' expect a reply go through SendCmdResp, which leaves the reply in the shared Rsp field for the
' caller to parse as hex. Commands that need no reply go through SendCmdNoResp. Many handlers
' chain others with PerformClick, for example set, then move, then read back. TimerM1 and TimerM2
' poll the moving flag after a move until the controller reports it has stopped.
Imports System.IO.Ports

Public Class Form_FocusML

    ''' <summary>
    ''' Whole seconds since DateTime's epoch, taken from Ticks / 10^7; SendCmdResp compares the
    ''' difference against Form1.ReadTimeout.
    ''' </summary>
    Private tickBegin As Long
    Private tickEnd As Long

    Dim Cmd As String = ""
    ''' <summary>
    ''' Last reply from SendCmdResp with the trailing "#" removed. Callers read it right after the
    ''' call, and it is empty when the port is closed or nothing arrived before the timeout.
    ''' </summary>
    Dim Rsp As String = "No responses received"
    ''' <summary>
    ''' Declared WithEvents so its focus and key events reach the KeyControl_* handlers below. The
    ''' form adds it at load time rather than in the designer.
    ''' </summary>
    Private WithEvents KeyControl As New KeyButton    'Need so that it can loose focus
    ''' <summary>
    ''' Running in/out totals shown beside each motor. Out steps add Inc1 or Inc2 and in steps
    ''' subtract it, so a negative total means net inwards.
    ''' </summary>
    Dim InOutCount1 As Integer = 0
    Dim InOutCount2 As Integer = 0
    Dim IOrealCount As Integer
    Dim IOrealCount2 As Integer
    Dim FocusTime As Integer
    Dim FocusTime2 As Integer
    Dim NormColor As Color
    Dim ActiveColor As Color
    Dim Ding As Boolean
    Dim TimeStartF, TimeEndF, TimeStartF2, TimeEndF2 As Single
    Dim ProgI, ProgO As Single
    Dim ProgI2, ProgO2 As Single
    Dim ReadDelay As Integer = 200
    Dim PrevSerialPort As String = ""
    ''' <summary>
    ''' Prefixes for log lines when ShowCommandsSent is on. SendCmdNoResp prepends the motor's
    ''' "--&gt;" prefix to each command it logs.
    ''' </summary>
    Dim M1out As String = "M1--> "
    Dim M2out As String = "M2--> "
    Dim M1in As String = "M1<-- "
    Dim M2in As String = "M2<-- "
    ''' <summary>
    ''' Step size, in controller position units, for each In/Out press. The combo box handlers
    ''' update it from either the selected item or typed text.
    ''' </summary>
    Dim Inc1 As Integer = 10
    Dim Inc2 As Integer = 10
    ''' <summary>
    ''' KeyHeld blocks key auto-repeat so one press gives one action until KeyUp. IgnoreKey suspends
    ''' key handling between a press and release of key code 18.
    ''' </summary>
    Dim KeyHeld As Boolean = False
    Dim IgnoreKey As Boolean = False
    ''' <summary>
    ''' Position text captured by the Save buttons and sent back as the new position by the Restore
    ''' buttons.
    ''' </summary>
    Dim M1save As String
    Dim M2save As String

    Private Sub Form_FocusML_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        'Form Starting POSITION...
        Dim w, h, x, y As Integer
        Dim s As String

        ' Brings the window back on screen if a saved location left it at negative coordinates.
        If Location.X < 0 Or Location.Y < 0 Then
            Location = New System.Drawing.Point(0, 0)
        End If

        ' Copies the dummy button's position, size and caption onto KeyControl, so the focusable
        ' control sits exactly where the designer placed the dummy.
        x = ButtonKeyboardDummy.Location.X
        y = ButtonKeyboardDummy.Location.Y
        'place KeyControl object on top of the keyboard dummy button
        w = ButtonKeyboardDummy.Size.Width
        h = ButtonKeyboardDummy.Size.Height
        s = ButtonKeyboardDummy.Text
        KeyControl.Size = New System.Drawing.Size(w, h)
        KeyControl.Location = New System.Drawing.Point(x, y)
        KeyControl.Text = s.ToCharArray
        Me.Controls.Add(KeyControl)
        ToolTip1.SetToolTip(KeyControl, "Click to activate keyboard control")
        ' Without BringToFront the dummy button drawn underneath would take the clicks.
        KeyControl.BringToFront()

        NormColor = Form1.NormColor
        ActiveColor = Form1.ActiveColor

        ' Both motor tabs stay disabled until ButtonConnect_Click opens the port.
        TabPage1.Enabled = False
        TabPage2.Enabled = False

    End Sub

    Private Sub Form_FocusML_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Saves the window size on Form1 so it can be used for the next showing.
        Form1.FocusMlW = Me.Width
        Form1.FocusMlH = Me.Height
    End Sub

    Private Sub ButtonClose_Click(sender As System.Object, e As System.EventArgs) Handles ButtonClose.Click
        Form1.FocusMlW = Me.Width
        Form1.FocusMlH = Me.Height
        ' Hides rather than closes, so the form instance, the open port and the timers stay alive.
        Me.Hide()
    End Sub

    Private Sub ServoControllerVersionToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ServoControllerVersionToolStripMenuItem.Click
        ' ":GV#" is the one query whose reply SendCmdResp reads as exactly two characters instead
        ' of waiting for "#".
        SendCmdResp(":GV#")
        TextBox1.SelectedText = "Firmware verison " & Rsp & vbCrLf
    End Sub

    Private Sub GetTemperatureToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles GetTemperatureToolStripMenuItem.Click
        Dim a As Single
        Dim b As Single
        SendCmdResp(":GT#")
        If Rsp = "" Then Exit Sub
        ' Reply is hex in half-degree units. For example "1E" gives 30 * 0.5 = 15.0 °C, and 15 * 9
        ' / 5 + 32 = 59.0 °F.
        a = Format(CInt("&H" & Rsp), "0") * 0.5
        b = (a * 9 / 5) + 32
        TextBox1.SelectedText = "Current temperature " & Format(a, "0.0") & "°C (" & Format(b, "0.0") & "°F)" & vbCrLf
    End Sub

    Private Sub CheckMotor1RunningToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CheckMotor1RunningToolStripMenuItem.Click
        Dim s As String = "Motor 1 Moving unknown"
        SendCmdResp(":GI#")
        ' Any reply other than "01" or "00", including an empty one after a timeout, leaves the
        ' "unknown" text.
        If Rsp = "01" Then s = "Motor 1 Moving"
        If Rsp = "00" Then s = "Motor 1 Not Moving"
        TextBox1.SelectedText = s & vbCrLf
    End Sub

    Private Sub CheckRunningForMotor2ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CheckRunningForMotor2ToolStripMenuItem.Click
        Dim s As String = "Motor 2 Moving unknown"
        SendCmdResp(":2GI#")
        If Rsp = "01" Then s = "Motor 2 Moving"
        If Rsp = "00" Then s = "Motor 2 Not Moving"
        TextBox1.SelectedText = s & vbCrLf
    End Sub

    Private Sub GetRedLedBacklight_Click(sender As System.Object, e As System.EventArgs) Handles GetRedLedBacklight.Click
        Dim i As Integer
        SendCmdResp(":GB#")
        If Rsp = "" Then Exit Sub
        ' Hex reply to decimal, for example "80" shows as 128.
        i = Format(CInt("&H" & Rsp), "0")
        TextBox1.SelectedText = "Current RED Led Backlight value " & i & vbCrLf
    End Sub

    Private Sub SetRedLedBacklight_Click(sender As System.Object, e As System.EventArgs) Handles SetRedLedBacklight.Click
        Dim s As String
        Dim c As String
        ' Selected value as two hex digits. For example 128 gives "80" and 5 gives "05", so the
        ' command is ":SB80#" or ":SB05#".
        s = Hex(ComboBoxRedBacklight.SelectedItem).PadLeft(2, "0")
        c = ":SB" & s & "#"
        SendCmdNoResp(c, M1out)
    End Sub

    Private Sub ShowCommandsSent_Click(sender As System.Object, e As System.EventArgs) Handles ShowCommandsSent.Click
        ' Toggles the check by hand. SendCmdResp and SendCmdNoResp read this flag to decide
        ' whether to log traffic.
        If ShowCommandsSent.Checked Then ShowCommandsSent.Checked = False Else ShowCommandsSent.Checked = True
    End Sub

    Private Sub ClearLoggingToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ClearLoggingToolStripMenuItem.Click
        TextBox1.Clear()
    End Sub

    Private Sub ButtonConnect_Click(sender As System.Object, e As System.EventArgs) Handles ButtonConnect.Click
        Dim s As String
        Dim TabNum As Integer

        ' Remembered so the user's tab can be reselected after the connection queries switch tabs.
        TabNum = TabControl1.SelectedIndex
        ' Only the first six characters of the list entry, trimmed, are used as the port name, for
        ' example "COM3" from a longer label. With no entry selected the error is logged.
        On Error GoTo Err
        s = Trim(Strings.Left(ToolStripComboBoxCom.Items.Item(ToolStripComboBoxCom.SelectedIndex), 6))

        If SerialPort1.IsOpen = False Then
            SerialPort1.PortName = s
            TextBox1.SelectedText = "Opening " & SerialPort1.PortName & vbCrLf
            Application.DoEvents()
            ' An error here or in any of the PerformClick queries below logs the message and leaves
            ' the rest of the setup undone.
            On Error GoTo Err
            SerialPort1.Open()

            ' Drops any bytes already waiting, so the first reply read is not mixed with stale
            ' data.
            Dim discard As String = SerialPort1.ReadExisting()
            ButtonConnect.Text = "Disconnect"
            TextBox1.SelectedText = "Connected " & SerialPort1.PortName & vbCrLf
            TabPage1.Enabled = True
            If DualMotorController.Checked Then TabPage2.Enabled = True
            ' Counters are zeroed only when connecting to a different port than the one last
            ' disconnected. Reconnecting to the same port keeps the in/out totals.
            If SerialPort1.PortName <> PrevSerialPort Then
                ZeroCounterFocus1()
                If DualMotorController.Checked Then ZeroCounterFocus2()
            End If
            TabControl1.SelectedIndex = 0
            ' The speed query doubles as a link test. A non-empty Rsp means the controller
            ' answered before the timeout, and only then are step mode and position read.
            ButtonGetSpeed1.PerformClick()  'Test connection
            If Rsp <> "" Then
                ButtonGH1.PerformClick()
                ButtonGetCurPos1.PerformClick()
                TabControl1.SelectedIndex = 1 'switch to tab1
            End If

            ' Motor 2 is queried only when the dual-motor option is checked. Its own speed reply
            ' gates its step-mode and position reads.
            If DualMotorController.Checked Then
                TabControl1.SelectedIndex = 1 'go to tab2
                ButtonGetSpeed2.PerformClick()
                If Rsp <> "" Then
                    ButtonGH2.PerformClick()    'Update step mode
                    ButtonGetCurPos2.PerformClick() 'Sync controller to actual position
                End If
            End If

            TabControl1.SelectedIndex = TabNum
        Else
            ' Any move still being polled is stopped before the port closes. PrevSerialPort is
            ' recorded so a later connect can tell whether the port changed.
            StopAny()
            PrevSerialPort = SerialPort1.PortName
            SerialPort1.Close()
            ButtonConnect.Text = "Connect"
            TextBox1.SelectedText = "Disconnected " & SerialPort1.PortName & vbCrLf
            TabPage1.Enabled = False
            TabPage2.Enabled = False
        End If
        Exit Sub
Err:
        ' Reached for both a bad port selection and a failed open or query; only the error text is
        ' logged.
        TextBox1.SelectedText = Err.Description & vbCrLf
    End Sub

    Private Sub SendCmdResp(ByVal Cmd As String)
        Dim M As String
        Dim NewRsp As String

        NewRsp = ""
        ' Rsp is cleared even when the port is closed, so callers that test Rsp after this call
        ' never see an older reply.
        Rsp = ""
        ' The motor tag for the log comes from the second character. ":2GP#" is logged as M2 and
        ' ":GP#" as M1.
        If Mid(Cmd, 2, 1) = "2" Then M = "M2" Else M = "M1"
        If SerialPort1.IsOpen Then
            NewRsp = ""
            SerialPort1.Write(Cmd)
            If ShowCommandsSent.Checked Then TextBox1.SelectedText = M & "--> " & Cmd & vbCrLf
            ' Seconds resolution means the timeout check can fire up to almost a second later than
            ' ReadTimeout.
            tickBegin = Int(System.DateTime.Now.Ticks / (10 ^ 7))

            ' The version reply is read until exactly two characters have arrived, since this loop
            ' does not look for a "#" terminator.
            If Cmd = ":GV#" Then
                Do While (Rsp.Length <> 2)
                    Rsp &= SerialPort1.ReadExisting()
                    tickEnd = Int(System.DateTime.Now.Ticks / (10 ^ 7))
                    If tickEnd - tickBegin > Form1.ReadTimeout Then
                        SerialPort1.DiscardInBuffer()
                        TextBox1.SelectedText = "Timeout reading response" & vbCrLf
                        Exit Do
                    End If
                Loop
            Else
                ' Other replies accumulate until the last character is "#". For example a ":GP#"
                ' reply arriving as "03" then "E8#" builds "03E8#".
                Do Until Strings.Right(Rsp, 1) = "#"
                    Rsp &= SerialPort1.ReadExisting()
                    tickEnd = Int(System.DateTime.Now.Ticks / (10 ^ 7))
                    If tickEnd - tickBegin > Form1.ReadTimeout Then
                        SerialPort1.DiscardInBuffer()
                        TextBox1.SelectedText = "Timeout reading response" & vbCrLf
                        Exit Do
                    End If
                Loop
            End If
            If Len(Rsp) > 0 Then
                If ShowCommandsSent.Checked Then TextBox1.SelectedText = M & "<-- " & Rsp & vbCrLf
                ' Strips the terminator so callers compare bare values. "03E8#" becomes "03E8",
                ' which the position handlers check for length 4.
                If Strings.Right(Rsp, 1) = "#" Then
                    Rsp = Mid$(Rsp, 1, Rsp.Length - 1)
                End If
            End If
        Else
            TextBox1.SelectedText = "Not connected" & vbCrLf
        End If
    End Sub

    Private Sub SendCmdNoResp(ByVal Cmd As String, ByVal Motor As String)
        ' Writes without waiting for an answer. When the port is closed the command is silently
        ' dropped, with no "Not connected" message.
        If SerialPort1.IsOpen Then
            SerialPort1.Write(Cmd)
            If ShowCommandsSent.Checked Then TextBox1.SelectedText = Motor & Cmd & vbCrLf
        End If
    End Sub

    Private Sub StopAny()
        ' Each timer is turned off before its stop button is clicked, so no further poll runs
        ' after the stop command.
        If TimerM1.Enabled Then
            TimerM1.Enabled = False
            ButtonFocusStop1.PerformClick()
        End If
        If TimerM2.Enabled Then
            TimerM2.Enabled = False
            ButtonFocusStop2.PerformClick()
        End If
    End Sub

    Private Sub ZeroCounterFocus1()
        InOutCount1 = 0
        TextBoxIOcount1.Text = InOutCount1
    End Sub

    Private Sub UpdateFocuscount1()
        ' Sign picks the label. For example -20 shows "-20 In" and 30 shows "30 Out"; zero counts
        ' as Out.
        If InOutCount1 < 0 Then
            TextBoxIOcount1.Text = InOutCount1 & " In"
        Else
            TextBoxIOcount1.Text = InOutCount1 & " Out"
        End If
    End Sub

    Private Sub ZeroCounterFocus2()
        InOutCount2 = 0
        TextBoxIOcount2.Text = InOutCount2
    End Sub

    Private Sub UpdateFocuscount2()
        If InOutCount2 < 0 Then
            TextBoxIOcount2.Text = InOutCount2 & " In"
        Else
            TextBoxIOcount2.Text = InOutCount2 & " Out"
        End If
    End Sub

    Private Sub ButtonGH1_Click(sender As System.Object, e As System.EventArgs) Handles ButtonGH1.Click
        SendCmdResp(":GH#")
        ' Step mode reply: "FF" means half step and "00" full step. Any other reply leaves the box
        ' unchanged.
        If Rsp = "FF" Then TextBoxStep1.Text = "Half"
        If Rsp = "00" Then TextBoxStep1.Text = "Full"
    End Sub

    Private Sub ButtonGetSpeed1_Click(sender As System.Object, e As System.EventArgs) Handles ButtonGetSpeed1.Click
        Dim s As Integer = -1
        SendCmdResp(":GD#")
        ' Reply codes match those sent by ButtonSetSpeed1, for example index 0 sends ":SD20#" and
        ' "20" reads back as "15 PPS". Unknown replies leave the box as it was.
        Select Case Rsp
            Case "20"
                TextBoxGetSpeed1.Text = "15 PPS"
            Case "10"
                TextBoxGetSpeed1.Text = "30 PPS"
            Case "08"
                TextBoxGetSpeed1.Text = "60 PPS"
            Case "04"
                TextBoxGetSpeed1.Text = "125 PPS"
            Case "02"
                TextBoxGetSpeed1.Text = "250 PPS"
        End Select
    End Sub

    Private Sub ButtonGetCurPos1_Click(sender As System.Object, e As System.EventArgs) Handles ButtonGetCurPos1.Click
        Dim i As Integer
        SendCmdResp(":GP#")
        ' Only a full four-hex-digit reply is accepted. For example "03E8" shows as "01000", while
        ' a short or empty reply leaves the box unchanged.
        If Rsp.Length = 4 Then
            i = CInt("&H" & Rsp)
            TextBoxCurPos1.Text = Format(i, "00000")
        End If
    End Sub

    Private Sub ButtonSetCurPos1_Click(sender As System.Object, e As System.EventArgs) Handles ButtonSetCurPos1.Click
        Dim s As String
        Dim c As String

        ' Position is clamped to the 16-bit range before encoding. For example "1000" becomes Hex
        ' "3E8", padded to "03E8", giving ":SP03E8#".
        If TextBoxCurPos1.Text > 65535 Then TextBoxCurPos1.Text = "65535"
        s = Hex(TextBoxCurPos1.Text).PadLeft(4, "0")
        c = ":SP" & s & "#"
        SendCmdNoResp(c, M1out)
    End Sub

    Private Sub ButtonGetNewPos1_Click(sender As System.Object, e As System.EventArgs) Handles ButtonGetNewPos1.Click
        Dim i As Integer
        SendCmdResp(":GN#")
        If Rsp.Length = 4 Then
            i = CInt("&H" & Rsp)
            TextBoxNewPos1.Text = Format(i, "00000")
        End If
    End Sub

    Private Sub ButtonSetNewPos1_Click(sender As System.Object, e As System.EventArgs) Handles ButtonSetNewPos1.Click
        Dim s As String
        Dim c As String
        ' Same clamping and four-digit hex encoding as the current-position setter, but sent with
        ' ":SN" to set the target.
        If TextBoxNewPos1.Text > 65535 Then TextBoxNewPos1.Text = "65535"
        s = Hex(TextBoxNewPos1.Text).PadLeft(4, "0")
        c = ":SN" & s & "#"
        SendCmdNoResp(c, M1out)
    End Sub

    Private Sub ButtonMoveNewPos1_Click(sender As System.Object, e As System.EventArgs) Handles ButtonMoveNewPos1.Click
        ' Starts the move to the previously set target and begins polling, so the moving label is
        ' cleared when TimerM1 sees the motor stop.
        SendCmdNoResp(":FG#", M1out)
        TimerM1.Enabled = True
        LabelMovingM1.Visible = True
    End Sub

    Private Sub ButtonSetSpeed1_Click(sender As System.Object, e As System.EventArgs) Handles ButtonSetSpeed1.Click
        ' List index maps to a speed code. Higher indexes send smaller codes, which GetSpeed reads
        ' back as faster PPS.
        Select Case ComboBoxMotorSpeed1.SelectedIndex
            Case 4  '250
                SendCmdNoResp(":SD02#", M1out)
            Case 3  '125
                SendCmdNoResp(":SD04#", M1out)
            Case 2  '60
                SendCmdNoResp(":SD08#", M1out)
            Case 1  '30
                SendCmdNoResp(":SD10#", M1out)
            Case 0  '15
                SendCmdNoResp(":SD20#", M1out)
        End Select
        ButtonGetSpeed1.PerformClick()    'Update GUI
    End Sub

    Private Sub ButtonSetStepFull1_Click(sender As System.Object, e As System.EventArgs) Handles ButtonSetStepFull1.Click
        SendCmdNoResp(":SF#", M1out)
        ButtonGH1.PerformClick()    'Update step mode
    End Sub

    Private Sub ButtonSetStepHalf1_Click(sender As System.Object, e As System.EventArgs) Handles ButtonSetStepHalf1.Click
        SendCmdNoResp(":SH#", M1out)
        ButtonGH1.PerformClick()    'Update step mode
    End Sub

    ''' <summary>
    ''' Resets only the local counter display; the controller's position is not changed.
    ''' </summary>
    Private Sub LabelZeroInOut1_Click(sender As System.Object, e As System.EventArgs) Handles LabelZeroInOut1.Click
        ZeroCounterFocus1()
        ButtonGH1.PerformClick()
    End Sub

    Private Sub ButtonIn1_Click(sender As System.Object, e As System.EventArgs) Handles ButtonIn1.Click
        Dim i As Integer
        SendCmdResp(":GP#")
        ' Reads the live position first, so the step is taken from where the motor actually is.
        ' For example "0100" (256) with Inc1 10 gives a target of 246, sent as "00246" through the
        ' set and move buttons; the result is floored at 0.
        If Rsp.Length = 4 Then
            i = CInt("&H" & Rsp)
            i = i - Inc1
            If i < 0 Then i = 0
            TextBoxNewPos1.Text = Format(i, "00000")
            ButtonSetNewPos1.PerformClick()
            ButtonMoveNewPos1.PerformClick()
            TimerM1.Enabled = True
            ' Counter changes by the full increment even when the target was clamped at 0.
            InOutCount1 = InOutCount1 - Inc1
            UpdateFocuscount1()
        End If
    End Sub

    Private Sub ButtonOut1_Click(sender As System.Object, e As System.EventArgs) Handles ButtonOut1.Click
        Dim i As Integer
        SendCmdResp(":GP#")
        If Rsp.Length = 4 Then
            i = CInt("&H" & Rsp)
            i = i + Inc1
            ' Upper clamp for the 16-bit position. For example 65530 + 10 is held at 65535, though
            ' the counter still adds 10.
            If i > 65535 Then i = 65535
            TextBoxNewPos1.Text = Format(i, "00000")
            ButtonSetNewPos1.PerformClick()
            ButtonMoveNewPos1.PerformClick()
            TimerM1.Enabled = True
            InOutCount1 = InOutCount1 + Inc1
            UpdateFocuscount1()
        End If
    End Sub

    Private Sub ComboBoxInc1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboBoxInc1.SelectedIndexChanged
        ' Selected list item becomes the step size. Typed text is handled separately by the
        ' TextChanged handler below.
        Inc1 = ComboBoxInc1.SelectedItem
    End Sub

    Private Sub ComboBoxInc1_TextChanged(sender As System.Object, e As System.EventArgs) Handles ComboBoxInc1.TextChanged
        Dim v As Integer
        ' Only text that parses as a whole number replaces Inc1; other text keeps the previous
        ' step.
        If Integer.TryParse(ComboBoxInc1.Text, v) Then Inc1 = v
    End Sub

    Private Sub ButtonFocusStop1_Click(sender As System.Object, e As System.EventArgs) Handles ButtonFocusStop1.Click
        SendCmdNoResp(":FQ#", M1out)
        LabelMovingM1.Visible = False
    End Sub

    ''' <summary>
    ''' Poll step for a move. "01" means still moving, so the position box is refreshed. "00" ends
    ''' polling with a final position read. Any other reply, such as an empty one after a timeout,
    ''' keeps the timer running.
    ''' </summary>
    Private Sub TimerM1_Tick(sender As System.Object, e As System.EventArgs) Handles TimerM1.Tick
        SendCmdResp(":GI#")
        If Rsp = "01" Then ButtonGetCurPos1.PerformClick()
        If Rsp = "00" Then
            LabelMovingM1.Visible = False
            TimerM1.Enabled = False
            ButtonGetCurPos1.PerformClick()
        End If
    End Sub

    Private Sub ButtonGH2_Click(sender As System.Object, e As System.EventArgs) Handles ButtonGH2.Click
        ' Motor 2 versions of the motor 1 handlers follow. They use the same reply formats but
        ' prefix each command with "2" and use Inc2, TimerM2 and the motor 2 boxes.
        SendCmdResp(":2GH#")
        If Rsp = "FF" Then TextBoxStep2.Text = "Half"
        If Rsp = "00" Then TextBoxStep2.Text = "Full"
    End Sub

    Private Sub ButtonGetSpeed2_Click(sender As System.Object, e As System.EventArgs) Handles ButtonGetSpeed2.Click
        Dim s As Integer = -1
        SendCmdResp(":2GD#")
        Select Case Rsp
            Case "20"
                TextBoxGetSpeed2.Text = "15 PPS"
            Case "10"
                TextBoxGetSpeed2.Text = "30 PPS"
            Case "08"
                TextBoxGetSpeed2.Text = "60 PPS"
            Case "04"
                TextBoxGetSpeed2.Text = "125 PPS"
            Case "02"
                TextBoxGetSpeed2.Text = "250 PPS"
        End Select
    End Sub

    Private Sub ButtonGetCurPos2_Click(sender As System.Object, e As System.EventArgs) Handles ButtonGetCurPos2.Click
        Dim i As Integer
        SendCmdResp(":2GP#")
        If Rsp.Length = 4 Then
            i = CInt("&H" & Rsp)
            TextBoxCurPos2.Text = Format(i, "00000")
        End If
    End Sub

    Private Sub ButtonSetCurPos2_Click(sender As System.Object, e As System.EventArgs) Handles ButtonSetCurPos2.Click
        Dim s As String
        Dim c As String

        ' Clamps to 65535, then encodes as four hex digits, for example 300 becomes ":2SP012C#".
        If TextBoxCurPos2.Text > 65535 Then TextBoxCurPos2.Text = "65535"
        s = Hex(TextBoxCurPos2.Text).PadLeft(4, "0")
        c = ":2SP" & s & "#"
        SendCmdNoResp(c, M2out)
    End Sub

    Private Sub ButtonGetNewPos2_Click(sender As System.Object, e As System.EventArgs) Handles ButtonGetNewPos2.Click
        Dim i As Integer
        SendCmdResp(":2GN#")
        If Rsp.Length = 4 Then
            i = CInt("&H" & Rsp)
            TextBoxNewPos2.Text = Format(i, "00000")
        End If
    End Sub

    Private Sub ButtonSetNewPos2_Click(sender As System.Object, e As System.EventArgs) Handles ButtonSetNewPos2.Click
        Dim s As String
        Dim c As String

        If TextBoxNewPos2.Text > 65535 Then TextBoxNewPos2.Text = "65535"
        s = Hex(TextBoxNewPos2.Text).PadLeft(4, "0")
        c = ":2SN" & s & "#"
        SendCmdNoResp(c, M2out)

    End Sub

    Private Sub ButtonMoveNewPos2_Click(sender As System.Object, e As System.EventArgs) Handles ButtonMoveNewPos2.Click
        SendCmdNoResp(":2FG#", M2out)
        LabelMovingM2.Visible = True
        ' Unlike the motor 1 version, the label is shown before the timer starts; either order
        ' leaves both set before the next tick.
        TimerM2.Enabled = True
    End Sub

    Private Sub ButtonSetSpeed2_Click(sender As System.Object, e As System.EventArgs) Handles ButtonSetSpeed2.Click
        Select Case ComboBoxMotorSpeed2.SelectedIndex
            Case 4  '250
                SendCmdNoResp(":2SD02#", M2out)
            Case 3  '125
                SendCmdNoResp(":2SD04#", M2out)
            Case 2  '60
                SendCmdNoResp(":2SD08#", M2out)
            Case 1  '30
                SendCmdNoResp(":2SD10#", M2out)
            Case 0  '15
                SendCmdNoResp(":2SD20#", M2out)
        End Select
        ButtonGetSpeed2.PerformClick()    'Update GUI
    End Sub

    Private Sub ButtonSetStepFull2_Click(sender As System.Object, e As System.EventArgs) Handles ButtonSetStepFull2.Click
        SendCmdNoResp(":2SF#", M2out)
        ButtonGH2.PerformClick()    'Update step mode
    End Sub

    Private Sub ButtonSetStepHalf2_Click(sender As System.Object, e As System.EventArgs) Handles ButtonSetStepHalf2.Click
        SendCmdNoResp(":2SH#", M2out)
        ButtonGH2.PerformClick()    'Update step mode
    End Sub

    Private Sub LabelZeroInOut2_Click(sender As System.Object, e As System.EventArgs) Handles LabelZeroInOut2.Click
        ZeroCounterFocus2()
    End Sub

    Private Sub Button1n2_Click(sender As System.Object, e As System.EventArgs) Handles ButtonIn2.Click
        Dim i As Integer
        SendCmdResp(":2GP#")
        If Rsp.Length = 4 Then
            ' Same read, offset, clamp and move sequence as ButtonIn1_Click, applied to motor 2
            ' with Inc2.
            i = CInt("&H" & Rsp)
            i = i - Inc2
            If i < 0 Then i = 0
            TextBoxNewPos2.Text = Format(i, "00000")
            ButtonSetNewPos2.PerformClick()
            ButtonMoveNewPos2.PerformClick()
            TimerM2.Enabled = True
            InOutCount2 = InOutCount2 - Inc2
            UpdateFocuscount2()
        End If
    End Sub

    Private Sub ButtonOut2_Click(sender As System.Object, e As System.EventArgs) Handles ButtonOut2.Click
        Dim i As Integer
        SendCmdResp(":2GP#")
        If Rsp.Length = 4 Then
            i = CInt("&H" & Rsp)
            i = i + Inc2
            If i > 65535 Then i = 65535
            TextBoxNewPos2.Text = Format(i, "00000")
            ButtonSetNewPos2.PerformClick()
            ButtonMoveNewPos2.PerformClick()
            TimerM2.Enabled = True
            InOutCount2 = InOutCount2 + Inc2
            UpdateFocuscount2()
        End If
    End Sub

    Private Sub ComboBoxInc2_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboBoxInc2.SelectedIndexChanged
        Inc2 = ComboBoxInc2.SelectedItem
    End Sub

    Private Sub ComboBoxInc2_TextChanged(sender As System.Object, e As System.EventArgs) Handles ComboBoxInc2.TextChanged
        Dim v As Integer
        If Integer.TryParse(ComboBoxInc2.Text, v) Then Inc2 = v
    End Sub

    Private Sub ButtonFocusStop2_Click(sender As System.Object, e As System.EventArgs) Handles ButtonFocusStop2.Click
        LabelMovingM2.Visible = False
        SendCmdNoResp(":2FQ#", M2out)
    End Sub

    ''' <summary>
    ''' Same polling rule as TimerM1_Tick, for motor 2.
    ''' </summary>
    Private Sub TimerM2_Tick(sender As System.Object, e As System.EventArgs) Handles TimerM2.Tick
        SendCmdResp(":2GI#")
        If Rsp = "01" Then ButtonGetCurPos2.PerformClick()
        If Rsp = "00" Then
            LabelMovingM2.Visible = False
            TimerM2.Enabled = False
            ButtonGetCurPos2.PerformClick()
        End If
    End Sub

    Private Sub KeyControl_GotFocus(sender As Object, e As System.EventArgs) Handles KeyControl.GotFocus
        ' Highlighting the control shows the user that arrow and focus keys are live only while it
        ' has focus.
        KeyControl.BackColor = ActiveColor
        LabelKey.Visible = True
    End Sub

    Private Sub KeyControl_LostFocus(sender As Object, e As System.EventArgs) Handles KeyControl.LostFocus
        KeyControl.BackColor = Color.Transparent
        LabelKey.Visible = False
    End Sub

    Private Sub KeyControl_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles KeyControl.KeyDown
        Dim s As String
        ' While IgnoreKey is set no key acts. After a press has been handled, KeyHeld blocks
        ' auto-repeat until KeyUp clears it.
        If IgnoreKey Then Exit Sub
        If KeyHeld Then Exit Sub
        s = e.KeyCode
        ' Key code 18 suspends all key handling until its own KeyUp clears IgnoreKey, so keys
        ' pressed with it do not move anything.
        If s = 18 Then
            IgnoreKey = True
            Exit Sub
        End If

        ' The focus keys act on whichever motor's tab is showing, so the same key drives motor 1
        ' on the first tab and motor 2 on the second.
        Select Case TabControl1.SelectedIndex
            Case 0
                Select Case s
                    'Focus Inwards
                    Case 33, 219, 100   'Page up, Left square bracket ([), numpad 4 - Motor1 IN
                        ButtonIn1.PerformClick()
                    'Focus Outwards
                    Case 34, 221, 102   'Page down, Right square bracket (]), numpad 6 - Motor1 OUT
                        ButtonOut1.PerformClick()
                End Select
            Case 1
                Select Case s
                    'Focus Inwards
                    Case 33, 219, 100   'Page up, Left square bracket ([), numpad 4 - Motor2 IN
                        ButtonIn2.PerformClick()
                    'Focus Outwards
                    Case 34, 221, 102   'Page down, Right square bracket (]), numpad 6 - Motor2 OUT
                        ButtonOut2.PerformClick()
                End Select
        End Select
        ' Direction keys start a move on Form1 only when its GroupBox1 is enabled and slew-time
        ' mode is off. KeyUp then ends the move, giving press-and-hold control.
        If Form1.GroupBox1.Enabled AndAlso Form1.CheckBoxSlewTime.Checked = False Then
            Select Case s
                Case 38, 101 'North
                    Form1.ProgNstart()
                Case 40, 98 'South
                    Form1.ProgSstart()
                Case 39, 99 'East
                    Form1.ProgEstart()
                Case 37, 97 'West
                    Form1.ProgWstart()
            End Select
        End If

        ' Set even when the key matched nothing, so any held key blocks further KeyDown work until
        ' it is released.
        KeyHeld = True
    End Sub

    Private Sub KeyControl_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles KeyControl.KeyUp
        Dim s As String = ""
        s = e.KeyCode
        ' While IgnoreKey is set, releases of other keys are ignored and KeyHeld stays as it was;
        ' only the release of key code 18 clears the flag.
        If IgnoreKey = False Then
            If Form1.GroupBox1.Enabled Then
                ' With slew-time mode off, release ends the move started in KeyDown. With it on,
                ' nothing starts on KeyDown and the release clicks Form1's direction button once
                ' instead.
                If Form1.CheckBoxSlewTime.Checked = False Then
                    Select Case s
                        Case 38, 101 'North
                            Form1.ProgNend()
                        Case 40, 98 'South
                            Form1.progSend()
                        Case 39, 99 'East
                            Form1.progEend()
                        Case 37, 97 'West
                            Form1.progWend()
                    End Select
                Else
                    Select Case s
                        Case 38, 101 'North
                            Form1.ButtonN.PerformClick()
                        Case 40, 98 'South
                            Form1.ButtonS.PerformClick()
                        Case 39, 99 'East
                            Form1.ButtonE.PerformClick()
                        Case 37, 97 'West
                            Form1.ButtonW.PerformClick()
                    End Select
                End If
            End If
            KeyHeld = False
        ElseIf s = 18 Then    'Alt
            IgnoreKey = False
        End If
    End Sub

    Private Sub DualMotorController_Click(sender As System.Object, e As System.EventArgs) Handles DualMotorController.Click
        ' Toggles the check and the motor 2 tab together, so the tab is usable only in dual-motor
        ' mode. ButtonConnect_Click reads the same check to decide whether to query motor 2.
        If DualMotorController.Checked Then
            DualMotorController.Checked = False
            TabPage2.Enabled = False
        Else
            DualMotorController.Checked = True
            TabPage2.Enabled = True
        End If
    End Sub

    Private Sub LabelKeyHelp_Click(sender As System.Object, e As System.EventArgs) Handles LabelKeyHelp.Click
        ' The same label both opens and closes the help window, depending on whether it is
        ' visible.
        If Form_FocusHelp.Visible Then
            Form_FocusHelp.Close()
        Else
            Form_FocusHelp.Show()
        End If
    End Sub

    Private Sub ButtonSavePos1_Click(sender As System.Object, e As System.EventArgs) Handles ButtonSavePos1.Click
        ' Saves the text currently shown for the current position, not a fresh read from the
        ' controller. Enabling Restore here means Restore becomes usable only after a save.
        M1save = TextBoxCurPos1.Text
        ButtonRestorePos1.Enabled = True
        TextBox1.SelectedText = "Saved Position " & M1save & vbCrLf
    End Sub

    Private Sub ButtonRestorePos1_Click(sender As System.Object, e As System.EventArgs) Handles ButtonRestorePos1.Click
        ' Restoring writes the saved text as the new target, then clicks set and move, so the
        ' clamping and hex encoding in ButtonSetNewPos1_Click apply to it.
        TextBoxNewPos1.Text = M1save
        TextBox1.SelectedText = "Restore Position " & M1save & vbCrLf
        ButtonSetNewPos1.PerformClick()
        ButtonMoveNewPos1.PerformClick()
    End Sub

    Private Sub ButtonSavePos2_Click(sender As System.Object, e As System.EventArgs) Handles ButtonSavePos2.Click
        M2save = TextBoxCurPos2.Text
        ButtonRestorePos2.Enabled = True
        TextBox1.SelectedText = "Saved Position " & M2save & vbCrLf
    End Sub

    Private Sub ButtonRestorePos2_Click(sender As System.Object, e As System.EventArgs) Handles ButtonRestorePos2.Click
        TextBoxNewPos2.Text = M2save
        TextBox1.SelectedText = "Restore Position " & M2save & vbCrLf
        ButtonSetNewPos2.PerformClick()
        ButtonMoveNewPos2.PerformClick()
    End Sub

    'disable the close box
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            ' The window class style is replaced outright rather than combined with the base
            ' value.
            Dim Params As CreateParams = MyBase.CreateParams
            Params.ClassStyle = &H208
            Return Params
        End Get
    End Property

End Class
