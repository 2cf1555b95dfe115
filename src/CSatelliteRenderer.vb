' Draws a satellite with OpenGL from its model: the body mesh, optional labelled axes, mountpoint
' markers, each antenna on a pole made of two extension meshes, and each accessory. InitSatellite
' must run first; until then DrawSatellite and setBoundingSphere return without doing anything.
' Meshes are looked up by type name in Meshes or LowMeshes, depending on the detail flag. Every
' part is placed at its model position multiplied by relativeScale, which setBoundingSphere
' derives from getSatelliteBoundingSphere. InitFonts is needed only for the axis labels.
Imports Tao.OpenGl

Friend Class CSatelliteRenderer

    Private satellite As CSatellite
    Private satelliteModel As CSatelliteModel
    Private additionalAntenna As CAntenna

    Private SatBody As CMesh
    Private SatAccessory As CMesh
    Private SatExtension1 As CMesh
    Private SatExtension2 As CMesh
    Private SatAntenna As CMesh

    Private bInitialized As Boolean
    Private bFontsInitialized As Boolean
    ''' <summary>
    ''' relativeScale multiplies every mesh scale and placement when drawing; it starts at 1 and
    ''' only setBoundingSphere changes it.
    ''' </summary>
    Private normalfont As Int64, selectedfont As Int64, relativeScale As Single

    Private bShowMountpoints As Boolean
    Private bLowDetail As Boolean
    Private bDrawAxis As Boolean
    Private bRotateSatellite As Boolean
    Private bDrawAntAccOrientationVectors As Boolean

    ''' <summary>
    ''' Length of each drawn axis as a multiple of the scaled body's largest X offset.
    ''' </summary>
    Private axisFactor As Double

    Sub Class_Initialize_Renamed()
        bInitialized = False
        bFontsInitialized = False
        bShowMountpoints = False
        relativeScale = 1.0#
        bLowDetail = False
        bDrawAxis = False
        axisFactor = 2.5#
        bRotateSatellite = True
    End Sub
    Public Sub New()
        Class_Initialize_Renamed()
    End Sub

    Public Sub setAxisFactor(ByRef f As Double)
        Me.axisFactor = f
    End Sub

    ''' <summary>
    ''' gl_BuildFont2D fills both font handles through ByRef; only normalfont is used here, for axis
    ''' labels.
    ''' </summary>
    Public Sub InitFonts(ByRef p As PictureBox)
        gl_BuildFont2D(p, normalfont, selectedfont)
        bFontsInitialized = True
    End Sub

    ''' <summary>
    ''' Chooses relativeScale so the drawn satellite fits a sphere of the given radius; e.g. radius
    ''' 5 with a natural bounding radius of 20 gives 0.25.
    ''' </summary>
    Public Sub setBoundingSphere(ByRef radius As Double, Optional ByRef includeAntennas As Boolean = True, Optional ByRef includeAccessories As Boolean = True)
        If Not bInitialized Then
            Exit Sub
        End If
        relativeScale = radius / getSatelliteBoundingSphere(includeAntennas, includeAccessories)
    End Sub

    ''' <summary>
    ''' additionalAntenna may be Nothing; when it is set, it is drawn as index 0, ahead of the
    ''' satellite's own antennas.
    ''' </summary>
    Friend Sub InitSatellite(ByRef sat As CSatellite, _
                             ByRef addAntenna As CAntenna, _
                             ByRef showMountpoints As Boolean, _
                             ByRef lowDetail As Boolean, _
                             ByRef drawAxis As Boolean, _
                             Optional ByRef drawAntAccOrientationVectors As Boolean = False, _
                             Optional ByRef rotateSatellite As Boolean = True)


        ' initialisiere das zeichnen eines Satelliten
        ' beim Aufruf werden mehrere Parameter dazu gegeben, die das Aussehen des Satelliten be_
        'stimmen

        Me.satelliteModel = sat.getModel()
        Me.additionalAntenna = addAntenna
        Me.satellite = sat

        Me.bShowMountpoints = showMountpoints
        Me.bLowDetail = lowDetail
        Me.bDrawAxis = drawAxis
        Me.bDrawAntAccOrientationVectors = drawAntAccOrientationVectors
        Me.bRotateSatellite = rotateSatellite

        If lowDetail Then
            Me.SatBody = satelliteModel.meshLow
        Else
            Me.SatBody = satelliteModel.mesh
        End If

        Me.bInitialized = True
    End Sub

    ''' <summary>
    ''' Radius, in unscaled model units, of an origin-centred sphere holding the body and, if asked,
    ''' the antennas and accessories. For each part it adds the distance of the part's placement
    ''' point from the origin to the part mesh's own bounding radius and keeps the largest. Antennas
    ''' are measured at the tip of their pole: position plus unit direction times poleLength ×
    ''' maxPoleLength. The lookups overwrite the SatAntenna and SatAccessory fields.
    ''' </summary>
    Public Function getSatelliteBoundingSphere(Optional ByRef includeAntennas As Boolean = True, Optional ByRef includeAccessories As Boolean = True) As Double


        Dim Acc As CAntenna
        Dim i As Short
        Dim maxRadius As Double
        Dim tempRadius As Double

        Dim arm As New CVector
        Dim dirAntenna As CVector
        Dim dirPole As New CVector

        dirAntenna = New CVector

        maxRadius = Me.SatBody.getBoundingSphere()

        If includeAntennas Then
            ' Index 0 stands for additionalAntenna, which is why the loop runs to getAntennaCount;
            ' the satellite's antennas are 1-based.
            For i = 0 To satellite.getAntennaCount()
                If i = 0 Then
                    Acc = additionalAntenna
                Else
                    Acc = satellite.getAntenna(i)
                End If
                If Not Acc Is Nothing Then

                    dirAntenna.Copy(Acc.dirOriginal)
                    dirAntenna.Normalize()
                    dirPole = dirAntenna.ScaledCopy(Acc.poleLength * satelliteModel.maxPoleLength)

                    If bLowDetail Then
                        ' Parabolic Lens antennas use the Circular Parabolic mesh here and in
                        ' DrawSatellite.
                        If Acc.antennaType = "Parabolic Lens" Then
                            SatAntenna = LowMeshes("Circular Parabolic")
                        Else
                            SatAntenna = LowMeshes(Acc.antennaType)
                        End If
                    Else
                        If Acc.antennaType = "Parabolic Lens" Then
                            SatAntenna = Meshes("Circular Parabolic")
                        Else
                            SatAntenna = Meshes(Acc.antennaType)
                        End If
                    End If

                    arm.SetCoords(Acc.Pos.X + dirPole.X, Acc.Pos.Y + dirPole.Y, Acc.Pos.Z + dirPole.Z)
                    tempRadius = arm.Length() + SatAntenna.getBoundingSphere()

                    If tempRadius > maxRadius Then
                        maxRadius = tempRadius
                    End If
                End If
            Next i
        End If

        If includeAccessories Then

            For i = 1 To satellite.getAccessoryCount()
                Acc = satellite.getAccessory(i)
                If Not Acc Is Nothing Then
                    If bLowDetail Then
                        SatAccessory = LowMeshes(Acc.antennaType)
                    Else
                        SatAccessory = Meshes(Acc.antennaType)
                    End If
                    arm.SetCoords(Acc.Pos.X, Acc.Pos.Y, Acc.Pos.Z)
                    tempRadius = arm.Length() + SatAccessory.getBoundingSphere()

                    If tempRadius > maxRadius Then
                        maxRadius = tempRadius
                    End If
                End If
            Next i

        End If

        Return maxRadius
    End Function

    ''' <summary>
    ''' Works inside a pushed modelview matrix so rotations and part transforms don't reach the
    ''' caller.
    ''' </summary>
    Public Sub DrawSatellite()


        If Not bInitialized Then
            Exit Sub
        End If

        Dim Acc As CAntenna
        Dim arm As CVector
        Dim i As Short
        Dim shiftdist, maxShowedPole As Double
        Dim scaleFactor As Double

        Gl.glDisable(Gl.GL_COLOR_MATERIAL)

        Gl.glMatrixMode(Gl.GL_MODELVIEW)
        Gl.glPushMatrix()

        ' Because OpenGL post-multiplies, model vertices are turned −90° about X first, then −90°
        ' about Y.
        If bRotateSatellite Then
            'satelliteItem abwärtskompatibel machen
            Gl.glRotatef(-90, 0.0!, 1.0!, 0.0!)
            Gl.glRotatef(-90, 1.0!, 0.0!, 0.0!)
        End If

        ' Körper des Satelliten

        SatBody.blighting = True
        SatBody.bNormals = False
        SatBody.bTextured = True
        SatBody.setScale(relativeScale, relativeScale, relativeScale)
        SatBody.Draw3DSModel()

        SatBody.setScale(1.0, 1.0, 1.0)

        If bDrawAxis Then
            Gl.glDisable(Gl.GL_LIGHTING)
            Gl.glDisable(Gl.GL_TEXTURE_2D)
            ' Axis length follows the drawn body: relativeScale 0.5, max X offset 4 and axisFactor
            ' 2.5 give s = 5, with labels at 7. Lighting and texturing are off while the lines are
            ' drawn so they show their plain colours.
            Dim s As Double = relativeScale * Me.SatBody.getMaxXOffset() * axisFactor
            Dim e As Double = s + 2.0#

            Gl.glBegin(Gl.GL_LINES)
            Gl.glColor3f(1.0#, 0.0#, 0.0#)
            Gl.glVertex3f(0.0!, 0.0!, 0.0!)
            Gl.glVertex3f(s, 0.0!, 0.0!)
            Gl.glColor3f(0.0#, 1.0#, 0.0#)
            Gl.glVertex3f(0.0!, 0.0!, 0.0!)
            Gl.glVertex3f(0.0!, s, 0.0!)
            Gl.glColor3f(0.0#, 0.0#, 1.0#)
            Gl.glVertex3f(0.0!, 0.0!, 0.0!)
            Gl.glVertex3f(0.0!, 0.0!, s)
            Gl.glEnd()
            ' Labels are drawn only after InitFonts has set the font handles.
            If bFontsInitialized Then
                gl_DrawTextColored("X ", e, 0.0#, 0.0#, RGB(255, 0, 0), normalfont)
                gl_DrawTextColored("Y ", 0.0#, e, 0.0#, RGB(0, 255, 0), normalfont)
                gl_DrawTextColored("Z ", 0.0#, 0.0#, e, RGB(0, 0, 255), normalfont)
            End If
            Gl.glEnable(Gl.GL_LIGHTING)
            Gl.glEnable(Gl.GL_TEXTURE_2D)
        End If


        'Sub Arm

        arm = New CVector
        ' Mountpoints are drawn unlit, and their positions are multiplied by relativeScale in step
        ' with the mesh scale so the markers stay on the scaled body.
        If bShowMountpoints Then
            If bLowDetail Then
                SatAccessory = LowMeshes("Mountpoint")
            Else
                SatAccessory = Meshes("Mountpoint")
            End If

            SatAccessory.blighting = False
            SatAccessory.bNormals = False
            SatAccessory.bTextured = True
            SatAccessory.setScale(relativeScale, relativeScale, relativeScale)

            For i = 0 To satelliteModel.numMountpoints - 1

                arm.Copy(satelliteModel(i).Pos)
                arm.ScalarMult(relativeScale)
                SatAccessory.setPosition(arm.X, arm.Y, arm.Z)

                SatAccessory.setDirectionAndUpVector(satelliteModel(i).dir, satelliteModel(i).up)

                SatAccessory.Draw3DSModel()

            Next i

            ' Restores unit scale so a later draw of this mesh object does not inherit this one.
            SatAccessory.setScale(1.0, 1.0, 1.0)
        End If

        Dim pos As New CVector
        Dim dirAntenna As New CVector
        Dim dirPole As New CVector
        Dim dirExtension As New CVector


        If bLowDetail Then
            SatExtension1 = LowMeshes("Extension1")
        Else
            SatExtension1 = Meshes("Extension1")
        End If
        SatExtension1.blighting = True
        SatExtension1.bNormals = False
        SatExtension1.bTextured = True

        If bLowDetail Then
            SatExtension2 = LowMeshes("Extension2")
        Else
            SatExtension2 = Meshes("Extension2")
        End If
        SatExtension2.blighting = True
        SatExtension2.bNormals = False
        SatExtension2.bTextured = True

        ' These X offsets serve as the unscaled lengths of the two extension meshes in the pole
        ' arithmetic below.
        Dim maxShowedExtension1 As Single = SatExtension1.getMaxXOffset()
        Dim maxShowedExtension2 As Single = SatExtension2.getMaxXOffset()

        For i = 0 To satellite.getAntennaCount()
            If i = 0 Then
                Acc = additionalAntenna
            Else
                Acc = satellite.getAntenna(i)
            End If
            If Not Acc Is Nothing Then
                dirAntenna.Copy(Acc.dirOriginal)
                dirAntenna.Normalize()
                If Acc.poleLength > 0 Then
                    'Achtung hier eigentlich erstmal das dirAntenna rotieren etz und_
                    'mit der Länge des Poles MUltiplizieren
                    'ausserdem genauen Pole radius angeben
                    maxShowedExtension1 = SatExtension1.getMaxXOffset()
                End If
                ' A pole longer than Extension2 is built by stretching Extension1 along X to cover
                ' the excess, with an unscaled Extension2 after it; a shorter pole uses Extension2
                ' alone, shrunk. E.g. pole 10, Extension2 4, Extension1 2: shiftdist 3, Extension1
                ' drawn 6 long, Extension2 from 6 to 10. Pole 2: shiftdist 0, scaleFactor 0.5.
                maxShowedPole = Acc.poleLength * satelliteModel.maxPoleLength
                If maxShowedPole > maxShowedExtension2 Then
                    shiftdist = (maxShowedPole - maxShowedExtension2) / maxShowedExtension1
                    scaleFactor = 1
                Else
                    shiftdist = 0
                    scaleFactor = maxShowedPole / maxShowedExtension2
                End If

                ' dirPole puts the antenna at the pole tip; dirExtension marks where Extension1
                ' ends and Extension2 begins.
                dirPole = dirAntenna.ScaledCopy(maxShowedPole)
                dirExtension = dirAntenna.ScaledCopy(shiftdist * SatExtension1.getMaxXOffset())

                If bLowDetail Then
                    If Acc.antennaType = "Parabolic Lens" Then
                        SatAntenna = LowMeshes("Circular Parabolic")
                    Else
                        SatAntenna = LowMeshes(Acc.antennaType)
                    End If
                Else
                    If Acc.antennaType = "Parabolic Lens" Then
                        SatAntenna = Meshes("Circular Parabolic")
                    Else
                        SatAntenna = Meshes(Acc.antennaType)
                    End If
                End If

                SatAntenna.blighting = True
                SatAntenna.bNormals = False
                SatAntenna.bTextured = True
                ' Extensions are drawn only for a positive poleLength and follow dirOriginal and
                ' upOriginal.
                If Acc.poleLength > 0 Then
                    'hier zwei extensions berücksichtigen
                    If shiftdist > 0 Then
                        pos.Copy(Acc.Pos)
                        pos.ScalarMult(relativeScale)
                        SatExtension1.setPosition(pos.X, pos.Y, pos.Z)
                        SatExtension1.setDirectionAndUpVector(Acc.dirOriginal, Acc.upOriginal)
                        SatExtension1.setScale(shiftdist * relativeScale, relativeScale, relativeScale)

                        SatExtension1.Draw3DSModel()
                        SatExtension1.setScale(1.0, 1.0, 1.0)
                    End If
                    pos.Copy(Acc.Pos)
                    pos.Add(dirExtension)
                    pos.ScalarMult(relativeScale)
                    SatExtension2.setPosition(pos.X, pos.Y, pos.Z)
                    SatExtension2.setDirectionAndUpVector(Acc.dirOriginal, Acc.upOriginal)
                    SatExtension2.setScale(scaleFactor * relativeScale, relativeScale, relativeScale)
                    SatExtension2.Draw3DSModel()
                    SatExtension2.setScale(1.0, 1.0, 1.0)
                End If

                pos.Copy(Acc.Pos)
                pos.Add(dirPole)
                pos.ScalarMult(relativeScale)
                SatAntenna.setPosition(pos.X, pos.Y, pos.Z)

                ' The antenna mesh is oriented by dirAntenna and up, not by the pole's original
                ' vectors, so it can point away from its pole.
                SatAntenna.setDirectionAndUpVector(Acc.dirAntenna, Acc.up)
                SatAntenna.setScale(relativeScale, relativeScale, relativeScale)
                SatAntenna.Draw3DSModel()

                SatAntenna.setScale(1.0, 1.0, 1.0)

                If bDrawAntAccOrientationVectors Then
                    drawOrientationVectors(pos, Acc)
                End If

            End If
        Next i

        ' Accessories are 1-based and sit directly at their position, with no pole.
        For i = 1 To satellite.getAccessoryCount()

            Acc = satellite.getAccessory(i)
            If bLowDetail Then
                SatAccessory = LowMeshes(Acc.antennaType)
            Else
                SatAccessory = Meshes(Acc.antennaType)
            End If

            SatAccessory.blighting = True
            SatAccessory.bNormals = False
            SatAccessory.bTextured = True

            pos.Copy(Acc.Pos)
            pos.ScalarMult(relativeScale)
            SatAccessory.setPosition(pos.X, pos.Y, pos.Z)
            SatAccessory.setDirectionAndUpVector(Acc.dirAntenna, Acc.up)
            SatAccessory.setScale(relativeScale, relativeScale, relativeScale)
            SatAccessory.Draw3DSModel()
            SatAccessory.setScale(1.0, 1.0, 1.0)

            If bDrawAntAccOrientationVectors Then
                drawOrientationVectors(pos, Acc)
            End If

        Next i

        ' After the pop, lighting and texturing are left disabled whatever their state was before
        ' this call.
        Gl.glPopMatrix()

        Gl.glDisable(Gl.GL_LIGHTING)
        Gl.glDisable(Gl.GL_TEXTURE_2D)

    End Sub
    ''' <summary>
    ''' Draws 20-unit lines from the scaled part position: red for dirAntenna, green for up, and
    ''' grey for dirOriginal and upOriginal. The length is not multiplied by relativeScale.
    ''' </summary>
    Private Sub drawOrientationVectors(ByRef Pos As CVector, ByRef antenna As CAntenna)
        Gl.glDisable(Gl.GL_LIGHTING)
        Gl.glDisable(Gl.GL_TEXTURE_2D)
        'draw an arm vector from the center of the mesh
        Gl.glBegin(Gl.GL_LINES)
        Gl.glColor3f(1.0#, 0.0#, 0.0#)
        Gl.glVertex3f(Pos.X, Pos.Y, Pos.Z)
        Gl.glVertex3f(Pos.X + antenna.dirAntenna.X * 20, Pos.Y + antenna.dirAntenna.Y * 20, Pos.Z + antenna.dirAntenna.Z * 20)

        Gl.glColor3f(0.3!, 0.3!, 0.3!)
        Gl.glVertex3f(Pos.X, Pos.Y, Pos.Z)
        Gl.glVertex3f(Pos.X + antenna.dirOriginal.X * 20, Pos.Y + antenna.dirOriginal.Y * 20, Pos.Z + antenna.dirOriginal.Z * 20)
        Gl.glColor3f(0.0#, 1.0#, 0.0#)
        Gl.glVertex3f(Pos.X, Pos.Y, Pos.Z)
        Gl.glVertex3f(Pos.X + antenna.up.X * 20, Pos.Y + antenna.up.Y * 20, Pos.Z + antenna.up.Z * 20)
        Gl.glColor3f(0.3!, 0.3!, 0.3!)
        Gl.glVertex3f(Pos.X, Pos.Y, Pos.Z)
        Gl.glVertex3f(Pos.X + antenna.upOriginal.X * 20, Pos.Y + antenna.upOriginal.Y * 20, Pos.Z + antenna.upOriginal.Z * 20)
        Gl.glEnd()
        Gl.glEnable(Gl.GL_LIGHTING)
        Gl.glEnable(Gl.GL_TEXTURE_2D)

    End Sub

    ''' <summary>
    ''' These setters change display flags without re-running InitSatellite, and the next
    ''' DrawSatellite uses them.
    ''' </summary>
    Public WriteOnly Property drawAntAccOrientationVectors() As Boolean
        Set(ByVal value As Boolean)
            bDrawAntAccOrientationVectors = value
        End Set
    End Property

    Public WriteOnly Property drawAxes() As Boolean
        Set(ByVal value As Boolean)
            bDrawAxis = value
        End Set
    End Property


    Public WriteOnly Property drawMountpoints() As Boolean
        Set(ByVal value As Boolean)
            bShowMountpoints = value
        End Set
    End Property

End Class
