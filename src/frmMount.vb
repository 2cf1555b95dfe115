Option Strict Off
Option Explicit On
Imports System.Math
Imports Tao.OpenGl
Imports Tao.Platform.Windows

''' <summary>
''' Dialog that mounts and aims one antenna on the satellite model. The caller must run init()
''' before the form loads, because Load reads the satellite and antenna set there.
''' </summary>
Friend Class frmMount
	Inherits System.Windows.Forms.Form

    'LOCAL MODULE VARIABLES:
    'Current OpenGL rendering context, position of the eye, view up vector and eye distance:
    Dim eyePos, eyeUp As New CVector
    Dim eye_distance, eyeVertAngle, eyeHorAngle As Double
    Dim old_x, old_y As Double 'Remember the old mouse positions

    Dim satellite As CSatellite
    Dim antenna As CAntenna
    Dim backupAntenna As New CAntenna
    Dim satelliteModel As CSatelliteModel
    Dim renderer As CSatelliteRenderer
    'Device contexts and rendering context:

    Dim hGLRC As Integer    'Permanent rendering context
    Dim m_intptrHandler As IntPtr 'Window device context

    'Variables for the camera transition:
    Dim transitionHorAngle As Double
    Dim transitionVertAngle As Double
    Dim transitionHorStart As Double
    Dim transitionVertStart As Double
    Dim transitionStartTime As Integer
    Dim transitionDuration As Integer

    'Flag to disable events while the dialog box is updating itself:
    Dim bDisabled As Boolean

    Private Sub selectMountpoint(ByRef mp As tMountpoint)
        antenna.mount(mp)
        updateMaxAngleDisplay()

        ' The previous flag is restored rather than cleared, so a call made from Load (where
        ' bDisabled is True) does not re-enable redraws early.
        Dim tmpBDisabled As Boolean = bDisabled
        bDisabled = True
        ' These assignments still fire the TextChanged handlers and reset the antenna angles to 0.
        ' The flag only suppresses the redraws inside them.
        horAngle.Text = CStr(0)
        vertAngle.Text = CStr(0)
        rollAngle.Text = CStr(0)
        If Not tmpBDisabled Then
            bDisabled = False
        End If

        ' While disabled this returns at once, so Load starts the glide itself at its end.
        initiateCameraTransition()
        drawModel()
    End Sub

    Private Sub updateMaxAngleDisplay()
        lblMaxRotVert.Text = nice(antenna.maxRotVert * 180 / PI, 0) & "°" 'Show the maximum elevation
        lblMaxRotHor.Text = nice(antenna.maxRotHor * 180 / PI, 0) & "°" 'Show the maximum azimuth
        lblMaxVisVert.Text = nice(antenna.maxVisVert * 180 / PI, 0) & "°" 'Show the maximum elevation
        lblMaxVisHor.Text = nice(antenna.maxVisHor * 180 / PI, 0) & "°" 'Show the maximum azimuth
        ' Roll is not limited by the mount, so the full half turn each way is shown.
        lblMaxRotRoll.Text = "180°"
    End Sub

    Private Sub initiateCameraTransition()
        If bDisabled Then
            Exit Sub    'Don't initialize the camera transition while form is updating internally.
        End If

        'Start a camera transaction to the new position of the antenna (orienting the camera to
        'look towards the antenna):

        'Calculate the current horizontal and vertical angles of the camera:
        calcAnglesFromPosition(eyePos, transitionHorStart, transitionVertStart)

        'Calculate the horizontal and vertical angles to the current antenna position:
        Dim antennaPos As New CVector
        Dim horAntAngle, vertAntAngle As Double
        antennaPos.Copy(antenna.Pos)
        antennaPos.ConvertFromEngineeringCOS()
        calcAnglesFromPosition(antennaPos, horAntAngle, vertAntAngle)

        'Calculate the horizontal and vertical angles to travel. Both are normalized to the
        'range -PI to +PI:
        transitionHorAngle = normalizeAngle(horAntAngle - transitionHorStart)
        ' Normalizing makes the camera take the shorter way round. For example, going from 170° to
        ' -170° is a difference of -340°, which becomes +20°.
        transitionVertAngle = normalizeAngle(vertAntAngle - transitionVertStart)

        'If our start and end angles are the same we'll get caught in an infinite loop:
        If (transitionHorAngle <> 0) Or (transitionVertAngle <> 0) Then
            'Calculate the duration of this transition:
            transitionDuration = 1500
            transitionStartTime = GetTickCount()
            tmrTransition.Enabled = True
        End If
    End Sub

    Private Sub Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cancel.Click
        'Stop the camera transition
        tmrTransition.Enabled = False

        'Restore the original mountpoint and aiming of the antenna, if one was saved:
        If Not backupAntenna.dirAntenna.IsNull Then
            antenna.Copy(backupAntenna)
        End If

        'Close the form without executing the drawModel() function:
        Me.Close()
        bArret = True
        rfshPic.Enabled = False
    End Sub

    Private Sub chkAxes_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkAxes.CheckStateChanged
        If bInitialization Then Exit Sub    'Prevent the value_Changed event from firing during initialization
        If bDisabled Then Exit Sub
        renderer.drawAxes = chkAxes.CheckState

        'Redraw the model:
        drawModel()
    End Sub

    Private Sub chkMountpoints_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkMountpoints.CheckStateChanged
        If bInitialization Then Exit Sub    'Prevent the value_Changed event from firing during initialization
        If bDisabled Then Exit Sub
        renderer.drawMountpoints = chkMountpoints.CheckState

        'Redraw the model:
        drawModel()
    End Sub

    Private Sub chkOrientationVectors_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkOrientationVectors.CheckStateChanged
        If bInitialization Then Exit Sub    'Prevent the value_Changed event from firing during initialization
        If bDisabled Then Exit Sub
        renderer.drawAntAccOrientationVectors = chkOrientationVectors.CheckState

        'Redraw the model:
        drawModel()
    End Sub

    Private Sub Focus_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Focus_Renamed.Click
        initiateCameraTransition()
    End Sub

    Private Sub frmMount_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
        drawModel()
    End Sub

    Private Sub horAngle_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles horAngle.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        KeyAscii = parseTBnumeric(horAngle, KeyAscii, False)
        eventArgs.KeyChar = Chr(KeyAscii)
        ' A zero from parseTBnumeric means the key is rejected, so it is swallowed.
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub vertAngle_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles vertAngle.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        KeyAscii = parseTBnumeric(vertAngle, KeyAscii, False)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub rollAngle_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles rollAngle.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        KeyAscii = parseTBnumeric(rollAngle, KeyAscii, False)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub OK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OK.Click
        'Close the form and trigger the drawModel() function:
        Me.Close()
        rfshPic.Enabled = False
    End Sub

    Private Sub tmrTransition_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tmrTransition.Tick
        '***************CAMERA TRANSITION****************

        Dim elapsedTime, transitionCoef As Double
        ' Both values are GetTickCount milliseconds. With 1500 ms and a 10 ms timer interval, the
        ' glide takes at most about 150 ticks.
        elapsedTime = GetTickCount() - transitionStartTime
        transitionCoef = elapsedTime / transitionDuration
        ' Clamping lands the last frame exactly on the target angles and lets the equality test
        ' below stop the timer.
        If transitionCoef > 1 Then
            transitionCoef = 1
        End If

        'We apply PT3 smoothing function to the transition coefficient to give a smooth transition:
        Dim smoothedTransitionCoef As Double
        ' Cubic ease-out. The camera starts fast and slows to a stop: t=0 gives 0, t=0.5 gives
        ' 0.875, t=1 gives 1.
        smoothedTransitionCoef = (transitionCoef - 1) ^ 3 + 1

        'Calculate our new horizontal and vertical angles:
        eyeHorAngle = transitionHorStart + (transitionHorAngle * smoothedTransitionCoef)
        eyeVertAngle = transitionVertStart + (transitionVertAngle * smoothedTransitionCoef)

        'Convert to coordinates:
        eyePos.X = eye_distance * Cos(eyeVertAngle) * Sin(eyeHorAngle)
        eyePos.Y = eye_distance * Sin(eyeVertAngle)
        eyePos.Z = eye_distance * Cos(eyeVertAngle) * Cos(eyeHorAngle)

        'Disable the timer if we're done:
        If transitionCoef = 1 Then
            tmrTransition.Enabled = False
        End If

        'Redraw the model:
        drawModel()
        '***************END OF CAMERA TRANSITION*********
    End Sub

    Private Sub calcAnglesFromPosition(ByRef Pos As CVector, ByRef horAngle As Double, ByRef vertAngle As Double)
        Dim horDir, vertPos As New CVector

        ' Pos must not be the origin, because Y is divided by its length.
        vertAngle = Asin(Pos.Y / Pos.Length)

        vertPos.SetCoords(Pos.X, 0, Pos.Z)
        ' Straight above or below, the horizontal angle is undefined, so 0 is used.
        If vertPos.IsNull Then
            horAngle = 0
        Else
            horDir.SetCoords(0, 0, 1)
            horAngle = horDir.AngleTo(vertPos)
            ' The angle from +Z carries no sign by itself, so X decides the side. This matches the
            ' Sin/Cos convention used for eyePos.
            If Pos.X < 0 Then
                horAngle = -horAngle
            End If
        End If
    End Sub

    Private Sub cmbAntMountPoint_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbAntMountPoint.SelectedIndexChanged
        If bInitialization Then Exit Sub    'Prevent this function from being called while the form is still initializing
        If bDisabled Then Exit Sub
        'Look up the selected combo box item in the list of mountpoints:
        Dim i As Short
        ' Items are matched by name, so with duplicate names the first mount point wins.
        For i = 0 To satelliteModel.numMountpoints - 1
            If satelliteModel(i).name = cmbAntMountPoint.Text Then
                selectMountpoint(satelliteModel(i))
                Exit For
            End If
        Next i
    End Sub

    Private Sub frmMount_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        'Start repainting and updating the transition timer.

        rfshPic.Enabled = True
        tmrTransition.Enabled = True
        tmrTransition.Start()
        bDisabled = True
        If Not antenna.dirAntenna.IsNull Then 'If the antenna is already mounted on the satellite,...
            backupAntenna.Copy(antenna)  'Save the original mountpoint of the antenna
            Cancel.Enabled = True
        Else    'Otherwise,...
            Cancel.Enabled = True
        End If

        'Copy the satellite data from the "satellite" variable into the satellite variable:
        satelliteModel = satellite.getModel()

        'Add the mountpoints of our satellite to the dialog box:
        Dim i As Short
        For i = 0 To satelliteModel.numMountpoints - 1
            cmbAntMountPoint.Items.Add(satelliteModel(i).name)
        Next i

        'We're in business, enable GL and setup the GL environment:
        glInitialize()
        Gl.glMatrixMode(Gl.GL_PROJECTION)
        Gl.glLoadIdentity()
        Gl.glViewport(0, 0, Frame.ClientRectangle.Width, Frame.ClientRectangle.Height)
        ' The aspect ratio of the 470x470 picture box is about 1. Anything farther than 1000 units
        ' from the eye is clipped.
        Glu.gluPerspective(45, Frame.ClientRectangle.Width / Frame.ClientRectangle.Height, 1, 1000)
        Gl.glClear(Gl.GL_COLOR_BUFFER_BIT Or Gl.GL_DEPTH_BUFFER_BIT)

        'Init our satellite renderer:
        renderer = New CSatelliteRenderer
        renderer.InitSatellite(satellite, antenna, True, False, True, False, True)   '(mount antenna)
        renderer.InitFonts(Frame)

        'Set the form defaults:
        chkAxes.CheckState = System.Windows.Forms.CheckState.Checked
        chkMountpoints.CheckState = System.Windows.Forms.CheckState.Checked
        chkOrientationVectors.CheckState = System.Windows.Forms.CheckState.Unchecked

        If antenna.Pos.IsNull Then 'The antenna is NOT mounted on the reflector:
            'Use the first free mountpoint:
            i = satellite.getFirstFreeMP()  'Get the first unoccupied mountpoint
            cmbAntMountPoint.Text = satelliteModel(i).name
            selectMountpoint(satelliteModel(i))
        Else 'The antenna is mounted on the reflector:

            'Look up the mountpoint number of this antenna and display it in the combobox:
            For i = 0 To satelliteModel.numMountpoints - 1
                ' A mount point matches only if both position and original direction agree. If
                ' none matches, the combo box stays unselected.
                If satelliteModel(i).Pos.Equals_Renamed(antenna.Pos) And satelliteModel(i).dir.Equals_Renamed(antenna.dirOriginal) Then
                    ' This fires SelectedIndexChanged while bDisabled is True, so the handler
                    ' exits early and the maximum angles are shown explicitly below.
                    cmbAntMountPoint.SelectedIndex = i
                    Exit For
                End If
            Next i
            updateMaxAngleDisplay()
        End If

        ' The angles must be derived from the mounted direction before the text boxes are filled.
        ' Filling them clamps each value to the new limits.
        antenna.calcAnglesFromDirection(Nothing)   'Update the angles

        'Display the existing aimings:
        vertAngle.Text = nice(antenna.vertAngle * 180 / PI, 4)
        horAngle.Text = nice(antenna.horAngle * 180 / PI, 4)
        rollAngle.Text = nice(antenna.rollAngle * 180 / PI, 4)

        'Initialize the pole:
        sldPoleLength.Value = antenna.poleLength * 100

        'Set the default angles for the camera position (looking straight at the antenna).
        eyeVertAngle = PI / 4
        eyeHorAngle = PI / 4

        ' The 70-unit margin keeps the camera outside the whole model at the starting view.
        eye_distance = renderer.getSatelliteBoundingSphere(True, True) + 70

        eyePos.X = eye_distance * Cos(eyeVertAngle) * Sin(eyeHorAngle)
        eyePos.Y = eye_distance * Sin(eyeVertAngle)
        eyePos.Z = eye_distance * Cos(eyeVertAngle) * Cos(eyeHorAngle)
        eyeUp.SetCoords(0, 1, 0)

        bDisabled = False

        initiateCameraTransition()
    End Sub

    Private Sub drawModel()
        If bDisabled Then Exit Sub  'Disable drawModel() while the form updates itself internally.

        Dim vertAngle, horAngle As Double
        vertAngle = normalizeAngle(eyeVertAngle)
        horAngle = normalizeAngle(eyeHorAngle)

        'Update the textbox showing the side of the satellite being focused on (purely informational):
        If horAngle >= PI / 4 Then
            txtSide.Text = "right"
        End If
        If horAngle <= -PI / 4 Then
            txtSide.Text = "left"
        End If
        If horAngle >= 3 * PI / 4 Or horAngle <= -3 * PI / 4 Then
            txtSide.Text = "back"
        End If
        If horAngle <= PI / 4 And horAngle >= -PI / 4 Then
            txtSide.Text = "front"
        End If
        If vertAngle >= PI / 4 Then
            txtSide.Text = "top"
        End If
        If vertAngle <= -PI / 4 Then
            txtSide.Text = "bottom"
        End If

        'Select our rendering context:
        m_intptrHandler = User.GetDC(Frame.Handle)
        Wgl.wglMakeCurrent(m_intptrHandler, hGLRC)

        'Clear the frame buffer:
        Gl.glClear(Gl.GL_COLOR_BUFFER_BIT Or Gl.GL_DEPTH_BUFFER_BIT)

        'Select the viewing matrix and initialize it to the identity matrix:
        Gl.glMatrixMode(Gl.GL_MODELVIEW)
        Gl.glLoadIdentity()

        'Set the view point:
        Glu.gluLookAt(eyePos.X, eyePos.Y, eyePos.Z, 0, 0, 0, eyeUp.X, eyeUp.Y, eyeUp.Z)

        'Draw our satellite:
        renderer.DrawSatellite()

        'Exchange buffers to show the drawn image on the screen:
        Gdi.SwapBuffers(m_intptrHandler)
        User.ReleaseDC(Frame.Handle, m_intptrHandler)
    End Sub

    Private Sub Frame_Paint(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.PaintEventArgs) Handles Frame.Paint
        drawModel()
    End Sub

    Private Sub Frame_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Frame.MouseDown
        ' MouseButtons.Left is &H100000 and Right is &H200000, so this yields 1 or 2. Both buttons
        ' together give 3, which neither branch below handles.
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = CSng(eventArgs.X)
        Dim Y As Single = CSng(eventArgs.Y)

        'Store this data:
        old_x = X
        old_y = Y
    End Sub

    Private Sub Frame_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Frame.MouseMove
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = CSng(eventArgs.X)
        Dim Y As Single = CSng(eventArgs.Y)

        'Disable the camera transition timer if the mouse is moved:
        If Button = 1 Or Button = 2 Then
            tmrTransition.Enabled = False
        End If

        'Update the camera position if the left or right mouse button is down:
        If Button = 1 Then  'Left mouse pressed -> Rotate around the Planet
            ' 200 pixels of drag turn the camera by one radian.
            eyeVertAngle = eyeVertAngle - ((old_y - Y) / 200)
            eyeHorAngle = eyeHorAngle - ((X - old_x) / 200)
            ' The elevation is kept within ±90° so the camera cannot pass over a pole.
            If eyeVertAngle > PI / 2 Then
                eyeVertAngle = PI / 2
            End If

            If eyeVertAngle < -PI / 2 Then
                eyeVertAngle = -PI / 2
            End If

            old_x = X
            old_y = Y
        ElseIf Button = 2 Then  'Right mouse pressed -> Modify Zoom factor
            ' Dragging down 4 pixels moves the camera 1 unit farther away. 3 units is the closest
            ' it gets.
            eye_distance = eye_distance + ((Y - old_y) / 4)
            If eye_distance < 3 Then eye_distance = 3
            old_y = Y
        Else
            Exit Sub    'If neither button is pressed, don't render our world.
        End If

        'Recalculate the camera position:
        eyePos.X = eye_distance * Cos(eyeVertAngle) * Sin(eyeHorAngle)
        eyePos.Y = eye_distance * Sin(eyeVertAngle)
        eyePos.Z = eye_distance * Cos(eyeVertAngle) * Cos(eyeHorAngle)

        'Redraw the model:
        drawModel()
    End Sub

    Private Sub setupPixelFormat(ByVal hDC As Integer)
        Dim pfd As Gdi.PIXELFORMATDESCRIPTOR
        With pfd
            .nSize = Len(pfd)
            .nVersion = 1
            .dwFlags = Gdi.PFD_DRAW_TO_WINDOW Or Gdi.PFD_SUPPORT_OPENGL Or Gdi.PFD_DOUBLEBUFFER
            .iPixelType = Gdi.PFD_TYPE_RGBA
            .cColorBits = 24
            .cDepthBits = 24
            .iLayerType = Gdi.PFD_MAIN_PLANE
        End With
        Dim nPixelFormat As Short = CShort(Gdi.ChoosePixelFormat(hDC, pfd))
        Gdi.SetPixelFormat(hDC, nPixelFormat, pfd)
    End Sub

    ''' <summary>
    ''' Any value Mod2pi returns above PI is moved down by one full turn, so the result never
    ''' exceeds PI. For example, 3*PI/2 becomes -PI/2.
    ''' </summary>
    Private Function normalizeAngle(ByRef a As Double) As Double
        normalizeAngle = Mod2pi(a)
        If normalizeAngle > PI Then
            normalizeAngle = normalizeAngle - 2 * PI
        End If
    End Function

    Private Sub glInitialize()
        Dim useTexture, useLighting, useWireFrame As Boolean

        'Initialize GL to display our world:
        m_intptrHandler = User.GetDC(Frame.Handle)
        setupPixelFormat(CInt(m_intptrHandler))
        hGLRC = Wgl.wglCreateContext(m_intptrHandler)
        Wgl.wglMakeCurrent(m_intptrHandler, hGLRC)
        Gl.glEnable(Gl.GL_DEPTH_TEST)                                       'Enables depth testing
        Gl.glMatrixMode(Gl.GL_MODELVIEW)
        Gl.glLoadIdentity()
        Gl.glEnable(Gl.GL_CULL_FACE)                                        'Enable face culling (default culls back faces)
        Gl.glEnable(Gl.GL_LINE_SMOOTH)                                      'Enable antialiasing for lines
        Gl.glEnable(Gl.GL_POLYGON_SMOOTH)                                   'Enable antialiasing for polygons
        Gl.glShadeModel(Gl.GL_SMOOTH)                                       'Enable smooth shading
        Gl.glHint(Gl.GL_PERSPECTIVE_CORRECTION_HINT, Gl.GL_NICEST)

        useTexture = True
        If useTexture Then
            Gl.glEnable(Gl.GL_TEXTURE_2D)
        Else
            Gl.glDisable(Gl.GL_TEXTURE_2D)
        End If

        'Setup the lighting:
        useLighting = True
        ' glLightfv reads four RGBA floats starting at the first element.
        Dim light_params(3) As Single
        If useLighting Then
            Gl.glEnable(Gl.GL_LIGHTING)
            Gl.glEnable(Gl.GL_LIGHT0)

            'Set light position and intensity:
            light_params(0) = 0.2
            light_params(1) = 0.2
            light_params(2) = 0.2
            light_params(3) = 1
            Gl.glLightfv(Gl.GL_LIGHT0, Gl.GL_AMBIENT, light_params(0))
            light_params(0) = 1
            light_params(1) = 1
            light_params(2) = 1
            light_params(3) = 1
            Gl.glLightfv(Gl.GL_LIGHT0, Gl.GL_DIFFUSE, light_params(0))
        Else
            Gl.glDisable(Gl.GL_LIGHTING)    'Disable lighting
        End If

        useWireFrame = False
        If useWireFrame Then
            Gl.glPolygonMode(Gl.GL_FRONT_AND_BACK, Gl.GL_LINE)              'Draw as wireframes
        Else
            Gl.glPolygonMode(Gl.GL_FRONT_AND_BACK, Gl.GL_FILL)              'Draw as solid faces
        End If

        Gl.glClearColor(0, 0, 0, 0)                                         'Use black as our clear color, this also happens to be the font color
    End Sub

    Private Sub horAngle_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles horAngle.TextChanged
        If bInitialization Then Exit Sub    'Prevent the value_Changed event from firing during initialization
        ' Text is converted implicitly under Option Strict Off. These two partial entries would
        ' not convert.
        If horAngle.Text = "" Or horAngle.Text = "-" Then
            Exit Sub    'Don't process this text changed event if the text box is empty.
        End If
        Dim newHorAngle As Double = horAngle.Text * PI / 180

        If newHorAngle > antenna.maxRotHor Then
            ' Rewriting the text raises TextChanged again with an in-range value. Exit Sub keeps
            ' the out-of-range value from ever reaching the antenna.
            horAngle.Text = CStr(antenna.maxRotHor * 180 / PI)
            Exit Sub    'Prevent diverging conditions
        End If
        If newHorAngle < -antenna.maxRotHor Then
            horAngle.Text = CStr(-antenna.maxRotHor * 180 / PI)
            Exit Sub    'Prevent diverging conditions
        End If

        antenna.horAngle = newHorAngle
        antenna.calcVectorsFromAngles()

        'Redraw the model:
        drawModel()

        'Update horizontal aiming slider:
        sldHorizontal.Value = newHorAngle / antenna.maxRotHor * sldHorizontal.Maximum
    End Sub

    Private Sub vertAngle_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles vertAngle.TextChanged
        If bInitialization Then Exit Sub    'Prevent the value_Changed event from firing during initialization
        If vertAngle.Text = "" Or vertAngle.Text = "-" Then
            Exit Sub    'Don't process this text changed event if the text box is empty.
        End If
        Dim newVertAngle As Double = vertAngle.Text * PI / 180

        If newVertAngle > antenna.maxRotVert Then
            vertAngle.Text = CStr(antenna.maxRotVert * 180 / PI)
            Exit Sub    'Prevent diverging conditions
        End If
        If newVertAngle < -antenna.maxRotVert Then
            vertAngle.Text = CStr(-antenna.maxRotVert * 180 / PI)
            Exit Sub    'Prevent diverging conditions
        End If

        antenna.vertAngle = newVertAngle
        antenna.calcVectorsFromAngles()

        'Redraw the model:
        drawModel()

        'Update the vertical aiming slider:
        sldVertical.Value = -newVertAngle / antenna.maxRotVert * sldVertical.Maximum
    End Sub

    Private Sub rollAngle_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles rollAngle.TextChanged
        If bInitialization Then Exit Sub    'Prevent the value_Changed event from firing during initialization
        If rollAngle.Text = "" Or rollAngle.Text = "-" Then Exit Sub    'Don't process this text changed event if the text box is empty.
        Dim newRollAngle As Double = rollAngle.Text * PI / 180

        antenna.rollAngle = newRollAngle
        antenna.calcVectorsFromAngles()

        'Redraw the model:
        drawModel()

        'Update the roll aiming slider:
        sldRoll.Value = -normalizeAngle(newRollAngle) / PI * sldRoll.Maximum
    End Sub

    Public Sub init(ByRef sat As CSatellite, ByRef ant As CAntenna, ByRef noPole As Boolean, Optional ByRef title As String = "Mount Antenna")
        satellite = sat
        antenna = ant

        ' With noPole set, the pole length cannot be changed in this dialog.
        If noPole Then 'Disable poles if necessary
            sldPoleLength.Enabled = False
            Me.Label9.Enabled = False
        Else
            sldPoleLength.Enabled = True
            Me.Label9.Enabled = True
        End If
        Me.Text = title
    End Sub

    Private Sub rfshPic_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rfshPic.Tick
        drawModel()
    End Sub

    Private Sub sldVertical_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sldVertical.Scroll
        ' This is the inverse of the mapping in vertAngle_TextChanged. For example, slider -90
        ' with a 90° limit gives 45°.
        vertAngle.Text = nice(-sldVertical.Value * (antenna.maxRotVert * 180 / PI) / (sldVertical.Maximum), 4)
    End Sub

    Private Sub sldRoll_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sldRoll.Scroll
        rollAngle.Text = nice(-sldRoll.Value * 180 / sldRoll.Maximum, 4)
    End Sub

    Private Sub sldHorizontal_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sldHorizontal.Scroll
        ' The slider's ±180 spans ±maxRotHor. Setting the text runs horAngle_TextChanged, which
        ' applies the angle.
        horAngle.Text = nice(sldHorizontal.Value * (antenna.maxRotHor * 180 / PI) / sldHorizontal.Maximum, 4)
    End Sub

    Private Sub sldPoleLength_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sldPoleLength.Scroll
        antenna.poleLength = sldPoleLength.Value / 100
        drawModel()
    End Sub

    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.Click

    End Sub

    Private Sub Label7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label7.Click

    End Sub

    Private Sub Label10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label10.Click

    End Sub

End Class
