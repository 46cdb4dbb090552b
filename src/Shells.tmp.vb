' Temporary shells so the build compiles; replaced by the real forms.
Public Class Form_RA_DEC
    Inherits Form
    Friend AP_RA As String = "", AP_DEC As String = ""
    Friend RAh, RAm, RAs, RAss, DECd, DECm, DECs As New NumericUpDown
    Friend DECplus, DECminus As New RadioButton
    Friend ButtonGetRD, ButtonGotoRD, ButtonGoto1, ButtonGoto2 As New Button
    Public Sub GotoRaDec()
    End Sub
End Class
Public Class Form_Monitor
    Inherits Form
    Friend AP_RA As String = "", AP_DEC As String = ""
    Friend TextPos As New RichTextBox
    Friend ButtonUpdate As New Button
End Class
Public Class Form_FocusHelp
    Inherits Form
End Class
Public Class Form_KeysHelp
    Inherits Form
End Class
Public Class Form_Msg
    Inherits Form
    Friend TextBoxMsg As New TextBox
End Class
Public Class Form_TrackingRate
    Inherits Form
End Class
Public Class Form_COM_PORTS
    Inherits Form
    Friend ListBox1 As New ListBox
End Class
Public Class Form_Web
    Inherits Form
    Friend WebBrowser1 As New WebBrowser
End Class
Public Class SplashScreen1
    Inherits Form
End Class
