' Stand-in for the mount's TCP link (the "Network" entry of the port list), and through socat and
' a pty for its serial port too: answers the mount's text commands from a MountModel. Started on
' port 23 it speaks like a CP4 board's Ethernet port: version "VCP4-...", 17-character status
' word, and every reply followed by a line feed.
Imports System.Globalization
Imports System.Net.Sockets
Imports System.Text

Public Class MountServer
    Inherits StandInServer

    Private ReadOnly Model As MountModel = MountModel.Instance
    Private ReadOnly Address As String 'answered to :ICp#
    Private ReadOnly Cp4 As Boolean
    Private GotoAltAz As Boolean 'the last target pair set was :Sa/:Sz

    Private Sub New(address As String, cp4 As Boolean)
        Me.Address = address
        Me.Cp4 = cp4
    End Sub

    ''' <summary>Listens on address:port (port 23 = CP4 framing) on a background thread.</summary>
    Public Shared Function Start(address As String, port As Integer) As MountServer
        Dim server As New MountServer(address, port = 23)
        server.Listen(address, port, AddressOf server.Serve)
        Console.WriteLine("Mount on " & address & ":" & port & If(port = 23, " (CP4 framing)", ""))
        Return server
    End Function

    Private Sub Serve(stream As NetworkStream)
        Dim buf(1023) As Byte
        Dim pending As String = ""
        Try
            Do
                Dim n As Integer = stream.Read(buf, 0, buf.Length)
                If n = 0 Then Exit Do
                pending &= Encoding.ASCII.GetString(buf, 0, n)
                Dim cut As Integer = pending.LastIndexOf("#"c)
                If cut < 0 Then Continue Do
                For Each cmd In pending.Substring(0, cut).Split("#"c)
                    Dim reply As String
                    Try
                        reply = Answer(cmd & "#")
                    Catch ex As FormatException 'a value it cannot read (":SC02/31/27#", ":Sr :GR#") is refused, not hung up on
                        reply = "0"
                    End Try
                    If reply IsNot Nothing Then Send(stream, If(Cp4, reply & vbLf, reply))
                Next
                pending = pending.Substring(cut + 1)
            Loop
        Catch ex As Exception
            Console.WriteLine("Mount client: " & ex.Message)
        End Try
    End Sub

    ''' <summary>The reply to one command (ending in "#"), or Nothing for commands without one.</summary>
    Private Function Answer(cmd As String) As String
        Dim m As MountModel = Model
        Dim arg As String = If(cmd.Length > 4, cmd.Substring(3, cmd.Length - 4), "")
        Select Case cmd
            Case ":GR#" : Return Hms(m.Ra) & "#"
            Case ":GD#" : Return Dms(m.Dec, 2) & "#"
            Case ":GS#" : Return Hms(m.Lst) & "#"
            Case ":GA#" : Return Dms(m.Altitude, 2) & "#"
            Case ":GZ#" : Return Dms(m.Azimuth, 3) & "#"
            Case ":Gt#" : Return Dms(m.Latitude, 2) & "#"
            Case ":Gg#" : Return Dms(-m.Longitude, 3) & "#" 'west positive
            Case ":GL#" : Return Hms(m.LocalTime().TimeOfDay.TotalHours) & "#"
            Case ":GC#" : Return m.LocalTime().ToString("MM/dd/yy", CultureInfo.InvariantCulture) & "#"
            Case ":GM#" : Return If(m.MeridianDelay < 0, "-", "") & Hms(Math.Abs(m.MeridianDelay)) & "#"
            Case ":pS#" : Return If(m.PierWest, "West#", "East#")
            Case ":GG#" : Return m.UtcOffset.ToString("+00.0;-00.0", CultureInfo.InvariantCulture) & "#"
            Case ":V#" : Return If(Cp4, "VCP4-P02-01#", "V2#")
            Case ":GOS#" : Return StatusWord()
            Case ":ICp#" : Return Address & "#"
            Case ":CMR#", ":CM#"
                m.SyncToTarget()
                Return ("Synced " & Hms(m.Ra) & " " & Dms(m.Dec, 2)).PadRight(32) & "#"
            Case ":Mn#" : m.MoveAxis(1, m.MoveDegSec)
            Case ":Ms#" : m.MoveAxis(1, -m.MoveDegSec)
            Case ":Me#" : m.MoveAxis(0, m.MoveDegSec)
            Case ":Mw#" : m.MoveAxis(0, -m.MoveDegSec)
            Case ":Q#" : m.StopAll()
            Case ":Qn#", ":Qs#" : m.MoveAxis(1, 0)
            Case ":Qe#", ":Qw#" : m.MoveAxis(0, 0)
            Case ":RG0#", ":RG1#", ":RG2#"
                m.GuideRate = {0.25, 0.5, 1}(Val(arg))
                m.UseGuideRate = True
            Case ":RC0#", ":RC1#", ":RC2#", ":RC3#"
                m.CentreRate = {12, 64, 600, 1200}(Val(arg))
                m.UseGuideRate = False
            Case ":RS0#", ":RS1#", ":RS2#" : m.SlewRate = {600, 900, 1200}(Val(arg))
            Case ":RT0#", ":RT1#", ":RT2#", ":RT9#" : m.TrackCode = Val(arg)
            Case ":F-#" : m.Focus(-1)
            Case ":F+#" : m.Focus(1)
            Case ":FQ#" : m.Focus(0)
            Case ":FF#" : m.FocusFast = True
            Case ":FS#" : m.FocusFast = False
            Case ":MS#"
                Dim alt, az As Double
                If GotoAltAz Then
                    alt = m.TargetAlt
                Else
                    MountModel.HaDecToAltAz(m.Lst * 15 - m.TargetRa * 15, m.TargetDec, m.Latitude, alt, az)
                End If
                If alt < 0 Then Return "1" 'below the horizon: refused
                If GotoAltAz Then m.SlewToAltAz(m.TargetAz, m.TargetAlt) Else m.SlewToTarget()
                Return "0"
        End Select

        Select Case Left(cmd, 3)
            Case ":Rc" : m.CentreRate = Val(arg) : m.UseGuideRate = False
            Case ":Rs" : m.SlewRate = Val(arg)
            Case ":RR" 'answered (the COM port 2 bridge reads a "#" reply), unlike :RD
                m.CustomRaRate = Val(arg)
                Return m.CustomRaRate.ToString("+000.00000;-000.00000", CultureInfo.InvariantCulture) & "#"
            Case ":RD" : m.CustomDecRate = Val(arg)
            Case ":Sr" : m.TargetRa = Sexa(arg) : GotoAltAz = False : Return "1"
            Case ":Sd" : m.TargetDec = Sexa(arg) : GotoAltAz = False : Return "1"
            Case ":Sa" : m.TargetAlt = Sexa(arg) : GotoAltAz = True : Return "1"
            Case ":Sz" : m.TargetAz = Sexa(arg) : GotoAltAz = True : Return "1"
            Case ":St" : m.Latitude = Sexa(arg) : Return "1"
            Case ":Sg" : m.Longitude = -Sexa(arg) : Return "1"
            Case ":SM" : m.MeridianDelay = Sexa(arg) : Return "1"
            Case ":SG" 'answered with the offset now held, as :GG gives it (the bridge reads up to "#")
                m.UtcOffset = Val(arg)
                Return m.UtcOffset.ToString("+00.0;-00.0", CultureInfo.InvariantCulture) & "#"
            Case ":Br" : m.BacklashRa = Val(arg) : Return "1"
            Case ":Bd" : m.BacklashDec = Val(arg) : Return "1"
            Case ":SL"
                m.SetLocal(m.LocalTime().Date + TimeSpan.FromHours(Sexa(arg)))
                Return "1"
            Case ":SC"
                Dim d As Date = Date.ParseExact(arg.Trim(), "MM/dd/yy", CultureInfo.InvariantCulture)
                m.SetLocal(d + m.LocalTime().TimeOfDay)
                Return "1" & ("Date set " & m.LocalTime().ToString("MM/dd/yy", CultureInfo.InvariantCulture)).PadRight(64) & "#"
        End Select
        Return Nothing
    End Function

    ''' <summary>
    ''' The :GOS# word: park, tracking (0 lunar 1 solar 2 sidereal 9 stop), Dec rate (9 none, C
    ''' custom), slewing, E/W move, N/S move, guide rate, centre rate, slew rate, PEC, fault, then
    ''' "00#" (14 characters), or on CP4 RA/Dec reversal and rate-table index plus "00#" (17).
    ''' </summary>
    Private Function StatusWord() As String
        Dim m As MountModel = Model
        Dim ew As Double = m.AxisRate(0), ns As Double = m.AxisRate(1)
        Dim centreTable As Double() = If(Cp4, New Double() {12, 64, 200, 600, 1200, 0.25, 0.5, 1}, New Double() {12, 64, 600, 1200})
        Dim centre As Integer = Array.IndexOf(centreTable, m.CentreRate)
        Dim slew As Integer = Array.IndexOf(New Double() {600, 900, 1200}, m.SlewRate)
        Dim w As String = "0" &
            m.TrackCode &
            If(m.CustomDecRate <> 0, "C", "9") &
            If(m.Slewing, "S", "0") &
            If(ew > 0, "E", If(ew < 0, "W", "0")) &
            If(ns > 0, "N", If(ns < 0, "S", "0")) &
            Array.IndexOf(New Double() {0.25, 0.5, 1}, m.GuideRate) &
            If(centre < 0, "C", CStr(centre)) &
            If(slew < 0, "C", CStr(slew)) &
            "O" & "0"
        If Cp4 Then w &= "000"
        Return w & "00#"
    End Function

    ''' <summary>Hours (or degrees) as HH:MM:SS.S.</summary>
    Private Shared Function Hms(h As Double) As String
        Dim t As Long = CLng(Math.Round(h * 36000)) Mod 864000
        If t < 0 Then t += 864000
        Return (t \ 36000).ToString("00") & ":" & (t \ 600 Mod 60).ToString("00") & ":" & (t \ 10 Mod 60).ToString("00") & "." & (t Mod 10)
    End Function

    ''' <summary>Degrees as sD*MM:SS with the given number of degree digits; the sign is always there.</summary>
    Private Shared Function Dms(d As Double, digits As Integer) As String
        Dim s As Long = CLng(Math.Round(Math.Abs(d) * 3600))
        Return If(d < 0 And s > 0, "-", "+") & (s \ 3600).ToString(New String("0"c, digits)) & "*" & (s \ 60 Mod 60).ToString("00") & ":" & (s Mod 60).ToString("00")
    End Function

    ''' <summary>"sDD*MM:SS", "HH:MM:SS.S" and the like to a number.</summary>
    Private Shared Function Sexa(text As String) As Double
        text = text.Trim()
        Dim parts As String() = text.TrimStart("+"c, "-"c).Split(New Char() {":"c, "*"c, "'"c, " "c, ChrW(176)}, StringSplitOptions.RemoveEmptyEntries)
        Dim v As Double = 0, scale As Double = 1
        For Each p In parts
            v += Double.Parse(p, CultureInfo.InvariantCulture) / scale
            scale *= 60
        Next
        Return If(text.StartsWith("-"), -v, v)
    End Function

End Class
