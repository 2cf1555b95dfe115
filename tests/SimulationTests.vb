Imports Satorb2012

Public Class SimulationTests
    Private Shared Sub Invoke(ByVal name As String, Optional ByVal args As EventArgs = Nothing)
        Dim main = Satorb2012.My.MyProject.Forms.frmMain
        main.GetType().GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance).Invoke(main, New Object() {main, If(args, EventArgs.Empty)})
    End Sub

    ''' <summary>Clicks the button named run, lets the loop turn for ms, then pauses it from inside the loop.</summary>
    Private Shared Sub RunFor(ByVal run As String, ByVal ms As Integer)
        Dim main = Satorb2012.My.MyProject.Forms.frmMain
        Dim pause As New Timer With {.Interval = ms}
        AddHandler pause.Tick, Sub()
                                   pause.Stop()
                                   main.cmdPause_Click(main.cmdPause, EventArgs.Empty)
                               End Sub
        pause.Start()
        Invoke(run)
        pause.Dispose()
    End Sub

    Private Shared Sub NewProjectWithSatellite()
        Satorb2012.My.MyProject.Forms.frmMain.NewProject()
        Dim sat As New CSatellite
        Dim orb As New COrbit
        sat.construct("SimSat", getNewSatID(), Nothing, "Kepler", 0, 0, 0, False)
        orb.construct(getNewOrbitID(), sat, 7000.5, 0.001, 51.5, 0, 0, 0, dblSimulationStart, "", 0, 0, 0)
        addSatellite(sat)
        addOrbit(orb)
        refreshLists()
    End Sub

    ''' <summary>
    ''' Forward runs the clock on the tick count, at the time step per real second; pause holds it,
    ''' reverse runs it back, stop returns it to the start.
    ''' </summary>
    Public Sub ForwardPauseReverseStop()
        TestRunner.StartProgram()
        Dim main = Satorb2012.My.MyProject.Forms.frmMain
        NewProjectWithSatellite()
        Dim start As Double = dblSimulationStart
        Dim label As String = main.lblDate.Text
        Dim watch As Stopwatch = Stopwatch.StartNew()
        RunFor("cmdFwd_Click", 600)
        Dim t As Double = dblSimulationTime
        ' 1 min of simulated time per real second of running.
        Dim expected As Double = watch.ElapsedMilliseconds / 1000 * 60 / 86400
        TestRunner.Check(t - start > 0.5 * expected And t - start < 1.5 * expected, "forward moved " & (t - start) & " not about " & expected)
        TestRunner.Check(main.lblDate.Text <> label, "date shown did not move")
        TestRunner.Pump(300)
        TestRunner.Check(dblSimulationTime = t, "pause did not hold")
        RunFor("cmdReverse_Click", 1200)
        TestRunner.Check(dblSimulationTime < start, "reverse did not run back past the start")
        main.cmdStop_Click(main.cmdStop, EventArgs.Empty)
        TestRunner.Check(dblSimulationTime = start, "stop did not reset")
        main.NewProject()
    End Sub

    ''' <summary>One step moves one time step; the slider moves a minute per notch from where it was taken; a new start date resets the clock.</summary>
    Public Sub StepsSliderAndStartDate()
        TestRunner.StartProgram()
        Dim main = Satorb2012.My.MyProject.Forms.frmMain
        NewProjectWithSatellite()
        Dim start As Double = dblSimulationTime
        Invoke("cmdOneFwd_Click")
        Invoke("cmdOneFwd_Click")
        Invoke("cmdOneBack_Click")
        TestRunner.Check(Math.Abs(dblSimulationTime - start - 1 / 1440) < 0.000000001, "steps")
        Invoke("SimTrackBar_MouseDown", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        main.SimTrackBar.Value = main.SimTrackBar.Maximum \ 2 + 30
        Invoke("SimTrackBar_Scroll")
        TestRunner.Check(Math.Abs(dblSimulationTime - start - 31 / 1440) < 0.000000001, "slider")
        Invoke("SimTrackBar_Leave")
        TestRunner.Check(main.SimTrackBar.Value = main.SimTrackBar.Maximum \ 2, "slider not centred")
        main.txt_date_debut.Value = New Date(2021, 6, 15, 12, 0, 0)
        Invoke("txt_date_debut_TextChanged")
        Dim u As tUniversalTime
        Convert_CNESJulian_Gregorian(dblSimulationStart, u)
        TestRunner.Check(u.wYear = 2021 And u.wMonth = 6 And u.wDay = 15 And u.wHour = 12, "start date")
        TestRunner.Check(dblSimulationTime = dblSimulationStart, "clock not reset to the new start")
        TestRunner.Check(main.lblDate.Text.Contains("15/06/2021"), "date shown: " & main.lblDate.Text)
        main.NewProject()
    End Sub

    ''' <summary>The side panel shows the selected satellite as XYZ, orbital elements or longitude/latitude/altitude.</summary>
    Public Sub SidePanelShowsTheChosenFormOfThePosition()
        TestRunner.StartProgram()
        Dim main = Satorb2012.My.MyProject.Forms.frmMain
        NewProjectWithSatellite()
        Dim sat As CSatellite = SATELLITES(0)
        Dim p As CVector = sat.getPos(dblSimulationTime)
        Dim g As tLonLat = sat.getGeodeticPos(dblSimulationTime)
        main.optSatDisplay_0.Checked = True
        main.Update_Frame()
        TestRunner.Check(main.txtDynDisplSat.Text.StartsWith("X  " & Format(p.X, "#0.0") & " km" & vbCrLf & "Y  " & Format(p.Y, "#0.0")), "XYZ: " & main.txtDynDisplSat.Text)
        main.optSatDisplay_1.Checked = True
        TestRunner.Check(main.txtDynDisplSat.Text.StartsWith("S-major Axis 7000.5 km" & vbCrLf & "Eccentricity 0.001" & vbCrLf & "Inclination  51.5"), "elements: " & main.txtDynDisplSat.Text)
        main.optSatDisplay_2.Checked = True
        TestRunner.Check(main.txtDynDisplSat.Text.StartsWith("Longitude " & Format(g.lon, "#0.0") & "°" & vbCrLf & "Latitude  " & Format(g.lat, "#0.0") & "°" & vbCrLf & "Altitude  " & Format(g.alt, "#0.0")), "lon/lat/alt: " & main.txtDynDisplSat.Text)
        main.optSatDisplay_0.Checked = True
        ' The station under the satellite sees it, whatever an inter-satellite link to the far
        ' side of the Earth finds.
        Dim sta As New CGroundstation, far As New CSatellite, orb As New COrbit, isl As New CLink
        sta.construct("SimSta", getNewStaID(), g, 5, 90, 0, 3000, True)
        addStation(sta)
        far.construct("FarSat", getNewSatID(), Nothing, "Kepler", 0, 0, 0, False)
        orb.construct(getNewOrbitID(), far, 7000.5, 0.001, 51.5, 0, 0, 180, dblSimulationStart, "", 0, 0, 0)
        addSatellite(far)
        addOrbit(orb)
        isl.id = getNewLinkID() : isl.name = "FarISL" : isl.linkType = "ISL" : isl.sat = sat : isl.Sat2 = far
        addLink(isl)
        intSelectedSat = sat.satid
        intSelectedSta = sta.staid
        main.Update_Frame()
        TestRunner.Check(main.txtDynDisplaySta.Text.StartsWith("SimSat visible"), "station: " & main.txtDynDisplaySta.Text)
        main.NewProject()
    End Sub
End Class
