Imports Satorb2012

Public Class StartTests
    ''' <summary>frmFirst's Load runs through to the main window with a new, empty project.</summary>
    Public Sub SplashOpensMainWindowWithNewProject()
        TestRunner.StartProgram()
        Dim main = Satorb2012.My.MyProject.Forms.frmMain
        TestRunner.Check(main.Visible, "main window shown")
        TestRunner.Check(Not Satorb2012.My.MyProject.Forms.frmFirst.Visible, "splash hidden")
        TestRunner.Check(main.Text = "SatOrb -  Project1", "title: " & main.Text)
        TestRunner.Check(main.lstSat.Items.Count = 0 AndAlso main.lstSta.Items.Count = 0 AndAlso main.lstCons.Items.Count = 0, "lists empty")
    End Sub
End Class
