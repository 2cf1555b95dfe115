' Holds the program-wide constants, shared selection state, Windows API declarations and value
' structures that other modules read and fill in. The playback codes, math and physical constants,
' and day and month names are fixed. The selection indices, the new-station flag and the
' atmospheric loss table are mutable shared state with no ordering of their own. The bitmap
' structures are read field by field from disk by basGraphics.LoadGLTextures, so their field order
' and widths set how many bytes each read consumes. The scene structures nest solids, segments and
' vertices through dynamic arrays that stay unallocated until a caller ReDims them.
Option Strict Off
Option Explicit On
Module basDeclaration
	''' <summary>
	''' Playback mode codes numbered 0 through 5, from reset to step backwards.
	''' </summary>
	Public Const RESET As Short = 0
	Public Const FORWARD As Short = 1
	Public Const REVERSE As Short = 2
	' ================ Pause ===================
	Public Const PAUSE As Short = 3
	' =============== Step Forwards ==================
	Public Const STEPFWD As Short = 4
	' =============== Step Backwards ==================
	Public Const STEPREV As Short = 5
	'*********************************************************************
	' * Name: basDeclaration
	' * Purpose:
	' *       Contains the declaration for the scene widget
	' *********************************************************************/
	' Global Constants declaration
	Public Const PI As Double = 3.14159265358979
	''' <summary>
	''' Euler's number, truncated to ten significant digits, well short of Double precision.
	''' </summary>
	Public Const E As Double = 2.718281828
	''' <summary>
	''' Multiplying degrees by RAD gives radians, and multiplying radians by DEG gives degrees; for
	''' example 90 * RAD ≈ 1.5708 and 1.5708 * DEG ≈ 90. Both are Const expressions, so they are
	''' computed at compile time from PI.
	''' </summary>
	Public Const RAD As Double = PI / 180
	Public Const DEG As Double = 180 / PI '57.29577951....
	''' <summary>
	''' Deg_to_Rad, deg2rad, Rad_to_Deg and rad2deg hold exactly the values of RAD and DEG, as pi2
	''' and twoPi both equal 2 * PI; editing one name does not change its twins.
	''' </summary>
	Public Const Deg_to_Rad As Double = RAD
	Public Const Rad_to_Deg As Double = DEG
	Public Const deg2rad As Double = RAD
	Public Const rad2deg As Double = DEG
	Public Const pi2 As Double = 2 * PI
	Public Const twoPi As Double = 2 * PI
	Public Const RE As Double = 6378.137 ' in Km
	Public Const POLARRADIUS As Double = 6356.7523 ' in Km
	''' <summary>
	''' Equals (RE - POLARRADIUS) / RE to the printed digits: 21.3847 / 6378.137 ≈ 0.0033528.
	''' </summary>
	Public Const APLAT As Double = 0.00335281066474748
	Public Const MYEARTH As Double = 398600.8 ' in km³/sec²
	Public Const RAYON_IR_EARTH As Double = 6428 ' in Km
	Public Const OMEGA_EARTH As Double = 4.17807901211643E-03 ' (rd/sec) from the paper of Ivanov URSI'03
	''' <summary>
	''' Minutes and seconds in a day: 24 × 60 = 1440 and 24 × 3600 = 86400.
	''' </summary>
	Public Const MINDAY As Double = 1440
	Public Const SECDAY As Double = 86400
	''' <summary>
	''' Speed of light in metres per second; 299,792,458 fits in a 32-bit Integer, whose upper limit
	''' is 2,147,483,647.
	''' </summary>
	Public Const C_LIGHT As Integer = 299792458
	Public Const T_0 As Integer = 290
	Public Const K_BOLTZMANN As Double = 1.379E-23
	''' <summary>
	''' Equals 10 × log10(K_BOLTZMANN): log10(1.379) ≈ 0.13956, so 10 × (0.13956 − 23) ≈ −228.604.
	''' Decibel sums can then add it where linear formulas multiply.
	''' </summary>
	Public Const K_BOLTZMANN_DB As Double = -228.604357338241
	Public Const K_PLANCK As Double = 6.6261E-34
	Public Const K_QUANT As Double = 1.6022E-19
	''' <summary>
	''' Likewise 10 × log10(K_QUANT): 10 × (0.20472 − 19) ≈ −187.953. Both dB values are literals
	''' and must be recomputed by hand if the linear constants change.
	''' </summary>
	Public Const K_QUANT_DB As Double = -187.952832725995
	Public Const T_M As Short = 275
	Public Const H_IONO_MIN As Short = 85 ' range of heights for the Irregularity model
	Public Const H_IONO_MAX As Short = 1280
	' Global variables and structures
	Public intSelectedSat As Short
	''' <summary>
	''' These selection indices, like intSelectedSat, are module-wide Shorts that start at 0.
	''' Nothing here checks them against the bounds of any list.
	''' </summary>
	Public intSelectedSta As Short
	Public intSelectedCons As Short
	Public intSelectedLink As Short
	''' <summary>
	''' Names are numbered Monday = 1 to Sunday = 7, while GetSystemTime fills wDayOfWeek with
	''' Sunday = 0 to Saturday = 6. Day numbers 1 to 6 map straight onto these names, but 0 needs
	''' strwDayOfWeek7.
	''' </summary>
	Public Const strwDayOfWeek1 As String = "Monday"
	Public Const strwDayOfWeek2 As String = "Tuesday"
	Public Const strwDayOfWeek3 As String = "Wednesday"
	Public Const strwDayOfWeek4 As String = "Thursday"
	Public Const strwDayOfWeek5 As String = "Friday"
	Public Const strwDayOfWeek6 As String = "Saturday"
	Public Const strwDayOfWeek7 As String = "Sunday"
	''' <summary>
	''' Month names numbered 1 to 12 line up directly with tUniversalTime.wMonth, which
	''' GetSystemTime fills with January = 1.
	''' </summary>
	Public Const strmonth1 As String = "January"
	Public Const strmonth2 As String = "February"
	Public Const strmonth3 As String = "March"
	Public Const strmonth4 As String = "April"
	Public Const strmonth5 As String = "May"
	Public Const strmonth6 As String = "June"
	Public Const strmonth7 As String = "July"
	Public Const strmonth8 As String = "August"
	Public Const strmonth9 As String = "September"
	Public Const strmonth10 As String = "October"
	Public Const strmonth11 As String = "November"
	Public Const strmonth12 As String = "December"
	''' <summary>
	''' Public field that is read and written both directly and through IsNew. The two share the
	''' same storage, so a change made either way is seen by the other.
	''' </summary>
	Public blnIsNewSta As Boolean
	''' <summary>
	''' basLink declares a property of the same name. Code in any other module must therefore
	''' qualify it as basDeclaration.IsNew or basLink.IsNew, because an unqualified IsNew there is
	''' ambiguous and does not compile.
	''' </summary>
	Public Property IsNew() As Boolean
		Get
			IsNew = blnIsNewSta
		End Get
		Set(ByVal Value As Boolean)
			blnIsNewSta = Value
		End Set
	End Property
	Public sVersionSatorb As String = "V06"
	' ========================================================
	' HERE ARE THE API DECLARATIONS
	' ========================================================
	Private Const PFD_TYPE_RGBA As Short = 0
	Private Const PFD_TYPE_COLORINDEX As Short = 1
	Private Const PFD_MAIN_PLANE As Short = 0
	Private Const PFD_DOUBLEBUFFER As Short = 1
	Private Const PFD_DRAW_TO_WINDOW As Short = 4
	Private Const PFD_SUPPORT_OPENGL As Integer = 32
	Private Const PFD_NEED_PALETTE As Integer = 128
	''' <summary>
	''' Frequency and loss table, unallocated (Nothing) until a caller ReDims it.
	''' basLink.IsAtmoLossesLoaded is a separate flag, and nothing here ties it to whether this
	''' array holds data.
	''' </summary>
	Public atmoLossDB() As tAtmoLoss
	''' <summary>
	''' LCTYPE codes passed as the second argument of GetLocaleInfo and SetLocaleInfo. They select
	''' the decimal separator, digit grouping and thousands separator, plus their monetary
	''' counterparts.
	''' </summary>
	Public Const LOCALE_SDECIMAL As Integer = 14
	Public Const LOCALE_SGROUPING As Integer = 16
	Public Const LOCALE_STHOUSAND As Integer = 15
	Public Const LOCALE_SMONDECIMALSEP As Integer = 22
	Public Const LOCALE_SMONTHOUSANDSEP As Integer = 23
	Public Const LOCALE_SMONGROUPING As Integer = 24
	''' <summary>
	''' Window message numbers for SendMessage; the two event-mask codes are WM_USER offsets, 1024 +
	''' 59 = 1083 and 1024 + 69 = 1093.
	''' </summary>
	Public Const EM_GETFIRSTVISIBLELINE As Integer = 206
	Public Const EM_LINESCROLL As Integer = 182
	Public Const WM_SETREDRAW As Integer = 11
	Public Const WM_USER As Integer = 1024
	Public Const EM_GETEVENTMASK As Integer = 1083
	Public Const EM_SETEVENTMASK As Integer = 1093
	''' <summary>
	''' Values of BITMAPINFOHEADER.biCompression: 0 for uncompressed pixels, and 1 or 2 for
	''' run-length encoded 8-bit and 4-bit data.
	''' </summary>
	Public Const BI_RGB As Short = 0
	Public Const BI_RLE8 As Short = 1
	Public Const BI_RLE4 As Short = 2
	Public Const DIB_RGB_COLORS As Integer = 0
	Public Const OUT_DEFAULT_PRECIS As Short = 0
	''' <summary>
	''' One frequency with its loss value; atmoLossDB holds an array of these.
	''' </summary>
	Public Structure tAtmoLoss
		Dim frequency As Double
		Dim loss As Double
	End Structure
	' ================================================================================
	' Bitmap Structures
	' ================================================================================
	Public Structure BITMAPFILEHEADER '14 bytes
		''' <summary>
		''' FileGet reads these fields back to back with no padding, 2 + 4 + 2 + 2 + 4 = 14 bytes,
		''' so reordering or retyping any field shifts every later read in LoadGLTextures. bfOffBits
		''' is the byte offset of the pixel data, which the loader uses with + 1 because FileGet
		''' positions are 1-based.
		''' </summary>
		Dim bfType As Short
		Dim bfSize As Integer
		Dim bfReserved1 As Short
		Dim bfReserved2 As Short
		Dim bfOffBits As Integer
	End Structure
	''' <summary>
	''' Nine Integers and two Shorts make 36 + 4 = 40 bytes, read right after the file header. A
	''' biBitCount below 24 makes the loader read a palette, and a biClrUsed of 0 means 2 ^
	''' biBitCount palette entries.
	''' </summary>
	Public Structure BITMAPINFOHEADER '40 bytes
		Dim biSize As Integer
		Dim biWidth As Integer
		Dim biHeight As Integer
		Dim biPlanes As Short
		Dim biBitCount As Short
		Dim biCompression As Integer
		Dim biSizeImage As Integer
		Dim biXPelsPerMeter As Integer
		Dim biYPelsPerMeter As Integer
		Dim biClrUsed As Integer
		Dim biClrImportant As Integer
	End Structure
	Public Structure RGBQUAD
		''' <summary>
		''' Blue comes first, the order in which palette entries are stored. The loader copies
		''' rgbBlue, rgbGreen and rgbRed into three output bytes in that order for GL_BGR_EXT, and
		''' rgbReserved is read but not copied.
		''' </summary>
		Dim rgbBlue As Byte
		Dim rgbGreen As Byte
		Dim rgbRed As Byte
		Dim rgbReserved As Byte
	End Structure
	Public Structure BITMAPINFO
		Dim bmiHeader As BITMAPINFOHEADER
		Dim bmiColors As RGBQUAD
	End Structure
	' ================================================================================
	Public Structure BITMAPINFO256
		Dim bmiHeader As BITMAPINFOHEADER
		''' <summary>
		''' VBFixedArray(255) declares 256 entries, 0 to 255, for file I/O, but the field itself
		''' stays Nothing until Initialize runs.
		''' </summary>
		<VBFixedArray(255)> Dim bmiColors() As RGBQUAD

		''' <summary>
		''' Must be called on each new instance before bmiColors is indexed; it allocates 256
		''' entries, enough for an 8-bit palette.
		''' </summary>
		Public Sub Initialize()
			ReDim bmiColors(255)
		End Sub
	End Structure
	' ================================================================================
	' Retrieves the current system date and time. The system time is expressed
	' in Coordinated Universal Time (UTC).
	' ================================================================================
	Declare Sub GetSystemTime Lib "kernel32" (ByRef lpUniversalTime As tUniversalTime)
	''' <summary>
	''' Eight Shorts, 16 bytes, laid out in the order GetSystemTime writes them. The structure is
	''' passed ByRef so the API fills the caller's variable in place, and every field is in UTC
	''' rather than local time.
	''' </summary>
	Public Structure tUniversalTime
		Dim wYear As Short
		Dim wMonth As Short
		Dim wDayOfWeek As Short
		Dim wDay As Short
		Dim wHour As Short
		Dim wMinute As Short
		Dim wSecond As Short
		Dim wMillisecond As Short
	End Structure
	' ================================================================================
	' Retrieves the number of milliseconds that have elapsed since Windows was started.
	' ================================================================================
	Declare Function GetTickCount Lib "kernel32" () As Integer
	Declare Sub PFNGLARRAYELEMENTEXTPROC Lib "OpenGL32" (ByRef I As Short)
	''' <summary>
	''' Returns the system default locale identifier, which is passed as Locale to GetLocaleInfo and
	''' SetLocaleInfo.
	''' </summary>
	Declare Function GetSystemDefaultLCID Lib "kernel32" () As Integer
	''' <summary>
	''' ANSI variant that writes into lpLCData, so the string must already hold cchData characters
	''' of space, such as Space(cchData). It returns the number of characters written including the
	''' terminating null, or 0 on failure.
	''' </summary>
	Declare Function GetLocaleInfo Lib "kernel32" Alias "GetLocaleInfoA" (ByVal Locale As Integer, ByVal LCType As Integer, ByVal lpLCData As String, ByVal cchData As Integer) As Integer
	Declare Function SetLocaleInfo Lib "kernel32" Alias "SetLocaleInfoA" (ByVal Locale As Integer, ByVal LCType As Integer, ByVal lpLCData As String) As Integer
	''' <summary>
	''' lParam is ByRef, so the address of the caller's Integer is sent and messages that return
	''' data through lParam write back into it.
	''' </summary>
	Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByRef lParam As Integer) As Integer
	''' <summary>
	''' Same 14 bytes as BITMAPFILEHEADER, with the two reserved Shorts read as one Integer.
	''' </summary>
	Public Structure tWindowsBMPHeader
		Dim Identifier As Short '2 bytes
		Dim FileSize As Integer '4 bytes
		Dim Reserved As Integer '4 bytes
		Dim BitmapDataOffset As Integer '4 bytes
	End Structure
	''' <summary>
	''' Covers only the first six fields, 20 bytes, of the 40-byte BITMAPINFOHEADER, so a read into
	''' it leaves the file position just before biSizeImage.
	''' </summary>
	Public Structure tWindowsBMPInfoHeader
		Dim BitmapHeaderSize As Integer '4 bytes
		Dim width As Integer '4 bytes - signed int
		Dim height As Integer '4 bytes - signed int
		Dim planes As Short '2 bytes
		Dim BitsPerPixel As Short '2 bytes
		Dim Compression As Integer '4 bytes
	End Structure
	''' <summary>
	''' A Short tag followed by an Integer length, 6 bytes when read with FileGet.
	''' </summary>
	Public Structure tChunk
		Dim Header As Short
		Dim Length As Integer
	End Structure
	' ================================================================================
	' Structures defining the elements of a satellite's trajectory
	'
	' ================================================================================
	Public Structure tCoords
		Dim X As CVector
		Dim Y As CVector
		Dim Z As CVector
	End Structure

	Public Structure tElement
		Dim value As Double
		Dim key As Integer
	End Structure


	Public Structure tState
		Dim r As CVector
		Dim v As CVector
	End Structure
	Public Structure tRotation
		Dim v As CVector
		Dim angle As Single
		Dim rollAngle As Single
	End Structure

	Public Structure tLonLat
		Dim lon As Double
		Dim lat As Double
		Dim alt As Double
	End Structure

	Public Structure tSngPos
		Dim X As Single
		Dim Y As Single
	End Structure

	' ================================================================================
	' A structure to hold color information for the reflective coefficients
	' that describe an OpenGL material
	' ================================================================================
	Public Structure tColor
		Dim r As Single
		Dim g As Single
		Dim b As Single
	End Structure

	' Structure tMaterial
	Public Structure tMaterial
		Dim name As String
		Dim ambientColor As tColor
		Dim diffuseColor As tColor
		Dim specularColor As tColor
		''' <summary>
		''' Shininess is a Byte, so only 0 to 255 can be stored.
		''' </summary>
		Dim shininess As Byte
		Dim texture As tTexture
	End Structure

	' ================================================================================
	' Structure used to describe a the order in which the vertices of a
	' segment must be traversed when drawing a reverse face
	' ================================================================================
	Public Structure tVertexesIndicator
		Dim seg As Integer
		Dim vertex As Integer
	End Structure
	' ================================================================================
	' A structure to hold a vertex's location, and normal
	' in 3D space
	' ================================================================================
	Public Structure tVertex
		Dim X As Single
		Dim Y As Single
		Dim Z As Single
	End Structure
	' ================================================================================
	' A struture to hold a vertex's texture coordinates for a given
	' material
	' ================================================================================
	Public Structure tTexCoords
		Dim u As Single
		Dim v As Single
	End Structure

	Public Structure tManeuver
		Dim deltaV As CVector
		Dim time As Double
		Dim CoordSyst As String ' holds the coordinate system J2000 or Earthfixed (EF)
	End Structure
	' ================================================================================
	' A structure that hold a vertex's location, normal, and material
	' so that reverse polygons can be properly drawn
	' ================================================================================
	Public Structure tReverseList
		Dim ReverseIndicator() As tVertexesIndicator
		Dim nReverse As Integer
	End Structure
	' ================================================================================
	' A structure that defines an OpenGL Segment - or Face
	' ================================================================================
	Public Structure tSeg
		''' <summary>
		''' Vertexes and texVertexes store Integers, not tVertex values. nVertexes is kept apart
		''' from these arrays, so code that resizes them must update it too.
		''' </summary>
		Dim vertexes() As Integer
		Dim texVertexes() As Integer
		Dim Normals() As tVertex
		Dim Materials() As Integer
		Dim nVertexes As Integer
		Dim CullMode As Integer
		Dim Shade As Integer
	End Structure
	'
	' A structure that defines an OpenGL Solid - a collection of faces
	'
	Public Structure tSolid
		''' <summary>
		''' Every dynamic array here is Nothing in a new tSolid, and nVerts and nSegs carry the
		''' counts separately from the array bounds.
		''' </summary>
		Dim Verts() As tVertex
		Dim ReverseVerts() As tReverseList
		Dim TexCoords() As tTexCoords
		Dim hasTexCoords As Boolean
		Dim nVerts As Integer
		Dim nSegs As Integer
		Dim Segs() As tSeg
	End Structure
	'
	' A structure that defines a texture on an OpenGL surface
	'
	Public Structure tTexture
		Dim hasTexture As Boolean
		Dim filename As String
		Dim UScale As Single
		Dim VScale As Single
		Dim UOffset As Single
		Dim VOffset As Single
		Dim rotation As Single
		''' <summary>
		''' Width and height are Shorts, capped at 32767 pixels.
		''' </summary>
		Dim width As Short
		Dim height As Short
	End Structure
	' ================================================================================
	' A structure that defines a rectangle in terms of a min and max
	' value
	' ================================================================================
	Public Structure tRange
		Dim min As Double
		Dim max As Double
	End Structure

	Public Structure tScene
		''' <summary>
		''' Assigning one tScene to another copies the array references, not the arrays, so both
		''' copies share the same Solids and Materials.
		''' </summary>
		Dim Solids() As tSolid
		Dim Materials() As tMaterial
		Dim nPoints As Integer
		Dim nFaces As Integer
		Dim nMaterials As Integer
		Dim nSolids As Integer
		Dim sceneBoundingSphereRadius As Single
		''' <summary>
		''' Extent fields start at 0 in a new tScene while MinMaxInitialized starts False. That flag
		''' is the only way to tell unset extents from a box that really touches 0.
		''' </summary>
		Dim MaxX As Single
		Dim MinX As Single
		Dim MaxY As Single
		Dim MinY As Single
		Dim MinZ As Single
		Dim MaxZ As Single
		Dim MinMaxInitialized As Boolean
		Dim posCenterOffset As tVertex
		Dim posOffset As tVertex
		Dim rotation As tRotation
		Dim upVector As CVector
		Dim dirVector As CVector
		Dim scaleVector As CVector
		Dim filename As String
		Dim directory As String
	End Structure
	Public Structure tCoverageGridStatistics
		Dim PercentCoverage As Single
		Dim MaxGapLength As Single
		Dim MeanCoverageGap As Single
		Dim TimeAverageGap As Single
		Dim MeanResponseTime As Single
	End Structure
	Public Structure tCoverageGlobalStatistics
		''' <summary>
		''' Each of the five statistics in tCoverageGridStatistics appears here three times, as a
		''' minimum, a maximum and a mean.
		''' </summary>
		Dim minPercentCoverage As Single
		Dim minMaxGapLength As Single
		Dim minMeanCoverageGap As Single
		Dim minTimeAverageGap As Single
		Dim minMeanResponseTime As Single
		Dim maxPercentCoverage As Single
		Dim maxMaxGapLength As Single
		Dim maxMeanCoverageGap As Single
		Dim maxTimeAverageGap As Single
		Dim maxMeanResponseTime As Single
		Dim meanPercentCoverage As Single
		Dim meanMaxGapLength As Single
		Dim meanMeanCoverageGap As Single
		Dim meanTimeAverageGap As Single
		Dim meanMeanResponseTime As Single
	End Structure
	Public Structure tAccessoryData
		Dim name As String
		Dim selectable As Boolean
	End Structure
	Public Structure tMountpoint
		Dim name As String
		Dim Pos As CVector
		Dim dir As CVector
		Dim up As CVector
		Dim maxRotHor As Double
		Dim maxRotVert As Double
		Dim maxVisHor As Double
		Dim maxVisVert As Double
	End Structure
	Public Structure tStar
		Dim sdec As Single
		Dim cdec_Renamed As Single
		Dim sasc As Single
		Dim casc As Single
		Dim ad As Single ' asc in degrees
		Dim dec As Single
		Dim mg As Single ' magnitude of star
	End Structure
	'Enthält die Orbit-Beschreibung (Kepler)
	Public Structure tOrbit
		Dim SemiMajor_Axis As Double
		Dim Eccentricity As Double
		Dim Inclination As Double
		Dim Argument_Perigee As Double
		Dim RAAN As Double
		Dim Mean_Anomaly As Double
		Dim epoch As Double
		Dim CoordSyst As String ' holds the coordinate system J2000 or Earthfixed (EF)
		Dim dec1 As Double
		Dim dec2 As Double
		Dim bstar As Double
	End Structure
	'Defines the azimuth elevation data
	Public Structure tAzEl
		Dim range As Double
		Dim azimuth As Double
		Dim elevation As Double
	End Structure
End Module
