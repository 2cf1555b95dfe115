' Computes orbital maneuvers for an Earth-orbiting spacecraft: a two-burn Lambert transfer,
' Hohmann and one-tangent-burn transfers, and single plane changes for inclination or RAAN, plus a
' lookup of a satellite's next scheduled maneuver. Lambert scans flight times and calls Target,
' which solves each arc with Lambert_Universal (bisection driven by Find_c2c3) and screens it with
' Hit_Earth. The transfer routines share one chain: state vectors from elements with
' Kepler_to_PosVel, a burn kept in NTW form and applied in ECI, elements rebuilt with
' PosVel_to_Kepler, then Update_Orbit to reach the second burn. Distances are in km, speeds in
' km/s and epochs in days, so flight times in seconds are divided by 86400.
Imports System.Math

Module basManeuver

    Private Const PI As Double = 3.14159265358979

    ''' <summary>
    ''' Universal-variable Lambert solver that finds the velocities at r0 and r joining them in
    ''' delta_t0 seconds by bisecting fi (psi) for exactly 100 passes. tm of 1 or -1 flips the sign
    ''' of ak and so picks the short or the long way round. If the final flight time misses delta_t
    ''' by 1e-6 s or more, only the X components of v0 and v are set to 1e6, large enough that
    ''' Lambert's cost test rejects the result.
    ''' </summary>
    Sub Lambert_Universal ( _
    ByRef r0 As CVector, _
    ByRef r As CVector, _
    ByRef delta_t0 As Double, _
    ByRef tm As Short, _
    ByRef v0 As CVector, _
    ByRef v As CVector)

        Dim c2 As Double, c3 As Double

        Dim F As Double
        Dim Gg As Double
        Dim HH As Double
        Dim delta_t As Double
        Dim ak As Double
        Dim fi As Double
        Dim row As Short
        Dim far1 As Double
        Dim flow As Double
        Dim fhigh As Double
        Dim gup As Double
        Dim glow As Double
        Dim dum As Double
        Dim y As Double
        Dim z As Boolean
        Dim v0coef As Double
        Dim vcoef As Double
        Const mu As Double = 398600.8

        ' F is the cosine of the transfer angle, and ak below is A = tm·sqrt(r·r0·(1 + cos Δν)).
        F = r0.DotProduct(r) / (r0.Length() * r.Length())
        Gg = r0.CrossProduct(r).Length() / (r0.Length() * r.Length())
        delta_t = delta_t0
        'use face value of delta_t0
        ak = tm * Sqrt(r.Length() * r0.Length() * (1 + F))
        fi = 0 'initial guess
        ' These are the Stumpff values at psi = 0, which matches the initial guess fi = 0.
        c2 = 0.5
        c3 = 1 / 6
        ' The bracket is ±4π². A psi of 4π² corresponds to chi²/a = (2π)², one full revolution,
        ' and negative psi covers hyperbolic arcs.
        far1 = 4 * PI ^ 2
        fhigh = far1
        flow = -far1
        For row = 1 To 100
            'ensure x not too big, y>0 always
            y = r0.Length() + r.Length() + ak * (fi * c3 - 1) / Sqrt(c2)
            ' With A positive, a small psi can make y negative, and Sqrt(y) would then fail. The
            ' lower bound is raised by 1 and psi reset to the new midpoint until y turns positive.
            z = ak > 0 And y < 0
            If z = True Then
                Do While y <= 0
                    flow = flow + 1
                    dum = (fhigh + flow) / 2
                    Call Find_c2c3(dum, c2, c3)
                    fi = dum
                    y = r0.Length() + r.Length() + ak * (fi * c3 - 1) / Sqrt(c2)
                Loop
            End If
            HH = Sqrt(y / c2)
            ' This is the flight time for the current psi, (chi³·c3 + A·sqrt(y))/sqrt(mu) with chi
            ' = HH. Time grows with psi, so a flight that is too short raises the lower bound.
            gup = (HH * HH * HH * c3 + ak * Sqrt(y)) / Sqrt(mu)
            z = gup <= delta_t
            If z = True Then
                flow = fi
            Else
                fhigh = fi
            End If
            dum = (fhigh + flow) / 2
            Call Find_c2c3(dum, c2, c3)
            fi = dum
        Next row
        z = (Abs(gup - delta_t) < 0.000001)
        If z = False Then
            v.X = 1000000.0#
            v0.X = 1000000.0#
        Else
            ' Lagrange coefficients are f = 1 - y/r0, gdot = 1 - y/r and g = A·sqrt(y/mu), giving
            ' v0 = (r - f·r0)/g and v = (gdot·r - r0)/g.
            glow = 1 - y / r0.Length()
            gup = 1 - y / r.Length()
            HH = ak * Sqrt(y / mu)
            v0coef = 1 / HH
            v0 = (r.Difference(r0.ScaledCopy(glow))).ScaledCopy(v0coef)
            vcoef = 1 / HH
            v = (r.ScaledCopy(gup)).Difference(r0).ScaledCopy(vcoef)
        End If

    End Sub

    ''' <summary>
    ''' Stumpff functions c2 and c3: trigonometric for positive psi, hyperbolic for negative, and
    ''' series limits within 1e-6 of zero. For example, psi = π² gives c2 = 2/π² ≈ 0.2026 and c3 =
    ''' 1/π² ≈ 0.1013.
    ''' </summary>
    Sub Find_c2c3( _
    ByRef phi As Double, _
    ByRef c2 As Double, _
    ByRef c3 As Double)

        Const error1 As Double = 0.000001

        If phi > error1 Then
            c2 = (1 - Cos(Sqrt(phi))) / phi
            c3 = (Sqrt(phi) - Sin(Sqrt(phi))) / Sqrt(phi * phi * phi)
        Else
            If phi < -error1 Then
                c2 = (1 - Cosh(Sqrt(-phi))) / phi
                c3 = (Sinh(Sqrt(-phi)) - Sqrt(-phi)) / Sqrt((-phi) ^ 3)
            Else
                c2 = 1 / 2
                c3 = 1 / 6
            End If
        End If

    End Sub

    ''' <summary>
    ''' Runs Lambert between rint and rtgt. deltaVA is the departure velocity minus the current
    ''' velocity, and deltaVB is the target's velocity minus the arrival velocity, so both are
    ''' impulses to add.
    ''' </summary>
    Sub Target( _
    ByRef rint As CVector, _
    ByRef rtgt As CVector, _
    ByRef vint As CVector, _
    ByRef vtgt As CVector, _
    ByRef delta_t As Double, _
    ByRef tm As Short, _
    ByRef deltaVA As CVector, _
    ByRef deltaVB As CVector, _
    ByRef flagCollision As Boolean)
        Dim ua, ub As New CVector
        Lambert_Universal(rint, rtgt, delta_t, tm, ua, ub)
        deltaVA = ua.Difference(vint)
        deltaVB = vtgt.Difference(ub)
        flagCollision = Hit_Earth(rint, rtgt, ua, ub)
    End Sub

    ''' <summary>
    ''' Checks only when the departure velocity points inward and the arrival outward, the case
    ''' where periapsis is passed in between. Then periapsis a(1 - e) is found from energy and
    ''' angular momentum and compared with the equatorial radius in km.
    ''' </summary>
    Function Hit_Earth(ByRef rint As CVector, ByRef rtgt As CVector, ByRef va As CVector, ByRef vb As CVector) As Boolean
        Dim az, e, hh, rp As Double
        Hit_Earth = False
        Const mu As Double = 398600.8
        Const Re As Double = 6378.137
        If (rint.DotProduct(va) < 0) And (rtgt.DotProduct(vb) > 0) Then
            ' Specific orbital energy, v²/2 - mu/r. The variable e is reused for the eccentricity
            ' two lines down.
            e = (va.DotProduct(va) / 2) - mu / rint.Length()
            ' Semi-major axis from the energy, a = -mu/(2ε).
            az = -mu / (2 * e)
            hh = (rint.CrossProduct(va)).Length()
            ' Eccentricity from e² = 1 - h²/(mu·a), written here as (a - h²/mu)/a.
            e = Sqrt((az - hh * hh / mu) / az)
            rp = az * (1 - e)
            If rp < Re Then
                Hit_Earth = True
            End If
        End If
    End Function

    ''' <summary>
    ''' Forces the target point to mean anomaly 180 in Final, and the caller sees this because Final
    ''' is ByRef. Flight times start at 120 s and rise in 60 s steps until deltaGuess/60 reaches
    ''' half of T2. Each step tries both directions and keeps the non-colliding pair with the
    ''' smallest summed ΔV magnitude. If no candidate qualifies, tof stays 0.
    ''' </summary>
    Public Sub Lambert(ByRef Initial As tOrbit, ByRef Final As tOrbit, ByRef transfer As tOrbit, ByRef maneuver1 As tManeuver, ByRef maneuver2 As tManeuver)

        Dim deltaV1, deltaV2 As New CVector
        Dim r1, v1, r2, v2, tempVa, tempVb As New CVector
        Dim dum As Double
        Dim tm As Short
        Dim T1, T2 As Double
        Dim tof, deltaGuess As Double
        Dim blnCollision As Boolean

        Call Kepler_to_PosVel(Initial, r1, v1)
        Final.Mean_Anomaly = 180
        Call Kepler_to_PosVel(Final, r2, v2)

        T1 = get_period(Initial)
        T2 = get_Period(Final)

        deltaGuess = 120

        dum = 1000000.0#

        Do
            tm = 1
            Target(r1, r2, v1, v2, deltaGuess, tm, tempVa, tempVb, blnCollision)
            ' dum starts at 1e6, so a non-converged Lambert result, whose X components are 1e6,
            ' sums to about 2e6 and is never taken.
            If tempVa.Length() + tempVb.Length() < dum And (blnCollision = False) Then
                deltaV1 = tempVa
                deltaV2 = tempVb
                tof = deltaGuess
                dum = deltaV1.Length() + deltaV2.Length()
            End If

            tm = -1
            Target(r1, r2, v1, v2, deltaGuess, tm, tempVa, tempVb, blnCollision)
            If tempVa.Length() + tempVb.Length() < dum And (blnCollision = False) Then
                deltaV1 = tempVa
                deltaV2 = tempVb
                tof = deltaGuess
                dum = deltaV1.Length() + deltaV2.Length()
            End If

            deltaGuess += 60
        Loop Until deltaGuess / 60 >= (T2 / 2)

        maneuver1.deltaV = deltaV1
        maneuver1.time = Initial.epoch
        maneuver2.deltaV = deltaV2
        ' The burns are a whole flight time apart, with tof converted from seconds to days.
        maneuver2.time = Initial.epoch + (tof / 86400)

        ' The stored ΔV is re-expressed in the NTW frame, while the ECI vector is what is added to
        ' the velocity.
        maneuver1.deltaV = ECI_to_NTW(deltaV1, r1, v1)
        v1.Add(deltaV1)
        Call PosVel_to_Kepler(r1, v1, transfer)

        transfer.epoch = maneuver1.time
        ' Propagates the transfer orbit to the arrival epoch so the second burn is applied at the
        ' actual arrival state.
        Call Update_Orbit("Kepler", maneuver2.time, transfer, NewOrbit)
        Call Kepler_to_PosVel(NewOrbit, r2, v2)

        maneuver2.deltaV = ECI_to_NTW(deltaV2, r2, v2)
        v2.Add(deltaV2)
        Call PosVel_to_Kepler(r2, v2, Final)
        Final.epoch = maneuver2.time

    End Sub

    ''' <summary>
    ''' Returns the epoch of the first MANEUVERS entry, in array order, for this satellite that is
    ''' not earlier than now. The flag is set when no entry matches or the returned epoch is not
    ''' after now.
    ''' </summary>
    Public Sub Next_Maneuver_Time(ByVal IDSat As Short, ByVal CNESJulianNow As Double, ByRef next_maneuver As Double, ByRef blnNoManeuvers As Boolean)

        Dim i As Short
        Dim nextManeuver As CManeuver = New CManeuver

        ' The check on element 0 skips the scan when the array holds no maneuvers.
        If MANEUVERS(0) IsNot Nothing Then
            For i = 0 To UBound(MANEUVERS)
                If MANEUVERS(i).satid = IDSat Then
                    If MANEUVERS(i).ManEpoch >= CNESJulianNow Then
                        nextManeuver = MANEUVERS(i)
                        Exit For
                    End If
                End If
            Next
        End If

        blnNoManeuvers = False
        If nextManeuver IsNot Nothing Then
            next_maneuver = nextManeuver.ManEpoch

            If next_maneuver <= CNESJulianNow Then blnNoManeuvers = True

        Else
            blnNoManeuvers = True
            next_maneuver = -1.0
        End If
    End Sub

    ''' <summary>
    ''' Two tangential burns along NTW Y, using each orbit's semi-major axis as the burn radius. The
    ''' transfer orbit's semi-major axis is the mean of the two.
    ''' </summary>
    Public Sub Hohmann_Transfer(ByRef Old_Orbit As tOrbit, ByRef NewOrbit As tOrbit, ByRef Transfer_Orbit As tOrbit, ByRef ManeuverA As tManeuver, ByRef ManeuverB As tManeuver)

        Dim deltaVA As New CVector()
        Dim deltaVB As New CVector()
        Dim new_r, new_v, old_r, old_v As New CVector()
        Dim new_deltaVA, new_deltaVB As CVector
        Dim temp_orbit As tOrbit

        Dim transfer_sema, t_period As Double

        transfer_sema = (Old_Orbit.SemiMajor_Axis + NewOrbit.SemiMajor_Axis) / 2
        Call Kepler_to_PosVel(Old_Orbit, old_r, old_v)
        Call Kepler_to_PosVel(NewOrbit, new_r, new_v)
        ' 797201.6 is 2·mu, so this is the vis-viva speed on the transfer orbit. For a circular
        ' 7000 km orbit going to 42164 km: a_t = 24582, sqrt(113.886 - 16.215) = 9.883 and
        ' circular speed 7.546, so ΔVA ≈ 2.34 km/s.
        deltaVA.Y = Sqrt(797201.6 / Old_Orbit.SemiMajor_Axis - 398600.8 / transfer_sema) - old_v.Length()
        deltaVB.Y = new_v.Length() - Sqrt(797201.6 / NewOrbit.SemiMajor_Axis - 398600.8 / transfer_sema)

        ' Half the transfer period, π·sqrt(a³/mu), in days.
        t_period = PI * Sqrt(transfer_sema ^ 3 / 398600.8) / 86400

        ManeuverA.deltaV = deltaVA
        ManeuverA.time = Old_Orbit.epoch
        ManeuverB.deltaV = deltaVB
        ManeuverB.time = Old_Orbit.epoch + t_period

        ' The first burn goes from NTW to ECI before it is added, and the new elements start at
        ' the first burn's epoch, so Update_Orbit can carry them to the second burn.
        new_deltaVA = NTW_to_ECI(ManeuverA.deltaV, old_r, old_v)
        Call PosVel_to_Kepler(old_r, old_v.Sum(new_deltaVA), Transfer_Orbit)
        Transfer_Orbit.epoch = ManeuverA.time

        Call Update_Orbit("Kepler", ManeuverB.time, Transfer_Orbit, temp_orbit)
        Call Kepler_to_PosVel(temp_orbit, new_r, new_v)

        new_deltaVB = NTW_to_ECI(ManeuverB.deltaV, new_r, new_v)
        new_v.Add(new_deltaVB)
        Call PosVel_to_Kepler(new_r, new_v, NewOrbit)
        NewOrbit.epoch = ManeuverB.time
    End Sub

    ''' <summary>
    ''' One tangential burn at departure, then a second, non-tangential burn where the transfer
    ''' orbit meets the new orbit at true anomaly trueAnomB, given in degrees.
    ''' </summary>
    Public Sub OneTangent_Burn(ByRef Old_Orbit As tOrbit, ByRef NewOrbit As tOrbit, ByRef Transfer_Orbit As tOrbit, ByRef trueAnomB As Double, ByRef ManeuverA As tManeuver, ByRef ManeuverB As tManeuver)

        Dim old_r, old_v, new_r, new_v, deltaVA, deltaVB As New CVector()
        Dim new_deltaVA, new_deltaVB As CVector
        Dim ratio_a, phiA, phiB As Double
        Dim deltaaA As Double
        Dim posNeg As Short
        Dim betaprime, deltaaB, E0, ECimpulse, a As Double
        Dim deltaVBmag As Double
        Dim temp_orbit As tOrbit

        ' trueAnomB is ByRef, so the caller's value comes back in radians.
        trueAnomB *= PI / 180

        Call Kepler_to_PosVel(Old_Orbit, old_r, old_v)
        Call Kepler_to_PosVel(NewOrbit, new_r, new_v)
        ratio_a = Old_Orbit.SemiMajor_Axis / NewOrbit.SemiMajor_Axis
        If Old_Orbit.SemiMajor_Axis > NewOrbit.SemiMajor_Axis Then
            posNeg = 1
        Else
            posNeg = -1
        End If

        ' deltaaA serves as the transfer eccentricity. posNeg is 1 when shrinking the orbit, which
        ' puts departure at apoapsis, and -1 when growing it, which puts departure at periapsis.
        deltaaA = (ratio_a - 1) / (Cos(trueAnomB) + posNeg * ratio_a)
        ' The semi-major axis follows from the departure radius, r = a(1 ± e).
        a = Old_Orbit.SemiMajor_Axis / (1 + posNeg * deltaaA)

        deltaVA.Y = Sqrt(797201.6 / Old_Orbit.SemiMajor_Axis - 398600.8 / a) - old_v.Length()
        ManeuverA.deltaV = deltaVA
        ManeuverA.time = Old_Orbit.epoch

        ' phiA and phiB are the sine and cosine of the flight-path angle at trueAnomB, since tan φ
        ' = e·sinν/(1 + e·cosν).
        phiA = deltaaA * Sin(trueAnomB) / Sqrt(1 + 2 * deltaaA * Cos(trueAnomB) + (deltaaA ^ 2))
        phiB = (1 + deltaaA * Cos(trueAnomB)) / Sqrt(1 + 2 * deltaaA * Cos(trueAnomB) + (deltaaA ^ 2))

        betaprime = Atan(phiA, phiB)
        ECimpulse = Sqrt(797201.6 / NewOrbit.SemiMajor_Axis - 398600.8 / a)

        ' Law of cosines between the transfer speed and the new orbit's speed, with the
        ' flight-path angle between them.
        deltaVBmag = Sqrt(ECimpulse ^ 2 + new_v.Length() ^ 2 - 2 * ECimpulse * new_v.Length() * Cos(betaprime))
        deltaVB.Y = (new_v.Length() ^ 2 - (ECimpulse ^ 2 + deltaVBmag ^ 2)) / (2 * ECimpulse)
        deltaVB.X = -new_v.Length() * phiA

        ' trueAnom_to_eccentricAnom evidently returns degrees, since the result is converted here.
        E0 = trueAnom_to_eccentricAnom(trueAnomB, deltaaA)
        E0 *= PI / 180

        ' Flight time from Kepler's equation, sqrt(a³/mu)·(E - e·sinE). Departing from apoapsis
        ' subtracts π, because the mean anomaly there is π.
        If posNeg = -1 Then
            deltaaB = Sqrt(a ^ 3 / 398600.8) * (E0 - deltaaA * Sin(E0))
        Else
            deltaaB = Sqrt(a ^ 3 / 398600.8) * (E0 - deltaaA * Sin(E0) - PI)
        End If

        deltaaB /= 86400

        ManeuverB.deltaV = deltaVB
        ManeuverB.time = Old_Orbit.epoch + deltaaB

        new_deltaVA = NTW_to_ECI(ManeuverA.deltaV, old_r, old_v)
        Call PosVel_to_Kepler(old_r, old_v.Sum(new_deltaVA), Transfer_Orbit)
        Transfer_Orbit.epoch = ManeuverA.time

        Call Update_Orbit("Kepler", ManeuverB.time, Transfer_Orbit, temp_orbit)
        Call Kepler_to_PosVel(temp_orbit, new_r, new_v)

        new_deltaVB = NTW_to_ECI(ManeuverB.deltaV, new_r, new_v)
        new_v.Add(new_deltaVB)
        Call PosVel_to_Kepler(new_r, new_v, NewOrbit)
        NewOrbit.epoch = ManeuverB.time

    End Sub

    ''' <summary>
    ''' Propagates to the time from next_node and rotates the velocity by Δi there.
    ''' </summary>
    Public Sub inclination_only(ByRef Old_Orbit As tOrbit, ByRef NewOrbit As tOrbit, ByRef maneuver As tManeuver)

        Dim new_deltaV, r, v As New CVector()
        Dim deltaI As Double

        ' The target inclination must be read here, because the Update_Orbit call below overwrites
        ' NewOrbit with the propagated old orbit.
        deltaI = NewOrbit.Inclination - Old_Orbit.Inclination
        Call Update_Orbit("Kepler", next_node(Old_Orbit), Old_Orbit, NewOrbit)
        Call Kepler_to_PosVel(NewOrbit, r, v)
        deltaI *= PI / 180
        new_deltaV.X = 0.0
        ' These components give |ΔV| = 2v·sin(Δi/2). For v = 7.5 and Δi = 10°, Y ≈ -0.114 and Z ≈
        ' 1.302 km/s. The sign of v.Z sets the normal direction.
        new_deltaV.Y = v.Length() * (Cos(deltaI) - 1)
        new_deltaV.Z = v.Length() * Sin(deltaI) * Sign(v.Z)

        maneuver.deltaV = new_deltaV
        maneuver.time = NewOrbit.epoch

        new_deltaV = NTW_to_ECI(new_deltaV, r, v)
        v.Add(new_deltaV)
        Call PosVel_to_Kepler(r, v, NewOrbit)

    End Sub

    ''' <summary>
    ''' Changes RAAN with one burn at the argument of latitude gamma, found by stepping the old
    ''' orbit forward in time.
    ''' </summary>
    Public Sub RAAN_only(ByRef Old_Orbit As tOrbit, ByRef NewOrbit As tOrbit, ByRef maneuver As tManeuver)

        Dim new_deltaV, r, v As New CVector()
        Dim deltaOmega, alpha, beta, betaoptgamma As Double
        Dim gamma, time As Double
        Dim time_step, arg_latitude, maneuver_time As Double
        Dim new_orbit As tOrbit

        deltaOmega = NewOrbit.RAAN - Old_Orbit.RAAN
        deltaOmega *= PI / 180

        ' Spherical trigonometry gives the total plane-rotation angle θ, with cos θ = cos²i +
        ' sin²i·cosΔΩ.
        alpha = Cos(Old_Orbit.Inclination * PI / 180) ^ 2 + Sin(Old_Orbit.Inclination * PI / 180) ^ 2 * Cos(deltaOmega)
        betaoptgamma = Acos(alpha)

        If Sin(betaoptgamma) <> 0 Then
            beta = Tan(Old_Orbit.Inclination * PI / 180) * (Cos(deltaOmega) - Cos(betaoptgamma)) / Sin(betaoptgamma)
        End If

        gamma = Acos(beta)
        ' A negative ΔΩ mirrors the burn point to the other half of the orbit.
        If deltaOmega < 0 Then gamma = 2 * PI - gamma

        ' Steps are one minute, dropping to one second within 0.5 rad of gamma. The search stops
        ' within 0.01 rad and always advances at least one step.
        time_step = 1 / 1440
        time = Old_Orbit.epoch

        Do
            time += time_step

            Call Update_Orbit("Kepler", time, Old_Orbit, new_orbit)
            ' Argument of latitude is mean anomaly plus argument of perigee, wrapped below 360.
            If new_orbit.Mean_Anomaly + new_orbit.Argument_Perigee > 360 Then
                arg_latitude = new_orbit.Mean_Anomaly + new_orbit.Argument_Perigee - 360
            Else
                arg_latitude = new_orbit.Mean_Anomaly + new_orbit.Argument_Perigee
            End If

            arg_latitude *= PI / 180

            If Abs(arg_latitude - gamma) < 0.5 Then
                time_step = 1 / 86400
            End If

        Loop While Abs(arg_latitude - gamma) > 0.01
        maneuver_time = time
        Update_Orbit("Kepler", maneuver_time, Old_Orbit, new_orbit)
        Kepler_to_PosVel(new_orbit, r, v)
        new_deltaV.X = 0
        ' Same velocity triangle as inclination_only, rotating the velocity by θ.
        new_deltaV.Y = v.Length() * (Cos(betaoptgamma) - 1)
        new_deltaV.Z = v.Length() * Sin(betaoptgamma)
        maneuver.deltaV = new_deltaV
        maneuver.time = maneuver_time
        new_deltaV = NTW_to_ECI(new_deltaV, r, v)
        v.Add(new_deltaV)
        PosVel_to_Kepler(r, v, NewOrbit)
        NewOrbit.epoch = maneuver_time

    End Sub
    End Module
