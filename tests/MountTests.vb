Imports System.Reflection
Imports System.Threading
Imports PrinoLia.My.MyProject

' The mount jobs through the program's own windows against the stand-in mount over "Network"
' (JOBS.md 1-4, 10, 11, 18, 22-28, 32), and the reply reading they rest on (GetScopePos).

Public Class MountTests
    Inherits FromStart

    ''' <summary>
    ''' The one shared MountModel instance: tests read its axis rates, positions and targets to see
    ''' what the program's commands did, and some assign its fields (TrackCode, TargetRa,
    ''' ClockOffset) to set up or undo state. Because every test shares it, tests that change rates
    ''' or tracking set them back at the end, for example to 12x and sidereal.
    ''' </summary>
    Shared ReadOnly Model As MountModel = MountModel.Instance

    ''' <summary>Connects Form1 to the stand-in over "Network" (ConnectMount), error boxes off.</summary>
    Shared Sub Connect()
        ' ConnectMount runs first. The button reading "Disconnect" afterwards is the check that
        ' the link really opened.
        ConnectMount()
        Run(Sub()
                ' Error message boxes are switched off before any command can fail, so failures
                ' such as timeouts can be checked through the status-line text instead.
                Forms.Form_ControlP.CheckBoxErrorMsgBox.Checked = False
                Assert.Equal("Disconnect", Ctl(Of Button)(App.Form1, "ButtonConnect").Text)
            End Sub)
    End Sub

    ''' <summary>What a mouse press or release on a control raises.</summary>
    Shared Sub Mouse(target As Object, method As String, Optional buttons As MouseButtons = MouseButtons.Left)
        ' PerformClick raises only Click, but held moves start on a press and stop on a release.
        ' So the non-public OnMouseDown or OnMouseUp is looked up by name and invoked directly.
        Dim m = target.GetType().GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic)
        ' The event carries the chosen button, one click, a point (5, 5) inside the control and no
        ' wheel delta.
        m.Invoke(target, {New MouseEventArgs(buttons, 1, 5, 5, 0)})
    End Sub

    ''' <summary>Waits for the stand-in to act on a command sent without a reply.</summary>
    Shared Sub Eventually(condition As Func(Of Boolean), message As String)
        ' Polls every 20 ms for up to three seconds. The condition is tested once more after the
        ' loop, so one that turns true right at the deadline still passes, and a failure reports
        ' the given message.
        Dim until = Date.Now.AddSeconds(3)
        While Not condition() And Date.Now < until
            Thread.Sleep(20)
        End While
        Assert.True(condition(), message)
    End Sub

    ''' <summary>
    ''' The text of Form1's status label, where the program reports results and failures such as
    ''' "Timeout 3 sec. getting test".
    ''' </summary>
    Shared ReadOnly Property Status As String
        Get
            Return Ctl(Of ToolStripStatusLabel)(App.Form1, "StatusLabel").Text
        End Get
    End Property

    ''' <summary>GetScopePos.SendReceiveAP, reset first as the program's callers do; returns the reply it leaves in Resp.</summary>
    Shared Function Send(command As String, waitResp As Boolean, respLen As Integer) As String
        ' Clearing Resp and setting RespGood first means a command that is not read, or not
        ' answered, returns "" instead of the previous command's reply; the ":RT2#" check below
        ' relies on this.
        PrinoLia.GetScopePos.RespGood = True
        PrinoLia.GetScopePos.Resp = ""
        ' "test" is the name the program puts into its timeout message. With waitResp True,
        ' respLen 0 reads up to "#" and respLen 1 reads a single character, as the reply tests
        ' below show.
        PrinoLia.GetScopePos.SendReceiveAP(command, "test", waitResp, respLen)
        Return PrinoLia.GetScopePos.Resp
    End Function

    ''' <summary>
    ''' Lets tests see, after Send, whether the last exchange failed; a timeout leaves it False.
    ''' </summary>
    Shared ReadOnly Property RespGood As Boolean
        Get
            Return PrinoLia.GetScopePos.RespGood
        End Get
    End Property

    ''' <summary>
    ''' Connects, then disconnects and connects again so that the log holds only the start-up
    ''' exchange. The second connect can then be checked against a known tracking code.
    ''' </summary>
    <Fact>
    Public Sub ConnectSendsStartUpCommandsAndReadsVersionAndStatus()
        Connect()
        Run(Sub()
                Dim f = App.Form1
                ' Disconnecting turns the button back to "Connect" and disables the controls
                ' group. TrackCode 0 is then planted in the model so that the status word read on
                ' reconnect must select Lunar.
                Ctl(Of Button)(f, "ButtonConnect").PerformClick()
                Assert.Equal("Connect", Ctl(Of Button)(f, "ButtonConnect").Text)
                Assert.False(Ctl(Of GroupBox)(f, "GroupBox1").Enabled)
                Model.TrackCode = 0
                Forms.Form_SENT_RESP_LOG.RichTextBox1.Text = ""
            End Sub)
        Connect()
        Run(Sub()
                Dim log = Forms.Form_SENT_RESP_LOG.RichTextBox1.Text
                ' Only presence is checked, not order: the start-up commands and the "V2#" version
                ' reply.
                For Each c In {"Sent > #", "Sent > :U#", "Sent > :V#", "Sent > :GOS#", "Resp < V2#"}
                    Assert.Contains(c, log)
                Next
                ' The version from the reply, the controller type and the status word read at
                ' start-up all appear in one status line.
                Assert.Equal("Servo controller version V2 CP3 GOS", Status)
                ' The status word's tracking field sets the radio buttons.
                Assert.True(Ctl(Of RadioButton)(App.Form1, "RadioButtonLunar").Checked)
                Assert.True(Ctl(Of GroupBox)(App.Form1, "GroupBox1").Enabled)
            End Sub)
        ' Tracking goes back to sidereal so later tests do not start in lunar mode.
        Run(Sub() Ctl(Of RadioButton)(App.Form1, "RadioButtonSideral").PerformClick())
    End Sub

    <Fact>
    Public Sub HeldMovesTurnTheMountAndCountTheTime()
        Connect()
        Dim dec0 As Double = Model.Dec
        Run(Sub()
                ' Clearing the counters first lets the north count below be checked from zero; 64x
                ' sets the held-move speed.
                Click(Ctl(Of Label)(App.Form1, "LabelClearSlew"))
                Click(Ctl(Of Label)(App.Form1, "LabelSlewRate64"))
                Mouse(Ctl(Of Button)(App.Form1, "ButtonN"), "OnMouseDown")
            End Sub)
        ' Axis 1 is Dec: a positive rate means north. The half-second hold before release sets the
        ' distance checked below.
        Eventually(Function() Model.AxisRate(1) > 0, "not moving north")
        Thread.Sleep(500)
        Run(Sub() Mouse(Ctl(Of Button)(App.Form1, "ButtonN"), "OnMouseUp"))
        Eventually(Function() Model.AxisRate(1) = 0, "north move did not stop")
        ' 64x sidereal for about half a second: some 0.13 degrees north.
        Assert.InRange(Model.Dec - dec0, 0.08, 0.3)
        Run(Sub()
                Dim count = Ctl(Of TextBox)(App.Form1, "TextBoxNScount").Text
                Assert.EndsWith(" N", count)
                ' The count is the held time in milliseconds, about 500 here. The 400 to 1500
                ' range allows for timer and thread delays around the press and release.
                Assert.InRange(CInt(count.Split(" "c)(0)), 400, 1500)
                ' Reversed: the north button moves south and counts down.
                Ctl(Of CheckBox)(App.Form1, "CheckBoxFlipNS").Checked = True
                Mouse(Ctl(Of Button)(App.Form1, "ButtonN"), "OnMouseDown")
            End Sub)
        ' With CheckBoxFlipNS ticked the same north button must drive axis 1 negative. The box is
        ' unticked again before the west move.
        Eventually(Function() Model.AxisRate(1) < 0, "reversed north does not move south")
        Run(Sub()
                Mouse(Ctl(Of Button)(App.Form1, "ButtonN"), "OnMouseUp")
                Ctl(Of CheckBox)(App.Form1, "CheckBoxFlipNS").Checked = False
                Mouse(Ctl(Of Button)(App.Form1, "ButtonW"), "OnMouseDown")
            End Sub)
        ' Axis 0 is RA: west drives it negative, east positive.
        Eventually(Function() Model.AxisRate(0) < 0, "not moving west")
        Thread.Sleep(100)
        Run(Sub()
                Mouse(Ctl(Of Button)(App.Form1, "ButtonW"), "OnMouseUp")
                Assert.EndsWith(" W", Ctl(Of TextBox)(App.Form1, "TextBoxEWcount").Text)
                ' One click on LabelClearSlew resets both the N/S and the E/W counters to "0".
                Click(Ctl(Of Label)(App.Form1, "LabelClearSlew"))
                Assert.Equal("0", Ctl(Of TextBox)(App.Form1, "TextBoxNScount").Text)
                Assert.Equal("0", Ctl(Of TextBox)(App.Form1, "TextBoxEWcount").Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub TimedMoveStopsOnItsOwnAndCountsItsLength()
        Connect()
        ' The starting RA is kept for the distance check after the move. Adding 24 before Mod 24
        ' handles a wrap past 0h: for example ra0 23.98 and Ra 0.05 give 0.07 h, or 1.05 degrees.
        Dim ra0 As Double = Model.Ra
        Run(Sub()
                Click(Ctl(Of Label)(App.Form1, "LabelSlewRate600"))
                Click(Ctl(Of Label)(App.Form1, "LabelClearSlew"))
                ' In timed mode a single Click, not a held press, starts the move, and the program
                ' must end it after NumericUpDownSlew milliseconds (400 here).
                Ctl(Of CheckBox)(App.Form1, "CheckBoxSlewTime").Checked = True
                Ctl(Of NumericUpDown)(App.Form1, "NumericUpDownSlew").Value = 400
                Ctl(Of Button)(App.Form1, "ButtonE").PerformClick()
            End Sub)
        Eventually(Function() Model.AxisRate(0) > 0, "not moving east")
        ' Up to five seconds is allowed for the program to stop the move by itself.
        Assert.True(WaitFor(Function() Model.AxisRate(0) = 0, 5), "the timed move did not stop")
        Run(Sub()
                ' A timed move counts exactly the set time, not the measured time, so the text is
                ' exactly "400 E".
                Assert.Equal("400 E", Ctl(Of TextBox)(App.Form1, "TextBoxEWcount").Text)
                Ctl(Of CheckBox)(App.Form1, "CheckBoxSlewTime").Checked = False
            End Sub)
        ' 600x sidereal for 0.4 s: about 1 degree (0.067 h) east.
        Assert.InRange(((Model.Ra - ra0 + 24) Mod 24) * 15, 0.7, 1.4)
    End Sub

    <Fact>
    Public Sub RateButtonsSetTheMountsRatesAndStopHaltsIt()
        Connect()
        Dim f = App.Form1
        ' Each tuple holds the label to click, the rate the model should end up with, and whether
        ' that rate is a guide rate. The first three set GuideRate with UseGuideRate True; the
        ' last three set CentreRate with UseGuideRate False.
        For Each r In {("LabelSlewRate25", 0.25, True), ("LabelSlewRate50", 0.5, True), ("LabelSlewRate10", 1.0, True),
                       ("LabelSlewRate12", 12.0, False), ("LabelSlewRate64", 64.0, False), ("LabelSlewRate600", 600.0, False)}
            Run(Sub() Click(Ctl(Of Label)(f, r.Item1)))
            ' If picks which model rate to compare with the expected one; the label name serves as
            ' the failure message.
            Eventually(Function() Model.UseGuideRate = r.Item3 And If(r.Item3, Model.GuideRate, Model.CentreRate) = r.Item2, r.Item1)
        Next
        ' The last button clicked was 600x, so its message is the one left on the status line.
        Assert.Equal("Button rate set to 600x", Run(Function() Status))
        ' CP3 variable rates (the version reply "V2#" enables them).
        Run(Sub()
                ' Each variable rate is typed into its NumericUpDown first, then sent by clicking
                ' the matching label.
                Ctl(Of NumericUpDown)(f, "NumericUpDownRateC").Value = 100
                Click(Ctl(Of Label)(f, "LabelCenterRateVar"))
                Ctl(Of NumericUpDown)(f, "NumericUpDownRate").Value = 800
                Click(Ctl(Of Label)(f, "LabelSlewRateVar"))
            End Sub)
        Eventually(Function() Model.CentreRate = 100 And Model.SlewRate = 800, "variable rates")
        ' Set Slew Rate context menu.
        For Each r In {(0, 600.0), (1, 900.0), (2, 1200.0)}
            Run(Sub()
                    Ctl(Of ToolStripComboBox)(f, "ToolStripComboBox1").SelectedIndex = r.Item1
                    Ctl(Of ToolStripMenuItem)(f, "ButtonSetSlewRateContext").PerformClick()
                End Sub)
            Eventually(Function() Model.SlewRate = r.Item2, "slew rate " & r.Item2)
        Next
        ' The last index chosen, 2, leaves its message on the status line.
        Assert.Equal("Slew rate set to 1200x", Run(Function() Status))
        ' Stop ends held moves on both axes.
        Run(Sub()
                ' Holding east and south together puts both axes in motion, so the Stop check
                ' covers both.
                Mouse(Ctl(Of Button)(f, "ButtonE"), "OnMouseDown")
                Mouse(Ctl(Of Button)(f, "ButtonS"), "OnMouseDown")
            End Sub)
        Eventually(Function() Model.AxisRate(0) > 0 And Model.AxisRate(1) < 0, "not moving")
        Run(Sub() Ctl(Of Button)(f, "ButtonSlewStop").PerformClick())
        Eventually(Function() Model.AxisRate(0) = 0 And Model.AxisRate(1) = 0, "Stop did not stop")
        ' The button rate is put back to 12x for the tests that follow.
        Run(Sub() Click(Ctl(Of Label)(f, "LabelSlewRate12")))
    End Sub

    <Fact>
    Public Sub TrackingButtonsSetTheMountsTrackingRate()
        Connect()
        ' Model tracking codes expected for each radio button: Lunar 0, Solar 1, Stop 9, Sidereal
        ' 2. Sidereal comes last so tracking is left at the sidereal rate.
        For Each r In {("RadioButtonLunar", 0), ("RadioButtonSolar", 1), ("RadioButtonStop", 9), ("RadioButtonSideral", 2)}
            Run(Sub() Ctl(Of RadioButton)(App.Form1, r.Item1).PerformClick())
            Eventually(Function() Model.TrackCode = r.Item2, r.Item1)
        Next
        Assert.Equal("Sidereal tracking rate", Run(Function() Status))
    End Sub

    <Fact>
    Public Sub AltAzWindowGetsAndSlewsAndParksAtPositions()
        Connect()
        Dim az As Integer
        Run(Sub()
                Dim w = Forms.Form_AZ_EL
                Ctl(Of Button)(App.Form1, "ButtonALTAZ").PerformClick()
                w.ButtonGetRD.PerformClick()
                ' The window shows whole degrees, so the model's altitude is truncated before
                ' comparing. Substring(1) skips the label's first character before matching the
                ' two-digit degrees and "° ".
                Dim alt As Integer = CInt(Math.Truncate(Model.Altitude))
                Assert.Equal(alt, CInt(w.ALd.Value))
                Assert.StartsWith(Format(alt, "00") & "° ", w.LabelAlt.Text.Substring(1))
                Assert.Equal(CInt(Math.Truncate(Model.Azimuth)), CInt(w.AZd.Value))
                Assert.Contains("Meridian", w.LabelMer.Text)
                ' Slew a few degrees away; the mount's own :GA#/:GZ# then report the target.
                az = CInt(w.AZd.Value) + 3
                w.ALplus.Checked = True
                w.ALd.Value = alt + 3 : w.ALm.Value = 10 : w.ALs.Value = 0
                w.AZd.Value = az : w.AZm.Value = 20 : w.AZs.Value = 0
                w.ButtonGotoRD.PerformClick()
                Assert.Equal("Successful.", w.ToolStripStatusLabel.Text)
                Assert.Equal("Goto Alt/Az successful", Status)
            End Sub)
        ' A slew may take up to 30 seconds. On failure the message dumps the model's position,
        ' target, rates and tracking code.
        Assert.True(WaitFor(Function() Not Model.Slewing, 30), "slew did not end " & Model.Ra & " " & Model.Dec & " " & Model.TargetRa & " " & Model.TargetDec & " " & Model.SlewRate & " " & Model.AxisRate(0) & " " & Model.AxisRate(1) & " " & Model.TrackCode)
        Run(Sub()
                Dim w = Forms.Form_AZ_EL
                w.ButtonGetRD.PerformClick()
                Assert.Equal(az, CInt(w.AZd.Value))
                ' After the slew the minutes are checked to within 2 arcminutes of 20 and 10,
                ' leaving room for the mount's own settling.
                Assert.InRange(CInt(w.AZm.Value), 18, 22)
                Assert.InRange(CInt(w.ALm.Value), 8, 12)
                ' Park 4 is the Alt/Az window's target; set, used, cleared.
                w.ALd.Value = 20 : w.ALm.Value = 0 : w.ALs.Value = 0 : w.AZs.Value = 0
                w.ButtonSetPark4.PerformClick()
                ' The menu item shows the stored park. For example, az 123 with 20 minutes gives
                ' "Azimuth 123*20:00", and altitude is always signed here as "+20*00:00".
                Assert.Equal("Position 4" & vbCrLf & "Altitude +20*00:00" & vbCrLf & "Azimuth " & Format(az, "000") & "*" & Format(w.AZm.Value, "00") & ":00", App.Form1.Position4ToolStripMenuItem.Text)
                App.Form1.Position4ToolStripMenuItem.PerformClick()
                Assert.StartsWith("Goto Park 4 successful", Status)
                Assert.True(Model.Slewing)
                Assert.Equal(20.0, Model.TargetAlt)
                ' The model's target azimuth is decimal degrees: az plus minutes / 60, compared to
                ' 6 decimal places.
                Assert.Equal(az + CInt(w.AZm.Value) / 60.0, Model.TargetAz, 6)
                ' The park slew is stopped before Park 4 is cleared. After clearing, the same menu
                ' item must refuse with a message instead of slewing.
                w.ButtonStop.PerformClick()
                w.ButtonClearPark4.PerformClick()
                App.Form1.Position4ToolStripMenuItem.PerformClick()
                Assert.Equal("Park position 4 has not been set", Status)
                ' Parks 1-3: fixed Alt/Az, Park 3 at the mount's latitude due north.
                For Each p In {("Position1ToolStripMenuItem", 0.0, 360 - 1 / 3600.0), ("Position2ToolStripMenuItem", 0.0, 90.0), ("Position3ToolStripMenuItem", Model.Latitude, 0.0)}
                    Ctl(Of ToolStripMenuItem)(App.Form1, p.Item1).PerformClick()
                    Assert.Contains(" successful", Status)
                    Assert.Equal(p.Item2, Model.TargetAlt)
                    Assert.Equal(p.Item3, Model.TargetAz, 6)
                    Assert.True(Model.Slewing)
                Next
                ' The last park slew is stopped so the mount is idle for the next test.
                Ctl(Of Button)(App.Form1, "ButtonSlewStop").PerformClick()
                w.ButtonClose.PerformClick()
            End Sub)
    End Sub

    <Fact>
    Public Sub ReCalibrateShowsTheMountsReply()
        Connect()
        Run(Sub()
                App.Form1.AP_Command("MountOperatingStatus")
                Ctl(Of ToolStripMenuItem)(App.Form1, "SyncToolStripMenuItem").PerformClick()
                Dim w = Forms.Form_SYNC
                ' Re-Cal syncs to the current target, so the target is set straight in the model.
                ' 3.5 h shows as 03:30:00.0, and the status pads the echoed command to 32
                ' characters before "# (Re-Cal)".
                Model.TargetRa = 3.5 : Model.TargetDec = 20
                w.ButtonReCal.PerformClick()
                Assert.Equal("Synced 03:30:00.0 +20*00:00".PadRight(32) & "# (Re-Cal)", w.ToolStripStatusLabel1.Text)
                ' After the sync the model's RA matches the target to 2 decimal places.
                Assert.Equal(3.5, Model.Ra, 2)
                w.ButtonClose.PerformClick()
            End Sub)
    End Sub

    <Fact>
    Public Sub MeridianWindowSetsGetsAndClearsTheDelay()
        Connect()
        Run(Sub()
                Ctl(Of ToolStripMenuItem)(App.Form1, "MeridianOffsetButton").PerformClick()
                Dim w = Forms.Form_Meridian
                w.MerWest.Checked = True
                ' West with 1 h 30 min 0 s and MDss 5 must give a delay of -(1.5 h + 0.5 s), so
                ' MDss carries tenths of a second and west is negative.
                w.MDh.Value = 1 : w.MDm.Value = 30 : w.MDs.Value = 0 : w.MDss.Value = 5
                w.ButtonSetMD.PerformClick()
                Assert.Equal("Successful.", w.ToolStripStatusLabel.Text)
                Assert.Equal(-(1.5 + 0.5 / 3600), Model.MeridianDelay, 6)
                ' The boxes are zeroed and the side flipped to east, so only a real Get can bring
                ' back 1:30:00.5 west.
                w.MDh.Value = 0 : w.MDm.Value = 0 : w.MDss.Value = 0 : w.MerEast.Checked = True
                w.ButtonGetMD.PerformClick()
                Assert.Equal("-01:30:00.5#", w.ToolStripStatusLabel.Text)
                Assert.True(w.MerWest.Checked)
                Assert.Equal(1D, w.MDh.Value) : Assert.Equal(30D, w.MDm.Value) : Assert.Equal(5D, w.MDss.Value)
                w.ButtonClear.PerformClick()
                Assert.Equal("Clear successful.", w.ToolStripStatusLabel.Text)
                ' Clear sets the model's delay back to exactly zero.
                Assert.Equal(0.0, Model.MeridianDelay)
                w.ButtonClose.PerformClick()
            End Sub)
    End Sub

    <Fact>
    Public Sub DateTimeWindowSetsAndGetsTheMountsClock()
        Connect()
        Run(Sub()
                Ctl(Of ToolStripMenuItem)(App.Form1, "SettingsMenu").PerformClick()
                ' Tab 3 of the settings window holds the button that opens the date and time
                ' window.
                Forms.Form_ControlP.TabControlP.SelectedIndex = 3
                Forms.Form_ControlP.ButtonDateTime.PerformClick()
                Dim w = Forms.Form_DATE_TIME
                ' The year box takes two digits: 24 here is 2024 in the model's clock.
                w.DateMonth.Value = 3 : w.DateDay.Value = 7 : w.DateYear.Value = 24
                w.ButtonSetDate.PerformClick()
                Assert.Equal("Successful.", w.ToolStripStatusLabel1.Text)
                w.TimeHour.Value = 21 : w.TimeMinute.Value = 5 : w.TimeSecond.Value = 9
                w.ButtonSetTime.PerformClick()
                Assert.Equal("Successful.", w.ToolStripStatusLabel1.Text)
                ' The model clock is allowed three seconds of drift between setting and checking.
                Assert.Equal(New Date(2024, 3, 7, 21, 5, 9), Model.LocalTime(), TimeSpan.FromSeconds(3))
                ' Loading the current date and time into the boxes first means the Get buttons
                ' must overwrite them with the mount's 03/07/24 and 21:05.
                w.ButtonCurDateTime.PerformClick()
                w.ButtonGetDate.PerformClick()
                Assert.Equal("Date from mount 03/07/24#", w.ToolStripStatusLabel1.Text)
                Assert.Equal({3D, 7D, 24D}, {w.DateMonth.Value, w.DateDay.Value, w.DateYear.Value})
                w.ButtonGetTime.PerformClick()
                Assert.StartsWith("Time from mount 21:05:", w.ToolStripStatusLabel1.Text)
                Assert.Equal({21D, 5D}, {w.TimeHour.Value, w.TimeMinute.Value})
                ' The model's clock offset is reset so the set date and time do not carry over to
                ' other tests.
                Model.ClockOffset = TimeSpan.Zero
                w.ButtonClose.PerformClick()
                Forms.Form_ControlP.Hide()
            End Sub)
    End Sub

    <Fact>
    Public Sub DiagnosticsOscillatesAnAxisUntilStopped()
        Connect()
        Run(Sub()
                Ctl(Of ToolStripMenuItem)(App.Form1, "DiagnosticsToolStripMenuItem").PerformClick()
                Dim w = Forms.Form_DIAGS
                ' With these run and delay values the axis must reverse within the three-second
                ' sampling window below.
                w.NumericUpDownRun.Value = 300
                w.NumericUpDownDelay.Value = 100
                w.ButtonRA.PerformClick()
                Assert.Equal("Stop RA", w.ButtonRA.Text)
            End Sub)
        ' The sign of the RA axis rate is sampled every 50 ms for up to three seconds. Sampling
        ' stops once both +1 and -1 have been seen; a stationary zero is not recorded.
        Dim dirs As New HashSet(Of Integer)
        Dim until = Date.Now.AddSeconds(3)
        While Date.Now < until And dirs.Count < 2
            Dim r = Run(Function() Math.Sign(Model.AxisRate(0)))
            If r <> 0 Then dirs.Add(r)
            Thread.Sleep(50)
        End While
        Assert.Equal(2, dirs.Count) 'east and west in turn
        Run(Sub()
                Dim w = Forms.Form_DIAGS
                w.ButtonRA.PerformClick()
                Assert.Equal("Start RA", w.ButtonRA.Text)
                w.ButtonClose.PerformClick()
            End Sub)
        ' Closing the window after "Stop RA" must leave the RA axis still.
        Eventually(Function() Model.AxisRate(0) = 0, "RA still moving")
    End Sub

    <Fact>
    Public Sub QueryTabAndStatusWordShowTheMountsAnswers()
        Connect()
        Run(Sub()
                Ctl(Of ToolStripMenuItem)(App.Form1, "SettingsMenu").PerformClick()
                Dim c = Forms.Form_ControlP
                c.TabControlP.SelectedIndex = 3
                ' AllOn ticks every query box, so one Query fills each answer box checked below.
                c.ButtonAllOn.PerformClick()
                c.ButtonQuery.PerformClick()
                Assert.Equal("V2#", c.TextBoxFW.Text)
                Assert.Equal("+45*00:00#", c.TextBoxLAT.Text)
                ' Replace turns the string into "+000*00:00#": a longitude of zero must be shown
                ' with a plus sign.
                Assert.Equal("-000*00:00#".Replace("-", "+"), c.TextBoxLON.Text)
                Assert.Equal(If(Model.PierWest, "West#", "East#"), c.TextBoxSP.Text)
                Assert.Matches("^\d\d:\d\d:\d\d\.\d#$", c.TextBoxRA.Text)
                Assert.Matches("^[+-]\d\d\*\d\d:\d\d#$", c.TextBoxDEC.Text)
                Assert.Matches("^[+-]\d\d\d\*\d\d:\d\d#$", c.TextBoxAZ.Text)
                Assert.Contains("Meridian", c.TextBoxMerDist.Text)
                Assert.Equal("00:00:00.0# East", c.TextBoxMerOffset.Text)
                ' The CP3 status word fills 14 characters; the CP4 test expects 17.
                Assert.Equal(14, c.TextBoxGOS.Text.Length)
                ' AllOff unticks the query boxes and AllClear empties the answer boxes; both are
                ' checked on the firmware box.
                c.ButtonAllOff.PerformClick()
                Assert.False(c.CheckBoxFW.Checked)
                c.ButtonAllClear.PerformClick()
                Assert.Equal("", c.TextBoxFW.Text)
                ' Expand: the status word decoded.
                Ctl(Of RadioButton)(App.Form1, "RadioButtonLunar").PerformClick()
                Click(c.LabelGOS)
                Dim g = Forms.Form_GOS
                Assert.Equal("Lunar Rate", g.TextBoxB2.Text)
                Assert.Equal("Not slewing", g.TextBoxD2.Text)
                Assert.Equal("12x", g.TextBoxH2.Text)
                Ctl(Of RadioButton)(App.Form1, "RadioButtonSideral").PerformClick()
                g.ButtonRefresh.PerformClick()
                Assert.Equal("Sidereal Rate", g.TextBoxB2.Text)
                g.Hide()
                c.Hide()
            End Sub)
    End Sub

    <Fact>
    Public Sub SpiralSearchMovesNorthThenEastUntilEnded()
        Connect()
        Run(Sub()
                Ctl(Of Button)(App.Form1, "ButtonSearch").PerformClick()
                Dim w = Forms.Form_SEARCH
                ' The search window's 64x button sets the model's centre rate directly.
                w.Button64x.PerformClick()
                Assert.Equal(64.0, Model.CentreRate)
                w.SlewMs.Value = 200
                w.DelayMS.Value = 200
                w.ButtonStart.PerformClick()
                Assert.Equal("End", w.ButtonStart.Text)
            End Sub)
        Eventually(Function() Model.AxisRate(1) > 0, "search does not start north")
        ' The spiral must turn from north to east within five seconds at 200 ms slews and 200 ms
        ' delays.
        Assert.True(WaitFor(Function() Model.AxisRate(0) > 0, 5), "search does not go on east")
        Run(Sub()
                Dim w = Forms.Form_SEARCH
                w.ButtonStart.PerformClick()
                Assert.Equal("Search stopped", w.ToolStripStatusLabel1.Text)
                ' The centre rate goes back to 12x before the window closes.
                w.Button12x.PerformClick()
                w.ButtonClose.PerformClick()
            End Sub)
        Eventually(Function() Model.AxisRate(0) = 0 And Model.AxisRate(1) = 0, "search did not stop")
    End Sub

    <Fact>
    Public Sub CommandLogFiltersErrorsPausesCopiesAndClears()
        Connect()
        Run(Sub()
                Ctl(Of ToolStripMenuItem)(App.Form1, "ToolStripMenuItem4").PerformClick()
                Dim w = Forms.Form_SENT_RESP_LOG
                ' Clearing the log leaves only a header line with today's date.
                w.ClearToolStripMenuItem.PerformClick()
                Assert.Contains(Now.Date & " AP Mini Control 21.3 Command Log", w.RichTextBox1.Text)
                Send(":GR#", True, 0)
                Assert.Contains("Sent > :GR#", w.RichTextBox1.Text)
                ' The reply to ":GR#" begins with the model RA's hours and minutes, built by Hms.
                Assert.Contains("Resp < " & Hms(Model.Ra).Substring(0, 5), w.RichTextBox1.Text)
                ' A status-line entry shown in dark red is what the errors-only view keeps; the
                ' ":GR#" exchange must be filtered out of it.
                App.Form1.UpdateStatusLine("some fault", Color.DarkRed)
                w.ShowOnlyErrors.PerformClick()
                Assert.True(w.RichTextBox2.Visible)
                Assert.Contains("Status = some fault", w.RichTextBox2.Text)
                Assert.DoesNotContain(":GR#", w.RichTextBox2.Text)
                w.CopyToolStripMenuItem.PerformClick()
                ' Copy takes the text of the box currently shown, here the errors-only one.
                Assert.Equal(w.RichTextBox2.Text, Clipboard.GetText())
                w.ShowOnlyErrors.PerformClick()
                Assert.True(w.RichTextBox1.Visible)
                ' While paused, sent commands are not logged; ":GD#" must be missing.
                w.CheckBoxPause.Checked = True
                Send(":GD#", True, 0)
                Assert.DoesNotContain(":GD#", w.RichTextBox1.Text)
                w.CheckBoxPause.Checked = False
                ' Clear empties the full log and the errors-only box alike.
                w.ClearToolStripMenuItem.PerformClick()
                Assert.DoesNotContain(":GR#", w.RichTextBox1.Text)
                Assert.Equal("", w.RichTextBox2.Text)
                w.CloseToolStripMenuItem.PerformClick()
            End Sub)
    End Sub

    <Fact>
    Public Sub StatusLineOpensInFullAndClearsOnRightClick()
        Run(Sub()
                Dim label = Ctl(Of ToolStripStatusLabel)(App.Form1, "StatusLabel")
                ' The long text plus " end" must reach the message window whole when the status
                ' label is clicked.
                App.Form1.UpdateStatusLine(New String("x"c, 150) & " end", Color.Black)
                label.PerformClick()
                Assert.Equal(New String("x"c, 150) & " end", Forms.Form_MSG_TEXT.TextBoxMsg.Text)
                Assert.True(Forms.Form_MSG_TEXT.Visible)
                Forms.Form_MSG_TEXT.Hide()
                ' A right-button release on the label clears it, and the context menu item does
                ' the same.
                Mouse(label, "OnMouseUp", MouseButtons.Right)
                Assert.Equal("", label.Text)
                App.Form1.UpdateStatusLine("again", Color.Black)
                Ctl(Of ToolStripMenuItem)(App.Form1, "ClearStatusLineToolStripMenuItem").PerformClick()
                Assert.Equal("", label.Text)
            End Sub)
    End Sub

    ' ---- reply reading (GetScopePos.SendReceiveAP over TCP) ----

    <Fact>
    Public Sub RepliesAreReadByTerminatorOrLengthAndAMissingReplyTimesOut()
        Connect()
        Run(Sub()
                ' String reply: read up to "#", which stays.
                Assert.Equal(Dms(Model.Latitude) & "#", Send(":Gt#", True, 0))
                ' One-character replies: two set commands in one packet give "11".
                Assert.Equal("1", Send(":Sr 05:30:00#", True, 1))
                Assert.Equal(5.5, Model.TargetRa, 6)
                Assert.True(RespGood)
                ' Commands without a reply are not read.
                Assert.Equal("", Send(":RT2#", False, 0))
                ' No reply where one is awaited: a timeout after ReadTimeout, reported on the status line.
                Assert.Equal("", Send(":Q#", True, 0))
                Assert.False(RespGood)
                ' The timeout message uses the name passed by Send, "test".
                Assert.Equal("Timeout 3 sec. getting test", Status)
                ' The link still works afterwards.
                Assert.Equal("V2#", Send(":V#", True, 0))
                ' Custom rates: :RR is answered, :RD is not; neither leaves bytes for the next read.
                Ctl(Of ToolStripMenuItem)(App.Form1, "GTOCP3TrackingRateButton").PerformClick()
                Forms.Form_TrackingRate.NumericUpDownRA.Value = 0.5D
                Forms.Form_TrackingRate.ButtonSet.PerformClick()
                Assert.Equal("+000.50000#", App.Form1.Rsp)
                Assert.Matches("^\d\d:\d\d:\d\d\.\d#$", Send(":GR#", True, 0))
                Assert.Equal(0.5, Model.CustomRaRate)
                ' The custom RA rate is put back to zero.
                Forms.Form_TrackingRate.NumericUpDownRA.Value = 0
                Forms.Form_TrackingRate.ButtonSet.PerformClick()
                Forms.Form_TrackingRate.Hide()
            End Sub)
    End Sub

    ''' <summary>A mount that hangs up on a command ends each kind of wait (up to "#", a fixed
    ''' length, the reads of Re-Cal, Alt/Az goto, park and meridian delay) as a timeout does,
    ''' instead of reading nothing for ever.</summary>
    <Fact>
    Public Sub AClosedConnectionEndsTheWaitAsATimeout()
        ' Listens on port 7790 at the test address. Each accepted client is read until it hangs up
        ' or the text so far contains one of the listed commands, then the socket is closed
        ' without a reply. Text is gathered across reads, so a command split over two packets
        ' still matches.
        Dim listener As New System.Net.Sockets.TcpListener(System.Net.IPAddress.Parse(net & ".1"), 7790)
        listener.Start()
        Tasks.Task.Run(Sub()
                           Try
                               Do
                                   Dim client = listener.AcceptTcpClient()
                                   Tasks.Task.Run(Sub()
                                                      Dim got = "", buf(99) As Byte, n As Integer
                                                      Do
                                                          n = client.GetStream().Read(buf, 0, buf.Length)
                                                          got &= Text.Encoding.ASCII.GetString(buf, 0, n)
                                                      Loop Until n = 0 Or {":GR#", ":SC", ":CMR#", ":Sa", ":SM"}.Any(Function(c) got.Contains(c))
                                                      client.Close()
                                                  End Sub)
                               Loop
                           Catch ex As System.Net.Sockets.SocketException     ' stopped
                           End Try
                       End Sub)
        ' Every case needs a fresh connection because the listener closed the last one.
        ' Reconnecting selects "Network" on port 7790, with error boxes off, and checks the socket
        ' opened.
        Dim reconnect = Sub()
                            Run(Sub()
                                    If App.Form1.SocketIsOpen Then App.Form1.ButtonConnect.PerformClick()
                                    Ctl(Of ToolStripComboBox)(App.Form1, "ToolStripComboBoxCom").SelectedItem = "Network"
                                    App.Form1.APipPort = 7790
                                    Forms.Form_ControlP.CheckBoxErrorMsgBox.Checked = False
                                    App.Form1.ButtonConnect.PerformClick()
                                    Assert.True(App.Form1.SocketIsOpen)
                                End Sub)
                        End Sub
        Try
            reconnect()
            ' A wait for "#" must end with "" and the timeout message when the socket closes.
            Assert.Equal("", Run(Function() Send(":GR#", True, 0)))
            Assert.Equal("Timeout 3 sec. getting test", Status)
            reconnect()
            ' A fixed length of 66 is longer than any reply, so only the closed socket can end
            ' this wait.
            Assert.Equal("", Run(Function() Send(":SC01/01/27#", True, 66)))
            Assert.Equal("Timeout 3 sec. getting test", Status)
            reconnect()
            Run(Sub()
                    Forms.Form_SYNC.Show()
                    Forms.Form_SYNC.ButtonReCal.PerformClick()
                    Assert.Equal("No response to (Re-Cal)", Forms.Form_SYNC.ToolStripStatusLabel1.Text)
                End Sub)
            reconnect()
            Run(Sub()
                    Forms.Form_AZ_EL.Show()
                    Forms.Form_AZ_EL.ButtonGotoRD.PerformClick()
                    Assert.Equal("Goto Alt/Az failed", Status)
                    Forms.Form_AZ_EL.Hide()
                End Sub)
            reconnect()
            ' Park 2 must fail and report it rather than hang.
            Run(Sub() Ctl(Of ToolStripMenuItem)(App.Form1, "Position2ToolStripMenuItem").PerformClick())
            Assert.Equal("Park Scope failed", Status)
            reconnect()
            Run(Sub()
                    Forms.Form_Meridian.Show()
                    Forms.Form_Meridian.ButtonSetMD.PerformClick()
                    Assert.Equal("Set Meridian Offset failed", Status)
                    Forms.Form_Meridian.Hide()
                End Sub)
        Finally
            ' Stopping the listener makes the pending accept throw a SocketException, which ends
            ' the accept loop.
            listener.Stop()
        End Try
    End Sub

    ''' <summary>
    ''' Set once the port-23 server is started, so later runs of this test in the same process do
    ''' not start it again.
    ''' </summary>
    Shared Cp4Started As Boolean

    <Fact>
    Public Sub Cp4PortFramingWorksForTheMountWindows()
        If Not Cp4Started Then MountServer.Start(net & ".1", 23) : Cp4Started = True
        Connect()
        Run(Sub()
                Dim f = App.Form1
                ' Disconnect, switch to port 23 and reconnect. The CP4 version reply "VCP4-P02-01"
                ' must produce the CP4 status line.
                Ctl(Of Button)(f, "ButtonConnect").PerformClick()
                f.APipPort = 23
                Ctl(Of Button)(f, "ButtonConnect").PerformClick()
                Assert.Equal("Servo controller version VCP4-P02-01 CP4 GOS", Status)
                ' Text replies: the line feed is dropped, the "#" stays.
                PrinoLia.GetScopePos.GetScopeRaDec()
                Assert.Matches("^\d\d:\d\d:\d\d\.\d#$", f.AP_RA)
                Assert.Equal(If(Model.PierWest, "West", "East"), f.TelescopeSide)
                Forms.Form_GOS.Show()
                Forms.Form_GOS.ButtonRefresh.PerformClick()
                ' On CP4 the status word is 17 characters long.
                Assert.Equal(17, Forms.Form_GOS.LabelGOS.Text.Length)
                Assert.Equal("Normal", Forms.Form_GOS.TextBoxL2.Text)
                Forms.Form_GOS.Hide()
                ' One-character replies ("1" LF): Alt/Az slew, meridian delay, date and time.
                Dim a = Forms.Form_AZ_EL
                a.Show()
                a.ButtonGetRD.PerformClick()
                ' Altitude one degree up from the read position gives the Alt/Az goto a target
                ' that differs from where the mount already is.
                a.ALd.Value += 1
                a.ButtonGotoRD.PerformClick()
                Assert.Equal("Successful.", a.ToolStripStatusLabel.Text)
                a.Hide()
                Dim m = Forms.Form_Meridian
                m.Show()
                m.MerEast.Checked = True : m.MDh.Value = 0 : m.MDm.Value = 10
                m.ButtonSetMD.PerformClick()
                Assert.Equal("Successful.", m.ToolStripStatusLabel.Text)
                m.ButtonClear.PerformClick()
                Assert.Equal("Clear successful.", m.ToolStripStatusLabel.Text)
                m.Hide()
                Dim d = Forms.Form_DATE_TIME
                d.Show()
                d.ButtonCurDateTime.PerformClick()
                d.ButtonSetDate.PerformClick()
                Assert.Equal("Successful.", d.ToolStripStatusLabel1.Text)
                d.ButtonSetTime.PerformClick()
                Assert.Equal("Successful.", d.ToolStripStatusLabel1.Text)
                d.Hide()
            End Sub)
    End Sub

    <Fact>
    Public Sub SerialPortConnectsAndMoves()
        Assert.NotNull(App.Form1) 'starts the stand-ins the link joins
        ' COM5 is linked to port 7777 at the test address, so the serial path reaches the same
        ' mount model checked below.
        Link("COM5", net & ".1", 7777)
        Run(Sub()
                Dim f = App.Form1
                ' Any open network connection is closed first, so Connect opens the serial port
                ' instead.
                If Ctl(Of Button)(f, "ButtonConnect").Text <> "Connect" Then Ctl(Of Button)(f, "ButtonConnect").PerformClick()
                Ctl(Of ToolStripComboBox)(f, "ToolStripComboBoxCom").SelectedItem = "COM5"
                Ctl(Of Button)(f, "ButtonConnect").PerformClick()
                Assert.True(f.SerialPort1.IsOpen)
                Assert.Equal("Servo controller version V2 CP3 GOS", Status)
                Mouse(Ctl(Of Button)(f, "ButtonS"), "OnMouseDown")
            End Sub)
        Eventually(Function() Model.AxisRate(1) < 0, "not moving south")
        Run(Sub()
                Mouse(Ctl(Of Button)(App.Form1, "ButtonS"), "OnMouseUp")
                ' One-character and string replies over the serial link. (A missing reply is not
                ' tried here: Mono's ReadExisting waits for data instead of returning "".)
                Assert.Equal("1", Send(":Sd +10*00:00#", True, 1))
                Assert.Equal(10.0, Model.TargetDec)
                Assert.Equal("V2#", Send(":V#", True, 0))
                Ctl(Of Button)(App.Form1, "ButtonConnect").PerformClick()
                Assert.False(App.Form1.SerialPort1.IsOpen)
                ' "Network" is selected again so later tests connect over TCP.
                Ctl(Of ToolStripComboBox)(App.Form1, "ToolStripComboBoxCom").SelectedItem = "Network"
            End Sub)
        Eventually(Function() Model.AxisRate(1) = 0, "south move did not stop")
    End Sub

    ''' <summary>
    ''' Hours as "HH:MM": for example 5.5 gives "05:30". Used to match the start of an RA reply.
    ''' </summary>
    Shared Function Hms(h As Double) As String
        Dim t = TimeSpan.FromHours(h)
        Return t.Hours.ToString("00") & ":" & t.Minutes.ToString("00")
    End Function

    ''' <summary>
    ''' A sign, two-digit whole degrees and always "00:00": 45.0 gives "+45*00:00" and -5.7 gives
    ''' "-05*00:00". It matches the latitude reply only when the latitude is a whole number of
    ''' degrees.
    ''' </summary>
    Shared Function Dms(d As Double) As String
        Return If(d < 0, "-", "+") & Math.Abs(Math.Truncate(d)).ToString("00") & "*00:00"
    End Function

End Class
