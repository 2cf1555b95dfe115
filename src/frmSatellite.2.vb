Option Strict Off
Option Explicit On

Imports Tao.OpenGl
Partial Friend Class frmSatellite
	Inherits System.Windows.Forms.Form

Private Sub frmSatellite_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
	''''''hinzugefügt------------------------------
    Dim i As Short
    Dim oSatellite As CSatelliteModel
    Dim fileNo As Integer
    Dim strLine As String
    Dim tUniTab1, tUniTab2 As tUniversalTime

    affSat.Enabled = True

	'Fill listFiles with emty ""-------------------------------
	ReDim listFiles(40)
	ReDim listSat(40)
    bInitalized = False
    'open listfile
    fileNo = FreeFile()
    FileOpen(fileNo, My.Application.Info.DirectoryPath & "\Data\Norad\lst_norad.txt", OpenMode.Input)
    i = 0

    Do
        listFiles(i) = ""
        i = i + 1

    Loop Until i > 40
    i = 0


    While Not EOF(fileNo)
        strLine = LineInput(fileNo)


        cmbType_Sat.Items.Add(RTrim(Microsoft.VisualBasic.Left(strLine, 49)))


        If Microsoft.VisualBasic.Left(strLine, 1) = " " Then
            listFiles(i) = RTrim(Microsoft.VisualBasic.Mid(strLine, 50, 20))
            listSat(i) = RTrim(Microsoft.VisualBasic.Left(strLine, 49))
            i = 1 + i
        End If

    End While

    FileClose(fileNo)
	'--------------------------------------------------------------

	'Model----------------------------------------------------------

	For i = 1 To Models.Count
		oSatellite = Models.Item(i)
		cmbSatelliteModel.Items.Add(oSatellite.name)
	Next 

	updte_windw()

    If Not basSatellite.IsNew Then
        ' Find correct Satellite in global Satellites Collection
        For i = 0 To UBound(SATELLITES)
            If SATELLITES(i).satid = intSelectedSat Then
                oSat = SATELLITES(i)
                Exit For
            End If
        Next i


        ' Find correct Orbit in global Orbits Collection
        For i = 0 To UBound(ORBITS)
            If ORBITS(i).satid = intSelectedSat Then
                oOrb = ORBITS(i)
                Exit For
            End If
        Next i


        '------Initialized interface
        txtName.Text = oSat.SatName
        colorSat.Color = System.Drawing.ColorTranslator.FromOle(oSat.satColor)
        previewColorSat.BackColor = colorSat.Color
        cmbFwdTrack.Text = TrackName(oSat.satFTrackSize, oOrb.orbSemiMajorAxis)
        cmbBckTrack.Text = TrackName(oSat.satBTrackSize, oOrb.orbSemiMajorAxis)
        cmbPropagator.Text = oSat.satPropagator
        If oSat.satFootprint <> 0 Then
            chkFootprint.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            chkFootprint.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        Orbit = transToOrbit(oOrb)
        ' initialize period fPeriod
        fPeriod = (2 * 3.14159265358979) * (((Orbit.SemiMajor_Axis ^ 3) / (398600.8)) ^ 0.5)
        fPeriod = fPeriod / 60

        cmbTime.SelectedIndex = 0

        txtEpochDate.Visible = TRUE
        txtEpochTime.Visible = TRUE
        txtNoradEpoch.Visible = FALSE

        Convert_CNESJulian_Gregorian(Orbit.epoch, tUniTab2)

        txtEpochDate.Text = Format(tUniTab2.wDay, "00") & "-" & Format(tUniTab2.wMonth, "00") & "-" & Format(tUniTab2.wYear, "0000")
        txtEpochTime.Text = Format(tUniTab2.wHour, "00") & ":" & Format(tUniTab2.wMinute, "00") & ":" & Format(tUniTab2.wSecond, "00")

        ' for int until 1 Jan 0:00:00
        tUniTab2.wDay = "01"
        tUniTab2.wMonth = "01"
        tUniTab2.wHour = "00"
        tUniTab2.wMinute = "00"
        tUniTab2.wSecond = "00"

        txtNoradEpoch.Text = Microsoft.VisualBasic.Right(tUniTab2.wYear, 2) & Format(Orbit.epoch - Convert_Gregorian_CNESJulian(tUniTab2) + 1.0#, "000.00000000")

        txtA.Text = Orbit.SemiMajor_Axis
        txtE.Text = Orbit.Eccentricity
        txtI.Text = Orbit.Inclination
        txtW.Text = Orbit.Argument_Perigee
        txtRAAN.Text = Orbit.RAAN
        txtMu.Text = Orbit.Mean_Anomaly
        txtBstar.Text = Orbit.bstar

        cmbSemiMajor.Visible = True
        cmbSemiMajor.SelectedIndex = 0
        cmbEccentricity.Visible = True
        cmbEccentricity.SelectedIndex = 0
        cmbRAAN.Visible = True
        cmbRAAN.SelectedIndex = 0
        cmbAnomaly.Visible = True
        cmbAnomaly.SelectedIndex = 0

        optMain_0.Checked = True

        cmbSatelliteModel.Text = oSat.getModel().name

    Else
        oSat = New CSatellite
        oOrb = New COrbit

        oSat.satid = getNewSatID()
        oOrb.satSatellite(oSat)

        cmbPropagator.SelectedIndex = 3
        cmbFwdTrack.SelectedIndex = 2
        cmbBckTrack.SelectedIndex = 2
        cmbCoordSystem.SelectedIndex = 0

        cmbTime.SelectedIndex = 0
        txtEpochDate.Text = Date.Now
        txtEpochTime.Text = "00:00:00"
        sSatNameDefault = "SAT_" & oSat.satid + 1
        sSatName = sSatNameDefault
        txtName.Text = sSatNameDefault
        optMain_0.Checked = True

        oSatellite = Models.Item(1)
        cmbSatelliteModel.Text = oSatellite.name

    End If

    If oSat.satCons Is Nothing Then
        CmdApplyToConst.Enabled = False
    Else
        CmdApplyToConst.Enabled = True
    End If

    cmbPrinID.Enabled = False
    cmbOptID.Enabled = False


    axis(0) = "x"
    axis(1) = "y"
    axis(2) = "z"
    axis(3) = "-x"
    axis(4) = "-y"
    axis(5) = "-z"

    orientation(0) = "nadir"
    orientation(1) = "sun-pointing"
    orientation(2) = "moon-pointing"
    orientation(3) = "station"
    orientation(4) = "satellite"
    orientation(5) = "velocity"
    orientation(6) = "inertial x"
    orientation(7) = "inertial y"
    orientation(8) = "inertial z"
    orientation(9) = "ground speed"

    prinAxis = "Axis"
    prinOrient = "Orientation"
    optAxis = "Axis"
    optOrient = "Orientation"

    For i = 0 To UBound(axis)
        cmbPrinAxis.Items.Add(axis(i))
        cmbOptAxis.Items.Add(axis(i))
    Next

    For i = 0 To UBound(orientation)
        If (i = 3) And (STATIONS(0) Is Nothing) Then
            i = i + 1
        End If
        If (i = 4) And (SATELLITES(0) Is Nothing) Then
            i = i + 1
        End If
        cmbPrinOrient.Items.Add(orientation(i))
        cmbOptOrient.Items.Add(orientation(i))
    Next

    'primary
    If (oSat.primaryAxis <> "") Then
        prinAxis = oSat.primaryAxis
        cmbPrinAxis.Text = prinAxis
        cmbPrinAxis_SelectedIndexChanged(cmbPrinAxis, New System.EventArgs())
    End If
    If (oSat.primaryDir <> "") Then


        prinOrient = oSat.primaryDir
        cmbPrinOrient_SelectedIndexChanged(cmbPrinOrient, New System.EventArgs())

        If oSat.primaryDir = orientation(3) Then
            prinId = oSat.primarySta.StaName
            cmbPrinID.Text = prinId
            cmbPrinID_SelectedIndexChanged(cmbPrinID, New System.EventArgs())
        End If
        If oSat.primaryDir = orientation(4) Then
            prinId = oSat.primarySat.SatName
            cmbPrinID.Text = prinId
            cmbPrinID_SelectedIndexChanged(cmbPrinID, New System.EventArgs())
        End If

    End If

    'secondary
    If (oSat.secondaryAxis <> "") Then
        optAxis = oSat.secondaryAxis
        cmbOptAxis.Text = optAxis
        cmbOptAxis_SelectedIndexChanged(cmbOptAxis, New System.EventArgs())
    End If
    If (oSat.secondaryDir <> "") Then

        optOrient = oSat.secondaryDir
        cmbOptOrient.Text = optOrient
        cmbOptOrient_SelectedIndexChanged(cmbOptOrient, New System.EventArgs())
        If oSat.secondaryDir = orientation(3) Then
            optId = oSat.secondarySta.StaName
            cmbOptID.Text = optId
            cmbOptID_SelectedIndexChanged(cmbOptID, New System.EventArgs())
        End If

        If oSat.secondaryDir = orientation(4) Then
            optId = oSat.secondarySat.SatName
            cmbOptID.Text = optId
            cmbOptID_SelectedIndexChanged(cmbOptID, New System.EventArgs())
        End If

    End If

    If prinAxis = "Axis" Or prinOrient = "Orientation" Or optAxis = "Axis" Or optOrient = "Orientation" Then
        prinAxis = axis(5)
        cmbPrinAxis.Text = prinAxis
        prinOrient = orientation(0)
        cmbPrinOrient.Text = prinOrient
        optAxis = axis(0)
        cmbOptAxis.Text = optAxis
        optOrient = orientation(5)
        cmbOptOrient.Text = optOrient
        cmbPrinOrient_SelectedIndexChanged(cmbPrinOrient, New System.EventArgs())
        cmbOptOrient_SelectedIndexChanged(cmbOptOrient, New System.EventArgs())
    End If

    'Renderer and glcontext
    glInitialize()

	Gl.glMatrixMode(Gl.GL_PROJECTION)
	Gl.glLoadIdentity()
	Gl.glViewport(0, 0, Picture1.ClientRectangle.Width, Picture1.ClientRectangle.Height)
	Glu.gluPerspective(45, Picture1.ClientRectangle.Width / Picture1.ClientRectangle.Height, 1, 1000)
	Gl.glClear(Gl.GL_COLOR_BUFFER_BIT + Gl.GL_DEPTH_BUFFER_BIT)


    ' create the renderer
    renderer = New CSatelliteRenderer
    ' initialize the renderer, some of the parameters will be filled in later when the drawing occurs
    renderer.InitSatellite(oSat, Nothing, False, False, True, False, True)
    renderer.setAxisFactor(4.0)
    renderer.InitFonts(Picture1)

	' set initial position of eye and lookAt
    phi = 3.14159265358979 / 4.0#
    psi = 3.14159265358979 / 4.0#

    calcEyePos()
    eyeUp.SetCoords(0.0#, 1.0#, 0.0#)
	'drawing routine
	drawModel()

    bInitalized = True

    sText = txtName.Text

    If Not basSatellite.IsNew Then
        'Achsenbezeichnung anzeigen lassen
        cmbPrinAxis.Text = oSat.primaryAxis
        cmbPrinOrient.Text = oSat.primaryDir
        cmbOptAxis.Text = oSat.secondaryAxis
        cmbOptOrient.Text = oSat.secondaryDir
    End If

    'save epoch date and time to EPOCH
    tUniTab1.wDay = Mid(CStr(DateValue(txtEpochDate.Text)), 1, 2)
    tUniTab1.wMonth = Mid(CStr(DateValue(txtEpochDate.Text)), 4, 2)
    tUniTab1.wYear = Mid(CStr(DateValue(txtEpochDate.Text)), 7, 4)

    tUniTab1.wHour = Mid(CStr(TimeValue(txtEpochTime.Text)), 1, 2)
    tUniTab1.wMinute = Mid(CStr(TimeValue(txtEpochTime.Text)), 4, 2)
    tUniTab1.wSecond = Mid(CStr(TimeValue(txtEpochTime.Text)), 7, 2)

    Orbit.epoch = Convert_Gregorian_CNESJulian(tUniTab1)

End Sub

' Called whenever the combo box is clicked
Private Sub aktAxis(ByRef cmbDepend As System.Windows.Forms.ComboBox, ByRef cmbChange As System.Windows.Forms.ComboBox)

    ' VALUES x,y,z,-x,-y,-z
    Dim index As Short

    ' loop through all axes
    For index = 0 To 2

        ' check if primary axis is on of the given axes, if so check if it is now selected with in unit vector
        ' otherwise with in neagtive unit vector
        If (cmbDepend.Text = axis(index)) Or (cmbDepend.Text = axis(index + 3)) Then

            ' if axis (index) is the selected one
            ' remove this axis
            cmbChange.Items.Clear()

            ' refill cmbChange with all other axes
            Dim i As Integer
            For i = 0 To UBound(axis)

                ' check that i is neither the selected axis nor its negative
                If ((i <> index) And (i <> index + 3)) Then

                    ' add the selected axis
                    cmbChange.Items.Add(axis(i))

                End If

            Next i

            ' set cmbx text to axis
            cmbChange.Text = "Axis"

            ' stop searching
            Exit For

        End If

    Next index

End Sub

Private Sub aktOrient(ByRef cmbDepend As System.Windows.Forms.ComboBox, ByRef cmbChange As System.Windows.Forms.ComboBox)
	
	'Alle bisher angezeigten Einträge wegmachen
	cmbChange.Items.Clear()

	Dim orientIndex As Short

    For orientIndex = 0 To UBound(orientation)

        If orientIndex = 3 Or orientIndex = 4 Or (cmbDepend.Text <> orientation(orientIndex)) Then
            If (orientIndex = 3) Then
                If (cmbDepend.Text = orientation(3) And UBound(STATIONS) > 0) Or (cmbDepend.Text <> orientation(3) And STATIONS(0) Is Nothing = False) Then
                    cmbChange.Items.Add(orientation(orientIndex))
                End If
            Else
                If (orientIndex = 4) Then
                    If (cmbDepend.Text = orientation(4) And UBound(SATELLITES) > 0) Or (cmbDepend.Text <> orientation(4) And SATELLITES(0) Is Nothing = False) Then
                        cmbChange.Items.Add(orientation(orientIndex))
                    End If
                Else
                    cmbChange.Items.Add(orientation(orientIndex))
                End If
            End If
        End If

	Next 
	
	'set cmbx text to axis
	cmbChange.Text = "Axis"
End Sub

Public Sub aktID(ByRef cmbDepend As System.Windows.Forms.ComboBox, ByRef orient As String)

	'if station is chosen
    If (orient = orientation(3)) Then
        fillWithStas(cmbDepend)
    End If

	'if satellite is chosen
    If (orient = orientation(4)) Then
        fillWithSats(cmbDepend)
    End If
End Sub

Private Sub aktVisibleId(ByRef cmbOrient As System.Windows.Forms.ComboBox, ByRef cmbID As System.Windows.Forms.ComboBox)
	
	'check if a satellite or a station variable is selected
	If (cmbOrient.Text = orientation(3)) Or (cmbOrient.Text = orientation(4)) Then

		'then show satellite/station inputbox
		cmbID.Enabled = TRUE
	Else
		'otherwise hide it
		cmbID.Enabled = FALSE
	End If
	
	'first empty it again
	cmbID.Text = ""
	
End Sub

Private Sub checkOK()

    Dim returnValue As Boolean

    'Normalfall----------------------------------------------------------------------------------------------

    returnValue = True

    'Prinzipale Achse nicht "Axis" und optionale nicht "Achsen" ?

    If ((cmbPrinAxis.Text <> "Axis") And (cmbOptAxis.Text <> "Axis")) Then
        returnValue = returnValue And True
    Else
        returnValue = False
    End If


    'prinzipale Ausrichtung nicht Orientierung und optionale nicht Orientierung ?

    If (cmbPrinOrient.Text <> "Orientation") And (cmbOptOrient.Text <> "Orientation") Then
        returnValue = returnValue And True
    Else
        returnValue = False
    End If

    'optionale Orientierung ist Sation oder satellit ? Nachschauen ob ein ID bereits ausgewählt ist

    If (cmbOptOrient.Text = orientation(3) Or cmbOptOrient.Text = orientation(4)) Then
        returnValue = returnValue And (cmbOptID.Text <> "")
    End If

    If (cmbPrinOrient.Text = orientation(3) Or cmbPrinOrient.Text = orientation(4)) Then

        returnValue = returnValue And cmbPrinID.Text <> ""

    End If

    If returnValue Then
        cmdOk.Enabled = True
    Else

        cmdOk.Enabled = False

    End If

End Sub

Private Sub fillWithStas(ByRef cmb As System.Windows.Forms.ComboBox)

    Dim i As Short

    cmb.Items.Clear()

    If (STATIONS(0) Is Nothing = False) Then

        For i = 0 To UBound(STATIONS)

            cmb.Items.Add(STATIONS(i).StaName)

        Next i
    End If


End Sub

Private Sub fillWithSats(ByRef cmb As System.Windows.Forms.ComboBox)

    Dim i As Short

    cmb.Items.Clear()


    If Not (SATELLITES(0) Is Nothing) Then
        For i = 0 To UBound(SATELLITES)

            If oSat.satid <> SATELLITES(i).satid Then


                cmb.Items.Add(SATELLITES(i).SatName)

            End If

        Next i

    End If

End Sub

Private Sub ComboBoxAxisChanges(ByRef cmbDepend As System.Windows.Forms.ComboBox, ByRef cmbChange As System.Windows.Forms.ComboBox)

    Dim oldIndex As Integer
    Dim index As Short
    Dim cache As String

    ' set that changes in combobox will no longer trigger OnIndexChanged() event
    bIndexChange = False

    ' Cache the text in cmbChange so we can set it to the same after updating ComboBox
    cache = cmbChange.Text

    ' remove all values from cmbChange
    cmbChange.Items.Clear()

    ' First we need to check which axis is which
    ' first check through the Unit axes and then through the negative unit axes
    For index = 0 To UBound(axis)

        ' check to find the axis selected in cmbDepend and then find out which one is it and its index
        If cmbDepend.Text = axis(index) Then

            ' Check if axis is not a negative unit vectors
            If (index < 3) Then
                oldIndex = index
            Else
                oldIndex = index - 3
            End If

        End If

    Next index

    ' append axes back to cmbChange
    For index = 0 To UBound(axis)

        ' check with oldIndex and negative oldIndex
        If ((oldIndex <> index) And (oldIndex + 3) <> index) Then

            ' add axis to cmbChange
            cmbChange.Items.Add(axis(index))

        End If

    Next index

    ' set text of cmbChange
    cmbChange.Text = cache

End Sub

Private Sub ComboBoxOrientChanges(ByRef cmbDepend As System.Windows.Forms.ComboBox, ByRef cmbChange As System.Windows.Forms.ComboBox)

    Dim index As Short
    Dim cache As String

    ' set that changes in combobox will no longer trigger OnIndexChanged() event
    bIndexChange = False

    ' Cache the text in cmbChange so we can set it to the same after updating ComboBox
    cache = cmbChange.Text

    ' remove all values from cmbChange
    cmbChange.Items.Clear()

    ' we need not check for oldIndex as orientation cannot contain negative vectors
    ' update cmbChange to contain all orientations except the ones selected in cmbDepend
    For index = 0 To UBound(orientation)

        If cmbDepend.Text <> orientation(index) Then

            If (index = 3) And (STATIONS(0) Is Nothing) Then
                ' orientation(3) is a station and there are no stations defined so don't append it
                index = index + 1
            End If
            If (index = 4) And (SATELLITES(0) Is Nothing) Then
                ' orientation(4) is a satellite and there are no satellites defined so don't append it
                index = index + 1
            End If

            ' add orientation
            cmbChange.Items.Add(orientation(index))

        End If

    Next index

    ' set text of cmbChange
    cmbChange.Text = cache

End Sub

    Private Sub cmbPrinID_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbPrinID.SelectedIndexChanged

        'set prinId to actual one

        If bInitialization = False Then

            ' save ID name
            prinId = cmbPrinID.Text

            checkOK()

        End If

    End Sub

    Private Sub cmbOptID_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbOptID.SelectedIndexChanged

        'set optId to actual one
        If bInitialization = False Then

            ' save ID name
            optId = cmbOptID.Text

            checkOK()

        End If
    End Sub

    Private Sub cmbPrinOrient_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbPrinOrient.SelectedIndexChanged

        'change free marks
        If bIndexChange Then

            'first change prinOrient and Id
            prinOrient = cmbPrinOrient.Text
            prinId = ""
            cmbPrinID.Text = prinOrient

            aktVisibleId(cmbPrinOrient, cmbPrinID)

            Try
                'if satellite or stations are chosen, then fill
                If (cmbPrinOrient.Text = "satellite") Then
                    aktID(cmbPrinID, cmbPrinOrient.Text)
                    'first, one ID should be selected
                    cmbPrinID.SelectedItem = cmbPrinID.Items.Item(0)
                End If

                If (cmbPrinOrient.Text = "station") Then
                    'station(s) exists(s) or one tries to add stations
                    aktID(cmbPrinID, cmbPrinOrient.Text)
                    'first, one ID should be selected
                    cmbPrinID.SelectedItem = cmbPrinID.Items.Item(0)
                End If


            Catch
                'in case there is no satellite or station, clear the ComboBox
                cmbOptID.SelectedItem = ""
            End Try

            'change cmbPrinOrient values
            ComboBoxOrientChanges(cmbPrinOrient, cmbOptOrient)

            ' set that changes in combobox will trigger OnIndexChanged() event
            bIndexChange = True

            ' check if user can proceed
            checkOK()

        End If
    End Sub
End Class
