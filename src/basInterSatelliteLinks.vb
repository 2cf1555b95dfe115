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

    ' Orders of the link type, method, modulation and antenna type combos of frmISLink.
    Public Enum eISLType As Short
        ISLMW = 0
        ISLOpt = 1
    End Enum

    Public Enum eISLModSpec As Short
        RFQPSK = 0
    End Enum

    Public Enum eISLMod As Short
        Moderate_Detect_Direct = 0
    End Enum

    Public Enum eAntennaType As Short
        Ant_Parabolic = 0
        Ant_Horn = 1
        Ant_Helix = 2
        Ant_Dipole = 3
        Ant_Whip = 4
        Ant_Patch = 5
        Ant_Yagi = 6
        Ant_A_H_Curve = 7
    End Enum

End Module
