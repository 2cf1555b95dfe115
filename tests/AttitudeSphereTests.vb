Imports Satorb2012

Public Class AttitudeSphereTests
    ''' <summary>
    ''' One satellite on a circular 700 km orbit seen "From satellite". With the default sphere
    ''' (-z to nadir, x to velocity) z points away from the Earth, x along the velocity and y
    ''' completes a right-handed frame. The Sun trace switched on in the display settings gains a
    ''' point per time step, the Sun's direction in that frame. Choosing "z" as the principal axis
    ''' turns z to nadir and starts the trace again.
    ''' </summary>
    Public Sub FromSatelliteShowsAttitudeAxesAndSunTrace()
        TestRunner.StartProgram()
        Dim main = Satorb2012.My.MyProject.Forms.frmMain
        Dim ds = Satorb2012.My.MyProject.Forms.frmDisplaySettings
        Dim t As tUniversalTime
        t.wYear = 2020 : t.wMonth = 3 : t.wDay = 1
        Dim sat As New CSatellite
        Dim orb As New COrbit
        sat.construct("SphereTestSat", getNewSatID(), Nothing, "Kepler", 0, 0, 0, False)
        orb.construct(getNewOrbitID(), sat, 6378.137 + 700, 0, 0.9, 0, 0, 0, Convert_Gregorian_CNESJulian(t), "", 0, 0, 0)
        addSatellite(sat)
        addOrbit(orb)
        dblSimulationTime = Convert_Gregorian_CNESJulian(t)
        refreshLists()
        TestRunner.Check(main.attsph.selectedsat Is sat, "selected satellite not followed")

        main.optView_3.Checked = True
        ds.Show()
        ds.chkTrSun.Checked = True
        For i As Integer = 1 To 3
            main.cmdOneFwd.PerformClick()
        Next
        TestRunner.Check(TestRunner.Messages.Count = 0, "message shown: " & String.Join(" | ", TestRunner.Messages))

        Dim pos As CVector = sat.getPos(dblSimulationTime)
        Dim up As CVector = pos.vNormalized
        Dim vel As CVector = sat.getVel(dblSimulationTime)
        Dim along As CVector = vel.Difference(up.ScaledCopy(vel.DotProduct(up))).vNormalized
        Dim c As tCoords = main.attsph.calculateAxis(dblSimulationTime)
        TestRunner.Check(c.Z.Difference(up).Length < 0.000000001, "z not away from Earth")
        TestRunner.Check(c.X.Difference(along).Length < 0.000000001, "x not along velocity")
        TestRunner.Check(c.X.CrossProduct(c.Y).Difference(c.Z).Length < 0.000000001, "frame not right-handed")

        Dim sun As New CVector
        Update_Sun(dblSimulationTime, sun)
        Dim d As CVector = sun.Difference(pos).vNormalized
        Dim head As CTrace = main.attsph.traces(0)
        Dim n As Integer = 0
        Do While head IsNot Nothing
            n += 1
            head = head.Succ
        Loop
        TestRunner.Check(n = 3, "Sun trace points: " & n)
        head = main.attsph.traces(0)
        TestRunner.Check(head.Curtime = dblSimulationTime, "newest point not at current time")
        TestRunner.Check(Math.Abs(head.Pos.X - d.DotProduct(c.X)) + Math.Abs(head.Pos.Y - d.DotProduct(c.Y)) + Math.Abs(head.Pos.Z - d.DotProduct(c.Z)) < 0.000001, "Sun trace point not the Sun's direction")

        ds.cmbPrinAxis.SelectedItem = "z"
        c = main.attsph.calculateAxis(dblSimulationTime)
        TestRunner.Check(c.Z.Difference(up.Inverse).Length < 0.000000001, "z not to nadir after combo change")
        TestRunner.Check(main.attsph.traces(0) IsNot Nothing AndAlso main.attsph.traces(0).Succ Is Nothing, "Sun trace not restarted")

        ds.cmbPrinAxis.SelectedItem = "-z"
        ds.chkTrSun.Checked = False
        ds.Hide()
        main.optView_0.Checked = True
        removeSatellite(sat.satid)
        refreshLists()
    End Sub
End Class
