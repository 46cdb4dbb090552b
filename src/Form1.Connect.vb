Option Explicit On
Imports System.Threading
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Speech
Imports System.Speech.Synthesis
Imports ASCOM.DriverAccess
Imports ASCOM.Utilities
Imports ASCOM.Astrometry.AstroUtils
Imports ASCOM
Imports Microsoft.Win32
Imports System.Management

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Network TCP

    'Test RA DEC

    'Local Set ONLY global vars on connect to mount


    'Low level serial port


    'ASCOM declarations

    ''' <summary>
    ''' Monitor auto dome if not already connected via ASCOM,
    ''' used with automatic control when COM port check box is checked, see auto dome timer
    ''' </summary>
    Sub AutoDomeTrack() 'Because dome may not be connected, external auto dome may be using ASCOM
        Dim MsgSpeak As String = ""
        Dim MsgSpeak2 As String = ""
        Dim StatusColor As Color = Color.Black
        ' Startup runs only when the mount serial port, the socket, the dome serial port and ASCOM
        ' are all disconnected. Otherwise only the closing announcements below run.
        If Not SerialPort1.IsOpen And
        Not SocketIsOpen And
        Not Form_Dome.SerialPort2.IsOpen And
        Not IsConnected Then 'Startup automatic ASCOM dome control 

            MsgSpeak = "Automatic dome tracking initializing"
            UpdateStatusLine(MsgSpeak, StatusColor)
            DomeToolStripMenuItem.PerformClick()
            ' This uses SpeakAsync so the connect clicks below run while the message is spoken.
            ' The final messages use Speak, which blocks until finished.
            Talker.SpeakAsync(MsgSpeak)

            ' Connects using whatever is currently selected in ToolStripComboBoxCom.
            ButtonConnect.PerformClick() 'Connect to mount

            ' Port 2 is connected only if the mount connect succeeded, the same rule
            ' ButtonConnect2_Click enforces.
            If SerialPort1.IsOpen Or
            SocketIsOpen Or
            IsConnected Then
                ButtonConnect2.PerformClick() 'Connect to dome COM port
            End If

            GetScopePos.GetScopeAzEl() 'Get AP_AZ mount azimuth

            ' An empty AP_AZ is the only signal that no azimuth was read.
            If AP_AZ <> "" Then 'Made a connection, set dome azimuth
                ' Tab index 1 selects the AGF dome and index 0 the NCO dome. Any other index,
                ' including -1, is reported as not set.
                Select Case Form_Dome.TabControl1.SelectedIndex
                    Case 1 ' AGF dome

                        Form_Dome.ButtonAGFconnect.PerformClick()
                        If My.Settings.AGFemulator Then Form_Dome.AGFdomeEmulatorMode.PerformClick()

                        ' An empty DomeResponse is taken as no reply. The connect buttons toggle,
                        ' so clicking them again disconnects the mount and the dome.
                        If Form_Dome.DomeResponse = "" Then 'did not connect
                            ButtonConnect.PerformClick() 'Disconnect WELTEDEX
                            If Form_Dome.SerialPort2.IsOpen Then Form_Dome.ButtonAGFconnect.PerformClick() 'Disconnect dome
                            MsgSpeak = Form_Dome.StatusLabel.Text
                            Exit Select
                        End If

                        Form_Dome.ButtonDC.PerformClick()
                        MsgSpeak = "Automatic dome tracking has started"
                        ' When the DSR port is connected, tracking is not switched on here. Only
                        ' the spoken message depends on the DSR line state.
                        If Form_Dome.ConnectDSRport.Checked = False Then
                            Form_Dome.CheckBoxTrack.Checked = True
                        Else
                            If Form_Dome.SerialPort3.DsrHolding = False Then
                                MsgSpeak2 = "DSR switch has control, dome tracking disabled"
                            Else
                                MsgSpeak2 = "DSR switch has control"
                            End If
                        End If
                        Exit Select
                    Case 0 'COM port Dome NCO

                        Form_Dome.ButtonDomeConnect.PerformClick()

                        If Form_Dome.DomeResponse = "" Then 'did not connect
                            ButtonConnect.PerformClick() 'Disconnect WELTEDEX
                            If Form_Dome.SocketIsOpen Then Form_Dome.ButtonDomeConnect.PerformClick() 'Disconnect dome
                            StatusColor = Color.DarkRed
                            MsgSpeak = "Dome NCO controller no response"
                            Exit Select
                        End If

                        Form_Dome.ButtonDC.PerformClick()
                        Form_Dome.ButtonSetCalcAGF.PerformClick()
                        Form_Dome.CheckBoxTrack.Checked = True
                        MsgSpeak = "Automatic dome tracking has started"
                        Exit Select
                    Case Else 'No dome type selected
                        StatusColor = Color.DarkRed
                        MsgSpeak = "Dome controller type not set"
                        Exit Select
                End Select
            Else 'Failed to get azimuth from WELTEDEX 
                StatusColor = Color.DarkRed
                MsgSpeak = "Did not get azimuth from mount, aborted"
                ' Disconnects the mount only if something actually opened. Another click on a
                ' closed connection would connect it instead.
                If SerialPort1.IsOpen Or
                SocketIsOpen Or
                IsConnected Then
                    ButtonConnect.PerformClick() 'Disconnect WELTEDEX
                End If
            End If

        End If 'Startup auto control

        If MsgSpeak <> "" Then
            UpdateStatusLine(MsgSpeak, StatusColor)
            Talker.Speak(MsgSpeak)
        End If

        If MsgSpeak2 <> "" Then
            Talker.Speak(MsgSpeak2)
        End If
        ' This compares the text numerically, so "0.00" also counts as zero. The check runs even
        ' when startup was skipped.
        Dim DomeRate As Double
        If Double.TryParse(Form_Dome.MaskedTextBoxDegSec.Text, DomeRate) AndAlso DomeRate = 0 And Form_Dome.TabControl1.SelectedIndex = 1 Then Talker.Speak("Warning, dome rate is set to zero.")

        'Notice of meridian offset, need to use after CP3 connection is made
        If CP3 And MeridianOffset <> "00:00:00.0#" And Form_ControlP.CheckBoxSetMOonConnect.Checked Then Talker.Speak("Meridian offset has been set.")

        KeyControl.Focus() 'Focus back to key control

    End Sub

    Private Sub BuildSerialPortComboBox()

        ToolStripComboBoxCom.Items.Clear() 'Add all possible COM ports and Network
        ComboBoxCom2.Items.Clear()
        Form_Dome.ComboBoxAGF.Items.Clear()
        Form_Dome.ComboboxAGFdsrCom.Items.Clear()
        Form_Dome.ComboBoxAGFdebugCom.Items.Clear()
        Form_FocusAGF.ToolStripComboBoxCom.Items.Clear()
        Form_FocusML.ToolStripComboBoxCom.Items.Clear()

        GetComPorts() 'WELTEDEX COM port list

        For COM As Integer = 0 To SerialPortNameList.Count - 1 'Add com ports to control, dome, monitor lists
            ToolStripComboBoxCom.Items.Add(SerialPortNameList(COM)) 'Name + port
            ComboBoxCom2.Items.Add(SerialPortNameList(COM))
            Form_Dome.ComboBoxAGF.Items.Add(SerialPortNameList(COM))
            Form_Dome.ComboboxAGFdsrCom.Items.Add(SerialPortNameList(COM))
            Form_Dome.ComboBoxAGFdebugCom.Items.Add(SerialPortNameList(COM))
            Form_FocusAGF.ToolStripComboBoxCom.Items.Add(SerialPortNameList(COM))
            Form_FocusML.ToolStripComboBoxCom.Items.Add(SerialPortNameList(COM))
        Next

        ' Only the main list offers "Network" and "ASCOM". The secondary lists end with "None",
        ' which COMport2Connect skips because it does not start with "C".
        ToolStripComboBoxCom.Items.Add("Network") 'Items that get added to the end of the combobox list
        ToolStripComboBoxCom.Items.Add("ASCOM")
        ComboBoxCom2.Items.Add("None")
        Form_Dome.ComboBoxAGF.Items.Add("Network")
        Form_Dome.ComboboxAGFdsrCom.Items.Add("None")
        Form_Dome.ComboBoxAGFdebugCom.Items.Add("None")
        Form_FocusAGF.ToolStripComboBoxCom.Items.Add("None")
        Form_FocusML.ToolStripComboBoxCom.Items.Add("None")

        ' COM1–COM255 are listed after the detected ports so that a port WMI did not report can
        ' still be chosen. Detected ports then appear twice, once with the device name and once
        ' bare.
        For com As Integer = 1 To 255 'Add default com ports to control, dome, monitor lists
            ToolStripComboBoxCom.Items.Add("COM" & com) 'Name + port
            ComboBoxCom2.Items.Add("COM" & com)
            Form_Dome.ComboBoxAGF.Items.Add("COM" & com)
            Form_Dome.ComboboxAGFdsrCom.Items.Add("COM" & com)
            Form_Dome.ComboBoxAGFdebugCom.Items.Add("COM" & com)
            Form_FocusAGF.ToolStripComboBoxCom.Items.Add("COM" & com)
            Form_FocusML.ToolStripComboBoxCom.Items.Add("COM" & com)
        Next

        ToolStripComboBoxCom.DropDownWidth = GetLongestItemWidth(ToolStripComboBoxCom) 'Set combo box width to longest item
        ' Every list takes its width from the main list, which also holds "Network" and "ASCOM".
        ComboBoxCom2.DropDownWidth = GetLongestItemWidth(ToolStripComboBoxCom) 'ComboBoxCom2 uses same as ToolStripComboBoxCom
        Form_Dome.ComboBoxAGF.DropDownWidth = GetLongestItemWidth(ToolStripComboBoxCom)
        Form_Dome.ComboboxAGFdsrCom.DropDownWidth = GetLongestItemWidth(ToolStripComboBoxCom)
        Form_Dome.ComboBoxAGFdebugCom.DropDownWidth = GetLongestItemWidth(ToolStripComboBoxCom)
        Form_FocusAGF.ToolStripComboBoxCom.DropDownWidth = GetLongestItemWidth(ToolStripComboBoxCom)
        Form_FocusML.ToolStripComboBoxCom.DropDownWidth = GetLongestItemWidth(ToolStripComboBoxCom)

    End Sub

    Private Sub GetComPorts()
        Dim Index, Index2 As Integer
        Dim COMlist As ManagementObjectCollection
        Try
            Dim objWMIService As New ManagementObjectSearcher("root\CIMV2", "SELECT * FROM Win32_PnPEntity")
            COMlist = objWMIService.Get
            For Each COM As ManagementObject In COMlist
                Dim COMname As String = COM.GetPropertyValue("Name")
                ' InStr is 1-based, returns 0 when the text is absent, and matches
                ' case-sensitively.
                Index = InStr(COMname, "(COM", CompareMethod.Binary)

                ' Devices whose Status is not "OK" are excluded by forcing Index to 0.
                If COM.GetPropertyValue("Status") <> "OK" Then Index = 0

                If Index > 0 Then
                    Index2 = InStr(Index, COMname, ")", CompareMethod.Binary)
                    ' The port name is taken from between "(" and ")", and the device name from
                    ' before the space that precedes "(". For example, "USB Serial Port (COM3)"
                    ' gives Index 17 and Index2 22, so the entry is "COM3     USB Serial Port".
                    ' The port comes first so the Left(…, 6) parse in the connect handlers finds
                    ' it.
                    SerialPortNameList.Add(Mid(COMname, Index + 1, (Index2 - Index - 1)) & "     " & Mid(COMname, 1, Index - 2))
                End If
            Next
            ' This is a string sort, so "COM10 …" lands before "COM3 …".
            SerialPortNameList.Sort()
        Catch ex As Exception
            ' On a WMI failure, ports added before the error stay in the list and the message goes
            ' to the status line.
            StatusLabel.Text = ex.Message
        End Try
    End Sub

    Private Function GetLongestItemWidth(ByVal combo As ToolStripComboBox) As Integer
        Dim measureGraphics As Graphics = Graphics.FromImage(New Bitmap(1, 1))
        Dim itemWidth As Integer
        Dim longestWidth As Integer = 0
        For Each item As String In combo.Items
            itemWidth = measureGraphics.MeasureString(item, combo.Font).Width
            If itemWidth > longestWidth Then longestWidth = itemWidth
        Next
        ' The scrollbar width is added whenever the list exceeds MaxDropDownItems. With
        ' COM1–COM255 always added, this holds for every list built here.
        If combo.Items.Count > combo.MaxDropDownItems Then
            longestWidth += SystemInformation.VerticalScrollBarWidth
        End If
        Return longestWidth
    End Function

    'ASCOM
    Public ReadOnly Property IsConnected() As Boolean
        Get
            ' A driver that was never created counts as not connected. This lets the property be
            ' read before the first ASCOM connect.
            If driver Is Nothing Then Return False
            Return driver.Connected
        End Get
    End Property

    Private Sub ASCOM_Choose()

        ' The chooser opens on the saved driver id and returns an empty string on Cancel.
        DriverId = Telescope.Choose(My.Settings.DriverId)

        ' On Cancel the saved id is left unchanged.
        If DriverId <> "" Then 'Check for Cancel button then remember choice if OK
            My.Settings.DriverId = DriverId
            StatusLabel.Text = DriverId
        End If

    End Sub

    Private Sub ButtonChoose_Click(sender As Object, e As EventArgs) Handles ButtonChoose.Click

        If Not IsConnected Then
            ASCOM_Choose()
        Else
            ' The driver cannot be changed while connected; the label only shows the current id.
            StatusLabel.Text = My.Settings.DriverId 'Dont let me change if already connected
        End If

    End Sub

    Private Sub ButtonConnect_Click(sender As Object, e As EventArgs) Handles ButtonConnect.Click

        Dim ConnectItem As String
        ' Only the first six characters are kept and trimmed, so "COM3     USB Serial Port"
        ' becomes "COM3" and "COM12    Name" becomes "COM12". "Network" is cut to "Networ", which
        ' is why the network branch below compares against "Networ".
        ConnectItem = Trim(Strings.Left(ToolStripComboBoxCom.Items(ToolStripComboBoxCom.SelectedIndex), 6))

        If ConnectItem = "ASCOM" Then 'Using ASCOM

            If Not IsConnected Then 'Connect

                Try

                    StatusLabel.Text = "Opening " & My.Settings.DriverId
                    Application.DoEvents() 'Update immediatly status line
                    InData = "" 'Clear old serial character buffer area

                    APnetwork = False

                    driver = New Telescope(My.Settings.DriverId) 'Create a new driver driver and make connection
                    driver.Connected = True
                    AscomConnect = True
                    SetConnect()
                    ' These lines must follow SetConnect, because SetConnect enables
                    ' ButtonDateTime. For ASCOM they are switched off again.
                    Form_ControlP.ButtonDateTime.Enabled = False
                    MeridianOffsetButton.Enabled = False
                    GTOCP3TrackingRateButton.Enabled = False

                Catch ex As Exception
                    If Not AscomConnect AndAlso driver IsNot Nothing Then driver.Dispose() : driver = Nothing
                    UpdateStatusLine("Connect error: '" & ex.Message & "'", Color.DarkRed)
                End Try

            Else 'if/else is not connected

                ' The driver is set to Nothing after Dispose, so IsConnected returns False from
                ' then on.
                driver.Connected = False
                driver.Dispose()
                driver = Nothing
                AscomConnect = False
                StatusLabel.Text = "Disconnected " & My.Settings.DriverId
                SetDisconnect()
                Form_ControlP.ButtonDateTime.Enabled = True
                MeridianOffsetButton.Enabled = True
                GTOCP3TrackingRateButton.Enabled = True
            End If

        End If 'End ASCOM

        If ConnectItem = "Networ" Then  'Using Network

            If Not SocketIsOpen Then 'Make new network connection

                Me.Cursor = Cursors.WaitCursor 'Set hourglass cursor
                Try

                    TCPdataPort = APipPort
                    ' Port 23 is the only port that sets CP4ip.
                    If APipPort = 23 Then
                        CP4ip = True 'Connected with CP4 or higher
                    Else
                        CP4ip = False
                    End If

                    UpdateStatusLine("Connecting to mount via network, 30 second timeout", Color.Black)
                    UpdateStatusLine("IP=" & APipAddress & ", Port=" & TCPdataPort, Color.Black)

                    ' Lets the two status lines paint before Connect blocks the UI thread.
                    Application.DoEvents()
                    tcpClient = New System.Net.Sockets.TcpClient()
                    ' Parse accepts only a numeric address. A host name throws, and the outer
                    ' Catch reports it.
                    IPaddr = System.Net.IPAddress.Parse(APipAddress)
                    tcpClient.Connect(IPaddr, TCPdataPort)
                    networkStream = tcpClient.GetStream()

                    tcpClient.ReceiveTimeout = APipPurgeTimeout 'Change long timeout for 1st read

                    'First read or "purge" of the mount Read buffer returns faster with APconnect.cs server v2.0
                    'WELTEDEX holds onto former or current data in tcpClient.Receive buffer
                    Try
                        UpdateStatusLine("Purge WELTEDEX mount read buffer " & APipPurgeTimeout & "ms", Color.Black)
                        ' Read blocks until data arrives or the purge timeout expires. A timeout
                        ' or other error is swallowed, so an empty mount buffer does not fail the
                        ' connect.
                        NumBytesRead = networkStream.Read(MountRec, 0, MountRec.Length) 'Clear out read buffer
                        Resp = Encoding.ASCII.GetString(MountRec, 0, NumBytesRead)
                        UpdateStatusLine("Read buffer data = " & Resp, Color.Black)
                    Catch
                    End Try

                    tcpClient.ReceiveTimeout = ReadTimeout * 1000 'Change tcpClient timeout back
                    ' SocketIsOpen becomes True only after Connect and GetStream succeed. A failed
                    ' attempt leaves it False, so the next click tries to connect again.
                    SocketIsOpen = True 'Network is open
                    APnetwork = True
                    StatusLabel.Text = "Connected network"
                    SetConnect()

                Catch ex As Exception
                    If Not SocketIsOpen AndAlso tcpClient IsNot Nothing Then tcpClient.Close()
                    UpdateStatusLine("Connect network error: '" & ex.Message & "'", Color.DarkRed)
                End Try

            Else 'Network is open so close it
                tcpClient.Close()
                SocketIsOpen = False
                StatusLabel.Text = "Disconnected network"
                SetDisconnect()
            End If

        End If 'End Network connection

        ' The test uses the first three characters, so "ASCOM" (which starts with "ASC") is not
        ' taken as a COM port.
        If Mid(ConnectItem, 1, 3) = "COM" Then 'Using PC COM port

            If Not SerialPort1.IsOpen Then 'Connect
                Try

                    SerialPort1.PortName = ConnectItem
                    StatusLabel.Text = "Opening " & SerialPort1.PortName
                    Application.DoEvents() 'Update immediatly to status line
                    InData = "" 'Clear old serial character buffer area
                    SerialPort1.Open() 'Only open if not open
                    SerialPort1.DiscardInBuffer() 'Toss out first data from connect command

                    APnetwork = False
                    SetConnect()

                Catch ex As Exception
                    UpdateStatusLine("Connect error: '" & ex.Message & "'", Color.DarkRed)
                End Try

            Else 'Disconnect
                SerialPort1.Close()
                StatusLabel.Text = "Disconnected " & SerialPort1.PortName
                SetDisconnect()

            End If

        End If 'End COM port main connect

        ' While port 2 is open, COMport2Connect takes its close branch. Every click of the main
        ' connect button, whether connecting or disconnecting, therefore closes port 2.
        ' AutoDomeTrack reopens it with ButtonConnect2 after connecting the mount.
        If SerialPort2.IsOpen Then COMport2Connect()

        ' Dome tracking is unchecked on every connect or disconnect. AutoDomeTrack re-checks it
        ' only after this click has run.
        Form_Dome.CheckBoxTrack.Checked = False
        Me.Cursor = Cursors.Default ' Set hourglass cursor to normal

    End Sub

    Private Sub SetConnect()
        'Does both ASCOM and PC COM port

        ButtonConnect.Text = "Disconnect"
        ToolStripComboBoxCom.Enabled = False
        LogScope("Status = ", Color.Black, StatusLabel.Text)

        ' The optional wait, in milliseconds, comes before the first command so a slow mount can
        ' wake up.
        If Form_ControlP.CheckBoxDelay1stCommand.Checked Then Thread.Sleep(Convert.ToInt32(Form_ControlP.NumUpDownDelay1.Value)) 'Extra time for slow mount to wake up "
        AP_Command("Init")
        AP_Command("SetFormat")
        ' Gives the mount 200 ms after Init and SetFormat before further commands.
        Thread.Sleep(200)

        GroupBox1.Enabled = True
        ContextMenuStrip1.Enabled = True
        Form_DIAGS.ButtonRA.Enabled = True
        Form_DIAGS.ButtonDEC.Enabled = True
        Form_ControlP.ButtonMountDiag.Enabled = True
        Form_ControlP.ButtonDateTime.Enabled = True
        Form_ControlP.ButtonQuery.Enabled = True
        SyncToolStripMenuItem.Enabled = True

        SetFocusButtons(True)
        Form_FOCUS.ZeroCounterFocus()
        ZeroCounterNS()
        ZeroCounterEW()

        ' If both options are set, StartOnConnect clicks last, so sidereal tracking wins.
        If StopOnConnect Then RadioButtonStop.PerformClick()
        If StartOnConnect Then RadioButtonSideral.PerformClick()

        AP_Command("GetVersion")

        ' The status text is saved around the meridian offset call and restored afterwards,
        ' because that call may overwrite the label.
        Dim MyStatus As String = StatusLabel.Text
        If CP3 = True Then
            If SetMeridianOffsetOnConnect Then Form_Meridian.SetMeridianOffset(False) 'No form popup
        End If
        StatusLabel.Text = MyStatus 'Meridian offset message could erase talker message

        Form_Dome.ButtonGetAz.Enabled = True
        Form_Dome.ButtonDC.Enabled = True
        If Form_Dome.SocketIsOpen Or Form_Dome.SerialPort2.IsOpen Then
            Form_Dome.ButtonDomeSync.Enabled = True
            Form_Dome.CheckBoxTrack.Enabled = True
            Form_Dome.ButtonMoveDomeToCalc.Enabled = True
        End If

        TelescopeLastRA = 0
        TelescopeCurRA = 0
        TelescopeLastDEC = 0
        TelescopeCurDEC = 0

        If Form_Monitor.Visible Then Form_Monitor.ButtonUpdate.PerformClick()
        If CP3GOS Then AP_Command("MountOperatingStatus")

        MsgDoNotShow = False

    End Sub

    Private Sub SetDisconnect()

        ' The diagnostic run buttons toggle. Clicking them stops a running test before StopAny.
        If Form_DIAGS.RArun = True Then Form_DIAGS.ButtonRA.PerformClick()
        If Form_DIAGS.DECrun = True Then Form_DIAGS.ButtonDEC.PerformClick()

        StopAny()

        ButtonConnect.Text = "Connect"
        ToolStripComboBoxCom.Enabled = True
        LogScope("Status = ", Color.Black, StatusLabel.Text)

        GroupBox1.Enabled = False
        ContextMenuStrip1.Enabled = False
        Form_DIAGS.ButtonRA.Enabled = False
        Form_DIAGS.ButtonDEC.Enabled = False
        Form_ControlP.ButtonDateTime.Enabled = False
        Form_ControlP.ButtonMountDiag.Enabled = False
        Form_ControlP.ButtonQuery.Enabled = False
        SyncToolStripMenuItem.Enabled = False

        Form_FOCUS.RadioButtonUnk.Checked = True
        SetFocusButtons(False)

        Form_SEARCH.Visible = False

        Form_Dome.ButtonGetAz.Enabled = False
        Form_Dome.ButtonDomeSync.Enabled = False 'Disable dome sync button
        Form_Dome.CheckBoxTrack.Enabled = False
        Form_Dome.ButtonDC.Enabled = False
        Form_Dome.ButtonMoveDomeToCalc.Enabled = False

    End Sub

    Private Sub SetFocusButtons(ByVal State As Boolean)

        Form_FOCUS.ButtonFocusIn.Enabled = State
        Form_FOCUS.ButtonFocusOut.Enabled = State
        Form_FOCUS.ButtonFocusStop.Enabled = State
        Form_FOCUS.RadioButtonFocusFast.Enabled = State
        Form_FOCUS.RadioButtonFocusSlow.Enabled = State
        Form_FOCUS.ButtonFocusRestore.Enabled = State

    End Sub

    ''' <summary>
    ''' Port 2 may only be opened once the mount is connected.
    ''' </summary>
    Private Sub ButtonConnect2_Click(sender As Object, e As EventArgs) Handles ButtonConnect2.Click

        If SerialPort1.IsOpen Or
        SocketIsOpen Or
        IsConnected Then
            COMport2Connect()
        Else
            StatusLabel.Text = "Main COM port not connected"
        End If

    End Sub

    Private Sub COMport2Connect()

        ' A "None" selection trims to "None" and falls through without opening anything.
        Dim ConnectItem As String = Trim(Strings.Left(ComboBoxCom2.Items(ComboBoxCom2.SelectedIndex), 6))

        'Com port for GPS or other device data from COM port 2
        If Strings.Left(ConnectItem, 1) = "C" Then  'Using PC COM port

            If Not SerialPort2.IsOpen Then 'Connect
                SerialPort2.PortName = ConnectItem
                StatusLabel.Text = "Opening " & SerialPort2.PortName
                Application.DoEvents() 'Update immediatly to status line
                ' From here on, any error jumps to Err2, which only reports it; the port open
                ' state is left as it was.
                On Error GoTo Err2
                InData2 = "" 'Clear old serial character buffer area
                SerialPort2.Open()
                ButtonConnect2.Text = "Disconnect 2"
                ComboBoxCom2.Enabled = False
                StatusLabel.Text = "Connected " & SerialPort2.PortName
                LogScope("Status = ", Color.Black, StatusLabel.Text & " (COM port2)")
                ' The buffer-check timer starts only after Open succeeds, and it is stopped before
                ' Close.
                TimerSerial2BufferCheck.Enabled = True
            Else
                TimerSerial2BufferCheck.Enabled = False
                SerialPort2.Close()
                ButtonConnect2.Text = "Connect 2"
                ComboBoxCom2.Enabled = True
                StatusLabel.Text = "Disconnected " & SerialPort2.PortName
                LogScope("Status = ", Color.Black, StatusLabel.Text & " (COM port2)")
            End If
        End If

        ' Keeps the normal path from falling into the error handler.
        Exit Sub
Err2:   StatusLabel.Text = Err.Description
        LogScope("Status = ", Color.DarkRed, StatusLabel.Text)

    End Sub

End Class
