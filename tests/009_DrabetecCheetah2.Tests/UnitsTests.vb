Imports System.Globalization
Imports System.Threading
Imports Drabetec.Cheetah2
Imports Xunit

Public Class ScalingTests
    ' 1450 → 1600 rpm and 630 → 710 mm: Q × (1600/1450)(710/630)³, p × (1600/1450)²(710/630)²,
    ' P × (1600/1450)³(710/630)⁵. Efficiency stays 2.5 · 900 / (3.2 · 10) = 70.3125 %; the velocity
    ' pressure is ½ · 1.204 · (Q / 0.5 m²)². A Size of 710 on the 630 mm fan scales the same way.
    <Fact>
    Public Sub FanLawsScaleSpeedAndSize()
        Dim f = MakeFan()
        f.Diameter = 710
        Dim v As Double = 2.5, p As Double = 900, pw As Double = 3.2, eff As Double, dyn As Double
        Scaling.ScalePerformance(f, f.Curves(0), v, p, pw, eff, dyn, Speed:=1600)
        Assert.Equal(3.9486204, v, 6)
        Assert.Equal(1391.81678, p, 4)
        Assert.Equal(7.81618654, pw, 6)
        Assert.Equal(70.3125, eff, 9)
        Assert.Equal(37.54458, dyn, 4)

        f.Diameter = 630
        v = 2.5 : p = 900 : pw = 3.2
        Scaling.ScalePerformance(f, f.Curves(0), v, p, pw, eff, dyn, Speed:=1600, Size:=710)
        Assert.Equal(3.9486204, v, 6)
        Assert.Equal(1391.81678, p, 4)
        Assert.Equal(7.81618654, pw, 6)
    End Sub
End Class

Public Class ConversionTests
    <Fact>
    Public Sub UnitsConvertThroughSI()
        Assert.Equal(1, Conversion.ChangeVolumeUnit(3600, Constants.VolumeUnit.vuM3H, Constants.VolumeUnit.vuM3S), 12)
        Assert.Equal(2118, Conversion.ChangeVolumeUnit(1, Constants.VolumeUnit.vuM3S, Constants.VolumeUnit.vuCFM), 9)
        Assert.Equal(249.174, Conversion.ChangePressureUnit(1, Constants.PressureUnit.puInwg, Constants.PressureUnit.puPa), 9)
        Assert.Equal(25.4, Conversion.ChangePressureUnit(1, Constants.PressureUnit.puInwg, Constants.PressureUnit.puMMwg), 9)
        Assert.Equal(68, Conversion.ChangeTemperatureUnit(20, Constants.TemperatureUnit.C, Constants.TemperatureUnit.F), 9)
    End Sub

    ' Normal volumes are turned into actual ones by density: 1000 Nm³/h (DIN, 1.293 kg/m³) at
    ' 1.204 kg/m³ is 1000 · 1.293 / 1.204 = 1073.92 m³/h.
    <Fact>
    Public Sub NormalVolumeBecomesActualByDensity()
        Assert.Equal(1073.9203, Conversion.ChangeVolumeUnit(1000, Constants.VolumeUnit.vuM3H, Constants.VolumeUnit.vuM3H, Constants.VolumeType.vtNormalDIN, Constants.VolumeType.vtActual), 4)
    End Sub

    ' Certified (Eurovent) values are rounded as the target unit's attribute says: Pa to whole
    ' pascals, °C to one place, m³/s, kW and m/s to three significant figures.
    <Fact>
    Public Sub EuroventRoundingFollowsTheUnit()
        Assert.Equal(849, Conversion.ChangePressureUnit(849.27, Constants.PressureUnit.puPa, Constants.PressureUnit.Pa, True))
        Assert.Equal(21.3, Conversion.ChangeTemperatureUnit(21.27, Constants.TemperatureUnit.C, Constants.TemperatureUnit.C, True), 9)
        Assert.Equal(2.75, Conversion.ChangeVolumeUnit(2.7536746, Constants.VolumeUnit.vuM3S, Constants.VolumeUnit.m3s, Eurovent:=True), 9)
        Assert.Equal(3.26, Conversion.ChangePowerUnit(3.258065, Constants.PowerUnit.pukW, Constants.PowerUnit.kW, True), 9)
        Assert.Equal(5.51, Conversion.ChangeVelocityUnit(5.5073, Constants.VelocityUnit.vuMS, Constants.VelocityUnit.MeterPerSecond, True), 9)
        Assert.Equal(1234.5678, Conversion.ChangePressureUnit(1234.5678, Constants.PressureUnit.puPa, Constants.PressureUnit.puMbar, True) * 100, 6)
    End Sub

    <Fact>
    Public Sub DisplayTextRoundsByMagnitudeAndNamesTheUnit()
        Dim saved = Thread.CurrentThread.CurrentCulture
        Thread.CurrentThread.CurrentCulture = CultureInfo.InvariantCulture
        Try
            Assert.Equal("2.50 m³/s", Conversion.VolumeToString(2.5, Constants.VolumeUnit.m3s, True))
            Assert.Equal("0.125 m³/s", Conversion.VolumeToString(0.125, Constants.VolumeUnit.m3s, True))
            Assert.Equal("849 Pa", Conversion.PressureToString(849.27, Constants.PressureUnit.Pa, True))
            Assert.Equal("12.3 Pa", Conversion.PressureToString(12.34, Constants.PressureUnit.Pa, True))
            Assert.Equal("Nm³/h (DIN - 0°C)", Conversion.VolumeUnitToString(Constants.VolumeUnit.vuM3H, Constants.VolumeType.vtNormalDIN))
            Assert.Equal("kW", Conversion.PowerUnitToString(Constants.PowerUnit.kW))
            Assert.Equal("°C", Conversion.TemperatureUnitToString(Constants.TemperatureUnit.C))
        Finally
            Thread.CurrentThread.CurrentCulture = saved
        End Try
    End Sub
End Class

Public Class ConditionsTests
    ' 40 °C at 1000 m, dry: 1.204 · (293.15 / 313.15) · (101325 - 1000 · 10.6128) / 101325.
    <Fact>
    Public Sub DensityFallsWithTemperatureAndAltitude()
        Dim c As New Conditions With {.OperatingTemperature = 40, .Altitude = 1000}
        Assert.Equal(1.0090509, c.ComputeDensity(), 6)
        Assert.Equal(90712.2, c.BarometricPressure, 6)
    End Sub

    ' Below sea level the first line goes on: at -100 m, 101325 + 100 · 10.6128 = 102386.28 Pa, so
    ' the air is denser than at sea level (1.204 · 102386.28 / 101325).
    <Fact>
    Public Sub AirBelowSeaLevelIsDenser()
        Dim c As New Conditions With {.Altitude = -100}
        Assert.Equal(1.2166107, c.ComputeDensity(), 6)
        Assert.Equal(102386.28, c.BarometricPressure, 6)
    End Sub

    ' 20 °C, 50 % RH: vapour pressure 6.112 · e^(17.67·20/263.5) · 0.5 = 11.6847 hPa, density
    ' 1.204 · (101325 - 0.378 · 1168.47) / 101325.
    <Fact>
    Public Sub HumidityLowersDensity()
        Dim c As New Conditions With {.RelativeHumidity = 50}
        Assert.Equal(1.1987517, c.ComputeDensity(), 6)
    End Sub
End Class
