' Common part of the device stand-ins (not a device itself): TCP listeners on loopback
' addresses, each connected client served on its own background thread, replies written
' in one send with NoDelay, and Stop to close everything.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Public Class StandInServer
    Private ReadOnly Listeners As New List(Of TcpListener)
    Private ReadOnly Clients As New List(Of TcpClient)

    ' Listens on address:port and hands every accepted client's stream to serve.
    Protected Sub Listen(address As String, port As Integer, serve As Action(Of NetworkStream))
        Dim listener As New TcpListener(IPAddress.Parse(address), port)
        listener.Start()
        Listeners.Add(listener)
        Dim t As New Thread(Sub() AcceptLoop(listener, serve))
        t.IsBackground = True
        t.Start()
    End Sub

    Private Sub AcceptLoop(listener As TcpListener, serve As Action(Of NetworkStream))
        Try
            Do
                Dim client As TcpClient = listener.AcceptTcpClient()
                client.NoDelay = True
                SyncLock Clients
                    Clients.Add(client)
                End SyncLock
                Dim t As New Thread(Sub() ServeClient(client, serve))
                t.IsBackground = True
                t.Start()
            Loop
        Catch ex As SocketException         ' the listener was stopped
        Catch ex As ObjectDisposedException
        Catch ex As InvalidOperationException   ' stopped before the first accept
        End Try
    End Sub

    Private Sub ServeClient(client As TcpClient, serve As Action(Of NetworkStream))
        Try
            serve(client.GetStream())
        Catch ex As IOException             ' the client went away or Stop closed it
        Catch ex As ObjectDisposedException
        Catch ex As SocketException
        Finally
            client.Close()
            SyncLock Clients
                Clients.Remove(client)
            End SyncLock
        End Try
    End Sub

    Public Overridable Sub [Stop]()
        For Each listener As TcpListener In Listeners
            listener.Stop()
        Next
        SyncLock Clients
            For Each client As TcpClient In Clients
                client.Close()
            Next
            Clients.Clear()
        End SyncLock
    End Sub

    ' Writes the whole reply with one Write.
    Protected Shared Sub Send(stream As NetworkStream, text As String)
        Dim bytes As Byte() = Encoding.ASCII.GetBytes(text)
        stream.Write(bytes, 0, bytes.Length)
    End Sub

    ' Reads up to and including the terminator; Nothing when the client has closed.
    Protected Shared Function ReadUntil(stream As NetworkStream, terminator As Char) As String
        Dim sb As New StringBuilder()
        Do
            Dim b As Integer = stream.ReadByte()
            If b < 0 Then Return Nothing
            sb.Append(ChrW(b))
            If ChrW(b) = terminator Then Return sb.ToString()
        Loop
    End Function

    ' Reads what one Read returns (commands without a terminator); Nothing when closed.
    Protected Shared Function ReadChunk(stream As NetworkStream) As String
        Dim buffer(255) As Byte
        Dim n As Integer = stream.Read(buffer, 0, buffer.Length)
        If n = 0 Then Return Nothing
        Return Encoding.ASCII.GetString(buffer, 0, n)
    End Function

    ' Seconds since a moment, from the wall clock.
    Protected Shared Function SecondsSince(moment As DateTime) As Double
        Return (DateTime.Now - moment).TotalSeconds
    End Function
End Class
