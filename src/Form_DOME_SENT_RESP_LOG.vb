''' <summary>
''' Shows two overlaid rich-text logs in one window: RichTextBox1 holds the full dome log and
''' RichTextBox2 an errors-only log that is laid exactly over it at load. The ShowOnlyErrors menu
''' item flips which box is visible, and the same checked state decides which box the save and copy
''' commands read. Both boxes end each change with a line break through a shared guard flag.
''' </summary>
Public Class Form_DOME_SENT_RESP_LOG
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            ' Takes the base parameters and replaces their class style outright instead of
            ' combining bits with it.
            Dim CParams As CreateParams = MyBase.CreateParams
            CParams.ClassStyle = &H208
            Return CParams
        End Get
    End Property

    Private Sub Form_DOME_SENT_RESP_LOG_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Me.Location.X < 0 Or Me.Location.Y < 0 Then Me.Location = New System.Drawing.Point(0, 0)
        ' Pulls the form back so its right edge sits 100 pixels inside the screen; for example,
        ' with a width of 1920, a form width of 800 and Left 1500, the edge reaches 2300, so Left
        ' becomes 1020.
        If Me.Left + Me.Width > Form1.ScreenWidth Then Me.Left = Form1.ScreenWidth - Me.Width - 100
        If Me.Top + Me.Height > Form1.ScreenHeight Then Me.Top = Form1.ScreenHeight - Me.Height - 100

        RichTextBox2.BorderStyle = BorderStyle.None
        ' RichTextBox2 copies RichTextBox1's bounds, then gets anchors on all four sides so it
        ' stretches with the form and stays covering the first box.
        RichTextBox2.Anchor = AnchorStyles.None
        RichTextBox2.Top = RichTextBox1.Top
        RichTextBox2.Left = RichTextBox1.Left
        RichTextBox2.Width = RichTextBox1.Width
        RichTextBox2.Height = RichTextBox1.Height
        RichTextBox2.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Bottom
    End Sub

    Sub ResetLog() 'Clear Log and start new
        ' The full log is emptied before the header is logged, so the header line with the date
        ' and version comes first.
        RichTextBox1.Text = ""
        Form_Dome.LogDome(Now.Date & " WELTEDEX Mini Control " & Form1.Version & " Dome Log", Drawing.Color.Black, "")
        RichTextBox2.Text = "" 'reset error log
    End Sub

    ' Set while the new line is added, so the TextChanged it raises adds no other.
    Private AddingNewLine As Boolean

    ''' <summary>
    ''' Any change that leaves text inserts a break at the caret, so each new entry ends on its own
    ''' line. Clearing to empty adds none. Both boxes share one flag.
    ''' </summary>
    Private Sub RichTextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RichTextBox1.TextChanged
        If RichTextBox1.Text.Length > 0 And Not AddingNewLine Then
            AddingNewLine = True
            RichTextBox1.SelectedText = vbCrLf
            AddingNewLine = False
        End If
    End Sub
    Private Sub RichTextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RichTextBox2.TextChanged
        If RichTextBox2.Text.Length > 0 And Not AddingNewLine Then
            AddingNewLine = True
            RichTextBox2.SelectedText = vbCrLf
            AddingNewLine = False
        End If
    End Sub

    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        Dim s, path_name, msg As String
        ' Builds a sortable stamp as year-month-day, an underscore, then hours, minutes and
        ' seconds, each padded to two digits.
        s = Now.Year & "-" & Format(Now.Month, "00") & "-" & Format(Now.Day, "00") & "_" & Format(Now.Hour, "00") & Format(Now.Minute, "00") & Format(Now.Second, "00")
        path_name = "WELTEDEX-Mini_Dome_Log " & s & ".rtf"
        path_name = path_name.Replace("/", "-")
        SaveFileDialog1.FileName = path_name
        SaveFileDialog1.Filter = "RTF log file rtf|*.rtf;"
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            path_name = SaveFileDialog1.FileName
            ' Writes the RTF markup so colours survive, from whichever log is showing. Cancelling
            ' the dialog writes nothing.
            If Not ShowOnlyErrors.Checked Then
                System.IO.File.WriteAllText(path_name, RichTextBox1.Rtf)
                msg = "Log saved to: "
            Else
                System.IO.File.WriteAllText(path_name, RichTextBox2.Rtf)
                msg = "Errors Only Log saved to: "
            End If
            Form_Dome.StatusLabel.Text = msg & path_name
        End If
    End Sub

    Private Sub CopyRTFToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyRTFToolStripMenuItem.Click
        Clipboard.Clear()
        If Not ShowOnlyErrors.Checked Then
            Clipboard.SetText(RichTextBox1.Rtf, TextDataFormat.Rtf)
        Else
            Clipboard.SetText(RichTextBox2.Rtf, TextDataFormat.Rtf)
        End If
    End Sub

    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click
        Clipboard.Clear()
        If Not ShowOnlyErrors.Checked Then
            ' Clipboard.SetText rejects an empty string, so an empty log only leaves the clipboard
            ' cleared.
            If RichTextBox1.Text.Length > 0 Then Clipboard.SetText(RichTextBox1.Text)
        ElseIf RichTextBox2.Text.Length > 0 Then
            Clipboard.SetText(RichTextBox2.Text)
        End If
    End Sub

    Private Sub ClearToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearToolStripMenuItem.Click
        ResetLog()
    End Sub

    Private Sub CloseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseToolStripMenuItem.Click
        ' The form is hidden, not closed, so its log text survives, and its size is kept in Form1
        ' for later use.
        Form1.DomeLogW = Me.Width
        Form1.DomeLogH = Me.Height
        Me.Visible = False
    End Sub

    Private Sub ShowOnlyErrors_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowOnlyErrors.Click
        ' The check is toggled by hand, and the visible box is swapped to match it.
        If Not ShowOnlyErrors.Checked Then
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
