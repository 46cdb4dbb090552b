' Stand-in for the telescope mount itself: one simulated German equatorial mount. MountServer
' (the mount's text protocol over TCP) and the ASCOM Telescope stand-in both drive one of these.
' Motion (tracking drift, held moves, slews, focus) is worked out from the wall clock each time
' the state is read.
Public Class MountModel

    ''' <summary>The one mount of this process.</summary>
    Public Shared ReadOnly Instance As New MountModel

    ''' <summary>Sidereal rate, 15.041 arcseconds per second, in degrees per second.</summary>
    Public Const SiderealDegSec As Double = 15.041 / 3600

    Private Last As Date = Date.UtcNow
    Private RaDeg, DecDeg As Double
    Private SlewRaDeg, SlewDecDeg As Double
    Private AxisRa, AxisDec As Double 'deg/s, + = east (RA grows), + = north
    Private FocusPos As Double
    Private FocusDir As Integer

    Public Property TargetRa As Double 'hours
    Public Property TargetDec As Double
    Public Property TargetAlt As Double
    Public Property TargetAz As Double
    Public Property Latitude As Double = 45
    Public Property Longitude As Double = 0 'degrees, east positive
    ''' <summary>Tracking: 0 lunar, 1 solar, 2 sidereal, 9 stopped (the :RT codes).</summary>
    Public Property TrackCode As Integer = 2
    ''' <summary>Custom rates (:RR, :RD) in arcseconds per second, added to RA and Dec.</summary>
    Public Property CustomRaRate As Double
    Public Property CustomDecRate As Double
    ''' <summary>A slew ends as the mount moves, so this is read from the state brought up to now.</summary>
    Public ReadOnly Property Slewing As Boolean
        Get
            SyncLock Me
                Update()
                Return SlewOn
            End SyncLock
        End Get
    End Property
    Private SlewOn As Boolean
    ''' <summary>Slew speed in multiples of the sidereal rate (:RS, :Rs).</summary>
    Public Property SlewRate As Double = 1200
    ''' <summary>Rates in multiples of sidereal for :Mn :Ms :Me :Mw; the last :RG or :RC/:Rc chosen is used.</summary>
    Public Property GuideRate As Double = 1
    Public Property CentreRate As Double = 12
    Public Property UseGuideRate As Boolean = False
    ''' <summary>Meridian delay in hours as the mount gives it: negative = west of the meridian.</summary>
    Public Property MeridianDelay As Double
    ''' <summary>Mount clock minus PC clock.</summary>
    Public Property ClockOffset As TimeSpan
    Public Property FocusFast As Boolean = True

    Public Sub New()
        ' Starts one hour east of the meridian at Dec +30.
        RaDeg = Norm360(LstHours(Utc()) * 15 + 15)
        DecDeg = 30
        TargetRa = RaDeg / 15
        TargetDec = DecDeg
    End Sub

#Region "Clock and sky"
    Public Function Utc() As Date
        Return Date.UtcNow + ClockOffset
    End Function

    Public Function LocalTime() As Date
        Return Date.Now + ClockOffset
    End Function

    Public Sub SetLocal(newLocal As Date)
        ClockOffset = newLocal - Date.Now
    End Sub

    Public Shared Function JulianDate(utcDate As Date) As Double
        ' OLE automation day 0 (1899-12-30 00:00) is JD 2415018.5.
        Return utcDate.ToOADate() + 2415018.5
    End Function

    ''' <summary>Greenwich mean sidereal time (IAU 1982 series in degrees) plus longitude, in hours.</summary>
    Public Shared Function LstHoursJD(jd As Double, longitudeEast As Double) As Double
        Dim t As Double = (jd - 2451545.0) / 36525
        Dim gmst As Double = 280.46061837 + 360.98564736629 * (jd - 2451545.0) + 0.000387933 * t * t - t * t * t / 38710000
        Return Norm360(gmst + longitudeEast) / 15
    End Function

    Public Function LstHours(utcDate As Date) As Double
        Return LstHoursJD(JulianDate(utcDate), Longitude)
    End Function

    ''' <summary>Hour angle and Dec (degrees) to altitude and azimuth (degrees, azimuth from north through east).</summary>
    Public Shared Sub HaDecToAltAz(haDeg As Double, decDeg As Double, lat As Double, ByRef alt As Double, ByRef az As Double)
        Dim h As Double = haDeg * Math.PI / 180, d As Double = decDeg * Math.PI / 180, p As Double = lat * Math.PI / 180
        Dim north As Double = Math.Cos(p) * Math.Sin(d) - Math.Sin(p) * Math.Cos(d) * Math.Cos(h)
        Dim east As Double = -Math.Cos(d) * Math.Sin(h)
        Dim up As Double = Math.Sin(p) * Math.Sin(d) + Math.Cos(p) * Math.Cos(d) * Math.Cos(h)
        alt = Math.Asin(Math.Max(-1, Math.Min(1, up))) * 180 / Math.PI
        az = Norm360(Math.Atan2(east, north) * 180 / Math.PI)
    End Sub

    ''' <summary>Altitude and azimuth (degrees) to hour angle and Dec (degrees).</summary>
    Public Shared Sub AltAzToHaDec(alt As Double, az As Double, lat As Double, ByRef haDeg As Double, ByRef decDeg As Double)
        Dim a As Double = alt * Math.PI / 180, z As Double = az * Math.PI / 180, p As Double = lat * Math.PI / 180
        Dim pole As Double = Math.Cos(a) * Math.Cos(z) * Math.Cos(p) + Math.Sin(a) * Math.Sin(p)
        Dim meridian As Double = Math.Sin(a) * Math.Cos(p) - Math.Cos(a) * Math.Cos(z) * Math.Sin(p)
        Dim east As Double = Math.Cos(a) * Math.Sin(z)
        decDeg = Math.Asin(Math.Max(-1, Math.Min(1, pole))) * 180 / Math.PI
        haDeg = Math.Atan2(-east, meridian) * 180 / Math.PI
    End Sub

    Public Shared Function Norm360(d As Double) As Double
        d = d Mod 360
        If d < 0 Then d += 360
        Return d
    End Function

    ''' <summary>Wraps to -180 .. 180.</summary>
    Private Shared Function Wrap180(d As Double) As Double
        d = Norm360(d)
        If d >= 180 Then d -= 360
        Return d
    End Function
#End Region

#Region "Motion"
    ''' <summary>Advances the state to now.</summary>
    Private Sub Update()
        Dim now As Date = Date.UtcNow
        Dim dt As Double = (now - Last).TotalSeconds
        Last = now
        ' A mount turning at rate r keeps RA fixed only at the sidereal rate: RA grows by
        ' (sidereal - r) of sky rotation.
        Dim trackDegSec As Double
        Select Case TrackCode
            Case 0 : trackDegSec = 14.685 / 3600
            Case 1 : trackDegSec = 15.0 / 3600
            Case 2 : trackDegSec = SiderealDegSec
            Case Else : trackDegSec = 0
        End Select
        RaDeg += (SiderealDegSec - trackDegSec + CustomRaRate / 3600 + AxisRa) * dt
        DecDeg += (CustomDecRate / 3600 + AxisDec) * dt
        If SlewOn Then
            Dim stepDeg As Double = SlewRate * SiderealDegSec * dt
            Dim dRa As Double = Wrap180(SlewRaDeg - RaDeg)
            Dim dDec As Double = SlewDecDeg - DecDeg
            RaDeg += Math.Sign(dRa) * Math.Min(Math.Abs(dRa), stepDeg)
            DecDeg += Math.Sign(dDec) * Math.Min(Math.Abs(dDec), stepDeg)
            If Math.Abs(dRa) <= stepDeg And Math.Abs(dDec) <= stepDeg Then SlewOn = False
        End If
        DecDeg = Math.Max(-90, Math.Min(90, DecDeg))
        RaDeg = Norm360(RaDeg)
        FocusPos += FocusDir * If(FocusFast, 200, 20) * dt
    End Sub

    Public ReadOnly Property Ra As Double
        Get
            SyncLock Me
                Update()
                Return RaDeg / 15
            End SyncLock
        End Get
    End Property

    Public ReadOnly Property Dec As Double
        Get
            SyncLock Me
                Update()
                Return DecDeg
            End SyncLock
        End Get
    End Property

    Public ReadOnly Property Lst As Double
        Get
            Return LstHours(Utc())
        End Get
    End Property

    ''' <summary>Hour angle in hours, -12 .. 12.</summary>
    Public ReadOnly Property HourAngle As Double
        Get
            SyncLock Me
                Update()
                Return Wrap180(Lst * 15 - RaDeg) / 15
            End SyncLock
        End Get
    End Property

    Public ReadOnly Property Altitude As Double
        Get
            Dim alt, az As Double
            HaDecToAltAz(HourAngle * 15, Dec, Latitude, alt, az)
            Return alt
        End Get
    End Property

    Public ReadOnly Property Azimuth As Double
        Get
            Dim alt, az As Double
            HaDecToAltAz(HourAngle * 15, Dec, Latitude, alt, az)
            Return az
        End Get
    End Property

    ''' <summary>The scope sits west of the pier (looking east) until the hour angle passes the meridian delay.</summary>
    Public ReadOnly Property PierWest As Boolean
        Get
            Return HourAngle < -MeridianDelay
        End Get
    End Property

    ''' <summary>axis 0 = RA (+ east), 1 = Dec (+ north); 0 stops the axis.</summary>
    Public Sub MoveAxis(axis As Integer, degPerSec As Double)
        SyncLock Me
            Update()
            If axis = 0 Then AxisRa = degPerSec Else AxisDec = degPerSec
        End SyncLock
    End Sub

    Public ReadOnly Property AxisRate(axis As Integer) As Double
        Get
            Return If(axis = 0, AxisRa, AxisDec)
        End Get
    End Property

    ''' <summary>Rate in degrees per second for a held move.</summary>
    Public ReadOnly Property MoveDegSec As Double
        Get
            Return If(UseGuideRate, GuideRate, CentreRate) * SiderealDegSec
        End Get
    End Property

    Public Sub SlewToTarget()
        SyncLock Me
            Update()
            SlewRaDeg = Norm360(TargetRa * 15)
            SlewDecDeg = TargetDec
            SlewOn = True
        End SyncLock
    End Sub

    ''' <summary>Turns an Alt/Az target into RA/Dec for this moment and slews there.</summary>
    Public Sub SlewToAltAz(az As Double, alt As Double)
        Dim ha, dec As Double
        AltAzToHaDec(alt, az, Latitude, ha, dec)
        TargetRa = Norm360(Lst * 15 - ha) / 15
        TargetDec = dec
        SlewToTarget()
    End Sub

    Public Sub AbortSlew()
        SyncLock Me
            Update()
            SlewOn = False
        End SyncLock
    End Sub

    ''' <summary>Stops slews and held moves on both axes (:Q#).</summary>
    Public Sub StopAll()
        SyncLock Me
            Update()
            SlewOn = False
            AxisRa = 0
            AxisDec = 0
        End SyncLock
    End Sub

    Public Sub SyncToTarget()
        SyncLock Me
            Update()
            RaDeg = Norm360(TargetRa * 15)
            DecDeg = TargetDec
        End SyncLock
    End Sub
#End Region

#Region "Focus port"
    ''' <summary>-1 in, +1 out, 0 stop.</summary>
    Public Sub Focus(direction As Integer)
        SyncLock Me
            Update()
            FocusDir = direction
        End SyncLock
    End Sub

    Public ReadOnly Property FocusPosition As Integer
        Get
            SyncLock Me
                Update()
                Return CInt(Math.Round(FocusPos))
            End SyncLock
        End Get
    End Property
#End Region

End Class
