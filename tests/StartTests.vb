Imports Satorb2012

Public Class StartTests
    ''' <summary>frmFirst's Load runs through to the main window with a new, empty project, and its date box shows the date.</summary>
    Public Sub SplashOpensMainWindowWithNewProject()
        TestRunner.StartProgram()
        Dim main = Satorb2012.My.MyProject.Forms.frmMain
        TestRunner.Check(main.Visible, "main window shown")
        TestRunner.Check(Not Satorb2012.My.MyProject.Forms.frmFirst.Visible, "splash hidden")
        TestRunner.Check(main.Text = "SatOrb -  Project1", "title: " & main.Text)
        TestRunner.Check(main.lstSat.Items.Count = 0 AndAlso main.lstSta.Items.Count = 0 AndAlso main.lstCons.Items.Count = 0, "lists empty")
        ' The "Current date" box, set in Verdana, draws its text: dark pixels inside its border.
        Dim bmp As New Bitmap(main.lblDate.Width, main.lblDate.Height)
        main.lblDate.DrawToBitmap(bmp, New Rectangle(0, 0, bmp.Width, bmp.Height))
        Dim dark As Integer
        For x As Integer = 3 To bmp.Width - 4
            For y As Integer = 3 To bmp.Height - 4
                If bmp.GetPixel(x, y).GetBrightness() < 0.5 Then dark += 1
            Next
        Next
        TestRunner.Check(main.lblDate.Text <> "" And dark > 20, "date box drawn blank: " & main.lblDate.Text)
    End Sub
End Class
