' Builds satellite ephemeris output for the selected satellite (intSelectedSat) over a chosen
' period, either as a fixed-width text report in a new frmReport or as chart series in a new
' frmNewGraph. The period is held as two day-valued fields, dblReportStart and dblReportEnd; the
' Leave handlers fill them from the date/time boxes, and update_period fills the boxes from them.
' The sampling step dblTimeInterval is in days, taken from the minutes in cmbInterval divided by
' 1440. cmdReport_Click writes the header and then Update_Report appends one line per step, while
' cmdGraph_Click creates the series and then Update_Graph fills them. All of them read the shared
' NewOrbit, which Update_Orbit refreshes at each sample, and the global bInitialization flag,
' which stops the interval from being recomputed during setup and report runs.
Option Strict Off
Option Explicit On

Imports System.Math
Imports System.Windows.Forms.DataVisualization.Charting

Friend Class frmEphemeris
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Replaced by a new frmReport on each report click, and Update_Report appends its lines to
	''' this instance's txtReport, so it must be assigned before Update_Report runs.
	''' </summary>
	Dim Report As frmReport
	''' <summary>
	''' Replaced on each graph click; Update_Graph adds points to this instance's chrGraph by series
	''' name.
	''' </summary>
	Dim NewGraph As frmNewGraph 'local istance of Newgrap form
	
	''' <summary>
	''' Set once in Load from getsat(intSelectedSat) and used in every title.
	''' </summary>
	Private strSatName As String
	Private strTypeReport As String
	''' <summary>
	''' Day-valued start of the period; Load sets the end to this plus 1, which is one day, and the
	''' interval arithmetic assumes days throughout.
	''' </summary>
	Private dblReportStart As Double
	Private dblReportEnd As Double
	''' <summary>
	''' Step in days, from minutes / 1440: 10 minutes gives 10 / 1440 ≈ 0.006944 day.
	''' </summary>
	Private dblTimeInterval As Double

    Private Sub cmbInterval_SelectedIndexChanged(ByVal eventSender As System.Object, _
                                                 ByVal eventArgs As System.EventArgs) _
                                             Handles cmbInterval.SelectedIndexChanged

        ' While bInitialization is set (during Load and during a report run), changes to the combo
        ' box leave the step alone. Val reads the leading number of the text, so "15" gives 15 /
        ' 1440 ≈ 0.0104 day.
        If bInitialization = False Then
            dblTimeInterval = Val(cmbInterval.Text) / 1440
        End If
    End Sub
	
    Private Sub cmbInterval_Leave(ByVal eventSender As System.Object, _
                                  ByVal eventArgs As System.EventArgs) _
                              Handles cmbInterval.Leave

        ' Text that is not numeric is put back to the default of 10 minutes, and focus stays on
        ' the box until a number is entered.
        If Not IsNumeric(cmbInterval.Text) Then
            Err.Number = MsgBox("Please enter a number", MsgBoxStyle.Exclamation, "Error")
            cmbInterval.Text = "10"
            cmbInterval.Focus()
        End If
    End Sub
	
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, _
                                ByVal eventArgs As System.EventArgs) _
                            Handles cmdCancel.Click

        Call Me.Close()
        ' Lets pending window messages be handled right after the form closes.
        Call System.Windows.Forms.Application.DoEvents()
    End Sub
	
    ''' <summary>
    ''' Sets up the chart axes and series for the chosen report type, counts the samples, fills them
    ''' through Update_Graph and shows the graph. Values in km sit on the primary or secondary Y
    ''' axis, apart from the values in another unit, so that both scales stay readable.
    ''' </summary>
    Private Sub cmdGraph_Click(ByVal eventSender As System.Object, _
                               ByVal eventArgs As System.EventArgs) _
                           Handles cmdGraph.Click

        Dim Lastorbit As tOrbit

        Dim numberRows As Short
        Dim i As Integer


        ' firstly creates new instance of the newgraph form
        NewGraph = New frmNewGraph

        'Shows the Progress Bar
        ProgressBar1.Visible = True

        Lastorbit = Last_Orbit(intSelectedSat, dblReportStart)

        With NewGraph.chrGraph

            .ChartAreas("ChartArea1").AxisX.Enabled = DataVisualization.Charting.AxisEnabled.True
            .ChartAreas("ChartArea1").AxisY.TextOrientation = DataVisualization.Charting.TextOrientation.Horizontal
            .ChartAreas("ChartArea1").AxisY.Enabled = DataVisualization.Charting.AxisEnabled.True
            .ChartAreas("ChartArea1").AxisX2.Enabled = DataVisualization.Charting.AxisEnabled.False
            .ChartAreas("ChartArea1").AxisY2.Enabled = DataVisualization.Charting.AxisEnabled.True
            .ChartAreas("ChartArea1").AxisY2.TextOrientation = DataVisualization.Charting.TextOrientation.Horizontal


            ' Series are named "Serie1" to "SerieN", and Update_Graph addresses them by exactly
            ' these names, so the counts here (6, 5 and 3) must match what it fills. The eclipse
            ' option has no branch, so no series are made for it and strTypeReport keeps its
            ' earlier value.
            If optTypeReport_0.Checked Then
                strTypeReport = "Position Velocity Ephemeris"

                For i = 1 To 6
                    .Series.Add("Serie" & i)
                    .Series("Serie" & i).MarkerStyle = MarkerStyle.Circle
                    .Series("Serie" & i).ChartType = DataVisualization.Charting.SeriesChartType.Line
                    .Series("Serie" & i).BorderWidth = 2
                    .Series("Serie" & i).MarkerSize = 2

                Next i

                .Series("Serie1").LegendText = "x"
                .Series("Serie1").Color = Color.Red
                .Series("Serie2").LegendText = "y"
                .Series("Serie2").Color = Color.Green
                .Series("Serie3").LegendText = "z"
                .Series("Serie3").Color = Color.Blue
                .Series("Serie4").LegendText = "v_x"
                .Series("Serie4").Color = Color.Orange
                .Series("Serie5").LegendText = "v_y"
                .Series("Serie5").Color = Color.Fuchsia
                .Series("Serie6").LegendText = "v_z"
                .Series("Serie6").Color = Color.Cyan
                ' Velocities in km/s go on the secondary Y axis so they are not flattened against
                ' positions in km.
                .Series("Serie4").YAxisType = DataVisualization.Charting.AxisType.Secondary
                .Series("Serie5").YAxisType = DataVisualization.Charting.AxisType.Secondary
                .Series("Serie6").YAxisType = DataVisualization.Charting.AxisType.Secondary

                .ChartAreas("ChartArea1").AxisY.Title = "Distance [km]"
                .ChartAreas("ChartArea1").AxisY2.Title = "Velocity [km/s]"

            ElseIf optTypeReport_1.Checked Then
                strTypeReport = "Keplerian Ephemeris"

                For i = 1 To 5
                    .Series.Add("Serie" & i)
                    .Series("Serie" & i).MarkerStyle = MarkerStyle.Circle
                    .Series("Serie" & i).ChartType = DataVisualization.Charting.SeriesChartType.Line
                    .Series("Serie" & i).BorderWidth = 2
                    .Series("Serie" & i).MarkerSize = 2
                Next i

                .Series("Serie1").LegendText = "Semimajor axis"
                ' Semimajor axis in km is the only series on the secondary axis; the four angles
                ' share the primary axis in degrees.
                .Series("Serie1").YAxisType = DataVisualization.Charting.AxisType.Secondary
                .Series("Serie1").Color = Color.Red
                .Series("Serie2").LegendText = "Inclination"
                .Series("Serie2").Color = Color.Green
                .Series("Serie3").LegendText = "RAAN"
                .Series("Serie3").Color = Color.Blue
                .Series("Serie4").LegendText = "Arg. Perigee"
                .Series("Serie4").Color = Color.Orange
                .Series("Serie5").LegendText = "Mean anomaly"
                .Series("Serie5").Color = Color.Fuchsia

                .ChartAreas("ChartArea1").AxisY.Title = "Angle [deg]"
                .ChartAreas("ChartArea1").AxisY2.Title = "Distance [km]"

            ElseIf optTypeReport_2.Checked Then
                strTypeReport = "Longitude_Latitude_Altitude Ephemeris"

                For i = 1 To 3
                    .Series.Add("Serie" & i)
                    .Series("Serie" & i).MarkerStyle = MarkerStyle.Circle
                    .Series("Serie" & i).ChartType = DataVisualization.Charting.SeriesChartType.Line
                    .Series("Serie" & i).BorderWidth = 2
                    .Series("Serie" & i).MarkerSize = 2
                Next i

                .Series("Serie1").LegendText = "Longitude"
                .Series("Serie1").Color = Color.Red
                .Series("Serie2").LegendText = "Latitude"
                .Series("Serie2").Color = Color.Green
                .Series("Serie3").LegendText = "Altitude"
                .Series("Serie3").Color = Color.Blue
                ' Altitude in km goes on the secondary axis, apart from the two angles.
                .Series("Serie3").YAxisType = DataVisualization.Charting.AxisType.Secondary

                .ChartAreas("ChartArea1").AxisY.Title = "Angle [deg]"
                .ChartAreas("ChartArea1").AxisY2.Title = "Distance [km]"
            End If

            .Titles("Title1").Text = strTypeReport & " for " & strSatName & " satellite"

            .Titles("Note").Text = "Simulation from " & GetDate(dblReportStart) & _
                           "   to   " & GetDate(dblReportEnd) & Space(8) & strECI & _
                           " coord system"

            ' Counts both ends of the period. A one-day period at 10 minutes gives Int(1 /
            ' 0.006944) + 1 = 145 samples. numberRows is a Short, so the period can hold at most
            ' 32767 samples.
            numberRows = Int((dblReportEnd - dblReportStart) / dblTimeInterval) + 1
            ' Spaces the X-axis gridlines about 24 samples apart across the whole chart; with 145
            ' samples the interval is about 6.04.
            .ChartAreas("ChartArea1").AxisX.Interval = numberRows / 24

        End With
        ' Hands the step in days to the graph form.
        NewGraph.dblStep = dblTimeInterval

        NewGraph.Text = strSatName & " - " & strTypeReport

        ' With Option Strict Off the text is compared as a number. Intervals under 10 minutes give
        ' dense samples, so the X major grid and tick marks are turned off.
        If cmbInterval.Text < 10 Then
            NewGraph.chrGraph.ChartAreas("ChartArea1").AxisX.MajorGrid.Enabled = False
            NewGraph.chrGraph.ChartAreas("ChartArea1").AxisX.MajorTickMark.Enabled = False
        End If

        ' Must run after the series are created above and after NewGraph is assigned.
        Update_Graph(numberRows)

        'Hides the Progress Bar
        ProgressBar1.Visible = False

        Me.Text = "Ephemeris Tool"

        'shows the new graphic


        NewGraph.Show()

    End Sub
	
    ''' <summary>
    ''' Writes a title block and column headings for the chosen report type, then Update_Report
    ''' appends the data lines. The spacing in these headings is set to line up with the Space(n)
    ''' padding used for each row in Update_Report. bInitialization stays set for the whole run, so
    ''' the interval is not recomputed from the combo box meanwhile.
    ''' </summary>
    Private Sub cmdReport_Click(ByVal eventSender As System.Object, _
                                ByVal eventArgs As System.EventArgs) _
                            Handles cmdReport.Click


        bInitialization = True

        Report = New frmReport

        'Shows the Progress Bar
        ProgressBar1.Visible = True

        If optTypeReport_0.Checked Then
            strTypeReport = "Position Velocity Ephemeris"

            With Report.txtReport
                .Text = strTypeReport & " for " & strSatName & " satellite" & vbCrLf
                .Text = .Text & strECI & " coordinate system" & vbCrLf
                .Text = .Text & "From: " & GetDate(dblReportStart) & vbCrLf
                .Text = .Text & "To:   " & GetDate(dblReportEnd) & vbCrLf
                .Text = .Text & "Position: [km]     Velocity: [km/s]" & vbCrLf
                .Text = .Text _
                & "-----------------------------------------------------------------------------------------------------------" & _
                vbCrLf
                .Text = .Text & "Date" & Space(8) & "Time" & Space(10) & _
                        "x" & Space(12) & "y" & Space(12) & "z" & Space(11) & "R"
                .Text = .Text & Space(9) & "v_x" & Space(6) & "v_y" & Space(6) & _
                        "v_z" & Space(6) & "V" & vbCrLf
            End With

        ElseIf optTypeReport_1.Checked Then
            strTypeReport = "Keplerian Ephemeris"

            With Report.txtReport
                .Text = strTypeReport & " for " & strSatName & " satellite" & vbCrLf
                .Text = .Text & "From: " & GetDate(dblReportStart) & vbCrLf
                .Text = .Text & "To:   " & GetDate(dblReportEnd) & vbCrLf
                .Text = .Text _
                & "-------------------------------------------------------------------------------------------------" & _
                vbCrLf
                .Text = .Text & "   Date        Time" & vbTab & "  Smajor Axis" & " Eccentricity"
                .Text = .Text & " Inclination" & vbTab & " RAAN" & vbTab & "Arg Perigee   Mean Anomly" & vbCrLf
            End With

        ElseIf optTypeReport_2.Checked Then
            strTypeReport = "Long_Lat_Alt Ephemeris"

            With Report.txtReport
                .Text = strTypeReport & " for " & strSatName & " satellite" & vbCrLf
                .Text = .Text & "From: " & GetDate(dblReportStart) & vbCrLf
                .Text = .Text & "To:   " & GetDate(dblReportEnd) & vbCrLf
                .Text = .Text & "----------------------------------------------------------------------" & vbCrLf
                .Text = .Text & "   Date        Time" & Space(6) & _
                                "Longitude[deg]" & Space(3) & "Latitude[deg]" & Space(3) & "Altitude[km]" & vbCrLf
            End With

        ElseIf optTypeReport_3.Checked Then
            ' The eclipse report has no step interval in its header because Update_Report uses its
            ' own fixed step for this type.
            strTypeReport = "Eclipse times"
            With Report.txtReport
                .Text = strTypeReport & " for " & strSatName & " satellite" & vbCrLf
                .Text = .Text & "From: " & GetDate(dblReportStart) & vbCrLf
                .Text = .Text & "To:   " & GetDate(dblReportEnd) & vbCrLf
                .Text = .Text & "----------------------------------------------------------------------" & vbCrLf
                .Text = .Text & Space(4) & "Eclipse Start" & Space(17) & "Eclipse End" & Space(8) & _
                                "Eclise Duration[min]" & vbCrLf
            End With
        End If

        Report.Text = strSatName & " - " & strTypeReport

        ' Made read-only only after the header is built; Update_Report still appends to it through
        ' code.
        Report.txtReport.ReadOnly = True

        Update_Report()

        'Hides the Progress Bar
        ProgressBar1.Visible = False

        Me.Text = "Ephemeris Tool"

        ' Cleared before Show so that the interval combo box works again.
        bInitialization = False

        Report.Show()
    End Sub


	''' <summary>
	''' Seeds the form defaults: the first report type, a one-day period starting at
	''' dblSimulationStart, and a 10-minute step. bInitialization is held for the whole setup, so
	''' the control changes made here do not recompute the step.
	''' </summary>
	Private Sub frmEphemeris_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		
		bInitialization = True
		optTypeReport_0.Checked = True
		
		dblReportStart = dblSimulationStart
		dblReportEnd = dblSimulationStart + 1
		
		cmbInterval.Text = CStr(10)
		' Set directly because the combo box handler is suppressed while bInitialization is set.
		dblTimeInterval = 10 / 1440
		
		strSatName = getsat(intSelectedSat).SatName
		
		' Writes the default period into the four date/time boxes and the two period fields.
		Call update_period(dblSimulationStart, dblSimulationStart + 1)
		
		Me.Text = "Ephemeris tool for " & strSatName & " satellite"
		
		bInitialization = False
		
	End Sub
	
	''' <summary>
	''' Steps time from dblReportStart by dblTimeInterval and, at each step, refreshes NewOrbit and
	''' appends one line for the chosen type. For the eclipse type it appends one line per shadow
	''' pass instead, then a summary of the longest pass. Do…Loop While runs the body at least once,
	''' even if the end is before the start. Times are built by repeated addition, so whether a
	''' sample falls exactly on dblReportEnd depends on rounding.
	''' </summary>
	Private Sub Update_Report()
		
		Dim Lastorbit As tOrbit
		
		Dim strOrbPropagator As String
        Dim dblTime As Double
		Dim dblPeriod As Double
		Dim dblMaxEclipse As Double
		Dim dblStartEclipse As Double
		Dim dblEclipse As Double
		Dim Pos As CVector
		Dim Vel As CVector
		Dim blnEclipse As Boolean
		Dim dblSun As CVector
		Dim Lonlat As tLonLat
		Dim Display As Short
		
		
		dblSun = New CVector
		dblTime = dblReportStart
		
		' Saved so that the user's interval comes back after the eclipse run changes it.
		Dim dblChosenInterval As Double = dblTimeInterval
		If optTypeReport_3.Checked Then
			' Eclipse reports always step 1/8640 day, which is 10 seconds, whatever interval is
			' chosen, which is given back after the run. This keeps the midpoint estimate of
			' entry and exit within 5 seconds.
			dblTimeInterval = 1 / 8640
		End If
		
		strOrbPropagator = getsat(intSelectedSat).satPropagator
		
		'The main loop for calculating the report
		Do
			
			' Update_Orbit fills the shared NewOrbit for dblTime. The Keplerian and eclipse
			' branches read NewOrbit, while the position and geodetic branches ask the satellite
			' object directly.
			Lastorbit = Last_Orbit(intSelectedSat, dblTime)
			
			Call Update_Orbit(strOrbPropagator, dblTime, Lastorbit, NewOrbit)
			
			If optTypeReport_0.Checked Then
				Pos = getsat(intSelectedSat).getPos(dblTime)
				Vel = getsat(intSelectedSat).getVel(dblTime)
				With Report.txtReport
					.Text = .Text & GetDate(dblTime) & vbTab
					' Space(n - position of ".") pads each field so that its decimal point lands
					' at character n. For example, 1234.567 has "." at 5, so Space(2) is added.
					' The integer part, sign included, must be shorter than n characters, or the
					' padding length would be negative.
					.Text = .Text & Space(7 - InStr(Format(Pos.X, "#0.000"), ".")) & Format(Pos.X, "#0.000")
					.Text = .Text & Space(10 - InStr(Format(Pos.Y, "#0.000"), ".")) & Format(Pos.Y, "#0.000")
					.Text = .Text & Space(10 - InStr(Format(Pos.Z, "#0.000"), ".")) & Format(Pos.Z, "#0.000")
					' R is the magnitude of the position vector, √(x²+y²+z²).
					.Text = .Text & Space(9 - InStr(Format(Sqrt(Pos.X ^ 2 + Pos.Y ^ 2 + Pos.Z ^ 2), "#0.000"), ".")) & Format(Sqrt(Pos.X ^ 2 + Pos.Y ^ 2 + Pos.Z ^ 2), "#0.000")
					.Text = .Text & Space(6 - InStr(Format(Vel.X, "#0.000"), ".")) & Format(Vel.X, "#0.000")
					.Text = .Text & Space(6 - InStr(Format(Vel.Y, "#0.000"), ".")) & Format(Vel.Y, "#0.000")
					.Text = .Text & Space(6 - InStr(Format(Vel.Z, "#0.000"), ".")) & Format(Vel.Z, "#0.000")
					' V is the magnitude of the velocity, padded to a narrower field than R.
					.Text = .Text & Space(5 - InStr(Format(Sqrt(Vel.X ^ 2 + Vel.Y ^ 2 + Vel.Z ^ 2), "#0.000"), ".")) & Format(Sqrt(Vel.X ^ 2 + Vel.Y ^ 2 + Vel.Z ^ 2), "#0.000") & vbCrLf
				End With
			ElseIf optTypeReport_1.Checked Then 
				With Report.txtReport
					.Text = .Text & GetDate(dblTime) & vbTab
					.Text = .Text & Space(8 - InStr(Format(NewOrbit.SemiMajor_Axis, "#0.000"), ".")) & Format(NewOrbit.SemiMajor_Axis, "#0.000")
					' Eccentricity is printed with five decimals, unlike the other elements, which
					' use three.
					.Text = .Text & Space(8 - InStr(Format(NewOrbit.Eccentricity, "#0.00000"), ".")) & Format(NewOrbit.Eccentricity, "#0.00000")
					.Text = .Text & Space(8 - InStr(Format(NewOrbit.Inclination, "#0.000"), ".")) & Format(NewOrbit.Inclination, "#0.000")
					.Text = .Text & Space(9 - InStr(Format(NewOrbit.RAAN, "#0.000"), ".")) & Format(NewOrbit.RAAN, "#0.000")
					.Text = .Text & Space(7 - InStr(Format(NewOrbit.Argument_Perigee, "#0.000"), ".")) & Format(NewOrbit.Argument_Perigee, "#0.000")
					.Text = .Text & Space(10 - InStr(Format(NewOrbit.Mean_Anomaly, "#0.000"), ".")) & Format(NewOrbit.Mean_Anomaly, "#0.000") & vbCrLf
				End With
			ElseIf optTypeReport_2.Checked Then 
				Lonlat = getsat(intSelectedSat).getGeodeticPos(dblTime)
				With Report.txtReport
					.Text = .Text & GetDate(dblTime)
					.Text = .Text & Space(11 - InStr(Format(Lonlat.lon, "#0.000"), ".")) & Format(Lonlat.lon, "#0.000")
					.Text = .Text & Space(13 - InStr(Format(Lonlat.lat, "#0.000"), ".")) & Format(Lonlat.lat, "#0.000")
					.Text = .Text & Space(13 - InStr(Format(Lonlat.alt, "#0.000"), ".")) & Format(Lonlat.alt, "#0.000") & vbCrLf
				End With
			Else
				' Position comes from NewOrbit and is tested against the Sun vector at the same
				' time. blnEclipse holds the state at the previous sample, so only transitions
				' into or out of shadow write text.
				If optTypeReport_3.Checked Then
					Pos = New CVector
					Vel = New CVector
					Kepler_to_PosVel(NewOrbit, Pos, Vel)
					Update_Sun(dblTime, dblSun)
					'In the eclipse
					If Eclipse(Pos, dblSun) Then
						If Not (blnEclipse) Then
							With Report.txtReport
								' An entry found after the first sample is placed at the midpoint
								' between the two samples: with a 10-second step, shadow first
								' seen at t is logged at t − 5 s. If the satellite is already in
								' shadow at the start, the start time itself is used.
								If Not dblTime = dblReportStart Then
									dblStartEclipse = dblTime - dblTimeInterval / 2
									.Text = .Text & GetDate(dblTime - dblTimeInterval / 2) & Space(8)
								Else
									dblStartEclipse = dblTime
									.Text = .Text & GetDate(dblTime) & Space(8)
								End If
							End With
						End If
						blnEclipse = True
						'In Sunlight
					Else
						If blnEclipse Then
							If Not dblTime = dblReportEnd Then
								' The exit time uses the same midpoint rule. The duration runs
								' from the logged entry time to that midpoint, in days.
								dblEclipse = dblTime - dblTimeInterval / 2 - dblStartEclipse
							Else
								dblEclipse = dblTime - dblStartEclipse
							End If
							' Keeps the longest shadow pass, for the summary after the loop.
							If dblEclipse > dblMaxEclipse Then
								dblMaxEclipse = dblEclipse
								dblPeriod = get_period(NewOrbit)
							End If
							With Report.txtReport
								If Not dblTime = dblReportEnd Then
									.Text = .Text & GetDate(dblTime - dblTimeInterval / 2)
								Else
									.Text = .Text & GetDate(dblTime)
								End If
								' Days × 1440 gives minutes: a pass of 0.025 day prints as 36.0.
								.Text = .Text & Space(10) & Format(dblEclipse * 1440, "#0.0") & vbCrLf
							End With
						End If
						' A pass still in shadow when the loop ends keeps its start time printed,
						' with no end or duration.
						blnEclipse = False
					End If
				End If
			End If
			
			'Updates the progress bar
			dblTime = dblTime + dblTimeInterval
			' The percentage is shown only when it is a multiple of 5, which limits redraws.
			' DoEvents keeps the form responsive during long runs.
			Display = progress(dblTime - dblReportStart, dblReportEnd - dblReportStart)
			If Display Mod 5 = 0 Then
				Me.Text = "Ephemeris Tool: Creating report... " & Display & "% done"
				ProgressBar1.Value = Display
				Call System.Windows.Forms.Application.DoEvents()
			End If
			
		Loop While dblTime <= dblReportEnd
		' Restores the user's step, which the eclipse type replaced.
		dblTimeInterval = dblChosenInterval
		
		'Calculate the max percentage of eclipse time in the orbit period
		If optTypeReport_3.Checked Then
			' The longest pass is set against the period of the orbit at the last sample. For
			' example, 36 minutes with a dblPeriod of 96 prints 37.50%.
			dblPeriod = get_period(NewOrbit)
			With Report.txtReport
				.Text = .Text & vbCrLf
				.Text = .Text & "Maximum Eclipse Duration = " & Format(dblMaxEclipse * 1440, "#0.0") & " min" & _
				"    (" & Format((dblMaxEclipse * 1440 * 100) / dblPeriod, "#0.00") & "% of the orbit period)" & vbCrLf
			End With
		End If
		
	End Sub
	
    ''' <summary>
    ''' Only when both the date box and the time box parse is the combined value converted into
    ''' dblReportStart and the date text rewritten in normal form. Otherwise the box gets a default
    ''' date and focus back, and dblReportStart keeps its previous value. And is not
    ''' short-circuiting, so both checks always run.
    ''' </summary>
    Private Sub txtStartDate_Leave(ByVal eventSender As System.Object, _
                                   ByVal eventArgs As System.EventArgs) _
                               Handles txtStartDate.Leave

        Dim tCurrent_Date As tUniversalTime
        Dim dtCurrent_Date As Date
        Dim dtCurrent_Time As Date

        If IsDate(txtStartDate.Text) And isTime((txtStartTime.Text)) Then
            dtCurrent_Date = txtStartDate.Text
            ' Only the time-of-day part of the time box is used; the calendar day comes from the
            ' date box.
            dtCurrent_Time = TimeValue(txtStartTime.Text)
            tCurrent_Date.wYear = Year(dtCurrent_Date)
            tCurrent_Date.wMonth = Month(dtCurrent_Date)
            tCurrent_Date.wDay = DateAndTime.Day(dtCurrent_Date)
            tCurrent_Date.wHour = Hour(dtCurrent_Time)
            tCurrent_Date.wMinute = Minute(dtCurrent_Time)
            tCurrent_Date.wSecond = Second(dtCurrent_Time)
            dblReportStart = Convert_Gregorian_CNESJulian(tCurrent_Date)
            txtStartDate.Text = dtCurrent_Date
        Else
            txtStartDate.Text = "11-05-2006"
            txtStartDate.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Same conversion, started from the time box. If the date box does not parse, it returns
    ''' without changing dblReportStart or the time box.
    ''' </summary>
    Private Sub txtStartTime_Leave(ByVal eventSender As System.Object, _
                                   ByVal eventArgs As System.EventArgs) _
                               Handles txtStartTime.Leave

        Dim tCurrent_Date As tUniversalTime
        Dim dtCurrent_Date As Date
        Dim dtCurrent_Time As Date

        If isTime(txtStartTime.Text) Then
            If Not IsDate(txtStartDate.Text) Then Exit Sub
            dtCurrent_Date = txtStartDate.Text
            dtCurrent_Time = TimeValue(txtStartTime.Text)
            tCurrent_Date.wYear = Year(dtCurrent_Date)
            tCurrent_Date.wMonth = Month(dtCurrent_Date)
            tCurrent_Date.wDay = DateAndTime.Day(dtCurrent_Date)
            tCurrent_Date.wHour = Hour(dtCurrent_Time)
            tCurrent_Date.wMinute = Minute(dtCurrent_Time)
            tCurrent_Date.wSecond = Second(dtCurrent_Time)
            dblReportStart = Convert_Gregorian_CNESJulian(tCurrent_Date)
            txtStartTime.Text = dtCurrent_Time
        Else
            txtStartTime.Text = "00:00:00"
            txtStartTime.Focus()
        End If
    End Sub
	
    ''' <summary>
    ''' Mirror of txtStartDate_Leave for the end of the period, writing dblReportEnd.
    ''' </summary>
    Private Sub txtEndDate_Leave(ByVal eventSender As System.Object, _
                                 ByVal eventArgs As System.EventArgs) _
                             Handles txtEndDate.Leave

        Dim tCurrent_Date As tUniversalTime
        Dim dtCurrent_Date As Date
        Dim dtCurrent_Time As Date

        If IsDate(txtEndDate.Text) And isTime((txtEndTime.Text)) Then
            dtCurrent_Date = txtEndDate.Text
            dtCurrent_Time = TimeValue(txtEndTime.Text)
            tCurrent_Date.wYear = Year(dtCurrent_Date)
            tCurrent_Date.wMonth = Month(dtCurrent_Date)
            tCurrent_Date.wDay = DateAndTime.Day(dtCurrent_Date)
            tCurrent_Date.wHour = Hour(dtCurrent_Time)
            tCurrent_Date.wMinute = Minute(dtCurrent_Time)
            tCurrent_Date.wSecond = Second(dtCurrent_Time)
            dblReportEnd = Convert_Gregorian_CNESJulian(tCurrent_Date)
            txtEndDate.Text = dtCurrent_Date
        Else
            txtEndDate.Text = "12-05-2006"
            txtEndDate.Focus()
        End If
    End Sub
	
    ''' <summary>
    ''' Mirror of txtStartTime_Leave for the end of the period; an unparsable end date leaves
    ''' dblReportEnd unchanged.
    ''' </summary>
    Private Sub txtEndTime_Leave(ByVal eventSender As System.Object, _
                                 ByVal eventArgs As System.EventArgs) _
                              Handles txtEndTime.Leave

        Dim tCurrent_Date As tUniversalTime
        Dim dtCurrent_Date As Date
        Dim dtCurrent_Time As Date

        If isTime(txtEndTime.Text) Then
            If Not IsDate(txtEndDate.Text) Then Exit Sub
            dtCurrent_Date = txtEndDate.Text
            dtCurrent_Time = TimeValue(txtEndTime.Text)
            tCurrent_Date.wYear = Year(dtCurrent_Date)
            tCurrent_Date.wMonth = Month(dtCurrent_Date)
            tCurrent_Date.wDay = DateAndTime.Day(dtCurrent_Date)
            tCurrent_Date.wHour = Hour(dtCurrent_Time)
            tCurrent_Date.wMinute = Minute(dtCurrent_Time)
            tCurrent_Date.wSecond = Second(dtCurrent_Time)
            dblReportEnd = Convert_Gregorian_CNESJulian(tCurrent_Date)
            txtEndTime.Text = dtCurrent_Time
        Else
            txtEndTime.Text = "00:00:00"
            txtEndTime.Focus()
        End If
    End Sub
	
    ''' <summary>
    ''' The reverse of the Leave handlers: each day value is turned into Gregorian fields, rebuilt
    ''' as Date values for the text boxes, and stored in the period fields. The ByRef arguments are
    ''' read but not changed.
    ''' </summary>
    Private Sub update_period(ByRef startperiod As Double, ByRef endperiod As Double)

        ' Subroutine for filling the textboxes with the correct values
        ' Input:
        ' startperiod
        ' endperiod

        Dim tCurrent_Date As tUniversalTime
        Dim dtCurrent_Date As Date
        Dim dtCurrent_Time As Date

        Call Convert_CNESJulian_Gregorian(startperiod, tCurrent_Date)
        dtCurrent_Date = DateSerial(tCurrent_Date.wYear, tCurrent_Date.wMonth, _
                                    tCurrent_Date.wDay)
        txtStartDate.Text = dtCurrent_Date
        dtCurrent_Time = TimeSerial(tCurrent_Date.wHour, tCurrent_Date.wMinute, _
                                    tCurrent_Date.wSecond)
        txtStartTime.Text = dtCurrent_Time
        dblReportStart = startperiod

        Call Convert_CNESJulian_Gregorian(endperiod, tCurrent_Date)
        dtCurrent_Date = DateSerial(tCurrent_Date.wYear, tCurrent_Date.wMonth, _
                                    tCurrent_Date.wDay)
        txtEndDate.Text = dtCurrent_Date
        dtCurrent_Time = TimeSerial(tCurrent_Date.wHour, tCurrent_Date.wMinute, _
                                    tCurrent_Date.wSecond)
        txtEndTime.Text = dtCurrent_Time
        dblReportEnd = endperiod
    End Sub
	
	''' <summary>
	''' Fills the series made by cmdGraph_Click with numberRows samples. X values are sample indices
	''' 1…numberRows, not times; CreateAxesLabels then receives the period so that the axis can show
	''' dates.
	''' </summary>
	Private Sub Update_Graph(ByRef numberRows As Short)
		
		
		Dim Lastorbit As tOrbit
		Dim dblTime As Double
		Dim LonLat As tLonLat
		Dim strPropag As String
		Dim Pos As CVector
		Dim Vel As CVector
		Dim Display As Short
		Dim i As Short
		
		Pos = New CVector
		Vel = New CVector
		
		For i = 1 To numberRows
			
			' Each time is computed from the index rather than by adding the step again and again,
			' so the last sample is start + (numberRows − 1) × step, which never passes
			' dblReportEnd.
			dblTime = dblReportStart + (i - 1) * dblTimeInterval
			
			Lastorbit = Last_Orbit(intSelectedSat, dblTime)
			
			strPropag = getsat(intSelectedSat).satPropagator
			
			Call Update_Orbit(strPropag, dblTime, Lastorbit, NewOrbit)
			
			With NewGraph.chrGraph
				If optTypeReport_0.Checked Then
					' Position and velocity come from NewOrbit, whereas the text report asks the
					' satellite object through getPos/getVel.
					Call Kepler_to_PosVel(NewOrbit, Pos, Vel)
					.Series("Serie1").Points.AddXY(i, Pos.X)
					.Series("Serie2").Points.AddXY(i, Pos.Y)
					.Series("Serie3").Points.AddXY(i, Pos.Z)
					.Series("Serie4").Points.AddXY(i, Vel.X)
					.Series("Serie5").Points.AddXY(i, Vel.Y)
					.Series("Serie6").Points.AddXY(i, Vel.Z)
				ElseIf optTypeReport_1.Checked Then
					.Series("Serie1").Points.AddXY(i, NewOrbit.SemiMajor_Axis)
					.Series("Serie2").Points.AddXY(i, NewOrbit.Inclination)
					.Series("Serie3").Points.AddXY(i, NewOrbit.RAAN)
					.Series("Serie4").Points.AddXY(i, NewOrbit.Argument_Perigee)
					.Series("Serie5").Points.AddXY(i, NewOrbit.Mean_Anomaly)
					
				ElseIf optTypeReport_2.Checked Then
					Call Kepler_to_PosVel(NewOrbit, Pos, Vel)
					' Longitude, latitude and altitude are derived from the position just
					' computed, using the sample time.
					gamma50_geodetic(dblTime, Pos, LonLat)
					.Series("Serie1").Points.AddXY(i, LonLat.lon)
					.Series("Serie2").Points.AddXY(i, LonLat.lat)
					.Series("Serie3").Points.AddXY(i, LonLat.alt)
				End If
			End With
			
			'Updates the progressbar
			Display = progress(CDbl(i), CDbl(numberRows))
			' Same multiple-of-5 throttle as in Update_Report.
			If Display Mod 5 = 0 Then
				Me.Text = "Ephemeris Tool: Creating graph... " & Display & "%done"
				ProgressBar1.Value = Display
				Call System.Windows.Forms.Application.DoEvents()
			End If
			
		Next i
		'Defines the axes labels
		With NewGraph
			' Runs once, after all points are added, so that the labels cover the full period.
			.CreateAxesLabels(dblReportStart, dblReportEnd, .chrGraph)
		End With
		
	End Sub
	
End Class
