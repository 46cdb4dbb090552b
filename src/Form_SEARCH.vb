''' <summary>
''' Moves the telescope mount in an outward square spiral and can save and restore one RA/DEC
''' position. Begin starts a North move and arms Timer1. Each timer tick stops its direction, pauses
''' for DelayMS, starts the next direction (North, East, South, West) and arms the next timer, so
''' one timer runs at a time. SlewDur grows by SlewMs after the East and West legs: with SlewMs at
''' 500, the legs last 500, 500, 1000, 1000, 1500 ms and so on. StopSearch is True while a search
''' runs, and every tick checks it before starting another leg.
''' </summary>
Public Class Form_SEARCH

    Private FirstLoad As Boolean = True
    ''' <summary>
    ''' Rate_BC is the unselected rate-button color, captured at load; RateSet_BC marks the selected
    ''' rate.
    ''' </summary>
    Dim Rate_BC As Color, RateSet_BC As Color = My.Settings.MiniActivateColor
    Dim AP_DEC As String, AP_RA As String

    ''' <summary>
    ''' SlewDur is the current leg length in milliseconds and doubles as the timer interval; MoveDir
    ''' only feeds status text.
    ''' </summary>
    Dim StopSearch As Boolean = False, MoveDir As String, SlewDur As Integer
    Dim tickBegin As Long, tickEnd As Long
    Dim RunColor As Color = Color.White, RunBackColor As System.Drawing.Color = Color.Red
    Dim NoRunColor As Color = Color.Black, NoRunBackColor As System.Drawing.Color = SystemColors.Control

    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Const CS_DBLCLKS As Integer = &H8
            Const CS_NOCLOSE As Integer = &H200 ' Disable close button on form.
            Dim cp As CreateParams = MyBase.CreateParams
            ' Replaces the base class style, so the title-bar close is disabled and ButtonClose is
            ' the form's exit.
            cp.ClassStyle = CS_NOCLOSE Or CS_DBLCLKS
            Return cp
        End Get
    End Property

    Private Sub ButtonClose_Click(sender As Object, e As EventArgs) Handles ButtonClose.Click

        ' A running search is ended through the same toggle as the End button, so the timers stop
        ' and the mount halts before hiding.
        If StopSearch Then
            ButtonStart.PerformClick() ' Click to stop search

        End If

        ' Hiding keeps the saved position and the rate highlight for the next showing.
        Me.Hide()

    End Sub

    Private Sub ButtonVar_Click(sender As Object, e As EventArgs) Handles ButtonVar.Click

        Form1.SetVarCenterRate() ' Var center

        ' Exactly one of the five rate buttons carries RateSet_BC; the others get the load-time
        ' color.
        Button1x.BackColor = Rate_BC ' Clear active rate button
        Button12x.BackColor = Rate_BC
        Button64x.BackColor = Rate_BC
        Button600x.BackColor = Rate_BC

        ButtonVar.BackColor = RateSet_BC

    End Sub


    Private Sub Button1x_Click(sender As Object, e As EventArgs) Handles Button1x.Click

        ' Each fixed-rate button passes its rate code to Form1 and highlights only itself.
        Form1.SetSlewRate(3) ' 1x
        Button1x.BackColor = RateSet_BC
        Button12x.BackColor = Rate_BC
        Button64x.BackColor = Rate_BC
        Button600x.BackColor = Rate_BC
        ButtonVar.BackColor = Rate_BC

    End Sub

    Private Sub Button12x_Click(sender As Object, e As EventArgs) Handles Button12x.Click

        Form1.SetSlewRate(4) ' 12x
        Button1x.BackColor = Rate_BC
        Button12x.BackColor = RateSet_BC
        Button64x.BackColor = Rate_BC
        Button600x.BackColor = Rate_BC
        ButtonVar.BackColor = Rate_BC

    End Sub

    Private Sub Button64x_Click(sender As Object, e As EventArgs) Handles Button64x.Click

        Form1.SetSlewRate(5) ' 64x
        Button1x.BackColor = Rate_BC
        Button12x.BackColor = Rate_BC
        Button64x.BackColor = RateSet_BC
        Button600x.BackColor = Rate_BC
        ButtonVar.BackColor = Rate_BC

    End Sub

    Private Sub Button600x_Click(sender As Object, e As EventArgs) Handles Button600x.Click

        Form1.SetSlewRate(6) ' 600x
        Button1x.BackColor = Rate_BC
        Button12x.BackColor = Rate_BC
        Button64x.BackColor = Rate_BC
        Button600x.BackColor = RateSet_BC
        ButtonVar.BackColor = Rate_BC

    End Sub

    Private Sub Form_SEARCH_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Save form position after moving it
        Form1.PosTopS = Me.Top
        Form1.PosLeftS = Me.Left

    End Sub

    Private Sub Form_SEARCH_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        If Me.Location.X < 0 Or Me.Location.Y < 0 Then ' Check for too far off screen
            Me.Location = New System.Drawing.Point(0, 0)
        End If

        ' Check for off screen because of auxillary monitor configuration change
        If Me.Left + Me.Width > Form1.ScreenWidth Then
            ' Leaves a 100-pixel gap: a 300-wide form at Left 1800 on a 1920-wide screen moves to
            ' 1520.
            Me.Left = Form1.ScreenWidth - Me.Width - 100
        End If

        If Me.Top + Me.Height > Form1.ScreenHeight Then
            Me.Top = Form1.ScreenHeight - Me.Height - 100
        End If

        ' Read before any rate is chosen, so it holds the designer's default and serves as the
        ' unselected color.
        Rate_BC = Button1x.BackColor

        LabelRADEC.Text = "None saved"

    End Sub

    Private Sub ButtonSave_Click(sender As Object, e As EventArgs) Handles ButtonSave.Click


        ' Any one of serial port, socket or other connection counts as connected.
        If Form1.SerialPort1.IsOpen Or Form1.SocketIsOpen Or Form1.IsConnected Then



            ' The reply is read back from Form1 and copied, so Restore uses this snapshot even if
            ' Form1's values change later.
            GetScopePos.GetScopeRaDec()

            AP_RA = Form1.AP_RA
            AP_DEC = Form1.AP_DEC

            ' An empty RA reply means no answer; Restore stays as it was.
            If AP_RA = "" Then
                ToolStripStatusLabel1.Text = "No response"
            Else
                ToolStripStatusLabel1.Text = "Position saved"
                ButtonRestore.Enabled = True
                ' The display drops the last character of each reply.
                LabelRADEC.Text = Mid(AP_RA, 1, Len(AP_RA) - 1) & "  " & Mid(AP_DEC, 1, Len(AP_DEC) - 1)

            End If


        Else

            ToolStripStatusLabel1.Text = "Not connected"

        End If


    End Sub

    Private Sub ButtonRestore_Click(sender As Object, e As EventArgs) Handles ButtonRestore.Click

        Dim HH As String = "", DD As String = "", StatusMsg As String = "", Midpoint As String

        ' A running search is stopped first so spiral timers cannot send moves during the goto.
        If StopSearch Then
            ButtonStart.PerformClick() ' Click to stop search
        End If

        ToolStripStatusLabel1.Text = "Restoring saved position"
        ' Lets the status text paint before the goto call blocks.
        Application.DoEvents()

        If Form1.SerialPort1.IsOpen Or Form1.SocketIsOpen Or Form1.IsConnected Then


            ' The saved strings get set-target prefixes before GotoRaDec is called.
            Form_RA_DEC.AP_RA = ":Sr " & AP_RA
            Form_RA_DEC.AP_DEC = ":Sd " & AP_DEC
            StatusMsg = ""
            HH = Form_RA_DEC.AP_RA
            DD = Form_RA_DEC.AP_DEC

            Midpoint = Form_RA_DEC.GotoRaDec()

            ' Only "0" counts as success; otherwise StatusMsg stays empty and the status bar is
            ' cleared.
            If Midpoint = "0" Then
                Form1.StatusLabel.Text = "Restore RA/DEC successful"
                StatusMsg = "Restore successful."
                ' The 4-character prefix puts the value at position 5, so hours, minutes and
                ' seconds come from positions 5, 8 and 11: a value laid out as 12:34:56.7 becomes
                ' "12h 34m 56.7s".
                Form1.RAtext = Mid(HH, 5, 2) & "h " & Mid(HH, 8, 2) & "m " & Mid(HH, 11, 4) & "s"

                ' The sign is taken from position 5, then two-digit degrees, minutes and seconds
                ' from positions 6, 9 and 12.
                Form1.DECtext = Mid(DD, 5, 1) & Mid(DD, 6, 2) & "° " & Mid(DD, 9, 2) & "' " & Mid(DD, 12, 2) & """"

            End If

            ToolStripStatusLabel1.Text = StatusMsg

        Else

            ToolStripStatusLabel1.Text = "Not connected"

        End If

    End Sub

    Private Sub ButtonStart_Click(sender As Object, e As EventArgs) Handles ButtonStart.Click

        ' When stopping, all four timers are disabled because any one of them may be armed; a
        ' general stop command halts the mount and all direction labels are reset.
        If StopSearch Then

            ' Turn off slew timers
            Timer1.Enabled = False
            Timer2.Enabled = False
            Timer3.Enabled = False
            Timer4.Enabled = False

            ' Stop The Scope
            GetScopePos.SendReceiveAP(":Q#", "Search", False, 0)

            ' Turn off direction labels
            LabelN.ForeColor = NoRunColor
            LabelN.BackColor = NoRunBackColor

            LabelS.ForeColor = NoRunColor
            LabelS.BackColor = NoRunBackColor

            LabelE.ForeColor = NoRunColor
            LabelE.BackColor = NoRunBackColor

            LabelW.ForeColor = NoRunColor
            LabelW.BackColor = NoRunBackColor


            StopSearch = False
            ButtonStart.Text = "Begin"

            ToolStripStatusLabel1.Text = "Search stopped"

        Else

            StopSearch = True
            ButtonStart.Text = "End"

            ' Each start resets the leg length to the current SlewMs.
            SlewDur = SlewMs.Value

            MoveDir = ":Mn#"
            GetScopePos.SendReceiveAP(MoveDir, "Search", False, 0)

            LabelN.ForeColor = RunColor
            LabelN.BackColor = RunBackColor


            ToolStripStatusLabel1.Text = "Search started"

            Timer1.Interval = SlewDur
            Timer1.Enabled = True

            ToolStripStatusLabel1.Text = MoveDir & " " & SlewDur

        End If

    End Sub

    ''' <summary>
    ''' Ends a North leg and starts the East leg.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Move East

        Timer1.Enabled = False

        ToolStripStatusLabel1.Text = MoveDir & " Delay " & DelayMS.Value

        ' The timer was disabled above, so it fires once per leg; the North motion is stopped
        ' before the pause.
        GetScopePos.SendReceiveAP(":Qn#", "Search", False, 0)

        LabelN.ForeColor = NoRunColor
        LabelN.BackColor = NoRunBackColor

        ' Lets a queued End, Close or Restore click run now; if it clears StopSearch, no further
        ' leg starts.
        Application.DoEvents()

        If StopSearch Then

            Me.Cursor = Cursors.WaitCursor
            ' Blocks the UI thread for DelayMS milliseconds as the pause between legs.
            System.Threading.Thread.Sleep(DelayMS.Value)
            Me.Cursor = Cursors.Default

            MoveDir = ":Me#"

            ToolStripStatusLabel1.Text = MoveDir & " " & SlewDur

            GetScopePos.SendReceiveAP(MoveDir, "Search", False, 0)

            LabelE.ForeColor = RunColor
            LabelE.BackColor = RunBackColor

            ' East reuses the North length.
            Timer2.Interval = SlewDur
            Timer2.Enabled = True

        End If

    End Sub

    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        ' Move South

        Timer2.Enabled = False

        ToolStripStatusLabel1.Text = MoveDir & " Delay " & DelayMS.Value

        GetScopePos.SendReceiveAP(":Qe#", "Search", False, 0)

        LabelE.ForeColor = NoRunColor
        LabelE.BackColor = NoRunBackColor

        Application.DoEvents()

        If StopSearch Then

            Me.Cursor = Cursors.WaitCursor
            System.Threading.Thread.Sleep(DelayMS.Value)
            Me.Cursor = Cursors.Default

            MoveDir = ":Ms#"
            ' Growing after East makes South and West one step longer than the North and East
            ' before them.
            SlewDur = SlewDur + SlewMs.Value

            ToolStripStatusLabel1.Text = MoveDir & " " & SlewDur

            GetScopePos.SendReceiveAP(MoveDir, "Search", False, 0)

            LabelS.ForeColor = RunColor
            LabelS.BackColor = RunBackColor

            Timer3.Interval = SlewDur
            Timer3.Enabled = True

        End If


    End Sub

    Private Sub Timer3_Tick(sender As Object, e As EventArgs) Handles Timer3.Tick
        ' Move West

        Timer3.Enabled = False

        ToolStripStatusLabel1.Text = MoveDir & " Delay " & DelayMS.Value

        GetScopePos.SendReceiveAP(":Qs#", "Search", False, 0)

        LabelS.ForeColor = NoRunColor
        LabelS.BackColor = NoRunBackColor

        Application.DoEvents()

        If StopSearch Then

            Me.Cursor = Cursors.WaitCursor
            System.Threading.Thread.Sleep(DelayMS.Value)
            Me.Cursor = Cursors.Default

            MoveDir = ":Mw#"

            ToolStripStatusLabel1.Text = MoveDir & " " & SlewDur

            GetScopePos.SendReceiveAP(MoveDir, "Search", False, 0)

            LabelW.ForeColor = RunColor
            LabelW.BackColor = RunBackColor

            ' West reuses the South length.
            Timer4.Interval = SlewDur
            Timer4.Enabled = True

        End If

    End Sub

    Private Sub Timer4_Tick(sender As Object, e As EventArgs) Handles Timer4.Tick
        ' Move North

        Timer4.Enabled = False

        ToolStripStatusLabel1.Text = MoveDir & " Delay " & DelayMS.Value

        GetScopePos.SendReceiveAP(":Qw#", "Search", False, 0)

        LabelW.ForeColor = NoRunColor
        LabelW.BackColor = NoRunBackColor

        Application.DoEvents()

        If StopSearch Then

            Me.Cursor = Cursors.WaitCursor
            System.Threading.Thread.Sleep(DelayMS.Value)
            Me.Cursor = Cursors.Default

            MoveDir = ":Mn#"
            ' North grows again, so the spiral widens one step every two legs until the search
            ' ends.
            SlewDur = SlewDur + SlewMs.Value

            ToolStripStatusLabel1.Text = MoveDir & " " & SlewDur

            GetScopePos.SendReceiveAP(MoveDir, "Search", False, 0)

            LabelN.ForeColor = RunColor
            LabelN.BackColor = RunBackColor

            Timer1.Interval = SlewDur
            Timer1.Enabled = True

        End If

    End Sub
End Class
