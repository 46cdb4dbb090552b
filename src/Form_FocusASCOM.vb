' Provides a window for driving an ASCOM focuser: choosing a driver, connecting, reading its
' position, and moving it in, out or to a typed position. Moves are started with Focuser.Move and
' then followed by TimerIsMoving, which polls the driver and refreshes the position box until
' motion ends. Step size, increment size and driver id are loaded from Form1 on Load and written
' back by SaveFocusSettings on close or hide. A KeyButton placed over a dummy button turns
' keyboard presses into the same button actions, and arrow-style keys also start and stop slews on
' Form1.
Imports ASCOM.DriverAccess
Imports ASCOM.Utilities

Public Class Form_FocusASCOM

    ''' <summary>
    ''' Last position read from or sent to the focuser; in/out moves are computed from this value,
    ''' not from a fresh read.
    ''' </summary>
    Dim FocusPos As Integer = 0
    ''' <summary>
    ''' Step size for in/out moves, kept equal to NumericUpDownMoveSize by its ValueChanged handler.
    ''' </summary>
    Dim MoveMultiplyer As Integer
    ''' <summary>
    ''' Cached on connect and used as the upper clamp for moves and typed positions.
    ''' </summary>
    Dim MaxStep As Integer
    Dim IncDecSize As Integer
    Dim NormColor As Color
    Dim ActiveColor As Color

    Public WithEvents KeyControl As New KeyButton
    ''' <summary>
    ''' KeyHeld is set after the first KeyDown of a press and cleared on KeyUp, so auto-repeat does
    ''' not restart moves; IgnoreKey is set while Alt is down.
    ''' </summary>
    Dim KeyHeld As Boolean = False
    Dim IgnoreKey As Boolean = False

    Dim DriverID As String
    Private driver As Focuser

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Forms designer.
        InitializeComponent()
        'Any instance initialization is placed after the call to InitializeComponent().
    End Sub

    Private Sub buttonChoose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles buttonChoose.Click
        ' Focuser.Choose opens the ASCOM chooser preselected with the current id; the result
        ' replaces DriverID.
        DriverID = Focuser.Choose(DriverID)
        SetUIState()
    End Sub

    Private Sub buttonConnect_Click(ByVal sender As Object, ByVal e As EventArgs) Handles buttonConnect.Click
        If IsConnected Then
            ' Disconnecting keeps the driver object, so Setup and a later connect can reuse or
            ' replace it.
            driver.Connected = False
        Else
            Try
                ' Any earlier instance, such as the unconnected one made on Load or by Setup, is
                ' disposed before a new one is made for the current id.
                If driver IsNot Nothing Then driver.Dispose()
                driver = New Focuser(DriverID)
                driver.Connected = True
                ' Now get some dynamic info from the focuser and display it
                SetProps()
                FocusPos = driver.Position
                TextBoxPos.Text = Format(FocusPos, "00000")
                MaxStep = driver.MaxStep
                LabelMaxStep.Text = "MaxStep = " & MaxStep
                ' Lowers the step-size control's limit to the focuser's range, so step sizes can't
                ' exceed the travel.
                NumericUpDownMoveSize.Maximum = MaxStep
            Catch ex As Exception
                ' A failed connect leaves the form as it was; SetUIState below still runs and
                ' shows the real connection state.
                MsgBox(ex.Message, vbExclamation, "ASCOM Connect Error")
            End Try
        End If
        SetUIState()
    End Sub

    Private Sub SetProps()
        ' Called on Load before connecting, so these properties are read from an unconnected
        ' driver.
        Label1.Text = driver.Description
        LabelDriverVersion.Text = driver.DriverVersion
    End Sub

    Private Sub SetUIState()
        buttonConnect.Enabled = Not String.IsNullOrEmpty(DriverID)
        buttonChoose.Enabled = Not IsConnected
        buttonConnect.Text = IIf(IsConnected, "Disconnect", "Connect")

        buttonConnect.Enabled = Not String.IsNullOrEmpty(DriverID)
        buttonChoose.Enabled = Not IsConnected
        buttonConnect.Text = IIf(IsConnected, "Disconnect", "Connect")

        labelDriverId.Text = DriverID

        ' Setup is only offered while disconnected; every motion control and keyboard control
        ' needs a connection.
        ButtonProp.Enabled = Not IsConnected
        ButtonFocusIn.Enabled = IsConnected
        ButtonFocusOut.Enabled = IsConnected
        ButtonFocusStop.Enabled = IsConnected
        ButtonFocusSet.Enabled = IsConnected
        ButtonFocusPos.Enabled = IsConnected
        ButtonStepInc.Enabled = IsConnected
        ButtonStepDec.Enabled = IsConnected
        KeyControl.Enabled = IsConnected
    End Sub

    Private ReadOnly Property IsConnected() As Boolean
        Get
            ' No driver object yet (no id chosen) counts as disconnected.
            If driver Is Nothing Then Return False
            Return driver.Connected
        End Get
    End Property

    Private Sub Form_FocusASCOM_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' The numeric controls' ValueChanged handlers copy these into MoveMultiplyer and
        ' IncDecSize.
        NumericUpDownMoveSize.Value = Form1.MoveSize
        NumericUpDownIncDec.Value = Form1.IncDecSize
        DriverID = Form1.FocusASCOMid
        If DriverID <> "" Then
            ' The driver is created but not connected here; connection waits for the Connect
            ' button.
            driver = New Focuser(DriverID)
            SetProps()
        Else
            buttonConnect.Enabled = False
            ButtonProp.Enabled = False
        End If

        Dim siz As Integer
        Dim buttonText As String
        Dim wid, x, y As Integer
        ' KeyControl takes the dummy button's position, size and text and is brought to the front
        ' so it covers it.
        x = ButtonKeyboardDummy.Location.X
        y = ButtonKeyboardDummy.Location.Y
        wid = ButtonKeyboardDummy.Size.Width
        siz = ButtonKeyboardDummy.Size.Height
        buttonText = ButtonKeyboardDummy.Text
        KeyControl.Size = New Size(wid, siz)
        KeyControl.Location = New Point(x, y)
        KeyControl.Text = New String(CType(buttonText, Char()))
        Me.Controls.Add(KeyControl)
        ToolTip1.SetToolTip(KeyControl, "Click to activate keyboard control")
        ' Stays disabled until a connect succeeds and SetUIState enables it.
        KeyControl.Enabled = False
        KeyControl.BringToFront()

        NormColor = Form1.NormColor
        ActiveColor = Form1.ActiveColor
    End Sub

    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim MyCp As CreateParams = MyBase.CreateParams
            ' Replaces the base class style with a fixed combination instead of adding to it.
            MyCp.ClassStyle = 8 + 512
            Return MyCp
        End Get
    End Property

    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing disconnects and disposes the driver, unlike ButtonClose, which only hides the
        ' form and leaves the focuser connected.
        SaveFocusSettings()
        If IsConnected Then driver.Connected = False
        If driver IsNot Nothing Then driver.Dispose()
        driver = Nothing
    End Sub

    Private Sub ButtonClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonClose.Click
        SaveFocusSettings()
        Me.Hide()
    End Sub

    Private Sub SaveFocusSettings()
        Form1.MoveSize = CInt(NumericUpDownMoveSize.Value)
        Form1.IncDecSize = CInt(NumericUpDownIncDec.Value)
        Form1.FocusASCOMid = DriverID
    End Sub

    Private Sub ButtonProp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonProp.Click
        ' A connected driver is kept; otherwise one is made for the chosen id.
        If Not IsConnected Then
            If driver IsNot Nothing Then driver.Dispose()
            driver = New Focuser(DriverID)
        End If
        ' Uses the connected driver if there is one, otherwise a fresh unconnected one for
        ' DriverID.
        driver.SetupDialog()
    End Sub

    Private Sub ButtonFocusPos_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonFocusPos.Click
        ' Reads the position directly and hides the moving label; the timer and the stop path both
        ' end by clicking this button.
        LabelMoving.Visible = False
        FocusPos = driver.Position
        TextBoxPos.Text = Format(FocusPos, "00000")
    End Sub

    Private Sub ButtonFocusIn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonFocusIn.Click
        If IsConnected Then
            ' CheckBoxRev swaps directions: with it checked, In adds the step. With FocusPos 300
            ' and step 500, unreversed In gives -200, clamped to 0.
            If Not CheckBoxRev.Checked Then
                FocusPos = FocusPos - MoveMultiplyer
                If FocusPos < 0 Then FocusPos = 0
                LabelMoving.Text = "Moving In"
            Else
                FocusPos = FocusPos + MoveMultiplyer
                ' The clamp compares with the cached MaxStep but assigns the value read live from
                ' the driver.
                If FocusPos > MaxStep Then FocusPos = driver.MaxStep
                LabelMoving.Text = "Moving Out"
            End If
            driver.Move(FocusPos)
            ' The timer then polls the focuser until it stops.
            TimerIsMoving.Enabled = True
        End If
    End Sub

    Private Sub ButtonFocusOut_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonFocusOut.Click
        If IsConnected Then
            If Not CheckBoxRev.Checked Then
                FocusPos = FocusPos + MoveMultiplyer
                ' With MaxStep 10000, position 9800 and step 500, the sum 10300 is clamped to the
                ' driver's MaxStep.
                If FocusPos > MaxStep Then FocusPos = driver.MaxStep
                LabelMoving.Text = "Moving Out"
            Else
                FocusPos = FocusPos - MoveMultiplyer
                If FocusPos < 0 Then FocusPos = 0
                LabelMoving.Text = "Moving In"
            End If
            driver.Move(FocusPos)
            TimerIsMoving.Enabled = True
        End If
    End Sub

    Private Sub ButtonFocusStop_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonFocusStop.Click
        If IsConnected Then
            ' The timer is stopped first so it won't keep polling during the halt; the position is
            ' then read once.
            TimerIsMoving.Enabled = False
            driver.Halt()
            ButtonFocusPos.PerformClick()
        End If
    End Sub

    Private Sub TimerIsMoving_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles TimerIsMoving.Tick
        LabelMoving.Visible = True
        ' While moving, each tick shows the current position; when motion ends, the timer switches
        ' itself off and a final read hides the label.
        If Not driver.IsMoving Then
            LabelMoving.Visible = False
            TimerIsMoving.Enabled = False
            ButtonFocusPos.PerformClick()
        Else
            FocusPos = driver.Position
            TextBoxPos.Text = Format(FocusPos, "00000")
        End If
    End Sub

    Private Sub NumericUpDownMoveSize_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumericUpDownMoveSize.ValueChanged
        MoveMultiplyer = CInt(NumericUpDownMoveSize.Value)
    End Sub

    Private Sub ButtonFocusSet_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonFocusSet.Click
        ' Non-numeric text is ignored. A value above MaxStep, such as 12000 with MaxStep 10000, is
        ' rewritten as 10000 before the move.
        If Not IsNumeric(TextBoxPos.Text) Then Exit Sub
        If CDbl(TextBoxPos.Text) > MaxStep Then TextBoxPos.Text = Format(MaxStep, "00000")
        FocusPos = CInt(TextBoxPos.Text)
        driver.Move(FocusPos)
        LabelMoving.Text = "Moving to " & FocusPos
        TimerIsMoving.Enabled = True
    End Sub

    Private Sub NumericUpDownIncDec_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumericUpDownIncDec.ValueChanged
        IncDecSize = CInt(NumericUpDownIncDec.Value)
    End Sub

    Private Sub ButtonStepInc_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonStepInc.Click
        ' A step of 2000 plus 500 gives 2500, capped at 10000, the designer Maximum of the
        ' step-size control, and at the lower Maximum set from MaxStep on connect. Writing Value
        ' back raises ValueChanged, which sets MoveMultiplyer again.
        MoveMultiplyer = MoveMultiplyer + IncDecSize
        If MoveMultiplyer > 10000 Then MoveMultiplyer = 10000
        If MoveMultiplyer > NumericUpDownMoveSize.Maximum Then MoveMultiplyer = CInt(NumericUpDownMoveSize.Maximum)
        NumericUpDownMoveSize.Value = MoveMultiplyer
    End Sub

    Private Sub ButtonStepDec_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonStepDec.Click
        MoveMultiplyer = MoveMultiplyer - IncDecSize
        ' 300 minus 500 gives -200, which becomes 0; writing Value raises ValueChanged, which sets
        ' MoveMultiplyer again.
        If MoveMultiplyer < 0 Then MoveMultiplyer = 0
        NumericUpDownMoveSize.Value = MoveMultiplyer
    End Sub

    Private Sub KeyControl_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles KeyControl.KeyDown
        ' we need to stop the keydown firing continually when key is held down
        If IgnoreKey = False Then
            If KeyHeld = False Then
                ' Key codes are compared as their numeric values in text form.
                Dim KeyCodeStr As String = CStr(CInt(e.KeyCode))
                ' if Alt pressed then ignore - otherwise Alt will become stuck down
                If KeyCodeStr = 18 Then
                    IgnoreKey = True
                Else
                    IgnoreKey = False
                    ' Each non-Alt key first halts the focuser and refreshes the position, even
                    ' keys with no action below, so a new move starts from the actual position.
                    driver.Halt()
                    ButtonFocusPos.PerformClick()

                    ' perform button actions
                    Select Case KeyCodeStr
                        Case "33", "219", "102"         ' In
                            ButtonFocusIn.PerformClick()

                        Case "34", "221", "100"         ' Out
                            ButtonFocusOut.PerformClick()

                        Case "190", "107"       ' Rate increase
                            ButtonStepInc.PerformClick()

                        Case "188", "109"       ' Rate decrease
                            ButtonStepDec.PerformClick()

                    End Select
                End If

                'start slew if Slew time checkbox not checked
                If Form1.GroupBox1.Enabled = True Then
                    If Form1.CheckBoxSlewTime.Checked = False Then
                        Select Case KeyCodeStr
                            Case Is = "38", "101"   '  N start
                                Form1.ProgNstart()
                            Case Is = "40", "98"    ' S start
                                Form1.ProgSstart()
                            Case Is = "39", "99"    ' E start
                                Form1.ProgEstart()
                            Case Is = "37", "97"    ' W start
                                Form1.ProgWstart()
                        End Select
                    End If
                End If
                ' Set after an Alt press too, so it stays set until the Alt KeyUp clears it.
                KeyHeld = True

            End If
        End If

    End Sub

    Private Sub KeyControl_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles KeyControl.KeyUp
        Dim KeyCodeStr As String = ""
        KeyCodeStr = CStr(CInt(e.KeyCode))
        ' Releasing Alt clears IgnoreKey first, so the rest of this handler runs for that release
        ' and resets KeyHeld.
        If KeyCodeStr = "18" Then IgnoreKey = False

        If IgnoreKey = False Then
            'stop slew if Slew time checkbox not checked
            If Form1.GroupBox1.Enabled = True Then
                ' With the slew-time box unchecked, release ends the slew started on KeyDown; when
                ' it is checked, KeyDown started nothing, and release clicks Form1's matching
                ' direction button instead.
                If Form1.CheckBoxSlewTime.Checked = False Then
                    'stop the AP slew moving
                    Select Case KeyCodeStr
                        Case Is = "38", "101"   ' N stop 
                            Form1.ProgNend()
                        Case Is = "40", "98"    ' S stop 
                            Form1.progSend()
                        Case Is = "39", "99"    ' E stop 
                            Form1.progEend()
                        Case Is = "37", "97"    ' W stop 
                            Form1.progWend()
                    End Select
                Else    ' Click the Long Slew button
                    Select Case KeyCodeStr
                        Case Is = "38", "101"   ' N stop 
                            Form1.ButtonN.PerformClick()
                        Case Is = "40", "98"    ' S stop 
                            Form1.ButtonS.PerformClick()
                        Case Is = "39", "99"    ' E stop 
                            Form1.ButtonE.PerformClick()
                        Case Is = "37", "97"    ' W stop 
                            Form1.ButtonW.PerformClick()
                    End Select
                End If
            End If
            ' Not reached while IgnoreKey is set, so KeyHeld stays set until Alt is released.
            KeyHeld = False
        End If
    End Sub

    Private Sub KeyControl_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles KeyControl.GotFocus
        ' Enter key control
        KeyControl.BackColor = ActiveColor
        LabelKey.Visible = True
    End Sub

    Private Sub KeyControl_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles KeyControl.LostFocus
        KeyControl.BackColor = System.Drawing.Color.Transparent
        LabelKey.Visible = False
    End Sub

    Private Sub LabelKeyHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelKeyHelp.Click
        ' Toggles the help form's default instance: closing it when shown, showing it otherwise.
        If Form_FocusHelp.Visible Then
            Form_FocusHelp.Close()
        Else
            Form_FocusHelp.Show()
        End If
    End Sub
End Class
