' The focuser jobs: Form1's FC button opens the focuser chosen in its list; each window is used
' as a user would, against the stand-ins (the mount's focus port, the AGF box on COM8 and the
' MoonLite-style focuser on COM9, both linked by socat).
Imports System.Reflection
Imports System.Threading
Imports PrinoLia.My.MyProject

Public Class FocuserTests

    Private Shared ReadOnly Net As String = If(Environment.GetEnvironmentVariable("PRINOLIA_TEST_NET"), "127.0.0")

    ' Raises what a mouse or keyboard would (MouseDown/Up, KeyDown/Up, Click on a label).
    Private Shared Sub Raise(target As Control, method As String, args As EventArgs)
        GetType(Control).GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, {args})
    End Sub

    Private Shared Sub Press(key As Control, code As Keys)
        Raise(key, "OnKeyDown", New KeyEventArgs(code))
        Raise(key, "OnKeyUp", New KeyEventArgs(code))
    End Sub

    ' Picks the focuser in Form1's list and clicks FC.
    Private Shared Sub OpenFocuser(index As Integer)
        Ctl(Of ComboBox)(App.Form1, "ComboBoxFocuser").SelectedIndex = index
        Ctl(Of Button)(App.Form1, "ButtonFocus").PerformClick()
    End Sub

    Private Shared Sub SelectPort(list As ToolStripComboBox, name As String)
        list.SelectedIndex = list.Items.IndexOf(name)
    End Sub

    <Fact>
    Public Sub MountFocusPortMovesTimedHeldAndHome()
        Dim model = MountModel.Instance
        Dim connected = Run(Function() App.Form1.SocketIsOpen)
        Run(Sub()
                If Not App.Form1.SocketIsOpen Then
                    SelectPort(Ctl(Of ToolStripComboBox)(App.Form1, "ToolStripComboBoxCom"), "Network")
                    App.Form1.ButtonConnect.PerformClick()
                End If
                OpenFocuser(0)
                Dim f = Forms.Form_FOCUS
                Assert.True(f.Visible)
                f.RadioButtonFocusSlow.Checked = True
                f.CheckBoxFocusTime.Checked = True
                f.NumericUpDownFocus.Value = 600
            End Sub)
        Assert.True(WaitFor(Function() Not model.FocusFast, 5))
        Dim start = model.FocusPosition
        Run(Sub() Forms.Form_FOCUS.ButtonFocusOut.PerformClick())
        Assert.True(WaitFor(Function() Forms.Form_FOCUS.TextBoxFocusCount.Text = "600  Out"))
        Assert.InRange(model.FocusPosition - start, 10, 14)     ' 0.6 s at 20 a second
        Run(Sub() Forms.Form_FOCUS.ButtonFocusRestore.PerformClick())
        Assert.True(WaitFor(Function() Forms.Form_FOCUS.TextBoxFocusCount.Text = "0"))
        Assert.InRange(model.FocusPosition - start, -2, 2)

        ' Held: In while the button is down, Stop on release; then Zero, KB and "?".
        Run(Sub()
                Forms.Form_FOCUS.CheckBoxFocusTime.Checked = False
                Forms.Form_FOCUS.RadioButtonFocusFast.Checked = True
                Raise(Forms.Form_FOCUS.ButtonFocusIn, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
            End Sub)
        Thread.Sleep(500)
        Run(Sub() Raise(Forms.Form_FOCUS.ButtonFocusIn, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)))
        Dim held = model.FocusPosition - start
        Assert.InRange(held, -140, -80)                          ' about 0.5 s at 200 a second
        Thread.Sleep(300)
        Assert.Equal(held, model.FocusPosition - start)          ' stopped
        ' KB hands the keys to Form1's key control: PgDn held moves Out.
        Run(Sub()
                Forms.Form_FOCUS.ButtonKeyboard.PerformClick()
                Raise(App.Form1.KeyControl, "OnKeyDown", New KeyEventArgs(Keys.PageDown))
            End Sub)
        Thread.Sleep(300)
        Run(Sub() Raise(App.Form1.KeyControl, "OnKeyUp", New KeyEventArgs(Keys.PageDown)))
        Assert.InRange(model.FocusPosition - start - held, 40, 100)
        Run(Sub()
                Dim f = Forms.Form_FOCUS
                Assert.Equal(App.Form1.ActiveColor, f.ButtonKeyboard.BackColor)
                Assert.Matches("^-\d+  In$", f.TextBoxFocusCount.Text)
                Assert.True(f.ButtonFocusRestore.Enabled)
                Raise(f.LabelClearFocus, "OnClick", EventArgs.Empty)
                Assert.Equal("0", f.TextBoxFocusCount.Text)
                Raise(f.LabelKeyHelp, "OnClick", EventArgs.Empty)
                Assert.True(Forms.Form_FocusHelp.Visible)
                Raise(f.LabelKeyHelp, "OnClick", EventArgs.Empty)
                f.ButtonClose.PerformClick()
                Assert.False(f.Visible)
                If Not connected Then App.Form1.ButtonConnect.PerformClick()
            End Sub)
    End Sub

    ' The count the AGF stand-in last reported for a motor ("M1 stop, stopped, count 500").
    Private Shared Function BoxCount(log As String, motor As Integer) As Integer
        Dim found = Text.RegularExpressions.Regex.Matches(log, "M" & motor & " (?:stop, )?stopped, count (-?\d+)")
        Return CInt(found(found.Count - 1).Groups(1).Value)
    End Function

    <Fact>
    Public Sub AgfBoxRunsBothMotorsTimedHeldAndHome()
        Dim f As PrinoLia.Form_FocusAGF = Nothing
        Dim start1, start2 As Integer
        Run(Sub()
                OpenFocuser(1)
                f = Forms.Form_FocusAGF
                Assert.True(f.Visible)
            End Sub)
        Link("COM8", Net & ".1", 7801)
        Run(Sub()
                SelectPort(f.ToolStripComboBoxCom, "COM8")
                f.ButtonConnect.PerformClick()
                Assert.Contains("AGF focus box 1.0", f.TextBox1.Text)
                f.InitializeResetControllerToolStripMenuItem.PerformClick()

                start1 = BoxCount(f.TextBox1.Text, 1)
                start2 = BoxCount(f.TextBox1.Text, 2)

                f.ShowCommandsSentToolStripMenuItem.Checked = False
                f.ShowCommandsSentToolStripMenuItem.PerformClick()

                f.CheckBoxFocusTime.Checked = True
                f.NumericUpDownFocus.Value = 500
                f.ButtonOut.PerformClick()
                Assert.Contains("AGF --> :F+0500# OutS", f.TextBox1.Text)
            End Sub)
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
                Assert.InRange(BoxCount(f.TextBox1.Text, 1) - start1 - CInt(f.TextBoxIOcount.Text.Split(" "c)(0)), -30, 30)
                f.ButtonHomeF.PerformClick()
            End Sub)
        Assert.True(WaitFor(Function() f.TextBoxIOcount.Text = "0 Out"))
        Run(Sub() Assert.InRange(BoxCount(f.TextBox1.Text, 1) - start1, -60, 60))

        ' Motor 2: reversed timed In runs the motor out; Stop ends a long move; keys hold it; Zero.
        Run(Sub()
                f.TabControl1.SelectedIndex = 1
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
                Assert.InRange(BoxCount(f.TextBox1.Text, 2) - start2, 300 + 400, 300 + 700)
                f.CheckBoxfocusTime2.Checked = False
                Dim key = Ctl(Of PrinoLia.KeyButton)(f, "KeyControl")
                Raise(key, "OnKeyDown", New KeyEventArgs(Keys.OemOpenBrackets))
            End Sub)
        Thread.Sleep(300)
        Run(Sub()
                Raise(Ctl(Of PrinoLia.KeyButton)(f, "KeyControl"), "OnKeyUp", New KeyEventArgs(Keys.OemOpenBrackets))
                Assert.Matches("^-\d+ In$", f.TextBoxIOcount2.Text)
                f.ButtonClearFocus2.PerformClick()
                Assert.Equal("0", f.TextBoxIOcount2.Text)
                f.EnableControllerDebugToolStripMenuItem.PerformClick()
                Assert.EndsWith("Debug on" & vbCr & vbCrLf, f.TextBox1.Text)
                f.EnableControllerDebugToolStripMenuItem.PerformClick()
                f.ServoControllerVersionToolStripMenuItem.PerformClick()
                Assert.EndsWith("AGF focus box 1.0" & vbCr & vbCrLf, f.TextBox1.Text)
                f.ButtonConnect.PerformClick()
                Assert.False(f.TabPage1.Enabled)
                f.ButtonClose.PerformClick()
            End Sub)
    End Sub

End Class
