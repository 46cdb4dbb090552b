' J2000 <-> now through JDadjust (src/JDadjust.vb) from the three places that use it, checked
' against the IAU 1976 precession worked out here independently.

Imports System.Globalization
Imports System.Text.RegularExpressions

Public Class J2000Tests
    Inherits FromStart

    ''' <summary>
    ''' J2000 RA (hours) and Dec (degrees) precessed to the Julian date jd with the IAU 1976 angles
    ''' zeta, z, theta (Meeus, Astronomical Algorithms, 21.2-21.4). Checked by hand against Meeus's
    ''' example 21.b (theta Persei to 2028 Nov 13.19, less its proper motion).
    ''' </summary>
    Private Shared Sub Precess(ra0 As Double, dec0 As Double, jd As Double, ByRef ra As Double, ByRef dec As Double)
        Dim t As Double = (jd - 2451545.0) / 36525
        Dim sec As Double = Math.PI / 180 / 3600
        Dim zeta As Double = (2306.2181 * t + 0.30188 * t * t + 0.017998 * t * t * t) * sec
        Dim z As Double = (2306.2181 * t + 1.09468 * t * t + 0.018203 * t * t * t) * sec
        Dim theta As Double = (2004.3109 * t - 0.42665 * t * t - 0.041833 * t * t * t) * sec
        Dim a0 As Double = ra0 * 15 * Math.PI / 180, d0 As Double = dec0 * Math.PI / 180
        Dim a As Double = Math.Cos(d0) * Math.Sin(a0 + zeta)
        Dim b As Double = Math.Cos(theta) * Math.Cos(d0) * Math.Cos(a0 + zeta) - Math.Sin(theta) * Math.Sin(d0)
        Dim c As Double = Math.Sin(theta) * Math.Cos(d0) * Math.Cos(a0 + zeta) + Math.Cos(theta) * Math.Sin(d0)
        ra = ((Math.Atan2(a, b) + z) * 180 / Math.PI / 15 + 24) Mod 24
        dec = Math.Asin(c) * 180 / Math.PI
    End Sub

    ''' <summary>The date JDadjust converts to: the local calendar day at 0h.</summary>
    Private Shared ReadOnly Property Today As Double
        Get
            Return Date.Today.ToOADate() + 2415018.5
        End Get
    End Property

    ''' <summary>"HH:MM:SS.S" or "sDD*MM:SS" (any separators) as hours or degrees.</summary>
    Private Shared Function Sexa(text As String) As Double
        Dim p = Regex.Match(text, "([+-]?)(\d+)\D(\d+)\D(\d+(\.\d+)?)").Groups
        Return If(p(1).Value = "-", -1, 1) * (CInt(p(2).Value) + CInt(p(3).Value) / 60 + Double.Parse(p(4).Value, CultureInfo.InvariantCulture) / 3600)
    End Function

    ''' <summary>RA within raSec seconds of time and Dec within decArc arcseconds.</summary>
    Private Shared Sub Near(ra As Double, dec As Double, raText As String, decText As String, raSec As Double, decArc As Double)
        Assert.True(Math.Abs(Sexa(raText) - ra) * 3600 <= raSec, $"RA {raText}, expected {ra}")
        Assert.True(Math.Abs(Sexa(decText) - dec) * 3600 <= decArc, $"Dec {decText}, expected {dec}")
    End Sub

    ' M42, J2000: 05h35m17.3s -05°23'28".
    Private Const Ra2000 As Double = 5 + 35 / 60 + 17.3 / 3600
    Private Const Dec2000 As Double = -(5 + 23 / 60 + 28 / 3600)

    <Fact>
    Public Sub SettingsTestToAndFromJ2000()
        Dim ra, dec As Double
        Precess(Ra2000, Dec2000, Today, ra, dec)
        Run(Sub()
                Dim c = PrinoLia.My.MyProject.Forms.Form_ControlP
                c.Show()
                c.TabControlP.SelectedIndex = 5
                c.TextBoxTestRA.Text = "0535173"
                c.TextBoxTestDEC.Text = "-052328"
                ' The designer hides the test boxes and button (Visible = False), so this clicks
                ' the hidden button as PerformClick would a shown one.
                c.ButtonTestToJ2000.GetType().GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(c.ButtonTestToJ2000, {EventArgs.Empty})
                ' Tens of seconds of RA from 2000 to now, to within the shown tenth of a second.
                Near(ra, dec, c.TextBoxRANow.Text, c.TextBoxDECNow.Text, 0.15, 1.5)
                Near(Ra2000, Dec2000, c.TextBoxRAJ2000.Text, c.TextBoxDECJ2000.Text, 0.1, 1)
                c.Hide()
            End Sub)
    End Sub

    <Fact>
    Public Sub SaveRestoreAddsAJ2000EntryAsNow()
        Dim ra, dec As Double
        Precess(Ra2000, Dec2000, Today, ra, dec)
        Run(Sub()
                Dim s = PrinoLia.My.MyProject.Forms.Form_Save_Restore
                s.Show()
                s.TextBoxRA.Text = "0535173"
                s.TextBoxDEC.Text = "-052328"
                s.TextBoxName.Text = "M42"
                s.CheckBoxJD.Checked = True
                Dim n As Integer = s.ListBoxSR.Items.Count
                s.ButtonAdd.PerformClick()
                Dim entry() As String = s.ListBoxSR.Items(n).ToString().Split(" "c)
                Near(ra, dec, entry(0), entry(1), 0.15, 1.5)
                Assert.Equal({"M42", "J" & Date.Today.Year}, entry.Skip(2))
                s.ListBoxSR.Items.RemoveAt(n)
                s.CheckBoxJD.Checked = False
                s.Hide()
            End Sub)
    End Sub

    ''' <summary>Another program on COM port 2 speaks J2000; the mount (ASCOM) works in today's
    ''' coordinates: its goto target is set converted, and its position read back converted.</summary>
    <Fact>
    Public Sub ComPort2BridgeInJ2000Mode()
        Dim dir As String = Environment.CurrentDirectory
        Dim pair = Process.Start("socat", $"pty,link={dir}/COM33,raw,echo=0 pty,link={dir}/COM43,raw,echo=0")
        Dim client As New IO.Ports.SerialPort("COM43") With {.ReadTimeout = 5000}
        AscomTests.ConnectAscom()
        Try
            Dim until = Date.Now.AddSeconds(5)
            While Not IO.File.Exists(IO.Path.Combine(dir, "COM43")) And Date.Now < until
                Threading.Thread.Sleep(50)
            End While
            client.Open()
            Run(Sub()
                    Dim f = App.Form1
                    Ctl(Of ComboBox)(f, "ComboBoxCom2").SelectedItem = "COM33"
                    Ctl(Of Button)(f, "ButtonConnect2").PerformClick()
                    Ctl(Of ToolStripMenuItem)(f, "ToolStripMenuItemRDadjust").PerformClick()
                    Assert.Equal("Disconnect 2", Ctl(Of Button)(f, "ButtonConnect2").Text)
                End Sub)
            client.Write(":Sr 05:35:17.3#:Sd -05*23:28#")
            Assert.Equal("11", Read(client, 2))
            Dim ra, dec As Double
            Precess(Ra2000, Dec2000, Today, ra, dec)
            Dim m = MountModel.Instance
            Assert.InRange(Math.Abs(m.TargetRa - ra) * 3600, 0, 0.15)
            Assert.InRange(Math.Abs(m.TargetDec - dec) * 3600, 0, 1.5)
            ' The mount's position, read as J2000, precesses back to where the mount is.
            client.Write(":GR#:GD#")
            Dim reply() As String = (Read(client, 11) & Read(client, 10)).Split("#"c)
            Precess(Sexa(reply(0)), Sexa(reply(1)), Today, ra, dec)
            Assert.InRange(Math.Abs(m.Ra - ra) * 3600, 0, 0.2)
            Assert.InRange(Math.Abs(m.Dec - dec) * 3600, 0, 2)
        Finally
            Run(Sub()
                    Dim f = App.Form1
                    Ctl(Of ToolStripMenuItem)(f, "ToolStripMenuItemRDadjust").Checked = False
                    If Ctl(Of Button)(f, "ButtonConnect2").Text = "Disconnect 2" Then Ctl(Of Button)(f, "ButtonConnect2").PerformClick()
                End Sub)
            client.Close()
            pair.Kill()
        End Try
    End Sub

    Private Shared Function Read(port As IO.Ports.SerialPort, count As Integer) As String
        Dim text As String = ""
        While text.Length < count
            text &= ChrW(port.ReadChar())
        End While
        Return text
    End Function

End Class
