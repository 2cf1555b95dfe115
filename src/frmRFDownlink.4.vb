' Backs the downlink editor form, in which the user picks a satellite, a station and their
' antennas and sets the link's radio parameters. Each combo box switches one text box between two
' views of the same stored value, such as watts or dBW, or bit error rate or minimum E_bit to N_0,
' by reformatting the value held in Link. The shared bInitialization flag stops every handler from
' acting while Load fills the controls. Load either builds a new CLink with defaults or loads an
' existing one and keeps a copy in backupLink. The OK handler copies the controls and module
' values into Link and registers it.
Option Strict Off
Option Explicit On
Partial Friend Class frmRFDownlink
	Inherits System.Windows.Forms.Form
	
	
	''' <summary>
	''' Only changes the display: the stored attLossTotal stays as a factor, and the dB view passes
	''' it through to_dB.
	''' </summary>
	Private Sub cmbAttLoss_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbAttLoss.SelectedIndexChanged
		If bInitialization = False Then
			With cmbAttLoss
				Select Case .Text
					Case "Attenuation Loss (dB)"
						txtLoss_Att.Text = Format(to_dB((Link.attLossTotal)), "0.000")
						lblLoss_Att_Units.Text = "dB"
					Case "Attenuation Loss Factor"
						txtLoss_Att.Text = Format(Link.attLossTotal, "Scientific")
						lblLoss_Att_Units.Text = " "
				End Select
			End With
		End If
	End Sub
	
	''' <summary>
	''' The text box shows whichever quantity the user chose, and lblLE_req shows the other one,
	''' recalculated from Link by calcMDSS or calcBER just before it is formatted.
	''' </summary>
	Private Sub cmbBER_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbBER.SelectedIndexChanged
		If bInitialization = False Then
			With cmbBER
				Select Case .Text
					Case "Bit Error Rate"
						txtBER.Text = Format(Link.bitErrorRate, "Scientific")
						lblBER_Units.Text = " "
						lblMinDigSigStrength.Text = "Min. E_bit To N_0"
						Call Link.calcMDSS()
						lblLE_req.Text = Format(Link.minDigSigStrength, "0.000")
						lblLE_req_Units.Text = "dB"
					Case "Min. E_bit To N_0"
						txtBER.Text = Format(Link.minDigSigStrength, "0.000")
						lblBER_Units.Text = "dB"
						lblMinDigSigStrength.Text = "Bit Error Rate"
						Call Link.calcBER()
						lblLE_req.Text = Format(Link.bitErrorRate, "Scientific")
						lblLE_req_Units.Text = " "
				End Select
			End With
		End If
	End Sub
	
	Private Sub cmbFrequency_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbFrequency.SelectedIndexChanged
		If bInitialization = False Then
			With cmbFrequency
				Select Case .Text
					Case "Frequency"
						txt_f.Text = Format(Hzto_GHz((Link.frequency)), "0.0000")
						lbl_f_units.Text = "GHz"
					Case "Wavelength"
						txt_f.Text = Format(to_Wavelength((Link.frequency)), "0.00000")
						lbl_f_units.Text = "m"
				End Select
			End With
		End If
	End Sub
	
	''' <summary>
	''' The modulation is stored first so that calcMDSS or calcBER, run for whichever view cmbBER
	''' shows, uses the new scheme. Then specUtil is refreshed from get_SpecUtil for the same
	''' modulation.
	''' </summary>
	Private Sub cmbModulation_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbModulation.SelectedIndexChanged
		If bInitialization = False Then
			Link.modulation = cmbModulation.Text
			With cmbBER
				Select Case .Text
					Case "Bit Error Rate"
						txtBER.Text = Format(Link.bitErrorRate, "Scientific")
						lblBER_Units.Text = " "
						lblMinDigSigStrength.Text = "Min. E_bit To N_0"
						Call Link.calcMDSS()
						lblLE_req.Text = Format(Link.minDigSigStrength, "0.000")
						lblLE_req_Units.Text = "dB"
					Case "Min. E_bit To N_0"
						txtBER.Text = Format(Link.minDigSigStrength, "0.000")
						lblBER_Units.Text = "dB"
						lblMinDigSigStrength.Text = "Bit Error Rate"
						Call Link.calcBER()
						lblLE_req.Text = Format(Link.bitErrorRate, "Scientific")
						lblLE_req_Units.Text = " "
				End Select
			End With
			Link.specUtil = get_SpecUtil((Link.modulation))
		End If
	End Sub
	
	''' <summary>
	''' With recvTemp = 400 K, the noise-figure view passes the factor 1 + 400/290 ≈ 2.379 to to_dB.
	''' The stored value stays in kelvin.
	''' </summary>
	Private Sub cmbRecTemp_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbRecTemp.SelectedIndexChanged
		If bInitialization = False Then
			With cmbRecTemp
				Select Case .Text
					Case "Receiver Temperature"
						txtT_R.Text = Format(Link.recvTemp, "0.00")
						lblT_R_Units.Text = "K"
					Case "Noise Figure (dB)"
						txtT_R.Text = Format(to_dB(1 + Link.recvTemp / 290), "0.00")
						lblT_R_Units.Text = "dB"
				End Select
			End With
		End If
	End Sub
	
	''' <summary>
	''' For an existing link, the antenna is removed from the old satellite before Link.sat is
	''' reassigned. Reversing these steps would remove it from the new satellite instead. A new link
	''' has no registered antenna yet, because cmdOk_Click adds it on save.
	''' </summary>
	Private Sub cmbSat_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbSat.SelectedIndexChanged
		If bInitialization = False Then
			If basLink.IsNew = False Then Link.sat.removeAntenna((Link.id))
			Link.IDSat = SATELLITES(cmbSat.SelectedIndex).satid
			Link.sat = getsat((Link.IDSat))
			If basLink.IsNew = False Then Link.sat.addAntenna((Link.transAntenna), (Link.id))
			' The antenna is unmounted after every satellite change, so cmdOk_Click will ask for a
			' new mount whenever bAttitude is set.
			Link.transAntenna.unmount()
			Call Update_window()
		End If
	End Sub
	
	Private Sub cmbSatAnt_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbSatAnt.SelectedIndexChanged
		If bInitialization = False Then
			
			' Parabolic, horn and helix presets only set the module's diameter, efficiency or
			' helix length. Update_window then uses these. Fixed-pattern types write gain and
			' beamwidth directly, using from_dB values of 2, 4, 6 and 10. "Manual" keeps the
			' current values.
			With cmbSatAnt
				Select Case .Text
					Case "Circular Parabolic"
						D_Ant_T = 0.2
						eta_Ant_T = 0.55
					Case "Horn"
						D_Ant_T = 0.1
						eta_Ant_T = 0.52
					Case "Helix"
						D_Ant_T = 0.05
						L_Helix_T = 0.2
					Case "Dipole 1/2 Wave"
						' Dipole and whip presets also force the first satellite attitude option.
						optSatAntAttitude_0.Checked = True
						Link.transAntenna.ang3dB = 80
						Link.transAntenna.gain = from_dB(2)
					Case "Vertical Whip 1/4 Wave"
						optSatAntAttitude_0.Checked = True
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
			End With
			Call Update_window()
		End If
	End Sub
	
	Private Sub CmbSatDepError_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbSatDepError.SelectedIndexChanged
		If bInitialization = False Then
			
			' Switching back to "Depointing Error" means the box still holds a loss in dB. It is
			' inverted with error = sqrt(loss / -12) * ang3dB. For example, -0.001875 dB with
			' ang3dB = 80 gives sqrt(0.00015625) * 80 = 1 degree. A positive entry leaves depError
			' unchanged.
			With cmbSatDepError
				Select Case .Text
					Case "Depointing Error"
						'UPGRADE_WARNING: Val has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
						Dim dblDepLoss As Double = Val(txtSatDepError.Text)
						If dblDepLoss <= 0 Then Link.transAntenna.depError = Math.Sqrt(dblDepLoss / -12) * Link.transAntenna.ang3dB
						txtSatDepError.Text = Format(Link.transAntenna.depError, "0.00")
						lblSatDepError_Units.Text = "deg"
					Case "Depointing Loss"
						' For a manual antenna, the loss is the gain from get_Gain_antman_eta at
						' depError minus its gain at 0. Otherwise, -12 * (depError / ang3dB)^2 is
						' used, so 1 degree with an 80 degree beam gives -0.001875 dB.
						If Link.transAntenna.antennaType = "Manual" Then
							txtSatDepError.Text = Format(get_Gain_antman_eta((Link.transAntenna.depError), "T") - get_Gain_antman_eta(0, "T"), "#0.000000")
							lblSatDepError_Units.Text = "dB"
						Else
							txtSatDepError.Text = Format(-12 * (Link.transAntenna.depError / Link.transAntenna.ang3dB) ^ 2, "#0.000000")
							lblSatDepError_Units.Text = "dB"
						End If
				End Select
				
			End With
		End If
	End Sub
	
	Private Sub cmbSatLineLossFactor_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbSatLineLossFactor.SelectedIndexChanged
		If bInitialization = False Then
			With cmbSatLineLossFactor
				Select Case .Text
					Case "Line Loss Factor"
						' transLineLoss is stored as a factor, so the default 0.79 shows as 79.00
						' %.
						txt_l_line_T.Text = Format(100 * Link.transLineLoss, "#0.00")
						lbl_l_line_T_Units.Text = "%"
					Case "Line Loss (dB)"
						txt_l_line_T.Text = Format(to_dB((Link.transLineLoss)), "#0.00")
						lbl_l_line_T_Units.Text = "dB"
				End Select
			End With
		End If
	End Sub
	
	''' <summary>
	''' The station is only swapped here. Unlike cmbSat, no antenna registration or mount state is
	''' touched.
	''' </summary>
	Private Sub cmbSta_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbSta.SelectedIndexChanged
		If bInitialization = False Then
			Link.IDsta = STATIONS(cmbSta.SelectedIndex).staid
			Link.Sta = getSta((Link.IDsta))
		End If
	End Sub
	
	Private Sub cmbStaAnt_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbStaAnt.SelectedIndexChanged
		If bInitialization = False Then
			
			' Same preset scheme as cmbSatAnt, applied to the receive antenna and the module's
			' receive-side variables.
			With cmbStaAnt
				Select Case .Text
					Case "Circular Parabolic"
						D_Ant_R = 2
						eta_Ant_R = 0.7
					Case "Horn"
						D_Ant_R = 1
						eta_Ant_R = 0.52
					Case "Helix"
						D_Ant_R = 0.1
						L_Helix_R = 0.4
					Case "Dipole 1/2 Wave"
						optStaAntAttitude_0.Checked = True
						Link.recvAntenna.ang3dB = 80
						Link.recvAntenna.gain = from_dB(2)
					Case "Vertical Whip 1/4 Wave"
						optStaAntAttitude_0.Checked = True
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
			End With
			Call Update_window()
		End If
	End Sub
	
	Private Sub cmbStaDepError_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbStaDepError.SelectedIndexChanged
		If bInitialization = False Then
			
			With cmbStaDepError
				Select Case .Text
					Case "Depointing Error"
						'UPGRADE_WARNING: Val has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
						Dim dblDepLoss As Double = Val(txtStaDepError.Text)
						' Same inversion as for the satellite antenna: a non-positive dB loss
						' becomes an error angle in degrees, scaled by the receive beamwidth.
						If dblDepLoss <= 0 Then Link.recvAntenna.depError = Math.Sqrt(dblDepLoss / -12) * Link.recvAntenna.ang3dB
						txtStaDepError.Text = Format(Link.recvAntenna.depError, "0.00")
						lblStaDepError_Units.Text = "deg"
					Case "Depointing Loss"
						' The manual-antenna loss here is formatted to five decimals, while the
						' formula branch uses six.
						If Link.recvAntenna.antennaType = "Manual" Then
							txtStaDepError.Text = Format(get_Gain_antman_eta((Link.recvAntenna.depError), "R") - get_Gain_antman_eta(0, "R"), "#0.00000")
							lblStaDepError_Units.Text = "dB"
						Else
							txtStaDepError.Text = Format(-12 * (Link.recvAntenna.depError / Link.recvAntenna.ang3dB) ^ 2, "#0.000000")
							lblStaDepError_Units.Text = "dB"
						End If
				End Select
				
			End With
		End If
	End Sub
	
	Private Sub cmbStaLineLossFactor_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbStaLineLossFactor.SelectedIndexChanged
		If bInitialization = False Then
			With cmbStaLineLossFactor
				Select Case .Text
					Case "Line Loss Factor"
						txt_l_Line_R.Text = Format(100 * Link.recvLineLoss, "#0.00")
						lbl_l_Line_R_Units.Text = "%"
					Case "Line Loss (dB)"
						txt_l_Line_R.Text = Format(to_dB((Link.recvLineLoss)), "#0.00")
						lbl_l_Line_R_Units.Text = "dB"
				End Select
			End With
		End If
	End Sub
	
	Private Sub cmbTransPower_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbTransPower.SelectedIndexChanged
		If bInitialization = False Then
			With cmbTransPower
				Select Case .Text
					Case "Transmitter Power"
						' transPower is held in watts. The default 20 W is shown as 20.000 W or
						' passed through to_dB for the dBW view.
						txtP_T.Text = Format(Link.transPower, "#0.000")
						lblP_T_Units.Text = "W"
					Case "Transmitter Power (dBW)"
						txtP_T.Text = Format(to_dB((Link.transPower)), "#0.000")
						lblP_T_Units.Text = "dBW"
				End Select
			End With
		End If
	End Sub
	
	Private Sub cmdMount_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMount.Click
		' The flag is raised only while frmMount is constructed, so any handler that fires during
		' that construction sees it set. The form is shown without blocking.
		bInitialization = True
		Dim mountForm As New frmMount
		bInitialization = False
		Call mountForm.init((Link.sat), (Link.transAntenna), False, "Mount Antenna")
		mountForm.Show()
	End Sub
	
	Private Sub cmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnOK.Click
		' When the chosen attitude needs a mount and the antenna has none, nothing is saved and
		' the mount form opens instead.
		If Link.transAntenna.isMounted = False And bAttitude = True Then
			MsgBox("You need to mount the antenna first.", , "Error!")
			Call cmdMount_Click(cmdMount, New System.EventArgs)
		Else
			' A new link gets its ID before the antenna is registered on the satellite under that
			' ID, and is added to the link list only after all fields are filled.
			If basLink.IsNew = True Then
				Link.id = getNewLinkID()
				Link.sat.addAntenna((Link.transAntenna), (Link.id))
			End If
			Link.name = lblLinkName.Text
			Link.linkType = "Downlink"
			Link.transAntenna.antennaType = cmbSatAnt.Text
			' CDbl raises an exception on non-numeric diameter text. When that happens, nothing
			' after it, including addLink, runs.
			Link.transAntenna.diameter = CDbl(txtD_Ant_T.Text)
			Link.transAntenna.efficiency = eta_Ant_T
			Link.modulation = cmbModulation.Text
			Link.optattenuation = optatten
			Link.weather = weather
			Link.optNoise = optNTemp
			Link.recvAntenna.antennaType = cmbStaAnt.Text
			Link.recvAntenna.efficiency = eta_Ant_R
			Link.recvAntenna.diameter = CDbl(txtD_Ant_R.Text)
			Link.recvAntenna.efficiency = eta_Ant_R
			Link.transAntenna.helixLen = L_Helix_T
			Link.recvAntenna.helixLen = L_Helix_R
			If basLink.IsNew = True Then Call addLink(Link)
			frmMain.cmdAnalyseLink.Enabled = True
			
			' backupLink held the copy made in Load for an existing link. Once the edits are
			' committed, it is cleared before both forms close.
			backupLink = Nothing
			Me.Close()
			frmRFLink.Close()
			System.Windows.Forms.Application.DoEvents()
		End If
	End Sub
	
	Private Sub frmRFDownlink_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		' Setting combo texts below can raise SelectedIndexChanged. The flag keeps those handlers
		' from reading Link, which may not be assigned yet.
		bInitialization = True
		
		'Default settings
		cmbTransPower.Text = "Transmitter Power"
		cmbSatLineLossFactor.Text = "Line Loss (dB)"
		cmbSatAnt.Text = "Circular Parabolic"
		cmbSatDepError.Text = "Depointing Error"
		cmbFrequency.Text = "Frequency"
		cmbModulation.Text = "BPSK"
		cmbAttLoss.Text = "Attenuation Loss (dB)"
		cmbBER.Text = "Bit Error Rate"
		cmbStaLineLossFactor.Text = "Line Loss (dB)"
		cmbRecTemp.Text = "Receiver Temperature"
		cmbStaAnt.Text = "Circular Parabolic"
		cmbStaDepError.Text = "Depointing Error"
		
		Dim i As Short
		' Each pass overwrites cmbSat.Text, so after the loop it names the last satellite until
		' SelectedItem picks the one given by intSelectedSat. The station loop works the same way.
		For i = 0 To UBound(SATELLITES)
			cmbSat.Items.Add(SATELLITES(i).SatName)
			cmbSat.Text = SATELLITES(i).SatName
		Next i
		cmbSat.SelectedItem = getsat(intSelectedSat).SatName
		For i = 0 To UBound(STATIONS)
			cmbSta.Items.Add(STATIONS(i).StaName)
			cmbSta.Text = STATIONS(i).StaName
		Next i
		cmbSta.SelectedItem = getSta(intSelectedSta).StaName
		
		' A new link starts from fixed defaults: 6 GHz, 36 MHz bandwidth, 250 kb/s, 20 W and a
		' 0.79 line loss on both sides. Gains and beamwidths come from get_Gain and get_Ang3dB,
		' using the module's antenna sizes and the combo's antenna type.
		If basLink.IsNew = True Then
			'initial settings
			Link = New CLink
			
			lblLinkName.Text = frmRFLink.txtName.Text & "_DL"
			D_Ant_T = 0.2 ' m
			kappa_Ant_T = 70 ' degree
			eta_Ant_T = 0.55
			Link.bitErrorRate = 0.00001
			D_Ant_R = 2 ' m
			kappa_Ant_R = 70 ' degree
			eta_Ant_R = 0.7
			rainRate = 40
			
			With Link
				.IDSat = intSelectedSat
				.IDsta = intSelectedSta
				.frequency = 6.0E+09 ' Hz
				.bandwidth = 36000000 ' Hz
				.dataRate = 250000 ' b/s
				.specUtil = 1 ' b/(s*Hz)
				.transPower = 20 ' W
				.polarization = 1
				.transLineLoss = 0.79
				.transAntenna.gain = get_Gain(eta_Ant_T, D_Ant_T, .frequency, L_Helix_T, (cmbSatAnt.Text))
				.transAntenna.ang3dB = get_Ang3dB(kappa_Ant_T, .frequency, D_Ant_T, L_Helix_T, (cmbSatAnt.Text))
				.addLoss = 1
				.radome = 1
				' The satellite's last orbit at the simulation time feeds get_l_Atmo. The total
				' attenuation is that loss times the rain factor, which is 1 in clear sky, so
				' attLossTotal starts equal to atmoLoss.
				Sat_Orbit = Last_Orbit(.IDSat, dblSimulationTime)
				optatten = "auto"
				weather = "Clear Sky"
				.atmoLoss = get_l_Atmo(.frequency, Sat_Orbit)

				.rainRate = 1 'factor
				.attLossTotal = .atmoLoss * .rainRate
				.transAntenna.Attitude = "FixedRelToSat"
				.transAntenna.depError = 0
				.recvLineLoss = 0.79
				optNTemp = "auto"
				.recvAntTemp = get_TempAnt_R(.frequency, .rainRate)
				.recvTemp = 400 ' K
				' calcRecvSysTemp is called only after recvAntTemp and recvTemp are set, and
				' calcMDSS only after bitErrorRate (1e-5) and modulation are set, because these
				' calls read those fields.
				Call .calcRecvSysTemp()
				.recvAntenna.gain = get_Gain(eta_Ant_R, D_Ant_R, .frequency, L_Helix_R, (cmbStaAnt.Text))
				.recvAntenna.ang3dB = get_Ang3dB(kappa_Ant_R, .frequency, D_Ant_R, L_Helix_R, (cmbStaAnt.Text))
				.modulation = cmbModulation.Text
				Call .calcMDSS()
				.recvAntenna.Attitude = "ToSat"
				.recvAntenna.depError = 1
			End With
			Link.sat = getsat(intSelectedSat)
			Link.Sta = getSta(intSelectedSta)
		Else
			' For an existing link, the module variables are refilled from the stored antennas,
			' and the required E_bit to N_0 is turned back into a bit error rate by calcBER.
			Link = getLink(intSelectedLink)
			lblLinkName.Text = Link.name
			cmbSat.Text = Link.sat.SatName
			cmbSta.Text = Link.Sta.StaName
			cmbSatAnt.Text = Link.transAntenna.antennaType
			cmbStaAnt.Text = Link.recvAntenna.antennaType
			cmbModulation.Text = Link.modulation
			D_Ant_T = Link.transAntenna.diameter
			eta_Ant_T = Link.transAntenna.efficiency
			kappa_Ant_T = 70
			D_Ant_R = Link.recvAntenna.diameter
			eta_Ant_R = Link.recvAntenna.efficiency
			kappa_Ant_R = 70
			optatten = Link.optattenuation
			weather = Link.weather
			rainRate = Link.rainRate
			optNTemp = Link.optNoise
			Call Link.calcRecvSysTemp()
			Link.modulation = cmbModulation.Text
			Call Link.calcBER()
			L_Helix_R = Link.recvAntenna.helixLen
			L_Helix_T = Link.transAntenna.helixLen
			' Each stored attitude string maps to one option button. "ToZenith" and "yortho" both
			' select option 0 of the station. An unmatched string leaves the buttons as they are.
			If Link.transAntenna.Attitude = "FixedRelToSat" Then
				optSatAntAttitude_0.Checked = True
			End If
			If Link.transAntenna.Attitude = "ToSSP_readjusted" Then optSatAntAttitude_1.Checked = True
			If Link.transAntenna.Attitude = "ToSta_readjusted" Then optSatAntAttitude_2.Checked = True
			If Link.recvAntenna.Attitude = "ToZenith" Then
				optStaAntAttitude_0.Checked = True
			End If
			If Link.recvAntenna.Attitude = "ToSat" Then optStaAntAttitude_2.Checked = True
			If Link.recvAntenna.Attitude = "yortho" Then optStaAntAttitude_0.Checked = True
			If Link.recvAntenna.Attitude = "zortho" Then optStaAntAttitude_1.Checked = True
			'Backup
			backupLink = New CLink
			' The backup is a separate CLink filled by Copy, not a second reference to Link.
			backupLink.Copy(Link)
		End If
		
		' Update_window runs while the flag is still set, so any combo events it triggers are
		' ignored.
		Call Update_window()
		
		bInitialization = False
	End Sub
	
	Private Sub txt_f_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt_f.Leave
		' Val reads only a leading number, so text that is not numeric becomes 0.
		Dim val_f As Double
		'UPGRADE_WARNING: Val has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
		val_f = Val(txt_f.Text)
		With cmbFrequency
			Select Case .Text
				Case "Frequency"
					' An out-of-range entry puts focus back on the box and keeps the current
					' frequency, converted to the shown unit. For example, with 0 to 1000 GHz
					' allowed, entering 6 stores GHzto_Hz(6).
					If WithinLimits(.Text, val_f, 0, 1000) = False Then
						txt_f.Focus()
						val_f = Hzto_GHz((Link.frequency))
					End If
					Link.frequency = GHzto_Hz(val_f)
				Case "Wavelength"
					' Wavelength entries are limited to 0 to 200 m and are converted back to a
					' frequency by to_Frequency. Link.frequency stays the only stored form.
					If WithinLimits(.Text, val_f, 0, 200) = False Then
						txt_f.Focus()
						val_f = to_Wavelength((Link.frequency))
					End If
					Link.frequency = to_Frequency(val_f)
			End Select
		End With
		
		' Update_window is always called at the end, even when the entry was rejected, so the
		' derived fields match the frequency actually stored.
		Call Update_window()
	End Sub
End Class
