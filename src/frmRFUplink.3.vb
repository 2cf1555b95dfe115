' Event handlers for a form that edits an uplink, with a ground station transmitting to a
' satellite receiving antenna, held in the shared Link object. The unit combo boxes only change
' how a stored value is shown: each handler formats a field of Link into a text box and sets the
' units label. The antenna-type combos write presets into shared variables or into the antenna
' objects, then call Update_window to redraw. Every handler exits early while bInitialization is
' True, so Load and the mount-form creation can set controls without triggering them. Load builds
' a new Link or loads an existing one; OK copies the form state back into Link, stores it with
' addLink and closes both this form and frmRFLink.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Friend Class frmRFUplink
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the mount form for the satellite's receive antenna. cmdOk_Click also calls this when
    ''' the antenna still has to be mounted before the link can be saved.
    ''' </summary>
    Private Sub cmdMount_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMount.Click
        Dim frmMount As Satorb2012.frmMount
        ' The flag is raised only while the mount form is built, so any handler that checks
        ' bInitialization during that construction returns at once.
        bInitialization = True
        frmMount = New Satorb2012.frmMount
        bInitialization = False
        frmMount.init(Link.sat, Link.recvAntenna, False, "Mount Antenna")

        frmMount.Show()
    End Sub

    Private Sub cmbAttLoss_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbAttLoss.SelectedIndexChanged

        If bInitialization = True Then Exit Sub

        Select Case cmbAttLoss.Text
            Case "Attenuation Loss (dB)"
                ' attLossTotal is kept as a linear factor, and only the displayed form changes
                ' here, so switching back and forth never alters the stored value.
                txtLoss_Att.Text = VB.Format(to_dB(Link.attLossTotal), "0.000")
                lblLoss_Att_Units.Text = "dB"

            Case "Attenuation Loss Factor"
                txtLoss_Att.Text = VB.Format(Link.attLossTotal, "Scientific")
                lblLoss_Att_Units.Text = " "
        End Select
    End Sub

    Private Sub cmbBER_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbBER.SelectedIndexChanged

        If bInitialization = True Then Exit Sub

        ' The selection decides which of the pair the user enters in txtBER. The other value is
        ' derived and shown in lblLE_req, and the two labels swap captions to match. Entering the
        ' BER runs calcMDSS to get the minimum Eb/N0; entering Eb/N0 runs calcBER to get the BER.
        Select Case cmbBER.Text
            Case "Bit Error Rate"
                txtBER.Text = VB.Format(Link.bitErrorRate, "Scientific")
                lblBER_Units.Text = " "
                lblMinDigSigStrength.Text = "Min. E_bit To N_0"
                ' The modulation is copied from its combo before each calculation, so the derived
                ' value always matches the modulation currently shown.
                Link.modulation = cmbModulation.Text
                Link.calcMDSS()
                lblLE_req.Text = VB.Format(Link.minDigSigStrength, "0.000")
                lblLE_req_Units.Text = "dB"
            Case "Min. E_bit To N_0"
                txtBER.Text = VB.Format(Link.minDigSigStrength, "0.000")
                lblBER_Units.Text = "dB"
                lblMinDigSigStrength.Text = "Bit Error Rate"
                Link.modulation = cmbModulation.Text
                Link.calcBER()
                lblLE_req.Text = VB.Format(Link.bitErrorRate, "Scientific")
                lblLE_req_Units.Text = " "
        End Select
    End Sub

    Private Sub cmbFrequency_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbFrequency.SelectedIndexChanged

        If bInitialization = True Then Exit Sub

        Select Case cmbFrequency.Text
            Case "Frequency"
                ' Link.frequency is stored in hertz. The 6 GHz default that Load sets shows as
                ' 6.0000 here, or as a wavelength of about 0.04997 m.
                txt_f.Text = VB.Format(Hzto_GHz(Link.frequency), "0.0000")
                lbl_f_units.Text = "GHz"
            Case "Wavelength"
                txt_f.Text = VB.Format(to_Wavelength(Link.frequency), "0.00000")
                lbl_f_units.Text = "m"
        End Select
    End Sub

    Private Sub cmbModulation_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbModulation.SelectedIndexChanged
        If bInitialization = True Then Exit Sub

        ' This repeats the cmbBER logic, still keyed on cmbBER.Text rather than the modulation, so
        ' the derived BER or Eb/N0 is recomputed for the newly chosen modulation.
        Select Case cmbBER.Text
            Case "Bit Error Rate"
                txtBER.Text = VB.Format(Link.bitErrorRate, "Scientific")
                lblBER_Units.Text = " "
                lblMinDigSigStrength.Text = "Min. E_bit To N_0"
                Link.modulation = cmbModulation.Text
                Link.calcMDSS()
                lblLE_req.Text = VB.Format(Link.minDigSigStrength, "0.000")
                lblLE_req_Units.Text = "dB"
            Case "Min. E_bit To N_0"
                txtBER.Text = VB.Format(Link.minDigSigStrength, "0.000")
                lblBER_Units.Text = "dB"
                lblMinDigSigStrength.Text = "Bit Error Rate"
                Link.modulation = cmbModulation.Text
                Link.calcBER()
                lblLE_req.Text = VB.Format(Link.bitErrorRate, "Scientific")
                lblLE_req_Units.Text = " "
        End Select
        ' The spectral utilization box is refreshed from the modulation name on every change,
        ' whichever BER mode is active.
        txtSpecUtil.Text = CStr(get_SpecUtil(cmbModulation.Text))
    End Sub

    Private Sub cmbRecTemp_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbRecTemp.SelectedIndexChanged

        If bInitialization = True Then Exit Sub

        Select Case cmbRecTemp.Text
            Case "Receiver Temperature"
                txtT_R.Text = VB.Format(Link.recvTemp, "0.00")
                lblT_R_Units.Text = "K"
            Case "Noise Figure (dB)"
                ' The receiver temperature is shown as a noise figure through F = 1 + T/290 K. The
                ' 400 K default gives a factor of about 2.379, which is about 3.76 dB on the usual
                ' 10·log10 scale.
                txtT_R.Text = VB.Format(to_dB(1 + Link.recvTemp / 290), "0.00")
                lblT_R_Units.Text = "dB"
        End Select

    End Sub

    Private Sub cmbSat_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbSat.SelectedIndexChanged

        If bInitialization = True Then Exit Sub

        ' An existing link already has its receive antenna registered on the old satellite under
        ' the link id. It must be removed before Link.sat is replaced, or the removal would target
        ' the new satellite. New links are only registered in cmdOk_Click.
        If basLink.IsNew = False Then
            Link.sat.removeAntenna(CStr(Link.id))
        End If

        ' SelectedIndex maps directly into SATELLITES because Load fills cmbSat in array order.
        Link.IDSat = SATELLITES(cmbSat.SelectedIndex).satid
        Link.sat = getsat(Link.IDSat)

        If basLink.IsNew = False Then
            Link.sat.addAntenna(Link.recvAntenna, CStr(Link.id))
        End If

        ' A mount belongs to the previous satellite, so the antenna is unmounted here. cmdOk_Click
        ' then requires a remount when bAttitude is True.
        Link.recvAntenna.unmount()
        Link.IDSat = SATELLITES(cmbSat.SelectedIndex).satid

        Update_window()
    End Sub

    Private Sub CmbSatDepError_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbSatDepError.SelectedIndexChanged

        If bInitialization = True Then Exit Sub

        Dim temp As Double
        Select Case cmbSatDepError.Text
            Case "Depointing Error"
                ' When switching from the loss view, the text box still holds a loss in dB. It is
                ' inverted through L = -12·(θ/θ3dB)², giving θ = θ3dB·√(L/-12): -3 dB with a 2°
                ' beamwidth gives √0.25·2 = 1°. Positive text, such as an error already in
                ' degrees, leaves depError unchanged.
                temp = Val(txtSatDepError.Text)
                If temp <= 0 Then
                    Link.recvAntenna.depError = Math.Sqrt(temp / -12) * Link.recvAntenna.ang3dB
                End If
                txtSatDepError.Text = VB.Format(Link.recvAntenna.depError, "0.00")
                lblSatDepError_Units.Text = "deg"

            Case "Depointing Loss"
                ' Manual antennas take the loss as the gain difference between the depointed and
                ' on-axis values from get_Gain_antman_eta. Other types use the parabolic
                ' approximation: 1° of error with a 2° beamwidth gives -12·0.25 = -3 dB.
                If Link.recvAntenna.antennaType = "Manual" Then
                    txtSatDepError.Text = VB.Format(get_Gain_antman_eta(Link.recvAntenna.depError, "R") - get_Gain_antman_eta(0, "R"), "#0.000000")
                    lblSatDepError_Units.Text = "dB"
                Else
                    txtSatDepError.Text = VB.Format(-12 * Math.Pow(Link.recvAntenna.depError / Link.recvAntenna.ang3dB, 2), "#0.000000")
                    lblSatDepError_Units.Text = "dB"
                End If
        End Select

    End Sub

    Private Sub cmbStaAnt_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbStaAnt.SelectedIndexChanged

        If bInitialization = True Then Exit Sub

        ' Aperture types (parabolic, horn, helix) only set the shared diameter, efficiency or
        ' helix length, which Update_window uses to derive gain. The fixed-pattern types write
        ' beamwidth and gain straight into transAntenna, for example the Yagi's 10 dB becomes a
        ' linear factor of 10. Dipole and whip also force attitude option 0, and "Manual" changes
        ' nothing.
        Select Case cmbStaAnt.Text

            Case "Circular Parabolic"
                D_Ant_T = 2
                eta_Ant_T = 0.55
            Case "Horn"
                D_Ant_T = 1
                eta_Ant_T = 0.52
            Case "Helix"
                D_Ant_T = 0.1
                L_Helix_T = 0.4
            Case "Dipole 1/2 Wave"
                optStaAntAttitude_0.Checked = True
                Link.transAntenna.ang3dB = 80
                Link.transAntenna.gain = from_dB(2)
            Case "Vertical Whip 1/4 Wave"
                optStaAntAttitude_0.Checked = True
                Link.transAntenna.ang3dB = 45
                Link.transAntenna.gain = from_dB(4)
            Case "Patch"
                Link.transAntenna.ang3dB = 80
                Link.transAntenna.gain = from_dB(6)
            Case "Yagi"
                Link.transAntenna.ang3dB = 50
                Link.transAntenna.gain = from_dB(10)
            Case "Manual"
        End Select

        Update_window()
    End Sub

    Private Sub cmbStaDepError_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbStaDepError.SelectedIndexChanged

        If bInitialization = True Then Exit Sub

        Dim temp As Double
        Select Case cmbStaDepError.Text
            Case "Depointing Error"
                temp = Val(txtStaDepError.Text)
                ' Same inversion as the satellite side, with the station antenna's own beamwidth;
                ' only zero or negative entries are treated as a loss in dB.
                If temp <= 0 Then
                    Link.transAntenna.depError = (Math.Sqrt((temp) / -12) * Link.transAntenna.ang3dB)
                End If
                txtStaDepError.Text = VB.Format(Link.transAntenna.depError, "0.00")
                lblStaDepError_Units.Text = "deg"

            Case "Depointing Loss"
                ' The station side rounds the loss to two decimals, while the satellite side shows
                ' six.
                If Link.transAntenna.antennaType = "Manual" Then
                    txtStaDepError.Text = VB.Format(get_Gain_antman_eta(Link.transAntenna.depError, "T") - get_Gain_antman_eta(0, "T"), "#0.00")
                    lblStaDepError_Units.Text = "dB"
                Else
                    txtStaDepError.Text = VB.Format(((-12 * Math.Pow(Link.transAntenna.depError / Link.transAntenna.ang3dB, 2))), "#0.00")
                    lblStaDepError_Units.Text = "dB"
                End If
        End Select
    End Sub

    Private Sub cmbStaLineLossFactor_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbStaLineLossFactor.SelectedIndexChanged

        If bInitialization = True Then Exit Sub
        Select Case cmbStaLineLossFactor.Text
            Case "Line Loss Factor"
                ' transLineLoss is a linear factor: the 0.79 default shows as 79.00 % or about
                ' -1.02 dB.
                txt_l_line_T.Text = VB.Format(100 * Link.transLineLoss, "#0.00")
                lbl_l_line_T_Units.Text = "%"
            Case "Line Loss (dB)"
                txt_l_line_T.Text = VB.Format(to_dB(Link.transLineLoss), "#0.00")
                lbl_l_line_T_Units.Text = "dB"
        End Select
    End Sub

    Private Sub cmbSta_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbSta.SelectedIndexChanged

        If bInitialization = True Then Exit Sub

        ' STATIONS is indexed by the combo position, which matches because Load adds stations in
        ' array order.
        Link.IDsta = STATIONS(cmbSta.SelectedIndex).staid
        Link.Sta = getSta(Link.IDsta)

    End Sub

    Private Sub cmbSatAnt_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbSatAnt.SelectedIndexChanged

        If bInitialization = True Then Exit Sub

        ' Same presets as the station antenna but with smaller satellite apertures, for example a
        ' 0.2 m dish instead of 2 m, and the fixed-pattern types write to recvAntenna.
        Select Case cmbSatAnt.Text
            Case "Circular Parabolic"
                D_Ant_R = 0.2
                eta_Ant_R = 0.55
            Case "Horn"
                D_Ant_R = 0.1
                eta_Ant_R = 0.52
            Case "Helix"
                D_Ant_R = 0.05
                L_Helix_R = 0.2
            Case "Dipole 1/2 Wave"
                optSatAntAttitude_0.Checked = True
                Link.recvAntenna.ang3dB = 80
                Link.recvAntenna.gain = from_dB(2)
            Case "Vertical Whip 1/4 Wave"
                optSatAntAttitude_0.Checked = True
                Link.recvAntenna.ang3dB = 45
                Link.recvAntenna.gain = from_dB(4)
            Case "Patch"
                Link.recvAntenna.ang3dB = 80
                Link.recvAntenna.gain = from_dB(6)
            Case "Yagi"
                Link.recvAntenna.ang3dB = 50
                Link.recvAntenna.gain = from_dB(10)
            Case "Manual"
        End Select

        Update_window()

    End Sub

    Private Sub cmbSatLineLossFactor_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbSatLineLossFactor.SelectedIndexChanged

        If bInitialization = True Then Exit Sub

        Select Case cmbSatLineLossFactor.Text
            Case "Line Loss Factor"
                txt_l_Line_R.Text = VB.Format(100 * Link.recvLineLoss, "#0.00")
                lbl_l_Line_R_Units.Text = "%"
            Case "Line Loss (dB)"
                txt_l_Line_R.Text = VB.Format(to_dB(Link.recvLineLoss), "#0.00")
                lbl_l_Line_R_Units.Text = "dB"
        End Select
    End Sub

    Private Sub cmbTransPower_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbTransPower.SelectedIndexChanged

        If bInitialization = True Then Exit Sub

        Select Case cmbTransPower.Text
            Case "Transmitter Power"
                ' transPower is stored in watts: the 20 W default shows as 13.010 dBW.
                txtP_T.Text = VB.Format(Link.transPower, "#0.000")
                lblP_T_Units.Text = "W"
            Case "Transmitter Power (dBW)"
                txtP_T.Text = VB.Format(to_dB(Link.transPower), "#0.000")
                lblP_T_Units.Text = "dBW"
        End Select
    End Sub

    Private Sub cmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnOK.Click
        Dim mainForm As frmMain

        ' Saving is refused until the receive antenna is mounted whenever bAttitude is set. The
        ' mount form opens and the handler returns without storing anything.
        If Link.recvAntenna.isMounted = False And bAttitude = True Then
            MsgBox("You need to mount the antenna first.", MsgBoxStyle.OkOnly, "Error!")
            cmdMount_Click(cmdMount, New System.EventArgs())
            Exit Sub
        End If
        ' A new link gets a fresh id, and its receive antenna is registered on the satellite under
        ' that id; this is the counterpart of the remove/add pair in cmbSat_SelectedIndexChanged.
        ' An existing link keeps the id it was opened with.
        If basLink.IsNew = True Then
            Link.id = getNewLinkID()
            Link.sat.addAntenna(Link.recvAntenna, CStr(Link.id))
        Else
            Link.id = intSelectedLink
        End If

        Link.name = lblLinkName.Text
        Link.linkType = "Uplink"

        Link.recvAntenna.antennaType = cmbSatAnt.Text
        ' CDbl throws on non-numeric diameter text, which leaves the handler before addLink runs.
        Link.transAntenna.diameter = CDbl(txtD_Ant_T.Text)
        Link.transAntenna.efficiency = eta_Ant_T
        Link.modulation = cmbModulation.Text
        ' optatten, weather and optNTemp are shared values set by Load and kept through the form's
        ' lifetime; they are copied into the link only here.
        Link.optattenuation = optatten
        Link.weather = weather
        Link.optNoise = optNTemp

        Link.transAntenna.antennaType = cmbStaAnt.Text
        Link.recvAntenna.diameter = CDbl(txtD_Ant_R.Text)
        Link.recvAntenna.efficiency = eta_Ant_R
        Link.transAntenna.helixLen = L_Helix_T
        Link.recvAntenna.helixLen = L_Helix_R

        addLink(Link)

        mainForm = frmMain
        mainForm = Nothing
        ' The snapshot taken in Load for an existing link is dropped once the edits are committed.
        backupLink = Nothing

        Me.Close()
        frmRFLink.Close()
        ' DoEvents lets the pending close messages of both forms be processed before control
        ' returns.
        System.Windows.Forms.Application.DoEvents()
    End Sub

    Private Sub frmRFUplink_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim i As Short

        ' Held True through the whole load so the combo Text assignments below don't fire their
        ' handlers before Link exists.
        bInitialization = True

        cmbTransPower.Text = "Transmitter Power"
        cmbStaLineLossFactor.Text = "Line Loss (dB)"
        cmbStaAnt.Text = "Circular Parabolic"
        cmbStaDepError.Text = "Depointing Error"
        cmbFrequency.Text = "Frequency"
        cmbModulation.Text = "BPSK"
        cmbAttLoss.Text = "Attenuation Loss (dB)"
        cmbBER.Text = "Bit Error Rate"
        cmbSatLineLossFactor.Text = "Line Loss (dB)"
        cmbRecTemp.Text = "Receiver Temperature"
        cmbSatAnt.Text = "Circular Parabolic"
        cmbSatDepError.Text = "Depointing Error"

        For i = 0 To UBound(SATELLITES)
            cmbSat.Items.Add((SATELLITES(i).SatName))
            ' Setting Text on each pass leaves the last satellite showing until SelectedItem below
            ' picks the selected one.
            cmbSat.Text = SATELLITES(i).SatName
        Next i

        cmbSat.SelectedItem = getsat(intSelectedSat).SatName

        For i = 0 To UBound(STATIONS)
            cmbSta.Items.Add((STATIONS(i).StaName))
            cmbSta.Text = STATIONS(i).StaName
        Next i

        cmbSta.SelectedItem = getSta(intSelectedSta).StaName

        ' A new link gets default values. The shared D/eta/kappa variables are set first because
        ' get_Gain and get_Ang3dB read them together with the antenna type chosen in the combos
        ' above.
        If basLink.IsNew = True Then
            Link = New CLink
            lblLinkName.Text = frmRFLink.txtName.Text & "_UL"
            D_Ant_R = 0.2
            kappa_Ant_T = CSng(70)
            eta_Ant_T = CSng(0.7)
            Link.bitErrorRate = 0.00001 'Leitungscodierung = BPSK -> BER 10E-5
            D_Ant_T = 2
            kappa_Ant_R = CSng(70)
            eta_Ant_R = CSng(0.55)
            rainRate = 40

            With Link
                .IDSat = intSelectedSat
                .IDsta = intSelectedSta
                .frequency = 6000000000.0#
                .bandwidth = 36000000.0#
                .dataRate = 250000
                .specUtil = 1#
                .transPower = 20
                .polarization = 1#
                .transLineLoss = 0.79
                .transAntenna.gain = get_Gain(eta_Ant_T, D_Ant_T, .frequency, L_Helix_T, cmbStaAnt.Text)
                .transAntenna.ang3dB = get_Ang3dB(kappa_Ant_T, .frequency, D_Ant_T, L_Helix_T, cmbStaAnt.Text)
                .addLoss = 1
                .radome = 1
                ' The satellite position at the current simulation time feeds the atmospheric loss
                ' below.
                Sat_Orbit = Last_Orbit(.IDSat, dblSimulationTime)
                optatten = "auto"
                weather = "Clear Sky"
                .atmoLoss = get_l_Atmo(.frequency, Sat_Orbit)
                ' Inside the With block this is Link.rainRate, set to 1, so attLossTotal equals
                ' the atmospheric loss alone. The bare rainRate = 40 above is a separate shared
                ' variable.
                .rainRate = 1
                .attLossTotal = (.atmoLoss * .rainRate)
                .recvAntenna.Attitude = "FixedRelToSat"
                .recvAntenna.depError = 0
                .recvLineLoss = 0.79
                optNTemp = "auto"
                .recvAntTemp = 290
                .recvTemp = 400
                ' Called only after recvAntTemp and recvTemp are set, since the system temperature
                ' is computed from the link's fields.
                .calcRecvSysTemp()
                .recvAntenna.gain = get_Gain(eta_Ant_R, D_Ant_R, .frequency, L_Helix_R, cmbSatAnt.Text)
                .recvAntenna.ang3dB = get_Ang3dB(kappa_Ant_R, .frequency, D_Ant_R, L_Helix_R, cmbSatAnt.Text)
                .modulation = cmbModulation.Text
                ' The minimum Eb/N0 is derived from the 1E-5 default BER and the modulation just
                ' assigned.
                .calcMDSS()
                .transAntenna.Attitude = "ToSat"
                .transAntenna.depError = 1
            End With

            Link.sat = getsat(intSelectedSat)
            Link.Sta = getSta(intSelectedSta)

        Else
            ' Existing link: the combos are set from the stored values while the flag is still
            ' raised, so no preset overwrites the saved antenna data.
            Link = getLink(intSelectedLink)
            Sat_Orbit = Last_Orbit(Link.IDSat, dblSimulationTime)

            lblLinkName.Text = Link.name
            cmbSat.Text = Link.sat.SatName
            cmbSta.Text = Link.Sta.StaName
            cmbSatAnt.Text = Link.recvAntenna.antennaType
            cmbStaAnt.Text = Link.transAntenna.antennaType

            cmbModulation.Text = Link.modulation

            kappa_Ant_T = CSng(70)
            kappa_Ant_R = CSng(70)

            Link.calcRecvSysTemp()
            Link.modulation = cmbModulation.Text
            ' The BER is recomputed from the stored modulation and minimum Eb/N0, so the displayed
            ' pair is consistent.
            Link.calcBER()

            optNTemp = Link.optNoise
            optatten = Link.optattenuation
            weather = Link.weather
            rainRate = Link.rainRate

            D_Ant_T = Link.transAntenna.diameter
            eta_Ant_T = CSng(Link.transAntenna.efficiency)
            D_Ant_R = Link.recvAntenna.diameter
            eta_Ant_R = CSng(Link.recvAntenna.efficiency)
            L_Helix_R = Link.recvAntenna.helixLen
            L_Helix_T = Link.transAntenna.helixLen

            ' Attitude strings map to option buttons; "ToZenith" and "yortho" both select station
            ' option 0. Any other string leaves the buttons as they are.
            If Link.recvAntenna.Attitude = "FixedRelToSat" Then optSatAntAttitude_0.Checked = True
            If Link.recvAntenna.Attitude = "ToSSP_readjusted" Then optSatAntAttitude_1.Checked = True
            If Link.recvAntenna.Attitude = "ToSta_readjusted" Then optSatAntAttitude_2.Checked = True
            If Link.transAntenna.Attitude = "ToZenith" Then optStaAntAttitude_0.Checked = True
            If Link.transAntenna.Attitude = "ToSat" Then optStaAntAttitude_2.Checked = True
            If Link.transAntenna.Attitude = "yortho" Then optStaAntAttitude_0.Checked = True
            If Link.transAntenna.Attitude = "zortho" Then optStaAntAttitude_1.Checked = True

            ' A separate copy of the link as loaded, kept in backupLink until OK clears it.
            backupLink = New CLink
            backupLink.Copy(Link)
        End If

        ' Update_window fills all controls from Link. The flag is lowered only afterwards, so from
        ' then on user changes reach the handlers.
        Update_window()

        bInitialization = False
    End Sub


End Class
