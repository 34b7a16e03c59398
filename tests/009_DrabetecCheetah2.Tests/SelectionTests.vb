Imports Drabetec.Cheetah2
Imports Xunit

Public Class AeroDynamicSelectionTests

    ' System curve through the duty: p = 700 / 2.5² · Q² = 112 Q². Between the test points
    ' (3, 800) and (2.5, 900) the curve is p = 1400 - 200 Q, so 112 Q² + 200 Q - 1400 = 0 gives
    ' Q = 2.7536746 and p = 849.2651. Power goes by p/Q²: (112 - 144) / (88.889 - 144) = 0.580645
    ' of the way from 3.2 to 3.3 kW = 3.258065 kW.
    <Fact>
    Public Sub FixedSpeedMeetsTheSystemCurveOnTheTestCurve()
        Dim f = MakeFan()
        f.SelectionInformation.SelectionType = Constants.SelectionType.FixedSpeedAbove
        Assert.Equal(Constants.SelectionResult.Selected, New AeroDynamicSelection().AerodynamicSelection(f))
        Assert.Equal(2.753674, f.SelectionVolume, 5)
        Assert.Equal(849.2651, f.SelectionPressure, 3)
        Assert.Equal(3.258065, f.SelectionPower, 5)
        Assert.Equal(1450, f.SelectionSpeed)
    End Sub

    ' After a selection, clearing the duty's pressure or volume leaves the other as it was.
    <Fact>
    Public Sub ClearingTheDutyKeepsTheOtherValue()
        Dim f = MakeFan()
        f.SelectionInformation.SelectionType = Constants.SelectionType.FixedSpeedAbove
        Assert.Equal(Constants.SelectionResult.Selected, New AeroDynamicSelection().AerodynamicSelection(f))
        f.SelectionInformation.Pressure = 0
        Assert.Equal(2.5, f.SelectionInformation.Volume)
        f.SelectionInformation.Pressure = 700
        f.SelectionInformation.Volume = 0
        Assert.Equal(700.0, f.SelectionInformation.Pressure)
    End Sub

    ' Fan laws along the same system curve: n = 1450 · 2.5 / 2.753674 = 1316.423 rpm, and power
    ' 3.258065 · (2.5 / 2.7536746)³ = 2.438046 kW.
    <Fact>
    Public Sub VariableSpeedMovesTheSpeedToHitTheDuty()
        Dim f = MakeFan()
        f.SelectionInformation.SelectionType = Constants.SelectionType.VariableSpeedHighestEfficiency
        Assert.Equal(Constants.SelectionResult.Selected, New AeroDynamicSelection().AerodynamicSelection(f))
        Assert.Equal(2.5, f.SelectionVolume, 6)
        Assert.Equal(700, f.SelectionPressure, 3)
        Assert.Equal(1316.423, f.SelectionSpeed, 2)
        Assert.Equal(2.438046, f.SelectionPower, 5)
    End Sub

    ' 0.5 m³/s at 400 Pa is p = 1600 Q²: already 1600 Pa at the curve's lowest volume.
    <Fact>
    Public Sub DutyOutsideTheCurvesIsRejectedWith900()
        Dim f = MakeFan()
        f.SelectionInformation.Volume = 0.5
        f.SelectionInformation.Pressure = 400
        Assert.Equal(Constants.SelectionResult.Unselected, New AeroDynamicSelection().AerodynamicSelection(f))
        Assert.Equal(900, f.RejectionResult)
        Assert.StartsWith("900", f.RejectionText)
    End Sub

    <Fact>
    Public Sub AFanWithoutCurvesIsRejectedWith100()
        Dim f As New Fan
        Assert.Equal(Constants.SelectionResult.Unselected, New AeroDynamicSelection().AerodynamicSelection(f))
        Assert.Equal(100, f.RejectionResult)
    End Sub
    ' Blade angles 20° (the 30° curve at 0.8 Q, 0.64 p, 0.512 P) and 30°. On p = 112 Q² the 30°
    ' curve gives 2.7536746 m³/s and the 20° one 0.8 of it, 2.2029397; 2.5 m³/s lies
    ' (2.5 - 2.2029397) / 0.5507349 = 0.539389 of the way: 25.39389°, power
    ' 1.668129 + 1.589935 · 0.539389 = 2.525723 kW.
    Private Shared Function TwoBladeAngles(Method As Constants.InterpolationType) As Fan
        Dim f = MakeFan()
        Dim b = MakeCurve(1450, 630)
        b.PitchAngle1 = 20
        b.Volume = b.Volume.Select(Function(v) v * 0.8).ToArray
        b.Pressure = b.Pressure.Select(Function(v) v * 0.64).ToArray
        b.Power = b.Power.Select(Function(v) v * 0.512).ToArray
        f.Curves(0).PitchAngle1 = 30
        f.Curves.ac.Insert(0, b)
        f.SelectionInformation.InterpolationType = Method
        Return f
    End Function

    <Fact>
    Public Sub PitchAngleIsInterpolatedBetweenTwoCurves()
        Dim f = TwoBladeAngles(Constants.InterpolationType.PitchAngleLinear)
        Assert.Equal(Constants.SelectionResult.Selected, New AeroDynamicSelection().AerodynamicSelection(f))
        Assert.Equal(25.39388, f.SelectionPitchAngle, 4)
        Assert.Equal(2.5, f.SelectionVolume, 9)
        Assert.Equal(700, f.SelectionPressure, 6)
        Assert.Equal(2.525723, f.SelectionPower, 5)
    End Sub

    ' The general solve searches the angle (Optimisation.Brent) and keeps the last angle that
    ' meets the duty: between the two curves, at or above 100 %.
    <Fact>
    Public Sub GeneralCurveSolveFindsAnAngleThatMeetsTheDuty()
        Dim f = TwoBladeAngles(Constants.InterpolationType.GeneralCurveSolve)
        Assert.Equal(Constants.SelectionResult.Selected, New AeroDynamicSelection().AerodynamicSelection(f))
        Assert.InRange(f.SelectionPitchAngle, 25.39, 30)
        Assert.InRange(f.SelectionVolume, 2.5, 2.7536746)
        Assert.Equal(112, f.SelectionPressure / f.SelectionVolume ^ 2, 6)
    End Sub

    ' Constant pressure at 850 Pa lies between (3, 800) and (2.5, 900): 2.75 m³/s. The volume
    ' limits are checked against that volume.
    <Fact>
    Public Sub ConstantPressureChecksTheInterceptVolumeAgainstTheLimits()
        Dim c = MakeCurve(1450, 630)
        Dim cs As New Curves
        cs.Add(c)
        Dim found As Boolean
        c.MinimumVolume = 1
        Assert.True(New AeroDynamicSelection().InterceptConstantPressure(c, cs, 2.5, 850, found))
        Assert.Equal(2.75, c.InterceptVolume, 9)
        c.MinimumVolume = 0
        c.MaximumVolume = 2
        Assert.False(New AeroDynamicSelection().InterceptConstantPressure(c, cs, 2.5, 850, found))
    End Sub

    <Fact>
    Public Sub AnIndexOutsideTheCurvesIsRejectedWith955()
        Dim f = TwoBladeAngles(Constants.InterpolationType.PitchAngleLinear)
        f.SelectionInformation.SelectionType = Constants.SelectionType.FixedSpeedIndexSpecified
        f.SelectionInformation.IndexSpecified = 2
        Assert.Equal(Constants.SelectionResult.Unselected, New AeroDynamicSelection().AerodynamicSelection(f))
        Assert.Equal(955, f.RejectionResult)
    End Sub

    ' A stage-idle handler's rejection reaches the fan; a code left on the fan from an earlier
    ' selection does not reject another duty point, and stays on the fan.
    <Fact>
    Public Sub StageIdleRejectionIsKeptAndOldCodesAreNot()
        Dim f = MakeFan()
        f.SelectionInformation.CalculateStageIdle = True
        Dim s As New AeroDynamicSelection
        AddHandler s.StageSeriesIding, Sub(ByRef Fan As Fan, V As Double, P As Double, ByRef ChosenCurve As Integer)
                                           Fan.RejectionText = "5000 - Stage idle"
                                           Fan.RejectionResult = 5000
                                       End Sub
        Assert.Equal(Constants.SelectionResult.Unselected, s.AerodynamicSelection(f))
        Assert.Equal(5000, f.RejectionResult)

        Dim g = MakeFan()
        g.SelectionInformation.CalculateStageIdle = True
        g.RejectionResult = 900
        Dim other As New DutyPoint With {.Volume = 2.5, .Pressure = 700}
        Assert.Equal(Constants.SelectionResult.Selected, New AeroDynamicSelection().AerodynamicSelection(g, Nothing, other))
        Assert.Equal(2.753674, other.SelectionData.SelectionVolume, 5)
        Assert.Equal(900, g.RejectionResult)
    End Sub

    ' 3 m³/s at 1008 Pa (p = 112 Q²): the 30° curve reaches 2.7536746 (92 %), so no angle up to
    ' 30° meets the duty.
    <Fact>
    Public Sub GeneralCurveSolveWithoutAnAngleMeetingTheDutyIsRejected()
        Dim f = TwoBladeAngles(Constants.InterpolationType.GeneralCurveSolve)
        f.SelectionInformation.SelectionType = Constants.SelectionType.FixedSpeedIndexSpecified
        f.SelectionInformation.IndexSpecified = 0
        f.SelectionInformation.Volume = 3
        f.SelectionInformation.Pressure = 1008
        Assert.Equal(Constants.SelectionResult.Unselected, New AeroDynamicSelection().AerodynamicSelection(f))
        Assert.Equal(900, f.RejectionResult)
    End Sub

    ' The 1450 rpm curve is selected; a last curve tested at 1200 rpm does not change the
    ' requested duty reported.
    <Fact>
    Public Sub RequestedDutyIsReportedAsRequested()
        Dim f = MakeFan()
        f.Curves.Add(MakeCurve(1200, 630))
        f.SelectionInformation.SelectionType = Constants.SelectionType.FixedSpeedAbove
        f.SelectionInformation.UseRequestedDutyForCalculations = True
        Assert.Equal(Constants.SelectionResult.Selected, New AeroDynamicSelection().AerodynamicSelection(f))
        Assert.Equal(0, f.SelectionCurveIndex)
        Assert.Equal(2.5, f.SelectionVolume, 9)
        Assert.Equal(700, f.SelectionPressure, 6)
    End Sub

    ' The test curve has no input-power data, so only its power (3.258 kW) meets the filter.
    <Fact>
    Public Sub MinimumPowerFilterPassesAFanWithoutInputPowerData()
        Dim f = MakeFan()
        f.SelectionInformation.MinimumPower = 1
        Assert.Equal(Constants.SelectionResult.Selected, New AeroDynamicSelection().AerodynamicSelection(f))
    End Sub

    ' One point of 2.5 m³/s at 750 Pa against 700 Pa asked is 107 %; a maximum duty of 0 sets no
    ' limit.
    <Fact>
    Public Sub SinglePointFanWithoutMaximumDutyIsSelected()
        Dim f = MakeFan()
        f.Curves(0).Volume = {2.5}
        f.Curves(0).Pressure = {750}
        f.Curves(0).Power = {3.2}
        Assert.Equal(Constants.SelectionResult.Selected, New AeroDynamicSelection().AerodynamicSelection(f))
        Assert.Equal(0, f.RejectionResult)
    End Sub
End Class
