' Draws link-budget curves and builds a link summary report for the radio link chosen on this
' form. cmdGraph_Click sets the shared Link, Station, strStaName and strPropagator, builds the
' chart series in a new frmNewGraph, and then calls Update_Graph, which fills those series and
' shows the window. Update_Graph samples inter-satellite links at a fixed step across the whole
' period. For uplinks and downlinks it samples only inside station visibility windows, reloading
' the orbit at each satellite maneuver. cmdReport_Click writes a report header and hands off to
' Update_Report. cmdStop_Click sets Stop_Calcul, which the sampling loops read after each
' Application.DoEvents call.
Option Strict Off
Option Explicit On
Partial Friend Class frmLinkBudget
    Inherits System.Windows.Forms.Form

    'Names of the link and the dependent satellites

    'Start and end of the report period

    'Max/min elevation and ranges that can be used
    'to draw in graph view for visibility model

    'Boolean to stop calculation

    ' Cette subroutine trace la courbe de puissance reçue par le lien radio-electrique
    '
    '
    Private Sub cmdGraph_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdGraph.Click

        ' The variable i first counts the checked reports for inter-satellite links, then serves
        ' as the 1-based series index when the series are created.
        Dim i, k As Short
        Dim numberRows As Double
        Dim strSatName As String
        Dim radioType As String
        Dim border As Short
        Dim ch As System.Drawing.Graphics

        'Initialize new graph object
        '----------------------------
        NewGraph = New frmNewGraph

        'Initialize boolean to stop calculation
        '----------------------------------------
        Stop_Calcul = False

        'Set commandbutton for stoping calculation to enable state
        '----------------------------------------------------------
        cmdStop.Enabled = True

        'Set progressbar to visible
        '----------------------------
        ProgressBar1.Visible = True

        'Initialize link variable to the selected radio link
        '-----------------------------------------------------
        Link = LINKS(cmbLink.SelectedIndex)

        With Link

            'Read input parameters
            '-----------------------
            k = .sat.satid
            strSatName = .sat.SatName
            strPropagator = .sat.satPropagator
            radioType = ("Link Budget Graph")

            'Determine the number of rows to calculate for the selected time period
            '------------------------------------------------------------------------
            If ((dblReportEnd - dblReportStart) * 86400) / CDbl(txtGRes.Text) + 1 > Short.MaxValue Then
                txtGRes.Text = CStr((dblReportEnd - dblReportStart) * 86400 / Short.MaxValue)
            End If

            ' numberRows stays a Double and is not rounded. A 3600 s period at a 60 s resolution
            ' gives 61 rows.
            numberRows = (dblReportEnd - dblReportStart) * 86400 / CDbl(txtGRes.Text) + 1

            'Determine the name of the satellite and ground station of this link
            '---------------------------------------------------------------------
            If .linkType = ("ISL") Then
                border = .Sat2.satid
                strStaName = .Sat2.SatName
            Else
                border = .Sta.staid
                strStaName = .Sta.StaName
                Station.lon = .Sta.staPos.lon
                Station.lat = .Sta.staPos.lat
                Station.alt = .Sta.staPos.alt
            End If

        End With

        'Add report time information to chart
        '---------------------------------------
        With NewGraph.chrGraph

            ' The note title shows the report period as formatted by GetDate.
            .Titles.Item("Note").Text = "Simulation from " & GetDate(dblReportStart) & "   to   " & GetDate(dblReportEnd)

            'Initialize graph for ISL
            '--------------------------
            If Link.linkType = "ISL" Then

                'Check which reports to create and initialize x,y graph axes
                '-------------------------------------------------------------
                i = 0
                ' selReport is cleared and then filled in fixed checkbox order, so series numbers
                ' follow that order. If only Link Margin and Doppler are checked, selReport(0) =
                ' optReport(1), selReport(1) = optReport(4), and noSelReports = 2.
                Array.Clear(Me.selReport, 0, Me.selReport.Length)
                If chkDigSigStrength.CheckState = CheckState.Checked Then
                    Me.selReport(i) = optReport(0)
                    i = i + 1
                End If
                If chkLinkMargin.CheckState = CheckState.Checked Then
                    Me.selReport(i) = optReport(1)
                    i = i + 1
                End If
                If chkSignalToNoiseDensity.CheckState = CheckState.Checked Then
                    Me.selReport(i) = optReport(2)
                    i = i + 1
                End If
                If chkAtmosphericLoss.CheckState = CheckState.Checked Then
                    Me.selReport(i) = optReport(3)
                    i = i + 1
                End If
                If chkDoppler.CheckState = CheckState.Checked Then
                    Me.selReport(i) = optReport(4)
                    i = i + 1
                End If
                If chkEarthWarmthLoss.CheckState = CheckState.Checked Then
                    Me.selReport(i) = optReport(5)
                    i = i + 1
                End If
                If chkDepointingError.CheckState = CheckState.Checked Then
                    Me.selReport(i) = optReport(6)
                    i = i + 1
                End If
                If chkISLleadAhead.CheckState = CheckState.Checked Then
                    Me.selReport(i) = optReport(7)
                    i = i + 1
                End If

                Me.noSelReports = i

                ' For inter-satellite links both Y axes are left on Auto, so the chart shows
                ' whichever axis the series actually use.
                .ChartAreas("ChartArea1").AxisY.Enabled = DataVisualization.Charting.AxisEnabled.Auto
                .ChartAreas("ChartArea1").AxisY2.Enabled = DataVisualization.Charting.AxisEnabled.Auto

                'Create series for each selected report
                '----------------------------------------
                For i = 1 To Me.noSelReports
                    ' Series are named Serie1 to SerieN. Update_Graph looks them up by the same
                    ' name using its loop index j, so the two numberings must match.
                    .Series.Add("Serie" & CStr(i))
                    .Series("Serie" & CStr(i)).LegendText = "(" & CStr(i) & ") " & selReport(i - 1).name_Renamed & " [" & selReport(i - 1).unit & "]"
                    .Series("Serie" & CStr(i)).YAxisType = selReport(i - 1).axis
                    .Series("Serie" & CStr(i)).BorderWidth = 2
                    .Series("Serie" & CStr(i)).MarkerSize = 2
                    .Series("Serie" & CStr(i)).MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
                    .Series("Serie" & CStr(i)).ChartType = DataVisualization.Charting.SeriesChartType.Line
                    ' The report's axis field picks the Y axis: True puts the series on the
                    ' secondary axis, otherwise on the primary. Each axis title grows with the
                    ' series number and unit, for example "1 [dB]  3 [dBHz]  ".
                    If selReport(i - 1).axis Then
                        .ChartAreas("ChartArea1").AxisY2.Title = .ChartAreas("ChartArea1").AxisY2.Title & CStr(i) & " [" & selReport(i - 1).unit & "]  "
                        .Series("Serie" & CStr(i)).YAxisType = DataVisualization.Charting.AxisType.Secondary
                    Else
                        .ChartAreas("ChartArea1").AxisY.Title = .ChartAreas("ChartArea1").AxisY.Title & CStr(i) & " [" & selReport(i - 1).unit & "]  "
                        .Series("Serie" & CStr(i)).YAxisType = DataVisualization.Charting.AxisType.Primary
                    End If
                Next i

                With NewGraph
                    .Text = "Link Report for " & strLinkName & " (" & Link.sat.SatName & " to " & Link.Sat2.SatName & ")"
                    ' A temporary Graphics object clears the new window's background to its
                    ' BackColor and is disposed at once.
                    ch = NewGraph.CreateGraphics
                    ch.Clear(NewGraph.BackColor)
                    ch.Dispose()
                End With

            Else

                'Initialize graph for Uplink and Downlink
                '-----------------------------------------
                For i = 1 To 4
                    .Series.Add("Serie" & CStr(i))
                    .Series("Serie" & CStr(i)).BorderWidth = 2
                    .Series("Serie" & CStr(i)).MarkerSize = 2
                    .Series("Serie" & CStr(i)).MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
                    .Series("Serie" & CStr(i)).ChartType = DataVisualization.Charting.SeriesChartType.Line
                Next i

                .ChartAreas("ChartArea1").AxisX2.Enabled = DataVisualization.Charting.AxisEnabled.False
                .ChartAreas("ChartArea1").AxisX.Minimum = 0

                If chkDigSigStrength.CheckState = CheckState.Checked Then .Series("Serie1").LegendText = "Link Budget (dB)"
                If chkDigSigStrength.CheckState = CheckState.Unchecked Then .Series("Serie1").LegendText = ""
                If chkLinkMargin.CheckState = CheckState.Checked Then .Series("Serie2").LegendText = "Link Margin (dB)"
                If chkLinkMargin.CheckState = CheckState.Unchecked Then .Series("Serie2").LegendText = ""

                If chkSignalToNoiseDensity.CheckState = CheckState.Checked Then .Series("Serie3").LegendText = "Signal To Noise Density (dBHz)"
                If chkSignalToNoiseDensity.CheckState = CheckState.Unchecked Then .Series("Serie3").LegendText = ""

                ' Doppler values are in kHz, so they go on a separate secondary axis from the dB
                ' curves.
                If chkDoppler.CheckState = CheckState.Checked Then
                    .ChartAreas("ChartArea1").AxisY2.Enabled = DataVisualization.Charting.AxisEnabled.True
                    .Series("Serie4").LegendText = "Doppler Shift (KHz)"
                    .Series("Serie4").YAxisType = DataVisualization.Charting.AxisType.Secondary
                End If
                If chkDoppler.CheckState = CheckState.Unchecked Then .Series("Serie4").LegendText = ""

                If chkDoppler.CheckState = CheckState.Checked Then .ChartAreas("ChartArea1").AxisY2.Title = "[kHz]"
                .ChartAreas("ChartArea1").AxisY.Title = "[dB,dBHz]"
                .ChartAreas("ChartArea1").AxisY.Enabled = DataVisualization.Charting.AxisEnabled.True

                '' Uplink between a station and a satellite
                ''
                If Link.linkType = "Uplink" Then

                    NewGraph.Text = strStaName & " to " & strSatName & " - " & radioType
                    .Titles("Title1").Text = strStaName & " station to " & strSatName & " satellite - " & radioType

                    '' link between a satellite and a tracking station
                    ''
                ElseIf Link.linkType = "Downlink" Then
                    NewGraph.Text = strSatName & " to " & strStaName & " - " & radioType
                    .Titles("Title1").Text = strSatName & " to " & strStaName & " - " & radioType
                End If


            End If

            ' The X axis is in row-index units, not time. An interval of numberRows/24 gives about
            ' 24 divisions; for 61 rows that is about 2.54. dblStep converts one row into days, so
            ' the graph window can relate rows to time.
            .ChartAreas("ChartArea1").AxisX.Interval = numberRows / 24
            NewGraph.dblStep = CDbl(txtGRes.Text) / 86400
            ' A time step under 10 in txtTimeStep hides the X major grid and tick marks. This box
            ' is separate from the resolution box txtGRes.
            If CDbl(txtTimeStep.Text) < 10 Then
                .ChartAreas("ChartArea1").AxisX.MajorGrid.Enabled = False
                .ChartAreas("ChartArea1").AxisX.MajorTickMark.Enabled = False
            End If

        End With

        'Call of the subroutine to perform calculation
        '-------------------------------------------------------------
        Call Update_Graph(numberRows)

        'Update display
        '-------------
        ProgressBar1.Visible = False


    End Sub

    ' Calcul des valeurs du lien radio-electrique et remplissage des courbes
    '
    '
    Private Sub Update_Graph(ByRef numberRows As Double)

        ' For inter-satellite links, Update_Graph samples at numberRows evenly spaced times and
        ' exits early. For uplinks and downlinks, it alternates finding the end of a visibility
        ' window, sampling inside it, and finding the next start, until a search reaches
        ' dblReportEnd or the user stops.
        Dim azel, azelRate As tAzEl
        Dim noManeuver, wasVisible, isVisible As Boolean
        Dim nextManTime As Double
        Dim orbit As tOrbit
        Dim endVis, timeStep, curTime, startVis, dopplerShift As Double
        Dim lastOrbit As tOrbit
        Dim satId, percent, j As Short
        Dim n As Double
        Dim pos As New CVector
        Dim vel As New CVector

        'Initialize time variables
        '---------------------------
        curTime = dblReportStart
        satId = Link.sat.satid
        ' The step is in days. With 61 rows over 3600 s it is about 59 s, and sample n = 61 lands
        ' on dblReportEnd; the X value plotted is n itself.
        timeStep = (dblReportEnd - dblReportStart) / numberRows

        With Link

            'Calculation for ISL
            '---------------------
            If .linkType = "ISL" Then

                For n = 1 To numberRows
                    curTime = dblReportStart + timeStep * n
                    Call Update_Date(curTime)
                    ' A point is added only when ISLvisLossCombo reports the link visible and
                    ' calcBudget leaves budget_dB above -100. Other samples leave no point at that
                    ' n.
                    isVisible = Link.ISLvisLossCombo(curTime, False)
                    If isVisible Then
                        Link.calcBudget(curTime, azel)
                        dopplerShift = Link.ISLdopplerShift(curTime)
                        For j = 1 To noSelReports
                            If Link.budget_dB > -100 Then
                                ' Reports are matched by their name strings, so these cases must
                                ' equal the name_Renamed values in optReport; a name with no match
                                ' adds nothing. Doppler is divided by 1000 for the kHz axis, and
                                ' the lead-ahead angle is multiplied by 1e9.
                                Select Case selReport(j - 1).name_Renamed
                                    Case "Link Budget"
                                        NewGraph.chrGraph.Series("Serie" & CStr(j)).Points.AddXY(n, Link.budget_dB)
                                    Case "Link Margin"
                                        NewGraph.chrGraph.Series("Serie" & CStr(j)).Points.AddXY(n, Link.margin_dB)
                                    Case "Signal/Noise Density"
                                        NewGraph.chrGraph.Series("Serie" & CStr(j)).Points.AddXY(n, to_dB(Link.SNR))
                                    Case "Doppler Shift"
                                        NewGraph.chrGraph.Series("Serie" & CStr(j)).Points.AddXY(n, dopplerShift / 1000)
                                    Case "Atmospheric Loss"
                                        NewGraph.chrGraph.Series("Serie" & CStr(j)).Points.AddXY(n, Link.atmoLoss)
                                    Case "R System Temp."
                                        NewGraph.chrGraph.Series("Serie" & CStr(j)).Points.AddXY(n, Link.recvSysTemp)
                                    Case "Depointment Error"
                                        NewGraph.chrGraph.Series("Serie" & CStr(j)).Points.AddXY(n, Link.transAntenna.depError)
                                    Case "Lead-Ahead Angle"
                                        NewGraph.chrGraph.Series("Serie" & CStr(j)).Points.AddXY(n, Link.ISLopticLeadAhead(curTime) * 1000000000.0)
                                End Select
                            End If
                        Next j
                        wasVisible = isVisible
                    Else
                        If wasVisible <> isVisible Then wasVisible = isVisible
                    End If

                    'Update progress display
                    '-------------------------
                    percent = progress(curTime - dblReportStart, dblReportEnd - dblReportStart)
                    If percent Mod 5 = 0 Then
                        Text = "Calculating Link Values... " & CStr(percent) & "% done"
                        ProgressBar1.Value = percent
                        Application.DoEvents()
                    End If
                    If Stop_Calcul Then Exit For
                Next n

                ' Exit Sub keeps the uplink/downlink path below from running for inter-satellite
                ' links.
                Call NewGraph.CreateAxesLabels(dblReportStart, dblReportEnd, NewGraph.chrGraph)
                NewGraph.Show()
                Exit Sub

            End If

        End With

        'Calculation for Uplink and Downlink
        '-------------------------------------
        startVis = dblReportStart
        ' A station counts as visible only when elevation is strictly between the minimum and
        ' maximum and the range is below the station range multiplied by 100. These same limits
        ' are passed to every visibility search.
        endVis = dblReportStart
        minElevation = Link.Sta.staMinElevation
        maxElevation = Link.Sta.staMaxElevation
        maxRange = Link.Sta.staMaxRange * 100

        ' The state at the report start comes from the last orbit before that time. It is
        ' propagated to the start, converted to position and velocity, and passed to Razel to get
        ' azimuth, elevation and range.
        Call Next_Maneuver_Time(satId, curTime, nextManTime, noManeuver)
        lastOrbit = Last_Orbit(satId, curTime)
        orbit = lastOrbit
        Call Update_Orbit(strPropagator, curTime, lastOrbit, orbit)
        Call Kepler_to_PosVel(orbit, pos, vel)
        Call Razel(Station, pos, vel, curTime, isVisible, azel, azelRate)
        If isVisible Then
            If Not (azel.elevation > minElevation And azel.elevation < maxElevation And azel.range < maxRange) Then isVisible = False
        End If

        'Determine the start of the first visibility
        '---------------------------------------------
        If isVisible Then
            startVis = dblReportStart
        Else
            startVis = Next_visibility(orbit, strPropagator, Station, minElevation, maxElevation, maxRange, dblReportEnd)
            If startVis = -1 Then startVis = dblReportEnd
            Do While startVis > nextManTime And Not noManeuver
                lastOrbit = Last_Orbit(satId, nextManTime)
                orbit = lastOrbit
                startVis = Next_visibility(orbit, strPropagator, Station, minElevation, maxElevation, maxRange, dblReportEnd)
                If startVis = -1 Then startVis = dblReportEnd
                Call Next_Maneuver_Time(satId, nextManTime, nextManTime, noManeuver)
            Loop
            Call Update_Orbit(strPropagator, startVis, lastOrbit, orbit)
        End If

        ' Each pass handles one visibility window. The loop ends when an end or start search
        ' reaches exactly dblReportEnd, which the mapping of -1 to dblReportEnd guarantees.
        Do While endVis <> dblReportEnd And startVis <> dblReportEnd

            'Determine the end of the visibility
            '-------------------------------------
            endVis = End_visibility(orbit, strPropagator, Station, minElevation, maxElevation, maxRange, dblReportEnd)
            If endVis = -1 Then endVis = dblReportEnd
            Do While endVis > nextManTime And Not noManeuver
                orbit = Last_Orbit(satId, nextManTime)
                endVis = End_visibility(orbit, strPropagator, Station, minElevation, maxElevation, maxRange, dblReportEnd)
                If endVis = -1 Then endVis = dblReportEnd
                Call Next_Maneuver_Time(satId, nextManTime, nextManTime, noManeuver)
            Loop

            'Calculate the link values during the visibility
            '-------------------------------------------------
            curTime = startVis
            lastOrbit = Last_Orbit(satId, curTime)
            Do While curTime < endVis
                Call Next_Maneuver_Time(satId, curTime, nextManTime, noManeuver)
                Call Update_Orbit(strPropagator, curTime, lastOrbit, orbit)
                Call Kepler_to_PosVel(orbit, pos, vel)
                Call Razel(Station, pos, vel, curTime, isVisible, azel, azelRate)
                Link.calcBudget(curTime, azel)
                ' The Doppler result is scaled by the link frequency. It is divided by 1000 when
                ' plotted, matching the kHz axis.
                dopplerShift = Doppler(curTime, Station, azel, vel, pos) * Link.frequency
                ' Time is mapped onto the row scale so that dblReportStart gives 1 and
                ' dblReportEnd gives numberRows. With 61 rows over 3600 s, a time 1800 s in gives
                ' n = 0.5 × 60 + 1 = 31.
                n = (curTime - dblReportStart) / (dblReportEnd - dblReportStart) * (numberRows - 1) + 1
                If chkDigSigStrength.CheckState = CheckState.Checked Then NewGraph.chrGraph.Series("Serie1").Points.AddXY(n, Link.budget_dB)
                If chkLinkMargin.CheckState = CheckState.Checked Then NewGraph.chrGraph.Series("Serie2").Points.AddXY(n, Link.margin_dB)
                If chkSignalToNoiseDensity.CheckState = CheckState.Checked Then
                    NewGraph.chrGraph.Series("Serie3").Points.AddXY(n, to_dB(Link.SNR))
                End If
                If chkDoppler.CheckState = CheckState.Checked Then NewGraph.chrGraph.Series("Serie4").Points.AddXY(n, dopplerShift / 1000)
                curTime = curTime + 0.00011574074074074075
                ' After crossing a maneuver time, lastOrbit is reloaded so later steps propagate
                ' from the post-maneuver orbit, and the next maneuver time is fetched.
                If curTime > nextManTime And Not noManeuver Then
                    lastOrbit = Last_Orbit(satId, curTime)
                    Call Next_Maneuver_Time(satId, nextManTime, nextManTime, noManeuver)
                End If
            Loop

            'Determine the start of the next visibility
            '--------------------------------------------
            Call Update_Orbit(strPropagator, endVis, lastOrbit, orbit)
            startVis = Next_visibility(orbit, strPropagator, Station, minElevation, maxElevation, maxRange, dblReportEnd)
            If startVis = -1 Then startVis = dblReportEnd
            Do While startVis > nextManTime And Not noManeuver
                lastOrbit = Last_Orbit(satId, nextManTime)
                orbit = lastOrbit
                startVis = Next_visibility(orbit, strPropagator, Station, minElevation, maxElevation, maxRange, dblReportEnd)
                If startVis = -1 Then startVis = dblReportEnd
                Call Next_Maneuver_Time(satId, nextManTime, nextManTime, noManeuver)
            Loop
            Call Update_Orbit(strPropagator, startVis, lastOrbit, orbit)

            'Update progress display
            '-------------------------
            percent = progress(startVis - dblReportStart, dblReportEnd - dblReportStart)
            If percent Mod 5 = 0 Then
                Text = "Link Budget Tool: Creating report... " & CStr(percent) & "%done"
                ProgressBar1.Value = percent
                Application.DoEvents()
            End If
            If Stop_Calcul Then Exit Do
        Loop

        Call NewGraph.CreateAxesLabels(dblReportStart, dblReportEnd, NewGraph.chrGraph)
        NewGraph.Show()

    End Sub

    '''Subroutine Report_Click (formerly Bouton2_Click)
    ''Purpose: Ce sub affiche et génére les rapports de calcul de liaison radio-électrique.
    '            Ces rapports se génèrent pour un lien direct satellite-station.

    Private Sub cmdReport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReport.Click

        ' cmdReport_Click uses Link as it is already set; unlike cmdGraph_Click, it does not read
        ' cmbLink. It fills the same shared names and Station before calling Update_Report.
        Dim radioType As String, border As Short
        Dim strSatName As String
        Dim k As Short


        'Initialize report object
        '---------------------------
        Report = New frmReport

        'Initialize boolean to stop calculation
        '----------------------------------------
        Stop_Calcul = False

        'Set commandbutton for stopping calculation to enable state
        '-----------------------------------------------------------
        cmdStop.Enabled = True

        'Show progress bar
        '------------------
        ProgressBar1.Visible = True

        radioType = "Link Budget Summary Report"

        With Link

            'Read input parameters
            '-----------------------
            k = .sat.satid
            strSatName = .sat.SatName
            strPropagator = .sat.satPropagator

            'Determine the name of the satellite and ground station of this link
            '---------------------------------------------------------------------
            If .linkType = "ISL" Then
                border = .Sat2.satid
                strStaName = .Sat2.SatName
            Else
                border = .Sta.staid
                strStaName = .Sta.StaName
                Station.lon = .Sta.staPos.lon
                Station.lat = .Sta.staPos.lat
                Station.alt = .Sta.staPos.alt
            End If

        End With

        With Report.txtReport
            ' For inter-satellite links, the second satellite's name (held in strStaName) comes
            ' first. For an unknown link type the header line is skipped, and only the period
            ' lines are appended.
            If Link.linkType = "ISL" Then
                .Text = strStaName & " satellite to " & strSatName & " satellite: " & radioType & ControlChars.CrLf
            Else
                If Link.linkType = "Uplink" Then
                    .Text = strStaName & " station to " & strSatName & " satellite: " & radioType & ControlChars.CrLf
                Else
                    If Link.linkType = "Downlink" Then
                        .Text = strSatName & " satellite to " & strStaName & " station: " & radioType & ControlChars.CrLf
                    End If
                End If

            End If

            'Display time information about the report
            '--------------------------------------------
            .Text = .Text & "From: " & GetDate(dblReportStart) & ControlChars.CrLf
            .Text = .Text & "To:   " & GetDate(dblReportEnd) & ControlChars.CrLf
            .Text = .Text & "-----------------------------------------------------------------------------------------------------------" & ControlChars.CrLf

        End With

        'Initialize report text and title when choosing the reporting option
        '---------------------------------------------------------------------
        With Report
            ' Downlinks and inter-satellite links put the first satellite's name first in the
            ' window title; uplinks put the station first.
            If Link.linkType = "Downlink" Or Link.linkType = "ISL" Then
                .Text = strSatName & " to " & strStaName & " - " & radioType
            ElseIf Link.linkType = "Uplink" Then
                .Text = strStaName & " to " & strSatName & " - " & radioType
            End If
        End With


        'Call updateReport subroutine to update report based on reporting option
        '-------------------------------------------------------------------
        Call Update_Report()

        'Update display
        '--------------
        ProgressBar1.Visible = False

        ' The report window is shown only after Update_Report returns and the progress bar is
        ' hidden.
        Report.Show()


    End Sub

    ''' <summary>
    ''' Setting Stop_Calcul makes the running loop in Update_Graph exit at its next check. The stop
    ''' button then disables itself until a new calculation enables it.
    ''' </summary>
    Private Sub cmdStop_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdStop.Click

        'Stop calculation and use button to release them
        '-------------------------------------------------
        btnClose.Enabled = True

        Stop_Calcul = True
        cmdStop.Enabled = False
        lblNbSats.Text = ""

    End Sub

    Private Sub cmdStop_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles cmdStop.MouseMove
        ' Dividing MouseButtons by &H100000 maps Left to 1, Right to 2 and Middle to 4. Dividing
        ' ModifierKeys by &H10000 maps Shift to 1, Control to 2 and Alt to 4.
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = eventArgs.X
        Dim Y As Single = eventArgs.Y

    End Sub


End Class
