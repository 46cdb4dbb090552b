''' <summary>What several test classes share: the mount link through
''' the main window and the simulated sky.</summary>
Friend Module SettingsJobsSupport

    ''' <summary>Connects the main window to the stand-in mount ("Network"), as a user would.</summary>
    Sub ConnectMount()
        Run(Sub()
                Dim f = App.Form1
                Dim ports = Ctl(Of ToolStripComboBox)(f, "ToolStripComboBoxCom")
                ports.SelectedIndex = ports.Items.IndexOf("Network")
                If Not f.SocketIsOpen Then Ctl(Of Button)(f, "ButtonConnect").PerformClick()
                Assert.True(f.SocketIsOpen)
            End Sub)
    End Sub

    Sub DisconnectMount()
        Run(Sub()
                If App.Form1.SocketIsOpen Then Ctl(Of Button)(App.Form1, "ButtonConnect").PerformClick()
            End Sub)
    End Sub

    ''' <summary>Puts the simulated mount back where it starts: tracking, one hour east of the
    ''' meridian at Dec +30, no meridian delay.</summary>
    Sub ResetSky()
        Dim m = MountModel.Instance
        m.StopAll()
        m.Focus(0)
        m.TrackCode = 2
        m.MeridianDelay = 0
        m.TargetRa = (m.Lst + 1) Mod 24
        m.TargetDec = 30
        m.SyncToTarget()
    End Sub

    ''' <summary>Places the simulated mount at an altitude and azimuth.</summary>
    Sub PointAt(alt As Double, az As Double)
        Dim m = MountModel.Instance
        Dim ha, dec As Double
        MountModel.AltAzToHaDec(alt, az, m.Latitude, ha, dec)
        m.TargetRa = MountModel.Norm360(m.Lst * 15 - ha) / 15
        m.TargetDec = dec
        m.SyncToTarget()
    End Sub

End Module
