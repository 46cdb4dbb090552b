''' <summary>
''' On load, pulls the window back on screen: a negative X or Y resets both to the origin, and an
''' edge past Form1.ScreenWidth or ScreenHeight moves 100 pixels inside.
''' </summary>
Public Class Form_MSG_TEXT


    Private Sub Form_MSG_TEXT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Me.Location.X < 0 Or Me.Location.Y < 0 Then
            Me.Location = New Point(0, 0)
        End If
        If Me.Left + Me.Width > Form1.ScreenWidth Then
            Me.Left = Form1.ScreenWidth - Me.Width - 100
        End If
        If Me.Top + Me.Height > Form1.ScreenHeight Then
            Me.Top = Form1.ScreenHeight - Me.Height - 100
        End If
    End Sub
End Class
