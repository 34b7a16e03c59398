' Provides acoustic helpers for fan noise: A-weighting of octave bands, speed scaling of sound
' power, background-noise subtraction, conversion between sound pressure and sound power level at
' a distance, blade-passing tone corrections, and derivation of a per-band specific sound power
' (Kw) from test points. Levels are in decibels, so sums and differences are taken on energy
' (10^(0.1·L)) and converted back with 10·log10. Routines that rebuild an octave set call
' AWeighedCalc last, so the overall LA matches the adjusted bands. CalcAvgKwfromTestData chains
' GetMaxEffDP, CalcKwFromTestData and BFICalc. The best-efficiency point supplies the reference
' power and speed, and each test point with a nonzero LA adds to a per-band average.
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Text.RegularExpressions
Imports System.Management
Imports PrilaRen.Class_MZProduct
Partial Public Class Class_Function


#Region "A weighted Sound calculation"

    ''' <summary>
    ''' Adds the AWeightValue correction to each of the eight band levels and sums them as energies,
    ''' giving one overall dB(A) figure rounded to 0.1. For example, if every weighted band came to
    ''' 60 dB, the result is 60 + 10·log10(8) = 69.0. The argument is only read, even though it is
    ''' passed ByRef.
    ''' </summary>
    Public Shared Function AWeighedCalc(ByRef Ocatve As OctaveBand_A) As Double
        Dim sourdata As Double
        sourdata = 10 * Math.Log10((10 ^ (0.1 * (Ocatve.L_Octave.F63 + AWeightValue(63))) + 10 ^ (0.1 * (Ocatve.L_Octave.F125 + AWeightValue(125))) + 10 ^ (0.1 * (Ocatve.L_Octave.F250 + AWeightValue(250))) + 10 ^ (0.1 * (Ocatve.L_Octave.F500 + AWeightValue(500))) + 10 ^ (0.1 * (Ocatve.L_Octave.F1000 + AWeightValue(1000))) + 10 ^ (0.1 * (Ocatve.L_Octave.F2000 + AWeightValue(2000))) + 10 ^ (0.1 * (Ocatve.L_Octave.F4000 + AWeightValue(4000))) + 10 ^ (0.1 * (Ocatve.L_Octave.F8000 + AWeightValue(8000)))) / 1)
        Return Math.Round(sourdata, 1)
    End Function

#End Region

#Region "Speed related sound power calculation"
    ''' <summary>
    ''' Calculate new Lw based on Speed ratio
    ''' </summary>
    ''' <param name="LwRef">Reference Lw value</param>
    ''' <param name="SpeedRef">Speed of reference Lw </param>
    ''' <param name="SpeedCalc">New Speed</param>
    ''' <returns>New Lw calculated</returns>
    Public Shared Function LwCalcAsSpeedRatio(ByVal LwRef As Double, ByVal SpeedRef As Integer, ByVal SpeedCalc As Integer) As Double
        ' Applies a fifth-power speed law to sound power. Doubling the speed adds 50·log10(2) ≈
        ' 15.05 dB, and halving it subtracts the same. SpeedRef must be nonzero and both speeds
        ' positive, or the logarithm is not finite.
        LwCalcAsSpeedRatio = LwRef + 50 * Math.Log10(SpeedCalc / SpeedRef)
    End Function

    ''' <summary>
    ''' Scales a whole octave spectrum from Speed0 to Speed and writes the result into LwOctave,
    ''' including a recomputed LA. It returns -1 without touching LwOctave when Speed0 or the
    ''' reference 1000 Hz band is zero, and 0 otherwise. Speed must be positive for the logarithms
    ''' below to be finite.
    ''' </summary>
    Public Shared Function LwOctaveCalcAsSpeedRatio(ByVal Speed0 As Integer, ByVal LwOctave0 As OctaveBand_A, ByVal Speed As Integer, ByRef LwOctave As OctaveBand_A) As Integer
        Dim LA, LwTemp, Diff, A0, a2, Spd2, Lw, kpi As Double

        If Speed0 = 0 Or LwOctave0.L_Octave.F1000 = 0 Then Return -1

        ' kpi (10·log10 of the speed ratio) drives the spectral tilt per band, and a2 (50·log10 of
        ' the ratio) is the overall level shift added to every band. Doubling the speed gives kpi
        ' ≈ 3.01 and a2 ≈ 15.05.
        kpi = 10 * Math.Log10(Speed / Speed0)
        a2 = 50 * Math.Log10(Speed / Speed0)

        LA = LwOctave0.L_Octave.F63
        Lw = LwOctave0.L_Octave.F63 - LwOctave0.L_Octave.F125
        A0 = Lw / 3
        ' The tilt is one third of the drop to the next higher band, times kpi. kpi is already
        ' negative when the speed falls, so the -1 flips it back, and LwTemp equals A0·|kpi| in
        ' both directions. Example: F63 = 80, F125 = 74, speed doubled gives A0 = 2, LwTemp ≈
        ' 6.02, and a new F63 of 80 + 6.02 + 15.05 ≈ 101.1.
        LwTemp = A0 * kpi * IIf(Speed > Speed0, 1, -1)
        ' The 63 Hz band gets no tilt when the speed drops, so only the a2 shift applies there.
        If Speed < Speed0 Then LwTemp = 0
        LwOctave.L_Octave.F63 = Math.Round(Math.Round(LA + LwTemp + a2, 1), 1)

        LA = LwOctave0.L_Octave.F125
        Lw = LwOctave0.L_Octave.F125 - LwOctave0.L_Octave.F250
        A0 = Lw / 3
        LwTemp = A0 * kpi * IIf(Speed > Speed0, 1, -1)
        LwOctave.L_Octave.F125 = Math.Round(LA + LwTemp + a2, 1)

        LA = LwOctave0.L_Octave.F250
        Lw = LwOctave0.L_Octave.F250 - LwOctave0.L_Octave.F500
        A0 = Lw / 3
        LwTemp = A0 * kpi * IIf(Speed > Speed0, 1, -1)
        LwOctave.L_Octave.F250 = Math.Round(LA + LwTemp + a2, 1)

        LA = LwOctave0.L_Octave.F500
        Lw = LwOctave0.L_Octave.F500 - LwOctave0.L_Octave.F1000
        A0 = Lw / 3
        LwTemp = A0 * kpi * IIf(Speed > Speed0, 1, -1)
        LwOctave.L_Octave.F500 = Math.Round(LA + LwTemp + a2, 1)

        LA = LwOctave0.L_Octave.F1000
        Lw = LwOctave0.L_Octave.F1000 - LwOctave0.L_Octave.F2000
        A0 = Lw / 3
        LwTemp = A0 * kpi * IIf(Speed > Speed0, 1, -1)
        LwOctave.L_Octave.F1000 = Math.Round(LA + LwTemp + a2, 1)

        LA = LwOctave0.L_Octave.F2000
        Lw = LwOctave0.L_Octave.F2000 - LwOctave0.L_Octave.F4000
        A0 = Lw / 3
        LwTemp = A0 * kpi * IIf(Speed > Speed0, 1, -1)
        LwOctave.L_Octave.F2000 = Math.Round(LA + LwTemp + a2, 1)

        LA = LwOctave0.L_Octave.F4000
        Lw = LwOctave0.L_Octave.F4000 - LwOctave0.L_Octave.F8000
        A0 = Lw / 3
        LwTemp = A0 * kpi * IIf(Speed > Speed0, 1, -1)
        LwOctave.L_Octave.F4000 = Math.Round(LA + LwTemp + a2, 1)

        LA = LwOctave0.L_Octave.F8000
        ' The 8000 Hz band has no higher neighbour, so its tilt uses the 4000 to 8000 Hz
        ' difference.
        Lw = LwOctave0.L_Octave.F4000 - LwOctave0.L_Octave.F8000
        A0 = Lw / 3
        LwTemp = A0 * kpi * IIf(Speed > Speed0, 1, -1)
        ' Mirroring the 63 Hz case, the 8000 Hz band gets no tilt when the speed rises.
        If Speed > Speed0 Then LwTemp = 0
        LwOctave.L_Octave.F8000 = Math.Round(LA + LwTemp + a2, 1)

        ' LA is rebuilt from the scaled bands rather than scaled directly, so it stays consistent
        ' with the spectrum.
        LwOctave.LA = AWeighedCalc(LwOctave)

        Return 0
    End Function

#End Region


#Region "Test Sound data process for better sound power measurement"


    ''' <summary>
    ''' Removes background noise from a measured level by energy subtraction. For example, 70 dB
    ''' measured with 64 dB background gives 10·log10(10^7 − 10^6.4) ≈ 68.7 dB. MeasureNoise must
    ''' exceed BackNoise: an equal pair yields negative infinity and a lower measurement yields NaN
    ''' from Math.Log10.
    ''' </summary>
    Public Shared Function BGNoiseCorrection(ByVal MeasureNoise As Double, ByVal BackNoise As Double) As Double

        Return 10 * Math.Log10((10 ^ (0.1 * MeasureNoise)) - (10 ^ (0.1 * BackNoise)))

    End Function


    ''' <summary>
    ''' Applies background correction band by band, but only when the overall measured LA is at
    ''' least 6 dB above the background. Otherwise the measurement is returned unchanged. Within a
    ''' corrected set, any band whose measurement does not exceed its background is kept as
    ''' measured, which avoids the non-finite logarithms noted for BGNoiseCorrection.
    ''' </summary>
    Public Shared Function BGOctaveCorrection(ByVal MeasureOctave As OctaveBand_A, ByVal BackOctave As OctaveBand_A) As OctaveBand_A
        Dim ResultsOctave As OctaveBand_A
        If MeasureOctave.LA - BackOctave.LA < 6 Then
            Return MeasureOctave
        End If

        '63Hz
        ResultsOctave.L_Octave.F63 = IIf(MeasureOctave.L_Octave.F63 > BackOctave.L_Octave.F63, 10 * Math.Log10((10 ^ (0.1 * MeasureOctave.L_Octave.F63)) - (10 ^ (0.1 * BackOctave.L_Octave.F63))), MeasureOctave.L_Octave.F63)

        '125Hz
        ResultsOctave.L_Octave.F125 = IIf(MeasureOctave.L_Octave.F125 > BackOctave.L_Octave.F125, 10 * Math.Log10((10 ^ (0.1 * MeasureOctave.L_Octave.F125)) - (10 ^ (0.1 * BackOctave.L_Octave.F125))), MeasureOctave.L_Octave.F125)

        '250Hz
        ResultsOctave.L_Octave.F250 = IIf(MeasureOctave.L_Octave.F250 > BackOctave.L_Octave.F250, 10 * Math.Log10((10 ^ (0.1 * MeasureOctave.L_Octave.F250)) - (10 ^ (0.1 * BackOctave.L_Octave.F250))), MeasureOctave.L_Octave.F250)

        '500Hz
        ResultsOctave.L_Octave.F500 = IIf(MeasureOctave.L_Octave.F500 > BackOctave.L_Octave.F500, 10 * Math.Log10((10 ^ (0.1 * MeasureOctave.L_Octave.F500)) - (10 ^ (0.1 * BackOctave.L_Octave.F500))), MeasureOctave.L_Octave.F500)

        '1000Hz
        ResultsOctave.L_Octave.F1000 = IIf(MeasureOctave.L_Octave.F1000 > BackOctave.L_Octave.F1000, 10 * Math.Log10((10 ^ (0.1 * MeasureOctave.L_Octave.F1000)) - (10 ^ (0.1 * BackOctave.L_Octave.F1000))), MeasureOctave.L_Octave.F1000)

        '2000Hz
        ResultsOctave.L_Octave.F2000 = IIf(MeasureOctave.L_Octave.F2000 > BackOctave.L_Octave.F2000, 10 * Math.Log10((10 ^ (0.1 * MeasureOctave.L_Octave.F2000)) - (10 ^ (0.1 * BackOctave.L_Octave.F2000))), MeasureOctave.L_Octave.F2000)

        '4000Hz
        ResultsOctave.L_Octave.F4000 = IIf(MeasureOctave.L_Octave.F4000 > BackOctave.L_Octave.F4000, 10 * Math.Log10((10 ^ (0.1 * MeasureOctave.L_Octave.F4000)) - (10 ^ (0.1 * BackOctave.L_Octave.F4000))), MeasureOctave.L_Octave.F4000)

        '8000Hz
        ResultsOctave.L_Octave.F8000 = IIf(MeasureOctave.L_Octave.F8000 > BackOctave.L_Octave.F8000, 10 * Math.Log10((10 ^ (0.1 * MeasureOctave.L_Octave.F8000)) - (10 ^ (0.1 * BackOctave.L_Octave.F8000))), MeasureOctave.L_Octave.F8000)

        ' The corrected LA comes from the corrected bands through A-weighting, not from
        ' subtracting the two LA values.
        ResultsOctave.LA = AWeighedCalc(ResultsOctave)

        Return ResultsOctave

    End Function

#End Region

#Region "Sound Power and Lp data Transform"

    ''' <summary>
    ''' Converts sound pressure level at Distance to sound power level using directivity factor Q,
    ''' which is accepted only as 1, 2, 4 or 8; any other Q, or LP ≤ 0, returns 0. Example: Q = 2
    ''' and Distance = 1 give 2/(4π) ≈ 0.159, an offset of about 8.0, so 60 dB becomes 68.0.
    ''' Math.Abs makes the offset always additive, including at short distances where Q/(4π·r²)
    ''' exceeds 1.
    ''' </summary>
    Public Shared Function LP2LW(ByVal LP As Double, ByVal Distance As Double, ByVal Q As Integer) As Double
        If LP <= 0 Then Return 0
        Select Case Q
            Case 1, 2, 4, 8
                LP2LW = LP + Math.Abs(10 * Math.Log10(Q / (4 * Math.PI * Distance ^ 2)))
                LP2LW = Math.Round(LP2LW, 1)
            Case Else
                Return 0
        End Select
    End Function


    ''' <summary>
    ''' Octave version of LP2LW that adds the same offset to every band and to LA. Individual bands
    ''' are not checked for ≤ 0; only the final LA is, and a non-positive LA or an unsupported Q
    ''' yields a default-initialised octave.
    ''' </summary>
    Public Shared Function LP2LW(ByVal LP As OctaveBand_A, ByVal Distance As Double, ByVal Q As Integer) As OctaveBand_A
        Dim Offset As Double = 0
        Dim Temp, EmptyOctave As OctaveBand_A
        Select Case Q
            Case 1, 2, 4, 8
                Offset = Math.Abs(10 * Math.Log10(Q / (4 * Math.PI * Distance ^ 2)))
            Case Else
                Return EmptyOctave
        End Select

        Temp.L_Octave.F63 = Math.Round(LP.L_Octave.F63 + Offset, 1)
        Temp.L_Octave.F125 = Math.Round(LP.L_Octave.F125 + Offset, 1)
        Temp.L_Octave.F250 = Math.Round(LP.L_Octave.F250 + Offset, 1)
        Temp.L_Octave.F500 = Math.Round(LP.L_Octave.F500 + Offset, 1)
        Temp.L_Octave.F1000 = Math.Round(LP.L_Octave.F1000 + Offset, 1)
        Temp.L_Octave.F2000 = Math.Round(LP.L_Octave.F2000 + Offset, 1)
        Temp.L_Octave.F4000 = Math.Round(LP.L_Octave.F4000 + Offset, 1)
        Temp.L_Octave.F8000 = Math.Round(LP.L_Octave.F8000 + Offset, 1)
        Temp.LA = Math.Round(LP.LA + Offset, 1)

        If Temp.LA <= 0 Then
            Return EmptyOctave
        Else
            Return Temp
        End If

    End Function


    ''' <summary>
    ''' Inverse of LP2LW: subtracts the same distance and directivity offset, clamps negative
    ''' results to 0 and rounds to 0.1. For example, 68 dB at Q = 2 and 1 m gives 60.0. An
    ''' unsupported Q returns 0.
    ''' </summary>
    Public Shared Function LW2LP(ByVal LW As Double, ByVal Distance As Double, ByVal Q As Integer) As Double

        Dim LP As Double
        Select Case Q
            Case 1, 2, 4, 8
                LP = LW - Math.Abs(10 * Math.Log10(Q / (4 * Math.PI * Distance ^ 2)))
            Case Else
                Return 0
        End Select

        If LP <= 0 Then LP = 0
        LW2LP = Math.Round(LP, 1)

    End Function

    ''' <summary>
    ''' Octave version of LW2LP that subtracts one shared offset from every band and from LA. Bands
    ''' are not clamped at zero; the default-initialised octave is returned only when the resulting
    ''' LA is ≤ 0 or Q is unsupported.
    ''' </summary>
    Public Shared Function LW2LP(ByVal LW As OctaveBand_A, ByVal Distance As Double, ByVal Q As Integer) As OctaveBand_A
        Dim Offset As Double = 0
        Dim Temp, EmptyOctave As OctaveBand_A
        Select Case Q
            Case 1, 2, 4, 8
                Offset = Math.Abs(10 * Math.Log10(Q / (4 * Math.PI * Distance ^ 2)))
            Case Else
                Return EmptyOctave
        End Select

        Temp.L_Octave.F63 = Math.Round(LW.L_Octave.F63 - Offset, 1)
        Temp.L_Octave.F125 = Math.Round(LW.L_Octave.F125 - Offset, 1)
        Temp.L_Octave.F250 = Math.Round(LW.L_Octave.F250 - Offset, 1)
        Temp.L_Octave.F500 = Math.Round(LW.L_Octave.F500 - Offset, 1)
        Temp.L_Octave.F1000 = Math.Round(LW.L_Octave.F1000 - Offset, 1)
        Temp.L_Octave.F2000 = Math.Round(LW.L_Octave.F2000 - Offset, 1)
        Temp.L_Octave.F4000 = Math.Round(LW.L_Octave.F4000 - Offset, 1)
        Temp.L_Octave.F8000 = Math.Round(LW.L_Octave.F8000 - Offset, 1)
        Temp.LA = Math.Round(LW.LA - Offset, 1)

        If Temp.LA <= 0 Then
            Return EmptyOctave
        Else
            Return Temp
        End If

    End Function

#End Region


''' <summary>
''' Returns a fixed eight-band basic spectrum for each group of fan types: 2, 6 and 7 share one set,
''' 4 and 5 another, and 8 has its own. Any other type returns Nothing.
''' </summary>
Public Shared Function GetOctaveBand_KwSet(ByVal FanType As Integer) As OctaveBand
    Dim BasicLwSet As OctaveBand
    Select Case FanType
        Case 2, 6, 7
            BasicLwSet.F63 = 33.2 : BasicLwSet.F125 = 35.5 : BasicLwSet.F250 = 34.3 : BasicLwSet.F500 = 32.9
            BasicLwSet.F1000 = 31.4 : BasicLwSet.F2000 = 26.3 : BasicLwSet.F4000 = 18.2 : BasicLwSet.F8000 = 10.5
        Case 4, 5
            BasicLwSet.F63 = 50.1 : BasicLwSet.F125 = 48.2 : BasicLwSet.F250 = 47.8 : BasicLwSet.F500 = 44.3
            BasicLwSet.F1000 = 38.7 : BasicLwSet.F2000 = 34.3 : BasicLwSet.F4000 = 31.6 : BasicLwSet.F8000 = 35.9
        Case 8
            BasicLwSet.F63 = 40.2 : BasicLwSet.F125 = 37.3 : BasicLwSet.F250 = 39.5 : BasicLwSet.F500 = 40.1
            BasicLwSet.F1000 = 38.6 : BasicLwSet.F2000 = 35.8 : BasicLwSet.F4000 = 33.2 : BasicLwSet.F8000 = 23.1
        Case Else
            Return Nothing
    End Select
    Return BasicLwSet

End Function

''' <summary>
''' Adds a tonal penalty to the octave band that contains the blade passing frequency, Bep = blades
''' × rpm / 60, modifying OctaveSrc in place. The fan-type group sets the penalty (3, 2 or 6 dB) and
''' a default blade count when BladeCount is 0. Example: 7 blades at 1450 rpm gives about 169.2 Hz,
''' so F125 gets +3. A Bep below 44 or at 11360 and above changes nothing. An unknown type returns
''' -1; otherwise the result is 0.
''' </summary>
Public Shared Function BFICorrection(ByRef OctaveSrc As OctaveBand, ByVal FanType As Integer, ByVal Speed As Integer, ByVal BladeCount As Integer) As Integer
    Dim Bep As Double
    Dim BFIOffset As Integer
        Select Case FanType
            Case 2, 6, 7
                BFIOffset = 3
                If BladeCount = 0 Then BladeCount = 7
            Case 4, 5
                BFIOffset = 2
                If BladeCount = 0 Then BladeCount = 40
            Case 8
                BFIOffset = 6
                If BladeCount = 0 Then BladeCount = 5
            Case Else
                Return -1
        End Select

        Bep = BladeCount * Speed / 60
        ' The ranges are half-open octave limits around each centre frequency, so a Bep exactly on
        ' a limit falls in the higher band.
        If Bep >= 44 And Bep < 88 Then
            OctaveSrc.F63 += BFIOffset
        ElseIf Bep >= 88 And Bep < 177 Then
            OctaveSrc.F125 += BFIOffset
        ElseIf Bep >= 177 And Bep < 355 Then
            OctaveSrc.F250 += BFIOffset
        ElseIf Bep >= 355 And Bep < 710 Then
            OctaveSrc.F500 += BFIOffset
        ElseIf Bep >= 710 And Bep < 1420 Then
            OctaveSrc.F1000 += BFIOffset
        ElseIf Bep >= 1420 And Bep < 2840 Then
            OctaveSrc.F2000 += BFIOffset
        ElseIf Bep >= 2840 And Bep < 5680 Then
            OctaveSrc.F4000 += BFIOffset
        ElseIf Bep >= 5680 And Bep < 11360 Then
            OctaveSrc.F8000 += BFIOffset
        End If
    Return 0
    End Function

    ''' <summary>
    ''' Returns the same tonal penalty as BFICorrection, but for a single centre frequency instead
    ''' of editing a spectrum. The result is BFIOffset when Bep falls in the band for CFreq and 0
    ''' otherwise, including for an unknown fan type or a CFreq that is not exactly one of the eight
    ''' centre values. Example: type 4 with 40 blades at 1450 rpm gives Bep ≈ 966.7 Hz, so CFreq
    ''' 1000 returns 2 and every other band returns 0.
    ''' </summary>
    Public Shared Function BFICalc(ByVal FanType As Integer, ByVal BladesCount As Integer, ByVal Speed As Integer, ByVal CFreq As Double) As Double
        Dim Bep As Double
        Dim BFIOffset As Double
        Select Case FanType
            Case 2, 6, 7
                BFIOffset = 3
                If BladesCount = 0 Then BladesCount = 7
            Case 4, 5
                BFIOffset = 2
                If BladesCount = 0 Then BladesCount = 40
            Case 8
                BFIOffset = 6
                If BladesCount = 0 Then BladesCount = 5
            Case Else
                Return 0
        End Select

        Dim Temp As Double
        Bep = BladesCount * Speed / 60

        Select Case CFreq
            Case 63
                If Bep >= 44 And Bep < 88 Then
                    Temp = BFIOffset
                End If
            Case 125
                If Bep >= 88 And Bep < 177 Then
                    Temp = BFIOffset
                End If
            Case 250
                If Bep >= 177 And Bep < 355 Then
                    Temp = BFIOffset
                End If
            Case 500
                If Bep >= 355 And Bep < 710 Then
                    Temp = BFIOffset
                End If
            Case 1000
                If Bep >= 710 And Bep < 1420 Then
                    Temp = BFIOffset
                End If
            Case 2000
                If Bep >= 1420 And Bep < 2840 Then
                    Temp = BFIOffset
                End If
            Case 4000
                If Bep >= 2840 And Bep < 5680 Then
                    Temp = BFIOffset
                End If
            Case 8000
                If Bep >= 5680 And Bep < 11360 Then
                    Temp = BFIOffset
                End If
            Case Else
                Temp = 0
        End Select

        Return Temp

    End Function

    ''' <summary>
    ''' Derives a specific sound power spectrum (Kw) from one test point. It subtracts from each
    ''' measured band a flow-and-pressure term (Lwis) and the blade tone penalty from BFICalc. InOut
    ''' selects inlet (1) or outlet (2) data. A zero LA on the chosen side returns an empty octave,
    ''' and any other InOut value leaves every band at its default.
    ''' </summary>
    Public Shared Function CalcKwFromTestData(ByVal MeasureData As TestData, ByVal NPower As Double, ByVal FanType As Integer, _
                ByVal NSpeed As Integer, ByVal BladeCount As Integer, ByVal InOut As Integer) As OctaveBand
        ' AuxFanW is a dB-per-unit weight read from the OPTIONS/AuxFan setting, defaulting to 1.
        ' It is multiplied by the point's AuxFan value inside Lwis.
        Dim AuxFanW As Double = Val(GetSettingStr("OPTIONS", "AuxFan", "1", g_CFGFile))
        Dim Factor1, Factor2, Lwis As Double
        Dim BasicLwSet, EmptyOctave As OctaveBand
        If InOut = 1 Then
            If MeasureData.Lp_In.LA = 0 Then Return EmptyOctave
        ElseIf InOut = 2 Then
            If MeasureData.Lp_Out.LA = 0 Then Return EmptyOctave
        End If
        ' Zero flow or pressure is replaced with 1 so the logarithms in Lwis stay finite.
        If MeasureData.AirFlow = 0 Then MeasureData.AirFlow = 1
        If MeasureData.TotalPressure = 0 Then MeasureData.TotalPressure = 1
        ' Factor2 compares the point's air-side quantity with the reference power, scaled by the
        ' cube of the speed ratio to NSpeed. It is then clamped to the range 0.01 to 0.99 so that
        ' Factor1's logarithm stays finite.
        Factor2 = M3HtoCFM(MeasureData.AirFlow) * PAtoInchH2O(MeasureData.TotalPressure) / (6350 * NPower * (MeasureData.Speed / NSpeed) ^ 3 / 735)
        If Factor2 < 1 / 100 Then Factor2 = 1 / 100
        If Factor2 > 99 / 100 Then Factor2 = 99 / 100
        ' Factor1 = 10 + 10·log10((1 − F^2.7)/F^2.7). For F = 0.5 this is about 17.4, and at the
        ' 0.99 clamp it is about −5.6, so Factor1 falls as Factor2 rises.
        Factor1 = 10 + 10 * Math.Log10((1 - (Factor2 ^ 2.7)) / Factor2 ^ 2.7)
        ' Lwis = 10·log10(flow in CFM) + 20·log10(pressure in inH2O) + Factor1 + aux-fan term. For
        ' example, 1000 CFM at 1 inH2O with Factor1 = 17.4 and no aux fan gives 47.4.
        Lwis = 10 * Math.Log10(M3HtoCFM(MeasureData.AirFlow)) + 20 * Math.Log10(PAtoInchH2O(MeasureData.TotalPressure)) + Factor1 + AuxFanW * MeasureData.AuxFan

        ' The presence check above uses the Lp LA, but the bands subtracted here come from the
        ' matching Lw set.
        If InOut = 1 Then
            BasicLwSet.F63 = Math.Round(MeasureData.Lw_In.L_Octave.F63 - Lwis - BFICalc(FanType, BladeCount, MeasureData.Speed, 63), 1)
            BasicLwSet.F125 = Math.Round(MeasureData.Lw_In.L_Octave.F125 - Lwis - BFICalc(FanType, BladeCount, MeasureData.Speed, 125), 1)
            BasicLwSet.F250 = Math.Round(MeasureData.Lw_In.L_Octave.F250 - Lwis - BFICalc(FanType, BladeCount, MeasureData.Speed, 250), 1)
            BasicLwSet.F500 = Math.Round(MeasureData.Lw_In.L_Octave.F500 - Lwis - BFICalc(FanType, BladeCount, MeasureData.Speed, 500), 1)
            BasicLwSet.F1000 = Math.Round(MeasureData.Lw_In.L_Octave.F1000 - Lwis - BFICalc(FanType, BladeCount, MeasureData.Speed, 1000), 1)
            BasicLwSet.F2000 = Math.Round(MeasureData.Lw_In.L_Octave.F2000 - Lwis - BFICalc(FanType, BladeCount, MeasureData.Speed, 2000), 1)
            BasicLwSet.F4000 = Math.Round(MeasureData.Lw_In.L_Octave.F4000 - Lwis - BFICalc(FanType, BladeCount, MeasureData.Speed, 4000), 1)
            BasicLwSet.F8000 = Math.Round(MeasureData.Lw_In.L_Octave.F8000 - Lwis - BFICalc(FanType, BladeCount, MeasureData.Speed, 8000), 1)
        ElseIf InOut = 2 Then
            BasicLwSet.F63 = Math.Round(MeasureData.Lw_Out.L_Octave.F63 - Lwis - BFICalc(FanType, BladeCount, MeasureData.Speed, 63), 1)
            BasicLwSet.F125 = Math.Round(MeasureData.Lw_Out.L_Octave.F125 - Lwis - BFICalc(FanType, BladeCount, MeasureData.Speed, 125), 1)
            BasicLwSet.F250 = Math.Round(MeasureData.Lw_Out.L_Octave.F250 - Lwis - BFICalc(FanType, BladeCount, MeasureData.Speed, 250), 1)
            BasicLwSet.F500 = Math.Round(MeasureData.Lw_Out.L_Octave.F500 - Lwis - BFICalc(FanType, BladeCount, MeasureData.Speed, 500), 1)
            BasicLwSet.F1000 = Math.Round(MeasureData.Lw_Out.L_Octave.F1000 - Lwis - BFICalc(FanType, BladeCount, MeasureData.Speed, 1000), 1)
            BasicLwSet.F2000 = Math.Round(MeasureData.Lw_Out.L_Octave.F2000 - Lwis - BFICalc(FanType, BladeCount, MeasureData.Speed, 2000), 1)
            BasicLwSet.F4000 = Math.Round(MeasureData.Lw_Out.L_Octave.F4000 - Lwis - BFICalc(FanType, BladeCount, MeasureData.Speed, 4000), 1)
            BasicLwSet.F8000 = Math.Round(MeasureData.Lw_Out.L_Octave.F8000 - Lwis - BFICalc(FanType, BladeCount, MeasureData.Speed, 8000), 1)
        End If

        Return BasicLwSet
    End Function

    ''' <summary>
    ''' Averages the Kw spectrum over all test points that have a nonzero LA on the chosen side. It
    ''' returns how many points were used and writes Kw only when that count is above zero, so on
    ''' zero the caller's Kw is left as it was. The reference power and speed for every point come
    ''' from the best total-efficiency point, which is why GetMaxEffDP runs before the loop.
    ''' </summary>
    Public Shared Function CalcAvgKwfromTestData(ByVal MeasureData() As TestData, ByRef Kw As OctaveBand, ByVal InOut As Integer, ByVal Prodinfo As ProductBaseInfo) As Integer
        Dim i, fanType, BladeCount As Integer
        Dim AuxFanW As Double = Val(GetSettingStr("OPTIONS", "AuxFan", "1", g_CFGFile))
        Dim NewKw As OctaveBand
        Dim MaxEffPoint As TestData
        Dim NPower, MMaxEff, NSpeed As Double
        Dim Total As Integer = 0
        Dim RstCFGFile As String = ""
        BladeCount = Prodinfo.BladesCount
        fanType = Prodinfo.ProductType

        Dim SumF63, SumF125, SumF250, SumF500, SumF1k, SumF2k, SumF4k, SumF8k As Double
        SumF63 = 0 : SumF125 = 0 : SumF250 = 0 : SumF500 = 0 : SumF1k = 0 : SumF2k = 0 : SumF4k = 0 : SumF8k = 0

        MaxEffPoint = New TestData
        ' EffType 1 selects total-pressure efficiency. Only the Power and Speed of the chosen
        ' point are used afterwards.
        MMaxEff = GetMaxEffDP(MeasureData, 1, MaxEffPoint)
        NPower = MaxEffPoint.Power
        NSpeed = MaxEffPoint.Speed

        For i = 0 To MeasureData.GetUpperBound(0)
            If IIf(InOut = 1, MeasureData(i).Lp_In.LA, MeasureData(i).Lp_Out.LA) = 0 Then
                Continue For
            Else
                NewKw = CalcKwFromTestData(MeasureData(i), NPower, fanType, NSpeed, BladeCount, InOut)

                If IsNothing(NewKw) Then Continue For

                Total += 1
                SumF63 += NewKw.F63
                SumF125 += NewKw.F125
                SumF250 += NewKw.F250
                SumF500 += NewKw.F500
                SumF1k += NewKw.F1000
                SumF2k += NewKw.F2000
                SumF4k += NewKw.F4000
                SumF8k += NewKw.F8000
            End If

        Next

        ' Each band is a plain arithmetic mean of dB values, rounded to 0.1. For example, F63
        ' values of 10.2 and 10.6 give 10.4.
        If Total > 0 Then
            Kw.F63 = Math.Round(SumF63 / Total, 1)
            Kw.F125 = Math.Round(SumF125 / Total, 1)
            Kw.F250 = Math.Round(SumF250 / Total, 1)
            Kw.F500 = Math.Round(SumF500 / Total, 1)
            Kw.F1000 = Math.Round(SumF1k / Total, 1)
            Kw.F2000 = Math.Round(SumF2k / Total, 1)
            Kw.F4000 = Math.Round(SumF4k / Total, 1)
            Kw.F8000 = Math.Round(SumF8k / Total, 1)
        End If

        Return Total
    End Function


    ''' <summary>
    ''' Finds the best-efficiency operating point along a measured curve. It needs at least three
    ''' points and returns 0 otherwise, with MaxEffDP untouched. It resamples the curve to 101
    ''' points evenly spaced in airflow, fills the in-between values from the measured points with
    ''' Interpolation.INLagrn3, evaluates FanEffCalc at each point and copies the best one into
    ''' MaxEffDP.
    ''' </summary>
    Public Shared Function GetMaxEffDP(ByVal Data() As TestData, ByVal EffType As Integer, ByRef MaxEffDP As TestData) As Double
        'This function is to calcuate the max efficiency point and return its data group

        Dim n As Integer = Data.Length
        If n < 3 Then Return 0
        Dim AirFlowT(n - 1), StP(n - 1), DnP(n - 1), TotalP(n - 1), Cs(n - 1), rpmT(n - 1), PowerT(n - 1) As Double

        Dim FTemp, F2Temp As Double
        Dim Dp As Double
        Dim i As Integer
        Dim j As Double
        For i = 0 To n - 1
            AirFlowT(i) = Data(i).AirFlow
            StP(i) = Data(i).StPressure
            DnP(i) = Data(i).DnPressure
            TotalP(i) = StP(i) + DnP(i)
            Cs(i) = Data(i).Current
            rpmT(i) = Data(i).Speed
            PowerT(i) = Data(i).Power
        Next

        ' Create the array to store the measuring data
        Dim Cpoints(100) As TestData
        Dim Ts, Ns, Fan2s, Fan2Ts As Double
        '* Create test array
        Ts = Math.Abs(Data(0).AirFlow - Data(Data.Length - 1).AirFlow) / 100

        '* Insert first point of data
        Cpoints(0).AirFlow = Data(0).AirFlow
        Cpoints(0).StPressure = Data(0).StPressure
        Cpoints(0).DnPressure = Data(0).DnPressure
        Cpoints(0).TotalPressure = Data(0).TotalPressure
        Cpoints(0).Current = Data(0).Current
        Cpoints(0).Speed = Data(0).Speed
        Cpoints(0).Power = Data(0).Power

        '* Insert intermediate points of data by Lagrange interpolation
        For i = 1 To Cpoints.Length - 2
            ' Intermediate points step upward from the first point's airflow, so they lie between
            ' the two end points only when airflow rises along Data.
            Cpoints(i).AirFlow = Data(0).AirFlow + i * Ts
            Cpoints(i).StPressure = Interpolation.INLagrn3(n, AirFlowT, StP, Cpoints(i).AirFlow)
            Cpoints(i).DnPressure = Interpolation.INLagrn3(n, AirFlowT, DnP, Cpoints(i).AirFlow)
            Cpoints(i).TotalPressure = Cpoints(i).StPressure + Cpoints(i).DnPressure
            Cpoints(i).Current = Interpolation.INLagrn3(n, AirFlowT, Cs, Cpoints(i).AirFlow)
            Cpoints(i).Speed = Interpolation.INLagrn3(n, AirFlowT, rpmT, Cpoints(i).AirFlow)
            Cpoints(i).Power = Interpolation.INLagrn3(n, AirFlowT, PowerT, Cpoints(i).AirFlow)
        Next

        '* Insert last point of data
        Cpoints(Cpoints.Length - 1).AirFlow = Data(n - 1).AirFlow
        Cpoints(Cpoints.Length - 1).StPressure = Data(n - 1).StPressure
        Cpoints(Cpoints.Length - 1).DnPressure = Data(n - 1).DnPressure
        Cpoints(Cpoints.Length - 1).TotalPressure = Data(n - 1).TotalPressure
        Cpoints(Cpoints.Length - 1).Current = Data(n - 1).Current
        Cpoints(Cpoints.Length - 1).Speed = Data(n - 1).Speed
        Cpoints(Cpoints.Length - 1).Power = Data(n - 1).Power

        ' The end points are copied from the measurements unchanged, so the search covers the
        ' measured extremes exactly.
        Dim MaxEff, MaxEff1, MaxEff2 As Double
        Dim MeffDP As Integer
        MaxEff = 0 : MaxEff2 = 0
        MeffDP = 0
        ' EffType 0 rates efficiency on static pressure and EffType 1 on total pressure; any other
        ' value returns 0 without filling MaxEffDP. The strict > keeps the first of any equal
        ' maxima. If no point has a positive efficiency, index 0 is reported and the result is 0.
        Select Case EffType
            Case 0
                For i = 0 To Cpoints.Length - 1
                    FTemp = FanEffCalc(Cpoints(i).AirFlow, Cpoints(i).StPressure, Cpoints(i).Power)
                    If FTemp > MaxEff Then
                        MeffDP = i
                        MaxEff = FTemp
                        MaxEff1 = FTemp
                    End If
                Next
            Case 1
                For i = 0 To Cpoints.Length - 1
                    F2Temp = FanEffCalc(Cpoints(i).AirFlow, Cpoints(i).TotalPressure, Cpoints(i).Power)
                    If F2Temp > MaxEff2 Then
                        MeffDP = i
                        MaxEff2 = F2Temp
                        MaxEff1 = F2Temp
                    End If
                Next
            Case Else
                Return 0
        End Select

        ' Only these seven fields of MaxEffDP are written; any other fields keep whatever the
        ' caller passed in.
        MaxEffDP.AirFlow = Cpoints(MeffDP).AirFlow
        MaxEffDP.StPressure = Cpoints(MeffDP).StPressure
        MaxEffDP.DnPressure = Cpoints(MeffDP).DnPressure
        MaxEffDP.TotalPressure = Cpoints(MeffDP).TotalPressure
        MaxEffDP.Current = Cpoints(MeffDP).Current
        MaxEffDP.Speed = Cpoints(MeffDP).Speed
        MaxEffDP.Power = Cpoints(MeffDP).Power

        'Return the max efficiency
        Return MaxEff1
    End Function


End Class
