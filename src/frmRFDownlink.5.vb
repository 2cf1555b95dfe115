' Checks and stores the inputs of an RF downlink form. Each text box's Leave handler reads the box
' with Val and tests it against a fixed range through WithinLimits. When the value fails, it moves
' focus back to the box and puts the currently stored value, in the box's units, in place of the
' entry. It then writes the result into the shared Link object or a form-level field, and calls
' Update_window whether or not the entry was accepted. Combo boxes choose the units of a box, and
' option buttons set mode strings or antenna attitudes unless bInitialization is set.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class frmRFDownlink
	Inherits System.Windows.Forms.Form
	
	
	'Transmitter dish diameter [meters]
	
	'Transmitter helix length [meters]
	
	'Receiver dish diameter [meters]
	
	'Receiver helix length [meters]
	
	'Transmitter antenna efficiency [no dimension]
	
	'Receiver antenna efficiency [no dimension]
	
	
	'Rain rate. [millimeter/hour]
	
	'attenuation: auto | manual
	
	'weather condition

	Private Sub txt_l_Line_R_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt_l_Line_R.Leave
        ' Val reads only the leading number in the text and returns 0 when there is none.
        ' Unparseable input therefore reaches the range check as 0, which fails here because the
        ' lower bound is 0.1.
        Dim tmp As Double = Val(txt_l_Line_R.Text)
        With cmbStaLineLossFactor
            ' The combo text chooses how the number is read. If it matches neither case, nothing
            ' is stored, but the window update below still runs.
            Select Case .Text
                Case "Line Loss Factor"
                    ' In factor mode the box holds a percentage. The fallback turns the stored
                    ' fraction back into a percentage so the assignment below writes the old value
                    ' back unchanged. For example, typing 80 stores 0.8.
                    If Not WithinLimits(.Text, tmp, 0.1, 100) Then
                        txt_l_Line_R.Focus()
                        tmp = Link.recvLineLoss * 100
                    End If
                    Link.recvLineLoss = tmp / 100
                Case "Line Loss (dB)"
                    ' In dB mode only values from -100000 to 0 pass, so a line loss can never show
                    ' as gain. The fallback converts the stored factor with to_dB so that from_dB
                    ' restores it.
                    If Not WithinLimits(.Text, tmp, -100000, 0) Then
                        txt_l_Line_R.Focus()
                        tmp = to_dB(Link.recvLineLoss)
                    End If
                    Link.recvLineLoss = from_dB(tmp)
            End Select
        End With
		Call Update_window()
	End Sub
	
	
	''' <summary>
	''' Transmitter-side twin of the receiver handler above. It uses the same ranges and unit modes,
	''' but driven by cmbSatLineLossFactor and Link.transLineLoss.
	''' </summary>
	Private Sub txt_l_line_T_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt_l_line_T.Leave
        Dim tmp As Double = Val(txt_l_line_T.Text)
        With cmbSatLineLossFactor
            Select Case .Text
                Case "Line Loss Factor"
                    If Not WithinLimits(.Text, tmp, 0.1, 100) Then
                        txt_l_line_T.Focus()
                        tmp = Link.transLineLoss * 100
                    End If
                    Link.transLineLoss = tmp / 100
                Case "Line Loss (dB)"
                    If Not WithinLimits(.Text, tmp, -100000, 0) Then
                        txt_l_line_T.Focus()
                        tmp = to_dB(Link.transLineLoss)
                    End If
                    Link.transLineLoss = from_dB(tmp)
            End Select
        End With
		Call Update_window()
	End Sub
	
	
	Private Sub txt_n_R_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt_n_R.Leave
        Dim tmp As Double = Val(txt_n_R.Text)
        ' One box serves two quantities chosen by cmbStaAnt. For dish and horn it holds an
        ' efficiency in percent; for Helix it holds the helix length. Both are checked against 0
        ' to 100 under the efficiency label.
        If Not WithinLimits(lblStaAntEfficiency.Text, tmp, 0, 100) Then
            txt_n_R.Focus()
            With cmbStaAnt
                If .Text = "Circular Parabolic" Then
                    ' The fallback re-expresses the stored fraction as a percentage for dish and
                    ' horn, and takes the helix length unchanged. For any other antenna type tmp
                    ' keeps the rejected entry.
                    tmp = eta_Ant_R * 100.0
                ElseIf .Text = "Horn" Then 
                    tmp = eta_Ant_R * 100
                ElseIf .Text = "Helix" Then 
                    tmp = L_Helix_R
                End If
            End With
        End If
        ' The same three-way test repeats for storing. For dish and horn, 75 becomes 0.75. For
        ' antenna types not listed here, nothing is written.
        With cmbStaAnt
            If .Text = "Circular Parabolic" Then
                eta_Ant_R = tmp / 100
            ElseIf .Text = "Horn" Then 
                eta_Ant_R = tmp / 100
            ElseIf .Text = "Helix" Then 
                L_Helix_R = tmp
            End If
        End With
		Call Update_window()
	End Sub
	
	
	''' <summary>
	''' Transmitter counterpart of txt_n_R_Leave, using cmbSatAnt, eta_Ant_T and L_Helix_T.
	''' </summary>
	Private Sub txt_n_T_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt_n_T.Leave
        Dim tmp As Double = Val(txt_n_T.Text)
        If Not WithinLimits(lblSatAntEfficiency.Text, tmp, 0, 100) Then
            txt_n_T.Focus()
            With cmbSatAnt
                If .Text = "Circular Parabolic" Then
                    tmp = eta_Ant_T * 100.0
                ElseIf .Text = "Horn" Then 
                    tmp = eta_Ant_T * 100
                ElseIf .Text = "Helix" Then 
                    tmp = L_Helix_T
                End If
            End With
        End If
        With cmbSatAnt
            If .Text = "Circular Parabolic" Then
                eta_Ant_T = tmp / 100
            ElseIf .Text = "Horn" Then 
                eta_Ant_T = tmp / 100
            ElseIf .Text = "Helix" Then 
                L_Helix_T = tmp
            End If
        End With
		Call Update_window()
	End Sub
	
	
	Private Sub txtB_T_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtB_T.Leave
        Dim tmp As Double = Val(txtB_T.Text)
        ' Bandwidth is entered and checked in MHz (0 to 10000) but stored in Hz. The fallback
        ' converts the stored Hz value back to MHz before the conversion below.
        If Not WithinLimits(lblBandwidth.Text, tmp, 0, 10000) Then
            txtB_T.Focus()
            tmp = Hzto_MHz(Link.bandwidth)
        End If
        Link.bandwidth = MHzto_Hz(tmp)
		Call Update_window()
	End Sub
	
	
	Private Sub txtBER_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtBER.Leave
        Dim tmp As Double = Val(txtBER.Text)
        With cmbBER
            ' The two modes edit a linked pair. Whichever quantity is typed is stored, then the
            ' matching Link calculation is called, calcMDSS after a bit error rate and calcBER
            ' after a minimum Eb/N0.
            Select Case .Text
                Case "Bit Error Rate"
                    ' A bit error rate must lie between 0 and 1 inclusive.
                    If Not WithinLimits(.Text, tmp, 0, 1) Then
                        txtBER.Focus()
                        tmp = Link.bitErrorRate
                    End If
                    Link.bitErrorRate = tmp
                    Link.calcMDSS()
                Case "Min. E_bit To N_0"
                    ' In this mode the box holds minDigSigStrength, accepted from 0 to 100000.
                    If Not WithinLimits(.Text, tmp, 0, 100000) Then
                        txtBER.Focus()
                        tmp = Link.minDigSigStrength
                    End If
                    Link.minDigSigStrength = tmp
                    Link.calcBER()
            End Select
        End With
		Call Update_window()
	End Sub
	
	
	Private Sub txtD_Ant_R_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtD_Ant_R.Leave
        Dim tmp As Double = Val(txtD_Ant_R.Text)
        ' The lower bound of 0.0001 keeps the diameter above zero. The value goes to the
        ' form-level D_Ant_R, not into Link.
        If Not WithinLimits(lblStaDia.Text, tmp, 0.0001, 10000) Then
            txtD_Ant_R.Focus()
            tmp = D_Ant_R
        End If
        D_Ant_R = tmp
		Call Update_window()
	End Sub
	
	
	Private Sub txtD_Ant_T_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtD_Ant_T.Leave
 Dim tmp As Double = Val(txtD_Ant_T.Text)
        ' Same rule for the transmitter dish diameter in D_Ant_T.
        If Not WithinLimits(lblSatDia.Text, tmp, 0.0001, 10000) Then
            txtD_Ant_T.Focus()
            tmp = D_Ant_T
        End If
        D_Ant_T = tmp
        Call Update_window()
	End Sub
	
	Private Sub txtG_R_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtG_R.Leave
        Dim tmp As Double = Val(txtG_R.Text)
        ' Gain is shown in dB and stored as a linear factor through from_dB. The fallback converts
        ' the stored gain back with to_dB so the assignment round-trips it.
        If Not WithinLimits(lblStaAntGain.Text, tmp, -10000, 10000) Then
            txtG_R.Focus()
            tmp = to_dB(Link.recvAntenna.gain)
        End If
        Link.recvAntenna.gain = from_dB(tmp)
        Call Update_window()
	End Sub

    Private Sub txtG_T_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtG_T.Leave
        Dim tmp As Double = Val(txtG_T.Text)
        ' Transmitter antenna gain, handled the same way on Link.transAntenna.
        If Not WithinLimits(lblSatAntGain.Text, tmp, -10000, 10000) Then
            txtG_T.Focus()
            tmp = to_dB(Link.transAntenna.gain)
        End If
        Link.transAntenna.gain = from_dB(tmp)
        Call Update_window()
    End Sub

    Private Sub txtLoss_Att_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLoss_Att.Leave
        Dim tmp As Double = Val(txtLoss_Att.Text)
        With cmbAttLoss
            ' Both modes write the same field, Link.attLossTotal. The dB mode accepts -10000 to 0
            ' and converts; the factor mode accepts 0 to 1 and stores the number unchanged.
            Select Case .Text
                Case "Attenuation Loss (dB)"
                    If Not WithinLimits(.Text, tmp, -10000, 0) Then
                        txtLoss_Att.Focus()
                        tmp = to_dB(Link.attLossTotal)
                    End If
                    Link.attLossTotal = from_dB(tmp)
                Case "Attenuation Loss Factor"
                    If Not WithinLimits(.Text, tmp, 0, 1) Then
                        txtLoss_Att.Focus()
                        tmp = Link.attLossTotal
                    End If
                    Link.attLossTotal = tmp
            End Select
        End With
        Call Update_window()
    End Sub


    Private Sub txtP_T_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtP_T.Leave
        Dim tmp As Double = Val(txtP_T.Text)
        With cmbTransPower
            Select Case .Text
                Case "Transmitter Power"
                    ' Linear power from 0 to 1E+10 is stored as typed. The dB mode below accepts
                    ' -100 to 100000 and stores from_dB of the entry.
                    If Not WithinLimits(.Text, tmp, 0, 1E+10) Then
                        txtP_T.Focus()
                        tmp = Link.transPower
                    End If
                    Link.transPower = tmp
                Case "Transmitter Power (dBW)"
                    If Not WithinLimits(.Text, tmp, -100, 100000) Then
                        txtP_T.Focus()
                        tmp = to_dB(Link.transPower)
                    End If
                    Link.transPower = from_dB(tmp)
            End Select
        End With
        Call Update_window()
    End Sub


    Private Sub txtPhi_3dB_R_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPhi_3dB_R.Leave
        Dim tmp As Double = Val(txtPhi_3dB_R.Text)
        ' Half-power beamwidth is stored as typed, limited to 0 to 180. The depointing-loss
        ' handlers divide by this value.
        If Not WithinLimits(lblStaAngBeamwidth.Text, tmp, 0, 180) Then
            txtPhi_3dB_R.Focus()
            tmp = Link.recvAntenna.ang3dB
        End If
        Link.recvAntenna.ang3dB = tmp
        Call Update_window()
    End Sub

    Private Sub txtPhi_3dB_T_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPhi_3dB_T.Leave
        Dim tmp As Double = Val(txtPhi_3dB_T.Text)
        ' Same limits for the transmitter beamwidth.
        If Not WithinLimits(lblSatAngBeamwidth.Text, tmp, 0, 180) Then
            txtPhi_3dB_T.Focus()
            tmp = Link.transAntenna.ang3dB
        End If
        Link.transAntenna.ang3dB = tmp
        Call Update_window()
    End Sub

    Private Sub txtR_Data_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtR_Data.Leave
        Dim tmp As Double = Val(txtR_Data.Text)
        ' The stored rate is 1000 times the entry. For example, typing 64 stores 64000, and the
        ' fallback divides by 1000 so the old value survives unchanged.
        If Not WithinLimits(lblDataRate.Text, tmp, 0, 1E+10) Then
            txtR_Data.Focus()
            tmp = Link.dataRate / 1000
        End If
        Link.dataRate = tmp * 1000
        Call Update_window()
    End Sub


    Private Sub txtR_Rain_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtR_Rain.Leave
        Dim tmp As Double = Val(txtR_Rain.Text)
        ' Rain rate is limited to 0 to 150 and kept in the form-level rainRate field. Choosing the
        ' Rain weather option overwrites it.
        If Not WithinLimits(lblRainRate.Text, tmp, 0, 150) Then
            txtR_Rain.Focus()
            tmp = rainRate
        End If
        rainRate = tmp
        Call Update_window()
    End Sub
	

    Private Sub txtAddLoss_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAddLoss.Leave
        Dim tmp As Double = Val(txtAddLoss.Text)
        ' Additional, polarization and radome losses all follow this pattern. Each accepts -50 to
        ' 0 dB, stores the from_dB factor, and falls back to the to_dB of the stored factor.
        If Not WithinLimits(lblAddLoss.Text, tmp, -50, 0) Then
            txtAddLoss.Focus()
            tmp = to_dB(Link.addLoss)
        End If
        Link.addLoss = from_dB(tmp)
        Call Update_window()
    End Sub

    Private Sub txtPolarizationLoss_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPolarizationLoss.Leave
        Dim tmp As Double = Val(txtPolarizationLoss.Text)
        If Not WithinLimits(lblPolarizationLoss.Text, tmp, -50, 0) Then
            txtPolarizationLoss.Focus()
            tmp = to_dB(Link.polarization)
        End If
        Link.polarization = from_dB(tmp)
        Call Update_window()
    End Sub

    Private Sub txtRadomeLoss_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRadomeLoss.Leave
        Dim tmp As Double = Val(txtRadomeLoss.Text)
        If Not WithinLimits(lblRadomeLoss.Text, tmp, -50, 0) Then
            txtRadomeLoss.Focus()
            tmp = to_dB(Link.radome)
        End If
        Link.radome = from_dB(tmp)
        Call Update_window()
    End Sub

    Private Sub txtSatDepError_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSatDepError.Leave
        Dim tmp As Double = Val(txtSatDepError.Text)
        With cmbSatDepError
            ' Both modes set only depError. "Depointing Loss" is converted to an angle with the
            ' relation loss = -12 × (error / beamwidth)², so the loss is derived from the error
            ' and never stored itself.
            Select Case .Text
                Case "Depointing Error"
                    If Not WithinLimits(cmbSatDepError.Text, tmp, 0, 180) Then
                        txtSatDepError.Focus()
                        tmp = Link.transAntenna.depError
                    End If
                    Link.transAntenna.depError = tmp
                Case "Depointing Loss"
                    If Not WithinLimits(cmbSatDepError.Text, tmp, -100, 0) Then
                        txtSatDepError.Focus()
                        ' The fallback computes the loss from the current error. For example, an
                        ' error of 1 with a beamwidth of 2 gives -12 × 0.25 = -3.
                        tmp = -12 * (Link.transAntenna.depError / Link.transAntenna.ang3dB) ^ 2
                    End If
                    ' Because the range stops at 0, tmp / -12 is never negative, so Sqrt gets a
                    ' non-negative argument. Tracing the example, -3 / -12 = 0.25, its square root
                    ' is 0.5, and 0.5 × 2 gives an error of 1 again.
                    Link.transAntenna.depError = System.Math.Sqrt(tmp / -12) * Link.transAntenna.ang3dB
            End Select
        End With
        Call Update_window()
    End Sub


    Private Sub txtSpecUtil_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSpecUtil.Leave
        Dim tmp As Double = Val(txtSpecUtil.Text)
        ' Spectral utilization is accepted from 0 to 2 and stored without conversion.
        If Not WithinLimits(lblSpecUtil.Text, tmp, 0, 2) Then
            txtSpecUtil.Focus()
            tmp = Link.specUtil
        End If
        Link.specUtil = tmp
        Call Update_window()
    End Sub


    ''' <summary>
    ''' Receiver-side twin of txtSatDepError_Leave, using the same loss formula on Link.recvAntenna.
    ''' </summary>
    Private Sub txtStaDepError_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtStaDepError.Leave
        Dim tmp As Double = Val(txtStaDepError.Text)
        With cmbStaDepError
            Select Case .Text
                Case "Depointing Error"
                    If Not WithinLimits(cmbStaDepError.Text, tmp, 0, 180) Then
                        txtStaDepError.Focus()
                        tmp = Link.recvAntenna.depError
                    End If
                    Link.recvAntenna.depError = tmp
                Case "Depointing Loss"
                    If Not WithinLimits(cmbStaDepError.Text, tmp, -100, 0) Then
                        txtStaDepError.Focus()
                        tmp = -12 * (Link.recvAntenna.depError / Link.recvAntenna.ang3dB) ^ 2
                    End If
                    Link.recvAntenna.depError = System.Math.Sqrt(tmp / -12) * Link.recvAntenna.ang3dB
            End Select
        End With
        Call Update_window()
    End Sub

    Private Sub txtT_Ant_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtT_Ant.Leave
        Dim tmp As Double = Val(txtT_Ant.Text)
        ' Antenna noise temperature is stored as typed, from 0 to 100000.
        If Not WithinLimits(lblAntNoiseTemp.Text, tmp, 0, 100000) Then
            txtT_Ant.Focus()
            tmp = Link.recvAntTemp
        End If
        Link.recvAntTemp = tmp
        Call Update_window()
    End Sub

    Private Sub txtT_R_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtT_R.Leave
		Dim tmp As Double = Val(txtT_R.Text)   
        With cmbRecTemp
            Select Case .Text
                ' In temperature mode the value is stored directly. In noise-figure mode, the dB
                ' entry from 0 to 100 becomes a temperature through (factor - 1) × 290.
                Case "Receiver Temperature"
					If Not WithinLimits(cmbRecTemp.Text, tmp, 0, 100000) Then
							txtT_R.Focus()
							tmp = Link.recvTemp
                    End If
                    Link.recvTemp = tmp
                Case "Noise Figure (dB)"
					If Not WithinLimits(cmbRecTemp.Text, tmp, 0, 100) Then
							txtT_R.Focus()
							' The fallback inverts the formula below, turning the stored
							' temperature back into a noise figure so the old temperature is
							' written again.
							tmp = to_dB(1 + Link.recvTemp / 290)
					End If
                    ' Assuming from_dB undoes to_dB, a noise figure whose linear factor is 2 gives
                    ' (2 - 1) × 290 = 290, and a factor of 1 gives 0.
                    Link.recvTemp = (from_dB(tmp) - 1) * 290
            End Select
        End With
        Call Update_window()
	End Sub
	
	
	''' <summary>
	''' Setting Checked from code also raises CheckedChanged, so bInitialization blocks changes
	''' while the form sets its controls. Both the button being cleared and the one being set raise
	''' the event, so only the one now checked acts.
	''' </summary>
	Private Sub optNoise_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optNoise_0.CheckedChanged
		
		If bInitialization Then Exit Sub
		If sender.Checked Then
			' optNTemp holds "auto" or "manual" as plain strings, and the other handler writes the
			' alternative.
			optNTemp = "auto"
			Call Update_window()
		End If
		
	End Sub
	
	
	Private Sub optNoise_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optNoise_1.CheckedChanged
		
		If bInitialization Then Exit Sub
		If sender.Checked Then
			optNTemp = "manual"
			Call Update_window()
		End If
		
	End Sub
	
	
	''' <summary>
	''' The satellite antenna attitude is kept as one of three fixed strings, each set by its own
	''' button, and each choice triggers a window update.
	''' </summary>
	Private Sub optSatAntAttitude_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optSatAntAttitude_0.CheckedChanged
		
		If bInitialization Then Exit Sub
		If sender.Checked Then
			Link.transAntenna.Attitude = "FixedRelToSat"
			Call Update_window()
		End If
		
	End Sub
	
	
	Private Sub optSatAntAttitude_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optSatAntAttitude_1.CheckedChanged
		
		If bInitialization Then Exit Sub
		If sender.Checked Then
			Link.transAntenna.Attitude = "ToSSP_readjusted"
			Call Update_window()
		End If
		
	End Sub
	
	
	Private Sub optSatAntAttitude_2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optSatAntAttitude_2.CheckedChanged
		
		If bInitialization Then Exit Sub
		If sender.Checked Then
			Link.transAntenna.Attitude = "ToSta_readjusted"
			Call Update_window()
		End If
		
	End Sub
	
	
	''' <summary>
	''' For the half-wave dipole and quarter-wave whip, the first choice is recorded as "yortho";
	''' other antennas get "ToZenith". Unlike the satellite handlers, the station attitude handlers
	''' make no Update_window call.
	''' </summary>
	Private Sub optStaAntAttitude_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optStaAntAttitude_0.CheckedChanged
		
		If bInitialization Then Exit Sub
		If sender.Checked Then
			If cmbStaAnt.Text = "Dipole 1/2 Wave" Or cmbStaAnt.Text = "Vertical Whip 1/4 Wave" Then
				Link.recvAntenna.Attitude = "yortho"
			Else
				Link.recvAntenna.Attitude = "ToZenith"
			End If
		End If
		
	End Sub
	
	
	Private Sub optStaAntAttitude_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optStaAntAttitude_1.CheckedChanged
		
		If bInitialization Then Exit Sub
		If sender.Checked Then
			' Only the attitude string is recorded here; no update follows.
			Link.recvAntenna.Attitude = "zortho"
		End If
		
	End Sub
	
	
	Private Sub optStaAntAttitude_2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optStaAntAttitude_2.CheckedChanged
		
		If bInitialization Then Exit Sub
		If sender.Checked Then
			' Same as above, with the attitude recorded as "ToSat".
			Link.recvAntenna.Attitude = "ToSat"
		End If
		
	End Sub
	
	
	Private Sub optWeather_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optWeather_0.CheckedChanged
		
		If bInitialization Then Exit Sub
		If sender.Checked Then
			' Clear sky changes only the weather string, so the last rain rate stays in rainRate.
			weather = "Clear Sky"
			Call Update_window()
		End If
		
	End Sub
	
	
	Private Sub optWeather_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optWeather_1.CheckedChanged
		
		If bInitialization Then Exit Sub
		If sender.Checked Then
			weather = "Rain"
			' Choosing Rain always resets the rate to 40, replacing any value entered earlier in
			' txtR_Rain.
			rainRate = 40
			Update_Window()
		End If
		
	End Sub
	
    Private Sub optattenuation_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optattenuation_0.CheckedChanged
		If bInitialization Then Exit Sub
		If sender.Checked Then
			' optatten holds "auto" or "manual", set by this button and its partner below.
			optatten = "auto"
			Call Update_Window()
		End If
	End Sub
	
	Private Sub optattenuation_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optattenuation_1.CheckedChanged
  If bInitialization Then Exit Sub
		If sender.Checked Then
			optatten = "manual"
			Call Update_window()
		End If
		
	End Sub
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Cancel closes the form. This handler does not undo the values that the Leave handlers
        ' have already written into Link or the form fields.
        Me.Close()
    End Sub
End Class
