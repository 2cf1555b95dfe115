Imports System.Math

''' <summary>
''' Caches results for one simulation time, simTime. calculated1 covers position, velocity, orbit
''' and geodetic position. calculated2 covers the body axes X, Y and Z. A query for any other time
''' clears both.
''' </summary>
Class CSatellite

    'Basis Eigenschaften
    Private id As Short         'ID
    Private name As String      'Satellitenname
    Private cons As CConstellation 'Zugewiesene Konstellation
    Private Propagator As String 'Propagator für Bahnberechnung
    Private color As Integer 'Farbe des Satelliten
    Private fTrackSize As Short 'Vorlaufbahn
    Private bTrackSize As Short 'Nachlaufbahn
    Private footprint As Boolean 'Footprint
    Private primDir As String
    Private primAxis As String
    Private primConToSat As CSatellite
    Private primConToSta As CGroundstation
    Public modelName As String
    Private antennas As Collection
    Private accessories As Collection
    Private secDir As String
    Private secAxis As String
    Private secConToSat As CSatellite
    Private secConToSta As CGroundstation

    'Berechnungsrelevante Eigenschaften
    Private simTime As Double 'Simulations-Bezugszeit
    Private satPos As New CVector 'Aufgezeichnete Position im Raum
    Private satVel As New CVector 'Aufgezeichnete Geschwindigkeit
    Private satOldOrbit As tOrbit 'Aufgezeichneter Orbit
    Private satNewOrbit As tOrbit 'Aufgezeichneter Orbit
    Private GeodeticPos As tLonLat 'Aufgezeichnete geodätische Position
    Private calculated1 As Boolean 'betrifft die Vektoren satpos, satVel, satOldOrbit, satNewOrbit und GeodeticPos
    Private X As New CVector 'Locale Achsen
    Private Y As New CVector 'Locale Achsen
    Private Z As New CVector 'Locale Achsen
    Private calculated2 As Boolean 'betrifft die Vektoren X, Y, Z

    'temporäre Eigenschaften
    Private blnIsNewSat As Boolean 'Temporäre Eigenschaft um neue von geladenen Satelliten zu trennen.

    Public Sub Class_Initialize_Renamed()
        antennas = New Collection
        accessories = New Collection
    End Sub

    Public Sub New()
        Class_Initialize_Renamed()
    End Sub

    Public Property IsNew() As Boolean
        Get
            Return blnIsNewSat
        End Get
        Set(ByVal sNewState As Boolean)
            blnIsNewSat = sNewState
        End Set
    End Property

    Private satModels As Collection
    Public Property Models() As Collection
        Get
            Return satModels
        End Get
        Set(ByVal cModels As Collection)
            satModels = cModels
        End Set
    End Property

    Private satEvents As CSatelliteEvents
    Public Property SatEvent() As CSatelliteEvents
        Get
            Return satEvents
        End Get
        Set(ByVal SatelliteEvents As CSatelliteEvents)
            satEvents = SatelliteEvents
        End Set
    End Property

    ''' <summary>
    ''' Time is compared exactly. Any differing value, however small, discards both caches. A repeat
    ''' query at the same time reuses them.
    ''' </summary>
    Private Sub checkForChanges(ByVal time As Double)
        If time <> simTime Then
            simTime = time
            clearResults()
        End If
    End Sub

    ''' <summary>
    ''' Only the flags are reset. The vectors keep their old values until the next calculate1 or
    ''' calculate2 overwrites them.
    ''' </summary>
    Sub clearResults()
        calculated1 = False
        calculated2 = False
    End Sub

    'Berechnung und Abfrage der position zum Zeitpunkt"time"
    Friend Function getPos(ByVal time As Double) As CVector
        checkForChanges(time)                       'Ist die Bezugszeit (simTime) gleich der Anfrage? Wenn nein Ergebnisse löschen
        calculate1(time)                            'Position/orbit berechnen
        Return satPos
    End Function

    Friend Function getVel(ByVal time As Double) As CVector
        checkForChanges(time)                       'Ist die Bezugszeit (simTime) gleich der Anfrage? Wenn nein Ergebnisse löschen
        If Not calculated1 Then calculate1(time)    'Position/orbit berechnen
        Return satVel
    End Function

    Friend Function getOldOrbit(ByVal time As Double) As tOrbit
        checkForChanges(time)                       'Ist die Bezugszeit (simTime) gleich der Anfrage? Wenn nein Ergebnisse löschen
        If Not calculated1 Then calculate1(time)    'Position/orbit berechnen
        Return satOldOrbit
    End Function

    Friend Function getNewOrbit(ByVal time As Double) As tOrbit
        checkForChanges(time)                       'Ist die Bezugszeit (simTime) gleich der Anfrage? Wenn nein Ergebnisse löschen
        If Not calculated1 Then calculate1(time)    'Position/orbit berechnen
        Return satNewOrbit
    End Function

    Friend Function getGeodeticPos(ByVal time As Double) As tLonLat
        checkForChanges(time)                       'Ist die Bezugszeit (simTime) gleich der Anfrage? Wenn nein Ergebnisse löschen
        If Not calculated1 Then calculate1(time)    'Position/orbit berechnen
        Return GeodeticPos
    End Function

    Friend Function getX(ByVal time As Double) As CVector
        checkForChanges(time)                       'Ist die Bezugszeit (simTime) gleich der Anfrage? Wenn nein Ergebnisse löschen
        If Not calculated2 Then calculate2(time)    'Norm-vektor berechnen
        Return X
    End Function

    Friend Function getY(ByVal time As Double) As CVector
        checkForChanges(time)                       'Ist die Bezugszeit (simTime) gleich der Anfrage? Wenn nein Ergebnisse löschen
        If Not calculated2 Then calculate2(time)    'Norm-vektor berechnen
        Return Y
    End Function

    Friend Function getZ(ByVal time As Double) As CVector
        checkForChanges(time)                       'Ist die Bezugszeit (simTime) gleich der Anfrage? Wenn nein Ergebnisse löschen
        If Not calculated2 Then calculate2(time)    'Norm-vektor berechnen
        Return Z
    End Function

    ''' <summary>
    ''' Unit direction from this satellite to satellite satid. Both positions are taken at the same
    ''' time.
    ''' </summary>
    Friend Function getVectToSat(ByVal time As Double, ByVal satid As Short) As CVector       'Berechnen des Vektors zwischen eigenem und anderem Satelliten
        Dim SatPos1 As CVector
        Dim SatPos0 As CVector
        Dim vec As New CVector

        SatPos1 = getsat(satid).getPos(time)
        SatPos0 = getPos(time)

        vec.X = SatPos1.X - SatPos0.X
        vec.Y = SatPos1.Y - SatPos0.Y
        vec.Z = SatPos1.Z - SatPos0.Z
        vec = vec.vNormalized()

        Return vec
    End Function

    ''' <summary>
    ''' id is used only by the "satellite" and "station" targets. "nadir" aims at the coordinate
    ''' origin. An unrecognised Target returns the freshly created vector untouched.
    ''' </summary>
    Friend Function getVectTo(ByRef time As Double, ByRef Target As String, Optional ByRef id As Short = 0) As CVector   'Berechnet den Vektor nach Ziel "Target"
        Dim pos As CVector
        Dim zero As New CVector
        pos = New CVector
        Select Case Target
            Case "nadir"        'Nadir gerichtet
                pos = getVectToPos(time, zero)
            Case "sun-pointing" 'Auf Sonne gerichtet
                pos = getVectToPos(time, basProject.sunPos)
            Case "moon-pointing" 'Auf Mond gerichtet
                pos = getVectToPos(time, basProject.moonPos)
            Case "velocity" 'In Geschwindigkeitsrichtung zeigend
                pos = getVel(time).vNormalized()
            Case "inertial x" 'Inertial x
                zero.SetCoords(1, 0, 0)
                pos = zero
            Case "inertial y" 'Inertial y
                zero.SetCoords(0, 1, 0)
                pos = zero
            Case "inertial z" 'Inertial z
                zero.SetCoords(0, 0, 1)
                pos = zero
            Case "satellite"
                pos = getVectToPos(time, getsat(id).getPos(time))
            Case "station"
                pos = getVectToPos(time, getSta(id).getPos(time))
            Case "ground speed"
                pos = getGroundSpeed(time).vNormalized()
        End Select
        Return pos
    End Function

    Friend Function canSatSeeSat(ByRef satid As Short, ByRef time As Double) As Boolean
        Return canSatSeePos(getsat(satid).getPos(time), time)
    End Function
    ''' <summary>
    ''' Earth is treated as a sphere of 6378.137 km, so positions must be in km. A null Target
    ''' counts as visible.
    ''' </summary>
    Friend Function canSatSeePos(ByRef Target As CVector, ByRef time As Double) As Boolean          'is there direct visibility between two points excluding earth body?
        If Target.IsNull Then Return True
        Dim Pos As CVector = getPos(time)
        ' Visible if the line to Target lies outside Earth's disk as seen from the satellite.
        ' Example: at |Pos| = 7000 km the disk radius is asin(6378.137/7000), about 65.7°, so a
        ' target more than 65.7° off nadir is visible.
        With Pos.ScaledCopy(-1)
            If .AngleTo(Target.Difference(Pos)) > Math.Asin(6378.137 / Pos.Length) Then Return True
        End With
        ' Otherwise, visible if the angle at Target between the satellite and Earth's centre
        ' exceeds 90°. Then the satellite lies above Target's local horizontal plane.
        If Pos.Difference(Target).AngleTo(Target.ScaledCopy(-1)) > Math.PI / 2 Then Return True
        Return False
    End Function

    ''' <summary>
    ''' Unit vector from this satellite towards Pos, which is given in simulation coordinates.
    ''' </summary>
    Friend Function getVectToPos(ByRef time As Double, ByRef Pos As CVector) As CVector
        Dim vec As New CVector
        vec.X = Pos.X - getPos(time).X
        vec.Y = Pos.Y - getPos(time).Y
        vec.Z = Pos.Z - getPos(time).Z
        vec.Normalize()
        Return vec
    End Function

    Friend Function getGroundSpeed(ByRef time As Double) As CVector
        'ground speed = sat speed - angular speed from earth
        'because the angular speed is pointing into earth core, resulting vector represents always relative movement to core
        '    returns normalized cVec if needed
        Dim Nadir As New CVector
        Nadir.init0()
        Dim vNadir As CVector       'vector from nadir to satellite
        Dim sat As CVector          'speed at nadir (difference between sat position and speed)
        Dim core As CVector         'speed at nadir for an imaginary object in earth core
        Dim gnd As CVector          'resulting vector: relative movement of sat to rotating earth body
        Dim spin As CVector         'rotation

        vNadir = Nadir.Difference(getPos(time))

        sat = getVel(time)
        ' The double cross product with the unit radial removes the radial part of the velocity.
        ' Only the horizontal component is left.
        core = sat.CrossProduct(vNadir.vNormalized)
        core = vNadir.vNormalized.CrossProduct(core)

        spin = Nadir
        spin.SetCoords(0, 0, -7.292123516990367 * 10 ^ -5)

        sat = vNadir.CrossProduct(Nadir)    'reuse sat for angular speed at nadir
        gnd = core.Sum(sat)                 'resulting vector

        Return gnd
    End Function

    'Datensatz mit Positionsdaten füllen
    Private Sub calculate1(ByRef time As Double)
        satOldOrbit = Last_Orbit(id, time)                                    'Lese letzten Bahndatensatz
        Update_Orbit(Propagator, time, satOldOrbit, satNewOrbit)              'Aktualisiere Bahn
        Kepler_to_PosVel(satNewOrbit, satPos, satVel)                           'Aktualisiere Position
        gamma50_geodetic(time, satPos, GeodeticPos)              'Aktualisiere geodätische Position
        calculated1 = True
    End Sub

    'Vektoren zur Lage des Satelliten Berechnen
    Private Sub calculate2(ByRef time As Double)                                   'Berechnet Vektoren basierend auf der eingestellten Lage in Beziehung zu dieser und anderen Positionen
        Dim vP As New CVector
        Dim vS As New CVector
        Dim vA As CVector
        ' Without a full attitude setting the axes are the identity. calculated2 stays False on
        ' this path, so it runs again on every query.
        If primAxis = "" Or secAxis = "" Or bAttitude = False Then
            X.SetCoords(1, 0, 0) 'X achse initialisieren
            Y.SetCoords(0, 1, 0) 'Y achse initialisieren
            Z.SetCoords(0, 0, 1) 'Z achse initialisieren
        Else
            'Primäre Richtung identifizieren
            If primaryDir <> "satellite" And primaryDir <> "station" Then 'Ziel
                vP = getVectTo(time, primaryDir)
            ElseIf primaryDir = "satellite" Then
                vP = getVectTo(time, primaryDir, primarySat.satid)
            End If
            If primaryDir = "station" Then
                vP = getVectTo(time, primaryDir, primarySta.staid)
            End If
            ' A null direction falls back to +X so the cross products below do not vanish.
            If vP.IsNull Then vP.X = 1

            'Sekundäre Richtung identifizieren
            If secondaryDir <> "satellite" And secondaryDir <> "station" Then 'Ziel
                vS = getVectTo(time, secondaryDir)
            ElseIf secondaryDir = "satellite" Then
                vS = getVectTo(time, secondaryDir, secondarySat.satid)
            End If
            If secondaryDir = "station" Then
                vS = getVectTo(time, secondaryDir, secondarySta.staid)
            End If
            If vS.IsNull Then vS.X = 1

            'Dritten Vektor erzeugen
            vA = vP.CrossProduct(vS)
            vS = vA.CrossProduct(vP)

            'Primäre ADC Achse festlegen und Z Achse erzeugen
            If primAxis = "x" Then X = vP
            If primAxis = "y" Then Y = vP
            If primAxis = "z" Then Z = vP

            If primAxis = "-x" Then 'Primäre ADC Achse festlegen und Z Achse erzeugen
                X = vP.Inverse
            End If
            If primAxis = "-y" Then
                Y = vP.Inverse
            End If
            If primAxis = "-z" Then
                Z = vP.Inverse
            End If

            'Sekundäre ADC Achse festlegen und Z Achse erzeugen
            If secAxis = "x" Then X = vS
            If secAxis = "y" Then Y = vS
            If secAxis = "z" Then Z = vS
            If secAxis = "-x" Then X = vS.Inverse
            If secAxis = "-y" Then Y = vS.Inverse
            If secAxis = "-z" Then Z = vS.Inverse

            'Dritte Achse erzeugen
            If primAxis <> "x" And primAxis <> "-x" And _
            secAxis <> "x" And secAxis <> "-x" Then X = vA 'x-achse erzeugen
            If primAxis <> "y" And primAxis <> "-y" And _
            secAxis <> "y" And secAxis <> "-y" Then Y = vA 'y-achse erzeugen
            If primAxis <> "z" And primAxis <> "-z" And _
            secAxis <> "z" And secAxis <> "-z" Then Z = vA 'z-achse erzeugen

            'Prüfung, ob die auf die vektoren zu schreibende Achsen richtig angeordnet sind. Drehen, bis sie stimmen
            Dim vX As CVector = X.CrossProduct(Y)

            ' When this test holds, only the derived third axis is reversed. The primary and
            ' secondary axes keep their pointing.
            If Z.Sum(vX).Length < vS.Sum(vX.Inverse()).Length() Then
                vA = vA.Inverse
                If primAxis <> "x" And primAxis <> "-x" And secAxis <> "x" And secAxis <> "-x" Then
                    X = vA
                End If
                If primAxis <> "y" And primAxis <> "-y" And secAxis <> "y" And secAxis <> "-y" Then
                    Y = vA
                End If
                If primAxis <> "z" And primAxis <> "-z" And secAxis <> "z" And secAxis <> "-z" Then
                    Z = vA
                End If
            End If
            X.Normalize()
            Y.Normalize()
            Z.Normalize()
            calculated2 = True
        End If
    End Sub

    'Satelliteneigenschaften setzen
    Sub construct(ByRef SatName As String, ByRef satid As Short, ByRef satCons As CConstellation, ByRef satPropagator As String, ByRef satColor As Integer, ByRef satFTrackSize As Short, ByRef satBTrackSize As Short, ByRef satFootprint As Boolean)
        name = SatName
        id = satid
        cons = satCons
        Propagator = satPropagator
        color = satColor
        fTrackSize = satFTrackSize
        bTrackSize = satBTrackSize
        footprint = satFootprint
        Dim model As CSatelliteModel = CType(basSatellite.Models.Item(1), CSatelliteModel)
        modelName = model.name
        X.SetCoords(1, 0, 0)
        Y.SetCoords(0, 1, 0)
        Z.SetCoords(0, 0, 1)
    End Sub
    'Eigenschaften und dazugehörige Funktionen
    Public Property SatName() As String
        Get
            Return name
        End Get
        Set(ByVal Value As String)
            name = Value
            clearResults()
        End Set
    End Property
    Public Property satid() As Short
        Get
            Return id
        End Get
        Set(ByVal Value As Short)
            id = Value
            clearResults()
        End Set
    End Property
    Public Property satCons() As CConstellation
        Get
            Return cons
        End Get
        Set(ByVal Value As CConstellation)
            cons = Value
            clearResults()
        End Set
    End Property
    Public Property satPropagator() As String
        Get
            Return Propagator
        End Get
        Set(ByVal Value As String)
            Propagator = Value
            clearResults()
        End Set
    End Property
    Public Property satColor() As Integer
        Get
            Return color
        End Get
        Set(ByVal Value As Integer)
            color = Value
            clearResults()
        End Set
    End Property
    Public Property satFTrackSize() As Short
        Get
            Return fTrackSize
        End Get
        Set(ByVal Value As Short)
            fTrackSize = Value
            clearResults()
        End Set
    End Property
    Public Property satBTrackSize() As Short
        Get
            Return bTrackSize
        End Get
        Set(ByVal Value As Short)
            bTrackSize = Value
            clearResults()
        End Set
    End Property
    ''' <summary>
    ''' Stored as Boolean and exposed as Short: True reads as -1 and False as 0. Any nonzero value
    ''' written becomes True.
    ''' </summary>
    Public Property satFootprint() As Short
        Get
            Return CShort(footprint)
        End Get
        Set(ByVal Value As Short)
            footprint = CBool(Value)
            clearResults()
        End Set
    End Property
    Public Property primaryDir() As String
        Get
            Return primDir
        End Get
        Set(ByVal Value As String)
            primDir = Value
            clearResults()
        End Set
    End Property
    Public Property secondaryDir() As String
        Get
            Return secDir
        End Get
        Set(ByVal Value As String)
            secDir = Value
            clearResults()
        End Set
    End Property
    Public Property primaryAxis() As String
        Get
            Return primAxis
        End Get
        Set(ByVal Value As String)
            primAxis = Value
            clearResults()
        End Set
    End Property
    Public Property secondaryAxis() As String
        Get
            Return secAxis
        End Get
        Set(ByVal Value As String)
            secAxis = Value
            clearResults()
        End Set
    End Property
    Public Property primarySat() As CSatellite
        Get
            Return primConToSat
        End Get
        Set(ByVal Value As CSatellite)
            primConToSat = Value
            clearResults()
        End Set
    End Property
    Public Property secondarySat() As CSatellite
        Get
            Return secConToSat
        End Get
        Set(ByVal Value As CSatellite)
            secConToSat = Value
            clearResults()
        End Set
    End Property
    Public Property primarySta() As CGroundstation
        Get
            Return primConToSta
        End Get
        Set(ByVal Value As CGroundstation)
            primConToSta = Value
            clearResults()
        End Set
    End Property
    Public Property secondarySta() As CGroundstation
        Get
            Return secConToSta
        End Get
        Set(ByVal Value As CGroundstation)
            secConToSta = Value
            clearResults()
        End Set
    End Property


    ''' <summary>
    ''' OpenGL order rotates the components: simulation (x, y, z) becomes (y, z, x). Example: (1, 2,
    ''' 3) becomes (2, 3, 1). The OGL and COS functions below rely on this same mapping.
    ''' </summary>
    Friend Function getOGLPos(ByRef time As Double) As CVector
        Dim oglPos As New CVector
        checkForChanges(time)                       'Ist die Bezugszeit (simTime) gleich der Anfrage? Wenn nein Ergebnisse löschen
        If Not calculated1 Then calculate1(time)    'Position/orbit berechnen
        oglPos.X = satPos.Y
        oglPos.Y = satPos.Z
        oglPos.Z = satPos.X
        Return oglPos
    End Function

    ''' <summary>
    ''' Not normalized, unlike getVectToSat. The length is the distance between the satellites.
    ''' </summary>
    Friend Function getOGLVectToSat(ByRef time As Double, ByRef satid As Short) As CVector       'Berechnen des Vektors zwischen eigenem und anderem Satelliten
        Dim SatPos1 As CVector
        Dim SatPos0 As CVector
        Dim vec As New CVector

        SatPos1 = getsat(satid).getOGLPos(time)
        SatPos0 = getOGLPos(time)

        vec.X = SatPos1.X - SatPos0.X
        vec.Y = SatPos1.Y - SatPos0.Y
        vec.Z = SatPos1.Z - SatPos0.Z
        Return vec
    End Function

    ''' <summary>
    ''' Pos is given in simulation order and rotated here. The result is not normalized.
    ''' </summary>
    Friend Function getOGLVectToPos(ByRef time As Double, ByRef Pos As CVector) As CVector
        Dim OwnPos As CVector
        Dim vec As New CVector
        OwnPos = getOGLPos(time)
        vec.X = Pos.Y - OwnPos.X
        vec.Y = Pos.Z - OwnPos.Y
        vec.Z = Pos.X - OwnPos.Z
        Return vec
    End Function


    'Vektoren in Richtung des Körper Koordinatensystems auflisten
    Friend Function getSatCOSCoords(ByRef time As Double, ByRef vec As CVector) As CVector
        Dim relVec As New CVector 'Vektor zum Ziel
        Dim resVec As New CVector 'Resultierender Vektor
        relVec = vec.Difference(getPos(time))
        resVec.X = getX(time).X * relVec.X + getX(time).Y * relVec.Y + getX(time).Z * relVec.Z
        resVec.Y = getY(time).X * relVec.X + getY(time).Y * relVec.Y + getY(time).Z * relVec.Z
        resVec.Z = getZ(time).X * relVec.X + getZ(time).Y * relVec.Y + getZ(time).Z * relVec.Z
        Return resVec
    End Function

    'Vektoren in Richtung des OpenGL Körper Koordinatensystems auflisten
    Friend Function getCOSCoords(ByRef axis As tCoords, ByRef time As Double, ByRef vec As CVector) As CVector
        Dim resVec As New CVector 'Resultierender Vektor
        Dim relVec As New CVector 'Vektor zum Ziel

        relVec.X = vec.Y
        relVec.Y = vec.Z
        relVec.Z = vec.X

        relVec.Subtract(getOGLPos(time))

        resVec.X = axis.X.Y * relVec.X + axis.X.Z * relVec.Y + axis.X.X * relVec.Z
        resVec.Y = axis.Y.Y * relVec.X + axis.Y.Z * relVec.Y + axis.Y.X * relVec.Z
        resVec.Z = axis.Z.Y * relVec.X + axis.Z.Z * relVec.Y + axis.Z.X * relVec.Z
        Return resVec
    End Function

    'Vektoren in Richtung des OpenGL Körper Koordinatensystems auflisten
    Friend Function getCOSVectToSat(ByRef axis As tCoords, ByVal time As Double, ByRef satid As Short) As CVector       'Berechnen des Vektors zwischen eigenem und anderem Satelliten
        Dim SatPos1 As CVector
        Dim resVec As New CVector

        ' getOGLPos builds a new vector on each call, so subtracting in place leaves the other
        ' satellite's cached position untouched.
        SatPos1 = getsat(satid).getOGLPos(time)

        SatPos1.Subtract(getOGLPos(time))
        resVec.X = axis.X.Y * SatPos1.X + axis.X.Z * SatPos1.Y + axis.X.X * SatPos1.Z
        resVec.Y = axis.Y.Y * SatPos1.X + axis.Y.Z * SatPos1.Y + axis.Y.X * SatPos1.Z
        resVec.Z = axis.Z.Y * SatPos1.X + axis.Z.Z * SatPos1.Y + axis.Z.X * SatPos1.Z

        Return resVec
    End Function
    ''' <summary>
    ''' Keys must be unique. Collection.Add raises an error on a duplicate key, and Remove raises
    ''' one on a missing key.
    ''' </summary>
    Public Sub addAntenna(ByRef ant As CAntenna, ByVal key As String)
        antennas.Add(ant, key)
    End Sub
    Public Sub removeAntenna(ByVal key As String)
        antennas.Remove(key)
    End Sub
    ''' <summary>
    ''' Index is 1-based, as in Collection.
    ''' </summary>
    Public Function getAntenna(ByRef Index As Short) As CAntenna
        Return CType(antennas.Item(Index), CAntenna)
    End Function
    ''' <summary>
    ''' The count is converted to Short and overflows above 32767 entries.
    ''' </summary>
    Public Function getAntennaCount() As Short
        Return CType(antennas.Count, Short)
    End Function


    ''' <summary>
    ''' Accessories are stored as CAntenna, so mount point checks treat them like antennas.
    ''' </summary>
    Public Sub addAccessory(ByRef ant As CAntenna, ByRef key As String)
        accessories.Add(ant, key)
    End Sub
    ''' <summary>
    ''' Removal is by 1-based position. Later accessories shift down by one.
    ''' </summary>
    Public Sub removeAccessory(ByRef Index As Short)
        accessories.Remove(Index)
    End Sub
    Public Sub removeAllAccessories()
        accessories = New Collection
    End Sub
    Public Function getAccessory(ByRef Index As Short) As CAntenna
        Return CType(accessories.Item(Index), CAntenna)
    End Function
    Public Function getAccessoryCount() As Short
        Return CType(accessories.Count, Short)
    End Function

    ''' <summary>
    ''' Looks the model up by name, so modelName must be a key in basSatellite.Models.
    ''' </summary>
    Public Function getModel() As CSatelliteModel           'Satellitenmodell inkl. Lage im Raum(übergeben)
        Return CType(basSatellite.Models.Item(modelName), CSatelliteModel)
    End Function

    ''' <summary>
    ''' Uses the orbit from the last calculate1 and does not recompute for a new time.
    ''' </summary>
    Public Function getRadius() As Double
        Return Sat_Radius(satNewOrbit)
    End Function

    'Freien Antennenbefestigungspunkt eruieren
    Friend Function isOccupiedMountpoint(ByRef M As tMountpoint) As Boolean                 'Ermitteln ob Befestigungspunkt angebracht wurde
        Dim ant As CAntenna
        Dim i As Short
        Dim found As Boolean = False
        For i = 1 To antennas.Count
            ant = CType(antennas.Item(i), CAntenna)
            If ant.Pos.Equals_Renamed(M.Pos) And ant.dirOriginal.Equals_Renamed(M.dir) Then
                found = True
                Exit For
            End If
        Next

        If accessories IsNot Nothing Then
            For i = 1 To accessories.Count
                ant = CType(accessories.Item(i), CAntenna)
                If ant.Pos.Equals_Renamed(M.Pos) And ant.dirOriginal.Equals_Renamed(M.dir) Then
                    found = True
                    Exit For
                End If
            Next
        End If
        Return found
    End Function

    ''' <summary>
    ''' Mount points are indexed from 0. Returns 0 also when every point is occupied or the model
    ''' has none, which looks the same as point 0 being free.
    ''' </summary>
    Public Function getFirstFreeMP() As Short               'Ermitteln des Freien Befestigungspunkts mit der kleinsten ID
        Dim ffMP As Short = 0
        Dim id As Short
        Dim m As CSatelliteModel = getModel()

        For id = 0 To m.numMountpoints - 1
            If Not isOccupiedMountpoint(m.mountpoints(id)) Then
                ffMP = id
                Exit For
            End If
        Next
        Return ffMP
    End Function

    ''' <summary>
    ''' Matches by name, so with duplicate names the last match wins. Returns -1 when no entry
    ''' matches.
    ''' </summary>
    Public Function getFMlstSatIdx() As Short                 'Index dieses Satelliten in der Satellitenliste ermitteln
        Dim index As Short = -1
        For i As Short = 0 To UBound(SATELLITES)
            If SATELLITES(i).SatName = Me.name Then
                index = i
            End If
        Next
        Return index
    End Function
End Class
