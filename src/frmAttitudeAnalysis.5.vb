Partial Friend Class frmAttitudeAnalysis
    Inherits System.Windows.Forms.Form

    Public WithEvents cmdSatPresto As System.Windows.Forms.Button

    Private Sub cmdConstReportPresto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If cmbConst.Text <> "" Then
        Else
            Exit Sub
        End If
        Dim conID As Short = CONSTELLATIONS(cmbConst.SelectedIndex).conID
        Dim sPath As String
        Dim intDialogResult As Integer
        FolderBrowserDialog1.Reset()
        Dim initPath As String = My.Application.Info.DirectoryPath & "\data"
        FolderBrowserDialog1.SelectedPath = initPath
        FolderBrowserDialog1.Description = "Select or create a folder to save reports"
        intDialogResult = FolderBrowserDialog1.ShowDialog
        If intDialogResult = DialogResult.OK Then
            sPath = FolderBrowserDialog1.SelectedPath
        Else
            Exit Sub
        End If

        Dim Sats() As CSatellite = getCon(conID).getSats
        ' Only the first entry is checked, and when it is Nothing no files are written and no
        ' message appears.
        If Not Sats(0) Is Nothing Then
            Dim inc As Short
            Dim intPrestoIndex As Short
            For inc = 0 To UBound(Sats)
                Dim satName As String = Sats(inc).SatName
                Dim index As Short
                For index = 0 To lstSatellites.Items.Count - 1
                    ' If no list item matches, intTargetSat keeps its value from the previous
                    ' satellite.
                    If lstSatellites.Items(index) = satName Then
                        intTargetSat = index
                        Exit For
                    End If
                Next

                ''' Rerun previous solution
                If Not intTargetSat = intSelectedSat Then
                    ' The file name and contents below are read from Report after this call, so
                    ' the call must come first.
                    Call cmdSatPresto_Click(cmdSatPresto, New System.EventArgs())

                    ' Open the file for this report
                    intPrestoIndex = FreeFile()
                    ' OpenMode.Output replaces any earlier file of the same name, so rerunning the
                    ' export overwrites the previous reports in this folder.
                    FileOpen(intPrestoIndex, sPath & "\" & Report.Text & " PrestoPlot.txt", OpenMode.Output)

                    ' Prints copy of current report to file
                    PrintLine(intPrestoIndex, Report.txtReport.Text)
                    FileClose(intPrestoIndex)

                    ' Close Presto Plot
                    Report.Close()

                End If
            Next
            ' This shows even when every satellite was skipped.
            MessageBox.Show("Files created at " & sPath & "\", "Success !", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub
End Class
