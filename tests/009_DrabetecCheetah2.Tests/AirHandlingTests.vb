Imports Drabetec.Cheetah2
Imports Xunit

Public Class AirHandlingTests
    ' Supply fan at 0.5 m³/s and 1.204 kg/m³. Pre-heater -5 → 5 °C: 1.204 · 1006 · 0.5 · 10 / 1000 =
    ' 6.05612 kW of 10 kW, 14.4 A × 0.605612 = 8.7208 A, ½ · 1.204 · (0.5 / 0.25)² = 2.408 Pa; its
    ' outlet becomes the exchanger's supply inlet. The exchanger hands its 15 °C, 40 % outlet to the
    ' post coil and post heater; the post heater (2 kW) cannot reach 20 °C: 15 + 2000 / (1.204 · 1006 ·
    ' 0.5) = 18.30244 °C. Filter 500 × 400 mm: 2.5 m/s, 10 · 2.5² + 5 · 2.5 + 1 = 76 Pa.
    <Fact>
    Public Sub HeatRecoveryUnitChain()
        Dim hru As New HeatRecoveryUnit
        hru.SupplyFan = New Fan With {.SelectionVolume = 0.5}
        hru.HeatExchanger = New HeatExchanger(hru) With {.WinterTemperature = 15, .WinterRH = 40}
        hru.PreElectricHeater = New ElectricHeater(hru) With {.WinterAirTemperature_In = -5, .MaximumPower = 10, .Voltage = 400, .FullLoadCurrent = 14.4F, .AirFlowArea = 0.25F}
        hru.PostElectricHeater = New ElectricHeater(hru) With {.WinterAirTemperature_Target = 20, .MaximumPower = 2, .Voltage = 400, .FullLoadCurrent = 3, .AirFlowArea = 0.25F}
        hru.PostHeaterCoil = New Coil(hru)
        hru.SupplyPanelFilter = New PanelFilter(hru) With {.Width = 500, .Height = 400, .PressureCoEff0 = 10, .PressureCoEff1 = 5, .PressureCoEff2 = 1}

        hru.PreElectricHeater.Calculate()
        Assert.Equal(6.05612, hru.PreElectricHeater.WinterActualPower, 4)
        Assert.Equal(8.7208, hru.PreElectricHeater.WinterActualCurrent, 3)
        Assert.Equal(2.408, hru.PreElectricHeater.PressureDrop, 4)
        Assert.Equal(5, hru.HeatExchanger.WinterSupplyTemperature)
        Assert.Equal(Constants.SelectionResult.Unselected, hru.HeatExchanger.CalculationStatus)

        hru.HeatExchanger.Calculate()
        Assert.Equal(15.0F, hru.PostHeaterCoil.WinterAirTemperature_In)
        Assert.Equal(40.0F, hru.PostHeaterCoil.WinterRH_In)
        hru.PostElectricHeater.Calculate()
        Assert.Equal(2, hru.PostElectricHeater.WinterActualPower, 6)
        Assert.Equal(18.30244, hru.PostElectricHeater.WinterAirTemperature, 4)
        Assert.Equal(3, hru.PostElectricHeater.WinterActualCurrent, 5)

        hru.SupplyPanelFilter.Calculate()
        Assert.Equal(76, hru.SupplyPanelFilter.PressureDrop, 4)
        Assert.Equal(Constants.SelectionResult.Selected, hru.SupplyPanelFilter.CalculationStatus)
    End Sub

    ' Rated 11 kW over 10 kW absorbed: 0.1 direct, 11 / (10 + 10 · 0.1) - 1 = 0 on a belt with a
    ' 0.1 loss factor. Price: 200 less 15 % plus the motor's 50, with 100 of accessories, × 2 = 640.
    <Fact>
    Public Sub PumpServiceFactorAndPrice()
        Dim p As New Pump With {.SelectionPower = 10, .Price = 200, .Discount = 15, .Quantity = 2}
        p.Motors.Add(New Motor With {.RatedPower = 11, .Price = 50})
        p.Motors.ActiveMotor = p.Motors(0)
        p.SelectionInformation.DriveType = Constants.DriveType.Direct
        Assert.Equal(0.1, CDbl(p.ServiceFactor), 9)
        p.SelectionInformation.DriveType = Constants.DriveType.Belt
        p.SelectionInformation.BeltDriveLossFactor = 0.1
        Assert.Equal(0, CDbl(p.ServiceFactor), 9)
        p.Accessories.Add(New Accessory With {.Price = 100, .Quantity = 1})
        Assert.Equal(640D, p.TotalPrice())
    End Sub
End Class
