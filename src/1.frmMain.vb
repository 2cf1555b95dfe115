' Draws one OpenGL frame of the Earth, satellites, orbits, Sun, Moon, ground stations and the
' selected inter-satellite link, and builds the text shown in the satellite and station status
' boxes. gl_draw_3D reads shared state that must already be filled: dblSimulationTime, SATELLITES,
' STATIONS, dblOrbitTable, the texture ids and display lists, and the camera position. Positions
' in km are divided by 6378.137 so the scene unit is one Earth radius. The source axes are
' reordered to (Y, Z, X), so the source Z axis becomes OpenGL y, which gluLookAt uses as up. The
' status builders end by calling SetTextNoScroll, so a refresh keeps the box's scroll position.
Option Strict Off
Option Explicit On

Imports System.Math
Imports Tao.OpenGl
Imports Tao.Platform.Windows
Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form
    
    'OpenGL

#Region "    DISPLAY ROUTINES"
    '     OpenGL screen drawing procedure
    Private Sub gl_draw_3D()

        Dim Eye_Sun(3) As Single, Diffuse(3) As Single
        Dim Ambient(3) As Single
        Dim falocolor(3) As Single

        Dim NbFace As Short

        Dim satId As Short
        Dim i As Short

        Dim Link As CLink

        Dim sun_vect As New CVector
        Dim moon_vect As New CVector

        Dim myquad As Glu.GLUquadric    ' quadric needed to create sphere

        ' Multiplying by 57.29577951308238, which is 180/π, turns the sidereal angle from radians
        ' into the degrees glRotated expects.
        Dim Theta As Double = Temps_sideral_50(dblSimulationTime) * 57.29577951308238 'GMST (true of date)

        Update_Sun(dblSimulationTime, sun_vect)

        'projection initialization Info
        Gl.glMatrixMode(Gl.GL_PROJECTION)
        Gl.glLoadIdentity()
        ' The far plane is 32000 Earth radii. At about 1.5e8 km, the Sun lands near 23,500 units
        ' and stays inside it; a near plane of 0.5 keeps the Moon and the satellites visible.
        Glu.gluPerspective(30.0#, CDbl(Me.picMap.Width) / CDbl(Me.picMap.Height), 0.50#, 32000)

        'reset the buffers
        Gl.glClear(Gl.GL_COLOR_BUFFER_BIT Or Gl.GL_DEPTH_BUFFER_BIT)

        'set the view
        Gl.glMatrixMode(Gl.GL_MODELVIEW)

        'Initialize quadric to create spheres
        myquad = Glu.gluNewQuadric()
        ' Texture coordinates are generated for every gluSphere drawn with this quadric, so the
        ' Moon sphere can take its bound texture.
        Glu.gluQuadricTexture(myquad, Gl.GL_TRUE)

        ' Reset matrix
        Gl.glLoadIdentity()

        'definition position of the camera
        ' eyex, eyey, eyez = emplacement du spectateur
        ' centrex, centrey, centrez = barycentre de la scene
        ' upx, upy, upz = le vecteur spectateur-vertical
        Glu.gluLookAt(OeilX, OeilY, OeilZ, _
                                      0, 0, 0, _
                                      0, 1, 0)

        'this procedure generates the SUN light.
        If (SunTrace) Then

            'initializes a light source (the sun)
            'position of the light source
            Eye_Sun(0) = sun_vect.Y / 6378.137
            Eye_Sun(1) = sun_vect.Z / 6378.137
            Eye_Sun(2) = sun_vect.X / 6378.137
            ' A w component of 1 makes LIGHT0 a positional light placed at the Sun's scene
            ' position; a w of 0 would make it a directional light.
            Eye_Sun(3) = 1.0F

            ' OpenGL divides light intensity by the constant attenuation, so 0.1 gives a factor of
            ' 1/0.1 = 10 before colours clamp at 1.
            Gl.glLightf(Gl.GL_LIGHT0, Gl.GL_CONSTANT_ATTENUATION, 0.1) 'intensity of the light source
            Gl.glEnable(Gl.GL_LIGHT0)                         'the light source turns on
            Gl.glEnable(Gl.GL_LIGHTING)                       'shading

            'the ambient, diffuse and specular components of the light source
            Diffuse(0) = 1.0F
            Diffuse(1) = 1.0F
            Diffuse(2) = 1.0F
            Diffuse(3) = 0.0F

            ' Passing the first element hands the call the whole four-float array, which the light
            ' and material calls read as RGBA.
            Gl.glMaterialfv(Gl.GL_FRONT, Gl.GL_AMBIENT, Diffuse(0))

            falocolor(0) = 1.0F
            falocolor(1) = 1.0F
            falocolor(2) = 1.0F
            falocolor(3) = 1.0F

            Gl.glMaterialfv(Gl.GL_FRONT, Gl.GL_DIFFUSE, falocolor(0))

            'defines the position of the light source
            Gl.glLightfv(Gl.GL_LIGHT0, Gl.GL_POSITION, Eye_Sun(0))
            'defines the sun color
            Ambient(0) = 0.0F
            Ambient(1) = 0.0F
            Ambient(2) = 0.0F
            Ambient(3) = 1.0F

            Gl.glLightfv(Gl.GL_LIGHT0, Gl.GL_AMBIENT, Ambient(0))

        End If
        'planet


        Gl.glEnable(Gl.GL_TEXTURE_2D)
        Gl.glPushMatrix()

        ' Together the two rotations carry the sphere's own z axis, its pole, onto OpenGL y. For
        ' example, Rx(-90) maps (0,0,1) to (0,1,0), which matches the (Y,Z,X) remap used for the
        ' satellites.
        Gl.glRotated(-90#, 1, 0, 0)
        Gl.glRotated(90#, 0, 0, 1)

        'rotate according to sidereal time
        Gl.glPushMatrix()
        ' The Earth turns about its pole by Theta degrees, so Theta = 90 gives a quarter turn. The
        ' extra push keeps this spin off everything drawn after the pops.
        Gl.glRotated(Theta, 0, 0, 1)

        Gl.glBindTexture(Gl.GL_TEXTURE_2D, earthtexture)
        Gl.glColor4f(1, 1, 1, 1.0)
        Gl.glCallList(glSphere)                                'planet display
 
        'we place the clouds if required
        If (Clouds) Then

            ' With this factor pair, each incoming pixel is multiplied by its own colour and added
            ' to what is already drawn, so dark parts of the mask add almost nothing and white
            ' parts brighten the Earth.
            Gl.glBlendFunc(Gl.GL_SRC_COLOR, Gl.GL_ONE)      'order of eye mask
            Gl.glBindTexture(Gl.GL_TEXTURE_2D, 10)          'mask texture
            Gl.glColor4f(1.0, 1.0, 1.0, 1.0)                'white

            ' The 1.01 scale lifts the cloud shell just above the Earth sphere so the two surfaces
            ' do not fight in the depth buffer. The scale is still active for the pole line drawn
            ' next.
            Gl.glScaled(1.01, 1.01, 1.01)                   'slightly more voluminous
            Gl.glCallList(glSphere)                                'projection of the mask
            Gl.glBlendFunc(Gl.GL_SRC_ALPHA, Gl.GL_ONE_MINUS_SRC_ALPHA) 'normal order

        End If


        Gl.glColor3f(1.0, 1.0, 0.0)                     'yellow
        'pôles
        Gl.glBegin(Gl.GL_LINES)
        ' The axis runs 1.5 radii each way along the pole, so it sticks out half a radius past
        ' each pole. When clouds are on, it sticks out 1.515 radii because of the 1.01 scale.
        Gl.glVertex3f(0.0, 0.0, 1.5F)
        Gl.glVertex3f(0.0, 0.0, -1.5F)

        Gl.glEnd()

        ' The two pops match the two pushes, in reverse order, so the modelview matrix is back at
        ' the camera view before the satellites are drawn.
        Gl.glPopMatrix()

        Gl.glPopMatrix()

        Gl.glDisable(Gl.GL_TEXTURE_2D)

        'we draw the satellites
        For i = 0 To lstSat.Items.Count - 1

            satId = SATELLITES(i).satid
            ' satColor is packed with red in the low byte, then green, then blue; integer division
            ' by &H100 and &H10000 shifts the byte down. Example: &H0080FF gives red 1.0, green
            ' 128/255 ≈ 0.50 and blue 0.
            falocolor(0) = (getsat(satId).satColor And &HFFS) / &HFF
            falocolor(1) = ((getsat(satId).satColor \ &H100) And &HFFS) / &HFF
            falocolor(2) = ((getsat(satId).satColor \ &H10000) And &HFFS) / &HFF
            falocolor(3) = 1.0F

            ' The colour is set as the material's diffuse colour, so it shows through the lighting
            ' set up in the SunTrace branch.
            Gl.glMaterialfv(Gl.GL_FRONT, Gl.GL_DIFFUSE, falocolor(0))

            Gl.glPushMatrix()

            ' sat position
            Gl.glTranslated(getsat(satId).getPos(dblSimulationTime).Y / 6378.137, getsat(satId).getPos(dblSimulationTime).Z / 6378.137, getsat(satId).getPos(dblSimulationTime).X / 6378.137)

            'sat sizing
            Glu.gluSphere(myquad, 0.02 * distance_oeil / 5.0, 10, 10)

            Gl.glPopMatrix()

        Next i

        'we switch off the lighting
        Gl.glDisable(Gl.GL_LIGHTING)

        'we draw the orbits

        For i = 0 To lstSat.Items.Count - 1

            satId = SATELLITES(i).satid

            ' The same byte unpacking as for the satellite spheres gives each orbit its
            ' satellite's colour.
            Gl.glColor3f((getsat(satId).satColor And &HFFS) / &HFF, _
                                  ((getsat(satId).satColor \ &H100) And &HFFS) / &HFF, _
                                  ((getsat(satId).satColor \ &H10000) And &HFFS) / &HFF)

            Gl.glPushMatrix()

            ' we connect the points of the table
            Gl.glBegin(Gl.GL_LINE_STRIP)

            'we connect the points of the table
            For NbFace = 0 To 100

                'reminder: in the table we find the position in J2000 and in Earth radii.
                'in OpenGL, z is the pole so the other coordinates are inverted in y,z,x
                Gl.glVertex3f(dblOrbitTable(satId, NbFace).Y, _
                                           dblOrbitTable(satId, NbFace).Z, _
                                           dblOrbitTable(satId, NbFace).X)

            Next NbFace

            Gl.glEnd()
            Gl.glPopMatrix()

        Next i

        'sun
        Gl.glPushMatrix()
        Gl.glEnable(Gl.GL_TEXTURE_2D)
        Gl.glBindTexture(Gl.GL_TEXTURE_2D, tx_sun)                 'photo Sun selection
        Gl.glColor4f(1.0, 1.0, 0.0, 1.0)                'yellow

        ' The Sun quad is placed at the Sun's position using the same axis remap and Earth-radius
        ' scale as the satellites.
        Gl.glTranslated(sun_vect.Y / 6378.137, sun_vect.Z / 6378.137, sun_vect.X / 6378.137)

        ' The quad turns about the polar axis by the Sun's angle in the source X-Y plane;
        ' multiplying by 180/π turns that angle from radians into degrees.
        Gl.glRotated(Atan(sun_vect.Y, sun_vect.X) * 180 / 3.14159265358979, 0, 1, 0)

        ' Each vertex with y = -800 gets t = 1, so the texture is flipped vertically to show
        ' upright. The quad is 1600 units on a side.
        Gl.glBegin(Gl.GL_QUADS)
        'texture deposited by inverting the points in texture coordinates!
        Gl.glTexCoord2f(0, 1)
        Gl.glVertex3f(-800, -800, 0) 'bright and opaque

        Gl.glTexCoord2f(0, 0)
        Gl.glVertex3f(-800, 800, 0) 'bright and opaque

        Gl.glTexCoord2f(1, 0)
        Gl.glVertex3f(800, 800, 0) 'bright and opaque

        Gl.glTexCoord2f(1, 1)
        Gl.glVertex3f(800, -800, 0) 'bright and opaque

        Gl.glEnd()

        Gl.glPopMatrix()

        'moon

        Update_Moon(dblSimulationTime, moon_vect)

        Gl.glPushMatrix()

        Gl.glEnable(Gl.GL_TEXTURE_2D)
        Gl.glBindTexture(Gl.GL_TEXTURE_2D, 14)        'moon texture
        Gl.glColor4f(1.0, 1.0, 1.0, 1)
        Gl.glTranslated(moon_vect.Y / 6378.137, moon_vect.Z / 6378.137, moon_vect.X / 6378.137)

        ' The Moon is drawn with a fixed radius of 0.25 Earth radii, using the textured quadric.
        Glu.gluSphere(myquad, 0.25, 30, 30)
        Gl.glPopMatrix()

        gl_draw_stars()

        Gl.glDisable(Gl.GL_TEXTURE_2D)

        'tertre
        If Not STATIONS(0) Is Nothing Then

            For i = 0 To UBound(STATIONS)

                gl_Color3f(STATIONS(i).staColor)

                Gl.glPushMatrix()

                ' Transforms apply to the marker in reverse order: it moves out to (0,0,1), tilts
                ' by latitude about x, then turns about the pole by longitude plus Theta, so it
                ' spins with the Earth. Example: latitude 90 maps (0,0,1) to (0,1,0), the pole.
                Gl.glRotated(STATIONS(i).staPos.lon + Theta, 0.0, 1.0, 0.0) 'longitude movement



                Gl.glRotated(-STATIONS(i).staPos.lat, 1.0, 0.0, 0.0)        'latitude movement


                Gl.glTranslated(0.0, 0.0, 1.0)

                Gl.glCallList(glStation)                                          'display

                Gl.glPopMatrix()

            Next i

        End If

        ' On visualise le lien sélectionné dans la liste des liens
        If Not (lstLink.SelectedIndex = -1) Then


            ' The link is found by intSelectedLink, not by the list's SelectedIndex.
            Link = getLink(intSelectedLink)
            If Link Is Nothing Then
                ' The message is shown, but the frame still finishes; the next condition skips
                ' drawing when Link is Nothing.
                MsgBox("exception due to id mismatch")
            End If

            ' screen lines for complete links

            If Link IsNot Nothing AndAlso Link.linkType = "ISL" And blnISLvis Then
                ' Pour que les voisins directs apparaissent comme tels lors de la représentation à l'écran
                Dim vector1 As CVector, vector2 As CVector
                ' Reached only when Link is set. AndAlso binds more loosely than And, so Link
                ' IsNot Nothing is tested before linkType is read.
                Gl.glEnable(Gl.GL_TEXTURE_2D)
                Gl.glEnable(Gl.GL_LINE_STIPPLE)
                Gl.glBindTexture(Gl.GL_TEXTURE_2D, 0)
                If Link.cacheVisibility = True Then
                    ' Green fades as recvLobeCoverage rises: a coverage of 0 gives 1.0, 1.5 gives
                    ' 0.5, and 3 gives 0.
                    Gl.glColor3f(0, 1 - Link.recvLobeCoverage / 3, 0)
                Else
                    Gl.glColor3f(0.9, 0.2, 0.2) ' red part coverage
                End If
                ' A new random stipple each frame makes the dashes flicker. The product lies
                ' between -32767 and 0, so CShort cannot overflow, and factor 3 stretches each
                ' pattern bit over 3 pixels.
                Gl.glLineStipple(3, CShort(CInt(Rnd() * 32767) * Abs(Rnd()) * -1))
                Gl.glBegin(Gl.GL_LINES)
                ' getOGLPos values are used as X, Y, Z without the swap used elsewhere, so they
                ' are taken to be in scene axis order already; only the km-to-radius scaling is
                ' applied.
                vector1 = Link.Sat2.getOGLPos(dblSimulationTime)
                Gl.glVertex3f(vector1.X / 6378.137, vector1.Y / 6378.137, vector1.Z / 6378.137)
                vector1 = Nothing
                vector2 = Link.sat.getOGLPos(dblSimulationTime)
                Gl.glVertex3f(vector2.X / 6378.137, vector2.Y / 6378.137, vector2.Z / 6378.137)
                vector2 = Nothing

                Gl.glEnd()
                Gl.glDisable(Gl.GL_LINE_STIPPLE)
            End If

        End If

        ' The quadric made at the start of the frame is freed here, so each frame creates and
        ' frees its own.
        Glu.gluDeleteQuadric(myquad)

        'we change the buffers so that the snapshot is definitely visible
        Gdi.SwapBuffers(m_intptrHandler)

    End Sub
''' <summary>
''' Builds the satellite status text in the format chosen by the radio buttons, then adds link
''' details. For an uplink it adds margin, Eb/N0, Doppler and pointing error; for an inter-satellite
''' link it adds the budget, or a reason the link is not possible.
''' </summary>
Private Sub SatDynamicDisplay(ByRef SatName As String, ByRef Sat_Pos As CVector, ByRef Sat_Vel As CVector, ByRef NewOrbit As tOrbit, ByRef Geodetic_Pos As tLonLat, ByRef blnVisibility As Boolean, ByRef blnLink As Boolean, ByRef delta_f_doppler As Double, ByRef Link As CLink)
        Dim Value As String
        Dim LinkName As String
        Dim NomSta As Short
        Dim SatID As Short
        Dim Array1(0 To 5) As String
        Value = ""
        LinkName = ""
        ' If no option button is checked, the text starts empty and only the link part can fill
        ' it.
        If optSatDisplay_0.Checked Then
            Value = "X  " & Format(Sat_Pos.X, "#0.0") & " km" & vbCrLf
            Value = Value & "Y  " & Format(Sat_Pos.Y, "#0.0") & " km" & vbCrLf
            Value = Value & "Z  " & Format(Sat_Pos.Z, "#0.0") & " km" & vbCrLf
            Value = Value & "Vx " & Format(Sat_Vel.X, "#0.00") & " km/s" & vbCrLf
            Value = Value & "Vy " & Format(Sat_Vel.Y, "#0.00") & " km/s" & vbCrLf
            Value = Value & "Vz " & Format(Sat_Vel.Z, "#0.00") & " km/s" & vbCrLf
        ElseIf optSatDisplay_1.Checked Then
            Value = "S-major Axis " & Format(NewOrbit.SemiMajor_Axis, "#0.0") & " km" & vbCrLf
            Value = Value & "Eccentricity " & Format(NewOrbit.Eccentricity, "#0.000") & vbCrLf
            Value = Value & "Inclination  " & Format(NewOrbit.Inclination, "#0.0") & "°" & vbCrLf
            Value = Value & "Arg Perigee  " & Format(NewOrbit.Argument_Perigee, "#0.0") & "°" & vbCrLf
            Value = Value & "RAAN         " & Format(NewOrbit.RAAN, "#0.0") & "°" & vbCrLf
            Value = Value & "Mean Anomaly " & Format(NewOrbit.Mean_Anomaly, "#0.0") & "°" & vbCrLf
        ElseIf optSatDisplay_2.Checked Then
            Value = "Longitude " & Format(Geodetic_Pos.Lon, "#0.0") & "°" & vbCrLf
            Value = Value & "Latitude  " & Format(Geodetic_Pos.Lat, "#0.0") & "°" & vbCrLf
            Value = Value & "Altitude  " & Format(Geodetic_Pos.Alt, "#0.0") & " km" & vbCrLf
            Value = Value & "Velocity  " & Format(Sqrt(Sat_Vel.X ^ 2 + Sat_Vel.Y ^ 2 + Sat_Vel.Z ^ 2), "#0.00") & " km/s" & vbCrLf
        End If
        ' A Nothing first entry means there are no links. Otherwise Link is read without a null
        ' check, so the caller must pass a link.
        If Not IsNothing(LINKS(0)) Then ' at least one link
            If (Link.linkType = "Uplink") Then ' uplink
                If (blnVisibility And blnLink) Then ' visible
                    Array1(0) = Value
                    Array1(1) = vbCrLf
                    ' The heading takes the name from getLink(Link.id), not from Link.name; the
                    ' rest of the block reads fields straight from Link.
                    Array1(2) = getLink(Link.id).name
                    Array1(3) = " with "
                    Array1(4) = getSta(Link.IDsta).StaName
                    Array1(5) = ": " & vbCrLf
                    Value = String.Concat(Array1)
                    ' The "#,#0.0" format adds thousands separators, so 1234.56 shows as 1,234.6.
                    Value = Value & " Dep. Error [deg]: " & Format(Link.recvAntenna.depError, "#,#0.0") & vbCrLf
                    Value = Value & " Link Margin [dB]: " & Format(Link.margin_dB, "#,#0.0") & vbCrLf
                    Value = Value & " E_b To N_0 [dB] : " & Format(Link.budget_dB, "#,#0.0") & vbCrLf
                    Value = Value & " Doppler [kHz]   : " & Format(delta_f_doppler / 1000, "0.0") & vbCrLf
                End If
            ElseIf (Link.linkType = "ISL") Then  ' Intersatellite link
                ' When both satellites share a position, the method writes its message and leaves
                ' early, so the final write below is skipped.
                If Link.satsSharePosition Then 
                    Value = Value & Link.name & " NOT possible" & vbCrLf & " ...sat pos'n identical!!"
                    SetTextNoScroll(txtDynDisplSat, Value)
                    Exit Sub
                End If
                ' An invisible link also clears the station box before leaving early.
                If Link.cacheVisibility = False Then ' not visible
                    txtDynDisplaySta.Text = ""
                    Value = Value & Link.name & " NOT possible"
                    SetTextNoScroll(txtDynDisplSat, Value)
                    Exit Sub
                End If
                ' With no satellite selected, only the position or orbit text is shown.
                If lstSat.SelectedIndex = -1 Then
                    SetTextNoScroll(txtDynDisplSat, Value)
                    Exit Sub
                End If

                ' intSelectedSat is shared state set as a side effect of this display call.
                intSelectedSat = SATELLITES(lstSat.SelectedIndex).satid

                ' The full budget is shown only when the selected satellite is Sat2, the end named
                ' after "from" below. When it is the other end, the user is asked to select Sat2;
                ' any other selection leaves the text unchanged.
                If SATELLITES(lstSat.SelectedIndex).satid = Link.Sat2.satid Then
                    Array1(0) = Value
                    Array1(1) = "["
                    Array1(2) = Link.name
                    Array1(3) = " from "
                    Array1(4) = getsat(Link.sat.satid).SatName
                    Array1(5) = "]" & vbCrLf
                    Value = String.Concat(Array1)
                    Value = Value & "Link Budget [dB]: " & nice(Link.budget_dB, 5) & vbCrLf
                    Value = Value & "Link Margin [dB]: " & nice(Link.margin_dB, 5) & vbCrLf
                    Value = Value & "Signal/Noise [dB]: " & nice(to_dB(Link.SNR), 5) & vbCrLf
                    Value = Value & "AtmoLoss [dB]: " & nice(Link.atmoLoss, 5) & "dB" & vbCrLf
                    Value = Value & "R AntTemp [K]: " & nice(Link.recvAntenna.temperature, 5) & vbCrLf
                    Value = Value & "R SysTemp [K]: " & nice(Link.recvSysTemp, 5) & vbCrLf
                    Value = Value & "T Dep.Error [deg]: " & nice(Link.transAntenna.depError, 4) & vbCrLf
                    Value = Value & "R Dep.Error [deg]: " & nice(Link.recvAntenna.depError, 4) & vbCrLf
                    Value = Value & "Doppler Shift [Hz]: " & nice(Link.ISLdopplerShift(dblSimulationTime), 2)
                    SetTextNoScroll(txtDynDisplSat, Value)
                    ' The station box is used for link parameters only when no stations exist;
                    ' otherwise StaDynamicDisplay owns that box.
                    If IsNothing(STATIONS(0)) Then
                        With txtDynDisplaySta
                            If Link.ISLtype = 0 Then
                                ' When ISLtype is 0 the frequency is shown in GHz, so 2.2e9 shows
                                ' as 2.2. Any other type divides by 1e12 instead, so 193e12 shows
                                ' as 193 THz.
                                LinkName = LinkName & "RF Link (" & nice(Link.frequency / 1e9, 8) & "GHz)" & vbCrLf
                            Else
                                LinkName = LinkName & "Optical Link (" & nice(Link.frequency / 1e12, 8) & "THz)" & vbCrLf
                            End If
                            LinkName = LinkName & "Modulation: " & Link.modulation & vbCrLf
                            LinkName = LinkName & "BER [%]: " & nice(Link.bitErrorRate, 10) & vbCrLf
                            LinkName = LinkName & "MDSS [dB]: " & nice(Link.minDigSigStrength, 5) & vbCrLf
                            LinkName = LinkName & "Data Rate [bps]: " & Link.dataRate & vbCrLf
                            LinkName = LinkName & "R Ant BaseTemp [K]: " & nice(Link.recvAntenna.baseTemperature, 5) & vbCrLf
                            LinkName = LinkName & "R AmplifierTemp [K]: " & nice(Link.recvTemp, 5) & vbCrLf
                            LinkName = LinkName & "T Ant Att.: " & Link.transAntenna.Attitude & vbCrLf
                            LinkName = LinkName & "R Ant Att.: " & Link.recvAntenna.Attitude & vbCrLf
                            SetTextNoScroll(txtDynDisplaySta, LinkName)
                        End With
                    End If
                ElseIf SATELLITES(lstSat.SelectedIndex).satid = Link.sat.satid Then
                    Array1(0) = Value
                    Array1(1) = Link.name
                    Array1(2) = " to "
                    Array1(3) = getsat(Link.Sat2.satid).SatName
                    Array1(4) = vbCrLf
                    Value = String.Concat(Array1)
                    Value = Value & " ...is possible, select satellite" & vbCrLf
                    Value = Value & " '" & getsat(Link.Sat2.satid).SatName & "' for link values." & vbCrLf
                    ' The station box is cleared so it shows no details from an earlier link.
                    txtDynDisplaySta.Text = ""
                End If
            End If
        End If
        ' Every branch that has not already left early ends here.
        SetTextNoScroll(txtDynDisplSat, Value)
    End Sub

    ''' <summary>
    ''' Builds the station box text for SatName: azimuth, elevation and range when it is visible,
    ''' plus downlink figures for a matching downlink. When it is not visible, the text gives the
    ''' next visibility time.
    ''' </summary>
    Private Sub StaDynamicDisplay(ByRef StaName As String, ByRef SatName As String, ByRef blnVisibility As Boolean, ByRef Azel As tAzEl, ByRef NextVisibility As Double, ByRef Link As CLink, ByRef blnLink As Boolean, ByRef blnActiveLink As Boolean, ByRef delta_f_doppler As Double)
        Dim Value As String
        Value = SatName
        If blnVisibility Then
            Value = Value & " visible   " & vbCrLf
            Value = Value & " Azimuth   " & Format(Azel.Azimuth, "#0.0") & "°" & vbCrLf
            Value = Value & " Elevation " & Format(Azel.Elevation, "#0.0") & "°" & vbCrLf
            Value = Value & " Range     " & Format(Azel.Range, "#,#0.0") & " km" & vbCrLf & vbCrLf
            If blnLink Then
                ' Downlink figures appear only when the link's satellite is the one being shown.
                ' Link must be set whenever blnLink is True, because And evaluates both sides.
                If (getLink(Link.id).linkType = "Downlink") And (Link.sat.SatName = SatName) Then ' downlink 
                    Dim Array1(0 To 4) As String
                    Array1(0) = Value
                    Array1(1) = getLink(Link.id).name
                    Array1(2) = " with "
                    Array1(3) = Link.sat.SatName
                    Array1(4) = " :" & vbCrLf
                    Value = String.Concat(Array1)
                    Value = Value & " Link Margin " & vbTab & Format(Link.margin_dB, "#0.0") & " dB" & vbCrLf
                    Value = Value & " E_b To N_0  " & vbTab & Format(Link.budget_dB, "#0.0") & " dB" & vbCrLf
                    Value = Value & " Doppler     " & vbTab & Format(delta_f_doppler / 1000, "#0.0") & " kHz" & vbCrLf
                    Value = Value & " Dep. Error  " & vbTab & Format(Link.transAntenna.depError, "#0.0") & "°"
                End If
            End If
        Else
            Value = Value & " not visible" & vbCrLf
            Value = Value & "Next visibility :" & vbCrLf
            ' -1 means no visibility was found, shown as "More than one day"; any other value is
            ' formatted as a date.
            If NextVisibility <> -1 Then
                Value = Value & GetDate(NextVisibility) & vbCrLf & vbCrLf
            Else
                Value = Value & "More than one day" & vbCrLf & vbCrLf
            End If
        End If
        SetTextNoScroll(txtDynDisplaySta, Value)
    End Sub

    ' scrolling text box
    Public Sub SetTextNoScroll(ByRef box As TextBox, ByRef Text As String)

        ' Standard Win32 message ids are used to replace the text without losing the user's scroll
        ' position.
        Const WM_USER As Integer = &H400
        Const WM_SETREDRAW As Integer = &HB
        Const EM_GETEVENTMASK As Integer = (WM_USER + 59)
        Const EM_SETEVENTMASK As Integer = (WM_USER + 69)
        Const EM_GETFIRSTVISIBLELINE As Integer = &HCE
        Const EM_LINESCROLL As Integer = &HB6
        
        Dim eventMask, first, newfirst, delta As Integer
        
        ' Redraw is switched off first so the reset to the top and the scroll back are not seen as
        ' a flicker.
        SendMessage(box.Handle.ToInt32(), WM_SETREDRAW, 0, 0)
        
        ' The edit control's event mask is saved here and restored at the end.
        eventMask = SendMessage(box.Handle.ToInt32(), EM_GETEVENTMASK, 0, 0)
        
        ' Setting Text scrolls back to the top, so the first visible line is read beforehand.
        first = SendMessage(box.Handle.ToInt32(), EM_GETFIRSTVISIBLELINE, 0, 0)
        
        box.Text = Text

        newfirst = SendMessage(box.Handle.ToInt32(), _
        EM_GETFIRSTVISIBLELINE, 0, 0)
        delta = SendMessage(box.Handle.ToInt32(), EM_LINESCROLL, _
        0, first - newfirst)

        box.Refresh()
        SendMessage(box.Handle.ToInt32(), EM_SETEVENTMASK, 0, eventMask)
        ' Redraw is switched back on only after the scroll and the event mask are restored.
        SendMessage(box.Handle.ToInt32(), WM_SETREDRAW, _
            1, 0)

    End Sub
    ''' <summary>
    ''' Replaces the station box with a separator line, the constellation name and its count of
    ''' visible satellites.
    ''' </summary>
    Public Sub ConsDynamicDisplay(ByRef ConsName As String, ByRef numberConsSatsVisible As Short, ByRef listConsSatsVisible() As String)
        Dim Value As String
        Value = ""
        Value = Value & "---------------------------" & vbCrLf
        ' The Short count becomes text through & concatenation, so 3 gives "3 visible
        ' satellite(s)".
        Value = Value & ConsName & " : " & vbCrLf & numberConsSatsVisible & " visible satellite(s)"
        SetTextNoScroll(txtDynDisplaySta, Value)
        Exit Sub
    End Sub
#End Region
End Class
