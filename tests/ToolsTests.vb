Imports Satorb2012
Imports System.Reflection

Public Class ToolsTests
    Private aboutVersion As String
    Private WithEvents aboutCloser As New Timer With {.Interval = 100}

    Private Sub aboutCloser_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles aboutCloser.Tick
        For Each f As frmAPropos In Application.OpenForms.OfType(Of frmAPropos)().Where(Function(x) x.Visible).ToList()
            aboutVersion = f.lblVersionSatorb.Text
            f.btnOK.PerformClick()
        Next
    End Sub

    ''' <summary>The user leaves the field: its Leave handlers run.</summary>
    Private Sub Leave(ByVal c As Control)
        GetType(Control).GetMethod("OnLeave", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Each field converts into the others: CNES day 0 is 1 January 1950 00:00 (JD 2433282.5), the
    ''' modified day counts from 1 January 2000 12:00, and the NORAD epoch is year and day of year.
    ''' </summary>
    Public Sub DateConvertsFromEachField()
        TestRunner.StartProgram()
        Satorb2012.My.MyProject.Forms.frmMain.cmdToolDate.PerformClick()
        Dim frm = Satorb2012.My.MyProject.Forms.frmDateConversion
        ' Date, time, JD, CNES JD, MJD, NORAD epoch
        Dim cases As String()() = {
            New String() {"01-02-2000", "06:00:00", "2451575.7500000", "18293.2500000", "30.7500000", "00032.2500000"},
            New String() {"01-01-2000", "12:00:00", "2451545.0000000", "18262.5000000", "0.0000000", "00001.5000000"},
            New String() {"01-01-1950", "00:00:00", "2433282.5000000", "0.0000000", "-18262.5000000", "50001.0000000"},
            New String() {"10-04-2000", "18:00:00", "2451645.2500000", "18362.7500000", "100.2500000", "00101.7500000"},
            New String() {"01-01-2024", "12:00:00", "2460311.0000000", "27028.5000000", "8766.0000000", "24001.5000000"}}
        Dim fields As Control() = {frm.txtDate, frm.txtTime, frm.txtJD, frm.txtCNESJD, frm.txtMJD, frm.txtNORADEpoch}
        ' From the calendar, then from the Julian day, CNES day, MJD and NORAD epoch in turn.
        Dim from As Integer() = {1, 2, 3, 4, 5}
        For i As Integer = 0 To 4
            For k As Integer = 2 To 5
                fields(k).Text = ""
            Next
            If from(i) = 1 Then fields(0).Text = cases(i)(0)
            fields(from(i)).Text = cases(i)(from(i))
            Leave(fields(from(i)))
            frm.cmdConv.PerformClick()
            For k As Integer = 0 To 5
                TestRunner.Check(fields(k).Text = cases(i)(k), "from " & fields(from(i)).Name & ": " & fields(k).Name & " = " & fields(k).Text & " not " & cases(i)(k))
            Next
        Next
        TestRunner.Check(TestRunner.Messages.Count = 0, "message shown: " & String.Join(" | ", TestRunner.Messages))
        ' A Julian day that is no number is refused with a message.
        frm.txtJD.Text = "x"
        Leave(frm.txtJD)
        frm.cmdConv.PerformClick()
        TestRunner.Check(TestRunner.Messages.Count = 1 And frm.txtCNESJD.Text = cases(4)(3), "messages: " & String.Join(" | ", TestRunner.Messages))
        frm.Close()
    End Sub

    ''' <summary>The NORAD button shows the two-line element layout; About shows the version and closes on OK.</summary>
    Public Sub NoradHelpAndAbout()
        TestRunner.StartProgram()
        Dim main = Satorb2012.My.MyProject.Forms.frmMain
        main.cmdToolTle.PerformClick()
        Dim tle = Satorb2012.My.MyProject.Forms.frmNoradTLE
        TestRunner.Check(tle.Visible And tle.txtNorad.Text.Contains("Line 1: 1 NNNNNC") And tle.txtNorad.Text.Contains("Line 2: 2 NNNNN"), "help: " & tle.txtNorad.Text)
        tle.Close()

        aboutCloser.Start()
        main.bt_about.PerformClick()
        aboutCloser.Stop()
        TestRunner.Check(aboutVersion = sVersionSatorb, "version " & aboutVersion)
        TestRunner.Check(Not Application.OpenForms.OfType(Of frmAPropos)().Any(Function(f) f.Visible), "About still open")
    End Sub
End Class
