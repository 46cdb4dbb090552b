' Handlers for the program-settings page of the control panel window. The Query button sends the
' mount one command for each ticked item and copies the shared reply into that item's text box.
' The other handlers toggle options, store each choice in a Form1 field and echo a status message.
' The window's close box is turned off, so the C buttons hide the form rather than closing it, and
' it keeps its state for the next Show. Two connect options undo each other when ticked.
Imports System.Threading              ' Access to the Thread object.
Imports ASCOM.DeviceInterface
Imports ASCOM.Utilities
Imports Microsoft.Win32

Imports System.Threading.Thread
Imports System.Globalization.CultureInfo
Partial Public Class Form_ControlP
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Turns off the window's close box through the Win32 class style, which is why the form must
    ''' be dismissed by hiding it.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams As System.Windows.Forms.CreateParams
        Get
            Dim cp As System.Windows.Forms.CreateParams = MyBase.CreateParams
            Const CS_NOCLOSE As Integer = 520
            ' Assigns rather than ORs, so this value replaces every class style bit taken from the
            ' base class.
            cp.ClassStyle = CS_NOCLOSE
            Return cp
        End Get
    End Property

    Private Sub ButtonC1_Click(sender As System.Object, e As System.EventArgs) Handles ButtonC1.Click
        ' Hide rather than Close keeps the form instance and its checkbox states for the next time
        ' it is shown.
        Me.Hide()
    End Sub

    Private Sub ButtonC2_Click(sender As System.Object, e As System.EventArgs) Handles ButtonC2.Click
        Me.Hide()
    End Sub

    Private Sub ButtonC3_Click(sender As System.Object, e As System.EventArgs) Handles ButtonC3.Click
        Me.Hide()
    End Sub

    Private Sub ButtonC4_Click(sender As System.Object, e As System.EventArgs) Handles ButtonC4.Click
        Me.Hide()
    End Sub

    Private Sub ButtonC5_Click(sender As System.Object, e As System.EventArgs) Handles ButtonC5.Click
        Me.Hide()
    End Sub

    Private Sub CloseC6_Click(sender As System.Object, e As System.EventArgs) Handles CloseC6.Click
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Runs one mount query for each ticked box, in a fixed order. Each SendReceiveAP call leaves
    ''' its answer in the shared Form1.Rsp, which is copied out at once before the next query can
    ''' replace it.
    ''' </summary>
    Private Sub ButtonQuery_Click(sender As System.Object, e As System.EventArgs) Handles ButtonQuery.Click
        If CheckBoxFW.Checked = True Then
            SendReceiveAP(":V#", "Firmware", True, 0)
            TextBoxFW.Text = Form1.Rsp
        End If
        If CheckBoxSP.Checked = True Then
            SendReceiveAP(":pS#", "Side of Pier", True, 0)
            TextBoxSP.Text = Form1.Rsp
        End If
        If CheckBoxLAT.Checked = True Then
            SendReceiveAP(":Gt#", "Latitude", True, 0)
            TextBoxLAT.Text = Form1.Rsp
        End If
        If CheckBoxLON.Checked = True Then
            SendReceiveAP(":Gg#", "Longitude", True, 0)
            TextBoxLON.Text = Form1.Rsp
        End If
        If CheckBoxST.Checked = True Then
            SendReceiveAP(":GS#", "Sidereal Time", True, 0)
            TextBoxST.Text = Form1.Rsp
        End If
        If CheckBoxRA.Checked = True Then
            SendReceiveAP(":GR#", "RA", True, 0)
            TextBoxRA.Text = Form1.Rsp
        End If
        If CheckBoxDEC.Checked = True Then
            SendReceiveAP(":GD#", "DEC", True, 0)
            TextBoxDEC.Text = Form1.Rsp
        End If
        If CheckBoxALT.Checked = True Then
            SendReceiveAP(":GA#", "Altitude", True, 0)
            TextBoxALT.Text = Form1.Rsp
        End If
        If CheckBoxAZ.Checked = True Then
            SendReceiveAP(":GZ#", "Azimuth", True, 0)
            TextBoxAZ.Text = Form1.Rsp
        End If
        If CheckBoxMountTime.Checked = True Then
            SendReceiveAP(":GL#", "Time", True, 0)
            TextBoxMountTime.Text = Form1.Rsp
        End If
        If CheckBoxMerDist.Checked = True Then
            GetMeridianDist()
            TextBoxMerDist.Text = Form1.AP_MeridianDist
        End If
        If CheckBoxMerOffset.Checked = True Then
            ' With an ASCOM connection this query is skipped and a notice is shown instead.
            If Form1.AscomConnect Then
                TextBoxMerOffset.Text = ("Not supported via ASCOM")
            Else
                Form1.AP_Command("GetMeridianOffset")
                Dim AP_meridian_offset_value As String = Form1.MeridianOffset
                Dim direction As String = " East"
                ' A leading minus sign means West and anything else means East. For example
                ' "-01:30" shows as "-01:30 West" and "01:30" as "01:30 East". An empty reply also
                ' reads as East.
                If Mid(AP_meridian_offset_value, 1, 1) = "-" Then direction = " West"
                TextBoxMerOffset.Text = AP_meridian_offset_value + direction
            End If
        End If
        If CheckboxGOS.Checked = True Then
            If Form1.AscomConnect Then
                TextBoxGOS.Text = ("Not supported via ASCOM")
            Else
                Form1.AP_Command("MountOperatingStatus")
                TextBoxGOS.Text = Form1.GOSresp
            End If
        End If
    End Sub

    ''' <summary>
    ''' Toggles a run-at-logon entry for the executable in the machine-wide Run key. Writing under
    ''' LocalMachine needs administrator rights; if it is refused, or the key cannot be opened, the
    ''' exception text is shown in the status box.
    ''' </summary>
    Private Sub ButtonAddRemoveStartup_Click(sender As System.Object, e As System.EventArgs) Handles ButtonAddRemoveStartup.Click
        Dim s1 As String = Form1.Path + "\PrinoLia.exe"
        Dim reg_key As RegistryKey = Nothing
        Dim reg_value As String = ""
        Try
            reg_key = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", True)
            ' A missing value comes back as Nothing, and in VB Nothing = "" is True, so an absent
            ' entry takes the add branch.
            reg_value = CStr(reg_key.GetValue("AP Mini Control"))
            If reg_value = "" Then
                reg_key.SetValue("AP Mini Control", s1)
                TextBoxAddRemoveStartup.Text = "AP Mini added to startup"
            Else
                reg_key.DeleteValue("AP Mini Control")
                TextBoxAddRemoveStartup.Text = "AP Mini removed from startup"
            End If
        Catch ex As Exception
            TextBoxAddRemoveStartup.Text = ex.Message
        Finally
            ' Closes the key on every path, including after an exception.
            If reg_key IsNot Nothing Then reg_key.Close()
        End Try
    End Sub

    Private Sub CheckBoxAlwaysOnTop_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBoxAlwaysOnTop.CheckedChanged
        Form1.AlwaysOnTop()
        If CheckBoxAlwaysOnTop.Checked Then TextBoxAlwaysOnTop.Text = ("All windows set to Top") Else TextBoxAlwaysOnTop.Text = ("All windows set to Normal")
    End Sub

    Private Sub ButtonSetMouseHoverColor_Click(sender As System.Object, e As System.EventArgs) Handles ButtonSetMouseHoverColor.Click
        ' Presetting the dialog to the current color means that on Cancel its Color is unchanged,
        ' so the check below finds no difference and nothing is written.
        ColorDialog1.Color = Form1.ActiveColor
        ' Keep the dialog open until the user clicks OK or Cancel. 
        ColorDialog1.ShowDialog()
        If Not (Form1.ActiveColor = ColorDialog1.Color) Then
            ' Use the selected color. 
            Form1.ActiveColor = ColorDialog1.Color
            TextBoxMouseHoverColor.Text = ("Active color changed")
        End If
    End Sub

    Private Sub ButtonResetMouseHoverColor_Click(sender As System.Object, e As System.EventArgs) Handles ButtonResetMouseHoverColor.Click
        ' Restores the default held in My.Settings.
        Form1.ActiveColor = My.Settings.ActiveColorDefault
        TextBoxMouseHoverColor.Text = ("Active color set to default")

    End Sub

    Private Sub CheckBoxDebugLogging_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBoxDebugLogging.CheckedChanged
        ' Only the status text changes here; no Form1 field is set, unlike the error-box and beep
        ' handlers.
        If CheckBoxDebugLogging.Checked Then
            TextBoxDebugLogging.Text = ("Debug logging enabled")
        Else
            TextBoxDebugLogging.Text = ("Debug logging disabled")
        End If
    End Sub

    Private Sub CheckBoxDelay1stCommand_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBoxDelay1stCommand.CheckedChanged
        If CheckBoxDelay1stCommand.Checked Then
            TextBoxDelay1stCommand.Text = ("1st command to mount delayed")
        Else
            TextBoxDelay1stCommand.Text = ("Disabled")
        End If
    End Sub

    Private Sub CheckBoxErrorMsgBox_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBoxErrorMsgBox.CheckedChanged
        If CheckBoxErrorMsgBox.Checked Then
            ' Form1.ErrorMsgBox is kept in step with the checkbox.
            Form1.ErrorMsgBox = True
            TextBoxErrorMsgBox.Text = ("Popup error box enabled")
        Else
            Form1.ErrorMsgBox = False
            TextBoxErrorMsgBox.Text = ("Popup error box disabled")
        End If
    End Sub

    Private Sub CheckBoxPosWinStartup_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBoxPosWinStartup.CheckedChanged
        If CheckBoxPosWinStartup.Checked Then
            TextBoxPosWinStartup.Text = ("Enabled")
        Else
            TextBoxPosWinStartup.Text = ("Disabled")
        End If
    End Sub

    Private Sub ButtonShowSplash_Click(sender As System.Object, e As System.EventArgs)
        SplashScreen1.Show()
    End Sub

    Private Sub ButtonSaveSettings_Click(sender As System.Object, e As System.EventArgs) Handles ButtonSaveSettings.Click
        Form1.SaveSettings()
        TextBoxSaveSettings.Text = ("Settings saved")
    End Sub

    Public Sub ButtonShowPDF_Click(sender As System.Object, e As System.EventArgs) Handles ButtonShowPDF.Click
        ' Opens the PDF beside the executable with whatever program the system associates with it.
        ' If it fails, the message goes to the main window's status label rather than to this
        ' form.
        Dim Path As String = Form1.Path
        Dim FileName As String = Path + "\PrinoLia.pdf"
        Try
            System.Diagnostics.Process.Start(FileName)
        Catch ex As Exception
            Form1.StatusLabel.Text = ex.Message
        End Try
    End Sub

    Private Sub ButtonDateTime_Click(sender As System.Object, e As System.EventArgs) Handles ButtonDateTime.Click
        Form_DATE_TIME.Show()
        ' Focus brings the date/time window to the front even when it was already open.
        Form_DATE_TIME.Focus()
    End Sub

    Private Sub ButtonMountDiag_Click(sender As System.Object, e As System.EventArgs) Handles ButtonMountDiag.Click
        Form_DIAGS.Show()
    End Sub


    ''' <summary>
    ''' Ticks or clears all thirteen query checkboxes together, so one call selects or deselects
    ''' every item that ButtonQuery_Click reads.
    ''' </summary>
    Private Sub SetQuery(ByVal State As Boolean)
        CheckBoxFW.Checked = State
        CheckBoxSP.Checked = State
        CheckBoxLAT.Checked = State
        CheckBoxLON.Checked = State
        CheckBoxST.Checked = State
        CheckBoxRA.Checked = State
        CheckBoxDEC.Checked = State
        CheckBoxALT.Checked = State
        CheckBoxAZ.Checked = State
        CheckBoxMountTime.Checked = State
        CheckBoxMerDist.Checked = State
        CheckBoxMerOffset.Checked = State
        CheckboxGOS.Checked = State
    End Sub

    Private Sub CheckBoxTimedBeep_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBoxTimedBeep.CheckedChanged
        If CheckBoxTimedBeep.Checked Then
            TextBoxTimedBeep.Text = ("Enabled")
        Else
            TextBoxTimedBeep.Text = ("Disabled")
        End If
        ' Form1.Ding mirrors the checkbox.
        Form1.Ding = CheckBoxTimedBeep.Checked
    End Sub


    ''' <summary>
    ''' Stop-on-connect and start-on-connect cannot both be ticked. Ticking this one clears the
    ''' other, which raises that box's own CheckedChanged handler, setting its text to Disabled and
    ''' Form1.StartOnConnect to False. Clearing a box never ticks the other, so the two handlers
    ''' cannot loop.
    ''' </summary>
    Private Sub CheckBoxStopOnConnect_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBoxStopOnConnect.CheckedChanged
        If CheckBoxStopOnConnect.Checked Then
            ' All three stop-tracking options write to the same text box, so it shows whichever
            ' one changed last.
            TextBoxStopMountTracking.Text = "Connect Enabled"
            CheckBoxStartTrackingOnConnect.Checked = False
        Else
            TextBoxStopMountTracking.Text = "Connect Disabled"
        End If
        Form1.StopOnConnect = CheckBoxStopOnConnect.Checked
    End Sub
    Private Sub CheckBoxStopOnPark_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBoxStopOnPark.CheckedChanged
        If CheckBoxStopOnPark.Checked Then
            TextBoxStopMountTracking.Text = "Park Enabled"
        Else
            TextBoxStopMountTracking.Text = "Park Disabled"
        End If
        ' Form1.StopOnPark mirrors the checkbox.
        Form1.StopOnPark = CheckBoxStopOnPark.Checked
    End Sub

    Private Sub CheckBoxStopOnAlAzSlew_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBoxStopOnAlAzSlew.CheckedChanged
        If CheckBoxStopOnAlAzSlew.Checked Then
            TextBoxStopMountTracking.Text = "Alt/Az Slew Enabled"
        Else
            TextBoxStopMountTracking.Text = "Alt/Az Slew Disabled"
        End If
        ' Form1.StopOnAltAzSlew mirrors the checkbox.
        Form1.StopOnAltAzSlew = CheckBoxStopOnAlAzSlew.Checked
    End Sub

    Private Sub CheckBoxStartTrackingOnConnect_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBoxStartTrackingOnConnect.CheckedChanged
        If CheckBoxStartTrackingOnConnect.Checked Then
            TextBoxStartTrackingOnConnect.Text = "Enabled"
            ' Mirrors the rule in CheckBoxStopOnConnect_CheckedChanged: this clears
            ' stop-on-connect, and that box's handler then updates its text and sets
            ' Form1.StopOnConnect to False.
            CheckBoxStopOnConnect.Checked = False
        Else
            TextBoxStartTrackingOnConnect.Text = "Disabled"
        End If
        Form1.StartOnConnect = CheckBoxStartTrackingOnConnect.Checked
    End Sub

    Private Sub ButtonTestSpeakRate_Click(sender As System.Object, e As System.EventArgs) Handles ButtonTestSpeakRate.Click
        ' With no rate selected, SelectedItem is Nothing and the & operator treats it as empty, so
        ' only the fixed phrase is spoken.
        Form1.Talker.SpeakAsync("Speak rate set to " & ComboBoxSpeakRate.SelectedItem)
    End Sub


End Class
