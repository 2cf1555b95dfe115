' Parses fixed-width star catalogue lines into angles and their cached sines and cosines, records
' timed positions as a singly linked chain, and supplies a mutable 3D vector type for geometry.
' CStar.initStarFromLine calls splitLine to cut the line into text fields, converts them to
' radians, and only then fills the sine and cosine properties, so those hold real values only
' after a successful parse. CTrace nodes link through Succ and each holds a CVector position.
' CVector operations either change Me (Add, ScalarMult, Rotate, Normalize) or return a new
' instance (Sum, ScaledCopy, RotatedCopy, vNormalized), and most copying variants are built from
' the changing ones.
Imports System.Math

Public Class CStar
    ''' <summary>
    ''' Declination and right ascension are kept in radians beside their sines and cosines; all
    ''' seven stay zero until initStarFromLine parses a non-empty line.
    ''' </summary>
    Private m_sinDec As Single
    Private m_cosDec As Single
    Private m_sinAsc As Single
    Private m_cosAsc As Single
    Private m_ad As Single
    Private m_dec As Single
    Private m_mg As Single


    ''' <summary>
    ''' An empty or Nothing line leaves every field untouched. A non-numeric field, including a
    ''' blank one cut from a short line, makes CSng raise an exception partway through the parse.
    ''' </summary>
    Public Sub initStarFromLine(ByVal sLine As String)
        Dim sNb As String = ""
        Dim sMg As String = ""
        Dim sClasse As String = ""
        Dim sAdh As String = ""
        Dim sAdm As String = ""
        Dim sAds As String = ""
        Dim sDecd As String = ""
        Dim sDecm As String = ""
        Dim sDecs As String = ""
        Dim sFin As String = ""

        If Not String.IsNullOrEmpty(sLine) Then

            splitLine(sLine, sNb, sMg, sClasse, sAdh, sAdm, sAds, sDecd, sDecm, sDecs, sFin)

            ' Degrees, minutes and seconds are added as magnitudes and the sign is reapplied from
            ' the degrees text, so "-00" still gives a negative value; e.g. "-12", "30", "00.0"
            ' gives 12.5°, about 0.2182 rad, then -0.2182.
            Me.Dec = Abs(CSng(sDecd)) + CSng(sDecm) / 60 + CSng(sDecs) / 3600
            Me.Dec = Me.Dec * PI / 180
            If InStr(sDecd, "-") > 0 Then Me.Dec = -Me.Dec


            ' Right ascension converts at 15° per hour, 0.25° per minute and 15/3600° per second;
            ' e.g. 6h 30m 0s gives 90 + 7.5 = 97.5° before the change to radians.
            Me.Ad = 15.0! * CSng(sAdh) + 0.25 * CSng(sAdm) + 15 / 60 / 60 * CSng(sAds)
            Me.Ad = Me.Ad * PI / 180

            Me.cosDec = Cos(Me.Dec)
            Me.sinDec = Sin(Me.Dec)

            Me.sinAsc = Sin(Me.Ad)
            Me.cosAsc = Cos(Me.Ad)

            Me.Mg = CSng(sMg)

        End If

    End Sub

    ''' <summary>
    ''' Cuts the line at fixed 1-based columns with Mid: sNb 1–5, sMg 6–10, sClasse 11–15, sAdh
    ''' 16–17, sAdm 18–19, sAds 20–25, sDecd 26–28 (sign included), sDecm 29–30, sDecs 31–35, sFin
    ''' 36–37. When the line ends early, Mid returns a shorter or empty string for the fields it
    ''' reaches. Each width moves pos, so changing one width shifts every later column.
    ''' </summary>
    Public Sub splitLine(ByRef sLine As String, _
                         ByRef sNb As String, _
                         ByRef sMg As String, _
                         ByRef sClasse As String, _
                         ByRef sAdh As String, _
                         ByRef sAdm As String, _
                         ByRef sAds As String, _
                         ByRef sDecd As String, _
                         ByRef sDecm As String, _
                         ByRef sDecs As String, _
                         ByRef sFin As String)

        Dim l_sNb As Integer = 5
        Dim l_sMg As Integer = 5
        Dim l_sClasse As Integer = 5
        Dim l_sAdh As Integer = 2
        Dim l_sAdm As Integer = 2
        Dim l_sAds As Integer = 6
        Dim l_sDecd As Integer = 3
        Dim l_sDecm As Integer = 2
        Dim l_sDecs As Integer = 5
        Dim l_sFin As Integer = 2

        Dim pos As Integer = 1

        sNb = Mid(sLine, pos, l_sNb)
        pos = pos + l_sNb
        sMg = Mid(sLine, pos, l_sMg)
        pos = pos + l_sMg
        sClasse = Mid(sLine, pos, l_sClasse)
        pos = pos + l_sClasse

        sAdh = Mid(sLine, pos, l_sAdh)
        pos = pos + l_sAdh
        sAdm = Mid(sLine, pos, l_sAdm)
        pos = pos + l_sAdm
        sAds = Mid(sLine, pos, l_sAds)
        pos = pos + l_sAds

        sDecd = Mid(sLine, pos, l_sDecd)
        pos = pos + l_sDecd
        sDecm = Mid(sLine, pos, l_sDecm)
        pos = pos + l_sDecm
        sDecs = Mid(sLine, pos, l_sDecs)
        pos = pos + l_sDecs
        sFin = Mid(sLine, pos, l_sFin)

    End Sub

    Public Property Ad() As Single
        Get
            Return Me.m_ad
        End Get
        Set(ByVal Value As Single)
            Me.m_ad = Value
        End Set
    End Property

    Public Property cosAsc() As Single
        Get
            Return Me.m_cosAsc
        End Get
        Set(ByVal Value As Single)
            Me.m_cosAsc = Value
        End Set
    End Property

    Public Property cosDec() As Single
        Get
            Return Me.m_cosDec
        End Get
        Set(ByVal Value As Single)
            Me.m_cosDec = Value
        End Set
    End Property

    Public Property Dec() As Single
        Get
            Return Me.m_dec
        End Get
        Set(ByVal Value As Single)
            Me.m_dec = Value
        End Set
    End Property


    Public Property Mg() As Single
        Get
            Return Me.m_mg
        End Get
        Set(ByVal Value As Single)
            Me.m_mg = Value
        End Set
    End Property

    Public Property sinAsc() As Single
        Get
            Return Me.m_sinAsc
        End Get
        Set(ByVal Value As Single)
            Me.m_sinAsc = Value
        End Set
    End Property

    Public Property sinDec() As Single
        Get
            Return Me.m_sinDec
        End Get
        Set(ByVal Value As Single)
            Me.m_sinDec = Value
        End Set
    End Property

End Class

''' <summary>
''' Node of a singly linked chain of timed samples: Succ is the next node, with Nothing ending the
''' chain, and Pos starts as a zero vector. Pos keeps the reference it is given, so later changes to
''' that CVector show through the node.
''' </summary>
Friend Class CTrace

    ' Eigenschaften-Variablen:
    Dim curpos As New CVector, nextTrace As CTrace, time As Double

    Friend Property Pos() As CVector
        Set(ByVal Wert As CVector)
            Me.curpos = Wert
        End Set
        Get
            Pos = Me.curpos
        End Get
    End Property

    Public Property Succ() As CTrace
        Set(ByVal Wert As CTrace)
            Me.nextTrace = Wert
        End Set
        Get
            Succ = Me.nextTrace
        End Get
    End Property

    Public Property Curtime() As Double
        Set(ByVal Wert As Double)
            Me.time = Wert
        End Set
        Get
            Curtime = Me.time
        End Get
    End Property

End Class
''' <summary>
''' Mutable 3D vector; a new instance is (0, 0, 0). Most operations only read their argument's
''' coordinates despite the ByRef parameters.
''' </summary>
Friend Class CVector

    Public m_X As Double
    Public m_Y As Double
    Public m_Z As Double

    ''
    'Die Distanz des Punktes relativ zum Ursprung
    '
    Function Length() As Double

        Length = (X * X + Y * Y + Z * Z) ^ 0.5

    End Function

    Sub SetCoords(ByRef x_ As Double, ByRef y_ As Double, ByRef z_ As Double)

        X = x_
        Y = y_
        Z = z_

    End Sub

    ''' <summary>
    ''' New calls this, so every instance starts at the origin; init0 gives the same result by
    ''' writing the fields directly.
    ''' </summary>
    Sub Class_Initialize_Renamed()


        X = 0
        Y = 0
        Z = 0

    End Sub


    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    ''
    'Das Kreuzprodukt der Vektoren Me und v
    '
    Function CrossProduct(ByRef v As CVector) As CVector

        Dim w As New CVector

        w.X = Y * v.Z - Z * v.Y
        w.Y = Z * v.X - X * v.Z
        w.Z = X * v.Y - Y * v.X

        CrossProduct = w

    End Function

    ''
    'Das Skalarprodukt der Vektoren Me und v
    '
    Function DotProduct(ByRef v As CVector) As Double

        DotProduct = X * v.X + Y * v.Y + Z * v.Z

    End Function

    ''
    'Prüft on alle Koordinaten null sind
    '
    Function IsNull() As Boolean

        IsNull = False
        ' Exact comparison: a residue such as 1E-17 counts as non-null.
        If (X = 0 And Y = 0 And Z = 0) Then IsNull = True

    End Function

    ''
    'Prüft ob die Koordinaten der Vektoren Me und v übereinstimmen
    '
    Function Equals_Renamed(ByRef v As CVector) As Boolean

        Equals_Renamed = False

        If (X = v.X And Y = v.Y And Z = v.Z) Then Equals_Renamed = True

    End Function

    ''
    'normiert Me
    '
    Sub Normalize()

        Dim length_Renamed As Double

        length_Renamed = Length()
        ' A zero vector is left as it is instead of being divided by zero, so after this call Me
        ' is not always unit length.
        If length_Renamed = 0 Then Exit Sub

        X = X / length_Renamed
        Y = Y / length_Renamed
        Z = Z / length_Renamed

    End Sub

    ''
    'gibt die normierte Kopie von Me
    '
    Function vNormalized() As CVector

        vNormalized = New CVector


        Dim length_Renamed As Double

        length_Renamed = Length()
        ' A zero vector yields a zero copy, as in Normalize.
        If Not length_Renamed = 0 Then
            vNormalized.X = X / length_Renamed
            vNormalized.Y = Y / length_Renamed
            vNormalized.Z = Z / length_Renamed
        Else
            vNormalized.X = X
            vNormalized.Y = Y
            vNormalized.Z = Z
        End If

    End Function

    ''' <summary>
    ''' Rotates Me in place by angle radians about rotAxis with the axis–angle rotation matrix,
    ''' right-handed: (1, 0, 0) turned by π/2 about (0, 0, 1) gives X = cos = 0, Y = sin = 1, so (0,
    ''' 1, 0). The axis is copied before it is normalized, so the caller's vector keeps its length.
    ''' A zero axis stays zero, which leaves only the c0 diagonal and scales Me by cos(angle).
    ''' </summary>
    Sub Rotate(ByVal angle As Double, ByRef rotAxis As CVector)

        Dim c0 As Double
        Dim s0 As Double

        c0 = Cos(angle)
        s0 = Sin(angle)

        Dim rotAxis_u As New CVector
        rotAxis_u.Copy(rotAxis)

        rotAxis_u.Normalize()

        Dim myx As Double, myy As Double, myz As Double

        ' The old coordinates are saved because X is overwritten before Y and Z, which still need
        ' the original X.
        myx = X
        myy = Y
        myz = Z
        X = 0
        Y = 0
        Z = 0

        X = X + (c0 + (1 - c0) * rotAxis_u.X * rotAxis_u.X) * myx
        X = X + ((1 - c0) * rotAxis_u.X * rotAxis_u.Y - rotAxis_u.Z * s0) * myy
        X = X + ((1 - c0) * rotAxis_u.X * rotAxis_u.Z + rotAxis_u.Y * s0) * myz
        Y = Y + ((1 - c0) * rotAxis_u.X * rotAxis_u.Y + rotAxis_u.Z * s0) * myx
        Y = Y + (c0 + (1 - c0) * rotAxis_u.Y * rotAxis_u.Y) * myy
        Y = Y + ((1 - c0) * rotAxis_u.Y * rotAxis_u.Z - rotAxis_u.X * s0) * myz
        Z = Z + ((1 - c0) * rotAxis_u.X * rotAxis_u.Z - rotAxis_u.Y * s0) * myx
        Z = Z + ((1 - c0) * rotAxis_u.Y * rotAxis_u.Z + rotAxis_u.X * s0) * myy
        Z = Z + (c0 + (1 - c0) * rotAxis_u.Z * rotAxis_u.Z) * myz
    End Sub

    Function RotatedCopy(ByVal angle As Double, ByRef axis As CVector) As CVector
        RotatedCopy = New CVector
        RotatedCopy.Copy(Me)
        RotatedCopy.Rotate(angle, axis)
    End Function

    ''
    'kopiert den Inhalt des Vektors v in Me
    '
    Sub Copy(ByRef v As CVector)

        X = v.X
        Y = v.Y
        Z = v.Z

    End Sub

    ''
    'multipliziert Me mit einem skalaren Faktor
    '
    Sub ScalarMult(ByVal factor As Double)

        X = X * factor
        Y = Y * factor
        Z = Z * factor

    End Sub

    'gibt Kopie des Vektors Me multipliziert mit dem Skalar
    Function ScaledCopy(ByVal Scalar As Double) As CVector

        ScaledCopy = New CVector
        ScaledCopy.X = X * Scalar
        ScaledCopy.Y = Y * Scalar
        ScaledCopy.Z = Z * Scalar

    End Function

    'gibt Kopie der Summe der Vektoren Me+v
    Function Sum(ByRef v As CVector) As CVector

        Sum = New CVector
        Sum.Copy(Me)
        Sum.Add(v)

    End Function

    'gibt Kopie der Differenz der Vektoren Me-v
    Function Difference(ByRef v As CVector) As CVector

        Difference = New CVector
        Difference.Copy(Me)
        Difference.Subtract(v)

    End Function

    Sub Add(ByRef v As CVector)

        X = X + v.X
        Y = Y + v.Y
        Z = Z + v.Z

    End Sub

    Sub Subtract(ByRef v As CVector)

        X = X - v.X
        Y = Y - v.Y
        Z = Z - v.Z

    End Sub

    'gibt den Winkel im Bogenmass zwischen den Vektoren Me und v
    Function AngleTo(ByRef v As CVector) As Double

        ' The result lies in 0..π. The cosine is clamped to [-1, 1] because rounding can push the
        ' quotient just outside, where Acos returns NaN.
        AngleTo = System.Math.Acos(Max(-1.0#, Min(1.0#, DotProduct(v) / Length() / v.Length())))

    End Function

    ''' <summary>
    ''' Cycles the coordinates: (1, 2, 3) becomes (2, 3, 1).
    ''' </summary>
    Sub ConvertFromEngineeringCOS()
        'Sub zum umwechseln von ENgeneering CS in 3D Studio Max CS
        Dim temp As Double

        temp = X
        X = Y
        Y = Z
        Z = temp

    End Sub
    Friend Sub FromType(ByRef v As CVector)
        X = v.X
        Y = v.Y
        Z = v.Z
    End Sub

    'gibt eine Kopie des projezierten Punktes für diesen punkt 
    Function ProjectionIntoPlane(ByRef u As CVector, ByRef v As CVector) As CVector
        'projiziert und gibt zurück den Punkt projX*u+projY*v
        'setzt voraus das u und v linear unabhängig sind

        Dim projX As Double
        ' The plane passes through the origin, and the code removes the component of Me along the
        ' unit normal of u × v. E.g. Me = (1, 2, 3), u = (1, 0, 0), v = (0, 1, 0): normal (0, 0,
        ' 1), projX = 3, result (1, 2, 0).
        Dim right As CVector
        Dim leftCopy As New CVector

        right = u.CrossProduct(v)
        'right = rechter Winkel zu u und v in 3D
        right.Normalize()

        projX = right.DotProduct(Me)
        leftCopy.Copy(Me)
        right.ScalarMult(projX)
        leftCopy.Subtract(right)

        ProjectionIntoPlane = leftCopy


    End Function

    ''' <summary>
    ''' Signed distance to the plane through the origin: positive on the side u × v points to, so
    ''' swapping u and v flips the sign; (1, 2, 3) with the x and y axes gives 3.
    ''' </summary>
    Function DistanceToPlane(ByRef u As CVector, ByRef v As CVector) As Double
        'berechnet den Abstand des Punktes zur Ebene bestimmt durch u,v
        Dim right As CVector

        right = u.CrossProduct(v)
        'right = rechter Winkel zu u und v in 3D

        right.Normalize()

        DistanceToPlane = right.DotProduct(Me)

    End Function

    ''' <summary>
    ''' Law of cosines on both lengths and AngleTo, equal to the length of Me − Y; e.g. (3, 0, 0)
    ''' and (0, 4, 0) give √(9 + 16) = 5. Here Y names the parameter, not the Y property.
    ''' </summary>
    Function dist(ByRef Y As CVector) As Double
        'gibt den Abstand zwischen zwei Punkten (Positionsvektoren) zurück
        Dim a As Double = Me.Length()
        Dim b As Double = Y.Length()

        dist = System.Math.Sqrt(System.Math.Pow(a, 2.0#) + System.Math.Pow(b, 2.0#) - 2 * a * b * System.Math.Cos(Me.AngleTo(Y)))
    End Function

    Function Inverse() As CVector
        Inverse = New CVector
        Inverse.Copy(Me)
        Inverse.ScalarMult(-1.0#)
    End Function

    Sub init0()
        m_X = 0
        m_Y = 0
        m_Z = 0
    End Sub


    Public Property X() As Double
        Get
            X = m_X
        End Get
        Set(ByVal Value As Double)
            m_X = Value
        End Set
    End Property

    Public Property Y() As Double
        Get
            Y = m_Y
        End Get
        Set(ByVal Value As Double)
            m_Y = Value
        End Set
    End Property

    Public Property Z() As Double
        Get
            Z = m_Z
        End Get
        Set(ByVal Value As Double)
            m_Z = Value
        End Set
    End Property
End Class
