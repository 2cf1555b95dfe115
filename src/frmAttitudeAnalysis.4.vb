Partial Friend Class frmAttitudeAnalysis
    Inherits System.Windows.Forms.Form

    'working attitude analysis

    'attitude analysis input

    'temporary declarated objects

    Friend Function CalculateAxis(ByRef time As Double) As tCoords
        Dim j As Short
        Dim vPrinAxis, vOptAxis, othAxis As CVector

        vPrinAxis = New CVector
        vOptAxis = New CVector

        'Priorität'
        If (Me.cmbPrinOrient.Text = orientation(3)) Or (Me.cmbPrinOrient.Text = orientation(4)) Then
            If Me.cmbPrinID.Text = "" Then
                CalculateAxis = actCoords
                Exit Function
            End If

            If Me.cmbPrinOrient.Text = orientation(3) Then
                For j = 0 To UBound(STATIONS)
                    If STATIONS(j).StaName = Me.cmbPrinID.SelectedItem Then
                        prinSta = STATIONS(j)
                    End If
                Next j
            End If

            If Me.cmbPrinOrient.Text = orientation(4) Then
                For j = 0 To UBound(SATELLITES)
                    If SATELLITES(j).SatName = Me.cmbPrinID.SelectedItem Then
                        prinSat = SATELLITES(j)
                    End If
                Next j
            End If
        End If

        'optional
        If (Me.cmbOptOrient.Text = orientation(3)) Or (Me.cmbOptOrient.Text = orientation(4)) Then
            If Me.cmbOptID.Text = "" Then
                CalculateAxis = actCoords
                Exit Function
            End If

            If Me.cmbOptOrient.Text = orientation(3) Then
                For j = 0 To UBound(STATIONS)
                    If STATIONS(j).StaName = Me.cmbOptID.SelectedItem Then
                        optSta = STATIONS(j)
                    End If
                Next j
            End If

            If Me.cmbOptOrient.Text = orientation(4) Then
                For j = 0 To UBound(SATELLITES)
                    If SATELLITES(j).SatName = Me.cmbOptID.SelectedItem Then
                        optSat = SATELLITES(j)
                    End If
                Next j
            End If
        End If

        'Priorität'
        If prinOrient <> orientation(10) And prinOrient <> orientation(11) And prinOrient <> orientation(12) Then
            If prinOrient <> "satellite" And prinOrient <> "station" Then
                vPrinAxis = SATELLITES(intSelectedSat).getVectTo(time, prinOrient, 0)
            ElseIf prinOrient = "satellite" Then
                vPrinAxis = SATELLITES(intSelectedSat).getVectTo(time, prinOrient, prinSat.satid)
            ElseIf prinOrient = "station" Then
                vPrinAxis = SATELLITES(intSelectedSat).getVectTo(time, prinOrient, prinSta.staid)
            End If
        ElseIf prinOrient = orientation(10) Then
            vPrinAxis = SATELLITES(intSelectedSat).getX(time)
        ElseIf prinOrient = orientation(11) Then
            vPrinAxis = SATELLITES(intSelectedSat).getY(time)
        ElseIf prinOrient = orientation(12) Then
            vPrinAxis = SATELLITES(intSelectedSat).getZ(time)
        End If

        If optOrient <> orientation(10) And optOrient <> orientation(11) And optOrient <> orientation(12) Then
            If optOrient <> "satellite" And optOrient <> "station" Then
                vOptAxis = SATELLITES(intSelectedSat).getVectTo(time, optOrient, 0)
            ElseIf optOrient = "satellite" Then
                vOptAxis = SATELLITES(intSelectedSat).getVectTo(time, optOrient, optSat.satid)
            ElseIf optOrient = "station" Then
                vOptAxis = SATELLITES(intSelectedSat).getVectTo(time, optOrient, optSta.staid)
            End If
        ElseIf optOrient = orientation(10) Then
            vOptAxis = SATELLITES(intSelectedSat).getX(time)
        ElseIf optOrient = orientation(11) Then
            vOptAxis = SATELLITES(intSelectedSat).getY(time)
        ElseIf optOrient = orientation(12) Then
            vOptAxis = SATELLITES(intSelectedSat).getZ(time)
        End If

        othAxis = vPrinAxis.CrossProduct(vOptAxis)
        Dim vOrth As CVector = vPrinAxis.CrossProduct(othAxis)
        If (vOptAxis.Sum(vOrth).Length > vOptAxis.Sum(vOrth.Inverse).Length) Then
            vOptAxis = vOrth
        Else
            vOptAxis = vOrth.Inverse
        End If

        'getting axis definitions
        If prinAxis = "x" Then xaxis = vPrinAxis
        If prinAxis = "y" Then yaxis = vPrinAxis
        If prinAxis = "z" Then zaxis = vPrinAxis

        If prinAxis = "-x" Then xaxis = vPrinAxis.Inverse
        If prinAxis = "-y" Then yaxis = vPrinAxis.Inverse
        If prinAxis = "-z" Then zaxis = vPrinAxis.Inverse

        If optAxis = "x" Then xaxis = vOptAxis
        If optAxis = "y" Then yaxis = vOptAxis
        If optAxis = "z" Then zaxis = vOptAxis

        If optAxis = "-x" Then xaxis = vOptAxis.Inverse
        If optAxis = "-y" Then yaxis = vOptAxis.Inverse
        If optAxis = "-z" Then zaxis = vOptAxis.Inverse

        If prinAxis <> "x" And prinAxis <> "-x" And optAxis <> "x" And optAxis <> "-x" Then
            xaxis = othAxis
        End If
        If prinAxis <> "y" And prinAxis <> "-y" And optAxis <> "y" And optAxis <> "-y" Then
            yaxis = othAxis
        End If
        If prinAxis <> "z" And prinAxis <> "-z" And optAxis <> "z" And optAxis <> "-z" Then
            zaxis = othAxis
        End If

        vOrth = xaxis.CrossProduct(yaxis)
        If zaxis.Sum(vOrth).Length < zaxis.Sum(vOrth.Inverse).Length Then
            othAxis = othAxis.Inverse
            If prinAxis <> "x" And prinAxis <> "-x" And optAxis <> "x" And optAxis <> "-x" Then
                xaxis = othAxis
            End If
            If prinAxis <> "y" And prinAxis <> "-y" And optAxis <> "y" And optAxis <> "-y" Then
                yaxis = othAxis
            End If
            If prinAxis <> "z" And prinAxis <> "-z" And optAxis <> "z" And optAxis <> "-z" Then
                zaxis = othAxis
            End If
        End If

        actCoords.X = xaxis.vNormalized
        actCoords.Y = yaxis.vNormalized
        actCoords.Z = zaxis.vNormalized

        CalculateAxis.X = xaxis.vNormalized
        CalculateAxis.Y = yaxis.vNormalized
        CalculateAxis.Z = zaxis.vNormalized
    End Function
#Region "combo box changes"
    'principal axis'
    Private Sub cmbPrinAxis_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbPrinAxis.SelectedIndexChanged
        If bIndexChange Then
            prinAxis = Me.cmbPrinAxis.Text

            ComboBoxAxisChanges(Me.cmbPrinAxis, Me.cmbOptAxis)

            bIndexChange = True
        End If
    End Sub
    Private Sub cmbPrinOrient_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbPrinOrient.SelectedIndexChanged
        If bIndexChange Then
            prinOrient = Me.cmbPrinOrient.Text
            prinId = ""

            If Me.cmbPrinOrient.Text = "satellite" Then
                aktID(Me.cmbPrinID, Me.cmbPrinOrient.Text)

                Me.cmbPrinID.SelectedItem = Me.cmbPrinID.Items(0)
            End If

            'station'
            If Me.cmbPrinOrient.Text = "station" Then
                aktID(Me.cmbPrinID, Me.cmbPrinOrient.Text)

                Me.cmbPrinID.SelectedItem = Me.cmbPrinID.Items(0)
            End If

            ComboBoxOrientChanges(Me.cmbPrinOrient, Me.cmbOptOrient)

            bIndexChange = True
        End If
    End Sub
    Private Sub cmbPrinID_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbPrinID.SelectedIndexChanged
        If bInitialization = False Then
            prinId = Me.cmbPrinID.Text
        End If
    End Sub
    'optional axis'
    Private Sub cmbOptAxis_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbOptAxis.SelectedIndexChanged
        If bIndexChange Then
            optAxis = Me.cmbOptAxis.Text

            ComboBoxAxisChanges(Me.cmbOptAxis, Me.cmbPrinAxis)

            bIndexChange = True
        End If
    End Sub
    Private Sub cmbOptOrient_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbOptOrient.SelectedIndexChanged
        If bIndexChange Then
            optOrient = Me.cmbOptOrient.Text
            optId = ""

            aktVisibleId(Me.cmbOptOrient, Me.cmbOptID)

            'satellite'
            If Me.cmbOptOrient.Text = "satellite" Then
                aktID(Me.cmbOptID, Me.cmbOptOrient.Text)

                Me.cmbOptID.SelectedItem = Me.cmbOptID.Items(0)
            End If

            'station'
            If Me.cmbOptOrient.Text = "station" Then
                aktID(Me.cmbOptID, Me.cmbOptOrient.Text)

                Me.cmbOptID.SelectedItem = Me.cmbOptID.Items(0)
            End If

            ComboBoxOrientChanges(Me.cmbOptOrient, Me.cmbPrinOrient)

            bIndexChange = True
        End If
    End Sub
    Private Sub cmbOptID_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbOptID.SelectedIndexChanged
        If bInitialization = False Then
            optId = Me.cmbOptID.Text
        End If
    End Sub

    Private Sub aktAxis(ByRef cmbDepend As System.Windows.Forms.ComboBox, ByRef cmbChange As System.Windows.Forms.ComboBox)
        Dim i, j As Short

        For i = 0 To 2
            If cmbDepend.Text = axis(i) Or cmbDepend.Text = axis(i + 3) Then
                cmbChange.Items.Clear()
                For j = 0 To UBound(axis)
                    If (j <> i) And (j <> (i + 3)) Then
                        cmbChange.Items.Add(axis(j))
                    End If
                Next j

                cmbChange.Text = "Axis"
                Exit For
            End If
        Next i
    End Sub
    Private Sub aktOrient(ByRef cmbDepend As System.Windows.Forms.ComboBox, ByRef cmbChange As System.Windows.Forms.ComboBox)
        Dim i As Short

        cmbChange.Items.Clear()
        For i = 0 To UBound(orientation)
            If i <> 3 And i <> 4 Then
                If cmbDepend.Text <> orientation(i) Then
                    cmbChange.Items.Add(orientation(i))
                End If
            Else
                If i = 3 Then
                    If (cmbDepend.Text = orientation(3)) And (Me.lstStations.Items.Count > 1) Then
                        cmbChange.Items.Add(orientation(i))
                    ElseIf (cmbDepend.Text <> orientation(3)) And (Me.lstStations.Items.Count > 0) Then
                        cmbChange.Items.Add(orientation(i))
                    End If
                ElseIf i = 4 Then
                    If (cmbDepend.Text = orientation(4)) And (Me.lstSatellites.Items.Count > 1) Then
                        cmbChange.Items.Add(orientation(i))
                    ElseIf (cmbDepend.Text <> orientation(4)) And (Me.lstSatellites.Items.Count > 0) Then
                        cmbChange.Items.Add(orientation(i))
                    End If
                End If
            End If
        Next i

        cmbChange.Text = "Axis"
    End Sub
    Public Sub aktID(ByRef cmbDepend As System.Windows.Forms.ComboBox, ByRef orient As String)
        frmMain.attsph.aktID(cmbDepend, orient)
    End Sub
    Private Sub aktVisibleId(ByRef cmbOrient As System.Windows.Forms.ComboBox, ByRef cmbID As System.Windows.Forms.ComboBox)
        frmMain.attsph.aktVisibleId(cmbOrient, cmbID)
    End Sub
    Private Sub ComboBoxAxisChanges(ByRef cmbDepend As System.Windows.Forms.ComboBox, ByRef cmbChange As System.Windows.Forms.ComboBox)
        frmMain.attsph.ComboBoxAxisChanges(cmbDepend, cmbChange)
    End Sub
    Private Sub ComboBoxOrientChanges(ByRef cmbDepend As System.Windows.Forms.ComboBox, ByRef cmbChange As System.Windows.Forms.ComboBox)
        frmMain.attsph.ComboBoxOrientChanges(cmbDepend, cmbChange, orientation)
    End Sub
#End Region
    Private Sub cmdSatPresto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSatPresto.Click
        createReportPrestoPlot(TargetSatellite)
    End Sub
    Private Sub cmdStaPresto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStaPresto.Click
        createReportPrestoPlot(TargetStation)
    End Sub
    Private Sub cmdOtherPresto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOtherPresto.Click
        Dim tmpStr As String

        tmpStr = Me.cmbOther.Text

        If tmpStr = "earth" Then
            createReportPrestoPlot(TargetEarth)

        ElseIf tmpStr = "moon" Then
            createReportPrestoPlot(TargetMoon)

        ElseIf tmpStr = "sun" Then
            createReportPrestoPlot(TargetSun)

        ElseIf tmpStr = "satellite x" Then
            createReportPrestoPlot(SatelliteX)

        ElseIf tmpStr = "satellite y" Then
            createReportPrestoPlot(SatelliteY)

        ElseIf tmpStr = "satellite z" Then
            createReportPrestoPlot(SatelliteZ)

        End If
    End Sub
End Class
