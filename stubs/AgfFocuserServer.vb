' Stand-in for the AGF two-motor focuser box (Form_FocusAGF.SerialPort1, reached through a
' COM port link): motor 1 ":F-# :F+# :F-NNNN# :F+NNNN# :FQ#", motor 2 the same with "O",
' ":V#", ":I#", ":D1#/:D0#". Each command is answered with one CR-terminated line. A motor's
' position is its run time in ms (out positive), worked out from the wall clock when asked.
Imports System.Net.Sockets

Public Class AgfFocuserServer
    Inherits StandInServer

    Private Const Version As String = "AGF focus box 1.0"

    Private Class Motor
        Public StartCount As Double         ' ms of run time, out positive, at MoveStart
        Public Dir As Integer               ' 1 out, -1 in, 0 stopped
        Public MoveStart As DateTime = DateTime.Now
        Public RunMs As Double              ' how long this run lasts

        ' Brings the run up to now, ending it when its time is over.
        Public Sub Settle()
            Dim ran As Double = (DateTime.Now - MoveStart).TotalMilliseconds
            If Dir <> 0 Then
                If ran >= RunMs Then
                    StartCount += Dir * RunMs
                    Dir = 0
                Else
                    StartCount += Dir * ran
                    RunMs -= ran
                End If
            End If
            MoveStart = DateTime.Now
        End Sub

        Public Sub Run(direction As Integer, ms As Double)
            Settle()
            Dir = direction
            RunMs = ms
            MoveStart = DateTime.Now
        End Sub

        Public Function State() As String
            Return If(Dir > 0, "out", If(Dir < 0, "in", "stopped")) & ", count " & Format(StartCount, "0")
        End Function
    End Class

    Private ReadOnly Motors As Motor() = {New Motor(), New Motor()}
    Private Debug As Boolean = False

    Public Shared Function Start(address As String, port As Integer) As AgfFocuserServer
        Dim server As New AgfFocuserServer()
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
            Send(stream, reply & vbCr)
        Loop
    End Sub

    Private Function Answer(command As String) As String
        Motors(0).Settle()
        Motors(1).Settle()
        Dim c As String = command.TrimStart(":"c).TrimEnd("#"c)
        Select Case c
            Case "V"
                Return Version
            Case "I"
                Motors(0).Run(0, 0)
                Motors(1).Run(0, 0)
                Return "Init, M1 " & Motors(0).State() & ", M2 " & Motors(1).State()
            Case "D0", "D1"
                Debug = (c = "D1")
                Return "Debug " & If(Debug, "on", "off")
        End Select
        If c.Length >= 2 AndAlso (c(0) = "F"c OrElse c(0) = "O"c) Then
            Dim number As Integer = If(c(0) = "F"c, 1, 2)
            Dim m As Motor = Motors(number - 1)
            Dim ms As Integer
            If c(1) = "Q"c AndAlso c.Length = 2 Then
                m.Run(0, 0)
                Return "M" & number & " stop, " & m.State()
            ElseIf c(1) = "-"c OrElse c(1) = "+"c Then
                Dim direction As Integer = If(c(1) = "+"c, 1, -1)
                If c.Length = 2 Then
                    m.Run(direction, Double.PositiveInfinity)
                    Return "M" & number & " " & m.State()
                ElseIf Integer.TryParse(c.Substring(2), ms) Then
                    m.Run(direction, ms)
                    Return "M" & number & " " & ms & " ms " & m.State()
                End If
            End If
        End If
        Return "Unknown " & command
    End Function
End Class
