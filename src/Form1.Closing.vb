' Shuts the application down from the Exit menu or from the main window's close event. It
' optionally saves settings, stops the dome, releases the serial port, TCP client and ASCOM
' driver, and closes the secondary forms. The Exit handler sets ExitButtonPressed before
' Application.Exit, so the FormClosing handler that follows skips its own save.
Imports System.Net.Sockets
Imports System.IO.Ports
Imports System.Management
Imports System.Speech.Synthesis
Imports ASCOM.Utilities
Imports ASCOM.DeviceInterface
Imports ASCOM.DriverAccess

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Form Control Stuff"

    Private Sub ExitToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Dim ExitMsg = ""

        ' The dialog result is held as a string and matched against vbYes, vbNo and vbCancel;
        ' Cancel returns with nothing closed.
        ExitMsg = CStr(MessageBox.Show("Save settings?", "PrinoLia", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question))
        Select Case ExitMsg
            Case vbYes
                ' On Yes the dome is stopped and its window closed before settings are saved.
                If Form_Dome.Visible() Then
                    Form_Dome.CloseDome()
                    Form_Dome.Close()
                End If
                SaveSettings()
                CloseForms()
                If SerialPort1.IsOpen Then SerialPort1.Close()
                If SocketIsOpen = True Then tcpClient.Close()
                ' The driver is disconnected before disposal, and only when a connection exists.
                If IsConnected Then
                    driver.Connected = False
                    driver.Dispose()
                End If
                ExitButtonPressed = True
                Application.Exit()
            Case vbNo
                If SerialPort1.IsOpen Then SerialPort1.Close()
                If SocketIsOpen = True Then tcpClient.Close()
                If IsConnected Then
                    driver.Connected = False
                    driver.Dispose()
                End If
                ' On No the dome is stopped only; its window is closed later by CloseForms.
                If Form_Dome.Visible() Then
                    Form_Dome.CloseDome()
                End If
                CloseForms()
                ExitButtonPressed = True
                Application.Exit()
            Case vbCancel
                Exit Sub
        End Select
    End Sub

    Private Sub Form1_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' The spoken notice needs both the startup auto-tracking option and the dome track box
        ' checked.
        If AutoDomeTrackStartup.Checked = True And Form_Dome.CheckBoxTrack.Checked = True Then
            Talker.Speak("Automatic dome tracking shutting down")
        End If
        ' Closing the window directly, without the menu, always saves settings.
        If ExitButtonPressed = False Then
            SaveSettings()
        End If
        CloseForms()
    End Sub

    Private Sub CloseForms()
        Form_DATE_TIME.Close()
        Form_RA_DEC.Close()
        Form_FOCUS.Close()
        Form_SEARCH.Close()
        Form_SYNC.Close()
        Form_Dome.Close()
        Form_DomeHelp.Close()
        Form_DATE_TIME.Close()
        Form_DIAGS.Close()
        Form_DOME_SENT_RESP_LOG.Close()
        Form_SENT_RESP_LOG.Close()
        Form_Monitor.Close()
        Form_Save_Restore.Close()
        Form_TrackingRate.Close()
        Form_COM_PORTS.Close()
        Form_FocusAGF.Close()
        Form_FocusML.Close()
        Form_Meridian.Close()
        Form_ControlP.Close()
        Form_Msg.Close()
        Form_FocusASCOM2.Close()
        Form_FocusHelp.Close()
        Form_KeysHelp.Close()

    End Sub

#End Region

End Class
