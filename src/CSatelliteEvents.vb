''' <summary>
''' Raises events announcing satellite changes or updates whenever the matching public method is
''' called.
''' </summary>
Class CSatelliteEvents
    Event OnSatellitesChanged()
    Event OnUpdate()
    Public Sub SatellitesChanged()
        RaiseEvent OnSatellitesChanged()
    End Sub
    Public Sub Update()
        RaiseEvent OnUpdate()
    End Sub
End Class
