' Stand-in for the outside dome-geometry library (DomeControl): the dome azimuth that keeps the
' slit on the telescope's line of sight for a German equatorial mount set off the dome centre.
' Distances in any one unit (the caller passes millimetres).
Public Class DomeControl

    Private Radius, OtaRa, OtaDec, MountN, MountW, MountUp, Lat As Double
    Private Gem As Boolean

    ''' <summary>
    ''' otaOffsetRA: distance of the optical axis from the RA axis along the Dec axis; otaOffsetDec:
    ''' sideways offset of the optical axis across the Dec axis (W+ on the west side of the pier);
    ''' mountNS: N+ S-, mountEW: E- W+, mountHeight: up, of the axes' crossing from the dome centre.
    ''' </summary>
    Public Sub InitDome(radius As Double, otaOffsetRA As Double, otaOffsetDec As Double, mountNS As Double, mountEW As Double, mountHeight As Double, latitude As Double, isGEM As Boolean)
        Me.Radius = radius
        OtaRa = otaOffsetRA
        OtaDec = otaOffsetDec
        MountN = mountNS
        MountW = mountEW
        MountUp = mountHeight
        Lat = latitude
        Gem = isGEM
    End Sub

    ''' <summary>
    ''' Azimuth (degrees from north through east) of the point where the line of sight leaves the
    ''' dome. scopeAz/scopeAlt in degrees, hourAngleDeg the hour angle in degrees (west positive),
    ''' pierWest: the tube is on the west side of the pier.
    ''' </summary>
    Public Function DomeAzimuth(scopeAz As Double, scopeAlt As Double, hourAngleDeg As Double, pierWest As Boolean) As Double
        Const Rad As Double = Math.PI / 180
        ' Frame: x north, y east, z up, origin at the dome centre.
        Dim a As Double = scopeAlt * Rad, z As Double = scopeAz * Rad
        Dim s As Double() = {Math.Cos(a) * Math.Cos(z), Math.Cos(a) * Math.Sin(z), Math.Sin(a)}
        Dim o As Double() = {MountN, -MountW, MountUp}
        If Gem Then
            ' Dec axis toward the tube: it lies in the equator plane, square to the hour circle,
            ' and points west at hour angle 0 for a tube west of the pier.
            Dim p As Double = Lat * Rad, h As Double = hourAngleDeg * Rad
            Dim u1 As Double() = {-Math.Sin(p), 0, Math.Cos(p)} 'equator on the meridian
            Dim sideSign As Double = If(pierWest, -1, 1)
            Dim w(2) As Double
            For i = 0 To 2
                w(i) = sideSign * (Math.Sin(h) * u1(i) + Math.Cos(h) * If(i = 1, 1, 0))
            Next
            ' Across the Dec axis: line of sight x Dec axis.
            Dim c As Double() = {s(1) * w(2) - s(2) * w(1), s(2) * w(0) - s(0) * w(2), s(0) * w(1) - s(1) * w(0)}
            For i = 0 To 2
                o(i) += OtaRa * w(i) + OtaDec * c(i)
            Next
        End If
        ' Ray o + t s meets the sphere |x| = Radius at the positive root.
        Dim b As Double = o(0) * s(0) + o(1) * s(1) + o(2) * s(2)
        Dim cc As Double = o(0) * o(0) + o(1) * o(1) + o(2) * o(2) - Radius * Radius
        Dim t As Double = -b + Math.Sqrt(b * b - cc)
        Dim x As Double = o(0) + t * s(0), y As Double = o(1) + t * s(1)
        Dim az As Double = Math.Atan2(y, x) / Rad
        If az < 0 Then az += 360
        Return az
    End Function

End Class
