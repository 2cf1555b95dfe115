Option Strict Off
Option Explicit On
Imports Tao.OpenGl.Gl
Imports Tao.OpenGl.Glu
Imports System.IO.File
Imports Tao.Platform.Windows.User
Imports Tao.Platform.Windows.Wgl
Imports Tao.Platform.Windows.Gdi

Module basGraphics
	' *********************************************************************
	' Name: basGraphics
	' Purpose:
	'   This module holds the basic callbacks required to initialize,
	'   resize, and delete the OpenGL windows and the 2d fonts
	'   displayed in the scene
	' *********************************************************************/

	Private m_intptrHandler As System.IntPtr
	Public Const GL_CLAMP_TO_EDGE As Integer = &H812F
	Public Const GL_COMPRESSED_RGB_ARB As Integer = &H84ED
	Private colTextureNumbers As Collection

	Public Property TextureNumbers() As Collection
		Get
			TextureNumbers = colTextureNumbers
		End Get
		Set(ByVal Value As Collection)
			colTextureNumbers = Value
		End Set
	End Property

	'**************************************************************************
	'Initialize OpenGL
	' This function is called by the frmSceneWindow object when the window is created
	' to initialize the OpenGL window.
	'**************************************************************************
	Function gl_InitializeWindow(ByRef PictureBox As System.Windows.Forms.PictureBox, ByRef hGLRC As Integer) As Boolean
		Dim pfd As Tao.Platform.Windows.Gdi.PIXELFORMATDESCRIPTOR
		Dim pixelFormatNumber As Integer
		Dim Ambient(3) As Single
		Dim lVal As Integer
		' Win32 reads nSize to recognise the descriptor, so it must equal the structure size.
		pfd.nSize = Len(pfd)
		pfd.nVersion = 1
		pfd.dwFlags = Tao.Platform.Windows.Gdi.PFD_SUPPORT_OPENGL Or Tao.Platform.Windows.Gdi.PFD_DRAW_TO_WINDOW Or Tao.Platform.Windows.Gdi.PFD_DOUBLEBUFFER
		pfd.iPixelType = Tao.Platform.Windows.Gdi.PFD_TYPE_RGBA
		pfd.cColorBits = 24
		pfd.cDepthBits = 24
		pfd.iLayerType = Tao.Platform.Windows.Gdi.PFD_MAIN_PLANE

		' generate a pixel format number for the GL neeeds
		m_intptrHandler = GetDC(PictureBox.Handle)
		pixelFormatNumber = ChoosePixelFormat(m_intptrHandler, pfd)
		If pixelFormatNumber = 0 Then
			MsgBox("ChoosePixelFormat failed")
			ReleaseDC(PictureBox.Handle, m_intptrHandler)
			gl_InitializeWindow = False
			Exit Function
		End If
		' A window's pixel format can be set only once, and it must be set before
		' wglCreateContext. Calling this again on the same picture box keeps the first format.
		lVal = SetPixelFormat(m_intptrHandler, pixelFormatNumber, pfd)
		'
		' Here's the way to create a GL Window From an RC structure
		hGLRC = wglCreateContext(m_intptrHandler)
		' Every GL call below goes to this context, so it must be made current first.
		wglMakeCurrent(m_intptrHandler, hGLRC)

		' Define interface parameters in the scene viewer

		glEnable(GL_DEPTH_TEST)
		glMatrixMode(GL_MODELVIEW)
		glLoadIdentity()
		glEnable(GL_CULL_FACE)
		glEnable(GL_POLYGON_SMOOTH)
		glShadeModel(GL_SMOOTH)
		glHint(GL_PERSPECTIVE_CORRECTION_HINT, GL_NICEST)

		' Set black background for GL view window (was previously white)
		glClearColor(0.0F, 0.0F, 0.0F, 0.0F)
		glEnable(GL_DEPTH_TEST)
		glEnable(GL_LIGHTING)

		glMatrixMode(GL_PROJECTION)
		glLoadIdentity()
		glViewport(0, 0, PictureBox.ClientRectangle.Width, PictureBox.ClientRectangle.Height)


		' Width / Height is floating division, so 800 × 600 gives 1.333. A zero height gives an
		' infinite or undefined aspect. The far plane here is 300000, but gl_ResizeWindow and
		' resizeGLWindow use 30000.
		gluPerspective(30, PictureBox.ClientRectangle.Width / PictureBox.ClientRectangle.Height, 0.5F, 300000)
		' The camera sits at z = 20, looks at the origin, and has y up. It is applied to the
		' projection matrix, so resetting the modelview does not move it.
		gluLookAt(0, 0, 20, 0, 0, 0, 0, 1, 0)

		' Define the window matrix mode for model view
		glMatrixMode(GL_MODELVIEW)

		'**************************************************************************
		gl_InitializeWindow = True
	End Function


	''' <summary>
	''' Builds two lists of 256 codes: fontListBase1 at normal weight (400) and fontListBase2 bold
	''' (700) and underlined. Both are 11 units high, since a negative height sets the character
	''' height. Needs a current context and the DC set by gl_InitializeWindow.
	''' </summary>
	Sub gl_BuildFont2D(ByRef PictureBox As System.Windows.Forms.PictureBox, ByRef fontListBase1 As Integer, ByRef fontListBase2 As Integer)
		Dim hFont As Integer
		Dim hOldFont As System.IntPtr

		fontListBase1 = glGenLists(256)
		fontListBase2 = glGenLists(256)

		hFont = CreateFont(-11, 0, 0, 0, 400, False, False, False, 0, 0, 0, 0, 0, "Arial")
		hOldFont = SelectObject(m_intptrHandler, hFont)
		' A count of 256 starting at 0 gives glyphs to codes 0 to 255.
		wglUseFontBitmapsA(m_intptrHandler, 0, 256, fontListBase1)
		SelectObject(m_intptrHandler, hOldFont)
		DeleteObject(hFont)

		hFont = CreateFont(-11, 0, 0, 0, 700, False, True, False, 0, 0, 0, 0, 0, "Arial")
		SelectObject(m_intptrHandler, hFont)
		wglUseFontBitmapsA(m_intptrHandler, 0, 256, fontListBase2)
		SelectObject(m_intptrHandler, hOldFont)
		DeleteObject(hFont)

	End Sub


	''' <summary>
	''' Each character becomes one byte through Asc under the ANSI code page. A code above 255
	''' raises an overflow when stored in the Byte array. Empty text draws nothing: the loop is
	''' skipped and glCallLists gets a count of 0.
	''' </summary>
	Sub gl_DrawText(ByRef Text As String, ByRef X As Double, ByRef Y As Double, ByRef Z As Double, ByRef fontListBase As Integer)
		Dim i As Short
		Dim a() As Byte

		glRasterPos3d(X, Y, Z)

		' Tell OpenGL by how much the letters need to be spaced out
		'
		glListBase(fontListBase)

		' Convert the string into an array of bytes
		' to which OpenGL can relate
		ReDim a(Len(Text))
		For i = 1 To Len(Text)
			a(i - 1) = Asc(Mid(Text, i, 1))
		Next i
		' After the loop, i is Len(Text) + 1, so this writes the last slot. glCallLists reads only
		' Len(Text) bytes, so that byte is never drawn.
		a(i - 1) = 0 ' Terminate the string with the null character
		glCallLists(Len(Text), GL_UNSIGNED_BYTE, a)

	End Sub

	''' <summary>
	''' color is packed as &amp;HBBGGRR with red in the low byte, so &amp;HFF0000 is pure blue. On
	''' return, texturing is enabled and texture 0 is bound, whatever the state was before.
	''' </summary>
	Sub gl_DrawTextColored(ByRef Text As String, ByRef X As Double, ByRef Y As Double, ByRef Z As Double, ByRef color As Integer, ByVal fontListBase As Integer)
		Dim i As Short
		Dim a() As Byte

		glDisable(GL_TEXTURE_2D)
		glBindTexture(GL_TEXTURE_2D, 0)
		glColor3f(CShort(color And 255) / 255, CShort(color \ 256 And 255) / 255, CShort(color \ 65536 And 255) / 255)

		glRasterPos3d(X, Y, Z)
		glListBase(fontListBase)

		ReDim a(Len(Text))
		For i = 1 To Len(Text)
			a(i - 1) = Asc(Mid(Text, i, 1))
		Next i
		a(i - 1) = 0
		glListBase(fontListBase)
		glCallLists(Len(Text), GL_UNSIGNED_BYTE, a)

		glEnable(GL_TEXTURE_2D)

	End Sub

	Sub gl_ResizeWindow(ByRef PictureBox As System.Windows.Forms.PictureBox, ByRef hGLRC As Integer)
		' This routine is called by the frmSceneWindow object when the window needs to be
		' resized

		wglMakeCurrent(m_intptrHandler, hGLRC)

		' Define interface parameters in the scene viewer
		glMatrixMode(GL_PROJECTION)
		glLoadIdentity()
		glViewport(0, 0, PictureBox.ClientRectangle.Width, PictureBox.ClientRectangle.Height)
		' The far plane is 30000, one tenth of the 300000 set at initialisation. After the first
		' resize, anything beyond 30000 units is clipped.
		gluPerspective(30, PictureBox.ClientRectangle.Width / PictureBox.ClientRectangle.Height, 0.5, 30000)
		gluLookAt(0, 0, 20, 0, 0, 0, 0, 1, 0)

		glMatrixMode(GL_MODELVIEW)

	End Sub

	Sub gl_DeleteWindow(ByRef hGLRC As Integer)
		'This routine is called by the frmSceneWindow object when the window is being destroyed

		If hGLRC <> 0 Then
			' The context must stop being current before wglDeleteContext. Setting hGLRC to 0
			' makes a second call do nothing.
			Dim lVal As Boolean = wglMakeCurrent(0, 0) = 0

			If lVal Then
				MsgBox("Release Of DC And RC Failed.", MsgBoxStyle.Information, "SHUTDOWN ERROR")
			End If

			lVal = wglDeleteContext(hGLRC) = 0
			If lVal Then
				MsgBox("Release Rendering Context Failed.", MsgBoxStyle.Information, "SHUTDOWN ERROR")
			End If
			hGLRC = 0
		End If

	End Sub

	Sub gl_Color3f(ByRef color As Integer)
		glColor3f(CShort(color And 255) / 255, CShort(color \ 256 And 255) / 255, CShort(color \ 65536 And 255) / 255)
	End Sub

	Sub gl_Vertex3f(ByRef vctTemp As CVector)
		glVertex3f(vctTemp.X, vctTemp.Y, vctTemp.Z)
	End Sub

	Sub gl_Normal3f(ByRef vctTemp As CVector)
		glNormal3f(vctTemp.X, vctTemp.Y, vctTemp.Z)
	End Sub

	Function CheckExtension( _
	ByRef extensionName As String) _
	As Boolean
		Dim lpEXT As Integer
		Dim lpExtensionString As String

		lpExtensionString = glGetString(GL_EXTENSIONS)

		' InStr does a case-insensitive substring match, so a longer extension name that contains
		' extensionName also counts as a match.
		lpEXT = InStr(1, lpExtensionString, extensionName, CompareMethod.Text)
		If lpEXT Then
			CheckExtension = True
		Else
			CheckExtension = False
		End If
	End Function

	Function LoadGLTextures(ByRef filename As String, ByRef texture As Integer) As Boolean
		Dim bitmapFileHead As BITMAPFILEHEADER
		Dim bitmapInfoHead As BITMAPINFOHEADER
		Dim bitmapData() As Byte
		Dim paletteSize As RGBQUAD()
		Dim arg() As Object
		Dim Inc1 As Short
		Dim bitmapsize As Integer
		Dim bitmapHas8bitColor As Boolean

		On Error GoTo LoadGLTextures_Error
		' Checks for simple window relative pathnames
		If InStr(1, filename, ":", CompareMethod.Text) = 0 Then
			filename = My.Application.Info.DirectoryPath & "\" & filename
		End If

		' Open the bitmap file in Binary Protocol if it can find it.
		'
		Inc1 = FreeFile()
		FileOpen(Inc1, filename, OpenMode.Binary)

		FileGet(Inc1, bitmapFileHead)
		' Record number -1 reads from the current position, straight after the 14-byte file
		' header.
		FileGet(Inc1, bitmapInfoHead, -1)

		'* If the bit count is less than 24, then
		'* this particular bitmap has a color palette that
		'* is referenced when drawing the model.  We
		'* need to redefine the size of this array.
		If bitmapInfoHead.biBitCount < 24 Then
			' biClrUsed four-byte entries are read, or the full 2 ^ biBitCount when it is 0.
			ReDim paletteSize(If(bitmapInfoHead.biClrUsed = 0, 1 << bitmapInfoHead.biBitCount, bitmapInfoHead.biClrUsed) - 1)
			FileGet(Inc1, paletteSize)
		End If
		' True only when width and height are both powers of two from 2 to 2048. 512 × 256 gives
		' True and 500 × 256 gives False.
		Select Case bitmapInfoHead.biHeight
			Case 2, 4, 8, 16, 32, 64, 128, 256, 512, 1024, 2048
				Select Case bitmapInfoHead.biWidth
					Case 2, 4, 8, 16, 32, 64, 128, 256, 512, 1024, 2048
						bitmapHas8bitColor = True
					Case Else
						bitmapHas8bitColor = False
				End Select
			Case Else
				bitmapHas8bitColor = False
		End Select
		' Determine the size of the bitmap data from the
		' width, heigth, and bits per pixel
		bitmapsize = bitmapInfoHead.biWidth * bitmapInfoHead.biHeight * bitmapInfoHead.biBitCount / 8
		' Read in and store the bitmap image data
		ReDim bitmapData(bitmapsize)
		FileGet(Inc1, bitmapData, bitmapFileHead.bfOffBits + 1)
		'...Close the bitmap file now that we have all the image data
		FileClose(Inc1)
		Inc1 = 0
		' Palette pixels are looked up and uploaded as three bytes each, like 24-bit ones.
		If bitmapInfoHead.biBitCount <= 8 Then
			Dim bgr(bitmapInfoHead.biWidth * bitmapInfoHead.biHeight * 3) As Byte
			Dim px, bit As Integer
			For px = 0 To bitmapInfoHead.biWidth * bitmapInfoHead.biHeight - 1
				bit = px * bitmapInfoHead.biBitCount
				With paletteSize((bitmapData(bit \ 8) >> (8 - bitmapInfoHead.biBitCount - bit Mod 8)) And ((1 << bitmapInfoHead.biBitCount) - 1))
					bgr(3 * px) = .rgbBlue : bgr(3 * px + 1) = .rgbGreen : bgr(3 * px + 2) = .rgbRed
				End With
			Next
			bitmapData = bgr
		End If

		ReDim arg(1)

		' Sends to OpenGL the command to generate the texture
		' Only generate the one texture number
		' Define the storage location for the texture number assigned
		glGenTextures(1, texture)
		' Tell the computer the texture number that we are going to be working on
		glBindTexture(GL_TEXTURE_2D, texture)
		' Clamp the texture at its edges
		glTexParameterfv(GL_TEXTURE_2D, GL_TEXTURE_WRAP_S, GL_CLAMP_TO_EDGE)
		glTexParameterfv(GL_TEXTURE_2D, GL_TEXTURE_WRAP_T, GL_CLAMP_TO_EDGE)

		' Linear filtering
		glTexParameteri(GL_TEXTURE_2D, GL_TEXTURE_MAG_FILTER, GL_LINEAR)
		' The default min filter uses mipmaps. None are built here, so without GL_LINEAR the
		' texture would not be drawn.
		glTexParameteri(GL_TEXTURE_2D, GL_TEXTURE_MIN_FILTER, GL_LINEAR)

		'*********************************************************************
		' Sends the OpenGL command to assign the texture
		' data to the texture number
		If CheckExtension("GL_ARB_texture_compression") Then
			' GL_BGR_EXT with GL_UNSIGNED_BYTE reads width × height × 3 bytes in blue-green-red
			' order, the order in which bitmap files store pixels; 32-bit files add an alpha byte.
			glTexImage2D(GL_TEXTURE_2D, _
			0, _
			GL_COMPRESSED_RGB_ARB, _
			bitmapInfoHead.biWidth, _
			bitmapInfoHead.biHeight, _
			0, _
			If(bitmapInfoHead.biBitCount = 32, GL_BGRA_EXT, GL_BGR_EXT), _
			GL_UNSIGNED_BYTE, _
			bitmapData)
			'*********************************************************************
		Else
			glTexImage2D(GL_TEXTURE_2D, _
			0, _
			3, _
			bitmapInfoHead.biWidth, _
			bitmapInfoHead.biHeight, _
			0, _
			If(bitmapInfoHead.biBitCount = 32, GL_BGRA_EXT, GL_BGR_EXT), _
			GL_UNSIGNED_BYTE, _
			bitmapData)
		End If
		LoadGLTextures = True


LoadGLTextures_Exit:


		' Erase the data in the bitmapData array.
		Erase bitmapData
		Exit Function

' Any error shows its message and returns False, and the buffer is still erased.
LoadGLTextures_Error:
		MsgBox(Err.Description)
		If Inc1 <> 0 Then FileClose(Inc1)
		LoadGLTextures = False
		Resume LoadGLTextures_Exit
	End Function


	''' <summary>
	''' The push acts on whichever matrix mode is current on entry, but the pop acts on the
	''' modelview stack. They pair only when the caller is already in GL_MODELVIEW.
	''' </summary>
	Sub resizeGLWindow(ByRef width As Single, ByRef height As Single)
		glPushMatrix()
		glMatrixMode(GL_PROJECTION)
		glLoadIdentity()
		glViewport(0, 0, width, height)
		gluPerspective(30, width / height, 0.5, 30000)
		gluLookAt(0, 0, 20, 0, 0, 0, 0, 1, 0)
		glMatrixMode(GL_MODELVIEW)
		glPopMatrix()
	End Sub

	Public Sub LoadTextureFromFile(ByRef filename As String, ByRef textureid As Integer)
		Dim myBitmap As System.Drawing.Bitmap
		Dim bitmapData As System.Drawing.Imaging.BitmapData
        glGenTextures(1, textureid)
		glBindTexture(GL_TEXTURE_2D, textureid)
        myBitmap = New System.Drawing.Bitmap(New System.Drawing.Bitmap(New System.IO.MemoryStream(System.IO.File.ReadAllBytes(filename))))
        ' Pure black pixels get alpha 0. The flip is needed because bitmap rows start at the top
        ' while GL texture rows start at the bottom.
        myBitmap.MakeTransparent(Color.Black)
        myBitmap.RotateFlip(RotateFlipType.RotateNoneFlipY)
        ' Format32bppArgb is laid out in memory as blue, green, red, alpha, which matches
        ' GL_BGRA_EXT. At 4 bytes per pixel the rows have no padding, so a width of 100 gives
        ' 400-byte rows.
        bitmapData = myBitmap.LockBits(New System.Drawing.Rectangle(0, 0, myBitmap.Width, myBitmap.Height), System.Drawing.Imaging.ImageLockMode.ReadOnly, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
		glTexImage2D(GL_TEXTURE_2D, 0, GL_RGBA, bitmapData.Width, bitmapData.Height, 0, GL_BGRA_EXT, GL_UNSIGNED_BYTE, bitmapData.Scan0)
		myBitmap.UnlockBits(bitmapData)
		myBitmap.Dispose()
		glTexParameteri(GL_TEXTURE_2D, GL_TEXTURE_MIN_FILTER, GL_LINEAR)
		glTexParameteri(GL_TEXTURE_2D, GL_TEXTURE_MAG_FILTER, GL_LINEAR)
	End Sub
End Module
