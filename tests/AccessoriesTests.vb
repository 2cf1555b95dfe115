Imports Satorb2012
Imports System.Xml

Public Class AccessoriesTests
    ''' <summary>
    ''' Add mounts the chosen model on the first free mount point, so a second one goes to the next
    ''' point; the project file keeps both with their places, and reopening it gives them back.
    ''' Remove takes out the selected one, and OK reports that the changes are kept.
    ''' </summary>
    Public Sub AddAndRemoveAccessoryThroughForm()
        TestRunner.StartProgram()
        Dim model As CSatelliteModel = CType(basSatellite.Models(1), CSatelliteModel)
        Dim sat As New CSatellite
        sat.construct("AccessorySat", getNewSatID(), Nothing, "Kepler", 0, 0, 0, False)
        Dim orb As New COrbit
        orb.construct(getNewOrbitID(), sat, 7000, 0, 0, 0, 0, 0, dblSimulationStart, "", 0, 0, 0)
        sat.modelName = model.name
        addSatellite(sat)
        addOrbit(orb)

        Dim frm As New frmAccessories
        frm.init(sat)
        frm.Show()
        TestRunner.Check(frm.cmbModels.Items.Contains("Solar Panel") And Not frm.cmbModels.Items.Contains("Mountpoint"), "models offered")
        frm.cmbModels.SelectedItem = "Solar Panel"
        frm.cmdAdd.PerformClick()
        frm.cmdAdd.PerformClick()
        TestRunner.Check(sat.getAccessoryCount = 2 And frm.lstAccessories.Items.Count = 2, "accessories " & sat.getAccessoryCount)
        For i As Short = 1 To 2
            TestRunner.Check(sat.getAccessory(i).antennaType = "Solar Panel" And sat.getAccessory(i).Pos.Equals_Renamed(model(i - 1).Pos), "accessory " & i & " not on mount point " & (i - 1))
        Next

        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "AccessoriesTest.xml")
        saveDatabase(file)
        Dim doc As New XmlDocument
        doc.Load(file)
        Dim saved As XmlNodeList = doc.SelectNodes("/SatOrb/Accessories/accessory[@IDSat='" & sat.satid & "']")
        TestRunner.Check(saved.Count = 2 AndAlso saved(1).Attributes("type").Value = "Solar Panel", "saved accessories " & saved.Count)
        TestRunner.Check(CDbl(saved(1).SelectSingleNode("position").Attributes("y").Value) = model(1).Pos.Y, "saved position")

        frm.lstAccessories.SelectedIndex = 0
        frm.cmdRemove.PerformClick()
        TestRunner.Check(sat.getAccessoryCount = 1 AndAlso sat.getAccessory(1).Pos.Equals_Renamed(model(1).Pos), "removed the wrong one")
        frm.cmdOk.PerformClick()
        TestRunner.Check(Not frm.canceled, "OK reported as cancel")

        Dim projectPath As String = sProjectPath
        loadDatabaseXML(file)
        sProjectPath = projectPath
        Dim reopened As CSatellite = getsat(sat.satid)
        TestRunner.Check(reopened.getAccessoryCount = 2 AndAlso reopened.getAccessory(2).Pos.Equals_Renamed(model(1).Pos) AndAlso reopened.getAccessory(2).dirOriginal.Equals_Renamed(model(1).dir), "reopened accessories")
        removeSatellite(sat.satid)
        IO.File.Delete(file)
        bInitialization = True
        refreshLists()
        bInitialization = False
    End Sub
End Class
