' Holds the project's shared state as module-level arrays of satellites, ground stations, orbits,
' maneuvers, links and constellations, and keeps them consistent as items are added and removed.
' Every array keeps at least one slot, and an empty collection is one whose slot 0 is Nothing, so
' init must run before any other routine indexes them. Removing a satellite or station cascades:
' dependent links, orbits and maneuvers go first, then attitude references to it are cleared, then
' the item is shifted out. Add and remove routines update shared selection ids, and refreshLists
' and SetEnable copy those arrays and ids onto frmMain's lists and buttons.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Module basProject

    'Global variables
    Public bArret As Boolean = False 'used for pause in problem
    Public bIndexChange As Boolean = True 'used for inhibiting list index changing
    Public bInitialization As Boolean 'To initialize List item in modList properties
    ''' <summary>
    ''' Each entity array below uses the same layout: at least one slot, slot 0 set to Nothing
    ''' meaning the collection is empty, and items kept in insertion order with no gaps between
    ''' them.
    ''' </summary>
    Public CONSTELLATIONS() As CConstellation
    Public SATELLITES() As CSatellite
    Public STATIONS() As CGroundstation
    Public LINKS() As CLink
    Public displaycover As System.Drawing.Bitmap
    Public sEarthImage As String
    Public ORBITS() As COrbit
    Public MANEUVERS() As CManeuver
    Public NewOrbit As basDeclaration.tOrbit
    Public dblSimulationStart As Double
    Public dblSimulationTime As Double 'Number of seconds between epoch and simulation start
    Public bAttitude As Boolean
    Public strECI As String 'default earth attract coordinate
    ''' <summary>
    ''' sunPos and moonPos are created once when the module loads; init does not recreate them.
    ''' </summary>
    Public sunPos As New CVector
    Public moonPos As New CVector
    Public sProjectPath As String
    Public sProjectName As String
    Private blnIsNewStart As Boolean

    ''' <summary>
    ''' Wraps blnIsNewStart; nothing in this module reads or sets it, so its meaning comes from the
    ''' callers.
    ''' </summary>
    Public Property IsNew() As Boolean
        Get
            Return blnIsNewStart
        End Get
        Set(ByVal value As Boolean)
            blnIsNewStart = value
        End Set
    End Property

    ''' <summary>
    ''' Replaces each collection with a fresh one-slot array whose slot is Nothing, dropping earlier
    ''' contents because ReDim runs without Preserve. The add, remove and lookup routines all read
    ''' slot 0 directly, so this must run before any of them.
    ''' </summary>
    Sub init()
        ReDim SATELLITES(0)
        ReDim STATIONS(0)
        ReDim ORBITS(0)
        ReDim LINKS(0)
        ReDim MANEUVERS(0)
        ReDim CONSTELLATIONS(0)
        bAttitude = True
    End Sub


    'Satellites' elements :
    Public Sub addSatellite(ByRef sat As CSatellite)
        ' Upsert by satid: a satellite with the same id is replaced in place, otherwise the array
        ' grows by one. The scan has no Exit For, so with duplicate ids the last match wins.
        ' Example: with ids 0,1,2, a sat with id 1 replaces slot 1, while a sat with id 5 becomes
        ' slot 3.
        Dim i As Short
        Dim index As Short = -1
        Dim count As Short
        If SATELLITES(0) Is Nothing Then
            SATELLITES(0) = sat
        Else
            For i = 0 To UBound(SATELLITES)
                If (SATELLITES(i).satid = sat.satid) Then
                    index = i
                End If
            Next
            If index <> -1 Then
                SATELLITES(index) = sat
            Else
                ' ReDim Preserve copies the existing references into an array one slot longer, and
                ' the new item takes the last index.
                ReDim Preserve SATELLITES(UBound(SATELLITES) + 1)
                SATELLITES(UBound(SATELLITES)) = sat
            End If
        End If
        ' The added or replaced satellite becomes the selection, which refreshLists later uses to
        ' highlight it.
        intSelectedSat = sat.satid
    End Sub

    ''' <summary>
    ''' Deletes a satellite and everything that refers to it. Dependent links, orbits and maneuvers
    ''' are removed first, then attitude references to it are reset, and only then is it shifted
    ''' out; if no satellite has this id, the dependents are still removed before the routine exits.
    ''' </summary>
    Public Sub removeSatellite(ByRef satid As Short)
        Dim i As Short = 0
        Dim index As Short
        Dim count As Short
        ' i only advances when nothing was removed, because removeLink shifts the next link down
        ' into slot i. The slot-0 check ends the loop once the last link is gone, since the array
        ' then keeps one slot holding Nothing.
        Do While i <= UBound(LINKS) And Not LINKS(0) Is Nothing
            If LINKS(i).IDSat = satid Or LINKS(i).IDSat2 = satid Then
                ' The id is copied to a local first because removeLink takes it ByRef and shifts
                ' the array, so LINKS(i) names a different link after the call.
                Dim idtemp As Short = LINKS(i).id
                removeLink(idtemp)
            Else
                i += 1
            End If
        Loop
        i = 0
        ' Same pattern as the link loop: orbits owned by this satellite are deleted one by one
        ' without stepping past the slot that was just refilled.
        Do While i <= UBound(ORBITS) And Not ORBITS(0) Is Nothing
            If ORBITS(i).satid = satid Then
                Dim idtemp As Short = ORBITS(i).orbid
                removeOrbit(idtemp)
            Else
                i += 1
            End If
        Loop
        i = 0
        ' Maneuvers of this satellite are removed by manid in the same way; removeManeuver never
        ' renumbers the others, so each copied id still matches its maneuver.
        Do While i <= UBound(MANEUVERS) And Not MANEUVERS(0) Is Nothing
            If MANEUVERS(i).satid = satid Then
                Dim idtemp As Short = MANEUVERS(i).manid
                removeManeuver(idtemp)
            Else
                i += 1
            End If
        Loop
        ' Clears references to this satellite held by any satellite in the array, switching the
        ' affected attitude modes.
        checkAttitudeWithSat(satid)
        index = -1
        If SATELLITES(0) Is Nothing Then

        Else
            ' Finds the first slot with this id; later slots are then moved one place left over
            ' it. Example: ids 0,1,2,3 and removing 1 leaves 0,2,3 after the shrink.
            For i = 0 To UBound(SATELLITES)
                If (SATELLITES(i).satid = satid) Then
                    index = i
                    Exit For
                End If
            Next
            If index = -1 Then
                Exit Sub
            End If
            For i = index To UBound(SATELLITES) - 1
                SATELLITES(i) = SATELLITES(i + 1)
            Next
            ' With more than one slot the array shrinks by one; with a single slot the array is
            ' kept and its slot set to Nothing, which is how an empty collection is represented.
            If UBound(SATELLITES) <> 0 Then
                ReDim Preserve SATELLITES(UBound(SATELLITES) - 1)
            Else
                If SATELLITES(0).satid = satid Then
                    SATELLITES(0) = Nothing
                ElseIf SATELLITES(0) IsNot Nothing Then
                    ReDim Preserve SATELLITES(0)
                End If
            End If
            ' Selection falls back to the first remaining satellite. When none remain, the
            ' satellite display is cleared and ephemeris, maneuver and attitude analysis are
            ' disabled, while coverage analysis stays enabled if a constellation is still
            ' selected.
            intSelectedSat = -1
            With frmMain
                If SATELLITES(0) IsNot Nothing Then
                    intSelectedSat = SATELLITES(0).satid
                    If UBound(SATELLITES) < 1 And STATIONS(0) Is Nothing Then
                    End If
                Else
                    intSelectedSat = -1
                    .txtDynDisplSat.Text = ""
                    .cmdAnalyseEph.Enabled = False
                    .cmdAnalyseMan.Enabled = False
                    .cmdAnalyseAtt.Enabled = False
                    If intSelectedCons = -1 Then
                        .cmdAnalyseCov.Enabled = False
                    End If
                End If
            End With
        End If
    End Sub

    'Groundstations' elements
    Public Sub addStation(ByRef Sta As CGroundstation)
        ' Same upsert as addSatellite, keyed by staid: replace in place on a matching id,
        ' otherwise append, then select the station.
        Dim i As Short
        Dim index As Short = -1
        Dim count As Short
        If STATIONS(0) Is Nothing Then
            STATIONS(0) = Sta
        Else
            For i = 0 To UBound(STATIONS)
                If (STATIONS(i).staid = Sta.staid) Then
                    index = i
                End If
            Next
            If index <> -1 Then
                STATIONS(index) = Sta
            Else
                ReDim Preserve STATIONS(UBound(STATIONS) + 1)
                STATIONS(UBound(STATIONS)) = Sta
            End If
        End If
        intSelectedSta = Sta.staid
    End Sub

    ''' <summary>
    ''' Cascades like removeSatellite, but only over links whose station end is this station, then
    ''' resets attitude references to it before shifting it out of STATIONS.
    ''' </summary>
    Public Sub removeStation(ByRef staid As Short)
        Dim i As Short = 0
        Dim index As Short
        Dim count As Short
        ' i stays put after a removal because the following link shifts into slot i; the slot-0
        ' check stops the loop once the last link has been removed.
        Do While i <= UBound(LINKS) And Not LINKS(0) Is Nothing
            If LINKS(i).IDsta = staid Then
                Dim idtemp As Short = LINKS(i).id
                removeLink(idtemp)
            Else
                i += 1
            End If
        Loop
        checkAttitudeWithSta(staid)
        index = -1
        If STATIONS(0) Is Nothing Then

        Else
            For i = 0 To UBound(STATIONS)
                If (STATIONS(i).staid = staid) Then
                    index = i
                    Exit For
                End If
            Next
            If index = -1 Then
                Exit Sub
            End If
            ' Example: stations with ids 2,5,7 and removing 5 copies 7 into slot 1, then the
            ' shrink drops the duplicate last slot.
            For i = index To UBound(STATIONS) - 1
                STATIONS(i) = STATIONS(i + 1)
            Next
            If UBound(STATIONS) <> 0 Then
                ReDim Preserve STATIONS(UBound(STATIONS) - 1)
            Else
                If STATIONS(0).staid = staid Then
                    STATIONS(0) = Nothing
                ElseIf STATIONS(0) IsNot Nothing Then
                    ReDim Preserve STATIONS(0)
                End If
            End If
            ' Selection moves to the first remaining station; with none left, the station display
            ' is cleared and access analysis is disabled.
            If STATIONS(0) IsNot Nothing Then
                intSelectedSta = STATIONS(0).staid
                If SATELLITES(0) Is Nothing Then
                End If
            Else
                intSelectedSta = -1
                frmMain.txtDynDisplaySta.Text = ""
                frmMain.cmdAnalyseAcc.Enabled = False
                If SATELLITES(0) Is Nothing Then
                End If
            End If
        End If
    End Sub

    'orbits' elements :
    Public Sub addOrbit(ByRef orb As COrbit)
        ' Appends without checking for a duplicate orbid and without changing any selection,
        ' unlike the satellite, station, link and constellation adders.
        If ORBITS(0) Is Nothing Then
            ORBITS(0) = orb
        Else
            ReDim Preserve ORBITS(UBound(ORBITS) + 1)
            ORBITS(UBound(ORBITS)) = orb
        End If
    End Sub

    ''' <summary>
    ''' Removes only the first orbit whose orbid matches; an unknown id leaves ORBITS unchanged. In
    ''' the single-slot case slot 0 is emptied rather than the array shrunk.
    ''' </summary>
    Public Sub removeOrbit(ByRef orbid As Short)
        Dim i As Short
        Dim index As Short = -1
        Dim count As Short
        If ORBITS(0) Is Nothing Then

        Else
            For i = 0 To UBound(ORBITS)
                If ORBITS(i).orbid = orbid Then
                    index = i
                    Exit For
                End If
            Next
            If index = -1 Then
                Exit Sub
            End If
            For i = index To UBound(ORBITS) - 1
                ORBITS(i) = ORBITS(i + 1)
            Next
            If UBound(ORBITS) <> 0 Then
                ReDim Preserve ORBITS(UBound(ORBITS) - 1)
            Else
                If ORBITS(0).orbid = orbid Then
                    ORBITS(0) = Nothing
                ElseIf ORBITS(0) IsNot Nothing Then
                    ReDim Preserve ORBITS(0)
                End If
            End If
        End If
    End Sub

    'Maneuvers' elements :
    Public Sub addManeuver(ByRef man As CManeuver)
        ' The first maneuver in an empty collection always gets manid 0, whatever id it arrived
        ' with.
        If MANEUVERS(0) Is Nothing Then
            MANEUVERS(0) = man
            MANEUVERS(0).manid = 0
        Else
            ReDim Preserve MANEUVERS(UBound(MANEUVERS) + 1)
            MANEUVERS(UBound(MANEUVERS)) = man
            ' The manid passed in is overwritten with one past the previous last manid. Example: with maneuvers
            ' in slots 0 to 2, the new one gets manid 3. After a removal, ids and positions no
            ' longer match, which is why removeManeuver searches by manid.
            MANEUVERS(UBound(MANEUVERS)).manid = MANEUVERS(UBound(MANEUVERS) - 1).manid + 1
        End If
    End Sub

    ''' <summary>
    ''' Looks up by manid rather than by position, shifts later maneuvers left and shrinks by one;
    ''' the remaining maneuvers keep their ids.
    ''' </summary>
    Public Sub removeManeuver(ByRef manid As Short)
        Dim i As Short
        Dim index As Short = -1
        Dim count As Short
        If MANEUVERS(0) Is Nothing Then

        Else
            For i = 0 To UBound(MANEUVERS)
                If MANEUVERS(i).manid = manid Then
                    index = i
                    Exit For
                End If
            Next
            If index = -1 Then
                Exit Sub
            End If
            For i = index To UBound(MANEUVERS) - 1
                MANEUVERS(i) = MANEUVERS(i + 1)
            Next
            If UBound(MANEUVERS) <> 0 Then
                ReDim Preserve MANEUVERS(UBound(MANEUVERS) - 1)
            Else
                If MANEUVERS(0).manid = manid Then
                    MANEUVERS(0) = Nothing
                ElseIf MANEUVERS(0) IsNot Nothing Then
                    ReDim Preserve MANEUVERS(0)
                End If
            End If
        End If
    End Sub

    'Links' elements :
    Public Sub addLink(ByRef Link As CLink)
        ' Upsert keyed by the link's id, as in addSatellite; the stored link becomes the selected
        ' one.
        Dim i As Short
        Dim index As Short = -1
        Dim count As Short
        If LINKS(0) Is Nothing Then
            LINKS(0) = Link
        Else
            For i = 0 To UBound(LINKS)
                If (LINKS(i).id = Link.id) Then
                    index = i
                End If
            Next
            If index <> -1 Then
                LINKS(index) = Link
            Else
                ReDim Preserve LINKS(UBound(LINKS) + 1)
                LINKS(UBound(LINKS)) = Link
            End If
        End If
        intSelectedLink = Link.id
    End Sub

    Public Sub removeLink(ByRef linkID As Short)
        Dim i As Short
        Dim index As Short = -1
        Dim count As Short
        If LINKS(0) Is Nothing Then

        Else
            For i = 0 To UBound(LINKS)
                If LINKS(i).id = linkID Then
                    index = i
                    ' The link is released while LINKS(i) still refers to it, before the shift
                    ' below overwrites that slot.
                    LINKS(i).release()
                    Exit For
                End If
            Next
            If index = -1 Then
                Exit Sub
            End If
            For i = index To UBound(LINKS) - 1
                LINKS(i) = LINKS(i + 1)
            Next
            If UBound(LINKS) <> 0 Then
                ReDim Preserve LINKS(UBound(LINKS) - 1)
            Else
                If LINKS(0).id = linkID Then
                    LINKS(0) = Nothing
                ElseIf LINKS(0) IsNot Nothing Then
                    ReDim Preserve LINKS(0)
                End If
            End If
            ' Is Nothing = False reads as IsNot Nothing: selection falls back to the first
            ' remaining link, or to -1 with link analysis disabled.
            If LINKS(0) Is Nothing = False Then
                intSelectedLink = LINKS(0).id
            Else
                intSelectedLink = -1
                frmMain.cmdAnalyseLink.Enabled = False
            End If
        End If
    End Sub

    'Constellations' elements
    Public Sub addConstellation(ByRef cons As CConstellation)
        Dim i As Short
        Dim index As Short = -1
        Dim count As Short
        ' When slot 0 is empty the array is rebuilt as a single slot before storing, so it then
        ' holds exactly this constellation; otherwise this is the same upsert by conID as the
        ' other adders.
        If CONSTELLATIONS(0) Is Nothing Then
            ReDim CONSTELLATIONS(0)
            CONSTELLATIONS(0) = cons
        Else
            For i = 0 To UBound(CONSTELLATIONS)
                If CONSTELLATIONS(i).conID = cons.conID Then
                    index = i
                End If
            Next
            If index <> -1 Then
                CONSTELLATIONS(index) = cons
            Else
                ReDim Preserve CONSTELLATIONS(UBound(CONSTELLATIONS) + 1)
                CONSTELLATIONS(UBound(CONSTELLATIONS)) = cons
            End If
        End If
        intSelectedCons = cons.conID
    End Sub

    ''' <summary>
    ''' Deletes a constellation by conID. getCon must find it, because getSats is called on its
    ''' result straight away and getCon returns Nothing for an unknown id.
    ''' </summary>
    Public Sub removeConstellation(ByRef conID As Short, Optional ByRef bRemoveSats As Boolean = False)
        Dim i As Short
        Dim index As Short
        Dim sats() As CSatellite = getCon(conID).getSats
        Dim count As Short
        ' A Nothing first element counts as an empty member list. With bRemoveSats each member is
        ' fully deleted through removeSatellite, with its links, orbits and maneuvers; otherwise
        ' members stay in SATELLITES and only lose their satCons reference.
        If sats(0) IsNot Nothing Then
            If bRemoveSats = True Then
                For i = 0 To UBound(sats)
                    Call removeSatellite(sats(i).satid)
                Next
            Else
                For i = 0 To UBound(sats)
                    sats(i).satCons = Nothing
                Next
            End If
        End If

        index = -1
        If CONSTELLATIONS(0) Is Nothing Then

        Else
            ' Same first-match search, left shift and shrink-or-empty step as the other remove
            ' routines.
            For i = 0 To UBound(CONSTELLATIONS)
                If CONSTELLATIONS(i).conID = conID Then
                    index = i
                    Exit For
                End If
            Next
            If index = -1 Then
                Exit Sub
            End If
            For i = index To UBound(CONSTELLATIONS) - 1
                CONSTELLATIONS(i) = CONSTELLATIONS(i + 1)
            Next
            If UBound(CONSTELLATIONS) <> 0 Then
                ReDim Preserve CONSTELLATIONS(UBound(CONSTELLATIONS) - 1)
            Else
                If CONSTELLATIONS(0).conID = conID Then
                    CONSTELLATIONS(0) = Nothing
                ElseIf CONSTELLATIONS(0) IsNot Nothing Then
                    ReDim Preserve CONSTELLATIONS(0)
                End If
            End If
            ' Selection falls back to the first remaining constellation or -1; unlike the
            ' satellite and station removals, no form controls change here.
            If CONSTELLATIONS(0) IsNot Nothing Then
                intSelectedCons = CONSTELLATIONS(0).conID
            Else
                intSelectedCons = -1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each getNew ID function returns the id in the last slot plus one, or 0 for an empty
    ''' collection, not the largest id. Example: ids 0,3,4 give 5; after removing 4 the result is 4
    ''' again, so a freed last id is reused. A last id of 32767 gives 32768, and converting that
    ''' back to Short throws an overflow exception under default overflow checking.
    ''' </summary>
    Public Function getNewSatID() As Short
        If SATELLITES(0) Is Nothing Then
            getNewSatID = 0
        Else
            getNewSatID = SATELLITES(UBound(SATELLITES)).satid + 1
        End If
    End Function

    Public Function getNewStaID() As Short
        If STATIONS(0) Is Nothing Then
            getNewStaID = 0
        Else
            getNewStaID = STATIONS(UBound(STATIONS)).staid + 1
        End If
    End Function

    Public Function getNewLinkID() As Short
        If LINKS(0) Is Nothing Then
            getNewLinkID = 0
        Else
            getNewLinkID = LINKS(UBound(LINKS)).id + 1
        End If
    End Function

    Public Function getNewConsID() As Short
        If CONSTELLATIONS(0) Is Nothing Then
            getNewConsID = 0
        Else
            getNewConsID = CONSTELLATIONS(UBound(CONSTELLATIONS)).conID + 1
        End If
    End Function

    Public Function getNewOrbitID() As Short
        If ORBITS(0) Is Nothing Then
            getNewOrbitID = 0
        Else
            getNewOrbitID = ORBITS(UBound(ORBITS)).orbid + 1
        End If
    End Function

    Public Function getNewManID() As Short
        If MANEUVERS(0) Is Nothing Then
            getNewManID = 0
        Else
            getNewManID = MANEUVERS(UBound(MANEUVERS)).manid + 1
        End If
    End Function

    ''' <summary>
    ''' On a miss getsat returns a new, empty CSatellite rather than Nothing, so callers cannot
    ''' detect an unknown id by testing for Nothing; getSta, getCon and getLink return Nothing
    ''' instead.
    ''' </summary>
    Public Function getsat(ByRef satid As Short) As CSatellite
        getsat = New CSatellite
        Dim i As Short
        If SATELLITES(0) Is Nothing Then

        Else
            For i = 0 To UBound(SATELLITES)
                If SATELLITES(i).satid = satid Then
                    getsat = SATELLITES(i)
                    Exit For
                End If
            Next
        End If
    End Function

    Public Function getSta(ByRef staid As Short) As CGroundstation
        getSta = Nothing
        Dim i As Short
        If STATIONS(0) Is Nothing Then

        Else
            For i = 0 To UBound(STATIONS)
                If STATIONS(i).staid = staid Then
                    getSta = STATIONS(i)
                    Exit For
                End If
            Next
        End If
    End Function

    ''' <summary>
    ''' Linear scan returning the first constellation with this conID, or Nothing;
    ''' removeConstellation relies on it finding one.
    ''' </summary>
    Public Function getCon(ByRef conID As Short) As CConstellation
        getCon = Nothing
        Dim i As Short
        If CONSTELLATIONS(0) Is Nothing Then

        Else
            For i = 0 To UBound(CONSTELLATIONS)
                If CONSTELLATIONS(i).conID = conID Then
                    getCon = CONSTELLATIONS(i)
                    Exit For
                End If
            Next
        End If
    End Function

    Public Function getLink(ByRef linkID As Short) As CLink
        getLink = Nothing
        Dim i As Short
        If LINKS(0) Is Nothing Then

        Else
            For i = 0 To UBound(LINKS)
                If LINKS(i).id = linkID Then
                    getLink = LINKS(i)
                    Exit For
                End If
            Next
        End If
    End Function

    ''' <summary>
    ''' Calls clearResults on every satellite; an empty collection is skipped by the slot-0 check.
    ''' </summary>
    Public Sub clearSatResults()
        Dim i As Short
        If SATELLITES(0) Is Nothing Then

        Else
            For i = 0 To UBound(SATELLITES)
                SATELLITES(i).clearResults()
            Next
        End If
    End Sub

    Public Sub checkAttitudeWithSat(ByRef satid As Short)
        'cette fonction vérifie si un satellite doit changer de type de contrôle d'attitude si on supprime un de ses satellites.
        'il y a 2 modes de contrôle d'attitude qu'il faut changer
        'spécifier une attitude sun-pointing ou nadir
        'si suppression du satellite concerné, le mode prend la direction opposée à celle de l'autre mode
        'cela vaut pour le primary sat comme pour le secondary sat
        Dim i As Short
        ' The primary side is processed before the secondary, so when both references point at the
        ' removed satellite the secondary mode is chosen against the primary mode just assigned.
        ' Example: secondaryDir nadir with both references removed gives primaryDir sun-pointing,
        ' then secondaryDir nadir.
        If SATELLITES(0) Is Nothing Then

        Else
            For i = 0 To UBound(SATELLITES)
                If Not (SATELLITES(i).primarySat Is Nothing) Then
                    'on test si le satellite primaire ou secondaire est a enlever grace au numero de satid
                    If SATELLITES(i).primarySat.satid = satid Then
                        SATELLITES(i).primarySat = Nothing
                        ' The comparison is an exact, case-sensitive string match, so any
                        ' secondary mode other than nadir makes the primary mode nadir.
                        If SATELLITES(i).secondaryDir = "nadir" Then
                            SATELLITES(i).primaryDir = "sun-pointing"
                        Else
                            SATELLITES(i).primaryDir = "nadir"
                        End If
                    End If
                End If
                If Not (SATELLITES(i).secondarySat Is Nothing) Then
                    If SATELLITES(i).secondarySat.satid = satid Then
                        SATELLITES(i).secondarySat = Nothing
                        If SATELLITES(i).primaryDir = "nadir" Then
                            SATELLITES(i).secondaryDir = "sun-pointing"
                        Else
                            SATELLITES(i).secondaryDir = "nadir"
                        End If
                    End If
                End If
            Next
        End If
    End Sub

    Public Sub checkAttitudeWithSta(ByRef staid As Short)
        'cette fonction vérifie si un satellite doit changer de type de contrôle d'attitude si on supprime une de ses stations.
        'il y a 2 modes de contrôle d'attitude qu'il faut changer
        'idem comme pour checkAttitudeWithSat
        Dim i As Short
        ' Applies the same rule as checkAttitudeWithSat to the primarySta and secondarySta
        ' references, again handling the primary side first.
        If SATELLITES(0) Is Nothing Then

        Else
            For i = 0 To UBound(SATELLITES)
                If Not (SATELLITES(i).primarySta Is Nothing) Then
                    'on test si la station primaire ou secondaire est a enlever grace au numero de staid
                    If SATELLITES(i).primarySta.staid = staid Then
                        SATELLITES(i).primarySta = Nothing
                        If SATELLITES(i).secondaryDir = "nadir" Then
                            SATELLITES(i).primaryDir = "sun-pointing"
                        Else
                            SATELLITES(i).primaryDir = "nadir"
                        End If
                    End If
                End If
                If Not (SATELLITES(i).secondarySta Is Nothing) Then
                    If SATELLITES(i).secondarySta.staid = staid Then
                        SATELLITES(i).secondarySta = Nothing
                        If SATELLITES(i).primaryDir = "nadir" Then
                            SATELLITES(i).secondaryDir = "sun-pointing"
                        Else
                            SATELLITES(i).secondaryDir = "nadir"
                        End If
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Each list is cleared and refilled in array order, so a list index equals the array index
    ''' passed to SetSelected. Only an item whose id equals the stored selection id is selected; if
    ''' that id is -1 or absent, the list ends with no selection.
    ''' </summary>
    Public Sub refreshLists()
        Dim i As Short
        frmMain.lstSat.Items.Clear()
        If SATELLITES(0) Is Nothing = False Then
            For i = 0 To UBound(SATELLITES)
                frmMain.lstSat.Items.Add(SATELLITES(i).SatName)
                If SATELLITES(i).satid = intSelectedSat Then
                    frmMain.lstSat.SetSelected(i, True)
                    frmMain.lstSat.SelectedIndex = i
                End If
            Next
        End If
        frmMain.lstCons.Items.Clear()
        If CONSTELLATIONS(0) Is Nothing = False Then
            For i = 0 To UBound(CONSTELLATIONS)
                frmMain.lstCons.Items.Add(CONSTELLATIONS(i).ConName)
                If CONSTELLATIONS(i).conID = intSelectedCons Then
                    frmMain.lstCons.SetSelected(i, True)
                    frmMain.lstCons.SelectedIndex = i
                End If
            Next
        End If
        frmMain.lstSta.Items.Clear()
        If STATIONS(0) Is Nothing = False Then
            For i = 0 To UBound(STATIONS)
                frmMain.lstSta.Items.Add(STATIONS(i).StaName)
                If STATIONS(i).staid = intSelectedSta Then
                    frmMain.lstSta.SetSelected(i, True)
                    frmMain.lstSta.SelectedIndex = i
                End If
            Next
        End If
        frmMain.lstLink.Items.Clear()
        If LINKS(0) Is Nothing = False Then
            For i = 0 To UBound(LINKS)
                frmMain.lstLink.Items.Add(LINKS(i).LinkName)
                If LINKS(i).id = intSelectedLink Then
                    frmMain.lstLink.SetSelected(i, True)
                    frmMain.lstLink.SelectedIndex = i
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Moves focus to the box and puts the caret after the last character by setting SelectionStart
    ''' to the text length; a Nothing box is ignored.
    ''' </summary>
    Public Sub SetFocusEnd(ByRef txt As TextBox)
        If txt Is Nothing = False Then
            txt.Focus()
            txt.SelectionStart = Len(txt.Text)
        End If
    End Sub

    ''' <summary>
    ''' Derives every button state from the four selection ids alone, where -1 means nothing is
    ''' selected.
    ''' </summary>
    Public Sub SetEnable()
        With frmMain
            'Enable for Having correct sat
            If intSelectedSat <> -1 Then
                .cmdModify_Sat.Enabled = True
                .cmdRemove_Sat.Enabled = True
                .cmdAnalyseEph.Enabled = True
                .cmdAnalyseAtt.Enabled = True
                .cmdAnalyseMan.Enabled = True
                .cmdAnalyseCov.Enabled = True
                .optView_3.Enabled = True
                ' Access analysis needs both a satellite and a station; with a satellite but no
                ' station selected, the button keeps whatever state it already had.
                If intSelectedSta <> -1 Then
                    .cmdAnalyseAcc.Enabled = True
                End If
            Else
                .cmdModify_Sat.Enabled = False
                .cmdRemove_Sat.Enabled = False
                .cmdAnalyseEph.Enabled = False
                .cmdAnalyseAtt.Enabled = False
                .cmdAnalyseAcc.Enabled = False
                .cmdAnalyseMan.Enabled = False
                .cmdAnalyseCov.Enabled = False
                .optView_3.Enabled = False
            End If
            'Enable for having a correct station
            If intSelectedSta <> -1 Then
                .cmdModify_Sta.Enabled = True
                .cmdRemove_Sta.Enabled = True
                .optView_2.Enabled = True
            Else
                .cmdModify_Sta.Enabled = False
                .cmdRemove_Sta.Enabled = False
                .optView_2.Enabled = False
            End If
            'Enable for having a correct Constellation
            If intSelectedCons <> -1 Then
                .cmdModify_Cons.Enabled = True
                .cmdRemove_Cons.Enabled = True
                .optView_3.Enabled = True
            Else
                .cmdModify_Cons.Enabled = False
                .cmdRemove_Cons.Enabled = False
            End If
            'Enable for having a correct link
            If intSelectedLink <> -1 Then
                .cmdModify_Link.Enabled = True
                .cmdRemove_Link.Enabled = True
                .cmdAnalyseLink.Enabled = True
            Else
                .cmdModify_Link.Enabled = False
                .cmdRemove_Link.Enabled = False
                .cmdAnalyseLink.Enabled = False
            End If
        End With
    End Sub

End Module
