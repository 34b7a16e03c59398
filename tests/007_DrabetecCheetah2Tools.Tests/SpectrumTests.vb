Imports System.Drawing
Imports Drabetec.Cheetah2
Imports Drabetec.Cheetah2.Tools
Imports Xunit
Imports ZedGraph

''' <summary>
''' Sound charts drawn by DrawSpectrumPane: one pane per sound type or per unit, eight octave
''' bands on a text axis.
''' </summary>
Public Class SpectrumTests

    ' An outlet spectrum of 80 dB Lw in every band. Lw stays 80; LwA adds the A weighting
    ' (-26.2, -16.1, -8.6, -3.2, 0, +1.2, +1.0, -1.1 dB). The inlet has no spectrum, so no pane.
    ' With the overall shown a ninth value, 10 · log10(8 · 10⁸) = 89.031 dB, joins the Lw series.
    <Fact>
    Public Sub SpectrumPerTypeDrawsEachUnitOfEachSpectrum()
        Dim f = SelectedFan()
        f.OutletSpectrum = New SoundSpectrum With {.dB = {80, 80, 80, 80, 80, 80, 80, 80}, .Description = "Outlet"}
        With f.ChartOptions
            .ChartType = Constants.ChartType.SpectrumPerType
            .CustomSpectrumTypeList.AddRange({Constants.SoundType.Inlet, Constants.SoundType.Outlet})
            .CustomSpectrumUnitList.AddRange({Constants.SoundUnit.SoundPowerLw, Constants.SoundUnit.SoundPowerLwA})
            .CustomSpectrumColors.AddRange({Color.Red, Color.Blue})
            .ShowOverallSoundSpectrum = True
        End With
        Using g As New ZedGraphControl With {.Width = 600, .Height = 400}
            Charting.CreateGraph(g, f)
            Dim Pane = Assert.Single(g.MasterPane.PaneList)
            Assert.Equal("Outlet", Pane.YAxis.Title.Text)
            Assert.Equal(AxisType.Text, Pane.XAxis.Type)
            Assert.Equal({"63Hz", "125Hz", "250Hz", "500Hz", "1kHz", "2kHz", "4kHz", "8kHz", "Overall"}, Pane.XAxis.Scale.TextLabels)
            Assert.Equal(2, Pane.CurveList.Count)
            Near({80, 80, 80, 80, 80, 80, 80, 80, 89.031}, Ys(Pane.CurveList(0)))
            Near({53.8, 63.9, 71.4, 76.8, 80, 81.2, 81, 78.9}, Ys(Pane.CurveList(1)).Take(8).ToArray, 1)
            Assert.Equal({Color.Red, Color.Blue}, Pane.CurveList.Select(Function(c) c.Color).ToArray)
            Assert.True(Pane.XAxis.Scale.IsVisible)
        End Using
    End Sub

    ' Per unit: a pane for each unit, each drawing the custom spectra (one series per spectrum,
    ' named by its description) as stored; levels below zero are drawn as zero. Only the bottom
    ' pane shows the band labels.
    <Fact>
    Public Sub SpectrumPerUnitStacksOnePanePerUnit()
        Dim f = SelectedFan()
        With f.ChartOptions
            .ChartType = Constants.ChartType.SpectrumPerUnit
            .ApplySpectrumCalculation = False
            .CustomSoundSpectrums.Add(New SoundSpectrum With {.dB = {-3, 10, 20, 30, 40, 50, 60, 70}, .Description = "Duct"})
            .CustomSoundSpectrums.Add(New SoundSpectrum With {.dB = {5, 15, 25, 35, 45, 55, 65, 75}, .Description = "Room"})
            .CustomSpectrumUnitList.Add(Constants.SoundUnit.SoundPowerLw)
        End With
        Using g As New ZedGraphControl With {.Width = 600, .Height = 600}
            Charting.CreateGraph(g, f)
            Dim Pane = Assert.Single(g.MasterPane.PaneList)
            Assert.Equal({"Duct", "Room"}, Pane.CurveList.Select(Function(c) c.Label.Text).ToArray)
            Near({0, 10, 20, 30, 40, 50, 60, 70}, Ys(Pane.CurveList(0)))
            Near({5, 15, 25, 35, 45, 55, 65, 75}, Ys(Pane.CurveList(1)))
            Assert.True(Pane.XAxis.Scale.IsVisible)
        End Using
    End Sub

    ' Drawing leaves the stored spectra as they were: the overall and the zero clamp go only into
    ' the drawn series, so a second drawing gives the same nine values. With one colour for two
    ' spectra the second spectrum, past the list, gets a generated colour.
    <Fact>
    Public Sub SpectrumPerUnitDrawsTheStoredSpectraUnchangedAndColoursPastTheList()
        Dim f = SelectedFan()
        Dim Duct As New SoundSpectrum With {.dB = {-3, 10, 20, 30, 40, 50, 60, 70}, .Description = "Duct"}
        With f.ChartOptions
            .ChartType = Constants.ChartType.SpectrumPerUnit
            .ApplySpectrumCalculation = False
            .ShowOverallSoundSpectrum = True
            .CustomSoundSpectrums.Add(Duct)
            .CustomSoundSpectrums.Add(New SoundSpectrum With {.dB = {5, 15, 25, 35, 45, 55, 65, 75}, .Description = "Room"})
            .CustomSpectrumUnitList.Add(Constants.SoundUnit.SoundPowerLw)
            .CustomSpectrumColors.Add(Color.Red)
        End With
        Using g As New ZedGraphControl With {.Width = 600, .Height = 600}
            Charting.CreateGraph(g, f)
            Charting.CreateGraph(g, f)
            Dim Pane = Assert.Single(g.MasterPane.PaneList)
            Assert.Equal({"Duct", "Room"}, Pane.CurveList.Select(Function(c) c.Label.Text).ToArray)
            Assert.Equal(9, Pane.CurveList(0).Points.Count)
            Near({0, 10, 20, 30, 40, 50, 60, 70}, Ys(Pane.CurveList(0)).Take(8).ToArray)
            Assert.Equal(Color.Red, Pane.CurveList(0).Color)
            Assert.Equal(9, Pane.CurveList(1).Points.Count)
        End Using
        Assert.Equal({-3.0, 10, 20, 30, 40, 50, 60, 70}, Duct.dB)
    End Sub
End Class
