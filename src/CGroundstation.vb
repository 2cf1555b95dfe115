' Holds one ground station's identity, geodetic position, viewing limits, color and plot flag, and
' turns that position into Cartesian coordinates at a given time. getPos feeds the stored
' longitude, latitude and altitude to the coordinate routine in basCoordinateSystems.
' getOGLVectToPos builds on getPos to give the vector from the station to another point. construct
' sets every field at once, while the properties read or replace single fields.
Option Strict Off
Option Explicit On
Imports System.Math
Friend Class CGroundstation
    Private id As Short
    Private name As String
    Private Pos As tLonLat
    Private minElevation As Double ' minimum viewing elevation
    Private maxElevation As Double ' max viewing elevation
    Private maxRange As Double ' max range to station
    Private color As Integer
    Private plot As Boolean

    Friend Function getPos(ByRef time As Double) As CVector
        getPos = New CVector
        Dim x As Double, y As Double, Z As Double
        ' Degrees are multiplied by π/180 to get radians and the altitude is divided by 1000; the
        ' routine returns x, y and z through its ByRef arguments.
        basCoordinateSystems.geodetic_gamma50(time, Pos.lon * 0.017453292519943278, Pos.lat * 0.017453292519943278, Pos.alt / 1000, x, y, Z)
        getPos.X = x
        getPos.Y = y
        getPos.Z = Z
    End Function
    ''' <summary>
    ''' time is ignored; the stored position is returned as is.
    ''' </summary>
    Friend Function getGeodeticPos(ByRef time As Double) As tLonLat ' returns the position in geodetic coordinates
        getGeodeticPos = Pos
    End Function
    Friend Sub construct(ByRef StaName As String, ByRef staid As Short, ByRef staPos As tLonLat, _
                        ByRef staMinElevation As Double, ByRef staMaxElevation As Double, ByRef staColor As Integer, _
                        ByRef staMaxRange As Double, ByRef staPlot As Boolean)
        id = staid
        name = StaName
        Pos = staPos
        minElevation = staMinElevation
        maxElevation = staMaxElevation
        maxRange = staMaxRange
        color = staColor
        plot = staPlot
    End Sub
    Public Property staid() As Short
        Get
            staid = id
        End Get
        Set(ByVal value As Short)
            id = value
        End Set
    End Property
    Public Property StaName() As String
        Get
            StaName = name
        End Get
        Set(ByVal value As String)
            name = value
        End Set
    End Property
    Friend Property staPos() As tLonLat  ' geodetic position
        Get
            staPos = Pos
        End Get
        Set(ByVal value As tLonLat)
            Pos = value
        End Set
    End Property
    Public Property staMinElevation() As Double 'minimum elevation 
        Get
            staMinElevation = minElevation
        End Get
        Set(ByVal value As Double)
            minElevation = value
        End Set
    End Property
    Public Property staMaxElevation() As Double 'maximum elevation 
        Get
            staMaxElevation = maxElevation
        End Get
        Set(ByVal value As Double)
            maxElevation = value
        End Set
    End Property
    Public Property staMaxRange() As Double 'maximum range 
        Get
            staMaxRange = maxRange
        End Get
        Set(ByVal value As Double)
            maxRange = value
        End Set
    End Property
    Public Property staColor() As Integer ' station viewing color from CAD
        Get
            staColor = color
        End Get
        Set(ByVal value As Integer)
            color = value
        End Set
    End Property
    ''' <summary>
    ''' The field is Boolean but the property is Short, and Option Strict Off lets the values
    ''' convert silently. True reads back as -1 and False as 0, and setting any nonzero value stores
    ''' True.
    ''' </summary>
    Public Property staPlot() As Short ' identifies whether station should be plotted in OGL window or not
        Get
            staPlot = plot
        End Get
        Set(ByVal value As Short)
            plot = value
        End Set
    End Property
    ''' <summary>
    ''' Here Pos is the parameter and shadows the field, while getPos still uses the field. The
    ''' result is Pos minus the station's position at time, pointing from the station to Pos.
    ''' </summary>
    Friend Function getOGLVectToPos(ByRef time As Double, ByRef Pos As CVector) As CVector ' position of station in geocentric coordinates
        Dim xpos As CVector = New CVector, ogPos As CVector
        ogPos = getPos(time)
        xpos.X = Pos.X - ogPos.X
        xpos.Y = Pos.Y - ogPos.Y
        xpos.Z = Pos.Z - ogPos.Z
        getOGLVectToPos = xpos
    End Function

End Class
