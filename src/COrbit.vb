' Holds one orbit's element set (axis, eccentricity, angles, epoch, coordinate system,
' declinations, B-star) and links it to a satellite. Every element setter calls the linked
' satellite's clearResults, which resets its calculated1 and calculated2 flags. The satellite's
' cached position, orbit and attitude axes are therefore recomputed on the next query instead of
' being derived from stale elements. construct fills all fields at once, and satSatellite relinks
' the orbit later.
Option Strict On
Class COrbit
    Private semiMajorAxis As Double         'Halbachse definiert als rp + ra / 2
    Private Eccentricity As Double          'Numerische Exzentrizität
    Private Inclination As Double           'Bahneigung
    Private argumentPerigee As Double       'Argument des Perigäums
    Private RAAN As Double                  'Right Ascension of the Ascending Node
    Private meanAnomaly As Double           'Mittlere Anomalie
    Private epoch As Double                 'Epoche als julianisches Datum
    Private CoordSyst As String             'Koordinatensystem
    Private dec1 As Double                  'Deklination 1
    Private dec2 As Double                  'Deklination 2
    Private bstar As Double                 'Bstar as computed in the 2-line element set (TLE)
    Private connectedSat As CSatellite      'Satellit der dieses Orbit zugewiesen ist
    ''' <summary>
    ''' This orbit id is separate from the satellite id: orbid reads this field, while satid reads
    ''' through connectedSat.
    ''' </summary>
    Private id As Short                     'ID des Orbits

    'Orbit erzeugen
    Sub construct(ByRef orbid As Short, ByRef sat As CSatellite, ByRef orbSemiMajorAxis As Double, ByRef orbEccentricity As Double, ByRef orbInclination As Double, ByRef orbArgumentPerigee As Double, ByRef orbRAAN As Double, ByRef orbMeanAnomaly As Double, ByRef orbEpoch As Double, ByRef orbCoordSyst As String, ByRef orbDec1 As Double, ByRef orbDec2 As Double, ByRef orbBStar As Double)
        ' Fields are assigned directly instead of through the properties, so constructing an orbit
        ' never clears the linked satellite's cached results.
        id = orbid
        connectedSat = sat
        semiMajorAxis = orbSemiMajorAxis
        Eccentricity = orbEccentricity
        Inclination = orbInclination
        argumentPerigee = orbArgumentPerigee
        RAAN = orbRAAN
        meanAnomaly = orbMeanAnomaly
        epoch = orbEpoch
        CoordSyst = orbCoordSyst
        dec1 = orbDec1
        dec2 = orbDec2
        bstar = orbBStar
    End Sub
    ''' <summary>
    ''' Replaces the link without clearing either the old or the new satellite's cache.
    ''' </summary>
    Sub satSatellite(ByRef sat As CSatellite)
        connectedSat = sat
    End Sub

    Public ReadOnly Property satid() As Short
        Get
            ' connectedSat must be set by construct or satSatellite before this is read; on
            ' Nothing, the member access throws.
            Return connectedSat.satid
        End Get
    End Property
    Property orbid() As Short
        Get
            Return id
        End Get
        Set(ByVal Value As Short)
            ' Unlike the element setters, changing the orbit id does not invalidate the
            ' satellite's results.
            id = Value
        End Set
    End Property
    Public Property orbSemiMajorAxis() As Double
        Get
            Return semiMajorAxis
        End Get
        Set(ByVal Value As Double)
            semiMajorAxis = Value
            ' The Nothing check lets elements be edited before a satellite is linked. When one is
            ' linked, clearing both flags makes its next getVel, getOldOrbit or getX call
            ' recompute rather than return values from the previous elements.
            If connectedSat IsNot Nothing Then connectedSat.clearResults()
        End Set
    End Property
    Public Property orbEccentricity() As Double
        Get
            Return Eccentricity
        End Get
        Set(ByVal Value As Double)
            Eccentricity = Value
            If connectedSat IsNot Nothing Then connectedSat.clearResults()
        End Set
    End Property
    Public Property orbInclination() As Double
        Get
            Return Inclination
        End Get
        Set(ByVal Value As Double)
            Inclination = Value
            If connectedSat IsNot Nothing Then connectedSat.clearResults()
        End Set
    End Property
    Public Property orbArgumentPerigee() As Double
        Get
            Return argumentPerigee
        End Get
        Set(ByVal Value As Double)
            argumentPerigee = Value
            If connectedSat IsNot Nothing Then connectedSat.clearResults()
        End Set
    End Property
    Public Property orbRAAN() As Double
        Get
            Return RAAN
        End Get
        Set(ByVal Value As Double)
            RAAN = Value
            If connectedSat IsNot Nothing Then connectedSat.clearResults()
        End Set
    End Property
    Public Property orbMeanAnomaly() As Double
        Get
            Return meanAnomaly
        End Get
        Set(ByVal Value As Double)
            meanAnomaly = Value
            If connectedSat IsNot Nothing Then connectedSat.clearResults()
        End Set
    End Property
    Public Property orbEpoch() As Double
        Get
            Return epoch
        End Get
        Set(ByVal Value As Double)
            epoch = Value
            If connectedSat IsNot Nothing Then connectedSat.clearResults()
        End Set
    End Property
    Public Property orbCoordSyst() As String
        Get
            Return CoordSyst
        End Get
        Set(ByVal Value As String)
            CoordSyst = Value
            ' Changing only the coordinate-system string also invalidates the cache, just like a
            ' numeric element.
            If connectedSat IsNot Nothing Then connectedSat.clearResults()
        End Set
    End Property
    Public Property orbDec1() As Double
        Get
            Return dec1
        End Get
        Set(ByVal Value As Double)
            dec1 = Value
            If connectedSat IsNot Nothing Then connectedSat.clearResults()
        End Set
    End Property
    Public Property orbDec2() As Double
        Get
            Return dec2
        End Get
        Set(ByVal Value As Double)
            dec2 = Value
            If connectedSat IsNot Nothing Then connectedSat.clearResults()
        End Set
    End Property
    Public Property orbBStar() As Double
        Get
            Return bstar
        End Get
        Set(ByVal Value As Double)
            bstar = Value
            If connectedSat IsNot Nothing Then connectedSat.clearResults()
        End Set
    End Property

End Class
