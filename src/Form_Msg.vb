Public Class Form_Msg

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        Me.Close()
    End Sub

    Private Sub CheckBoxDoNotShow_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxDoNotShow.CheckedChanged
        ' The stop timers show this window only while MsgDoNotShow is False; Form1 clears it again
        ' on the next connect.
        Form1.MsgDoNotShow = CheckBoxDoNotShow.Checked
    End Sub

End Class
