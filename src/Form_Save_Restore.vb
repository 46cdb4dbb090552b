' Keeps a list of named sky positions as fixed-width text lines, each laid out as a 10-character
' RA, a space, a 9-character DEC, a space and then the name, so every parser here slices by column
' (1–10, 12–20, from 22). Entries come from the RA/DEC/Name text boxes, from the mount's current
' position via GetScopePos and Form1, or from a .oap file. They go back out to a file, to the
' clipboard, or to the mount as a goto through Form_RA_DEC. EditEntry must run before
' UpdateCurEntry, because it sets the shared Cur index that the update writes to. Keyboard
' handlers on the list box jog the mount while a key is held and stop it on release.
Imports System.IO

Public Class Form_Save_Restore
    ''' <summary>
    ''' Set by EditEntry, and cleared or shifted when entries are removed. UpdateCurEntry writes to
    ''' this index even if the selection has moved since.
    ''' </summary>
    Dim Cur As Integer         ' Index of save/restore entry to update
    ''' <summary>
    ''' Shared result of ValidateEntry; callers read it right after the call, so it only holds for
    ''' the text box contents at that moment.
    ''' </summary>
    Dim Good As Boolean = True 'True if entry passes validation check
    ''' <summary>
    ''' Set on the first KeyDown and cleared on KeyUp, so auto-repeated KeyDown events while a key
    ''' is held do not resend the move command.
    ''' </summary>
    Dim KeyIsDown As Boolean = False
    ''' <summary>
    ''' True while a direction key is held; KeyUp then sends a stop, and KeyPress uses it to skip
    ''' its own stop for the same key.
    ''' </summary>
    Dim DoKeyStop As Boolean = False

    ''' <summary>
    ''' The window class style is replaced outright with this value, not combined with the base
    ''' style.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ClassStyle = 520
            Return cp
        End Get
    End Property

    Private Sub Form_Save_Restore_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Pulls the form back onto the screen; a negative X or Y resets both to 0.
        If Location.X < 0 Or Location.Y < 0 Then Location = New Point(0, 0)
        ' Moves the right edge to 100 px inside the screen, e.g. Width 400, ScreenWidth 1920, Left
        ' 1700: 2100 > 1920, so Left = 1420.
        If Left + Width > Form1.ScreenWidth Then Left = (Form1.ScreenWidth - Width) - 100
        If Top + Height > Form1.ScreenHeight Then Top = (Form1.ScreenHeight - Height) - 100
        LabelStatus.Text = ""
    End Sub

    Private Sub Form_Save_Restore_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Form1.SaveRestoreW = Width      ' Save size so space is allocated when displayed
        Form1.SaveRestoreH = Height     ' Save size so space is allocated when displayed
    End Sub

    Private Sub CloseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CloseToolStripMenuItem.Click
        Form1.SaveRestoreW = Width      ' Save size so space is allocated when displayed
        Form1.SaveRestoreH = Height     ' Save size so space is allocated when displayed
        ' Hides rather than closes, so the list and Cur survive until the form is shown again.
        Hide()
    End Sub

    Private Sub RemoveToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RemoveToolStripMenuItem.Click
        RemoveEntry(False)
    End Sub

    Private Sub GotoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GotoToolStripMenuItem.Click
        GotoRADEC()
    End Sub

    Private Sub GotoRADECToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GotoRADECToolStripMenuItem.Click
        GotoRADEC()
    End Sub

    Private Sub EditToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EditToolStripMenuItem.Click
        EditEntry()
    End Sub

    Private Sub UpdateToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UpdateToolStripMenuItem.Click
        UpdateCurEntry()
    End Sub

    Private Sub UpdateToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles UpdateToolStripMenuItem1.Click
        ' Routes through the shared handler so every "update from mount" path runs the same code.
        UpdateSelectedMenuItem.PerformClick()
    End Sub

    Private Sub CopyToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopyToolStripMenuItem.Click
        ' CStr of no selection gives "", so nothing is copied when the list has no selection.
        If CStr(ListBoxSR.SelectedItem) <> "" Then Clipboard.SetText(CStr(ListBoxSR.SelectedItem))
    End Sub

    Private Sub AddToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddToolStripMenuItem.Click
        AddEntry(True)
    End Sub

    Private Sub ListBoxSR_DoubleClick(sender As Object, e As EventArgs) Handles ListBoxSR.DoubleClick
        EditEntry()
    End Sub

    Private Sub GetListFromFileToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GetListFromFileToolStripMenuItem.Click
        OpenFileDialog1.Filter = "Save/Restore RA/DEC|*.oap;"
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then ReadSaveRestoreRADECfile(OpenFileDialog1.FileName)
    End Sub

    Sub ReadSaveRestoreRADECfile(Listfile As String)
        Dim Item As String
        Try
            ' The file is read with the system default encoding, while the save path writes UTF-8.
            Using RestoreList As New StreamReader(Listfile, System.Text.Encoding.Default)
                ' The list is cleared before reading, so an error partway through leaves only the
                ' lines read so far, and the status shows the error text.
                ListBoxSR.Items.Clear() ' Empty existing list box
                ' Old indexes no longer refer to the same entries, so any pending edit target is
                ' dropped.
                Cur = -1
                Do While Not RestoreList.EndOfStream 'Add entries from file to list box
                    Item = RestoreList.ReadLine()
                    ' Lines are added as read, without any column or length check.
                    ListBoxSR.Items.Add(Item)
                Loop
                RestoreList.Close()
                ' The remembered filename changes only after the whole file was read without an
                ' exception.
                Form1.SaveRestoreFilename = Listfile
            End Using
            LabelStatus.Text = Listfile
        Catch ex As Exception
            LabelStatus.Text = ex.Message
        End Try
    End Sub

    Private Sub SaveListToFileToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveListToFileToolStripMenuItem.Click
        Dim OrigList As String
        Dim fs As StreamWriter = Nothing
        SaveFileDialog1.Filter = "Save/Restore RA/DEC file oap|*.oap;"
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            OrigList = SaveFileDialog1.FileName
            ' Append is False, so an existing file is overwritten with the current list, one entry
            ' per line.
            fs = New StreamWriter(OrigList, False, System.Text.Encoding.UTF8)
            For indx = 0 To ListBoxSR.Items.Count - 1
                fs.WriteLine(ListBoxSR.Items(indx))
            Next indx
            fs.Close()
            LabelStatus.Text = "Saved: " + OrigList
            Form1.SaveRestoreFilename = OrigList
        End If
    End Sub

    Private Sub EditFileToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EditFileToolStripMenuItem.Click
        Dim NotePad As String
        ' The path is wrapped in quotes so a filename with spaces reaches Notepad as one argument.
        NotePad = "Notepad """ + Form1.SaveRestoreFilename + """"
        Shell(NotePad, vbNormalFocus)
    End Sub

    Private Sub UpdateCurEntry()
        ' Checks the text boxes, not the list line; a failed check leaves the entry unchanged, and
        ' ValidateEntry sets the error status.
        ValidateEntry()
        ' Cur is -1 when nothing was picked with EditEntry or the picked entry was removed, so the
        ' bounds test turns the update into a no-op.
        If Good AndAlso Cur >= 0 AndAlso Cur < ListBoxSR.Items.Count Then
            ListBoxSR.Items(Cur) = TextBoxRA.Text + " " + TextBoxDEC.Text + " " + Me.TextBoxName.Text
            LabelStatus.Text = "Selected entry updated"
        End If
    End Sub

    ''' <summary>
    ''' Scope True builds the entry from the mount's position and adds it without ValidateEntry;
    ''' False builds it from the text boxes and adds it only if they validate.
    ''' </summary>
    Private Sub AddEntry(Scope As Boolean)
        Dim NewEntry As String = ""
        Dim NewRA, NewDEC, MtName As String
        If Scope Then                       ' Take mount's current position
            If Form1.SerialPort1.IsOpen Or Form1.SocketIsOpen Or Form1.IsConnected Then
                GetScopePos.GetScopeRaDec()
                ' Drops the last character of each string returned by the mount query.
                NewRA = Form1.AP_RA.Remove(Form1.AP_RA.Length - 1, 1)
                NewDEC = Form1.AP_DEC.Remove(Form1.AP_DEC.Length - 1, 1)
                MtName = Me.TextBoxName.Text
                ' An empty name becomes "Pos " plus the new entry's 1-based position, e.g. 3
                ' existing entries gives "Pos 4".
                If MtName.Length = 0 Then MtName = "Pos " + CStr(ListBoxSR.Items.Count + 1)
                If CheckBoxJD.Checked Then
                    '' Convert to JD and include in name
                    JDadjust.RaIn = NewRA
                    JDadjust.DecIn = NewDEC
                    JDadjust.RaDecJ2000() ' Convert J2000 to Jd coordinates
                    ' The JD option passes the position through JDadjust and appends " J" and its
                    ' Yr to the name.
                    NewEntry = JDadjust.NewRA + " " + JDadjust.NewDEC + " " + MtName + " J" + CStr(JDadjust.Yr)
                Else
                    NewEntry = NewRA + " " + NewDEC + " " + MtName
                End If
                ListBoxSR.Items.Add(NewEntry)
                LabelStatus.Text = "RA/DEC from AP mount entry added"
            Else
                LabelStatus.Text = "Not connect to AP mount"
            End If  ' End Form1.SerialPort1.IsOpen or Form1.SocketIsOpen
        Else
            ' Add text data
            If CheckBoxJD.Checked Then
                JDadjust.RaIn = TextBoxRA.Text
                JDadjust.DecIn = TextBoxDEC.Text
                JDadjust.RaDecJ2000() ' Convert J2000 to Jd coordinates
                NewEntry = JDadjust.NewRA + " " + JDadjust.NewDEC + " " + Me.TextBoxName.Text + " J" + CStr(JDadjust.Yr)
            Else
                NewEntry = TextBoxRA.Text + " " + TextBoxDEC.Text + " " + TextBoxName.Text
            End If
            ' Validation looks at the raw text boxes, so with the JD option the lengths checked
            ' are those before the conversion.
            ValidateEntry()
            If Good Then
                ListBoxSR.Items.Add(NewEntry)
                LabelStatus.Text = "Entry added"
            End If
        End If  ' End If Scope
    End Sub

    ''' <summary>
    ''' Tests only lengths that fit the fixed column layout: RA exactly 10 characters, DEC exactly
    ''' 9, and a name of at least 1. All failures are collected into one status message.
    ''' </summary>
    Private Sub ValidateEntry()
        Dim TmpMsg As String = ""
        Good = True
        If Me.TextBoxRA.Text.Length <> 10 Then
            Good = False
            TmpMsg = "RA invalid "
        End If
        If Me.TextBoxDEC.Text.Length <> 9 Then
            Good = False
            TmpMsg += "DEC invalid "
        End If
        If Me.TextBoxName.Text.Length < 1 Then
            Good = False
            TmpMsg += "No Name "
        End If
        If Not Good Then
            LabelStatus.Text = "Entry format error, " + TmpMsg
        End If
    End Sub

    Private Sub EditEntry() 'Save current entry & upadate with new data
        Dim TmpLine As String
        TmpLine = CStr(ListBoxSR.SelectedItem)
        ' Mid returns "" when the line is shorter than the start column, so with no selection all
        ' three boxes are cleared and Cur becomes -1.
        TextBoxRA.Text = Mid(TmpLine, 1, 10)
        TextBoxDEC.Text = Mid(TmpLine, 12, 9)
        ' The name runs from column 22 to the end of the line, so it may contain spaces.
        TextBoxName.Text = Mid(TmpLine, 22)
        Cur = ListBoxSR.SelectedIndex       ' This item will be updated with new data
        LabelStatus.Text = "RA, DEC & Name text updated with selected entry"
        TextBoxName.Focus()
    End Sub

    Private Sub RemoveEntry(All As Boolean)
        Dim TmpCnt As Integer
        If All Then
            ListBoxSR.Items.Clear()
            Cur = -1
        Else
            ' Find the selected entry number and remove it
            For TmpCnt = 0 To ListBoxSR.Items.Count - 1
                If ListBoxSR.SelectedIndex = TmpCnt Then
                    ListBoxSR.Items.RemoveAt(TmpCnt)
                    ' The equality test runs first, so a removed edit target becomes -1 and is not
                    ' decremented afterwards.
                    If TmpCnt = Cur Then Cur = -1
                    ' Keeps Cur on the same entry after the shift, e.g. Cur 4 and removal of entry
                    ' 2 gives Cur 3.
                    If TmpCnt < Cur Then Cur -= 1
                    LabelStatus.Text = "Entry " + CStr(TmpCnt + 1) + " removed"
                End If
            Next
        End If
    End Sub

    Private Sub GotoRADEC()
        Dim s1, s2 As String
        Dim CurItem As String
        CurItem = CStr(ListBoxSR.SelectedItem)  ' Get entry from list
        If Form1.SerialPort1.IsOpen Or Form1.SocketIsOpen Or Form1.IsConnected Then
            ' An empty selection sends nothing and leaves the status unchanged.
            If CurItem <> "" Then
                s1 = Mid(CurItem, 1, 10)
                s2 = Mid(CurItem, 12, 9)
                ' The RA and DEC columns are wrapped as set-target command strings and handed to
                ' Form_RA_DEC, whose GotoRaDec sends them.
                Form_RA_DEC.AP_RA = ":Sr " + s1 + "#"
                Form_RA_DEC.AP_DEC = ":Sd " + s2 + "#"
                Form_RA_DEC.GotoRaDec()
                LabelStatus.Text = "Goto RA/DEC sent to mount"
            End If
        Else
            LabelStatus.Text = "Not connected to AP mount"
        End If  '' End Form1.SerialPort1.IsOpen or Form1.SocketIsOpen
    End Sub

    Private Sub StopToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StopToolStripMenuItem.Click
        If Form1.SerialPort1.IsOpen Or Form1.SocketIsOpen Or Form1.IsConnected Then
            ' Reuses the main form's stop button, so the stop goes through the same path as the
            ' main window's.
            Form1.ButtonSlewStop.PerformClick()
            LabelStatus.Text = "Stop slew sent to mount"
        Else
            LabelStatus.Text = "Not connected to AP mount"
        End If  '' End Form1.SerialPort1.IsOpen or Form1.SocketIsOpen
    End Sub

    Private Sub AddUsingMountsCurrentRADECToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddUsingMountsCurrentRADECToolStripMenuItem.Click
        AddEntry(True)
    End Sub

    Private Sub AddUsingRADECNameTextToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddUsingRADECNameTextToolStripMenuItem.Click
        AddEntry(False)
    End Sub

    Private Sub EditSelectedEntryToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EditSelectedEntryToolStripMenuItem.Click
        EditEntry()
    End Sub

    Private Sub UpdateSelectedEntryToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UpdateSelectedEntryToolStripMenuItem.Click
        UpdateCurEntry()
    End Sub

    Private Sub RemoveSelectedEntrysToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RemoveSelectedEntrysToolStripMenuItem.Click
        RemoveEntry(False)
    End Sub

    Private Sub RemoveAllEntriesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RemoveAllEntriesToolStripMenuItem.Click
        RemoveEntry(True)
    End Sub

    Private Sub ClearListFilenameToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClearListFilenameToolStripMenuItem.Click
        Form1.SaveRestoreFilename = ""
        LabelStatus.Text = "SaveRestore RA/DEC filename cleared"
    End Sub

    Private Sub ShowCurrentListFilenameToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShowCurrentListFilenameToolStripMenuItem.Click
        LabelStatus.Text = Form1.SaveRestoreFilename
    End Sub

    Private Sub ButtonAdd_Click(sender As Object, e As EventArgs) Handles ButtonAdd.Click
        AddEntry(False)
    End Sub

    Private Sub ButtonAddAP_Click(sender As Object, e As EventArgs) Handles ButtonAddAP.Click
        AddEntry(True)
    End Sub

    Private Sub CheckBoxMselect_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxMselect.CheckedChanged
        If CheckBoxMselect.Checked Then
            ' MultiSimple lets clicks toggle several entries; the handlers here read only
            ' SelectedIndex and SelectedItem.
            ListBoxSR.SelectionMode = SelectionMode.MultiSimple
        Else
            ListBoxSR.SelectionMode = SelectionMode.One
        End If
    End Sub

    Private Sub GetRADECToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GetRADECToolStripMenuItem.Click
        If Form1.SerialPort1.IsOpen Or Form1.SocketIsOpen Or Form1.IsConnected Then
            GetScopePos.GetScopeRaDec()
            Dim CurrentRA, CurrentDEC As String
            ' The same last-character trim as in AddEntry; the result goes only into the text
            ' boxes, not into the list.
            CurrentRA = Form1.AP_RA.Remove(Form1.AP_RA.Length - 1, 1)
            CurrentDEC = Form1.AP_DEC.Remove(Form1.AP_DEC.Length - 1, 1)
            TextBoxRA.Text = CurrentRA
            TextBoxDEC.Text = CurrentDEC
            LabelStatus.Text = "Got RA/DEC from AP mount"
        Else
            LabelStatus.Text = "Not connected to AP mount"
        End If
    End Sub

    Private Sub UpdateSelectedMenuItem_Click(sender As Object, e As EventArgs) Handles UpdateSelectedMenuItem.Click
        Dim TmpName As String
        Dim Indx As Integer
        Indx = ListBoxSR.SelectedIndex
        If Indx >= 0 Then
            TmpName = CStr(ListBoxSR.SelectedItem) ' Save current name
            ' Keeps the name from column 22 so only the RA and DEC columns of the entry are
            ' replaced.
            TmpName = Mid(TmpName, 22)
            ' The connection test here covers only the serial port and the socket.
            If Form1.SerialPort1.IsOpen Or Form1.SocketIsOpen Then
                GetScopePos.GetScopeRaDec()
                Dim CurrentRA, CurrentDEC As String
                CurrentRA = Form1.AP_RA.Remove(Form1.AP_RA.Length - 1, 1)
                CurrentDEC = Form1.AP_DEC.Remove(Form1.AP_DEC.Length - 1, 1)
                ListBoxSR.Items(Indx) = CurrentRA + " " + CurrentDEC + " " + TmpName
                LabelStatus.Text = "RA/DEC of selected entry updated"
            Else
                LabelStatus.Text = "Not connected to AP mount"
            End If
        Else
            LabelStatus.Text = "No entry to update"
        End If
    End Sub

    Private Sub UpdateSelectedEntryWithCurrentRADECToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UpdateSelectedEntryWithCurrentRADECToolStripMenuItem.Click
        UpdateSelectedMenuItem.PerformClick()
    End Sub

    Private Sub ListBoxSR_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ListBoxSR.KeyPress
        Dim lindx, high As Integer
        lindx = ListBoxSR.SelectedIndex
        high = ListBoxSR.Items.Count - 1
        ' Mapped characters are marked handled so the list box's own type-ahead search does not
        ' also move the selection.
        e.Handled = True
        Select Case e.KeyChar
            ' Enter sends a goto to the selected entry, and Escape refreshes its RA/DEC from the
            ' mount.
            Case ChrW(Keys.Enter) '13
                GotoRADEC()
            Case ChrW(Keys.Escape) '27 = Escape = update
                UpdateSelectedMenuItem.PerformClick()
            Case "+" '+ = next
                ' "+" wraps from the last entry to the first; on an empty list lindx and high are
                ' both -1, and Min(0, -1) leaves the selection cleared.
                If lindx = high Then
                    ListBoxSR.SelectedIndex = Math.Min(0, high)
                Else
                    ListBoxSR.SelectedIndex = lindx + 1
                End If
            Case "-" '- = back
                ' "-" wraps from the first entry, or from no selection, to the last.
                If lindx <= 0 Then
                    ListBoxSR.SelectedIndex = high
                Else
                    ListBoxSR.SelectedIndex = lindx - 1
                End If
            ' Digits 1 to 9 select and goto the entry at that 1-based position, only if the list
            ' is that long.
            Case "1"
                If ListBoxSR.Items.Count >= 1 Then
                    ListBoxSR.SelectedIndex = 0
                    GotoRADEC()
                End If
            Case "2"
                If ListBoxSR.Items.Count >= 2 Then
                    ListBoxSR.SelectedIndex = 1
                    GotoRADEC()
                End If
            Case "3"
                If ListBoxSR.Items.Count >= 3 Then
                    ListBoxSR.SelectedIndex = 2
                    GotoRADEC()
                End If
            Case "4"
                If ListBoxSR.Items.Count >= 4 Then
                    ListBoxSR.SelectedIndex = 3
                    GotoRADEC()
                End If
            Case "5"
                If ListBoxSR.Items.Count >= 5 Then
                    ListBoxSR.SelectedIndex = 4
                    GotoRADEC()
                End If
            Case "6"
                If ListBoxSR.Items.Count >= 6 Then
                    ListBoxSR.SelectedIndex = 5
                    GotoRADEC()
                End If
            Case "7"
                If ListBoxSR.Items.Count >= 7 Then
                    ListBoxSR.SelectedIndex = 6
                    GotoRADEC()
                End If
            Case "8"
                If ListBoxSR.Items.Count >= 8 Then
                    ListBoxSR.SelectedIndex = 7
                    GotoRADEC()
                End If
            Case "9"
                If ListBoxSR.Items.Count >= 9 Then
                    ListBoxSR.SelectedIndex = 8
                    GotoRADEC()
                End If
            Case Else
                ' Any other character stops the mount unless KeyDown just began a move for it, so
                ' a stray key halts a slew.
                If Not DoKeyStop Then StopToolStripMenuItem.PerformClick()
                ' Unmapped characters go back to the list box's default handling.
                e.Handled = False
        End Select
    End Sub

    Private Sub ListBoxSR_KeyDown(sender As Object, e As KeyEventArgs) Handles ListBoxSR.KeyDown
        ' Held-key repeats return here without touching DoKeyStop, so a second key pressed while
        ' another is held is ignored.
        If KeyIsDown Then Return
        KeyIsDown = True
        DoKeyStop = True
        Select Case e.KeyCode
            Case Keys.U, Keys.I, Keys.O, Keys.P
                ' Each direction has a cluster of keys and sends the single-letter move command
                ' while held; KeyUp ends the move.
                Form1.AP_Command("N")
                LabelStatus.Text = "Moving North"
            Case Keys.N, Keys.M, Keys.OemPeriod, Keys.Oemcomma
                Form1.AP_Command("S")
                LabelStatus.Text = "Moving South"
            Case Keys.K, Keys.L, Keys.OemSemicolon, Keys.OemQuotes
                Form1.AP_Command("E")
                LabelStatus.Text = "Moving East"
            Case Keys.G, Keys.H, Keys.J
                Form1.AP_Command("W")
                LabelStatus.Text = "Moving West"
            Case Else
                ' Non-direction keys clear the flag, so their KeyUp sends no stop and KeyPress may
                ' handle them.
                DoKeyStop = False
        End Select
    End Sub

    Private Sub ListBoxSR_KeyUp(sender As Object, e As KeyEventArgs) Handles ListBoxSR.KeyUp
        KeyIsDown = False
        If (DoKeyStop) Then
            ' A stop is sent only for keys that began a move in KeyDown.
            StopToolStripMenuItem.PerformClick()
            LabelStatus.Text = "Stop move sent to mount"
        End If
    End Sub

    Private Sub LabelKeyboard_Click(sender As Object, e As EventArgs) Handles LabelKeyboard.Click
        ' Shows the key help label, and clicking that label hides it again.
        LabelKeys.Visible = True
    End Sub

    Private Sub LabelKeys_Click(sender As Object, e As EventArgs) Handles LabelKeys.Click
        LabelKeys.Visible = False
    End Sub
End Class
