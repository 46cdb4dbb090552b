' Copies the state of the main window and its child windows into My.Settings, then writes them all
' at once with My.Settings.Save(). Before reading its fields, each open child window is closed
' through its own close button, menu item or Close call, so whatever its close path leaves in
' those fields is what gets stored. The command and dome logs can also be written out as
' timestamped RTF files, and LogSaveError links the two writes. Everything else is read straight
' from controls and module fields into settings of the same meaning.
Imports System.IO
Imports ASCOM.Astrometry.AstroUtils
Imports ASCOM.DeviceInterface
Imports ASCOM.Utilities
Imports System.Threading
Imports System.Math
Imports System.Net.Sockets
Imports System.Management
Partial Public Class Form1
    Inherits Form

    ''' <summary>
    ''' Assigned values stay in memory until the final Save call, so an exception part way through
    ''' leaves the stored settings as they were before the call.
    ''' </summary>
    Public Sub SaveSettings()

        ' A minimized or maximized window would report the wrong bounds, so it is put back to
        ' Normal before Left, Top, Height and Width are stored further down.
        If WindowState <> FormWindowState.Normal Then
            WindowState = FormWindowState.Normal
        End If

        ' PerformClick runs the same handler as a user clicking Close, and it only runs when the
        ' log window is shown.
        If Form_SENT_RESP_LOG.Visible = True Then
            Form_SENT_RESP_LOG.CloseToolStripMenuItem.PerformClick()
        End If

        ' These are read after the log window has closed, so a size set by its close path is
        ' included.
        My.Settings.LogWidth = LogW
        My.Settings.LogHeight = LogH

        Dim Save As Boolean
        Dim NewName As String
        Dim LogFile As String

        ' The checkbox is read even when the window was closed above, because the form object
        ' still exists and keeps its control state.
        Save = Form_SENT_RESP_LOG.CheckBoxSaveExit.Checked
        My.Settings.SaveCommandLogExit = Save        'Save last command log entries on exiting the program

        If Save Then
            ' Builds a sortable stamp such as 2-digit month, day, hour, minute and second padded
            ' with zeros, so a time of 9:05:03 becomes "090503" after the underscore.
            NewName = Now.Year & "-" & Format(Now.Month, "00") & "-" & Format(Now.Day, "00") & "_" & Format(Now.Hour, "00") & Format(Now.Minute, "00") & Format(Now.Second, "00")
            LogFile = LogsFolder & "\WELTEDEX-Mini_Command_Log " & NewName & ".rtf"
            ' Turns any forward slash anywhere in the path into a hyphen, including any in
            ' LogsFolder.
            LogFile = LogFile.Replace("/", "-")
            Try
                ' Saves the RichTextBox contents as RTF, keeping the colours and formatting of the
                ' log, and overwrites a file of the same name.
                File.WriteAllText(LogFile, Form_SENT_RESP_LOG.RichTextBox1.Rtf)
            Catch Ex As Exception
                MsgBox(Ex.Message, MsgBoxStyle.Exclamation, "Error Saving Command Log")
                ' Setting this flag stops the dome log write below, so a failing folder produces
                ' only one error box.
                LogSaveError = True
            End Try
        End If

        ' The dome window is closed before DomeW and DomeH are copied, for the same reason as the
        ' log window.
        If Form_Dome.Visible = True Then
            Form_Dome.ButtonClose.PerformClick()
        End If
        My.Settings.DomeWidth = DomeW
        My.Settings.DomeHeight = DomeH

        If Form_DOME_SENT_RESP_LOG.Visible = True Then
            Form_DOME_SENT_RESP_LOG.CloseToolStripMenuItem.PerformClick()
        End If

        My.Settings.DomeLogWidth = DomeLogW
        My.Settings.DomeLogHeight = DomeLogH

        Dim DomeSave As Boolean

        DomeSave = Form_DOME_SENT_RESP_LOG.CheckBoxSaveExit.Checked
        My.Settings.SaveDomeLogExit = DomeSave   'Save last dome command log entries on exiting the program

        ' LogSaveError is not cleared here, so once it is True the dome log is never written in
        ' this run.
        If LogSaveError = False Then
            If DomeSave Then
                ' The stamp is rebuilt rather than reused, and the different file prefix keeps it
                ' from clashing with the command log written a moment earlier.
                NewName = Now.Year & "-" & Format(Now.Month, "00") & "-" & Format(Now.Day, "00") & "_" & Format(Now.Hour, "00") & Format(Now.Minute, "00") & Format(Now.Second, "00")
                LogFile = LogsFolder & "\WELTEDEX-Mini_Dome_Log " & NewName & ".rtf"
                LogFile = LogFile.Replace("/", "-")

                Try
                    File.WriteAllText(LogFile, Form_DOME_SENT_RESP_LOG.RichTextBox1.Rtf)
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error Saving Dome Command Log")
                    LogSaveError = True
                End Try
            End If
        End If

        ' The Monitor and Save/Restore windows are closed directly with Close instead of a button
        ' click.
        If Form_Monitor.Visible = True Then
            Form_Monitor.Close()
        End If
        My.Settings.MonitorWidth = MonitorW
        My.Settings.MonitorHeight = MonitorH

        If Form_Save_Restore.Visible = True Then
            Form_Save_Restore.Close()
        End If
        My.Settings.SaveRestoreWidth = SaveRestoreW
        My.Settings.SaveRestoreHeight = SaveRestoreH

        'close extra command windows 
        If Form_FocusAGF.Visible = True Then
            ' Both focuser windows close through their own Close buttons before their stored sizes
            ' are read.
            Form_FocusAGF.ButtonClose.PerformClick()
        End If

        My.Settings.FocusAgfWidth = FocusAgfW
        My.Settings.FocusAgfHeight = FocusAgfH

        If Form_FocusML.Visible = True Then
            Form_FocusML.ButtonClose.PerformClick()
        End If

        My.Settings.FocusMlWidth = FocusMlW
        My.Settings.FocusMlHeight = FocusMlH

        ' These bounds are the Normal-state values ensured at the top of the method.
        My.Settings.PosLeft = Me.Left
        My.Settings.PosTop = Me.Top
        My.Settings.SizeHeight = Me.Height
        My.Settings.SizeWidth = Me.Width

        ' Unlike the ports below, this does not check SelectedIndex, so both combo boxes need a
        ' selection when this runs.
        My.Settings.ComPort = ToolStripComboBoxCom.Items(ToolStripComboBoxCom.SelectedIndex) ' Port selection
        My.Settings.ComPort2 = ComboBoxCom2.Items(ComboBoxCom2.SelectedIndex) ' LX200 Scope Port selection
        ' When a box has no selection (index -1), the assignment is skipped and the previously
        ' saved port stays in the settings.
        If Form_Dome.ComboBoxAGF.SelectedIndex >= 0 Then
            My.Settings.ComPortAGF = Form_Dome.ComboBoxAGF.Items(Form_Dome.ComboBoxAGF.SelectedIndex)
        End If
        If Form_Dome.ComboboxAGFdsrCom.SelectedIndex >= 0 Then
            My.Settings.ComPortAGFdsr = Form_Dome.ComboboxAGFdsrCom.Items(Form_Dome.ComboboxAGFdsrCom.SelectedIndex)
        End If
        If Form_Dome.ComboBoxAGFdebugCom.SelectedIndex >= 0 Then
            My.Settings.ComPortAGFdebug = Form_Dome.ComboBoxAGFdebugCom.Items(Form_Dome.ComboBoxAGFdebugCom.SelectedIndex)
        End If
        If Form_FocusAGF.ToolStripComboBoxCom.SelectedIndex >= 0 Then
            My.Settings.ComPortFocusAGF = Form_FocusAGF.ToolStripComboBoxCom.Items(Form_FocusAGF.ToolStripComboBoxCom.SelectedIndex)
        End If
        If Form_FocusML.ToolStripComboBoxCom.SelectedIndex >= 0 Then
            My.Settings.ComPortFocusML = Form_FocusML.ToolStripComboBoxCom.Items(Form_FocusML.ToolStripComboBoxCom.SelectedIndex)
        End If
        ' Convert.ToInt32 on a Decimal rounds to the nearest whole number, with ties going to the
        ' even one, so 2.5 is stored as 2 and 3.5 as 4.
        My.Settings.SlewMs = Convert.ToInt32(NumericUpDownSlew.Value)            'save time set

        My.Settings.FocusMs = Convert.ToInt32(Form_FOCUS.NumericUpDownFocus.Value)
        My.Settings.TimedSlew = CheckBoxSlewTime.Checked
        My.Settings.TimedFocus = Form_FOCUS.CheckBoxFocusTime.Checked

        My.Settings.SearchMs = Convert.ToInt32(Form_SEARCH.SlewMs.Value)
        My.Settings.SearchDelay = Convert.ToInt32(Form_SEARCH.DelayMS.Value)

        My.Settings.VarCenter = Convert.ToInt32(NumericUpDownRateC.Value)							'save variable slew change
        My.Settings.VarSlew = Convert.ToInt32(NumericUpDownRate.Value)							'save default slew value after each move

        ' Network values are taken from fields of the dome form rather than its controls, apart
        ' from the mask and IP text boxes.
        My.Settings.DomeNet = Form_Dome.DomeTest
        My.Settings.DomeIP = Form_Dome.RemoteIP
        My.Settings.DomeLocateNet = Form_Dome.ToolStripTextBoxMask.Text
        My.Settings.DomeSetIP = Form_Dome.ToolStripTextBoxIP.Text

        My.Settings.AGFencoder = Form_Dome.ButtonAGFencoder.Checked

        ' The dome window is only restored if it is still visible after the close click above.
        If Form_Dome.Visible = True AndAlso Form_Dome.WindowState <> FormWindowState.Normal Then
            Form_Dome.WindowState = FormWindowState.Normal
        End If

        My.Settings.DiagRun = Convert.ToInt32(Form_DIAGS.NumericUpDownRun.Value)
        My.Settings.DiagDelay = Convert.ToInt32(Form_DIAGS.NumericUpDownDelay.Value)

        ' Window positions for two other windows come from module fields, not from the forms
        ' themselves.
        My.Settings.PosTopS = PosTopS
        My.Settings.PosLeftS = PosLeftS
        My.Settings.PosTopReCal = PosTopReCal
        My.Settings.PoslLeftReCal = PosLeftReCal

        My.Settings.TopAlways = Form_ControlP.CheckBoxAlwaysOnTop.Checked
        My.Settings.TimedBeep = Form_ControlP.CheckBoxTimedBeep.Checked

        My.Settings.NSbuttons = CheckBoxFlipNS.Checked
        My.Settings.EWbuttons = CheckBoxFlipEW.Checked
        My.Settings.MiniActivateColor = ActiveColor

        My.Settings.WebWidth = WebW
        My.Settings.WebHeight = WebH

        My.Settings.InternalWebBrowser = Form_Dome.InternalWebToolStripMenuItem.Checked

        My.Settings.TrackInterval = Convert.ToInt32(Form_Dome.NumericUpDownTrack.Value)       ' set dome track update time
        My.Settings.DomeMoveDegAGF = Convert.ToInt32(Form_Dome.NumericUpDownSyncDeg.Value)    'save dome move degrees

        ' SelectedIndex stores the tab that was open so it can be reselected, and it is -1 if no
        ' tab is selected.
        My.Settings.DomeSettings = DomeCurrent  'dome settings selection change
        My.Settings.DomeTab = Form_Dome.TabControl1.SelectedIndex  'Select tab highlighted
        My.Settings.ControlPtab = Form_ControlP.TabControlP.SelectedIndex  'Select highlighted tab

        My.Settings.DomeDegSecAGF = Form_Dome.MaskedTextBoxDegSec.Text
        My.Settings.StopDomeTrackingOnTimeout = Form_Dome.StopTrackingOnTimeout.Checked
        ' The same trackbar value is also saved to DomeLastPos further down.
        My.Settings.LastDomePos = Form_Dome.TrackBarDomePos.Value
        My.Settings.ErrorMsgBox = Form_ControlP.CheckBoxErrorMsgBox.Checked  'Show error message boxes
        My.Settings.DomesFile = DomesFileCustom     'Selection for Dome setup values for AGF
        My.Settings.Delay1stCmd = Form_ControlP.CheckBoxDelay1stCommand.Checked 'Delay the first command sent after power up by X seconds
        My.Settings.Delay1stCmdTime = Convert.ToInt32(Form_ControlP.NumUpDownDelay1.Value) 'Delay the first command sent after power up by X seconds
        My.Settings.StartAutoDomeTrack = AutoDomeTrackStartup.Checked   'Start Auto dome tracking on start up
        My.Settings.ReadTimeout = ReadTimeout

        My.Settings.TrackingDSR = Form_Dome.ConnectDSRport.Checked
        My.Settings.DebugLogging = Form_Dome.DebugLogging.Checked

        ' A combo box with no selection stores -1 here.
        My.Settings.Parkdome = Form_Dome.ComboBoxDomePark.SelectedIndex
        My.Settings.DurTimerParkDome = Form_Dome.DurTimerParksDome.Checked     '  park dome during countdown timer

        My.Settings.StopPHD = StopPHD
        My.Settings.PHDname = Form_ControlP.TextBoxPHDname.Text

        ' The last checked box wins, so with boxes 2 and 4 both checked, 4 is stored, and with
        ' none checked, 0 is stored.
        Dim Index As Integer = 0

        If Form_ControlP.CheckBoxPark1.Checked Then Index = 1
        If Form_ControlP.CheckBoxPark2.Checked Then Index = 2
        If Form_ControlP.CheckBoxPark3.Checked Then Index = 3
        If Form_ControlP.CheckBoxPark4.Checked Then Index = 4

        My.Settings.DurTimerParkPos = Index

        ' These two checkboxes are also written to StopTrackingCheckMer and StopTrackingCheckDur
        ' below, so both setting pairs always match.
        My.Settings.StopMer = Form_ControlP.CheckBoxStopMeridian.Checked
        My.Settings.StopDur = Form_ControlP.CheckBoxStopDur.Checked

        My.Settings.DomeLogNoDups = Form_Dome.NoDupStatusEntries.Checked

        My.Settings.SpeakRate = Form_ControlP.ComboBoxSpeakRate.SelectedIndex

        ' The duration is kept as the raw text of the box, with no numeric check.
        My.Settings.StopTrackingDur = Form_ControlP.TextBoxStopDur.Text
        My.Settings.StopTrackingDeg = Convert.ToInt32(Form_ControlP.NumericUpDownStopDeg.Value)
        My.Settings.StopTrackingAlt = Convert.ToInt32(Form_ControlP.NumericUpDownStopAlt.Value)
        My.Settings.StopTrackingCheckMer = Form_ControlP.CheckBoxStopMeridian.Checked
        My.Settings.StopTrackingCheckDur = Form_ControlP.CheckBoxStopDur.Checked
        My.Settings.StopTrackingCheckAlt = Form_ControlP.CheckBoxStopAlt.Checked

        My.Settings.ShowStatusOnStartup = Form_ControlP.CheckBoxPosWinStartup.Checked
        My.Settings.SaveRestoreFile = SaveRestoreFilename

        ' The window is set to Normal before Close, so its final state is not minimized or
        ' maximized.
        If Form_TrackingRate.Visible = True Then
            Form_TrackingRate.WindowState = FormWindowState.Normal
            Form_TrackingRate.Close()
        End If

        ' Rate and drift values come from module fields and are stored unchanged.
        My.Settings.RArate = RArate
        My.Settings.TrackingRAinc = RArateInc

        My.Settings.DECrate = DECrate
        My.Settings.TrackingDECinc = DECrateInc

        My.Settings.TrackingRateFile = TrackingRateFilename

        My.Settings.RAdrift = RAdrift
        My.Settings.DECdrift = DECdrift
        My.Settings.RAdriftHMS = RAdriftHMS
        My.Settings.DECdriftHMS = DECdriftHMS

        My.Settings.AdjustdRA = AdjustdRA

        My.Settings.Park4_AL = AP_AL_Park4
        My.Settings.Park4_AZ = AP_AZ_Park4
        My.Settings.MeridianSwitchCP3 = EWswitchCP3MeridianDelay
        My.Settings.ComPort2AdjRaDecJD = ToolStripMenuItemRDadjust.Checked

        ' An empty position string means no position was captured, so the last saved one is kept
        ' instead of being blanked.
        If SavedRaFull <> "" Then
            My.Settings.LastRaPos = SavedRaFull
        End If

        If SavedDecFull <> "" Then
            My.Settings.LastDecPos = SavedDecFull
        End If

        My.Settings.StartOnConnect = StartOnConnect
        My.Settings.StopOnConnect = StopOnConnect
        My.Settings.StopOnPark = StopOnPark
        My.Settings.StopOnAltAzSlew = StopOnAltAzSlew

        ' Connection addresses and ports are copied as held in memory, so edits not yet applied to
        ' these fields are not saved.
        My.Settings.AGFipAddress = Form_Dome.AGFipAddress
        My.Settings.APipAddress = APipAddress
        My.Settings.APipPort = APipPort
        My.Settings.APipPurgeTimeout = APipPurgeTimeout
        My.Settings.XportIP = XPORTipAddress
        My.Settings.XportPort = XPORTipPort

        My.Settings.DebugLoggingMain = Form_ControlP.CheckBoxDebugLogging.Checked

        My.Settings.DomeLastPos = Form_Dome.TrackBarDomePos.Value

        My.Settings.FocusAgfTimed = Form_FocusAGF.CheckBoxFocusTime.Checked
        My.Settings.FocusAgfTimems = Convert.ToInt32(Form_FocusAGF.NumericUpDownFocus.Value)
        My.Settings.FocusAgfTimed2 = Form_FocusAGF.CheckBoxfocusTime2.Checked
        My.Settings.FocusAgfTimems2 = Form_FocusAGF.NumericUpDownFocus2.Value
        ' The selected tab index records which focuser motor was active.
        My.Settings.FocusAgfMotor = Form_FocusAGF.TabControl1.SelectedIndex
        My.Settings.FocusAgfRev1 = Form_FocusAGF.CheckBoxRev1.Checked
        My.Settings.FocusAgfRev2 = Form_FocusAGF.CheckBoxRev2.Checked
        My.Settings.FocusAgfShowCmds = Form_FocusAGF.ShowCommandsSentToolStripMenuItem.Checked

        My.Settings.FocusMlShowCmds = Form_FocusML.ShowCommandsSent.Checked
        My.Settings.FocusMlInc1 = Form_FocusML.ComboBoxInc1.SelectedIndex
        My.Settings.FocusMlInc2 = Form_FocusML.ComboBoxInc2.SelectedIndex
        My.Settings.FocusMlSpeed1 = Form_FocusML.ComboBoxMotorSpeed1.SelectedIndex
        My.Settings.FocusMlSpeed2 = Form_FocusML.ComboBoxMotorSpeed2.SelectedIndex
        My.Settings.FocusMlLedBacklight = Form_FocusML.ComboBoxRedBacklight.SelectedIndex
        My.Settings.FocusMlMotor = Form_FocusML.TabControl1.SelectedIndex
        My.Settings.MoonliteDualController = Form_FocusML.DualMotorController.Checked

        ' This call runs before MeridianOffset is copied, so any value it sets is the one saved on
        ' the next line.
        Call Form_Meridian.SaveMeridianOffset()
        My.Settings.MeridianOffset = MeridianOffset
        My.Settings.SetMeridianOffsetOnConnect = SetMeridianOffsetOnConnect
        My.Settings.PwrRelay1 = PwrRelay1
        My.Settings.PwrRelay2 = PwrRelay2
        My.Settings.PwrRelay3 = PwrRelay3
        My.Settings.PwrRelay1Name = PwrRelay1Name
        My.Settings.PwrRelay2Name = PwrRelay2Name
        My.Settings.PwrRelay3Name = PwrRelay3Name
        My.Settings.DurTimerPwrOff = DurTimerPwrOff
        My.Settings.DurTimerDisconnect = DurTimerDisconnect
        My.Settings.MerTimerPark = MerTimerPark
        My.Settings.DurTimerPark = DurTimerPark
        My.Settings.AltTimerPark = AltTimerPark

        ' The dome test counts go through the same Convert.ToInt32 rounding as the other spin
        ' boxes.
        My.Settings.DomeTestDeg = Convert.ToInt32(Form_ControlP.NumDegs.Value)
        My.Settings.DomeTestWait = Convert.ToInt32(Form_ControlP.NumWait.Value)
        My.Settings.DomeTestLoop = Convert.ToInt32(Form_ControlP.NumLoop.Value)

        ' If neither direction is checked, DomeTestDir keeps its previous value. If both were
        ' checked, CCW would win because it is assigned last.
        If Form_ControlP.DirCW.Checked Then My.Settings.DomeTestDir = "CW"
        If Form_ControlP.DirCCW.Checked Then My.Settings.DomeTestDir = "CCW"

        My.Settings.DomeDiagToggle = Form_ControlP.CheckBoxToggle.Checked

        ' The focuser choice is saved as a combo index, which is -1 when nothing is selected.
        My.Settings.Focuser = ComboBoxFocuser.SelectedIndex

        ' The ASCOM focuser window is closed before MoveSize, IncDecSize and the motor tab are
        ' read, for the same reason as the other child windows.
        If Form_FocusASCOM2.Visible = True Then
            Form_FocusASCOM2.ButtonClose.PerformClick()
        End If

        My.Settings.MoveSize = MoveSize
        My.Settings.IncDecSize = IncDecSize
        My.Settings.FocusASCOMid = FocusASCOMid
        My.Settings.FocuserASCOMname = FocuserASCOMname

        My.Settings.MoveSize2 = MoveSize2
        My.Settings.IncDecSize2 = IncDecSize2
        My.Settings.FocusASCOMid2 = FocusASCOMid2
        My.Settings.FocuserASCOMname2 = FocuserASCOMname2

        My.Settings.FocusASCOMmotor = Form_FocusASCOM2.TabControl1.SelectedIndex

        ' A bias box that holds no number keeps the saved bias, so the Save below still runs.
        If IsNumeric(Form_Dome.TextBoxDomeWheelBias.Text) Then My.Settings.AGFbias = CInt(Form_Dome.TextBoxDomeWheelBias.Text)
        ' The emulator flag is saved whether or not the bias above was taken.
        My.Settings.AGFemulator = Form_Dome.AGFdomeEmulatorMode.Checked

        ' LogsFolder is saved after both log files have been written to it.
        My.Settings.LogsFolder = LogsFolder

        My.Settings.NeedUpgrade = False                     'set False to disable saving previous version settings
        ' This is the only place in the method where the settings are written to disk, and it
        ' covers every value assigned above.
        My.Settings.Save()

    End Sub

End Class
