' Models one communication link, either between a satellite and a ground station or, for linkType
' "ISL", between two satellites, and computes its link budget. calcBudget multiplies transmit
' power, antenna gains after depointing, free-space loss and linear loss factors, then divides by
' Boltzmann's constant, noise temperature and data rate to fill budget_dB, margin_dB and SNR. For
' ISLs, ISLvisLossCombo first checks line of sight past the Earth and finds how much of the
' receive beam falls on the Earth, which heats recvAntenna and so recvSysTemp. It also sets
' atmoLoss from an altitude pattern built from a frequency table read from a text file, and
' calcBudget then reads these results. calcBER and calcMDSS convert between bit error rate and
' minDigSigStrength, and antennas are registered on the satellites under keys built from id.
Option Strict On
Option Explicit On

''' <summary>
''' Holds the link's configuration as public fields together with the results that the calculation
''' methods write back, so most calculations communicate through fields rather than return values
''' and the order of calls decides which values are current.
''' </summary>
Class CLink
       '
       Public id          As Short
       ''' <summary>
       ''' id builds the antenna keys on the satellites (CStr(id), with "t" and "r" suffixes for
       ''' ISLs) and is compared by ISLcalcAtmoPattern to decide which links lose their pattern;
       ''' linkType is compared with "ISL" and "Downlink", and any other value takes the ground path
       ''' with the antennas' roles swapped in calcBudget.
       ''' </summary>
       Public linkType    As String
       Public name        As String
       ''' <summary>
       ''' Selects a formula variant: 0 gives exact beam/Earth overlap areas and the exponential
       ''' optical BER model, 1 a linear overlap estimate; other values leave recvLobeCoverage
       ''' unchanged.
       ''' </summary>
       Public method      As Short
       '
       Public IDSat     As Short
       ''' <summary>
       ''' sat is the sending satellite of an ISL and the satellite end of a ground link; its
       ''' position length is compared with 6378.137 in ISLvisLossCombo, so positions are in km.
       ''' </summary>
       Public sat       As CSatellite
       '
       Public IDsta     As Short
       Public Sta       As CGroundstation
       '
       Public IDSat2    As Short
       ''' <summary>
       ''' Receiving satellite of an ISL; ISLrelVel and ISLdopplerShift look it up again through
       ''' getsat(IDSat2), so IDSat2 and Sat2 must name the same satellite.
       ''' </summary>
       Public Sat2      As Csatellite 'nur bei ISL
       Public ISLpreset As Short
       ''' <summary>
       ''' ISLtype 0 makes an ISL use the radio BER polynomials in calcBER and calcMDSS; any other
       ''' value selects the optical formulas there.
       ''' </summary>
       Public ISLtype   As Short
       '
       Public frequency    As Double
       Public bandwidth    As Double
       ''' <summary>
       ''' Bit rate that divides the received power over the noise power in calcBudget.
       ''' </summary>
       Public dataRate     As Double
       Public specUtil     As Double
       '
       Public modulation          As String
       ''' <summary>
       ''' Required signal level in dB that margin_dB is measured against; calcBER reads it as
       ''' input, while calcMDSS overwrites it from bitErrorRate.
       ''' </summary>
       Public minDigSigStrength   As Double
       Public bitErrorRate        As Double
       '
       Public polarization        As Double
       '
       ' optical losses
       Public radome              As Double
       ''' <summary>
       ''' radome, polarization and addLoss are linear factors multiplied straight into the received
       ''' power, so 1 means no loss and values below 1 reduce it.
       ''' </summary>
       Public addLoss             As Double
       '
       ' atmospheric attenuation
       Public optattenuation    As String         'auto/manual
       ''' <summary>
       ''' Written by ISLvisLossCombo as a sum of atmoPattern values and turned linear with from_dB
       ''' inside the ISL budget.
       ''' </summary>
       Public atmoLoss          As Double       'in dB, calculated while budget calculation
       ''' <summary>
       ''' Multiplied directly into the ground budget when optattenuation is "manual".
       ''' </summary>
       Public attLossTotal      As Double      'atmospheric attenuation [dB]
       Public weather           As String        'good/average/bad
       'rain attenuation only important above 10GHz
       Public rainAttenuation   As Double
       Public rainRate          As Double       'in [mm/h]
       Public rainGamma         As Double      'in [dB/km]
       '
       Public recvLobeCoverage    As Double
       ''' <summary>
       ''' recvLobeCoverage, set in ISLvisLossCombo, is the share of the ISL receive beam that falls
       ''' on the Earth, and each unit of it adds 290 K to recvAntenna.temperature; recvLatmo is the
       ''' length in km of the ISL line inside the sphere of radius 6378.137 + 1280 km.
       ''' </summary>
       Public recvLatmo           As Double
       ''' <summary>
       ''' Names the crossing case: "inner", "outSameSide", "outOtherSide", "inSameSide",
       ''' "inOtherSide", "through" or "NONE"; it chooses which integration loop runs.
       ''' </summary>
       Public recvAtmoPierce      As String
       '
       'send antenna
       Public transAntenna  As CAntenna
       ''' <summary>
       ''' transPower and transLineLoss enter calcBudget as plain factors of the product that gives
       ''' received power.
       ''' </summary>
       Public transPower    As Double
       Public transLineLoss As Double
       Public tOpticNiaConst As Double  '# Noise equivalent irradiance as constant  [511e-20 lumen /m²]
       '
       'recv Antenna
       Public recvAntenna   As CAntenna
       ''' <summary>
       ''' "auto" takes the ground system temperature from update_T_Sys_R, "manual" from
       ''' recvSysTemp.
       ''' </summary>
       Public optNoise As String
       Public recvAntTemp   As Double
       ''' <summary>
       ''' recvTemp and recvLineLoss feed calcRecvSysTemp, which writes recvSysTemp.
       ''' </summary>
       Public recvTemp      As Double
       Public recvLineLoss  As Double
       Public recvSysTemp   As Double
       Public rOpticQeff     As Double '# effective area of optical reciever in square meters
       Public rOpticDetType   As Short
       Public rOpticDetRes    As Double
       '
       Public budget_dB  As Double
       ''' <summary>
       ''' Results of calcBudget; Copy does not carry them over.
       ''' </summary>
       Public margin_dB  As Double
       Public SNR        As Double
       '
       Public cacheVisibility As Boolean
       ''' <summary>
       ''' cacheVisibility holds the latest ISLvisLossCombo verdict, baseAtmoLoss the table loss at
       ''' this frequency that scales atmoPattern, and satsSharePosition is written by
       ''' ISLcalcSatsSharePosition.
       ''' </summary>
       Public baseAtmoLoss     As Double
       ''' <summary>
       ''' Guards atmoPattern: it is set after this link builds its pattern and is cleared for the
       ''' other links in LINKS whenever any one link builds its own.
       ''' </summary>
       Public isAtmoPatternAvailable As Boolean
       Public satsSharePosition As Boolean
       '
       ' atmoPattern is an array that contains calculated atmoattenuation in dB for certain altitudes
       Public Const noAtmoPattern As Short = 256
       ''' <summary>
       ''' The pattern spans noAtmoPattern × atmoPatternStepSize = 256 × 5 = 1280 km of altitude,
       ''' which is where 1280 and 7658.137 (6378.137 + 1280) in the ISL code come from.
       ''' </summary>
       Public Const atmoPatternStepSize As Short = 5
       ''' <summary>
       ''' Upper bound 256 gives 257 entries: ISLcalcAtmoPattern fills 0 to 256 and
       ''' ISLgetNearestAtmoPattern reads 0 to 255, where index i is the depth below 1280 km in 5 km
       ''' bins.
       ''' </summary>
       Public atmoPattern(noAtmoPattern) As Double
       '..................................................................................................................
       Public Sub Class_Initialize_Renamed()
              ' Creates the two antennas this link owns before anything else, because Copy writes
              ' into them through CAntenna.Copy; then marks IDSat2 and IDsta as -1 (none assigned)
              ' and clears isAtmoPatternAvailable so the first full ISLvisLossCombo builds
              ' atmoPattern.
              transAntenna = New CAntenna
              recvAntenna = New CAntenna
              '
              'ICH SETZE DIE ID ERST AUF -1
              'ISLlink
              'link may be unmounted
              IDSat2 = -1
              '
              'GroundLink
              IDsta = -1
              '
              'other data
              isAtmoPatternAvailable = False
              '
       End Sub
       '
       '
       Public Sub New()
              Class_Initialize_Renamed()
       End Sub
       '
       '..................................................................................................................
       Public Function wavelength() As Double
              ' Metres when frequency is in Hz: 299792458 / 2e9 = 0.1499 m for 2 GHz.
              wavelength = 299792458.0 / frequency
       End Function
       '
       Public Function lossFS(ByRef dist As Double) As Double
              ' Linear free-space factor (λ / (4π·1000·dist))², with 12566.37… being 4π × 1000, so
              ' dist is taken in km. For 2 GHz over 1000 km: 0.1499 / 1.2566e7 = 1.193e-8, which
              ' squared gives 1.42e-16, about −158.5 dB.
              lossFS = ((299792458.0 / frequency) / (12566.37061435916 * dist)) ^ 2
       End Function
       '
       Public Function visibility(ByRef time As Double) As Boolean
              ' ISLs ask the satellite that getsat returns for sat.satid whether it sees Sat2;
              ' ground links ask sat whether it sees the station's position at the same time.
              If linkType = "ISL" Then
                     Return getsat(sat.satid).canSatSeeSat(Sat2.satid, time)
              Else
                     Return sat.canSatSeePos(Sta.getPos(time), time)
              End If
       End Function
       '
       '..................................................................................................................
       '
       Friend Sub calcBudget(ByRef time As Double, ByRef Azel As tAzEl)
              ' Fills budget_dB, margin_dB and SNR for the given time. ISLs use depointing between
              ' the two satellites, the atmoLoss left by the latest ISLvisLossCombo and a freshly
              ' computed recvSysTemp. Ground links use the Azel geometry passed in, with
              ' Azel.range going to lossFS, and choose attenuation and noise temperature according
              ' to optattenuation and optNoise.
              Dim Pdr_W, G_rcv, G_trans, loss_tot, freeSpaceLoss As Double
              Dim trans_pow_per_dataT, Ptrans_W As Double
              Dim r_Sta As Double
              Dim XYZtoSatAbove As Double
              Dim tempAntenna As CAntenna
              ' Inside this method the bare name recvAntenna means this local variable; the field
              ' is always written as Me.recvAntenna.
              Dim recvAntenna As CAntenna
              Dim AttLoss_dep As Double
              Dim T_Sys_R As Double
              '
              ' calculation for ISLink
              If Me.linkType = "ISL" Then
                     ' Refreshes recvSysTemp from recvAntenna.temperature, which ISLvisLossCombo
                     ' raises by the Earth's share of the receive beam, so the noise follows the
                     ' current geometry.
                     Call Me.calcRecvSysTemp()
                     With Me.transAntenna
                            ' note: we assume, that the sender can only calculate his depoint error to the target.
                            '       Therefore, he stores this information into the DepError variable.
                            Call .calcDepError_SatToSat(Me.sat, Me.Sat2, time)
                            ' note: we assume, that receiver can only calculate his depoint error from the sender.
                            '       Therefore, he doesn't use the sender antenna attitude.
                            G_trans = .getEffectiveGain("T")
                     End With
                     With Me.recvAntenna
                            ' The receiving antenna's depointing runs from Sat2 toward sat, the
                            ' reverse of the argument order on the transmit side.
                            Call .calcDepError_SatToSat(Me.Sat2, Me.sat, time)
                            G_rcv = .getEffectiveGain("R")
                     End With
                     ' Product of linear factors, e.g. 0.9 × 0.95 × 0.8 = 0.684.
                     loss_tot = Me.radome * Me.polarization * Me.addLoss
                     '
                     trans_pow_per_dataT = Me.transPower * Me.transLineLoss * G_trans * Me.lossFS(Me.ISLdist(time)) * G_rcv / K_BOLTZMANN / Me.recvSysTemp / Me.dataRate * basMath.from_dB(Me.atmoLoss)
                     Ptrans_W = trans_pow_per_dataT * loss_tot
              Else
                     ' getRadius is in km (ISLvisLossCombo compares it with 6378.137), so r_Sta is
                     ' in metres and XYZtoSatAbove is Earth's radius over orbit radius, e.g.
                     ' 6378137 / 7000000 = 0.911, handed to calcDepError_SatToSta.
                     r_Sta = 1000.0 * Me.sat.getRadius
                     XYZtoSatAbove = 6378137.0 / r_Sta

                     ' On a downlink the satellite transmits, so transAntenna gets the
                     ' satellite-to-station depointing and recvAntenna the station-to-satellite
                     ' one; otherwise the roles swap. Gains are still read afterwards as
                     ' transAntenna "T" and recvAntenna "R".
                     If Me.linkType = "Downlink" Then
                            tempAntenna = Me.transAntenna
                            recvAntenna = Me.recvAntenna
                     Else
                            tempAntenna = Me.recvAntenna
                            recvAntenna = Me.transAntenna
                     End If
                     With tempAntenna
                            'note: we assume, that the sender can only calculate his depoint error to the target.
                            '      Therefore, he stores this information into the DepError variable.
                            Call .calcDepError_SatToSta(sat, Sta, Azel, XYZtoSatAbove, time)
                     End With
                     With recvAntenna
                            'note: we assume, that receiver can only calculate his depoint error from the sender.
                            '      Therefore, he doesn't use the sender antenna attitude.
                            Call .calcDepError_StaToSat(Sta, sat, Azel, time)
                     End With
                     With Me.transAntenna
                            G_trans = .getEffectiveGain("T")
                     End With
                     With Me.recvAntenna
                            G_rcv = .getEffectiveGain("R")
                     End With
                     '
                     If Me.optattenuation = "auto" Then
                            ' update_l_Att gets the satellite radius back in km; if optattenuation
                            ' is neither "auto" nor "manual", AttLoss_dep stays 0 and so does the
                            ' received power.
                            AttLoss_dep = update_l_Att(Me, r_Sta / 1000, Azel)
                     ElseIf Me.optattenuation = "manual" Then       'auto/manual
                            AttLoss_dep = Me.attLossTotal
                     End If
                     ' Azel.range comes from the caller and lossFS treats it as km.
                     freeSpaceLoss = Me.lossFS(Azel.range)
                     '
                     Pdr_W = Me.transPower * Me.transLineLoss * G_trans * freeSpaceLoss * Me.polarization * Me.radome * Me.addLoss * AttLoss_dep * G_rcv
                     If Me.optNoise = "auto" Then
                            ' update_T_Sys_R gets r_Sta unscaled, 1000 times the radius value
                            ' update_l_Att received.
                            T_Sys_R = update_T_Sys_R(Me, Azel, r_Sta)
                     ElseIf Me.optNoise = "manual" Then
                            T_Sys_R = Me.recvSysTemp
                     End If
                     Ptrans_W = Pdr_W / T_Sys_R / K_BOLTZMANN / Me.dataRate
              End If

              ' budget_dB is the received power over K_BOLTZMANN × system temperature × data rate,
              ' in dB. margin_dB subtracts the required minDigSigStrength, e.g. 12.5 − 9.6 = 2.9
              ' dB. SNR multiplies dataRate back in and stays linear.
              budget_dB = basMath.to_dB(Ptrans_W)
              margin_dB = budget_dB - Me.minDigSigStrength
              SNR = Ptrans_W * Me.dataRate
       End Sub
       '
       ' calculate recvSysTemp
       Friend Sub calcRecvSysTemp()
              ' recvSysTemp = Tant × L + 290 × (1 − L) + recvTemp, with recvLineLoss as the linear
              ' factor L; e.g. 150 × 0.8 + 290 × 0.2 + 100 = 278 K. With L = 1 only the antenna
              ' and receiver temperatures remain.
              Const referenceTemperature As Double = 290.0
              With recvAntenna
                     recvSysTemp = .temperature * recvLineLoss + referenceTemperature * (1 - recvLineLoss) + recvTemp
              End With
       End Sub
       '..................................................................................................................
       '
       Public Sub release()
              '
              If Me.linkType = "ISL" Then
                     ' Keys match ISLaddAntennaeToLink, "<id>t" on sat and "<id>r" on Sat2; a
                     ' ground link's antenna is keyed by the bare id on sat.
                     Sat.removeAntenna(CStr(Me.id) & "t")
                     Sat2.removeAntenna(CStr(Me.id) & "r")
              Else
                     Sat.removeAntenna(CStr(Me.id))
              End If
       End Sub
       '..................................................................................................................
       Public Function loadAtmoLoss_dB() As Double
              ' Reads the frequency/loss table into the shared atmoLossDB array and sets
              ' IsAtmoLossesLoaded; callers use it only for these side effects. File number 1 is
              ' closed first so that the number is free for FileOpen.
              Dim i       As Short
              Dim a       As String
              '
              FileClose(1)
              '
              FileOpen(1, My.Application.Info.DirectoryPath & "\data\RFLink\AtmoAtt.txt", OpenMode.Input)
              '
              Do While Not EOF(1)
                     ' i starts at 0 as a local default, and ReDim Preserve grows the array by one
                     ' entry per line while keeping the earlier ones.
                     ReDim Preserve atmoLossDB(i)
                     a = LineInput(1)
                     '
                     With atmoLossDB(i)
                            ' Fixed-width lines: characters 1 to 8 hold a frequency in GHz, stored
                            ' in Hz, and characters 9 to 16 hold the loss.
                            .frequency = GHzto_Hz(Val(Left(a, 8)))
                     End With
                     atmoLossDB(i).loss = Val(Mid(a, 9, 8))
                     i += CShort(1)
              Loop
              '
              FileClose(1)
              IsAtmoLossesLoaded = True
              '
       End Function
       '
       '
       Friend Sub calcBER()
              ' Computes bitErrorRate from minDigSigStrength. Radio links (not ISL, or ISL with
              ' ISLtype 0) use a fifth-degree polynomial per modulation that yields log10 of the
              ' BER. Optical ISLs with method 0 use fac(0) × E^(−fac(1) × minDigSigStrength). An
              ' unknown modulation raises vbObjectError + 512.
              Dim i     As Short
              Dim fac   As Double()
              ReDim fac(5)
              '
              If ISLtype = 0 Or linkType <> "ISL" Then
                     Select Case modulation
                            Case "BPSK", "QPSK", "OK-QPSK", "MSK"
                                   fac(5) = -8.607E-05
                                   fac(4) = 3.9494E-03
                                   fac(3) = -7.585993E-02
                                   fac(2) = 0.66082879
                                   fac(1) = -3.01219467
                                   fac(0) = 3.58387423
                            Case "DE-BPSK", "DE-QPSK"
                                   fac(5) = 0.0003573
                                   fac(4) = -1.607548E-02
                                   fac(3) = 0.27765922
                                   fac(2) = -2.37786315
                                   fac(1) = 9.64521922
                                   fac(0) = -16.40193398
                            Case "D-BPSK"
                                   fac(5) = -8.0171E-04
                                   fac(4) = 0.03786639
                                   fac(3) = -0.71482205
                                   fac(2) = 6.64132679
                                   fac(1) = -30.7621489
                                   fac(0) = 55.15287168
                            Case "D-QPSK"
                                   fac(5) = -3.081E-05
                                   fac(4) = 0.00187921
                                   fac(3) = -0.05138663
                                   fac(2) = 0.65737931
                                   fac(1) = -4.36701163
                                   fac(0) = 10.11512303
                            Case "FSK"
                                   fac(5) = 0.0
                                   fac(4) = 0.0
                                   fac(3) = 0.00315413
                                   fac(2) = -0.16059811
                                   fac(1) = 1.72652166
                                   fac(0) = -6.88757396
                            Case "8FSK"
                                   fac(5) = 0.00116713
                                   fac(4) = -4.955868E-02
                                   fac(3) = 0.82702644
                                   fac(2) = -6.89086649
                                   fac(1) = 28.06876985
                                   fac(0) = -46.12463955
                            Case "BPSK Viterbi"
                                   fac(5) = 0.0
                                   fac(4) = -0.04548001
                                   fac(3) = 0.6777144
                                   fac(2) = -3.76101825
                                   fac(1) = 7.90009327
                                   fac(0) = -7.4519546
                            Case "BPSK Reed/Solomon", "BPSK R.-Solomon"
                                   fac(5) = 0.0
                                   fac(4) = 0.0
                                   fac(3) = 0.0
                                   fac(2) = 0.0
                                   fac(1) = -10.0
                                   fac(0) = 2.0E+01
                            Case Else
                                   Err.Raise(vbObjectError + 512, "link.calcBER", "Invalid modulation type")
                     End Select
                     '
                     Me.bitErrorRate = 0.0
                     ' Sums fac(i) × minDigSigStrength^i as log10 BER and then raises 10 to it.
                     ' For "BPSK Reed/Solomon", 20 − 10 × 2.5 = −5 gives 1e-5; higher terms that a
                     ' case doesn't set stay 0 from ReDim.
                     For i = CShort(0) To CShort(5)
                            Me.bitErrorRate = Me.bitErrorRate + fac(i) * (Me.minDigSigStrength ^ i)
                     Next i
                     Me.bitErrorRate = 10 ^ Me.bitErrorRate
              Else
                     If Me.method = 0 Then
                            Select Case Me.modulation
                                   Case "ASK envelope", "FSK single"
                                          fac(0) = 0.5
                                          fac(1) = 0.25
                                   Case "FSK dual"
                                          fac(0) = 0.5
                                          fac(1) = 0.5
                                   Case "CPFSK", "DPSK"
                                          fac(0) = 0.5
                                          fac(1) = 1.0
                                   Case "heterodyne PSK", "homodyne ASK"
                                          fac(0) = 1.0
                                          fac(1) = 1.0
                                   Case "heterodyne FSK", "homodyne FSK", "heterodyne ASK"
                                          fac(0) = 1.0
                                          fac(1) = 0.5
                                   Case "homodyne PSK"
                                          fac(0) = 1.0
                                          fac(1) = 2.0
                                   Case Else
                                          Err.Raise(vbObjectError + 512, "link.calcBER", "Invalid modulation type")
                            End Select
                            '
                            Me.bitErrorRate = 0.0
                            ' For "homodyne PSK" (factors 1 and 2) this is E^(−2 ×
                            ' minDigSigStrength); calcMDSS solves the same form with the natural
                            ' logarithm.
                            Me.bitErrorRate = fac(0) * (E ^ (-fac(1) * Me.minDigSigStrength))
                     Else
                            ' Optical ISLs with any other method get only this message and keep
                            ' their previous bitErrorRate.
                            MsgBox("we don't have another model for modulation of optical links")
                     End If
              End If
       End Sub
       '
       '
       Friend Sub calcMDSS()
              ' Inverse of calcBER: derives minDigSigStrength from bitErrorRate with a polynomial
              ' in log10(BER) for radio links, or by solving the optical exponential for method 0.
              ' For "BPSK Reed/Solomon" a BER of 1e-5 gives 2 − 0.1 × (−5) = 2.5, which calcBER
              ' maps back to 1e-5. Optical links with any other method keep minDigSigStrength
              ' unchanged.
              Dim i     As Short
              Dim fac As Double()
              ReDim fac(5)
              Dim berLogarithm As Double
              '
              If ISLtype = 0 Or linkType <> "ISL" Then
                     Select Case Me.modulation
                            Case "BPSK", "QPSK", "OK-QPSK", "MSK"
                                   fac(5) = -0.00019231
                                   fac(4) = -0.00869755
                                   fac(3) = -0.15134033
                                   fac(2) = -1.32463578
                                   fac(1) = -6.66513403
                                   fac(0) = -4.70833333
                            Case "DE-BPSK", "DE-QPSK"
                                   fac(5) = -3.205E-05
                                   fac(4) = -0.00211247
                                   fac(3) = -0.05016026
                                   fac(2) = -0.58122086
                                   fac(1) = -3.97480769
                                   fac(0) = -0.49166667
                            Case "D-BPSK"
                                   fac(5) = 4.807E-05
                                   fac(4) = 0.0001384
                                   fac(3) = -2.248688E-02
                                   fac(2) = -4.001384E-01
                                   fac(1) = -3.34006119E+00
                                   fac(0) = 8.875E-01
                            Case "D-QPSK"
                                   fac(5) = 0.00030449
                                   fac(4) = 7.37908E-03
                                   fac(3) = 5.26588E-02
                                   fac(2) = -5.737908E-02
                                   fac(1) = -2.81546329E+00
                                   fac(0) = 2.1625
                            Case "FSK"
                                   fac(5) = 0.0
                                   fac(4) = 0.0
                                   fac(3) = -0.05833333
                                   fac(2) = -0.8
                                   fac(1) = -4.84166667
                                   fac(0) = 1.9
                            Case "8FSK"
                                   fac(5) = -0.00458333
                                   fac(4) = -0.11458333
                                   fac(3) = -1.13125
                                   fac(2) = -5.58541667
                                   fac(1) = -14.8141667
                                   fac(0) = -9.55
                            Case "BPSK Viterbi"
                                   fac(5) = 0.0
                                   fac(4) = -7.29166E-03
                                   fac(3) = -1.3171296E-01
                                   fac(2) = -0.89895833
                                   fac(1) = -3.47453704
                                   fac(0) = -2.29166667
                            Case "BPSK Reed/Solomon", "BPSK R.-Solomon"
                                   fac(5) = 0.0
                                   fac(4) = 0.0
                                   fac(3) = 0.0
                                   fac(2) = 0.0
                                   fac(1) = -1.0E-01
                                   fac(0) = 2.0
                            Case Else
                                   Err.Raise(vbObjectError + 512, "link.calcMDSS", "Invalid modulation type")
                     End Select
                     '
                     berLogarithm = basMath.Log10(Me.bitErrorRate)
                     '
                     Me.minDigSigStrength = 0.0
                     ' The polynomial's variable is log10 of the BER, e.g. −5 for 1e-5.
                     For i = CShort(0) To CShort(5)
                            Me.minDigSigStrength = Me.minDigSigStrength + fac(i) * (berLogarithm ^ i)
                     Next i
              Else
                     If Me.method = 0 Then
                            Select Case Me.modulation
                                   Case "ASK envelope", "FSK single"
                                          fac(0) = 0.5
                                          fac(1) = 0.25
                                   Case "FSK dual"
                                          fac(0) = 0.5
                                          fac(1) = 0.5
                                   Case "CPFSK", "DPSK"
                                          fac(0) = 0.5
                                          fac(1) = 1.0
                                   Case "heterodyne PSK", "homodyne ASK"
                                          fac(0) = 1.0
                                          fac(1) = 1.0
                                   Case "heterodyne FSK", "homodyne FSK", "heterodyne ASK"
                                          fac(0) = 1.0
                                          fac(1) = 0.5
                                   Case "homodyne PSK"
                                          fac(0) = 1.0
                                          fac(1) = 2.0
                                   Case Else
                                          Err.Raise(vbObjectError + 512, "link.calcMDSS", "Invalid modulation type")
                            End Select
                            '
                            Me.minDigSigStrength = 0.0
                            ' Solves BER = fac(0) × e^(−fac(1) × x) for x: with "homodyne PSK" and
                            ' BER 1e-9, −ln(1e-9) / 2 = 20.72 / 2 = 10.36.
                            Me.minDigSigStrength = -Math.Log(Me.bitErrorRate / fac(0)) / fac(1)
                     End If
              End If
       End Sub
       '..................................................................................................................
       '
       'COPY FUNCTION
       Public Sub Copy(ByRef Link As CLink)
              '
              Dim tLink As CLink
              ' Copies Link's configuration fields, id included. sat, Sta and Sat2 are assigned
              ' from Link, while the antennas are copied into this link's own antenna objects
              ' through CAntenna.Copy. budget_dB, margin_dB, SNR, baseAtmoLoss, atmoPattern and
              ' their flags are not carried over.
              tLink = Link
              '
              Me.id = tLink.id
              Me.linkType = tLink.linkType
              Me.name = tLink.name
              Me.method = tLink.method
              '
              Me.IDSat = tLink.IDSat
              Me.sat = tLink.sat
              '
              Me.IDsta = tLink.IDsta
              Me.Sta = tLink.Sta
              '
              Me.IDSat2 = tLink.IDSat2
              Me.Sat2 = tLink.Sat2
              Me.ISLpreset = tLink.ISLpreset
              Me.ISLtype = tLink.ISLtype
              '
              Me.frequency = tLink.frequency
              Me.bandwidth = tLink.bandwidth
              Me.dataRate = tLink.dataRate
              Me.specUtil = tLink.specUtil
              '
              Me.modulation = tLink.modulation
              Me.minDigSigStrength = tLink.minDigSigStrength
              Me.bitErrorRate = tLink.bitErrorRate
              '
              Me.polarization = tLink.polarization
              '
              ' optical losses
              Me.radome = tLink.radome
              Me.addLoss = tLink.addLoss
              '
              ' atmospheric attenuation
              Me.optattenuation = tLink.optattenuation
              Me.atmoLoss = tLink.atmoLoss
              Me.attLossTotal = tLink.attLossTotal
              Me.weather = tLink.weather
              'rain attenuation only important above 10GHz
              Me.rainAttenuation = tLink.rainAttenuation
              Me.rainRate = tLink.rainRate
              Me.rainGamma = tLink.rainGamma
              '
              Me.recvLobeCoverage = tLink.recvLobeCoverage
              Me.atmoLoss = tLink.atmoLoss
              Me.recvLatmo = tLink.recvLatmo
              Me.recvAtmoPierce = tLink.recvAtmoPierce
              '
              'send antenna
              Me.transAntenna.Copy(tLink.transAntenna)
              'recv Antenna
              Me.recvAntenna.Copy(tLink.recvAntenna)
              '
              Me.transPower = tLink.transPower
              Me.transLineLoss = tLink.transLineLoss
              Me.tOpticNiaConst = tLink.tOpticNiaConst
              '
              Me.optNoise = tLink.optNoise
              Me.recvAntTemp = tLink.recvAntTemp
              Me.recvTemp = tLink.recvTemp
              Me.recvLineLoss = tLink.recvLineLoss
              Me.recvSysTemp = tLink.recvSysTemp
              Me.rOpticQeff = tLink.rOpticQeff '# effective area of optical reciever in square meters
              Me.rOpticDetType = tLink.rOpticDetType
              Me.rOpticDetRes = tLink.rOpticDetRes
              '
              tLink = Nothing
              '
       End Sub
       '
       '
       Public Function ISLcalcBaseAtmoLoss() As Double
              ' Sets the field baseAtmoLoss by interpolating between the two table rows whose
              ' frequencies enclose frequency, which needs the table in ascending frequency order;
              ' the function's return value is not set. A frequency below the first row leaves
              ' baseAtmoLoss unchanged.
              Dim i As Short
              If Not IsAtmoLossesLoaded Then
                     Call Me.loadAtmoLoss_dB()
              End If
              ' Scans adjacent rows i and i + 1; the first pair that encloses frequency decides
              ' the result and ends the function.
              For i = 0 To CShort(UBound(atmoLossDB) - 1)
                     With atmoLossDB(i)
                            If Me.frequency >= .frequency And Me.frequency <= atmoLossDB(i + 1).frequency Then
                                   Me.baseAtmoLoss = interpolLinear(.frequency, _
                                                                    atmoLossDB(i + 1).frequency, _
                                                                    .loss, _
                                                                    atmoLossDB(i + 1).loss, _
                                                                    Me.frequency)
                                   Exit Function
                            End If
                     End With
              Next
              ' After a full loop i equals UBound(atmoLossDB), the last row; above that frequency
              ' the loss is interpolated toward 0 at 1e15 Hz.
              If Me.frequency > atmoLossDB(i).frequency Then
                     Me.baseAtmoLoss = interpolLinear(atmoLossDB(i).frequency, _
                                                      1.0E+15, _
                                                      atmoLossDB(i).loss, _
                                                      0.0, _
                                                      Me.frequency)
              End If
       End Function
       '
       '
       '.................................................................................................. '
       Friend Function ISLvisLossCombo(ByRef time As Double, Optional ByRef visibilityOnly As Boolean = False) As Boolean
              '
              Dim beta_1, theta_1, distTangent_1 As Double
              ' Decides whether sat and Sat2 see each other past the Earth, stores the verdict in
              ' cacheVisibility and returns it. Unless visibilityOnly is set, it then fills
              ' recvLobeCoverage, recvAntenna.temperature, recvSysTemp, recvLatmo, recvAtmoPierce
              ' and atmoLoss. Distances are in km, with 6378.137 as the Earth's radius. The
              ' geometry works on the line through both satellites: h_perp is its distance from
              ' the Earth's centre, and distTangent_n is the signed distance from satellite n
              ' along the line to the foot of that perpendicular.
              Dim beta_2, theta_2, distTangent_2 As Double
              Dim r1, r2 As Double
              Dim h_perp, hPerpKm As Double
              Dim sameSide As Boolean
              Dim distTangenthigher As Double
              Dim bending_min As Double
              Dim vektor As CVector
              Dim beta, beta2, tangentToBeta As Double
              Dim alpha, ts, base As Double
              Dim temp, temp2 As Double
              Dim atmoLossLimit As Short
              Dim atmoRadius As Double
              Dim num As Short
              Dim n_min As Short
              Dim deltastep As Double
              Dim i As Short
              Dim tempAltitude As Double
              Dim dist As Double
              Dim tempAtmoLoss As Double
              '
              If sat Is Nothing Then    '.exception
                     ' With no sat the function returns False and changes no field.
                     MsgBox("exception")
              Else
                     'exception ends!
                     r1 = sat.getPos(time).Length
                     r2 = Sat2.getPos(time).Length
                     '
                     Call ISLcalcSatsSharePosition(time)
                     If Me.satsSharePosition Then
                            '
                            ISLvisLossCombo = True
                            Me.cacheVisibility = True
                            Exit Function
                     End If
                     '
                     '
                     beta_1 = sat.getPos(time).AngleTo(sat.getVectToSat(time, Sat2.satid))
                     ' beta_1 is the angle at sat between its position vector and the direction to
                     ' Sat2; theta_1 = π − beta_1 is the angle between the line and the direction
                     ' to the Earth's centre.
                     theta_1 = 3.14159265358979 - beta_1
                     '
                     beta_2 = Sat2.getPos(time).AngleTo(Sat2.getVectToSat(time, sat.satid))
                     theta_2 = 3.14159265358979 - beta_2
                     ' h_perp = r2 sin(beta_2); e.g. r2 = 7000 km and beta_2 = 135° give about
                     ' 4950 km.
                     h_perp = r2 * Math.Sin(beta_2)
                     '
                     If theta_1 = 0 Or theta_2 = 0 Then
                            ' theta of 0 means the line runs through the centre with h_perp 0,
                            ' where the tangent form would be 0 / 0; r cos(0) = r is used instead.
                            distTangent_1 = r1
                            ' tangent length coincides with radius of satellite 1
                            distTangent_2 = r2
                     Else
                            'tangent length coincides with shortest connection of both satellites
                            distTangent_1 = h_perp / Math.Tan(theta_1)
                            ' Since h_perp = r sin(theta), h_perp / tan(theta) = r cos(theta),
                            ' which is positive when the foot of the perpendicular lies toward the
                            ' other satellite and negative when it lies behind.
                            distTangent_2 = h_perp / Math.Tan(theta_2)
                     End If
                     '
                     sameSide = False
                     ' A line closer to the centre than the Earth's radius is blocked only if its
                     ' foot lies between the satellites; then both distTangents are positive and
                     ' sum to ISLdist, so the larger one is below ISLdist. Example: both
                     ' satellites at 7000 km with h_perp 5000 give 4899 km each against 9798 km,
                     ' so the link is blocked.
                     If h_perp < 6378.137 Then
                            '
                            If distTangent_1 < distTangent_2 Then
                                   distTangenthigher = distTangent_2
                            Else
                                   distTangenthigher = distTangent_1
                            End If
                            If distTangenthigher < Me.ISLdist(time) Then
                                   Me.cacheVisibility = False
                                   Return False
                            Else
                                   ' sameSide means both satellites lie on one side of the foot,
                                   ' which selects the subtraction formulas for recvLatmo below.
                                   sameSide = True
                            End If
                     Else
                            If distTangent_1 < distTangent_2 Then
                                   distTangenthigher = distTangent_2
                            Else
                                   distTangenthigher = distTangent_1
                            End If
                            ' A line passing above the Earth never blocks; sameSide is still
                            ' worked out for the path-length cases.
                            If distTangenthigher > Me.ISLdist(time) Then
                                   sameSide = True
                            End If
                     End If
                     '
                     '
                     ISLvisLossCombo = True
                     Me.cacheVisibility = True
                     If visibilityOnly Then
                            Exit Function
                     End If
                     vektor = New CVector
                     ' Keeps h_perp in km, because the other attitude branch below reuses h_perp
                     ' for an angle in degrees.
                     hPerpKm = h_perp
                     'calculate AtmoAtt
                     If Me.recvAntenna.Attitude = "ToSat_readjusted" Then
                            ' When Sat2 is lower than sat in this mode, recvLobeCoverage keeps its
                            ' previous value.
                            If r2 < r1 Then
                            Else
                                   ' half of openingAngle
                                   beta = basMath.to_Radians(Me.recvAntenna.ang3dB / 2)
                                   ' tangentToBeta is the radius of the beam's cross-section at
                                   ' the foot, distTangent_2 × tan(half beam width); the Earth is
                                   ' taken as a disc of radius 6378.137 km whose centre lies
                                   ' h_perp from the beam axis.
                                   tangentToBeta = distTangent_2 * Math.Tan(beta)
                                   ' Circles apart give 0, and the beam circle inside the disc
                                   ' gives 1.
                                   If (h_perp - tangentToBeta) > 6378.137 Then
                                          Me.recvLobeCoverage = 0.0
                                          GoTo optOut
                                   ElseIf (h_perp + tangentToBeta) < 6378.137 Then
                                          Me.recvLobeCoverage = 1.0
                                          GoTo optOut
                                   End If
                                   Select Case Me.method
                                          ' Method 0 is the area of the lens where the circles
                                          ' overlap: each chord angle comes from the law of
                                          ' cosines (ts is 6378.137², 12756.274 is 2 × 6378.137),
                                          ' each segment is ½ r²(α − sin α), and the sum is
                                          ' divided by the beam area π r².
                                          Case 0
                                                 temp = tangentToBeta ^ 2
                                                 temp2 = h_perp ^ 2
                                                 ts = 4.068063159076899E+07
                                                 alpha = 2 * Math.Acos((temp + temp2 - ts) / (2 * tangentToBeta * h_perp))
                                                 beta2 = 2 * Math.Acos((ts + temp2 - temp) / (12756.274 * h_perp))
                                                 base = 0.5 * (alpha * temp - Math.Sin(alpha) * temp + beta2 * ts - Math.Sin(beta2) * ts)
                                                 Me.recvLobeCoverage = 1.0 / (3.14159265358979 * tangentToBeta ^ 2) * base
                                          Case 1
                                                 ' Method 1 falls linearly from 1 at h_perp = R − r
                                                 ' to 0 at h_perp = R + r; halfway, at h_perp = R, it
                                                 ' gives 0.5.
                                                 Me.recvLobeCoverage = 1.0 - (h_perp - 6378.137 + tangentToBeta) / 2.0 / tangentToBeta
                                          Case Else
                                   End Select
                            End If
                     Else
                            ' Here the same overlap test is done in degrees. DepError, the
                            ' receiver's depointing toward Sat2, overwrites h_perp, and beta is
                            ' half of ang3dB with no radian conversion. bending_min is the Earth's
                            ' angular radius seen from Sat2, asin(6378.137 / radius); a 7000 km
                            ' radius gives about 65.7°. Until optOut h_perp holds this angle; the
                            ' km distance is restored there.
                            Call recvAntenna.calcDepError_SatToPos_AntAttitude(Sat2, vektor, time)
                            'note: we assume, that receiver can only calculate his depoint error from the sender.
                            '      Therefore, he doesn't use the sender antenna attitude.
                            h_perp = Me.recvAntenna.DepError
                            beta = Me.recvAntenna.ang3dB / 2

                            bending_min = Math.Asin(6378.137 / Sat2.getRadius) * 180.0 / 3.14159265358979
                            ' Same shortcuts in degrees: lobe clear of the Earth, lobe inside the
                            ' Earth's disc, or disc inside the lobe, the last giving the area
                            ' ratio, e.g. (30 / 40)² = 0.5625.
                            If h_perp > (bending_min + beta) Then
                                   Me.recvLobeCoverage = 0.0
                                   GoTo optOut
                            ElseIf beta <= bending_min And (h_perp + beta) < bending_min Then
                                   Me.recvLobeCoverage = 1.0
                                   GoTo optOut
                            ElseIf beta > bending_min And (h_perp + bending_min) < beta Then
                                   Me.recvLobeCoverage = (bending_min / beta) ^ 2
                                   GoTo optOut
                            End If
                            ' Method 0 repeats the lens-area formula with beta and bending_min as
                            ' the two radii; method 1 repeats the linear estimate.
                            Select Case Me.method
                                   Case 0
                                          temp = beta ^ 2
                                          temp2 = h_perp ^ 2
                                          ts = bending_min ^ 2
                                          alpha = 2 * Math.Acos((temp + temp2 - ts) / (2 * beta * h_perp))
                                          beta2 = 2 * Math.Acos((ts + temp2 - temp) / (2 * bending_min * h_perp))
                                          base = 0.5 * (alpha * temp - Math.Sin(alpha) * temp + beta2 * ts - Math.Sin(beta2) * ts)
                                          Me.recvLobeCoverage = 1.0 / (3.14159265358979 * beta ^ 2) * base
                                   Case 1
                                          Me.recvLobeCoverage = 1.0 - (h_perp - bending_min + beta) / 2.0 / beta
                                   Case Else
                            End Select
                     End If
optOut:
                     h_perp = hPerpKm
                     With Me.recvAntenna
                            ' Adds 290 K per unit of coverage to baseTemperature: 50 K with a
                            ' quarter of the beam on the Earth becomes 50 + 72.5 = 122.5 K, which
                            ' calcRecvSysTemp then carries into recvSysTemp.
                            .temperature = .baseTemperature + Me.recvLobeCoverage * 290.0
                     End With
                     Call Me.calcRecvSysTemp()
                     'calculate length through atmo
                     'begin of Atmo Attenuation Model
                     'test if the LIS travels through the atmosphere and which length
                     atmoLossLimit = -8000
                     ' temp2 is h_perp² for the chord formulas; atmoLossLimit, just above, is the
                     ' floor at which the running loss totals below are clamped and their loop
                     ' stops.
                     temp2 = h_perp ^ 2
                     ' Top of the modelled atmosphere: 6378.137 + 1280 km, the span of
                     ' atmoPattern.
                     atmoRadius = 7658.137
                     ' A point at radius r lies sqrt(r² − h_perp²) from the foot, so the
                     ' atmospheric part between an inside satellite and the boundary is the
                     ' difference of two such lengths on the same side, or their sum across the
                     ' foot.
                     If r1 < atmoRadius Then
                            If r2 < atmoRadius Then
                                   ' Both satellites inside the atmosphere, so the whole link
                                   ' length counts.
                                   Me.recvLatmo = Me.ISLdist(time)
                                   Me.recvAtmoPierce = "inner"
                            Else
                                   If sameSide Then
                                          Me.recvLatmo = Math.Sqrt(atmoRadius ^ 2 - temp2) - Math.Sqrt(r1 ^ 2 - temp2)
                                          Me.recvAtmoPierce = "outSameSide"
                                   Else
                                          Me.recvLatmo = Math.Sqrt(atmoRadius ^ 2 - temp2) + Math.Sqrt(r1 ^ 2 - temp2)
                                          Me.recvAtmoPierce = "outOtherSide"
                                   End If
                            End If
                     Else
                            If r2 < atmoRadius Then
                                   If sameSide Then
                                          Me.recvLatmo = Math.Sqrt(atmoRadius ^ 2 - temp2) - Math.Sqrt(r2 ^ 2 - temp2)
                                          Me.recvAtmoPierce = "inSameSide"
                                   Else
                                          Me.recvLatmo = Math.Sqrt(atmoRadius ^ 2 - temp2) + Math.Sqrt(r2 ^ 2 - temp2)
                                          Me.recvAtmoPierce = "inOtherSide"
                                   End If
                            Else
                                   ' Both outside: the line misses the atmosphere if the foot lies
                                   ' beyond the segment or the line passes above 7658.137 km;
                                   ' otherwise it crosses a full chord.
                                   If distTangenthigher > Me.ISLdist(time) Then
                                          Me.recvAtmoPierce = "NONE"
                                   ElseIf h_perp > atmoRadius Then
                                          Me.recvLatmo = 0.0
                                          Me.recvAtmoPierce = "NONE"
                                   Else
                                          Me.recvLatmo = 2.0 * Math.Sqrt(atmoRadius ^ 2 - temp2)
                                          Me.recvAtmoPierce = "through"
                                   End If
                            End If
                     End If
                     'integration of atmoPattern
                     'must be dividable by 16
                     num = 1
                     ' num is fixed at 1, so the Case 1 integration runs; Case 0 would scale
                     ' baseAtmoLoss by the path length over 1280 km.
                     n_min = 16
                     ' Sixteen steps over recvLatmo. The loops sample i = 0 to 16, which is 17
                     ' points including both ends, each weighted by deltastep / 5 pattern bins;
                     ' e.g. recvLatmo = 3200 km gives 200 km steps worth 40 bins each.
                     deltastep = Me.recvLatmo / n_min
                     If Not Me.isAtmoPatternAvailable Then
                            ' Builds the pattern on first use, or after another link rebuilt its
                            ' own and cleared this link's flag.
                            Call Me.ISLcalcAtmoPattern()
                     End If
                     tempAtmoLoss = 0.0
                     Select Case num
                            Case 0
                                   Me.atmoLoss = Me.baseAtmoLoss * (Me.recvLatmo / 1280)
                            Case 1
                                   Select Case Me.recvAtmoPierce
                                          Case "outSameSide"
                                                 If distTangent_1 > 0.0 Then
                                                        MsgBox("exception")
                                                 End If
                                                 For i = 0 To n_min
                                                        ' The sample's position along the line is shifted by
                                                        ' distTangent_1, whose positive value here brings
                                                        ' the exception message above; the altitude is
                                                        ' sqrt(s² + h_perp²) minus the Earth's radius.
                                                        tempAltitude = Me.recvLatmo - i * deltastep - distTangent_1
                                                        dist = Math.Sqrt(tempAltitude ^ 2 + temp2) - 6378.137
                                                        ' ISLgetNearestAtmoPattern takes dist ByRef and
                                                        ' rewrites it, and dist is computed afresh on each
                                                        ' pass.
                                                        tempAtmoLoss = tempAtmoLoss + Me.ISLgetNearestAtmoPattern(dist) * (deltastep / atmoPatternStepSize)
                                                        If tempAtmoLoss < atmoLossLimit Then
                                                               tempAtmoLoss = atmoLossLimit
                                                               Exit For
                                                        End If
                                                 Next
                                          Case "outOtherSide"
                                                 If distTangent_1 < 0.0 Then
                                                        MsgBox("exception")
                                                 End If
                                                 For i = 0 To n_min
                                                        ' Here the distance from the foot is the absolute
                                                        ' difference between the sample's position and
                                                        ' distTangent_1.
                                                        tempAltitude = Me.recvLatmo - i * deltastep
                                                        If tempAltitude > distTangent_1 Then
                                                               temp = tempAltitude - distTangent_1
                                                        Else
                                                               temp = distTangent_1 - tempAltitude
                                                        End If
                                                        dist = Math.Sqrt(temp ^ 2 + temp2) - 6378.137
                                                        tempAtmoLoss = tempAtmoLoss + Me.ISLgetNearestAtmoPattern(dist) * (deltastep / atmoPatternStepSize)
                                                        If tempAtmoLoss < atmoLossLimit Then
                                                               tempAtmoLoss = atmoLossLimit
                                                               Exit For
                                                        End If
                                                 Next
                                          Case "inSameSide"
                                                 If distTangent_2 > 0.0 Then
                                                        MsgBox("exception")
                                                 End If
                                                 For i = 0 To n_min
                                                        ' Mirror of the "outSameSide" loop, measured from
                                                        ' Sat2's side with distTangent_2.
                                                        tempAltitude = Me.recvLatmo - i * deltastep - distTangent_2
                                                        dist = Math.Sqrt(tempAltitude ^ 2 + temp2) - 6378.137
                                                        tempAtmoLoss = tempAtmoLoss + Me.ISLgetNearestAtmoPattern(dist) * (deltastep / atmoPatternStepSize)
                                                        If tempAtmoLoss < atmoLossLimit Then
                                                               tempAtmoLoss = atmoLossLimit
                                                               Exit For
                                                        End If
                                                 Next
                                          Case "inOtherSide"
                                                 ' Mirror of "outOtherSide", using distTangent_2.
                                                 If distTangent_2 < 0.0 Then
                                                        MsgBox("exception")
                                                 End If
                                                 For i = 0 To n_min
                                                        tempAltitude = Me.recvLatmo - i * deltastep
                                                        If tempAltitude > distTangent_2 Then
                                                               temp = tempAltitude - distTangent_2
                                                        Else
                                                               temp = distTangent_2 - tempAltitude
                                                        End If
                                                        dist = Math.Sqrt(temp ^ 2 + temp2) - 6378.137
                                                        tempAtmoLoss = tempAtmoLoss + Me.ISLgetNearestAtmoPattern(dist) * (deltastep / atmoPatternStepSize)
                                                        If tempAtmoLoss < atmoLossLimit Then
                                                               tempAtmoLoss = atmoLossLimit
                                                               Exit For
                                                        End If
                                                 Next
                                          Case "through"
                                                 For i = 0 To n_min
                                                        ' The foot is the chord's midpoint, so temp is the
                                                        ' sample's distance from it: with recvLatmo 3200 and
                                                        ' step 200, i = 0 gives 1600 and i = 10 gives 2000 −
                                                        ' 1600 = 400 km.
                                                        tempAltitude = Me.recvLatmo - i * deltastep
                                                        If tempAltitude > Me.recvLatmo / 2.0 Then
                                                               temp = (Me.recvLatmo / 2.0) - i * deltastep
                                                        Else
                                                               temp = i * deltastep - (Me.recvLatmo / 2.0)
                                                        End If
                                                        dist = Math.Sqrt(temp ^ 2 + temp2) - 6378.137
                                                        tempAtmoLoss = tempAtmoLoss + Me.ISLgetNearestAtmoPattern(dist) * (deltastep / atmoPatternStepSize)
                                                        If tempAtmoLoss < atmoLossLimit Then
                                                               tempAtmoLoss = atmoLossLimit
                                                               Exit For
                                                        End If
                                                 Next
                                          Case "inner"
                                                 ' Whole link inside the atmosphere; distances are
                                                 ' measured from distTangent_1 as in "outOtherSide".
                                                 For i = 0 To n_min
                                                        tempAltitude = Me.recvLatmo - i * deltastep
                                                        If tempAltitude > distTangent_1 Then
                                                               temp = tempAltitude - distTangent_1
                                                        Else
                                                               temp = distTangent_1 - tempAltitude
                                                        End If
                                                        dist = Math.Sqrt(temp ^ 2 + temp2) - 6378.137
                                                        tempAtmoLoss = tempAtmoLoss + Me.ISLgetNearestAtmoPattern(dist) * (deltastep / atmoPatternStepSize)
                                                        If tempAtmoLoss < atmoLossLimit Then
                                                               tempAtmoLoss = atmoLossLimit
                                                               Exit For
                                                        End If
                                                 Next
                                          Case "NONE"     'nothing to do
                                   End Select
                                   ' "NONE" stores 0 here.
                                   Me.atmoLoss = tempAtmoLoss
                            Case Else
                     End Select
                     ISLvisLossCombo = True
              End If
       End Function
       '
       Private Function ISLgetNearestAtmoPattern(ByRef alt As Double) As Double
              ' Turns an altitude in km into depth below the 1280 km top and returns the 5 km bin
              ' that holds it. Altitudes above 1280 km clamp to bin 0, and depths beyond 1280 km
              ' match no bin and return 0. A boundary value goes to the lower bin: altitude 100 km
              ' is depth 1180, matched first by bin 235 (1175 to 1180). alt changes in the caller
              ' because it is ByRef.
              Dim i As Short
              Dim tempAtmoPattern2 As Double
              Dim a As Double
              alt = 1280 - alt
              If alt < 0 Then
                     alt = 0
              End If
              a = atmoPatternStepSize
              i = 0
              Do While i < noAtmoPattern
                     If i * a <= alt And (i + 1) * a >= alt Then
                            tempAtmoPattern2 = atmoPattern(i)
                            Exit Do
                     End If
                     i += CShort(1)
              Loop
              ISLgetNearestAtmoPattern = tempAtmoPattern2
       End Function
       '
       Private Sub ISLcalcAtmoPattern()
              ' Fills atmoPattern with baseAtmoLoss / 256 × 2.302 × exp(2i/256 − 2), growing with
              ' the depth index i: bin 0 gets e^−2 ≈ 0.135 of bin 256's value, and bin 128 gets
              ' e^−1 ≈ 0.368. The table and baseAtmoLoss are computed here only if the table is
              ' not yet loaded; otherwise baseAtmoLoss is used as it stands.
              Dim i As Short
              If Not IsAtmoLossesLoaded Then
                     Call Me.loadAtmoLoss_dB()
                     Call Me.ISLcalcBaseAtmoLoss()
              End If
              For i = 0 To 256
                     atmoPattern(i) = Math.Exp(((2 * i) / 256) - 2) * 2.302 * (Me.baseAtmoLoss / 256)
              Next
              ' Marks this link's pattern valid and clears the flag of each other non-empty LINKS
              ' entry with a different id, so those links rebuild their own pattern before their
              ' next integration.
              Me.isAtmoPatternAvailable = True
              For i = 0 To CShort(UBound(LINKS))
                     If Not LINKS(i) Is Nothing Then
                            If LINKS(i).id <> Me.id Then
                                   LINKS(i).isAtmoPatternAvailable = False
                            End If
                     End If
              Next
       End Sub
       '
       '.................................................................................................. '
       '
       Public Function ISLopticLeadAhead(ByRef time As Double) As Double
              Const k1 As Double = 2.0
              ' Twice the satellites' relative speed over the speed of light, the speed in km/s and c in
              ' m/s: the link budget graph's factor of 1e9 makes the angle microradians.
              ISLopticLeadAhead = k1 * sat.getVel(time).Difference(Sat2.getVel(time)).Length / 299792458.0
       End Function

       Public Function ISLdist(ByRef time As Double) As Double
              ' Straight-line distance in the km used throughout the ISL geometry, the unit lossFS
              ' expects.
              ISLdist = sat.getPos(time).dist(Sat2.getPos(time))
       End Function
       '
       Friend Function ISLrelVel(ByRef time As Double) As CVector

              ' Velocity of sat minus that of the satellite getsat returns for IDSat2, built per
              ' axis with one getVel call each.
              ISLrelVel = New CVector
              With sat.getVel(time)
                     ISLrelVel.X = .X - getsat(IDSat2).getVel(time).X
                     ISLrelVel.Y = .Y - getsat(IDSat2).getVel(time).Y
                     ISLrelVel.Z = .Z - getsat(IDSat2).getVel(time).Z
              End With
       End Function
       '
       '.................................................................................................. '
       '
       Public Function ISLdopplerShift(ByRef time As Double) As Double
              ' u = 1000 turns km/s into m/s to match the speed of light; the relative velocity is
              ' projected on the vector getVectToSat returns toward IDSat2, and the shift scales
              ' with frequency.
              Const u As Double = 1000.0
              Return u * sat.getVectToSat(time, IDSat2).DotProduct(ISLrelVel(time)) * Me.frequency / 299792458.0
       End Function
       '
       '.................................................................................................. '
       '
       Public Function ISLcreateCopy() As CLink

              ' Copy also copies id, so the new id must be set before ISLaddAntennaeToLink builds
              ' the antenna keys from it; otherwise the copy would reuse the source link's keys on
              ' the same satellites.
              ISLcreateCopy = New CLink

              With ISLcreateCopy
                     .Copy(Me)
                     .id = getNewLinkID()
                     .ISLaddAntennaeToLink()
              End With

       End Function
       '
       '.................................................................................................. '
       '
       Public Function getFMlstLinkIdx() As Short
              ' Returns the index of the last LINKS entry whose name equals this link's, since
              ' later matches overwrite earlier ones, or -1 when none matches.
              getFMlstLinkIdx = -1
              Dim linkIdx As Short
              For linkIdx = 0 To CShort(UBound(LINKS))
                     If Not LINKS(linkIdx) Is Nothing AndAlso LINKS(linkIdx).name = Me.name Then getFMlstLinkIdx = linkIdx
              Next linkIdx
       End Function
       '
       '.................................................................................................. '
       '
       Public Sub ISLaddAntennaeToLink()
              Dim t, r As String

              ' The "t" and "r" suffixes keep an ISL's two antennas apart and are the keys that
              ' release and ISLremoveAntennaeFromLink remove by.
              t = CStr(Me.id) & "t"
              r = CStr(Me.id) & "r"

              Call Me.sat.addAntenna(Me.transAntenna, t)
              Call Me.Sat2.addAntenna(Me.recvAntenna, r)

              ' Each antenna is mounted on the model at the first free mount point of its
              ' satellite, as getFirstFreeMP reports it after the antenna has been registered.
              Call Me.transAntenna.mount(Me.sat.getModel(Me.sat.getFirstFreeMP))
              Call Me.recvAntenna.mount(Me.Sat2.getModel(Me.Sat2.getFirstFreeMP))
       End Sub
       '
       '.................................................................................................. '
       '
       Public Sub ISLremoveAntennaeFromLink()
              Dim t, r As String

              t = CStr(Me.id) & "t"
              r = CStr(Me.id) & "r"

              sat.removeAntenna(t)
              Sat2.removeAntenna(r)
       End Sub
       '
       '.................................................................................................. '
       '
       Public Sub ISLcalcSatsSharePosition(ByRef time As Double)
              Dim posOtherSat As CVector
              ' Requires exact equality of all three coordinates; satellites that merely come
              ' close are not flagged.
              posOtherSat = Sat2.getPos(time)
              Me.satsSharePosition = False
              With sat.getPos(time)
                     If .X = posOtherSat.X And .Y = posOtherSat.Y And .Z = posOtherSat.Z Then Me.satsSharePosition = True
              End With
       End Sub
       '
       Public Property LinkName() As String
              Get
                     ' Plain access to name, the field that getFMlstLinkIdx matches on.
                     Return name
              End Get
              Set(ByVal value As String)
                     name = value
              End Set
       End Property

End Class 'CLink
