Option Strict Off
Option Explicit On

Imports System
Imports System.Windows.Forms

Imports Tao.OpenGl
Imports Tao.Platform.Windows
Imports Tao.Platform
''' <summary>
''' The "From satellite" view: the selected satellite at the centre of a sphere whose axes follow
''' the display settings' principal and secondary axis and orientation. Directions are drawn in
''' that sphere frame, so with "-z" to "nadir" the Earth lies below the satellite.
''' </summary>
Friend Class CAttitudeSphere

	Private hGLRC As Integer

	Private sngViewFormerX As Single
	Private sngViewFormerY As Single
	Private sngZoomFormerY As Single
	Private distance_Eye As Double
	Private EyeX As Double
	Private EyeY As Double
	Private EyeZ As Double
	Private psi, phi As Double

	Private normalfont, selectedfont As Integer

	'constant for call-list
	Private Const GLSphereList As Short = 1

	Dim m_intptrHandler As IntPtr   'handle of display context

	Private radius As Double
	Private CircleSegments As Short

	' The same lists frmSatellite and frmAttitudeAnalysis offer. 3 and 4 need an id.
	Private axis(5), orientation(9) As String
	Private m_prinAxis, m_optAxis, m_prinOrient, m_optOrient, m_prinId, m_optId As String

	Public selectedsat As CSatellite
	Private renderer As CSatelliteRenderer

	' Follows the satellite list once the vector lists have been filled.
	Private WithEvents satEvents As CSatelliteEvents

	''' <summary>
	''' Traces hold unit vectors in sphere coordinates, newest first: 0 Sun, 1 Moon, 2 to 4 the
	''' satellite's X, Y and Z axes. Points are added once per simulation time by Paint.
	''' </summary>
	Friend traces(4) As CTrace
	' Traces to the satellites and stations passed to setdrawtrace, keyed "sat id" or "sta id".
	Friend targetTraces As New Dictionary(Of String, CTrace)
	Private lastTraceTime As Double

	''' <summary>
	''' The rendering context must be current before the sphere list and the fonts are built.
	''' </summary>
	Public Sub Class_Initialize_Renamed()

		Call gl_InitializeWindow(frmMain.picMap, hGLRC)

		distance_Eye = 80
		psi = 3.14159265358979 / 4
		phi = 0.4

		EyeX = distance_Eye * Math.Cos(psi) * Math.Cos(phi)
		EyeY = distance_Eye * Math.Sin(psi) * Math.Cos(phi)
		EyeZ = distance_Eye * Math.Sin(phi)

		radius = 16
		CircleSegments = 60

		Call createGLSphereList()

		Call gl_BuildFont2D(frmMain.picMap, normalfont, selectedfont)

		lastTraceTime = -1

	End Sub

	Public Sub New()
		MyBase.New()
		m_intptrHandler = User.GetDC(frmMain.picMap.Handle)
		Call Class_Initialize_Renamed()
	End Sub

	Public Sub init_variables()
		axis(0) = "x"
		axis(1) = "y"
		axis(2) = "z"
		axis(3) = "-x"
		axis(4) = "-y"
		axis(5) = "-z"

		orientation(0) = "nadir"
		orientation(1) = "sun-pointing"
		orientation(2) = "moon-pointing"
		orientation(3) = "station"
		orientation(4) = "satellite"
		orientation(5) = "velocity"
		orientation(6) = "inertial x"
		orientation(7) = "inertial y"
		orientation(8) = "inertial z"
		orientation(9) = "ground speed"
	End Sub

	Public Function getAxis(ByVal i As Short) As String
		Return axis(i)
	End Function

	Public Function getAxisUbound() As Short
		Return UBound(axis)
	End Function

	Public Function getOrientation(ByVal i As Short) As String
		Return orientation(i)
	End Function

	Public Function getOrientationUbound() As Short
		Return UBound(orientation)
	End Function

	' A change of the sphere's frame makes the recorded traces meaningless, so they start over.
	Public Property prinAxis() As String
		Get
			Return m_prinAxis
		End Get
		Set(ByVal value As String)
			If value <> m_prinAxis Then resetTraces()
			m_prinAxis = value
		End Set
	End Property

	Public Property optAxis() As String
		Get
			Return m_optAxis
		End Get
		Set(ByVal value As String)
			If value <> m_optAxis Then resetTraces()
			m_optAxis = value
		End Set
	End Property

	Public Property prinOrient() As String
		Get
			Return m_prinOrient
		End Get
		Set(ByVal value As String)
			If value <> m_prinOrient Then resetTraces()
			m_prinOrient = value
		End Set
	End Property

	Public Property optOrient() As String
		Get
			Return m_optOrient
		End Get
		Set(ByVal value As String)
			If value <> m_optOrient Then resetTraces()
			m_optOrient = value
		End Set
	End Property

	Public Property prinId() As String
		Get
			Return m_prinId
		End Get
		Set(ByVal value As String)
			If value <> m_prinId Then resetTraces()
			m_prinId = value
		End Set
	End Property

	Public Property optId() As String
		Get
			Return m_optId
		End Get
		Set(ByVal value As String)
			If value <> m_optId Then resetTraces()
			m_optId = value
		End Set
	End Property

	''' <summary>
	''' Takes the satellite selected in frmMain as the centre of the sphere.
	''' </summary>
	Public Sub lstSatellites_Click()
		selectedsat = getsat(intSelectedSat)
		resetTraces()
	End Sub

	Public Sub resetTraces()
		Dim i As Short
		For i = 0 To UBound(traces)
			traces(i) = Nothing
		Next i
		For Each key As String In New List(Of String)(targetTraces.Keys)
			targetTraces(key) = Nothing
		Next
		lastTraceTime = -1
	End Sub

	''' <summary>
	''' kind is "sat" or "sta" and id a satid or staid. The trace is drawn while that satellite or
	''' station is picked in the display settings' vector lists.
	''' </summary>
	Public Sub setdrawtrace(ByRef kind As String, ByRef id As Short)
		If Not targetTraces.ContainsKey(kind & " " & id) Then
			targetTraces.Add(kind & " " & id, Nothing)
		End If
	End Sub

	' Each trace checkbox starts its trace afresh when it is switched.
	Public Sub mnuTracesSun_Click()
		traces(0) = Nothing
	End Sub

	Public Sub mnuTracesMoon_Click()
		traces(1) = Nothing
	End Sub

	Public Sub mnuTracesSatX_Click()
		traces(2) = Nothing
	End Sub

	Public Sub mnuTracesSatY_Click()
		traces(3) = Nothing
	End Sub

	Public Sub mnuTracesSatZ_Click()
		traces(4) = Nothing
	End Sub

	''' <summary>
	''' Row s of lstSatVectors is SATELLITES(s) and row s of lstStaVectors is STATIONS(s). Picked
	''' names stay picked.
	''' </summary>
	Public Sub FillVectorList()
		Dim names As New List(Of String)
		Dim i As Short

		satEvents = basSatellite.SatEvent

		If SATELLITES(0) IsNot Nothing Then
			For i = 0 To UBound(SATELLITES)
				names.Add(SATELLITES(i).SatName)
			Next i
		End If
		Call fillList(frmDisplaySettings.lstSatVectors, names)

		names = New List(Of String)
		If STATIONS(0) IsNot Nothing Then
			For i = 0 To UBound(STATIONS)
				names.Add(STATIONS(i).StaName)
			Next i
		End If
		Call fillList(frmDisplaySettings.lstStaVectors, names)
	End Sub

	Private Sub fillList(ByRef lst As ListBox, ByRef names As List(Of String))
		Dim picked As New List(Of String)
		Dim i As Short

		For Each item As Object In lst.SelectedItems
			picked.Add(CStr(item))
		Next
		lst.Items.Clear()
		For i = 0 To names.Count - 1
			lst.Items.Add(names(i))
			If picked.Contains(names(i)) Then lst.SetSelected(i, True)
		Next i
	End Sub

	Private Sub satEvents_OnSatellitesChanged() Handles satEvents.OnSatellitesChanged
		FillVectorList()
	End Sub

	''' <summary>
	''' Builds the renderer of the selected satellite in this view's context, fitted to the sphere
	''' when chkFitSat is checked and a quarter of it otherwise.
	''' </summary>
	Public Sub GLBuildSatelliteModels()
		renderer = Nothing
		If selectedsat Is Nothing Then Exit Sub

		Wgl.wglMakeCurrent(m_intptrHandler, hGLRC)
		renderer = New CSatelliteRenderer
		renderer.InitSatellite(selectedsat, Nothing, False, False, True, False, False)
		renderer.InitFonts(frmMain.picMap)
		If frmDisplaySettings.chkFitSat.CheckState = CheckState.Checked Then
			renderer.setBoundingSphere(radius)
		Else
			renderer.setBoundingSphere(radius / 4)
		End If
	End Sub

#Region "combo box changes"
	' Shared with frmAttitudeAnalysis, whose combos offer the same lists.
	Public Sub aktID(ByRef cmbDepend As System.Windows.Forms.ComboBox, ByRef orient As String)
		Dim i As Short

		cmbDepend.Items.Clear()
		'for station'
		If orient = orientation(3) And STATIONS(0) IsNot Nothing Then
			For i = 0 To UBound(STATIONS)
				cmbDepend.Items.Add(STATIONS(i).StaName)
			Next i
		End If

		'for satellite' (all but the selected one)
		If orient = orientation(4) And SATELLITES(0) IsNot Nothing Then
			For i = 0 To UBound(SATELLITES)
				If SATELLITES(i).satid <> intSelectedSat Then cmbDepend.Items.Add(SATELLITES(i).SatName)
			Next i
		End If
	End Sub

	Public Sub aktVisibleId(ByRef cmbOrient As System.Windows.Forms.ComboBox, ByRef cmbID As System.Windows.Forms.ComboBox)
		If (cmbOrient.Text = orientation(3)) Or (cmbOrient.Text = orientation(4)) Then
			cmbID.Visible = True
		Else
			cmbID.Visible = False
		End If

		cmbID.Text = ""
	End Sub

	''' <summary>
	''' Leaves in cmbChange only the axes not parallel to the one chosen in cmbDepend. The change
	''' handlers are held off through bIndexChange; the caller sets it back.
	''' </summary>
	Public Sub ComboBoxAxisChanges(ByRef cmbDepend As System.Windows.Forms.ComboBox, ByRef cmbChange As System.Windows.Forms.ComboBox)
		Dim i As Short
		Dim v As Integer
		Dim bufText As String

		bIndexChange = False

		bufText = cmbChange.Text
		cmbChange.Items.Clear()

		For i = 0 To UBound(axis)
			If cmbDepend.Text = axis(i) Then
				v = i Mod 3
			End If
		Next i

		For i = 0 To UBound(axis)
			If (v <> i) And ((v + 3) <> i) Then
				cmbChange.Items.Add(axis(i))
			End If
		Next i

		cmbChange.Text = bufText
	End Sub

	''' <summary>
	''' Leaves in cmbChange every orientation but the one chosen in cmbDepend. "station" needs a
	''' station and "satellite" a satellite besides the selected one.
	''' </summary>
	Public Sub ComboBoxOrientChanges(ByRef cmbDepend As System.Windows.Forms.ComboBox, ByRef cmbChange As System.Windows.Forms.ComboBox, Optional ByVal orientations() As String = Nothing)
		Dim i As Short
		Dim bufText As String

		bIndexChange = False
		If orientations Is Nothing Then orientations = orientation

		bufText = cmbChange.Text
		cmbChange.Items.Clear()
		For i = 0 To UBound(orientations)
			If cmbDepend.Text = orientations(i) Then
			ElseIf i = 3 And STATIONS(0) Is Nothing Then
			ElseIf i = 4 And (SATELLITES(0) Is Nothing OrElse UBound(SATELLITES) < 1) Then
			Else
				cmbChange.Items.Add(orientations(i))
			End If
		Next i

		cmbChange.Text = bufText
	End Sub
#End Region

	''' <summary>
	''' The sphere's unit axes in simulation coordinates at time, built as CSatellite builds its
	''' body axes: the principal direction sets the principal axis, the secondary direction made
	''' perpendicular to it sets the secondary axis, and the third completes a right-handed frame.
	''' </summary>
	Friend Function calculateAxis(ByVal time As Double) As tCoords
		Dim vP, vS, vA As CVector
		Dim c As tCoords

		vP = selectedsat.getVectTo(time, m_prinOrient, targetId(m_prinOrient, m_prinId))
		If vP.IsNull Then vP.X = 1
		vS = selectedsat.getVectTo(time, m_optOrient, targetId(m_optOrient, m_optId))
		If vS.IsNull Then vS.X = 1

		vA = vP.CrossProduct(vS)
		vS = vA.CrossProduct(vP)

		' The axis named by neither setting is the third one.
		c.X = vA
		c.Y = vA
		c.Z = vA
		Call setAxis(c, m_prinAxis, vP)
		Call setAxis(c, m_optAxis, vS)

		If c.Z.DotProduct(c.X.CrossProduct(c.Y)) < 0 Then
			If c.X Is vA Then c.X = vA.Inverse
			If c.Y Is vA Then c.Y = vA.Inverse
			If c.Z Is vA Then c.Z = vA.Inverse
		End If

		c.X = c.X.vNormalized
		c.Y = c.Y.vNormalized
		c.Z = c.Z.vNormalized
		Return c
	End Function

	Private Sub setAxis(ByRef c As tCoords, ByRef name As String, ByRef v As CVector)
		Select Case name
			Case "x" : c.X = v
			Case "y" : c.Y = v
			Case "z" : c.Z = v
			Case "-x" : c.X = v.Inverse
			Case "-y" : c.Y = v.Inverse
			Case "-z" : c.Z = v.Inverse
		End Select
	End Sub

	' satid or staid of the satellite or station named for a "satellite" or "station" orientation.
	Private Function targetId(ByRef orient As String, ByRef name As String) As Short
		Dim j As Short
		If orient = orientation(3) Then
			For j = 0 To UBound(STATIONS)
				If STATIONS(j).StaName = name Then Return STATIONS(j).staid
			Next j
		ElseIf orient = orientation(4) Then
			For j = 0 To UBound(SATELLITES)
				If SATELLITES(j).SatName = name Then Return SATELLITES(j).satid
			Next j
		End If
		Return 0
	End Function

	' Unit direction in sphere coordinates of the simulation vector v.
	Private Function toSphere(ByRef c As tCoords, ByRef v As CVector) As CVector
		Dim d As CVector = v.vNormalized
		toSphere = New CVector
		toSphere.SetCoords(d.DotProduct(c.X), d.DotProduct(c.Y), d.DotProduct(c.Z))
	End Function

	''' <summary>
	''' Paint follows the satellite selected in frmMain; a different one restarts the traces and
	''' rebuilds the model. With no satellite selected, only the cleared frame is swapped in.
	''' </summary>
	Public Sub Paint()

		Wgl.wglMakeCurrent(m_intptrHandler, hGLRC)
		Gl.glViewport(0, 0, frmMain.picMap.ClientRectangle.Width, frmMain.picMap.ClientRectangle.Height)
		Gl.glClearColor(0.0#, 0.0#, 0.0#, 0)
		Gl.glClear(Gl.GL_COLOR_BUFFER_BIT Or Gl.GL_DEPTH_BUFFER_BIT)

		If intSelectedSat > -1 Then
			If selectedsat IsNot getsat(intSelectedSat) Then
				lstSatellites_Click()
				GLBuildSatelliteModels()
			End If
			gl_Paint()
		End If

		Gdi.SwapBuffers(m_intptrHandler)

	End Sub

	Private Sub gl_Paint()
		Dim c As tCoords
		Dim vSun, vMoon, vPos As CVector
		Dim s As Short
		Dim key As String

		c = calculateAxis(dblSimulationTime)
		vPos = selectedsat.getPos(dblSimulationTime)
		vSun = New CVector
		vMoon = New CVector
		Update_Sun(dblSimulationTime, vSun)
		Update_Moon(dblSimulationTime, vMoon)

		Call recordTraces(c, vSun, vMoon)

		Gl.glMatrixMode(Gl.GL_PROJECTION)
		Gl.glLoadIdentity()
		Glu.gluPerspective(30.0#, frmMain.picMap.Width / frmMain.picMap.Height, 0.5, 1000)
		' As in CGroundStationView the camera sits in the projection matrix, around the centre.
		Glu.gluLookAt(EyeX, EyeY, EyeZ, 0, 0, 0, 0, 0, 1)
		Gl.glMatrixMode(Gl.GL_MODELVIEW)
		Gl.glLoadIdentity()

		Gl.glDisable(Gl.GL_TEXTURE_2D)
		Gl.glDisable(Gl.GL_LIGHTING)

		With frmDisplaySettings
			If .chkShowSphere.CheckState = CheckState.Checked Then
				Call gl_DrawSphere()
			End If

			If .chkSpecialVct_0.CheckState = CheckState.Checked Then
				Call gl_DrawArrow(toSphere(c, selectedsat.getVectToPos(dblSimulationTime, New CVector)), "Earth Center", RGB(0, 128, 255))
			End If
			If .chkSpecialVct_1.CheckState = CheckState.Checked Then
				Call gl_DrawArrow(toSphere(c, selectedsat.getVectToPos(dblSimulationTime, vSun)), "Sun", RGB(255, 255, 0))
			End If
			If .chkSpecialVct_2.CheckState = CheckState.Checked Then
				Call gl_DrawArrow(toSphere(c, selectedsat.getVectToPos(dblSimulationTime, vMoon)), "Moon", RGB(192, 192, 192))
			End If

			'vectors and traces to the picked satellites and stations
			For s = 0 To .lstSatVectors.Items.Count - 1
				If .lstSatVectors.GetSelected(s) And SATELLITES(s).satid <> selectedsat.satid Then
					Call gl_DrawArrow(toSphere(c, selectedsat.getVectToPos(dblSimulationTime, SATELLITES(s).getPos(dblSimulationTime))), SATELLITES(s).SatName, RGB(255, 128, 255))
					key = "sat " & SATELLITES(s).satid
					If targetTraces.ContainsKey(key) Then Call gl_DrawTrace(targetTraces(key), RGB(255, 128, 255))
				End If
			Next s
			For s = 0 To .lstStaVectors.Items.Count - 1
				If .lstStaVectors.GetSelected(s) Then
					Call gl_DrawArrow(toSphere(c, selectedsat.getVectToPos(dblSimulationTime, STATIONS(s).getPos(dblSimulationTime))), STATIONS(s).StaName, RGB(128, 255, 128))
					key = "sta " & STATIONS(s).staid
					If targetTraces.ContainsKey(key) Then Call gl_DrawTrace(targetTraces(key), RGB(128, 255, 128))
				End If
			Next s

			If .chkTrSun.CheckState = CheckState.Checked Then Call gl_DrawTrace(traces(0), RGB(255, 255, 0))
			If .chkTrMoon.CheckState = CheckState.Checked Then Call gl_DrawTrace(traces(1), RGB(192, 192, 192))
			If .chkTrSatX.CheckState = CheckState.Checked Then Call gl_DrawTrace(traces(2), RGB(255, 0, 0))
			If .chkTrSatY.CheckState = CheckState.Checked Then Call gl_DrawTrace(traces(3), RGB(0, 255, 0))
			If .chkTrSatZ.CheckState = CheckState.Checked Then Call gl_DrawTrace(traces(4), RGB(0, 0, 255))
			If .chkTrHorizon.CheckState = CheckState.Checked Then Call gl_DrawHorizon(toSphere(c, vPos.Inverse), vPos.Length)

			If .chkShowSat.CheckState = CheckState.Checked Then
				Call gl_DrawOtherSatellites(c)
			End If

			'the satellite, lit from the Sun unless the Earth hides it
			If renderer IsNot Nothing Then
				If Not Eclipse(vPos, vSun) Or .chkIllumSat.CheckState = CheckState.Checked Then
					Call gl_SunLight(toSphere(c, selectedsat.getVectToPos(dblSimulationTime, vSun)))
				Else
					Gl.glDisable(Gl.GL_LIGHT0)
				End If
				Call gl_DrawSatellite(c)
			End If
		End With

		Gl.glDisable(Gl.GL_LIGHTING)
		Gl.glDisable(Gl.GL_TEXTURE_2D)

	End Sub

	''' <summary>
	''' Adds one point per simulation time to each trace whose checkbox is checked, and to the
	''' traces of the picked satellites and stations.
	''' </summary>
	Private Sub recordTraces(ByRef c As tCoords, ByRef vSun As CVector, ByRef vMoon As CVector)
		Dim s As Short
		Dim key As String

		If dblSimulationTime = lastTraceTime Then Exit Sub
		lastTraceTime = dblSimulationTime

		With frmDisplaySettings
			If .chkTrSun.CheckState = CheckState.Checked Then traces(0) = newTracePoint(traces(0), toSphere(c, selectedsat.getVectToPos(dblSimulationTime, vSun)))
			If .chkTrMoon.CheckState = CheckState.Checked Then traces(1) = newTracePoint(traces(1), toSphere(c, selectedsat.getVectToPos(dblSimulationTime, vMoon)))
			If .chkTrSatX.CheckState = CheckState.Checked Then traces(2) = newTracePoint(traces(2), toSphere(c, selectedsat.getX(dblSimulationTime)))
			If .chkTrSatY.CheckState = CheckState.Checked Then traces(3) = newTracePoint(traces(3), toSphere(c, selectedsat.getY(dblSimulationTime)))
			If .chkTrSatZ.CheckState = CheckState.Checked Then traces(4) = newTracePoint(traces(4), toSphere(c, selectedsat.getZ(dblSimulationTime)))

			For s = 0 To .lstSatVectors.Items.Count - 1
				key = "sat " & SATELLITES(s).satid
				If .lstSatVectors.GetSelected(s) And targetTraces.ContainsKey(key) Then
					targetTraces(key) = newTracePoint(targetTraces(key), toSphere(c, selectedsat.getVectToPos(dblSimulationTime, SATELLITES(s).getPos(dblSimulationTime))))
				End If
			Next s
			For s = 0 To .lstStaVectors.Items.Count - 1
				key = "sta " & STATIONS(s).staid
				If .lstStaVectors.GetSelected(s) And targetTraces.ContainsKey(key) Then
					targetTraces(key) = newTracePoint(targetTraces(key), toSphere(c, selectedsat.getVectToPos(dblSimulationTime, STATIONS(s).getPos(dblSimulationTime))))
				End If
			Next s
		End With
	End Sub

	Private Function newTracePoint(ByRef head As CTrace, ByRef v As CVector) As CTrace
		newTracePoint = New CTrace
		newTracePoint.Pos = v
		newTracePoint.Curtime = dblSimulationTime
		newTracePoint.Succ = head
	End Function

	''' <summary>
	''' Meridians every 30° through the sphere's z poles and parallels every 30°, in the sphere
	''' frame. radius and CircleSegments must be set before this call.
	''' </summary>
	Private Sub createGLSphereList()
		Dim a, b As Short
		Dim lat, lon As Double

		Gl.glNewList(GLSphereList, Gl.GL_COMPILE)
		Call gl_Color3f(RGB(90, 90, 90))
		For a = 0 To 5
			lon = a * 3.14159265358979 / 6
			Gl.glBegin(Gl.GL_LINE_LOOP)
			For b = 0 To CircleSegments - 1
				lat = 6.28318530717958 * b / CircleSegments
				Gl.glVertex3d(radius * Math.Cos(lat) * Math.Cos(lon), radius * Math.Cos(lat) * Math.Sin(lon), radius * Math.Sin(lat))
			Next b
			Gl.glEnd()
		Next a
		For a = -2 To 2
			lat = a * 3.14159265358979 / 6
			Gl.glBegin(Gl.GL_LINE_LOOP)
			For b = 0 To CircleSegments - 1
				lon = 6.28318530717958 * b / CircleSegments
				Gl.glVertex3d(radius * Math.Cos(lat) * Math.Cos(lon), radius * Math.Cos(lat) * Math.Sin(lon), radius * Math.Sin(lat))
			Next b
			Gl.glEnd()
		Next a
		Gl.glEndList()
	End Sub

	' The wire sphere and its x, y and z axes.
	Private Sub gl_DrawSphere()
		Gl.glCallList(GLSphereList)

		Gl.glBegin(Gl.GL_LINES)
		Call gl_Color3f(RGB(255, 0, 0))
		Gl.glVertex3d(-radius, 0, 0)
		Gl.glVertex3d(radius, 0, 0)
		Call gl_Color3f(RGB(0, 255, 0))
		Gl.glVertex3d(0, -radius, 0)
		Gl.glVertex3d(0, radius, 0)
		Call gl_Color3f(RGB(0, 0, 255))
		Gl.glVertex3d(0, 0, -radius)
		Gl.glVertex3d(0, 0, radius)
		Gl.glEnd()

		Call gl_DrawTextColored("x", radius * 1.05, 0, 0, RGB(255, 0, 0), selectedfont)
		Call gl_DrawTextColored("y", 0, radius * 1.05, 0, RGB(0, 255, 0), selectedfont)
		Call gl_DrawTextColored("z", 0, 0, radius * 1.05, RGB(0, 0, 255), selectedfont)
		Gl.glDisable(Gl.GL_TEXTURE_2D)
	End Sub

	' A line from the centre to the sphere along the unit vector v, named at its tip.
	Private Sub gl_DrawArrow(ByRef v As CVector, ByRef name As String, ByRef color As Integer)
		Gl.glLineWidth(2)
		Call gl_Color3f(color)
		Gl.glBegin(Gl.GL_LINES)
		Gl.glVertex3d(0, 0, 0)
		Gl.glVertex3d(v.X * radius, v.Y * radius, v.Z * radius)
		Gl.glEnd()
		Gl.glLineWidth(1)
		Call gl_DrawTextColored(name, v.X * radius * 1.05, v.Y * radius * 1.05, v.Z * radius * 1.05, color, normalfont)
		Gl.glDisable(Gl.GL_TEXTURE_2D)
	End Sub

	Private Sub gl_DrawTrace(ByVal head As CTrace, ByRef color As Integer)
		Call gl_Color3f(color)
		Gl.glBegin(Gl.GL_LINE_STRIP)
		Do While head IsNot Nothing
			Gl.glVertex3d(head.Pos.X * radius, head.Pos.Y * radius, head.Pos.Z * radius)
			head = head.Succ
		Loop
		Gl.glEnd()
	End Sub

	''' <summary>
	''' The Earth's limb seen from distance r: a circle on the sphere at asin(6378.137 / r) around
	''' nadir, the unit vector n.
	''' </summary>
	Private Sub gl_DrawHorizon(ByRef n As CVector, ByVal r As Double)
		Dim u, w, t As CVector
		Dim a, b As Double
		Dim i As Short

		a = Math.Asin(6378.137 / r)
		t = New CVector
		If Math.Abs(n.Z) < 0.9 Then t.SetCoords(0, 0, 1) Else t.SetCoords(1, 0, 0)
		u = n.CrossProduct(t).vNormalized
		w = n.CrossProduct(u)

		Call gl_Color3f(RGB(0, 128, 255))
		Gl.glBegin(Gl.GL_LINE_LOOP)
		For i = 0 To CircleSegments - 1
			b = 6.28318530717958 * i / CircleSegments
			Gl.glVertex3d(radius * (Math.Cos(a) * n.X + Math.Sin(a) * (Math.Cos(b) * u.X + Math.Sin(b) * w.X)), _
			              radius * (Math.Cos(a) * n.Y + Math.Sin(a) * (Math.Cos(b) * u.Y + Math.Sin(b) * w.Y)), _
			              radius * (Math.Cos(a) * n.Z + Math.Sin(a) * (Math.Cos(b) * u.Z + Math.Sin(b) * w.Z)))
		Next i
		Gl.glEnd()
	End Sub

	' A dot and the name on the sphere in the direction of every other satellite.
	Private Sub gl_DrawOtherSatellites(ByRef c As tCoords)
		Dim v As CVector
		Dim s As Short

		Gl.glPointSize(5)
		For s = 0 To UBound(SATELLITES)
			If SATELLITES(s).satid <> selectedsat.satid Then
				v = toSphere(c, selectedsat.getVectToPos(dblSimulationTime, SATELLITES(s).getPos(dblSimulationTime)))
				Call gl_Color3f(SATELLITES(s).satColor)
				Gl.glBegin(Gl.GL_POINTS)
				Gl.glVertex3d(v.X * radius, v.Y * radius, v.Z * radius)
				Gl.glEnd()
				Call gl_DrawTextColored(SATELLITES(s).SatName, v.X * radius * 1.03, v.Y * radius * 1.03, v.Z * radius * 1.03, SATELLITES(s).satColor, normalfont)
				Gl.glDisable(Gl.GL_TEXTURE_2D)
			End If
		Next s
		Gl.glPointSize(1)
	End Sub

	' Directional light from the unit vector v, in sphere coordinates.
	Private Sub gl_SunLight(ByRef v As CVector)
		Dim sunDir(0 To 3), ambient(0 To 3) As Single

		sunDir(0) = v.X
		sunDir(1) = v.Y
		sunDir(2) = v.Z
		sunDir(3) = 0.0#
		ambient(0) = 0.2
		ambient(1) = 0.2
		ambient(2) = 0.2
		ambient(3) = 1.0#
		Gl.glLightfv(Gl.GL_LIGHT0, Gl.GL_POSITION, sunDir(0))
		Gl.glLightfv(Gl.GL_LIGHT0, Gl.GL_AMBIENT, ambient(0))
		Gl.glEnable(Gl.GL_LIGHT0)
	End Sub

	''' <summary>
	''' The model turned onto the satellite's body axes, seen in the sphere frame: the matrix
	''' columns are its X, Y and Z axes in sphere coordinates.
	''' </summary>
	Private Sub gl_DrawSatellite(ByRef c As tCoords)
		Dim m(15) As Double
		Dim bx, by, bz As CVector

		bx = toSphere(c, selectedsat.getX(dblSimulationTime))
		by = toSphere(c, selectedsat.getY(dblSimulationTime))
		bz = toSphere(c, selectedsat.getZ(dblSimulationTime))
		m(0) = bx.X : m(1) = bx.Y : m(2) = bx.Z
		m(4) = by.X : m(5) = by.Y : m(6) = by.Z
		m(8) = bz.X : m(9) = bz.Y : m(10) = bz.Z
		m(15) = 1.0#

		Gl.glEnable(Gl.GL_LIGHTING)
		Gl.glPushMatrix()
		Gl.glMultMatrixd(m)
		renderer.DrawSatellite()
		Gl.glPopMatrix()
	End Sub

	Public Sub MouseDown(ByRef Button As Short, ByRef Shift As Short, ByRef X As Single, ByRef Y As Single)
		' Button 1 starts a rotate drag; button 2 records the starting Y for zoom.
		If Button = 1 Then
			sngViewFormerX = X
			sngViewFormerY = Y
		ElseIf Button = 2 Then
			sngZoomFormerY = Y
		End If
	End Sub

	''' <summary>
	''' The eye turns round the satellite and stays within 0.1 rad of the poles; frmMain does not
	''' redraw this view on moves, so a drag repaints it here.
	''' </summary>
	Public Sub MouseMove(ByRef Button As Short, ByRef Shift As Short, ByRef X As Single, ByRef Y As Single)
		If Button = 1 Then
			psi = psi + (sngViewFormerX - X) / 50
			phi = phi - (sngViewFormerY - Y) / 50
			If phi > (3.14159265358979 / 2 - 0.1) Then phi = 3.14159265358979 / 2 - 0.1
			If phi < -(3.14159265358979 / 2 - 0.1) Then phi = -(3.14159265358979 / 2 - 0.1)

			If psi > 6.28318530717958 Then psi = psi - 6.28318530717958
			If psi < 0.0# Then psi = psi + 6.28318530717958

			sngViewFormerX = X
			sngViewFormerY = Y
		ElseIf Button = 2 Then
			distance_Eye = distance_Eye + (sngZoomFormerY - Y) / 10
			If distance_Eye < 20 Then distance_Eye = 20
			If distance_Eye > 200 Then distance_Eye = 200

			sngZoomFormerY = Y
		End If
		EyeX = distance_Eye * Math.Cos(psi) * Math.Cos(phi)
		EyeY = distance_Eye * Math.Sin(psi) * Math.Cos(phi)
		EyeZ = distance_Eye * Math.Sin(phi)
		If Button = 1 Or Button = 2 Then Paint()
	End Sub

	Public Sub MouseUp(ByRef Button As Short, ByRef Shift As Short, ByRef X As Single, ByRef Y As Single)
		' The drag ends with the view MouseMove last painted; nothing is kept between drags.
	End Sub

End Class
