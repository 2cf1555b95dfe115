' Renders an OpenGL scene from a selected ground station's viewpoint into the main form's map
' picture box. It draws a textured sky dome, a ground grid, sun, moon and satellite billboards,
' labelled direction arrows, antenna and building meshes, and an optional elevation/azimuth wire
' sphere. New gets the picture box's device context and creates the meshes; initialisation then
' sets up the GL context, textures, camera angles and the two display lists that later frames
' replay. Paint makes the context current and runs gl_Paint only when a station is selected;
' gl_Paint reads the eye position that the mouse handlers keep updating. Most drawing helpers
' reset the modelview and call gl_orient so they draw in the station's local frame at the current
' simulation time.
Option Strict Off
Option Explicit On

Imports System
Imports System.Windows.Forms

Imports Tao.OpenGl
Imports Tao.Platform.Windows
Imports Tao.Platform
Friend Class CGroundStationView
	
	''' <summary>
	''' OpenGL rendering context filled in by gl_InitializeWindow; Paint makes it current against
	''' m_intptrHandler before drawing each frame.
	''' </summary>
	Private hGLRC As Integer
	Private frustum As CFrustum
	
	''' <summary>
	''' Last mouse position seen during a left-button drag; MouseMove turns the difference into
	''' angle changes and then stores the new position.
	''' </summary>
	Private sngViewFormerX As Single
	Private sngViewFormerY As Single
	''' <summary>
	''' Zoom uses only vertical mouse motion, so the Y field drives distance changes.
	''' </summary>
	Private sngZoomFormerX As Single
	Private sngZoomFormerY As Single
	''' <summary>
	''' Camera distance used to derive EyeX/EyeY/EyeZ; MouseMove clamps it to the range 15 to 100.
	''' </summary>
	Private distance_Eye As Double
	''' <summary>
	''' Cartesian eye point derived from distance_Eye, psi and phi. In orbit mode it is the camera
	''' position; in ground mode it is the look-at target, with the camera at the origin.
	''' </summary>
	Private EyeX As Double
	Private EyeY As Double
	Private EyeZ As Double
	''' <summary>
	''' psi is the azimuth in radians, wrapped into 0 to 2π. phi is the elevation, clamped by
	''' MouseMove to the range 0.1 to π/2 - 0.1.
	''' </summary>
	Private psi, phi As Double
	''' <summary>
	''' True orbits the camera around a point above the origin and draws the meshes. False puts the
	''' camera just above the ground origin looking outward. DblClick toggles it.
	''' </summary>
	Public lookType As Boolean
	
	''' <summary>
	''' Texture object names written by LoadTextureFromFile during initialisation; they are bound
	''' before drawing the sky, ground and billboard quads.
	''' </summary>
	Private groundTexture, groundTexture1, groundTexture2, cloudTexture, moonTexture, satTexture, sunTexture As Integer
	''' <summary>
	''' Font handles produced by gl_BuildFont2D; selectedfont labels the arrows and the sphere
	''' values.
	''' </summary>
	Private normalfont, selectedfont As Long
	
	'constants for call-lists
	Private Const GlSkyList As Short = 1
	Private Const GLArrowList As Short = 2
	''' <summary>
	''' Display-list ids shared by the GL context; GlSkyList and GLSphereList are compiled once at
	''' start-up and replayed with glCallList every frame.
	''' </summary>
	Private Const GLSphereList As Short = 3

    ''' <summary>
    ''' Device context of the map picture box, obtained in New and used for wglMakeCurrent and
    ''' SwapBuffers.
    ''' </summary>
    Dim m_intptrHandler As IntPtr   'handle of display context
	
	'special Stuff######################
	Public Station As CMesh
	''' <summary>
	''' Created in New and filled from 3DS files during initialisation, like Station above;
	''' initialisation raises an error if either load fails.
	''' </summary>
	Public Building As CMesh
	''' <summary>
	''' Replaced on each link in gl_drawAntennas by a mesh from the shared Meshes collection, chosen
	''' by the antenna type.
	''' </summary>
	Public smallAntenna As CMesh
	''' <summary>
	''' Looked up by name in Meshes on every gl_drawAntennas call and drawn beneath each antenna.
	''' </summary>
	Private SatExtension1 As CMesh
	Private SatExtension2 As CMesh
	'##################################
	
	Private selectedsta As CGroundstation
	''' <summary>
	''' Brightness multiplier for the background clear colour: calculateDayNightFactor when SunTrace
	''' is on, otherwise 1.
	''' </summary>
	Private daynightfactor As Double
	
	''' <summary>
	''' Latitude bands of the wire sphere: stacks-1 parallels are drawn and stacks+1 elevation
	''' labels are written.
	''' </summary>
	Public stacks As Short
	''' <summary>
	''' Meridian count of the wire sphere: Segments-1 meridians spaced 180/Segments degrees apart,
	''' plus 2*Segments-1 azimuth labels.
	''' </summary>
	Public Segments As Short
    ''' <summary>
    ''' Packed colour integers passed to gl_Color3f. The highlight colour draws the axis circle and
    ''' the first half of the ring; the primary colour draws everything after it.
    ''' </summary>
    Public primaryColor As Integer
    Public highlightColor As Integer
    Public tracelength As Integer
    Public maxsteptime As Short
	
	''' <summary>
	''' Vertices per circle in the sphere list.
	''' </summary>
	Private CircleSegments As Short
	''' <summary>
	''' Radius of the wire sphere in scene units; its labels are placed at 1.1 times this value.
	''' </summary>
	Private radius As Double
	''' <summary>
	''' Total arrow length: the shaft takes 75% and the cone head 25%.
	''' </summary>
	Private ArrowLength As Double
	''' <summary>
	''' GLU quadric created once during initialisation and reused for every arrow cylinder and cone.
	''' </summary>
	Private ObjectQuadric As Glu.GLUquadric
	
	''' <summary>
	''' Compiles the wire sphere into GLSphereList using the current radius, stacks, Segments and
	''' CircleSegments. Changing those fields later has no effect until this runs again.
	''' </summary>
	Public Sub createGLSphereList(ByRef primeColor As Integer, ByRef highlightColor As Integer)
		
		
		Dim a, b As Short
		Dim x_ As Double
		Dim y_ As Double
		
		'create sphere
		Gl.glNewList(GLSphereList, Gl.GL_COMPILE)
        Call gl_Color3f(highlightColor)

        'draw axis
        Gl.glPushMatrix()
        ' cos(90°) is essentially zero and sin(90°) is one, so this draws a full-radius circle at
        ' the centre. It is the same construction as a parallel with the band fraction at one
        ' half; the 90° turn about X lays it perpendicular to Y.
        Gl.glTranslated(0.0#, radius * Math.Cos((90.0# / 180.0#) * 3.14159265358979), 0.0#)
        Gl.glRotated(90.0#, 1.0#, 0.0#, 0.0#)
        Gl.glBegin(Gl.GL_LINE_LOOP)
        For b = 1 To CircleSegments
            x_ = Math.Cos(6.28318530717958 * (b / CircleSegments)) * radius * Math.Sin((90.0# / 180.0#) * 3.14159265358979)
            y_ = Math.Sin(6.28318530717958 * (b / CircleSegments)) * radius * Math.Sin((90.0# / 180.0#) * 3.14159265358979)
            Gl.glNormal3f(x_ / radius, y_ / radius, 0.0#)
            Gl.glVertex3d(x_, y_, 0.0#)
        Next
        Gl.glEnd()
        Gl.glPopMatrix()

        'draw the equatorial ring
        Gl.glPushMatrix()
        Gl.glBegin(Gl.GL_LINE_STRIP)
        ' The ring in the XY plane is one line strip in two halves: 0° to 180° in the current
        ' highlight colour, then 180° to 360° after the switch to primeColor. With 50 segments, a
        ' runs 0 to 25 and then 25 to 50, so the shared vertex joins the halves.
        For a = 0 To CircleSegments / 2
            x_ = Math.Sin(6.28318530717958 * (a / CircleSegments)) * radius
            y_ = Math.Cos(6.28318530717958 * (a / CircleSegments)) * radius
            Gl.glNormal3f(x_ / radius, y_ / radius, 0.0#)
            Gl.glVertex3d(x_, y_, 0.0#)
        Next
        Call gl_Color3f(primeColor)
        For a = CircleSegments / 2 To CircleSegments
            x_ = Math.Sin(6.28318530717958 * (a / CircleSegments)) * radius
            y_ = Math.Cos(6.28318530717958 * (a / CircleSegments)) * radius
            Gl.glNormal3f(x_ / radius, y_ / radius, 0.0#)
            Gl.glVertex3d(x_, y_, 0.0#)
            
        Next
        Gl.glEnd()
        Gl.glPopMatrix()
        Gl.glPushMatrix()
        'draw "meridians"
        For a = 1 To Segments - 1
            Gl.glPushMatrix()
            Gl.glRotated(((a / Segments) * 180), 0.0#, 1.0#, 0.0#)
            Gl.glBegin(Gl.GL_LINE_LOOP)
            For b = 0 To CircleSegments

                x_ = Math.Cos(6.28318530717958 * (b / CircleSegments)) * radius
                y_ = Math.Sin(6.28318530717958 * (b / CircleSegments)) * radius
                Gl.glNormal3f(x_ / radius, y_ / radius, 0.0#)
                Gl.glVertex3d(x_, y_, 0.0#)
            Next
            Gl.glEnd()
            Gl.glPopMatrix()
        Next
        'draw paralels
        For a = 1 To stacks - 1
            Gl.glPushMatrix()
            Gl.glTranslated(0.0#, radius * Math.Cos(3.14159265358979 * (a / stacks)), 0.0#)
            Gl.glRotated(90.0#, 1.0#, 0.0#, 0.0#)
            Gl.glBegin(Gl.GL_LINE_LOOP)
            For b = 0 To CircleSegments
                
                x_ = Math.Cos(6.28318530717958 * (b / CircleSegments)) * radius * Math.Sin((a / stacks) * 3.14159265358979)
                y_ = Math.Sin(6.28318530717958 * (b / CircleSegments)) * radius * Math.Sin((a / stacks) * 3.14159265358979)
                ' The z normal is the negated height term. The 90° rotation about X maps local -z
                ' onto +Y, so the normal points away from the sphere centre.
                Gl.glNormal3f(x_ / radius, y_ / radius, -Math.Cos(3.14159265358979 * (a / stacks)))
                Gl.glVertex3d(x_, y_, 0.0#)

                
            Next
            Gl.glEnd()
            Gl.glPopMatrix()
        Next
        Gl.glPopMatrix()

        Gl.glEndList()
        
	End Sub
	
	''' <summary>
	''' Compiles a textured dome of radius 2000 around the origin into GlSkyList. Each quad carries
	''' outward normals and texture coordinates that wrap the whole texture once around the sphere.
	''' </summary>
	Public Sub createGlSkyList()
		
		Dim a, b, c As Short
		Dim skyDistance As Short
		
		'Skydome aus 0-textur gerenderten Objekt
		'Parameter/Punkt liste
		skyDistance = 2000
		
		'Sky gelder basteln
        Gl.glNewList(GlSkyList, Gl.GL_COMPILE)
		
		' c = 200 columns of 1.8° each around Z. b runs from -50 to 49, so latitudes go from -90°
		' up to +90° on the top edge of the last band.
		c = 200
		For a = 0 To c - 1
			For b = (-c) / 4 To (c / 4) - 1
				Gl.glBegin(Gl.GL_QUADS)
				Gl.glNormal3f(Math.Cos(b * 3.14159265358979 / c * 2) * Math.Cos(a * 3.14159265358979 / c * 2), Math.Cos(b * 3.14159265358979 / c * 2) * Math.Sin(a * 3.14159265358979 / c * 2), Math.Sin(b * 3.14159265358979 / c * 2))
				' v = 0.5 + 2b/c maps latitude onto the texture: b = -50 gives 0, b = 0 gives 0.5,
				' and b+1 = 50 gives 1. u = a/c runs from 0 to 1 once around.
				Gl.glTexCoord2f(a / c, 0.5 + (b / c) * 2)
				Gl.glVertex3f(skyDistance * Math.Cos(b * 3.14159265358979 / c * 2) * Math.Cos(a * 3.14159265358979 / c * 2), skyDistance * Math.Cos(b * 3.14159265358979 / c * 2) * Math.Sin(a * 3.14159265358979 / c * 2), skyDistance * Math.Sin(b * 3.14159265358979 / c * 2))
				Gl.glNormal3f(Math.Cos((b + 1) * 3.14159265358979 / c * 2) * Math.Cos(a * 3.14159265358979 / c * 2), Math.Cos((b + 1) * 3.14159265358979 / c * 2) * Math.Sin(a * 3.14159265358979 / c * 2), Math.Sin((b + 1) * 3.14159265358979 / c * 2))
				Gl.glTexCoord2f(a / c, 0.5 + ((b + 1) / c) * 2)
				Gl.glVertex3f(skyDistance * Math.Cos((b + 1) * 3.14159265358979 / c * 2) * Math.Cos(a * 3.14159265358979 / c * 2), skyDistance * Math.Cos((b + 1) * 3.14159265358979 / c * 2) * Math.Sin(a * 3.14159265358979 / c * 2), skyDistance * Math.Sin((b + 1) * 3.14159265358979 / c * 2))
				
				'****
				Gl.glNormal3f(Math.Cos((b + 1) * 3.14159265358979 / c * 2) * Math.Cos((a + 1) * 3.14159265358979 / c * 2), Math.Cos((b + 1) * 3.14159265358979 / c * 2) * Math.Sin((a + 1) * 3.14159265358979 / c * 2), Math.Sin((b + 1) * 3.14159265358979 / c * 2))
				Gl.glTexCoord2f((a + 1) / c, 0.5 + ((b + 1) / c) * 2)
				Gl.glVertex3f(skyDistance * Math.Cos((b + 1) * 3.14159265358979 / c * 2) * Math.Cos((a + 1) * 3.14159265358979 / c * 2), skyDistance * Math.Cos((b + 1) * 3.14159265358979 / c * 2) * Math.Sin((a + 1) * 3.14159265358979 / c * 2), skyDistance * Math.Sin((b + 1) * 3.14159265358979 / c * 2))
				Gl.glNormal3f(Math.Cos(b * 3.14159265358979 / c * 2) * Math.Cos((a + 1) * 3.14159265358979 / c * 2), Math.Cos(b * 3.14159265358979 / c * 2) * Math.Sin((a + 1) * 3.14159265358979 / c * 2), Math.Sin(b * 3.14159265358979 / c * 2))
				Gl.glTexCoord2f((a + 1) / c, 0.5 + ((b / c) * 2))
				Gl.glVertex3f(skyDistance * Math.Cos(b * 3.14159265358979 / c * 2) * Math.Cos((a + 1) * 3.14159265358979 / c * 2), skyDistance * Math.Cos(b * 3.14159265358979 / c * 2) * Math.Sin((a + 1) * 3.14159265358979 / c * 2), skyDistance * Math.Sin(b * 3.14159265358979 / c * 2))
				Gl.glEnd()
			Next 
		Next 
		Gl.glEndList()
		
	End Sub
	
	
	''' <summary>
	''' Runs once from New. Order matters: the GL window is set up before any texture upload, list
	''' compilation or quadric creation, and the sphere-list parameters are assigned before
	''' createGLSphereList bakes them in.
	''' </summary>
	Public Sub Class_Initialize_Renamed()
		'Initialisierung d. globalen DC als HGLRC
		
		frustum = New CFrustum()
		
		Dim Message As String
        Dim retval As Boolean

        Call gl_InitializeWindow(frmMain.picMap, hGLRC)
		
		'set default values for (sun-) viewer and open the window
		'also sets the right view-angles
		
		distance_Eye = 50
		' Initial camera: psi = π/2, phi = 0.2, distance 50. That gives EyeX ≈ 0, EyeY ≈ 49.0 and
		' EyeZ ≈ 9.93, a view from the +Y side slightly above the ground.
		psi = 3.14159265358979 / 2
		phi = 0.2
		
		EyeX = distance_Eye * Math.Cos(psi) * Math.Cos(phi)
        EyeY = distance_Eye * Math.Sin(psi) * Math.Cos(phi)
		EyeZ = distance_Eye * Math.Sin(phi)
		
		lookType = True
		
		Message = ""
		
		Call LoadTextureFromFile(My.Application.Info.DirectoryPath & "\Data\gs_textures\campus2.jpg", groundTexture)
		Call LoadTextureFromFile(My.Application.Info.DirectoryPath & "\Data\gs_textures\grass01.jpg", groundTexture1)
		Call LoadTextureFromFile(My.Application.Info.DirectoryPath & "\Data\gs_textures\grass02.jpg", groundTexture2)

		Call LoadTextureFromFile(My.Application.Info.DirectoryPath & "\Data\gs_textures\clouds_2048.jpg", cloudTexture)

		Call LoadTextureFromFile(My.Application.Info.DirectoryPath & "\Data\gs_textures\Mond.jpg", moonTexture)
		Call LoadTextureFromFile(My.Application.Info.DirectoryPath & "\Data\gs_textures\sat.jpg", satTexture)

		Call LoadTextureFromFile(My.Application.Info.DirectoryPath & "\Data\gs_textures\sonne.jpg", sunTexture)

		' A failed mesh load raises an error, so initialisation stops before the lists and fonts
		' are built.
		retval = Station.ReadFile(My.Application.Info.DirectoryPath & "\data\meshes\dish9.3DS", True, True)
		If retval = False Then
			Err.Raise(-2147220991, "CGroundstationView.initialize", "Could not read the mesh: " & Message)
		End If
		
		retval = Building.ReadFile(My.Application.Info.DirectoryPath & "\data\meshes\brick.3ds", True, True)
        If retval = False Then
            Err.Raise(-2147220991, "CGroundstationView.initialize", "Could not read the mesh: " & Message)
        End If
		
		' These values must be set before createGLSphereList below, which compiles them into the
		' display list.
		radius = 16
		
		stacks = 6
		Segments = 6
		CircleSegments = 50
		
        primaryColor = RGB(160, 160, 160)
        highlightColor = ColorTranslator.ToOle(Color.White)

		tracelength = 200
		maxsteptime = 5
		
		ArrowLength = 6
		
		ObjectQuadric = Glu.gluNewQuadric()
		
		' Reports start-up progress on the splash form, at 92 here and 100 when fonts are built.
		frmFirst.ShowProgress(92)
		
		Call createGlSkyList()
		
		Call createGLSphereList(primaryColor, highlightColor)
		
		Call gl_BuildFont2D(frmMain.picMap, normalfont, selectedfont)
		
		frmFirst.ShowProgress(100)

	End Sub

    ''' <summary>
    ''' The device context is taken first, and the meshes are created before
    ''' Class_Initialize_Renamed because it calls ReadFile on Station and Building.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        m_intptrHandler = User.GetDC(frmMain.picMap.Handle)
        Station = New CMesh
        Building = New CMesh
        smallAntenna = New CMesh
        Call Class_Initialize_Renamed()
    End Sub

    ''' <summary>
    ''' Draws labelled arrows toward reference points around the selected station, at the current
    ''' simulation time. Targets are a point on +Z, the earth centre, the zenith, and horizon
    ''' directions built from cross products. vEarthCenter is reused as scratch space after its own
    ''' arrow.
    ''' </summary>
    Public Sub gl_drawcompass()

        Dim vCircle3, vCircle4, v5, v4 As CVector

        Dim vNP As New CVector      'northpole
        Dim vZenith As New CVector ' point to zenith
        Dim vEarthCenter As New CVector

        vNP.SetCoords(0.0#, 0.0#, 6700.0#)
        Call gl_DrawSpecialArrow(vNP, "Northpole", RGB(255, 255, 255), RGB(0, 255, 0))

        ' Twice the station position lies on the same radial line beyond the station, so the arrow
        ' toward it points straight up.
        vZenith.SetCoords(selectedsta.getPos(dblSimulationTime).X * 2, selectedsta.getPos(dblSimulationTime).Y * 2, selectedsta.getPos(dblSimulationTime).Z * 2)
        vEarthCenter.init0()
        Call gl_DrawSpecialArrow(vEarthCenter, "Earth Center", RGB(255, 255, 255), RGB(68, 68, 4))

        Call gl_DrawSpecialArrow(vZenith, "Zenith", RGB(255, 255, 255), RGB(0, 0, 0))


        vEarthCenter.SetCoords(0.0#, 0.0#, 6700.0#)
        ' With P on +Z and station S, S × (P × S) = P(S·S) − S(S·P). That is P's component
        ' perpendicular to S, so the vector points toward the pole within the station's horizon
        ' plane.
        v5 = vEarthCenter.CrossProduct(selectedsta.getPos(dblSimulationTime))
        v4 = selectedsta.getPos(dblSimulationTime).CrossProduct(v5)

        Call gl_DrawSpecialArrow(v4, "North", RGB(255, 255, 255), RGB(0, 0, 0))




        vEarthCenter.SetCoords(0.0#, 0.0#, -6700.0#)
        v5 = vEarthCenter.CrossProduct(selectedsta.getPos(dblSimulationTime))
        vCircle4 = selectedsta.getPos(dblSimulationTime).CrossProduct(v5)
        Call gl_DrawSpecialArrow(vCircle4, "South", RGB(255, 255, 255), RGB(0, 0, 0))

        ' Crossing the station position with the north direction gives a horizon vector at right
        ' angles to it, labelled West; its negation below is East.
        vCircle3 = selectedsta.getPos(dblSimulationTime).CrossProduct(v4)
        Call gl_DrawSpecialArrow(vCircle3, "West", RGB(255, 255, 255), RGB(0, 0, 0))

        vEarthCenter.SetCoords(-vCircle3.X, -vCircle3.Y, -vCircle3.Z)
        Call gl_DrawSpecialArrow(vEarthCenter, "East", RGB(255, 255, 255), RGB(0, 0, 0))

    End Sub

    Public Sub Paint()

        Wgl.wglMakeCurrent(m_intptrHandler, hGLRC)
        'clear buffer
        Gl.glClear(Gl.GL_COLOR_BUFFER_BIT Or Gl.GL_DEPTH_BUFFER_BIT)
        
        Gl.glEnable(Gl.GL_TEXTURE_2D)

        ' Scene drawing happens only when a station is selected; otherwise the frame is just
        ' cleared and swapped.
        If intSelectedSta > -1 Then
            selectedsta = getSta(intSelectedSta)
            gl_Paint()
        End If
        

        ' Presents the back buffer drawn above.
        Gdi.SwapBuffers(m_intptrHandler)
		
	End Sub
	
	''' <summary>
	''' Draws the building at the origin and the station dish offset to (-30,-30,6) and turned 90°
	''' about Z. Scale is state held in the mesh, so each is reset to 1 after drawing to avoid
	''' affecting later draws.
	''' </summary>
	Public Sub gl_drawmodels()
		
		'draw buildings, ...
		Building.blighting = True
		Building.bNormals = False
		Building.bTextured = False
		
		Gl.glColor3f(1.0#, 1.0#, 1.0#)
		
		
		Building.setScale(0.1, 0.1, 0.1)
		Building.Draw3DSModel()
		Building.setScale(1.0#, 1.0#, 1.0#)
		Gl.glColor3f(1.0#, 1.0#, 1.0#)
		

        
		
		
		'draw antennas on the earth
        gl_drawAntennas()

        'draw station

		Station.blighting = True
		Station.bNormals = False
		Station.bTextured = False
		
		Gl.glPushMatrix()
		Station.setScale(0.1, 0.1, 0.1)
		Gl.glTranslated(-30, -30, 6)
		Gl.glRotated(90.0#, 0.0#, 0.0#, 1.0#)
		Gl.glColor3f(1.0#, 1.0#, 1.0#)
		Station.Draw3DSModel()
		Station.setScale(1.0#, 1.0#, 1.0#)

		Gl.glColor3f(1.0#, 1.0#, 1.0#)
		
		Gl.glTranslated(-30, -30, -6)
		Gl.glPopMatrix()
		
	End Sub
	
	''' <summary>
	''' Draws one frame in a fixed order. Sky first without lighting, then arrows and the sun, which
	''' also positions LIGHT0. Then compass, satellites, moon, ground, and, in orbit mode, the
	''' meshes. The optional wire sphere comes last.
	''' </summary>
	Private Sub gl_Paint()

        'Get Moon Sun vectors

        'draw Calculate Day/Night factor for base of sun vector
        Dim vSun, vMoon As CVector
        vSun = New CVector
        vMoon = New CVector

        'calculate daynightFactor
        'if sun is on the horizon, then day and night have equal length

        If SunTrace = True Then
            ' Darkens the sky colour when the sun is low and SunTrace is on.
            daynightfactor = calculateDayNightFactor()
        Else
            daynightfactor = 1
        End If


        ' Paint has already cleared the buffer, so this colour applies at the next frame's clear.
        Gl.glClearColor(0.2 * daynightfactor, 0.2 * daynightfactor, 1.0 * daynightfactor, 0)


      
        'look at the earth's center
        Gl.glMatrixMode(Gl.GL_PROJECTION)
        Gl.glLoadIdentity()
        ' The camera goes into the projection matrix and the modelview is left as identity. The
        ' drawing helpers call glLoadIdentity on the modelview, and this keeps the camera in place
        ' through those resets.
        Glu.gluPerspective(30.0#, frmMain.picMap.Width / frmMain.picMap.Height, 0.5, 32000)

        ' Orbit mode looks from the eye point toward (0,0,5); ground mode looks from (0,0,0.1)
        ' outward toward the eye point. Z is up in both.
        If lookType = True Then
            Glu.gluLookAt(EyeX, EyeY, EyeZ, 0, 0, 5, 0, 0, 1)
        Else
            Glu.gluLookAt(0, 0, 0.1, EyeX, EyeY, EyeZ, 0, 0, 1)
        End If

        Gl.glMatrixMode(Gl.GL_MODELVIEW)

        Gl.glLoadIdentity()

        'start sky stuff
        Gl.glDisable(Gl.GL_LIGHTING)

        'draw Universe
        'base vector is opengl's default for the sun
        Gl.glEnable(Gl.GL_TEXTURE_2D)

        Gl.glEnable(Gl.GL_BLEND)
        ' Additive blending with GL_SRC_COLOR, GL_ONE brightens the clear colour with the cloud
        ' texture instead of covering it, so the day/night tint shows through.
        Gl.glBlendFunc(Gl.GL_SRC_COLOR, Gl.GL_ONE)
        Gl.glBindTexture(Gl.GL_TEXTURE_2D, cloudTexture)
        Gl.glColor4f(1.0#, 1.0#, 1.0#, 1.0#)

        Gl.glCallList(GlSkyList)


        ' Restores the usual alpha blend function before blending is switched off.
        Gl.glBlendFunc(Gl.GL_SRC_ALPHA, Gl.GL_ONE_MINUS_SRC_ALPHA)
        Gl.glDisable(Gl.GL_BLEND)

        Gl.glDisable(Gl.GL_TEXTURE_2D)
        Gl.glEnable(Gl.GL_LIGHTING)

        ' The sun and moon arrows are drawn only when their display-settings boxes are checked;
        ' the moon branch reuses vSun as scratch.
        If frmDisplaySettings.chkSpecialVct_1.CheckState <> 0 Then
            'draw sun Arrow
            Update_Sun(dblSimulationTime, vSun)

            Call gl_DrawSpecialArrow(vSun, "Sun", RGB(255, 255, 0), RGB(255, 0, 0))
        Else

        End If

        If frmDisplaySettings.chkSpecialVct_2.CheckState <> 0 Then
            'draw moon arrow
            Update_Moon(dblSimulationTime, vSun)

            Call gl_DrawSpecialArrow(vSun, "Moon", RGB(128, 128, 128), RGB(128, 128, 255))
        Else

        End If

        ' The sun is handled before the ground and meshes because gl_drawsun sets LIGHT0's
        ' position, which the later lit geometry uses.
        gl_drawsun()

        gl_drawcompass()

		'draw selected satellites's vector to earth's center
		If SATELLITES(0) IsNot Nothing Then

            ' List item s is used as an index into SATELLITES, so the list must keep the same
            ' order as that array.
            For s As Short = 0 To (frmDisplaySettings.lstSatVectors.Items.Count - 1)
                If frmDisplaySettings.lstSatVectors.GetSelected(s) Then
                    Dim vSat As CVector = SATELLITES(s).getPos(dblSimulationTime)
                    Call gl_DrawSpecialArrow(vSat, SATELLITES(s).SatName, RGB(255, 255, 255), RGB(0, 0, 0))
                    Call gl_drawCelestialBody(vSat, satTexture)
                End If
               

            Next s

        End If

        'draw  Moon
        Update_Moon(dblSimulationTime, vMoon)
        Call gl_drawCelestialBody(vMoon, moonTexture)

        'draw ground
		gl_DrawGround()
		
		' draw meshes
        If lookType = True Then
            gl_drawmodels()
        End If

        ' CheckState 1 is Checked. The sphere is drawn unlit; lighting is switched back on, but
        ' texturing stays off.
        If frmDisplaySettings.chkShowSphere.CheckState = 1 Then
            Gl.glDisable(Gl.GL_TEXTURE_2D)
            Gl.glDisable(Gl.GL_LIGHTING)
            Call gl_DrawSphere()
            Gl.glEnable(Gl.GL_LIGHTING)
        End If

	End Sub

    ''' <summary>
    ''' Returns a sky brightness factor between 0 and 1. The sun vector U is projected onto the
    ''' station's horizon plane with S × (U × S), and its angle to U is measured. A separate test on
    ''' the station/sun dot product decides whether to apply it.
    ''' </summary>
    Private Function calculateDayNightFactor() As Double

        Dim answer As Double
        Dim z90 As CVector
        Dim vSun, vGPlane, vSide, vCirc, vSta As CVector
        Dim dblAngleArcSunZ As Double
        Dim degree As Double


        'z90wandert in abhängikeit von Sternzeit,also länge der station.
        'v1 kompliziertr sehr stark, weil derhorizont sich verdreht, sonne bahn am himmel aber gleich bleibt

        vSun = New CVector
        z90 = New CVector
        vCirc = New CVector
        vSta = New CVector

        Call Update_Sun(dblSimulationTime, vSun)

        'Projection of zenith vector to station's horizon
        vGPlane = vSun.CrossProduct(selectedsta.getPos(dblSimulationTime))


        vSide = selectedsta.getPos(dblSimulationTime).CrossProduct(vGPlane)

        z90.FromType(vSun)

        vCirc.FromType(vSide)

        'Calculate arc between projected zenith vector and projected sun-vector
        dblAngleArcSunZ = z90.AngleTo(vCirc)

        'Calculate altitude above horizon plane of sun
        Dim d1, nenner, zaehler As Double
        vSta.FromType(selectedsta.getPos(dblSimulationTime))
        d1 = vSta.Length

        zaehler = vSta.X * vSun.X + vSta.Y * vSun.Y + vSta.Z * vSun.Z + d1

        nenner = vSta.Length()

        ' degree = (S·U + |S|)/|S| = S·U/|S| + 1. It is negative only when S·U is below -|S|.
        degree = (zaehler) / nenner

        'Check if sun is above horizon
        If degree < 0 Then
            Dim p As Double
            ' The factor falls by 10 per unit of angle and is clamped at 0. An angle of 0.05 gives
            ' 0.5; any angle of 0.1 or more gives 0.
            p = 1 - dblAngleArcSunZ * 10
            If p < 0.0# Then
                p = 0.0#
            End If
            answer = p
        Else
            answer = 1.0#
        End If

        Return answer
    End Function
	
    ''' <summary>
    ''' For each link whose IDsta is the selected station, draws the two extension meshes and then
    ''' an antenna mesh aimed at the link's satellite. Antennas are laid out in a small grid,
    ''' counted by stateMachine.
    ''' </summary>
    Private Sub gl_drawAntennas()
		Dim axis As CVector
		Dim stateMachine As Short
		Dim type As String
		
		SatExtension1 = Meshes.Item("Extension1")
		SatExtension2 = Meshes.Item("Extension2")
		Dim direction As New CVector
		Dim orientation As New CVector
		Dim zereosbornthing As New CVector
		
		
		Dim vTarg As CVector
		Dim normal As New CVector
		
		If LINKS(0) IsNot Nothing Then
			
            For i As Short = 0 To UBound(LINKS)
                With LINKS(i)
                    If .IDsta = intSelectedSta Then


                        ' Uplinks use the transmit antenna's type and other links use the receive
                        ' antenna's. "Parabolic Lens" is drawn with the "Circular Parabolic" mesh,
                        ' and any other type must exist under its own name in Meshes.
                        If .linkType = "Uplink" Then
                            type = .transAntenna.antennaType
                        Else
                            type = .recvAntenna.antennaType
                        End If

                        If type = "Parabolic Lens" Then
                            smallAntenna = Meshes.Item("Circular Parabolic")
                        Else
                            smallAntenna = Meshes.Item(type)
                        End If
                        smallAntenna.setPosition(0, 0, 0)

                        SatExtension1.setPosition(0, 0, -1.8)
                        SatExtension2.setPosition(0, 0, -0.3)

                        direction.SetCoords(1.0#, 0.0#, 0.0#)
                        orientation.SetCoords(0.0#, 0.0#, 1.0#)
                        zereosbornthing.SetCoords(0.0#, 1.0#, 0.0#)

                        smallAntenna.setDirectionAndUpVector(direction, orientation)
                        SatExtension1.setDirectionAndUpVector(orientation, zereosbornthing)
                        SatExtension2.setDirectionAndUpVector(orientation, zereosbornthing)



                        Gl.glPushMatrix()
                        Gl.glLoadIdentity()

                        Gl.glTranslated(-5.0#, -5.0#, 2.5)
                        ' Grid slot n is offset by (n Mod 3)·5 in x and (n/3)·5 in y from the base
                        ' (-5,-5,2.5). For example, n = 3 gives an x offset of 0 and a y offset of
                        ' 5.
                        Gl.glTranslated((stateMachine Mod 3) * 5, ((stateMachine / 3) * 5), 1.0#)

                        SatExtension1.setScale(0.1, 0.1, 0.1)
                        SatExtension1.Draw3DSModel()

                        SatExtension2.setScale(0.1, 0.1, 0.1)
                        SatExtension2.Draw3DSModel()

                        ' The extensions are drawn before gl_orient and stay upright in the scene
                        ' frame; only the antenna below is turned into the station frame and
                        ' aimed.
                        Call gl_orient()

                        If .sat.canSatSeePos(.Sta.getPos(dblSimulationTime), dblSimulationTime) = True Then
                            vTarg = .Sta.getOGLVectToPos(dblSimulationTime, .sat.getPos(dblSimulationTime))
                        Else
                            ' When the satellite cannot see the station, the aim is S × (Sat × S).
                            ' That is the satellite position's component perpendicular to the
                            ' station position.
                            axis = .sat.getPos(dblSimulationTime).CrossProduct(selectedsta.getPos(dblSimulationTime))
                            vTarg = selectedsta.getPos(dblSimulationTime).CrossProduct(axis)
                        End If

                        ' A ToZenith attitude on the relevant side of the link overrides the aim
                        ' with the zenith point, twice the station position.
                        If (.transAntenna.Attitude = "ToZenith" And .linkType = "Uplink") Or (.recvAntenna.Attitude = "ToZenith" And .linkType = "Downlink") Then
                            vTarg.SetCoords(selectedsta.getPos(dblSimulationTime).X * 2, selectedsta.getPos(dblSimulationTime).Y * 2, selectedsta.getPos(dblSimulationTime).Z * 2)
                        End If


                        normal.SetCoords(0, 0, 1)

                        axis = normal.CrossProduct(vTarg)

                        ' Rotating by acos(ẑ·target) about ẑ × target turns +Z onto the target.
                        ' The -90° turn about Y is applied to the mesh first and maps its +X
                        ' forward direction onto +Z.
                        Gl.glRotated(System.Math.Acos(vTarg.vNormalized.Z) / 3.14159265358979 * 180, axis.X, axis.Y, axis.Z)
                        Gl.glRotated(-90.0#, 0.0#, 1.0#, 0.0#)
                        smallAntenna.setScale(0.1, 0.1, 0.1)
                        smallAntenna.Draw3DSModel()

                        Gl.glPopMatrix()


                        stateMachine = stateMachine + 1


                    End If
                End With
            Next
        End If
		
	End Sub
	
	''' <summary>
	''' Draws the wire sphere list and its degree labels, lifted 0.1 above the ground and tipped
	''' -90° about Y. The list gets an extra -90° turn about Z that the labels do not share.
	''' </summary>
	Private Sub gl_DrawSphere()
		Dim angle1 As Double
		Dim angle2 As Double
		Dim a As Short
		Dim value As String
		
        Gl.glEnable(Gl.GL_BLEND)
        Gl.glBlendFunc(Gl.GL_SRC_ALPHA, Gl.GL_ONE_MINUS_SRC_ALPHA)
        Gl.glEnable(Gl.GL_LINE_SMOOTH)
		
		Gl.glPushMatrix()
        Gl.glTranslated(0.0#, 0.0#, 0.1)
        Gl.glRotated(-90.0#, 0.0#, 1.0#, 0.0#)

        Gl.glPushMatrix()
        Gl.glRotated(-90.0#, 0.0#, 0.0#, 1.0#)
        Gl.glCallList(GLSphereList)
        Gl.glPopMatrix()
		
		


		'draw numbers
		'for every cirles
		
		Gl.glPushMatrix()
		
		For a = 0 To stacks
			Gl.glPushMatrix()
			
			' Elevation label = 90 − |180·a/stacks − 90|. With stacks = 6, a = 0, 1, 3 and 6 give
			' 0°, 30°, 90° and 0°.
			angle1 = (a / stacks) * 3.14159265358979
			angle2 = ((a / stacks) * 180) - 90
			
			If angle2 < 0 Then angle2 = angle2 * -1
			angle2 = 90 - angle2
			
			value = CStr(angle2) & "°"
			Call gl_DrawText(value, radius * 1.1 * Math.Sin(angle1), radius * 1.1 * Math.Cos(angle1), 0, selectedfont)
			
			Gl.glPopMatrix()
		Next
		For a = 1 To 2 * Segments - 1
			Gl.glPushMatrix()
			
			' Azimuth label: 180·a/Segments, minus 360 past the half-way point, then 90 − |value|.
			' With Segments = 6, a = 1, 3, 6 and 7 give 60°, 90°, -90° and -60°.
			angle1 = (a / Segments) * 3.14159265358979
			angle2 = ((a / Segments) * 180)
			If a = Segments Then 
			ElseIf a > Segments Then 
				angle2 = angle2 - 360
			End If
			If angle2 < 0 Then angle2 = angle2 * -1
			angle2 = 90 - angle2
			value = CStr(angle2) & "°"
			Call gl_DrawText(value, radius * 1.1 * Math.Cos(angle1), 0, -radius * 1.1 * Math.Sin(angle1), selectedfont)
			
			Gl.glPopMatrix()
		Next 
		Gl.glPopMatrix()
		Gl.glPopMatrix()
		
	End Sub
	
	''' <summary>
	''' Composes onto the current modelview, which callers first reset to identity. It rotates about
	''' Z by -(station longitude + sidereal angle, converted to degrees with 180/π). It then tilts
	''' by the angle between +Z and the station position about Z × S, giving the station's local
	''' frame.
	''' </summary>
	Private Sub gl_orient()
		
		Dim axis As CVector
		Dim sternzeit As Double
		
		sternzeit = Temps_sideral_50(dblSimulationTime) * (180 / 3.14159265358979)
		
		Gl.glRotated(-1.0# * (0 + selectedsta.staPos.lon + sternzeit), 0.0#, 0.0#, 1.0#)
		
		Dim i As New CVector
		i.SetCoords(0, 0, 1)
		axis = i.CrossProduct(selectedsta.getPos(dblSimulationTime))
		
		Gl.glRotated(-System.Math.Acos(selectedsta.getPos(dblSimulationTime).vNormalized.Z) / 3.14159265358979 * 180, axis.X, axis.Y, axis.Z)
		
	End Sub
	
    ''' <summary>
    ''' Draws the sun billboard, then places LIGHT0. glLightfv transforms the position by the
    ''' current modelview: gl_orient plus, when SunTrace is on, the turn toward the sun. The light
    ''' therefore ends up 1700 units along that direction with no ambient term.
    ''' </summary>
    Private Sub gl_drawsun()
        Dim vsProd, v2 As CVector
        Dim TargetVect As CVector
        Dim Light_Ambient(0 To 3), _
        Light_Diffuse(0 To 3), _
        Light_Specular(0 To 3), _
        sphericalCoords(0 To 3), _
        Light_Ambient_Off(0 To 3) As Single


        'z90wandert in abhängikeit von Sternzeit,also länge der station.
        'v1 kompliziertr sehr stark, weil derhorizont sich verdreht, sonne bahn am himmel aber gleich bleibt

        Dim vSun As New CVector

        Update_Sun(dblSimulationTime, vSun)

        'draw Sun
        gl_drawCelestialBody(vSun, sunTexture)

        'Sunlight

        Gl.glPushMatrix()
        Gl.glLoadIdentity()

        'go and point to now
        gl_orient()
        '=====================

        'get Sun as Attribute
        TargetVect = selectedsta.getOGLVectToPos(dblSimulationTime, vSun)

        'zerosbornthing
        v2 = New CVector
        v2.SetCoords(0.0#, 0.0#, 1.0#)

        'axis
        vsProd = (v2.CrossProduct(TargetVect))

        If SunTrace = True Then
            Gl.glRotated(Math.Acos(TargetVect.vNormalized.Z) / 3.14159265358979 * 180, vsProd.X, vsProd.Y, vsProd.Z)
        Else
            'do not rotate
        End If

        '"define Lightsource pos"


        sphericalCoords(0) = 0
        sphericalCoords(1) = 0
        sphericalCoords(2) = 1700
        sphericalCoords(3) = 1.0#

        '"ACHTUNG: Licht wird von SO WEIT weg kommen !!!!!!!!!!!!!!!!!!!!!"
        '"Der Lichtvektor wird jetzt nur in X und Y gedreht."
        '"In Wirklichkeit wird er sich aber auch in Z drehen, somit gibt"
        '"sich hier dei Möglichkeit, das Licht im Weltraum zu simulieren."

        Gl.glLightf(Gl.GL_LIGHT0, Gl.GL_QUADRATIC_ATTENUATION, 0.05)

        Gl.glEnable(Gl.GL_LIGHT0)
        Gl.glEnable(Gl.GL_LIGHTING)

        Gl.glLightfv(Gl.GL_LIGHT0, Gl.GL_POSITION, sphericalCoords(0))

        Light_Ambient_Off(0) = 0.0#
        Light_Ambient_Off(1) = 0.0#
        Light_Ambient_Off(2) = 0.0#
        Light_Ambient_Off(3) = 1.0#
        Gl.glLightfv(Gl.GL_LIGHT0, Gl.GL_AMBIENT, Light_Ambient_Off(0))

        '"ENDE Sunlight"

        Gl.glPopMatrix()

    End Sub


    ''' <summary>
    ''' Same pattern as gl_drawsun but for LIGHT1 toward the moon. It also sets dim front-and-back
    ''' material ambient and diffuse colours, which stay in effect for later lit drawing.
    ''' </summary>
    Private Sub gl_drawmoon()

        Dim vsProd, v2 As CVector
        Dim TargetVect As CVector
        Dim Light_Ambient(0 To 3), _
        Mdifuse(0 To 3), Mambiente(0 To 3), _
        sphericalCoords(0 To 3), _
        Light_Ambient_Off(0 To 3) As Single

        'z90wandert in abhängikeit von Sternzeit,also länge der station.
        'v1 kompliziertr sehr stark, weil derhorizont sich verdreht, sonne bahn am himmel aber gleich bleibt

        Dim mond As New CVector

        Update_Moon(dblSimulationTime, mond)

        'draw moon
        gl_drawCelestialBody(mond, moonTexture)


        Gl.glPushMatrix()
        Gl.glLoadIdentity()

        'go and point to now
        gl_orient()
        '=====================

        TargetVect = selectedsta.getOGLVectToPos(dblSimulationTime, mond)


        'zerosbornthing
        v2 = New CVector
        v2.SetCoords(0.0#, 0.0#, 1.0#)

        'axis
        vsProd = v2.CrossProduct(TargetVect)

        Gl.glRotated(Math.Acos(TargetVect.vNormalized().Z) / 3.14159265358979 * 180, vsProd.X, vsProd.Y, vsProd.Z)

        '"define Lightsource pos"


        sphericalCoords(0) = 0
        sphericalCoords(1) = 0
        sphericalCoords(2) = 1700
        sphericalCoords(3) = 1.0#

        Gl.glLightf(Gl.GL_LIGHT1, Gl.GL_QUADRATIC_ATTENUATION, 0.2)

        Gl.glEnable(Gl.GL_LIGHT1)
        Gl.glEnable(Gl.GL_LIGHTING)

        Mambiente(0) = 0.025#
        Mambiente(1) = 0.025#
        Mambiente(2) = 0.05
        Mambiente(3) = 0.0#
        Gl.glMaterialfv(Gl.GL_FRONT_AND_BACK, Gl.GL_AMBIENT, Mambiente(0))

        Mdifuse(0) = 0.025#
        Mdifuse(1) = 0.025#
        Mdifuse(2) = 0.05
        Mdifuse(3) = 0.1#

        Gl.glMaterialfv(Gl.GL_FRONT_AND_BACK, Gl.GL_DIFFUSE, Mdifuse(0))

        '"ACHTUNG: Licht wird von SO WEIT weg kommen !!!!!!!!!!!!!!!!!!!!!"
        '"Der Lichtvektor wird jetzt nur in X und Y gedreht."
        '"In Wirklichkeit wird er sich aber auch in Z drehen, somit gibt"
        '"sich hier dei Möglichkeit, das Licht im Weltraum zu simulieren."

        Gl.glLightfv(Gl.GL_LIGHT1, Gl.GL_POSITION, sphericalCoords(0))

        Light_Ambient_Off(0) = 0
        Light_Ambient_Off(1) = 0
        Light_Ambient_Off(2) = 0
        Light_Ambient_Off(3) = 0.1#
        Gl.glLightfv(Gl.GL_LIGHT1, Gl.GL_AMBIENT, Light_Ambient_Off(0))

        Gl.glPopMatrix()
        '======================

    End Sub
	
	''' <summary>
	''' Draws a 60 by 60 textured quad toward Pos. The aim rotation turns +Z toward the body, and
	''' the 180° flip about X sends the quad's z of -1990 along that direction. The quad sits just
	''' inside the 2000-unit sky dome. Additive blending lets the sky show through dark texels.
	''' </summary>
	Private Sub gl_drawCelestialBody(ByRef Pos As CVector, ByRef texture As Integer)
		Dim vOGLCoordinates, vsProd As CVector
		
        Gl.glDisable(Gl.GL_LIGHTING)

        Gl.glPushMatrix()
		Gl.glLoadIdentity()
		
		Call gl_orient()
		
		vOGLCoordinates = selectedsta.getOGLVectToPos(dblSimulationTime, Pos)
		

		
		Dim i As New CVector
		i.SetCoords(0, 0, 1)
		vsProd = i.CrossProduct(vOGLCoordinates)
        
		Gl.glRotated(System.Math.Acos(vOGLCoordinates.vNormalized.Z) / 3.14159265358979 * 180, vsProd.X, vsProd.Y, vsProd.Z)
		Gl.glRotated(180, 1, 0, 0)
		
		Gl.glEnable(Gl.GL_BLEND)
		Gl.glBlendFunc(Gl.GL_SRC_COLOR, Gl.GL_ONE)
		Gl.glEnable(Gl.GL_TEXTURE_2D)
		Gl.glBindTexture(Gl.GL_TEXTURE_2D, texture)
        Gl.glColor4f(1.0#, 1.0#, 1.0#, 1.0#)

        Gl.glBegin(Gl.GL_QUADS)
		
		Gl.glTexCoord2f(1.0#, 0.0#)
		Gl.glVertex3f(30.0#, - 30.0#, - 1990.0#)
		
		
		Gl.glTexCoord2f(1.0#, 1.0#)
		
		Gl.glVertex3f(30.0#, 30.0#, - 1990.0#)
		
		Gl.glTexCoord2f(0.0#, 1.0#)
		
		Gl.glVertex3f(- 30.0#, 30.0#, - 1990.0#)
		
		Gl.glTexCoord2f(0.0#, 0.0#)

        Gl.glVertex3f(-30.0#, -30.0#, -1990.0#)

        Gl.glEnd()
        
        Gl.glBlendFunc(Gl.GL_SRC_ALPHA, Gl.GL_ONE_MINUS_SRC_ALPHA)
        Gl.glDisable(Gl.GL_BLEND)
		
        Gl.glPopMatrix()
        Gl.glDisable(Gl.GL_TEXTURE_2D)
        Gl.glEnable(Gl.GL_LIGHTING)

    End Sub

    ''' <summary>
    ''' Draws a cylinder shaft and cone head from 10 units out along the station-to-Target
    ''' direction, with a coloured name label. Nothing is drawn when no stations exist or when the
    ''' direction is a null vector; the early exit comes before the matrix push.
    ''' </summary>
    Private Sub gl_DrawSpecialArrow(ByRef Target As CVector, ByRef name As String, ByRef color1 As Integer, ByRef color2 As Integer)
		Dim vTransArrow As CVector
		Dim vsProd, vRes As CVector
        If STATIONS(0) Is Nothing Then
            'if no stations are created, then draw nothing
		Else
            Gl.glDisable(Gl.GL_LIGHTING)
            
            vTransArrow = selectedsta.getOGLVectToPos(dblSimulationTime, Target)


            If vTransArrow.isNull = True Then
                Exit Sub
            End If

            Gl.glPushMatrix()
            Gl.glLoadIdentity()

            'go and point to object
            Call gl_orient()

            Dim i As New CVector
            i.SetCoords(0, 0, 1)
            'ausrichten auf vektor
            vsProd = i.CrossProduct(vTransArrow)

            Gl.glRotated(Math.Acos(vTransArrow.vNormalized().Z) / 3.14159265358979 * 180, vsProd.X, vsProd.Y, vsProd.Z)

            'place end of arrow first
            Gl.glTranslated(0.0#, 0.0#, 10.0#)

            Call gl_Color3f(color2)

            ' With ArrowLength 6, the shaft has radius 0.12 and length 4.5; the head below has
            ' base radius 0.3 and length 1.5. Both use 5 slices.
            Glu.gluCylinder(ObjectQuadric, ArrowLength * 0.02, _
                ArrowLength * 0.02, ArrowLength * 0.75, 5, 1)

            Gl.glTranslated(0, 0, ArrowLength * 0.75)

            Call gl_Color3f(color1)

            Glu.gluCylinder(ObjectQuadric, ArrowLength * 0.05, _
                        0.0#, ArrowLength * 0.25, 5, 1)

            vRes = vTransArrow.vNormalized().scaledCopy(ArrowLength * 1.1 + 2.0#)
            Call gl_DrawTextColored(name, 0.0#, 0.0#, 1.0#, color1, selectedfont)

           
            Call Gl.glColor3f(1.0#, 1.0#, 1.0#)

            Gl.glEnable(Gl.GL_LIGHTING)
            Gl.glPopMatrix()
        End If
	End Sub
	
	''' <summary>
	''' Draws a 37 by 37 grid of 100-unit tiles, x and y from -18 to 18, each repeating the whole
	''' grass texture. Height is cos(x/2)·cos(y/2)·40 − 40, so the centre is 0 and x = 2, y = 0
	''' gives about -18.4. Identity modelview keeps the grid in the camera frame set in gl_Paint.
	''' </summary>
	Private Sub gl_DrawGround()
		
		Dim x, y, ArraySize, ArrayDivider, ScaleFactor As Short
		Dim a, b, c, temp As Double
		Dim vec1, vRes, vNormal As CVector
		
		ArraySize = 100
		ArrayDivider = 40
		ScaleFactor = 2
		
		Gl.glPushMatrix()
		Gl.glLoadIdentity()
		Gl.glEnable(Gl.GL_TEXTURE_2D)

		vec1 = New CVector()
		vRes = New CVector()
		vNormal = New CVector()
		
		For x = -18 To 18
			
			For y = -18 To 18
				
				Gl.glBindTexture(Gl.GL_TEXTURE_2D, groundTexture2)
				
				a = Math.Cos((x + 1) / ScaleFactor) * Math.Cos(y / ScaleFactor) * ArrayDivider - ArrayDivider
				b = Math.Cos((x + 1) / ScaleFactor) * Math.Cos((y + 1) / ScaleFactor) * ArrayDivider - ArrayDivider
				c = Math.Cos(x / ScaleFactor) * Math.Cos((y + 1) / ScaleFactor) * ArrayDivider - ArrayDivider
				temp = Math.Cos(x / ScaleFactor) * Math.Cos(y / ScaleFactor) * ArrayDivider - ArrayDivider
				
				vec1.SetCoords(1, 0, a - temp)
				
				vRes.SetCoords(0, 1, c - temp)
				
				
				vNormal.SetCoords(0, 0, 1)
				
				Gl.glColor4f(0.5#, 1.0#, 0.5#, 1.0#)

                Gl.glBegin(Gl.GL_QUADS)
				
				Gl.glNormal3f(vNormal.X, vNormal.Y, vNormal.Z)
				
				Gl.glTexCoord2f(1.0#, 0.0#)
				Gl.glVertex3f((x + 1) * ArraySize, y * ArraySize, a)
				
				Gl.glNormal3f(vNormal.X, vNormal.Y, vNormal.Z)
				
				Gl.glTexCoord2f(1.0#, 1.0#)
				Gl.glVertex3f((x + 1) * ArraySize, (y + 1) * ArraySize, b)
				
				Gl.glNormal3f(vNormal.X, vNormal.Y, vNormal.Z)
				
				Gl.glTexCoord2f(0.0#, 1.0#)
				Gl.glVertex3f(x * ArraySize, (y + 1) * ArraySize, c)
				
				Gl.glNormal3f(vNormal.X, vNormal.Y, vNormal.Z)
				
				Gl.glTexCoord2f(0.0#, 0.0#)
				Gl.glVertex3f(x * ArraySize, y * ArraySize, temp)
				
				Gl.glEnd()
				
			Next y
		Next x
		Gl.glDisable(Gl.GL_TEXTURE_2D)
		
		Gl.glPopMatrix()
		
	End Sub
	
    Public Sub MouseDown(ByRef Button As Short, ByRef Shift As Short, ByRef X As Single, ByRef Y As Single)
        ' Button 1 starts a view drag and button 2 a zoom drag; only the starting position is
        ' recorded here.
        If Button = 1 Then
            'View modification
            sngViewFormerX = X
            sngViewFormerY = Y
        ElseIf Button = 2 Then
            'Zoom modification
            sngZoomFormerY = Y
        End If
    End Sub

    Public Sub MouseMove(ByRef Button As Short, ByRef Shift As Short, ByRef X As Single, ByRef Y As Single)
        'View angle changes
        If Button = 1 Then
            ' 50 pixels of drag turn the view by one radian. The sign is flipped in ground mode,
            ' where the eye point is a target rather than the camera.
            If lookType = True Then
                psi = psi + (sngViewFormerX - X) / 50
            Else
                psi = psi - (sngViewFormerX - X) / 50
            End If

            phi = phi + (sngViewFormerY - Y) / 50
            If phi > (3.14159265358979 / 2 - 0.1) Then phi = 3.14159265358979 / 2 - 0.1
            If phi < 0.1 Then phi = 0.1

            If psi > 6.28318530717958 Then psi = psi - 6.28318530717958
            If psi < 0.0# Then psi = psi + 6.28318530717958

            sngViewFormerX = X
            sngViewFormerY = Y
            'Zoom changes
        ElseIf Button = 2 Then
            ' 10 pixels of vertical drag change the distance by one unit, within 15 to 100.
            distance_Eye = distance_Eye + (sngZoomFormerY - Y) / 10
            If distance_Eye < 15 Then distance_Eye = 15
            If distance_Eye > 100 Then distance_Eye = 100

            sngZoomFormerY = Y
        End If
        ' The eye point is recomputed on every move, whichever button is held.
        EyeX = distance_Eye * Math.Cos(psi) * Math.Cos(phi)
        EyeY = distance_Eye * Math.Sin(psi) * Math.Cos(phi)
        EyeZ = distance_Eye * Math.Sin(phi)
	End Sub

    ''' <summary>
    ''' Switches camera mode and turns psi by π, moving the eye point to the opposite side. The eye
    ''' point is recomputed from the new psi on the next MouseMove.
    ''' </summary>
    Public Sub DblClick()
        lookType = Not lookType
        psi = psi + 3.14159265358979
        If psi > 6.28318530717958 Then psi = psi - 6.28318530717958
        If psi < 0 Then psi = psi + 6.28318530717958
	End Sub
	
End Class
