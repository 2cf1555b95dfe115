Option Strict Off
Option Explicit On
''' <summary>
''' frmModifyConstellation working on a constellation that does not exist yet. The new
''' constellation is in CONSTELLATIONS only while the inherited code runs on it: during Load, and
''' from OK on once the name is accepted.
''' </summary>
Friend Class frmNewConstellation
	Inherits frmModifyConstellation
	Dim oCons As CConstellation

	''' <summary>
	''' The inherited Load reads the selected constellation, so the new, empty one is added and
	''' selected while it runs, then taken out again and the previous selection restored.
	''' </summary>
	Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
		Dim intPrevCons As Short = intSelectedCons
		oCons = New CConstellation
		oCons.construct("", getNewConsID)
		addConstellation(oCons)
		MyBase.OnLoad(e)
		removeConstellation(oCons.conID)
		intSelectedCons = intPrevCons
		Me.Text = "New constellation"
	End Sub

	''' <summary>
	''' The inherited OK checks the name, names the constellation and sets its members. It leaves
	''' the name empty when the name is refused, and the constellation is then taken out again.
	''' </summary>
	Protected Overrides Sub cmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		Dim intPrevCons As Short = intSelectedCons
		' An empty name cannot match the typed one, so the duplicate check passes over it.
		oCons.ConName = ""
		addConstellation(oCons)
		MyBase.cmdOk_Click(eventSender, eventArgs)
		If oCons.ConName = "" Then
			removeConstellation(oCons.conID)
			intSelectedCons = intPrevCons
			Exit Sub
		End If

		Call SatEvent.SatellitesChanged()
		' The main window's lists and views are rebuilt as its Activated handler does.
		bInitialization = True
		refreshLists()
		frmMain.Update_Frame()
		bInitialization = False
	End Sub

End Class
