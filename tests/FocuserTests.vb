' The focuser jobs: Form1's FC button opens the focuser chosen in its list; each window is used
' as a user would, against the stand-ins (the mount's focus port, the AGF box on COM8 and the
' MoonLite-style focuser on COM9, both linked by socat).
Imports System.Threading
Imports PrinoLia.My.MyProject

''' <summary>
''' Drives the three focuser windows that Form1's focuser list and ButtonFocus open: Form_FOCUS
''' against the focus position held by MountModel, Form_FocusAGF over COM8, and Form_FocusML over
''' COM9, with COM18 used for the timeout case. Each test opens its window through OpenFocuser,
''' works its buttons, keys and menu items, then compares the window's count and position boxes with
''' the model's FocusPosition or with the counts the device writes into the window's log. Timed and
''' held moves are measured with Thread.Sleep, so their checks use ranges rather than exact steps.
''' Each WaitFor result is asserted, so a state that never arrives fails the test.
''' ReadTimeoutComboBox is changed and then restored inside the one test that needs it.
''' </summary>
Public Class FocuserTests
    Inherits FromStart

    ''' <summary>
    ''' Raises a key-down and then a key-up on the same control, so it sees one complete press and
    ''' release. On the ML window's key control, one such press moves a motor by its increment.
    ''' </summary>
    Private Shared Sub Press(key As Control, code As Keys)
        Raise(key, "OnKeyDown", New KeyEventArgs(code))
        Raise(key, "OnKeyUp", New KeyEventArgs(code))
    End Sub

    ' Picks the focuser in Form1's list and clicks FC.
    Private Shared Sub OpenFocuser(index As Integer)
        ' The index has to be set before the click. The tests use index 0 for Form_FOCUS, 1 for
        ' Form_FocusAGF and 2 for Form_FocusML.
        Ctl(Of ComboBox)(App.Form1, "ComboBoxFocuser").SelectedIndex = index
        Ctl(Of Button)(App.Form1, "ButtonFocus").PerformClick()
    End Sub

    Private Shared Sub SelectPort(list As ToolStripComboBox, name As String)
        ' For a name that is not in the list, IndexOf gives -1, and that clears the selection
        ' instead of throwing.
        list.SelectedIndex = list.Items.IndexOf(name)
    End Sub

    ''' <summary>
    ''' With the time box ticked, NumericUpDownFocus is read as milliseconds: 600 ms at the model's
    ''' slow rate of 20 steps a second gives about 12 steps. The test then covers overlapping timed
    ''' moves, Stop, a held button, the keyboard hand-off and the Zero and help labels.
    ''' </summary>
    <Fact>
    Public Sub MountFocusPortMovesTimedHeldAndHome()
        Dim model = MountModel.Instance
        ConnectMount()
        Run(Sub()
                OpenFocuser(0)
                Dim f = Forms.Form_FOCUS
                Assert.True(f.Visible)
                f.RadioButtonFocusSlow.Checked = True
                f.CheckBoxFocusTime.Checked = True
                f.NumericUpDownFocus.Value = 600
            End Sub)
        ' The test waits until the model reports the slow rate before it samples the start
        ' position, so the timed move that follows is measured at 20 steps a second.
        Assert.True(WaitFor(Function() Not model.FocusFast, 5))
        Dim start = model.FocusPosition
        Run(Sub() Forms.Form_FOCUS.ButtonFocusOut.PerformClick())
        ' Form_FOCUS writes its count with two spaces before the direction. The count text only
        ' reaches its final value once the timed move has ended.
        Assert.True(WaitFor(Function() Forms.Form_FOCUS.TextBoxFocusCount.Text = "600  Out"))
        Assert.InRange(model.FocusPosition - start, 10, 14)     ' 0.6 s at 20 a second
        Run(Sub() Forms.Form_FOCUS.ButtonFocusRestore.PerformClick())
        ' Restore moves back by the shown count, so the count returns to "0" and the position
        ' lands within two steps of where it started.
        Assert.True(WaitFor(Function() Forms.Form_FOCUS.TextBoxFocusCount.Text = "0"))
        Assert.InRange(model.FocusPosition - start, -2, 2)
        ' A timed In started during a longer timed Out: the count ends at the In alone.
        Run(Sub()
                Forms.Form_FOCUS.NumericUpDownFocus.Value = 2000
                Forms.Form_FOCUS.ButtonFocusOut.PerformClick()
                Forms.Form_FOCUS.NumericUpDownFocus.Value = 500
                Forms.Form_FOCUS.ButtonFocusIn.PerformClick()
            End Sub)
        ' Waiting 2.5 s outlasts even the 2000 ms Out, so the check below sees the final count
        ' whichever move had been left running.
        Thread.Sleep(2500)
        Run(Sub() Assert.Equal("-500  In", Forms.Form_FOCUS.TextBoxFocusCount.Text))
        Run(Sub()
                Forms.Form_FOCUS.NumericUpDownFocus.Value = 5000
                Forms.Form_FOCUS.ButtonFocusIn.PerformClick()
            End Sub)
        Thread.Sleep(300)
        Run(Sub()
                Forms.Form_FOCUS.ButtonFocusStop.PerformClick()
                ' TimerI must already be off right after the Stop click, inside the same Run,
                ' before any tick could restart the move.
                Assert.False(Forms.Form_FOCUS.TimerI.Enabled)
            End Sub)
        Thread.Sleep(150)
        start = model.FocusPosition
        Thread.Sleep(300)
        ' A 150 ms settle, then two samples 300 ms apart: equal positions show that the motor
        ' stopped, not only the timer.
        Assert.Equal(start, model.FocusPosition)

        ' Held: In while the button is down, Stop on release; then Zero, KB and "?".
        Run(Sub()
                Forms.Form_FOCUS.CheckBoxFocusTime.Checked = False
                Forms.Form_FOCUS.RadioButtonFocusFast.Checked = True
                ' Unticking the time box makes the In button act while it is held down. Fast rate
                ' is chosen so the 0.5 s hold covers about 100 steps.
                Raise(Forms.Form_FOCUS.ButtonFocusIn, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
            End Sub)
        Thread.Sleep(500)
        Run(Sub() Raise(Forms.Form_FOCUS.ButtonFocusIn, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)))
        Thread.Sleep(150)
        ' The held result is kept so that the later keyboard move can be measured on its own, as
        ' the extra distance beyond it.
        Dim held = model.FocusPosition - start
        Assert.InRange(held, -140, -80)                          ' about 0.5 s at 200 a second
        Thread.Sleep(300)
        Assert.Equal(held, model.FocusPosition - start)          ' stopped
        ' KB hands the keys to Form1's key control: PgDn held moves Out.
        Run(Sub()
                ' KB passes keys to Form1's KeyControl. PageDown held for 300 ms at the fast rate
                ' gives about 60 steps Out, inside the 40 to 100 window checked below.
                Forms.Form_FOCUS.ButtonKeyboard.PerformClick()
                Raise(App.Form1.KeyControl, "OnKeyDown", New KeyEventArgs(Keys.PageDown))
            End Sub)
        Thread.Sleep(300)
        Run(Sub() Raise(App.Form1.KeyControl, "OnKeyUp", New KeyEventArgs(Keys.PageDown)))
        Thread.Sleep(150)
        Assert.InRange(model.FocusPosition - start - held, 40, 100)
        Run(Sub()
                Dim f = Forms.Form_FOCUS
                ' While the keyboard is active, KB shows Form1's ActiveColor.
                Assert.Equal(App.Form1.ActiveColor, f.ButtonKeyboard.BackColor)
                ' After the keyboard Out, the count box still carries the sign and direction of
                ' the earlier held In, and Restore remains enabled.
                Assert.Matches("^-\d+  In$", f.TextBoxFocusCount.Text)
                Assert.True(f.ButtonFocusRestore.Enabled)
                ' LabelClearFocus sets the count to "0" without moving the motor.
                Raise(f.LabelClearFocus, "OnClick", EventArgs.Empty)
                Assert.Equal("0", f.TextBoxFocusCount.Text)
                ' LabelKeyHelp toggles Form_FocusHelp: the first click shows it and the second
                ' hides it again before the window closes.
                Raise(f.LabelKeyHelp, "OnClick", EventArgs.Empty)
                Assert.True(Forms.Form_FocusHelp.Visible)
                Raise(f.LabelKeyHelp, "OnClick", EventArgs.Empty)
                f.ButtonClose.PerformClick()
                Assert.False(f.Visible)
            End Sub)
    End Sub

    ' The count the AGF stand-in last reported for a motor ("M1 stop, stopped, count 500").
    Private Shared Function BoxCount(log As String, motor As Integer) As Integer
        ' The optional "stop, " group matches both report forms. The last match is the device's
        ' latest count for that motor, so "M1 stop, stopped, count 500" yields 500. With no match
        ' the index is -1 and the lookup throws, which fails the test.
        Dim found = Text.RegularExpressions.Regex.Matches(log, "M" & motor & " (?:stop, )?stopped, count (-?\d+)")
        Return CInt(found(found.Count - 1).Groups(1).Value)
    End Function

    ''' <summary>
    ''' The AGF window tracks its own In/Out count while the box reports its own motor counts. The
    ''' test compares the two for timed, held, Home and Stop moves on both motors, then checks the
    ''' debug and version replies.
    ''' </summary>
    <Fact>
    Public Sub AgfBoxRunsBothMotorsTimedHeldAndHome()
        Dim f As PrinoLia.Form_FocusAGF = Nothing
        Dim start1, start2 As Integer
        Run(Sub()
                OpenFocuser(1)
                f = Forms.Form_FocusAGF
                Assert.True(f.Visible)
            End Sub)
        ' COM8 is linked before the window's port list is asked to select it.
        Link("COM8", Net & ".1", 7801)
        Run(Sub()
                SelectPort(f.ToolStripComboBoxCom, "COM8")
                f.ButtonConnect.PerformClick()
                Assert.Contains("AGF focus box 1.0", f.TextBox1.Text)
                ' The reset makes the box report both motors' counts, and these are taken as the
                ' baselines start1 and start2.
                f.InitializeResetControllerToolStripMenuItem.PerformClick()

                start1 = BoxCount(f.TextBox1.Text, 1)
                start2 = BoxCount(f.TextBox1.Text, 2)

                f.ShowCommandsSentToolStripMenuItem.Checked = False
                ' After the box is unticked and clicked, sent commands appear in the log, and the
                ' check on ":F+0500#" below depends on that.
                f.ShowCommandsSentToolStripMenuItem.PerformClick()

                f.CheckBoxFocusTime.Checked = True
                f.NumericUpDownFocus.Value = 500
                f.ButtonOut.PerformClick()
                ' A timed Out of 500 goes out as F with a sign and four digits, followed by the
                ' direction tag.
                Assert.Contains("AGF --> :F+0500# OutS", f.TextBox1.Text)
            End Sub)
        ' The AGF window writes its count with a single space, unlike Form_FOCUS.
        Assert.True(WaitFor(Function() f.TextBoxIOcount.Text = "500 Out"))
        Run(Sub() Assert.Equal(start1 + 500, BoxCount(f.TextBox1.Text, 1)))

        ' Held Out, then Home runs In for the count and lands on zero.
        Run(Sub()
                f.CheckBoxFocusTime.Checked = False
                Raise(f.ButtonOut, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
            End Sub)
        Thread.Sleep(400)
        Run(Sub()
                Raise(f.ButtonOut, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                Assert.Matches("^\d+ Out$", f.TextBoxIOcount.Text)
                ' After the held Out, the window's count (the number before " Out") and the box's
                ' motor 1 travel agree within 30 steps.
                Assert.InRange(BoxCount(f.TextBox1.Text, 1) - start1 - CInt(f.TextBoxIOcount.Text.Split(" "c)(0)), -30, 30)
                ' Home runs In by the shown count. The window then shows "0 Out" and the box's
                ' count ends within 60 of its baseline.
                f.ButtonHomeF.PerformClick()
            End Sub)
        Assert.True(WaitFor(Function() f.TextBoxIOcount.Text = "0 Out"))
        Run(Sub() Assert.InRange(BoxCount(f.TextBox1.Text, 1) - start1, -60, 60))

        ' Motor 2: reversed timed In runs the motor out; Stop ends a long move; keys hold it; Zero.
        Run(Sub()
                f.TabControl1.SelectedIndex = 1
                ' With motor 2 reversed, the In button sends the O command with a plus sign, so
                ' the box counts +300 while the window shows "-300 In".
                f.CheckBoxRev2.Checked = True
                f.CheckBoxfocusTime2.Checked = True
                f.NumericUpDownFocus2.Value = 300
                f.ButtonIn2.PerformClick()
                Assert.Contains(":O+0300# In2S", f.TextBox1.Text)
            End Sub)
        Assert.True(WaitFor(Function() f.TextBoxIOcount2.Text = "-300 In"))
        Run(Sub()
                Assert.Equal(start2 + 300, BoxCount(f.TextBox1.Text, 2))
                f.CheckBoxRev2.Checked = False
                f.NumericUpDownFocus2.Value = 5000
                f.ButtonOut2.PerformClick()
            End Sub)
        Thread.Sleep(300)
        Run(Sub()
                f.ButtonFocusStop2.PerformClick()
                ' A 5000 Out is stopped after about 0.3 s. The box's motor 2 count must have
                ' gained 400 to 700 beyond the earlier 300.
                Assert.InRange(BoxCount(f.TextBox1.Text, 2) - start2, 300 + 400, 300 + 700)
                f.CheckBoxfocusTime2.Checked = False
                Dim key = Ctl(Of PrinoLia.KeyButton)(f, "KeyControl")
                ' The "[" key, held on the window's KeyControl for 300 ms with the time box
                ' unticked, moves motor 2 In.
                Raise(key, "OnKeyDown", New KeyEventArgs(Keys.OemOpenBrackets))
            End Sub)
        Thread.Sleep(300)
        Run(Sub()
                Raise(Ctl(Of PrinoLia.KeyButton)(f, "KeyControl"), "OnKeyUp", New KeyEventArgs(Keys.OemOpenBrackets))
                Assert.Matches("^-\d+ In$", f.TextBoxIOcount2.Text)
                f.ButtonClearFocus2.PerformClick()
                Assert.Equal("0", f.TextBoxIOcount2.Text)
                f.EnableControllerDebugToolStripMenuItem.PerformClick()
                ' The debug reply in the log ends with a CR followed by the log's CRLF. Clicking
                ' the item a second time toggles debug back off.
                Assert.EndsWith("Debug on" & vbCr & vbCrLf, f.TextBox1.Text)
                f.EnableControllerDebugToolStripMenuItem.PerformClick()
                f.ServoControllerVersionToolStripMenuItem.PerformClick()
                Assert.EndsWith("AGF focus box 1.0" & vbCr & vbCrLf, f.TextBox1.Text)
                ' A second Connect click disconnects, and TabPage1 is disabled while no port is
                ' open.
                f.ButtonConnect.PerformClick()
                Assert.False(f.TabPage1.Enabled)
                f.ButtonClose.PerformClick()
            End Sub)
    End Sub

    ' Opens the MoonLite window through FC and connects it to a port (disconnecting first).
    Private Shared Function OpenMoonLite(port As String, stand As Integer, dual As Boolean) As PrinoLia.Form_FocusML
        ' f is assigned inside the lambda passed to Run and read after it. Because the lambda
        ' captures the local, the window set there is what the function returns.
        Dim f As PrinoLia.Form_FocusML = Nothing
        Run(Sub()
                OpenFocuser(2)
                f = Forms.Form_FocusML
                Assert.True(f.Visible)
                ' An open port is closed first, so the Connect click below opens the newly chosen
                ' port rather than closing the current one.
                If f.SerialPort1.IsOpen Then f.ButtonConnect.PerformClick()
                ' The dual-motor item toggles on each click, so it is clicked only when its state
                ' differs from the one wanted.
                If f.DualMotorController.Checked <> dual Then f.DualMotorController.PerformClick()
            End Sub)
        Link(port, Net & ".1", stand)
        Run(Sub()
                SelectPort(f.ToolStripComboBoxCom, port)
                f.ButtonConnect.PerformClick()
            End Sub)
        Return f
    End Function

    Private Shared Function Stopped(f As PrinoLia.Form_FocusML) As Boolean
        ' The result is true once both motor timers are off, meaning every requested move has
        ' finished. The WaitFor result is returned so callers can assert on it.
        Return WaitFor(Function() Not f.TimerM1.Enabled AndAlso Not f.TimerM2.Enabled)
    End Function

    ''' <summary>
    ''' Motor 1 covers increments, save and restore, set/get/move to a new position, speed, step
    ''' mode and a stopped long move. Motor 2 is moved by key, followed by the temperature,
    ''' running-state and backlight queries.
    ''' </summary>
    <Fact>
    Public Sub MoonLiteMovesBothMotorsToPositionsAndByIncrements()
        Dim f = OpenMoonLite("COM9", 7802, True)
        Dim p1, p2 As Integer
        Run(Sub()
                Assert.Equal("250 PPS", f.TextBoxGetSpeed1.Text)
                Assert.Equal("Full", f.TextBoxStep1.Text)
                Assert.Equal("250 PPS", f.TextBoxGetSpeed2.Text)
                p1 = CInt(f.TextBoxCurPos1.Text)
                p2 = CInt(f.TextBoxCurPos2.Text)
                f.ComboBoxInc1.SelectedItem = "100"
                f.ButtonOut1.PerformClick()
                Assert.True(f.LabelMovingM1.Visible)
            End Sub)
        Assert.True(Stopped(f))
        Run(Sub()
                ' Positions show as five digits: if p1 were 12, a 100 Out would read "00112".
                Assert.Equal(Format(p1 + 100, "00000"), f.TextBoxCurPos1.Text)
                Assert.Equal("100 Out", f.TextBoxIOcount1.Text)
                Assert.False(f.LabelMovingM1.Visible)
                ' The position saved here is p1+100. The new position is cleared and then fetched
                ' again, so the p1+40 seen afterwards comes from the device, not from the typed
                ' text.
                f.ButtonSavePos1.PerformClick()
                f.TextBoxNewPos1.Text = Format(p1 + 40, "00000")
                f.ButtonSetNewPos1.PerformClick()
                f.TextBoxNewPos1.Text = ""
                f.ButtonGetNewPos1.PerformClick()
                Assert.Equal(Format(p1 + 40, "00000"), f.TextBoxNewPos1.Text)
                f.ButtonMoveNewPos1.PerformClick()
            End Sub)
        Assert.True(Stopped(f))
        Run(Sub()
                Assert.Equal(Format(p1 + 40, "00000"), f.TextBoxCurPos1.Text)
                f.ButtonRestorePos1.PerformClick()
            End Sub)
        Assert.True(Stopped(f))
        Run(Sub()
                Assert.Equal(Format(p1 + 100, "00000"), f.TextBoxCurPos1.Text)
                f.ComboBoxMotorSpeed1.SelectedIndex = 3
                f.ButtonSetSpeed1.PerformClick()
                ' Speed index 3 reads back from the device as "125 PPS".
                Assert.Equal("125 PPS", f.TextBoxGetSpeed1.Text)
                f.ButtonSetStepHalf1.PerformClick()
                Assert.Equal("Half", f.TextBoxStep1.Text)
                f.ButtonSetStepFull1.PerformClick()
                Assert.Equal("Full", f.TextBoxStep1.Text)
                ' In by 1000 at 125 a second, stopped on the way.
                f.ComboBoxInc1.SelectedItem = "1000"
                ' The count is updated by the requested amount when the move starts: 100 Out plus
                ' 1000 In gives "-900 In", even though Stop ends the travel after about 0.4 s.
                f.ButtonIn1.PerformClick()
            End Sub)
        Thread.Sleep(400)
        Run(Sub() f.ButtonFocusStop1.PerformClick())
        Assert.True(Stopped(f))
        Run(Sub()
                ' At 125 a second, 0.4 s covers about 50 steps, so the position lies somewhere
                ' between the full move's end and 10 steps short of the start.
                Assert.InRange(CInt(f.TextBoxCurPos1.Text), p1 + 100 - 900, p1 + 100 - 10)
                Assert.Equal("-900 In", f.TextBoxIOcount1.Text)
                Raise(f.LabelZeroInOut1, "OnClick", EventArgs.Empty)
                Assert.Equal("0", f.TextBoxIOcount1.Text)
                f.ComboBoxMotorSpeed1.SelectedIndex = 4
                f.ButtonSetSpeed1.PerformClick()

                ' Motor 2 by key: PgUp moves In by its increment.
                f.TabControl1.SelectedIndex = 1
                f.ComboBoxInc2.SelectedItem = "50"
                ' With tab 1 selected, PageUp on KeyControl moves motor 2 In by ComboBoxInc2's 50.
                Press(Ctl(Of PrinoLia.KeyButton)(f, "KeyControl"), Keys.PageUp)
                Assert.True(f.LabelMovingM2.Visible)
            End Sub)
        Assert.True(Stopped(f))
        Run(Sub()
                Assert.Equal(Format(p2 - 50, "00000"), f.TextBoxCurPos2.Text)
                Assert.Equal("-50 In", f.TextBoxIOcount2.Text)
                f.CheckRunningForMotor2ToolStripMenuItem.PerformClick()
                ' Each menu query writes its reply as the log's last line, so each check looks
                ' only at the end of TextBox1.
                Assert.EndsWith("Motor 2 Not Moving" & vbCrLf, f.TextBox1.Text)
                f.GetTemperatureToolStripMenuItem.PerformClick()
                Assert.EndsWith("Current temperature 22.0°C (71.6°F)" & vbCrLf, f.TextBox1.Text)
                f.ComboBoxRedBacklight.SelectedIndex = 200
                f.SetRedLedBacklight.PerformClick()
                f.GetRedLedBacklight.PerformClick()
                Assert.EndsWith("Current RED Led Backlight value 200" & vbCrLf, f.TextBox1.Text)
                f.ButtonConnect.PerformClick()
                Assert.False(f.TabPage1.Enabled)
                f.ButtonClose.PerformClick()
            End Sub)
    End Sub

    ''' <summary>
    ''' Each typed position goes out as four hex digits and is read back as five decimal digits. 16
    ''' becomes 0010 and 43981 becomes ABCD, while 99999 exceeds 65535 and goes out as FFFF, reading
    ''' back as 65535.
    ''' </summary>
    <Fact>
    Public Sub MoonLitePositionsTravelAsFourHexDigits()
        Dim f = OpenMoonLite("COM9", 7802, False)
        Run(Sub()
                f.ShowCommandsSent.Checked = True
                f.TabControl1.SelectedIndex = 0
                Dim shown As New List(Of String)
                For Each typed In {"99999", "00016", "43981"}
                    f.TextBoxCurPos1.Text = typed
                    f.ButtonSetCurPos1.PerformClick()
                    ' The box is cleared before Get, so the value added to shown is the device's
                    ' reply and not the typed text.
                    f.TextBoxCurPos1.Text = ""
                    f.ButtonGetCurPos1.PerformClick()
                    shown.Add(f.TextBoxCurPos1.Text)
                Next
                Assert.Contains("M1--> :SPFFFF#", f.TextBox1.Text)
                Assert.Contains("M1--> :SP0010#", f.TextBox1.Text)
                Assert.Contains("M1--> :SPABCD#", f.TextBox1.Text)
                Assert.Equal({"65535", "00016", "43981"}, shown)
                ' With the dual-motor item unticked, TabPage2 stays disabled.
                Assert.False(f.TabPage2.Enabled)
                f.ShowCommandsSent.Checked = False
                f.ButtonConnect.PerformClick()
            End Sub)
    End Sub

    <Fact>
    Public Sub MoonLiteFirmwareIsTwoCharactersAndOtherRepliesTimeOut()
        Dim f = OpenMoonLite("COM9", 7802, False)
        Run(Sub()
                f.ClearLoggingToolStripMenuItem.PerformClick()
                f.ServoControllerVersionToolStripMenuItem.PerformClick()
                ' The firmware reply is two characters, "10", and it arrives without a timeout
                ' entry in the log.
                Assert.EndsWith("Firmware verison 10" & vbCrLf, f.TextBox1.Text)
                Assert.DoesNotContain("Timeout", f.TextBox1.Text)
                f.ButtonConnect.PerformClick()
            End Sub)
        ' A device whose replies never end in "#" (the AGF box): each query gives up after the
        ' read timeout, and the position box keeps what it showed.
        Dim timeout = Run(Function() Forms.Form_ControlP.ReadTimeoutComboBox.SelectedIndex)
        Run(Sub()
                Forms.Form_ControlP.ReadTimeoutComboBox.SelectedIndex = 0
                ' The position box is preset here, so the check below can show that a failed read
                ' leaves it unchanged.
                f.TextBoxCurPos1.Text = "00123"
            End Sub)
        Dim watch = Stopwatch.StartNew()
        ' COM18 is linked to the same port, 7801, as the AGF box. Connecting makes three queries,
        ' and each of them ends in a read timeout, which together take 3 to 7 s.
        f = OpenMoonLite("COM18", 7801, False)
        Run(Sub()
                Assert.InRange(watch.Elapsed.TotalSeconds, 3, 7)
                Assert.Equal(3, Text.RegularExpressions.Regex.Matches(f.TextBox1.Text, "Timeout reading response").Count)
                Assert.Equal("00123", f.TextBoxCurPos1.Text)
                f.ButtonConnect.PerformClick()
                Forms.Form_ControlP.ReadTimeoutComboBox.SelectedIndex = timeout
            End Sub)
    End Sub

End Class
