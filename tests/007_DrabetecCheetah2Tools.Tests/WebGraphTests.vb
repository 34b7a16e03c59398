Imports System.Drawing
Imports Drabetec.Cheetah2
Imports Drabetec.Cheetah2.Tools
Imports Xunit
Imports ZedGraph

''' <summary>
''' Off-screen charts (printing): CreateWebGraph and CreateCompareWebGraph into a MasterPane over
''' a bitmap's Graphics, and CreateCompareGraph into a control.
''' </summary>
Public Class WebGraphTests

    Private Shared Function Page() As MasterPane
        Return New MasterPane("", New RectangleF(0, 0, 800, 1000))
    End Function

    ' Combined print: power, pressure and efficiency with one volume range; the intersect lines
    ' cross at the duty point on the pressure pane (2.7536746 m³/s, 849.2651 Pa).
    <Fact>
    Public Sub WebGraphPrintsTheCombinedChart()
        Dim f = SelectedFan()
        f.ChartOptions.ChartType = Constants.ChartType.Combined
        f.ChartOptions.ShowHorizontalIntersect = True
        f.ChartOptions.ShowVerticalIntersect = True
        Using b As New Bitmap(800, 1000), g = Graphics.FromImage(b)
            Dim mp = Page()
            Charting.CreateWebGraph(mp, g, f)
            Assert.Equal({Constants.ChartType.Power, Constants.ChartType.Pressure, Constants.ChartType.Efficiency}, mp.PaneList.Select(Function(p) CType(p.Tag, Constants.ChartType)).ToArray)
            Near({1000, 980, 950, 900, 800, 600, 300}, Ys(Only(mp.PaneList(1), "Pressure")))
            Near({41.6667, 54.4444, 63.3333, 70.3125, 72.7273, 65.625, 40}, Ys(Only(mp.PaneList(2), "Efficiency")))
            Assert.All(mp.PaneList, Sub(p) Assert.Equal(mp.PaneList(0).XAxis.Scale.Max, p.XAxis.Scale.Max))
            Dim Lines = mp.PaneList(1).GraphObjList.OfType(Of LineObj).ToList
            Assert.Equal(2, Lines.Count)
            Assert.Equal(849.2651, Lines(0).Location.Y, 3)
            Assert.Equal(2.7536746, Lines(1).Location.X, 6)
            mp.Draw(g)
        End Using
    End Sub

    ' Single-pane print: pressure on the left axis, power on the first right axis (its maximum made
    ' a multiple of as many steps as the left one has) and efficiency 0-100 % on a second right
    ' axis tagged Eff.
    <Fact>
    Public Sub WebGraphCombinedSinglePaneAlignsTheRightAxes()
        Dim f = SelectedFan()
        f.ChartOptions.ChartType = Constants.ChartType.CombinedSinglePane
        Using b As New Bitmap(800, 600), g = Graphics.FromImage(b)
            Dim mp = Page()
            Charting.CreateWebGraph(mp, g, f)
            Dim Pane = Assert.Single(mp.PaneList)
            Assert.Equal(2, Pane.Y2AxisList.Count)
            Assert.Equal("Eff", Pane.Y2AxisList(1).Tag)
            Assert.Equal(0, Pane.Y2AxisList(1).Scale.Min)
            Assert.Equal(100, Pane.Y2AxisList(1).Scale.Max)
            Dim Left = Pane.YAxis.Scale, Power = Pane.Y2AxisList(0).Scale
            ' Left 0-1200 Pa in 6 steps; power auto 0-3.5 kW (step 0.5, 7 steps) is stretched to
            ' CalcStepSize(3.5, 6) · 6 = 1 · 6 = 6 kW, in 6 steps of 1 kW.
            Assert.Equal(6, (Left.Max - Left.Min) / Left.MajorStep, 9)
            Assert.Equal(0, Power.Min)
            Assert.Equal(6, Power.Max, 9)
            Assert.Equal(1, Power.MajorStep, 9)
            Assert.True(Only(Pane, "Power").IsY2Axis)
            Assert.Equal(1, Only(Pane, "Efficiency").YAxisIndex)
            Near({1000, 980, 950, 900, 800, 600, 300}, Ys(Only(Pane, "Pressure")))
        End Using
    End Sub

    ' The printed speed list is the multi-speed chart: 900 … 2100 rpm and no legend.
    <Fact>
    Public Sub WebGraphSpeedListDrawsTheSpeedLines()
        Dim f = SelectedFan()
        f.ChartOptions.ChartType = Constants.ChartType.SpeedList
        Using b As New Bitmap(800, 600), g = Graphics.FromImage(b)
            Dim mp = Page()
            Charting.CreateWebGraph(mp, g, f)
            Dim Pane = Assert.Single(mp.PaneList)
            Assert.Equal(7, Items(Pane, "Speed").Count)
            Assert.Equal("2100 rpm", Texts(Pane, "Speed").Last)
            Assert.False(Pane.Legend.IsVisible)
        End Using
    End Sub

    ' Two fans in one pane: each fan's curve is scaled to its own size (the 710 mm fan by
    ' (710/630)³ in volume), labelled with its SKU, and only the last fan brings the system curve.
    <Fact>
    Public Sub CompareGraphDrawsEveryFanInOnePane()
        Dim Small = SelectedFan(), Large = SelectedFan(710)
        Small.SKU = "RV-630"
        Large.SKU = "RV-710"
        Dim Fans As New CheetahCollection
        Fans.Add(Small)
        Fans.Add(Large)
        Dim Options As New ChartOptions With {.ChartType = Constants.ChartType.Pressure}
        Using c As New ZedGraphControl With {.Width = 800, .Height = 600}
            Charting.CreateCompareGraph(c, Fans, Options, True, False, True)
            Dim Pane = Assert.Single(c.MasterPane.PaneList)
            Dim Curves = Items(Pane, "Pressure")
            Assert.Equal({"RV-630", "RV-710"}, Curves.Select(Function(x) x.Label.Text).ToArray)
            Assert.Equal(4, Curves(0).Points(6).X, 9)
            Assert.Equal(4 * (710 / 630) ^ 3 * Large.SelectionSpeed / 1450, Curves(1).Points(6).X, 9)
            Assert.NotEqual(Curves(0).Color, Curves(1).Color)
            Assert.Single(Items(Pane, "SystemCurve"))
            Assert.Equal(Large.SelectionVolume, Only(Pane, "DutyPoint").Points(0).X, 9)
            Assert.Null(Charting.CompareFans)
        End Using
    End Sub

    ' A custom text label reads as the caller gave it: in print, in a printed comparison and on
    ' screen.
    <Fact>
    Public Sub CustomTextLabelIsTheCallersText()
        Dim f = SelectedFan()
        f.ChartOptions.ChartType = Constants.ChartType.Combined
        f.ChartOptions.CustomTextLabel = "Job 12"
        Dim Fans As New CheetahCollection
        Fans.Add(f)
        Using b As New Bitmap(800, 1000), g = Graphics.FromImage(b), c As New ZedGraphControl
            Dim Print = Page(), Compare = Page()
            Charting.CreateWebGraph(Print, g, f)
            Charting.CreateCompareWebGraph(Compare, g, Fans, f.ChartOptions)
            Charting.CreateGraph(c, f)
            For Each Pane In {Print.PaneList(0), Compare.PaneList(0), c.MasterPane.PaneList(0)}
                Assert.Equal("Job 12", Pane.GraphObjList.OfType(Of TextObj).Single(Function(t) Equals(t.Tag, "CustomTextLabel")).Text)
            Next
        End Using
    End Sub

    ' Compare charts of sound types go to the spectrum pane: one series per unit and fan.
    <Fact>
    Public Sub CompareWebGraphOfSoundDrawsSpectra()
        Dim a = SelectedFan(), b = SelectedFan(710)
        a.OutletSpectrum = New SoundSpectrum With {.dB = {70, 72, 74, 76, 78, 76, 74, 72}, .Description = "Outlet"}
        b.OutletSpectrum = New SoundSpectrum With {.dB = {71, 73, 75, 77, 79, 77, 75, 73}, .Description = "Outlet"}
        Dim Fans As New CheetahCollection
        Fans.Add(a)
        Fans.Add(b)
        Dim Options As New ChartOptions With {.ChartType = Constants.ChartType.ChartDBA}
        Options.CustomSpectrumUnitList.Add(Constants.SoundUnit.SoundPowerLw)
        Using bmp As New Bitmap(800, 600), g = Graphics.FromImage(bmp)
            Dim mp = Page()
            Charting.CreateCompareWebGraph(mp, g, Fans, Options, True, True, False, Constants.SoundType.Outlet)
            Dim Pane = Assert.Single(mp.PaneList)
            Assert.Equal(2, Pane.CurveList.Count)
            Near({70, 72, 74, 76, 78, 76, 74, 72}, Ys(Pane.CurveList(0)))
            Near({71, 73, 75, 77, 79, 77, 75, 73}, Ys(Pane.CurveList(1)))
            Assert.Equal(AxisType.Text, Pane.XAxis.Type)
        End Using
    End Sub
End Class
