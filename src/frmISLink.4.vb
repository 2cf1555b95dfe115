' These handlers move link parameters from the form's controls into the shared CISL object and
' keep paired fields in step. The parameters are receive beamwidth, antenna gains, detector
' efficiency, line losses and noise temperatures. Each numeric text box has a KeyDown handler that
' runs the box's Validating handler on Enter. Each Validating handler parses the text, stores it
' in CISL, rewrites any sibling box showing the same quantity in other units, then calls
' updatePeers. The combo handlers for attitude, mount point and satellite check the
' bInitialization and blnFormUpdate flags so that changes made by code do not write back into
' CISL, then call updateAttitude and/or updatePeers. The two configure buttons open frmMount
' modally for the transmitting or receiving antenna.
Option Strict Off
Option Explicit On
Partial Friend Class frmISLink
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Bad input does not keep focus here. Non-numeric text is blanked and ang3dB keeps its
    ''' previous value. updatePeers runs in both branches, so the peer display refreshes even when
    ''' nothing was stored. CSng narrows the parsed text to Single.
    ''' </summary>
    Private Sub txtRAabw_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtRAabw.Validating
        ' Cancel is read and written back unchanged, so this handler never blocks focus from
        ' leaving the box. The same pattern appears in every Validating handler below.
        Dim Cancel As Boolean = eventArgs.Cancel

        If IsNumeric(Me.txtRAabw.Text) Then
            CISL.recvAntenna.ang3dB = CSng(Me.txtRAabw.Text)
        Else
            Me.txtRAabw.Text = ""
        End If

        updatePeers()
        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' Asc followed by Chr gives back the same character, so KeyChar stays as typed. Only a
    ''' character with code zero is marked handled and swallowed. Every KeyPress handler in this
    ''' file has this shape.
    ''' </summary>
    Private Sub txtTAgain_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtTAgain.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub txtTAgain_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtTAgain.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Dividing KeyData by &H10000 moves the Shift, Control and Alt bits down into the low
        ' bits. The Enter test below looks at KeyCode alone, so Enter triggers the commit whatever
        ' modifiers are held.
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.Enter Then
            ' Enter calls the Validating handler directly, so the value is stored and peers
            ' refresh without leaving the box. The CancelEventArgs is created with Cancel True and
            ' is only copied back, so it has no effect. When focus later leaves, the real
            ' Validating event stores the value and calls updatePeers again.
            txtTAgain_Validating(txtTAgain, New System.ComponentModel.CancelEventArgs(True))
        End If
    End Sub

    Private Sub txtTAgain_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtTAgain.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        If IsNumeric(Me.txtTAgain.Text) Then
            ' The typed number passes through from_dB before it is stored, so transAntenna.gain
            ' holds the converted value, not the text as entered.
            CISL.transAntenna.gain = from_dB(CDbl(Me.txtTAgain.Text))
        Else
            Me.txtTAgain.Text = ""
        End If

        updatePeers()
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub txtRAgain_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtRAgain.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub txtRAgain_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtRAgain.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.Enter Then
            txtRAgain_Validating(txtRAgain, New System.ComponentModel.CancelEventArgs(True))
        End If
    End Sub

    Private Sub txtRAgain_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtRAgain.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        If IsNumeric(Me.txtRAgain.Text) Then
            ' Same conversion as the transmit gain, applied to the receiving antenna held in
            ' CISL.recvAntenna.
            CISL.recvAntenna.gain = from_dB(CDbl(Me.txtRAgain.Text))
        Else
            Me.txtRAgain.Text = ""
        End If

        updatePeers()
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub txtRDQeff_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtRDQeff.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub txtRDQeff_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtRDQeff.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.Enter Then
            txtRDQeff_Validating(txtRDQeff, New System.ComponentModel.CancelEventArgs(True))
        End If
    End Sub

    Private Sub txtRDQeff_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtRDQeff.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If IsNumeric(Me.txtRDQeff.Text) Then
            ' The box takes a percentage and the stored value is a fraction: typing 85 stores
            ' 0.85. Values above 100 are not clamped here, unlike the line-loss fields.
            CISL.rOpticQeff = CDbl(Me.txtRDQeff.Text) / 100
        Else
            Me.txtRDQeff.Text = ""
        End If

        updatePeers()
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub txtTLline_dB_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtTLline_dB.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub txtTLline_dB_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtTLline_dB.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.Enter Then
            txtTLline_dB_Validating(txtTLline_dB, New System.ComponentModel.CancelEventArgs(True))
        End If
    End Sub

    Private Sub txtTLline_dB_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtTLline_dB.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If IsNumeric(Me.txtTLline_dB.Text) Then
            ' Line loss can be entered as dB here or as a percentage in txtTLline_perc. Both boxes
            ' write the same CISL.transLineLoss, and each refreshes the other so they agree.
            CISL.transLineLoss = from_dB(CDbl(Me.txtTLline_dB.Text))
            ' The converted factor is capped at 1, and the cap happens before the percentage box
            ' is rewritten. If from_dB returned 1.2, the stored value becomes 1 and the percentage
            ' box shows 100. There is no lower cap.
            If CISL.transLineLoss > 1 Then
                CISL.transLineLoss = 1
            End If
            ' CStr writes the full-precision value without rounding, so the percentage box can
            ' show many decimal places.
            Me.txtTLline_perc.Text = CStr(CISL.transLineLoss * 100)
        Else
            Me.txtTLline_dB.Text = ""
        End If

        updatePeers()
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub txtTLline_perc_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtTLline_perc.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub txtTLline_perc_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtTLline_perc.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.Enter Then
            txtTLline_perc_Validating(txtTLline_perc, New System.ComponentModel.CancelEventArgs(True))
        End If
    End Sub

    Private Sub txtTLline_perc_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtTLline_perc.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If IsNumeric(Me.txtTLline_perc.Text) Then
            ' Percent to fraction: 40 becomes 0.4. An entry of 150 gives 1.5, which the next step
            ' caps to 1; the dB box is then refilled from to_dB of 1.
            CISL.transLineLoss = CDbl(Me.txtTLline_perc.Text) / 100
            If CISL.transLineLoss > 1 Then
                CISL.transLineLoss = 1
            End If
            ' The dB box is refilled from the clamped value, not from the typed percentage, so an
            ' over-range entry is corrected in the dB box but left as typed in this box.
            Me.txtTLline_dB.Text = CStr(to_dB(CDbl(CISL.transLineLoss)))
        Else
            Me.txtTLline_perc.Text = ""
        End If

        updatePeers()
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub txtRLline_dB_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtRLline_dB.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub txtRLline_dB_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtRLline_dB.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.Enter Then
            txtRLline_dB_Validating(txtRLline_dB, New System.ComponentModel.CancelEventArgs(True))
        End If
    End Sub

    Private Sub txtRLline_dB_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtRLline_dB.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If IsNumeric(Me.txtRLline_dB.Text) Then
            ' Receive-side mirror of the transmit dB handler. It writes CISL.recvLineLoss, caps it
            ' at 1 and refreshes txtRLline_perc from the capped value.
            CISL.recvLineLoss = from_dB(CDbl(Me.txtRLline_dB.Text))
            If CISL.recvLineLoss > 1 Then
                CISL.recvLineLoss = 1
            End If
            Me.txtRLline_perc.Text = CStr(CISL.recvLineLoss * 100)
        Else
            Me.txtRLline_dB.Text = ""
        End If

        updatePeers()
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub txtRLline_perc_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtRLline_perc.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub txtRLline_perc_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtRLline_perc.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.Enter Then
            txtRLline_perc_Validating(txtRLline_perc, New System.ComponentModel.CancelEventArgs(True))
        End If
    End Sub

    Private Sub txtRLline_perc_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtRLline_perc.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If IsNumeric(Me.txtRLline_perc.Text) Then
            ' Receive-side mirror of the transmit percentage handler: divide by 100, cap at 1,
            ' then rewrite the dB box from the capped value.
            CISL.recvLineLoss = CDbl(Me.txtRLline_perc.Text) / 100
            If CISL.recvLineLoss > 1 Then
                CISL.recvLineLoss = 1
            End If
            Me.txtRLline_dB.Text = CStr(to_dB(CDbl(CISL.recvLineLoss)))
        Else
            Me.txtRLline_perc.Text = ""
        End If

        updatePeers()
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub txtRLtmpa_K_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtRLtmpa_K.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub txtRLtmpa_K_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtRLtmpa_K.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.Enter Then
            txtRLtmpa_K_Validating(txtRLtmpa_K, New System.ComponentModel.CancelEventArgs(True))
        End If
    End Sub

    Private Sub txtRLtmpa_K_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtRLtmpa_K.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If IsNumeric(Me.txtRLtmpa_K.Text) Then
            ' The antenna temperature can be typed in kelvin here or as a noise figure in
            ' txtRLtmpa_NF. Both write recvAntenna.baseTemperature, and each box is refreshed from
            ' the stored value through to_NoiseFigure or to_Temperature.
            CISL.recvAntenna.baseTemperature = CDbl(Me.txtRLtmpa_K.Text)
            Me.txtRLtmpa_NF.Text = CStr(to_NoiseFigure(CDbl(CISL.recvAntenna.baseTemperature)))
        Else
            Me.txtRLtmpa_K.Text = ""
        End If

        updatePeers()
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub txtRLtmpa_NF_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtRLtmpa_NF.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub txtRLtmpa_NF_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtRLtmpa_NF.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.Enter Then
            txtRLtmpa_NF_Validating(txtRLtmpa_NF, New System.ComponentModel.CancelEventArgs(True))
        End If
    End Sub

    Private Sub txtRLtmpa_NF_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtRLtmpa_NF.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If IsNumeric(Me.txtRLtmpa_NF.Text) Then
            ' The noise figure is converted by to_Temperature before storing, so the kelvin box
            ' below shows the converted result, not anything typed by the user.
            CISL.recvAntenna.baseTemperature = to_Temperature(CDbl(Me.txtRLtmpa_NF.Text))
            Me.txtRLtmpa_K.Text = CStr(CISL.recvAntenna.baseTemperature)
        Else
            Me.txtRLtmpa_NF.Text = ""
        End If

        updatePeers()
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub txtRLtmpr_K_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtRLtmpr_K.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub txtRLtmpr_K_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtRLtmpr_K.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.Enter Then
            txtRLtmpr_K_Validating(txtRLtmpr_K, New System.ComponentModel.CancelEventArgs(True))
        End If
    End Sub

    Private Sub txtRLtmpr_K_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtRLtmpr_K.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If IsNumeric(Me.txtRLtmpr_K.Text) Then
            ' This pair feeds CISL.recvTemp, which is separate from recvAntenna.baseTemperature
            ' used by the txtRLtmpa boxes. Editing one pair does not change the other.
            CISL.recvTemp = CDbl(Me.txtRLtmpr_K.Text)
            Me.txtRLtmpr_NF.Text = CStr(to_NoiseFigure(CDbl(CISL.recvTemp)))
        Else
            Me.txtRLtmpr_K.Text = ""
        End If

        updatePeers()
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub txtRLtmpr_NF_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtRLtmpr_NF.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub txtRLtmpr_NF_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtRLtmpr_NF.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.Enter Then
            txtRLtmpr_NF_Validating(txtRLtmpr_NF, New System.ComponentModel.CancelEventArgs(True))
        End If
    End Sub

    Private Sub txtRLtmpr_NF_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtRLtmpr_NF.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If IsNumeric(Me.txtRLtmpr_NF.Text) Then
            ' Reverse of the kelvin handler: the noise figure becomes a temperature, and the
            ' kelvin box is rewritten from the stored value.
            CISL.recvTemp = to_Temperature(CDbl(Me.txtRLtmpr_NF.Text))
            Me.txtRLtmpr_K.Text = CStr(CISL.recvTemp)
        Else
            Me.txtRLtmpr_NF.Text = ""
        End If

        updatePeers()
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub cmbTattMethod_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbTattMethod.SelectedIndexChanged
        ' Both guards must pass before anything is written. bInitialization covers the span while
        ' a frmMount is being constructed, and blnFormUpdate covers code that is refilling the
        ' controls. Without them, filling the combo would overwrite the antenna attitude.
        If Not bInitialization Then
            If blnFormUpdate Then
                Exit Sub
            End If

            ' The user-mount flag is set before the attitude is assigned, so it is raised even
            ' when the new selection names the attitude already in use.
            blnTAmountedByUser = True

            ' SelectedIndex is used directly as a position in attTMethodNames, so the combo's
            ' items must stay in the same order as that array.
            CISL.transAntenna.Attitude = attTMethodNames(Me.cmbTattMethod.SelectedIndex)

            updateAttitude()
            updatePeers()
        End If
    End Sub

    Private Sub cmbRattMethod_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbRattMethod.SelectedIndexChanged
        If Not bInitialization Then
            If blnFormUpdate Then
                Exit Sub
            End If

            blnRAmountedByUser = True

            ' Receive counterpart of the transmit attitude handler. It reads attRMethodNames and
            ' raises blnRAmountedByUser.
            CISL.recvAntenna.Attitude = attRMethodNames(Me.cmbRattMethod.SelectedIndex)

            updateAttitude()
            updatePeers()
        End If
    End Sub

    Private Sub cmbTattMount_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbTattMount.SelectedIndexChanged
        If Not bInitialization Then
            If blnFormUpdate Then
                Exit Sub

            End If

            ' The flag is raised even when the early exit below fires because the same mount point
            ' was picked again.
            blnTAmountedByUser = True

            ' mpID1 remembers the last mount index applied to the transmit antenna. Reselecting it
            ' skips the mount call and both updates. The index must also be valid in the satellite
            ' model's mountpoints collection.
            If Me.cmbTattMount.SelectedIndex = mpID1 Then
                Exit Sub
            End If

            mpID1 = Me.cmbTattMount.SelectedIndex
            ' The transmitting antenna mounts on a point of CISL.sat's model. The receive handler
            ' uses CISL.Sat2 instead, so each combo must be filled from its own satellite.
            CISL.transAntenna.mount(CISL.sat.getModel.mountpoints(CShort(mpID1)))

            updateAttitude()
            updatePeers()
        End If
    End Sub

    Private Sub cmbRattMount_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbRattMount.SelectedIndexChanged
        If Not bInitialization Then

            If blnFormUpdate Then
                Exit Sub

            End If

            blnRAmountedByUser = True

            ' mpID2 is the receive-side cache that matches mpID1. It is compared before
            ' assignment, so a repeated choice does nothing beyond setting blnRAmountedByUser.
            If Me.cmbRattMount.SelectedIndex = mpID2 Then
                Exit Sub
            End If

            mpID2 = Me.cmbRattMount.SelectedIndex

            CISL.recvAntenna.mount(CISL.Sat2.getModel.mountpoints(CShort(mpID2)))

            updateAttitude()
            updatePeers()
        End If
    End Sub

    Private Sub cmbRcfgAnt_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbRcfgAnt.Click
        ' bInitialization is True only while the New frmMount constructor runs. It is cleared
        ' before init and ShowDialog, so the combo guards in this form are active again while the
        ' dialog is open.
        bInitialization = True
        Dim F As New frmMount
        bInitialization = False
        ' The dialog receives CISL.Sat2 and the receiving antenna. The False argument and the
        ' caption are passed through to frmMount.init.
        F.init(CISL.Sat2, CISL.recvAntenna, False, "Mount Antenna")
        F.ShowDialog()
        ' ShowDialog returns only when the dialog closes. The form is then disposed, and the
        ' user-mount flag is set whatever the dialog's result was.
        F.Dispose()
        Me.blnRAmountedByUser = True
    End Sub

    Private Sub cmbTcfgAnt_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbTcfgAnt.Click
        bInitialization = True
        Dim F As New frmMount
        bInitialization = False
        ' Transmit counterpart: the dialog works on CISL.sat and CISL.transAntenna, and
        ' blnTAmountedByUser is raised once the dialog closes.
        F.init(CISL.sat, CISL.transAntenna, False, "Mount Antenna")

        F.ShowDialog()
        F.Dispose()
        Me.blnTAmountedByUser = True
    End Sub

    ''' <summary>
    ''' Empty handler: clicking this label has no effect.
    ''' </summary>
    Private Sub lblTLlineFactorSmall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblTLlineFactorSmall.Click

    End Sub

    Private Sub lblTattModel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblTattModel.Click

    End Sub

    Private Sub cmbSat_0_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSat_0.SelectedIndexChanged

        ' Only blnFormUpdate is checked here, not bInitialization. A selection change during
        ' construction of frmMount therefore still marks the form modified and redistributes the
        ' satellites.
        If blnFormUpdate Then
            Exit Sub

        End If
        blnIsModified = True

        ' Both satellite combos run the same call with False, so either selection change sends the
        ' same update through distributeSatToCB before the peers refresh.
        distributeSatToCB(False)
        updatePeers()
    End Sub

    Private Sub cmbSat_1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSat_1.SelectedIndexChanged

        If blnFormUpdate Then
            Exit Sub

        End If
        blnIsModified = True
        distributeSatToCB(False)
        updatePeers()
    End Sub

    Private Sub lblLPname_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblLPname.Click

    End Sub

    Private Sub lblLPCspecutil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblLPCspecutil.Click

    End Sub

    ''' <summary>
    ''' Entering the peer frame runs no code.
    ''' </summary>
    Private Sub fraPeer_1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fraPeer_1.Enter
    End Sub

    Private Sub lblTattMount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblTattMount.Click

    End Sub

    ''' <summary>
    ''' Typing alone changes nothing in CISL. The percentage is only taken in
    ''' txtTLline_perc_Validating, when the user presses Enter or focus leaves the box.
    ''' </summary>
    Private Sub txtTLline_perc_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTLline_perc.TextChanged

    End Sub

    ''' <summary>
    ''' This handler contains no code, so editing the radome loss box triggers nothing from this
    ''' file as the text changes.
    ''' </summary>
    Private Sub txtLPradomeLoss_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLPradomeLoss.TextChanged

    End Sub

End Class
