' Declares the controls and shared state of a Windows Forms dome-control window: menu items,
' labels, timers, a debug serial port, network addresses, fixed UDP port numbers and fields for
' position, timing and controller selection. It holds no logic of its own. Every field here is
' class-level, so the form's other members read and write the same values. CtlType picks the
' active controller, and the comments on CtlNone and AutoDomeTrackStarting show it gating
' timer-driven work.
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

Imports System.Net.NetworkInformation
Imports System.Math
Imports Microsoft.Win32

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form_Dome
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring the controls WithEvents lets handler methods attach to their events through
    ''' Handles clauses, and the attachment is redone automatically whenever one of these fields is
    ''' reassigned.
    ''' </summary>
    Friend WithEvents ConnectDSRport As System.Windows.Forms.CheckBox
    Friend WithEvents ManualDSRSerialPortToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LabelMD As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownMD As System.Windows.Forms.NumericUpDown
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NoDupStatusEntries As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StartComDiag As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' As a Windows Forms Timer, its Tick handler runs on the UI thread, so that handler can touch
    ''' the form's controls directly.
    ''' </summary>
    Friend WithEvents TimerAGFdiag As System.Windows.Forms.Timer
    Friend WithEvents AGFdomeEmulatorMode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InitializeAGFDomeController As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ParkDomeButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ComboBoxDomePark As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents DurTimerParksDome As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents StopTrackingOnTimeout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AGFip As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripSeparator19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DomeConfigurationSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ButtonEWSwitchDoesCP3MeridianDelay As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ButtonAGFencoder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DebugAGF As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ComboBoxAGFdebugCom As System.Windows.Forms.ToolStripComboBox
    ''' <summary>
    ''' Events from a SerialPort, such as DataReceived, are raised on a worker thread rather than
    ''' the UI thread, so a handler that updates controls must marshal back to the form.
    ''' </summary>
    Friend WithEvents SerialPortAGFdebug As System.IO.Ports.SerialPort
    Friend WithEvents TimerAGFdebug As System.Windows.Forms.Timer
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TextBoxMntNS As System.Windows.Forms.MaskedTextBox
    Friend WithEvents LabelCalc As System.Windows.Forms.Label
    Friend WithEvents OpenObservatoriesDomeFileLocationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LabelMaz As System.Windows.Forms.Label
    Friend WithEvents LabelDomeAz As System.Windows.Forms.Label
    Friend WithEvents LabelTmount As System.Windows.Forms.Label
    Friend WithEvents ReloadCurrentObservatoryDomeFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetDomePositionFromDomeControllerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetDomeWheelBias As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetDomeWheelBias As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextBoxDomeWheelBias As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GetAGFExtendedStatus As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator21 As System.Windows.Forms.ToolStripSeparator

    ''' <summary>
    ''' Fields declared here without an initializer start as Nothing for object types, zero for
    ''' numbers and False for Booleans until other code of the form assigns them.
    ''' </summary>
    Private networkStream As NetworkStream
    Dim IPaddr As System.Net.IPAddress
    Dim IPaddrUDP As System.Net.IPAddress
    Dim SetIPaddr As System.Net.IPAddress
    Dim UDPnetwork As String
    ''' <summary>
    ''' The remote port and the two local ports are three different numbers, so a send socket and a
    ''' receive socket can each bind their own local port. Being Const, they can only change by
    ''' rebuilding.
    ''' </summary>
    Const UDPremote As Integer = 7778
    Const UDPlocalSend As Integer = 7775
    Const UDPlocalReceive As Integer = 7776
    Public AGFipAddress As String
    Dim AGFtimeoutTCP As Integer
    Dim TBmoveAz As String
    Dim AP_AZ As String
    Dim AP_AL As String
    Dim DomeAz As Double
    Dim DomeCurAz As Integer
    Dim ScopeCurAz As Integer
    Dim ScopeCurPos As Integer
    Dim MonitorCmdSave As Boolean
    Dim DomeImage As Image
    Dim DomeStartPosAGF As Integer
    Dim DomeDirectionAGF As Integer
    Public DebugLog As Boolean
    Dim SRA As String  'status of mount RA value
    Dim SAL As String  'status of mount declination value 
    Dim SAZ As String  'status of mount west/east pier value
    Dim SST As String  'Send status or get next command
    ''' <summary>
    ''' These Consts carry no access modifier, so they are Private to the form, while CtlAGF is
    ''' marked Public so other code can compare against it.
    ''' </summary>
    Const CtlNCO As Integer = 0  'dome controller, ASCOM emulator, driver is via DLL created
    Public Const CtlAGF As Integer = 1  'Dome controller, Dot Dome, driver is FocusMax
    Const CtlNone As Integer = -1  'No active and don't do anything when timer ticks
    ''' <summary>
    ''' CtlType should hold one of CtlNCO (0), CtlAGF (1) or CtlNone (-1). An Integer field starts
    ''' at 0, so until something assigns it, CtlType already equals CtlNCO rather than CtlNone.
    ''' </summary>
    Public CtlType As Integer  'used to activate timer tools, etc.  Used to keep 2 applications from running at same time
    ''' <summary>
    ''' Single keeps only about seven significant digits, so the start, end and duration values
    ''' stored here lose precision once they grow large.
    ''' </summary>
    Dim TimeStart As Single
    Dim TimeEnd As Single
    Dim TimeOfMove As Single
    Dim DegOfMove As Single
    Public DataReceived As String
    Dim ReceiveEx As String
    Dim HelpResponse As String
    Dim Url0 As String
    Dim T As String

    Dim DSRswitchset As Boolean
    ''' <summary>
    ''' The count starts at 0 with the form, and nothing here resets it.
    ''' </summary>
    Dim TrackDotCount As Integer  'count to know when to update dot on track graphic

    Public ParkPos As String
    Dim AGFcomDiagLen As Integer

    ''' <summary>
    ''' Starts as False, so the feedback guard described on this field is off until code sets it.
    ''' </summary>
    Public AutoDomeTrackStarting As Boolean  'when true prevent feedback cycle during gotos

    Dim AGFsecdeg As Integer
    ''' <summary>
    ''' An unassigned TimeSpan field is TimeSpan.Zero, so subtracting these two before both are set
    ''' gives zero or a time measured from zero.
    ''' </summary>
    Dim BegCalAGF As TimeSpan
    Dim EndCalAGF As TimeSpan
    Dim DSRportName As String
    Dim MoveDomeTimeSec As Single

    Dim AGFdebugPortName As String
    Dim AGFdebugData As String
    Dim AGFdomeDebugMove As Integer

    Dim DomeCalcAzN As Integer


End Class
