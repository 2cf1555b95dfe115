' Part of the main form that refreshes the simulation's dynamic state on each frame and handles
' opening and saving projects. Update_Frame updates the date display and the Sun and Moon
' positions. It then walks every satellite to set its eclipse and maneuver flags, check visibility
' from the selected station, compute link budgets and fill the ground-track or orbit-ribbon tables
' for the current view, and finally draws that view through the GL context. The selection indices
' intSelectedSat, intSelectedSta, intSelectedCons and intSelectedLink steer what gets computed and
' shown. OpenProject loads a file, selects the first item of each list and then calls
' Update_Frame, so the displays are filled from the new data.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Tao.OpenGl.Gl
Imports Tao.Platform.Windows.Wgl
Imports System.Drawing
Imports System.Math
Imports System.Windows.Forms
Imports System.Windows.Forms.DataVisualization
Imports System.Windows.Forms.DataVisualization.Charting
Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form


    'Pare-brise module
    'ground track module

    Private Sub optSatDisplay_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optSatDisplay_2.CheckedChanged, optSatDisplay_1.CheckedChanged, optSatDisplay_0.CheckedChanged
		If bInitialization Then Exit Sub 'ESSENTIEL pour le demarrage avec InitSatorb.xml
		' Switching options raises CheckedChanged on the button being cleared as well as on the
		' one being set, so only the newly checked button redraws and a switch causes one frame
		' update.
		If CBool(eventSender.Checked) Then Update_Frame()
	End Sub


    ''' <summary>
    ''' Offers to save before the current data is replaced, and on Yes saves to FileName after a
    ''' second OK/Cancel confirmation; a No or a Cancel leaves the data unsaved and lets the caller
    ''' go on.
    ''' </summary>
    Private Sub AlreadySaved()
        Dim blnSaveProject As Short
        blnSaveProject = MsgBox("You will loose your current data file." & vbCr & "Do you want to save it first?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, "Attention!")
        If blnSaveProject = MsgBoxResult.Yes Then
            ' A project never saved nor opened has no file yet: the Save dialog asks for one.
            If FileName = "" Then cmdSave_Click(cmdSave, New System.EventArgs()) : Exit Sub
            ' MsgBox returns the numeric MsgBoxResult, and OK is 1, so only OK reaches the Case 1
            ' branch below; Cancel falls through and nothing is written.
            blnSaveProject = MsgBox("Save the current data file and overwrite the old version" & vbCr & "of " & FileName & " ?", vbOKCancel + MsgBoxStyle.Exclamation, "Save project?")
            Select Case blnSaveProject
                'save changes
                Case 1
                    saveDatabase(FileName)
            End Select
        End If
    End Sub

    'This procedure takes care of any updates to the dynamic data,
    'if the 3D view needs updating.
    Public Sub Update_Frame()
        ''Variables
        ' used for draw
        Dim dblPeriod As Double
        Dim dblStep, dblUpDateTime As Double
        Dim strPosition As tLonLat
        Dim intSatCnt As Short
        Dim j As Short

        'Variables used to display dynamique data on the left frame
        Dim strElevDot As tAzEl
        Dim strElevDotSat As tAzEl

        Dim intStarID As Short

        Dim varLeft As Short
        Dim TempSatCons() As String
        Dim FonctionA As String
        Dim FonctionB As String

        'variables used by link budget
        Dim strVisStatSta As tAzEl
        Dim strVisStatSat As tAzEl
        Dim blnCalculerdB As Boolean

        Dim blnFirstTime As Boolean
        Dim dblDoppler As Double

        Dim blnEventVisibility As Boolean

        ' The Static flag persists between calls and blocks re-entry: an event raised while a
        ' frame is being computed, for example from SetEnable or a repaint, returns at once
        ' instead of starting a nested update. It is cleared only at the end of the sub.
        Static Reqest As Boolean
        If Reqest = True Then
            Exit Sub
        Else
            Reqest = True
        End If

        Dim ConsSatUp As Short

        blnISLvis = True

        Dim SatToBeUpdated As Short
        Dim ConsSatsAdded As Short

        Dim strOrbit As tOrbit
        Dim NewOrbit As tOrbit
        Dim strVelReal As CVector
        Dim strPosReal As CVector
        Dim strSolarisReal As tLonLat

        ' ReDim 200 gives indices 0 to 200, which is room for 201 names of the selected
        ' constellation's visible satellites, counted by ConsSatsAdded.
        ReDim TempSatCons(200)
        Dim dblSunVector As New CVector
        Dim strStaName As String = ""
        Dim strConName As String = ""

        ''''''''''

        'Mise à jour de l'affichage du temps sur la ligne de commande
        Call Update_Date(dblSimulationTime)

        'CAlcul de la position du soleil
        Call Update_Sun(dblSimulationTime, sunPos)
        ' The Sun position is kept in its own vector so each satellite's eclipse test below
        ' compares against the same Sun position for this frame.
        dblSunVector = sunPos

        'CAlcul de la position de la lune
        Call Update_Moon(dblSimulationTime, moonPos)


        ' The selected station's position and name are copied once, before the satellite loop,
        ' because Razel, Next_visibility and Doppler use them for every satellite.
        If intSelectedSta <> -1 Then
            'infos capteur
            strPosition.lon = getSta(intSelectedSta).staPos.lon
            strPosition.lat = getSta(intSelectedSta).staPos.lat
            strPosition.alt = getSta(intSelectedSta).staPos.alt
            strStaName = getSta(intSelectedSta).StaName
        End If
        If intSelectedCons <> -1 Then
            strConName = getCon(intSelectedCons).ConName
        End If

        'nouveau repére (journalier)
        ConsSatsAdded = 0

        ''''''''''''
        'positions des satellites sur base Kepler
        If Not SATELLITES(0) Is Nothing Then
            ' Every satellite is handled in one pass, and the later steps reuse strPosReal,
            ' strVelReal and strOrbit from earlier in the same iteration. The track loops at the
            ' end overwrite the position and velocity, so anything that needs the current-time
            ' values must come before them.
            For varLeft = 0 To SATELLITES.Length - 1
                If varLeft < SATELLITES.Length Then
                    intSatCnt = SATELLITES(varLeft).satid

                    'si sat ds cons spécifique 
                    'calcul si sat fait patie de la cons sélectionnée
                    If intSelectedCons <> -1 Then
                        ' ConsSatUp is set only when a constellation is selected. Otherwise it
                        ' keeps its default of 0, which never equals -1, so the constellation test
                        ' further down fails and only the selected satellite gets station
                        ' visibility. A satellite with no constellation gets -1, which never
                        ' matches a selected constellation.
                        If SATELLITES(varLeft).satCons Is Nothing Then
                            ConsSatUp = -1
                        Else
                            ConsSatUp = SATELLITES(varLeft).satCons.conID
                        End If
                    End If
                    FonctionA = SATELLITES(varLeft).satPropagator
                    FonctionB = SATELLITES(varLeft).SatName


                    'satellite 
                    strOrbit = SATELLITES(varLeft).getOldOrbit(dblSimulationTime)
                    ' NewOrbit is local, so the maneuver form's shared orbit is left alone. The
                    ' track loops below overwrite it, so after this iteration it holds the last
                    ' sampled point, not the orbit at dblSimulationTime.
                    NewOrbit = SATELLITES(varLeft).getNewOrbit(dblSimulationTime)
                    strVelReal = SATELLITES(varLeft).getVel(dblSimulationTime)
                    strPosReal = SATELLITES(varLeft).getPos(dblSimulationTime)
                    'localisation 
                    strSolarisReal = SATELLITES(varLeft).getGeodeticPos(dblSimulationTime)

                    'eclipse ?
                    blnEclipse(intSatCnt) = Eclipse(strPosReal, dblSunVector)

                    ' The flag is cleared first and then set only inside the maneuver window. The
                    ' search starts one time step back, so a maneuver that falls on the current
                    ' step is still found.
                    blnManeuver(intSatCnt) = False
                    Next_Maneuver_Time(intSatCnt, dblSimulationTime - dblTimeStep, dblUpDateTime, blnNoManeuvers)
                    If Not blnNoManeuvers Then
                        ' The window is half open, from dblUpDateTime inclusive to dblUpDateTime +
                        ' dblTimeStep * ticks / 1000 exclusive, so a maneuver is flagged for at
                        ' most that span after its time.
                        If ((dblSimulationTime >= dblUpDateTime) And (dblSimulationTime < (dblUpDateTime + (dblTimeStep * ticks / 1000)))) Then blnManeuver(intSatCnt) = True
                    End If

                    ' Visibilité satellite station
                    If intSelectedSta <> -1 Then
                        ' Razel runs for the selected satellite and for members of the selected
                        ' constellation. Other satellites keep the blnEventVisibility value from
                        ' the previous iteration, and for them it is only read by the ISL budget
                        ' call below.
                        If intSatCnt = intSelectedSat Or ConsSatUp = intSelectedCons Then
                            Call Razel(strPosition, strPosReal, strVelReal, _
                                        dblSimulationTime, blnEventVisibility, strVisStatSta, strElevDot)

                            If blnEventVisibility = True Then

                                ' Raw visibility is narrowed by the station limits: elevation must
                                ' lie strictly between the minimum and the maximum, and range must
                                ' be below the maximum range. An elevation exactly equal to the
                                ' minimum counts as not visible.
                                If Not (strVisStatSta.elevation > getSta(intSelectedSta).staMinElevation And strVisStatSta.elevation < getSta(intSelectedSta).staMaxElevation And _
                                        strVisStatSta.range < getSta(intSelectedSta).staMaxRange) Then
                                    blnEventVisibility = False
                                End If
                            End If

                            ' Only constellation members that pass the station limits are listed,
                            ' so ConsDynamicDisplay shows the constellation's currently visible
                            ' satellites.
                            If ConsSatUp = intSelectedCons And blnEventVisibility = True Then
                                'On ajoute le sat à la constellation
                                TempSatCons(ConsSatsAdded) = SATELLITES(varLeft).SatName
                                ConsSatsAdded = ConsSatsAdded + 1
                            End If

                            'Ecriture des données
                            If intSatCnt = intSelectedSat Then
                                ' The next visibility search runs only when the station text does
                                ' not name this satellite yet, or names it but does not yet show
                                ' "Not visible". Once the text shows the satellite as not visible,
                                ' later frames reuse dblNextVisibility instead of searching again.
                                If blnEventVisibility = False And ((InStr(txtDynDisplaySta.Text, SATELLITES(varLeft).SatName, vbBinaryCompare) = 0 And SATELLITES(varLeft).satid = intSelectedSat) _
                                    Or (InStr(txtDynDisplaySta.Text, SATELLITES(varLeft).SatName, vbBinaryCompare) <> 0 And InStr(txtDynDisplaySta.Text, "Not visible", vbBinaryCompare) = 0)) Then
                                    dblNextVisibility = Next_visibility(NewOrbit, FonctionA, strPosition, getSta(intSelectedSta).staMinElevation, getSta(intSelectedSta).staMaxElevation, getSta(intSelectedSta).staMaxRange, dblSimulationTime + 1)
                                End If
                            End If
                        End If
                    End If


                    'Link
                    If Not LINKS(0) Is Nothing Then
                        ' The link loop runs inside the satellite loop and uses the module-level
                        ' Link variable as its cursor. Unselected non-ISL links compute their own
                        ' azimuth and elevation from their station and satellite. The selected
                        ' link reuses strVisStatSta, which is valid only for the selected
                        ' satellite and station.
                        For j = 0 To UBound(LINKS)
                            Link = LINKS(j)
                            'lien avec la station
                            If Link.linkType <> "ISL" Then
                                'autre lien
                                If Link.id <> intSelectedLink Then
                                    If Link.visibility(dblSimulationTime) Then 'visibility
                                        Call Razel(Link.Sta.staPos, Link.sat.getPos(dblSimulationTime), Link.sat.getVel(dblSimulationTime), _
                                                    dblSimulationTime, True, strVisStatSat, strElevDotSat)

                                        Call Link.calcBudget(dblSimulationTime, strVisStatSat)
                                    End If
                                Else
                                    'LIEN SELECTIONNE
                                    If intSelectedSat = intSatCnt And intSelectedSta = Link.IDsta Then
                                        ' blnFirstTime becomes True only when the selected link
                                        ' joins the selected satellite and station; both display
                                        ' routines receive it together with the Doppler value.
                                        blnFirstTime = True
                                        If blnEventVisibility Then 'visibility
                                            Call Link.calcBudget(dblSimulationTime, strVisStatSta)

                                            ' The Doppler factor is scaled by the link frequency,
                                            ' so dblDoppler is a frequency shift in the same unit
                                            ' as Link.frequency.
                                            dblDoppler = (Doppler(dblSimulationTime, strPosition, strVisStatSta, SATELLITES(varLeft).getVel(dblSimulationTime), SATELLITES(varLeft).getPos(dblSimulationTime)) * Link.frequency)

                                        End If
                                    End If
                                End If
                            Else
                                'ISL
                                ' The budget is skipped when both satellites share a position,
                                ' where the range between them would be zero. blnEventVisibility
                                ' stays the station's.
                                If Link.ISLvisLossCombo(dblSimulationTime, False) And Not Link.satsSharePosition Then Call Link.calcBudget(dblSimulationTime, strVisStatSta)
                            End If

                        Next j
                        ' The loop leaves Link pointing at the last entry, so it is reset to the
                        ' selected link before the display calls below read it.
                        Link = getLink(intSelectedLink)
                    End If


                    ' Write dynamic data on the screen 
                    If intSatCnt = intSelectedSat Then
                        ' Dynamic data display under 3D 2D view
                        Call SatDynamicDisplay(FonctionB, strPosReal, _
                                               strVelReal, NewOrbit, _
                                               strSolarisReal, blnEventVisibility, _
                                               blnFirstTime, dblDoppler, Link)

                        If intSelectedSta <> -1 Then
                            ' Dynamic data dislay station 2D view
                            Call StaDynamicDisplay(strStaName, FonctionB, blnEventVisibility, _
                                                   strVisStatSta, dblNextVisibility, Link, _
                                                   blnFirstTime, blnCalculerdB, dblDoppler)
                            ' The selected satellite's azimuth, elevation and range from the
                            ' station are kept in AER after the display is written.
                            AER = strVisStatSta
                        End If
                    End If

                    If selectedView = VIEW_2D Then
                        ' The 2D track is computed only when a backward or forward track length is
                        ' set, and each satellite's table is refilled from index 0 on every frame.
                        If (getsat(intSatCnt).satBTrackSize <> 0) Or (getsat(intSatCnt).satFTrackSize <> 0) Then
                            SatToBeUpdated = 0
                            ' Kepler's third law with Earth's gravitational parameter 398600.8
                            ' km³/s² gives the period in seconds, which is split into 48 steps and
                            ' converted to days. For a = 7000 km the period is about 5828 s, the
                            ' step about 121.4 s, or 0.001405 day.
                            dblPeriod = 2 * 3.14159265358979 * ((strOrbit.SemiMajor_Axis ^ 3 / 398600.8) ^ 0.5) / 48 / 86400
                            dblLastTrackStep(intSatCnt) = dblSimulationTime
                            ' One point is written per step from -satBTrackSize to +satFTrackSize.
                            ' With sizes 2 and 3 this gives 6 longitude and latitude points in
                            ' indices 0 to 5, where index 2 is the current time.
                            For intStarID = -getsat(intSatCnt).satBTrackSize To getsat(intSatCnt).satFTrackSize
                                'point = stardid * ribbon step
                                dblStep = dblSimulationTime + intStarID * dblPeriod
                                'position futur par approtation
                                Call Update_Orbit(FonctionA, dblStep, strOrbit, NewOrbit)

                                'passage coordonnées cartésienne
                                Call Kepler_to_PosVel(NewOrbit, strPosReal, strVelReal)
                                'passage geodique
                                Call gamma50_geodetic(dblStep, strPosReal, strSolarisReal)

                                'memorization table a 2 dim data
                                sngTrackTable(intSatCnt, SatToBeUpdated).X = strSolarisReal.lon
                                sngTrackTable(intSatCnt, SatToBeUpdated).Y = strSolarisReal.lat
                                SatToBeUpdated = SatToBeUpdated + 1
                            Next intStarID
                        End If

                    ElseIf selectedView = VIEW_3D Then
                        SatToBeUpdated = 0
                        ' The ribbon step is get_period divided by 100 and by 1440, so the 101
                        ' samples from -50 to +50 cover 100 steps centred on the current time.
                        dblPeriod = get_period(strOrbit) / 100 / 1440
                        ' This ribbon is always computed for every satellite, whatever its track
                        ' sizes, unlike the 2D track.
                        For intStarID = -50 To 50
                            'point = stardid * ribbon step
                            dblStep = dblSimulationTime + intStarID * dblPeriod
                            'position futur par approtation
                            Call Update_Orbit(FonctionA, dblStep, strOrbit, NewOrbit)

                            'passage coordonnées cartésienne
                            Call Kepler_to_PosVel(NewOrbit, strPosReal, strVelReal)

                            'memorization table a 2 dim data
                            dblOrbitTable(intSatCnt, SatToBeUpdated).X = strPosReal.X / 6378.137
                            dblOrbitTable(intSatCnt, SatToBeUpdated).Y = strPosReal.Y / 6378.137
                            dblOrbitTable(intSatCnt, SatToBeUpdated).Z = strPosReal.Z / 6378.137
                            SatToBeUpdated = SatToBeUpdated + 1
                        Next intStarID
                    End If
                End If

            Next varLeft
        End If

        ' Dynamique data constellation on left left frame
        If intSelectedSta <> -1 And intSelectedCons <> -1 Then
            ' The constellation summary needs both a station and a constellation, because
            ' membership was filtered by that station's visibility limits.
            Call ConsDynamicDisplay(strConName, ConsSatsAdded, TempSatCons)
        End If

        'Next Event
        SatEvent.Update()

        ' The form's GL rendering context is made current before drawing, so the 2D and 3D draw
        ' routines issue their calls to this window. The attitude and ground-station views paint
        ' through their own objects.
        Call wglMakeCurrent(m_intptrHandler, hGLRC)
        'affichage
        Select Case selectedView
            Case VIEW_ATTITUDE
                attsph.Paint()
            Case VIEW_2D
                Call gl_draw_2D()
            Case VIEW_3D
                Call gl_draw_3D()
            Case VIEW_GROUND_STATION
                gsv.Paint()
        End Select


        ' The guard is released only after drawing, and SetEnable then refreshes the controls'
        ' enabled state.
        Reqest = False
        Call SetEnable()
        Exit Sub
    End Sub

    Public Sub cmdOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOpen.Click
        ' The simulation is paused before any dialog opens, so frames stop advancing while the
        ' project is replaced.
        simulationState = PAUSE

        ' The save prompt appears when either stations or orbits exist; it is skipped only when
        ' both first entries are Nothing.
        If Not (STATIONS(0) Is Nothing And ORBITS(0) Is Nothing) Then
            Call AlreadySaved()
        End If

        ' IsNew is cleared before the dialog opens, so it is also False if the user cancels.
        basProject.IsNew = False

        On Error GoTo Err_Renamed

        ' look for configuration files to open

        With dlgMainOpen
            .CheckFileExists = True
            .CheckPathExists = True
            .ShowReadOnly = False
            .Filter = "XML files (*.xml)|*.xml"
            .Multiselect = False
            .Title = "Open Satorb project"
            .InitialDirectory = My.Application.Info.DirectoryPath

            If .ShowDialog = DialogResult.OK Then
                ' Contains matches anywhere in the path, so a name such as "MySatorb2012.xml" also
                ' triggers the warning. Both branches clear the lists and dynamic text the same
                ' way before loading.
                If .FileName.Contains("Satorb2012.xml") Then
                    If MessageBox.Show("This file may be used for documentation only, and would not be a valid SatOrb project. " & vbNewLine & _
                                        "Do you still want to continue ? ", "Warning", _
                                        MessageBoxButtons.YesNo, _
                                        MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        With Me
                            .lstSat.Items.Clear()
                            .txtDynDisplSat.Text = ""
                            .lstSta.Items.Clear()
                            .txtDynDisplaySta.Text = ""
                            .lstCons.Items.Clear()
                            .lstLink.Items.Clear()
                        End With
                        FileName = .FileName
                        OpenProject(False)
                    End If
                Else
                    With Me
                        .lstSat.Items.Clear()
                        .txtDynDisplSat.Text = ""
                        .lstSta.Items.Clear()
                        .txtDynDisplaySta.Text = ""
                        .lstCons.Items.Clear()
                        .lstLink.Items.Clear()
                    End With
                    FileName = .FileName
                    OpenProject(False)
                End If
            End If

            Call SetEnable()

        End With
        Exit Sub

Err_Renamed:
        ' Any error raised in this sub jumps here and the sub ends whatever the error number is.
        If Err.Number = 2 Then Exit Sub

    End Sub

    Public Sub OpenProject(ByVal blnStb As Boolean)
        Dim [When] As tUniversalTime
        Dim lIdx As Short

        intSelectedSat = -1
        intSelectedSta = -1
        intSelectedCons = -1
        intSelectedLink = -1

        ' With blnStb True only loadDatabase runs: the selections stay -1 and the title, date,
        ' lists and buttons are left as they were.
        If blnStb Then
            Call loadDatabase(FileName)
        Else
            Call loadDatabaseXML(FileName)
            Me.Text = "SatOrb 2012 -  " & sProjectName

            Call Convert_CNESJulian_Gregorian(dblSimulationStart, [When])
            ' The date is built as "dd/MM/yyyy HH:mm:ss" and parsed with the invariant culture, so
            ' it reads the same on any system locale. For example, 5 March 2012 at 14:07:09
            ' becomes "05/03/2012 14:07:09".
            txt_date_debut.Value = Date.ParseExact(Format([When].wDay, "00") & "/" & _
                                                Format([When].wMonth, "00") & "/" & _
                                                Format([When].wYear, "0000") & " " & _
                                                Format([When].wHour, "00") & ":" & _
                                                Format([When].wMinute, "00") & ":" & _
                                                Format([When].wSecond, "00"), "dd/MM/yyyy HH:mm:ss", Globalization.CultureInfo.InvariantCulture)

            ' The first entry of each array becomes the selection, so Update_Frame and the list
            ' highlighting below have a reference item. An empty array leaves its selection at -1.
            If Not SATELLITES(0) Is Nothing Then intSelectedSat = SATELLITES(0).satid
            If Not STATIONS(0) Is Nothing Then intSelectedSta = STATIONS(0).staid
            If Not CONSTELLATIONS(0) Is Nothing Then intSelectedCons = CONSTELLATIONS(0).conID
            If Not LINKS(0) Is Nothing Then intSelectedLink = LINKS(0).id

            refreshLists()

            ' The list refresh must come before these calls, because Update_Frame reads the
            ' selections and writes into the display text boxes.
            Update_Frame()
            Update_Frame()

            ' met les premiers éléments des listes en surbrillance quand ils existent, serviront de référence pour les actions courantes

            If intSelectedSat <> -1 Then
                With lstSat
                    ' TopIndex is the first visible row, which right after refreshLists is the
                    ' list's first item, matching the first array entry chosen above.
                    .SetSelected(.TopIndex, True)
                    .SelectedIndex = .TopIndex
                End With

                cmdModify_Sat.Enabled = True
                cmdRemove_Sat.Enabled = True

                cmdAnalyseMan.Enabled = True
                cmdAnalyseEph.Enabled = True
                cmdAnalyseAtt.Enabled = True
                cmdAnalyseCov.Enabled = True
                optView_3.Enabled = True
                ' Inside this branch intSelectedSat is already set, so the test reduces to a
                ' station being selected or at least two satellites existing (UBound above 0).
                If (intSelectedSat <> -1 And intSelectedSta <> -1) Or UBound(SATELLITES) > 0 Then
                    cmdLink_New.Enabled = True
                End If
            Else
                cmdModify_Sat.Enabled = False
                cmdRemove_Sat.Enabled = False
                cmdAnalyseMan.Enabled = False
                cmdAnalyseEph.Enabled = False
                cmdAnalyseAtt.Enabled = False
                cmdAnalyseCov.Enabled = False
                optView_3.Enabled = False
            End If

            If intSelectedSta <> -1 Then
                With lstSta
                    .SetSelected(.TopIndex, True)
                    .SelectedIndex = .TopIndex
                End With

                cmdModify_Sta.Enabled = True
                cmdRemove_Sta.Enabled = True
                optView_2.Enabled = True
            Else
                optView_2.Enabled = False
            End If

            If intSelectedSat <> -1 And intSelectedSta <> -1 Then
                cmdAnalyseAcc.Enabled = True
            Else
                cmdAnalyseAcc.Enabled = False
            End If

            If intSelectedCons <> -1 Then
                With lstCons
                    .SetSelected(.TopIndex, True)
                    .SelectedIndex = .TopIndex
                End With
                cmdModify_Cons.Enabled = True
                cmdRemove_Cons.Enabled = True
                optView_3.Enabled = True
            End If

            If intSelectedLink <> -1 Then
                ' The link is found by id, and its array index is used as the list index, which
                ' relies on lstLink listing links in LINKS order.
                For lIdx = 0 To UBound(LINKS)
                    If LINKS(lIdx).id = intSelectedLink Then
                        lstLink.SetSelected(lIdx, True)
                        lstLink.SelectedIndex = lIdx
                        Exit For
                    End If
                Next

                cmdLink_New.Enabled = True
                cmdModify_Link.Enabled = True
                cmdRemove_Link.Enabled = True
                cmdAnalyseLink.Enabled = True
            End If
        End If
    End Sub

    Public Sub cmdQuit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdQuit.Click
        Me.Close()
    End Sub


    Public Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
        Dim FileNameMeme As String
        FileNameMeme = ""
        On Error GoTo Err_Renamed
        simulationState = PAUSE
        With dlgMainSave
            .OverwritePrompt = True
            .CheckPathExists = False
            .CheckFileExists = False
            .Filter = "XML files (*.xml)|*.xml"
            .Title = "Save Satorb project as"
            ' par defaut, sauve le projet courant
            .FileName = FileName
            ' The dialog starts from the project folder with the current file name filled in, so
            ' pressing Save overwrites the current project after the overwrite prompt.
            .InitialDirectory = sProjectPath

            If .ShowDialog = DialogResult.OK Then
                ' The project name and the file saved to on New or Open follow the chosen file.
                FileName = .FileName
                ' Cancelling leaves FileName, the project name and the title unchanged, and
                ' nothing is written.
                sProjectName = extractProjectName(.FileName)
                Text = "SatOrb 2012 -  " & sProjectName
                saveDatabase(.FileName)
            End If
        End With
        Exit Sub

Err_Renamed:
        ' Error 2 resumes at the statement after the failing one; any other error ends the sub
        ' without saving further.
        If Err.Number = 2 Then
            Resume Next
        End If
    End Sub

    Public Sub cmdToolDate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdToolDate.Click
        frmDateConversion.Show()
    End Sub

    Public Sub cmdToolTle_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdToolTle.Click
        frmNoradTLE.Show()
    End Sub


End Class
