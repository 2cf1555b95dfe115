''' <summary>
''' Computes geocentric Sun and Moon position vectors from a day count, and rates how much noise the
''' Sun adds to a receiving antenna. Update_Sun and Update_Moon are the entry points, and each fills
''' a caller's CVector. The Sun path runs SunDistance for the range and SunEphemeris for obliquity
''' and longitude, then SunPosition50 combines them into Cartesian components. The Moon path
''' recomputes the same solar polynomials inside MoonPosition50 and applies lunar perturbation
''' terms. get_T_Ant_Sun takes a Sun vector produced this way plus satellite and station vectors in
''' the same frame.
''' </summary>
Module basSunMoon

    ''' <summary>
    ''' The obliquity, eccentricity and solar longitude/anomaly polynomials here repeat those in
    ''' SunEphemeris on the same shifted day count. Solar angles stay in radians until converted;
    ''' lunar angles are worked in degrees.
    ''' </summary>
    Private Sub MoonPosition50(ByRef djules_1950 As Double, ByRef x50_moon As Double, ByRef y50_moon As Double, ByRef z50_moon As Double)

        Dim lonmoon, longmoon, lps, deltallond, longmoonm, longperim, longnodem As Double
        Dim p, lbd1, VMILO, g1, r1, eps1, eps2, xt2, yt2, zt2, xm, ym, zm, Rm As Double
        Dim djulesd, moean, sunlon, wmm, dww, eor, eo, ea, p2, e, B, C, w As Double
        Dim wom, rw, wd, ros, td, ew, dd As Double
        Dim delta As Double

        'TIME 1950
        djulesd = djules_1950 + 18262.5
        'derivee seculaire de l'inclinaison de l'ecliptique

        eor = ((((((1.8016676426329 * (10 ^ -22)) * djulesd) + (-2.14556050619 * (10 ^ -17))) * djulesd) + (-6.2179594501235 * (10 ^ -9))) * djulesd) + 0.40931974744572

        'derivee seculaire de l'excentricite terrestre
        eps1 = ((((((-9.4447419350758 * (10 ^ -17)) * djulesd) + (-1.1444216290212 * (10 ^ -9))) * djulesd) + 0.0167104))



        'mean longitude of the sun
        sunlon = ((((3.9640538620461 * (10 ^ -15)) * djulesd) + 0.017202791266239) * djulesd) + 4.881627972897

        ' Solar mean anomaly in radians, used below for the annual-equation and node terms.
        g1 = ((((((-1.0745532659839 * (10 ^ -21)) * djulesd) + (-1.962402902003 * (10 ^ -15))) * djulesd) + 0.017201969767685) * djulesd) + 6.2565835223195

        ' Equation of centre applied to the solar mean longitude, as in SunEphemeris.
        lonmoon = sunlon + 2 * eps1 * Math.Sin(g1) + 1.25 * eps1 * eps1 * Math.Sin(2 * g1)


        ' Keeps only the fractional turn and rescales it to degrees, so g1 and longmoon end up in
        ' 0..360.
        g1 = g1 / 2 / 3.14159265358979 - Int(g1 / 2 / 3.14159265358979)
        g1 = g1 * 360

        longmoon = lonmoon / 2 / 3.14159265358979 - Int(lonmoon / 2 / 3.14159265358979)
        longmoon = longmoon * 360


        ' Lunar terms use their own day origin, shifted 14609 days from the input.
        deltallond = djules_1950 - 14609
        ' Adds a time correction given in seconds that grows linearly with the day count; dividing
        ' by 86400 turns it into days.
        deltallond = deltallond + (32 + (djules_1950 - 12418) * 28 / 5744) / 86400


        longmoonm = 13.1763966 * deltallond + 318.351648


        ' Two-sided reduction into 0..360. Example: -30 gives 360 - (30/360)*360 = 330, and 400
        ' gives 40.
        If longmoonm >= 360 Then
            longmoonm = ((longmoonm / 360) - Int(longmoonm / 360)) * 360
        End If

        If longmoonm < 0 Then
            longmoonm = 360.0 - ((-longmoonm / 360) - Int(-longmoonm / 360)) * 360
        End If


        ' Lunar mean anomaly is derived from the reduced mean longitude, so the order of these two
        ' steps matters.
        moean = longmoonm - 0.111404 * deltallond - 36.34041


        If moean >= 360 Then
            moean = ((moean / 360) - Int(moean / 360)) * 360
        End If

        If moean < 0 Then
            moean = 360.0 - ((-moean / 360) - Int(-moean / 360)) * 360
        End If

        longnodem = 318.510107 - 0.0529539 * deltallond

        If longnodem >= 360 Then
            longnodem = ((longnodem / 360) - Int(longnodem / 360)) * 360
        End If

        If longnodem < 0 Then
            longnodem = 360.0 - ((-longnodem / 360) - Int(-longnodem / 360)) * 360
        End If


        'evection
        w = 1.2739 * Math.Sin((2 * (longmoonm - longmoon) - moean) * 3.14159265358979 / 180)
        'annual equation
        eo = 0.1858 * Math.Sin(g1 * 3.14159265358979 / 180)
        dww = 0.37 * Math.Sin(g1 * 3.14159265358979 / 180)

        moean = moean + w - eo - dww

        ' Equation of centre from the corrected anomaly. The sum moean + dd is reused below in the
        ' distance formula.
        dd = 6.2886 * Math.Sin(moean * 3.14159265358979 / 180)

        wd = 0.214 * Math.Sin(2 * moean * 3.14159265358979 / 180)

        longmoonm = longmoonm + w + dd - eo + wd


        'moon's variation

        ros = 0.6583 * Math.Sin(2 * (longmoonm - longmoon) * 3.14159265358979 / 180)

        'true longitude of Moon
        longmoonm = longmoonm + ros

        ' The node is corrected after the longitude so that both use the same solar anomaly term.
        longnodem = longnodem - 0.16 * Math.Sin(g1 * 3.14159265358979 / 180)

        'true argument of latitude
        Const moonincl As Double = 0.08980410151894605

        ' sin(u)·cos(i) and cos(u), where u is longitude minus node, give the ecliptic longitude B
        ' once the node is added back.
        eo = Math.Sin((longmoonm - longnodem) * 3.14159265358979 / 180) * Math.Cos(moonincl)

        ea = Math.Cos((longmoonm - longnodem) * 3.14159265358979 / 180)
        B = Atan(eo, ea) * 180 / 3.14159265358979 + longnodem

        ' eo is reused here to hold the ecliptic latitude in degrees.
        eo = Math.Asin(Math.Sin(moonincl) * Math.Sin((longmoonm - longnodem) * 3.14159265358979 / 180)) * 180 / 3.14159265358979

        ' Sine of declination from ecliptic latitude and longitude, using the obliquity eor.
        e = Math.Sin(eo * 3.14159265358979 / 180) * Math.Cos(eor) + Math.Cos(eo * 3.14159265358979 / 180) * Math.Sin(eor) * Math.Sin(B * 3.14159265358979 / 180)

        ' Cosine of declination, which is non-negative because declination lies within ±90°.
        Rm = Math.Sqrt(1.0 - e * e)

        xm = Math.Sin(B * 3.14159265358979 / 180) * Math.Cos(eor) - Math.Tan(eo * 3.14159265358979 / 180) * Math.Sin(eor)
        C = Math.Cos(B * 3.14159265358979 / 180)
        ' ea is the equatorial angle in the XY plane, built from the sine-side term xm and the
        ' cosine-side term C.
        ea = Atan(xm, C)

        ' Conic distance with eccentricity 0.0549. Example: cos = 1 gives about 363297, and cos =
        ' -1 gives about 405505.
        p2 = 383242.41154199 / (1.0 + (0.0549 * Math.Cos((moean + dd) * 3.14159265358979 / 180)))

        xt2 = p2 * Rm * Math.Cos(ea)
        yt2 = p2 * Rm * Math.Sin(ea)
        zt2 = p2 * e
        ' The vector is built from distance, declination and ea, then handed to gamma_gamma50,
        ' which writes the three outputs.
        Call gamma_gamma50(xt2, yt2, zt2, djules_1950, x50_moon, y50_moon, z50_moon)
    End Sub

    ''' <summary>
    ''' Writes through sun_pos, so the caller's object changes and must not be Nothing.
    ''' </summary>
    Sub Update_Sun(ByRef dblCNESJD As Double, ByRef sun_pos As CVector)
        Dim Xsun, Ysun, Zsun As Double
        Call SunPosition50(dblCNESJD, Xsun, Ysun, Zsun)
        sun_pos.X = Xsun
        sun_pos.Y = Ysun
        sun_pos.Z = Zsun

    End Sub

    ''' <summary>
    ''' Subtracts 18262.5 where the other routines add it, so the angle uses its own origin.
    ''' </summary>
    Private Function SunDistance(ByRef dblCNESJulianNow As Double) As Double
        ' -------------------------------------------------------------------------------
        ' Computes the distance between earth center and sun's center
        ' at given time in km
        '-------------------------------------------------------------------------------
        Dim dblTime As Double
        Dim angle As Double

        dblTime = dblCNESJulianNow - 18262.5

        angle = 6.239994691 + 0.01720196965 * dblTime

        ' Distance as a fraction of 1.49596e8 km. At angle 0 the fraction is 0.98325, which gives
        ' about 1.47090e8 km.
        SunDistance = 1.00014 - 0.01675 * Math.Cos(angle) - 0.00014 * Math.Cos(2 * angle)

        SunDistance = SunDistance * (1.49596 * (10 ^ 8))

    End Function

    ''' <summary>
    ''' SunEphemeris fills alpha with the obliquity and delta with the solar longitude. The ecliptic
    ''' direction is turned into equatorial components and scaled by Distance.
    ''' </summary>
    Private Sub SunPosition50(ByRef dblCNESJulianNow As Double, ByRef x_sun As Double, ByRef y_sun As Double, ByRef z_sun As Double)

        Dim Distance As Double
        Dim a_sun, b_sun, c_sun, d_sun, z01, z02, z03 As Double
        Dim u1, v1, w1, v2, w2 As Double
        Dim alpha, delta As Double


        Distance = SunDistance(dblCNESJulianNow)

        Call SunEphemeris(dblCNESJulianNow, alpha, delta)

        w1 = Math.Sin(delta)
        d_sun = Math.Cos(delta)
        v1 = Math.Sin(alpha)
        c_sun = Math.Cos(alpha)

        a_sun = d_sun
        b_sun = w1 * c_sun

        ' Rotates X and Y about the Z axis by an angle proportional to the day count. Z is
        ' unaffected.
        z01 = 6.11902E-07 * dblCNESJulianNow
        z02 = Math.Cos(z01)
        z03 = Math.Sin(z01)

        v2 = z02 * a_sun + z03 * b_sun
        w2 = -z03 * a_sun + z02 * b_sun

        u1 = w1 * v1

        x_sun = Distance * v2
        y_sun = Distance * w2
        z_sun = Distance * u1

    End Sub

    ''' <summary>
    ''' Both outputs are in radians.
    ''' </summary>
    Private Sub SunEphemeris(ByRef dblCNESJulianNow As Double, ByRef xeps As Double, ByRef xlm As Double)
        '-------------------------------------------------------------------------------
        ' sun direction given the ephemeris for a given time
        ' on this method a simple polynom approximation for 1900-2100 is used

        '!input:

        'dblCNESJulianNow  : time since 1.1.1950  (days)

        '!output:

        'xeps : mean obliquity of ecliptic (rad)
        'xlm : longitude of the sun (rad)

        '-------------------------------------------------------------------------------

        Dim dblJulianJulian2000 As Double

        Dim xc, xmg, e As Double

        dblJulianJulian2000 = dblCNESJulianNow + 18262.5

        xeps = ((((((1.8016676426329 * (10 ^ -22)) * dblJulianJulian2000) + (-2.14556050619 * (10 ^ -17))) * dblJulianJulian2000) + (-6.2179594501235 * (10 ^ -9))) * dblJulianJulian2000) + 0.40931974744572

        ' -10 ^ -17 evaluates as -(10 ^ -17) because ^ binds before unary minus, so this term
        ' matches the sign used in MoonPosition50.
        e = (((9.4447419350758 * (-10 ^ -17)) * dblJulianJulian2000) + (-1.1444216290212 * (10 ^ -9))) * dblJulianJulian2000 + 0.0167104

        xmg = (((3.9640538620461 * (10 ^ -15)) * dblJulianJulian2000) + 0.017202791266239) * dblJulianJulian2000 + 4.881627972897

        xc = (((((-1.0745532659839 * (10 ^ -21)) * dblJulianJulian2000) + (-1.962402902003 * (10 ^ -15))) * dblJulianJulian2000) + 0.017201969767685) * dblJulianJulian2000 + 6.2565835223195

        xlm = xmg + 2.0 * e * Math.Sin(xc) + 1.25 * e * e * Math.Sin(2.0 * xc)


        ' Only one turn is added or removed on each side.
        If (xlm >= (2.0 * 3.14159265358979)) Then
            xlm = xlm - (2.0 * 3.14159265358979)
        End If

        If (xlm < 0) Then
            xlm = xlm + (2.0 * 3.14159265358979)

        End If


    End Sub

    ''' <summary>
    ''' Returns 0 unless the Sun lies within half the 3 dB beamwidth of the antenna's pointing
    ''' direction. Otherwise the result is a value driven by frequency.
    ''' </summary>
    Public Function get_T_Ant_Sun(ByRef sun_pos As CVector, ByRef Sat_Pos As CVector, ByRef Sta_Pos As CVector, ByRef Link As CLink, ByRef Azel As tAzEl) As Double

        Dim ScalarProduct, ang_l, ang_bw, eta, T_wave, vectorSunStationX, vectorSunStationY, vectorSunStationZ As Double
        Dim vectorSunStation As New CVector
        Dim vectorSatelliteStation As New CVector

        ' For a satellite-tracking antenna, the off-axis angle is the angle between the
        ' station-to-Sun and station-to-satellite vectors, in degrees. A zero-length vector or a
        ' cosine rounded past ±1 yields NaN, which fails the beam test.
        If (Link.recvAntenna.Attitude = "ToSat") Then

            vectorSunStation.X = sun_pos.X - Sta_Pos.X
            vectorSunStation.Y = sun_pos.Y - Sta_Pos.Y
            vectorSunStation.Z = sun_pos.Z - Sta_Pos.Z

            vectorSatelliteStation.X = Sat_Pos.X - Sta_Pos.X
            vectorSatelliteStation.Y = Sat_Pos.Y - Sta_Pos.Y
            vectorSatelliteStation.Z = Sat_Pos.Z - Sta_Pos.Z

            ScalarProduct = vectorSunStation.X * vectorSatelliteStation.X + vectorSunStation.Y * vectorSatelliteStation.Y + _
            vectorSunStation.Z * vectorSatelliteStation.Z

            ang_bw = (ScalarProduct) / (Math.Sqrt(vectorSunStation.X ^ 2 + vectorSunStation.Y ^ 2 + vectorSunStation.Z ^ 2) * _
            Math.Sqrt(vectorSatelliteStation.X ^ 2 + vectorSatelliteStation.Y ^ 2 + vectorSatelliteStation.Z ^ 2))

            ang_l = Math.Acos(ang_bw) * (180 / 3.14159265358979)

        End If
        ' For a zenith-pointing antenna, the off-axis angle is the Sun's zenith distance. For any
        ' other attitude ang_l stays 0, so the test passes whenever eta is positive.
        If (Link.recvAntenna.Attitude = "ToZenith") Then
            ang_l = 90 - Azel.elevation
        End If

        eta = Link.recvAntenna.ang3dB / 2.0F
        T_wave = 0
        If (ang_l < eta) Then

            ' Fourth-order polynomial in log10 of frequency/1e9. Example: a frequency of 1e10
            ' gives log 1, log_Gfin 4.0006 and Gfin about 10014.
            Dim wav As Double = Link.frequency / (10 ^ 9)
            Dim log_wav As Double = Log10(wav)
            Dim log_Gfin = (0.0225 * (log_wav ^ 4)) + (0.1584 * (log_wav ^ 3)) - (0.1418 * (log_wav ^ 2)) _
            - (1.1955 * log_wav) + 5.157


            Dim Gfin As Double = 10 ^ log_Gfin

            ' Wider beams dilute the value by (0.5/ang3dB)². With ang3dB 2, about 10014 scales to
            ' about 626; beams of 0.5° or narrower keep it whole.
            If (Link.recvAntenna.ang3dB > 0.5) Then
                T_wave = Gfin * ((0.5 / Link.recvAntenna.ang3dB) ^ 2)
            End If
            If (Link.recvAntenna.ang3dB <= 0.5) Then
                T_wave = Gfin
            End If
        End If

        Return T_wave

    End Function

    Public Sub Update_Moon(ByRef dblCNESJD As Double, ByRef moon_pos As CVector)
        Dim Xmoon, Ymoon, Zmoon As Double
        Call MoonPosition50(dblCNESJD, Xmoon, Ymoon, Zmoon)
        moon_pos.X = Xmoon
        moon_pos.Y = Ymoon
        moon_pos.Z = Zmoon

    End Sub
End Module
