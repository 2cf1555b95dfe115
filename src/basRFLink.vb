Imports System.Math
Module basRFLink
    ''' <summary>
    ''' Returns the half-power beamwidth in degrees from wavelength over diameter. An AntType not
    ''' listed here leaves the result at 0. Example for a 1 m horn at 10 GHz: 1.25 * 0.03 m * 57.3 /
    ''' 1 m is about 2.15 degrees.
    ''' </summary>
    Public Function get_Ang3dB(ByRef kappa_Ant As Single, ByRef frequency As Double, ByRef D_Ant As Double, ByRef L_Helix As Double, ByRef AntType As String) As Double

        If AntType = "Circular Parabolic" Or AntType = "Parabolic Lens" Then
            'treat CP like a Circular Parabolic
            get_Ang3dB = kappa_Ant * 299792458.0! / frequency / D_Ant
        ElseIf AntType = "Horn" Then
            get_Ang3dB = 1.25 * 299792458.0 * 180 / 3.14159265358979 / D_Ant / frequency
        ElseIf AntType = "Helix" Then
            get_Ang3dB = 52 / 3.14159265358979 / D_Ant / Sqrt(L_Helix * frequency ^ 3 / 299792458.0 ^ 3)
        End If
        ' A small dish or a low frequency can give more than a full circle, so the width is capped
        ' at 360.
        If get_Ang3dB > 360 Then get_Ang3dB = 360
    End Function
    ''' <summary>
    ''' Returns linear gain, eta * (pi * D / wavelength)^2. Only Circular Parabolic, Horn and Helix
    ''' are handled, and any other type, Parabolic Lens included, gives 0. Example: eta 0.55, D 1 m
    ''' and 10 GHz give 0.55 * 104.7^2, about 6030 or 37.8 dB.
    ''' </summary>
    Public Function get_Gain(ByRef eta_Ant As Single, ByRef D_Ant As Double, ByRef frequency As Double, ByRef L_Helix As Double, ByRef AntType As String) As Double
        get_Gain = 0

        If AntType = "Circular Parabolic" Then
            get_Gain = eta_Ant * (3.14159265358979 * D_Ant * frequency / 299792458.0) ^ 2
        ElseIf AntType = "Horn" Then
            get_Gain = eta_Ant * (3.14159265358979 * D_Ant * frequency / 299792458.0) ^ 2
        ElseIf AntType = "Helix" Then
            get_Gain = 10.7152 * (3.14159265358979 ^ 2 * D_Ant ^ 2 * L_Helix * frequency ^ 3 / 299792458.0 ^ 3)
        End If
    End Function
    ''' <summary>
    ''' The pattern table holds dB values in fixed columns: characters 1 to 6 for x and 7 to 12 for
    ''' gain. T = "T" selects the transmitter file, and any other value selects the receiver file.
    ''' </summary>
    Public Function get_Gain_antman_eta(ByRef eta As Double, ByRef T As String) As Double
        Dim unit As Integer
        Dim Line As String
        Dim X0, X1, Y0, Y1, lin_Result As Double

        unit = FreeFile()
        If T = "T" Then
            FileOpen(unit, My.Application.Info.DirectoryPath & "\data\Antenna\TransmitterPattern.txt", OpenMode.Input)
        Else
            FileOpen(unit, My.Application.Info.DirectoryPath & "\data\Antenna\ReceiverPattern.txt", OpenMode.Input)
        End If

        Line = LineInput(unit)
        X0 = Val(Left(Line, 6))
        Y0 = Val(Mid(Line, 7, 6))
        While Not EOF(unit)
            Line = LineInput(unit)
            X1 = Val(Left(Line, 6))
            Y1 = Val(Mid(Line, 7, 6))
            ' Stops at the first row pair that brackets eta. If no pair does, both ends hold the
            ' last row read.
            If (eta >= X0 And eta <= X1) Then Exit While
            X0 = X1 : Y0 = Y1
        End While
        FileClose(unit)
        lin_Result = interpolLinear(X0, X1, Y0, Y1, eta)

        ' The table value is in dB, so it is turned into a linear factor here.
        Return from_dB(lin_Result)
    End Function
    ''' <summary>
    ''' Mixes the clear sky zenith temperature with a 275 K medium, weighted by l_Rain, then adds 10
    ''' K. Example: l_Rain 0.8 and 20 K clear sky give 16 + 55 + 10 = 81 K.
    ''' </summary>
    Public Function get_TempAnt_R(ByRef frequency As Double, ByRef l_Rain As Double) As Double
        Dim temp_clearsky, temp_rainy, temp_shadow As Double

        temp_clearsky = get_TempSky(frequency, 90)
        temp_rainy = l_Rain * temp_clearsky + (1 - l_Rain) * 275
        temp_shadow = 10 'temporary solution, because sun temp. in this formula not working     !!!!!
        get_TempAnt_R = temp_rainy + temp_shadow
    End Function
    Public Function get_TempSky(ByRef frequency As Double, ByRef elevation As Double) As Double
        'Add new model for C- and Ku-band
        Dim unit As Short
        Dim Line As String
        Dim Y0, Y1, X0, X1, Y_min0, Y_min1, Y_max0, Y_max1, lin_Ymin, lin_Ymax As Double
        Dim i As Short

        ' Elevation is ByRef, so this clamp also changes the caller's variable.
        If elevation < 0 Then elevation = 0
        ' Above 60 GHz the table is not read and a fixed 290 K is returned.
        If frequency > 60000000000.0 Then
            get_TempSky = 290
        ElseIf frequency <= 60000000000.0 Then
            'open sky frequency data
            'select and interpolate sky temperature
            unit = FreeFile()
            FileOpen(unit, My.Application.Info.DirectoryPath & "\data\RFLink\skytemp.txt", OpenMode.Input)
            Line = LineInput(unit)
            ' The first line is a header of frequencies in GHz, 5 characters each, one every 6
            ' characters from column 7.
            X0 = Val(Mid(Line, 7, 5)) 'minimum is always 1 !
            ' Below the first column the first two columns are used.
            X1 = Val(Mid(Line, 13, 5))
            'Here the X1 integer is used to store the recno.
            i = 1
            ' When the loop ends, X0 is header column i-1 and X1 is header column i. Data rows use
            ' the same columns for the temperatures at those two frequencies.
            While X0 * 1000000000.0! < frequency
                X1 = Val(Mid$(Line, 7 + i * 6, 5))
                If (frequency >= X0 * 1000000000.0! And frequency <= X1 * 1000000000.0!) Then Exit While
                X0 = X1
                i = i + 1
            End While
            'now we have selected the two frequencies for interpolation
            Line = LineInput(unit)
            ' Each data row starts with the elevation in its first 6 characters. Y_min holds the
            ' temperature at the lower frequency and Y_max the one at the upper frequency, not a
            ' minimum and a maximum.
            Y0 = Val(Left(Line, 6)) 'minimum is always 0 !
            Y_min0 = Val(Mid(Line, 7 + (i - 1) * 6, 5))
            Y_max0 = Val(Mid(Line, 7 + (i) * 6, 5))
            While Not EOF(unit)
                Line = LineInput(unit)
                Y1 = Val(Left(Line, 6)) 'minimum is always 0 !
                Y_min1 = Val(Mid(Line, 7 + (i - 1) * 6, 5))
                Y_max1 = Val(Mid(Line, 7 + (i) * 6, 5))
                If (elevation >= Y0 And elevation <= Y1) Then Exit While
                Y0 = Y1
                Y_min0 = Y_min1
                Y_max0 = Y_max1
            End While

            'finally, they are closed
            FileClose(unit)
            'interpolate sky temperature at right frequency
            lin_Ymin = interpolLinear(X0, X1, Y_min0, Y_max0, frequency / 1000000000.0!)
            ' Both bracketing elevation rows are first interpolated across frequency, then the two
            ' results across elevation.
            lin_Ymax = interpolLinear(X0, X1, Y_min1, Y_max1, frequency / 1000000000.0!)
            get_TempSky = interpolLinear(Y0, Y1, lin_Ymin, lin_Ymax, elevation)


        End If

    End Function
    ''' <summary>
    ''' Returns bits per hertz for the modulation. Names must match exactly, including case, and
    ''' anything else raises vbObjectError + 512.
    ''' </summary>
    Public Function get_SpecUtil(ByRef modulation As String) As Double
        Select Case modulation
            Case "BPSK"
                get_SpecUtil = 1
            Case "QPSK"
                get_SpecUtil = 2
            Case "OK-QPSK"
                get_SpecUtil = 1
            Case "MSK"
                get_SpecUtil = 1.5
            Case "DE-BPSK"
                get_SpecUtil = 1
            Case "DE-QPSK"
                get_SpecUtil = 2
            Case "D-BPSK"
                get_SpecUtil = 1
            Case "D-QPSK"
                get_SpecUtil = 2
            Case "FSK"
                get_SpecUtil = 0.5
            Case "8FSK"
                get_SpecUtil = 0.375
            Case "BPSK Viterbi"
                get_SpecUtil = 0.5
            Case "BPSK R.-Solomon"
                get_SpecUtil = 0.44
            Case Else
                Err.Raise(vbObjectError + 512, "get_SpecUtil", "Invalid modulation type")
        End Select

    End Function
    ''' <summary>
    ''' AtmoAtt.txt holds the frequency in GHz in characters 1 to 8 and the zenith attenuation in dB
    ''' in characters 9 to 16. The result is linear.
    ''' </summary>
    Public Function get_l_Atmo(ByRef frequency As Double, ByRef Orbit As tOrbit) As Double
        'exact copy from DMO (1st try)

        Dim unit As Short
        Dim Line As String
        Dim Y0, Y1, X0, X1 As Double
        Dim lin_temp, Radius_Vector As Double

        unit = FreeFile()
        FileOpen(unit, My.Application.Info.DirectoryPath & "\data\RFLink\AtmoAtt.txt", OpenMode.Input)

        Line = LineInput(unit)
        X0 = Val(Left(Line, 8)) 'minimum is always 1 !
        Y0 = Val(Mid(Line, 9, 8))
        While Not EOF(unit)
            Line = LineInput(unit)
            X1 = Val(Left(Line, 8)) 'minimum is always 0 !
            Y1 = Val(Mid(Line, 9, 8))
            If frequency >= X0 * 1000000000.0! And frequency <= X1 * 1000000000.0! Then Exit While
            X0 = X1
            Y0 = Y1
        End While
        'now do a linear interpolation
        lin_temp = interpolLinear(X0 * 1000000000.0!, X1 * 1000000000.0!, _
                                  Y0, Y1, _
                                  frequency)

        'consider the altitude of the satellite
        'and correct for this
        If frequency <= 1000000000.0! Then
            'this will save the CPU Time when propagating
            Radius_Vector = Sat_Radius(Orbit)
            ' At or below 1 GHz the loss depends on the altitude above 6378.137 km: a fixed -0.04
            ' dB up to 85 km, a linear blend towards the table value up to 1280 km, and the table
            ' value above that. Example: at 682.5 km the result is the mean of -0.04 and the table
            ' value.
            If Radius_Vector - 6378.137 <= 1280 Then
                If Radius_Vector - 6378.137 <= 85 Then
                    lin_temp = -0.04
                End If
                If Radius_Vector - 6378.137 > 85 Then
                    lin_temp = interpolLinear(85, 1280, -0.04, lin_temp, Radius_Vector - 6378.137)
                End If
            End If
        End If
        get_l_Atmo = from_dB(lin_temp)
        FileClose(unit)

    End Function
    ''' <summary>
    ''' The station latitude and altitude set an effective rain height. A station above that height
    ''' gets a loss of 1.
    ''' </summary>
    Public Function get_l_Rain(ByRef Link As CLink, ByRef elevation As Double) As Double
        'Calculates the path loss due to rain-fall attenuation for slant paths and
        'the Earths surface curvature.
        'CALLED BY ModelAzEl
        '------------------------------------------------------------------------
        'Add Earth's oblate model to effective
        '
        '------------------------------------------------------------------------


        Dim a As Double
        Dim d As Double
        Dim d_e As Double
        Dim Theta_e As Double
        Dim L_s As Double
        Dim A_00 As Double
        Dim Y As Double
        Dim lelement As Double
        Dim h_eff As Double
        Dim StatPosGeoc As tLonLat
        Dim dLat_co As Double
        Dim r As Double

        'prevent elevation angles smaller than 0 (0=elevation)
        If elevation < 0 Then elevation = 0.000001
        'get the correct effective height as function of latitude (Stutman, 2007)
        StatPosGeoc.lon = Link.Sta.staPos.lon
        StatPosGeoc.lat = Link.Sta.staPos.lat
        StatPosGeoc.alt = Link.Sta.staPos.alt
        ' Rain height by latitude band: 5000 between -21 and 23 degrees, falling 74.6 per degree
        ' north of 23 and 100 per degree south of -21, and 0 below -71. Example: latitude 60 gives
        ' 5000 - 74.6 * 37 = 2239.8, then 2599.8 after the 360 added below.
        If StatPosGeoc.lat > 23 Then
            h_eff = 5000 - 74.6 * (StatPosGeoc.lat - 23)
        End If
        If StatPosGeoc.lat <= 23 And StatPosGeoc.lat >= 0 Then
            h_eff = 5000
        End If
        If StatPosGeoc.lat < 0 And StatPosGeoc.lat >= -21 Then
            h_eff = 5000
        End If
        If StatPosGeoc.lat < -21 And StatPosGeoc.lat >= -71 Then
            h_eff = 5000 + 100 * (StatPosGeoc.lat + 21)
        End If
        If StatPosGeoc.lat < -71 Then
            h_eff = 0
        End If
        'add effective height of earth's atmosphere
        h_eff = h_eff + 360


        ' Link.rainGamma is negated under both Sqrt calls below, so it has to be 0 or negative to
        ' avoid NaN.
        If h_eff >= StatPosGeoc.alt Then

            'calculate the slant path between station and satellite
            d = (h_eff - StatPosGeoc.alt) / Sin(0.017453292519943278 * elevation)

            'calculate the ground projection length of the slant path
            L_s = d * Cos(0.017453292519943278 * elevation)
            ' Cos of 90 degrees is not exactly 0 in floating point, so the horizontal length is
            ' forced to 0.
            If elevation = 90 Then L_s = 0

            'calculate the Rain reduction factor
            r = (1 / (1 + 0.78 * Sqrt(L_s * -Link.rainGamma * 1000000.0# / Link.frequency) _
                - 0.38 * (1 - 2.718281828 ^ (-0.002 * L_s))))

            'calculate the distance d_e of the slant path traversing the rain zone
            'is there any satellite visibility ? then run the iteration
            If elevation < 90 Then Theta_e = Math.Atan((h_eff - StatPosGeoc.alt) / (L_s * r)) / 0.017453292519943278
            If elevation = 90 Then Theta_e = 90
            'now here we have a problem. Do we have to use the old elevation value,
            'or the corrected due to the spherical model of the earth ?
            'I dont know, but to be conservative, we will use the small integer value....
            If Theta_e > elevation Then
                ' In this branch the slant length in rain is cut by the reduced horizontal extent,
                ' and in the other branch by the rain height.
                d_e = L_s * r / Cos(0.017453292519943278 * elevation)
            Else
                d_e = (h_eff - StatPosGeoc.alt) / Sin(0.017453292519943278 * elevation)
            End If


            'CALCULATE THE UNIT SPECIFIC ATTENUATION OF THE LINK PATH A_00 (dB/km)
            If Abs(StatPosGeoc.lat) < 36 Then dLat_co = 36 - Abs(StatPosGeoc.lat)
            ' dLat_co is 36 minus the absolute latitude below 36 degrees and 0 beyond that, e.g.
            ' 11 at latitude 25.
            If Abs(StatPosGeoc.lat) >= 36 Then dLat_co = 0
            Y = 1 + Sqrt(Sin(0.017453292519943278 * elevation)) * (31 * (1 - 2.718281828 ^ (-(elevation) / (1 + dLat_co))) _
                    * Sqrt(d_e * -Link.rainGamma * 1000000000000000.0# / (Link.frequency ^ 2)) - 0.45)
            A_00 = 1 / Y

            'calculate the total attenuation A_rain (dB)
            a = d_e * A_00

            'calculate the effective path attenuation a_R (dB)


            'in order to model the different locations for rain
            'in the world, MAP 1997 differentiates between 5 rain regions. For each region there
            'is a different Colorado State University rain rate distribution function, which assigns
            'a rain rate R_rain (mm/hr) to a certain probability of occurence B_Prob.
            lelement = Link.rainGamma * a / 1000

            ' lelement is in dB and is turned into a linear factor here.
            get_l_Rain = from_dB(lelement)
        End If
        'avoid problems with satellites "above" atmosphere and mesop. sphere
        If h_eff < StatPosGeoc.alt Then
            get_l_Rain = 1
        End If

    End Function
    ''' <summary>
    ''' rainattcoeff.txt holds the frequency in GHz (characters 1 to 8), alpha (9 to 18) and beta
    ''' (19 to 23). Both alpha and beta are interpolated in frequency. Example: alpha 0.02, beta 1.2
    ''' and 10 mm/h give 0.02 * 15.85, about 0.32 dB/km.
    ''' </summary>
    Public Function get_specAtt(ByRef frequency As Double, ByRef R_rain As Double) As Double
        Dim unit As Short
        Dim Line As String
        Dim X0, X1, Y0, Y1, Z0, Z1, lin_y, lin_z As Double

        'first read from file rainattcoeff.txt

        unit = FreeFile()
        FileOpen(unit, My.Application.Info.DirectoryPath & "\data\RFLink\rainattcoeff.txt", OpenMode.Input)
        Line = LineInput(unit)
        X0 = Val(Left(Line, 8)) 'minimum is always 0 !
        Y0 = Val(Mid(Line, 9, 10))
        Z0 = Val(Mid(Line, 19, 5))
        While Not EOF(unit)
            Line = LineInput(unit)
            X1 = Val(Left(Line, 8)) 'minimum is always 0 !
            Y1 = Val(Mid(Line, 9, 10))
            Z1 = Val(Mid(Line, 19, 5))
            If frequency >= X0 * 1000000000.0! And frequency <= X1 * 1000000000.0! Then Exit While
            X0 = X1
            Y0 = Y1
            Z0 = Z1
        End While

        lin_y = interpolLinear(X0 * 1000000000.0!, X1 * 1000000000.0!, Y0, Y1, frequency)
        lin_z = interpolLinear(X0 * 1000000000.0!, X1 * 1000000000.0!, Z0, Z1, frequency)
        'in order to consider different rainrates in different rain
        'regions, the specific rain attenuation A_Sprain [dB/km] was described by the Formula:
        'Alfa*R_rain(Beta) , where R_rain is the Rainrate to which a particular risk of outage
        'B_Prob is assigned and Alpha and Beta determine the frequency dependency of the specific
        'rain attenuation A_Sprain
        get_specAtt = lin_y * (R_rain ^ lin_z)
        FileClose(unit)

    End Function
    ''' <summary>
    ''' Scales the zenith atmospheric loss by 1/sin(elevation), then multiplies it by the rain loss.
    ''' Example: 0.3 dB at zenith becomes 0.6 dB at 30 degrees.
    ''' </summary>
    Public Function update_l_Att(ByRef Link As CLink, ByRef R_Sat As Double, ByRef Azel As tAzEl) As Double
        Dim l_Atmo As Double
        Dim l_Rain As Double
        Dim lin_temp As Double

        l_Atmo = Link.atmoLoss
        If Link.frequency <= 1000000000.0! Then
            'this will only be executed, if frequency is <= 1 GHz
            If R_Sat - 6378.137 <= 1280 Then
                ' At or below 1 GHz the altitude blend of get_l_Atmo is applied again. Above 1280
                ' km, lin_temp keeps its initial 0.
                If R_Sat - 6378.137 <= 85 Then lin_temp = -0.04
                If R_Sat - 6378.137 > 85 Then
                    lin_temp = interpolLinear(85, 1280, -0.04, to_dB(l_Atmo), R_Sat - 6378.137)
                End If
            End If
        ElseIf Link.frequency > 1000000000.0! Then
            'convert the atmosperic attenuation in dB in order
            'to divide it by the elevation in degrees
            lin_temp = to_dB(l_Atmo)
        End If
        'now divide this dB value by sin of elevation
        If Azel.elevation > 5 Then
            ' At 5 degrees or less sin(5) = 0.0872 is used, so the zenith dB value is multiplied
            ' by at most about 11.5.
            l_Atmo = from_dB(lin_temp / Sin(Azel.elevation * 0.017453292519943278))
        Else
            'for elevatione lower than 5 deg the Atmo attenuation will not increase
            'anymore
            l_Atmo = from_dB(lin_temp / Sin(5 * 0.017453292519943278))
        End If

        ' A weather value other than Rain or Clear Sky leaves l_Rain at 0, so the returned loss is
        ' 0.
        If Link.weather = "Rain" Then
            l_Rain = get_l_Rain(Link, Azel.elevation)
        End If
        If Link.weather = "Clear Sky" Then
            l_Rain = 1
        End If
        update_l_Att = (l_Atmo * l_Rain)
    End Function
    ''' <summary>
    ''' Radius_Vector is compared with 6378137, so it must be in the same unit and not smaller, or
    ''' Asin gets an argument above 1.
    ''' </summary>
    Public Function update_T_Sys_R(ByRef Link As CLink, ByRef Azel As tAzEl, ByRef Radius_Vector As Double) As Double
        Dim T_LineLoss As Double
        Dim T_Ant_R As Double
        Dim T_Rec As Double
        Dim T_shadow As Double
        Dim Angle_Sat As Double
        Dim cos_cp As Double

        'the following temperature calculations are only
        'processed, if in the case, that the counter modulo
        'icounter = 1. In the other cases they are holded fixed
        'this quasi-averages the temperatures over 5 time steps,
        'where by default one time step is one minute. The average value
        'is more or less the same.

        If Link.linkType = "Uplink" Then
            'computes the angle of the sat as seen from the  earth
            'the "half-space" angle from the center of the earth in rads between
            'the observer and the sattelite
            cos_cp = 6378137 / Radius_Vector
            ' Angle_Sat is the half angle the Earth fills as seen from the satellite. Example at
            ' 42164 km: asin(0.1513) is about 8.7 degrees, so a 30 degree beam gives 17.4 / 30 *
            ' 290, about 168 K.
            Angle_Sat = Asin(cos_cp) * 57.29577951308238
            'now compute the antenna backlobe temperature for earth noise
            'if the Ang3dB is bigger than the half space angle , then the main
            'lobe of the antenna will pick up 100% of the thermal noise, else
            'we need to compute the antenna's gain for the backlobes...
            If Link.recvAntenna.ang3dB <= (2 * Angle_Sat) Then
                T_Ant_R = 290
            ElseIf Link.recvAntenna.ang3dB > (2 * Angle_Sat) Then
                T_Ant_R = (2 * Angle_Sat) / Link.recvAntenna.ang3dB * 290
            End If
        ElseIf (Link.linkType = "Downlink") Then
            'this calculation occurs, if the satellite is the RECEIVER.
            'now compute the antenna temp for sky noise here...
            T_Ant_R = get_TempSky(Link.frequency, Azel.elevation)
        End If
        ' Link.rainRate weights the antenna temperature against 275 K, the same way l_Rain does in
        ' get_TempAnt_R.
        T_LineLoss = 0
        'the feedform is a parabolic reflector in prime focus
        'its lineLoss temperature will be the recvLineLoss and the last factor will
        'be the LineTemperature

        T_Rec = Link.rainRate * T_Ant_R + (1 - Link.rainRate) * 275 + T_LineLoss
        ' A link type other than Uplink or Downlink leaves both T_Ant_R and T_shadow at 0.
        If (Link.linkType = "Downlink") Then
            'for the links earth->satellite(uplink), no shadow temp is considered
            'Acc. to ITU-BO650 paper
            If Azel.elevation >= 10 Then 'the sun does not shine much on the earth's atmosphere at lower elevations, only through earth's curvature
                T_shadow = 10
            ElseIf Azel.elevation < 10 Then
                T_shadow = 50
            End If
        ElseIf Link.linkType = "Uplink" Then
            T_shadow = 0
        End If
        T_Ant_R = T_Rec + T_shadow
        ' recvLineLoss is a linear factor and must not be 0. Example: 0.8 adds 290 * 0.2 / 0.8 =
        ' 72.5 K, and a 100 K receiver counts as 125 K.
        update_T_Sys_R = T_Ant_R + 290 * (1 - Link.recvLineLoss) / Link.recvLineLoss + Link.recvTemp / Link.recvLineLoss
    End Function
    ''' <summary>
    ''' Returns q * eta / (h * f) in A/W. Example: eta 0.8 at 2e14 Hz gives about 0.97 A/W.
    ''' </summary>
    Public Function detectorResponsivity(ByRef qEff As Double, ByRef freq As Double) As Double
        detectorResponsivity = 1.6022E-19 * qEff / (6.6261E-34 * freq)
    End Function

End Module
