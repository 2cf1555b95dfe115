' Holds two module-wide flags, a new-link marker and whether atmospheric losses are loaded, each
' exposed through a read-write property over a private field.
Option Strict Off
Option Explicit On
Module basLink
	Private blnIsNewLink As Boolean
	Private blnAtmoLossesLoaded As Boolean
	Public Property IsNew() As Boolean
		Get
			IsNew = blnIsNewLink
		End Get
		Set(ByVal Value As Boolean)
			blnIsNewLink = Value
		End Set
	End Property
	Public Property IsAtmoLossesLoaded() As Boolean
		Get
			IsAtmoLossesLoaded = blnAtmoLossesLoaded
		End Get
		Set(ByVal Value As Boolean)
			blnAtmoLossesLoaded = Value
		End Set
	End Property


End Module
