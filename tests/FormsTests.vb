' The smaller windows opened from their places in the program and doing their jobs
' against the stand-in mount: Form_RA_DEC (also under Save / Restore, Goto #1/#2 keys, Form_SEARCH
' and Form_Save_Restore), Form_Monitor, Form_TrackingRate, Form_Msg, Form_COM_PORTS, the two key
' help windows and the splash screen.
Imports PrinoLia.My.MyProject

''' <summary>
''' Opens the smaller windows through the buttons, menu items and keys that normally reach them,
''' then checks their text and the mount model after the slews they start. Place puts the model,
''' tracking, at an hour angle and Dec and returns the RA rounded to a tenth of a second. Slew tests
''' then wait until Slewing is false and compare the model's RA within 0.00003 h, about 0.1 s. Form1
''' holds the shared results (RAtext, DECtext, StatusLabel, rates, monitor size, MsgDoNotShow) that
''' the windows write and the tests read. The tracking-rate test puts the DEC rate back to zero in a
''' Finally block, so later tests do not drift.
''' </summary>
Public Class FormsTests
    Inherits FromStart

    ''' <summary>
    ''' This is the same model instance that Place moves and the slew checks read.
    ''' </summary>
    ReadOnly Mount As MountModel = MountModel.Instance

#Region "Form_RA_DEC"

    <Fact>
    Public Sub RaDecButtonGetShowsTheMountPosition()
        ConnectMount()
        ' An hour angle of -1 is LST minus RA, so the object sits one hour east of the meridian.
        Dim ra = Place(-1, 30.5)
        Run(Sub()
                Ctl(Of Button)(App.Form1, "ButtonRADEC").PerformClick()
                Dim f = Forms.Form_RA_DEC
                Assert.True(f.Visible)
                f.ButtonGetRD.PerformClick()
                AssertShows(f, ra, 30.5)
                ' RAtext is hours, minutes and seconds with RAss as the tenths digit after the
                ' point.
                Assert.Equal(Format(f.RAh.Value, "00") & "h " & Format(f.RAm.Value, "00") & "m " & Format(f.RAs.Value, "00") & "." & f.RAss.Value & "s", App.Form1.RAtext)
                Assert.Equal("+30° 30' 00""", App.Form1.DECtext)
            End Sub)
    End Sub

    <Fact>
    Public Sub RaDecGotoSlewsTheMountThere()
        ConnectMount()
        Dim ra = Place(-1, 30)
        ' The target is 6 minutes of RA east of the placed position, wrapped at 1440 minutes: a
        ' placed RA of 23.95 h gives 1437 + 6 = 1443, which becomes 3, so 00h 03m.
        Dim minutes = (CInt(Math.Round(ra * 60)) + 6) Mod 1440
        Run(Sub()
                Ctl(Of Button)(App.Form1, "ButtonRADEC").PerformClick()
                Dim f = Forms.Form_RA_DEC
                f.RAh.Value = minutes \ 60 : f.RAm.Value = minutes Mod 60 : f.RAs.Value = 0 : f.RAss.Value = 0
                f.DECplus.Checked = True : f.DECd.Value = 35 : f.DECm.Value = 0 : f.DECs.Value = 0
                f.ButtonGotoRD.PerformClick()
                ' RAtext and DECtext already hold the target right after the click, before the
                ' slew finishes.
                Assert.Equal(Format(minutes \ 60, "00") & "h " & Format(minutes Mod 60, "00") & "m 00.0s", App.Form1.RAtext)
                Assert.Equal("+35° 00' 00""", App.Form1.DECtext)
            End Sub)
        Assert.True(WaitFor(Function() Not Mount.Slewing))
        Run(Sub()
                Forms.Form_RA_DEC.ButtonGetRD.PerformClick()
                AssertShows(Forms.Form_RA_DEC, minutes / 60, 35)
            End Sub)
    End Sub

    ''' <summary>A refused slew (target below the horizon) leaves RAtext empty: Save and Restore read that as failure.</summary>
    <Fact>
    Public Sub RaDecGotoRefusedLeavesRAtextEmpty()
        ConnectMount()
        Place(-1, 30)
        Run(Sub()
                Ctl(Of Button)(App.Form1, "ButtonRADEC").PerformClick()
                Dim f = Forms.Form_RA_DEC
                ' Dec -80 is below the horizon, so the mount refuses the slew.
                f.DECminus.Checked = True : f.DECd.Value = 80
                f.ButtonGotoRD.PerformClick()
                Assert.Equal("", App.Form1.RAtext)
                Assert.Equal("Failed: 1", f.ToolStripStatusLabel.Text)
                Assert.StartsWith("Goto RA/DEC failed", App.Form1.StatusLabel.Text)
            End Sub)
        Assert.False(Mount.Slewing)
    End Sub

    <Fact>
    Public Sub MainWindowSaveThenRestoreReturnsToTheSavedPosition()
        ConnectMount()
        Dim ra = Place(-1, 30)
        Run(Sub()
                Ctl(Of Button)(App.Form1, "SlewSave").PerformClick()
                Assert.StartsWith("Saved   ", App.Form1.StatusLabel.Text)
                Click(Ctl(Of Label)(App.Form1, "LabelShowRestore"))
                ' LabelShowRestore puts the saved Dec into the status line.
                Assert.EndsWith("+30° 00' 00""", App.Form1.StatusLabel.Text)
            End Sub)
        Place(-1.2, 32)
        Run(Sub()
                Ctl(Of Button)(App.Form1, "SlewRestore").PerformClick()
                Assert.StartsWith("Restored   ", App.Form1.StatusLabel.Text)
            End Sub)
        Assert.True(WaitFor(Function() Not Mount.Slewing))
        Assert.InRange(Mount.Ra, ra - 0.00003, ra + 0.00003)
        Assert.InRange(Mount.Dec, 29.9997, 30.0003)
    End Sub

    <Fact>
    Public Sub MainWindowRestoreReportsARefusedSlew()
        ConnectMount()
        Place(-1, -80) ' below the horizon at the stand-in's latitude 45
        Run(Sub() Ctl(Of Button)(App.Form1, "SlewSave").PerformClick())
        Place(-1, 30)
        Run(Sub()
                Ctl(Of Button)(App.Form1, "SlewRestore").PerformClick()
                Assert.Equal("Restore RA/DEC error", App.Form1.StatusLabel.Text)
            End Sub)
        Assert.False(Mount.Slewing)
        ' After the refused Restore, the model stays at the Dec it was placed at, to three
        ' decimals.
        Assert.Equal(30, Mount.Dec, 3)
    End Sub

    <Fact>
    Public Sub Keys1And2SaveAnd3AndGoto1Return()
        ConnectMount()
        Dim ra1 = Place(-1, 30)
        Run(Sub()
                ' Key 1 saves position #1, which enables ButtonGoto1. Key 2 saves #2 and key 3
                ' goes to #1.
                Key(Keys.D1)
                Assert.True(Forms.Form_RA_DEC.ButtonGoto1.Enabled)
            End Sub)
        Dim ra2 = Place(-1.1, 33)
        Run(Sub() Key(Keys.D2))
        Place(-1.2, 36)
        Run(Sub() Key(Keys.D3))
        Assert.True(WaitFor(Function() Not Mount.Slewing))
        Assert.InRange(Mount.Ra, ra1 - 0.00003, ra1 + 0.00003)
        Assert.Equal(30, Mount.Dec, 3)
        Run(Sub()
                ' Form_RA_DEC is shown again before Goto #2, which returns to the second saved
                ' place.
                Forms.Form_RA_DEC.Show()
                Forms.Form_RA_DEC.ButtonGoto2.PerformClick()
            End Sub)
        Assert.True(WaitFor(Function() Not Mount.Slewing))
        Assert.InRange(Mount.Ra, ra2 - 0.00003, ra2 + 0.00003)
        Assert.Equal(33, Mount.Dec, 3)
    End Sub

    <Fact>
    Public Sub SearchSaveAndRestoreGoThroughRaDec()
        ConnectMount()
        Dim ra = Place(-1, 31)
        Run(Sub()
                Ctl(Of Button)(App.Form1, "ButtonSearch").PerformClick()
                Ctl(Of Button)(Forms.Form_SEARCH, "ButtonSave").PerformClick()
            End Sub)
        Place(-1.1, 33)
        Run(Sub()
                Ctl(Of Button)(Forms.Form_SEARCH, "ButtonRestore").PerformClick()
                Assert.Equal("Restore successful.", Ctl(Of ToolStripStatusLabel)(Forms.Form_SEARCH, "ToolStripStatusLabel1").Text)
                ' Form_SEARCH's Restore fills DECtext with the saved Dec before the slew ends.
                Assert.Equal("+31° 00' 00""", App.Form1.DECtext)
            End Sub)
        Assert.True(WaitFor(Function() Not Mount.Slewing))
        Assert.InRange(Mount.Ra, ra - 0.00003, ra + 0.00003)
        Assert.Equal(31, Mount.Dec, 3)
    End Sub

    <Fact>
    Public Sub SaveRestoreListGotoGoesThroughRaDec()
        ConnectMount()
        Dim ra = Place(-1, 34)
        Run(Sub()
                Ctl(Of ToolStripMenuItem)(App.Form1, "SaveRestoreRADECToolStripMenuItem").PerformClick()
                Dim f = Forms.Form_Save_Restore
                Ctl(Of ToolStripMenuItem)(f, "AddUsingMountsCurrentRADECToolStripMenuItem").PerformClick()
                Dim list = Ctl(Of ListBox)(f, "ListBoxSR")
                ' The newly added entry is the last one, and selecting it sets what Goto will use.
                list.SelectedIndex = list.Items.Count - 1
            End Sub)
        Place(-1.1, 31)
        Run(Sub() Ctl(Of ToolStripMenuItem)(Forms.Form_Save_Restore, "GotoToolStripMenuItem").PerformClick())
        Assert.True(WaitFor(Function() Not Mount.Slewing))
        Assert.InRange(Mount.Ra, ra - 0.00003, ra + 0.00003)
        Assert.Equal(34, Mount.Dec, 3)
        ' Added with the J2000 box ticked and no name: the default name, then the year.
        Run(Sub()
                Dim f = Forms.Form_Save_Restore
                Dim list = Ctl(Of ListBox)(f, "ListBoxSR")
                Ctl(Of CheckBox)(f, "CheckBoxJD").Checked = True
                Ctl(Of TextBox)(f, "TextBoxName").Text = ""
                Ctl(Of ToolStripMenuItem)(f, "AddUsingMountsCurrentRADECToolStripMenuItem").PerformClick()
                Ctl(Of CheckBox)(f, "CheckBoxJD").Checked = False
                ' With the J2000 box ticked and no name given, the name ends with " Pos ", the new
                ' item count, " J" and the current year, for example " Pos 3 J" followed by the
                ' year for a third entry.
                Assert.EndsWith(" Pos " & list.Items.Count & " J" & Now.Year, CStr(list.Items(list.Items.Count - 1)))
            End Sub)
    End Sub

#End Region

#Region "Form_Monitor"

    <Fact>
    Public Sub MonitorMenuShowsScopePositionAndKeepsItsSize()
        ConnectMount()
        Place(-1, 30)
        Run(Sub()
                Ctl(Of ToolStripMenuItem)(App.Form1, "ScopePositionToolStripMenuItem").PerformClick()
                Dim f = Forms.Form_Monitor
                Assert.True(f.Visible)
                ' The first two characters of AP_RA are the hours shown after "Ra: ".
                Assert.StartsWith("Ra: " & Mid(App.Form1.AP_RA, 1, 2) & "h ", f.TextPos.Text)
                Assert.Contains("Dec: +30° 00' 00""", f.TextPos.Text)
                f.Size = New Size(520, 300)
                f.Close()
                ' Closing the monitor stores its size in Form1's MonitorW and MonitorH.
                Assert.Equal(520, App.Form1.MonitorW)
                Assert.Equal(300, App.Form1.MonitorH)
            End Sub)
    End Sub

    ''' <summary>Time to the meridian is rounded to whole minutes before it is split into hours and minutes.</summary>
    <Fact>
    Public Sub MonitorShowsFullHourToTheMeridian()
        ConnectMount()
        Place(-0.995, 30) ' 59.7 minutes east of the meridian
        Run(Sub()
                Ctl(Of ToolStripMenuItem)(App.Form1, "ScopePositionToolStripMenuItem").PerformClick()
                ' 59.7 minutes rounds to 60 before the split, giving 01h:00m rather than 00h:59m.
                Assert.Contains("To Meridian (01h:00m)", Forms.Form_Monitor.TextPos.Text)
                Forms.Form_Monitor.Close()
            End Sub)
    End Sub

    ''' <summary>An open monitor says "Not connected" after a disconnect and is filled again by the next connect.</summary>
    <Fact>
    Public Sub MonitorIsUpdatedOnConnect()
        ConnectMount()
        Run(Sub()
                Ctl(Of ToolStripMenuItem)(App.Form1, "ScopePositionToolStripMenuItem").PerformClick()
                ' Clicking ButtonConnect on a connected mount disconnects it, so Update reports
                ' "Not connected".
                App.Form1.ButtonConnect.PerformClick()
                Forms.Form_Monitor.ButtonUpdate.PerformClick()
                Assert.Equal("Not connected", Forms.Form_Monitor.TextPos.Text)
            End Sub)
        ConnectMount()
        Run(Sub()
                ' The reconnect fills the open monitor again without any Update click.
                Assert.StartsWith("Ra: ", Forms.Form_Monitor.TextPos.Text)
                Forms.Form_Monitor.Close()
            End Sub)
    End Sub

#End Region

#Region "Form_TrackingRate"

    <Fact>
    Public Sub TrackingRateSetMakesTheMountDrift()
        ConnectMount()
        Place(-1, 30)
        Try
            Run(Sub()
                    Ctl(Of ToolStripMenuItem)(App.Form1, "GTOCP3TrackingRateButton").PerformClick()
                    Dim f = Forms.Form_TrackingRate
                    f.NumericUpDownRA.Value = 0
                    f.NumericUpDownDEC.Value = 100
                    ' The DEC value reaches Form1's DECrate at once, formatted with a sign and
                    ' five decimals.
                    Assert.Equal("+100.00000", App.Form1.DECrate)
                    f.ButtonSet.PerformClick()
                    Assert.Equal("Rates sent", f.ToolStripStatusLabel.Text)
                End Sub)
            Dim start = Date.UtcNow
            Threading.Thread.Sleep(2000)
            Run(Sub()
                    Ctl(Of Button)(App.Form1, "ButtonRADEC").PerformClick()
                    Forms.Form_RA_DEC.ButtonGetRD.PerformClick()
                End Sub)
            Dim moved = (Run(Function() Forms.Form_RA_DEC.DECd.Value * 3600 + Forms.Form_RA_DEC.DECm.Value * 60 + Forms.Form_RA_DEC.DECs.Value) - 30 * 3600)
            Dim expected = 100 * (Date.UtcNow - start).TotalSeconds
            ' With a DEC rate of 100 arcseconds a second, the moved arcseconds should be near 100
            ' times the elapsed time. The range allows up to 150 fewer, for the delay before the
            ' rate takes hold, and up to 20 more.
            Assert.InRange(CDbl(moved), expected - 150, expected + 20)
        Finally
            Run(Sub()
                    ' The DEC rate is reset even when an assertion fails, so the mount does not
                    ' keep drifting into later tests.
                    Forms.Form_TrackingRate.NumericUpDownDEC.Value = 0
                    Forms.Form_TrackingRate.ButtonSet.PerformClick()
                End Sub)
        End Try
    End Sub

    ''' <summary>The rates live in Form1, so a closed and reopened window shows them again.</summary>
    <Fact>
    Public Sub TrackingRateWindowShowsForm1Rates()
        Run(Sub()
                Dim menu = Ctl(Of ToolStripMenuItem)(App.Form1, "GTOCP3TrackingRateButton")
                menu.PerformClick()
                Forms.Form_TrackingRate.NumericUpDownRAinc.Value = 0.5D
                ' UpButton steps by the 0.5 increment, and Form1 stores that increment as
                ' "00050000".
                Forms.Form_TrackingRate.NumericUpDownRA.UpButton()
                Assert.Equal("00050000", App.Form1.RArateInc)
                Dim rate = App.Form1.RArate
                Forms.Form_TrackingRate.Close()
                menu.PerformClick()
                ' The reopened window reads its value and increment back from Form1, in the same
                ' signed format as RArate.
                Assert.Equal(rate, Format(Forms.Form_TrackingRate.NumericUpDownRA.Value, "+000.00000;-000.00000"))
                Assert.Equal(0.5D, Forms.Form_TrackingRate.NumericUpDownRA.Increment)
                Forms.Form_TrackingRate.NumericUpDownRA.Value = 0
                Forms.Form_TrackingRate.Close()
            End Sub)
    End Sub

#End Region

#Region "Form_Msg"

    ''' <summary>The duration stop timer ends by showing Form_Msg; ticking "do not show" keeps it away until the next connect.</summary>
    <Fact>
    Public Sub StopTimerEndsWithMessageWindowUnlessTicked()
        ConnectMount()
        StartDurationTimer()
        Assert.True(WaitFor(Function() Forms.Form_Msg.Visible))
        Run(Sub()
                Assert.Equal("Tracking stopped by duration timer", Forms.Form_Msg.TextBoxMsg.Text)
                Forms.Form_Msg.CheckBoxDoNotShow.Checked = True
                Forms.Form_Msg.ButtonOK.PerformClick()
            End Sub)
        StartDurationTimer()
        ' On the second run, CheckBoxStopDur unticking shows that the timer fired, and the message
        ' window stays hidden because "do not show" was ticked.
        Assert.True(WaitFor(Function() Not Forms.Form_ControlP.CheckBoxStopDur.Checked))
        Assert.False(Run(Function() Forms.Form_Msg.Visible))
        Run(Sub() App.Form1.ButtonConnect.PerformClick())
        ' The disconnect and reconnect clear MsgDoNotShow.
        ConnectMount()
        Assert.False(Run(Function() App.Form1.MsgDoNotShow))
    End Sub

    ''' <summary>Ticks the duration stop on Settings tab 2 at its shortest (1 minute), then shortens the wait.</summary>
    Private Sub StartDurationTimer()
        Run(Sub()
                Dim cp = Forms.Form_ControlP
                cp.Show()
                cp.TabControlP.SelectedIndex = 2
                cp.TextBoxStopDur.Text = "00:01"
                cp.CheckBoxStopDur.Checked = True
                ' Shortening the timer's interval lets the one-minute duration check fire within
                ' the test's wait.
                App.Form1.TimerMeridianStopDur.Interval = 300
            End Sub)
    End Sub

#End Region

#Region "Settings tab 1 and 5, focuser help"

    ''' <summary>
    ''' The list comes from WMI (Win32_PnPEntity), which Mono lacks: the window opens with an empty
    ''' list and the status line shows WMI's error, while the port lists keep their choice.
    ''' </summary>
    <Fact>
    Public Sub ShowComPortsOpensTheListWindow()
        Run(Sub()
                Dim cp = Forms.Form_ControlP
                cp.Show()
                cp.TabControlP.SelectedIndex = 1
                ' The main port choice is read before the list opens and compared afterwards.
                Dim chosen = Ctl(Of ToolStripComboBox)(App.Form1, "ToolStripComboBoxCom").Text
                cp.ButtonShowCOMports.PerformClick()
                Assert.True(Forms.Form_COM_PORTS.Visible)
                Assert.Empty(Forms.Form_COM_PORTS.ListBox1.Items)
                Assert.Equal(chosen, Ctl(Of ToolStripComboBox)(App.Form1, "ToolStripComboBoxCom").Text)
                Forms.Form_COM_PORTS.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub HelpWindowsOpenFromSettingsAndFocuser()
        Run(Sub()
                Dim cp = Forms.Form_ControlP
                cp.Show()
                cp.TabControlP.SelectedIndex = 5
                cp.ButtonMainKeysHelp.PerformClick()
                Assert.True(Forms.Form_KeysHelp.Visible)
                ' The keys help text lists key 3 and NumPad * as goto #1.
                Assert.Contains("3 or NumPad *    goto #1", Forms.Form_KeysHelp.TextBox1.Text)
                cp.ButtonFocuserHelp.PerformClick()
                Assert.True(Forms.Form_FocusHelp.Visible)
                Forms.Form_KeysHelp.Close()
                Forms.Form_FOCUS.Show()
                ' Form_FocusHelp is already open from Settings, so the first click on LabelKeyHelp
                ' hides it and the second shows it again.
                Click(Forms.Form_FOCUS.LabelKeyHelp)
                Assert.False(Forms.Form_FocusHelp.Visible)
                Click(Forms.Form_FOCUS.LabelKeyHelp)
                Assert.True(Forms.Form_FocusHelp.Visible)
                Assert.Contains("MoonLite", Forms.Form_FocusHelp.TextBox1.Text)
                Forms.Form_FocusHelp.Close()
                Forms.Form_FOCUS.Hide()
            End Sub)
    End Sub

    ''' <summary>The splash is modal (ShowDialog), so the click is posted and the test waits for it.</summary>
    <Fact>
    Public Sub SplashScreenOpensFromSettingsAndClosesOnClick()
        Run(Sub()
                Dim cp = Forms.Form_ControlP
                cp.Show()
                cp.TabControlP.SelectedIndex = 5
                ' The click is queued with BeginInvoke so that this Run returns while the modal
                ' splash is open.
                cp.BeginInvoke(Sub() cp.ButtonShowSplash.PerformClick())
            End Sub)
        Assert.True(WaitFor(Function() Forms.SplashScreen1.Visible))
        Run(Sub()
                ' The version label joins "V21.3", two spaces and Form1's Version_Date.
                Assert.Equal("Version: V21.3  " & App.Form1.Version_Date, Forms.SplashScreen1.Version.Text)
                Assert.NotEqual("", Forms.SplashScreen1.ApplicationTitle.Text)
                Click(Forms.SplashScreen1.Version)
            End Sub)
        Assert.True(WaitFor(Function() Not Forms.SplashScreen1.Visible))
    End Sub

#End Region

    ''' <summary>Puts the stand-in mount, tracking, at an hour angle and Dec, as if moved by hand; returns its RA.</summary>
    Private Function Place(hourAngle As Double, dec As Double) As Double
        ' The RA is rounded to tenths of a second, at 36000 per hour, and wrapped at 864000 (24
        ' h). For an LST of 10.0 and an hour angle of -1: 11 × 15 = 165°, which gives 11 h, then
        ' 396000 tenths, then 11.0 h.
        Dim ra = (Math.Round(MountModel.Norm360((Mount.Lst - hourAngle) * 15) / 15 * 36000) Mod 864000) / 36000
        ' Everything is stopped first and tracking code 2 is set, so the sync leaves a tracking
        ' mount at the target instead of one still slewing.
        Mount.StopAll()
        Mount.TrackCode = 2
        Mount.TargetRa = ra
        Mount.TargetDec = dec
        Mount.SyncToTarget()
        Return ra
    End Function

    Private Shared Sub AssertShows(f As PrinoLia.Form_RA_DEC, ra As Double, dec As Double)
        ' Hours are built from the four RA fields, with RAss counted as tenths of a second.
        Dim h = f.RAh.Value + f.RAm.Value / 60 + (f.RAs.Value + f.RAss.Value / 10) / 3600
        Dim d = (f.DECd.Value + f.DECm.Value / 60 + f.DECs.Value / 3600) * If(f.DECminus.Checked, -1, 1)
        Assert.InRange(CDbl(h), ra - 0.00003, ra + 0.00003)
        ' The Dec tolerance of 0.0003° is about one arcsecond.
        Assert.InRange(CDbl(d), dec - 0.0003, dec + 0.0003)
    End Sub

    ''' <summary>A key pressed and released on the main window's keyboard control (KB).</summary>
    Private Shared Sub Key(k As Keys)
        Dim kc = App.Form1.KeyControl
        Raise(kc, "OnKeyDown", New KeyEventArgs(k))
        Raise(kc, "OnKeyUp", New KeyEventArgs(k))
    End Sub


End Class
