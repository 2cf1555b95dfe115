''' <summary>
''' Holds two module-wide Boolean switches, each exposed as a read-write property over its own
''' private field, which stays False until a caller sets it.
''' </summary>
Module basSettings

    Public Property Clouds() As Boolean
        Get
            Return blnClouds
        End Get
        Set(ByVal Value As Boolean)
            blnClouds = Value
        End Set
    End Property
    Private blnClouds As Boolean

    Public Property SunTrace() As Boolean
        Get
            Return blnSunTrace
        End Get
        Set(ByVal Value As Boolean)
            blnSunTrace = Value
        End Set
    End Property
    Private blnSunTrace As Boolean


End Module
