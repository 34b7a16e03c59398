Imports System.IO
Imports Torvotor.Blackbox_NGR
Imports Xunit

' Flows are in m³/s. Winded D 1000: the face velocity divides the flow by half the ring
' 3.14·(1 − 0.16²)/4 = 0.764904 (purge length 160), so 5000 m³/h = 1.38889 m³/s gives 3.6315 m/s.
' With a fixed AirDensity of 1.2 every stream density is 1.2 and the pressure drop is worked out by
' hand from the channel geometry (well 2.0 → N band, wave 4.43):
' ST1 (foil 0.07): model 117.669 Pa; (117.669·1.3·0.96 + 10)·0.89 + 11·(3.6315 − 1) = 168.544 Pa.
Public Class RotorTests

    Private Const Vol As Double = 5000 / 3600.0
    Private Const HalfRing As Double = 3.14 * (1 - 0.16 * 0.16) / 4 / 2

    <Fact>
    Public Sub PerformanceOfAnST1Wheel()
        Dim r As New Rotor()
        Assert.Equal(0, r.setRotorData("ST1", 12, 1000, 2.0, 200))
        Assert.Equal(0, r.setFlowData(Vol, -10, 80, Vol, 22, 40, 101325, 0))
        Assert.Equal(Vol / HalfRing, r.VelocitySupply, 6)
        ' Saturation over ice at −10 °C 259.0 Pa: 0.6222·0.8/(101325/259.0 − 0.8)·1000 g/kg.
        Assert.Equal(1.2749, r.HumidityAbsoluteOutdoor, 4)
        ' Temperature efficiency is (Tsup − Toa)/(Tea − Toa), of the exhaust (Tea − Twa)/(Tea − Toa).
        Assert.Equal(-10 + r.EfficiencyTemperatureSupply * 32, r.TemperatureSupply, 6)
        Assert.Equal(22 - r.EfficiencyTemperatureExhaust * 32, r.TemperatureWaste, 6)
        ' The code's values for this wheel; a separate trial with other stand-ins gave the same
        ' (Tsup 10.65, efficiency 0.645, 180 Pa): this table has no spline factor and no casing.
        Assert.Equal(10.654, r.TemperatureSupply, 3)
        Assert.Equal(0.6454, r.EfficiencyTemperatureSupply, 4)
        Assert.Equal(-1.239, r.TemperatureWaste, 3)
        Assert.Equal(44.26, r.HumidityRelativeSupply, 2)
        Assert.Equal(99.0, r.HumidityRelativeWaste, 2)
        Assert.Equal(0.4218, r.EfficiencyHumiditySupply, 4)
        Assert.Equal(179.76, r.PressuredropSupply, 2)
        Assert.Equal(171.64, r.PressuredropExhaust, 2)

        ' Fixed density: the hand-worked drop above.
        r.setFlowData(Vol, -10, 80, Vol, 22, 40, 101325, 1.2)
        Assert.Equal(168.544, r.PressuredropSupply, 3)
    End Sub

    ' SE1 (foil 0.072), depth 200, N well: correction table 1.046, 1.069, 1.0, 0.996 at 1.5, 2.0,
    ' 3.5, 5.0 m/s; pressure drop (model·1.3·step·table + 10)·0.89·1.09.
    ' 2.75 m/s: model 87.047, step 0.935, table 1.069 − 0.069·0.5 = 1.0345 → 115.884 Pa.
    ' 1.0 m/s, left of the knots: the first segment goes on, 1.046 − 0.023 = 1.023, step 0.9 →
    ' 44.334 Pa (45.113 if the table were held at 1.046).
    <Fact>
    Public Sub PressureDropFollowsTheCorrectionTablesInsideAndOutsideTheKnots()
        Dim r As New Rotor()
        r.setRotorData("SE1", 12, 1000, 2.0, 200)
        Assert.Equal(0, r.setFlowData(2.75 * HalfRing, -10, 80, 2.75 * HalfRing, 22, 40, 101325, 1.2))
        Assert.Equal(115.884, r.PressuredropSupply, 3)
        Assert.Equal(0, r.setFlowData(1.0 * HalfRing, -10, 80, 1.0 * HalfRing, 22, 40, 101325, 1.2))
        Assert.Equal(44.334, r.PressuredropSupply, 3)

        ' ST1, X well (1.5, wave 3.1), depth 200: five knots 0.982, 0.98, 1.0, 0.983, 0.976 at 1.5,
        ' 2.0, 2.5, 3.5, 5.0 m/s. At 4.0 m/s the table gives 0.983 − 0.007/3 = 0.98067; model
        ' 248.874 Pa; (248.874·1.3·0.9·0.98067 + 10)·0.9 + 15·(4.0 − 2.7) = 285.497 Pa
        ' (283.881 if the last knot were left out).
        r.setRotorData("ST1", 12, 1000, 1.5, 200)
        r.setFlowData(4.0 * HalfRing, -10, 80, 4.0 * HalfRing, 22, 40, 101325, 1.2)
        Assert.Equal(285.497, r.PressuredropSupply, 3)
    End Sub

    <Fact>
    Public Sub UnknownTypeWrongDepthAndLowOrHighFlowGiveTheirCodes()
        Dim r As New Rotor()
        Assert.Equal(-2147221492, ErrNumber(Sub() r.setRotorData("XX9", 12, 1000, 2.0, 200)))
        Assert.Throws(Of ArgumentException)(Function() r.setRotorData("ST1", 12, 1000, 2.0, 300))

        r = New Rotor()
        r.setRotorData("ST1", 12, 1000, 2.0, 200)
        ' 1000 m³/h: 0.27778/0.764904·2 = 0.726 m/s, under 0.8.
        Assert.Equal(-1, r.setFlowData(1000 / 3600.0, -10, 80, 1000 / 3600.0, 22, 40, 101325, 0))
        ' 9000 m³/h: well over the 300 Pa a winded wheel may have.
        Assert.Equal(2, r.setFlowData(2.5, -10, 80, 2.5, 22, 40, 101325, 0))
        Assert.True(r.PressuredropSupply > 300)
    End Sub

    ' ST1 as in the first test at 1.2 kg/m³; P2-3 150 Pa. Lekage_RWT by hand:
    ' v 3.63, mass through half the face 3.63·0.7854/2·1.2 = 1.7106 kg/s, coefficient 0.51,
    ' outer leak 0.51·150·1.2/3600 = 0.0255, actual supply drop 168.544·1.2/1.34023 = 150.91 Pa,
    ' inner leak 0.51·(150 + 2·150.91)·1.2/3600 = 0.07681, carry-over 0.62832·0.2·0.25·1.2 = 0.03770
    ' each way: OACF = (1.7106 + 0.0255 + 0.07681)/1.7106 = 1.05981;
    ' EATR = (0.4217 − 0.1367·1.5 + 0.0173·2.25)·0.0377/1.7106/1.05981·100 + 0.25 = 0.78146.
    ' A purge sector drops the exhaust carry-over: OACF 1.08185, EATR 0.
    <Fact>
    Public Sub LeakageGivesOACFAndEATR()
        Dim r As New Rotor()
        r.setRotorDataLeak("ST1", 12, 1000, 2.0, 200, Rotor.ePurgeAngle.paNone, 150, "R")
        Assert.Equal(0, r.setFlowData(Vol, -10, 80, Vol, 22, 40, 101325, 1.2))
        Assert.Equal(1.05981, r.OutdoorAirCorrectionFactor, 5)
        Assert.Equal(0.78146, r.ExhaustAirTransferRatio, 5)

        r.setRotorDataLeak("ST1", 12, 1000, 2.0, 200, Rotor.ePurgeAngle.pa050, 150, "H")
        Assert.Equal(1.08185, r.OutdoorAirCorrectionFactor, 5)
        Assert.Equal(0.0, r.ExhaustAirTransferRatio)

        ' No casing: no leakage.
        r.setRotorDataLeak("ST1", 12, 1000, 2.0, 200, Rotor.ePurgeAngle.paNone, 150, "")
        Assert.Equal(0.0, r.OutdoorAirCorrectionFactor)
        Assert.Equal(0, r.DifferencePressure)

        Assert.Equal(-2147221491, ErrNumber(Sub() r.setRotorDataLeak("ST1", 12, 1000, 2.0, 200, Rotor.ePurgeAngle.paNone, 1001, "R")))
        Assert.Equal(-2147221491, ErrNumber(Sub() r.setRotorDataLeak("ST1", 12, 1000, 2.0, 200, Rotor.ePurgeAngle.paNone, -1001, "R")))
        Assert.Throws(Of ArgumentException)(Function() r.setRotorDataLeak("ST1", 12, 1000, 2.0, 200, Rotor.ePurgeAngle.paNone, 150, "Q"))
    End Sub

    ' Weights by hand from calculateWeight (ST1, N well, depth 200):
    ' winded D 1000: spiral 16.928 + hub volume 11.563 + hub plates 0.916 + rim 6.782 + thickening
    ' 1.2 + split 0.064 + axle 0.495 = 37.947 kg; sectorised D 2000: 210.609 kg, of which the
    ' 6 sectors weigh 128.078 kg → 21 kg each.
    <Fact>
    Public Sub WeightAndSectors()
        Dim r As New Rotor()
        r.setRotorData("ST1", 12, 1000, 2.0, 200)
        Assert.Equal(37.947, r.getWeight(), 3)
        Assert.Equal(0, r.getSectorCount())
        Assert.Equal(0, r.getSectorWeight())

        r.setRotorData("ST1", 12, 2000, 2.0, 200, Rotor.RotorStyle.Sectorized)
        Assert.Equal(210.609, r.getWeight(), 3)
        Assert.Equal(6, r.getSectorCount())
        Assert.Equal(21, r.getSectorWeight())
    End Sub

    ' PriceList.txt: ST1-N-W-2- costs 840 from 900 mm and 1150 from 1200 mm; SE1 has no row of its
    ' own, and SE3 falls back to SE1 and then to STE1-N-W-2- (1130 from 900 mm); depth 100 has no
    ' row at all.
    <Fact>
    Public Sub PriceFromTheShippedList()
        Dim list As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "PriceList.txt")
        Dim r As New Rotor()
        r.setRotorData("ST1", 12, 1000, 2.0, 200)
        Assert.Equal(840.0, r.getPrice(list))
        r.setRotorData("ST1", 12, 1200, 2.0, 200)
        Assert.Equal(1150.0, r.getPrice(list))
        r.setRotorData("SE3", 12, 1000, 2.0, 200)
        Assert.Equal(1130.0, r.getPrice(list))
        r.setRotorData("ST1", 12, 1000, 2.0, 100)
        Assert.Equal(999999.0, r.getPrice(list))
        Assert.Equal(999999.0, New Rotor().getPrice(list))
    End Sub

    Private Shared Function ErrNumber(ByVal action As Action) As Integer
        Try
            action()
        Catch ex As Exception
            Return Err.Number
        End Try
        Return 0
    End Function
End Class
