''' <summary>
''' Scalar helpers shared across the program: decibel and noise-temperature conversions,
''' frequency/wavelength conversion using the speed of light, angle and Hz scaling, a quadrant-aware
''' arctangent, power, linear interpolation and a clamped percentage. to_dB uses this module's
''' Log10, and to_NoiseFigure and to_Temperature build on to_dB and from_dB. Arguments are ByRef, so
''' Log10 can change the caller's variable.
''' </summary>
Module basMath
    'Contains all the math functions

    Private Const PI As Double = 3.14159265358979

    Function to_dB(ByRef nonLogVal As Double) As Double

        To_dB = 10 * Log10(nonLogVal)
    End Function

    Function from_dB(ByRef decibels As Double) As Double

        from_dB = 10 ^ (decibels / 10)
    End Function

    Function to_Wavelength(ByRef frequency As Double) As Double

        to_Wavelength = 299792458.0 / frequency
    End Function

    Function to_Frequency(ByRef wavelength As Double) As Double

        to_Frequency = 299792458.0 / wavelength
    End Function

    Function to_Degrees(ByRef angle As Double) As Double

        to_Degrees = angle / PI * 180
    End Function

    Function to_Radians(ByRef angle As Double) As Double

        to_Radians = angle / 180 * PI
    End Function

    ''' <summary>
    ''' Noise factor is 1 + T/290 K. For example, 290 K gives 2, which is 3.01 dB.
    ''' </summary>
    Function to_NoiseFigure(ByRef receiverTemp As Double) As Double
        Dim vysl As Double
        vysl = 1 + (receiverTemp / 290)
        to_NoiseFigure = to_dB(vysl)
    End Function

    Function to_Temperature(ByRef noiseFigure As Double) As Double

        to_Temperature = (from_dB(noiseFigure) - 1) * 290
    End Function

    Function Hzto_GHz(ByRef X As Double) As Double

        Hzto_GHz = X / 1000000000.0#
    End Function

    Function GHzto_Hz(ByRef X As Double) As Double

        GHzto_Hz = X * 1000000000.0#
    End Function

    Function Hzto_MHz(ByRef X As Double) As Double

        Hzto_MHz = X / 1000000.0#
    End Function

    Function MHzto_Hz(ByRef X As Double) As Double

        MHzto_Hz = X * 1000000.0#
    End Function

    ''' <summary>
    ''' Int floors, so Frac(-1.25) = 0.75.
    ''' </summary>
    Function Frac(ByRef X As Double) As Double

        Return X - Int(X)
    End Function

    ''' <summary>
    ''' Two-argument arctangent over (-π, π]. For example, sin 1 and cos -1 give atan(-1) + π =
    ''' 3π/4. When both are zero the result is -π/2.
    ''' </summary>
    Function Atan(ByRef sin As Double, ByRef cos As Double) As Double

        If Not (cos = 0) Then
            If (cos >= 0) Then
                Atan = Math.Atan(sin / cos)
            ElseIf (sin >= 0) Then
                Atan = Math.Atan(sin / cos) + PI
            Else
                Atan = Math.Atan(sin / cos) - PI
            End If
        ElseIf (sin > 0) Then
            Atan = PI / 2
        Else
            Atan = -PI / 2
        End If
    End Function

    ''' <summary>
    ''' Math.Log is NaN for a negative arg, so only positive arg gives a real result.
    ''' </summary>
    Function Power(ByRef arg As Double, ByRef pwr As Double) As Double

        Return Math.Exp(pwr * Math.Log(arg))
    End Function

    ''' <summary>
    ''' For example, x1 0, x2 10, y1 2, y2 4 and h 5 give 3. Equal x1 and x2 divide by zero.
    ''' </summary>
    Function interpolLinear(ByRef x1 As Double, ByRef x2 As Double, ByRef y1 As Double, ByRef y2 As Double, ByRef h As Double) As Double
        Dim vysl As Double = y1 + (y2 - y1) * (h - x1) / (x2 - x1)
        Return vysl

    End Function

    Function Log10(ByRef X As Double) As Double

        ' Zero is replaced by 1e-80, giving -80 rather than negative infinity, and the caller's
        ' variable is changed too.
        If (X = 0) Then
            X = 1.0E-80
        End If

        Log10 = Math.Log(X) / Math.Log(10)
    End Function

    ''' <summary>
    ''' Rounded percentage of X over Y, clamped to 0 to 100, with Y below 1e-8 counted as complete.
    ''' For example, 1 of 3 gives Int(33.83) = 33.
    ''' </summary>
    Function progress(ByRef X As Double, ByRef Y As Double) As Short

        Dim vyst As Short

        If (Y < 0.00000001) Then
            vyst = 100
        Else
            vyst = CShort(Int((X / Y * 100 + 0.5)))
            If (vyst > 100) Then vyst = 100
            If (vyst < 0) Then vyst = 0
        End If

        Return vyst
    End Function
End Module
