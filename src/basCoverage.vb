''' <summary>
''' Estimates how well one satellite or a constellation covers a latitude-longitude grid over a time
''' span. CreateGrid fills the grid points. Coverage steps through time, turns each satellite's
''' orbit into a sub-satellite point via basCoordinateSystems, tests visibility with SimpleCoverage,
''' and accumulates per-point gap statistics. globalCoverageStat then folds those per-point results
''' into area-weighted minimum, maximum and mean figures. The call order is CreateGrid, Coverage,
''' globalCoverageStat, with the grid array and point count passed between them, and Coverage also
''' updates the frmCoverage progress display while it runs.
''' </summary>
Module basCoverage

	''' <summary>
	''' Returns 1 when Target sees the satellite above MinElev degrees and the nadir angle to the
	''' target is at most etaMax degrees, else 0; SSP is the sub-satellite point with alt in km.
	''' </summary>
	Public Function SimpleCoverage(ByRef Target As basDeclaration.tLonLat, ByRef SSP As basDeclaration.tLonLat, ByRef MinElev As Double, ByRef etaMax As Double) As Short
		Const _deg2rad As Double = 0.017453292519943278
		Const _Re As Double = 6378.137
		Dim _cosDeltaLon As Double
		Dim _cosLambdaMax As Double
		Dim _cosLambda As Double
		Dim _eta As Double
		Dim _lambdaMax As Double

		SimpleCoverage = 1
		_cosDeltaLon = Math.Cos(Math.Abs(SSP.lon - Target.lon) * _deg2rad)
		' With ρ = Re/(Re+alt) and ε = MinElev, these three lines give cos λmax = sin
		' ε·√(1−ρ²cos²ε) + ρcos²ε, the largest Earth central angle at which the elevation is still
		' ε. Example: ε = 0 and alt = 6378.137 give ρ = 0.5, so λmax = 60°.
		_cosLambdaMax = _Re / (_Re + SSP.alt) * Math.Cos(MinElev * _deg2rad)
		_cosLambdaMax = Math.Sin(MinElev * _deg2rad) * Math.Sqrt(1 - _cosLambdaMax * _cosLambdaMax)
		_cosLambdaMax = _cosLambdaMax + _Re / (_Re + SSP.alt) * Math.Cos(MinElev * _deg2rad) * Math.Cos(MinElev * _deg2rad)
		' Spherical law of cosines for the central angle λ between SSP and Target; a larger cosine
		' means a closer target, and the strict test below counts a target exactly at λmax as
		' covered.
		_cosLambda = Math.Sin(SSP.lat * _deg2rad) * Math.Sin(Target.lat * _deg2rad) + Math.Cos(SSP.lat * _deg2rad) * Math.Cos(Target.lat * _deg2rad) * _cosDeltaLon

		Dim _sinLambdaMax As Double
		Dim _tanEta As Double
		If _cosLambdaMax > _cosLambda Then
			SimpleCoverage = 0
		Else
			_lambdaMax = Math.Acos(_cosLambdaMax)
			If _lambdaMax > 3.14159265358979 Then _lambdaMax = Math.Abs(_lambdaMax - 6.28318530717958)
			_sinLambdaMax = Math.Sin(_lambdaMax)
			' Nadir angle seen from the satellite, tan η = ρ sin λ / (1 − ρ cos λ), in degrees;
			' Coverage passes 90 for etaMax.
			_tanEta = _Re / (_Re + SSP.alt) * Math.Sqrt(1 - _cosLambda * _cosLambda) / (1 - _Re / (_Re + SSP.alt) * _cosLambda)
			_eta = Math.Atan(_tanEta) * 57.29577951308238
			If _eta > etaMax Then SimpleCoverage = 0
		End If
	End Function

	''' <summary>
	''' Scans latitudes from 90 down to -90 and longitudes from -180 to 180 in GridResolution-degree
	''' steps. It keeps points inside the box, bounds included, writing from Grid(0) on, so Grid
	''' must already be large enough. GridResolution must be positive or the loops never advance,
	''' and LeftUp.lon must not exceed RightDown.lon. Example: resolution 10 with lon -10..10 and
	''' lat 10..-10 yields 9 points.
	''' </summary>
	Public Sub CreateGrid(ByRef LeftUp As basDeclaration.tLonLat, ByRef RightDown As basDeclaration.tLonLat, ByRef Grid() As basDeclaration.tLonLat, ByRef GridResolution As Short, ByRef numberPoints As Short)
		Dim i As Short
		Dim Longitude As Double

		i = 0

		For Latitude As Double = 90.0 To -90.0 Step (GridResolution * -1)
			Longitude = -180.0
			While Longitude <= 180.0
				If (LeftUp.lon <= Longitude And RightDown.lon >= Longitude) And (LeftUp.lat >= Latitude And RightDown.lat <= Latitude) Then
					Grid(i).lon = Longitude
					Grid(i).lat = Latitude
					i = i + 1
				End If
				Longitude = Longitude + GridResolution
			End While
		Next

		numberPoints = i
	End Sub

	''' <summary>
	''' Samples every 10 minutes from StartTime up to, but not including, EndTime. numSamples counts the
	''' samples and divides the statistics, so EndTime must be after StartTime or those results are
	''' NaN. Lenght(i) is the run of consecutive uncovered samples still open at point i.
	''' </summary>
	Public Sub Coverage(ByRef StartTime As Double, ByRef EndTime As Double, ByRef minElevation As Double, _
			ByRef intIDSat As Short, ByRef intIDCons As Short, _
			ByRef Grid() As basDeclaration.tLonLat, ByRef numberGridPoints As Short, ByRef numberSatsNeeded As Short, ByRef coverGridstat() As basDeclaration.tCoverageGridStatistics)

		Dim GridCoord As basDeclaration.tLonLat
		Dim SimpleCover As Short
		Dim vecPos As New CVector
		Dim vecVel As New CVector
		Dim IsConst As Boolean

		' MxSat = numero maximum de satellites theroriques
		Const MxSat As Int16 = 200

		Dim Lenght(numberGridPoints - 1) As Integer
		Dim SatList(MxSat) As Short, NumberSatInCons As Short
		Dim j As Int16, i As Short
		Dim strPropagator As String

		' tCumul() :	[1] = Temps total de la couverture en minutes
		' 				[2] = Nombre d'intervalles où les images sont dispo,
		' 				[3] = Temps total du carré des minutes de couverture
		' 				[4] = Temps total entre la demande de cliché et la réponse
		Dim tMaxCoverage(numberGridPoints - 1) As Single
		' Per-point accumulators, all in samples: longest gap, count of closed gaps, their total
		' and sum of squares, the open gap summed over every sample, and covered samples.
		Dim fastElapsedTemp(numberGridPoints - 1) As Single
		Dim CumulFastElapsedTemp(numberGridPoints - 1) As Single
		Dim CumulNumberInnterval(numberGridPoints - 1) As Short
		Dim tCumul(numberGridPoints - 1) As Integer
		Dim tCumulCarre(numberGridPoints - 1) As Integer
		Dim vtCumul(numberGridPoints - 1) As Single

		Dim SimpleCovTemp(numberGridPoints - 1) As Single

		Dim LastOrbit As basDeclaration.tOrbit
		Dim pourcent As Short

		'Initialisations
		'-------------------------------
		Dim dblJDStep As Double		'Pas en jour julien
		Dim dblJDNow As Double

		' 1/144 day is 10 minutes, so dblJDStep * 1440 below turns sample counts into minutes.
		dblJDStep = 1.0 / 144.0			'Pas de 10 minutes
		Dim tempTime As Double

		dblJDNow = StartTime	'Start without epsilon for decimales decay

		Dim numSamples As Integer

		'Compute with all the constellation or one sat only
		If intIDSat = -1 Then
			' An intIDSat of -1 selects the whole constellation intIDCons, whose member IDs
			' Get_ListSatCons loads into SatList.
			IsConst = True
		Else
			IsConst = False
		End If

		If IsConst = True Then
			Call Get_ListSatCons(intIDCons, SatList, NumberSatInCons)
		End If

		numSamples = 0
		While (dblJDNow < EndTime)

			numSamples = numSamples + 1

			For i = 0 To numberGridPoints - 1

				' Get Orbital data
				' ---------------------------

				If IsConst = False Then
					' Simple warning a single coverage for one orbiting point

					LastOrbit = Last_Orbit(intIDSat, dblJDNow)
					strPropagator = getsat(intIDSat).satPropagator
					Call Update_Orbit(strPropagator, dblJDNow, LastOrbit, NewOrbit)
					Call Kepler_to_PosVel(NewOrbit, vecPos, vecVel)

					' The position is converted at the sample time to the sub-satellite longitude
					' and latitude in degrees, which SimpleCoverage compares with the grid point.
					Call gamma50_geodetic(dblJDNow, vecPos, GridCoord)
					SimpleCover = SimpleCoverage(Grid(i), GridCoord, minElevation, 90.0)

					SimpleCovTemp(i) = SimpleCovTemp(i) + SimpleCover

					' Order matters: the maximum is checked first, and a gap that ends with this
					' covered sample is booked as one closed interval before Lenght is reset;
					' vtCumul then adds the updated open gap. Example: states 0,0,1 give Lenght
					' 1,2,0, one interval of length 2, and vtCumul 3.
					If Lenght(i) > tMaxCoverage(i) Then
						tMaxCoverage(i) = Lenght(i)
					End If

					If Lenght(i) > 0 And SimpleCover = 1 Then
						CumulNumberInnterval(i) = CumulNumberInnterval(i) + 1	' incrementation du nombre d'intervalles différents sans coverage
						tCumul(i) = tCumul(i) + Lenght(i)
						tCumulCarre(i) = tCumulCarre(i) + Lenght(i) * Lenght(i)
					End If

					If SimpleCover = 0 Then
						Lenght(i) = Lenght(i) + 1
					Else
						Lenght(i) = 0
					End If

					vtCumul(i) = vtCumul(i) + Lenght(i)
				Else

					If IsConst = True Then

						j = 0
						SimpleCover = 0
						' Counting stops once numberSatsNeeded satellites see the point; with
						' numberSatsNeeded zero no satellite is tried and the point is never
						' covered.
						While (SimpleCover < numberSatsNeeded) And (j < NumberSatInCons)
							' intIDSat is ByRef, so this overwrites the caller's variable with the
							' satellite tried; IsConst was fixed beforehand, so the branch choice
							' is unaffected.
							intIDSat = SatList(j)

							LastOrbit = Last_Orbit(intIDSat, dblJDNow)
							strPropagator = getsat(intIDSat).satPropagator
							Call Update_Orbit(strPropagator, dblJDNow, LastOrbit, NewOrbit)
							Call Kepler_to_PosVel(NewOrbit, vecPos, vecVel)

							Call gamma50_geodetic(dblJDNow, vecPos, GridCoord)
							SimpleCover = SimpleCover + SimpleCoverage(Grid(i), GridCoord, minElevation, 90.0)

							j = j + 1
						End While

						' Collapses the count to a 1/0 flag, e.g. needing 2 with only 1 in view
						' gives 0; the gap bookkeeping that follows matches the single-satellite
						' branch.
						If SimpleCover = 0 Or SimpleCover < numberSatsNeeded Then
							SimpleCover = 0
						Else
							SimpleCover = 1
						End If

						SimpleCovTemp(i) = SimpleCovTemp(i) + SimpleCover

						If Lenght(i) > tMaxCoverage(i) Then
							tMaxCoverage(i) = Lenght(i)
						End If

						If Lenght(i) > 0 And SimpleCover = 1 Then
							CumulNumberInnterval(i) = CumulNumberInnterval(i) + 1	' incrementation du nombre d'intervalles différents sans coverage
							tCumul(i) = tCumul(i) + Lenght(i)
							tCumulCarre(i) = tCumulCarre(i) + Lenght(i) * Lenght(i)
						End If

						If SimpleCover = 0 Then
							Lenght(i) = Lenght(i) + 1
						Else
							Lenght(i) = 0
						End If

						vtCumul(i) = vtCumul(i) + Lenght(i)

					End If
				End If

				' DoEvents after each grid point keeps the form responsive during the long loop.
				System.Windows.Forms.Application.DoEvents()
			Next i

			dblJDNow = dblJDNow + dblJDStep
			tempTime = (dblJDNow - StartTime)
			' Progress is the elapsed fraction of the span from progress, shown on frmCoverage
			' once per time step.
			pourcent = progress(tempTime, (EndTime - StartTime))

			frmCoverage.Text = "Coverage Tool: Computing... " & CStr(pourcent) & "% done"
			frmCoverage.ProgressBar1.Value = pourcent
			frmCoverage.lblProgress.Text = "Computing... " & CStr(pourcent) & "% done"
		End While

		For i = 0 To numberGridPoints - 1
			With coverGridstat(i)
				' A gap still open at EndTime never reached the closing test, so it is folded into
				' the maximum here; a point with no closed gap takes that open gap as tCumul, or 0
				' if it was always covered.
				If Lenght(i) > tMaxCoverage(i) Then tMaxCoverage(i) = Lenght(i)
				If tCumul(i) = 0 Then
					tCumul(i) = Lenght(i)
					tCumulCarre(i) = Lenght(i) * Lenght(i)
				End If
				.PercentCoverage = CSng((SimpleCovTemp(i) / (numSamples) * 100))	'PERCENT
				If CumulNumberInnterval(i) > 0 Then
					' Mean gap is the closed-gap total over their count in minutes, e.g. gaps of
					' 2, 4 and 6 samples give 12/3 × 10 = 40 minutes.
					.MeanCoverageGap = CSng(((tCumul(i) / (CumulNumberInnterval(i))) * (dblJDStep * 1440)))	'MINUTES
				Else
					.MeanCoverageGap = CSng((tCumul(i) * (dblJDStep * 1440)))	'there were no coverage
				End If
				.MaxGapLength = CSng((tMaxCoverage(i) * (dblJDStep * 1440)))	'MINUTES
				' TimeAverageGap divides the summed squared gaps by the sample count, so long gaps
				' weigh more; MeanResponseTime averages the open-gap length over all samples.
				.TimeAverageGap = CSng((tCumulCarre(i) / numSamples * (dblJDStep * 1440)))	'MINUTES
				.MeanResponseTime = CSng((vtCumul(i) / (numSamples)) * (dblJDStep * 1440))	'MINUTES
			End With
		Next i

	End Sub

	''' <summary>
	''' Uses only grid points strictly inside the box, so points on its edges are left out even
	''' though CreateGrid keeps them. Minima start at 1e10, while the maxima and mean sums start
	''' from whatever coverGlobalstat holds on entry.
	''' </summary>
	Public Sub globalCoverageStat(ByRef UpLeft As basDeclaration.tLonLat, ByRef DownRight As basDeclaration.tLonLat, ByRef Grid() As basDeclaration.tLonLat, ByRef numberGridPoints As Short, ByRef coverGridstat() As basDeclaration.tCoverageGridStatistics, ByRef coverGlobalstat As basDeclaration.tCoverageGlobalStatistics)
		Dim Compteur As Double
		Dim latCorrection As Double
		coverGlobalstat.minMaxGapLength = 10 ^ 10
		coverGlobalstat.minPercentCoverage = 10 ^ 10
		coverGlobalstat.minMeanCoverageGap = 10 ^ 10
		coverGlobalstat.minTimeAverageGap = 10 ^ 10
		coverGlobalstat.minMeanResponseTime = 10 ^ 10

		For i As Short = 0 To numberGridPoints - 1
			With coverGridstat(i)
				If (Grid(i).lon > UpLeft.lon And Grid(i).lon < DownRight.lon) And (Grid(i).lat < UpLeft.lat And Grid(i).lat > DownRight.lat) Then
					If .PercentCoverage > coverGlobalstat.maxPercentCoverage Then coverGlobalstat.maxPercentCoverage = .PercentCoverage
					If .MaxGapLength > coverGlobalstat.maxMaxGapLength Then coverGlobalstat.maxMaxGapLength = .MaxGapLength
					If .MeanCoverageGap > coverGlobalstat.maxMeanCoverageGap Then coverGlobalstat.maxMeanCoverageGap = .MeanCoverageGap
					If .TimeAverageGap > coverGlobalstat.maxTimeAverageGap Then coverGlobalstat.maxTimeAverageGap = .TimeAverageGap
					If .MeanResponseTime > coverGlobalstat.maxMeanResponseTime Then coverGlobalstat.maxMeanResponseTime = .MeanResponseTime

					If .PercentCoverage < coverGlobalstat.minPercentCoverage Then coverGlobalstat.minPercentCoverage = .PercentCoverage
					If .MaxGapLength < coverGlobalstat.minMaxGapLength Then coverGlobalstat.minMaxGapLength = .MaxGapLength
					If .MeanCoverageGap < coverGlobalstat.minMeanCoverageGap Then coverGlobalstat.minMeanCoverageGap = .MeanCoverageGap
					If .TimeAverageGap < coverGlobalstat.minTimeAverageGap Then coverGlobalstat.minTimeAverageGap = .TimeAverageGap
					If .MeanResponseTime < coverGlobalstat.minMeanResponseTime Then coverGlobalstat.minMeanResponseTime = .MeanResponseTime

					' Each point is weighted by cos(lat) to reflect the smaller area near the
					' poles; points at ±90° add almost nothing.
					latCorrection = Math.Cos(Grid(i).lat * 0.017453292519943278)

					coverGlobalstat.meanPercentCoverage = coverGlobalstat.meanPercentCoverage + .PercentCoverage * latCorrection
					coverGlobalstat.meanMaxGapLength = coverGlobalstat.meanMaxGapLength + .MaxGapLength * latCorrection
					coverGlobalstat.meanMeanCoverageGap = coverGlobalstat.meanMeanCoverageGap + .MeanCoverageGap * latCorrection
					coverGlobalstat.meanTimeAverageGap = coverGlobalstat.meanTimeAverageGap + .TimeAverageGap * latCorrection
					coverGlobalstat.meanMeanResponseTime = coverGlobalstat.meanMeanResponseTime + .MeanResponseTime * latCorrection
					Compteur = Compteur + latCorrection
				End If
			End With
		Next
		' Weighted sums are divided by the total weight; if no grid point lies inside the box,
		' Compteur is 0 and the means become NaN or infinite.
		coverGlobalstat.meanPercentCoverage = coverGlobalstat.meanPercentCoverage / Compteur
		coverGlobalstat.meanMaxGapLength = coverGlobalstat.meanMaxGapLength / Compteur
		coverGlobalstat.meanMeanCoverageGap = coverGlobalstat.meanMeanCoverageGap / Compteur
		coverGlobalstat.meanTimeAverageGap = coverGlobalstat.meanTimeAverageGap / Compteur
		coverGlobalstat.meanMeanResponseTime = coverGlobalstat.meanMeanResponseTime / Compteur
	End Sub
End Module
