' Builds a complete ZedGraph chart for one fan inside a MasterPane. It picks the chart options,
' clears old panes, then creates one or more GraphPanes for the chosen chart type and hands each
' one to DrawPane or DrawSpectrumPane, which fill in the curves. The panes are then laid out with
' SetLayout, and a shared pass adjusts them: it forces a linear or log scale on non-spectrum
' charts, gives every pane the same x-axis maximum, and lines up the right axes of the single
' combined pane. Last, it draws selection markers, the range box and an optional text label. The
' order matters: panes must be drawn before AxisChange, and AxisChange must run before any
' Scale.Max or Scale.Min is read.
Imports Drabetec.Cheetah2
Imports Drabetec.Cheetah2.Constants
Imports ZedGraph
Imports System.Drawing.Drawing2D

Partial Public Class Charting

    ''' <summary>
    ''' Creates web chart by adding correct charts to MasterPane
    ''' </summary>
    ''' <param name="MasterPane">Zedgraph MasterPane</param>
    ''' <param name="g">Drawing surface</param>
    ''' <param name="Fan">Fan object</param>
    ''' <param name="OverrideChartOptions">Use this override chart options</param>
    Public Shared Sub CreateWebGraph(ByVal MasterPane As MasterPane, ByVal g As Graphics, ByVal Fan As Fan, Optional ByVal OverrideChartOptions As ChartOptions = Nothing)
        ' An override, when given, replaces the fan's own options entirely. Every later step reads
        ' this one object, and the SpeedList branch writes its generated lists into it.
        Dim options As ChartOptions
        Dim n As Integer


        If OverrideChartOptions Is Nothing Then
            options = Fan.ChartOptions
        Else
            options = OverrideChartOptions
        End If

        ' Old panes are cleared before the empty check. A fan without curves therefore gets an
        ' empty master pane instead of the previous chart.
        MasterPane.PaneList.Clear()

        ' This exit also guarantees that Curves(0) exists when the Combined branch reads it. The
        ' title, scaling and border settings below are skipped in this case.
        If Fan.Curves.Count = 0 Then Exit Sub

        MasterPane.Title.Text = options.Title
        MasterPane.Title.IsVisible = True
        ' One option drives both font and pen-width scaling, so text and lines grow or shrink
        ' together when the master pane is resized.
        MasterPane.IsFontsScaled = options.ScaleChart
        MasterPane.IsPenWidthScaled = options.ScaleChart

        MasterPane.Border.IsVisible = False

        'Configure master pane
        Select Case options.ChartType

            ' Combined stacks separate panes vertically so they share one visible x axis. Without
            ' a custom pane list it always builds Power, Pressure and Efficiency, in that order.
            Case Constants.ChartType.Combined

                Dim PressurePane As GraphPane
                Dim PowerPane As GraphPane
                Dim EffPane As GraphPane
                Dim CustomCombinedPane As GraphPane

                If options.CustomCombinedPaneList.Count = 0 Then

                    PowerPane = New GraphPane
                    MasterPane.Add(PowerPane)
                    DrawPane(PowerPane, Constants.ChartType.Power, Fan, options, Nothing)
                    ' Every pane gets the same left and right MinSpace, so the axis areas are
                    ' equally wide and the plot areas line up vertically.
                    PowerPane.YAxis.MinSpace = options.MinSpace
                    PowerPane.Y2Axis.MinSpace = options.MinSpaceRight
                    ' The upper panes hide their x scale and title. Only the bottom Efficiency
                    ' pane shows them, and they serve as the common axis for the stack.
                    PowerPane.XAxis.Scale.IsVisible = False
                    PowerPane.XAxis.Title.IsVisible = False

                    PressurePane = New GraphPane
                    MasterPane.Add(PressurePane)
                    DrawPane(PressurePane, Constants.ChartType.Pressure, Fan, options, Nothing)
                    PressurePane.YAxis.MinSpace = options.MinSpace
                    PressurePane.XAxis.Scale.IsVisible = False
                    PressurePane.XAxis.Title.IsVisible = False
                    PressurePane.Y2Axis.MinSpace = options.MinSpaceRight

                    EffPane = New GraphPane
                    MasterPane.Add(EffPane)
                    DrawPane(EffPane, Constants.ChartType.Efficiency, Fan, options, Nothing)
                    EffPane.YAxis.MinSpace = options.MinSpace
                    EffPane.Y2Axis.MinSpace = options.MinSpaceRight

                    ' A negative gap pulls the stacked panes together so they read as one chart.
                    MasterPane.InnerPaneGap = -5
                    ' Three rows and one column, filled in the order the panes were added: Power
                    ' on top, Efficiency at the bottom.
                    MasterPane.SetLayout(g, 3, 1)

                    MasterPane.Legend.IsVisible = False

                Else


                    ' Both arrays start empty and grow by one element for each accepted pane
                    ' through ReDim Preserve. Their lengths therefore always match the number of
                    ' panes added.
                    Dim LayoutRows(-1) As Integer
                    Dim LayoutWeights(-1) As Single
                    Dim paneCount As Integer = 0
                    For i = 0 To options.CustomCombinedPaneList.Count - 1

                        'Skip Efficiency curves and Power curves for fans where they were not calculated.
                        If options.CustomCombinedPaneList(i) = Constants.ChartType.Efficiency Or options.CustomCombinedPaneList(i) = Constants.ChartType.Power Or options.CustomCombinedPaneList(i) = Constants.ChartType.SPL Then
                            ' Only the first curve's flags are checked. If it has neither a power
                            ' nor an input power curve, any Efficiency, Power or SPL entry is
                            ' dropped, so a list {Pressure, Power, Efficiency} yields a single
                            ' Pressure pane.
                            If Not Fan.Curves(0).PowerCurve And Not Fan.Curves(0).InputPowerCurve Then
                                Continue For
                            End If
                        End If

                        ' paneCount counts only panes that were actually added, so after the loop
                        ' it equals MasterPane.PaneList.Count.
                        paneCount += 1
                        ReDim Preserve LayoutWeights(0 To paneCount - 1)
                        ReDim Preserve LayoutRows(0 To paneCount - 1)

                        CustomCombinedPane = New GraphPane
                        DrawPane(CustomCombinedPane, options.CustomCombinedPaneList(i), Fan, options, Nothing)
                        CustomCombinedPane.YAxis.MinSpace = options.MinSpace
                        CustomCombinedPane.Y2Axis.MinSpace = options.MinSpaceRight
                        CustomCombinedPane.YAxis.Title.FontSpec.StringAlignment = StringAlignment.Center
                        CustomCombinedPane.XAxis.Title.IsVisible = False
                        CustomCombinedPane.XAxis.Scale.IsVisible = False
                        MasterPane.Add(CustomCombinedPane)
                        ' With the column-specified layout used below, each entry is the number of
                        ' panes in that row, so 1 gives one pane per row. A weight of 1 for every
                        ' row means equal heights.
                        LayoutRows(paneCount - 1) = 1

                        LayoutWeights(paneCount - 1) = 1
                    Next

                    ' This holds the last pane added, which becomes the bottom pane and gets its x
                    ' axis back. It stays Nothing if every list entry was skipped.
                    If CustomCombinedPane IsNot Nothing Then
                        CustomCombinedPane.XAxis.Title.IsVisible = True
                        CustomCombinedPane.XAxis.Scale.IsVisible = True
                    End If

                    MasterPane.InnerPaneGap = -5
                    ' Custom proportions are used only when their count matches the panes actually
                    ' built. For example, {2,1,1} with three panes makes the top pane twice as
                    ' tall, but if one entry was skipped and only two panes exist, the equal
                    ' weights stay.
                    If options.CustomCombinedProportions.Count = MasterPane.PaneList.Count Then
                        LayoutWeights = options.CustomCombinedProportions.ToArray
                    End If
                    ' True means LayoutRows gives the column count for each row and LayoutWeights
                    ' the relative row heights.
                    MasterPane.SetLayout(g, True, LayoutRows, LayoutWeights)

                    MasterPane.Legend.IsVisible = False 'It seems it is not possible to show True in a combinedpane

                End If

                'basically to make sure the title is set well
                CheckYAxisTitles(MasterPane, g)

            ' Four fixed panes (Power, Pressure, Efficiency, SPL) are built without checking for
            ' power curves, then placed on a two-by-two grid.
            Case Constants.ChartType.CombinedLeftAxis

                Dim PressurePane As GraphPane
                Dim PowerPane As GraphPane
                Dim EffPane As GraphPane
                Dim SplPane As GraphPane

                PowerPane = New GraphPane
                MasterPane.Add(PowerPane)
                DrawPane(PowerPane, Constants.ChartType.Power, Fan, options, Nothing)
                PowerPane.YAxis.MinSpace = options.MinSpace
                PowerPane.Y2Axis.MinSpace = options.MinSpaceRight
                PowerPane.XAxis.Scale.IsVisible = False
                PowerPane.XAxis.Title.IsVisible = False

                PressurePane = New GraphPane
                MasterPane.Add(PressurePane)
                DrawPane(PressurePane, Constants.ChartType.Pressure, Fan, options, Nothing)
                PressurePane.YAxis.MinSpace = options.MinSpace
                PressurePane.XAxis.Scale.IsVisible = False
                PressurePane.XAxis.Title.IsVisible = False
                PressurePane.Y2Axis.MinSpace = options.MinSpaceRight

                EffPane = New GraphPane
                MasterPane.Add(EffPane)
                DrawPane(EffPane, Constants.ChartType.Efficiency, Fan, options, Nothing)
                EffPane.YAxis.MinSpace = options.MinSpace
                EffPane.Y2Axis.MinSpace = options.MinSpaceRight

                SplPane = New GraphPane
                MasterPane.Add(SplPane)
                DrawPane(SplPane, Constants.ChartType.SPL, Fan, options, Nothing)
                SplPane.YAxis.MinSpace = options.MinSpace
                SplPane.Y2Axis.MinSpace = options.MinSpaceRight

                MasterPane.InnerPaneGap = -5
                ' Two rows by two columns, filled in the order the panes were added.
                MasterPane.SetLayout(g, 2, 2)

                MasterPane.Legend.IsVisible = False


            ' Everything goes on one pane. The right-axis alignment block further down applies
            ' only to this chart type.
            Case Constants.ChartType.CombinedSinglePane

                Dim newpane As New GraphPane
                ' Only this case and SpeedList set the left MinSpace. The single-chart cases below
                ' keep the GraphPane default.
                newpane.YAxis.MinSpace = options.MinSpace

                MasterPane.Add(newpane)
                DrawPane(newpane, Constants.ChartType.CombinedSinglePane, Fan, options, Nothing)

                MasterPane.SetLayout(g, 1, 1)

            ' Pressure, Power and Efficiency each produce one pane of their own type on a
            ' one-by-one layout.
            Case Constants.ChartType.Pressure

                Dim newpane As New GraphPane

                MasterPane.Add(newpane)
                DrawPane(newpane, Constants.ChartType.Pressure, Fan, options, Nothing)

                MasterPane.SetLayout(g, 1, 1)

            Case Constants.ChartType.Power

                Dim newpane As New GraphPane
                MasterPane.Add(newpane)
                DrawPane(newpane, Constants.ChartType.Power, Fan, options, Nothing)
                MasterPane.SetLayout(g, 1, 1)

            Case Constants.ChartType.Efficiency

                Dim newpane As New GraphPane
                MasterPane.Add(newpane)
                DrawPane(newpane, Constants.ChartType.Efficiency, Fan, options, Nothing)
                MasterPane.SetLayout(g, 1, 1)

            ' SpeedList draws one pane. The speed, efficiency and power lists that DrawPane reads
            ' from options are built here first.
            Case Constants.ChartType.SpeedList

                Dim newpane As New GraphPane
                MasterPane.Add(newpane)

                'Range change
                newpane.YAxis.MinSpace = options.MinSpace
                ' A magnitude of 0 stops ZedGraph from scaling the y labels by a power of ten, so
                ' values appear in full.
                newpane.YAxis.Scale.Mag = 0

                ' The speed list is rebuilt on every call from the fan's current speeds, so values
                ' from earlier calls never survive.
                options.SpeedList.Clear()

                Dim maxspeed As Double = Fan.MaximumSpeed
                Dim minspeed As Double = Fan.MinimumSpeed

                'In order to show the intersecting line 
                'when using OverrideMaximumSpeedToFactorOfSelectionSpeed 
                'we need to draw the graph up to the override speed. 
                If options.OverrideMaximumSpeedToFactorOfSelectionSpeed > 0 And
                Fan.SelectionSpeed > 0 And Fan.SelectionResult = Constants.SelectionResult.OK Then
                    ' For example, a selection speed of 1200 and a factor of 1.25 give 1500. If
                    ' the fan's maximum is 1400, the cap below lowers it to 1400. A fan maximum of
                    ' 0 leaves the 1500 in place.
                    maxspeed = Math.Round(Fan.SelectionSpeed * options.OverrideMaximumSpeedToFactorOfSelectionSpeed)

                    'Avoid the maxspeed to graph to exceed the max speed of the fan.
                    If maxspeed > Fan.MaximumSpeed And Fan.MaximumSpeed > 0 Then
                        maxspeed = Fan.MaximumSpeed
                    End If
                End If

                ' With no minimum speed, the start is two thirds of the selection speed rounded
                ' down to a multiple of 100. A selection speed of 1600 gives 1066.7, then 10.67,
                ' truncated to 10, so 1000.
                If minspeed = 0 Then
                    If Fan.SelectionSpeed > 0 Then
                        'First speed curve = integer in divisions of 100
                        minspeed = Math.Truncate((Fan.SelectionSpeed / 1.5) / 100) * 100
                    Else
                        minspeed = 100
                    End If

                End If

                ' Both fallbacks apply only when the fan reports zero, so real fan limits always
                ' win.
                If maxspeed = 0 Then
                    maxspeed = 3600 'default end on 3600 rpm
                End If

                ' The step comes from the speed span and a target of ten intervals. The ceiling
                ' makes the steps reach at least maxspeed; for example, a span of 2600 with a step
                ' of 250 gives Ceiling(10.4) = 11 steps.
                Dim stepsize As Double = CalcStepSize(maxspeed - minspeed, 10)
                Dim speedsteps As Integer = Math.Ceiling((maxspeed - minspeed) / stepsize)

                ' The list holds speedsteps + 1 rounded speeds starting at minspeed. With minspeed
                ' 1000, a step of 250 and 11 steps, it runs 1000, 1250, … 3750.
                options.SpeedList.Add(Math.Round(minspeed))
                For i = 1 To speedsteps
                    options.SpeedList.Add(Math.Round(minspeed + stepsize * i))
                Next

                ' This compares against the fan's own maximum, not the possibly capped maxspeed.
                ' In the example, one extra speed of 4000 is added only if the fan's maximum
                ' exceeds 3750.
                If Fan.MaximumSpeed > minspeed + stepsize * speedsteps Then
                    options.SpeedList.Add(Math.Round(minspeed + stepsize * (speedsteps + 1)))
                End If


                ' The default efficiency levels (negative and positive) are filled in only when
                ' the caller supplied none, so a custom list is kept as given.
                If options.EfficiencyList.Count = 0 Then
                    options.EfficiencyList.Clear()
                    options.EfficiencyList.Add(-20.0)
                    options.EfficiencyList.Add(-30.0)
                    options.EfficiencyList.Add(-40.0)
                    options.EfficiencyList.Add(-50.0)
                    options.EfficiencyList.Add(-60.0)
                    options.EfficiencyList.Add(-70.0)
                    options.EfficiencyList.Add(-80.0)
                    options.EfficiencyList.Add(-90.0)
                    options.EfficiencyList.Add(20.0)
                    options.EfficiencyList.Add(30.0)
                    options.EfficiencyList.Add(40.0)
                    options.EfficiencyList.Add(50.0)
                    options.EfficiencyList.Add(60.0)
                    options.EfficiencyList.Add(70.0)
                    options.EfficiencyList.Add(80.0)
                End If

                ' The default power levels are likewise used only when the list is empty.
                If options.PowerList.Count = 0 Then
                    options.PowerList.Add(0.18)
                    options.PowerList.Add(0.25)
                    options.PowerList.Add(0.37)
                    options.PowerList.Add(0.55)
                    options.PowerList.Add(0.75)
                    options.PowerList.Add(1.1)
                    options.PowerList.Add(1.5)
                    options.PowerList.Add(2.2)
                    options.PowerList.Add(3)
                    options.PowerList.Add(4)
                    options.PowerList.Add(5.5)
                    options.PowerList.Add(7.5)
                    options.PowerList.Add(11)
                    options.PowerList.Add(15)
                    options.PowerList.Add(18.5)
                    options.PowerList.Add(22)
                    options.PowerList.Add(30)
                    options.PowerList.Add(37)
                    options.PowerList.Add(45)
                    options.PowerList.Add(55)
                    options.PowerList.Add(75)
                    options.PowerList.Add(90)
                    options.PowerList.Add(110)
                    options.PowerList.Add(132)
                    options.PowerList.Add(160)
                    options.PowerList.Add(200)
                    options.PowerList.Add(250)
                    options.PowerList.Add(315)
                End If

                ' DrawPane runs only after all three lists are filled, because it receives this
                ' same options object.
                DrawPane(newpane, Constants.ChartType.SpeedList, Fan, options, Nothing)

                MasterPane.SetLayout(g, 1, 1)

                MasterPane.Legend.IsVisible = False

                ' Every pane's own legend is hidden as well as the master legend, so no legend
                ' appears on this chart type.
                For i As Integer = 0 To MasterPane.PaneList.Count - 1
                    MasterPane.PaneList(i).Legend.IsVisible = False
                Next


            ' One stacked pane is built per sound unit in the custom list. An empty list yields no
            ' panes at all.
            Case Constants.ChartType.SpectrumFilter,
                Constants.ChartType.SpectrumFilterdBA

                Dim LayoutRows(-1) As Integer
                Dim LayoutWeights(-1) As Single
                Dim spectrumcount As Integer = 0
                Dim firstspectrumpane As Boolean = True

                Dim spectrumpane As GraphPane

                For Each filter As SoundUnit In options.CustomSpectrumUnitList
                    spectrumcount += 1

                    ReDim Preserve LayoutWeights(0 To spectrumcount - 1)
                    ReDim Preserve LayoutRows(0 To spectrumcount - 1)

                    spectrumpane = New GraphPane
                    spectrumpane.YAxis.MinSpace = options.MinSpace
                    spectrumpane.YAxis.Title.FontSpec.StringAlignment = StringAlignment.Near
                    spectrumpane.Y2Axis.MinSpace = options.MinSpaceRight
                    spectrumpane.XAxis.Title.IsVisible = False
                    spectrumpane.XAxis.Scale.IsVisible = False
                    MasterPane.Add(spectrumpane)
                    LayoutRows(spectrumcount - 1) = 1
                    LayoutWeights(spectrumcount - 1) = 1

                    spectrumpane.YAxis.Scale.Mag = 0
                    ' Each pane is drawn for its own filter, with no spectrum type and no explicit
                    ' spectrum object.
                    DrawSpectrumPane(spectrumpane,
                                     options.ChartType, 'a spectrum filter
                                     Fan, SoundType.None, 'filtered A, no spectrum type
                                     filter, options, Nothing) 'use passed filter

                    ' Only the first, top pane may show a legend, and only if ShowLegendKeys is
                    ' set. This keeps one legend for the whole stack.
                    If firstspectrumpane Then
                        spectrumpane.Legend.IsVisible = options.ShowLegendKeys
                        firstspectrumpane = False
                    Else
                        spectrumpane.Legend.IsVisible = False
                    End If
                Next

                'Make x-axis visible on last
                If spectrumpane IsNot Nothing = True Then
                    ' spectrumpane points to the last pane added, which sits at the bottom of the
                    ' stack. It is Nothing when the loop added none.
                    spectrumpane.XAxis.Title.IsVisible = True
                    spectrumpane.XAxis.Scale.IsVisible = True
                End If

                ' The stacked-pane settings match the Combined case: a tight gap, no master
                ' legend, and one full-width row per pane.
                MasterPane.InnerPaneGap = -5
                MasterPane.Legend.IsVisible = False

                'Set the master pane legend fill style as well as border
                MasterPane.Legend.Border.IsVisible = False
                MasterPane.Legend.Position = ZedGraph.LegendPos.TopFlushLeft
                MasterPane.Legend.Fill.Type = FillType.None
                MasterPane.SetLayout(g, True, LayoutRows, LayoutWeights)

                'basically to make sure the title is set well
                CheckYAxisTitles(MasterPane, g)


            ' One pane is built per spectrum type in the custom list, drawn without a filter.
            Case Constants.ChartType.SpectrumInAndOutlet,
                Constants.ChartType.SpectrumInAndOutletdBA

                Dim LayoutRows(-1) As Integer
                Dim LayoutWeights(-1) As Single
                Dim spectrumcount As Integer = 0
                Dim firstspectrumpane As Boolean = True

                Dim spectrumpane As GraphPane

                For Each spectrumtype As SoundType In options.CustomSpectrumTypeList
                    ' A spectrum type is skipped when the fan has no data for it, so it adds no
                    ' pane, layout row or weight.
                    If (spectrumtype = SoundType.Inlet And Fan.InletSpectrum Is Nothing) OrElse
                       (spectrumtype = SoundType.Outlet And Fan.OutletSpectrum Is Nothing) OrElse
                       (spectrumtype = SoundType.Breakout And Fan.BreakoutSpectrum Is Nothing) Then Continue For
                    spectrumcount += 1

                    ReDim Preserve LayoutWeights(0 To spectrumcount - 1)
                    ReDim Preserve LayoutRows(0 To spectrumcount - 1)

                    spectrumpane = New GraphPane
                    spectrumpane.YAxis.MinSpace = options.MinSpace
                    spectrumpane.YAxis.Title.FontSpec.StringAlignment = StringAlignment.Near
                    spectrumpane.Y2Axis.MinSpace = options.MinSpaceRight
                    spectrumpane.XAxis.Title.IsVisible = False
                    spectrumpane.XAxis.Scale.IsVisible = False
                    MasterPane.Add(spectrumpane)
                    LayoutRows(spectrumcount - 1) = 1
                    LayoutWeights(spectrumcount - 1) = 1

                    spectrumpane.YAxis.Scale.Mag = 0
                    DrawSpectrumPane(spectrumpane,
                                     options.ChartType, 'draws a spectrumtype.
                                     Fan, spectrumtype, 'draw spectrumtpe no filter
                                     SoundUnit.None, options, Nothing)

                    ' As with the filter case, only the first pane built can show the legend.
                    If firstspectrumpane Then
                        spectrumpane.Legend.IsVisible = options.ShowLegendKeys
                        firstspectrumpane = False
                    Else
                        spectrumpane.Legend.IsVisible = False
                    End If
                Next

                'Make x-axis visible on last
                If spectrumpane IsNot Nothing = True Then
                    spectrumpane.XAxis.Title.IsVisible = True
                    spectrumpane.XAxis.Scale.IsVisible = True
                End If

                MasterPane.InnerPaneGap = -5
                MasterPane.Legend.IsVisible = False

                'Set the master pane legend fill style as well as border
                MasterPane.Legend.Border.IsVisible = False
                MasterPane.Legend.Position = ZedGraph.LegendPos.TopFlushLeft
                MasterPane.Legend.Fill.Type = FillType.None
                MasterPane.SetLayout(g, True, LayoutRows, LayoutWeights)

                'basically to make sure the title is set well
                CheckYAxisTitles(MasterPane, g)


            ' Each SoundSpectrum object supplied in the options gets its own pane. This is the
            ' only spectrum case that passes the spectrum object itself to DrawSpectrumPane.
            Case Constants.ChartType.CustomCombinedSpectrums

                Dim LayoutRows(-1) As Integer
                Dim LayoutWeights(-1) As Single
                Dim spectrumcount As Integer = 0

                'NB no support for showing the legend in this version

                Dim spectrumpane As GraphPane
                For Each spectrum As SoundSpectrum In options.CustomSoundSpectrums
                    spectrumcount += 1

                    ReDim Preserve LayoutWeights(0 To spectrumcount - 1)
                    ReDim Preserve LayoutRows(0 To spectrumcount - 1)

                    spectrumpane = New GraphPane
                    spectrumpane.YAxis.MinSpace = options.MinSpace
                    spectrumpane.YAxis.Title.FontSpec.StringAlignment = StringAlignment.Near
                    spectrumpane.Y2Axis.MinSpace = options.MinSpaceRight
                    spectrumpane.XAxis.Title.IsVisible = False
                    spectrumpane.XAxis.Scale.IsVisible = False
                    MasterPane.Add(spectrumpane)
                    LayoutRows(spectrumcount - 1) = 1
                    LayoutWeights(spectrumcount - 1) = 1

                    spectrumpane.YAxis.Scale.Mag = 0
                    DrawSpectrumPane(spectrumpane,
                                     options.ChartType, 'draws a spectrumtype.
                                     Fan, spectrum.SoundSpectrumType, 'draw spectrumtpe no filter
                                     SoundUnit.None, options, spectrum)

                    ' Every pane's legend is hidden unconditionally here.
                    spectrumpane.Legend.IsVisible = False
                Next

                'Make x-axis visible on last
                If spectrumpane IsNot Nothing = True Then
                    spectrumpane.XAxis.Title.IsVisible = True
                    spectrumpane.XAxis.Scale.IsVisible = True
                End If

                MasterPane.InnerPaneGap = -5
                MasterPane.Legend.IsVisible = False

                'Set the master pane legend fill style as well as border
                MasterPane.Legend.Border.IsVisible = False
                MasterPane.Legend.Position = ZedGraph.LegendPos.TopFlushLeft
                MasterPane.Legend.Fill.Type = FillType.None
                MasterPane.SetLayout(g, True, LayoutRows, LayoutWeights)

                'basically to make sure the title is set well
                CheckYAxisTitles(MasterPane, g)

        End Select

        ' This relies on the numeric order of the ChartType values: every type numbered below
        ' SpectrumFilter is treated as a performance chart and has its axis type forced.
        If options.ChartType < Constants.ChartType.SpectrumFilter Then
            'for all spectrum charts use the default log scale, because it does not
            'look good that way

            'Force x-axis to log or lin
            For Each pane As GraphPane In MasterPane.PaneList
                ' In linear mode only the axis types change and the x minor grid is hidden. The
                ' existing scale ranges are kept.
                If options.ScaleType = Constants.ScaleType.Normal Then
                    'normal
                    pane.XAxis.Type = AxisType.Linear
                    pane.YAxis.Type = AxisType.Linear
                    For n = 0 To pane.Y2AxisList.Count - 1
                        pane.Y2AxisList(n).Type = AxisType.Linear
                    Next
                    pane.XAxis.MinorGrid.IsVisible = False
                Else
                    'log
                    pane.XAxis.Type = AxisType.Log
                    ' Every right axis is switched to log too, so all y scales on a pane use the
                    ' same axis type.
                    pane.YAxis.Type = AxisType.Log
                    For n = 0 To pane.Y2AxisList.Count - 1
                        pane.Y2AxisList(n).Type = AxisType.Log
                        pane.Y2AxisList(n).Scale.MinAuto = True
                        pane.Y2AxisList(n).Scale.IsUseTenPower = False
                    Next

                    ' In log mode min and max are set back to automatic so that AxisChange
                    ' recomputes ranges that suit a log scale. IsUseTenPower set to False keeps
                    ' labels as plain numbers.
                    pane.XAxis.Scale.MinAuto = True
                    pane.YAxis.Scale.MinAuto = True
                    pane.XAxis.Scale.MaxAuto = True
                    pane.YAxis.Scale.MaxAuto = True
                    pane.XAxis.Scale.IsUseTenPower = False
                    pane.YAxis.Scale.IsUseTenPower = False

                    pane.XAxis.MinorGrid.IsVisible = True
                    pane.YAxis.MinorGrid.IsVisible = True


                End If
            Next
        End If

        'Scale X-axis for combined graph
        'Get max of combined axis
        MasterPane.AxisChange() 'got to change axis once to set auto values on
        ' AxisChange must run first, because with auto scaling Scale.Max is only valid afterwards.
        ' The search starts at Double.MinValue so the first pane's maximum always replaces it.
        Dim maxaxis As Double = Double.MinValue
        ' Only multi-pane charts are aligned. Every pane gets the largest x maximum so stacked
        ' panes share the same volume range.
        If MasterPane.PaneList.Count > 1 Then
            For n = 0 To MasterPane.PaneList.Count - 1
                If maxaxis < MasterPane.PaneList(n).XAxis.Scale.Max Then
                    maxaxis = MasterPane.PaneList(n).XAxis.Scale.Max
                End If
            Next

            'Set max for all axes
            For n = 0 To MasterPane.PaneList.Count - 1
                ' Setting Max directly leaves the minimum untouched, so panes with different
                ' minimums still share only the right-hand end.
                MasterPane.PaneList(n).XAxis.Scale.Max = maxaxis
            Next
        End If

        'Align all efficiency curves in combined pane.
        If options.ChartType = Constants.ChartType.CombinedSinglePane Then
            'Every pane will have efficiency axes from 0-100. If MajorStep of 10 results
            'into propper axes in first axes, all others will be fine. Take (2*steps)+1
            'values, so from 0 to the last full 10 (cut off)
            Dim leftScale As Scale = MasterPane.PaneList(0).YAxis.Scale
            ' This counts the major intervals on the left axis. For example, a range of 0 to 500
            ' with a step of 100 gives 5.
            Dim leftSteps As Double = (leftScale.Max - leftScale.Min) / leftScale.MajorStep
            Dim steps As Double
            For n = 0 To MasterPane.PaneList(0).Y2AxisList.Count - 1
                ' Right axes tagged "Eff" keep their own scale. Every other right axis is resized
                ' to the left axis's interval count so the grid lines coincide.
                If MasterPane.PaneList(0).Y2AxisList(n).Tag = "Eff" Then Continue For 'Skip efficiency
                Dim rightScale As Scale = MasterPane.PaneList(0).Y2AxisList(n).Scale
                ' Auto step is switched off, so the axis keeps the step and the interval count set
                ' here.
                rightScale.MajorStepAuto = False
                ' For example, a right axis with a max of 40 and a step of 10 gives 4 against a
                ' left count of 5. A new step is then computed for 5 intervals, and the max
                ' becomes step × 5, so a step of 10 yields 50.
                steps = rightScale.Max / rightScale.MajorStep
                If steps <> leftSteps Then
                    rightScale.MajorStep = CalcStepSize(rightScale.Max - rightScale.Min, leftSteps)
                    rightScale.Max = rightScale.MajorStep * leftSteps
                End If
            Next
        End If

        'Mark selected point
        For I = 0 To MasterPane.PaneList.Count - 1

            ' Each pane's Tag is read as a ChartType to choose the selection value to mark. Panes
            ' of any other type keep a marker of 0.
            Dim marker As Double = 0
            Select Case CType(MasterPane.PaneList(I).Tag, Constants.ChartType)
                Case Constants.ChartType.Efficiency
                    ' An EfficiencyType that is neither Static nor Total leaves the marker at 0.
                    If options.EfficiencyType = Constants.PressureType.Static Then
                        marker = Fan.SelectionStaticEfficiency
                    ElseIf options.EfficiencyType = Constants.PressureType.Total Then
                        marker = Fan.SelectionTotalEfficiency
                    End If
                Case Constants.ChartType.Pressure, Constants.ChartType.SpeedList
                    marker = Fan.SelectionPressure
                Case Constants.ChartType.Power
                    marker = Fan.SelectionPower
            End Select

            ' The range lines and box are drawn only on panes whose Tag converts to 0, and only
            ' when the selection lies outside the pressure range.
            If CInt(MasterPane.PaneList(I).Tag) = 0 Then

                ' Added a vertical and a horizontal lines
                ' to represent the VolumeMaximumRange amd the PressureMaximumRange.

                If Fan.SelectionInformation.InterceptionType = InterceptionType.OutOfPressureRange Then
                    'We are gonna need to open the graph area to allow both points to match the graph
                    'This will be done by checking it against the axis min and max.

                    Dim tmpGraphPane As GraphPane = MasterPane.PaneList(I)

                    'Compare the selected Volume with the current Axis Max.
                    If tmpGraphPane.XAxis.Scale.Max < Fan.SelectionInformation.VolumeRangeMaximum Then
                        'Set the new max with a bit more than
                        tmpGraphPane.XAxis.Scale.Max = Fan.SelectionInformation.VolumeRangeMaximum * 1.1
                    End If

                    'Compare the selected Pressure with the current Axis Max.
                    If tmpGraphPane.YAxis.Scale.Max < Fan.SelectionInformation.PressureRangeMaximum Then
                        'Set the new max with a bit more than
                        tmpGraphPane.YAxis.Scale.Max = Fan.SelectionInformation.PressureRangeMaximum * 1.1
                    End If

                    'Draw vertical line representing VolumeEnd
                    Dim vline As New LineObj(options.ColorVolumePressureRangeLines, Fan.SelectionInformation.Volume, 0, Fan.SelectionInformation.Volume, tmpGraphPane.YAxis.Scale.Max)
                    ' The lines are built after the axis maxima have been widened by 10 percent,
                    ' so they reach the new edges. For example, an x max of 2500 under a
                    ' VolumeRangeMaximum of 2600 becomes 2860.
                    vline.Line.Style = System.Drawing.Drawing2D.DashStyle.Solid
                    MasterPane.PaneList(I).GraphObjList.Add(vline)

                    'Draw vertical line representing VolumeRangeMaximum
                    If Fan.SelectionInformation.VolumeRangeMaximum <> 0 Then
                        ' The second vertical line and the box are skipped when VolumeRangeMaximum
                        ' is 0.
                        vline = New LineObj(options.ColorVolumePressureRangeLines, Fan.SelectionInformation.VolumeRangeMaximum, 0, Fan.SelectionInformation.VolumeRangeMaximum, tmpGraphPane.YAxis.Scale.Max)
                        vline.Line.Style = System.Drawing.Drawing2D.DashStyle.Solid
                        MasterPane.PaneList(I).GraphObjList.Add(vline)
                    End If

                    'Draw horizontal line representing PressureEnd
                    Dim hline As New LineObj(options.ColorVolumePressureRangeLines, 0, Fan.SelectionInformation.Pressure, tmpGraphPane.XAxis.Scale.Max, Fan.SelectionInformation.Pressure)
                    ' The horizontal lines run from x = 0 to the current x-axis maximum, at the
                    ' selection pressure and at PressureRangeMaximum.
                    hline.Line.Style = System.Drawing.Drawing2D.DashStyle.Solid
                    MasterPane.PaneList(I).GraphObjList.Add(hline)

                    'Draw horizontal line representing PressureRangeMaximum
                    hline = New LineObj(options.ColorVolumePressureRangeLines, 0, Fan.SelectionInformation.PressureRangeMaximum, tmpGraphPane.XAxis.Scale.Max, Fan.SelectionInformation.PressureRangeMaximum)
                    hline.Line.Style = System.Drawing.Drawing2D.DashStyle.Solid
                    MasterPane.PaneList(I).GraphObjList.Add(hline)

                    If Fan.SelectionInformation.VolumeRangeMaximum <> 0 Then
                        'Draw a small box frame that highligths the VolumeEnd and PressureEnd
                        Dim box As New BoxObj(Fan.SelectionInformation.Volume, Fan.SelectionInformation.PressureRangeMaximum, Fan.SelectionInformation.VolumeRangeMaximum - Fan.SelectionInformation.Volume, Fan.SelectionInformation.PressureRangeMaximum - Fan.SelectionInformation.Pressure)
                        box.Fill.Color = options.ColorVolumePressureRangeFill
                        tmpGraphPane.GraphObjList.Add(box)
                    End If
                End If
            End If

            'Draw Horizontal and Vertical lines based on the Chart Options
            If options.ShowHorizontalIntersect Then
                ' The line spans the pane's x range as it stands after the shared maximum was
                ' applied. On a pane with no matching type, the marker is 0 and the line lies at y
                ' = 0.
                Dim hline As New LineObj(Color.Gray, MasterPane.PaneList(I).XAxis.Scale.Min, marker, MasterPane.PaneList(I).XAxis.Scale.Max, marker)
                hline.Line.Style = System.Drawing.Drawing2D.DashStyle.Solid
                MasterPane.PaneList(I).GraphObjList.Add(hline)
            End If

            If options.ShowVerticalIntersect Then
                ' Every pane gets the vertical line at the selection volume, whatever its chart
                ' type.
                Dim vline As New LineObj(Color.Gray, Fan.SelectionVolume, MasterPane.PaneList(I).YAxis.Scale.Min, Fan.SelectionVolume, MasterPane.PaneList(I).YAxis.Scale.Max)
                vline.Line.Style = System.Drawing.Drawing2D.DashStyle.Solid
                MasterPane.PaneList(I).GraphObjList.Add(vline)
            End If

        Next

        ' The label is added only when text is set. It goes on the first pane alone, even in
        ' multi-pane layouts.
        If options.CustomTextLabel <> String.Empty Then

            'Set custom text label
            Dim textlabel As New ZedGraph.TextObj(options.CustomTextLabel, options.CustomTextHorizontalPosition / 2, options.CustomTextVerticalPosition / 2, CoordType.ChartFraction, options.CustomTextHorizontalPosition, options.CustomTextVerticalPosition)
            ' The position is given as chart fractions, anchored at half of each configured value;
            ' for example, 0.8 places it at 0.4. Drawing it behind everything keeps curves and
            ' markers visible over it.
            textlabel.ZOrder = ZOrder.H_BehindAll
            textlabel.FontSpec.Border.IsVisible = False
            textlabel.FontSpec.Fill.IsVisible = False
            textlabel.FontSpec.IsAntiAlias = False
            textlabel.FontSpec.Size = 10 'setting font size.
            textlabel.Tag = "CustomTextLabel" 'mark the textlabel in order for it to be catched if we need it afterwards.

            ' PaneList(0) must exist here. The label is attached to the first pane added, which is
            ' the top pane in stacked layouts.
            MasterPane.PaneList(0).GraphObjList.Add(textlabel)
        End If


    End Sub


End Class
