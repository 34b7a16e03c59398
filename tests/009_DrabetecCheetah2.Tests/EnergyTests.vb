Imports Drabetec.Cheetah2
Imports Xunit

Public Class EnergyTests
    Private Shared Function SelectedFan() As Fan
        Dim f = MakeFan()
        f.Motors.Add(New Motor With {.RatedPower = 4, .Efficiency100 = 88})
        f.Motors.ActiveMotor = f.Motors(0)
        Assert.Equal(Constants.SelectionResult.Selected, New AeroDynamicSelection().AerodynamicSelection(f))
        Return f
    End Function

    ' Absorbed 3.258065 kW through an 88 % motor is 3.702346 kW; over 4000 h at 0.15 a kWh that is
    ' 14809.38 kWh and 2221.41 a year; SFP 3.702346 / 2.7536746 m³/s = 1.344511 W/(l/s).
    <Fact>
    Public Sub EnergyAndSpecificFanPower()
        Dim f = SelectedFan()
        Dim e As New EnergyCalculation(Constants.EnergyCalculationPowerType.AbsorbedPower, 1, True, 4000, 0.15)
        e.CalculateEnergy(f)
        Assert.Equal(3.702346, e.Output.KWh, 5)
        Assert.Equal(14809.384, e.Output.KWhPerYear, 2)
        Assert.Equal(2221.408, e.Output.KWhCostPerYear, 2)
        Assert.Equal(1.344511, e.Output.SpecificFanPower, 5)
        Assert.Equal(88, e.Output.MotorEfficiency)
    End Sub

    ' Backward curved in a housing, category B (total-total, N 64 in 2015). Best point of the
    ' test curve: 3 m³/s, 800 + 0.6 · (3 / 0.5)² Pa, 3.3 kW: 74.691 %. The belt drive scales it to
    ' the 4 kW motor (1450 · (4 / 3.3)^⅓ rpm), the belt factor at 4 kW is 4 · 0.0175 + 0.8725 =
    ' 0.9425, so the shaft takes 4.244032 kW and the 88 % motor 4.822763 kW. Fan-motor efficiency
    ' 74.691 · 0.9425 · 0.88 = 61.9486 %; N = ⌊61.9486 - (4.56 ln 4.822763 - 10.5)⌋ = 65.
    <Fact>
    Public Sub ErPGradeOfABeltDrivenFan()
        Dim f = SelectedFan()
        Dim e As New EnergyCalculation(Constants.EnergyCalculationPowerType.Automatic, 1, True, 0, 0, EnergyCalculation.ErPImpellerType.CentrifugalBackwardCurvedWithHousing, Constants.InstallationType.B)
        Assert.True(e.CalculateErP(f, False, False))
        With e.ErPOutput
            Assert.Equal(1450 * (4 / 3.3) ^ (1 / 3), .OptimalSpeed, 6)
            Assert.Equal(4.822763, .MotorInputPowerAtOptimal, 5)
            Assert.Equal(61.9486, .FanMotorEfficiency, 3)
            Assert.Equal(65, .FMEGRating)
            Assert.Equal(60.674463, .FMEGEfficiency2015, 5)
            Assert.True(.ErPComplient2015)
        End With
    End Sub

    ' A category A calculator built after the category B one leaves the B one its own
    ' total-total basis: the same 61.9486 % as above.
    <Fact>
    Public Sub ErPKeepsItsOwnMeasurementCategory()
        Dim f = SelectedFan()
        Dim e As New EnergyCalculation(Constants.EnergyCalculationPowerType.Automatic, 1, True, 0, 0, EnergyCalculation.ErPImpellerType.CentrifugalBackwardCurvedWithHousing, Constants.InstallationType.B)
        Dim Other As New EnergyCalculation(Constants.EnergyCalculationPowerType.Automatic, 1, True, 0, 0, EnergyCalculation.ErPImpellerType.CentrifugalBackwardCurvedWithHousing, Constants.InstallationType.A)
        Assert.True(e.CalculateErP(f, False, False))
        Assert.Equal(Constants.PressureType.ptTotalTotal, e.ErPOutput.EfficiencyCategory)
        Assert.Equal(61.9486, e.ErPOutput.FanMotorEfficiency, 3)
    End Sub

    ' The same fan with high-temperature grades (64 · 0.95 = 60.8) and a 70 % motor fails 2015:
    ' 74.691 · 0.9425 · 0.7 = 49.278 %, input 4.244032 / 0.7 = 6.062903 kW,
    ' N = ⌊49.278 - (4.56 ln 6.062903 - 10.5)⌋ = 51.
    <Fact>
    Public Sub ErPFailsBelowTheGrade()
        Dim f = SelectedFan()
        f.Motors.ActiveMotor.Efficiency100 = 70
        Dim e As New EnergyCalculation(Constants.EnergyCalculationPowerType.Automatic, 1, True, 0, 0, EnergyCalculation.ErPImpellerType.CentrifugalBackwardCurvedWithHousing, Constants.InstallationType.B)
        Assert.False(e.CalculateErP(f, True, False))
        Assert.Equal(60.8, e.ErPOutput.MinimumEfficiencyGrade2015, 9)
        Assert.Equal(51, e.ErPOutput.FMEGRating)
        Assert.False(e.ErPOutput.ErPComplient2015)
    End Sub

    ' Static basis, belt drive: reference power (Q + 0.118)(p + 100) / 600 = 4.543301 kW over the
    ' AMCA 208 belt and motor efficiencies 0.945311 and 0.909542 gives 5.284141 kW; the fan needs
    ' 3.258065 / 0.940617 / 0.900663 = 3.845783 kW. FEI = 1.37.
    <Fact>
    Public Sub FEIOfTheSelection()
        Dim f = SelectedFan()
        Assert.Equal(1.37, FEI.CalculateFEI(f, Constants.PressureType.ptStatic, False, False), 9)
        f.Motors.ActiveMotor = Nothing
        Assert.Equal(0, FEI.CalculateFEI(f, Constants.PressureType.ptStatic, False, False))
    End Sub

    ' The same selection in watts against the 4 kW motor is no overload: still 1.37.
    <Fact>
    Public Sub FEIComparesPowerInOneUnit()
        Dim f = SelectedFan()
        f.SelectionInformation.PowerUnit = Constants.PowerUnit.puW
        f.SelectionPower *= 1000
        Assert.Equal(1.37, FEI.CalculateFEI(f, Constants.PressureType.ptStatic, False, False), 9)
    End Sub

    Private Class FEIFan : Inherits Fan : Implements IFEICalculation
        Public Property FEICalculation As New FEICalculation Implements IFEICalculation.FEICalculation
    End Class

    ' Selection power and motor power unit in watts, the motor rated 4 kW: no overload. Total
    ' basis, ducted: FEPref 4.911631 kW over 3.258065 / 0.898844 = 3.624728 kW gives 1.36. With no
    ' motor Calculate fails and the report says so.
    <Fact>
    Public Sub FEICalculationReadsEachPowerInItsUnit()
        Dim f As New FEIFan With {.Diameter = 630, .Area = 0.5, .MaximumSpeed = 2000, .SelectionSpeed = 1450}
        f.Curves.Add(MakeCurve(1450, 630))
        f.SelectionInformation.Volume = 2.5
        f.SelectionInformation.Pressure = 700
        f.Motors.Add(New Motor With {.RatedPower = 4})
        f.Motors.ActiveMotor = f.Motors(0)
        Assert.Equal(Constants.SelectionResult.Selected, New AeroDynamicSelection().AerodynamicSelection(f))
        f.SelectionInformation.PowerUnit = Constants.PowerUnit.puW
        f.SelectionPower *= 1000
        f.FEICalculation.MotorPowerUnit = Constants.PowerUnit.puW
        Assert.True(FEICalculationExtensions.Calculate(f))
        Assert.Equal(1.36, f.FEICalculation.Output.FEI, 9)
        Assert.DoesNotContain("OVERLOAD", FEICalculationExtensions.ShowFEIDebug(f))
        f.Motors.ActiveMotor = Nothing
        Assert.False(FEICalculationExtensions.Calculate(f))
        Assert.Contains("No motor found!", FEICalculationExtensions.ShowFEIDebug(f))
    End Sub

    ' Peak total efficiency 74.691 % is below the FEG80 limit at 630 mm (78.358 %) and above the
    ' FEG75 one (73.975 %): FEG 80.
    <Fact>
    Public Sub FEGFromPeakTotalEfficiency()
        Assert.Equal(80, FEG.Calculate(MakeFan()))
    End Sub
End Class
