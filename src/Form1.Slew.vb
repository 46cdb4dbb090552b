' Drives the mount's manual motion from this form: choosing button and centering rates, nudging
' north, south, east or west, and tracking how far each axis has moved. There are two motion
' modes, picked by CheckBoxSlewTime. In timed mode a button click starts a move and arms a
' one-shot timer of SlewTime milliseconds. In progressive mode the move runs from mouse-down or
' key-down until release, and elapsed time is added to the counters. Keyboard handlers pass key
' presses to the same start, end and click routines, including the focuser's on Form_FOCUS. Saved
' RA/DEC pairs are read from and sent back to the mount through Form_RA_DEC.
Imports System.IO.Ports
Imports ASCOM
Imports ASCOM.DriverAccess
Imports ASCOM.Utilities
Imports System.Math
Imports System.Threading

Partial Public Class Form1

    ''' <summary>
    ''' Halts whatever is moving by clicking the stop button through code, so the same timer
    ''' shutdown and stop command run as for a user click. The slew stop runs only when one of the
    ''' four timed-move timers is enabled, and the focus stop only when a focuser timer is enabled.
    ''' </summary>
    Private Sub StopAny()
        If TimerN.Enabled = True Or TimerS.Enabled = True Or TimerE.Enabled = True Or TimerW.Enabled = True Then
            ButtonSlewStop.PerformClick()
        End If
        If Form_FOCUS.TimerI.Enabled = True Or Form_FOCUS.TimerO.Enabled = True Then
            Form_FOCUS.ButtonFocusStop.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Rate buttons 1 to 6 map to fixed labels and rate commands. Nothing happens, not even storing
    ''' SlewRateIndex, unless the serial port, the socket or the driver connection is open. An index
    ''' outside 1 to 6 matches no Case, so Slew_Cmd keeps its previous value and that command is
    ''' sent again.
    ''' </summary>
    Public Sub SetSlewRate(ByVal index As Integer)
        If SerialPort1.IsOpen Or SocketIsOpen Or IsConnected Then
            SlewRateIndex = index
            ' Each Case sets the one chosen label to the active colour and all the others, the
            ' variable centering label included, to inactive, so exactly one rate shows as
            ' selected.
            Select Case index
                Case Is = 1
                    Slew_Rate = "0.25x"
                    Slew_Cmd = ":RG0#"
                    LabelSlewRate25.BackColor = RateActiveColor
                    LabelSlewRate50.BackColor = RateInactiveColor
                    LabelSlewRate10.BackColor = RateInactiveColor
                    LabelSlewRate12.BackColor = RateInactiveColor
                    LabelSlewRate64.BackColor = RateInactiveColor
                    LabelSlewRate600.BackColor = RateInactiveColor
                    LabelCenterRateVar.BackColor = RateInactiveColor
                Case Is = 2
                    Slew_Rate = "0.5x"
                    Slew_Cmd = ":RG1#"
                    LabelSlewRate25.BackColor = RateInactiveColor
                    LabelSlewRate50.BackColor = RateActiveColor
                    LabelSlewRate10.BackColor = RateInactiveColor
                    LabelSlewRate12.BackColor = RateInactiveColor
                    LabelSlewRate64.BackColor = RateInactiveColor
                    LabelSlewRate600.BackColor = RateInactiveColor
                    LabelCenterRateVar.BackColor = RateInactiveColor
                Case Is = 3
                    Slew_Rate = "1.0x"
                    Slew_Cmd = ":RG2#"
                    LabelSlewRate25.BackColor = RateInactiveColor
                    LabelSlewRate50.BackColor = RateInactiveColor
                    LabelSlewRate10.BackColor = RateActiveColor
                    LabelSlewRate12.BackColor = RateInactiveColor
                    LabelSlewRate64.BackColor = RateInactiveColor
                    LabelSlewRate600.BackColor = RateInactiveColor
                    LabelCenterRateVar.BackColor = RateInactiveColor
                Case Is = 4
                    Slew_Rate = "12x"
                    Slew_Cmd = ":RC0#"
                    LabelSlewRate25.BackColor = RateInactiveColor
                    LabelSlewRate50.BackColor = RateInactiveColor
                    LabelSlewRate10.BackColor = RateInactiveColor
                    LabelSlewRate12.BackColor = RateActiveColor
                    LabelSlewRate64.BackColor = RateInactiveColor
                    LabelSlewRate600.BackColor = RateInactiveColor
                    LabelCenterRateVar.BackColor = RateInactiveColor
                Case Is = 5
                    Slew_Rate = "64x"
                    Slew_Cmd = ":RC1#"
                    LabelSlewRate25.BackColor = RateInactiveColor
                    LabelSlewRate50.BackColor = RateInactiveColor
                    LabelSlewRate10.BackColor = RateInactiveColor
                    LabelSlewRate12.BackColor = RateInactiveColor
                    LabelSlewRate64.BackColor = RateActiveColor
                    LabelSlewRate600.BackColor = RateInactiveColor
                    LabelCenterRateVar.BackColor = RateInactiveColor
                Case Is = 6
                    Slew_Rate = "600x"
                    Slew_Cmd = ":RC2#"
                    LabelSlewRate25.BackColor = RateInactiveColor
                    LabelSlewRate50.BackColor = RateInactiveColor
                    LabelSlewRate10.BackColor = RateInactiveColor
                    LabelSlewRate12.BackColor = RateInactiveColor
                    LabelSlewRate64.BackColor = RateInactiveColor
                    LabelSlewRate600.BackColor = RateActiveColor
                    LabelCenterRateVar.BackColor = RateInactiveColor
            End Select
            ' CurrentRate keeps the last rate command so later code can see which button rate is
            ' in force.
            Cmd = Slew_Cmd
            CurrentRate = Slew_Cmd
            SendReceiveAP(Cmd, "Button Rate", False, 0)
            StatusLabel.Text = "Button rate set to " & Slew_Rate
        End If

    End Sub

    ''' <summary>
    ''' Each fixed-rate label applies its rate index, then records the active colour in the matching
    ''' SHC slot, from SHC1 for the slowest label up to SHC6 for 600x.
    ''' </summary>
    Private Sub LabelSlewRate25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelSlewRate25.Click
        SetSlewRate(1)
        SHC1 = RateActiveColor
    End Sub

    Private Sub LabelSlewRate50_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelSlewRate50.Click
        SetSlewRate(2)
        SHC2 = RateActiveColor
    End Sub

    Public Sub LabelSlewRate10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelSlewRate10.Click
        SetSlewRate(3)
        SHC3 = RateActiveColor
    End Sub

    Private Sub LabelSlewRate12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelSlewRate12.Click
        SetSlewRate(4)
        SHC4 = RateActiveColor
    End Sub

    Private Sub LabelSlewRate64_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelSlewRate64.Click
        SetSlewRate(5)
        SHC5 = RateActiveColor
    End Sub

    Private Sub LabelSlewRate600_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelSlewRate600.Click
        SetSlewRate(6)
        SHC6 = RateActiveColor
    End Sub

    ''' <summary>
    ''' The variable centering label uses the numeric box value rather than a fixed index and
    ''' records its colour in SHC7.
    ''' </summary>
    Private Sub LabelCenterRateVar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelCenterRateVar.Click
        SetVarCenterRate()
        SHC7 = RateActiveColor
    End Sub

    ''' <summary>
    ''' Builds the centering-rate command from NumericUpDownRateC, padded to at least three digits:
    ''' a value of 5 gives ":Rc005#", and 250 gives ":Rc250#". Unlike SetSlewRate it does not check
    ''' that a connection is open before sending. It also clears the six fixed-rate labels so the
    ''' variable rate is the only one shown active.
    ''' </summary>
    Public Sub SetVarCenterRate()
        Slew_Rate = NumericUpDownRateC.Value & "x"
        Slew_Cmd = ":Rc" & Format(NumericUpDownRateC.Value, "000") & "#"
        LabelCenterRateVar.BackColor = RateActiveColor
        CurrentRate = Slew_Cmd
        Cmd = Slew_Cmd
        SendReceiveAP(Cmd, "Var. Center Rate", False, 0)
        StatusLabel.Text = "GTOCP3 centering rate set to " & Slew_Rate
        LabelSlewRate25.BackColor = RateInactiveColor
        LabelSlewRate50.BackColor = RateInactiveColor
        LabelSlewRate10.BackColor = RateInactiveColor
        LabelSlewRate12.BackColor = RateInactiveColor
        LabelSlewRate64.BackColor = RateInactiveColor
        LabelSlewRate600.BackColor = RateInactiveColor

    End Sub

    ''' <summary>
    ''' Sets the slew rate, as opposed to the button rate, from NumericUpDownRate, padded to four
    ''' digits, so 120 gives ":Rs0120#". It leaves CurrentRate and the fixed-rate labels unchanged,
    ''' so the button-rate selection still shows.
    ''' </summary>
    Private Sub LabelSlewRateVar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelSlewRateVar.Click
        Slew_Rate = NumericUpDownRate.Value & "x"
        Cmd = ":Rs" & Format(NumericUpDownRate.Value, "0000") & "#"
        LabelSlewRateVar.BackColor = RateActiveColor
        SendReceiveAP(Cmd, "Var. Slew Rate", False, 0)
        StatusLabel.Text = "GTOCP3 slew rate set to " & Slew_Rate
    End Sub

    ''' <summary>
    ''' All eight movement timers are disabled before the stop command goes out, so no tick can fire
    ''' another move or progress update after the mount has been told to stop.
    ''' </summary>
    Sub ButtonSlewStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSlewStop.Click
        TimerN.Enabled = False
        TimerS.Enabled = False
        TimerE.Enabled = False
        TimerW.Enabled = False
        TimerProgN.Enabled = False
        TimerProgS.Enabled = False
        TimerProgE.Enabled = False
        TimerProgW.Enabled = False
        AP_Command("Stop")
    End Sub

    ''' <summary>
    ''' Shows the signed north/south counter with a direction letter: negative values read as south
    ''' and keep their sign, so -1500 shows "-1500 S" and 0 shows "0 N".
    ''' </summary>
    Public Sub UpdateNScount()
        If NorthSouthCount < 0 Then
            TextBoxNScount.Text = NorthSouthCount & " S"
        Else
            TextBoxNScount.Text = NorthSouthCount & " N"
        End If
    End Sub

    ''' <summary>
    ''' Same display rule for east/west: negative means west, so -200 shows "-200 W" and 0 shows "0
    ''' E".
    ''' </summary>
    Public Sub UpdateEWcount()
        If EastWestCount < 0 Then
            TextBoxEWcount.Text = EastWestCount & " W"
        Else
            TextBoxEWcount.Text = EastWestCount & " E"
        End If
    End Sub

    ''' <summary>
    ''' Timed moves run only when CheckBoxSlewTime is ticked; in progressive mode the click does
    ''' nothing here and the mouse-down and mouse-up handlers drive the move instead.
    ''' </summary>
    Sub ButtonN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonN.Click
        If CheckBoxSlewTime.Checked Then
            SlewTime = NumericUpDownSlew.Value
            If Not CheckBoxFlipNS.Checked Then
                ' NSrealCount is the counter value expected once the move ends. North adds the
                ' slew time, but with CheckBoxFlipNS ticked the sign is reversed, so a 500 ms
                ' north move from 1000 gives 1500, or 500 when flipped.
                NSrealCount = NorthSouthCount + SlewTime
            Else
                NSrealCount = NorthSouthCount - SlewTime
            End If
            AP_Command("N")
            ' SlewTime is used directly as a timer interval, so it is in milliseconds, and TimerN
            ' fires once that time has passed. The opposite TimerS is disabled so a pending south
            ' timeout cannot cut this move short.
            TimerN.Interval = SlewTime
            TimerN.Enabled = True
            TimerS.Enabled = False
            ' Sets ProgN to the number of TimerProgN intervals that fit in the slew, less one. For
            ' example, 1000 ms over a 100 ms interval gives 9.
            ProgN = SlewTime / TimerProgN.Interval - 1
            TimerProgN.Enabled = True
        End If
    End Sub

    Sub ButtonS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonS.Click
        If CheckBoxSlewTime.Checked Then
            SlewTime = NumericUpDownSlew.Value
            If Not CheckBoxFlipNS.Checked Then
                ' South subtracts from the counter, and the flip checkbox reverses it, mirroring
                ' ButtonN_Click.
                NSrealCount = NorthSouthCount - SlewTime
            Else
                NSrealCount = NorthSouthCount + SlewTime
            End If
            AP_Command("S")
            TimerS.Interval = SlewTime
            TimerS.Enabled = True
            TimerN.Enabled = False
            ProgS = SlewTime / TimerProgS.Interval - 1
            TimerProgS.Enabled = True
        End If
    End Sub

    Sub ButtonE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonE.Click
        If CheckBoxSlewTime.Checked Then
            SlewTime = NumericUpDownSlew.Value
            If Not CheckBoxFlipEW.Checked Then
                ' East adds the slew time to the east/west counter, or subtracts it when
                ' CheckBoxFlipEW is ticked.
                EWrealCount = EastWestCount + SlewTime
            Else
                EWrealCount = EastWestCount - SlewTime
            End If
            AP_Command("E")
            TimerE.Interval = SlewTime
            TimerE.Enabled = True
            TimerW.Enabled = False
            ProgE = SlewTime / TimerProgE.Interval - 1
            TimerProgE.Enabled = True
        End If
    End Sub

    Sub ButtonW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonW.Click
        If CheckBoxSlewTime.Checked Then
            SlewTime = NumericUpDownSlew.Value
            If Not CheckBoxFlipEW.Checked Then
                ' West subtracts the slew time, or adds it when flipped, and disables TimerE in
                ' the same way north and south cancel each other.
                EWrealCount = EastWestCount - SlewTime
            Else
                EWrealCount = EastWestCount + SlewTime
            End If
            AP_Command("W")
            TimerW.Interval = SlewTime
            TimerW.Enabled = True
            TimerE.Enabled = False
            ProgW = SlewTime / TimerProgW.Interval - 1
            TimerProgW.Enabled = True
        End If
    End Sub

    ' mouse down/up controls for slew buttons
    Private Sub ButtonN_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonN.MouseDown
        ' The mouse handlers act only in progressive mode, so the move lasts exactly as long as
        ' the button is held down.
        If CheckBoxSlewTime.Checked = False Then
            ProgNstart()    'Old style progressive click.
        End If
    End Sub

    Private Sub ButtonN_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonN.MouseUp
        If CheckBoxSlewTime.Checked = False Then
            ProgNend()    'Old style progressive click.
        End If
    End Sub

    Private Sub ButtonS_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonS.MouseDown
        If CheckBoxSlewTime.Checked = False Then
            ProgSstart()      'Old style progressive click.
        End If
    End Sub

    Private Sub ButtonS_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonS.MouseUp
        If CheckBoxSlewTime.Checked = False Then
            progSend()      'Old style progressive click.
        End If
    End Sub

    Private Sub ButtonE_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonE.MouseDown
        If CheckBoxSlewTime.Checked = False Then
            ProgEstart()      'Old style progressive click.
        End If
    End Sub

    Private Sub ButtonE_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonE.MouseUp
        If CheckBoxSlewTime.Checked = False Then
            progEend()      'Old style progressive click.
        End If
    End Sub

    Private Sub ButtonW_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonW.MouseDown
        If CheckBoxSlewTime.Checked = False Then
            ProgWstart()      'Old style progressive click.
        End If

    End Sub

    Private Sub ButtonW_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonW.MouseUp
        If CheckBoxSlewTime.Checked = False Then
            progWend()      'Old style progressive click.

        End If
    End Sub

    ' *******************************************************


    Public Sub ProgNstart()
        ' Starts the move, then takes a start timestamp and a snapshot of the counter; ProgNend
        ' works out the distance from these. ProgN is set to 1000000 because no end time is known
        ' in progressive mode.
        AP_Command("N")
        TimeStart = DateAndTime.Timer
        NSrealCount = NorthSouthCount
        ProgN = 1000000
        TimerProgN.Enabled = True
    End Sub
    ''' <summary>
    ''' DateAndTime.Timer gives seconds since midnight, so the elapsed seconds times 1000 gives
    ''' milliseconds, matching the timed-mode units. Holding north for 2.5 s from a count of 1000
    ''' gives 3500, or -1500 with the flip checkbox ticked.
    ''' </summary>
    Public Sub ProgNend()
        AP_Command("StopN")
        TimeEnd = DateAndTime.Timer
        If Not CheckBoxFlipNS.Checked Then
            NorthSouthCount = NSrealCount + 1000 * (TimeEnd - TimeStart)
        Else
            NorthSouthCount = NSrealCount - 1000 * (TimeEnd - TimeStart)
        End If
        TimerProgN.Enabled = False
        UpdateNScount()
    End Sub

    ''' <summary>
    ''' TimeStart and TimeEnd are shared by all four directions, so a second direction started
    ''' before the first ends overwrites the start time.
    ''' </summary>
    Public Sub ProgSstart()
        AP_Command("S")
        TimeStart = DateAndTime.Timer
        NSrealCount = NorthSouthCount
        ProgS = 1000000
        TimerProgS.Enabled = True
    End Sub

    ''' <summary>
    ''' South subtracts the held time from the snapshot, or adds it when flipped, the reverse of
    ''' ProgNend.
    ''' </summary>
    Public Sub progSend()
        AP_Command("StopS")
        TimeEnd = DateAndTime.Timer
        If Not CheckBoxFlipNS.Checked Then
            NorthSouthCount = NSrealCount - 1000 * (TimeEnd - TimeStart)
        Else
            NorthSouthCount = NSrealCount + 1000 * (TimeEnd - TimeStart)
        End If
        TimerProgS.Enabled = False
        UpdateNScount()
    End Sub

    ''' <summary>
    ''' East snapshots EastWestCount into EWrealCount, so progEend adds the held time to the value
    ''' as it was at key-down.
    ''' </summary>
    Public Sub ProgEstart()
        AP_Command("E")
        TimeStart = DateAndTime.Timer
        EWrealCount = EastWestCount
        ProgE = 1000000
        TimerProgE.Enabled = True
    End Sub

    ''' <summary>
    ''' Held east time is added to the counter, or subtracted with CheckBoxFlipEW ticked, and the
    ''' display is refreshed.
    ''' </summary>
    Public Sub progEend()
        AP_Command("StopE")
        TimeEnd = DateAndTime.Timer
        If Not CheckBoxFlipEW.Checked Then
            EastWestCount = EWrealCount + 1000 * (TimeEnd - TimeStart)
        Else
            EastWestCount = EWrealCount - 1000 * (TimeEnd - TimeStart)
        End If
        TimerProgE.Enabled = False
        UpdateEWcount()
    End Sub

    Public Sub ProgWstart()
        AP_Command("W")
        TimeStart = DateAndTime.Timer
        EWrealCount = EastWestCount
        ProgW = 1000000
        TimerProgW.Enabled = True
    End Sub

    ''' <summary>
    ''' Held west time is subtracted, or added when flipped. For example, 0.8 s from 0 gives -800,
    ''' shown as "-800 W".
    ''' </summary>
    Public Sub progWend()
        AP_Command("StopW")
        TimeEnd = DateAndTime.Timer

        If Not CheckBoxFlipEW.Checked Then
            EastWestCount = EWrealCount - 1000 * (TimeEnd - TimeStart)
        Else
            EastWestCount = EWrealCount + 1000 * (TimeEnd - TimeStart)
        End If
        TimerProgW.Enabled = False
        UpdateEWcount()
    End Sub

    ''' <summary>
    ''' Highlighting KeyControl and the focuser's keyboard button, and showing LabelKey, tells the
    ''' user that keystrokes will now move the mount.
    ''' </summary>
    Private Sub KeyControl_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KeyControl.GotFocus
        KeyControl.BackColor = ActiveColor
        Form_FOCUS.ButtonKeyboard.BackColor = ActiveColor
        LabelKey.Visible = True
    End Sub

    Private Sub KeyControl_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KeyControl.LostFocus
        KeyControl.BackColor = Color.Transparent
        Form_FOCUS.ButtonKeyboard.BackColor = Color.Transparent
        LabelKey.Visible = False
    End Sub

    ''' <summary>
    ''' KeyDown starts only progressive moves, because timed moves are started on KeyUp by clicking
    ''' the direction buttons. Slew keys are acted on only in progressive mode, and focus keys only
    ''' when the focuser's time checkbox is off.
    ''' </summary>
    Private Sub KeyControl_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles KeyControl.KeyDown

        Dim KeyPressed As String
        'NOTE : KEYUP events may be skipped for up/down cursor key, no idea why
        ' This cause the telescope to just keep on moving.
        'There is a flag called Key held so that the KeyDown event is not processed (ignored) if the KeyUp event does not get issued.
        If Not IgnoreKey Then
            ' KeyHeld stops keyboard auto-repeat from restarting the move and resetting the start
            ' timestamp while a key stays down; KeyUp clears it.
            If Not KeyHeld Then

                KeyPressed = e.KeyCode
                ' Key code 18 sets IgnoreKey, which makes both KeyDown and KeyUp skip every key
                ' until code 18 is released.
                If KeyPressed = 18 Then
                    IgnoreKey = True
                Else
                    IgnoreKey = False
                    ' Time controlled movements
                    If CheckBoxSlewTime.Checked = False Then     ' Progressive movements are toggled on
                        ' Progressive commands
                        Select Case KeyPressed
                            Case "40", "98"                          ' Down key or NumPad 2
                                ProgSstart()
                            Case "38", "101"                          ' Up key or NumPad 5
                                ProgNstart()
                            Case "39", "99"                       ' Right key or NumPad 3
                                ProgEstart()
                            Case "37", "97"                            ' Left key or NumPad 1
                                ProgWstart()
                        End Select
                    End If
                    If Form_FOCUS.CheckBoxFocusTime.Checked = False Then     ' Progressive movements are toggled on
                        Select Case KeyPressed
                            Case "33", "100", "219"                        ' PageUp, NumPad 4 or [
                                Form_FOCUS.ProgIstart()
                            Case "34", "102", "221"                        ' PageDown, NumPad 6 or ]
                                Form_FOCUS.ProgOstart()
                        End Select
                    End If
                    ' KeyHeld is set for any key that reaches this point, not only movement keys,
                    ' and startDate records when the press began.
                    KeyHeld = True
                    startDate = Now

                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' KeyUp ends progressive moves and starts timed ones, and it also carries the rate,
    ''' counter-zero and saved-position shortcuts. It then clears KeyHeld so the next KeyDown is
    ''' accepted.
    ''' </summary>
    Private Sub KeyControl_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles KeyControl.KeyUp


        ' Time controlled movements
        ' Continuous movements
        Dim KeyReleased As String = ""
        ' The key code is held as its numeric string so it can match the quoted Case values below.
        KeyReleased = e.KeyCode
        If Not IgnoreKey Then
            ' Key releases are logged only when debug logging is ticked on the control panel form.
            If Form_ControlP.CheckBoxDebugLogging.Checked Then
                LogScope("KeyUp = ", Color.SaddleBrown, KeyReleased)
            End If
            Select Case KeyReleased
                Case "40", "98"                              ' Down key or NumPad 2
                    ' In timed mode, releasing the key clicks ButtonS, so the timed move begins at
                    ' release and lasts SlewTime, not as long as the key was held.
                    If CheckBoxSlewTime.Checked Then
                        ButtonS.PerformClick()
                    Else
                        progSend()                 ' Old style progressive click.
                    End If
                Case "38", "101"                        ' Up key or NumPad 5
                    If CheckBoxSlewTime.Checked Then
                        ButtonN.PerformClick()
                    Else
                        ProgNend()                 ' Old style progressive click.
                    End If
                Case "39", "99"                        ' Right key or NumPad 3
                    If CheckBoxSlewTime.Checked Then
                        ButtonE.PerformClick()
                    Else
                        progEend()                 ' Old style progressive click.
                    End If
                Case "37", "97"                            ' Left key or NumPad 1
                    If CheckBoxSlewTime.Checked Then
                        ButtonW.PerformClick()
                    Else
                        progWend()                 ' Old style progressive click.
                    End If
                Case "33", "100", "219"                        ' PageUp, NumPad 4 or [
                    ' Focus button commands
                    If Form_FOCUS.CheckBoxFocusTime.Checked Then
                        Form_FOCUS.ButtonFocusIn.PerformClick()
                    Else
                        Form_FOCUS.ProgIend()     ' Old style progressive click.
                    End If
                Case "34", "102", "221"                        ' PageDown, NumPad 6 or ]
                    If Form_FOCUS.CheckBoxFocusTime.Checked Then
                        Form_FOCUS.ButtonFocusOut.PerformClick()
                    Else
                        Form_FOCUS.ProgOend()     ' Old style progressive click.
                    End If
                ' These number keys select button rates by index, so the keyboard reaches rates 3
                ' to 5 without the mouse.
                Case "103", "55"             ' NumPad 7 or 7
                    SetSlewRate(3)
                    SHC1 = RateActiveColor
                Case "104", "56"                ' NumPad 8 or 8
                    SetSlewRate(4)
                    SHC2 = RateActiveColor
                Case "105", "57"                ' NumPad 9 or 9
                    SetSlewRate(5)
                    SHC3 = RateActiveColor
                ' The variable centering rate is sent only while its label is enabled.
                Case "107", "48"                ' NumPad + or 0
                    If LabelCenterRateVar.Enabled Then
                        SetVarCenterRate()
                    End If
                ' Zeroes all three counters at once: north/south, east/west and the focuser's.
                Case "96"
                    ZeroCounterNS()
                    ZeroCounterEW()
                    Form_FOCUS.ZeroCounterFocus()
                Case "46", "49"                                  ' Delete or 1
                    SaveRD1()
                Case "111", "50"
                    SaveRD2()
                Case "106", "51"
                    GotoRD1()
                Case "109", "52"
                    GotoRD2()
                ' Any other released key acts as an emergency stop in timed mode, and for the
                ' focuser in its timed mode. In progressive mode it stops nothing.
                Case Else
                    If CheckBoxSlewTime.Checked Then
                        ButtonSlewStop.PerformClick()
                    End If
                    If Form_FOCUS.CheckBoxFocusTime.Checked Then
                        Form_FOCUS.ButtonFocusStop.PerformClick()
                    End If
            End Select

            ' KeyHeld is cleared after every release that is not ignored, whichever key it was.
            KeyHeld = False
        ElseIf KeyReleased = 18 Then
            IgnoreKey = False
        End If

    End Sub

    ''' <summary>
    ''' GetScopeRaDec must run first so that AP_RA and AP_DEC hold the mount's current position
    ''' before they are copied into slot 1. Enabling ButtonGoto1 afterwards means the goto button is
    ''' available only once a position has been stored.
    ''' </summary>
    Public Sub SaveRD1()
        GetScopeRaDec()
        SaveRA1 = AP_RA
        SaveDEC1 = AP_DEC
        Dim StatusText As String = "Save RA/DEC #1"
        LogScope("Status = ", Color.Black, StatusText)
        StatusLabel.Text = StatusText
        Form_RA_DEC.ButtonGoto1.Enabled = True
    End Sub

    ''' <summary>
    ''' Same as SaveRD1, but it stores into slot 2 and enables ButtonGoto2.
    ''' </summary>
    Public Sub SaveRD2()
        GetScopeRaDec()
        SaveRA2 = AP_RA
        SaveDEC2 = AP_DEC
        Dim StatusText As String = "Save RA/DEC #2"
        LogScope("Status = ", Color.Black, StatusText)
        StatusLabel.Text = StatusText
        Form_RA_DEC.ButtonGoto2.Enabled = True
    End Sub

    ''' <summary>
    ''' Turns the stored slot 1 values into set-RA and set-DEC command strings on Form_RA_DEC by
    ''' adding the ":Sr " and ":Sd " prefixes. GotoRaDec then uses those fields for the slew, so
    ''' they must be assigned before it is called.
    ''' </summary>
    Public Sub GotoRD1()
        Form_RA_DEC.AP_RA = ":Sr " & SaveRA1
        Form_RA_DEC.AP_DEC = ":Sd " & SaveDEC1
        Form_RA_DEC.GotoRaDec()
        Dim StatusText As String = "Goto RA/DEC #1"
        LogScope("Status = ", Color.Black, StatusText)
        StatusLabel.Text = StatusText
    End Sub
    ''' <summary>
    ''' Slot 2 counterpart of GotoRD1, reached from the keyboard shortcut in KeyUp.
    ''' </summary>
    Public Sub GotoRD2()
        Form_RA_DEC.AP_RA = ":Sr " & SaveRA2
        Form_RA_DEC.AP_DEC = ":Sd " & SaveDEC2
        Form_RA_DEC.GotoRaDec()
        Dim StatusText As String = "Goto RA/DEC #2"
        LogScope("Status = ", Color.Black, StatusText)
        StatusLabel.Text = StatusText
    End Sub

End Class
