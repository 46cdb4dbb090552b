' Provides the handlers for a settings and utilities form. Most handlers copy a control's value
' into a matching member of Form1 and echo a confirmation. The power box section opens a TCP
' connection. GetRelays, ButtonSetRelays_Click and PwrOff each build a nine-byte command and pass
' it to SendBytesHex, which writes it, reads the reply back into the same buffer, decodes relay
' bits into relays() and lets UpdateRelays repaint three indicator balls. The stop section arms
' Form1's duration, meridian and altitude timers and shows one shared indicator, which SetTimerPic
' hides only after all three timers are disabled.
#Region "Imports"
Imports System.Windows.Forms
Imports System.Collections
Imports System.Math
Imports System.Threading
Imports ASCOM.Utilities
Imports System.Net
Imports System.Net.Sockets
Imports System.IO
Imports System.IO.Ports
#End Region

Partial Public Class Form_ControlP
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The selected item is converted to an integer for Form1.Talker.Rate. The test click is
    ''' skipped while Form1.FormLoading is True, so restoring the combo box at startup does not fire
    ''' ButtonTestSpeakRate.
    ''' </summary>
    Private Sub ComboBoxSpeakRate_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxSpeakRate.SelectedIndexChanged
        Form1.Talker.Rate = CInt(ComboBoxSpeakRate.SelectedItem)
        If Form1.FormLoading = False Then ButtonTestSpeakRate.PerformClick()

    End Sub

    Private Sub ButtonShowCOMports_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonShowCOMports.Click
        Form1.ShowTheCOMports()

    End Sub

    Private Sub ReadTimeoutComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReadTimeoutComboBox.SelectedIndexChanged
        ' SelectedIndex is zero-based, so the first entry gives a 1 second timeout and index 4
        ' gives 5.
        Form1.ReadTimeout = ReadTimeoutComboBox.SelectedIndex + 1
        If Form1.FormLoading = False Then TextBoxReadTimeout.Text = "Read timeout set to " & CStr(Form1.ReadTimeout) & " sec."

        ' IgnoreButton stays True only for the duration of this ShowTheCOMports call and must be
        ' reset afterward, or the flag would remain set for every later call.
        Form1.IgnoreButton = True
        Form1.ShowTheCOMports()
        Form1.IgnoreButton = False

    End Sub

    ''' <summary>
    ''' The text is stored as typed, with no parsing here. The same message then goes to Form1's
    ''' status line and a shorter one to the local confirmation box. The port and purge handlers
    ''' below follow the same pattern.
    ''' </summary>
    Private Sub ButtonUpdateAPip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonUpdateAPip.Click
        Form1.APipAddress = APip.Text
        Form1.UpdateStatusLine("AP mount IP address set to " & Form1.APipAddress, Color.Black)
        TextBoxAPip.Text = "AP mount IP address updated"

    End Sub

    Private Sub ButtonUpdateAPport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonUpdateAPport.Click
        Form1.APipPort = APport.Text
        Form1.UpdateStatusLine("AP mount IP port set to " & Form1.APipPort, Color.Black)
        TextBoxAPport.Text = "AP mount IP port updated"

    End Sub

    Private Sub ButtonUpdateAPnetpurge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonUpdateAPnetpurge.Click
        Form1.APipPurgeTimeout = APpurge.Text
        Form1.UpdateStatusLine("Network purge time set to " & Form1.APipPurgeTimeout, Color.Black)
        TextBoxAPpurge.Text = "Network purge time updated"

    End Sub

    Private Sub Form_ControlP_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'prevent form from being off screen
        If Me.Location.X < 0 Or Me.Location.Y < 0 Then Me.Location = New Point(0, 0)

        ' All labels come from the assembly's application info, except the version, which is built
        ' from Form1.Version and Form1.Version_Date.
        LabelProductName.Text = My.Application.Info.ProductName
        LabelVersion.Text = "Version: V" + Form1.Version + "  " + Form1.Version_Date
        LabelCompanyName.Text = My.Application.Info.CompanyName
        LabelCopyright.Text = My.Application.Info.Copyright
        TextBoxDescription.Text = "Controls slewing and focus motor for Astro-Physics GTO mounts." _
                                  + vbCrLf + "Can also control the NCO and AGF custom dome controllers." _
                                  + vbCrLf + "AGF focus motor controller, MoonLite dual stepper motor controller and" _
                                  + vbCrLf + "ASCOM focus motors." & vbCrLf & vbCrLf _
                                  + "Note: Slew rate and AP mount focus rate are undetermined at program statup."
        ' The relay balls start black and stay that way until a connection reads the relays and
        ' UpdateRelays paints them green or red.
        SetXportPwrBlack()

    End Sub

    ''' <summary>
    ''' Black marks no known relay state. It is applied at load and again on disconnect.
    ''' </summary>
    Private Sub SetXportPwrBlack()
        PictureBoxR1.Image = My.Resources.BallBlack
        PictureBoxR2.Image = My.Resources.BallBlack
        PictureBoxR3.Image = My.Resources.BallBlack

    End Sub

    ''' <summary>
    ''' The text is stored as typed. ConnectToPwrBox reads the text boxes directly rather than these
    ''' Form1 fields.
    ''' </summary>
    Private Sub ButtonSetXportIP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSetXportIP.Click
        Form1.XPORTipAddress = TextBoxXportIPaddress.Text
        Form1.UpdateStatusLine("Xport Power IP address set to " & Form1.XPORTipAddress, Color.Black)
        TextBoxUpdateXportIP.Text = "XPort IP address updated"

    End Sub

    Private Sub ButtonSetXportPort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSetXportPort.Click
        Form1.XPORTipPort = TextBoxXportIPport.Text
        Form1.UpdateStatusLine("Xport Power IP port set to " & Form1.XPORTipPort, Color.Black)
        TextBoxUpdateXportPort.Text = "XPort IP port updated"

    End Sub

    ''' <summary>
    ''' All three relay name handlers report in TextBoxDurPwrOff, so each confirmation overwrites
    ''' the previous one.
    ''' </summary>
    Private Sub LabelUpdateR1Name_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelUpdateR1Name.Click
        Form1.PwrRelay1Name = TextBoxR1Name.Text
        TextBoxDurPwrOff.Text = "Power relay #1 name updated"

    End Sub

    Private Sub LabelUpdateR2Name_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelUpdateR2Name.Click
        Form1.PwrRelay2Name = TextBoxR2Name.Text
        TextBoxDurPwrOff.Text = "Power relay #2 name updated"

    End Sub

    Private Sub LabelUpdateR3Name_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelUpdateR3Name.Click
        Form1.PwrRelay3Name = TextBoxR3Name.Text
        TextBoxDurPwrOff.Text = "Power relay #3 name updated"

    End Sub

    ''' <summary>
    ''' The relay checkboxes only mirror their state into Form1 here. ButtonSetRelays_Click and
    ''' PwrOff read CheckBoxR1 to R3 directly when building the relay mask.
    ''' </summary>
    Private Sub CheckBoxR1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxR1.CheckedChanged
        Form1.PwrRelay1 = CheckBoxR1.Checked

    End Sub

    Private Sub CheckBoxR2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxR2.CheckedChanged
        Form1.PwrRelay2 = CheckBoxR2.Checked

    End Sub

    Private Sub CheckBoxR3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxR3.CheckedChanged
        Form1.PwrRelay3 = CheckBoxR3.Checked

    End Sub

    ''' <summary>
    ''' The option checkboxes from here on copy Checked straight into a Form1 flag, with no other
    ''' effect on this form.
    ''' </summary>
    Private Sub CheckBoxDurPwrOff_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxDurPwrOff.CheckedChanged
        Form1.DurTimerPwrOff = CheckBoxDurPwrOff.Checked

    End Sub

    Private Sub CheckBoxDisconnect_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxDisconnect.CheckedChanged
        Form1.DurTimerDisconnect = CheckBoxDisconnect.Checked

    End Sub

    Private Sub CheckBoxStopPHD_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxStopPHD.CheckedChanged
        Form1.StopPHD = CheckBoxStopPHD.Checked

    End Sub

    ''' <summary>
    ''' The four park checkboxes act as a radio group: checking one clears the other three.
    ''' Unchecking does nothing, so all four may be clear. Clearing the others raises their own
    ''' handlers, but those act only when checked, so there is no cascade.
    ''' </summary>
    Private Sub CheckBoxPark1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxPark1.CheckedChanged
        If CheckBoxPark1.Checked Then
            CheckBoxPark2.Checked = False
            CheckBoxPark3.Checked = False
            CheckBoxPark4.Checked = False
        End If

    End Sub

    Private Sub CheckBoxPark2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxPark2.CheckedChanged
        If CheckBoxPark2.Checked Then
            CheckBoxPark1.Checked = False
            CheckBoxPark3.Checked = False
            CheckBoxPark4.Checked = False
        End If

    End Sub

    Private Sub CheckBoxPark3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxPark3.CheckedChanged
        If CheckBoxPark3.Checked Then
            CheckBoxPark1.Checked = False
            CheckBoxPark2.Checked = False
            CheckBoxPark4.Checked = False
        End If

    End Sub

    Private Sub CheckBoxPark4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxPark4.CheckedChanged
        If CheckBoxPark4.Checked Then
            CheckBoxPark1.Checked = False
            CheckBoxPark2.Checked = False
            CheckBoxPark3.Checked = False
        End If

    End Sub

    ''' <summary>
    ''' Checking arms the duration stop. TimerMeridianStopDur gets the whole period as its interval,
    ''' and TimerMeridianStopDurCnt is enabled with it. StopDurCnt is seeded with the total minutes
    ''' and shown in both count labels.
    ''' </summary>
    Private Sub CheckBoxDurTime_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxStopDur.CheckedChanged
        If CheckBoxStopDur.Checked = True Then
            Dim Hours As Integer
            Dim Mins As Integer
            Dim Temp As String = TextBoxStopDur.Text
            ' TextBoxStopDur is read as hours and minutes split at the colon.
            ' For example, "02:30" gives 150 minutes. Text that does not parse unchecks the box.
            Dim Parts As String() = Temp.Split(":"c)
            ' Fewer than two colon-separated parts or a non-numeric part rejects the entry.
            ' Setting Checked to False re-enters this handler through the Else branch, which
            ' disables both timers, re-enables the text box and posts the stopped status.
            If Parts.Length < 2 OrElse Not Integer.TryParse(Parts(0), Hours) OrElse Not Integer.TryParse(Parts(1), Mins) Then
                CheckBoxStopDur.Checked = False
                Exit Sub
            End If
            Dim Msg As String = "Tracking duration timer set to " & Mid(Temp, 1, 2) & " hours " & Mid(Temp, 4, 2) & " minutes"
            Form1.LogScope("Status = ", Color.Black, Msg)
            Form1.UpdateStatusLine("Tracking duration timer enabled", Color.Black)
            Form1.StopDurCnt = Hours * 60 + Mins
            LabelCnt.Text = CStr(Form1.StopDurCnt)
            Form1.LabelDurCnt.Text = CStr(Form1.StopDurCnt)
            LabelCnt.Visible = True
            Form1.LabelDurCnt.Visible = True
            ' The interval is in milliseconds. For example, 02:30 gives (2*3600 + 30*60)*1000 =
            ' 9,000,000.
            Form1.TimerMeridianStopDur.Interval = (Hours * 3600 + Mins * 60) * 1000 'convert to milliseconds
            Form1.TimerMeridianStopDur.Enabled = True
            Form1.TimerMeridianStopDurCnt.Enabled = True
            Form1.ToolTip1.SetToolTip(Form1.LabelDurCnt, "Minutes remaining to issue stop")
            Form1.PictureBoxStopTimer.Visible = True
            ' The text box is locked while the timer runs, so the shown duration matches the armed
            ' one. The Else branch unlocks it.
            TextBoxStopDur.Enabled = False
        Else
            ' Both duration timers stop first. SetTimerPic then hides the shared indicator only if
            ' the meridian and altitude timers are also off.
            Form1.TimerMeridianStopDurCnt.Enabled = False
            Form1.TimerMeridianStopDur.Enabled = False
            SetTimerPic()
            TextBoxStopDur.Enabled = True
            Form1.UpdateStatusLine("Tracking duration timer stopped", Color.Black)
        End If

    End Sub

    Private Sub CheckBoxStopMeridian_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxStopMeridian.CheckedChanged
        If CheckBoxStopMeridian.Checked = True Then
            ' The latitude request is sent before the timer is armed. TimerMeridianStopDeg then
            ' runs on a one-minute period. MinsToMerStop is kept current by
            ' NumericUpDownStopDeg_ValueChanged, not here.
            Form1.AP_Command("Latitude") 'get latitude to determine degree offset
            Dim Msg As String = "Tracking meridian timer set to " & CStr(NumericUpDownStopDeg.Value) & "° past meridian"
            Form1.LogScope("Status = ", Color.Black, Msg)
            Form1.UpdateStatusLine("Tracking meridian timer enabled", Color.Black)
            Form1.TimerMeridianStopDeg.Interval = 60000 '1 minute
            Form1.TimerMeridianStopDeg.Enabled = True
            Form1.PictureBoxStopTimer.Visible = True
            ' LabelDurCnt is shared by all three stop timers. The M or A suffix shows which limit
            ' it holds, and whichever timer was armed last overwrites it.
            Form1.LabelDurCnt.Text = CStr(NumericUpDownStopDeg.Value) & "°M"
            Form1.ToolTip1.SetToolTip(Form1.LabelDurCnt, "Degrees past meridian to issue stop")
            Form1.LabelDurCnt.Visible = True
        Else
            Form1.TimerMeridianStopDeg.Enabled = False
            SetTimerPic()
            Form1.UpdateStatusLine("Tracking meridian timer stopped", Color.Black)
        End If
        ' Update_Scope_Pos runs whether the box was checked or cleared, but only while
        ' Form_Monitor is visible.
        If Form_Monitor.Visible Then Form1.Update_Scope_Pos() 'update stopping time
    End Sub


    Private Sub CheckBoxStopAlt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxStopAlt.CheckedChanged
        If CheckBoxStopAlt.Checked = True Then
            Dim Msg As String = "Tracking altitude timer set to " & CStr(NumericUpDownStopAlt.Value) & "°"
            Form1.LogScope("Status = ", Color.Black, Msg)
            Form1.UpdateStatusLine("Tracking altitude timer enabled", Color.Black)
            ' Mirrors the meridian handler, but reads the limit from NumericUpDownStopAlt and
            ' drives TimerAltStopDeg. No latitude request is sent.
            Form1.TimerAltStopDeg.Interval = 60000 '1 minute
            Form1.TimerAltStopDeg.Enabled = True
            Form1.PictureBoxStopTimer.Visible = True
            Form1.LabelDurCnt.Text = CStr(NumericUpDownStopAlt.Value) & "°A"
            Form1.ToolTip1.SetToolTip(Form1.LabelDurCnt, "Mount altitude to issue stop")
            Form1.LabelDurCnt.Visible = True
        Else
            Form1.TimerAltStopDeg.Enabled = False
            SetTimerPic()
            Form1.UpdateStatusLine("Tracking altitude timer stopped", Color.Black)
        End If
        If Form_Monitor.Visible Then Form1.Update_Scope_Pos() 'update stopping time
    End Sub

    ''' <summary>
    ''' Every uncheck branch calls this. Because the three timers share one indicator and one label,
    ''' stopping one timer leaves both visible while another is still enabled.
    ''' </summary>
    Private Sub SetTimerPic()
        'Set the timer image off when all are disabled
        If Form1.TimerMeridianStopDeg.Enabled = False And Form1.TimerMeridianStopDur.Enabled = False And Form1.TimerAltStopDeg.Enabled = False Then
            Form1.PictureBoxStopTimer.Visible = False
            Form1.LabelDurCnt.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Converts the degree offset to minutes at 4 per degree and writes an hours-and-minutes
    ''' tooltip. For example, 20° gives 80 minutes: the second block subtracts 60, shows "1 hour, 20
    ''' minutes" and stores MinsToMerStop as "80". Because MerMin is reduced in place, the later
    ''' tests see the reduced value, so at most one block runs. MinsToMerStop always holds the full
    ''' minute total as a string.
    ''' </summary>
    Private Sub NumericUpDownStopDeg_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDownStopDeg.ValueChanged
        Dim MerDeg, MerMin As Integer
        Dim Msg As String = ""
        ' CInt rounds the decimal control value to the nearest integer, with halves going to the
        ' even number.
        MerDeg = CInt(NumericUpDownStopDeg.Value)
        MerMin = MerDeg * 4 'rough calc: 1 degree offset = 4 minutes
        Form1.LabelDurCnt.Text = CStr(NumericUpDownStopDeg.Value) & "°M" 'M indicates myeridian
        If MerMin < 60 Then
            Msg = CStr(MerDeg) & "° = " & CStr(MerMin) & " minutes"
            Form1.MinsToMerStop = CStr(MerMin)
        End If
        If MerMin >= 60 And MerMin < 120 Then
            MerMin -= 60
            Msg = CStr(MerDeg) & "° = 1 hour, " & CStr(MerMin) & " minutes"
            Form1.MinsToMerStop = CStr(MerMin + 60)
        End If
        If MerMin >= 120 Then
            MerMin -= 120
            Msg = CStr(MerDeg) & "° = 2 hours, " & CStr(MerMin) & " minutes"
            Form1.MinsToMerStop = CStr(MerMin + 120)
        End If
        ToolTip1.SetToolTip(NumericUpDownStopDeg, Msg)
        If Form_Monitor.Visible Then Form1.Update_Scope_Pos() 'update stopping time

    End Sub

    ''' <summary>
    ''' Only the label text is refreshed. Unlike the meridian control, no tooltip, Form1 value or
    ''' monitor update follows.
    ''' </summary>
    Private Sub NumericUpDownStopAlt_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDownStopAlt.ValueChanged
        Form1.LabelDurCnt.Text = CStr(NumericUpDownStopAlt.Value) & "°A"
    End Sub

    ''' <summary>
    ''' These park flags only mirror the checkboxes into Form1.
    ''' </summary>
    Private Sub CheckBoxMerPark_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxMerPark.CheckedChanged
        Form1.MerTimerPark = CheckBoxMerPark.Checked

    End Sub

    Private Sub CheckBoxDurPark_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxDurPark.CheckedChanged
        Form1.DurTimerPark = CheckBoxDurPark.Checked

    End Sub

    Private Sub CheckBoxAltPark_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxAltPark.CheckedChanged
        Form1.AltTimerPark = CheckBoxAltPark.Checked

    End Sub

    Private Sub Label1Thelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1Thelp.Click
        Dim Message As String
        Dim TheAnswer As String = ""

        ' The help text describes the stop rules for each side of the mount.
        Message = "Scope on West side of mount:" & vbCrLf _
                    & "  Stop tracking when mount moves past meridian" & vbCrLf _
                    & "  number of degrees indicated." & vbCrLf & vbCrLf _
                    & "Scope on East side of mount:" & vbCrLf _
                    & "  Stop tracking when mount moves past meridian 180°" & vbCrLf _
                    & "  plus number of degrees indicated " & vbCrLf _
                    & "  or when mount altitude is 5° from western horizon." & vbCrLf & vbCrLf _
                    & "If the meridian is adjusted using the mount's hand " & vbCrLf _
                    & "  controller 'Deg. past meridian' does not take that" & vbCrLf _
                    & "  into account."

        ' With only an OK button, the result carries no choice.
        TheAnswer = CInt(MessageBox.Show(Message, "PrinoLia - Stop Mount Tracking Past Meridian", MessageBoxButtons.OK, MessageBoxIcon.Information))

    End Sub

    ''' <summary>
    ''' PwrBoxConnected is this form's connection flag, toggled by the two helpers. It is copied to
    ''' Form1 after either path, so a failed connect leaves Form1 seeing False as well.
    ''' </summary>
    Private Sub ButtonPower_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPower.Click
        If PwrBoxConnected = False Then
            ConnectToPwrBox()
        Else
            DisconnectToPwrBox()
        End If
        Form1.PwrBoxConnected = PwrBoxConnected

    End Sub

    ''' <summary>
    ''' A new TcpClient is created on every connect. IPAddress.Parse and CInt throw on bad text and
    ''' land in the Catch, which closes any client, logs the message and leaves PwrBoxConnected
    ''' False.
    ''' </summary>
    Private Sub ConnectToPwrBox()
        Try
            tcpClient = New TcpClient
            Dim ipAddressVar As IPAddress = System.Net.IPAddress.Parse(TextBoxXportIPaddress.Text)
            Dim ipPortVar As Integer = CInt(TextBoxXportIPport.Text)
            tcpClient.Connect(ipAddressVar, ipPortVar) 'try to connect
            ' A 3000 ms receive timeout makes reads in SendBytesHex throw after three seconds of
            ' silence instead of blocking the form's thread.
            tcpClient.ReceiveTimeout = 3000 '3 second timeout
            networkStream = tcpClient.GetStream()
            PwrBoxConnected = True
            TextBoxPwrBox.Text = "Connected"
            ButtonPower.Text = "Disconnect XPort Power Box"
            ' GetRelays must run after networkStream is assigned, because SendBytesHex writes to
            ' that stream. It also paints the indicators from the box's first reply.
            GetRelays()
            ' The set button stays enabled only while connected, so ButtonSetRelays_Click is never
            ' reached with no stream.
            ButtonSetRelays.Enabled = True

        Catch ex As Exception
            PwrBoxConnected = False
            If tcpClient IsNot Nothing Then tcpClient.Close()
            Form1.LogScope("PwrBox Error: ", Color.DarkRed, ex.Message)
            TextBoxPwrBox.Text = "Error connecting, see log"
        End Try

    End Sub

    Private Sub DisconnectToPwrBox()
        Try
            ' The balls go black before the close, so they stop showing a relay state that can no
            ' longer be read.
            SetXportPwrBlack()
            tcpClient.Close()
            PwrBoxConnected = False
            TextBoxPwrBox.Text = "Disconnected"
            ButtonPower.Text = "Connect XPort Power Box"
            ButtonSetRelays.Enabled = False

        Catch ex As Exception
            PwrBoxConnected = False
            Form1.LogScope("PwrBox Error: ", Color.DarkRed, ex.Message)
            TextBoxPwrBox.Text = "Error disconnecting, see log"
        End Try

    End Sub

    ''' <summary>
    ''' Builds a set-relays command. Byte 0 is 27 and byte 5 holds the mask, with relay 1 in bit 0,
    ''' relay 2 in bit 1 and relay 3 in bit 2; all other bytes stay 0. For example, R1 and R3
    ''' checked give 1 Or 4 = 5.
    ''' </summary>
    Private Sub ButtonSetRelays_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSetRelays.Click
        Dim TempByte As Integer = 0 'byte set to set relay(s) on
        Dim buff As [Byte]() 'set relays

        If CheckBoxR1.Checked Then TempByte = TempByte Or 1
        If CheckBoxR2.Checked Then TempByte = TempByte Or 2
        If CheckBoxR3.Checked Then TempByte = TempByte Or 4
        ' An upper bound of 8 gives nine bytes, all starting at 0.
        buff = New [Byte](8) {}
        buff(0) = 27
        buff(1) = 7
        buff(2) = 0
        buff(3) = 0
        buff(4) = 0
        buff(5) = Convert.ToByte(TempByte)
        buff(6) = 0
        buff(7) = 0
        buff(8) = 0
        SendBytesHex(buff)
        ' UpdateRelays also runs inside SendBytesHex. Both calls paint from relays() as decoded
        ' from the box's reply, not from the checkboxes.
        UpdateRelays()

    End Sub

    ''' <summary>
    ''' Sends a set command whose mask includes a relay only when its checkbox is clear and relays()
    ''' last reported that relay on.
    ''' </summary>
    Public Sub PwrOff() 'called from main form when closing

        Dim TempByte As Integer = 0 'byte set to set relay(s) on
        Dim buff As [Byte]() 'set relays

        ' For example, relays() reading on, on, off with only R2 checked gives mask 1, so only
        ' relay 1 is named in the command.
        If CheckBoxR1.Checked = False AndAlso relays(0) = True Then TempByte = TempByte Or 1
        If CheckBoxR2.Checked = False AndAlso relays(1) = True Then TempByte = TempByte Or 2
        If CheckBoxR3.Checked = False AndAlso relays(2) = True Then TempByte = TempByte Or 4
        buff = New [Byte](8) {}
        buff(0) = 27
        buff(1) = 7
        buff(2) = 0
        buff(3) = 0
        buff(4) = 0
        buff(5) = Convert.ToByte(TempByte)
        buff(6) = 0
        buff(7) = 0
        buff(8) = 0
        SendBytesHex(buff)
        UpdateRelays()


    End Sub

    ''' <summary>
    ''' The write and the read sit in separate Try blocks, so a failed write is logged and a read is
    ''' still attempted. The reply is read into the caller's buffer, overwriting the command bytes.
    ''' </summary>
    Private Sub SendBytesHex(ByVal buff As [Byte]())
        Try
            Form1.LogScope("PwrBox > ", Color.Black, "Get relays")
            networkStream.Write(buff, 0, buff.Length)
        Catch e As Exception
            Form1.LogScope("PwrBox Error: ", Color.DarkRed, e.Message)
        End Try

        Try

            'try to read response
            Dim byteCount As Integer
            ' Reading repeats while DataAvailable reports more bytes. Each pass starts at offset
            ' 0, so the buffer and byteCount reflect only the last chunk. A timeout throws into
            ' the Catch below.
            Do
                byteCount = networkStream.Read(buff, 0, buff.Length)
            Loop While networkStream.DataAvailable

            ' The box's reply is taken as relay state only when at least two bytes were read and
            ' byte 0 is 19 (status) or 27 (set).
            ' Bits 0 to 2 of byte 1 map to relays 1 to 3, least significant first. For example,
            ' byte 1 = 5 means relays 1 and 3 are on and relay 2 is off. Any other reply leaves
            ' relays() as it was.
            If byteCount >= 2 AndAlso (buff(0) = 19 Or buff(0) = 27) Then 'relay status (19) or set relays (27) response
                ' BitArray is built from a byte array, so the single status byte is wrapped in a
                ' one-element array. BitArray numbers bit 0 as the least significant bit of the
                ' first byte.
                Dim BuffByte(0) As Byte
                BuffByte(0) = buff(1)
                Dim TempBits As New BitArray(BuffByte)
                relays(0) = TempBits.Get(0)
                relays(1) = TempBits.Get(1)
                relays(2) = TempBits.Get(2)
            End If

            Form1.LogScope("PwrBox < ", Color.Black, "Relays")
            UpdateRelays()
        Catch e As Exception
            Form1.LogScope("PwrBox Error: ", Color.DarkRed, e.Message)
        End Try


    End Sub

    ''' <summary>
    ''' A status query is byte 0 set to 19 with the other eight bytes left at 0. The reply decoding
    ''' in SendBytesHex accepts 19 as a status response.
    ''' </summary>
    Private Sub GetRelays()
        Dim buff As [Byte]() 'set relays
        buff = New [Byte](8) {}
        buff(0) = 19 'read status
        SendBytesHex(buff)

    End Sub

    ''' <summary>
    ''' Green means relays() holds True and red means False. Indexes 0 to 2 must exist in relays().
    ''' </summary>
    Private Sub UpdateRelays()

        If relays(0) = True Then PictureBoxR1.Image = My.Resources.BallGreen Else PictureBoxR1.Image = My.Resources.BallRed
        If relays(1) = True Then PictureBoxR2.Image = My.Resources.BallGreen Else PictureBoxR2.Image = My.Resources.BallRed
        If relays(2) = True Then PictureBoxR3.Image = My.Resources.BallGreen Else PictureBoxR3.Image = My.Resources.BallRed
    End Sub


    ''' <summary>
    ''' This only sets Form1.AbortStopWait; nothing is stopped directly here.
    ''' </summary>
    Private Sub ButtonAbort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAbort.Click
        Form1.AbortStopWait = True

    End Sub

    ''' <summary>
    ''' SetQuery receives True here and False from ButtonAllOff_Click.
    ''' </summary>
    Private Sub ButtonAllOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAllOn.Click
        SetQuery(True)

    End Sub

    Private Sub ButtonAllOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAllOff.Click
        SetQuery(False)

    End Sub

    ''' <summary>
    ''' Only the result boxes are blanked; no command is sent.
    ''' </summary>
    Private Sub ButtonAllClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAllClear.Click
        TextBoxFW.Text = ""
        TextBoxSP.Text = ""
        TextBoxLAT.Text = ""
        TextBoxLON.Text = ""
        TextBoxST.Text = ""
        TextBoxRA.Text = ""
        TextBoxDEC.Text = ""
        TextBoxALT.Text = ""
        TextBoxAZ.Text = ""
        TextBoxMountTime.Text = ""
        TextBoxMerDist.Text = ""
        TextBoxMerOffset.Text = ""
        TextBoxGOS.Text = ""

    End Sub

    ''' <summary>
    ''' Updates the local status text and the Form1 flag together, so they always agree.
    ''' </summary>
    Private Sub CheckBoxSetMOonConnect_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxSetMOonConnect.CheckedChanged
        If CheckBoxSetMOonConnect.Checked = True Then TextBoxSetMOConnect.Text = "Enabled" Else TextBoxSetMOConnect.Text = "Disabled"
        Form1.SetMeridianOffsetOnConnect = CheckBoxSetMOonConnect.Checked

    End Sub

    Private Sub ButtonShowSplash_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonShowSplash.Click
        ' ShowDialog opens the splash form modally and blocks this form until it closes.
        SplashScreen1.ShowDialog()

    End Sub

    ''' <summary>
    ''' Process.Start opens the picture with its associated viewer. A missing file or no association
    ''' lands in the Catch, which shows the full path with the error.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Picture As String
        Picture = Form1.Path & "\dome_calculation.jpg" 'specify the path & picture name
        Try
            Process.Start(Picture)
        Catch ex As Exception
            MsgBox("Picture:" & vbCrLf & Picture & vbCrLf & vbCrLf & ex.Message, , "Error opening picture")
        End Try

    End Sub

    ''' <summary>
    ''' One button toggles the test, and TimerDomeTest.Enabled is the only record of whether it is
    ''' running. Starting copies NumLoop into both DomeTestLoop and DomeTestCnt.
    ''' </summary>
    Private Sub ButtonDomeTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDomeTest.Click

        If TimerDomeTest.Enabled = False Then
            TimerDomeTest.Interval = 1000 '1 second 
            DomeTestLoop = CInt(NumLoop.Value)
            ButtonDomeTest.Text = "Stop"
            DomeTestCnt = DomeTestLoop 'set to number to loop
            LabelTestCnt.Text = CStr(DomeTestCnt)
            LabelTestCnt.Visible = True
            LabelDomeTestRunning.Visible = True
            TimerDomeTest.Enabled = True

        Else
            ' Stopping hides the labels but leaves the counters as they were. The next start
            ' reseeds them from NumLoop.
            TimerDomeTest.Enabled = False
            LabelDomeTestRunning.Visible = False
            LabelTestCnt.Visible = False
            ButtonDomeTest.Text = "Start"

        End If

    End Sub


End Class
