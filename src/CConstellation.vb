''' <summary>
''' Keeps the satellites of one named, numbered constellation in an array keyed by each satellite's
''' satid. A lone Nothing in slot 0 marks an empty set. construct must run first, because it creates
''' that slot and addSat and removeSat index sats(0) at once. addSat replaces an entry with the same
''' satid or appends a new one. removeSat shifts later entries down and shrinks the array.
''' </summary>
Friend Class CConstellation
    Private name As String
    Private id As Short
    Private sats() As CSatellite

    Public Sub construct(ByRef ConName As String, ByRef conID As Short)
        name = ConName
        id = conID
        ReDim sats(0)
        sats(0) = Nothing
    End Sub
    Public Property ConName() As String
        Get
            ConName = name
        End Get
        Set(ByVal value As String)
            name = value
        End Set
    End Property
    Public Property conID() As Short
        Get
            conID = id
        End Get
        Set(ByVal value As Short)
            id = value
        End Set
    End Property
    ''' <summary>
    ''' Hands out the internal array itself, so callers see a single Nothing element when the set is
    ''' empty, and changes they make land in sats.
    ''' </summary>
    Public ReadOnly Property getSats() As CSatellite()
        Get
            getSats = sats
        End Get
    End Property
    Public Sub ChangeConsName(ByVal newName As String)
        name = newName
    End Sub
    Public Sub addSat(ByRef sat As CSatellite)
        Dim n As Short
        Dim idx As Short = -1
        If sats(0) Is Nothing Then
            sats(0) = sat
            Exit Sub
        End If
        For n = 0 To UBound(sats) ' check for existing sat first
            If sats(n).satid = sat.satid Then
                idx = n
            End If
        Next n
        If idx <> -1 Then ' sat already exists, so replace it with the new one
            sats(idx) = sat
        Else
            ReDim Preserve sats(UBound(sats) + 1)
            sats(UBound(sats)) = sat
        End If
    End Sub
    Public Sub removeSat(ByRef satid As Short)
        Dim N As Short
        Dim idx As Short = -1
        If sats(0) Is Nothing Then Exit Sub ' no sats in constellation
        For N = 0 To UBound(sats)
            If sats(N).satid = satid Then
                idx = N
                Exit For
            End If
        Next N
        If idx = -1 Then Exit Sub  ' sat does not exist in constellation
        ' Removing satid 5 from [3,5,7] copies 7 into slot 1, giving [3,7,7]. The ReDim then drops
        ' the last slot to leave [3,7].
        For N = idx To UBound(sats) - 1 ' compress list to remove satellite
            sats(N) = sats((N + 1))
        Next N
        If UBound(sats) = 0 Then ' last satellite has been removed 
            sats(0) = Nothing
        Else
            ReDim Preserve sats(UBound(sats) - 1)
        End If
    End Sub


End Class
