' The mount and a focuser through the ASCOM stand-ins (stubs/Ascom.vb): the Telescope stand-in
' drives the process's one MountModel, which the TCP mount stand-in also serves, so each test
' connects, checks, then disconnects and puts the port list back on "Network".

Imports PrinoLia.My

Public Class AscomTests

    Private Shared ReadOnly Mount As MountModel = MountModel.Instance

    ''' <summary>Selects "ASCOM" in the port list, clicks Choose and Connect.</summary>
    Private Shared Sub ConnectAscom()
        Run(Sub()
                Dim f = App.Form1
                Ctl(Of ToolStripComboBox)(f, "ToolStripComboBoxCom").SelectedItem = "ASCOM"
                Ctl(Of Button)(f, "ButtonChoose").PerformClick()
                f.ButtonConnect.PerformClick()
            End Sub)
        Assert.True(Run(Function() App.Form1.IsConnected), "ASCOM mount did not connect")
    End Sub

    Private Shared Sub DisconnectAscom()
        Run(Sub()
                Dim f = App.Form1
                If f.IsConnected Then f.ButtonConnect.PerformClick()
                Ctl(Of ToolStripComboBox)(f, "ToolStripComboBoxCom").SelectedItem = "Network"
            End Sub)
    End Sub

    ''' <summary>Angle between the mount's position and an RA (hours) / Dec, in degrees.</summary>
    Private Shared Function Off(ra As Double, dec As Double) As Double
        Dim dRa As Double = Math.Abs(Mount.Ra - ra) * 15
        dRa = Math.Min(dRa, 360 - dRa) * Math.Cos(dec * Math.PI / 180)
        Return Math.Max(dRa, Math.Abs(Mount.Dec - dec))
    End Function

    <Fact>
    Public Sub ChooseConnectAndDisconnectTheAscomMount()
        Try
            Run(Sub()
                    Dim f = App.Form1
                    MySettings.Default.DriverId = ""
                    Ctl(Of ToolStripComboBox)(f, "ToolStripComboBoxCom").SelectedItem = "ASCOM"
                    Assert.True(Ctl(Of Button)(f, "ButtonChoose").Visible)
                    Ctl(Of Button)(f, "ButtonChoose").PerformClick()
                    Assert.Equal("ASCOM.Simulator.Telescope", MySettings.Default.DriverId)
                    f.ButtonConnect.PerformClick()
                    Assert.True(f.IsConnected)
                    Assert.Equal("Disconnect", f.ButtonConnect.Text)
                    ' What the mount's text protocol alone offers stays off under ASCOM.
                    Assert.False(Ctl(Of ToolStripMenuItem)(f, "MeridianOffsetButton").Enabled)
                    Assert.False(Ctl(Of ToolStripMenuItem)(f, "GTOCP3TrackingRateButton").Enabled)
                    Assert.False(PrinoLia.My.MyProject.Forms.Form_ControlP.ButtonDateTime.Enabled)
                    ' Choose while connected only shows the driver in use.
                    Ctl(Of Button)(f, "ButtonChoose").PerformClick()
                    Assert.Equal("ASCOM.Simulator.Telescope", f.StatusLabel.Text)
                    f.ButtonConnect.PerformClick()
                    Assert.False(f.IsConnected)
                    Assert.Equal("Connect", f.ButtonConnect.Text)
                    Assert.True(Ctl(Of ToolStripMenuItem)(f, "MeridianOffsetButton").Enabled)
                End Sub)
        Finally
            DisconnectAscom()
        End Try
    End Sub

    <Fact>
    Public Sub MovesAtTheChosenRateStopAndTracking()
        ConnectAscom()
        Try
            ' Timed N for 1 s at 12x the 15"/s rate: Dec grows by 180".
            Dim dec0 As Double = Mount.Dec
            Run(Sub()
                    Dim f = App.Form1
                    Press(f.LabelSlewRate12)
                    f.CheckBoxSlewTime.Checked = True
                    f.NumericUpDownSlew.Value = 1000
                    f.ButtonN.PerformClick()
                End Sub)
            Threading.Thread.Sleep(1600)
            Assert.InRange((Mount.Dec - dec0) * 3600, 170, 200)
            ' Held W at 64x, then Stop: RA shrinks and both axes stand still.
            Dim ra0 As Double = Mount.Ra
            Run(Sub()
                    Dim f = App.Form1
                    Press(f.LabelSlewRate64)
                    f.CheckBoxSlewTime.Checked = False
                    Hold(f.ButtonW, True)
                End Sub)
            Threading.Thread.Sleep(500)
            Assert.Equal(-64 * 15 / 3600.0, Mount.AxisRate(0), 6)
            Run(Sub() App.Form1.ButtonSlewStop.PerformClick())
            Assert.Equal(0, Mount.AxisRate(0))
            Assert.InRange((ra0 - Mount.Ra) * 15 * 3600, 64 * 15 * 0.4, 64 * 15 * 1.0)
            Run(Sub() Hold(App.Form1.ButtonW, False))
            ' Tracking off, then sidereal again.
            Run(Sub() App.Form1.RadioButtonStop.PerformClick())
            Assert.Equal(9, Mount.TrackCode)
            Run(Sub() App.Form1.RadioButtonSideral.PerformClick())
            Assert.Equal(2, Mount.TrackCode)
        Finally
            DisconnectAscom()
        End Try
    End Sub

    ''' <summary>A user's click on a label.</summary>
    Private Shared Sub Press(c As Control)
        c.GetType().GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(c, {EventArgs.Empty})
    End Sub

    ''' <summary>Mouse button down (or up) on a button, as a held press.</summary>
    Private Shared Sub Hold(c As Control, down As Boolean)
        c.GetType().GetMethod(If(down, "OnMouseDown", "OnMouseUp"), Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(c, {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
    End Sub

End Class
