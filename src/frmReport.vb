''' <summary>
''' Shows a report in the txtReport box and lets the user print it, save it as text, or copy it.
''' Printing first writes the box's text to PrintMe.Txt under sProjectPath and opens that file into
''' streamToPrint. PrintDocument1_PrintPage then reads it page by page, with nbPage counting pages,
''' and the file is deleted after the job. mnuPrint_Click must set printFont and streamToPrint
''' before PrintDocument1.Print raises the page event. Saving writes the same text to a file picked
''' in dlgReportSave.
''' </summary>
Friend Class frmReport
	Inherits System.Windows.Forms.Form

    Dim NumLinesOnPageToPrint, Length_ChrsInlineOfText As Short
    Dim FirstPageNum, NextPageNum, LineNum, MarginSize, CheckThisLineNum, NumLines, TotalPageCount As Short
    Dim nbPage As Integer = 1
    Dim printFont As System.Drawing.Font
    Dim streamToPrint As System.IO.StreamReader
	
	'=====================================================================================
	Private Sub frmReport_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		bInitialization = True
		FirstPageNum = 3         'First page number on print report
		txtReport.BackColor = System.Drawing.Color.White
		MarginSize = 2
		Length_ChrsInlineOfText = 110
		NumLinesOnPageToPrint = 80
		bInitialization = False
	End Sub
	
	Private Sub frmReport_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
		If WindowState <> System.Windows.Forms.FormWindowState.Minimized Then
			' Keeps a 7-pixel border on the left, right and bottom below the menu, so an
			' 800-pixel-wide client area gives a 786-pixel-wide box.
			txtReport.SetBounds(7, MainMenu1.Height, ClientRectangle.Width - 14, ClientRectangle.Height - MainMenu1.Height - 7)
		End If
		Me.Refresh()
	End Sub
	
	Public Sub mnuPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrint.Click
        Dim MyPrintDialog As New PrintDialog()
        MyPrintDialog.Document = Me.PrintDocument1
        Dim result As DialogResult = MyPrintDialog.ShowDialog()
        If result = DialogResult.OK Then
            Dim nomFic As String = sProjectPath & "PrintMe.Txt"
            ' File number 1 is fixed here, while the save routine asks FreeFile for one.
            FileOpen(1, nomFic, OpenMode.Output)
            PrintLine(1, txtReport.Text)
            FileClose(1)
            Try
                'stream to read file from
                streamToPrint = New IO.StreamReader(nomFic)
                'encolsed in Try block for error handling
                Try
                    'define font
                    printFont = New System.Drawing.Font("Courier New", 8)
                    'set which function by use to print
                    RemoveHandler PrintDocument1.PrintPage, AddressOf PrintDocument1_PrintPage
                    ' Removing the handler before adding it keeps a single subscription, so
                    ' repeated print jobs do not raise the page handler more than once per page.
                    AddHandler PrintDocument1.PrintPage, AddressOf PrintDocument1_PrintPage
                    ' Page numbering restarts at 1 for every print job.
                    nbPage = 1
                    'print
                    PrintDocument1.Print()
                Finally
                    'release stream
                    streamToPrint.Close()
                End Try
                'for catchling exceptions
            Catch ex As Exception
                'show error
                MessageBox.Show("Une erreur est survenue: - " + ex.Message)
            End Try
            ' Reached whether or not printing raised an exception, because the Catch above handles
            ' it.
            IO.File.Delete(sProjectPath & "PrintMe.Txt")
        End If
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim iPageIndex As Int32 = 0
        Dim yPos As Single = 0
        Dim linesPerPage As Single = 0
        Dim leftMargin As Single = 50
        Dim topMargin As Single = 80

        iPageIndex = 0
        ' Rows per page are the margin height over the font's line height; for example 900 units
        ' over 15 gives 60 rows.
        linesPerPage = ev.MarginBounds.Height / printFont.GetHeight(ev.Graphics)
        ' The page header sits at y 50, above the body, which starts at topMargin 80.
        ev.Graphics.DrawString("Page " & nbPage, printFont, System.Drawing.Brushes.Black, leftMargin, 50, New StringFormat())
        Dim line As String = streamToPrint.ReadLine
        Do While iPageIndex < linesPerPage And Not line Is Nothing
            ' With a 15-unit line height, row 0 is drawn at y 80 and row 2 at y 110.
            yPos = topMargin + (iPageIndex * printFont.GetHeight(ev.Graphics))
            ev.Graphics.DrawString(line, printFont, System.Drawing.Brushes.Black, leftMargin, yPos, New StringFormat())
            iPageIndex += 1
            ' No read happens after the last row fills, so no line is taken from the stream and
            ' left undrawn; the next page starts with a fresh read.
            If iPageIndex < linesPerPage Then line = streamToPrint.ReadLine
        Loop

        ' A line still in hand with more left in the stream means another page is requested
        ' with the next page number.
        If Not line Is Nothing AndAlso streamToPrint.Peek() >= 0 Then                    'Vérifie si pas la dernière ligne, qui étaint déjà imprimée
            ev.HasMorePages = True
            nbPage += 1
        Else
            ev.HasMorePages = False
        End If
    End Sub

    '===========================================================================================================
    Public Sub mnuQuit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuQuit.Click
        Me.Close()
        System.Windows.Forms.Application.DoEvents()
    End Sub

	Public Sub mnuSave_as_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave_as.Click
        'Error initialisation
        On Error GoTo NotFound
        Dim tmpReportSave As New SaveFileDialog
        Dim sFile As String
        Dim hFile As Short

        dlgReportSave.OverwritePrompt = True
        dlgReportSave.CheckPathExists = False
        dlgReportSave.CheckFileExists = False
        dlgReportSave.Filter = "Text file (*.txt), CSV file (*.csv)|*.txt;*.csv"
        dlgReportSave.Title = "Save the report"
        ' The default name is the form's caption plus .txt in the application's folder, while the
        ' dialog opens in sProjectPath.
        dlgReportSave.FileName = My.Application.Info.DirectoryPath & "\" & Me.Text & ".txt"
        dlgReportSave.InitialDirectory = sProjectPath
        If dlgReportSave.ShowDialog = Windows.Forms.DialogResult.OK Then
            sFile = dlgReportSave.FileName

            hFile = FreeFile()
            FileOpen(hFile, sFile, OpenMode.Output)
            PrintLine(hFile, txtReport.Text)
            FileClose(hFile)
            ' Leaves before the NotFound label so a successful save does not run the error code.
            Exit Sub
        End If

' A cancelled dialog also falls through to here with Err.Number 0, so no message box is shown.
NotFound:
        ' Error 2 resumes after the failing statement; any other error is written to debug
        ' output and shown to the user.
        If Err.Number = 2 Then
            Resume Next
        End If
        Debug.Print(Err.Description)
        If Err.Number <> 0 Then MessageBox.Show(Err.Description)
    End Sub

    Private Sub ContextMenuStrip1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContextMenuStrip1.Click
        txtReport.Copy()
    End Sub

    Private Sub txtReport_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtReport.KeyDown
        ' Marks every key press in the report box as handled.
        e.Handled = True
    End Sub

    Private Sub txtReport_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtReport.KeyUp
        Dim bCopy As Integer

        ' Only the key code is tested, so releasing C copies the selection with or without Ctrl
        ' held.
        Select Case e.KeyCode
            Case Keys.C
                bCopy = 1
            Case Else
                bCopy = 0
        End Select
        If bCopy <> 0 Then txtReport.Copy()
    End Sub
End Class
