' Converts engineering quantities between units: force, temperature, pressure, air volume or mass
' flow, velocity, power, distance, density and specific fan power. It also formats values as text
' with precision that depends on their size, and turns unit and fan-related enum values into
' display labels. The force, temperature, pressure and volume converters bring the input to one
' base unit (N, °C, Pa or m³/s) in a first Select Case and convert from it to the target in a
' second; the other converters use a nested Select Case with one factor per source and target
' pair. When their Eurovent flag is set, several converters pass the result to EuroventConvert,
' which rounds it by an attribute on the target unit's enum member. The formatting functions call
' the matching label function when ShowUnit is set, and all functions are Shared and keep no state
' between calls.
Imports System.Text.RegularExpressions
Imports Drabetec.Cheetah2.Constants

''' <summary>
''' Registered for COM through ComClass with the three GUID constants below, which identify the
''' class, its interface and its event interface to COM clients, so changing one changes the
''' identity those clients bind to.
''' </summary>
<ComClass(Conversion.ClassId, Conversion.InterfaceId, Conversion.EventsId)> _
Public Class Conversion

#Region "COM GUIDs"
    Public Const ClassId As String = "d328e2cf-a343-442f-bd47-6042b119300f"
    Public Const InterfaceId As String = "be731660-c1e4-4d31-b3fa-f053bc09e4fe"
    Public Const EventsId As String = "1fa1f9f0-1083-4519-a80f-c33c7b99a4d4"
#End Region

    ''' <summary>
    ''' COM creates the class through this public drabetecerless constructor.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

#Region "Conversions"
    ''' <summary>
    ''' Converts force through newtons: the source is scaled into N and then out to the target with
    ''' the same factor, 4.448222 N per lbf. Example: 10 lbf gives 44.48222 N. A unit not listed in
    ''' either Select Case leaves the Double at its default 0, so the function returns 0.
    ''' </summary>
    Public Shared Function ChangeForceUnit(ByVal Force As Double, ByVal FromUnit As ForceUnit, ByVal ToUnit As ForceUnit) As Double
        Dim Output As Double
        Dim ForceN As Double

        ' The value is held in newtons between the two blocks, so a new unit needs a case in both
        ' of them.
        Select Case FromUnit
            Case ForceUnit.Newton
                ForceN = Force
            Case ForceUnit.PoundForce
                ForceN = Force * 4.448222
        End Select

        Select Case ToUnit
            Case ForceUnit.Newton
                Output = ForceN
            Case ForceUnit.PoundForce
                Output = ForceN / 4.448222
        End Select

        Return Output
    End Function

    ''' <summary>
    ''' Converts temperature through °C: the first Select Case brings the input to Celsius, the
    ''' second goes from Celsius to the target. Example: 68 °F becomes (68 - 32) * 5 / 9 = 20 °C,
    ''' and then 293.15 K if Kelvin is the target. DegreeR is multiplied by 1.25 going in and
    ''' divided by 1.25 coming out, so the two steps are inverse.
    ''' </summary>
    Public Shared Function ChangeTemperatureUnit(ByVal Temperature As Double, ByVal FromUnit As TemperatureUnit, ByVal ToUnit As TemperatureUnit, Optional ByVal Eurovent As Boolean = False) As Double
        Dim Output As Double
        Dim TemperatureC As Double

        Select Case FromUnit
            Case TemperatureUnit.DegreeC
                TemperatureC = Temperature
            Case TemperatureUnit.DegreeF
                TemperatureC = (Temperature - 32) * 5 / 9
            Case TemperatureUnit.DegreeR
                TemperatureC = Temperature * 1.25
            Case TemperatureUnit.Kelvin
                TemperatureC = Temperature - 273.15
        End Select

        Select Case ToUnit
            Case TemperatureUnit.DegreeC
                Output = TemperatureC
            Case TemperatureUnit.DegreeF
                Output = TemperatureC * 9 / 5 + 32
            Case TemperatureUnit.DegreeR
                Output = TemperatureC / 1.25
            Case TemperatureUnit.Kelvin
                Output = TemperatureC + 273.15
        End Select

        ' EuroventConvert receives ToUnit, not FromUnit, so the target unit's rounding attribute
        ' sets the precision. A target with no such attribute comes back unrounded.
        If Eurovent Then
            Output = EuroventConvert(ToUnit, Output)
        End If

        Return Output
    End Function

    ''' <summary>
    ''' Converts pressure through pascals. Example: 1 inwg enters as 1 * 9.81 * 25.4 = 249.174 Pa,
    ''' and dividing that by 9.81 on the way out gives 25.4 mmwg. Unlisted units leave the result at
    ''' 0.
    ''' </summary>
    Public Shared Function ChangePressureUnit(ByVal Pressure As Double, ByVal FromUnit As PressureUnit, ByVal ToUnit As PressureUnit, Optional ByVal Eurovent As Boolean = False) As Double
        Dim Output As Double
        Dim PressurePa As Double

        ' The value is held in pascals between the two blocks, so a new unit needs a matching case
        ' in each block with inverse factors.
        Select Case FromUnit
            Case PressureUnit.puPa
                PressurePa = Pressure
            Case PressureUnit.puNm2 'Same as Pa
                PressurePa = Pressure
            ' mmwg, mmCE and kgf/m² share one factor, 9.81 Pa per unit, so converting between any
            ' two of them leaves the number as it was, apart from floating-point rounding.
            Case PressureUnit.puMMwg, _
                 PressureUnit.pummCE, _
                 PressureUnit.puKgFm2
                PressurePa = Pressure * 9.81
            Case PressureUnit.puInwg
                PressurePa = Pressure * 9.81 * 25.4
            Case PressureUnit.puMbar
                PressurePa = Pressure * 100
            Case PressureUnit.puKPa
                PressurePa = Pressure * 1000
            Case PressureUnit.puMMHg
                PressurePa = Pressure * 133.322
            Case PressureUnit.puInHg
                PressurePa = Pressure * 3386
            Case PressureUnit.puBar
                PressurePa = Pressure * 100000
        End Select

        Select Case ToUnit
            Case PressureUnit.puPa
                Output = PressurePa
            Case PressureUnit.puNm2 'Same as Pa
                Output = PressurePa
            Case PressureUnit.puMMwg, _
                 PressureUnit.pummCE, _
                 PressureUnit.puKgFm2
                Output = PressurePa / 9.81
            Case PressureUnit.puInwg
                ' 249.174 is the product 9.81 * 25.4 used when inwg is the source, which keeps the
                ' two directions inverse.
                Output = PressurePa / 249.174
            Case PressureUnit.puMbar
                Output = PressurePa / 100
            Case PressureUnit.puKPa
                Output = PressurePa / 1000
            Case PressureUnit.puMMHg
                Output = PressurePa / 133.322
            Case PressureUnit.puInHg
                Output = PressurePa / 3386
            Case PressureUnit.puBar
                Output = PressurePa / 100000
        End Select

        If Eurovent Then
            Output = EuroventConvert(ToUnit, Output)
        End If

        Return Output
    End Function

    ''' <summary>
    ''' Takes the target unit as a boxed enum and reads attributes declared on that enum member
    ''' through the GetAttribute extension. RoundedAttribute is checked first and wins when both are
    ''' present; SignificantFiguresAttribute applies only when it is absent, and a member with
    ''' neither returns the value untouched. Each attribute's own Apply does the rounding, so
    ''' changing a unit's precision means editing the attribute on the enum, not this function.
    ''' </summary>
    Public Shared Function EuroventConvert(ByVal e As System.Enum, ByVal value As Double) As Double
        If Not e.GetAttribute(Of Constants.RoundedAttribute)() Is Nothing Then
            Return e.GetAttribute(Of Constants.RoundedAttribute)().Apply(value)
        ElseIf Not e.GetAttribute(Of Constants.SignificantFiguresAttribute)() Is Nothing Then
            Return e.GetAttribute(Of Constants.SignificantFiguresAttribute)().Apply(value)
        Else
            Return value
        End If
    End Function

    ''' <summary>
    ''' Converts an air flow between volume or mass units and between actual, normal (DIN or ISO)
    ''' and standard bases. The input is turned into m³/s in its own unit, divided by the source
    ''' type's coefficient to give actual flow, converted to the target unit, and finally multiplied
    ''' by the target type's coefficient. Each coefficient is the actual density divided by the
    ''' reference density of its type, so a normal or standard flow equals actual flow times actual
    ''' density over reference density.
    ''' </summary>
    Public Shared Function ChangeVolumeUnit(ByVal Volume As Double, _
                                                        ByVal FromUnit As VolumeUnit, _
                                                        ByVal ToUnit As VolumeUnit, _
                                                        Optional ByVal FromType As VolumeType = VolumeType.vtActual, _
                                                        Optional ByVal ToType As VolumeType = VolumeType.vtActual, _
                                                        Optional ByVal Conditions As Conditions = Nothing, _
                                                        Optional ByVal Eurovent As Boolean = False) As Double
        'Volume to m³/s
        'Converts from normal to actual
        'Then Converts from to
        'Then converts from actual to normal

        Dim Output, VolumeM3S, Density As Double
        ' With Conditions supplied, the density comes from ComputeDensity(True). Without them
        ' 1.204 is used, which makes the vtStandard coefficient exactly 1, so standard and actual
        ' flows then give the same numbers.
        If Not Conditions Is Nothing Then
            Density = Conditions.ComputeDensity(True)
        Else
            Density = 1.204
        End If

        Dim Coeff As Double

        ' Example without conditions: 100 m³/h NormalDIN uses Coeff = 1.204 / 1.293 ≈ 0.9312. Then
        ' 100 / 3600 = 0.027778 m³/s, divided by 0.9312 gives about 0.029830 m³/s actual, which is
        ' about 107.39 m³/h actual, the same as 100 * 1.293 / 1.204.
        Select Case FromType
            Case VolumeType.vtActual
                Coeff = 1
            Case VolumeType.vtNormalDIN
                Coeff = Density / 1.293  '0°C
            Case VolumeType.vtNormalISO
                Coeff = Density / 1.22  '15°C
            Case VolumeType.vtStandard
                Coeff = Density / 1.204
        End Select

        ' Every unit is first brought to actual m³/s. Mass units divide by the actual density, so
        ' 1.204 kg/s with no conditions is 1 m³/s. An unlisted unit leaves VolumeM3S at 0.
        Select Case FromUnit
            Case VolumeUnit.vuM3S
                VolumeM3S = Volume
            Case VolumeUnit.vuM3H
                VolumeM3S = Volume / 3600
            Case VolumeUnit.vuLS
                VolumeM3S = Volume / 1000
            Case VolumeUnit.vuCFM
                VolumeM3S = Volume / 2118
            Case VolumeUnit.vuKGS
                VolumeM3S = Volume / Density
            Case VolumeUnit.vuKGH
                VolumeM3S = Volume / 3600 / Density
            Case VolumeUnit.vuM3M
                VolumeM3S = Volume / 60
            Case VolumeUnit.vuLM
                VolumeM3S = Volume / 60000
            Case VolumeUnit.vuLH
                VolumeM3S = Volume / 3600000
            Case VolumeUnit.vuGPM
                VolumeM3S = Volume / 13198
            Case VolumeUnit.vuUSGPM
                VolumeM3S = Volume / 15850
        End Select

        ' The later unit factors and the mass units assume VolumeM3S is actual flow. This division
        ' by the source coefficient is what turns a normal or standard flow into actual flow.
        VolumeM3S = VolumeM3S / Coeff

        ' The output factors mirror the input table one for one, and mass targets multiply by the
        ' same Density that mass sources divided by, so a unit-only change between equal types
        ' round-trips.
        Select Case ToUnit
            Case VolumeUnit.vuM3S
                Output = VolumeM3S
            Case VolumeUnit.vuM3H
                Output = VolumeM3S * 3600
            Case VolumeUnit.vuLS
                Output = VolumeM3S * 1000
            Case VolumeUnit.vuCFM
                Output = VolumeM3S * 2118
            Case VolumeUnit.vuKGS
                Output = VolumeM3S * Density
            Case VolumeUnit.vuKGH
                Output = VolumeM3S * 3600 * Density
            Case VolumeUnit.vuM3M
                Output = VolumeM3S * 60
            Case VolumeUnit.vuLM
                Output = VolumeM3S * 60000
            Case VolumeUnit.vuLH
                Output = VolumeM3S * 3600000
            Case VolumeUnit.vuGPM
                Output = VolumeM3S * 13198
            Case VolumeUnit.vuUSGPM
                Output = VolumeM3S * 15850
        End Select

        ' The target coefficient uses the same Density as the source, so density cancels when both
        ' types are normal or standard. For example, NormalISO to NormalDIN simply multiplies by
        ' 1.22 / 1.293, about 0.9435.
        Select Case ToType
            Case VolumeType.vtActual
                Coeff = 1
            Case VolumeType.vtNormalDIN
                Coeff = Density / 1.293 '0°C
            Case VolumeType.vtNormalISO
                Coeff = Density / 1.22     '15°C
            Case VolumeType.vtStandard
                Coeff = Density / 1.204
        End Select

        Output = Output * Coeff

        If Eurovent Then
            Output = EuroventConvert(ToUnit, Output)
        End If

        Return Output
    End Function

#End Region
#Region "ToString"
    ''' <summary>
    ''' Formats a pressure with fewer decimals as its size grows: three places below 1, two below
    ''' 10, one below 50, and none above. Math.Abs makes negative readings follow the same bands, so
    ''' -0.5 shows as -0.500. The "n" format uses the current culture's separators, so 1234.4 shows
    ''' as 1,234 under an English culture. The unit label is added after a space only when ShowUnit
    ''' is set, and LanguageUnits is passed on to the label lookup.
    ''' </summary>
    Public Shared Function PressureToString(ByVal Value As Double, _
                                            Optional ByVal PressureUnit As PressureUnit = PressureUnit.puKPa, _
                                            Optional ByVal ShowUnit As Boolean = False, _
                                            Optional ByVal LanguageUnits As Dictionary(Of PressureUnit, String) = Nothing) As String

        Dim Output As String
        Select Case Math.Abs(Value)
            Case Is < 1
                Output = Value.ToString("n3")
            Case Is < 10
                Output = Value.ToString("n2")
            Case Is < 50
                Output = Value.ToString("n1")
            Case Else
                Output = Value.ToString("n0")
        End Select

        If ShowUnit Then
            Output = Output & " " & PressureUnitToString(PressureUnit, LanguageUnits)
        End If

        Return Output
    End Function

    ''' <summary>
    ''' Uses the same four bands as PressureToString, but on the signed value and with limits just
    ''' below 1, 10 and 50. A value such as 9.995 therefore falls in the one-decimal band and shows
    ''' as 10.0 rather than 10.00. Every negative value falls in the first band and gets three
    ''' decimals. VolumeType only changes the unit label, adding the N or S prefix and the
    ''' normal-condition suffix.
    ''' </summary>
    Public Shared Function VolumeToString(ByVal Value As Double, _
                                          Optional ByVal VolumeUnit As VolumeUnit = VolumeUnit.vuM3S, _
                                          Optional ByVal ShowUnit As Boolean = False, _
                                          Optional ByVal VolumeType As VolumeType = VolumeType.vtUndefined, _
                                          Optional ByVal LanguageUnits As Dictionary(Of VolumeUnit, String) = Nothing) As String

        Dim Output As String
        Select Case Value
            Case Is < 0.99
                Output = Value.ToString("n3")
            Case Is < 9.99
                Output = Value.ToString("n2")
            Case Is < 49.99
                Output = Value.ToString("n1")
            Case Else
                Output = Value.ToString("n0")
        End Select

        If ShowUnit Then
            Output = Output & " " & VolumeUnitToString(VolumeUnit, VolumeType, LanguageUnits)
        End If

        Return Output
    End Function

    ''' <summary>
    ''' Rounds by the same magnitude bands, with MaxDecimalPlaces as a cap: each band uses the
    ''' smaller of its own limit and the cap. Example: 0.12345 gives 0.123 with the default cap and
    ''' 0.12 with a cap of 2, while 12.345 gives 12.3 for any cap of 1 or more. Negative values fall
    ''' in the first band.
    ''' </summary>
    Public Shared Function RoundPower(ByVal Value As Double, Optional ByVal MaxDecimalPlaces As Integer = 3) As Double
        Dim Output As Double
        Select Case Value
            Case Is < 1
                Output = Math.Round(Value, If(MaxDecimalPlaces < 3, MaxDecimalPlaces, 3))
            Case Is < 10
                Output = Math.Round(Value, If(MaxDecimalPlaces < 2, MaxDecimalPlaces, 2))
            Case Is < 50
                Output = Math.Round(Value, If(MaxDecimalPlaces < 1, MaxDecimalPlaces, 1))
            Case Else
                Output = Math.Round(Value, If(MaxDecimalPlaces < 0, MaxDecimalPlaces, 0))
        End Select

        Return Output
    End Function

    ''' <summary>
    ''' Returns "-" for zero or negative values before any formatting, so no unit label is added to
    ''' it. ToDecimalPlaces of 0 or more fixes the number of places; otherwise the RoundPower bands
    ''' apply with MaxDecimalPlaces as a cap. The "f" format has no group separators. Example:
    ''' 0.4567 gives "0.457", and 1234.6 gives "1235".
    ''' </summary>
    Public Shared Function PowerToString(ByVal Value As Double, _
                                          Optional ByVal PowerUnit As PowerUnit = PowerUnit.pukW, _
                                          Optional ByVal ShowUnit As Boolean = False, _
                                          Optional ByVal MaxDecimalPlaces As Integer = 3, _
                                          Optional ByVal LanguageUnits As Dictionary(Of PowerUnit, String) = Nothing, _
                                          Optional ByVal ToDecimalPlaces As Integer = -1) As String
        Dim Output As String
        If Value <= 0.0 Then
            Return "-"
        End If
        If ToDecimalPlaces > -1 Then
            Output = Value.ToString("f" & ToDecimalPlaces)
        Else
            Select Case Value
                Case Is < 1
                    Output = Value.ToString("f" & If(MaxDecimalPlaces < 3, MaxDecimalPlaces, 3))
                Case Is < 10
                    Output = Value.ToString("f" & If(MaxDecimalPlaces < 2, MaxDecimalPlaces, 2))
                Case Is < 50
                    Output = Value.ToString("f" & If(MaxDecimalPlaces < 1, MaxDecimalPlaces, 1))
                Case Else
                    Output = Value.ToString("f" & If(MaxDecimalPlaces < 0, MaxDecimalPlaces, 0))
            End Select
        End If
        If ShowUnit Then
            Output = Output & " " & PowerUnitToString(PowerUnit, LanguageUnits)
        End If

        Return Output
    End Function

    ''' <summary>
    ''' With no override, the unit sets the precision: two fixed decimals for m/s and for any
    ''' unlisted unit, none for ft/min, so 393.7 ft/min prints "394". With OverrideDecimalPlaces of
    ''' 0 or more, the value is rounded and printed in general format, which drops trailing zeros:
    ''' 2.5 with an override of 2 prints "2.5".
    ''' </summary>
    Public Shared Function VelocityToString(ByVal Value As Double, _
                                            Optional ByVal VelocityUnit As VelocityUnit = VelocityUnit.vuMS, _
                                            Optional ByVal ShowUnit As Boolean = False, _
                                            Optional ByVal OverrideDecimalPlaces As Integer = -1, _
                                            Optional ByVal LanguageUnits As Dictionary(Of VelocityUnit, String) = Nothing) As String

        Dim Output As String
        ' Math.Round rounds halves to even by default, so 2.125 with an override of 2 prints
        ' "2.12".
        If OverrideDecimalPlaces > -1 Then
            Output = Math.Round(Value, OverrideDecimalPlaces).ToString
        Else
            Select Case VelocityUnit
                Case Constants.VelocityUnit.vuMS
                    Output = Value.ToString("f2")
                Case Constants.VelocityUnit.vuFTM
                    Output = Value.ToString("f0")
                Case Else
                    Output = Value.ToString("f2")
            End Select
        End If

        If ShowUnit Then
            Output = Output & " " & VelocityUnitToString(VelocityUnit, LanguageUnits)
        End If

        Return Output
    End Function

    ''' <summary>
    ''' Both paths round with Math.Round and then use the general ToString, so trailing zeros are
    ''' dropped: 1.2 kg/m³ prints "1.2", not "1.20". kg/m³ and unlisted units keep two decimals,
    ''' lb/ft³ keeps three, and an OverrideDecimalPlaces of 0 or more replaces either.
    ''' </summary>
    Public Shared Function DensityToString(ByVal Value As Double, _
                                            Optional ByVal DensityUnit As DensityUnit = DensityUnit.duKgM3, _
                                            Optional ByVal ShowUnit As Boolean = False, _
                                            Optional ByVal OverrideDecimalPlaces As Integer = -1, _
                                            Optional ByVal LanguageUnits As Dictionary(Of DensityUnit, String) = Nothing) As String

        Dim Output As String
        If OverrideDecimalPlaces > -1 Then
            Output = Math.Round(Value, OverrideDecimalPlaces).ToString
        Else
            Select Case DensityUnit
                Case Constants.DensityUnit.duKgM3
                    Output = Math.Round(Value, 2).ToString
                Case Constants.DensityUnit.duLbFt3
                    Output = Math.Round(Value, 3).ToString
                Case Else
                    Output = Math.Round(Value, 2).ToString
            End Select
        End If

        If ShowUnit Then
            Output = Output & " " & DensityUnitToString(DensityUnit, LanguageUnits)
        End If

        Return Output
    End Function
    ''' <summary>
    ''' Converts between m/s and ft/min with one factor, 196.85 ft/min per m/s, so 2 m/s gives 393.7
    ''' ft/min. Any pair not listed leaves the result at 0 before the optional Eurovent rounding.
    ''' </summary>
    Public Shared Function ChangeVelocityUnit(ByVal Value As Double, ByVal FromUnit As VelocityUnit, ByVal ToUnit As VelocityUnit, Optional ByVal Eurovent As Boolean = False) As Double
        Dim Output As Double
        Select Case FromUnit
            Case VelocityUnit.vuMS
                Select Case ToUnit
                    Case VelocityUnit.vuMS
                        Output = Value
                    Case VelocityUnit.vuFTM
                        Output = Value * 196.85
                End Select
            Case VelocityUnit.vuFTM
                Select Case ToUnit
                    Case VelocityUnit.vuMS
                        Output = Value / 196.85
                    Case VelocityUnit.vuFTM
                        Output = Value
                End Select
        End Select

        If Eurovent Then
            Output = EuroventConvert(ToUnit, Output)
        End If
        Return Output
    End Function

    ''' <summary>
    ''' Converts power with one formula per source and target pair, taking 1 kW as 1.341 hp and as
    ''' 1.359 cv. Conversions from hp or W to the other units go through kW first. Example: 10 hp
    ''' gives 10 / 1.341 * 1000, about 7457 W. Unlisted units leave the result at 0.
    ''' </summary>
    Public Shared Function ChangePowerUnit(ByVal Value As Double, ByVal FromUnit As PowerUnit, ByVal ToUnit As PowerUnit, Optional ByVal Eurovent As Boolean = False) As Double
        Dim Output As Double
        Select Case FromUnit
            Case PowerUnit.pukW
                Select Case ToUnit
                    Case PowerUnit.pukW
                        Output = Value
                    Case PowerUnit.puHP      '1341 W
                        Output = Value * 1.341
                    Case PowerUnit.puW
                        Output = Value * 1000
                    Case PowerUnit.puCV      '1 cv = 736 W
                        Output = Value * 1.359
                End Select
            Case PowerUnit.puHP      '1341 W
                Select Case ToUnit
                    Case PowerUnit.pukW
                        Output = Value / 1.341
                    Case PowerUnit.puHP
                        Output = Value
                    Case PowerUnit.puW
                        Output = (Value / 1.341) * 1000
                    Case PowerUnit.puCV      '1 cv = 736 W
                        Output = (Value / 1.341) * 1.359
                End Select
            Case PowerUnit.puW
                Select Case ToUnit
                    Case PowerUnit.pukW
                        Output = Value / 1000
                    Case PowerUnit.puHP      '1341 W
                        Output = (Value / 1000) * 1.341
                    Case PowerUnit.puW
                        Output = Value
                    Case PowerUnit.puCV      '1 cv = 736 W
                        Output = (Value / 1000) * 1.359
                End Select
            Case PowerUnit.puCV
                Select Case ToUnit
                    Case PowerUnit.pukW
                        Output = Value / 1.359
                    Case PowerUnit.puHP      '1341 W
                        ' cv to hp uses its own fixed factor, 0.9859, rather than the path through
                        ' kW that the other cv cases use.
                        Output = Value * 0.9859
                    Case PowerUnit.puW
                        Output = (Value / 1.359) * 1000
                    Case PowerUnit.puCV
                        Output = Value
                End Select
        End Select

        If Eurovent Then
            Output = EuroventConvert(ToUnit, Output)
        End If

        Return Output
    End Function

    ''' <summary>
    ''' Converts lengths with a direct factor per pair; metres to feet divides by 0.3048, while feet
    ''' to metres multiplies by it. Example: 2 ft gives 2 * 304.8 = 609.6 mm, and 10 mm gives 10 *
    ''' 0.0393701 = 0.393701 in. Unlisted units return 0.
    ''' </summary>
    Public Shared Function ChangeDistanceUnit(ByVal Distance As Double, ByVal FromUnit As DistanceUnit, ByVal ToUnit As DistanceUnit) As Double
        Dim Output As Double
        Select Case FromUnit
            Case DistanceUnit.duM
                Select Case ToUnit
                    Case DistanceUnit.duM
                        Output = Distance
                    Case DistanceUnit.duFT
                        Output = Distance / 0.3048
                    Case DistanceUnit.duINCH
                        Output = Distance * 39.3701
                    Case DistanceUnit.duMM
                        Output = Distance * 1000
                End Select
            Case DistanceUnit.duFT
                Select Case ToUnit
                    Case DistanceUnit.duM
                        Output = Distance * 0.3048
                    Case DistanceUnit.duFT
                        Output = Distance
                    Case DistanceUnit.duINCH
                        Output = Distance * 12
                    Case DistanceUnit.duMM
                        Output = Distance * 304.8
                End Select
            Case DistanceUnit.duINCH
                Select Case ToUnit
                    Case DistanceUnit.duFT
                        Output = Distance * 0.0833333
                    Case DistanceUnit.duM
                        Output = Distance * 0.0254
                    Case DistanceUnit.duMM
                        Output = Distance * 25.4
                    Case DistanceUnit.duINCH
                        Output = Distance
                End Select
            Case DistanceUnit.duMM
                Select Case ToUnit
                    Case DistanceUnit.duFT
                        Output = Distance * 0.00328084
                    Case DistanceUnit.duM
                        Output = Distance * 0.001
                    Case DistanceUnit.duMM
                        Output = Distance
                    Case DistanceUnit.duINCH
                        Output = Distance * 0.0393701
                End Select
        End Select
        Return Output
    End Function

    ''' <summary>
    ''' Converts density with the round factor 16 between kg/m³ and lb/ft³, so 1.2 kg/m³ gives 0.075
    ''' lb/ft³, and 0.075 lb/ft³ gives 1.2 kg/m³ back. Other units return 0.
    ''' </summary>
    Public Shared Function ChangeDensityUnit(ByVal Density As Double, ByVal FromUnit As DensityUnit, ByVal ToUnit As DensityUnit) As Double
        Dim Output As Double
        Select Case FromUnit
            Case DensityUnit.duKgM3
                Select Case ToUnit
                    Case DensityUnit.duKgM3
                        Output = Density
                    Case DensityUnit.duLbFt3
                        Output = Density / 16
                End Select
            Case DensityUnit.duLbFt3
                Select Case ToUnit
                    Case DensityUnit.duKgM3
                        Output = Density * 16
                    Case DensityUnit.duLbFt3
                        Output = Density
                End Select
        End Select
        Return Output
    End Function

#End Region
#Region "Enum to String"
    ''' <summary>
    ''' Builds a flow label from three parts. The type prefix is N for either normal type, S for
    ''' standard, and nothing for actual or undefined. Then comes the unit text, and for normal
    ''' types a suffix naming the reference standard and temperature. Example: vuM3H with
    ''' vtNormalISO gives "Nm³/h (ISO - 15°C)". A LanguageUnits dictionary replaces only the unit
    ''' text, while the prefix and suffix are still added. A missing key makes the Dictionary
    ''' indexer throw KeyNotFoundException.
    ''' </summary>
    Public Shared Function VolumeUnitToString(ByVal VolumeUnit As VolumeUnit _
                                              , Optional ByVal VolumeType As VolumeType = VolumeType.vtUndefined _
                                              , Optional ByVal LanguageUnits As Dictionary(Of VolumeUnit, String) = Nothing) As String
        Dim Prefix As String = ""
        Dim Suffix As String = ""
        Select Case VolumeType
            Case Constants.VolumeType.vtNormalDIN, Constants.VolumeType.vtNormalISO
                Prefix = "N"
                Select Case VolumeType
                    Case Constants.VolumeType.vtNormalDIN
                        Suffix = " (DIN - 0°C)"
                    Case Constants.VolumeType.vtNormalISO
                        Suffix = " (ISO - 15°C)"
                End Select
            Case Constants.VolumeType.vtStandard
                Prefix = "S"
        End Select
        Select Case VolumeUnit
            Case Constants.VolumeUnit.vuCFM : Return Prefix & If(Not LanguageUnits Is Nothing, LanguageUnits(Constants.VolumeUnit.vuCFM), "cfm") & Suffix
            Case Constants.VolumeUnit.vuKGH : Return Prefix & If(Not LanguageUnits Is Nothing, LanguageUnits(Constants.VolumeUnit.vuKGH), "kg/h") & Suffix
            Case Constants.VolumeUnit.vuKGS : Return Prefix & If(Not LanguageUnits Is Nothing, LanguageUnits(Constants.VolumeUnit.vuKGS), "kg/s") & Suffix
            Case Constants.VolumeUnit.vuLS : Return Prefix & If(Not LanguageUnits Is Nothing, LanguageUnits(Constants.VolumeUnit.vuLS), "l/s") & Suffix
            Case Constants.VolumeUnit.vuM3H : Return Prefix & If(Not LanguageUnits Is Nothing, LanguageUnits(Constants.VolumeUnit.vuM3H), "m³/h") & Suffix
            Case Constants.VolumeUnit.vuM3S : Return Prefix & If(Not LanguageUnits Is Nothing, LanguageUnits(Constants.VolumeUnit.vuM3S), "m³/s") & Suffix
            Case Constants.VolumeUnit.vuM3M : Return Prefix & If(Not LanguageUnits Is Nothing, LanguageUnits(Constants.VolumeUnit.vuM3M), "m³/min") & Suffix
            Case Constants.VolumeUnit.vuLM : Return Prefix & If(Not LanguageUnits Is Nothing, LanguageUnits(Constants.VolumeUnit.vuLM), "l/m") & Suffix
            Case Constants.VolumeUnit.vuGPM : Return Prefix & If(Not LanguageUnits Is Nothing, LanguageUnits(Constants.VolumeUnit.vuGPM), "gpm") & Suffix
            Case Constants.VolumeUnit.vuNONE : Return Prefix & If(Not LanguageUnits Is Nothing, LanguageUnits(Constants.VolumeUnit.vuNONE), "none") & Suffix
            Case Constants.VolumeUnit.vuUSGPM : Return Prefix & If(Not LanguageUnits Is Nothing, LanguageUnits(Constants.VolumeUnit.vuUSGPM), "us.gpm") & Suffix
            ' A unit with no case here, such as vuLH, returns the bare text "error" without prefix
            ' or suffix.
            Case Else : Return "error"
        End Select
    End Function

    ''' <summary>
    ''' Returns the dictionary's entry for the four listed types, but vtUndefined gives "Undefined"
    ''' even when LanguageUnits is supplied. Any other value returns Nothing.
    ''' </summary>
    Public Shared Function VolumeTypeToString(ByVal VolumeType As VolumeType, Optional ByVal LanguageUnits As Dictionary(Of VolumeType, String) = Nothing) As String
        Select Case VolumeType
            Case Constants.VolumeType.vtActual : Return If(Not LanguageUnits Is Nothing, LanguageUnits(Constants.VolumeType.vtActual), "Actual")
            Case Constants.VolumeType.vtNormalDIN : Return If(Not LanguageUnits Is Nothing, LanguageUnits(Constants.VolumeType.vtNormalDIN), "Normal (DIN)")
            Case Constants.VolumeType.vtNormalISO : Return If(Not LanguageUnits Is Nothing, LanguageUnits(Constants.VolumeType.vtNormalISO), "Normal (ISO)")
            Case Constants.VolumeType.vtStandard : Return If(Not LanguageUnits Is Nothing, LanguageUnits(Constants.VolumeType.vtStandard), "Standard")
            Case Constants.VolumeType.vtUndefined : Return "Undefined"
        End Select
        Return Nothing
    End Function

    ''' <summary>
    ''' Each listed pressure unit maps to its built-in label unless LanguageUnits is supplied, in
    ''' which case the dictionary must contain that unit. Unlisted values return "error" rather than
    ''' Nothing.
    ''' </summary>
    Public Shared Function PressureUnitToString(ByVal PressureUnit As PressureUnit, Optional ByVal LanguageUnits As Dictionary(Of PressureUnit, String) = Nothing) As String
        Select Case PressureUnit
            Case Constants.PressureUnit.puPa : Return If(Not LanguageUnits Is Nothing, LanguageUnits(Constants.PressureUnit.puPa), "Pa")
            Case Constants.PressureUnit.puKPa : Return If(Not LanguageUnits Is Nothing, LanguageUnits(Constants.PressureUnit.puKPa), "kPa")
            Case Constants.PressureUnit.puNm2 : Return If(Not LanguageUnits Is Nothing, LanguageUnits(Constants.PressureUnit.puNm2), "N/m²")
            Case Constants.PressureUnit.puInwg : Return If(Not LanguageUnits Is Nothing, LanguageUnits(Constants.PressureUnit.puInwg), "inwg")
            Case Constants.PressureUnit.puMMwg : Return If(Not LanguageUnits Is Nothing, LanguageUnits(Constants.PressureUnit.puMMwg), "mmwg")
            Case Constants.PressureUnit.pummCE : Return If(Not LanguageUnits Is Nothing, LanguageUnits(Constants.PressureUnit.pummCE), "mmCE")
            Case Constants.PressureUnit.puMbar : Return If(Not LanguageUnits Is Nothing, LanguageUnits(Constants.PressureUnit.puMbar), "mbar")
            Case Constants.PressureUnit.puInHg : Return If(Not LanguageUnits Is Nothing, LanguageUnits(Constants.PressureUnit.puInHg), "inHg")
            Case Constants.PressureUnit.puMMHg : Return If(Not LanguageUnits Is Nothing, LanguageUnits(Constants.PressureUnit.puMMHg), "mmHg")
            Case Constants.PressureUnit.puKgFm2 : Return If(Not LanguageUnits Is Nothing, LanguageUnits(Constants.PressureUnit.puKgFm2), "kgf/m²")
            Case Constants.PressureUnit.puBar : Return If(Not LanguageUnits Is Nothing, LanguageUnits(Constants.PressureUnit.puBar), "bar")
            Case Constants.PressureUnit.puNONE : Return If(Not LanguageUnits Is Nothing, LanguageUnits(Constants.PressureUnit.puNONE), "none")
            Case Else : Return "error"
        End Select
    End Function

    ''' <summary>
    ''' Labels the three listed pressure types. Any other value returns Nothing, which a string
    ''' concatenation with &amp; treats as empty.
    ''' </summary>
    Public Shared Function PressureTypeToString(ByVal PressureType As PressureType, Optional ByVal LanguageUnits As Dictionary(Of PressureType, String) = Nothing) As String
        Select Case PressureType
            Case Constants.PressureType.ptStaticStatic : Return If(Not LanguageUnits Is Nothing, LanguageUnits(Constants.PressureType.ptStaticStatic), "Static")
            Case Constants.PressureType.ptTotalTotal : Return If(Not LanguageUnits Is Nothing, LanguageUnits(Constants.PressureType.ptTotalTotal), "Total")
            Case Constants.PressureType.ptTotalStatic : Return If(Not LanguageUnits Is Nothing, LanguageUnits(Constants.PressureType.ptTotalStatic), "Total Static")
        End Select
        Return Nothing
    End Function

    ''' <summary>
    ''' Power labels match the four units handled by ChangePowerUnit; other values return "error".
    ''' </summary>
    Public Shared Function PowerUnitToString(ByVal PowerUnit As PowerUnit, Optional ByVal LanguageUnits As Dictionary(Of PowerUnit, String) = Nothing) As String
        Select Case PowerUnit
            Case Constants.PowerUnit.puHP : Return If(Not LanguageUnits Is Nothing, LanguageUnits(Constants.PowerUnit.puHP), "hp")
            Case Constants.PowerUnit.pukW : Return If(Not LanguageUnits Is Nothing, LanguageUnits(Constants.PowerUnit.pukW), "kW")
            Case Constants.PowerUnit.puW : Return If(Not LanguageUnits Is Nothing, LanguageUnits(Constants.PowerUnit.puW), "W")
            Case Constants.PowerUnit.puCV : Return If(Not LanguageUnits Is Nothing, LanguageUnits(Constants.PowerUnit.puCV), "cv")
            Case Else : Return "error"
        End Select
    End Function

    Public Shared Function VelocityUnitToString(ByVal VelocityUnit As VelocityUnit, Optional ByVal LanguageUnits As Dictionary(Of VelocityUnit, String) = Nothing) As String
        Select Case VelocityUnit
            Case Constants.VelocityUnit.vuMS : Return If(Not LanguageUnits Is Nothing, LanguageUnits(Constants.VelocityUnit.vuMS), "m/s")
            Case Constants.VelocityUnit.vuFTM : Return If(Not LanguageUnits Is Nothing, LanguageUnits(Constants.VelocityUnit.vuFTM), "ft/min")
            Case Else : Return "error"
        End Select
    End Function

    Public Shared Function DensityUnitToString(ByVal DensityUnit As DensityUnit, Optional ByVal LanguageUnits As Dictionary(Of DensityUnit, String) = Nothing) As String
        Select Case DensityUnit
            Case Constants.DensityUnit.duKgM3 : Return If(Not LanguageUnits Is Nothing, LanguageUnits(Constants.DensityUnit.duKgM3), "kg/m³")
            Case Constants.DensityUnit.duLbFt3 : Return If(Not LanguageUnits Is Nothing, LanguageUnits(Constants.DensityUnit.duLbFt3), "lb/ft³")
            Case Else : Return "error"
        End Select
    End Function
    ''' <summary>
    ''' Looks up the dictionary by the value passed in rather than by a named constant. Since each
    ''' case matches exactly one value, this gives the same key a constant would.
    ''' </summary>
    Public Shared Function SoundUnitToString(ByVal SoundUnit As SoundUnit, Optional ByVal LanguageUnits As Dictionary(Of SoundUnit, String) = Nothing) As String
        Select Case SoundUnit
            Case Constants.SoundUnit.SoundPowerLw : Return If(Not LanguageUnits Is Nothing, LanguageUnits(SoundUnit), "Sound Power dB")
            Case Constants.SoundUnit.SoundPowerLwA : Return If(Not LanguageUnits Is Nothing, LanguageUnits(SoundUnit), "Sound Power dB(A)")
            Case Constants.SoundUnit.SoundPressureLp : Return If(Not LanguageUnits Is Nothing, LanguageUnits(SoundUnit), "Sound Pressure dB")
            Case Constants.SoundUnit.SoundPressureLpA : Return If(Not LanguageUnits Is Nothing, LanguageUnits(SoundUnit), "Sound Pressure dB(A)")
            Case Constants.SoundUnit.BreakOutLw : Return If(Not LanguageUnits Is Nothing, LanguageUnits(SoundUnit), "Breakout Noise dB")
            Case Constants.SoundUnit.BreakOutLwA : Return If(Not LanguageUnits Is Nothing, LanguageUnits(SoundUnit), "Breakout Noise dB(A)")
            Case Constants.SoundUnit.BreakOutLpA : Return If(Not LanguageUnits Is Nothing, LanguageUnits(SoundUnit), "Breakout Noise dB(A)")
            Case Else : Return "error"
        End Select
    End Function
    ''' <summary>
    ''' Length labels cover the four units handled by ChangeDistanceUnit; other values return
    ''' "error".
    ''' </summary>
    Public Shared Function DistanceUnitToString(ByVal DistanceUnit As DistanceUnit, Optional ByVal LanguageUnits As Dictionary(Of DistanceUnit, String) = Nothing) As String
        Select Case DistanceUnit
            Case Constants.DistanceUnit.duFT : Return If(Not LanguageUnits Is Nothing, LanguageUnits(Constants.DistanceUnit.duFT), "ft")
            Case Constants.DistanceUnit.duM : Return If(Not LanguageUnits Is Nothing, LanguageUnits(Constants.DistanceUnit.duM), "m")
            Case Constants.DistanceUnit.duMM : Return If(Not LanguageUnits Is Nothing, LanguageUnits(Constants.DistanceUnit.duMM), "mm")
            Case Constants.DistanceUnit.duINCH : Return If(Not LanguageUnits Is Nothing, LanguageUnits(Constants.DistanceUnit.duINCH), "in")
            Case Else : Return "error"
        End Select
    End Function
    Public Shared Function TemperatureUnitToString(ByVal TemperatureUnit As TemperatureUnit, Optional ByVal LanguageUnits As Dictionary(Of TemperatureUnit, String) = Nothing) As String
        Select Case TemperatureUnit
            Case Constants.TemperatureUnit.DegreeC : Return If(Not LanguageUnits Is Nothing, LanguageUnits(Constants.TemperatureUnit.DegreeC), "°C")
            Case Constants.TemperatureUnit.DegreeF : Return If(Not LanguageUnits Is Nothing, LanguageUnits(Constants.TemperatureUnit.DegreeF), "°F")
            Case Constants.TemperatureUnit.DegreeR : Return If(Not LanguageUnits Is Nothing, LanguageUnits(Constants.TemperatureUnit.DegreeR), "°R")
            Case Else : Return "error"
        End Select
    End Function


    ''' <summary>
    ''' Force labels cover the two units handled by ChangeForceUnit; other values return "error".
    ''' </summary>
    Public Shared Function ForceUnitToString(ByVal ForceUnit As ForceUnit, Optional ByVal LanguageUnits As Dictionary(Of ForceUnit, String) = Nothing) As String
        Select Case ForceUnit
            Case Constants.ForceUnit.Newton : Return If(Not LanguageUnits Is Nothing, LanguageUnits(Constants.ForceUnit.Newton), "N")
            Case Constants.ForceUnit.PoundForce : Return If(Not LanguageUnits Is Nothing, LanguageUnits(Constants.ForceUnit.PoundForce), "lbf")
            Case Else : Return "error"
        End Select
    End Function

    Public Shared Function TipClearanceUnitToString(ByVal TipClearanceUnit As TipClearanceUnit, Optional ByVal LanguageUnits As Dictionary(Of TemperatureUnit, String) = Nothing) As String
        Select Case TipClearanceUnit
            Case Constants.TipClearanceUnit.Percentage : Return If(Not LanguageUnits Is Nothing, LanguageUnits(Constants.TemperatureUnit.DegreeC), "%")
            Case Constants.TipClearanceUnit.Millimeters : Return If(Not LanguageUnits Is Nothing, LanguageUnits(Constants.TemperatureUnit.DegreeR), "mm")
            Case Constants.TipClearanceUnit.Inches : Return If(Not LanguageUnits Is Nothing, LanguageUnits(Constants.TemperatureUnit.DegreeF), "in")
            Case Else : Return "error"
        End Select
    End Function


#End Region
    ''' <summary>
    ''' Removes trailing zeros from a decimal number string that may carry non-digit text after the
    ''' number, such as a unit. The first pattern needs a point, digits ending in at least one zero,
    ''' and then only non-digits up to the end; the captured zero text is then removed with
    ''' String.Replace. Example: "2.0" becomes "2." at this step and "2" after the point check
    ''' below.
    ''' </summary>
    Public Shared Function RemoveTrailingZeroes(ByVal input As String) As String
        Dim rx As Regex = New Regex("\.\d*(?<1>0+)[^\d]*$", RegexOptions.IgnoreCase)
        Dim m As Match = rx.Match(input)

        If m.Success Then
            input = input.Replace(m.Groups("1").Value, "")
            ' Matches a point followed only by non-digits, meaning no decimals are left. Replace
            ' then removes every "." in the string.
            Dim rx2 As Regex = New Regex("(?<1>\.)[^\d]*$", RegexOptions.IgnoreCase)
            m = rx2.Match(input)

            If m.Success Then
                input = input.Replace(".", "")
            End If

            ' Runs only after zeros were removed. For example, "0.0" becomes "." after the first
            ' Replace, then "" once the point is dropped, and is restored to "0" here.
            Dim rx3 As Regex = New Regex("\d", RegexOptions.IgnoreCase)
            m = rx3.Match(input)

            If m.Success = False Then
                input = "0" & input
            End If

        End If
        ' Runs whether or not zeros were removed, so ".5", which has no trailing zero, still
        ' becomes "0.5".
        If input.StartsWith(".") Then
            input = "0" & input
        End If

        Return input
    End Function

    ''' <summary>
    ''' Only Belt and Direct have labels; any other value returns Nothing.
    ''' </summary>
    Public Shared Function DriveTypeToString(ByVal value As DriveType) As String
        Select Case value
            Case DriveType.Belt : Return "Belt"
            Case DriveType.Direct : Return "Direct"
        End Select
        Return Nothing
    End Function

    ''' <summary>
    ''' The six listed fan types get English labels; any other value returns Nothing.
    ''' </summary>
    Public Shared Function FanTypeToString(ByVal value As FanType) As String
        Select Case value
            Case FanType.ftAxial : Return "Axial"
            Case FanType.ftCentrifugal : Return "Centrifugal"
            Case FanType.ftBox : Return "Box"
            Case FanType.ftInline : Return "Inline"
            Case FanType.ftPlenum : Return "Plenum"
            Case FanType.ftPlug : Return "Plug"
        End Select
        Return Nothing
    End Function

    ''' <summary>
    ''' The label combines rotation direction and angle. Unmatched values give "Unknown" rather than
    ''' Nothing.
    ''' </summary>
    Public Shared Function HandingToString(ByVal value As FanHanding) As String
        Select Case value
            Case FanHanding.fhCW360 : Return "CW360"
            Case FanHanding.fhCW270 : Return "CW270"
            Case FanHanding.fhCW180 : Return "CW180"
            Case FanHanding.fhCW90 : Return "CW90"
            Case FanHanding.fhCCW360 : Return "CCW360"
            Case FanHanding.fhCCW270 : Return "CCW270"
            Case FanHanding.fhCCW180 : Return "CCW180"
            Case FanHanding.fhCCW90 : Return "CCW90"
            Case Else : Return "Unknown"
        End Select
    End Function

    ''' <summary>
    ''' Keeps only the angle and drops the direction, so fhCW90 and fhCCW90 both give 90. An
    ''' unmatched value gives -1, which callers can test before using the result as an angle.
    ''' </summary>
    Public Shared Function HandingToNumber(ByVal value As FanHanding) As Integer
        Select Case value
            Case FanHanding.fhCW360, FanHanding.fhCCW360 : Return 360
            Case FanHanding.fhCW270, FanHanding.fhCCW270 : Return 270
            Case FanHanding.fhCW180, FanHanding.fhCCW180 : Return 180
            Case FanHanding.fhCW90, FanHanding.fhCCW90 : Return 90
            Case Else : Return -1
        End Select
    End Function

    ''' <summary>
    ''' mpNone gives "-" while an unmatched value gives "U", so a missing motor and an unrecognised
    ''' position produce different text.
    ''' </summary>
    Public Shared Function MotorPositionToString(ByVal value As MotorPosition) As String
        Select Case value
            Case MotorPosition.mpW : Return "W"
            Case MotorPosition.mpZ : Return "Z"
            Case MotorPosition.mpV : Return "V"
            Case MotorPosition.mpD : Return "D"
            Case MotorPosition.mpNone : Return "-"
            Case Else : Return "U" 'Unknown
        End Select
    End Function

    ''' <summary>
    ''' Only bare and set arrangements are named; anything else gives "Unknown".
    ''' </summary>
    Public Shared Function ArrangementToString(ByVal value As FanArrangement) As String
        Select Case value
            Case FanArrangement.faBare : Return "BARE"
            Case FanArrangement.faSet : Return "SET"
            Case Else : Return "Unknown"
        End Select
    End Function

    ''' <summary>
    ''' Dictionary entries replace the labels for the four listed supply types; any other value
    ''' returns Nothing.
    ''' </summary>
    Public Shared Function HertzToString(ByVal value As Hertz, Optional ByVal LanguageUnits As Dictionary(Of Hertz, String) = Nothing) As String
        Select Case value
            Case Hertz.DirectCurrent : Return If(Not LanguageUnits Is Nothing, LanguageUnits(Hertz.DirectCurrent), "DC")
            Case Hertz.Hertz50 : Return If(Not LanguageUnits Is Nothing, LanguageUnits(Hertz.Hertz50), "50 Hz")
            Case Hertz.Hertz60 : Return If(Not LanguageUnits Is Nothing, LanguageUnits(Hertz.Hertz60), "60 Hz")
            Case Hertz.HertzAny : Return If(Not LanguageUnits Is Nothing, LanguageUnits(Hertz.HertzAny), "50/60 Hz")
        End Select
        Return Nothing
    End Function

    ''' <summary>
    ''' The four listed weight units get labels; any other value returns Nothing.
    ''' </summary>
    Public Shared Function WeightUnitToString(ByVal value As Weight, Optional ByVal LanguageUnits As Dictionary(Of Weight, String) = Nothing) As String
        Select Case value
            Case Weight.KG : Return If(Not LanguageUnits Is Nothing, LanguageUnits(Weight.KG), "kg")
            Case Weight.G : Return If(Not LanguageUnits Is Nothing, LanguageUnits(Weight.G), "g")
            Case Weight.LB : Return If(Not LanguageUnits Is Nothing, LanguageUnits(Weight.LB), "lb")
            Case Weight.OZ : Return If(Not LanguageUnits Is Nothing, LanguageUnits(Weight.OZ), "oz")
        End Select
        Return Nothing
    End Function

    ''' <summary>
    ''' Only RPM has a label; any other value returns Nothing.
    ''' </summary>
    Public Shared Function RotationalSpeedUnitToString(ByVal value As RotationalSpeed, Optional ByVal LanguageUnits As Dictionary(Of RotationalSpeed, String) = Nothing) As String
        Select Case value
            Case RotationalSpeed.RPM : Return If(Not LanguageUnits Is Nothing, LanguageUnits(RotationalSpeed.RPM), "rpm")
        End Select
        Return Nothing
    End Function

    ''' <summary>
    ''' Unmatched installation types display as "-".
    ''' </summary>
    Public Shared Function InstallationTypeToString(ByVal Value As InstallationType) As String
        Select Case Value
            Case InstallationType.A : Return "A"
            Case InstallationType.B : Return "B"
            Case InstallationType.C : Return "C"
            Case InstallationType.D : Return "D"
            Case Else : Return "-"
        End Select
    End Function
    ''' <summary>
    ''' Converts specific fan power with a direct factor per pair. Wls and kWm3s are treated as one
    ''' scale with factor 1, Wm3s is 1000 times that scale, and kWm3h relates to it by 3.6, so kWm3h
    ''' and Wm3s differ by 3600. Example: 1.5 Wls gives 1500 Wm3s. When Eurovent is set, ToUnit is
    ''' overwritten with Wm3s before conversion, so the caller's target is ignored and the result is
    ''' in W/m³/s.
    ''' </summary>
    Public Shared Function ChangeSFPUnit(ByVal SFP As Double, ByVal FromUnit As SFPUnit, ByVal ToUnit As SFPUnit, Optional ByVal Eurovent As Boolean = False) As Double
        Dim Output As Double
        If Eurovent Then
            ToUnit = SFPUnit.Wm3s
        End If
        Select Case FromUnit
            Case SFPUnit.Wls, _
                SFPUnit.kWm3s
                Select Case ToUnit
                    Case SFPUnit.Wls, SFPUnit.kWm3s
                        Output = SFP
                    Case SFPUnit.Wm3s
                        Output = SFP * 1000
                    Case SFPUnit.kWm3h
                        Output = SFP / 3.6
                End Select
            Case SFPUnit.Wm3s
                Select Case ToUnit
                    Case SFPUnit.Wls, SFPUnit.kWm3s
                        Output = SFP / 1000
                    Case SFPUnit.Wm3s
                        Output = SFP
                    Case SFPUnit.kWm3h
                        Output = SFP / 3600
                End Select
            Case SFPUnit.kWm3h
                Select Case ToUnit
                    Case SFPUnit.Wls, SFPUnit.kWm3s
                        Output = SFP * 3.6
                    Case SFPUnit.Wm3s
                        Output = SFP * 3600
                    Case SFPUnit.kWm3h
                        Output = SFP
                End Select
        End Select

        ' Whenever this runs, ToUnit has already been replaced with Wm3s, so the rounding
        ' attribute always comes from that unit.
        If Eurovent Then
            Output = EuroventConvert(ToUnit, Output)
        End If
        Return Output

    End Function

    ''' <summary>
    ''' Returns "-" for zero or negative values. Below 10 it shows up to two decimals and from 10
    ''' upward none, each capped by MaxDecimalPlaces. "N" adds the culture's group separators, so
    ''' 1.234 shows as 1.23 and 1500 as 1,500 under an English culture.
    ''' </summary>
    Public Shared Function SFPToString(ByVal Value As Double, _
                                       Optional ByVal SFPUnit As SFPUnit = SFPUnit.Wls, _
                                       Optional ByVal ShowUnit As Boolean = False, _
                                       Optional ByVal MaxDecimalPlaces As Integer = 3, _
                                       Optional ByVal LanguageUnits As Dictionary(Of SFPUnit, String) = Nothing) As String

        Dim Output As String
        If Value <= 0.0 Then
            Return "-"
        End If
        Select Case Value
            Case Is < 10
                Output = Value.ToString("N" & If(MaxDecimalPlaces < 2, MaxDecimalPlaces, 2))
            Case Else
                Output = Value.ToString("N" & If(MaxDecimalPlaces < 0, MaxDecimalPlaces, 0))
        End Select
        If ShowUnit Then
            Output = Output & " " & SFPUnitToString(SFPUnit, LanguageUnits)
        End If

        Return Output
    End Function


    Public Shared Function SFPUnitToString(ByVal value As SFPUnit, Optional ByVal LanguageUnits As Dictionary(Of SFPUnit, String) = Nothing) As String
        Select Case value
            Case SFPUnit.Wls : Return If(Not LanguageUnits Is Nothing, LanguageUnits(SFPUnit.Wls), "W/l/s")
            Case SFPUnit.Wm3s : Return If(Not LanguageUnits Is Nothing, LanguageUnits(SFPUnit.Wm3s), "W/m³/s")
            Case SFPUnit.kWm3h : Return If(Not LanguageUnits Is Nothing, LanguageUnits(SFPUnit.kWm3h), "kW/m³/h")
            Case SFPUnit.kWm3s : Return If(Not LanguageUnits Is Nothing, LanguageUnits(SFPUnit.Wm3s), "kW/m³/s")
        End Select
        Return Nothing
    End Function


    ''' <summary>
    ''' The five listed casings get labels; unmatched values give "Unknown".
    ''' </summary>
    Public Shared Function FanCasingToString(ByVal value As Constants.FanCasing) As String
        Select Case value
            Case FanCasing.fcLong : Return "Long"
            Case FanCasing.fcMedium : Return "Medium"
            Case FanCasing.fcNone : Return "None"
            Case FanCasing.fcPlate : Return "Plate"
            Case FanCasing.fcShort : Return "Short"
            Case Else : Return "Unknown"
        End Select
    End Function


End Class
