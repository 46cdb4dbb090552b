''' <summary>
''' Lists the serial ports; Form1.ShowTheCOMports fills ListBox1 before showing the window.
''' </summary>
Public Class Form_COM_PORTS

    Private Sub Form_COM_PORTS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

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
