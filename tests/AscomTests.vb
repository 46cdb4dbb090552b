' The mount and a focuser through the ASCOM stand-ins (stubs/Ascom.vb): the Telescope stand-in
' drives the process's one MountModel, which the TCP mount stand-in also serves; each test
' connects and checks, and Reset (tests/App.vb) disconnects before the next.

Imports PrinoLia.My

''' <summary>
''' Integration tests for the mount and focuser over ASCOM: each test works Form1 and its child
''' windows on the UI thread through Run, as clicks would, then checks the shared MountModel from
''' the test thread. Helpers turn the results into angles for comparison: Off gives the distance
''' from the mount's position, Near compares with wrap at 360, and TargetIs converts the goto target
''' to Alt/Az. Long moves are awaited by polling SlewEnded or Focuser1Stopped through WaitFor.
''' Inheriting FromStart runs Reset before every test. Reset does not clear the driver id, Park 4 or
''' the Telescope side flags, so the tests that change them restore them in Finally blocks.
''' </summary>
Public Class AscomTests
    Inherits FromStart

    ''' <summary>
    ''' One model instance for the whole process, so a test sees it exactly where the previous test
    ''' left it. Each check is relative to a position read at the start, never an absolute one.
    ''' </summary>
    Private Shared ReadOnly Mount As MountModel = MountModel.Instance

    ''' <summary>Selects "ASCOM" in the port list, clicks Choose and Connect.</summary>
    Friend Shared Sub ConnectAscom()
        ' The order matters: selecting "ASCOM" shows ButtonChoose, Choose fills the driver id, and
        ' only then does Connect have a driver to open. Sidereal is clicked afterwards so every
        ' test starts with tracking in a known state.
        Run(Sub()
                Dim f = App.Form1
                Ctl(Of ToolStripComboBox)(f, "ToolStripComboBoxCom").SelectedItem = "ASCOM"
                Ctl(Of Button)(f, "ButtonChoose").PerformClick()
                f.ButtonConnect.PerformClick()
            End Sub)
        ' Checked in a separate Run after the clicks, so a failed connection gives this message
        ' rather than a later unrelated assertion.
        Assert.True(Run(Function() App.Form1.IsConnected), "ASCOM mount did not connect")
        Run(Sub() App.Form1.RadioButtonSideral.PerformClick())
    End Sub

    ''' <summary>Angle between the mount's position and an RA (hours) / Dec, in degrees.</summary>
    Private Shared Function Off(ra As Double, dec As Double) As Double
        ' RA difference in hours times 15 gives degrees, wrapped to the shorter way round and
        ' scaled by cos(dec) into sky degrees. For example, Ra 23.9 against 0.1 gives 357, then 3
        ' degrees, then 1.5 at dec 60. The larger of that and the Dec difference is returned.
        Dim dRa As Double = Math.Abs(Mount.Ra - ra) * 15
        dRa = Math.Min(dRa, 360 - dRa) * Math.Cos(dec * Math.PI / 180)
        Return Math.Max(dRa, Math.Abs(Mount.Dec - dec))
    End Function

    <Fact>
    Public Sub ChooseConnectAndDisconnectTheAscomMount()
        Run(Sub()
                Dim f = App.Form1
                ' Emptied so that the Choose click below is what must set the simulator id checked
                ' two lines further on.
                MySettings.Default.DriverId = ""
                Ctl(Of ToolStripComboBox)(f, "ToolStripComboBoxCom").SelectedItem = "ASCOM"
                Assert.True(Ctl(Of Button)(f, "ButtonChoose").Visible)
                Ctl(Of Button)(f, "ButtonChoose").PerformClick()
                Assert.Equal("ASCOM.Simulator.Telescope", MySettings.Default.DriverId)
                f.ButtonConnect.PerformClick()
                Assert.True(f.IsConnected)
                Assert.Equal("Disconnect", f.ButtonConnect.Text)
                ' What the mount's text protocol alone offers stays off under ASCOM.
                Assert.False(Ctl(Of ToolStripMenuItem)(f, "MeridianOffsetButton").Enabled)
                Assert.False(Ctl(Of ToolStripMenuItem)(f, "GTOCP3TrackingRateButton").Enabled)
                Assert.False(PrinoLia.My.MyProject.Forms.Form_ControlP.ButtonDateTime.Enabled)
                ' Choose while connected only shows the driver in use.
                Ctl(Of Button)(f, "ButtonChoose").PerformClick()
                ' Clicking Choose while connected puts the driver id in the status label instead
                ' of opening a chooser.
                Assert.Equal("ASCOM.Simulator.Telescope", f.StatusLabel.Text)
                f.ButtonConnect.PerformClick()
                Assert.False(f.IsConnected)
                Assert.Equal("Connect", f.ButtonConnect.Text)
                ' Disconnecting must enable again the menu items that were off under ASCOM.
                Assert.True(Ctl(Of ToolStripMenuItem)(f, "MeridianOffsetButton").Enabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub MovesAtTheChosenRateStopAndTracking()
        ConnectAscom()
        ' Timed N for 1 s at 12x the 15"/s rate: Dec grows by 180".
        Dim dec0 As Double = Mount.Dec
        Run(Sub()
                Dim f = App.Form1
                Click(f.LabelSlewRate12)
                f.CheckBoxSlewTime.Checked = True
                f.NumericUpDownSlew.Value = 1000
                f.ButtonN.PerformClick()
            End Sub)
        ' 1000 ms of motion plus margin for the timed move to end; the 170 to 200 arcsecond range
        ' absorbs timer jitter around the expected 180.
        Threading.Thread.Sleep(1600)
        Assert.InRange((Mount.Dec - dec0) * 3600, 170, 200)
        ' Held W at 64x, then Stop: RA shrinks and both axes stand still.
        Dim ra0 As Double = Mount.Ra
        Run(Sub()
                Dim f = App.Form1
                Click(f.LabelSlewRate64)
                f.CheckBoxSlewTime.Checked = False
                Hold(f.ButtonW, True)
            End Sub)
        Threading.Thread.Sleep(500)
        ' 64 times 15 arcseconds per second is 960 arcsec/s, that is -0.26667 degrees per second
        ' on axis 0 while W is held, compared to 6 decimals.
        Assert.Equal(-64 * 15 / 3600.0, Mount.AxisRate(0), 6)
        Run(Sub() App.Form1.ButtonSlewStop.PerformClick())
        Assert.Equal(0, Mount.AxisRate(0))
        ' At 960 arcsec/s, 0.4 to 1.0 s of motion gives 384 to 960 arcseconds. This covers the 500
        ' ms sleep plus the time the Run calls take.
        Assert.InRange((ra0 - Mount.Ra) * 15 * 3600, 64 * 15 * 0.4, 64 * 15 * 1.0)
        ' The mouse is released only after Stop, so the zero rate above shows that Stop alone
        ' halted the axis.
        Run(Sub() Hold(App.Form1.ButtonW, False))
        ' Tracking off, then sidereal again.
        Run(Sub() App.Form1.RadioButtonStop.PerformClick())
        Assert.Equal(9, Mount.TrackCode)
        Run(Sub() App.Form1.RadioButtonSideral.PerformClick())
        Assert.Equal(2, Mount.TrackCode)
    End Sub

    <Fact>
    Public Sub AltAzGetAndSlewThroughTheDriver()
        AltAzGetAndSlew("ASCOM.Simulator.Telescope")
    End Sub

    ''' <summary>A driver without Alt/Az slews: the program computes Alt/Az itself and turns the
    ''' Alt/Az target into RA/Dec with Transform, logging it as DegreesToDMS text.</summary>
    <Fact>
    Public Sub AltAzGetAndSlewThroughTransformForAnRaDecDriver()
        AltAzGetAndSlew("ASCOM.Simulator.TelescopeRaDec")
        Dim log As String = Run(Function() PrinoLia.My.MyProject.Forms.Form_SENT_RESP_LOG.RichTextBox1.Text)
        ' The log keeps earlier tests' lines, so the last match is the one from this slew.
        Dim m = Text.RegularExpressions.Regex.Matches(log, "ALT/AZ to RA > (\d\d):(\d\d):(\d\d\.\d)")
        Assert.NotEmpty(m)
        Dim g = m(m.Count - 1).Groups
        ' hh:mm:ss.s to hours, for example 05:30:15.3 gives 5 + 0.5 + 15.3/3600 = 5.50425. The
        ' invariant culture keeps the decimal point parsing on any locale.
        Dim logged As Double = CInt(g(1).Value) + CInt(g(2).Value) / 60 + Double.Parse(g(3).Value, Globalization.CultureInfo.InvariantCulture) / 3600
        ' The RA is logged to a tenth of a second, so rounding alone can leave 0.05 s; the 0.06 s
        ' bound allows for that.
        Assert.InRange(Math.Abs(logged - Mount.TargetRa) * 3600, 0, 0.06)
        ' The Dec text uses * between degrees and minutes, with an optional sign.
        Assert.Matches("ALT/AZ to DEC > [+-]?\d\d\*\d\d:\d\d\b", log)
    End Sub

    Private Shared Sub AltAzGetAndSlew(driverId As String)
        Run(Sub() MySettings.Default.DriverId = driverId)
        ConnectAscom()
        Try
            Run(Sub()
                    Dim a = PrinoLia.My.MyProject.Forms.Form_AZ_EL
                    a.Show()
                    a.ButtonGetRD.PerformClick()
                    ' The model's altitude is the expected value; the form's sign comes from
                    ' ALplus and the magnitude from the three fields.
                    Near(Mount.Altitude, If(a.ALplus.Checked, 1, -1) * (a.ALd.Value + a.ALm.Value / 60 + a.ALs.Value / 3600), 0.01)
                    Near(Mount.Azimuth, a.AZd.Value + a.AZm.Value / 60 + a.AZs.Value / 3600, 0.01)
                    a.ALplus.Checked = True
                    a.ALd.Value = 40 : a.ALm.Value = 0 : a.ALs.Value = 0
                    a.AZd.Value = 120 : a.AZm.Value = 30 : a.AZs.Value = 0
                    a.ButtonGotoRD.PerformClick()
                End Sub)
            ' Checked right after the click: the target is in place before the slew finishes. 120
            ' degrees 30 minutes is 120.5.
            TargetIs(40, 120.5)
            ' SlewEnded runs on the UI thread through WaitFor, polled every 200 ms for up to 40 s.
            Assert.True(WaitFor(AddressOf SlewEnded, 40), "slew did not end")
            Assert.InRange(Off(Mount.TargetRa, Mount.TargetDec), 0, 0.01)
            Run(Sub()
                    Dim a = PrinoLia.My.MyProject.Forms.Form_AZ_EL
                    a.ButtonGetRD.PerformClick()
                    Near(Mount.Altitude, a.ALd.Value + a.ALm.Value / 60 + a.ALs.Value / 3600, 0.01)
                    Near(Mount.Azimuth, a.AZd.Value + a.AZm.Value / 60 + a.AZs.Value / 3600, 0.01)
                    a.Hide()
                End Sub)
        Finally
            ' Restored here because Reset leaves DriverId alone, and ConnectAscom in other tests
            ' relies on the driver it holds.
            Run(Sub() MySettings.Default.DriverId = "")
        End Try
    End Sub

    <Fact>
    Public Sub ParkPositionsOneThreeAndFour()
        ConnectAscom()
        Try
            ' Park 1: Alt 0, Az 359:59:59 (Park 2 takes the same path with Az 90).
            Run(Sub() Ctl(Of ToolStripMenuItem)(App.Form1, "Position1ToolStripMenuItem").PerformClick())
            ' 359 degrees 59 minutes 59 seconds is 359.99972 degrees, within Near's 0.01 of
            ' 359.9997.
            TargetIs(0, 359.9997)
            Assert.Contains("Goto Park 1 successful", Run(Function() App.Form1.StatusLabel.Text))
            ' Park 3: altitude = the mount's latitude, azimuth 0, that is the pole.
            Run(Sub() Ctl(Of ToolStripMenuItem)(App.Form1, "Position3ToolStripMenuItem").PerformClick())
            ' With altitude equal to the latitude and azimuth 0, the target is the pole, so its
            ' Dec must sit just under or at 90.
            Assert.InRange(Mount.TargetDec, 89.99, 90)
            ' Park 4: the position set in the Alt/Az window.
            Run(Sub()
                    Dim a = PrinoLia.My.MyProject.Forms.Form_AZ_EL
                    a.Show()
                    a.ALplus.Checked = True
                    a.ALd.Value = 20 : a.ALm.Value = 15 : a.ALs.Value = 0
                    a.AZd.Value = 200 : a.AZm.Value = 0 : a.AZs.Value = 0
                    a.ButtonSetPark4.PerformClick()
                    App.Form1.Position4ToolStripMenuItem.PerformClick()
                End Sub)
            ' 20 degrees 15 minutes is 20.25; the target comes from the position saved by
            ' ButtonSetPark4.
            TargetIs(20.25, 200)
            ' Read at once, so Stop below lands in the middle of the Park 4 slew and the next line
            ' shows that it halted it.
            Assert.True(Mount.Slewing)
            Run(Sub() PrinoLia.My.MyProject.Forms.Form_AZ_EL.ButtonStop.PerformClick())
            Assert.False(Mount.Slewing)
        Finally
            Run(Sub()
                    ' Clearing Park 4 in Finally keeps the saved position from reaching later
                    ' tests, since Reset does not clear it.
                    PrinoLia.My.MyProject.Forms.Form_AZ_EL.ButtonClearPark4.PerformClick()
                    PrinoLia.My.MyProject.Forms.Form_AZ_EL.Hide()
                End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub RaDecGetGotoAndReCalibrate()
        ConnectAscom()
        ' Set inside the UI lambda and read after Run returns; Run blocks until the action has
        ' finished.
        Dim ra, dec As Double
        Run(Sub()
                Dim r = PrinoLia.My.MyProject.Forms.Form_RA_DEC
                r.Show()
                r.ButtonGetRD.PerformClick()
                Near(Mount.Ra * 15, 15 * (r.RAh.Value + r.RAm.Value / 60 + (r.RAs.Value + r.RAss.Value / 10) / 3600), 0.001)
                Near(Mount.Dec, If(r.DECplus.Checked, 1, -1) * (r.DECd.Value + r.DECm.Value / 60 + r.DECs.Value / 3600), 0.001)
                ' Goto 20 minutes of RA east and 5 degrees north of a whole degree.
                ra = (Math.Round(Mount.Ra * 60) + 20) Mod 1440 / 60
                ' A whole degree plus 5, held at most 80; for example, Dec 42.3 gives 47.
                dec = Math.Min(80, Math.Round(Mount.Dec) + 5)
                r.RAh.Value = Math.Floor(ra) : r.RAm.Value = Math.Round((ra - Math.Floor(ra)) * 60) : r.RAs.Value = 0 : r.RAss.Value = 0
                ' The sign goes in the radio buttons and the magnitude in DECd, so a southern
                ' target needs both.
                If dec < 0 Then r.DECminus.Checked = True Else r.DECplus.Checked = True
                r.DECd.Value = Math.Abs(dec) : r.DECm.Value = 0 : r.DECs.Value = 0
                r.ButtonGotoRD.PerformClick()
                Assert.Equal("Successful.", r.ToolStripStatusLabel.Text)
            End Sub)
        Assert.True(WaitFor(AddressOf SlewEnded, 40), "slew did not end")
        ' Compared with the values typed into the form rather than with the model's target, so the
        ' form's conversion is covered too.
        Assert.InRange(Off(ra, dec), 0, 0.01)
        ' Off by a timed move north, then Re-calibrate: the goto target is where it points.
        Run(Sub()
                Dim f = App.Form1
                Click(f.LabelSlewRate12)
                f.CheckBoxSlewTime.Checked = True
                f.NumericUpDownSlew.Value = 1000
                f.ButtonN.PerformClick()
            End Sub)
        Threading.Thread.Sleep(1600)
        ' 12 times 15 arcseconds per second for 1 s is 180 arcseconds, 0.05 degrees north of the
        ' goto point.
        Assert.InRange(Off(ra, dec), 0.04, 0.06)
        Run(Sub()
                Dim s = PrinoLia.My.MyProject.Forms.Form_SYNC
                s.Show()
                s.ButtonReCal.PerformClick()
                Assert.Equal("ASCOM (Re-Cal)", s.ToolStripStatusLabel1.Text)
                s.Hide()
                PrinoLia.My.MyProject.Forms.Form_RA_DEC.Hide()
            End Sub)
        ' After Re-Cal the model reports the goto target again, within 0.002 degrees (7.2
        ' arcseconds).
        Assert.InRange(Off(ra, dec), 0, 0.002)
    End Sub

    Private Shared Function SlewEnded() As Boolean
        Dim ra As Double = Mount.Ra 'brings the model up to now
        Return Not Mount.Slewing
    End Function

    Private Shared Sub Near(expected As Double, actual As Double, tolerance As Double)
        ' Mod and the min wrap angles, so 359.995 against 0.003 counts as 0.008 apart.
        Dim d As Double = Math.Abs(expected - actual) Mod 360
        Assert.True(Math.Min(d, 360 - d) <= tolerance, $"expected {expected}, got {actual}")
    End Sub

    ''' <summary>The Alt/Az of the mount's goto target now.</summary>
    Private Shared Sub TargetIs(alt As Double, az As Double)
        Dim a, z As Double
        ' Hour angle in degrees is LST minus RA, both converted from hours by 15.
        MountModel.HaDecToAltAz(Mount.Lst * 15 - Mount.TargetRa * 15, Mount.TargetDec, Mount.Latitude, a, z)
        Near(alt, a, 0.01)
        Near(az, z, 0.01)
    End Sub

    ''' <summary>Focuser 1 of the ASCOM focuser window (FC with "ASCOM" chosen), then the
    ''' settings it hands back to the main window when closed.</summary>
    <Fact>
    Public Sub AscomFocuserOne()
        Run(Sub()
                Dim f = App.Form1
                Ctl(Of ComboBox)(f, "ComboBoxFocuser").SelectedItem = "ASCOM"
                Ctl(Of Button)(f, "ButtonFocus").PerformClick()
                Dim w = PrinoLia.My.MyProject.Forms.Form_FocusASCOM2
                Assert.True(w.Visible)
                w.TabControl1.SelectedIndex = 0
                Ctl(Of Button)(w, "buttonChoose").PerformClick()
                Assert.Equal("ASCOM.Simulator.Focuser", Ctl(Of Label)(w, "labelDriverId").Text)
                Assert.True(Ctl(Of Button)(w, "ButtonProp").Enabled)
                ' Setup opens the chosen driver's dialog; it is modal, so the click is posted.
                w.BeginInvoke(Sub() Ctl(Of Button)(w, "ButtonProp").PerformClick())
            End Sub)
        ' The driver dialog is found by its title among modal forms. The click was posted with
        ' BeginInvoke so the Run above could return while that dialog's loop runs.
        Dim setupBox = Function() Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(o) o.Modal AndAlso o.Text = "Simulated absolute focuser (stand-in)")
        Assert.True(WaitFor(Function() setupBox() IsNot Nothing, 5), "Setup showed no driver dialog")
        ' Closing the dialog ends its modal loop, so the posted click finishes before the next
        ' Run.
        Run(Sub() setupBox().Close())
        Run(Sub()
                Dim w = PrinoLia.My.MyProject.Forms.Form_FocusASCOM2
                Ctl(Of Button)(w, "buttonConnect").PerformClick()
                Assert.Equal("Disconnect", Ctl(Of Button)(w, "buttonConnect").Text)
                Assert.False(Ctl(Of Button)(w, "ButtonProp").Enabled)
                Assert.Equal("MaxStep = 50000", w.LabelMaxStep.Text)
                Assert.Equal("Simulated absolute focuser (stand-in)", w.Label1.Text)
                Assert.Equal(25000, CInt(w.TextBoxPos.Text))
                ' Step size 1000, In.
                w.NumericUpDownMoveSize.Value = 1000
                Ctl(Of Button)(w, "ButtonFocusIn").PerformClick()
                Assert.Equal("Moving In", w.LabelMoving.Text)
            End Sub)
        ' One step of 1000 In from 25000.
        Assert.True(WaitFor(Function() Focuser1Stopped(24000)), "In did not reach 24000")
        ' Reverse: In goes out.
        Run(Sub()
                Dim w = PrinoLia.My.MyProject.Forms.Form_FocusASCOM2
                w.CheckBoxRev.Checked = True
                Ctl(Of Button)(w, "ButtonFocusIn").PerformClick()
                Assert.Equal("Moving Out", w.LabelMoving.Text)
                w.CheckBoxRev.Checked = False
            End Sub)
        ' With Rev checked, In moves outward, back from 24000 to 25000.
        Assert.True(WaitFor(Function() Focuser1Stopped(25000)), "reversed In did not reach 25000")
        ' Step size up and down by the increment.
        Run(Sub()
                Dim w = PrinoLia.My.MyProject.Forms.Form_FocusASCOM2
                w.NumericUpDownIncDec.Value = 500
                Ctl(Of Button)(w, "ButtonStepInc").PerformClick()
                ' The increment of 500 added to the step of 1000; Dec takes it back off.
                Assert.Equal(1500, w.NumericUpDownMoveSize.Value)
                Ctl(Of Button)(w, "ButtonStepDec").PerformClick()
                Assert.Equal(1000, w.NumericUpDownMoveSize.Value)
                ' Save here; an absolute position past MaxStep is clamped to MaxStep; Stop.
                Ctl(Of Button)(w, "ButtonSaveFocusPos1").PerformClick()
                w.TextBoxPos.Text = "60000"
                Ctl(Of Button)(w, "ButtonFocusSet").PerformClick()
                ' 60000 is past MaxStep, so the move is aimed at 50000.
                Assert.Equal("Moving to 50000", w.LabelMoving.Text)
            End Sub)
        Threading.Thread.Sleep(500)
        Dim stopped As Integer = Run(Function()
                                         Dim w = PrinoLia.My.MyProject.Forms.Form_FocusASCOM2
                                         Ctl(Of Button)(w, "ButtonFocusStop").PerformClick()
                                         Return CInt(w.TextBoxPos.Text)
                                     End Function)
        ' Half a second into the 25000 to 50000 move, the position must have left 25000 but be far
        ' short of the end. This shows that Stop cut the move short.
        Assert.InRange(stopped, 25200, 26000)
        Threading.Thread.Sleep(300)
        ' 300 ms later the timer must be off and the position must not have changed.
        Assert.True(Run(Function() Focuser1Stopped(stopped)), "Stop did not stop")
        ' Restore goes back to the saved 25000.
        Run(Sub() Ctl(Of Button)(PrinoLia.My.MyProject.Forms.Form_FocusASCOM2, "ButtonRestoreFocusPos1").PerformClick())
        Assert.True(WaitFor(Function() Focuser1Stopped(25000)), "Restore did not reach 25000")
        ' Keys: Page Up steps in.
        Run(Sub()
                Dim w = PrinoLia.My.MyProject.Forms.Form_FocusASCOM2
                ' A key press and release as one tap; in this window Page Up moves In by one step.
                Key(w.KeyControl, Keys.PageUp, True)
                Key(w.KeyControl, Keys.PageUp, False)
                Assert.Equal("Moving In", w.LabelMoving.Text)
            End Sub)
        Assert.True(WaitFor(Function() Focuser1Stopped(24000)), "Page Up did not reach 24000")
        Run(Sub()
                Dim w = PrinoLia.My.MyProject.Forms.Form_FocusASCOM2
                Ctl(Of Button)(w, "buttonConnect").PerformClick()
                Assert.Equal("Connect", Ctl(Of Button)(w, "buttonConnect").Text)
                Assert.False(Ctl(Of Button)(w, "ButtonFocusIn").Enabled)
                w.TextBoxName.Text = "Main scope"
                w.ButtonClose.PerformClick()
                Dim f = App.Form1
                ' Closing the window copies its step sizes, driver id and name into Form1.
                Assert.Equal(1000, f.MoveSize)
                Assert.Equal(500, f.IncDecSize)
                Assert.Equal("ASCOM.Simulator.Focuser", f.FocusASCOMid)
                Assert.Equal("Main scope", f.FocuserASCOMname)
            End Sub)
    End Sub

    ''' <summary>Focuser 2: its own choose, connect, and the clamp of an absolute position.</summary>
    <Fact>
    Public Sub AscomFocuserTwoClampsToMaxStep()
        Run(Sub()
                Dim f = App.Form1
                Ctl(Of ComboBox)(f, "ComboBoxFocuser").SelectedItem = "ASCOM"
                Ctl(Of Button)(f, "ButtonFocus").PerformClick()
                Dim w = PrinoLia.My.MyProject.Forms.Form_FocusASCOM2
                w.TabControl1.SelectedIndex = 1
                Ctl(Of Button)(w, "buttonChoose2").PerformClick()
                Ctl(Of Button)(w, "buttonConnect2").PerformClick()
                Assert.Equal("Disconnect", Ctl(Of Button)(w, "buttonConnect2").Text)
                Assert.Equal("MaxStep = 50000", w.LabelMaxStep2.Text)
                ' 99999 is clamped to MaxStep 50000, the same as on the first tab.
                w.TextBoxPos2.Text = "99999"
                Ctl(Of Button)(w, "ButtonFocusSet2").PerformClick()
                Assert.Equal("Moving to 50000", w.LabelMoving2.Text)
                Ctl(Of Button)(w, "ButtonFocusStop2").PerformClick()
                ' A key on the first tab, whose focuser is not connected, halts nothing there.
                w.TabControl1.SelectedIndex = 0
                Key(w.KeyControl, Keys.PageUp, True)
                Key(w.KeyControl, Keys.PageUp, False)
                w.TabControl1.SelectedIndex = 1
                Ctl(Of Button)(w, "buttonConnect2").PerformClick()
                Assert.Equal("Connect", Ctl(Of Button)(w, "buttonConnect2").Text)
                w.TabControl1.SelectedIndex = 0
                w.ButtonClose.PerformClick()
            End Sub)
    End Sub

    ''' <summary>A driver that reports no pier side, or has no such property, still gives the
    ''' position (Search's Save reads RA, Dec, sidereal time and side).</summary>
    <Fact>
    Public Sub PositionIsReadWithAnUnknownOrMissingPierSide()
        ConnectAscom()
        Dim save = Sub()
                       Run(Sub()
                               Dim w = PrinoLia.My.MyProject.Forms.Form_SEARCH
                               App.Form1.TelescopeSide = "West"
                               w.Show()
                               Ctl(Of Button)(w, "ButtonSave").PerformClick()
                               Assert.Equal("Position saved", Ctl(Of ToolStripStatusLabel)(w, "ToolStripStatusLabel1").Text)
                           End Sub)
                   End Sub
        Try
            Global.ASCOM.DriverAccess.Telescope.SideUnknown = True
            save()
            ' An unknown side clears TelescopeSide. A property the driver does not implement
            ' leaves the "West" set before Save untouched.
            Assert.Equal("", Run(Function() App.Form1.TelescopeSide))
            Global.ASCOM.DriverAccess.Telescope.SideUnknown = False
            Global.ASCOM.DriverAccess.Telescope.SideNotImplemented = True
            save()
            Assert.Equal("West", Run(Function() App.Form1.TelescopeSide))
        Finally
            Global.ASCOM.DriverAccess.Telescope.SideUnknown = False
            Global.ASCOM.DriverAccess.Telescope.SideNotImplemented = False
        End Try
    End Sub

    Private Shared Function Focuser1Stopped(position As Integer) As Boolean
        Dim w = PrinoLia.My.MyProject.Forms.Form_FocusASCOM2
        ' Both are needed: the position can equal the target while the move timer still runs, and
        ' the timer can stop short of the target.
        Return Not w.TimerIsMoving.Enabled AndAlso CInt(w.TextBoxPos.Text) = position
    End Function

    ''' <summary>A key pressed (or let go) on a control that has the focus.</summary>
    Private Shared Sub Key(c As Control, k As Keys, down As Boolean)
        ' Down and up are separate calls so a test can hold a key between them.
        Raise(c, If(down, "OnKeyDown", "OnKeyUp"), New KeyEventArgs(k))
    End Sub

    ''' <summary>Mouse button down (or up) on a button, as a held press.</summary>
    Private Shared Sub Hold(c As Control, down As Boolean)
        ' Left button, one click, at 5,5 inside the button. Down without up is a held press, as
        ' used for W above.
        Raise(c, If(down, "OnMouseDown", "OnMouseUp"), New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
    End Sub

End Class
