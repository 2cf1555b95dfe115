' Edits one constellation: its name, which satellites belong to it, their shared color and whether
' their footprints are shown. Load fills the form from the selected constellation and the global
' satellite array, Add and Remove move names between the two lists, and OK writes the result back
' to the satellites and the constellation. A shared initialization flag is set during Load so the
' checkbox and name handlers skip their work while controls are being filled. The field holding
' the name as loaded lets OK tell a real name clash from keeping the current name.
Option Strict Off
Option Explicit On
Friend Class frmModifyConstellation
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Name as edited. Load sets it, the text-changed handler keeps it current, and OK assigns it
	''' to the constellation before the rename call.
	''' </summary>
	Dim strConsName As String
    ''' <summary>
    ''' Name as it stood at the end of Load. It is never changed after that.
    ''' </summary>
    Dim texte As String
	
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		Me.Close()
		System.Windows.Forms.Application.DoEvents()
	End Sub
	
    Protected Overridable Sub cmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOk.Click
        Dim strMessage As String
        Dim ReponseOnglet As Short
		Dim satCheck As New CSatellite
		Dim Count As Short
		Dim satIndex As Integer
        Dim ConsRef As CConstellation
		
		Count = 0
		
		If txtConsName.Text = "" Then
			'UPGRADE_WARNING: Couldn't resolve default property of object Err().Number. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
			Err.Number = MsgBox("Please enter the constellation's name", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error")
			SetFocusEnd(txtConsName)
			Exit Sub
		End If
		
        ' An empty first slot is taken to mean there are no constellations, so the duplicate check
        ' is skipped.
        If Not CONSTELLATIONS(0) Is Nothing Then
            While Count <= UBound(CONSTELLATIONS)
                ' A match is rejected only if the typed name differs from the loaded one, so
                ' keeping the current name passes. For example, if the form loaded "A" and the
                ' text is still "A", this constellation's own entry matches but is accepted.
                ' Typing "B" when another constellation is named "B" is refused.
                If (CONSTELLATIONS(Count).ConName = txtConsName.Text) And (texte <> txtConsName.Text) Then
                    'UPGRADE_WARNING: Couldn't resolve default property of object Err().Number. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
                    Err.Number = MsgBox("This name is already used", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error")
                    SetFocusEnd(txtConsName)
                    Exit Sub
                End If
                Count = Count + 1
            End While
        End If
        ConsRef = getCon(intSelectedCons)
        ConsRef.ConName = strConsName
        ConsRef.ChangeConsName(txtConsName.Text)

        ' Each name in the member list is looked up in the global array by name, and the matching
        ' satellite is then recolored and linked to this constellation.
        For Count = 0 To (lstCons.Items.Count - 1) Step 1
            For satIndex = 0 To UBound(SATELLITES) Step 1
                If (SATELLITES(satIndex).SatName = lstCons.Items(Count)) Then
                    satCheck = SATELLITES(satIndex)
                End If
            Next

            ' When color-by-plane is checked, existing per-satellite colors are left alone. Only a
            ' uniform constellation color is written, in OLE form.
            If (chkColorByPlane.CheckState <> System.Windows.Forms.CheckState.Checked) Then
                satCheck.satColor = System.Drawing.ColorTranslator.ToOle(colorCons.Color)
            End If
            ' Footprint is written only for Checked or Unchecked, so an indeterminate box leaves
            ' each satellite's setting unchanged.
            If chkShowFootprint.CheckState = System.Windows.Forms.CheckState.Unchecked Then
                satCheck.satFootprint = chkShowFootprint.CheckState
            End If
            If chkShowFootprint.CheckState = System.Windows.Forms.CheckState.Checked Then
                satCheck.satFootprint = chkShowFootprint.CheckState
            End If

            ' Selon si le satellite fait partie d'une constellation ou non
            ' On verifie d'abord que le satellite ne fait pas partie d'une autre constellation
            If Not satCheck.satCons Is Nothing Then
                ' Moving a satellite out of a different constellation needs confirmation.
                ' Answering No leaves the form open, and satellites handled earlier in this loop
                ' keep their new settings.
                If Not satCheck.satCons.conID = ConsRef.conID Then
                    strMessage = "Warning!" & ControlChars.CrLf & satCheck.SatName & " is already in a constellation (" & satCheck.satCons.ConName & "), " & ControlChars.CrLf & "this will change its constellation. Do you want to continue?"

                    ReponseOnglet = MsgBox(strMessage, MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, "Warning!")
                    If ReponseOnglet = MsgBoxResult.No Then
                        Exit Sub
                    End If
                    ' The satellite is detached from its old constellation before being pointed at
                    ' this one, so both constellations' member lists stay consistent with its
                    ' back-reference.
                    satCheck.satCons.removeSat(satCheck.satid)
                    satCheck.satCons = ConsRef
                    ConsRef.addSat(satCheck)
                End If
            Else
                satCheck.satCons = ConsRef
                ConsRef.addSat(satCheck)
            End If
        Next

        For Count = 0 To (lstSat.Items.Count - 1) Step 1
            For satIndex = 0 To UBound(SATELLITES) Step 1
                If (SATELLITES(satIndex).SatName = lstSat.Items(Count)) Then satCheck = SATELLITES(satIndex)
            Next

            ' Names in the other list are detached only if they currently belong to this
            ' constellation. Satellites of other constellations are untouched.
            If Not satCheck.satCons Is Nothing Then
                If satCheck.satCons.conID = ConsRef.conID Then
                    satCheck.satCons = Nothing
                    ConsRef.removeSat(satCheck.satid)
                End If
            End If
        Next
        Me.Close()
        System.Windows.Forms.Application.DoEvents()
    End Sub

    Private Sub frmModifyConstellation_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim Count As Short
        Dim intIndex As Integer
        Dim blnDifferentColor As Boolean
        Dim constRef As CConstellation

        ' Suppresses the checkbox and text-changed handlers while the controls are set below.
        bInitialization = True
        constRef = getCon(intSelectedCons)

        ' Scans the member colors until one differs from the first. For example, colors 255, 255,
        ' 65280 stop at the third and mark the constellation as colored by plane. A constellation
        ' with no members keeps the flag False, so the box ends unchecked.
        If Not constRef.getSats(0) Is Nothing Then
            intIndex = constRef.getSats(0).satColor
            Count = 0
            blnDifferentColor = False
            Do While (Count <= UBound(constRef.getSats)) And (blnDifferentColor = False)
                If Not constRef.getSats(Count).satColor = intIndex Then blnDifferentColor = True
                Count = Count + 1
            Loop
        End If

        If Not blnDifferentColor Then
            chkColorByPlane.Checked = False
            chkColorByPlane.CheckState = System.Windows.Forms.CheckState.Unchecked
        Else
            chkColorByPlane.Checked = True
            chkColorByPlane.CheckState = System.Windows.Forms.CheckState.Checked
        End If

        ' Preview and dialog start from the first member's color, or white for an empty
        ' constellation.
        If Not constRef.getSats(0) Is Nothing Then
            previewColorCons.BackColor = System.Drawing.ColorTranslator.FromOle(constRef.getSats(0).satColor)
            colorCons.Color = System.Drawing.ColorTranslator.FromOle(constRef.getSats(0).satColor)
        Else
            previewColorCons.BackColor = System.Drawing.Color.White
            colorCons.Color = System.Drawing.Color.White
        End If

        strConsName = getCon(intSelectedCons).ConName
        txtConsName.Text = strConsName

        ' Members of the selected constellation go to the member list. Every other satellite goes
        ' to the other list, pre-selected if the same index is selected in the main form's
        ' satellite list, which relies on that list following the global array's order.
        If Not SATELLITES(0) Is Nothing Then
            For Count = 0 To UBound(SATELLITES) Step 1
                With SATELLITES(Count)
                    If .satCons Is Nothing Then
                        intIndex = lstSat.Items.Add(SATELLITES(Count).SatName)
                        If frmMain.lstSat.GetSelected(Count) Then
                            lstSat.SetSelected(intIndex, True)
                            lstSat.SelectedIndex = intIndex
                        End If
                    ElseIf .satCons.conID = intSelectedCons Then
                        lstCons.Items.Add(SATELLITES(Count).SatName)
                    Else
                        intIndex = lstSat.Items.Add(SATELLITES(Count).SatName)
                        If frmMain.lstSat.GetSelected(Count) Then
                            lstSat.SetSelected(intIndex, True)
                            lstSat.SelectedIndex = intIndex
                        End If

                    End If
                End With
            Next
            Me.Text = "Modify " & strConsName & " constellation"
        End If

        ' The footprint box mirrors the first member only. An empty constellation leaves the box
        ' as designed.
        If Not constRef.getSats(0) Is Nothing Then
            If constRef.getSats(0).satFootprint = System.Windows.Forms.CheckState.Unchecked Then
                chkShowFootprint.CheckState = System.Windows.Forms.CheckState.Unchecked
            Else
                chkShowFootprint.CheckState = System.Windows.Forms.CheckState.Checked
            End If
        End If
        ' Captured after the text is filled so it equals the loaded name.
        texte = txtConsName.Text
        bInitialization = False
    End Sub
	
	Private Sub cmdAdd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAdd.Click
		Dim i As Short = 0
		Dim iLast As Short = lstSat.Items.Count - 1
        ' After a removal the index is not advanced, because the next item shifts into position i
        ' and the upper bound shrinks. For example, with [a, b, c] and a, b selected, a moves and
        ' then b moves, both at index 0, and c stays.
        Do While i <= iLast
            If lstSat.GetSelected(i) Then
                lstCons.Items.Add(lstSat.Items(i))
                lstSat.Items.RemoveAt(i)
                iLast = iLast - 1
            Else
                i = i + 1
            End If
        Loop
	End Sub
	
	Private Sub cmdRemove_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRemove.Click
		Dim i As Short = 0
		Dim iLast As Short = lstCons.Items.Count - 1
        ' Same shifting-index walk as Add, in the opposite direction.
        Do While i <= iLast
            If lstCons.GetSelected(i) Then
                lstSat.Items.Add(lstCons.Items(i))
                lstCons.Items.RemoveAt(i)
                iLast = iLast - 1
            Else
                i = i + 1
            End If
        Loop
	End Sub
	
	Private Sub chkColorByPlane_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkColorByPlane.CheckStateChanged
        ' Turning color-by-plane off resets the color OK will apply to the one shown in the
        ' preview.
        If bInitialization = False Then
            If chkColorByPlane.CheckState = System.Windows.Forms.CheckState.Unchecked Then
                colorCons.Color = previewColorCons.BackColor
            End If
        End If
    End Sub
	
	Private Sub txtConsName_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtConsName.TextChanged
		' Keeps the caption label and the pending name in step with the text box once loading is
		' done.
		If bInitialization = False Then
			lblCons.Text = txtConsName.Text
			strConsName = txtConsName.Text
		End If
	End Sub
	
    Private Sub btnColorCons_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnColorCons.Click

        ' The preview changes only on OK, so cancelling the dialog keeps the previous choice.
        If colorCons.ShowDialog() = Windows.Forms.DialogResult.OK Then
            previewColorCons.BackColor = colorCons.Color
        End If
    End Sub

End Class
