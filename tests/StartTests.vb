' The program's start: Form1 as My.MyApplication creates it, and what Form1_Load sets up.

Public Class StartTests
    Inherits FromStart

    ''' <summary>
    ''' Ctl reads controls through reflection, so non-public ones work too. The port list must have
    ''' "ASCOM" directly after "Network", and "Network" must be the selected entry.
    ''' </summary>
    <Fact>
    Public Sub Form1LoadSetsUpTheMainWindow()
        Run(Sub()
                Dim f = App.Form1
                Assert.Equal("WELTEDEX Mini  v21.3", f.Text)
                Dim ports = Ctl(Of ToolStripComboBox)(f, "ToolStripComboBoxCom").Items.Cast(Of Object).Select(Function(o) o.ToString()).ToList()
                Assert.Equal("ASCOM", ports(ports.IndexOf("Network") + 1))
                Assert.Equal("Network", Ctl(Of ToolStripComboBox)(f, "ToolStripComboBoxCom").Text)
                ' Form_Dome is the My.Forms default instance: after start it must have two tab
                ' pages and one dome entry.
                Dim dome = PrinoLia.My.MyProject.Forms.Form_Dome
                Assert.Equal(2, dome.TabControl1.TabPages.Count)
                Assert.Equal(1, dome.ComboBoxDomes.Items.Count)
            End Sub)
    End Sub

End Class
