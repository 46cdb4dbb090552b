Imports System.Net.Sockets
Imports System.Text
Imports System.IO.Ports
Imports System.Threading
Imports ASCOM.DriverAccess
Imports ASCOM.Utilities


Partial Public Class Form1


    Inherits System.Windows.Forms.Form

    Public Sub AP_Command(ByVal command As String)

        Dim LineColor As Color = Drawing.Color.Black
        Dim SendTheCmd As Boolean = True

        ' Any one of serial, socket or ASCOM being open is enough. With none open, nothing is sent
        ' and the status line is left unchanged.
        If Not SerialPort1.IsOpen And Not SocketIsOpen And Not IsConnected Then
            Exit Sub
        End If

        ' The GOS read appends to Resp, so Resp must be cleared before every command. Otherwise
        ' an earlier reply would prefix the new one.
        Resp = ""
        ' This is the default for every case that does not set Cmd. A command string that matches
        ' no case still sends "#".
        Cmd = "#" ' init command, ACK with binary byte will change channel on CP3
        ' This is passed to SendReceiveAP in SendTheCommand, so it is reset before each command.
        AscomRespSent = False

        Select Case command

            Case "N"
                If Slew_Cmd <> "" Then
                    ' We were in a slew so,
                    ' we have to stop previous activity in order to send another movement command
                    ' otherwise the mount doesn't send the response and locks up.
                    GetScopePos.SendReceiveAP(Slew_Cmd, "Button Rate", False, 0)
                End If
                ' The flip boxes swap the two directions of an axis. The StopN/StopS/StopE/StopW
                ' cases use the same mapping, so releasing a button stops the direction it
                ' started. Change both together.
                If CheckBoxFlipNS.Checked = False Then
                    Cmd = ":Mn#"
                    Msg = "Slewing North"
                Else
                    Cmd = ":Ms#"
                    Msg = "Slewing South"
                End If
                ButtonN.BackColor = ActiveColor

            Case "S"
                If Slew_Cmd <> "" Then
                    GetScopePos.SendReceiveAP(Slew_Cmd, "Button Rate", False, 0)
                End If
                If CheckBoxFlipNS.Checked = False Then
                    Cmd = ":Ms#"
                    Msg = "Slewing South"
                Else
                    Cmd = ":Mn#"
                    Msg = "Slewing North"
                End If
                ButtonS.BackColor = ActiveColor

            Case "E"
                If Slew_Cmd <> "" Then
                    GetScopePos.SendReceiveAP(Slew_Cmd, "Button Rate", False, 0)
                End If
                If CheckBoxFlipEW.Checked = False Then
                    Cmd = ":Me#"
                    Msg = "Slewing East"
                Else
                    Cmd = ":Mw#"
                    Msg = "Slewing West"
                End If
                ButtonE.BackColor = ActiveColor

            Case "W"
                If Slew_Cmd <> "" Then
                    GetScopePos.SendReceiveAP(Slew_Cmd, "Button Rate", False, 0)
                End If
                If CheckBoxFlipEW.Checked = False Then
                    Cmd = ":Mw#"
                    Msg = "Slewing West"
                Else
                    Cmd = ":Me#"
                    Msg = "Slewing East"
                End If
                ButtonW.BackColor = ActiveColor

            Case "Stop"
                Cmd = ":Q#"
                ButtonN.BackColor = NormColor
                ButtonS.BackColor = NormColor
                ButtonE.BackColor = NormColor
                ButtonW.BackColor = NormColor
                Msg = "Slewing Stop"

            ' This mirrors case "N" so that the stop matches the move.
            Case "StopN"
                If CheckBoxFlipNS.Checked = False Then
                    Cmd = ":Qn#"
                    Msg = "Slewing North Stop"
                Else
                    Cmd = ":Qs#"
                    Msg = "Slewing South Stop"
                End If
                ButtonN.BackColor = NormColor

            Case "StopS"
                If CheckBoxFlipNS.Checked = False Then
                    Cmd = ":Qs#"
                    Msg = "Slewing South Stop"
                Else
                    Cmd = ":Qn#"
                    Msg = "Slewing North Stop"
                End If
                ButtonS.BackColor = NormColor

            Case "StopE"
                If CheckBoxFlipEW.Checked = False Then
                    Cmd = ":Qe#"
                    Msg = "Slewing East Stop"
                Else
                    Cmd = ":Qw#"
                    Msg = "Slewing West Stop"
                End If
                ButtonE.BackColor = NormColor

            Case "StopW"
                If CheckBoxFlipEW.Checked = False Then
                    Cmd = ":Qw#"
                    Msg = "Slewing West Stop"
                Else
                    Cmd = ":Qe#"
                    Msg = "Slewing East Stop"
                End If
                ButtonW.BackColor = NormColor

            Case "FocusIn"
                Cmd = ":F-#"
                Form_FOCUS.ButtonFocusIn.BackColor = ActiveColor
                Msg = "Focusing In"

            Case "FocusOut"
                Cmd = ":F+#"
                Form_FOCUS.ButtonFocusOut.BackColor = ActiveColor
                Msg = "Focusing Out"

            Case "FocusStop"
                Cmd = ":FQ#"
                Form_FOCUS.ButtonFocusIn.BackColor = NormColor
                Form_FOCUS.ButtonFocusOut.BackColor = NormColor
                Msg = "Focusing Stop"

            Case "FocusFast"
                Cmd = ":FF#"
                Msg = "Focus Fast"

            Case "FocusSlow"
                Cmd = ":FS#"
                Msg = "Focus Slow"

            Case "TrackingSideral"
                Cmd = ":RT2#"
                Msg = "Sidereal tracking rate"
                ' Setting Checked from code does not raise the Click handlers, so this does not
                ' call AP_Command again.
                RadioButtonSideral.Checked = True

            Case "TrackingSolar"
                Cmd = ":RT1#"
                Msg = "Solar tracking rate"
                RadioButtonSolar.Checked = True

            Case "TrackingLunar"
                Cmd = ":RT0#"
                Msg = "Lunar tracking rate"
                RadioButtonLunar.Checked = True

            Case "TrackingStop"
                Cmd = ":RT9#"
                Msg = "Stop tracking rate"
                RadioButtonStop.Checked = True

            Case "SiderealTime"
                ' The query is sent here through SendReceiveAP. Without this flag it would be sent
                ' a second time at the end of the sub.
                SendTheCmd = False
                Status = ""
                Cmd = ":GS#"
                GetScopePos.SendReceiveAP(Cmd, "Sidereal Time", True, 0)
                TelescopeST = ""
                ' A valid reply ends in "#", which is dropped: "12:34:56#" becomes "12:34:56". A
                ' non-empty reply without "#" leaves both TelescopeST and Status empty.
                If Strings.Right(Rsp, 1) = "#" Then
                    TelescopeST = Strings.Left(Rsp, Len(Rsp) - 1)
                    Status = "Telescope sidereal time: " & TelescopeST
                ElseIf Rsp = "" Then
                    Status = "Invalid or No response"
                    LineColor = Drawing.Color.DarkRed
                End If
                ' Callers that poll set MonitorCmd so that repeated reads do not overwrite the
                ' status bar.
                If MonitorCmd = False Then StatusLabel.Text = Status

            Case "Latitude"
                SendTheCmd = False
                Status = ""
                Cmd = ":Gt#" ' Warning, true command is :Gt# does not have a ! as in documentation, Grr.
                GetScopePos.SendReceiveAP(":Gt#", "Latitude", True, 0)
                TelescopeLat = ""
                If Strings.Right(Rsp, 1) = "#" Then
                    TelescopeLat = Strings.Left(Rsp, Len(Rsp) - 1)
                    Status = "Telescope latitude: " & TelescopeLat
                ElseIf Rsp = "" Then
                    Status = "Invalid or No response"
                    LineColor = Drawing.Color.DarkRed
                End If
                If MonitorCmd = False Then StatusLabel.Text = Status

            Case "GetMeridianOffset"
                SendTheCmd = False
                Status = ""
                Cmd = ":GM#"
                If AscomConnect = True Then
                    StatusLabel.Text = "Not supported via ASCOM"
                    Exit Sub
                End If
                GetScopePos.SendReceiveAP(Cmd, "Get Meridian Offset", True, 0)
                Resp = Rsp
                MeridianOffset = "" ' Display in the control panel form on the Auto mid pier tab
                If Microsoft.VisualBasic.Right(Resp, 1) = "#" Then
                    ' Unlike sidereal time and latitude, the stored offset keeps its trailing "#".
                    ' Only the status text strips it.
                    MeridianOffset = Resp
                    Status = "Telescope Meridian Offset " & Strings.Left(Resp, Len(Resp) - 1)
                ElseIf Resp = "" Then
                    Status = "No response"
                    LineColor = Drawing.Color.DarkRed
                End If
                If MonitorCmd = False Then StatusLabel.Text = Status

            Case "GetVersion"
                SendTheCmd = False
                Status = ""
                Cmd = ":V#"
                If AscomConnect = True Then
                    ' No query is made over ASCOM. "V2#" sends the decode below into the
                    ' variable-speed branch.
                    Resp = "V2#" ' Returning the largest number version for ASCOM standarda
                Else
                    GetScopePos.SendReceiveAP(Cmd, "Version", True, 0)
                    Resp = Rsp
                End If
                Dim VersionCode As String
                Dim VersionChar As Object
                ' The variable-rate controls are disabled first and are only re-enabled in the
                ' variable-speed branch. CP2, unknown and missing versions all leave them off.
                LabelSlewRateVar.Enabled = False
                LabelCenterRateVar.Enabled = False
                Form_SEARCH.ButtonVar.Enabled = False
                NumericUpDownRate.Enabled = False
                NumericUpDownRateC.Enabled = False
                ' At least one character plus the "#" is needed. For example, "V2#" gives
                ' VersionCode "V2" and VersionChar "V". A one-character reply leaves Status empty.
                If Resp.Length > 1 Then
                    VersionCode = Strings.Left(Resp, Len(Resp) - 1)
                    VersionChar = Strings.Left(Resp, 1)
                    LabelCenterRateVar.Text = "CP3" ' Can't use variable rates with CP2(X bug), disable it
                    LabelSlewRateVar.Text = "Goto CP3"
                    Select Case VersionChar
                        Case "B", "C", "D", "E", "E", "K" ' No Variable speed
                            CP3 = False
                            CP3GOS = False
                            CP4 = False
                            Status = "Servo controller version " & VersionCode & " CP2"
                        Case "F", "G", "H", "I", "J", "L", "M", "N", "O", "P", "Q", "R", "S", "V" ' Support variable speed command
                            LabelSlewRateVar.Enabled = True
                            LabelCenterRateVar.Enabled = True
                            Form_SEARCH.ButtonVar.Enabled = True
                            NumericUpDownRate.Enabled = True
                            NumericUpDownRateC.Enabled = True
                            CP3 = True
                            CP3GOS = False
                            Status = "Servo controller version " & VersionCode & " CP3"
                            If VersionChar = "V" Then
                                CP3GOS = True
                                CP4 = False
                            End If
                            ' Special handling for CP4 board with new version of firmware.
                            If Microsoft.VisualBasic.Mid(Resp, 1, 4) = "VCP4" Then ' do this at the end
                                CP3 = True
                                CP4 = True
                                Status = "Servo controller version " & VersionCode & " CP4"
                                LabelCenterRateVar.Text = "CP4"
                                LabelSlewRateVar.Text = "Goto CP4"
                            End If
                        Case Else
                            CP3 = False
                            CP4 = False
                            CP3GOS = False
                            Status = "Unknown verison returned " & VersionCode
                    End Select
                ElseIf Resp = "" Then
                    Status = "No response, or version less than B"
                End If
                ' This is cached so that the GOS status line can show the version without querying
                ' the mount again.
                ServoVersion = Status
                UpdateStatusLine(Status, LineColor)

            Case "Init"
                If AscomConnect Then
                    SendTheCmd = False
                Else
                    Cmd = "#" ' Send this to init mount, Changes a bunch of VPC modes also
                    Msg = "Initialize mount"
                End If

            Case "SetFormat"
                ' Set the mount in long format flag if possible
                If AscomConnect Then
                    SendTheCmd = False
                Else
                    Cmd = ":U#" ' try this form, is reversed by Sidereal track
                    Msg = "Set long format " & Cmd
                End If

            Case "MountOperatingStatus"
                SendTheCmd = False
                Status = ""
                Cmd = ":GOS#"
                Dim Tim As Long
                Dim Tim2 As Long
                If AscomConnect = True Then
                    Resp = "Not supported"
                Else

                    ' Use ":GOS# command to read AP mount status, Tracking, and GO To
                    SendTheCommand() ' Issue the GOS command
                    ' The serial read waits for the full fixed length, not for "#". A shorter
                    ' reply runs until the timeout.
                    Dim WaitLen As Integer = 14 ' New CP3 board returns with 14 bytes, 12 ascii + # plus zero column 13 and null column 14 = 14 
                    ' This has to match the CP4 flag set by GetVersion. Run GetVersion first, or a
                    ' CP4 reply is cut short at 14 bytes.
                    If CP4 Then WaitLen = 17 ' We have 3 added fields at end, but only if CP4
                    If APnetwork = False Then
                        ' Ticks are 100 ns units, so dividing by 10,000,000 gives whole seconds.
                        ' Both values are truncated. With ReadTimeout = 5 the error fires once the
                        ' whole-second difference reaches 6, which is just over 5 and under 7 real
                        ' seconds.
                        Tim = Int(DateTime.Now.Ticks / 10000000) ' secs
                        ' This polls ReadExisting in a tight loop with no sleep, which holds the
                        ' UI thread until the reply or the timeout arrives.
                        Do Until Resp.Length >= WaitLen
                            Resp = Resp & SerialPort1.ReadExisting()
                            Tim2 = Int(DateTime.Now.Ticks / 10000000) ' secs
                            If Tim2 - Tim > ReadTimeout Then
                                MountReadError()
                                Exit Do
                            End If
                        Loop
                    Else
                        ' Try reading from a network socket instead of the serial port
                        Try
                            ' On the network there is no length check. The read stops at the
                            ' end-of-message character.
                            Resp = GetTheResponse()
                        Catch ex As Exception
                            LogScope("TCP < ", Color.DarkRed, ex.Message)
                            MountReadError()
                        End Try
                    End If

                End If
                ' Rsp is set here as well so that other users of Rsp see the GOS reply.
                Rsp = Resp ' Move to rsp for the common block below
                GOSresp = Resp ' Used by RADEC decode
                ' Only a reply ending in "#" is split into fields. Mid past the end of a shorter
                ' string returns "", so missing columns become empty.
                If Microsoft.VisualBasic.Right(Resp, 1) = "#" Then ' Got a complete response
                    Resp_GOS.A = Mid(Resp, 1, 1)
                    Resp_GOS.B = Mid(Resp, 2, 1)
                    Resp_GOS.C = Mid(Resp, 3, 1)
                    Resp_GOS.D = Mid(Resp, 4, 1)
                    Resp_GOS.E = Mid(Resp, 5, 1)
                    Resp_GOS.F = Mid(Resp, 6, 1)
                    Resp_GOS.G = Mid(Resp, 7, 1)
                    Resp_GOS.H = Mid(Resp, 8, 1)
                    Resp_GOS.I = Mid(Resp, 9, 1)
                    Resp_GOS.J = Mid(Resp, 10, 1)
                    Resp_GOS.K = Mid(Resp, 11, 1)
                    Resp_GOS.L = Mid(Resp, 12, 1)
                    Resp_GOS.M = Mid(Resp, 13, 1) ' Has to be a zero due to stmtX, #
                    Resp_GOS.N = Mid(Resp, 14, 1) ' Has to be a Null due to stmtX, #
                    ' The tracking display format in the AP control mapps
                    Select Case Resp_GOS.B
                        Case "0"
                            RadioButtonLunar.Checked = True
                        Case "1"
                            RadioButtonSolar.Checked = True
                        Case "2"
                            RadioButtonSideral.Checked = True
                        Case "9"
                            RadioButtonStop.Checked = True
                    End Select
                End If
                ' This is logged even when the reply was incomplete or timed out.
                LogResponse()
                UpdateStatusLine(ServoVersion & " GOS", LineColor)

        End Select ' Select Case command

        ' Send the command if it wants to be sent.
        If SendTheCmd = True Then SendTheCommand()

    End Sub ' AP_Command

    Public Sub MountReadError()
        UpdateStatusLine("AP mount read error, timeout " & ReadTimeout & " secs.", Drawing.Color.DarkRed)
    End Sub

    Public Sub SendTheCommand()
        Dim SendByte(50) As Byte

        UpdateStatusLine(Msg, Color.Black)
        If AscomConnect Then
            ' Over ASCOM the rate command is sent before every command, so the slew rate is always
            ' set first.
            If CurrentRate <> "" Then ' Pass the command that sets the slew rator first if it's set
                GetScopePos.SendReceiveAP(CurrentRate, Command(), AscomRespSent, 0)
            End If
            GetScopePos.SendReceiveAP(Cmd, Command(), AscomRespSent, 0)
        Else
            If APnetwork = False Then
                SerialPort1.Write(Cmd) ' send the command
            Else
                ' Do a network send instead of using the serial port to send the data to AP mount.
                Try
                    SendByte = Encoding.ASCII.GetBytes(Cmd)
                    ' ASCII gives one byte per character, so Cmd.Length is the byte count.
                    networkStream.Write(SendByte, 0, Cmd.Length)
                Catch ex As Exception
                    LogScope("TCP > ", Color.DarkRed, ex.Message)
                    Dim ErrMsg As String = "AP mount network write - ERROR, see log"
                    UpdateStatusLine(ErrMsg, Color.DarkRed)
                    ' On a failed write, "Sent" is not logged and Msg is not cleared.
                    Exit Sub
                End Try
            End If
            LogScope("Sent > ", Color.DarkBlue, Cmd)
        End If
        Msg = "" ' reset out the msg field
    End Sub

    Public Function GetTheResponse()
        Dim ChBuffer As String
        Dim EndOfMsgChr As String = "#"
        ' CP4ip replies end in a line feed instead of "#". The wrong terminator would keep this
        ' loop reading.
        If CP4ip = True Then EndOfMsgChr = vbLf ' this is for the M22 using Ethernet mod. I changed the firmware to use LF in place of #.
        Resp = ""
        Do
            ' Read blocks until data arrives. Bytes are appended until the reply ends in the
            ' terminator, so a reply split across packets is joined.
            NumBytesRead = networkStream.Read(MountRec, 0, MountRec.Length)
            If NumBytesRead = 0 Then Throw New IO.IOException("Connection closed") ' a closed link ends the wait as a timeout does
            Resp = Resp & Encoding.ASCII.GetString(MountRec, 0, NumBytesRead)
        Loop Until Strings.Right(Resp, "1") = EndOfMsgChr
        ' Only the line feed is dropped. Callers still see a "#"-ended reply only if the mount
        ' sent one before the line feed.
        If CP4ip = True Then Resp = Mid(Resp, 1, Resp.Length - 1) ' Drop the LF at end when reading from the socket
        If Form_ControlP.CheckBoxDebugLogging.Checked = True Then LogScope("Debug TCP < (", Color.SaddleBrown, Resp.Length & ") " & Resp)
        ' CP4 segment version of the response from the mount contains Y1 X# which overwrites the first Rs with zero chr
        ' This must be removed for a full and correct response
        ChBuffer = Resp
        ' The check looks only at the start of the reply, but Replace removes every "Y1" in it.
        ' For example, "Y1Y1AB#" becomes "AB#".
        While Mid(ChBuffer, 1, 2) = "Y1"
            ChBuffer = ChBuffer.Replace("Y1", "")
        End While
        Return (ChBuffer)
    End Function

    Private Sub LogResponse()
        LogScope("Resp < ", Color.DarkGreen, Resp)
    End Sub

    Public Sub UpdateStatusLine(ByVal Line As String, ByVal Color As Color)
        StatusLabel.Text = Line
        ' An empty line clears the status bar without writing a log entry.
        If Line <> "" Then LogScope("Status = ", Color, Line)
    End Sub

    Private Sub RadioButtonSideral_Click(sender As Object, e As EventArgs) Handles RadioButtonSideral.Click
        ' Only this handler checks the connection itself and unchecks the button when offline. The
        ' other tracking buttons rely on the guard in AP_Command, so they stay checked offline.
        If SerialPort1.IsOpen = True Or SocketIsOpen = True Or IsConnected = True Then
            If RadioButtonSideral.Checked = True Then
                AP_Command("TrackingSideral")
            End If
        Else
            RadioButtonSideral.Checked = False
        End If
    End Sub

    Private Sub RadioButtonLunar_Click(sender As Object, e As EventArgs) Handles RadioButtonLunar.Click
        If RadioButtonLunar.Checked Then
            AP_Command("TrackingLunar")
        End If
    End Sub

    Private Sub RadioButtonSolar_Click(sender As Object, e As EventArgs) Handles RadioButtonSolar.Click
        If RadioButtonSolar.Checked Then
            AP_Command("TrackingSolar")
        End If
    End Sub

    Private Sub RadioButtonStop_Click(sender As Object, e As EventArgs) Handles RadioButtonStop.Click
        If RadioButtonStop.Checked Then
            AP_Command("TrackingStop")
        End If
    End Sub

    ' zero the counters
    Private Sub ZeroCounterNS()
        NorthSouthCount = 0
        TextBoxNScount.Text = NorthSouthCount
    End Sub

    Private Sub ZeroCounterEW()
        EastWestCount = 0
        TextBoxEWcount.Text = EastWestCount
    End Sub

    Private Sub LabelClearSlew_Click(sender As Object, e As EventArgs) Handles LabelClearSlew.Click
        ZeroCounterNS()
        ZeroCounterEW()
    End Sub

    Private Sub LabelClearSlew_MouseEnter(sender As Object, e As EventArgs) Handles LabelClearSlew.MouseEnter
        ' This one field is shared by all hover handlers. MouseLeave restores whatever colour was
        ' saved by the last MouseEnter.
        SaveHoverColor = LabelClearSlew.BackColor
        LabelClearSlew.BackColor = ActiveColor
    End Sub

    Private Sub LabelClearSlew_MouseLeave(sender As Object, e As EventArgs) Handles LabelClearSlew.MouseLeave
        LabelClearSlew.BackColor = SaveHoverColor
    End Sub

    ' Save the current mount position in memory
    Private Sub SlewSave_Click(sender As Object, e As EventArgs) Handles SlewSave.Click
        Dim WasHidden As Boolean
        If SerialPort1.IsOpen = True Or SocketIsOpen = True Or IsConnected = True Then
            ' The prior visibility is kept so that the form can be shown for the read and then put
            ' back as it was.
            WasHidden = Form_RA_DEC.Visible
            ' We irquire the current mount position then read it here
            Form_RA_DEC.Show()
            Form_RA_DEC.ButtonGetRD.PerformClick()
            ' DoEvents lets the button click run before the wait.
            Application.DoEvents()
            ' The wait is fixed, not a check for the reply. A slower reply leaves the previous
            ' RAtext and the previous form values in place.
            Thread.Sleep(1000) ' Hope a second is enough to wait for the mount to report back the position... 
            Form_RA_DEC.Visible = WasHidden
            ' An empty RAtext counts as a failed read. Restore stays disabled unless an earlier
            ' save enabled it.
            If RAtext = "" Then
                UpdateStatusLine("Save RA/DEC error", Drawing.Color.DarkRed)
            Else
                UpdateStatusLine("Saved   " & RAtext & "  " & DECtext, Drawing.Color.Black)
                SlewRestore.Enabled = True ' Mark restore button active
                LabelShowRestore.Enabled = True ' Mark restore display active
                ' Indexes 1–4 for RA and 1–5 for DEC are used, so SavedRA needs at least 5
                ' elements and SavedDEC at least 6.
                SavedRA(1) = Format(Form_RA_DEC.RAh.Value, "00")
                SavedRA(2) = Format(Form_RA_DEC.RAm.Value, "00")
                SavedRA(3) = Format(Form_RA_DEC.RAs.Value, "00")
                ' The seconds fraction is stored unformatted because "00" would drop the decimal.
                SavedRA(4) = Form_RA_DEC.RAss.Value ' Need one decimal place here
                ' The sign check boxes are stored as "True"/"False" strings.
                SavedDEC(1) = Form_RA_DEC.DECplus.Checked
                SavedDEC(2) = Form_RA_DEC.DECminus.Checked
                SavedDEC(3) = Format(Form_RA_DEC.DECd.Value, "00")
                SavedDEC(4) = Format(Form_RA_DEC.DECm.Value, "00")
                SavedDEC(5) = Format(Form_RA_DEC.DECs.Value, "00")
                ' The raw mount strings are kept as well as the separate fields.
                SavedRaFull = AP_RA
                SavedDecFull = AP_DEC
            End If
        End If
    End Sub

End Class
