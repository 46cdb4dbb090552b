' Part of a Windows Forms form that holds control fields for dome testing, coordinate display, a
' logs folder, port and IP settings, and altitude-based tracking stops, plus state for a TCP link
' to a power box. The constructor builds the controls through InitializeComponent. Dispose
' releases the component container before handing off to the base form. The socket, relay flags,
' counters and IP string are per-instance state shared by this class's members.
Imports System.ComponentModel
Imports System.Security.Permissions
Imports System.Threading
Imports ASCOM
Imports ASCOM.Utilities
Imports System.Net.Sockets

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form_ControlP
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers attach to these controls through Handles clauses, and assigning a
    ''' new control to a field moves those handlers to it.
    ''' </summary>
    Friend WithEvents ButtonDomeTest As System.Windows.Forms.Button
    Friend WithEvents DirCCW As System.Windows.Forms.RadioButton
    Friend WithEvents DirCW As System.Windows.Forms.RadioButton
    Friend WithEvents NumWait As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumDegs As System.Windows.Forms.NumericUpDown
    Friend WithEvents TimerDomeTest As System.Windows.Forms.Timer
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents NumLoop As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelTestCnt As System.Windows.Forms.Label
    Friend WithEvents LabelDomeTestRunning As System.Windows.Forms.Label
    Friend WithEvents CheckBoxMerOffset As System.Windows.Forms.CheckBox
    Friend WithEvents TextBoxMerOffset As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents NumUpDownDelay1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TextBoxDECNow As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxRANow As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxDECJ2000 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxRAJ2000 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TextBoxTestRA As System.Windows.Forms.MaskedTextBox
    Friend WithEvents TextBoxTestDEC As System.Windows.Forms.MaskedTextBox
    Friend WithEvents ButtonTestToJ2000 As System.Windows.Forms.Button
    Friend WithEvents ButtonFocuserHelp As System.Windows.Forms.Button
    Friend WithEvents ButtonMainKeysHelp As System.Windows.Forms.Button
    Friend WithEvents CheckBoxToggle As System.Windows.Forms.CheckBox
    Friend WithEvents TextBoxLogsFolder As System.Windows.Forms.TextBox
    Friend WithEvents ButtonSetLogsFolder As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents ButtonDefaultLogsFolder As System.Windows.Forms.Button
    Friend WithEvents ButtonCP4Port As System.Windows.Forms.Button
    Friend WithEvents ButtonXPortPort As System.Windows.Forms.Button
    Friend WithEvents ButtonGetCP4ip As System.Windows.Forms.Button
    Friend WithEvents ButtonSetCP4ip As System.Windows.Forms.Button
    Friend WithEvents TextBoxGOS As System.Windows.Forms.TextBox
    Friend WithEvents CheckboxGOS As System.Windows.Forms.CheckBox
    Friend WithEvents LabelGOS As System.Windows.Forms.Label
    Friend WithEvents TextBoxStopMountTracking As System.Windows.Forms.TextBox
    Friend WithEvents NumericUpDownStopAlt As System.Windows.Forms.NumericUpDown
    Friend WithEvents CheckBoxStopAlt As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxAltPark As System.Windows.Forms.CheckBox
    Friend WithEvents LabelCnt As System.Windows.Forms.Label

    ''' <summary>
    ''' Public so code outside the form can read or set the connection flag, which starts False.
    ''' </summary>
    Public PwrBoxConnected As Boolean = False

    ''' <summary>
    ''' One unconnected TcpClient is created with each form instance, and networkStream stays
    ''' Nothing until it is assigned.
    ''' </summary>
    Dim tcpClient As New System.Net.Sockets.TcpClient()

    Dim networkStream As NetworkStream

    ''' <summary>
    ''' In VB the 2 is the upper bound, so this holds three flags, indexes 0 to 2, and all start
    ''' False.
    ''' </summary>
    Dim relays(2) As Boolean

    ''' <summary>
    ''' Both counters start at 0 by default.
    ''' </summary>
    Dim DomeTestLoop As Integer

    Dim DomeTestCnt As Integer

    ''' <summary>
    ''' Nothing until assigned.
    ''' </summary>
    Dim CP4IP As String

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure the base form is still disposed even if releasing the components
        ' throws.
        Try
            ' A False disposing means the call did not come from Dispose(), so managed components
            ' are left alone; components is Nothing when no container was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
