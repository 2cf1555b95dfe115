''' <summary>
''' Shows a chart of one or more series against a time axis, fills the X axis with time labels,
''' reports the value and time of a clicked point, and saves a capture of the window as a bitmap.
''' countMaxPoints records in shared fields which series named "SerieN" is longest, and both
''' getLongestSerie and CreateAxesLabels read those fields. CreateAxesLabels stores the start time
''' in the ToolTip of the second custom label, and chrGraph_MouseDown reads it back with dblStep to
''' turn an X value into a time, so labels must be built before clicks can show values. A form
''' resize raises chart_Resize, whose handler refits the chart.
''' </summary>
Public Class frmNewGraph
    Private m_nMinPoints As Integer = 0
    ''' <summary>
    ''' Set by countMaxPoints to the largest point count of any series, or -1 when the chart has no
    ''' series.
    ''' </summary>
    Private m_nMaxPoints As Integer = 0
    ''' <summary>
    ''' Number N of the series named "SerieN" that has the most points, or -1 with no series; on a
    ''' tie the lower N is kept, and if every series is empty the earlier value stays.
    ''' </summary>
    Private m_nNumSerie As Integer = -1
    Private m_blnFirstClik As Boolean = True
    Private m_zoom As Integer = 0
    ' The time between two X values, in days; the callers whose rows are not 10 seconds apart set it.
    Public dblStep As Double = 10 / 86400

    Public Event chart_Resize(ByVal sender)
    ''' <summary>
    ''' GDI pixel copy between two device contexts; the % suffixes make every argument an Integer.
    ''' </summary>
    Declare Function BitBlt% Lib "gdi32" (ByVal hDestDC%, ByVal x%, ByVal y%, ByVal nWidth%, ByVal nHeight%, ByVal hSrcDC%, ByVal xSrc%, ByVal ySrc%, ByVal dwRop%)
    ''' <summary>
    ''' Device context for the whole window, title bar and borders included, so captures are offset
    ''' by the frame.
    ''' </summary>
    Declare Function GetWindowDC% Lib "user32" (ByVal hwnd%)
    Declare Function ReleaseDC% Lib "user32" (ByVal hwnd%, ByVal hdc%)
    Public Const SRCCOPY = &HCC0020

    ''' <summary>
    ''' DoEvents lets pending window messages from the close be processed before returning.
    ''' </summary>
    Public Sub mnuQuit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Me.Close()
        System.Windows.Forms.Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Copies the window's pixels into a new bitmap that the caller owns and must dispose. Drawing
    ''' the window at (-15, -60) crops 15 pixels at the left and 60 at the top; e.g. an 800x600
    ''' window gives a 780x535 bitmap covering window pixels x 15 to 794 and y 60 to 594.
    ''' </summary>
    Public Function CreateBitmap() As Bitmap
        Dim hSrcDC%
        Dim x%
        Dim hwnd%
        Dim Bmp As Bitmap, g As Graphics
        Dim iPtr As IntPtr

        hwnd = Me.Handle.ToInt32
        Bmp = New Bitmap((Me.Width - 20), (Me.Height - 65))
        g = Graphics.FromImage(Bmp)
        hSrcDC% = GetWindowDC(hwnd)
        iPtr = g.GetHdc
        x% = BitBlt(iPtr.ToInt32, -15, -60, Width, Height, hSrcDC%, 0, 0, SRCCOPY)
        ' The GDI+ handle is released before the Graphics is disposed, and the window DC is
        ' released with ReleaseDC because it came from GetWindowDC.
        g.ReleaseHdc(iPtr)
        g.Dispose()
        ReleaseDC(hwnd, hSrcDC)
        CreateBitmap = Bmp

    End Function

    ''' <summary>
    ''' Only a hit on a data point acts, and only after CreateAxesLabels has added labels, since the
    ''' start time lives in their ToolTip.
    ''' </summary>
    Private Sub chrGraph_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chrGraph.MouseDown

        Dim ht As DataVisualization.Charting.HitTestResult = chrGraph.HitTest(e.X, e.Y)
        Dim annConvert As DataVisualization.Charting.CalloutAnnotation
        Dim nPoint As Integer
        Dim strSerie As String
        Dim strY As String
        Dim sngValue As Double

        If (ht.ChartElementType = DataVisualization.Charting.ChartElementType.DataPoint) And (chrGraph.ChartAreas("ChartArea1").AxisX.CustomLabels.Count > 0) Then


            nPoint = ht.PointIndex
            strSerie = ht.Series.Name
            chrGraph.Annotations("annData").AnchorDataPoint = chrGraph.Series(strSerie).Points(nPoint)

            annConvert = chrGraph.Annotations("annData")
            ' The ToolTip of label 1 holds the start time in days, so at least two labels must
            ' exist.
            sngValue = CDbl(chrGraph.ChartAreas("ChartArea1").AxisX.CustomLabels(1).ToolTip)
            ' X values count steps of dblStep from 1. Example: X = 4 with 10-second steps gives
            ' 30/86400 day, i.e. 30 s after the start time.
            sngValue = sngValue + (chrGraph.Series(strSerie).Points(nPoint).XValue - 1) * dblStep
            ' A numeric Y is shown when the point is not empty and either Y is negative or report
            ' type 0 on frmAccessStation is unchecked; otherwise only "Visible" or "Not visible"
            ' is shown.
            If (chrGraph.Series(strSerie).Points(nPoint).YValues(0) < 0 Or Not frmAccessStation.optTypeReport_0.Checked) And Not chrGraph.Series(strSerie).Points(nPoint).IsEmpty Then
                ' Format ".####" keeps up to four decimals and drops the leading zero, so 0.5
                ' shows as ".5".
                strY = chrGraph.Series(strSerie).Points(nPoint).YValues(0).ToString(".####")
                annConvert.Text = "Y : " & strY & "\nX : " & GetDate(sngValue)
                lblValue.Text = "Y : " & strY & vbNewLine & "X : " & GetDate(sngValue)
            Else
                If chrGraph.Series(strSerie).Points(nPoint).IsEmpty Then
                    annConvert.Text = "Not visible at " & GetDate(sngValue)
                    lblValue.Text = "Not visible at " & GetDate(sngValue)
                Else
                    annConvert.Text = "Visible at " & GetDate(sngValue)
                    lblValue.Text = "Visible at " & GetDate(sngValue)
                End If
            End If
            ' annConvert is the same object as annData, so removing and re-adding it keeps its
            ' name and puts it last in the collection.
            chrGraph.Annotations.Remove(chrGraph.Annotations("annData"))
            chrGraph.Annotations.Add(annConvert)
            chrGraph.Annotations("annData").Visible = True
            frmValue.Visible = True
            lblValue.Visible = True

        Else
            ' Any click off a data point hides the panel and the callout.
            If frmValue.Visible Then
                frmValue.Visible = False
                chrGraph.Annotations("annData").Visible = False
            End If

        End If
    End Sub

    ''' <summary>
    ''' Expects series named "Serie1" to "SerieN", where N is the series count; a missing name makes
    ''' the lookup fail.
    ''' </summary>
    Public Sub countMaxPoints(ByRef graph As DataVisualization.Charting.Chart)
        'trova il max numero di punti in una serie
        Dim i As Integer
        Dim dataExists As Boolean
        Dim max As Integer = 0

        dataExists = False
        For i = 1 To graph.Series.Count
            ' Set on every pass, so it is true whenever at least one series exists.
            dataExists = True
            If graph.Series("Serie" & i).Points.Count > max Then
                max = graph.Series("Serie" & i).Points.Count
                m_nNumSerie = i
            End If
        Next

        If Not dataExists Then
            m_nNumSerie = -1
            max = -1
        End If
        m_nMaxPoints = max
    End Sub

    ''' <summary>
    ''' Recounts chrGraph each time and returns the 1-based series number, or -1 with no series.
    ''' </summary>
    Public Function getLongestSerie() As Integer
        countMaxPoints(chrGraph)
        Return m_nNumSerie

    End Function

    Private Sub frmNewGraph_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sImage As String

        ' One background image under the application folder is used for the chart, the legend and
        ' the plot area.
        sImage = My.Application.Info.DirectoryPath + "\Data\Images\background.bmp"
        Me.chrGraph.BackImage = sImage
        Me.chrGraph.Legends("Legend1").BackImage = sImage
        Me.chrGraph.ChartAreas("ChartArea1").BackImage = sImage
        frmValue.BackColor = System.Drawing.Color.FromArgb(CType(207, Byte), CType(247, Byte), CType(254, Byte))
        lblValue.BackColor = System.Drawing.Color.Transparent
        BackColor = System.Drawing.Color.FromArgb(CType(207, Byte), CType(247, Byte), CType(254, Byte))
        btnScreen.BackColor = System.Drawing.Color.FromArgb(CType(244, Byte), CType(244, Byte), CType(240, Byte))

    End Sub
    Private Sub frmNewGraph_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize

        RaiseEvent chart_Resize(sender)

    End Sub

    ''' <summary>
    ''' Keeps the chart 10 pixels from the left and 60 from the top of the form; an 800x600 form
    ''' gives a 780x530 chart.
    ''' </summary>
    Private Sub newChart_Resize(ByVal sender) Handles Me.chart_Resize
        Me.chrGraph.Location = New System.Drawing.Point(10, 60)
        Me.chrGraph.Size = New System.Drawing.Size(Me.Size.Width - 20, Me.Size.Height - 70)

    End Sub

    ''' <summary>
    ''' The capture is taken before the dialog opens, so the dialog is not in the image.
    ''' </summary>
    Private Sub btnScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnScreen.Click
        On Error GoTo errHandler
        Dim bmp As Bitmap = CreateBitmap()

        Me.dlgGraphSave.OverwritePrompt = True
        Me.dlgGraphSave.CheckPathExists = False
        Me.dlgGraphSave.CheckFileExists = False
        Me.dlgGraphSave.Filter = "Bitmap(*.bmp)|*.bmp"
        Me.dlgGraphSave.Title = "Save image as"
        Me.dlgGraphSave.FileName = basProject.sProjectPath & Me.Text & ".bmp"
        Me.dlgGraphSave.InitialDirectory = sProjectPath
        If Me.dlgGraphSave.ShowDialog = Windows.Forms.DialogResult.OK Then
            bmp.Save(Me.dlgGraphSave.FileName)
        End If
        bmp.Dispose()

        Exit Sub
errHandler:
        ' Error 2 is skipped and the next line runs; other errors are shown and the bitmap
        ' disposed.
        If Err.Number = 2 Then Resume Next
        MsgBox(Err.Description)
        If bmp IsNot Nothing Then bmp.Dispose()

    End Sub

    ''' <summary>
    ''' Times are day numbers read by GetDate. Each label's text is the third space-separated part
    ''' of GetDate, and each next label moves the time on by a 24th of the period; e.g. a one-day
    ''' period puts labels one hour apart.
    ''' </summary>
    Public Sub CreateAxesLabels(ByRef dblTimeStart As Double, ByRef dblTimeEnd As Double, ByRef graph As DataVisualization.Charting.Chart)

        Dim dblTimeInterval As Double = graph.ChartAreas("ChartArea1").AxisX.Interval
        Dim sngStart As Double = dblTimeStart
        Dim sngPeriod As Double = dblTimeEnd - dblTimeStart
        Dim i As Integer
        Dim splitDate() As String
        Dim sDate As String
        Dim sCurrent As String
        Dim nIntervals As Integer
        Dim nMajorGridNum As Integer
        Dim nMinorGridNum As Integer
        Dim nChartPoints As Integer
        Dim k As Integer


        ' A zero-length period is treated as one day, so labels still move on by an hour.
        If sngPeriod = 0 Then sngPeriod = 1

        countMaxPoints(graph)

        sDate = GetDate(sngStart)
        splitDate = sDate.Split(" ")
        sCurrent = splitDate(2)

        k = 0
        If m_nNumSerie <> -1 Then
            If graph.Series("Serie" & m_nNumSerie).Points.Count > 0 Then
                ' CInt rounds the longest series' last X divided by the axis interval; last X 100
                ' with interval 10 gives 10, and the loop adds 11 labels from [0,10] to [100,110].
                nIntervals = CInt((graph.Series("Serie" & m_nNumSerie).Points(graph.Series("Serie" & m_nNumSerie).Points.Count - 1).XValue / graph.ChartAreas("ChartArea1").AxisX.Interval))
                For i = 0 To nIntervals
                    graph.ChartAreas("ChartArea1").AxisX.CustomLabels.Add(dblTimeInterval * i, dblTimeInterval * (i + 1), sCurrent)
                    k += 1
                    'if the day changed
                    sngStart = sngStart + (sngPeriod / 24)
                    sDate = GetDate(sngStart)
                    splitDate = sDate.Split(" ")
                    sCurrent = splitDate(2)
                    If sCurrent.Contains("/") Then
                        sCurrent = "00:00:00"
                    End If
                Next i


                ' Saved for chrGraph_MouseDown, which adds (X - 1) * dblStep to it; with only one
                ' label this index is out of range.
                graph.ChartAreas("ChartArea1").AxisX.CustomLabels(1).ToolTip = CStr(dblTimeStart)

            Else
                ' An empty longest series gets a single placeholder label spanning 0 to 0.
                graph.ChartAreas("ChartArea1").AxisX.CustomLabels.Add(CType(0, Double), CType(0, Double), "01/01/2000 00:00:00")

            End If

            ' Computed the same way as nIntervals, so it matches the number of labels less one.
            nChartPoints = CInt((graph.Series("Serie" & m_nNumSerie).Points(graph.Series("Serie" & m_nNumSerie).Points.Count - 1).XValue / graph.ChartAreas("ChartArea1").AxisX.Interval))
            ' One label in every nMajorGridNum keeps its text. It is widened from the end of the
            ' label nMinorGridNum before to the start of the label nMinorGridNum after. Example:
            ' 200 intervals gives 20 and 10, so label 19 spans label 9's end to label 29's start
            ' and labels 0 to 18 are blanked. With 5 or fewer intervals, CInt rounds nMajorGridNum
            ' to 0 and all labels are kept as they are.
            nMajorGridNum = CInt((nChartPoints / 10.0))
            nMinorGridNum = CInt((nMajorGridNum / 2.0))

            If nMajorGridNum > 0 Then
            ' Stopping nMinorGridNum short of the end keeps i + nMinorGridNum in range, and i -
            ' nMinorGridNum never goes below 0 because nMinorGridNum is at most nMajorGridNum - 1
            ' (CInt(0.5) rounds to 0). Labels after the loop's end keep their text.
            For i = 0 To graph.ChartAreas("ChartArea1").AxisX.CustomLabels.Count - 1 - nMinorGridNum
                If (i Mod nMajorGridNum) = (nMajorGridNum - 1) Then
                    graph.ChartAreas("ChartArea1").AxisX.CustomLabels(i).FromPosition = graph.ChartAreas("ChartArea1").AxisX.CustomLabels(i - nMinorGridNum).ToPosition
                    graph.ChartAreas("ChartArea1").AxisX.CustomLabels(i).ToPosition = graph.ChartAreas("ChartArea1").AxisX.CustomLabels(i + nMinorGridNum).FromPosition
                Else : graph.ChartAreas("ChartArea1").AxisX.CustomLabels(i).Text = ""
                End If
            Next i
            End If

        End If
    End Sub

    ''' <summary>
    ''' Returns the smallest first-point X among all series, rounded to an Integer, or -1 when there
    ''' are no series or all are empty. Only each series' first point is checked, and blnFound lets
    ''' the first non-empty series set the starting value.
    ''' </summary>
    Public Function FindFirstAbscissa() As Integer
        Dim minAbsc As Integer = -1
        Dim i As Integer
        Dim blnFound As Boolean = False

        If chrGraph.Series.Count > 0 Then
            If chrGraph.Series(0).Points.Count > 0 Then minAbsc = chrGraph.Series(0).Points(0).XValue : blnFound = True
            For i = 1 To chrGraph.Series.Count - 1
                If chrGraph.Series(i).Points.Count > 0 Then
                    If Not blnFound OrElse chrGraph.Series(i).Points(0).XValue < minAbsc Then minAbsc = chrGraph.Series(i).Points(0).XValue : blnFound = True
                End If
            Next i
        End If
        Return minAbsc
    End Function

    Private Sub lblValue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblValue.Click

    End Sub
End Class
