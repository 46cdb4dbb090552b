' The program's start: Form1 as My.MyApplication creates it, and what Form1_Load sets up.
Imports PrinoLia

Public Class StartTests

    <Fact>
    Public Sub Form1LoadSetsUpTheMainWindow()
        Dim f = PrinoLia.My.MyProject.Forms.Form1
        f.Show()
        Application.DoEvents()
        Assert.Contains("v" & f.Version, f.Text)
        Dim ports = Ctl(Of ToolStripComboBox)(f, "ToolStripComboBoxCom").Items.Cast(Of Object).Select(Function(o) o.ToString()).ToList()
        Assert.Equal("ASCOM", ports.Last().Trim())
        Assert.StartsWith("Network", ports(ports.Count - 2))
        Assert.Equal(2, PrinoLia.My.MyProject.Forms.Form_Dome.TabControl1.TabPages.Count)
    End Sub

End Class
