' Settings and Control tab 2: the stop timers (duration, meridian, altitude) against the stand-in
' mount, and the chain each one runs when it stops tracking. The timers' minute intervals are
' shortened after the check box has set them, so their Tick handlers run within the test.

Public Class StopTimerTests
    Inherits FromStart

    ''' <summary>
    ''' Each test's constructor sends Console.Out here, so the program's console messages can be
    ''' checked with Assert.Contains once the chain has run.
    ''' </summary>
    Private ReadOnly Spoken As New IO.StringWriter

    Public Sub New()
        Console.SetOut(Spoken)
    End Sub

    <Fact>
    Public Sub DurationTimerCountsDownThenParksWaitsDisconnectsEndsGuidingSwitchesRelaysOff()
        ' A guiding program stand-in: a copy of sleep under the name the PHDname setting gives.
        Dim exe = IO.Path.Combine(IO.Path.GetTempPath(), "phdstandin")
        ' This copies /usr/bin/sleep with cp, so the test needs a Unix-like host; the process then
        ' carries the name typed into TextBoxPHDname.
        Process.Start("cp", "/usr/bin/sleep " & exe).WaitForExit()
        ' Sleeping 600 seconds keeps the process alive well past the test, so only the stop chain
        ' can end it before the five-second wait below.
        Dim guider = Process.Start(exe, "600")
        ConnectMount()
        Try
            Run(Sub()
                    Dim f = App.Form1
                    Dim p = PrinoLia.My.MyProject.Forms.Form_ControlP
                    p.Show()
                    p.TabControlP.SelectedIndex = 2
                    ' This first click on ButtonPower must leave the power box connected so the
                    ' relays can be set. After the chain PwrBoxConnected is False, and the two
                    ' clicks at the end read the relay lights between them.
                    p.ButtonPower.PerformClick()
                    p.CheckBoxR1.Checked = True
                    p.CheckBoxR2.Checked = True
                    p.CheckBoxR3.Checked = False
                    ' Relays 1 and 2 are switched on and relay 3 off. Unchecking R2 afterwards
                    ' leaves only R1 checked, so only relay 1 is switched off when the chain's
                    ' power-off step runs.
                    p.ButtonSetRelays.PerformClick()
                    ' Relay 1 is chosen for switching off, relay 2 stays on.
                    p.CheckBoxR2.Checked = False
                    p.CheckBoxDurPark.Checked = True
                    p.CheckBoxPark2.Checked = True
                    p.CheckBoxDisconnect.Checked = True
                    p.CheckBoxStopPHD.Checked = True
                    p.TextBoxPHDname.Text = "phdstandin"
                    p.CheckBoxDurPwrOff.Checked = True
                    ' With MsgDoNotShow False, Form_Msg is shown at the end of the chain, and the
                    ' waits and asserts below rely on that.
                    f.MsgDoNotShow = False

                    ' Checking the box converts the minutes to milliseconds: "0002" gives 2 ×
                    ' 60000 = 120000. Both count labels start at "2" and the text box is locked
                    ' while the timer runs.
                    p.TextBoxStopDur.Text = "0002"
                    p.CheckBoxStopDur.Checked = True
                    Assert.Equal(120000, f.TimerMeridianStopDur.Interval)
                    Assert.Equal("2", p.LabelCnt.Text)
                    Assert.Equal("2", f.LabelDurCnt.Text)
                    Assert.True(f.PictureBoxStopTimer.Visible)
                    Assert.False(p.TextBoxStopDur.Enabled)
                    ' This is shortened only after the check box has set the intervals, so one
                    ' countdown tick comes within 300 ms and lowers both labels from 2 to 1.
                    f.TimerMeridianStopDurCnt.Interval = 300
                End Sub)
            Assert.True(WaitFor(Function() PrinoLia.My.MyProject.Forms.Form_ControlP.LabelCnt.Text = "1" And App.Form1.LabelDurCnt.Text = "1"))
            Run(Sub()
                    ' Setting the countdown back to a minute stops further ticks. The 200 ms stop
                    ' timer then fires and starts the park, wait, disconnect and power-off chain.
                    App.Form1.TimerMeridianStopDurCnt.Interval = 60000
                    App.Form1.TimerMeridianStopDur.Interval = 200
                End Sub)

            ' The park slew is under way; Abort Park ends the wait for the mount to stop.
            Assert.True(WaitFor(Function() PrinoLia.My.MyProject.Forms.Form_ControlP.ButtonAbort.Visible))
            ' These are the values the park-2 step leaves on the mount model while its slew is
            ' still running.
            Assert.Equal(9, MountModel.Instance.TrackCode)
            Assert.Equal(90, MountModel.Instance.TargetAz)
            Assert.True(MountModel.Instance.Slewing)
            ' Clicking Abort ends the wait for the mount to stop, which lets the rest of the chain
            ' run.
            Run(Sub() PrinoLia.My.MyProject.Forms.Form_ControlP.ButtonAbort.PerformClick())
            Assert.True(WaitFor(Function() PrinoLia.My.MyProject.Forms.Form_Msg.Visible))

            Run(Sub()
                    Dim f = App.Form1
                    Dim p = PrinoLia.My.MyProject.Forms.Form_ControlP
                    ' The message box holds the last step's text, and the asserts that follow
                    ' check that every piece of the chain's state has been reset.
                    Assert.Equal("X port selected relays set to off", PrinoLia.My.MyProject.Forms.Form_Msg.TextBoxMsg.Text)
                    Assert.False(f.SocketIsOpen)
                    Assert.False(p.PwrBoxConnected)
                    Assert.False(p.CheckBoxStopDur.Checked)
                    Assert.True(p.TextBoxStopDur.Enabled)
                    Assert.False(f.PictureBoxStopTimer.Visible)
                    Assert.False(p.ButtonAbort.Visible)
                    ' ButtonPower is clicked to read the relay lights: R1 is red (switched off by
                    ' the chain) and R2 is still green. The next click returns the box to how the
                    ' chain left it.
                    p.ButtonPower.PerformClick()
                    Assert.Equal(Color.FromArgb(255, 0, 0), PowerBoxTests.Light(p.PictureBoxR1))
                    Assert.Equal(Color.FromArgb(0, 128, 0), PowerBoxTests.Light(p.PictureBoxR2))
                    p.ButtonPower.PerformClick()
                End Sub)
            Assert.True(guider.WaitForExit(5000))
            Dim said = Spoken.ToString()
            ' Assert.Contains checks only that each message is present, not the order of the
            ' steps.
            Assert.Contains("Tracking stopped by duration timer, park 2", said)
            Assert.Contains("Mount has stopped", said)
            Assert.Contains("Disconnecting from telescope mount", said)
            Assert.Contains("Ending PHD process", said)
        Finally
            ' The cleanup runs even when an assert fails. Clearing the chain options keeps them
            ' from carrying into later tests that reach the same default form instance.
            If Not guider.HasExited Then guider.Kill()
            Run(Sub()
                    Dim p = PrinoLia.My.MyProject.Forms.Form_ControlP
                    p.CheckBoxDurPark.Checked = False
                    p.CheckBoxPark2.Checked = False
                    p.CheckBoxDisconnect.Checked = False
                    p.CheckBoxStopPHD.Checked = False
                    p.CheckBoxDurPwrOff.Checked = False
                    PrinoLia.My.MyProject.Forms.Form_Msg.Hide()
                End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub MeridianTimerStopsPastTheMeridianAndLowInTheWestOnTheEastSide()
        ' Scope west of the pier, tracked one hour past the meridian (the mount's meridian delay
        ' lets it go on): 15° past, the timer is set to 10°.
        MountModel.Instance.MeridianDelay = -2
        Dim m = MountModel.Instance
        ' The target's RA is one hour below the local sidereal time, wrapped into 0–24. For
        ' example, Lst 0.5 gives 23.5, an hour angle of +1 h, which is 15° past the meridian, more
        ' than the 10° limit.
        m.TargetRa = (m.Lst + 23) Mod 24
        m.TargetDec = 30
        m.SyncToTarget()
        ConnectMount()
        Run(Sub()
                Dim p = PrinoLia.My.MyProject.Forms.Form_ControlP
                p.NumericUpDownStopDeg.Value = 10
                p.CheckBoxStopMeridian.Checked = True
                Assert.Equal("10°M", App.Form1.LabelDurCnt.Text)
                ' Checking the box sets a one-minute interval, which is shortened here so the
                ' check runs within the wait.
                Assert.Equal(60000, App.Form1.TimerMeridianStopDeg.Interval)
                App.Form1.TimerMeridianStopDeg.Interval = 200
            End Sub)
        ' The tick handler clears the check box when it stops tracking, so that is what the test
        ' waits for.
        Assert.True(WaitFor(Function() Not PrinoLia.My.MyProject.Forms.Form_ControlP.CheckBoxStopMeridian.Checked))
        Run(Sub()
                Assert.Equal("Tracking stopped by meridian timer", PrinoLia.My.MyProject.Forms.Form_Msg.TextBoxMsg.Text)
                Assert.True(PrinoLia.My.MyProject.Forms.Form_Msg.Visible)
                Assert.False(App.Form1.TimerMeridianStopDeg.Enabled)
                PrinoLia.My.MyProject.Forms.Form_Msg.Hide()
            End Sub)
        Assert.Equal(9, MountModel.Instance.TrackCode)
        Assert.Contains("10° past meridian, tracking stopped", Spoken.ToString())

        ' Scope east of the pier, low in the west: stops at 5° altitude whatever the angle.
        MountModel.Instance.MeridianDelay = 0
        ' Tracking is set back to code 2 so that the second stop can be seen as a fresh change to
        ' 9.
        MountModel.Instance.TrackCode = 2
        PointAt(3, 280)
        Run(Sub()
                ' The angle limit is raised to 30°, so it cannot explain this stop; only the
                ' west-altitude rule checked below can.
                PrinoLia.My.MyProject.Forms.Form_ControlP.NumericUpDownStopDeg.Value = 30
                PrinoLia.My.MyProject.Forms.Form_ControlP.CheckBoxStopMeridian.Checked = True
                App.Form1.TimerMeridianStopDeg.Interval = 200
            End Sub)
        Assert.True(WaitFor(Function() Not PrinoLia.My.MyProject.Forms.Form_ControlP.CheckBoxStopMeridian.Checked))
        Assert.Equal(9, MountModel.Instance.TrackCode)
        Assert.Contains("West altitude at 5°, tracking stopped", Spoken.ToString())
        Run(Sub() PrinoLia.My.MyProject.Forms.Form_Msg.Hide())
    End Sub

    <Fact>
    Public Sub AltitudeTimerStopsAtTheLimitAndParks()
        PointAt(8, 250)
        ConnectMount()
        Run(Sub()
                Dim p = PrinoLia.My.MyProject.Forms.Form_ControlP
                p.CheckBoxPark1.Checked = True
                p.CheckBoxAltPark.Checked = True
                p.NumericUpDownStopAlt.Value = 10
                ' Checking the box with a 10° limit shows "10°A" and the stop icon; the interval
                ' is then shortened so the limit is checked right away.
                p.CheckBoxStopAlt.Checked = True
                Assert.Equal("10°A", App.Form1.LabelDurCnt.Text)
                Assert.True(App.Form1.PictureBoxStopTimer.Visible)
                App.Form1.TimerAltStopDeg.Interval = 200
            End Sub)
        Assert.True(WaitFor(Function() Not PrinoLia.My.MyProject.Forms.Form_ControlP.CheckBoxStopAlt.Checked))
        Run(Sub()
                Dim p = PrinoLia.My.MyProject.Forms.Form_ControlP
                Assert.Equal("Tracking stopped by altitude timer at 10 degrees", PrinoLia.My.MyProject.Forms.Form_Msg.TextBoxMsg.Text)
                Assert.False(App.Form1.PictureBoxStopTimer.Visible)
                p.CheckBoxAltPark.Checked = False
                p.CheckBoxPark1.Checked = False
                PrinoLia.My.MyProject.Forms.Form_Msg.Hide()
            End Sub)
        Assert.Equal(9, MountModel.Instance.TrackCode)
        ' Park 1 sends the target to altitude 0 and azimuth 359°59'59", that is 359 + 0.983333 +
        ' 0.016389 ≈ 359.999722, compared to six decimals.
        Assert.Equal(0, MountModel.Instance.TargetAlt)
        Assert.Equal(359 + 59 / 60 + 59 / 3600, MountModel.Instance.TargetAz, 6)
        ' The message has to follow a closing bracket and end with a line feed, which fixes the
        ' exact form of the logged line.
        Assert.Contains("] Tracking stopped by altitude timer at 10 degrees, park 1" & vbLf, Spoken.ToString())
    End Sub

    <Fact>
    Public Sub DisconnectStopsATimedFocusMove()
        ConnectMount()
        Run(Sub()
                Dim focus = PrinoLia.My.MyProject.Forms.Form_FOCUS
                focus.CheckBoxFocusTime.Checked = True
                focus.NumericUpDownFocus.Value = 20000
                focus.Show()
                ' Timed focus mode with 20000 set makes the In button start TimerI instead of
                ' moving at once.
                focus.ButtonFocusIn.PerformClick()
                Assert.True(focus.TimerI.Enabled)
            End Sub)
        ' Disconnecting the mount must also stop the timed focus move, so TimerI is disabled
        ' afterwards.
        DisconnectMount()
        Run(Sub()
                Assert.False(PrinoLia.My.MyProject.Forms.Form_FOCUS.TimerI.Enabled)
                PrinoLia.My.MyProject.Forms.Form_FOCUS.Hide()
            End Sub)
    End Sub

End Class
