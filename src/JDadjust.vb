' Precesses an equatorial position between the J2000 epoch and today's date. A caller sets RaIn
' and DecIn as fixed-width sexagesimal text, calls RaDecJ2000 or RaDecToJ2000, and reads NewRA and
' NewDEC; both routines also leave the current year in Yr. Each routine parses the text with
' RAtoHours and DECtoDegs and gets today's Julian date from JDate. It then builds a rotation
' matrix from the two epochs, rotates the unit vector of the position and converts it back to
' formatted angles.
Imports System.Math

Module JDadjust

    Dim utl As New ASCOM.Utilities.Util

    Private JD As Double
    Private Now As DateTime
    Public Yr As Integer
    Private Mo As Integer
    Private Da As Integer
    ''' <summary>
    ''' Julian date of the J2000 epoch; JDate(2000, 1, 1.5) yields the same value.
    ''' </summary>
    Private J2000 As Double = 2451545.0

    Public NewRaH, NewRaM, NewRaS, NewDecD, NewDecM, NewDecS, NewRA, NewDEC As String
    'Input RA and DEC before calling Adjust routines
    Public RaIn As String
    ''' <summary>
    ''' RaIn is read by position as HH:MM:SS.S and DecIn as a sign followed by DD, MM and SS at
    ''' fixed offsets, so every field must be zero-padded.
    ''' </summary>
    Public DecIn As String

    ''' <summary>
    ''' January and February count as months 13 and 14 of the previous year, and b is the Gregorian
    ''' century correction. Example: 2000, 1, 1.5 becomes 1999, 13; a=19, b=-13, and
    ''' 2452653+428+1.5-13-1524.5 = 2451545.0. A whole-number day gives the Julian date of that
    ''' day's midnight, ending in .5.
    ''' </summary>
    Function JDate(ByVal Y As Integer, ByVal M As Integer, ByVal D As Single)
        'Calculates the julian date given the greogorian date inputs
        Dim a, b, c As Double
        Dim e, MonthTerm As Integer
        If (M <= 2) Then
            Y = Y - 1
            M = M + 12
        End If
        a = Math.Truncate(Y / 100)
        b = 2 - a + Math.Truncate(a / 4)
        e = Y + 4716
        MonthTerm = CInt(30.6001 * (M + 1))
        c = Math.Truncate(365.25 * (Y + 4716)) + Math.Truncate(30.6001 * (M + 1)) + D + b - 1524.5
        JDate = c
    End Function

    Sub RaDecJ2000()
        ' Adjusts RA and DEC from current precession to J2000

        Now = DateTime.Now
        Yr = Now.Year
        Mo = Now.Month
        Da = Now.Day
        ' Only the calendar date is passed, so JD is today's midnight, not the current instant.
        JD = JDate(Yr, Mo, Da)

        Dim Ra, Dec, DecSign As String
        Dim d1, Dec1, d2, Ra2, d3, Dec3 As Double
        Dim Ra1, Epoch As Double
        Dim N1, N21 As Double
        Dim PI, SC1X, SC1Y, SC1Z, SC2X, SC2Y, SC2Z As Double
        Ra = RaIn : Dec = DecIn
        Epoch = J2000 : Ra1 = 11.640266666666665 : Dec1 = 89.37086111111111
        ' The Mid slices convert implicitly to the Integer and Single parameters; a non-numeric
        ' field raises an invalid cast.
        Ra1 = RAtoHours(Mid(Ra, 1, 2), Mid(Ra, 4, 2), Mid(Ra, 7, 4))
        Dec1 = DECtoDegs(Mid(Dec, 1, 1), Mid(Dec, 2, 2), Mid(Dec, 5, 2), Mid(Dec, 8, 2))

        Dim TimeA, TimeB As Double
        TimeA = (Epoch - 2433282.423) / 36524.219878
        ' TimeB spans from Epoch to JD, here from J2000 to today; when the two match it is zero
        ' and P becomes the identity.
        TimeB = (JD - Epoch) / 36524.219878

        'calculate the matricies
        Dim P11, P12, P13, P21, P22, P23, P31, P32, P33 As Double
        ' Terms are scaled by 1e-8, and the off-diagonal entries are tied by sign, so only six
        ' distinct values are computed.
        P11 = (1 - ((29696 + (26 * TimeA)) * TimeB * TimeB - (13 * TimeB * TimeB * TimeB)) * (10 ^ -8))
        P12 = (((2234941 + (1355 * TimeA)) * TimeB - (676 * TimeB * TimeB) + (221 * TimeB * TimeB * TimeB))) * (10 ^ -8)
        P13 = (((971690 - (414 * TimeA)) * TimeB + (207 * TimeB * TimeB) + (96 * TimeB * TimeB * TimeB))) * (10 ^ -8)
        P21 = -P12
        P22 = 1 - ((24975 + (30 * TimeA)) * TimeB * TimeB - (15 * TimeB * TimeB * TimeB)) * (10 ^ -8)
        P23 = -((10858 + (2 * TimeA)) * TimeB * TimeB) * (10 ^ -8)
        P31 = -P13
        P32 = P23
        P33 = 1 - ((4721 - (4 * TimeA)) * TimeB * TimeB * (10 ^ -8))

        'Calculate constants
        PI = 4 * Atan(1) : N1 = (15 * PI / 180) * Ra1
        N21 = PI / 180 * Dec1

        'Calculate X Y Z coordinates
        SC1X = Cos(N21) * Cos(N1)
        SC1Y = Cos(N21) * Sin(N1)
        SC1Z = Sin(N21)

        ' Each output component is a column of P dotted with the input vector, so the vector is
        ' multiplied by the transpose of P as laid out.
        SC2X = P11 * SC1X + P21 * SC1Y + P31 * SC1Z
        SC2Y = (P12 * SC1X) + (P22 * SC1Y) + (P32 * SC1Z)
        SC2Z = P13 * SC1X + P23 * SC1Y + P33 * SC1Z

        'Convert back to polar coordinates
        Ra2 = Atan(SC2Y / SC2X) : If SC2X < 0 Then Ra2 = Ra2 + PI
        If SC2Y < 0 And SC2X > 0 Then Ra2 = Ra2 + 2 * PI
        ' Equals the arcsine of Z, the declination of the unit vector.
        Dec3 = Atan(SC2Z / Sqrt(1 - SC2Z * SC2Z))

        'Convert to degrees
        d1 = 180 / PI * Ra2
        d1 = d1 / 15
        d3 = Math.Abs(d1)
        ' Formats hours as HH:MM:SS.S.
        NewRA = utl.DegreesToDMS(d3, ":", ":", "", 1)
        d2 = 180 / PI * Dec3
        d3 = Math.Abs(d2)
        DecSign = "+"
        If d2 < 0 Then DecSign = "-"
        ' DegreesToDMS receives the absolute value, so the sign is prepended here; seconds are
        ' rounded to whole.
        NewDEC = DecSign & utl.DegreesToDMS(d3, "*", ":", "", 0)
    End Sub

    Sub RaDecToJ2000()
        ' Adjusts the RA and Dec from J2000 to the given calendar date

        Now = DateTime.Now
        Yr = Now.Year
        Mo = Now.Month
        Da = Now.Day
        ' Relative to RaDecJ2000 the roles are swapped: Epoch is today and JD is J2000, so TimeB
        ' is negative and the rotation runs from today back to J2000.
        JD = J2000

        Dim Ra, Dec, DecSign As String
        Dim d1, Dec1, d2, Ra2, d3, Dec3 As Double
        Dim Ra1, Epoch As Double
        Dim N1, N21 As Double
        Dim PI, SC1X, SC1Y, SC1Z, SC2X, SC2Y, SC2Z As Double
        Ra = RaIn : Dec = DecIn
        Epoch = JDate(Yr, Mo, Da) : Ra1 = 11.640266666666665 : Dec1 = 89.37086111111111
        Ra1 = RAtoHours(Mid(Ra, 1, 2), Mid(Ra, 4, 2), Mid(Ra, 7, 4))
        Dec1 = DECtoDegs(Mid(Dec, 1, 1), Mid(Dec, 2, 2), Mid(Dec, 5, 2), Mid(Dec, 8, 2))

        Dim TimeA, TimeB As Double
        TimeA = (Epoch - 2433282.423) / 36524.219878
        TimeB = (JD - Epoch) / 36524.219878
        Dim P11, P12, P13, P21, P22, P23, P31, P32, P33 As Double
        'calculate the M Matrix
        P11 = (1 - ((29696 + (26 * TimeA)) * TimeB * TimeB - (13 * TimeB * TimeB * TimeB)) * (10 ^ -8))
        P12 = (((2234941 + (1355 * TimeA)) * TimeB - (676 * TimeB * TimeB) + (221 * TimeB * TimeB * TimeB))) * (10 ^ -8)
        P13 = (((971690 - (414 * TimeA)) * TimeB + (207 * TimeB * TimeB) + (96 * TimeB * TimeB * TimeB))) * (10 ^ -8)
        P21 = -P12
        P22 = 1 - ((24975 + (30 * TimeA)) * TimeB * TimeB - (15 * TimeB * TimeB * TimeB)) * (10 ^ -8)
        P23 = -((10858 + (2 * TimeA)) * TimeB * TimeB) * (10 ^ -8)
        P31 = -P13
        P32 = P23
        P33 = 1 - ((4721 - (4 * TimeA)) * TimeB * TimeB * (10 ^ -8))

        PI = 4 * Atan(1) : N1 = (15 * PI / 180) * Ra1
        N21 = PI / 180 * Dec1
        SC1X = Cos(N21) * Cos(N1)
        SC1Y = Cos(N21) * Sin(N1)
        SC1Z = Sin(N21)
        SC2X = P11 * SC1X + P21 * SC1Y + P31 * SC1Z
        SC2Y = (P12 * SC1X) + (P22 * SC1Y) + (P32 * SC1Z)
        SC2Z = P13 * SC1X + P23 * SC1Y + P33 * SC1Z
        Ra2 = Atan(SC2Y / SC2X) : If SC2X < 0 Then Ra2 = Ra2 + PI
        If SC2Y < 0 And SC2X > 0 Then Ra2 = Ra2 + 2 * PI
        Dec3 = Atan(SC2Z / Sqrt(1 - SC2Z * SC2Z))
        d1 = 180 / PI * Ra2
        d1 = d1 / 15
        d3 = Math.Abs(d1)
        NewRA = utl.DegreesToDMS(d3, ":", ":", "", 1)
        d2 = 180 / PI * Dec3
        d3 = Math.Abs(d2)
        DecSign = "+"
        If d2 < 0 Then DecSign = "-"
        NewDEC = DecSign & utl.DegreesToDMS(d3, "*", ":", "", 0)
    End Sub

    ''' <summary>
    ''' For example, 12, 30, 36.0 gives 12.51 hours.
    ''' </summary>
    Function RAtoHours(ByVal RaH As Integer, ByVal RaM As Integer, ByVal RaS As Single)
        RAtoHours = RaH + RaM / 60 + RaS / 3600
    End Function
    Function DECtoDegs(ByVal DegSign As String, ByVal DegD As Integer, ByVal DecM As Integer, ByVal DecS As Single)
        ' The sign comes only from the separate sign character, so DegD is taken as absolute; for
        ' example, "-", 05, 30, 00 gives -5.5.
        Dim DegowDirection As Integer = 1 : If DegSign = "-" Then DegowDirection = -1
        DECtoDegs = (Math.Abs(DegD) + DecM / 60 + DecS / 3600) * DegowDirection
    End Function
End Module
