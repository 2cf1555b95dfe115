Option Strict Off
Option Explicit On
''' <summary>
''' Dialog for a new ground station or for the selected one: basDeclaration.blnIsNewSta, set by
''' frmMain before Show, tells which. Nothing is written to a station before cmdOk_Click.
''' </summary>
Friend Class frmStation
	Inherits System.Windows.Forms.Form
	Dim oSta As CGroundstation
	Dim sText As String ' name as loaded, so keeping it is not reported as a duplicate

	Private Sub frmStation_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		If basDeclaration.blnIsNewSta Then
			oSta = New CGroundstation
			txtName.Text = ""
			txtLongitude.Text = "0"
			txtLatitude.Text = "0"
			txtAltitude.Text = "0"
			txtMinElevation.Text = "0"
			txtMaxElevation.Text = "90"
			txtMaxRange.Text = "40000"
			colorSta.Color = System.Drawing.Color.White
			chkPlot.CheckState = System.Windows.Forms.CheckState.Checked
			Me.Text = "New ground station"
		Else
			oSta = getSta(intSelectedSta)
			txtName.Text = oSta.StaName
			' Altitude is kept in meters, as getPos divides it by 1000 to get kilometers.
			txtLongitude.Text = CStr(oSta.staPos.lon)
			txtLatitude.Text = CStr(oSta.staPos.lat)
			txtAltitude.Text = CStr(oSta.staPos.alt)
			txtMinElevation.Text = CStr(oSta.staMinElevation)
			txtMaxElevation.Text = CStr(oSta.staMaxElevation)
			txtMaxRange.Text = CStr(oSta.staMaxRange)
			colorSta.Color = System.Drawing.ColorTranslator.FromOle(oSta.staColor)
			If oSta.staPlot <> 0 Then
				chkPlot.CheckState = System.Windows.Forms.CheckState.Checked
			Else
				chkPlot.CheckState = System.Windows.Forms.CheckState.Unchecked
			End If
			Me.Text = "Modify " & oSta.StaName & " ground station"
		End If
		previewColorSta.BackColor = colorSta.Color
		sText = txtName.Text
	End Sub

	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		Me.Close()
		System.Windows.Forms.Application.DoEvents()
	End Sub

	Private Sub cmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOk.Click
		Dim i As Short = 0
		Dim staPos As tLonLat
		Dim txtCheck As TextBox

		If (txtName.Text = "") Then
			Err.Number = MsgBox("Please enter the station's name", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error")
			SetFocusEnd(txtName)
			Exit Sub
		End If
		' An empty list is marked by a first element of Nothing. A name may match only when it is
		' unchanged from sText.
		If (STATIONS(0) Is Nothing) = False Then
			While (i <= UBound(STATIONS))
				If ((STATIONS(i).StaName = txtName.Text) And (sText <> txtName.Text)) Then
					Err.Number = MsgBox("This name is already used", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error")
					SetFocusEnd(txtName)
					Exit Sub
				End If
				i = i + 1
			End While
		End If

		For Each txtCheck In New TextBox() {txtLongitude, txtLatitude, txtAltitude, txtMinElevation, txtMaxElevation, txtMaxRange}
			If Not IsNumeric(txtCheck.Text) Then
				Err.Number = MsgBox("Please enter a number", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error")
				SetFocusEnd(txtCheck)
				Exit Sub
			End If
		Next

		staPos.lon = CDbl(txtLongitude.Text)
		staPos.lat = CDbl(txtLatitude.Text)
		staPos.alt = CDbl(txtAltitude.Text)

		' A new station gets its id here; an existing one keeps its id and is updated in place.
		If basDeclaration.blnIsNewSta Then
			oSta.construct(txtName.Text, getNewStaID, staPos, CDbl(txtMinElevation.Text), CDbl(txtMaxElevation.Text), System.Drawing.ColorTranslator.ToOle(colorSta.Color), CDbl(txtMaxRange.Text), CBool(chkPlot.CheckState))
			addStation(oSta)
			With frmMain
				.cmdModify_Sta.Enabled = True
				.cmdRemove_Sta.Enabled = True
				.optView_2.Enabled = True
				' The access analysis also needs a selected satellite.
				If intSelectedSat <> -1 Then .cmdAnalyseAcc.Enabled = True
			End With
		Else
			oSta.construct(txtName.Text, oSta.staid, staPos, CDbl(txtMinElevation.Text), CDbl(txtMaxElevation.Text), System.Drawing.ColorTranslator.ToOle(colorSta.Color), CDbl(txtMaxRange.Text), CBool(chkPlot.CheckState))
		End If

		Me.Close()

		Call SatEvent.SatellitesChanged()
		System.Windows.Forms.Application.DoEvents()
		' The main window's lists and views are rebuilt as its Activated handler does.
		bInitialization = True
		refreshLists()
		frmMain.Update_Frame()
		bInitialization = False
	End Sub

	Private Sub btnColorSta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnColorSta.Click
		' The chosen color is only previewed here. It reaches the station in cmdOk_Click.
		If colorSta.ShowDialog() = Windows.Forms.DialogResult.OK Then
			previewColorSta.BackColor = colorSta.Color
		End If
	End Sub

End Class
