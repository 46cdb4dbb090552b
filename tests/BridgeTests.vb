Imports System.IO.Ports

' The COM port 2 bridge: another program writes mount commands on COM12, PrinoLia listens on COM2
' (a socat pty pair), relays them to the stand-in mount and writes the replies back.

Public Class BridgeTests
    Inherits FromStart
    Implements IClassFixture(Of BridgeTests.OtherProgram), IDisposable

    ''' <summary>The socat pty pair COM2 - COM12 and the other program's end of it.</summary>
    Public Class OtherProgram
        Implements IDisposable

        Private ReadOnly Pair As Process
        Friend ReadOnly Port As SerialPort

        Public Sub New()
            Dim f = App.Form1
            Dim dir = Environment.CurrentDirectory
            Pair = Process.Start("socat", "pty,link=" & dir & "/COM2,raw,echo=0 pty,link=" & dir & "/COM12,raw,echo=0")
            Dim until = Date.Now.AddSeconds(5)
            While Not (IO.File.Exists(dir & "/COM2") And IO.File.Exists(dir & "/COM12")) And Date.Now < until
                Threading.Thread.Sleep(50)
            End While
            Port = New SerialPort("COM12", 9600) With {.ReadTimeout = 5000}
            Port.Open()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Port.Close()
            Pair.Kill()
        End Sub
    End Class

    Private ReadOnly Other As SerialPort

    Public Sub New(link As OtherProgram)
        Other = link.Port
        ConnectMount()
        Run(Sub()
                Dim com2 = Ctl(Of ComboBox)(App.Form1, "ComboBoxCom2")
                com2.SelectedIndex = com2.Items.IndexOf("COM2")
                Ctl(Of Button)(App.Form1, "ButtonConnect2").PerformClick()
                Assert.Equal("Disconnect 2", Ctl(Of Button)(App.Form1, "ButtonConnect2").Text)
            End Sub)
    End Sub

    ''' <summary>Port 2 is closed before the fixture ends the pty pair under it; the rest is Reset's.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Run(Sub()
                If Ctl(Of SerialPort)(App.Form1, "SerialPort2").IsOpen Then Ctl(Of Button)(App.Form1, "ButtonConnect2").PerformClick()
            End Sub)
    End Sub

    ''' <summary>Writes as the other program and reads the reply up to its last character.</summary>
    Private Function Ask(command As String, replyEnd As String) As String
        Other.Write(command)
        Dim reply = ""
        Do
            reply &= ChrW(Other.ReadChar())
        Loop Until reply.EndsWith(replyEnd)
        Return reply
    End Function

    Private Shared Function Hours(text As String) As Double
        Dim p = text.TrimEnd("#"c).Split(":"c)
        Return Val(p(0)) + Val(p(1)) / 60 + Val(p(2)) / 3600
    End Function

    <Fact>
    Public Sub CommandsAreRelayedToTheMountAndRepliesWrittenBack()
        Assert.Equal("A", Ask(ChrW(6), "A"))
        ' An ACK that arrives with a command: both are answered.
        Assert.Equal("AWest#", Ask(ChrW(6) & ":pS#", "#"))
        Dim ra = Ask(":GR#", "#")
        Assert.Equal(MountModel.Instance.Ra, Hours(ra), 2)
        Assert.Equal("West#", Ask(":pS#", "#"))
        Assert.Equal("1", Ask(":Sr 10:00:00#", "1"))
        Assert.Equal(10, MountModel.Instance.TargetRa, 6)
        Assert.Equal("1", Ask(":Sd +20*00:00#", "1"))
        Assert.Equal(20, MountModel.Instance.TargetDec, 6)
        ' A command without reply is relayed and nothing is written back.
        Other.Write(":RT9#")
        Assert.True(WaitFor(Function() MountModel.Instance.TrackCode = 9))
        Assert.Equal("West#", Ask(":pS#", "#"))
        Run(Sub() Ctl(Of Button)(App.Form1, "ButtonConnect2").PerformClick())
        Run(Sub() Assert.Equal("Connect 2", Ctl(Of Button)(App.Form1, "ButtonConnect2").Text))
    End Sub

    <Fact>
    Public Sub J2000ModeConvertsTargetsAndPositions()
        Run(Sub() Ctl(Of ToolStripMenuItem)(App.Form1, "ToolStripMenuItemRDadjust").PerformClick())
        ' :Sr is held and answered at once; :Sd sends both, converted to today's equinox.
        Assert.Equal("1", Ask(":Sr 10:00:00#", "1"))
        Assert.Equal("1", Ask(":Sd +20*00:00#", "1"))
        Assert.InRange(Math.Abs(MountModel.Instance.TargetRa - 10) * 60, 0.2, 3)
        Assert.NotEqual(20, MountModel.Instance.TargetDec)
        ' :GR answers the mount's position in J2000, and the :GD after it the matching Dec.
        Dim raJ2000 = Hours(Ask(":GR#", "#"))
        Assert.InRange(Math.Abs(MountModel.Instance.Ra - raJ2000) * 60, 0.2, 3)
        Assert.Matches("^[+-]\d\d\*\d\d:\d\d#$", Ask(":GD#", "#"))
        ' A :GD with no :GR before it is answered too.
        Assert.Matches("^[+-]\d\d\*\d\d:\d\d#$", Ask(":GD#", "#"))
    End Sub

End Class
