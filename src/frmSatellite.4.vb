' Event handlers for a satellite-definition form. They check the entries typed into its text boxes
' and write them into the shared Orbit record, turning other entry forms into semimajor axis,
' eccentricity, RAAN and epoch: apogee/perigee radius or altitude, period, mean motion, longitude
' of node and a two-digit-year epoch. Sun-synchronous altitude and inclination are converted into
' each other and copied into the main boxes. The menu handlers switch panels or load preset orbits
' into Orbit and refill every box. In the apogee and perigee modes, txtA_Leave and txtE_Leave each
' read the other box's current text, so both boxes must already hold matching-mode numbers.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Math
Partial Friend Class frmSatellite
	Inherits System.Windows.Forms.Form
	'*****************************************************************************
	'* Déclarations Satellite
	'*****************************************************************************

    Private Sub txtA_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtA.Leave
        ' A non-numeric entry shows a message and puts the caret back in the box. A numeric one is
        ' read according to the mode selected in cmbSemiMajor. With Option Strict Off, the box
        ' text converts implicitly to Double.
        If IsNumeric(txtA.Text) Then
            Dim aValue As Double = txtA.Text
            With cmbSemiMajor
                If (.Text = "Semimajor Axis") Then
                    ' The lower bound is the Earth's equatorial radius in km. If the check fails,
                    ' focus returns to the box and Orbit is left unchanged.
                    If Not WithinLimits(.Text, aValue, 6378.137, 1E+69) Then txtA.Focus() : Exit Sub
                    Orbit.SemiMajor_Axis = aValue
                ElseIf .Text = "Apogee Radius" Then
                    If Not WithinLimits(.Text, aValue, 6378.137, 1E+69) Then txtA.Focus() : Exit Sub
                    ' txtE holds the perigee radius here, so a = (ra + rp) / 2 and e = (ra - rp) /
                    ' (2a). Example: ra 42164 and rp 6678 give a = 24421 and e ≈ 0.7266.
                    Orbit.SemiMajor_Axis = (aValue + txtE.Text) / 2
                    Orbit.Eccentricity = (aValue - txtE.Text) / 2 / Orbit.SemiMajor_Axis
                ElseIf .Text = "Apogee Altitude" Then
                    If Not WithinLimits(.Text, aValue, 0, 1E+69) Then txtA.Focus() : Exit Sub
                    ' With altitudes, twice the Earth radius is added back to get a. Example: 1000
                    ' and 500 km give a = 7128.137 and e = 500 / 14256.274 ≈ 0.0351.
                    Orbit.SemiMajor_Axis = (aValue + txtE.Text + 6378.137 * 2) / 2
                    Orbit.Eccentricity = (aValue - txtE.Text) / 2 / Orbit.SemiMajor_Axis
                ElseIf .Text = "Period" Then
                    If Not WithinLimits(.Text, aValue, 85, 1E+69) Then txtA.Focus() : Exit Sub
                    ' The period in minutes is turned into seconds, and a = (mu·(T/2π)²)^(1/3)
                    ' with mu = 398600.8 km³/s². Example: 90 min gives 5400 s and a ≈ 6652 km.
                    Orbit.SemiMajor_Axis = (398600.8 * ((aValue * 60) / 6.28318530717958) ^ 2) ^ (1 / 3)
                ElseIf .Text = "Mean Motion" Then
                    If Not WithinLimits(.Text, aValue, 0.00000001, 16.93) Then txtA.Focus() : Exit Sub
                    ' Revolutions per day become a period of 86400/n seconds, then the same
                    ' formula is used. Example: n = 15 gives 5760 s and a ≈ 6945 km. The upper
                    ' bound of 16.93 keeps the period from getting too short.
                    Orbit.SemiMajor_Axis = (398600.8 * ((86400 / aValue) / 6.28318530717958) ^ 2) ^ (1 / 3)
                End If
                ' The box is reformatted even when the combo text matches none of the modes above;
                ' in that case Orbit is not touched.
                If .Text = "Mean Motion" Then
                    txtA.Text = Format(aValue, "#0.00000000")
                Else
                    txtA.Text = Format(aValue, "#0.000")
                End If
            End With
        Else
            Err.Number = MsgBox("Please enter a number", MsgBoxStyle.Exclamation, "Error")
            SetFocusEnd(txtA)
        End If
    End Sub

    Private Sub txtE_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtE.Leave
        If IsNumeric(txtE.Text) Then
            Dim eValue As Double = txtE.Text
            ' Zero is replaced by 1e-7 before any mode's range check, so an exact zero is never
            ' stored. In the perigee altitude mode this means 1e-7 km.
            If eValue = 0 Then eValue = 1.0E-07
            With cmbEccentricity
                If .Text = "Eccentricity" Then
                    With cmbEccentricity
                        If Not WithinLimits(.Text, eValue, -0, 0.99999999) Then txtE.Focus() : Exit Sub
                    End With
                    txtE.Text = Format(eValue, "#0.000000")
                    Orbit.Eccentricity = eValue
                    ' If the perigee radius a(1-e) would lie inside the Earth, a is raised so that
                    ' the perigee radius becomes 6478.137 km. Example: a 7000 and e 0.1 give rp
                    ' 6300, so a becomes 6478.137 / 0.9 ≈ 7197.93, and the new value is shown in
                    ' txtA.
                    If Orbit.SemiMajor_Axis * (1 - Orbit.Eccentricity) < 6378.137 Then
                        Orbit.SemiMajor_Axis = 6478.137 / (1 - Orbit.Eccentricity)
                        txtA.Text = Format(Orbit.SemiMajor_Axis, "#0.000")
                    End If
                ElseIf .Text = "Perigee Radius" Then
                    With cmbEccentricity
                        If Not WithinLimits(.Text, eValue, 6378.137, 1E+69) Then txtE.Focus() : Exit Sub
                    End With
                    ' txtA holds the apogee radius in this mode. These are the same formulas as
                    ' the apogee branch of txtA_Leave, and txtE is not reformatted here.
                    Orbit.SemiMajor_Axis = (eValue + txtA.Text) / 2
                    Orbit.Eccentricity = (txtA.Text - eValue) / 2 / Orbit.SemiMajor_Axis
                ElseIf .Text = "Perigee Altitude" Then
                    With cmbEccentricity
                        If Not WithinLimits(.Text, eValue, 0, 1E+69) Then txtE.Focus() : Exit Sub
                    End With
                    Orbit.SemiMajor_Axis = (eValue + txtA.Text + 6378.137 * 2) / 2
                    Orbit.Eccentricity = (txtA.Text - eValue) / 2 / Orbit.SemiMajor_Axis
                End If
            End With
        Else
            Err.Number = MsgBox("Please enter a number", MsgBoxStyle.Exclamation, "Error")
            SetFocusEnd(txtE)
        End If
    End Sub

    Private Sub txtI_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtI.Leave
        If IsNumeric(txtI.Text) Then
            Dim iValue As Double = txtI.Text
            ' Inclination is accepted from 0 to 180 degrees.
            If Not WithinLimits("Inclination", iValue, -0, 180) Then txtI.Focus() : Exit Sub
            txtI.Text = Format(iValue, "#0.000")
            Orbit.Inclination = iValue
        Else
            Err.Number = MsgBox("Please enter a number", MsgBoxStyle.Exclamation, "Error")
            SetFocusEnd(txtI)
        End If
    End Sub

    Private Sub txtNORAD_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNORAD.Leave
        ' Read the orbitals parameters of tha satellite defined by its Norad Number
        ' ************************************************************************
        If Not txtNORAD.Text = "" Then
            ' Norad_to_Orbit replaces the whole Orbit record. The combos are then reset, and this
            ' handler rewrites only the inclination, argument of perigee and Bstar boxes.
            Orbit = Norad_to_Orbit(Trim(txtNORAD.Text))
            cmbPropagator.Text = "SGP4/SDP4"
            cmbSemiMajor.SelectedIndex = 4
            cmbEccentricity.SelectedIndex = 0
            cmbRAAN.SelectedIndex = 0
            cmbAnomaly.SelectedIndex = 0
            txtI.Text = Format(Orbit.Inclination, "#0.0000")
            txtW.Text = Format(Orbit.Argument_Perigee, "#0.0000")
            txtBstar.Text = Format(Orbit.Bstar, "#0.000000")
        End If

    End Sub

    Private Sub txtNORADEpoch_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNoradEpoch.Leave
        Dim sYear As String
        Dim iYear As Short
        sYear = Trim(txtNoradEpoch.Text)
        ' The epoch text is a two-digit year followed by the day of year, which may have a
        ' fraction. It needs at least three characters, with both parts numeric.
        If Len(sYear) < 3 OrElse Not IsNumeric(VB.Left(sYear, 2)) OrElse Not IsNumeric(VB.Right(sYear, Len(sYear) - 2)) Then
            Err.Number = MsgBox("Please enter a number", MsgBoxStyle.Exclamation, "Error")
            SetFocusEnd(txtNoradEpoch)
            Exit Sub
        End If
        iYear = CShort(VB.Left(sYear, 2))
        ' A year above 50 is taken as 19xx; 50 and below as 20xx, so "50" gives 2050.
        If iYear > 50 Then iYear = 1900 + iYear Else iYear = 2000 + iYear
        ' Each full four-year block since 1900 adds 1461 days, and the +1 below covers the leap
        ' first year of a partial block. Example: year 2000 gives 18261, so "00001.0" makes 18262.
        ' For 2001, 18261 + 366 + 1 = 18628, which is 366 days later.
        Orbit.epoch = 1461.0# * ((iYear - 1900) \ 4) - 18264.0#
        If (iYear - 1900) Mod 4 <> 0 Then Orbit.epoch = Orbit.epoch + 365 * ((iYear - 1900) Mod 4) + 1
        ' The day-of-year part, fraction included, is added directly to the day count.
        Orbit.epoch = Orbit.epoch + VB.Right(sYear, Len(sYear) - 2)
    End Sub

    Private Sub txtSSAltitude_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSSAltitude.Leave
        ' Calculate the a Sun Synchronous Orbit altitude to get an inclination
        ' ********************************************************************
        If Not IsNumeric(txtSSAltitude.Text) Then
            Err.Number = MsgBox("Please enter a number", MsgBoxStyle.Exclamation, "Error")
            SetFocusEnd(txtSSAltitude)
            Exit Sub
        End If
        ' With Option Strict Off, this compares the text as a number. At 5970 km the product
        ' computed below is about 0.999, so the cap keeps the Acos argument within its defined
        ' range.
        If txtSSAltitude.Text > 5970 Then
            MsgBox("5970 km is the maximum possible altitude for a circular sun-synchronous orbit", MsgBoxStyle.OkOnly, "Entry error")
            txtSSAltitude.Text = "5970.00"
        End If
        Orbit.SemiMajor_Axis = 6378.137 + txtSSAltitude.Text
        ' The cosine of the inclination is minus a^3.5 times a fixed factor. Example: 800 km
        ' altitude gives a = 7178.137, a product ≈ 0.1495 and an inclination ≈ 98.6°.
        Orbit.Inclination = Acos(-Orbit.SemiMajor_Axis ^ 3.5 * 4.773624117289E-15) * 57.29577951308238
        txtSSInclination.Text = Format(Orbit.Inclination, "#0.00")
        ' Update orbits
        txtI.Text = Format(Orbit.Inclination, "#0.0000")
        txtA.Text = Format(Orbit.SemiMajor_Axis, "#0.000")
    End Sub

    Private Sub txtSSInclination_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSSInclination.Leave
        Dim cosi As Double
        Dim incl As Double
        If Not IsNumeric(txtSSInclination.Text) Then
            Err.Number = MsgBox("Please enter a number", MsgBoxStyle.Exclamation, "Error")
            SetFocusEnd(txtSSInclination)
            Exit Sub
        End If
        incl = txtSSInclination.Text
        ' Calculate the a Sun Synchronous Orbit inclination to get an altitude
        ' ********************************************************************
        If incl < 96 Then
            MsgBox("96 deg is the mininum possible inclination for a circular sun-synchronous orbit", MsgBoxStyle.OkOnly, "Entry error")
            txtSSInclination.Focus()
            Exit Sub
        End If

        ' Inverse of the altitude formula: a = (-cos i × factor)^(2/7). Below 90° the base would
        ' be negative; the 96° floor gives about 6480 km, roughly 100 km altitude.
        cosi = Cos(incl * 0.017453292519943278)

        ' Example: 98.6° gives cos ≈ -0.1495, a product ≈ 3.13e13 and a ≈ 7178 km.
        Dim aValue As Double = (-cosi * 2.094844452411E+14) ^ (2 / 7)

        txtSSAltitude.Text = Format(aValue - 6378.137, "#0.00")
        ' Update orbit
        Orbit.SemiMajor_Axis = aValue
        Orbit.Inclination = incl
        txtI.Text = Format(Orbit.Inclination, "#0.0000")
        txtA.Text = Format(Orbit.SemiMajor_Axis, "#0.000")
    End Sub

    Private Sub txtW_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtW.Leave
        If IsNumeric(txtW.Text) Then
            Dim wValue As Double = txtW.Text
            ' Argument of perigee is accepted from -180 to 360 degrees.
            If Not WithinLimits("Argument of Perigee", wValue, -180, 360) Then txtW.Focus() : Exit Sub
            txtW.Text = Format(wValue, "#0.0000")
            Orbit.Argument_Perigee = wValue
        Else
            Err.Number = MsgBox("Please enter a number", MsgBoxStyle.Exclamation, "Error")
            SetFocusEnd(txtW)
        End If
    End Sub
    Private Sub txtRAAN_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRAAN.Leave
        If IsNumeric(txtRAAN.Text) Then
            Dim RAAN As Double = txtRAAN.Text
            ' In "RAAN" mode the value is stored as typed. In longitude mode the sidereal angle at
            ' Orbit.epoch, converted from radians to degrees, is added, so the epoch must be set
            ' first. Any other combo text leaves Orbit and the box unchanged.
            Select Case cmbRAAN.Text
                Case "RAAN"
                    If Not WithinLimits((cmbRAAN.Text), RAAN, -180, 360) Then
                        txtRAAN.Focus()
                        Exit Sub
                    End If
                    txtRAAN.Text = Format(RAAN, "#0.0000")
                    Orbit.RAAN = RAAN
                Case "Longitude of Asc. Node"
                    If Not WithinLimits((cmbRAAN.Text), RAAN, -180, 360) Then
                        txtRAAN.Focus()
                        Exit Sub
                    End If
                    txtRAAN.Text = Format(RAAN, "#0.0000")
                    Orbit.RAAN = RAAN + Temps_sideral_50(Orbit.epoch) * 57.29577951308238
            End Select
        Else
            Err.Number = MsgBox("Please enter a number", MsgBoxStyle.Exclamation, "Error")
            SetFocusEnd(txtRAAN)
        End If
    End Sub
    Private Sub cmbOptAxis_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbOptAxis.SelectedIndexChanged


        ' Does nothing while bIndexChange is False. After the axis update and checkOK it sets the
        ' flag True again.
        If Not bIndexChange Then Exit Sub
        optAxis = cmbOptAxis.Text
        ComboBoxAxisChanges(cmbOptAxis, cmbPrinAxis)
        checkOK()
        bIndexChange = True

    End Sub
    Private Sub cmbPrinAxis_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbPrinAxis.SelectedIndexChanged


        If Not bIndexChange Then Exit Sub
        prinAxis = cmbPrinAxis.Text
        ComboBoxAxisChanges(cmbPrinAxis, cmbOptAxis)
        checkOK()
        bIndexChange = True

    End Sub
    Private Sub btnColorSat_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnColorSat.Click


        ' Only an OK result copies the chosen colour to the preview; a cancel keeps the old
        ' colour.
        If colorSat.ShowDialog() = Windows.Forms.DialogResult.OK Then
            previewColorSat.BackColor = colorSat.Color
        End If

    End Sub

    ''' <summary>
    ''' Each timer tick redraws the satellite model.
    ''' </summary>
    Private Sub affSat_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles affSat.Tick

        'Satellite image
        drawModel()

    End Sub
#Region "Menu Options"


    Private Sub optMain_0_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optMain_0.CheckedChanged


        ' Skipped during form initialization. CheckedChanged also fires on the button being
        ' unchecked, so only the newly checked button acts.
        If bInitialization Then Exit Sub
        If Not sender.Checked Then Exit Sub
        fraDatabase.Visible = False
        fraDatabase.Enabled = False
        fraType_Orbit.Enabled = True
        fraType_Orbit.Visible = True
        fraType_Orbit.BringToFront()
        ' Checking this button raises its own CheckedChanged handler, which loads that orbit type.
        optType_Orbit_7.Checked = True
        cmbPropagator.SelectedIndex = 3 'Keplerian into ECI

    End Sub


    Private Sub optMain_1_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optMain_1.CheckedChanged


        If bInitialization Then Exit Sub
        If Not sender.Checked Then Exit Sub
        fraType_Orbit.Visible = False
        fraType_Orbit.Enabled = False
        fraDatabase.Visible = True
        fraDatabase.Enabled = True
        fraDatabase.BringToFront()
        ' Database mode restores the default name and makes the element boxes editable again.
        sSatName = sSatNameDefault
        txtA.Enabled = True
        txtE.Enabled = True
        txtI.Enabled = True
        txtRAAN.Enabled = True
        txtW.Enabled = True
        txtMu.Enabled = True
        txtA.ReadOnly = False
        txtI.ReadOnly = False
        txtW.ReadOnly = False
    End Sub


    Private Sub optType_Orbit_0_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optType_Orbit_0.CheckedChanged
        If bInitialization Then Exit Sub
        If Not sender.Checked Then Exit Sub

        ' Each preset restarts the epoch at the simulation start and resets the time combo. It
        ' then enables every box before locking the ones the preset fixes.
        Orbit.epoch = dblSimulationStart
        cmbTime.SelectedIndex = 0
        sSatName = sSatNameDefault

        txtA.Enabled = True
        txtE.Enabled = True
        txtI.Enabled = True
        txtRAAN.Enabled = True
        txtW.Enabled = True
        txtMu.Enabled = True
        lblSSAlt.Visible = False
        lblSSIncl.Visible = False
        txtSSAltitude.Visible = False
        txtSSInclination.Visible = False
        txtA.ReadOnly = False
        txtI.ReadOnly = False
        lblDescription.Text = "A satellite in geostationary orbit will remain fixed in the sky above the specified longitude."

        ' A circular, equatorial preset with a = 42164 km and mean anomaly 40°. Only argument of
        ' perigee stays usable, and it is read-only, so only txtMu can be edited.
        Orbit.SemiMajor_Axis = 42164
        Orbit.Eccentricity = 0
        Orbit.Inclination = 0
        Orbit.Argument_Perigee = 0
        Orbit.RAAN = 0
        Orbit.Mean_Anomaly = 40
        cmbSemiMajor.SelectedIndex = 0 'As Semimajor_axis
        txtA.Enabled = False
        cmbEccentricity.SelectedIndex = 0 'As Eccentricity
        txtE.Enabled = False
        txtI.Enabled = False
        cmbRAAN.SelectedIndex = 0
        txtRAAN.Enabled = False
        txtW.ReadOnly = True

        txtI.Text = Format(Orbit.Inclination, "#0.0000")
        txtW.Text = Format(Orbit.Argument_Perigee, "#0.0000")
        txtA.Text = Format(Orbit.SemiMajor_Axis, "#0.000")
        ' Eccentricity is shown with three decimals here, while txtE_Leave uses six.
        txtE.Text = Format(Orbit.Eccentricity, "#0.000")
        txtRAAN.Text = Format(Orbit.RAAN, "#0.0000")
        txtMu.Text = Format(Orbit.Mean_Anomaly, "#0.0000")

    End Sub

    Private Sub optType_Orbit_1_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optType_Orbit_1.CheckedChanged

        If bInitialization Then Exit Sub
        If Not sender.Checked Then Exit Sub


        Orbit.epoch = dblSimulationStart
        cmbTime.SelectedIndex = 0
        sSatName = sSatNameDefault

        txtA.Enabled = True
        txtE.Enabled = True
        txtI.Enabled = True
        txtRAAN.Enabled = True
        txtW.Enabled = True
        txtMu.Enabled = True
        lblSSAlt.Visible = False
        lblSSIncl.Visible = False
        txtSSAltitude.Visible = False
        txtSSInclination.Visible = False

        txtA.Enabled = True
        txtE.Enabled = True
        txtI.Enabled = True
        txtRAAN.Enabled = True

        lblDescription.Text = "Molniya orbits are highly eccentric, meaning there is a large difference between the altitude at the apogee and the altitude at the perigee. They are also critiCally inclined: this keeps the perigee of the orbit in the southern hemisphere."

        ' Example: a 26562 and e 0.74 give a perigee radius ≈ 6906 km and an apogee radius ≈ 46218
        ' km. Semimajor axis, inclination and argument of perigee are read-only; eccentricity,
        ' RAAN and mean anomaly stay editable.
        Orbit.SemiMajor_Axis = 26562
        Orbit.Eccentricity = 0.74
        Orbit.Inclination = 63.4
        Orbit.RAAN = 0
        Orbit.Argument_Perigee = 270
        Orbit.Mean_Anomaly = 0
        txtA.ReadOnly = True
        txtI.ReadOnly = True
        txtW.ReadOnly = True
        txtI.Text = Format(Orbit.Inclination, "#0.0000")
        txtW.Text = Format(Orbit.Argument_Perigee, "#0.0000")
        txtA.Text = Format(Orbit.SemiMajor_Axis, "#0.000")
        txtE.Text = Format(Orbit.Eccentricity, "#0.000")
        txtRAAN.Text = Format(Orbit.RAAN, "#0.0000")
        txtMu.Text = Format(Orbit.Mean_Anomaly, "#0.0000")

    End Sub

    Private Sub optType_Orbit_2_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optType_Orbit_2.CheckedChanged

        If bInitialization Then Exit Sub
        If Not sender.Checked Then Exit Sub

        Orbit.epoch = dblSimulationStart
        cmbTime.SelectedIndex = 0
        sSatName = sSatNameDefault

        txtA.Enabled = True
        txtE.Enabled = True
        txtI.Enabled = True
        txtRAAN.Enabled = True
        txtW.Enabled = True
        txtMu.Enabled = True
        'show the altitude and the inclination of Sun Synchronous Orbit
        lblSSAlt.Visible = True
        lblSSIncl.Visible = True
        txtSSAltitude.Visible = True
        txtSSInclination.Visible = True

        ' The semimajor axis, eccentricity and inclination boxes are disabled. This orbit is
        ' driven through the sun-synchronous altitude and inclination boxes, while RAAN stays
        ' editable.
        txtA.Enabled = False
        txtE.Enabled = False
        txtI.Enabled = False
        txtRAAN.Enabled = True

        txtA.ReadOnly = False
        txtI.ReadOnly = False
        txtW.ReadOnly = False


        lblDescription.Text = "The effect of the oblateness of the Earth is used to cause the orbit plane to rotate at the same rate at which the Earth moves in orbit around the Sun. Thus, at the equator, the satellite passes overhead at the same local time for each revolution."

        ' Same cap and formula as txtSSAltitude_Leave, applied to whatever altitude the box
        ' already holds. After this the orbit is forced circular, with all angles at zero.
        If txtSSAltitude.Text > 5970 Then
            MsgBox("5970 km is the maximum possible altitude for a circular sun-synchronous orbit", MsgBoxStyle.OkOnly, "Entry error")
            txtSSAltitude.Text = "5970"
        End If
        Orbit.SemiMajor_Axis = 6378.137 + txtSSAltitude.Text
        Orbit.Inclination = Acos(-Orbit.SemiMajor_Axis ^ 3.5 * 4.773624117289E-15) * 57.29577951308238
        txtSSInclination.Text = Format(Orbit.Inclination, "#0.00")


        Orbit.Eccentricity = 0
        Orbit.RAAN = 0
        Orbit.Argument_Perigee = 0
        Orbit.Mean_Anomaly = 0
        txtI.Text = Format(Orbit.Inclination, "#0.0000")
        txtW.Text = Format(Orbit.Argument_Perigee, "#0.0000")
        txtA.Text = Format(Orbit.SemiMajor_Axis, "#0.000")
        txtE.Text = Format(Orbit.Eccentricity, "#0.000")
        txtRAAN.Text = Format(Orbit.RAAN, "#0.0000")
        txtMu.Text = Format(Orbit.Mean_Anomaly, "#0.0000")

    End Sub

    Private Sub optType_Orbit_3_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optType_Orbit_3.CheckedChanged


        If bInitialization Then Exit Sub
        If Not sender.Checked Then Exit Sub


        Orbit.epoch = dblSimulationStart
        cmbTime.SelectedIndex = 0
        sSatName = sSatNameDefault

        txtA.Enabled = True
        txtE.Enabled = True
        txtI.Enabled = True
        txtRAAN.Enabled = True
        txtW.Enabled = True
        txtMu.Enabled = True
        lblSSAlt.Visible = False
        lblSSIncl.Visible = False
        txtSSAltitude.Visible = False
        txtSSInclination.Visible = False

        txtA.Enabled = True
        txtE.Enabled = True
        txtI.Enabled = True
        txtRAAN.Enabled = True

        txtA.ReadOnly = False
        txtW.ReadOnly = False

        lblDescription.Text = "These orbits have a perigee that remains at a fixed latitude. The line of apsides does not change over time"

        ' Circular preset at 7000 km with the same 63.4° inclination as the Molniya preset. The
        ' inclination box is made read-only, while semimajor axis, eccentricity and argument of
        ' perigee remain editable.
        Orbit.SemiMajor_Axis = 7000
        Orbit.Inclination = 63.4
        Orbit.Eccentricity = 0
        Orbit.RAAN = 0
        Orbit.Argument_Perigee = 0
        Orbit.Mean_Anomaly = 0
        txtI.ReadOnly = True
        txtI.Text = Format(Orbit.Inclination, "#0.0000")
        txtW.Text = Format(Orbit.Argument_Perigee, "#0.0000")
        txtA.Text = Format(Orbit.SemiMajor_Axis, "#0.000")
        txtE.Text = Format(Orbit.Eccentricity, "#0.000")
        txtRAAN.Text = Format(Orbit.RAAN, "#0.0000")
        txtMu.Text = Format(Orbit.Mean_Anomaly, "#0.0000")


    End Sub

#End Region

End Class
