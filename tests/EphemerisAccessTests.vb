Imports Satorb2012

Public Class EphemerisAccessTests
    ''' <summary>A satellite on a circular equatorial orbit at 700 km, listed and selected in the main window.</summary>
    Private Function NewSatellite(ByVal name As String, ByVal meanAnomaly As Double) As CSatellite
        Dim sat As New CSatellite
        Dim orb As New COrbit
        sat.construct(name, getNewSatID(), Nothing, "Kepler", 0, 0, 0, False)
        orb.construct(getNewOrbitID(), sat, 6378.137 + 700, 0, 0, 0, 0, meanAnomaly, dblSimulationStart, "", 0, 0, 0)
        addSatellite(sat)
        addOrbit(orb)
        intSelectedSat = sat.satid
        refreshLists()
        Return sat
    End Function

    ''' <summary>The value ending the report line of the given time, column col (0 = first after the time).</summary>
    Private Function Column(ByVal line As String, ByVal col As Integer) As Double
        Dim parts As String() = line.Substring(20).Split({" "c, vbTab(0)}, StringSplitOptions.RemoveEmptyEntries)
        Return CDbl(parts(col))
    End Function

    ''' <summary>
    ''' Issue 5: the position/velocity graph of one day at 10 min holds 145 rows in each of its six
    ''' series, and each row is the satellite's position and velocity at its time.
    ''' </summary>
    Public Sub EphemerisGraphHoldsComputedPoints()
        TestRunner.StartProgram()
        Dim sat As CSatellite = NewSatellite("EphGraphSat", 0)
        Satorb2012.My.MyProject.Forms.frmMain.cmdAnalyseEph.PerformClick()
        Dim eph = Satorb2012.My.MyProject.Forms.frmEphemeris
        eph.cmdGraph.PerformClick()
        Dim g As frmNewGraph = Application.OpenForms.OfType(Of frmNewGraph)().Last()
        Dim names As String() = {"x", "y", "z", "v_x", "v_y", "v_z"}
        For k As Integer = 1 To 6
            Dim s = g.chrGraph.Series("Serie" & k)
            TestRunner.Check(s.Points.Count = 145 And s.LegendText = names(k - 1), "Serie" & k & ": " & s.Points.Count & " " & s.LegendText)
            For Each row As Integer In {1, 37, 145}
                Dim t As Double = dblSimulationStart + (row - 1) * 10 / 1440
                Dim v As CVector = If(k <= 3, sat.getPos(t), sat.getVel(t))
                Dim expected As Double = {v.X, v.Y, v.Z}((k - 1) Mod 3)
                TestRunner.Check(s.Points(row - 1).XValue = row And Math.Abs(s.Points(row - 1).YValues(0) - expected) < 0.000001, "Serie" & k & " row " & row & ": " & s.Points(row - 1).YValues(0) & " not " & expected)
            Next
        Next
        TestRunner.Check(g.chrGraph.ChartAreas("ChartArea1").AxisX.CustomLabels.Count > 0 And g.Visible, "graph not shown with time labels")
        g.Close()
        TestRunner.LeaveTimeBesideBadDate(eph)
        eph.Close()
        removeSatellite(sat.satid)
    End Sub

    ''' <summary>
    ''' The longitude/latitude/altitude report over a day follows the ground track: each row is the
    ''' geodetic position at its time, and 10 min move the equatorial satellite 36.45 - 2.51 =
    ''' 33.94 degrees east. The eclipse report then finds one shadow of about 34 min per 98.8 min orbit,
    ''' at its own 10 s step: the next report steps as the box says again.
    ''' </summary>
    Public Sub EphemerisReportsFollowGroundTrackAndEclipses()
        TestRunner.StartProgram()
        Dim sat As CSatellite = NewSatellite("EphReportSat", 0)
        Satorb2012.My.MyProject.Forms.frmMain.cmdAnalyseEph.PerformClick()
        Dim eph = Satorb2012.My.MyProject.Forms.frmEphemeris
        eph.optTypeReport_2.Checked = True
        eph.cmdReport.PerformClick()
        Dim rep As frmReport = Application.OpenForms.OfType(Of frmReport)().Last()
        Dim rows As String() = rep.txtReport.Lines.Skip(5).Where(Function(l) l <> "").ToArray()
        TestRunner.Check(rows.Length >= 144, rows.Length & " rows")
        For i As Integer = 0 To rows.Length - 1
            Dim pos As tLonLat = sat.getGeodeticPos(dblSimulationStart + i * 10 / 1440)
            TestRunner.Check(Math.Abs(Column(rows(i), 0) - pos.lon) < 0.001 And Math.Abs(Column(rows(i), 2) - 700) < 0.01, "row " & rows(i) & " not " & pos.lon)
            If i > 0 Then
                Dim moved As Double = (Column(rows(i), 0) - Column(rows(i - 1), 0) + 360) Mod 360
                TestRunner.Check(Math.Abs(moved - 33.94) < 0.02, "row " & i & " moved " & moved)
            End If
        Next
        rep.Close()

        eph.optTypeReport_3.Checked = True
        eph.cmdReport.PerformClick()
        rep = Application.OpenForms.OfType(Of frmReport)().Last()
        Dim eclipses As String() = rep.txtReport.Lines.Where(Function(l) l.StartsWith("1") And l.Length > 50).ToArray()
        TestRunner.Check(eclipses.Length = 15, eclipses.Length & " eclipses")
        For Each l As String In eclipses
            TestRunner.Check(Math.Abs(CDbl(l.Substring(50)) - 34) < 0.5, "eclipse " & l)
        Next
        TestRunner.Check(rep.txtReport.Text.Contains("Maximum Eclipse Duration = 34.0 min"), "no summary")
        rep.Close()

        eph.optTypeReport_2.Checked = True
        eph.cmdReport.PerformClick()
        rep = Application.OpenForms.OfType(Of frmReport)().Last()
        TestRunner.Check(rep.txtReport.Lines.Skip(5).Count(Function(l) l <> "") = rows.Length, "after the eclipse report the interval in the box is not used")
        rep.Close()
        eph.Close()
        removeSatellite(sat.satid)
    End Sub

    ''' <summary>
    ''' A station on the equator under two equatorial satellites half an orbit apart: each passes
    ''' over it every 106 min for 12.5 min, the az/el/range graph stays above the 5 degree mask, and
    ''' the visible count of the constellation is 1 during the 27 passes and 0 between them.
    ''' </summary>
    Public Sub AccessReportGraphAndVisibleCount()
        TestRunner.StartProgram()
        Dim sats As CSatellite() = {NewSatellite("AccSatA", 0), NewSatellite("AccSatB", 180)}
        Dim sta As New CGroundstation
        Dim pos As tLonLat
        sta.construct("AccSta", getNewStaID(), pos, 5, 90, 0, 3000, True)
        addStation(sta)
        intSelectedSat = sats(0).satid
        intSelectedSta = sta.staid
        refreshLists()
        Dim main = Satorb2012.My.MyProject.Forms.frmMain
        main.cmdAnalyseAcc.PerformClick()
        Dim acc = Satorb2012.My.MyProject.Forms.frmAccessStation
        acc.cmdReport.PerformClick()
        Dim rep As frmReport = Application.OpenForms.OfType(Of frmReport)().Last()
        Dim passes As String() = rep.txtReport.Lines.Where(Function(l) l.StartsWith("  ") And l.Contains(vbTab)).ToArray()
        TestRunner.Check(passes.Length = 14, passes.Length & " passes")
        For Each l As String In passes
            TestRunner.Check(Math.Abs(CDbl(l.Split(vbTab(0))(3)) - 12.46) < 0.05, "pass " & l)
        Next
        rep.Close()

        acc.optTypeReport_2.Checked = True
        acc.cmdGraph.PerformClick()
        Dim g As frmNewGraph = Application.OpenForms.OfType(Of frmNewGraph)().Last()
        Dim elevations = g.chrGraph.Series("Serie2").Points.Where(Function(p) Not p.IsEmpty).Select(Function(p) p.YValues(0)).ToList()
        TestRunner.Check(elevations.Count > 14 * 70 And elevations.Min() >= 4.9 And elevations.Max() > 80, elevations.Count & " points, " & elevations.Min() & " to " & elevations.Max())
        g.Close()
        TestRunner.LeaveTimeBesideBadDate(acc)
        acc.Close()

        Dim frm = Satorb2012.My.MyProject.Forms.frmNewConstellation
        frm.Show()
        frm.txtConsName.Text = "AccCons"
        For Each sat As CSatellite In sats
            frm.lstSat.ClearSelected()
            frm.lstSat.SelectedIndex = frm.lstSat.Items.IndexOf(sat.SatName)
            frm.cmdAdd.PerformClick()
        Next
        frm.cmdOk.PerformClick()
        main.cmdAnalyseAcc.PerformClick()
        acc = Satorb2012.My.MyProject.Forms.frmAccessStation
        acc.lstConst.SelectedIndex = acc.lstConst.Items.IndexOf("AccCons")
        acc.optTypeReport_4.Checked = True
        acc.cmdGraph.PerformClick()
        g = Application.OpenForms.OfType(Of frmNewGraph)().Last()
        Dim counts = g.chrGraph.Series("Serie1").Points.Select(Function(p) p.YValues(0)).ToList()
        ' 27 passes of about 75 rows of 10 s each.
        Dim visible As Integer = counts.Where(Function(c) c = 1).Count()
        TestRunner.Check(counts.Count = 8641 And counts.Max() = 1 And Math.Abs(visible - 27 * 75) < 30, counts.Count & " rows, " & visible & " visible")
        g.Close()
        acc.Close()
        TestRunner.Check(TestRunner.Messages.Count = 0, "message shown: " & String.Join(" | ", TestRunner.Messages))
        removeConstellation(CONSTELLATIONS.First(Function(c) c.ConName = "AccCons").conID, True)
        removeStation(sta.staid)
        refreshLists()
    End Sub
End Class
