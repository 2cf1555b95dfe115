Imports Satorb2012
Imports System.Drawing

Public Class StationConstellationTests
    Private Function FindStation(ByVal name As String) As CGroundstation
        If STATIONS(0) Is Nothing Then Return Nothing
        Return STATIONS.FirstOrDefault(Function(s) s.StaName = name)
    End Function

    Private Sub FillStation(ByVal frm As frmStation, ByVal name As String, ByVal lon As String)
        frm.txtName.Text = name
        frm.txtLongitude.Text = lon : frm.txtLatitude.Text = "45" : frm.txtAltitude.Text = "250"
        frm.txtMinElevation.Text = "5" : frm.txtMaxElevation.Text = "90" : frm.txtMaxRange.Text = "3000"
    End Sub

    ''' <summary>
    ''' A new station goes to STATIONS, the main list and the selection; its altitude stays in
    ''' meters, so getPos puts it 0.25 km above the ellipsoid. Modifying it moves it, keeping its id.
    ''' </summary>
    Public Sub StationCreatedAndModifiedThroughOk()
        TestRunner.StartProgram()
        basDeclaration.blnIsNewSta = True
        Dim frm = Satorb2012.My.MyProject.Forms.frmStation
        frm.Show()
        FillStation(frm, "TestStation", "10")
        frm.colorSta.Color = Color.Red
        frm.cmdOk.PerformClick()
        TestRunner.Check(TestRunner.Messages.Count = 0, "message shown: " & String.Join(" | ", TestRunner.Messages))
        Dim sta As CGroundstation = FindStation("TestStation")
        TestRunner.Check(sta IsNot Nothing, "station not added")
        TestRunner.Check(sta.staPos.lon = 10 And sta.staPos.lat = 45 And sta.staPos.alt = 250, "position")
        TestRunner.Check(sta.staMinElevation = 5 And sta.staMaxElevation = 90 And sta.staMaxRange = 3000, "visibility")
        TestRunner.Check(sta.staColor = ColorTranslator.ToOle(Color.Red) And sta.staPlot <> 0, "graphics")
        Dim r As Double = sta.getPos(basProject.dblSimulationTime).Length
        TestRunner.Check(r > 6367.2 And r < 6368.2, "geocentric radius " & r)
        Dim main = Satorb2012.My.MyProject.Forms.frmMain
        TestRunner.Check(main.lstSta.Items.Contains("TestStation") And intSelectedSta = sta.staid, "main list")

        basDeclaration.blnIsNewSta = False
        frm = Satorb2012.My.MyProject.Forms.frmStation
        frm.Show()
        TestRunner.Check(frm.txtName.Text = "TestStation" And frm.txtAltitude.Text = "250", "loaded " & frm.txtName.Text)
        frm.txtLongitude.Text = "-20"
        frm.cmdOk.PerformClick()
        TestRunner.Check(TestRunner.Messages.Count = 0, "message shown: " & String.Join(" | ", TestRunner.Messages))
        TestRunner.Check(FindStation("TestStation") Is sta And sta.staPos.lon = -20 And STATIONS.Count(Function(s) s.StaName = "TestStation") = 1, "not moved")
        removeStation(sta.staid)
    End Sub

    ''' <summary>An empty or a taken name, or a longitude that is no number, leaves the dialog open and adds nothing.</summary>
    Public Sub StationRefusesEmptyOrUsedNameAndBadNumber()
        TestRunner.StartProgram()
        Dim sta As New CGroundstation
        Dim pos As tLonLat
        sta.construct("Taken", getNewStaID(), pos, 0, 90, 0, 1000, True)
        addStation(sta)
        Dim count As Integer = UBound(STATIONS)
        For Each attempt As String() In {New String() {"", "0"}, New String() {"Taken", "0"}, New String() {"Other", "east"}}
            TestRunner.Messages.Clear()
            basDeclaration.blnIsNewSta = True
            Dim frm = Satorb2012.My.MyProject.Forms.frmStation
            frm.Show()
            FillStation(frm, attempt(0), attempt(1))
            frm.cmdOk.PerformClick()
            TestRunner.Check(TestRunner.Messages.Count = 1, "'" & attempt(0) & "': " & String.Join(" | ", TestRunner.Messages))
            TestRunner.Check(frm.Visible And UBound(STATIONS) = count, "'" & attempt(0) & "' accepted")
            frm.Close()
        Next
        removeStation(sta.staid)
    End Sub

    ''' <summary>
    ''' A new constellation with two satellites is listed and selected in the main window, and its
    ''' members take its colour; an empty or taken name adds no constellation.
    ''' </summary>
    Public Sub ConstellationCreatedThroughOk()
        TestRunner.StartProgram()
        Dim sats As New List(Of CSatellite)
        For Each name As String In {"ConsSatA", "ConsSatB"}
            Dim sat As New CSatellite
            Dim orb As New COrbit
            sat.construct(name, getNewSatID(), Nothing, "Kepler", 0, 0, 0, False)
            orb.construct(getNewOrbitID(), sat, 7000, 0, 0, 0, 0, 0, dblSimulationStart, "", 0, 0, 0)
            addSatellite(sat)
            addOrbit(orb)
            sats.Add(sat)
        Next
        bInitialization = True
        refreshLists()
        bInitialization = False

        Dim count As Integer = If(CONSTELLATIONS(0) Is Nothing, 0, CONSTELLATIONS.Length)
        Dim frm = Satorb2012.My.MyProject.Forms.frmNewConstellation
        frm.Show()
        frm.txtConsName.Text = "TestCons"
        For Each sat As CSatellite In sats
            frm.lstSat.ClearSelected()
            frm.lstSat.SelectedIndex = frm.lstSat.Items.IndexOf(sat.SatName)
            frm.cmdAdd.PerformClick()
        Next
        frm.colorCons.Color = Color.Lime
        frm.cmdOk.PerformClick()
        TestRunner.Check(TestRunner.Messages.Count = 0, "message shown: " & String.Join(" | ", TestRunner.Messages))
        TestRunner.Check(CONSTELLATIONS.Length = count + 1 AndAlso CONSTELLATIONS(count).ConName = "TestCons", "constellation not added")
        Dim cons As CConstellation = CONSTELLATIONS(count)
        TestRunner.Check(cons.getSats.Length = 2 And intSelectedCons = cons.conID, "members or selection")
        For Each sat As CSatellite In sats
            TestRunner.Check(sat.satCons Is cons And sat.satColor = ColorTranslator.ToOle(Color.Lime), sat.SatName & " not a member")
        Next
        TestRunner.Check(Satorb2012.My.MyProject.Forms.frmMain.lstCons.Items.Contains("TestCons"), "main list")

        For Each name As String In {"", "TestCons"}
            TestRunner.Messages.Clear()
            frm = Satorb2012.My.MyProject.Forms.frmNewConstellation
            frm.Show()
            frm.txtConsName.Text = name
            frm.cmdOk.PerformClick()
            TestRunner.Check(TestRunner.Messages.Count = 1 And frm.Visible, "'" & name & "': " & String.Join(" | ", TestRunner.Messages))
            TestRunner.Check(CONSTELLATIONS.Length = count + 1 And intSelectedCons = cons.conID, "'" & name & "' added")
            frm.Close()
        Next

        removeConstellation(cons.conID, True)
        bInitialization = True
        refreshLists()
        bInitialization = False
    End Sub
End Class
