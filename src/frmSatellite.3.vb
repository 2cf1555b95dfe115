' Handles the satellite form's 3D view and its orbit-entry controls. The 3D view draws the
' satellite model with OpenGL inside Picture1, and the user rotates and zooms it with the mouse.
' The orbit-entry controls keep the shared Orbit record and its text boxes consistent.
' glInitialize must run before drawModel, because it gets the device context, sets its pixel
' format and creates the rendering context that drawModel later makes current, clears, draws into
' and swaps. calcEyePos and the mouse handlers share phi, psi and eye_distance, which place the
' camera on a sphere around the origin. Each selector combo decides which quantity a text box
' shows, and several handlers do nothing while bInitialization is set.
Option Strict Off
Option Explicit On
Imports Tao.OpenGl
Imports Tao.Platform.Windows
Partial Friend Class frmSatellite
	Inherits System.Windows.Forms.Form

	'======OpenGL variables and declarations======
	'======The device context for the window to use======

	Private Sub cmbOptOrient_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbOptOrient.SelectedIndexChanged
		' Runs only when bIndexChange is set, so programmatic changes made while it is clear leave
		' the orientation state alone.
		If bIndexChange Then
            optOrient = cmbOptOrient.Text
            optId = ""
            ' Clearing optId before refreshing the ID list means a stale ID from the previous
            ' orientation cannot survive the switch.
            aktVisibleId(cmbOptOrient, cmbOptID)
            Try
                If cmbOptOrient.Text = "satellite" Then
                    aktID(cmbOptID, cmbOptOrient.Text)
                    ' If the refreshed ID list is empty, Items(0) throws and the Catch below falls
                    ' back to an empty selection.
                    cmbOptID.SelectedItem = cmbOptID.Items(0)
                End If
                If cmbOptOrient.Text = "station" Then
                    aktID(cmbOptID, cmbOptOrient.Text)
                    cmbOptID.SelectedItem = cmbOptID.Items(0)
                End If
            Catch e As Exception
                cmbOptID.SelectedItem = ""
            End Try

			' Keeps the principal-orientation combo in step with the new choice before checkOK
			' re-evaluates the form.
			ComboBoxOrientChanges(cmbOptOrient, cmbPrinOrient)

            bIndexChange = True
			checkOK()
        End If
    End Sub

    ''' <summary>
    ''' Places the camera just outside the model: the bounding-sphere radius plus a margin of 100,
    ''' at the current phi and psi.
    ''' </summary>
    Private Sub calcEyePos()
        'Update the eye position
        eye_distance = renderer.getSatelliteBoundingSphere(True, True) + 100

        ' Spherical to Cartesian coordinates with phi as elevation and psi as azimuth; at phi = 0
        ' and psi = 0 the eye sits on the +Z axis at (0, 0, eye_distance).
        eyePos.X = eye_distance * Math.Cos(phi) * Math.Sin(psi)
        eyePos.Y = eye_distance * Math.Sin(phi)
        eyePos.Z = eye_distance * Math.Cos(phi) * Math.Cos(psi)

    End Sub

    ''' <summary>
    ''' Utility function which the programmer uses to set the pixel format for the device context
    ''' </summary>
    ''' <param name="hDC">A handle to the device context.</param>
    Private Sub setupPixelFormat(ByVal hDC As Integer)

        'The pixel format descriptor
        Dim pfd As Gdi.PIXELFORMATDESCRIPTOR

        ' nSize must hold the structure's size for the Win32 pixel-format calls to accept it.
        pfd.nSize = Len(pfd)
        pfd.nVersion = 1
        ' Double buffering is requested here, which is why drawModel ends with SwapBuffers.
        pfd.dwFlags = Gdi.PFD_DRAW_TO_WINDOW Or Gdi.PFD_SUPPORT_OPENGL Or Gdi.PFD_DOUBLEBUFFER
        pfd.iPixelType = Gdi.PFD_TYPE_RGBA
        pfd.cColorBits = 24
        pfd.cDepthBits = 24
        pfd.iLayerType = Gdi.PFD_MAIN_PLANE


        'choose pixel format returns the number most similar pixel format available
        Dim iPixelFormat As Short = Gdi.ChoosePixelFormat(hDC, pfd)

        'set pixel format returns whether it sucessfully set the pixel format
        Gdi.SetPixelFormat(hDC, iPixelFormat, pfd)
    End Sub

    ''' <summary>
    ''' Initializes program-specific OpenGL calls.
    ''' </summary>
    ''' <remarks>This function should be called once, right after the window is created
    '''  and the handle to the device context has been retrieved.</remarks>
    Private Sub glInitialize()

        ' The DC must get its pixel format before wglCreateContext, because the context takes its
        ' format from the DC it is created on.
        m_intptrHandler = User.GetDC(Picture1.Handle)
        'Set the pixel format for the DC
        setupPixelFormat(m_intptrHandler)

        'Create a rendering context
        hGLRC = Wgl.wglCreateContext(m_intptrHandler)

        'Make the rendering context current
        Wgl.wglMakeCurrent(m_intptrHandler, hGLRC)

        'Start of user-specific initialization

        'Use the depth test
        Gl.glEnable(Gl.GL_DEPTH_TEST)

        'Set the current matrix to be the modelview matrix
        Gl.glMatrixMode(Gl.GL_MODELVIEW)
        ' Starts the modelview matrix from identity; drawModel reloads it on every frame anyway.
        Gl.glLoadIdentity()

        'Cull back facing polygons
        Gl.glEnable(Gl.GL_CULL_FACE)

        'Enable line smoothing
        Gl.glEnable(Gl.GL_LINE_SMOOTH)

        'Enable polygon smoothing
        Gl.glEnable(Gl.GL_POLYGON_SMOOTH)

        'Use smooth shading
        Gl.glShadeModel(Gl.GL_SMOOTH)

        'Do really nice perspective calculations if available
        Gl.glHint(Gl.GL_PERSPECTIVE_CORRECTION_HINT, Gl.GL_NICEST)

        'Enable texture mapping
        Gl.glEnable(Gl.GL_TEXTURE_2D)

        'Enable lighting
        Gl.glEnable(Gl.GL_LIGHTING)

        'Create variable to hold different light properties
        Dim light_params(3) As Single

        'Enable light 0
        Gl.glEnable(Gl.GL_LIGHT0)

        'Set the ambient light level
        light_params(0) = 0.2
        ' Light values are RGBA, so this is a dim grey ambient light with full alpha.
        light_params(1) = 0.2
        light_params(2) = 0.2
        light_params(3) = 1.0

        ' The first array element is passed by reference, so OpenGL reads the four consecutive
        ' values as one colour.
        Gl.glLightfv(Gl.GL_LIGHT0, Gl.GL_AMBIENT, light_params(0))

        'Set the diffuse light level
        light_params(0) = 1
        light_params(1) = 1
        light_params(2) = 1
        ' A full-white diffuse light gives the model its main shading.
        light_params(3) = 1

        Gl.glLightfv(Gl.GL_LIGHT0, Gl.GL_DIFFUSE, light_params(0))

        ' Set the polygon fill mode to fill.
        Gl.glPolygonMode(Gl.GL_FRONT_AND_BACK, Gl.GL_FILL)

        'Set the background color to black
        Gl.glClearColor(0, 0, 0, 0)


    End Sub

    ''' <summary>
    ''' Switches the form between manual orbit entry and the NORAD database list, loads Orbit for
    ''' the active mode, refreshes the element text boxes and recomputes fPeriod.
    ''' </summary>
    Private Sub updte_windw()
        Dim ch As String
        If optMain_0.Checked Then
            fraDatabase.Visible = False
            fraDatabase.Enabled = False
            fraType_Orbit.Enabled = True
            fraType_Orbit.Visible = True
            ' Entering manual mode always preselects the Manual orbit type, so the Manual branch
            ' below sets the default elements.
            optType_Orbit_7.Checked = True
        Else
            fraType_Orbit.Visible = False
            fraType_Orbit.Enabled = False
            fraDatabase.Enabled = True
            fraDatabase.Visible = True
        End If

        txtName.Text = Trim(sSatName)

        If optMain_0.Checked Then
            If optType_Orbit_1.Checked Then 'Molniya
                Orbit.Inclination = 63.4
                txtI.ReadOnly = True
                lblI.Enabled = False
                Orbit.Argument_Perigee = 270
                txtW.ReadOnly = True
                lblW.Enabled = False
                txtA.Text = 500
                txtE.Text = 0.74096938
                txtRAAN.Text = 100
                txtMu.Text = 0
            End If
            If optType_Orbit_7.Checked Then 'Manual
                lblI.Enabled = True
                lblW.Enabled = True
                cmbSemiMajor.Visible = True
                ' Index 0 of each selector is the plain element, so the text boxes below show
                ' semi-major axis, eccentricity, RAAN and anomaly directly.
                cmbSemiMajor.SelectedIndex = 0
                cmbEccentricity.Visible = True
                cmbEccentricity.SelectedIndex = 0
                cmbRAAN.Visible = True
                cmbRAAN.SelectedIndex = 0
                cmbAnomaly.Visible = True
                cmbAnomaly.SelectedIndex = 0
                With Orbit
                    .SemiMajor_Axis = 7000
                    .Eccentricity = 0.005
                    .Inclination = 28
                    .Argument_Perigee = 0
                    .RAAN = 100
                    .Mean_Anomaly = 0
                End With
            End If
        ElseIf optMain_1.Checked Then
            sSatName = lstSatellites.SelectedItem
            ' Takes the 166 characters starting where the selected name first occurs in sDataNorad
            ' and passes them to Norad_to_Orbit; the name must be present, because InStr returns 0
            ' otherwise and Mid rejects a start of 0.
            ch = Mid(sDataNorad, InStr(sDataNorad, sSatName), 166)
            Orbit = Norad_to_Orbit(ch)
            txtName.Text = Trim(sSatName)
        End If

        txtA.Text = Format(Orbit.SemiMajor_Axis, "#0.000")
        txtE.Text = Format(Orbit.Eccentricity, "#0.00000")
        txtI.Text = Format(Orbit.Inclination, "#0.000")
        txtRAAN.Text = Format(Orbit.RAAN, "#0.000")
        txtW.Text = Format(Orbit.Argument_Perigee, "#0.0000")
        txtMu.Text = Format(Orbit.Mean_Anomaly, "#0.000")

        ' Orbital period in seconds, 2π·√(a³/398600.8). For a = 7000 this gives √860510 ≈ 927.64,
        ' times 2π ≈ 5828.5 s.
        fPeriod = 6.28318530717958 * (((Orbit.SemiMajor_Axis ^ 3) / 398600.8) ^ 0.5)
        ' Continuing the example, 5828.5 s / 60 ≈ 97.14 min.
        fPeriod = fPeriod / 60 '(min)

    End Sub

    ''' <summary>
    ''' Loads the chosen catalogue entry into Orbit and shows its raw text, propagator and elements,
    ''' with the size shown as mean motion.
    ''' </summary>
    Private Sub lstSatellites_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstSatellites.SelectedIndexChanged
        Dim ch As String
        If bInitialization Then Exit Sub
        sSatName = lstSatellites.SelectedItem
        txtName.Text = Trim(sSatName)
        ch = Mid(sDataNorad, InStr(sDataNorad, sSatName), 166)
        txtNORAD.Text = ch
        Orbit = Norad_to_Orbit(ch)

        cmbPropagator.Text = "SGP4/SDP4"

        ' Calls the time combo's handler directly, as if the user had reselected it, so it reacts
        ' to the newly loaded orbit.
        cmbTime_SelectedIndexChanged(cmbTime, New System.EventArgs())

        ' Setting the index can fire cmbSemiMajor's handler, but the next line overwrites txtA
        ' with mean motion either way.
        cmbSemiMajor.SelectedIndex = 4
        ' 1440 minutes per day divided by the period in minutes gives revolutions per day; a 97.14
        ' min period shows as about 14.82.
        txtA.Text = Format(1440 / get_period(Orbit), "#0.00000000")
        cmbEccentricity.SelectedIndex = 0
        txtE.Text = Format(Orbit.Eccentricity, "#0.000000")
        cmbRAAN.SelectedIndex = 0
        txtRAAN.Text = Format(Orbit.RAAN, "#0.0000")
        cmbAnomaly.SelectedIndex = 0
        txtMu.Text = Format(Orbit.Mean_Anomaly, "#0.0000")
        txtI.Text = Format(Orbit.Inclination, "#0.0000")
        txtW.Text = Format(Orbit.Argument_Perigee, "#0.0000")

        txtBstar.Text = Format(Orbit.bstar, "#0.000000")

    End Sub

    ''' <summary>
    ''' Records where a drag starts; MouseMove measures its deltas from old_x and old_y.
    ''' </summary>
    Private Sub Picture1_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Picture1.MouseDown
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = eventArgs.X
        Dim Y As Single = eventArgs.Y

        old_x = X
        old_y = Y
    End Sub
    ''' <summary>
    ''' Performs general rendering initialization. in this case, we clear the screen,
    ''' erasing earlier color and depth information. Then, we reset the OpenGL state for
    ''' rendering.
    ''' </summary>
    Private Sub drawModel()

        'Make the rendering context current
        Wgl.wglMakeCurrent(m_intptrHandler, hGLRC)

        'Clear the color and depth buffers
        Gl.glClear(Gl.GL_COLOR_BUFFER_BIT Or Gl.GL_DEPTH_BUFFER_BIT)

        'Reset the Model view matrix
        Gl.glMatrixMode(Gl.GL_MODELVIEW)
        ' The modelview matrix is rebuilt from identity on every frame, so only the current eye
        ' position affects the view.
        Gl.glLoadIdentity()

        'Update the view matrix
        Glu.gluLookAt(eyePos.X, eyePos.Y, eyePos.Z, 0, 0, 0, eyeUp.X, eyeUp.Y, eyeUp.Z)

        renderer.DrawSatellite()

        ' Shows the back buffer that was just drawn.
        Gdi.SwapBuffers(m_intptrHandler)
    End Sub
    Private Sub Picture1_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Picture1.MouseMove
        ' MouseButtons.Left (&H100000) divides to 1 and Right (&H200000) to 2; Middle or combined
        ' buttons give other values and leave the view unchanged.
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = eventArgs.X
        Dim Y As Single = eventArgs.Y

        If Button = 1 Then

            'Update the spherical coordiantes that trace a path on
            'a sphere around the renderer
            phi = phi - (old_y - Y) / 200
            psi = psi - (X - old_x) / 200

            'Wrap the values when necessary.
            If phi > 1.570796326794895 Then phi = 1.570796326794895
            ' Elevation is clamped to ±π/2 rather than wrapped, so the camera stops at the poles
            ' instead of flipping over.
            If phi < -1.570796326794895 Then phi = -1.570796326794895
            If psi > 6.28318530717958 Then psi = psi - 6.28318530717958
            ' Azimuth wraps into [0, 2π]; for example psi = −0.3 becomes about 5.98.
            If psi < 0 Then psi = psi + 6.28318530717958

            old_x = X
            old_y = Y
        ElseIf Button = 2 Then
            'Zoom in or out based on vertical mouse movement.
            eye_distance = eye_distance + (Y - old_y) / 4
            'Don't let the eye move too close
            If (eye_distance < 3) Then eye_distance = 3
            old_y = Y
        Else
            Exit Sub
        End If

        'Update the eye position
        eyePos.X = eye_distance * Math.Cos(phi) * Math.Sin(psi)
        ' Uses the same spherical mapping as calcEyePos so that both places agree on the camera
        ' position.
        eyePos.Y = eye_distance * Math.Sin(phi)
        eyePos.Z = eye_distance * Math.Cos(phi) * Math.Cos(psi)

        'Draw the model
        drawModel()
    End Sub

    Private Sub Picture1_Paint(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.PaintEventArgs) Handles Picture1.Paint
        ' Repaints redraw the whole scene, because nothing is kept between frames.
        drawModel()
    End Sub
    Private Sub txtEpochDate_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEpochDate.Leave
        Dim UTeDate As tUniversalTime

        ' An invalid date makes a beep, replaces the text with the current date and time, returns
        ' focus and leaves Orbit.epoch unchanged.
        If Not IsDate(txtEpochDate.Text) Then
            Beep()
            txtEpochDate.Text = Date.Now
            txtEpochDate.Focus()
            Exit Sub
        End If
        ' The fields are cut by position from the date's string form, which must lay out as
        ' dd/MM/yyyy: day at 1–2, month at 4–5, year at 7–10.
        UTeDate.wDay = Mid(DateValue(txtEpochDate.Text), 1, 2)
        UTeDate.wMonth = Mid(DateValue(txtEpochDate.Text), 4, 2)
        UTeDate.wYear = Mid(DateValue(txtEpochDate.Text), 7, 4)

        ' The time is cut the same way and must lay out as HH:mm:ss.
        UTeDate.wHour = Mid(TimeValue(txtEpochTime.Text), 1, 2)
        UTeDate.wMinute = Mid(TimeValue(txtEpochTime.Text), 4, 2)
        UTeDate.wSecond = Mid(TimeValue(txtEpochTime.Text), 7, 2)

        ' Each time the date field is left, the epoch is rebuilt from both the date and the time
        ' fields.
        Orbit.epoch = Convert_Gregorian_CNESJulian(UTeDate)
    End Sub
    Private Sub txtEpochTime_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEpochTime.Leave
        Dim UTeDate As tUniversalTime

        ' An invalid time resets the field to midnight and keeps the previous epoch.
        If Not isTime(txtEpochTime.Text) Then
            Beep()
            txtEpochTime.Text = "00:00:00"
            txtEpochTime.Focus()
            Exit Sub
        End If
        UTeDate.wDay = Mid(DateValue(txtEpochDate.Text), 1, 2)
        UTeDate.wMonth = Mid(DateValue(txtEpochDate.Text), 4, 2)
        UTeDate.wYear = Mid(DateValue(txtEpochDate.Text), 7, 4)
        UTeDate.wHour = Mid(TimeValue(txtEpochTime.Text), 1, 2)

        UTeDate.wMinute = Mid(TimeValue(txtEpochTime.Text), 4, 2)
        UTeDate.wSecond = Mid(TimeValue(txtEpochTime.Text), 7, 2)
        ' Date and time are recombined the same way as in txtEpochDate_Leave.
        Orbit.epoch = Convert_Gregorian_CNESJulian(UTeDate)
	End Sub
	''' <summary>
	''' Parses the anomaly in whatever form cmbAnomaly selects, always in degrees, and stores it in
	''' Orbit as mean anomaly.
	''' </summary>
	Private Sub txtMu_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMu.Leave
		Dim Etmp, meanAnomRad, inter, eccAnomRad, Emov As Double
        If IsNumeric(txtMu.Text) Then
            Emov = CDbl(txtMu.Text)
            Select Case cmbAnomaly.Text
                Case "Mean Anomaly"
                    ' Each form is accepted only in the range −180 to 360 degrees; on rejection,
                    ' focus stays in the box.
                    If WithinLimits((cmbAnomaly.Text), Emov, -180, 360) = False Then
                        txtMu.Focus()
                        Exit Sub
                    End If
                    Orbit.Mean_Anomaly = Emov
                    txtMu.Text = Format(Emov, "#0.0000")
                Case "True Anomaly"
                    If WithinLimits((cmbAnomaly.Text), Emov, -180, 360) = False Then
                        txtMu.Focus()
                        Exit Sub
                    End If
                    inter = (Emov) * 0.017453292519943278 ' Phip
                    ' Converts the true anomaly to eccentric anomaly, and that result is scaled by
                    ' Deg_to_Rad before Kepler's equation is applied.
                    Etmp = trueAnom_to_eccentricAnom(inter, Orbit.Eccentricity) * Deg_to_Rad ' E0 phase shift
                    ' Kepler's equation, M = E − e·sin E, in radians.
                    meanAnomRad = Etmp - (Orbit.Eccentricity) * Math.Sin(Etmp)
                    Orbit.Mean_Anomaly = meanAnomRad * 57.29577951308238
                    ' The box keeps showing the value as entered, not the mean anomaly that was
                    ' stored.
                    txtMu.Text = Format(Emov, "#0.0000")
                Case "Eccentric Anomaly"
                    If WithinLimits((cmbAnomaly.Text), Emov, -180, 360) = False Then
                        txtMu.Focus()
                        Exit Sub
                    End If
                    eccAnomRad = (Emov) * 0.017453292519943278 ' Phip
                    ' For E = 90° and e = 0.1, M = 1.5708 − 0.1 = 1.4708 rad ≈ 84.27°.
                    meanAnomRad = eccAnomRad - (Orbit.Eccentricity) * Math.Sin(eccAnomRad)
                    Orbit.Mean_Anomaly = meanAnomRad * 57.29577951308238
                    txtMu.Text = Format(Emov, "#0.0000")
            End Select


        Else
            Err.Number = MsgBox("Please enter a number", MsgBoxStyle.Exclamation, "Error")
            ' Non-numeric input is replaced by the stored mean anomaly, and the caret is placed
            ' for re-entry.
            txtMu.Text = Format(Orbit.Mean_Anomaly, "#0.0000")
            SetFocusEnd(txtMu)
        End If

    End Sub

    ''' <summary>
    ''' Orbit stores only mean anomaly, so true and eccentric anomaly are recomputed from it for
    ''' display.
    ''' </summary>
    Private Sub cmbAnomaly_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbAnomaly.SelectedIndexChanged
        If bInitialization Then Exit Sub
        Select Case cmbAnomaly.Text
            Case "Mean Anomaly"
                txtMu.Text = Format(Orbit.Mean_Anomaly, "#0.0000")
            Case "True Anomaly"
                txtMu.Text = Format(get_trueAnom(Orbit), "#0.0000")
            Case "Eccentric Anomaly"
                txtMu.Text = Format(get_eccentricAnom(Orbit), "#0.0000")
        End Select

    End Sub

    Private Sub cmbEccentricity_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbEccentricity.SelectedIndexChanged
        If bInitialization Then Exit Sub
        ' Perigee and apogee quantities are shown as matching pairs in both boxes, in km. The
        ' inequality checks stop this handler and cmbSemiMajor's from re-triggering each other
        ' once both combos show a matching pair.
        Select Case cmbEccentricity.Text
            Case "Perigee Radius"
                If cmbSemiMajor.Text <> "Apogee Radius" Then
                    cmbSemiMajor.SelectedIndex = 1
                    txtA.Text = Format(get_apogeeRadius(Orbit), "#0.000")
                    lblAUnits.Text = "km"
                    txtE.Text = Format(get_perigeeRadius(Orbit), "#0.000")
                    lblEUnits.Text = "km"
                End If
            Case "Perigee Altitude"
                If cmbSemiMajor.Text <> "Apogee Altitude" Then
                    cmbSemiMajor.SelectedIndex = 2
                    txtA.Text = Format(get_apogeeAlt(Orbit), "#0.000")
                    lblAUnits.Text = "km"
                    txtE.Text = Format(get_perigeeAlt(Orbit), "#0.000")
                    lblEUnits.Text = "km"
                End If
            Case Else
                ' Leaving a perigee choice also takes the size box back from apogee to semi-major
                ' axis.
                If cmbSemiMajor.Text = "Apogee Radius" Or cmbSemiMajor.Text = "Apogee Altitude" Then
                    cmbSemiMajor.SelectedIndex = 0
                    txtA.Text = Format(Orbit.SemiMajor_Axis, "#0.000")
                    lblAUnits.Text = "km"
                    txtE.Text = Format(Orbit.Eccentricity, "#0.0000000")
                    lblEUnits.Text = ""
                End If
                txtE.Text = Format(Orbit.Eccentricity, "#0.0000000")
                lblEUnits.Text = ""
        End Select

    End Sub

    Private Sub cmbRAAN_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbRAAN.SelectedIndexChanged
        If bInitialization Then Exit Sub
        Select Case cmbRAAN.Text
            Case "RAAN"
                txtRAAN.Text = Format((Orbit.RAAN), "#0.0000")
            Case "Longitude of Asc. Node"
                ' Subtracts the sidereal angle at the epoch, converted to degrees, from RAAN;
                ' Orbit.RAAN itself stays unchanged.
                txtRAAN.Text = Format((Orbit.RAAN - Temps_sideral_50(Orbit.epoch) * 57.29577951308238), "#0.0000")
        End Select

    End Sub


    ''' <summary>
    ''' Mirrors cmbEccentricity's pairing: choosing an apogee quantity forces the matching perigee
    ''' choice, and every other size choice goes with plain eccentricity.
    ''' </summary>
    Private Sub cmbSemiMajor_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbSemiMajor.SelectedIndexChanged
        If bInitialization Then Exit Sub
        Select Case cmbSemiMajor.Text
            Case "Apogee Radius"
                If cmbEccentricity.Text <> "Perigee Radius" Then
                    cmbEccentricity.SelectedIndex = 1
                    txtA.Text = Format(get_apogeeRadius(Orbit), "#0.000")
                    lblAUnits.Text = "km"
                    txtE.Text = Format(get_perigeeRadius(Orbit), "#0.000")
                    lblEUnits.Text = "km"
                End If
            Case "Apogee Altitude"
                If cmbEccentricity.Text <> "Perigee Altitude" Then
                    cmbEccentricity.SelectedIndex = 2
                    txtA.Text = Format(get_apogeeAlt(Orbit), "#0.000")
                    lblAUnits.Text = "km"
                    txtE.Text = Format(get_perigeeAlt(Orbit), "#0.000")
                    lblEUnits.Text = "km"
                End If
            Case "Period"
                If cmbEccentricity.Text <> "Eccentricity" Then
                    cmbEccentricity.SelectedIndex = 0
                    txtE.Text = Format(Orbit.Eccentricity, "#0.000000")
                    lblEUnits.Text = ""
                End If
                ' Period in minutes; for a = 7000 km this is about 97.14.
                txtA.Text = Format(get_period(Orbit), "#0.00")
                lblAUnits.Text = "min"
            Case "Mean Motion"
                If cmbEccentricity.Text <> "Eccentricity" Then
                    cmbEccentricity.SelectedIndex = 0
                    txtE.Text = Format(Orbit.Eccentricity, "#0.000000")
                    lblEUnits.Text = ""
                End If
                ' Mean motion is 1440 divided by the period in minutes, in revolutions per day.
                txtA.Text = Format(1440 / get_period(Orbit), "#0.00000000")
                lblAUnits.Text = "rev/day"
            Case Else
                If cmbEccentricity.Text <> "Eccentricity" Then
                    cmbEccentricity.SelectedIndex = 0
                    txtE.Text = Format(Orbit.Eccentricity, "#0.000000")
                    lblEUnits.Text = ""
                End If
                ' Semi-major axis in km is the default display for any other selection.
                txtA.Text = Format(Orbit.SemiMajor_Axis, "#0.000")
                lblAUnits.Text = "km"
        End Select


    End Sub


End Class
