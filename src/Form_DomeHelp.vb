' Keeps the help window on screen as it loads: a negative position moves to the origin, then an
' edge past Form1's screen size is pulled back inside with a 100-pixel margin.
Imports System.Windows.Forms.Control

Public Class Form_DomeHelp

    Private Sub Form_DomeHelp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If (Me.Location.X < 0 Or Me.Location.Y < 0) Then
            Me.Location = New Point(0, 0)
        End If

        If (Me.Left + Me.Width) > Form1.ScreenWidth Then
            Me.Left = Form1.ScreenWidth - Me.Width - 100
        End If

        If (Me.Top + Me.Height) > Form1.ScreenHeight Then
            Me.Top = Form1.ScreenHeight - Me.Height - 100
        End If
    End Sub

End Class
