' Lets the user pick an analysed satellite and a target (another satellite, a station or an entry
' of cmbOther) and gives azimuth and elevation over the report period as a text report, a
' PrestoPlot table or a two-series chart. Every output path ends in Update_Report_PrestoPlot,
' which fills Report.txtReport for the target given by intSelectedSat, intTargetSat,
' intSelectedSta and a target code. The graph path then parses that text back into chart points.
' The constellation export runs the single-satellite report buttons in a loop, setting
' intTargetSat on each pass and writing each report's text to a file named after its caption.
' While lists are being filled, bInitialization must be set so that their handlers keep the
' current selections.
Partial Friend Class frmAttitudeAnalysis
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Raised by code as well as by the user: the constellation export calls its click handler
    ''' directly, with this button as sender.
    ''' </summary>
    Public WithEvents cmdSatPresto As System.Windows.Forms.Button

    Private Sub cmdConstReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConstReport.Click
        saveConstReports(False)
    End Sub

    Private Sub cmdConstReportPresto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConstReportPresto.Click
        saveConstReports(True)
    End Sub

    ''' <summary>
    ''' Saves one report per satellite of cmbConst's constellation, each as the target of the
    ''' analysed satellite: the PrestoPlot table when blnPresto is set, else the plain report.
    ''' </summary>
    Private Sub saveConstReports(ByVal blnPresto As Boolean)
        ' With no constellation in the box, the export ends before any dialog appears.
        If cmbConst.Text <> "" Then
        Else
            Exit Sub
        End If
        ' The selected index is used as a position in CONSTELLATIONS, which holds because
        ' FillLists adds the names in array order.
        Dim conID As Short = CONSTELLATIONS(cmbConst.SelectedIndex).conID
        Dim sPath As String
        Dim intDialogResult As Integer
        ' Reset clears the folder left by an earlier use, so the dialog opens at the application's
        ' data folder each time.
        FolderBrowserDialog1.Reset()
        Dim initPath As String = My.Application.Info.DirectoryPath & "\data"
        FolderBrowserDialog1.SelectedPath = initPath
        FolderBrowserDialog1.Description = "Select or create a folder to save reports"
        intDialogResult = FolderBrowserDialog1.ShowDialog
        If intDialogResult = DialogResult.OK Then
            sPath = FolderBrowserDialog1.SelectedPath
        Else
            Exit Sub
        End If

        Dim Sats() As CSatellite = getCon(conID).getSats
        ' When the first slot is Nothing the constellation has no satellites: no file is written
        ' and no success message is shown.
        If Not Sats(0) Is Nothing Then
            Dim inc As Short
            Dim intPrestoIndex As Short
            For inc = 0 To UBound(Sats)
                Dim satName As String = Sats(inc).SatName
                Dim index As Short
                ' Matches by name. If no SATELLITES entry has this name, intTargetSat keeps its
                ' value from the previous pass. The result is then compared with intSelectedSat,
                ' so that no report is made for that satellite against itself.
                For index = 0 To UBound(SATELLITES)
                    If SATELLITES(index).SatName = satName Then
                        intTargetSat = index
                        Exit For
                    End If
                Next

                ''' Rerun previous solution
                If Not intTargetSat = intSelectedSat Then
                    ' Either handler builds a new Report form for intTargetSat, and its caption
                    ' and text are read next.
                    If blnPresto Then
                        Call cmdSatPresto_Click(cmdSatPresto, New System.EventArgs())
                    Else
                        Call cmdSatReport_Click(cmdSatReport, New System.EventArgs())
                    End If

                    ' Open the file for this report
                    intPrestoIndex = FreeFile()
                    ' The file name is the report caption plus a suffix that depends on the kind
                    ' of report. Output mode replaces any file that already has that name.
                    FileOpen(intPrestoIndex, sPath & "\" & Report.Text & IIf(blnPresto, " PrestoPlot.txt", ".txt"), OpenMode.Output)

                    ' Prints copy of current report to file
                    PrintLine(intPrestoIndex, Report.txtReport.Text)
                    ' Each file is closed before the next pass asks FreeFile for a number.
                    FileClose(intPrestoIndex)

                    ' Close Presto Plot
                    Report.Close()

                End If
            Next
            ' Shown once after the loop, even when some satellites were skipped.
            MessageBox.Show("Files created at " & sPath & "\", "Success !", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    Private Sub frmAttitudeAnalysis_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim i As Short

        ' While bInitialization is set, the list handlers leave the selections alone.
        bInitialization = True

        ' The same axis and orientation lists as the "From satellite" view.
        For i = 0 To frmMain.attsph.getAxisUbound
            ' Copies as many entries as frmMain.attsph reports, so axis and orientation must be
            ' large enough to hold them. Orientation also needs at least 13 slots for the fixed
            ' entries set below.
            axis(i) = frmMain.attsph.getAxis(i)
        Next
        For i = 0 To frmMain.attsph.getOrientationUbound
            orientation(i) = frmMain.attsph.getOrientation(i)
        Next
        ' The last three are the analysed satellite's own axes, which CalculateAxis reads.
        orientation(10) = "satellite x"
        orientation(11) = "satellite y"
        orientation(12) = "satellite z"

        ' The lists are filled before the orientation combos because the combo loop checks whether
        ' lstStations and lstSatellites have any items.
        FillLists()
        FillOtherList()

        ' The step is in minutes; the report loop needs it above zero.
        cmbInterval.SelectedIndex = 2
        ' Val reads the chosen entry as minutes, and dividing by 1440 turns it into days, the unit
        ' of dblSimulationStart. For example, an entry of 5 gives 5/1440 ≈ 0.00347 day.
        dblTimeInterval = Val(cmbInterval.Text) / 1440

        ' Adding 1 to a date counted in days makes the first report period one day from the
        ' simulation start.
        update_period(dblSimulationStart, dblSimulationStart + 1)

        For i = 0 To UBound(axis)
            cmbPrinAxis.Items.Add(axis(i))
            cmbOptAxis.Items.Add(axis(i))
        Next
        ' "station" needs a station and "satellite" another satellite to point at.
        For i = 0 To UBound(orientation)
            ' Leaving out index 3 or 4 moves every later orientation one place down in the combos,
            ' so a combo index need not equal an orientation index. The defaults below are set by
            ' text, which stays right either way.
            If Not (i = 3 And lstStations.Items.Count = 0) And Not (i = 4 And lstSatellites.Items.Count = 0) Then
                cmbPrinOrient.Items.Add(orientation(i))
                cmbOptOrient.Items.Add(orientation(i))
            End If
        Next

        ' Nadir on -z and velocity on x, as frmSatellite starts a satellite.
        prinAxis = axis(5)
        cmbPrinAxis.Text = prinAxis
        prinOrient = orientation(0)
        cmbPrinOrient.Text = prinOrient
        optAxis = axis(0)
        cmbOptAxis.Text = optAxis
        optOrient = orientation(5)
        cmbOptOrient.Text = optOrient

        ' Cleared only after all four defaults are in place.
        bInitialization = False
    End Sub

    Private Sub frmAttitudeAnalysis_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
        Dim strTarget As String

        ' The target satellite is saved before the lists are filled again and chosen back
        ' afterwards, so coming back from a report keeps it.
        strTarget = lstSatellites.Text
        bInitialization = True
        FillLists()
        bInitialization = False
        If lstSatellites.Items.Contains(strTarget) Then
            lstSatellites.SelectedItem = strTarget
            ' The Leave handler is called by hand because selecting an item in code does not move
            ' focus out of the list.
            lstSatellites_Leave(lstSatellites, New System.EventArgs())
        End If
    End Sub

    ''' <summary>
    ''' Fills the lists that follow the project: the analysed satellite, the target satellites,
    ''' the stations and the constellations.
    ''' </summary>
    Private Sub FillLists()
        Dim i As Short

        FillSatelliteList()
        For i = 0 To cmbSatellites.Items.Count - 1
            ' Treats combo item i as SATELLITES(i) and selects the entry whose satid equals
            ' intSelectedSat. If none matches, the selection stays as FillSatelliteList left it.
            If SATELLITES(i).satid = intSelectedSat Then cmbSatellites.SelectedIndex = i
        Next
        FillTargetList()
        FillStationList()

        cmbConst.Items.Clear()
        ' When CONSTELLATIONS(0) is Nothing there are no constellations, and the box stays empty.
        If Not CONSTELLATIONS(0) Is Nothing Then
            For i = 0 To UBound(CONSTELLATIONS)
                cmbConst.Items.Add(CONSTELLATIONS(i).ConName)
            Next i
        End If
    End Sub

    Private Sub cmbSatellites_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbSatellites.SelectedIndexChanged
        If Not bInitialization Then
            ' Stores the satellite's satid. createReport, createReportPrestoPlot and createGraph
            ' then use this value directly as an index into SATELLITES.
            intSelectedSat = SATELLITES(cmbSatellites.SelectedIndex).satid
            FillTargetList()
            ' The ID lists leave out the analysed satellite, so they are made again.
            cmbPrinOrient_SelectedIndexChanged(cmbPrinOrient, New System.EventArgs())
            cmbOptOrient_SelectedIndexChanged(cmbOptOrient, New System.EventArgs())
        End If
    End Sub

    Private Sub cmbOther_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbOther.SelectedIndexChanged
        ' Only the sun and the moon can be hidden by the earth.
        chkVisibility.Visible = (cmbOther.Text = "sun" Or cmbOther.Text = "moon")
    End Sub

    Private Sub CancelButton_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CancelButton_Renamed.Click
        Me.Close()
        ' DoEvents lets pending window messages run after the form has closed.
        Application.DoEvents()
    End Sub

    Private Sub cmdSatReport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSatReport.Click
        ' The target is the satellite at index intTargetSat.
        createReport(TargetSatellite)
    End Sub

    Private Sub cmdStaReport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdStaReport.Click
        createReport(TargetStation)
    End Sub

    Private Sub cmdOtherReport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOtherReport.Click
        createReport(OtherTarget())
    End Sub

    Private Sub cmdSatGraph_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSatGraph.Click
        createGraph(TargetSatellite)
    End Sub

    Private Sub cmdStaGraph_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdStaGraph.Click
        createGraph(TargetStation)
    End Sub

    Private Sub cmdOtherGraph_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOtherGraph.Click
        createGraph(OtherTarget())
    End Sub

    ''' <summary>
    ''' The target code of cmbOther's entry, as cmdOtherPresto_Click maps it.
    ''' </summary>
    Private Function OtherTarget() As Short
        ' Any text not listed here returns 0, the default value of a Short function.
        Select Case cmbOther.Text
            Case "earth"
                OtherTarget = TargetEarth
            Case "moon"
                OtherTarget = TargetMoon
            Case "sun"
                OtherTarget = TargetSun
            Case "satellite x"
                OtherTarget = SatelliteX
            Case "satellite y"
                OtherTarget = SatelliteY
            Case "satellite z"
                OtherTarget = SatelliteZ
        End Select
    End Function

    Private Function TargetName(ByVal targetType As Short) As String
        Select Case targetType
            Case TargetSatellite
                ' A satellite target is looked up by intTargetSat and a station by intSelectedSta.
                ' Every other code, including the body and axis codes, takes its name straight
                ' from cmbOther.
                TargetName = SATELLITES(intTargetSat).SatName & " satellite"
            Case TargetStation
                TargetName = STATIONS(intSelectedSta).StaName & " station"
            Case Else
                TargetName = cmbOther.Text
        End Select
    End Function

    Private Sub createReport(ByVal targetType As Short)
        Dim strTitle, strSatName, strTarget As String

        ' Each call replaces the shared Report with a new form. Update_Report_PrestoPlot fills it,
        ' and the constellation export later reads it.
        Report = New frmReport
        strTitle = "Attitude Analysis Report"
        strSatName = SATELLITES(intSelectedSat).SatName
        strTarget = TargetName(targetType)

        With Report.txtReport
            .Text = strSatName & " satellite to " & strTarget & ": " & strTitle & vbCrLf
            .Text = .Text & "From: " & GetDate(dblReportStart) & vbCrLf
            .Text = .Text & "To:   " & GetDate(dblReportEnd) & vbCrLf
            ' The header is five lines, and Update_Report_PrestoPlot appends the data rows beneath
            ' it.
            .Text = .Text & "-----------------------------------------------------------------------------------------------------------" & vbCrLf
            .Text = .Text & "Time" & vbTab & "Azimuth [deg]" & vbTab & "Elevation [deg]" & vbCrLf
        End With
        Report.Text = strSatName & " to " & strTarget & " - " & strTitle

        Call Update_Report_PrestoPlot(targetType)

        ' The progress bar and caption are reset once the rows are made and before the report is
        ' shown.
        ProgressBar.Value = 0
        Text = "Attitude Analysis"
        Report.Show()
    End Sub

    Private Sub createReportPrestoPlot(ByVal targetType As Short)
        Dim strTitle, strSatName, strTarget As String

        Report = New frmReport
        strTitle = "Attitude Analysis Report Prestoplot"
        strSatName = SATELLITES(intSelectedSat).SatName
        strTarget = TargetName(targetType)

        With Report.txtReport
            ' Header lines start with "#". They are followed by one line of column names and one
            ' of units, all tab-separated like the rows.
            .Text = "# Attitude Report for '" & strSatName & "'" & vbCrLf
            .Text = .Text & "# Period: (" & GetDate(dblReportStart) & ") to (" & GetDate(dblReportEnd) & ")" & vbCrLf
            .Text = .Text & "# Target '" & strTarget & "'" & vbCrLf
            .Text = .Text & "t" & vbTab & "Azimuth" & vbTab & "Elevation" & vbCrLf
            .Text = .Text & "EUR_UTC" & vbTab & "deg" & vbTab & "deg" & vbCrLf
        End With
        ' The constellation export names each file after this caption.
        Report.Text = strSatName & " to " & strTarget & " - " & strTitle

        Call Update_Report_PrestoPlot(targetType)

        ProgressBar.Value = 0
        Text = "Attitude Analysis"
        Report.Show()
    End Sub

    Private Sub createGraph(ByVal targetType As Short)
        Dim strTitle, strSatName, strTarget As String
        Dim numberRows As Double

        NewGraph = New frmNewGraph
        strTitle = "Attitude Analysis Graph"
        strSatName = SATELLITES(intSelectedSat).SatName
        strTarget = TargetName(targetType)
        ' X counts 10-second rows from 1, as frmNewGraph reads the time of a point back.
        numberRows = (dblReportEnd - dblReportStart) * 86400 / 10 + 1

        With NewGraph.chrGraph
            .Series.Add("Serie1")
            .Series("Serie1").LegendText = "Azimuth"
            .Series("Serie1").ChartType = DataVisualization.Charting.SeriesChartType.Line
            .Series("Serie1").Color = Color.Red
            .Series("Serie1").BorderWidth = 2
            .Series("Serie1").MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
            .Series("Serie1").MarkerSize = 2
            .Series("Serie1").EmptyPointStyle.BorderWidth = 0
            .Series("Serie1").EmptyPointStyle.MarkerStyle = DataVisualization.Charting.MarkerStyle.None
            .Series.Add("Serie2")
            .Series("Serie2").LegendText = "Elevation"
            .Series("Serie2").ChartType = DataVisualization.Charting.SeriesChartType.Line
            .Series("Serie2").Color = Color.Green
            .Series("Serie2").BorderWidth = 2
            .Series("Serie2").MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
            .Series("Serie2").MarkerSize = 2
            .Series("Serie2").EmptyPointStyle.BorderWidth = 0
            .Series("Serie2").EmptyPointStyle.MarkerStyle = DataVisualization.Charting.MarkerStyle.None
            ' For one day, 8641 / 24 ≈ 360 rows, which gives one grid interval per hour of
            ' simulated time.
            .ChartAreas("ChartArea1").AxisX.Interval = numberRows / 24
            .ChartAreas("ChartArea1").AxisX2.Enabled = DataVisualization.Charting.AxisEnabled.False
            .ChartAreas("ChartArea1").AxisY.Enabled = DataVisualization.Charting.AxisEnabled.True
            .ChartAreas("ChartArea1").AxisY.Title = "Angle [deg]"
            .Titles("Title1").Text = strSatName & " satellite to " & strTarget & " - " & strTitle
            .Titles("Note").Text = "Simulation from " & GetDate(dblReportStart) & "   to   " & GetDate(dblReportEnd)
        End With
        NewGraph.Text = strSatName & " to " & strTarget & " - " & strTitle

        ' Update_Graph fills both series and shows the form.
        Call Update_Graph(targetType, numberRows)
    End Sub

    ''' <summary>
    ''' Puts the angles of Update_Report_PrestoPlot into the graph: its rows follow each other
    ''' from dblReportStart by dblTimeInterval, and a row holding only the time, where the target
    ''' is hidden, becomes a gap.
    ''' </summary>
    Private Sub Update_Graph(ByVal targetType As Short, ByRef numberRows As Double)
        Dim strRow() As String
        Dim value_graduation As Double
        Dim i, j As Integer

        ' A separate Report form is filled here only to be parsed. It is never shown, and it is
        ' disposed at the end.
        Report = New frmReport
        Call Update_Report_PrestoPlot(targetType)

        For i = 0 To Report.txtReport.Lines.Length - 1
            strRow = Split(Report.txtReport.Lines(i), vbTab)
            value_graduation = CDbl(i * dblTimeInterval / (dblReportEnd - dblReportStart) * (numberRows - 1)) + 1
            With NewGraph.chrGraph
                ' A line with three tab-separated fields holds time, azimuth and elevation, and
                ' both angles are plotted.
                If UBound(strRow) = 2 Then
                    .Series("Serie1").Points.AddXY(value_graduation, CDbl(strRow(1)))
                    .Series("Serie2").Points.AddXY(value_graduation, CDbl(strRow(2)))
                ElseIf strRow(0) <> "" Then
                    For j = 1 To 2
                        .Series("Serie" & j).Points.AddXY(value_graduation, 0)
                        .Series("Serie" & j).Points(.Series("Serie" & j).Points.Count - 1).IsEmpty = True
                    Next
                End If
            End With
        Next
        Report.Dispose()

        ProgressBar.Value = 0
        Text = "Attitude Analysis"
        ' The axis labels are made from the report period after all points are in.
        NewGraph.CreateAxesLabels(dblReportStart, dblReportEnd, NewGraph.chrGraph)
        NewGraph.Show()
    End Sub
End Class
