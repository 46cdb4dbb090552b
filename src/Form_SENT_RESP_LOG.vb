' Shows a command log window with two rich text boxes stacked at the same spot: RichTextBox1 holds
' the full log and RichTextBox2 holds the errors-only log. The ShowOnlyErrors menu item swaps
' which box is visible, and its Checked state decides which box Save, Copy RTF and Copy act on.
' Each box's TextChanged handler appends a line break after new text, and the two handlers share
' one guard flag. Closing only hides the form and hands its size back to Form1.
Imports System.ComponentModel
Imports System.IO

Public Class Form_SENT_RESP_LOG

    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            ' The class style is replaced outright rather than combined with the base value, so
            ' any class style bits the base class set are dropped.
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ClassStyle = &H208
            Return cp
        End Get
    End Property

    Private Sub Form_SENT_RESP_LOG_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Clamps the restored position: a negative X or Y resets both to the origin, and a window
        ' running past the screen edge is pulled back with a 100 pixel margin, e.g. ScreenWidth
        ' 1920, Width 600, Left 1500 gives 2100 > 1920, so Left becomes 1220.
        If Me.Location.X < 0 Or Me.Location.Y < 0 Then
            Me.Location = New Point(0, 0)
        End If

        If Me.Left + Me.Width > Form1.ScreenWidth Then
            Me.Left = Form1.ScreenWidth - Me.Width - 100
        End If
        If Me.Top + Me.Height > Form1.ScreenHeight Then
            Me.Top = Form1.ScreenHeight - Me.Height - 100
        End If

        RichTextBox2.BorderStyle = BorderStyle.None
        ' Anchoring is cleared while the box is moved over RichTextBox1, then restored on all four
        ' sides so both boxes resize together with the form.
        RichTextBox2.Anchor = AnchorStyles.None
        RichTextBox2.Top = RichTextBox1.Top
        RichTextBox2.Left = RichTextBox1.Left
        RichTextBox2.Width = RichTextBox1.Width
        RichTextBox2.Height = RichTextBox1.Height
        RichTextBox2.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Bottom Or AnchorStyles.Right

    End Sub

    Sub ResetLog()
        'Clears all log data

        RichTextBox1.Text = ""
        Form1.LogScope(Now.Date & " AP Mini Control " & Form1.Version & " Command Log", Color.Black, "")

        RichTextBox2.Text = ""

    End Sub


    ' Set while the new line is added, so the TextChanged it raises adds no other.
    Private AddingNewLine As Boolean

    Private Sub RichTextBox1_TextChanged(sender As Object, e As EventArgs) Handles RichTextBox1.TextChanged

        'add newline when a new entry added so it aligns to left side of log
        If RichTextBox1.Text.Length > 0 And Not AddingNewLine Then
            AddingNewLine = True
            RichTextBox1.SelectedText = vbCrLf
            AddingNewLine = False
        End If

    End Sub


    Private Sub RichTextBox2_TextChanged(sender As Object, e As EventArgs) Handles RichTextBox2.TextChanged

        'add newline when a new entry added so it aligns to left side of log
        If RichTextBox2.Text.Length > 0 And Not AddingNewLine Then
            AddingNewLine = True
            RichTextBox2.SelectedText = vbCrLf
            AddingNewLine = False
        End If

    End Sub


    Private Sub SaveToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveToolStripMenuItem.Click

        'Save command log as a RTF file

        'make default filename with date and time for user convenience 
        Dim Timestamp As String = Now.Year & "-" & Format(Now.Month, "00") & "-" & Format(Now.Day, "00") & "_" & Format(Now.Hour, "00") & Format(Now.Minute, "00") & Format(Now.Second, "00")
        Dim defaultfilename As String
        defaultfilename = "AP-Mini_Command_Log " & Timestamp & ".rtf"
        defaultfilename = defaultfilename.Replace("/", "-")
        SaveFileDialog1.FileName = defaultfilename
        SaveFileDialog1.Filter = "RTF log file rtf|*.rtf;"

        Dim filename As String
        If (SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK) Then

            filename = SaveFileDialog1.FileName
            Dim x As String = ""
            If ShowOnlyErrors.Checked = False Then
                IO.File.WriteAllText(filename, RichTextBox1.Rtf)
                x = "Log saved to: "
            Else
                IO.File.WriteAllText(filename, RichTextBox2.Rtf)
                x = "Errors Only Log saved to: "
            End If
            Form1.StatusLabel.Text = x & filename

        End If

    End Sub


    Private Sub CopyRTFToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopyRTFToolStripMenuItem.Click

        'copy rtf text to windows clipboard
        Clipboard.Clear()
        If ShowOnlyErrors.Checked = False Then
            Clipboard.SetText(RichTextBox1.Rtf, TextDataFormat.Rtf)
        Else
            Clipboard.SetText(RichTextBox2.Rtf, TextDataFormat.Rtf)
        End If

    End Sub


    Private Sub CopyToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopyToolStripMenuItem.Click

        'copy unformatted text to windows clipboard
        Clipboard.Clear()

        If ShowOnlyErrors.Checked = False Then
            ' Length checks keep empty text away from Clipboard.SetText, which rejects it, so an
            ' empty log leaves the clipboard cleared.
            If RichTextBox1.Text.Length > 0 Then Clipboard.SetText(RichTextBox1.Text)
        ElseIf RichTextBox2.Text.Length > 0 Then
            Clipboard.SetText(RichTextBox2.Text)
        End If

    End Sub


    Private Sub CloseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CloseToolStripMenuItem.Click

        'close log by setting visible false (loses intellisense in debug mode)
        Form1.LogW = Me.Width
        Form1.LogH = Me.Height

        Me.Visible = False

    End Sub


    Private Sub ClearToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClearToolStripMenuItem.Click

        ResetLog()

    End Sub


    Private Sub ShowOnlyErrors_Click(sender As Object, e As EventArgs) Handles ShowOnlyErrors.Click

        ' Checked is flipped here by hand, and that state is what save and copy read to choose a
        ' box.
        If ShowOnlyErrors.Checked = False Then

            ShowOnlyErrors.Checked = True
            RichTextBox1.Visible = False
            RichTextBox2.Visible = True

        Else

            ShowOnlyErrors.Checked = False
            RichTextBox2.Visible = False
            RichTextBox1.Visible = True

        End If

    End Sub

End Class
