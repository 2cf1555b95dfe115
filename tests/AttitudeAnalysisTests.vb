Imports Satorb2012

Public Class AttitudeAnalysisTests
    ' A satellite on a circular Kepler orbit of 7000 km, made and added as a loaded project adds
    ' one; the last one added is the analysed satellite.
    Private Shared Function NewSatellite(name As String, meanAnomaly As Double) As CSatellite
        Dim sat As New CSatellite
        sat.construct(name, getNewSatID(), Nothing, "Kepler", 0, 0, 0, False)
        addSatellite(sat)
        Dim orb As New COrbit
        orb.construct(getNewOrbitID(), sat, 7000, 0, 50, 0, 30, meanAnomaly, dblSimulationStart, "", 0, 0, 0)
        addOrbit(orb)
        Return sat
    End Function

    ' Opens the form from the main window with the principal axis y on nadir and the secondary
    ' axis x on the velocity, then clicks the button.
    Private Shared Function RunAttitudeAnalysis(button As String) As frmAttitudeAnalysis
        Dim main = Satorb2012.My.MyProject.Forms.frmMain
        main.cmdAnalyseAtt_Click(main.cmdAnalyseAtt, EventArgs.Empty)
        Dim att = Satorb2012.My.MyProject.Forms.frmAttitudeAnalysis
        TestRunner.Pump(100)
        att.cmbPrinAxis.Text = "y"
        att.cmbPrinOrient.Text = "nadir"
        att.cmbOptAxis.Text = "x"
        att.cmbOptOrient.Text = "velocity"
        If button = "cmdOtherGraph" Then att.cmbOther.Text = "earth"
        CType(att.Controls.Find(button, True)(0), Button).PerformClick()
        TestRunner.Pump(100)
        Return att
    End Function

    Private Shared Sub CloseAll(ParamArray sats() As CSatellite)
        For Each f As Form In New List(Of Form)(Application.OpenForms.Cast(Of Form)())
            If TypeOf f Is frmReport Or TypeOf f Is frmNewGraph Or TypeOf f Is frmAttitudeAnalysis Then f.Close()
        Next
        For Each s As CSatellite In sats
            removeSatellite(s.satid)
        Next
    End Sub

    ''' <summary>
    ''' Seen from a satellite 20° behind another on the same circular orbit, the other lies along
    ''' the chord: 10° off the horizontal towards nadir (the y axis, elevation 90°) and along the
    ''' velocity (the x axis, azimuth 90°), for the whole day at the 10-minute step.
    ''' </summary>
    Public Sub SatelliteReportGivesChordAngles()
        TestRunner.StartProgram()
        Dim ahead = NewSatellite("AHEAD", 20)
        Dim sat = NewSatellite("ANALYSED", 0)
        Try
            TestRunner.LeaveTimeBesideBadDate(RunAttitudeAnalysis("cmdSatReport"))
            Dim report = Application.OpenForms.OfType(Of frmReport)().Single()
            TestRunner.Check(report.Text = "ANALYSED to AHEAD satellite - Attitude Analysis Report", "caption: " & report.Text)
            Dim rows = report.txtReport.Lines.Where(Function(l) l.Split(vbTab).Length = 3 And Not l.StartsWith("Time")).ToList()
            TestRunner.Check(rows.Count >= 144 And rows.Count <= 145, rows.Count & " rows")
            For Each row In rows
                Dim azimuth As Double = CDbl(row.Split(vbTab)(1))
                Dim elevation As Double = CDbl(row.Split(vbTab)(2))
                TestRunner.Check(Math.Abs(azimuth - 90) < 0.0001 And Math.Abs(elevation - 10) < 0.0001, "row " & row)
            Next
        Finally
            CloseAll(sat, ahead)
        End Try
    End Sub

    ''' <summary>With nadir on the y axis, the Earth's centre stays at elevation 90° on the graph.</summary>
    Public Sub EarthGraphStaysAtNadirAxis()
        TestRunner.StartProgram()
        Dim sat = NewSatellite("ANALYSED", 0)
        Try
            RunAttitudeAnalysis("cmdOtherGraph")
            Dim graph = Application.OpenForms.OfType(Of frmNewGraph)().Single()
            Dim elevation = graph.chrGraph.Series("Serie2").Points
            TestRunner.Check(elevation.Count >= 144 And elevation.Count <= 145 And graph.chrGraph.Series("Serie1").Points.Count = elevation.Count, elevation.Count & " points")
            TestRunner.Check(elevation.All(Function(p) Math.Abs(p.YValues(0) - 90) < 0.000001), "elevation off 90°")
            TestRunner.Check(Math.Abs(elevation(143).XValue - 8581) < 0.000001, "144th point at x " & elevation(143).XValue)
        Finally
            CloseAll(sat)
        End Try
    End Sub
End Class
