' Exports one link budget report file per satellite of a chosen constellation, with one handler
' placing each satellite on the transmit side (Link.sat) and the other on the receive side
' (Link.Sat2). Each handler asks for an output folder, then walks the constellation's satellites.
' For each one it sets the shared Link object, runs btnPrestoplot_LinkBudgetSingle_Click to fill
' the Report form, writes Report.txtReport.Text to a text file and closes Report. The Close button
' is disabled while the loop runs, and Stop_Calcul is checked after each file is written.
Partial Friend Class frmLinkBudget
    Inherits System.Windows.Forms.Form

    Private Structure reportData
        Dim name_Renamed As String
        Dim unit As String
        Dim axis As Boolean
    End Structure

    Private Sub btnPrestoplotConstTrans_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrestoplotConstTrans.Click

        Dim Folder As String
        Dim Constellation As Short
        Dim iFile As Short
        Dim Answ As Integer

        ' An empty combo means no constellation is chosen; otherwise SelectedIndex indexes
        ' CONSTELLATIONS to get the conID.
        If cmbConstTrans.Text = "" Then Exit Sub
        Constellation = CONSTELLATIONS(cmbConstTrans.SelectedIndex).conID

        ' Reset clears settings left from an earlier use of the dialog before it starts in the
        ' application's data subfolder.
        FolderBrowserDialog1.Reset()

        Dim dataFolder As String = My.Application.Info.DirectoryPath & "\data"

        FolderBrowserDialog1.SelectedPath = dataFolder

        FolderBrowserDialog1.Description = "Select or create a folder to save reports"
        Answ = FolderBrowserDialog1.ShowDialog()

        If Answ = Windows.Forms.DialogResult.OK Then
            Folder = FolderBrowserDialog1.SelectedPath
        Else
            Exit Sub
        End If

        btnClose.Enabled = False
        lblNbSats.Text = ""

        'Compute Constellation
        Dim Cons As CConstellation
        Dim Sat() As CSatellite
        Cons = getCon(Constellation)
        Sat = Cons.getSats

        'If null, it has not been propagated
        If Not Sat(0) Is Nothing Then
            ' The loop bound is inclusive, so a five-satellite array runs iSats 0 to 4.
            For iSats As Short = 0 To UBound(Sat)

                ' DoEvents lets the label repaint and lets a stop request set Stop_Calcul between
                ' satellites.
                Application.DoEvents()

                ' The counter is zero-based and the total is UBound, so the first of five
                ' satellites shows "0 / 4".
                lblNbSats.Text = ("Sats analysed: " & Str(iSats)) + " / " + Str(UBound(Sat))

                ' The single-satellite handler reads Link, so the satellite must be assigned
                ' before that call.
                Link.sat = Sat(iSats)

                'Compute link budget
                btnPrestoplot_LinkBudgetSingle_Click(Me.btnPrestoplot_LinkBudgetSingle, New System.EventArgs())

                iFile = FreeFile()
                ' The file name comes from the Report caption set by the single computation, and
                ' Output mode overwrites any existing file of that name.
                FileOpen(iFile, Folder + "\" + Report.Text + " PrestoPlot.txt", OpenMode.Output)

                PrintLine(iFile, Report.txtReport.Text)

                FileClose(iFile)
                Report.Close()

                ' Stopping returns at once, so no success message is shown.
                If Stop_Calcul = True Then
                    Exit Sub
                End If

            Next

            MessageBox.Show("Files created at " + Folder + "\", "Success !", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        btnClose.Enabled = True

    End Sub

    ''' <summary>
    ''' Same flow as the transmit export, but each satellite is placed on the receive side of the
    ''' link.
    ''' </summary>
    Private Sub btnPrestoplotConstRecv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrestoplotConstRecv.Click

        Dim Folder As String
        Dim Constellation As Short
        Dim iFile As Short
        Dim Answ As Integer

        If cmbConstRecv.Text = "" Then Exit Sub
        Constellation = CONSTELLATIONS(cmbConstRecv.SelectedIndex).conID

        FolderBrowserDialog1.Reset()

        Dim dataFolder As String = My.Application.Info.DirectoryPath & "\data"

        FolderBrowserDialog1.SelectedPath = dataFolder

        FolderBrowserDialog1.Description = "Select or create a folder to save reports"
        Answ = FolderBrowserDialog1.ShowDialog()

        If Answ = Windows.Forms.DialogResult.OK Then
            Folder = FolderBrowserDialog1.SelectedPath
        Else
            Exit Sub
        End If

        btnClose.Enabled = False
        lblNbSats.Text = ""

        'Compute Constellation
        Dim Cons As CConstellation
        Dim Sat() As CSatellite
        Cons = getCon(Constellation)
        Sat = Cons.getSats

        'If null, it has not been propagated
        If Not Sat(0) Is Nothing Then
            For iSats As Short = 0 To UBound(Sat)

                Application.DoEvents()

                lblNbSats.Text = ("Sats analysed: " & Str(iSats)) + " / " + Str(UBound(Sat))

                ' Sets the receive-side satellite that the single-satellite handler reads.
                Link.Sat2 = Sat(iSats)

                'Compute link budget
                btnPrestoplot_LinkBudgetSingle_Click(Me.btnPrestoplot_LinkBudgetSingle, New System.EventArgs())

                iFile = FreeFile()
                FileOpen(iFile, Folder + "\" + Report.Text + " PrestoPlot.txt", OpenMode.Output)

                PrintLine(iFile, Report.txtReport.Text)

                FileClose(iFile)
                Report.Close()

                If Stop_Calcul = True Then
                    Exit Sub
                End If

            Next

            MessageBox.Show("Files created at " + Folder + "\", "Success !", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        btnClose.Enabled = True

    End Sub

End Class
