Imports Satorb2012
Imports System.Reflection

Public Class ReportGraphTests
    ''' <summary>A left click at (x, y) on the control, as the window system delivers it.</summary>
    Private Sub Click(ByVal c As Control, ByVal x As Integer, ByVal y As Integer)
        Dim wndProc As MethodInfo = GetType(Control).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance)
        Dim pos As New IntPtr(y << 16 Or x)
        wndProc.Invoke(c, {Message.Create(c.Handle, &H201, New IntPtr(1), pos)})
        wndProc.Invoke(c, {Message.Create(c.Handle, &H202, IntPtr.Zero, pos)})
        TestRunner.Pump(100)
    End Sub

    ''' <summary>File > Save as writes the report to the .txt file chosen; Copy in the box's menu copies the selection.</summary>
    Public Sub ReportSavedAsTextAndCopied()
        TestRunner.StartProgram()
        Dim rep As New frmReport
        rep.Text = "Test report"
        rep.txtReport.Text = "Position Velocity Ephemeris" & vbLf & "14/12/2026  00:00:00" & vbTab & "7078.136"
        rep.Show()
        Dim saveAs As String = IO.Path.Combine(IO.Path.GetTempPath(), "SatorbReportTest.txt")
        IO.File.Delete(saveAs)
        TestRunner.FileAnswer = saveAs
        rep.mnuSave_as.PerformClick()
        TestRunner.Check(IO.File.Exists(saveAs), "not saved")
        TestRunner.Check(IO.File.ReadAllText(saveAs).TrimEnd() = rep.txtReport.Text.Replace(vbLf, Environment.NewLine), "saved: " & IO.File.ReadAllText(saveAs))
        IO.File.Delete(saveAs)

        Clipboard.Clear()
        rep.txtReport.Select(0, 27)
        rep.ContextMenuStrip1.Show(rep.txtReport, 10, 10)
        TestRunner.Pump(100)
        Dim item As Rectangle = rep.EeeToolStripMenuItem.Bounds
        Click(rep.ContextMenuStrip1, item.X + 5, item.Y + 5)
        TestRunner.Check(Clipboard.GetText() = "Position Velocity Ephemeris", "clipboard: " & Clipboard.GetText())
        rep.Close()
    End Sub

    ''' <summary>
    ''' A click on a curve of the ephemeris graph (10-minute rows) shows the callout and the value box
    ''' with the point's value and time; a click beside the curves hides them.
    ''' </summary>
    Public Sub GraphClickShowsValueAndTime()
        TestRunner.StartProgram()
        Dim sat As New CSatellite
        Dim orb As New COrbit
        sat.construct("GraphClickSat", getNewSatID(), Nothing, "Kepler", 0, 0, 0, False)
        orb.construct(getNewOrbitID(), sat, 7078.137, 0, 0, 0, 0, 0, dblSimulationStart, "", 0, 0, 0)
        addSatellite(sat)
        addOrbit(orb)
        intSelectedSat = sat.satid
        refreshLists()
        Dim start As Double = dblSimulationStart
        Satorb2012.My.MyProject.Forms.frmMain.cmdAnalyseEph.PerformClick()
        Dim eph = Satorb2012.My.MyProject.Forms.frmEphemeris
        eph.cmdGraph.PerformClick()
        Dim g As frmNewGraph = Application.OpenForms.OfType(Of frmNewGraph)().Last()
        TestRunner.Pump(200)

        ' Down the middle of the chart until the click falls on a curve.
        Dim x As Integer = g.chrGraph.Width \ 2
        Dim y As Integer = Enumerable.Range(0, g.chrGraph.Height).First(Function(py) g.chrGraph.HitTest(x, py).ChartElementType = DataVisualization.Charting.ChartElementType.DataPoint)
        Dim hit = g.chrGraph.HitTest(x, y)
        Dim n As Integer = hit.PointIndex
        Click(g.chrGraph, x, y)
        Dim expected As String = "Y : " & hit.Series.Points(n).YValues(0).ToString(".####") & vbNewLine & "X : " & GetDate(start + n * 10 / 1440)
        TestRunner.Check(g.lblValue.Text = expected And g.frmValue.Visible, "value box: " & g.lblValue.Text & " not " & expected)
        Dim callout = g.chrGraph.Annotations("annData")
        TestRunner.Check(callout.Visible And callout.Text = expected.Replace(vbNewLine, "\n") And callout.AnchorDataPoint Is hit.Series.Points(n), "callout: " & callout.Text)

        Click(g.chrGraph, 2, 2)
        TestRunner.Check(Not g.frmValue.Visible And Not callout.Visible, "still shown")
        g.Close()
        eph.Close()
    End Sub
End Class
