' Drives a rotating dome from this form through two controller kinds chosen by CtlType: a network
' controller that takes text commands such as GETAZ, GOAZ, STOP and "?" over TCP, and an AGF
' controller that takes colon-and-hash commands over a serial port or TCP. Every command goes
' through SendCommand, which writes the command and leaves the reply in the shared DomeResponse
' field, so each caller parses DomeResponse right after the call returns. Connecting starts
' TimerDomeMove, whose ticks click ButtonDomeGet to poll the azimuth and update the trackbar,
' labels and rotated dome picture. Moves take their target from TrackBarDome; AGF moves are timed
' from a degrees-per-second speed and ButtonDomeStop estimates how far the dome actually went. The
' locate button opens a UDP client and starts a background worker to listen for the controller.
Imports System.Math
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Partial Public Class Form_Dome
    Inherits System.Windows.Forms.Form

    ' Connect to the Dome Controller
    Private Sub ButtonDomeConnect_Click(sender As System.Object, e As System.EventArgs) Handles ButtonDomeConnect.Click
        ' The same button connects and disconnects: with no open socket it connects, otherwise it
        ' runs the disconnect branch, and its text flips between "Connect" and "Disconnect" to
        ' match.
        If Not SocketIsOpen Then
            Me.Cursor = Cursors.WaitCursor
            Try
                UpdateStatusLine("Connecting to Dome controller, 30 second timeout", Color.Black)
                ' DoEvents lets the status line repaint before the blocking Connect call holds the
                ' UI thread.
                Application.DoEvents()
                tcpClient = New TcpClient()
                IPaddr = IPAddress.Parse(RemoteIP)
                tcpClient.Connect(IPaddr, TCPdataPort)
                ' With a 3000 ms receive timeout, a read on the stream throws after 3 seconds of
                ' silence, which lands in SendCommand's read Catch and disconnects.
                tcpClient.ReceiveTimeout = 3000
                networkStream = tcpClient.GetStream()
                SocketIsOpen = True
                ButtonDomeConnect.Text = "Disconnect"
                ButtonAGFconnect.Enabled = False
                ButtonDomeGet.Enabled = True
                ButtonDomeGoto.Enabled = True
                ButtonDomeStop.Enabled = True
                ButtonDomeStatus.Enabled = True
                ButtonMoveCCW.Enabled = True
                ButtonMoveCW.Enabled = True
                ' Sync and tracking are enabled only if ButtonGetAz is already enabled, so they
                ' follow the mount side's state rather than forcing it on.
                ButtonDomeSync.Enabled = ButtonGetAz.Enabled            ' Don't enable these until we have the scope az
                CheckBoxTrack.Enabled = ButtonGetAz.Enabled
                Form1.CheckBoxDT.Enabled = CheckBoxTrack.Enabled                                'Enable/disable dome track checkbox on main form
                ButtonLocate.Enabled = False                    ' No need to locate on TCP
                Form_ControlP.ButtonDomeTest.Enabled = True
                PictureBoxInd.Visible = True
                UpdateStatusLine("Connected to Dome controller", Color.Black)
                ' The move-to-calculated and main-form dome buttons are enabled only when the main
                ' form has a mount link by serial port, socket or its IsConnected flag.
                If Form1.SerialPort1.IsOpen Or Form1.SocketIsOpen Or Form1.IsConnected Then
                    ButtonDC.Enabled = True             ' Enables Dome Track on the main form
                    ButtonMoveDomeToCalc.Enabled = True
                    Form_ControlP.ButtonDomeTest.Enabled = True
                End If
                ' Arms a one-time automatic INIT: the first GETAZ that reports a negative azimuth
                ' sends INIT, and ButtonDomeGet then clears this flag.
                NCO_Do_INIT = True
                ActiveCtl = 0                           ' Network connected dome controller
                ' The poll timer must be running before the clicks below, because SendCommand only
                ' talks to the network controller while TimerDomeMove is enabled; otherwise these
                ' commands would be skipped.
                TimerDomeMove.Enabled = True            ' start poll update
                ButtonGetAz.PerformClick()              ' Get mount position
                ButtonDC.PerformClick()
                ' Set after every connect step has succeeded; the next reply read by SendCommand
                ' overwrites it.
                DomeResponse = "Connected"              ' Allows the slewscript to cancel a dome move if not connected
                DomeConnected = True
            Catch ex As Exception
                ' On failure the buttons keep whatever state was set before the failing step, and
                ' the cursor is reset below.
                UpdateStatusLine("Connect error: '" & ex.Message & "'", Color.DarkRed)
            End Try
        Else
            ' Disconnect path: closes the TCP client, unchecks and disables tracking, stops
            ' TimerTrack and greys out all dome-move buttons.
            tcpClient.Close()
            SocketIsOpen = False
            ButtonDomeConnect.Text = "Connect"
            ButtonAGFconnect.Enabled = True
            ButtonDomeGet.Enabled = False
            ButtonDomeGoto.Enabled = False
            ButtonDomeStop.Enabled = False
            ButtonDomeSync.Enabled = False
            CheckBoxTrack.Checked = False
            CheckBoxTrack.Enabled = False
            Form1.CheckBoxDT.Enabled = CheckBoxTrack.Enabled
            TimerTrack.Enabled = False
            ButtonDomeStatus.Enabled = False
            ButtonMoveCCW.Enabled = False
            ButtonMoveCW.Enabled = False
            ' Locate works over UDP, so it is offered again once the TCP link is closed.
            ButtonLocate.Enabled = True                         ' Enable locate for UPD
            Form_ControlP.ButtonDomeTest.Enabled = False
            PictureBoxInd.Visible = False
            UpdateStatusLine("Disconnected from Dome controller", Color.Black)
            ButtonDC.Enabled = False                            ' Disable dome tracking on the main form
            Form_ControlP.ButtonDomeTest.Enabled = False
            ButtonMoveDomeToCalc.Enabled = False
            ' Stopping the poll timer also makes SendCommand skip network commands from here on.
            TimerDomeMove.Enabled = False
            NCO_Do_INIT = False
            ActiveCtl = -1                                  ' No dome controller connected
            DomeConnected = False
        End If
        Me.Cursor = Cursors.Default
        ' Lets pending UI events run after the state change.
        Application.DoEvents()      ' Let normal priority events empty the buffer
    End Sub

    ' Get the dome position
    Private Sub ButtonDomeGet_Click(sender As System.Object, e As System.EventArgs) Handles ButtonDomeGet.Click
        Dim DomeAz As Integer
        ' SendCommand fills DomeResponse synchronously; if it sent nothing (poll timer off or no
        ' link), DomeResponse still holds the previous reply.
        SendCommand("GETAZ")
        Try
            ' Expects "OK" followed by the azimuth in characters 4 to 6. For "OK 123", Mid(4,3) is
            ' "123", giving 123; for "OK -01" it gives -1, which takes the INIT branch. Length
            ' over 5 means at least six characters.
            If Mid(DomeResponse, 1, 2) = "OK" And DomeResponse.Length > 5 Then
                DomeAz = CInt(Mid(DomeResponse, 4, 3))
                If DomeAz >= 0 Then
                    ' A value outside the trackbar's range throws and is reported by the Catch
                    ' below, as is a CInt failure on non-numeric text.
                    TrackBarDomePos.Value = DomeAz
                    DomeCurAz = DomeAz
                    ' DomeRotate is the angle that PictureBoxDome_Paint turns the dome image by.
                    DomeRotate = DomeAz
                    LabelTdome.Text = TBdomeAz & CStr(DomeAz)
                    ' Refresh forces an immediate repaint so the picture follows every poll.
                    PictureBoxDome.Refresh()
                Else
                    ' INIT is sent automatically at most once per connection, because NCO_Do_INIT
                    ' is cleared right after; later unknown azimuths only prompt the user.
                    If NCO_Do_INIT Then
                        SendDomeINITCommandToolStripMenuItem.PerformClick()
                    Else
                        UpdateStatusLine("Cannot get dome Az, send INIT command", Color.DarkRed)
                    End If
                    NCO_Do_INIT = False
                End If
            Else
                ' A reply that does not start with "OK" or is too short shows "Error" and leaves
                ' the position fields unchanged.
                LabelTdome.Text = "Error"
            End If
        Catch ex As Exception
            UpdateStatusLine("'" & DomeResponse & "' GETAZ from dome controller exception, " & ex.Message, Color.DarkRed)
        End Try
    End Sub

    Private Sub PictureBoxDome_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles PictureBoxDome.Paint
        ' Moves the origin to (32,32), rotates by DomeRotate degrees, then draws the image shifted
        ' back by 32 in both axes, so the image turns about its own point (32,32) rather than its
        ' top-left corner.
        Dim zOffset As Integer = 32
        Try
            With e.Graphics
                .TranslateTransform(zOffset, zOffset)
                .RotateTransform(DomeRotate)
                .DrawImage(DomeImage, zOffset * -1, zOffset * -1)
            End With
        Catch ex As Exception
            UpdateStatusLine("Dome picture error: '" & ex.Message & "'", Color.DarkRed)
        End Try
    End Sub

    ' Get the dome status
    Private Sub ButtonDomeStatus_Click(sender As Object, e As EventArgs) Handles ButtonDomeStatus.Click
        ' These are the label prefixes; each one gets its value appended only when the matching
        ' status field allows it.
        Dim Motor, Dome, GotoAz, RFID, Emulator As String
        Dim elements() As String
        Motor = "Motor: "
        Dome = "Az: "
        GotoAz = "Goto Az: "
        RFID = ",  Error: "
        Emulator = ""
        ' The "?" reply is expected as five comma-separated fields: motor, azimuth, goto azimuth,
        ' error code and emulator flag. For example, "OK 1,123,-01,0,0" gives "Motor: On, Az: 123,
        ' Goto Az: " with no error or emulator text.
        SendCommand("?")
        DomeStatus = DomeResponse
        elements = Split(DomeStatus, ",")
        ' UBound of 4 means exactly five fields; any other count is reported as a bad status.
        If UBound(elements) = 4 Then
            ' If the first field is neither "OK 0" nor "OK 1", the motor label stays "Motor: "
            ' with nothing after it.
            If elements(0) = "OK 0" Then Motor = Motor & "Off"
            If elements(0) = "OK 1" Then Motor = Motor & "On"
            ' "-01" is the controller's value for an unknown azimuth, here and in the goto field.
            If elements(1) = "-01" Then
                Dome = Dome & "Unknown"
            Else
                Dome = Dome & elements(1)
            End If
            If elements(2) <> "-01" Then
                GotoAz = GotoAz & elements(2)
            End If
            ' Error code "0" clears the whole error prefix so nothing is shown; codes 1 and 2 are
            ' named and any other code shows "Unknown".
            If elements(3) = "0" Then
                RFID = ""
            Else
                Select Case elements(3)
                    Case "1"
                        RFID = RFID & "RFID timeout"
                    Case "2"
                        RFID = RFID & "RFID not in table"
                    Case Else
                        RFID = RFID & "Unknown"
                End Select
            End If
            ' The emulator menu check is kept in step with the fifth field on every status read.
            If elements(4) = "1" Then
                Emulator = ", Emulator on"
                DomeControllerEmulatorModeOnOffToolStripMenuItem.Checked = True
            Else
                DomeControllerEmulatorModeOnOffToolStripMenuItem.Checked = False
            End If
            UpdateStatusLine(DomeStatus & "   " & Motor & ",  " & Dome & ",  " & GotoAz & RFID & Emulator, Color.Black)
        Else
            UpdateStatusLine(DomeStatus & "   Bad status received", Color.DarkRed)
        End If
    End Sub

    Private Sub ButtonDomeStop_Click(sender As Object, e As EventArgs) Handles ButtonDomeStop.Click
        ' CtlType 0 is the network controller and 1 is AGF; any other value does nothing.
        Select Case CtlType
            Case 0                              ' Network is connected
                CheckBoxTrack.Checked = False           ' Disable tracking (will open the mount connection if not open)
                SendCommand("STOP")
            Case 1
                CheckBoxTrack.Checked = False       ' Turn off dome tracking if on
                ' Both AGF move timers are stopped and TimeEnd is captured before the halt is
                ' sent, so the measured time does not include the halt's round trip.
                TimerMoveAGF.Enabled = False
                TimerDomeMoveAGF.Enabled = False
                TimeEnd = Microsoft.VisualBasic.Timer
                ' If we are tracking then the :Me# has already been sent, responding with :R# to axis slew move
                SendCommand(":Q#")           ' Halt dome axis slew
                ' RespGood is set by the AGF send routine; if the halt got no valid reply, no
                ' distance is estimated.
                If GetScopePos.RespGood Then
                    If DomeMovingAGF Then                ' stop command has been sent
                        TimeOfMove = TimeEnd - TimeStart
                        ' Microsoft.VisualBasic.Timer counts seconds since midnight, so a move
                        ' across midnight gives a negative difference and gets a day added. For
                        ' example, start 86390 and end 5 give -86385 + 86400 = 15 seconds.
                        If TimeOfMove < 0 Then TimeOfMove += 86400
                        Dim DegSec As Double
                        If Not ReadDegSec(DegSec) Then Exit Sub
                        ' The speed value is divided by 100, as in MoveDomePos. For example,
                        ' DegSec 250 over 4 seconds gives 2.5 × 4 = 10°.
                        DegOfMove = DegSec / 100 * TimeOfMove
                        UpdateStatusLine("Move stopped after " & Format(DegOfMove, "0.00") & "° for " & Format(TimeOfMove, "0.00") & " seconds", Color.Black)
                        ' The picture is moved from the start position in the direction recorded
                        ' when the move began, 1 for clockwise and -1 for counter clockwise.
                        If DomeDirectionAGF = 1 Then
                            UpdateDomePicAGF(DomeStartPosAGF + DegOfMove)
                        Else
                            UpdateDomePicAGF(DomeStartPosAGF - DegOfMove)
                        End If
                    Else
                        UpdateStatusLine("Dome AGF stop", Color.Black)        ' If you are not tracking and just send a stop it sends ":R#"
                    End If
                End If
        End Select
    End Sub

    ' Polling timer dome move controller update 
    Private Sub TimerDomeMove_Tick(sender As Object, e As EventArgs) Handles TimerDomeMove.Tick
        ' PollIndex cycles from 0 to PollMax through ImageList2 as a busy indicator; the reset is
        ' done before use, so the index never passes PollMax.
        If PollIndex > PollMax Then PollIndex = 0
        PictureBoxInd.Image = ImageList2.Images(PollIndex)
        PollIndex += 1
        ' Each tick issues one GETAZ poll through the Get button's handler.
        ButtonDomeGet.PerformClick()
    End Sub

    Private Sub ButtonDomeSync_Click(sender As Object, e As EventArgs) Handles ButtonDomeSync.Click
        ButtonDC.PerformClick()                 ' Update dome and telescope calculated positions and get tracking delta
        ' The dome is moved only when the calculation reports a good result; otherwise sync does
        ' nothing beyond the recalculation.
        If DomeCalcGood Then
            TrackBarDome.Value = TrackBarScope.Value    ' Equivalent to sync
            MoveDomePos()                               ' Move dome to matching scope position
        End If
    End Sub

    Private Sub ButtonMoveDomeToCalc_Click(sender As Object, e As EventArgs) Handles ButtonMoveDomeToCalc.Click
        ' The network controller needs the TCP socket, while AGF accepts either the serial port or
        ' a socket; both then set the target to DomeCalcAz and move.
        Select Case CtlType
            Case 0
                If SocketIsOpen Then
                    TrackBarDome.Value = DomeCalcAz
                    MoveDomePos()
                Else
                    UpdateStatusLine("Not connected to Dome Controller", Color.DarkRed)
                End If
            Case 1
                If SerialPort2.IsOpen Or SocketIsOpen Then
                    TrackBarDome.Value = DomeCalcAz
                    MoveDomePos()
                Else
                    UpdateStatusLine("Not connected to AGF Dome Controller", Color.DarkRed)
                End If
        End Select
    End Sub

    Private Sub ButtonDomeGoto_Click(sender As System.Object, e As System.EventArgs) Handles ButtonDomeGoto.Click
        MoveDomePos()
    End Sub

    Private Sub MoveDomePos()
        ' Interval holds the AGF move time in milliseconds for TimerMoveAGF; it stays 0 on the
        ' network path.
        Dim Interval As Integer = 0
        Select Case CtlType
            Case 0
                Dim GotoPos As Integer = TrackBarDome.Value    ' Set the new dome position hook
                SendCommand("GOAZ " & CStr(GotoPos))           ' Set the current dome position
                ' Only replies starting with "OK", "Dome" or "RFID" are reported; any other reply
                ' leaves the status line unchanged.
                If Mid(DomeResponse, 1, 2) = "OK" Then
                    UpdateStatusLine("GOAZ " & CStr(GotoPos) & " sent", Color.Black)
                End If
                If Mid(DomeResponse, 1, 4) = "Dome" Then
                    UpdateStatusLine("'" & DomeResponse & "' from GOAZ " & CStr(GotoPos), Color.Black)
                End If
                If Mid(DomeResponse, 1, 4) = "RFID" Then
                    UpdateStatusLine("'" & DomeResponse & "' from GOAZ ", Color.DarkRed)
                End If
            Case 1
                Dim AGFdomeSpeed As Single
                ' The box holds hundredths of a degree per second, so "250" becomes 2.5°/s. If the
                ' text does not parse, the speed stays 0 and the check below rejects it.
                If Single.TryParse(MaskedTextBoxDegSec.Text, AGFdomeSpeed) Then AGFdomeSpeed /= 100         ' deg/ sec
                Dim CurrentPos As Integer = TrackBarDomePos.Value      'Get he current dome position
                Dim MovePos As Integer
                ' Signed difference, then wrapped to the shorter way round. Current 350 and target
                ' 10 give -340, which becomes 360 - 340 = 20, a 20° clockwise move; current 10 and
                ' target 350 give 340, which becomes -20.
                MovePos = TrackBarDome.Value - CurrentPos                       ' Set the new dome position hook
                ' Also prevents a division by zero when the move time is worked out below. A box
                ' that does not parse counts as zero.
                If AGFdomeSpeed <= 0 Then
                    UpdateStatusLine("Move Deg. / sec. must be > 0.00", Color.DarkRed)
                    Exit Sub
                End If
                ' A zero move exits before any timer or tracking state is touched.
                If MovePos = 0 Then
                    Exit Sub
                ElseIf MovePos > 180 Then
                    MovePos = (360 - MovePos) * -1
                ElseIf MovePos < -180 Then
                    MovePos = 360 + MovePos
                End If
                ' The sign of the time carries the direction. For example, 20° at 2.5°/s gives 8
                ' seconds, and -20° gives -8 seconds.
                MoveDomeTimeSec = MovePos / AGFdomeSpeed
                DomeStartPosAGF = TrackBarDomePos.Value
                ' Unchecked means timed moves (":T" and ":M" commands); checked means the
                ' controller rotates by a given number of degrees (":R" commands).
                If Not ButtonAGFencoder.Checked Then
                    If MoveDomeTimeSec > 0 Then          ' Move AGF dome axis clockwise (when looking down on the dome)
                        DomeDirectionAGF = 1
                        DomeMovingAGF = True
                        ' For example, 8 seconds gives an Interval of 8000 ms.
                        Interval = CInt(MoveDomeTimeSec * 1000)
                        ' The tracking timer is stopped so tracking does not issue its own moves
                        ' while this one runs.
                        If TimerTrack.Enabled Then TimerTrack.Enabled = False       ' Disable the dome tracking timer
                        TimeStart = Microsoft.VisualBasic.Timer
                        ' Moves under 2 seconds use one self-timed command with the milliseconds
                        ' as five digits, so 1500 gives ":Te01500#". Longer moves start a
                        ' continuous ":Me#" and keep the matching halt ":Qe#" in DomeAGFstop for
                        ' later.
                        If Interval < 2000 Then             ' Short move, no need for halt
                            Dim DomeCmd As String = ":Te" & Format(Interval, "00000") & "#"
                            SendCommand(DomeCmd)            ' Move Dome Axis clockwise (looking down at top of dome)
                            AGFtimedmove = True
                        Else
                            DomeAGFstop = ":Qe#"
                            SendCommand(":Me#")            ' Move Dome Axis clockwise (looking down at top of dome)
                            AGFtimedmove = False
                        End If
                        If GetScopePos.RespGood Then _
                            UpdateStatusLine("Moving dome " & CStr(MovePos) & "° CW for " & Format(MoveDomeTimeSec, "0.000") _
                                & " seconds to " & CStr(TrackBarDome.Value) & "°", Color.Black)
                    Else                                ' Negative degree move
                        ' Mirror of the clockwise case with the "w" commands; Interval is negated
                        ' so it is positive, so -8 seconds gives 8000 ms.
                        DomeDirectionAGF = -1
                        DomeMovingAGF = True
                        Interval = CInt(MoveDomeTimeSec * -1000)
                        If TimerTrack.Enabled Then TimerTrack.Enabled = False       ' Disable the dome tracking timer
                        TimeStart = Microsoft.VisualBasic.Timer
                        If Interval < 2000 Then             ' Short move, no need for halt
                            Dim DomeCmd As String = ":Tw" & Format(Interval, "00000") & "#"
                            SendCommand(DomeCmd)            ' Move Dome Axis counter clockwise (looking down at top of dome)
                            AGFtimedmove = True
                        Else
                            DomeAGFstop = ":Qw#"
                            SendCommand(":Mw#")             ' Move Dome Axis counter clockwise (looking down at top of dome)
                            AGFtimedmove = False
                        End If
                        If GetScopePos.RespGood Then _
                            UpdateStatusLine("Moving dome " & CStr(MovePos * -1) & "° CCW for " & Format(MoveDomeTimeSec * -1, "0.00") _
                                & " seconds to " & CStr(TrackBarDome.Value) & "°", Color.Black)
                    End If
                Else                                    ' Move by degrees on encoder
                    ' The encoder branch sends the unsigned degrees as three digits, so 20° gives
                    ' ":Re020#"; Interval is still worked out from the speed for TimerMoveAGF.
                    Dim DegreesToMove As Integer = Abs(MovePos)         ' Absolute value of degrees to move
                    If MoveDomeTimeSec > 0 Then          ' Move AGF dome axis clockwise (when looking down on the dome)
                        DomeDirectionAGF = 1
                        DomeMovingAGF = True
                        Interval = CInt(MoveDomeTimeSec * 1000)
                        If TimerTrack.Enabled Then TimerTrack.Enabled = False       ' Disable the dome tracking timer
                        TimeStart = Microsoft.VisualBasic.Timer
                        Dim DomeCmd As String = ":Re" & Format(DegreesToMove, "000") & "#"
                        SendCommand(DomeCmd)            ' Rotate Dome axis clockwise (looking down at top of dome) X degrees at F speed
                        AGFtimedmove = True
                        If GetScopePos.RespGood Then _
                            UpdateStatusLine("Moving dome " & CStr(MovePos) & "° CW for " & Format(DegreesToMove, "000") _
                                & " degrees to " & CStr(TrackBarDome.Value) & "°", Color.Black)
                    Else                                    ' Negative degree move
                        DomeDirectionAGF = -1
                        DomeMovingAGF = True
                        Interval = CInt(MoveDomeTimeSec * -1000)
                        If TimerTrack.Enabled Then TimerTrack.Enabled = False       ' Disable the dome tracking timer
                        TimeStart = Microsoft.VisualBasic.Timer
                        Dim DomeCmd As String = ":Rw" & Format(DegreesToMove, "000") & "#"
                        SendCommand(DomeCmd)            ' Rotate Dome axis counter clockwise (looking down at top of dome) X degrees at F speed
                        AGFtimedmove = True
                        If GetScopePos.RespGood Then _
                         UpdateStatusLine("Moving dome " & CStr(MovePos) & "° CCW for " & Format(DegreesToMove, "000") _
                                & " degrees to " & CStr(TrackBarDome.Value) & "°", Color.Black)
                    End If
                End If
                ' Only a confirmed command arms TimerMoveAGF with the move time and starts
                ' TimerDomeMoveAGF; ButtonDomeStop turns both off.
                If GetScopePos.RespGood Then
                    If MoveDomeTimeSec <> 0 Then
                        TimerMoveAGF.Interval = Interval
                        TimerMoveAGF.Enabled = True                     ' This turns off dome2 control
                        TimerDomeMoveAGF.Enabled = True
                    End If
                Else                        'Catch all AGF for respgood fail
                    ' With no valid reply, the DSR setting is saved and the move timer is stopped;
                    ' if tracking was on it is suspended and TimerAGFwait is started to wait for
                    ' the link to come back.
                    DSRswitchset = ConnectDSRport.Checked

                    TimerMoveAGF.Enabled = False
                    If CheckBoxTrack.Checked Then
                        CheckBoxTrack.Checked = False
                        UpdateStatusLine("Waiting for dome AGF connection", Color.DarkRed)
                        If Form1.AutoDomeTrackStartup.Checked Then Talker.SpeakAsync("Waiting to reestablish AGF dome connection, dome auto tracking suspended")
                        TimerAGFwait.Enabled = True
                    End If
                End If

        End Select
    End Sub

    ' Process dome control commands for either network or AGF dome controller, or timer timeout timed commands
    Private Sub SendCommand(DomeCmd As String)
        ' Nothing is sent unless a serial port or socket is open, so DomeResponse then keeps its
        ' previous value for the caller.
        If SerialPort2.IsOpen Or SocketIsOpen Then
            Select Case CtlType
                Case 0
                    Dim DomeReadIn(50) As Byte
                    Dim NumberOfBytesRead As Integer
                    ' The poll timer's Enabled flag acts as a one-at-a-time gate: it is turned off
                    ' during the exchange so a tick cannot start another command, and a command
                    ' arriving while it is off is dropped.
                    If TimerDomeMove.Enabled Then           ' Only send one command, use timer as uC transmissions are buffered
                        Try
                            TimerDomeMove.Enabled = False   ' Stop poll timer.  If controller not connected don't process until it times out
                            ' The read buffer is replaced by the command's bytes, so each read
                            ' below takes at most as many bytes as the command has, for example 5
                            ' for "GETAZ", and the loop keeps reading while more data is waiting.
                            DomeReadIn = System.Text.Encoding.ASCII.GetBytes(DomeCmd)
                            ' With the no-duplicates option checked, a command that repeats the
                            ' previous one is still sent but not logged again; the same holds for
                            ' replies below.
                            If NoDupStatusEntries.Checked And PrevSentNCO = DomeCmd Then
                                ' skip the dup entry 
                            Else
                                LogDome("Sent > ", Color.DarkBlue, DomeCmd)
                            End If
                            PrevSentNCO = DomeCmd
                            networkStream.Write(DomeReadIn, 0, DomeCmd.Length)
                        Catch e As System.Exception
                            LogDome("TCP > ", Color.DarkRed, e.Message)
                            ' Clicking the connect button while the socket is open runs its
                            ' disconnect branch, closing the link after a write error.
                            ButtonDomeConnect.PerformClick()
                            UpdateStatusLine("Dome controller write - ERROR, see log", Color.DarkRed)
                            MoveDome = False
                            If StopTrackingOnTimeout.Checked Then CheckBoxTrack.Checked = False
                            Exit Sub
                        End Try
                        Try
                            DomeResponse = ""
                            ' Read blocks until data arrives or the 3-second receive timeout
                            ' throws; the loop stops when no more data is pending, with no
                            ' end-of-reply marker checked.
                            Do
                                NumberOfBytesRead = networkStream.Read(DomeReadIn, 0, DomeReadIn.Length)
                                DomeResponse &= Encoding.ASCII.GetString(DomeReadIn, 0, NumberOfBytesRead)
                            Loop While networkStream.DataAvailable
                            If NoDupStatusEntries.Checked And PrevRecvNCO = DomeResponse Then
                                ' skip the dup entry 
                            Else
                                LogDome("Resp < ", Color.DarkGreen, DomeResponse)
                            End If
                            PrevRecvNCO = DomeResponse
                        Catch ex As System.Exception
                            LogDome("TCP < ", Color.DarkRed, ex.Message)
                            ButtonDomeConnect.PerformClick()
                            UpdateStatusLine("Dome controller read - ERROR, see log", Color.DarkRed)
                            MoveDome = False
                            Exit Sub
                        End Try
                        ' The poll timer is restarted only after a full exchange; both error paths
                        ' leave it off, since they disconnect.
                        TimerDomeMove.Enabled = True    ' Restart poll timer
                    End If
                    ' Network commands finish here and never reach the AGF dispatch below.
                    Exit Sub
                ' Case 1 falls out of the Select to the AGF dispatch after it.
                Case 1
                Case Else
                    Exit Sub                            ' No dome controller to send to
            End Select
            ' AGFnetwork chooses between the serial port and the TCP stream for AGF commands.
            If Not AGFnetwork Then
                SendReceiveAGF(DomeCmd)             ' Serial port
            Else
                SendReceiveAGFnetwork(DomeCmd)      ' Ethernet
            End If
        End If
    End Sub

    Private Sub SendReceiveAGF(Command As String)
        Dim NowTimeAGF As Long
        Dim StartTimeAGF As Long
        ' The first timeout choice, index 0, means 1 second.
        Dim Timeout As Integer = ComboBoxAGFtimeout.SelectedIndex + 1   ' Maximum wait time for response
        Try
            DomeResponse = ""
            SerialPort2.Write(Command)
            LogDome("Sent > ", Color.DarkBlue, Command)
            ' RespGood starts True and is cleared only if the wait times out; the check after the
            ' Try depends on it.
            GetScopePos.RespGood = True
            ' Ticks are 100 ns units, so dividing by 10^7 and truncating gives whole seconds.
            ' Because both times are truncated, a Timeout of 1 ends the wait somewhere between 1
            ' and 2 seconds of real time.
            StartTimeAGF = Int(Date.Now.Ticks / 10 ^ 7)
            ' Polls ReadExisting until the reply ends in a carriage return; DoEvents keeps the UI
            ' responsive between polls and can run other handlers meanwhile.
            While Not Strings.Right(DomeResponse, 1) = vbCr
                DomeResponse &= SerialPort2.ReadExisting
                NowTimeAGF = Int(Date.Now.Ticks / 10 ^ 7)
                If NowTimeAGF - StartTimeAGF > Timeout Then
                    Dim msg As String = "Timeout " & CStr(Timeout) & " sec. getting response from dome AGF"
                    UpdateStatusLine(msg, Color.DarkRed)
                    GetScopePos.RespGood = False
                    If ConnectDSRport.Checked Then Talker.Speak(msg)
                    If StopTrackingOnTimeout.Checked Then
                        CheckBoxTrack.Checked = False
                    End If
                    Exit While
                End If
                Application.DoEvents()
            End While
        Catch ex As Exception
            ' If the error left the port closed, the port-closed state is applied before the error
            ' is reported and tracking is turned off.
            If Not SerialPort2.IsOpen Then SetAGFportClosed()
            Dim msg As String = "Dome AGF SendReceive Error, " & ex.Message
            UpdateStatusLine(msg, Color.DarkRed)
            CheckBoxTrack.Checked = False       ' Disable dome tracking
            If Form1.AutoDomeTrackStartup.Checked Then Talker.Speak(msg)
        End Try
        If GetScopePos.RespGood Then
            ' Even without a timeout, a reply not ending in a carriage return is rejected;
            ' otherwise the carriage return is removed, so "OK" plus CR becomes "OK".
            If Not Strings.Right(DomeResponse, 1) = vbCr Then
                UpdateStatusLine("Invalid response from dome AGF '" & DomeResponse & "'", Color.DarkRed)
                GetScopePos.RespGood = False
            Else
                DomeResponse = Mid(DomeResponse, 1, DomeResponse.Length - 1)
                LogDome("Resp < ", Color.DarkGreen, DomeResponse)
                GetScopePos.RespGood = True
            End If
        End If
    End Sub

    Private Sub SendReceiveAGFnetwork(DomeCmd As String)
        Dim DomeReadIn(50) As Byte
        Dim NumberOfBytesRead As Integer = 0
        ' RespGood stays False unless a full reply ending in a carriage return is read.
        GetScopePos.RespGood = False
        Try
            ' As in SendCommand, the read buffer becomes the command's bytes, so reads come in
            ' chunks no longer than the command.
            DomeReadIn = System.Text.Encoding.ASCII.GetBytes(DomeCmd)
            LogDome("Sent > ", Color.DarkBlue, DomeCmd)
            networkStream.Write(DomeReadIn, 0, DomeCmd.Length)
        Catch e As System.Exception
            LogDome("TCP > ", Color.DarkRed, e.Message)
            UpdateStatusLine("AGF Dome controller write - ERROR", Color.DarkRed)
            If StopTrackingOnTimeout.Checked Then CheckBoxTrack.Checked = False
            Exit Sub
        End Try

        Try
            DomeResponse = ""
            ' Appends chunks until the last character is a carriage return; a stalled controller
            ' ends the loop through the stream's receive timeout exception.
            Do
                NumberOfBytesRead = networkStream.Read(DomeReadIn, 0, DomeReadIn.Length)
                DomeResponse &= Encoding.ASCII.GetString(DomeReadIn, 0, NumberOfBytesRead)
            Loop While Not Strings.Right(DomeResponse, 1) = vbCr    'Append response until the carriage return arrives
            ' Replace removes every carriage return in the reply, not only the final one.
            DomeResponse = DomeResponse.Replace(vbCr, "")     ' Remove the end line carriage return
            LogDome("Resp < ", Color.DarkGreen, DomeResponse)
            GetScopePos.RespGood = True
        Catch ex As System.Exception
            Dim tmout As Integer = CInt(AGFtimeoutTCP / 1000)           ' timeout is in seconds for the message
            LogDome("TCP < ", Color.DarkRed, ex.Message)
            UpdateStatusLine("AGF Dome controller read - ERROR", Color.DarkRed)
            If StopTrackingOnTimeout.Checked Then CheckBoxTrack.Checked = False
            Exit Sub
        End Try

    End Sub

    Private Sub TrackBarDome_ValueChanged(sender As Object, e As EventArgs) Handles TrackBarDome.ValueChanged
        ' Skips label updates fired while the form is still loading its controls.
        If FormLoading Then Exit Sub
        LabelTmove.Text = TBmoveAz & CStr(TrackBarDome.Value)
    End Sub

    Private Sub TrackBarScope_ValueChanged(sender As Object, e As EventArgs) Handles TrackBarScope.ValueChanged
        LabelTmount.Text = TBmountAz & CStr(TrackBarScope.Value)
        ' A new scope azimuth re-enables the calculate and move-to-calculated buttons, on this
        ' form and the control panel.
        ButtonDC.Enabled = True                                     ' Allow sync because you have a new scope position
        Form_ControlP.ButtonDomeTest.Enabled = True
        ButtonMoveDomeToCalc.Enabled = True
    End Sub

    Private Sub ButtonLocate_Click(sender As Object, e As EventArgs) Handles ButtonLocate.Click
        Dim msg As String

        ' Any earlier listener is asked to cancel and its client closed first, so only one UDP
        ' worker and client are live at a time.
        If Active Then
            Active = False
            UDPWorker.CancelAsync()
            udpClient.Close()
        End If

        Try
            msg = "UDP Send=" & CStr(UDPsendPort) & " Listen=" & CStr(UDPlistenPort)
            UpdateStatusLine(msg, Color.Black)
            udpClient = New UdpClient()
            IPaddrUDP = IPAddress.Parse(UDPnetwork)
            udpClient.DontFragment = True ' Don't fragment the message
            udpClient.EnableBroadcast = True ' Allow for Broadcast communication
            udpClient.MulticastLoopback = False            ' Disable loop back so we don't recieve our own message
            ' Connect sets the default remote end, so later sends go to UDPnetwork on UDPsendPort;
            ' broadcast is enabled so that address may be a broadcast one.
            udpClient.Connect(IPaddrUDP, UDPsendPort)
            UDPWorker = New System.ComponentModel.BackgroundWorker
            UDPWorker.WorkerReportsProgress = True                      ' Setup a worker thread to async listen for the dome controller response
            UDPWorker.WorkerSupportsCancellation = True
            ' Starts the listener on a background thread; it reports progress and can be stopped
            ' with CancelAsync as above.
            UDPWorker.RunWorkerAsync()
            Active = True                                   ' Set active process running flag
            ' The UDP timeout timer starts once the worker is running; setup errors skip it and
            ' are reported below.
            TimerUdpTimeout.Enabled = True
        Catch ex As Exception
            UpdateStatusLine("Locate error '" & ex.Message & "'", Color.DarkRed)
        End Try
    End Sub

End Class
