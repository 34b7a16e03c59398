' Computes moist-air properties from pressure in Pa, temperature in °C, absolute humidity in g/kg
' and relative humidity in percent: heat capacities, water and air enthalpy, saturation pressure
' and temperature, humidity and density. fMattningstryck underlies fAbsFukt, fAbsFuktMax and
' fRelFukt. fEntalpi builds on fAbsFuktMax. fTemperatur inverts the enthalpy formula directly, and
' fTemperaturIterering inverts it by search through fAbsFukt. No function keeps state, so they can
' be called in any order.
Imports System.Math
Module modPsychrometrics
#Region "Luft, Ånga, Vatten och fuktig luft"
    ''' <summary>
    ''' Cubic in temperature, about 1.006 at T = 0.
    ''' </summary>
    Public Function fVärmekapacitetLuft(ByVal T As Double) As Double
        Return 1.006256 + 2.12536 * 10 ^ -5 * T + 4.180195 * 10 ^ -7 * T * T - 1.521916 * 10 ^ -10 * T ^ 3
    End Function

    ''' <summary>
    ''' Cubic in temperature, about 1.858 at 0.
    ''' </summary>
    Public Function fVärmekapacitetÅnga(ByVal Temperatur As Double) As Double
        Return 1.858449 + 1.004405 * 10 ^ -3 * Temperatur - 6.275304 * 10 ^ -6 * Temperatur ^ 2 + 1.340852 * 10 ^ -7 * Temperatur ^ 3
    End Function

    Public Function fEntalpiVatten(ByVal Temperatur As Double) As Double
        ' The result depends on the temperature range. Above 100 it is vapour, 2501 + 1.86·T, so
        ' 120 gives 2724.2. From 0 to 100 it is liquid, 4.19·T. Below 0 it is offset by -334, so
        ' -10 gives -354.9.
        If Temperatur > 100 Then
            fEntalpiVatten = 2500 - 2.0425 * Temperatur - 0.003813 * Temperatur ^ 2
            fEntalpiVatten = 2501 + 1.86 * Temperatur
        ElseIf Temperatur >= 0 Then
            fEntalpiVatten = 4.19 * Temperatur
        Else
            fEntalpiVatten = -334 + 2.09 * Temperatur
        End If
    End Function
#End Region

#Region "Fuktig luft"
    Public Function fAbsFukt(ByVal Lufttryck As Double, ByVal Temperatur As Double, ByVal RelFukt As Double) As Double
        Dim Mattningstryck As Double
        Mattningstryck = fMattningstryck(Temperatur)

        ' Capping the saturation pressure one below total pressure keeps p/ps above 1, so the
        ' denominator stays positive once ps would reach p.
        If Mattningstryck > (Lufttryck - 1) Then
            Mattningstryck = Lufttryck - 1
        End If

        ' x = 0.6222·φ/(p/ps − φ) in g/kg. At 101325 Pa and 20 °C, ps ≈ 2336.6, so 50 % gives
        ' about 7.26.
        fAbsFukt = 0.6222 * (RelFukt / 100) / (Lufttryck / Mattningstryck - (RelFukt / 100)) * 1000
    End Function

    Public Function fAbsFuktMax(ByVal Lufttryck As Double, ByVal Temperatur As Double) As Double
        Dim Mattningstryck As Double
        Mattningstryck = fMattningstryck(Temperatur)

        If Mattningstryck > (Lufttryck - 1) Then
            Mattningstryck = Lufttryck - 1
        End If

        ' Saturated case, φ = 1, with the same cap. At 20 °C and 101325 Pa this gives about 14.69
        ' g/kg.
        fAbsFuktMax = 0.6222 * Mattningstryck / (Lufttryck - Mattningstryck) * 1000
    End Function

    Public Function fDensitet(ByVal Lufttryck As Double, ByVal Temperatur As Double, ByVal AbsFukt As Double) As Double
        ' Uses 461.39 as the vapour gas constant with kelvin. Dry air, x = 0, at 20 °C and 101325
        ' Pa gives about 1.204 kg/m³.
        fDensitet = (1 + AbsFukt / 1000) / (AbsFukt / 1000 + 0.6222) * Lufttryck / 461.39 / (273.15 + Temperatur)
    End Function

    'Praxisuppgifter om vatten och vattenånga (http://www.iapws.org/r7-98.pdf)
    Public Function fMattningstryck(ByVal Temperatur As Double) As Double
        ' Exponential fits are used below 0.01, up to 100 and up to 200, each giving 611 at 0.
        ' Above 200 a power law is used.
        If Temperatur < 0.01 Then
            fMattningstryck = 611 * Exp(0.08203575 * Temperatur _
                                        - 0.0005268726 * Temperatur ^ 2 _
                                        - 2.0664720000000004E-05 * Temperatur ^ 3 _
                                        - 5.888869999999999E-07 * Temperatur ^ 4)
        ElseIf Temperatur <= 100 Then
            fMattningstryck = 611 * Exp(0.07257 * Temperatur _
                                        - 0.0002937 * Temperatur ^ 2 _
                                        + 0.000000981 * Temperatur ^ 3 _
                                        - 0.000000001901 * Temperatur ^ 4)
        ElseIf Temperatur <= 200 Then
            fMattningstryck = 611 * Exp(0.07142753 * Temperatur _
                                        - 0.0002600931 * Temperatur ^ 2 _
                                        + 6.432222999999999E-07 * Temperatur ^ 3 _
                                        - 0.0000000007410232 * Temperatur ^ 4)
        Else
            fMattningstryck = 0.000274219312827204 * Temperatur ^ 4.23882361499908
        End If
    End Function

    Public Function fRelFukt(ByVal Lufttryck As Double, ByVal Temperatur As Double, ByVal AbsFukt As Double) As Double
        ' Inverse of fAbsFukt without the pressure cap. 7.26 g/kg at 20 °C and 101325 Pa returns
        ' about 50 %.
        fRelFukt = AbsFukt / 1000 / (0.6222 + AbsFukt / 1000) * Lufttryck / fMattningstryck(Temperatur) * 100
    End Function

    Public Function fEntalpi(ByVal Lufttryck As Double, ByVal Temperatur As Double, ByVal AbsFukt As Double) As Double
        Dim MättadFukt As Double = fAbsFuktMax(Lufttryck, Temperatur) / 1000
        Dim Värme As Double

        ' Moisture above saturation is added as liquid at 4.19·T when T ≥ 0, or frozen at −334 +
        ' 2.09·T below 0. Only the saturated part counts as vapour.
        If (Temperatur >= 0) And (AbsFukt / 1000 > MättadFukt) Then
            Värme = (AbsFukt / 1000 - MättadFukt) * 4.19 * Temperatur
        ElseIf (Temperatur < 0) And (AbsFukt / 1000 > MättadFukt) Then
            Värme = (AbsFukt / 1000 - MättadFukt) * (-334 + 2.09 * Temperatur)
        Else
            Värme = 0
            ' When unsaturated, all moisture counts as vapour in the term below.
            MättadFukt = AbsFukt / 1000
        End If

        ' At 20 °C and 7.26 g/kg this gives 20.2 + 18.43, so 38.6 after rounding.
        fEntalpi = 1.01 * Temperatur + MättadFukt * (1.86 * Temperatur + 2501) + Värme

        ' Rounding to one decimal means fTemperatur cannot reproduce the input temperature
        ' exactly.
        fEntalpi = Math.Round(fEntalpi, 1)
    End Function

    Public Function fTemperatur(ByVal Entalpi As Double, ByVal AbsFukt As Double) As Double
        Dim XS As Double = AbsFukt / 1000

        ' Solves the unsaturated enthalpy formula for T. Input 38.6 and 7.26 gives about 19.97.
        fTemperatur = (Entalpi - XS * 2501) / (1.01 + XS * 1.86)
    End Function

    'Praxisuppgifter om vatten och vattenånga (http://www.iapws.org/r7-98.pdf)
    Public Function fMattTemperatur(ByVal P As Double) As Double
        If P < 611 Then
            fMattTemperatur = -36.954 * Log(P) _
                              + 12.3323 * Log(P) ^ 2 _
                              - 1.44599 * Log(P) ^ 3 _
                              + 0.065712 * Log(P) ^ 4
        ElseIf P < 101320 Then
            fMattTemperatur = -24.576 * Log(P) _
                              + 6.2152 * Log(P) ^ 2 _
                              - 0.47549 * Log(P) ^ 3 _
                              + 0.016186 * Log(P) ^ 4 + 0.01
        ElseIf P < 1555100 Then
            fMattTemperatur = -28.841 * Log(P) _
                              + 7.0525 * Log(P) ^ 2 _
                              - 0.52218 * Log(P) ^ 3 _
                              + 0.016732 * Log(P) ^ 4 - 0.22
        Else
            fMattTemperatur = 6.92315986 * P ^ 0.23591451
        End If
    End Function

    ''' <summary>
    ''' Searches for the temperature where air at the given relative humidity reaches the given
    ''' enthalpy. It steps down by 1 until at or below target, then up by 0.01 until at or above it.
    ''' </summary>
    Public Function fTemperaturIterering(ByVal Lufttryck As Double, ByVal Entalpi As Double, ByVal RelFukt As Double) As Double
        Dim XS As Double = RelFukt / 100
        Dim Entalpi2 As Double
        Dim Temp As Double
        Dim X As Double

        'Startvärden
        Temp = Entalpi + 1
        ' Starting above the target guarantees the first loop runs at least once.
        Entalpi2 = Entalpi + 2

        ' The starting point never exceeds 100.
        If Temp > 100 Then
            Temp = 100
        End If

        While (Entalpi2 > Entalpi)
            Temp = Temp - 1

            X = fAbsFukt(Lufttryck, Temp, XS * 100) / 1000

            Entalpi2 = 1.01 * Temp + X * (1.86 * Temp + 2501)
        End While

        While (Entalpi2 < Entalpi)
            Temp = Temp + 0.01

            X = fAbsFukt(Lufttryck, Temp, XS * 100) / 1000

            Entalpi2 = 1.01 * Temp + X * (1.86 * Temp + 2501)
        End While

        ' Returns the middle of the last 0.01 step, so the error is within about ±0.005.
        fTemperaturIterering = Temp - 0.005
    End Function

#End Region

End Module
