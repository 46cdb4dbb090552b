' Handlers on the control form for a timed dome movement test, a J2000 conversion check, help
' windows, the logs folder setting and the mount's network settings. On each tick, the dome test
' timer moves the target azimuth by a set number of degrees and presses the dome form's Goto
' button. It counts DomeTestLoop down and hands control to the ButtonDomeTest click handler once
' the dome is not connected or no loops remain. The other handlers write values into Form1 fields
' or press ButtonUpdateAPport so the existing update path applies a new port.
Imports ASCOM.DeviceInterface
Imports ASCOM.Utilities

Partial Public Class Form_ControlP
    Inherits System.Windows.Forms.Form

    Private Sub TimerDomeTest_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerDomeTest.Tick
        'Test dome code

        If (Form_Dome.DomeConnected And DomeTestLoop > 0) Then
            DomeTestLoop -= 1
            Dim NewDomePos As Integer                'Dome current azimuth
            Dim DomeAddAzimuth As Integer          'Degrees to add or subtract from current dome azimuth
            ' The step starts from the dome's reported position, and the new target is written to
            ' the separate TrackBarDome control.
            NewDomePos = Form_Dome.TrackBarDomePos.Value
            DomeAddAzimuth = NumDegs.Value
            LabelTestCnt.Text = DomeTestCnt

            If DirCW.Checked Then                              '+
                NewDomePos = NewDomePos + DomeAddAzimuth
                ' Wraps past north, e.g. 350 + 20 = 370 becomes 10 and 360 becomes 0.
                If NewDomePos >= 360 Then NewDomePos = NewDomePos - 360
            End If
            If DirCCW.Checked Then
                NewDomePos = NewDomePos - DomeAddAzimuth                            '-
                ' Wraps past north going the other way: 10 - 20 = -10 becomes 350.
                If NewDomePos < 0 Then NewDomePos = NewDomePos + 360
            End If

            Form_Dome.TrackBarDome.Value = NewDomePos
            Form_Dome.ButtonDomeGoto.PerformClick()

            ' The interval is re-read on every tick, so a change to NumWait applies from the next
            ' step: 5 seconds gives 5000 ms.
            TimerDomeTest.Interval = (NumWait.Value * 1000)
            DomeTestCnt -= 1
            ' With toggling on, each step reverses the previous one, so the dome swings back and
            ' forth around its start.
            If CheckBoxToggle.Checked Then        'toggles DirCW, DirCCW
                If (DirCW.Checked) Then
                    DirCW.Checked = False
                    DirCCW.Checked = True
                Else
                    DirCW.Checked = True
                    DirCCW.Checked = False
                End If
            End If
        Else
            ButtonDomeTest.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' No return type is declared, so the Boolean comes back as Object.
    ''' </summary>
    Private Function CheckAdminPriv()
        If My.User.IsInRole(ApplicationServices.BuiltInRole.Administrator) Then
            Return True
        Else
            Return False
        End If
    End Function

    Private Sub ButtonTestToJ2000_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonTestToJ2000.Click
        ' The first call's NewRA/NewDEC outputs are shown as the current values and then fed back
        ' in as inputs to RaDecToJ2000. The J2000 boxes can then be compared with the typed test
        ' values.
        JDadjust.RaIn = TextBoxTestRA.Text
        JDadjust.DecIn = TextBoxTestDEC.Text
        JDadjust.RaDecJ2000()
        TextBoxRANow.Text = JDadjust.NewRA
        TextBoxDECNow.Text = JDadjust.NewDEC
        JDadjust.RaIn = JDadjust.NewRA
        JDadjust.DecIn = JDadjust.NewDEC
        JDadjust.RaDecToJ2000()                         'convert RaDec to J2000   'result displayed by control (it gets JDadjust.NewRa, JDadjust.NewDec)
        TextBoxRAJ2000.Text = JDadjust.NewRA
        TextBoxDECJ2000.Text = JDadjust.NewDEC
    End Sub

    Private Sub ButtonFocuserHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFocuserHelp.Click
        Form_FocusHelp.Show()
    End Sub

    Private Sub ButtonMainKeysHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMainKeysHelp.Click
        Form_KeysHelp.Show()
    End Sub

    Private Sub ButtonSetLogsFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSetLogsFolder.Click
        ' The dialog opens at the application folder. Cancelling leaves LogsFolder unchanged.
        FolderBrowserDialog1.SelectedPath = Application.StartupPath
        If (FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            TextBoxLogsFolder.Text = FolderBrowserDialog1.SelectedPath
            Form1.LogsFolder = TextBoxLogsFolder.Text
        End If
    End Sub

    Private Sub ButtonDefaultLogsFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDefaultLogsFolder.Click
        TextBoxLogsFolder.Text = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        Form1.LogsFolder = TextBoxLogsFolder.Text
    End Sub

    Private Sub ButtonXPortPort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonXPortPort.Click
        ' Only the text is set here. Pressing ButtonUpdateAPport applies it through the same path
        ' as a manual entry.
        APport.Text = "7777"
        ButtonUpdateAPport.PerformClick()
    End Sub

    Private Sub ButtonCP4Port_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCP4Port.Click
        APport.Text = "23"
        ButtonUpdateAPport.PerformClick()
    End Sub

    Private Sub ButtonGetCP4ip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGetCP4ip.Click
        If Form1.CP4 Then
            ' The reply lands in Form1.Rsp. Mid drops its last character, so a 12-character reply
            ' gives 11.
            SendReceiveAP(":ICp#", "CP4 IP address", True, 0)
            CP4IP = Mid(Form1.Rsp, 1, Len(Form1.Rsp) - 1)
            TextBoxAPip.Text = CP4IP
        End If
    End Sub

    Private Sub ButtonSetCP4ip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSetCP4ip.Click
        ' This copies the address last read by ButtonGetCP4ip into the connection field.
        APip.Text = CP4IP
    End Sub

    Private Sub LabelGOS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelGOS.Click
        Form_GOS.Show()
    End Sub
End Class
