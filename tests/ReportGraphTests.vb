Imports Satorb2012
Imports System.Reflection

Public Class ReportGraphTests
    Private saveAs As String
    Private WithEvents dialogFiller As New Timer With {.Interval = 100}

    ''' <summary>Types saveAs into the open save dialog's file name box and presses Save.</summary>
    Private Sub dialogFiller_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles dialogFiller.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Text = "Save the report").ToList()
            Dim all As List(Of Control) = Descendants(f)
            all.OfType(Of ComboBox)().First(Function(c) c.Text.EndsWith(".txt")).Text = saveAs
            all.OfType(Of Button)().First(Function(b) b.Text = "Save").PerformClick()
        Next
    End Sub

    Private Function Descendants(ByVal c As Control) As List(Of Control)
        Dim list As New List(Of Control)
        For Each child As Control In c.Controls
            list.Add(child)
            list.AddRange(Descendants(child))
        Next
        Return list
    End Function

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
        saveAs = IO.Path.Combine(IO.Path.GetTempPath(), "SatorbReportTest.txt")
        IO.File.Delete(saveAs)
        dialogFiller.Start()
        rep.mnuSave_as.PerformClick()
        dialogFiller.Stop()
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
    ''' A click on a curve of a graph of 10-second rows shows the callout and the value box with the
    ''' point's value and time; a click beside the curves hides them.
    ''' </summary>
    Public Sub GraphClickShowsValueAndTime()
        TestRunner.StartProgram()
        Dim g As New frmNewGraph
        Dim start As Double = dblSimulationStart
        With g.chrGraph
            .Series.Add("Serie1")
            .Series("Serie1").ChartType = DataVisualization.Charting.SeriesChartType.Line
            .Series("Serie1").BorderWidth = 2
            ' One hour at 10 s, with X counting rows from 1.
            For row As Integer = 1 To 361
                .Series("Serie1").Points.AddXY(row, row * 0.25)
            Next
            .ChartAreas("ChartArea1").AxisX.Interval = 361 / 24
        End With
        g.CreateAxesLabels(start, start + 1 / 24, g.chrGraph)
        g.Show()
        TestRunner.Pump(200)

        ' Down the middle of the chart until the click falls on the line.
        Dim x As Integer = g.chrGraph.Width \ 2
        Dim y As Integer = Enumerable.Range(0, g.chrGraph.Height).First(Function(py) g.chrGraph.HitTest(x, py).ChartElementType = DataVisualization.Charting.ChartElementType.DataPoint)
        Dim n As Integer = g.chrGraph.HitTest(x, y).PointIndex
        Click(g.chrGraph, x, y)
        Dim expected As String = "Y : " & ((n + 1) * 0.25).ToString(".####") & vbNewLine & "X : " & GetDate(start + n * 10 / 86400)
        TestRunner.Check(g.lblValue.Text = expected And g.frmValue.Visible, "value box: " & g.lblValue.Text & " not " & expected)
        Dim callout = g.chrGraph.Annotations("annData")
        TestRunner.Check(callout.Visible And callout.Text = expected.Replace(vbNewLine, "\n") And callout.AnchorDataPoint Is g.chrGraph.Series("Serie1").Points(n), "callout: " & callout.Text)

        Click(g.chrGraph, 2, 2)
        TestRunner.Check(Not g.frmValue.Visible And Not callout.Visible, "still shown")
        g.Close()
    End Sub
End Class
