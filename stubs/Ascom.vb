' Stand-in for the ASCOM Platform (not on any registry here). Called members only.
' Telescope and Focuser are simulated devices (the Telescope drives MountModel.Instance);
' Util and Transform do the real arithmetic.
Namespace ASCOM
    Friend Module NamespaceHolder
    End Module
End Namespace

Namespace ASCOM.DeviceInterface
    Public Enum PierSide
        pierUnknown = -1
        pierEast = 0
        pierWest = 1
    End Enum

    Public Enum TelescopeAxes
        axisPrimary = 0
        axisSecondary = 1
        axisTertiary = 2
    End Enum
End Namespace

Namespace ASCOM.Astrometry
    Friend Module NamespaceHolder
    End Module
End Namespace

Namespace ASCOM.Astrometry.AstroUtils
    Friend Module NamespaceHolder
    End Module
End Namespace


Namespace ASCOM.Utilities
    Public Class Util
        Public Function DateUTCToJulian(d As Date) As Double
            Return MountModel.JulianDate(d)
        End Function

        ''' <summary>
        ''' Degrees (or hours) as DD, MM, SS with the given delimiters after each field: "-" for
        ''' negatives, at least two degree digits, seconds rounded to secDecimalDigits with carry.
        ''' Example: 5.51, ":", ":", "", 1 gives "05:30:36.0".
        ''' </summary>
        Public Function DegreesToDMS(degrees As Double, degDelim As String, minDelim As String, secDelim As String, secDecimalDigits As Integer) As String
            Dim scale As Long = CLng(10 ^ secDecimalDigits)
            Dim total As Long = CLng(Math.Round(Math.Abs(degrees) * 3600 * scale))
            Dim secText As String = ((total Mod (60 * scale)) / scale).ToString("00" & If(secDecimalDigits > 0, "." & New String("0"c, secDecimalDigits), ""), Globalization.CultureInfo.InvariantCulture)
            Return If(degrees < 0 And total > 0, "-", "") & (total \ (3600 * scale)).ToString("00") & degDelim &
                (total \ (60 * scale) Mod 60).ToString("00") & minDelim & secText & secDelim
        End Function
    End Class
End Namespace

Namespace ASCOM.Astrometry.Transform
    ''' <summary>Alt/Az to topocentric RA/Dec for a site and UTC Julian date (no refraction).</summary>
    Public Class Transform
        Private Az, El As Double
        Public Property SiteElevation As Double
        Public Property SiteLatitude As Double
        Public Property SiteLongitude As Double
        Public Property JulianDateUTC As Double

        Public Sub SetAzimuthElevation(azimuth As Double, elevation As Double)
            Az = azimuth
            El = elevation
        End Sub

        Public ReadOnly Property RATopocentric As Double
            Get
                Dim ha, dec As Double
                MountModel.AltAzToHaDec(El, Az, SiteLatitude, ha, dec)
                Return MountModel.Norm360(MountModel.LstHoursJD(JulianDateUTC, SiteLongitude) * 15 - ha) / 15
            End Get
        End Property

        Public ReadOnly Property DECTopocentric As Double
            Get
                Dim ha, dec As Double
                MountModel.AltAzToHaDec(El, Az, SiteLatitude, ha, dec)
                Return dec
            End Get
        End Property
    End Class
End Namespace

Namespace ASCOM.DriverAccess
    ''' <summary>
    ''' A simulated German equatorial mount: the process's MountModel. The id
    ''' "ASCOM.Simulator.TelescopeRaDec" stands for a driver that slews only to RA/Dec.
    ''' </summary>
    Public Class Telescope
        Implements IDisposable
        Private ReadOnly M As MountModel = MountModel.Instance
        Private ReadOnly AltAz As Boolean

        ''' <summary>
        ''' The id here only sets CanSlewAltAzAsync, and no driver is created; the real DriverAccess
        ''' class loads the driver registered under that id.
        ''' </summary>
        Public Sub New(id As String)
            AltAz = id <> "ASCOM.Simulator.TelescopeRaDec"
        End Sub

        ''' <summary>No chooser window: the given id, or the simulator's id when none is given.</summary>
        Public Shared Function Choose(id As String) As String
            Return If(id = "", "ASCOM.Simulator.Telescope", id)
        End Function

        ''' <summary>
        ''' Connected only stores the flag here, and the other Telescope members work whether or not
        ''' it is set; with the real class, setting it asks the driver to connect to the device.
        ''' </summary>
        Public Property Connected As Boolean

        Public ReadOnly Property RightAscension As Double
            Get
                Return M.Ra
            End Get
        End Property

        Public ReadOnly Property Declination As Double
            Get
                Return M.Dec
            End Get
        End Property

        Public ReadOnly Property SiderealTime As Double
            Get
                Return M.Lst
            End Get
        End Property

        Public ReadOnly Property Altitude As Double
            Get
                Return M.Altitude
            End Get
        End Property

        Public ReadOnly Property Azimuth As Double
            Get
                Return M.Azimuth
            End Get
        End Property

        Public Property SiteLatitude As Double
            Get
                Return M.Latitude
            End Get
            Set(value As Double)
                M.Latitude = value
            End Set
        End Property

        Public Property SiteLongitude As Double
            Get
                Return M.Longitude
            End Get
            Set(value As Double)
                M.Longitude = value
            End Set
        End Property

        ''' <summary>Set by a test: the driver reports pierUnknown, as for a mount with no pier side.</summary>
        Public Shared SideUnknown As Boolean
        ''' <summary>Set by a test: reading the side throws, as in a driver that does not implement it.</summary>
        Public Shared SideNotImplemented As Boolean

        Public ReadOnly Property SideOfPier As ASCOM.DeviceInterface.PierSide
            Get
                If SideNotImplemented Then Throw New NotImplementedException("SideOfPier")
                If SideUnknown Then Return ASCOM.DeviceInterface.PierSide.pierUnknown
                Return If(M.PierWest, ASCOM.DeviceInterface.PierSide.pierWest, ASCOM.DeviceInterface.PierSide.pierEast)
            End Get
        End Property

        Public ReadOnly Property CanSlewAltAzAsync As Boolean
            Get
                Return AltAz
            End Get
        End Property

        ''' <summary>On = sidereal unless lunar or solar was set, off = stopped.</summary>
        Public Property Tracking As Boolean
            Get
                Return M.TrackCode <> 9
            End Get
            Set(value As Boolean)
                If Not value Then
                    M.TrackCode = 9
                ElseIf M.TrackCode = 9 Then
                    M.TrackCode = 2
                End If
            End Set
        End Property

        Public Property TargetRightAscension As Double
            Get
                Return M.TargetRa
            End Get
            Set(value As Double)
                M.TargetRa = value
            End Set
        End Property

        Public Property TargetDeclination As Double
            Get
                Return M.TargetDec
            End Get
            Set(value As Double)
                M.TargetDec = value
            End Set
        End Property

        ''' <summary>rate in degrees per second: primary + = east, secondary + = north; 0 stops.</summary>
        Public Sub MoveAxis(axis As ASCOM.DeviceInterface.TelescopeAxes, rate As Double)
            M.MoveAxis(axis, rate)
        End Sub

        Public Sub AbortSlew()
            M.AbortSlew()
        End Sub

        Public Sub SlewToTargetAsync()
            M.SlewToTarget()
        End Sub

        Public Sub SlewToAltAzAsync(azimuth As Double, altitude As Double)
            M.SlewToAltAz(azimuth, altitude)
        End Sub

        Public Sub SyncToTarget()
            M.SyncToTarget()
        End Sub

        ''' <summary>
        ''' Empty here; the real Dispose releases the driver object.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    ''' <summary>A simulated absolute focuser; its position lives on per driver id.</summary>
    Public Class Focuser
        Implements IDisposable

        Private Class Motor
            Public Pos As Double = 25000, Target As Double = 25000, Last As Date = Date.UtcNow
            Public Sub Update() '1000 steps per second
                Dim now As Date = Date.UtcNow
                Dim stepN As Double = 1000 * (now - Last).TotalSeconds
                Last = now
                Pos += Math.Sign(Target - Pos) * Math.Min(Math.Abs(Target - Pos), stepN)
            End Sub
        End Class

        Private Shared ReadOnly Motors As New Dictionary(Of String, Motor)
        Private ReadOnly Mo As Motor

        Public Sub New(id As String)
            id = If(id, "")
            If Not Motors.TryGetValue(id, Mo) Then
                Mo = New Motor
                Motors(id) = Mo
            End If
        End Sub

        Public Shared Function Choose(id As String) As String
            Return If(id = "", "ASCOM.Simulator.Focuser", id)
        End Function

        Public Property Connected As Boolean

        Public ReadOnly Property Description As String
            Get
                Return "Simulated absolute focuser (stand-in)"
            End Get
        End Property

        Public ReadOnly Property DriverVersion As String
            Get
                Return "1.0"
            End Get
        End Property

        Public ReadOnly Property IsMoving As Boolean
            Get
                Mo.Update()
                Return Mo.Pos <> Mo.Target
            End Get
        End Property

        ''' <summary>
        ''' Fixed at 50000 here, and Move clamps targets to it; the real property returns whatever
        ''' the chosen driver reports.
        ''' </summary>
        Public ReadOnly Property MaxStep As Integer
            Get
                Return 50000
            End Get
        End Property

        Public ReadOnly Property Position As Integer
            Get
                Mo.Update()
                Return CInt(Math.Round(Mo.Pos))
            End Get
        End Property

        Public Sub Halt()
            If Not Connected Then Throw New InvalidOperationException("Not connected")
            Mo.Update()
            Mo.Target = Mo.Pos
        End Sub

        Public Sub Move(position As Integer)
            Mo.Update()
            Mo.Target = Math.Max(0, Math.Min(MaxStep, position))
        End Sub

        ''' <summary>
        ''' Shows a plain message box here; the real SetupDialog opens the driver's own setup
        ''' window.
        ''' </summary>
        Public Sub SetupDialog()
            MessageBox.Show("Simulated focuser: nothing to set up.", Description)
        End Sub

        ''' <summary>
        ''' Empty here; the real Dispose releases the driver object.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class
End Namespace
