' Event handlers for a satellite orbit setup form. Four radio-button handlers (orbit types 4 to 7)
' share one sequence. Each does nothing while bInitialization is True. Otherwise, for the newly
' checked button, each resets the epoch and name, enables the six element boxes and hides the
' lblSSAlt, lblSSIncl, txtSSAltitude and txtSSInclination controls. Each then adjusts Orbit in its
' own way and writes Orbit's fields back into the text boxes. KeyPress filters restrict the
' element boxes to numeric keys, Timer1 clears etat_connex after a fixed tick count, and btnCancel
' closes the form.
Partial Friend Class frmSatellite
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Overwrites all six elements with fixed values: a = 7000, i = 116.565, and zero for e, RAAN,
    ''' argument of perigee and mean anomaly. After formatting, txtA shows "7000.000" and txtI shows
    ''' "116.5650".
    ''' </summary>
    Private Sub optType_Orbit_4_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optType_Orbit_4.CheckedChanged
        ' Setting radio buttons in code also raises CheckedChanged, so this guard keeps form setup
        ' from resetting Orbit and the text boxes.
        If bInitialization = True Then
            Exit Sub
        End If
        ' CheckedChanged fires for the button being cleared as well as the one being set, so only
        ' the newly checked button runs the body. Checked is resolved late because eventSender is
        ' typed Object.
        If eventSender.Checked Then
            Orbit.epoch = dblSimulationStart 'set initial epoch to simulation start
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
            txtI.ReadOnly = False
            txtW.ReadOnly = False

            Me.lblDescription.Text = "This orbit combines the properties of both orbits. It has a retrograde inclination of 116.565"
            ' Orbit is filled before the Format calls below, because the text boxes are populated
            ' from Orbit and not from these literals.
            Me.Orbit.SemiMajor_Axis = 7000
            Me.Orbit.Inclination = 116.565
            Me.Orbit.Eccentricity = 0
            Me.Orbit.RAAN = 0
            Me.Orbit.Argument_Perigee = 0
            Me.Orbit.Mean_Anomaly = 0


            ' Angles use "#0.0000" (at least one integer digit, four decimals), while a and e use
            ' three decimals, e.g. 0 becomes "0.0000" here and "0.000" in txtE.
            Me.txtI.Text = Format(Me.Orbit.Inclination, "#0.0000")
            Me.txtW.Text = Format(Me.Orbit.Argument_Perigee, "#0.0000")
            Me.txtA.Text = Format(Me.Orbit.SemiMajor_Axis, "#0.000")
            Me.txtE.Text = Format(Me.Orbit.Eccentricity, "#0.000")
            Me.txtRAAN.Text = Format(Me.Orbit.RAAN, "#0.0000")
            Me.txtMu.Text = Format(Me.Orbit.Mean_Anomaly, "#0.0000")

        End If
    End Sub

    ''' <summary>
    ''' Changes only the description text and leaves every Orbit element as it was. The boxes
    ''' therefore show whatever the previous selection or user edits left in Orbit, apart from the
    ''' epoch.
    ''' </summary>
    Private Sub optType_Orbit_5_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optType_Orbit_5.CheckedChanged
        If bInitialization = True Then
            Exit Sub
        End If
        If eventSender.Checked Then
            Orbit.epoch = dblSimulationStart 'set initial epoch to simulation start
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
            txtI.ReadOnly = False
            txtW.ReadOnly = False

            Me.lblDescription.Text = "These orbits repeat the ground coverage cycle. They are useful when identical viewing conditions are desired at different times, to detect changes. The ground trace may be caused to repeat every day or to interweave from day to day before repeating."

            ' These values come from Orbit's current state, which may still hold the elements set
            ' by another orbit type.
            Me.txtI.Text = Format(Me.Orbit.Inclination, "#0.0000")
            Me.txtW.Text = Format(Me.Orbit.Argument_Perigee, "#0.0000")
            Me.txtA.Text = Format(Me.Orbit.SemiMajor_Axis, "#0.000")
            Me.txtE.Text = Format(Me.Orbit.Eccentricity, "#0.000")
            Me.txtRAAN.Text = Format(Me.Orbit.RAAN, "#0.0000")
            Me.txtMu.Text = Format(Me.Orbit.Mean_Anomaly, "#0.0000")

        End If
    End Sub

    ''' <summary>
    ''' Forces a circular orbit of radius 7374 (e = 0, a = 7374) but keeps the current inclination,
    ''' RAAN, argument of perigee and mean anomaly.
    ''' </summary>
    Private Sub optType_Orbit_6_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optType_Orbit_6.CheckedChanged
        If bInitialization = True Then
            Exit Sub
        End If
        If eventSender.Checked Then
            Orbit.epoch = dblSimulationStart 'set initial epoch to simulation start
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
            txtI.ReadOnly = False
            txtW.ReadOnly = False

            Me.lblDescription.Text = "Circular orbits have a constant radius"

            ' With e = 0 the semi-major axis is the constant radius, so txtE shows "0.000" and
            ' txtA shows "7374.000".
            Me.Orbit.Eccentricity = 0
            Me.Orbit.SemiMajor_Axis = 7374
            Me.txtI.Text = Format(Me.Orbit.Inclination, "#0.0000")
            Me.txtW.Text = Format(Me.Orbit.Argument_Perigee, "#0.0000")
            Me.txtA.Text = Format(Me.Orbit.SemiMajor_Axis, "#0.000")
            Me.txtE.Text = Format(Me.Orbit.Eccentricity, "#0.000")
            Me.txtRAAN.Text = Format(Me.Orbit.RAAN, "#0.0000")
            Me.txtMu.Text = Format(Me.Orbit.Mean_Anomaly, "#0.0000")
        End If
    End Sub

    ''' <summary>
    ''' Clears the description and moves cmbSemiMajor, cmbEccentricity, cmbRAAN and cmbAnomaly to
    ''' their first entries. Orbit is left unchanged before the boxes are refilled from it.
    ''' </summary>
    Private Sub optType_Orbit_7_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optType_Orbit_7.CheckedChanged
        If bInitialization = True Then
            Exit Sub
        End If
        If eventSender.Checked Then
            Orbit.epoch = dblSimulationStart 'set initial epoch to simulation start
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
            txtI.ReadOnly = False
            txtW.ReadOnly = False

            lblDescription.Text = ""


            ' SelectedIndex 0 needs each combo to hold at least one item; on an empty list this
            ' assignment throws.
            Me.cmbSemiMajor.SelectedIndex = 0
            Me.cmbEccentricity.SelectedIndex = 0
            Me.cmbRAAN.SelectedIndex = 0
            Me.cmbAnomaly.SelectedIndex = 0

            Me.txtI.Text = Format(Me.Orbit.Inclination, "#0.0000")
            Me.txtW.Text = Format(Me.Orbit.Argument_Perigee, "#0.0000")
            Me.txtA.Text = Format(Me.Orbit.SemiMajor_Axis, "#0.000")
            Me.txtE.Text = Format(Me.Orbit.Eccentricity, "#0.000")
            Me.txtRAAN.Text = Format(Me.Orbit.RAAN, "#0.0000")
            Me.txtMu.Text = Format(Me.Orbit.Mean_Anomaly, "#0.0000")
        End If
    End Sub

    ''' <summary>
    ''' Lets through digits, backspace (ChrW(8)), '.' and '-'. Any other character is marked
    ''' Handled, so the box never inserts it. For example, 'e' fails every test and is dropped. Each
    ''' key is judged alone, so the count and position of '.' and '-' are not checked here.
    ''' </summary>
    Private Sub txtNoradEpoch_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtNoradEpoch.KeyPress
        If (eventArgs.KeyChar < "0"c Or eventArgs.KeyChar > "9"c) And Not (eventArgs.KeyChar = ChrW(8)) And Not (eventArgs.KeyChar = "."c) And Not (eventArgs.KeyChar = "-"c) Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same keystroke filter, applied to the semi-major axis box.
    ''' </summary>
    Private Sub txtA_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtA.KeyPress
        If (eventArgs.KeyChar < "0"c Or eventArgs.KeyChar > "9"c) And Not (eventArgs.KeyChar = ChrW(8)) And Not (eventArgs.KeyChar = "."c) And Not (eventArgs.KeyChar = "-"c) Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same filter for the eccentricity box; '-' is still accepted here.
    ''' </summary>
    Private Sub txtE_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtE.KeyPress
        If (eventArgs.KeyChar < "0"c Or eventArgs.KeyChar > "9"c) And Not (eventArgs.KeyChar = ChrW(8)) And Not (eventArgs.KeyChar = "."c) And Not (eventArgs.KeyChar = "-"c) Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same filter for the inclination box, which must accept decimals such as 116.5650.
    ''' </summary>
    Private Sub txtI_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtI.KeyPress
        If (eventArgs.KeyChar < "0"c Or eventArgs.KeyChar > "9"c) And Not (eventArgs.KeyChar = ChrW(8)) And Not (eventArgs.KeyChar = "."c) And Not (eventArgs.KeyChar = "-"c) Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same filter for the argument of perigee box.
    ''' </summary>
    Private Sub txtW_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtW.KeyPress
        If (eventArgs.KeyChar < "0"c Or eventArgs.KeyChar > "9"c) And Not (eventArgs.KeyChar = ChrW(8)) And Not (eventArgs.KeyChar = "."c) And Not (eventArgs.KeyChar = "-"c) Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same filter for the RAAN box.
    ''' </summary>
    Private Sub txtRAAN_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtRAAN.KeyPress
        If (eventArgs.KeyChar < "0"c Or eventArgs.KeyChar > "9"c) And Not (eventArgs.KeyChar = ChrW(8)) And Not (eventArgs.KeyChar = "."c) And Not (eventArgs.KeyChar = "-"c) Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same filter for the mean anomaly box (txtMu, filled from Orbit.Mean_Anomaly).
    ''' </summary>
    Private Sub txtMU_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtMu.KeyPress
        If (eventArgs.KeyChar < "0"c Or eventArgs.KeyChar > "9"c) And Not (eventArgs.KeyChar = ChrW(8)) And Not (eventArgs.KeyChar = "."c) And Not (eventArgs.KeyChar = "-"c) Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Counts ticks in nTicks and, on exactly the 20th, stops Timer1 and blanks etat_connex. The
    ''' delay is 20 times the timer's Interval; with a 100 ms Interval the text would clear after 2
    ''' seconds.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
        ' nTicks is never reset in this handler, so whatever restarts Timer1 must first bring it
        ' below 20, or the = 20 test will not match again.
        Me.nTicks = Me.nTicks + 1
        If Me.nTicks = 20 Then
            Me.Timer1.Stop()
            Me.etat_connex.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Closes the form; this handler does not read or apply any of the element text boxes.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
