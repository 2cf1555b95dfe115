' Runs the main window of an orbit simulator: it draws the star background in OpenGL, sets up the
' window's OpenGL pixel format, and handles the buttons and lists for satellites, stations,
' constellations and links. The lists and the shared selection variables in basDeclaration are
' kept in step. Each list handler turns the clicked row into an id, stores it, then redraws
' through Update_Frame. Code that rebuilds lists raises basProject.bInitialization first, because
' every list handler returns at once while that flag is set. The simulation buttons share simloop,
' simulationState and the displayRefresh timer. They either step basProject.dblSimulationTime by
' dblTimeStep or hand control to simulationloop.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Tao.OpenGl
Imports Tao.Platform.Windows

Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Places each star on a sphere of radius 30000 from its precomputed sines and cosines. Stars
    ''' whose Mg is above 300 become grey points; the rest become textured halo quads. Texturing is
    ''' switched per star, so the GL texture state after the loop is whatever the last star needed.
    ''' </summary>
    Public Sub gl_draw_stars()
        Dim i As Integer
        Dim mag_pog As Double
        Dim star_halo_size As Double

        Gl.glBindTexture(Gl.GL_TEXTURE_2D, 17)
        For i = 0 To NB_STARS - 1
            If (stars(i).Mg > 300) Then
                ' Brightness falls off linearly with Mg. For example, Mg 400 gives 0.84 and Mg 800
                ' gives 0.16, so a higher Mg draws a dimmer point.
                mag_pog = (-0.0017 * stars(i).Mg + 1.52)
                ' Plain points must be drawn untextured, so texturing is turned off here and
                ' turned back on in the halo branch.
                Gl.glDisable(Gl.GL_TEXTURE_2D)
                Gl.glColor4f(mag_pog, mag_pog, mag_pog, 1)
                Gl.glBegin(Gl.GL_POINTS)
                ' The unit direction is (sinAsc*cosDec, sinDec, cosAsc*cosDec), scaled to 30000.
                ' Here x and z come from the right-ascension angle and y from the declination.
                Gl.glVertex3f(30000 * stars(i).sinAsc * stars(i).cosDec, 30000 * stars(i).sinDec, 30000 * stars(i).cosAsc * stars(i).cosDec)
                Gl.glEnd()
            Else
                ' Half-width of the halo quad shrinks as Mg grows. For example, Mg 0 gives 158 and
                ' Mg 300 gives 80, the smallest size this branch can reach.
                star_halo_size = 158 - (0.26 * stars(i).Mg)
                Gl.glEnable(Gl.GL_TEXTURE_2D)
                Gl.glBindTexture(Gl.GL_TEXTURE_2D, tx_halo)
                Gl.glColor4f(1, 1, 1, 1)
                Gl.glPushMatrix()
                ' The push and pop pair keeps this translation and the two rotations local to one
                ' star, so they do not build up across the loop.
                Gl.glTranslated(30000 * stars(i).sinAsc * stars(i).cosDec, 30000 * stars(i).sinDec, 30000 * stars(i).cosAsc * stars(i).cosDec)
                ' Angles are stored in radians and converted to degrees for glRotated. The quad is
                ' turned by the star's Ad about Y and then by phi about X, so it lies across the
                ' line of sight.
                Gl.glRotated(stars(i).Ad * 180 / 3.14159265358979, 0, 1, 0)
                Gl.glRotated(phi * 180 / 3.14159265358979, 1, 0, 0)
                Gl.glBegin(Gl.GL_QUADS)
                ' Texture corners are matched to quad corners so the halo image appears upright
                ' over the star position.
                Gl.glTexCoord2f(0, 1)
                Gl.glVertex3f(-star_halo_size, -star_halo_size, 0)
                Gl.glTexCoord2f(0, 0)
                Gl.glVertex3f(-star_halo_size, star_halo_size, 0)
                Gl.glTexCoord2f(1, 0)
                Gl.glVertex3f(star_halo_size, star_halo_size, 0)
                Gl.glTexCoord2f(1, 1)
                Gl.glVertex3f(star_halo_size, -star_halo_size, 0)
                Gl.glEnd()
                Gl.glPopMatrix()
            End If
        Next i
    End Sub

    ''' <summary>
    ''' hDC is the device context of the window that will host the GL context. The format must be
    ''' chosen and set before a rendering context can be created on that DC.
    ''' </summary>
    Public Sub setupPixelFormat(ByVal hDC As Integer)
        Dim pfd As Gdi.PIXELFORMATDESCRIPTOR
        Dim pixelFormat As Short
        ' This function implements a standard pixel format for OpenGL.
        ' Basically, it simply sets a pixel format structure up, and
        ' lets Windows choose a pixel format to match the description
        ' that we passed to ChoosePixelFormat().
        ' The main attributes set in the pixel format descriptor structure
        ' is that we want the OpenGL pixel format to support a window,
        ' and support full color, and a double buffer (for flicker free
        ' animation).
        pfd.nSize = Len(pfd)
        ' Next we fill the PFD form the various attributes that we desire.
        pfd.nVersion = 1 ' The version of this PFD
        ' Support a standard OpenGL in a double buffered window format
        ' (The GDI_DRAW_TO_WINDOW and GDI_SUPPORT_OPENGL flags are necessary,
        ' and GDI_DOUBLE_BUFFER gives us our double buffer support).
        pfd.dwFlags = Gdi.PFD_DRAW_TO_WINDOW Or Gdi.PFD_SUPPORT_OPENGL Or Gdi.PFD_DOUBLEBUFFER
        pfd.iPixelType = Gdi.PFD_TYPE_RGBA ' Support full color mode
        pfd.cColorBits = 24 ' Select a 24-bit color mode for the screen
        pfd.cDepthBits = 24 ' Select a 24-bit depth buffer for the screen
        pfd.iLayerType = Gdi.PFD_MAIN_PLANE ' This is the main drawing plane
        ' ChoosePixelFormat returns the index of the closest format the driver offers. The actual
        ' depth or colour bits may differ from the requested 24.
        pixelFormat = Gdi.ChoosePixelFormat(hDC, pfd)
        ' Here is where Windows tries to find the best match for our
        ' requested pixel format.
        Gdi.SetPixelFormat(hDC, pixelFormat, pfd)
        Exit Sub
    End Sub

    Private Sub cmdCons_New_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCons_New.Click
        frmNewConstellation.Show()
    End Sub

    Private Sub cmdLink_New_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdLink_New.Click
        basLink.IsNew = True
        ' VB And binds tighter than Or, so the form opens when both a satellite and a station are
        ' selected, or when SATELLITES has an upper bound above 0, whatever the selection.
        If (basDeclaration.intSelectedSat <> (0 - 1)) And (basDeclaration.intSelectedSta <> (0 - 1)) Or (UBound(basProject.SATELLITES) > 0) Then
            frmRFLink.Show()
        End If
    End Sub

    Private Sub cmdModify_Cons_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdModify_Cons.Click
        If basDeclaration.intSelectedCons <> (0 - 1) Then
            frmModifyConstellation.Show()
        End If
    End Sub

    Private Sub cmdModify_Link_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdModify_Link.Click
        Dim f_RFUp As frmRFUplink
        Dim f_RFDn As frmRFDownlink
        Dim f_ISL As frmISLink

        ' The guard uses the list's own selection, but the link that gets edited is looked up by
        ' intSelectedLink. The two agree only if lstLink_SelectedIndexChanged has run for the
        ' current row.
        If (lstLink.SelectedIndex <> -1) Then        ' there is a Link to modify
            basLink.IsNew = False
            ' All three editor forms are constructed while bInitialization is True, so that any
            ' list handlers in this class fired during construction return early. Only the form
            ' that matches the link's linkType is shown.
            basProject.bInitialization = True
            f_RFUp = New frmRFUplink
            f_RFDn = New frmRFDownlink
            f_ISL = New frmISLink
            basProject.bInitialization = False
            Select Case basProject.getLink(basDeclaration.intSelectedLink).linkType
                Case "Uplink"
                    f_RFUp.Show()
                Case "Downlink"
                    f_RFDn.Show()
                Case "ISL"
                    f_ISL.Show()
            End Select

            Update_Frame()
        End If

    End Sub

    Private Sub cmdModify_Sat_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdModify_Sat.Click
        Dim f_Sat2 As frmSatellite

        ' intSelectedSat holds a satellite id, with -1 meaning nothing is selected. IsNew = False
        ' tells the satellite form to edit rather than create.
        If basDeclaration.intSelectedSat <> (0 - 1) Then
            basSatellite.IsNew = False
            basProject.bInitialization = True
            f_Sat2 = New frmSatellite
            basProject.bInitialization = False
            f_Sat2.Show()
        End If
    End Sub

    Private Sub cmdModify_Sta_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdModify_Sta.Click
        If basDeclaration.intSelectedSta <> (0 - 1) Then
            basDeclaration.blnIsNewSta = False
            frmStation.Show()
        End If
    End Sub

    Private Sub cmdOneBack_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOneBack.Click
        ' Stepping one frame stops continuous running and restarts the display timer, so the scene
        ' is redrawn without advancing time. The time then moves by one dblTimeStep, which is
        ' 1/1440 of a day, one minute, after NewProject.
        simloop = False
        displayRefresh.Start()
        basProject.dblSimulationTime = basProject.dblSimulationTime - dblTimeStep

        Update_Frame()

    End Sub

    Private Sub cmdOneFwd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOneFwd.Click
        simloop = False
        displayRefresh.Start()
        basProject.dblSimulationTime = basProject.dblSimulationTime + dblTimeStep
        Update_Frame()

    End Sub

    Public Sub cmdPause_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPause.Click
        ' Pause only changes state and restarts displayRefresh. Simulation time is left where it
        ' stopped.
        simloop = False
        simulationState = PAUSE
        displayRefresh.Start()

    End Sub

    Private Sub cmdRemove_Cons_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRemove_Cons.Click
        Dim blnRemove As Boolean

        Dim response As Short

        If basDeclaration.intSelectedCons <> -1 Then
            ' Yes removes the constellation together with its satellites, No removes only the
            ' constellation, and Cancel aborts before anything changes.
            response = MsgBox("Do you want also to remove the satellites ?", MsgBoxStyle.Question Or MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Exclamation, "Warning!")
            If response = MsgBoxResult.Cancel Then
                Exit Sub
            End If
            If response = MsgBoxResult.Yes Then
                blnRemove = True
            Else : blnRemove = False
            End If

            basProject.removeConstellation(basDeclaration.intSelectedCons, blnRemove)

            System.Windows.Forms.Application.DoEvents()
            ' After removal the New Link button is enabled again when a satellite is still
            ' selected and either more than one satellite slot exists or a station is selected.
            ' Otherwise the view option optView_3 is disabled.
            If (basDeclaration.intSelectedSat <> (0 - 1)) And ((UBound(basProject.SATELLITES) > 0) Or (basDeclaration.intSelectedSta <> (0 - 1))) Then
                cmdLink_New.Enabled = True
            Else
                Me.optView_3.Enabled = False
            End If
            ' Lists are rebuilt under bInitialization so that the SelectedIndexChanged handlers
            ' return early and do not read half-built arrays.
            basProject.bInitialization = True
            basProject.refreshLists()
            Update_Frame()
            basProject.bInitialization = False
        End If
    End Sub

    Sub cmdRemove_Link_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRemove_Link.Click
        Dim linkID As Short
        Dim response As Short
        Dim linkname As String

        If (lstLink.SelectedIndex <> -1) Then        ' there is a link to remove
            ' The list row indexes LINKS directly, so lstLink must list links in the same order as
            ' the LINKS array.
            linkname = basProject.LINKS(lstLink.SelectedIndex).LinkName
            linkID = basProject.LINKS(lstLink.SelectedIndex).id
            response = CShort(MsgBox("Remove " & linkname, MsgBoxStyle.OkCancel, "Confirmation"))
            If (response = MsgBoxResult.Ok) Then
                basProject.removeLink(linkID)
                ' The Activated handler is reused to rebuild every list and redraw after the
                ' removal.
                frmMain_Activated(Me, New System.EventArgs())
            End If
        End If
    End Sub

    Private Sub cmdRemove_Sat_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRemove_Sat.Click
        Dim response As Short
        Dim satname As String

        If basDeclaration.intSelectedSat <> (0 - 1) Then
            ' The name shown comes from the list row, while removal uses the id held in
            ' intSelectedSat.
            satname = basProject.SATELLITES(lstSat.SelectedIndex).SatName
            response = CShort(MsgBox("Remove " & satname & " satellite?", MsgBoxStyle.OkCancel, "Confirmation"))
            Select Case response
                Case MsgBoxResult.Ok
                    basProject.removeSatellite(basDeclaration.intSelectedSat)
                    ' Listeners subscribed to SatEvent are notified, because the station list is
                    ' part of the same satellite-change notification.
                    basSatellite.SatEvent.SatellitesChanged()

                    frmMain_Activated(Me, New System.EventArgs())
            End Select
        End If

        ' When the selection ends up empty, the view that needs a selected satellite (optView_3)
        ' is disabled.
        If (basDeclaration.intSelectedSat = (0 - 1)) Then
            Me.optView_3.Enabled = False
        End If

    End Sub

    Private Sub cmdRemove_Sta_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRemove_Sta.Click
        Dim response As Short

        If basDeclaration.intSelectedSta <> (0 - 1) Then
            response = CShort(MsgBox("Remove " & basProject.getSta(basDeclaration.intSelectedSta).StaName & " station?", MsgBoxStyle.OkCancel, "Confirmation"))
            Select Case response
                Case MsgBoxResult.Ok
                    basProject.removeStation(basDeclaration.intSelectedSta)
                    basSatellite.SatEvent.SatellitesChanged()
                    frmMain_Activated(Me, New System.EventArgs())
            End Select
        End If


        ' With no station selected, the station-dependent view option is disabled.
        If (basDeclaration.intSelectedSta = (0 - 1)) Then
            Me.optView_2.Enabled = False
        End If

    End Sub

    Private Sub cmdReverse_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReverse.Click
        ' If the loop is already running, only the direction changes and the running loop picks up
        ' the new state. Otherwise the loop is started below.
        If simloop Then
            simulationState = REVERSE
            Exit Sub
        End If
        ' TickLast holds the tick count that the loop measures elapsed real time from. The refresh
        ' timer is stopped because simulationloop then drives the drawing itself.
        TickLast = basDeclaration.GetTickCount
        simulationState = REVERSE
        simloop = True
        displayRefresh.Stop()
        simulationloop()

    End Sub

    Private Sub cmdSat_New_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSat_New.Click
        Dim f_Sat2 As frmSatellite

        ' Any error while building the form jumps to the handler, which only asserts in debug
        ' builds and then leaves the Sub.
        On Error GoTo cmdSat_New_Click_Error
        basSatellite.IsNew = True

        basProject.bInitialization = True
        f_Sat2 = New frmSatellite
        basProject.bInitialization = False
        f_Sat2.Show()

        Exit Sub

cmdSat_New_Click_Error:

        Debug.Assert(0)


    End Sub

    Private Sub cmdSta_New_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSta_New.Click
        basDeclaration.blnIsNewSta = True

        frmStation.Show()

    End Sub

    Public Sub cmdStop_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdStop.Click
        ' Stop is a reset: time returns to dblSimulationStart and the frame is redrawn at that
        ' instant.
        simloop = False
        simulationState = RESET
        displayRefresh.Start()
        basProject.dblSimulationTime = basProject.dblSimulationStart
        Update_Frame()

    End Sub

    Private Sub frmMain_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
        ' Every time the window is activated, for example after closing an editor form, the lists
        ' are rebuilt under the flag and the frame is redrawn.
        basProject.bInitialization = True
        basProject.refreshLists()
        Update_Frame()
        basProject.bInitialization = False
    End Sub

    Private Sub frmMain_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.GotFocus
        Update_Frame()
    End Sub

    ''' <summary>
    ''' Initialises the project data and marks the simulation as not yet set up. frmMain_Load sets
    ''' blnSimulationInitialized to True later.
    ''' </summary>
    Private Sub Form_Initialize_Renamed()
        basProject.init()
        blnSimulationInitialized = False

    End Sub

    ''' <summary>
    ''' Creates the attitude sphere and the ground station view. It fills the axis and orientation
    ''' combo boxes on the settings form, then sets the default principal and optional axis and
    ''' orientation. resetTraces runs after each change so that no trace mixes two settings.
    ''' </summary>
    Public Sub LoadAttSphere()
        Dim myattsph As CAttitudeSphere
        Dim i As Short
        Dim myfrmset As frmDisplaySettings

        attsph = New CAttitudeSphere
        frmFirst.ShowProgress(84)
        gsv = New CGroundStationView
        ' When a first satellite exists but none is selected, index 0 becomes the selection, so
        ' the attitude sphere starts with a satellite.
        If Not IsNothing(basProject.SATELLITES(0)) And basDeclaration.intSelectedSat = -1 Then
            basDeclaration.intSelectedSat = 0
        End If
        myattsph = attsph
        myattsph.init_variables()

        myfrmset = frmDisplaySettings

        With myfrmset
            For i = 0 To myattsph.getAxisUbound
                .cmbPrinAxis.Items.Add((myattsph.getAxis(i)))
                .cmbOptAxis.Items.Add((myattsph.getAxis(i)))
            Next i
            For i = 0 To myattsph.getOrientationUbound
                ' Orientation 3 needs a station and orientation 4 needs a satellite, so each is
                ' skipped by moving i past it. With neither present, i goes from 3 to 4 and then
                ' to 5, and both are left out of the combos.
                If i = 3 And IsNothing(basProject.STATIONS(0)) Then
                    i = i + 1
                End If
                If i = 4 And IsNothing(basProject.SATELLITES(0)) Then
                    i = i + 1
                End If
                .cmbPrinOrient.Items.Add((myattsph.getOrientation(i)))
                .cmbOptOrient.Items.Add((myattsph.getOrientation(i)))
            Next i
            ' The ID combo boxes stay hidden until an orientation that needs an object is chosen.
            .cmbPrinID.Visible = False
            .cmbOptID.Visible = False
        End With

        ' Defaults are principal axis 5 with orientation 0, and optional axis 0 with orientation
        ' 5. Each combo's text is set to match the value just stored.
        myattsph.prinAxis = myattsph.getAxis(5)
        My.Forms.frmDisplaySettings.cmbPrinAxis.Text = attsph.prinAxis
        myattsph.resetTraces()
        myattsph.prinOrient = myattsph.getOrientation(0)
        myfrmset.cmbPrinOrient.Text = attsph.prinOrient
        myattsph.resetTraces()
        myattsph.optAxis = myattsph.getAxis(0)
        myfrmset.cmbOptAxis.Text = attsph.optAxis
        myattsph.resetTraces()
        myattsph.optOrient = myattsph.getOrientation(5)
        myfrmset.cmbOptOrient.Text = attsph.optOrient
        myattsph.resetTraces()
        myfrmset = Nothing

    End Sub

    Public Sub frmMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim i As Short
        Dim j As Short


        ' On any error the debug build asserts, then Resume Next continues with the statement
        ' after the one that failed, so loading goes on.
        On Error GoTo frmMain_Load_Error
        ' The splash form is shown first, so progress calls such as ShowProgress have a window to
        ' update.
        My.Forms.frmFirst.Show()

        basProject.bInitialization = True
        picMap.Enabled = True
        picMap.Visible = True
        m_colstars = New Collection

        ' Both bounds are inclusive, so 201 by 101 CVector objects are allocated before any orbit
        ' drawing uses the table.
        For i = 0 To 200
            For j = 0 To 100
                dblOrbitTable(i, j) = New CVector
            Next j
        Next i

        Me.picMap.BringToFront()
        ' Star data is read from the data\Stars folder under the application directory, and
        ' gl_draw_stars later reads the stars array.
        readStars(My.Application.Info.DirectoryPath & "\data\Stars\star.dat")
        basSatellite.SatEvent = New CSatelliteEvents

        blnSimulationInitialized = True
        Update_Frame()
        basProject.bInitialization = False

        optView_0.Checked = True

        ' Sets a one-minute step (1/1440 of a day) and matching control positions. NewProject
        ' below then resets the project to its defaults.
        dblTimeStep = (1 / 1440)
        updwTimeStep.SelectedIndex = 3
        SimTrackBar.Value = 60
        blnSlider = True

        NewProject()
        Exit Sub

frmMain_Load_Error:

        Debug.Assert(False)
        Resume Next


    End Sub

    Private Sub frmMain_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim cancel As Boolean
        Dim closeMode As System.Windows.Forms.CloseReason
        Dim response As Short
        Dim wasonrun As Boolean

        ' The close arguments are copied locally, and Cancel is written back to eventArgs to stop
        ' the window from closing.
        cancel = eventArgs.Cancel
        closeMode = eventArgs.CloseReason

        wasonrun = False
        ' A running simulation is halted through the one-step handler, which clears simloop,
        ' before the dialog is shown. wasonrun remembers that it should be restarted.
        If simloop Then
            cmdOneFwd_Click(eventSender, eventArgs)
            wasonrun = True
        End If
        response = CShort(MsgBox("You will loose your current data file." & vbCrLf & "Do you want to save it first?", MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.Exclamation Or MsgBoxStyle.DefaultButton1 Or MsgBoxStyle.OKCancel, "Attention!"))
        Select Case response
            Case MsgBoxResult.Yes
                cmdSave_Click(cmdSave, New System.EventArgs())

            ' Cancel keeps the window open. If the simulation was running, simloop is set again
            ' and the loop restarts.
            Case MsgBoxResult.Cancel
                If wasonrun Then
                    eventArgs.Cancel = True
                    simloop = True
                    simulationloop()
                Else
                    cancel = True
                    eventArgs.Cancel = cancel
                End If
        End Select

    End Sub

    Private Sub frmMain_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Resize
        Dim rect As System.Drawing.Rectangle

        ' Layout is skipped while bInitialization is set, during loading and list rebuilds, when
        ' the controls may not yet be ready.
        If basProject.bInitialization = False Then

            ' Each bottom frame is placed 8 pixels above the client bottom. For example, a client
            ' height of 700 and a frame height of 150 give a Top of 542.
            fraSat.Top = Me.ClientRectangle.Height - fraSat.Height - 8
            fraSta.Top = Me.ClientRectangle.Height - fraSta.Height - 8
            fraCons.Top = Me.ClientRectangle.Height - fraCons.Height - 8
            fraPosAcces.Top = Me.ClientRectangle.Height - fraPosAcces.Height - 8
            fraLinks.Top = Me.ClientRectangle.Height - fraLinks.Height - 8

            If Me.ClientRectangle.Width - 10 > 0 Then
                picMap.Width = Me.ClientRectangle.Width - 32
            End If
            picMap.Top = fraProject.Height + 35

            If Me.ClientRectangle.Height - (fraSimulation.Height + 40) > 1 And Me.ClientRectangle.Width - 20 > 1 Then
                ' The map fills the space between the project frame and the bottom frames, with
                ' margins of 40 and 12 pixels. Its width is the client width minus 20.
                picMap.Height = Me.ClientRectangle.Height - fraProject.Height - 40 - (fraSat.Height + 12)
                picMap.Width = Me.ClientRectangle.Width - 20
            End If
            picMap.Left = 16

            ' The GL viewport is resized to the new map size before redrawing, so the image is not
            ' stretched.
            basGraphics.resizeGLWindow(picMap.Width, picMap.Height)
            Update_Frame()
        End If
    End Sub

    Private Sub frmMain_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Deactivate OpenGL rendering context

        Try
            ' The context is released from the thread before it is deleted, and End then ends the
            ' whole application. Any exception from these calls is caught and ignored.
            Wgl.wglMakeCurrent(0, 0)
            Wgl.wglDeleteContext(hGLRC)
            End
        Catch excep As Exception
        End Try

    End Sub

    Private Sub lstCons_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstCons.SelectedIndexChanged
        ' The handler returns during list rebuilds or when there are no constellations. Otherwise
        ' the list row is mapped to its conID, so intSelectedCons stores an id, not a row number.
        If basProject.bInitialization Or (basProject.CONSTELLATIONS(0) Is Nothing) Then Exit Sub

        basDeclaration.intSelectedCons = basProject.CONSTELLATIONS(Me.lstCons.SelectedIndex).conID

        Update_Frame()


    End Sub


    Private Sub lstCons_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstCons.DoubleClick
        ' Calling the selection handler first makes sure intSelectedCons matches the clicked row
        ' before the modify form opens.
        lstCons_SelectedIndexChanged(Me.lstCons, New System.EventArgs())

        cmdModify_Cons_Click(cmdModify_Cons, New System.EventArgs())
    End Sub

    Private Sub lstCons_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lstCons.MouseDown
        ' These lines turn the .NET mouse button and modifier flags into small values by integer
        ' division. Left, right and middle buttons give 1, 2 and 4, and Shift, Ctrl and Alt give
        ' 1, 2 and 4.
        Dim Button As Short = CShort(eventArgs.Button \ &H100000)
        Dim Shift As Short = CShort(System.Windows.Forms.Control.ModifierKeys \ &H10000)
        Dim X As Single = eventArgs.X
        Dim Y As Single = eventArgs.Y
    End Sub

    Private Sub lstLink_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstLink.DoubleClick
        lstLink_SelectedIndexChanged(lstLink, New System.EventArgs())
        cmdModify_Link_Click(cmdModify_Link, New System.EventArgs())
    End Sub

    Private Sub lstSat_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstSat.SelectedIndexChanged

        Dim TrackBar1 As System.Windows.Forms.TrackBar

        ' The handler returns during rebuilds or when there are no satellites. The list row is
        ' mapped to the satellite's satid.
        If basProject.bInitialization Or (basProject.SATELLITES(0) Is Nothing) Then Exit Sub

        basDeclaration.intSelectedSat = basProject.SATELLITES(lstSat.SelectedIndex).satid
        If basDeclaration.intSelectedSat <> (0 - 1) Then

            TrackBar1 = SimTrackBar

            TrackBar1.Minimum = 0
            ' The slider spans the period of the selected satellite's current orbit, rounded to a
            ' multiple of 20. For example, a period of 5830 gives a Maximum of 5840, a Value of
            ' 2920, a TickFrequency of 292, a SmallChange of 29 and a LargeChange of 146. An exact
            ' multiple such as 5840 still gains 20, becoming 5860.
            TrackBar1.Maximum = basOrbit.get_period(basOrbit.Last_Orbit(basDeclaration.intSelectedSat, basProject.dblSimulationTime))
            TrackBar1.Maximum = 20 * Int(TrackBar1.Maximum / 20) + 20
            TrackBar1.Value = CInt(TrackBar1.Maximum / 2)
            TrackBar1.TickFrequency = TrackBar1.Maximum / 20
            TrackBar1.SmallChange = CInt(TrackBar1.Value / 100)
            TrackBar1.LargeChange = TrackBar1.Value / 20
            TrackBar1 = Nothing

        End If
        basSatellite.SatEvent.SatellitesChanged()

        'attsphere fill
        attsph.lstSatellites_Click()

        ' An orientation combo set to "satellite" whose ID names the sphere's selected satellite
        ' is put back to the first orientation item. Satellite models are rebuilt afterwards.
        If My.Forms.frmDisplaySettings.cmbPrinOrient.Text = "satellite" And _
            My.Forms.frmDisplaySettings.cmbPrinID.Text = attsph.selectedsat.SatName _
             Then
            attsph.prinOrient = My.Forms.frmDisplaySettings.cmbPrinOrient.Items(0)
        End If


        If My.Forms.frmDisplaySettings.cmbOptOrient.Text = "satellite" And _
               My.Forms.frmDisplaySettings.cmbOptID.Text = attsph.selectedsat.SatName _
                Then
            attsph.optOrient = My.Forms.frmDisplaySettings.cmbOptOrient.Items(0)
        End If
        attsph.GLBuildSatelliteModels()

        Update_Frame()
        basSatellite.SatEvent.SatellitesChanged()

    End Sub

    Private Sub lstLink_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstLink.SelectedIndexChanged
        ' The row is mapped to the link's id. Redrawing can be held off by blnLstLinkDisableUpdate
        ' while the list is changed in bulk.
        If basProject.bInitialization Or (basProject.LINKS(0) Is Nothing) Then Exit Sub
        basDeclaration.intSelectedLink = basProject.LINKS(lstLink.SelectedIndex).id
        If Me.blnLstLinkDisableUpdate = False Then
            Update_Frame()
        End If


    End Sub


    Private Sub lstLink_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lstLink.MouseDown
        Dim Button As Short = CShort(eventArgs.Button \ &H100000)
        Dim Shift As Short = CShort(System.Windows.Forms.Control.ModifierKeys \ &H10000)
        Dim X As Single = eventArgs.X
        Dim Y As Single = eventArgs.Y

    End Sub

    Private Sub lstSat_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstSat.DoubleClick
        lstSat_SelectedIndexChanged(lstSat, New System.EventArgs())
        cmdModify_Sat_Click(cmdModify_Sat, New System.EventArgs())
    End Sub

    Private Sub lstSat_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lstSat.MouseDown
        Dim Button As Short = CShort(eventArgs.Button \ &H100000)
        Dim Shift As Short = CShort(System.Windows.Forms.Control.ModifierKeys \ &H10000)
        Dim X As Single = eventArgs.X
        Dim Y As Single = eventArgs.Y
    End Sub

    Private Sub lstSta_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstSta.SelectedIndexChanged
        If basProject.bInitialization Or (basProject.STATIONS(0) Is Nothing) Then Exit Sub

        ' The row is mapped to the station's staid, which is then used as the station selection.
        basDeclaration.intSelectedSta = basProject.STATIONS((Me.lstSta.SelectedIndex)).staid

        Update_Frame()
        Update_Frame()
    End Sub


    Private Sub lstSta_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstSta.DoubleClick
        lstSta_SelectedIndexChanged(lstSta, New System.EventArgs())
        cmdModify_Sta_Click(cmdModify_Sta, New System.EventArgs())
    End Sub

    Private Sub lstSta_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lstSta.MouseDown
        Dim Button As Short = CShort(eventArgs.Button \ &H100000)
        Dim Shift As Short = CShort(System.Windows.Forms.Control.ModifierKeys \ &H10000)
        Dim X As Single = eventArgs.X
        Dim Y As Single = eventArgs.Y
    End Sub

    Sub cmdAnalyseAcc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAnalyseAcc.Click
        My.Forms.frmAccessStation.Show()

    End Sub

    Sub cmdAnalyseAtt_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAnalyseAtt.Click
        My.Forms.frmAttitudeAnalysis.Show()


    End Sub
    Sub cmdDisplaySet_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDisplaySet.Click
        My.Forms.frmDisplaySettings.Show()

    End Sub

    Sub cmdAnalyseLink_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAnalyseLink.Click
        My.Forms.frmLinkBudget.Show()


    End Sub
    Sub cmdAnalyseMan_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAnalyseMan.Click
        My.Forms.frmManeuver.Show()


    End Sub
    Sub cmdAnalyseCov_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAnalyseCov.Click
        My.Forms.frmCoverage.Show()


    End Sub
    Sub cmdAnalyseEph_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAnalyseEph.Click

        My.Forms.frmEphemeris.Show()

    End Sub

    Public Sub NewProject()
        Dim t As basDeclaration.tUniversalTime
        ' Errors while clearing the controls go to the assert handler, and On Error GoTo 0 then
        ' restores normal error raising for the rest of the Sub.
        On Error GoTo NewProject_Error
        lstSat.Items.Clear()
        Me.txtDynDisplSat.Text = ""
        Me.lstSta.Items.Clear()
        Me.txtDynDisplaySta.Text = ""
        Me.lstCons.Items.Clear()
        Me.lstLink.Items.Clear()
        On Error GoTo 0

        ' These are the project defaults: name, path, Earth image, sun trace on, clouds off, and
        ' the B1950 reference frame.
        basProject.sEarthImage = "Earth from space"
        basProject.sProjectName = "Project1"
        basProject.sProjectPath = My.Application.Info.DirectoryPath & "\"
        Me.Text = "SatOrb -  " & basProject.sProjectName
        dblTimeStep = (1 / 1440)
        updwTimeStep.SelectedIndex = 3

        basSettings.SunTrace = True
        basSettings.Clouds = False

        basProject.strECI = "B1950"

        ' Every selection is reset to -1, the "none" value that all the handlers here check,
        ' before basProject.init rebuilds the data.
        basDeclaration.intSelectedSat = -1
        basDeclaration.intSelectedSta = -1
        basDeclaration.intSelectedCons = -1
        basDeclaration.intSelectedLink = -1

        basProject.init()
        basSatellite.SatEvent.SatellitesChanged()

        ' The start date is today at midnight. It is built as a dd/MM/yyyy HH:mm:ss string and
        ' parsed with the invariant culture, so the result does not depend on the machine's
        ' regional settings.
        txt_date_debut.Value = Date.ParseExact(Format(DateAndTime.Day(Now), "00") & "/" & Format(Month(Now), "00") & "/" & Format(Year(Now), "0000") & " " & Format(0, "00") & ":" & Format(0, "00") & ":" & Format(0, "00"), "dd/MM/yyyy HH:mm:ss", Globalization.CultureInfo.InvariantCulture)

        ' The start date is split into its fields and converted to a CNES Julian day value.
        ' Simulation time starts there, so Stop returns to this instant.
        t.wYear = CShort(Year(txt_date_debut.Value))
        t.wMonth = CShort(Month(txt_date_debut.Value))
        t.wDay = CShort(DateAndTime.Day(txt_date_debut.Value))
        t.wHour = CShort(DateAndTime.Hour(txt_date_debut.Value))
        t.wMinute = CShort(DateAndTime.Minute(txt_date_debut.Value))
        t.wSecond = CShort(Second(txt_date_debut.Value))
        basProject.dblSimulationStart = basTime.Convert_Gregorian_CNESJulian(t)

        basProject.dblSimulationTime = basProject.dblSimulationStart
        basTime.Update_Date((basProject.dblSimulationTime))
        basProject.SetEnable()

        Exit Sub

NewProject_Error:

        Debug.Assert(0)

    End Sub

End Class
