' Sets up OpenGL drawing into the picMap picture box and builds the resources later frames draw
' with. gl_initialize binds a new rendering context to the box's device context, then turns on
' depth testing, texturing, alpha blending and line smoothing. It loads image files from the Data
' folder under the application directory into texture ids, compiles two sphere display lists
' (glSphere and glStation), builds the 2D font and places the eye. The lists and textures it
' creates belong to that context, so they can only be used while it is current. A Leave handler
' for the elevation text box calls Update_Frame.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Tao.OpenGl
Imports Tao.Platform.Windows
Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form
	
	Sub gl_initialize()
		
		Dim i, j, tri, m As Short
		Dim rayon As Double
		
		'Il faut d'abord oter les buffers :
		Gdi.SwapBuffers(m_intptrHandler)
		' The device context comes from picMap, so all GL output lands in that picture box; the
		' handle is kept in m_intptrHandler for later buffer swaps.
		m_intptrHandler = User.GetDC(Me.picMap.Handle)
		
		hGLRC = Wgl.wglCreateContext(m_intptrHandler)
		
		' The context must be current before any Gl call below, since texture loads and
		' display-list compilation act on the current context.
		Wgl.wglMakeCurrent(m_intptrHandler, CType(hGLRC, IntPtr))
		
		'Activation des tests de profondeur
		Gl.glEnable(Gl.GL_DEPTH_TEST)
		
		'Activation des textures :
		Gl.glEnable(Gl.GL_TEXTURE_2D)
		
		'Matrice de projection :
		Gl.glMatrixMode(Gl.GL_PROJECTION)
		
		'Matrice de transformation
		Gl.glMatrixMode(Gl.GL_MODELVIEW)
		
		'Activation de l'affichage transparent
		Gl.glEnable(Gl.GL_BLEND)
		' Blended colour = source × alpha + destination × (1 − alpha); for example, alpha 0.25
		' keeps a quarter of the new colour and three quarters of what was already drawn.
		Gl.glBlendFunc(Gl.GL_SRC_ALPHA, Gl.GL_ONE_MINUS_SRC_ALPHA)
		
		Gl.glEnable(Gl.GL_LINE_SMOOTH)
		
		'Chargement des différentes textures :
		LoadTextureFromFile((My.Application.Info.DirectoryPath & "\Data\Maps\earth_natural_2048.jpg"), earthtexture)
		
		LoadTextureFromFile((My.Application.Info.DirectoryPath & "\Data\Images\soleil.bmp"), tx_soleil)
		
		LoadTextureFromFile((My.Application.Info.DirectoryPath & "\Data\Images\sim_sat_jour.bmp"), tx_sat_jour)
		LoadTextureFromFile((My.Application.Info.DirectoryPath & "\Data\Images\sim_sat_nuit.bmp"), tx_sat_nuit)
		
		' This clear colour is replaced by the black one set after the font is built.
		Gl.glClearColor(0, 0, 0.2, 0)
		
		LoadTextureFromFile((My.Application.Info.DirectoryPath & "\Data\Images\stablue.bmp"), tx_sta_blue)
		LoadTextureFromFile((My.Application.Info.DirectoryPath & "\Data\Images\stagreen.bmp"), tx_sta_green)
		LoadTextureFromFile((My.Application.Info.DirectoryPath & "\Data\Images\stared.bmp"), tx_sta_red)
		LoadTextureFromFile((My.Application.Info.DirectoryPath & "\Data\Images\stayellow.bmp"), tx_sta_yellow)
		
		LoadTextureFromFile((My.Application.Info.DirectoryPath & "\Data\Images\manoeuvre.bmp"), tx_manoeuvre)
		
		' The texture id is the literal 10 rather than a named variable, so any code that binds it
		' must use the same number; the same holds for 20 below.
		LoadTextureFromFile((My.Application.Info.DirectoryPath & "\Data\Maps\clouds_2048.jpg"), 10)
		
		LoadTextureFromFile((My.Application.Info.DirectoryPath & "\Data\Images\rf.bmp"), tx_rf)
		
		LoadTextureFromFile((My.Application.Info.DirectoryPath & "\Data\Images\soleil_3D.bmp"), tx_sun)
		
		
		LoadTextureFromFile((My.Application.Info.DirectoryPath & "\Data\Images\lune.bmp"), tx_lune)
		LoadTextureFromFile((My.Application.Info.DirectoryPath & "\Data\Images\moon.bmp"), tx_moon)
		
		LoadTextureFromFile((My.Application.Info.DirectoryPath & "\Data\Images\halo.jpg"), tx_halo)
		
		LoadTextureFromFile((My.Application.Info.DirectoryPath & "\Data\Images\stawhite.bmp"), tx_sta_white)
		
		Gl.glGenTextures(1, 18)
		Gl.glBindTexture(Gl.GL_TEXTURE_2D, 18)
		
		Gl.glGenTextures(1, 19)
		Gl.glBindTexture(Gl.GL_TEXTURE_2D, 19)
		
		LoadTextureFromFile((My.Application.Info.DirectoryPath & "\Data\Maps\earth_night_2048.jpg"), 20)
		
		'Constitution de la liste d'affichage du globe (1)
		
		Gl.glNewList(glSphere, Gl.GL_COMPILE)
		' With m = 200 each step is 2π/m = 1.8°: i covers 0..199 around the full circle and j
		' covers −50..49, spanning −90° to +90°, giving 20,000 quads on a unit sphere.
		m = 200
		For i = 0 To m - 1
			' CShort(−200/4) = −50 and CShort(200/4 − 1) = 49.
			For j = CShort(-m / 4) To CShort(m / 4 - 1)
				' Corners go (i,j), (i,j+1), (i+1,j+1), (i+1,j); on a unit sphere each normal
				' equals its vertex.
				Gl.glBegin(Gl.GL_QUADS)
				Gl.glNormal3f(Math.Cos(j * Math.PI / m * 2) * Math.Cos(i * Math.PI / m * 2), Math.Cos(j * Math.PI / m * 2) * Math.Sin(i * Math.PI / m * 2), Math.Sin(j * Math.PI / m * 2))
				' VB "/" divides in floating point, so i/m is not truncated; s runs 0..1 around
				' the sphere and t = 0.5 + j/m×2 maps j = −50 to 0 and j = 50 to 1, stretching one
				' image over the globe.
				Gl.glTexCoord2f(i / m, 0.5 + j / m * 2)
				Gl.glVertex3f(Math.Cos(j * Math.PI / m * 2) * Math.Cos(i * Math.PI / m * 2), Math.Cos(j * Math.PI / m * 2) * Math.Sin(i * Math.PI / m * 2), Math.Sin(j * Math.PI / m * 2))
				Gl.glNormal3f(Math.Cos((j + 1) * Math.PI / m * 2) * Math.Cos(i * Math.PI / m * 2), Math.Cos((j + 1) * Math.PI / m * 2) * Math.Sin(i * Math.PI / m * 2), Math.Sin((j + 1) * Math.PI / m * 2))
				Gl.glTexCoord2f(i / m, 0.5 + (j + 1) / m * 2)
				Gl.glVertex3f(Math.Cos((j + 1) * Math.PI / m * 2) * Math.Cos(i * Math.PI / m * 2), Math.Cos((j + 1) * Math.PI / m * 2) * Math.Sin(i * Math.PI / m * 2), Math.Sin((j + 1) * Math.PI / m * 2))
				Gl.glNormal3f(Math.Cos((j + 1) * Math.PI / m * 2) * Math.Cos((i + 1) * Math.PI / m * 2), Math.Cos((j + 1) * Math.PI / m * 2) * Math.Sin((i + 1) * Math.PI / m * 2), Math.Sin((j + 1) * Math.PI / m * 2))
				Gl.glTexCoord2f((i + 1) / m, 0.5 + (j + 1) / m * 2)
				Gl.glVertex3f(Math.Cos((j + 1) * Math.PI / m * 2) * Math.Cos((i + 1) * Math.PI / m * 2), Math.Cos((j + 1) * Math.PI / m * 2) * Math.Sin((i + 1) * Math.PI / m * 2), Math.Sin((j + 1) * Math.PI / m * 2))
				Gl.glNormal3f(Math.Cos(j * Math.PI / m * 2) * Math.Cos((i + 1) * Math.PI / m * 2), Math.Cos(j * Math.PI / m * 2) * Math.Sin((i + 1) * Math.PI / m * 2), Math.Sin(j * Math.PI / m * 2))
				Gl.glTexCoord2f((i + 1) / m, 0.5 + j / m * 2)
				Gl.glVertex3f(Math.Cos(j * Math.PI / m * 2) * Math.Cos((i + 1) * Math.PI / m * 2), Math.Cos(j * Math.PI / m * 2) * Math.Sin((i + 1) * Math.PI / m * 2), Math.Sin(j * Math.PI / m * 2))
				Gl.glEnd()
			Next j
		Next i
		
		Gl.glEndList()
		
		'Constitution de la liste d'affichage de la petite sphère (2)
		
		Gl.glNewList(glStation, Gl.GL_COMPILE)
		
		' With tri = 8 the step is 45°. j runs only 0..CShort(8/4 − 1) = 1, so latitudes go from
		' 0° to 90°, a dome of 8 × 2 = 16 quads over z ≥ 0.
		tri = 8
		
		' Only vertex positions are scaled by rayon; normals stay unit length for lighting.
		rayon = 0.02
		
		For i = 0 To tri - 1
			For j = 0 To CShort(tri / 4 - 1)
				Gl.glBegin(Gl.GL_QUADS)
				Gl.glNormal3f(Math.Cos(j * Math.PI / tri * 2) * Math.Cos(i * Math.PI / tri * 2), Math.Cos(j * Math.PI / tri * 2) * Math.Sin(i * Math.PI / tri * 2), Math.Sin(j * Math.PI / tri * 2))
				' t runs 0.5..1 here, so only the upper half of the bound texture maps onto the
				' dome.
				Gl.glTexCoord2f(i / tri, 0.5 + j / tri * 2)
				Gl.glVertex3f(rayon * Math.Cos(j * Math.PI / tri * 2) * Math.Cos(i * Math.PI / tri * 2), rayon * Math.Cos(j * Math.PI / tri * 2) * Math.Sin(i * Math.PI / tri * 2), rayon * Math.Sin(j * Math.PI / tri * 2))
				Gl.glNormal3f(Math.Cos((j + 1) * Math.PI / tri * 2) * Math.Cos(i * Math.PI / tri * 2), Math.Cos((j + 1) * Math.PI / tri * 2) * Math.Sin(i * Math.PI / tri * 2), Math.Sin((j + 1) * Math.PI / tri * 2))
				Gl.glTexCoord2f(i / tri, 0.5 + (j + 1) / tri * 2)
				Gl.glVertex3f(rayon * Math.Cos((j + 1) * Math.PI / tri * 2) * Math.Cos(i * Math.PI / tri * 2), rayon * Math.Cos((j + 1) * Math.PI / tri * 2) * Math.Sin(i * Math.PI / tri * 2), rayon * Math.Sin((j + 1) * Math.PI / tri * 2))
				Gl.glNormal3f(Math.Cos((j + 1) * Math.PI / tri * 2) * Math.Cos((i + 1) * Math.PI / tri * 2), Math.Cos((j + 1) * Math.PI / tri * 2) * Math.Sin((i + 1) * Math.PI / tri * 2), Math.Sin((j + 1) * Math.PI / tri * 2))
				Gl.glTexCoord2f((i + 1) / tri, 0.5 + (j + 1) / tri * 2)
				Gl.glVertex3f(rayon * Math.Cos((j + 1) * Math.PI / tri * 2) * Math.Cos((i + 1) * Math.PI / tri * 2), rayon * Math.Cos((j + 1) * Math.PI / tri * 2) * Math.Sin((i + 1) * Math.PI / tri * 2), rayon * Math.Sin((j + 1) * Math.PI / tri * 2))
				Gl.glNormal3f(Math.Cos(j * Math.PI / tri * 2) * Math.Cos((i + 1) * Math.PI / tri * 2), Math.Cos(j * Math.PI / tri * 2) * Math.Sin((i + 1) * Math.PI / tri * 2), Math.Sin(j * Math.PI / tri * 2))
				Gl.glTexCoord2f((i + 1) / tri, 0.5 + j / tri * 2)
				Gl.glVertex3f(rayon * Math.Cos(j * Math.PI / tri * 2) * Math.Cos((i + 1) * Math.PI / tri * 2), rayon * Math.Cos(j * Math.PI / tri * 2) * Math.Sin((i + 1) * Math.PI / tri * 2), rayon * Math.Sin(j * Math.PI / tri * 2))
				Gl.glEnd()
			Next j
		Next i
		
		Gl.glEndList()
		
		'sélection de la police :
		gl_BuildFont2D(Me.picMap, normalfont, selectedfont)
		
		'Définition de la couleur de vidage de l'écran.
		Gl.glClearColor(0, 0, 0, 0)
		
		'Détermination de la position de l'oeil
		distance_oeil = 5
		' psi = π/2 and phi = 0 give OeilX = 5·1·cos(π/2) ≈ 0, OeilY = 5·sin 0 = 0 and OeilZ =
		' 5·1·sin(π/2) = 5, so the eye sits 5 units out on the Z axis.
		psi = Math.PI / 2
		phi = 0
		
		' phi raises the eye out of the X–Z plane (Y = distance·sin phi), and psi turns it around
		' the Y axis; all three values keep the eye at distance_oeil from the origin.
		OeilX = distance_oeil * Math.Cos(phi) * Math.Cos(psi)
		OeilY = distance_oeil * Math.Sin(phi)
		OeilZ = distance_oeil * Math.Cos(phi) * Math.Sin(psi)
	End Sub
	
	''' <summary>
	''' Calls Update_Frame when focus leaves the elevation box, so an edited value is shown without
	''' any further action.
	''' </summary>
	Private Sub txtFtpElevation_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		Update_Frame()
	End Sub
End Class
