' Holds the state of a Windows Forms window that drives a telescope over a serial port, a TCP
' socket or an ASCOM Telescope driver: the designer's controls and timers, plus many fields of
' settings, positions, sizes, colours and flags that the class's methods share. Controls are
' declared WithEvents, so handler methods attach to them with Handles clauses. Field initializers
' run before the constructor body, so the TcpClient, KeyButton, speech synthesizer and port-name
' list exist before InitializeComponent builds the controls. Dispose releases the component
' container and then passes control to the Form base class.
Imports System.IO
Imports System.Net.WebRequestMethods
Imports System.Net
Imports System.Threading
Imports System.Timers
Imports System.Net.Sockets
Imports System.Drawing.Drawing2D
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets any method in the class subscribe with a Handles clause. Private controls
    ''' are reachable only inside Form1, while the Friend ones can also be reached from the rest of
    ''' the assembly.
    ''' </summary>
    Private WithEvents ButtonSearch As System.Windows.Forms.Button
    Friend WithEvents DomeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents SlewRestore As System.Windows.Forms.Button
    Private WithEvents SlewSave As System.Windows.Forms.Button
    Private WithEvents ToolStripComboBoxCom As System.Windows.Forms.ToolStripComboBox
    Private WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ScopePositionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ButtonConnect As System.Windows.Forms.Button
    Private WithEvents ClearStatusLineToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AutoDomeTrackStartup As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Windows.Forms timers raise Tick on the UI thread, so their handlers can update controls
    ''' directly without Invoke.
    ''' </summary>
    Private WithEvents TimerAutoDomeTrack As System.Windows.Forms.Timer
    Private WithEvents ParkTelescopeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents Position3ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents Position1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents Position2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TimerMeridianStopDeg As System.Windows.Forms.Timer
    Friend WithEvents TimerMeridianStopDur As System.Windows.Forms.Timer
    Private WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents SaveRestoreRADECToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents GTOCP3TrackingRateButton As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents TimerComNotFound As System.Windows.Forms.Timer
    Friend WithEvents Position4ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' SerialPort raises DataReceived on a thread-pool thread, not the UI thread. Any handler for
    ''' it must marshal to the UI thread before touching controls or other form state.
    ''' </summary>
    Private WithEvents SerialPort2 As System.IO.Ports.SerialPort
    Private WithEvents TimerSerial2BufferCheck As System.Windows.Forms.Timer
    Private WithEvents ComboBoxCom2 As System.Windows.Forms.ComboBox
    Private WithEvents ButtonConnect2 As System.Windows.Forms.Button
    Private WithEvents ToolStripMenuItemRDadjust As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ButtonRADEC As System.Windows.Forms.Button
    Private WithEvents ButtonALTAZ As System.Windows.Forms.Button
    ''' <summary>
    ''' A PowerPacks LineShape is drawn by the ShapeContainer that owns it, so it shows only once it
    ''' has been added to a container such as ShapeContainer2.
    ''' </summary>
    Private WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Private WithEvents LabelShowRestore As System.Windows.Forms.Label
    Private WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents MeridianOffsetButton As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ButtonChoose As System.Windows.Forms.Button
    Private WithEvents SettingsMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents DiagnosticsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckBoxDT As System.Windows.Forms.CheckBox
    Private WithEvents ShapeContainer2 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Private WithEvents LineShape2 As Microsoft.VisualBasic.PowerPacks.LineShape
    Private WithEvents LabelKey As System.Windows.Forms.Label
    Private WithEvents ButtonFocus As System.Windows.Forms.Button
    Private WithEvents ComboBoxFocuser As System.Windows.Forms.ComboBox
    Private WithEvents ToolStripComboBox1 As System.Windows.Forms.ToolStripComboBox
    Private WithEvents ButtonSetSlewRateContext As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PictureBoxStopTimer As System.Windows.Forms.PictureBox
    Friend WithEvents TimerMeridianStopDurCnt As System.Windows.Forms.Timer
    Friend WithEvents LabelDurCnt As System.Windows.Forms.Label

    Public Version As String = "21.3"
    Public Version_Date As String = "23-Jun-2026"
    Private Title As String = ""
    Public Cmd As String = ""
    Public Rsp As String = "(no reads have been issued)"
    ''' <summary>
    ''' The client is created when the form is constructed, before any address or port is known. A
    ''' TcpClient that has been closed cannot connect again, so a later reconnection needs a new
    ''' instance.
    ''' </summary>
    Private tcpClient As New System.Net.Sockets.TcpClient
    ''' <summary>
    ''' Public, so code outside the form can read and write this stream directly. SocketIsOpen
    ''' starts False and is kept as a separate flag beside it.
    ''' </summary>
    Public networkStream As System.Net.Sockets.NetworkStream
    Private IPaddr As System.Net.IPAddress
    Private SetIPaddr As System.Net.IPAddress
    Private TCPdataPort As Integer
    ''' <summary>
    ''' Starts at 7777, while TCPdataPort starts at zero until it is assigned.
    ''' </summary>
    Private TCPxPort As Integer = 7777
    Public SocketIsOpen As Boolean = False
    Public APnetwork As Boolean
    Public APipAddress As String
    Public APipPort As Integer
    Public APipPurgeTimeout As Integer
    ''' <summary>
    ''' Visual Basic array declarations give the upper index, not the length, so this buffer holds
    ''' 256 bytes: one Read takes a whole reply, such as the 66 characters of :SC.
    ''' </summary>
    Public MountRec(255) As Byte
    ''' <summary>
    ''' Starts at zero, so before any read has filled MountRec it reports no bytes received.
    ''' </summary>
    Public NumBytesRead As Integer = 0
    Public XPORTipAddress As String
    Public XPORTipPort As String
    Private Slew_Cmd As String = ""
    Private Slew_Rate As String = ""
    Private SlewTime As Integer
    Private FocusTime As Integer
    Private Keyboard_Title As String = ""
    ''' <summary>
    ''' Created together with the form and declared WithEvents, so KeyControl's events can be
    ''' handled with Handles clauses from the moment the form exists.
    ''' </summary>
    Public WithEvents KeyControl As New KeyButton
    Private KeyHeld As Boolean = False
    Private IgnoreKey As Boolean = False
    Private FocusCount As Integer
    Private FocusRealCount As Integer
    Private NorthSouthCount As Integer = 0
    Private EastWestCount As Integer = 0
    Private NSrealCount As Integer
    Private EWrealCount As Integer
    Public WebH As Integer
    Public WebW As Integer
    Public DomeLogH As Integer
    Public DomeLogW As Integer
    Public DomeH As Integer
    Public DomeW As Integer
    Public LogH As Integer
    Public LogW As Integer
    Public MonitorH As Integer
    Public MonitorW As Integer
    Public SaveRestoreH As Integer
    Public SaveRestoreW As Integer
    Public FocusAgfH As Integer
    Public FocusAgfW As Integer
    Public FocusMlH As Integer
    Public FocusMlW As Integer
    Public Ding As Boolean = False
    Private ts As System.TimeSpan
    Private startDate As System.DateTime
    Private endDate As System.DateTime
    Private TimeStart As Single
    Private TimeEnd As Single
    Private TimeStartF As Single
    Private TimeEndF As Single
    Private ProgN As Single
    Private ProgS As Single
    Private ProgE As Single
    Private ProgW As Single
    Private ProgI As Single
    Private ProgO As Single
    Private M As String
    Public AP_DEC As String
    Public AP_RA As String
    Public AP_AZ As String
    Public AP_AL As String
    Public AP_AZ_Park4 As String
    Public AP_AL_Park4 As String
    Public RAtext As String
    Public DECtext As String
    Public AP_MeridianDist As String
    Public AP_MeridianDeg As Double
    Public AP_MeridianTimeToStop As String
    Public MinsToMerStop As String
    ''' <summary>
    ''' An upper bound of 5 gives six flags, at indices 0 through 5.
    ''' </summary>
    Private FormRestore(5) As Boolean
    Private NeedToRestore As Boolean = False
    Public PosTopRD As Integer
    Public PosLeftRD As Integer
    Public PosTopS As Integer
    Public PosLeftS As Integer
    Public PosTopReCal As Integer
    Public PosLeftReCal As Integer
    ''' <summary>
    ''' SavedRA has upper bound 4 (five entries) and SavedDEC has upper bound 5 (six entries). Any
    ''' loop over both arrays must use each array's own bound.
    ''' </summary>
    Private SavedRA(4) As String
    Private SavedDEC(5) As String
    Private SavedRaFull As String = ""
    Private SavedDecFull As String = ""
    Private Ports() As String
    Private Port As String
    Public NormColor As System.Drawing.Color
    Public ActiveColor As System.Drawing.Color
    Public RateInactiveColor As System.Drawing.Color
    Public RateActiveColor As System.Drawing.Color
    Public SaveHoverColor As System.Drawing.Color
    Public SHC1 As System.Drawing.Color
    Public SHC2 As System.Drawing.Color
    Public SHC3 As System.Drawing.Color
    Public SHC4 As System.Drawing.Color
    Public SHC5 As System.Drawing.Color
    Public SHC6 As System.Drawing.Color
    Public SHC7 As System.Drawing.Color
    Private ExitButtonPressed As Boolean = False
    ''' <summary>
    ''' The list is created empty at construction, so code can add to it without first checking for
    ''' Nothing.
    ''' </summary>
    Private SerialPortNameList As New System.Collections.Generic.List(Of String)
    Private Msg As String = ""
    Private Resp As String = ""
    Private Status As String = ""
    Public CurrentRate As String = ""
    Public MonitorCmd As Boolean = False
    Public TelescopeSide As String = ""
    Private TelescopeLastRA As Single
    Private TelescopeCurRA As Single
    Private TelescopeLastDEC As Single
    Private TelescopeCurDEC As Single
    Private SlewRateIndex As Integer = 2
    Public TelescopeST As String = ""
    Public TelescopeLat As String = ""
    Private TelescopeLon As String = ""
    Public MeridianOffset As String = ""
    Public Path As String
    Public DomeFilename As String
    Public DomesFileCustom As String
    Public DomeCurrent As Integer
    ''' <summary>
    ''' The leading backslash lets the name be appended directly to a folder path that has no
    ''' trailing separator.
    ''' </summary>
    Private DomeDefaultFilename As String = "\VelreFen Domes.txt"
    Private InData As String
    Private InData2 As String
    Public ErrorMsgBox As Boolean
    Public ReadTimeout As Integer
    ''' <summary>
    ''' These colour pairs start as LightSkyBlue with LemonChiffon, and LightSkyBlue with
    ''' LightGreen.
    ''' </summary>
    Private Lcolor As System.Drawing.Color = System.Drawing.Color.LightSkyBlue
    Private Dcolor As System.Drawing.Color = System.Drawing.Color.LemonChiffon
    Private Lcolor2 As System.Drawing.Color = System.Drawing.Color.LightSkyBlue
    Private Dcolor2 As System.Drawing.Color = System.Drawing.Color.LightGreen
    Public Az_Value As String = "?"
    Private T As String
    Public IgnoreButton As Boolean = False
    ''' <summary>
    ''' The synthesizer is created with the form. SpeechSynthesizer.Speak blocks the calling thread
    ''' until speaking ends, while SpeakAsync returns at once.
    ''' </summary>
    Public Talker As New System.Speech.Synthesis.SpeechSynthesizer
    ''' <summary>
    ''' Starts True when the form is constructed.
    ''' </summary>
    Public FormLoading As Boolean = True
    Public SaveRestoreFilename As String
    Public ScreenWidth As Integer = 0
    Public ScreenHeight As Integer = 0
    Public RArate As String
    Public DECrate As String
    Public RArateInc As String
    Public DECrateInc As String
    Public TrackingRateFilename As String
    Public RAdrift As String
    Public DECdrift As String
    Public RAdriftHMS As String
    Public DECdriftHMS As String
    Public AdjustdRA As Boolean
    Public EWswitchCP3MeridianDelay As Boolean
    Private CP3 As Boolean = False
    Private CP3GOS As Boolean = False
    Public CP4 As Boolean = False
    Public CP4ip As Boolean = False
    Private ServoVersion As String = ""
    Public GOSresp As String = ""
    Private AP_CMD2 As String
    Private AP_CMD2_RA As String
    Private AP_CMD2_DEC As String
    Private AP_RSP2_RA As String
    Private AP_RSP2_DEC As String
    Private InBuf2Len As Integer = 0
    Private DelayWrite As Boolean = False
    Private IgnoreResp As Boolean = False
    Private J2000Resp As Boolean = False
    Private J2000IgnoreDEC As Boolean = False
    Private CheckBuffer2Running As Boolean = False
    Public StopOnConnect As Boolean
    Public StopOnPark As Boolean
    Public StopOnAltAzSlew As Boolean
    Public StartOnConnect As Boolean
    ''' <summary>
    ''' Two constants with the distinct integer values 0 and 1.
    ''' </summary>
    Private Const CtlNCO As Integer = 0
    Private Const CtlAGF As Integer = 1
    Private GroupCenteringTop As Integer
    Private GroupCenteringHeight As Integer
    Private GroupTrackingTop As Integer
    Private GroupTrackingHeight As Integer
    Public DurTimerPwrOff As Boolean
    Public DurTimerDisconnect As Boolean
    Public PwrRelay1 As Boolean
    Public PwrRelay2 As Boolean
    Public PwrRelay3 As Boolean
    Public PwrRelay1Name As String
    Public PwrRelay2Name As String
    Public PwrRelay3Name As String
    Public PwrBoxConnected As Boolean = False
    Public AbortStopWait As Boolean = False
    Public MerTimerPark As Boolean
    Public DurTimerPark As Boolean
    Public AltTimerPark As Boolean
    Public SetMeridianOffsetOnConnect As Boolean
    Public StopPHD As Boolean
    Private MoveButtonRate As String = ""
    Public MsgDoNotShow As Boolean = False
    Public LogsFolder As String = ""
    Private LogSaveError As Boolean = False
    Public DomeLastPos As Integer
    Public StopDurCnt As Integer = 0
    ''' <summary>
    ''' Stays Nothing until a driver is assigned. AscomConnect starts False beside it, so code can
    ''' test the flag without touching the driver.
    ''' </summary>
    Public driver As ASCOM.DriverAccess.Telescope
    Private DriverId As String = ""
    Public AscomConnect As Boolean = False
    Private AscomRespSent As Boolean = False
    Private p As Object
    Public MoveSize As Integer
    Public IncDecSize As Integer
    Public FocusASCOMid As String
    Public FocuserASCOMname As String
    Public MoveSize2 As Integer
    Public IncDecSize2 As Integer
    Public FocusASCOMid2 As String
    Public FocuserASCOMname2 As String
    Private SaveRA1 As String = ""
    Private SaveDEC1 As String = ""
    Private SaveRA2 As String = ""
    Private SaveDEC2 As String = ""
    Private Resp_GOS As GOS

    ''' <summary>
    ''' VB runs field initializers after the implicit MyBase.New and before this body.
    ''' InitializeComponent then creates the controls and assigns them to the WithEvents fields,
    ''' which attaches their Handles clauses, so no control field may be used before this call
    ''' returns.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components stays Nothing when the designer added no component to the container, and
        ' AndAlso skips the call in that case. disposing is False when a finalizer calls this
        ' method, and then managed objects are not touched.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base Form call must always run, even when components is Nothing, because it destroys
        ' the window handle and disposes the child controls.
        MyBase.Dispose(disposing)
    End Sub

End Class
