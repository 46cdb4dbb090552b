' The dome window (Menu > Dome control...) with the NCO (tab 0) and AGF (tab 1) stand-ins, the
' main window's "Dome" box, Auto Dome Track at Startup, the dome test of Settings tab 4 and the
' DSR switch box.
Imports System.Text.RegularExpressions
Imports System.Threading
Imports PrinoLia

Public Class DomeTests
    Inherits FromStart

    ' Default form instances belong to the UI thread: call these inside Run only.
    Private Shared Function Dome() As Form_Dome
        ' The project's default Form_Dome instance, so every helper and fact works on one and the
        ' same window, including its checked menu items and open ports.
        Return PrinoLia.My.MyProject.Forms.Form_Dome
    End Function

    Private Shared Function Status() As String
        ' Most assertions compare this full text, so any change of wording in Form_Dome's status
        ' messages breaks them.
        Return Dome().StatusLabel.Text
    End Function

    ''' <summary>Mount connected on "Network", Menu > Dome control..., the given tab.</summary>
    Private Shared Sub OpenDome(tab As Integer)
        ' The mount is connected only when its socket is closed, because ButtonConnect toggles and
        ' a second click would disconnect it. The checks after it use the main status label as the
        ' failure message.
        Run(Sub()
                Dim f = App.Form1
                If Not f.SocketIsOpen Then f.ButtonConnect.PerformClick()
                Assert.True(f.SocketIsOpen, f.StatusLabel.Text)
                f.DomeToolStripMenuItem.PerformClick()
                ' Any dome connection left by an earlier fact is dropped before the tab is chosen.
                Dome().DisconnectDome()
                Dome().TabControl1.SelectedIndex = tab
                Dome().TextBoxDomeRadius.Text = "250"
                ' With meridian delay 0 and the offsets zero, the dome calc equals the scope
                ' azimuth, which the later calc checks rely on.
                Dome().NumericUpDownMD.Value = 0
            End Sub)
    End Sub

    ''' <summary>"Use IP address below", Connect, then INIT so the dome is at home (0).</summary>
    Private Shared Sub ConnectNcoAtHome()
        Run(Sub()
                Dim d = Dome()
                ' The address is typed before the menu choice is clicked. The assertion then
                ' checks that the choice copied it into LabelRemoteIP.
                d.ToolStripTextBoxIP.Text = Net & ".2"
                d.UseIPAddressBelowForDomeControllerToolStripMenuItem.PerformClick()
                Assert.Equal(Net & ".2", d.LabelRemoteIP.Text)
                d.ButtonDomeConnect.PerformClick()
                Assert.True(d.SocketIsOpen, Status())
                Assert.Equal("Disconnect", d.ButtonDomeConnect.Text)
                d.SendDomeINITCommandToolStripMenuItem.PerformClick()     ' waits 6 s, homing takes 3
                Assert.Equal("INIT sent OK homing", Status())
            End Sub)
        ' The wait runs after Run returns, so the label is read again on each try until it reports
        ' home, for up to 5.
        Assert.True(WaitFor(Function() Dome().LabelTdome.Text = "Current Az = 0", 5))
    End Sub

    Private Shared Sub DisconnectNco()
        Run(Sub()
                ' Clicked only while open, since the button toggles and a click on a closed socket
                ' would connect instead.
                If Dome().SocketIsOpen Then Dome().ButtonDomeConnect.PerformClick()
                Assert.Equal("Connect", Dome().ButtonDomeConnect.Text)
            End Sub)
    End Sub

    ''' <summary>A mouse press or release on a button, as the jog buttons need.</summary>
    Private Shared Sub Mouse(b As Button, down As Boolean)
        ' Raise calls the protected OnMouseDown or OnMouseUp, because PerformClick gives only a
        ' click. The jog buttons move for as long as they are held between press and release.
        Raise(b, If(down, "OnMouseDown", "OnMouseUp"), New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
    End Sub

    Private Shared Function DomeAz() As Integer
        ' Parses the number after the prefix, for example "Current Az = 25" gives 25. CInt throws
        ' if the label holds any other text.
        Return CInt(Dome().LabelTdome.Text.Replace("Current Az = ", ""))
    End Function

    <Fact>
    Public Sub NcoLocateFindsTheControllerOnLoopback()
        OpenDome(0)
        ' Localhost emulator mode (127.0.0.255:7775 fixed in the code, answer on 7776), then the
        ' network mask mode with the stand-ins' loopback broadcast address (7778 both ways). Test
        ' runs in parallel under other prefixes share 127.0.0.255:7775, so there the first mode
        ' may find another run's NCO stand-in (127.0.N.2).
        For Each mode In {"localhost", "mask"}
            Run(Sub()
                    Dim d = Dome()
                    ' Cleared first, so the wait below succeeds only on an address written by this
                    ' Locate.
                    d.LabelRemoteIP.Text = ""
                    If mode = "localhost" Then
                        ' Clicked only when unchecked, so a mode already chosen is left as it is.
                        If Not d.UseLocalhostToLocateDomeControllerEmulatorToolStripMenuItem.Checked Then d.UseLocalhostToLocateDomeControllerEmulatorToolStripMenuItem.PerformClick()
                    Else
                        ' The mask is typed before its mode is chosen, and LabelNet is then
                        ' expected to show it.
                        d.ToolStripTextBoxMask.Text = Net & ".255"
                        If Not d.UseNetworkMaskBelowToLocateDomeControllerToolStripMenuItem.Checked Then d.UseNetworkMaskBelowToLocateDomeControllerToolStripMenuItem.PerformClick()
                    End If
                    Assert.Equal(If(mode = "localhost", "127.0.0.255", Net & ".255"), d.LabelNet.Text)
                    d.ButtonLocate.PerformClick()
                End Sub)
            ' In localhost mode any 127.0.N.2 is accepted, with \d+ for N, as the comment above
            ' explains. In mask mode only this run's address counts, escaped so its dots are
            ' literal.
            Dim found = If(mode = "localhost", "127\.0\.\d+\.2", Regex.Escape(Net & ".2"))
            ' Up to 6 for a match. On failure the message carries the mode and the dome status.
            Assert.True(WaitFor(Function() Regex.IsMatch(Dome().LabelRemoteIP.Text, "^" & found & "$"), 6), mode & ": " & Run(Function() Status()))
            Dim ip = Run(Function() Dome().LabelRemoteIP.Text)
            ' The status must name the found address twice, with :7777 after the first one.
            Assert.True(Run(Function() Status().StartsWith("NCO Dome Controller " & ip & ":7777  IP " & ip)))
        Next
    End Sub

    <Fact>
    Public Sub NcoControllerConnectPollStatusVersionHelpEmulator()
        OpenDome(0)
        ConnectNcoAtHome()
        Run(Sub()
                Dim d = Dome()
                ' The poll (GETAZ every second) shows the dome azimuth.
                Assert.True(d.TimerDomeMove.Enabled)
                ' The raw reply is followed by its readable parts. Az 000 agrees with the homing
                ' done by ConnectNcoAtHome.
                d.ButtonDomeStatus.PerformClick()
                Assert.Equal("OK 0,000,-01,0,0   Motor: Off,  Az: 000,  Goto Az: ", Status())
                d.DomeControllerVersionToolStripMenuItem.PerformClick()
                Assert.Equal("NCO dome controller 1.0", Status())
                ' Emulator mode is switched on, seen in the status suffix, and then switched off
                ' again. The Checked assertion confirms that the second click turned it off for
                ' later facts.
                d.DomeControllerEmulatorModeOnOffToolStripMenuItem.PerformClick()
                d.ButtonDomeStatus.PerformClick()
                Assert.EndsWith(", Emulator on", Status())
                d.DomeControllerEmulatorModeOnOffToolStripMenuItem.PerformClick()
                Assert.False(d.DomeControllerEmulatorModeOnOffToolStripMenuItem.Checked)
                d.DomeControllerHelpToolStripMenuItem.PerformClick()
                ' A default instance, hidden rather than closed, so the same window can be shown
                ' again.
                Dim help = PrinoLia.My.MyProject.Forms.Form_DomeHelp
                Assert.True(help.Visible)
                Assert.StartsWith("GETAZ   dome azimuth, -01 = unknown", help.TextBox1.Text)
                Assert.Contains("HELP    this list", help.TextBox1.Text)
                help.Hide()
                ' HELP leaves the NCO poll running and no AGF move timer.
                Assert.False(d.TimerMoveAGF.Enabled)
                Assert.True(d.TimerDomeMove.Enabled)
            End Sub)
        ' At least one one-second poll passes here, so the next check shows the socket stayed open
        ' after the help command.
        Thread.Sleep(1500)
        Run(Sub()
                Assert.True(Dome().SocketIsOpen, Status())
                ' The Show menu is dropped down before its item is clicked.
                Dome().ShowToolStripMenuItem.ShowDropDown()
                Dome().CommandsSentResponseToolStripMenuItem1.PerformClick()
                Dim log = PrinoLia.My.MyProject.Forms.Form_DOME_SENT_RESP_LOG
                Assert.True(log.Visible)
                ' The log must hold the V sent by the Version item above and the controller's
                ' reply to it.
                Assert.Contains("Sent > V", log.RichTextBox1.Text)
                Assert.Contains("Resp < NCO dome controller 1.0", log.RichTextBox1.Text)
                log.Hide()
            End Sub)
        DisconnectNco()
    End Sub

    <Fact>
    Public Sub NcoWebPagesInTheInternalBrowser()
        OpenDome(0)
        ConnectNcoAtHome()
        Run(Sub()
                Dim d = Dome()
                ' Set directly rather than clicked, so the pages open in Form_Web, whose
                ' visibility is asserted.
                d.InternalWebToolStripMenuItem.Checked = True
                d.DomeControllerWebPageToolStripMenuItem1.PerformClick()
                Assert.Equal("Show web page http://" & Net & ".2", Status())
                Assert.True(PrinoLia.My.MyProject.Forms.Form_Web.Visible)
                d.CalibrateDomeToolStripMenuItem1.PerformClick()
                ' The calibrate item opens settings.html at the same controller address.
                Assert.Equal("Show web page http://" & Net & ".2/settings.html", Status())
                PrinoLia.My.MyProject.Forms.Form_Web.Hide()
            End Sub)
        DisconnectNco()
    End Sub

    <Fact>
    Public Sub DomeFollowsTheMountCalcSyncGotoStopJogTrackParkAndTest()
        ' The labels below show this mount azimuth of 10.3 as "010".
        PointAt(40, 10.3)
        OpenDome(0)
        ConnectNcoAtHome()
        Run(Sub()
                Dim d = Dome()
                ' GetAz copies the mount azimuth into LabelMaz, and DC computes the dome calc from
                ' it.
                d.ButtonGetAz.PerformClick()
                Assert.Equal("010", d.LabelMaz.Text)
                ' Zero offsets: the dome calc is the scope azimuth; each meridian delay step adds 15.
                d.ButtonDC.PerformClick()
                Assert.Equal("010", d.LabelCalc.Text)
                ' Sync sends the calc as GOAZ 10, and the wait that follows needs the dome to
                ' report 10.
                d.ButtonDomeSync.PerformClick()
                Assert.Equal("GOAZ 10 sent", Status())
            End Sub)
        Assert.True(WaitFor(Function() DomeAz() = 10, 6))
        Run(Sub()
                Dome().NumericUpDownMD.Value = 1
                Dome().ButtonDC.PerformClick()
                ' One meridian delay step gives 10 + 15 = 25, shown as "025".
                Assert.Equal("025", Dome().LabelCalc.Text)
                Dome().ButtonMoveDomeToCalc.PerformClick()
                ' Set back to 0 so the tracking check later is not shifted by 15.
                Dome().NumericUpDownMD.Value = 0
            End Sub)
        Assert.True(WaitFor(Function() DomeAz() = 25, 6))
        ' Goto slider far off, then Stop on the way.
        Run(Sub()
                ' The slider target 60 is far enough away that Stop after one second catches the
                ' dome on the way.
                Dome().TrackBarDome.Value = 60
                Dome().ButtonDomeGoto.PerformClick()
            End Sub)
        Thread.Sleep(1000)
        Run(Sub() Dome().ButtonDomeStop.PerformClick())
        Thread.Sleep(1500)
        Dim stopped = Run(Function() DomeAz())
        ' The stop point must lie past the start of 25 and short of 60. The extra 1.5 s lets the
        ' reported azimuth settle first.
        Assert.InRange(stopped, 27, 40)
        ' Jog: hold CW, then CCW.
        Run(Sub() Mouse(Dome().ButtonMoveCW, True))
        Thread.Sleep(1000)
        Run(Sub()
                Mouse(Dome().ButtonMoveCW, False)
                Assert.Equal("Move stopped", Status())
                ' One second held CW must add 2 to 9 degrees. The new position then becomes the
                ' base for the CCW check.
                Assert.InRange(DomeAz(), stopped + 2, stopped + 9)
                stopped = DomeAz()
                Mouse(Dome().ButtonMoveCCW, True)
                Assert.Equal("Moving dome CCW", Status())
            End Sub)
        Thread.Sleep(1000)
        Run(Sub()
                Mouse(Dome().ButtonMoveCCW, False)
                Assert.InRange(DomeAz(), stopped - 9, stopped - 2)
            End Sub)
        ' Auto tracking from the main window's "Dome" box: the dome follows the mount's slew.
        Run(Sub()
                ' Checking the main window's box must also check the dome's CheckBoxTrack and
                ' start TimerTrack, and clearing it must undo both, as asserted below.
                Dome().NumericUpDownTrack.Value = 1
                App.Form1.CheckBoxDT.Checked = True
                Assert.True(Dome().CheckBoxTrack.Checked)
                Assert.True(Dome().TimerTrack.Enabled)
            End Sub)
        MountModel.Instance.SlewToAltAz(20.3, 40)
        ' Both the reported azimuth and the slider must reach 20 within 15. On failure the message
        ' holds the sent and response log.
        Assert.True(WaitFor(Function() DomeAz() = 20 AndAlso Dome().TrackBarDome.Value = 20, 15), Run(Function() PrinoLia.My.MyProject.Forms.Form_DOME_SENT_RESP_LOG.RichTextBox1.Text))
        Run(Sub()
                ' The main window's Dome box mirrors the dome status line.
                Assert.Equal(Status(), App.Form1.TextBoxDome.Text)
                App.Form1.CheckBoxDT.Checked = False
                Assert.False(Dome().CheckBoxTrack.Checked)
                Assert.False(Dome().TimerTrack.Enabled)
                ' Park: the dome menu's park position (000 North).
                Dome().ComboBoxDomePark.SelectedIndex = 0
                Dome().ParkDomeButton.PerformClick()
                Assert.Equal("Dome moving to park position 000° ", Status())
            End Sub)
        ' Parking at 000 brings the dome back to 0, which the dome test below starts from.
        Assert.True(WaitFor(Function() DomeAz() = 0, 8))
        ' Dome test (Settings tab 4): one 5 degree step CW.
        Run(Sub()
                ' Default Form_ControlP instance, tab 4, set to one CW step of 5 degrees with a
                ' wait of 1. The button reads "Stop" while the test runs.
                Dim p = PrinoLia.My.MyProject.Forms.Form_ControlP
                p.Show()
                p.TabControlP.SelectedIndex = 4
                p.NumDegs.Value = 5
                p.NumWait.Value = 1
                p.NumLoop.Value = 1
                p.DirCW.Checked = True
                p.ButtonDomeTest.PerformClick()
                Assert.Equal("Stop", p.ButtonDomeTest.Text)
            End Sub)
        ' The test has finished when the button reads "Start" again and the dome shows 0 + 5 = 5.
        Assert.True(WaitFor(Function() PrinoLia.My.MyProject.Forms.Form_ControlP.ButtonDomeTest.Text = "Start" AndAlso DomeAz() = 5, 8))
        Run(Sub() PrinoLia.My.MyProject.Forms.Form_ControlP.Hide())
        DisconnectNco()
    End Sub

    <Fact>
    Public Sub AgfSerialAndNetworkCommandsMovesAndDebugPort()
        Link("COM6", Net & ".3", 7777)
        Link("COM7", Net & ".3", 7778)
        ' The mount azimuth of 120.3 appears as 120° in the set-to-mount status.
        PointAt(40, 120.3)
        OpenDome(1)
        Run(Sub()
                Dim d = Dome()
                ' Selecting tab 1 makes CtlType 1.
                Assert.Equal(1, d.CtlType)
                d.ComboBoxAGF.SelectedIndex = d.ComboBoxAGF.Items.IndexOf("COM6")
                d.ComboBoxAGFdebugCom.SelectedIndex = d.ComboBoxAGFdebugCom.Items.IndexOf("COM7")
                d.ComboBoxAGFtimeout.SelectedIndex = 1
                ' "643" is the speed 6.43 deg/s that the timed-move durations below are computed
                ' from.
                d.MaskedTextBoxDegSec.Text = "643"
                d.ButtonAGFconnect.PerformClick()
                Assert.Equal("Disconnect", d.ButtonAGFconnect.Text)
                Assert.StartsWith("Connected COM6  (A) AGF dome controller 1.0", Status())
                ' Set position: slider, mount azimuth, calc.
                d.TrackBarDome.Value = 100
                ' Sets the controller to the slider value of 100, which is read back as "100.0".
                d.ButtonSetDomeAGF.PerformClick()
                d.GetDomePositionFromDomeControllerToolStripMenuItem.PerformClick()
                Assert.Equal("100.0", Status())
                d.ButtonGetAz.PerformClick()
                d.ButtonSetPosAGF.PerformClick()
                Assert.Equal("Dome position set to mount position of 120°", Status())
                d.ButtonDC.PerformClick()
                d.ButtonSetCalcAGF.PerformClick()
                Assert.Equal("Dome position set to calc position of 120°", Status())
                d.GetDomePositionFromDomeControllerToolStripMenuItem.PerformClick()
                Assert.Equal("120.0", Status())
                ' Timed move (encoder off): 5 degrees at 6.43 deg/s is one :Te move.
                d.ButtonAGFencoder.Checked = False
                d.TrackBarDome.Value = 125
                d.ButtonDomeGoto.PerformClick()
                ' Going from 120 to 125 is 5 degrees, and 5 / 6.43 = 0.7776 s, shown as 0.778.
                Assert.Equal("Moving dome 5° CW for 0.778 seconds to 125°", Status())
            End Sub)
        Assert.True(WaitFor(Function() Status().EndsWith(", complete"), 5))
        Run(Sub()
                Dim d = Dome()
                d.GetDomePositionFromDomeControllerToolStripMenuItem.PerformClick()
                Assert.Equal("125.0", Status())
                ' Longer than 2 s: :Mw# and the move timer's :Qw#.
                d.TrackBarDome.Value = 110
                d.ButtonDomeGoto.PerformClick()
                Assert.True(d.TimerMoveAGF.Enabled)
            End Sub)
        Assert.True(WaitFor(Function() Status().EndsWith(", complete"), 5))
        Run(Sub()
                Dim d = Dome()
                Assert.Equal("110", d.LabelDomeAz.Text)
                d.GetDomePositionFromDomeControllerToolStripMenuItem.PerformClick()
                ' A timed move is checked only to ±1.5 degrees, while LabelDomeAz shows the exact
                ' target.
                Assert.InRange(CDbl(Status()), 108.5, 111.5)
                ' Degree move (encoder on): :Re010#.
                d.ButtonSetDomeAGF.PerformClick()
                d.ButtonAGFencoder.Checked = True
                d.TrackBarDome.Value = 120
                d.ButtonDomeGoto.PerformClick()
                Assert.Equal("Moving dome 10° CW for 010 degrees to 120°", Status())
            End Sub)
        Assert.True(WaitFor(Function() Status().EndsWith(", complete"), 5))
        Run(Sub()
                Dim d = Dome()
                d.GetDomePositionFromDomeControllerToolStripMenuItem.PerformClick()
                Assert.Equal("120.0", Status())
                ' Jog CW, then a long move stopped by Stop.
                Mouse(d.ButtonMoveCW, True)
                Assert.Equal("Moving dome CW", Status())
            End Sub)
        Thread.Sleep(700)
        Run(Sub()
                Dim d = Dome()
                Mouse(d.ButtonMoveCW, False)
                Assert.Matches("^Move stopped [\d.]+° CW for [\d.]+ seconds$", Status())
                ' A 700 ms hold from 120 must leave the position slider between 123 and 127.
                Assert.InRange(d.TrackBarDomePos.Value, 123, 127)
                d.TrackBarDome.Value = 170
                d.ButtonDomeGoto.PerformClick()
                ' Stop right after Goto must end the move and turn the move timer off.
                d.ButtonDomeStop.PerformClick()
                Assert.StartsWith("Move stopped after ", Status())
                Assert.False(d.TimerMoveAGF.Enabled)
                ' Wheel bias, extended status, version, initialize, emulator.
                d.TextBoxDomeWheelBias.Text = "120"
                d.SetDomeWheelBias.PerformClick()
                Assert.Equal("Wheel bias set 120", Status())
                d.GetDomeWheelBias.PerformClick()
                Assert.Equal("Wheel bias 120", Status())
                d.AGFdomeEmulatorMode.PerformClick()
                Assert.True(d.AGFdomeEmulatorMode.Checked)
                d.GetAGFExtendedStatus.PerformClick()
                ' The extended status must reflect the wheel bias and emulator mode set just
                ' above.
                Assert.Matches("^Position [\d.]+, stopped, wheel bias 120, emulator on, debug off$", Status())
                ' Emulator mode is switched off again before the version and initialize checks.
                d.AGFdomeEmulatorMode.PerformClick()
                d.DomeControllerVersionToolStripMenuItem.PerformClick()
                Assert.Equal("AGF dome controller 1.0", Status())
                d.InitializeAGFDomeController.PerformClick()
                Assert.StartsWith("(A) AGF dome controller 1.0", d.DomeResponse)
                ' Com diagnostics: emulator on and a :V# poll, first after 250 ms.
                d.StartComDiag.PerformClick()
                Assert.True(d.AGFdomeEmulatorMode.Checked)
            End Sub)
        ' The poll interval changes to 5000 after the first poll, and DomeResponse then holds the
        ' version reply.
        Assert.True(WaitFor(Function() Dome().TimerAGFdiag.Interval = 5000, 3))
        Run(Sub()
                Dim d = Dome()
                Assert.Equal("AGF dome controller 1.0", d.DomeResponse)
                ' A second click ends diagnostics and turns emulator mode off again.
                d.StartComDiag.PerformClick()
                Assert.False(d.AGFdomeEmulatorMode.Checked)
                ' Controller debug: its lines come on the second port.
                d.DebugAGF.PerformClick()
                Assert.True(d.SerialPortAGFdebug.IsOpen)
                d.GetDomeWheelBias.PerformClick()
            End Sub)
        ' With debug on, the wheel bias request brings a debug line into the status, which ends
        ' with " | ".
        Assert.True(WaitFor(Function() Status().Contains(":A# -> Wheel bias 120, ") AndAlso Status().EndsWith(" | "), 5), Run(Function() Status()))
        Run(Sub()
                Dim d = Dome()
                d.DebugAGF.PerformClick()
                ' Debug off closes the second port before the serial disconnect.
                Assert.False(d.SerialPortAGFdebug.IsOpen)
                d.ButtonAGFconnect.PerformClick()
                Assert.Equal("Disconnected COM6", Status())
                ' Network: set the IP, connect, version, web page.
                d.AGFip.Text = Net & ".3"
                ' This item takes the address from AGFip, and the "Network" choice below connects
                ' to it.
                d.ToolStripMenuItem2.PerformClick()
                Assert.Equal("AGF Dome Controller IP address set to " & Net & ".3", Status())
                d.ComboBoxAGF.SelectedIndex = d.ComboBoxAGF.Items.IndexOf("Network")
                d.ButtonAGFconnect.PerformClick()
                Assert.StartsWith("Connected Network (A) AGF dome controller 1.0", Status())
                d.GetDomePositionFromDomeControllerToolStripMenuItem.PerformClick()
                Assert.Matches("^[\d.]+$", Status())
                d.InternalWebToolStripMenuItem.Checked = True
                d.DomeControllerWebPageToolStripMenuItem1.PerformClick()
                Assert.Equal("Show web page http://" & Net & ".3", Status())
                PrinoLia.My.MyProject.Forms.Form_Web.Hide()
                d.ButtonAGFconnect.PerformClick()
                Assert.Equal("Disconnected Network", Status())
                ' Leaves tab 0 selected again.
                d.TabControl1.SelectedIndex = 0
            End Sub)
    End Sub

    <Fact>
    Public Sub DomesFileJobsLogAndStatusText()
        Dim hostLog = IO.Path.GetTempFileName()
        Environment.SetEnvironmentVariable("HOST_STANDIN_LOG", hostLog)
        OpenDome(0)
        Run(Sub()
                Dim d = Dome()
                Dim file = App.Form1.DomeFilename
                d.DomesFilenameToolStripMenuItem.PerformClick()
                Assert.Equal(file, Status())
                Assert.EndsWith("VelreFen Domes.txt", file)
                d.DomeConfigurationSettingsToolStripMenuItem.PerformClick()
                ' The selected item's first two comma fields lead the status. For example, an item
                ' "A,3.5,..." gives "A,  3.5m,  ".
                Dim f = Split(d.ComboBoxDomes.SelectedItem, ",")
                Assert.StartsWith(f(0) & ",  " & f(1) & "m,  ", Status())
                d.EditObservatoriesDomesFileToolStripMenuItem.PerformClick()
                Assert.Equal("Open Domes File to apply edited changes", Status())
                d.OpenObservatoriesDomeFileLocationToolStripMenuItem.PerformClick()
                ' After clearing, Reload must refill the list with exactly one item.
                d.ComboBoxDomes.Items.Clear()
                d.ReloadCurrentObservatoryDomeFileToolStripMenuItem.PerformClick()
                Assert.Equal(1, d.ComboBoxDomes.Items.Count)
                ' Status line full text.
                d.StatusLabel.Text = "a status line"
                d.StatusLineFullTextToolStripMenuItem.PerformClick()
                Assert.Equal("a status line", PrinoLia.My.MyProject.Forms.Form_DomeHelp.TextBox1.Text)
                PrinoLia.My.MyProject.Forms.Form_DomeHelp.Hide()
            End Sub)
        ' Notepad and Explorer (host stand-ins) were asked to open the file and its folder.
        Dim dir = Run(Function() IO.Path.GetDirectoryName(App.Form1.DomeFilename))
        Assert.True(SpinWait.SpinUntil(Function() IO.File.ReadAllLines(hostLog).Length = 2, 5000))
        Dim lines = IO.File.ReadAllLines(hostLog)
        Assert.Contains(Run(Function() App.Form1.DomeFilename), lines(0) & lines(1))
        ' The folder line carries "/e, " before the directory.
        Assert.Contains("opened: /e, " & dir, lines(0) & lines(1))
    End Sub

    <Fact>
    Public Sub DsrSwitchBoxLinesTrackAndMeridianDelay()
        ' The switch box's modem lines come from the pty shim's file (TIOCM bits).
        Dim lines = IO.Path.GetTempFileName()
        Environment.SetEnvironmentVariable("PTYSHIM_LINES", lines)
        Const DSR = &H100, CTS = &H20
        ' The run starts with CTS alone, which must read back as DSR False.
        IO.File.WriteAllText(lines, CStr(CTS))
        Link("COM10", Net & ".3", 7778)
        PointAt(40, 30.3)
        OpenDome(0)
        ConnectNcoAtHome()
        Run(Sub()
                Dim d = Dome()
                ' The status check further down expects azimuth 30, from the mount pointed at
                ' 30.3.
                d.NumericUpDownTrack.Value = 5
                d.ComboboxAGFdsrCom.SelectedIndex = d.ComboboxAGFdsrCom.Items.IndexOf("COM10")
                d.ConnectDSRport.Checked = True
                Assert.Equal("DSR port opened COM10", Status())
                Assert.True(d.TimerDSR.Enabled)
            End Sub)
        Assert.True(WaitFor(Function() Dome().LabelDsr.Text = "= False", 3))
        ' DSR with CTS turns dome tracking on.
        IO.File.WriteAllText(lines, CStr(DSR Or CTS))
        Assert.True(WaitFor(Function() Dome().CheckBoxTrack.Checked, 3))
        Assert.True(Run(Function() Status().StartsWith("Dome tracking enabled, dome azimuth 30 degrees > DSR = True")))
        ' DSR without CTS sets a meridian delay of 1, West.
        IO.File.WriteAllText(lines, CStr(DSR))
        Assert.True(WaitFor(Function() Dome().NumericUpDownMD.Value = 1, 3))
        Assert.True(Run(Function() Status() = "Meridian delay West 1 hour"))
        ' CTS alone turns tracking off and the delay back to 0.
        IO.File.WriteAllText(lines, CStr(CTS))
        Assert.True(WaitFor(Function() Not Dome().CheckBoxTrack.Checked AndAlso Dome().NumericUpDownMD.Value = 0, 3))
        Run(Sub()
                Dome().ConnectDSRport.Checked = False
                ' Unchecking ConnectDSRport closes SerialPort3.
                Assert.False(Dome().SerialPort3.IsOpen)
            End Sub)
        DisconnectNco()
    End Sub

    <Fact>
    Public Sub AutoDomeTrackAtStartupConnectsMountAndNcoDomeAndTracks()
        ' The mount azimuth of 40.3 gives the calc "040" awaited below.
        PointAt(40, 40.3)
        OpenDome(0)
        Run(Sub()
                Dim f = App.Form1
                Dome().NumericUpDownTrack.Value = 1
                Dome().ToolStripTextBoxIP.Text = Net & ".2"
                Dome().UseIPAddressBelowForDomeControllerToolStripMenuItem.PerformClick()
                ' The dome is left unconnected and the mount is disconnected just below, so auto
                ' tracking has to connect both itself. The two socket checks after the wait
                ' confirm it did.
                If Dome().SocketIsOpen Then Dome().ButtonDomeConnect.PerformClick()
                f.ButtonConnect.PerformClick()
                Assert.False(f.SocketIsOpen)
                f.AutoDomeTrackStartup.PerformClick()
                Assert.True(f.AutoDomeTrackStartup.Checked)
                ' As at a start with the setting on (Form1_Load enables the timer).
                Ctl(Of System.Windows.Forms.Timer)(f, "TimerAutoDomeTrack").Enabled = True
            End Sub)
        ' Up to 15 for auto tracking to connect and check CheckBoxTrack. On failure the message
        ' holds the main status.
        Assert.True(WaitFor(Function() Dome().CheckBoxTrack.Checked, 15), Run(Function() App.Form1.StatusLabel.Text))
        ' The first tracking tick turns the dome to the calc (the AGF tab's "Set to calc Az"
        ' that AutoDomeTrack also clicks is hidden on the NCO tab, so that click does nothing).
        Assert.True(WaitFor(Function() Dome().TrackBarDome.Value = 40 AndAlso Dome().LabelCalc.Text = "040", 10))
        Run(Sub()
                Dim f = App.Form1
                Assert.True(f.SocketIsOpen)
                Assert.True(Dome().SocketIsOpen)
                Assert.True(f.CheckBoxDT.Checked)
                ' Tracking and the startup setting are both turned off, so later facts do not
                ' start tracking.
                f.CheckBoxDT.Checked = False
                f.AutoDomeTrackStartup.PerformClick()
                Assert.False(f.AutoDomeTrackStartup.Checked)
            End Sub)
        DisconnectNco()
    End Sub

    <Fact>
    Public Sub ShowComPortsKeepsTheDomePortChoices()
        OpenDome(1)
        Run(Sub()
                Dim d = Dome()
                ' Both dome port choices are set first, and the Show COM ports click on Settings
                ' tab 1 must leave them as they were.
                d.ComboBoxAGF.SelectedIndex = d.ComboBoxAGF.Items.IndexOf("Network")
                d.ComboboxAGFdsrCom.SelectedIndex = d.ComboboxAGFdsrCom.Items.IndexOf("None")
                Dim p = PrinoLia.My.MyProject.Forms.Form_ControlP
                p.Show()
                p.TabControlP.SelectedIndex = 1
                p.ButtonShowCOMports.PerformClick()
                PrinoLia.My.MyProject.Forms.Form_COM_PORTS.Hide()
                p.Hide()
                Assert.Equal("Network", d.ComboBoxAGF.Text)
                Assert.Equal("None", d.ComboboxAGFdsrCom.Text)
                ' Leaves tab 0 selected again.
                d.TabControl1.SelectedIndex = 0
            End Sub)
    End Sub

End Class
