' Advances an orbit's elements from their epoch to a requested date with one of four analytic
' routines chosen by name: a two-body mean-motion drift, the Brouwer theory with secular,
' long-period and short-period terms, the Mosaif theory with coefficients up to sixth order, and
' the secular part of SGP. Update_Orbit is the entry point. It reads degrees from a tOrbit,
' converts the angles to radians, calls one routine, converts the results back and writes a new
' tOrbit stamped with the target date. Each routine takes the initial axis, eccentricity,
' inclination, perigee, node and mean anomaly, two dates in days, and six output elements. All
' arguments are ByRef, and no module state is kept between calls.
Option Strict Off
Option Explicit On
Module basPropagation
    '================================================================================
    'Universal orbital propagation routines. To use, simply set up a tOrbit, pass it
    'to the routine, and it gets solved.
    '
    Public Sub Update_Orbit(ByRef strPropagator As String, ByRef dblCNESJulianNow As Double, ByRef Old_Orbit As tOrbit, ByRef NewOrbit As tOrbit)
        Dim a As Double
        Dim b As Double
        Dim e As Double
        Dim i As Double
        '
        Dim m As Double
        Dim w As Double
        Dim cm0 As Double
        '
        Dim eNew As Double
        Dim iNew As Double
        Dim wNew As Double
        Dim cmNew As Double
        Dim mNew As Double
        '
        Dim cbstar As Double
        Dim pdec1 As Double
        Dim pdec2 As Double
        Dim t0 As Double
        Dim T As Double
        '
        Dim nBREAK As Short
        Dim Kro1 As Double
        Dim CKRO2 As Double
        '
        a = Old_Orbit.SemiMajor_Axis
        e = Old_Orbit.Eccentricity
        i = Old_Orbit.Inclination
        w = Old_Orbit.Argument_Perigee
        cm0 = Old_Orbit.RAAN
        m = Old_Orbit.Mean_Anomaly
        t0 = Old_Orbit.epoch
        pdec1 = Old_Orbit.dec1
        pdec2 = Old_Orbit.dec2
        cbstar = Old_Orbit.bstar

        ' A zero eccentricity or inclination is replaced by a tiny value. Brouwer divides by the
        ' eccentricity and by |sin i|, and Mosaif divides by sin i, so an exact zero would give
        ' infinite or undefined results. The inclination value is in degrees because it is set
        ' before the conversion below.
        If e = 0 Then
            e = 1.0E-07
        End If
        If i = 0 Then
            i = 5.0E-08
        End If

        ' Degrees to radians with π/180, so an inclination of 98° becomes about 1.7104 rad. The
        ' semi-major axis is not an angle and keeps its unit.
        i = i * 0.017453292519943278
        cm0 = cm0 * 0.017453292519943278
        w = w * 0.017453292519943278
        m = m * 0.017453292519943278

        ' Every routine uses only the difference between this target date and the stored epoch t0,
        ' both in days.
        T = dblCNESJulianNow

        ' The name must match one of the four Case strings. With any other name no routine runs,
        ' every output local keeps its default of zero, and NewOrbit receives a zero axis,
        ' eccentricity and angles.
        Select Case strPropagator
            Case "Brouwer"
                Brouwer(a, e, i, w, cm0, m, t0,
                        T, b, eNew, iNew, wNew, cmNew, mNew)

            Case "Mosaif"
                ' An ifrot of zero keeps every ifrot = 1 branch of Mosaif switched off, so its ech
                ' and ckro arguments are never read.
                nBREAK = 0
                Kro1 = 0.0#
                CKRO2 = 0.0#

                Mosaif(a, e, i, w, cm0, m,
                       t0, T, b, eNew, iNew,
                       wNew, cmNew, mNew, nBREAK, Kro1, CKRO2)

            Case "Kepler"
                Kepler(a, e, i, w, cm0, m,
                       t0, T, b, eNew, iNew,
                       wNew, cmNew, mNew)

            Case "SGP4/SDP4"
                ' The stored dec1 and dec2 fields feed SGP's first and second mean-motion
                ' derivative arguments.
                Call SGP(a, e, i, w, cm0, m, pdec1, pdec2, cbstar, t0, T, b, eNew, iNew, wNew, cmNew, mNew)
        End Select

        iNew = iNew * 57.29577951308238
        wNew = wNew * 57.29577951308238
        cmNew = cmNew * 57.29577951308238
        mNew = mNew * 57.29577951308238

        NewOrbit.SemiMajor_Axis = b
        NewOrbit.Eccentricity = eNew
        NewOrbit.Inclination = iNew
        NewOrbit.Argument_Perigee = wNew
        NewOrbit.RAAN = cmNew
        NewOrbit.Mean_Anomaly = mNew
        ' The new orbit carries the old dec1, dec2 and bstar unchanged, so calling again with
        ' NewOrbit propagates from the new date with the same rate fields.
        NewOrbit.epoch = dblCNESJulianNow
        NewOrbit.dec1 = Old_Orbit.dec1
        NewOrbit.dec2 = Old_Orbit.dec2
        NewOrbit.bstar = Old_Orbit.bstar

    End Sub

    Public Sub Kepler(ByRef ao As Double, ByRef eo As Double,
                       ByRef xio As Double, ByRef pomo As Double,
                       ByRef omo As Double, ByRef xmo As Double,
                       ByRef t0 As Double, ByRef T As Double,
                       ByRef a As Double, ByRef E As Double,
                       ByRef xi As Double, ByRef pom As Double,
                       ByRef om As Double, ByRef xm As Double)

        Dim dt As Double
        Dim dm As Double

        ' Two-body drift: the axis, eccentricity, inclination, perigee and node keep their values,
        ' apart from the Mod2pi calls, and only the mean anomaly moves.
        E = eo
        a = ao
        xi = Mod2pi(xio)
        pom = Mod2pi(pomo)
        om = Mod2pi(omo)
        ' Mean motion sqrt(mu/a³) in rad/s, written as sqrt(mu/a)/a. For a = 7000 this gives
        ' sqrt(56.943)/7000 ≈ 0.0010780 rad/s.
        dm = System.Math.Sqrt(398600.8 / ao) / ao
        dt = (T - t0) * 86400.0#
        ' The dates are in days and the rate is per second, hence the factor 86400 on the line
        ' above. Example: over 0.5 day the advance is 0.0010780 × 43200 ≈ 46.570 rad, which
        ' reduced modulo 2π is about 2.588 rad.
        xm = xmo + dm * dt
        xm = Mod2pi(xm)

    End Sub

    '- BROUWER ------------------------------------------------------------------------------

    '
    'Calculates the position of a body using the Brouwer theory
    '
    Public Sub Brouwer(ByRef ax As Double, ByRef ex As Double,
            ByRef ai As Double, ByRef po As Double,
            ByRef go As Double, ByRef am As Double,
            ByRef date_debut As Double, ByRef date_fin As Double, ByRef dba As Double,
            ByRef dbe As Double, ByRef dbi As Double, ByRef dbpom As Double,
            ByRef dbgom As Double, ByRef dbam As Double)
        '
        Dim e2 As Double, e3 As Double, eta2 As Double, eta As Double, eta3 As Double, eta4 As Double
        Dim rp As Double, rp2 As Double, rp3 As Double
        Dim gam2 As Double, gam2p As Double, gam3p As Double, gam4p As Double, gam5p As Double
        Dim coefn As Double, coef1 As Double
        Dim cic As Double, sd2p As Double, sd3 As Double, sd4 As Double
        Dim sg11 As Double, sg4 As Double, sld2 As Double
        Dim t7 As Double, t8 As Double, t9 As Double, dn As Double
        Dim pom As Double, gom As Double, lm As Double
        Dim cg As Double, sg As Double, c2g As Double, s2g As Double, c3g As Double, s3g As Double
        Dim t4d As Double, t2d As Double, k11 As Double, k3 As Double, k9 As Double, k5 As Double
        Dim hh As Double, h1 As Double, h3 As Double, h5 As Double
        Dim q1 As Double, q2 As Double, q3 As Double
        Dim dele As Double, deli As Double, lpm As Double, gomp As Double, pomp As Double
        Dim s1 As Double, s2 As Double, s3 As Double, s4 As Double
        Dim ek As Double, cek As Double, tx As Double, ty As Double, fv As Double
        Dim ar As Double, ar2 As Double, ar3 As Double, sf As Double, cf As Double
        Dim gf As Double, c2gf As Double, s2gf As Double
        Dim c2g2f As Double, s2g2f As Double, c2g3f As Double, s2g3f As Double
        Dim t1 As Double, t2 As Double, t3 As Double, sp As Double, dl As Double

        e2 = ex * ex
        e3 = e2 * ex
        eta2 = 1.0# - e2
        eta = System.Math.Sqrt(eta2)
        eta3 = eta2 * eta
        eta4 = eta2 * eta2
        ' rp starts as the radius ratio 6378.137/ax. gam2 uses it as is and appears only in the
        ' short-period axis and eccentricity terms. After rp is divided by eta², the primed gam
        ' values carry extra powers of 1/(1 − e²).
        rp = 6378.137 / ax
        gam2 = 0.0005413225 * rp * rp
        rp = rp / eta2
        rp2 = rp * rp
        gam2p = 0.0005413225 * rp2
        rp3 = rp2 * rp
        gam3p = 0.0011758240235719003 * rp
        gam4p = 0.00023798775221794773 * rp2
        gam5p = 3.0307718596585217E-05 * rp3
        ' coefn is the mean motion in rad/day, about 93.14 for ax = 7000. coef1 is therefore the
        ' unperturbed mean-anomaly advance over the interval.
        coefn = 86400.0# * System.Math.Sqrt(398600.8 / ax) / ax
        coef1 = (date_fin - date_debut) * coefn
        ' cic is cos i, and sd2p, sd3 and sd4 are its square, cube and fourth power. sg4 is sin²i,
        ' and sld2 is |sin i|.
        cic = System.Math.Cos(ai)
        sd2p = cic * cic
        sd3 = sd2p * cic
        sd4 = sd3 * cic
        sg11 = 1.0# - 5.0# * sd2p
        sg4 = 1.0# - sd2p
        sld2 = System.Math.Sqrt(sg4)
        '
        'secular perturbations
        '
        t8 = -35.0# + 24.0# * eta + 25.0# * eta2
        t8 = t8 + (90.0# - 192.0# * eta - 126.0# * eta2) * sd2p
        t8 = t8 + (385.0# + 360.0# * eta + 45.0# * eta2) * sd4
        t9 = 21.0# - 9.0# * eta2
        t9 = t9 + (-270.0# + 126.0# * eta2) * sd2p
        t9 = t9 + (385.0# - 189.0# * eta2) * sd4
        pom = po + coef1 * gam2p * (-1.5 * sg11 + 0.09375 * gam2p * t8 + 1.5 * gam4p * t9)
        t8 = -5.0# + 12.0# * eta + 9.0# * eta2 + (-35.0# - 36.0# * eta - 5.0# * eta2) * sd2p
        t9 = (5.0# - 3.0# * eta2) * (3.0# - 7.0# * sd2p)
        gom = go + coef1 * cic * gam2p * (-3.0# + 0.375 * gam2p * t8 + 6.0# * gam4p * t9)
        t7 = -1.0# + 3.0# * sd2p
        t8 = -15.0# + 16.0# * eta + 25.0# * eta2
        t8 = t8 + (30.0# - 96.0# * eta - 90.0# * eta2) * sd2p
        t8 = t8 + (105.0# + 144.0# * eta + 25.0# * eta2) * sd4
        t9 = 3.0# - 30.0# * sd2p + 35.0# * sd4
        dn = gam2p * eta * (1.5 * t7 + 0.09375 * gam2p * t8 + 4.5 * gam4p * e2 * t9)
        lm = am + coef1 * (1.0# + dn)
        ' Brings lm into [0, 2π). The loop lifts negative values, then whole turns are removed.
        ' Example: 46.57 − 7 × 6.2832 ≈ 2.588.
        If lm < 0 Then
            Do While lm < 0
                lm = lm + 6.28318530717958
            Loop
        End If
        lm = lm - Int(lm / 6.28318530717958) * 6.28318530717958
        '
        'long period perturbations
        '
        cg = System.Math.Cos(pom)
        sg = System.Math.Sin(pom)
        c2g = cg * cg - sg * sg
        s2g = 2.0# * cg * sg
        c3g = c2g * cg - s2g * sg
        s3g = c2g * sg + s2g * cg
        ' t4d and t2d divide by sg11 = 1 − 5cos²i, which is zero at cos²i = 0.2. These terms grow
        ' without bound as the inclination approaches that value.
        t4d = sd4 / sg11
        k11 = 1.0# - 11.0# * sd2p - 40.0# * t4d
        k3 = 1.0# - 3.0# * sd2p - 8.0# * t4d
        k9 = 1.0# - 9.0# * sd2p - 24.0# * t4d
        k5 = 1.0# - 5.0# * sd2p - 16.0# * t4d
        t2d = sd2p / sg11
        hh = (40.0# * t2d + 16.0#) * t2d
        h3 = 3.0# + hh
        h5 = 5.0# + hh + hh
        h1 = 1.0# + hh + h5 + h5
        ' Long-period corrections. dele changes the eccentricity, and deli follows from it through
        ' e cos i /(eta² sin i). q1, q2 and q3 are scratch coefficients, rebuilt in turn for the
        ' mean anomaly, node and perigee.
        q1 = 0.125 * gam2p * eta2 * k11 - 2.0# * gam4p * eta2 * k3
        q2 = gam3p * eta2 * sld2 + gam5p * (sld2 / eta2) * (4.0# + 3.0# * e2) * k9
        q3 = 1.1666666666666667 * gam5p * ex * eta2 * sld2 * k5
        dele = (q1 * c2g - q3 * s3g) * ex + q2 * sg
        deli = -(dele * ex * cic) / (eta2 * sld2)
        dbe = ex + dele
        dbi = ai + deli
        q1 = q1 * eta
        q3 = q3 * eta
        ' This coefficient divides by ex, so it stays finite only because of the eccentricity
        ' nudge in Update_Orbit.
        q2 = eta3 / ex * sld2 * (gam3p + gam5p * (4.0# + 9.0# * e2) * k9)
        ' lpm is the long-period mean anomaly. It is reduced like lm before solveKepler turns it
        ' into the eccentric anomaly.
        lpm = lm + q1 * s2g - q2 * cg + q3 * c3g
        If lpm < 0 Then
            Do While lpm < 0
                lpm = lpm + 6.28318530717958
            Loop
        End If
        lpm = lpm - Int(lpm / 6.28318530717958) * 6.28318530717958
        q1 = e2 * (2.0# * gam4p * h3 - 0.125 * gam2p * h1)
        q2 = ex * (gam3p / sld2 + gam5p * (4.0# + 3.0# * e2) * (k9 / sld2 + 6.0# * h3 * sld2))
        q3 = 0.7777777777777778 * gam5p * e3 * (0.5 * k5 / sld2 + h5 * sld2)
        gomp = gom + (q1 * s2g + q2 * cg - q3 * c3g) * cic
        s1 = 2.0# + e2
        s2 = (2.0# + 3.0# * e2) * sd2p
        s3 = (2.0# + 5.0# * e2) * t4d
        s4 = e2 * t4d * t2d
        q1 = -0.0625 * gam2p * (s1 - 11.0# * s2 - 40.0# * s3 - 400.0# * s4)
        q1 = q1 + gam4p * (s1 - 3.0# * s2 - 8.0# * s3 - 80.0# * s4)
        s1 = sld2 / ex - sd2p * (ex / sld2)
        s2 = sld2 / ex * eta2 - ex / sld2 * sd2p
        s2 = (s2 * (4.0# + 3.0# * e2) + ex * sld2 * (26.0# + 9.0# * e2)) * k9
        s3 = ex * eta2 * sld2 * (4.0# + 3.0# * e2) * h3
        q2 = gam3p * s1 + gam5p * (s2 - 6.0# * s3)
        s1 = (ex * sld2 * (3.0# + 2.0# * e2) - sd2p * (e3 / sld2)) * k5
        s2 = e3 * sd2p * sld2 * h5
        q3 = 0.7777777777777778 * gam5p * (-0.5 * s1 + s2)
        pomp = pom + q1 * s2g + q2 * cg + q3 * c3g
        '
        'short period perturbations
        '
        'calculate eccentric anomaly
        ek = solveKepler(lpm, ex)
        'calculate true anomaly
        cek = System.Math.Cos(ek)
        ' tan f = eta sin E /(cos E − e). basMath.Atan receives the two parts separately, and a
        ' negative angle is shifted up by 2π.
        tx = cek - ex
        ty = eta * System.Math.Sin(ek)
        fv = basMath.Atan(ty, tx)
        If fv < 0 Then
            fv = fv + 6.28318530717958
        End If
        ' ar = a/r = 1/(1 − e cos E). Multiplying tx and ty by it gives cos f and sin f directly.
        ar = 1.0# / (1.0# - ex * cek)
        ar2 = ar * ar
        ar3 = ar2 * ar
        sf = ty * ar
        cf = tx * ar
        ' gf = 2g + f. The angle-addition steps below use it with f to give the cosine and sine of
        ' 2g + 2f and 2g + 3f.
        gf = pomp + pomp + fv
        c2gf = System.Math.Cos(gf)
        s2gf = System.Math.Sin(gf)
        c2g2f = c2gf * cf - s2gf * sf
        s2g2f = c2gf * sf + s2gf * cf
        c2g3f = c2g2f * cf - s2g2f * sf
        s2g3f = c2g2f * sf + s2g2f * cf
        ' Short-period terms. dba scales the original axis, while dbe and dbi add to the
        ' long-period values already stored in them.
        t1 = (-1.0# + 3.0# * sd2p) * (ar3 - 1.0# / eta3) + 3.0# * sg4 * ar3 * c2g2f
        dba = ax * (1.0# + gam2 * t1)
        t2 = t1 - 3.0# / eta4 * sg4 * c2g2f
        t3 = 3.0# * c2gf + c2g3f
        dbe = dbe + 0.5 * eta2 * (gam2 * t2 / ex - gam2p * sg4 * t3)
        dbi = dbi + 0.5 * gam2p * cic * sld2 * (3.0# * c2g2f + t3 * ex)
        q1 = ar2 * eta2 + ar + 1.0#
        q2 = 6.0# - 3.0# * q1
        q3 = 4.0# - q2
        sp = (6.0# * sd2p - 2.0#) * q1 * sf + sg4 * (q2 * s2g2f + q3 * s2g3f)
        dl = eta2 * gam2p / (4.0# * ex) * sp
        ' The correction dl is scaled by eta for the mean anomaly but added unscaled to the
        ' perigee below.
        dbam = lpm - dl * eta
        If dbam < 0 Then
            Do While dbam < 0
                dbam = dbam + 6.28318530717958
            Loop
        End If
        dbam = dbam - Int(dbam / 6.28318530717958) * 2.0# * 3.14159265358979
        tx = fv - lpm + ex * sf
        ty = 3.0# * s2g2f + 3.0# * ex * s2gf + ex * s2g3f
        dbpom = pomp + dl + gam2p * ((0.75 - 1.25 * sd2p) * ty - 1.5 * sg11 * tx)
        If dbpom < 0 Then
            Do While dbpom < 0
                dbpom = dbpom + 6.28318530717958
            Loop
        End If
        dbpom = dbpom - Int(dbpom / 6.28318530717958) * 2.0# * 3.14159265358979
        ' The node is returned without reduction to one turn, unlike the mean anomaly and perigee.
        dbgom = gomp - gam2p * cic * (3.0# * tx - 0.5 * ty)
    End Sub

    '- MOSAIF -------------------------------------------------------------------------------

    '
    'Calculates the position of a body using the Mosaif theory
    '
    Public Sub Mosaif(ByRef a0 As Double, ByRef e0 As Double, ByRef i0 As Double, ByRef som0 As Double, ByRef com0 As Double, ByRef ma0 As Double, ByRef t0 As Double,
     ByRef T As Double, ByRef a As Double, ByRef E As Double, ByRef i As Double, ByRef som As Double,
     ByRef com As Double, ByRef ma As Double, ByRef ifrot As Short, ByRef ech As Double, ByRef ckro As Double)
        Dim abar As Double
        Dim xinec As Double
        Dim ai2 As Double
        Dim ai3 As Double
        Dim ai4 As Double
        Dim ai5 As Double
        Dim ai6 As Double
        Dim qq As Double
        Dim ry As Double
        Dim dby As Double
        Dim dedt As Double
        Dim drot As Double
        Dim x As Double
        Dim dex As Double
        Dim dey As Double
        Dim aq As Double
        Dim dcom As Double
        Dim dnode As Double
        Dim dma As Double
        Dim ai As Double
        Dim bi As Double
        Dim aew As Double
        Dim dt As Double
        Dim dinc As Double
        Dim dlat As Double
        Dim dlmm As Double
        Dim dbzx As Double
        Dim dbzy As Double
        Dim aex As Double
        Dim aey As Double
        Dim cifr As Double
        Dim sck As Double
        Dim ba As Double
        Dim bc As Double
        Dim bh As Double
        Dim bq As Double
        Dim ck3 As Double
        Dim ao As Double
        Dim dd1 As Double
        Dim sinl As Double
        Dim sin2l As Double
        Dim di0 As Double
        Dim ulat As Double
        Dim mm0 As Double
        Dim cm0 As Double
        Dim rp As Double
        Dim n As Double
        Dim l As Double
        Dim k As Short

        Dim p(6) As Double
        Dim si(6) As Double
        Dim cl(6) As Double
        Dim sl(6) As Double
        Dim cono(6) As Double

        ' Only indices 2 to 6 of cono enter the series. Index 1 is set to zero and index 0 is
        ' never set.
        cono(1) = 0.0#
        cono(2) = -0.0010826283
        cono(3) = 0.0000025418
        cono(4) = 0.0000016086
        cono(5) = 0.0000002192
        cono(6) = -0.0000005232

        ' The reduced angles are written back into the ByRef inputs, so the caller's own variables
        ' change.
        i0 = Mod2pi(i0)
        som0 = Mod2pi(som0)
        com0 = Mod2pi(com0)
        ma0 = Mod2pi(ma0)

        ' cifr and sck are the eccentricity vector (e cos ω, e sin ω). cm0 = ω + M is the starting
        ' angle from which mm0 is built.
        cifr = e0 * System.Math.Cos(som0)
        sck = e0 * System.Math.Sin(som0)
        cm0 = som0 + ma0
        ' p(k) = cono(k) × rp^k. dd1 starts at rp and is multiplied once before each store, so
        ' p(2) gets rp².
        rp = 6378.136 / a0
        dd1 = rp

        For k = 2 To 6
            dd1 = dd1 * rp
            p(k) = cono(k) * dd1
        Next k

        xinec = System.Math.Cos(i0)
        si(1) = System.Math.Sin(i0)

        For k = 2 To 6
            si(k) = si(k - 1) * si(1)
        Next k

        ' Every ifrot = 1 branch reads ech and ckro. When ifrot is not 1, dby keeps its default of
        ' zero, so dnode below is zero as well.
        If (ifrot = 1) Then
            x = System.Math.Exp(-a0 * e0 / ech)
        End If

        ' n is the mean motion in rad/s, and l = n dt is the unperturbed angle over the interval.
        n = System.Math.Sqrt(398600.8 / a0) / a0
        dt = (T - t0) * 86400.0#
        l = n * dt
        abar = a0
        If (ifrot = 1) Then
            dby = -(ckro * x) * (398600.8 * dt) / (n * a0)
            abar = a0 + dby
        End If
        ' ai is zero where sin²i = 0.8, and the ao values below divide by it. ai6 = (ai + bi) l is
        ' the angle by which the eccentricity vector is rotated.
        ai = -0.75 * p(2) * (4.0 - 5.0 * si(2))
        bi = 7.5 * p(4) * (1.0 - 3.875 * si(2) + 3.0625 * si(4))
        bi = bi - 13.125 * p(6) * (1.0 - 8.0 * si(2) + 16.125 * si(4) - 9.28125 * si(6))
        ai6 = (ai + bi) * l
        ai6 = Mod2pi(ai6)
        ai2 = System.Math.Cos(ai6)
        ai3 = System.Math.Sin(ai6)
        ao = 0.09375 / ai
        dbzx = ao * p(4) * si(2) * (30.0 - 35.0 * si(2)) - 175.0 * ao * p(6) * si(2) * (1.0 - 3.0 * si(2) + 2.0625 * si(4))
        ao = 0.375 * si(1) / ai
        dbzy = ao * p(3) * (4.0 - 5.0 * si(2)) - ao * p(5) * (10.0 - 35.0 * si(2) + 26.25 * si(4))
        ' ai5 and ai4 are the rotated components. At dt = 0, ai6 is zero and they reduce exactly
        ' to cifr and sck.
        ai5 = cifr * ai2 - (1.0 - dbzx) * sck * ai3 + dbzy * ai3
        ai4 = (1.0 + dbzx) * cifr * ai3 + (sck - dbzy) * ai2 + dbzy

        If (ifrot = 1) Then
            aew = -1.75 * ai * (dby / abar)
            dedt = -(ckro * x) * (398600.8 / (2.0 * (n * (a0 * a0))))
            dedt *= e0 * dt
            ai5 = ai5 + dedt * System.Math.Cos(som0) - e0 * System.Math.Sin(som0) * aew
            ai4 = ai4 + dedt * System.Math.Sin(som0) + e0 * System.Math.Cos(som0) * aew
        End If
        di0 = i0
        ao = 1.5 * p(2) - 2.25 * p(2) * p(2) * (2.5 - 3.1666666666666665 * si(2))
        ao = ao + 0.9375 * p(4) * (7.0 * si(2) - 4.0) + 3.28125 * p(6) * (2.0 - 9.0 * si(2) + 8.25 * si(4))
        ' The node moves at rate ao cos i per unit of l.
        ck3 = com0 + ao * xinec * l
        dnode = -1.75 * (dby / abar) * 1.5 * p(2) * xinec * l
        ck3 = ck3 + dnode
        ck3 = Mod2pi(ck3)

        aq = 1.0 - 1.5 * p(2) * (3.0 - 4.0 * si(2))
        ao = aq + 2.25 * p(2) * p(2) * (9.0 - 21.916666666666668 * si(2) + 14.208333333333334 * si(4))
        ao = ao + 0.9375 * p(4) * (8.0 - 31.0 * si(2) + 24.5 * si(4))
        ao = ao + 3.28125 * p(6) * (-3.3333333333333335 + 25.0 * si(2) - 48.75 * si(4) + 27.5 * si(6))
        ' mm0 is ω + M advanced at rate ao per unit of l. aq is kept because bq below reuses it.
        mm0 = cm0 + ao * l

        If (ifrot = 1) Then
            dma = 2.625 * (l * dby / abar) * (p(2) * (3.0 - 4.0 * si(2)))
            dlmm = -0.75 * (n / abar) * (dby * dt)
            mm0 = mm0 + dma + dlmm
            mm0 = Mod2pi(mm0)
        End If

        ' cl(k) and sl(k) hold cos kλ and sin kλ for λ = mm0, built by angle addition from k − 1.
        cl(1) = System.Math.Cos(mm0)
        sl(1) = System.Math.Sin(mm0)

        For k = 2 To 6
            cl(k) = cl(k - 1) * cl(1) - sl(k - 1) * sl(1)
            sl(k) = cl(k - 1) * sl(1) + sl(k - 1) * cl(1)
        Next k

        ' bh and bc divide by ai, and bc also divides by sin i.
        bq = -1.5 * p(2) / aq
        bh = 0.375 * (ai4 - dbzy) / ai
        bc = 0.375 * ai5 / si(1) / ai

        ba = (2.0 - 3.5 * si(2)) * ai5 * cl(1) + (2.0 - 2.5 * si(2)) * ai4 * sl(1)
        ba = ba + si(2) * cl(2) + 3.5 * si(2) * (ai5 * cl(3) + ai4 * sl(3))
        ' qq collects the relative short-period change of the axis, one term per coefficient p(2)
        ' to p(6). The result is applied as a = abar(1 + qq).
        qq = bq * ba
        ao = 0.75 * p(2) * p(2) * si(2)
        ba = 7.0 * (2.0 - 3.0 * si(2)) * cl(2) + si(2) * cl(4)
        qq = qq + ao * ba
        ao = -0.75 * p(3) * si(1)
        ba = (4.0 - 5.0 * si(2)) * sl(1) + 1.6666666666666667 * si(2) * sl(3)
        qq = qq + ao * ba
        ao = 0.25 * p(4) * si(2)
        ba = (15.0 - 17.5 * si(2)) * cl(2) + 4.375 * si(2) * cl(4)
        qq = qq + ao * ba
        ao = 3.75 * p(5) * si(1)
        ba = (2.625 * si(4) - 3.5 * si(2) + 1.0) * sl(1)
        ba = ba + 1.1666666666666667 * si(2) * (1.0 - 1.125 * si(2)) * sl(3) + 0.2625 * si(4) * sl(5)
        qq = qq + ao * ba
        ao = 6.5625 * p(6) * si(2)
        ba = (3.0 * si(2) - 1.0 - 2.0625 * si(4)) * cl(2)
        ba = ba + 0.75 * (1.1 * si(4) - si(2)) * cl(4) - 0.1375 * si(4) * cl(6)
        qq = qq + ao * ba

        If (ifrot = 1) Then
            sinl = System.Math.Sin(l)
            sin2l = System.Math.Sin(2.0 * l)
            ry = -(3.0 + a0 / ech) * (ckro * x) * (398600.8 / (n * n) * (e0 * sinl / (abar * abar)))
            qq = qq + ry
        End If

        ' dex and dey correct the two components of the eccentricity vector. dcom, dinc and dlat
        ' then correct the node, inclination and argument of latitude.
        ba = (1.0 - 1.25 * si(2)) * cl(1) + 0.5 * (3.0 - 5.0 * si(2)) * ai5 * cl(2)
        ba = ba + (2.0 - 1.5 * si(2)) * ai4 * sl(2) + 0.5833333333333334 * si(2) * cl(3)
        ba = ba + 2.125 * si(2) * (ai5 * cl(4) + ai4 * sl(4))
        dex = bq * ba

        If (ifrot = 1) Then
            drot = -(ckro * x * 398600.8 / (2.0 * n * (a0 * a0))) * (2.0 * sinl / n + (3.0 + a0 / ech) * e0 * sin2l / (2.0 * n))
            dex = dex + drot * System.Math.Cos(som0)
        End If

        ba = (1.0 - 1.75 * si(2)) * sl(1) + (1.0 - 3.0 * si(2)) * ai5 * sl(2)
        ba = ba + (2.0 * si(2) - 1.5) * ai4 * cl(2) + 0.5833333333333334 * si(2) * sl(3)
        ba = ba + 2.125 * si(2) * (ai5 * sl(4) - ai4 * cl(4))
        dey = bq * ba

        If (ifrot = 1) Then
            dey = dey + drot * System.Math.Sin(som0)
        End If

        ao = -bq * xinec
        ba = 3.5 * ai5 * sl(1) - 2.5 * ai4 * cl(1) - 0.5 * sl(2)
        ba = ba + 1.1666666666666667 * (ai4 * cl(3) - ai5 * sl(3))
        dcom = ao * ba
        ba = p(3) * xinec * (4.0 - 15.0 * si(2))
        dcom = dcom + bc * ba
        ba = 2.5 * p(5) * xinec * (4.0 - 42.0 * si(2) + 52.5 * si(4))
        dcom = dcom - bc * ba

        ao = 0.5 * bq * si(1) * xinec
        ba = ai4 * sl(1) - ai5 * cl(1) + cl(2)
        ba = ba + 2.3333333333333335 * (ai5 * cl(3) + ai4 * sl(3))
        dinc = ao * ba
        ba = p(3) * xinec * (4.0 - 5.0 * si(2))
        dinc = dinc - bh * ba
        ba = 2.5 * p(5) * xinec * (4.0 - 14.0 * si(2) + 10.5 * si(4))
        dinc = dinc + bh * ba

        ba = (7.0 - 9.625 * si(2)) * ai5 * sl(1) + (6.875 * si(2) - 7.5) * ai4 * cl(1)
        ba = ba + (1.25 * si(2) - 0.5) * sl(2)
        ba = ba + (3.2083333333333335 * si(2) - 1.1666666666666667) * (ai5 * sl(3) - ai4 * cl(3))
        dlat = bq * ba
        ba = p(3) * (53.0 * si(2) - 4.0 - 57.5 * si(4))
        dlat = dlat + bc * ba
        ba = 2.5 * p(5) * (4.0 - 96.0 * si(2) + 269.5 * si(4) - 183.75 * si(6))
        dlat = dlat + bc * ba

        ' The elements are rebuilt from the corrected vector. e is its length, so (0.0006, 0.0008)
        ' gives 0.001. ω is its angle from basMath.Atan, and M is the argument of latitude minus
        ' ω.
        a = abar * (1.0 + qq)
        aex = ai5 + dex
        aey = ai4 + dey
        com = ck3 + dcom
        i = di0 + dinc
        ulat = mm0 + dlat
        E = System.Math.Sqrt(aex * aex + aey * aey)
        som = basMath.Atan(aey, aex)
        ma = ulat - som

        i = Mod2pi(i)
        som = Mod2pi(som)
        com = Mod2pi(com)
        ma = Mod2pi(ma)
    End Sub

    '- SGP ----------------------------------------------------------------------------------

    '
    'Calculates the mean elements of a body using the NORAD SGP theory (Spacetrack Report No. 3).
    'Only the secular part is kept: the periodic terms of the theory correct the position, which
    'this routine does not return.
    '
    Public Sub SGP(ByRef ao As Double, ByRef eo As Double,
                   ByRef xio As Double, ByRef pomo As Double,
                   ByRef omo As Double, ByRef xmo As Double,
                   ByRef xndt2o As Double, ByRef xndd6o As Double, ByRef bstar As Double,
                   ByRef t0 As Double, ByRef T As Double,
                   ByRef a As Double, ByRef E As Double,
                   ByRef xi As Double, ByRef pom As Double,
                   ByRef om As Double, ByRef xm As Double)
        Dim xno As Double, xndt As Double, xndd As Double, dt As Double
        Dim cosio As Double, theta2 As Double, eta2 As Double
        Dim rp As Double, del1 As Double, a0 As Double, p0 As Double, q0 As Double
        Dim k2p2 As Double, omdot As Double, pomdot As Double

        ' bstar is not read: in SGP the drag acts only through the mean motion derivatives.
        '
        ' Mean motion of the element set in rad/day. ao comes from that mean motion through
        ' a = (mu / n²)^(1/3), so this gives it back.
        xno = 86400.0# * System.Math.Sqrt(398600.8 / ao) / ao
        ' ṅ/2 and n̈/6 come in rev/day² and rev/day³; 2π turns them into radians.
        xndt = xndt2o * 6.28318530717958
        xndd = xndd6o * 6.28318530717958
        ' Dates are in days, like the rates.
        dt = T - t0
        ' theta2 = cos²i and eta2 = 1 − e² feed both the axis recovery and the secular rates.
        cosio = System.Math.Cos(xio)
        theta2 = cosio * cosio
        eta2 = 1.0# - eo * eo
        '
        'mean semi-major axis
        '
        ' The axis of the element set (a1) holds the J2 part of the mean motion. It is turned into
        ' the mean axis a0 = a1(1 − δ/3 − δ² − 134δ³/81). k2 = J2/2 = 0.000541308 for an Earth
        ' radius of 6378.135 km.
        rp = 6378.135 / ao
        del1 = 1.5 * 0.000541308 * rp * rp * (3.0# * theta2 - 1.0#) / (eta2 * System.Math.Sqrt(eta2))
        ' This is the nested form δ(1/3 + δ(1 + 1.65432δ)) of the series in the comment above.
        a0 = ao * (1.0# - del1 * (0.3333333333333333 + del1 * (1.0# + 1.654320987654321 * del1)))
        ' p0 = a0(1 − e²) is the semi-latus rectum used in the rate denominators.
        p0 = a0 * eta2
        ' The perigee distance stays fixed while drag shrinks the axis.
        q0 = a0 * (1.0# - eo)
        '
        'secular perturbations
        '
        ' Node and perigee rates of J2, in rad/day: −3 k2 n cos i / p² and
        ' 1.5 k2 n (5cos²i − 1) / p².
        rp = 6378.135 / p0
        k2p2 = 0.000541308 * rp * rp
        omdot = -3.0# * k2p2 * xno * cosio
        pomdot = 1.5 * k2p2 * xno * (5.0# * theta2 - 1.0#)
        ' The mean motion grows to n0 + ṅ dt + n̈ dt²/2, and the axis follows as n^(-2/3).
        a = a0 * (xno / (xno + (2.0# * xndt + 3.0# * xndd * dt) * dt)) ^ 0.6666666666666666
        ' With q0 kept the eccentricity falls with the axis. Once the axis has come down to q0 the
        ' orbit is circular and a tiny value is kept.
        If a > q0 Then
            E = 1.0# - q0 / a
        Else
            E = 0.000001
        End If
        ' The inclination has no secular term here and is only reduced.
        xi = Mod2pi(xio)
        pom = Mod2pi(pomo + pomdot * dt)
        om = Mod2pi(omo + omdot * dt)
        ' The mean longitude M + ω + Ω advances by (n0 + ω̇ + Ω̇) dt + ṅ/2 dt² + n̈/6 dt³. Without the
        ' node and perigee rates this is the mean anomaly.
        xm = xmo + (xno + (xndt + xndd * dt) * dt) * dt
        xm = Mod2pi(xm)
    End Sub

End Module
