' Controls a focuser through Form1.AP_Command and keeps FocusCount, a signed tally of motor run
' time in milliseconds where negative means inward and positive means outward. In timed mode a
' click runs the motor for the up-down's milliseconds. A one-shot timer (TimerI or TimerO) then
' sends FocusStop and snaps the count to the precomputed FocusRealCount, while TimerProgI or
' TimerProgO steps the display in between. In hold mode the mouse-down and mouse-up handlers start
' and stop the motor and derive the count from elapsed VB.Timer seconds. Restore drives the
' opposite way for the size of FocusCount in milliseconds using TimerHomeI or TimerHomeO, then
' zeroes the count.
Imports VB = Microsoft.VisualBasic

Public Class Form_FOCUS

    ''' <summary>
    ''' Milliseconds, copied from NumericUpDownFocus when a timed move starts and also read by the
    ''' progress ticks when they finish.
    ''' </summary>
    Dim FocusTime As Integer                 ' Holds the designated focus time 
    ''' <summary>
    ''' Signed position in milliseconds of run time: below zero reads as In, above zero as Out, and
    ''' zero is home.
    ''' </summary>
    Dim FocusCount As Integer
    ''' <summary>
    ''' Target count for a timed move, or the count at mouse-down for a held move; the finishing
    ''' step writes it, or a value worked from it, back into FocusCount.
    ''' </summary>
    Dim FocusRealCount As Integer
    Dim TimeStart As Single
    Dim TimeEnd As Single
    ''' <summary>
    ''' Set from VB.Timer at mouse-down and paired with TimeEndF to time a held move.
    ''' </summary>
    Dim TimeStartF As Single                 ' time in seconds
    Dim TimeEndF As Single
    ''' <summary>
    ''' Ticks left before TimerProgI stops itself; set to 1000000 in hold mode so that only mouse-up
    ''' stops it.
    ''' </summary>
    Dim ProgI As Single ' accumilator
    Dim ProgO As Single ' accumilator

    ' This turns off the close button ------------------------
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Const CsNoClose As Integer = &H208
            Dim cp As CreateParams = MyBase.CreateParams
            ' Assigning ClassStyle replaces the styles the base supplied rather than adding to
            ' them.
            cp.ClassStyle = CsNoClose

            Return cp
        End Get
    End Property
    ' -------------------------------------------------------

    Private Sub Form_FOCUS_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Pulls a form placed off the left or top edge back to the screen origin.
        If Me.Location.X < 0 Or Me.Location.Y < 0 Then
            Me.Location = New Point(0, 0)
        End If

        ' The form is only ever enabled here, when the serial port or socket link is up; this
        ' handler never disables it.
        If (Form1.SerialPort1.IsOpen Or Form1.SocketIsOpen) Then
            Me.Enabled = True
        End If
    End Sub

    Public Sub ButtonFocusIn_Click(sender As System.Object, e As System.EventArgs) Handles ButtonFocusIn.Click
        ' moves focus inward
        If CheckBoxFocusTime.Checked Then
            ' The Decimal up-down value converts to Integer milliseconds; Timer intervals must be
            ' at least 1, so a zero setting makes the interval assignment throw.
            FocusTime = NumericUpDownFocus.Value
            ' Inward moves lower the count, so with FocusCount 500 and FocusTime 2000 the target
            ' is -1500, which TimerI_Tick writes back at the end.
            FocusRealCount = FocusCount - FocusTime
            Form1.AP_Command("FocusIn")
            TimerI.Interval = FocusTime
            TimerI.Enabled = True
            ' Stopping the outward timers keeps an earlier Out move from finishing and overwriting
            ' the count part-way through.
            TimerO.Enabled = False
            TimerProgO.Enabled = False
            ' Number of progress ticks minus one: if TimerProgI.Interval were 100, 2000 ms gives
            ' 19, and ticks run from ProgI 19 down to 0, twenty in all, each subtracting 100.
            ProgI = (FocusTime / TimerProgI.Interval) - 1
            TimerProgI.Enabled = True
        End If
    End Sub

    Public Sub ButtonFocusOut_Click(sender As System.Object, e As System.EventArgs) Handles ButtonFocusOut.Click
        ' moves focus outward
        If CheckBoxFocusTime.Checked Then
            FocusTime = NumericUpDownFocus.Value
            ' Mirror of the inward case: outward moves raise the target count.
            FocusRealCount = FocusCount + FocusTime
            Form1.AP_Command("FocusOut")
            TimerO.Interval = FocusTime
            TimerO.Enabled = True
            TimerI.Enabled = False
            TimerProgI.Enabled = False
            ProgO = (FocusTime / TimerProgO.Interval) - 1
            TimerProgO.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Shows the count with its direction and allows Restore only when away from zero.
    ''' </summary>
    Public Sub Update_Focus_Count()
        If FocusCount < 0 Then TextBoxFocusCount.Text = FocusCount & "  In" : ButtonFocusRestore.Enabled = True
        If FocusCount > 0 Then TextBoxFocusCount.Text = FocusCount & "  Out" : ButtonFocusRestore.Enabled = True
        If FocusCount = 0 Then TextBoxFocusCount.Text = FocusCount : ButtonFocusRestore.Enabled = False
    End Sub

    Private Sub ButtonFocusRestore_Click(sender As System.Object, e As System.EventArgs) Handles ButtonFocusRestore.Click
        '  Moves the focus to the home or zero position
        ' First check if the focuser            value (buttonpress) is inwards or outwards
        If FocusCount > 0 Then
            ' Positive counts are outward, so home lies inward; a count of 1200 runs FocusIn for
            ' 1200 ms, and the tick then sets the count to 0.
            TimerHomeI.Interval = FocusCount
            Form1.AP_Command("FocusIn")
            TimerHomeI.Enabled = True
            ProgI = (TimerHomeI.Interval / TimerProgI.Interval) - 1
            TimerProgI.Enabled = True
        End If
        If FocusCount < 0 Then
            ' Negated so the interval is positive for an inward count.
            TimerHomeO.Interval = -FocusCount
            Form1.AP_Command("FocusOut")
            TimerHomeO.Enabled = True
            ProgO = (TimerHomeO.Interval / TimerProgO.Interval) - 1
            TimerProgO.Enabled = True
        End If
    End Sub

    Public Sub ButtonFocusStop_Click(sender As System.Object, e As System.EventArgs) Handles ButtonFocusStop.Click
        ' stops focus movement
        TimerI.Enabled = False
        TimerO.Enabled = False
        TimerHomeI.Enabled = False
        TimerHomeO.Enabled = False
        TimerProgI.Enabled = False
        TimerProgO.Enabled = False
        Form1.AP_Command("FocusStop")
    End Sub

    Private Sub ButtonFocusIn_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles ButtonFocusIn.MouseDown
        ' Hold mode applies only when timed mode is off; in timed mode the Click handler does the
        ' work instead.
        If CheckBoxFocusTime.Checked = False Then
            ProgIstart()
        End If
    End Sub
    Private Sub ButtonFocusIn_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles ButtonFocusIn.MouseUp
        If CheckBoxFocusTime.Checked = False Then
            ProgIend()
        End If
    End Sub
    Private Sub ButtonFocusOut_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles ButtonFocusOut.MouseDown
        If CheckBoxFocusTime.Checked = False Then
            ProgOstart()
        End If
    End Sub
    Private Sub ButtonFocusOut_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles ButtonFocusOut.MouseUp
        If CheckBoxFocusTime.Checked = False Then
            ProgOend()
        End If
    End Sub

    Public Sub ProgIstart()
        Form1.AP_Command("FocusIn")
        ' VB.Timer gives seconds since midnight as a Single.
        TimeStartF = VB.Timer                 ' get Start time
        FocusRealCount = FocusCount
        ' A large tick budget keeps TimerProgI from reaching zero during a hold, so it keeps
        ' stepping the display until mouse-up.
        ProgI = 1000000
        TimerProgI.Enabled = True
    End Sub

    Public Sub ProgIend()
        Form1.AP_Command("FocusStop")
        TimeEndF = VB.Timer                 ' get End time
        ' Replaces the stepped display count with one worked from elapsed time: holding 1.5 s from
        ' 0 gives 0 - 1500 = -1500, shown as 1500 In.
        FocusCount = FocusRealCount - (1000 * (TimeEndF - TimeStartF))
        TimerProgI.Enabled = False
        Update_Focus_Count()
    End Sub

    Public Sub ProgOstart()
        Form1.AP_Command("FocusOut")
        TimeStartF = VB.Timer                 ' get Start time
        FocusRealCount = FocusCount
        ProgO = 1000000
        TimerProgO.Enabled = True
    End Sub

    Public Sub ProgOend()
        Form1.AP_Command("FocusStop")
        TimeEndF = VB.Timer                 ' get End time
        ' Same as inward but adding: 0.8 s from -1500 gives -700.
        FocusCount = FocusRealCount + (1000 * (TimeEndF - TimeStartF))
        TimerProgO.Enabled = False
        Update_Focus_Count()
    End Sub

    Private Sub RadioButtonFocusFast_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButtonFocusFast.CheckedChanged
        ' Speed changes are sent only when some link is open; otherwise the radio change is purely
        ' visual.
        If ((Form1.SerialPort1.IsOpen = False) And (Form1.SocketIsOpen = False) And (Form1.IsConnected = False)) Then Exit Sub
        If RadioButtonFocusFast.Checked = True Then
            Form1.AP_Command("FocusFast")
        End If
    End Sub

    Private Sub RadioButtonFocusSlow_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButtonFocusSlow.CheckedChanged
        If ((Form1.SerialPort1.IsOpen = False) And (Form1.SocketIsOpen = False) And (Form1.IsConnected = False)) Then Exit Sub
        If RadioButtonFocusSlow.Checked = True Then
            Form1.AP_Command("FocusSlow")
        End If
    End Sub

    Private Sub LabelClearFocus_Click(sender As System.Object, e As System.EventArgs) Handles LabelClearFocus.Click
        ' zero the focus position counter
        ZeroCounterFocus()
    End Sub

    Private Sub LabelClearFocus_MouseEnter(sender As Object, e As System.EventArgs) Handles LabelClearFocus.MouseEnter
        ' The colour is saved on Form1 so MouseLeave can put it back.
        Form1.SaveHoverColor = LabelClearFocus.BackColor
        LabelClearFocus.BackColor = Form1.ActiveColor
    End Sub

    Private Sub LabelClearFocus_MouseLeave(sender As Object, e As System.EventArgs) Handles LabelClearFocus.MouseLeave
        LabelClearFocus.BackColor = Form1.SaveHoverColor
    End Sub
    Public Sub ZeroCounterFocus()
        ' zeros the focuser position 
        FocusCount = 0
        ' Writes the text directly and leaves ButtonFocusRestore's enabled state as it was.
        TextBoxFocusCount.Text = FocusCount
    End Sub

    Private Sub TimerI_Tick(sender As System.Object, e As System.EventArgs) Handles TimerI.Tick
        ' Disabled first so the one-shot timer fires once; the progress timer is stopped too, so
        ' it cannot move the count past the target.
        TimerI.Enabled = False
        TimerProgI.Enabled = False
        Form1.AP_Command("FocusStop")
        ' Snaps the count to the target worked out on click, discarding any drift in the stepped
        ' display.
        FocusCount = FocusRealCount
        Update_Focus_Count()
        ' WaitToComplete holds the UI thread until the sound ends.
        If Form1.Ding Then My.Computer.Audio.Play(My.Resources.ding, AudioPlayMode.WaitToComplete)
    End Sub

    Private Sub TimerO_Tick(sender As System.Object, e As System.EventArgs) Handles TimerO.Tick
        TimerO.Enabled = False
        TimerProgO.Enabled = False
        Form1.AP_Command("FocusStop")
        FocusCount = FocusRealCount
        Update_Focus_Count()
        If Form1.Ding Then My.Computer.Audio.Play(My.Resources.ding, AudioPlayMode.WaitToComplete)
    End Sub

    Private Sub TimerProgI_Tick(sender As System.Object, e As System.EventArgs) Handles TimerProgI.Tick
        ' On the last budgeted tick the timer stops itself, and FocusTime is added back before the
        ' usual subtraction.
        If ProgI <= 0 Then
            TimerProgI.Enabled = False
            FocusCount = FocusCount + FocusTime
        End If
        ' Each tick lowers the count by the tick length, so the display tracks an inward move as
        ' it runs.
        FocusCount = FocusCount - TimerProgI.Interval
        Update_Focus_Count()
        ProgI = ProgI - 1
    End Sub

    Private Sub TimerProgO_Tick(sender As System.Object, e As System.EventArgs) Handles TimerProgO.Tick
        If ProgO <= 0 Then
            TimerProgO.Enabled = False
            FocusCount = FocusCount - FocusTime
        End If
        ' Outward counterpart: each tick raises the count by the tick length.
        FocusCount = FocusCount + TimerProgO.Interval
        Update_Focus_Count()
        ProgO = ProgO - 1
    End Sub

    Private Sub TimerHomeI_Tick(sender As System.Object, e As System.EventArgs) Handles TimerHomeI.Tick
        TimerHomeI.Enabled = False
        TimerProgI.Enabled = False
        Form1.AP_Command("FocusStop")
        ' A restore ends at home, so the count is set to 0 rather than derived.
        FocusCount = 0
        Update_Focus_Count()
        If Form1.Ding Then My.Computer.Audio.Play(My.Resources.ding, AudioPlayMode.WaitToComplete)
    End Sub

    Private Sub TimerHomeO_Tick(sender As System.Object, e As System.EventArgs) Handles TimerHomeO.Tick
        TimerHomeO.Enabled = False
        TimerProgO.Enabled = False
        Form1.AP_Command("FocusStop")
        FocusCount = 0
        Update_Focus_Count()
        If Form1.Ding Then My.Computer.Audio.Play(My.Resources.ding, AudioPlayMode.WaitToComplete)
    End Sub

    Private Sub ButtonClose_Click(sender As System.Object, e As System.EventArgs) Handles ButtonClose.Click
        ' hide instead of closing, so the form can pop up again
        Me.Hide()
    End Sub

    Private Sub ButtonKeyboard_Click(sender As System.Object, e As System.EventArgs) Handles ButtonKeyboard.Click
        ' Input focus goes to the KeyControl owned by Form1, which then receives key presses.
        Form1.KeyControl.Focus()  ' switch keyboard control to this form
    End Sub

    Private Sub LabelKeyHelp_Click(sender As System.Object, e As System.EventArgs) Handles LabelKeyHelp.Click
        ' Toggles the help window: closes it if shown, otherwise shows it.
        If Form_FocusHelp.Visible Then
            Form_FocusHelp.Close()
        Else
            Form_FocusHelp.Show()
        End If
    End Sub
End Class
