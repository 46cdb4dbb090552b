' Stand-ins for the devices PrinoLia drives: started by the README's start command.
' Arguments name what to start (default: all): "mount".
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

        ' Other device stand-ins start here, each as XxxServer.Start(address, port).

        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub
End Module
