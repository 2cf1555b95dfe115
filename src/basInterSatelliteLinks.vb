Option Strict On
Option Explicit On

Module basInterSatelliteLinks
	' Variables temporaires pour Biens, Banques, Sondes, Stations et autres
	' ,actions de recherche par colonnes, (Cree le 6 Oct. 2003)
	' NE PAS UTILISER POUR UN AUTRE USAGE
    Public TmpStr As String
    Public tmpDbl As Double
    ''' <summary>
    ''' Typed Object, so Option Strict needs an explicit cast on each read.
    ''' </summary>
    Public tmpVrt As Object

End Module
