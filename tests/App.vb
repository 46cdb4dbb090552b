Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Each test begins from the program as it is after its start (App.Reset).</summary>
Public MustInherit Class FromStart
    Protected Sub New()
        Reset()
    End Sub
End Class

''' <summary>
''' The program as My.MyApplication runs it: Form1 on its own UI thread with a message loop, its
''' settings pointed at the loopback stand-ins, which run in this process. Tests act on the UI
''' thread through Run, as a user's clicks would.
''' </summary>
Friend Module App

    Private UiThread As Thread
    Private Main As PrinoLia.Form1
    Private Console0 As IO.TextWriter
    ''' <summary>The windows shown and the timers running once the program had started.</summary>
    Private StartState As List(Of Object)

    ''' <summary>Loopback prefix of the stand-ins (PRINOLIA_TEST_NET, default 127.0.0): mount,
    ''' power box and focusers .1, NCO dome .2, AGF dome .3.</summary>
    Friend ReadOnly Net As String = If(Environment.GetEnvironmentVariable("PRINOLIA_TEST_NET"), "127.0.0")

    ReadOnly Property Form1 As PrinoLia.Form1
        Get
            Start()
            Return Main
        End Get
    End Property

    Private Sub Start()
        If UiThread IsNot Nothing Then Return
        ' Serial links (see Link) are made in a folder of their own, the program's working folder.
        Environment.CurrentDirectory = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "prinolia-" & Process.GetCurrentProcess().Id)).FullName
        MountServer.Start(Net & ".1", 7777)
        NcoDomeServer.Start(Net & ".2", 7777)
        AgfDomeServer.Start(Net & ".3", 7777)
        PowerBoxServer.Start(Net & ".1", 30704)
        AgfFocuserServer.Start(Net & ".1", 7801)
        MoonLiteServer.Start(Net & ".1", 7802)
        With PrinoLia.My.Settings
            .ComPort = "Network"
            .APipAddress = Net & ".1"
            .APipPort = 7777
            .DomeIP = Net & ".2"
            .AGFipAddress = Net & ".3"
            .XportIP = Net & ".1"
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
        Console0 = Console.Out
        StartState = CType(Main.Invoke(Function() ShownForms().Concat(Running()).ToList()), List(Of Object))
    End Sub

    Private Function ShownForms() As IEnumerable(Of Object)
        Return Application.OpenForms.Cast(Of Form)().Where(Function(o) o.Visible).ToList()
    End Function

    Private Function Running() As IEnumerable(Of Object)
        Return Application.OpenForms.Cast(Of Form)().SelectMany(
            Function(o) o.GetType().GetFields(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).
                Where(Function(field) field.FieldType Is GetType(Windows.Forms.Timer)).
                Select(Function(field) field.GetValue(o))).
            Where(Function(t) t IsNot Nothing AndAlso CType(t, Windows.Forms.Timer).Enabled).ToList()
    End Function

    ''' <summary>
    ''' Puts the program back as it is after its start, whatever ran before: the COM port 2,
    ''' mount, dome, power box and focuser links closed through their own buttons, the address
    ''' the mount is reached on, only the windows shown and the timers running then, the stand-in
    ''' sky as it starts and Console.Out the runner's.
    ''' </summary>
    Sub Reset()
        Dim f = Form1
        Console.SetOut(Console0)
        Run(Sub()
                If Ctl(Of IO.Ports.SerialPort)(f, "SerialPort2").IsOpen Then Ctl(Of Button)(f, "ButtonConnect2").PerformClick()
                Ctl(Of ToolStripMenuItem)(f, "ToolStripMenuItemRDadjust").Checked = False
                Dim ports = Ctl(Of ToolStripComboBox)(f, "ToolStripComboBoxCom")
                If f.IsConnected Then ports.SelectedItem = "ASCOM" : f.ButtonConnect.PerformClick()
                If f.SerialPort1.IsOpen Then ports.SelectedItem = f.SerialPort1.PortName : f.ButtonConnect.PerformClick()
                ports.SelectedItem = "Network"
                If f.SocketIsOpen Then f.ButtonConnect.PerformClick()
                f.APipAddress = Net & ".1"
                f.APipPort = 7777
                Dim dome = PrinoLia.My.MyProject.Forms.Form_Dome
                dome.DisconnectDome()
                dome.ConnectDSRport.Checked = False
                If f.PwrBoxConnected Then PrinoLia.My.MyProject.Forms.Form_ControlP.ButtonPower.PerformClick()
                For Each focuser In Application.OpenForms.Cast(Of Form)().Where(Function(o) TypeOf o Is PrinoLia.Form_FocusAGF Or TypeOf o Is PrinoLia.Form_FocusML).ToList()
                    If Ctl(Of IO.Ports.SerialPort)(focuser, "SerialPort1").IsOpen Then Ctl(Of Button)(focuser, "ButtonConnect").PerformClick()
                Next
                For Each o In ShownForms().Except(StartState).ToList()
                    CType(o, Form).Hide()
                Next
                For Each t In Running().Except(StartState).ToList()
                    CType(t, Windows.Forms.Timer).Stop()
                Next
            End Sub)
        ResetSky()
    End Sub

    ''' <summary>
    ''' Links a COM port name in the program's working folder to a stand-in's TCP port, as
    ''' stubs/start.sh does (socat; tests/run.sh preloads the pty shim).
    ''' </summary>
    Sub Link(portName As String, host As String, port As Integer)
        Dim name = IO.Path.Combine(Environment.CurrentDirectory, portName)
        If IO.File.Exists(name) Then Return
        Process.Start("socat", "pty,link=" & name & ",raw,echo=0 tcp:" & host & ":" & port)
        Dim until = Date.Now.AddSeconds(5)
        While Not IO.File.Exists(name) And Date.Now < until
            Thread.Sleep(50)
        End While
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
        If Not done.Wait(30000) Then
            ' A modal box holds the action: name it and close it, so the next tests can go on.
            Dim boxes = ""
            Dim closed As New ManualResetEventSlim
            f.BeginInvoke(Sub()
                              For Each box In Application.OpenForms.Cast(Of Form)().Where(Function(o) o.Modal).ToList()
                                  Dim text = box.GetType().GetField("msgbox_text", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
                                  boxes &= "[" & box.Text & ": " & If(text Is Nothing, "", text.GetValue(box)) & "] "
                                  box.Close()
                              Next
                              closed.Set()
                          End Sub)
            closed.Wait(5000)
            Assert.True(False, "UI action did not finish; modal boxes: " & boxes)
        End If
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
