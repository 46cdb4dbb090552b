' Partial form code that finds a dome controller on the network, drives manual clockwise and
' counter-clockwise moves for two controller types, switches dome tracking on and off from the
' mount azimuth, and handles the dome menu items. UDPWorker sends sendBytes once and then listens
' on UDPlistenPort. Each reply or error goes to UDPWorker_ProgressChanged on the UI thread, which
' ends the search; TimerUdpTimeout ends it when nothing arrives. The Active flag, ReceiveEx and
' udpClient are shared by these three. Move handlers read DomeResponse after SendCommand, and
' MouseDown leaves MoveError set for MouseUp to read.
Imports System.Net.Sockets
Imports System.Net
Imports System.Net.NetworkInformation
Imports System.IO.Ports
Imports System.Threading
Imports System.Text
Imports System.Speech.Synthesis
Imports ASCOM.Astrometry.AstroUtils
Imports ASCOM.Utilities

Partial Public Class Form_Dome
    Inherits System.Windows.Forms.Form

    'Receive vars
    'UDP vars

    Private Sub UDPWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles UDPWorker.DoWork

        ' IPAddress.Any lets Receive accept a datagram from any sender, and Receive overwrites ep
        ' with that sender, which is how replyIP at 35 gets the replying device's address.
        Dim ep As New IPEndPoint(IPAddress.Any, UDPlistenPort)

        Dim receivebuffer As [Byte]()
        'send to remote device
        udpClient.Send(sendBytes, sendBytes.Length)
        ' The client used for the one send is closed here, and a new client bound to UDPlistenPort
        ' at 29 collects the replies. Clearing ReceiveEx at 26 makes ProgressChanged treat each
        ' report as a reply until an exception sets it.
        udpClient.Close()
        ReceiveEx = ""

        Try
            ' Binding fails if the port is already in use; that exception lands in the outer Catch
            ' at 45 and is reported as "Error".
            udpClient = New UdpClient(UDPlistenPort)
            ' ProgressChanged or the timeout timer clears Active and closes udpClient, which makes
            ' the blocked Receive throw. The Active test at 39 keeps that expected exception from
            ' being reported as an error.
            While Active
                Try
                    receivebuffer = udpClient.Receive(ep)
                    'get response from remote device
                    Dim replyText As String = System.Text.Encoding.ASCII.GetString(receivebuffer)
                    Dim replyIP As String = ep.Address.ToString()

                    ' The two-element array is read by position in ProgressChanged: index 0 is the
                    ' reply text, index 1 the sender address.
                    UDPWorker.ReportProgress(0, New String() {replyText, replyIP})
                Catch ex As Exception
                    If Active Then
                        ReceiveEx = ex.Message
                        ' The user state here is a plain String, not an array, so TryCast at 60
                        ' gives Nothing and the non-empty ReceiveEx sends ProgressChanged to its
                        ' error branch.
                        UDPWorker.ReportProgress(0, "Error")
                    End If
                End Try
            End While
        Catch ex2 As Exception
            ReceiveEx = ex2.Message

            UDPWorker.ReportProgress(0, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the UI thread. The reply and its address come with the report, and ReceiveEx is read
    ''' from the shared field. The first report ends the search: Active is cleared and the client
    ''' closed, so later replies are not shown.
    ''' </summary>
    Private Sub UDPWorker_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles UDPWorker.ProgressChanged

        If ReceiveEx = "" Then
            Dim reply As String() = TryCast(e.UserState, String())
            ' If the report carried no array, DataReceived and RemoteIP keep their earlier values
            ' and those are shown.
            If reply IsNot Nothing Then
                DataReceived = reply(0)
                RemoteIP = reply(1)
            End If
            LabelRemoteIP.Text = RemoteIP
            UpdateStatusLine(DataReceived + "  IP " + RemoteIP, Color.Black)
            ButtonDomeConnect.Enabled = True
        Else
            UpdateStatusLine(ReceiveEx, Color.DarkRed)
        End If
        Active = False
        ' The DoWork loop does not test CancellationPending. It stops because Active is False and
        ' the closed client makes Receive throw.
        UDPWorker.CancelAsync()
        udpClient.Close()
    End Sub

    ''' <summary>
    ''' Fires once per search: the timer turns itself off at 84 whether or not a reply already ended
    ''' the search.
    ''' </summary>
    Private Sub TimerUdpTimeout_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerUdpTimeout.Tick

        If Active Then
            Active = False
            UDPWorker.CancelAsync()
            udpClient.Close()
            UpdateStatusLine("Could not locate Dome Controller, Timeout", Color.DarkRed)
        End If
        TimerUdpTimeout.Enabled = False
    End Sub

    ''' <summary>
    ''' Starts a move that lasts while the button is held. CtlType 0 sends MOVE 1 and expects OK.
    ''' CtlType 1 records direction, start position and start time, then starts TimerDomeMoveAGF so
    ''' MouseUp can work out the distance from elapsed time.
    ''' </summary>
    Private Sub ButtonMoveCCW_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonMoveCCW.MouseDown

        Dim Expected As String = ""       'Response from Move
        Select Case CtlType
            Case 0 'ARDUINO
                SendCommand("MOVE 1")     'Move dome CCW fast, monitored within move
                Expected = "OK"
            Case 1 'AGF
                DomeDirectionAGF = -1
                DomeStartPosAGF = TrackBarDomePos.Value
                TimeStart = Microsoft.VisualBasic.DateAndTime.Timer
                SendCommand(":Mw#")       'Guide move west start
                Expected = "Guide west"
                TimerDomeMoveAGF.Enabled = True

        End Select

        ' Only the first Expected.Length characters of the reply are compared. For a CtlType other
        ' than 0 or 1, Expected stays "", Mid returns "" and the test passes.
        If Mid(DomeResponse, 1, Expected.Length) = Expected Then  'If response from dome move command is not Expected alert user
            UpdateStatusLine("Moving dome CCW", Color.Black)
            MoveDome = True
            MoveError = False
        Else  'Received unexpected response from Dome controller
            ' With MoveError set, MouseUp sends no stop command. The AGF timer started at 100 is
            ' stopped here too.
            MoveError = True
            TimerDomeMoveAGF.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Stops the move only if MouseDown got the expected reply. For CtlType 1, the new position is
    ''' estimated from hold time and speed, because no position is read back here.
    ''' </summary>
    Private Sub ButtonMoveCCW_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonMoveCCW.MouseUp

        If Not MoveError Then
            MoveDome = False
            Select Case CtlType
                Case 0    'ARDUINO
                    SendCommand("MOVE 0")
                    ' Clicking ButtonDomeGet reads the dome position again after the stop.
                    ButtonDomeGet.PerformClick()
                    UpdateStatusLine("Move stopped", Color.Black)
                Case 1 'AGF
                    TimeEnd = Microsoft.VisualBasic.DateAndTime.Timer
                    SendCommand(":Qw#")       'Guide move west stop
                    TimerDomeMoveAGF.Enabled = False
                    ' DateAndTime.Timer counts seconds since midnight, so a move across midnight
                    ' adds a day.
                    TimeOfMove = TimeEnd - TimeStart
                    ' Example: TimeStart 86399.5 and TimeEnd 0.7 give -86398.8, which becomes 1.2
                    ' seconds.
                    If TimeOfMove < 0 Then TimeOfMove += 86400
                    Dim DegSec As Double
                    ' On bad text the stop command has already been sent and the timer stopped, so
                    ' the dome halts but the picture is not updated.
                    If Not ReadDegSec(DegSec) Then Exit Sub
                    ' The box value is used in hundredths: 250 entered and a 4 second hold give
                    ' 2.5 × 4 = 10.00 degrees.
                    DegOfMove = DegSec / 100 * TimeOfMove
                    ' RespGood is the state left by the last mount query. When it is False, the
                    ' stop still happens but no position is shown.
                    If GetScopePos.RespGood Then
                        UpdateStatusLine("Move stopped " + Format(DegOfMove, "0.00") + "° CCW for " + Format(TimeOfMove, "0.000") + " seconds", Color.Black)
                        ' Counter-clockwise subtracts from the start position, and
                        ' UpdateDomePicAGF wraps the result into 0 to 360.
                        UpdateDomePicAGF(DomeStartPosAGF - DegOfMove)
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Same as the counter-clockwise handler, but CtlType 0 sends MOVE 2 and CtlType 1 sends :Me#,
    ''' records direction +1 and expects "Guide east".
    ''' </summary>
    Private Sub ButtonMoveCW_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonMoveCW.MouseDown

        Dim Expected As String = ""        'Response from Move
        Select Case CtlType
            Case 0 'ARDUINO
                SendCommand("MOVE 2")      'Move dome CW fast, monitored in move
                Expected = "OK"
            Case 1 'AGF
                DomeDirectionAGF = 1
                DomeStartPosAGF = TrackBarDomePos.Value
                TimeStart = Microsoft.VisualBasic.DateAndTime.Timer
                SendCommand(":Me#")       'Guide move east start
                Expected = "Guide east"
                TimerDomeMoveAGF.Enabled = True
        End Select

        If Mid(DomeResponse, 1, Expected.Length) = Expected Then  'If response from dome move command is not Expected alert user
            UpdateStatusLine("Moving dome CW", Color.Black)
            MoveDome = True
            MoveError = False
        Else    'Recieved unexpected response from Dome controller
            MoveError = True
            TimerDomeMoveAGF.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Same as the counter-clockwise release, but it sends :Qe# and adds the distance to the start
    ''' position.
    ''' </summary>
    Private Sub ButtonMoveCW_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonMoveCW.MouseUp

        If Not MoveError Then
            MoveDome = False
            Select Case CtlType
                Case 0    'ARDUINO
                    SendCommand("MOVE 0")
                    ButtonDomeGet.PerformClick()
                    UpdateStatusLine("Move stopped", Color.Black)
                Case 1 'AGF
                    TimeEnd = Microsoft.VisualBasic.DateAndTime.Timer
                    SendCommand(":Qe#")       'Guide move east stop
                    TimerDomeMoveAGF.Enabled = False
                    TimeOfMove = TimeEnd - TimeStart
                    If TimeOfMove < 0 Then TimeOfMove += 86400
                    Dim DegSec As Double
                    If Not ReadDegSec(DegSec) Then Exit Sub
                    DegOfMove = DegSec / 100 * TimeOfMove
                    If GetScopePos.RespGood Then
                        UpdateStatusLine("Move stopped " + Format(DegOfMove, "0.00") + "° CW for " + Format(TimeOfMove, "0.000") + " seconds", Color.Black)
                        ' Example: a start of 350 plus 15.00 degrees gives 365, which
                        ' UpdateDomePicAGF wraps to 5.
                        UpdateDomePicAGF(DomeStartPosAGF + DegOfMove)
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Reads the degrees-per-second box. Text that does not parse is reported on the status line
    ''' and gives False.
    ''' </summary>
    Private Function ReadDegSec(ByRef DegSec As Double) As Boolean
        ' Double.TryParse uses the current culture's number format, so the decimal separator
        ' follows the system settings.
        If Double.TryParse(MaskedTextBoxDegSec.Text, DegSec) Then Return True
        UpdateStatusLine("Degrees per second not valid: " + MaskedTextBoxDegSec.Text, Color.DarkRed)
        Return False
    End Function

    ''' <summary>
    ''' Wraps by one 360 at most, so input from -360 up to 720 comes out in 0 to 360. Int rounds
    ''' down: -10.4 becomes 349.6 and then 349. A value the track bar cannot take throws and is
    ''' reported by the Catch.
    ''' </summary>
    Private Sub UpdateDomePicAGF(ByVal NewDomePos As Single)

        Try
            If NewDomePos >= 360 Then NewDomePos = NewDomePos - 360
            If NewDomePos < 0 Then NewDomePos = 360 + NewDomePos
            TrackBarDomePos.Value = Int(NewDomePos)
            LabelTdome.Text = TBdomeAz & TrackBarDomePos.Value
            DomeRotate = TrackBarDomePos.Value
            ' Refresh repaints the picture box at once, so the new DomeRotate shows without
            ' waiting for the next paint.
            PictureBoxDome.Refresh()
        Catch ex As Exception
            UpdateStatusLine("Update dome position error at " & NewDomePos & "°", Color.DarkRed)

        End Try
    End Sub

    ''' <summary>
    ''' Checking disables the manual controls and reads the mount azimuth; tracking starts only on a
    ''' good response. Unchecking re-enables the controls and gives Form1 back the monitor command
    ''' saved at 236.
    ''' </summary>
    Private Sub CheckBoxTrack_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxTrack.CheckedChanged

        Dim st0 As String = ""           'Message string
        Dim ErrCode As Boolean = False   'Error return if get position from mount failed

        If CheckBoxTrack.Checked Then
            ButtonDomeGoto.Enabled = False
            ButtonMoveCCW.Enabled = False
            ButtonMoveCW.Enabled = False
            ButtonDomeSync.Enabled = False
            ButtonGetAz.Enabled = False
            st0 = "Dome tracking starting"
            UpdateStatusLine(st0, Color.Black)

            GetMountAZ()                 'Get mount az/el
            If GetScopePos.RespGood Then
                ' -1 in DomeCalcAz marks a dome azimuth that has not been calculated yet, so
                ' CalcDomePos runs before the first tracking tick.
                If DomeCalcAz = -1 Then CalcDomePos()
                ' Saved here so that unchecking can put Form1.MonitorCmd back at 255.
                MonitorCmdSave = Form1.MonitorCmd
                st0 = "Dome tracking enabled"
                TrackDotCount = 0
                TimerTrack.Enabled = True
                Form1.TextBoxDome.ForeColor = Color.Blue
                Form1.CheckBoxDT.Checked = True
            Else  '              Get position from mount failed
                ' Setting Checked here raises CheckedChanged again, and that nested call runs the
                ' Else branch. It re-enables the buttons and posts "dome controller error" because
                ' RespGood is False. The abort message at 245 then replaces that status, and
                ' ErrCode stops 274 from overwriting it.
                CheckBoxTrack.Checked = False
                st0 = "Dome tracking aborted, get Alt/Az from mount error"
                UpdateStatusLine(st0, Color.DarkRed)
                ErrCode = True
            End If
        Else
            TimerTrack.Enabled = False
            ButtonDomeGoto.Enabled = True
            ButtonMoveCCW.Enabled = True
            ButtonMoveCW.Enabled = True
            ButtonDomeSync.Enabled = True
            ButtonGetAz.Enabled = True
            Form1.MonitorCmd = MonitorCmdSave
            Form1.TextBoxDome.ForeColor = Color.CornflowerBlue
            Form1.CheckBoxDT.Checked = False
            If GetScopePos.RespGood Then
                If GetScopePos.RespGood Then
                    st0 = "Dome tracking disabled"
                    ' The spoken message is given only when the DSR port option is checked and
                    ' DSRswitch is False.
                    If ConnectDSRport.Checked And DSRswitch = False Then
                        Talker.SpeakAsync(st0)
                    End If
                Else
                    st0 = "Dome tracking disabled, error getting position from mount"
                    If ConnectDSRport.Checked Then Talker.SpeakAsync(st0)
                End If

            Else
                st0 = "Dome tracking disabled, dome controller error"
                If ConnectDSRport.Checked Then Talker.SpeakAsync(st0)
            End If
        End If
        If Not ErrCode Then UpdateStatusLine(st0, Color.Black)
    End Sub

    ''' <summary>
    ''' Runs only when Form1 has a serial, socket or other connection open. It parses the degree
    ''' part of the mount azimuth into the scope track bar and labels.
    ''' </summary>
    Private Sub GetMountAZ()

        Dim OK As Boolean = True

        If Form1.SerialPort1.IsOpen Or Form1.SocketIsOpen Or Form1.IsConnected Then
            GetScopePos.GetScopeAzEl()
            If GetScopePos.RespGood Then
                ' Only the first three characters of the mount altitude are kept.
                AP_AL = Mid(Form1.AP_AL, 1, 3)
                AP_AZ = Form1.AP_AZ        'Get position from mount

                If AP_AZ = "" Then
                    UpdateStatusLine("No response from mount for Get Azimuth", Color.DarkRed)
                Else
                    Try
                        OK = True
                        ' The previous azimuth and position are saved before the new reading
                        ' overwrites them.
                        ScopeSaveAz = ScopeCurAz
                        ScopeSavePos = ScopeCurPos
                        ' Degrees lie between "+" and "*". Minutes are the two characters after
                        ' "*", and seconds the two characters that start four places after "*".
                        ' Example: "+123*45:07" gives "123", "45" and "07". Without a "*" the
                        ' length passed to Mid is negative and it throws, which the Catch at 311
                        ' reports.
                        Dim delimit As Integer = InStr(AP_AZ, "+")
                        Dim deci As Integer = InStr(AP_AZ, "*")
                        Dim secpos As Integer = deci + 3
                        AZdeg = Mid(AP_AZ, delimit + 1, deci - delimit - 1)
                        AZmin = Mid(AP_AZ, deci + 1, 2)
                        AZsec = Mid(AP_AZ, secpos + 1, 2)
                        ' Non-numeric degree text throws here and goes to the same Catch. So does
                        ' an out-of-range value at 303.
                        ScopeCurPos = CInt(AZdeg)
                        GetScopePos.GetMeridianDist()
                        If OK Then      'Scope az pos is valid
                            TrackBarScope.Value = AZdeg
                            ScopeCurAz = AZdeg
                            LabelTmount.Text = TBmountAz & TrackBarScope.Value
                            LabelMaz.Text = Format(ScopeCurAz, "000")
                            Form1.Update_Scope_Pos()
                        Else                  'Scope az pos invalid
                            UpdateStatusLine("Invalid azimuth from mount = " + AP_AZ, Color.DarkRed)
                        End If
                    Catch ex As Exception
                        UpdateStatusLine(ex.Message + " Exception in Dome GetMountAZ = " + AP_AZ, Color.DarkRed)

                    End Try

                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Focus brings the log window forward if it was already open.
    ''' </summary>
    Private Sub CommandsSentResponseToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandsSentResponseToolStripMenuItem1.Click

        Form_DOME_SENT_RESP_LOG.Show()
        Form_DOME_SENT_RESP_LOG.Focus()
    End Sub

    Private Sub LastStatusReceivedToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LastStatusReceivedToolStripMenuItem1.Click

        UpdateStatusLine("Last status = " + DomeStatus, Color.Black)
    End Sub

    ''' <summary>
    ''' For CtlType 0, the command is sent only while the socket is open. For CtlType 1, it is sent
    ''' without that check, and the reply is shown only when it is not empty.
    ''' </summary>
    Private Sub DomeControllerVersionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DomeControllerVersionToolStripMenuItem.Click

        Select Case CtlType
            Case 0 'ARDUINO
                If SocketIsOpen Then
                    SendCommand("V")
                    UpdateStatusLine(DomeResponse, Color.Black)
                Else
                    UpdateStatusLine("Not connected", Color.DarkRed)
                End If
            Case 1 'AGF
                SendCommand(":V#")
                If DomeResponse <> "" Then UpdateStatusLine(DomeResponse, Color.Black)
        End Select
    End Sub

    Private Sub DomeControllerHelpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DomeControllerHelpToolStripMenuItem.Click

        Select Case CtlType
            Case 0 'ARDUINO
                If SocketIsOpen Then
                    SendHelpCommand()
                    Form_DomeHelp.TextBox1.Text = HelpResponse
                    Form_DomeHelp.TextBox1.Select(Form_DomeHelp.TextBox1.Text.Length, 0)
                    Form_DomeHelp.Show()
                Else
                    UpdateStatusLine("Not connected", Color.DarkRed)
                End If
            Case 1 'AGF
                StatusLabel.Text = "See PDF document under main program Menu"
        End Select
    End Sub

    ''' <summary>
    ''' TimerDomeMove is stopped during the exchange and restarted only on success. On either error
    ''' path it stays off, ButtonDomeConnect is clicked and the error is logged.
    ''' </summary>
    Private Sub SendHelpCommand()

        ' After 381, senBytes holds the four encoded bytes of HELP, so each Read at 394 takes at
        ' most four bytes.
        Dim senBytes As [Byte]() = New [Byte](50) {}
        Dim sendCmd As String = "HELP"
        Dim TmpResponse As String
        Dim LastChar As String
        Dim num_Bytes As Integer

        TimerDomeMove.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        DomeSent = sendCmd
        UpdateStatusLine("Sending HELP command", Color.Black)
        Application.DoEvents()
        Try
            senBytes = Encoding.ASCII.GetBytes(sendCmd)
            ' ASCII encodes one byte per character, so sendCmd.Length equals the byte count.
            networkStream.Write(senBytes, 0, sendCmd.Length)
        Catch ex As Exception
            LogDome("TCP (help) > ", Color.DarkRed, ex.Message)
            ButtonDomeConnect.PerformClick()
            UpdateStatusLine(StatusLabel.Text + " - ERROR, see log", Color.DarkRed)
            GoTo ExitSub
        End Try
        UpdateStatusLine("Receiving HELP response", Color.Black)
        Application.DoEvents()
        Try
            HelpResponse = ""
            Do
                ' A zero-byte Read means the peer closed the connection. It is turned into an
                ' exception so the loop cannot spin forever.
                num_Bytes = networkStream.Read(senBytes, 0, senBytes.Length)
                If num_Bytes = 0 Then Throw New Exception("Connection closed before end of help text")
                HelpResponse += Encoding.ASCII.GetString(senBytes, 0, num_Bytes)
                ' The reply counts as complete only when no more data is waiting and the text so
                ' far ends with the ASCII end-of-text character Chr(3). Otherwise Read waits for
                ' more.
                If networkStream.DataAvailable = False Then
                    LastChar = Strings.Right(HelpResponse, 1)
                    If LastChar = Chr(3) Then Exit Do
                End If
            Loop
            ' Drops the last three characters, the final one being Chr(3). A reply shorter than
            ' three characters makes the length negative, and Mid throws into the Catch.
            HelpResponse = Mid(HelpResponse, 1, HelpResponse.Length - 3)
        Catch ex As Exception
            LogDome("TCP (help) < ", Color.DarkRed, ex.Message)
            ButtonDomeConnect.PerformClick()
            UpdateStatusLine(StatusLabel.Text + " - ERROR, see log", Color.DarkRed)
            GoTo ExitSub
        End Try
        UpdateStatusLine("Dome help", Color.Black)
        TimerDomeMove.Enabled = True
' Reached on success and on both error paths, so the wait cursor is always reset.
ExitSub:
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub StatusLineFullTextToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StatusLineFullTextToolStripMenuItem.Click

        ' Shares the help window's text box, so any help text shown there is replaced.
        Form_DomeHelp.TextBox1.Text = StatusLabel.Text
        Form_DomeHelp.TextBox1.Select(Form_DomeHelp.TextBox1.Text.Length, 0)
        Form_DomeHelp.Show()
    End Sub

    Private Sub StatusLabel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StatusLabel.Click
        StatusLineFullTextToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' CtlType 0 uses RemoteIP, set by locating or by the IP menu item. CtlType 1 uses
    ''' AGFipAddress. Failures opening the page are shown on the status line.
    ''' </summary>
    Private Sub DomeControllerWebPageToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DomeControllerWebPageToolStripMenuItem1.Click

        Try
            Select Case CtlType
                Case 0 'ARDUINO
                    Url0 = "http://" & RemoteIP
                    WebPageDisplay()
                Case 1 'AGF
                    Url0 = "http://" & AGFipAddress
                    WebPageDisplay()

            End Select

        Catch ex As Exception
            UpdateStatusLine("Dome controller web page connect error: " + ex.Message, Color.DarkRed)
        End Try
    End Sub

    ''' <summary>
    ''' Needs only an open socket; CtlType is not checked here.
    ''' </summary>
    Private Sub CalibrateDomeToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CalibrateDomeToolStripMenuItem1.Click

        If SocketIsOpen Then
            Url0 = "http://" + RemoteIP + "/settings.html"
            WebPageDisplay()
        Else
            UpdateStatusLine("Not connected", Color.DarkRed)
        End If
    End Sub

    ''' <summary>
    ''' When the menu item is checked, the URL opens in the program's own browser form. Otherwise
    ''' Process.Start hands the URL to the system, which opens it in the default handler.
    ''' </summary>
    Private Sub WebPageDisplay()

        If InternalWebToolStripMenuItem.Checked Then
            Form_Web.WebBrowser1.Navigate(Url0)
            Form_Web.Show()
            UpdateStatusLine("Show web page " + Url0, Color.Black)
        Else
            Dim procinf0 As New System.Diagnostics.ProcessStartInfo(Url0)
            procinf0.WindowStyle = ProcessWindowStyle.Normal
            Dim proc0 As Process = Process.Start(procinf0)
        End If
    End Sub

    Private Sub SendDomeINITCommandToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendDomeINITCommandToolStripMenuItem.Click

        ' DoEvents lets the status text paint before SendCommand and the 6 second Sleep hold the
        ' UI thread. DomeResponse is checked only after the wait.
        UpdateStatusLine("Sending INIT, waiting 6 seconds", Color.Black)
        Application.DoEvents()
        SendCommand("INIT")
        Thread.Sleep(6000)
        If Mid(DomeResponse, 1, 2) = "OK" Then
            UpdateStatusLine("INIT sent " + DomeResponse, Color.Black)
        Else
            UpdateStatusLine("INIT failed, " + DomeResponse, Color.DarkRed)
        End If
    End Sub

    Private Sub UseLocalhostToLocateDomeControllerEmulatorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UseLocalhostToLocateDomeControllerEmulatorToolStripMenuItem.Click

        ' A checked item selects network mode 0, and an unchecked one mode 1. The next two
        ' handlers follow the same pattern with modes 4 and 3.
        If UseLocalhostToLocateDomeControllerEmulatorToolStripMenuItem.Checked Then
            SetUDPnetwork(0)
        Else
            SetUDPnetwork(1)
        End If
    End Sub

    Private Sub UseRemoteNetworkToLocateDomeControllerEmulatorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UseRemoteNetworkToLocateDomeControllerEmulatorToolStripMenuItem.Click

        If UseRemoteNetworkToLocateDomeControllerEmulatorToolStripMenuItem.Checked Then
            SetUDPnetwork(0)
        Else
            SetUDPnetwork(4)
        End If
    End Sub

    Private Sub UseNetworkMaskBelowToLocateDomeControllerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UseNetworkMaskBelowToLocateDomeControllerToolStripMenuItem.Click

        Try
            If UseNetworkMaskBelowToLocateDomeControllerToolStripMenuItem.Checked Then
                SetUDPnetwork(0)
            Else
                ' The address is parsed before SetUDPnetwork, so invalid text throws first and
                ' leaves the mode unchanged.
                SetIPaddr = IPAddress.Parse(ToolStripTextBoxMask.Text)
                SetUDPnetwork(3)
            End If
        Catch
            UpdateStatusLine("Set network address not valid " + ToolStripTextBoxMask.Text, Color.DarkRed)
        End Try
    End Sub

    Private Sub UseIPAddressBelowForDomeControllerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UseIPAddressBelowForDomeControllerToolStripMenuItem.Click

        Dim TestIP As String = ToolStripTextBoxIP.Text

        Try
            ' The parse only validates the text. RemoteIP keeps the text as typed, and Connect is
            ' enabled only when it parses.
            Dim ipaddr As IPAddress = IPAddress.Parse(TestIP)
            RemoteIP = TestIP
            LabelRemoteIP.Text = TestIP
            ButtonDomeConnect.Enabled = True
        Catch
            UpdateStatusLine("Set Dome Controller IP address not valid " + TestIP, Color.DarkRed)
            ButtonDomeConnect.Enabled = False
        End Try
    End Sub

    Private Sub DomeControllerEmulatorModeOnOffToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DomeControllerEmulatorModeOnOffToolStripMenuItem.Click

        If SocketIsOpen Then
            ' The item's own check mark holds the current emulator mode. The handler sends the
            ' opposite mode and flips the mark itself.
            If DomeControllerEmulatorModeOnOffToolStripMenuItem.Checked Then
                SendCommand("MODE 0")
                DomeControllerEmulatorModeOnOffToolStripMenuItem.Checked = False
            Else
                SendCommand("MODE 1")
                DomeControllerEmulatorModeOnOffToolStripMenuItem.Checked = True
            End If
        Else
            UpdateStatusLine("Not connected", Color.DarkRed)
        End If
    End Sub

    Private Sub InternalWebToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InternalWebToolStripMenuItem.Click

        ' The check mark is toggled in code, and WebPageDisplay reads it to choose between the
        ' program's browser form and the system handler.
        If InternalWebToolStripMenuItem.Checked Then
            InternalWebToolStripMenuItem.Checked = False
        Else
            InternalWebToolStripMenuItem.Checked = True
        End If
    End Sub

    Private Sub ButtonDC_Click(sender As Object, e As EventArgs) Handles ButtonDC.Click

        ' Clears the status line before the dome position is recalculated.
        StatusLabel.Text = ""
        CalcDomePos()
    End Sub
End Class
