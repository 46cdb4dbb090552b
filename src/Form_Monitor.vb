Public Class Form_Monitor
    ' Copies of the last RA/Dec replies, set by Form1 each time it fills this window.
    Public AP_RA As String = ""
    Public AP_DEC As String = ""

    Private Sub ButtonUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonUpdate.Click
        ' Form1's menu handler reads the mount and writes TextPos and the title.
        Form1.ScopePositionToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub Form_Monitor_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Form1 saves these in the settings and sizes the window with them at the next start.
        Form1.MonitorW = Me.Width
        Form1.MonitorH = Me.Height
    End Sub

    Private Sub Form_Monitor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Make sure form is visible on the screen
        If Me.Location.X < 0 Or Me.Location.Y < 0 Then
            Me.Location = New System.Drawing.Point(0, 0)
        End If
        If Me.Left + Me.Width > Form1.ScreenWidth Then
            Me.Left = Form1.ScreenWidth - Me.Width - 100
        End If
        If Me.Top + Me.Height > Form1.ScreenHeight Then
            Me.Top = Form1.ScreenHeight - Me.Height - 100
        End If
    End Sub

End Class
