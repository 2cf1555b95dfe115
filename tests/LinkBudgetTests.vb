Imports Satorb2012

Public Class LinkBudgetTests
    ''' <summary>
    ''' A satellite on a circular equatorial orbit at 700 km and a station on the equator, linked
    ''' by a downlink made with the link forms' defaults: the one-day report keeps the title and
    ''' period lines and adds one table per pass, each closed by its maxima.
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

        Dim rf = Satorb2012.My.MyProject.Forms.frmRFLink
        rf.Show()
        rf.optLinkType_DL.Checked = True
        rf.cmdNext.PerformClick()
        Dim dl As frmRFDownlink = Application.OpenForms.OfType(Of frmRFDownlink)().First()
        dl.btnOK.PerformClick()
        TestRunner.Check(LINKS(0) IsNot Nothing AndAlso LINKS(0).linkType = "Downlink", "downlink not made")
        intSelectedLink = LINKS(0).id

        Dim frm = Satorb2012.My.MyProject.Forms.frmLinkBudget
        frm.Show()
        frm.cmdReport.PerformClick()
        Dim rep As frmReport = Application.OpenForms.OfType(Of frmReport)().Last()
        Dim text As String = rep.txtReport.Text
        TestRunner.Check(TestRunner.Messages.Count = 0, "message shown: " & String.Join(" | ", TestRunner.Messages))
        TestRunner.Check(text.StartsWith("BudgetSat satellite to BudgetSta station: Link Budget Summary Report") And text.Contains("From: "), "title lost: " & text)

        ' About 13 passes a day: the orbit takes 99 minutes, the station turns once a day.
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
        frm.Close()
        removeLink(LINKS(0).id)
        removeStation(sta.staid)
        removeSatellite(sat.satid)
    End Sub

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
