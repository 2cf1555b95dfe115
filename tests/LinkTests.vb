Imports Satorb2012
Imports System.Reflection

Public Class LinkTests
    Private Const C As Double = 299792458.0

    ''' <summary>Two satellites at 700 km and one station, made once and listed in the main window.</summary>
    Private Sub MakeSatsAndStation()
        TestRunner.StartProgram()
        If SATELLITES(0) Is Nothing OrElse Not SATELLITES.Any(Function(s) s.SatName = "LinkSatA") Then
            For Each name As String In {"LinkSatA", "LinkSatB"}
                Dim sat As New CSatellite
                Dim orb As New COrbit
                sat.construct(name, getNewSatID(), Nothing, "Kepler", 0, 0, 0, False)
                orb.construct(getNewOrbitID(), sat, 6378.137 + 700, 0, 0, 0, 0, 0, dblSimulationStart, "", 0, 0, 0)
                addSatellite(sat)
                addOrbit(orb)
            Next
            Dim sta As New CGroundstation
            Dim pos As tLonLat
            sta.construct("LinkSta", getNewStaID(), pos, 5, 90, 0, 3000, True)
            addStation(sta)
        End If
        intSelectedSat = SATELLITES.First(Function(s) s.SatName = "LinkSatA").satid
        intSelectedSta = STATIONS.First(Function(s) s.StaName = "LinkSta").staid
        MainActivated()
    End Sub

    ''' <summary>New in the main window, the name and type in frmRFLink, Next: the editor it opens.</summary>
    Private Function OpenEditor(Of T As Form)(ByVal name As String, ByVal type As Func(Of frmRFLink, RadioButton)) As T
        Dim main = Satorb2012.My.MyProject.Forms.frmMain
        main.cmdLink_New.PerformClick()
        Dim rf = Satorb2012.My.MyProject.Forms.frmRFLink
        rf.txtName.Text = name
        type(rf).Checked = True
        rf.cmdNext.PerformClick()
        TestRunner.Pump(100)
        Return Application.OpenForms.OfType(Of T)().Last()
    End Function

    ''' <summary>What the main window does when it is activated again: it refreshes its lists.</summary>
    Private Sub MainActivated()
        Call Handler(Satorb2012.My.MyProject.Forms.frmMain, "frmMain_Activated", EventArgs.Empty)
    End Sub

    Private Sub Handler(ByVal frm As Form, ByVal name As String, ByVal e As EventArgs)
        frm.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm, New Object() {frm, e})
    End Sub

    ''' <summary>Runs action while every message box it shows is answered with result instead of Cancel.</summary>
    Private Sub Answering(ByVal result As DialogResult, ByVal action As Action)
        TestRunner.Answer = result
        Try
            action()
        Finally
            TestRunner.Answer = DialogResult.Cancel
        End Try
    End Sub

    Private Function Near(ByVal shown As String, ByVal expected As Double, ByVal tol As Double) As Boolean
        Return Math.Abs(CDbl(shown) - expected) <= tol
    End Function

    ''' <summary>
    ''' A new downlink from the main window: the editor shows the preset dishes' gain
    ''' 10·log(η(πDf/c)²) and beamwidth 70·λ/D with their pictures, the EIRP and the system
    ''' temperature; OK first asks for the antenna's mount, frmMount mounts it on a mount point,
    ''' and OK then adds the link to the project and the main list.
    ''' </summary>
    Public Sub DownlinkCreatedAfterMountingItsAntenna()
        MakeSatsAndStation()
        Dim dl As frmRFDownlink = OpenEditor(Of frmRFDownlink)("TestLink", Function(rf) rf.optLinkType_DL)
        TestRunner.Check(TestRunner.Messages.Count = 0, "message shown: " & String.Join(" | ", TestRunner.Messages))
        Dim f As Double = 6000000000.0
        ' Satellite: 0.2 m dish, 55 %; station: 2 m dish, 70 %.
        TestRunner.Check(Near(dl.txtG_T.Text, 10 * Math.Log10(0.55 * (Math.PI * 0.2 * f / C) ^ 2), 0.002), "satellite gain " & dl.txtG_T.Text)
        TestRunner.Check(Near(dl.txtPhi_3dB_T.Text, 70 * C / f / 0.2, 0.01), "satellite beamwidth " & dl.txtPhi_3dB_T.Text)
        TestRunner.Check(Near(dl.txtG_R.Text, 10 * Math.Log10(0.7 * (Math.PI * 2 * f / C) ^ 2), 0.002), "station gain " & dl.txtG_R.Text)
        TestRunner.Check(Near(dl.txtPhi_3dB_R.Text, 70 * C / f / 2, 0.01), "station beamwidth " & dl.txtPhi_3dB_R.Text)
        ' 20 W through a 0.79 line into the dish.
        TestRunner.Check(Near(dl.lblEIRP.Text, 10 * Math.Log10(0.79 * 20) + CDbl(dl.txtG_T.Text), 0.002), "EIRP " & dl.lblEIRP.Text)
        ' Shown in percent, the line loss reads 79 and leaving its box twice keeps it.
        dl.cmbSatLineLossFactor.SelectedIndex = 0
        Handler(dl, "txt_l_line_T_Leave", EventArgs.Empty)
        Handler(dl, "txt_l_line_T_Leave", EventArgs.Empty)
        TestRunner.Check(dl.txt_l_line_T.Text = "79.00" And Near(dl.lblEIRP.Text, 10 * Math.Log10(0.79 * 20) + CDbl(dl.txtG_T.Text), 0.002), "line loss " & dl.txt_l_line_T.Text & " %, EIRP " & dl.lblEIRP.Text)
        TestRunner.Check(CDbl(dl.lblL_Atmo.Text) < 0 And CDbl(dl.lblL_Atmo.Text) > -3, "atmospheric loss " & dl.lblL_Atmo.Text)
        Dim tAnt As Double = CDbl(dl.txtT_Ant.Text)
        TestRunner.Check(Near(dl.lblT_Sys_R.Text, tAnt * 0.79 + 290 * 0.21 + 400, 0.06), "system temperature " & dl.lblT_Sys_R.Text & " from " & tAnt)
        TestRunner.Check(dl.imgSatAntType.Image IsNot Nothing And dl.imgStaAntType.Image IsNot Nothing, "antenna pictures")

        dl.btnOK.PerformClick()
        TestRunner.Check(TestRunner.Messages.Count = 1 AndAlso TestRunner.Messages(0).Contains("Error!"), "no mount request: " & String.Join(" | ", TestRunner.Messages))
        Dim mnt As frmMount = Application.OpenForms.OfType(Of frmMount)().Last()
        TestRunner.Pump(100)
        TestRunner.Check(mnt.cmbAntMountPoint.Text <> "" And mnt.horAngle.Text = "0", "mount point " & mnt.cmbAntMountPoint.Text)
        mnt.OK.PerformClick()
        dl.btnOK.PerformClick()
        TestRunner.Check(TestRunner.Messages.Count = 1, "message shown: " & String.Join(" | ", TestRunner.Messages))
        Dim link As CLink = getLink(intSelectedLink)
        TestRunner.Check(link IsNot Nothing AndAlso link.LinkName = "TestLink_DL" And link.linkType = "Downlink", "link not added")
        TestRunner.Check(link.transAntenna.isMounted() And link.sat.SatName = "LinkSatA" And link.Sta.StaName = "LinkSta", "antenna or ends")
        MainActivated()
        TestRunner.Check(Satorb2012.My.MyProject.Forms.frmMain.lstLink.Items.Contains("TestLink_DL"), "main list")
        TestRunner.Check(Not dl.Visible And Application.OpenForms.OfType(Of frmRFLink)().Count = 0, "editors left open")
    End Sub

    ''' <summary>
    ''' A new uplink: choosing the horn on the satellite applies its preset size and efficiency,
    ''' shown with the horn's gain η(πDf/c)² and beamwidth 1.25·λ·180/(π·D); OK after the mount
    ''' adds it.
    ''' </summary>
    Public Sub UplinkCreatedWithHornOnTheSatellite()
        MakeSatsAndStation()
        Dim ul As frmRFUplink = OpenEditor(Of frmRFUplink)("TestLink", Function(rf) rf.optLinkType_UL)
        ul.cmbSatAnt.SelectedItem = "Horn"
        Dim f As Double = 6000000000.0
        Dim d As Double = CDbl(ul.txtD_Ant_R.Text)
        Dim eta As Double = CDbl(ul.txt_n_R.Text) / 100
        TestRunner.Check(d > 0 And eta > 0 And ul.imgSatAntType.Image IsNot Nothing, "horn preset " & d & " m, " & eta)
        TestRunner.Check(Near(ul.txtG_R.Text, 10 * Math.Log10(eta * (Math.PI * d * f / C) ^ 2), 0.002), "horn gain " & ul.txtG_R.Text)
        TestRunner.Check(Near(ul.txtPhi_3dB_R.Text, 1.25 * C / f * 180 / Math.PI / d, 0.01), "horn beamwidth " & ul.txtPhi_3dB_R.Text)
        ' A 2 cm horn is wider than the Earth seen from 700 km, 2·asin(Re/r), so it sees 290 K on that share only.
        ul.txtD_Ant_R.Text = "0.02"
        Handler(ul, "txtD_Ant_R_Leave", EventArgs.Empty)
        Dim earth As Double = 2 * Math.Asin(6378.137 / 7078.137) * 180 / Math.PI
        TestRunner.Check(Near(ul.txtT_Ant.Text, earth / CDbl(ul.txtPhi_3dB_R.Text) * 290, 0.01), "antenna temperature " & ul.txtT_Ant.Text & " for " & ul.txtPhi_3dB_R.Text)
        ul.btnOK.PerformClick()
        Application.OpenForms.OfType(Of frmMount)().Last().OK.PerformClick()
        ul.btnOK.PerformClick()
        Dim link As CLink = getLink(intSelectedLink)
        TestRunner.Check(link.LinkName = "TestLink_UL" And link.linkType = "Uplink" And link.recvAntenna.antennaType = "Horn", "link " & link.LinkName)
        TestRunner.Check(link.recvAntenna.isMounted() And TestRunner.Messages.Count = 1, "messages: " & String.Join(" | ", TestRunner.Messages))
    End Sub

    ''' <summary>
    ''' A new intersatellite link opens as RF between the two satellites (0.5 m dishes at 2 GHz);
    ''' switched to optical it takes the optical preset, whose lens gain is η(πD/λ)²; OK, keeping
    ''' the default antenna attitudes, adds it.
    ''' </summary>
    Public Sub IntersatelliteLinkRFThenOptical()
        MakeSatsAndStation()
        Dim isl As frmISLink = OpenEditor(Of frmISLink)("TestISL", Function(rf) rf.optLinkType_ISL)
        TestRunner.Check(isl.cmbLPtype.Text = "RF Link" And isl.cmbSat_0.Text = "LinkSatA" And isl.cmbSat_1.Text <> "LinkSatA", "RF between " & isl.cmbSat_0.Text & " and " & isl.cmbSat_1.Text)
        TestRunner.Check(Near(isl.txtTAgain.Text, 10 * Math.Log10(0.7 * (Math.PI * 0.5 * 2000000000.0 / C) ^ 2), 0.00001), "RF gain " & isl.txtTAgain.Text)
        TestRunner.Check(Near(isl.txtTAabw.Text, 70 * C / 2000000000.0 / 0.5, 0.0001), "RF beamwidth " & isl.txtTAabw.Text)
        TestRunner.Check(Near(isl.txtROtsys_K.Text, 10 * 0.79 + 290 * 0.21 + 400, 0.001) And isl.picTA.Image IsNot Nothing, "RF system temperature " & isl.txtROtsys_K.Text)

        isl.cmbLPtype.SelectedIndex = 1
        Dim lambda As Double = CDbl(isl.txtLPCwave.Text) * 0.000000001
        Dim gain As Double = 10 * Math.Log10(0.34 * (Math.PI * 0.1 / lambda) ^ 2)
        TestRunner.Check(isl.cmbTAtype.Text = "Parabolic Lens" And Math.Abs(lambda - 0.000000848) < 0.000000001, "optical preset " & isl.cmbTAtype.Text & " " & lambda)
        TestRunner.Check(Near(isl.txtTAgain.Text, gain, 0.0001), "optical gain " & isl.txtTAgain.Text & " against " & gain)
        TestRunner.Check(Near(isl.txtTOeirp.Text, 10 * Math.Log10(0.79 * 0.06) + gain, 0.0001), "optical EIRP " & isl.txtTOeirp.Text)
        ' A line "loss" of +3 dB is capped at no loss, which the EIRP shows.
        isl.txtTLline_dB.Text = "3"
        Handler(isl, "txtTLline_dB_Validating", New System.ComponentModel.CancelEventArgs())
        TestRunner.Check(Near(isl.txtTOeirp.Text, 10 * Math.Log10(0.06) + gain, 0.0001), "EIRP at +3 dB line loss " & isl.txtTOeirp.Text)
        ' Homodyne PSK's bit error rate e^(-2 S) gives the strength back: 1e-5 needs S = 5.76.
        isl.cmbLPmod.SelectedItem = "homodyne PSK"
        isl.txtLPDMber.Text = "1E-05"
        Handler(isl, "txtLPDMber_Validating", New System.ComponentModel.CancelEventArgs())
        TestRunner.Check(Near(isl.txtLPDMmdssr.Text, -Math.Log(0.00001) / 2, 0.0001), "strength " & isl.txtLPDMmdssr.Text)
        Answering(DialogResult.Yes, Sub() isl.cmbOK.PerformClick())
        Dim link As CLink = getLink(intSelectedLink)
        TestRunner.Check(link IsNot Nothing AndAlso link.LinkName = "TestISL_ISL" And link.linkType = "ISL" And link.ISLtype = 1, "link not added")
        TestRunner.Check(link.sat.SatName = "LinkSatA" And link.Sat2.SatName = "LinkSatB" And Not isl.Visible, "ends " & link.sat.SatName & " " & link.Sat2.SatName)
    End Sub

    ''' <summary>
    ''' The RF presets of the type combos hold at both ends of an intersatellite link: a Yagi is
    ''' 50 degrees wide with 10 dB of gain, as transmitter and as receiver alike.
    ''' </summary>
    Public Sub IntersatelliteYagiPresetAtBothEnds()
        MakeSatsAndStation()
        Dim isl As frmISLink = OpenEditor(Of frmISLink)("YagiISL", Function(rf) rf.optLinkType_ISL)
        isl.cmbTAtype.SelectedItem = "Yagi"
        isl.cmbRAtype.SelectedItem = "Yagi"
        TestRunner.Check(isl.txtTAgain.Text = "10" And isl.txtTAabw.Text = "50", "transmitter " & isl.txtTAgain.Text & " dB, " & isl.txtTAabw.Text)
        TestRunner.Check(isl.txtRAgain.Text = "10" And isl.txtRAabw.Text = "50", "receiver " & isl.txtRAgain.Text & " dB, " & isl.txtRAabw.Text)
        ' A new wavelength gives the frequency and calls for a new atmosphere pattern.
        Dim cisl As CLink = isl.GetType().GetField("CISL", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(isl)
        cisl.isAtmoPatternAvailable = True
        isl.txtLPCwave.Text = "50"
        Handler(isl, "txtLPCwave_Validating", New System.ComponentModel.CancelEventArgs())
        TestRunner.Check(Near(isl.txtLPCfreq.Text, C / 0.05 / 1000000000.0, 0.001) And Not cisl.isAtmoPatternAvailable, "frequency " & isl.txtLPCfreq.Text & ", pattern kept " & cisl.isAtmoPatternAvailable)
        ' OK, with Cancel at the attitude reminder, keeps the editor open.
        isl.cmbOK.PerformClick()
        TestRunner.Check(isl.Visible And Not LINKS.Any(Function(l) l IsNot Nothing AndAlso l.LinkName = "YagiISL_ISL"), "closed after the reminder")
        isl.cmbCancel.PerformClick()
        TestRunner.Check(Not LINKS.Any(Function(l) l IsNot Nothing AndAlso l.LinkName = "YagiISL_ISL"), "added on Cancel")
        ' Cancel, then Yes to saving: the saved link keeps its antennas on both satellites.
        isl = OpenEditor(Of frmISLink)("SavedISL", Function(rf) rf.optLinkType_ISL)
        isl.cmbTAtype.SelectedItem = "Yagi"
        Answering(DialogResult.Yes, Sub() isl.cmbCancel.PerformClick())
        Dim link As CLink = LINKS.First(Function(l) l IsNot Nothing AndAlso l.LinkName = "SavedISL_ISL")
        Dim mounted = Function(sat As CSatellite, ant As CAntenna) Enumerable.Range(1, sat.getAntennaCount()).Any(Function(i) sat.getAntenna(CShort(i)) Is ant)
        TestRunner.Check(mounted(link.sat, link.transAntenna) And mounted(link.Sat2, link.recvAntenna) And Not isl.Visible, "antennas of the saved link removed")
    End Sub

    ''' <summary>
    ''' An RF ISL from a 7000 km satellite to a geostationary one, horn to Yagi with FSK: Modify
    ''' shows FSK and OK keeps the link's minimum Eb/N0. Its budget report gives the two-body
    ''' Doppler shift, -range rate / c * f, in kHz; the graph's Doppler series gives the same, and
    ''' its depointing series draws a curve.
    ''' </summary>
    Public Sub IntersatelliteModulationKeptAndDopplerFromRangeRate()
        TestRunner.StartProgram()
        Dim main = Satorb2012.My.MyProject.Forms.frmMain
        main.NewProject()
        For Each a As Double In {7000, 42164}
            Dim sat As New CSatellite
            Dim orb As New COrbit
            sat.construct(If(a = 7000, "SATA", "GEO1"), getNewSatID(), Nothing, "Kepler", 0, 0, 0, False)
            orb.construct(getNewOrbitID(), sat, a, 0, 0, 0, 0, 0, dblSimulationStart, "", 0, 0, 0)
            addSatellite(sat)
            addOrbit(orb)
        Next
        intSelectedSat = SATELLITES(0).satid
        MainActivated()
        Dim isl As frmISLink = OpenEditor(Of frmISLink)("DopISL", Function(rf) rf.optLinkType_ISL)
        isl.cmbTAtype.SelectedItem = "Horn"
        isl.cmbRAtype.SelectedItem = "Yagi"
        isl.cmbLPmod.SelectedItem = "FSK"
        ' The horn on SATA's top faces the Yagi on GEO1's bottom while SATA passes below GEO1.
        isl.cmbRattMount.SelectedIndex = 1
        Answering(DialogResult.Yes, Sub() isl.cmbOK.PerformClick())
        Dim link As CLink = getLink(intSelectedLink)
        Dim ebn0 As Double = link.minDigSigStrength
        TestRunner.Check(link.Sat2.SatName = "GEO1" And link.modulation = "FSK", "link " & link.Sat2.SatName & " " & link.modulation)
        MainActivated()
        main.lstLink.SelectedItem = "DopISL_ISL"
        main.cmdModify_Link.PerformClick()
        isl = Application.OpenForms.OfType(Of frmISLink)().Last()
        TestRunner.Check(isl.cmbLPmod.Text = "FSK", "Modify shows " & isl.cmbLPmod.Text)
        Answering(DialogResult.Yes, Sub() isl.cmbOK.PerformClick())
        link = getLink(intSelectedLink)
        TestRunner.Check(link.modulation = "FSK" And link.minDigSigStrength = ebn0, "after Modify: " & link.modulation & " " & link.minDigSigStrength & " for " & ebn0)

        Dim budget = Satorb2012.My.MyProject.Forms.frmLinkBudget
        main.cmdAnalyseLink.PerformClick()
        budget.cmdReport.PerformClick()
        Dim rep As frmReport = Application.OpenForms.OfType(Of frmReport)().Last()
        Dim t As Double = dblSimulationStart + 2 / 24
        Dim row As String = rep.txtReport.Lines.First(Function(l) l.StartsWith(GetDate(t)))
        ' The two-body shift in kHz: the range rate over c, times the frequency, with the sign of a closing range.
        Dim twoBody As Func(Of Double, Double) = Function(x) -link.Sat2.getPos(x).Difference(link.sat.getPos(x)).vNormalized().DotProduct(link.Sat2.getVel(x).Difference(link.sat.getVel(x))) * 1000 / C * link.frequency / 1000
        Dim expected As Double = twoBody(t)
        Dim shown As Double = CDbl(row.Substring(GetDate(t).Length).Split(New Char() {" "c, vbTab}, StringSplitOptions.RemoveEmptyEntries)(2))
        TestRunner.Check(Math.Abs(shown - expected) < 0.01 * Math.Abs(expected), "report Doppler " & shown & " kHz against " & expected)
        rep.Close()

        budget.chkDigSigStrength.Checked = False
        budget.chkDoppler.Checked = True
        budget.chkDepointingError.Checked = True
        budget.cmdGraph.PerformClick()
        Dim graph As frmNewGraph = Application.OpenForms.OfType(Of frmNewGraph)().Last()
        Dim dop = graph.chrGraph.Series("Serie1").Points, dep = graph.chrGraph.Series("Serie2").Points
        TestRunner.Check(dop.Count > 0 And dep.Count = dop.Count, "points " & dop.Count & " and " & dep.Count)
        ' Point n of the 1441 in the day lies n / 1441 day after the start.
        expected = twoBody(dblSimulationStart + dop(0).XValue / (86400 / 60 + 1))
        TestRunner.Check(Math.Abs(dop(0).YValues(0) - expected) < 0.01 * Math.Abs(expected), "graph Doppler " & dop(0).YValues(0) & " kHz against " & expected)
        graph.Close()
        budget.Close()
        main.NewProject()
    End Sub

    ''' <summary>
    ''' Modify opens the selected link in its editor and OK keeps it in place with the new power;
    ''' Remove asks first: Cancel keeps the link, OK removes it with its antenna on the satellite.
    ''' </summary>
    Public Sub LinkModifiedThenRemoved()
        MakeSatsAndStation()
        Dim dl As frmRFDownlink = OpenEditor(Of frmRFDownlink)("EditLink", Function(rf) rf.optLinkType_DL)
        dl.btnOK.PerformClick()
        Application.OpenForms.OfType(Of frmMount)().Last().OK.PerformClick()
        dl.btnOK.PerformClick()
        Dim link As CLink = getLink(intSelectedLink)
        Dim count As Integer = LINKS.Length
        Dim main = Satorb2012.My.MyProject.Forms.frmMain
        MainActivated()
        main.lstLink.SelectedItem = "EditLink_DL"

        main.cmdModify_Link.PerformClick()
        dl = Application.OpenForms.OfType(Of frmRFDownlink)().Last()
        TestRunner.Check(dl.Visible And dl.lblLinkName.Text = "EditLink_DL" And dl.txtP_T.Text = "20.000", "editor shows " & dl.lblLinkName.Text & " " & dl.txtP_T.Text)
        dl.txtP_T.Text = "40"
        Handler(dl, "txtP_T_Leave", EventArgs.Empty)
        dl.btnOK.PerformClick()
        TestRunner.Check(getLink(link.id) Is link And link.transPower = 40 And LINKS.Length = count And Not dl.Visible, "power " & link.transPower & ", " & LINKS.Length & " links")

        Dim sat As CSatellite = link.sat
        Dim antennas As Integer = sat.getAntennaCount()
        MainActivated()
        main.lstLink.SelectedItem = "EditLink_DL"
        TestRunner.Messages.Clear()
        main.cmdRemove_Link.PerformClick()
        TestRunner.Check(TestRunner.Messages.Count = 1 AndAlso TestRunner.Messages(0).Contains("Confirmation"), "no question: " & String.Join(" | ", TestRunner.Messages))
        TestRunner.Check(getLink(link.id) Is link, "removed on Cancel")
        Answering(DialogResult.OK, Sub() main.cmdRemove_Link.PerformClick())
        TestRunner.Check(getLink(link.id) Is Nothing And Not main.lstLink.Items.Contains("EditLink_DL"), "not removed")
        TestRunner.Check(sat.getAntennaCount() = antennas - 1, "antennas " & antennas & " -> " & sat.getAntennaCount())
    End Sub
End Class
