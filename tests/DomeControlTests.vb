' The dome geometry Form_Dome's dome calc (DC) rests on: dome azimuth for the telescope's line of
' sight, against cases worked out by hand (radius 1000, distances in mm).

Public Class DomeControlTests
    Inherits FromStart

    Private Shared Function Azimuth(scopeAz As Double, scopeAlt As Double, Optional north As Double = 0, Optional west As Double = 0,
                                    Optional up As Double = 0, Optional otaRa As Double = 0, Optional otaDec As Double = 0,
                                    Optional latitude As Double = 45, Optional ha As Double = 0, Optional pierWest As Boolean = True) As Double
        Dim d As New DomeControl
        d.InitDome(1000, otaRa, otaDec, north, west, up, latitude, True)
        Return d.DomeAzimuth(scopeAz, scopeAlt, ha, pierWest)
    End Function

    <Fact>
    Public Sub CentredMountGivesTheScopeAzimuth()
        For Each az In {0.0, 45.5, 180.0, 359.5}
            Assert.Equal(az, Azimuth(az, 30, ha:=20), 6)
            Assert.Equal(az, Azimuth(az, 60, up:=400), 6)
        Next
    End Sub

    <Fact>
    Public Sub MountAndTubeOffsetsShiftTheDomeAzimuth()
        ' Mount 600 north, looking east on the horizon: the ray meets the wall at x 600, y 800.
        Assert.Equal(Math.Atan2(800, 600) * 180 / Math.PI, Azimuth(90, 0, north:=600), 6)      ' 53.13
        ' Mount 600 west, looking north: x 800, y -600.
        Assert.Equal(360 + Math.Atan2(-600, 800) * 180 / Math.PI, Azimuth(0, 0, west:=600), 6) ' 323.13
        ' At the pole, hour angle 0, tube west of the pier: the Dec axis points west, so a tube
        ' 300 along it looking north leaves the dome at x sqrt(1000^2 - 300^2), y -300.
        Dim x = Math.Sqrt(1000 ^ 2 - 300 ^ 2)
        Assert.Equal(360 + Math.Atan2(-300, x) * 180 / Math.PI, Azimuth(0, 0, otaRa:=300, latitude:=90), 6)   ' 342.54
        ' East of the pier the same tube sits 300 east.
        Assert.Equal(Math.Atan2(300, x) * 180 / Math.PI, Azimuth(0, 0, otaRa:=300, latitude:=90, pierWest:=False), 6)
        ' Across the Dec axis (line of sight x Dec axis points down here): looking north, 300
        ' below the centre does not turn the azimuth.
        Assert.Equal(0, Azimuth(0, 0, otaDec:=300, latitude:=90), 6)
    End Sub

End Class
