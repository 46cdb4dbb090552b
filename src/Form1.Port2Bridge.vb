' Bridges a client on SerialPort2, which sends colon-prefixed, '#'-terminated commands, to the
' mount through SendReceiveAP, and relays the mount's reply in Rsp back to the client. A timer
' collects incoming text in InData2 across ticks, splits it into commands and picks a reply mode
' for each from its first three characters. When ToolStripMenuItemRDadjust is checked, RA/DEC sets
' and gets go through JDadjust: an :Sr is held until the next :Sd, and a :GR caches the converted
' DEC for the :GD that follows. The remaining handlers open other forms, rebuild the COM port
' lists and send slew-rate commands, and KeyButton is a button that receives every key.
Option Explicit On

Imports ASCOM
Imports ASCOM.DriverAccess
Imports ASCOM.Utilities
Imports System.IO.Ports
Partial Public Class Form1
    Inherits Form

    ''' <summary>
    ''' A value type of fourteen strings; assigning a GOS copies the structure, so changing the copy
    ''' leaves the original unchanged.
    ''' </summary>
    Public Structure GOS
        Dim A As String
        Dim B As String
        Dim C As String
        Dim D As String
        Dim E As String
        Dim F As String
        Dim G As String
        Dim H As String
        Dim I As String
        Dim J As String
        Dim K As String
        Dim L As String
        Dim M As String
        Dim N As String
    End Structure
    ''=================================================start of responce
    Private Sub TimerSerial2BufferCheck_Tick(sender As Object, e As EventArgs) Handles TimerSerial2BufferCheck.Tick
        ' ResponceLength 0 means no mount reply is awaited and none is relayed; 1 means a reply is
        ' read into Rsp. RespCode is passed on to SendReceiveAP, with 0 for string replies and 1
        ' for numeric ones, per the case comments.
        Dim ResponceLength As Integer
        Dim iCmd As Integer
        Dim RespCode As Integer
        Dim ExtraCMD As String = ""


        ' InData2 persists between ticks, so a command split across two reads is joined here
        ' before parsing.
        InData2 = InData2 + SerialPort2.ReadExisting
        InBuf2Len = InData2.Length
        If InBuf2Len = 0 Then Exit Sub
        ' This matches when the buffer starts with ACK. The reply is "A", and the ACK
        ' is removed so it is not parsed as a command.
        If Microsoft.VisualBasic.Left(InData2, 1) = ChrW(6) Then
            LogScope("Rec2 < ", Color.DarkViolet, "<ACK>")
            SerialPort2.Write("A")
            LogScope("Sent2 > ", Color.DarkMagenta, "A")
            InData2 = Mid(InData2, 2, InData2.Length - 1)
        End If

        ' Split removes every '#'. For ":GR#:GD" the pieces are ":GR" and ":GD"; since the text
        ' does not end in '#', ":GD" is kept in ExtraCMD and opos drops from 1 to 0.
        Dim words As String() = Split(InData2, "#")
        Dim opos As Integer = UBound(words)
        If Microsoft.VisualBasic.Right(InData2, 1) <> "#" Then
            ExtraCMD = words(opos)
            opos = opos - 1
        End If
        ' With one complete command followed by a partial one, opos ends at 0, so nothing runs and
        ' the whole buffer waits for a later tick.
        If opos > 0 Then  'at least 1, not incomplete
            For iCmd = 0 To opos
                AP_CMD2 = words(iCmd)
                ' Restores the '#' that Split removed. Pieces not starting with ':' never get it
                ' back and fail the check below, so they are skipped, as is the empty piece after
                ' a trailing '#'.
                If Microsoft.VisualBasic.Left(AP_CMD2, 1) = ":" Then AP_CMD2 = AP_CMD2 & "#"
                ' These flags are reset for each command so settings from the previous command in
                ' the same batch do not carry over.
                DelayWrite = False
                IgnoreResp = False
                J2000Resp = False
                If Microsoft.VisualBasic.Right(AP_CMD2, 1) = "#" Then
                    If Microsoft.VisualBasic.Left(AP_CMD2, 1) = ":" Then
                        Dim QStatus As String = "Com Port2 " + AP_CMD2
                        ' The case key is the first three characters, e.g. ":Sr 12:34:56#" gives
                        ' ":Sr".
                        Dim str As String = Mid(AP_CMD2, 1, 3)
                        Select Case str
                            Case ":GR"
                                If ToolStripMenuItemRDadjust.Checked Then J2000Resp = True
                                RespCode = 0
                                ResponceLength = 1 'expects string
                            Case ":GD"
                                If ToolStripMenuItemRDadjust.Checked Then J2000Resp = True
                                RespCode = 0
                                ResponceLength = 1 'expects string
                            Case ":GS", ":pS", ":GZ", ":GA", ":V#", ":Gt", ":Gg", ":SG", ":SL", ":SC", ":GG", ":GL", ":GC", ":RR", ":CM", ":GM" ''get = expect string, set = numeric
                                RespCode = 0
                                ResponceLength = 1 'always exspect responce
                            Case ":Sa", ":Sz", ":St", ":Sg", ":MS", ":Bd", ":Br", ":G", "SM" & ChrW(5) ''cannot distinguish between :GU and :SU have to break them out where they are used
                                RespCode = 1
                                ResponceLength = 1 ''always exspect numeric responce
                            Case ":Sr"
                                RespCode = 1
                                ResponceLength = 1 ''always exspect numeric responce
                                ' With adjustment on, the RA is only stored, not sent to the
                                ' mount; the DelayWrite branch answers the client "1" at once, and
                                ' the value is sent when the matching :Sd arrives.
                                If ToolStripMenuItemRDadjust.Checked Then
                                    ' ":Sr 12:34:56.7#" is 15 characters, so RaIn becomes
                                    ' "12:34:56.7"; ":Sr 12:34:56#" is 13, so RaIn becomes
                                    ' "12:34:56" plus ".0".
                                    If AP_CMD2.Length > 13 Then
                                        JDadjust.RaIn = Mid(AP_CMD2, 5, 10)
                                    Else
                                        JDadjust.RaIn = Mid(AP_CMD2, 5, 8) + ".0"
                                    End If
                                    AP_CMD2_RA = AP_CMD2
                                    DelayWrite = True
                                    IgnoreResp = True
                                    Rsp = "1"
                                End If

                            Case ":Sd"
                                RespCode = 1
                                ResponceLength = 1 ''always exspect numeric responce
                                ' Takes the 9 characters after ":Sd ", converts them together with
                                ' the RA stored by the last :Sr, and builds replacement :Sr and
                                ' :Sd commands. An :Sr must therefore come before its :Sd.
                                If ToolStripMenuItemRDadjust.Checked Then
                                    JDadjust.DecIn = Mid(AP_CMD2, 5, 9)
                                    DelayWrite = False
                                    IgnoreResp = True
                                    JDadjust.RaDecJ2000()
                                    LogScope("Status = ", Color.Black, "RA/DEC J2000 to J" + CStr(JDadjust.Yr))
                                    AP_CMD2_RA = ":Sr " + JDadjust.NewRA + "#"
                                    AP_CMD2_DEC = ":Sd " + JDadjust.NewDEC + "#"
                                    RespCode = 1
                                End If
                            Case Else
                                ResponceLength = 0   'all other commands two have 1 or 0 responce, less handshaking
                        End Select
                        ' A ":G" followed by one of these control characters overrides the table
                        ' above and is treated as a string reply.
                        If Mid(AP_CMD2, 1, 2) = ":G" Then
                            Select Case Mid(AP_CMD2, 3, 1)
                                Case ChrW(16), ChrW(4), ChrW(23), ChrW(18), ChrW(5), ChrW(21)
                                    RespCode = 0  ''expects two returns
                                    ResponceLength = 1
                            End Select
                        End If
                        ' Forwarding paths: no reply awaited; forward and relay Rsp; send the
                        ' converted RA and DEC pair and answer "1" (IgnoreResp); or answer without
                        ' contacting the mount (DelayWrite).
                        If Not J2000Resp Then
                            If ResponceLength = 0 Then
                                LogScope("Rec2 < ", Color.DarkViolet, AP_CMD2)
                                SendReceiveAP(AP_CMD2, QStatus, False, 0)
                            Else
                                LogScope("Rec2 < ", Color.DarkViolet, AP_CMD2)
                                ' DelayWrite is set only by an adjusted :Sr, and IgnoreResp only
                                ' by an adjusted :Sr or :Sd. The :Sr path never reaches the
                                ' IgnoreResp branch because DelayWrite is checked first.
                                If Not DelayWrite Then
                                    If Not IgnoreResp Then
                                        SendReceiveAP(AP_CMD2, QStatus, True, RespCode)
                                        SerialPort2.Write(Rsp)
                                        LogScope("Sent2 > ", Color.DarkMagenta, CType(Rsp, String))
                                    Else
                                        SendReceiveAP(AP_CMD2_RA, QStatus, True, RespCode)
                                        SendReceiveAP(AP_CMD2_DEC, QStatus, True, RespCode)
                                        SerialPort2.Write("1")
                                        LogScope("Sent2 > ", Color.DarkMagenta, "1")
                                    End If
                                Else
                                    ' Rsp was set to "1" in the :Sr case, so the client gets an
                                    ' immediate acknowledgement.
                                    SerialPort2.Write(Rsp)
                                    LogScope("Sent2D > ", Color.DarkMagenta, CType(Rsp, String))
                                End If

                            End If
                        Else 'J2000Resp
                            ' Only :GR and :GD set J2000Resp. The converted values are written
                            ' back instead of the mount's raw reply, and the received command is
                            ' not logged on this path.
                            Select Case str
                                Case ":GR"
                                    GetRaDecJ2000(QStatus, RespCode)
                                    AP_RSP2_RA = JDadjust.NewRA + "#"
                                    SerialPort2.Write(AP_RSP2_RA)
                                    LogScope("Sent2 J2000 > ", Color.DarkMagenta, CType(AP_RSP2_RA, String))
                                    ' The next :GD sends the NewDEC already computed here instead
                                    ' of reading the mount again. The flag is cleared after that
                                    ' :GD.
                                    J2000IgnoreDEC = True
                                Case ":GD"
                                    ' A :GD that does not follow a :GR reads RA and DEC from the
                                    ' mount and converts them first.
                                    If Not J2000IgnoreDEC Then GetRaDecJ2000(QStatus, RespCode)
                                    AP_RSP2_DEC = JDadjust.NewDEC + "#"
                                    SerialPort2.Write(AP_RSP2_DEC)
                                    LogScope("Sent2 J2000 > ", Color.DarkMagenta, CType(AP_RSP2_DEC, String))
                                    J2000IgnoreDEC = False
                            End Select
                        End If
                    End If
                End If
            Next
            ' Keeps any partial trailing command for the next tick, and drops the text already
            ' handled.
            InData2 = ExtraCMD
            InBuf2Len = ExtraCMD.Length
        End If
    End Sub

    ''' <summary>
    ''' Reads RA and DEC from the mount and converts them to J2000 in JDadjust (NewRA, NewDEC).
    ''' </summary>
    Private Sub GetRaDecJ2000(QStatus As String, RespCode As Integer)
        ' Rsp is overwritten by every SendReceiveAP call, so each reply is copied into JDadjust
        ' straight after its own request, RA first and DEC second.
        SendReceiveAP(":GR#", QStatus, True, RespCode)
        JDadjust.RaIn = Rsp
        SendReceiveAP(":GD#", QStatus, True, RespCode)
        JDadjust.DecIn = Rsp
        JDadjust.RaDecToJ2000()
    End Sub

    Private Sub ToolStripMenuItemRDadjust_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemRDadjust.Click
        ' Toggles coordinate adjustment. The tick handler reads Checked for each command, so the
        ' change affects the next command received.
        If ToolStripMenuItemRDadjust.Checked Then
            ToolStripMenuItemRDadjust.Checked = False
        Else
            ToolStripMenuItemRDadjust.Checked = True
        End If
    End Sub

    Private Sub ButtonRADEC_Click(sender As Object, e As EventArgs) Handles ButtonRADEC.Click
        Form_RA_DEC.Show()
        Form_RA_DEC.Focus()
    End Sub

    Private Sub ButtonALTAZ_Click(sender As Object, e As EventArgs) Handles ButtonALTAZ.Click
        Form_AZ_EL.Show()
        Form_AZ_EL.Focus()
    End Sub

    Public Sub ShowTheCOMports()
        ' IgnoreButton suppresses the whole rebuild, including reopening the port list window.
        If IgnoreButton Then Exit Sub
        Form_COM_PORTS.ListBox1.Items.Clear()
        SerialPortNameList.Clear()
        ' The selections are restored by index after the rebuild. If the port list changes order
        ' or length, they point at whatever port is now at that position, and an index past the
        ' end of a shorter list is not restored.
        Dim CurrentIndexC As Integer = ToolStripComboBoxCom.SelectedIndex
        Dim CurrentIndexR As Integer = ComboBoxCom2.SelectedIndex
        Dim CurrentIndexA As Integer = Form_Dome.ComboBoxAGF.SelectedIndex
        Dim CurrentIndexD As Integer = Form_Dome.ComboboxAGFdsrCom.SelectedIndex
        Dim CurrentIndexG As Integer = Form_Dome.ComboBoxAGFdebugCom.SelectedIndex
        BuildSerialPortComboBox()
        If CurrentIndexC < ToolStripComboBoxCom.Items.Count Then ToolStripComboBoxCom.SelectedIndex = CurrentIndexC
        If CurrentIndexR < ComboBoxCom2.Items.Count Then ComboBoxCom2.SelectedIndex = CurrentIndexR
        If CurrentIndexA < Form_Dome.ComboBoxAGF.Items.Count Then Form_Dome.ComboBoxAGF.SelectedIndex = CurrentIndexA
        If CurrentIndexD < Form_Dome.ComboboxAGFdsrCom.Items.Count Then Form_Dome.ComboboxAGFdsrCom.SelectedIndex = CurrentIndexD
        If CurrentIndexG < Form_Dome.ComboBoxAGFdebugCom.Items.Count Then Form_Dome.ComboBoxAGFdebugCom.SelectedIndex = CurrentIndexG
        ' SerialPortNameList was cleared above, so the list box shows only what
        ' BuildSerialPortComboBox put back in it.
        For i = 0 To SerialPortNameList.Count - 1
            Form_COM_PORTS.ListBox1.Items.Add(SerialPortNameList(i))
        Next
        Form_COM_PORTS.Show()
        Form_COM_PORTS.Focus()
    End Sub

    Private Sub GetALT_Click(sender As Object, e As EventArgs)
        ' The mount's altitude reply is taken from Rsp after the call returns.
        SendReceiveAP(":GA#", "ALT", True, 0)
        Status = "Telescope ALT: " & Rsp
        StatusLabel.Text = Status

    End Sub

    Private Sub GetAZ_Click(sender As Object, e As EventArgs)
        SendReceiveAP(":GZ#", "AZ", True, 0)
        Status = "Telescope AZ: " & Rsp
        StatusLabel.Text = Status

    End Sub

    Private Sub MeridianOffsetButton_Click(sender As Object, e As EventArgs) Handles MeridianOffsetButton.Click
        Form_Meridian.Show()

    End Sub

    Private Sub SettingsMenu_Click(sender As Object, e As EventArgs) Handles SettingsMenu.Click
        Form_ControlP.Show()
    End Sub

    Private Sub DiagnosticsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DiagnosticsToolStripMenuItem.Click
        Form_DIAGS.Show()
    End Sub

    Private Sub CheckBoxDT_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxDT.CheckedChanged
        ' The first time, while the dome form is still loading, it is shown and this box is
        ' unchecked. That change re-enters this handler with Checked False.
        If Not Form_Dome.Visible And Form_Dome.FormLoading Then
            Form_Dome.Show()
            CheckBoxDT.Checked = False
        End If
        ' The dome tracking box mirrors this one only while it is enabled; otherwise this box is
        ' forced off, so it cannot stay checked without dome tracking.
        If Form_Dome.CheckBoxTrack.Enabled Then
            Form_Dome.CheckBoxTrack.Checked = CheckBoxDT.Checked
        Else
            CheckBoxDT.Checked = False
        End If
    End Sub

    Private Sub xComboBoxFocuser_SelectedIndexChanged(sender As Object, e As EventArgs)
        ToolTip1.SetToolTip(ComboBoxFocuser, CStr(ComboBoxFocuser.SelectedItem))
    End Sub

    Private Sub ButtonFocus_Click(sender As Object, e As EventArgs) Handles ButtonFocus.Click
        ' Only the first focuser choice needs GroupBox1 enabled. Any index outside 0 to 3,
        ' including -1 for no selection, does nothing.
        Select Case ComboBoxFocuser.SelectedIndex
            Case 0
                If GroupBox1.Enabled Then
                    Form_FOCUS.Show()
                    Form_FOCUS.Focus()
                Else
                    StatusLabel.Text = "Not connected"
                End If
            Case 1
                Form_FocusAGF.Show()
                Form_FocusAGF.Focus()
            Case 2
                Form_FocusML.Show()
                Form_FocusML.Focus()
            Case 3
                Form_FocusASCOM2.Show()
                Form_FocusASCOM2.Focus()
        End Select

    End Sub

    Private Sub ComboBoxFocuser_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxFocuser.SelectedIndexChanged
        ToolTip1.SetToolTip(ComboBoxFocuser, CStr(ComboBoxFocuser.SelectedItem))
    End Sub

    Private Sub ButtonSetSlewRateContext_Click(sender As Object, e As EventArgs) Handles ButtonSetSlewRateContext.Click
        Dim command As String
        Dim comment As String = ""
        command = ""
        ' An unmatched index leaves command empty and the method exits without sending anything.
        ' SendReceiveAP is called with no reply expected.
        Select Case ToolStripComboBox1.SelectedIndex
            Case 0
                command = ":RS0#"
                comment = "600x"
            Case 1
                command = ":RS1#"
                comment = "900x"
            Case 2
                command = ":RS2#"
                comment = "1200x"
        End Select
        If command = "" Then Exit Sub
        SendReceiveAP(command, "Slew Rate", False, 0)
        StatusLabel.Text = "Slew rate set to " & comment
    End Sub

    Private Sub PictureBoxStopTimer_Click(sender As Object, e As EventArgs) Handles PictureBoxStopTimer.Click
        ' Opens the control panel on its third tab (index 2).
        Form_ControlP.TabControlP.SelectedIndex = 2
        Form_ControlP.Show()
    End Sub
End Class
Public Class KeyButton
    Inherits Button

    ''' <summary>
    ''' Returning True for every key makes arrows, Tab and similar keys reach this button's key
    ''' events instead of being used by the form for focus navigation.
    ''' </summary>
    Protected Overrides Function IsInputKey(ByVal keyData As Keys) As Boolean
        Return True
    End Function

End Class
