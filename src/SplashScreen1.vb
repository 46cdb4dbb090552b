Public Class SplashScreen1

    Private Sub SplashScreen1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ApplicationTitle.Text = My.Application.Info.ProductName
        Version.Text = "Version: V" & Form1.Version & "  " & Form1.Version_Date
        Copyright.Text = My.Application.Info.Copyright
    End Sub

    ' Settings and Control shows this with ShowDialog, so a click anywhere closes it.
    Private Sub SplashScreen1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click, ApplicationTitle.Click, Version.Click, Copyright.Click
        Me.Close()
    End Sub

End Class
