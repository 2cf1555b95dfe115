' Runs the main form's time loop, view switching and mouse handling on the OpenGL picture box.
' cmdFwd_Click starts a busy loop on the UI thread that moves dblSimulationTime forward or back by
' the milliseconds elapsed (from GetTickCount) and redraws each pass. The loop calls DoEvents, so
' other handlers can run during it, change simulationState or clear simloop. Pressing the time
' slider ends the loop and hands redrawing to the displayRefresh timer. Mouse handlers map pixels
' to a longitude/latitude grid and, by selectedView, steer the 3D camera, forward events to attsph
' or gsv, or select the nearest satellite or station.
Imports Tao.OpenGl
Imports Tao.Platform.Windows

Partial Class frmMain
    Inherits System.Windows.Forms.Form

    ' Composants de menu

    ' Composants d'affichage GL

    Private Sub simulationloop()

        ' Keyboard focus goes to the stop command before the loop takes over the UI thread.
        cmdStop.Focus()
        ' The loop ends only when some handler, run through DoEvents, sets simloop to False, as
        ' SimTrackBar_MouseDown does.
        While simloop
            TickNow = GetTickCount

            ' Milliseconds since the previous pass; TickLast must be set just before entry, as
            ' cmdFwd_Click does, or the first step jumps by a stale interval.
            ticks = TickNow - TickLast

            ' States other than REVERSE and FORWARD (such as RESET) leave the time unchanged and
            ' skip the redraw while the loop keeps spinning.
            Select Case simulationState
                Case REVERSE
                    ' dblTimeStep is in days per real second, so with a 60 s step and 500 ms
                    ' elapsed the time moves 60/86400 × 0.5 days, i.e. 30 simulated seconds.
                    dblSimulationTime = dblSimulationTime - (dblTimeStep * ticks / 1000)
                    Update_Frame()
                Case FORWARD
                    dblSimulationTime = dblSimulationTime + (dblTimeStep * ticks / 1000)
                    Update_Frame()
            End Select

            TickLast = TickNow
            ' Without this call no click or slider event would run, and simloop could never be
            ' cleared.
            Application.DoEvents()
        End While

    End Sub

    ''' <summary>
    ''' Reloads earthtexture from one of three maps chosen by the option buttons on
    ''' frmDisplaySettings; the night map is used whenever neither of the first two is checked.
    ''' </summary>
    Sub ChangeEarthTexture()
        With frmDisplaySettings
            Dim c_strChemin_Texture As String

            If .optMap_0.Checked Then
                c_strChemin_Texture = My.Application.Info.DirectoryPath & "\Data\Maps\earth_natural_2048.jpg"
                LoadTextureFromFile(c_strChemin_Texture, earthtexture)
            ElseIf .optMap_1.Checked Then
                c_strChemin_Texture = My.Application.Info.DirectoryPath & "\Data\Maps\earth_lessice_2048.jpg"
                LoadTextureFromFile(c_strChemin_Texture, earthtexture)
            Else
                c_strChemin_Texture = My.Application.Info.DirectoryPath & "\Data\Maps\earth_night_2048.jpg"
                LoadTextureFromFile(c_strChemin_Texture, earthtexture)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Builds one CStar per text line and fills stars from index 0 in file order; the stars array
    ''' must already hold at least as many slots as the file has lines. A missing file leaves stars
    ''' unchanged.
    ''' </summary>
    Sub readStars(ByVal sPath As String)
        Dim strLigne As String
        Dim index As Integer = 0
        Dim nbStar As Integer = 0
        Dim objStream As IO.StreamReader
        Dim s As CStar

        If IO.File.Exists(sPath) = True Then
            objStream = New IO.StreamReader(sPath)
            Do While objStream.EndOfStream = False
                strLigne = objStream.ReadLine()
                s = New CStar()
                s.initStarFromLine(strLigne)
                stars(index) = s
                index += 1         'incrémente l'index tabObjects
                nbStar += 1        'incrémente le nb lu
            Loop
            objStream.Close()
        End If
    End Sub

    ''' <summary>
    ''' Actions déterminées dans le simulateur et dépendant du temps (dont rafraichissement affichage)
    ''' </summary>
    Private Sub displayRefresh_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles displayRefresh.Tick
        ' Redraws on the timer while the simulation loop is stopped, e.g. during slider scrubbing.
        Update_Frame()
    End Sub

    Private Sub picMap_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles picMap.DoubleClick
        gsv.DblClick()
        Update_Frame()
    End Sub

    Private Sub picMap_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picMap.MouseDown

        ' MouseButtons.Left (&H100000) gives 1, Right gives 2, Middle gives 4; likewise Shift,
        ' Control, Alt give 1, 2, 4 in the next line.
        Dim MouseButton As Short = e.Button \ &H100000
        Dim KeyPress As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        ' Pixels become grid degrees: with a 720-pixel-wide box, e.X = 360 gives 0, and with a
        ' 360-pixel-high box, e.Y = 0 gives 90 and e.Y = 360 gives -90. Int floors both.
        Dim X As Single = Int(e.X * (360 / picMap.ClientRectangle.Width) - 180)
        Dim Y As Single = Int(90.0# - e.Y * (180 / picMap.ClientRectangle.Height))

        Select Case selectedView
            Case VIEW_3D

                ' Left press stores the rotation drag origin, right press the zoom drag origin;
                ' picMap_MouseMove consumes both.
                If (MouseButton = 1) Then

                    sngViewFormerX = X
                    sngViewFormerY = Y

                ElseIf (MouseButton = 2) Then

                    sngZoomFormerY = Y

                End If

            Case VIEW_ATTITUDE
                attsph.MouseDown(MouseButton, KeyPress, X, Y)
            Case VIEW_GROUND_STATION
                gsv.MouseDown(MouseButton, KeyPress, X, Y)
            Case VIEW_2D

                ' Distances are squared degrees, whose largest value on the grid is 360² + 180² =
                ' 162000. The station start is one higher, so with no objects at all the satellite
                ' branch is taken and fails the 50 test.
                Dim distCentreFenetreMinSat As Double = 162000.0#
                Dim identMinSat As Short
                Dim SatId As Short

                Dim distCentreFenetreMinStation As Double = 162001.0#
                Dim identMinStation As Short
                Dim StationId As Short

                ' Satellites
                If SATELLITES(0) IsNot Nothing Then
                    For SatId = 0 To UBound(SATELLITES)
                        Dim distCentreFenetre As Double = (SATELLITES(SatId).getGeodeticPos(dblSimulationTime).lon - X) ^ 2 + (SATELLITES(SatId).getGeodeticPos(dblSimulationTime).lat - Y) ^ 2
                        If distCentreFenetre < distCentreFenetreMinSat Then
                            distCentreFenetreMinSat = distCentreFenetre
                            identMinSat = SATELLITES(SatId).satid
                        End If
                    Next
                End If

                ' Stations
                If STATIONS(0) IsNot Nothing Then
                    For StationId = 0 To UBound(STATIONS)
                        Dim distCentreFenetre As Double = (STATIONS(StationId).staPos.lon - X) ^ 2 + (STATIONS(StationId).staPos.lat - Y) ^ 2

                        If distCentreFenetre < distCentreFenetreMinStation Then
                            distCentreFenetreMinStation = distCentreFenetre
                            identMinStation = STATIONS(StationId).staid
                        End If
                    Next
                End If

                ' The nearer kind wins. It is selected only within 50 squared degrees (about 7°
                ' radius) and only on a left click.
                If distCentreFenetreMinSat < distCentreFenetreMinStation Then
                    If distCentreFenetreMinSat < 50 Then      'pour permettre de clicker n'importe où sur le monde
                        If MouseButton = 1 Then
                            ' Walks list rows by the same index as SATELLITES and selects the row
                            ' whose array entry carries the nearest satid.
                            For SatId = 0 To (lstSat.Items.Count - 1)
                                If SATELLITES(SatId).satid = identMinSat Then
                                    lstSat.SetSelected(SatId, True)
                                    lstSat.SelectedIndex = SatId
                                    Exit For
                                End If
                            Next SatId
                        End If
                    End If

                Else
                    If distCentreFenetreMinStation < 50 Then      'pour permettre de clicker n'importe où sur le monde
                        If MouseButton = 1 Then
                            For StationId = 0 To (lstSta.Items.Count - 1)
                                If STATIONS(StationId).staid = identMinStation Then
                                    lstSta.SetSelected(StationId, True)
                                    lstSta.SelectedIndex = StationId
                                    Exit For
                                End If
                            Next StationId
                        End If
                    End If
                End If
        End Select

    End Sub

    '*****************************************************
    Private Sub picMap_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picMap.MouseMove

        Dim MouseButton As Short = e.Button \ &H100000
        Dim KeyPress As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = Int(e.X * (360 / picMap.ClientRectangle.Width) - 180)
        Dim Y As Single = Int(90.0# - e.Y * (180 / picMap.ClientRectangle.Height))

        Select Case selectedView

            Case VIEW_3D

                If (MouseButton = 1) Then

                    ' A drag of 50 grid degrees turns the view by one radian. phi is clamped to
                    ' ±π/2 so the eye cannot pass over a pole; psi wraps into 0..2π.
                    phi = phi + (sngViewFormerY - Y) / 50
                    psi = psi + (X - sngViewFormerX) / 50

                    If (phi > (90 * 3.14159265358979 / 180)) Then phi = (90 * 3.14159265358979 / 180)
                    If (phi < -(90 * 3.14159265358979 / 180)) Then phi = -(90 * 3.14159265358979 / 180)

                    If (psi > (2 * 3.14159265358979)) Then psi = psi - (2 * 3.14159265358979)
                    If (psi < 0) Then psi = psi + (2 * 3.14159265358979)

                    sngViewFormerX = X
                    sngViewFormerY = Y

                    Update_Frame()

                ElseIf (MouseButton = 2) Then

                    ' Dragging upward raises Y and shrinks the eye distance (zoom in) by one unit
                    ' per 20 grid degrees, never below 2.
                    distance_oeil = distance_oeil + (sngZoomFormerY - Y) / 20
                    If distance_oeil < 2 Then distance_oeil = 2
                    sngZoomFormerY = Y
                    Update_Frame()

                End If

                ' The eye position is rebuilt from spherical angles on every move in the 3D view,
                ' even with no button pressed.
                OeilX = CSng(distance_oeil * Math.Cos(phi) * Math.Cos(psi))
                OeilY = CSng(distance_oeil * Math.Sin(phi))
                OeilZ = CSng(distance_oeil * Math.Cos(phi) * Math.Sin(psi))
            Case VIEW_ATTITUDE
                attsph.MouseMove(MouseButton, KeyPress, X, Y)
            Case VIEW_GROUND_STATION
                gsv.MouseMove(MouseButton, KeyPress, X, Y)
                ' The ground-station view is redrawn only while a button is held.
                If MouseButton = 2 Or MouseButton = 1 Then
                    Update_Frame()
                End If
        End Select
    End Sub

    Private Sub picMap_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picMap.MouseUp
        Dim MouseButton As Short = e.Button \ &H100000
        Dim KeyPress As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = Int(e.X * (360 / picMap.ClientRectangle.Width) - 180)
        Dim Y As Single = Int(90.0# - e.Y * (180 / picMap.ClientRectangle.Height))

        ' Only the attitude view receives mouse-up.
        If selectedView = VIEW_ATTITUDE Then attsph.MouseUp(MouseButton, KeyPress, X, Y)
    End Sub

    Private Sub picMap_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picMap.Paint

        ' Nothing is drawn before initialization. The GL context is bound to this window before
        ' the view-specific drawing runs.
        If blnSimulationInitialized = True Then
            ' Active le contexte de rendu courant. 
            Wgl.wglMakeCurrent(m_intptrHandler, CType(hGLRC, IntPtr))

            ' Gérer l'affichage de la vue
            Select Case (selectedView)
                Case VIEW_ATTITUDE
                    attsph.Paint()
                Case VIEW_2D
                    gl_draw_2D()
                Case VIEW_3D
                    gl_draw_3D()
                Case VIEW_GROUND_STATION
                    gsv.Paint()
            End Select
        End If

    End Sub

    '**********************************************************************
    ' Routine appelée après un déplacement de la vue 2D
    '**********************************************************************
    Private Sub optView_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optView_0.CheckedChanged

        ' Change events raised while the form is initializing are ignored. The GL window is
        ' resized for the new view between two redraws.
        If bInitialization Then Exit Sub

        If sender.Checked Then
            selectedView = VIEW_2D

            ' Demander un refresh de l'image

            Update_Frame()
            basGraphics.resizeGLWindow(picMap.Width, picMap.Height)

            Update_Frame()
        End If
    End Sub

    Private Sub optView_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optView_1.CheckedChanged
        If bInitialization Then Exit Sub

        If sender.Checked Then
            selectedView = VIEW_3D

            Update_Frame()
            basGraphics.resizeGLWindow(picMap.Width, picMap.Height)

            Update_Frame()
        End If
    End Sub

    Private Sub optView_2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optView_2.CheckedChanged
        If bInitialization Then Exit Sub

        If sender.Checked Then
            selectedView = VIEW_GROUND_STATION

            Update_Frame()
            basGraphics.resizeGLWindow(picMap.Width, picMap.Height)

            Update_Frame()
        End If
    End Sub

    ''' <summary>
    ''' Unlike the other views, selecting the attitude view does not resize the GL window.
    ''' </summary>
    Private Sub optView_3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optView_3.CheckedChanged
        If bInitialization Then Exit Sub

        If sender.Checked Then
            selectedView = VIEW_ATTITUDE

            Update_Frame()

        End If
    End Sub

    Private Sub SimTrackBar_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles SimTrackBar.Leave
        ' Leaving the slider recentres the thumb and re-arms blnSlider, so the next press captures
        ' a fresh base time.
        SimTrackBar.Value = SimTrackBar.Maximum / 2
        blnSlider = True
    End Sub

    Private Sub SimTrackBar_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SimTrackBar.MouseDown
        ' Défilement du slider, on ne met pas à jour la simulation
        If blnSlider Then
            ' Clearing simloop makes the running loop exit at its next check, and the timer takes
            ' over redrawing. The base time is captured once per arming.
            simloop = False
            displayRefresh.Start()
            dblSliderTime = dblSimulationTime
            blnSlider = False
        End If
    End Sub

    Private Sub SimTrackBar_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles SimTrackBar.Scroll

        ' Each slider unit is 1/1440 day, one minute, measured from the centre: with Maximum 200
        ' and Value 130 the time is base plus 30 minutes.
        dblSimulationTime = dblSliderTime + (SimTrackBar.Value - SimTrackBar.Maximum / 2) / 1440
        Update_Frame()
    End Sub

    ''' <summary>
    ''' Runs on LostFocus, not on each edit. It sets both the start and current time from the
    ''' picker, and RESET stops the loop from stepping time.
    ''' </summary>
    Private Sub txt_date_debut_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_date_debut.LostFocus
        Dim tm_start_date As tUniversalTime

        ' Conversion de la date de début donnée en date CNES
        With tm_start_date
            .wYear = Microsoft.VisualBasic.DateAndTime.Year(txt_date_debut.Value)
            .wMonth = Microsoft.VisualBasic.DateAndTime.Month(txt_date_debut.Value)
            .wDay = Microsoft.VisualBasic.DateAndTime.Day(txt_date_debut.Value)
            .wHour = Microsoft.VisualBasic.DateAndTime.Hour(txt_date_debut.Value)
            .wMinute = Microsoft.VisualBasic.DateAndTime.Minute(txt_date_debut.Value)
            .wSecond = Microsoft.VisualBasic.DateAndTime.Second(txt_date_debut.Value)
        End With

        dblSimulationStart = Convert_Gregorian_CNESJulian(tm_start_date)
        dblSimulationTime = dblSimulationStart

        Update_Date(dblSimulationTime)
        simulationState = RESET

    End Sub

    Private Sub frmMain_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        frmFirst.Hide()
    End Sub

    Private Sub cmdNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNew.Click
        ' AlreadySaved is called only when the current project is not flagged new.
        If Not basProject.IsNew Then
            AlreadySaved()
        End If
        basProject.IsNew = False
        NewProject()
    End Sub

    '------------------------------------------------------------------------------------
    Private Sub updwTimeStep_SelectedItemChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles updwTimeStep.SelectedItemChanged
        Dim strData As String

        ' The last two characters of the spinner text are dropped as a unit suffix. For example,
        ' "60 s" gives 60/86400 days per second, then the stored satellite results are cleared.
        strData = updwTimeStep.Text
        strData = Strings.Left(strData, Len(strData) - 2)
        dblTimeStep = CDbl(strData) / 86400

        clearSatResults()
    End Sub
    Private Sub lblDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblDate.Click

    End Sub

    Private Sub cmdFwd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFwd.Click

        ' If the loop is already running (this click arrived through DoEvents), only the direction
        ' changes, avoiding a nested loop. Otherwise the call does not return until simloop is
        ' cleared.
        If simloop Then
            simulationState = FORWARD
        Else
            TickLast = GetTickCount
            simulationState = FORWARD
            simloop = True
            displayRefresh.Stop()
            simulationloop()
        End If

    End Sub
    Private Sub cmdNew_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNew.CheckedChanged

    End Sub

    Private Sub bt_about_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_about.Click
        frmAPropos.ShowDialog(Me)
    End Sub
End Class
