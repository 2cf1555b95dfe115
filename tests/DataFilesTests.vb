Imports Satorb2012
Imports System.Reflection

Public Class DataFilesTests
    ''' <summary>
    ''' The model files give the satellite model with its mount points, a mesh for every antenna
    ''' type the RF forms offer and for the parts the renderer draws, and a selectable accessory.
    ''' </summary>
    Public Sub ModelFilesLoadThroughFrmFirst()
        TestRunner.StartProgram()
        Satorb2012.My.MyProject.Forms.frmFirst.LoadModelData()
        TestRunner.Check(TestRunner.Messages.Count = 0, "messages: " & String.Join(" | ", TestRunner.Messages))

        Dim model As CSatelliteModel = CType(basSatellite.Models(1), CSatelliteModel)
        TestRunner.Check(model.name = "Box" And model.numMountpoints = 6 And model(0).name = "Top", "satellite model " & model.name)
        TestRunner.Check(model(0).dir.Y = 1 And model.mesh.getBoundingSphere() > 0, "mount point or mesh")

        ' The antenna types of the RF forms' lists.
        For Each antType As String In {"Circular Parabolic", "Horn", "Helix", "Dipole 1/2 Wave", "Vertical Whip 1/4 Wave", "Patch", "Manual", "Yagi"}
            TestRunner.Check(Meshes.Contains(antType) And LowMeshes.Contains(antType), "no mesh for " & antType)
        Next
        TestRunner.Check(CType(Meshes("Extension1"), CMesh).getMaxXOffset() = 1 And Meshes.Contains("Mountpoint"), "renderer parts")
        TestRunner.Check(Names.Any(Function(a) a.selectable) And Names.Any(Function(a) a.name = "Mountpoint" And Not a.selectable), "accessories")
    End Sub

    ''' <summary>readStars fills all 4650 slots, brightest first, magnitudes in hundredths.</summary>
    Public Sub StarFileReadThroughReadStars()
        TestRunner.StartProgram()
        Dim main = Satorb2012.My.MyProject.Forms.frmMain
        main.readStars(Satorb2012.My.Application.Info.DirectoryPath & "\data\Stars\star.dat")
        Dim stars = CType(GetType(frmMain).GetField("stars", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(main), CStar())

        TestRunner.Check(stars.All(Function(s) s IsNot Nothing), "empty star slots")
        ' Sirius: RA 6h45m09s, Dec -16°42'58", magnitude -1.46.
        TestRunner.Check(stars(0).Mg = -146 And Math.Abs(stars(0).Ad * 180 / Math.PI - 101.2875) < 0.001 And Math.Abs(stars(0).Dec * 180 / Math.PI + 16.7161) < 0.001, "first star")
        TestRunner.Check(stars.Max(Function(s) s.Mg) = 593 And stars.Count(Function(s) s.Mg <= 300) > 100, "magnitudes")
    End Sub

    ''' <summary>The RF tables give ITU-R P.838 rain attenuation and a clear sky temperature.</summary>
    Public Sub RFTablesReadThroughTheirReaders()
        ' 10 GHz, 10 mm/h: k 0.01217, alpha 1.257 give 0.2199 dB/km, kept as a negative gain.
        TestRunner.Check(Math.Abs(get_specAtt(10000000000.0, 10) + 0.2199) < 0.0005, "rain " & get_specAtt(10000000000.0, 10))
        Dim t As Double = get_TempSky(11000000000.0, 90)
        TestRunner.Check(t > 5 And t < 8, "sky temperature " & t)
        ' At 10 deg from the equator, under rain up to 5360 m, the rain path is the horizontal
        ' extent cut by the reduction factor r: d_e = L_s·r / cos(10 deg).
        Dim link As New CLink, sta As New CGroundstation, el As Double = 10
        link.Sta = sta : link.frequency = 10000000000.0 : link.rainGamma = get_specAtt(link.frequency, 10)
        Dim rad As Double = el * Math.PI / 180, g As Double = -link.rainGamma
        Dim ls As Double = 5360 / Math.Tan(rad)
        Dim r As Double = 1 / (1 + 0.78 * Math.Sqrt(ls * g * 1000000.0 / link.frequency) - 0.38 * (1 - Math.Exp(-0.002 * ls)))
        Dim de As Double = ls * r / Math.Cos(rad)
        Dim y As Double = 1 + Math.Sqrt(Math.Sin(rad)) * (31 * (1 - Math.Exp(-el / 37)) * Math.Sqrt(de * g * 1.0E+15 / link.frequency ^ 2) - 0.45)
        TestRunner.Check(r < 1 And Math.Abs(to_dB(get_l_Rain(link, el)) + g * de / y / 1000) < 0.00001, "rain loss " & to_dB(get_l_Rain(link, el)) & " dB")
    End Sub
End Class
