' Refreshes the RF uplink form from the shared Link object and from module-level antenna values,
' and recomputes several derived link quantities along the way. Update_window runs in a fixed
' order: option states enable or show input groups, then the transmit antenna controls, beamwidth,
' gain and EIRP, then the common link parameters and attenuation, then the receive beamwidth,
' antenna noise temperature, system temperature, receive antenna controls, depointing and gain.
' Each combo box's exact text picks which quantity or unit its text box shows, and text matching
' no branch leaves that box unchanged. Because the routine both reads and writes Link, later steps
' rely on values stored by earlier ones.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Friend Class frmRFUplink
    Inherits System.Windows.Forms.Form

#Region " updatewindow"

    ''' <summary>
    ''' Rebuilds every control from current state and writes back the beamwidths, gains, EIRP,
    ''' losses and temperatures it derives. It can be called repeatedly. Control visibility is set
    ''' by a chain of separate If blocks for each antenna, so the last matching block decides the
    ''' final state.
    ''' </summary>
    Private Sub Update_window()

        ' a is the satellite radius from Sat_Radius; dblSSP_dist is the ratio 6378.137 / a; beta
        ' is the asin of that ratio in degrees. All three are used only in the automatic noise
        ' temperature branch.
        Dim a, beta, dblSSP_dist As Double

        ' The depointing controls can be edited only when the third attitude option is chosen. For
        ' a Manual transmit antenna, the combo is disabled again further down, which overrides
        ' this.
        If optStaAntAttitude_2.Checked = True Then
            cmbStaDepError.Enabled = True
            txtStaDepError.Enabled = True
            lblStaDepError_Units.Enabled = True
        Else
            cmbStaDepError.Enabled = False
            txtStaDepError.Enabled = False
            lblStaDepError_Units.Enabled = False
        End If

        ' Automatic attenuation shows the weather frame and locks the attenuation box. Manual mode
        ' hides the frame so the user types the loss directly.
        If optattenuation_0.Checked = True Then
            fraWeather.Visible = True
            txtLoss_Att.Enabled = False
        Else
            fraWeather.Visible = False
            txtLoss_Att.Enabled = True
        End If

        ' Rain rate and rain loss fields appear only when the second weather option is chosen.
        If optWeather_0.Checked Then
            lblRainRate.Visible = False
            txtR_Rain.Visible = False
            lblR_Rain_Units.Visible = False
            lblRainAttenuation.Visible = False
            lblL_Rain.Visible = False
            lblL_Rain_Units.Visible = False
        Else
            lblRainRate.Visible = True
            txtR_Rain.Visible = True
            lblR_Rain_Units.Visible = True
            lblRainAttenuation.Visible = True
            lblL_Rain.Visible = True
            lblL_Rain_Units.Visible = True
        End If

        ' Two separate checks. If neither noise option is checked, txtT_Ant keeps its previous
        ' enabled state.
        If optNoise_0.Checked = True Then
            txtT_Ant.Enabled = False
        End If
        If optNoise_1.Checked = True Then
            txtT_Ant.Enabled = True
        End If

        'Transmitter power
        With cmbTransPower
            ' The plain label shows the stored power unchanged. The dBW label passes it through
            ' to_dB. Any other combo text leaves txtP_T untouched.
            If .Text = "Transmitter Power" Then
                txtP_T.Text = VB.Format(Link.transPower, "#0.000")
            ElseIf .Text = "Transmitter Power (dBW)" Then
                txtP_T.Text = VB.Format(to_dB(Link.transPower), "0.000")
            End If
        End With


        'Line loss factor
        With cmbStaLineLossFactor
            If .Text = "Line Loss Factor" Then
                ' A loss factor is shown as a percentage, so a stored 0.8 displays as 80.00.
                txt_l_line_T.Text = VB.Format(100 * Link.transLineLoss, "#0.00")
            ElseIf .Text = "Line Loss (dB)" Then
                txt_l_line_T.Text = VB.Format(to_dB(Link.transLineLoss), "#0.00")
            End If

        End With


        'Antenna Type
        With cmbStaAnt
            ' The first block sets only labels, values and images for the three dish-like types.
            ' Visibility for them is set by the Else branch of the next block.
            If .Text = "Circular Parabolic" Then
                lblStaDia.Text = "Diameter"
                txtD_Ant_T.Text = VB.Format(D_Ant_T, "#0.000")
                lblStaAntEfficiency.Text = "Efficiency"
                txt_n_T.Text = VB.Format(100 * eta_Ant_T, "#0.00")
                lbl_n_T_Units.Text = "%"

                cmdStaAntPattern.Visible = False

                imgStaAntType.Visible = True
                ' Reading the bytes into a MemoryStream first means the Bitmap is built from
                ' memory rather than from an open file path. Each antenna type loads its own file
                ' from Data\Images under the application folder.
                imgStaAntType.Image = New Bitmap(New System.IO.MemoryStream(System.IO.File.ReadAllBytes(My.Application.Info.DirectoryPath & "\Data\Images\ant_parabolic.bmp")))

            ElseIf .Text = "Horn" Then
                lblStaDia.Text = "Diameter"
                txtD_Ant_T.Text = VB.Format(D_Ant_T, "#0.000")
                lblStaAntEfficiency.Text = "Efficiency"
                txt_n_T.Text = VB.Format(100 * eta_Ant_T, "#0.00")
                lbl_n_T_Units.Text = "%"

                cmdStaAntPattern.Visible = False

                imgStaAntType.Visible = True
                imgStaAntType.Image = New Bitmap(New System.IO.MemoryStream(System.IO.File.ReadAllBytes(My.Application.Info.DirectoryPath & "\Data\Images\ant_horn.bmp")))

            ElseIf .Text = "Helix" Then
                lblStaDia.Text = "Diameter"
                txtD_Ant_T.Text = VB.Format(D_Ant_T, "#0.000")
                lblStaAntEfficiency.Text = "Length"
                ' For a helix, the efficiency field is reused to show the helix length in metres,
                ' with the label and unit changed to match.
                txt_n_T.Text = VB.Format(L_Helix_T, "0.0000")
                lbl_n_T_Units.Text = "m"

                cmdStaAntPattern.Visible = False

                imgStaAntType.Visible = True
                imgStaAntType.Image = New Bitmap(New System.IO.MemoryStream(System.IO.File.ReadAllBytes(My.Application.Info.DirectoryPath & "\Data\Images\ant_helix.bmp")))
            End If


            '***applies to dipole & vertical whip***
            If .Text = "Dipole 1/2 Wave" Or .Text = "Vertical Whip 1/4 Wave" Then

                lblStaDia.Visible = False
                txtD_Ant_T.Visible = False
                txtD_Ant_T.Text = "0"
                lblD_T_Units.Visible = False
                lblStaAntEfficiency.Visible = False
                txt_n_T.Visible = False
                lbl_n_T_Units.Visible = False
                txtPhi_3dB_T.Enabled = True
                lblStaAngBeamwidth.Visible = True
                txtPhi_3dB_T.Visible = True
                lblPhi_3dB_T_Units.Visible = True
                txtG_T.Enabled = True

                cmdStaAntPattern.Visible = False

                imgStaAntType.Visible = True
                imgStaAntType.SizeMode = PictureBoxSizeMode.Normal 'shows original image size     (default)
                If .Text = "Dipole 1/2 Wave" Then
                    imgStaAntType.Image = New Bitmap(New System.IO.MemoryStream(System.IO.File.ReadAllBytes(My.Application.Info.DirectoryPath & "\Data\Images\ant_dipole.bmp")))
                End If
                If .Text = "Vertical Whip 1/4 Wave" Then
                    imgStaAntType.Image = New Bitmap(New System.IO.MemoryStream(System.IO.File.ReadAllBytes(My.Application.Info.DirectoryPath & "\Data\Images\ant_whip.bmp")))
                End If

                ' Attitude options are relabelled per antenna family. Wire antennas offer the two
                ' axis orientations, and the third option is hidden.
                optStaAntAttitude_0.Text = "y-Axis orthogonal Equator Plane"
                optStaAntAttitude_1.Text = "z-Axis orthogonal Equator Plane"
                optStaAntAttitude_1.Visible = True
                optStaAntAttitude_2.Visible = False

                cmbStaDepError.Visible = False
                txtStaDepError.Visible = False
                lblStaDepError_Units.Visible = False

            Else
                ' The Else covers every non-wire type, Patch, Yagi and Manual included. Those
                ' three are re-hidden by the blocks below, so those blocks must stay after this
                ' one.
                lblStaDia.Visible = True
                txtD_Ant_T.Visible = True
                lblD_T_Units.Visible = True
                lblStaAntEfficiency.Visible = True
                txt_n_T.Visible = True
                lbl_n_T_Units.Visible = True
                txtPhi_3dB_T.Enabled = False
                lblStaAngBeamwidth.Visible = True
                txtPhi_3dB_T.Visible = True
                lblPhi_3dB_T_Units.Visible = True
                txtG_T.Enabled = False

                cmdStaAntPattern.Visible = False

                imgStaAntType.Visible = True
                imgStaAntType.SizeMode = PictureBoxSizeMode.Normal  'shows original image size     (default)

                lblPhi_3dB_T_Units.Visible = True
                optStaAntAttitude_0.Text = "Towards Zenith"
                optStaAntAttitude_1.Text = "Fixed relative to Earth"
                optStaAntAttitude_1.Visible = False
                optStaAntAttitude_2.Visible = True

                cmbStaDepError.Visible = True
                txtStaDepError.Visible = True
                lblStaDepError_Units.Visible = True

            End If


            ' Patch mirrors the wire-antenna layout except for the attitude options, which keep
            ' the settings from the Else branch above.
            If .Text = "Patch" Then
                lblStaDia.Visible = False
                txtD_Ant_T.Visible = False
                txtD_Ant_T.Text = "0"
                lblD_T_Units.Visible = False
                lblStaAntEfficiency.Visible = False
                txt_n_T.Visible = False
                lbl_n_T_Units.Visible = False
                txtPhi_3dB_T.Enabled = True
                txtG_T.Enabled = True

                cmdStaAntPattern.Visible = False

                imgStaAntType.Visible = True
                imgStaAntType.SizeMode = PictureBoxSizeMode.Normal 'shows original image size     (default)

                imgStaAntType.Image = New Bitmap(New System.IO.MemoryStream(System.IO.File.ReadAllBytes(My.Application.Info.DirectoryPath & "\Data\Images\ant_patch.bmp")))
            End If


            If .Text = "Yagi" Then
                lblStaDia.Visible = False
                txtD_Ant_T.Visible = False
                txtD_Ant_T.Text = "0"
                lblD_T_Units.Visible = False
                lblStaAntEfficiency.Visible = False
                txt_n_T.Visible = False
                lbl_n_T_Units.Visible = False
                txtPhi_3dB_T.Enabled = True
                txtG_T.Enabled = True

                cmdStaAntPattern.Visible = False

                imgStaAntType.Visible = True
                imgStaAntType.SizeMode = PictureBoxSizeMode.Normal 'shows original image size     (default)

                imgStaAntType.Image = New Bitmap(New System.IO.MemoryStream(System.IO.File.ReadAllBytes(My.Application.Info.DirectoryPath & "\Data\Images\ant_yagi.bmp")))
            End If


            ' Manual hides beamwidth as well and shows the pattern button instead of an image. It
            ' also forces the depointing combo to "Depointing Error" and disables it.
            If .Text = "Manual" Then
                lblStaDia.Visible = False
                txtD_Ant_T.Visible = False
                txtD_Ant_T.Text = "0"
                lblD_T_Units.Visible = False
                lblStaAntEfficiency.Visible = False
                txt_n_T.Visible = False
                lbl_n_T_Units.Visible = False

                lblStaAngBeamwidth.Visible = False
                txtPhi_3dB_T.Visible = False
                lblPhi_3dB_T_Units.Visible = False

                'no depointing error in case of manual
                cmbStaDepError.Text = "Depointing Error"
                cmbStaDepError.Enabled = False

                cmdStaAntPattern.Visible = True
                imgStaAntType.Visible = False

            End If

        End With

        ' The type is stored before the depointing-loss step, which branches on
        ' Link.transAntenna.antennaType.
        Link.transAntenna.antennaType = cmbStaAnt.Text

        With cmbStaAnt
            ' Wire, Patch, Yagi and Manual types show the stored beamwidth as is. Only the
            ' remaining types recompute it from kappa_Ant_T, frequency, diameter and helix length.
            If .Text = "Dipole 1/2 Wave" Or .Text = "Vertical Whip 1/4 Wave" Then

                ' The wire-antenna beamwidth is labelled as a degree value by 360°.
                lblPhi_3dB_T_Units.Text = "° x 360°"
                '---eqn 12-20, Spreng---
                txtPhi_3dB_T.Text = VB.Format(Link.transAntenna.ang3dB, "0.00")
            ElseIf .Text = "Patch" Then

                lblPhi_3dB_T_Units.Text = "deg"
                txtPhi_3dB_T.Text = VB.Format(Link.transAntenna.ang3dB, "0.00")

            ElseIf .Text = "Yagi" Then

                lblPhi_3dB_T_Units.Text = "deg"
                txtPhi_3dB_T.Text = VB.Format(Link.transAntenna.ang3dB, "0.00")

            ElseIf .Text = "Manual" Then

                lblPhi_3dB_T_Units.Text = "deg"
                txtPhi_3dB_T.Text = VB.Format(Link.transAntenna.ang3dB, "0.00")
            Else

                lblPhi_3dB_T_Units.Text = "deg"

                ' The beamwidth is written back to Link here, before the depointing-loss formula
                ' below divides by it.
                Link.transAntenna.ang3dB = get_Ang3dB(kappa_Ant_T, Link.frequency, D_Ant_T, L_Helix_T, cmbStaAnt.Text)
                txtPhi_3dB_T.Text = VB.Format(Link.transAntenna.ang3dB, "0.00")
            End If

        End With


        ' Gain is computed only for parabolic, horn and helix. Other types display the stored
        ' gain, which the user can edit because txtG_T is enabled for them.
        If cmbStaAnt.Text = "Circular Parabolic" Or cmbStaAnt.Text = "Horn" Or cmbStaAnt.Text = "Helix" Then

            Link.transAntenna.gain = get_Gain(eta_Ant_T, D_Ant_T, Link.frequency, L_Helix_T, cmbStaAnt.Text)
            txtG_T.Text = VB.Format(to_dB(Link.transAntenna.gain), "#0.000")
        ElseIf cmbStaAnt.Text = "Manual" Then
            'use Gain_antman_eta instead - use default depointing error of 0.0 deg.
            Link.transAntenna.gain = get_Gain_antman_eta(0.0, "T")
            ' Manual gain is taken at zero depointing, so the displayed gain excludes any pointing
            ' loss.
            txtG_T.Text = VB.Format(to_dB(Link.transAntenna.gain), "#0.000")
        Else
            txtG_T.Text = VB.Format(to_dB(Link.transAntenna.gain), "#0.000")
        End If

        ' EIRP is a plain product of the three stored factors. For example, power 10, line loss
        ' factor 0.8 and gain 100 give 800, which is then shown through to_dB.
        EIRP = Link.transLineLoss * Link.transPower * Link.transAntenna.gain

        lblEIRP.Text = VB.Format(to_dB(EIRP), "#0.000")


        'antenna Attitude
        If cmbStaAnt.Text = "Dipole 1/2 Wave" Or cmbStaAnt.Text = "Vertical Whip 1/4 Wave" Then
            ' Only the strings "yortho" and "zortho" select an option for wire antennas. Any other
            ' stored attitude leaves the radio buttons as they were.
            If Link.transAntenna.Attitude = "yortho" Then optStaAntAttitude_0.Checked = True
            If Link.transAntenna.Attitude = "zortho" Then optStaAntAttitude_1.Checked = True

        Else
            ' For other types, "ToZenith" maps to the first option and "ToSat" to the third. Other
            ' strings select nothing.
            If Link.transAntenna.Attitude = "ToZenith" Then optStaAntAttitude_0.Checked = True
            If Link.transAntenna.Attitude = "ToSat" Then optStaAntAttitude_2.Checked = True
        End If


        'Depointing error
        With cmbStaDepError

            ' The same stored depError is shown either as an angle in degrees or as a loss,
            ' depending on the combo text.
            If .Text = "Depointing Error" Then
                txtStaDepError.Text = VB.Format(Link.transAntenna.depError, "#0.00")
                lblStaDepError_Units.Text = "deg"
            ElseIf .Text = "Depointing Loss" Then
                If Link.transAntenna.antennaType = "Manual" Then
                    ' For a Manual antenna, the loss is the difference between get_Gain_antman_eta
                    ' at the set error and at zero error.
                    txtStaDepError.Text = VB.Format(get_Gain_antman_eta(Link.transAntenna.depError, "T") - get_Gain_antman_eta(0, "T"), "#0.00")
                    lblStaDepError_Units.Text = "dB"
                Else
                    ' Otherwise a quadratic rule is applied. For example, an error of 1° with a
                    ' 10° beamwidth gives -12 × (0.1)^2 = -0.12. This depends on ang3dB already
                    ' having been set for the current antenna.
                    txtStaDepError.Text = VB.Format(-12 * (Link.transAntenna.depError / Link.transAntenna.ang3dB) ^ 2, "#0.000000")
                End If
                ' The unit is set to dB after the inner If, so both loss branches end with a dB
                ' label.
                lblStaDepError_Units.Text = "dB"
            End If
        End With

        With cmbFrequency

            ' The frequency is shown either in GHz via Hzto_GHz or as a wavelength via
            ' to_Wavelength. Link.frequency itself is not changed.
            If .Text = "Frequency" Then
                txt_f.Text = VB.Format(Hzto_GHz(Link.frequency), "0.0000")
            ElseIf .Text = "Wavelength" Then
                txt_f.Text = VB.Format(to_Wavelength(Link.frequency), "0.00000")
            End If

        End With

        txtB_T.Text = VB.Format(Hzto_MHz(Link.bandwidth), "0.000")

        ' The data rate is divided by 1000 before display, so a stored 9600 shows as 9.60.
        txtR_Data.Text = VB.Format(Link.dataRate / 1000, "0.00")

        txtSpecUtil.Text = VB.Format(Link.specUtil, "0.00")

        txtPolarizationLoss.Text = VB.Format(to_dB(Link.polarization), "0.0000")


        With cmbBER
            ' The two choices swap places: the text box shows the chosen quantity, and lblLE_req
            ' shows the other one.
            If .Text = "Bit Error Rate" Then

                txtBER.Text = VB.Format(Link.bitErrorRate, "Scientific")

                lblLE_req.Text = VB.Format(Link.minDigSigStrength, "0.000")

            ElseIf .Text = "Min. E_bit To N_0" Then

                txtBER.Text = VB.Format(Link.minDigSigStrength, "0.000")

                lblLE_req.Text = VB.Format(Link.bitErrorRate, "Scientific")
            End If

        End With

        txtRadomeLoss.Text = VB.Format(to_dB(Link.radome), "0.0000")

        txtAddLoss.Text = VB.Format(to_dB(Link.addLoss), "0.0000")

        'Adverse weather & atmospheric loss
        If optatten = "auto" Then
            optattenuation_0.Checked = True

            Sat_Orbit = Last_Orbit(Link.IDSat, dblSimulationTime)
            'Atmospheric losses at specific frequency
            'due to the gases in the troposphere (O_2, H_2, O_3)
            Link.atmoLoss = get_l_Atmo(Link.frequency, Sat_Orbit)
            lblL_Atmo.Text = VB.Format(to_dB(Link.atmoLoss), "0.000")

            ' In clear sky, both the module-level rainRate and Link.rainRate become 1. Since the
            ' total loss below is a product, a factor of 1 adds no rain contribution.
            If weather = "Clear Sky" Then
                optWeather_0.Checked = True

                rainRate = 1

                'Attenuation due to adverse weather (rain)
                Link.rainRate = 1.0        '1 mm/h
            End If

            ' In rain mode, the module-level rainRate keeps the entered intensity. Link.rainRate
            ' is then overwritten with the loss value returned by get_l_Rain.
            If weather = "Rain" Then
                optWeather_1.Checked = True

                'The rain attenuation values do not include gaseous
                'atmospheric attenuation, which must be added separately
                txtR_Rain.Text = VB.Format(rainRate, "0.00")

                'frequency input parameter in Hz, rain intensity
                'parameter in mm/h
                Link.rainGamma = get_specAtt(Link.frequency, rainRate)

                Link.rainRate = get_l_Rain(Link, 90)
                lblL_Rain.Text = VB.Format(to_dB(Link.rainRate), "0.000")

            End If

            ' The total loss is the product of the atmospheric and rain factors. If weather is
            ' neither "Clear Sky" nor "Rain", Link.rainRate keeps its earlier value. In manual
            ' mode this total is not recomputed, so the stored value is displayed.
            Link.attLossTotal = Link.atmoLoss * Link.rainRate
        End If

        If optatten = "manual" Then
            optattenuation_1.Checked = True
        End If

        With cmbAttLoss

            ' The same attLossTotal is shown either through to_dB or as a raw factor in scientific
            ' format.
            If .Text = "Attenuation Loss (dB)" Then
                txtLoss_Att.Text = VB.Format(to_dB(Link.attLossTotal), "0.000")

            ElseIf .Text = "Attenuation Loss Factor" Then
                txtLoss_Att.Text = VB.Format(Link.attLossTotal, "Scientific")

            End If

        End With

        With cmbSatLineLossFactor
            If .Text = "Line Loss Factor" Then
                ' Receive line loss uses the same percentage-or-dB display rule as the transmit
                ' side.
                txt_l_Line_R.Text = VB.Format(100 * Link.recvLineLoss, "#0.00")
            ElseIf .Text = "Line Loss (dB)" Then
                txt_l_Line_R.Text = VB.Format(to_dB(Link.recvLineLoss), "#0.00")
            End If
        End With


        ' The beamwidth is set before the noise temperature and the depointing loss, which read it.
        If cmbSatAnt.Text = "Dipole 1/2 Wave" Or cmbSatAnt.Text = "Vertical Whip 1/4 Wave" Then

            lblPhi_3dB_R_Units.Text = "° x 360°"
            '---eqn 12-20, Spreng---
            txtPhi_3dB_R.Text = VB.Format(Link.recvAntenna.ang3dB, "0.00")
        ElseIf cmbSatAnt.Text = "Patch" Then

            lblPhi_3dB_R_Units.Text = "deg"
            txtPhi_3dB_R.Text = VB.Format(Link.recvAntenna.ang3dB, "0.00")

        ElseIf cmbSatAnt.Text = "Yagi" Then

            lblPhi_3dB_R_Units.Text = "deg"
            txtPhi_3dB_R.Text = VB.Format(Link.recvAntenna.ang3dB, "0.00")

        ElseIf cmbSatAnt.Text = "Manual" Then

            lblPhi_3dB_R_Units.Text = "deg"
            txtPhi_3dB_R.Text = VB.Format(Link.recvAntenna.ang3dB, "0.00")
        Else

            lblPhi_3dB_R_Units.Text = "deg"

            ' Only the dish-like receive types recompute the beamwidth. Other types keep the
            ' stored Link.recvAntenna.ang3dB.
            Link.recvAntenna.ang3dB = get_Ang3dB(kappa_Ant_R, Link.frequency, D_Ant_R, L_Helix_R, cmbSatAnt.Text)

            txtPhi_3dB_R.Text = VB.Format(Link.recvAntenna.ang3dB, "0.00")
        End If


        'Receive antenna noise temperature
        If optNTemp = "auto" Then
            optNoise_0.Checked = True

            'Estimation of Antenna Noise Temperature in Satellite Systems
            a = Sat_Radius(Sat_Orbit)

            dblSSP_dist = 6378.137 / a  'equatorial radius in km

            ' beta is the angular radius of the Earth seen from the satellite. For example, a =
            ' 7000 gives a ratio of about 0.911 and a beta of about 65.7°.
            beta = Math.Asin(dblSSP_dist) * 57.29577951308238     '180/PI

            ' A beamwidth within the Earth's full angle of 2·beta sees only Earth, so it gets 290
            ' K. A wider beam is scaled down by the Earth's share: 131.4 / 180 × 290 ≈ 211.7 K for
            ' a 180° beam in the example above. If a is below 6378.137, Asin returns NaN, both
            ' comparisons fail, and recvAntTemp is left unchanged.
            If Link.recvAntenna.ang3dB <= 2 * beta Then
                Link.recvAntTemp = 290.0
            ElseIf Link.recvAntenna.ang3dB > 2 * beta Then
                Link.recvAntTemp = 2 * beta / Link.recvAntenna.ang3dB * 290.0
            End If
        End If


        If optNTemp = "manual" Then
            optNoise_1.Checked = True
        End If


        ' In either mode, the current recvAntTemp is displayed and copied into the antenna before
        ' the system temperature is recalculated.
        txtT_Ant.Text = VB.Format(Link.recvAntTemp, "0.00")

        Link.recvAntenna.temperature = Link.recvAntTemp

        ' Receiver temperature
        'eqn. 5-23/ p.163, Spreng
        With cmbRecTemp

            If .Text = "Receiver Temperature" Then
                txtT_R.Text = VB.Format(Link.recvTemp, "0.00")
            ElseIf .Text = "Noise Figure (dB)" Then
                ' The noise figure display converts the temperature to 1 + T/290 first. For
                ' example, 290 K gives a factor of 2, which is then passed to to_dB.
                txtT_R.Text = VB.Format(to_dB(1 + Link.recvTemp / 290), "0.00")

            End If
        End With

        'Receiver-System temperature
        With Link

            ' The system temperature is recalculated from Link's current fields and then
            ' displayed. Nothing later in this routine changes the temperatures.
            .calcRecvSysTemp()
            lblT_Sys_R.Text = VB.Format(.recvSysTemp, "0.00")

        End With

        'Receive antenna
        With cmbSatAnt
            If .Text = "Circular Parabolic" Then
                lblSatDia.Text = "Diameter"
                txtD_Ant_R.Text = VB.Format(D_Ant_R, "#0.000")
                lblSatAntEfficiency.Text = "Efficiency"
                txt_n_R.Text = VB.Format(100 * eta_Ant_R, "#0.00")
                lbl_n_R_Units.Text = "%"

                cmdSatAntPattern.Visible = False

                imgSatAntType.Visible = True
                ' Receive images use StretchImage, while transmit images use Normal size. The
                ' helix branch does not set SizeMode, so it keeps the previous mode.
                imgSatAntType.SizeMode = PictureBoxSizeMode.StretchImage
                imgSatAntType.Image = New Bitmap(New System.IO.MemoryStream(System.IO.File.ReadAllBytes(My.Application.Info.DirectoryPath & "\Data\Images\ant_parabolic.bmp")))
            ElseIf .Text = "Horn" Then
                lblSatDia.Text = "Diameter"
                txtD_Ant_R.Text = VB.Format(D_Ant_R, "#0.000")
                lblSatAntEfficiency.Text = "Efficiency"
                txt_n_R.Text = VB.Format(100 * eta_Ant_R, "#0.00")
                lbl_n_R_Units.Text = "%"

                cmdSatAntPattern.Visible = False

                imgSatAntType.Visible = True
                imgSatAntType.SizeMode = PictureBoxSizeMode.StretchImage
                imgSatAntType.Image = New Bitmap(New System.IO.MemoryStream(System.IO.File.ReadAllBytes(My.Application.Info.DirectoryPath & "\Data\Images\ant_horn.bmp")))
            ElseIf .Text = "Helix" Then
                lblSatDia.Text = "Diameter"
                txtD_Ant_R.Text = VB.Format(D_Ant_R, "#0.000")
                lblSatAntEfficiency.Text = "Length"
                txt_n_R.Text = VB.Format(L_Helix_R, "0.0000")
                lbl_n_R_Units.Text = "m"

                cmdSatAntPattern.Visible = False

                imgSatAntType.Visible = True
                imgSatAntType.Image = New Bitmap(New System.IO.MemoryStream(System.IO.File.ReadAllBytes(My.Application.Info.DirectoryPath & "\Data\Images\ant_helix.bmp")))
            End If

            ' The wire-antenna receive layout matches the transmit one. It offers only the
            ' fixed-relative-to-satellite attitude and hides the depointing controls.
            If .Text = "Dipole 1/2 Wave" Or .Text = "Vertical Whip 1/4 Wave" Then

                lblSatDia.Visible = False
                txtD_Ant_R.Visible = False
                txtD_Ant_R.Text = "0"
                lblD_Ant_R_Units.Visible = False
                lblSatAntEfficiency.Visible = False
                txt_n_R.Visible = False
                lbl_n_R_Units.Visible = False
                txtPhi_3dB_R.Enabled = True
                lblSatAngBeamwidth.Visible = True
                txtPhi_3dB_R.Visible = True
                lblPhi_3dB_R_Units.Visible = True
                txtG_R.Enabled = True


                cmdSatAntPattern.Visible = False

                imgSatAntType.Visible = True
                imgSatAntType.SizeMode = PictureBoxSizeMode.StretchImage

                If .Text = "Dipole 1/2 Wave" Then
                    imgSatAntType.Image = New Bitmap(New System.IO.MemoryStream(System.IO.File.ReadAllBytes(My.Application.Info.DirectoryPath & "\Data\Images\ant_dipole.bmp")))
                End If
                If .Text = "Vertical Whip 1/4 Wave" Then
                    imgSatAntType.Image = New Bitmap(New System.IO.MemoryStream(System.IO.File.ReadAllBytes(My.Application.Info.DirectoryPath & "\Data\Images\ant_whip.bmp")))
                End If

                cmdMount.Visible = True

                optSatAntAttitude_0.Text = "Fixed relative to Satellite"
                optSatAntAttitude_1.Visible = False
                optSatAntAttitude_2.Visible = False

                cmbSatDepError.Visible = False
                txtSatDepError.Visible = False
                lblSatDepError_Units.Visible = False
            Else
                lblSatDia.Visible = True
                txtD_Ant_R.Visible = True
                lblD_Ant_R_Units.Visible = True
                lblSatAntEfficiency.Visible = True
                txt_n_R.Visible = True
                lbl_n_R_Units.Visible = True
                txtPhi_3dB_R.Enabled = False
                txtG_R.Enabled = False

                cmdSatAntPattern.Visible = False


                imgSatAntType.Visible = True
                lblSatAngBeamwidth.Visible = True
                txtPhi_3dB_R.Visible = True
                lblPhi_3dB_R_Units.Visible = True

                cmdMount.Visible = True

                ' For non-wire receive types, the second option is relabelled but kept hidden, and
                ' the third is shown. The depointing controls stay hidden here too.
                optSatAntAttitude_0.Text = "Fixed relative to Satellite"
                optSatAntAttitude_1.Visible = False
                optSatAntAttitude_1.Text = "Towards Earth Center, readjusted"
                optSatAntAttitude_2.Visible = True

                cmbSatDepError.Visible = False
                txtSatDepError.Visible = False
                lblSatDepError_Units.Visible = False
            End If


            If .Text = "Patch" Then
                lblSatDia.Visible = False
                txtD_Ant_R.Visible = False
                txtD_Ant_R.Text = "0"
                lblD_Ant_R_Units.Visible = False
                lblSatAntEfficiency.Visible = False
                txt_n_R.Visible = False
                lbl_n_R_Units.Visible = False
                txtPhi_3dB_R.Enabled = True
                txtG_R.Enabled = True


                cmdSatAntPattern.Visible = False

                imgSatAntType.Visible = True

                imgSatAntType.SizeMode = PictureBoxSizeMode.StretchImage

                imgSatAntType.Image = New Bitmap(New System.IO.MemoryStream(System.IO.File.ReadAllBytes(My.Application.Info.DirectoryPath & "\Data\Images\ant_patch.bmp")))
            End If


            If .Text = "Yagi" Then
                lblSatDia.Visible = False
                txtD_Ant_R.Visible = False
                txtD_Ant_R.Text = "0"
                lblD_Ant_R_Units.Visible = False
                lblSatAntEfficiency.Visible = False
                txt_n_R.Visible = False
                lbl_n_R_Units.Visible = False
                txtPhi_3dB_R.Enabled = True
                txtG_R.Enabled = True

                cmdSatAntPattern.Visible = False

                imgSatAntType.Visible = True
                imgSatAntType.SizeMode = PictureBoxSizeMode.StretchImage
                imgSatAntType.Image = New Bitmap(New System.IO.MemoryStream(System.IO.File.ReadAllBytes(My.Application.Info.DirectoryPath & "\Data\Images\ant_yagi.bmp")))
            End If


            ' A Manual receive antenna resets the depointing combo text but, unlike the transmit
            ' side, does not disable it.
            If .Text = "Manual" Then
                lblSatDia.Visible = False
                txtD_Ant_R.Visible = False
                txtD_Ant_R.Text = "0"
                lblD_Ant_R_Units.Visible = False
                lblSatAntEfficiency.Visible = False
                txt_n_R.Visible = False
                lbl_n_R_Units.Visible = False

                lblSatAngBeamwidth.Visible = False
                txtPhi_3dB_R.Visible = False
                lblPhi_3dB_R_Units.Visible = False

                cmbSatDepError.Text = "Depointing Error"

                cmdSatAntPattern.Visible = True
                imgSatAntType.Visible = False

            End If
        End With

        ' The receive type is stored before the depointing step below, which checks it for
        ' "Manual".
        Link.recvAntenna.antennaType = cmbSatAnt.Text

        With cmbSatAnt
            If .Text = "Dipole 1/2 Wave" Or .Text = "Vertical Whip 1/4 Wave" Then

                ' Wire antennas map only "FixedRelToSat". Other types also map the two readjusted
                ' attitudes to the second and third options.
                If Link.recvAntenna.Attitude = "FixedRelToSat" Then optSatAntAttitude_0.Checked = True

            Else
                If Link.recvAntenna.Attitude = "FixedRelToSat" Then optSatAntAttitude_0.Checked = True
                If Link.recvAntenna.Attitude = "ToSSP_readjusted" Then optSatAntAttitude_1.Checked = True
                If Link.recvAntenna.Attitude = "ToSta_readjusted" Then optSatAntAttitude_2.Checked = True

            End If

        End With

        With cmbSatDepError
            If .Text = "Depointing Error" Then
                txtSatDepError.Text = VB.Format(Link.recvAntenna.depError, "#0.00")
                lblSatDepError_Units.Text = "deg"
            ElseIf .Text = "Depointing Loss" Then
                If Link.recvAntenna.antennaType = "Manual" Then
                    ' The Manual receive depointing loss uses the same difference of
                    ' get_Gain_antman_eta values as the transmit side, with "R" selecting the
                    ' receive antenna.
                    txtSatDepError.Text = VB.Format(get_Gain_antman_eta(Link.recvAntenna.depError, "R") - get_Gain_antman_eta(0, "R"), "#0.000000")
                    lblSatDepError_Units.Text = "dB"
                Else
                    ' This formula uses the receive beamwidth, which was set before the noise
                    ' temperature step.
                    txtSatDepError.Text = VB.Format(-12 * (Link.recvAntenna.depError / Link.recvAntenna.ang3dB) ^ 2, "#0.000000")
                    lblSatDepError_Units.Text = "dB"
                End If
            End If

        End With


        ' Receive gain is computed last, with the same rules as transmit: computed for dish-like
        ' types, taken at zero depointing for Manual, and otherwise displayed from the stored
        ' value.
        If cmbSatAnt.Text = "Circular Parabolic" Or cmbSatAnt.Text = "Horn" Or cmbSatAnt.Text = "Helix" Then

            Link.recvAntenna.gain = get_Gain(eta_Ant_R, D_Ant_R, Link.frequency, L_Helix_R, cmbSatAnt.Text)
            '---eqn 12-15, Spreng---
            txtG_R.Text = VB.Format(to_dB(Link.recvAntenna.gain), "#0.000")

        ElseIf cmbSatAnt.Text = "Manual" Then
            'use Gain_antman_eta instead - use default depointing error of 0.0 deg.
            Link.recvAntenna.gain = get_Gain_antman_eta(0.0, "R")
            txtG_R.Text = VB.Format(to_dB(Link.recvAntenna.gain), "#0.000")

        Else

            txtG_R.Text = VB.Format(to_dB(Link.recvAntenna.gain), "#0.000")
        End If

    End Sub

#End Region
End Class
