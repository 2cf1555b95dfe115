Imports Satorb2012

Public Class LinkBudgetTests
    ''' <summary>
    ''' A satellite on a circular equatorial orbit at 700 km and a station on the equator, linked
    ''' by a downlink with the downlink editor's radio defaults: the one-day report keeps the title
    ''' and period lines and adds one table per pass, each closed by its maxima.
    ''' </summary>
    Public Sub DownlinkReportGivesPassTablesWithMaxima()
        TestRunner.StartProgram()
        Dim sat As New CSatellite
        Dim orb As New COrbit
        Dim sta As New CGroundstation
        Dim pos As tLonLat
        sat.construct("BudgetSat", getNewSatID(), Nothing, "Kepler", 0, 0, 0, False)
        orb.construct(getNewOrbitID(), sat, 6378.137 + 700, 0, 0, 0, 0, 0, dblSimulationStart, "", 0, 0, 0)
        addSatellite(sat)
        addOrbit(orb)
        sta.construct("BudgetSta", getNewStaID(), pos, 5, 90, 0, 3000, True)
        addStation(sta)
        intSelectedSat = sat.satid
        intSelectedSta = sta.staid

        ' The downlink editor's defaults: 20 W at 6 GHz from a 0.2 m dish to a 2 m dish.
        Dim link As New CLink
        With link
            .id = getNewLinkID() : .name = "BudgetDL" : .linkType = "Downlink"
            .IDSat = sat.satid : .sat = sat : .IDsta = sta.staid : .Sta = sta
            .frequency = 6.0E+09 : .bandwidth = 36000000 : .dataRate = 250000 : .specUtil = 1
            .transPower = 20 : .transLineLoss = 0.79 : .recvLineLoss = 0.79 : .recvTemp = 400
            .polarization = 1 : .addLoss = 1 : .radome = 1 : .rainRate = 1
            .optattenuation = "auto" : .weather = "Clear Sky" : .optNoise = "auto"
            .modulation = "BPSK" : .bitErrorRate = 0.00001
            .transAntenna.gain = get_Gain(0.55, 0.2, .frequency, 0, "Circular Parabolic")
            .transAntenna.ang3dB = get_Ang3dB(70, .frequency, 0.2, 0, "Circular Parabolic")
            ' Mounted on the satellite and free to turn anywhere, it follows the station.
            .transAntenna.Attitude = "ToSta_readjusted"
            .transAntenna.mount(Mount())
            .recvAntenna.gain = get_Gain(0.7, 2, .frequency, 0, "Circular Parabolic")
            .recvAntenna.ang3dB = get_Ang3dB(70, .frequency, 2, 0, "Circular Parabolic")
            .recvAntenna.Attitude = "ToSat" : .recvAntenna.depError = 1
            .atmoLoss = get_l_Atmo(.frequency, Last_Orbit(sat.satid, dblSimulationStart))
            .attLossTotal = .atmoLoss
            .recvAntTemp = get_TempAnt_R(.frequency, .rainRate)
            .calcRecvSysTemp()
            .calcMDSS()
        End With
        sat.addAntenna(link.transAntenna, link.id)
        addLink(link)
        intSelectedLink = link.id

        Dim frm = Satorb2012.My.MyProject.Forms.frmLinkBudget
        frm.Show()
        frm.cmdReport.PerformClick()
        Dim rep As frmReport = Application.OpenForms.OfType(Of frmReport)().Last()
        Dim text As String = rep.txtReport.Text
        TestRunner.Check(TestRunner.Messages.Count = 0, "message shown: " & String.Join(" | ", TestRunner.Messages))
        TestRunner.Check(text.StartsWith("BudgetSat satellite to BudgetSta station: Link Budget Summary Report") And text.Contains("From: "), "title lost: " & text)

        ' About 14 passes a day: the satellite comes back over the turning station every 106 minutes.
        Dim passes As Integer = (text.Length - text.Replace("Max Link Margin:", "").Length) \ "Max Link Margin:".Length
        TestRunner.Check(passes >= 10 And passes <= 16, passes & " passes")
        TestRunner.Check(text.Contains("LinkBudget  LinkMargin  DopplerShift"), "no table header")
        Dim budget As Double = MaxValue(text, "Maximum Digital Signal Strength:")
        Dim margin As Double = MaxValue(text, "Max Link Margin:")
        Dim doppler As Double = MaxValue(text, "Max Doppler Shift:")
        ' 6 GHz seen from 7.5 km/s: the shift stays below 6e9 * 7.5 / 3e5 Hz = 150 kHz.
        TestRunner.Check(budget > 0 And budget < 100 And margin < budget, "budget " & budget & " margin " & margin)
        TestRunner.Check(doppler > 10 And doppler < 150, "doppler " & doppler & " kHz")
        rep.Close()

        ' The station 1000 m up sees the same Doppler shift within a percent.
        Dim up As tLonLat = sta.staPos
        up.alt = 1000
        sta.staPos = up
        frm.cmdReport.PerformClick()
        rep = Application.OpenForms.OfType(Of frmReport)().Last()
        TestRunner.Check(Math.Abs(MaxValue(rep.txtReport.Text, "Max Doppler Shift:") - doppler) < 0.01 * doppler, "doppler 1000 m up " & MaxValue(rep.txtReport.Text, "Max Doppler Shift:") & " kHz")
        rep.Close()

        ' Halfway through the first pass a maneuver turns the satellite back where it came from:
        ' the rows after it follow the new orbit, approaching again, and the pass ends when that
        ' orbit sets.
        Dim rows As String() = FirstPass(text)
        Dim tm As Double = CnesDay(rows(rows.Length \ 2))
        Dim man As New CManeuver, back As New COrbit, there As tOrbit
        Update_Orbit("Kepler", tm, Last_Orbit(sat.satid, tm), there)
        man.construct(sat, New CVector, tm)
        addManeuver(man)
        back.construct(getNewOrbitID(), sat, 6378.137 + 700, 0, 179.9, 0, 0, 720 - there.RAAN - there.Argument_Perigee - there.Mean_Anomaly, tm, "", 0, 0, 0)
        addOrbit(back)
        frm.cmdReport.PerformClick()
        rep = Application.OpenForms.OfType(Of frmReport)().Last()
        Dim turned As String() = FirstPass(rep.txtReport.Text)
        Dim nextRow As String = turned.FirstOrDefault(Function(r) CnesDay(r) > tm)
        TestRunner.Check(nextRow IsNot Nothing AndAlso CDbl(nextRow.Split(New Char() {" "c, vbTab}, StringSplitOptions.RemoveEmptyEntries)(4)) > 0, "Doppler after the maneuver: " & nextRow & " in " & turned.Length & " rows")
        TestRunner.Check(turned.Length <= rows.Length + 2, turned.Length & " rows, " & rows.Length & " without the maneuver")
        rep.Close()
        ' A bad time box is left to its own Leave when the form is activated, or each error box
        ' would activate it again.
        frm.txtStartTime.Text = "bad"
        frm.GetType().GetMethod("frmLinkBudget_Activated", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm, New Object() {frm, EventArgs.Empty})
        TestRunner.Check(TestRunner.Messages.Count = 0, "activated with a bad time: " & String.Join(" | ", TestRunner.Messages))
        frm.txtStartTime.Text = "00:00:00"
        TestRunner.LeaveTimeBesideBadDate(frm)
        frm.Close()
        removeLink(link.id)
        removeStation(sta.staid)
        removeSatellite(sat.satid)
    End Sub

    ''' <summary>A mount point at the satellite's centre, aimed along x, turning 180 degrees both ways.</summary>
    Private Function Mount() As tMountpoint
        Dim mp As tMountpoint
        mp.Pos = New CVector : mp.dir = New CVector : mp.up = New CVector
        mp.dir.SetCoords(1, 0, 0) : mp.up.SetCoords(0, 0, 1)
        mp.maxRotHor = 180 : mp.maxRotVert = 180 : mp.maxVisHor = 180 : mp.maxVisVert = 180
        Return mp
    End Function

    ''' <summary>The rows of the first pass's table.</summary>
    Private Function FirstPass(ByVal text As String) As String()
        Dim lines As String() = text.Split(New String() {vbCrLf}, StringSplitOptions.None)
        Return lines.SkipWhile(Function(l) Not l.Contains(vbTab)).TakeWhile(Function(l) l.Contains(vbTab)).ToArray()
    End Function

    ''' <summary>The CNES day of a row's date and time.</summary>
    Private Function CnesDay(ByVal row As String) As Double
        Return (Date.Parse(row.Split(vbTab)(0)) - New Date(1950, 1, 1)).TotalDays
    End Function

    ''' <summary>The first pass's maximum written after the label, in the label's line.</summary>
    Private Function MaxValue(ByVal text As String, ByVal label As String) As Double
        Dim rest As String = text.Substring(text.IndexOf(label) + label.Length).TrimStart()
        Return CDbl(rest.Substring(0, rest.IndexOf(" ")))
    End Function

    ''' <summary>Choosing another step with the arrows changes how far one step forward moves the simulation.</summary>
    Public Sub TimeStepArrowsChangeTheStep()
        TestRunner.StartProgram()
        Dim main = Satorb2012.My.MyProject.Forms.frmMain
        main.updwTimeStep.SelectedIndex = 3
        main.updwTimeStep.UpButton()
        TestRunner.Check(main.updwTimeStep.Text = "180 s", "item " & main.updwTimeStep.Text)
        Dim t As Double = dblSimulationTime
        main.cmdOneFwd.PerformClick()
        TestRunner.Check(Math.Abs((dblSimulationTime - t) * 86400 - 180) < 0.001, "stepped " & (dblSimulationTime - t) * 86400 & " s")
        main.updwTimeStep.DownButton()
        main.cmdOneBack.PerformClick()
        TestRunner.Check(Math.Abs((dblSimulationTime - t) * 86400 - 120) < 0.001, "back at " & (dblSimulationTime - t) * 86400 & " s")
    End Sub
End Class
