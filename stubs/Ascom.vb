' Stand-in for the ASCOM Platform (not on any registry here). Called members only.
' TODO issue 5: simulated devices and real arithmetic.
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
            Return d.ToOADate() + 2415018.5
        End Function

        Public Function DegreesToDMS(degrees As Double, degDelim As String, minDelim As String, secDelim As String, secDecimalDigits As Integer) As String
            Return ""
        End Function
    End Class
End Namespace

Namespace ASCOM.Astrometry.Transform
    Public Class Transform
        Public Property SiteElevation As Double
        Public Property SiteLatitude As Double
        Public Property SiteLongitude As Double
        Public Property JulianDateUTC As Double
        Public ReadOnly Property RATopocentric As Double
        Public ReadOnly Property DECTopocentric As Double
        Public Sub SetAzimuthElevation(azimuth As Double, elevation As Double)
        End Sub
    End Class
End Namespace

Namespace ASCOM.DriverAccess
    Public Class Telescope
        Implements IDisposable
        Public Sub New(id As String)
        End Sub
        Public Shared Function Choose(id As String) As String
            Return id
        End Function
        Public Property Connected As Boolean
        Public ReadOnly Property RightAscension As Double
        Public ReadOnly Property Declination As Double
        Public ReadOnly Property SiderealTime As Double
        Public ReadOnly Property Altitude As Double
        Public ReadOnly Property Azimuth As Double
        Public Property SiteLatitude As Double
        Public Property SiteLongitude As Double
        Public ReadOnly Property SideOfPier As ASCOM.DeviceInterface.PierSide
        Public ReadOnly Property CanSlewAltAzAsync As Boolean
        Public Property Tracking As Boolean
        Public Property TargetRightAscension As Double
        Public Property TargetDeclination As Double
        Public Sub MoveAxis(axis As ASCOM.DeviceInterface.TelescopeAxes, rate As Double)
        End Sub
        Public Sub AbortSlew()
        End Sub
        Public Sub SlewToTargetAsync()
        End Sub
        Public Sub SlewToAltAzAsync(azimuth As Double, altitude As Double)
        End Sub
        Public Sub SyncToTarget()
        End Sub
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class Focuser
        Implements IDisposable
        Public Sub New(id As String)
        End Sub
        Public Shared Function Choose(id As String) As String
            Return id
        End Function
        Public Property Connected As Boolean
        Public ReadOnly Property Description As String
        Public ReadOnly Property DriverVersion As String
        Public ReadOnly Property IsMoving As Boolean
        Public ReadOnly Property MaxStep As Integer
        Public ReadOnly Property Position As Integer
        Public Sub Halt()
        End Sub
        Public Sub Move(position As Integer)
        End Sub
        Public Sub SetupDialog()
        End Sub
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class
End Namespace

Public Class DomeControl
    Public Sub InitDome(radius As Double, otaOffsetRA As Double, otaOffsetDec As Double, mountNS As Double, mountEW As Double, mountHeight As Double, latitude As Double, isGEM As Boolean)
    End Sub
    Public Function DomeAzimuth(scopeAz As Double, scopeAlt As Double, hourAngleDeg As Double, pierWest As Boolean) As Double
        Return scopeAz
    End Function
End Class
