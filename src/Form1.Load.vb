' Restores the saved application state from My.Settings into the main window and into several
' other forms as the main window loads. One Try block runs it in sequence: upgrade the settings,
' measure the screens, place the keyboard button, select the saved serial ports, apply window
' positions and sizes, and restore the mount, dome, focuser, timer and relay options into shared
' fields and controls. Steps that call other handlers, such as opening the position window or the
' debug logs, come after the values they could read. Any exception skips the remaining steps and
' shows a message box. FormLoading is cleared whether or not an error occurred.
Imports ASCOM
Imports ASCOM.Astrometry
Imports ASCOM.Astrometry.AstroUtils
Imports ASCOM.Utilities
Imports Microsoft.Win32
Imports System
Imports System.Dynamic
Imports System.Math
Imports System.IO.Ports
Imports System.Net.Sockets
Imports System.Management
Imports System.Speech
Imports System.Speech.Synthesis

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Main Window Loads here "

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim KeyWidth As Integer = 0
        Dim KeyLeft As Integer
        Dim KeyTop As Integer
        Dim KeyH As Integer
        Dim KeyText As String

        Dim AltNs As String
        Dim AzEw As String
        Dim k As Integer
        ' TLSFSelect is used below only to hold the saved window width before it is applied.
        Dim TLSFSelect As Integer
        Dim y As Integer
        Try
            TextBox1.Text = "v" & Version

            ToolTip1.SetToolTip(TextBox1, Version_Date)

            StatusLabel.Text = ""
            Text = "WELTEDEX Mini  v" & Version

            Dim PDFV As String = "Click to access PDF document" & vbCrLf & "v" & Version & "  " & Version_Date
            Form_ControlP.ToolTip1.SetToolTip(Form_ControlP.ButtonShowPDF, PDFV)

            ' Upgrade runs before any setting is read further down, so every read below sees the
            ' upgraded values.
            If My.Settings.NeedUpgrade Then
                My.Settings.Upgrade()
            End If

            ' The width adds up every screen's width, and the height is the lowest bottom edge of
            ' any screen. For example, two 1920x1080 monitors side by side give 3840 by 1080.
            ' These totals are the limits used to pull the main window back on screen further down.
            For Each screen As Screen In System.Windows.Forms.Screen.AllScreens
                ' ScreenWidth is added to, not assigned, so it holds the true total only if it is
                ' zero when the loop starts.
                ScreenWidth += screen.Bounds.Width
                ScreenHeight = Max(ScreenHeight, screen.Bounds.Bottom)
            Next

            ' A saved index outside the combo box's item range throws here. The Catch then shows
            ' it and every later restore step is skipped, and this holds for each SelectedIndex or
            ' NumericUpDown Value set from settings below.
            Form_ControlP.ComboBoxSpeakRate.SelectedIndex = My.Settings.SpeakRate
            CheckBoxFlipNS.Checked = My.Settings.NSbuttons
            CheckBoxFlipEW.Checked = My.Settings.EWbuttons

            'Code assumes that dummy button loads before the form does.
            KeyLeft = ButtonKeyboardDummy.Location.X
            ' The real keyboard button copies the dummy's position, size and text, and
            ' BringToFront puts it above the dummy at the same spot.
            KeyTop = ButtonKeyboardDummy.Location.Y
            KeyWidth = ButtonKeyboardDummy.Size.Width
            KeyH = ButtonKeyboardDummy.Size.Height
            KeyText = CStr(ButtonKeyboardDummy.Text)
            KeyControl.Size = New System.Drawing.Size(KeyWidth, KeyH) 'Use dummy button's position to put REAL keyboard button
            KeyControl.Location = New System.Drawing.Point(KeyLeft, KeyTop)
            KeyControl.Text = KeyText
            Controls.Add(KeyControl)
            ToolTip1.SetToolTip(KeyControl, "Click to activate keyboard control")
            KeyControl.BringToFront()

            ' The group box and context menu start disabled, and nothing in this method enables
            ' them again.
            GroupBox1.Enabled = False
            TextBoxDome.Text = ""
            ContextMenuStrip1.Enabled = False

            ' This comes before the port searches below, which read the items of the port combo
            ' boxes.
            BuildSerialPortComboBox()

            ' A linear scan finds the saved port name, and a later duplicate overrides an earlier
            ' one. For example, saved "COM5" with items COM1, COM5 gives index 1. If there is no
            ' match, the first item is selected and TimerComNotFound is started. An empty list
            ' makes SelectedIndex = 0 throw.
            Dim COMlookFor As String = My.Settings.ComPort
            Dim index As Integer = -1
            For k = 0 To ToolStripComboBoxCom.Items.Count - 1
                If COMlookFor = ToolStripComboBoxCom.Items(k) Then index = k
            Next

            If index > -1 Then
                ToolStripComboBoxCom.SelectedIndex = index
            Else
                ToolStripComboBoxCom.SelectedIndex = 0
                TimerComNotFound.Enabled = True
            End If


            ' Same search for the second port, but a missing name falls back to the first item
            ' without starting the not-found timer.
            COMlookFor = My.Settings.ComPort2
            index = -1
            For k = 0 To ComboBoxCom2.Items.Count - 1
                If COMlookFor = ComboBoxCom2.Items(k) Then index = k
            Next

            If index > -1 Then
                ComboBoxCom2.SelectedIndex = index
            Else
                ComboBoxCom2.SelectedIndex = 0
            End If
            ComboBoxCom2.Enabled = True


            ' The three dome port lists use the same search, with a silent fallback to item 0.
            COMlookFor = My.Settings.ComPortAGF
            index = -1
            For k = 0 To Form_Dome.ComboBoxAGF.Items.Count - 1
                If COMlookFor = Form_Dome.ComboBoxAGF.Items(k) Then index = k
            Next

            If index > -1 Then
                Form_Dome.ComboBoxAGF.SelectedIndex = index
            Else
                Form_Dome.ComboBoxAGF.SelectedIndex = 0
            End If

            COMlookFor = My.Settings.ComPortAGFdsr
            index = -1
            For k = 0 To Form_Dome.ComboboxAGFdsrCom.Items.Count - 1
                If COMlookFor = Form_Dome.ComboboxAGFdsrCom.Items(k) Then index = k
            Next

            If index > -1 Then
                Form_Dome.ComboboxAGFdsrCom.SelectedIndex = index
            Else
                Form_Dome.ComboboxAGFdsrCom.SelectedIndex = 0
            End If

            COMlookFor = My.Settings.ComPortAGFdebug
            index = -1
            For k = 0 To Form_Dome.ComboBoxAGFdebugCom.Items.Count - 1
                If COMlookFor = Form_Dome.ComboBoxAGFdebugCom.Items(k) Then index = k
            Next

            If index > -1 Then
                Form_Dome.ComboBoxAGFdebugCom.SelectedIndex = index
            Else
                Form_Dome.ComboBoxAGFdebugCom.SelectedIndex = 0
            End If

            ' The AGF focuser port uses the same search, and its combo box is enabled afterwards
            ' whether or not the port was found.
            COMlookFor = My.Settings.ComPortFocusAGF
            index = -1
            For k = 0 To Form_FocusAGF.ToolStripComboBoxCom.Items.Count - 1
                If COMlookFor = Form_FocusAGF.ToolStripComboBoxCom.Items(k) Then index = k
            Next
            If index > -1 Then
                Form_FocusAGF.ToolStripComboBoxCom.SelectedIndex = index
            Else
                Form_FocusAGF.ToolStripComboBoxCom.SelectedIndex = 0
            End If
            Form_FocusAGF.ToolStripComboBoxCom.Enabled = True

            COMlookFor = My.Settings.ComPortFocusML
            index = -1
            For k = 0 To Form_FocusML.ToolStripComboBoxCom.Items.Count - 1
                If COMlookFor = Form_FocusML.ToolStripComboBoxCom.Items(k) Then index = k
            Next
            If index > -1 Then
                Form_FocusML.ToolStripComboBoxCom.SelectedIndex = index
            Else
                Form_FocusML.ToolStripComboBoxCom.SelectedIndex = 0
            End If

            ' Negative saved values are clamped to 0 and written back to the settings before they
            ' are used as combo indexes, so a negative value selects the first item instead of
            ' throwing.
            If My.Settings.FocusMlSpeed1 < 0 Then My.Settings.FocusMlSpeed1 = 0
            If My.Settings.FocusMlSpeed2 < 0 Then My.Settings.FocusMlSpeed2 = 0
            If My.Settings.FocusMlInc1 < 0 Then My.Settings.FocusMlInc1 = 0
            If My.Settings.FocusMlInc2 < 0 Then My.Settings.FocusMlInc2 = 0

            Form_FocusML.ToolStripComboBoxCom.Enabled = True

            Form_FocusML.ShowCommandsSent.Checked = My.Settings.FocusMlShowCmds
            Form_FocusML.ComboBoxInc1.SelectedIndex = My.Settings.FocusMlInc1

            Form_FocusML.ComboBoxInc2.SelectedIndex = My.Settings.FocusMlInc2

            Form_FocusML.ComboBoxMotorSpeed1.SelectedIndex = My.Settings.FocusMlSpeed1
            Form_FocusML.ComboBoxMotorSpeed2.SelectedIndex = My.Settings.FocusMlSpeed2
            Form_FocusML.TabControl1.SelectedIndex = My.Settings.FocusMlMotor
            Form_FocusML.DualMotorController.Checked = My.Settings.MoonliteDualController

            ' The backlight list holds 0 through 255 in order, so a saved index equals the level
            ' it shows. For example, index 128 shows 128.
            Form_FocusML.ComboBoxRedBacklight.Items.Clear()
            For y = 0 To 255
                Form_FocusML.ComboBoxRedBacklight.Items.Add(y)
            Next
            Form_FocusML.ComboBoxRedBacklight.SelectedIndex = My.Settings.FocusMlLedBacklight

            Left = My.Settings.PosLeft
            Top = My.Settings.PosTop

            ' If either coordinate is negative, both are reset. For example, (-50, 300) becomes
            ' (0, 0).
            If Location.X < 0 Or Location.Y < 0 Then
                Location = New Point(0, 0)
            End If


            Dim THeight As Integer

            THeight = My.Settings.SizeHeight
            TLSFSelect = My.Settings.SizeWidth
            ' A saved size of 0 or less keeps the current size. The edge clamps then use the
            ' screen totals from the loop above. For example, with ScreenWidth 3840, Width 800 and
            ' Left 3500, the right edge would be 4300, so Left becomes 3040.
            If THeight > 0 Then Height = THeight
            If TLSFSelect > 0 Then Width = TLSFSelect
            If Left + Width > ScreenWidth Then Left = ScreenWidth - Width
            If Top + Height > ScreenHeight Then Top = ScreenHeight - Height

            WebH = My.Settings.WebHeight
            WebW = My.Settings.WebWidth
            ' Each secondary form gets its saved size only when both dimensions pass a minimum.
            ' The minimum is 100 for most forms, 200 for the dome window, and 5 and 10 for the
            ' monitor. For example, a saved dome size of 150 by 400 is ignored and the form keeps
            ' its current size.
            If WebH > 100 And WebW > 100 Then
                Form_Web.Width = WebW
                Form_Web.Height = WebH
            End If

            DomeH = My.Settings.DomeHeight
            DomeW = My.Settings.DomeWidth
            If DomeH > 200 And DomeW > 200 Then
                Form_Dome.Width = DomeW
                Form_Dome.Height = DomeH
            End If

            DomeLogH = My.Settings.DomeLogHeight
            DomeLogW = My.Settings.DomeLogWidth
            If DomeLogH > 100 And DomeLogW > 100 Then
                Form_DOME_SENT_RESP_LOG.Width = DomeLogW
                Form_DOME_SENT_RESP_LOG.Height = DomeLogH
            End If

            LogH = My.Settings.LogHeight
            LogW = My.Settings.LogWidth
            If LogH > 100 And LogW > 100 Then
                Form_SENT_RESP_LOG.Width = LogW
                Form_SENT_RESP_LOG.Height = LogH
            End If

            MonitorH = My.Settings.MonitorHeight
            MonitorW = My.Settings.MonitorWidth
            If MonitorH > 5 And MonitorW > 10 Then
                Form_Monitor.Width = MonitorW
                Form_Monitor.Height = MonitorH
            End If

            SaveRestoreH = My.Settings.SaveRestoreHeight
            SaveRestoreW = My.Settings.SaveRestoreWidth
            If SaveRestoreH > 100 And SaveRestoreW > 100 Then
                Form_Save_Restore.Width = SaveRestoreW
                Form_Save_Restore.Height = SaveRestoreH
            End If

            FocusAgfH = My.Settings.FocusAgfHeight
            FocusAgfW = My.Settings.FocusAgfWidth
            If FocusAgfH > 100 And FocusAgfW > 100 Then
                Form_FocusAGF.Width = FocusAgfW
                Form_FocusAGF.Height = FocusAgfH
            End If

            FocusMlH = My.Settings.FocusMlHeight
            FocusMlW = My.Settings.FocusMlWidth
            If FocusMlH > 100 And FocusMlW > 100 Then
                Form_FocusML.Width = FocusMlW
                Form_FocusML.Height = FocusMlH
            End If

            ' A saved value outside a NumericUpDown's Minimum and Maximum throws and ends the
            ' restore through the Catch.
            NumericUpDownSlew.Value = My.Settings.SlewMs
            Form_FOCUS.NumericUpDownFocus.Value = My.Settings.FocusMs

            CheckBoxSlewTime.Checked = My.Settings.TimedSlew
            Form_FOCUS.CheckBoxFocusTime.Checked = My.Settings.TimedFocus

            Form_SEARCH.SlewMs.Value = My.Settings.SearchMs
            Form_SEARCH.DelayMS.Value = My.Settings.SearchDelay

            NumericUpDownRateC.Value = My.Settings.VarCenter
            NumericUpDownRate.Value = My.Settings.VarSlew

            ' These saved window positions are only copied into fields here, and no form is moved
            ' in this method.
            PosTopS = My.Settings.PosTopS
            PosLeftS = My.Settings.PosLeftS

            PosTopReCal = My.Settings.PosTopReCal
            PosLeftReCal = My.Settings.PoslLeftReCal

            TextBoxNScount.ReadOnly = True
            TextBoxEWcount.ReadOnly = True
            Form_FOCUS.TextBoxFocusCount.ReadOnly = True

            Form_ControlP.CheckBoxAlwaysOnTop.Checked = My.Settings.TopAlways
            ' AlwaysOnTop is called only when the setting is on, and a cleared setting does
            ' nothing here.
            If My.Settings.TopAlways Then
                AlwaysOnTop()
            End If

            Form_ControlP.CheckBoxTimedBeep.Checked = My.Settings.TimedBeep

            ' Both command logs start empty on every launch.
            Form_SENT_RESP_LOG.ResetLog()

            Form_DOME_SENT_RESP_LOG.ResetLog()

            Form_Dome.DomeTest = My.Settings.DomeNet
            Dim DomeIPtoTest As String = My.Settings.DomeIP

            ' An empty saved dome IP leaves RemoteIP at whatever value it already holds.
            If DomeIPtoTest <> "" Then
                Form_Dome.RemoteIP = DomeIPtoTest
            End If
            Form_Dome.ToolStripTextBoxMask.Text = My.Settings.DomeLocateNet
            Form_Dome.ToolStripTextBoxIP.Text = My.Settings.DomeSetIP

            Form_DIAGS.NumericUpDownRun.Value = My.Settings.DiagRun
            Form_DIAGS.NumericUpDownDelay.Value = My.Settings.DiagDelay
            Form_Dome.NumericUpDownTrack.Value = My.Settings.TrackInterval
            Form_Dome.NumericUpDownSyncDeg.Value = My.Settings.DomeMoveDegAGF

            DomesFileCustom = My.Settings.DomesFile

            DomeCurrent = My.Settings.DomeSettings

            Form_Dome.ButtonAGFencoder.Checked = My.Settings.AGFencoder

            Form_Dome.TabControl1.SelectedIndex = My.Settings.DomeTab
            ' SetMenuControl runs after the dome tab index is restored.
            Form_Dome.SetMenuControl()

            Form_ControlP.TabControlP.SelectedIndex = My.Settings.ControlPtab
            ' Load_Domes runs after DomesFileCustom and DomeCurrent have been assigned from
            ' settings.
            Load_Domes()

            Form_Dome.MaskedTextBoxDegSec.Text = My.Settings.DomeDegSecAGF
            Form_Dome.StopTrackingOnTimeout.Checked = My.Settings.StopDomeTrackingOnTimeout

            Form_ControlP.CheckBoxErrorMsgBox.Checked = My.Settings.ErrorMsgBox
            ' The shared ErrorMsgBox flag mirrors the checkbox that was just restored.
            If Form_ControlP.CheckBoxErrorMsgBox.Checked Then
                ErrorMsgBox = True
            Else
                ErrorMsgBox = False
            End If

            Form_ControlP.CheckBoxDelay1stCommand.Checked = My.Settings.Delay1stCmd
            Form_ControlP.NumUpDownDelay1.Value = My.Settings.Delay1stCmdTime


            AutoDomeTrackStartup.Checked = My.Settings.StartAutoDomeTrack

            Cmd = "No commands sent"

            Form_Dome.InternalWebToolStripMenuItem.Checked = My.Settings.InternalWebBrowser

            ActiveColor = My.Settings.MiniActivateColor

            NormColor = Color.Transparent
            RateActiveColor = My.Settings.RateColor
            RateInactiveColor = LabelSlewRate25.BackColor

            ReadTimeout = My.Settings.ReadTimeout

            ' ReadTimeout is stored starting at 1 while the combo index starts at 0. For example,
            ' a saved 3 selects index 2, and a saved 0 gives -1, which clears the selection.
            Form_ControlP.ReadTimeoutComboBox.SelectedIndex = ReadTimeout - 1

            StatusLabel.Text = ""

            ' The AGF timeout is stored as the index itself, with no offset.
            Form_Dome.ComboBoxAGFtimeout.SelectedIndex = My.Settings.AGFReadTimeout

            Form_Dome.DebugLogging.Checked = My.Settings.DebugLogging
            Form_Dome.DebugLog = My.Settings.DebugLogging

            Form_Dome.ComboBoxDomePark.SelectedIndex = My.Settings.Parkdome

            Form_Dome.DurTimerParksDome.Checked = My.Settings.DurTimerParkDome

            ' Values 1 to 4 check the matching park box, and any other value leaves all four as
            ' they are.
            Select Case My.Settings.DurTimerParkPos
                Case 1
                    Form_ControlP.CheckBoxPark1.Checked = True

                Case 2
                    Form_ControlP.CheckBoxPark2.Checked = True

                Case 3
                    Form_ControlP.CheckBoxPark3.Checked = True

                Case 4
                    Form_ControlP.CheckBoxPark4.Checked = True

            End Select

            Form_Dome.NoDupStatusEntries.Checked = My.Settings.DomeLogNoDups

            Form_ControlP.TextBoxStopDur.Text = My.Settings.StopTrackingDur
            Form_ControlP.NumericUpDownStopDeg.Value = My.Settings.StopTrackingDeg
            Form_ControlP.NumericUpDownStopAlt.Value = My.Settings.StopTrackingAlt

            Form_ControlP.CheckBoxStopMeridian.Checked = My.Settings.StopTrackingCheckMer
            Form_ControlP.CheckBoxStopDur.Checked = My.Settings.StopTrackingCheckDur
            Form_ControlP.CheckBoxStopAlt.Checked = My.Settings.StopTrackingCheckAlt

            Form_SENT_RESP_LOG.CheckBoxSaveExit.Checked = My.Settings.SaveCommandLogExit
            Form_DOME_SENT_RESP_LOG.CheckBoxSaveExit.Checked = My.Settings.SaveDomeLogExit

            Form_ControlP.CheckBoxPosWinStartup.Checked = My.Settings.ShowStatusOnStartup
            ' The click runs the menu item's own handler, after the settings above are already in
            ' place.
            If Form_ControlP.CheckBoxPosWinStartup.Checked Then
                ScopePositionToolStripMenuItem.PerformClick()
            End If

            SaveRestoreFilename = My.Settings.SaveRestoreFile

            ' A non-empty saved file name presets both dialogs and reloads that file's RA/Dec
            ' list. An empty name leaves the dialogs untouched.
            If SaveRestoreFilename <> "" Then
                Form_Save_Restore.OpenFileDialog1.FileName = SaveRestoreFilename
                Form_Save_Restore.SaveFileDialog1.FileName = SaveRestoreFilename
                Form_Save_Restore.ReadSaveRestoreRADECfile(SaveRestoreFilename)

            End If

            RArate = My.Settings.RArate
            RArateInc = My.Settings.TrackingRAinc

            DECrate = My.Settings.DECrate
            DECrateInc = My.Settings.TrackingDECinc

            TrackingRateFilename = My.Settings.TrackingRateFile

            RAdrift = My.Settings.RAdrift
            DECdrift = My.Settings.DECdrift

            RAdriftHMS = My.Settings.RAdriftHMS
            DECdriftHMS = My.Settings.DECdriftHMS

            AdjustdRA = My.Settings.AdjustdRA

            AP_AL_Park4 = My.Settings.Park4_AL
            AP_AZ_Park4 = My.Settings.Park4_AZ
            Dim P4Label As String = "Not set"

            ' Only the altitude string is tested for emptiness. Mid takes nine characters starting
            ' at the fifth from each string, and a shorter string yields whatever remains. Without
            ' a saved Park4, the menu shows "Not set".
            If AP_AL_Park4 <> "" Then
                AltNs = Mid(AP_AL_Park4, 5, 9)
                AzEw = Mid(AP_AZ_Park4, 5, 9)
                P4Label = "Altitude " & AltNs & vbCrLf & "Azimuth " & AzEw
                Form_ControlP.CheckBoxPark4.Text = "Park4  (Alt:" & AltNs & "  Az:" & AzEw & ")"
            End If
            Position4ToolStripMenuItem.Text = "Position 4" & vbCrLf & P4Label

            'Meridian delay
            EWswitchCP3MeridianDelay = My.Settings.MeridianSwitchCP3

            Form_Dome.ButtonEWSwitchDoesCP3MeridianDelay.Checked = EWswitchCP3MeridianDelay

            ToolStripMenuItemRDadjust.Checked = My.Settings.ComPort2AdjRaDecJD

            ' Non-empty current RA/Dec values overwrite the saved last positions before those are
            ' read back below.
            If AP_RA <> "" Then
                My.Settings.LastRaPos = AP_RA
            End If

            If AP_DEC <> "" Then
                My.Settings.LastDecPos = AP_DEC
            End If

            Dim DecSign As String
            Dim RAstring As String = My.Settings.LastRaPos
            Dim DECstring As String = My.Settings.LastDecPos

            ' RA is read by fixed character positions 1-2, 4-5, 7-8 and 10. For example,
            ' "12:34:56.7" gives "12", "34", "56", "7". Only RA is tested for emptiness, so an
            ' empty Dec string gives no "-" sign and is treated as positive.
            If RAstring <> "" Then 'Restore last positions
                SavedRA(1) = Mid(RAstring, 1, 2)
                SavedRA(2) = Mid(RAstring, 4, 2)
                SavedRA(3) = Mid(RAstring, 7, 2)
                SavedRA(4) = Mid(RAstring, 10, 1)
                DecSign = Mid(DECstring, 1, 1)
                ' SavedDEC(1) and SavedDEC(2) work as a pair of flags: 0 and 1 for a leading "-",
                ' 1 and 0 otherwise.
                If DecSign = "-" Then
                    SavedDEC(1) = 0
                    SavedDEC(2) = 1
                Else
                    SavedDEC(1) = 1
                    SavedDEC(2) = 0
                End If
                ' Dec digits come from positions 2-3, 5-6 and 8-9. For example, "+45:30:15" gives
                ' "45", "30", "15".
                SavedDEC(3) = Mid(DECstring, 2, 2)
                SavedDEC(4) = Mid(DECstring, 5, 2)
                SavedDEC(5) = Mid(DECstring, 8, 2)
                ' The restore slew and its label are enabled only when a last position exists.
                SlewRestore.Enabled = True
                LabelShowRestore.Enabled = True

            Else
                ' Without a saved RA, every slot is cleared to an empty string.
                SavedRA(1) = ""
                SavedRA(2) = ""
                SavedRA(3) = ""
                SavedRA(4) = ""

                SavedDEC(1) = ""
                SavedDEC(2) = ""
                SavedDEC(3) = ""
                SavedDEC(4) = ""
                SavedDEC(5) = ""

            End If

            ' Each tracking option is kept both in a shared field and in its Control Panel
            ' checkbox, with the checkbox set from the field.
            StartOnConnect = My.Settings.StartOnConnect
            Form_ControlP.CheckBoxStartTrackingOnConnect.Checked = StartOnConnect

            StopOnAltAzSlew = My.Settings.StopOnAltAzSlew
            Form_ControlP.CheckBoxStopOnAlAzSlew.Checked = StopOnAltAzSlew

            StopOnPark = My.Settings.StopOnPark
            Form_ControlP.CheckBoxStopOnPark.Checked = StopOnPark

            StopOnConnect = My.Settings.StopOnConnect
            Form_ControlP.CheckBoxStopOnConnect.Checked = StopOnConnect

            Form_Dome.AGFipAddress = My.Settings.AGFipAddress
            Form_Dome.AGFip.Text = Form_Dome.AGFipAddress

            APipAddress = My.Settings.APipAddress
            Form_ControlP.APip.Text = APipAddress
            APipPort = My.Settings.APipPort
            ' Numeric settings are shown through CStr in the text boxes.
            Form_ControlP.APport.Text = CStr(APipPort)
            APipPurgeTimeout = My.Settings.APipPurgeTimeout
            Form_ControlP.APpurge.Text = CStr(APipPurgeTimeout)

            XPORTipAddress = My.Settings.XportIP
            Form_ControlP.TextBoxXportIPaddress.Text = XPORTipAddress

            XPORTipPort = My.Settings.XportPort
            Form_ControlP.TextBoxXportIPport.Text = XPORTipPort

            SetFocusButtons(False)

            ' Auto dome tracking starts only through its timer, and only when the startup option
            ' is checked.
            If AutoDomeTrackStartup.Checked Then

                TimerAutoDomeTrack.Enabled = True

            End If

            Form_ControlP.CheckBoxDebugLogging.Checked = My.Settings.DebugLoggingMain

            ' The trackbar is restored only for CtlType 1. DomeLastPos is then read back from the
            ' trackbar, so it holds the value the trackbar accepted. A saved value outside the
            ' trackbar range throws.
            If Form_Dome.CtlType = 1 Then
                Form_Dome.TrackBarDome.Value = My.Settings.DomeLastPos
                DomeLastPos = Form_Dome.TrackBarDome.Value
                Form_Dome.SetDomeAGFpos()
            End If

            Form_FocusAGF.CheckBoxFocusTime.Checked = My.Settings.FocusAgfTimed
            Form_FocusAGF.NumericUpDownFocus.Value = My.Settings.FocusAgfTimems

            Form_FocusAGF.CheckBoxfocusTime2.Checked = My.Settings.FocusAgfTimed2
            ' CDec converts the stored value to Decimal, the type NumericUpDown.Value takes.
            Form_FocusAGF.NumericUpDownFocus2.Value = CDec(My.Settings.FocusAgfTimems2)

            Form_FocusAGF.TabControl1.SelectedIndex = My.Settings.FocusAgfMotor

            Form_FocusAGF.CheckBoxRev1.Checked = My.Settings.FocusAgfRev1
            Form_FocusAGF.CheckBoxRev2.Checked = My.Settings.FocusAgfRev2

            Form_FocusAGF.ShowCommandsSentToolStripMenuItem.Checked = My.Settings.FocusAgfShowCmds

            MeridianOffset = My.Settings.MeridianOffset
            ' Mer is set before FillMeridianOffset is called.
            Form_Meridian.Mer = MeridianOffset
            Form_Meridian.FillMeridianOffset()

            SetMeridianOffsetOnConnect = My.Settings.SetMeridianOffsetOnConnect
            Form_ControlP.CheckBoxSetMOonConnect.Checked = SetMeridianOffsetOnConnect

            PwrRelay1 = My.Settings.PwrRelay1
            PwrRelay2 = My.Settings.PwrRelay2
            PwrRelay3 = My.Settings.PwrRelay3

            PwrRelay1Name = My.Settings.PwrRelay1Name
            PwrRelay2Name = My.Settings.PwrRelay2Name
            PwrRelay3Name = My.Settings.PwrRelay3Name

            ' Relay states and names go into shared fields first, and the checkboxes and text
            ' boxes are then filled from those fields.
            Form_ControlP.CheckBoxR1.Checked = PwrRelay1
            Form_ControlP.CheckBoxR2.Checked = PwrRelay2
            Form_ControlP.CheckBoxR3.Checked = PwrRelay3

            Form_ControlP.TextBoxR1Name.Text = PwrRelay1Name
            Form_ControlP.TextBoxR2Name.Text = PwrRelay2Name
            Form_ControlP.TextBoxR3Name.Text = PwrRelay3Name

            DurTimerPwrOff = My.Settings.DurTimerPwrOff
            Form_ControlP.CheckBoxDurPwrOff.Checked = DurTimerPwrOff

            DurTimerDisconnect = My.Settings.DurTimerDisconnect
            Form_ControlP.CheckBoxDisconnect.Checked = DurTimerDisconnect

            MerTimerPark = My.Settings.MerTimerPark
            Form_ControlP.CheckBoxMerPark.Checked = MerTimerPark

            DurTimerPark = My.Settings.DurTimerPark
            Form_ControlP.CheckBoxDurPark.Checked = DurTimerPark

            AltTimerPark = My.Settings.AltTimerPark
            Form_ControlP.CheckBoxAltPark.Checked = AltTimerPark

            Form_ControlP.CheckBoxStopPHD.Checked = My.Settings.StopPHD

            Form_ControlP.TextBoxPHDname.Text = My.Settings.PHDname

            Form_ControlP.NumDegs.Value = My.Settings.DomeTestDeg
            Form_ControlP.NumWait.Value = My.Settings.DomeTestWait
            Form_ControlP.NumLoop.Value = My.Settings.DomeTestLoop
            ' Only the exact strings "CW" and "CCW" select a direction, and any other value leaves
            ' both radio buttons as they are.
            If My.Settings.DomeTestDir = "CW" Then Form_ControlP.DirCW.Checked = True
            If My.Settings.DomeTestDir = "CCW" Then Form_ControlP.DirCCW.Checked = True
            Form_ControlP.CheckBoxToggle.Checked = My.Settings.DomeDiagToggle

            ComboBoxFocuser.SelectedIndex = My.Settings.Focuser
            MoveSize = My.Settings.MoveSize
            IncDecSize = My.Settings.IncDecSize
            FocusASCOMid = My.Settings.FocusASCOMid
            FocuserASCOMname = My.Settings.FocuserASCOMname

            ' The second focuser set mirrors the first, under its own settings.
            MoveSize2 = My.Settings.MoveSize2
            IncDecSize2 = My.Settings.IncDecSize2
            FocusASCOMid2 = My.Settings.FocusASCOMid2
            FocuserASCOMname2 = My.Settings.FocuserASCOMname2

            Form_FocusASCOM2.TabControl1.SelectedIndex = My.Settings.FocusASCOMmotor


            Form_Dome.TextBoxDomeWheelBias.Text = CStr(My.Settings.AGFbias)

            LogsFolder = My.Settings.LogsFolder

            ' An empty saved folder falls back to the user's Documents folder. That fallback is
            ' shown in the text box but not written back to the settings here.
            If LogsFolder = "" Then LogsFolder = My.Computer.FileSystem.SpecialDirectories.MyDocuments

            Form_ControlP.TextBoxLogsFolder.Text = LogsFolder

            ' These clicks run last, so their handlers see every restored setting.
            If Form_ControlP.CheckBoxDebugLogging.Checked Then
                ToolStripMenuItem4.PerformClick()
                Form_Dome.CommandsSentResponseToolStripMenuItem1.PerformClick()
            End If

        Catch ex As Exception
            ' Any exception ends the restore at the failing step. Later settings keep their
            ' current values, and only the message text is shown.
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "WELTEDEX Mini Startup Error")
        End Try
        ' This sits outside the Try, so FormLoading becomes False even after a startup error.
        FormLoading = False
    End Sub

#End Region


End Class
