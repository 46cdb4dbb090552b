''' <summary>
''' Shows the dome controller's web page; the dome window calls WebBrowser1.Navigate and Show.
''' </summary>
Public Class Form_Web

    Private Sub Form_Web_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Form1 saves these in the settings and sizes the window with them at the next start.
        Form1.WebW = Me.Width
        Form1.WebH = Me.Height
    End Sub

    Private Sub Form_Web_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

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
