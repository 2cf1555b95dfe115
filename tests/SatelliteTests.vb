Imports Satorb2012
Imports System.Reflection

Public Class SatelliteTests
    Private Const Iss As String = "ISS (ZARYA)             " & vbCrLf &
        "1 25544U 98067A   08264.51782528 -.00002182  00000-0 -11606-4 0  2927" & vbCrLf &
        "2 25544  51.6416 247.4627 0006703 130.5360 325.0288 15.72125391563537"

    ' frmMain opens its own instance of frmSatellite, found here among the open forms.
    Private Function OpenNew() As frmSatellite
        Satorb2012.My.MyProject.Forms.frmMain.cmdSat_New.PerformClick()
        Return Application.OpenForms.OfType(Of frmSatellite)().Last()
    End Function

    ' Raises a control's event as the user's action does (OnLeave: tabbing out of a box).
    Private Sub Raise(ByVal ctl As Control, ByVal onEvent As String)
        ctl.GetType().GetMethod(onEvent, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, New Type() {GetType(EventArgs)}, Nothing).Invoke(ctl, New Object() {EventArgs.Empty})
    End Sub

    Private Sub LeaveBox(ByVal box As Control, ByVal text As String)
        box.Text = text
        Raise(box, "OnLeave")
    End Sub

    ' Closing the dialog gives the main window back its activation, which refreshes its lists.
    Private Sub Ok(ByVal frm As frmSatellite)
        frm.cmdOk.PerformClick()
        Raise(Satorb2012.My.MyProject.Forms.frmMain, "OnActivated")
    End Sub

    ' The elements the form holds until OK.
    Private Function Elements(ByVal frm As frmSatellite) As tOrbit
        Return GetType(frmSatellite).GetField("Orbit", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(frm)
    End Function

    Private Function FindSat(ByVal name As String) As CSatellite
        If SATELLITES(0) Is Nothing Then Return Nothing
        Return SATELLITES.FirstOrDefault(Function(s) s.SatName = name)
    End Function

    Private Function OrbitOf(ByVal sat As CSatellite) As tOrbit
        Return transToOrbit(ORBITS.First(Function(o) o.satid = sat.satid))
    End Function

    ' Removes what a test added, leaving the main lists as they were.
    Private Sub Cleanup(ByVal sat As CSatellite)
        removeSatellite(sat.satid)
        Raise(Satorb2012.My.MyProject.Forms.frmMain, "OnActivated")
    End Sub

    Private Sub Near(ByVal value As Double, ByVal expected As Double, ByVal tolerance As Double, ByVal what As String)
        TestRunner.Check(Math.Abs(value - expected) <= tolerance, what & " is " & value & ", expected " & expected)
    End Sub

    ''' <summary>New from typed elements: OK adds the satellite, its orbit and the default attitude, and the main list shows it.</summary>
    Public Sub NewFromElementsThroughOk()
        TestRunner.StartProgram()
        Dim frm As frmSatellite = OpenNew()
        frm.txtName.Text = "TestElements"
        LeaveBox(frm.txtA, "7200")
        LeaveBox(frm.txtE, "0.01")
        LeaveBox(frm.txtI, "45")
        LeaveBox(frm.txtRAAN, "30")
        LeaveBox(frm.txtW, "20")
        LeaveBox(frm.txtMu, "10")
        Ok(frm)
        TestRunner.Check(TestRunner.Messages.Count = 0, "message shown: " & String.Join(" | ", TestRunner.Messages))
        Dim sat As CSatellite = FindSat("TestElements")
        TestRunner.Check(sat IsNot Nothing, "satellite not added")
        Dim orb As tOrbit = OrbitOf(sat)
        TestRunner.Check(orb.SemiMajor_Axis = 7200 And orb.Eccentricity = 0.01 And orb.Inclination = 45 And orb.RAAN = 30 And orb.Argument_Perigee = 20 And orb.Mean_Anomaly = 10, "elements")
        TestRunner.Check(sat.satPropagator = "Kepler" And sat.primaryAxis = "-z" And sat.primaryDir = "nadir", "propagator " & sat.satPropagator & ", attitude " & sat.primaryAxis & " " & sat.primaryDir)
        TestRunner.Check(Satorb2012.My.MyProject.Forms.frmMain.lstSat.Items.Contains("TestElements"), "main list")
        Near(sat.getPos(orb.epoch).Length, 7200 * 0.99, 30, "radius")
        Cleanup(sat)
    End Sub

    ''' <summary>Each unit choice reads the box into the elements the form keeps.</summary>
    Public Sub UnitChoicesReadIntoElements()
        TestRunner.StartProgram()
        Dim frm As frmSatellite = OpenNew()
        frm.cmbSemiMajor.SelectedIndex = 1
        TestRunner.Check(frm.cmbEccentricity.Text = "Perigee Radius", "perigee follows apogee radius: " & frm.cmbEccentricity.Text)
        LeaveBox(frm.txtE, "6678")
        LeaveBox(frm.txtA, "42164")
        Near(Elements(frm).SemiMajor_Axis, 24421, 0.001, "a from radii")
        Near(Elements(frm).Eccentricity, 17743 / 24421, 0.000001, "e from radii")
        frm.cmbEccentricity.SelectedIndex = 2
        TestRunner.Check(frm.cmbSemiMajor.Text = "Apogee Altitude", "apogee follows perigee altitude: " & frm.cmbSemiMajor.Text)
        LeaveBox(frm.txtE, "300")
        LeaveBox(frm.txtA, "35786")
        Near(Elements(frm).SemiMajor_Axis, (36086 + 2 * 6378.137) / 2, 0.001, "a from altitudes")
        frm.cmbSemiMajor.SelectedIndex = 3
        TestRunner.Check(frm.cmbEccentricity.Text = "Eccentricity", "eccentricity back with period")
        LeaveBox(frm.txtA, "1436.07")
        Near(Elements(frm).SemiMajor_Axis, 42164, 1, "a from period")
        frm.cmbSemiMajor.SelectedIndex = 4
        LeaveBox(frm.txtA, "15")
        Near(get_period(Elements(frm)), 96, 0.0001, "period from mean motion")
        ' A mean motion of 0, and an empty NORAD epoch below, are refused with a message; the
        ' user then types a good value and moves on.
        LeaveBox(frm.txtA, "0")
        TestRunner.Check(TestRunner.Messages.Count = 1, "messages: " & String.Join(" | ", TestRunner.Messages))
        Near(get_period(Elements(frm)), 96, 0.0001, "period after a mean motion of 0")
        frm.txtA.Text = "15"
        frm.btnCancel.Focus()
        LeaveBox(frm.txtE, "0.1")
        frm.cmbAnomaly.SelectedIndex = 1
        LeaveBox(frm.txtMu, "90")
        Near(Elements(frm).Mean_Anomaly, (Math.Acos(0.1) - 0.1 * Math.Sin(Math.Acos(0.1))) * 180 / Math.PI, 0.0001, "M from true anomaly")
        frm.cmbAnomaly.SelectedIndex = 2
        LeaveBox(frm.txtMu, "90")
        Near(Elements(frm).Mean_Anomaly, (Math.PI / 2 - 0.1) * 180 / Math.PI, 0.0001, "M from eccentric anomaly")
        frm.cmbTime.SelectedIndex = 1
        LeaveBox(frm.txtNoradEpoch, "00001.5")
        Near(Elements(frm).epoch, 18262.5, 0.000001, "NORAD epoch")
        LeaveBox(frm.txtNoradEpoch, "")
        TestRunner.Check(TestRunner.Messages.Count = 2 And Elements(frm).epoch = 18262.5, "messages: " & String.Join(" | ", TestRunner.Messages))
        frm.txtNoradEpoch.Text = "00001.5"
        frm.btnCancel.Focus()
        frm.cmbRAAN.SelectedIndex = 1
        LeaveBox(frm.txtRAAN, "10")
        Near(Elements(frm).RAAN, 10 + Temps_sideral_50(18262.5) * 180 / Math.PI, 0.000001, "RAAN from node longitude")
        frm.btnCancel.PerformClick()
    End Sub

    ''' <summary>The orbit presets, and the sun-synchronous altitude and inclination each giving the other.</summary>
    Public Sub PresetsSetTheirOrbits()
        TestRunner.StartProgram()
        Dim frm As frmSatellite = OpenNew()
        frm.optType_Orbit_0.Checked = True
        TestRunner.Check(Elements(frm).SemiMajor_Axis = 42164 And Elements(frm).Inclination = 0 And frm.txtA.Text = "42164.000" And Not frm.txtA.Enabled, "GEO " & frm.txtA.Text)
        frm.optType_Orbit_1.Checked = True
        Dim orb As tOrbit = Elements(frm)
        TestRunner.Check(orb.SemiMajor_Axis = 26562 And orb.Eccentricity = 0.74 And orb.Inclination = 63.4 And orb.Argument_Perigee = 270 And frm.txtA.Enabled, "Molniya")
        frm.optType_Orbit_2.Checked = True
        TestRunner.Check(frm.txtSSAltitude.Visible And Not frm.txtI.Enabled, "sun-synchronous boxes")
        LeaveBox(frm.txtSSAltitude, "800")
        Near(Elements(frm).Inclination, 98.6, 0.05, "inclination at 800 km")
        TestRunner.Check(frm.txtI.Text = Format(Elements(frm).Inclination, "#0.0000") And Elements(frm).SemiMajor_Axis = 7178.137, "elements from altitude")
        LeaveBox(frm.txtSSInclination, "98")
        Near(CDbl(frm.txtSSAltitude.Text), 653.54, 0.005, "altitude at 98 deg")
        Near(Elements(frm).SemiMajor_Axis - 6378.137, CDbl(frm.txtSSAltitude.Text), 0.01, "a from inclination")
        LeaveBox(frm.txtSSInclination, "95")
        TestRunner.Check(TestRunner.Messages.Count = 1 And Elements(frm).Inclination = 98, "95 deg refused")
        ' Empty boxes are refused with a message.
        LeaveBox(frm.txtSSInclination, "")
        frm.txtSSInclination.Text = "98"
        frm.btnCancel.Focus()
        LeaveBox(frm.txtSSAltitude, "")
        TestRunner.Check(TestRunner.Messages.Count = 3 And Elements(frm).Inclination = 98, "empty boxes: " & String.Join(" | ", TestRunner.Messages))
        frm.txtSSAltitude.Text = "653.54"
        frm.btnCancel.Focus()
        frm.optType_Orbit_3.Checked = True
        TestRunner.Check(Elements(frm).Inclination = 63.4 And frm.txtI.ReadOnly And Not frm.txtSSAltitude.Visible, "critically inclined")
        frm.optType_Orbit_6.Checked = True
        TestRunner.Check(Elements(frm).Eccentricity = 0 And Elements(frm).SemiMajor_Axis = 7374 And Elements(frm).Inclination = 63.4, "circular")
        frm.txtName.Text = "TestCircular"
        Ok(frm)
        orb = OrbitOf(FindSat("TestCircular"))
        TestRunner.Check(orb.SemiMajor_Axis = 7374 And orb.Eccentricity = 0, "saved")
        Cleanup(FindSat("TestCircular"))
    End Sub

    ''' <summary>A satellite from the NORAD catalogue: the list of a file, the chosen entry's elements, SGP4.</summary>
    Public Sub NewFromNoradCatalogue()
        TestRunner.StartProgram()
        Dim frm As frmSatellite = OpenNew()
        frm.optMain_1.Checked = True
        TestRunner.Check(frm.fraDatabase.Visible And Not frm.fraType_Orbit.Visible, "catalogue frame")
        frm.cmbType_Sat.SelectedIndex = frm.cmbType_Sat.Items.IndexOf(" Space Stations")
        TestRunner.Check(frm.lstSatellites.Items.Count > 0 AndAlso Trim(frm.lstSatellites.Items(0)) = "ISS (ZARYA)", "list")
        TestRunner.Check(frm.txtName.Text = "ISS (ZARYA)" And frm.cmbPropagator.Text = "SGP4/SDP4" And frm.txtI.Text = "51.6416", "entry " & frm.txtName.Text & " " & frm.txtI.Text)
        Ok(frm)
        Dim sat As CSatellite = FindSat("ISS (ZARYA)")
        TestRunner.Check(sat IsNot Nothing AndAlso sat.satPropagator = "SGP4/SDP4", "satellite")
        Dim orb As tOrbit = OrbitOf(sat)
        TestRunner.Check(orb.Inclination = 51.6416 And orb.Eccentricity = 0.0006703, "elements " & orb.Inclination & " " & orb.bstar & " " & orb.Eccentricity & " " & orb.SemiMajor_Axis)
        Cleanup(sat)
    End Sub

    ''' <summary>A pasted two-line set makes an SGP4 satellite whose orbit moves as the simulation steps.</summary>
    Public Sub PastedTwoLineSetRunsInSimulation()
        TestRunner.StartProgram()
        Dim frm As frmSatellite = OpenNew()
        frm.optMain_1.Checked = True
        frm.txtName.Text = "TestTle"
        LeaveBox(frm.txtNORAD, Iss)
        Ok(frm)
        Dim sat As CSatellite = FindSat("TestTle")
        Dim orb As tOrbit = OrbitOf(sat)
        TestRunner.Check(sat.satPropagator = "SGP4/SDP4" And orb.Inclination = 51.6416 And Math.Abs(orb.bstar + 0.000011606) < 1.0E-12, "elements " & orb.Inclination & " " & orb.bstar & " " & orb.Eccentricity & " " & orb.SemiMajor_Axis)
        Near(1440 / get_period(orb), 15.72125391, 0.000001, "mean motion")
        Dim main = Satorb2012.My.MyProject.Forms.frmMain
        Dim time As Double = basProject.dblSimulationTime
        basProject.dblSimulationTime = orb.epoch
        main.cmdOneFwd.PerformClick()
        Dim t1 As Double = basProject.dblSimulationTime
        Dim p1 As New CVector
        p1.SetCoords(sat.getPos(t1).X, sat.getPos(t1).Y, sat.getPos(t1).Z)
        Dim o1 As tOrbit = sat.getNewOrbit(t1)
        For k As Integer = 1 To 10
            main.cmdOneFwd.PerformClick()
        Next
        Dim t2 As Double = basProject.dblSimulationTime
        Dim o2 As tOrbit = sat.getNewOrbit(t2)
        TestRunner.Check(t2 > t1, "time")
        Near((o2.Mean_Anomaly - o1.Mean_Anomaly + 360) Mod 360, (t2 - t1) * 15.72125391 * 360, 0.5, "mean anomaly moved")
        TestRunner.Check(o2.RAAN < o1.RAAN And o2.RAAN > o1.RAAN - 0.1, "node drifts west " & o1.RAAN & " " & o2.RAAN)
        Near(sat.getPos(t2).Length, orb.SemiMajor_Axis, 30, "radius")
        TestRunner.Check(sat.getPos(t2).Difference(p1).Length > 100, "moved")
        basProject.dblSimulationTime = time
        Cleanup(sat)
    End Sub

    ''' <summary>Modify loads the selected satellite, keeps its id and name, and saves the new elements; Remove asks, then removes.</summary>
    Public Sub ModifyAndRemove()
        TestRunner.StartProgram()
        Dim frm As frmSatellite = OpenNew()
        frm.txtName.Text = "TestModify"
        Ok(frm)
        Dim sat As CSatellite = FindSat("TestModify")
        Dim main = Satorb2012.My.MyProject.Forms.frmMain
        TestRunner.Check(basDeclaration.intSelectedSat = sat.satid And main.cmdModify_Sat.Enabled, "selected")
        main.cmdModify_Sat.PerformClick()
        frm = Application.OpenForms.OfType(Of frmSatellite)().Last()
        TestRunner.Check(frm.txtName.Text = "TestModify" And CDbl(frm.txtA.Text) = 7000 And frm.cmbPropagator.Text = "Kepler", "loaded " & frm.txtA.Text)
        LeaveBox(frm.txtI, "50")
        Ok(frm)
        TestRunner.Check(TestRunner.Messages.Count = 0, "own name refused: " & String.Join(" | ", TestRunner.Messages))
        TestRunner.Check(FindSat("TestModify") Is sat And OrbitOf(sat).Inclination = 50 And ORBITS.Count(Function(o) o.satid = sat.satid) = 1, "modified")
        main.cmdModify_Sat.PerformClick()
        frm = Application.OpenForms.OfType(Of frmSatellite)().Last()
        frm.txtName.Text = "TestRenamed"
        Ok(frm)
        TestRunner.Check(sat.SatName = "TestRenamed" And main.lstSat.Items.Contains("TestRenamed"), "renamed")

        Dim count As Integer = If(SATELLITES(0) Is Nothing, 0, SATELLITES.Length)
        main.cmdRemove_Sat.PerformClick()
        TestRunner.Check(TestRunner.Messages.Count = 1 And FindSat("TestRenamed") Is sat, "cancel keeps it")
        TestRunner.Answer = DialogResult.OK
        main.cmdRemove_Sat.PerformClick()
        TestRunner.Check(FindSat("TestRenamed") Is Nothing And Not main.lstSat.Items.Contains("TestRenamed") And ORBITS.All(Function(o) o Is Nothing OrElse o.satid <> sat.satid), "removed")
    End Sub

    ''' <summary>A name already taken by another satellite is refused, and the dialog stays open.</summary>
    Public Sub DuplicateNameRefused()
        TestRunner.StartProgram()
        Dim frm As frmSatellite = OpenNew()
        frm.txtName.Text = "TestTaken"
        Ok(frm)
        Dim taken As CSatellite = FindSat("TestTaken")
        frm = OpenNew()
        frm.txtName.Text = "TestTaken"
        Ok(frm)
        TestRunner.Check(TestRunner.Messages.Count = 1 AndAlso TestRunner.Messages(0).Contains("Error"), "no refusal: " & String.Join(" | ", TestRunner.Messages))
        TestRunner.Check(SATELLITES.Count(Function(s) s.SatName = "TestTaken") = 1 And Application.OpenForms.OfType(Of frmSatellite)().Contains(frm), "added or closed")
        frm.btnCancel.PerformClick()
        Cleanup(taken)
    End Sub

    ''' <summary>The model chosen is drawn in the preview and kept; the attitude combos exclude the axis taken and name a station target.</summary>
    Public Sub ModelAndAttitudeChoices()
        TestRunner.StartProgram()
        Dim sta As New CGroundstation
        Dim pos As tLonLat
        sta.construct("TestTarget", getNewStaID(), pos, 0, 90, 0, 1000, True)
        addStation(sta)
        Dim frm As frmSatellite = OpenNew()
        frm.txtName.Text = "TestAttitude"
        Dim model As String = frm.cmbSatelliteModel.Items(frm.cmbSatelliteModel.Items.Count - 1)
        frm.cmbSatelliteModel.Text = model
        TestRunner.Pump(100)
        TestRunner.Check(frm.cmbPrinAxis.Text = "-z" And frm.cmbPrinOrient.Text = "nadir" And frm.cmbOptAxis.Text = "x" And frm.cmbOptOrient.Text = "velocity", "defaults")
        frm.cmbPrinAxis.Text = "y"
        TestRunner.Check(Not frm.cmbOptAxis.Items.Contains("y") And Not frm.cmbOptAxis.Items.Contains("-y") And frm.cmbOptAxis.Items.Contains("z"), "secondary axes")
        frm.cmbPrinOrient.Text = "station"
        TestRunner.Check(frm.cmbPrinID.Enabled And frm.cmbPrinID.Text = "TestTarget" And Not frm.cmbOptOrient.Items.Contains("station"), "station target " & frm.cmbPrinID.Text)
        TestRunner.Check(frm.cmdOk.Enabled, "OK enabled")
        Ok(frm)
        Dim sat As CSatellite = FindSat("TestAttitude")
        TestRunner.Check(sat.modelName = model And sat.getModel().name = model, "model " & sat.modelName)
        TestRunner.Check(sat.primaryAxis = "y" And sat.primaryDir = "station" And sat.primarySta Is sta And sat.secondaryAxis = "x" And sat.secondaryDir = "velocity", "attitude " & sat.primaryAxis & " " & sat.primaryDir)
        removeStation(sta.staid)
        Cleanup(sat)
    End Sub
End Class
