Option Strict Off
Option Explicit On

''' <summary>
''' Coverage analysis of one satellite or of a whole constellation over a lon/lat box: builds the
''' grid, runs basCoverage.Coverage over the period, shows the global statistics and draws the
''' chosen statistic into displaycover for frmDisplayCoverage.
''' </summary>
Friend Class frmCoverage
	Inherits System.Windows.Forms.Form

	' ---------------------------------------------------------------------------------------------
	' Notes:            Unit: Angle                  [deg]
	'                         Time                   [jours juliens modifies CNES]
	'                         Date                   [jj-mm-aaaa]
	' ---------------------------------------------------------------------------------------------

	''' <summary>
	''' True while Coverage runs; frmDisplayCoverage refuses to close meanwhile.
	''' </summary>
	Public isComputing As Boolean
	''' <summary>
	''' Result of the last computation: Grid(0 .. numberGridPoints - 1) and its statistics.
	''' </summary>
	Public Grid() As tLonLat
	Public numberGridPoints As Short
	Public coverGridstat() As tCoverageGridStatistics
	Public coverGlobalstat As tCoverageGlobalStatistics

	Private blnCons As Boolean
	' Index = statistic chosen by optStat_0 .. optStat_4
	Private strStatNames() As String = {"Percent coverage", "Maximum gap", "Mean coverage gap", "Time average gap", "Mean response time"}
	Private strStatUnits() As String = {"%", "min", "min", "min", "min"}

	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		Me.Close()
		Application.DoEvents()
	End Sub

	Private Sub frmCoverage_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim intSat As Short
		Dim intCons As Short

		bInitialization = True

		' The default period is one day from the simulation start.
		Call update_period(dblSimulationStart, dblSimulationStart + 1)

		' lstSat and lstConst positions match SATELLITES and CONSTELLATIONS indices.
		If Not SATELLITES(0) Is Nothing Then
			For intSat = 0 To UBound(SATELLITES)
				lstSat.Items.Add(SATELLITES(intSat).SatName)
				If SATELLITES(intSat).satid = intSelectedSat Then lstSat.SelectedIndex = intSat
			Next
		End If
		If Not CONSTELLATIONS(0) Is Nothing Then
			For intCons = 0 To UBound(CONSTELLATIONS)
				lstConst.Items.Add(CONSTELLATIONS(intCons).ConName)
			Next
		End If

		' The number of satellites in view only counts for a constellation.
		blnCons = False
		txtNbSats.Enabled = False

		bInitialization = False
	End Sub

	Private Sub lstConst_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstConst.SelectedIndexChanged
		If Not bInitialization And lstConst.SelectedIndex <> -1 Then
			If lstSat.SelectedIndex <> -1 Then lstSat.SetSelected(lstSat.SelectedIndex, False)
			blnCons = True
			txtNbSats.Enabled = True
		End If
	End Sub

	Private Sub lstSat_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstSat.SelectedIndexChanged
		If Not bInitialization And lstSat.SelectedIndex <> -1 Then
			If lstConst.SelectedIndex <> -1 Then lstConst.SetSelected(lstConst.SelectedIndex, False)
			blnCons = False
			txtNbSats.Enabled = False
		End If
	End Sub

	Private Sub cmdCompute_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCompute.Click
		Dim LeftUp As tLonLat
		Dim RightDown As tLonLat
		Dim GridResolution As Short
		Dim numberSatsNeeded As Short
		Dim minElevation As Double
		Dim intIDSat As Short
		Dim intIDCons As Short
		Dim StartTime As Double
		Dim EndTime As Double
		Dim maxPoints As Double
		Dim strName As String = ""

		' intIDSat = -1 tells Coverage to use every satellite of intIDCons.
		intIDSat = -1
		intIDCons = -1
		If blnCons Then
			If lstConst.SelectedIndex <> -1 Then
				intIDCons = CONSTELLATIONS(lstConst.SelectedIndex).conID
				strName = CONSTELLATIONS(lstConst.SelectedIndex).ConName
			End If
		ElseIf lstSat.SelectedIndex <> -1 Then
			intIDSat = SATELLITES(lstSat.SelectedIndex).satid
			strName = SATELLITES(lstSat.SelectedIndex).SatName
		End If
		If intIDSat = -1 And intIDCons = -1 Then
			MessageBox.Show("Please, select a satellite or a constellation first.", "Nothing selected !", MessageBoxButtons.OK, MessageBoxIcon.Error)
			Exit Sub
		End If

		numberSatsNeeded = Val(txtNbSats.Text)
		minElevation = Val(txtMinElev.Text)
		GridResolution = Val(txtResolution.Text)
		LeftUp.lon = Val(txtLonMin.Text)
		LeftUp.lat = Val(txtLatMax.Text)
		RightDown.lon = Val(txtLonMax.Text)
		RightDown.lat = Val(txtLatMin.Text)
		' CreateGrid needs a positive resolution and west before east.
		If GridResolution < 1 Or LeftUp.lon >= RightDown.lon Or RightDown.lat >= LeftUp.lat Then
			MessageBox.Show("The area must go from west to east and from south to north, with a resolution of at least 1 degree.", "Error...", MessageBoxButtons.OK, MessageBoxIcon.Error)
			Exit Sub
		End If
		' At most this many grid points fall in the box. CreateGrid counts them in a Short.
		maxPoints = (Int((LeftUp.lat - RightDown.lat) / GridResolution) + 1) * (Int((RightDown.lon - LeftUp.lon) / GridResolution) + 1)
		If maxPoints > 32767 Then
			MessageBox.Show("Too many grid points: please choose a smaller area or a coarser resolution.", "Error...", MessageBoxButtons.OK, MessageBoxIcon.Error)
			Exit Sub
		End If

		StartTime = GetPeriodTime(txtStartDate, txtStartTime)
		EndTime = GetPeriodTime(txtEndDate, txtEndTime)
		If EndTime <= StartTime Then
			MessageBox.Show("The end of the period must be after the start", "Error...", MessageBoxButtons.OK, MessageBoxIcon.Error)
			Exit Sub
		End If

		ReDim Grid(maxPoints - 1)
		Call CreateGrid(LeftUp, RightDown, Grid, GridResolution, numberGridPoints)
		ReDim coverGridstat(numberGridPoints - 1)

		cmdCompute.Enabled = False
		ProgressBar1.Value = 0
		lblProgress.Text = "Computing... 0% done"
		isComputing = True
		Call Coverage(StartTime, EndTime, minElevation, intIDSat, intIDCons, Grid, numberGridPoints, numberSatsNeeded, coverGridstat)
		isComputing = False
		cmdCompute.Enabled = True
		Me.Text = "Coverage Tool"
		lblProgress.Text = "Done"

		' globalCoverageStat adds onto coverGlobalstat, so it starts from zero.
		coverGlobalstat = New tCoverageGlobalStatistics
		Call globalCoverageStat(LeftUp, RightDown, Grid, numberGridPoints, coverGridstat, coverGlobalstat)

		Call DrawCoverage(LeftUp, RightDown, GridResolution)
		Call ShowGlobalStatistics()

		frmDisplayCoverage.Text = "Coverage of " & strName & " - " & strStatNames(SelectedStatistic())
		frmDisplayCoverage.rfshPic.Enabled = True
		frmDisplayCoverage.Show()
	End Sub

	''' <summary>
	''' Index of the statistic chosen with optStat_0 .. optStat_4.
	''' </summary>
	Private Function SelectedStatistic() As Short
		If optStat_1.Checked Then
			SelectedStatistic = 1
		ElseIf optStat_2.Checked Then
			SelectedStatistic = 2
		ElseIf optStat_3.Checked Then
			SelectedStatistic = 3
		ElseIf optStat_4.Checked Then
			SelectedStatistic = 4
		Else
			SelectedStatistic = 0
		End If
	End Function

	Private Function StatisticValue(ByRef stat As tCoverageGridStatistics, ByVal index As Short) As Single
		Select Case index
			Case 1
				StatisticValue = stat.MaxGapLength
			Case 2
				StatisticValue = stat.MeanCoverageGap
			Case 3
				StatisticValue = stat.TimeAverageGap
			Case 4
				StatisticValue = stat.MeanResponseTime
			Case Else
				StatisticValue = stat.PercentCoverage
		End Select
	End Function

	''' <summary>
	''' One rectangle per grid point, the box filling the picture: white for 0, blue for the largest
	''' value on the grid.
	''' </summary>
	Private Sub DrawCoverage(ByRef LeftUp As tLonLat, ByRef RightDown As tLonLat, ByVal GridResolution As Short)
		Dim i As Short
		Dim index As Short
		Dim scaleMax As Single
		Dim level As Double
		Dim scaleX, scaleY As Double
		Dim bmp As System.Drawing.Bitmap
		Dim g As System.Drawing.Graphics

		index = SelectedStatistic()
		For i = 0 To numberGridPoints - 1
			If StatisticValue(coverGridstat(i), index) > scaleMax Then scaleMax = StatisticValue(coverGridstat(i), index)
		Next

		bmp = New System.Drawing.Bitmap(frmDisplayCoverage.picDisplay.ClientSize.Width, frmDisplayCoverage.picDisplay.ClientSize.Height)
		g = System.Drawing.Graphics.FromImage(bmp)
		g.Clear(Color.White)
		' Each point stands for the cell of GridResolution degrees centred on it.
		scaleX = bmp.Width / (RightDown.lon - LeftUp.lon + GridResolution)
		scaleY = bmp.Height / (LeftUp.lat - RightDown.lat + GridResolution)
		For i = 0 To numberGridPoints - 1
			level = 0
			If scaleMax > 0 Then level = StatisticValue(coverGridstat(i), index) / scaleMax
			Using brush As New System.Drawing.SolidBrush(Color.FromArgb(CInt(255 * (1 - level)), CInt(255 * (1 - level)), 255))
				g.FillRectangle(brush, CSng((Grid(i).lon - LeftUp.lon) * scaleX), CSng((LeftUp.lat - Grid(i).lat) * scaleY), CSng(GridResolution * scaleX + 1), CSng(GridResolution * scaleY + 1))
			End Using
		Next
		g.DrawString(strStatNames(index) & ": white 0 to blue " & Format(scaleMax, "0.0") & " " & strStatUnits(index), Me.Font, Brushes.Black, 2, bmp.Height - 16)
		g.Dispose()

		displaycover = bmp
	End Sub

	Private Sub ShowGlobalStatistics()
		Dim strText As String

		strText = "Statistic                     Min        Mean       Max" & ControlChars.NewLine
		With coverGlobalstat
			strText = strText & StatisticLine(0, .minPercentCoverage, .meanPercentCoverage, .maxPercentCoverage)
			strText = strText & StatisticLine(1, .minMaxGapLength, .meanMaxGapLength, .maxMaxGapLength)
			strText = strText & StatisticLine(2, .minMeanCoverageGap, .meanMeanCoverageGap, .maxMeanCoverageGap)
			strText = strText & StatisticLine(3, .minTimeAverageGap, .meanTimeAverageGap, .maxTimeAverageGap)
			strText = strText & StatisticLine(4, .minMeanResponseTime, .meanMeanResponseTime, .maxMeanResponseTime)
		End With
		txtStats.Text = strText
	End Sub

	Private Function StatisticLine(ByVal index As Short, ByVal sngMin As Single, ByVal sngMean As Single, ByVal sngMax As Single) As String
		StatisticLine = (strStatNames(index) & " [" & strStatUnits(index) & "]").PadRight(26) & Format(sngMin, "0.00").PadLeft(10) & Format(sngMean, "0.00").PadLeft(11) & Format(sngMax, "0.00").PadLeft(11) & ControlChars.NewLine
	End Function

	''' <summary>
	''' Writes both ends of the period to the masked boxes as dd-mm-yyyy and hh:mm:ss.
	''' </summary>
	Private Sub update_period(ByRef startperiod As Double, ByRef endperiod As Double)
		Dim Period As tUniversalTime

		Call Convert_CNESJulian_Gregorian(startperiod, Period)
		txtStartDate.Text = Format(Period.wDay, "00") & "-" & Format(Period.wMonth, "00") & "-" & Format(Period.wYear, "0000")
		txtStartTime.Text = Format(Period.wHour, "00") & ":" & Format(Period.wMinute, "00") & ":" & Format(Period.wSecond, "00")

		Call Convert_CNESJulian_Gregorian(endperiod, Period)
		txtEndDate.Text = Format(Period.wDay, "00") & "-" & Format(Period.wMonth, "00") & "-" & Format(Period.wYear, "0000")
		txtEndTime.Text = Format(Period.wHour, "00") & ":" & Format(Period.wMinute, "00") & ":" & Format(Period.wSecond, "00")
	End Sub

	''' <summary>
	''' Reads a dd-mm-yyyy date box and a hh:mm:ss time box as a CNES Julian date.
	''' </summary>
	Private Function GetPeriodTime(ByVal txtDate As MaskedTextBox, ByVal txtTime As MaskedTextBox) As Double
		Dim dGreg As tUniversalTime

		dGreg.wDay = Val(Mid(txtDate.Text, 1, 2))
		dGreg.wMonth = Val(Mid(txtDate.Text, 4, 2))
		dGreg.wYear = Val(Mid(txtDate.Text, 7, 4))
		dGreg.wHour = Val(Mid(txtTime.Text, 1, 2))
		dGreg.wMinute = Val(Mid(txtTime.Text, 4, 2))
		dGreg.wSecond = Val(Mid(txtTime.Text, 7, 2))
		GetPeriodTime = Convert_Gregorian_CNESJulian(dGreg)
	End Function
End Class
