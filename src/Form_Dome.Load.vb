' Sets up the dome window when it loads, chooses the UDP network used to locate the dome
' controller, and handles closing, hiding and the get-azimuth button. The load handler sizes and
' places the form, fills the image lists and applies the saved network choice and DSR port
' setting. SetUDPnetwork writes the shared network and port fields and stores the choice back in
' DomeTest. CloseDome saves the size into Form1, and the load handler reads it from there next
' time.
Imports System.Threading
Imports System.IO.Ports
Imports System.Net.Sockets
Imports System.ComponentModel

Partial Public Class Form_Dome
    Inherits System.Windows.Forms.Form

    Private WithEvents UDPWorker As BackgroundWorker

    ' Set window class style: double clicks and no close box -------------------------------------------------------
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' Assigning replaces any class style bits the base supplied rather than adding to
            ' them.
            cp.ClassStyle = &H208
            Return cp
        End Get
    End Property

    'Form Load ------------------------------------------------------------------------------------------
    Private Sub Form_Dome_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' check if form is visible in desktop
        Dim loc As Point = Me.Location
        ' If either coordinate is negative the window goes to the screen origin so it can't open
        ' off the desktop.
        If loc.X < 0 Or Me.Location.Y < 0 Then Me.Location = New Point(0, 0)

        ' A saved size under 200 is ignored and the designer size is kept; for example, DomeH =
        ' 150 leaves the height unchanged.
        If Form1.DomeH >= 200 Then Me.Height = Form1.DomeH
        If Form1.DomeW >= 200 Then Me.Width = Form1.DomeW

        ' The flag stays raised for the whole setup, because no step below exits early before it
        ' is cleared.
        FormLoading = True

        Talker.Rate = CInt(Form_ControlP.ComboBoxSpeakRate.SelectedItem)
        LabelDsr.Text = ""

        ' ---------------------------------Dome Controls Tab------------------------------------------------------
        TBmoveAz = LabelTmove.Text + " = " ' Set size of move dome to taskbar
        LabelTmove.Text = TBmoveAz + CType(TrackBarDome.Value, String)

        ' With no remote address stored, the connect button keeps its designer state.
        If RemoteIP <> "" Then
            LabelRemoteIP.Text = RemoteIP
            ButtonDomeConnect.Enabled = True
        End If

        ImageList1.Images.Add(My.Resources.Dome2)                        'setup image and show it
        DomeImage = ImageList1.Images(0)
        PictureBoxDome.Refresh()

        ImageList2.Images.Add(My.Resources.Ind1)                        'setup image and show it
        ImageList2.Images.Add(My.Resources.Ind2)                        'setup image and show it
        ImageList2.Images.Add(My.Resources.Ind3)                        'setup image and show it
        ImageList2.Images.Add(My.Resources.Ind4)                        'setup image and show it
        PictureBoxInd.Visible = False

        CtlType = TabControl1.SelectedIndex
        ' Passing DomeTest reapplies the last network choice, which SetUDPnetwork writes back
        ' unchanged.
        SetUDPnetwork(DomeTest)
        ConnectDSRport.Checked = My.Settings.TrackingDSR
        GetDSRcheckState()
        If ConnectDSRport.Checked Then
            UpdateStatusLine("Monitoring DSR port, " + SerialPort3.PortName, Color.Black)
            Dim Dsr As String = "False"
            If SerialPort3.DsrHolding Then Dsr = "True"
            UpdateStatusLine("DSR switch set to " + Dsr, Color.Black)
        End If

        EWswCP3MeridianDelay = ButtonEWSwitchDoesCP3MeridianDelay.Checked
        Form1.EWswitchCP3MeridianDelay = ButtonEWSwitchDoesCP3MeridianDelay.Checked

        ' A window that runs past the right edge is pulled back with a 100 pixel margin; for a
        ' width of 800, a screen of 1920 and a left of 1500, the new left is 1020.
        If (Me.Left + Me.Width > Form1.ScreenWidth) Then
            Me.Left = Form1.ScreenWidth - Me.Width - 100
        End If
        If (Me.Top + Me.Height > Form1.ScreenHeight) Then
            Me.Top = Form1.ScreenHeight - Me.Height - 100
        End If

        FormLoading = False
    End Sub

    Private Sub Form_Dome_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Only a client marked open is closed, and the flag is reset with it.
        If SocketIsOpen Then
            tcpClient.Close()
            SocketIsOpen = False
        End If
    End Sub
    '-----------------------------------------------------------------------------------------------------------------------
    ' Set UDP listen port and send port network
    ' net = 1 -> 127.0.0.255, local ports
    ' net = 3 -> Drop down text box
    ' net = 4 -> 255.255.255.255, local ports
    ' other   -> 255.255.255.255
    Private Sub SetUDPnetwork(ByVal net As Integer)
        ' Both ports default to the remote port, and only cases 1 and 4 switch them to the local
        ' pair.
        UDPlistenPort = UDPremote
        UDPsendPort = UDPremote
        ' All three menu items are cleared first so the chosen case leaves at most one checked,
        ' and none for other values.
        UseLocalhostToLocateDomeControllerEmulatorToolStripMenuItem.Checked = False
        UseNetworkMaskBelowToLocateDomeControllerToolStripMenuItem.Checked = False
        UseRemoteNetworkToLocateDomeControllerEmulatorToolStripMenuItem.Checked = False

        Select Case net
            Case 1
                UseLocalhostToLocateDomeControllerEmulatorToolStripMenuItem.Checked = True
                UDPnetwork = "127.0.0.255"
                UDPlistenPort = UDPlocalReceive
                UDPsendPort = UDPlocalSend

            Case 3
                UseNetworkMaskBelowToLocateDomeControllerToolStripMenuItem.Checked = True
                UDPnetwork = ToolStripTextBoxMask.Text

            Case 4
                UseRemoteNetworkToLocateDomeControllerEmulatorToolStripMenuItem.Checked = True
                UDPnetwork = "255.255.255.255"
                UDPlistenPort = UDPlocalReceive
                UDPsendPort = UDPlocalSend

            Case Else
                UDPnetwork = "255.255.255.255"
        End Select

        LabelNet.Text = UDPnetwork
        UpdateStatusLine("NCO locate network set to " + UDPnetwork, Color.Black)
        DomeTest = net

    End Sub

    ' Close Dome Form
    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        CloseDome()
    End Sub

    Public Sub CloseDome()
        ' The size is saved only when the form isn't shrunk, so a reduced size is never restored.
        If Not FormIsShrunk Then
            Form1.DomeH = Me.Height
            Form1.DomeW = Me.Width
        End If
        ' Hiding keeps the form instance and its state and doesn't raise FormClosing.
        Me.Hide()
    End Sub

    Private Sub ButtonGetAz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGetAz.Click
        ' Nothing happens unless Form1 has a serial, socket or other connection open.
        If Not Form1.SerialPort1.IsOpen And Not Form1.SocketIsOpen And Not Form1.IsConnected Then Exit Sub
        StatusLabel.Text = ""
        GetMountAZ()
        ' Sync needs a dome link, either this form's serial port or its socket.
        If SerialPort2.IsOpen Or SocketIsOpen Then
            ButtonDomeSync.Enabled = True
        Else
            ButtonDomeSync.Enabled = False
        End If
    End Sub

End Class
