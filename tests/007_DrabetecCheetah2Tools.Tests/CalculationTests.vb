Imports System.Drawing
Imports Drabetec.Cheetah2
Imports Drabetec.Cheetah2.Tools
Imports Xunit
Imports ZedGraph

''' <summary>
''' The fan-law scaling 005's system balance calls, peak efficiency, and the efficiency contours.
''' </summary>
Public Class CalculationTests

    ' frmSystemBalance.vb:255 calls the 15-argument form with NotSpecified for both types: static
    ' pressure and static efficiency. 1450 → 1600 rpm and 630 → 710 mm: Q × (1600/1450)(710/630)³,
    ' p × (1600/1450)²(710/630)², P × (1600/1450)³(710/630)⁵; the efficiency stays
    ' 2.5 · 900 / (3.2 · 10) = 70.3125 %; the velocity pressure is ½ · 1.204 · (Q / 0.5 m²)².
    ' Total pressure adds that: 1391.81678 + 37.54458, and total efficiency
    ' 3.9486204 · 1429.36136 / (7.81618654 · 10) = 72.20920 %.
    <Fact>
    Public Sub ScalePerformanceFollowsTheFanLaws()
        Dim f = SelectedFan(710)
        Dim v As Double = 2.5, p As Double = 900, pw As Double = 3.2, eff As Double, dyn As Double
        Charting.ScalePerformance(f, f.Curves(0), v, p, pw, eff, dyn, 1, 1, 1, 1600, 0, Constants.PressureType.NotSpecified, Constants.PressureType.NotSpecified, False)
        Assert.Equal(3.9486204, v, 6)
        Assert.Equal(1391.81678, p, 4)
        Assert.Equal(7.81618654, pw, 6)
        Assert.Equal(70.3125, eff, 9)
        Assert.Equal(37.54458, dyn, 4)

        v = 2.5 : p = 900 : pw = 3.2
        Charting.ScalePerformance(f, f.Curves(0), v, p, pw, eff, dyn, 1, 1, 1, 1600, 0, Constants.PressureType.Total, Constants.PressureType.Total, False)
        Assert.Equal(1391.81678 + 37.54458, p, 4)
        Assert.Equal(72.2092, eff, 4)

        ' Caller factors come after the efficiency: it stays, the values double.
        v = 2.5 : p = 900 : pw = 3.2
        Charting.ScalePerformance(f, f.Curves(0), v, p, pw, eff, dyn, 2, 2, 2, 1600, 0, Constants.PressureType.Static, Constants.PressureType.Static, False)
        Assert.Equal(2 * 3.9486204, v, 6)
        Assert.Equal(2 * 7.81618654, pw, 6)
        Assert.Equal(70.3125, eff, 9)
    End Sub

    ' On the inlet basis the pressure is cut by (B - p) / B, B the barometric pressure in Pa
    ' as p is, even with conditions kept in kPa: 900 · (101325 - 900) / 101325 = 892.00592.
    <Fact>
    Public Sub InletBasisTakesTheBarometricPressureInPascal()
        Dim f = SelectedFan()
        f.SelectionInformation.PressureBasis = Constants.PressureBasis.InletStaticPressure
        f.SelectionInformation.Conditions.PressureUnit = Constants.PressureUnit.puKPa
        Dim v As Double = 2.5, p As Double = 900, pw As Double = 3.2, eff As Double, dyn As Double
        Charting.ScalePerformance(f, f.Curves(0), v, p, pw, eff, dyn)
        Assert.Equal(892.00592, p, 5)
    End Sub

    ' Peak total efficiency of the selected curve at 1450 rpm: at 3 m³/s
    ' (800 + ½ · 1.204 · 6²) · 3 / 33 = 74.697455 %, above 2.5 m³/s (71.488 %) and 3.5 m³/s
    ' (68.851 %); the static peak is 3 · 800 / 33 = 72.7273 %. Without a selected curve: -1.
    <Fact>
    Public Sub PeakEfficiencyOfTheSelectedCurve()
        Dim f = SelectedFan()
        Assert.Equal(2465.016 / 33, CDbl(Tools.CalculatePeakEfficiency(f)), 9)
        Assert.Equal(2400 / 33, CDbl(Tools.CalculatePeakEfficiency(f, Constants.PressureType.Static)), 9)
        f.Curves.SelectedCurve = Nothing
        Assert.Equal(-1, CInt(Tools.CalculatePeakEfficiency(f)))
    End Sub

    ' Three curves at pitch angles 18°, 20° and 22°, the test curve with volume and pressure times
    ' 0.9, 1 and 1.1 (power times the square, so each point keeps its efficiency). Walking in from
    ' the wide-open end, 70 % static efficiency lies between 2 m³/s (63.333 %) and 2.5 m³/s
    ' (70.3125 %), (70 - 63.333) / (70.3125 - 63.333) = 0.95522 of the way: (2.47761, 902.239)
    ' times each factor, a line through the origin of slope 364.155 Pa per m³/s. The pressure
    ' chart draws each contour with its level; DropContours clears them.
    <Fact>
    Public Sub ContoursJoinEqualEfficiencyAcrossPitchAngles()
        Dim f As New Fan With {.Diameter = 630, .Area = 0.5, .SelectionSpeed = 1450}
        For Each Scale In {0.9, 1.0, 1.1}
            f.Curves.Add(MakeCurve(1450, 630, Scale))
        Next
        f.ChartOptions.ChartType = Constants.ChartType.Volume
        Charting.CreateContours(f)
        Using g As New ZedGraphControl With {.Width = 600, .Height = 600}
            Charting.CreateGraph(g, f)
            Dim Levels = Texts(g.GraphPane, "Contour")
            Assert.Contains("70%", Levels)
            Dim Seventy = Items(g.GraphPane, "Contour")(Levels.IndexOf("70%"))
            Assert.InRange(Seventy.Points.Count, 2, 100)
            Assert.All(Enumerable.Range(0, Seventy.Points.Count), Sub(i) Assert.Equal(902.239 / 2.47761 * Seventy.Points(i).X, Seventy.Points(i).Y, 1))
            Assert.InRange(Xs(Seventy).Min, 0.9 * 2.47761 - 0.001, 2.47761)
            Assert.InRange(Xs(Seventy).Max, 2.47761, 1.1 * 2.47761 + 0.001)

            Charting.DropContours()
            Charting.CreateGraph(g, f)
            Assert.Empty(Items(g.GraphPane, "Contour"))
            Assert.Equal(3, Items(g.GraphPane, "Pressure").Count)
        End Using
    End Sub
End Class
