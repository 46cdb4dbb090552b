Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The program as My.MyApplication runs it: Form1 on its own UI thread with a message loop, its
''' settings pointed at the loopback stand-ins, which run in this process. Tests act on the UI
''' thread through Run, as a user's clicks would.
''' </summary>
Friend Module App

    Private UiThread As Thread
    Private Main As PrinoLia.Form1

    ReadOnly Property Form1 As PrinoLia.Form1
        Get
            Start()
            Return Main
        End Get
    End Property

    Private Sub Start()
        If UiThread IsNot Nothing Then Return
        MountServer.Start("127.0.0.1", 7777)
        NcoDomeServer.Start("127.0.0.2", 7777)
        AgfDomeServer.Start("127.0.0.3", 7777)
        PowerBoxServer.Start("127.0.0.1", 30704)
        With PrinoLia.My.Settings
            .ComPort = "Network"
            .APipAddress = "127.0.0.1"
            .APipPort = 7777
            .DomeIP = "127.0.0.2"
            .AGFipAddress = "127.0.0.3"
            .XportIP = "127.0.0.1"
            .XportPort = 30704
            .DomesFile = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "VelreFen Domes.txt")
            .NeedUpgrade = False
        End With
        Dim shown As New ManualResetEventSlim
        UiThread = New Thread(Sub()
                                  Main = PrinoLia.My.MyProject.Forms.Form1
                                  AddHandler Main.Shown, Sub() shown.Set()
                                  Application.Run(Main)
                              End Sub)
        UiThread.SetApartmentState(ApartmentState.STA)
        UiThread.IsBackground = True
        UiThread.Start()
        Assert.True(shown.Wait(60000), "Form1 did not show")
    End Sub

    ''' <summary>Runs an action on the UI thread; a modal box or hang fails the test after 30 s.</summary>
    Function Run(Of T)(action As Func(Of T)) As T
        Dim f = Form1
        Dim result As T
        Dim failure As Exception = Nothing
        Dim done As New ManualResetEventSlim
        f.BeginInvoke(Sub()
                          Try
                              result = action()
                          Catch ex As Exception
                              failure = ex
                          End Try
                          done.Set()
                      End Sub)
        Assert.True(done.Wait(30000), "UI action did not finish (a modal box is open?)")
        If failure IsNot Nothing Then Throw New Exception("UI action failed", failure)
        Return result
    End Function

    Sub Run(action As Action)
        Run(Function()
                action()
                Return True
            End Function)
    End Sub

    ''' <summary>Waits on the test thread while the UI thread goes on (timers, replies).</summary>
    Function WaitFor(condition As Func(Of Boolean), Optional seconds As Integer = 20) As Boolean
        Dim until = Date.Now.AddSeconds(seconds)
        While Date.Now < until
            If Run(condition) Then Return True
            Thread.Sleep(200)
        End While
        Return False
    End Function

End Module
