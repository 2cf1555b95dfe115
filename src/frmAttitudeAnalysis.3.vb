Option Strict Off
Option Explicit On

Imports Tao.OpenGl
Imports Tao.Platform.Windows
Imports System.Math
Imports System.Windows.Forms
Imports System.Drawing.Color
Imports System.Windows.Forms.DataVisualization.Charting
Imports Satorb2012.basDeclaration
Imports Satorb2012.basProject
Imports Satorb2012.basMath
Imports Satorb2012.basTime
Imports Satorb2012.basSunMoon
Imports VB = Microsoft.VisualBasic
Partial Friend Class frmAttitudeAnalysis

    Inherits System.Windows.Forms.Form

    Private Sub Update_Report_PrestoPlot(ByRef targetType As Short)

        Dim position, position_SAT As CVector
        Dim position_SUN As CVector = New CVector
        Dim position_ROT As CVector = New CVector
        Dim position_EARTH As CVector = New CVector
        Dim counter As Double
        Dim currentpos As tCoords
        Dim azimuth, elevation As Double
        Dim RoundPerc As Short
        Dim noVisibility As Boolean
        Dim strReport As String

        strReport = ""
        counter = dblReportStart
        Do
            noVisibility = False
            currentpos = CalculateAxis(counter)
            Select Case targetType
                Case TargetSatellite
                    position_SAT = SATELLITES(intSelectedSat).getCOSVectToSat(currentpos, counter, SATELLITES(intTargetSat).satid)
                    With position_SAT
                        position_SUN.SetCoords(.Z, .X, .Y)
                    End With
                    azimuth = Atan(position_SUN.Y, position_SUN.X) * 57.29577951308238
                    elevation = (90 - Atan(Sqrt(position_SUN.X ^ 2 + position_SUN.Y ^ 2), position_SUN.Z) * 57.29577951308238)
                    If chkVisibility.CheckState Then If Not SATELLITES(intSelectedSat).canSatSeePos(SATELLITES(intTargetSat).getPos(counter), counter) Then noVisibility = True
                Case TargetStation
                    position_SAT = SATELLITES(intSelectedSat).getCOSCoords(currentpos, counter, STATIONS(intSelectedSta).getPos(counter))
                    With position_SAT
                        position_ROT.SetCoords(.Z, .X, .Y)
                    End With
                    azimuth = Atan(position_ROT.Y, position_ROT.X) * 57.29577951308238
                    elevation = (90 - Atan(Sqrt(position_ROT.X ^ 2 + position_ROT.Y ^ 2), position_ROT.Z) * 57.29577951308238)
                    If chkVisibility.CheckState Then If Not SATELLITES(intSelectedSat).canSatSeePos(STATIONS(intSelectedSta).getPos(counter), counter) Then noVisibility = True
                Case TargetEarth
                    position_SAT = SATELLITES(intSelectedSat).getCOSCoords(currentpos, counter, position_EARTH)
                    With position_SAT
                        position_ROT.SetCoords(.Z, .X, .Y)
                    End With
                    azimuth = Atan(position_ROT.Y, position_ROT.X) * 57.29577951308238
                    elevation = (90 - Atan(Sqrt(position_ROT.X ^ 2 + position_ROT.Y ^ 2), position_ROT.Z) * 57.29577951308238)
                Case TargetMoon
                    position = New CVector
                    Update_Moon(counter, position)
                    position_SAT = SATELLITES(intSelectedSat).getCOSCoords(currentpos, counter, position)
                    With position_SAT
                        position_ROT.SetCoords(.Z, .X, .Y)
                    End With
                    azimuth = Atan(position_ROT.Y, position_ROT.X) * 57.29577951308238
                    elevation = (90 - Atan(Sqrt(position_ROT.X ^ 2 + position_ROT.Y ^ 2), position_ROT.Z) * 57.29577951308238)
                    If chkVisibility.CheckState Then If Not SATELLITES(intSelectedSat).canSatSeePos(position, counter) Then noVisibility = True
                Case TargetSun
                    position = New CVector
                    Update_Sun(counter, position)
                    position_SAT = SATELLITES(intSelectedSat).getCOSCoords(currentpos, counter, position)
                    With position_SAT
                        position_ROT.SetCoords(.Z, .X, .Y)
                    End With
                    azimuth = Atan(position_ROT.Y, position_ROT.X) * 57.29577951308238
                    elevation = (90 - Atan(Sqrt(position_ROT.X ^ 2 + position_ROT.Y ^ 2), position_ROT.Z) * 57.29577951308238)
                    If chkVisibility.CheckState Then If Not SATELLITES(intSelectedSat).canSatSeePos(position, counter) Then noVisibility = True
                Case SatelliteX
                    position = SATELLITES(intSelectedSat).getX(counter).Sum(SATELLITES(intSelectedSat).getPos(counter))
                    position_SAT = SATELLITES(intSelectedSat).getCOSCoords(currentpos, counter, position)
                    With position_SAT
                        position_ROT.SetCoords(.Z, .X, .Y)
                    End With
                    azimuth = Atan(position_ROT.Y, position_ROT.X) * 57.29577951308238
                    elevation = (90 - Atan(Sqrt(position_ROT.X ^ 2 + position_ROT.Y ^ 2), position_ROT.Z) * 57.29577951308238)
                Case SatelliteY
                    position = SATELLITES(intSelectedSat).getY(counter).Sum(SATELLITES(intSelectedSat).getPos(counter))
                    position_SAT = SATELLITES(intSelectedSat).getCOSCoords(currentpos, counter, position)
                    With position_SAT
                        position_ROT.SetCoords(.Z, .X, .Y)
                    End With
                    azimuth = Atan(position_ROT.Y, position_ROT.X) * 57.29577951308238
                    elevation = (90 - Atan(Sqrt(position_ROT.X ^ 2 + position_ROT.Y ^ 2), position_ROT.Z) * 57.29577951308238)
                Case SatelliteZ
                    position = SATELLITES(intSelectedSat).getZ(counter).Sum(SATELLITES(intSelectedSat).getPos(counter))
                    position_SAT = SATELLITES(intSelectedSat).getCOSCoords(currentpos, counter, position)
                    With position_SAT
                        position_ROT.SetCoords(.Z, .X, .Y)
                    End With
                    azimuth = Atan(position_ROT.Y, position_ROT.X) * 57.29577951308238
                    elevation = (90 - Atan(Sqrt(position_ROT.X ^ 2 + position_ROT.Y ^ 2), position_ROT.Z) * 57.29577951308238)
            End Select
            If Not noVisibility Then
                strReport = strReport & GetDate(counter) & vbTab & azimuth & vbTab & elevation & vbCrLf
            Else
                strReport = strReport & GetDate(counter) & vbCrLf
            End If
            counter = counter + dblTimeInterval
            RoundPerc = progress(counter - dblReportStart, dblReportEnd - dblReportStart)
            If RoundPerc Mod 5 = 0 Then
                Text = CType(RoundPerc, String) & "% done"
                ProgressBar.Value = RoundPerc
                Application.DoEvents()
            End If
        Loop While counter <= dblReportEnd
        Report.txtReport.Text &= strReport

    End Sub

    Private Sub FillSatelliteList()
        cmbSatellites.Items.Clear()
        If SATELLITES(0) IsNot Nothing Then

            For i As Integer = 0 To UBound(SATELLITES)
                cmbSatellites.Items.Add(SATELLITES(i).SatName)
            Next
        Else
            cmdSatGraph.Enabled = False
            cmdSatReport.Enabled = False
        End If
    End Sub

    Private Sub FillStationList()
        lstStations.Items.Clear()
        If STATIONS(0) IsNot Nothing Then
            For i As Integer = 0 To UBound(STATIONS)
                lstStations.Items.Add(STATIONS(i).StaName)
                If i = intSelectedSta Then
                    lstStations.SetSelected(i, True)
                    lstStations.SelectedIndex = i
                End If
            Next
        Else
            cmdStaGraph.Enabled = False
            cmdStaReport.Enabled = False
            lstStations.Enabled = False
        End If
    End Sub

    Private Sub FillOtherList()
        cmbOther.Items.Clear()
        cmbOther.Items.Add("sun")
        cmbOther.Items.Add("moon")
        cmbOther.Items.Add("earth")
        cmbOther.Items.Add("satellite x")
        cmbOther.Items.Add("satellite y")
        cmbOther.Items.Add("satellite z")
        cmbOther.SelectedIndex = 0
    End Sub

    Private Sub FillTargetList()
        lstSatellites.Items.Clear()
        Dim k As Integer = 0

        If SATELLITES(0) IsNot Nothing Then
            For i As Integer = 0 To UBound(SATELLITES)
                If SATELLITES(i).satid <> SATELLITES(intSelectedSat).satid Then
                    lstSatellites.Items.Add(SATELLITES(i).SatName)
                    k += 1
                End If
            Next
            If k Then
                lstSatellites.SetSelected(0, True)
                lstSatellites.SelectedIndex = 0
                If intSelectedSat > 0 Then intTargetSat = 0 Else intTargetSat = 1
            Else
                cmdSatGraph.Enabled = False
                cmdSatReport.Enabled = False
                lstSatellites.Enabled = False
            End If
        End If
    End Sub

    Private Sub lstSatellites_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstSatellites.Leave
        Dim intSat As Short
        chkVisibility.Visible = True 'we know that satellite index is not 0
        For intSat = 0 To lstSatellites.Items.Count - 1
            If lstSatellites.GetSelected(intSat) Then
                If intSat < intSelectedSat Then
                    intTargetSat = intSat
                ElseIf intSat >= intSelectedSat Then
                    intTargetSat = intSat + 1
                End If
            End If
        Next intSat
    End Sub

    Private Sub lstStations_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstStations.SelectedIndexChanged
        If Not bInitialization Then
            chkVisibility.Visible = True 'we know it is not earth
            intSelectedSta = STATIONS(lstStations.SelectedIndex).staid
        End If
    End Sub

    Private Sub cmbInterval_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbInterval.SelectedIndexChanged
        If Not bInitialization Then dblTimeInterval = Val(cmbInterval.Text()) / 1440
    End Sub

    Private Sub cmbInterval_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbInterval.Leave
        If Not IsNumeric(cmbInterval.Text()) Then
            Err.Number = MsgBox("Please enter a number", MsgBoxStyle.Exclamation, "Error")
            cmbInterval.Text = "10"
            cmbInterval.Focus()
        End If
    End Sub

    Private Sub txtStartDate_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtStartDate.Leave
        Dim dtmDate As Date
        Dim dtmTime As Date
        Dim tUT As tUniversalTime
        If IsDate(txtStartDate.Text) And isTime((txtStartTime.Text)) Then
            dtmDate = CType(txtStartDate.Text, Date)
            dtmTime = TimeValue(txtStartTime.Text)

            tUT.wYear = Year(dtmDate)
            tUT.wMonth = Month(dtmDate)
            tUT.wDay = VB.DateAndTime.Day(dtmDate)
            tUT.wHour = Hour(dtmTime)
            tUT.wMinute = Minute(dtmTime)
            tUT.wSecond = Second(dtmTime)
            dblReportStart = Convert_Gregorian_CNESJulian(tUT)
            txtStartDate.Text = CType(dtmDate, String)
        Else
            txtStartDate.Text = "11-05-2006"
            txtStartDate.Focus()
        End If
    End Sub

    Private Sub txtStartTime_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtStartTime.Leave
        Dim dtmDate As Date
        Dim dtmTime As Date
        Dim tUT As tUniversalTime
        If isTime(txtStartTime.Text) Then
            If Not IsDate(txtStartDate.Text) Then Exit Sub
            dtmDate = CType(txtStartDate.Text, Date)
            dtmTime = TimeValue(txtStartTime.Text)

            tUT.wYear = Year(dtmDate)
            tUT.wMonth = Month(dtmDate)
            tUT.wDay = VB.DateAndTime.Day(dtmDate)
            tUT.wHour = Hour(dtmTime)
            tUT.wMinute = Minute(dtmTime)
            tUT.wSecond = Second(dtmTime)
            dblReportStart = Convert_Gregorian_CNESJulian(tUT)
            txtStartTime.Text = CType(dtmTime, String)
        Else
            txtStartTime.Text = "00:00:00"
            txtStartTime.Focus()
        End If
    End Sub

    Private Sub txtEndDate_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEndDate.Leave
        Dim dtmDate As Date
        Dim dtmTime As Date
        Dim tUT As tUniversalTime
        If IsDate(txtEndDate.Text) And isTime((txtEndTime.Text)) Then
            dtmDate = CType(txtEndDate.Text, Date)
            dtmTime = TimeValue(txtEndTime.Text)

            tUT.wYear = Year(dtmDate)
            tUT.wMonth = Month(dtmDate)
            tUT.wDay = VB.DateAndTime.Day(dtmDate)
            tUT.wHour = Hour(dtmTime)
            tUT.wMinute = Minute(dtmTime)
            tUT.wSecond = Second(dtmTime)
            dblReportEnd = Convert_Gregorian_CNESJulian(tUT)
            txtEndDate.Text = CType(dtmDate, String)
        Else
            txtEndDate.Text = "12-05-2006"
            txtEndDate.Focus()
        End If
    End Sub

    Private Sub txtEndTime_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEndTime.Leave
        Dim dtmDate As Date
        Dim dtmTime As Date
        Dim tUT As tUniversalTime
        If isTime(txtEndTime.Text) Then
            If Not IsDate(txtEndDate.Text) Then Exit Sub
            dtmDate = CType(txtEndDate.Text, Date)
            dtmTime = TimeValue(txtEndTime.Text)

            tUT.wYear = Year(dtmDate)
            tUT.wMonth = Month(dtmDate)
            tUT.wDay = VB.DateAndTime.Day(dtmDate)
            tUT.wHour = Hour(dtmTime)
            tUT.wMinute = Minute(dtmTime)
            tUT.wSecond = Second(dtmTime)
            dblReportEnd = Convert_Gregorian_CNESJulian(tUT)
            txtEndTime.Text = CType(dtmTime, String)
        Else
            txtEndTime.Text = "00:00:00"
            txtEndTime.Focus()
        End If
    End Sub

    Private Sub update_period(ByRef startperiod As Double, ByRef endperiod As Double)
        Dim dtmDate As Date
        Dim dtmTime As Date
        Dim tUT As tUniversalTime
        Convert_CNESJulian_Gregorian(startperiod, tUT)
        dtmDate = DateSerial(tUT.wYear, tUT.wMonth, tUT.wDay)
        txtStartDate.Text = CType(dtmDate, String)
        dtmTime = TimeSerial(tUT.wHour, tUT.wMinute, tUT.wSecond)
        txtStartTime.Text = CType(dtmTime, String)
        dblReportStart = startperiod
        Convert_CNESJulian_Gregorian(endperiod, tUT)
        dtmDate = DateSerial(tUT.wYear, tUT.wMonth, tUT.wDay)
        txtEndDate.Text = CType(dtmDate, String)
        dtmTime = TimeSerial(tUT.wHour, tUT.wMinute, tUT.wSecond)
        txtEndTime.Text = CType(dtmTime, String)
        dblReportEnd = endperiod
    End Sub

    Private Sub fillWithStas(ByRef cmb As ComboBox)

        Dim inti As Short
        cmb.Items.Clear()
        If STATIONS(0) IsNot Nothing Then
            For inti = 0 To UBound(STATIONS)
                cmb.Items.Add(STATIONS(inti).StaName)
            Next inti
        End If
    End Sub

    Private Sub fillWithSats(ByRef cmb As ComboBox)

        Dim inti As Short
        cmb.Items.Clear()
        If SATELLITES(0) IsNot Nothing Then
            For inti = 0 To UBound(SATELLITES)
                If SATELLITES(intSelectedSat).satid <> SATELLITES(inti).satid Then cmb.Items.Add(SATELLITES(inti).SatName)
            Next inti
        End If
    End Sub


End Class
