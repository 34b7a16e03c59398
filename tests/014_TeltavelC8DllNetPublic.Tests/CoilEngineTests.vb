Imports System.Globalization
Imports Teltavel.C8DllNet.Public.DllMain
Imports Xunit

''' <summary>The coil engine's jobs through DLLService, behind the activation gate (Engine.Started).</summary>
<Collection("engine")>
Public Class CoilEngineTests

    Private Shared Function N(s As String) As Double
        Return Double.Parse(s, CultureInfo.InvariantCulture)
    End Function

    <Fact>
    Public Sub AWaterCoolingCoilBalancesAirAndWater()
        Dim o() As String = Nothing
        ' 1.5 m³/s of air at 27 °C 50 %, 6 m³/h of water at 7 °C
        Assert.Equal(0, Engine.Started().CalculateFromArray(Engine.WaterCoil(2, 27, 50, 7, 0, 6), o))
        Dim capacity As Double = N(o(1)), waterOut As Double = N(o(6))
        Assert.InRange(waterOut, 7.5, 27)
        ' Water side: 6 m³/h of about 1000 kg/m³ and 4.19 kJ/kgK over (out - in)
        Assert.InRange(capacity / (6 / 3.6 * 4.19 * (waterOut - 7)), 0.97, 1.03)
        Assert.InRange(N(o(3)), 7, 27)                  ' outlet air between the water and the inlet air
        Assert.True(N(o(11)) > 0)                        ' the coil is wet: condensate
        Assert.True(N(o(2)) < capacity)                  ' so the sensible part is less than the total
        Assert.True(N(o(5)) > 0 AndAlso N(o(8)) > 0)     ' both pressure drops
    End Sub

    <Fact>
    Public Sub AHeatingCoilFindsTheWaterFlowFromTheOutletTemperature()
        Dim o() As String = Nothing
        Assert.Equal(0, Engine.Started().CalculateFromArray(Engine.WaterCoil(1, 0, 50, 70, 60, 0), o))
        Assert.Equal(60, N(o(6)), 1)
        Assert.InRange(N(o(1)) / (N(o(7)) / 3.6 * 4.19 * 10), 0.95, 1.05)
        Assert.Equal(N(o(1)), N(o(2)), 2)              ' dry: all sensible
        Assert.Equal(0, N(o(11)))
    End Sub

    <Fact>
    Public Sub ARefrigerantEvaporatorStaysAtItsEvaporatingTemperature()
        Dim o() As String = Nothing
        Dim a() As String = Engine.WaterCoil(3, 27, 50, 0, 0, 0)
        a(0) = "P25x22 - tube 3/8""" : a(16) = "3" : a(26) = "R410A - HFC blend R32/R125"
        a(27) = "5" : a(28) = "45" : a(29) = "5" : a(9) = "10" : a(6) = "1000"
        Assert.Equal(0, Engine.Started().CalculateFromArray(a, o))
        Assert.Equal(5, N(o(6)), 3)
        Assert.InRange(N(o(3)), 5, 27)
        ' Refrigerant mass flow (kg/h) carries the capacity at 150-300 kJ/kg
        Assert.InRange(N(o(1)) * 3600 / N(o(7)), 150, 300)
        Assert.True(N(o(14)) > 0)                        ' saturation temperature lost to the pressure drop
    End Sub

    <Fact>
    Public Sub AnUnknownGeometryOrTooManyCircuitsIsAnError()
        Dim o() As String = Nothing
        Dim a() As String = Engine.WaterCoil(2, 27, 50, 7, 12, 0)
        a(0) = "no such geometry"
        Assert.Equal(1, Engine.Started().CalculateFromArray(a, o))
        a = Engine.WaterCoil(2, 27, 50, 7, 12, 0)
        a(9) = "40" : a(10) = "1"                        ' more circuits than the 34 tubes
        Assert.Equal(5, Engine.Started().CalculateFromArray(a, o))

        ' The same with the Termokar option on.
        Dim termokar As String = IO.Path.Combine(Engine.Folder, "Termokar.ini")
        IO.File.WriteAllText(termokar, "")
        Try
            Assert.Equal(5, Engine.Started().CalculateFromArray(a, o))
        Finally
            IO.File.Delete(termokar)
        End Try
    End Sub

    <Fact>
    Public Sub ADesignMeetsThePowerAndPressureDropLimits()
        Dim d As New TDesignParams With {.PowerReq = 50, .PowerReqPosTol = 10, .PowerReqNegTol = 5, .MaxPrDpAir = 150,
                                         .MaxPrDpFluid = 60, .MaxPrDpFluidPosTol = 0, .MinRows = 2, .MaxRows = 8}
        Dim o(,) As Double = Nothing
        Engine.Started().CalculateFromArray_Design(Engine.WaterCoil(2, 27, 50, 7, 12, 0), d, o)
        Assert.True(o.GetLength(0) > 0)
        For i As Integer = 0 To o.GetLength(0) - 1
            Assert.InRange(o(i, 3), 47.5, 55)            ' capacity within -5 % / +10 %
            Assert.Equal((o(i, 3) - 50) / 50 * 100, o(i, 4), 6)
            Assert.InRange(o(i, 0), 2, 8)                ' rows
            Assert.True(o(i, 7) <= 60)                   ' fluid pressure drop
            If i > 0 Then Assert.True(Math.Abs(o(i, 4)) >= Math.Abs(o(i - 1, 4)))
        Next
    End Sub

    <Fact>
    Public Sub HeatRecoveryBalancesItsTwoCoilsAndGivesItsFluidFlow()
        Dim a() As String = Engine.WaterCoil(1, -5, 80, 0, 0, 4)
        a(16) = "1" : a(21) = "Ethylene glycol [10-60 %]" : a(22) = "30"
        a(37) = "1.4" : a(38) = "22" : a(39) = "40"
        Dim o() As String = Nothing
        Dim s = Engine.Started()
        Assert.True(s.HeatRecovery_isEnabled())
        Assert.Equal(0, s.HeatRecovery_CalculateFromArray(a, o))
        Assert.InRange(N(o(3)), -5, 22)                  ' intake air warmed
        Assert.InRange(N(o(43)), -5, 22)                 ' exhaust air cooled
        Assert.Equal(N(o(1)), N(o(41)), 1)               ' what one coil takes the other gives
        ' By hand: min(0.3 x 100, 0.3 x 80) = 24; 24 x |30 - 0| x 0.5 = 360; 360 / 5000 x 1.2 = 0.0864
        a(17) = "100" : a(18) = "0" : a(37) = "80" : a(38) = "30"
        Assert.Equal(0.09, s.HeatRecovery_CalculateFluidFlow(a))
    End Sub

    <Fact>
    Public Sub ReleaseStopsTheEngine()
        Dim s = Engine.Started()
        Assert.Equal(0, s.DllRelease())
        Assert.False(s.InitializationDone)
        Assert.Null(s.MaterialsList())
        Assert.Equal(0, s.CalculateFromArray(Engine.WaterCoil(2, 27, 50, 7, 12, 0), Nothing))

        ' An engine never started has nothing to release.
        Dim container = Teltavel.Bl.InitService.Container
        Teltavel.Bl.InitService.Container = Nothing
        Try
            Assert.Equal(0, CType(Activator.CreateInstance(GetType(DLLService), True), DLLService).DllRelease())
        Finally
            Teltavel.Bl.InitService.Container = container
        End Try
    End Sub

End Class
