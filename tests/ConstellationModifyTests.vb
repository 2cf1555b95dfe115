Imports Satorb2012
Imports System.Drawing

Public Class ConstellationModifyTests
    ''' <summary>Clicks button, answering its message box with reply instead of Cancel.</summary>
    Private Sub Click(ByVal button As Button, ByVal reply As DialogResult)
        TestRunner.Answer = reply
        button.PerformClick()
        TestRunner.Answer = DialogResult.Cancel
    End Sub

    Private Function NewSat(ByVal name As String, ByVal cons As CConstellation, ByVal color As Color) As CSatellite
        Dim sat As New CSatellite
        Dim orb As New COrbit
        sat.construct(name, getNewSatID(), cons, "Kepler", ColorTranslator.ToOle(color), 0, 0, False)
        orb.construct(getNewOrbitID(), sat, 7000, 0, 0, 0, 0, 0, dblSimulationStart, "", 0, 0, 0)
        addSatellite(sat)
        addOrbit(orb)
        If cons IsNot Nothing Then cons.addSat(sat)
        Return sat
    End Function

    Private Function NewCons(ByVal name As String, ByVal ParamArray colors As Color()) As CConstellation
        Dim cons As New CConstellation
        cons.construct(name, getNewConsID())
        addConstellation(cons)
        For n As Integer = 0 To colors.Length - 1
            NewSat(name & "Sat" & n, cons, colors(n))
        Next
        Return cons
    End Function

    ''' <summary>What the main window does on activation: lists rebuilt, buttons enabled for the selection.</summary>
    Private Sub Refresh()
        bInitialization = True
        refreshLists()
        Satorb2012.My.MyProject.Forms.frmMain.Update_Frame()
        bInitialization = False
    End Sub

    ''' <summary>
    ''' The main window's Rem buttons: OK removes the selected station; for a constellation Cancel
    ''' keeps it, No removes it and frees its satellites, Yes removes it with its satellites.
    ''' </summary>
    Public Sub StationAndConstellationRemovedFromMain()
        TestRunner.StartProgram()
        Dim main = Satorb2012.My.MyProject.Forms.frmMain
        Dim sta As New CGroundstation
        Dim pos As tLonLat
        sta.construct("RemStation", getNewStaID(), pos, 0, 90, 0, 1000, True)
        addStation(sta)
        Refresh()
        Click(main.cmdRemove_Sta, DialogResult.OK)
        TestRunner.Check(TestRunner.Messages.Count = 1 And Not main.lstSta.Items.Contains("RemStation"), "station kept")
        TestRunner.Check(STATIONS(0) Is Nothing OrElse Not STATIONS.Any(Function(s) s.staid = sta.staid), "station in STATIONS")

        Dim cons As CConstellation = NewCons("RemCons", Color.Red, Color.Red)
        Dim sats As CSatellite() = cons.getSats.ToArray()
        Refresh()
        Click(main.cmdRemove_Cons, DialogResult.Cancel)
        TestRunner.Check(main.lstCons.Items.Contains("RemCons") And intSelectedCons = cons.conID, "removed on Cancel")
        Click(main.cmdRemove_Cons, DialogResult.No)
        TestRunner.Check(Not main.lstCons.Items.Contains("RemCons") And CONSTELLATIONS.All(Function(c) c Is Nothing OrElse c.conID <> cons.conID), "kept on No")
        TestRunner.Check(sats.All(Function(s) SATELLITES.Contains(s) And s.satCons Is Nothing), "satellites on No")

        cons = NewCons("RemCons2", Color.Red, Color.Red, Color.Red)
        sats = cons.getSats.ToArray()
        Refresh()
        Click(main.cmdRemove_Cons, DialogResult.Yes)
        TestRunner.Check(Not main.lstCons.Items.Contains("RemCons2") And sats.All(Function(s) Not SATELLITES.Contains(s) And Not main.lstSat.Items.Contains(s.SatName)), "satellites on Yes")
        For Each s As CSatellite In SATELLITES.Where(Function(x) x IsNot Nothing AndAlso x.SatName.StartsWith("RemCons")).ToList()
            removeSatellite(s.satid)
        Next
        Refresh()
    End Sub

    ''' <summary>
    ''' Modify from the main window: a free satellite is added, a member taken out, the name, colour
    ''' and footprint changed; Ok writes them to the members and frees the one taken out.
    ''' </summary>
    Public Sub ConstellationModifiedThroughOk()
        TestRunner.StartProgram()
        Dim cons As CConstellation = NewCons("ModCons", Color.Red, Color.Red)
        Dim a As CSatellite = cons.getSats(0), b As CSatellite = cons.getSats(1)
        Dim c As CSatellite = NewSat("ModFree", Nothing, Color.Green)
        intSelectedCons = cons.conID
        Refresh()
        Satorb2012.My.MyProject.Forms.frmMain.cmdModify_Cons.PerformClick()
        Dim frm = Satorb2012.My.MyProject.Forms.frmModifyConstellation
        TestRunner.Check(frm.Visible And frm.txtConsName.Text = "ModCons" And frm.lstCons.Items.Count = 2 And frm.lstSat.Items.Contains("ModFree"), "loaded")
        TestRunner.Check(Not frm.chkColorByPlane.Checked And frm.colorCons.Color.ToArgb = Color.Red.ToArgb, "colour loaded")
        frm.lstSat.ClearSelected()
        frm.lstSat.SelectedIndex = frm.lstSat.Items.IndexOf("ModFree")
        frm.cmdAdd.PerformClick()
        frm.lstCons.ClearSelected()
        frm.lstCons.SelectedIndex = frm.lstCons.Items.IndexOf(a.SatName)
        frm.cmdRemove.PerformClick()
        frm.txtConsName.Text = "ModCons2"
        frm.colorCons.Color = Color.Blue
        frm.chkShowFootprint.Checked = True
        frm.cmdOk.PerformClick()
        TestRunner.Check(TestRunner.Messages.Count = 0 And Not frm.Visible, "message shown: " & String.Join(" | ", TestRunner.Messages))
        TestRunner.Check(cons.ConName = "ModCons2" And cons.getSats.Length = 2 And cons.getSats.Contains(b) And cons.getSats.Contains(c), "members")
        TestRunner.Check(a.satCons Is Nothing And c.satCons Is cons, "satCons")
        For Each s As CSatellite In {b, c}
            TestRunner.Check(s.satColor = ColorTranslator.ToOle(Color.Blue) And s.satFootprint <> 0, s.SatName & " colour or footprint")
        Next
        TestRunner.Check(a.satColor = ColorTranslator.ToOle(Color.Red), "colour of the one taken out")
        removeConstellation(cons.conID, True)
        removeSatellite(a.satid)
        Refresh()
    End Sub

    ''' <summary>
    ''' Members of different colours open with colour by plane on, and Ok then keeps each colour,
    ''' whichever member differs.
    ''' </summary>
    Public Sub ColourByPlaneKeepsMemberColours()
        TestRunner.StartProgram()
        Dim cons As CConstellation = NewCons("PlaneCons", Color.Red, Color.Blue)
        intSelectedCons = cons.conID
        Refresh()
        Dim frm = Satorb2012.My.MyProject.Forms.frmModifyConstellation
        frm.Show()
        TestRunner.Check(frm.chkColorByPlane.Checked, "colour by plane off")
        frm.cmdOk.PerformClick()
        TestRunner.Check(cons.getSats(1).satColor = ColorTranslator.ToOle(Color.Blue), "colour lost")
        removeConstellation(cons.conID, True)
        Refresh()
    End Sub
End Class
