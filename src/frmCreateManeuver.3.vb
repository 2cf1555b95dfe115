' Lets the user define a target orbit and the timing and direction of a maneuver, holding the
' result in the shared NewOrbit, Old_Orbit and dblManeuverTime values. Whatever quantities the
' combo boxes show, the orbit's size and shape are always stored as semimajor axis and
' eccentricity. Each Leave handler reads its box with Val, checks the range with WithinLimits,
' writes the element into NewOrbit and reformats the box, so another element derived from it stays
' consistent. The date and time boxes convert to and from dblManeuverTime, and picking a coplanar
' maneuver propagates the selected satellite's orbit to that time. Option and combo handlers do
' nothing while bInitialization is set, so filling the form during setup does not trigger them.
Partial Class frmCreateManeuver
    Inherits System.Windows.Forms.Form

    Private Sub cmbNewSemiMajor_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbNewSemiMajor.SelectedIndexChanged

        ' Setting the combo text from code during setup raises this event too, so the flag keeps
        ' setup from overwriting the boxes.
        If bInitialization Then Exit Sub

        ' Each choice for the size box is paired with a shape quantity: apogee radius with perigee
        ' radius, apogee altitude with perigee altitude, and anything else with plain
        ' eccentricity. The shape combo and its box are rewritten only when the pairing changes.
        Select Case cmbNewSemiMajor.Text
            Case "Apogee Radius"

                ' In the two apogee cases both boxes are refreshed only when the pairing changes,
                ' so reselecting the current pairing leaves the typed values as they are.
                If Not cmbNewEccentricity.Text = "Perigee Radius" Then
                    cmbNewEccentricity.Text = "Perigee Radius"
                    txtNewA.Text = Format(get_apogeeRadius(NewOrbit), "#,#0.000")
                    lblNewAunits.Text = "km"
                    txtNewE.Text = Format(get_perigeeRadius(NewOrbit), "#,#0.000")
                    lblNewEunits.Text = "km"
                End If

            Case "Apogee Altitude"
                If Not cmbNewEccentricity.Text = "Perigee Altitude" Then
                    cmbNewEccentricity.Text = "Perigee Altitude"
                    txtNewA.Text = Format(get_apogeeAlt(NewOrbit), "#,#0.000")
                    lblNewAunits.Text = "km"
                    txtNewE.Text = Format(get_perigeeAlt(NewOrbit), "#,#0.000")
                    lblNewEunits.Text = "km"
                End If

            Case "Period"
                If Not cmbNewEccentricity.Text = "Eccentricity" Then
                    cmbNewEccentricity.Text = "Eccentricity"
                    txtNewE.Text = Format(NewOrbit.Eccentricity, "#0.000000")
                    lblNewEunits.Text = ""
                End If
                ' Unlike the apogee cases, the period is recomputed on every selection because
                ' eccentricity can stay paired while the size quantity changes.
                txtNewA.Text = Format(get_period(NewOrbit), "#,#0.00")
                lblNewAunits.Text = "min"

            Case "Mean Motion"
                If Not cmbNewEccentricity.Text = "Eccentricity" Then
                    cmbNewEccentricity.Text = "Eccentricity"
                    txtNewE.Text = Format(NewOrbit.Eccentricity, "#0.000000")
                    lblNewEunits.Text = ""
                End If
                ' Mean motion in revolutions per day is minutes per day over the period in
                ' minutes, e.g. a 100 min period gives 1440 / 100 = 14.4 rev/day.
                txtNewA.Text = Format((1440 / get_period(NewOrbit)), "#,#0.000")
                lblNewAunits.Text = "rev/day"
            ' Covers the semimajor axis choice and any other text, showing the stored axis
            ' directly in km.
            Case Else
                If Not cmbNewEccentricity.Text = "Eccentricity" Then
                    cmbNewEccentricity.Text = "Eccentricity"
                    txtNewE.Text = Format(NewOrbit.Eccentricity, "#0.000000")
                    lblNewEunits.Text = ""
                End If
                txtNewA.Text = Format(NewOrbit.SemiMajor_Axis, "#,#0.000")
                lblNewAunits.Text = "km"

        End Select
    End Sub
    Private Sub txtAlong_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAlong.Enter
        ' Selecting the whole contents on entry lets a new value replace the old one as it is
        ' typed.
        Select_Text(txtAlong)
    End Sub
    Private Sub txtAlong_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtAlong.KeyPress
        ' RealOnly decides from the key and the current text whether the character may be added to
        ' a real number; a result of 0 means reject.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        If RealOnly(KeyAscii, (txtAlong.Text)) = 0 Then KeyAscii = 0
        ' The key is replaced by Chr(0) and marked handled, so the text box never receives a
        ' rejected character.
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtCross_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCross.Enter
        Select_Text(txtCross)
    End Sub
    Private Sub txtCross_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtCross.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        ' Same key filter as the along-track box, checked against this box's own text.
        If RealOnly(KeyAscii, (txtCross.Text)) = 0 Then KeyAscii = 0
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    'Limit the new value based on maneuver and element
    Private Sub txtNewA_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNewA.Enter
        Select_Text(txtNewA)
    End Sub
    ''' <summary>
    ''' The typed value is turned back into a semimajor axis according to the quantity selected in
    ''' the size combo, and the paired shape box is refreshed where it depends on it.
    ''' </summary>
    Private Sub txtNewA_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNewA.Leave
        Dim Value As Double = Val(txtNewA.Text)

        With cmbNewSemiMajor
            Select Case .Text
                Case "Semimajor Axis"
                    ' On a failed range check, focus is sent back to the box so the user can
                    ' correct the value.
                    If Not WithinLimits(.Text, Value, RE, 1.0E+69) Then txtNewA.Focus()
                    NewOrbit.SemiMajor_Axis = Value
                Case "Apogee Radius"
                    If Not WithinLimits(.Text, Value, RE, 1.0E+69) Then txtNewA.Focus()
                    'We need to update orbit's semimajor axis and keep eccentricity constant
                    NewOrbit.SemiMajor_Axis = Value / (1 + NewOrbit.Eccentricity)
                    'The perigee radius will change
                    txtNewE.Text = Format(get_perigeeRadius(NewOrbit), "#,#0.000")

                Case "Apogee Altitude"
                    If Not WithinLimits(.Text, Value, 0.0, 1.0E+69) Then txtNewA.Focus()
                    'We need to update orbit's semimajor axis and keep eccentricity constant
                    NewOrbit.SemiMajor_Axis = (Value + RE) / (1 + NewOrbit.Eccentricity)
                    'The perigee radius will change
                    txtNewE.Text = Format(get_perigeeAlt(NewOrbit), "#,#0.000")
                Case "Period"
                    If Not WithinLimits(.Text, Value, 85, 1.0E+69) Then txtNewA.Focus()
                    ' Kepler's third law with MYEARTH as the gravitational parameter: the period
                    ' is converted from minutes to seconds, divided by 2π, squared, multiplied by
                    ' MYEARTH and cube-rooted.
                    NewOrbit.SemiMajor_Axis = (MYEARTH * ((Value * 60 / twoPi) ^ 2)) ^ (1 / 3)
                Case "Mean Motion"
                    ' The mean motion must be positive because it is used as a divisor below; the
                    ' upper bound is the limit passed to WithinLimits.
                    If Not WithinLimits(.Text, Value, 0.00000001, 16.93) Then txtNewA.Focus() : Exit Sub
                    ' 86400 / Value is the period in seconds, e.g. 16 rev/day gives 5400 s, which
                    ' then goes through the same Kepler relation as the period case.
                    NewOrbit.SemiMajor_Axis = (MYEARTH * ((86400 / Value / twoPi) ^ 2)) ^ (1 / 3)
            End Select

        End With
        ' The box is reformatted with three decimals whatever quantity it holds.
        txtNewA.Text = Format(Value, "#,#0.000")
    End Sub
    Private Sub txtNewE_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNewE.Enter
        Select_Text(txtNewE)
    End Sub
    ''' <summary>
    ''' The typed value is read as eccentricity, perigee radius or perigee altitude, depending on
    ''' the shape combo, and always stored as eccentricity or semimajor axis.
    ''' </summary>
    Private Sub txtNewE_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNewE.Leave
        Dim Value As Double = Val(txtNewE.Text)
        With cmbNewEccentricity
            Select Case .Text
                Case "Eccentricity"
                    'The eccentricity should be within 0 and 1
                    If Not WithinLimits(.Text, Value, 0.0, 0.99999999) Then txtNewE.Focus() : Exit Sub
                    txtNewE.Text = Format(Value, "#0.000000")
                    NewOrbit.Eccentricity = Value

                    ' If the new eccentricity puts the perigee radius a(1 − e) below RE, the axis
                    ' is raised so that a(1 − e) equals the fixed constant, and the size box shows
                    ' the new axis.
                    If NewOrbit.SemiMajor_Axis * (1 - NewOrbit.Eccentricity) < RE Then
                        NewOrbit.SemiMajor_Axis = 6478.137 / (1 - NewOrbit.Eccentricity)
                        txtNewA.Text = Format(NewOrbit.SemiMajor_Axis, "#,#0.000")
                    End If
                Case "Perigee Radius"
                    If Not WithinLimits(.Text, Value, RE, 1.0E+69) Then txtNewE.Focus()
                    'We need to update orbit's semimajor axis and keep perigee radius constant
                    NewOrbit.SemiMajor_Axis = Value / (1 - NewOrbit.Eccentricity)
                    'The apogee radius will change
                    txtNewA.Text = Format(get_apogeeRadius(NewOrbit), "#,#0.000")
                Case "Perigee Altitude"
                    If Not WithinLimits(.Text, Value, 0.0, 1.0E+69) Then txtNewE.Focus()
                    'We need to update orbit's semimajor axis and keep perigee altitude constant
                    NewOrbit.SemiMajor_Axis = (Value + RE) / (1 - NewOrbit.Eccentricity)
                    'The apogee radius will change
                    txtNewA.Text = Format(get_apogeeAlt(NewOrbit), "#,#0.000")
            End Select
        End With
    End Sub
    Private Sub txtNewI_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNewI.Enter
        Select_Text(txtNewI)
    End Sub
    Private Sub txtNewI_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNewI.Leave
        Dim Value As Double = Val(txtNewI.Text)
        ' Inclination is accepted from 0 to 180 degrees.
        If Not WithinLimits("Inclination", Value, 0.0, 180.0#) Then txtNewI.Focus()
        txtNewI.Text = Format(Value, "#0.000")
        NewOrbit.Inclination = Value
    End Sub
    Private Sub txtNewRAAN_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNewRAAN.Enter
        Select_Text(txtNewRAAN)
    End Sub
    Private Sub txtNewW_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNewW.Enter
        Select_Text(txtNewW)
    End Sub
    Private Sub txtNewW_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNewW.Leave
        Dim Value As Double = Val(txtNewW.Text)
        ' The argument of perigee accepts values from −180 to 360, so either the signed or the
        ' full-circle form can be typed.
        If Not WithinLimits("Argument of Perigee", Value, -180.0, 360) Then txtNewW.Focus()
        txtNewW.Text = Format(Value, "#0.000")
        NewOrbit.Argument_Perigee = Value
    End Sub
    ''' <summary>
    ''' The value is either the right ascension itself or a longitude that is turned into a right
    ''' ascension using sidereal time.
    ''' </summary>
    Private Sub txtNewRAAN_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNewRAAN.Leave
        Dim Value As Double = Val(txtNewRAAN.Text)

        Select Case cmbNewRAAN.Text
            Case "RAAN"
                If Not WithinLimits((cmbNewRAAN.Text), Value, -180, 360) Then txtNewRAAN.Focus()
                txtNewRAAN.Text = Format(Value, "#0.0000")
                NewOrbit.RAAN = Value
            Case "Longitude of Asc. Node"
                If Not WithinLimits((cmbNewRAAN.Text), Value, -180, 360) Then txtNewRAAN.Focus()
                txtNewRAAN.Text = Format(Value, "#0.0000")
                ' The longitude of the node plus the sidereal time at the orbit's epoch (scaled by
                ' rad_to_deg to degrees) gives the RAAN that is stored.
                NewOrbit.RAAN = Value + Temps_sideral_50(NewOrbit.epoch) * rad_to_deg
        End Select
    End Sub
    Private Sub txtRadial_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRadial.Enter
        Select_Text(txtRadial)
    End Sub
    Private Sub txtRadial_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtRadial.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' Same RealOnly filter as the along-track and cross-track boxes.
        If RealOnly(KeyAscii, (txtRadial.Text)) = 0 Then KeyAscii = 0
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The maneuver time is rebuilt from both the date and the time boxes, so each Leave handler
    ''' needs the other box to be valid.
    ''' </summary>
    Private Sub txtStartDate_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtStartDate.Leave

        Dim stat_date As Date
        Dim stat_time As Date
        Dim Tm As tUniversalTime

        ' If the time box is invalid, the handler returns without a message, because the time
        ' box's own handler reports that error.
        If Not isTime((txtStartTime.Text)) Then Exit Sub

        If IsDate(txtStartDate.Text) And isTime((txtStartTime.Text)) Then
            ' Each calendar and clock field is copied into the tUniversalTime structure expected
            ' by the Julian conversion.
            stat_date = txtStartDate.Text
            stat_time = TimeValue(txtStartTime.Text)
            Tm.wYear = CShort(Year(stat_date))
            Tm.wMonth = CShort(Month(stat_date))
            Tm.wDay = CShort(DateAndTime.Day(stat_date))
            Tm.wHour = CShort(Hour(stat_time))
            Tm.wMinute = CShort(Minute(stat_time))
            Tm.wSecond = CShort(Second(stat_time))
            'Convert time to Julian date
            dblManeuverTime = Convert_Gregorian_CNESJulian(Tm)
            ' Writing the parsed date back puts the box in the standard date format.
            txtStartDate.Text = CStr(stat_date)
        Else
            MsgBox("The date entered is not valid", MsgBoxStyle.Critical, "Error!")
            txtStartDate.Focus()
        End If
    End Sub
    Private Sub txtStartTime_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtStartTime.Leave

        Dim stat_date As Date
        Dim stat_time As Date
        Dim Tm As tUniversalTime

        ' The mirror of the date handler: it returns quietly when the date is invalid and only
        ' reports a bad time.
        If Not IsDate(txtStartDate.Text) Then Exit Sub

        If isTime(txtStartTime.Text) Then
            stat_date = txtStartDate.Text
            stat_time = TimeValue(txtStartTime.Text)
            Tm.wYear = CShort(Year(stat_date))
            Tm.wMonth = CShort(Month(stat_date))
            Tm.wDay = CShort(DateAndTime.Day(stat_date))
            Tm.wHour = CShort(Hour(stat_time))
            Tm.wMinute = CShort(Minute(stat_time))
            Tm.wSecond = CShort(Second(stat_time))
            'Convert time to Julian date
            dblManeuverTime = Convert_Gregorian_CNESJulian(Tm)
            ' Writing the parsed time back puts the box in the standard time format.
            txtStartTime.Text = CStr(stat_time)
        Else
            MsgBox("The time entered is not valid", MsgBoxStyle.Critical, "Error!")
            txtStartTime.Focus()
        End If

    End Sub

    ''' <summary>
    ''' The reverse of the two Leave handlers: it splits dblManeuverTime into calendar and clock
    ''' fields and writes them to the date and time boxes.
    ''' </summary>
    Private Sub update_maneuver_time()
        Dim Maneuver_Date As Date
        Dim Maneuver_Time As Date
        Dim Tm As tUniversalTime
        Call Convert_CNESJulian_Gregorian(dblManeuverTime, Tm)
        Maneuver_Date = DateSerial(Tm.wYear, Tm.wMonth, Tm.wDay)
        txtStartDate.Text = CStr(Maneuver_Date)
        Maneuver_Time = TimeSerial(Tm.wHour, Tm.wMinute, Tm.wSecond)
        txtStartTime.Text = CStr(Maneuver_Time)
    End Sub
    ''' <summary>
    ''' Returns, through current_orbit, the selected satellite's orbit propagated to
    ''' dblManeuverTime, so that value must be set before the call.
    ''' </summary>
    Private Sub get_orbit(ByRef current_orbit As tOrbit)
        Dim cur_orbit As New tOrbit
        Dim incr As Short
        Dim propagator As String

        propagator = getsat(intSelectedSat).satPropagator
        ' The loop scans from the end of ORBITS, so the entry with the highest index for the
        ' satellite is used; if none matches, cur_orbit stays a new, empty tOrbit.
        For incr = UBound(ORBITS) To 0 Step -1
            If ORBITS(incr).satid = intSelectedSat Then
                cur_orbit = transToOrbit(ORBITS(incr))
                Exit For
            End If
        Next
        ' Propagation uses the propagator recorded for the selected satellite.
        Call Update_Orbit(propagator, dblManeuverTime, cur_orbit, current_orbit)
    End Sub
    Private Sub txtTrueAnomB_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTrueAnomB.Enter
        Select_Text(txtTrueAnomB)
    End Sub
    Private Sub txtTrueAnomB_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtTrueAnomB.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' Same RealOnly filter as the other maneuver input boxes.
        If RealOnly(KeyAscii, (txtTrueAnomB.Text)) = 0 Then KeyAscii = 0
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub optDirectionV_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDirectionV_0.CheckedChanged

        If bInitialization Then Exit Sub
        ' The first direction option shows only the along-track input and hides the cross-track
        ' and radial inputs with their labels.
        If sender.Checked Then
            txtAlong.Visible = True
            lblAlong.Visible = True
            lblAlongUnits.Visible = True
            txtCross.Visible = False
            lblCross.Visible = False
            lblCrossUnits.Visible = False
            txtRadial.Visible = False
            lblRadial.Visible = False
            lblRadialUnits.Visible = False
        End If
    End Sub
    Private Sub optDirectionV_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDirectionV_1.CheckedChanged

        If bInitialization Then Exit Sub
        ' The second direction option shows only the cross-track input.
        If sender.Checked Then
            txtAlong.Visible = False
            lblAlong.Visible = False
            lblAlongUnits.Visible = False
            txtCross.Visible = True
            lblCross.Visible = True
            lblCrossUnits.Visible = True
            txtRadial.Visible = False
            lblRadial.Visible = False
            lblRadialUnits.Visible = False

        End If
    End Sub
    Private Sub optDirectionV_2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDirectionV_2.CheckedChanged

        If bInitialization Then Exit Sub
        ' The third direction option shows all three components, along-track, cross-track and
        ' radial.
        If sender.Checked Then
            txtAlong.Visible = True
            lblAlong.Visible = True
            lblAlongUnits.Visible = True
            txtCross.Visible = True
            lblCross.Visible = True
            lblCrossUnits.Visible = True
            txtRadial.Visible = True
            lblRadial.Visible = True
            lblRadialUnits.Visible = True
        End If
    End Sub

    Private Sub optOrbitvsV_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optOrbitvsV_0.CheckedChanged

        If bInitialization Then Exit Sub
        ' Both orbit-or-velocity options redraw through updte_windw, but only for the button that
        ' became checked, not the one being cleared.
        If sender.Checked Then
            updte_windw()
        End If
    End Sub
    Private Sub optOrbitvsV_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optOrbitvsV_1.CheckedChanged

        If bInitialization Then Exit Sub
        If sender.Checked Then
            updte_windw()
        End If
    End Sub
    Private Sub optTypeManeuver_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optTypeManeuver_0.CheckedChanged

        If bInitialization Then Exit Sub
        ' For a coplanar maneuver only the coplanar options are enabled, with the first one
        ' preselected, and every non-coplanar option is cleared and disabled.
        If sender.Checked Then
            optCoplanar_0.Enabled = True
            optCoplanar_1.Enabled = True
            optCoplanar_0.Checked = True
            optNoncoplanar_0.Enabled = False
            optNoncoplanar_1.Enabled = False
            optNoncoplanar_2.Enabled = False
            optNoncoplanar_0.Checked = False
            optNoncoplanar_1.Checked = False
            optNoncoplanar_2.Checked = False
            'Let us update the orbit to the time selected for the maneuver. We will also update the time
            dblManeuverTime = dblSimulationTime
            Call get_orbit(Old_Orbit)
            Call update_maneuver_time()
        End If
    End Sub
    Private Sub optTypeManeuver_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optTypeManeuver_1.CheckedChanged

        If bInitialization Then Exit Sub
        If sender.Checked Then
            optCoplanar_0.Enabled = False
            optCoplanar_0.Checked = False
            optCoplanar_1.Enabled = False
            optCoplanar_1.Checked = False
            optNoncoplanar_0.Enabled = True
            optNoncoplanar_0.Checked = True
            ' Above an eccentricity of 0.05 the node-changing options are disabled, and a tooltip
            ' gives the reason.
            If Old_Orbit.Eccentricity > 0.05 Then
                optNoncoplanar_1.Enabled = False
                ToolTip1.SetToolTip(optNoncoplanar_1, "For elliptical orbits, a change in the node also affects the argument of perigee")
                optNoncoplanar_2.Enabled = False
                ToolTip1.SetToolTip(optNoncoplanar_2, "For elliptical orbits, a change in the node also affects the argument of perigee")
            Else
                optNoncoplanar_1.Enabled = True
                ToolTip1.SetToolTip(optNoncoplanar_1, "")
                ToolTip1.SetToolTip(optNoncoplanar_2, "")
            End If
        End If
    End Sub

    Private Sub optTypeManeuver_2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optTypeManeuver_2.CheckedChanged

        If bInitialization Then Exit Sub
        ' The third maneuver type enables none of the coplanar or non-coplanar options and clears
        ' all of them.
        If sender.Checked Then
            optCoplanar_0.Enabled = False
            optCoplanar_1.Enabled = False
            optCoplanar_0.Checked = False
            optCoplanar_1.Checked = False
            optNoncoplanar_0.Enabled = False
            optNoncoplanar_1.Enabled = False
            optNoncoplanar_2.Enabled = False
            optNoncoplanar_0.Checked = False
            optNoncoplanar_1.Checked = False
            optNoncoplanar_2.Checked = False
        End If
    End Sub
    Private Sub txtOldA_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtOldA.KeyPress
        ' Only digits (character codes 48 to 57), backspace (8) and the decimal point get through;
        ' every other key, including a minus sign, is swallowed.
        If (e.KeyChar < Chr(48) Or e.KeyChar > Chr(57)) And e.KeyChar <> Chr(8) And e.KeyChar <> "."c Then e.Handled = True
    End Sub
    Private Sub txtOldE_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtOldE.KeyPress
        ' Same digit, backspace and decimal-point filter as the other old-orbit boxes.
        If (e.KeyChar < Chr(48) Or e.KeyChar > Chr(57)) And e.KeyChar <> Chr(8) And e.KeyChar <> "."c Then e.Handled = True
    End Sub
    Private Sub txtOldW_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtOldW.KeyPress
        If (e.KeyChar < Chr(48) Or e.KeyChar > Chr(57)) And e.KeyChar <> Chr(8) And e.KeyChar <> "."c Then e.Handled = True
    End Sub
    Private Sub txtOldI_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtOldI.KeyPress
        If (e.KeyChar < Chr(48) Or e.KeyChar > Chr(57)) And e.KeyChar <> Chr(8) And e.KeyChar <> "."c Then e.Handled = True
    End Sub
    Private Sub txtOldRAAN_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtOldRAAN.KeyPress
        If (e.KeyChar < Chr(48) Or e.KeyChar > Chr(57)) And e.KeyChar <> Chr(8) And e.KeyChar <> "."c Then e.Handled = True
    End Sub
    Private Sub txtOldAnom_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtOldAnom.KeyPress
        ' Same filter for the anomaly box, so a negative anomaly cannot be typed.
        If (e.KeyChar < Chr(48) Or e.KeyChar > Chr(57)) And e.KeyChar <> Chr(8) And e.KeyChar <> "."c Then e.Handled = True
    End Sub

End Class
