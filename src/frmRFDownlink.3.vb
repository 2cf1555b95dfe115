' Refreshes the downlink link-budget form from the shared Link object and module-level antenna
' values, and writes several derived results back into Link. Update_window works through the
' satellite transmitter first, then frequency and data settings, attenuation, noise, and finally
' the ground-station receiver antenna. In each section, option buttons and combo text decide which
' controls are shown or enabled and which unit a stored value is formatted in. Beamwidth and gain
' are computed before the EIRP and depointing figures that read them. The automatic attenuation
' block runs before the antenna temperature that reads Link.rainRate.
Partial Friend Class frmRFDownlink
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Recomputes every control state and displayed value on each call rather than only those
	''' touched by one input; besides the controls it updates Link fields, EIRP and Sat_Orbit as
	''' side effects, reading module values such as D_Ant_T, eta_Ant_T, optatten, weather and
	''' optNTemp.
	''' </summary>
	Private Sub Update_window()
		
		'----------------------------
		'Select between striped text
		'----------------------------
		
		If optStaAntAttitude_2.Checked = True Then
			Me.cmbStaDepError.Enabled = True
			Me.txtStaDepError.Enabled = True
			Me.lblStaDepError_Units.Enabled = True
		Else
			Me.cmbStaDepError.Enabled = False
			Me.txtStaDepError.Enabled = False
			Me.lblStaDepError_Units.Enabled = False
		End If
		
		
		' Option 0 is automatic attenuation: the weather frame appears and the manual attenuation
		' box is locked, because its value is computed later in this method.
		If optattenuation_0.Checked = True Then
			Me.fraWeather.Visible = True
			Me.txtLoss_Att.Enabled = False
		Else
			Me.fraWeather.Visible = False
			Me.txtLoss_Att.Enabled = True
		End If
		
		' Option 0 of the weather group hides every rain-rate and rain-loss control; any other
		' choice shows them all.
		If optWeather_0.Checked = True Then
			Me.lblRainRate.Visible = False
			Me.txtR_Rain.Visible = False
			Me.lblR_Rain_Units.Visible = False
			Me.lblRainAttenuation.Visible = False
			Me.lblL_Rain.Visible = False
			Me.lblL_Rain_Units.Visible = False
		Else
			Me.lblRainRate.Visible = True
			Me.txtR_Rain.Visible = True
			Me.lblR_Rain_Units.Visible = True
			Me.lblRainAttenuation.Visible = True
			Me.lblL_Rain.Visible = True
			Me.lblL_Rain_Units.Visible = True
		End If
		
		' Two separate Ifs rather than If/Else, so when neither noise option is checked the box
		' keeps its previous Enabled state.
		If optNoise_0.Checked Then Me.txtT_Ant.Enabled = False
		If optNoise_1.Checked Then Me.txtT_Ant.Enabled = True
		
		' The combo text picks the unit shown in the power box; text matching neither case leaves
		' txtP_T unchanged.
		With Me.cmbTransPower
			Select Case .Text
				Case "Transmitter Power"
					Me.txtP_T.Text = Format(Link.transPower, "#0.000")
				Case "Transmitter Power (dBW)"
					Me.txtP_T.Text = Format(to_dB(Link.transPower), "0.000")
			End Select
		End With
		
		With Me.cmbSatLineLossFactor
			Select Case .Text
				Case "Line Loss Factor"
					' The stored line loss is a factor shown as a percent, so 0.9 becomes "90.00"
					' with the "%" label.
					Me.txt_l_line_T.Text = Format(100 * Link.transLineLoss, "#0.00")
					Me.lbl_l_line_T_Units.Text = "%"
					
				Case "Line Loss (dB)"
					Me.txt_l_line_T.Text = Format(to_dB(Link.transLineLoss), "#0.00")
					
			End Select
		End With
		
		
		' Defaults set on every pass before the antenna Select; the dipole and whip case hides
		' these options again, so switching to another type brings option 2 back.
		Me.optSatAntAttitude_1.Visible = False
		Me.optSatAntAttitude_2.Visible = True
		
		' Re-enabled on each pass because the Manual case below disables it.
		Me.cmbSatDepError.Enabled = True
		
		' Each antenna type sets the full visibility of the diameter, efficiency, beamwidth and
		' gain rows: parabolic, horn and helix show computed beamwidth and gain read-only, dipole,
		' whip, patch and Yagi let the user type them, and Manual hides the beamwidth and offers a
		' pattern button instead of a picture.
		With Me.cmbSatAnt
			Select Case .Text
				Case "Circular Parabolic"
					
					Me.lblSatDia.Visible = True
					Me.lblSatDia.Text = "Diameter"
					
					Me.txtD_Ant_T.Visible = True
					Me.txtD_Ant_T.Text = Format(D_Ant_T, "#0.000")
					Me.lblD_T_Units.Visible = True
					
					
					Me.lblSatAntEfficiency.Visible = True
					Me.lblSatAntEfficiency.Text = "Efficiency"
					
					Me.txt_n_T.Visible = True
					Me.lbl_n_T_Units.Visible = True
					Me.txt_n_T.Text = Format(100 * eta_Ant_T, "#0.00")
					Me.lbl_n_T_Units.Text = "%"
					
					Me.lblSatAngBeamwidth.Visible = True
					Me.lblPhi_3dB_T_Units.Visible = True
					Me.txtPhi_3dB_T.Visible = True
					' Beamwidth and gain are visible but disabled because both are computed
					' further down from the diameter, efficiency and frequency.
					Me.txtPhi_3dB_T.Enabled = False
					
					Me.lblSatAntGain.Visible = True
					Me.txtG_T.Visible = True
					Me.txtG_T.Enabled = False
					
					Me.cmdSatAntPattern.Visible = False
					
					Me.imgSatAntType.Visible = True
					' The file is read fully into memory and the Bitmap built from a MemoryStream,
					' so the bitmap does not keep the file open; File.ReadAllBytes throws if the
					' image is missing from Data\Images under the application folder.
					Me.imgSatAntType.Image = New System.Drawing.Bitmap(New System.IO.MemoryStream(System.IO.File.ReadAllBytes(My.Application.Info.DirectoryPath & "\Data\Images\ant_parabolic.bmp")))
					
					
				Case "Horn"
					Me.lblSatDia.Visible = True
					Me.lblSatDia.Text = "Diameter"
					
					Me.txtD_Ant_T.Visible = True
					Me.txtD_Ant_T.Text = Format(D_Ant_T, "#0.000")
					Me.lblD_T_Units.Visible = True
					
					
					Me.lblSatAntEfficiency.Visible = True
					Me.lblSatAntEfficiency.Text = "Efficiency"
					
					Me.txt_n_T.Visible = True
					Me.lbl_n_T_Units.Visible = True
					Me.txt_n_T.Text = Format(100 * eta_Ant_T, "#0.00")
					Me.lbl_n_T_Units.Text = "%"
					
					Me.lblSatAngBeamwidth.Visible = True
					Me.lblPhi_3dB_T_Units.Visible = True
					Me.txtPhi_3dB_T.Visible = True
					Me.txtPhi_3dB_T.Enabled = False
					
					Me.lblSatAntGain.Visible = True
					Me.txtG_T.Visible = True
					Me.txtG_T.Enabled = False
					
					Me.cmdSatAntPattern.Visible = False
					
					Me.imgSatAntType.Visible = True
					Me.imgSatAntType.Image = New System.Drawing.Bitmap(New System.IO.MemoryStream(System.IO.File.ReadAllBytes(My.Application.Info.DirectoryPath & "\Data\Images\ant_horn.bmp")))
					
				Case "Helix"
					Me.lblSatDia.Visible = True
					Me.lblSatDia.Text = "Diameter"
					
					Me.txtD_Ant_T.Visible = True
					Me.txtD_Ant_T.Text = Format(D_Ant_T, "#0.000")
					Me.lblD_T_Units.Visible = True
					
					Me.lblSatAntEfficiency.Visible = True
					' For a helix, the efficiency row is reused for the helix length, shown in
					' metres from L_Helix_T instead of as a percentage.
					Me.lblSatAntEfficiency.Text = "Length"
					
					Me.txt_n_T.Visible = True
					Me.lbl_n_T_Units.Visible = True
					Me.txt_n_T.Text = Format(L_Helix_T, "0.0000")
					Me.lbl_n_T_Units.Text = "m"
					
					Me.lblSatAngBeamwidth.Visible = True
					Me.lblPhi_3dB_T_Units.Visible = True
					Me.txtPhi_3dB_T.Visible = True
					Me.txtPhi_3dB_T.Enabled = False
					
					Me.lblSatAntGain.Visible = True
					Me.txtG_T.Visible = True
					Me.txtG_T.Enabled = False
					
					Me.cmdSatAntPattern.Visible = False
					
					Me.imgSatAntType.Visible = True
					Me.imgSatAntType.Image = New System.Drawing.Bitmap(New System.IO.MemoryStream(System.IO.File.ReadAllBytes(My.Application.Info.DirectoryPath & "\Data\Images\ant_helix.bmp")))
					
				' Dipole and whip share one case: the diameter is reset to "0" and hidden, and the
				' picture is chosen by testing the combo text again inside the case.
				Case "Dipole 1/2 Wave", "Vertical Whip 1/4 Wave"
					Me.lblSatDia.Visible = False
					Me.txtD_Ant_T.Visible = False
					Me.txtD_Ant_T.Text = "0"
					Me.lblD_T_Units.Visible = False
					
					Me.lblSatAntEfficiency.Visible = False
					
					Me.txt_n_T.Visible = False
					Me.lbl_n_T_Units.Visible = False
					
					Me.lblSatAngBeamwidth.Visible = True
					Me.lblPhi_3dB_T_Units.Visible = True
					Me.txtPhi_3dB_T.Visible = True
					Me.txtPhi_3dB_T.Enabled = True
					
					Me.lblSatAntGain.Visible = True
					Me.txtG_T.Visible = True
					Me.txtG_T.Enabled = True
					
					Me.cmdSatAntPattern.Visible = False
					
					Me.imgSatAntType.Visible = True
					Me.imgSatAntType.SizeMode = PictureBoxSizeMode.Normal
					
					If Me.cmbSatAnt.Text = "Dipole 1/2 Wave" Then
						Me.imgSatAntType.Image = New System.Drawing.Bitmap(New System.IO.MemoryStream(System.IO.File.ReadAllBytes(My.Application.Info.DirectoryPath & "\Data\Images\ant_dipole.bmp")))
					End If
					
					If Me.cmbSatAnt.Text = "Vertical Whip 1/4 Wave" Then
						Me.imgSatAntType.Image = New System.Drawing.Bitmap(New System.IO.MemoryStream(System.IO.File.ReadAllBytes(My.Application.Info.DirectoryPath & "\Data\Images\ant_whip.bmp")))
					End If
					
					Me.cmdMount.Visible = True
					
					
					' For these two types, the satellite attitude is reduced to the single fixed
					' option, and the depointing controls are hidden.
					Me.optSatAntAttitude_0.Text = "Fixed relative to Satellite"
						
					Me.optSatAntAttitude_1.Visible = False
					Me.optSatAntAttitude_2.Visible = False
					
					Me.cmbSatDepError.Visible = False
					Me.txtSatDepError.Visible = False
					Me.lblSatDepError_Units.Visible = False
				
				Case "Patch"
					Me.lblSatDia.Visible = False
					Me.txtD_Ant_T.Visible = False
					Me.txtD_Ant_T.Text = "0"
					Me.lblD_T_Units.Visible = False 
					
					Me.lblSatAntEfficiency.Visible = False
					
					Me.txt_n_T.Visible = False
					Me.lbl_n_T_Units.Visible = False
					
					Me.lblSatAngBeamwidth.Visible = True
					Me.lblSatAntGain.Visible = True
					
					Me.txtPhi_3dB_T.Visible = True
					Me.lblPhi_3dB_T_Units.Visible = True
					
					Me.txtPhi_3dB_T.Enabled = True
					Me.txtG_T.Enabled = True
					
					Me.cmdSatAntPattern.Visible = False
					Me.imgSatAntType.Visible = True
					Me.imgSatAntType.SizeMode = PictureBoxSizeMode.Normal
					Me.imgSatAntType.Image = New System.Drawing.Bitmap(New System.IO.MemoryStream(System.IO.File.ReadAllBytes(My.Application.Info.DirectoryPath & "\Data\Images\ant_patch.bmp")))

				
				Case "Yagi"
					Me.lblSatDia.Visible = False
					Me.txtD_Ant_T.Visible = False
					Me.txtD_Ant_T.Text = "0"
					Me.lblD_T_Units.Visible = False
					Me.lblSatAntEfficiency.Visible = False
					
					Me.txt_n_T.Visible = False
					Me.lbl_n_T_Units.Visible = False
					
					Me.lblSatAngBeamwidth.Visible = True
					Me.lblPhi_3dB_T_Units.Visible = True
					
					Me.txtPhi_3dB_T.Visible = True
					Me.txtPhi_3dB_T.Enabled = True
					
					Me.lblSatAntGain.Visible = True
					Me.txtG_T.Visible = True
					Me.txtG_T.Enabled = True
					
					Me.cmdSatAntPattern.Visible = False
					
					Me.imgSatAntType.Visible = True
					Me.imgSatAntType.SizeMode = PictureBoxSizeMode.Normal
					Me.imgSatAntType.Image = New System.Drawing.Bitmap(New System.IO.MemoryStream(System.IO.File.ReadAllBytes(My.Application.Info.DirectoryPath & "\Data\Images\ant_yagi.bmp")))
					
				' Manual hides the beamwidth row and sets the depointing combo to "Depointing
				' Error" and locks it; that is the branch the depointing section below formats in
				' degrees.
				Case "Manual"
					Me.lblSatDia.Visible = False
					Me.txtD_Ant_T.Visible = False
					Me.txtD_Ant_T.Text = "0"
					Me.lblD_T_Units.Visible = False
					Me.lblSatAntEfficiency.Visible = False
					
					Me.txt_n_T.Visible = False
					Me.lbl_n_T_Units.Visible = False
					
					Me.lblSatAngBeamwidth.Visible = False
					Me.lblPhi_3dB_T_Units.Visible = False
					
					Me.txtPhi_3dB_T.Visible = False
					
					Me.lblSatAntGain.Visible = True
					Me.txtG_T.Visible = True
					Me.txtG_T.Enabled = False
					
					Me.lblPhi_3dB_T_Units.Visible = False
					
					Me.cmbSatDepError.Text = "Depointing Error"
					Me.cmbSatDepError.Enabled = False
					
					Me.cmdSatAntPattern.Visible = True
					Me.imgSatAntType.Visible = False
				
			End Select
		End With
		
		' antennaType is stored before the depointing section below, which tests it for "Manual".
		Link.transAntenna.antennaType = Me.cmbSatAnt.Text
		' Dipole, whip, patch, Yagi and Manual display the ang3dB already stored in Link; only
		' Case Else, covering parabolic, horn, helix and any other text, recomputes it from kappa,
		' frequency, diameter and helix length. Dipole and whip label it as a width by a full 360°
		' sweep.
		Select Case Me.cmbSatAnt.Text
			Case "Dipole 1/2 Wave"
				Me.lblPhi_3dB_T_Units.Text = "° x 360°"
				Me.txtPhi_3dB_T.Text = Format(Link.transAntenna.ang3dB, "0.00")
				
			Case "Vertical Whip 1/4 Wave"
				Me.lblPhi_3dB_T_Units.Text = "° x 360°"
				Me.txtPhi_3dB_T.Text = Format(Link.transAntenna.ang3dB, "0.00")
				
			Case "Patch"
				Me.lblPhi_3dB_T_Units.Text = "deg"
				Me.txtPhi_3dB_T.Text = Format(Link.transAntenna.ang3dB, "0.00")

			Case "Yagi"
				Me.lblPhi_3dB_T_Units.Text = "deg"
				Me.txtPhi_3dB_T.Text = Format(Link.transAntenna.ang3dB, "0.00")

				
			Case "Manual"
				Me.lblPhi_3dB_T_Units.Text = "deg"
				Me.txtPhi_3dB_T.Text = Format(Link.transAntenna.ang3dB, "0.00")
			Case Else
				Me.lblPhi_3dB_T_Units.Text = "deg"
				Link.transAntenna.ang3dB = get_Ang3dB(kappa_Ant_T, Link.frequency, D_Ant_T, L_Helix_T, Me.cmbSatAnt.Text)
				Me.txtPhi_3dB_T.Text = Format(Link.transAntenna.ang3dB, "0.00")
		End Select
		
		' Gain is recomputed only for the three dimension-based types and Manual, where it is the
		' pattern value at zero depointing; for the rest, the stored gain is shown as is.
		Select Case Me.cmbSatAnt.Text
			Case "Circular Parabolic", "Horn", "Helix"
				Link.transAntenna.gain = get_Gain(eta_Ant_T, D_Ant_T, Link.frequency, L_Helix_T, Me.cmbSatAnt.Text)
				Me.txtG_T.Text = Format(to_dB(Link.transAntenna.gain), "#0.000")
			Case "Manual"
				Link.transAntenna.gain = get_Gain_antman_eta(0, "T")
				Me.txtG_T.Text = Format(to_dB(Link.transAntenna.gain), "#0.000")
				
			Case Else
				
				Me.txtG_T.Text = Format(to_dB(Link.transAntenna.gain), "#0.000")
		End Select
		
		
		' EIRP multiplies the three linear factors before conversion: line loss 0.9, power 10 and
		' gain 100 give 900, which to_dB then turns into the displayed figure.
		EIRP = Link.transLineLoss * Link.transPower * Link.transAntenna.gain
		Me.lblEIRP.Text = Format(to_dB(EIRP), "#0.000")
		
		' Depointing loss for a Manual antenna is the pattern value at the stored error minus the
		' value at zero; other types use -12·(error/ang3dB)², so an error of 1 with ang3dB 2 gives
		' -3.000000. This reads the ang3dB set just above.
		With Me.cmbSatDepError
			Select Case .Text
				Case "Depointing Error"
					Me.txtSatDepError.Text = Format(Link.transAntenna.depError, "#0.00")
					Me.lblSatDepError_Units.Text = "deg"
				Case "Depointing Loss"
					If Link.transAntenna.antennaType = "Manual" Then
						Me.txtSatDepError.Text = Format(get_Gain_antman_eta(Link.transAntenna.depError, "T") - get_Gain_antman_eta(0, "T"), "#0.00")
						Me.lblSatDepError_Units.Text = "dB"
					Else
						Me.txtSatDepError.Text = Format(-12 * (Link.transAntenna.depError / Link.transAntenna.ang3dB) ^ 2, "#0.000000")
					End If
					Me.lblSatDepError_Units.Text = "dB"
			End Select
		End With
		
		With Me.cmbFrequency
			Select Case .Text
				Case "Frequency"
					' Both choices read the same Link.frequency; only the conversion used for
					' display differs.
					Me.txt_f.Text = Format(Hzto_GHz(Link.frequency), "0.0000")
				Case "Wavelength"
					Me.txt_f.Text = Format(to_Wavelength(Link.frequency), "0.00000")
			End Select
		End With
		Me.txtB_T.Text = Format(Hzto_MHz(Link.bandwidth), "0.000")
		' The data rate is divided by 1000 for display, so 9600 shows as "9.60".
		Me.txtR_Data.Text = Format(Link.dataRate / 1000, "0.00")
		Me.txtSpecUtil.Text = Format(Link.specUtil, "0.00")
		Me.txtPolarizationLoss.Text = Format(to_dB(Link.polarization), "0.0000")
		
		' Bit error rate and minimum Eb/N0 are both shown; the combo decides which sits in the
		' text box and which in the label. "Scientific" gives exponent notation such as 1.00E-05.
		With Me.cmbBER
			Select Case .Text
				Case "Bit Error Rate"
					Me.txtBER.Text = Format(Link.bitErrorRate, "Scientific")
					Me.lblLE_req.Text = Format(Link.minDigSigStrength, "0.000")
				Case "Min. E_bit To N_0"
					Me.txtBER.Text = Format(Link.minDigSigStrength, "0.000")
					Me.lblLE_req.Text = Format(Link.bitErrorRate, "Scientific")
			End Select
		End With
		
		Me.txtRadomeLoss.Text = Format(to_dB(Link.radome), "0.0000")
		Me.txtAddLoss.Text = Format(to_dB(Link.addLoss), "0.0000")
		
		' Automatic attenuation recomputes the atmospheric loss from the satellite's latest orbit
		' at dblSimulationTime, storing that orbit in Sat_Orbit; in manual mode attLossTotal is
		' left as stored and only displayed below.
		If optatten = "auto" Then
			optattenuation_0.Checked = True
			
			
			Sat_Orbit = Last_Orbit(Link.IDSat, dblSimulationTime)
			Link.atmoLoss = get_l_Atmo(Link.frequency, Sat_Orbit)
			Me.lblL_Atmo.Text = Format(to_dB(Link.atmoLoss), "0.000")
			
			' Link.rainRate holds a loss factor here, not a rate: clear sky stores 1 so the
			' product below leaves the atmospheric loss unchanged, and the module-level rainRate
			' is reset to 1 as well.
			If weather = "Clear Sky" Then
				optWeather_0.Checked = True
				
				rainRate = 1
				Link.rainRate = 1
			End If
			
			If weather = "Rain" Then
				optWeather_1.Checked = True
				Me.txtR_Rain.Text = Format(rainRate, "0.00")
				
				' The specific attenuation is stored in Link before get_l_Rain receives the whole
				' Link with argument 90; txtR_Rain shows the module-level rainRate, while
				' Link.rainRate is overwritten with the resulting loss factor.
				Link.rainGamma = get_specAtt(Link.frequency, rainRate)
				Link.rainRate = get_l_Rain(Link, 90)
				Me.lblL_Rain.Text = Format(to_dB(Link.rainRate), "0.000")
			End If
			
			' When weather is neither "Clear Sky" nor "Rain", Link.rainRate keeps its earlier
			' contents and is still multiplied in here.
			Link.attLossTotal = Link.atmoLoss * Link.rainRate
		End If
		
		If optatten = "manual" Then
			optattenuation_1.Checked = True
		End If
		
		' Runs in both attenuation modes, showing the total either in dB or as the raw factor in
		' exponent notation.
		With Me.cmbAttLoss
			Select Case .Text
				Case "Attenuation Loss (dB)"
					Me.txtLoss_Att.Text = Format(to_dB(Link.attLossTotal), "0.000")
					
				Case "Attenuation Loss Factor"
					Me.txtLoss_Att.Text = Format(Link.attLossTotal, "Scientific")
			End Select
		End With
		
		With Me.cmbStaLineLossFactor
			Select Case .Text
				Case "Line Loss Factor"
					' Receiver line loss follows the same percent-or-dB choice as the transmitter
					' side.
					Me.txt_l_Line_R.Text = Format(100 * Link.recvLineLoss, "#0.00")
				Case "Line Loss (dB)"
					Me.txt_l_Line_R.Text = Format(to_dB(Link.recvLineLoss), "#0.00")
			End Select
		End With
		
		'****************
		'Noise Parameters
		'****************
		
		If optNTemp = "auto" Then
			optNoise_0.Checked = True
			
			Link.recvAntTemp = get_TempAnt_R(Link.frequency, Link.rainRate)
			Me.lblT_Ant_90el_0.Visible = True
			Me.lblT_Ant_90el_1.Visible = True
		End If
		
		If optNTemp = "manual" Then
			optNoise_1.Checked = True
			
			Me.lblT_Ant_90el_0.Visible = False
			Me.lblT_Ant_90el_1.Visible = False
		End If
		' Displayed and copied into recvAntenna.temperature in both modes, so manual mode passes
		' on whatever recvAntTemp currently holds.
		Me.txtT_Ant.Text = Format(Link.recvAntTemp, "0.00")
		Link.recvAntenna.temperature = Link.recvAntTemp
		
		With Me.cmbRecTemp
			Select Case .Text
				Case "Receiver Temperature"
					Me.txtT_R.Text = Format(Link.recvTemp, "0.00")
				Case "Noise Figure (dB)"
					' The noise-figure form converts temperature through 1 + T/290: a receiver
					' temperature of 290 gives 2 before to_dB.
					Me.txtT_R.Text = Format(to_dB(1 + Link.recvTemp / 290), "0.00")
			End Select
		End With
		
		' calcRecvSysTemp runs only after the antenna and receiver temperatures are in place, and
		' recvSysTemp is read right after it.
		With Link
			.calcRecvSysTemp()
			Me.lblT_Sys_R.Text = Format(.recvSysTemp, "0.0")
		End With
		
		
		' Station attitude labels and options are reset to their default set on every pass; the
		' dipole and whip case below relabels them for equatorial-plane axes and swaps which
		' options are visible.
		Me.optStaAntAttitude_0.Text = "Towards Zenith"
		Me.optStaAntAttitude_1.Text = "Fixed relative to Earth"
		
		Me.optStaAntAttitude_1.Visible = False
		Me.optStaAntAttitude_2.Visible = True
		
		Me.cmbStaDepError.Visible = True
		Me.txtStaDepError.Visible = True
		Me.lblStaDepError_Units.Visible = True
		
		
		With Me.cmbStaAnt
			Select Case .Text
				Case "Circular Parabolic"
					Me.lblStaDia.Visible = True
					Me.lblStaDia.Text = "Diameter"
					
					Me.txtD_Ant_R.Visible = True
					Me.lblD_Ant_R_Units.Visible = True
					Me.txtD_Ant_R.Text = Format(D_Ant_R, "#0.000")
					
					Me.lblStaAntEfficiency.Visible = True
					Me.lblStaAntEfficiency.Text = "Efficiency"
					
					Me.txt_n_R.Visible = True
					Me.txt_n_R.Text = Format(100 * eta_Ant_R, "#0.00")
					
					Me.lbl_n_R_Units.Visible = True
					Me.lbl_n_R_Units.Text = "%"
					
					Me.lblStaAngBeamwidth.Visible = True
					Me.txtPhi_3dB_R.Visible = True
					Me.lblPhi_3dB_R_Units.Visible = True
					Me.txtPhi_3dB_R.Enabled = False
					
					Me.txtG_R.Visible = True
					Me.txtG_R.Enabled = False
					
					Me.cmdStaAntPattern.Visible = False
					
					Me.imgStaAntType.Visible = True
					Me.imgStaAntType.SizeMode = PictureBoxSizeMode.StretchImage
					Me.imgStaAntType.Image = New System.Drawing.Bitmap(New System.IO.MemoryStream(System.IO.File.ReadAllBytes(My.Application.Info.DirectoryPath & "\Data\Images\ant_parabolic.bmp")))
					
				Case "Horn"
					Me.lblStaDia.Visible = True
					Me.lblStaDia.Text = "Diameter"
					
					Me.txtD_Ant_R.Visible = True
					Me.lblD_Ant_R_Units.Visible = True
					Me.txtD_Ant_R.Text = Format(D_Ant_R, "#0.000")
					
					Me.lblStaAntEfficiency.Visible = True
					Me.lblStaAntEfficiency.Text = "Efficiency"
					
					Me.txt_n_R.Visible = True
					Me.txt_n_R.Text = Format(100 * eta_Ant_R, "#0.00")
					
					Me.lbl_n_R_Units.Visible = True
					Me.lbl_n_R_Units.Text = "%"
					
					Me.lblStaAngBeamwidth.Visible = True
					Me.txtPhi_3dB_R.Visible = True
					Me.lblPhi_3dB_R_Units.Visible = True
					Me.txtPhi_3dB_R.Enabled = False
					
					Me.txtG_R.Visible = True
					Me.txtG_R.Enabled = False
					
					Me.cmdStaAntPattern.Visible = False
					
					Me.imgStaAntType.Visible = True
					Me.imgStaAntType.SizeMode = PictureBoxSizeMode.StretchImage
					Me.imgStaAntType.Image = New System.Drawing.Bitmap(New System.IO.MemoryStream(System.IO.File.ReadAllBytes(My.Application.Info.DirectoryPath & "\Data\Images\ant_horn.bmp")))
				Case "Helix"
					Me.lblStaDia.Visible = True
					Me.lblStaDia.Text = "Diameter"
					
					Me.txtD_Ant_R.Visible = True
					Me.lblD_Ant_R_Units.Visible = True
					Me.txtD_Ant_R.Text = Format(D_Ant_R, "#0.000")
					
					Me.lblStaAntEfficiency.Visible = True
					Me.lblStaAntEfficiency.Text = "Length"
					
					Me.txt_n_R.Visible = True
					Me.txt_n_R.Text = Format(L_Helix_R, "0.0000")
					
					Me.lbl_n_R_Units.Visible = True
					Me.lbl_n_R_Units.Text = "m"
					
					Me.lblStaAngBeamwidth.Visible = True
					Me.txtPhi_3dB_R.Visible = True
					Me.lblPhi_3dB_R_Units.Visible = True
					Me.txtPhi_3dB_R.Enabled = False
					
					Me.txtG_R.Visible = True
					Me.txtG_R.Enabled = False
					
					Me.cmdStaAntPattern.Visible = False
					
					Me.imgStaAntType.Visible = True
					Me.imgStaAntType.Image = New System.Drawing.Bitmap(New System.IO.MemoryStream(System.IO.File.ReadAllBytes(My.Application.Info.DirectoryPath & "\Data\Images\ant_helix.bmp")))
					
				' Patch, like Yagi and the wire types, takes beamwidth and gain from the user: the
				' diameter is set to "0" and hidden, and both fields are editable.
				Case "Patch"
					Me.lblStaDia.Visible = False
					Me.txtD_Ant_R.Visible = False
					Me.txtD_Ant_R.Text = "0"
					Me.lblD_Ant_R_Units.Visible = False
					Me.lblStaAntEfficiency.Visible = False
					
					Me.txt_n_R.Visible = False
					Me.lbl_n_R_Units.Visible = False
					
					Me.lblStaAngBeamwidth.Visible = True
					Me.txtPhi_3dB_R.Visible = True
					Me.lblPhi_3dB_R_Units.Visible = True
					Me.txtPhi_3dB_R.Enabled = True
					
					Me.txtG_R.Enabled = True
					
					Me.cmdStaAntPattern.Visible = False
				
					Me.imgStaAntType.Visible = True
					Me.imgStaAntType.SizeMode = PictureBoxSizeMode.StretchImage
					Me.imgStaAntType.Image = New System.Drawing.Bitmap(New System.IO.MemoryStream(System.IO.File.ReadAllBytes(My.Application.Info.DirectoryPath & "\Data\Images\ant_patch.bmp")))
					
					
				Case "Yagi"
					Me.lblStaDia.Visible = False
					Me.txtD_Ant_R.Visible = False
					Me.txtD_Ant_R.Text = "0"
					Me.lblD_Ant_R_Units.Visible = False
					Me.lblStaAntEfficiency.Visible = False
					
					Me.txt_n_R.Visible = False
					Me.lbl_n_R_Units.Visible = False
					
					Me.lblStaAngBeamwidth.Visible = True
					Me.txtPhi_3dB_R.Visible = True
					Me.lblPhi_3dB_R_Units.Visible = True
					Me.txtPhi_3dB_R.Enabled = True
					
					Me.txtG_R.Visible = True
					Me.txtG_R.Enabled = True
					
					Me.cmdStaAntPattern.Visible = False
					
					Me.imgStaAntType.Visible = True
					Me.imgStaAntType.SizeMode = PictureBoxSizeMode.StretchImage
					Me.imgStaAntType.Image = New System.Drawing.Bitmap(New System.IO.MemoryStream(System.IO.File.ReadAllBytes(My.Application.Info.DirectoryPath & "\Data\Images\ant_yagi.bmp")))
					
				' The Manual station antenna mirrors the satellite one: the beamwidth row is
				' hidden, gain is read-only, the depointing combo is set to "Depointing Error" and
				' disabled, and the pattern button replaces the picture.
				Case "Manual"
					Me.lblStaDia.Visible = False
					Me.txtD_Ant_R.Visible = False
					Me.txtD_Ant_R.Text = "0"
					Me.lblD_Ant_R_Units.Visible = False
					Me.lblStaAntEfficiency.Visible = False
					
					Me.txt_n_R.Visible = False
					Me.lbl_n_R_Units.Visible = False
					
					Me.lblStaAngBeamwidth.Visible = False
					Me.txtPhi_3dB_R.Visible = False
					Me.lblPhi_3dB_R_Units.Visible = False
					
					Me.txtG_R.Visible = True
					Me.txtG_R.Enabled = False
					
					Me.cmbStaDepError.Text = "Depointing Error"
					Me.cmbStaDepError.Enabled = False
					
					Me.cmdStaAntPattern.Visible = True
					Me.imgStaAntType.Visible = False
				
				Case "Dipole 1/2 Wave", "Vertical Whip 1/4 Wave"
					Me.lblStaDia.Visible = False
					Me.txtD_Ant_R.Visible = False
					Me.txtD_Ant_R.Text = "0"
					Me.lblD_Ant_R_Units.Visible = False
					Me.lblStaAntEfficiency.Visible = False
					
					Me.txt_n_R.Visible = False
					Me.lbl_n_R_Units.Visible = False
					
					Me.txtPhi_3dB_R.Enabled = True
					Me.lblStaAngBeamwidth.Visible = True
					Me.txtPhi_3dB_R.Visible = True
					Me.lblPhi_3dB_R_Units.Visible = True
					
					Me.txtG_R.Visible = True
					Me.txtG_R.Enabled = True
					
					Me.cmdStaAntPattern.Visible = False
					
					Me.imgStaAntType.Visible = True
					Me.imgStaAntType.SizeMode = PictureBoxSizeMode.StretchImage
					
					
					If Me.cmbStaAnt.Text = "Dipole 1/2 Wave" Then
						Me.imgStaAntType.Image = New System.Drawing.Bitmap(New System.IO.MemoryStream(System.IO.File.ReadAllBytes(My.Application.Info.DirectoryPath & "\Data\Images\ant_dipole.bmp")))
					End If
					
					If Me.cmbStaAnt.Text = "Vertical Whip 1/4 Wave" Then
						Me.imgStaAntType.Image = New System.Drawing.Bitmap(New System.IO.MemoryStream(System.IO.File.ReadAllBytes(My.Application.Info.DirectoryPath & "\Data\Images\ant_whip.bmp")))
					End If
					
					Me.optStaAntAttitude_0.Text = "Yaxis ortho. to equator plane"
					Me.optStaAntAttitude_1.Text = "Zaxis ortho. to equator plane"
					
					Me.optStaAntAttitude_1.Visible = True
					Me.optStaAntAttitude_2.Visible = False
					
					Me.cmbStaDepError.Visible = False
					Me.txtStaDepError.Visible = False
					Me.lblStaDepError_Units.Visible = False
				
			End Select
		End With
		
		With Link
			' antennaType is stored before the depointing section below, which tests it for
			' "Manual".
			.recvAntenna.antennaType = Me.cmbStaAnt.Text
			
			' The stored attitude string maps to an option that depends on antenna type: "yortho"
			' and "zortho" to options 0 and 1 for dipole and whip, and "ToZenith" and "ToSat" to
			' options 0 and 2 otherwise. Any other string leaves the options unchanged.
			If Me.cmbStaAnt.Text = "Dipole 1/2 Wave" Or Me.cmbStaAnt.Text = "Vertical Whip 1/4 Wave" Then
				If .recvAntenna.Attitude = "yortho" Then
					Me.optStaAntAttitude_0.Checked = True
				End If
				If .recvAntenna.Attitude = "zortho" Then
					Me.optStaAntAttitude_1.Checked = True
				End If
			Else
				If .recvAntenna.Attitude = "ToZenith" Then
					Me.optStaAntAttitude_0.Checked = True
				End If
				
				If .recvAntenna.Attitude = "ToSat" Then
					Me.optStaAntAttitude_2.Checked = True
				End If
			End If
			
			' Same depointing formulas as the satellite side, but reading recvAntenna.ang3dB as it
			' stands at this point; the Select below is where parabolic, horn and helix recompute
			' it.
			With Me.cmbStaDepError
				Select Case .Text
					Case "Depointing Error"
						Me.txtStaDepError.Text = Format(Link.recvAntenna.depError, "#0.00")
						Me.lblStaDepError_Units.Text = "deg"
					Case "Depointing Loss"
						If Link.recvAntenna.antennaType = "Manual" Then
							Me.txtStaDepError.Text = Format(get_Gain_antman_eta(Link.recvAntenna.depError, "R") - get_Gain_antman_eta(0, "R"), "#0.000000")
						Else
							Me.txtStaDepError.Text = Format(-12 * (Link.recvAntenna.depError / Link.recvAntenna.ang3dB) ^ 2, "#0.000000")
							Me.lblStaDepError_Units.Text = "dB"
						End If
						
				End Select
			End With
			
	
			' Only Case Else recomputes the station beamwidth; the listed types display the stored
			' ang3dB.
			Select Case Me.cmbStaAnt.Text
				Case "Dipole 1/2 Wave"
					Me.lblPhi_3dB_R_Units.Text = "° x 360°"
					Me.txtPhi_3dB_R.Text = Format(.recvAntenna.ang3dB, "0.00")

				Case "Vertical Whip 1/4 Wave"
					Me.lblPhi_3dB_R_Units.Text = "° x 360°"
					Me.txtPhi_3dB_R.Text = Format(.recvAntenna.ang3dB, "0.00")
				Case "Patch"
					Me.lblPhi_3dB_R_Units.Text = "deg"
					Me.txtPhi_3dB_R.Text = Format(.recvAntenna.ang3dB, "0.00")
				Case "Yagi"
					Me.lblPhi_3dB_R_Units.Text = "deg"
					Me.txtPhi_3dB_R.Text = Format(.recvAntenna.ang3dB, "0.00")
					
				Case "Manual"
					Me.lblPhi_3dB_R_Units.Text = "deg"
					Me.txtPhi_3dB_R.Text = Format(.recvAntenna.ang3dB, "0.00")
					
				Case Else
					Me.lblPhi_3dB_R_Units.Text = "deg"
					.recvAntenna.ang3dB = get_Ang3dB(kappa_Ant_R, Link.frequency, D_Ant_R, L_Helix_R, Me.cmbStaAnt.Text)
					Me.txtPhi_3dB_R.Text = Format(.recvAntenna.ang3dB, "0.00")
			End Select
			
			' Gain recomputation mirrors the satellite side; types outside these four show the
			' stored gain unchanged.
			If Me.cmbStaAnt.Text = "Circular Parabolic" Or Me.cmbStaAnt.Text = "Horn" Or Me.cmbStaAnt.Text = "Helix" Then
				.recvAntenna.gain = get_Gain(eta_Ant_R, D_Ant_R, Link.frequency, L_Helix_R, Me.cmbStaAnt.Text)
				Me.txtG_R.Text = Format(to_dB(.recvAntenna.gain), "#0.000")
			ElseIf Me.cmbStaAnt.Text = "Manual" Then
				.recvAntenna.gain = get_Gain_antman_eta(0, "R")
				Me.txtG_R.Text = Format(to_dB(.recvAntenna.gain), "#0.000")
			Else
				Me.txtG_R.Text = Format(to_dB(.recvAntenna.gain), "#0.000")
			End If
		End With
	End Sub
	
End Class
