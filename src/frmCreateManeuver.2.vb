' Walks the user through a two-step wizard that adds a maneuver to the selected satellite, tracked
' by step_Renamed. Step 0 chooses between entering target orbit elements or a delta-V, and sets
' the maneuver time. Step 1 takes the orbit in effect at that time, propagates it, and either
' lists editable target elements for Compute or applies the delta-V straight away to get NewOrbit.
' Compute fills maneuver1, maneuver2 and Transfer_Orbit from Old_Orbit and NewOrbit, and OK turns
' them into CManeuver and COrbit records. Step 1 must run before Compute or OK, since only it sets
' Old_Orbit.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class frmCreateManeuver
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
#End Region

#Region "Buttons"

#Region "Compute Maneuver "
    Private Sub cmdCompute_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCompute.Click
        Dim New_e_Small As Double

        ' Picks one solver from the option buttons, in this order. Each solver takes Old_Orbit and
        ' NewOrbit, and the display below reads its results from maneuver1, maneuver2 and
        ' Transfer_Orbit.
        If optCoplanar_0.Checked Then
            Hohmann_Transfer(Old_Orbit, NewOrbit, Transfer_Orbit, maneuver1, maneuver2)
        Else
            If optCoplanar_1.Checked Then
                ' Val reads only the leading number and yields 0 for text that does not start with
                ' one. For example "160deg" gives 160 and "abc" gives 0, and that value goes to
                ' the solver as the true anomaly at B.
                New_e_Small = Val(txtTrueAnomB.Text)
                OneTangent_Burn(Old_Orbit, NewOrbit, Transfer_Orbit, New_e_Small, maneuver1, maneuver2)
                ' The true-anomaly frame is only needed for input, so it is hidden once the result
                ' is computed.
                fraOneTangentBurn.Visible = False
            Else
                If optNoncoplanar_0.Checked Then
                    inclination_only(Old_Orbit, NewOrbit, maneuver1)
                Else
                    If optNoncoplanar_1.Checked Then
                        RAAN_only(Old_Orbit, NewOrbit, maneuver1)
                    Else
                        If optTypeManeuver_2.Checked Then
                            Lambert(Old_Orbit, NewOrbit, Transfer_Orbit, maneuver1, maneuver2)
                        End If
                    End If
                End If
            End If
        End If

        'Display maneuver
        If Not (optNoncoplanar_0.Checked Or optNoncoplanar_1.Checked) Then
            With lblDescription
                .Text = "Maneuver calculated with the following results: (Click Ok to apply)" & Chr(13) & Chr(10)
                ' Length() is the magnitude of the delta-V vector, whatever its components.
                .Text = .Text & "DeltaV A = " & Format$(maneuver1.deltaV.Length(), "#0.000000") & " km/s" & Space(15)
                .Text = .Text & "DeltaV B = " & Format$(maneuver2.deltaV.Length(), "#0.000000") & " km/s" & Chr(13) & Chr(10)
                .Text = .Text & "Total DeltaV = " & Format$(maneuver1.deltaV.Length() + maneuver2.deltaV.Length(), "#0.000000") & " km/s" & Space(10)
                ' Maneuver times are in days, so the difference is multiplied by 86400 to give
                ' seconds. For example, burns at 0.500 and 0.525 days show 2160.0 s.
                .Text = .Text & "Total time = " & Format$((maneuver2.time - maneuver1.time) * 86400, "#0.0") & " s"
            End With
        Else
            With lblDescription
                .Text = "Maneuver calculated with the following results: (Click Ok to apply)" & Chr(13) & Chr(10)
                .Text = .Text & "Total DeltaV = " & Format$(maneuver1.deltaV.Length(), "#0.000000") & " km/s"
            End With
        End If
        ' Compute is swapped for OK, so results can only be applied after they have been
        ' calculated.
        cmdCompute.Visible = False
        cmdOk.Visible = True
    End Sub
#End Region

#Region "OK Button "
    Private Sub cmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOk.Click
        Dim newManeuverA As CManeuver
        Dim newManeuverB As New CManeuver
        Dim finalOrbit As COrbit
        Dim transferOrbit As New COrbit

        newManeuverA = New CManeuver
        finalOrbit = New COrbit

        ' The first burn is recorded in every mode, including delta-V mode, where updte_windw
        ' filled maneuver1.
        newManeuverA.construct(sat, maneuver1.deltaV, maneuver1.time)
        addManeuver(newManeuverA)
        ' A second burn and a transfer orbit exist only for element-based maneuvers that are not
        ' non-coplanar. A direct delta-V or a plane change adds one burn and the final orbit.
        If optOrbitvsV_0.Checked And Not (optNoncoplanar_0.Checked Or optNoncoplanar_1.Checked Or optNoncoplanar_2.Checked) Then
            newManeuverB.construct(sat, maneuver2.deltaV, maneuver2.time)
            addManeuver(newManeuverB)
        End If
        ' The resulting orbit keeps the old orbit's bstar drag term, and each orbit gets its own
        ' ID from getNewOrbitID. The transfer orbit is added before the final one, because
        ' Last_Orbit takes the last added orbit whose epoch has passed.
        If optOrbitvsV_0.Checked And Not (optNoncoplanar_0.Checked Or optNoncoplanar_1.Checked Or optNoncoplanar_2.Checked) Then
            ' The empty string and the two zeros are passed unchanged for every orbit created
            ' here.
            transferOrbit.construct(getNewOrbitID, sat, Transfer_Orbit.SemiMajor_Axis, Transfer_Orbit.Eccentricity, Transfer_Orbit.Inclination, Transfer_Orbit.Argument_Perigee, Transfer_Orbit.RAAN, Transfer_Orbit.Mean_Anomaly, Transfer_Orbit.epoch, "", 0, 0, Old_Orbit.bstar)
            addOrbit(transferOrbit)
        End If
        ' The final orbit is added in every mode, so the satellite's orbit history reflects the
        ' result of the maneuver.
        finalOrbit.construct(getNewOrbitID, sat, NewOrbit.SemiMajor_Axis, NewOrbit.Eccentricity, NewOrbit.Inclination, NewOrbit.Argument_Perigee, NewOrbit.RAAN, NewOrbit.Mean_Anomaly, NewOrbit.epoch, "", 0, 0, Old_Orbit.bstar)
        addOrbit(finalOrbit)
        ' Refreshes the maneuver list for the same satellite index that sat was read from.
        frmManeuver.ShowManeuvers(intSelectedSat)
        Me.Close()
        ' Lets pending window messages run after the close, so the refreshed list repaints.
        System.Windows.Forms.Application.DoEvents()
    End Sub
#End Region

#End Region

#Region "Form Load"
    ''' <summary>
    ''' Fills the default combo captions and starts the wizard at step 0 with the current simulation
    ''' time.
    ''' </summary>
    Private Sub frmCreateManeuver_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Setting the combo texts below can raise their SelectedIndexChanged handlers. The flag
        ' makes those handlers return early, because Old_Orbit and NewOrbit are not loaded yet.
        bInitialization = True
        step_Renamed = 0

        cmbOldSemiMajor.Text = "Semimajor Axis"
        cmbOldEccentricity.Text = "Eccentricity"
        cmbOldRAAN.Text = "RAAN"
        cmbOldAnomaly.Text = "Mean Anomaly"

        cmbNewSemiMajor.Text = "Semimajor Axis"
        cmbNewEccentricity.Text = "Eccentricity"
        cmbNewRAAN.Text = "RAAN"
        ' The maneuver time defaults to the simulation clock, and Last_Orbit and propagation use
        ' it in step 1.
        dblManeuverTime = dblSimulationTime
        optTypeManeuver_0.Checked = True
        optCoplanar_0.Checked = True

        ' sat is taken before the time and window updates, and cmdOk_Click later attaches
        ' maneuvers and orbits to it.
        sat = getsat(intSelectedSat)
        update_maneuver_time()
        updte_windw()
        bInitialization = False
    End Sub
#End Region

#Region "Update window"
    ''' <summary>
    ''' Shows the frames for the current step. At step 1 it also loads the starting orbit and, in
    ''' delta-V mode, computes the resulting orbit straight away.
    ''' </summary>
    Private Sub updte_windw()
        Dim ECI_V As CVector
        Dim ECI_R As New CVector
        Dim ECI_V2 As New CVector
        Dim SatPropagator As String

        If step_Renamed = 0 Then
            fraMain.Visible = True
            fraOldElements.Visible = False
            fraNewElements.Visible = False

            ' Element mode asks for a maneuver type and a later Compute. Delta-V mode asks for the
            ' burn components here, which step 1 then reads.
            If optOrbitvsV_0.Checked Then
                fraTypeDeltaV.Visible = False
                fraDeltaV.Visible = False
                fraTypeManeuver.Visible = True
                cmdCompute.Visible = False
            Else
                fraTypeDeltaV.Visible = True
                fraDeltaV.Visible = True
                fraTypeManeuver.Visible = False
                cmdOk.Visible = False
            End If
            fraTime.Visible = True
            cmdBack.Visible = False
            cmdNext.Visible = True
            cmdOk.Visible = False
            lblDescription.Text = ""

        ElseIf step_Renamed = 1 Then
            ' Gets the satellite's orbit that is in effect at the chosen maneuver time.
            Old_Orbit = Last_Orbit(intSelectedSat, dblManeuverTime)
            SatPropagator = getsat(intSelectedSat).satPropagator
            ' Propagates that orbit to the maneuver time with the satellite's own propagator,
            ' using Old_Orbit as both input and output, so its elements describe the orbit at the
            ' burn.
            Update_Orbit(SatPropagator, dblManeuverTime, Old_Orbit, Old_Orbit)
            fraMain.Visible = False
            cmdBack.Visible = True
            fraTime.Visible = False
            fraTypeDeltaV.Visible = False
            fraDeltaV.Visible = False
            fraTypeManeuver.Visible = False
            fraOldElements.Visible = True
            fraNewElements.Visible = True
            cmdNext.Visible = False
            If optOrbitvsV_0.Checked Then
                ' The new elements start as a copy of the old ones, so fields the user cannot edit
                ' keep their current values.
                NewOrbit = Old_Orbit
                txtOldA.Text = Str(Old_Orbit.SemiMajor_Axis)
                txtNewA.Text = Str(Old_Orbit.SemiMajor_Axis)
                txtOldE.Text = Str(Old_Orbit.Eccentricity)
                txtNewE.Text = Str(Old_Orbit.Eccentricity)
                txtOldI.Text = Str(Old_Orbit.Inclination)
                txtNewI.Text = Str(Old_Orbit.Inclination)
                txtOldRAAN.Text = Str(Old_Orbit.RAAN)
                txtNewRAAN.Text = Str(Old_Orbit.RAAN)
                txtOldW.Text = Str(Old_Orbit.Argument_Perigee)
                txtNewW.Text = Str(Old_Orbit.Argument_Perigee)
                txtOldAnom.Text = Str(Old_Orbit.Mean_Anomaly)
                ' Coplanar transfers only change size, so only the semimajor axis box is left
                ' editable.
                If optCoplanar_0.Checked Or optCoplanar_1.Checked Then
                    txtNewA.Enabled = True
                    txtNewE.Enabled = False
                    txtNewI.Enabled = False
                    txtNewRAAN.Enabled = False
                    txtNewW.Enabled = False
                    If optCoplanar_0.Checked Then
                        lblDescription.Text = "Enter the new semimajor axis (radius)and click Compute"
                    Else
                        ' Sets a default true anomaly at B of 160. The integer is converted to
                        ' text because Option Strict is Off.
                        txtTrueAnomB.Text = 160
                        fraOneTangentBurn.Visible = True
                        lblDescription.Text = "Enter the new semimajor axis (radius)and the true anomaly at B and click Compute"
                    End If
                    txtNewA.Focus()
                ElseIf optNoncoplanar_0.Checked Then
                    txtNewA.Enabled = False
                    txtNewE.Enabled = False
                    txtNewI.Enabled = True
                    txtNewRAAN.Enabled = False
                    txtNewW.Enabled = False
                    lblDescription.Text = "Enter the new inclination"
                ElseIf optNoncoplanar_1.Checked Then
                    txtNewA.Enabled = False
                    txtNewE.Enabled = False
                    txtNewI.Enabled = False
                    txtNewRAAN.Enabled = True
                    txtNewW.Enabled = False
                    lblDescription.Text = "Enter the new ascending node"
                ElseIf optNoncoplanar_2.Checked Then
                    txtNewA.Enabled = False
                    txtNewE.Enabled = False
                    txtNewI.Enabled = True
                    txtNewRAAN.Enabled = True
                    txtNewW.Enabled = False
                    lblDescription.Text = "Enter the inclination and the new ascending node"
                Else
                    txtNewA.Enabled = True
                    txtNewE.Enabled = True
                    txtNewI.Enabled = True
                    txtNewRAAN.Enabled = True
                    txtNewW.Enabled = True
                    lblDescription.Text = "Enter the elements of the orbit after the maneuvers"
                End If
                cmdCompute.Visible = True
            ElseIf optOrbitvsV_1.Checked Then
                ' In delta-V mode nothing is left to compute, so OK is offered at once.
                cmdOk.Visible = True
                ' Converts the propagated orbit to ECI position and velocity. ECI_V2 then holds
                ' the velocity before the burn.
                Kepler_to_PosVel(Old_Orbit, ECI_R, ECI_V2)
                maneuver1.deltaV = New CVector
                ' The radial, along-track and cross-track boxes become the X, Y and Z of a vector
                ' in the NTW frame. Val turns empty or non-numeric text into 0.
                maneuver1.deltaV.X = Val(txtRadial.Text)
                maneuver1.deltaV.Y = Val(txtAlong.Text)
                maneuver1.deltaV.Z = Val(txtCross.Text)
                maneuver1.time = dblManeuverTime
                maneuver1.CoordSyst = "NTW"
                ' Rotates the NTW delta-V into ECI, using the current position and velocity to fix
                ' the axes.
                ECI_V = NTW_to_ECI(maneuver1.deltaV, ECI_R, ECI_V2)
                ' The burn is impulsive: it changes the velocity only and leaves the position
                ' unchanged.
                ECI_V2.Add(ECI_V)
                ' Converts back to Keplerian elements. The resulting orbit starts at the burn
                ' time, set on the next line.
                PosVel_to_Kepler(ECI_R, ECI_V2, NewOrbit)
                NewOrbit.epoch = maneuver1.time

                ' The old and new elements are shown with the same formats, so the user can
                ' compare them side by side.
                txtOldA.Text = Format$(Old_Orbit.SemiMajor_Axis, "#,#0.000000")
                txtOldE.Text = Format$(Old_Orbit.Eccentricity, "#0.00000")
                txtOldI.Text = Format$(Old_Orbit.Inclination, "#0.0000")
                txtOldRAAN.Text = Format$(Old_Orbit.RAAN, "#0.0000")
                txtOldW.Text = Format$(Old_Orbit.Argument_Perigee, "#0.0000")
                txtOldAnom.Text = Format$(Old_Orbit.Mean_Anomaly, "#0.000000")
                txtNewA.Text = Format$(NewOrbit.SemiMajor_Axis, "#,#0.000000")
                txtNewE.Text = Format$(NewOrbit.Eccentricity, "#0.00000")
                txtNewI.Text = Format$(NewOrbit.Inclination, "#0.0000")
                txtNewRAAN.Text = Format$(NewOrbit.RAAN, "#0.0000")
                txtNewW.Text = Format$(NewOrbit.Argument_Perigee, "#0.0000")
            End If
        End If
    End Sub

#End Region

#Region "Back and Next Button"
    ''' <summary>
    ''' Back is hidden at step 0 and Next is hidden at step 1, so the step stays at 0 or 1.
    ''' </summary>
    Private Sub cmdBack_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBack.Click
        step_Renamed = step_Renamed - 1
        updte_windw()
    End Sub
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub
#End Region

#Region "Next Step"
    Private Sub cmdNext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNext.Click
        step_Renamed = step_Renamed + 1
        updte_windw()
    End Sub
#End Region

#Region "Changing elements format"
    ''' <summary>
    ''' Shows the old orbit's position as a mean, true or eccentric anomaly, depending on the combo
    ''' choice. The value is not stored back.
    ''' </summary>
    Private Sub cmbOldAnomaly_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbOldAnomaly.SelectedIndexChanged
        Dim strCmbText As String
        If Not bInitialization Then
            strCmbText = cmbOldAnomaly.Text
            If strCmbText = "Mean Anomaly" Then
                txtOldAnom.Text = Format$(Old_Orbit.Mean_Anomaly, "#0.0000")
            ElseIf strCmbText = "True Anomaly" Then
                txtOldAnom.Text = Format$(get_trueAnom(Old_Orbit), "#0.0000")
            ElseIf strCmbText = "Eccentric Anomaly" Then
                txtOldAnom.Text = Format$(get_eccentricAnom(Old_Orbit), "#0.0000")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Perigee radius pairs with apogee radius, and perigee altitude with apogee altitude, so the
    ''' eccentricity and semimajor combos are switched together and both show km. If setting the
    ''' partner's Text raises its handler, that handler finds its pair already chosen and does
    ''' nothing, so the two do not loop.
    ''' </summary>
    Private Sub cmbOldEccentricity_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbOldEccentricity.SelectedIndexChanged
        Dim strCmbText As String

        If Not bInitialization Then
            strCmbText = cmbOldEccentricity.Text
            If strCmbText = "Perigee Radius" Then
                If cmbOldSemiMajor.Text <> "Apogee Radius" Then
                    cmbOldSemiMajor.Text = "Apogee Radius"
                    txtOldA.Text = Format$(get_apogeeRadius(Old_Orbit), "#,#0.000")
                    lblOldAUnits.Text = "km"
                    txtOldE.Text = Format$(get_perigeeRadius(Old_Orbit), "#,#0.000")
                    lblOldEUnits.Text = "km"
                End If
            ElseIf strCmbText = "Perigee Altitude" Then
                If cmbOldSemiMajor.Text <> "Apogee Altitude" Then
                    cmbOldSemiMajor.Text = "Apogee Altitude"
                    txtOldA.Text = Format$(get_apogeeAlt(Old_Orbit), "#,#0.000")
                    lblOldAUnits.Text = "km"
                    txtOldE.Text = Format$(get_perigeeAlt(Old_Orbit), "#,#0.000")
                    lblOldEUnits.Text = "km"
                End If
            Else 'semilatus rectum
                ' Any other choice, including plain Eccentricity, goes back to semimajor axis and
                ' eccentricity, but only if the semimajor combo was showing an apogee value.
                If cmbOldSemiMajor.Text = "Apogee Radius" Or cmbOldSemiMajor.Text = "Apogee Altitude" Then
                    cmbOldSemiMajor.Text = "Semimajor Axis"
                    txtOldA.Text = Format$(Old_Orbit.SemiMajor_Axis, "#,#0.000")
                    lblOldAUnits.Text = "km"
                    txtOldE.Text = Format$(Old_Orbit.Eccentricity, "#0.000000")
                    lblOldEUnits.Text = ""
                End If
            End If
        End If

    End Sub

    Private Sub cmbOldRAAN_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbOldRAAN.SelectedIndexChanged
        Dim strCmbText As String
        If Not bInitialization Then
            strCmbText = cmbOldRAAN.Text
            If strCmbText = "RAAN" Then
                txtOldRAAN.Text = Format$(Old_Orbit.RAAN, "#0.0000")
            ElseIf strCmbText = "Longitude of Asc. Node" Then
                ' Longitude of the ascending node is the RAAN minus the sidereal angle at the
                ' orbit epoch, converted from radians with 180/pi. For example, RAAN 100 with an
                ' angle of 1 rad shows 42.7042.
                txtOldRAAN.Text = Format$(Old_Orbit.RAAN - Temps_sideral_50(Old_Orbit.epoch) * 57.29577951308238, "#0.0000")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Mirrors the eccentricity handler from the semimajor side. Period, mean motion and semimajor
    ''' axis all pair with plain eccentricity, and only the first box changes units.
    ''' </summary>
    Private Sub cmbOldSemiMajor_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbOldSemiMajor.SelectedIndexChanged
        Dim strCmbText As String

        If Not bInitialization Then
            strCmbText = cmbOldSemiMajor.Text
            If strCmbText = "Apogee Radius" Then
                If cmbOldEccentricity.Text <> "Perigee Radius" Then
                    cmbOldEccentricity.Text = "Perigee Radius"
                    txtOldA.Text = Format$(get_apogeeRadius(Old_Orbit), "#,#0.000")
                    lblOldAUnits.Text = "km"
                    txtOldE.Text = Format$(get_perigeeRadius(Old_Orbit), "#,#0.000")
                    lblOldEUnits.Text = "km"
                End If
            ElseIf strCmbText = "Apogee Altitude" Then
                If cmbOldEccentricity.Text <> "Perigee Altitude" Then
                    cmbOldEccentricity.Text = "Perigee Altitude"
                    txtOldA.Text = Format$(get_apogeeAlt(Old_Orbit), "#,#0.000")
                    lblOldAUnits.Text = "km"
                    txtOldE.Text = Format$(get_perigeeAlt(Old_Orbit), "#,#0.000")
                    lblOldEUnits.Text = "km"
                End If
            ElseIf strCmbText = "Period" Then
                If cmbOldEccentricity.Text <> "Eccentricity" Then
                    cmbOldEccentricity.Text = "Eccentricity"
                    txtOldE.Text = Format$(Old_Orbit.Eccentricity, "#0.000000")
                    lblOldEUnits.Text = ""
                End If
                txtOldA.Text = Format$(get_period(Old_Orbit), "#,#0.00")
                lblOldAUnits.Text = "min"
            ElseIf strCmbText = "Mean Motion" Then
                If cmbOldEccentricity.Text <> "Eccentricity" Then
                    cmbOldEccentricity.Text = "Eccentricity"
                    txtOldE.Text = Format$(Old_Orbit.Eccentricity, "#0.000000")
                    lblOldEUnits.Text = ""
                End If
                ' Mean motion is the number of periods in a day of 1440 minutes. For example, a
                ' 90-minute period shows 16.000 rev/day.
                txtOldA.Text = Format$(1440# / get_period(Old_Orbit), "#,#0.000")
                lblOldAUnits.Text = "rev/day"
            Else 'sma
                If cmbOldEccentricity.Text <> "Eccentricity" Then
                    cmbOldEccentricity.Text = "Eccentricity"
                    txtOldE.Text = Format$(Old_Orbit.Eccentricity, "#0.000000")
                    lblOldEUnits.Text = ""
                End If
                txtOldA.Text = Format$(Old_Orbit.SemiMajor_Axis, "#,#0.000")
                lblOldAUnits.Text = "km"
            End If

        End If
    End Sub

    ''' <summary>
    ''' Same pairing rules as the old-orbit handler, applied to NewOrbit. The boxes show the orbit
    ''' computed at step 1, not values typed in afterwards.
    ''' </summary>
    Private Sub cmbNewEccentricity_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbNewEccentricity.SelectedIndexChanged
        Dim strCmbText As String

        If Not bInitialization Then
            strCmbText = cmbNewEccentricity.Text
            If strCmbText = "Perigee Radius" Then
                If cmbNewSemiMajor.Text <> "Apogee Radius" Then
                    cmbNewSemiMajor.Text = "Apogee Radius"
                    txtNewA.Text = Format$(get_apogeeRadius(NewOrbit), "#,#0.000")
                    lblNewAUnits.Text = "km"
                    txtNewE.Text = Format$(get_perigeeRadius(NewOrbit), "#,#0.000")
                    lblNewEUnits.Text = "km"
                End If
            ElseIf strCmbText = "Perigee Altitude" Then
                If cmbNewSemiMajor.Text <> "Apogee Altitude" Then
                    cmbNewSemiMajor.Text = "Apogee Altitude"
                    txtNewA.Text = Format$(get_apogeeAlt(NewOrbit), "#,#0.000")
                    lblNewAUnits.Text = "km"
                    txtNewE.Text = Format$(get_perigeeAlt(NewOrbit), "#,#0.000")
                    lblNewEUnits.Text = "km"
                End If
            Else 'semilatus rectum
                If cmbNewSemiMajor.Text = "Apogee Radius" Or cmbNewSemiMajor.Text = "Apogee Altitude" Then
                    cmbNewSemiMajor.Text = "Semimajor Axis"
                    txtNewA.Text = Format$(NewOrbit.SemiMajor_Axis, "#,#0.000")
                    lblNewAUnits.Text = "km"
                    txtNewE.Text = Format$(NewOrbit.Eccentricity, "#0.000000")
                    lblNewEUnits.Text = ""
                End If
            End If
        End If

    End Sub

    Private Sub cmbNewRAAN_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbNewRAAN.SelectedIndexChanged
        Dim strCmbText As String
        If Not bInitialization Then
            strCmbText = cmbNewRAAN.Text
            If strCmbText = "RAAN" Then
                txtNewRAAN.Text = Format$(NewOrbit.RAAN, "#0.0000")
            ElseIf strCmbText = "Longitude of Asc. Node" Then
                ' Uses the same RAAN-minus-sidereal-angle conversion as the old orbit, evaluated
                ' at the new orbit's own epoch.
                txtNewRAAN.Text = Format$(NewOrbit.RAAN - Temps_sideral_50(NewOrbit.epoch) * 57.29577951308238, "#0.0000")
            End If
        End If

    End Sub
#End Region

End Class
