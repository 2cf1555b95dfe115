' Renders one frame of a flat longitude–latitude world map through OpenGL, using map degrees
' directly as vertex coordinates. gl_draw_2D paints layers in a fixed order: the earth texture and
' optional clouds, the night shade, moon and sun markers, ground stations with labels, satellite
' ground tracks and coverage footprints, and satellite icons with labels. It then marks both ends
' of the selected link and presents the back buffer. It reads shared state (dblSimulationTime,
' STATIONS, SATELLITES, LINKS, sngTrackTable, blnEclipse, blnManeuver, the selected ids, fonts,
' display settings) and stores the selected link in the field Link. It assumes the GL context
' behind m_intptrHandler is current and that the texture names it binds already hold images.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.Win32
Imports System.Math
Imports System.Drawing
Imports System.Drawing.Text
Imports Tao.OpenGl.Glu
Imports Tao.OpenGl
Imports Tao.Platform
Imports Tao.Platform.Windows
Imports System.Windows.Forms.DataVisualization
Imports System.Windows.Forms.DataVisualization.Charting

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Procedure GL_DRAW_2D"
    ''' <summary>
    ''' Each overlay gets a slightly larger z than the layers it should cover: map 0, clouds 0.003,
    ''' shade 0.005, markers 0.008–0.01, fills 0.01–0.014, tracks 0.015, station labels 0.017,
    ''' outlines 0.02, satellite icons 0.1 and satellite labels 0.2. With the eye on +z, later
    ''' layers therefore sit nearer the viewer. Geometry past ±180 longitude is clipped by the
    ''' projection, which is why wrapped pieces are drawn twice, once shifted by 360 degrees.
    ''' </summary>
    Public Sub gl_draw_2D()
        ' posY1 carries the terminator latitude of the previous longitude column into the next
        ' loop pass, giving each shade strip its western edge.
        Dim posY1, cos_aa As Double
        Dim sngor_long, pos_lon1, pos_lat_1 As Double
        Dim X, Y As Double
        Dim sngOld, sngPos As tSngPos
        Dim SngParameter As Double
        ' Short indices cap stations, satellites and track points at 32767; PointIndex overflows
        ' if a satellite's back plus forward track size exceeds that.
        Dim SubIndex, PointIndex As Short
        Dim intSat As Short
        Dim lonlatPos, SubSol, SubLun As tLonLat
        '********************************************************
        '****************Deklaration ZEICHNEN********************
        '********************************************************
        Dim mypos As tSngPos
        Dim myrad2 As Double
        Dim angle As Double
        Dim intTempcolor As Integer
        Dim elWinkel, Y2Winkel, mydiff As Double
        Dim XWinkel, YWinkel, ArcsinW, ArccosW As Double

        '********************************************************
        '********************************************************

        Const cRadErde As Double = 6378.137
        ' pi converts between degrees and radians throughout; cRadErde is the equatorial Earth
        ' radius in kilometres, so satellite altitude must use the same unit for the footprint
        ' ratio R/(R+h) to hold.
        Const pi As Double = 3.14159265358979

        ' SubRadius ends up as the cosine of the Earth-central angle between the sub-satellite
        ' point and the footprint edge.
        Dim SubRadius As Double
        ' tmppos2 keeps the previous footprint edge point so each step can join it to the new one.
        Dim tmppos2 As tSngPos

        '***********************************************************************
        '****************Initialisieren von OpenGL******************************
        '***********************************************************************
        Gl.glClear(Gl.GL_COLOR_BUFFER_BIT Or Gl.GL_DEPTH_BUFFER_BIT)
        Gl.glLoadIdentity()
        ' Maps x to longitude −180..180 and y to latitude −90..90, so degrees are passed straight
        ' to glVertex; near 1 and far 10 with the eye at z 5 keep world z from −5 up to 4 visible.
        Gl.glOrtho(-180, 180, -90, 90, 1, 10)
        Glu.gluLookAt(0.0, 0.0, 5.0, 0.0, 0.0, 0.0, 0.0, 1.0, 0.0)
        Gl.glMatrixMode(Gl.GL_PROJECTION)

        '***********************************************************************
        '****************Zeichnen der Erdtextur*********************************
        '***********************************************************************
        Gl.glEnable(Gl.GL_TEXTURE_2D)
        Gl.glLoadIdentity()
        ' One quad covers the whole map with texture s running along longitude and t along
        ' latitude, stretching the bound image over 360 by 180 degrees.
        Gl.glBindTexture(Gl.GL_TEXTURE_2D, earthtexture)
        Gl.glColor4f(1, 1, 1, 1)
        Gl.glBegin(Gl.GL_QUADS)
        Gl.glTexCoord2f(0, 0)
        Gl.glVertex3f(-180, -90, 0.0)
        Gl.glTexCoord2f(0, 1)
        Gl.glVertex3f(-180, 90, 0.0)
        Gl.glTexCoord2f(1, 1)
        Gl.glVertex3f(180, 90, 0.0)
        Gl.glTexCoord2f(1, 0)
        Gl.glVertex3f(180, -90, 0.0)
        Gl.glEnd()

        '***********************************************************************
        '****************Zeichnen der Wolkentextur******************************
        '***********************************************************************
        If basSettings.Clouds Then
            ' Additive blend weighted by the cloud texture's own colour: bright texels lighten the
            ' map, black texels leave it unchanged.
            Gl.glBlendFunc(Gl.GL_SRC_COLOR, Gl.GL_ONE)
            Gl.glBindTexture(Gl.GL_TEXTURE_2D, 10)
            Gl.glColor4f(1, 1, 1, 1)
            Gl.glBegin(Gl.GL_QUADS)
            ' Vertices come in reverse order, but each corner gets the same texture coordinate as
            ' in the earth quad, so the cloud image lines up with the map.
            Gl.glTexCoord2f(1, 0)
            Gl.glVertex3f(180, -90, 0.003)
            Gl.glTexCoord2f(1, 1)
            Gl.glVertex3f(180, 90, 0.003)
            Gl.glTexCoord2f(0, 1)
            Gl.glVertex3f(-180, 90, 0.003)
            Gl.glTexCoord2f(0, 0)
            Gl.glVertex3f(-180, -90, 0.003)
            Gl.glEnd()
            ' Standard alpha blending is restored for everything drawn afterwards, since the night
            ' shade and filled footprints rely on their alpha values.
            Gl.glBlendFunc(Gl.GL_SRC_ALPHA, Gl.GL_ONE_MINUS_SRC_ALPHA)
        End If

        '***********************************************************************
        '****************Bestimmung der Sonnen- und Mondposition****************
        '***********************************************************************
        Dim Solpos As New CVector
        Dim Lunpos As New CVector
        Call Update_Sun(dblSimulationTime, Solpos) 'Einlesen der Sonnenposition
        Call gamma50_geodetic(dblSimulationTime, Solpos, SubSol) 'Konvertierung in (lat, long)
        Call Update_Moon(dblSimulationTime, Lunpos) 'Einlesen der Mondposition
        Call gamma50_geodetic(dblSimulationTime, Lunpos, SubLun) 'Konvertierung in (lat, long)
        'Nachtschattengrenze berechnen
        If basSettings.SunTrace = True Then
            ' The shade is black at alpha 0.5 in every vertex.
            SngParameter = 0.5
            ' One pass per whole degree of map longitude, 361 in total; each finds the terminator
            ' latitude there and fills the 1-degree strip to its west.
            For sngor_long = -180 To 180
                ' pos_lon1 is the map longitude's offset from the sub-solar longitude, shifted by
                ' a quarter turn whose sign depends on the solar hemisphere. Example: sub-solar
                ' point at lat 20, lon 30 and map longitude 0 give −90 − 0 + 30 = −60.
                If SubSol.lat > 0 Then
                    pos_lon1 = -90 - sngor_long + (SubSol.lon)
                Else
                    pos_lon1 = (90 - sngor_long + SubSol.lon)
                End If
                ' Wraps the offset into −180..180; one ±360 is enough because, for sub-solar
                ' longitudes in −180..180, the raw sum stays within −450..450.
                If pos_lon1 > 180 Then
                    pos_lon1 = pos_lon1 - 360
                End If
                If pos_lon1 < -180 Then
                    pos_lon1 = pos_lon1 + 360
                End If
                ' cos_aa = √(sin²δ / (sin²δ·cos²L + sin²L)), with δ the sub-solar latitude and L =
                ' pos_lon1; pos_lat_1 is its arccos. Example: δ = 23.44 and L = 90 give sin 23.44
                ' ≈ 0.398, while L = 0 gives exactly 1.
                cos_aa = Sqrt(((Sin(SubSol.lat * (pi / 180))) ^ 2) / ((Sin(SubSol.lat * (pi / 180))) ^ 2 * (Cos(pos_lon1 * (pi / 180))) ^ 2 + (Sin(pos_lon1 * (pi / 180))) ^ 2))
                ' At cos_aa = 1 the square root below would be zero and serve as a divisor; the
                ' terminator crosses the equator there, so latitude 0 is set directly.
                If cos_aa = 1 Then
                    pos_lat_1 = 0
                Else
                    ' atan(−c/√(1−c²)) + π/2 equals arccos(c), converted to degrees; c ≈ 0.398
                    ' gives about 66.56, that is 90 − 23.44.
                    pos_lat_1 = (Math.Atan(-cos_aa / Sqrt(-cos_aa * cos_aa + 1)) + pi / 2) * 180 / pi
                End If
                ' The arccos is never negative, so the sign comes from the side of the offset: for
                ' L = −60 the terminator latitude becomes negative.
                If pos_lon1 < 0 Then
                    pos_lat_1 = -pos_lat_1
                End If
                ' Column −180 has no previous latitude in posY1 yet, so it only stores its own
                ' latitude for the next pass.
                If sngor_long <> -180 Then
                    ' With the sun south of the equator the strip is filled from the terminator to
                    ' +90; otherwise, including a sub-solar latitude of exactly 0, it is filled
                    ' down to −90.
                    If SubSol.lat < 0 Then
                        Gl.glBegin(Gl.GL_QUADS)
                        Gl.glColor4f(0, 0, 0, SngParameter)
                        Gl.glVertex3f(sngor_long - 1, posY1, 0.005)
                        Gl.glColor4f(0, 0, 0, SngParameter)
                        Gl.glVertex3f(sngor_long - 1, 90, 0.005)
                        Gl.glColor4f(0, 0, 0, SngParameter)
                        Gl.glVertex3f(sngor_long, 90, 0.005)
                        Gl.glColor4f(0, 0, 0, SngParameter)
                        Gl.glVertex3f(sngor_long, pos_lat_1, 0.005)
                        Gl.glEnd()
                    Else
                        Gl.glBegin(Gl.GL_QUADS)
                        Gl.glColor4f(0, 0, 0, SngParameter)
                        Gl.glVertex3f(sngor_long - 1, -90, 0.005)
                        Gl.glColor4f(0, 0, 0, SngParameter)
                        Gl.glVertex3f(sngor_long - 1, posY1, 0.005)
                        Gl.glColor4f(0, 0, 0, SngParameter)
                        Gl.glVertex3f(sngor_long, pos_lat_1, 0.005)
                        Gl.glColor4f(0, 0, 0, SngParameter)
                        Gl.glVertex3f(sngor_long, -90, 0.005)
                        Gl.glEnd()
                    End If
                End If
                posY1 = pos_lat_1
            Next
        End If
        '***********************************************************************
        '****************Zeichnen der Sonnen- und Mondposition******************
        '***********************************************************************
        Gl.glBindTexture(Gl.GL_TEXTURE_2D, 13)
        Gl.glBegin(Gl.GL_QUADS)
        Gl.glColor4f(1, 1, 1, 1)
        Gl.glTexCoord2f(0, 0)
        Gl.glVertex3f(SubLun.lon - 3, SubLun.lat - 3, 0.008)
        Gl.glTexCoord2f(0, 1)
        Gl.glVertex3f(SubLun.lon - 3, SubLun.lat + 3, 0.008)
        Gl.glTexCoord2f(1, 1)
        Gl.glVertex3f(SubLun.lon + 3, SubLun.lat + 3, 0.008)
        Gl.glTexCoord2f(1, 0)
        Gl.glVertex3f(SubLun.lon + 3, SubLun.lat - 3, 0.008)
        Gl.glEnd()

        Gl.glBindTexture(Gl.GL_TEXTURE_2D, 2)
        Gl.glBegin(Gl.GL_QUADS)
        Gl.glColor4f(1, 1, 1, 1)
        Gl.glTexCoord2f(0, 0)
        Gl.glVertex3f(SubSol.lon - 3, SubSol.lat - 3, 0.01)
        Gl.glTexCoord2f(0, 1)
        Gl.glVertex3f(SubSol.lon - 3, SubSol.lat + 3, 0.01)
        Gl.glTexCoord2f(1, 1)
        Gl.glVertex3f(SubSol.lon + 3, SubSol.lat + 3, 0.01)
        Gl.glTexCoord2f(1, 0)
        Gl.glVertex3f(SubSol.lon + 3, SubSol.lat - 3, 0.01)
        Gl.glEnd()

        '***********************************************************************
        '****************Zeichnen der Stationspositionen************************
        '***********************************************************************
        If Not STATIONS(0) Is Nothing Then
            For SubIndex = 0 To UBound(STATIONS)
                '''''''
                '''''''Stationssymbole entsprechend der Stationsfarben
                '''''''
                Select Case STATIONS(SubIndex).staColor
                    ' staColor is compared with OLE colour values, where red is the low byte,
                    ' green the next and blue the third; Color.Orange (255, 165, 0), for example,
                    ' is 255 + 165·256 = 42495. Each group of named colours selects one symbol
                    ' texture.
                    Case ColorTranslator.ToOle(Drawing.Color.Blue), ColorTranslator.ToOle(Drawing.Color.Cyan), ColorTranslator.ToOle(Drawing.Color.BlueViolet), ColorTranslator.ToOle(Drawing.Color.LightBlue), ColorTranslator.ToOle(Drawing.Color.DarkBlue), ColorTranslator.ToOle(Drawing.Color.DarkCyan), ColorTranslator.ToOle(Drawing.Color.Turquoise), ColorTranslator.ToOle(Drawing.Color.Navy), ColorTranslator.ToOle(Drawing.Color.PaleTurquoise), ColorTranslator.ToOle(Drawing.Color.Aqua), ColorTranslator.ToOle(Drawing.Color.Aquamarine), ColorTranslator.ToOle(Drawing.Color.CadetBlue), ColorTranslator.ToOle(Drawing.Color.CornflowerBlue), ColorTranslator.ToOle(Drawing.Color.DarkSlateBlue), ColorTranslator.ToOle(Drawing.Color.DarkTurquoise), ColorTranslator.ToOle(Drawing.Color.DeepSkyBlue), ColorTranslator.ToOle(Drawing.Color.DodgerBlue), ColorTranslator.ToOle(Drawing.Color.Lavender), ColorTranslator.ToOle(Drawing.Color.LightCyan), ColorTranslator.ToOle(Drawing.Color.LightSkyBlue), ColorTranslator.ToOle(Drawing.Color.LightSteelBlue), ColorTranslator.ToOle(Drawing.Color.MediumBlue), ColorTranslator.ToOle(Drawing.Color.MediumSlateBlue), ColorTranslator.ToOle(Drawing.Color.MediumTurquoise), ColorTranslator.ToOle(Drawing.Color.MidnightBlue), ColorTranslator.ToOle(Drawing.Color.PowderBlue), ColorTranslator.ToOle(Drawing.Color.RoyalBlue), ColorTranslator.ToOle(Drawing.Color.SkyBlue), ColorTranslator.ToOle(Drawing.Color.SlateBlue), ColorTranslator.ToOle(Drawing.Color.SteelBlue), ColorTranslator.ToOle(Drawing.Color.Teal)
                        Gl.glBindTexture(Gl.GL_TEXTURE_2D, 5)
                    Case ColorTranslator.ToOle(Drawing.Color.Lime), ColorTranslator.ToOle(Drawing.Color.Green), ColorTranslator.ToOle(Drawing.Color.GreenYellow), ColorTranslator.ToOle(Drawing.Color.LightGreen), ColorTranslator.ToOle(Drawing.Color.DarkGreen), ColorTranslator.ToOle(Drawing.Color.Olive), ColorTranslator.ToOle(Drawing.Color.OliveDrab), ColorTranslator.ToOle(Drawing.Color.LimeGreen), ColorTranslator.ToOle(Drawing.Color.PaleGreen)
                        Gl.glBindTexture(Gl.GL_TEXTURE_2D, 6)
                    Case ColorTranslator.ToOle(Drawing.Color.Red), ColorTranslator.ToOle(Drawing.Color.Magenta), ColorTranslator.ToOle(Drawing.Color.OrangeRed), ColorTranslator.ToOle(Drawing.Color.Pink), ColorTranslator.ToOle(Drawing.Color.DarkRed), ColorTranslator.ToOle(Drawing.Color.Brown), ColorTranslator.ToOle(Drawing.Color.DarkOrange), ColorTranslator.ToOle(Drawing.Color.PaleVioletRed)
                        Gl.glBindTexture(Gl.GL_TEXTURE_2D, 7)
                    Case ColorTranslator.ToOle(Drawing.Color.Yellow), ColorTranslator.ToOle(Drawing.Color.Orange), ColorTranslator.ToOle(Drawing.Color.Gold), ColorTranslator.ToOle(Drawing.Color.Goldenrod)
                        Gl.glBindTexture(Gl.GL_TEXTURE_2D, 8)
                    Case ColorTranslator.ToOle(Drawing.Color.White), ColorTranslator.ToOle(Drawing.Color.Gray), ColorTranslator.ToOle(Drawing.Color.LightGray), ColorTranslator.ToOle(Drawing.Color.DarkGray), ColorTranslator.ToOle(Drawing.Color.AliceBlue), ColorTranslator.ToOle(Drawing.Color.AntiqueWhite), ColorTranslator.ToOle(Drawing.Color.Azure), ColorTranslator.ToOle(Drawing.Color.Beige), ColorTranslator.ToOle(Drawing.Color.Bisque), ColorTranslator.ToOle(Drawing.Color.BlanchedAlmond), ColorTranslator.ToOle(Drawing.Color.Cornsilk), ColorTranslator.ToOle(Drawing.Color.FloralWhite), ColorTranslator.ToOle(Drawing.Color.Gainsboro), ColorTranslator.ToOle(Drawing.Color.GhostWhite), ColorTranslator.ToOle(Drawing.Color.Honeydew), ColorTranslator.ToOle(Drawing.Color.Ivory), ColorTranslator.ToOle(Drawing.Color.LavenderBlush), ColorTranslator.ToOle(Drawing.Color.Linen), ColorTranslator.ToOle(Drawing.Color.MintCream), ColorTranslator.ToOle(Drawing.Color.OldLace), ColorTranslator.ToOle(Drawing.Color.SeaShell), ColorTranslator.ToOle(Drawing.Color.Snow), ColorTranslator.ToOle(Drawing.Color.WhiteSmoke)
                        Gl.glBindTexture(Gl.GL_TEXTURE_2D, 16)
                    ' Any colour outside the listed groups falls back to texture 8, the same as
                    ' the yellow group.
                    Case Else
                        Gl.glBindTexture(Gl.GL_TEXTURE_2D, 8)
                End Select
                ' The symbol is a 6-by-6-degree quad centred on the station; the label starts 3
                ' degrees east, at the quad's right edge.
                Gl.glBegin(Gl.GL_QUADS)
                Gl.glColor4f(1, 1, 1, 1)
                Gl.glTexCoord2f(0, 0)
                Gl.glVertex3f(STATIONS(SubIndex).staPos.lon - 3, STATIONS(SubIndex).staPos.lat - 3, 0.008)
                Gl.glTexCoord2f(0, 1)
                Gl.glVertex3f(STATIONS(SubIndex).staPos.lon - 3, STATIONS(SubIndex).staPos.lat + 3, 0.008)
                Gl.glTexCoord2f(1, 1)
                Gl.glVertex3f(STATIONS(SubIndex).staPos.lon + 3, STATIONS(SubIndex).staPos.lat + 3, 0.008)
                Gl.glTexCoord2f(1, 0)
                Gl.glVertex3f(STATIONS(SubIndex).staPos.lon + 3, STATIONS(SubIndex).staPos.lat - 3, 0.008)
                Gl.glEnd()
                ' The selected station's label uses selectedfont, all others normalfont, each in
                ' the station's own colour.
                If STATIONS(SubIndex).staid = intSelectedSta Then
                    Call gl_DrawTextColored(STATIONS(SubIndex).StaName, STATIONS(SubIndex).staPos.lon + 3, STATIONS(SubIndex).staPos.lat, 0.017, STATIONS(SubIndex).staColor, selectedfont)
                Else
                    Call gl_DrawTextColored(STATIONS(SubIndex).StaName, STATIONS(SubIndex).staPos.lon + 3, STATIONS(SubIndex).staPos.lat, 0.017, STATIONS(SubIndex).staColor, normalfont)
                End If
            Next
        End If

        '***********************************************************************
        '****************Zeichnen der Satellitenbahnen**************************
        '***********************************************************************
        For SubIndex = 0 To UBound(SATELLITES)
            ' Checked inside the loop, so an empty satellite list leaves before any slot is read.
            If SATELLITES(0) Is Nothing Then Exit For
            intSat = SATELLITES(SubIndex).satid
            ' Texture 0 is bound so lines and footprints are drawn in flat colour.
            Gl.glBindTexture(Gl.GL_TEXTURE_2D, 0)
            ' Rows 0 through back size plus forward size are read, so the table must hold that
            ' many points for this satellite.
            For PointIndex = 1 To getsat(intSat).satBTrackSize + getsat(intSat).satFTrackSize
                ' satColor is decoded as an OLE colour, each byte scaled to 0..1. Example: 42495
                ' gives red 1, green 165/255 ≈ 0.65, blue 0.
                Gl.glColor3d((getsat(intSat).satColor And CLng(255)) / 255, (getsat(intSat).satColor \ &H100& And CLng(255)) / 255, (getsat(intSat).satColor \ &H10000 And CLng(255)) / 255)
                sngOld.X = sngTrackTable(intSat, PointIndex - 1).X
                sngOld.Y = sngTrackTable(intSat, PointIndex - 1).Y
                sngPos.X = sngTrackTable(intSat, PointIndex).X
                sngPos.Y = sngTrackTable(intSat, PointIndex).Y
                ' A jump of more than 216 degrees (60 % of 360) between neighbours is taken as a
                ' crossing of the ±180 edge, not a real move.
                If Abs(sngOld.X - sngPos.X) > 360 * 0.6 Then
                    ' Two clipped segments replace the long one. Example: old X = 179 and new X =
                    ' −179 give 179→181 at the right edge and −181→−179 at the left, each leaving
                    ' the map past the border.
                    If sngOld.X > 0 Then
                        Gl.glBegin(Gl.GL_LINES)
                        Gl.glVertex3f(sngOld.X, sngOld.Y, 0.015)
                        Gl.glVertex3f(sngPos.X + 360, sngPos.Y, 0.015)
                        Gl.glVertex3f(sngOld.X - 360, sngOld.Y, 0.015)
                        Gl.glVertex3f(sngPos.X, sngPos.Y, 0.015)
                        Gl.glEnd()
                    Else
                        Gl.glBegin(Gl.GL_LINES)
                        Gl.glVertex3f(sngOld.X, sngOld.Y, 0.015)
                        Gl.glVertex3f(sngPos.X - 360, sngPos.Y, 0.015)
                        Gl.glVertex3f(sngOld.X + 360, sngOld.Y, 0.015)
                        Gl.glVertex3f(sngPos.X, sngPos.Y, 0.015)
                        Gl.glEnd()
                    End If
                Else
                    Gl.glBegin(Gl.GL_LINES)
                    Gl.glVertex3f(sngOld.X, sngOld.Y, 0.015)
                    Gl.glVertex3f(sngPos.X, sngPos.Y, 0.015)
                    Gl.glEnd()
                End If
            Next PointIndex
            'Footprint zeichnen
            If getsat(intSat).satFootprint <> 0 Then 'Active if button "Plot footprint" is clicked/checked
                Gl.glBindTexture(Gl.GL_TEXTURE_2D, 0)

                ' Minimum elevation in degrees from the display settings box, converted to
                ' radians. Val reads text being typed as far as it is a number ("" gives 0), so
                ' the redraw goes on until the box's own check on Leave resets bad text.
                elWinkel = Val(frmDisplaySettings.txtFtpElevation.Text) * pi / 180

                ' With r = R/(R+h) and ε the minimum elevation, the three steps give cos λ =
                ' r·cos²ε + sin ε·√(1 − r²cos²ε), the cosine of arccos(r·cos ε) − ε, which is the
                ' central angle λ from the sub-satellite point to the footprint edge.
                SubRadius = cRadErde / (cRadErde + getsat(intSat).getGeodeticPos(dblSimulationTime).alt) * Cos(elWinkel)

                SubRadius = Sin(elWinkel) * Sqrt(1 - SubRadius * SubRadius)

                ' Example: ε = 0 and an altitude equal to the Earth radius give r = 0.5, so cos λ
                ' = 0.5 and the footprint reaches 60 degrees of arc.
                SubRadius = SubRadius + cRadErde / (cRadErde + getsat(intSat).getGeodeticPos(dblSimulationTime).alt) * Cos(elWinkel) * Cos(elWinkel)

                ' myrad2 is cos φ and Y2Winkel is sin|φ| for satellite latitude φ; the edge is
                ' computed as if the satellite were north of the equator and mirrored afterwards.
                myrad2 = Cos(getsat(intSat).getGeodeticPos(dblSimulationTime).lat * (pi / 180))
                Y2Winkel = Sin(Abs(getsat(intSat).getGeodeticPos(dblSimulationTime).lat) * (pi / 180))

                ' mydiff is the 360-degree shift for a duplicate of each footprint piece toward
                ' the opposite map edge. Example: at lon 170 an edge point at 190 also gets a copy
                ' at 190 − 360 = −170.
                If getsat(intSat).getGeodeticPos(dblSimulationTime).lon > 0 Then
                    mydiff = 2 * 180
                Else
                    mydiff = -2 * 180
                End If
                ' Only the selected satellite gets a translucent filled footprint; the outline
                ' loop below serves every satellite with footprints on.
                If intSat = intSelectedSat Then

                    'The footprint considering the perspective projection
                    For angle = 0 To 360 Step 2

                        ' Spherical law of cosines for azimuth a: sin(edge latitude) = sin|φ|·cos
                        ' λ + cos φ·sin λ·cos a, using √(1 − SubRadius²) = sin λ. Steps of 2
                        ' degrees give 181 points, the last repeating the first.
                        XWinkel = SubRadius * Y2Winkel + Sqrt(1 - SubRadius ^ 2) * myrad2 * Cos(angle * (pi / 180))
                        ' Rounding can push the value just above 1, where Acos returns NaN, so it
                        ' is clamped.
                        If XWinkel > 1 Then
                            XWinkel = 1
                        End If
                        ' ArcsinW is the edge point's angular distance from the pole on the
                        ' satellite's side.
                        ArcsinW = Acos(XWinkel)
                        If ArcsinW > pi Then
                            ArcsinW = Abs(ArcsinW - 2 * pi)
                        End If

                        ' Law of cosines solved for the longitude difference: cos Δlon = (cos λ −
                        ' sin|φ|·cos ArcsinW) / (cos φ·sin ArcsinW); ArccosW is Δlon in radians.
                        YWinkel = (SubRadius - Y2Winkel * Cos(ArcsinW)) / (myrad2 * Sin(ArcsinW))
                        If YWinkel > 1 Then
                            YWinkel = 1
                        End If
                        ArccosW = Acos(YWinkel)
                        ' At azimuth 0 and 360 the edge point lies on the satellite's meridian
                        ' when |sin φ| < cos λ, i.e. the pole is outside the footprint (Δlon 0);
                        ' otherwise the footprint covers the pole and the point is on the far
                        ' meridian (Δlon π).
                        If angle = 0 Or angle = 360 Then
                            If Abs(Sin(getsat(intSat).getGeodeticPos(dblSimulationTime).lat * (pi / 180))) < SubRadius Then
                                ArccosW = 0
                            Else
                                ArccosW = pi
                            End If
                        End If


                        ' Latitude is 90 minus the polar distance, negated for a southern
                        ' satellite to undo the mirroring.
                        mypos.Y = (pi / 2 - ArcsinW) * (180 / pi)
                        If getsat(intSat).getGeodeticPos(dblSimulationTime).lat < 0 Then
                            mypos.Y = -mypos.Y
                        End If
                        ' Azimuths 0..180 build the eastern half of the edge, 182..360 the western
                        ' half.
                        If angle <= 180 Then
                            mypos.X = getsat(intSat).getGeodeticPos(dblSimulationTime).lon + (ArccosW * (180 / pi))
                        Else
                            mypos.X = getsat(intSat).getGeodeticPos(dblSimulationTime).lon - (ArccosW * (180 / pi))
                        End If
                        ' Angle 0 only seeds tmppos2; each later step draws the piece between the
                        ' previous and current edge points.
                        If Not angle = 0 Then
                            ' Each channel becomes channel/1024 + 0.75, a pale tint between 0.75
                            ' and about 1.0, at alpha 0.2.
                            Gl.glColor4f(((getsat(intSat).satColor And CLng(255)) / 1024) + 0.75, ((getsat(intSat).satColor \ &H100& And CLng(255)) / 1024) + 0.75, ((getsat(intSat).satColor \ &H10000 And CLng(255)) / 1024) + 0.75, 0.2)

                            ' Pole outside the footprint: a thin triangle from the sub-satellite
                            ' point to the two edge points, plus its copy shifted by mydiff;
                            ' together they fill the disc.
                            If Abs(Sin(getsat(intSat).getGeodeticPos(dblSimulationTime).lat * (pi / 180))) < SubRadius Then
                                Gl.glBegin(Gl.GL_TRIANGLES)
                                Gl.glVertex3f(getsat(intSat).getGeodeticPos(dblSimulationTime).lon, getsat(intSat).getGeodeticPos(dblSimulationTime).lat, 0.014)
                                Gl.glVertex3f(tmppos2.X, tmppos2.Y, 0.01)
                                Gl.glVertex3f(mypos.X, mypos.Y, 0.01)
                                Gl.glVertex3f(getsat(intSat).getGeodeticPos(dblSimulationTime).lon - mydiff, getsat(intSat).getGeodeticPos(dblSimulationTime).lat, 0.014)
                                Gl.glVertex3f(tmppos2.X - mydiff, tmppos2.Y, 0.01)
                                Gl.glVertex3f(mypos.X - mydiff, mypos.Y, 0.01)
                                Gl.glEnd()
                            Else
                                ' Pole inside the footprint: the edge spans all longitudes, so
                                ' each piece is a quad from the edge to the map's top row (bottom
                                ' row in the south), again with a shifted copy.
                                Gl.glBegin(Gl.GL_QUADS)
                                If getsat(intSat).getGeodeticPos(dblSimulationTime).lat > 0 Then
                                    Gl.glVertex3f(mypos.X, 90, 0.01)
                                    Gl.glVertex3f(tmppos2.X, 90, 0.01)
                                    Gl.glVertex3f(tmppos2.X, tmppos2.Y, 0.01)
                                    Gl.glVertex3f(mypos.X, mypos.Y, 0.01)

                                    Gl.glVertex3f(mypos.X - mydiff, 90, 0.01)
                                    Gl.glVertex3f(tmppos2.X - mydiff, 90, 0.01)
                                    Gl.glVertex3f(tmppos2.X - mydiff, tmppos2.Y, 0.01)
                                    Gl.glVertex3f(mypos.X - mydiff, mypos.Y, 0.01)
                                Else
                                    Gl.glVertex3f(mypos.X, -90, 0.01)
                                    Gl.glVertex3f(tmppos2.X, -90, 0.01)
                                    Gl.glVertex3f(tmppos2.X, tmppos2.Y, 0.01)
                                    Gl.glVertex3f(mypos.X, mypos.Y, 0.01)

                                    Gl.glVertex3f(mypos.X - mydiff, -90, 0.01)
                                    Gl.glVertex3f(tmppos2.X - mydiff, -90, 0.01)
                                    Gl.glVertex3f(tmppos2.X - mydiff, tmppos2.Y, 0.01)
                                    Gl.glVertex3f(mypos.X - mydiff, mypos.Y, 0.01)
                                End If
                                Gl.glEnd()
                            End If
                        End If
                        tmppos2 = mypos
                    Next angle
                End If
                ' Outline pass: the same edge calculation, joining successive points with lines in
                ' the satellite's full colour at z 0.02, above the fill.
                For angle = 0 To 360 Step 2

                    XWinkel = SubRadius * Y2Winkel + Sqrt(1 - SubRadius ^ 2) * myrad2 * Cos(angle * (pi / 180))
                    If XWinkel > 1 Then
                        XWinkel = 1
                    End If
                    ArcsinW = Acos(XWinkel)
                    If ArcsinW > pi Then
                        ArcsinW = Abs(ArcsinW - 2 * pi)
                    End If

                    YWinkel = (SubRadius - Y2Winkel * Cos(ArcsinW)) / (myrad2 * Sin(ArcsinW))
                    If YWinkel > 1 Then
                        YWinkel = 1
                    End If
                    ArccosW = Acos(YWinkel)
                    If angle = 0 Or angle = 360 Then
                        If Abs(Sin(getsat(intSat).getGeodeticPos(dblSimulationTime).lat * (pi / 180))) < SubRadius Then
                            ArccosW = 0
                        Else
                            ArccosW = pi
                        End If
                    End If
                    mypos.Y = (pi / 2 - ArcsinW) * (180 / pi)
                    If getsat(intSat).getGeodeticPos(dblSimulationTime).lat < 0 Then
                        mypos.Y = -mypos.Y
                    End If
                    If angle <= 180 Then
                        mypos.X = getsat(intSat).getGeodeticPos(dblSimulationTime).lon + (ArccosW * (180 / pi))
                    Else
                        mypos.X = getsat(intSat).getGeodeticPos(dblSimulationTime).lon - (ArccosW * (180 / pi))
                    End If

                    If Not angle = 0 Then
                        Gl.glColor3d((getsat(intSat).satColor And CLng(255)) / 255, (getsat(intSat).satColor \ &H100& And CLng(255)) / 255, (getsat(intSat).satColor \ &H10000 And CLng(255)) / 255)
                        Gl.glBegin(Gl.GL_LINES)
                        Gl.glVertex3f(tmppos2.X, tmppos2.Y, 0.02)
                        Gl.glVertex3f(mypos.X, mypos.Y, 0.02)
                        ' The shifted copy makes the part of the outline beyond ±180 appear at the
                        ' opposite edge.
                        Gl.glVertex3f(tmppos2.X - mydiff, tmppos2.Y, 0.02)
                        Gl.glVertex3f(mypos.X - mydiff, mypos.Y, 0.02)
                        Gl.glEnd()
                    End If
                    tmppos2 = mypos

                Next angle

            End If
        Next SubIndex

        '***********************************************************************
        '****************Zeichnen der Satellitposition**************************
        '***********************************************************************
        For SubIndex = 0 To UBound(SATELLITES)
            If SATELLITES(0) Is Nothing Then Exit For
            intSat = SATELLITES(SubIndex).satid
            ' Texture 4 is used while blnEclipse is set for the satellite, texture 3 otherwise.
            If blnEclipse(intSat) = True Then
                Gl.glBindTexture(Gl.GL_TEXTURE_2D, 4)
            Else
                Gl.glBindTexture(Gl.GL_TEXTURE_2D, 3)
            End If
            Gl.glColor4f(1, 1, 1, 1)
            Gl.glBegin(Gl.GL_QUADS)
            Gl.glTexCoord2f(0, 0)
            Gl.glVertex3f(getsat(intSat).getGeodeticPos(dblSimulationTime).lon - 3, getsat(intSat).getGeodeticPos(dblSimulationTime).lat - 3, 0.1)
            Gl.glTexCoord2f(0, 1)
            Gl.glVertex3f(getsat(intSat).getGeodeticPos(dblSimulationTime).lon - 3, getsat(intSat).getGeodeticPos(dblSimulationTime).lat + 3, 0.1)
            Gl.glTexCoord2f(1, 1)
            Gl.glVertex3f(getsat(intSat).getGeodeticPos(dblSimulationTime).lon + 3, getsat(intSat).getGeodeticPos(dblSimulationTime).lat + 3, 0.1)
            Gl.glTexCoord2f(1, 0)
            Gl.glVertex3f(getsat(intSat).getGeodeticPos(dblSimulationTime).lon + 3, getsat(intSat).getGeodeticPos(dblSimulationTime).lat - 3, 0.1)
            Gl.glEnd()

            ' With blnManeuver set, a second 6-by-6-degree symbol is stacked directly below the
            ' icon, from 9 to 3 degrees south of it.
            If blnManeuver(intSat) = True Then
                Gl.glBindTexture(Gl.GL_TEXTURE_2D, 9)
                Gl.glColor4f(1, 1, 1, 1)
                Gl.glBegin(Gl.GL_QUADS)
                Gl.glTexCoord2f(0, 0)
                Gl.glVertex3f(getsat(intSat).getGeodeticPos(dblSimulationTime).lon - 3, getsat(intSat).getGeodeticPos(dblSimulationTime).lat - 9, 0.1)
                Gl.glTexCoord2f(0, 1)
                Gl.glVertex3f(getsat(intSat).getGeodeticPos(dblSimulationTime).lon - 3, getsat(intSat).getGeodeticPos(dblSimulationTime).lat - 3, 0.1)
                Gl.glTexCoord2f(1, 1)
                Gl.glVertex3f(getsat(intSat).getGeodeticPos(dblSimulationTime).lon + 3, getsat(intSat).getGeodeticPos(dblSimulationTime).lat - 3, 0.1)
                Gl.glTexCoord2f(1, 0)
                Gl.glVertex3f(getsat(intSat).getGeodeticPos(dblSimulationTime).lon + 3, getsat(intSat).getGeodeticPos(dblSimulationTime).lat - 9, 0.1)
                Gl.glEnd()
            End If
            ' Labels start 4 degrees east of the satellite at z 0.2; the selected satellite uses
            ' selectedfont.
            If intSat = intSelectedSat Then
                Call gl_DrawTextColored(getsat(intSat).SatName, getsat(intSat).getGeodeticPos(dblSimulationTime).lon + 4, getsat(intSat).getGeodeticPos(dblSimulationTime).lat, 0.2, CInt(getsat(intSat).satColor), selectedfont)
            Else
                Call gl_DrawTextColored(getsat(intSat).SatName, getsat(intSat).getGeodeticPos(dblSimulationTime).lon + 4, getsat(intSat).getGeodeticPos(dblSimulationTime).lat, 0.2, CInt(getsat(intSat).satColor), normalfont)
            End If
        Next SubIndex

        '***********************************************************************
        '****************Verarbeitung der Funkverbindungen**********************
        '***********************************************************************
        If Not LINKS(0) Is Nothing Then
            ' The selected link is stored in the form field Link; markers are drawn only for that
            ' link, at both of its ends.
            Link = getLink(intSelectedLink)

            ' Each end marker is a 3-by-12-degree quad from 2 to 14 degrees north of its point,
            ' using texture 11 tinted with that end's colour.
            Gl.glBindTexture(Gl.GL_TEXTURE_2D, 11)
            Gl.glColor3d((Link.sat.satColor And CLng(255)) / 255, (Link.sat.satColor \ &H100& And CLng(255)) / 255, (Link.sat.satColor \ &H10000 And CLng(255)) / 255)
            lonlatPos = Link.sat.getGeodeticPos(dblSimulationTime)
            ' The two texture-coordinate layouts show texture 11 in two orientations; the
            ' satellite end gets the first for Downlink and ISL and the second for any other link
            ' type.
            If Link.linkType = "Downlink" Or Link.linkType = "ISL" Then
                Gl.glBegin(Gl.GL_QUADS)
                Gl.glTexCoord2f(0, 0)
                Gl.glVertex3f(lonlatPos.lon - 1, lonlatPos.lat + 2, 0.1)
                Gl.glTexCoord2f(1, 0)
                Gl.glVertex3f(lonlatPos.lon - 1, lonlatPos.lat + 14, 0.1)
                Gl.glTexCoord2f(1, 1)
                Gl.glVertex3f(lonlatPos.lon + 2, lonlatPos.lat + 14, 0.1)
                Gl.glTexCoord2f(0, 1)
                Gl.glVertex3f(lonlatPos.lon + 2, lonlatPos.lat + 2, 0.1)
                Gl.glEnd()
            Else
                Gl.glBegin(Gl.GL_QUADS)
                Gl.glTexCoord2f(1, 0)
                Gl.glVertex3f(lonlatPos.lon - 2, lonlatPos.lat + 2, 0.1)
                Gl.glTexCoord2f(0, 0)
                Gl.glVertex3f(lonlatPos.lon - 2, lonlatPos.lat + 14, 0.1)
                Gl.glTexCoord2f(0, 1)
                Gl.glVertex3f(lonlatPos.lon + 1, lonlatPos.lat + 14, 0.1)
                Gl.glTexCoord2f(1, 1)
                Gl.glVertex3f(lonlatPos.lon + 1, lonlatPos.lat + 2, 0.1)
                Gl.glEnd()
            End If
            ' For ISL the far end is the second satellite, otherwise the station; its position and
            ' colour set the second marker.
            If Not Link.linkType = "ISL" Then
                X = Link.Sta.staPos.lon
                Y = Link.Sta.staPos.lat
                intTempcolor = Link.Sta.staColor
            Else
                X = Link.Sat2.getGeodeticPos(dblSimulationTime).lon
                Y = Link.Sat2.getGeodeticPos(dblSimulationTime).lat
                intTempcolor = Link.Sat2.satColor
            End If
            Gl.glColor3d((intTempcolor And CLng(255)) / 255, (intTempcolor \ &H100& And CLng(255)) / 255, (intTempcolor \ &H10000 And CLng(255)) / 255)
            ' Uplink gives the station end the first orientation; every other type gives the far
            ' end the second, so the two ends of a Downlink or ISL link differ.
            If Link.linkType = "Uplink" Then
                Gl.glBegin(Gl.GL_QUADS)
                Gl.glTexCoord2f(0, 0)
                Gl.glVertex3f(X - 1, Y + 2, 0.1)
                Gl.glTexCoord2f(1, 0)
                Gl.glVertex3f(X - 1, Y + 14, 0.1)
                Gl.glTexCoord2f(1, 1)
                Gl.glVertex3f(X + 2, Y + 14, 0.1)
                Gl.glTexCoord2f(0, 1)
                Gl.glVertex3f(X + 2, Y + 2, 0.1)
                Gl.glEnd()
            Else
                Gl.glBegin(Gl.GL_QUADS)
                Gl.glTexCoord2f(1, 0)
                Gl.glVertex3f(X - 2, Y + 2, 0.1)
                Gl.glTexCoord2f(0, 0)
                Gl.glVertex3f(X - 2, Y + 14, 0.1)
                Gl.glTexCoord2f(0, 1)
                Gl.glVertex3f(X + 1, Y + 14, 0.1)
                Gl.glTexCoord2f(1, 1)
                Gl.glVertex3f(X + 1, Y + 2, 0.1)
                Gl.glEnd()
            End If
        End If
        ' DoEvents lets pending window messages be handled before the frame is completed.
        System.Windows.Forms.Application.DoEvents()
        ' glFinish waits until all queued GL commands have completed before SwapBuffers shows the
        ' back buffer on the device context m_intptrHandler.
        Gl.glFinish()
        Gdi.SwapBuffers(m_intptrHandler)
    End Sub

#End Region 'Procedure GL_DRAW_2D

End Class
