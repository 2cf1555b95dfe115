''' <summary>
''' CAntenna holds one antenna's parameters and mounting geometry, and works out how far its
''' boresight points away from a satellite, station or other position (the depointing error,
''' depError, in degrees), which getEffectiveGain then turns into a gain. The mount method fixes a
''' reference frame (dirOriginal, upOriginal) and the rotation and visibility limits in radians.
''' readjustDirection re-aims the antenna: it derives horizontal and vertical angles from a target
''' direction, clamps them to the rotation limits, and rebuilds dirAntenna and up through
''' calcVectorsFromAngles. Each calcDepError_* method dispatches on the Attitude string and sets
''' depError and bCanSeeTarget. getEffectiveGain reads those two fields afterwards, so a
''' calcDepError call should come before each gain query.
''' </summary>
Friend Class CAntenna
    Public id As Short
    Public antennaType As String
    Public antTypeID As Short
    Public diameter As Double
    Public efficiency As Double
    Public ang3dB As Single
    Public gain As Double
    Public depError As Double
    Public helixLen As Double
    Public temperature As Double
    Public baseTemperature As Double
    Public kappa As Double
    Public Attitude As String
    Public Pos As CVector
    Public dirAntenna As CVector 'Orientation of the Antenna.
    Public dirOriginal As CVector
    Public up As CVector
    Public upOriginal As CVector
    Public vertAngle As Double
    Public horAngle As Double
    Public rollAngle As Double
    Public maxRotHor As Double
    Public maxRotVert As Double
    Public maxVisHor As Double 'maximum vision angle - vertical/horiz.
    Public maxVisVert As Double
    Public poleLength As Single

    ''' <summary>
    ''' Set True at construction and at the start of each calcDepError_* call; only a False result
    ''' from canSatAntSeePos clears it, and getEffectiveGain then returns 0.
    ''' </summary>
    Private bCanSeeTarget As Boolean

    Sub Class_Initialize_Renamed()
        Pos = New CVector
        dirAntenna = New CVector
        dirOriginal = New CVector
        up = New CVector
        upOriginal = New CVector
        bCanSeeTarget = True
    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub


    Friend Sub calcDepError_SatToPos_AntAttitude(ByRef sat As CSatellite, ByRef targetPos As CVector, ByRef time As Double)
        ' And binds tighter than Or, so this raises when Attitude is none of the four listed
        ' values, or when the antenna is not mounted.
        If Attitude <> "FixedRelToSat" And Attitude <> "ToSSP_readjusted" And Attitude <> "ToSta_readjusted" And Attitude <> "ToSat_readjusted" Or Not isMounted() Then
            Err.Raise(-2147220991, "CAntenna.calcDepError_SatToPos_AntAtttitude", "This function cannot be Called for antennas that do not have valid attitude information")
        End If
        Dim pos_to_sat = New CVector
        pos_to_sat.FromType(sat.getSatCOSCoords(time, targetPos))
        ' The angle between the target vector and dirAntenna, converted to degrees; a target 0.1
        ' rad off boresight gives about 5.73.
        depError = ((pos_to_sat.AngleTo(dirAntenna)) * 180 / Math.PI)
        If antennaType = "Dipole 1/2 Wave" Or antennaType = "Vertical Whip 1/4 Wave" Then
            ' For these two types the angle is re-measured from the plane perpendicular to
            ' dirAntenna: a target on the axis gives 90, a target perpendicular to it gives 0.
            depError = 90 - depError
        End If
    End Sub

    Friend Sub calcDepError_SatToSat(ByRef Sat1 As CSatellite, ByRef Sat2 As CSatellite, ByRef time As Double)
        bCanSeeTarget = True
        Select Case Attitude
            Case "FixedRelToSat"
                ' The antenna keeps its current direction; visibility is checked against the
                ' maxVis limits.
                calcDepError_SatToPos_AntAttitude(Sat1, Sat2.getPos(time), time)
                bCanSeeTarget = canSatAntSeePos(Sat2.getPos(time), Sat1, time)
            Case "ToSat_readjusted"
                ' A True result means the target was reached inside the rotation limits, so the
                ' error is zero and bCanSeeTarget stays True. Otherwise the antenna is left at its
                ' clamped limit and the error is measured from there.
                If readjustDirection(Sat1, Sat2.getPos(time), time) Then
                    depError = 0
                Else
                    calcDepError_SatToPos_AntAttitude(Sat1, Sat2.getPos(time), time)
                    bCanSeeTarget = canSatAntSeePos(Sat2.getPos(time), Sat1, time)
                End If
            Case Else
                Err.Raise(-2147220991, "CAntenna.calcDepError_SatToSat", "invalid attitude property")
        End Select
    End Sub

    Friend Sub calcDepError_SatToSta(ByRef sat As CSatellite, ByRef Sta As CGroundstation, ByRef Azel As tAzEl, ByRef sin_rho As Double, ByRef time As Double)
        bCanSeeTarget = True
        Dim sat_pos = New CVector
        Select Case Attitude
            Case "FixedRelToSat"
                calcDepError_SatToPos_AntAttitude(sat, Sta.getPos(time), time)
                bCanSeeTarget = canSatAntSeePos(Sta.getPos(time), sat, time)
            Case "ToSta_readjusted"
                If readjustDirection(sat, Sta.getPos(time), time) Then
                    depError = 0
                Else
                    calcDepError_SatToPos_AntAttitude(sat, Sta.getPos(time), time)
                    bCanSeeTarget = canSatAntSeePos(Sta.getPos(time), sat, time)
                End If
            Case "ToSSP_readjusted"
                ' The return value is ignored, and the target is a newly constructed CVector. The
                ' antenna is turned, within its limits, toward whatever getSatCOSCoords gives for
                ' that vector, and the error is then measured to the station.
                readjustDirection(sat, sat_pos, time)
                calcDepError_SatToPos_AntAttitude(sat, Sta.getPos(time), time)
                bCanSeeTarget = canSatAntSeePos(Sta.getPos(time), sat, time)
            Case Else
                Err.Raise(-2147220991, "CAntenna.calcDepError_SatToSta", "invalid attitude property")
        End Select
    End Sub

    Friend Sub calcDepError_StaToSat(ByRef Sta As CGroundstation, ByRef sat As CSatellite, ByRef Azel As tAzEl, ByRef time As Double)
        bCanSeeTarget = True
        Dim angle As Double, cosa As Double
        Dim antenna_r As New CVector
        Dim sat_r As CVector, sat_v As CVector
        Dim gs_r As New CVector
        Select Case Attitude
            Case "yortho"
                sat_r = sat.getPos(time)
                sat_v = sat.getVel(time)
                gs_r = Sta.getPos(time)
                ' The cross product of (0,0,1) with gs_r is (-Y, X, 0); a station at (1,0,0) gives
                ' the axis (0,1,0).
                antenna_r.X = 0 * gs_r.Z - 1 * gs_r.Y
                antenna_r.Y = 1 * gs_r.X - 0 * gs_r.Z
                antenna_r.Z = 0 * gs_r.Y - 0 * gs_r.X
                ' Cosine of the angle between the antenna axis and sat_r - gs_r, with Azel.range
                ' used as that vector's length. depError = 90 - angle, so a satellite along the
                ' axis gives 90.
                cosa = (antenna_r.X * (sat_r.X - gs_r.X) + antenna_r.Y * (sat_r.Y - gs_r.Y) + antenna_r.Z * (sat_r.Z - gs_r.Z)) / (Math.Sqrt((antenna_r.X ^ 2) + (antenna_r.Y ^ 2) + (antenna_r.Z ^ 2)) * Azel.range)
                angle = Math.Acos(cosa) * 180 / Math.PI
                depError = 90 - angle
            Case "zortho"
                sat_r = sat.getPos(time)
                sat_v = sat.getVel(time)
                gs_r = Sta.getPos(time)
                antenna_r.X = 0
                antenna_r.Y = 0
                antenna_r.Z = 1
                cosa = (antenna_r.X * (sat_r.X - gs_r.X) + antenna_r.Y * (sat_r.Y - gs_r.Y) + antenna_r.Z * (sat_r.Z - gs_r.Z)) / (Math.Sqrt((antenna_r.X ^ 2) + (antenna_r.Y ^ 2) + (antenna_r.Z ^ 2)) * Azel.range)
                angle = Math.Acos(cosa) * 180 / Math.PI
                depError = 90 - angle
            Case "ToZenith"
                ' A satellite at elevation 90 gives 0; one at elevation 30 gives 60.
                depError = 90 - Azel.elevation
            Case "ToSat"
                ' ToSat leaves depError and bCanSeeTarget as they are.
                Exit Sub
            Case Else
                Err.Raise(-2147220991, "CAntenna.calcDepError_StaToSat", "invalid attitude property")
        End Select
    End Sub

    Public Function getEffectiveGain(ByRef T As String) As Double
        If Not bCanSeeTarget Then Return 0
        ' A negative depError lies beyond the plane perpendicular to the axis, so this type
        ' returns no gain there.
        If antennaType = "Vertical Whip 1/4 Wave" And depError < 0 Then Return 0

        If antennaType = "Manual" Then
            Return get_Gain_antman_eta(depError, T)
        Else
            ' The loss grows with the square of depError/ang3dB, so the sign of depError does not
            ' matter. For example, depError at half of ang3dB subtracts 12*0.25 = 3, and depError
            ' equal to ang3dB subtracts 12.
            Dim dGain = to_dB(gain) - 12 * (depError / ang3dB) ^ 2
            Return from_dB(dGain)
        End If
    End Function

    Friend Function readjustDirection(ByRef sat As CSatellite, ByRef targetPos As CVector, ByRef time As Double) As Boolean
        Dim overNote As Boolean
        Dim pos_to_sat = New CVector
        pos_to_sat.FromType(sat.getSatCOSCoords(time, targetPos))
        pos_to_sat.Normalize()
        ' This writes horAngle and vertAngle directly, in radians, comparable to the maxRot limits
        ' that mount converted.
        Call calcAnglesFromDirection(pos_to_sat)
        ' overNote starts True and is cleared whenever either angle is clamped to plus or minus
        ' its maximum rotation.
        overNote = True
        If horAngle > maxRotHor Then
            horAngle = maxRotHor
            overNote = False
        ElseIf horAngle < -maxRotHor Then
            horAngle = -maxRotHor
            overNote = False
        End If
        If vertAngle > maxRotVert Then
            vertAngle = maxRotVert
            overNote = False
        ElseIf vertAngle < -maxRotVert Then
            vertAngle = -maxRotVert
            overNote = False
        End If
        ' The vectors are rebuilt even after clamping, so the antenna ends up pointing at its
        ' limit.
        calcVectorsFromAngles()
        readjustDirection = overNote
    End Function

    Public Overloads Sub calcAnglesFromDirection(Optional ByRef direction As CVector = Nothing)
        If direction Is Nothing Then
            calcAnglesFromDirectionEx(dirAntenna, horAngle, vertAngle, maxRotHor, maxRotVert)
        Else
            calcAnglesFromDirectionEx(direction, horAngle, vertAngle, maxRotHor, maxRotVert)
        End If
    End Sub


    ''' <summary>
    ''' Splits direction into a turn about upOriginal followed by a tilt about dirOriginal x
    ''' upOriginal, relative to the mount frame, and returns both through ByRef in radians.
    ''' </summary>
    Private Sub calcAnglesFromDirectionEx(ByRef direction As CVector, ByRef horizontalAngle As Double, ByRef verticalAngle As Double, ByRef maxHor As Double, ByRef maxVert As Double)

        Dim normal As CVector = dirOriginal.CrossProduct(upOriginal)
        Dim horPlaneProjVec As CVector = direction.ProjectionIntoPlane(dirOriginal, normal)
        ' A null projection means direction lies along upOriginal, so it is pure tilt: hor 0, vert
        ' pi/2, with the sign set below.
        If horPlaneProjVec.IsNull Then
            horizontalAngle = 0
            verticalAngle = Math.PI / 2
        Else
            horizontalAngle = dirOriginal.AngleTo(horPlaneProjVec)
            ' Which side of the dirOriginal/upOriginal plane the direction lies on decides the
            ' turn's sign.
            If direction.DistanceToPlane(dirOriginal, upOriginal) > 0 Then
                horizontalAngle = -horizontalAngle
            End If
            ' Undoing the turn leaves only the tilt between direction2 and dirOriginal.
            Dim direction2 As CVector = direction.RotatedCopy(-horizontalAngle, upOriginal)
            verticalAngle = dirOriginal.AngleTo(direction2)
        End If
        If direction.DistanceToPlane(dirOriginal, normal) > 0 Then verticalAngle = -verticalAngle

        ' A turn beyond 90 degrees can also be reached by turning the other way (hor minus sign
        ' times pi) and tilting over the top (pi - vert). For example, hor 150 and vert 10 degrees
        ' becomes -30 and 170. The pair that overshoots the limits less is kept.
        If Math.Abs(horizontalAngle) > Math.PI / 2 And maxVert > Math.PI / 2 Then
            Dim alternative1 As Double = Math.PI - verticalAngle
            Dim alternative2 As Double = horizontalAngle - Math.Sign(horizontalAngle) * Math.PI
            If angleChopOff(alternative2, alternative1, maxHor, maxVert) < angleChopOff(horizontalAngle, verticalAngle, maxHor, maxVert) Then
                horizontalAngle = alternative2
                verticalAngle = alternative1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sums how far each angle's magnitude exceeds its limit; 0 when both fit. For example, hor 2.0
    ''' with maxHor 1.5 and vert in range gives 0.5.
    ''' </summary>
    Private Function angleChopOff(ByRef hor As Double, ByRef vert As Double, ByRef maxHor As Double, ByRef maxVert As Double) As Double
        Dim res As Double = 0
        If Math.Abs(hor) > maxHor Then
            res = Math.Abs(hor) - maxHor
        End If
        If Math.Abs(vert) > maxVert Then
            res += Math.Abs(vert) - maxVert
        End If
        angleChopOff = res
    End Function

    Public Sub calcVectorsFromAngles()
        ' Rotation starts from the reference vectors each time, so repeated calls do not
        ' accumulate.
        dirAntenna.Copy(dirOriginal)
        up.Copy(upOriginal)
        ' The order matters because rotations do not commute: first a turn about up, then a tilt
        ' about the normal of the turned direction, then roll of up about the final dirAntenna.
        Call dirAntenna.Rotate(horAngle, up)
        Dim normal As CVector = dirAntenna.CrossProduct(up)
        Call dirAntenna.Rotate(vertAngle, normal)
        Call up.Rotate(vertAngle, normal)
        Call up.Rotate(rollAngle, dirAntenna)
    End Sub

    Friend Sub mount(ByRef mp As tMountpoint)
        dirAntenna.Copy(mp.dir)
        dirOriginal.Copy(mp.dir)
        up.Copy(mp.up)
        upOriginal.Copy(mp.up)
        Pos.Copy(mp.Pos)
        ' Mount points give limits in degrees and are stored in radians; 90 becomes pi/2.
        maxRotVert = mp.maxRotVert * Math.PI / 180
        maxRotHor = mp.maxRotHor * Math.PI / 180
        maxVisVert = mp.maxVisVert * Math.PI / 180
        maxVisHor = mp.maxVisHor * Math.PI / 180
        ' With all angles at zero, dirAntenna and up match the reference vectors.
        rollAngle = 0
        vertAngle = 0
        horAngle = 0
    End Sub

    Public Function isMounted() As Boolean
        ' Only dirAntenna is tested; unmount zeroes it and mount sets it.
        Return Not dirAntenna.IsNull
    End Function


    Public Sub unmount()
        ' The reference vectors and the limits are kept, so a later mount overwrites them.
        dirAntenna.SetCoords(0, 0, 0)
        Pos.SetCoords(0, 0, 0)
        up.SetCoords(0, 0, 0)
    End Sub


    ''' <summary>
    ''' Uses the maxVis limits rather than the rotation limits, and local angle variables, so
    ''' horAngle and vertAngle stay unchanged. The position is visible only when both angles are
    ''' within their limits.
    ''' </summary>
    Private Function canSatAntSeePos(ByRef Pos As CVector, ByRef sat As CSatellite, ByRef time As Double) As Boolean
        Dim pos_antenna_hor As Double, pos_antenna_vert As Double
        Dim pos_antenna As New CVector
        pos_antenna.FromType(sat.getSatCOSCoords(time, Pos))
        calcAnglesFromDirectionEx(pos_antenna, pos_antenna_hor, pos_antenna_vert, maxVisHor, maxVisVert)
        If Math.Abs(pos_antenna_hor) > maxVisHor Or Math.Abs(pos_antenna_vert) > maxVisVert Then
            canSatAntSeePos = False
        Else
            canSatAntSeePos = True
        End If
    End Function


    ''' <summary>
    ''' Vectors are copied into this antenna's own CVector instances. bCanSeeTarget is not copied.
    ''' </summary>
    Public Sub Copy(ByRef ant As CAntenna)
        id = ant.id
        antennaType = ant.antennaType
        antTypeID = ant.antTypeID
        diameter = ant.diameter
        efficiency = ant.efficiency
        ang3dB = ant.ang3dB
        gain = ant.gain
        depError = ant.depError
        helixLen = ant.helixLen
        temperature = ant.temperature
        baseTemperature = ant.baseTemperature
        kappa = ant.kappa
        Attitude = ant.Attitude
        Pos.Copy(ant.Pos)
        dirAntenna.Copy(ant.dirAntenna)
        dirOriginal.Copy(ant.dirOriginal)
        up.Copy(ant.up)
        upOriginal.Copy(ant.upOriginal)
        vertAngle = ant.vertAngle
        horAngle = ant.horAngle
        rollAngle = ant.rollAngle
        maxRotHor = ant.maxRotHor
        maxRotVert = ant.maxRotVert
        maxVisHor = ant.maxVisHor
        maxVisVert = ant.maxVisVert
        poleLength = ant.poleLength
    End Sub

End Class
