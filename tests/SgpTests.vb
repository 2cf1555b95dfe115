Imports Satorb2012

Public Class SgpTests
    ' A two-line element set as frmSatellite cuts it from its list: the name padded to 24
    ' characters, then the two lines, 166 characters in all.
    Private Shared Function Tle(name As String, line1 As String, line2 As String) As String
        Return name.PadRight(24) & vbCrLf & line1 & vbCrLf & line2
    End Function

    ' An angle difference in degrees, brought into -180..180.
    Private Shared Function Turn(deg As Double) As Double
        Return deg - 360 * Math.Round(deg / 360)
    End Function

    Public Sub IssDayFollowsJ2RatesAndMeanMotion()
        Dim orb As tOrbit = Norad_to_Orbit(Tle("ISS (ZARYA)",
            "1 25544U 98067A   08264.51782528 -.00002182  00000-0 -11606-4 0  2927",
            "2 25544  51.6416 247.4627 0006703 130.5360 325.0288 15.72125391563537"))
        Dim nw As tOrbit
        Update_Orbit("SGP4/SDP4", orb.epoch + 1, orb, nw)

        ' J2 secular rates over one day, in degrees, from the set's mean motion (rad/day).
        Dim n As Double = 86400 * Math.Sqrt(398600.8 / orb.SemiMajor_Axis ^ 3)
        Dim p As Double = orb.SemiMajor_Axis * (1 - orb.Eccentricity ^ 2)
        Dim k As Double = n * 0.0010826 * (6378.135 / p) ^ 2 * 180 / Math.PI
        Dim ci As Double = Math.Cos(orb.Inclination * Math.PI / 180)
        Dim dNode As Double = Turn(nw.RAAN - orb.RAAN)
        Dim dPerigee As Double = Turn(nw.Argument_Perigee - orb.Argument_Perigee)
        TestRunner.Check(Math.Abs(dNode + 1.5 * k * ci) < 0.01, "node moved " & dNode & " deg/day, J2 gives " & (-1.5 * k * ci))
        TestRunner.Check(Math.Abs(dPerigee - 0.75 * k * (5 * ci * ci - 1)) < 0.01, "perigee moved " & dPerigee & " deg/day, J2 gives " & (0.75 * k * (5 * ci * ci - 1)))
        Dim dM As Double = Turn(nw.Mean_Anomaly - orb.Mean_Anomaly - n * 180 / Math.PI)
        TestRunner.Check(Math.Abs(dM) < 0.05, "mean anomaly is " & dM & " deg off the mean motion after a day")
        TestRunner.Check(Math.Abs(nw.Inclination - orb.Inclination) < 0.000001, "inclination changed to " & nw.Inclination)
    End Sub

    ' Drag through ṅ/2 and n̈/6 shrinks the axis at a fixed perigee distance, and the orbit stays
    ' circular once the axis has come down to it. The set is the test set of Spacetrack Report 3.
    Public Sub DragShrinksAxisAtFixedPerigeeUntilCircular()
        Dim orb As tOrbit = Norad_to_Orbit(Tle("TEST",
            "1 88888U          80275.98708465  .00073094  13844-3  66816-4 0     8",
            "2 88888  72.8435 115.9689 0086731  52.6988 110.5714 16.05824518   105"))
        Dim at0, at1, at40 As tOrbit
        Update_Orbit("SGP4/SDP4", orb.epoch, orb, at0)
        Update_Orbit("SGP4/SDP4", orb.epoch + 1, orb, at1)
        Update_Orbit("SGP4/SDP4", orb.epoch + 40, orb, at40)

        ' Over one day the mean motion (rev/day) grows by 2·ṅ/2 + 3·n̈/6 and a follows n^(-2/3).
        Dim n As Double = 86400 / (2 * Math.PI) * Math.Sqrt(398600.8 / orb.SemiMajor_Axis ^ 3)
        Dim expected As Double = at0.SemiMajor_Axis * (n / (n + 2 * orb.dec1 + 3 * orb.dec2)) ^ (2 / 3)
        TestRunner.Check(Math.Abs(at1.SemiMajor_Axis - expected) < 0.001, "axis after a day " & at1.SemiMajor_Axis & " km, expected " & expected)
        Dim q0 As Double = at0.SemiMajor_Axis * (1 - at0.Eccentricity)
        Dim q1 As Double = at1.SemiMajor_Axis * (1 - at1.Eccentricity)
        TestRunner.Check(at1.Eccentricity < at0.Eccentricity And Math.Abs(q1 - q0) < 0.001, "perigee distance went from " & q0 & " to " & q1 & " km")
        TestRunner.Check(at40.Eccentricity = 0.000001, "eccentricity after 40 days is " & at40.Eccentricity)
    End Sub
End Class
