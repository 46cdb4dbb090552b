''' <summary>
''' Runs a diagnostic back-and-forth drive on the DEC and RA axes by sending direction and stop
''' commands through Form1.AP_Command. Each axis alternates between two timers. The run timer's tick
''' sends the stop for the current direction, switches direction and starts the delay timer. The
''' delay timer's tick sends the new direction and restarts the run timer. The start/stop buttons
''' enter and leave this cycle, and StopMotors reuses those buttons so hiding or closing the form
''' ends any motion.
''' </summary>
Public Class Form_DIAGS
    'stop the mount driving so application can be closed
    'without mount still driving
    Private DECcmds(3) As String
    ''' <summary>
    ''' Both command tables hold the two movement commands at 0 and 1 and their matching stop
    ''' commands at 2 and 3, so index + 2 gives the stop for the current direction.
    ''' </summary>
    Private RAcmds(3) As String
    ''' <summary>
    ''' Only ever 0 or 1. A stop does not reset it, so a restart continues from the direction the
    ''' cycle last reached.
    ''' </summary>
    Private DECindex As Integer = 0
    Private RAindex As Integer = 0
    ''' <summary>
    ''' True from a start click until a stop click; StopMotors reads these flags to decide which
    ''' buttons to click.
    ''' </summary>
    Public RArun As Boolean = False
    Public DECrun As Boolean = False
    Private RunColor As Color = Color.White
    Private RunBackColor As Color = Color.Red
    Private NoRunColor As Color = Color.Black
    Private NoRunBackColor As Color = System.Drawing.SystemColors.Control

    Protected Overrides ReadOnly Property CreateParams As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' Assigns the class style outright, replacing whatever style bits the base class
            ' supplied instead of adding to them.
            cp.ClassStyle = &H208
            Return cp
        End Get
    End Property

    Private Sub ButtonClose_Click(sender As Object, e As EventArgs) Handles ButtonClose.Click
        StopMotors()
        Me.Hide()
    End Sub

    Private Sub Form_DIAGS_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        StopMotors()
    End Sub
    ''' <summary>
    ''' A button is clicked only when its axis is running, because clicking an idle button would
    ''' start motion instead of stopping it. The sleeps block the UI thread to space out consecutive
    ''' commands.
    ''' </summary>
    Private Sub StopMotors()
        If DECrun Then
            System.Threading.Thread.Sleep(200)
            ButtonDEC.PerformClick()
        End If
        If RArun Then
            System.Threading.Thread.Sleep(200)
            ButtonRA.PerformClick()
        End If
    End Sub

    Private Sub Form_DIAGS_Load(sender As Object, e As EventArgs) Handles Me.Load
        'prevent form moving off screen
        If Me.Location.X < 0 Or Me.Location.Y < 0 Then
            Me.Location = New Point(0, 0)
        End If
        ' Pulls the form back inside the screen with a 100 pixel margin; for example a width of
        ' 1920 and a form 500 wide gives Left 1320.
        If Me.Left + Me.Width > Form1.ScreenWidth Then
            Me.Left = Form1.ScreenWidth - Me.Width - 100
        End If
        If Me.Top + Me.Height > Form1.ScreenHeight Then
            Me.Top = Form1.ScreenHeight - Me.Height - 100
        End If
        ' The tables must be filled here, before any button or timer handler indexes them.
        DECcmds(0) = "N"
        DECcmds(1) = "S"
        DECcmds(2) = "StopN"
        DECcmds(3) = "StopS"
        RAcmds(0) = "E"
        RAcmds(1) = "W"
        RAcmds(2) = "StopE"
        RAcmds(3) = "StopW"
    End Sub

    Private Sub NumericUpDownRun_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDownRun.ValueChanged
        ' Zero is ignored and the previous interval kept, since a Windows Forms timer rejects a
        ' zero interval.
        If NumericUpDownRun.Value > 0 Then
            TimerDEC.Interval = CInt(NumericUpDownRun.Value)
            TimerRA.Interval = CInt(NumericUpDownRun.Value)
        End If
    End Sub

    Private Sub NumericUpDownDelay_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDownDelay.ValueChanged
        ' A zero delay is mapped to 1 ms so the delay timers stay valid and the turnaround is
        ' near-immediate.
        If NumericUpDownDelay.Value > 0 Then
            TimerDECdelay.Interval = CInt(NumericUpDownDelay.Value)
            TimerRAdelay.Interval = CInt(NumericUpDownDelay.Value)
        Else
            TimerDECdelay.Interval = 1
            TimerRAdelay.Interval = 1
        End If
    End Sub

    Private Sub ButtonDEC_Click(sender As Object, e As EventArgs) Handles ButtonDEC.Click
        If Not DECrun Then
            Form1.AP_Command(DECcmds(DECindex))
            TimerDEC.Enabled = True
            ButtonDEC.Text = "Stop DEC"
            DECrun = True
            Select Case DECcmds(DECindex)
                Case "N"
                    LabelN.ForeColor = RunColor
                    LabelN.BackColor = RunBackColor
                Case "S"
                    LabelS.ForeColor = RunColor
                    LabelS.BackColor = RunBackColor
            End Select
        Else
            ' Disabling both timers ends the cycle whichever phase it is in. During the delay
            ' phase the index has already advanced, so the stop sent matches the direction that
            ' was about to start.
            TimerDEC.Enabled = False
            TimerDECdelay.Enabled = False
            Form1.AP_Command(DECcmds(DECindex + 2))
            ButtonDEC.Text = "Start DEC"
            DECrun = False
            LabelN.ForeColor = NoRunColor
            LabelN.BackColor = NoRunBackColor
            LabelS.ForeColor = NoRunColor
            LabelS.BackColor = NoRunBackColor
        End If
    End Sub
    Private Sub ButtonRA_Click(sender As Object, e As EventArgs) Handles ButtonRA.Click
        If Not RArun Then
            Form1.AP_Command(RAcmds(RAindex))
            TimerRA.Enabled = True
            ButtonRA.Text = "Stop RA"
            RArun = True
            Select Case RAcmds(RAindex)
                Case "E"
                    LabelE.ForeColor = RunColor
                    LabelE.BackColor = RunBackColor
                Case "W"
                    LabelW.ForeColor = RunColor
                    LabelW.BackColor = RunBackColor
            End Select
        Else
            TimerRA.Enabled = False
            TimerRAdelay.Enabled = False
            Form1.AP_Command(RAcmds(RAindex + 2))
            ButtonRA.Text = "Start RA"
            RArun = False
            LabelE.ForeColor = NoRunColor
            LabelE.BackColor = NoRunBackColor
            LabelW.ForeColor = NoRunColor
            LabelW.BackColor = NoRunBackColor
        End If
    End Sub
    Private Sub TimerDEC_Tick(sender As Object, e As EventArgs) Handles TimerDEC.Tick
        ' Disabled first so the run phase ends after one tick. For example, with index 0 this
        ' sends StopN, moves the index to 1, and the delay tick then sends S.
        TimerDEC.Enabled = False
        Form1.AP_Command(DECcmds(DECindex + 2))
        DECindex += 1
        If DECindex > 1 Then DECindex = 0
        TimerDECdelay.Enabled = True
        LabelN.ForeColor = NoRunColor
        LabelN.BackColor = NoRunBackColor
        LabelS.ForeColor = NoRunColor
        LabelS.BackColor = NoRunBackColor
    End Sub
    Private Sub TimerRA_Tick(sender As Object, e As EventArgs) Handles TimerRA.Tick
        TimerRA.Enabled = False
        ' Same turnaround as the DEC run tick, using E/W and StopE/StopW.
        Form1.AP_Command(RAcmds(RAindex + 2))
        RAindex += 1
        If RAindex > 1 Then RAindex = 0
        TimerRAdelay.Enabled = True
        LabelE.ForeColor = NoRunColor
        LabelE.BackColor = NoRunBackColor
        LabelW.ForeColor = NoRunColor
        LabelW.BackColor = NoRunBackColor
    End Sub

    Private Sub TimerDECdelay_Tick(sender As Object, e As EventArgs) Handles TimerDECdelay.Tick
        ' Both labels are set here because the previous direction's highlight must be cleared as
        ' the new one is lit.
        TimerDECdelay.Enabled = False
        Form1.AP_Command(DECcmds(DECindex))
        TimerDEC.Enabled = True
        Select Case DECcmds(DECindex)
            Case "N"
                LabelN.ForeColor = RunColor
                LabelN.BackColor = RunBackColor
                LabelS.ForeColor = NoRunColor
                LabelS.BackColor = NoRunBackColor
            Case "S"
                LabelN.ForeColor = NoRunColor
                LabelN.BackColor = NoRunBackColor
                LabelS.ForeColor = RunColor
                LabelS.BackColor = RunBackColor
        End Select
    End Sub

    Private Sub TimerRAdelay_Tick(sender As Object, e As EventArgs) Handles TimerRAdelay.Tick
        ' Mirrors the DEC delay tick for the RA axis, restarting the run timer after sending the
        ' new direction.
        TimerRAdelay.Enabled = False
        Form1.AP_Command(RAcmds(RAindex))
        TimerRA.Enabled = True
        Select Case RAcmds(RAindex)
            Case "E"
                LabelE.ForeColor = RunColor
                LabelE.BackColor = RunBackColor
                LabelW.ForeColor = NoRunColor
                LabelW.BackColor = NoRunBackColor
            Case "W"
                LabelE.ForeColor = NoRunColor
                LabelE.BackColor = NoRunBackColor
                LabelW.ForeColor = RunColor
                LabelW.BackColor = RunBackColor
        End Select
    End Sub

End Class
