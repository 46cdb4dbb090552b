' Runs a serial-port control panel for two focuser motors on one controller, each on its own tab.
' It sends short commands that start with a colon and end with a hash, and logs the replies in
' TextBox1. A move is either timed, where a one-shot timer sends a stop after a set number of
' milliseconds, or manual, where the motor runs from a mouse or key press until its release. Each
' focuser keeps a signed count of motor run time in milliseconds, negative meaning in; progress
' timers update it during a move and homing drives it back to zero. A custom key button passes key
' presses to the focuser on the selected tab and to mount moves on Form1. The tabs are enabled
' only once a port is connected.
Imports System.Threading
Imports System.Windows.Forms
Imports System.Management
Imports System.Drawing.Text
Imports System.ComponentModel


Public Class Form_FocusAGF
    'subroutine to remove minimize bar so we can move around screens
    Dim Cmd As String = ""
    ''' <summary>
    ''' Holds whatever bytes were in the port buffer after the last fixed wait; every exchange
    ''' overwrites it, with an empty string if nothing arrived.
    ''' </summary>
    Dim Rsp As String = "No responses received"
    ''' <summary>
    ''' Created in code rather than the designer; Load gives it the position, size and text of
    ''' ButtonKeyboardDummy, and its key events drive both focusers and the mount.
    ''' </summary>
    Private WithEvents KeyControl As New KeyButton
    ''' <summary>
    ''' Running counts in milliseconds of motor run time for focuser 1 and focuser 2; a count below
    ''' zero is shown as In, zero or above as Out.
    ''' </summary>
    Dim InOutCount, InOutCount2 As Integer
    ''' <summary>
    ''' Reference counts: for a timed move, the count expected when the move finishes; for a manual
    ''' move, the count when the press began, from which the end count is worked out.
    ''' </summary>
    Dim IOrealCount, IOrealCount2 As Integer
    ''' <summary>
    ''' Length in milliseconds of the current timed move, read from the matching NumericUpDown and
    ''' used directly as the stop timer's interval.
    ''' </summary>
    Dim FocusTime, FocusTime2 As Integer
    Dim NormColor, ActiveColor As Color
    ''' <summary>
    ''' When true, each timed or homing move plays a sound when it completes; playback waits until
    ''' the sound ends, holding up the UI thread.
    ''' </summary>
    Dim Ding As Boolean
    ''' <summary>
    ''' DateAndTime.Timer values (seconds since midnight) at the press and release of a manual move;
    ''' their difference times 1000 gives the milliseconds moved.
    ''' </summary>
    Dim TimeStartF, TimeEndF, TimeStartF2, TimeEndF2 As Single
    ''' <summary>
    ''' Progress ticks left for each direction. A timed move sets its duration divided by the
    ''' progress interval, less one; a manual move sets 1000000 so the progress timer keeps running
    ''' until release.
    ''' </summary>
    Dim ProgI, ProgO, ProgI2, ProgO2 As Single
    ''' <summary>
    ''' Milliseconds to sleep after each write before reading the reply; a reply that arrives later
    ''' stays in the buffer and shows up after the next exchange.
    ''' </summary>
    Dim ReadDelay As Integer = 200
    ''' <summary>
    ''' Port name saved on disconnect; reconnecting to the same port keeps both counts, while a
    ''' different port zeros them.
    ''' </summary>
    Dim PrevSerialPort As String = ""

    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get                             ' This removes the Icons and Min/Max/Close functionality
            Dim cp As CreateParams = MyBase.CreateParams
            ' The whole class style is replaced with a fixed value rather than combined with the
            ' base style.
            cp.ClassStyle = &H208
            Return cp
        End Get
    End Property

    Private Sub Form_FocusAGF_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Dim ButtonWidth, ButtonHeight As Integer
        Dim ButtonLeft, ButtonTop As Integer
        Dim ButtonText As String

        ' Moves the form back to the origin if its position left it partly off-screen to the left
        ' or above.
        If Me.Location.X < 0 Or Me.Location.Y < 0 Then
            Me.Location = New Point(0, 0)
        End If

        ' Set locations and sizes of Keycontrol button
        ButtonLeft = ButtonKeyboardDummy.Location.X
        ' The placeholder's geometry and caption are copied so KeyControl sits exactly where the
        ' designer placed the placeholder; BringToFront keeps it on top.
        ButtonTop = ButtonKeyboardDummy.Location.Y
        ButtonWidth = ButtonKeyboardDummy.Size.Width
        ButtonHeight = ButtonKeyboardDummy.Size.Height
        ButtonText = ButtonKeyboardDummy.Text
        KeyControl.Size = New System.Drawing.Size(ButtonWidth, ButtonHeight)
        KeyControl.Location = New Point(ButtonLeft, ButtonTop)
        KeyControl.Text = ButtonText
        Me.Controls.Add(KeyControl)
        ToolTip1.SetToolTip(KeyControl, "Click to activate keyboard control")
        KeyControl.BringToFront()

        ' Button highlight colours are read from Form1 once, at load.
        NormColor = Form1.NormColor
        ActiveColor = Form1.ActiveColor
        ' Both focuser tabs stay disabled until ButtonConnect_Click opens a port.
        TabPage1.Enabled = False
        TabPage2.Enabled = False
        TextBoxIOcount.ReadOnly = True
        TextBoxIOcount2.ReadOnly = True
        Cmd = "No commands sent"
    End Sub

    Private Sub Form_FocusAGF_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The size is stored on Form1 so it can be restored when the form is shown again.
        Form1.FocusAgfW = Me.Width
        Form1.FocusAgfH = Me.Height
    End Sub

    Private Sub ButtonClose_Click(sender As System.Object, e As System.EventArgs) Handles ButtonClose.Click
        Form1.FocusAgfW = Me.Width
        Form1.FocusAgfH = Me.Height
        ' Hiding rather than closing keeps the instance, the open port and both counts alive for
        ' the next time the form is shown.
        Me.Hide()
    End Sub

    Private Sub ButtonConnect_Click(sender As System.Object, e As System.EventArgs) Handles ButtonConnect.Click
        Dim ComPort As String

        ' Any failure below jumps to L0, which logs the message: no port selected, a port that
        ' cannot be opened, or a read error. Steps after the failing one are skipped, so the
        ' button text and tabs keep their previous state.
        On Error GoTo L0
        ' The port name is the first six characters of the selected item with spaces trimmed, so
        ' the item must hold the name there with nothing but spaces after it. With nothing
        ' selected, SelectedIndex is -1 and the Items lookup throws.
        ComPort = Trim(Strings.Left(ToolStripComboBoxCom.Items(ToolStripComboBoxCom.SelectedIndex), 6))
        Cmd = ""
        If Not SerialPort1.IsOpen Then   ' Com port is not open
            SerialPort1.PortName = ComPort
            TextBox1.SelectedText = "Opening " & (SerialPort1.PortName & vbCrLf)
            ' DoEvents lets the log line paint before Open runs.
            System.Windows.Forms.Application.DoEvents()
            On Error GoTo L0
            SerialPort1.Open()
            Dim IncomingBuffer As String
            ' Discards any bytes left in the buffer so the first reply read is not mixed with
            ' stale data.
            IncomingBuffer = SerialPort1.ReadExisting()     ' Clear the buffer
            ButtonConnect.Text = "Disconnect"               ' Change button caption to Disconnect
            TextBox1.SelectedText = "Connected " & (SerialPort1.PortName & vbCrLf)
            TabPage1.Enabled = True
            TabPage2.Enabled = True
            If SerialPort1.PortName <> PrevSerialPort Then
                ZeroCounterFocus()
                ZeroCounterFocus2()
            End If
            ' Sends the same query as the version menu item, so the log shows a first reply from
            ' the controller on connect.
            SendCmdResp(":V#")
        Else                                    ' Com port is open so disconnect
            ' Running timed moves are stopped through their stop buttons while the port is still
            ' open, so their stop commands can still be written. Only the timed-move timers are
            ' checked here.
            StopAny()
            ' Saved before Close so the next connect can tell whether the same port is being used
            ' again.
            PrevSerialPort = SerialPort1.PortName
            SerialPort1.Close()
            ButtonConnect.Text = "Connect"
            TextBox1.SelectedText = "Disconnected " & (SerialPort1.PortName & vbCrLf)
            TabPage1.Enabled = False
            TabPage2.Enabled = False
        End If
        Exit Sub
L0:
        TextBox1.SelectedText = Err.Description & vbCrLf
    End Sub

    ''' <summary>
    ''' Builds and sends one motor command by name, highlights the matching button, then waits
    ''' ReadDelay and logs the reply. Focuser 1 commands start with :F and focuser 2 commands with
    ''' :O, and the reverse checkbox decides the direction sign. Names ending in S add the requested
    ''' time as four digits. For example, InS with 2500 in NumericUpDownFocus sends :F-2500#, or
    ''' :F+2500# with CheckBoxRev1 checked.
    ''' </summary>
    Private Sub AGF_Command(command As String)
        Dim txt, m1_in, m2_in As String
        Dim m1_out, m2_out As String

        m1_in = "-"
        m2_in = "-"
        m1_out = "+"
        m2_out = "+"
        ' Reversal only swaps which sign means In; the counts and their In/Out labels are not
        ' affected.
        If CheckBoxRev1.Checked Then
            m1_in = "+"
            m1_out = "-"
        End If
        If CheckBoxRev2.Checked Then
            m2_in = "+"
            m2_out = "-"
        End If

        ' Nothing is sent when the port is closed; the connect button caption changes to Removed
        ' instead.
        If Not SerialPort1.IsOpen Then   ' Com port is not open
            ButtonConnect.Text = "Removed"
            TextBox1.SelectedText = "COM port removed, must exit." & vbCrLf
            Exit Sub
        End If

        ' Any name not listed below leaves Cmd as a bare #, which is still written.
        Cmd = "#"
        txt = ""
        Select Case command
            Case "In"
                Cmd = ":F" & m1_in & "#"
                ButtonOut.BackColor = NormColor
                ButtonIn.BackColor = ActiveColor
            Case "InS"
                ' The S forms are only used for values under 10000, so Format "0000" always gives
                ' exactly four digits; for example, 350 becomes 0350.
                Cmd = ":F" & m1_in & Format(NumericUpDownFocus.Value, "0000") & "#"
                ButtonOut.BackColor = NormColor
                ButtonIn.BackColor = ActiveColor
            Case "Out"
                Cmd = ":F" & m1_out & "#"
                ButtonIn.BackColor = NormColor
                ButtonOut.BackColor = ActiveColor
            Case "OutS"
                Cmd = ":F" & m1_out & Format(NumericUpDownFocus.Value, "0000") & "#"
                ButtonIn.BackColor = NormColor
                ButtonOut.BackColor = ActiveColor
            Case "StopF"
                ' A stop command resets both button colours of that focuser.
                Cmd = ":FQ#"
                ButtonIn.BackColor = NormColor
                ButtonOut.BackColor = NormColor
            Case "In2"
                Cmd = ":O" & m2_in & "#"
                ButtonOut2.BackColor = NormColor
                ButtonIn2.BackColor = ActiveColor
            Case "In2S"
                Cmd = ":O" & m2_in & Format(NumericUpDownFocus2.Value, "0000") & "#"
                ButtonOut2.BackColor = NormColor
                ButtonIn2.BackColor = ActiveColor
            Case "Out2"
                Cmd = ":O" & m2_out & "#"
                ButtonIn2.BackColor = NormColor
                ButtonOut2.BackColor = ActiveColor
            Case "Out2S"
                Cmd = ":O" & m2_out & Format(NumericUpDownFocus2.Value, "0000") & "#"
                ButtonIn2.BackColor = NormColor
                ButtonOut2.BackColor = ActiveColor
            Case "StopF2"
                Cmd = ":OQ#"
                ButtonIn2.BackColor = NormColor
                ButtonOut2.BackColor = NormColor
        End Select

        ' The write and the sleep run on the UI thread, so the window stops responding for
        ' ReadDelay milliseconds per command.
        SerialPort1.Write(Cmd)
        Thread.Sleep(ReadDelay)                           ' hold until a response is received (allow controller time to reply)
        Rsp = SerialPort1.ReadExisting()                  ' read response from buffer
        If ShowCommandsSentToolStripMenuItem.Checked = True Then
            txt = Cmd & " "
        End If
        ' The log always shows the command name; the raw string is added in front only when the
        ' menu option is checked.
        TextBox1.SelectedText = "AGF --> " & txt & command & vbCrLf
        If Len(Rsp) > 0 Then
            TextBox1.SelectedText = "AGF <-- " & Rsp & vbCrLf
        End If
    End Sub

    ''' <summary>
    ''' Sends a raw command string and logs the reply, or No response when the buffer is still empty
    ''' after the wait. Unlike AGF_Command, it changes no button colours. The parameter hides the
    ''' Cmd field, which is left unchanged.
    ''' </summary>
    Private Sub SendCmdResp(ByVal Cmd As String)
        Dim txt As String

        txt = ""
        If SerialPort1.IsOpen Then
            txt = ""
            SerialPort1.Write(Cmd)
            Thread.Sleep(ReadDelay)     ' allow controller time to reply and hold until a response is received
            Rsp = SerialPort1.ReadExisting()                  ' read response from buffer
            If Len(Rsp) > 0 Then
                TextBox1.SelectedText = Rsp & vbCrLf
            Else
                TextBox1.SelectedText = "No response" & vbCrLf
            End If
        Else
            TextBox1.SelectedText = "Not connected" & vbCrLf
        End If
    End Sub

    ''' <summary>
    ''' PerformClick runs each stop handler, which disables every timer of that focuser and sends
    ''' its stop command.
    ''' </summary>
    Private Sub StopAny()
        If TimerI.Enabled Or TimerO.Enabled Then ButtonFocusStop.PerformClick()
        If TimerI2.Enabled Or TimerO2.Enabled Then ButtonFocusStop2.PerformClick()
    End Sub

    ''' <summary>
    ''' One-shot end of a timed In move: stops the motor and the progress display, then sets the
    ''' count to the target worked out when the move began, replacing the value the progress ticks
    ''' reached.
    ''' </summary>
    Private Sub TimerI_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerI.Tick
        TimerI.Enabled = False
        TimerProgI.Enabled = False
        AGF_Command("StopF")
        InOutCount = IOrealCount
        UpdateFocuscount()
        If Ding Then My.Computer.Audio.Play(My.Resources.ding, AudioPlayMode.WaitToComplete)
    End Sub

    Private Sub TimerO_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerO.Tick
        TimerO.Enabled = False
        TimerProgO.Enabled = False
        AGF_Command("StopF")
        InOutCount = IOrealCount
        UpdateFocuscount()
        If Ding Then My.Computer.Audio.Play(My.Resources.ding, AudioPlayMode.WaitToComplete)
    End Sub

    ''' <summary>
    ''' Steps the displayed count by one progress interval per tick while a move runs; the final
    ''' count comes from the stop timer or from the release time, not from this timer.
    ''' </summary>
    Private Sub TimerProgI_Tick(sender As System.Object, e As System.EventArgs) Handles TimerProgI.Tick
        If ProgI <= 0 Then
            TimerProgI.Enabled = False
            InOutCount = InOutCount + FocusTime
        End If

        InOutCount = InOutCount - TimerProgI.Interval
        UpdateFocuscount()
        ProgI = ProgI - 1

    End Sub

    Private Sub TimerProgO_Tick(sender As System.Object, e As System.EventArgs) Handles TimerProgO.Tick
        If ProgO <= 0 Then
            TimerProgO.Enabled = False
            InOutCount = InOutCount - FocusTime
        End If

        InOutCount = InOutCount + TimerProgO.Interval
        UpdateFocuscount()
        ProgO = ProgO - 1
    End Sub

    ''' <summary>
    ''' Ends a homing move started by ButtonHomeF_Click; the count is set to exactly zero rather
    ''' than to a value based on elapsed time.
    ''' </summary>
    Private Sub TimerHomeI_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerHomeI.Tick
        TimerHomeI.Enabled = False
        TimerProgI.Enabled = False
        AGF_Command("StopF")
        InOutCount = 0
        UpdateFocuscount()
        If Ding Then My.Computer.Audio.Play(My.Resources.ding, AudioPlayMode.WaitToComplete)
    End Sub

    Private Sub TimerHomeO_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerHomeO.Tick
        TimerHomeO.Enabled = False
        TimerProgO.Enabled = False
        AGF_Command("StopF")
        InOutCount = 0
        UpdateFocuscount()
        If Ding Then My.Computer.Audio.Play(My.Resources.ding, AudioPlayMode.WaitToComplete)
    End Sub

    ''' <summary>
    ''' Resets the count and shows the bare number, without an In or Out suffix, until the next
    ''' update.
    ''' </summary>
    Private Sub ZeroCounterFocus()
        InOutCount = 0
        TextBoxIOcount.Text = InOutCount
    End Sub

    ''' <summary>
    ''' Zero is shown as Out; for example, -2500 shows as -2500 In and 1200 shows as 1200 Out.
    ''' </summary>
    Private Sub UpdateFocuscount()
        If InOutCount < 0 Then
            TextBoxIOcount.Text = InOutCount & " In"
        Else
            TextBoxIOcount.Text = InOutCount & " Out"
        End If
    End Sub

    ''' <summary>
    ''' Focuser 2 counterpart of TimerI_Tick, using the :O stop command and the second set of
    ''' counts.
    ''' </summary>
    Private Sub TimerI2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerI2.Tick
        TimerI2.Enabled = False
        TimerProgI2.Enabled = False
        AGF_Command("StopF2")
        InOutCount2 = IOrealCount2
        UpdateFocuscount2()
        If Ding Then My.Computer.Audio.Play(My.Resources.ding, AudioPlayMode.WaitToComplete)
    End Sub

    Private Sub TimerO2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerO2.Tick
        TimerO2.Enabled = False
        TimerProgO2.Enabled = False
        AGF_Command("StopF2")
        InOutCount2 = IOrealCount2
        UpdateFocuscount2()
        If Ding Then My.Computer.Audio.Play(My.Resources.ding, AudioPlayMode.WaitToComplete)
    End Sub

    ''' <summary>
    ''' Focuser 2 counterpart of TimerProgI_Tick.
    ''' </summary>
    Private Sub TimerProgI2_Tick(sender As System.Object, e As System.EventArgs) Handles TimerProgI2.Tick
        If ProgI2 <= 0 Then
            TimerProgI2.Enabled = False
            InOutCount2 = InOutCount2 + FocusTime2
        End If

        InOutCount2 = InOutCount2 - TimerProgI2.Interval
        UpdateFocuscount2()
        ProgI2 = ProgI2 - 1

    End Sub

    Private Sub TimerProgO2_Tick(sender As System.Object, e As System.EventArgs) Handles TimerProgO2.Tick
        If ProgO2 <= 0 Then
            TimerProgO2.Enabled = False
            InOutCount2 = InOutCount2 - FocusTime2
        End If

        InOutCount2 = InOutCount2 + TimerProgO2.Interval
        UpdateFocuscount2()
        ProgO2 = ProgO2 - 1
    End Sub

    ''' <summary>
    ''' Focuser 2 counterpart of TimerHomeI_Tick.
    ''' </summary>
    Private Sub TimerHomeI2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerHomeI2.Tick
        TimerHomeI2.Enabled = False
        TimerProgI2.Enabled = False
        AGF_Command("StopF2")
        InOutCount2 = 0
        UpdateFocuscount2()
        If Ding Then My.Computer.Audio.Play(My.Resources.ding, AudioPlayMode.WaitToComplete)
    End Sub

    Private Sub TimerHomeO2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerHomeO2.Tick
        TimerHomeO2.Enabled = False
        TimerProgO2.Enabled = False
        AGF_Command("StopF2")
        InOutCount2 = 0
        UpdateFocuscount2()
        If Ding Then My.Computer.Audio.Play(My.Resources.ding, AudioPlayMode.WaitToComplete)
    End Sub

    Private Sub ZeroCounterFocus2()
        InOutCount2 = 0
        TextBoxIOcount2.Text = InOutCount2
    End Sub

    Private Sub UpdateFocuscount2()
        If InOutCount2 < 0 Then
            TextBoxIOcount2.Text = InOutCount2 & " In"
        Else
            TextBoxIOcount2.Text = InOutCount2 & " Out"
        End If
    End Sub

    ''' <summary>
    ''' Measures each item with a Graphics made from a throwaway 1x1 bitmap and returns the widest
    ''' width in pixels. It adds the scroll bar width when the list holds more items than the
    ''' drop-down shows at once.
    ''' </summary>
    Private Function GetLongestItemWidth(ByVal combo As ToolStripComboBox) As Integer
        Dim gfx As Graphics = Graphics.FromImage(New Bitmap(1, 1))
        Dim maxWidth As Integer
        For Each item As String In combo.Items
            Dim itemWidth As Integer = CInt(gfx.MeasureString(item, combo.Font).Width)
            If itemWidth > maxWidth Then maxWidth = itemWidth
        Next

        ' Check if the items take more room than can be displayed, if so, use width of vertical scrollbar too.
        If combo.Items.Count > combo.MaxDropDownItems Then
            maxWidth += SystemInformation.VerticalScrollBarWidth
        End If

        Return maxWidth
    End Function

    ''' <summary>
    ''' Timed In move, run only when the timed checkbox is set; in manual mode the MouseDown and
    ''' MouseUp handlers run the move instead. Example: a count of 0 and a request of 2500 give a
    ''' target of -2500, send InS, stop after 2500 ms and show -2500 In.
    ''' </summary>
    Private Sub ButtonIn_Click(sender As System.Object, e As System.EventArgs) Handles ButtonIn.Click
        If CheckBoxFocusTime.Checked Then
            ' A running timed Out move is stopped first, so the controller gets a stop before the
            ' opposite direction starts.
            If TimerO.Enabled Then
                AGF_Command("StopF")
                TimerProgO.Enabled = False
            End If
            FocusTime = Convert.ToInt32(NumericUpDownFocus.Value)
            ' The target is based on the current count, which during a reversal is the partly
            ' updated progress value.
            IOrealCount = InOutCount - FocusTime          ' expected focus count in hand box
            ' Under 10000 ms the length is sent with the command; at 10000 or more it would not
            ' fit in four digits, so the plain run command is sent. In both cases TimerI sends the
            ' stop.
            If FocusTime < 10000 Then
                AGF_Command("InS")                        ' faster controller command set
            Else
                AGF_Command("In")                         ' original controller command set
            End If
            TimerI.Interval = FocusTime
            TimerI.Enabled = True
            TimerO.Enabled = False
            ' If the progress interval were 100 ms, a FocusTime of 2500 would give 24 ticks left.
            ProgI = (FocusTime / TimerProgI.Interval) - 1
            TimerProgI.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Manual mode: the motor runs while the mouse button is held; MouseUp sends the stop and works
    ''' out the count from the time held.
    ''' </summary>
    Private Sub ButtonIn_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles ButtonIn.MouseDown
        If Not CheckBoxFocusTime.Checked Then
            ProgIstart()
        End If
    End Sub

    Private Sub ButtonIn_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles ButtonIn.MouseUp
        If Not CheckBoxFocusTime.Checked Then
            ProgIend()
        End If
    End Sub

    ''' <summary>
    ''' Timed Out move, the mirror of ButtonIn_Click, with the target count raised instead of
    ''' lowered.
    ''' </summary>
    Private Sub ButtonOut_Click(sender As System.Object, e As System.EventArgs) Handles ButtonOut.Click
        If CheckBoxFocusTime.Checked Then
            If TimerI.Enabled Then
                AGF_Command("StopF")
                TimerProgI.Enabled = False
            End If
            FocusTime = Convert.ToInt32(NumericUpDownFocus.Value)
            IOrealCount = InOutCount + FocusTime          ' expected focus count in hand box
            If FocusTime < 10000 Then
                AGF_Command("OutS")                       ' faster controller command set
            Else
                AGF_Command("Out")                       ' original controller command set
            End If
            TimerO.Interval = FocusTime
            TimerO.Enabled = True
            TimerI.Enabled = False
            ProgO = (FocusTime / TimerProgO.Interval) - 1
            TimerProgO.Enabled = True
        End If
    End Sub

    Private Sub ButtonOut_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles ButtonOut.MouseDown
        If Not CheckBoxFocusTime.Checked Then
            ProgOstart()
        End If
    End Sub

    Private Sub ButtonOut_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles ButtonOut.MouseUp
        If Not CheckBoxFocusTime.Checked Then
            ProgOend()
        End If
    End Sub

    ''' <summary>
    ''' Stops every focuser 1 timer, including homing and progress, then sends the stop command; the
    ''' count is not updated here, so it keeps the last progress value.
    ''' </summary>
    Private Sub ButtonFocusStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFocusStop.Click
        TimerI.Enabled = False
        TimerO.Enabled = False
        TimerHomeI.Enabled = False
        TimerHomeO.Enabled = False
        TimerProgI.Enabled = False
        TimerProgO.Enabled = False
        AGF_Command("StopF")
    End Sub

    ''' <summary>
    ''' Starts a manual In move, saving the count at this moment in IOrealCount and the start time
    ''' in TimeStartF.
    ''' </summary>
    Private Sub ProgIstart()
        AGF_Command("In")
        TimeStartF = Microsoft.VisualBasic.DateAndTime.Timer
        IOrealCount = InOutCount
        ' A large tick budget, so the progress timer does not stop itself during a long press.
        ProgI = 1000000
        TimerProgI.Enabled = True
    End Sub

    ''' <summary>
    ''' Ends a manual In move by sending the stop first, then subtracting the elapsed milliseconds
    ''' from the saved start count. Example: a start count of 500 held for 1.2 s gives 500 - 1200 =
    ''' -700, shown as -700 In.
    ''' </summary>
    Private Sub ProgIend()
        AGF_Command("StopF")
        TimeEndF = Microsoft.VisualBasic.DateAndTime.Timer
        ' The Single result is converted to Integer when assigned.
        InOutCount = IOrealCount - (1000 * (TimeEndF - TimeStartF))
        TimerProgI.Enabled = False
        UpdateFocuscount()
    End Sub

    Private Sub ProgOstart()
        AGF_Command("Out")
        TimeStartF = Microsoft.VisualBasic.DateAndTime.Timer
        IOrealCount = InOutCount
        ProgO = 1000000
        TimerProgO.Enabled = True
    End Sub

    ''' <summary>
    ''' Mirror of ProgIend that adds the elapsed milliseconds; a count of 0 held for 0.8 s gives 800
    ''' Out.
    ''' </summary>
    Private Sub ProgOend()
        AGF_Command("StopF")
        TimeEndF = Microsoft.VisualBasic.DateAndTime.Timer
        InOutCount = IOrealCount + (1000 * (TimeEndF - TimeStartF))
        TimerProgO.Enabled = False
        UpdateFocuscount()
    End Sub

    ''' <summary>
    ''' Focuser 2 counterpart of ButtonIn_Click, using the second set of controls and timers.
    ''' </summary>
    Private Sub ButtonIn2_Click(sender As System.Object, e As System.EventArgs) Handles ButtonIn2.Click
        If CheckBoxfocusTime2.Checked Then
            If TimerO2.Enabled Then
                AGF_Command("StopF2")
                TimerProgO2.Enabled = False
            End If
            FocusTime2 = Convert.ToInt32(NumericUpDownFocus2.Value)
            IOrealCount2 = InOutCount2 - FocusTime2                 ' expected focus count in hand box
            If FocusTime2 < 10000 Then
                AGF_Command("In2S")                                 ' faster controller command set
            Else
                AGF_Command("In2")                                  ' original controller command set
            End If
            TimerI2.Interval = FocusTime2
            TimerI2.Enabled = True
            TimerO2.Enabled = False
            ProgI2 = (FocusTime2 / TimerProgI2.Interval) - 1
            TimerProgI2.Enabled = True
        End If
    End Sub

    Private Sub ButtonIn2_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles ButtonIn2.MouseDown
        If Not CheckBoxfocusTime2.Checked Then
            ProgIstart2()
        End If
    End Sub

    Private Sub ButtonIn2_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles ButtonIn2.MouseUp
        If Not CheckBoxfocusTime2.Checked Then
            ProgIend2()
        End If
    End Sub

    ''' <summary>
    ''' Focuser 2 timed Out move; a running timed In move on focuser 2 is sent a stop first.
    ''' </summary>
    Private Sub ButtonOut2_Click(sender As System.Object, e As System.EventArgs) Handles ButtonOut2.Click
        If CheckBoxfocusTime2.Checked Then
            If TimerI2.Enabled Then AGF_Command("StopF2")
            FocusTime2 = Convert.ToInt32(NumericUpDownFocus2.Value)
            IOrealCount2 = InOutCount2 + FocusTime2               ' expected focus count in hand box
            If FocusTime2 < 10000 Then
                AGF_Command("Out2S")                              ' faster controller command set
            Else
                AGF_Command("Out2")                               ' original controller command set
            End If
            TimerO2.Interval = FocusTime2
            TimerO2.Enabled = True
            TimerI2.Enabled = False
            ProgO2 = (FocusTime2 / TimerProgO2.Interval) - 1
            TimerProgO2.Enabled = True
        End If
    End Sub

    Private Sub ButtonOut2_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles ButtonOut2.MouseDown
        If Not CheckBoxfocusTime2.Checked Then
            ProgOstart2()
        End If
    End Sub

    Private Sub ButtonOut2_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles ButtonOut2.MouseUp
        If Not CheckBoxfocusTime2.Checked Then
            ProgOend2()
        End If
    End Sub

    ''' <summary>
    ''' Focuser 2 counterparts of the manual start and end routines, timed with TimeStartF2 and
    ''' TimeEndF2.
    ''' </summary>
    Private Sub ProgIstart2()
        AGF_Command("In2")
        TimeStartF2 = Microsoft.VisualBasic.DateAndTime.Timer
        IOrealCount2 = InOutCount2
        ProgI2 = 1000000
        TimerProgI2.Enabled = True
    End Sub

    Private Sub ProgIend2()
        AGF_Command("StopF2")
        TimeEndF2 = Microsoft.VisualBasic.DateAndTime.Timer
        InOutCount2 = IOrealCount2 - (1000 * (TimeEndF2 - TimeStartF2))
        TimerProgI2.Enabled = False
        UpdateFocuscount2()
    End Sub

    Private Sub ProgOstart2()
        AGF_Command("Out2")
        TimeStartF2 = Microsoft.VisualBasic.DateAndTime.Timer
        IOrealCount2 = InOutCount2
        ProgO2 = 1000000
        TimerProgO2.Enabled = True
    End Sub

    Private Sub ProgOend2()
        AGF_Command("StopF2")
        TimeEndF2 = Microsoft.VisualBasic.DateAndTime.Timer
        InOutCount2 = IOrealCount2 + (1000 * (TimeEndF2 - TimeStartF2))
        TimerProgO2.Enabled = False
        UpdateFocuscount2()
    End Sub

    ''' <summary>
    ''' Focuser 2 counterpart of ButtonFocusStop_Click.
    ''' </summary>
    Private Sub ButtonFocusStop2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFocusStop2.Click
        TimerI2.Enabled = False
        TimerO2.Enabled = False
        TimerHomeI2.Enabled = False
        TimerHomeO2.Enabled = False
        TimerProgI2.Enabled = False
        TimerProgO2.Enabled = False
        AGF_Command("StopF2")
    End Sub

    ''' <summary>
    ''' Drives the focuser back to a zero count by running it the other way for as many milliseconds
    ''' as the count shows; a zero count does nothing. For example, a count of 1500 Out runs In for
    ''' 1500 ms, then TimerHomeI sets the count to 0.
    ''' </summary>
    Private Sub ButtonHomeF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonHomeF.Click
        If InOutCount > 0 Then               ' issue Out commands to move toward zero
            TimerHomeI.Interval = InOutCount
            TimerHomeI.Enabled = True
            AGF_Command("In")
            ' Progress ticks use TimerProgI as in a timed move, so the display counts toward zero
            ' while homing.
            ProgI = (TimerHomeI.Interval / TimerProgI.Interval) - 1
            TimerProgI.Enabled = True
        End If
        If InOutCount < 0 Then               ' issue In commands to move toward zero
            ' A negative count is negated to give a positive interval; for example, -800 runs Out
            ' for 800 ms.
            TimerHomeO.Interval = InOutCount * -1
            TimerHomeO.Enabled = True
            AGF_Command("Out")
            ProgO = (TimerHomeO.Interval / TimerProgO.Interval) - 1
            TimerProgO.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Focuser 2 counterpart of ButtonHomeF_Click.
    ''' </summary>
    Private Sub ButtonHomeF2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonHomeF2.Click
        If InOutCount2 > 0 Then               ' issue Out commands to move toward zero
            TimerHomeI2.Interval = InOutCount2
            TimerHomeI2.Enabled = True
            AGF_Command("In2")
            ProgI2 = (TimerHomeI2.Interval / TimerProgI2.Interval) - 1
            TimerProgI2.Enabled = True
        End If
        If InOutCount2 < 0 Then               ' issue In commands to move toward zero
            TimerHomeO2.Interval = InOutCount2 * -1
            TimerHomeO2.Enabled = True
            AGF_Command("Out2")
            ProgO2 = (TimerHomeO2.Interval / TimerProgO2.Interval) - 1
            TimerProgO2.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Only the count is reset; the motor does not move.
    ''' </summary>
    Private Sub ButtonClearFocus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClearFocus.Click
        ZeroCounterFocus()
    End Sub

    Private Sub ButtonClearFocus2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClearFocus2.Click
        ZeroCounterFocus2()
    End Sub

    Private Sub ClearLoggingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearLoggingToolStripMenuItem.Click
        TextBox1.Text = ""
    End Sub

    Private Sub ServoControllerVersionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ServoControllerVersionToolStripMenuItem.Click
        SendCmdResp(":V#")
    End Sub

    ''' <summary>
    ''' Sends the :I# command and stops every timer of both focusers without sending stop commands
    ''' of its own; the counts are left as they are.
    ''' </summary>
    Private Sub InitializeResetControllerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InitializeResetControllerToolStripMenuItem.Click
        SendCmdResp(":I#")
        TimerI.Enabled = False
        TimerO.Enabled = False
        TimerHomeI.Enabled = False
        TimerHomeO.Enabled = False
        TimerProgI.Enabled = False
        TimerProgO.Enabled = False
        TimerI2.Enabled = False
        TimerO2.Enabled = False
        TimerHomeI2.Enabled = False
        TimerHomeO2.Enabled = False
        TimerProgI2.Enabled = False
        TimerProgO2.Enabled = False
        ButtonIn.BackColor = NormColor
        ButtonOut.BackColor = NormColor
        ButtonIn2.BackColor = NormColor
        ButtonOut2.BackColor = NormColor
        TextBox1.SelectedText = "Guide & Focus stopped" & vbCrLf
    End Sub

    ''' <summary>
    ''' The check state is toggled here in code; AGF_Command reads it on each command.
    ''' </summary>
    Private Sub ShowCommandsSentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowCommandsSentToolStripMenuItem.Click
        If ShowCommandsSentToolStripMenuItem.Checked = False Then
            ShowCommandsSentToolStripMenuItem.Checked = True
        Else
            ShowCommandsSentToolStripMenuItem.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Sends :D1# when turning on and :D0# when turning off, so the check mark follows the last
    ''' command sent.
    ''' </summary>
    Private Sub EnableControllerDebugToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnableControllerDebugToolStripMenuItem.Click
        If EnableControllerDebugToolStripMenuItem.Checked = False Then
            SendCmdResp(":D1#")
            EnableControllerDebugToolStripMenuItem.Checked = True
        Else
            SendCmdResp(":D0#")
            EnableControllerDebugToolStripMenuItem.Checked = False
        End If
    End Sub


    ''' <summary>
    ''' Keeps the Ding field in step with the check mark.
    ''' </summary>
    Private Sub TimedBeepToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimedBeepToolStripMenuItem.Click
        If TimedBeepToolStripMenuItem.Checked = False Then
            TimedBeepToolStripMenuItem.Checked = True
            Ding = True
        Else
            TimedBeepToolStripMenuItem.Checked = False
            Ding = False
        End If
    End Sub

    ''' <summary>
    ''' The highlight and the label show that key control is active; keys reach the handlers below
    ''' only while KeyControl has focus.
    ''' </summary>
    Private Sub KeyControl_GotFocus(sender As Object, e As System.EventArgs) Handles KeyControl.GotFocus
        KeyControl.BackColor = ActiveColor
        LabelKey.Visible = True
    End Sub
    ''' <summary>
    ''' If focus leaves while a key is held, no KeyUp will arrive, so any manual move still running
    ''' is ended here. Each check needs manual mode, a running progress timer and no homing, since
    ''' homing also runs the progress timers.
    ''' </summary>
    Private Sub KeyControl_LostFocus(sender As Object, e As System.EventArgs) Handles KeyControl.LostFocus
        KeyControl.BackColor = System.Drawing.Color.Transparent
        LabelKey.Visible = False
        If KeyHeld Then
            If Not CheckBoxFocusTime.Checked AndAlso TimerProgI.Enabled AndAlso Not TimerHomeI.Enabled Then ProgIend()
            If Not CheckBoxFocusTime.Checked AndAlso TimerProgO.Enabled AndAlso Not TimerHomeO.Enabled Then ProgOend()
            If Not CheckBoxfocusTime2.Checked AndAlso TimerProgI2.Enabled AndAlso Not TimerHomeI2.Enabled Then ProgIend2()
            If Not CheckBoxfocusTime2.Checked AndAlso TimerProgO2.Enabled AndAlso Not TimerHomeO2.Enabled Then ProgOend2()
            KeyHeld = False
        End If
    End Sub

    ''' <summary>
    ''' KeyHeld blocks auto-repeated KeyDown events so a held key starts a move only once. Alt sets
    ''' IgnoreKey and Alt's KeyUp clears it, so Alt combinations move nothing.
    ''' </summary>
    Dim KeyHeld As Boolean = False
    Dim IgnoreKey As Boolean = False

    Private Sub KeyControl_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles KeyControl.KeyDown
        Dim wk1 As String
        ' KeyHeld is set at the end of every non-Alt KeyDown, even for unmapped keys, so a second
        ' key pressed before release is ignored.
        If IgnoreKey Or KeyHeld Then Exit Sub
        wk1 = e.KeyCode
        If wk1 = Keys.Menu Then                                  'Alt key combination - set flag to exit
            IgnoreKey = True
            Exit Sub
        Else
            IgnoreKey = False
        End If
        ' The selected tab picks the focuser: index 0 is focuser 1 and index 1 is focuser 2. In
        ' timed mode nothing starts on key down; the move starts on key up through the button
        ' click.
        Select Case TabControl1.SelectedIndex
            Case 0
                If CheckBoxFocusTime.Checked Then
                    Exit Select
                End If
                Select Case wk1
                    Case 33, 100, 219         ' ! d [
                        ProgIstart()          ' Start the focuser in
                    Case 34, 102, 221         ' " f ]
                        ProgOstart()          ' Start the focuser out
                End Select
            Case 1
                If CheckBoxfocusTime2.Checked Then
                    Exit Select
                End If
                Select Case wk1
                    Case 33, 100, 219         ' ! d [
                        ProgIstart2()         ' Start the 2nd focuser in
                    Case 34, 102, 221         ' " f ]
                        ProgOstart2()         ' Start the 2nd focuser out
                End Select
        End Select
        ' Check state of slew time
        If Form1.GroupBox1.Enabled = True AndAlso Not Form1.CheckBoxSlewTime.Checked Then              'Only works when teh mount tab has focus
            ' Mount moves go to Form1 only when its group box is enabled and its slew-time box is
            ' clear; in slew-time mode the move starts on key up instead.
            Select Case wk1
                Case 38, 101                       '& e
                    Form1.ProgNstart()
                Case 40, 98                        '( b
                    Form1.ProgSstart()
                Case 39, 99                        ''  c
                    Form1.ProgEstart()
                Case 37, 97                        '% a
                    Form1.ProgWstart()
            End Select
        End If
        KeyHeld = True
    End Sub

    ''' <summary>
    ''' Acts on release: manual moves are ended, timed moves are started by clicking the matching
    ''' button, and mount moves are passed to Form1's end routines or direction buttons.
    ''' </summary>
    Private Sub KeyControl_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles KeyControl.KeyUp
        Dim wk1 As String
        wk1 = e.KeyCode
        ' While IgnoreKey is set, every key up is skipped except Alt's own, which clears the flag.
        If IgnoreKey = False Then
            Select Case TabControl1.SelectedIndex
                Case 0
                    Select Case wk1
                        Case 33, 100, 219         ' ! d [
                            If CheckBoxFocusTime.Checked Then
                                ButtonIn.PerformClick()
                            Else
                                ProgIend()
                            End If
                        Case 34, 102, 221         ' " f ]
                            If CheckBoxFocusTime.Checked Then
                                ButtonOut.PerformClick()
                            Else
                                ProgOend()
                            End If
                    End Select
                Case 1
                    Select Case wk1
                        Case 33, 100, 219         ' ! d [
                            If CheckBoxfocusTime2.Checked Then
                                ButtonIn2.PerformClick()
                            Else
                                ProgIend2()
                            End If
                        Case 34, 102, 221         ' " f ]
                            If CheckBoxfocusTime2.Checked Then
                                ButtonOut2.PerformClick()
                            Else
                                ProgOend2()
                            End If
                    End Select
            End Select
            ' Check state of slew time
            If Form1.GroupBox1.Enabled Then              'Only works when the mount tab has focus
                ' Slew-time mode mirrors the focuser timed mode: the direction button is clicked
                ' on release instead of an end routine being called.
                If Form1.CheckBoxSlewTime.Checked = False Then
                    Select Case wk1
                        Case 38, 101                       '& e
                            Form1.ProgNend()
                        Case 40, 98                        '( b
                            Form1.progSend()
                        Case 39, 99                        ''  c
                            Form1.progEend()
                        Case 37, 97                        '% a
                            Form1.progWend()
                    End Select
                Else
                    Select Case wk1
                        Case 38, 101                       '& e
                            Form1.ButtonN.PerformClick()
                        Case 40, 98                        '( b
                            Form1.ButtonS.PerformClick()
                        Case 39, 99                        ''  c
                            Form1.ButtonE.PerformClick()
                        Case 37, 97                        '% a
                            Form1.ButtonW.PerformClick()
                    End Select
                End If
            End If
            ' Clearing KeyHeld here lets the next KeyDown be handled.
            KeyHeld = False
        Else
            If wk1 = Keys.Menu Then IgnoreKey = False     'Alt key combination - reset flag to allow keys to be processed
        End If
    End Sub

    ''' <summary>
    ''' Toggles the help window: closes it if it is visible, shows it otherwise.
    ''' </summary>
    Private Sub LabelKeyHelp_Click(sender As Object, e As System.EventArgs) Handles LabelKeyHelp.Click
        If Form_FocusHelp.Visible Then
            Form_FocusHelp.Close()
        Else
            Form_FocusHelp.Show()
        End If
    End Sub
End Class
