' Computes and shows when the selected ground station can see a chosen satellite, or each member
' of a chosen constellation, over a start/end period, either as a text report or as a chart. Load
' copies the station's position and visibility limits into fields and fills the target lists, and
' the date and time boxes keep dblReportStart and dblReportEnd current on each Leave. The Report
' and Graph buttons turn the selection into intIDSatCons and numberSats, prepare the output form,
' then call Update_Report or Update_Graph, which walk through the period pass by pass.
' Stop_Calcul, set by the Stop button, ends either walk between passes.
Option Strict Off
Option Explicit On
Imports System.Windows.Forms.DataVisualization.Charting

Friend Class frmAccessStation
	Inherits System.Windows.Forms.Form
	
	' ---------------------------------------------------------------------------------------------
	' File name:        FrmAccess.frm
	' File description: This form manage the station access analysis process
	' Notes:            Unit: Angle                  [deg]
	'                         Velocity               [km/s]
	'                         Time                   [jours juliens modifies CNES]
	'                         Date                   [jj/mm/aaaa]
	'                         Distance               [km]
	' ---------------------------------------------------------------------------------------------
	
	' Reference towards other forms in this project
	Private Report As frmReport
	''' <summary>
	''' Chart window created anew on each Graph click; Update_Graph fills the series that
	''' cmdGraph_Click adds to it and then shows it.
	''' </summary>
	Private NewGraph As frmNewGraph
	''' <summary>
	''' True when the last list the user touched was the constellation list; both button handlers
	''' branch on it to choose between one satellite and a whole constellation.
	''' </summary>
	Private blnCons As Boolean
	''' <summary>
	''' Count of leading entries of intIDSatCons that are analysed: 1 in single-satellite mode,
	''' otherwise filled by Get_ListSatCons. It also sets how many summary series exist and the
	''' summary chart's Y maximum.
	''' </summary>
	Private numberSats As Double ' [0]
	''' <summary>
	''' ID of the satellite found selected in lstSat; in single-satellite mode it is copied into
	''' intIDSatCons(0).
	''' </summary>
	Private intIDSat As Short
	Private intIDCons As Short
	''' <summary>
	''' Period bounds on the same day-count scale the conversion routines use; set by update_period
	''' on load and by the four Leave handlers, and read by both computations.
	''' </summary>
	Private dblReportStart As Double
	Private dblReportEnd As Double
	Private strStaName As String
	''' <summary>
	''' Taken from the first target's record only and passed to every orbit update and visibility
	''' search, so all members of a constellation are propagated with that one setting.
	''' </summary>
	Private strPropagator As String
	''' <summary>
	''' Satellite IDs to analyse, starting at index 0; the array has 201 slots (0 to 200) and only
	''' the first numberSats are read.
	''' </summary>
	Private intIDSatCons(200) As Short
	''' <summary>
	''' Station position copied once in Load from the station selected elsewhere; every Razel call
	''' and visibility search uses this copy.
	''' </summary>
	Private Station As tLonLat
	''' <summary>
	''' Visibility limits: a sample counts as visible only when elevation is strictly between
	''' minElevation and maxElevation and range is strictly below maxRange.
	''' </summary>
	Private minElevation, maxElevation, maxRange As Double
	''' <summary>
	''' Cleared when a run starts and set by the Stop button; the update loops test it once per
	''' pass, after Application.DoEvents has given the click a chance to be handled.
	''' </summary>
	Private Stop_Calcul As Boolean
	

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Checks the period, turns the selected satellite or constellation into intIDSatCons, then
    ''' sizes and styles a fresh chart for the chosen report type and lets Update_Graph fill it. The
    ''' X axis counts 10-second rows: a one-day period gives 1 × 86400 / 10 + 1 = 8641 rows, and an
    ''' interval of rows / 24 (about 360) puts roughly one grid line per hour of the period.
    ''' </summary>
    Private Sub cmdGraph_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdGraph.Click

        Dim i As Short
        Dim intRow As Integer
        Dim intNumInt As Integer
        Dim dblNumberRows As Double
        Dim intSat As Short
        Dim ConstToBeAnalyse As Short
        Dim strSatNames, strConsNames As String
        Dim strTitleGraph As String = ""
        strSatNames = ""
        strConsNames = ""

        ' A new chart form is created on every click, before validation, so series from an earlier
        ' run never mix into this one.
        NewGraph = New frmNewGraph
        ' Check that end date is superior to start date
        If Not CheckDate() Then
            MessageBox.Show("The end of the report must be after the start", "Error...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            ' Only report types 0, 2 and 4 can be graphed; with none of them checked the handler
            ' leaves here with a message before anything is computed.
            If optTypeReport_0.Checked Or optTypeReport_2.Checked Or optTypeReport_4.Checked Then
                Stop_Calcul = False
                ProgressBar1.Visible = True
                cmdStop.Visible = True
                If blnCons = False Then
                    ' List indexes match SATELLITES indexes because Load added the names in array
                    ' order; if several entries are selected, the last one found wins.
                    For intSat = 0 To UBound(SATELLITES)
                        If lstSat.GetSelected(intSat) Then
                            strSatNames = SATELLITES(intSat).SatName
                            intIDSat = SATELLITES(intSat).satid
                        End If
                    Next
                Else
                    ' Same index matching for constellations: lstConst was filled in
                    ' CONSTELLATIONS order, and the last selected entry wins.
                    For ConstToBeAnalyse = 0 To UBound(CONSTELLATIONS)
                        If lstConst.GetSelected(ConstToBeAnalyse) Then
                            strConsNames = CONSTELLATIONS(ConstToBeAnalyse).ConName
                            intIDCons = CONSTELLATIONS(ConstToBeAnalyse).conID
                        End If
                    Next
                End If
            Else
                MessageBox.Show("Please, select a type of report first.", "No type selected !", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            If blnCons = True Then
                ' In constellation mode the member IDs and their count come from Get_ListSatCons;
                ' in satellite mode a one-entry list is built so the later loops treat both cases
                ' alike.
                Call Get_ListSatCons(intIDCons, intIDSatCons, numberSats)
            Else
                numberSats = 1
                intIDSatCons(0) = intIDSat
            End If
            strPropagator = getsat(intIDSatCons(0)).satPropagator
            ' Rows are counted at a fixed 10-second spacing regardless of txtTimeStep, matching
            ' the 10-second sampling and the X mapping in Update_Graph.
            dblNumberRows = (dblReportEnd - dblReportStart) * 86400 / 10 + 1
            intNumInt = dblReportEnd - dblReportStart
            ' More than 300000 rows, about 34.7 days at 10 seconds per row, asks for confirmation;
            ' answering No leaves before any series is set up.
            If dblNumberRows > 300000 Then
                If MessageBox.Show("You have selected a long analysis, which may need much time to compute. Do you still want to continue ?", "Long analysis...", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
            End If

            With NewGraph.chrGraph
                ' Summary chart: one line per target, each drawn at its own height, with a Y range
                ' of 0 to numberSats + 1 leaving a free band above and below.
                If optTypeReport_0.Checked Then
                    strTitleGraph = "Access Summary Graph"
                    .ChartAreas("ChartArea1").AxisX.TitleFont = New System.Drawing.Font(NewGraph.chrGraph.ChartAreas("ChartArea1").AxisX.TitleFont, FontStyle.Bold)
                    .ChartAreas("ChartArea1").AxisX.Interval = dblNumberRows / 24
                    .ChartAreas("ChartArea1").AxisX2.Enabled = AxisEnabled.False
                    .ChartAreas("ChartArea1").AxisY.Minimum = 0
                    .ChartAreas("ChartArea1").AxisY.Maximum = numberSats + 1
                    For i = 1 To numberSats
                        .Series.Add("Serie" & i)
                        .Series("Serie" & i).ChartType = SeriesChartType.Line
                        .Series("Serie" & i).BorderWidth = 2
                        .Series("Serie" & i).LegendText = getsat(intIDSatCons(i - 1)).SatName
                        .Series("Serie" & i).MarkerStyle = MarkerStyle.Circle
                        ' Marker size 0 plus an empty-point style with no border or marker means
                        ' the gap points that Update_Graph flags as empty break the line instead
                        ' of drawing it down to zero.
                        .Series("Serie" & i).MarkerSize = 0
                        .Series("Serie" & i).EmptyPointStyle.BorderWidth = 0
                        .Series("Serie" & i).EmptyPointStyle.MarkerStyle = MarkerStyle.None
                    Next
                    ' Only the first series gets an explicit color; the others keep the chart's
                    ' default palette.
                    If numberSats > 0 Then .Series("Serie1").Color = Color.Red
                End If

                ' Detail chart for a single satellite: azimuth and elevation share the primary Y
                ' axis in degrees, and range uses the secondary axis in kilometres.
                If optTypeReport_2.Checked Then
                    strTitleGraph = "Azimuth_Elevation_Range Graph"
                    .Series.Add("Serie1")
                    .Series("Serie1").LegendText = "Azimuth"
                    .Series("Serie1").YAxisType = AxisType.Primary
                    .Series("Serie1").ChartType = SeriesChartType.Line
                    .Series("Serie1").Color = Color.Red
                    .Series("Serie1").BorderWidth = 2
                    .Series("Serie1").MarkerStyle = MarkerStyle.Circle
                    .Series("Serie1").MarkerSize = 2
                    .Series("Serie1").EmptyPointStyle.BorderWidth = 0
                    .Series("Serie1").EmptyPointStyle.MarkerStyle = MarkerStyle.None
                    .Series.Add("Serie2")
                    .Series("Serie2").LegendText = "Elevation"
                    .Series("Serie2").ChartType = SeriesChartType.Line
                    .Series("Serie2").Color = Color.Green
                    .Series("Serie2").YAxisType = AxisType.Primary
                    .Series("Serie2").BorderWidth = 2
                    .Series("Serie2").MarkerStyle = MarkerStyle.Circle
                    .Series("Serie2").MarkerSize = 2
                    .Series("Serie2").EmptyPointStyle.BorderWidth = 0
                    .Series("Serie2").EmptyPointStyle.MarkerStyle = MarkerStyle.None
                    .Series.Add("Serie3")
                    .Series("Serie3").LegendText = "Range"
                    .Series("Serie3").ChartType = SeriesChartType.Line
                    .Series("Serie3").Color = Color.Blue
                    .Series("Serie3").YAxisType = AxisType.Secondary
                    .Series("Serie3").BorderWidth = 2
                    .Series("Serie3").MarkerStyle = MarkerStyle.Circle
                    .Series("Serie3").MarkerSize = 2
                    .Series("Serie3").EmptyPointStyle.BorderWidth = 0
                    .Series("Serie3").EmptyPointStyle.MarkerStyle = MarkerStyle.None
                    'Set up the axis labeling
                    .ChartAreas("ChartArea1").AxisX.Interval = dblNumberRows / 24
                    .ChartAreas("ChartArea1").AxisY.Enabled = AxisEnabled.True
                    .ChartAreas("ChartArea1").AxisY.Title = "Angle [deg]"
                    .ChartAreas("ChartArea1").AxisY2.Enabled = AxisEnabled.True
                    .ChartAreas("ChartArea1").AxisY2.Title = "Distance [km]"
                    .ChartAreas("ChartArea1").AxisX2.Enabled = AxisEnabled.False
                End If

                ' Visible-count chart for a constellation: one series whose Y value at each row
                ' will be the number of members visible then.
                If optTypeReport_4.Checked Then
                    strTitleGraph = "Number of visible satellites"
                    .Series.Add("Serie1")
                    .Series("Serie1").LegendText = "Count of visible satellites"
                    .Series("Serie1").ChartType = SeriesChartType.Line
                    .Series("Serie1").MarkerStyle = MarkerStyle.Circle
                    .Series("Serie1").MarkerSize = 2
                    .Series("Serie1").BorderWidth = 2
                    .Series("Serie1").Color = Color.Red
                    'Set up the axis labeling
                    .ChartAreas("ChartArea1").AxisY.Enabled = AxisEnabled.True
                    .ChartAreas("ChartArea1").AxisY.Minimum = 0
                    .ChartAreas("ChartArea1").AxisY.Interval = 1
                    .ChartAreas("ChartArea1").AxisY.Title = "Count of satellites"
                    .ChartAreas("ChartArea1").AxisY2.Enabled = AxisEnabled.False
                    .ChartAreas("ChartArea1").AxisX.Enabled = AxisEnabled.True
                    .ChartAreas("ChartArea1").AxisX.Interval = dblNumberRows / 24
                    .ChartAreas("ChartArea1").AxisX2.Enabled = AxisEnabled.False
                    .Series("Serie1").EmptyPointStyle.BorderWidth = 0
                    .Series("Serie1").EmptyPointStyle.MarkerStyle = MarkerStyle.None
                    ' Pre-filling a zero at every X from 1 to the row count is required because
                    ' Update_Graph reaches these points by index (row − 1) and increments them
                    ' rather than adding new points.
                    For intRow = 1 To dblNumberRows
                        .Series("Serie1").Points.AddXY(intRow, 0)
                    Next
                End If

                If blnCons = False Then
                    ' Window caption and chart title name the single satellite or the
                    ' constellation depending on blnCons.
                    .Text = strStaName & " to " & strSatNames & " - " & strTitleGraph
                    .Titles("Title1").Text = strStaName & " station to " & strSatNames & " satellite - " & strTitleGraph
                Else
                    .Text = strStaName & " to " & strConsNames & " - " & strTitleGraph
                    .Titles("Title1").Text = strStaName & " station to " & strConsNames & " constellation - " & strTitleGraph
                End If
                ' Footnote shows the period bounds as formatted by GetDate.
                .Titles("Note").Text = "Simulation from " & GetDate(dblReportStart) & "   to   " & GetDate(dblReportEnd)
            End With

            ' txtTimeStep_Leave keeps this box numeric, which the CDbl here relies on; steps below
            ' 10 seconds turn the X major grid and tick marks off.
            If CDbl(txtTimeStep.Text) < 10 Then
                NewGraph.chrGraph.ChartAreas("ChartArea1").AxisX.MajorGrid.Enabled = False
                NewGraph.chrGraph.ChartAreas("ChartArea1").AxisX.MajorTickMark.Enabled = False
            End If

            ' Update_Graph both fills and shows the chart; the Stop button is hidden only after it
            ' returns, and the caption reset replaces the progress text it writes.
            Call Update_Graph(dblNumberRows)
            cmdStop.Visible = False
            Me.Text = "Access for " & strStaName & " station"

        End If
    End Sub

	''' <summary>
	''' Only raises the flag; the running loop notices it at its next per-pass check, so stopping is
	''' not immediate.
	''' </summary>
	Private Sub cmdStop_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdStop.Click
		Stop_Calcul = True
	End Sub
	
	''' <summary>
	''' Resets the cursor to the default whenever the mouse moves over the Stop button.
	''' </summary>
	Private Sub cmdStop_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles cmdStop.MouseMove
		Dim Button As Short = eventArgs.Button \ &H100000
		Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
		Dim X As Single = eventArgs.X
		Dim Y As Single = eventArgs.Y
		 Cursor.Current = Cursors.Default  'Change cursor to the Default Cursor
	End Sub
	
    ''' <summary>
    ''' Copies the selected station's data into fields, sets a default one-day period from the
    ''' simulation start, fills both lists and mirrors the main form's satellite selection.
    ''' bInitialization is raised for the whole routine so the list and option handlers skip their
    ''' logic for the events these assignments fire.
    ''' </summary>
    Private Sub frmAccessStation_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim intSat As Short
        Dim intCons As Short

        bInitialization = True

        ' Select the right station information
        Station.lon = getSta(intSelectedSta).staPos.lon
        Station.lat = getSta(intSelectedSta).staPos.lat
        Station.alt = getSta(intSelectedSta).staPos.alt
        strStaName = getSta(intSelectedSta).StaName
        minElevation = getSta(intSelectedSta).staMinElevation
        maxElevation = getSta(intSelectedSta).staMaxElevation
        maxRange = getSta(intSelectedSta).staMaxRange
        Me.Text = "Access for " & strStaName & " station"

        Call update_period(dblSimulationStart, dblSimulationStart + 1)

        For intSat = 0 To UBound(SATELLITES)
            lstSat.Items.Add(SATELLITES(intSat).SatName)
            ' Relies on frmMain.lstSat listing SATELLITES in the same order, so the same index
            ' names the same satellite in both lists.
            If frmMain.lstSat.GetSelected(intSat) Then
                lstSat.SetSelected(intSat, True)
                lstSat.SelectedIndex = intSat
            End If
        Next
        ' An empty first slot is taken to mean no constellations are defined, and the list is left
        ' empty.
        If Not CONSTELLATIONS(0) Is Nothing Then
            For intCons = 0 To UBound(CONSTELLATIONS)
                lstConst.Items.Add(CONSTELLATIONS(intCons).ConName)
            Next
        End If

        ' The summary type is the default and uses no sampling step, so the step box starts
        ' disabled.
        txtTimeStep.Enabled = False
        optTypeReport_0.Checked = True

        bInitialization = False

    End Sub


    ''' <summary>
    ''' Converts both period ends to calendar parts, writes them into the four date and time boxes
    ''' and stores the raw values in dblReportStart and dblReportEnd, so the fields and boxes start
    ''' out in agreement.
    ''' </summary>
    Private Sub update_period(ByRef startperiod As Double, ByRef endperiod As Double)

        ' transmits the simulation period to masked text boxes
        ' ----------------------------------------------------------------------------

        Dim dDate As Date, dHours As Date
        Dim Period As tUniversalTime

        ' Period receives year through second, which DateSerial and TimeSerial rebuild into Date
        ' values for the boxes.
        Call Convert_CNESJulian_Gregorian(startperiod, Period)

        dDate = DateSerial(Period.wYear, Period.wMonth, Period.wDay)
        txtStartDate.Text = dDate

        dHours = TimeSerial(Period.wHour, Period.wMinute, Period.wSecond)
        txtStartTime.Text = dHours
        dblReportStart = startperiod

        Call Convert_CNESJulian_Gregorian(endperiod, Period)
        dDate = DateSerial(Period.wYear, Period.wMonth, Period.wDay)
        txtEndDate.Text = dDate
        dHours = TimeSerial(Period.wHour, Period.wMinute, Period.wSecond)
        txtEndTime.Text = dHours
        dblReportEnd = endperiod

    End Sub


    ''' <summary>
    ''' Switches the form to constellation mode: clears any satellite selection so only one target
    ''' is active, enables the visible-count type and disables and unchecks the detail type, which
    ''' this form offers only for one satellite.
    ''' </summary>
    Private Sub lstConst_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstConst.SelectedIndexChanged
        If Not bInitialization Then
            If lstSat.SelectedIndex <> -1 And lstConst.SelectedIndex <> -1 Then
                ' Deselecting lstSat fires lstSat_SelectedIndexChanged, which sets blnCons to
                ' False and unchecks the visible-count option; blnCons is set to True only after
                ' that call returns, so constellation mode still wins.
                lstSat.SetSelected(lstSat.SelectedIndex, False)
            End If
            blnCons = True
            optTypeReport_4.Enabled = True
            optTypeReport_2.Enabled = False
            optTypeReport_2.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Switches the form to single-satellite mode: clears any constellation selection, disables and
    ''' unchecks the visible-count type and enables the detail type.
    ''' </summary>
    Private Sub lstSat_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstSat.SelectedIndexChanged
        If Not bInitialization Then
            If lstConst.SelectedIndex <> -1 And lstSat.SelectedIndex <> -1 Then
                ' The reverse of the case in lstConst_SelectedIndexChanged: blnCons is set to
                ' False after the nested handler has run, so satellite mode wins.
                lstConst.SetSelected(lstConst.SelectedIndex, False)
            End If
            blnCons = False
            optTypeReport_4.Enabled = False
            optTypeReport_4.Checked = False
            optTypeReport_2.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Recomputes dblReportStart from the date box combined with the start time box whenever the
    ''' date box loses focus. If either box does not parse, the date box is reset to a fixed default
    ''' and refocused, and dblReportStart keeps its previous value.
    ''' </summary>
    Private Sub txtStartDate_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtStartDate.Leave
        Dim Date_Start As Date
        Dim Time_Start As Date
        Dim dGreg As tUniversalTime

        If IsDate(txtStartDate.Text) And isTime((txtStartTime.Text)) Then

            Date_Start = CDate(txtStartDate.Text)
            Time_Start = TimeValue(txtStartTime.Text)

            ' convert in Julian
            dGreg.wYear = Year(Date_Start)
            dGreg.wMonth = Month(Date_Start)
            dGreg.wDay = DateAndTime.Day(Date_Start)
            dGreg.wHour = Hour(Time_Start)
            dGreg.wMinute = Minute(Time_Start)
            dGreg.wSecond = Second(Time_Start)
            dblReportStart = Convert_Gregorian_CNESJulian(dGreg)
            ' Writing back the parsed Date rewrites the box text in the current culture's date
            ' format.
            txtStartDate.Text = Date_Start
        Else
            txtStartDate.Text = "11-05-2006"
            txtStartDate.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Same conversion, triggered by the time box; an unparsable date box makes it return silently
    ''' without touching dblReportStart, while an invalid time resets the box to midnight and
    ''' refocuses it.
    ''' </summary>
    Private Sub txtStartTime_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtStartTime.Leave
        Dim Date_Start As Date
        Dim Time_Start As Date
        Dim dGreg As tUniversalTime

        If isTime(txtStartTime.Text) Then
            If Not IsDate(txtStartDate.Text) Then Exit Sub

            Date_Start = CDate(txtStartDate.Text)
            Time_Start = TimeValue(txtStartTime.Text)

            ' convert in Julian
            dGreg.wYear = Year(Date_Start)
            dGreg.wMonth = Month(Date_Start)
            dGreg.wDay = DateAndTime.Day(Date_Start)
            dGreg.wHour = Hour(Time_Start)
            dGreg.wMinute = Minute(Time_Start)
            dGreg.wSecond = Second(Time_Start)
            dblReportStart = Convert_Gregorian_CNESJulian(dGreg)
            txtStartTime.Text = Time_Start
        Else
            txtStartTime.Text = "00:00:00"
            txtStartTime.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Mirror of txtStartDate_Leave for the end of the period, updating dblReportEnd.
    ''' </summary>
    Private Sub txtEndDate_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEndDate.Leave
        Dim Date_End As Date
        Dim Time_End As Date
        Dim dGreg As tUniversalTime

        If IsDate(txtEndDate.Text) And isTime((txtEndTime.Text)) Then

            Date_End = CDate(txtEndDate.Text)
            Time_End = TimeValue(txtEndTime.Text)

            ' convert in Julian
            dGreg.wYear = Year(Date_End)
            dGreg.wMonth = Month(Date_End)
            dGreg.wDay = DateAndTime.Day(Date_End)
            dGreg.wHour = Hour(Time_End)
            dGreg.wMinute = Minute(Time_End)
            dGreg.wSecond = Second(Time_End)
            dblReportEnd = Convert_Gregorian_CNESJulian(dGreg)
            txtEndDate.Text = Date_End
        Else
            txtEndDate.Text = "12-05-2006"
            txtEndDate.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Mirror of txtStartTime_Leave for the end of the period, updating dblReportEnd.
    ''' </summary>
    Private Sub txtEndTime_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEndTime.Leave
        Dim Date_End As Date
        Dim Time_End As Date
        Dim dGreg As tUniversalTime

        If isTime(txtEndTime.Text) Then
            If Not IsDate(txtEndDate.Text) Then Exit Sub

            Date_End = CDate(txtEndDate.Text)
            Time_End = TimeValue(txtEndTime.Text)

            ' convert in Julian
            dGreg.wYear = Year(Date_End)
            dGreg.wMonth = Month(Date_End)
            dGreg.wDay = DateAndTime.Day(Date_End)
            dGreg.wHour = Hour(Time_End)
            dGreg.wMinute = Minute(Time_End)
            dGreg.wSecond = Second(Time_End)
            dblReportEnd = Convert_Gregorian_CNESJulian(dGreg)
            txtEndTime.Text = Time_End
        Else
            txtEndTime.Text = "00:00:00"
            txtEndTime.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds both period ends from the box texts, not from dblReportStart and dblReportEnd, and
    ''' returns True only when the end is strictly later; equal instants give False, so a start and
    ''' end both at 10:00:00 on the same day fail.
    ''' </summary>
    Private Function CheckDate() As Boolean

        Dim Date_Start As Date
        Dim Time_Start As Date
        Dim Date_End As Date
        Dim Time_End As Date

        CheckDate = True

        Date_Start = CDate(txtStartDate.Text)
        Time_Start = CDate(txtStartTime.Text)
        Date_End = CDate(txtEndDate.Text)
        Time_End = CDate(txtEndTime.Text)

        ' Only the hour, minute and second of the time box are added, so any date part CDate
        ' attaches to the time value is ignored.
        Date_Start = Date_Start.AddHours(Time_Start.Hour)
        Date_Start = Date_Start.AddMinutes(Time_Start.Minute)
        Date_Start = Date_Start.AddSeconds(Time_Start.Second)

        Date_End = Date_End.AddHours(Time_End.Hour)
        Date_End = Date_End.AddMinutes(Time_End.Minute)
        Date_End = Date_End.AddSeconds(Time_End.Second)

        ' Check start date is before end date
        If Date_End > Date_Start Then
            Exit Function
        End If
        ' Error end date < start date
        CheckDate = False

    End Function

    ''' <summary>
    ''' Turns the selection into targets the same way cmdGraph_Click does, writes the header for the
    ''' summary or detail type into a new report form, fills it through Update_Report and shows it.
    ''' The visible-count type never reaches here, because checking it disables this button.
    ''' </summary>
    Private Sub cmdReport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReport.Click

        Dim strSatNames, strConsNames As String
        Dim SatToBeAnalyse, ConstToBeAnalyse As Short

        Report = New frmReport
        Dim strTitleReport As String = ""
        strSatNames = ""
        strConsNames = ""

        Stop_Calcul = False
        ProgressBar1.Visible = True
        cmdStop.Visible = True

        If blnCons = False Then
            For SatToBeAnalyse = 0 To UBound(SATELLITES)
                If lstSat.GetSelected(SatToBeAnalyse) Then
                    strSatNames = SATELLITES(SatToBeAnalyse).SatName
                    intIDSat = SATELLITES(SatToBeAnalyse).satid
                End If
            Next
        Else
            For ConstToBeAnalyse = 0 To UBound(CONSTELLATIONS)
                If lstConst.GetSelected(ConstToBeAnalyse) Then
                    strConsNames = CONSTELLATIONS(ConstToBeAnalyse).ConName
                    intIDCons = CONSTELLATIONS(ConstToBeAnalyse).conID
                End If
            Next
        End If
        If blnCons = True Then
            Call Get_ListSatCons(intIDCons, intIDSatCons, numberSats)
        Else
            numberSats = 1
            intIDSatCons(0) = intIDSat
        End If
        ' Taken from the first target only; see the strPropagator field.
        strPropagator = getsat(intIDSatCons(0)).satPropagator

        If optTypeReport_0.Checked Then

            strTitleReport = "Access Summary Report"
            With Report.txtReport
                If blnCons = False Then
                    .Text = strStaName & " station to " & strSatNames & " satellite: " & strTitleReport & ControlChars.NewLine
                Else
                    .Text = strStaName & " station to " & strConsNames & " constellation: " & strTitleReport & ControlChars.NewLine
                End If
                .Text = .Text & "From: " & GetDate(dblReportStart) & ControlChars.NewLine
                .Text = .Text & "To:   " & GetDate(dblReportEnd) & ControlChars.NewLine
                .Text = .Text & "---------------------------------------------------------------------" & ControlChars.NewLine
                ' Column header for the summary rows Update_Report appends after each pass.
                .Text = .Text & "Access" & Space(8) & "Start Time" & Space(15) & "End Time" & Space(8) & "Duration [min]" & ControlChars.NewLine
            End With
        Else
            If optTypeReport_2.Checked Then

                strTitleReport = "Azimuth_Elevation_Range Report"
                With Report.txtReport
                    If blnCons = False Then
                        .Text = strStaName & " station to " & strSatNames & " satellite: " & strTitleReport & ControlChars.NewLine
                    Else
                        .Text = strStaName & " station to " & strConsNames & " constellation: " & strTitleReport & ControlChars.NewLine
                    End If
                    .Text = .Text & "From: " & GetDate(dblReportStart) & ControlChars.NewLine
                    .Text = .Text & "To:   " & GetDate(dblReportEnd) & ControlChars.NewLine
                    .Text = .Text & "---------------------------------------------------------------------" & ControlChars.NewLine

                End With
            End If
        End If

        If blnCons = False Then
            Report.Text = strStaName & " to " & strSatNames & " - " & strTitleReport
        Else
            Report.Text = strStaName & " to " & strConsNames & " - " & strTitleReport
        End If

        Call Update_Report()
        cmdStop.Visible = False
        Report.Show()

    End Sub


    ''' <summary>
    ''' For each target it walks the period pass by pass: find when visibility next begins and when
    ''' it ends, record the duration, optionally sample the pass in detail, then propagate to the
    ''' pass end and search again. Durations are converted from days to minutes, so a pass from
    ''' 0.50000 to 0.51000 day lasts 0.01 × 1440 = 14.4 min. Any runtime error jumps to
    ''' GestionErreur, which calls ShowError and abandons the rest of the report.
    ''' </summary>
    Private Sub Update_Report()

        ' Local Variables
        Dim SatFrames As tOrbit
        Dim dblMaxElevation, dblDuration, dblMinDuration, dblMaxDuration, dblMeanDuration, dblMinRange, dblMaxRange As Double
        Dim numVisibility As Short
        Dim dblManeuverTime, dblVisibilityStart, dblVisibilityEnd As Double
        Dim Maneuver, Visibility As Boolean
        Dim AzElTopo As tAzEl
        Dim AzEl As tAzEl
        Dim progressPercent As Short
        Dim SatFramesBis As tOrbit
        Dim dblSatStart, dblTimeStep As Double
        Dim SatToBeAnalyse, i_cons As Short

        Dim posvel1 As New CVector
        Dim posvel2 As New CVector

        On Error GoTo GestionErreur

        For SatToBeAnalyse = 1 To numberSats
            i_cons = intIDSatCons(SatToBeAnalyse - 1)

            If blnCons Then
                With Report.txtReport
                    ' In constellation mode each member gets its own heading before its rows.
                    .Text = .Text & ControlChars.NewLine & getsat(intIDSatCons(SatToBeAnalyse - 1)).SatName & " satellite" & ControlChars.NewLine
                End With
            End If


            ' Large starting values so that the first real duration or range replaces them.
            dblMinDuration = 1000000
            dblMinRange = 1000000000000.0#

            dblSatStart = dblReportStart
            ' Step in seconds, read from the box for each target; Option Strict Off lets the text
            ' convert implicitly.
            dblTimeStep = txtTimeStep.Text
            dblVisibilityEnd = 0.0#

            ' determine last moment of corresponding maneuver
            Call Next_Maneuver_Time(i_cons, dblSatStart, dblManeuverTime, Maneuver)

            ' The orbit record in effect at the start is kept in SatFramesBis and propagated into
            ' SatFrames, which then gives position and velocity for Razel at the start instant.
            SatFramesBis = Last_Orbit(i_cons, dblSatStart)
            SatFrames = SatFramesBis
            Call Update_Orbit(strPropagator, dblSatStart, SatFramesBis, SatFrames)
            Call Kepler_to_PosVel(SatFrames, posvel1, posvel2)
            Call Razel(Station, posvel1, posvel2, dblSatStart, Visibility, AzEl, AzElTopo)
            ' Razel's visibility flag is narrowed by the station limits, all three checked
            ' strictly.
            If Visibility = True Then
                If Not (AzEl.elevation > minElevation And AzEl.elevation < maxElevation And AzEl.range < maxRange) Then
                    Visibility = False
                End If
            End If
            ' Already visible at the start: the first pass opens exactly at the period start
            ' instead of at a searched crossing.
            If Visibility = True Then
                dblVisibilityStart = dblReportStart
            Else
                ' Otherwise search forward for the first visibility start; a result of -1 is
                ' replaced by dblReportEnd, which makes the pass loop below not run.
                dblVisibilityStart = Next_visibility(SatFrames, strPropagator, Station, minElevation, maxElevation, maxRange, dblReportEnd)
                If dblVisibilityStart = -1 Then
                    dblVisibilityStart = dblReportEnd
                End If

                ' While Maneuver is False and the found start lies beyond dblManeuverTime, the
                ' search is repeated from the orbit record valid at that time and dblManeuverTime
                ' is advanced, so the result comes from the orbit in effect after it.
                Do While dblVisibilityStart > dblManeuverTime And Not (Maneuver)
                    SatFramesBis = Last_Orbit(i_cons, dblManeuverTime)
                    SatFrames = SatFramesBis
                    dblVisibilityStart = Next_visibility(SatFrames, strPropagator, Station, minElevation, maxElevation, maxRange, dblReportEnd)
                    If dblVisibilityStart = -1 Then
                        dblVisibilityStart = dblReportEnd
                    End If
                    Call Next_Maneuver_Time(i_cons, dblManeuverTime, dblManeuverTime, Maneuver)
                Loop

                ' SatFrames is brought to the pass start so that End_visibility searches forward
                ' from there.
                Call Update_Orbit(strPropagator, dblVisibilityStart, SatFramesBis, SatFrames)

            End If


            ' One iteration per pass; reaching dblReportEnd with either bound ends the loop, which
            ' is why every -1 search result is mapped to dblReportEnd.
            Do While dblVisibilityEnd <> dblReportEnd And dblVisibilityStart <> dblReportEnd
                dblVisibilityEnd = End_visibility(SatFrames, strPropagator, Station, minElevation, maxElevation, maxRange, dblReportEnd)
                If dblVisibilityEnd = -1 Then
                    dblVisibilityEnd = dblReportEnd
                End If


                ' Same maneuver handling as for the start search, applied to the end search; here
                ' the reloaded record goes straight into SatFrames.
                Do While dblVisibilityEnd > dblManeuverTime And Not (Maneuver)
                    SatFrames = Last_Orbit(i_cons, dblManeuverTime)
                    dblVisibilityEnd = End_visibility(SatFrames, strPropagator, Station, minElevation, maxElevation, maxRange, dblReportEnd)
                    If dblVisibilityEnd = -1 Then
                        dblVisibilityEnd = dblReportEnd
                    End If


                    Call Next_Maneuver_Time(i_cons, dblManeuverTime, dblManeuverTime, Maneuver)

                Loop


                ' Pass length in minutes: days × 1440.
                dblDuration = (dblVisibilityEnd - dblVisibilityStart) * 1440

                If dblDuration < dblMinDuration Then
                    dblMinDuration = dblDuration
                End If
                If dblDuration > dblMaxDuration Then
                    dblMaxDuration = dblDuration

                End If
                ' Durations are summed here and divided by numVisibility only in the Global
                ' Statistics block.
                dblMeanDuration = dblMeanDuration + dblDuration
                numVisibility = numVisibility + 1


                ' Detail type: resample the whole pass from its start at the user's step, writing
                ' one aligned row per sample and tracking the pass's highest elevation and range
                ' extremes.
                If optTypeReport_2.Checked Then
                    dblSatStart = dblVisibilityStart
                    SatFramesBis = Last_Orbit(i_cons, dblSatStart)
                    With Report.txtReport
                        If optTypeReport_2.Checked Then
                            .Text = .Text & Space(9) & "Time" & Space(11) & "Azimuth[deg]" & Space(2) & "Elevation[deg]" & Space(3) & "Range[km]" & Space(3) & "Azimuth Rate[deg/s]" & Space(2) & "Elevation Rate[deg/s]" & Space(2) & "Range Rate[km/s]" & ControlChars.NewLine
                        End If

                    End With

                    ' Extremes restart for each pass, so the figures printed after a pass describe
                    ' that pass only.
                    dblMinRange = 1000000000000.0#
                    dblMaxRange = 0.0#
                    dblMaxElevation = 0.0#


                    Do While dblSatStart < dblVisibilityEnd
                        ' determine last moment of corresponding maneuver
                        Call Next_Maneuver_Time(i_cons, dblSatStart, dblManeuverTime, Maneuver)

                        ' calculate position + velocity
                        Call Update_Orbit(strPropagator, dblSatStart, SatFramesBis, SatFrames)
                        Call Kepler_to_PosVel(SatFrames, posvel1, posvel2)
                        Call Razel(Station, posvel1, posvel2, dblSatStart, Visibility, AzEl, AzElTopo)
                        With Report.txtReport
                            .Text = .Text & GetDate(dblSatStart) & ControlChars.Tab
                            If optTypeReport_2.Checked Then
                                ' Padding aligns decimal points: Space(6 − position of '.') puts
                                ' the point at column 6, so 123.456 (point at 4) gets 2 spaces and
                                ' 5.000 (point at 2) gets 4.
                                .Text = .Text & Space(6 - InStr(Format(AzEl.azimuth, "#0.000"), ".")) & Format(AzEl.azimuth, "#0.000")
                                .Text = .Text & Space(11 - InStr(Format(AzEl.elevation, "#0.000"), ".")) & Format(AzEl.elevation, "#0.000")
                                .Text = .Text & Space(13 - InStr(Format(AzEl.range, "#0.000"), ".")) & Format(AzEl.range, "#0.000")
                                ' The last three columns come from AzElTopo, use six decimals and
                                ' the same decimal-point padding with wider offsets.
                                .Text = .Text & Space(10 - InStr(Format(AzElTopo.azimuth, "#0.000000"), ".")) & Format(AzElTopo.azimuth, "#0.000000")
                                .Text = .Text & Space(15 - InStr(Format(AzElTopo.elevation, "#0.000000"), ".")) & Format(AzElTopo.elevation, "#0.000000")
                                .Text = .Text & Space(17 - InStr(Format(AzElTopo.range, "#0.000000"), ".")) & Format(AzElTopo.range, "#0.000000") & ControlChars.NewLine
                            End If
                        End With

                        If dblMaxElevation < AzEl.elevation Then
                            dblMaxElevation = AzEl.elevation
                        End If
                        If dblMaxRange < AzEl.range Then
                            dblMaxRange = AzEl.range
                        End If
                        If dblMinRange > AzEl.range Then
                            dblMinRange = AzEl.range
                        End If
                        ' Advance by the step converted from seconds to days, so a 60 s step adds
                        ' 60 / 86400 ≈ 0.000694 day.
                        dblSatStart = dblSatStart + dblTimeStep / 86400.0#

                        ' Once the sample time passes dblManeuverTime with Maneuver False, the
                        ' orbit record is reloaded for the new instant and the next maneuver time
                        ' is fetched.
                        If dblSatStart > dblManeuverTime And Not (Maneuver) Then
                            SatFramesBis = Last_Orbit(i_cons, dblSatStart)
                            Call Next_Maneuver_Time(i_cons, dblManeuverTime, dblManeuverTime, Maneuver)
                        End If

                    Loop
                    ' The closing row is computed 2 s (2 / 86400 day) before the pass end so the
                    ' sample lies inside the pass, but it is labelled with the pass end time.
                    dblSatStart = dblVisibilityEnd - 2.0# / 86400.0#
                    Call Update_Orbit(strPropagator, dblSatStart, SatFramesBis, SatFrames)
                    Call Kepler_to_PosVel(SatFrames, posvel1, posvel2)
                    Call Razel(Station, posvel1, posvel2, dblSatStart, Visibility, AzEl, AzElTopo)

                    With Report.txtReport
                        'Below, display azimuth and elevation values at the end of visibility (if "Details" option is checked)
                        If optTypeReport_2.Checked Then
                            .Text = .Text & GetDate(dblVisibilityEnd) & ControlChars.Tab & Space(6 - InStr(Format(AzEl.azimuth, "#0.000"), ".")) & Format(AzEl.azimuth, "#0.000")
                            .Text = .Text & Space(11 - InStr(Format(AzEl.elevation, "#0.000"), ".")) & Format(AzEl.elevation, "#0.000")
                            .Text = .Text & Space(13 - InStr(Format(AzEl.range, "#0.000"), ".")) & Format(AzEl.range, "#0.000") & ControlChars.NewLine & ControlChars.NewLine
                            .Text = .Text & "Max Elevation:" & ControlChars.Tab & Format(dblMaxElevation, "#0.000") & ControlChars.NewLine
                            .Text = .Text & "Min Range:" & ControlChars.Tab & Format(dblMinRange, "#0.000") & ControlChars.NewLine
                            .Text = .Text & "Max Range:" & ControlChars.Tab & Format(dblMaxRange, "#0.000") & ControlChars.NewLine & ControlChars.NewLine & ControlChars.NewLine
                        End If
                    End With
                Else
                    If optTypeReport_0.Checked Then
                        With Report.txtReport
                            ' Summary row: pass number, start, end and duration padded so the
                            ' decimal point sits at column 5, so 14.40 gets 2 spaces.
                            .Text = .Text & Space(2) & numVisibility & ControlChars.Tab & GetDate(dblVisibilityStart) & ControlChars.Tab & GetDate(dblVisibilityEnd) & ControlChars.Tab & Space(5 - InStr(Format(dblDuration, "#0.00"), ".")) & Format(dblDuration, "#0.00") & ControlChars.NewLine

                        End With
                    End If
                End If

                ' Propagate to the end of this pass and search for the next start, with the same
                ' -1 mapping and maneuver handling as before the loop.
                Call Update_Orbit(strPropagator, dblVisibilityEnd, SatFramesBis, SatFrames)
                dblVisibilityStart = Next_visibility(SatFrames, strPropagator, Station, minElevation, maxElevation, maxRange, dblReportEnd)
                If dblVisibilityStart = -1 Then
                    dblVisibilityStart = dblReportEnd
                End If

                Do While dblVisibilityStart > dblManeuverTime And Not (Maneuver)
                    SatFramesBis = Last_Orbit(i_cons, dblManeuverTime)
                    SatFrames = SatFramesBis
                    dblVisibilityStart = Next_visibility(SatFrames, strPropagator, Station, minElevation, maxElevation, maxRange, dblReportEnd)
                    If dblVisibilityStart = -1 Then
                        dblVisibilityStart = dblReportEnd
                    End If

                    Call Next_Maneuver_Time(i_cons, dblManeuverTime, dblManeuverTime, Maneuver)
                Loop
                Call Update_Orbit(strPropagator, dblVisibilityStart, SatFramesBis, SatFrames)


                'determine progression (in percentage) and display it
                progressPercent = progress(dblVisibilityStart - dblReportStart, dblReportEnd - dblReportStart)
                If (progressPercent Mod 5) = 0 Then
                    ProgressBar1.Value = progressPercent
                    Application.DoEvents()
                End If
                ' Leaving here skips the statistics; cmdReport_Click still shows whatever has been
                ' written so far.
                If Stop_Calcul = True Then Exit Sub

            Loop

            ' Global Statistics are written after each target; the mean prints Div/0 instead of
            ' dividing when numVisibility is 0.
            If optTypeReport_0.Checked Then
                With Report.txtReport
                    .Text = .Text & ControlChars.NewLine & "Global Statistics" & ControlChars.NewLine
                    .Text = .Text & "Min Duration: " & ControlChars.Tab & Format(dblMinDuration, "#0.00") & ControlChars.NewLine
                    .Text = .Text & "Max Duration: " & ControlChars.Tab & Format(dblMaxDuration, "#0.00") & ControlChars.NewLine
                    If numVisibility <> 0 Then
                        .Text = .Text & "Mean Duration: " & ControlChars.Tab & Format(dblMeanDuration / numVisibility, "#0.00") & ControlChars.NewLine
                    Else
                        .Text = .Text & "Mean Duration: " & ControlChars.Tab & "Div/0" & ControlChars.NewLine
                    End If
                End With
            End If
        Next



        Exit Sub

GestionErreur:
        Call ShowError()

    End Sub
	
	''' <summary>
	''' Fills the chart prepared by cmdGraph_Click using the same pass-by-pass search as
	''' Update_Report, then builds axis labels and shows it. Times become X positions on the
	''' 10-second row scale: X = (t − start) / (end − start) × (rows − 1) + 1, so in a one-day
	''' period of 8641 rows a pass starting six hours in maps to 0.25 × 8640 + 1 = 2161. numberRows
	''' must be the value used to size the chart.
	''' </summary>
	Public Sub Update_Graph(ByRef numberRows As Double)

        Dim i As Double
        Dim j As Integer
        Dim dbsat_end, dbsat_begin, db_time_sat_visi, dblManeuverTime, dblVisibilityStart, dblVisibilityEnd As Double
        Dim SatFramesBis, SatFrames As tOrbit
        Dim Maneuver, Visibility As Boolean
        Dim AzElTopo As tAzEl
        Dim AzEl As tAzEl
        Dim dblSatStart As Double
        Dim dblXStart, dblXEnd As Double
        Dim blnFirstRow As Boolean
        Dim SatToBeAnalyse, i_cons As Short
        Dim posvel1 As New CVector
        Dim posvel2 As New CVector
        Dim xstart, xend, nopoint As Short

        ' No gap is drawn before the first pass this call plots; after that each pass is preceded
        ' by empty points from the previous pass end.
        blnFirstRow = True
        nopoint = 0


        For SatToBeAnalyse = 1 To numberSats
            i_cons = intIDSatCons(SatToBeAnalyse - 1)
            ' All time cursors restart at the period start for each target.
            dbsat_end = dblReportStart
            dbsat_begin = dblReportStart
            db_time_sat_visi = dblReportStart
            dblVisibilityEnd = dblReportStart
            dblVisibilityStart = dblReportStart

            Call Next_Maneuver_Time(i_cons, dbsat_end, dblManeuverTime, Maneuver)
            SatFramesBis = Last_Orbit(i_cons, dbsat_end)
            SatFrames = SatFramesBis
            Call Update_Orbit(strPropagator, dbsat_end, SatFramesBis, SatFrames)
            Call Kepler_to_PosVel(SatFrames, posvel1, posvel2)
            Call Razel(Station, posvel1, posvel2, dbsat_end, Visibility, AzEl, AzElTopo)

            If Visibility = True Then
                If Not (AzEl.elevation > minElevation And AzEl.elevation < maxElevation And AzEl.range < maxRange) Then
                    Visibility = False
                End If
            End If
            ' Always true when reached from cmdGraph_Click, which returns earlier for any other
            ' type.
            If optTypeReport_0.Checked Or optTypeReport_2.Checked Or optTypeReport_4.Checked Then
                If Visibility = True Then
                    dblVisibilityStart = dblReportStart
                Else
                    dblVisibilityStart = Next_visibility(SatFrames, strPropagator, Station, minElevation, maxElevation, maxRange, dblReportEnd)
                    If dblVisibilityStart = -1 Then
                        dblVisibilityStart = dblReportEnd
                    End If
                    Do While dblVisibilityStart > dblManeuverTime And Not (Maneuver)
                        SatFramesBis = Last_Orbit(i_cons, dblManeuverTime)
                        SatFrames = SatFramesBis
                        dblVisibilityStart = Next_visibility(SatFrames, strPropagator, Station, minElevation, maxElevation, maxRange, dblReportEnd)
                        If dblVisibilityStart = -1 Then
                            dblVisibilityStart = dblReportEnd
                        End If

                        Call Next_Maneuver_Time(i_cons, dblManeuverTime, dblManeuverTime, Maneuver)
                    Loop
                    Call Update_Orbit(strPropagator, dblVisibilityStart, SatFramesBis, SatFrames)
                End If

                ' One iteration per pass, ending when either bound reaches dblReportEnd, exactly
                ' as in Update_Report.
                Do While dblVisibilityEnd <> dblReportEnd And dblVisibilityStart <> dblReportEnd

                    dblVisibilityEnd = End_visibility(SatFrames, strPropagator, Station, minElevation, maxElevation, maxRange, dblReportEnd)
                    If dblVisibilityEnd = -1 Then
                        dblVisibilityEnd = dblReportEnd
                    End If

                    Do While dblVisibilityEnd > dblManeuverTime And Not (Maneuver)
                        SatFrames = Last_Orbit(i_cons, dblManeuverTime)
                        dblVisibilityEnd = End_visibility(SatFrames, strPropagator, Station, minElevation, maxElevation, maxRange, dblReportEnd)
                        If dblVisibilityEnd = -1 Then
                            dblVisibilityEnd = dblReportEnd
                        End If

                        Call Next_Maneuver_Time(i_cons, dblManeuverTime, dblManeuverTime, Maneuver)

                    Loop

                    ' X position of the pass start on the row scale; at this point dblXEnd still
                    ' holds the previous pass end.
                    dblXStart = (dblVisibilityStart - dblReportStart) / (dblReportEnd - dblReportStart) * (numberRows - 1) + 1
                    If Not (blnFirstRow) Then
                        ' Fill the gap since the previous pass with points flagged IsEmpty, which
                        ' the series style draws as nothing, so the line breaks between passes.
                        If optTypeReport_0.Checked Then
                            For i = dblXEnd To dblXStart
                                NewGraph.chrGraph.Series("Serie" & SatToBeAnalyse).Points.AddXY(i, 0)
                                NewGraph.chrGraph.Series("Serie" & SatToBeAnalyse).Points(NewGraph.chrGraph.Series("Serie" & SatToBeAnalyse).Points.Count() - 1).IsEmpty = True
                            Next
                        End If
                        ' For the detail type every gap point is added to all three series.
                        If optTypeReport_2.Checked Then
                            For i = dblXEnd To dblXStart
                                For j = 1 To 3
                                    NewGraph.chrGraph.Series("Serie" & j).Points.AddXY(i, 0)
                                    NewGraph.chrGraph.Series("Serie" & j).Points(NewGraph.chrGraph.Series("Serie" & SatToBeAnalyse).Points.Count() - 1).IsEmpty = True
                                Next
                            Next
                        End If
                    Else
                        blnFirstRow = False
                    End If
                    dblXEnd = (dblVisibilityEnd - dblReportStart) / (dblReportEnd - dblReportStart) * (numberRows - 1) + 1

                    ' Each summary point sits at height numberSats + 1 − k for the k-th target,
                    ' stepping X by 1 across the pass, so with 3 satellites the first is drawn at
                    ' 3 and the last at 1.
                    If optTypeReport_0.Checked Then 'access summary only
                        For i = dblXStart To dblXEnd
                            NewGraph.chrGraph.Series("Serie" & SatToBeAnalyse).Points.AddXY(i, numberSats + 1 - SatToBeAnalyse)
                        Next
                    End If

                    If optTypeReport_4.Checked Then ' number of visible satellites only
                        ' For every row the pass covers, the pre-filled point at index i − 1 has
                        ' its Y value raised by one, so passes of different members that overlap
                        ' add up; under Option Strict Off the fractional i is converted to an
                        ' integer index.
                        For i = dblXStart To dblXEnd
                            If i > 0 Then
                                Dim xlength As Integer
                                xlength = NewGraph.chrGraph.Series("Serie1").Points(i - 1).YValues.Length - 1
                                NewGraph.chrGraph.Series("Serie1").Points(i - 1).YValues(xlength) += 1
                            End If
                        Next
                    End If

                    If optTypeReport_2.Checked Then 'r, elevation, azimuth only ( i.e. "detail" options)

                        ' Detail samples are taken every 10 seconds, matching the row scale,
                        ' whatever txtTimeStep says.
                        dblSatStart = dblVisibilityStart
                        SatFramesBis = Last_Orbit(i_cons, dblSatStart)
                        Do While dblSatStart < dblVisibilityEnd

                            ' determine last moment of corresponding maneuver
                            Call Next_Maneuver_Time(i_cons, dblSatStart, dblManeuverTime, Maneuver)

                            ' calculate position + velocity
                            Call Update_Orbit(strPropagator, dblSatStart, SatFramesBis, SatFrames)
                            Call Kepler_to_PosVel(SatFrames, posvel1, posvel2)
                            Call Razel(Station, posvel1, posvel2, dblSatStart, Visibility, AzEl, AzElTopo)

                            Dim value_graduation As Double
                            value_graduation = (dblSatStart - dblReportStart) / (dblReportEnd - dblReportStart) * (numberRows - 1) + 1
                            With NewGraph.chrGraph
                                .Series("Serie1").Points.AddXY(value_graduation, AzEl.azimuth)
                                .Series("Serie2").Points.AddXY(value_graduation, AzEl.elevation)
                                .Series("Serie3").Points.AddXY(value_graduation, AzEl.range)
                            End With

                            dblSatStart = dblSatStart + 10 / 86400.0#

                            If dblSatStart > dblManeuverTime And Not (Maneuver) Then
                                SatFramesBis = Last_Orbit(i_cons, dblSatStart)
                                Call Next_Maneuver_Time(i_cons, dblManeuverTime, dblManeuverTime, Maneuver)
                            End If

                        Loop
                    End If

                    ' Propagate to the pass end and search for the next start, with the same -1
                    ' mapping and maneuver handling.
                    Call Update_Orbit(strPropagator, dblVisibilityEnd, SatFramesBis, SatFrames)
                    dblVisibilityStart = Next_visibility(SatFrames, strPropagator, Station, minElevation, maxElevation, maxRange, dblReportEnd)
                    If dblVisibilityStart = -1 Then
                        dblVisibilityStart = dblReportEnd
                    End If

                    Do While dblVisibilityStart > dblManeuverTime And Not (Maneuver)
                        SatFramesBis = Last_Orbit(i_cons, dblManeuverTime)
                        SatFrames = SatFramesBis
                        dblVisibilityStart = Next_visibility(SatFrames, strPropagator, Station, minElevation, maxElevation, maxRange, dblReportEnd)
                        If dblVisibilityStart = -1 Then
                            dblVisibilityStart = dblReportEnd
                        End If

                        Call Next_Maneuver_Time(i_cons, dblManeuverTime, dblManeuverTime, Maneuver)
                    Loop
                    Call Update_Orbit(strPropagator, dblVisibilityStart, SatFramesBis, SatFrames)

                    ' xstart holds the latest progress value; the caption and bar update only on
                    ' multiples of 5, as in the report.
                    xend = xstart
                    xstart = progress(dblVisibilityStart - dblReportStart, dblReportEnd - dblReportStart)
                    If (xstart Mod 5) = 0 Then
                        Me.Text = "Ephemeris Tool: Creating report... " & xstart & "%done"
                        ProgressBar1.Value = xstart
                        Application.DoEvents()
                    End If

                    'Escape to end from output
                    If Stop_Calcul = True Then
                        My.Forms.frmNewGraph.CreateAxesLabels(dblReportStart, dblReportEnd, NewGraph.chrGraph)
                        NewGraph.Show()
                        Exit Sub
                    End If

                Loop
            End If
        Next
        ' Axis labels are built from the period bounds once every target has been plotted.
        NewGraph.CreateAxesLabels(dblReportStart, dblReportEnd, NewGraph.chrGraph)
        NewGraph.Show()

    End Sub
	
    ''' <summary>
    ''' Keeps the step a whole number of seconds, at least 1: "12.7" becomes 12, "0.5" becomes 1,
    ''' and non-numeric text is reported and replaced by 60.
    ''' </summary>
    Private Sub txtTimeStep_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTimeStep.Leave
        If IsNumeric(txtTimeStep.Text) = True Then
            If CDbl(txtTimeStep.Text) >= 1 Then
                txtTimeStep.Text = Format(Int(CDbl(txtTimeStep.Text)), "#######")
            Else
                txtTimeStep.Text = "1"
            End If
        Else
            MsgBox("The step entered is not valid", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Error!")
            txtTimeStep.Text = "60"
            txtTimeStep.Focus()
        End If

    End Sub

    ''' <summary>
    ''' The step only drives detail sampling in Update_Report, so it is disabled for the summary
    ''' type.
    ''' </summary>
    Private Sub optTypeReport_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optTypeReport_0.CheckedChanged
        If Not bInitialization Then
            If sender.Checked Then
                txtTimeStep.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' The detail type enables the step used to sample each pass in Update_Report.
    ''' </summary>
    Private Sub optTypeReport_2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optTypeReport_2.CheckedChanged
        If Not bInitialization Then
            If sender.Checked Then
                txtTimeStep.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' The visible-count type exists only as a graph, so the Report button is disabled while it is
    ''' checked and enabled again when it is cleared.
    ''' </summary>
    Private Sub optTypeReport_4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optTypeReport_4.CheckedChanged
        If Not bInitialization Then
            If sender.Checked Then
                txtTimeStep.Enabled = False
                cmdReport.Enabled = False
            Else
                txtTimeStep.Enabled = True
                cmdReport.Enabled = True
            End If
        End If
    End Sub


    ''' <summary>
    ''' Keys are filtered through parseTBnumeric; a returned 0 marks the key as handled so it is not
    ''' entered.
    ''' </summary>
    Private Sub txtTimeStep_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtTimeStep.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        KeyAscii = parseTBnumeric(txtTimeStep, KeyAscii, True)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
	
End Class
