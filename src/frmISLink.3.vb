' Keeps the link object CISL in step with the text boxes and combo boxes on this form. Each box's
' Validating handler parses its text, writes the result into CISL or one of its antennas, and then
' calls updateLinkType or updatePeers. KeyPress handlers pass characters through, and KeyUp or
' KeyDown handlers run the matching Validating handler as soon as Enter is pressed. Coupled values
' are recomputed from one another: dataRate from specUtil and bandwidth, and bitErrorRate and
' minDigSigStrength from each other, clamped to rngBER and rngMDSS. The link-parameter and
' antenna-type handlers return at once while blnFormUpdate is set, and the combo handlers also
' while bInitialization is set.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms

Partial Friend Class frmISLink
	Inherits System.Windows.Forms.Form
	
	
	
	''' <summary>
	''' The character goes through Asc and back through Chr unchanged, so every key reaches the box.
	''' Only a NUL character, code 0, is marked handled and dropped. The same pattern repeats for
	''' every text box below.
	''' </summary>
	Private Sub txtLPCspec_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtLPCspec.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
	End Sub
	''' <summary>
	''' Enter commits the value at once by calling the Validating handler directly, without waiting
	''' for focus to leave the box. The CancelEventArgs passed here belongs to nobody, so its Cancel
	''' value has no effect on focus.
	''' </summary>
	Private Sub txtLPCspec_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtLPCspec.KeyUp
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.Enter Then
			txtLPCspec_Validating(txtLPCspec, New System.ComponentModel.CancelEventArgs(True))
		End If
	End Sub
	
	''' <summary>
	''' Takes a new specUtil and derives dataRate = specUtil * bandwidth. It keeps dataRate a whole
	''' number of at least 1, and pulls specUtil back to match the rounded rate.
	''' </summary>
	Private Sub txtLPCspec_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtLPCspec.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
        ' Returns without touching CISL while blnFormUpdate is set.
        If blnFormUpdate Then Exit Sub
        ' Any runtime error below jumps to Getout. Only overflow, error 6, is recovered there.
        On Error GoTo Getout
        If IsNumeric(txtLPCspec.Text) Then
            ' Compares strings: if the box still shows the current ratio formatted by nice to 2
            ' places, the user changed nothing and CISL is left alone.
            If nice(CISL.dataRate / CISL.bandwidth, 2) = txtLPCspec.Text Then
				'refinement did not alter value
			ElseIf CDbl(txtLPCspec.Text) = CISL.specUtil Then 
				'nothing changed
			Else
				' The Recalc label below sits inside this branch so the overflow handler can
				' resume here after resetting the inputs.
				CISL.specUtil = CDbl(txtLPCspec.Text)
Recalc: 
				CISL.dataRate = CISL.specUtil * CISL.bandwidth
				' Example: specUtil 1.2345 with bandwidth 1000 gives 1234.5. Math.Round rounds
				' halves to even, so dataRate becomes 1234 and specUtil becomes 1.234.
				If CISL.dataRate <> Math.Round(CISL.dataRate) Then
					CISL.dataRate = Math.Round(CISL.dataRate)
					' A rate that rounds to 0 is forced to 1. With bandwidth 1000, an entry of
					' 0.0004 gives 0.4, then 0, then 1, and specUtil ends at 0.001.
					If CISL.dataRate = 0 Then CISL.dataRate = 1
					CISL.specUtil = CISL.dataRate / CISL.bandwidth
				End If
				updateLinkType()
			End If
		Else 
			' Non-numeric input clears the box and leaves CISL unchanged before the display
			' refresh.
			txtLPCspec.Text = ""
			updateLinkType()
		End If
		' Skips the error block on normal exit. The handler writes the unchanged Cancel value back
		' only on the error path.
		Exit Sub
Getout: 
		' On overflow the user is told, specUtil and bandwidth reset to 10 and 1000, and the
		' calculation reruns from Recalc, giving dataRate 10000. Any other error falls through and
		' ends the handler without further changes.
		Select Case Err.Number
			Case 6 'overflow
				System.Windows.Forms.MessageBox.Show("the data rate value got too high! resetting...", "Error...", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
				CISL.specUtil = 10
				CISL.bandwidth = 1000
				Resume Recalc
		End Select
		eventArgs.Cancel = Cancel
	End Sub
	
	Private Sub txtLPCdrate_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtLPCdrate.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
	End Sub
	Private Sub txtLPCdrate_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtLPCdrate.KeyUp
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.Enter Then
			txtLPCdrate_Validating(txtLPCdrate, New System.ComponentModel.CancelEventArgs(True))
		End If
	End Sub
	
	''' <summary>
	''' Takes a new data rate and keeps specUtil fixed where it can. Bandwidth is derived as
	''' dataRate / specUtil and rounded to a whole number of at least 1, after which specUtil is
	''' recomputed from the two.
	''' </summary>
	Private Sub txtLPCdrate_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtLPCdrate.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim Text1 As System.Windows.Forms.TextBox
		
		If (blnFormUpdate) Then Exit Sub
		
		Text1 = txtLPCdrate
		
		' Text of 15 or more characters is rejected like non-numeric input, which keeps CDbl and
		' the rounding within ordinary magnitudes.
		If (IsNumeric(Text1.Text) And Len(Text1.Text) < 15) Then
			' The entry is rounded and written back, so 1234.6 shows as 1235 before anything else
			' runs.
			Text1.Text = CStr(Math.Round(CDbl(Text1.Text)))
			
			' An unchanged rate exits here, before updateLinkType, so no refresh happens.
			If CDbl(Text1.Text) = CISL.dataRate Then Exit Sub
			
			CISL.dataRate = CDbl(Text1.Text)
			CISL.bandwidth = CDbl(Text1.Text) / CISL.specUtil
			
			' Example: dataRate 1000 with specUtil 3 gives bandwidth 333.33. That rounds to 333,
			' and specUtil becomes 1000/333, about 3.003.
			If CISL.bandwidth <> Math.Round(CISL.bandwidth) Then
				CISL.bandwidth = Math.Round(CISL.bandwidth)
				If CISL.bandwidth = 0 Then CISL.bandwidth = 1
				CISL.specUtil = CISL.dataRate / CISL.bandwidth
			End If
		Else
			Text1.Text = ""
		End If
		
		Text1 = Nothing
		
		updateLinkType()
		
		eventArgs.Cancel = Cancel
	End Sub
	
	
	''' <summary>
	''' Runs only for real user changes: it skips during initialisation, during form updates and
	''' when the same index is chosen again. tmpModulationID remembers the last index handled.
	''' </summary>
	Private Sub cmbLPmod_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbLPmod.SelectedIndexChanged
        If bInitialization Then Exit Sub

        If blnFormUpdate Then Exit Sub
        If tmpModulationID = cmbLPmod.SelectedIndex Then Exit Sub
        tmpModulationID = cmbLPmod.SelectedIndex
        ' The modulation is stored as the combo's display text, not its index.
        CISL.modulation = cmbLPmod.Text
        ' Runs the validation at once so the signal-strength figures follow the new modulation
        ' without waiting for focus to leave the combo.
        cmbLPmod_Validating(cmbLPmod, New System.ComponentModel.CancelEventArgs(False))
    End Sub
	
	''' <summary>
	''' Recomputes minDigSigStrength through calcMDSS for the current link. If rangeCheck reports it
	''' outside rngMDSS, it is clamped and calcBER is rerun so the bit error rate matches the
	''' clamped value.
	''' </summary>
	Private Sub cmbLPmod_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cmbLPmod.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim X As CLink
		Dim TmpStr As String
		
		If (blnFormUpdate) Then Exit Sub
		
		X = CISL
		X.calcMDSS()
		TmpStr = ""
		' Throughout this file a non-empty string from rangeCheck is treated as out of range, and
		' the value is then clamped with rangeClamp.
		If rangeCheck(TmpStr, X.minDigSigStrength, rngMDSS) <> "" Then
			X.minDigSigStrength = rangeClamp(CISL.minDigSigStrength, rngMDSS)
			CISL.calcBER()
		End If
		
		X = Nothing
		
		updateLinkType()
		
		eventArgs.Cancel = Cancel
	End Sub
	
	Private Sub txtLPDMmdssr_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtLPDMmdssr.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
	End Sub
	Private Sub txtLPDMmdssr_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtLPDMmdssr.KeyUp
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.Enter Then
			txtLPDMmdssr_Validating(txtLPDMmdssr, New System.ComponentModel.CancelEventArgs(True))
		End If
	End Sub
	
	''' <summary>
	''' Takes a minimum digital signal strength, clamps it to rngMDSS, and derives the bit error
	''' rate from it with calcBER. If that rate falls outside rngBER, the rate is clamped instead
	''' and strength is derived back from it, so both values end in range and consistent.
	''' </summary>
	Private Sub txtLPDMmdssr_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtLPDMmdssr.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim Text1 As System.Windows.Forms.TextBox
		
		If (blnFormUpdate) Then Exit Sub
		
		Text1 = txtLPDMmdssr
		
		' A box still showing the stored value to 6 places counts as no edit and returns before
		' any recalculation.
		If nice(CISL.minDigSigStrength, 6) = Text1.Text Then Exit Sub
		
		If (IsNumeric(Text1.Text)) Then
			TmpStr = rangeCheck("Min. Dig. Signal Strength", CDbl(Text1.Text), rngMDSS)
			
			If TmpStr <> "" Then
				' The clamped value is written back to the box so the user sees what was actually
				' stored.
				CISL.minDigSigStrength = rangeClamp(CDbl(Text1.Text), rngMDSS)
				Text1.Text = CStr(CISL.minDigSigStrength)
			Else
				CISL.minDigSigStrength = CDbl(Text1.Text)
			End If
			
			CISL.calcBER()
			
			' The reverse step, from BER back to strength, only runs when the derived BER is out
			' of range, so an in-range result keeps the user's strength exactly.
			If rangeCheck("", CISL.bitErrorRate, rngBER) <> "" Then
				CISL.bitErrorRate = rangeClamp(CISL.bitErrorRate, rngBER)
				CISL.calcMDSS()
			End If
		Else
			Text1.Text = ""
		End If
		
		updateLinkType()
		
		Text1 = Nothing
		
		eventArgs.Cancel = Cancel
	End Sub
	Private Sub txtLPDMber_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtLPDMber.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
	End Sub
	Private Sub txtLPDMber_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtLPDMber.KeyUp
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.Enter Then
			txtLPDMber_Validating(txtLPDMber, New System.ComponentModel.CancelEventArgs(True))
		End If
	End Sub
	
	''' <summary>
	''' Mirror of the strength handler with the roles swapped: BER is entered and clamped to rngBER,
	''' calcMDSS derives the strength, and an out-of-range strength is clamped and fed back through
	''' calcBER.
	''' </summary>
	Private Sub txtLPDMber_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtLPDMber.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim Text1 As System.Windows.Forms.TextBox
		
		If (blnFormUpdate) Then Exit Sub
		
		Text1 = txtLPDMber
		
		' Skips work when the text equals the current BER formatted by nice to 6 places.
		If nice(CISL.bitErrorRate, 6) = Text1.Text Then Exit Sub
		
		If (IsNumeric(Text1.Text)) Then
			TmpStr = rangeCheck("Bit Error Rate", CDbl(Text1.Text), rngBER)
			
			If TmpStr <> "" Then
				CISL.bitErrorRate = rangeClamp(CDbl(Text1.Text), rngBER)
				Text1.Text = CStr(CISL.bitErrorRate)
			Else
				CISL.bitErrorRate = CDbl(Text1.Text)
			End If
			
			CISL.calcMDSS()
			
			If rangeCheck("", CISL.minDigSigStrength, rngMDSS) <> "" Then
				CISL.minDigSigStrength = rangeClamp(CISL.minDigSigStrength, rngMDSS)
				CISL.calcBER()
			End If
		Else
			Text1.Text = ""
		End If
		
		updateLinkType()
		
		Text1 = Nothing
		
		eventArgs.Cancel = Cancel
	End Sub
	
	Private Sub txtLPpolarizationLoss_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtLPpolarizationLoss.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
	End Sub
	Private Sub txtLPpolarizationLoss_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtLPpolarizationLoss.KeyUp
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.Enter Then
			txtLPpolarizationLoss_Validating(txtLPpolarizationLoss, New System.ComponentModel.CancelEventArgs(True))
		End If
	End Sub
	
	''' <summary>
	''' The loss is entered in dB but stored in linear form: from_dB converts on entry and to_dB on
	''' display. The radome and additional-loss handlers below follow the same steps.
	''' </summary>
	Private Sub txtLPpolarizationLoss_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtLPpolarizationLoss.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim Text1 As System.Windows.Forms.TextBox
		
		If (blnFormUpdate) Then Exit Sub
		
		Text1 = txtLPpolarizationLoss
		
		' Comparing in dB text to 6 places avoids rewriting the stored value when the user only
		' tabbed through.
		If nice(to_dB(CISL.polarization), 6) = Text1.Text Then Exit Sub
		
		If (IsNumeric(Text1.Text)) Then
			CISL.polarization = from_dB(CDbl(Text1.Text))
		Else
			' Unlike the link-rate boxes, bad text is replaced with the previous value in dB
			' rather than cleared.
			Text1.Text = nice(to_dB(CISL.polarization), 6)
		End If
		
		Text1 = Nothing
		
		updateLinkType()
		
		eventArgs.Cancel = Cancel
	End Sub
	
	Private Sub txtLPradomeLoss_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtLPradomeLoss.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
	End Sub
	Private Sub txtLPradomeLoss_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtLPradomeLoss.KeyUp
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.Enter Then
			txtLPradomeLoss_Validating(txtLPradomeLoss, New System.ComponentModel.CancelEventArgs(True))
		End If
	End Sub
	
	''' <summary>
	''' Same dB-to-linear handling as polarisation loss, applied to CISL.radome.
	''' </summary>
	Private Sub txtLPradomeLoss_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtLPradomeLoss.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim Text1 As System.Windows.Forms.TextBox
		
		If (blnFormUpdate) Then Exit Sub
		
		Text1 = txtLPradomeLoss
		
		If nice(to_dB(CISL.radome), 6) = Text1.Text Then Exit Sub
		
		If (IsNumeric(Text1.Text)) Then
			CISL.radome = from_dB(CDbl(Text1.Text))
		Else
			Text1.Text = nice(to_dB(CISL.radome), 6)
		End If
		
		Text1 = Nothing
		
		updateLinkType()
		
		eventArgs.Cancel = Cancel
	End Sub
	
	Private Sub txtLPaddLoss_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtLPaddLoss.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
	End Sub
	Private Sub txtLPaddLoss_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtLPaddLoss.KeyUp
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.Enter Then
			txtLPaddLoss_Validating(txtLPaddLoss, New System.ComponentModel.CancelEventArgs(True))
		End If
	End Sub
	
	''' <summary>
	''' Same dB-to-linear handling as polarisation loss, applied to CISL.addLoss.
	''' </summary>
	Private Sub txtLPaddLoss_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtLPaddLoss.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim Text1 As System.Windows.Forms.TextBox
		
		If (blnFormUpdate) Then Exit Sub
		
		Text1 = txtLPaddLoss
		
		If nice(to_dB(CISL.addLoss), 6) = Text1.Text Then Exit Sub
		
		If (IsNumeric(Text1.Text)) Then
			CISL.addLoss = from_dB(CDbl(Text1.Text))
		Else
			Text1.Text = nice(to_dB(CISL.addLoss), 6)
		End If
		
		Text1 = Nothing
		
		updateLinkType()
		
		eventArgs.Cancel = Cancel
	End Sub
	
	
	Private Sub txtTpower_W_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtTpower_W.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
	End Sub
	''' <summary>
	''' The transmit-power and antenna boxes react to Enter on KeyDown, where the link-parameter
	''' boxes use KeyUp.
	''' </summary>
	Private Sub txtTpower_W_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtTpower_W.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.Enter Then
			txtTpower_W_Validating(txtTpower_W, New System.ComponentModel.CancelEventArgs(True))
		End If
	End Sub
	
	''' <summary>
	''' Stores the number from this box directly in transPower, while the dB box below stores it
	''' through from_dB. Both boxes write the same field, and updatePeers runs after either one.
	''' </summary>
	Private Sub txtTpower_W_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtTpower_W.Validating
		' These power and antenna handlers have no blnFormUpdate check, so they write CISL
		' whenever validation runs.
		Dim Cancel As Boolean = eventArgs.Cancel
		If (IsNumeric(txtTpower_W.Text)) Then
			CISL.transPower = CDbl(txtTpower_W.Text)
		Else
			' Bad text clears the box, but transPower keeps its previous value and updatePeers
			' still runs.
			txtTpower_W.Text = ""
		End If
		updatePeers()
		eventArgs.Cancel = Cancel
	End Sub
	
	
	Private Sub txtTpower_dB_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtTpower_dB.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
	End Sub
	Private Sub txtTpower_dB_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtTpower_dB.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.Enter Then
			txtTpower_dB_Validating(txtTpower_dB, New System.ComponentModel.CancelEventArgs(True))
		End If
	End Sub
	
	''' <summary>
	''' A dB entry is converted with from_dB before storage, so transPower always holds the same
	''' unit whichever box was edited.
	''' </summary>
	Private Sub txtTpower_dB_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtTpower_dB.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		If (IsNumeric(txtTpower_dB.Text)) Then
			CISL.transPower = from_dB(CDbl(txtTpower_dB.Text))
		Else
			txtTpower_dB.Text = ""
		End If
		updatePeers()
		eventArgs.Cancel = Cancel
	End Sub
	
	
	''' <summary>
	''' When ISLtype is "0", the chosen index becomes the transmit antenna type and loads that
	''' type's defaults. Indexes 0 and 1 set dish diameter and efficiency, index 2 adds a helix
	''' length, and indexes 3 to 6 set beamwidth and a gain given in dB and stored linear through
	''' from_dB.
	''' </summary>
	Private Sub cmbTAtype_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbTAtype.SelectedIndexChanged
        If bInitialization Then Exit Sub

        If blnFormUpdate Then Exit Sub
        Dim X As CAntenna = CISL.transAntenna
        ' Option Strict Off lets ISLtype be compared with the string "0" here and with the number
        ' 1 below. Any other ISLtype changes nothing but still runs updatePeers.
        If CISL.ISLtype = "0" Then
            X.antTypeID = cmbTAtype.SelectedIndex
            Select Case X.antTypeID
                Case 0
                    X.diameter = 1.2
                    X.efficiency = 0.55
                Case 1
                    X.diameter = 0.4
                    X.efficiency = 0.52
                Case 2
                    X.diameter = 0.05
                    X.efficiency = 0.2
                    X.helixLen = 1.8
                Case 3
                    ' Example: index 3 stores ang3dB 80 and a gain of from_dB(2), not the number
                    ' 2.
                    X.ang3dB = 80
                    X.gain = from_dB(2)
                Case 4
                    X.ang3dB = 45.0#
                    X.gain = from_dB(4)
                Case 5
                    X.ang3dB = 80
                    X.gain = from_dB(6)
                Case 6
                    X.ang3dB = 50
                    X.gain = from_dB(10.0#)
            End Select
        ElseIf CISL.ISLtype = 1 Then
            ' In the ISLtype 1 branch the selected index is not copied into antTypeID; the picture
            ' is hidden, and only an antenna already of type 0 gets the 0.1 m, 0.34 efficiency
            ' defaults.
            picTA.Visible = False
            If X.antTypeID = 0 Then
                X.diameter = 0.1
                X.efficiency = 0.34
            End If
        End If
        updatePeers()
        X = Nothing

    End Sub
	
	''' <summary>
	''' Receive-side counterpart of the transmit type handler. The same indexes load the same
	''' beamwidth and gain defaults, with the dish defaults noted above.
	''' </summary>
	Private Sub cmbRAtype_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbRAtype.SelectedIndexChanged
        If bInitialization Then Exit Sub

        If blnFormUpdate Then Exit Sub
        Dim X As CAntenna = CISL.recvAntenna
        If CISL.ISLtype = "0" Then
            X.antTypeID = cmbRAtype.SelectedIndex
            ' The receive list holds the same types as the transmit list, so Yagi is index 6 here
            ' too. The dish defaults differ: 1.0 and 0.1 here against 1.2 and 0.4 for transmit.
            Select Case X.antTypeID
                Case 0
                    X.diameter = 1.0#
                    X.efficiency = 0.55
                Case 1
                    X.diameter = 0.1
                    X.efficiency = 0.52
                Case 2
                    X.diameter = 0.05
                    X.efficiency = 0.2
                    X.helixLen = 1.8
                Case 3
                    X.ang3dB = 80
                    X.gain = from_dB(2)
                Case 4
                    X.ang3dB = 45.0#
                    X.gain = from_dB(4)
                Case 5
                    X.ang3dB = 80
                    X.gain = from_dB(6)
                Case 6
                    X.ang3dB = 50
                    X.gain = from_dB(10.0#)
            End Select
        ElseIf CISL.ISLtype = 1 Then
            ' For ISLtype 1 a type 0 receive antenna gets 0.125 m and 0.5 efficiency, unlike the
            ' transmit side's 0.1 and 0.34.
            picRA.Visible = False
            If X.antTypeID = 0 Then
                X.diameter = 0.125
                X.efficiency = 0.5
            End If

        End If
        updatePeers()
        X = Nothing
    End Sub
	
	Private Sub txtTAeff_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtTAeff.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
	End Sub
	Private Sub txtTAeff_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtTAeff.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.Enter Then
			txtTAeff_Validating(txtTAeff, New System.ComponentModel.CancelEventArgs(True))
		End If
	End Sub
	
	''' <summary>
	''' Efficiency is typed as a percentage and stored as a fraction, so an entry of 55 becomes
	''' 0.55.
	''' </summary>
	Private Sub txtTAeff_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtTAeff.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		If (IsNumeric(txtTAeff.Text)) Then
			CISL.transAntenna.efficiency = CDbl(txtTAeff.Text) / 100
		Else
			txtTAeff.Text = ""
		End If
		updatePeers()
		eventArgs.Cancel = Cancel
	End Sub
	
	Private Sub txtRAeff_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtRAeff.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
	End Sub
	Private Sub txtRAeff_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtRAeff.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.Enter Then
			txtRAeff_Validating(txtRAeff, New System.ComponentModel.CancelEventArgs(True))
		End If
	End Sub
	
	Private Sub txtRAeff_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtRAeff.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		If (IsNumeric(txtRAeff.Text)) Then
			' Same percentage-to-fraction step as the transmit box, applied to the receive
			' antenna.
			CISL.recvAntenna.efficiency = CDbl(txtRAeff.Text) / 100
		Else
			txtRAeff.Text = ""
		End If
		updatePeers()
		eventArgs.Cancel = Cancel
	End Sub
	
	
	Private Sub txtTAdia_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtTAdia.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
	End Sub
	Private Sub txtTAdia_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtTAdia.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.Enter Then
			txtTAdia_Validating(txtTAdia, New System.ComponentModel.CancelEventArgs(True))
		End If
	End Sub
	
	''' <summary>
	''' Diameter is stored exactly as typed, with no range check or rounding, and updatePeers runs
	''' after every attempt, including cleared input.
	''' </summary>
	Private Sub txtTAdia_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtTAdia.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		If (IsNumeric(txtTAdia.Text)) Then
			CISL.transAntenna.diameter = CDbl(txtTAdia.Text)
		Else
			txtTAdia.Text = ""
		End If
		updatePeers()
		eventArgs.Cancel = Cancel
	End Sub
	
	Private Sub txtRAdia_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtRAdia.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
	End Sub
	Private Sub txtRAdia_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtRAdia.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.Enter Then
			txtRAdia_Validating(txtRAdia, New System.ComponentModel.CancelEventArgs(True))
		End If
	End Sub
	
	Private Sub txtRAdia_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtRAdia.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		If (IsNumeric(txtRAdia.Text)) Then
			CISL.recvAntenna.diameter = CDbl(txtRAdia.Text)
		Else
			txtRAdia.Text = ""
		End If
		updatePeers()
		eventArgs.Cancel = Cancel
	End Sub
	
	Private Sub txtTAabw_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtTAabw.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
	End Sub
	Private Sub txtTAabw_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtTAabw.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.Enter Then
			txtTAabw_Validating(txtTAabw, New System.ComponentModel.CancelEventArgs(True))
		End If
	End Sub
	
	''' <summary>
	''' Beamwidth goes through CSng, so it keeps only single precision before being stored in
	''' ang3dB.
	''' </summary>
	Private Sub txtTAabw_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtTAabw.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		If (IsNumeric(txtTAabw.Text)) Then
			CISL.transAntenna.ang3dB = CSng(txtTAabw.Text)
		Else
			txtTAabw.Text = ""
		End If
		updatePeers()
		eventArgs.Cancel = Cancel
	End Sub
	
	Private Sub txtRAabw_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtRAabw.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
	End Sub
	''' <summary>
	''' Enter on the receive beamwidth box runs its Validating handler directly, as the other
	''' antenna boxes do.
	''' </summary>
	Private Sub txtRAabw_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtRAabw.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.Enter Then
			txtRAabw_Validating(txtRAabw, New System.ComponentModel.CancelEventArgs(True))
		End If
	End Sub
End Class
