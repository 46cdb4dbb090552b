' Runs the dome form's status line and log output, and watches the control lines of a separate
' serial port to switch dome tracking, set the meridian delay and open or close connections; the
' rest are menu handlers for dome files, parking and AGF controller options.
' SerialPort3_PinChanged only records the latest pin event in shared fields (SigPin,
' PinChangedEntered, ComBreakIssued, BreakTypeClose). TimerDSR_Tick then acts on those fields on
' the UI thread, together with the DSR and CTS levels it polls. GetDSRcheckState must open
' SerialPort3 and enable TimerDSR before any of this runs. Status text goes through
' UpdateStatusLine, which calls LogDome to write timestamped, colored entries to the log form.
Imports System.Threading
Imports System.Speech.Synthesis
Partial Public Class Form_Dome
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The label is always updated, and StatusLabel_TextChanged copies it to Form1.TextBoxDome. A
    ''' log entry is skipped only when all three tests hold. PrevStatus is updated even when the
    ''' entry is skipped, so the lines "A", "A", "B", "A" log A, B, A.
    ''' </summary>
    Private Sub UpdateStatusLine(ByVal Line As String, ByVal Color As Color)
        StatusLabel.Text = Line
        If NoDupStatusEntries.Checked = True And PrevStatus = Line And DupLogCheck = True Then
            'skip log entry
        Else
            LogDome("Status = ", Color, Line)
        End If
        PrevStatus = Line
    End Sub
    ''' <summary>
    ''' Shows the path on the label only; nothing is logged.
    ''' </summary>
    Private Sub DomesFilenameToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DomesFilenameToolStripMenuItem.Click
        StatusLabel.Text = Form1.DomeFilename
    End Sub
    Private Sub EditObservatoriesDomesFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditObservatoriesDomesFileToolStripMenuItem.Click
        ' The path is quoted so folders with spaces open. Shell returns without waiting, so edits
        ' take effect only after the file is loaded again.
        Shell("Notepad """ & Form1.DomeFilename & """", AppWinStyle.NormalFocus)
        StatusLabel.Text = "Open Domes File to apply edited changes"
    End Sub
    ''' <summary>
    ''' The dialog starts in the folder of the current dome file and lists only .txt files.
    ''' </summary>
    Private Sub OpenObservatoriesCustomeDomeFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenObservatoriesCustomeDomeFileToolStripMenuItem.Click
        Dim f, FileLocation As String
        FileLocation = System.IO.Path.GetDirectoryName(Form1.DomeFilename)
        OpenFileDialog1.InitialDirectory = FileLocation
        OpenFileDialog1.Filter = "Dome files|*.txt"

        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' Cancelling the dialog leaves DomesFileCustom and DomeCurrent unchanged. On OK,
            ' DomeCurrent is reset to 0 before Form1.Load_Domes is called.
            Form1.DomesFileCustom = OpenFileDialog1.FileName
            Form1.DomeCurrent = 0
            Form1.Load_Domes()

            f = "Domes file loaded: " & Form1.DomesFileCustom
            UpdateStatusLine(f, Color.Black)
        End If
    End Sub
    Private Sub ResetDomesFileToDefaultToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetDomesFileToDefaultToolStripMenuItem.Click
        ' An empty custom name and a zeroed DomeCurrent come before the reload, in the same order
        ' as the open-file handler.
        Form1.DomesFileCustom = ""
        Form1.DomeCurrent = 0
        Form1.Load_Domes()
        UpdateStatusLine("Default domes file loaded", Color.Black)
    End Sub
    Private Sub ClearStatusLineToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearStatusLineToolStripMenuItem.Click
        ' The TextChanged handler still clears Form1.TextBoxDome, but nothing is logged.
        StatusLabel.Text = ""
    End Sub
    Private Sub NumericUpDownMD_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumericUpDownMD.ValueChanged
        ' A positive value means West and a negative value means East; TimerDSR_Tick sets -1, 0 or
        ' 1. Values outside -2..2 leave the label text as it was.
        Select Case NumericUpDownMD.Value
            Case 0
                LabelMD.Text = "None"
            Case 1
                LabelMD.Text = "West 1"
            Case 2
                LabelMD.Text = "West 2"
            Case -1
                LabelMD.Text = "East 1"
            Case -2
                LabelMD.Text = "East 2"
        End Select
    End Sub
    ''' <summary>
    ''' The handler flips the check mark itself and keeps DebugLog in step with it. DebugLog gates
    ''' the LogDebug calls at the end of TimerDSR_Tick.
    ''' </summary>
    Private Sub DebugLogging_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DebugLogging.Click
        If DebugLogging.Checked Then
            DebugLogging.Checked = False
            DebugLog = False
            UpdateStatusLine("Debug logging disabled", Color.Black)
        Else
            DebugLogging.Checked = True
            DebugLog = True
            UpdateStatusLine("Debug logging enabled", Color.Black)
        End If
    End Sub
    ''' <summary>
    ''' Writes without testing DebugLog; callers must test it.
    ''' </summary>
    Private Sub LogDebug(ByVal Line As String)
        LogDome("Debug = ", Color.SaddleBrown, Line)
    End Sub
    ''' <summary>
    ''' While the log form's pause box is checked, entries are dropped, not queued. The time prefix
    ''' is zero-padded, so 9 h 5 m 3 s 70 ms gives "09:05:03.070  ".
    ''' </summary>
    Sub LogDome(ByVal EntryType As String, ByVal EntryColor As Color, ByVal EntryLine As String)
        Dim tNow As TimeSpan

        If Form_DOME_SENT_RESP_LOG.CheckBoxPause.Checked Then Exit Sub

        tNow = Now.TimeOfDay
        T = Format(tNow.Hours, "00") & ":" & Format(tNow.Minutes, "00") & ":" & Format(tNow.Seconds, "00") & "." & Format(tNow.Milliseconds, "000") & "  "
        'send to LOG form
        Form_DOME_SENT_RESP_LOG.RichTextBox1.SelectionColor = EntryColor
        ' SelectionColor is set before SelectedText so the inserted text takes that color.
        Form_DOME_SENT_RESP_LOG.RichTextBox1.SelectedText = T & EntryType & EntryLine
        ' DarkRed entries, such as a failed DSR port open or a diagnostics length error, are also
        ' copied to the second box.
        If EntryColor = Color.DarkRed Then
            Form_DOME_SENT_RESP_LOG.RichTextBox2.SelectionColor = EntryColor
            Form_DOME_SENT_RESP_LOG.RichTextBox2.SelectedText = T & EntryType & EntryLine
        End If
    End Sub
    ''' <summary>
    ''' Sends :I# on each tick. An empty DomeResponse keeps the timer running so the next tick
    ''' retries. The first non-empty reply stops the timer and restores tracking.
    ''' </summary>
    Private Sub TimerAGFwait_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerAGFwait.Tick
        Dim m As String

        SendCommand(":I#")
        If DomeResponse <> "" Then
            TimerAGFwait.Enabled = False
            m = "AGF dome connection reestablished"
            UpdateStatusLine(m, Color.Black)
            ' Only the speech depends on AutoDomeTrackStartup; tracking is checked either way.
            If Form1.AutoDomeTrackStartup.Checked Then Talker.SpeakAsync("AGF dome connection has been reestablished and auto dome tracking started")
            CheckBoxTrack.Checked = True
            ' Changing Checked raises ConnectDSRport_CheckedChanged, which opens or closes
            ' SerialPort3 to match DSRswitchset.
            ConnectDSRport.Checked = DSRswitchset
        End If
    End Sub
    ''' <summary>
    ''' Works in four passes: DSR edge to tracking, pin event or CTS edge to meridian setting, break
    ''' event to connect or disconnect, then debug logging. Nothing runs while DomeConnected is
    ''' False, and TimerDSRcount does not advance then.
    ''' </summary>
    Private Sub TimerDSR_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerDSR.Tick
        Dim a, m As String, SigChange As Boolean

        m = ""
        SigChange = False

        If DomeConnected = False Then Exit Sub

        ' The tick count tells the first tick apart from later ones in the DSR True branch.
        TimerDSRcount += 1

        ' DSR is polled, and action is taken only when it differs from DSRswitchLast, so a steady
        ' level does nothing.
        DSRstate = SerialPort3.DsrHolding
        If DSRstate <> DSRswitchLast Then
            DSRswitch = True
            ' The label is updated even while TimerDSRignore is set, but the tracking change is
            ' skipped.
            If DSRstate = True Then
                LabelDsr.Text = "= True"
                If TimerDSRignore Then GoTo SkipDSR
                ' Tracking is resumed only when both controls are enabled. From the second tick
                ' on, clicking ButtonDC and ButtonSetCalcAGF makes DomeCalcAz the reported
                ' azimuth. On the first tick the trackbar takes Form1.DomeLastPos instead.
                If CheckBoxTrack.Enabled = True And ButtonDC.Enabled = True Then
                    'set tracking true if already enabled 
                    If TimerDSRcount > 1 Then
                        ButtonDC.PerformClick()
                        ButtonSetCalcAGF.PerformClick()
                        m = "Dome tracking enabled, dome azimuth " & DomeCalcAz & " degrees"
                    Else
                        'timer fires immediately when tracking started so dome will be here already without the calculation of new pos (if time between updates is to long)
                        'this will prevent dome from showing park position during startup.  Start out in last known position until time has elapsed to calc next move.
                        TrackBarDome.Value = Form1.DomeLastPos
                        m = "Dome tracking resumed, dome azimuth " & Form1.DomeLastPos & " degrees"
                    End If
                    ' Both branches check tracking. The message carries the label text, for
                    ' example "Dome tracking resumed, dome azimuth 180 degrees > DSR = True".
                    CheckBoxTrack.Checked = True
                    Talker.SpeakAsync(m)
                    UpdateStatusLine(m & " > DSR " & LabelDsr.Text, Color.Black)
                End If
SkipDSR:
            Else
                ' A drop in DSR while tracking is already off gives no message.
                LabelDsr.Text = "= False"
                If TimerDSRignore Then GoTo SkipDSR1
                If CheckBoxTrack.Checked = True Then
                    'disable tracking if already active
                    CheckBoxTrack.Checked = False
                    m = "Dome tracking disabled"
                    Talker.SpeakAsync(m)
                    UpdateStatusLine(m & " > DSR " & LabelDsr.Text, Color.Black)
                End If
SkipDSR1:
            End If
            DSRswitch = False
        End If
        ' Updated on every tick, even while TimerDSRignore is set, so an edge seen during that
        ' time is used up and never acted on later.
        DSRswitchLast = DSRstate
        '------------------check CTS --------------
        DSRstart = False
        ' The meridian setting can change on two paths: a new pin event type in SigPin, or a CTS
        ' level change when no new event type came in this tick.
        CTSstate = SerialPort3.CtsHolding
        ' Only a change of event type enters this block. Repeated CTS events keep SigPin at 8, and
        ' the CTS edge block below handles those.
        If SigPin <> SigPinPrev Then
            Select Case SigPin
                ' For CTS (8) or ring (256), CTS True clears and CTS False selects West.
                ' EWswCP3MeridianDelay chooses between the delay spinner and the Form_Meridian
                ' offset, with the spinner held at 0 in offset mode.
                Case 8, 256
                    If CTSstate = True Then
                        If EWswCP3MeridianDelay = False Then
                            NumericUpDownMD.Value = 0
                            m = "Meridian delay cleared"
                        Else
                            Form_Meridian.SetMeridianOffset(True)
                            NumericUpDownMD.Value = 0
                            m = "Meridian delay cleared"
                        End If
                    Else
                        If EWswCP3MeridianDelay = False Then
                            NumericUpDownMD.Value = 1
                            m = "Meridian delay West 1 hour"
                        Else
                            'set West 1 hour to start
                            Form_Meridian.MerWest.Checked = True
                            ' MerWest is checked before SetMeridianOffset is called. FormatMer
                            ' runs afterwards and reads Form1.MeridianOffset into MerFmt for the
                            ' spoken text.
                            Form_Meridian.SetMeridianOffset(False)
                            NumericUpDownMD.Value = 0
                            FormatMer()
                            m = "Meridian offset West " & MerFmt
                        End If
                    End If
                    Talker.SpeakAsync(m)
                    UpdateStatusLine(m, Color.Black)

                ' A CD event (32) always selects East, whatever the CTS level.
                Case 32
                    'select east
                    If EWswCP3MeridianDelay = False Then
                        NumericUpDownMD.Value = -1
                        m = "Meridian delay East 1 hour"
                    Else
                        'set East 1 hour to start
                        Form_Meridian.MerEast.Checked = True
                        Form_Meridian.SetMeridianOffset(False)
                        NumericUpDownMD.Value = 0
                        FormatMer()
                        m = "Meridian offset East " & MerFmt
                    End If
                    Talker.SpeakAsync(m)
                    UpdateStatusLine(m, Color.Black)
            End Select
            ' This flag keeps the CTS edge block from announcing the same change twice in one
            ' tick. Events 16 and 64 also end up here, recording SigPinPrev without any meridian
            ' action.
            SigChange = True
            SigPinPrev = SigPin
        End If
        '-------------------set 1 hour-----------
        If SigChange = False Then
            ' Follows the same True-clears, False-sets-West rule as case 8, but is triggered by
            ' the CTS level changing since the last tick.
            If CTSstate <> CTSstateLast Then
                If EWswCP3MeridianDelay = False Then
                    If CTSstate = True Then
                        NumericUpDownMD.Value = 0
                        m = "Meridian delay cleared"
                    Else
                        NumericUpDownMD.Value = 1
                        m = "Meridian delay West 1 hour"
                    End If
                Else
                    If CTSstate = False Then
                        Form_Meridian.MerWest.Checked = True
                        Form_Meridian.SetMeridianOffset(False)
                        NumericUpDownMD.Value = 0 'sets to start off of West
                        FormatMer()
                        m = "Meridian offset West " & MerFmt
                    Else
                        Form_Meridian.SetMeridianOffset(True)
                        NumericUpDownMD.Value = 0
                        m = "Meridian offset cleared"
                    End If
                End If
                Talker.SpeakAsync(m)
                UpdateStatusLine(m, Color.Black)
            End If
        End If
        '-----check for break signal on CP3---------
        If TimerDSRignore = False Then
            If SigPin = 64 And PinChangedEntered = True Then
                If ComBreakIssued = True Then
                    TimerDSRignore = True
                    ' BreakTypeClose True means disconnect. If a port or socket is still open
                    ' afterwards, it stays True so the next break tries to close again.
                    If BreakTypeClose = True Then
                        'disconnect if not done
                        Talker.SpeakAsync("closing connections")
                        BreakTypeClose = False
                        ' The dome side is disconnected first, then the mount.
                        If SerialPort2.IsOpen Or SocketIsOpen Then ButtonAGFconnect.PerformClick()
                        If Form1.SerialPort1.IsOpen Or Form1.SocketIsOpen Or Form1.IsConnected Then Form1.ButtonConnect.PerformClick()
                        If Form1.SerialPort1.IsOpen Or SerialPort2.IsOpen Or Form1.SocketIsOpen Or Form1.IsConnected Then
                            'dome didn't dissconnect correctly
                            BreakTypeClose = True
                            m = "Disconnecting from mount or dome controller failed"
                        Else
                            BreakTypeClose = False
                            m = "Disconnected from mount and dome controller"
                        End If
                    Else
                        'connect
                        m = ""
                        ' The mount is connected first, then the dome. Success sets BreakTypeClose
                        ' so the next break disconnects. If both fail, the message reads
                        ' "Reconnecting failed to mount. Reconnecting failed to dome controller".
                        Talker.SpeakAsync("opening connections")
                        If Form1.SerialPort1.IsOpen = False And Form1.SocketIsOpen = False And Form1.IsConnected = False Then Form1.ButtonConnect.PerformClick()
                        If SerialPort2.IsOpen = False And SocketIsOpen = False Then ButtonAGFconnect.PerformClick()
                        If (Form1.SerialPort1.IsOpen Or Form1.SocketIsOpen Or Form1.IsConnected) And (SerialPort2.IsOpen Or SocketIsOpen) Then
                            'reconnected
                            BreakTypeClose = True
                            m = "Now reconnected to mount and dome controller"
                        Else
                            'connect unsuccessful
                            BreakTypeClose = False
                            If Form1.SerialPort1.IsOpen = False And Form1.SocketIsOpen = False And Form1.IsConnected = False Then m = "Reconnecting failed to mount. "
                            If SerialPort2.IsOpen = False And SocketIsOpen = False Then m &= "Reconnecting failed to dome controller"
                        End If
                    End If

                    ' This runs after either outcome. If the box is already checked, no
                    ' CheckedChanged event fires.
                    ConnectDSRport.Checked = True
                    Talker.SpeakAsync(m)
                    UpdateStatusLine("DSR Break - " & m, Color.Black)
                    TimerDSRignore = False
                End If
            End If
        End If
        '---------------------------
        CTSstateLast = CTSstate

        ' The text in a is used only in the CTS debug line below.
        If CTSstate = True Then a = " = True" Else a = " = Flase"
        ' Logs once per pin event, naming the event type. The break case adds the byte count kept
        ' by SerialPort3_DataReceived.
        If DebugLog And PinChangedEntered Then
            Select Case SigPin
                Case 64
                    LogDebug("SigPin changed " & SigPin & " Break")
                    LogDebug("Break button press = " & BreakChars)
                Case 32
                    LogDebug("SigPin changed " & SigPin & " CD")
                Case 8
                    LogDebug("SigPin changed " & SigPin & " CTS " & a)
                Case 16
                    LogDebug("SigPin changed " & SigPin & " DSR " & LabelDsr.Text)
                Case 256
                    LogDebug("SigPin changed " & SigPin & " Ring")
                Case Else
                    LogDebug("SigPin changed " & SigPin)
            End Select
        End If
        ' Clearing this makes the break and debug passes act once per pin event. ComBreakIssued
        ' stays set until a non-break event arrives.
        PinChangedEntered = False
    End Sub
    ''' <summary>
    ''' Splits Form1.MeridianOffset on ":" and compares the parts numerically with 0, so at least
    ''' two parts are needed. For example, "-1:30" gives "1 Hour , 30 Minutes " and "0:45" gives ",
    ''' 45 Minutes ".
    ''' </summary>
    Private Sub FormatMer()

        '------used to format meridian offset on DSR  allow up to 2 hours to be displayed-----------
        Dim M() As String

        M = Split(Form1.MeridianOffset, ":")

        MerFmt = ""
        If M(0) <> 0 Then
            MerFmt = M(0) & " Hour "
            'remove minus sign
            MerFmt = MerFmt.Replace("-", "")
        End If
        If M(1) <> 0 Then MerFmt = MerFmt & ", " & M(1) & " Minutes "
    End Sub
    ''' <summary>
    ''' Programmatic changes to Checked also land here, including those made inside
    ''' GetDSRcheckState.
    ''' </summary>
    Private Sub ConnectDSRport_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ConnectDSRport.CheckedChanged
        GetDSRcheckState()
    End Sub
    ''' <summary>
    ''' When closing, the timer is stopped before the port is closed, so a tick cannot read a closed
    ''' port. When opening fails, unchecking re-enters this method with Checked False; the port is
    ''' not open, so nothing more happens and only the DarkRed error is logged.
    ''' </summary>
    Private Sub GetDSRcheckState()
        Dim sTmp As String
        If ConnectDSRport.Checked = False Then
            'disable activity
            If SerialPort3.IsOpen Then
                TimerDSR.Enabled = False
                LabelDsr.Text = ""
                SerialPort3.Close()
                ComboboxAGFdsrCom.Enabled = True
                UpdateStatusLine("DSR port closed", Color.Black)
            End If
        Else
            If Not SerialPort3.IsOpen Then
                Try
                    ' DSRportName comes from ComboboxAGFdsrCom. While the port is open, that combo
                    ' stays disabled so the name cannot change under it.
                    SerialPort3.PortName = DSRportName
                    SerialPort3.Open()
                    ComboboxAGFdsrCom.Enabled = False
                    DSRstart = True  'to skip rotate
                    TimerDSR.Enabled = True
                    ConnectDSRport.Checked = True
                    sTmp = "DSR port opened " & SerialPort3.PortName
                    UpdateStatusLine(sTmp, Color.Black)
                Catch ex As Exception
                    sTmp = "Error opening DSR port, " & ex.Message
                    UpdateStatusLine(sTmp, Color.DarkRed)
                    ConnectDSRport.Checked = False
                End Try
            End If
        End If
        DSRswitchLast = -2
    End Sub
    ''' <summary>
    ''' Only the waiting byte count is kept; the bytes are not read here.
    ''' </summary>
    Private Sub SerialPort3_DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort3.DataReceived
        BreakChars = SerialPort3.BytesToRead
    End Sub
    ''' <summary>
    ''' Runs on the serial port's event thread, so it only sets fields. TimerDSR_Tick does the UI
    ''' work. The blocking sound here holds up only this event thread.
    ''' </summary>
    Private Sub SerialPort3_PinChanged(ByVal sender As Object, ByVal e As System.IO.Ports.SerialPinChangedEventArgs) Handles SerialPort3.PinChanged
        'EventType = 32   'CD pin state changed
        'EventType = 8    'CTS pin state changed
        'EventType = 16   'DSR pin state changed
        'EventType = 64   'break signal (CP3)
        'EventType = 256  'ring detect

        SigPin = e.EventType
        '-------------------start dsr polling----------------
        If SigPin = 64 Then
            'a break signal was issued
            'wait for DSR status to update (in 250 ms
            If FirstBreak = False Then
                ' The first of each pair of break events returns here. SigPin is already 64, but
                ' PinChangedEntered is not set, so the tick takes no break action.
                FirstBreak = True
                Exit Sub
            End If
            ' BreakTypeClose is set True here only when both mount and dome are connected. It is
            ' not cleared here, so otherwise the outcome of the previous break decides the next
            ' action.
            FirstBreak = False
            ComBreakIssued = True
            My.Computer.Audio.Play(My.Resources.Resources.ding, AudioPlayMode.WaitToComplete)
            'toggle connection 
            If (Form1.SerialPort1.IsOpen Or Form1.SocketIsOpen Or Form1.IsConnected) And (SerialPort2.IsOpen Or SocketIsOpen) Then BreakTypeClose = True 'disconnect both
        Else
            ' Any other event cancels a pending break, so break handling needs 64 to be the latest
            ' event.
            ComBreakIssued = False
        End If
        PinChangedEntered = True
    End Sub
    Private Sub NoDupStatusEntries_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NoDupStatusEntries.Click
        ' The flag read by UpdateStatusLine when it decides to skip a repeated line.
        If NoDupStatusEntries.Checked Then
            NoDupStatusEntries.Checked = False
        Else
            NoDupStatusEntries.Checked = True
        End If
    End Sub
    Private Sub StartComDiag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartComDiag.Click
        ' Starting turns on emulator mode with :E1# and locks that menu item. It sets
        ' AGFcomDiagLen to -1 as a "not yet measured" marker and fires the first tick after 250
        ' ms.
        If StartComDiag.Checked = False Then
            SendCommand(":E1#")
            AGFdomeEmulatorMode.Checked = True
            AGFdomeEmulatorMode.Enabled = False
            AGFcomDiagLen = -1 'initialize program
            TimerAGFdiag.Interval = 250
            TimerAGFdiag.Enabled = True
            StartComDiag.Checked = True
            UpdateStatusLine("AGF Com diagnostics started", Color.Black)
        Else
            ' Stopping undoes the start in reverse: the timer stops, :E0# is sent and the emulator
            ' menu item is unlocked.
            TimerAGFdiag.Enabled = False
            StartComDiag.Checked = False
            UpdateStatusLine("AGF Com diagnostics stopped", Color.Black)
            SendCommand(":E0#")
            AGFdomeEmulatorMode.Checked = False
            AGFdomeEmulatorMode.Enabled = True
        End If
    End Sub
    Private Sub TimerAGFdiag_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerAGFdiag.Tick
        ' After the first tick, the interval becomes 5 seconds.
        TimerAGFdiag.Interval = 5000
        SendCommand(":V#")
        ' The first reply's length becomes the expected length. If that reply was 10 characters
        ' and a later one is empty, the line logged is "expected=10 received=0", in DarkRed.
        If AGFcomDiagLen = -1 Then AGFcomDiagLen = DomeResponse.Length
        If AGFcomDiagLen <> DomeResponse.Length Then
            UpdateStatusLine("AGF Com diag. response length error, expected=" & AGFcomDiagLen & " received=" & DomeResponse.Length, Color.DarkRed)
        End If
    End Sub
    Private Sub AGFdomeEmulatorMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AGFdomeEmulatorMode.Click
        ' Toggles the check mark and sends the matching :E1# or :E0# command.
        If AGFdomeEmulatorMode.Checked = False Then
            AGFdomeEmulatorMode.Checked = True
            SendCommand(":E1#")
            UpdateStatusLine("AGF Dome Controller Emulator mode On", Color.Black)
        Else
            AGFdomeEmulatorMode.Checked = False
            SendCommand(":E0#")
            UpdateStatusLine("AGF Dome Controller Emulator mode Off", Color.Black)
        End If
    End Sub
    Private Sub InitializeAGFDomeController_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InitializeAGFDomeController.Click
        SendCommand(":I#")
    End Sub
    Private Sub ParkDomeButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ParkDomeButton.Click
        ' ActiveCtl 0 needs the socket and 1 accepts the serial port or the socket. If either is
        ' selected but not connected, nothing happens and no message is shown.
        Select Case ActiveCtl
            Case 0
                If SocketIsOpen Then ParkDome()
            Case 1
                If SerialPort2.IsOpen Or SocketIsOpen Then ParkDome()
            Case Else
                UpdateStatusLine("Dome Controller not connected", Color.Black)
        End Select
    End Sub
    Sub ParkDome()
        ' Tracking is switched off first so that it does not move the dome away from the goto
        ' target.
        If CheckBoxTrack.Checked = True Then CheckBoxTrack.Checked = False
        TrackBarDome.Value = ParkPos
        ButtonDomeGoto.PerformClick()
        UpdateStatusLine("Dome moving to park position " & ParkPos & "° ", Color.Black)
    End Sub
    Private Sub ComboBoxDomePark_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxDomePark.SelectedIndexChanged
        ' Takes the first three characters of the item, so "180 South" gives 180.
        ParkPos = Mid(ComboBoxDomePark.SelectedItem, 1, 3)
        ParkDomeButton.ToolTipText = "Move dome to " & ParkPos & "°"
    End Sub
    Private Sub DurTimerParksDome_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DurTimerParksDome.Click
        ' The check mark is the only state changed here.
        If DurTimerParksDome.Checked = False Then
            DurTimerParksDome.Checked = True
        Else
            DurTimerParksDome.Checked = False
        End If
    End Sub
    Private Sub ButtonEWSwitchDoesCP3MeridianDelay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonEWSwitchDoesCP3MeridianDelay.Click
        If ButtonEWSwitchDoesCP3MeridianDelay.Checked = True Then
            ButtonEWSwitchDoesCP3MeridianDelay.Checked = False
        Else
            ButtonEWSwitchDoesCP3MeridianDelay.Checked = True
        End If
        ' The local flag picks offset or delay mode in TimerDSR_Tick, and Form1 gets the same
        ' value.
        EWswCP3MeridianDelay = ButtonEWSwitchDoesCP3MeridianDelay.Checked
        Form1.EWswitchCP3MeridianDelay = ButtonEWSwitchDoesCP3MeridianDelay.Checked
    End Sub
    Private Sub StopTrackingOnTimeout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StopTrackingOnTimeout.Click
        ' The check mark is the only state changed here.
        If StopTrackingOnTimeout.Checked = True Then
            StopTrackingOnTimeout.Checked = False
        Else
            StopTrackingOnTimeout.Checked = True
        End If
    End Sub
    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        ' The text is copied as entered, with no checking.
        AGFipAddress = AGFip.Text
        UpdateStatusLine("AGF Dome Controller IP address set to " & AGFipAddress, Color.Black)
    End Sub
    Private Sub ComboBoxAGFtimeout_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxAGFtimeout.SelectedIndexChanged
        ' The index maps to milliseconds; for example, index 2 gives 3000.
        AGFtimeoutTCP = (ComboBoxAGFtimeout.SelectedIndex + 1) * 1000
    End Sub
    Private Sub ComboboxAGFdsrCom_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboboxAGFdsrCom.SelectedIndexChanged
        ' The first six characters are trimmed, so "COM12 (USB)" gives "COM12" and "None" disables
        ' the connect box. Longer port names would be cut short.
        DSRportName = Trim(Microsoft.VisualBasic.Left(ComboboxAGFdsrCom.Items(ComboboxAGFdsrCom.SelectedIndex), 6))
        If DSRportName = "None" Then
            ConnectDSRport.Enabled = False
        Else
            ConnectDSRport.Enabled = True
        End If
    End Sub
    Private Sub ComboBoxAGFdebugCom_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxAGFdebugCom.SelectedIndexChanged
        ' Same six-character rule; SetDebugAGF tests this name for "None".
        AGFdebugPortName = Trim(Microsoft.VisualBasic.Left(ComboBoxAGFdebugCom.Items(ComboBoxAGFdebugCom.SelectedIndex), 6))
    End Sub
    Private Sub DomeConfigurationSettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DomeConfigurationSettingsToolStripMenuItem.Click
        Dim S, a As String

        ' The item needs at least five comma fields. Field 3 is shown last and gets "East>" when
        ' negative; for example, "Obs,2.5,0.3,-0.2,0.1" shows "Obs,  2.5m,  0.3ota^,  0.1mnt.^,
        ' -0.2East>".
        S = ComboBoxDomes.SelectedItem
        If S = Nothing Then
            StatusLabel.Text = "Dome config not set"
        Else
            Dim f() As String, w As String = "West<"
            f = Split(S, ",")
            If CDbl(f(3)) < 0 Then w = "East>" 'have to use <> for split function for West East to work otherwise + gets interpretted as a count 
            a = f(0) & ",  " & f(1) & "m,  " & f(2) & "ota^,  " & f(4) & "mnt.^,  " & f(3) & w
            StatusLabel.Text = a
            LogDome("Config = ", Color.Black, a)
        End If
    End Sub
    Private Sub ButtonAGFencoder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAGFencoder.Click
        ' The check mark is the only state changed here.
        If ButtonAGFencoder.Checked Then
            ButtonAGFencoder.Checked = False
        Else
            ButtonAGFencoder.Checked = True
        End If
    End Sub
    Private Sub DebugAGF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DebugAGF.Click
        If DebugAGF.Checked = False Then
            SetDebugAGF(True)
        Else
            SetDebugAGF(False)
        End If
    End Sub
    ''' <summary>
    ''' :D1# is sent and the item checked before the port is tried. A failed open is logged in
    ''' DarkRed, but DebugAGF stays checked. When disabling, the timer stops before the port closes.
    ''' </summary>
    Private Sub SetDebugAGF(ByVal State As Boolean)
        If State = True Then
            SendCommand(":D1#")
            DebugAGF.Checked = True
            If AGFdebugPortName <> "None" Then
                AGFdebugData = ""
                Try
                    SerialPortAGFdebug.PortName = AGFdebugPortName
                    SerialPortAGFdebug.Open()
                    TimerAGFdebug.Enabled = True
                    LogDome("Debug = ", Color.DarkMagenta, "Port open " & AGFdebugPortName)
                Catch ex As Exception
                    UpdateStatusLine("AGF debug port error: '" & ex.Message & "'", Color.DarkRed)
                End Try
            End If
        Else
            SendCommand(":D0#")
            DebugAGF.Checked = False
            TimerAGFdebug.Enabled = False
            If SerialPortAGFdebug.IsOpen Then
                SerialPortAGFdebug.Close()
                LogDome("Debug = ", Color.DarkMagenta, "Port closed " & AGFdebugPortName)
            End If
        End If
    End Sub
    Private Sub TimerAGFdebug_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerAGFdebug.Tick
        ' Text builds up across ticks and is flushed only when it ends in a carriage return. Each
        ' CR becomes " | ", so "A" CR "B" CR gives "A | B | ".
        AGFdebugData &= SerialPortAGFdebug.ReadExisting()
        If Microsoft.VisualBasic.Right(AGFdebugData, 1) = vbCr Then
            AGFdebugData = AGFdebugData.Replace(vbCr, " | ")
            UpdateStatusLine(AGFdebugData, Color.DarkMagenta)
            AGFdebugData = ""
        End If
    End Sub
    Sub DisconnectDome()
        ' ActiveCtl picks which connect button to click. That click is expected to toggle the
        ' connection off.
        If DomeConnected Then
            If ActiveCtl = 0 Then ButtonDomeConnect.PerformClick()
            If ActiveCtl = 1 Then ButtonAGFconnect.PerformClick()
        End If
    End Sub
    Private Sub TrackBarDomePos_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBarDomePos.ValueChanged
        ' A negative DomeCalcAz shows N/A; other values are three-digit padded, so 7 shows "007".
        If DomeCalcAz < 0 Then LabelCalc.Text = "N/A" Else LabelCalc.Text = Format(DomeCalcAz, "000")
        LabelDomeAz.Text = Format(TrackBarDomePos.Value, "000")
    End Sub
    Private Sub OpenObservatoriesDomeFileLocationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenObservatoriesDomeFileLocationToolStripMenuItem.Click
        Dim FileLocation, cmd As String
        FileLocation = System.IO.Path.GetDirectoryName(Form1.DomeFilename)
        ' Explorer's /e switch opens the dome file's folder; the quotes keep paths with spaces
        ' intact.
        cmd = "Explorer /e, """ & FileLocation & """"
        Shell(cmd, AppWinStyle.NormalFocus)
    End Sub
    Private Sub StatusLabel_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StatusLabel.TextChanged
        ' Keeps Form1's dome text box in step with every label change, including ones not logged.
        Form1.TextBoxDome.Text = StatusLabel.Text
    End Sub
    Private Sub ReloadCurrentObservatoryDomeFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReloadCurrentObservatoryDomeFileToolStripMenuItem.Click
        ' Unlike the open and reset handlers, this reload leaves DomeCurrent as it is.
        Form1.Load_Domes()
    End Sub
    Private Sub GetDomePositionFromDomeControllerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetDomePositionFromDomeControllerToolStripMenuItem.Click
        ' A non-empty reply is shown and logged as received.
        SendCommand(":G#")
        If DomeResponse <> "" Then UpdateStatusLine(DomeResponse, Color.Black)
    End Sub
    Private Sub GetDomeWheelBias_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetDomeWheelBias.Click
        ' Same pattern as the position query, using the :A# command.
        SendCommand(":A#")
        If DomeResponse <> "" Then UpdateStatusLine(DomeResponse, Color.Black)
    End Sub
End Class
