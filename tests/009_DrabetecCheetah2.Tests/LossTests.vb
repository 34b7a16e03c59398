Imports Drabetec.Cheetah2
Imports Xunit

Public Class SelectionToolsTests
    Private Shared Function FanAt(kW As Double) As Fan
        Return New Fan With {.SelectionPower = kW}
    End Function

    ' AMCA 208: V-belt 0.96 · (10 / 11.6412)^0.05 = 0.952733; the in-house equation
    ' 10 · (3.9 + 4.44 · 10^-0.62) / 100 = 0.496508; synchronous belt at 3 kW (4.023 hp)
    ' 0.00746 · 4.023 + 0.93.
    <Fact>
    Public Sub DriveLosses()
        Dim t As New SelectionTools
        Assert.Equal(0.952733, t.CalculateDriveLoss(FanAt(10), Constants.DriveLossType.AMCA208VBelt), 5)
        Assert.Equal(0.496508, t.CalculateDriveLoss(FanAt(10), Constants.DriveLossType.DrabetecEquation), 5)
        Assert.Equal(0.96001, t.CalculateDriveLoss(FanAt(3), Constants.DriveLossType.AMCA208SynchronousBelt), 5)
        Assert.Equal(0.98, t.CalculateDriveLoss(FanAt(10), Constants.DriveLossType.AMCA208SynchronousBelt), 5)
    End Sub

    ' 10 kW at the shaft: x = log 10 = 1, η = -0.0038 + 0.0258 - 0.0726 + 0.1256 + 0.8503.
    <Fact>
    Public Sub MotorLossAMCA208()
        Assert.Equal(0.9253, SelectionTools.CalculateMotorLoss(FanAt(10), 1, Constants.MotorLossType.AMCA208MotorLoss), 9)
    End Sub
    ' AMCA 207, IE2 at 50 Hz: the 5.5 kW 4-pole motor is 87.7 % at full load; at half load the
    ' part-load factor 1.08361 · 0.5 / (0.03759 + 0.5) - 0.044353 · 0.5² = 0.996752 gives 0.874152.
    ' Outputs above the table (over 1000 kW) have no row: -1; so has 315 kW, which has no
    ' part-load coefficients, fixed speed or on a drive.
    <Fact>
    Public Sub MotorEfficiencyAtPartLoad()
        Dim f As New Fan
        f.Motors.Add(New Motor With {.RatedPower = 5.5, .Poles = 4})
        f.Motors.ActiveMotor = f.Motors(0)
        Assert.Equal(0.874152, SelectionTools.CalculateETAMotorActual(f, Constants.Hertz.Hertz50, 5.5, 2.75, 0, "IE2", False), 6)
        Assert.Equal(-1, SelectionTools.CalculateETAMotorActual(f, Constants.Hertz.Hertz50, 1200, 600, 0, "IE2", False))
        Assert.Equal(-1, SelectionTools.CalculateETAMotorActual(f, Constants.Hertz.Hertz50, 315, 315, 0, "IE2", False))
        Assert.Equal(-1, SelectionTools.CalculateETAMotorActual(f, Constants.Hertz.Hertz50, 315, 315, 400, "IE2", True))
    End Sub

    ' 11 kW at 400 V, three phase, pf 0.85 and the default efficiency of 100 %: 11000 / (400 ·
    ' 0.85 · √3) = 18.67898 A.
    <Fact>
    Public Sub FullLoadCurrentDefaultsToFullEfficiency()
        Assert.Equal(18.67898, SelectionTools.CalculateAirOverFLC(11, 400, 3, 0.85), 5)
    End Sub
End Class
