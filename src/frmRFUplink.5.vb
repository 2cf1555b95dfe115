' Commits edits from the uplink form's text boxes and option buttons into the shared Link object
' and the form-level rainRate, weather, optNTemp and optatten values, calling Update_window after
' each one. Each numeric box has a KeyPress handler that acts on Enter and a Leave handler that
' runs the same check, so a value is committed either way. A check passes a caption, the parsed
' value and a range to basUtilities.WithinLimits. On failure, focus returns to the box and the
' value already stored is written back. Where a combo box picks the units, its exact caption
' chooses the conversion.
Option Strict Off
Option Explicit On
Partial Friend Class frmRFUplink
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Attenuation box on leaving: the unit comes from the exact caption of cmbAttLoss. If the
	''' caption matches neither string, nothing is stored, but the window is still refreshed.
	''' </summary>
	Private Sub txtLoss_Att_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLoss_Att.Leave
		
		Dim ret As Boolean
		Dim lossAtt_val As Double
		
		' Val reads the leading number and gives 0 for blank or non-numeric text, so an empty box
		' is checked as 0 rather than refused outright.
		lossAtt_val = Val(txtLoss_Att.Text)
		
		With cmbAttLoss
			' In dB mode the range is -10000 to 0, since a loss is entered as a non-positive gain.
			' The value goes through from_dB, so Link.attLossTotal holds a factor in both
			' branches.
			If .Text = "Attenuation Loss (dB)" Then
				ret = basUtilities.WithinLimits(.Text, lossAtt_val, -10000, 0)
				If Not ret Then
					txtLoss_Att.Focus()
					' On rejection the stored factor is turned into dB, so the assignment below
					' puts back the previous factor instead of the bad input.
					lossAtt_val = basMath.to_dB(Link.attLossTotal)
				End If
				Link.attLossTotal = basMath.from_dB(lossAtt_val)
				
			ElseIf .Text = "Attenuation Loss Factor" Then 
				' Factor mode accepts 0 to 1 and stores the value unchanged; for example, 0.5 is
				' kept as 0.5.
				ret = basUtilities.WithinLimits(.Text, lossAtt_val, 0, 1)
				If Not ret Then
					txtLoss_Att.Focus()
					lossAtt_val = Link.attLossTotal
				End If
				Link.attLossTotal = lossAtt_val
			End If
		End With
		
		' Runs after accepted and rejected entries alike.
		Update_window()
		
	End Sub
	
	''' <summary>
	''' Commits the transmitter power only when Enter is pressed; other keys pass through with no
	''' effect here.
	''' </summary>
	Private Sub txtP_T_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtP_T.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		Dim ret As Boolean
		Dim transmitterPower_val As Double
		
		' Keys.Return has the value 13, the carriage-return code that Enter produces in KeyChar.
		If KeyAscii = System.Windows.Forms.Keys.Return Then
			transmitterPower_val = Val(txtP_T.Text)
			
			With cmbTransPower
				If .Text = "Transmitter Power" Then 
					' Linear power is limited to 0 through 1e10 and stored as typed.
					ret = basUtilities.WithinLimits(.Text, transmitterPower_val, 0, 10000000000.0#)
					If Not ret Then
						txtP_T.Focus()
						transmitterPower_val = Link.transPower
					End If
					Link.transPower = transmitterPower_val
				ElseIf .Text = "Transmitter Power (dBW)" Then 
					' In dBW mode the entry is converted with from_dB, so Link.transPower stays
					' linear whichever caption is shown. A rejected entry falls back to to_dB of
					' the current power.
					ret = basUtilities.WithinLimits(.Text, transmitterPower_val, -100000, 100000)
					If Not ret Then 
						txtP_T.Focus()	
						transmitterPower_val = basMath.to_dB(Link.transPower)
					End If			
					link.transPower = basMath.from_dB(transmitterPower_val)
				End If
			End With
			
			Update_window()
		End If
		
		' KeyAscii is never changed in this handler, so the same character is written back, and
		' Handled would be set only for a zero code.
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
		
	End Sub
	
	''' <summary>
	''' Repeats the KeyPress logic so that tabbing or clicking away also commits the power. If Enter
	''' already committed the same text, it runs the check again.
	''' </summary>
	Private Sub txtP_T_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtP_T.Leave
		
		Dim ret As Boolean
		Dim transmitterPower_val As Double
		
		transmitterPower_val = Val(txtP_T.Text)
		
		With cmbTransPower
			If .Text = "Transmitter Power" Then
				ret = basUtilities.WithinLimits(.Text, transmitterPower_val, 0, 10000000000.0#)
				If Not ret Then
					txtP_T.Focus()
					transmitterPower_val = Link.transPower
				End If
				Link.transPower = transmitterPower_val
			ElseIf .Text = "Transmitter Power (dBW)" Then
				ret = basUtilities.WithinLimits(.Text, transmitterPower_val, -100000, 100000)
				If Not ret Then
					txtP_T.Focus()
					transmitterPower_val = basMath.to_dB(Link.transPower)
				End If
				Link.transPower = basMath.from_dB(transmitterPower_val)
			End If
		End With
		
		Update_window()
		
	End Sub
	
	''' <summary>
	''' Receive-antenna 3 dB beamwidth, accepted from 0 to 180. The caption of the satellite
	''' beamwidth label is passed as the first argument to WithinLimits.
	''' </summary>
	Private Sub txtPhi_3dB_R_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtPhi_3dB_R.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		Dim beamwidth_val As Double
		
		If KeyAscii = System.Windows.Forms.Keys.Return Then
			beamwidth_val = Val(txtPhi_3dB_R.Text)
			If Not basUtilities.WithinLimits((lblSatAngBeamwidth.Text), beamwidth_val, 0, 180) Then
				txtPhi_3dB_R.Focus()
				' A rejected entry keeps the previous Link.recvAntenna.ang3dB, which the
				' depointing conversions further down divide by.
				beamwidth_val = Link.recvAntenna.ang3dB
			End If
			Link.recvAntenna.ang3dB = beamwidth_val
			Update_window()
		End If
		
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
		
	End Sub
	
	''' <summary>
	''' Same check as the Enter handler, committed when the box loses focus.
	''' </summary>
	Private Sub txtPhi_3dB_R_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPhi_3dB_R.Leave
		
		Dim beamwidth_val As Double
		
		beamwidth_val = Val(txtPhi_3dB_R.Text)
		If Not basUtilities.WithinLimits((lblSatAngBeamwidth.Text), beamwidth_val, 0, 180) Then
			txtPhi_3dB_R.Focus()
			beamwidth_val = Link.recvAntenna.ang3dB
		End If
		Link.recvAntenna.ang3dB = beamwidth_val
		
		Update_window()
		
	End Sub
	
	''' <summary>
	''' Transmit-side twin of the receive beamwidth handler: it writes Link.transAntenna.ang3dB and
	''' uses the station beamwidth label's caption.
	''' </summary>
	Private Sub txtPhi_3dB_T_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtPhi_3dB_T.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		Dim beamwidth_val As Double
		
		If KeyAscii = System.Windows.Forms.Keys.Return Then
			beamwidth_val = Val(txtPhi_3dB_T.Text)
			If Not basUtilities.WithinLimits((lblStaAngBeamwidth.Text), beamwidth_val, 0, 180) Then
				txtPhi_3dB_T.Focus()
				beamwidth_val = Link.transAntenna.ang3dB
			End If
			Link.transAntenna.ang3dB = beamwidth_val
			Update_window()
		End If
		
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
		
	End Sub
	
	Private Sub txtPhi_3dB_T_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPhi_3dB_T.Leave
		
		Dim beamwidth_val As Double
		
		beamwidth_val = Val(txtPhi_3dB_T.Text)
		If Not basUtilities.WithinLimits((lblStaAngBeamwidth.Text), beamwidth_val, 0, 180) Then
			txtPhi_3dB_T.Focus()
			beamwidth_val = Link.transAntenna.ang3dB
		End If
		Link.transAntenna.ang3dB = beamwidth_val
		
		Update_window()
		
	End Sub
	
	''' <summary>
	''' Polarization loss is typed in dB between -50 and 0 and stored as a linear value through
	''' from_dB. A blank box parses to 0 dB, which passes the check, so from_dB(0) is stored.
	''' </summary>
	Private Sub txtPolarizationLoss_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtPolarizationLoss.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		Dim polarization_val As Double
		
		If KeyAscii = System.Windows.Forms.Keys.Return Then
			polarization_val = Val(txtPolarizationLoss.Text)
			If Not basUtilities.WithinLimits((lblPolarizationLoss.Text), polarization_val, -50, 0) Then
				txtPolarizationLoss.Focus()
				polarization_val = basMath.to_dB(Link.polarization)
			End If
			Link.polarization = basMath.from_dB(polarization_val)
			Update_window()
		End If
		
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
		
	End Sub
	
	''' <summary>
	''' Leave version of the polarization check, with the same range and conversion.
	''' </summary>
	Private Sub txtPolarizationLoss_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPolarizationLoss.Leave
		
		Dim polarization_val As Double
		
		polarization_val = Val(txtPolarizationLoss.Text)
		If Not basUtilities.WithinLimits((lblPolarizationLoss.Text), polarization_val, -50, 0) Then
			txtPolarizationLoss.Focus()
			polarization_val = basMath.to_dB(Link.polarization)
		End If
		Link.polarization = basMath.from_dB(polarization_val)
		
		Update_window()
		
	End Sub
	
	''' <summary>
	''' The box shows the data rate divided by 1000: typing 64 stores Link.dataRate = 64000. A
	''' rejected entry restores the old rate divided by 1000, so the multiplication below gives it
	''' back unchanged.
	''' </summary>
	Private Sub txtR_Data_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtR_Data.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		Dim dataRate_val As Double
		
		If KeyAscii = System.Windows.Forms.Keys.Return Then
			dataRate_val = Val(txtR_Data.Text)
			If Not basUtilities.WithinLimits((lblDataRate.Text), dataRate_val, 0, 10000000000.0#) Then
				txtR_Data.Focus()
				dataRate_val = Link.dataRate / 1000
			End If
			Link.dataRate = dataRate_val * 1000
			Update_window()
		End If
		
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
		
	End Sub
	
	''' <summary>
	''' Leave version of the data-rate commit, with the same factor of 1000.
	''' </summary>
	Private Sub txtR_Data_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtR_Data.Leave
		
		Dim dataRate_val As Double
		
		dataRate_val = Val(txtR_Data.Text)
		If Not basUtilities.WithinLimits((lblDataRate.Text), dataRate_val, 0, 10000000000.0#) Then
			txtR_Data.Focus()
			dataRate_val = Link.dataRate / 1000
		End If
		Link.dataRate = dataRate_val * 1000
		
		Update_window()
		
	End Sub
	
	''' <summary>
	''' Rain rate is a form-level value, not part of Link, limited to 0 through 150. Checking
	''' optWeather_1 also overwrites it with 40.
	''' </summary>
	Private Sub txtR_Rain_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtR_Rain.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		Dim rainRate_val As Double
		
		If KeyAscii = System.Windows.Forms.Keys.Return Then
			rainRate_val = Val(txtR_Rain.Text)
			If Not basUtilities.WithinLimits((lblRainRate.Text), rainRate_val, 0, 150) Then
				txtR_Rain.Focus()
				rainRate_val = rainRate
			End If
			rainRate = rainRate_val
			Update_window()
		End If
		
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
		
	End Sub
	
	Private Sub txtR_Rain_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtR_Rain.Leave
		
		Dim rainRate_val As Double
		
		rainRate_val = Val(txtR_Rain.Text)
		If Not basUtilities.WithinLimits((lblRainRate.Text), rainRate_val, 0, 150) Then
			txtR_Rain.Focus()
			rainRate_val = rainRate
		End If
		rainRate = rainRate_val
		
		Update_window()
		
	End Sub
	
	''' <summary>
	''' Radome loss follows the polarization pattern: dB from -50 to 0, stored as a linear value in
	''' Link.radome.
	''' </summary>
	Private Sub txtRadomeLoss_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtRadomeLoss.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		Dim radome_val As Double
		
		If KeyAscii = System.Windows.Forms.Keys.Return Then
			radome_val = Val(txtRadomeLoss.Text)
			If Not basUtilities.WithinLimits((lblRadomeLoss.Text), radome_val, -50, 0) Then
				txtRadomeLoss.Focus()
				radome_val = basMath.to_dB(Link.radome)
			End If
			Link.radome = basMath.from_dB(radome_val)
			Update_window()
		End If
		
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
		
	End Sub
	
	''' <summary>
	''' Leave version of the radome commit.
	''' </summary>
	Private Sub txtRadomeLoss_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRadomeLoss.Leave
		
		Dim radome_val As Double
		
		radome_val = Val(txtRadomeLoss.Text)
		If Not basUtilities.WithinLimits((lblRadomeLoss.Text), radome_val, -50, 0) Then
			txtRadomeLoss.Focus()
			radome_val = basMath.to_dB(Link.radome)
		End If
		Link.radome = basMath.from_dB(radome_val)
		
		Update_window()
		
	End Sub
	
	''' <summary>
	''' Satellite depointing box. cmbSatDepError decides whether the text is an angle error (0 to
	''' 180) or a loss in dB (-100 to 0). Only the angle is ever stored, in
	''' Link.recvAntenna.depError.
	''' </summary>
	Private Sub txtSatDepError_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtSatDepError.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		Dim depError_val As Double
		
		If KeyAscii = System.Windows.Forms.Keys.Return Then
			depError_val = Val(txtSatDepError.Text)
			
			With cmbSatDepError
				If .Text = "Depointing Error" Then
					If Not basUtilities.WithinLimits((cmbSatDepError.Text), depError_val, 0, 180) Then
						txtSatDepError.Focus()
						depError_val = Link.recvAntenna.depError
					End If
					Link.recvAntenna.depError = depError_val
				ElseIf .Text = "Depointing Loss" Then
					If Not basUtilities.WithinLimits((cmbSatDepError.Text), depError_val, -100, 0) Then
						txtSatDepError.Focus()
						' A rejected loss falls back to the loss of the current error, using loss
						' = -12 * (error / ang3dB)^2 dB, the inverse of the next assignment.
						depError_val = -12 * (Link.recvAntenna.depError / Link.recvAntenna.ang3dB) ^ 2
					End If
					' Inverts the loss model: error = sqrt(loss / -12) * ang3dB. With ang3dB 2 and
					' loss -3 this gives sqrt(0.25) * 2 = 1, and -12 * (1 / 2)^2 gives -3 back; a
					' loss of 0 gives error 0. The stored angle depends on the beamwidth at the
					' moment of entry.
					Link.recvAntenna.depError = System.Math.Sqrt(depError_val / -12) * Link.recvAntenna.ang3dB
				End If
			End With
			
			Update_window()
		End If
		
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
		
	End Sub
	
	''' <summary>
	''' Leave version of the satellite depointing logic, with both modes and the same formulas.
	''' </summary>
	Private Sub txtSatDepError_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSatDepError.Leave
		
		Dim depError_val As Double
		
		depError_val = Val(txtSatDepError.Text)
		
		With cmbSatDepError
			If .Text = "Depointing Error" Then
				If Not basUtilities.WithinLimits((cmbSatDepError.Text), depError_val, 0, 180) Then
					txtSatDepError.Focus()
					depError_val = Link.recvAntenna.depError
				End If
				Link.recvAntenna.depError = depError_val
			ElseIf .Text = "Depointing Loss" Then
				If Not basUtilities.WithinLimits((cmbSatDepError.Text), depError_val, -100, 0) Then
					txtSatDepError.Focus()
					depError_val = -12 * (Link.recvAntenna.depError / Link.recvAntenna.ang3dB) ^ 2
				End If
				Link.recvAntenna.depError = System.Math.Sqrt(depError_val / -12) * Link.recvAntenna.ang3dB
			End If
		End With
		
		Update_window()
		
	End Sub
	
	''' <summary>
	''' Spectral utilization is accepted from 0 to 2 and stored as typed in Link.specUtil.
	''' </summary>
	Private Sub txtSpecUtil_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtSpecUtil.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		Dim specUtil_val As Double
		
		If KeyAscii = System.Windows.Forms.Keys.Return Then
			specUtil_val = Val(txtSpecUtil.Text)
			If Not basUtilities.WithinLimits((lblSpecUtil.Text), specUtil_val, 0, 2) Then
				txtSpecUtil.Focus()
				specUtil_val = Link.specUtil
			End If
			Link.specUtil = specUtil_val
			Update_window()
		End If
		
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
		
	End Sub
	
	''' <summary>
	''' Leave version of the spectral-utilization commit.
	''' </summary>
	Private Sub txtSpecUtil_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSpecUtil.Leave
		
		Dim specUtil_val As Double
		
		specUtil_val = Val(txtSpecUtil.Text)
		If Not basUtilities.WithinLimits((lblSpecUtil.Text), specUtil_val, 0, 2) Then
			txtSpecUtil.Focus()
			specUtil_val = Link.specUtil
		End If
		Link.specUtil = specUtil_val
		Update_window()
		
	End Sub
	
	''' <summary>
	''' Station counterpart of the satellite depointing handler: it uses cmbStaDepError and
	''' Link.transAntenna, with the same two modes and formulas.
	''' </summary>
	Private Sub txtStaDepError_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtStaDepError.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		Dim depError_val As Double
		
		If KeyAscii = System.Windows.Forms.Keys.Return Then
			depError_val = Val(txtStaDepError.Text)
			
			With cmbStaDepError
				If .Text = "Depointing Error" Then
					If Not basUtilities.WithinLimits((cmbStaDepError.Text), depError_val, 0, 180) Then
						txtStaDepError.Focus()
						depError_val = Link.transAntenna.depError
					End If
					Link.transAntenna.depError = depError_val
				ElseIf .Text = "Depointing Loss" Then
					If Not basUtilities.WithinLimits((cmbStaDepError.Text), depError_val, -100, 0) Then
						txtStaDepError.Focus()
						depError_val = -12 * (Link.transAntenna.depError / Link.transAntenna.ang3dB) ^ 2
					End If
					Link.transAntenna.depError = System.Math.Sqrt(depError_val / -12) * Link.transAntenna.ang3dB
				End If
			End With
			
			Update_window()
		End If
		
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
		
	End Sub
	
	''' <summary>
	''' Leave version of the station depointing logic.
	''' </summary>
	Private Sub txtStaDepError_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtStaDepError.Leave
		
		Dim depError_val As Double
		
		depError_val = Val(txtStaDepError.Text)
		
		With cmbStaDepError
			If .Text = "Depointing Error" Then
				If Not basUtilities.WithinLimits((cmbStaDepError.Text), depError_val, 0, 180) Then
					txtStaDepError.Focus()
					depError_val = Link.transAntenna.depError
				End If
				Link.transAntenna.depError = depError_val
			ElseIf .Text = "Depointing Loss" Then
				If Not basUtilities.WithinLimits((cmbStaDepError.Text), depError_val, -100, 0) Then
					txtStaDepError.Focus()
					depError_val = -12 * (Link.transAntenna.depError / Link.transAntenna.ang3dB) ^ 2
				End If
				Link.transAntenna.depError = System.Math.Sqrt(depError_val / -12) * Link.transAntenna.ang3dB
			End If
		End With
		
		Update_window()
		
	End Sub
	
	''' <summary>
	''' Receive antenna noise temperature, 0 to 100000, stored directly in Link.recvAntTemp.
	''' </summary>
	Private Sub txtT_Ant_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtT_Ant.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		Dim antTemp_val As Double
		
		If KeyAscii = System.Windows.Forms.Keys.Return Then
			antTemp_val = Val(txtT_Ant.Text)
			If Not basUtilities.WithinLimits((lblAntNoiseTemp.Text), antTemp_val, 0, 100000) Then
				txtT_Ant.Focus()
				antTemp_val = Link.recvAntTemp
			End If
			Link.recvAntTemp = antTemp_val
			Update_window()
		End If
		
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
		
	End Sub
	
	''' <summary>
	''' Leave version of the antenna-temperature commit.
	''' </summary>
	Private Sub txtT_Ant_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtT_Ant.Leave
		
		Dim antTemp_val As Double
		
		antTemp_val = Val(txtT_Ant.Text)
		If Not basUtilities.WithinLimits((lblAntNoiseTemp.Text), antTemp_val, 0, 100000) Then
			txtT_Ant.Focus()
			antTemp_val = Link.recvAntTemp
		End If
		Link.recvAntTemp = antTemp_val
		
		Update_window()
		
	End Sub
	
	''' <summary>
	''' Receiver noise box. cmbRecTemp chooses between a temperature stored as typed and a noise
	''' figure in dB from 0 to 100, but both branches leave a temperature in Link.recvTemp.
	''' </summary>
	Private Sub txtT_R_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtT_R.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		Dim recvTemp_val As Double
		
		If KeyAscii = System.Windows.Forms.Keys.Return Then
			recvTemp_val = Val(txtT_R.Text)
			
			With cmbRecTemp
				If .Text = "Receiver Temperature" Then
					If Not basUtilities.WithinLimits((cmbRecTemp.Text), recvTemp_val, 0, 100000) Then
						txtT_R.Focus()
						recvTemp_val = Link.recvTemp
					End If
					Link.recvTemp = recvTemp_val
				ElseIf .Text = "Noise Figure (dB)" Then
					If Not basUtilities.WithinLimits((cmbRecTemp.Text), recvTemp_val, 0, 100) Then
						txtT_R.Focus()
						' A rejected figure restores the figure of the current temperature,
						' to_dB(1 + T / 290), with 290 as the reference temperature.
						recvTemp_val = basMath.to_dB(1 + Link.recvTemp / 290)
					End If
					' Turns a figure into a temperature as (linear factor - 1) * 290. A figure
					' whose factor is 2 stores 290, and 0 dB (factor 1) stores 0.
					Link.recvTemp = (basMath.from_dB(recvTemp_val) - 1) * 290
				End If
			End With
			
			Update_window()
		End If
		
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
		
	End Sub
	
	''' <summary>
	''' Leave version of the receiver noise logic, with both modes.
	''' </summary>
	Private Sub txtT_R_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtT_R.Leave
		
		Dim recvTemp_val As Double
		
		recvTemp_val = Val(txtT_R.Text)
		
		With cmbRecTemp
			If .Text = "Receiver Temperature" Then
				If Not basUtilities.WithinLimits((cmbRecTemp.Text), recvTemp_val, 0, 100000) Then
					txtT_R.Focus()
					recvTemp_val = Link.recvTemp
				End If
				Link.recvTemp = recvTemp_val
			ElseIf .Text = "Noise Figure (dB)" Then
				If Not basUtilities.WithinLimits((cmbRecTemp.Text), recvTemp_val, 0, 100) Then
					txtT_R.Focus()
					recvTemp_val = basMath.to_dB(1 + Link.recvTemp / 290)
				End If
				Link.recvTemp = (basMath.from_dB(recvTemp_val) - 1) * 290
			End If
		End With
		
		Update_window()
		
	End Sub
	
	''' <summary>
	''' Option handlers do nothing while basProject.bInitialization is set, so buttons checked
	''' during setup neither write values nor refresh the window.
	''' </summary>
	Private Sub optNoise_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optNoise_0.CheckedChanged
		If Not basProject.bInitialization Then
			' CheckedChanged also fires for the button being cleared. Only the newly checked one
			' acts, so each switch causes one update; sender.Checked is resolved late under Option
			' Strict Off.
			If sender.Checked Then
				optNTemp = "auto"
				Update_window()
			End If
		End If
	End Sub
	
	''' <summary>
	''' Manual noise-temperature mode; it only sets optNTemp, and the typed temperatures stay as
	''' they are.
	''' </summary>
	Private Sub optNoise_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optNoise_1.CheckedChanged
		If Not basProject.bInitialization Then
			If sender.Checked Then
				optNTemp = "manual"
				Update_window()
			End If
		End If
	End Sub
	
	''' <summary>
	''' Each receive-attitude button stores one fixed mode string in Link.recvAntenna.Attitude.
	''' </summary>
	Private Sub optSatAntAttitude_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optSatAntAttitude_0.CheckedChanged
		If Not basProject.bInitialization Then
			If sender.Checked Then
				Link.recvAntenna.Attitude = "FixedRelToSat"
				Update_window()
			End If
		End If
	End Sub
	
	''' <summary>
	''' Second receive attitude: the ToSSP_readjusted string.
	''' </summary>
	Private Sub optSatAntAttitude_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optSatAntAttitude_1.CheckedChanged
		If Not basProject.bInitialization Then
			If sender.Checked Then
				Link.recvAntenna.Attitude = "ToSSP_readjusted"
				Update_window()
			End If
		End If
	End Sub
	
	''' <summary>
	''' Third receive attitude: the ToSta_readjusted string.
	''' </summary>
	Private Sub optSatAntAttitude_2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optSatAntAttitude_2.CheckedChanged
		If Not basProject.bInitialization Then
			If sender.Checked Then
				Link.recvAntenna.Attitude = "ToSta_readjusted"
				Update_window()
			End If
		End If
	End Sub
	
	Private Sub optStaAntAttitude_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optStaAntAttitude_0.CheckedChanged
		If Not basProject.bInitialization Then
			If sender.Checked Then
				' For the two wire antenna types named in cmbStaAnt, this button stores yortho
				' instead of ToZenith. The choice is made only when the button becomes checked, so
				' changing cmbStaAnt afterwards does not revisit it here.
				If cmbStaAnt.Text = "Dipole 1/2 Wave" Or cmbStaAnt.Text = "Vertical Whip 1/4 Wave" Then
					Link.transAntenna.Attitude = "yortho"
				Else
					Link.transAntenna.Attitude = "ToZenith"
				End If
				Update_window()
			End If
		End If
	End Sub
	
	''' <summary>
	''' Stores zortho whatever antenna type is selected.
	''' </summary>
	Private Sub optStaAntAttitude_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optStaAntAttitude_1.CheckedChanged
		If Not basProject.bInitialization Then
			If sender.Checked Then
				Link.transAntenna.Attitude = "zortho"
				Update_window()
			End If
		End If
	End Sub
	
	''' <summary>
	''' Stores ToSat for the station antenna attitude.
	''' </summary>
	Private Sub optStaAntAttitude_2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optStaAntAttitude_2.CheckedChanged
		If Not basProject.bInitialization Then
			If sender.Checked Then
				Link.transAntenna.Attitude = "ToSat"
				Update_window()
			End If
		End If
	End Sub
	
	''' <summary>
	''' Clear sky sets only the weather string and leaves rainRate as it was.
	''' </summary>
	Private Sub optWeather_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optWeather_0.CheckedChanged
		If Not basProject.bInitialization Then
			If sender.Checked Then
				weather = "Clear Sky"
				Update_window()
			End If
		End If
	End Sub
	
	Private Sub optWeather_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optWeather_1.CheckedChanged
		If Not basProject.bInitialization Then
			If sender.Checked Then
				' Selecting Rain resets rainRate to 40 every time, discarding any rate typed
				' earlier.
				weather = "Rain"
				rainRate = 40
				Update_window()
			End If
		End If
	End Sub
	
	''' <summary>
	''' Attenuation mode is kept as the string auto or manual in optatten.
	''' </summary>
	Private Sub optattenuation_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optattenuation_0.CheckedChanged
		If Not basProject.bInitialization Then
			If sender.Checked Then
				optatten = "auto"
				Update_window()
			End If
		End If
	End Sub
	
	''' <summary>
	''' Manual attenuation mode; the stored Link.attLossTotal is not touched here.
	''' </summary>
	Private Sub optattenuation_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optattenuation_1.CheckedChanged
		If Not basProject.bInitialization Then
			If sender.Checked Then
				optatten = "manual"
				Update_window()
			End If
		End If
	End Sub
	
	Private Sub lblAntType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblAntType.Click
	End Sub
	
	Private Sub lblBandwidth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblBandwidth.Click
	End Sub
	
	''' <summary>
	''' Closes the form without reading any box; values were already written by the Enter and Leave
	''' handlers.
	''' </summary>
	Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
		Close()
	End Sub
End Class
