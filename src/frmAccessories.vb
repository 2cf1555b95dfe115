Option Strict Off
Option Explicit On
''' <summary>
''' Edits the accessories of the satellite given to init, which frmSatellite passes as a
''' temporary copy. canceled tells the caller whether to keep the changes.
''' </summary>
Friend Class frmAccessories
	Inherits System.Windows.Forms.Form

	Public canceled As Boolean = True ' closing the window other than by OK counts as cancel
	Dim satellite As CSatellite
	Dim nKey As Short ' suffix for the next accessory key, beyond the keys already used

	Public Sub init(ByRef sat As CSatellite)
		satellite = sat
		' frmSatellite keys the accessories it passes antennaType & "_" & 1 to n.
		nKey = satellite.getAccessoryCount + 1
	End Sub

	Private Sub frmAccessories_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim i As Short
		' Only the models marked selectable in accessory_models.xml are offered.
		If Not basAccessory.Names Is Nothing Then
			For i = 0 To UBound(basAccessory.Names)
				If basAccessory.Names(i).selectable Then
					cmbModels.Items.Add(basAccessory.Names(i).name)
				End If
			Next
		End If
		If cmbModels.Items.Count > 0 Then cmbModels.SelectedIndex = 0
		ShowAccessories()
	End Sub

	''' <summary>
	''' Lists the accessories in collection order, so list index i is accessory i + 1. Each shows
	''' the mount point it sits on, when one matches.
	''' </summary>
	Private Sub ShowAccessories()
		Dim i, j As Short
		Dim ant As CAntenna
		Dim model As CSatelliteModel = satellite.getModel()
		Dim sItem As String
		lstAccessories.Items.Clear()
		For i = 1 To satellite.getAccessoryCount
			ant = satellite.getAccessory(i)
			sItem = ant.antennaType
			For j = 0 To model.numMountpoints - 1
				If model(j).Pos.Equals_Renamed(ant.Pos) And model(j).dir.Equals_Renamed(ant.dirOriginal) Then
					sItem = sItem & " (" & model(j).name & ")"
					Exit For
				End If
			Next j
			lstAccessories.Items.Add(sItem)
		Next i
	End Sub

	Private Sub cmdAdd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAdd.Click
		Dim ant As CAntenna
		If cmbModels.SelectedIndex = -1 Then Exit Sub
		' The accessory is an antenna whose type is the model name, mounted on the first free
		' mount point; cmdMount moves and aims it.
		ant = New CAntenna
		ant.antennaType = cmbModels.Text
		ant.mount(satellite.getModel()(satellite.getFirstFreeMP()))
		satellite.addAccessory(ant, ant.antennaType & "_" & CStr(nKey))
		nKey = nKey + 1
		ShowAccessories()
		lstAccessories.SelectedIndex = lstAccessories.Items.Count - 1
	End Sub

	Private Sub cmdRemove_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRemove.Click
		If lstAccessories.SelectedIndex = -1 Then Exit Sub
		satellite.removeAccessory(CShort(lstAccessories.SelectedIndex + 1))
		ShowAccessories()
	End Sub

	Private Sub cmdMount_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMount.Click
		If lstAccessories.SelectedIndex = -1 Then Exit Sub
		' As in the link forms, bInitialization is raised only while frmMount is constructed. The
		' pole length is not saved with accessories, so the pole is disabled.
		bInitialization = True
		Dim F As New frmMount
		bInitialization = False
		F.init(satellite, satellite.getAccessory(CShort(lstAccessories.SelectedIndex + 1)), True, "Mount Accessory")
		F.ShowDialog()
		F.Dispose()
		ShowAccessories()
	End Sub

	Private Sub cmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOk.Click
		canceled = False
		Me.Close()
	End Sub

	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		canceled = True
		Me.Close()
	End Sub

End Class
