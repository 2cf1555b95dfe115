Friend Class CManeuver
	
	Private sat As CSatellite
	Private deltaV As New CVector
	Private epoch As Double 'Time for impulsive thrusts in JD 'initially epoch given in orbit file
	Public CoordSyst As String 'maneuver control, here ECI (Mean and True Equatorial of Epoch)
	Private id As Short 'maneuver number
	
	
	
	''' <summary>
	''' Assigns fields directly, so unlike the property setters it does not clear the satellite's
	''' results.
	''' </summary>
	Friend Sub construct(ByRef ManSat As CSatellite, ByRef mandV As CVector, ByRef ManEpoch As Double)
		sat = ManSat
		deltaV = mandV
		epoch = ManEpoch
	End Sub
	
	Public ReadOnly Property satid() As Short
		Get
			satid = sat.satid
		End Get
	End Property
	
	Public Property ManSat() As CSatellite
		Get
			ManSat = sat
		End Get
		Set(ByVal Value As CSatellite)
			sat = Value
            ' Only the newly assigned satellite's results are cleared.
            sat.clearResults()
		End Set
	End Property
	
	Public Property manid() As Short
		Get
			manid = id
		End Get
		Set(ByVal Value As Short)
            id = Value
		End Set
	End Property
	
	Friend Property ManDeltaV() As CVector
		Get
			ManDeltaV = deltaV
		End Get
		Set(ByVal Value As CVector)
			deltaV = Value
            ' Needs sat assigned beforehand, through construct or ManSat, or this call fails.
            sat.clearResults()
		End Set
	End Property
	
	Public Property ManEpoch() As Double
		Get
			ManEpoch = epoch
		End Get
		Set(ByVal Value As Double)
			epoch = Value
            sat.clearResults()
		End Set
	End Property

End Class
