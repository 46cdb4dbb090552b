' Stand-in for the NCO network dome controller (Form_Dome tab 0): plain-text commands on
' TCP (GETAZ, GOAZ n, ?, STOP, MOVE 0/1/2, V, INIT, MODE 0/1, HELP), the UDP locate answer
' and its small web page. The dome turns at a fixed rate; its azimuth is worked out from the
' wall clock whenever it is asked.
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Public Class NcoDomeServer
    Inherits StandInServer

    Private Const DegreesPerSecond As Double = 5.0
    Private Const HomingSeconds As Double = 3.0     ' INIT turns this long before the home tag is read
    Private Const HomeAz As Double = 0
    Private Const Version As String = "NCO dome controller 1.0"

    Private ReadOnly Address As String
    Private ReadOnly DataPort As Integer
    Private ReadOnly UdpListeners As New List(Of UdpClient)
    Private Stopped As Boolean = False

    ' Motion: the dome left StartAz at MoveStart turning Dir (1 CW, -1 CCW, 0 still) for at most
    ' Distance degrees. Known is False until INIT has found home.
    Private Known As Boolean = False
    Private StartAz As Double = 0
    Private Dir As Integer = 0
    Private MoveStart As DateTime = DateTime.Now
    Private Distance As Double = 0
    Private GotoAz As Integer = -1
    Private Homing As Boolean = False
    Private Emulator As Boolean = False

    ' Commands and what they do, also the HELP text.
    Private Shared ReadOnly Commands As String(,) = {
        {"GETAZ", "dome azimuth, -01 = unknown"},
        {"GOAZ n", "go to azimuth n"},
        {"?", "status: motor,azimuth,goto,RFID error,emulator"},
        {"STOP", "stop the dome"},
        {"MOVE n", "0 release, 1 CCW, 2 CW"},
        {"V", "version"},
        {"INIT", "find home"},
        {"MODE n", "emulator 0 off, 1 on"},
        {"HELP", "this list"}}

    Private Sub New(address As String, port As Integer)
        Me.Address = address
        DataPort = port
    End Sub

    ' TCP commands on address:port, web page on address:80, locate requests on 127.0.0.255:7775
    ' (the localhost emulator mode's fixed address, answered to 7776) and on the broadcast
    ' address of address's /24 at 7778 (mask mode, answered to 7778).
    Public Shared Function Start(address As String, port As Integer) As NcoDomeServer
        Dim server As New NcoDomeServer(address, port)
        server.Listen(address, port, AddressOf server.ServeCommands)
        server.Listen(address, 80, AddressOf server.ServeWeb)
        server.ListenLocate("127.0.0.255", 7775, 7776)
        server.ListenLocate(address.Substring(0, address.LastIndexOf("."c)) & ".255", 7778, 7778)
        Return server
    End Function

    Public Overrides Sub [Stop]()
        MyBase.Stop()
        Stopped = True
        SyncLock UdpListeners
            For Each u As UdpClient In UdpListeners
                u.Close()
            Next
        End SyncLock
    End Sub

    ' ---- motion ----

    ' Brings the start of the motion up to now, ending it if it has run its distance.
    Private Sub Settle()
        Dim travelled As Double = DegreesPerSecond * SecondsSince(MoveStart)
        If Dir <> 0 AndAlso travelled >= Distance Then
            travelled = Distance
            If Homing Then
                StartAz = HomeAz
                Known = True
                Homing = False
            ElseIf GotoAz >= 0 Then
                StartAz = GotoAz                ' a goto ends on its target, not a rounding below it
            Else
                StartAz = MountModel.Norm360(StartAz + Dir * travelled)
            End If
            Dir = 0
            GotoAz = -1
        ElseIf Dir <> 0 Then
            StartAz = MountModel.Norm360(StartAz + Dir * travelled)
            Distance -= travelled
        End If
        MoveStart = DateTime.Now
    End Sub

    Private Sub Turn(direction As Integer, degrees As Double)
        Settle()
        Dir = direction
        Distance = degrees
        MoveStart = DateTime.Now
    End Sub

    Private Function AzText() As String
        If Not Known Then Return "-01"
        Return Format(CInt(Math.Floor(StartAz)) Mod 360, "000")
    End Function

    ' ---- TCP commands ----

    Private Sub ServeCommands(stream As NetworkStream)
        Do
            Dim command As String = ReadChunk(stream)
            If command Is Nothing Then Exit Do
            Dim reply As String
            SyncLock Me
                reply = Answer(command)
            End SyncLock
            Send(stream, reply)
        Loop
    End Sub

    Private Function Answer(command As String) As String
        Settle()
        Dim parts As String() = command.Split(" "c)
        Select Case parts(0)
            Case "GETAZ"
                Return "OK " & AzText()
            Case "GOAZ"
                Dim target As Integer
                If parts.Length < 2 OrElse Not Integer.TryParse(parts(1), target) Then Return "ERR " & command
                If Not Known Then Return "Dome azimuth unknown, send INIT"
                target = CInt(MountModel.Norm360(target))
                Dim cw As Double = MountModel.Norm360(target - StartAz)
                If cw <= 180 Then Turn(1, cw) Else Turn(-1, 360 - cw)
                GotoAz = target
                Return "OK " & Format(target, "000")
            Case "?"
                Dim gotoText As String = "-01"
                If GotoAz >= 0 Then gotoText = Format(GotoAz, "000")
                Return "OK " & If(Dir <> 0, "1", "0") & "," & AzText() & "," & gotoText & ",0," & If(Emulator, "1", "0")
            Case "STOP"
                Turn(0, 0)
                GotoAz = -1
                Homing = False
                Return "OK " & AzText()
            Case "MOVE"
                GotoAz = -1
                Select Case If(parts.Length > 1, parts(1), "")
                    Case "0" : Turn(0, 0)
                    Case "1" : Turn(-1, Double.PositiveInfinity)
                    Case "2" : Turn(1, Double.PositiveInfinity)
                    Case Else : Return "ERR " & command
                End Select
                Return "OK " & AzText()
            Case "V"
                Return Version
            Case "INIT"
                GotoAz = -1
                Known = False
                Homing = True
                Turn(1, HomingSeconds * DegreesPerSecond)
                Return "OK homing"
            Case "MODE"
                Select Case If(parts.Length > 1, parts(1), "")
                    Case "0" : Emulator = False
                    Case "1" : Emulator = True
                    Case Else : Return "ERR " & command
                End Select
                Return "OK " & If(Emulator, "1", "0")
            Case "HELP"
                Dim sb As New StringBuilder()
                For i As Integer = 0 To Commands.GetUpperBound(0)
                    sb.Append(Commands(i, 0).PadRight(8) & Commands(i, 1) & vbCrLf)
                Next
                Return sb.ToString() & Chr(3)
        End Select
        Return "ERR " & command
    End Function

    ' ---- UDP locate ----

    Private Sub ListenLocate(listenAddress As String, listenPort As Integer, answerPort As Integer)
        Dim u As UdpClient = OpenLocate(listenAddress, listenPort)
        Dim t As New Thread(Sub() LocateLoop(u, listenAddress, listenPort, answerPort))
        t.IsBackground = True
        t.Start()
    End Sub

    Private Function OpenLocate(listenAddress As String, listenPort As Integer) As UdpClient
        Dim u As New UdpClient(New IPEndPoint(IPAddress.Parse(listenAddress), listenPort))
        SyncLock UdpListeners
            UdpListeners.Add(u)
        End SyncLock
        Return u
    End Function

    ' When the answer goes to the port the request came in on (mask mode), the asker listens
    ' on that same port of this host right after sending, so this socket is closed at once and
    ' opened again once the asker has let the port go.
    Private Sub LocateLoop(u As UdpClient, listenAddress As String, listenPort As Integer, answerPort As Integer)
        Try
            Do
                Dim from As New IPEndPoint(IPAddress.Any, 0)
                Dim request As String = Encoding.ASCII.GetString(u.Receive(from))
                If answerPort = listenPort Then u.Close()
                If request = "Request Dome Controller IP" Then
                    ' The asker opens its listening socket only after sending.
                    Thread.Sleep(300)
                    Dim text As Byte() = Encoding.ASCII.GetBytes("NCO Dome Controller " & Address & ":" & DataPort)
                    Using sender As New UdpClient(New IPEndPoint(IPAddress.Parse(Address), 0))
                        sender.Send(text, text.Length, New IPEndPoint(from.Address, answerPort))
                    End Using
                End If
                Do While answerPort = listenPort AndAlso u.Client Is Nothing
                    If Stopped Then Exit Sub
                    Try
                        u = OpenLocate(listenAddress, listenPort)
                    Catch ex As SocketException         ' still held by the asker
                        Thread.Sleep(500)
                    End Try
                Loop
            Loop
        Catch ex As SocketException             ' closed by Stop
        Catch ex As ObjectDisposedException
        End Try
    End Sub

    ' ---- web page ----

    Private Sub ServeWeb(stream As NetworkStream)
        Dim requestLine As String = ReadUntil(stream, ChrW(10))
        If requestLine Is Nothing Then Exit Sub
        Do                                      ' the rest of the request head
            Dim line As String = ReadUntil(stream, ChrW(10))
            If line Is Nothing OrElse line.Trim() = "" Then Exit Do
        Loop
        Dim parts As String() = requestLine.Split(" "c)
        Dim path As String = If(parts.Length > 1, parts(1), "")
        Dim body As String
        Dim status As String = "200 OK"
        SyncLock Me
            Settle()
            Select Case path
                Case "/"
                    body = "<html><head><title>NCO Dome</title></head><body><h1>NCO Dome Controller</h1>" &
                        "<p>Azimuth: " & If(Known, Format(StartAz, "0.0"), "unknown") & "</p>" &
                        "<p>Goto: " & If(GotoAz >= 0, CStr(GotoAz), "none") & "</p>" &
                        "<p>Motor: " & If(Dir > 0, "CW", If(Dir < 0, "CCW", "off")) & "</p>" &
                        "<p>Emulator: " & If(Emulator, "on", "off") & "</p>" &
                        "<p><a href=""/settings.html"">Settings</a></p></body></html>"
                Case "/settings.html"
                    body = "<html><head><title>NCO Dome Settings</title></head><body><h1>Settings</h1>" &
                        "<p>Address: " & Address & ":" & DataPort & "</p>" &
                        "<p>Rate: " & Format(DegreesPerSecond, "0.0") & " deg/s</p>" &
                        "<p>Home azimuth: " & Format(HomeAz, "000") & "</p>" &
                        "<p>Home found: " & If(Known, "yes", "no") & "</p></body></html>"
                Case Else
                    status = "404 Not Found"
                    body = "<html><body>" & path & " not found</body></html>"
            End Select
        End SyncLock
        Send(stream, "HTTP/1.0 " & status & vbCrLf & "Content-Type: text/html" & vbCrLf &
             "Content-Length: " & body.Length & vbCrLf & vbCrLf & body)
    End Sub
End Class
