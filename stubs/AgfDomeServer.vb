' Stand-in for the AGF dome controller, Arduino kind (Form_Dome tab 1, SerialPort2 or TCP
' AGFipAddress:7777): ":x#" commands answered with CR-terminated text. The dome turns at a
' fixed rate; its position is worked out from the wall clock whenever it is asked. While
' debug is on (":D1#"), a line per command goes to the clients of the debug port (port + 1),
' which stands in for the controller's second serial port.
Imports System.Net.Sockets

Public Class AgfDomeServer
    Inherits StandInServer

    Private Const DegreesPerSecond As Double = 6.43     ' the program's default DomeDegSecAGF
    Private Const Version As String = "AGF dome controller 1.0"

    ' Motion: the dome left StartPos at MoveStart turning Dir (1 east/CW, -1 west/CCW, 0 still)
    ' for at most Distance degrees.
    Private StartPos As Double = 0
    Private Dir As Integer = 0
    Private MoveStart As DateTime = DateTime.Now
    Private Distance As Double = 0
    Private WheelBias As Integer = 100
    Private Emulator As Boolean = False
    Private Debug As Boolean = False
    Private ReadOnly DebugClients As New List(Of NetworkStream)

    ' Commands on address:port, debug lines on address:port+1.
    Public Shared Function Start(address As String, port As Integer) As AgfDomeServer
        Dim server As New AgfDomeServer()
        server.Listen(address, port, AddressOf server.ServeCommands)
        server.Listen(address, port + 1, AddressOf server.ServeDebug)
        Return server
    End Function

    ' ---- motion ----

    Private Sub Settle()
        Dim travelled As Double = DegreesPerSecond * SecondsSince(MoveStart)
        If Dir <> 0 Then
            If travelled >= Distance Then
                travelled = Distance
                StartPos = MountModel.Norm360(StartPos + Dir * travelled)
                Dir = 0
            Else
                StartPos = MountModel.Norm360(StartPos + Dir * travelled)
                Distance -= travelled
            End If
        End If
        MoveStart = DateTime.Now
    End Sub

    Private Sub Turn(direction As Integer, degrees As Double)
        Settle()
        Dir = direction
        Distance = degrees
        MoveStart = DateTime.Now
    End Sub

    Private Function PosText() As String
        Return Format(StartPos, "0.0")
    End Function

    Private Shared Function DirText(direction As Integer) As String
        Return If(direction > 0, "east", If(direction < 0, "west", "stopped"))
    End Function

    ' ---- commands ----

    Private Sub ServeCommands(stream As NetworkStream)
        Do
            Dim command As String = ReadUntil(stream, "#"c)
            If command Is Nothing Then Exit Do
            Dim reply As String
            SyncLock Me
                reply = Answer(command)
                If Debug Then DebugLine(command & " -> " & reply & ", " & PosText() & " " & DirText(Dir))
            End SyncLock
            Send(stream, reply & vbCr)
        Loop
    End Sub

    Private Function Answer(command As String) As String
        Settle()
        ' Text between the leading ":" and the "#".
        Dim c As String = command.TrimStart(":"c).TrimEnd("#"c)
        Dim arg As String = If(c.Length > 2, c.Substring(2), "")
        Dim value As Double
        Select Case If(c.Length >= 2, c.Substring(0, 2), c)
            Case "I"
                Turn(0, 0)
                Return "(A) " & Version & ", position " & PosText()
            Case "Me"
                Turn(1, Double.PositiveInfinity)
                Return "Guide east from " & PosText()
            Case "Mw"
                Turn(-1, Double.PositiveInfinity)
                Return "Guide west from " & PosText()
            Case "Q"
                Turn(0, 0)
                Return "Stop at " & PosText()
            Case "Qe", "Qw"
                If Dir = If(c = "Qe", 1, -1) Then Turn(0, 0)
                Return "Stop " & DirText(If(c = "Qe", 1, -1)) & " at " & PosText()
            Case "Te", "Tw"
                If Not Double.TryParse(arg, value) Then Exit Select
                Turn(If(c(1) = "e"c, 1, -1), DegreesPerSecond * value / 1000)
                Return "Timed " & DirText(Dir) & " " & arg & " ms from " & PosText()
            Case "Re", "Rw"
                If Not Double.TryParse(arg, value) Then Exit Select
                Turn(If(c(1) = "e"c, 1, -1), value)
                Return "Rotate " & DirText(Dir) & " " & arg & " deg from " & PosText()
            Case "G"
                Return PosText()
            Case "A"
                Return "Wheel bias " & WheelBias
            Case "E0", "E1"
                Emulator = (c = "E1")
                Return "Emulator " & If(Emulator, "on", "off")
            Case "D0", "D1"
                Debug = (c = "D1")
                Return "Debug " & If(Debug, "on", "off")
            Case "X"
                Return "Position " & PosText() & ", " & DirText(Dir) & ", wheel bias " & WheelBias &
                    ", emulator " & If(Emulator, "on", "off") & ", debug " & If(Debug, "on", "off")
            Case "V"
                Return Version
        End Select
        ' One-letter commands with a number: :S<deg># and :B<bias>#.
        If c.Length > 1 AndAlso Double.TryParse(c.Substring(1), value) Then
            Select Case c(0)
                Case "S"c
                    Turn(0, 0)
                    StartPos = MountModel.Norm360(value)
                    Return "Position set " & PosText()
                Case "B"c
                    WheelBias = CInt(value)
                    Return "Wheel bias set " & WheelBias
            End Select
        End If
        Return "Unknown " & command
    End Function

    ' ---- debug port ----

    Private Sub ServeDebug(stream As NetworkStream)
        SyncLock Me
            DebugClients.Add(stream)
        End SyncLock
        Try
            Do While stream.ReadByte() >= 0     ' input is ignored; wait for the client to go
            Loop
        Finally
            SyncLock Me
                DebugClients.Remove(stream)
            End SyncLock
        End Try
    End Sub

    Private Sub DebugLine(text As String)
        For Each s As NetworkStream In DebugClients.ToArray()
            Try
                Send(s, text & vbCr)
            Catch ex As Exception           ' a debug reader that went away
            End Try
        Next
    End Sub
End Class
