''' <summary>
''' Computes satellite visibility from a ground station. Razel turns an inertial satellite position
''' and velocity into range, azimuth and elevation, plus their rates, as seen from the station.
''' Next_visibility and End_visibility use Razel to find when a pass starts or ends, and Doppler
''' gives a line-of-sight velocity ratio. Both searches step forward coarsely from the orbit's
''' epoch, propagating the original Orbit to each time with Update_Orbit. They then step back one
''' second at a time, for at most 100 steps, to pin the crossing.
''' </summary>
Module basVisibility


    ''' <summary>
    ''' Station lon and lat are in degrees and alt is scaled by 0.001 before use; azimuth, elevation
    ''' and their rates come out in degrees.
    ''' </summary>
    Public Sub Razel(ByRef Station As tLonLat, ByRef Sat_Pos As CVector, ByRef Sat_Vel As CVector, ByRef CNESJulianTime As Double, ByRef blnVisibility As Boolean, ByRef Azel As tAzEl, ByRef AzelRate As tAzEl)

        Dim z As Double
        Dim global_vector_omega As CVector
        Dim Station_Pos As CVector
        Dim Sat_Station As CVector
        Dim Sat_Station_rate As CVector
        Dim Sat_Topo As CVector
        Dim Sat_Topo_rate As CVector
        Dim Station_Vel_Inertial As CVector
        Dim greenwich_sideral_time As Double
        Dim local_sideral_time As Double
        Dim azim_sin As Double
        Dim azim_cos As Double

        Station_Pos = New CVector
        global_vector_omega = New CVector
        Sat_Topo = New CVector
        Sat_Topo_rate = New CVector

        ' Rotation vector along the z axis; crossed with the station position it gives the
        ' station's inertial velocity, which is subtracted to get the relative rate.
        global_vector_omega.SetCoords(0.0#, 0.0#, 7.29211585530000E-05)
        greenwich_sideral_time = Temps_sideral_50(CNESJulianTime)
        local_sideral_time = greenwich_sideral_time + (deg2rad * Station.lon)
        z = Station.lat * deg2rad
        geodetic_gamma50(CNESJulianTime, (deg2rad * Station.lon), (deg2rad * Station.lat), Station.alt * 0.001, Station_Pos.X, Station_Pos.Y, Station_Pos.Z)
        Sat_Station = Sat_Pos.Difference(Station_Pos)
        Station_Vel_Inertial = global_vector_omega.CrossProduct(Station_Pos)
        Sat_Station_rate = Sat_Vel.Difference(Station_Vel_Inertial)

        'topocentric coordinates
        'z axis toward zenith
        'x axis toward horizon and north
        'y axis toward horizon and east

        Sat_Topo.X = Math.Sin(z) * Math.Cos(local_sideral_time) * Sat_Station.X + Math.Sin(z) * Math.Sin(local_sideral_time) * Sat_Station.Y - Math.Cos(z) * Sat_Station.Z

        Sat_Topo.Y = -Math.Sin(local_sideral_time) * Sat_Station.X + Math.Cos(local_sideral_time) * Sat_Station.Y

        Sat_Topo.Z = Math.Cos(z) * Math.Cos(local_sideral_time) * Sat_Station.X + Math.Cos(z) * Math.Sin(local_sideral_time) * Sat_Station.Y + Math.Sin(z) * Sat_Station.Z


        ' Same rotation as for Sat_Topo, by local sidereal time and then latitude, applied to the
        ' relative velocity.
        Sat_Topo_rate.X = Math.Sin(z) * Math.Cos(local_sideral_time) * Sat_Station_rate.X + Math.Sin(z) * Math.Sin(local_sideral_time) * Sat_Station_rate.Y - Math.Cos(z) * Sat_Station_rate.Z

        Sat_Topo_rate.Y = -Math.Sin(local_sideral_time) * Sat_Station_rate.X + Math.Cos(local_sideral_time) * Sat_Station_rate.Y

        Sat_Topo_rate.Z = Math.Cos(z) * Math.Cos(local_sideral_time) * Sat_Station_rate.X + Math.Cos(z) * Math.Sin(local_sideral_time) * Sat_Station_rate.Y + Math.Sin(z) * Sat_Station_rate.Z

        If Sat_Topo.Z > 0 Then
            blnVisibility = True
        Else
            blnVisibility = False
        End If

        Azel.range = Sat_Topo.Length
        Azel.elevation = Math.Atan(Sat_Topo.Z / Math.Sqrt(Sat_Topo.X * Sat_Topo.X + Sat_Topo.Y * Sat_Topo.Y))
        ' At exactly 90 degrees elevation the horizontal components are zero, so azimuth is taken
        ' from the horizontal rate's direction instead.
        If Azel.elevation <> pi / 2 Then
            azim_sin = Sat_Topo.Y / Math.Sqrt(Sat_Topo.X * Sat_Topo.X + Sat_Topo.Y * Sat_Topo.Y)
            azim_cos = -Sat_Topo.X / Math.Sqrt(Sat_Topo.X * Sat_Topo.X + Sat_Topo.Y * Sat_Topo.Y)
        Else
            azim_sin = Sat_Topo_rate.Y / Math.Sqrt(Sat_Topo_rate.X * Sat_Topo_rate.X + Sat_Topo_rate.Y * Sat_Topo_rate.Y)
            azim_cos = -Sat_Topo_rate.X / Math.Sqrt(Sat_Topo_rate.X * Sat_Topo_rate.X + Sat_Topo_rate.Y * Sat_Topo_rate.Y)
        End If
        Azel.azimuth = Atan(azim_sin, azim_cos)
        ' Range rate is the relative velocity projected on the line of sight; the angle rates use
        ' elevation while still in radians, before the conversions below.
        AzelRate.range = Sat_Station.DotProduct(Sat_Station_rate) / Sat_Station.Length
        AzelRate.azimuth = (Sat_Topo_rate.X * Sat_Topo.Y - Sat_Topo_rate.Y * Sat_Topo.X) / (Sat_Topo.X * Sat_Topo.X + Sat_Topo.Y * Sat_Topo.Y)
        AzelRate.elevation = (Sat_Topo_rate.Z - AzelRate.range * Math.Sin(Azel.elevation)) / Math.Sqrt(Sat_Topo.X * Sat_Topo.X + Sat_Topo.Y * Sat_Topo.Y)
        Azel.azimuth = Azel.azimuth * rad2deg
        Azel.elevation = Azel.elevation * rad2deg
        AzelRate.azimuth = AzelRate.azimuth * rad2deg
        AzelRate.elevation = AzelRate.elevation * rad2deg

    End Sub


    ''' <summary>
    ''' A time counts only when above the horizon, with elevation strictly between the limits
    ''' (degrees) and range below maxRange; returns -1 if the coarse search passes endperiod.
    ''' </summary>
    Public Function Next_visibility(ByRef Orbit As tOrbit, ByRef Propagator As String, ByRef Station As tLonLat, ByRef minElevation As Double,
                                    ByRef maxElevation As Double, ByRef maxRange As Double, ByRef endperiod As Double) As Double

        Dim h As Double
        Dim Hs As Double
        Dim Rs As Double
        Dim step_size As Double
        Dim blnVisibility As Boolean
        Dim Azel, AzelRate As tAzEl
        Dim Kepler_Temp As tOrbit

        Dim Sat_Pos_vector As CVector = New CVector
        Dim Sat_Vel_vector As CVector = New CVector

        Dim iIter As Integer

        iIter = 0

        blnVisibility = False
        h = Orbit.epoch
        Call Kepler_to_PosVel(Orbit, Sat_Pos_vector, Sat_Vel_vector)
        While (Not blnVisibility)

            Rs = Sat_Pos_vector.Length
            ' Coarse step in days: one minute per 6378.137 km of radius, so for Rs = 7000 about
            ' 1.0975 minutes (nearly 66 s); Rs comes from the previous sample.
            Hs = Rs / 6378.137 * (1 / 1440)
            h = h + Hs

            If (h > endperiod) Then Next_visibility = -1 : Exit Function
            ' Reset before each call so every sample is propagated from the original orbit to time
            ' h.
            Kepler_Temp = Orbit
            Call Update_Orbit(Propagator, h, Orbit, Kepler_Temp)
            Call Kepler_to_PosVel(Kepler_Temp, Sat_Pos_vector, Sat_Vel_vector)
            Call Razel(Station, Sat_Pos_vector, Sat_Vel_vector, h, blnVisibility, Azel, AzelRate)

            If (blnVisibility) Then
                If (Not ((Azel.elevation > minElevation) And (Azel.elevation < maxElevation) And (Azel.range < maxRange))) Then
                    blnVisibility = False
                End If
            End If
        End While
        ' One second in days. Stepping back while visible stops one second before the pass, so h +
        ' step_size is its first visible second.
        step_size = 1 / 86400
        While ((blnVisibility) And (iIter < 100))
            iIter = iIter + 1

            h = h - step_size
            Kepler_Temp = Orbit
            Call Update_Orbit(Propagator, h, Orbit, Kepler_Temp)

            Call Kepler_to_PosVel(Kepler_Temp, Sat_Pos_vector, Sat_Vel_vector)
            Call Razel(Station, Sat_Pos_vector, Sat_Vel_vector, h, blnVisibility, Azel, AzelRate)
            If (blnVisibility) Then
                If (Not ((Azel.elevation > minElevation) And (Azel.elevation < maxElevation) And (Azel.range < maxRange))) Then
                    blnVisibility = False
                End If
            End If
        End While
        Next_visibility = h + step_size
    End Function

	''' <summary>
	''' Finds the end of a pass in progress at Orbit.epoch. blnVisibility starts True, so the first
	''' coarse step is always taken.
	''' </summary>
	Public Function End_visibility(ByRef Orbit As tOrbit, ByRef Propagator As String, ByRef Station As tLonLat, ByRef minElevation As Double,
							ByRef maxElevation As Double, ByRef maxRange As Double, ByRef endperiod As Double) As Double


        Dim h As Double
        Dim Hs As Double
        Dim Rs As Double
        Dim step_size As Double
        Dim blnVisibility As Boolean
        Dim Azel, AzelRate As tAzEl
        Dim Kepler_Temp As tOrbit

        Dim Sat_Pos_vector As CVector = New CVector
        Dim Sat_Vel_vector As CVector = New CVector

        Dim iIter As Integer

		iIter = 0

		blnVisibility = True
		h = Orbit.epoch
        Call Kepler_to_PosVel(Orbit, Sat_Pos_vector, Sat_Vel_vector)
        While (blnVisibility)

            Rs = Sat_Pos_vector.Length
            Hs = Rs / 6378.137 * (1 / 1440)
            h = h + Hs

            If (h > endperiod) Then End_visibility = -1 : Exit Function

            Kepler_Temp = Orbit
            Call Update_Orbit(Propagator, h, Orbit, Kepler_Temp)
            Call Kepler_to_PosVel(Kepler_Temp, Sat_Pos_vector, Sat_Vel_vector)
            Call Razel(Station, Sat_Pos_vector, Sat_Vel_vector, h, blnVisibility, Azel, AzelRate)

            If (blnVisibility) Then
                If (Not ((Azel.elevation > minElevation) And (Azel.elevation < maxElevation) And (Azel.range < maxRange))) Then
                    blnVisibility = False
                End If
            End If
        End While

		step_size = 1 / 86400
		' Steps back while not visible and stops at the last visible second, so h + step_size is
		' the first second after the pass.
		While ((blnVisibility = False) And (iIter < 100))
			iIter = iIter + 1

			h = h - step_size
            Kepler_Temp = Orbit
            Call Update_Orbit(Propagator, h, Orbit, Kepler_Temp)

            Call Kepler_to_PosVel(Kepler_Temp, Sat_Pos_vector, Sat_Vel_vector)
            Call Razel(Station, Sat_Pos_vector, Sat_Vel_vector, h, blnVisibility, Azel, AzelRate)
            If (blnVisibility) Then
                If (Not ((Azel.elevation > minElevation) And (Azel.elevation < maxElevation) And (Azel.range < maxRange))) Then
                    blnVisibility = False
                End If
            End If
		End While

		End_visibility = h + step_size

	End Function


	''' <summary>
	''' Station velocity from Earth rotation: rho, the distance from the polar axis, times a rate
	''' scaled by deg2rad, along longitude plus 90 degrees; greenwich_gamma50 converts it and it is
	''' subtracted from Sat_Vel.
	''' </summary>
	Public Function Doppler(ByRef djules_1950 As Double, ByRef Station As tLonLat, ByRef Azel As tAzEl, ByRef Sat_Vel As CVector, ByRef Sat_Pos As CVector) As Double

        Dim rho As Double
        Dim r2, v2 As Double
        Dim z2 As Double
        Dim Vx1, Vy1, Vz1 As Single
        Dim Vx2, Vy2, Vz2 As Double
        Dim Dppl As Single
        Dim Station_x, Station_y, Station_z As Double

        Call geodetic_gamma50(djules_1950, (deg2rad * Station.lon), (deg2rad * Station.lat), Station.alt * 0.001, Station_x, Station_y, Station_z)
        rho = Math.Sqrt(Station_x * Station_x + Station_y * Station_y)
        r2 = rho * 0.004178079012116429 * deg2rad * Math.Cos((deg2rad * Station.lon) + pi / 2)
        v2 = rho * 0.004178079012116429 * deg2rad * Math.Sin((deg2rad * Station.lon) + pi / 2)

        z2 = 0
        Call greenwich_gamma50(djules_1950, r2, v2, z2, Vx2, Vy2, Vz2)
        With Sat_Vel
            Vx1 = .X - Vx2
            Vy1 = .Y - Vy2
            Vz1 = .Z - Vz2
        End With
        ' Projection on the station-to-satellite vector divided by Azel.range gives range rate;
        ' 1000 turns kilometres into metres. Azel.range must be nonzero and for the same time.
        Dppl = 1000 * ((Sat_Pos.X - Station_x) * Vx1 + (Sat_Pos.Y - Station_y) * Vy1 + (Sat_Pos.Z - Station_z) * Vz1) / Azel.range
        ' Negated, so the ratio is positive while the range shrinks.
        Doppler = -1 * Dppl / 299792450

    End Function
End Module
