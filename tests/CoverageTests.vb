Imports Satorb2012

Public Class CoverageTests
    ' One satellite on a circular equatorial orbit at 700 km from 1 January 2020, so its ground
    ' track is the equator; frmCoverage is opened with it selected.
    Private Shared Function OpenWithEquatorialSatellite(ByRef sat As CSatellite) As frmCoverage
        TestRunner.StartProgram()
        Dim t As tUniversalTime
        t.wYear = 2020 : t.wMonth = 1 : t.wDay = 1
        Dim orb As New COrbit
        sat = New CSatellite
        sat.satid = getNewSatID()
        sat.SatName = "CoverageTestSat"
        sat.satPropagator = "Kepler"
        orb.construct(getNewOrbitID(), sat, 6378.137 + 700, 0, 0, 0, 0, 0, Convert_Gregorian_CNESJulian(t), "", 0, 0, 0)
        addSatellite(sat)
        addOrbit(orb)

        Dim frm = Satorb2012.My.MyProject.Forms.frmCoverage
        frm.Show()
        frm.lstSat.SelectedIndex = frm.lstSat.Items.IndexOf("CoverageTestSat")
        frm.txtMinElev.Text = "10"
        frm.txtStartDate.Text = "01-01-2020" : frm.txtStartTime.Text = "00:00:00"
        frm.txtEndDate.Text = "01-01-2020" : frm.txtEndTime.Text = "06:00:00"
        Return frm
    End Function

    ''' <summary>
    ''' Six hours on a 10-degree grid: every equator cell is covered, cells 40 degrees and more
    ''' from it never are, and their longest gap is the whole period; the map is saved in the project folder.
    ''' </summary>
    Public Sub ComputeCoversCellsUnderGroundTrackOnly()
        Dim sat As CSatellite = Nothing
        Dim frm = OpenWithEquatorialSatellite(sat)
        frm.txtResolution.Text = "10"
        frm.txtLonMin.Text = "-30" : frm.txtLonMax.Text = "30"
        frm.txtLatMin.Text = "-60" : frm.txtLatMax.Text = "60"
        frm.cmdCompute.PerformClick()

        TestRunner.Check(TestRunner.Messages.Count = 0, "message shown: " & String.Join(" | ", TestRunner.Messages))
        TestRunner.Check(frm.numberGridPoints = 7 * 13, "grid points: " & frm.numberGridPoints)
        TestRunner.Check(Not frm.isComputing And frm.ProgressBar1.Value = 100, "progress at " & frm.ProgressBar1.Value)
        For i As Integer = 0 To frm.numberGridPoints - 1
            Dim cell As String = frm.Grid(i).lon & "/" & frm.Grid(i).lat & ": " & frm.coverGridstat(i).PercentCoverage & " %, max gap " & frm.coverGridstat(i).MaxGapLength
            If frm.Grid(i).lat = 0 Then TestRunner.Check(frm.coverGridstat(i).PercentCoverage > 0, "equator cell not covered " & cell)
            If Math.Abs(frm.Grid(i).lat) >= 40 Then TestRunner.Check(frm.coverGridstat(i).PercentCoverage = 0 And frm.coverGridstat(i).MaxGapLength = 360, "far cell " & cell)
        Next
        Dim map = Satorb2012.My.MyProject.Forms.frmDisplayCoverage
        TestRunner.Check(displaycover IsNot Nothing AndAlso map.Visible, "map not shown")
        ' Save as proposes the map's name inside the new project's folder, the program's own.
        Dim image As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, map.Text & ".bmp")
        IO.File.Delete(image)
        TestRunner.Pump(1200)
        TestRunner.FileAnswer = ""
        map.mnuSave_Click(map.mnuSave, EventArgs.Empty)
        TestRunner.Check(IO.File.Exists(image), "map not saved as " & image & ": " & String.Join(" | ", TestRunner.Messages))

        Satorb2012.My.MyProject.Forms.frmDisplayCoverage.Close()
        frm.Close()
        removeSatellite(sat.satid)
    End Sub

    ''' <summary>The whole globe at 1 degree is more points than CreateGrid's Short counts: refused.</summary>
    Public Sub GridOverShortRangeIsRefused()
        Dim sat As CSatellite = Nothing
        Dim frm = OpenWithEquatorialSatellite(sat)
        frm.txtResolution.Text = "1"
        frm.txtLonMin.Text = "-180" : frm.txtLonMax.Text = "180"
        frm.txtLatMin.Text = "-90" : frm.txtLatMax.Text = "90"
        frm.cmdCompute.PerformClick()
        TestRunner.Pump(300)

        TestRunner.Check(TestRunner.Messages.Count = 1, "messages: " & String.Join(" | ", TestRunner.Messages))
        TestRunner.Check(Not frm.isComputing And frm.ProgressBar1.Value = 0, "computed anyway")

        frm.Close()
        removeSatellite(sat.satid)
    End Sub
End Class
