Imports Satorb2012

Public Class NoradUpdateTests
    ''' <summary>frmSatellite's Update fetches the listed catalogues from the element server stand-in, started here.</summary>
    Public Sub UpdateRewritesCataloguesFromElementServer()
        TestRunner.StartProgram()
        Dim serve As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../stubs/norad/serve.py")
        Dim server As Process = Process.Start(New ProcessStartInfo("python3", """" & serve & """ 8642") With {.UseShellExecute = False})
        Try
            ' Waits until the server answers, at most 10 s.
            For tries As Integer = 1 To 100
                Try
                    Using probe As New Net.Sockets.TcpClient("127.0.0.1", 8642)
                    End Using
                    Exit For
                Catch ex As Net.Sockets.SocketException
                    Threading.Thread.Sleep(100)
                End Try
            Next
            Net.WebRequest.DefaultWebProxy = New Net.WebProxy("http://127.0.0.1:8642")
            Satorb2012.My.MyProject.Forms.frmMain.cmdSat_New.PerformClick()
            TestRunner.Pump(300)
            Dim sat As frmSatellite = Application.OpenForms.OfType(Of frmSatellite)().Last()
            sat.optMain_1.Checked = True
            sat.cmbType_Sat.SelectedItem = " Geostationary"
            sat.cmdUpdateNORAD.PerformClick()
            TestRunner.Check(sat.etat_connex.Text = "Data received !", "status: " & sat.etat_connex.Text)
            Dim geo As String = IO.File.ReadAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data/Norad/geo.txt"))
            TestRunner.Check(geo.Contains("1 24208U 96044A   06177.04061740"), "geo.txt rewritten from the server")
            TestRunner.Check(sat.lstSatellites.Items.Cast(Of Object)().Any(Function(i) i.ToString().StartsWith("ITALSAT 2")), "catalogue lists the new set")
            sat.Close()
        Finally
            server.Kill()
        End Try
        ' With the server gone, Update says so once and keeps the catalogues.
        server.WaitForExit()
        Dim path As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data/Norad/geo.txt")
        Dim kept As String = IO.File.ReadAllText(path)
        Satorb2012.My.MyProject.Forms.frmMain.cmdSat_New.PerformClick()
        Dim again As frmSatellite = Application.OpenForms.OfType(Of frmSatellite)().Last()
        again.optMain_1.Checked = True
        again.cmdUpdateNORAD.PerformClick()
        TestRunner.Check(TestRunner.Messages.Count = 1 And again.etat_connex.Text <> "Data received !" And IO.File.ReadAllText(path) = kept, "status " & again.etat_connex.Text & ", messages: " & String.Join(" | ", TestRunner.Messages))
        again.Close()
    End Sub
End Class
