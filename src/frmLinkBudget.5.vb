' Builds the text of the link budget report shown in the report window, and saves one report file
' per satellite of a constellation. The Prestoplot button creates the report form, sets the ground
' station position and writes the title lines, then calls Update_Report_Prestoplot. Update_Report
' hands every station link to that same method and writes only the inter-satellite table itself.
' Both report methods walk from dblReportStart toward dblReportEnd in steps taken from the
' time-step box, collect the rows in one string and append it to Report.txtReport after the loop.
' The shared Stop_Calcul flag is checked on each iteration and ends the loops early; the
' Application.DoEvents calls let the Stop click be processed.
#Region "--Imports--"
Imports Tao.OpenGl
Imports Satorb2012.basDeclaration
Imports Satorb2012.basTime
#End Region

Partial Friend Class frmLinkBudget
    Inherits System.Windows.Forms.Form

    '--Private Variables--

    '--Link--

    '--Report Limits--

    '--Visibility limit--

    '--Progress Bar--

    ''' <summary>
    ''' Appends the link budget to the title and period lines cmdReport_Click wrote. An ISL gets
    ''' one row per time step; an uplink or downlink gets one table per visibility pass with the
    ''' pass maxima, which is what the station branch of Update_Report_Prestoplot writes.
    ''' </summary>
    Private Sub Update_Report()
        ' Receives the azimuth, elevation and range structure from calcBudget; this method only
        ' passes it on and formats the Link fields that calcBudget fills.
        Dim tmpLinkBudget As tAzEl
        ' True means the two satellites see each other at this date; a True value is the only case
        ' in which the budget columns are written.
        Dim tmpEclipse As Boolean
        Dim tmpNextDate As Double
        Dim tmpFcr As Double
        Dim ndxLinkBudget As Short

        ' Only an ISL is written here. Update_Report_Prestoplot clears the box for an ISL only,
        ' so for a station link it keeps the lines above and appends the pass tables.
        If Link.linkType <> "ISL" Then
            Call Update_Report_Prestoplot()
            Exit Sub
        End If

        ' Any runtime error from here on jumps to ShowError and leaves the sub. This includes a
        ' step box that cannot convert to Double, or a value too wide for its padded column. The
        ' rows built so far are then not appended.
        On Error GoTo error_handler

        '-- prepare the output string --
        Dim str As String = ""

        '-- time step --
        Dim dblTimeStep As Double = txtTimeStep.Text

        '-- header of the table --
        str = str & "         Time        LinkBudget  LinkMargin  DopplerShift  Sig/Noise Density  R System Temp  Atmos Loss" & vbCrLf
        ' The second header line holds the units and the dashes close the header; the data rows
        ' below line up under these columns.
        str = str & "                        [dB]        [dB]        [kHz]            [dBHz]             [K]          [dB]   " & vbCrLf
        str = str & "-----------------------------------------------------------------------------------------------------------" & vbCrLf

        '-- reporting each TIMEtick from the start of the period --
        tmpNextDate = dblReportStart
        ' Dates are in days, so the step in seconds is divided by 86400 (60 s adds 0.000694 day).
        ' The test uses <=, so a row is written at dblReportEnd when the steps land on it exactly.
        Do While tmpNextDate <= dblReportEnd
            Update_Date(tmpNextDate)

            '-- check the link visibility --
            tmpEclipse = Link.ISLvisLossCombo(tmpNextDate)

            ' Each row starts with the formatted date and a tab, whether or not the link is
            ' visible.
            str = str & GetDate(tmpNextDate) & vbTab
            ' Each value below is formatted with three decimals and then padded with Space(n -
            ' position of the decimal point), so the point sits at a fixed column. For 12.345 with
            ' n = 5, the point is at position 3, so 2 spaces come first. A value whose point falls
            ' past n gives a negative Space argument, which raises an error.
            If tmpEclipse = True Then
                '-- calculate Budget --
                Link.calcBudget(tmpNextDate, tmpLinkBudget)

                ' The ISL Doppler shift is returned in Hz and printed in kHz by dividing it by
                ' 1000.
                tmpFcr = Link.ISLdopplerShift(tmpNextDate)

                '-- link budget --
                str = str & Space(5 - InStr(Format$(Link.budget_dB, "#0.000"), ".")) & Format$(Link.budget_dB, "#0.000")
                '-- link margin --
                str = str & Space(9 - InStr(Format$(Link.margin_dB, "#0.000"), ".")) & Format$(Link.margin_dB, "#0.000")
                '-- Doppler shift --
                str = str & Space(9 - InStr(Format$(tmpFcr / 1000, "#0.000"), ".")) & Format$(tmpFcr / 1000, "#0.000")
                '-- signal to noise density --
                str = str & Space(15 - InStr(Format$(to_dB(Link.SNR), "#0.000"), ".")) & Format$(to_dB(Link.SNR), "#0.000")
                '-- receipt system temp --
                str = str & Space(15 - InStr(Format$(Link.recvSysTemp, "#0.000"), ".")) & Format$(Link.recvSysTemp, "#0.000")
                '-- Link loss --
                str = str & Space(11 - InStr(Format$(Link.atmoLoss, "#0.000"), ".")) & Format$(Link.atmoLoss, "#0.000") & vbCrLf
            Else
                ' An invisible step still gets a line, so the table keeps one row per time step.
                str = str & "  No visibility" & vbCrLf
            End If

            '-- set progress bar --
            ndxLinkBudget = basMath.progress(tmpNextDate - dblReportStart, dblReportEnd - dblReportStart)
            ' The progress bar and DoEvents run only when the progress index is a multiple of 5,
            ' which keeps UI refreshes rare while still letting a Stop click set Stop_Calcul.
            If (ndxLinkBudget Mod 5) = 0 Then
                ProgressBar1.Value = ndxLinkBudget
                Application.DoEvents()
            End If

            '-- if clicked on Stop --
            If Stop_Calcul = True Then Exit Do

            '-- update date using step --
            tmpNextDate = tmpNextDate + dblTimeStep / 86400
        Loop

        ' The table is appended after the title and period lines already in the report box, never
        ' replacing them.
        Report.txtReport.Text = Report.txtReport.Text & str

        Exit Sub
error_handler:
        ShowError()
    End Sub

    ''' <summary>
    ''' Writes the link report for the link selected in cmbLink. For an ISL it writes a
    ''' tab-separated table over the whole period. For a ground station link it finds each
    ''' visibility pass, samples it at the time step, adds a final sample just before the pass ends
    ''' and prints the maxima for that pass. Station and strPropagator must be set before the call,
    ''' as btnPrestoplot_LinkBudgetSingle_Click does.
    ''' </summary>
    Private Sub Update_Report_Prestoplot()
        ' tmpLinkBudget receives the azimuth, elevation and range from Razel, and calcBudget then
        ' reads it; tmpNextLinkBudget is only passed through to Razel.
        Dim tmpLinkBudget As tAzEl, tmpNextLinkBudget As tAzEl
        ' tmpNoManeuver is set by Next_Maneuver_Time; while it is False, tmpNextManeuver holds the
        ' date of the satellite's next maneuver.
        Dim tmpEclipse, tmpNoManeuver As Boolean
        Dim tmpNextDate As Double, tmpNextManeuver As Double

        Dim tmpFcr As Double
        Dim tmpSigNoise, tmpCarrierNoiseTemp As Double
        ' The pass maxima are reset for each pass. Doppler is tracked as a magnitude in Hz, and
        ' SNR in linear units until it is printed.
        Dim maxLinkBudget, maxLinkMargin, maxDoppler, maxSNR As Double, ndxLinkBudget As Short

        ' Position and velocity of the emitting satellite in ECI, filled by Kepler_to_PosVel and
        ' read by Razel and Doppler.
        Dim XYZ_ECI_Emit As New CVector
        Dim VxVyVz_ECI_Emit As New CVector

        On Error GoTo error_handler

        ' Link is reloaded from the combo selection here, so the table follows the selected entry.
        ' The caller built its title from Link before this reload.
        Link = LINKS(cmbLink.SelectedIndex)
        Dim nSatId As Short
        ' The satellite id selects which maneuvers and stored orbits Next_Maneuver_Time and
        ' Last_Orbit look up.
        nSatId = Link.sat.satid

        '-- set start time of the period --
        tmpNextDate = dblReportStart

        '-- prepare the output string --
        Dim str As String = ""


        '-- time step --
        Dim dblTimeStep As Double = txtTimeStep.Text

        ' For an ISL the report box is cleared and rewritten with '#'-prefixed header lines,
        ' followed by a column line and a units line. Any title the caller wrote is therefore
        ' replaced.
        If Link.linkType = "ISL" Then
            '-- reporting each TIMEtick --
            With Report.txtReport
                .Text = ""
                .Text = .Text & "# Link Report for '" & Link.name & "'" & vbCrLf
                .Text = .Text & "# Period: (" & GetDate(dblReportStart) & ") to (" & GetDate(dblReportEnd) & ")" & vbCrLf
                .Text = .Text & "# Transmitter Satellite '" & Link.sat.SatName & "'" & vbCrLf
                .Text = .Text & "# Receiver Satellite '" & Link.Sat2.SatName & "'" & vbCrLf
                ' The column names are tab separated and match the order in which the values are
                ' appended in the loop below.
                .Text = .Text & "t" & vbTab & "LinkBudget" & vbTab & "LinkMargin" & vbTab & "Earth_Lobe" & vbTab & _
                "R_SysTemp" & vbTab & "Atmos_Loss" & vbTab & "DepError" & vbTab & _
                "DopplerShift" & vbTab & _
                "X_SAT_emit" & vbTab & "Y_SAT_emit" & vbTab & "Z_SAT_emit" & vbTab & _
                "X_SAT_recv" & vbTab & "Y_SAT_recv" & vbTab & "Z_SAT_recv" & vbCrLf

                ' The units line lists one unit per column in the same order, with dB and % for
                ' the budget fields, kHz for Doppler and km for the positions.
                .Text = .Text & "EUR_UTC" & vbTab & "dB" & vbTab & "dB" & vbTab & "%" & vbTab & _
                "K" & vbTab & "dB" & vbTab & "%" & vbTab & "kHz" & vbTab & _
                "km" & vbTab & "km" & vbTab & "km" & vbTab & _
                "km" & vbTab & "km" & vbTab & "km" & vbCrLf
            End With

            ' The date is advanced before the first row, so rows start one step after
            ' dblReportStart. Because the test uses < before the step, the last row can lie up to
            ' one step past dblReportEnd.
            Do While tmpNextDate < dblReportEnd
                '-- update date using step --
                tmpNextDate = tmpNextDate + dblTimeStep / 86400
                Update_Date(tmpNextDate)

                '-- check the link visibility --
                tmpEclipse = Link.ISLvisLossCombo(tmpNextDate)

                '-- calculate Budget --
                Link.calcBudget(tmpNextDate, tmpLinkBudget)

                ' calcBudget and the Doppler shift are computed even when the satellites are not
                ' visible; their results are written only when tmpEclipse is True.
                tmpFcr = Link.ISLdopplerShift(tmpNextDate)

                '-- output time --
                TmpStr = GetDate(tmpNextDate)
                ' Keeps the text up to and including the first space and drops the single
                ' character after it. If there is no space, InStr gives 0 and only the first
                ' character is dropped.
                TmpStr = Mid(TmpStr, 1, InStr(TmpStr, " ")) & Mid(TmpStr, InStr(TmpStr, " ") + 2)
                str = str & TmpStr & vbTab

                ' Visible rows carry all thirteen value columns, written with niceFixed at a width
                ' of 10 and the given number of decimals.
                If tmpEclipse = True Then
                    '-- link budget --
                    str = str & niceFixed(Link.budget_dB, 10, 6) & vbTab

                    '-- link margin --
                    str = str & niceFixed(Link.margin_dB, 10, 6) & vbTab
                    '-- lobes visibility coverage --
                    str = str & niceFixed(Link.recvLobeCoverage, 10, 6) & vbTab
                    '-- receipt system temp --
                    str = str & niceFixed(Link.recvSysTemp, 10, 6) & vbTab
                    '-- Link loss --
                    str = str & niceFixed(Link.atmoLoss, 10, 5) & vbTab
                    '-- receiving antenna depointing error --
                    str = str & niceFixed(Link.recvAntenna.depError, 10, 6) & vbTab

                    '-- Doppler --
                    str = str & niceFixed(tmpFcr / 1000, 10, 4) & vbTab

                    '-- Transmitting and receiving satellite locations --
                    str = str & niceFixed(Link.sat.getPos(tmpNextDate).X, 10, 3) & vbTab
                    ' getPos is called once per coordinate, so each satellite's position is
                    ' computed three times per row.
                    str = str & niceFixed(Link.sat.getPos(tmpNextDate).Y, 10, 3) & vbTab
                    str = str & niceFixed(Link.sat.getPos(tmpNextDate).Z, 10, 3) & vbTab

                    str = str & niceFixed(Link.Sat2.getPos(tmpNextDate).X, 10, 3) & vbTab
                    str = str & niceFixed(Link.Sat2.getPos(tmpNextDate).Y, 10, 3) & vbTab
                    ' The last receiver coordinate has no trailing tab, so each row ends on a
                    ' value before the line break.
                    str = str & niceFixed(Link.Sat2.getPos(tmpNextDate).Z, 10, 3)

                    str = str & vbCrLf
                Else
                    ' An invisible step writes only the date and the line break, leaving the value
                    ' columns empty.
                    str = str & vbCrLf
                End If

                '-- set progress bar --
                ndxLinkBudget = basMath.progress(tmpNextDate - dblReportStart, dblReportEnd - dblReportStart)
                If (ndxLinkBudget Mod 5) = 0 Then
                    ProgressBar1.Value = ndxLinkBudget
                    Application.DoEvents()
                End If

                '-- if clicked on Stop --
                If Stop_Calcul = True Then Exit Do

            Loop

            ' The rows are appended below the header written above, in one assignment after the
            ' loop.
            Report.txtReport.Text = Report.txtReport.Text & str

        Else


            '-- reporting only visibility interval if not ISL --
            Dim tmpNextVisibility As Double
            Dim tmpVisibilityEnd, tmpVisibilityDuration As Double
            ' Count, total, minimum and maximum of pass durations over the period, accumulated in
            ' the pass loop.
            Dim k_VisibilitiesTotalDays As Double, k_VisibilitiesDays As Short
            Dim k_VisibilitiesMin As Double, k_VisibilitiesMax As Double
            ' tmpLastOrbit holds the stored orbit that propagation starts from; tmpCoords holds
            ' the orbit propagated to the date in use.
            Dim tmpLastOrbit, tmpCoords As tOrbit

            ' The minimum starts at 1000000 minutes so that the first pass's duration replaces it.
            k_VisibilitiesMin = 1000000
            minElevation = Link.Sta.staMinElevation
            maxElevation = Link.Sta.staMaxElevation
            ' The station range limit is multiplied by 100 before it is compared with Razel's
            ' range and passed to the visibility searches.
            maxRange = (Link.Sta.staMaxRange * 100)

            '-- next maneuver --
            Next_Maneuver_Time(nSatId, tmpNextDate, tmpNextManeuver, tmpNoManeuver)

            '-- compute last orbit (at time) --
            tmpLastOrbit = Last_Orbit(nSatId, tmpNextDate)
            ' tmpCoords starts from the last stored orbit and is then propagated to dblReportStart
            ' to test whether a pass is already under way.
            tmpCoords = tmpLastOrbit
            '-- at the beginning, locate the next visibility --
            Update_Orbit(strPropagator, tmpNextDate, tmpLastOrbit, tmpCoords)
            ' Converts the propagated orbit to the ECI position and velocity that Razel needs.
            Kepler_to_PosVel(tmpCoords, XYZ_ECI_Emit, VxVyVz_ECI_Emit)
            '-- compute visibility --
            Razel(Station, XYZ_ECI_Emit, VxVyVz_ECI_Emit, tmpNextDate, tmpEclipse, tmpLinkBudget, tmpNextLinkBudget)

            If tmpEclipse = True Then
                ' Razel's visibility flag is narrowed to the station window: elevation strictly
                ' between the minimum and maximum, and range strictly below maxRange. Otherwise
                ' the start is treated as not visible.
                If tmpLinkBudget.elevation > minElevation And tmpLinkBudget.elevation < maxElevation And tmpLinkBudget.range < maxRange Then
                    tmpEclipse = True
                Else
                    tmpEclipse = False
                End If
            End If

            ' If the satellite is already in the window, the first pass is taken to begin at
            ' dblReportStart and tmpCoords is already at that date.
            If tmpEclipse = True Then
                '-- if the last visibility is still visible --
                tmpNextVisibility = dblReportStart
            Else
                '-- compute next visibility for the satellite --
                tmpNextVisibility = Next_visibility(tmpCoords, strPropagator, Station, minElevation, maxElevation, maxRange, dblReportEnd)
                ' Next_visibility returns -1 when no pass is found before dblReportEnd. Mapping -1
                ' to dblReportEnd makes the pass loop below stop without reporting a pass.
                If tmpNextVisibility = -1 Then tmpNextVisibility = dblReportEnd
                ' A pass found after the next maneuver was predicted from the pre-maneuver orbit.
                ' The search is therefore repeated from the orbit stored at that maneuver, and the
                ' next maneuver is fetched, until the pass falls before a maneuver or none remain.
                Do While tmpNextVisibility > tmpNextManeuver And Not tmpNoManeuver
                    tmpLastOrbit = Last_Orbit(nSatId, tmpNextManeuver)
                    tmpCoords = tmpLastOrbit
                    tmpNextVisibility = Next_visibility(tmpCoords, strPropagator, Station, minElevation, maxElevation, maxRange, dblReportEnd)
                    If tmpNextVisibility = -1 Then tmpNextVisibility = dblReportEnd
                    ' Passing tmpNextManeuver as the start date moves the maneuver pointer to the
                    ' following maneuver, or sets tmpNoManeuver.
                    Next_Maneuver_Time(nSatId, tmpNextManeuver, tmpNextManeuver, tmpNoManeuver)
                Loop
                '--calculate instantaneous location of the moving object --
                Update_Orbit(strPropagator, tmpNextVisibility, tmpLastOrbit, tmpCoords)
            End If

            ' The loop runs pass by pass until a pass end or the next pass start reaches
            ' dblReportEnd. tmpVisibilityEnd starts at 0, so the first test depends only on
            ' tmpNextVisibility.
            Do Until (tmpVisibilityEnd = dblReportEnd) Or (tmpNextVisibility = dblReportEnd)
                '-- compute when the visibility ends --
                tmpVisibilityEnd = End_visibility(tmpCoords, strPropagator, Station, minElevation, maxElevation, maxRange, dblReportEnd)
                ' As with the start search, -1 means the pass does not end before dblReportEnd,
                ' and the pass is then cut there.
                If tmpVisibilityEnd = -1 Then tmpVisibilityEnd = dblReportEnd

                ' A pass end predicted past the next maneuver is searched again from the orbit
                ' stored at that maneuver, then the maneuver pointer moves on.
                Do While tmpVisibilityEnd > tmpNextManeuver And Not tmpNoManeuver
                    tmpCoords = Last_Orbit(nSatId, tmpNextManeuver)
                    tmpVisibilityEnd = End_visibility(tmpCoords, strPropagator, Station, minElevation, maxElevation, maxRange, dblReportEnd)
                    If tmpVisibilityEnd = -1 Then tmpVisibilityEnd = dblReportEnd
                    Next_Maneuver_Time(nSatId, tmpNextManeuver, tmpNextManeuver, tmpNoManeuver)
                Loop

                '-- compute the visibility duration --
                tmpVisibilityDuration = (tmpVisibilityEnd - tmpNextVisibility) * 1440

                '-- compute the visibility min and max duration in the period --
                If tmpVisibilityDuration < k_VisibilitiesMin Then k_VisibilitiesMin = tmpVisibilityDuration
                ' Durations are in minutes (days × 1440, so 0.01 day gives 14.4 min). Each pass
                ' updates the minimum, maximum, total and count.
                If tmpVisibilityDuration > k_VisibilitiesMax Then k_VisibilitiesMax = tmpVisibilityDuration
                '-- compute the visibility total duration in the period --
                k_VisibilitiesTotalDays = k_VisibilitiesTotalDays + tmpVisibilityDuration
                '-- compute the total number of the visibilities in the period --
                k_VisibilitiesDays = k_VisibilitiesDays + 1

                '-- reporting each TIMEtick --
                tmpNextDate = tmpNextVisibility
                '-- compute last orbit --
                tmpLastOrbit = Last_Orbit(nSatId, tmpNextDate)


                '-- header of the table --
                With Report.txtReport
                    ' Each pass gets its own table header. The maxima on the next line are set to
                    ' large negative values so that the first sample of the pass replaces them.
                    str = str & "         Time        LinkBudget  LinkMargin  DopplerShift  Sig/Noise Density  Sig/Noise  Carrier/Noise Temp" & vbCrLf
                    str = str & "                        [dB]        [dB]        [kHz]            [dBHz]          [dB]        [dB(W/°K)]    " & vbCrLf
                    str = str & "-----------------------------------------------------------------------------------------------------------" & vbCrLf
                End With

                '-- set max values --
                maxLinkBudget = -1000000000 : maxLinkMargin = -1000000000000.0# : maxDoppler = -10000 : maxSNR = -100000

                '-- the visibility loop --
                Do While tmpNextDate < tmpVisibilityEnd

                    '-- compute next maneuver --
                    Next_Maneuver_Time(nSatId, tmpNextDate, tmpNextManeuver, tmpNoManeuver)

                    '-- compute orbit parameters in tmpNextDate --
                    Update_Orbit(strPropagator, tmpNextDate, tmpLastOrbit, tmpCoords)
                    ' Each sample propagates from tmpLastOrbit to the current date, then converts
                    ' to ECI before Razel computes elevation and range.
                    Kepler_to_PosVel(tmpCoords, XYZ_ECI_Emit, VxVyVz_ECI_Emit)

                    '-- compute elevation and range --
                    Razel(Station, XYZ_ECI_Emit, VxVyVz_ECI_Emit, tmpNextDate, tmpEclipse, tmpLinkBudget, tmpNextLinkBudget)


                    '-- calculate Budget --

                    Link.calcBudget(tmpNextDate, tmpLinkBudget)

                    ' Doppler's result is multiplied by Link.frequency to give the shift in Hz,
                    ' which is printed in kHz.
                    tmpFcr = Doppler(tmpNextDate, Station, tmpLinkBudget, VxVyVz_ECI_Emit, XYZ_ECI_Emit)
                    tmpFcr = tmpFcr * Link.frequency

                    '-- signal to noise and carrier to noise temperature --
                    tmpSigNoise = Link.SNR / Link.bandwidth

                    ' tmpSigNoise above is the linear SNR divided by the bandwidth; here the
                    ' linear SNR is multiplied by K_BOLTZMANN. Both are converted with to_dB only
                    ' when printed.
                    tmpCarrierNoiseTemp = Link.SNR * K_BOLTZMANN

                    With Report.txtReport
                        '-- next date visibility --
                        str = str & GetDate(tmpNextDate) & vbTab

                        '-- link budget --
                        str = str & Space(5 - InStr(Format$(Link.budget_dB, "#0.000"), ".")) & Format$(Link.budget_dB, "#0.000")

                        '-- link margin --
                        str = str & Space(9 - InStr(Format$(Link.margin_dB, "#0.000"), ".")) & Format$(Link.margin_dB, "#0.000")
                        '-- Doppler shift --
                        str = str & Space(9 - InStr(Format$(tmpFcr / 1000, "#0.000"), ".")) & Format$(tmpFcr / 1000, "#0.000")

                        ' Sig/Noise density, Sig/Noise and carrier-to-noise temperature columns,
                        ' padded so their decimal points sit at fixed offsets.
                        str = str & Space(15 - InStr(Format$(to_dB(Link.SNR), "#0.000"), ".")) & Format$(to_dB(Link.SNR), "#0.000")
                        str = str & Space(12 - InStr(Format$(to_dB(tmpSigNoise), "#0.000"), ".")) & Format$(to_dB(tmpSigNoise), "#0.000")
                        str = str & Space(13 - InStr(Format$(to_dB(tmpCarrierNoiseTemp), "#0.000"), ".")) & Format$(to_dB(tmpCarrierNoiseTemp), "#0.000") & vbCrLf
                    End With

                    '-- compute the max budget during the period --
                    If maxLinkBudget < Link.budget_dB Then maxLinkBudget = Link.budget_dB
                    '-- compute the max margin during the period --
                    If maxLinkMargin < Link.margin_dB Then maxLinkMargin = Link.margin_dB
                    '-- compute the max Doppler shift during the period --
                    tmpFcr = Math.Sqrt(tmpFcr ^ 2)
                    ' tmpFcr now holds the magnitude of the shift (the square root of its square),
                    ' so -3500 Hz and +3500 Hz both count as 3500 toward the maximum. The row
                    ' above kept the sign.
                    If maxDoppler < tmpFcr Then maxDoppler = tmpFcr
                    '-- compute the max signal/noise density ratio during the period --
                    If maxSNR < Link.SNR Then maxSNR = Link.SNR

                    '-- set the next TIMEtick depending on the time step --
                    tmpNextDate = tmpNextDate + dblTimeStep / 86400
                    ' After the date crosses a maneuver, propagation restarts from the orbit
                    ' stored at the new date and the maneuver pointer moves to the following
                    ' maneuver.
                    If tmpNextDate > tmpNextManeuver And Not tmpNoManeuver Then
                        tmpLastOrbit = Last_Orbit(nSatId, tmpNextDate)
                        Next_Maneuver_Time(nSatId, tmpNextManeuver, tmpNextManeuver, tmpNoManeuver)
                    End If

                Loop

                '-- last TIMEtick --
                tmpNextDate = tmpVisibilityEnd - 2.3148148148148147E-05

                '-- Orbit --
                Update_Orbit(strPropagator, tmpNextDate, tmpLastOrbit, tmpCoords)
                ' The final sample is taken at the pass end minus 2.3148148148148147E-05 day,
                ' which is 2 seconds (2/86400). It lies just inside the pass whatever the step,
                ' and is written as an extra row after the stepped ones.
                Kepler_to_PosVel(tmpCoords, XYZ_ECI_Emit, VxVyVz_ECI_Emit)

                '-- elevation and range --
                Razel(Station, XYZ_ECI_Emit, VxVyVz_ECI_Emit, tmpNextDate, tmpEclipse, tmpLinkBudget, tmpNextLinkBudget)

                '-- calculate Budget --

                Link.calcBudget(tmpNextDate, tmpLinkBudget)

                tmpFcr = Doppler(tmpNextDate, Station, tmpLinkBudget, VxVyVz_ECI_Emit, XYZ_ECI_Emit)
                ' Same Doppler scaling as in the sampling loop, done for the final sample.
                tmpFcr = tmpFcr * Link.frequency

                '-- signal to noise and carrier to noise temperature --
                tmpSigNoise = Link.SNR / Link.bandwidth

                tmpCarrierNoiseTemp = Link.SNR * K_BOLTZMANN


                '-- last TiMEtick --
                With Report.txtReport
                    str = str & GetDate(tmpNextDate) & vbTab
                    ' The final row uses the same column layout as the stepped rows and ends with
                    ' a blank line before the pass summary.
                    str = str & Space(5 - InStr(Format$(Link.budget_dB, "#0.000"), ".")) & Format$(Link.budget_dB, "#0.000")

                    '-- link margin --
                    str = str & Space(9 - InStr(Format$(Link.margin_dB, "#0.000"), ".")) & Format$(Link.margin_dB, "#0.000")
                    '-- Doppler shift --
                    str = str & Space(9 - InStr(Format$(tmpFcr / 1000, "#0.000"), ".")) & Format$(tmpFcr / 1000, "#0.000")

                    str = str & Space(15 - InStr(Format$(to_dB(Link.SNR), "#0.000"), ".")) & Format$(to_dB(Link.SNR), "#0.000")
                    str = str & Space(12 - InStr(Format$(to_dB(tmpSigNoise), "#0.000"), ".")) & Format$(to_dB(tmpSigNoise), "#0.000")
                    str = str & Space(13 - InStr(Format$(to_dB(tmpCarrierNoiseTemp), "#0.000"), ".")) & Format$(to_dB(tmpCarrierNoiseTemp), "#0.000") & vbCrLf & vbCrLf

                    '-- visibility parameters --
                    str = str & "Maximum Digital Signal Strength:" & Space(4) & Format$(maxLinkBudget, "#0.000") & " dB" & vbCrLf
                    ' The pass maxima are printed after the table. Doppler is divided by 1000 for
                    ' kHz and the linear SNR maximum is converted to dBHz here.
                    str = str & "Max Link Margin:" & Space(20) & Format$(maxLinkMargin, "#0.000") & " dB" & vbCrLf
                    str = str & "Max Doppler Shift:" & Space(18) & Format$(maxDoppler / 1000, "#0.000") & " kHz" & vbCrLf
                    str = str & "Max Signal To Noise Density Ratio:" & Space(2) & Format$(to_dB(maxSNR), "#0.000") & " dBHz" & vbCrLf & vbCrLf & vbCrLf
                End With

                ' tmpCoords is propagated to the pass end so that the search for the next pass
                ' starts after this one.
                Update_Orbit(strPropagator, tmpVisibilityEnd, tmpLastOrbit, tmpCoords)

                ' Same search for the next pass as before the loop, including the -1 mapping and
                ' the re-search from each maneuver passed.
                tmpNextVisibility = Next_visibility(tmpCoords, strPropagator, Station, minElevation, maxElevation, maxRange, dblReportEnd)
                If tmpNextVisibility = -1 Then tmpNextVisibility = dblReportEnd
                Do While tmpNextVisibility > tmpNextManeuver And Not tmpNoManeuver
                    tmpLastOrbit = Last_Orbit(nSatId, tmpNextManeuver)
                    tmpCoords = tmpLastOrbit
                    tmpNextVisibility = Next_visibility(tmpCoords, strPropagator, Station, minElevation, maxElevation, maxRange, dblReportEnd)
                    If tmpNextVisibility = -1 Then tmpNextVisibility = dblReportEnd
                    Next_Maneuver_Time(nSatId, tmpNextManeuver, tmpNextManeuver, tmpNoManeuver)
                Loop
                '--calculate instantaneous location of the moving object --
                Update_Orbit(strPropagator, tmpNextVisibility, tmpLastOrbit, tmpCoords)

                ' Progress uses the date of this pass's final sample, so the bar advances once per
                ' pass.
                ndxLinkBudget = basMath.progress(tmpNextDate - dblReportStart, dblReportEnd - dblReportStart)
                If (ndxLinkBudget Mod 5) = 0 Then
                    ProgressBar1.Value = ndxLinkBudget
                    Application.DoEvents()
                End If

                '-- if clicked on Stop --
                If Stop_Calcul = True Then
                    ' A Stop click leaves after the current pass; the passes collected so far are
                    ' still appended below.
                    Exit Do
                End If

            Loop

            ' The pass tables are appended after the title and period lines already in the report
            ' box.
            Report.txtReport.Text = Report.txtReport.Text & str
        End If

        Exit Sub
error_handler:
        ShowError()
    End Sub

    ''' <summary>
    ''' Normalises the step box when focus leaves it, so the report methods read a whole number of
    ''' seconds of at least 1.
    ''' </summary>
    Private Sub txtTimeStep_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTimeStep.Leave
        If IsNumeric(txtTimeStep.Text) Then
            If CDbl(txtTimeStep.Text) >= 1 Then
                ' Int truncates, so "90.7" becomes "90"; values below 1, such as "0.5", become
                ' "1".
                txtTimeStep.Text = Format(Int(CDbl(txtTimeStep.Text)), "#######")
            Else
                txtTimeStep.Text = "1"
            End If
        Else
            ' Non-numeric text is replaced with 60 and focus returns to the box.
            MsgBox("The step entered is not valid", MsgBoxStyle.Exclamation, "Error!")
            txtTimeStep.Text = "60"
            txtTimeStep.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Makes one report per satellite of the transmitting constellation by setting Link.sat in turn
    ''' and running cmdReport_Click. Each report text is saved as a .txt file named after the report
    ''' window title.
    ''' </summary>
    Private Sub btnFromConstReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFromConstReport.Click
        Dim tempFileLoc As String
        Dim DirTry As Integer

        Dim sngSat As Short
        Dim nVisFileNo As Short

        Dim tabSats() As CSatellite
        Dim nConst As Short
        Dim startupPath As String

        ' With no constellation chosen nothing happens. Otherwise the combo index selects the
        ' constellation whose conID is looked up.
        If cmbConstTrans.Text <> "" Then
            nConst = CONSTELLATIONS(cmbConstTrans.SelectedIndex).conID
        Else
            Exit Sub
        End If

        '--Folder Browser--
        FolderBrowserDialog1.Reset()
        startupPath = My.Application.Info.DirectoryPath
        startupPath = startupPath & "\data"
        ' The folder dialog starts at the data folder beside the executable; cancelling it leaves
        ' without creating any report.
        FolderBrowserDialog1.SelectedPath = startupPath
        FolderBrowserDialog1.Description = "Select or create a folder to save reports"
        DirTry = FolderBrowserDialog1.ShowDialog()
        '--File location--
        If DirTry = Windows.Forms.DialogResult.OK Then
            tempFileLoc = FolderBrowserDialog1.SelectedPath
        Else
            Exit Sub
        End If

        '--Create the Reports--
        btnClose.Enabled = False
        lblNbSats.Text = ""
        '--If a constellation was selected--
        tabSats = getCon(nConst).getSats

        ' The satellite list is processed only when its first element is set; otherwise no file is
        ' written and no message is shown.
        If tabSats(0) IsNot Nothing Then
            ' The label shows the zero-based index over UBound, so a 10-satellite constellation
            ' counts from 0 / 9 to 9 / 9. Str adds a leading space to each number.
            For sngSat = 0 To UBound(tabSats)
                '-- update the label showing how many sats were analysed --
                lblNbSats.Text = "Sats analysed: " & Str(sngSat) & " / " & Str(UBound(tabSats))

                '-- assign the selected satellite to the link --
                Link.sat = tabSats(sngSat)
                ' The report is rebuilt for the satellite just assigned, and the text box and
                ' title are then read from the Report it leaves.
                Call cmdReport_Click(cmdReport, New System.EventArgs())

                nVisFileNo = FreeFile()
                ' OpenMode.Output creates or overwrites the file, so two reports with the same
                ' window title end up in one file holding the later text.
                FileOpen(nVisFileNo, tempFileLoc & "\" & Report.Text & ".txt", OpenMode.Output)
                PrintLine(nVisFileNo, Report.txtReport.Text)
                FileClose(nVisFileNo)
                Report.Close()

                ' Stop leaves the loop after saving the current satellite's file, without the
                ' success message.
                If Stop_Calcul = True Then
                    Exit Sub
                End If
            Next sngSat
            MessageBox.Show("Files created at " & tempFileLoc & "\", "Success !", MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If

        btnClose.Enabled = True

    End Sub

    ''' <summary>
    ''' Mirrors the transmitting-constellation export, but sets Link.Sat2 from the receiving
    ''' constellation for each report.
    ''' </summary>
    Private Sub cmdSat2ConstReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnToConstReport.Click
        Dim tempFileLoc As String
        Dim DirTry As Integer

        Dim sngSat As Short
        Dim nVisFileNo As Short

        Dim tabSats() As CSatellite
        Dim nConst As Short
        Dim startupPath As String

        ' With no receiving constellation chosen nothing happens. Otherwise the combo index
        ' selects the constellation whose conID is looked up.
        If cmbConstRecv.Text <> "" Then
            nConst = CONSTELLATIONS(cmbConstRecv.SelectedIndex).conID
        Else
            Exit Sub
        End If

        '--Folder Browser--
        FolderBrowserDialog1.Reset()
        startupPath = My.Application.Info.DirectoryPath
        startupPath = startupPath & "\data"
        FolderBrowserDialog1.SelectedPath = startupPath
        FolderBrowserDialog1.Description = "Select or create a folder to save reports"
        DirTry = FolderBrowserDialog1.ShowDialog()
        '--File location--
        If DirTry = Windows.Forms.DialogResult.OK Then
            tempFileLoc = FolderBrowserDialog1.SelectedPath
        Else
            Exit Sub
        End If

        '--Create the Reports--
        btnClose.Enabled = False
        lblNbSats.Text = ""
        '--If a constellation was selected--
        tabSats = getCon(nConst).getSats

        ' As in the transmitting export, only a list whose first element is set is processed.
        If tabSats(0) IsNot Nothing Then
            For sngSat = 0 To UBound(tabSats)
                '-- update the label showing how many sats were analysed --
                lblNbSats.Text = "Sats analysed: " & Str(sngSat) & " / " & Str(UBound(tabSats))

                '-- assign the selected satellite to the link --
                Link.Sat2 = tabSats(sngSat)
                ' The report is rebuilt with the current receiver satellite; its text and title
                ' are then saved and the Report is closed.
                Call cmdReport_Click(cmdReport, New System.EventArgs())

                nVisFileNo = FreeFile()
                ' The file is named after the report window title and overwritten if it already
                ' exists.
                FileOpen(nVisFileNo, tempFileLoc & "\" & Report.Text & ".txt", OpenMode.Output)
                PrintLine(nVisFileNo, Report.txtReport.Text)
                FileClose(nVisFileNo)
                Report.Close()

                If Stop_Calcul = True Then
                    Exit Sub
                End If
            Next sngSat
            MessageBox.Show("Files created at " & tempFileLoc & "\", "Success !", MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If

        btnClose.Enabled = True

    End Sub

    ''' <summary>
    ''' Starts a single Prestoplot report: a new report form, a cleared Stop flag, the Stop button
    ''' and the progress bar. The shared strPropagator, strStaName and Station that
    ''' Update_Report_Prestoplot reads are set here before the title is written.
    ''' </summary>
    Private Sub btnPrestoplot_LinkBudgetSingle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrestoplot_LinkBudgetSingle.Click
        Dim txtReportTitle As String

        '-- create the report form --
        Report = New frmReport
        ' Stop_Calcul is cleared before the report loops start, since they exit as soon as it is
        ' True.
        Stop_Calcul = False

        '-- active cmd Stop --
        cmdStop.Enabled = True

        '-- make the progress bar visible --
        ProgressBar1.Visible = True

        Dim nSatId As Short, nSat2Id As Short, strSatName As String

        '-- intestation of the report --
        txtReportTitle = "Link Budget Summary Report Prestoplot"

        '-- get data from the link--
        With Link
            nSatId = .sat.satid
            strSatName = .sat.SatName
            ' The propagator of the transmitting satellite is stored in the shared strPropagator
            ' used by Update_Orbit and the visibility searches.
            strPropagator = .sat.satPropagator

            '-- get data from the station --
            If .linkType = "ISL" Then
                ' For an ISL, strStaName holds the second satellite's name, so the titles below
                ' name two satellites.
                nSat2Id = .Sat2.satid
                strStaName = .Sat2.SatName
            Else
                nSat2Id = .Sta.staid
                strStaName = .Sta.StaName

                ' Station longitude, latitude and altitude are copied for Razel, Doppler and the
                ' visibility searches of the station branch.
                Station.lon = .Sta.staPos.lon
                Station.lat = .Sta.staPos.lat
                Station.alt = .Sta.staPos.alt
            End If
        End With


        '-- create the title --
        With Report.txtReport
            ' The title order follows the link direction: transmitter first for an ISL and an
            ' uplink, satellite first for a downlink. Any other link type sets no title line.
            If Link.linkType = "ISL" Then
                '-- title --
                .Text = strStaName & " satellite to " & strSatName & " satellite: " & txtReportTitle & vbCrLf
            Else
                If Link.linkType = "Uplink" Then
                    '-- title --
                    .Text = strStaName & " station to " & strSatName & " satellite: " & txtReportTitle & vbCrLf
                Else
                    If Link.linkType = "Downlink" Then
                        '-- title --
                        .Text = strSatName & " satellite to " & strStaName & " station: " & txtReportTitle & vbCrLf
                    End If
                End If
            End If


            ' The period lines are appended to the title. For an ISL the report method clears the
            ' box, so these lines remain only for station links.
            .Text = .Text & "From: " & GetDate(dblReportStart) & vbCrLf
            .Text = .Text & "To:   " & GetDate(dblReportEnd) & vbCrLf
            .Text = .Text & "-----------------------------------------------------------------------------------------------------------" & vbCrLf

        End With

        '-- form label --
        With Report
            ' The window title puts the satellite first for a downlink and for an ISL, and the
            ' station first for an uplink.
            If Link.linkType = "Downlink" Or Link.linkType = "ISL" Then
                Report.Text = strSatName & " to " & strStaName & " - " & txtReportTitle
            Else
                If Link.linkType = "Uplink" Then
                    Report.Text = strStaName & " to " & strSatName & " - " & txtReportTitle
                End If
            End If
        End With


        '--Report on the link--
        Call Update_Report_Prestoplot()


        '-- hide progress bar --
        ProgressBar1.Visible = False

        ' The report form is shown only after the report is complete or stopped.
        Report.Show()

    End Sub

End Class
