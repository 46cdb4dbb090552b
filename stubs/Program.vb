' Stand-ins for the devices PrinoLia drives: started by the README's start command.
' Arguments name what to start (default: all): "mount", "domes", "powerbox", "focusers".
Module Program
    Sub Main(args As String())
        Dim all As Boolean = args.Length = 0
        If all Or args.Contains("mount") Then
            MountServer.Start("127.0.0.1", 7777)
            Try
                MountServer.Start("127.0.0.1", 23) 'CP4 framing; needs the right to bind port 23
            Catch ex As Exception
                Console.WriteLine("Mount on port 23 skipped: " & ex.Message)
            End Try
        End If

        If all Or args.Contains("domes") Then
            NcoDomeServer.Start("127.0.0.2", 7777)
            AgfDomeServer.Start("127.0.0.3", 7777)
        End If
        If all Or args.Contains("powerbox") Then PowerBoxServer.Start("127.0.0.1", 30704)
        If all Or args.Contains("focusers") Then
            AgfFocuserServer.Start("127.0.0.1", 7801)
            MoonLiteServer.Start("127.0.0.1", 7802)
        End If

        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub
End Module
