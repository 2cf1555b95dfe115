Imports Tao.OpenGl
Imports Tao.Platform.Windows

''' <summary>
''' Loads a 3DS model from a binary file into the Scene structure, derives per-corner normals with
''' optional smoothing limited by a crease angle, and draws the model through OpenGL display lists.
''' Each rendering context gets its own compiled list and its own set of uploaded textures. ReadFile
''' must succeed before Draw3DSModel or any public setter or getter has an effect, because each of
''' them returns early while bInitialized is False.
''' </summary>
Friend Class CMesh

	''' <summary>
	''' Multiplier applied after calcNormals divides each face normal by its length. With 1 the
	''' stored normals have unit length, which is also the length of the debug normal lines drawn by
	''' Draw3DSModel.
	''' </summary>
	Private Const normalizeFactor As Short = 1
	''' <summary>
	''' Index of the material whose state UseMaterial last emitted. The value -1, set by ZeroVars
	''' and before a display list is compiled, makes the next UseMaterial call emit its state
	''' whatever the material.
	''' </summary>
	Private aktMat As Integer 'Current used Material by OpenGl
	''' <summary>
	''' Holds everything ReadFile reads or derives: solids with vertices, segments and per-corner
	''' normals, the material table, the bounds, and the placement values that Draw3DSModel applies.
	''' </summary>
	Private Scene As tScene 'Struct for the Model
	''' <summary>
	''' File number of the open 3DS file. The chunk readers use it only while ReadFile has the file
	''' open, and several of them rely on the read position the previous FileGet left behind.
	''' </summary>
	Private nFile As Short 'FreeFile Number of the used File resp. Bitmap
    'Konfiguration
	Public blighting As Boolean
	''' <summary>
	''' When set, Draw3DSModel draws each stored normal as a red line after the model.
	''' bDrawOnly1NormalPerFace limits this to the first corner of each face.
	''' </summary>
	Public bNormals As Boolean
	Public bDrawOnly1NormalPerFace As Boolean
	''' <summary>
	''' bTextured, like blighting, is read while a context's display list is being compiled.
	''' Changing either after the first draw in a context does not change the list already compiled
	''' there.
	''' </summary>
	Public bTextured As Boolean
	''' <summary>
	''' True until this instance logs its first texture error. That first write truncates
	''' TextureError.log, and every later write appends to it.
	''' </summary>
	Private bRewriteTextureErrorFile As Boolean
	''' <summary>
	''' Becomes True only at the end of a successful ReadFile. The public getters and setters return
	''' early while it is False.
	''' </summary>
	Private bInitialized As Boolean
	
    ''' <summary>
    ''' Maps the current rendering context handle, used as a string key, to the display list
    ''' compiled for that context. ReadFile clears it so that every context recompiles after a
    ''' reload.
    ''' </summary>
    Private Modellists As Collection 'Displaylists for different Contexts
	
	Private Const PI As Double = 3.14159265358979
	
	''' <summary>
	''' Sets the default flags and a neutral placement: no rotation about the X axis, direction
	''' along +X, up along +Y and unit scale. New calls it, so a fresh mesh is lit and textured but
	''' draws nothing until ReadFile succeeds.
	''' </summary>
	Public Sub Class_Initialize_Renamed()
		blighting = True
		bTextured = True
		bNormals = False
		bRewriteTextureErrorFile = True 'Fehlerliste löschen
		bDrawOnly1NormalPerFace = False
		
		bInitialized = False
		
		Scene.rotation.v = New CVector
		Scene.rotation.v.SetCoords(1, 0, 0)
		Scene.rotation.angle = 0 'Kein Rotationswinkel
		Scene.rotation.rollAngle = 0
		
		Scene.dirVector = New CVector
		Scene.dirVector.SetCoords(1, 0, 0) 'dirVector zeigt in X-Richtung
		
		Scene.upVector = New CVector
		Scene.upVector.SetCoords(0, 1, 0) 'upVector ist Normalenvektor auf dirVector
		
		Scene.scaleVector = New CVector
		Scene.scaleVector.SetCoords(1, 1, 1) 'Keine Skalierung
		
        Modellists = New Collection
	End Sub
	
	Public Sub New()
		Class_Initialize_Renamed()
	End Sub
	
    ''' <summary>
    ''' Emits the OpenGL state for material matNumber. While Draw3DSModel compiles, the state is
    ''' recorded into the display list. The call returns at once for the active material and for
    ''' indices outside 0 to nMaterials - 1, so with no materials loaded the current state stays.
    ''' Faces never named in a material-assignment chunk keep the zero default index, so they use
    ''' material 0.
    ''' </summary>
    Private Sub UseMaterial(ByRef matNumber As Short)
        ' Activates Open Gl Material
		
		'Don't reload Material
		If matNumber = aktMat Or matNumber > Scene.nMaterials - 1 Or matNumber < 0 Then Exit Sub
		
		' Five elements are allocated and glMaterialfv reads the first four. Index 3 is set to 1
		' once, for the ambient color, and is not overwritten, so the diffuse and specular colors
		' below are also sent with alpha 1.
		Dim MaterialColor(4) As Single
		
		If blighting Then
			
			' With lighting on, the current color is also set to the ambient color. The lit look
			' itself comes from the ambient, diffuse and specular material values set next.
			Call Gl.glColor4f(Scene.Materials(matNumber).ambientColor.r, Scene.Materials(matNumber).ambientColor.g, Scene.Materials(matNumber).ambientColor.b, 1)
			Call Gl.glEnable(Gl.GL_LIGHTING)
			
			MaterialColor(0) = Scene.Materials(matNumber).ambientColor.r
			MaterialColor(1) = Scene.Materials(matNumber).ambientColor.g
			MaterialColor(2) = Scene.Materials(matNumber).ambientColor.b
			MaterialColor(3) = 1
			Call Gl.glMaterialfv(Gl.GL_FRONT_AND_BACK, Gl.GL_AMBIENT, MaterialColor)
			
			MaterialColor(0) = Scene.Materials(matNumber).diffuseColor.r
			MaterialColor(1) = Scene.Materials(matNumber).diffuseColor.g
			MaterialColor(2) = Scene.Materials(matNumber).diffuseColor.b
			Call Gl.glMaterialfv(Gl.GL_FRONT_AND_BACK, Gl.GL_DIFFUSE, MaterialColor)
			
			MaterialColor(0) = Scene.Materials(matNumber).specularColor.r
			MaterialColor(1) = Scene.Materials(matNumber).specularColor.g
			MaterialColor(2) = Scene.Materials(matNumber).specularColor.b
			Call Gl.glMaterialfv(Gl.GL_FRONT_AND_BACK, Gl.GL_SPECULAR, MaterialColor)
			
			' ReadPercent has already scaled shininess to the 0 to 128 range that GL_SHININESS
			' accepts.
			Call Gl.glMateriali(Gl.GL_FRONT_AND_BACK, Gl.GL_SHININESS, Scene.Materials(matNumber).shininess)
			
		Else
			' Without lighting, the diffuse color alone is used as a flat vertex color.
			Call Gl.glDisable(Gl.GL_LIGHTING)
			Call Gl.glColor4f(Scene.Materials(matNumber).diffuseColor.r, Scene.Materials(matNumber).diffuseColor.g, Scene.Materials(matNumber).diffuseColor.b, 1)
		End If
		
		If bTextured Then
			If Scene.Materials(matNumber).texture.hasTexture Then
				Call Gl.glEnable(Gl.GL_TEXTURE_2D)
				' Texture names belong to one context, so the name to bind is found in
				' TextureNumbers, first by texture file name and then by the current context
				' handle as a string. checkAvailableTextures must have stored that name for this
				' context before compilation begins.
				Dim context As Integer = Wgl.wglGetCurrentContext().ToInt32
				Dim contextString As String = context
                ' A missing file-name or context entry raises an error and jumps to
                ' DefaultTexture. That label only shows a message and leaves the texture unbound.
                On Error GoTo DefaultTexture
                Dim colliID As Integer
                Dim coll As Collection = TextureNumbers.Item(Scene.Materials(matNumber).texture.filename)
						
                colliID = coll.Item(contextString)
				
                Call Gl.glBindTexture(Gl.GL_TEXTURE_2D, colliID)
                ' Returning here leaves aktMat unchanged, so the next face with this textured
                ' material goes through the whole setup again.
                Exit Sub
DefaultTexture:
                MsgBox("Texture Error: should not happen", MsgBoxStyle.OkOnly, "Sonne Shice")
					
            Else
                ' A material without a texture switches texturing off, so an earlier material's
                ' texture is not carried onto its faces.
                Call Gl.glDisable(Gl.GL_TEXTURE_2D)
            End If
				
        Else 'Can change Texture, as long as current context, resp size or sth. else has changed...
            ' With bTextured off, texturing is disabled for every material regardless of its
            ' texture settings.
            Call Gl.glBindTexture(Gl.GL_TEXTURE_2D, -1)
            Call Gl.glDisable(Gl.GL_TEXTURE_2D)
        End If
		
		' Recording the active material here lets consecutive faces with the same untextured
		' material skip every call above.
		aktMat = matNumber
		
	End Sub
	
	''' <summary>
	''' Writes one line of the form "current date and time : message" to TextureError.log in the
	''' application directory. The file is opened and closed on every call, so no handle stays open
	''' between errors.
	''' </summary>
	Private Sub writeToTextureLog(ByRef errorMsg As String)
		Dim buffer As String
		Dim now_Renamed As Date
		
        Dim file As Short = FreeFile()
		
		If bRewriteTextureErrorFile Then
			Call FileOpen(file, My.Application.Info.DirectoryPath & "/TextureError.log", OpenMode.Output)
			bRewriteTextureErrorFile = False
		Else
			Call FileOpen(file, My.Application.Info.DirectoryPath & "/TextureError.log", OpenMode.Append)
		End If
		
		now_Renamed = Now
		
		buffer = now_Renamed
		buffer = buffer & " : "
		buffer = buffer & errorMsg
		Call PrintLine(file, buffer)
		Call FileClose(file)
		
	End Sub
	
    ''' <summary>
    ''' Reads the bitmap named by texture.filename, relative to the model's directory, into data and
    ''' sets texture.width and texture.height. It returns True only when the file exists, has a BMP
    ''' extension and the "BM" identifier, and passes the size and format checks. Every other case
    ''' is written to the texture log and returns False without filling data.
    ''' </summary>
    Private Function readTexture(ByRef texture As tTexture, ByRef data() As Byte) As Boolean
        'Only uncompressed RGB24 Windowsbitmaps

        Dim bmpHeader As tWindowsBMPHeader
		Dim bmpInfoHeader As tWindowsBMPInfoHeader
		Dim offset As Integer
        Dim file As Short = FreeFile()
		Dim ext As String
		
		' The extension is the last three characters, and the check below ignores case. "wood.Bmp"
		' passes, while "wood.jpeg" ends in "peg" and is rejected.
		ext = Right(texture.filename, 3)
		
		Dim errorMsg As String
		
		readTexture = False
		
		If Not FileExists(Scene.directory & texture.filename) Then
			errorMsg = "Error occured while reading the 3DS-File: " & Scene.filename & "   Error loading " & Scene.directory & texture.filename & " : File does not exists."
			Call writeToTextureLog(errorMsg)
			texture.hasTexture = False
			Exit Function
		End If
		
		Try
		If UCase(ext) = "BMP" Then
			Call FileOpen(file, Scene.directory & texture.filename, OpenMode.Binary)
			' FileGet positions are 1-based. The 14-byte bitmap file header therefore starts at 1,
			' and the info header starts at 15, directly after it.
			offset = 1
			Call FileGet(file, bmpHeader, offset)
			If bmpHeader.Identifier = &H4D42 Then 'Die Datei hat die magischen Bytes Bitmap (BM)
				offset = 15
				Call FileGet(file, bmpInfoHeader, offset)
				' Height and width must each be a power of two from 2 to 8192. A 256×128 image
				' passes both checks; a 300×200 image is logged and rejected.
				Select Case bmpInfoHeader.height
                    Case 2, 4, 8, 16, _
                         32, 64, _
                         128, 256, _
                         512, 1024, _
                         2048, 4096, 8192
                        Select Case bmpInfoHeader.width
                            Case 2, 4, 8, 16, _
                         32, 64, _
                         128, 256, _
                         512, 1024, _
                         2048, 4096, 8192

                                If bmpInfoHeader.BitsPerPixel = 24 And bmpInfoHeader.Compression = 0 Then 'Nur unkomprimierte 24-Bit BMPs
                                    ' BitmapDataOffset counts from 0 at the start of the file, so
                                    ' 1 is added to get the 1-based FileGet position.
                                    offset = bmpHeader.BitmapDataOffset + 1
                                    ' The buffer holds three bytes per pixel. A 256×128 image
                                    ' gives 98,304 bytes, indices 0 to 98,303, and FileGet fills
                                    ' the whole array starting at the pixel data.
                                    ReDim data(bmpInfoHeader.height * bmpInfoHeader.width * 3 - 1)
                                    texture.width = bmpInfoHeader.width
                                    texture.height = bmpInfoHeader.height
                                    Call FileGet(file, data, offset, )
                                    readTexture = True
                                Else 'Nur unkomprimierte 24-Bit BMPs
                                    errorMsg = "Error occured while reading the 3DS-File: " & Scene.filename & "   Error loading " & Scene.directory & texture.filename & " : Only uncompressed RGB24 Windowsbitmaps can be loaded as Textures by this 3DS-Loader."
                                    Call writeToTextureLog(errorMsg)
                                End If
                            Case Else
                                errorMsg = "Error occured while reading the 3DS-File: " & Scene.filename & "   Error loading " & Scene.directory & texture.filename & " : Height and Width of the uncompressed RGB24 Windowsbitmaps must be 2^n, n between 1 and 13."
                                Call writeToTextureLog(errorMsg)
                        End Select
                    Case Else
                        errorMsg = "Error occured while reading the 3DS-File: " & Scene.filename & "   Error loading " & Scene.directory & texture.filename & " : Height and Width of the uncompressed RGB24 Windowsbitmaps must be 2^n, n between 1 and 13."
                        Call writeToTextureLog(errorMsg)
                End Select
            Else 'Keine Datei mit den magischen Bytes Bitmap (BM)
                errorMsg = "Error occured while reading the 3DS-File: " & Scene.filename & "   Error loading " & Scene.directory & texture.filename & " : Only uncompressed RGB24 Windowsbitmaps (no OS/2 Bitmaps) can be loaded as Textures by this 3DS-Loader."
                Call writeToTextureLog(errorMsg)
            End If
        Else 'Given extension is not the extension for bitmaps "BMP"
            errorMsg = "Error occured while reading the 3DS-File: " & Scene.filename & "   Error loading " & Scene.directory & texture.filename & " : Only uncompressed RGB24 Windowsbitmaps can be loaded as Textures by this 3DS-Loader."
            Call writeToTextureLog(errorMsg)
        End If
        Finally
        ' The Finally closes the file number on every path, including when a FileGet call throws.
        Call FileClose(file)
        End Try
    End Function

    ''' <summary>
    ''' Returns the collection stored in TextureNumbers under this file name. That collection maps
    ''' context keys to texture names. When the lookup raises an error, an empty collection is
    ''' created and added, so materials sharing a texture file also share its texture names.
    ''' </summary>
    Private Function getTextureNumberCollection(ByRef name As String) As Collection
        On Error GoTo notInCollection
        getTextureNumberCollection = TextureNumbers.Item(name)
        Exit Function

notInCollection:
        getTextureNumberCollection = New Collection
        TextureNumbers.Add(getTextureNumberCollection, name)
    End Function

    ''' <summary>
    ''' Returns the texture name stored in coll under the context key. On a miss it creates a name,
    ''' uploads the bitmap into it and stores it under that key. If the bitmap cannot be read, the
    ''' material's hasTexture is cleared and the name is returned without being stored. Later passes
    ''' of checkAvailableTextures then skip that material.
    ''' </summary>
    Private Function getTextureNumber(ByRef coll As Collection, ByRef Str_Renamed As String, ByRef matNumber As Short) As Integer
        On Error GoTo DefaultTexture

        getTextureNumber = coll.Item(Str_Renamed)
        Exit Function

DefaultTexture:
        Dim texProp() As Byte
        ' The name is generated before the file is read, so after a failed read a name exists with
        ' no image uploaded to it.
        Call Gl.glGenTextures(1, getTextureNumber)
        If Not readTexture(Scene.Materials(matNumber).texture, texProp) Then
            Scene.Materials(matNumber).texture.hasTexture = False
            Exit Function
        End If
        Call Gl.glBindTexture(Gl.GL_TEXTURE_2D, getTextureNumber)
        ' Filtering is linear without mipmaps, and wrapping repeats in both directions, so UV
        ' values outside 0 to 1 tile the image.
        Call Gl.glTexParameterf(Gl.GL_TEXTURE_2D, Gl.GL_TEXTURE_MIN_FILTER, Gl.GL_LINEAR)
        Call Gl.glTexParameterf(Gl.GL_TEXTURE_2D, Gl.GL_TEXTURE_MAG_FILTER, Gl.GL_LINEAR)
        Call Gl.glTexParameterf(Gl.GL_TEXTURE_2D, Gl.GL_TEXTURE_WRAP_S, Convert.ToSingle(Gl.GL_REPEAT))
        Call Gl.glTexParameterf(Gl.GL_TEXTURE_2D, Gl.GL_TEXTURE_WRAP_T, Convert.ToSingle(Gl.GL_REPEAT))
        ' When the driver offers texture compression, GL compresses the image on upload; otherwise
        ' the image is stored with three components. In both cases the source bytes are passed as
        ' BGR, the byte order of 24-bit bitmap pixels.
        If CheckExtension("GL_ARB_texture_compression") Then
            Call Gl.glTexImage2D(Gl.GL_TEXTURE_2D, 0, Gl.GL_COMPRESSED_RGB, CInt(Scene.Materials(matNumber).texture.width), CInt(Scene.Materials(matNumber).texture.height), 0, Gl.GL_BGR, Gl.GL_UNSIGNED_BYTE, texProp)
        Else
            Call Gl.glTexImage2D(Gl.GL_TEXTURE_2D, 0, 3, CInt(Scene.Materials(matNumber).texture.width), CInt(Scene.Materials(matNumber).texture.height), 0, Gl.GL_BGR, Gl.GL_UNSIGNED_BYTE, texProp)
        End If
        ' Shrinking the buffer to one element releases the pixel copy once GL has taken the image.
        ReDim texProp(0)
        ' The name is stored only after a successful upload, so later lookups in this context find
        ' it without rereading the file.
        Call coll.Add(getTextureNumber, Str_Renamed)
    End Function

    ''' <summary>
    ''' Runs for each material flagged with a texture. After the first run in a context, every
    ''' lookup in getTextureNumber hits, so nothing is read or uploaded again.
    ''' </summary>
    Private Sub checkAvailableTextures()
		'Called before drawing to GL Context, so that GL Texture Images available.
		'In Case of Textureloaderror, create new Texture by default texture image.
		
        Dim context As Integer = Wgl.wglGetCurrentContext().ToInt32
        Dim contextString As String = context
        Dim coll As Collection
        Dim colliID As Integer
        Dim matNumber As Short

        For matNumber = 0 To Scene.nMaterials - 1
            If Scene.Materials(matNumber).texture.hasTexture Then
                coll = getTextureNumberCollection(Scene.Materials(matNumber).texture.filename)
                colliID = getTextureNumber(coll, contextString, matNumber)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns the index of the material with this exact name, appending a new entry with only its
    ''' name set when none matches. For example, the names "Red", "Blue", "Red" in that order return
    ''' 0, 1 and 0. The first branch exists because with nMaterials = 0 there is no array to search.
    ''' </summary>
    Private Function GetMaterial(ByRef name As String) As Short
        Dim found As Boolean
        Dim i As Short

        found = False

        If Scene.nMaterials = 0 Then
            Scene.nMaterials = 1
            ReDim Scene.Materials(Scene.nMaterials - 1)
            Scene.Materials(Scene.nMaterials - 1).name = name
            GetMaterial = 0
        Else
            For i = 0 To Scene.nMaterials - 1
                If Scene.Materials(i).name = name Then
                    GetMaterial = i
                    found = True
                    Exit For
                End If
            Next i

            If found = False Then
                Scene.nMaterials = Scene.nMaterials + 1
                ReDim Preserve Scene.Materials(Scene.nMaterials - 1)
                Scene.Materials(Scene.nMaterials - 1).name = name
                GetMaterial = Scene.nMaterials - 1
            End If

        End If
    End Function

    ''' <summary>
    ''' The offset points at a color subchunk whose 6-byte header is followed by the components. The
    ''' float forms store three Singles at +6, +10 and +14. The byte forms store three bytes at +6,
    ''' +7 and +8, each divided by 255, so a byte of 51 gives 0.2. Any other subchunk id returns all
    ''' three components at 0.
    ''' </summary>
    Private Function ReadColor(ByRef offset As Integer) As tColor
        'Reads RGB float or byte triplets and returns a colorstruct with rgb [0;1]
        Dim i As Short
        Dim c As Byte
        Dim chunk As tChunk

        i = nFile
        Dim color As tColor

        Call FileGet(i, chunk, offset)
        Select Case chunk.Header
            Case &H10, &H13 'True RGB-Value
                Call FileGet(nFile, color.r, offset + 6)
                Call FileGet(nFile, color.g, offset + 10)
                Call FileGet(nFile, color.b, offset + 14)
            Case &H11, &H12 'Byte RGB-Value
                Call FileGet(nFile, c, offset + 6)
                color.r = c / 255
                Call FileGet(nFile, c, offset + 7)
                color.g = c / 255
                Call FileGet(nFile, c, offset + 8)
                color.b = c / 255
        End Select

        ReadColor = color
    End Function

    ''' <summary>
    ''' Walks the map subchunks from offset up to maxOffset, each starting with a 6-byte header. It
    ''' collects the file name and the U and V scale, offset and rotation that follow each header,
    ''' and skips unknown ids by their length. hasTexture becomes True only when a file-name
    ''' subchunk is present. Callers pass computed expressions, so advancing offset here does not
    ''' move their position.
    ''' </summary>
    Private Function ReadMap(ByRef offset As Integer, ByRef maxOffset As Integer) As tTexture
        'Reads the basic map parameters
        Dim chunk As tChunk
        Dim ext As String
        Dim Textures As tTexture

        Textures.hasTexture = False
        Do While offset < maxOffset
            Call FileGet(nFile, chunk, offset)
            ' A length of 0 would never advance offset and the loop would not end. The exception
            ' is caught by the error handler in ReadFile.
            If chunk.Length < 6 Then Throw New System.IO.InvalidDataException("Invalid chunk length in 3DS file.")
            Select Case chunk.Header
                Case &HA300S
                    ' ReadStr continues from where FileGet stopped, just after the subchunk
                    ' header, which is where the null-terminated name begins.
                    Textures.filename = ReadStr()
                    ext = Right(Textures.filename, 3)
                    If UCase(ext) <> "BMP" Then
                        ' Any other extension is replaced by "bmp", so "wood.tga" becomes
                        ' "wood.bmp", and readTexture later looks for the bitmap under that name.
                        Textures.filename = Left(Textures.filename, Len(Textures.filename) - 3) & "bmp"
                    End If
                    Textures.hasTexture = True

                Case &HA354S
                    Call FileGet(nFile, Textures.VScale, offset + 6)

                Case &HA356S
                    Call FileGet(nFile, Textures.UScale, offset + 6)

                Case &HA35AS
                    Call FileGet(nFile, Textures.VOffset, offset + 6)

                Case &HA358S
                    Call FileGet(nFile, Textures.UOffset, offset + 6)

                Case &HA35CS
                    Call FileGet(nFile, Textures.rotation, offset + 6)

            End Select
            offset = offset + chunk.Length
        Loop

        ReadMap = Textures
    End Function
	
	
    ''' <summary>
    ''' Returns a shininess in the 0 to 128 range from a percentage subchunk. The value after the
    ''' 6-byte header is read as a Short for &amp;H30 or as a Single for &amp;H31, and either is
    ''' multiplied by 1.28, so 50 gives 64 and 100 gives 128. Other ids return 0.
    ''' </summary>
    Private Function ReadPercent(ByRef offset As Integer) As Byte
        Dim chunk As tChunk
        Dim percent As Short
        Dim percentFloat As Single

        Call FileGet(nFile, chunk, offset)
        Select Case chunk.Header
            Case &H30
                Call FileGet(nFile, percent, offset + 6)
                ReadPercent = percent * 1.28
            Case &H31
                Call FileGet(nFile, percentFloat, offset + 6)
                ReadPercent = percentFloat * 1.28
        End Select

    End Function
	
    ''' <summary>
    ''' Reads one character at a time from the current position of nFile until a null character. The
    ''' null is consumed but not returned, so the next read starts right after the terminator.
    ''' </summary>
    Private Function ReadStr() As String
        ' liest einen Nullterminierten-String aus
        Dim line As String
        Dim acht As String

        acht = StrConv(InputString(nFile, 1), VbStrConv.None)
        line = ""
        Do While acht <> "" And acht <> vbNullChar
            line = line & acht
            acht = StrConv(InputString(nFile, 1), VbStrConv.None)
        Loop
        ReadStr = line
    End Function

    ''' <summary>
    ''' For each triangle p1, p2, p3 of every segment, computes the cross product (p2 − p1) × (p3 −
    ''' p1), normalizes it and stores it for all three corners. It also fills ReverseVerts, which
    ''' lists for each vertex index every (segment, corner) that uses it, for applySmoothing.
    ''' Entries are appended without clearing, which relies on the points chunk having freshly
    ''' allocated ReverseVerts.
    ''' </summary>
    Private Sub calcNormals()
        'Calculates the normals for all surfaces

        Dim s As Short
        Dim sg, vx As Short
        'Ovo je polje vrhova na koje utječe jedna normala. 
        Dim overtex, avertex, tvertex As Short
        Dim oindex, aindex, tindex As Short
        Dim a, b, c As Single
        Dim x, y, z As Single
        Dim v As tVertex
        Dim dd As Single

        For s = 0 To Scene.nSolids - 1
            For sg = 0 To Scene.Solids(s).nSegs - 1
                For vx = 0 To Scene.Solids(s).Segs(sg).nVertexes - 1 Step 3
                    'računamo vektorski umnožak dvaju vektora p1p2 i p1p3.
                    overtex = Scene.Solids(s).Segs(sg).vertexes(vx)
                    avertex = Scene.Solids(s).Segs(sg).vertexes(vx + 1)
                    tvertex = Scene.Solids(s).Segs(sg).vertexes(vx + 2)
                    ' Example: p1 = (0,0,0), p2 = (1,0,0) and p3 = (0,1,0) give v = (0,0,1).
                    ' Corners ordered counter-clockwise when seen from +Z therefore get a normal
                    ' facing +Z.
                    a = Scene.Solids(s).Verts(overtex).X
                    b = Scene.Solids(s).Verts(overtex).Y
                    c = Scene.Solids(s).Verts(overtex).Z
                    x = Scene.Solids(s).Verts(avertex).X
                    y = Scene.Solids(s).Verts(avertex).Y
                    z = Scene.Solids(s).Verts(avertex).Z
                    dd = Scene.Solids(s).Verts(tvertex).X
                    Dim d As Single = Scene.Solids(s).Verts(tvertex).Y
                    Dim e As Single = Scene.Solids(s).Verts(tvertex).Z

                    'Ovo je normala koja je okomita na p1p2 i p1p3; vektorski umnožak
                    'je izračunat pomocu determinante.
                    v.X = (y - b) * (e - c) - (z - c) * (d - b)
                    v.Y = (z - c) * (dd - a) - (x - a) * (e - c)
                    v.Z = (x - a) * (d - b) - (y - b) * (dd - a)

                    'Vektor de je duljina tog vektora. 
                    Dim de As Single = Math.Sqrt(v.X * v.X + v.Y * v.Y + v.Z * v.Z)
                    ' A face with coincident or collinear corners has length 0. Using 1 instead
                    ' keeps its normal at (0,0,0) rather than dividing by zero.
                    If de = 0 Then
                        de = 1
                    End If

                    'Ova normala je normalizirana.
                    v.X = v.X / de * normalizeFactor
                    v.Y = v.Y / de * normalizeFactor
                    v.Z = v.Z / de * normalizeFactor

                    Scene.Solids(s).Segs(sg).Normals(vx) = v
                    Scene.Solids(s).Segs(sg).Normals(vx + 1) = v
                    Scene.Solids(s).Segs(sg).Normals(vx + 2) = v

                    ' Each corner use is appended: the count rises by one and the array grows to
                    ' that size. After a vertex has been used by k corners, ReverseIndicator holds
                    ' indices 0 to k − 1.
                    Scene.Solids(s).ReverseVerts(overtex).nReverse = Scene.Solids(s).ReverseVerts(overtex).nReverse + 1
                    Scene.Solids(s).ReverseVerts(avertex).nReverse = Scene.Solids(s).ReverseVerts(avertex).nReverse + 1
                    Scene.Solids(s).ReverseVerts(tvertex).nReverse = Scene.Solids(s).ReverseVerts(tvertex).nReverse + 1
                    oindex = Scene.Solids(s).ReverseVerts(overtex).nReverse - 1
                    aindex = Scene.Solids(s).ReverseVerts(avertex).nReverse - 1
                    tindex = Scene.Solids(s).ReverseVerts(tvertex).nReverse - 1
                    ReDim Preserve Scene.Solids(s).ReverseVerts(overtex).ReverseIndicator(oindex)
                    ReDim Preserve Scene.Solids(s).ReverseVerts(avertex).ReverseIndicator(aindex)
                    ReDim Preserve Scene.Solids(s).ReverseVerts(tvertex).ReverseIndicator(tindex)
                    Scene.Solids(s).ReverseVerts(overtex).ReverseIndicator(oindex).vertex = vx
                    Scene.Solids(s).ReverseVerts(avertex).ReverseIndicator(aindex).vertex = vx + 1
                    Scene.Solids(s).ReverseVerts(tvertex).ReverseIndicator(tindex).vertex = vx + 2
                    Scene.Solids(s).ReverseVerts(overtex).ReverseIndicator(oindex).seg = sg
                    Scene.Solids(s).ReverseVerts(avertex).ReverseIndicator(aindex).seg = sg
                    Scene.Solids(s).ReverseVerts(tvertex).ReverseIndicator(tindex).seg = sg
                Next vx
            Next sg
        Next s

    End Sub

    ''' <summary>
    ''' Within each solid, finds every pair vt1 &lt; vt2 with exactly equal X, Y and Z and replaces
    ''' each face index equal to vt2 with vt1. Running this before calcNormals makes faces that met
    ''' at separate but coincident vertices share one ReverseVerts list for smoothing. Verts keeps
    ''' its size, so later duplicates simply stop being referenced. texVertexes is left unchanged.
    ''' Coordinates differing in the last bit stay separate, and the work grows with the square of
    ''' the vertex count.
    ''' </summary>
    Private Sub optimize()
		Dim s As Short
		Dim vt1, vt2 As Short
		Dim sg, vx As Short
		Dim pvt As tVertex
		
        For s = 0 To Scene.nSolids - 1
            'Loops durch s
            If Scene.Solids(s).nVerts > 1 Then
                For vt1 = 0 To Scene.Solids(s).nVerts - 2
                    'Kopiert den aktuellen Punkt in pvt
                    pvt.X = Scene.Solids(s).Verts(vt1).X
                    pvt.Y = Scene.Solids(s).Verts(vt1).Y
                    pvt.Z = Scene.Solids(s).Verts(vt1).Z
                    For vt2 = vt1 + 1 To Scene.Solids(s).nVerts - 1
                        'Loops durch die Punkte ab vt1+1, gleiche Punkte gesucht!
                        If pvt.X = Scene.Solids(s).Verts(vt2).X And pvt.Y = Scene.Solids(s).Verts(vt2).Y And pvt.Z = Scene.Solids(s).Verts(vt2).Z Then
                            For sg = 0 To Scene.Solids(s).nSegs - 1
                                'Loops durch die Segmente
                                For vx = 0 To Scene.Solids(s).Segs(sg).nVertexes - 1
                                    'Loops durch die Vertexes
                                    If Scene.Solids(s).Segs(sg).vertexes(vx) = vt2 Then
                                        Scene.Solids(s).Segs(sg).vertexes(vx) = vt1
                                    End If
                                Next vx
                            Next sg
                        End If
                    Next vt2
                Next vt1
            End If
        Next s
    End Sub

    ''' <summary>
    ''' For each vertex, groups the corners that use it by the angle between their normals and gives
    ''' each group the normalized average of its normals. Edges where normals differ by at most 45°
    ''' then shade smoothly, while sharper edges keep separate normals. It requires calcNormals to
    ''' have filled Normals and ReverseVerts.
    ''' </summary>
    Private Sub applySmoothing()
        'Sortiramo reverse vrhove po smoothing factoru i racunamo normale s threshold angleom 
        '(kuteve unutar threshold angle-a automatski smoothamo).
        Dim s As Short
        Dim vr, sm As Short
        Dim i, j As Short
        Dim seg, vx As Short
        Dim thresholdCrease As Double = PI / 4 'n/4 = 45°
        Dim averageNormal, vNormal As New CVector
        Dim reverseList() As CInsertList
        Dim rrr As tElement
        Dim startValue, endValue As Short
        Dim innerLoopDone As Boolean
        Dim vMatches() As Boolean
        Dim keyMissing As Boolean
        Dim value As Double
        Dim vIndicator() As Short
        Dim j1 As Short

        For s = 0 To Scene.nSolids - 1
            For vr = 0 To Scene.Solids(s).nVerts - 1
                If Scene.Solids(s).ReverseVerts(vr).nReverse > 0 Then
                    ' reverseList(i) will hold the corners whose normal lies within the threshold
                    ' of corner i. Each entry is an element keyed by the other corner's index,
                    ' with the angle as its value.
                    ReDim reverseList(Scene.Solids(s).ReverseVerts(vr).nReverse - 1)

                    For i = 0 To Scene.Solids(s).ReverseVerts(vr).nReverse - 1
                        reverseList(i) = New CInsertList
                    Next
'Sort in the ascending order the angles beeing the threshold of naturally flowing from one smooth surface to another one.
'Развернуть в порядке увеличения углы, образующие основу естественного перехода :)
                    If Scene.Solids(s).ReverseVerts(vr).nReverse > 1 Then
                        ' Each pair i < j is compared once and, when within the threshold, entered
                        ' in both lists, so the relation is symmetric. For example, normals 30°
                        ' apart are linked, while normals 90° apart, as on a cube edge, are not.
                        For i = 0 To Scene.Solids(s).ReverseVerts(vr).nReverse - 2
                            vx = Scene.Solids(s).ReverseVerts(vr).ReverseIndicator(i).vertex
                            seg = Scene.Solids(s).ReverseVerts(vr).ReverseIndicator(i).seg
                            averageNormal.X = Scene.Solids(s).Segs(seg).Normals(vx).X
                            averageNormal.Y = Scene.Solids(s).Segs(seg).Normals(vx).Y
                            averageNormal.Z = Scene.Solids(s).Segs(seg).Normals(vx).Z
                            For j = i + 1 To Scene.Solids(s).ReverseVerts(vr).nReverse - 1
                                vx = Scene.Solids(s).ReverseVerts(vr).ReverseIndicator(j).vertex
                                seg = Scene.Solids(s).ReverseVerts(vr).ReverseIndicator(j).seg
                                vNormal.X = Scene.Solids(s).Segs(seg).Normals(vx).X
                                vNormal.Y = Scene.Solids(s).Segs(seg).Normals(vx).Y
                                vNormal.Z = Scene.Solids(s).Segs(seg).Normals(vx).Z
                                ' AngleTo is compared with PI / 4, so its result is used as
                                ' radians.
                                value = averageNormal.AngleTo(vNormal)
                                If value <= thresholdCrease Then
                                    rrr.key = j
                                    rrr.value = value
                                    reverseList(i).insertValue(rrr) ' i. threshold value in reverseList
                                    rrr.key = i ' j. threshold value in reverseList
                                    reverseList(j).insertValue(rrr)
                                End If
                            Next j
                        Next i
                    End If
                    ' sm counts the corners already placed in a group. The loop ends once every
                    ' corner of this vertex has been placed.
                    sm = 0
                    ReDim vMatches(Scene.Solids(s).ReverseVerts(vr).nReverse - 1)
                    For i = 0 To Scene.Solids(s).ReverseVerts(vr).nReverse - 1
                        vMatches(i) = False
                    Next i

                    Do While sm < Scene.Solids(s).ReverseVerts(vr).nReverse
                        ReDim vIndicator(Scene.Solids(s).ReverseVerts(vr).nReverse - 1)

                        For i = 0 To Scene.Solids(s).ReverseVerts(vr).nReverse - 1
                            vIndicator(i) = -1
                        Next

                        startValue = 0
                        endValue = -1
                        ' The first corner not yet placed seeds a new group. vIndicator lists the
                        ' group's members, and startValue is their count.
                        For i = 0 To Scene.Solids(s).ReverseVerts(vr).nReverse - 1
                            If Not vMatches(i) Then
                                endValue = i
                                Exit For
                            End If
                        Next i
                        vMatches(endValue) = True
                        vIndicator(startValue) = endValue
                        startValue = startValue + 1

                        ' Candidates are taken from the seed's list until removeMin returns an
                        ' element with key -1. A candidate joins only if every member already in
                        ' the group appears in the candidate's own list. It must therefore lie
                        ' within the threshold of all members, not just of the seed.
                        rrr = reverseList(endValue).removeMin
                        Do Until rrr.key = -1
                            innerLoopDone = True
                            For i = 0 To startValue - 1
                                ' keyMissing is True when a member is absent from the candidate's
                                ' list. True compares equal to -1 in Visual Basic, so the test
                                ' below then rejects the candidate.
                                keyMissing = reverseList(rrr.key).getElementByKey(vIndicator(i)).key = -1
                                If keyMissing = -1 Then
                                    innerLoopDone = False
                                End If
                            Next i
                            If innerLoopDone Then
                                vIndicator(startValue) = rrr.key
                                startValue = startValue + 1
                                vMatches(rrr.key) = True
                            End If
                            rrr = reverseList(endValue).removeMin
                        Loop

                        ' The group's normals are summed, starting from the seed's normal, and the
                        ' sum is normalized. For example, (0,0,1) and (0,0.5,0.866), which are 30°
                        ' apart, sum to (0,0.5,1.866) and normalize to about (0,0.259,0.966),
                        ' halfway between them.
                        vx = Scene.Solids(s).ReverseVerts(vr).ReverseIndicator(vIndicator(0)).vertex
                        seg = Scene.Solids(s).ReverseVerts(vr).ReverseIndicator(vIndicator(0)).seg
                        averageNormal.X = Scene.Solids(s).Segs(seg).Normals(vx).X
                        averageNormal.Y = Scene.Solids(s).Segs(seg).Normals(vx).Y
                        averageNormal.Z = Scene.Solids(s).Segs(seg).Normals(vx).Z
                        ' A group of one keeps its face normal unchanged.
                        If startValue > 1 Then
                            For j = 1 To startValue - 1
                                vx = Scene.Solids(s).ReverseVerts(vr).ReverseIndicator(vIndicator(j)).vertex
                                seg = Scene.Solids(s).ReverseVerts(vr).ReverseIndicator(vIndicator(j)).seg
                                vNormal.X = Scene.Solids(s).Segs(seg).Normals(vx).X
                                vNormal.Y = Scene.Solids(s).Segs(seg).Normals(vx).Y
                                vNormal.Z = Scene.Solids(s).Segs(seg).Normals(vx).Z
                                averageNormal.Add(vNormal)
                            Next j

                            averageNormal.Normalize()

                            ' Every corner of the group, the seed included, receives the same
                            ' averaged normal.
                            For j1 = 0 To startValue - 1
                                vx = Scene.Solids(s).ReverseVerts(vr).ReverseIndicator(vIndicator(j1)).vertex
                                seg = Scene.Solids(s).ReverseVerts(vr).ReverseIndicator(vIndicator(j1)).seg
                                Scene.Solids(s).Segs(seg).Normals(vx).X = averageNormal.X
                                Scene.Solids(s).Segs(seg).Normals(vx).Y = averageNormal.Y
                                Scene.Solids(s).Segs(seg).Normals(vx).Z = averageNormal.Z
                            Next
                        End If

                        sm = sm + startValue
                    Loop

                    ' Releasing the lists per vertex stops each vertex's lists from staying in
                    ' memory until the whole pass ends.
                    For i = 0 To Scene.Solids(s).ReverseVerts(vr).nReverse - 1
                        reverseList(i) = Nothing
                    Next
                End If
            Next vr
        Next s
    End Sub

    ''' <summary>
    ''' Returns True when the whole file is read. On any error it closes the file, shows a message
    ''' and returns False with bInitialized left False, so draws and setters then do nothing. The
    ''' order of steps matters. optimize runs before calcNormals so coincident corners share one
    ''' list. applySmoothing runs after calcNormals because it averages those normals.
    ''' posCenterOffset is set before BoundingSphere, which measures from the centered position.
    ''' </summary>
    Public Function ReadFile(ByRef filename As String, Optional ByRef centerMesh As Boolean = False, Optional ByRef smoothing As Boolean = True) As Boolean
        Dim directory As String
        Dim fpos As Integer

        bInitialized = False
        On Error GoTo ErrHandler
        nFile = FreeFile()

        Call FileOpen(nFile, filename, OpenMode.Binary)
        Call ZeroVars()
        ' Clearing the list map makes every context compile a new display list from the new scene
        ' on its next draw.
        Call Modellists.Clear()

        fpos = 1

        'search last seperator
        Dim sp As Short = InStrRev(filename, "\")
        ' The directory keeps its trailing backslash so texture file names can be appended
        ' directly. A path without a backslash gives an empty directory, and textures are then
        ' looked up relative to the current directory.
        If sp Then directory = Left(filename, sp) Else directory = ""

        Scene.filename = filename
        Scene.directory = directory

        Dim fileLength As Integer = FileLen(filename)
        ' Each ReadChunk call advances fpos past one whole top-level chunk, children included.
        Do While fpos < fileLength
            Call ReadChunk(fpos)
        Loop

        Call FileClose(nFile)

        If smoothing = True Then
            Call optimize()
        End If

        Call calcNormals()

        If smoothing = True Then
            Call applySmoothing()
        End If

        If centerMesh Then
            ' Example: X bounds of -2 and 6 give an offset of -2, which moves the box center at 2
            ' onto the origin.
            Scene.posCenterOffset.X = -((Scene.MaxX + Scene.MinX) / 2)
            Scene.posCenterOffset.Y = -((Scene.MaxY + Scene.MinY) / 2)
            Scene.posCenterOffset.Z = -((Scene.MaxZ + Scene.MinZ) / 2)
        Else
            Scene.posCenterOffset.X = 0
            Scene.posCenterOffset.Y = 0
            Scene.posCenterOffset.Z = 0
        End If

        ' BoundingSphere reads posCenterOffset, so it must run after the branch above has set it.
        Scene.sceneBoundingSphereRadius = BoundingSphere()
        bInitialized = True

        Return True

ErrHandler:
        Call FileClose(nFile)
        Call MsgBox("Unknown error occured while reading the 3DS-File: " & filename, MsgBoxStyle.OkOnly, "Error")
        ' bInitialized is already False at this point, so GetOpenGLError returns at once.
        Call GetOpenGLError()
        Return False
    End Function

    ''' <summary>
    ''' Each chunk is a 6-byte header, a 2-byte id followed by a 4-byte length that covers the
    ''' header and all children. This call reads the chunk at fpos and advances fpos past it.
    ''' Container chunks call ReadChunk for each child, so the recursion follows the file's nesting,
    ''' and ids not handled are skipped whole. Point, texture-coordinate and face chunks act on the
    ''' last solid added, so they rely on appearing inside their object chunk.
    ''' </summary>
    Private Sub ReadChunk(ByRef fpos As Integer)
        'Diese Funktion enthält den Kern des 3DS-Ladevorgangs und wird rekursiv aufgerufen. Es gibt mehrere relativ
        'komplizierte Datenstrukturen, die manuell gelesen werden müssen.
        Dim chunk As tChunk
        Dim sValue As Short
        Dim fValue As Single
        Dim faceFlags As Short
        Dim nOfVerts As Short
        Dim nv As Integer
        Dim nOfFaces As Integer
        Dim coords As Short
        Dim c As Integer
        Dim triplets, t As Integer
        Dim matName As String
        Dim matNumber As Short
        Dim nTriplets As Short
        Dim chunk2 As tChunk
        Dim triplet2 As Short
        Dim chunkloc As Integer
        Dim chunk2pos As Integer
        Dim cnloc As Integer
        Dim ename As String
        Dim esnumber As Short

        Call FileGet(nFile, chunk, fpos)
        ' A length of 0 would leave fpos in place, and a negative length would move it back, so
        ' the loop could never end. The exception is caught by the error handler in ReadFile.
        If chunk.Length < 6 Then Throw New System.IO.InvalidDataException("Invalid chunk length in 3DS file.")
        Select Case chunk.Header

            Case 16384 'Objekt-Blöcke werden eingelesen
                ename = ReadStr
                ' Children start after the 6-byte header, the name and its null terminator. A name
                ' "Box" at position 100 gives 100 + 3 + 7 = 110.
                chunkloc = fpos + Len(ename) + 7
                Scene.nSolids = Scene.nSolids + 1
                esnumber = Scene.nSolids - 1
                ReDim Preserve Scene.Solids(esnumber)
                Scene.Solids(esnumber).nSegs = 0
                Do While chunkloc < fpos + chunk.Length
                    Call ReadChunk(chunkloc)
                Loop
                ename = ""

            Case 16656 'Punkte
                esnumber = Scene.nSolids - 1
                Scene.Solids(esnumber).hasTexCoords = False
                ' FileGet without a position continues from where the previous read stopped, here
                ' right after the chunk header.
                Call FileGet(nFile, nOfVerts)
                Scene.nPoints = Scene.nPoints + nOfVerts
                Scene.Solids(esnumber).nVerts = nOfVerts
                ' Each points chunk replaces the solid's vertex and reverse arrays and opens a new
                ' segment, which the next face chunk fills with indices into these vertices.
                ReDim Scene.Solids(esnumber).Verts(nOfVerts - 1)
                ReDim Scene.Solids(esnumber).ReverseVerts(nOfVerts - 1)
                Scene.Solids(esnumber).nSegs = Scene.Solids(esnumber).nSegs + 1
                ReDim Preserve Scene.Solids(esnumber).Segs(Scene.Solids(esnumber).nSegs - 1)
                For nv = 0 To nOfVerts - 1
                    Call FileGet(nFile, fValue)
                    Scene.Solids(esnumber).Verts(nv).X = fValue
                    Call FileGet(nFile, fValue)
                    Scene.Solids(esnumber).Verts(nv).Y = fValue
                    Call FileGet(nFile, fValue)
                    Scene.Solids(esnumber).Verts(nv).Z = fValue

                    ' The bounds span all solids in the scene. The first vertex read seeds them,
                    ' so a model lying entirely on one side of 0 gets its real extremes rather
                    ' than bounds stretched to 0.
                    If Scene.MinMaxInitialized = False Then
                        Scene.MinX = Scene.Solids(esnumber).Verts(nv).X
                        Scene.MaxX = Scene.Solids(esnumber).Verts(nv).X
                        Scene.MinY = Scene.Solids(esnumber).Verts(nv).Y
                        Scene.MaxY = Scene.Solids(esnumber).Verts(nv).Y
                        Scene.MinZ = Scene.Solids(esnumber).Verts(nv).Z
                        Scene.MaxZ = Scene.Solids(esnumber).Verts(nv).Z
                        Scene.MinMaxInitialized = True
                    Else
                        If Scene.Solids(esnumber).Verts(nv).X > Scene.MaxX Then
                            Scene.MaxX = Scene.Solids(esnumber).Verts(nv).X
                        End If

                        If Scene.Solids(esnumber).Verts(nv).X < Scene.MinX Then
                            Scene.MinX = Scene.Solids(esnumber).Verts(nv).X
                        End If


                        If Scene.Solids(esnumber).Verts(nv).Y > Scene.MaxY Then
                            Scene.MaxY = Scene.Solids(esnumber).Verts(nv).Y
                        End If

                        If Scene.Solids(esnumber).Verts(nv).Y < Scene.MinY Then
                            Scene.MinY = Scene.Solids(esnumber).Verts(nv).Y
                        End If


                        If Scene.Solids(esnumber).Verts(nv).Z > Scene.MaxZ Then
                            Scene.MaxZ = Scene.Solids(esnumber).Verts(nv).Z
                        End If

                        If Scene.Solids(esnumber).Verts(nv).Z < Scene.MinZ Then
                            Scene.MinZ = Scene.Solids(esnumber).Verts(nv).Z
                        End If
                    End If
                Next nv

            Case 16704 'Textur Koordinaten
                Call FileGet(nFile, coords)
                esnumber = Scene.nSolids - 1
                ' One (u, v) pair is read per vertex, in the order of the vertex list.
                ReDim Preserve Scene.Solids(esnumber).TexCoords(coords - 1)
                Scene.Solids(esnumber).hasTexCoords = True

                For c = 0 To coords - 1
                    Call FileGet(nFile, fValue)
                    Scene.Solids(esnumber).TexCoords(c).u = fValue
                    Call FileGet(nFile, fValue)
                    Scene.Solids(esnumber).TexCoords(c).v = fValue
                Next

            Case 16672 'Tri-Loops
                Call FileGet(nFile, nTriplets)
                nOfFaces = CInt(nTriplets)
                Scene.nFaces = Scene.nFaces + nOfFaces
                esnumber = Scene.nSolids - 1
                ' chunkloc here is the index of the segment opened by the last points chunk, not a
                ' file position.
                chunkloc = Scene.Solids(esnumber).nSegs - 1
                Scene.Solids(esnumber).Segs(chunkloc).nVertexes = nOfFaces * 3
                triplets = Scene.Solids(esnumber).Segs(chunkloc).nVertexes - 1
                ReDim Scene.Solids(esnumber).Segs(chunkloc).vertexes(triplets)
                ReDim Scene.Solids(esnumber).Segs(chunkloc).texVertexes(triplets)
                ReDim Scene.Solids(esnumber).Segs(chunkloc).Materials(triplets)
                ReDim Scene.Solids(esnumber).Segs(chunkloc).Normals(triplets)
                ' Each face is four Shorts: three vertex indices followed by a flags value that is
                ' read and discarded.
                For t = 0 To triplets Step 3
                    Call FileGet(nFile, sValue)
                    Scene.Solids(esnumber).Segs(chunkloc).vertexes(t) = sValue
                    Call FileGet(nFile, sValue)
                    Scene.Solids(esnumber).Segs(chunkloc).vertexes(t + 1) = sValue
                    Call FileGet(nFile, sValue)
                    Scene.Solids(esnumber).Segs(chunkloc).vertexes(t + 2) = sValue
                    Call FileGet(nFile, faceFlags)
                    ' texVertexes copies the vertex indices. optimize later remaps only vertexes,
                    ' so texture coordinates stay tied to the original vertex numbers.
                    Scene.Solids(esnumber).Segs(chunkloc).texVertexes(t) = Scene.Solids(esnumber).Segs(chunkloc).vertexes(t)
                    Scene.Solids(esnumber).Segs(chunkloc).texVertexes(t + 1) = Scene.Solids(esnumber).Segs(chunkloc).vertexes(t + 1)
                    Scene.Solids(esnumber).Segs(chunkloc).texVertexes(t + 2) = Scene.Solids(esnumber).Segs(chunkloc).vertexes(t + 2)
                Next t

                ' Subchunks follow the face list, which takes the 6-byte header, a 2-byte count
                ' and 8 bytes per face. With 10 faces at position 200, the first subchunk is at
                ' 200 + 8 + 80 = 288.
                chunk2pos = fpos + 8 + 8 * nOfFaces
                Do While chunk2pos < fpos + chunk.Length
                    Call ReadChunk(chunk2pos)
                Loop


            Case 16688 'Material zur aktuellen Face wird zugewiesen
                matName = ReadStr()
                matNumber = GetMaterial(matName)
                Call FileGet(nFile, nTriplets, )
                esnumber = Scene.nSolids - 1
                chunkloc = Scene.Solids(esnumber).nSegs - 1
                For t = 0 To nTriplets - 1
                    Call FileGet(nFile, triplet2, )
                    ' The index read is a face number, and the material is stored at that
                    ' position. Draw3DSModel reads it back as Materials(vxi / 3), so face 2 is the
                    ' corner triple starting at vxi = 6.
                    Scene.Solids(esnumber).Segs(chunkloc).Materials(triplet2) = matNumber
                Next t

            Case &HAFFFS 'Material
                ' Properties that appear before a name subchunk are applied to material 0.
                matNumber = 0
                cnloc = fpos + 6
                Do While cnloc < fpos + chunk.Length
                    Call FileGet(nFile, chunk2, cnloc)
                    If chunk2.Length < 6 Then Throw New System.IO.InvalidDataException("Invalid chunk length in 3DS file.")
                    Select Case chunk2.Header
                        Case &HA000S
                            matName = ReadStr()
                            matNumber = GetMaterial(matName)
                            ' hasTexture is cleared here so a material gets a texture only when a
                            ' map subchunk follows its name.
                            Scene.Materials(matNumber).texture.hasTexture = False

                        Case &HA010S
                            Scene.Materials(matNumber).ambientColor = ReadColor(cnloc + 6)

                        Case &HA020S
                            Scene.Materials(matNumber).diffuseColor = ReadColor(cnloc + 6)

                        Case &HA030S
                            Scene.Materials(matNumber).specularColor = ReadColor(cnloc + 6)

                        Case &HA040S
                            Scene.Materials(matNumber).shininess = ReadPercent(cnloc + 6)

                        Case &HA200S
                            ' Passing expressions keeps ReadMap's advance local. cnloc moves on by
                            ' the subchunk length below.
                            Scene.Materials(matNumber).texture = ReadMap(cnloc + 6, cnloc + chunk2.Length)

                    End Select
                    cnloc = cnloc + chunk2.Length
                Loop

            ' Chunks in this list carry only subchunks, so their children are read recursively,
            ' starting right after the header.
            Case &HA200S, &HA204S, &HA210S, &HA220S, &HA230S, &H4100S, &H1200S, &H3000S, &H4D4DS, &HAFFFS, &H3D3DS
                cnloc = fpos + 6
                Do While cnloc < fpos + chunk.Length
                    Call ReadChunk(cnloc)
                Loop

        End Select
        ' Length includes the header and all children, so this lands on the next sibling whatever
        ' the branch above has read.
        fpos = fpos + chunk.Length
    End Sub


    ''' <summary>
    ''' Returns 0 until a model has loaded.
    ''' </summary>
    Public Function getMaxXOffset() As Single
        If bInitialized = False Then Exit Function
        getMaxXOffset = Scene.MaxX
    End Function

    ''' <summary>
    ''' Resets the bounds, counters and solid array before a new load. Position, scale and rotation
    ''' are not touched, so they carry over to the next model.
    ''' </summary>
    Private Sub ZeroVars()
        Scene.MaxX = 0
        Scene.MaxY = 0
        Scene.MaxZ = 0
        Scene.MinX = 0
        Scene.MinY = 0
        Scene.MinZ = 0
        Scene.MinMaxInitialized = False
        ReDim Scene.Solids(0)
        Scene.nSolids = 0
        Scene.nPoints = 0
        Scene.nFaces = 0
        Scene.nMaterials = 0
        aktMat = -1
    End Sub


    ''' <summary>
    ''' Draws the model in the current rendering context. The first call in a context uploads the
    ''' textures and compiles the geometry into a display list stored under the context handle;
    ''' later calls reuse that list. Every call applies the placement and draws the list, plus the
    ''' debug normals when enabled, inside a pushed modelview matrix.
    ''' </summary>
    Public Sub Draw3DSModel()
        'Modell zeichnen

        If bInitialized = False Then Exit Sub

        ' setScale changes the length of transformed normals, and GL_NORMALIZE restores unit
        ' length for lighting.
        Call Gl.glEnable(Gl.GL_NORMALIZE)

        Dim si, segi, vxi As Integer
        Dim modellist As Integer 'Displaylist

        'Setup Modelview Matrix
        Gl.glMatrixMode(Gl.GL_MODELVIEW)
        Gl.glPushMatrix() 'Save old matrix
        'Create DisplayList for the mesh or get List
        Dim context As Integer = Wgl.wglGetCurrentContext().ToInt32
        Dim contextString As String = context

        ' A missing key raises an error, which jumps to modelnotyetdefined and compiles the list.
        On Error GoTo modelnotyetdefined
        modellist = Modellists.Item(contextString)
        GoTo modeldefined

modelnotyetdefined:


        Call checkAvailableTextures()
        ' Resetting aktMat makes UseMaterial record the first face's material into the new list,
        ' even if the same material was active before.
        aktMat = -1
        modellist = Gl.glGenLists(1) 'new displaylistnumber
        Modellists.Add(modellist, contextString)

        Gl.glMatrixMode(Gl.GL_MODELVIEW)
        ' The identity load is undone by the glPopMatrix after glEndList, so the caller's matrix
        ' is restored before the placement below.
        Gl.glPushMatrix() 'Save old matrix
        Gl.glLoadIdentity() 'Load identity

        Gl.glNewList(modellist, Gl.GL_COMPILE)
        '**************************************************************************************
        'Core DisplayList-Code
        '**************************************************************************************
        'Szene zeichnen
        For si = 0 To Scene.nSolids - 1
            For segi = 0 To Scene.Solids(si).nSegs - 1
                For vxi = 0 To Scene.Solids(si).Segs(segi).nVertexes - 1 Step 3
                    ' vxi steps by 3 and Materials is indexed by face, so vxi / 3 is the face
                    ' number: 0, 3, 6 map to faces 0, 1, 2.
                    UseMaterial(Scene.Solids(si).Segs(segi).Materials(vxi / 3))

                    Gl.glBegin(Gl.GL_TRIANGLES)

                    ' Texture coordinates are sent only when both flags hold. They are indexed
                    ' through texVertexes, normals by the corner position vxi, and positions
                    ' through vertexes.
                    If bTextured And Scene.Solids(si).hasTexCoords Then
                        Gl.glTexCoord2f(Scene.Solids(si).TexCoords(Scene.Solids(si).Segs(segi).texVertexes(vxi)).u, Scene.Solids(si).TexCoords(Scene.Solids(si).Segs(segi).texVertexes(vxi)).v)
                    End If
                    Gl.glNormal3f(Scene.Solids(si).Segs(segi).Normals(vxi).X, Scene.Solids(si).Segs(segi).Normals(vxi).Y, Scene.Solids(si).Segs(segi).Normals(vxi).Z)
                    Gl.glVertex3f(Scene.Solids(si).Verts(Scene.Solids(si).Segs(segi).vertexes(vxi)).X, Scene.Solids(si).Verts(Scene.Solids(si).Segs(segi).vertexes(vxi)).Y, Scene.Solids(si).Verts(Scene.Solids(si).Segs(segi).vertexes(vxi)).Z)

                    If bTextured And Scene.Solids(si).hasTexCoords Then
                        Gl.glTexCoord2f(Scene.Solids(si).TexCoords(Scene.Solids(si).Segs(segi).texVertexes(vxi + 1)).u, Scene.Solids(si).TexCoords(Scene.Solids(si).Segs(segi).texVertexes(vxi + 1)).v)
                    End If
                    Gl.glNormal3f(Scene.Solids(si).Segs(segi).Normals(vxi + 1).X, Scene.Solids(si).Segs(segi).Normals(vxi + 1).Y, Scene.Solids(si).Segs(segi).Normals(vxi + 1).Z)
                    Gl.glVertex3f(Scene.Solids(si).Verts(Scene.Solids(si).Segs(segi).vertexes(vxi + 1)).X, Scene.Solids(si).Verts(Scene.Solids(si).Segs(segi).vertexes(vxi + 1)).Y, Scene.Solids(si).Verts(Scene.Solids(si).Segs(segi).vertexes(vxi + 1)).Z)

                    If bTextured And Scene.Solids(si).hasTexCoords Then
                        Gl.glTexCoord2f(Scene.Solids(si).TexCoords(Scene.Solids(si).Segs(segi).texVertexes(vxi + 2)).u, Scene.Solids(si).TexCoords(Scene.Solids(si).Segs(segi).texVertexes(vxi + 2)).v)
                    End If
                    Gl.glNormal3f(Scene.Solids(si).Segs(segi).Normals(vxi + 2).X, Scene.Solids(si).Segs(segi).Normals(vxi + 2).Y, Scene.Solids(si).Segs(segi).Normals(vxi + 2).Z)
                    Gl.glVertex3f(Scene.Solids(si).Verts(Scene.Solids(si).Segs(segi).vertexes(vxi + 2)).X, Scene.Solids(si).Verts(Scene.Solids(si).Segs(segi).vertexes(vxi + 2)).Y, Scene.Solids(si).Verts(Scene.Solids(si).Segs(segi).vertexes(vxi + 2)).Z)
                    Gl.glEnd()
                Next vxi
            Next segi
        Next si
        Gl.glEndList()
        Gl.glPopMatrix() 'Restore saved matrix
modeldefined:

        'Translation, scalierung, rotationsmatrix anwenden
        Gl.glTranslatef(Scene.posOffset.X + Scene.posCenterOffset.X * Scene.scaleVector.X, Scene.posOffset.Y + Scene.posCenterOffset.Y * Scene.scaleVector.Y, Scene.posOffset.Z + Scene.posCenterOffset.Z * Scene.scaleVector.Z)
        If Scene.rotation.angle <> 0 Then si = 0

        ' OpenGL applies the last transform given to vertices first. The model is therefore
        ' scaled, rotated by rotation.angle about rotation.v, rolled by rollAngle about dirVector
        ' and finally translated. The center offset is multiplied by the scale because it is
        ' applied in the translation, which comes after the scaling.
        Gl.glRotatef(Scene.rotation.rollAngle, Scene.dirVector.X, Scene.dirVector.Y, Scene.dirVector.Z)
        Gl.glRotatef(Scene.rotation.angle, Scene.rotation.v.X, Scene.rotation.v.Y, Scene.rotation.v.Z)

        Gl.glScalef(Scene.scaleVector.X, Scene.scaleVector.Y, Scene.scaleVector.Z)
        Gl.glCallList(modellist) 'Draw List

        If bNormals Then
            Gl.glDisable(Gl.GL_TEXTURE_2D)
            Gl.glDisable(Gl.GL_LIGHTING)
            Gl.glBegin(Gl.GL_LINES)
            Gl.glColor3f(1, 0, 0)
            ' Each normal line runs from the vertex to vertex plus normal, one model unit long,
            ' and goes through the same transforms as the model.
            If bDrawOnly1NormalPerFace Then
                For si = 0 To Scene.nSolids - 1
                    For segi = 0 To Scene.Solids(si).nSegs - 1
                        For vxi = 0 To Scene.Solids(si).Segs(segi).nVertexes - 1 Step 3
                            Gl.glVertex3f(Scene.Solids(si).Verts(Scene.Solids(si).Segs(segi).vertexes(vxi)).X, Scene.Solids(si).Verts(Scene.Solids(si).Segs(segi).vertexes(vxi)).Y, Scene.Solids(si).Verts(Scene.Solids(si).Segs(segi).vertexes(vxi)).Z)
                            Gl.glVertex3f(Scene.Solids(si).Verts(Scene.Solids(si).Segs(segi).vertexes(vxi)).X + Scene.Solids(si).Segs(segi).Normals(vxi).X, Scene.Solids(si).Verts(Scene.Solids(si).Segs(segi).vertexes(vxi)).Y + Scene.Solids(si).Segs(segi).Normals(vxi).Y, Scene.Solids(si).Verts(Scene.Solids(si).Segs(segi).vertexes(vxi)).Z + Scene.Solids(si).Segs(segi).Normals(vxi).Z)
                        Next vxi
                    Next segi
                Next si
            Else
                For si = 0 To Scene.nSolids - 1
                    For segi = 0 To Scene.Solids(si).nSegs - 1
                        For vxi = 0 To Scene.Solids(si).Segs(segi).nVertexes - 1
                            Gl.glVertex3f(Scene.Solids(si).Verts(Scene.Solids(si).Segs(segi).vertexes(vxi)).X, Scene.Solids(si).Verts(Scene.Solids(si).Segs(segi).vertexes(vxi)).Y, Scene.Solids(si).Verts(Scene.Solids(si).Segs(segi).vertexes(vxi)).Z)
                            Gl.glVertex3f(Scene.Solids(si).Verts(Scene.Solids(si).Segs(segi).vertexes(vxi)).X + Scene.Solids(si).Segs(segi).Normals(vxi).X, Scene.Solids(si).Verts(Scene.Solids(si).Segs(segi).vertexes(vxi)).Y + Scene.Solids(si).Segs(segi).Normals(vxi).Y, Scene.Solids(si).Verts(Scene.Solids(si).Segs(segi).vertexes(vxi)).Z + Scene.Solids(si).Segs(segi).Normals(vxi).Z)
                        Next vxi
                    Next segi
                Next si
            End If

            'Reset
            Gl.glColor3f(1, 1, 1)
            Gl.glEnd()
        End If
        ' Pops the matrix pushed at the start, so the caller's modelview matrix is unchanged after
        ' the call.
        Gl.glPopMatrix() 'Reset Matrix
    End Sub

    ''' <summary>
    ''' Returns 0 until a model has loaded.
    ''' </summary>
    Public Function getBoundingSphere() As Single
        'Liefert den beim Laden berechneten Radius der BoundingSphere.

        If bInitialized = False Then Exit Function
        getBoundingSphere = Scene.sceneBoundingSphereRadius
    End Function

    ''' <summary>
    ''' Adds posCenterOffset to each vertex, keeps the largest squared distance from the origin and
    ''' takes one square root at the end. For example, a farthest vertex at (3, 4, 0) with zero
    ''' offset gives 25 and a radius of 5. A scene without vertices gives 0.
    ''' </summary>
    Private Function BoundingSphere() As Single
        'Radius der BoundingSphere.
        'Berechnet durch: Sqrt(Max(x²+y²+z²))

        Dim si, vxi As Integer
        Dim rad As Single
        Dim bs As Single
        Dim px, py, pz As Double

        rad = 0
        For si = 0 To Scene.nSolids - 1
            For vxi = 0 To Scene.Solids(si).nVerts - 1
                px = Scene.Solids(si).Verts(vxi).X + Scene.posCenterOffset.X
                py = Scene.Solids(si).Verts(vxi).Y + Scene.posCenterOffset.Y
                pz = Scene.Solids(si).Verts(vxi).Z + Scene.posCenterOffset.Z
                bs = px ^ 2 + py ^ 2 + pz ^ 2
                If bs > rad Then
                    rad = bs
                End If
            Next vxi
        Next si
        BoundingSphere = Math.Sqrt(rad)

    End Function

    ''' <summary>
    ''' Reads one error code from glGetError and reports it in a message box. GL_NO_ERROR and codes
    ''' not listed show nothing.
    ''' </summary>
    Public Sub GetOpenGLError()
        Dim GLError As Integer

        If bInitialized = False Then Exit Sub

        GLError = Gl.glGetError()

        Select Case GLError
            Case Gl.GL_NO_ERROR
            Case Gl.GL_INVALID_ENUM
                Call MsgBox("OpenGL: An invalid Enum was passed to the OpenGl Subsystem!", MsgBoxStyle.OkOnly, "OpenGL Error")
            Case Gl.GL_INVALID_VALUE
                Call MsgBox("OpenGL: An invalid Value was passed to the OpenGl Subsystem!", MsgBoxStyle.OkOnly, "OpenGL Error")
            Case Gl.GL_INVALID_OPERATION
                Call MsgBox("OpenGL: The last Operation was not valid!", MsgBoxStyle.OkOnly, "OpenGL Error")
            Case Gl.GL_STACK_OVERFLOW
                Call MsgBox("OpenGL: Stack Overflow happend in the OpenGl Subsystem!", MsgBoxStyle.OkOnly, "OpenGL Error")
            Case Gl.GL_STACK_UNDERFLOW
                Call MsgBox("OpenGL: Stack Underflow happend in the OpenGl Subsystem!", MsgBoxStyle.OkOnly, "OpenGL Error")
            Case Gl.GL_OUT_OF_MEMORY
                Call MsgBox("OpenGL: Not enough free memory!", MsgBoxStyle.OkOnly, "OpenGL Error")
        End Select

    End Sub

    ''' <summary>
    ''' Sets the translation that Draw3DSModel applies. The call is ignored before a model is
    ''' loaded.
    ''' </summary>
    Public Sub setPosition(ByRef X As Single, ByRef Y As Single, ByRef Z As Single)
        If bInitialized = False Then Exit Sub
        Scene.posOffset.X = X
        Scene.posOffset.Y = Y
        Scene.posOffset.Z = Z
    End Sub

    ''' <summary>
    ''' Sets a scale about the model origin, applied before the rotations. The call is ignored
    ''' before a model is loaded.
    ''' </summary>
    Public Sub setScale(ByRef X As Single, ByRef Y As Single, ByRef Z As Single)
        If bInitialized = False Then Exit Sub
        Scene.scaleVector.X = X
        Scene.scaleVector.Y = Y
        Scene.scaleVector.Z = Z
    End Sub

    ''' <summary>
    ''' Turns the model so its +X axis points along dirAntenna and its +Y axis turns toward up. It
    ''' stores a main rotation, as an axis and an angle in degrees, and a roll about the direction,
    ''' both applied by Draw3DSModel. The call is ignored before a model is loaded.
    ''' </summary>
    Public Sub setDirectionAndUpVector(ByRef dirAntenna As CVector, ByRef up As CVector)

        Dim rollAxis As CVector
        Dim preupVector As CVector
        Dim tmpVect, xAxis As CVector

        If Not bInitialized Then Exit Sub

        Scene.dirVector.Copy(dirAntenna) : Scene.dirVector.Normalize()
        Scene.upVector.Copy(up) : Scene.upVector.Normalize()
        xAxis = New CVector
        xAxis.SetCoords(1, 0, 0)

        'Calculate the axis for the first rotation
        rollAxis = dirAntenna.CrossProduct(xAxis)

        ' The cross product with X is zero only when the direction lies on the X axis. The sign of
        ' X alone then decides between no rotation and a half turn about Y.
        If rollAxis.IsNull() Then
            'The direction vector is either 0°/360° or 180° to the were we want it to point.
            'Therefore we just have to determine our direction: parralell or antiparallel.
            If dirAntenna.X >= 0 Then
                Scene.rotation.angle = 0
            Else
                Scene.rotation.angle = 180
                Scene.rotation.v.SetCoords(0, 1, 0)
            End If
        Else
            'The direction vector is not equal to the desired direction, so we calculate a rotation.
            Scene.rotation.v = rollAxis
            Scene.rotation.v.Normalize()
            ' The angle is in degrees and negated. For dir = (0,1,0) the axis is (0,1,0) × (1,0,0)
            ' = (0,0,−1) and the angle is −90, which equals +90 about +Z and turns X onto Y.
            Scene.rotation.angle = (-1 * Math.Acos(xAxis.DotProduct(Scene.dirVector)) * 180) / PI
        End If

        '2. We now need to roll the object so that the desired up-vector is the real "up-vector"
        preupVector = New CVector
        preupVector.SetCoords(0, 1, 0)

        'now we need to calculate the angle for the roll
        preupVector.Rotate((Scene.rotation.angle * PI) / 180, Scene.rotation.v)
        ' The roll is the angle between the model's up axis after the main rotation, converted to
        ' radians for Rotate, and the wanted up vector. acos yields only 0 to 180 degrees, so the
        ' sign is decided below.
        Scene.rotation.rollAngle = (-1 * Math.Acos(preupVector.DotProduct(Scene.upVector)) * 180) / PI

        'We now have to test twice what angle we need, because there are 2 possible rolls to get the desired
        'up-vector.
        tmpVect = up.CrossProduct(preupVector)
        ' The normalized cross product of up and the rotated up axis points along the direction
        ' for one sense of roll. If it differs from dirVector by a vector longer than 0.1, the
        ' roll angle is negated.
        tmpVect.Normalize()

        tmpVect.Subtract(Scene.dirVector)

        If tmpVect.Length() > 0.1 Then
            Scene.rotation.rollAngle = -Scene.rotation.rollAngle
        End If
    End Sub

End Class
