Module basOrbit
    'This module contains relative functions used to propagate orbits.
    ''***********************************************************************************************
    '' Name:
    ''   Eclipse
    ''
    '' Description:
    ''   Returns true if in Eclipse, that means if the earth hides the sun from the satellite.
    ''
    '' Parameters:
    ''   satPos - Position of the satellite (km)
    ''    sunPos - Position of the sun (km)
    ''***********************************************************************************************
    Function Eclipse(ByRef satPos As CVector, ByRef sunPos As CVector) As Boolean
        Dim cosSunNadir As Double
        Dim cosEarthLimb As Double
        Dim sunDist As Double
        Dim nadirX As Double
        Dim nadirY As Double
        Dim nadirZ As Double
        Dim sunAngle As Double
        Dim satR2 As Double = Math.Pow(satPos.X, 2) + Math.Pow(satPos.Y, 2) + Math.Pow(satPos.Z, 2)
        Dim satR As Double = Math.Sqrt(satR2)
        'unit vector directed from the satellite to the center of earth
        nadirX = -satPos.X / satR
        nadirY = -satPos.Y / satR
        nadirZ = -satPos.Z / satR
        'cosine of the angular radius of the earth seen from the satellite
        cosEarthLimb = Math.Sqrt(satR2 - Math.Pow(6378.137, 2)) / Math.Sqrt(satR2)
        Dim sunDirX As Double
        Dim sunDirY As Double
        Dim sunDirZ As Double
        Dim crossLength As Double
        Dim dX As Double = sunPos.X - satPos.X
        Dim crossX As Double
        Dim dY As Double = sunPos.Y - satPos.Y
        Dim crossY As Double
        Dim dZ As Double = sunPos.Z - satPos.Z
        sunDist = Math.Sqrt(Math.Pow(dX, 2) + Math.Pow(dY, 2) + Math.Pow(dZ, 2))
        'unit vector directed from the satellite to the sun
        sunDirX = dX / sunDist
        sunDirY = dY / sunDist
        sunDirZ = dZ / sunDist
        cosSunNadir = nadirX * sunDirX + nadirY * sunDirY + nadirZ * sunDirZ
        crossX = nadirY * sunDirZ - nadirZ * sunDirY
        crossY = nadirZ * sunDirX - nadirX * sunDirZ
        Dim crossZ As Double = nadirX * sunDirY - nadirY * sunDirX
        crossLength = Math.Sqrt(Math.Pow(crossX, 2) + Math.Pow(crossY, 2) + Math.Pow(crossZ, 2))
        sunAngle = Math.Acos(cosSunNadir)
        ' The sun counts as hidden when its angle from nadir is smaller than the Earth's angular
        ' radius. At 7000 km cosEarthLimb is about 0.412, so any sun direction within about 65.7
        ' degrees of nadir is an eclipse. The sun is a point and the Earth a sphere, so there is
        ' no penumbra.
        If cosEarthLimb < cosSunNadir Then
            Return True
        Else
            Return False
        End If
    End Function
    '***********************************************************************************************
    '' Name:
    ''   Kepler_to_PosVel
    ''
    '' Description:
    ''   Convert Kepler Element to Velocity and Position (AGI Glossary Ref.)
    ''
    '' Parameters:
    ''   (IN)Kepler - Seven kepler Elements including mean anomaly.
    '' (OUT)Pos,Vel - Position and Velocity (with reference to basic inertial frame,
    ''                 assuming center of earth)
    '***********************************************************************************************
    '
    '   Convert Kepler Element to Velocity and Position (AGI Glossary Ref.)
    '
    Sub Kepler_to_PosVel(ByRef Kepler As tOrbit, ByRef Pos As CVector, ByRef Vel As CVector)
        Dim a As Double
        Dim TA As Double
        Dim e As Double
        Dim i As Double
        Dim w As Double
        Dim Ohm As Double
        Dim Nt As Double
        Dim cosE As Double
        Dim tsp As Double
        Dim cosi As Double
        Dim sini As Double
        Dim r As Double
        Dim sinW As Double
        Dim cosW As Double
        Dim sinOhm As Double
        Dim cosOhm As Double
        Dim sinE As Double
        Dim I1 As Double
        Dim I2 As Double
        Dim I3 As Double
        Dim P1 As Double
        Dim P2 As Double
        Dim P3 As Double
        Dim Dt As Double

        a = Kepler.SemiMajor_Axis
        e = Kepler.Eccentricity
        i = Kepler.Inclination
        w = Kepler.Argument_Perigee
        Ohm = Kepler.RAAN
        Nt = Kepler.Mean_Anomaly
        i = i * Deg_to_Rad
        w = w * Deg_to_Rad
        Ohm = Ohm * Deg_to_Rad
        Nt = Nt * Deg_to_Rad
        cosi = Math.Cos(i)
        sini = Math.Sin(i)
        cosW = Math.Cos(w)
        sinW = Math.Sin(w)
        cosOhm = Math.Cos(Ohm)
        sinOhm = Math.Sin(Ohm)
        ' The mean anomaly is reduced to [0, 2*pi) before solving. The true anomaly comes back in
        ' degrees, so it is converted to radians again.
        Nt = Mod2pi(Nt)
        tsp = solveKepler(Nt, e)
        cosE = Math.Cos(tsp)
        sinE = Math.Sin(tsp)
        TA = eccentricAnom_to_trueAnom(tsp, e) * Deg_to_Rad
        ' Radius from the eccentric anomaly, r = a(1 - e*cos E). With a = 7000 km, e = 0.01 and E
        ' = 0 this gives 6930 km.
        r = a * (1 - e * cosE)
        With Pos
            .X = r * ((Math.Cos(w + TA) * cosOhm) - (Math.Sin(w + TA) * sinOhm * cosi))
            .Y = r * ((Math.Cos(w + TA) * sinOhm) + (Math.Sin(w + TA) * cosOhm * cosi))
            ' Sqrt(1 - cos^2 i) equals Sin(i) for inclinations from 0 to 180 degrees.
            .Z = r * Math.Sin(w + TA) * Math.Sqrt(1 - (Math.Pow(cosi, 2)))
        End With
        ' Dt = a*n/(1 - e*cos E), with mean motion n = Sqrt(mu/a^3) in rad/s, so the velocity
        ' comes out in km/s for a in km.
        Dt = a * Math.Sqrt(398600.8 / (a * a * a)) / (1 - e * cosE)

        I1 = (-sinW * cosOhm) - (cosi * sinOhm * cosW)
        I2 = (-sinW * sinOhm) + (cosi * cosOhm * cosW)
        I3 = sini * cosW
        P1 = (cosW * cosOhm) - (cosi * sinOhm * sinW)
        P2 = (cosW * sinOhm) + (cosi * cosOhm * sinW)
        P3 = sini * sinW

        With Vel
            .X = Dt * ((I1 * cosE * Math.Sqrt(1 - (Math.Pow(e, 2)))) - P1 * sinE)
            .Y = Dt * ((I2 * cosE * Math.Sqrt(1 - (Math.Pow(e, 2)))) - P2 * sinE)
            .Z = Dt * ((I3 * cosE * Math.Sqrt(1 - (Math.Pow(e, 2)))) - P3 * sinE)
        End With
    End Sub
    '***********************************************************************************************
    '' Name:
    ''   PosVel_to_Kepler
    ''
    '' Description:
    ''   Convert position and velocity to the kepler elements (AGI Glossary Ref.)
    ''
    '' Parameters:
    ''          r,v - position and velocity vectors in basic inertial reference frame
    '' (OUT)orbit - kepler elements
    '***********************************************************************************************
    '
    '   Convert position and velocity to the kepler elements (AGI Glossary Ref.)
    '
    Sub PosVel_to_Kepler(ByRef r As CVector, ByRef v As CVector, ByRef Orbit As tOrbit)
        Dim EA As Double
        Dim dummy As Double
        Dim h As CVector
        Dim n As CVector
        Dim O As CVector
        Dim k As New CVector

        With k
            .SetCoords(0, 0, 1)
        End With

        h = r.CrossProduct(v)
        ' The node vector k x h points to the ascending node, and its length is zero for an
        ' equatorial orbit.
        n = k.CrossProduct(h)
        ' Eccentricity vector ((v^2 - mu/r) r - (r.v) v)/mu, with mu = 398600.8 km^3/s^2, r in km
        ' and v in km/s.
        O = r.ScaledCopy(((v.Length * v.Length) - 398600.8 / r.Length))
        O.Subtract(v.ScaledCopy(r.DotProduct(v)))
        O.ScalarMult(1 / 398600.8)
        dummy = ((v.Length * v.Length) / 2) - (398600.8 / r.Length)
        ' Vis-viva gives a = -mu/(2*energy), which is positive only for bound orbits with negative
        ' specific energy. Zero energy divides by zero.
        Orbit.SemiMajor_Axis = -398600.8 / (2 * dummy)
        Orbit.Eccentricity = O.Length
        Orbit.Inclination = Math.Acos(h.Z / h.Length) * Rad_to_Deg
        If n.Length = 0 Then Orbit.RAAN = 0 Else Orbit.RAAN = (Math.Acos(n.X / n.Length) * Rad_to_Deg)
        ' Acos only covers 0 to 180 degrees, so a node vector with non-positive Y puts the RAAN in
        ' 180 to 360.
        If n.Y <= 0 Then Orbit.RAAN = 360 - Orbit.RAAN
        If (n.Length = 0 Or O.Length = 0) Then Orbit.Argument_Perigee = 0 Else Orbit.Argument_Perigee = Math.Acos(n.DotProduct(O) / (n.Length * O.Length)) * Rad_to_Deg
        ' The eccentricity vector having non-positive Z likewise maps the argument of perigee to
        ' 360 minus the acos result.
        If O.Z <= 0 Then Orbit.Argument_Perigee = 360 - Orbit.Argument_Perigee
        dummy = Math.Acos(O.DotProduct(r) / (O.Length * r.Length))
        ' When r.v <= 0 the satellite is moving toward perigee, so the true anomaly lies in the
        ' second half of the orbit and the acos result is mirrored to 2*pi minus it.
        If r.DotProduct(v) <= 0 Then dummy = (2 * pi) - dummy
        EA = trueAnom_to_eccentricAnom(dummy, O.Length) * Deg_to_Rad
        ' Kepler's equation M = E - e*sin(E) gives the mean anomaly, stored in degrees like the
        ' other angles.
        Orbit.Mean_Anomaly = (EA - O.Length * Math.Sin(EA)) * Rad_to_Deg
    End Sub
    '***********************************************************************************************
    '' Name:
    ''   solveKepler
    ''
    '' Description:
    ''  Solve equation : E - e*sin(E) - M = 0  for (E) with en iterative method
    ''
    '' Parameters:
    ''   in Rad 
    ''    am - mean anomaly.rad
    '' 
    ''    ex - eccentricity .no unit
    '***********************************************************************************************
    Function solveKepler(ByVal am As Double, ByVal ex As Double) As Double
        Dim Xold As Double
        Dim Xnew As Double = 0.0
        Dim eps As Double
        Dim Iter As Int16
        Dim dx As Double
        Dim dummy As Double
        Dim Deltaam As Double
        '
        'solve equation : E - e*sin(E) - M = 0 for (E) with en iterative method
        '
        'in:  am - mean anomaly.rad
        '     ex - eccentricity .no unit
        eps = 0.00000000001
        ' With near-zero eccentricity, or M at 0 or pi where E equals M exactly, the mean anomaly
        ' is returned unchanged.
        If (ex < eps Or Math.Abs(Math.Sin(am)) < eps) Then solveKepler = am : Exit Function
        dummy = Math.Cos(am)
        Deltaam = ex * Math.Sin(am) / Math.Sqrt(ex * ex + 1 - (2 * ex * dummy))
        ' The starting guess divides by Sin(am), which the early return keeps away from zero. A
        ' close start lets the Newton loop below usually settle well within its ten passes.
        Xold = am + Deltaam - (Deltaam * Deltaam * Deltaam * Deltaam * dummy / (Math.Sin(am) * 6) * (1 - ex * ex))
        Iter = 0
        Do
            ' Newton step on f(E) = E - e*sin(E) - M with f'(E) = 1 - e*cos(E). The loop stops
            ' after 10 passes or a change below eps, so after 10 passes the last iterate is
            ' returned whether it converged or not.
            Xnew = Xold + (am + (ex * Math.Sin(Xold)) - Xold) / (1 - (ex * Math.Cos(Xold)))
            dx = Math.Abs(Xnew - Xold)
            Xold = Xnew
            Iter = Iter + 1
        Loop Until (Iter = 10 Or dx < eps)
        solveKepler = Xnew
    End Function
    '***********************************************************************************************
    '' Name:
    ''   Last_Orbit
    ''
    '' Description:
    ''   find the last orbit from the database of orbits
    ''
    '' Parameters:
    ''      IDSat - user's selection
    ''      CNESJulianNow - current time
    ''***********************************************************************************************
    Function Last_Orbit(ByRef IDSat As Short, ByRef CNESJulianNow As Double) As tOrbit
        Dim i As Short
        Dim derOrb As COrbit = Nothing
        Dim temp As tOrbit = Nothing
        'find the last orbit from the database of orbits
        For i = UBound(basProject.ORBITS) To 0 Step -1
            If basProject.ORBITS(i).satid = IDSat Then
                If basProject.ORBITS(i).orbEpoch <= CNESJulianNow Then derOrb = basProject.ORBITS(i) : Exit For
            End If
        Next
        'if no orbit with epoch < CurrentEpoch is found for the selectedsatellite
        'find the first orbit in the database for tha same sat.
        If derOrb Is Nothing Then
            For i = UBound(basProject.ORBITS) To 0 Step -1
                If basProject.ORBITS(i).satid = IDSat Then
                    If derOrb Is Nothing Then
                        derOrb = basProject.ORBITS(i)
                    Else
                        If basProject.ORBITS(i).orbEpoch < derOrb.orbEpoch Then derOrb = basProject.ORBITS(i)
                    End If
                End If
            Next
        End If
        temp = transToOrbit(derOrb)
        Return temp
    End Function
    '***********************************************************************************************
    '' Name:
    ''   get_apogeeAlt
    ''
    '' Description:
    ''   Calculate the altitude of apogee
    ''
    '' Parameters:
    ''   Orbit - Kepler elements
    ''***********************************************************************************************
    Public Function get_apogeeAlt(ByRef Orbit As tOrbit) As Double
        ' 6378.137 km is the Earth radius used throughout this module. With a = 7000 km and e =
        ' 0.01 the apogee altitude is 691.863 km.
        get_apogeeAlt = Orbit.SemiMajor_Axis * (1 + Orbit.Eccentricity) - 6378.137
    End Function
    '***********************************************************************************************
    '' Name:
    ''   get_perigeeAlt
    ''
    '' Description:
    ''   Calculate the altitude of perigee
    ''
    '' Parameters:
    ''   Orbit - Kepler elements
    ''***********************************************************************************************
    Public Function get_perigeeAlt(ByRef Orbit As tOrbit) As Double
        ' The same example gives a perigee altitude of 551.863 km.
        get_perigeeAlt = Orbit.SemiMajor_Axis * (1 - Orbit.Eccentricity) - 6378.137
    End Function
    '***********************************************************************************************
    '' Name:
    ''   get_period
    ''
    '' Description:
    ''   Calculate the period
    ''
    '' Parameters:
    ''   Orbit -  Kepler elements
    ''***********************************************************************************************
    Function get_period(ByRef Orbit As tOrbit) As Double
        Dim Per As Double
        ' The period in seconds comes from a^3/mu and is divided by 60 to return minutes. With a =
        ' 7000 km this is about 5828 s, or 97.1 min.
        Per = pi2 * (Math.Pow((Math.Pow(Orbit.SemiMajor_Axis, 3) / 398600.8), 0.5))
        get_period = Per / 60
    End Function
    '***********************************************************************************************
    '' Name:
    ''   get_apogeeRadius
    ''
    '' Description:
    ''    Calculate apogee
    ''
    '' Parameters:
    ''   Orbit -  Kepler elements
    ''***********************************************************************************************
    Public Function get_apogeeRadius(ByRef Orbit As tOrbit) As Double
        get_apogeeRadius = Orbit.SemiMajor_Axis * (1 + Orbit.Eccentricity)
    End Function
    '***********************************************************************************************
    '' Name:
    ''   get_perigeeRadius
    ''
    '' Description:
    ''   Calculate perigee
    ''
    '' Parameters:
    ''   Orbit -  Kepler elements
    ''***********************************************************************************************
    Public Function get_perigeeRadius(ByRef Orbit As tOrbit) As Double
        get_perigeeRadius = Orbit.SemiMajor_Axis * (1 - Orbit.Eccentricity)
    End Function
    '***********************************************************************************************
    '' Name:
    ''   get_eccentricAnom
    ''
    '' Description:
    ''   Calculate the eccentric anomaly
    ''
    '' Parameters:
    ''   Orbit -  Kepler elements
    ''***********************************************************************************************
    Function get_eccentricAnom(ByRef Orbit As tOrbit) As Double
        Dim dummy As Double
        Dim AM As Double
        AM = Orbit.Mean_Anomaly * Deg_to_Rad
        dummy = solveKepler(AM, Orbit.Eccentricity)
        ' solveKepler works in radians, and the result is returned in degrees.
        get_eccentricAnom = dummy * Rad_to_Deg
    End Function
    '***********************************************************************************************
    '' Name:
    ''   get_trueAnom
    ''
    '' Description:
    ''   Calculate true anomaly
    ''
    '' Parameters:
    ''   Orbit - Kepler elements
    ''***********************************************************************************************
    Function get_trueAnom(ByRef Orbit As tOrbit) As Double
        Dim dummy As Double
        Dim AM As Double
        AM = Orbit.Mean_Anomaly * Deg_to_Rad
        dummy = solveKepler(AM, Orbit.Eccentricity)
        ' The result is in degrees within [0, 360).
        get_trueAnom = eccentricAnom_to_trueAnom(dummy, Orbit.Eccentricity)
    End Function
    '***********************************************************************************************
    '' Name:
    ''   Norad_to_Orbit
    ''
    '' Description:
    ''   Convert the text input to kepler elements
    ''
    '' Parameters:
    ''   tle -  input norad two-line element set
    ''***********************************************************************************************
    Public Function Norad_to_Orbit(ByRef tle As String) As tOrbit
        Dim rtgeo As Double
        Dim Orbit As New tOrbit
        Dim m0 As Double
        Dim no As Double
        Dim Yr As Double
        Dim d As Double

        m0 = 0.0010826269
        no = m0 / 2
        ' Fields are read at fixed 1-based positions of the tle text. A shorter string makes Mid
        ' return an empty string, and Val then gives 0.
        Yr = 1900 + Val(Mid(tle, 45, 2))
        ' Two-digit years below 50 are taken as 20xx: "07" gives 2007, "98" gives 1998.
        If (Yr < 1950) Then
            Yr = Yr + 100
        End If

        d = Val(Mid(tle, 47, 12))
        Orbit.dec1 = Val(Mid(tle, 60, 10))
        ' Mantissa and exponent fields are joined into "0.<digits>e<exp>" for Val. Val yields 0
        ' for text it cannot read, so blank fields become 0.
        Orbit.dec2 = Val(Mid(tle, 71, 1) & "0." & Mid(tle, 72, 5) & "e" & Mid(tle, 77, 2))
        Orbit.bstar = Val(Mid(tle, 80, 1) & "0." & Mid(tle, 81, 5) & "e" & Mid(tle, 86, 2))
        ' The factor is 2*pi/86400.
        rtgeo = Val(Mid(tle, 150, 11)) * 0.00007272205216643033 ' rev/day to rad/s
        ' The eccentricity field has an implied leading decimal point, so "0012345" reads as
        ' 0.0012345.
        Orbit.Eccentricity = Val("0." & Mid(tle, 124, 7))
        Orbit.Inclination = Val(Mid(tle, 106, 8))
        Orbit.RAAN = Val(Mid(tle, 115, 8))
        Orbit.Argument_Perigee = Val(Mid(tle, 132, 8))
        Orbit.Mean_Anomaly = Val(Mid(tle, 141, 8))
        ' Semi-major axis from mean motion, a = (mu/n^2)^(1/3). 15 rev/day gives n about 0.0010908
        ' rad/s and a about 6945 km.
        Orbit.SemiMajor_Axis = Math.Pow((398600.8 / (rtgeo * rtgeo)), (1 / 3))
        ' The day-of-year field counts 1 January as day 1, so it is shifted to start at zero.
        d = d - 1
        If (((Yr - 1900) Mod 4) > 0) Then
            ' Years with (Yr-1900) Mod 4 = 0 are counted as leap years. Each whole 4-year block
            ' adds 1461 days, then 365 per later year plus 1 for the block's leap day. Example: Yr
            ' 1901 with day 1.5 gives 365 + 1 + 0.5 = 366.5 before the offset.
            Orbit.epoch = ((365.25 * ((CLng(Yr - 1900) \ 4) * 4)) + (365 * ((Yr - 1900) Mod 4)) + 1 + d) - 18263
        Else
            Orbit.epoch = ((365.25 * ((CLng(Yr - 1900) \ 4) * 4)) + d) - 18263
        End If
        Return Orbit
    End Function
    '***********************************************************************************************
    '' Name:
    ''   Mod2Pi
    ''
    '' Description:
    ''   Return the modulo of  2*pi
    ''
    '' Parameters:
    ''    x - real number
    '***********************************************************************************************
    Function Mod2pi(ByVal X As Double) As Double
        Return Modulo(X, pi2)
    End Function
    '***********************************************************************************************
    '' Name:
    ''   Modulo
    ''
    '' Description:
    ''   Return the modulo with a positiv result
    ''
    '' Parameters:
    ''  x,y - numbers to operate
    '***********************************************************************************************
    Function Modulo(ByVal X As Double, ByVal Y As Double) As Double
        ' résultat doit etre positif
        Dim temp As Double
        ' Int rounds toward minus infinity, so Modulo(-1, 2*pi) gives -1 + 2*pi, about 5.283.
        temp = X - Int(X / Y) * Y ' réduite dans l'intervalle [-Y Y]
        If temp < 0 Then temp = temp + Y ' réduite dans l'intervalle [0 Y]
        Return temp
    End Function
    '***********************************************************************************************
    '' Name:
    ''   trueAnom_to_eccentricAnom
    ''
    '' Description:
    ''   Convert true anomaly to eccentric anomaly
    ''
    '' Parameters:
    ''   trueAnom - true anomaly
    ''    Eccentricity - eccentricity
    '***********************************************************************************************
    Function trueAnom_to_eccentricAnom(ByRef trueAnom As Double, ByRef Eccentricity As Double) As Double
        Dim cosTA As Double
        Dim sinTA As Double
        Dim cosE As Double
        Dim sinE As Double
        Dim EA As Double
        '
        'Convert true anomaly to eccentric anomaly
        'in: anomalies in radians
        'out: result in degrees
        'NB atan() result will be in [-pi..pi], convert to [0 .. 2pi]
        sinTA = Math.Sin(trueAnom)
        cosTA = Math.Cos(trueAnom)
        ' Using both the sine and the cosine keeps the quadrant for the two-argument Atan. The
        ' denominator stays positive for e below 1.
        sinE = Math.Sqrt(1 - Math.Pow(Eccentricity, 2)) * sinTA / (1 + (Eccentricity * cosTA))
        cosE = (Eccentricity + cosTA) / (1 + (Eccentricity * cosTA))
        EA = Atan(sinE, cosE)
        EA = Mod2pi(EA)
        Return EA * Rad_to_Deg
    End Function
    '***********************************************************************************************
    '' Name:
    ''   eccentricAnom_to_trueAnom
    ''
    '' Description:
    ''   Convert eccentric anomaly to true anomaly
    ''
    '' Parameters:
    ''   eccentricAnom - eccentric anomaly
    ''    Eccentricity - eccentricity
    '***********************************************************************************************
    Private Function eccentricAnom_to_trueAnom(ByRef eccentricAnom As Double, ByRef Eccentricity As Double) As Double
        Dim cosE As Double
        Dim sinE As Double
        Dim sinTA As Double
        Dim cosTA As Double
        Dim dummy As Double

        sinE = Math.Sin(eccentricAnom)
        cosE = Math.Cos(eccentricAnom)
        ' The input is in radians and the output in degrees within [0, 360). Kepler_to_PosVel
        ' converts the result back with Deg_to_Rad.
        sinTA = Math.Sqrt(1 - Math.Pow(Eccentricity, 2)) * sinE / (1 - (Eccentricity * cosE))
        cosTA = (cosE - Eccentricity) / (1 - (Eccentricity * cosE))
        dummy = Atan(sinTA, cosTA)
        dummy = Mod2pi(dummy)
        Return dummy * Rad_to_Deg
    End Function
    '***********************************************************************************************
    '' Name:
    ''   next_node
    ''
    '' Description:
    ''   compute next node epoch
    ''
    '' Parameters:
    ''  Orbit - kepler elements
    '***********************************************************************************************
    Public Function next_node(ByRef Orbit As tOrbit) As Double
        Dim dt As Double
        Dim epoch As Double
        Dim CurPos As New CVector
        Dim CurVel As New CVector
        Dim phase As Short
        Dim PhaseCheck As Short
        Dim do_Loop As Boolean
        Dim method As String

        epoch = Orbit.epoch
        ' The epoch is counted in days, so 1/1440 is a one-minute step.
        dt = 1 / 1440
        '
        'compute phase of satellite at original epoch
        'phase = 1 if above equator, -1 otherwise
        Kepler_to_PosVel(Orbit, CurPos, CurVel)
        PhaseCheck = Math.Sign(CurPos.Z)
        ' An equatorial orbit stays at Z = 0, where every point is a node.
        If PhaseCheck = 0 Then Return epoch
        '
        'step the time forward until CurPos.z changes sign
        Do
            ' The first sign change of Z ends the loop, so the result is the next ascending or
            ' descending node, whichever comes first, overshot by up to one minute.
            epoch = epoch + dt
            method = "Kepler"
            Update_Orbit(method, epoch, Orbit, NewOrbit)
            Kepler_to_PosVel(NewOrbit, CurPos, CurVel)
            phase = Math.Sign(CurPos.Z)
            do_Loop = PhaseCheck = phase
        Loop Until do_Loop = False
        '
        'step backwards until close to node
        dt = 1 / 8640
        PhaseCheck = phase
        Do
            epoch = epoch - dt
            method = "Kepler"
            Update_Orbit(method, epoch, Orbit, NewOrbit)
            Kepler_to_PosVel(NewOrbit, CurPos, CurVel)
            phase = Math.Sign(CurPos.Z)
            If phase <> PhaseCheck Then dt = dt * -0.1 : PhaseCheck = phase
            do_Loop = Math.Abs(CurPos.Z) > 0.0001
        Loop Until do_Loop = False
        Return epoch
    End Function
    '***********************************************************************************************
    '' Name:
    ''   Sat_Radius
    ''
    '' Description:
    ''   Calculate the distance between the satellite and the center of earth
    ''
    '' Parameters:
    ''  Orbit - kepler elements
    '***********************************************************************************************
    Public Function Sat_Radius(ByRef Orbit As tOrbit) As Double
        Dim eccentricAnom As Double
        Dim meanAnom As Double
        Dim AO As Double
        Dim SemiAxis As Double
        Dim cosEccentricAnom As Double

        ' This uses the mean anomaly in degrees. With a = 7000 km, e = 0.01 and M = 0 it returns
        ' 6930 km, the perigee radius.
        meanAnom = Orbit.Mean_Anomaly
        AO = Orbit.Eccentricity
        SemiAxis = Orbit.SemiMajor_Axis
        meanAnom = meanAnom * Deg_to_Rad
        meanAnom = Mod2pi(meanAnom)
        eccentricAnom = solveKepler(meanAnom, AO)
        cosEccentricAnom = Math.Cos(eccentricAnom)

        Return SemiAxis * (1 - AO * cosEccentricAnom)
    End Function
    '***********************************************************************************************
    '' Name:
    ''   transToOrbit
    ''
    '' Description:
    ''   Convert element to the structure tOrbit
    ''
    '' Parameters:
    '' (IN)orb  - kepler elements
    '' (OUT)    - result
    '***********************************************************************************************
    Function transToOrbit(ByRef orb As COrbit) As tOrbit
        Dim tmp As tOrbit

        ' orb must not be Nothing, since every field is read from it directly.
        tmp.SemiMajor_Axis = orb.orbSemiMajorAxis
        tmp.Eccentricity = orb.orbEccentricity
        tmp.Inclination = orb.orbInclination
        tmp.Argument_Perigee = orb.orbArgumentPerigee
        tmp.RAAN = orb.orbRAAN
        tmp.Mean_Anomaly = orb.orbMeanAnomaly
        tmp.epoch = orb.orbEpoch
        tmp.CoordSyst = orb.orbCoordSyst
        tmp.dec1 = orb.orbDec1
        tmp.dec2 = orb.orbDec2
        tmp.bstar = orb.orbBStar
        Return tmp
    End Function
End Module
