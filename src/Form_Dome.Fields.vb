Option Strict Off
Option Explicit On
Imports ASCOM
Imports ASCOM.Utilities
Imports ASCOM.DriverAccess
Imports ASCOM.DeviceInterface
Imports VB = Microsoft.VisualBasic

Partial Public Class Form_Dome
    Inherits System.Windows.Forms.Form

    '--------NET UDP Networking and Serial Set up-----
    Dim tcpClient As New System.Net.Sockets.TcpClient()
    ''' <summary>
    ''' ASCII bytes of the request message, built once and reused for every send.
    ''' </summary>
    Private sendBytes As [Byte]() = System.Text.Encoding.ASCII.GetBytes("Request Dome Controller IP")

    ''' <summary>
    ''' Listen and send ports both default to UDPremote (7778), so replies come back on the same
    ''' port the request went out on.
    ''' </summary>
    Dim UDPlistenPort As Integer = UDPremote 'Port local PC will listen on for returning packets
    Dim UDPsendPort As Integer = UDPremote 'Port local PC will send UDP Packets to remote device on
    ''' <summary>
    ''' TCP data goes on its own port, 7777, apart from the UDP port 7778.
    ''' </summary>
    Dim TCPdataPort As Integer = 7777 'Port to be used just for data TX/RX

    Public SocketIsOpen As Boolean = False

    Dim TBmountAz As String = "Mount Az = "
    Dim TBdomeAz As String = "Current Az = "

    Public FormLoading As Boolean = True

    Dim DomeCalcGood As Boolean = False ' Looking for Dome Calculate1 gets good iterations

    Dim Lat As String = ""

    Dim DomeCalcAz As Integer = -1 ' Looking for dome calc iterations
    Dim ScopeSaveAz As Integer = -1 ' Scope Az to save for future check sequence
    Dim ScopeSavePos As Integer = -1 ' Scope pos to save for future check sequence
    Dim DomeRotate As Integer = 0 ' remember the rotation when sending stop noting counter rotation
    Dim DomeAGFstop As String = "" ' look for a set then release for AGF movement
    Dim DomeMovingAGF As Boolean = False ' tell if the dome is moving in response to the AGF

    Dim ActiveCtl As Integer = -1 'Set Active AGF drive 1 = AGF1, 2 = AGF2, 0 = set to inactive

    Dim AGFnetwork As Boolean = False 'Yes for network control of Dome No for AGFarduino

    Public Active As Boolean = False

    Dim udpClient As New System.Net.Sockets.UdpClient()
    Public RemoteIP As String = ""

    Public DomeTest As Integer = 0 ' Tells the update routine to move the dome and watch for autoslave

    Public DomeResponse As String = ""

    Dim DomeSent As String = "none"

    Dim DomeStatus As String = "none"

    Dim MoveDome As Boolean = False
    Dim MoveError As Boolean = False

    Dim PollIndex As Integer = 0
    Dim PollMax As Integer = 3

    Dim Talker As New Speech.Synthesis.SpeechSynthesizer

    Dim DSRswitch As Boolean = False 'Store the DSR pin value
    ''' <summary>
    ''' Starting at -2 puts this outside 0/1, so the first real pin reading always counts as a
    ''' change.
    ''' </summary>
    Dim DSRswitchLast As Integer = -2 'Store the last DSRswitch activity
    Dim DSRstart As Boolean = False 'Get a good reading on startup
    Public DSRstate As Integer = -2 'The state of the pin -2 set off -1 start 0-off 1-on 2-pending

    Dim AGFtimedmove As Boolean = False

    Dim SigPin As Integer = 0 'The signal pin being time
    Dim SigPinPrev As Integer = -1 'The signal pin prior to this 


    Dim CTSstate As Integer = -2 'The CTS pin state -2 off, -1 start, 0 off, 1 on
    Dim CTSstateLast As Integer = -1 'The CTS state pin last time through

    Dim PinChangedEntered As Boolean = False 'Indicate that the event change was entered

    ''' <summary>
    ''' Same -2 start so the first CTS or DSR change is never taken as a repeat.
    ''' </summary>
    Dim LastPinChange As Integer = -2 'Store the last CTS/DSR change

    Dim PrevStatus As String = "" 'Previous DomeStatus
    Dim PrevRecvNCO As String = "" 'Previous Received NCO reponse
    Dim PrevSentNCO As String = "" 'Previous Sent NCO command

    Dim NCO_Do_INIT As Boolean = False 'NCO NexRem plus power up initialization

    Dim TimerDSRignore As Boolean = False 'Ignore first time through j is what it needs to be the first time.
    Dim ComBreakIssued As Boolean = False 'Set true when Com.Break is issued to know we are expecting a break char
    Dim BreakTypeClose As Boolean = True 'False is POS and True is for NCO 4 chars of breaks
    Dim DupLogCheck As Boolean = False
    Dim BreakChars As Integer = 0

    Dim EWswCP3MeridianDelay As Boolean = False

    Dim AGFcal As Boolean = False 'Doing an AGF calibration

    Dim AGFcalDir As Integer = 0 ' Calabration direction for AV commands 0 = rotate right 1 = return

    Dim FirstBreak As Boolean = False ' First break will set CP3 sync on NCO Go to replace Go to only CP3

    Dim MerFmt As String = ""


    Public DomeConnected As Boolean = False ' Dome Com port is connected
    Dim FormIsShrunk As Boolean = False

    Dim TestDC As Boolean = False

    Dim AGFarduino As Boolean = False

    Dim TimerDSRcount As Integer = 0

    Dim AZdeg As String = "" ' Set from UpdateAzAlt
    Dim AZmin As String = "" 'Set from UpdateAzAlt
    Dim AZsec As String = "" 'Set from UpdateAzAlt

    ''' <summary>
    ''' Public so other code can replace these starting geometry values.
    ''' </summary>
    Public MountD As Double = 280
    Public Xla As Double = -120
    Public Yla As Double = 0
    Public Zla As Double = 100

    ''' <summary>
    ''' Field initializers run before InitializeComponent, so the TCP client, UDP client and speech
    ''' synthesizer already exist when the controls are built.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base Form still release its handle and controls even if disposing the
        ' container throws.
        Try
            ' Managed components are released only on an explicit Dispose, and components can be
            ' Nothing when the designer added none.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
