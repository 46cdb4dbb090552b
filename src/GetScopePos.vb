' Translates text mount commands such as ":GR#" into ASCOM driver calls, serial port writes or
' network stream writes, and leaves the reply in the shared Resp string. When ASCOM is connected,
' SendReceiveAP builds the reply itself, formatting driver values into the same text shapes the
' mount sends, so callers parse one format. GetScopeRaDec, GetScopeAzEl and GetMeridianDist each
' issue a series of commands and check RespGood after every call; callers set that flag true, and
' errors or timeouts clear it. Module fields carry state between calls: DegToDMS fills DegSign,
' Deg, M and S for the format line that follows it, :Sa/:Sz store an Alt/Az target until :MS#, and
' rate commands set the speed later move commands use.
Imports ASCOM.DeviceInterface

Module GetScopePos

#Region "variables"
    'Temp scope values
    Public Resp As String
    ''' <summary>
    ''' Times in whole seconds (Ticks divided by 10,000,000), used only for the serial read timeout.
    ''' </summary>
    Dim tickBegin, tickEnd As Long
    ''' <summary>
    ''' Set by DegToDMS: "+" for zero or positive, "-" only between -1 and 0 where Deg truncates to
    ''' 0, and empty for -1 or below because Deg already carries the minus; e.g. -0.5 gives
    ''' "-00*30:00", -12.5 gives "-12*30:00".
    ''' </summary>
    Private DegSign As String = "" 'sign of degrees
    ''' <summary>
    ''' Outputs of DegToDMS; M and S are made non-negative there and SS holds tenths of a second.
    ''' </summary>
    Private Deg, M, S, SS As Single
    ''' <summary>
    ''' Alt and Az are filled by the RA/Dec-to-horizon calculations; AltGoto and AZGoto hold the
    ''' target from :Sa and :Sz until :MS# uses them.
    ''' </summary>
    Private LAT, LON, ST, Alt, Az, AltGoto, AZGoto As Double
    ''' <summary>
    ''' Cleared by MountReadTimeout and the ASCOM error handler, never set true inside
    ''' SendReceiveAP, so a caller sets it before a series of commands and tests it after each.
    ''' </summary>
    Public RespGood As Boolean
    ''' <summary>
    ''' True after :Sa or :Sz, false after :Sr or :Sd; decides whether :MS# slews to the RA/Dec
    ''' target or the Alt/Az target.
    ''' </summary>
    Private GotoAZL As Boolean = False
    ''' <summary>
    ''' Degrees per second passed to MoveAxis by the move commands; its start value is about ten
    ''' times Sid_Deg_Sec.
    ''' </summary>
    Private Ascom_Rate As Double = 0.0416666
    ''' <summary>
    ''' Sidereal rate in degrees per second (15 arcseconds per second); every rate command sets
    ''' Ascom_Rate as a multiple of it.
    ''' </summary>
    Private Sid_Deg_Sec As Double = 0.004166666665
    ''' <summary>
    ''' Set by the fixed rate commands so that the "Sent &gt;" log line is skipped for them.
    ''' </summary>
    Private AscomSetOnly As Boolean = False 'log message
#End Region

#Region "Send commands get response"
    '
    'MAIN procedure to send text command to mount
    'Command = mount command text
    'ErrorMessage = display message if error
    'WaitResp = wait for mount response
    'RespLen = wait for response of this size, when 0 just wait for #
    '
    Public Sub SendReceiveAP(ByVal Command As String, ByVal ErrorMessage As String, ByVal WaitResp As Boolean, ByVal RespLen As Integer)
        ' Parsed parts of target coordinates from the :S commands; they are converted implicitly
        ' from the substrings, so a non-numeric field throws into the ASCOM error handler.
        Dim SetH As Integer
        Dim SetM As Integer
        Dim SetS As Single
        Dim SetDecD As Integer
        Dim SetDecM As Integer
        Dim SetDecS As Single
        Dim SetRA As Double
        Dim SetDec As Double
        Dim TimeSpanHH As TimeSpan
        Dim TimeSpanST As TimeSpan

        ' Starts empty so the read loops below can append to it; ASCOM commands with no reply
        ' leave it empty.
        Resp = ""
        ' No text leaves the program here: each known command maps to driver calls, and a command
        ' matching neither Select leaves Resp empty.
        If Form1.AscomConnect Then 'Send the command to Ascom
            AscomSetOnly = False
            Try

                Select Case Command

                    Case ":GR#" ' Get telescope RA
                        Dim RightAscension As Double = Form1.driver.RightAscension 'RA in hours
                        ' TimeSpan splits decimal hours; e.g. RA 5.5 gives "05:30:00.0#". Only the
                        ' first millisecond digit is kept, so the tenths are truncated, not
                        ' rounded.
                        TimeSpanHH = TimeSpan.FromHours(RightAscension)
                        Resp = (Format((TimeSpanHH.Hours), "00:") &
                                Format((TimeSpanHH.Minutes), "00:") & Format((TimeSpanHH.Seconds), "00") &
                                "." & Left(Format(TimeSpanHH.Milliseconds, "000"), 1) & "#")

                    Case ":GD#" ' Get telescope Declination
                        Dim Declination As Double = Form1.driver.Declination
                        ' DegToDMS sets DegSign, Deg, M and S, which the next line formats; S is
                        ' capped at 59 there so "00" formatting cannot print 60.
                        DegToDMS(Declination)
                        Resp = DegSign & Format((Deg), "00") & "*" & Format((M), "00") & ":" & Format((S), "00") & "#"

                    Case ":GA#" ' Get telescope Altitude
                        ' A driver that can slew in Alt/Az reports Altitude directly; otherwise it
                        ' is computed from RA, Dec, sidereal time and latitude, and the
                        ' calculation calls DegToDMS itself.
                        If Form1.driver.CanSlewAltAzAsync = True Then
                            Alt = Form1.driver.Altitude
                            DegToDMS(Alt)
                        Else
                            CalcALTfromRADEC()
                        End If
                        Resp = DegSign & Format((Deg), "00") & "*" & Format((M), "00") & ":" & Format((S), "00") & "#"

                    Case ":GZ#" ' Get telescope Azimuth
                        If Form1.driver.CanSlewAltAzAsync = True Then
                            Az = Form1.driver.Azimuth
                            DegToDMS(Az)
                        Else
                            CalcAZfromRADEC()

                        End If
                        ' Azimuth uses three degree digits for 0 to 360, and still carries the "+"
                        ' sign.
                        Resp = DegSign & Format((Deg), "000") & "*" & Format((M), "00") & ":" & Format((S), "00") & "#"

                    Case ":Gt#"
                        LAT = Form1.driver.SiteLatitude
                        DegToDMS(LAT)
                        Resp = DegSign & Format((Deg), "00") & "*" & Format((M), "00") & ":" & Format((S), "00") & "#"
                    Case ":Gg#"
                        LON = Form1.driver.SiteLongitude
                        DegToDMS(LON)
                        Resp = DegSign & Format((Deg), "00") & "*" & Format((M), "00") & ":" & Format((S), "00") & "#"
                    Case ":GS#"
                        ST = Form1.driver.SiderealTime
                        TimeSpanST = TimeSpan.FromHours(ST)
                        Resp = (Format((TimeSpanST.Hours), "00:") &
                                Format((TimeSpanST.Minutes), "00:") & Format((TimeSpanST.Seconds), "00") &
                                "." & Left(Format(TimeSpanST.Milliseconds, "000"), 1) & "#")

                    Case ":pS#" ' At time of page turn, which side of mount
                        Dim Side As Integer 'enumerated value of mount side
                        ' Any value other than East or West leaves Resp empty.
                        Side = Form1.driver.SideOfPier
                        If Side = PierSide.pierEast Then
                            Resp = "East#"
                        End If
                        If Side = PierSide.pierWest Then
                            Resp = "West#"
                        End If

                    Case ":MS#" 'Slew to Target with pointing state Normal, on return must check ok e.g. Slew to target is below horizon You cannot slew to this target
                        ' With GotoAZL false, the target RA/Dec set earlier by :Sr and :Sd is
                        ' used; with it true, the Alt/Az target is either slewed to directly or
                        ' first converted to RA/Dec.
                        If GotoAZL = False Then
                            Form1.driver.SlewToTargetAsync() 'use RADEC
                        Else
                            If Not Form1.driver.CanSlewAltAzAsync Then
                                TransRADECfromALTAZ()
                                Form1.driver.SlewToTargetAsync()
                            Else
                                ' ASCOM takes azimuth first, then altitude.
                                Form1.driver.SlewToAltAzAsync(AZGoto, AltGoto)
                            End If
                        End If
                        ' "0" is returned once the slew call returns; a driver refusal throws and
                        ' goes to the error handler instead.
                        Resp = "0" 'slewing ok

                        'Ascom rate only 3 rates - AP 9 rates, but only 2 can be set
                    Case ":RG0#" 'guide rate
                        ' The six fixed rates are 0.25, 0.5, 1, 12, 64 and 200 times sidereal;
                        ' e.g. :RC0# gives 0.004166666665 * 12, about 0.05 degrees per second.
                        Ascom_Rate = Sid_Deg_Sec * 0.25
                        AscomSetOnly = True
                    Case ":RG1#" 'center rate
                        Ascom_Rate = Sid_Deg_Sec * 0.5
                        AscomSetOnly = True
                    Case ":RG2#" 'find rate
                        Ascom_Rate = Sid_Deg_Sec * 1 ' deg/sec
                        AscomSetOnly = True
                    Case ":RC0#" 'slew rate
                        Ascom_Rate = Sid_Deg_Sec * 12
                        AscomSetOnly = True
                    Case ":RC1#" 'half max slew rate
                        Ascom_Rate = Sid_Deg_Sec * 64
                        AscomSetOnly = True
                    Case ":RC2#" '2/3 slew rate
                        Ascom_Rate = Sid_Deg_Sec * 200
                        AscomSetOnly = True

                        '****************************** MOVE/STOP UP ******************************
                    Case ":Mn#"
                        ' North and south move the secondary axis in opposite directions at the
                        ' last rate set.
                        Form1.driver.MoveAxis(TelescopeAxes.axisSecondary, Ascom_Rate)
                    Case ":Ms#"
                        Form1.driver.MoveAxis(TelescopeAxes.axisSecondary, -Ascom_Rate)
                    Case ":Q#"
                        ' Both axes are stopped before any slew in progress is aborted.
                        Form1.driver.MoveAxis(TelescopeAxes.axisPrimary, 0.0)
                        Form1.driver.MoveAxis(TelescopeAxes.axisSecondary, 0.0)
                        Form1.driver.AbortSlew()
                    Case ":Qs#", ":Qn#"
                        Form1.driver.MoveAxis(TelescopeAxes.axisSecondary, 0.0)

                        '****************************** MOVE/STOP LR ******************************
                    Case ":Me#"
                        Form1.driver.MoveAxis(TelescopeAxes.axisPrimary, Ascom_Rate)
                    Case ":Mw#"
                        Form1.driver.MoveAxis(TelescopeAxes.axisPrimary, -Ascom_Rate)
                    Case ":Qe#", ":Qw#"
                        Form1.driver.MoveAxis(TelescopeAxes.axisPrimary, 0.0)

                        '******************************************************************************
                    Case ":V#"
                        ' Version query answered with a fixed string.
                        Resp = "V2#"
                    Case ":RT9#"
                        ' :RT9# stops tracking and :RT0# to :RT2# turn it on; the tracking rate
                        ' itself is not changed.
                        Form1.driver.Tracking = False
                    Case ":RT2#", ":RT1#", ":RT0#"
                        Form1.driver.Tracking = True
                    Case ":CMR#" 'synchonize
                        Form1.driver.SyncToTarget()

                End Select

                ' A variable rate: three digits after ":Rc" are a multiple of sidereal; e.g.
                ' ":Rc050#" gives 50 * 0.004166666665, about 0.208 degrees per second. This is
                ' logged as sent because AscomSetOnly stays false.
                If Mid(Command, 1, 3) = ":Rc" Then
                    Dim NumStr As String = Mid(Command, 4, 3)
                    Ascom_Rate = Sid_Deg_Sec * NumStr
                End If

                'GOTO commands - Setting RA/Dec values and slewing done when slewing commands are executed
                Dim commandtype As String = Mid(Command, 1, 3)
                Select Case commandtype
                    Case ":Sr" 'Set target object Ra
                        ' Layout is hours at 5-6, minutes at 8-9 and seconds from 11; a
                        ' 15-character command such as ":Sr 05:30:00.0#" has four seconds
                        ' characters, a shorter one two.
                        SetH = Mid(Command, 5, 2)
                        SetM = Mid(Command, 8, 2)
                        If Command.Length > 14 Then
                            SetS = Mid(Command, 11, 4)
                        Else
                            SetS = Mid(Command, 11, 2)
                        End If
                        ' e.g. 5 + 30/60 + 0/3600 = 5.5 hours.
                        SetRA = SetH + SetM / 60 + SetS / 3600.0F
                        GotoAZL = False
                        Form1.driver.TargetRightAscension = SetRA
                        Resp = "1" 'ok
                    Case ":Sd" 'Set target object Dec
                        Dim Neg As Integer = 1
                        ' Only "-" at position 5 makes the value negative; degrees are at 6-7,
                        ' minutes 9-10 and seconds 12-13, so ":Sd -12*30:15#" gives -(12 + 0.5 +
                        ' 0.0041667) = -12.504167.
                        If Mid(Command, 5, 1) = "-" Then
                            Neg = -1
                        End If
                        SetDecD = Mid(Command, 6, 2)
                        SetDecM = Mid(Command, 9, 2)
                        SetDecS = Mid(Command, 12, 2)
                        SetDec = (SetDecD + SetDecM / 60 + SetDecS / 3600.0F) * Neg
                        GotoAZL = False
                        Form1.driver.TargetDeclination = SetDec
                        Resp = "1" 'ok
                    ' Same layout as Dec, but the altitude is only stored; nothing reaches the
                    ' driver until :MS#.
                    Case ":Sa" 'Set target object Alt
                        Dim Neg As Integer = 1
                        If Mid(Command, 5, 1) = "-" Then
                            Neg = -1
                        End If
                        SetDecD = Mid(Command, 6, 2)
                        SetDecM = Mid(Command, 9, 2)
                        SetDecS = Mid(Command, 12, 2)
                        AltGoto = (SetDecD + SetDecM / 60 + SetDecS / 3600.0F) * Neg
                        GotoAZL = True
                        Resp = "1"
                    Case ":Sz" 'Set target object Az
                        ' Three-digit degrees at 5-7, minutes 9-10, seconds 12-13; e.g. ":Sz
                        ' 123*45:00#" gives 123.75. SetH and SetM are reused to hold them.
                        SetH = Mid(Command, 5, 3)
                        SetM = Mid(Command, 9, 2)
                        SetS = Mid(Command, 12, 2)
                        AZGoto = SetH + SetM / 60 + SetS / 3600.0F
                        GotoAZL = True
                        Resp = "1" 'ok

                End Select

            Catch ex As Exception
                ' Any driver or parse error ends the call here. Nothing is logged as sent,
                ' Form1.Rsp is not updated, and RespGood is cleared as on a timeout.
                RespGood = False
                Form1.LogScope("ASCOM > ", Color.DarkRed, ex.Message)
                Form1.UpdateStatusLine("ASCOM communications - ERROR, see log", Color.DarkRed)
                Exit Sub
            End Try

        ElseIf Not Form1.APnetwork Then 'send command to mount serial

            If Form1.SerialPort1.IsOpen Then
                ' Only writes; the reply is read further down if WaitResp is set.
                Form1.SerialPort1.Write(Command)
            Else
                Form1.UpdateStatusLine("Not connected to mount", Color.DarkRed)
                ' Rsp carries the message to the caller, and the exit skips logging and the read.
                Form1.Rsp = "Not connected to mount"
                Exit Sub
            End If

        Else 'send command to mount network

            Dim data As Byte() = New [Byte](50) {}

            Try
                ' GetBytes replaces the preallocated array; ASCII gives one byte per character, so
                ' Command.Length bytes is the whole command.
                data = System.Text.Encoding.ASCII.GetBytes(Command)
                Form1.networkStream.Write(data, 0, Command.Length)

            Catch ex As Exception
                ' A failed write exits without clearing RespGood.
                Form1.LogScope("TCP > ", Color.DarkRed, ex.Message)
                Form1.UpdateStatusLine("AP mount network write - ERROR, see log", Color.DarkRed)
                Exit Sub

            End Try

        End If

        'read from AP

        If Not AscomSetOnly Then
            ' Reached after any successful send, ASCOM included.
            Form1.LogScope("Sent > ", Color.DarkBlue, Command)
        End If
        If WaitResp Then
            ' Under ASCOM, Resp is already filled, so no read is done, but it is still logged and
            ' copied to Form1.Rsp below.
            If Not Form1.AscomConnect Then
                If Not Form1.APnetwork Then 'serial port
                    ' Elapsed time is compared in whole seconds with a strict greater-than, so the
                    ' real wait can exceed ReadTimeout by up to about one second.
                    tickBegin = Int(Date.Now.Ticks / 10000000)
                    If RespLen = 0 Then
                        ' Polls ReadExisting without pausing until the text ends in "#"; Right of
                        ' an empty string is empty, so the loop always runs at least once.
                        Do While Right(Resp, 1) <> "#"
                            Resp = Resp & Form1.SerialPort1.ReadExisting
                            tickEnd = Int(Date.Now.Ticks / 10000000)
                            If tickEnd - tickBegin > Form1.ReadTimeout Then
                                ' Bytes arriving late are discarded so they cannot be taken as the
                                ' start of the next reply.
                                Form1.SerialPort1.DiscardInBuffer()
                                MountReadTimeout(ErrorMessage)
                                Exit Do
                            End If
                        Loop
                    Else
                        ' Fixed-length mode ends only when the length equals RespLen exactly; if
                        ' more arrives it keeps reading until the timeout.
                        Do While Resp.Length <> RespLen
                            Resp = Resp & Form1.SerialPort1.ReadExisting
                            tickEnd = Int(Date.Now.Ticks / 10000000)
                            If tickEnd - tickBegin > Form1.ReadTimeout Then
                                Form1.SerialPort1.DiscardInBuffer()
                                MountReadTimeout(ErrorMessage)
                                Exit Do
                            End If
                        Loop
                    End If
                Else 'network
                    Try
                        ' With RespLen 0, the terminator decides the end: "#" normally, a line
                        ' feed when CP4ip is set.
                        If RespLen = 0 Then 'use timeout, could be # or \n
                            Dim TermChar As String = "#"
                            If Form1.CP4ip Then
                                TermChar = vbLf
                            End If
                            Do
                                Form1.NumBytesRead = Form1.networkStream.Read(Form1.MountRec, 0, Form1.MountRec.Length)
                                If Form1.NumBytesRead = 0 Then Throw New IO.IOException("Connection closed") ' a closed link ends the wait as a timeout does
                                Resp &= System.Text.Encoding.ASCII.GetString(Form1.MountRec, 0, Form1.NumBytesRead)
                            Loop While (Right(Resp, 1) <> TermChar)
                            ' On CP4ip the last character, the line feed, is dropped.
                            If Form1.CP4ip Then Resp = Mid(Resp, 1, Resp.Length - 1) 'lose terminator
                            If Form_ControlP.CheckBoxDebugLogging.Checked Then 'read
                                Form1.LogScope("Debug TCP < (", Color.SaddleBrown, Resp.Length & ") " & Resp)
                            End If
                            Dim RespTemp As String
                            RespTemp = Resp
                            ' While the reply begins with "Y1", every "Y1" in it is removed, not
                            ' only the leading one; e.g. "Y1Y105:30:00.0#" becomes "05:30:00.0#".
                            While Mid(RespTemp, 1, 2) = "Y1"
                                RespTemp = RespTemp.Replace("Y1", "")
                            End While
                            Resp = RespTemp
                        Else 'UP Astrophysics

                            ' Ends only when a single Read returns exactly RespLen bytes, one more on
                            ' CP4ip (the line feed, dropped after). The total length of Resp is not
                            ' checked, so a reply split across reads keeps the loop reading.
                            Do
                                Form1.NumBytesRead = Form1.networkStream.Read(Form1.MountRec, 0, Form1.MountRec.Length)
                                If Form1.NumBytesRead = 0 Then Throw New IO.IOException("Connection closed") ' a closed link ends the wait as a timeout does
                                Resp &= System.Text.Encoding.ASCII.GetString(Form1.MountRec, 0, Form1.NumBytesRead)
                            Loop While (Form1.NumBytesRead <> RespLen + If(Form1.CP4ip, 1, 0))
                            ' Line feeds are removed wherever they occur.
                            Resp = Resp.Replace(vbLf, "")

                            If Form_ControlP.CheckBoxDebugLogging.Checked Then 'read
                                Form1.LogScope("Debug TCP [" & RespLen & "] < (", Color.SaddleBrown, Resp.Length & ") " & Resp)
                            End If

                        End If

                    Catch
                        ' Every read exception, including the closed-connection one thrown above,
                        ' is handled as a timeout, and Resp keeps whatever was read.
                        MountReadTimeout(ErrorMessage)

                    End Try

                End If

            End If

            ' Also runs after a timeout, so Form1.Rsp can hold partial text.
            Form1.LogScope("Resp < ", Color.DarkGreen, Resp)
            Form1.Rsp = Resp

        End If

    End Sub
    ''' <summary>
    ''' Clears RespGood, reports the wait in seconds and, only when the dome's stop-on-timeout
    ''' option and tracking are both checked, unchecks tracking.
    ''' </summary>
    Private Sub MountReadTimeout(ByVal ErrorMessage As String)
        RespGood = False
        Form1.UpdateStatusLine("Timeout " & Form1.ReadTimeout & " sec. getting " & ErrorMessage, Color.DarkRed)
        If Form_Dome.StopTrackingOnTimeout.Checked And
            Form_Dome.CheckBoxTrack.Checked Then
            Form_Dome.CheckBoxTrack.Checked = False
        End If
    End Sub

#End Region

#Region "Read scope RA/Dec and Az/El"

    Public Sub GetScopeRaDec() 'defaults serial / part of timer when temp tracking and main dome
        If Form1.SerialPort1.IsOpen Or Form1.SocketIsOpen Or Form1.IsConnected Then
            ' Set once for the whole series. A timeout or an ASCOM error stops the remaining steps,
            ' and later fields keep their previous values. RA and Dec are blanked before they are
            ' read.
            RespGood = True

            Form1.AP_RA = ""
            SendReceiveAP(":GR#", "RA", True, 0)
            If Not RespGood Then Exit Sub
            Form1.AP_RA = Resp

            Form1.AP_DEC = ""
            SendReceiveAP(":GD#", "DEC", True, 0)
            If Not RespGood Then Exit Sub
            Form1.AP_DEC = Resp

            SendReceiveAP(":GS#", "Sid. Time", True, 0)
            If Not RespGood Then Exit Sub
            ' Sidereal time is stored without its trailing "#".
            Form1.TelescopeST = Mid(Resp, 1, Resp.Length - 1)

            SendReceiveAP(":pS#", "Side of mount", True, 0)
            If Not RespGood Then Exit Sub
            ' Removes the "#" from the side reply.
            Form1.TelescopeSide = Resp.Replace("#", "") ' an unknown side (ASCOM) is empty

        End If

    End Sub
    Public Sub GetScopeAzEl() 'defaults serial
        If Form1.SerialPort1.IsOpen Or Form1.SocketIsOpen Or Form1.IsConnected Then
            ' Same stop-on-first-failure series as GetScopeRaDec.
            RespGood = True

            Form1.AP_AZ = ""
            SendReceiveAP(":GZ#", "AZ", True, 0)
            If Not RespGood Then Exit Sub
            Form1.AP_AZ = Resp
            ' Extracts the digits between the sign and "*": for "+123*45:00#", "*" is at position
            ' 5, S1 is 3 and Mid gives "123". With no "*", InStr returns 0 and S1 is negative, so
            ' Az_Value is left unchanged.
            Dim S1 As Integer = InStr(Resp, "*") - 2
            If S1 > 0 Then Form1.Az_Value = Mid(Resp, 2, S1)

            Form1.AP_AL = ""
            SendReceiveAP(":GA#", "AL", True, 0)
            If Not RespGood Then Exit Sub
            Form1.AP_AL = Resp

        End If

    End Sub
    Public Sub GetMeridianDist() 'Called temporary tracking
        If Form1.SerialPort1.IsOpen Or Form1.SocketIsOpen Or Form1.IsConnected Then
            Try

                'get scope RA and ST, send to DMS
                GetScopeRaDec()
                Dim HA, MeridianDist As Double 'in hours
                ' Expects "HH:MM:SS.S" text; if GetScopeRaDec stopped early, an empty field fails
                ' conversion and the error is logged below.
                Dim RaD As Double = Mid(Form1.AP_RA, 1, 2) + Mid(Form1.AP_RA, 4, 2) / 60 + Mid(Form1.AP_RA, 7, 4) / 3600
                Dim sidD As Double = Mid(Form1.TelescopeST, 1, 2) + Mid(Form1.TelescopeST, 4, 2) / 60 + Mid(Form1.TelescopeST, 7, 2) / 3600
                ' Hour angle in hours is sidereal time minus RA; Form_Dome.HAScale is applied to
                ' the difference.
                HA = Form_Dome.HAScale(sidD - RaD)
                ' Hours times 15 gives degrees; a negative value is reported as before the
                ' meridian, e.g. -1 hour gives "15.0° To Meridian (01h:00m)".
                MeridianDist = HA * 15
                Form1.AP_MeridianDeg = MeridianDist
                ' The absolute value is used because the direction is carried by the wording
                ' chosen below.
                Dim strHHMM As String = DegToHourMin(Math.Abs(MeridianDist))
                Form1.AP_MeridianTimeToStop = strHHMM
                If MeridianDist < 0 Then
                    Form1.AP_MeridianDist = Format((Math.Abs(MeridianDist)), "0.0") & "° To Meridian (" & strHHMM & ")"
                Else
                    Form1.AP_MeridianDist = Format((MeridianDist), "0.0") & "° Past Meridian (" & strHHMM & ")"
                End If
                Form1.LogScope("Status = ", Color.Black, Form1.AP_MeridianDist)

            Catch ex As Exception
                Form1.LogScope("Status = ", Color.DarkRed, "Error in GetMeridianDist = " & ex.Message)
                Form1.StatusLabel.Text = "Error in GetMeridianDist"
                Exit Sub
            End Try

        End If
    End Sub

#End Region

#Region "Converting degrees to Dec,Min,Sec"

    ''' <summary>
    ''' Deg truncates toward zero, so for values of -1 or below Deg carries the minus while M and S
    ''' are made positive; e.g. -12.5 gives Deg -12, M 30, S 0, and 0.25 gives "+", Deg 0, M 15, S
    ''' 0.
    ''' </summary>
    Private Sub DegToDMS(ByVal D As Double)

        Deg = Math.Truncate(D)
        If D >= 0.0 Then
            DegSign = "+"
        End If
        If D < 0.0 And D > -1 Then
            DegSign = "-"
        End If
        If D <= -1 Then
            DegSign = ""
        End If
        M = ((D - Deg) * 60)
        M = Math.Truncate(M)
        S = ((D - Deg) * 3600) - (M * 60)

        M = Math.Abs(M)
        S = Math.Abs(S)
        ' Fractional seconds are scaled to tenths.
        SS = S - Math.Truncate(S)
        SS = SS * 10
        ' Stops a value such as 59.7 from being formatted as "60".
        If S > 59 Then S = 59

    End Sub
    Private Function DegToHourMin(ByVal deg As Single) As String
        ' e.g. 7.6 degrees gives 30.4 minutes, rounded to 30, then 0.5 hours, formatted as
        ' "00h:30m". Math.Round rounds exact halves to even.
        Dim Hour As Single = Math.Round(deg * 4.0F) / 60 ' whole minutes, 4 per degree
        Dim min As Single = Math.Round((Hour - Int(Hour)) * 60F)
        DegToHourMin = Format(Int(Hour), "00h:") & Format(min, "00m")
    End Function

#End Region

#Region "Doing Calc Goto"
    ''' <summary>
    ''' Runs only from :MS# when an Alt/Az target is set and the driver cannot slew in Alt/Az; it
    ''' takes the site from the driver at zero elevation and the current UTC time, then sets the
    ''' driver's RA/Dec target before the slew call.
    ''' </summary>
    Private Sub TransRADECfromALTAZ()
        Dim ra As Double
        Dim dec As Double
        Dim SetAP As New ASCOM.Astrometry.Transform.Transform
        Dim MyUtil As New ASCOM.Utilities.Util
        Dim strRaHMS As Object
        Dim strDecDMS As Object
        Dim UTDate As DateTime = DateTime.UtcNow 'use UTC date/time

        LAT = Form1.driver.SiteLatitude
        LON = Form1.driver.SiteLongitude
        SetAP.SiteElevation = 0.0
        SetAP.SiteLatitude = LAT
        SetAP.SiteLongitude = LON
        SetAP.JulianDateUTC = MyUtil.DateUTCToJulian(UTDate)

        ' Arguments are azimuth, then elevation.
        SetAP.SetAzimuthElevation(AZGoto, AltGoto)

        ra = SetAP.RATopocentric
        dec = SetAP.DECTopocentric

        ' Both targets must be set before SlewToTargetAsync is called right after this returns.
        Form1.driver.TargetDeclination = dec 'readyto goto
        Form1.driver.TargetRightAscension = ra 'readyto goto

        ' RA is in hours, so this formats hours:minutes:seconds with one decimal; the Dec seconds
        ' are rounded to whole values.
        strRaHMS = MyUtil.DegreesToDMS(ra, ":", ":", "", 1)
        strDecDMS = MyUtil.DegreesToDMS(dec, "*", ":", "", 0) 'round the seconds to 0 place
        Form1.LogScope("ALT/AZ to RA > ", Color.Black, strRaHMS)
        Form1.LogScope("ALT/AZ to DEC > ", Color.Black, strDecDMS)

    End Sub
    ''' <summary>
    ''' Rotates the equatorial position through the colatitude (90 - latitude) into horizon
    ''' coordinates, computing both Alt and Az but formatting only Alt. 0.0174532... converts
    ''' degrees to radians and 57.29577... converts back. E.g. hour angle 0, Dec 0, latitude 40
    ''' gives Alt 50 and Az 180; Dec equal to the latitude at hour angle 0 gives Alt 90.
    ''' </summary>
    Private Sub CalcALTfromRADEC()
        Dim RaH As Double = Form1.driver.RightAscension
        Dim SiderealTimeH As Double = Form1.driver.SiderealTime
        Dim DecH As Double = Form1.driver.Declination
        Dim LatH As Double = Form1.driver.SiteLatitude

        Dim RA, Dec, ST, Lat As Double 'in degrees
        RA = RaH * 15 'Deg = Hours * 15
        Dec = DecH
        ST = SiderealTimeH * 15
        Lat = LatH
        Dim LocalHourAngle As Double 'in degrees
        LocalHourAngle = ST - RA
        ' Sidereal time and RA are both 0 to 360 degrees, so a single +360 brings a negative
        ' difference into range.
        If LocalHourAngle < 0 Then LocalHourAngle = LocalHourAngle + 360

        Dim Xch As Double = Math.Cos(LocalHourAngle * 0.017453292519943295) * Math.Cos(Dec * 0.017453292519943295)
        Dim Ych As Double = Math.Sin(LocalHourAngle * 0.017453292519943295) * Math.Cos(Dec * 0.017453292519943295)
        Dim Zch As Double = Math.Sin(Dec * 0.017453292519943295)

        Dim XchT As Double = Xch * Math.Cos((90 - Lat) * 0.017453292519943295) - Zch * Math.Sin((90 - Lat) * 0.017453292519943295)
        Dim YchT As Double = Ych
        Dim ZchT As Double = Xch * Math.Sin((90 - Lat) * 0.017453292519943295) + Zch * Math.Cos((90 - Lat) * 0.017453292519943295)

        ' Adding 180 to Atan2 measures azimuth from north, so an object on the meridian south of
        ' the zenith gives 180.
        Az = Math.Atan2(YchT, XchT) * 57.29577951308232 + 180
        Alt = Math.Asin(ZchT) * 57.29577951308232
        DegToDMS(Alt)

    End Sub
    ''' <summary>
    ''' Same calculation as CalcALTfromRADEC, but the azimuth is formatted instead of the altitude.
    ''' </summary>
    Private Sub CalcAZfromRADEC()
        Dim RaH As Double = Form1.driver.RightAscension
        Dim SiderealTimeH As Double = Form1.driver.SiderealTime
        Dim DecH As Double = Form1.driver.Declination
        Dim LatH As Double = Form1.driver.SiteLatitude

        Dim RA, Dec, ST, Lat As Double 'in degrees
        RA = RaH * 15 'Deg = Hours * 15
        Dec = DecH
        ST = SiderealTimeH * 15
        Lat = LatH
        Dim LocalHourAngle As Double 'in degrees
        LocalHourAngle = ST - RA
        If LocalHourAngle < 0 Then LocalHourAngle = LocalHourAngle + 360

        Dim Xch As Double = Math.Cos(LocalHourAngle * 0.017453292519943295) * Math.Cos(Dec * 0.017453292519943295)
        Dim Ych As Double = Math.Sin(LocalHourAngle * 0.017453292519943295) * Math.Cos(Dec * 0.017453292519943295)
        Dim Zch As Double = Math.Sin(Dec * 0.017453292519943295)

        Dim XchT As Double = Xch * Math.Cos((90 - Lat) * 0.017453292519943295) - Zch * Math.Sin((90 - Lat) * 0.017453292519943295)
        Dim YchT As Double = Ych
        Dim ZchT As Double = Xch * Math.Sin((90 - Lat) * 0.017453292519943295) + Zch * Math.Cos((90 - Lat) * 0.017453292519943295)

        Az = Math.Atan2(YchT, XchT) * 57.29577951308232 + 180
        Alt = Math.Asin(ZchT) * 57.29577951308232
        ' Az ranges from 0 to 360, so DegSign is "+" here.
        DegToDMS(Az)

    End Sub
#End Region

End Module
