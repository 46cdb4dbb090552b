' Settings and Control tab 2: the relay power box (stand-in PowerBoxServer on <net>.1:30704).

Public Class PowerBoxTests
    Inherits FromStart

    ''' <summary>The colour in the middle of a relay light.</summary>
    Friend Shared Function Light(box As PictureBox) As Color
        ' Samples the pixel at (8, 8), which this helper treats as the middle of the light. The
        ' cast expects the PictureBox to hold a Bitmap, so an empty or non-bitmap image throws
        ' here.
        Dim c = CType(box.Image, Bitmap).GetPixel(8, 8)
        ' Rebuilds the colour from R, G and B alone, so alpha is 255 and the colour has no
        ' known-colour name. That lets Assert.Equal match plain values such as Color.FromArgb(0,
        ' 128, 0).
        Return Color.FromArgb(c.R, c.G, c.B)
    End Function

    <Fact>
    Public Sub ConnectSetRelaysShowsTheBoxRepliesAndDisconnect()
        Run(Sub()
                Dim p = PrinoLia.My.MyProject.Forms.Form_ControlP
                p.Show()
                p.TabControlP.SelectedIndex = 2
                ' All three relays start unchecked, so the first Set Relays sends a known state:
                ' relay 1 off, which reads red (255, 0, 0).
                p.CheckBoxR1.Checked = False
                p.CheckBoxR2.Checked = False
                p.CheckBoxR3.Checked = False
                p.ButtonPower.PerformClick()
                Assert.Equal("Connected", p.TextBoxPwrBox.Text)
                Assert.Equal("Disconnect XPort Power Box", p.ButtonPower.Text)
                Assert.True(App.Form1.PwrBoxConnected)
                p.ButtonSetRelays.PerformClick()
                Assert.Equal(Color.FromArgb(255, 0, 0), Light(p.PictureBoxR1))

                ' Relays 1 and 3 go on while 2 stays off. With this mixed pattern, green (0, 128,
                ' 0) for on and red for off are checked relay by relay.
                p.CheckBoxR1.Checked = True
                p.CheckBoxR3.Checked = True
                p.ButtonSetRelays.PerformClick()
                Assert.Equal(Color.FromArgb(0, 128, 0), Light(p.PictureBoxR1))
                Assert.Equal(Color.FromArgb(255, 0, 0), Light(p.PictureBoxR2))
                Assert.Equal(Color.FromArgb(0, 128, 0), Light(p.PictureBoxR3))

                p.TextBoxR2Name.Text = "Camera"
                ' The name takes effect through a click on the label, not the text box. The
                ' confirmation then appears in TextBoxDurPwrOff.
                Click(p.LabelUpdateR2Name)
                Assert.Equal("Camera", App.Form1.PwrRelay2Name)
                Assert.Equal("Power relay #2 name updated", p.TextBoxDurPwrOff.Text)

                p.ButtonPower.PerformClick()
                Assert.Equal("Disconnected", p.TextBoxPwrBox.Text)
                Assert.False(p.ButtonSetRelays.Enabled)
                ' With the box disconnected, the light reads black (0, 0, 0) rather than red or
                ' green. Set Relays is disabled too.
                Assert.Equal(Color.FromArgb(0, 0, 0), Light(p.PictureBoxR1))
                Assert.False(App.Form1.PwrBoxConnected)

                ' Reconnecting reads the relay states the box kept.
                p.ButtonPower.PerformClick()
                ' Relay 3 was last set on, so it reads green again straight after reconnecting,
                ' without Set Relays being pressed.
                Assert.Equal(Color.FromArgb(0, 128, 0), Light(p.PictureBoxR3))
                ' The last click disconnects again, so the box is left unconnected for later
                ' tests.
                p.ButtonPower.PerformClick()
            End Sub)
    End Sub

    <Fact>
    Public Sub AWrongAddressReportsAndStaysDisconnected()
        Run(Sub()
                Dim p = PrinoLia.My.MyProject.Forms.Form_ControlP
                p.Show()
                p.TabControlP.SelectedIndex = 2
                Dim address = p.TextBoxXportIPaddress.Text
                ' An address that cannot be parsed makes the connect fail. The old text goes back
                ' before the asserts, so a failed assert does not leave the bad address for other
                ' tests.
                p.TextBoxXportIPaddress.Text = "not an address"
                p.ButtonPower.PerformClick()
                p.TextBoxXportIPaddress.Text = address
                Assert.Equal("Error connecting, see log", p.TextBoxPwrBox.Text)
                Assert.False(App.Form1.PwrBoxConnected)
            End Sub)
    End Sub

    <Fact>
    Public Sub SaveSettingsKeepsEachRelayChoice()
        Run(Sub()
                Dim p = PrinoLia.My.MyProject.Forms.Form_ControlP
                ' The form is not shown here. Only the checkbox states feed SaveSettings.
                p.CheckBoxR1.Checked = False
                p.CheckBoxR2.Checked = False
                p.CheckBoxR3.Checked = True
                App.Form1.SaveSettings()
                ' Reload drops the in-memory values and rereads the stored settings, so the
                ' asserts check what was actually written.
                PrinoLia.My.Settings.Reload()
                Assert.False(PrinoLia.My.Settings.PwrRelay2)
                Assert.True(PrinoLia.My.Settings.PwrRelay3)
            End Sub)
    End Sub

End Class
