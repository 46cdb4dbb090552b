Imports System
Imports System.Management
Imports ASCOM
Imports ASCOM.Astrometry
Imports ASCOM.DeviceInterface
Imports System.Math
Imports ASCOM.Utilities
Imports ASCOM.DriverAccess
Imports PrinoLia.AP_Specs
Imports PrinoLia.Common_Code
Imports System.Threading
Imports System.Diagnostics
Imports Microsoft.VisualBasic.DateAndTime
Imports System.Security.Permissions
Imports System.Net.Sockets
Imports System.Text

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Define Program Wide Variables, Objects and Functions"


#End Region

    Private Sub Position4ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Position4ToolStripMenuItem.Click
        Dim AP_AL, AP_AZ As String
        ' An empty Park4 altitude means position 4 was never recorded, so nothing is sent.
        If AP_AL_Park4 = "" Then
            StatusLabel.Text = "Park position 4 has not been set"
        Else
            AP_AL = ""
            AP_AZ = ""
            AP_AL = AP_AL_Park4
            AP_AZ = AP_AZ_Park4
            ParkScope(4, AP_AL, AP_AZ)
        End If
    End Sub


    Private Sub ParkScope(ByVal Pos As Integer, ByVal AP_AL As String, ByVal AP_AZ As String)

        'Tried to use common code in scope commands, but not enough room
        'to handle all different paths and then show park msg without opening scope

        If SerialPort1.IsOpen Or SocketIsOpen Or IsConnected Then
            Resp = ""
            Dim stooppark As String = ""
            Dim alversion As String = " ,tracking stopped"
            If StopOnPark Then
                stooppark = alversion
                ' PerformClick runs the stop handler, so tracking is off before the goto is sent.
                RadioButtonStop.PerformClick() 'Make sure tracking is stopped
            End If
            ' Any meridian offset other than zero is cleared before parking.
            If MeridianOffset <> "00:00:00.0#" Then 'clear meridian
                Form_Meridian.ButtonClear.PerformClick()
            End If

            Dim StopWatchSeconds As Long
            Dim NowSeconds As Long
            Dim TS As DateTime

            If AscomConnect Then
                GetScopePos.SendReceiveAP(AP_AZ, "Azimuth", True, 1)

                GetScopePos.SendReceiveAP(AP_AL, "Altitude", True, 1)

                GetScopePos.SendReceiveAP(":MS#", "Slew", True, 1)
                ' The ASCII path reads the slew result from the shared Rsp, the same way the
                ' serial and network paths leave it below.
                If Rsp = "0" Then
                    'reset dome position if needed
                    If Form_Dome.CheckBoxTrack.Checked Then Form_Dome.CheckBoxTrack.Checked = False
                    UpdateStatusLine("Goto Park " & Pos & " successful" & stooppark, Color.Black)
                End If

            Else

                If Not APnetwork Then
                    Try

                        SerialPort1.Write(AP_AZ & AP_AL)

                        LogScope("Sent > ", Color.DarkBlue, AP_AL & AP_AZ)

                        TS = Now()
                        ' Ticks are 100 ns, so dividing by 10,000,000 gives whole seconds. The
                        ' wait ends once the whole-second count has moved more than ReadTimeout,
                        ' e.g. ReadTimeout = 3 gives up after 3 to 4 seconds.
                        StopWatchSeconds = Int(TS.Ticks / 10000000)

                        While Resp.Length < 2 'Wait for response from AP
                            Resp = Resp & SerialPort1.ReadExisting
                            TS = Now()
                            NowSeconds = Int(TS.Ticks / 10000000)
                            If ((NowSeconds - StopWatchSeconds) > ReadTimeout) Then
                                UpdateStatusLine("Timeout sending Az/Al", Color.DarkRed)
                                Exit While
                            End If
                        End While

                        LogScope("Resp < ", Color.DarkGreen, Resp)

                        Rsp = Resp

                        ' Only a reply of exactly "11" goes on to the slew. Any other reply, or a
                        ' timeout that leaves Resp short, ends the park without sending :MS#.
                        If Resp = "11" Then
                            Resp = ""
                            SerialPort1.Write(":MS#")
                            LogScope("Sent > :MS#", Color.DarkBlue, "")

                            TS = Now()
                            StopWatchSeconds = Int(TS.Ticks / 10000000)

                            While Resp.Length < 1 'Wait for response from AP
                                Resp = Resp & SerialPort1.ReadExisting
                                TS = Now()
                                NowSeconds = Int(TS.Ticks / 10000000)
                                If ((NowSeconds - StopWatchSeconds) > ReadTimeout) Then
                                    UpdateStatusLine("Timeout sending slew", Color.DarkRed)
                                    Exit While
                                End If
                            End While

                            LogScope("Resp < ", Color.DarkGreen, Resp)

                            Rsp = Resp

                            If Resp = "0" Then
                                'reset dome so user can manipulate it, if needed
                                If Form_Dome.CheckBoxTrack.Checked Then Form_Dome.CheckBoxTrack.Checked = False

                                UpdateStatusLine("Goto Park " & Pos & " successful" & stooppark, Color.Black)
                            End If
                        End If

                    Catch ex As Exception
                        If ErrorMsgBox Then
                            Dim M As String = ex.Message & vbCrLf & "AZ = " & AP_AZ & vbCrLf & "AL = " & AP_AL
                            MsgBox(M, MsgBoxStyle.OkOnly, "Goto AZ/AL Error")
                        End If
                        UpdateStatusLine("Park Scope failed", Color.DarkRed)
                    End Try
                Else ''for Network option
                    Try
                        Dim arr() As Byte = New Byte(50) {} ' 50 chars
                        Dim outputData As String = AP_AL & AP_AZ '
                        arr = System.Text.Encoding.ASCII.GetBytes(outputData)
                        ' ASCII gives one byte per character, so the string length is also the
                        ' byte count to send.
                        networkStream.Write(arr, 0, outputData.Length)
                        LogScope("Sent > ", Color.DarkBlue, AP_AL & AP_AZ)
                        Dim Response As String
                        '#################################
                        ' Read the response from GTO
                        '#################################
                        Response = "11"
                        Dim RespLen As Integer = 2
                        Dim SlewRespLen As Integer = 1
                        ' CP4 replies end each value with a line feed, so "11" arrives as "1" LF
                        ' "1" LF (4 bytes) and the slew reply "0" arrives as "0" LF (2 bytes).
                        If CP4ip Then
                            Response = "1" & vbLf & "1" & vbLf
                            RespLen = 4
                            SlewRespLen = 2
                        End If

                        Do
                            NumBytesRead = networkStream.Read(MountRec, 0, MountRec.Length)
                            If NumBytesRead = 0 Then Throw New IO.IOException("Connection closed") ' a closed link ends the wait as a timeout does
                            Resp = Resp & Encoding.ASCII.GetString(MountRec, 0, NumBytesRead)
                        Loop Until Microsoft.VisualBasic.Right(Resp, RespLen) = Response
                        ' Removing the line feeds lets CP4 and non-CP4 replies both be checked
                        ' against "11" and "0" below.
                        Resp = Resp.Replace(Chr(10), "") 'For CP4

                        LogScope("Resp > ", Color.DarkGreen, Resp)

                        If Resp = "11" Then 'if command was sent successfully
                            'now do the slew
                            Resp = ""
                            Dim CmdDesc As String = ":MS#"
                            arr = System.Text.Encoding.ASCII.GetBytes(CmdDesc)
                            networkStream.Write(arr, 0, CmdDesc.Length)
                            LogScope("Sent > ", Color.DarkBlue, CmdDesc)
                            Do
                                NumBytesRead = networkStream.Read(MountRec, 0, MountRec.Length)
                                If NumBytesRead = 0 Then Throw New IO.IOException("Connection closed") ' a closed link ends the wait as a timeout does
                                Resp = Resp & Encoding.ASCII.GetString(MountRec, 0, NumBytesRead)
                            Loop Until Resp.Length = SlewRespLen
                            Resp = Resp.Replace(Chr(10), "") 'For CP4
                            Rsp = Resp

                            If Resp = "0" Then
                                'reset dome so user can manipulate it, if needed
                                If Form_Dome.CheckBoxTrack.Checked Then Form_Dome.CheckBoxTrack.Checked = False

                                UpdateStatusLine("Goto Park " & Pos & " successful" & stooppark, Color.Black)
                            End If
                        End If
                    Catch ex As Exception
                        If ErrorMsgBox Then
                            Dim M As String = ex.Message & vbCrLf & "AZ = " & AP_AZ & vbCrLf & "AL = " & AP_AL
                            MsgBox(M, MsgBoxStyle.OkOnly, "Goto AZ/AL Error")
                        End If
                        UpdateStatusLine("Park Scope failed", Color.DarkRed)
                    End Try
                End If
            End If
        End If

    End Sub

    Public Sub LogScope(ByVal EntryType As String, ByVal EntryColor As Color, ByVal EntryLine As String)

        ' While paused, entries are dropped rather than queued.
        If Not Form_SENT_RESP_LOG.CheckBoxPause.Checked Then 'If user is not changing list

            Dim theTime As Date = Now
            Dim S As TimeSpan = theTime.TimeOfDay

            ' Builds a time of day such as "21:05:03.042  " with a two-space gap before the entry.
            T = Format(S.Hours, "00") & ":" & Format(S.Minutes, "00") & ":" & Format(S.Seconds, "00") & "." & Format(S.Milliseconds, "000") & "  "
            Form_SENT_RESP_LOG.RichTextBox1.SelectionColor = EntryColor
            Form_SENT_RESP_LOG.RichTextBox1.SelectedText = T & EntryType & EntryLine
            ' DarkRed entries are also copied to the second box, which only collects these.
            If EntryColor = Color.DarkRed Then
                Form_SENT_RESP_LOG.RichTextBox2.SelectionColor = EntryColor
                Form_SENT_RESP_LOG.RichTextBox2.SelectedText = T & EntryType & EntryLine
            End If
        End If
    End Sub

    Private Sub TimerMeridianStopDeg_Tick(sender As Object, e As EventArgs) Handles TimerMeridianStopDeg.Tick

        Dim foundstop As Boolean = False

        If SerialPort1.IsOpen Or SocketIsOpen Or IsConnected Then

            ' With dome tracking on, the dome code already refreshes these positions, so they are
            ' not queried twice.
            If Not (Form_Dome.CheckBoxTrack.Checked) Then 'If not, dome already updated this info
                GetScopePos.GetScopeRaDec() 'This and meridian updates are first so meridian & AZ info is up to date
                GetScopePos.GetScopeAzEl() 'Needed for meridian check below
            End If
            GetScopePos.GetMeridianDist() 'Used below to decide when to stop
            Dim StopDeg As Integer = CInt(Form_ControlP.NumericUpDownStopDeg.Value)
            ' Only the West side is checked against the user's stop angle. East is handled by the
            ' altitude test below.
            If (TelescopeSide = "West") AndAlso (AP_MeridianDeg >= StopDeg) Then
                'user wants to stop when scope is StopDeg past the meridian.
                RadioButtonStop.PerformClick()
                foundstop = True
                Form_ControlP.CheckBoxStopMeridian.Checked = False 'to disable timer
                Dim S As String = CStr(StopDeg) & "° past meridian, tracking stopped"
                UpdateStatusLine(S, Color.Black)
                Talker.SpeakAsync(S)

            End If
            'TelescopeSide = "East" check based on Latitude and Az - if user sets it with the goto lats buttons and then moves it with the hand controller, telscopeSide and meridianoffset will be incorrect. That's not part of the plan here. Mount should be parked or tracking with this program not manualy moved and meridian flip done manually. Note that we don't process this info for duration and alt timers either!
            If TelescopeSide = "East" Then
                'User wants to stop when alt< 5deg if telscope is on East side of meridian
                If TelescopeLat = "" Then AP_Command("Latitude")  'Get lat from AP if not set once.
                ' Only the first three characters are parsed as whole degrees, e.g. "+05" gives 5,
                ' and minutes are dropped.
                Dim AP_AL_5 As Single = CSng(Mid(AP_AL, 1, 3)) 'Don't need mins. Don't see how that could effect with an accuracy of about 0.01 deg.
                Dim Lat_5 As Single = CSng(Mid(TelescopeLat, 1, 3))
                Dim AP_DEC_5 As Integer = CInt(Mid(AP_DEC, 1, 3))
                If AP_AL_5 <= 5 Then
                    RadioButtonStop.PerformClick()
                    foundstop = True
                    Form_ControlP.CheckBoxStopMeridian.Checked = False 'to disable timer
                    Dim S As String = "West altitude at 5°, tracking stopped"
                    UpdateStatusLine(S, Color.Black)
                    Talker.SpeakAsync(S)
                End If
            End If

            ' Both tests above can fire on one tick, but the follow-up steps run only once.
            If foundstop Then
                M = "Tracking stopped by meridian timer"
                'Now have handled stopping the mount when crossing the meridian.
                If MerTimerPark Then
                    ' ParkOnStop appends the chosen park positions to M, so M must hold the stop
                    ' reason before this call.
                    ParkOnStop()
                End If
                CheckDisconnect() 'Check if task disconnect is checked. If so, disconnect if needed
                CheckStopPHD() 'If so, check if end PHD is checked. If so, end PHD 
                CheckPwrOff() 'Check if pwr off is checked. If so, send key sequence

                ' The Check steps above overwrite M with their own status text, so the box shows
                ' the last step that ran, not only the stop reason.
                Form_Msg.TextBoxMsg.Text = M
                If MsgDoNotShow = False Then Form_Msg.Show() 'Show msg unless user checks donotshow
                'user will have to set flag for dur after use or restart when needed
            End If
        End If

    End Sub

    ''' <summary>
    ''' This stop does not check for an open connection first, unlike the meridian and altitude
    ''' timers.
    ''' </summary>
    Private Sub TimerMeridianStopDur_Tick(sender As Object, e As EventArgs) Handles TimerMeridianStopDur.Tick
        RadioButtonStop.PerformClick()
        UpdateStatusLine("Tracking stopped by duration timer", Color.Black)
        Form_ControlP.CheckBoxStopDur.Checked = False 'to disable timer
        'Also, if user wants dome to park when duration times out...
        If Form_Dome.DurTimerParksDome.Checked Then
            Form_Dome.ParkDome()
        End If

        M = "Tracking stopped by duration timer"

        Talker.SpeakAsync(M)

        If DurTimerPark Then
            ParkOnStop()
        End If
        CheckDisconnect()
        CheckStopPHD()
        CheckPwrOff()

        Form_Msg.TextBoxMsg.Text = M
        If MsgDoNotShow = False Then Form_Msg.Show() 'Show msg unless user checks donotshow
    End Sub


    Private Sub TimerMeridianStopDurCnt_Tick(sender As Object, e As EventArgs) Handles TimerMeridianStopDurCnt.Tick
        ' One tick per displayed unit; the same count is shown on the control panel and on this
        ' form.
        StopDurCnt = StopDurCnt - 1
        Form_ControlP.LabelCnt.Text = CStr(StopDurCnt)
        LabelDurCnt.Text = CStr(StopDurCnt)
    End Sub

    Private Sub TimerAltStopDeg_Tick(sender As Object, e As EventArgs) Handles TimerAltStopDeg.Tick


        If SerialPort1.IsOpen Or SocketIsOpen Or IsConnected Then
            Dim StopAlt As Integer = CInt(Form_ControlP.NumericUpDownStopAlt.Value)
            If Not (Form_Dome.CheckBoxTrack.Checked) Then 'If not, dome already updated this info
                GetScopePos.GetScopeAzEl()
            End If

            ' Minutes are dropped, so e.g. "+05" gives 5, and the stop fires when that
            ' whole-degree value is at or below StopAlt.
            Dim APstopAlt As Integer = CInt(Mid(AP_AL, 1, 3)) 'Don't need to round, mins.

            If APstopAlt <= StopAlt Then
                RadioButtonStop.PerformClick()
                Form_ControlP.CheckBoxStopAlt.Checked = False 'to disable timer

                Dim S As String = "Tracking stopped by altitude timer at " & StopAlt & " degrees"
                UpdateStatusLine(S, Color.Black)
                Talker.SpeakAsync(S)
                If AltTimerPark Then
                    M = S
                    ParkOnStop()
                End If
                CheckDisconnect()
                CheckStopPHD()
                CheckPwrOff()

                Form_Msg.TextBoxMsg.Text = S
                If MsgDoNotShow = False Then Form_Msg.Show() 'Show msg unless user checks donotshow
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each checked position is sent in order 1 to 4. ParkScope returns once the slew is accepted,
    ''' not when it ends, so with several checked the commands follow one another at once.
    ''' </summary>
    Private Sub ParkOnStop()
        If Form_ControlP.CheckBoxPark1.Checked Then
            Position1ToolStripMenuItem.PerformClick()
            M = M & ", park 1"
        End If
        If Form_ControlP.CheckBoxPark2.Checked Then
            Position2ToolStripMenuItem.PerformClick()
            M = M & ", park 2"
        End If
        If Form_ControlP.CheckBoxPark3.Checked Then
            Position3ToolStripMenuItem.PerformClick()
            M = M & ", park 3"
        End If
        If Form_ControlP.CheckBoxPark4.Checked Then
            Position4ToolStripMenuItem.PerformClick()
            M = M & ", park 4"
        End If
        UpdateStatusLine(M, Color.Black)
        ' Speak blocks until spoken, unlike SpeakAsync, which keeps announcements in order but
        ' holds the UI thread meanwhile.
        Talker.Speak(M)
    End Sub

    Private Sub CheckDisconnect()
        If DurTimerDisconnect Then
            If SerialPort1.IsOpen Or SocketIsOpen Or IsConnected Then 'First, if we are connected
                M = "Waiting for mount to stop movement"
                UpdateStatusLine(M, Color.Black)
                Talker.Speak(M)
                ' Waiting first lets a park slew started by ParkOnStop finish before the mount
                ' link is closed.
                WaitMountStop()
                M = "Mount has stopped"
                UpdateStatusLine(M, Color.Black)
                Talker.Speak(M)
            End If
            'done disconnecting mount, if needed. Now close dome if any

            If Form_Dome.DomeConnected Then 'First close connection if needed
                M = "Disconnecting from dome controller"
                UpdateStatusLine(M, Color.Black)
                Talker.Speak(M)
                Form_Dome.DisconnectDome()
            End If
            'Now disconnect telescope mount
            If SerialPort1.IsOpen Or SocketIsOpen Or IsConnected Then 'First, if we are connected
                M = "Disconnecting from telescope mount"
                UpdateStatusLine(M, Color.Black)
                Talker.Speak(M)
                ' ButtonConnect toggles the connection, so it is only clicked while a link is
                ' open.
                ButtonConnect.PerformClick() 'This handles disconnect of mount
            End If

        End If
    End Sub

    Private Sub CheckPwrOff()
        'Send keystrokes to mount to turn off power on the X port
        If DurTimerPwrOff Then
            Form_ControlP.PwrOff()
            M = "X port selected relays set to off"
            UpdateStatusLine(M, Color.Black)
            Talker.Speak(M)

            ' The power box link is closed only after the relays were switched off above, and only
            ' when task disconnect is set.
            If DurTimerDisconnect Then
                If Form_ControlP.PwrBoxConnected Then Form_ControlP.ButtonPower.PerformClick() 'Disconnect from arduino if needed
            End If

        End If
    End Sub

    Private Sub CheckStopPHD()
        If StopPHD Then
            ' An empty process list kills nothing, but the ending message is still shown.
            Dim Procs = Process.GetProcessesByName(Form_ControlP.TextBoxPHDname.Text)
            Try
                For Each p In Procs
                    p.Kill()
                Next
                M = "Ending PHD process"
                UpdateStatusLine(M, Color.Black)
                Talker.Speak(M)
            Catch ex As Exception
                UpdateStatusLine("End PHD error: '" & ex.Message & "'", Color.DarkRed)
            End Try
        End If
    End Sub

    Private Sub WaitMountStop()
        'Waiting for mount to stop and return AZ/EL

        Dim StoppedMoving As Boolean = False
        Dim r1, r2, a1, a2 As String
        r1 = ""
        r2 = ""
        a1 = ""
        a2 = ""

        GetScopePos.SendReceiveAP(":GA#", "ALT", True, 0) 'Force to get new pos from Ap
        a1 = Rsp
        GetScopePos.SendReceiveAP(":GZ#", "AZ", True, 0)
        r1 = Rsp

        Form_ControlP.ButtonAbort.Visible = True


        ' The loop ends only when two readings 2 seconds apart match exactly for both ALT and AZ,
        ' or when the user aborts.
        While Not StoppedMoving And Not AbortStopWait
            ' Clicks are only handled here, so an abort takes effect at the next pass, up to 2
            ' seconds plus two position queries later.
            Application.DoEvents() 'lets user click abort
            Thread.Sleep(2000)
            r2 = r1
            a2 = a1
            GetScopePos.SendReceiveAP(":GA#", "ALT", True, 0) 'Force to get new pos from Ap
            a1 = Rsp
            GetScopePos.SendReceiveAP(":GZ#", "AZ", True, 0)
            r1 = Rsp

            If (r1 = r2) And (a1 = a2) Then
                StoppedMoving = True
            End If
        End While
        Form_ControlP.ButtonAbort.Visible = False
        ' Reset so the next wait is not skipped by an old abort.
        AbortStopWait = False

    End Sub

    ''' <summary>
    ''' Applies the same always-on-top setting to every tool form, the control panel and this form.
    ''' </summary>
    Public Sub AlwaysOnTop()
        Dim OnTop As Boolean
        OnTop = Form_ControlP.CheckBoxAlwaysOnTop.Checked

        Form_AZ_EL.TopMost = OnTop
        Form_COM_PORTS.TopMost = OnTop
        Form_DATE_TIME.TopMost = OnTop
        Form_DIAGS.TopMost = OnTop
        Form_Dome.TopMost = OnTop
        Form_DOME_SENT_RESP_LOG.TopMost = OnTop
        Form_DomeHelp.TopMost = OnTop
        Form_FOCUS.TopMost = OnTop
        Form_Monitor.TopMost = OnTop
        Form_MSG_TEXT.TopMost = OnTop
        Form_RA_DEC.TopMost = OnTop
        Form_Save_Restore.TopMost = OnTop
        Form_SEARCH.TopMost = OnTop
        Form_SENT_RESP_LOG.TopMost = OnTop
        Form_TrackingRate.TopMost = OnTop
        Form_Web.TopMost = OnTop

        Form_ControlP.TopMost = OnTop
        Me.TopMost = OnTop
    End Sub

    Private Sub SaveRestoreRADECToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveRestoreRADECToolStripMenuItem.Click
        Form_Save_Restore.Show()
    End Sub


    Private Sub GTOCP3TrackingRateButton_Click(sender As Object, e As EventArgs) Handles GTOCP3TrackingRateButton.Click
        Form_TrackingRate.Show()
    End Sub


    Private Sub TimerComNotFound_Tick(sender As Object, e As EventArgs) Handles TimerComNotFound.Tick
        ' Disabled before the modal MsgBox, otherwise the timer keeps ticking and opens a box on
        ' every tick.
        TimerComNotFound.Enabled = False
        MsgBox(My.Settings.ComPort & " - does not exist, defaulting to 1st COM device.", , "Saved COM port not found")
    End Sub
End Class
