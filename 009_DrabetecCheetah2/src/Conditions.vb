' Holds air conditions (altitude, temperature, humidity, inlet and barometric pressure, each with
' its own unit) and derives an air density from them. ComputeDensity converts every input to
' metric and estimates barometric pressure from altitude unless an override is set. It then
' corrects the standard density for temperature, pressure, water vapour, specific gravity and
' inlet pressure. It writes CalculatedDensity, BarometricPressure and SpecificHumidity back onto
' the object, so ADR changes those fields too. CalculatedColdStartDensity only reads
' CalculatedDensity, so it reflects the last ComputeDensity run or a value set directly.
Option Explicit On
''' <summary>
''' The Conditions Class.
''' </summary>
<Serializable>
Public Class Conditions
    ''' <summary>
    ''' The Altitude in the Altitude Units.
    ''' </summary>
    Public Altitude As Double = 0
    ''' <summary>
    ''' The Inlet Pressure.
    ''' </summary>
    Public InletPressure As Double = 0
    ''' <summary>
    ''' The Operating Temperature in the Temperature Units.
    ''' </summary>
    Public OperatingTemperature As Double = 20
    ''' <summary>
    ''' Treated as a percentage: ComputeDensity divides it by 100. SpecificHumidity is overwritten
    ''' by every ComputeDensity call.
    ''' </summary>
    Public RelativeHumidity As Double = 0
    Public SpecificHumidity As Double = 0
    ''' <summary>
    ''' The Specific Gravity.
    ''' </summary>
    Public SpecificGravity As Double = 1
    ''' <summary>
    ''' The Standard Density in the Density Units.
    ''' </summary>
    Public StandardDensity As Double = 1.204
    ''' <summary>
    ''' Public backing field, so writing it bypasses CalculatedDensityOverride; the property getter
    ''' still prefers a positive override.
    ''' </summary>
    Public _CalculatedDensity As Double = 1.204
    ''' <summary>
    ''' The Units for Altitude.
    ''' </summary>
    Public AltitudeUnit As Constants.DistanceUnit = Constants.DistanceUnit.duM
    Public DensityUnit As Constants.DensityUnit = Constants.DensityUnit.duKgM3
    Public PressureUnit As Constants.PressureUnit = Constants.PressureUnit.puPa
    ''' <summary>
    ''' The Units for Temperature.
    ''' </summary>
    Public TemperatureUnit As Constants.TemperatureUnit = Constants.TemperatureUnit.DegreeC
    ''' <summary>
    ''' Replaced by each ComputeDensity call with the altitude estimate (or the override), converted
    ''' back to PressureUnit, so a value set here by a caller does not survive.
    ''' </summary>
    Public BarometricPressure As Double = 101325
    ''' <summary>
    ''' Zero means no override here and in ComputeDensity; any nonzero value, including a negative
    ''' one, is used.
    ''' </summary>
    Public BarometricPressureOverride As Double
    Public CalculatedDensityOverride As Double
    Public ColdStart As Boolean
    ''' <summary>
    ''' Reference temperature in degC. Density scales by (273.15 + cTestTemperature) / (273.15 +
    ''' operating temperature).
    ''' </summary>
    Public cTestTemperature As Double = 20
    Public cTestDensity As Double = 1.204
    ''' <summary>
    ''' Turn off ABS in convestion for suction connected fans.
    ''' </summary>
    Public SuppressABSForSuction As Boolean = False

    ''' <summary>
    ''' The Operating Temperature in degC.
    ''' </summary>
    ReadOnly Property MetricOperatingTemperature As Double
        Get
            Return Conversion.ChangeTemperatureUnit(OperatingTemperature, TemperatureUnit, Constants.TemperatureUnit.DegreeC, False)
        End Get
    End Property
    ReadOnly Property MetricAltitude As Double
        Get
            Return Conversion.ChangeDistanceUnit(Altitude, AltitudeUnit, Constants.DistanceUnit.duM)
        End Get
    End Property
    ReadOnly Property MetricBarometricPressure As Double
        Get
            Return Conversion.ChangePressureUnit(If(BarometricPressureOverride = 0, BarometricPressure, BarometricPressureOverride), PressureUnit, Constants.PressureUnit.puPa, False)
        End Get
    End Property
    ReadOnly Property ADR As Double
        Get
            ' Calls ComputeDensity, so reading ADR also rewrites the stored fields. With all
            ' defaults (sea level, 20 degC, no humidity or inlet pressure) density is 1.204 and
            ' ADR is 1.
            Return (Me.ComputeDensity(True)) / (Me.cTestDensity)
        End Get
    End Property
    Property CalculatedDensity As Double
        Get
            If CalculatedDensityOverride > 0 Then
                Return CalculatedDensityOverride
            Else
                Return _CalculatedDensity
            End If
        End Get
        Set(value As Double)
            _CalculatedDensity = value
        End Set
    End Property
    ''' <summary>
    ''' Cold Start Density.
    ''' </summary>
    ReadOnly Property CalculatedColdStartDensity As Double
        Get
            Dim opTemp As Double
            opTemp = Conversion.ChangeTemperatureUnit(Me.OperatingTemperature, Me.TemperatureUnit, Constants.TemperatureUnit.DegreeC, False)
            ' Absolute temperature ratio. At 40 degC against 20 degC: 1.204 * 313.15 / 293.15 ≈
            ' 1.286.
            Return Me.CalculatedDensity * ((273.15 + opTemp) / (273.15 + cTestTemperature))
        End Get
    End Property
    Function ComputeDensity(Optional Metric As Boolean = False) As Double
        Dim StandardDensityMetric As Double
        Dim AltitudeMetric As Double
        Dim OperatingTemperatureMetric As Double
        Dim InletPressureMetric As Double
        Dim CalculatedDensityMetric As Double
        Dim BarometricPressureMetric As Double
        Dim VapourPressure As Double

        StandardDensityMetric = Conversion.ChangeDensityUnit(Me.StandardDensity, Me.DensityUnit, Constants.DensityUnit.duKgM3)
        AltitudeMetric = Conversion.ChangeDistanceUnit(Me.Altitude, Me.AltitudeUnit, Constants.DistanceUnit.duM)
        OperatingTemperatureMetric = Conversion.ChangeTemperatureUnit(Me.OperatingTemperature, Me.TemperatureUnit, Constants.TemperatureUnit.DegreeC, False)
        ' The sign is flipped and, unless SuppressABSForSuction is set, the absolute value is
        ' taken. At 1000 Pa the later factor is (101325 - 1000) / 101325 ≈ 0.990. With suppression
        ' and +1000 Pa it becomes ≈ 1.010.
        InletPressureMetric = If((SuppressABSForSuction), Conversion.ChangePressureUnit(Me.InletPressure, Me.PressureUnit, Constants.PressureUnit.puPa, False) * -1, System.Math.Abs(Conversion.ChangePressureUnit(Me.InletPressure, Me.PressureUnit, Constants.PressureUnit.puPa, False) * -1))
        If BarometricPressureOverride = 0 Then
            ' The rounded altitude picks the line. Both lines give 74793 Pa at 2500 m, and 1000 m
            ' gives 90712.2 Pa. Any rounded altitude above 2500 uses the second line; negative
            ' ones use the first line.
            Select Case System.Math.Round(AltitudeMetric)
                Case Is <= 2500
                    BarometricPressureMetric = 101325 - (AltitudeMetric - 0) * 10.6128
                Case Else
                    BarometricPressureMetric = 74793 - ((AltitudeMetric - 2500) * 7.999)
            End Select
        Else
            BarometricPressureMetric = Conversion.ChangePressureUnit(BarometricPressureOverride, PressureUnit, Constants.PressureUnit.puPa, False)
        End If
        ' Below 100 degC, the saturation vapour pressure in hPa is scaled by relative humidity. At
        ' 20 degC and 50 %: 6.112 * e^(1.341) * 0.5 ≈ 11.7 hPa. Then 0.378 * 1168 Pa is subtracted
        ' from the barometric pressure.
        If OperatingTemperatureMetric < 100 Then
            VapourPressure = 6.112 * System.Math.Exp((17.67 * OperatingTemperatureMetric) / (OperatingTemperatureMetric + 243.5)) * (RelativeHumidity / 100)
            SpecificHumidity = (0.622 * VapourPressure / 10) / (101.325 - (0.378 * VapourPressure / 10))
            CalculatedDensityMetric = StandardDensityMetric * ((273.15 + cTestTemperature) / (273.15 + OperatingTemperatureMetric)) * ((BarometricPressureMetric - (0.378 * VapourPressure * 100)) / 101325) * Me.SpecificGravity
        Else
            ' At 100 degC or above, humidity is ignored and SpecificHumidity is forced to 1.0.
            CalculatedDensityMetric = StandardDensityMetric * ((273.15 + cTestTemperature) / (273.15 + OperatingTemperatureMetric)) * (BarometricPressureMetric / 101325) * Me.SpecificGravity
            SpecificHumidity = 1.0
        End If
        CalculatedDensityMetric = ((101325 - InletPressureMetric) / 101325) * CalculatedDensityMetric

        ' Both declared units are handled; lb/ft3 is obtained by dividing the kg/m3 result by 16.
        Select Case Me.DensityUnit
            Case Constants.DensityUnit.duKgM3
                Me.CalculatedDensity = CalculatedDensityMetric
            Case Constants.DensityUnit.duLbFt3
                Me.CalculatedDensity = CalculatedDensityMetric / 16
        End Select

        Me.BarometricPressure = Conversion.ChangePressureUnit(BarometricPressureMetric, Constants.PressureUnit.puPa, Me.PressureUnit, False)

        ' A positive override is returned in place of the computed value, converted to kg/m3 only
        ' when Metric is requested. CalculatedDensity was still updated above.
        If CalculatedDensityOverride > 0 Then
            If Metric = True Then
                Return Conversion.ChangeDensityUnit(CalculatedDensityOverride, Me.DensityUnit, Constants.DensityUnit.duKgM3)
            Else
                Return CalculatedDensityOverride
            End If
        End If
        If Metric = True Then
            Return CalculatedDensityMetric
        Else
            Return Me.CalculatedDensity
        End If

    End Function
End Class
