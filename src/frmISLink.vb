' Sets up and fills the inter-satellite link dialog, which edits one CLink held in CISL as either
' an RF link (ISLtype 0) or an optical link (ISLtype 1). On load, the form builds its fixed lists
' and, when basLink.IsNew, creates a new link with a second satellite. resetFormData then runs the
' fill steps in order: preset or stored values into CISL, the two satellite combos, the
' type-dependent lists and text fields, the attitude and mount combos, then updatePeers. The
' combo-filling methods hold blnFormUpdate True while they work, and blnHasLoaded decides whether
' a fill marks the link modified. Combo indexes double as indexes into parallel name arrays.
Imports System.Math
Imports System.Windows.Forms.DataVisualization.Charting

Partial Friend Class frmISLink
    Inherits System.Windows.Forms.Form
    'NOTE: Form used for both RF and Optical/IR links

    'control variables

    Private Sub frmISLink_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' bInitialization stays True through the whole load, including the DoEvents call at the
        ' end, and is cleared only as the last step.
        bInitialization = True
        Me.Show()

        blnExpertMode = False
        ' blnHasLoaded is False while resetFormData runs, so the fill steps do not mark the link
        ' modified; it becomes True only after they finish.
        blnHasLoaded = False
        blnISLFormActive = True
        blnFormUpdate = True

        ' prepareForm must run before any fill step, because it fills the type combo whose index
        ' is later set from ISLtype.
        prepareForm()

        If basLink.IsNew Then
            ' A new link is built before resetFormData because every later step reads CISL and its
            ' two satellites.
            prepareNewLink()
        End If

        resetFormData()
        blnHasLoaded = True

        ' Reset after the fill so that a freshly opened link counts as unmodified.
        blnIsModified = False

        ' Pending window messages are processed here while bInitialization is still True.
        System.Windows.Forms.Application.DoEvents()
        bInitialization = False

    End Sub


    ''' <summary>
    ''' The order matters: the link values come first, then the satellite pair, then the
    ''' type-dependent lists that read both, and last the attitude and mount combos, which need
    ''' CISL.sat and CISL.Sat2 already set.
    ''' </summary>
    Public Sub resetFormData()
        loadLinkPreset(basLink.IsNew)
        distributeSatToCB(False)
        updateLinkType()
        updateAttitude()
        updatePeers()
    End Sub


    Private Sub prepareForm()
        ' The two entries sit at index 0 (RF) and 1 (optical), matching the ISLtype values used to
        ' select them in updateLinkType.
        With cmbLPtype.Items
            .Clear()
            .Add("RF Link")
            .Add("Optical Link")
        End With
        txtTAabw.Enabled = False
        txtRAabw.Enabled = False          'only enabled for manual antenna settings

        ' antPics follows the first seven RF antenna types in updateLinkType by index; the Manual
        ' type at index 7 has no picture here.
        antPics(0) = "ANT_PARABOLE"
        antPics(1) = "ANT_HORN"
        antPics(2) = "ANT_HELIX"
        antPics(3) = "ANT_DIPOLE"
        antPics(4) = "ANT_WHIP"
        antPics(5) = "ANT_PATCH"
        antPics(6) = "ANT_YAGI"

        ' Allowed ranges are a bit error rate from 1e-6 to 1 and a minimum digital signal strength
        ' from 0 to 10000.
        rngBER.min = 0.000001
        rngBER.max = 1
        rngMDSS.min = 0
        rngMDSS.max = 10000

        cachedAttitude = bAttitude

        ' Both mounts start as not chosen by the user; loadLinkPreset sets them True when it loads
        ' a stored link.
        blnTAmountedByUser = False
        blnRAmountedByUser = False

    End Sub

    Private Sub prepareNewLink()
        ' The second satellite is the first non-empty SATELLITES entry whose satid differs from
        ' intSelectedSat, falling back to the selected satellite itself when there is no other.
        CISL = New CLink

        With CISL
            .id = getNewLinkID()
            .name = frmRFLink.txtName.Text          'to link names
            ' Like with *_ISL* matches the suffix anywhere in the name, so "Alpha" becomes
            ' "Alpha_ISL" while "Alpha_ISL_2" is kept as is.
            If Not .name Like "*_ISL*" Then .name &= "_ISL"
            .linkType = "ISL"                       'ISL links saves to ISL list
            .ISLtype = 0                            'default to RF-Link
            .sat = getsat(intSelectedSat)
            Dim id As Int16

            For id = 0 To UBound(SATELLITES)
                If SATELLITES(id) Is Nothing Then
                Else
                    If intSelectedSat <> SATELLITES(id).satid Then
                        .Sat2 = SATELLITES(id)
                        Exit For
                    End If
                End If
            Next

            If .Sat2 Is Nothing Then .Sat2 = .sat

            ' If the selected satellite is not found, only a message is shown; the IDs are then
            ' left unset and no antennae are added.
            If .sat Is Nothing Then
                MsgBox("intSelectedSat made me crash! -> " & intSelectedSat)
            Else
                .IDSat = .sat.satid
                .IDSat2 = .Sat2.satid
                .ISLaddAntennaeToLink()
            End If
        End With
    End Sub

    Private Sub loadLinkPreset(Optional ByRef isNewLink As Boolean = True)
        ' A stored link is loaded only when it is not new and no preset was requested. In every
        ' other case the defaults for the current ISLtype are written into CISL, whether the link
        ' is new or existing.
        If isNewLink = False And blnLoadPreset = False Then
            ' The mounts of a stored link count as chosen by the user.
            blnTAmountedByUser = True
            blnRAmountedByUser = True
            If blnHasLoaded Then blnIsModified = True

            CISL = getLink(intSelectedLink)

            ' The bit error rate is derived from the strength only where the link has none, as
            ' after opening a project file, which keeps the strength alone: deriving it again
            ' through the fitted curves would shift the strength the link was made with.
            If CISL.bitErrorRate = 0 Then CISL.calcBER()
            CISL.ISLcalcBaseAtmoLoss()
        Else
            With CISL
                Select Case .ISLtype
                    Case 0    'RF-Link
                        ' RF defaults: 100000 bps at a spectral use of 0.2 gives a bandwidth of
                        ' 100000 / 0.2 = 500000 Hz.
                        .method = 0
                        .frequency = 2 * 10 ^ 9
                        .dataRate = 100000           'bps
                        .specUtil = 0.2
                        .bandwidth = .dataRate / .specUtil
                        ' tmpModulationID is an index into the modulation list built in
                        ' updateLinkType; index 0 of the RF list is BPSK.
                        tmpModulationID = 0
                        .bitErrorRate = 0.000001
                        .polarization = 1
                        .radome = 1
                        .addLoss = 1
                        .transPower = 1.5       '(portable insat-terminal typ.)
                        .transLineLoss = 0.79
                        With .transAntenna
                            .antTypeID = 0
                            .diameter = 0.5
                            .efficiency = 0.7
                            .kappa = 70
                            .Attitude = "FixedRelToSat"
                        End With
                        .recvLineLoss = 0.79
                        .recvTemp = 400
                        With .recvAntenna
                            .antTypeID = 0
                            .diameter = 0.5
                            .efficiency = 0.55
                            .kappa = 70
                            .baseTemperature = 10
                            .Attitude = "FixedRelToSat"
                        End With

                    Case 1    'Optical Link: example taken out of my master's thesis
                        ' Optical defaults: 1000000 bps at a spectral use of 4 gives a bandwidth
                        ' of 250000 Hz.
                        .method = 0
                        .frequency = 3.53528841981132E+14
                        .dataRate = 1 * 10 ^ 6
                        .specUtil = 4
                        .bandwidth = .dataRate / .specUtil
                        tmpModulationID = 5     ' = PPM
                        .bitErrorRate = 0.00001
                        .transPower = 0.06        '(portable insat-terminal typ.)
                        .transLineLoss = 0.79
                        .tOpticNiaConst = 3.01
                        With .transAntenna
                            ' antTypeID must stay 0 here, because the optical antenna list built
                            ' in updateLinkType has only one entry.
                            .antTypeID = 0
                            .diameter = 0.1
                            .efficiency = 0.34
                            .kappa = 70
                            .Attitude = "FixedRelToSat"
                        End With
                        .recvLineLoss = 0.79
                        .recvTemp = 400
                        .rOpticQeff = 0.75
                        .rOpticDetRes = 0       '(0 = non cooled detector)
                        With .recvAntenna
                            .antTypeID = 0
                            .diameter = 0.25
                            .efficiency = 0.5
                            .kappa = 70
                            .baseTemperature = 10
                            .Attitude = "FixedRelToSat"
                        End With
                End Select

                .ISLcalcBaseAtmoLoss()

                ' Presets start each antenna on the first free mount point of its satellite;
                ' updateAttitude replaces these when an antenna position matches a mount point.
                mpID1 = .sat.getFirstFreeMP()
                mpID2 = .Sat2.getFirstFreeMP()
            End With
        End If
    End Sub

    Private Sub distributeSatToCB(Optional ByRef useValues As Boolean = False)
        ' For an existing link, CISL is reloaded from the link list before the satellite pair is
        ' read.
        If basLink.IsNew = False Then
            CISL = getLink(intSelectedLink)
        End If
        blnFormUpdate = True
        Dim tmpIDX(1) As Int16
        Dim i As Int16
        Dim tmpID As Int16
        With cmbSat_0
            ' With no selection yet, or when useValues is set, both indexes come from the link's
            ' satellites. Otherwise the combo's current index is kept when its item names some
            ' satellite.
            If .SelectedIndex = -1 Or useValues Then
                tmpIDX(0) = CISL.sat.getFMlstSatIdx()
                tmpIDX(1) = CISL.Sat2.getFMlstSatIdx()
            Else
                For tmpID = 0 To UBound(SATELLITES)
                    If cmbSat_0.SelectedItem = SATELLITES(tmpID).SatName Then
                        tmpIDX(0) = cmbSat_0.SelectedIndex
                    End If
                Next
            End If
        End With

        ' This block runs after the first one and, when cmbSat_1 has no selection, overwrites both
        ' indexes, including one just taken from cmbSat_0.
        With cmbSat_1
            If .SelectedIndex = -1 Or useValues Then
                tmpIDX(0) = CISL.sat.getFMlstSatIdx()
                tmpIDX(1) = CISL.Sat2.getFMlstSatIdx()
            Else
                For tmpID = 0 To UBound(SATELLITES)
                    If cmbSat_1.SelectedItem = SATELLITES(tmpID).SatName Then
                        tmpIDX(1) = cmbSat_1.SelectedIndex
                    End If
                Next
            End If
        End With

        ' The lists are rebuilt from SATELLITES, skipping unnamed entries, so a combo index counts
        ' only named satellites and numSat is the item count.
        cmbSat_0.Items.Clear()
        cmbSat_1.Items.Clear()
        Dim numSat As Int16

        For i = 0 To UBound(SATELLITES)
            If SATELLITES(i).SatName <> "" Then
                cmbSat_0.Items.Add(SATELLITES(i).SatName)
                cmbSat_1.Items.Add(SATELLITES(i).SatName)
                numSat += 1
            End If
        Next

        ' The two ends must differ: a clash moves the second index to the next item, wrapping to 0
        ' at the end. With three satellites both at 2, the second becomes 0; both at 0, it becomes
        ' 1. With a single satellite, both stay at 0.
        If tmpIDX(0) = tmpIDX(1) Then
            If tmpIDX(1) = (numSat - 1) Then
                tmpIDX(1) = 0
            Else
                tmpIDX(1) += 1
            End If
        End If
        cmbSat_0.SelectedIndex = tmpIDX(0)
        cmbSat_1.SelectedIndex = tmpIDX(1)

        With CISL
            For tmpID = 0 To UBound(SATELLITES)
                ' Combo names are mapped back to satids; when two satellites share a name, the
                ' last one in SATELLITES wins.
                If SATELLITES(tmpID).SatName = cmbSat_0.Items(tmpIDX(0)) Then .IDSat = SATELLITES(tmpID).satid
                If SATELLITES(tmpID).SatName = cmbSat_1.Items(tmpIDX(1)) Then .IDSat2 = SATELLITES(tmpID).satid
            Next
        End With
        tmpID = CISL.IDSat2

        If getsat(tmpID) Is Nothing Then MsgBox("internal error")
        ' The satellite objects are fetched again from the chosen IDs, so the later steps see the
        ' pair shown in the combos.
        CISL.sat = getsat(CISL.IDSat)
        CISL.Sat2 = getsat(CISL.IDSat2)

        blnFormUpdate = False
    End Sub

    ''' <summary>
    ''' Rebuilds the method, modulation, antenna-type and preset lists for the current ISLtype and
    ''' fills the link text fields from CISL.
    ''' </summary>
    Private Sub updateLinkType()
        blnFormUpdate = True

        If blnHasLoaded Then
            If Not blnIsModified Then blnIsModified = True
        End If

        ' The arrays are cleared first because the RF and optical lists differ in length; without
        ' this, entries left over from the other type would be added to the combos.
        Array.Clear(antTypes, 0, antTypes.Length)
        Array.Clear(modTypes, 0, modTypes.Length)
        Array.Clear(methods, 0, methods.Length)
        Array.Clear(lPresets, 0, lPresets.Length)

        cmbLPmethod.Items.Clear()
        cmbLPmod.Items.Clear()
        cmbRAtype.Items.Clear()
        cmbTAtype.Items.Clear()

        If CISL.ISLtype = 0 Then
            methods(0) = "Earth loss: accurate"
            methods(1) = "Earth loss: fast"

            modTypes(0) = "BPSK"
            modTypes(1) = "QPSK"
            modTypes(2) = "OK-QPSK"
            modTypes(3) = "MSK"
            modTypes(4) = "DE-BPSK"
            modTypes(5) = "DE-QPSK"
            modTypes(6) = "D-BPSK"
            modTypes(7) = "D-QPSK"
            modTypes(8) = "FSK"
            modTypes(9) = "8FSK"
            modTypes(10) = "BPSK Viterbi"
            modTypes(11) = "BPSK Reed/Solomon"

            antTypes(0) = "Circular Parabolic"
            antTypes(1) = "Horn"
            antTypes(2) = "Helix"
            antTypes(3) = "Dipole 1/2 Wave"
            antTypes(4) = "Vertical Whip 1/4 Wave"
            antTypes(5) = "Patch"
            antTypes(6) = "Yagi"
            antTypes(7) = "Manual"

            lPresets(0) = "<default>"
            lPresets(1) = "BayernSat"

            ' rngFreq bounds the RF frequency from 1e8 to 1e13 Hz; the dividers convert stored
            ' values into the units named by the labels.
            rngFreq.min = 100000000               'ISL-band MILSTAR: Tx: 22.5..23.75GHz; Rx 20.2..21.2 GHz !
            rngFreq.max = 10000000000000
            dividerFreq = 1000000000        'Gigahertz
            dividerWave = 1000              'millimeters

            lblLPCfreq2.Text = "GHz"
            lblLPCwave2.Text = "mm"

            picTA.Visible = True
            picRA.Visible = True

            lblRAeff_len.Text = "Efficiency"
            lblTAeff_len.Text = "Efficiency"
        Else
            '------------------------------------------------------------------------------------------------------
            methods(0) = "Niammuad"
            methods(1) = "Maral/Bousquet"           'slower performance

            antTypes(0) = "Parabolic Lens"

            lPresets(0) = "<default>"

            rngFreq.min = 1000000000000               'ISL-band MILSTAR: Tx: 22.5..23.75GHz; Rx 20.2..21.2 GHz !
            rngFreq.max = 10000000000000000
            ' Optical values are shown in THz and nm, so the optical preset of about 3.535e14 Hz
            ' shows as about 353.5 THz.
            dividerFreq = 1E+12      'TeraHertz            'divider for future information traceback!
            dividerWave = 1E+09      'Nanometers

            lblLPCfreq2.Text = "THz"
            lblLPCwave2.Text = "nm"

            picRA.Visible = False
            picTA.Visible = False

            lblRAeff_len.Text = "Optical Efficiency"
            lblTAeff_len.Text = "Optical Efficiency"

            ' The optical modulation list depends on the method: method 0 has eleven entries, and
            ' any other method has a single placeholder.
            If CISL.method = 0 Then
                modTypes(0) = "ASK envelope"
                modTypes(1) = "FSK dual"
                modTypes(2) = "FSK single"
                modTypes(3) = "CPFSK"
                modTypes(4) = "DPSK"
                modTypes(5) = "heterodyne PSK"
                modTypes(6) = "heterodyne FSK"
                modTypes(7) = "heterodyne ASK"
                modTypes(8) = "homodyne PSK"
                modTypes(9) = "homodyne FSK"
                modTypes(10) = "homodyne ASK"
            Else
                modTypes(0) = "NO DATA AS OF YET"
            End If
        End If

        ' Only non-empty entries are added, so a combo index equals its array index because each
        ' array is filled from 0 without gaps.
        For Each tmpVrt In methods
            If tmpVrt <> "" Then cmbLPmethod.Items.Add(tmpVrt)
        Next

        For Each tmpVrt In modTypes
            If tmpVrt <> "" Then cmbLPmod.Items.Add(tmpVrt)
        Next

        For Each tmpVrt In antTypes
            If tmpVrt <> "" Then
                cmbRAtype.Items.Add(tmpVrt)
                cmbTAtype.Items.Add(tmpVrt)
            End If
        Next

        With CISL
            cmbLPtype.SelectedIndex = .ISLtype
            cmbLPmethod.SelectedIndex = .method
            ' tmpModulationID indexes the list just built: the link's own modulation where the list
            ' holds it, else the preset value, which must fit the current type and method.
            If cmbLPmod.FindStringExact(.modulation) >= 0 Then tmpModulationID = cmbLPmod.FindStringExact(.modulation)
            cmbLPmod.SelectedIndex = tmpModulationID
            ' The modulation name is written back from the array, keeping .modulation and the
            ' selected index in step.
            .modulation = modTypes(tmpModulationID)
            ' Antenna type IDs serve as both combo index and array index, so an ID must lie inside
            ' the list for the current type.
            cmbTAtype.SelectedIndex = .transAntenna.antTypeID
            .transAntenna.antennaType = antTypes(.transAntenna.antTypeID)

            cmbRAtype.SelectedIndex = .recvAntenna.antTypeID
            .recvAntenna.antennaType = antTypes(.recvAntenna.antTypeID)

            ' calcMDSS runs before the text fields are filled, so the minimum signal strength
            ' shown matches the current settings.
            CISL.calcMDSS()

            txtLPname.Text = .name
            ' Frequency is divided and wavelength multiplied by the current dividers; for the RF
            ' preset, 2e9 / 1e9 shows as 2 GHz.
            txtLPCfreq.Text = nice(.frequency / dividerFreq, niceFreq)
            txtLPCwave.Text = nice(.wavelength * dividerWave, niceWave)
            txtLPCbw.Text = nice(.bandwidth, 0)
            txtLPCdrate.Text = nice(.dataRate, 0)
            txtLPCspec.Text = nice(.specUtil, niceSpecUtil)

            txtLPDMber.Text = nice(.bitErrorRate, niceBER)
            txtLPDMmdssr.Text = nice(.minDigSigStrength, 6)
            txtLPpolarizationLoss.Text = nice(to_dB(.polarization), nice_dB)
            txtLPradomeLoss.Text = nice(to_dB(.radome), nice_dB)
            txtLPaddLoss.Text = nice(to_dB(.addLoss), nice_dB)

            ' The previous atmospheric loss is kept in tmpDbl before ISLcalcBaseAtmoLoss
            ' recomputes it for display.
            tmpDbl = .baseAtmoLoss

            .ISLcalcBaseAtmoLoss()

            txtLPbaseAtmoLoss.Text = nice(.baseAtmoLoss, 6)
        End With
        blnFormUpdate = False
    End Sub

    ''' <summary>
    ''' Fills the attitude-method combos and the mount combos; the transmit antenna mounts on
    ''' CISL.sat and the receive antenna on CISL.Sat2.
    ''' </summary>
    Public Sub updateAttitude()
        blnFormUpdate = True
        cmbTattMethod.Items.Clear()
        cmbRattMethod.Items.Clear()
        cmbRattMount.Items.Clear()
        cmbTattMount.Items.Clear()

        cmbTattMethod.Enabled = True
        cmbRattMethod.Enabled = True
        cmbTattMount.Visible = True
        cmbRattMount.Visible = True
        cmbTcfgAnt.Visible = True
        cmbRcfgAnt.Visible = True

        cmbTattMethod.Items.Add("Fixed Relative To Satellite")
        cmbRattMethod.Items.Add("Fixed Relative To Satellite")
        ' attTMethodNames and attRMethodNames hold, by combo index, the attitude names stored on
        ' an antenna, such as FixedRelToSat at 0.
        attTMethodNames(0) = "FixedRelToSat"
        attRMethodNames(0) = "FixedRelToSat"

        cmbTattMethod.Items.Add("Rel. To Sat. (Readjusted)")
        cmbRattMethod.Items.Add("Rel. To Sat. (Readjusted)")
        attTMethodNames(1) = "ToSat_readjusted"
        attRMethodNames(1) = "ToSat_readjusted"

        ' attMethodToCBlistindex turns the stored attitude name back into the combo index.
        cmbTattMethod.SelectedIndex = attMethodToCBlistindex(CISL.transAntenna.Attitude, CISL.transAntenna.antennaType)
        cmbRattMethod.SelectedIndex = attMethodToCBlistindex(CISL.recvAntenna.Attitude, CISL.recvAntenna.antennaType)

        Dim i As Int16

        ' Each mount combo lists the named mount points of its own satellite.
        For i = 0 To CISL.sat.getModel().numMountpoints - 1
            ' mpID1 becomes the index of the mount point whose position equals the transmit
            ' antenna's exactly in X, Y and Z. With several matches the last one wins; with none,
            ' the earlier value is kept.
            With CISL.sat.getModel()(i)
                If .name <> "" Then
                    cmbTattMount.Items.Add(.name)
                End If
                If CISL.transAntenna.Pos.X = .Pos.X And CISL.transAntenna.Pos.Y = .Pos.Y And CISL.transAntenna.Pos.Z = .Pos.Z Then mpID1 = i
            End With
        Next

        For i = 0 To CISL.Sat2.getModel().numMountpoints - 1
            ' The same exact position match on Sat2 sets mpID2 for the receive antenna.
            With CISL.Sat2.getModel()(i)
                If .name <> "" Then
                    cmbRattMount.Items.Add(.name)
                End If
                If CISL.recvAntenna.Pos.X = .Pos.X And CISL.recvAntenna.Pos.Y = .Pos.Y And CISL.recvAntenna.Pos.Z = .Pos.Z Then mpID2 = i
            End With
        Next

        ' The mount point index i is used as the combo index, so the two agree only while every
        ' mount point before it has a name.
        cmbTattMount.SelectedIndex = mpID1
        cmbRattMount.SelectedIndex = mpID2
        blnFormUpdate = False
    End Sub

End Class
