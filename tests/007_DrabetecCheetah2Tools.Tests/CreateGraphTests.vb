Imports System.Drawing
Imports Drabetec.Cheetah2
Imports Drabetec.Cheetah2.Tools
Imports Xunit
Imports ZedGraph

''' <summary>
''' CreateGraph for the chart types 005 sets (frmTechnical.ProcessFan.vb): TPT_WOV (stored
''' setting 3, "Combined Chart"), STP_WOV (4, "Seperate Charts") and the multi-speed chart
''' (5, OEMEurope / MultiSpeedLine), with the options 005 gives them.
''' </summary>
Public Class CreateGraphTests

    ''' <summary>The chart options 005's ProcessFan and SetChartOptionsByChartType set.</summary>
    Private Shared Function FanAs005Shows(Type As Constants.ChartType) As Fan
        Dim f = SelectedFan()
        With f.ChartOptions
            .MinSpaceRight = 30
            .MinSpace = 60
            .ShowShadedArea = True
            .ShadedAreaColor = Color.FromArgb(220, 220, 220)
            .ChartType = Type
            .EfficiencyType = Constants.PressureType.Total
            .LangEfficiencyAxis = "Total Efficiency"
            .ShowMinimumMaximumWOVCurves = True
            .ColorWOV = Color.White
            .DashOffWOV = 5
            .DashOnWOV = 5
            .ShowDynamicPressureCurve = False
            .ColorDutyPointSelected = Color.FromArgb(255, 0, 0)
            .ColorDutyPointRequested = Color.FromArgb(0, 0, 0)
        End With
        Return f
    End Function

    ' The combined chart stacks power, pressure and efficiency over one volume axis. At 1450 rpm
    ' the curves are the test points in ascending volume; total efficiency adds ½ · 1.204 ·
    ' (Q / 0.5)², e.g. at 3 m³/s (800 + 21.672) · 3 / 33 = 74.6975 %. The system curve is
    ' 849.2651 / 2.7536746² = 112 Q², cut where it passes the highest curve pressure, 1000 Pa.
    ' The WOV curves are parabolas through the ends of the curve, (1, 1000) and (4, 300).
    <Fact>
    Public Sub CombinedChartStacksPowerPressureAndEfficiency()
        Dim f = FanAs005Shows(Constants.ChartType.TPT_WOV)
        Using g As New ZedGraphControl With {.Width = 600, .Height = 900}
            Charting.CreateGraph(g, f)
            Dim Panes = g.MasterPane.PaneList
            Assert.Equal({Constants.ChartType.Power, Constants.ChartType.Volume, Constants.ChartType.Efficiency}, Panes.Select(Function(p) CType(p.Tag, Constants.ChartType)).ToArray)

            Dim Pressure = Panes(1)
            Near({1, 1.5, 2, 2.5, 3, 3.5, 4}, Xs(Only(Pressure, "Pressure")))
            Near({1000, 980, 950, 900, 800, 600, 300}, Ys(Only(Pressure, "Pressure")))
            Dim Duty = Only(Pressure, "DutyPoint")
            Assert.Equal(2.7536746, Duty.Points(0).X, 6)
            Assert.Equal(849.2651, Duty.Points(0).Y, 3)
            Assert.Equal(Color.FromArgb(255, 0, 0), Duty.Color)
            Assert.Equal(New PointPair(2.5, 700).ToString, Only(Pressure, "RequestedPoint").Points(0).ToString)
            Dim System = Only(Pressure, "SystemCurve")
            Assert.All(Enumerable.Range(0, System.Points.Count), Sub(i) Assert.Equal(112 * System.Points(i).X ^ 2, System.Points(i).Y, 6))
            Assert.Equal(1000, System.Points(System.Points.Count - 1).Y, 6)
            Dim MinWOV = Only(Pressure, "MinimumWOV"), MaxWOV = Only(Pressure, "MaximumWOV")
            Assert.Equal(1000 * MinWOV.Points(3).X ^ 2, MinWOV.Points(3).Y, 6)
            Assert.Equal("(1, 1000)", $"({MinWOV.Points(MinWOV.Points.Count - 1).X}, {MinWOV.Points(MinWOV.Points.Count - 1).Y})")
            Assert.Equal(18.75 * MaxWOV.Points(3).X ^ 2, MaxWOV.Points(3).Y, 6)
            Assert.Equal(Color.White, MaxWOV.Color)
            Dim Area = Assert.Single(Pressure.GraphObjList.OfType(Of PolyObj))
            Assert.Equal(Color.FromArgb(220, 220, 220), Area.Fill.Color)
            Assert.Contains(Area.Points, Function(p) p.X = 1 AndAlso p.Y = 1000)
            Assert.Contains(Area.Points, Function(p) p.X = 4 AndAlso p.Y = 300)

            Near({2.4, 2.7, 3, 3.2, 3.3, 3.2, 3}, Ys(Only(Panes(0), "Power")))
            Assert.Equal(3.258065, Only(Panes(0), "DutyPoint").Points(0).Y, 5)
            Dim Efficiency = Only(Panes(2), "Efficiency")
            Assert.Equal(74.6975, Efficiency.Points(4).Y, 4)
            Assert.Equal(f.SelectionTotalEfficiency, Only(Panes(2), "DutyPoint").Points(0).Y, 9)
            Assert.Equal("Total Efficiency (%)", Panes(2).YAxis.Title.Text)

            ' One volume axis: same range on every pane, shown on the bottom one only.
            Assert.All(Panes, Sub(p) Assert.Equal(0, p.XAxis.Scale.Min))
            Assert.All(Panes, Sub(p) Assert.Equal(Panes(0).XAxis.Scale.Max, p.XAxis.Scale.Max))
            Assert.InRange(Panes(0).XAxis.Scale.Max, 4, 5)
            Assert.InRange(Pressure.YAxis.Scale.Max, 1000, 1200)
            Assert.Equal({False, False, True}, Panes.Select(Function(p) p.XAxis.Scale.IsVisible).ToArray)
            Assert.Equal("Static Pressure (Pa)", Pressure.YAxis.Title.Text)
            Assert.Equal("Q - Volume Flow (m³/s)", Panes(2).XAxis.Title.Text)
        End Using
    End Sub

    ' Separate charts: the same three curves, pressure on top, each pane with its own volume scale.
    <Fact>
    Public Sub SeparateChartsGiveEachPaneItsOwnAxis()
        Dim f = FanAs005Shows(Constants.ChartType.STP_WOV)
        Using g As New ZedGraphControl With {.Width = 600, .Height = 900}
            Charting.CreateGraph(g, f)
            Dim Panes = g.MasterPane.PaneList
            Assert.Equal({Constants.ChartType.Volume, Constants.ChartType.Power, Constants.ChartType.Efficiency}, Panes.Select(Function(p) CType(p.Tag, Constants.ChartType)).ToArray)
            Assert.All(Panes, Sub(p) Assert.True(p.XAxis.Scale.IsVisible AndAlso p.XAxis.Title.IsVisible))
            Assert.True(Panes(0).Rect.Bottom <= Panes(1).Rect.Top AndAlso Panes(1).Rect.Bottom <= Panes(2).Rect.Top)
            Near({1000, 980, 950, 900, 800, 600, 300}, Ys(Only(Panes(0), "Pressure")))
            Near({2.4, 2.7, 3, 3.2, 3.3, 3.2, 3}, Ys(Only(Panes(1), "Power")))
            Assert.Equal(7, Only(Panes(2), "Efficiency").Points.Count)
        End Using
    End Sub

    ' Multi-speed chart. Speed lines from ⌊1450 / 1.5 / 100⌋ · 100 = 900 rpm up to the 2000 rpm
    ' maximum in steps of CalcStepSize(1100, 10) = 200: 900 … 2100 rpm; at 2100 rpm the curve
    ' ends at 4 · 2100/1450 = 5.7931 m³/s, 300 · (2100/1450)² = 629.25 Pa. 70 % static efficiency
    ' right of the peak lies 0.384 of the way from 3 m³/s (72.727 %) to 3.5 m³/s (65.625 %):
    ' 3.192 m³/s, 723.2 Pa at 1450 rpm, drawn to 4.6229 m³/s, 1516.91 Pa at 2100 rpm. The 3 kW
    ' line meets the 1450 rpm curve where the test power is 3.0 kW: (2, 950) and (4, 300).
    <Fact>
    Public Sub MultiSpeedChartDrawsSpeedEfficiencyAndPowerLines()
        Dim f = FanAs005Shows(Constants.ChartType.MultiSpeedLine)
        f.ChartOptions.EfficiencyType = Constants.PressureType.Static
        Using g As New ZedGraphControl With {.Width = 600, .Height = 600}
            Charting.CreateGraph(g, f)
            Dim Pane = Assert.Single(g.MasterPane.PaneList)
            Assert.Equal({900, 1100, 1300, 1500, 1700, 1900, 2100}, f.ChartOptions.SpeedList)
            Assert.Equal({"900 rpm", "1100 rpm", "1300 rpm", "1500 rpm", "1700 rpm", "1900 rpm", "2100 rpm"}, Texts(Pane, "Speed"))
            Dim Top = Items(Pane, "Speed").Last
            Assert.Equal(4 * 2100 / 1450, Top.Points(6).X, 9)
            Assert.Equal(300 * (2100 / 1450) ^ 2, Top.Points(6).Y, 9)

            Dim Seventy = Items(Pane, "EfficiencyLine")(Texts(Pane, "EfficiencyLine").LastIndexOf("70%"))
            Assert.Equal(3.192 * 2100 / 1450, Seventy.Points(Seventy.Points.Count - 1).X, 3)
            Assert.Equal(723.2 * (2100 / 1450) ^ 2, Seventy.Points(Seventy.Points.Count - 1).Y, 1)
            Dim ThreeKW = Items(Pane, "PowerLine")(Texts(Pane, "PowerLine").IndexOf("3 kW"))
            Assert.Contains("(2, 950)", Enumerable.Range(0, ThreeKW.Points.Count).Select(Function(i) $"({Math.Round(ThreeKW.Points(i).X, 9)}, {Math.Round(ThreeKW.Points(i).Y, 6)})"))
            Assert.Contains("(4, 300)", Enumerable.Range(0, ThreeKW.Points.Count).Select(Function(i) $"({Math.Round(ThreeKW.Points(i).X, 9)}, {Math.Round(ThreeKW.Points(i).Y, 6)})"))

            ' The shaded area runs between the 900 and 2100 rpm curves.
            Dim Area = Assert.Single(Pane.GraphObjList.OfType(Of PolyObj))
            Assert.Contains(Area.Points, Function(p) Math.Abs(p.X - 4 * 900 / 1450) < 0.000001)
            Assert.Contains(Area.Points, Function(p) Math.Abs(p.X - 4 * 2100 / 1450) < 0.000001)
            Assert.Equal(2.7536746, Only(Pane, "DutyPoint").Points(0).X, 6)
            Assert.InRange(Pane.XAxis.Scale.Max, 5.7931, 7)
            Assert.InRange(Pane.YAxis.Scale.Max, 1000 * (2100 / 1450) ^ 2, 2500)
            Assert.False(Pane.Legend.IsVisible)
        End Using
    End Sub

    ' A fan without curves leaves empty panes with their titles.
    <Fact>
    Public Sub AFanWithoutCurvesGivesEmptyPanes()
        Dim f As New Fan
        f.ChartOptions.ChartType = Constants.ChartType.TPT_WOV
        Using g As New ZedGraphControl
            Charting.CreateGraph(g, f)
            Assert.Equal(3, g.MasterPane.PaneList.Count)
            Assert.All(g.MasterPane.PaneList, Sub(p) Assert.Empty(p.CurveList))
            Assert.Equal("Absorbed Power (kW)", g.MasterPane.PaneList(0).YAxis.Title.Text)
        End Using
    End Sub

    ' So does a custom combined chart: no curve to check the listed panes against, so each is
    ' kept. A shading chart gets no tip-speed axis: there is no curve to scale it from.
    <Fact>
    Public Sub AFanWithoutCurvesGivesEmptyCustomCombinedAndShadingPanes()
        Dim f As New Fan
        f.ChartOptions.ChartType = Constants.ChartType.Combined
        f.ChartOptions.CustomCombinedPaneList.AddRange({Constants.ChartType.Volume, Constants.ChartType.Power, Constants.ChartType.Efficiency})
        Using g As New ZedGraphControl
            Charting.CreateGraph(g, f)
            Assert.Equal(3, g.MasterPane.PaneList.Count)
            Assert.All(g.MasterPane.PaneList, Sub(p) Assert.Empty(p.CurveList))
            f.ChartOptions.ChartType = Constants.ChartType.Shading
            f.ChartOptions.ShowTipSpeedAxis = True
            Charting.CreateGraph(g, f)
            Assert.Single(Assert.Single(g.MasterPane.PaneList).Y2AxisList)
        End Using
    End Sub

    ' Custom combined panes skip the kinds the first curve does not carry: no RPM curve, so no
    ' power-against-speed pane. Sound power at the test speed is the curve's dB.
    <Fact>
    Public Sub CustomCombinedPanesSkipWhatTheCurveLacks()
        Dim f = SelectedFan()
        f.Curves(0).SoundCurve = True
        f.Curves(0).dB = {90, 89, 88, 87, 86, 85, 84}
        With f.ChartOptions
            .ChartType = Constants.ChartType.Combined
            .CustomCombinedPaneList.AddRange({Constants.ChartType.Volume, Constants.ChartType.PowerVsRPM, Constants.ChartType.SoundPower, Constants.ChartType.InputPower})
        End With
        Using g As New ZedGraphControl With {.Width = 600, .Height = 900}
            Charting.CreateGraph(g, f)
            Dim Panes = g.MasterPane.PaneList
            Assert.Equal({Constants.ChartType.Volume, Constants.ChartType.SoundPower, Constants.ChartType.InputPower}, Panes.Select(Function(p) CType(p.Tag, Constants.ChartType)).ToArray)
            Near({84, 85, 86, 87, 88, 89, 90}, Ys(Only(Panes(1), "SoundPower")))
            Near({2.4, 2.7, 3, 3.2, 3.3, 3.2, 3}, Ys(Only(Panes(2), "InputPower")))
            Assert.Equal({False, False, True}, Panes.Select(Function(p) p.XAxis.Scale.IsVisible).ToArray)
        End Using
    End Sub

    ' The efficiency heat map: a cell takes the efficiency of the curve point on its own system
    ' curve, so none exceeds the 72.727 % peak and the map covers only the area under the curve.
    ' The next chart of the same fan reuses the map.
    <Fact>
    Public Sub HeatMapLiesUnderTheCurveAndIsReused()
        Dim f = SelectedFan()
        f.ChartOptions.ChartType = Constants.ChartType.Volume
        f.ChartOptions.ShowEfficiencyHeatmap = True
        Using g As New ZedGraphControl With {.Width = 600, .Height = 600}
            Charting.CreateGraph(g, f)
            Dim Map = Assert.Single(g.GraphPane.GraphObjList.OfType(Of HeatMapObj))
            Assert.NotEmpty(Map.Cells)
            Assert.InRange(Map.MaximumEfficiency, 72, 2400 / 33)
            ' A cell at 3 m³/s and 1000 Pa lies above the 800 Pa curve: none there.
            Assert.DoesNotContain(Map.Cells, Function(c) c.X <= 3 AndAlso 3 < c.X + c.Width AndAlso c.Y <= 1000 AndAlso 1000 < c.Y + c.Height)
            Assert.Contains(Map.Cells, Function(c) c.X <= 2 AndAlso 2 < c.X + c.Width AndAlso c.Y <= 500 AndAlso 500 < c.Y + c.Height)
            Charting.CreateGraph(g, f)
            Assert.Same(Map, Assert.Single(g.GraphPane.GraphObjList.OfType(Of HeatMapObj)))
            Using b As New Bitmap(600, 600), gr = Graphics.FromImage(b)
                g.MasterPane.Draw(gr)
            End Using
        End Using
    End Sub
End Class
