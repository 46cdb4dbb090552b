' Stand-in for the XPort relay power box (Form_ControlP tab 2, TCP XportIP:XportPort): 9-byte
' frames; 19 asks for the relay states, 27 sets the relays picked by byte 1 to the bits of
' byte 5. Every frame is answered with 9 bytes: the command byte, then the relay bits (bit 0
' relay 1 .. bit 2 relay 3).
Imports System.Net.Sockets

Public Class PowerBoxServer
    Inherits StandInServer

    Private Relays As Integer = 0

    Public Shared Function Start(address As String, port As Integer) As PowerBoxServer
        Dim server As New PowerBoxServer()
        server.Listen(address, port, AddressOf server.Serve)
        Return server
    End Function

    Private Sub Serve(stream As NetworkStream)
        Dim frame(8) As Byte
        Do
            Dim got As Integer = 0
            Do While got < frame.Length
                Dim n As Integer = stream.Read(frame, got, frame.Length - got)
                If n = 0 Then Exit Sub
                got += n
            Loop
            Dim reply(8) As Byte
            SyncLock Me
                If frame(0) = 27 Then Relays = (Relays And Not frame(1)) Or (frame(5) And frame(1))
                reply(0) = frame(0)
                reply(1) = CByte(Relays And 7)
            End SyncLock
            stream.Write(reply, 0, reply.Length)
        Loop
    End Sub
End Class
