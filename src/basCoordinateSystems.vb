''' <summary>
''' Converts satellite positions between the inertial Gamma50 frame, an Earth-fixed Greenwich frame,
''' and geodetic longitude, latitude and altitude; it also builds the local NTW orbital frame. Each
''' frame change is a chain of steps. Gamma50 goes to the frame of date via gamma50_gamma, then a
''' z-axis rotation by the sidereal angle from Temps_sideral, then the ellipsoid conversion. The
''' reverse path calls the mirror routines in reverse order. Distances are in kilometres, and
''' geodetic_greenwich takes radians while greenwich_geodetic returns degrees, so a round trip needs
''' a conversion in between; the module declares no shared state.
''' </summary>
Module basCoordinateSystems
	Public Sub gamma50_geodetic(ByVal dblCNESJulianNow As Double, ByVal Gamma50 As CVector, ByRef Geodetic As basDeclaration.tLonLat)
		Dim _xgr As Double
		Dim _ygr As Double
		Dim _zgr As Double
		' Geodetic's fields are filled by reference, so lon and lat come back in degrees and alt
		' in kilometres.
		gamma50_greenwich(dblCNESJulianNow, Gamma50.X, Gamma50.Y, Gamma50.Z, _xgr, _ygr, _zgr)
		greenwich_geodetic(_xgr, _ygr, _zgr, Geodetic.lon, Geodetic.lat, Geodetic.alt)
	End Sub
	Public Sub gamma50_greenwich(ByVal dblCNESJulianNow As Double, ByVal x50 As Double, ByVal y50 As Double, ByVal z50 As Double, ByRef xgr As Double, ByRef ygr As Double, ByRef zgr As Double)
		Dim _x As Double
		Dim _y As Double
		Dim _z As Double
		' First carries the Gamma50 vector to the frame of date, then rotates it about z by minus
		' the sidereal angle, with the day count shifted by a fixed offset before Temps_sideral.
		' Both lines use the same angle, so the rotation keeps the vector's length and z.
		gamma50_gamma(x50, y50, z50, dblCNESJulianNow, _x, _y, _z)
		xgr = Math.Cos(Temps_sideral(dblCNESJulianNow + 2433282.5)) * _x + Math.Sin(Temps_sideral(dblCNESJulianNow + 2433282.5)) * _y
		ygr = -Math.Sin(Temps_sideral(dblCNESJulianNow + 2433282.5)) * _x + Math.Cos(Temps_sideral(dblCNESJulianNow + 2433282.5)) * _y
		zgr = _z
	End Sub
	Public Sub geodetic_gamma50(ByVal dblCNESJulianNow As Double, ByVal lng As Double, ByVal lat As Double, ByVal alt As Double, ByRef x50 As Double, ByRef y50 As Double, ByRef z50 As Double)
		Dim _xgr As Double
		Dim _ygr As Double
		Dim _zgr As Double
		geodetic_greenwich(lng, lat, alt, _xgr, _ygr, _zgr)
		' Inverse of gamma50_geodetic's path: lng and lat must be radians here, unlike the degrees
		' greenwich_geodetic returns.
		greenwich_gamma50(dblCNESJulianNow, _xgr, _ygr, _zgr, x50, y50, z50)
	End Sub
	''' <summary>
	''' Returns the sidereal angle in radians. It takes seconds at the start of the day from a cubic
	''' in Julian centuries counted from 2451545.0, adds the elapsed day fraction scaled by the
	''' sidereal rate, wraps the sum to one day and scales it by 2π/86400. Days begin at .5, so
	''' 2451545.75 gives a fraction of 0.25 and 0.5/36525 centuries. VB Mod keeps the dividend's
	''' sign, so a negative sum yields a negative angle, which cos and sin treat as the same
	''' direction.
	''' </summary>
	Public Function Temps_sideral(ByRef julian_epoch As Double) As Double
		Dim _TempsTU As Double
		Dim _siecles As Double

		_TempsTU = basMath.Frac(julian_epoch - 0.5)
		_siecles = (Int(julian_epoch - 0.5) + 0.5 - 2451545.0) / 36525.0
		Temps_sideral = 24110.54841 + _siecles * (8640184.812866 + _siecles * (0.093104 - _siecles * 0.0000062))
		Temps_sideral = (Temps_sideral + 1.00273790934 * 86400 * _TempsTU) Mod 86400.0
		Temps_sideral = 6.28318530717958 * Temps_sideral / 86400
	End Function
	Public Sub geodetic_greenwich(ByVal lng As Double, ByVal lat As Double, ByVal alt As Double, ByRef xgr As Double, ByRef ygr As Double, ByRef zgr As Double)
		Const _c2 As Double = 0.006694379990141316
		Const _a As Double = 6378.137
		Dim Tmp As Double
		' Tmp is the prime-vertical radius at lat for the ellipsoid with equatorial radius _a km
		' and squared eccentricity _c2; the height is added along the normal and z is shortened by
		' 1 - _c2. Example: lat 0, lng 0, alt 0 gives (6378.137, 0, 0).
		Tmp = _a / Math.Sqrt(1 - _c2 * Math.Sin(lat) ^ 2)

		xgr = (Tmp + alt) * Math.Cos(lat) * Math.Cos(lng)
		ygr = (Tmp + alt) * Math.Cos(lat) * Math.Sin(lng)
		zgr = (Tmp * (1 - _c2) + alt) * Math.Sin(lat)
	End Sub
	Public Sub greenwich_gamma50(ByVal dblCNESJulianNow As Double, ByVal xgr As Double, ByVal ygr As Double, ByVal zgr As Double, ByRef x50 As Double, ByRef y50 As Double, ByRef z50 As Double)
		Dim _x As Double
		Dim _y As Double
		Dim _z As Double
		' Rotates by plus the sidereal angle, undoing gamma50_greenwich's rotation, before
		' gamma_gamma50 removes the frame-of-date drift.
		_x = Math.Cos(Temps_sideral(dblCNESJulianNow + 2433282.5)) * xgr - Math.Sin(Temps_sideral(dblCNESJulianNow + 2433282.5)) * ygr
		_y = Math.Sin(Temps_sideral(dblCNESJulianNow + 2433282.5)) * xgr + Math.Cos(Temps_sideral(dblCNESJulianNow + 2433282.5)) * ygr
		_z = zgr
		gamma_gamma50(_x, _y, _z, dblCNESJulianNow, x50, y50, z50)
	End Sub

	Public Sub greenwich_geodetic(ByVal xgr As Double, ByVal ygr As Double, ByVal zgr As Double, ByRef lng As Double, ByRef lat As Double, ByRef alt As Double)
		'coordonnées Géocentriques/Géodésiques
		Const _c2 As Double = 0.006694379990141316
		Const _a As Double = 6378.137

		Dim _r As Double        'cylindrical distance from Cyrcle
		Dim _tmp As Double      'auxiliary parameter = a/sqrt(1-c2*sin^2(latitude))
		Dim _old_alt As Double  'auxiliary variables used in iterations
		Dim _old_lat As Double

		' Quadrant-aware arctangent of ygr/xgr in radians within -π..π; when xgr and ygr are both
		' zero the first branch yields -π/2.
		If xgr = 0 Then
			If ygr > 0 Then
				lng = (3.14159265358979 / 2)
			Else
				lng = -(3.14159265358979 / 2)
			End If
		ElseIf ygr = 0 Then
			If xgr > 0 Then
				lng = 0
			Else
				lng = 3.14159265358979
			End If
		Else
			lng = Math.Atan(ygr / xgr)
			If xgr < 0 Then
				If ygr < 0 Then
					lng = lng - 3.14159265358979
				Else
					lng = lng + 3.14159265358979
				End If
			End If
		End If


		' The threshold is (_a·1e-9)², so only points that close to the polar axis take this
		' branch, which keeps the iteration below from dividing by cos(lat) near ±90°. A point at
		' the origin matches neither sign test and leaves lat and alt as passed in.
		If (xgr ^ 2 + ygr ^ 2) < 4.0680631590769E-11 Then
			'cas special du pole Nord / pole Sud
			'using asymptotic expansions of Geodetic functions when latitude -> +/- 90 deg
			'(lng does not change the position of a point placed in a pole)
			If zgr > 0 Then
				alt = zgr - POLARRADIUS
				lat = (3.14159265358979 / 2)
			End If
			If zgr < 0 Then
				alt = (-zgr) - POLARRADIUS
				lat = (-3.14159265358979 / 2)
			End If
		Else
			' Equator points need no iteration: the height is the horizontal distance minus _a, so
			' (6378.137, 0, 0) gives lng 0, lat 0, alt 0.
			If zgr = 0 Then                             'point sur l'équateur
				lat = 0
				alt = (Math.Sqrt(xgr ^ 2 + ygr ^ 2) - _a) 'altitude hauteur par rapport à l'équateur
			Else                                        ' point classique géodésique
				'first approximation for alt, lat
				_r = Math.Sqrt(xgr ^ 2 + ygr ^ 2)
				_tmp = _a
				' Starting guess: geocentric distance less a fixed fraction of _a, then a latitude
				' from that height.
				alt = Math.Sqrt((xgr ^ 2) + (ygr ^ 2) + (zgr ^ 2)) - _a * Math.Sqrt(0.9966471893352525)
				lat = Math.Atan(zgr / _r / (1 - _c2 * _tmp / (_tmp + alt)))

				'iterarive solution of alt and lat
				Do
					' Each pass recomputes the prime-vertical radius at the previous latitude, the
					' height from the horizontal distance, then a new latitude. It stops only when
					' alt moves less than 6.378137e-7 km and lat less than 1e-10 rad in the same
					' pass.
					_old_alt = alt
					_old_lat = lat
					_tmp = _a / Math.Sqrt(1 - _c2 * Math.Sin(_old_lat) ^ 2)
					alt = (_r / Math.Cos(_old_lat)) - _tmp
					lat = Math.Atan(zgr / _r / (1 - _c2 * _tmp / (_tmp + alt)))
				Loop Until (Math.Abs(alt - _old_alt) < (6.378137 * (10 ^ -7))) And (Math.Abs(lat - _old_lat) < (10 ^ -10))   'Loop Until (alt between +/- 0.6 cm) And (lat between +/- 2 10-7 arcsec)
			End If
		End If

		' Only the angles are converted to degrees; alt stays in kilometres.
		lng = lng * 57.29577951308238
		lat = lat * 57.29577951308238
	End Sub
	''' <summary>
	''' Takes right ascension alpha and declination delta of the frame-of-date vector, subtracts a
	''' drift linear in j50/365.25, and rebuilds the vector at the same radius r. can shifts alpha
	''' uniformly, while zet adds terms in sin(alpha)·tan(delta) and cos(alpha).
	''' </summary>
	Public Sub gamma_gamma50(ByVal X As Double, ByVal Y As Double, ByVal Z As Double, ByVal j50 As Double, ByRef x50 As Double, ByRef y50 As Double, ByRef z50 As Double)
		'expressed in radians

		'factors:
		'cano 0.0002234945 rad.+ ou -   nutation
		'zeta 0.0002790033 rad.cano
		'roh  0.0002443107 rad.
		'teta 0.0002431146

		Dim alpha As Double
		Dim delta As Double
		Dim M50 As Double
		Dim gamma50 As Double
		Dim r As Double
		Const can As Double = 0.0002234945
		Const zet As Double = 0.000097169

		If X = 0 Then
			If Y > 0 Then
				alpha = (3.14159265358979 / 2)
			Else
				alpha = -(3.14159265358979 / 2)
			End If
		ElseIf Y = 0 Then
			If X > 0 Then
				alpha = 0
			Else
				alpha = 3.14159265358979
			End If
		Else
			alpha = Math.Atan(Y / X)
			If X < 0 Then
				If Y < 0 Then
					alpha = alpha - 3.14159265358979
				Else
					alpha = alpha + 3.14159265358979
				End If
			End If
		End If

		If X ^ 2 + Y ^ 2 = 0 Then
			If Z > 0 Then
				delta = (3.14159265358979 / 2)
			Else
				delta = -(3.14159265358979 / 2)
			End If
		Else
			delta = Math.Atan(Z / Math.Sqrt(X ^ 2 + Y ^ 2))	'declinaison
		End If

		' Example: j50 = 365.25 and alpha = 0 give M50 = -can and lower the declination by zet.
		M50 = alpha - (can + zet * Math.Sin(alpha) * Math.Tan(delta)) * j50 / 365.25
		gamma50 = delta - zet * Math.Cos(alpha) * j50 / 365.25
		r = Math.Sqrt(X * X + Y * Y + Z * Z)

		x50 = r * Math.Cos(M50) * Math.Cos(gamma50)
		y50 = r * Math.Sin(M50) * Math.Cos(gamma50)
		z50 = r * Math.Sin(gamma50)

	End Sub
	''' <summary>
	''' Same computation as gamma_gamma50, but the result goes into vRes through SetCoords, so vRes
	''' must already be an instance.
	''' </summary>
	Public Sub gamma_gamma50_test(ByVal X As Double, ByVal Y As Double, ByVal Z As Double, ByVal j50 As Double, ByRef vRes As CVector)
		'expressed in radians

		'factors:
		'cano 0.0002234945 rad.+ ou -   nutation
		'zeta 0.0002790033 rad.cano
		'roh  0.0002443107 rad.
		'teta 0.0002431146

		Dim alpha As Double
		Dim delta As Double
		Dim M50 As Double
		Dim gamma50 As Double
		Dim r As Double
		Const can As Double = 0.0002234945
		Const zet As Double = 0.000097169

		If X = 0 Then
			If Y > 0 Then
				alpha = (3.14159265358979 / 2)
			Else
				alpha = -(3.14159265358979 / 2)
			End If
		ElseIf Y = 0 Then
			If X > 0 Then
				alpha = 0
			Else
				alpha = 3.14159265358979
			End If
		Else
			alpha = Math.Atan(Y / X)
			If X < 0 Then
				If Y < 0 Then
					alpha = alpha - 3.14159265358979
				Else
					alpha = alpha + 3.14159265358979
				End If
			End If
		End If

		If X ^ 2 + Y ^ 2 = 0 Then
			If Z > 0 Then
				delta = (3.14159265358979 / 2)
			Else
				delta = -(3.14159265358979 / 2)
			End If
		Else
			delta = Math.Atan(Z / Math.Sqrt(X ^ 2 + Y ^ 2))	'declinaison
		End If

		M50 = alpha - (can + zet * Math.Sin(alpha) * Math.Tan(delta)) * j50 / 365.25
		gamma50 = delta - zet * Math.Cos(alpha) * j50 / 365.25
		r = Math.Sqrt(X * X + Y * Y + Z * Z)

		vRes.SetCoords(r * Math.Cos(M50) * Math.Cos(gamma50), r * Math.Sin(M50) * Math.Cos(gamma50), r * Math.Sin(gamma50))

	End Sub
	''' <summary>
	''' Mirror of gamma_gamma50 with the drift signs flipped; the corrections are evaluated at the
	''' input angles, so a round trip through both matches only to first order in the drift.
	''' </summary>
	Public Sub gamma50_gamma(ByVal x50 As Double, ByVal y50 As Double, ByVal z50 As Double, ByVal j50 As Double, ByRef X As Double, ByRef Y As Double, ByRef Z As Double)
		'expressed in radians

		'factors:
		'cano 0.0002234945 rad.+ ou -   nutation
		'zeta 0.0002790033 rad.cano
		'roh  0.0002443107 rad.
		'teta 0.0002431146

		Dim M50 As Double
		Dim gamma50 As Double
		Dim alpha As Double
		Dim gamma As Double
		Dim r As Double
		Const can As Double = 0.0002234945
		Const zet As Double = 0.000097169

		If x50 = 0 Then
			If y50 > 0 Then
				M50 = (3.14159265358979 / 2)
			Else
				M50 = -(3.14159265358979 / 2)
			End If
		ElseIf y50 = 0 Then
			If x50 > 0 Then
				M50 = 0
			Else
				M50 = 3.14159265358979
			End If
		Else
			M50 = Math.Atan(y50 / x50)
			If x50 < 0 Then
				If y50 < 0 Then
					M50 = M50 - 3.14159265358979
				Else
					M50 = M50 + 3.14159265358979
				End If
			End If
		End If

		If x50 ^ 2 + y50 ^ 2 = 0 Then
			If z50 > 0 Then
				gamma50 = (3.14159265358979 / 2)
			Else
				gamma50 = -(3.14159265358979 / 2)
			End If
		Else
			gamma50 = Math.Atan(z50 / Math.Sqrt(x50 ^ 2 + y50 ^ 2))	'declinaison
		End If

		alpha = M50 + (can + zet * Math.Sin(M50) * Math.Tan(gamma50)) * j50 / 365.25
		gamma = gamma50 + zet * Math.Cos(M50) * j50 / 365.25
		r = Math.Sqrt(x50 * x50 + y50 * y50 + z50 * z50)

		X = r * Math.Cos(alpha) * Math.Cos(gamma)
		Y = r * Math.Sin(alpha) * Math.Cos(gamma)
		Z = r * Math.Sin(gamma)
	End Sub
	''' <summary>
	''' Sidereal angle from a linear model: a constant, a daily rate times days after a fixed
	''' offset, and 2π times the day fraction. The sum is reduced by basOrbit.Mod2pi, shifted by a
	''' constant, then folded toward 0..2π with a single add or subtract.
	''' </summary>
	Public Function Temps_sideral_50(ByVal dblCNESJulianNow As Double) As Double
		Dim _mjd As Double
		Dim _mjd0 As Double

		Dim _gmt0 As Double
		_mjd = dblCNESJulianNow - 11689.0
		_mjd0 = _mjd - Int(_mjd)

		_gmt0 = 1.74664770861787 + (0.017202179573701 * _mjd) + (6.28318530717958 * _mjd0)

		_gmt0 = basOrbit.Mod2pi(_gmt0)
		_gmt0 = _gmt0 + 0.0143472072435316		'long deplacement de trame

		If _gmt0 < 0 Then
			_gmt0 = _gmt0 + 6.28318530717958
		End If

		If _gmt0 > 6.28318530717958 Then
			_gmt0 = _gmt0 - 6.28318530717958
		End If

		Return _gmt0
	End Function
	Public Function NTW_to_ECI(ByVal Vector As CVector, ByVal r As CVector, ByVal v As CVector) As CVector
		'From NTW to ECI (or GamaS50)
		' r, v vectors of position velocity at time of interest in ECI or gamma50
		' vector is a vector to be transfromed from NTW to ECI

		'construction of transofmation matrix ECI-EF
		Dim Vector_ECI As New CVector

		Dim N_ECI As CVector
		Dim T_ECI As CVector
		Dim W_ECI As CVector          'development of base in ECI
		Dim x_NTW As New CVector, y_NTW As New CVector, z_NTW As New CVector

		x_NTW.SetCoords(1, 0, 0)
		y_NTW.SetCoords(0, 1, 0)
		z_NTW.SetCoords(0, 0, 1)

		' Each call returns one ECI axis's NTW components, so dotting these with Vector applies
		' the transpose of the ECI-to-NTW rotation, which is its inverse because the axes are
		' orthonormal.
		N_ECI = ECI_to_NTW(x_NTW, r, v)
		T_ECI = ECI_to_NTW(y_NTW, r, v)
		W_ECI = ECI_to_NTW(z_NTW, r, v)

		With Vector_ECI
			.X = N_ECI.DotProduct(Vector)
			.Y = T_ECI.DotProduct(Vector)
			.Z = W_ECI.DotProduct(Vector)
		End With
		Return Vector_ECI
	End Function
	''' <summary>
	''' T is the unit velocity, B the unit orbit normal r×v, and N = T×B completes a right-handed
	''' triad; the output is (N, T, W). v must be nonzero and not parallel to r, or a length of zero
	''' is divided by. Example: r = (7000,0,0) and v = (0,7.5,0) give T = (0,1,0), B = (0,0,1), N =
	''' (1,0,0).
	''' </summary>
	Public Function ECI_to_NTW(ByVal Vector As CVector, ByVal r As CVector, ByVal v As CVector) As CVector
		Dim T As CVector, B As CVector, N As CVector	'normalized Local orbital frame NTW vectors dev in TEM
		Dim Vector_NTW As New CVector		'vector transformed in NTW
		T = v.ScaledCopy(1 / v.Length)
		B = r.CrossProduct(v).ScaledCopy(1 / r.CrossProduct(v).Length)
		N = T.CrossProduct(B)

		With Vector_NTW
			.X = N.DotProduct(Vector)
			.Y = T.DotProduct(Vector)
			.Z = B.DotProduct(Vector)
		End With
		Return Vector_NTW
	End Function

End Module
