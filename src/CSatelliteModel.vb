''' <summary>
''' Loads a satellite definition from an XML element. Its attributes supply the name, the mesh files
''' and the maximum pole length, and each mountpoint child supplies a position, direction and up
''' vector plus rotation and visibility limits. Load checks each value as it reads it and raises an
''' error at the first missing or inconsistent one. ReadXMLVector fills the three vectors of each
''' mountpoint, and the default property then returns the stored mountpoints by index.
''' </summary>
Class CSatelliteModel
    ''' <summary>
    ''' Indexed by the position of each mountpoint element among all of the satellite's child nodes,
    ''' not by a running count of mountpoints.
    ''' </summary>
    Private m_mountpoints() As basDeclaration.tMountpoint

    Public maxPoleLength As Single
    Public numMountpoints As Int16
    Public name As String
    Public mesh As New CMesh
    Public meshLow As New CMesh
    Public Sub Load(ByRef satelliteNode As Xml.XmlElement)
        Dim hasAtts As Int16    'bit field
        Dim hasAttsLow As Boolean
        Dim hasFault As Boolean
        Dim dir As Xml.XmlElement
        Dim up As Xml.XmlElement
        Dim pos As Xml.XmlElement
        Dim angle As Double

        Dim meshPath As String = ""
        Dim meshPathLow As String = ""
        If Not satelliteNode.Attributes.GetNamedItem("name") Is Nothing Then
            name = Trim(satelliteNode.Attributes.GetNamedItem("name").Value)
            hasAtts = hasAtts Or 1S
        End If
        If Not satelliteNode.Attributes.GetNamedItem("file_highdetail") Is Nothing Then
            meshPath = Trim(satelliteNode.Attributes.GetNamedItem("file_highdetail").Value)
            hasAtts = hasAtts Or 2S
        End If
        If Not satelliteNode.Attributes.GetNamedItem("file_lowdetail") Is Nothing Then
            meshPathLow = Trim(satelliteNode.Attributes.GetNamedItem("file_lowdetail").Value)
            hasAttsLow = True
        End If
        If Not satelliteNode.Attributes.GetNamedItem("maxPoleLength") Is Nothing Then
            maxPoleLength = CSng(Trim(satelliteNode.Attributes.GetNamedItem("maxPoleLength").Value))
            hasAtts = hasAtts Or 4S
        End If
        ' Only 7 passes, which needs name, file_highdetail and maxPoleLength. A node without
        ' maxPoleLength gives 1 Or 2 = 3 and raises an error. file_lowdetail is tracked separately
        ' as optional.
        If Not hasAtts = 7 Then
            Err.Raise(vbObjectError + 513, "CSatelliteModel.Load", "satellite tag attribute(s) missing")
        End If
        If satelliteNode.ChildNodes.Count = 0 Then
            Err.Raise(vbObjectError + 513, "CSatelliteModel.Load", "satellite has no mountpoints")
        End If

        'check mountpoint primitives
        Dim i As Int16
        For i = 0 To satelliteNode.ChildNodes.Count - 1
            Dim child As Xml.XmlElement = CType(satelliteNode.ChildNodes.Item(i), Xml.XmlElement)
            If child.Name = "mountpoint" Then
                ' Sizing the array to index i keeps it aligned with child positions, so a
                ' non-mountpoint child before this one leaves an unset entry at its own index.
                ReDim Preserve m_mountpoints(i)
                ' The first three child nodes are taken as pos, dir and up by their order, not by
                ' their tag names.
                pos = CType(child.ChildNodes(0), Xml.XmlElement)
                dir = CType(child.ChildNodes(1), Xml.XmlElement)
                up = CType(child.ChildNodes(2), Xml.XmlElement)

                'set pos,dir and up of mount point
                m_mountpoints(i).Pos = New CVector
                m_mountpoints(i).dir = New CVector
                m_mountpoints(i).up = New CVector

                ' ReadXMLVector returns True on failure, so the Or chain ends up True if any of
                ' the three vectors lacks a component.
                hasFault = ReadXMLVector(pos, m_mountpoints(i).Pos)
                hasFault = hasFault Or ReadXMLVector(dir, m_mountpoints(i).dir)
                hasFault = hasFault Or ReadXMLVector(up, m_mountpoints(i).up)
                If hasFault Then
                    Err.Raise(vbObjectError + 513, "CSatelliteModel.Load", "mountpoint pos/dir/up vector definition is invalid")
                End If

                ' Normalizing to unit length makes the later angle check depend only on direction.
                m_mountpoints(i).dir.Normalize()
                m_mountpoints(i).up.Normalize()

                'check if we have all mountpoint information
                hasAtts = 0
                ' The bit field is reused after being cleared, now with five bits for the five
                ' required mountpoint attributes, so 31 means all of them are present.
                If Not child.Attributes.GetNamedItem("name") Is Nothing Then
                    m_mountpoints(i).name = child.Attributes.GetNamedItem("name").Value
                    hasAtts = hasAtts Or 1S
                End If
                If Not child.Attributes.GetNamedItem("maxRotVert") Is Nothing Then
                    m_mountpoints(i).maxRotVert = CDbl(child.Attributes.GetNamedItem("maxRotVert").Value)
                    hasAtts = hasAtts Or 2S
                End If
                If Not child.Attributes.GetNamedItem("maxRotHor") Is Nothing Then
                    m_mountpoints(i).maxRotHor = CDbl(child.Attributes.GetNamedItem("maxRotHor").Value)
                    hasAtts = hasAtts Or 4S
                End If
                If Not child.Attributes.GetNamedItem("maxVisHor") Is Nothing Then
                    m_mountpoints(i).maxVisHor = CDbl(child.Attributes.GetNamedItem("maxVisHor").Value)
                    hasAtts = hasAtts Or 8S
                End If
                If Not child.Attributes.GetNamedItem("maxVisVert") Is Nothing Then
                    m_mountpoints(i).maxVisVert = CDbl(child.Attributes.GetNamedItem("maxVisVert").Value)
                    hasAtts = hasAtts Or 16S
                End If
                If hasAtts < 31S Then
                    Err.Raise(vbObjectError + 513, "CSatelliteModel.Load", "mountpoint tag attribute(s) missing ('" + m_mountpoints(i).name + "')")
                End If

                'check mount point pos/dir/up
                angle = m_mountpoints(i).dir.AngleTo(m_mountpoints(i).up) * 180 / System.Math.PI
                ' The angle, converted from radians to degrees above, must lie within 0.1 degree
                ' of 90. For example, dir (1,0,0) and up (0.01,1,0) give about 89.43 degrees and
                ' raise an error.
                If System.Math.Abs(angle - 90) > 0.1 Then
                    Err.Raise(vbObjectError + 513, "CSatelliteModel.Load", "the direction and up vectors of mount point '" + m_mountpoints(i).name + "' are not perpendicular. Angle is " + basUtilities.nice(angle, 2S) + ".")
                End If

            End If
        Next i

        ' Counts every child node, so this matches the number of mountpoints only when all
        ' children are mountpoint elements.
        numMountpoints = CShort(satelliteNode.ChildNodes.Count)

        ' Mesh paths are taken relative to the Data\Meshes folder under the application directory.
        If Not mesh.ReadFile(My.Application.Info.DirectoryPath & "\Data\Meshes\" & meshPath, True, True) Then
            Err.Raise(vbObjectError + 513, "CSatelliteModel.Load", "Could not read the mesh: " & meshPath)
        End If

        If hasAttsLow Then
            If Not meshLow.ReadFile(My.Application.Info.DirectoryPath & "\Data\Meshes\" & meshPathLow, True, True) Then
                Err.Raise(vbObjectError + 513, "CSatelliteModel.Load", "Could not read the low polygon mesh: " & meshPathLow)
            End If
        Else
            ' Without a low-detail file, the high-detail mesh serves for both levels of detail.
            meshLow = mesh
        End If

    End Sub

    ''' <summary>
    ''' Sets X, Y and Z from the node's x, y and z attributes using Val, which reads the leading
    ''' number of each string. Returns False only when all three attributes exist; otherwise it
    ''' returns True and leaves each missing component as it was.
    ''' </summary>
    Private Function ReadXMLVector(ByRef vNode As Xml.XmlElement, ByRef v As CVector) As Boolean
        Dim hasAtts As Int16
        If Not vNode.Attributes.GetNamedItem("x") Is Nothing Then
            v.X = Val(vNode.Attributes.GetNamedItem("x").Value)
            hasAtts = hasAtts Or 1S
        End If
        If Not vNode.Attributes.GetNamedItem("y") Is Nothing Then
            v.Y = Val(vNode.Attributes.GetNamedItem("y").Value)
            hasAtts = hasAtts Or 2S
        End If
        If Not vNode.Attributes.GetNamedItem("z") Is Nothing Then
            v.Z = Val(vNode.Attributes.GetNamedItem("z").Value)
            hasAtts = hasAtts Or 4S
        End If
        If hasAtts = 7S Then Return False Else Return True
    End Function
    ''' <summary>
    ''' Looks up a mountpoint by its child-node index from Load, starting at 0.
    ''' </summary>
    Default Friend ReadOnly Property mountpoints(ByVal i As Int16) As basDeclaration.tMountpoint
        Get
            Return m_mountpoints(i)
        End Get
    End Property
End Class
