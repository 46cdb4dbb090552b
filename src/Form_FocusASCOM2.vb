''' <summary>
''' Drives two ASCOM focusers side by side, each with its own chooser, connection toggle, position
''' readout and move controls; the second set duplicates the first in members ending in 2. Settings
''' come from Form1 on load and are written back on close or hide, and each connection reads
''' Position and MaxStep so relative moves stay between 0 and MaxStep. Every move starts a timer
''' that polls IsMoving and updates the position box until the focuser stops. A KeyButton control
''' sends key presses to the focuser on the selected tab and to Form1's slew routines, starting
''' slews on key down and ending them on key up.
''' </summary>
Public Class Form_FocusASCOM2
    ''' <summary>
    ''' Last position sent to or read from focuser 1, kept in step with TextBoxPos; relative moves
    ''' add to or subtract from this value rather than asking the driver first.
    ''' </summary>
    Dim FocusPos As Integer = 0
    Dim FocusPos2 As Integer = 0
    ''' <summary>
    ''' Steps per In/Out click for focuser 1, mirrored from NumericUpDownMoveSize by its
    ''' ValueChanged handler and changed by the step Inc/Dec buttons.
    ''' </summary>
    Dim MoveMultiplyer As Integer
    Dim MoveMultiplyer2 As Integer
    Dim MaxStep As Integer
    Dim MaxStep2 As Integer
    ''' <summary>
    ''' Amount by which the step Inc/Dec buttons raise or lower MoveMultiplyer, mirrored from
    ''' NumericUpDownIncDec.
    ''' </summary>
    Dim IncDecSize As Integer
    Dim IncDecSize2 As Integer
    ''' <summary>
    ''' Saved position for the restore button; -1 until a save is made, and the restore button only
    ''' becomes enabled through a save.
    ''' </summary>
    Dim FocusSave1 As Integer = -1
    Dim FocusSave2 As Integer = -1
    Dim NormColor As Color
    ''' <summary>
    ''' Background shown on the keyboard control while it has focus, copied from Form1 on load.
    ''' </summary>
    Dim ActiveColor As Color
    Public WithEvents KeyControl As New KeyButton
    ''' <summary>
    ''' Set on the first KeyDown and cleared on KeyUp, so key auto-repeat does not send the same
    ''' step or slew start again while a key is held.
    ''' </summary>
    Dim KeyHeld As Boolean = False
    ''' <summary>
    ''' True while Alt is down; KeyDown then does nothing and KeyUp does nothing except notice Alt's
    ''' release.
    ''' </summary>
    Dim IgnoreKey As Boolean = False
#Region ""

    '   The focuser ASCOM drivers
    Private DriverID As String
    Private DriverID2 As String

    ' The connected driver
    Private driver As ASCOM.DriverAccess.Focuser
    ''' <summary>
    ''' Stays Nothing until Load finds a stored ID, Connect is clicked or Setup is opened, which is
    ''' why IsConnected2 tests for Nothing first.
    ''' </summary>
    Private driver2 As ASCOM.DriverAccess.Focuser

    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Dim cp As System.Windows.Forms.CreateParams = MyBase.CreateParams
            ' The class style is replaced outright, not combined with the value from the base
            ' class.
            cp.ClassStyle = 520
            Return cp
        End Get
    End Property
#End Region

#Region ""

    ' Choose a driver
    Private Sub buttonChoose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonChoose.Click

        ' Opens the ASCOM chooser with the current ID preselected and stores what it returns; the
        ' UI is refreshed so Connect follows whether an ID is now present.
        DriverID = ASCOM.DriverAccess.Focuser.Choose(DriverID)
        SetUIState()

    End Sub

    ' Toggle the connection
    Private Sub buttonConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonConnect.Click

        ' Toggles: a connected driver is only switched off and the object kept, while connecting
        ' always builds a fresh Focuser from the current DriverID.
        If (IsConnected) Then
            driver.Connected = False
        Else
            Try
                driver = New ASCOM.DriverAccess.Focuser(DriverID)
                driver.Connected = True

                ' Position and MaxStep are read right after connecting; MaxStep becomes the
                ' move-size maximum so one relative step can never ask for more than the whole
                ' travel.
                SetProps()

                FocusPos = driver.Position
                ' Shown zero-padded to five digits, e.g. 1234 becomes 01234.
                TextBoxPos.Text = Format(FocusPos, "00000")
                MaxStep = driver.MaxStep
                LabelMaxStep.Text = "MaxStep = " & MaxStep
                NumericUpDownMoveSize.Maximum = MaxStep
            Catch ex As Exception
                ' A failed constructor or connect only shows a message; SetUIState still runs
                ' below so the buttons match the real connection state.
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, "ASCOM Connect Error")
            End Try
        End If

        SetUIState()

    End Sub
    ''' <summary>
    ''' Fills the description and version labels; also called on Load for a driver object that
    ''' exists but is not connected yet.
    ''' </summary>
    Private Sub SetProps()
        Label1.Text = driver.Description
        LabelDriverVersion.Text = driver.DriverVersion
    End Sub

    ' Set the state of the UI
    Private Sub SetUIState()
        ' Connect is usable only once an ID exists, Choose only while disconnected, and the
        ' caption flips with the connection state.
        Me.buttonConnect.Enabled = (Not String.IsNullOrEmpty(Me.DriverID))
        Me.buttonChoose.Enabled = Not IsConnected
        Me.buttonConnect.Text = IIf(Me.IsConnected, "Disconnect", "Connect")
        Me.buttonConnect.Enabled = (Not String.IsNullOrEmpty(Me.DriverID))
        Me.buttonChoose.Enabled = Not IsConnected
        Me.buttonConnect.Text = IIf(Me.IsConnected, "Disconnect", "Connect")

        Me.labelDriverId.Text = Me.DriverID

        ' Setup is offered only while disconnected, and the motion, step, save and keyboard
        ' controls only while connected.
        ButtonProp.Enabled = Not IsConnected

        ButtonFocusIn.Enabled = IsConnected
        ButtonFocusOut.Enabled = IsConnected
        ButtonFocusStop.Enabled = IsConnected
        ButtonFocusSet.Enabled = IsConnected
        ButtonFocusPos.Enabled = IsConnected
        ButtonStepInc.Enabled = IsConnected
        ButtonStepDec.Enabled = IsConnected
        ButtonSaveFocusPos1.Enabled = IsConnected
        ' KeyControl is shared by both focusers and SetUIState2 also sets it, so whichever of the
        ' two ran last decides whether it is enabled.
        KeyControl.Enabled = IsConnected
        ' Restore is forced off on disconnect but left alone on connect; only a save enables it
        ' again.
        If Not IsConnected Then
            ButtonRestoreFocusPos1.Enabled = IsConnected
        End If


    End Sub

    ' Property to determine if the diver is connected
    Private ReadOnly Property IsConnected() As Boolean

        Get

            If (driver Is Nothing) Then Return False

            Return driver.Connected

        End Get

    End Property
#End Region

#Region ""

    ' Choose a driver2
    Private Sub buttonChoose2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonChoose2.Click

        ' Same as the first chooser, for the second focuser's ID.
        DriverID2 = ASCOM.DriverAccess.Focuser.Choose(DriverID2)
        SetUIState2()

    End Sub

    ' Toggle the connection2
    Private Sub buttonConnect2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonConnect2.Click

        ' Same toggle as the first focuser, against driver2 and its own controls.
        If (IsConnected2) Then
            driver2.Connected = False
        Else
            Try
                driver2 = New ASCOM.DriverAccess.Focuser(DriverID2)
                driver2.Connected = True

                SetProps2()

                ' Position and MaxStep of the second focuser, with MaxStep2 capping its move size.
                FocusPos2 = driver2.Position
                TextBoxPos2.Text = Format(FocusPos2, "00000")
                MaxStep2 = driver2.MaxStep
                LabelMaxStep2.Text = "MaxStep = " & MaxStep2
                NumericUpDownMoveSize2.Maximum = MaxStep2
            Catch ex As Exception
                ' Errors are reported under a separate title so the two focusers can be told
                ' apart.
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, "ASCOM Connect2 Error")
            End Try
        End If

        SetUIState2()

    End Sub
    ''' <summary>
    ''' Fills the second focuser's description and version labels.
    ''' </summary>
    Private Sub SetProps2()
        Label12.Text = driver2.Description
        LabelDriverVersion2.Text = driver2.DriverVersion
    End Sub

    ' Set the state of the UI
    Private Sub SetUIState2()
        ' Mirror of SetUIState for the second focuser's controls.
        Me.buttonConnect2.Enabled = (Not String.IsNullOrEmpty(Me.DriverID2))
        Me.buttonChoose2.Enabled = Not IsConnected2
        Me.buttonConnect2.Text = IIf(Me.IsConnected2, "Disconnect", "Connect")
        Me.buttonConnect2.Enabled = (Not String.IsNullOrEmpty(Me.DriverID2))
        Me.buttonChoose2.Enabled = Not IsConnected2
        Me.buttonConnect2.Text = IIf(Me.IsConnected2, "Disconnect", "Connect")

        Me.labelDriverId2.Text = Me.DriverID2

        ButtonProp2.Enabled = Not IsConnected2

        ButtonFocusIn2.Enabled = IsConnected2
        ButtonFocusOut2.Enabled = IsConnected2
        ButtonFocusStop2.Enabled = IsConnected2
        ButtonFocusSet2.Enabled = IsConnected2
        ButtonFocusPos2.Enabled = IsConnected2
        ButtonStepInc2.Enabled = IsConnected2
        ButtonStepDec2.Enabled = IsConnected2
        ButtonSaveFocusPos2.Enabled = IsConnected2
        ' Overwrites the value written by SetUIState, so the keyboard control follows the second
        ' focuser after this runs.
        KeyControl.Enabled = IsConnected2

        If Not IsConnected2 Then
            ButtonRestoreFocusPos2.Enabled = IsConnected2
        End If
    End Sub

    ' Property to determine if the diver is connected
    Private ReadOnly Property IsConnected2() As Boolean

        Get

            ' driver2 is Nothing until Load, Connect2 or Setup2 creates it.
            If (driver2 Is Nothing) Then Return False

            Return driver2.Connected

        End Get

    End Property
#End Region

    ''' <summary>
    ''' Setting the NumericUpDown values here raises their ValueChanged handlers, which copy them
    ''' into MoveMultiplyer and IncDecSize fields.
    ''' </summary>
    Private Sub Form_FocusASCOM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '   Get current settings
        TextBoxName.Text = Form1.FocuserASCOMname
        TextBoxName2.Text = Form1.FocuserASCOMname2
        NumericUpDownMoveSize.Value = Form1.MoveSize
        NumericUpDownIncDec.Value = Form1.IncDecSize
        DriverID = Form1.FocusASCOMid
        NumericUpDownMoveSize2.Value = Form1.MoveSize2
        NumericUpDownIncDec2.Value = Form1.IncDecSize2
        DriverID2 = Form1.FocusASCOMid2
        ' With a stored ID the driver object is created, without connecting, just to show its
        ' description and version; with no ID Connect and Setup stay disabled until Choose is
        ' used.
        If DriverID <> "" Then
            driver = New ASCOM.DriverAccess.Focuser(DriverID)
            SetProps()
        Else
            buttonConnect.Enabled = False
            ButtonProp.Enabled = False
        End If
        If DriverID2 <> "" Then
            driver2 = New ASCOM.DriverAccess.Focuser(DriverID2)
            SetProps2()
        Else
            buttonConnect2.Enabled = False
            ButtonProp2.Enabled = False
        End If
        ' The keyboard control is built at run time and placed exactly over ButtonKeyboardDummy,
        ' taking its size, location and caption, then brought to the front so it covers it.
        Dim KeyControlText As String
        Dim KeyControlSizeX, KeyControlSizeY, KeyControlX, KeyControlY As Integer
        KeyControlX = ButtonKeyboardDummy.Location.X
        KeyControlY = ButtonKeyboardDummy.Location.Y
        KeyControlSizeX = ButtonKeyboardDummy.Size.Width
        KeyControlSizeY = ButtonKeyboardDummy.Size.Height
        KeyControlText = ButtonKeyboardDummy.Text
        KeyControl.Size = New System.Drawing.Size(KeyControlSizeX, KeyControlSizeY)
        KeyControl.Location = New System.Drawing.Point(KeyControlX, KeyControlY)
        KeyControl.Text = KeyControlText
        Me.Controls.Add(KeyControl)
        ToolTip1.SetToolTip(KeyControl, "Click to activate keyboard control")
        ' Disabled until a connection enables it through SetUIState.
        KeyControl.Enabled = False
        KeyControl.BringToFront()

        NormColor = Form1.NormColor
        ActiveColor = Form1.ActiveColor
    End Sub

    ''' <summary>
    ''' Settings go back to Form1 before either focuser is disconnected, and only a connected driver
    ''' is switched off.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'Saves settings BEFORE exit Form1
        SaveFocusSettings()
        SaveFocusSettings2()
        '   Disconnect from the device
        If (IsConnected) Then
            driver.Connected = False
        End If
        If (IsConnected2) Then
            driver2.Connected = False
        End If
    End Sub

    ''' <summary>
    ''' Writes the first focuser's move size, step increment, driver ID and name back to Form1 for
    ''' later use.
    ''' </summary>
    Private Sub SaveFocusSettings()
        'Pass current settings
        Form1.MoveSize = NumericUpDownMoveSize.Value
        Form1.IncDecSize = NumericUpDownIncDec.Value
        Form1.FocusASCOMid = DriverID
        Form1.FocuserASCOMname = TextBoxName.Text
    End Sub

    ''' <summary>
    ''' Same as SaveFocusSettings for the second focuser.
    ''' </summary>
    Private Sub SaveFocusSettings2()
        'Pass current settings
        Form1.MoveSize2 = NumericUpDownMoveSize2.Value
        Form1.IncDecSize2 = NumericUpDownIncDec2.Value
        Form1.FocusASCOMid2 = DriverID2
        Form1.FocuserASCOMname2 = TextBoxName2.Text
    End Sub

#Region "FocusButtons"
    Private Sub ButtonProp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonProp.Click
        driver = New ASCOM.DriverAccess.Focuser(DriverID) ' the chosen driver; Setup is enabled only while disconnected
        driver.SetupDialog()
    End Sub
    ''' <summary>
    ''' Replaces driver2 with a new object for DriverID2 and opens its setup dialog; this button is
    ''' enabled only while disconnected.
    ''' </summary>
    Private Sub ButtonProp2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonProp2.Click
        driver2 = New ASCOM.DriverAccess.Focuser(DriverID2)
        driver2.SetupDialog()
    End Sub
    ''' <summary>
    ''' Re-reads the real position and hides the moving label; Stop, the timer and the keyboard
    ''' handler all reach this through PerformClick.
    ''' </summary>
    Private Sub ButtonFocusPos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFocusPos.Click
        LabelMoving.Visible = False
        FocusPos = driver.Position
        TextBoxPos.Text = Format(FocusPos, "00000")
    End Sub

    ''' <summary>
    ''' Second focuser's position re-read, as ButtonFocusPos_Click.
    ''' </summary>
    Private Sub ButtonFocusPos2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFocusPos2.Click
        LabelMoving2.Visible = False
        FocusPos2 = driver2.Position
        TextBoxPos2.Text = Format(FocusPos2, "00000")
    End Sub

    ''' <summary>
    ''' In lowers the position unless reversed; the target is clamped to 0..MaxStep, e.g. 300 minus
    ''' a step of 500 gives -200, clamped to 0, and the move is absolute to that target.
    ''' </summary>
    Private Sub ButtonFocusIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFocusIn.Click
        If (IsConnected) Then
            If CheckBoxRev.Checked = False Then
                FocusPos = FocusPos - MoveMultiplyer
                If FocusPos < 0 Then FocusPos = 0
                LabelMoving.Text = "Moving In"
            Else
                FocusPos = FocusPos + MoveMultiplyer
                ' Clamped to the driver's MaxStep, e.g. 9800 + 500 against MaxStep 10000 becomes
                ' 10000.
                If FocusPos > MaxStep Then FocusPos = driver.MaxStep
                LabelMoving.Text = "Moving Out"
            End If

            driver.Move(FocusPos)
            ' The timer then polls the driver until IsMoving is false.
            TimerIsMoving.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Second focuser's In step, clamped the same way against MaxStep2.
    ''' </summary>
    Private Sub ButtonFocusIn2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFocusIn2.Click
        If (IsConnected2) Then
            If CheckBoxRev2.Checked = False Then
                FocusPos2 = FocusPos2 - MoveMultiplyer2
                If FocusPos2 < 0 Then FocusPos2 = 0
                LabelMoving2.Text = "Moving In"
            Else
                FocusPos2 = FocusPos2 + MoveMultiplyer2
                If FocusPos2 > MaxStep2 Then FocusPos2 = driver2.MaxStep
                LabelMoving2.Text = "Moving Out"
            End If

            driver2.Move(FocusPos2)
            TimerIsMoving2.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Out raises the position unless reversed, so In and Out swap directions when the reverse box
    ''' is ticked.
    ''' </summary>
    Private Sub ButtonFocusOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFocusOut.Click
        If (IsConnected) Then
            If CheckBoxRev.Checked = False Then
                FocusPos = FocusPos + MoveMultiplyer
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

    ''' <summary>
    ''' Second focuser's Out step, honouring CheckBoxRev2.
    ''' </summary>
    Private Sub ButtonFocusOut2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFocusOut2.Click
        If (IsConnected2) Then
            If CheckBoxRev2.Checked = False Then
                FocusPos2 = FocusPos2 + MoveMultiplyer2
                If FocusPos2 > MaxStep2 Then FocusPos2 = driver2.MaxStep
                LabelMoving2.Text = "Moving Out"
            Else
                FocusPos2 = FocusPos2 - MoveMultiplyer2
                If FocusPos2 < 0 Then FocusPos2 = 0
                LabelMoving2.Text = "Moving In"
            End If

            driver2.Move(FocusPos2)
            TimerIsMoving2.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The timer is stopped before Halt so a tick cannot run during the halt, then the position is
    ''' re-read so FocusPos matches where the focuser stopped.
    ''' </summary>
    Private Sub ButtonFocusStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFocusStop.Click
        If (IsConnected) Then
            TimerIsMoving.Enabled = False
            driver.Halt()
            ButtonFocusPos.PerformClick()
        End If
    End Sub
    ''' <summary>
    ''' Second focuser's stop, in the same order.
    ''' </summary>
    Private Sub ButtonFocusStop2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFocusStop2.Click
        If (IsConnected2) Then
            TimerIsMoving2.Enabled = False
            driver2.Halt()
            ButtonFocusPos2.PerformClick()
        End If
    End Sub
    ''' <summary>
    ''' Each tick shows the moving label; while moving the box tracks the live position, and once
    ''' stopped the timer ends and the final position is read, which also hides the label.
    ''' </summary>
    Private Sub TimerIsMoving_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerIsMoving.Tick
        LabelMoving.Visible = True
        If driver.IsMoving = False Then
            LabelMoving.Visible = False
            TimerIsMoving.Enabled = False
            ButtonFocusPos.PerformClick()
        Else
            FocusPos = driver.Position
            TextBoxPos.Text = Format(FocusPos, "00000")
        End If
    End Sub
    ''' <summary>
    ''' Poll loop for the second focuser, as TimerIsMoving_Tick.
    ''' </summary>
    Private Sub TimerIsMoving2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerIsMoving2.Tick
        LabelMoving2.Visible = True
        If driver2.IsMoving = False Then
            LabelMoving2.Visible = False
            TimerIsMoving2.Enabled = False
            ButtonFocusPos2.PerformClick()
        Else
            FocusPos2 = driver2.Position
            TextBoxPos2.Text = Format(FocusPos2, "00000")
        End If
    End Sub

    ''' <summary>
    ''' Keeps the step size in step with the control, including changes made by the Inc/Dec buttons.
    ''' </summary>
    Private Sub NumericUpDownMoveSize_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDownMoveSize.ValueChanged
        MoveMultiplyer = NumericUpDownMoveSize.Value
    End Sub
    Private Sub NumericUpDownMoveSize2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDownMoveSize2.ValueChanged
        MoveMultiplyer2 = NumericUpDownMoveSize2.Value
    End Sub

    ''' <summary>
    ''' Absolute move to the typed value; non-numeric text is ignored, and values above MaxStep are
    ''' reset to MaxStep, e.g. 12000 with MaxStep 10000 shows 10000.
    ''' </summary>
    Private Sub ButtonFocusSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFocusSet.Click
        If Not IsNumeric(TextBoxPos.Text) Then Exit Sub
        If TextBoxPos.Text > MaxStep Then TextBoxPos.Text = Format(MaxStep, "00000")
        FocusPos = CInt(TextBoxPos.Text)

        driver.Move(FocusPos)
        LabelMoving.Text = "Moving to " & FocusPos
        TimerIsMoving.Enabled = True
    End Sub
    ''' <summary>
    ''' Absolute move for the second focuser, capped at MaxStep2.
    ''' </summary>
    Private Sub ButtonFocusSet2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFocusSet2.Click
        If Not IsNumeric(TextBoxPos2.Text) Then Exit Sub
        If TextBoxPos2.Text > MaxStep2 Then TextBoxPos2.Text = Format(MaxStep2, "00000")
        FocusPos2 = CInt(TextBoxPos2.Text)

        driver2.Move(FocusPos2)
        LabelMoving2.Text = "Moving to " & FocusPos2
        TimerIsMoving2.Enabled = True
    End Sub
    ''' <summary>
    ''' Keeps IncDecSize in step with its control.
    ''' </summary>
    Private Sub NumericUpDownIncDec_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDownIncDec.ValueChanged
        IncDecSize = NumericUpDownIncDec.Value
    End Sub
    Private Sub NumericUpDownIncDec2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDownIncDec2.ValueChanged
        IncDecSize2 = NumericUpDownIncDec2.Value
    End Sub

    ''' <summary>
    ''' Raises the step size by IncDecSize, capped at 10000 and then at the control's maximum; e.g.
    ''' 9950 + 100 gives 10050, cut to 10000, and to MaxStep if that is lower.
    ''' </summary>
    Private Sub ButtonStepInc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonStepInc.Click
        MoveMultiplyer = MoveMultiplyer + IncDecSize
        If MoveMultiplyer > 10000 Then MoveMultiplyer = 10000
        If MoveMultiplyer > NumericUpDownMoveSize.Maximum Then MoveMultiplyer = NumericUpDownMoveSize.Maximum
        ' Setting Value raises ValueChanged, which writes the same number back into
        ' MoveMultiplyer.
        NumericUpDownMoveSize.Value = MoveMultiplyer
    End Sub
    Private Sub ButtonStepInc2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonStepInc2.Click
        MoveMultiplyer2 = MoveMultiplyer2 + IncDecSize2
        If MoveMultiplyer2 > 10000 Then MoveMultiplyer2 = 10000
        If MoveMultiplyer2 > NumericUpDownMoveSize2.Maximum Then MoveMultiplyer2 = NumericUpDownMoveSize2.Maximum
        NumericUpDownMoveSize2.Value = MoveMultiplyer2
    End Sub

    ''' <summary>
    ''' Lowers the step size by IncDecSize, never below 0, e.g. 50 - 100 gives 0.
    ''' </summary>
    Private Sub ButtonStepDec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonStepDec.Click
        MoveMultiplyer = MoveMultiplyer - IncDecSize
        If MoveMultiplyer < 0 Then MoveMultiplyer = 0
        NumericUpDownMoveSize.Value = MoveMultiplyer
    End Sub
    ''' <summary>
    ''' Second focuser's step decrease, floored at 0.
    ''' </summary>
    Private Sub ButtonStepDec2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonStepDec2.Click
        MoveMultiplyer2 = MoveMultiplyer2 - IncDecSize2
        If MoveMultiplyer2 < 0 Then MoveMultiplyer2 = 0
        NumericUpDownMoveSize2.Value = MoveMultiplyer2
    End Sub
#End Region
#Region "Keyboard"
    ''' <summary>
    ''' KeyDown acts once per press: KeyHeld blocks repeats until KeyUp, and IgnoreKey blocks
    ''' everything while Alt is down.
    ''' </summary>
    Private Sub KeyControl_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles KeyControl.KeyDown
        If (Not IgnoreKey) Then
            If (Not KeyHeld) Then
                Dim KeyCode As String = ""
                ' The key code is kept as its decimal text, so the cases below compare against
                ' string literals.
                KeyCode = CInt(e.KeyCode)
                Select Case KeyCode
                    Case 18
                        'ALT alone does not control
                        IgnoreKey = True
                    Case Else
                        IgnoreKey = False
                        ' Keys act on the focuser of the selected tab. Every non-Alt key first
                        ' halts that focuser, if connected, and re-reads its position, so a
                        ' following In/Out step starts from where the focuser really stopped.
                        Select Case TabControl1.SelectedIndex
                            Case 0
                                If IsConnected Then driver.Halt()      ' stop focus
                                ButtonFocusPos.PerformClick()  ' get position
                                Select Case KeyCode
                                    Case "33", "219", "102"
                                        'PGUP, [, num 6
                                        ButtonFocusIn.PerformClick()
                                    Case "34", "221", "100"
                                        'PGDN, ], num 4
                                        ButtonFocusOut.PerformClick()
                                    Case "190", "107"
                                        'period, +
                                        ButtonStepInc.PerformClick()
                                    Case "188", "109"
                                        'comma, -
                                        ButtonStepDec.PerformClick()
                                End Select
                            Case 1
                                If IsConnected2 Then driver2.Halt()      ' stop focus
                                ButtonFocusPos2.PerformClick()  ' get position
                                Select Case KeyCode
                                    Case "33", "219", "102"
                                        'PGUP, [, num 6
                                        ButtonFocusIn2.PerformClick()
                                    Case "34", "221", "100"
                                        'PGDN, ], num 4
                                        ButtonFocusOut2.PerformClick()
                                    Case "190", "107"
                                        'period, +
                                        ButtonStepInc2.PerformClick()
                                    Case "188", "109"
                                        'comma, -
                                        ButtonStepDec2.PerformClick()
                                End Select
                        End Select
                End Select
                'Slew controls are disabled, so must handle scope slews too
                If Form1.GroupBox1.Enabled = True Then
                    If Form1.CheckBoxSlewTime.Checked = False Then
                        Select Case KeyCode
                            Case "38", "101"
                                'up arrow, num 5
                                Form1.ProgNstart()
                            Case "40", "98"
                                'down arrow, num 2
                                Form1.ProgSstart()
                            Case "39", "99"
                                'right arrow, num 3
                                Form1.ProgEstart()
                            Case "37", "97"
                                'left arrow, num 1
                                Form1.ProgWstart()
                        End Select
                    End If
                End If
                ' Set after any handled press, Alt included, so a held key acts only once.
                KeyHeld = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Alt's release clears IgnoreKey first, so the same KeyUp then clears KeyHeld as well.
    ''' </summary>
    Private Sub KeyControl_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles KeyControl.KeyUp
        Dim KeyCode As String = ""
        KeyCode = CInt(e.KeyCode)
        If KeyCode = "18" Then IgnoreKey = False

        If (Not IgnoreKey) Then

            'Slews must be stopped
            If Form1.GroupBox1.Enabled = True Then
                If Form1.CheckBoxSlewTime.Checked = False Then
                    Select Case KeyCode
                        Case "38", "101"
                            'up arrow, num 5
                            Form1.ProgNend()
                        Case "40", "98"
                            'down arrow, num 2
                            Form1.progSend()
                        Case "39", "99"
                            'right arrow, num 3
                            Form1.progEend()
                        Case "37", "97"
                            'left arrow, num 1
                            Form1.progWend()
                    End Select
                Else
                    Select Case KeyCode
                        Case "38", "101"
                            'up arrow, num 5
                            Form1.ButtonN.PerformClick()
                        Case "40", "98"
                            'down arrow, num 2
                            Form1.ButtonS.PerformClick()
                        Case "39", "99"
                            'right arrow, num 3
                            Form1.ButtonE.PerformClick()
                        Case "37", "97"
                            'left arrow, num 1
                            Form1.ButtonW.PerformClick()
                    End Select
                End If
            End If
            ' Cleared only when keys are not ignored, so the next press is handled again.
            KeyHeld = False
        End If
    End Sub

    ''' <summary>
    ''' The active colour and hint label show when keyboard control has focus, and go away when it
    ''' loses focus.
    ''' </summary>
    Private Sub KeyControl_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles KeyControl.GotFocus
        KeyControl.BackColor = ActiveColor
        LabelKey.Visible = True
    End Sub

    Private Sub KeyControl_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles KeyControl.LostFocus
        KeyControl.BackColor = Color.Transparent
        LabelKey.Visible = False
    End Sub

    ''' <summary>
    ''' Toggles the help window: closes it if shown, otherwise shows it.
    ''' </summary>
    Private Sub LabelKeyHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelKeyHelp.Click
        If Form_FocusHelp.Visible Then
            Form_FocusHelp.Close()
        Else
            Form_FocusHelp.Show()
        End If
    End Sub


#End Region

    ''' <summary>
    ''' Saves both focusers' settings and only hides the form, so the drivers stay connected and
    ''' FormClosing does not run.
    ''' </summary>
    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        SaveFocusSettings()
        SaveFocusSettings2()
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Remembers the current FocusPos as the restore target and enables the restore button.
    ''' </summary>
    Private Sub ButtonSaveFocusPos1_Click(sender As Object, e As EventArgs) Handles ButtonSaveFocusPos1.Click
        FocusSave1 = FocusPos
        ButtonRestoreFocusPos1.Enabled = True
    End Sub

    ''' <summary>
    ''' Moves focuser 1 back to the saved position and starts the poll timer like any other move.
    ''' </summary>
    Private Sub ButtonRestoreFocusPos1_Click(sender As Object, e As EventArgs) Handles ButtonRestoreFocusPos1.Click
        FocusPos = FocusSave1
        driver.Move(FocusPos)
        LabelMoving.Text = "Moving to " & FocusPos
        TimerIsMoving.Enabled = True
    End Sub

    ''' <summary>
    ''' Remembers the second focuser's position and enables its restore button.
    ''' </summary>
    Private Sub ButtonSaveFocusPos2_Click(sender As Object, e As EventArgs) Handles ButtonSaveFocusPos2.Click
        FocusSave2 = FocusPos2
        ButtonRestoreFocusPos2.Enabled = True
    End Sub

    ''' <summary>
    ''' Moves focuser 2 back to its saved position and starts its poll timer.
    ''' </summary>
    Private Sub ButtonRestoreFocusPos2_Click(sender As Object, e As EventArgs) Handles ButtonRestoreFocusPos2.Click
        FocusPos2 = FocusSave2
        driver2.Move(FocusPos2)
        LabelMoving2.Text = "Moving to " & FocusPos2
        TimerIsMoving2.Enabled = True
    End Sub
End Class
