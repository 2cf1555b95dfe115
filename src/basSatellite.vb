''' <summary>
''' Module members are shared, so each property here holds one value for the whole program.
''' </summary>
Module basSatellite

    'True if the satellite is new, usded to renew track
    Public Property IsNew() As Boolean
        Get
            Return blnIsNewSat
        End Get
        Set(ByVal Value As Boolean)
            blnIsNewSat = Value
        End Set
    End Property
    Private blnIsNewSat As Boolean

    ''' <summary>
    ''' Collection is a reference type, so every caller of Models works on the same instance.
    ''' </summary>
    Public Property Models() As Collection
        Get
            Return satModels
        End Get
        Set(ByVal Value As Collection)
            satModels = Value
        End Set
    End Property
    Private satModels As Collection

    ''' <summary>Instance of the class CSatelliteEvents</summary>
    ''' <remarks>Used to detect shaddows, links and eclipses</remarks>
    Public Property SatEvent() As CSatelliteEvents
        Get
            Return satEvents
        End Get
        Set(ByVal Value As CSatelliteEvents)
            satEvents = Value
        End Set
    End Property
    Private satEvents As CSatelliteEvents

End Module
