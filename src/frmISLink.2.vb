' Keeps the link setup dialog and the CISL link object in step. updatePeers copies the model into
' the controls, recomputes antenna gain, 3 dB angle, EIRP, detector responsivity and receiver
' system temperature, and shows or hides fields for each antenna type. The input handlers write
' user edits back into CISL, then call updateLinkType and usually updatePeers to redraw. The
' shared flags coordinate the flow: bInitialization and blnFormUpdate make handlers return early,
' and blnHasLoaded and blnIsModified track unsaved work. OK and Cancel decide whether a new link
' is stored through addLink or its antennas are removed from both satellites.
Imports System.Math

Partial Friend Class frmISLink
	Inherits System.Windows.Forms.Form

	'/// Updates ALL Peer Values in form
	Sub updatePeers()
		'/// Is the form busy loading - set modified value!
		blnFormUpdate = True
		' A refresh counts as a user change only after loading has finished; during loading or a
		' preset reload blnHasLoaded is False, so blnIsModified is left alone.
		If blnHasLoaded Then
			If Not blnIsModified Then blnIsModified = True
		End If
		
		'/// Update Link parameters
		CISL.modulation = Me.cmbLPmod.Text
		
		Call updateAttitude()
		
		'/// Update TAntenna
		'// Show "half-relevant" fields
		Me.txtTAeff.Visible = True
		' Every transmitter control is reset to its default visible, enabled and labelled state
		' first, so the Select below only changes what differs for the current type; otherwise
		' fields hidden for an earlier type would stay hidden after switching back.
		Me.txtTAeff.Enabled = True
		Me.lblTAeff_len.Text = "Efficiency"
		Me.lblTAeff_len.Visible = True
		Me.lblT_perc1.Visible = True
		Me.lblT_perc1.Text = "%"
		Me.txtTAdia.Visible = True
		Me.txtTAdia.Enabled = True
		Me.lblTAdia.Visible = True
		Me.lblT_m.Visible = True
		Me.txtTAabw.Enabled = False
		Me.txtTAabw.Visible = True
		Me.lblTAabw.Visible = True
		Me.lblT_deg1.Visible = True
		Me.lblT_deg1.Text = "deg"
		Me.txtTAgain.Enabled = False
		Me.txtTAgain.Visible = True
		Me.lblTAgain.Visible = True
		Me.lblT_dB1.Visible = True
		Me.picTA.Visible = True
		
		With CISL.transAntenna
			
			' Types 0 and 1 keep the defaults: efficiency and diameter are editable, and gain and
			' angle are computed and read-only. Helix reuses the efficiency box for its length.
			' Dipole, whip, yagi and patch hide diameter and efficiency and let the user type gain
			' and angle. Type 7 hides every numeric field and the picture.
			Select Case .antTypeID
				Case 2 '/// Default - HELIX
					Me.lblTAeff_len.Text = "Length"
					Me.lblT_perc1.Text = "m"
				Case 3, 4, 6 '/// DIPOLE, WHIP and YAGI
					Me.txtTAabw.Enabled = True
					Me.txtTAdia.Visible = False
					Me.lblTAdia.Visible = False
					Me.lblT_m.Visible = False
					Me.txtTAeff.Visible = False
					Me.lblTAeff_len.Visible = False
					Me.lblT_perc1.Visible = False
					Me.lblT_deg1.Text = "° * 360°"
					Me.txtTAgain.Enabled = True
				Case 5 '/// PATCH
					Me.txtTAabw.Enabled = True
					Me.txtTAdia.Visible = False
					Me.lblTAdia.Visible = False
					Me.lblT_m.Visible = False
					Me.txtTAeff.Visible = False
					Me.lblTAeff_len.Visible = False
					Me.lblT_perc1.Visible = False
					Me.lblT_deg1.Text = "deg"
					Me.txtTAgain.Enabled = True
				Case 7 '/// Ant_A_H_Curve
					Me.txtTAabw.Visible = False
					Me.lblTAabw.Visible = False
					Me.lblT_deg1.Visible = False
					Me.txtTAdia.Visible = False
					Me.lblTAdia.Visible = False
					Me.lblT_m.Visible = False
					Me.txtTAeff.Visible = False
					Me.lblTAeff_len.Visible = False
					Me.lblT_perc1.Visible = False
					Me.lblT_deg1.Text = "° * 360°"
					Me.txtTAgain.Visible = False
					Me.lblTAgain.Visible = False
					Me.lblT_dB1.Visible = False
					Me.picTA.Visible = False
			End Select
			
			' antTypeID serves as both the combo index and the antTypes index, so both lists must
			' follow the eAntennaType numbering.
			Me.cmbTAtype.SelectedIndex = .antTypeID
			.antennaType = antTypes(.antTypeID)
			
			' The transmitter picture is replaced only on microwave links; on optical links picTA
			' keeps whatever image it already had.
			If CISL.ISLtype = eISLType.ISLMW And Not (.antTypeID = eAntennaType.Ant_A_H_Curve) Then
				Select Case .antTypeID
					Case 0 '/// PARABOLIC
						' The bytes are read into a MemoryStream instead of passing the path to
						' Bitmap, so GDI+ does not hold the image file open; a missing file still
						' throws from ReadAllBytes.
						picTA.Image = New System.Drawing.Bitmap(New System.IO.MemoryStream(System.IO.File.ReadAllBytes(My.Application.Info.DirectoryPath & "\Data\Images\ant_parabolic.bmp")))
					Case 1 '/// HORN
						picTA.Image = New System.Drawing.Bitmap(New System.IO.MemoryStream(System.IO.File.ReadAllBytes(My.Application.Info.DirectoryPath & "\Data\Images\ant_horn.bmp")))
					Case 2 '/// HELIX
						picTA.Image = New System.Drawing.Bitmap(New System.IO.MemoryStream(System.IO.File.ReadAllBytes(My.Application.Info.DirectoryPath & "\Data\Images\ant_helix.bmp")))
					Case 3 '/// DIPOLE
						picTA.Image = New System.Drawing.Bitmap(New System.IO.MemoryStream(System.IO.File.ReadAllBytes(My.Application.Info.DirectoryPath & "\Data\Images\ant_dipole.bmp")))
					Case 4 '/// WHIP
						picTA.Image = New System.Drawing.Bitmap(New System.IO.MemoryStream(System.IO.File.ReadAllBytes(My.Application.Info.DirectoryPath & "\Data\Images\ant_whip.bmp")))
					Case 5 '/// patch
						picTA.Image = New System.Drawing.Bitmap(New System.IO.MemoryStream(System.IO.File.ReadAllBytes(My.Application.Info.DirectoryPath & "\Data\Images\ant_patch.bmp")))
					Case 6 '/// YAGI
						picTA.Image = New System.Drawing.Bitmap(New System.IO.MemoryStream(System.IO.File.ReadAllBytes(My.Application.Info.DirectoryPath & "\Data\Images\ant_yagi.bmp")))
				End Select
			End If
			
			'/// Update Gain and ang3dB
			Select Case .antTypeID
				' Gain and 3 dB angle are derived only for parabolic, horn and helix; for other
				' types the stored, user-entered values are shown unchanged. Optical transmitters
				' always use the "Circular Parabolic" formula, whatever the combo says.
				Case eAntennaType.Ant_Parabolic, eAntennaType.Ant_Horn, eAntennaType.Ant_Helix
					'/// Optical or microwave?
					If CISL.ISLtype = eISLType.ISLOpt Then
						'/// Optical (circular cross section)
						.gain = get_Gain(.efficiency, .diameter, CISL.frequency, .helixLen, "Circular Parabolic")
					Else '/// Microwave
						.gain = get_Gain(.efficiency, .diameter, CISL.frequency, .helixLen, cmbTAtype.Text)
					End If
					' cmbTAtype.Text matches antTypeID here because SelectedIndex was set just
					' above.
					.ang3dB = get_Ang3dB(.kappa, CISL.frequency, .diameter, .helixLen, cmbTAtype.Text)
				Case eAntennaType.Ant_A_H_Curve
					.gain = get_Gain_antman_eta(0, "T")
			End Select
			
			' Gain is held as a linear ratio and converted to dB only for display.
			Me.txtTAgain.Text = nice(to_dB(.gain), nice_dB)
			Me.txtTAdia.Text = nice(.diameter, niceAntMeter)
			Me.txtTAabw.Text = nice(.ang3dB, niceAngle)
			' For helix the efficiency box shows helixLen, in line with the "Length" and "m"
			' labels set above.
			If .antTypeID = eAntennaType.Ant_Helix Then
				Me.txtTAeff.Text = nice(.helixLen, 4)
			Else
				Me.txtTAeff.Text = nice(.efficiency * 100, nicePercent)
			End If
			
		End With 'ITRGCISL.transAntenna
		
		'/// Update Transmitter
		With CISL
			' EIRP is the product of three linear factors: line loss as a fraction, power in watts
			' and antenna gain. For example, 0.9 × 10 W × 1000 = 9000 before the dB conversion
			' below.
			tmpTransEIRP = .transLineLoss * .transPower * .transAntenna.gain
			
			txtTpower_W.Text = nice(.transPower, niceWatt)
			txtTpower_dB.Text = nice(to_dB(.transPower), nice_dB)
			
			' Line loss is stored as a fraction, so 0.9 is shown as 90 %.
			txtTLline_perc.Text = nice(.transLineLoss * 100, nicePercent)
			txtTLline_dB.Text = nice(to_dB(.transLineLoss), nice_dB)
			
			txtTOeirp.Text = nice(to_dB(tmpTransEIRP), nice_dB)
			txtTconst.Text = nice(.tOpticNiaConst, 3)
		End With 'ITRGCISL
		
		'/// Update RAntenna
		'// Show "half-relevant" fields
		txtRAeff.Visible = True
		' The same reset to defaults as for the transmitter, applied to the receiver controls
		' before the per-type Select.
		txtRAeff.Enabled = True
		lblRAeff_len.Visible = True
		lblRAeff_len.Text = "Efficiency"
		lblR_perc1.Visible = True
		lblR_perc1.Text = "%"
		txtRAdia.Visible = True
		txtRAdia.Enabled = True
		lblRAdia.Visible = True
		lblR_m.Visible = True
		txtRAabw.Enabled = False
		txtRAabw.Visible = True
		lblRAabw.Visible = True
		lblR_deg1.Visible = True
		lblR_deg1.Text = "deg"
		txtRAgain.Enabled = False
		txtRAgain.Visible = True
		lblRAgain.Visible = True
		lblR_dB1.Visible = True
		picRA.Visible = True
		
		With CISL.recvAntenna
			
			' Unlike the transmitter, patch shares its case with dipole, whip and yagi here, so
			' its angle label reads "° * 360°" and not "deg".
			Select Case .antTypeID
				Case 2 '/// Default - HELIX
					Me.lblRAeff_len.Text = "Length"
					Me.lblR_perc1.Text = "m"
				Case 3, 4, 5, 6  '/// DIPOLE, WHIP, PATCH, YAGI
					'I think the ANT_PATCH would be useful if modeled
					Me.txtRAabw.Enabled = True
					Me.txtRAdia.Visible = False
					Me.lblRAdia.Visible = False
					Me.lblR_m.Visible = False
					Me.txtRAeff.Visible = False
					Me.lblRAeff_len.Visible = False
					Me.lblR_perc1.Visible = False
					Me.lblR_deg1.Text = "° * 360°"
					Me.txtRAgain.Enabled = True
				Case 7 '/// Ant_A_H_Curve
					Me.txtRAabw.Visible = False
					Me.lblRAabw.Visible = False
					Me.lblR_deg1.Visible = False
					Me.txtRAdia.Visible = False
					Me.lblRAdia.Visible = False
					Me.lblR_m.Visible = False
					Me.txtRAeff.Visible = False
					Me.lblRAeff_len.Visible = False
					Me.lblR_perc1.Visible = False
					Me.lblR_deg1.Text = "° * 360°"
					Me.txtRAgain.Visible = False
					Me.lblRAgain.Visible = False
					Me.lblR_dB1.Visible = False
					Me.picRA.Visible = False
			End Select
			
			' The same index rule applies: antTypeID must be valid for both cmbRAtype and
			' antTypes.
			Me.cmbRAtype.SelectedIndex = .antTypeID
			.antennaType = antTypes(.antTypeID)
			
			' The receiver picture is loaded for both optical and microwave links.
			If Not (.antTypeID = eAntennaType.Ant_A_H_Curve) Then
				Select Case .antTypeID
					Case 0 '/// PARABOLIC
						picRA.Image = New System.Drawing.Bitmap(New System.IO.MemoryStream(System.IO.File.ReadAllBytes(My.Application.Info.DirectoryPath & "\Data\Images\ant_parabolic.bmp")))
					Case 1 '/// HORN
						picRA.Image = New System.Drawing.Bitmap(New System.IO.MemoryStream(System.IO.File.ReadAllBytes(My.Application.Info.DirectoryPath & "\Data\Images\ant_horn.bmp")))
					Case 2 '/// HELIX
						picRA.Image = New System.Drawing.Bitmap(New System.IO.MemoryStream(System.IO.File.ReadAllBytes(My.Application.Info.DirectoryPath & "\Data\Images\ant_helix.bmp")))
					Case 3 '/// DIPOLE
						picRA.Image = New System.Drawing.Bitmap(New System.IO.MemoryStream(System.IO.File.ReadAllBytes(My.Application.Info.DirectoryPath & "\Data\Images\ant_dipole.bmp")))
					Case 4 '/// WHIP
						picRA.Image = New System.Drawing.Bitmap(New System.IO.MemoryStream(System.IO.File.ReadAllBytes(My.Application.Info.DirectoryPath & "\Data\Images\ant_whip.bmp")))
					Case 5 '/// patch
						picRA.Image = New System.Drawing.Bitmap(New System.IO.MemoryStream(System.IO.File.ReadAllBytes(My.Application.Info.DirectoryPath & "\Data\Images\ant_patch.bmp")))
					Case 6 '/// YAGI
						picRA.Image = New System.Drawing.Bitmap(New System.IO.MemoryStream(System.IO.File.ReadAllBytes(My.Application.Info.DirectoryPath & "\Data\Images\ant_yagi.bmp")))
				End Select
			End If
			
			Select Case .antTypeID
				Case eAntennaType.Ant_Parabolic, eAntennaType.Ant_Horn, eAntennaType.Ant_Helix
					'/// OPTICAL
					If CISL.ISLtype = eISLType.ISLOpt And CISL.method = eISLModSpec.RFQPSK Then
						' Optical links using the RFQPSK method compute receive gain inline as
						' efficiency·(π·D/λ)². For example, efficiency 0.5, D 0.1 m and λ 1e-6 m
						' give π·0.1/1e-6 ≈ 314159; squared that is ≈ 9.87e10, and times 0.5 ≈
						' 4.93e10. No case handles type 7, so its stored gain is shown as it is.
						.gain = .efficiency * (PI * .diameter / CISL.wavelength) ^ 2
					Else
						.gain = get_Gain(.efficiency, .diameter, CISL.frequency, .helixLen, Me.cmbRAtype.Text)
					End If
					.ang3dB = get_Ang3dB(.kappa, CISL.frequency, .diameter, .helixLen, Me.cmbRAtype.Text)
			End Select
			
			Me.txtRAdia.Text = nice(.diameter, niceAntMeter)
			' The receiver efficiency box shows efficiency × 100 for every type, helix included.
			Me.txtRAeff.Text = nice(.efficiency * 100, nicePercent)
			Me.txtRAgain.Text = nice(to_dB(.gain), nice_dB)
			Me.txtRAabw.Text = nice(.ang3dB, niceAngle)
			' Base antenna temperature is shown twice, in kelvin and converted to a noise figure.
			Me.txtRLtmpa_K.Text = nice(.baseTemperature, niceKelvin)
			Me.txtRLtmpa_NF.Text = nice(to_NoiseFigure(.baseTemperature), niceNF)
			
		End With 'ITRGCISL.recvAntenna
		
		'/// Update Receiver - ITRGCISL
		
		With CISL
			' Only optical links show detector values. Quantum efficiency is written as a raw
			' percentage without nice formatting. Responsivity is recomputed from quantum
			' efficiency and frequency on each refresh and stored back on CISL.
			If .ISLtype = eISLType.ISLOpt Then
				txtRDQeff.Text = CStr(.rOpticQeff * 100)
				.rOpticDetRes = detectorResponsivity(.rOpticQeff, CISL.frequency)
				txtRDresp_A_W.Text = nice(.rOpticDetRes, 3)
				txtRDresp_dB.Text = nice(to_dB(.rOpticDetRes), nice_dB)
			End If
			
			' temperature is reset to baseTemperature before calcRecvSysTemp, so each refresh
			' starts the system temperature from the base value and not from a value left in
			' temperature earlier.
			.recvAntenna.temperature = .recvAntenna.baseTemperature
			Call .calcRecvSysTemp()
			
			txtRLline_perc.Text = nice(.recvLineLoss * 100, nicePercent)
			txtRLline_dB.Text = nice(to_dB(.recvLineLoss), nice_dB)
			
			'// Receiver
			txtRLtmpr_K.Text = nice(.recvTemp, niceKelvin)
			txtRLtmpr_NF.Text = nice(to_NoiseFigure(.recvTemp), niceNF)
			
			'// SYstem
			txtROtsys_K.Text = nice(.recvSysTemp, niceKelvin)
			txtROtsys_NF.Text = nice(to_NoiseFigure(.recvSysTemp), niceNF)
		End With
		
		' The flag is cleared only here, so handlers that test blnFormUpdate return early for the
		' whole refresh, including the SelectedIndex assignments above.
		blnFormUpdate = False
	End Sub
	
	'/// Asks for the antenna attitudes and saves the new link
	Private Function linkCreateOrSave() As Boolean
		' A True result means the user pressed Cancel at an attitude prompt; nothing is saved, and
		' False tells callers to keep the form open.
		If askForAntAttitudeOnFormClose() Then
			linkCreateOrSave = False
			Exit Function
		Else
			linkCreateOrSave = True
		End If
		
		'/// IT is new now - save it
		With CISL
			' Modulation is read from the combo again just before saving, in case it changed after
			' the last refresh.
			.modulation = cmbLPmod.Text
		End With
		Call addLink(CISL)
		'///set from create new to analyse existing
		With frmMain
			' After the first saved link, the main form's analyse button is enabled.
			If Not .cmdAnalyseLink.Enabled Then .cmdAnalyseLink.Enabled = True
		End With
	End Function
	
	''' <summary>
	''' Maps an attitude method name to a combo index: "FixedRelToSat" gives 0, "ToSat_readjusted"
	''' gives 1, and any other name also falls back to 0.
	''' </summary>
	Private Function attMethodToCBlistindex(ByRef method As String, ByRef AntType As String) As Short
		attMethodToCBlistindex = -1
		
		Select Case method
			Case "FixedRelToSat"
				attMethodToCBlistindex = 0
			Case "ToSat_readjusted"
				attMethodToCBlistindex = 1
			Case Else
				attMethodToCBlistindex = 0
		End Select
		
	End Function
	
	Private Sub frmISLink_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
		' Each activation, for example on returning from the attitude form, copies bAttitude into
		' cachedAttitude, refills the satellite combos and redraws. This is skipped during
		' initialization. updateAttitude runs here and again inside updatePeers.
		If bInitialization Then Exit Sub
		'///Actualize Attitude of currentCISL - e.g. If changed in Attitude-Form
		cachedAttitude = bAttitude
		Me.distributeSatToCB(False)
		Call updateAttitude()
		Call updatePeers()
	End Sub
	
	Private Sub formClose(Optional ByRef close_frmRFlink As Boolean = False)
		' Closes this form, and frmRFLink as well when asked to. DoEvents then lets the pending
		' close messages run before the caller continues.
		Me.Close()
		
		If close_frmRFlink Then frmRFLink.Close()
		System.Windows.Forms.Application.DoEvents()
	End Sub
	
	Private Function askForAntAttitudeOnFormClose() As Boolean
		
		Dim retval As Short
		
		' Returns True only if Cancel was pressed. No opens the matching antenna configuration
		' through its click handler, and Yes keeps the default attitude. Expert mode skips both
		' prompts and returns False.
		askForAntAttitudeOnFormClose = False
		
		'/// Ask user to use the default or to set the antenna attitude
		If Not blnExpertMode Then
			If Not blnTAmountedByUser Then
				retval = MsgBox("You didn't manually set the transmitter antenna's attitude - use default?", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question, "Reminder")
				Select Case retval
					Case vbNo : Call cmbTcfgAnt_Click(cmbTcfgAnt, New System.EventArgs)
					Case vbCancel : askForAntAttitudeOnFormClose = True
				End Select
			End If
			' The receiver prompt is skipped once the transmitter prompt was cancelled.
			If Not blnRAmountedByUser And Not askForAntAttitudeOnFormClose Then
				retval = MsgBox("You didn't manually set the receiver antenna's attitude - use default?", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question, "Reminder")
				Select Case retval
					Case vbNo : Call cmbRcfgAnt_Click(cmbRcfgAnt, New System.EventArgs)
					Case vbCancel : askForAntAttitudeOnFormClose = True
				End Select
			End If
		End If
	End Function
	
	Private Sub cmbOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbOK.Click
		'/// IT is new now
		If basLink.IsNew Then
			If Not blnIsModified Then
				If Not askForSave("You haven't modified any of the link values.", "Save?") Then Exit Sub
			End If
			If Not Me.linkCreateOrSave() Then Exit Sub
		End If
		Me.formClose(True)
	End Sub
	
	Private Sub cmbCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbCancel.Click
		' /// Delete the ITRGCISL Antennas
		If basLink.IsNew Then
			' A new, modified link can still be saved from Cancel. The form closes only if the
			' save succeeds, and the handler returns either way, so the antennas are then not
			' removed.
			If blnIsModified Then
				If askForSave("You have modified some of the link values.", "Save?") Then
					If linkCreateOrSave() Then Me.formClose(True)
					Exit Sub
				End If
			End If
			If Not CISL Is Nothing Then
				' Antennas are keyed by link id plus a suffix; id 7 removes "7t" from sat and "7r"
				' from Sat2.
				Call CISL.sat.removeAntenna(CStr(CISL.id) & "t")
				Call CISL.Sat2.removeAntenna(CStr(CISL.id) & "r")
			End If
		End If
		' /// Closes Link-setup
		Me.formClose()
	End Sub
	
	Private Sub txtLPname_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtLPname.KeyUp
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		'// If ENTER is pressed the keycode is 13
		If KeyCode = 13 Then 'ENTER-taste
			' Enter (key code 13) runs the validation at once instead of waiting for focus to
			' leave the box.
			Call txtLPname_Validating(txtLPname, New System.ComponentModel.CancelEventArgs(True))
		End If
	End Sub
	
	Private Sub txtLPname_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtLPname.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		'//sanityvalues
		If Not basLink.IsNew Then
			' For an existing link the name is also written to its LINKS entry; a new link only
			' updates CISL.
			LINKS(CISL.getFMlstLinkIdx).LinkName = txtLPname.Text
		End If
		CISL.name = txtLPname.Text
		eventArgs.Cancel = Cancel
	End Sub
	
	Private Sub cmbLPtype_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbLPtype.SelectedIndexChanged
		' /// Allows switching / loading link presets
		If bInitialization Then Exit Sub
		If blnFormUpdate Then Exit Sub
		' The combo index equals the ISLtype value. This check also makes the restore at the next
		' step harmless: setting SelectedIndex back to ISLtype re-fires this handler, which then
		' returns here.
		If cmbLPtype.SelectedIndex = CISL.ISLtype Then Exit Sub
		'/// Feedback: are you sure? - you loose all your work ... of course!
		With cmbLPtype
			If blnIsModified Then
				If Not askFor("You have changed some values and want to change the link type." & vbCrLf & "This will result in loss of your data, since a preset will be loaded for the link type!" & vbCrLf & "Do you want to continue ?", "Question...", MsgBoxStyle.YesNo, MsgBoxStyle.Question, False) Then
					cmbLPtype.SelectedIndex = CISL.ISLtype
					Exit Sub
				End If
			End If
			CISL.ISLtype = .SelectedIndex
		End With 'cmbLPtype
		'///We loaded LinkType.LINKPreset into ITRGCISL - so all params are overwritten already... Just update the form
		blnHasLoaded = False
		Call loadLinkPreset(True)
		'/// Update dependant fields
		updateLinkType()
		Call updatePeers()
		blnHasLoaded = True
		blnIsModified = False
	End Sub
	
	Private Sub cmbLPmethod_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbLPmethod.SelectedIndexChanged
		If bInitialization Then Exit Sub
		If blnFormUpdate Then Exit Sub
		If CISL.method = cmbLPmethod.SelectedIndex Then Exit Sub
		
		If CISL.ISLtype = eISLType.ISLOpt Then
			' CISL.method still holds the old value here, so tmpModulationID is set only when an
			' optical link leaves RFQPSK.
			If CISL.method = eISLModSpec.RFQPSK Then tmpModulationID = eISLMod.Moderate_Detect_Direct
		End If
		CISL.method = cmbLPmethod.SelectedIndex
		
		updateLinkType()
	End Sub
	
	Private Sub txtLPCfreq_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtLPCfreq.KeyPress
		' The character is sent through Asc and Chr unchanged; only a zero character is marked
		' handled and dropped.
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then eventArgs.Handled = True
	End Sub
	
	Private Sub txtLPCfreq_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtLPCfreq.KeyUp
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		'// If ENTER is pressed the keycode is 13
		If KeyCode = 13 Then 'ENTER-taste
			Call txtLPCfreq_Validating(txtLPCfreq, New System.ComponentModel.CancelEventArgs(True))
		End If
	End Sub
	
	Private Sub txtLPCfreq_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtLPCfreq.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		'// Sanity Check for the value to prevent overflow of answer
		If blnFormUpdate Then Exit Sub
		With txtLPCfreq
			If IsNumeric(.Text) Then
				'/// Set the wave length
				If nice(to_Frequency(CISL.wavelength) / dividerFreq, niceFreq) = .Text Then Exit Sub 'to handle the rounding issue in wavelength calculation, reject if it equals what you'd get
				tmpDbl = CDbl(.Text) * dividerFreq
				' The entered value is scaled by dividerFreq and clamped to rngFreq; an unchanged
				' result exits without a refresh.
				tmpDbl = rangeClamp(tmpDbl, rngFreq)
				If tmpDbl = CISL.frequency Then Exit Sub
				CISL.frequency = tmpDbl
				tmpDbl = 299792458 / (CDbl(.Text) / dividerWave)
				If tmpDbl = CISL.wavelength Then Exit Sub
				.Text = CISL.wavelength * dividerWave
			Else
				.Text = "" '//prevent NaN
			End If
		End With
		'MODIFIED without message
		If Not blnFormUpdate Then CISL.isAtmoPatternAvailable = False '/// Mark that the atmoPattern has to be (!ASAP) updated
		updateLinkType()
		Call updatePeers()
		eventArgs.Cancel = Cancel
	End Sub
	
	Private Sub txtLPCwave_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtLPCwave.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then eventArgs.Handled = True
	End Sub
	
	Private Sub txtLPCwave_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtLPCwave.KeyUp
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		'// If ENTER is pressed the keycode is 13
		If KeyCode = 13 Then 'ENTER-taste
			Call txtLPCwave_Validating(txtLPCwave, New System.ComponentModel.CancelEventArgs(True))
		End If
	End Sub
	
	Private Sub txtLPCwave_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtLPCwave.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		'// Sanity Check for the value to prevent overflow of answer
		If blnFormUpdate Then Exit Sub
		With txtLPCwave
			If IsNumeric(.Text) Then
				'/// Set the frequency
				If nice(CISL.wavelength * dividerWave, niceWave) = .Text Then Exit Sub 'to handle the rounding issue in wavelength calculation, reject if it equals what you'd get
				' Wavelength text is scaled by dividerWave, converted to a frequency and clamped
				' to rngFreq, so the wavelength limits follow the frequency range.
				tmpDbl = to_Frequency(CDbl(.Text) / dividerWave)
				tmpDbl = rangeClamp(tmpDbl, rngFreq)
				If tmpDbl = CISL.frequency Then Exit Sub
				CISL.frequency = tmpDbl
				.Text = CISL.wavelength * dividerWave
			Else
				.Text = "" '// prevent NaN
			End If
		End With
		'MODIFIED without message
		If Not blnFormUpdate Then CISL.isAtmoPatternAvailable = False '/// Mark that the atmoPattern has to be (!ASAP) updated
		updateLinkType()
		Call updatePeers()
		eventArgs.Cancel = Cancel
	End Sub
	
	Private Sub txtLPCbw_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtLPCbw.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then eventArgs.Handled = True
	End Sub
	
	Private Sub txtLPCbw_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtLPCbw.KeyUp
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		'// If ENTER is pressed the keycode is 13
		If KeyCode = 13 Then 'ENTER-taste
			Call txtLPCbw_Validating(txtLPCbw, New System.ComponentModel.CancelEventArgs(True))
		End If
	End Sub
	
	Private Sub txtLPCbw_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtLPCbw.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		'// Sanity Check for the value to prevent overflow of answer
		If blnFormUpdate Then Exit Sub
		On Error GoTo Err_Handler
		If IsNumeric(txtLPCbw.Text) Then
			' Bandwidth is rounded to a whole number with Math.Round, which rounds halves to even:
			' 1234.6 → 1235, but 2.5 → 2. An unchanged bandwidth exits before the data rate is
			' recomputed.
			txtLPCbw.Text = Round(CDbl(txtLPCbw.Text))
			If CDbl(txtLPCbw.Text) = CISL.bandwidth Then Exit Sub
			CISL.bandwidth = CDbl(txtLPCbw.Text)
		Else
			txtLPCbw.Text = ""
			' Non-numeric input skips the data-rate step and goes straight to updateLinkType.
			GoTo UpdateType
		End If
		
CalcDataRate: 
		'/// Calculate the data rate
		CISL.dataRate = CISL.bandwidth * CISL.specUtil
		'in larger than still not natural numbers
		If CISL.dataRate <> Round(CISL.dataRate) Then
			CISL.dataRate = Round(CISL.dataRate)
			'Data rate = 0
			If CISL.dataRate = 0 Then
				' A rounded rate of 0 is raised to 1; bandwidth 3 with specUtil 0.1 gives 0.3 → 0
				' → 1, and specUtil becomes 0.333.
				CISL.dataRate = 1
			End If
			CISL.specUtil = CISL.dataRate / CISL.bandwidth
		End If
UpdateType: 
		' This handler calls updateLinkType but not updatePeers, unlike the frequency and
		' wavelength handlers.
		updateLinkType()
		GoTo EventExitSub
Err_Handler: 

		Select Case Err.Number
			' Error 6 is the VB overflow error. It resets specUtil to 10 and bandwidth to 1000,
			' then resumes at CalcDataRate, giving a data rate of 10000. Other error numbers end
			' the handler without a message.
			Case 6
				MessageBox.Show("the data rate value got too high! resetting...", "Error...", MessageBoxButtons.OK, MessageBoxIcon.Stop)
				CISL.specUtil = 10
				CISL.bandwidth = 1000
				Resume CalcDataRate
		End Select
EventExitSub: 
		eventArgs.Cancel = Cancel
	End Sub
End Class
