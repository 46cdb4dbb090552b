Public Class Form_SYNC

#Region "Declarations"

    Dim H, W As Integer
    Dim FormTitleHeight As Integer

#End Region

#Region "No close button"
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            Const CS_NOCLOSE As Integer = &H200
            Const CS_DBLCLKS As Integer = &H8
            ' Replaces the base class style rather than adding to it, so only no-close and
            ' double-click messages remain set.
            cp.ClassStyle = CS_NOCLOSE Or CS_DBLCLKS
            Return cp
        End Get
    End Property
#End Region

#Region "Load the last saved form positon"
    Private Sub Form_SYNC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Load the last saved form positon. Must add: the code in Form1 closing and declare  
        ' Move the form near Form1, or to where it was last time
        If Form1.PosTopReCal = Nothing Then
            Me.Top = Form1.Top + 80 ' so the big goto form can be seen
            Me.Left = Form1.Left + 10
        Else
            Me.Top = Form1.PosTopReCal
            Me.Left = Form1.PosLeftReCal
        End If

        ' Make sure that form SYNC appears
        If Me.Location.X < 0 Or Me.Location.Y < 0 Then
            Me.Location = New System.Drawing.Point(0, 0)
        End If

        ' Get the form title height
        FormTitleHeight = Me.Height - (StatusStrip1.Top + StatusStrip1.Height)

        ' Just checking that the forms are on the screen
        If Me.Left + Me.Width > Form1.ScreenWidth Then
            Me.Left = Form1.ScreenWidth - Me.Width - 100
        End If

        If Me.Top + Me.Height > Form1.ScreenHeight Then
            Me.Top = Form1.ScreenHeight - Me.Height - 100
        End If

    End Sub
#End Region

#Region "Save the form last position"
    Private Sub Form_SYNC_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Save the current SYNC form screen positon
        Form1.PosTopReCal = Me.Top
        Form1.PosLeftReCal = Me.Left
    End Sub
#End Region

#Region "Resize and Hide"
    Private Sub CheckBoxHide_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxHide.CheckedChanged

        ' CheckedChanged only fires on a change and the box starts unchecked, so H and W are
        ' always saved before the restore branch uses them.
        If CheckBoxHide.Checked Then ' checked then save hide and save h then w
            LabelReCal.Visible = False
            RichTextBox1.Visible = False
            H = Me.Height
            W = Me.Width
            Me.Height = H - RichTextBox1.Height + LabelReCal.Height - FormTitleHeight
            Me.Width = CheckBoxHide.Left + 15
        Else
            LabelReCal.Visible = True
            RichTextBox1.Visible = True
            Me.Height = H
            Me.Width = W
        End If
    End Sub
#End Region

#Region "Re-Cal"
    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        ' Hide does not raise FormClosing, so the position is saved only when the form is really
        ' closed.
        Me.Hide()
    End Sub
    Private Sub ButtonReCal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonReCal.Click
        Dim Reply, MountReply As String
        Dim Start As Long = 0
        Dim Finish As Long = 0
        MountReply = "Not connected"
        ' Resp is not local and the serial loop appends to it, so it must be emptied before each
        ' command.
        Resp = ""

        Form1.Cmd = ":CMR#"

        If Form1.AscomConnect = False Then  ' If not ASCOM
            If Form1.APnetwork = False Then ' if serial
                Form1.SendTheCommand()
                ' Ticks are 100 ns, so this is whole seconds; truncation lets the wait run up to
                ' about one second past ReadTimeout.
                Start = Int(Date.Now.Ticks / 10000000)
                ' Reads until 33 characters arrive or the timeout passes; on timeout any partial
                ' reply is still shown below.
                While Resp.Length < 33 ' allow 3 reads of 11 characters
                    Resp = Resp + Form1.SerialPort1.ReadExisting()
                    Finish = Int(Date.Now.Ticks / 10000000)
                    If Finish - Start > Form1.ReadTimeout Then
                        Form1.MountReadError()
                        Exit While
                    End If
                End While
            Else ' The mount is on a network
                Form1.SendTheCommand()      ' Send the command

                Try
                    Resp = Form1.GetTheResponse()
                Catch ex As Exception
                    Form1.LogScope("TCP < ", Color.DarkRed, ex.Message)
                    Form1.MountReadError()      ' either read did not complete or no data was returned 
                End Try
            End If
            Reply = Resp
            If Reply = "" Then
                MountReply = "No response to (Re-Cal)"
            Else
                MountReply = Reply & " (Re-Cal)"
                ' WaitToComplete blocks the UI until the sound ends.
                My.Computer.Audio.Play(My.Resources.ding, AudioPlayMode.WaitToComplete)
            End If
            ToolStripStatusLabel1.Text = MountReply
        Else                                ' ASCOM selected
            Try
                Form1.SendTheCommand()
                ToolStripStatusLabel1.Text = "ASCOM (Re-Cal)"
                My.Computer.Audio.Play(My.Resources.ding, AudioPlayMode.WaitToComplete)
            Catch ex As Exception
                ToolStripStatusLabel1.Text = ex.Message
            End Try

        End If

    End Sub
#End Region

End Class
