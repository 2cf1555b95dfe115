Imports Satorb2012
Imports System.Reflection

Public Class ManeuverTests
    Private Const MU As Double = 398600.8

    Private Sub Raise(ByVal frm As Object, ByVal handler As String)
        frm.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm, New Object() {frm, EventArgs.Empty})
    End Sub

    Private Function Field(ByVal frm As Object, ByVal name As String) As Object
        Return frm.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(frm)
    End Function

    Private Function NewSat(ByVal name As String, ByVal a As Double, ByVal i As Double, ByVal m As Double, Optional ByVal raan As Double = 0) As CSatellite
        Dim sat As New CSatellite
        Dim orb As New COrbit
        sat.construct(name, getNewSatID(), Nothing, "Kepler", 0, 0, 0, False)
        orb.construct(getNewOrbitID(), sat, a, 0, i, 0, raan, m, dblSimulationTime, "", 0, 0, 0)
        addSatellite(sat)
        addOrbit(orb)
        intSelectedSat = sat.satid
        bInitialization = True
        refreshLists()
        bInitialization = False
        Return sat
    End Function

    Private Function Circular(ByVal a As Double, ByVal i As Double, ByVal raan As Double, ByVal m As Double) As tOrbit
        Dim orb As tOrbit
        orb.SemiMajor_Axis = a : orb.Inclination = i : orb.RAAN = raan : orb.Mean_Anomaly = m
        orb.epoch = dblSimulationTime
        Return orb
    End Function

    ''' <summary>A burn along track added to the project, and the maneuver list shown again.</summary>
    Private Sub AddBurn(ByVal sat As CSatellite, ByVal dv As Double, ByVal t As Double)
        Dim man As New CManeuver, v As New CVector
        v.Y = dv
        man.construct(sat, v, t)
        addManeuver(man)
        Satorb2012.My.MyProject.Forms.frmManeuver.ShowManeuvers(sat.satid)
    End Sub

    ''' <summary>
    ''' ALPHA, the satellite to maneuver, and BETA beside it, whose track the display refresh draws last;
    ''' ALPHA is selected, so the side panel shows it.
    ''' </summary>
    Private Function AlphaBesideBeta(ByVal a As Double, ByVal i As Double) As CSatellite
        Dim alpha As CSatellite = NewSat("ALPHA", a, i, 0)
        NewSat("BETA", 7500, 60, 0, 30)
        intSelectedSat = alpha.satid
        Return alpha
    End Function

    ''' <summary>The orbital elements the side panel shows for the selected satellite at time t.</summary>
    Private Function SidePanel(ByVal t As Double) As String
        Dim main = Satorb2012.My.MyProject.Forms.frmMain
        dblSimulationTime = t
        main.optSatDisplay_1.Checked = True
        main.Update_Frame()
        Return main.txtDynDisplSat.Text
    End Function

    Private Function SatOrbits(ByVal sat As CSatellite) As List(Of COrbit)
        Return ORBITS.Where(Function(o) o IsNot Nothing AndAlso o.satid = sat.satid).ToList()
    End Function

    ''' <summary>
    ''' From the main window, with the display refresh ticking between Next, Compute and Ok: a
    ''' Hohmann transfer from 7000 to 8000 km gives 0.247476 + 0.239347 km/s, 3232 s apart; Ok lists
    ''' both burns and adds both orbits; the side panel shows the transfer orbit (7500 km, e 0.067)
    ''' between the burns and the circular 8000 km orbit after burn B; Remove takes away the chosen burn.
    ''' </summary>
    Public Sub HohmannAddedThroughOkAndRemoved()
        TestRunner.StartProgram()
        Dim sat As CSatellite = AlphaBesideBeta(7000, 50)
        Dim main = Satorb2012.My.MyProject.Forms.frmMain
        main.cmdAnalyseMan.PerformClick()
        Dim list = Satorb2012.My.MyProject.Forms.frmManeuver
        TestRunner.Check(list.Visible And list.DataManeuver.RowCount = 0 And list.lblManeuvers.Text.StartsWith("No maneuvers"), "list " & list.lblManeuvers.Text)
        list.cmdNew_Maneuver.PerformClick()
        Dim frm = Satorb2012.My.MyProject.Forms.frmCreateManeuver
        frm.cmdNext.PerformClick()
        TestRunner.Pump(1200)
        ' An eccentricity of 1.5 is refused and not kept.
        frm.txtNewE.Text = "1.5"
        Raise(frm, "txtNewE_Leave")
        TestRunner.Check(TestRunner.Messages.Count = 1 And NewOrbit.Eccentricity < 0.001 And NewOrbit.SemiMajor_Axis = 7000, "e " & NewOrbit.Eccentricity & ", a " & NewOrbit.SemiMajor_Axis)
        frm.txtNewE.Text = "0"
        Raise(frm, "txtNewE_Leave")
        TestRunner.Messages.Clear()
        frm.txtNewA.Text = "8000"
        Raise(frm, "txtNewA_Leave")
        TestRunner.Pump(1200)
        frm.cmdCompute.PerformClick()
        Dim m1 As tManeuver = Field(frm, "maneuver1"), m2 As tManeuver = Field(frm, "maneuver2")
        TestRunner.Check(frm.lblDescription.Text.Contains("DeltaV A = 0.24747") And frm.lblDescription.Text.Contains("DeltaV B = 0.23934") And frm.lblDescription.Text.Contains("Total time = 3232.0 s"), frm.lblDescription.Text)
        TestRunner.Pump(1200)
        Dim orbitCount As Integer = SatOrbits(sat).Count
        frm.cmdOk.PerformClick()
        TestRunner.Check(TestRunner.Messages.Count = 0, "message shown: " & String.Join(" | ", TestRunner.Messages))
        TestRunner.Check(SatOrbits(sat).Count = orbitCount + 2, "orbits added")
        TestRunner.Check(list.DataManeuver.RowCount = 2 And Math.Abs(CDbl(list.txtTotal.Text) - 0.486823) < 0.00001, "total " & list.txtTotal.Text)
        Dim panel As String = SidePanel((m1.time + m2.time) / 2)
        TestRunner.Check(panel.Contains("S-major Axis 7500.0 km") And panel.Contains("Eccentricity 0.067") And panel.Contains("Inclination  50.0"), "between the burns: " & panel)
        panel = SidePanel(m2.time + 1 / 24)
        TestRunner.Check(panel.Contains("S-major Axis 8000.0 km") And panel.Contains("Eccentricity 0.000") And panel.Contains("Inclination  50.0"), "after burn B: " & panel)
        list.DataManeuver.ClearSelection()
        list.DataManeuver.Rows(1).Selected = True
        list.cmdRemove_Maneuver.PerformClick()
        TestRunner.Check(list.DataManeuver.RowCount = 1 AndAlso MANEUVERS.Count(Function(m) m IsNot Nothing AndAlso m.satid = sat.satid) = 1, "removed")
        TestRunner.Check(Math.Abs(CDbl(list.DataManeuver.Rows(0).Cells(3).Value) - 0.247476) < 0.000001, "kept the first burn")
        ' A burn added after an earlier one was removed gets an id of its own: removing it keeps the others.
        AddBurn(sat, 0.001, m2.time + 1)
        list.DataManeuver.ClearSelection()
        list.DataManeuver.Rows(0).Selected = True
        list.cmdRemove_Maneuver.PerformClick()
        AddBurn(sat, 0.002, m2.time + 2)
        list.DataManeuver.ClearSelection()
        list.DataManeuver.Rows(1).Selected = True
        list.cmdRemove_Maneuver.PerformClick()
        TestRunner.Check(list.DataManeuver.RowCount = 1 AndAlso CDbl(list.DataManeuver.Rows(0).Cells(3).Value) = 0.001, "kept " & list.DataManeuver.Rows(0).Cells(3).Value)
        list.Close()
        main.NewProject()
    End Sub

    ''' <summary>
    ''' One-tangent burn, raising (7000 to 14000 km, arrival at 160 deg) and lowering (14000 to
    ''' 10000 km, arrival at 250 deg): the second burn falls within the first transfer revolution
    ''' and leaves the circular target orbit.
    ''' </summary>
    Public Sub OneTangentSecondBurnWithinTransfer()
        TestRunner.StartProgram()
        For Each c As Double() In {New Double() {7000, 14000, 160, 4362}, New Double() {14000, 10000, 250, 3228}}
            Dim old As tOrbit = Circular(c(0), 28.5, 0, 0), target As tOrbit = Circular(c(1), 28.5, 0, 0), transfer As tOrbit
            Dim m1, m2 As tManeuver
            OneTangent_Burn(old, target, transfer, c(2), m1, m2)
            Dim tof As Double = (m2.time - m1.time) * 86400
            TestRunner.Check(Math.Abs(tof - c(3)) < 10, c(0) & ": time of flight " & tof)
            TestRunner.Check(Math.Abs(target.SemiMajor_Axis - c(1)) < 5 And target.Eccentricity < 0.001, c(0) & ": final orbit")
        Next
    End Sub

    ''' <summary>
    ''' Plane changes on a 7000 km orbit: 28.5 to 30 deg inclination costs 2v sin(0.75 deg), at
    ''' either node; plus or minus 10 deg of RAAN at 28.5 deg costs 2v sin(theta/2), with the
    ''' rotation theta = 4.77 deg.
    ''' </summary>
    Public Sub PlaneChangesReachTheNewPlane()
        TestRunner.StartProgram()
        Dim v As Double = Math.Sqrt(MU / 7000)
        For Each m As Double In {200, 100}
            Dim old As tOrbit = Circular(7000, 28.5, 0, m), target As tOrbit = Circular(7000, 30, 0, m), man As tManeuver
            inclination_only(old, target, man)
            TestRunner.Check(Math.Abs(man.deltaV.Length - 2 * v * Math.Sin(0.75 * Math.PI / 180)) < 0.0001, "inclination burn")
            TestRunner.Check(Math.Abs(target.Inclination - 30) < 0.01 And Math.Abs(target.SemiMajor_Axis - 7000) < 1, m & ": inclination " & target.Inclination)
        Next
        ' From the equator, where every point is a node, 0 to 10 deg costs 2v sin(5 deg).
        Dim flat As tOrbit = Circular(7000, 0, 0, 0), tilted As tOrbit = Circular(7000, 10, 0, 0), burn As tManeuver
        inclination_only(flat, tilted, burn)
        TestRunner.Check(Math.Abs(burn.deltaV.Length - 2 * v * Math.Sin(5 * Math.PI / 180)) < 0.0001 And Math.Abs(tilted.Inclination - 10) < 0.01, "from the equator: " & tilted.Inclination)
        For Each d As Double In {10, -10}
            Dim old As tOrbit = Circular(7000, 28.5, 20, 0), target As tOrbit = Circular(7000, 28.5, 20 + d, 0), man As tManeuver
            RAAN_only(old, target, man)
            TestRunner.Check(Math.Abs(man.deltaV.Length - 2 * v * Math.Sin(4.767 / 2 * Math.PI / 180)) < 0.0001, d & ": node burn")
            TestRunner.Check(Math.Abs(target.RAAN - (20 + d)) < 0.1 And Math.Abs(target.Inclination - 28.5) < 0.1, d & ": plane " & target.RAAN & " " & target.Inclination)
        Next
    End Sub

    ''' <summary>
    ''' Lambert from 7000 km (30 deg past the node) to 8000 km ends on the target orbit. A transfer
    ''' that leaves inbound and arrives outbound passes its periapsis, which lies inside the Earth
    ''' at 6000 km.
    ''' </summary>
    Public Sub LambertEndsOnTarget()
        TestRunner.StartProgram()
        Dim old As tOrbit = Circular(7000, 28.5, 0, 30), target As tOrbit = Circular(8000, 28.5, 0, 0), transfer As tOrbit
        Dim m1, m2 As tManeuver
        Lambert(old, target, transfer, m1, m2)
        TestRunner.Check(Math.Abs(target.SemiMajor_Axis - 8000) < 5 And target.Eccentricity < 0.001, "final orbit")
        ' Periapsis 6000 km and apoapsis 8000 km: from 90 deg before periapsis to 90 deg after it.
        Dim p As Double = 7000 * (1 - (1 / 7) ^ 2), s As Double = Math.Sqrt(MU / p)
        Dim vec = Function(x As Double, y As Double)
                      Dim r As New CVector
                      r.SetCoords(x, y, 0)
                      Return r
                  End Function
        TestRunner.Check(Hit_Earth(vec(0, -p), vec(0, p), vec(s, s / 7), vec(-s, s / 7)), "periapsis inside the Earth")
    End Sub

    ''' <summary>
    ''' With the display refresh ticking between the steps: 0.1 km/s along track at 7000 km raises
    ''' the semi-major axis by vis-viva to 7191.876 km, and Ok adds the one burn and the one orbit,
    ''' at the burn's epoch; a plane change from 50 to 55 deg adds an orbit at 55 deg. The side
    ''' panel shows each orbit after its burn.
    ''' </summary>
    Public Sub OneBurnOrbitsReachTheSidePanel()
        TestRunner.StartProgram()
        Dim main = Satorb2012.My.MyProject.Forms.frmMain
        Dim sat As CSatellite = AlphaBesideBeta(7000, 50)
        Dim list = Satorb2012.My.MyProject.Forms.frmManeuver
        list.Show()
        list.cmdNew_Maneuver.PerformClick()
        Dim frm = Satorb2012.My.MyProject.Forms.frmCreateManeuver
        frm.optOrbitvsV_1.Checked = True
        frm.txtAlong.Text = "0.1"
        frm.cmdNext.PerformClick()
        TestRunner.Pump(1200)
        Dim orbitCount As Integer = SatOrbits(sat).Count
        Dim v As Double = Math.Sqrt(MU / 7000) + 0.1
        Dim a As Double = 1 / (2 / 7000 - v * v / MU)
        frm.cmdOk.PerformClick()
        TestRunner.Check(TestRunner.Messages.Count = 0, "message shown: " & String.Join(" | ", TestRunner.Messages))
        TestRunner.Check(SatOrbits(sat).Count = orbitCount + 1 And list.DataManeuver.RowCount = 1, "one burn, one orbit: " & (SatOrbits(sat).Count - orbitCount) & " " & list.DataManeuver.RowCount)
        TestRunner.Check(Math.Abs(SatOrbits(sat).Last.orbSemiMajorAxis - a) < 0.001, "new orbit " & SatOrbits(sat).Last.orbSemiMajorAxis)
        TestRunner.Check(SatOrbits(sat).Last.orbEpoch = MANEUVERS.Last.ManEpoch, "new orbit epoch " & SatOrbits(sat).Last.orbEpoch)
        TestRunner.Check(list.txtTotal.Text = Format(0.1, "#0.00000"), "total " & list.txtTotal.Text)
        Dim panel As String = SidePanel(MANEUVERS.Last.ManEpoch + 1 / 24)
        TestRunner.Check(panel.Contains("S-major Axis 7191.9 km") And panel.Contains("Inclination  50.0"), "after the burn: " & panel)

        list.cmdNew_Maneuver.PerformClick()
        frm = Satorb2012.My.MyProject.Forms.frmCreateManeuver
        frm.optTypeManeuver_1.Checked = True
        frm.cmdNext.PerformClick()
        TestRunner.Pump(1200)
        frm.txtNewI.Text = "55"
        Raise(frm, "txtNewI_Leave")
        TestRunner.Pump(1200)
        frm.cmdCompute.PerformClick()
        TestRunner.Pump(1200)
        frm.cmdOk.PerformClick()
        panel = SidePanel(MANEUVERS.Last.ManEpoch + 1 / 24)
        TestRunner.Check(panel.Contains("Inclination  55.0") And panel.Contains("S-major Axis 7191.9 km"), "after the plane change: " & panel)
        list.Close()
        main.NewProject()
    End Sub
End Class
