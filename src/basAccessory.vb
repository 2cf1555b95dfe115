' Holds shared accessory state: two mesh collections, an accessory count and an array of accessory
' records, each exposed through a property that returns or replaces the stored reference directly,
' so every caller works with one module-wide instance.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Imports System.Data.Odbc

Module basAccessory
	
	Private colAntennaMeshes As Collection 'polygons
	Private colAntennaMeshessLow As Collection 'optimized polygons
    Private nAccessories As Short 'Number of accessories
    ''' <summary>
    ''' Each field stays Nothing until its setter runs, and a caller's changes to the returned
    ''' collection are seen everywhere.
    ''' </summary>
    Public Property Meshes() As Collection
        Get
            Return colAntennaMeshes
        End Get
        Set(ByVal value As Collection)
            colAntennaMeshes = value
        End Set
    End Property
    Public Property LowMeshes() As Collection
        Get
            Return colAntennaMeshessLow
        End Get
        Set(ByVal value As Collection)
            colAntennaMeshessLow = value
        End Set
    End Property

    Public Property AccessoriesCount() As Short
        Get
            Return nAccessories
        End Get
        Set(ByVal value As Short)
            nAccessories = value
        End Set
    End Property

    Private AccessoriesNames() As basDeclaration.tAccessoryData
    ''' <summary>
    ''' Setting stores the given array without copying it, and AccessoriesCount is kept separately
    ''' rather than derived from the array's length.
    ''' </summary>
    Public Property Names() As basDeclaration.tAccessoryData()
        Get
            Return AccessoriesNames
        End Get
        Set(ByVal value As basDeclaration.tAccessoryData())
            AccessoriesNames = value
        End Set
    End Property

End Module
