' Edits one satellite's name, propagator, orbit epoch display, 3D model, accessories, attitude
' axes and ground-track lengths. It also lists two-line element sets from local NORAD files and
' refreshes those files over HTTP. The combo handlers do nothing while bInitialization is set.
' cmdOk_Click validates the name, builds oSat and oOrb from the controls and the shared Orbit
' values, and registers a new satellite with the main form. Accessories are edited on oTempSat and
' copied back only when that dialog is not cancelled. After a download, the element list is
' rebuilt by calling the category handler directly.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Net
Imports System.IO
#Region "Class documentation"
''*******************************************************************************
''File:					frmSatellite.frm
''Type:					Form
''Purpose:		        Implements the satellite massproperties/orbit dialog box
''*******************************************************************************
#End Region
Partial Friend Class frmSatellite
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    Public WithEvents btnCancel As System.Windows.Forms.Button
#End Region

    ''' <summary>
    ''' Turns a stored track size back into its combo label, the reverse of the mapping in
    ''' cmdOk_Click: 0, 12, 25 and 50 map to labels, and any other size yields an empty string.
    ''' </summary>
    Private Function TrackName(ByRef tracksize As Short, ByRef a As Double) As String
        Dim trname As String = ""

        Select Case tracksize
            Case 0
                trname = "None"
            Case 12
                trname = "1/4 Orbit"
            Case 25
                trname = "1/2 Orbit"
            Case 50
                trname = "1 Orbit"
        End Select

        Return trname
    End Function
    ''' <summary>
    ''' SGP4/SDP4 forces fixed semi-major-axis and eccentricity units, NORAD epoch display and
    ''' coordinate system, locks those combos and shows the B* field. Any other propagator unlocks
    ''' the units and resets time and coordinates to index 0. Both branches leave cmbCoordSystem
    ''' disabled.
    ''' </summary>
    Private Sub cmbPropagator_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbPropagator.SelectedIndexChanged
        If bInitialization = True Then Exit Sub
        If cmbPropagator.Text = "SGP4/SDP4" Then
            cmbSemiMajor.SelectedIndex = 4
            cmbEccentricity.SelectedIndex = 0
            cmbTime.SelectedIndex = 1
            cmbCoordSystem.SelectedIndex = 1
            cmbCoordSystem.Enabled = False
            cmbSemiMajor.Enabled = False
            cmbEccentricity.Enabled = False
            lblBstar.Visible = True
            txtBstar.Visible = True
        Else
            cmbSemiMajor.Enabled = True
            cmbEccentricity.Enabled = True
            cmbTime.SelectedIndex = 0
            cmbCoordSystem.SelectedIndex = 0
            cmbCoordSystem.Enabled = False
            lblBstar.Visible = False
            txtBstar.Visible = False
        End If
    End Sub

    Private Sub cmbSatelliteModel_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbSatelliteModel.SelectedIndexChanged
        ' The model name is stored before the guards, so oSat follows the combo even during
        ' initialization.
        oSat.modelName = cmbSatelliteModel.Text
        If bInitialization = True Then Exit Sub
        If bInitalized = False Then Exit Sub
        ' The renderer is rebuilt only once the form has finished loading, so the newly chosen
        ' model is drawn.
        renderer.InitSatellite(oSat, Nothing, False, False, False, False, True)
        drawModel()
        drawModel()
    End Sub

    Private Sub cmbTime_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbTime.SelectedIndexChanged
        Dim uniTime As tUniversalTime
        If bInitialization = True Then Exit Sub
        Select Case cmbTime.Text
            Case "Calendar"
                txtEpochDate.Visible = True
                txtEpochTime.Visible = True
                txtNoradEpoch.Visible = False
                ' Orbit.epoch is a CNES Julian date; it is split into day-month-year and
                ' hour:minute:second fields for display.
                Convert_CNESJulian_Gregorian(Orbit.epoch, uniTime)
                txtEpochDate.Text = Format(uniTime.wDay, "00") & "-" & Format(uniTime.wMonth, "00") & "-" & Format(uniTime.wYear, "0000")
                txtEpochTime.Text = Format(uniTime.wHour, "00") & ":" & Format(uniTime.wMinute, "00") & ":" & Format(uniTime.wSecond, "00")

            Case "NORAD epoch"
                txtEpochDate.Visible = False
                txtEpochTime.Visible = False
                txtNoradEpoch.Visible = True
                ' Builds the YYDDD.DDDDDDDD form: the converted date is reset to 1 January
                ' 00:00:00 of the epoch year, and the fractional day of year is epoch minus that
                ' instant plus 1. For example, noon on 1 February 2010 gives 31.5 + 1 = 32.5,
                ' shown as "10032.50000000".
                Convert_CNESJulian_Gregorian(Orbit.epoch, uniTime)
                uniTime.wDay = CShort("01")
                uniTime.wMonth = CShort("01")
                uniTime.wHour = CShort("00")
                uniTime.wMinute = CShort("00")
                uniTime.wSecond = CShort("00")
                txtNoradEpoch.Text = VB.Right(uniTime.wYear, 2) & Format(Orbit.epoch - Convert_Gregorian_CNESJulian(uniTime) + 1, "000.00000000")

        End Select
    End Sub

    ''' <summary>
    ''' Loads the element file for the chosen category and lists the satellite names it contains.
    ''' </summary>
    Private Sub cmbType_Sat_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbType_Sat.SelectedIndexChanged
        Dim tmp As Integer
        If bInitialization = True Then Exit Sub
        Dim sLine, sName, sFile, sChoice As String
        Dim i As Short
        sChoice = ""

        ' Items not starting with a space are treated as headings. The selection moves to the next
        ' item, which raises this handler again for that item.
        If VB.Left(cmbType_Sat.Text, 1) <> " " Then
            cmbType_Sat.SelectedIndex = cmbType_Sat.SelectedIndex + 1
        End If

        ' listSat and listFiles are parallel arrays: the matching index of the displayed category
        ' gives the file name.
        For i = 0 To UBound(listFiles)
            If listSat(i) = cmbType_Sat.Text Then
                sChoice = listFiles(i)
                Exit For
            End If
        Next i

        sDataNorad = ""

        ' Reads the whole file into sDataNorad. A leading double quote is removed from a line
        ' because cmdUpdateNORAD_Click saves files with WriteLine, which encloses the text in
        ' quotes.
        FileOpen(1, My.Application.Info.DirectoryPath & "\Data\Norad\" & sChoice, OpenMode.Input)
        Do While Not EOF(1)
            sLine = LineInput(1)
            If VB.Left(sLine, 1) = """" Then
                sLine = VB.Mid(sLine, 2)
            End If
            sDataNorad = sDataNorad & sLine & vbCrLf
        Loop
        FileClose(1)

        lstSatellites.Items.Clear()

        ' Records are stepped through as fixed 168-character blocks. This matches a 24-character
        ' name line and two 69-character element lines, each ending in CRLF. Only the first 24
        ' characters are listed, and a block is taken only while at least 167 characters remain
        ' from its start.
        tmp = 1
        While tmp <= Len(sDataNorad) - 166
            sName = Mid(sDataNorad, tmp, 24)
            lstSatellites.Items.Add(sName)
            tmp = tmp + 168
        End While

        lstSatellites.SetSelected(0, True)
        lstSatellites.SelectedIndex = 0

    End Sub

    Private Sub cmdAccessories_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAccessories.Click

        ' Accessories are copied into a scratch satellite so the dialog can edit them without
        ' touching oSat. Antennas are passed without Copy.
        oTempSat = New CSatellite

        If oSat.getAccessoryCount > 0 Then
            For cnt As Short = 1 To oSat.getAccessoryCount
                Dim ant As New CAntenna
                ant.Copy(oSat.getAccessory(cnt))
                ' Keys are rebuilt as type plus a 1-based position, for example "dish_2" for the
                ' second item if its type is dish.
                oTempSat.addAccessory(ant, ant.antennaType & "_" & CStr(cnt))
            Next
        End If

        If oSat.getAntennaCount > 0 Then
            For cnt As Short = 1 To oSat.getAntennaCount
                Dim ant As CAntenna = oSat.getAntenna(cnt)
                oTempSat.addAntenna(ant, ant.antennaType & "_" & CStr(cnt))
            Next
        End If

        oTempSat.modelName = cmbSatelliteModel.Text

        Dim fp As New frmAccessories
        fp.init(oTempSat)
        fp.ShowDialog()

        ' On cancel, oSat keeps its accessories. On OK, they are replaced wholesale and renumbered
        ' from 1 in the dialog's order. Antennas are never written back here.
        If fp.canceled = False Then
            oSat.removeAllAccessories()
            If oTempSat.getAccessoryCount > 0 Then
                For cnt As Short = 1 To oTempSat.getAccessoryCount
                    Dim ant As CAntenna = oTempSat.getAccessory(cnt)
                    oSat.addAccessory(ant, ant.antennaType & "_" & CStr(cnt))
                Next
            End If
        End If

        ' The renderer and view are refreshed whether or not the dialog was cancelled.
        renderer.InitSatellite(oSat, Nothing, False, True, False, False, True)

        calcEyePos()
        drawModel()
        Picture1.Refresh()

    End Sub

    ''' <summary>
    ''' Gives every other member of this satellite's constellation its own copies of this
    ''' satellite's accessories, replacing theirs. The satellite itself is skipped by satid, and
    ''' nothing happens when satCons is Nothing.
    ''' </summary>
    Private Sub CmdApplyToConst_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdApplyToConst.Click
        Dim oCons As CConstellation
        oCons = oSat.satCons
        If Not oCons Is Nothing Then
            Dim sats() As CSatellite = oCons.getSats
            For cnt As Short = 0 To UBound(sats)
                If sats(cnt).satid <> oSat.satid Then
                    sats(cnt).removeAllAccessories()
                    If oSat.getAccessoryCount > 0 Then
                        Dim counter As Short = 1
                        For cnt2 As Short = 1 To oSat.getAccessoryCount
                            Dim ant As New CAntenna
                            ant.Copy(oSat.getAccessory(cnt2))
                            sats(cnt).addAccessory(ant, ant.antennaType & "_" & CStr(counter))
                            counter += 1
                        Next
                    End If
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Validates the form, rebuilds the satellite and orbit from the controls, sets attitude
    ''' targets, then closes and raises SatellitesChanged.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOk.Click
        Dim i As Short = 0
        Dim strtracksize As String
        Dim fwtracksize As Short
        Dim bckwtracksize As Short

        If (txtName.Text = "") Then
            Err.Number = MsgBox("Please enter the satellite's name", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error")
            SetFocusEnd(txtName)
            Exit Sub
        Else
            ' SATELLITES(0) being Nothing means no satellite is registered yet. A duplicate name
            ' is rejected unless it equals sText.
            If (SATELLITES(0) Is Nothing) = False Then
                While (i <= UBound(SATELLITES))
                    If ((SATELLITES(i).SatName = txtName.Text) And (sText <> txtName.Text)) Then
                        Err.Number = MsgBox("This name is already used", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error")
                        SetFocusEnd(txtName)
                        Exit Sub
                    End If
                    i = i + 1
                End While
            End If
        End If

        ' Maps each track label to a size. Text outside the four labels leaves the size at 0.
        strtracksize = cmbFwdTrack.Text
        Select Case strtracksize
            Case "1 Orbit"
                fwtracksize = 50
            Case "1/2 Orbit"
                fwtracksize = 25
            Case "1/4 Orbit"
                fwtracksize = 12
            Case "None"
                fwtracksize = 0
        End Select

        strtracksize = cmbBckTrack.Text
        Select Case strtracksize
            Case "1 Orbit"
                bckwtracksize = 50
            Case "1/2 Orbit"
                bckwtracksize = 25
            Case "1/4 Orbit"
                bckwtracksize = 12
            Case "None"
                bckwtracksize = 0
        End Select

        ' An edited satellite keeps its constellation. A new one gets none, is registered with its
        ' orbit, and the main form's analysis buttons are enabled. Access analysis is enabled only
        ' when a station is selected, that is when intSelectedSta is not -1.
        If basSatellite.IsNew = False Then
            oSat.construct(txtName.Text, oSat.satid, oSat.satCons, cmbPropagator.Text, System.Drawing.ColorTranslator.ToOle(colorSat.Color), fwtracksize, bckwtracksize, CBool(chkFootprint.CheckState))
            oOrb.construct(getNewOrbitID, oSat, Orbit.SemiMajor_Axis, Orbit.Eccentricity, Orbit.Inclination, Orbit.Argument_Perigee, Orbit.RAAN, Orbit.Mean_Anomaly, Orbit.epoch, cmbCoordSystem.Text, Orbit.dec1, Orbit.dec2, Orbit.bstar)
        Else
            oSat.construct(txtName.Text, oSat.satid, Nothing, cmbPropagator.Text, System.Drawing.ColorTranslator.ToOle(colorSat.Color), fwtracksize, bckwtracksize, CBool(chkFootprint.CheckState))
            oOrb.construct(getNewOrbitID, oSat, Orbit.SemiMajor_Axis, Orbit.Eccentricity, Orbit.Inclination, Orbit.Argument_Perigee, Orbit.RAAN, Orbit.Mean_Anomaly, Orbit.epoch, cmbCoordSystem.Text, Orbit.dec1, Orbit.dec2, Orbit.bstar)
            If oSat.primaryAxis = "" Then
                oSat.primaryAxis = "-z"
                oSat.primaryDir = "nadir"
                oSat.secondaryAxis = "x"
                oSat.secondaryDir = "velocity"
            End If
            addSatellite(oSat)
            addOrbit(oOrb)
            With frmMain
                .cmdModify_Sat.Enabled = True
                .cmdRemove_Sat.Enabled = True
                .cmdAnalyseMan.Enabled = True
                .cmdAnalyseEph.Enabled = True
                .cmdAnalyseAtt.Enabled = True
                .cmdAnalyseCov.Enabled = True
                .optView_3.Enabled = True
                If intSelectedSta <> -1 Then .cmdAnalyseAcc.Enabled = True
            End With
        End If
        oSat.modelName = cmbSatelliteModel.Text
        oSat.clearResults()

        oSat.primaryAxis = cmbPrinAxis.Text
        oSat.primaryDir = cmbPrinOrient.Text

        ' When the orientation equals orientation(3), the target is looked up by name in STATIONS;
        ' when it equals orientation(4), it is looked up in SATELLITES. The last name match wins,
        ' and no match leaves the previous target in place.
        If (cmbPrinOrient.Text = orientation(3)) Or (cmbPrinOrient.Text = orientation(4)) Then
            If cmbPrinOrient.Text = orientation(3) Then
                For j As Short = 0 To UBound(STATIONS)
                    If STATIONS(j).StaName = cmbPrinID.SelectedItem Then
                        oSat.primarySta = STATIONS(j)
                    End If
                Next
            End If
            If cmbPrinOrient.Text = orientation(4) Then
                For j As Short = 0 To UBound(SATELLITES)
                    If SATELLITES(j).SatName = cmbPrinID.SelectedItem Then
                        oSat.primarySat = SATELLITES(j)
                    End If
                Next
            End If

        End If


        oSat.secondaryAxis = cmbOptAxis.Text
        oSat.secondaryDir = cmbOptOrient.Text

        If (cmbOptOrient.Text = orientation(3)) Or (cmbOptOrient.Text = orientation(4)) Then
            If cmbOptOrient.Text = orientation(3) Then
                For j As Short = 0 To UBound(STATIONS)
                    If STATIONS(j).StaName = cmbOptID.SelectedItem Then
                        oSat.secondarySta = STATIONS(j)
                    End If
                Next
            End If
            If cmbOptOrient.Text = orientation(4) Then
                For j As Short = 0 To UBound(SATELLITES)
                    If SATELLITES(j).SatName = cmbOptID.SelectedItem Then
                        oSat.secondarySat = SATELLITES(j)
                    End If
                Next
            End If
        End If

        ' The form closes before listeners are told the satellite list changed. DoEvents then lets
        ' pending messages run before affSat is disabled.
        Me.Close()

        Call SatEvent.SatellitesChanged()
        System.Windows.Forms.Application.DoEvents()
        affSat.Enabled = False
    End Sub

    ''' <summary>
    ''' Downloads each file in listFiles from the CelesTrak elements directory and overwrites the
    ''' local copy under Data\Norad. Empty entries are skipped, and the progress bar advances by
    ''' file index.
    ''' </summary>
    Private Sub cmdUpdateNORAD_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUpdateNORAD.Click
        Dim ligne As String = ""
        Dim donnee_recue As System.Net.HttpWebResponse = Nothing
        Dim FichierNetwork As System.IO.StreamReader = Nothing
        Dim adresse As String = "http://www.celestrak.com/NORAD/elements/"
        Dim file As String
        Dim nfic As Integer
        Dim j As Short
        ProgressBar1.Value = 0
        ProgressBar1.Maximum = UBound(listFiles)
        ProgressBar1.Visible = True
        Dim max As Integer = UBound(listFiles)

        Me.etat_connex.Text = "Receiving data..."
        For j = 0 To UBound(listFiles)
            file = listFiles(j)
            '''''' Reception du fichier en mode StreamReader
            If (file <> "") Then
                Dim fichierOuvert As Boolean = False
                Try
                    Dim requete As System.Net.HttpWebRequest = System.Net.HttpWebRequest.Create(New System.Uri(adresse & file))
                    donnee_recue = requete.GetResponse()
                    FichierNetwork = New System.IO.StreamReader(donnee_recue.GetResponseStream())    ' Creation du stream de lecture
                    ligne = FichierNetwork.ReadToEnd        ' Utilisation de ReadtoEnd pour lire le fichier d'un coup
                    ' FreeFile picks an unused file number, so a failure between the download and
                    ' the open cannot leave a stale handle. fichierOuvert ensures that only an
                    ' opened file is closed in Finally.
                    nfic = FreeFile()
                    FileOpen(nfic, My.Application.Info.DirectoryPath & "\Data\Norad\" & file, OpenMode.Output)
                    fichierOuvert = True
                    WriteLine(nfic, ligne)
                Catch ex As System.Net.WebException
                    MsgBox(ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error")
                    Exit For
                Catch ex As System.IO.IOException
                    MsgBox(ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error")
                    Exit For
                Finally
                    ' Finally releases the response, the reader and the output file for each
                    ' attempt. The references are cleared so the next iteration does not close
                    ' them twice.
                    If donnee_recue IsNot Nothing Then donnee_recue.Close()
                    If FichierNetwork IsNot Nothing Then FichierNetwork.Close()
                    If fichierOuvert Then FileClose(nfic)
                    donnee_recue = Nothing
                    FichierNetwork = Nothing
                End Try
                System.Windows.Forms.Application.DoEvents()
                ProgressBar1.Value = j
            End If

        Next
        Me.ProgressBar1.Visible = False
        ' j exceeds UBound only when the loop ran to the end. After Exit For, j still holds the
        ' failing index, so the status label is cleared instead.
        If j > UBound(listFiles) Then Me.etat_connex.Text = "Data received !" Else Me.etat_connex.Text = ""
        Timer1.Start()
        ' Calls the category handler directly so the satellite list is reloaded from the newly
        ' written files.
        cmbType_Sat_SelectedIndexChanged(cmbType_Sat, New System.EventArgs())
    End Sub

End Class
