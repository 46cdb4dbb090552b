Imports Microsoft.Win32

' Settings and Control tabs 0, 1 and 5, and Help/About.

Public Class SettingsTests
    Inherits FromStart

    <Fact>
    Public Sub Tab0OptionsReachTheMainWindow()
        ' The console is redirected before the UI run, so the speech-rate message can be searched
        ' for after the run ends.
        Dim said As New IO.StringWriter
        Console.SetOut(said)
        Run(Sub()
                Dim f = App.Form1
                Dim p = PrinoLia.My.MyProject.Forms.Form_ControlP
                p.Show()
                p.TabControlP.SelectedIndex = 0
                p.CheckBoxAlwaysOnTop.Checked = True
                Assert.True(f.TopMost)
                ' The dome window is checked as well as the main window, because the option
                ' applies to every window, as the status text says.
                Assert.True(PrinoLia.My.MyProject.Forms.Form_Dome.TopMost)
                Assert.Equal("All windows set to Top", p.TextBoxAlwaysOnTop.Text)
                p.CheckBoxAlwaysOnTop.Checked = False
                Assert.False(f.TopMost)

                Dim hover = f.ActiveColor
                ' ActiveColor is set to red first so the reset has something visible to undo. The
                ' user's hover colour is restored after the assert.
                f.ActiveColor = Color.Red
                p.ButtonResetMouseHoverColor.PerformClick()
                Assert.Equal(PrinoLia.My.Settings.ActiveColorDefault, f.ActiveColor)
                f.ActiveColor = hover

                ' Flipping whatever the current state is shows that ErrorMsgBox follows the
                ' checkbox whichever way it starts.
                p.CheckBoxErrorMsgBox.Checked = Not p.CheckBoxErrorMsgBox.Checked
                Assert.Equal(p.CheckBoxErrorMsgBox.Checked, f.ErrorMsgBox)
                p.CheckBoxErrorMsgBox.Checked = False
                Assert.False(f.ErrorMsgBox)
                Assert.Equal("Popup error box disabled", p.TextBoxErrorMsgBox.Text)
                p.CheckBoxDebugLogging.Checked = True
                Assert.Equal("Debug logging enabled", p.TextBoxDebugLogging.Text)
                p.CheckBoxDebugLogging.Checked = False
                p.CheckBoxDelay1stCommand.Checked = True
                Assert.Equal("1st command to mount delayed", p.TextBoxDelay1stCommand.Text)
                p.CheckBoxDelay1stCommand.Checked = False
                p.CheckBoxTimedBeep.Checked = True
                Assert.True(f.Ding)
                p.CheckBoxTimedBeep.Checked = False
                Assert.False(f.Ding)

                ' Stopping and starting tracking on connect exclude each other.
                p.CheckBoxStopOnConnect.Checked = True
                ' Turning on start-tracking unchecks stop-on-connect. It also clears the main
                ' window's StopOnConnect flag, so at most one of the two stays set.
                p.CheckBoxStartTrackingOnConnect.Checked = True
                Assert.False(p.CheckBoxStopOnConnect.Checked)
                Assert.False(f.StopOnConnect)
                Assert.True(f.StartOnConnect)
                p.CheckBoxStartTrackingOnConnect.Checked = False
                p.CheckBoxStopOnPark.Checked = True
                Assert.True(f.StopOnPark)
                p.CheckBoxStopOnPark.Checked = False
                p.CheckBoxSetMOonConnect.Checked = True
                Assert.True(f.SetMeridianOffsetOnConnect)
                p.CheckBoxSetMOonConnect.Checked = False

                ' The last entry in the speak rate list is chosen, and its text is read back below
                ' to build the expected log line.
                p.ComboBoxSpeakRate.SelectedItem = p.ComboBoxSpeakRate.Items(p.ComboBoxSpeakRate.Items.Count - 1)
                p.ButtonDefaultLogsFolder.PerformClick()
                Assert.Equal(My.Computer.FileSystem.SpecialDirectories.MyDocuments, f.LogsFolder)
            End Sub)
        ' Run here returns the selected rate as a string. If the item is "5", the captured output
        ' must contain "[speech rate 5] Speak rate set to 5".
        Dim rate = Run(Function() CStr(PrinoLia.My.MyProject.Forms.Form_ControlP.ComboBoxSpeakRate.SelectedItem))
        Assert.Contains("[speech rate " & rate & "] Speak rate set to " & rate, said.ToString())
    End Sub

    <Fact>
    Public Sub StartupEntryIsWrittenThenRemoved()
        ' Mono keeps the registry in files; a Windows machine always has the Run key.
        If Environment.GetEnvironmentVariable("MONO_REGISTRY_PATH") Is Nothing Then
            ' If no registry path is set, one is pointed at a "registry" folder created under the
            ' working directory, so Mono's file-based registry has somewhere to live.
            Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", IO.Directory.CreateDirectory(IO.Path.Combine(Environment.CurrentDirectory, "registry")).FullName)
        End If
        ' CreateSubKey opens the Run key or creates it, so the OpenSubKey calls below get a key
        ' and not Nothing. Close releases the handle at once.
        Registry.LocalMachine.CreateSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run").Close()
        Run(Sub()
                Dim p = PrinoLia.My.MyProject.Forms.Form_ControlP
                p.Show()
                p.TabControlP.SelectedIndex = 0
                ' The same button adds the entry on one click and removes it on the next, so these
                ' two clicks must stay in this order.
                p.ButtonAddRemoveStartup.PerformClick()
                Assert.Equal("AP Mini added to startup", p.TextBoxAddRemoveStartup.Text)
                Using key = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run")
                    ' The entry is named "AP Mini Control". Its value is Form1.Path joined to the
                    ' exe name with a backslash.
                    Assert.Equal(App.Form1.Path & "\PrinoLia.exe", key.GetValue("AP Mini Control"))
                End Using
                p.ButtonAddRemoveStartup.PerformClick()
                Assert.Equal("AP Mini removed from startup", p.TextBoxAddRemoveStartup.Text)
                Using key = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run")
                    ' Once the entry is removed, GetValue returns Nothing for that name.
                    Assert.Null(key.GetValue("AP Mini Control"))
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub SaveSettingsStoresTheChoicesAndWritesTheLogsToTheLogsFolder()
        ' The code turns every "/" of the folder into "-" (harmless with Windows paths), so under
        ' Mono the folder is given relative to the working folder.
        Dim logs = "logs"
        Dim started = App.Form1
        ' The absolute path is used only to look for the saved log afterwards. The settings
        ' themselves are given the relative name "logs".
        Dim folder = IO.Directory.CreateDirectory(IO.Path.Combine(Environment.CurrentDirectory, logs)).FullName
        ' The stored bias is kept so the test can check the save left it unchanged, and so the
        ' dome box can be refilled with it afterwards.
        Dim bias = PrinoLia.My.Settings.AGFbias
        Run(Sub()
                Dim f = App.Form1
                Dim p = PrinoLia.My.MyProject.Forms.Form_ControlP
                p.Show()
                p.TabControlP.SelectedIndex = 0
                p.CheckBoxTimedBeep.Checked = True
                p.CheckBoxPosWinStartup.Checked = True
                p.TextBoxLogsFolder.Text = logs
                f.LogsFolder = logs
                ' Save-on-exit is checked on the log window, because the test expects Save
                ' Settings to then write the command log into LogsFolder.
                PrinoLia.My.MyProject.Forms.Form_SENT_RESP_LOG.CheckBoxSaveExit.Checked = True
                ' An empty dome wheel bias box keeps the saved bias and stops no other setting.
                PrinoLia.My.MyProject.Forms.Form_Dome.TextBoxDomeWheelBias.Text = ""
                p.ButtonSaveSettings.PerformClick()
                Assert.Equal("Settings saved", p.TextBoxSaveSettings.Text)
                ' After the save, the on-screen choices are put back. The stored values are
                ' checked only after Reload, outside the UI run.
                PrinoLia.My.MyProject.Forms.Form_Dome.TextBoxDomeWheelBias.Text = CStr(bias)
                PrinoLia.My.MyProject.Forms.Form_SENT_RESP_LOG.CheckBoxSaveExit.Checked = False
                p.CheckBoxTimedBeep.Checked = False
                p.CheckBoxPosWinStartup.Checked = False
            End Sub)
        PrinoLia.My.Settings.Reload()
        Assert.True(PrinoLia.My.Settings.TimedBeep)
        Assert.True(PrinoLia.My.Settings.ShowStatusOnStartup)
        Assert.Equal(logs, PrinoLia.My.Settings.LogsFolder)
        Assert.Equal(bias, PrinoLia.My.Settings.AGFbias)
        ' Exactly one matching RTF file must exist. A file left in the same folder by an earlier
        ' run would make Assert.Single fail.
        Dim saved = IO.Directory.GetFiles(folder, "WELTEDEX-Mini_Command_Log *.rtf")
        Assert.Single(saved)
        ' "{\rtf" is the header every RTF document starts with, so this confirms the log was saved
        ' as RTF and not as plain text.
        Assert.StartsWith("{\rtf", IO.File.ReadAllText(saved(0)))
    End Sub

    <Fact>
    Public Sub Tab1SetsTheMountLinkAndReadTimeout()
        Run(Sub()
                Dim f = App.Form1
                Dim p = PrinoLia.My.MyProject.Forms.Form_ControlP
                p.Show()
                p.TabControlP.SelectedIndex = 1
                ' Index 4 must give a 5-second read timeout. Index 2 is selected again further
                ' down.
                p.ReadTimeoutComboBox.SelectedIndex = 4
                Assert.Equal(5, f.ReadTimeout)
                Assert.Equal("Read timeout set to 5 sec.", p.TextBoxReadTimeout.Text)
                p.ButtonShowCOMports.PerformClick()
                Assert.True(PrinoLia.My.MyProject.Forms.Form_COM_PORTS.Visible)
                PrinoLia.My.MyProject.Forms.Form_COM_PORTS.Hide()
                p.ReadTimeoutComboBox.SelectedIndex = 2

                Dim address = p.APip.Text
                ' The new address goes to the main window only when the update button is pressed.
                ' The status bar then reports it.
                p.APip.Text = "127.0.0.9"
                p.ButtonUpdateAPip.PerformClick()
                Assert.Equal("127.0.0.9", f.APipAddress)
                Assert.Equal("AP mount IP address set to 127.0.0.9", f.StatusLabel.Text)
                p.APip.Text = address
                ' The previous address is restored through the same button, so the main window's
                ' APipAddress goes back as well.
                p.ButtonUpdateAPip.PerformClick()
                p.APpurge.Text = "250"
                p.ButtonUpdateAPnetpurge.PerformClick()
                Assert.Equal(250, f.APipPurgeTimeout)
                ' The CP4 button sets port 23 in both the text box and the main window. The XPort
                ' button afterwards switches to 7777.
                p.ButtonCP4Port.PerformClick()
                Assert.Equal("23", p.APport.Text)
                Assert.Equal(23, f.APipPort)
                p.ButtonXPortPort.PerformClick()
                Assert.Equal(7777, f.APipPort)
                Assert.Equal("AP mount IP port updated", p.TextBoxAPport.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub CP4GetIpAsksTheMountAndFillPutsItInTheAddressBox()
        MountServer.Start(net & ".6", 23)
        ' The current address is kept so the Finally block can restore it.
        Dim address = Run(Function() PrinoLia.My.MyProject.Forms.Form_ControlP.APip.Text)
        Run(Sub()
                Dim p = PrinoLia.My.MyProject.Forms.Form_ControlP
                p.Show()
                p.TabControlP.SelectedIndex = 1
                p.APip.Text = net & ".6"
                p.ButtonUpdateAPip.PerformClick()
                ' The address and port have to be in place before ConnectMount, so the network
                ' link reaches the server started above.
                p.ButtonCP4Port.PerformClick()
            End Sub)
        ConnectMount()
        Try
            Run(Sub()
                    Dim p = PrinoLia.My.MyProject.Forms.Form_ControlP
                    ' Connecting on the CP4 port is expected to leave the main window in CP4 mode.
                    ' The two IP buttons below depend on that.
                    Assert.True(App.Form1.CP4)
                    p.ButtonGetCP4ip.PerformClick()
                    ' The address read from the mount lands in TextBoxAPip, a different box from
                    ' APip.
                    Assert.Equal(net & ".6", p.TextBoxAPip.Text)
                    p.APip.Text = ""
                    ' With APip empty, this button copies the fetched address across, so APip must
                    ' end up holding <net>.6.
                    p.ButtonSetCP4ip.PerformClick()
                    Assert.Equal(net & ".6", p.APip.Text)
                End Sub)
        Finally
            ' Finally disconnects and restores the old address and the XPort port even if an
            ' assert fails, so later tests reach their usual mount.
            DisconnectMount()
            Run(Sub()
                    Dim p = PrinoLia.My.MyProject.Forms.Form_ControlP
                    p.APip.Text = address
                    p.ButtonUpdateAPip.PerformClick()
                    p.ButtonXPortPort.PerformClick()
                End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub HelpAboutAndTab5()
        Run(Sub()
                Dim f = App.Form1
                Dim p = PrinoLia.My.MyProject.Forms.Form_ControlP
                ' Settings and Control is hidden first, so its being visible afterwards shows that
                ' About opened it.
                p.Hide()
                Ctl(Of ToolStripMenuItem)(f, "AboutToolStripMenuItem").PerformClick()
                Assert.True(p.Visible, "About shows Settings and Control")
                Assert.Equal(5, p.TabControlP.SelectedIndex)
                ' The expected label is the fixed text "Version: V21.3", two spaces, then
                ' Form1.Version_Date.
                Assert.Equal("Version: V21.3  " & f.Version_Date, p.LabelVersion.Text)
                Assert.Equal("PrinoLia", p.LabelProductName.Text)
                ' The file is checked before Show PDF is pressed, because that button opens the
                ' PDF beside the exe.
                Assert.True(IO.File.Exists(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "PrinoLia.pdf")), "PDF beside the exe")
                p.ButtonShowPDF.PerformClick()
                p.ButtonMainKeysHelp.PerformClick()
                Assert.True(PrinoLia.My.MyProject.Forms.Form_KeysHelp.Visible, "keys")
                p.ButtonFocuserHelp.PerformClick()
                Assert.True(PrinoLia.My.MyProject.Forms.Form_FocusHelp.Visible, "focuser keys")
                ' Both help windows are hidden again so they do not stay open into later tests.
                PrinoLia.My.MyProject.Forms.Form_KeysHelp.Hide()
                PrinoLia.My.MyProject.Forms.Form_FocusHelp.Hide()
            End Sub)
    End Sub

End Class
