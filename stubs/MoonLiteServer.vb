' Stand-in for the MoonLite-style two-motor focuser (Form_FocusML.SerialPort1, reached through
' a COM port link): ":xx#" commands, motor 2 prefixed ":2"; positions as 4 hex digits; ":GV#"
' answered with exactly 2 characters. A motor sent off with ":FG#" runs towards its new
' position at the pace of its step delay, worked out from the wall clock when asked.
Imports System.Net.Sockets

Public Class MoonLiteServer
    Inherits StandInServer

    Private Const Firmware As String = "10"

    Private Class Motor
        Public StartPos As Double
        Public NewPos As Integer
        Public Moving As Boolean
        Public MoveStart As DateTime = DateTime.Now
        Public StepDelay As Integer = &H2           ' 02 04 08 10 20
        Public Half As Boolean = False

        ' Steps per second for the step delay, as the program names them.
        Private Function StepsPerSecond() As Double
            Select Case StepDelay
                Case &H2 : Return 250
                Case &H4 : Return 125
                Case &H8 : Return 60
                Case &H10 : Return 30
                Case Else : Return 15
            End Select
        End Function

        ' Brings the move up to now, ending it at the new position.
        Public Sub Settle()
            If Moving Then
                Dim steps As Double = StepsPerSecond() * (DateTime.Now - MoveStart).TotalSeconds
                If steps >= Math.Abs(NewPos - StartPos) Then
                    StartPos = NewPos
                    Moving = False
                Else
                    StartPos += Math.Sign(NewPos - StartPos) * steps
                End If
            End If
            MoveStart = DateTime.Now
        End Sub

        Public Function Position() As Integer
            Return CInt(Math.Floor(StartPos))
        End Function
    End Class

    Private ReadOnly Motors As Motor() = {New Motor(), New Motor()}
    Private TemperatureHalfDegrees As Integer = 44
    Private Backlight As Integer = 0

    Public Shared Function Start(address As String, port As Integer) As MoonLiteServer
        Dim server As New MoonLiteServer()
        server.Motors(0).StartPos = &H1F40
        server.Motors(0).NewPos = &H1F40
        server.Motors(1).StartPos = &H1000
        server.Motors(1).NewPos = &H1000
        server.Listen(address, port, AddressOf server.Serve)
        Return server
    End Function

    Private Sub Serve(stream As NetworkStream)
        Do
            Dim command As String = ReadUntil(stream, "#"c)
            If command Is Nothing Then Exit Do
            Dim reply As String
            SyncLock Me
                reply = Answer(command)
            End SyncLock
            If reply IsNot Nothing Then Send(stream, reply)
        Loop
    End Sub

    ' The reply with its "#", or Nothing for the commands that have none.
    Private Function Answer(command As String) As String
        Dim c As String = command.TrimStart(":"c).TrimEnd("#"c)
        Dim m As Motor = Motors(0)
        If c.StartsWith("2") Then
            m = Motors(1)
            c = c.Substring(1)
        End If
        m.Settle()
        Dim arg As String = If(c.Length > 2, c.Substring(2), "")
        Select Case If(c.Length >= 2, c.Substring(0, 2), c)
            Case "GV" : Return Firmware
            Case "GD" : Return Hex2(m.StepDelay) & "#"
            Case "GH" : Return If(m.Half, "FF", "00") & "#"
            Case "GP" : Return Hex4(m.Position()) & "#"
            Case "GN" : Return Hex4(m.NewPos) & "#"
            Case "GI" : Return If(m.Moving, "01", "00") & "#"
            Case "GT" : Return Hex4(TemperatureHalfDegrees) & "#"
            Case "GB" : Return Hex2(Backlight) & "#"
            Case "SP" : If Not m.Moving Then m.StartPos = Convert.ToInt32(arg, 16)
            Case "SN" : m.NewPos = Convert.ToInt32(arg, 16)
            Case "FG" : m.Moving = (m.Position() <> m.NewPos)
            Case "FQ" : m.Moving = False
            Case "SD" : m.StepDelay = Convert.ToInt32(arg, 16)
            Case "SF" : m.Half = False
            Case "SH" : m.Half = True
            Case "SB" : Backlight = Convert.ToInt32(arg, 16)
        End Select
        Return Nothing
    End Function

    Private Shared Function Hex2(value As Integer) As String
        Return value.ToString("X2")
    End Function

    Private Shared Function Hex4(value As Integer) As String
        Return value.ToString("X4")
    End Function
End Class
