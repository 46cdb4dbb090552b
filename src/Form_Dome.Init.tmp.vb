' Temporary shell so the build compiles; replaced by the real designer.
Partial Class Form_Dome
    Private Sub InitializeComponent()
    End Sub
End Class
