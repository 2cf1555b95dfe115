' Commits the uplink link-budget fields typed into this form's text boxes into the shared link
' state, either when Enter is pressed or when the box loses focus. Both paths run the same steps:
' parse the text with Val, range-check it through WithinLimits, store it in model units, then call
' Update_window. On a failed check, focus goes back to the box and the current stored value,
' turned back into display units, replaces the input, so the store step rewrites the old value.
' For several fields a companion combo box picks the unit or quantity being typed, and a Select
' Case on its text chooses the conversion.
Option Strict Off
Option Explicit On
Partial Friend Class frmRFUplink
	Inherits System.Windows.Forms.Form
	
	
	''' <summary>
	''' Only Enter (code 13) commits; every other key passes through to the box. cmbFrequency
	''' decides whether the number is a frequency (0 to 1000, stored through GHzto_Hz) or a
	''' wavelength (0 to 200, stored through to_Frequency).
	''' </summary>
	Private Sub txt_f_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txt_f.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		If KeyAscii = 13 Then
			Dim tmp As Double
			tmp = Val(txt_f.Text)
			' If the combo shows neither caption, no case matches and Link.frequency keeps its
			' value, but Update_window still runs.
			Select Case cmbFrequency.Text
				
				Case "Frequency"
					
					' On rejection, tmp becomes the current frequency in GHz, so the assignment
					' below round-trips the stored value instead of taking the bad one; typing
					' 1500 fails the 0 to 1000 check and leaves Link.frequency as it was.
					If WithinLimits(cmbFrequency.Text, tmp, 0, 1000) = False Then
						txt_f.Focus()
						tmp = Hzto_GHz(Link.frequency)
					End If
					Link.frequency = GHzto_Hz(tmp)
					
				Case "Wavelength"
					
					If WithinLimits(cmbFrequency.Text, tmp, 0, 200) = False Then
						txt_f.Focus()
						tmp = to_Wavelength(Link.frequency)
					End If
					Link.frequency = to_Frequency(tmp)
			End Select
			
			Update_window()
			
		End If
		
		' KeyAscii is written back as read, and Handled is set only for code 0, so the key reaches
		' the text box as typed.
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	''' <summary>
	''' Leave repeats the Enter commit, so tabbing away stores the value too; pressing Enter and
	''' then leaving commits twice, the second time from whatever the box holds then.
	''' </summary>
	Private Sub txt_f_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt_f.Leave
		
		Dim tmp As Double
		tmp = Val(txt_f.Text)
		
		Select Case cmbFrequency.Text
			
			Case "Frequency"
				
				If WithinLimits(cmbFrequency.Text, tmp, 0, 1000) = False Then
					' Calling Focus inside Leave puts the caret back in the box after a rejected
					' value.
					txt_f.Focus()
					tmp = Hzto_GHz(Link.frequency)
				End If
				Link.frequency = GHzto_Hz(tmp)
				
			Case "Wavelength"
				
				If WithinLimits(cmbFrequency.Text, tmp, 0, 200) = False Then
					txt_f.Focus()
					tmp = to_Wavelength(Link.frequency)
				End If
				Link.frequency = to_Frequency(tmp)
		End Select
		
		Update_window()
		
	End Sub
	
	''' <summary>
	''' Receive-side line loss: cmbSatLineLossFactor selects a percentage factor from 0.1 to 100,
	''' stored divided by 100 (50 becomes 0.5), or a dB value from -100000 to 0, stored through
	''' from_dB.
	''' </summary>
	Private Sub txt_l_Line_R_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txt_l_Line_R.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		If KeyAscii = 13 Then
			Dim tmp As Double
			tmp = Val(txt_l_Line_R.Text)
			Select Case cmbSatLineLossFactor.Text
				
				Case "Line Loss Factor"
					
					If WithinLimits(cmbSatLineLossFactor.Text, tmp, 0.1, 100) = False Then
						txt_l_Line_R.Focus()
						' Multiplying the stored fraction by 100 undoes the division below, so
						' 0.25 becomes 25 and is stored again as 0.25.
						tmp = Link.recvLineLoss * 100
					End If
					Link.recvLineLoss = tmp / 100
					
				Case "Line Loss (dB)"
					
					' Only zero or negative dB passes; a positive entry falls back to to_dB of the
					' current recvLineLoss.
					If WithinLimits(cmbSatLineLossFactor.Text, tmp, -100000, 0) = False Then
						txt_l_Line_R.Focus()
						tmp = to_dB(Link.recvLineLoss)
					End If
					Link.recvLineLoss = from_dB(tmp)
			End Select
			
			Update_window()
			
		End If
		
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	''' <summary>
	''' Same commit as the Enter path for the receive line loss, run when the box loses focus.
	''' </summary>
	Private Sub txt_l_Line_R_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt_l_Line_R.Leave
		
		Dim tmp As Double
		tmp = Val(txt_l_Line_R.Text)
		
		Select Case cmbSatLineLossFactor.Text
			
			Case "Line Loss Factor"
				
				If WithinLimits(cmbSatLineLossFactor.Text, tmp, 0.1, 100) = False Then
					txt_l_Line_R.Focus()
					tmp = Link.recvLineLoss * 100
				End If
				Link.recvLineLoss = tmp / 100
				
			Case "Line Loss (dB)"
				
				If WithinLimits(cmbSatLineLossFactor.Text, tmp, -100000, 0) = False Then
					txt_l_Line_R.Focus()
					tmp = to_dB(Link.recvLineLoss)
				End If
				Link.recvLineLoss = from_dB(tmp)
		End Select
		
		Update_window()
		
	End Sub
	
	''' <summary>
	''' Transmit-side twin of the receive line-loss handler, reading cmbStaLineLossFactor and
	''' writing Link.transLineLoss with the same ranges and percent or dB conversions.
	''' </summary>
	Private Sub txt_l_line_T_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txt_l_line_T.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		If KeyAscii = 13 Then
			Dim tmp As Double
			tmp = Val(txt_l_line_T.Text)
			Select Case cmbStaLineLossFactor.Text
				
				Case "Line Loss Factor"
					
					If WithinLimits(cmbStaLineLossFactor.Text, tmp, 0.1, 100)  = False Then
						txt_l_line_T.Focus()
						tmp = Link.transLineLoss * 100
					End If
					Link.transLineLoss = tmp / 100
					
				Case "Line Loss (dB)"
					
					If WithinLimits(cmbStaLineLossFactor.Text, tmp, -100000, 0)  = False Then
						txt_l_line_T.Focus()
						tmp = to_dB(Link.transLineLoss)
					End If
					Link.transLineLoss = from_dB(tmp)
			End Select
			
			Update_window()
			
		End If
		
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	''' <summary>
	''' Leave path for the transmit line loss, identical to the Enter branch above.
	''' </summary>
	Private Sub txt_l_line_T_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt_l_line_T.Leave
		
		Dim tmp As Double
		tmp = Val(txt_l_line_T.Text)
		
		Select Case cmbStaLineLossFactor.Text
			
			Case "Line Loss Factor"
				
				If WithinLimits(cmbStaLineLossFactor.Text, tmp, 0.1, 100)  = False Then
					txt_l_line_T.Focus()
					tmp = Link.transLineLoss * 100
				End If
				Link.transLineLoss = tmp / 100
				
			Case "Line Loss (dB)"
				
				If WithinLimits(cmbStaLineLossFactor.Text, tmp, -100000, 0)  = False Then
					txt_l_line_T.Focus()
					tmp = to_dB(Link.transLineLoss)
				End If
				Link.transLineLoss = from_dB(tmp)
		End Select
		
		Update_window()
		
	End Sub
	
	''' <summary>
	''' The meaning of this box depends on cmbSatAnt: for Circular Parabolic and Horn it is a
	''' percentage efficiency stored as a fraction in eta_Ant_R, for Helix a raw value stored
	''' unchanged in L_Helix_R. The 0 to 100 check is the same for all three types.
	''' </summary>
	Private Sub txt_n_R_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txt_n_R.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		If KeyAscii = 13 Then
			Dim tmp As Double
			tmp = Val(txt_n_R.Text)
			If WithinLimits((lblSatAntEfficiency.Text), tmp, 0, 100) = False Then
				txt_n_R.Focus()
				' The fallback uses the same antenna-type choice as the store step, so a rejected
				' entry rewrites the old value: eta_Ant_R of 0.6 becomes 60 and is stored again as
				' 0.6.
				Select Case cmbSatAnt.Text
					Case "Circular Parabolic"
						tmp = eta_Ant_R * 100
					Case "Horn"
						tmp = eta_Ant_R * 100
					Case "Helix"
						tmp = L_Helix_R
				End Select
			End If
			
			' Any other antenna type changes neither eta_Ant_R nor L_Helix_R.
			Select Case cmbSatAnt.Text
				Case "Circular Parabolic"
					eta_Ant_R = tmp / 100
				Case "Horn"
					eta_Ant_R = tmp / 100
				Case "Helix"
					L_Helix_R = tmp
			End Select
			
			Update_window()
			
		End If
		
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	''' <summary>
	''' Leave path for the receive antenna field; same checks and per-type storage as the Enter
	''' branch.
	''' </summary>
	Private Sub txt_n_R_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt_n_R.Leave
		
		Dim tmp As Double
		tmp = Val(txt_n_R.Text)
		If WithinLimits((lblSatAntEfficiency.Text), tmp, 0, 100) = False Then
			txt_n_R.Focus()
			Select Case cmbSatAnt.Text
				Case "Circular Parabolic"
					tmp = eta_Ant_R * 100
				Case "Horn"
					tmp = eta_Ant_R * 100
				Case "Helix"
					tmp = L_Helix_R
			End Select
		End If
		
		Select Case cmbSatAnt.Text
			Case "Circular Parabolic"
				eta_Ant_R = tmp / 100
			Case "Horn"
				eta_Ant_R = tmp / 100
			Case "Helix"
				L_Helix_R = tmp
		End Select
		
		Update_window()
		
	End Sub
	
	''' <summary>
	''' Transmit-side twin of the receive antenna handler, keyed on cmbStaAnt and writing eta_Ant_T
	''' or L_Helix_T.
	''' </summary>
	Private Sub txt_n_T_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txt_n_T.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		If KeyAscii = 13 Then
			Dim tmp As Double
			tmp = Val(txt_n_T.Text)
			If WithinLimits((lblStaAntEfficiency.Text), tmp, 0, 100) = False Then
				txt_n_T.Focus()
				Select Case cmbStaAnt.Text
					Case "Circular Parabolic"
						tmp = eta_Ant_T * 100
					Case "Horn"
						tmp = eta_Ant_T * 100
					Case "Helix"
						tmp = L_Helix_T
				End Select
			End If
			
			Select Case cmbStaAnt.Text
				Case "Circular Parabolic"
					eta_Ant_T = tmp / 100
				Case "Horn"
					eta_Ant_T = tmp / 100
				Case "Helix"
					L_Helix_T = tmp
			End Select
			
			Update_window()
			
		End If
		
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	''' <summary>
	''' Leave path for the transmit antenna field, identical to its Enter branch.
	''' </summary>
	Private Sub txt_n_T_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt_n_T.Leave
		
		Dim tmp As Double
		tmp = Val(txt_n_T.Text)
		If WithinLimits((lblStaAntEfficiency.Text), tmp, 0, 100) = False Then
			txt_n_T.Focus()
			Select Case cmbStaAnt.Text
				Case "Circular Parabolic"
					tmp = eta_Ant_T * 100
				Case "Horn"
					tmp = eta_Ant_T * 100
				Case "Helix"
					tmp = L_Helix_T
			End Select
		End If
		
		
		Select Case cmbStaAnt.Text
			Case "Circular Parabolic"
				eta_Ant_T = tmp / 100
			Case "Horn"
				eta_Ant_T = tmp / 100
			Case "Helix"
				L_Helix_T = tmp
		End Select
		
		Update_window()
		
	End Sub
	
	''' <summary>
	''' Additional loss is typed in dB, limited to -50 through 0, and kept in Link.addLoss as a
	''' factor through from_dB; -3 passes, while 5 fails and reverts to to_dB of the stored loss.
	''' </summary>
	Private Sub txtAddLoss_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtAddLoss.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		If KeyAscii = 13 Then
			Dim tmp As Double
			tmp = Val(txtAddLoss.Text)
			If WithinLimits((lblAddLoss.Text), tmp, - 50, 0) = False Then
				txtAddLoss.Focus()
				tmp = to_dB(Link.addLoss)
			End If
			Link.addLoss = from_dB(tmp)
			Update_window()
		End If
		
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
		
	End Sub
	
	Private Sub txtAddLoss_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAddLoss.Leave
		
		Dim tmp As Double
		tmp = Val(txtAddLoss.Text)
		If WithinLimits((lblAddLoss.Text), tmp, -50, 0) = False Then
			txtAddLoss.Focus()
			tmp = to_dB(Link.addLoss)
		End If
		Link.addLoss = from_dB(tmp)
		Update_window()
		
	End Sub
	
	''' <summary>
	''' Bandwidth is typed in MHz from 0 to 10000 and stored through MHzto_Hz; a rejected entry is
	''' replaced by Hzto_MHz of the stored bandwidth.
	''' </summary>
	Private Sub txtB_T_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtB_T.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		If KeyAscii = 13 Then
			Dim tmp As Double
			tmp = Val(txtB_T.Text)
			If WithinLimits((lblBandwidth.Text), tmp, 0, 10000) = False Then
				txtB_T.Focus()
				tmp = Hzto_MHz(Link.bandwidth)
			End If
			Link.bandwidth = MHzto_Hz(tmp)
			Update_window()
		End If
		
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub txtB_T_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtB_T.Leave
		
		Dim tmp As Double
		tmp = Val(txtB_T.Text)
		If WithinLimits((lblBandwidth.Text), tmp, 0, 10000) = False Then
			txtB_T.Focus()
			tmp = Hzto_MHz(Link.bandwidth)
		End If
		Link.bandwidth = MHzto_Hz(tmp)
		Update_window()
		
	End Sub
	
	''' <summary>
	''' cmbBER picks which of the pair is typed, and the other is then computed by Link: a bit error
	''' rate from 0 to 1 leads to calcMDSS, a minimum E_bit to N_0 from 0 to 100000 leads to
	''' calcBER.
	''' </summary>
	Private Sub txtBER_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtBER.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		If KeyAscii = 13 Then
			Dim tmp As Double
			tmp = Val(txtBER.Text)
			Select Case cmbBER.Text
				
				Case "Bit Error Rate"
					
					If WithinLimits(cmbBER.Text, tmp, 0, 1)  = False Then
						txtBER.Focus()
						tmp = Link.bitErrorRate
					End If
					Link.bitErrorRate = tmp
					' Link.modulation is refreshed from cmbModulation before each calculation
					' call, so the computed partner reflects the modulation shown on screen.
					Link.modulation = cmbModulation.Text
					Link.calcMDSS()
					
					
				Case "Min. E_bit To N_0"
					
					If WithinLimits(cmbBER.Text, tmp, 0, 100000)  = False Then
						txtBER.Focus()
						tmp = Link.minDigSigStrength
					End If
					Link.minDigSigStrength = tmp
					Link.modulation = cmbModulation.Text
					Link.calcBER()
					
			End Select
			
			Update_window()
			
		End If
		
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	''' <summary>
	''' Leave path for the bit error rate field; it also copies the modulation and runs the matching
	''' calculation.
	''' </summary>
	Private Sub txtBER_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtBER.Leave
		
		Dim tmp As Double
		tmp = Val(txtBER.Text)
		
		Select Case cmbBER.Text
			
			Case "Bit Error Rate"
				
				If WithinLimits(cmbBER.Text, tmp, 0, 1)  = False Then
					txtBER.Focus()
					tmp = Link.bitErrorRate
				End If
				Link.bitErrorRate = tmp
				Link.modulation = cmbModulation.Text
				Link.calcMDSS()
				
				
			Case "Min. E_bit To N_0"
				
				If WithinLimits(cmbBER.Text, tmp, 0, 100000)  = False Then
					txtBER.Focus()
					tmp = Link.minDigSigStrength
				End If
				Link.minDigSigStrength = tmp
				Link.modulation = cmbModulation.Text
				Link.calcBER()
				
		End Select
		
		Update_window()
		
	End Sub
	
	''' <summary>
	''' Receive antenna diameter is stored as typed in D_Ant_R, with no unit conversion; the lower
	''' bound of 0.0001 rejects zero and negative diameters.
	''' </summary>
	Private Sub txtD_Ant_R_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtD_Ant_R.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		If KeyAscii = 13 Then
			Dim tmp As Double
			tmp = Val(txtD_Ant_R.Text)
			If WithinLimits((lblSatDia.Text), tmp, 0.0001, 10000)  = False Then
				txtD_Ant_R.Focus()
				tmp = D_Ant_R
			End If
			D_Ant_R = tmp
			Update_window()
		End If
		
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub txtD_Ant_R_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtD_Ant_R.Leave
		
		Dim tmp As Double
		tmp = Val(txtD_Ant_R.Text)
		If WithinLimits((lblSatDia.Text), tmp, 0.0001, 10000)  = False Then
			txtD_Ant_R.Focus()
			tmp = D_Ant_R
		End If
		D_Ant_R = tmp
		Update_window()
		
	End Sub
	
	''' <summary>
	''' Transmit antenna diameter, handled like the receive one but stored in D_Ant_T.
	''' </summary>
	Private Sub txtD_Ant_T_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtD_Ant_T.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		If KeyAscii = 13 Then
			Dim tmp As Double
			tmp = Val(txtD_Ant_T.Text)
			If WithinLimits((lblStaDia.Text), tmp, 0.0001, 10000)  = False Then
				txtD_Ant_T.Focus()
				tmp = D_Ant_T
			End If
			D_Ant_T = tmp
			Update_window()
		End If
		
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub txtD_Ant_T_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtD_Ant_T.Leave
		
		Dim tmp As Double
		tmp = Val(txtD_Ant_T.Text)
		If WithinLimits((lblStaDia.Text), tmp, 0.0001, 10000)  = False Then
			txtD_Ant_T.Focus()
			tmp = D_Ant_T
		End If
		D_Ant_T = tmp
		Update_window()
		
	End Sub
	
	''' <summary>
	''' Receive antenna gain is typed in dB from -10000 to 10000 and stored on Link.recvAntenna as a
	''' factor through from_dB; the KeyPress handler below runs the same steps on Enter.
	''' </summary>
	Private Sub txtG_R_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtG_R.Leave
		
		Dim tmp As Double
		tmp = Val(txtG_R.Text)
		If WithinLimits((lblSatAntGain.Text), tmp, -10000, 10000)  = False Then
			txtG_R.Focus()
			tmp = to_dB(Link.recvAntenna.gain)
		End If
		Link.recvAntenna.gain = from_dB(tmp)
		Update_window()
		
	End Sub
	
	Private Sub txtG_R_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtG_R.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		If KeyAscii = 13 Then
			Dim tmp As Double
			tmp = Val(txtG_R.Text)
			If WithinLimits((lblSatAntGain.Text), tmp, -10000, 10000)  = False Then
				txtG_R.Focus()
				tmp = to_dB(Link.recvAntenna.gain)
			End If
			Link.recvAntenna.gain = from_dB(tmp)
			Update_window()
		End If
		
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	''' <summary>
	''' Transmit antenna gain, same dB handling as the receive gain but on Link.transAntenna.
	''' </summary>
	Private Sub txtG_T_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtG_T.Leave
		
		Dim tmp As Double
		tmp = Val(txtG_T.Text)
		If WithinLimits((lblStaAntGain.Text), tmp, -10000, 10000)  = False Then
			txtG_T.Focus()
			tmp = to_dB(Link.transAntenna.gain)
		End If
		Link.transAntenna.gain = from_dB(tmp)
		Update_window()
		
	End Sub
	
	Private Sub txtG_T_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtG_T.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		If KeyAscii = 13 Then
			Dim tmp As Double
			tmp = Val(txtG_T.Text)
			If WithinLimits((lblStaAntGain.Text), tmp, -10000, 10000)  = False Then
				txtG_T.Focus()
				tmp = to_dB(Link.transAntenna.gain)
			End If
			Link.transAntenna.gain = from_dB(tmp)
			Update_window()
		End If
		
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	''' <summary>
	''' cmbAttLoss selects an attenuation loss in dB (-10000 to 0, stored through from_dB) or a
	''' factor from 0 to 1, stored as typed in Link.attLossTotal.
	''' </summary>
	Private Sub txtLoss_Att_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtLoss_Att.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		If KeyAscii = 13 Then
			Dim tmp As Double
			tmp = Val(txtLoss_Att.Text)
			Select Case cmbAttLoss.Text
				
				Case "Attenuation Loss (dB)"
					
					If WithinLimits(cmbAttLoss.Text, tmp, -10000, 0)  = False Then
						txtLoss_Att.Focus()
						tmp = to_dB(Link.attLossTotal)
					End If
					Link.attLossTotal = from_dB(tmp)
					
				Case "Attenuation Loss Factor"
					
					' Factor mode stores tmp without conversion, so the fallback reads
					' attLossTotal directly.
					If WithinLimits(cmbAttLoss.Text, tmp, 0, 1)  = False Then
						txtLoss_Att.Focus()
						tmp = Link.attLossTotal
					End If
					Link.attLossTotal = tmp
			End Select
			
			Update_window()
			
		End If
		
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
End Class
