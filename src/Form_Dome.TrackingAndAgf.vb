' Computes where the dome slit should point from the mount's reported position, and keeps an AGF
' dome controller connected and following that position. TimerTrack_Tick drives tracking: it
' refreshes the mount position and waits until the scope is stationary. It then calls CalcDomePos,
' which sets DomeCalcAz and DomeCalcGood, and moves the dome once the calculated azimuth differs
' enough from the dome slider. Settings flow from the selected ComboBoxDomes entry into the text
' boxes that CalcDomePos reads. The AGF controller is reached through SerialPort2 or a TCP socket;
' both connect paths identify it with ":I#", and both disconnect paths end in SetAGFportClosed.
Imports System.IO.Ports
Imports System.Threading
Imports System.Math
Imports ASCOM.Utilities
Imports ASCOM.DriverAccess
Imports System.Net
Imports System.Net.Sockets

Partial Public Class Form_Dome
    Inherits System.Windows.Forms.Form

    ' NCO available calc and move

    Private Sub CalcDomePos()

        ' A new DomeControl is built on every call and initialised below from the current text box
        ' values, so edits to the settings take effect on the next calculation.
        Dim DomeCon As DomeControl
        Dim DomeMntOffsetNS, DomeMntOffsetEW, R, deltaAZ As Double
        Dim PS As Double = 0
        Dim RadOfDome As Double = 0
        ' The OTA offsets are Integer, so the offset text is converted to whole numbers on
        ' assignment.
        Dim OTAofsetRA, OTAofsetDec As Integer
        Dim HA, LastHA As Double
        OTAofsetRA = 0
        OTAofsetDec = 0
        R = 0
        Dim PierWest As Boolean = False

        DomeCon = New DomeControl

        StatusLabel.Text = ""

        ' The radius is divided by 100 here and multiplied by 1000 when passed to InitDome, so
        ' InitDome receives ten times the entered number; e.g. 250 becomes 2.5, then 2500.
        RadOfDome = (TextBoxDomeRadius.Text) / 100
        PS = TextBoxUpDown.Text
        OTAofsetRA = TextBoxOTA.Text
        OTAofsetDec = TextBoxOTAEW.Text
        DomeMntOffsetNS = TextBoxMntNS.Text
        Try

            ' When tracking is on, TimerTrack_Tick has just called GetMountAZ, so the refresh is
            ' skipped here.
            If CheckBoxTrack.Checked = False Then GetMountAZ()

            GetScopePos.GetScopeRaDec()

            'AP PierState does not work with Sky Safari - use MeridianDist and sign
            If Form1.TelescopeSide = "West" Then
                PierWest = True
            Else
                ' East of the pier the Dec-axis OTA offset is negated, mirroring the same entered
                ' offset across the meridian.
                OTAofsetDec *= -1
            End If

            SRA = Form1.AP_RA
            ' RA text is read by fixed position: characters 1-2 hours, 4-5 minutes, 7-10 seconds.
            ' Example: "08:30:00.0" gives 8.5 hours. Despite its name, HA holds the RA here.
            HA = CDbl(Mid(SRA, 1, 2)) + CDbl(Mid(SRA, 4, 2)) / 60 + CDbl(Mid(SRA, 7, 4)) / 3600

            SST = Form1.TelescopeST
            If SST.Length >= 10 Then
                ' Sidereal time uses the same layout. Text shorter than 10 characters ends the
                ' calculation with DomeCalcGood unchanged, which is False when called from
                ' TimerTrack_Tick.
                LastHA = CDbl(Mid(SST, 1, 2)) + CDbl(Mid(SST, 4, 2)) / 60 + CDbl(Mid(SST, 7, 4)) / 3600
            Else
                UpdateStatusLine("Cannot get sidereal time from scope " & SST, Color.DarkRed)
                Exit Sub
            End If

            ' Lat is kept between calls, so the latitude command is only sent while nothing has
            ' been read yet.
            If Lat.Length = 0 Then
                Form1.AP_Command("Latitude")
                Lat = Form1.TelescopeLat
            End If
            If Lat.Length >= 9 Then
                ' Characters 2-3 (degrees), 5-6 (minutes) and 8-9 (seconds) are read, and a "-"
                ' in character 1 makes the result negative. Example: "+45*30:00" gives 45.5. Strings shorter than 9
                ' characters stop the calculation.
                R = CDbl(Mid(Lat, 2, 2)) + CDbl(Mid(Lat, 5, 2)) / 60 + CDbl(Mid(Lat, 8, 2)) / 3600
                If Mid(Lat, 1, 1) = "-" Then R = -R
            Else
                UpdateStatusLine("Cannot get latitude from scope " & Form1.TelescopeLat, Color.DarkRed)
                Exit Sub
            End If

            ' Hour angle is sidereal time minus RA, wrapped into -12..+12 hours and converted to
            ' radians (0.2617993881 is pi/12). Example: sidereal time 1h and RA 23h give -22,
            ' wrapped to +2, so 0.5236 rad, which becomes 30 degrees after the 57.2957795 factor
            ' below.
            deltaAZ = HAScale(LastHA - HA) * 0.2617993881

            ' An empty azimuth string means no mount position has been read yet.
            If Form1.AP_AZ = "" Then GetMountAZ()
            SAL = Form1.AP_AL
            SAZ = Form1.AP_AZ
            ' Azimuth is built from the AZdeg, AZmin and AZsec fields; the SAZ string is not
            ' parsed here.
            Dim ScopeAz As Double = AZdeg + AZmin / 60 + AZsec / 3600
            ' Altitude text is read as characters 1-3 degrees, 5-6 minutes and 8-9 seconds; e.g.
            ' "045*30:00" gives 45.5.
            Dim ScopeAlt As Double = CDbl(Mid(SAL, 1, 3)) + CDbl(Mid(SAL, 5, 2)) / 60 + CDbl(Mid(SAL, 8, 2)) / 3600

            If DebugLog Then LogError_Debug()

            'dome radius, X is north OTA Offset, Y is east OTA offset, Z is north mount offset, West mount offset (0), up mount offset, latitude, GEM, azimuth , altitude, deltaAZ, pierWest

            Try
                ' A radius of zero or less bypasses the geometry and puts the dome at the scope
                ' azimuth slider value.
                If RadOfDome > 0 Then
                    ' The final True is the GEM flag, matching the "mount is GEM" debug line.
                    DomeCon.InitDome(RadOfDome * 1000, OTAofsetRA, OTAofsetDec, DomeMntOffsetNS, DomeMntOffsetEW, PS, R, True)
                    DomeAz = DomeCon.DomeAzimuth(ScopeAz, ScopeAlt, deltaAZ * 57.2957795, PierWest)
                    If DebugLog Then
                        LogDebug("DomeCalc Init inputs --")
                        LogDebug("dome radius : " & Format(RadOfDome * 1000, "0.00"))
                        LogDebug("ota offset RA center : " & Format(OTAofsetRA, "0.00"))
                        LogDebug("ota offset E- W+ : " & Format(OTAofsetDec, "0.00"))
                        LogDebug("mount offset N+ S- : " & Format(DomeMntOffsetNS, "0.00"))
                        LogDebug("mount offset E- W+ : " & Format(DomeMntOffsetEW, "0.00"))
                        LogDebug("mount height : " & Format(PS, "0.00"))
                        LogDebug("latitude : " & Format(R, "0.00"))
                        LogDebug("mount is GEM : True")
                        LogDebug("DomeCalc Azimuth inputs --")
                        LogDebug("scopeAzm : " & Format(ScopeAz, "0.00"))
                        LogDebug("scopeAlt : " & Format(ScopeAlt, "0.00"))
                        LogDebug("HA * RAD_DEG : " & Format(deltaAZ * 57.2957795, "0.00"))
                        LogDebug("pierWest : " & PierWest)
                        LogDebug("DomeCalcPos. : " & Format(DomeAz, "000"))
                        LogDebug("--")
                    End If
                Else
                    DomeAz = TrackBarScope.Value
                End If

                ' The manual offset control is scaled by 15, added, and wrapped once each way.
                ' Example: DomeAz 350 with an offset of 2 gives 380, wrapped to 20. A single wrap
                ' covers totals from -360 up to 720.
                DomeCalcAz = DomeAz + ((NumericUpDownMD.Value * 15))
                If DomeCalcAz >= 360 Then DomeCalcAz -= 360
                If DomeCalcAz < 0 Then DomeCalcAz += 360

                LabelCalc.Text = Format(DomeCalcAz, "000")

                ' DomeCalcGood is the flag TimerTrack_Tick checks before it moves the dome.
                DomeCalcGood = True
                ' DupLogCheck is raised only for the duration of this one status update.
                DupLogCheck = True
                UpdateStatusLine("Scope Alt/Az " & AP_AL & "°/" & ScopeCurPos & "°, Dome Calc Az " & DomeCalcAz & "° ", Color.Black)
                DupLogCheck = False
            Catch ex As Exception

                ' A failure inside the geometry only clears DomeCalcGood, with no message, so the
                ' tracking tick skips the move this cycle.
                DomeCalcGood = False

            End Try

        Catch ex As Exception

            ' Failures in reading or parsing the mount data are reported, logged with the raw
            ' strings and optionally spoken.
            DomeCalcGood = False

            UpdateStatusLine("Error in Dome Calc position", Color.DarkRed)
            LogError_Debug()

            If ConnectDSRport.Checked Then
                Talker.SpeakAsync("Error in Dome Calc position")
            End If
            ' With this option set, a calculation error turns tracking off instead of retrying on
            ' the next tick.
            If StopTrackingOnTimeout.Checked Then
                CheckBoxTrack.Checked = False
            End If

        End Try


    End Sub
    ''' <summary>
    ''' Logs the raw strings the calculation parsed, so a conversion error can be traced to the
    ''' exact text that was received.
    ''' </summary>
    Private Sub LogError_Debug()

        LogDebug("RA : " & SRA)
        LogDebug("DEC : " & Form1.AP_DEC)
        LogDebug("ALt : " & SAL)
        LogDebug("AZ : " & SAZ)
        LogDebug("Lat : " & Lat)
        LogDebug("Sidreal : " & SST)

    End Sub
    ''' <summary>
    ''' Wraps an hour value into -12 (inclusive) to +12 (exclusive) by adding or subtracting whole
    ''' days. Examples: 13 gives -11, 12 gives -12, -12 stays -12.
    ''' </summary>
    Public Function HAScale(HA As Double) As Double

        While HA < -12
            HA = HA + 24
        End While

        While HA >= 12
            HA = HA - 24
        End While

        Return HA

    End Function
    Private Sub TimerTrack_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerTrack.Tick

        Dim DegSync As Integer = NumericUpDownSyncDeg.Value
        Dim TotalOffset As Integer

        ' A negative DomeCalcAz stops the tick before any mount query is made.
        If DomeCalcAz < 0 Then Exit Sub

        GetMountAZ()

        If GetScopePos.RespGood = False Then Exit Sub

        ' While the current and saved scope positions differ, the scope is slewing, so the dome
        ' calculation waits for a later tick.
        If ScopeCurPos <> ScopeSavePos Then
            UpdateStatusLine("Scope is moving from Az " & ScopeSavePos & "° to " & ScopeCurPos & "°", Color.Black)
            Exit Sub
        End If

        If ScopeCurAz <> ScopeSaveAz Then Exit Sub
        If DebugLog Then
            LogDebug("Do CalcDomePos")
            LogDebug("ScopeCurAz = " & ScopeCurAz)
            LogDebug("DomeCurAz = " & DomeCurAz)
        End If

        ' Cleared first so that only a calculation that reaches the end of CalcDomePos can set it
        ' again.
        DomeCalcGood = False
        CalcDomePos()

        ' The dot count cycles 1, 2, 3, giving a visible heartbeat on each tick.
        TrackDotCount += 1

        If TrackDotCount > 3 Then TrackDotCount = 1

        Select Case TrackDotCount
            Case 1 : StatusLabel.Text = StatusLabel.Text & "  " & Form1.AP_MeridianDist & " ●"
            Case 2 : StatusLabel.Text = StatusLabel.Text & "  " & Form1.AP_MeridianDist & " ●●"
            Case 3 : StatusLabel.Text = StatusLabel.Text & "  " & Form1.AP_MeridianDist & " ●●●"
        End Select


        If DomeCalcGood = False Then Exit Sub

        ' With a threshold above 1, the dome moves only when the shorter way round the circle
        ' reaches it. Example: calc 355 and dome 5 give 350, reduced to 10, so the dome moves at a
        ' threshold of 10 but not at 15. A threshold of 0 or 1 moves on any difference.
        If DomeCalcAz <> TrackBarDome.Value Then
            If DegSync > 1 Then
                TotalOffset = Math.Abs(DomeCalcAz - TrackBarDome.Value)
                If TotalOffset > 180 Then TotalOffset = 360 - TotalOffset
                If TotalOffset >= DegSync Then

                    ' TrackBarDome is set first because it holds the target; TimerMoveAGF_Tick
                    ' later reads it as the dome's final position.
                    TrackBarDome.Value = DomeCalcAz
                    MoveDomePos()
                    If DebugLog Then
                        LogDebug("DomeChange : " & TotalOffset)
                        LogDebug("DegToChange : " & DegSync)
                        LogDebug("DomeCalcAz : " & DomeCalcAz)
                    End If
                End If
            Else
                TrackBarDome.Value = DomeCalcAz
                MoveDomePos()
            End If

        End If


    End Sub

    ' Menu selected
    'Dome name configuration is 0=domeName, 1=radius, 2=RAoffset, 3=decOffset, 4=up offset, 5=AGF movement rate, 6=mount N/S offset

    Private Sub ComboBoxDomes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxDomes.SelectedIndexChanged
        ' Parsing starts at field 1; field 0, the dome name, appears only in the logged string.
        Dim ind As Integer = 1
        Dim result() As String

        ' The selected index is stored on Form1 as the current dome.
        Form1.DomeCurrent = ComboBoxDomes.SelectedIndex
        result = Split(ComboBoxDomes.SelectedItem, ",")
        ' Only the fields present are copied, so a shorter entry leaves the remaining text boxes
        ' unchanged, and fields after 6 are ignored.
        While ind <= UBound(result)
            Select Case ind
                Case 1 : TextBoxDomeRadius.Text = result(1)
                Case 2 : TextBoxOTA.Text = result(2)
                Case 3 : TextBoxOTAEW.Text = result(3)
                Case 4 : TextBoxUpDown.Text = result(4)
                Case 5 : MaskedTextBoxDegSec.Text = result(5)
                Case 6 : TextBoxMntNS.Text = result(6)
                Case Else 'ignore other parms               
            End Select

            ind += 1
        End While

        Dim stringSelected As String = ComboBoxDomes.SelectedItem

        LogDome("Config = ", Color.Black, stringSelected)

        ' CtlType comes from the tab index in SetMenuControl: 1 is AGF, 0 is NCO.
        Select Case CtlType
            Case 1
                ' TimerDomeMoveAGF_Tick multiplies elapsed time by this rate, so a zero rate means
                ' the estimated dome position never advances.
                If MaskedTextBoxDegSec.Text = 0 Then
                    UpdateStatusLine("AGF Dome movement rate is zero", Color.DarkRed)
                Else
                    UpdateStatusLine("AGF Dome parameters set", Color.Black)
                End If
            Case 0
                UpdateStatusLine("NCO Dome parameters set", Color.Black)
        End Select


    End Sub
    Private Sub NumericUpDownTrack_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDownTrack.ValueChanged

        ' The control is in seconds and the timer interval in milliseconds; e.g. 5 gives 5000.
        TimerTrack.Interval = NumericUpDownTrack.Value * 1000

    End Sub

    Private Sub StatusLabel_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles StatusLabel.MouseUp

        If e.Button = Windows.Forms.MouseButtons.Right Then StatusLabel.Text = ""

    End Sub

    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged

        ' The control type follows the tab only while no dome link is open, so the mode cannot
        ' change under an active connection.
        If SerialPort2.IsOpen = False And SocketIsOpen = False Then SetMenuControl()

    End Sub
    Public Sub SetMenuControl()

        CtlType = TabControl1.SelectedIndex

        If CtlType = 1 Then

            ControlToolStripMenuItem1.Visible = False
            AGFcontrol.Visible = True
            Me.Icon = My.Resources.Dome_AGF
            Form1.DomeToolStripMenuItem.Image = My.Resources.Dome_AGF_image
        Else

            ControlToolStripMenuItem1.Visible = True
            AGFcontrol.Visible = False
            Me.Icon = My.Resources.Dome_NCO
            Form1.DomeToolStripMenuItem.Image = My.Resources.Dome_NCO_image
        End If

    End Sub
    Private Sub ButtonAGFconnect_Click(sender As Object, e As EventArgs) Handles ButtonAGFconnect.Click

        Dim t As String

        ' The first six characters of the selected entry, trimmed, are either "Networ" for the
        ' network entry or a serial port name such as COM3.
        t = Trim(Strings.Left(ComboBoxAGF.Items(ComboBoxAGF.SelectedIndex), 6))

        If t = "Networ" Then
            AGFnetwork = True
            AGFnetworkConnect()
            Exit Sub
        End If

        AGFnetwork = False
        Try
            If Not SerialPort2.IsOpen Then
                SerialPort2.PortName = t
                UpdateStatusLine("Opening " & SerialPort2.PortName, Color.Black)
                ' DoEvents lets the status line repaint before the blocking Open call.
                Application.DoEvents()
                ' ActiveCtl is set before the first command is sent; SetAGFportClosed resets it to
                ' -1.
                ActiveCtl = 1
                SerialPort2.Open()

                ' ":I#" is the identify request; an empty DomeResponse means no controller
                ' answered, so the port is closed again.
                SendCommand(":I#")

                If DomeResponse = "" Then
                    UpdateStatusLine("No response from AGF dome controller", Color.DarkRed)
                    SerialPort2.Close()
                    Exit Sub
                End If

                ' A reply starting with "(A)" sets AGFarduino, which gates the ":S" position
                ' commands sent by the sync handlers below and enables reading the position from
                ' the controller.
                t = Mid(DomeResponse, 1, 3)
                If t = "(A)" Then
                    AGFarduino = True
                    GetDomePositionFromDomeControllerToolStripMenuItem.Enabled = True
                Else
                    AGFarduino = False
                    GetDomePositionFromDomeControllerToolStripMenuItem.Enabled = False
                End If

                TimerAGFdiag.Enabled = False
                AGFdomeEmulatorMode.Checked = False
                StartComDiag.Checked = False
                DebugAGF.Checked = False

                ButtonAGFconnect.Text = "Disconnect"

                ButtonDomeConnect.Enabled = False
                ButtonLocate.Enabled = False
                ButtonDomeGoto.Enabled = True
                ButtonDomeStop.Enabled = True
                ButtonMoveCCW.Enabled = True
                ButtonMoveCW.Enabled = True
                ' Sync and tracking follow ButtonGetAz, so they stay disabled while the mount
                ' azimuth cannot be read.
                ButtonDomeSync.Enabled = ButtonGetAz.Enabled
                CheckBoxTrack.Enabled = ButtonGetAz.Enabled
                Form1.CheckBoxDT.Enabled = CheckBoxTrack.Enabled
                ButtonLocate.Enabled = False

                Form_ControlP.ButtonDomeTest.Enabled = True
                InitializeAGFDomeController.Enabled = True
                AGFdomeEmulatorMode.Enabled = True
                StartComDiag.Enabled = True

                GetAGFExtendedStatus.Enabled = True
                GetDomeWheelBias.Enabled = True
                SetDomeWheelBias.Enabled = True
                DebugAGF.Enabled = True
                If DebugAGF.Checked Then SetDebugAGF(True)

                PictureBoxInd.Visible = True
                ' Mount-dependent buttons are enabled only when Form1 reports a mount link through
                ' any of its three connection flags.
                If Form1.SerialPort1.IsOpen Or Form1.SocketIsOpen Or Form1.IsConnected Then
                    ButtonDC.Enabled = True
                    ButtonMoveDomeToCalc.Enabled = True
                    If ConnectDSRport.Checked Then GetDSRcheckState()
                End If
                UpdateStatusLine("Connected " & SerialPort2.PortName & "  " & DomeResponse, Color.Black)
                DomeConnected = True
            Else
                ' Disconnecting turns tracking, the move timer and the diagnostic modes off before
                ' the port is closed.
                CheckBoxTrack.Checked = False
                TimerDomeMoveAGF.Enabled = False
                TimerAGFdiag.Enabled = False
                AGFdomeEmulatorMode.Checked = False
                AGFdomeEmulatorMode.Enabled = False
                Form_ControlP.ButtonDomeTest.Enabled = False
                InitializeAGFDomeController.Enabled = False
                AGFdomeEmulatorMode.Enabled = False
                StartComDiag.Enabled = False
                StartComDiag.Checked = False
                DebugAGF.Enabled = False

                ' ":I#" is sent once more while the port is still open, before it is closed.
                SendCommand(":I#")
                AGFarduino = False
                GetDomePositionFromDomeControllerToolStripMenuItem.Enabled = False
                SerialPort2.Close()

                SetAGFportClosed()
                UpdateStatusLine("Disconnected " & SerialPort2.PortName, Color.Black)
                DomeConnected = False
            End If

        Catch ex As Exception

            UpdateStatusLine("Serial port open/close error: " & ex.Message, Color.DarkRed)
            ' If the open failed, the controls are returned to the disconnected state.
            If SerialPort2.IsOpen = False Then SetAGFportClosed()

        End Try

    End Sub
    ''' <summary>
    ''' Shared end state for serial disconnects, network disconnects and failed serial opens: it
    ''' restores the connect controls, stops the tracking, move and debug timers, and marks no
    ''' active controller.
    ''' </summary>
    Private Sub SetAGFportClosed()

        ButtonAGFconnect.Text = "Connect"
        ButtonDomeConnect.Enabled = True
        ButtonLocate.Enabled = True
        ButtonDomeGoto.Enabled = False
        ButtonDomeStop.Enabled = False
        CheckBoxTrack.Enabled = False
        Form1.CheckBoxDT.Enabled = CheckBoxTrack.Enabled
        TimerTrack.Enabled = False
        ButtonMoveCCW.Enabled = False
        ButtonMoveCW.Enabled = False
        ButtonLocate.Enabled = True
        PictureBoxInd.Visible = False
        ButtonDC.Enabled = False
        ButtonMoveDomeToCalc.Enabled = False
        TimerMoveAGF.Enabled = False
        TimerAGFdebug.Enabled = False
        GetAGFExtendedStatus.Enabled = False
        GetDomeWheelBias.Enabled = False
        SetDomeWheelBias.Enabled = False
        If SerialPortAGFdebug.IsOpen Then SerialPortAGFdebug.Close()
        ActiveCtl = -1


    End Sub
    ''' <summary>
    ''' Toggles the network link: it connects when no socket is open and disconnects otherwise.
    ''' </summary>
    Public Sub AGFnetworkConnect()

        If SocketIsOpen = False Then

            Me.Cursor = Cursors.WaitCursor

            Try

                UpdateStatusLine("Connecting to AGF Dome controller, 30 second timeout", Color.Black)
                UpdateStatusLine("IP=" & AGFipAddress & ", Port=" & TCPdataPort, Color.Black)
                Application.DoEvents()

                tcpClient = New TcpClient

                ' IPAddress.Parse throws on malformed text, and the exception is reported by the
                ' Catch below.
                IPaddr = IPAddress.Parse(AGFipAddress)

                ' Connect blocks until the controller accepts or the attempt fails; the wait
                ' cursor covers this time.
                tcpClient.Connect(IPaddr, TCPdataPort)

                ' ReceiveTimeout is in milliseconds and limits each read of the controller's
                ' reply.
                tcpClient.ReceiveTimeout = AGFtimeoutTCP

                networkStream = tcpClient.GetStream()

                ' The socket flag and ActiveCtl are set before the identify command is sent, and
                ' undone if the controller stays silent.
                SocketIsOpen = True
                ActiveCtl = 1

                SendCommand(":I#")

                If DomeResponse = "" Then

                    UpdateStatusLine("No response from AGF dome controller", Color.DarkRed)
                    tcpClient.Close()
                    SocketIsOpen = False
                    ' Jumps past the Catch to TidyUp, so the cursor is still restored.
                    GoTo TidyUp
                End If
                Dim t As String
                t = Mid(DomeResponse, 1, 3)
                If t = "(A)" Then
                    AGFarduino = True
                    GetDomePositionFromDomeControllerToolStripMenuItem.Enabled = True
                Else
                    AGFarduino = False
                    GetDomePositionFromDomeControllerToolStripMenuItem.Enabled = False
                End If

                TimerAGFdiag.Enabled = False
                AGFdomeEmulatorMode.Checked = False
                StartComDiag.Checked = False
                If DebugAGF.Checked Then SetDebugAGF(True)

                DomeConnected = True

                ButtonAGFconnect.Text = "Disconnect"


                ButtonDomeConnect.Enabled = False
                ButtonLocate.Enabled = False
                ButtonDomeGoto.Enabled = True
                ButtonDomeStop.Enabled = True
                ButtonMoveCCW.Enabled = True
                ButtonMoveCW.Enabled = True
                ButtonDomeSync.Enabled = ButtonGetAz.Enabled
                CheckBoxTrack.Enabled = ButtonGetAz.Enabled
                Form1.CheckBoxDT.Enabled = CheckBoxTrack.Enabled
                ButtonLocate.Enabled = False

                Form_ControlP.ButtonDomeTest.Enabled = True
                InitializeAGFDomeController.Enabled = True
                AGFdomeEmulatorMode.Enabled = True
                StartComDiag.Enabled = True

                GetAGFExtendedStatus.Enabled = True
                GetDomeWheelBias.Enabled = True
                SetDomeWheelBias.Enabled = True
                DebugAGF.Enabled = True
                PictureBoxInd.Visible = True
                If Form1.SerialPort1.IsOpen Or Form1.SocketIsOpen Or Form1.IsConnected Then
                    ButtonDC.Enabled = True
                    ButtonMoveDomeToCalc.Enabled = True
                    If ConnectDSRport.Checked Then GetDSRcheckState()
                End If
                UpdateStatusLine("Connected Network " & DomeResponse, Color.Black)

            Catch ex As Exception

                ' The client is closed here only when the failure came before SocketIsOpen was
                ' set.
                If Not SocketIsOpen AndAlso tcpClient IsNot Nothing Then tcpClient.Close()
                UpdateStatusLine("Connect error: '" & ex.Message & "'", Color.DarkRed)

            End Try

        Else

            ' ":I#" is sent before the client is closed, as on the serial disconnect.
            SendCommand(":I#")
            GetDomePositionFromDomeControllerToolStripMenuItem.Enabled = False
            tcpClient.Close()
            SocketIsOpen = False
            ActiveCtl = -1

            DomeConnected = False

            CheckBoxTrack.Checked = False
            TimerDomeMoveAGF.Enabled = False
            TimerAGFdiag.Enabled = False
            AGFdomeEmulatorMode.Checked = False
            AGFdomeEmulatorMode.Enabled = False
            Form_ControlP.ButtonDomeTest.Enabled = False
            InitializeAGFDomeController.Enabled = False
            AGFdomeEmulatorMode.Enabled = False
            StartComDiag.Enabled = False
            StartComDiag.Checked = False
            DebugAGF.Enabled = False

            SetAGFportClosed()
            UpdateStatusLine("Disconnected Network", Color.Black)

        End If

' Both connect outcomes, the silent-controller exit and the disconnect path all end here, so the
' wait cursor is always cleared.
TidyUp:
        Me.Cursor = Cursors.Default
        Application.DoEvents()

    End Sub
    Public Sub ButtonSetDomeAGF_Click(sender As Object, e As EventArgs) Handles ButtonSetDomeAGF.Click

        SetDomeAGFpos()

    End Sub
    ''' <summary>
    ''' Makes the dome's current position equal the dome slider; an Arduino controller is told too,
    ''' e.g. slider 123 sends ":S123#".
    ''' </summary>
    Public Sub SetDomeAGFpos()

        TrackBarDomePos.Value = TrackBarDome.Value
        LabelTdome.Text = TBdomeAz & TrackBarDome.Value
        DomeRotate = TrackBarDome.Value
        If AGFarduino Then SendCommand(":S" & DomeRotate & "#")
        PictureBoxDome.Refresh()
        UpdateStatusLine("Dome position set to dome azimuth slider of " & DomeRotate & "°", Color.Black)

    End Sub
    Private Sub ButtonSetPosAGF_Click(sender As Object, e As EventArgs) Handles ButtonSetPosAGF.Click

        ' Syncs the dome to the scope's azimuth slider instead of the dome slider.
        TrackBarDome.Value = TrackBarScope.Value
        TrackBarDomePos.Value = TrackBarScope.Value
        LabelTdome.Text = TBdomeAz & TrackBarScope.Value
        DomeRotate = TrackBarDome.Value
        If AGFarduino Then SendCommand(":S" & DomeRotate & "#")
        PictureBoxDome.Refresh()
        UpdateStatusLine("Dome position set to mount position of " & DomeRotate & "°", Color.Black)

    End Sub
    Private Sub ButtonSetCalcAGF_Click(sender As Object, e As EventArgs) Handles ButtonSetCalcAGF.Click

        Try
            ' The TrackBar setter throws when DomeCalcAz is outside the slider's Minimum to
            ' Maximum range; the Catch reports this and the rest is skipped.
            TrackBarDome.Value = DomeCalcAz
            TrackBarDomePos.Value = DomeCalcAz
            LabelTdome.Text = TBdomeAz & DomeCalcAz
            DomeRotate = TrackBarDome.Value
            If AGFarduino Then SendCommand(":S" & DomeRotate & "#")
            PictureBoxDome.Refresh()
            UpdateStatusLine("Dome position set to calc position of " & DomeRotate & "°", Color.Black)

        Catch ex As Exception
            UpdateStatusLine("DomeCalcAZ incorrect " & ex.Message, Color.DarkRed)
        End Try

    End Sub
    ''' <summary>
    ''' Ends an AGF move: it stops the timers, records the target as the dome position and resumes
    ''' tracking.
    ''' </summary>
    Private Sub TimerMoveAGF_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerMoveAGF.Tick

        Dim GotoPos As Integer
        Dim TempMsg As String

        ' Both timers are stopped first, so the position estimate freezes and this handler runs
        ' once per move.
        TimerDomeMoveAGF.Enabled = False
        TimerMoveAGF.Enabled = False
        DomeMovingAGF = False

        ' The stop command is sent only when the move is not a timed move.
        If AGFtimedmove = False Then
            SendCommand(DomeAGFstop)
        End If

        GotoPos = TrackBarDome.Value

        TrackBarDomePos.Value = GotoPos
        LabelTdome.Text = TBdomeAz & GotoPos
        DomeRotate = GotoPos
        PictureBoxDome.Refresh()
        DomeCurAz = TrackBarDomePos.Value
        ' The label text is captured before UpdateStatusLine and written back afterwards with ",
        ' complete" appended.
        TempMsg = StatusLabel.Text & ", complete"
        UpdateStatusLine("AGF dome move complete", Color.Black)
        StatusLabel.Text = TempMsg
        ' Tracking restarts only if its checkbox is still ticked.
        If CheckBoxTrack.Checked Then TimerTrack.Enabled = True

    End Sub
    Private Sub TimerDomeMoveAGF_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerDomeMoveAGF.Tick
        Dim TimeEnd As Single
        Dim Tdiff As Single
        ' The VB Timer counts seconds since midnight; a negative difference means midnight passed,
        ' e.g. start 86390 and now 5 give -86385 + 86400 = 15 seconds.
        TimeEnd = Microsoft.VisualBasic.DateAndTime.Timer
        Tdiff = TimeEnd - TimeStart
        If Tdiff < 0 Then Tdiff += 86400
        Dim DegSec As Double
        ' Non-numeric rate text skips this tick without updating the position.
        If Not Double.TryParse(MaskedTextBoxDegSec.Text, DegSec) Then Exit Sub
        ' The rate is entered in hundredths of a degree per second; e.g. 250 for 10 seconds gives
        ' 25 degrees.
        DegOfMove = DegSec / 100 * Tdiff

        ' Direction 1 adds the moved degrees to the start position; any other value subtracts
        ' them.
        If DomeDirectionAGF = 1 Then
            UpdateDomePicAGF(DomeStartPosAGF + DegOfMove)
        Else
            UpdateDomePicAGF(DomeStartPosAGF - DegOfMove)
        End If

        DomeCurAz = TrackBarDomePos.Value

    End Sub

End Class
