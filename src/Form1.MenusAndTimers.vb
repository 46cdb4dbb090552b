' Event handlers on the main form for slewing back to a saved RA/Dec, the child windows and menus,
' the status line, and the timed North/South/East/West moves. Each direction pairs a stop timer,
' which sends the stop command and takes the real count, with a progress timer that estimates the
' count once per tick and counts down a seconds budget. ScopePositionToolStripMenuItem_Click
' queries the mount and records the last RA/Dec so the next query can report a direction of
' motion; Update_Scope_Pos then rebuilds the monitor text. Load_Domes fills the dome list from a
' text file, and the three park items build command strings for ParkScope.
Imports PrinoLia.Form1
Imports PrinoLia.UtilitiesModule
Imports System.Threading
Imports System.Math
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.IO.Ports
Imports System.Net.Sockets

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub SlewRestore_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SlewRestore.Click

        ' With no serial port, socket or other connection open there is nothing to slew, so the
        ' saved values are not even loaded into the RA/DEC window.
        If SerialPort1.IsOpen = False And SocketIsOpen = False And IsConnected = False Then Exit Sub

        Dim OpenState As Boolean
        ' The goto is driven through Form_RA_DEC's own controls, so the window is shown while they
        ' are filled in; its earlier visibility is kept so it can be put back afterwards.
        OpenState = Form_RA_DEC.Visible
        Form_RA_DEC.Show()

        ' SavedRA slots 1 to 4 map to hours, minutes, seconds and the fraction after the decimal
        ' point; SavedDEC slot 1 and 2 hold the plus and minus radio states, then degrees,
        ' minutes, seconds.
        Form_RA_DEC.RAh.Value = SavedRA(1)
        Form_RA_DEC.RAm.Value = SavedRA(2)
        Form_RA_DEC.RAs.Value = SavedRA(3)
        Form_RA_DEC.RAss.Value = SavedRA(4)

        Form_RA_DEC.DECplus.Checked = SavedDEC(1)
        Form_RA_DEC.DECminus.Checked = SavedDEC(2)
        Form_RA_DEC.DECd.Value = SavedDEC(3)
        Form_RA_DEC.DECm.Value = SavedDEC(4)
        Form_RA_DEC.DECs.Value = SavedDEC(5)

        ' PerformClick runs the RA/DEC window's goto handler, which is the only place this restore
        ' actually commands the mount.
        Form_RA_DEC.ButtonGotoRD.PerformClick()

        ' DoEvents lets queued UI messages be handled and the one-second sleep gives the goto time
        ' to run before the window is hidden again and RAtext is checked.
        Application.DoEvents()
        System.Threading.Thread.Sleep(1000)

        Form_RA_DEC.Visible = OpenState 'set back to default


        ' An empty RAtext after the goto is taken as failure; only on success are both manual move
        ' counters zeroed, since the scope is then back at the saved position.
        If RAtext = "" Then
            UpdateStatusLine("Restore RA/DEC error", Color.Black)
        Else
            UpdateStatusLine("Restored   " & RAtext & "  " & DECtext, Color.Black)
            ZeroCounterNS()
            ZeroCounterEW()
        End If

    End Sub


    Private Sub LabelShowRestore_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LabelShowRestore.Click

        'Displays the current "Restore" Ra/DEC position in status line

        Dim RAsRestore As String = ""
        Dim signs As String = ""
        Dim DEGsRestore As String = ""

        'Displays what the current saved RA/DEC for restore position is
        'Display the saved time to Restore the scope to when reversing direction during tracking.

        RAsRestore = SavedRA(1) & "h " & SavedRA(2) & "m " & SavedRA(3) & "." & SavedRA(4) & "s"

        ' "1" (restored from settings) or "True" (saved this session) means plus. Any other value,
        ' including empty, shows minus.
        If SavedDEC(1) = "1" Or SavedDEC(1) = "True" Then signs = "+" Else signs = "-"

        ' Chr(34) is the double-quote character, used as the arcseconds mark after the seconds
        ' field.
        DEGsRestore = signs & SavedDEC(3) & "° " & SavedDEC(4) & "' " & SavedDEC(5) & Chr(34)


        UpdateStatusLine("Restore set to  " & RAsRestore & "  " & DEGsRestore, Color.Black)

    End Sub


    ''' <summary>
    ''' LocationChanged also fires when the window is minimised or restored, which is why the
    ''' WindowState checks live here.
    ''' </summary>
    Private Sub Form1_LocationChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.LocationChanged

        ' This code will hide the Form if the screen is minimized & restore
        ' Is needed because of the new "always on top" feature.

        If Me.WindowState = FormWindowState.Minimized Then

            ' Visibility of the five child windows is recorded before hiding them so a later
            ' restore brings back only those that were open.
            FormRestore(1) = Form_DATE_TIME.Visible
            FormRestore(2) = Form_RA_DEC.Visible
            FormRestore(3) = Form_SEARCH.Visible
            FormRestore(4) = Form_SYNC.Visible
            FormRestore(5) = Form_AZ_EL.Visible

            Form_DATE_TIME.Visible = False
            Form_RA_DEC.Visible = False
            Form_SEARCH.Visible = False
            Form_SYNC.Visible = False
            Form_AZ_EL.Visible = False

            ' NeedToRestore ensures the saved visibility is applied once per minimise, so ordinary
            ' moves of the form in Normal state do not reshow windows the user has since closed. A
            ' restore to Maximized does not reshow them.
            NeedToRestore = True

        End If


        If Me.WindowState = FormWindowState.Normal Then
            If NeedToRestore = True Then

                Form_DATE_TIME.Visible = FormRestore(1)
                Form_RA_DEC.Visible = FormRestore(2)
                Form_SEARCH.Visible = FormRestore(3)
                Form_SYNC.Visible = FormRestore(4)
                Form_AZ_EL.Visible = FormRestore(5)

                NeedToRestore = False

            End If
        End If

    End Sub



    Private Sub AboutToolStripMenuItem_Click_1(ByVal sender As Object, ByVal e As EventArgs) Handles AboutToolStripMenuItem.Click
        Form_ControlP.Show()
        ' Tab index 5 of the control panel is the one opened for About.
        Form_ControlP.TabControlP.SelectedIndex = 5
        Form_ControlP.Focus()
    End Sub

    Private Sub RADECToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)
        Form_RA_DEC.Show()
        Form_RA_DEC.Focus()
    End Sub

    Private Sub SyncToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SyncToolStripMenuItem.Click
        Form_SYNC.Show()
        Form_SYNC.Focus()
    End Sub

    Private Sub TimerN_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles TimerN.Tick

        ' Both this stop timer and the matching progress timer are turned off first so neither
        ' fires again while the stop command is sent.
        TimerN.Enabled = False 'Safety stop
        TimerProgN.Enabled = False

        AP_Command("StopN")
        ' The estimated count from the progress ticks is replaced by the real count once the move
        ' stops.
        NorthSouthCount = NSrealCount
        UpdateNScount()

        ' WaitToComplete blocks the UI thread until the sound finishes.
        If Ding = True Then My.Computer.Audio.Play(My.Resources.ding, AudioPlayMode.WaitToComplete)

    End Sub

    Private Sub TimerS_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles TimerS.Tick

        TimerS.Enabled = False 'Safety stop
        TimerProgS.Enabled = False

        AP_Command("StopS")
        NorthSouthCount = NSrealCount
        UpdateNScount()

        If Ding = True Then My.Computer.Audio.Play(My.Resources.ding, AudioPlayMode.WaitToComplete)

    End Sub

    Private Sub TimerE_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles TimerE.Tick

        TimerE.Enabled = False 'Safety stop
        TimerProgE.Enabled = False

        AP_Command("StopE")
        EastWestCount = EWrealCount
        UpdateEWcount()

        If Ding = True Then My.Computer.Audio.Play(My.Resources.ding, AudioPlayMode.WaitToComplete)

    End Sub

    Private Sub TimerW_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles TimerW.Tick

        TimerW.Enabled = False 'Safety stop
        TimerProgW.Enabled = False

        AP_Command("StopW")
        EastWestCount = EWrealCount
        UpdateEWcount()

        If Ding = True Then My.Computer.Audio.Play(My.Resources.ding, AudioPlayMode.WaitToComplete)

    End Sub

    ''' <summary>
    ''' Each tick adds the timer interval to the count (reversed when the N/S flip box is checked)
    ''' and takes one from ProgN. Example with Interval 1000 and ProgN 3: ticks at 3, 2 and 1 add
    ''' 1000 each; at 0 the timer turns itself off, subtracts SlewTime, and still adds the last
    ''' 1000.
    ''' </summary>
    Private Sub TimerProgN_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles TimerProgN.Tick

        ' Moving once a second.  ProgN = remaining seconds until stop
        If ProgN <= 0 Then

            TimerProgN.Enabled = False 'When completed leave loop

            If CheckBoxFlipNS.Checked = False Then
                ' The final tick still falls through to the interval step below, so SlewTime is
                ' taken off here to offset that overshoot.
                NorthSouthCount -= SlewTime 'Over shot the final time
            Else
                NorthSouthCount += SlewTime 'Over shot the final time
            End If

        End If

        If CheckBoxFlipNS.Checked = False Then
            NorthSouthCount += TimerProgN.Interval
        Else
            NorthSouthCount -= TimerProgN.Interval
        End If

        UpdateNScount()
        ProgN -= 1 'Decrement time remaining


    End Sub

    ''' <summary>
    ''' Mirror of TimerProgN_Tick: South lowers the count unless the flip box is checked, and the
    ''' overshoot correction goes the opposite way.
    ''' </summary>
    Private Sub TimerProgS_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles TimerProgS.Tick

        ' Moving once a second.  ProgS = remaining seconds until stop
        If ProgS <= 0 Then

            TimerProgS.Enabled = False 'When completed leave loop

            If CheckBoxFlipNS.Checked = False Then
                NorthSouthCount += SlewTime 'Over shot the final time added
            Else
                NorthSouthCount -= SlewTime 'Over shot the final time added
            End If

        End If

        If CheckBoxFlipNS.Checked = False Then
            NorthSouthCount -= TimerProgN.Interval
        Else
            NorthSouthCount += TimerProgN.Interval
        End If

        UpdateNScount()
        ProgS -= 1 'Decrement time remaining

    End Sub

    ''' <summary>
    ''' Same countdown as the North/South pair, applied to EastWestCount with the E/W flip box
    ''' deciding the sign.
    ''' </summary>
    Private Sub TimerProgE_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles TimerProgE.Tick

        ' Moving once a second.  ProgE = remaining seconds until stop
        If ProgE <= 0 Then

            TimerProgE.Enabled = False 'When completed leave loop

            If CheckBoxFlipEW.Checked = False Then
                EastWestCount -= SlewTime 'Over shot the final time
            Else
                EastWestCount += SlewTime 'Over shot the final time
            End If

        End If

        If CheckBoxFlipEW.Checked = False Then
            EastWestCount += TimerProgW.Interval
        Else
            EastWestCount -= TimerProgW.Interval
        End If

        UpdateEWcount()
        ProgE -= 1 'Decrement time remaining

    End Sub

    ''' <summary>
    ''' Mirror of TimerProgE_Tick with the directions swapped.
    ''' </summary>
    Private Sub TimerProgW_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles TimerProgW.Tick

        ' Moving once a second.  ProgW = remaining seconds until stop
        If ProgW <= 0 Then

            TimerProgW.Enabled = False 'When completed leave loop

            If CheckBoxFlipEW.Checked = False Then
                EastWestCount += SlewTime 'Over shot the final time added
            Else
                EastWestCount -= SlewTime 'Over shot the final time added
            End If

        End If

        If CheckBoxFlipEW.Checked = False Then
            EastWestCount -= TimerProgW.Interval
        Else
            EastWestCount += TimerProgW.Interval
        End If

        UpdateEWcount()
        ProgW -= 1 'Decrement time remaining

    End Sub


    ' Mouse in color changes for buttons

    Private Sub LabelSlewRate25_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles LabelSlewRate25.MouseEnter

        ' The current colour is kept in its own field per label so MouseLeave can put it back;
        ' each label uses a separate field so hovering one does not overwrite another's saved
        ' colour.
        SHC1 = LabelSlewRate25.BackColor
        LabelSlewRate25.BackColor = ActiveColor
    End Sub
    Private Sub LabelSlewRate25_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles LabelSlewRate25.MouseLeave
        LabelSlewRate25.BackColor = SHC1
    End Sub

    Private Sub LabelSlewRate10_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles LabelSlewRate10.MouseEnter

        SHC3 = LabelSlewRate10.BackColor
        LabelSlewRate10.BackColor = ActiveColor
    End Sub
    Private Sub LabelSlewRate10_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles LabelSlewRate10.MouseLeave
        LabelSlewRate10.BackColor = SHC3
    End Sub

    Private Sub LabelSlewRate12_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles LabelSlewRate12.MouseEnter

        SHC4 = LabelSlewRate12.BackColor
        LabelSlewRate12.BackColor = ActiveColor
    End Sub
    Private Sub LabelSlewRate12_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles LabelSlewRate12.MouseLeave
        LabelSlewRate12.BackColor = SHC4
    End Sub

    Private Sub LabelSlewRate50_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles LabelSlewRate50.MouseEnter

        SHC2 = LabelSlewRate50.BackColor
        LabelSlewRate50.BackColor = ActiveColor
    End Sub
    Private Sub LabelSlewRate50_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles LabelSlewRate50.MouseLeave
        LabelSlewRate50.BackColor = SHC2
    End Sub

    Private Sub LabelSlewRate600_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles LabelSlewRate600.MouseEnter

        SHC6 = LabelSlewRate600.BackColor
        LabelSlewRate600.BackColor = ActiveColor
    End Sub
    Private Sub LabelSlewRate600_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles LabelSlewRate600.MouseLeave
        LabelSlewRate600.BackColor = SHC6
    End Sub

    Private Sub LabelSlewRate64_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles LabelSlewRate64.MouseEnter

        SHC5 = LabelSlewRate64.BackColor
        LabelSlewRate64.BackColor = ActiveColor
    End Sub
    Private Sub LabelSlewRate64_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles LabelSlewRate64.MouseLeave
        LabelSlewRate64.BackColor = SHC5
    End Sub

    Private Sub LabelCenterRateVar_MouseEnter(sender As Object, e As System.EventArgs) Handles LabelCenterRateVar.MouseEnter

        SHC7 = LabelCenterRateVar.BackColor
        LabelCenterRateVar.BackColor = ActiveColor

    End Sub

    Private Sub LabelCenterRateVar_MouseLeave(sender As Object, e As System.EventArgs) Handles LabelCenterRateVar.MouseLeave

        LabelCenterRateVar.BackColor = SHC7

    End Sub

    Private Sub ButtonSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonSearch.Click

        ' The search window looks up the selected object and shows its azimuth and elevation.
        Form_SEARCH.Show() 'Searched for selected object and displays its AZ & EL
        Form_SEARCH.Focus()

    End Sub

    Private Sub AltitudeAzimuthToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)

        Form_AZ_EL.Show()
        Form_AZ_EL.Focus()

    End Sub


    Private Sub DomeToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DomeToolStripMenuItem.Click

        Form_Dome.Show()
        ' Show alone does not un-minimise an already open window, so the state is reset before
        ' Focus.
        If Form_Dome.WindowState = FormWindowState.Minimized Then
            Form_Dome.WindowState = FormWindowState.Normal
        End If
        Form_Dome.Focus()

    End Sub

    Private Sub ToolStripComboBoxCom_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripComboBoxCom.MouseHover
        ' SelectedIndex is -1 when nothing is chosen, which makes the Items lookup throw; On Error
        ' Resume Next skips that and leaves the old tooltip.
        On Error Resume Next
        ToolStripComboBoxCom.ToolTipText = ToolStripComboBoxCom.Items(ToolStripComboBoxCom.SelectedIndex)
    End Sub

    Private Sub ToolStripComboBoxCom_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripComboBoxCom.SelectedIndexChanged

        ToolStripComboBoxCom.ToolTipText = ToolStripComboBoxCom.Items(ToolStripComboBoxCom.SelectedIndex)
        ' Choosing ASCOM narrows the Connect button to make room for the Choose button; any other
        ' entry gives it ButtonConnect2's width and hides Choose.
        If ToolStripComboBoxCom.Items(ToolStripComboBoxCom.SelectedIndex) = "ASCOM" Then
            ButtonConnect.Width = 89
            ButtonChoose.Visible = True
        Else
            ButtonConnect.Width = ButtonConnect2.Width
            ButtonChoose.Visible = False
        End If

    End Sub

    Private Sub ComboBoxCom2_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBoxCom2.MouseHover
        ' Guarding against -1 avoids the Items lookup throwing when nothing is selected.
        If ComboBoxCom2.SelectedIndex < 0 Then Exit Sub
        ToolTip1.SetToolTip(ComboBoxCom2, ComboBoxCom2.Items(ComboBoxCom2.SelectedIndex))
    End Sub

    Private Sub ComboBoxCom2_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBoxCom2.SelectedIndexChanged
        ToolTip1.SetToolTip(ComboBoxCom2, ComboBoxCom2.Items(ComboBoxCom2.SelectedIndex))
    End Sub

    Private Sub StatusLabel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles StatusLabel.Click
        ' Click will open a new window for viewing longer message strings
        Dim DisplayMsg As String = StatusLabel.Text
        ' An empty status line opens nothing.
        If DisplayMsg.Length <= 0 Then Exit Sub
        Form_MSG_TEXT.TextBoxMsg.Text = DisplayMsg
        ' puts the view on the LAST characters of long messages
        Form_MSG_TEXT.TextBoxMsg.Select(Form_MSG_TEXT.TextBoxMsg.Text.Length, 0)
        Form_MSG_TEXT.Show()
    End Sub

    Private Sub StatusLabel_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles StatusLabel.MouseUp
        ' Right-click clears the status line; left-click is handled by StatusLabel_Click.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            StatusLabel.Text = ""
        End If
    End Sub

    Private Sub StatusLabel_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles StatusLabel.TextChanged
        'Add a TooltipText that shows current status display message
        '20150523  This Tooltip does not show up when the message in the display is clipped
        StatusLabel.ToolTipText = StatusLabel.Text
    End Sub

    Private Sub ToolStripMenuItem4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItem4.Click
        Form_SENT_RESP_LOG.Show()
        Form_SENT_RESP_LOG.Focus()
    End Sub

    Public Sub ScopePositionToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ScopePositionToolStripMenuItem.Click

        Dim stime As String
        Dim MovedMsg As String = " "
        Dim MovedUD As String = " "
        Dim MovedLR As String = " "

        ' Not connected by any route: the monitor shows a warning instead of a position, but is
        ' still made visible and retitled below.
        If SerialPort1.IsOpen = False And SocketIsOpen = False And IsConnected = False Then
            With Form_Monitor.TextPos
                .Text = ""
                .SelectionColor = Color.OrangeRed
                .SelectedText = "Not connected"
            End With
        Else

            Try

                ' MonitorCmd stays true while the three position queries run; it is reset after
                ' the Try block so an exception does not leave it set.
                MonitorCmd = True

                GetScopePos.GetScopeRaDec()
                GetScopePos.GetScopeAzEl()
                GetScopePos.GetMeridianDist()

                Form_Monitor.AP_RA = AP_RA
                Form_Monitor.AP_DEC = AP_DEC

                ' Now used for toolstrip monitor only
                TelescopeLastRA = TelescopeCurRA
                ' AP_RA is read as HH:MM:SS.S and turned into seconds; for example "05:30:12.5"
                ' gives 5*3600 + 30*60 + 12.5 = 19812.5. A previous value of 0 counts as no
                ' earlier reading, so no direction is reported on the first query.
                TelescopeCurRA = Mid(AP_RA, 1, 2) * 3600 + Mid(AP_RA, 4, 2) * 60 + Mid(AP_RA, 7, 4)
                If TelescopeLastRA <> 0 Then
                    If TelescopeCurRA < TelescopeLastRA Then MovedLR = "West"
                    If TelescopeCurRA > TelescopeLastRA Then MovedLR = "East"
                End If

                ' TelescopeCurDEC is signed 
                ' so the change for negative Dec is reversed

                TelescopeLastDEC = TelescopeCurDEC
                ' AP_DEC is read as sign, two degree digits, separator, minutes, separator,
                ' seconds; "-12*30:00" gives 12*3600 + 30*60 = 45000, then -45000 after the sign
                ' check, so comparison works across zero.
                TelescopeCurDEC = Mid(AP_DEC, 2, 2) * 3600 + Mid(AP_DEC, 5, 2) * 60 + Mid(AP_DEC, 8, 2)
                If Mid(AP_DEC, 1, 1) = "-" Then TelescopeCurDEC *= -1 ' sign for dec

                If TelescopeLastDEC <> 0 Then
                    If TelescopeCurDEC < TelescopeLastDEC Then MovedUD = "South"
                    If TelescopeCurDEC > TelescopeLastDEC Then MovedUD = "North"
                End If

                ' Both axes moved gives text such as "North-East"; otherwise the one that moved is
                ' shown, and if neither moved MovedLR is still a single space and the moved line
                ' is skipped.
                If MovedUD <> " " And MovedLR <> " " Then
                    MovedMsg = MovedUD & "-" & MovedLR
                ElseIf MovedUD <> " " Then
                    MovedMsg = MovedUD
                Else
                    ' MovedUD is blank
                    ' This area covers for startup when no GEM data is available
                    ' The issue may be that both Member vars are 0
                    MovedMsg = MovedLR
                End If
                ' Display the update
                Update_Scope_Pos()

                ' Also display moved msg at top of list
                If MovedMsg <> " " Then
                    ' Update_Scope_Pos has just rewritten the text, so this moved line is added
                    ' after the position it refreshed.
                    With Form_Monitor.TextPos
                        .SelectionColor = Lcolor2
                        .SelectedText = "Moved: "
                        .SelectionColor = Dcolor2
                        .SelectedText = MovedMsg
                    End With
                End If

            Catch ex As Exception
                ' A failed query is reported on the status line and the monitor keeps whatever
                ' text it had.
                UpdateStatusLine(ex.Message, Color.DarkRed)
            End Try

            MonitorCmd = False

        End If

        Form_Monitor.Visible = True
        stime = Now()
        Form_Monitor.Text = "Scope & Dome Position  " & stime
        ' The sidereal time part of the title is added only when TelescopeST has been filled.
        If TelescopeST <> "" Then Form_Monitor.Text &= "    " & TelescopeST & " ST" 'Show ST only when GEM data has been received

    End Sub


    ''' <summary>
    ''' Rebuilds the monitor text from the last queried values by alternating label and value
    ''' colours, appending each piece through SelectedText.
    ''' </summary>
    Public Sub Update_Scope_Pos()

        Dim MinsToMerStop2 As Single
        Dim Mer2_hours, Mer2_mins As Integer

        With Form_Monitor.TextPos
            .Text = ""
            .SelectionColor = Lcolor
            .SelectedText = "Ra: "
            .SelectionColor = Dcolor
            ' Same HH:MM:SS.S field positions that ScopePositionToolStripMenuItem_Click parses.
            .SelectedText =
                    Mid(AP_RA, 1, 2) & "h " & Mid(AP_RA, 4, 2) & "m " & Mid(AP_RA, 7, 4) & "s  "

            .SelectionColor = Lcolor
            .SelectedText = "Dec: "
            .SelectionColor = Dcolor
            ' Mid(AP_DEC, 1, 3) keeps the sign with the two degree digits.
            .SelectedText = _
                    Mid(AP_DEC, 1, 3) & "° " & Mid(AP_DEC, 5, 2) & "' " & Mid(AP_DEC, 8, 2) & """  "
            .SelectionColor = Lcolor
            .SelectedText = "Alt: "
            .SelectionColor = Dcolor
            .SelectedText = Mid(AP_AL, 1, 3) & "°   "

            .SelectionColor = Lcolor
            .SelectedText = "Az: "
            .SelectionColor = Dcolor
            .SelectedText = Az_Value & "°  "


            .SelectionColor = Lcolor
            .SelectedText = "Scope: "
            .SelectionColor = Dcolor
            .SelectedText = TelescopeSide & "  "

            .SelectionColor = Dcolor
            .SelectedText = AP_MeridianDist & "  "

            ' Display Mer Stop only when moving West & past Meridian
            If Form_ControlP.CheckBoxStopMeridian.Checked = True Then
                If TelescopeSide = "West" Then
                    If AP_MeridianDeg < 0 Then
                        ' One degree of hour angle is four minutes of time. Example:
                        ' AP_MeridianDeg -10 and MinsToMerStop 30 give |-40 - 30| = 70 minutes, so
                        ' Mer2_hours = 1 and Mer2_mins = 10, shown as 01h:10m.
                        MinsToMerStop2 = CInt(Abs(AP_MeridianDeg * 4 - MinsToMerStop))
                        Mer2_hours = Int(MinsToMerStop2 / 60)
                        Mer2_mins = CInt(MinsToMerStop2 - (Mer2_hours * 60))
                        .SelectionColor = Lcolor
                        .SelectedText = "Mer.Stop: "
                        .SelectionColor = Dcolor
                        ' In these numeric format strings the h, m and colon are copied as
                        ' literals around the two-digit number.
                        .SelectedText = Format(Mer2_hours, "00h:") + Format(Mer2_mins, "00m ")
                    End If
                End If
            End If

            ' Dome azimuth appears only while dome tracking is on.
            If Form_Dome.CheckBoxTrack.Checked = True Then
                .SelectionColor = Lcolor
                .SelectedText = "Dome: "
                .SelectionColor = Dcolor
                .SelectedText = Form_Dome.LabelDomeAz.Text & "°  "
            End If

        End With

    End Sub

    ''' <summary>
    ''' Picks the dome file (custom if set, otherwise the default beside the executable), refills
    ''' ComboBoxDomes from it and selects entry DomeCurrent.
    ''' </summary>
    Public Sub Load_Domes()

        Path = Application.StartupPath
        If DomesFileCustom = "" Then
            DomeFilename = Path & DomeDefaultFilename
        Else
            DomeFilename = DomesFileCustom
        End If

        Try
            If Not File.Exists(DomeFilename) Then
                Dim response As Integer

                response = MsgBox("Domes file:" & vbCrLf & DomeFilename & vbCrLf &
                                    "Does not exist." & vbCrLf &
                                    "Try to load default Dome file?",
                                    MsgBoxStyle.YesNo, "Error in domes file")
                ' 7 is the No result of a Yes/No box; any other answer falls back to the default
                ' file. If that default is missing too, opening it throws and the Catch reports
                ' it.
                If response <> 7 Then
                    DomeFilename = Path & DomeDefaultFilename
                    UpdateStatusLine("Dome file not found: " & DomeFilename, Color.DarkRed)
                    UpdateStatusLine("trying default...", Color.Black)
                Else
                    UpdateStatusLine("Dome file not loaded: " & DomeFilename, Color.DarkRed)
                    Exit Sub
                End If
            End If

            ' The list is cleared only after the file has opened, so a failed open leaves the old
            ' entries in place.
            Using objReader As New StreamReader(DomeFilename, System.Text.Encoding.Default)
                Form_Dome.ComboBoxDomes.Items.Clear()

                Do While objReader.EndOfStream = False
                    Dim line As String = objReader.ReadLine()
                    ' Lines beginning with "!" are skipped; blank lines do not start with "!" and
                    ' are added as entries.
                    If Not Mid(line, 1, 1) = "!" Then Form_Dome.ComboBoxDomes.Items.Add(line)
                Loop

                ' A DomeCurrent outside the loaded entries makes this assignment throw, and the
                ' Catch shows it as a domes file error.
                Form_Dome.ComboBoxDomes.SelectedIndex = DomeCurrent

                Form_Dome.EditObservatoriesDomesFileToolStripMenuItem.ToolTipText = DomeFilename
                Form_Dome.ResetDomesFileToDefaultToolStripMenuItem.ToolTipText = Path & DomeDefaultFilename
                UpdateStatusLine("Dome file loaded: " & DomeFilename, Color.Black)
                UpdateStatusLine("Dome Calculation Position index = " & DomeCurrent, Color.Black)
                objReader.Close()

            End Using

        Catch ex As Exception
            MsgBox("Domes file:" & vbCrLf & DomeFilename & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.OkOnly, "Error in domes file")
            UpdateStatusLine("Dome file open error: " & DomeFilename & vbCrLf & ex.Message, Color.DarkRed)
        End Try

    End Sub

    Private Sub ClearStatusLineToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ClearStatusLineToolStripMenuItem.Click
        StatusLabel.Text = ""
    End Sub

    Private Sub AutoDomeTrackStartup_Click(sender As System.Object, e As System.EventArgs) Handles AutoDomeTrackStartup.Click

        ' Each click flips the check state.
        If AutoDomeTrackStartup.Checked = True Then
            AutoDomeTrackStartup.Checked = False
        Else
            AutoDomeTrackStartup.Checked = True
        End If

    End Sub

    Private Sub TimerAutoDomeTrack_Tick(sender As System.Object, e As System.EventArgs) Handles TimerAutoDomeTrack.Tick

        ' Disabling itself first makes this a one-shot timer, so startup dome tracking runs once.
        TimerAutoDomeTrack.Enabled = False
        ' The stop-at-duration and stop-at-meridian boxes are set from saved settings before
        ' AutoDomeTrack runs.
        Form_ControlP.CheckBoxStopDur.Checked = My.Settings.StopDur
        Form_ControlP.CheckBoxStopMeridian.Checked = My.Settings.StopMer
        ' AutoDomeTrackStarting is true only while this startup AutoDomeTrack call runs.
        Form_Dome.AutoDomeTrackStarting = True
        AutoDomeTrack()
        Form_Dome.AutoDomeTrackStarting = False

    End Sub


    Private Sub Position1ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles Position1ToolStripMenuItem.Click

        Dim RAcommand As String = ""
        Dim AzCommand As String = ""

        'Parkscope moves the mount in RA and Az to Park position
        RAcommand = ":Sa +00*00:00" & "#"
        AzCommand = ":Sz 359*59:59" & "#"
        ' ParkScope receives the park position number and two command strings, each ending in "#".
        ParkScope(1, RAcommand, AzCommand)

    End Sub

    Private Sub Position2ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles Position2ToolStripMenuItem.Click

        Dim RAcommand As String = ""
        Dim AzCommand As String = ""

        'Parkscope moves the mount in RA and Az to Park position
        RAcommand = ":Sa +00*00:00" & "#"
        AzCommand = ":Sz 090*00:00" & "#"

        ' Same as position 1 except for the azimuth string.
        ParkScope(2, RAcommand, AzCommand)

    End Sub

    Private Sub Position3ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles Position3ToolStripMenuItem.Click

        Dim RAcommand As String = ""
        Dim AzCommand As String = ""

        '20161117 Position3 is Home for a roll off roof obs.

        AP_Command("Latitude")
        ' AP_Command("Latitude") must run first so TelescopeLat holds the value placed in the
        ' first command string.
        RAcommand = ":Sa " & TelescopeLat & "#"
        AzCommand = ":Sz 000*00:00" & "#"
        ParkScope(3, RAcommand, AzCommand)

    End Sub


End Class
