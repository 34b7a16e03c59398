' Builds the chart layout for a fan on a ZedGraph control by clearing every pane and then adding
' one or more GraphPanes according to the chart type in the active ChartOptions. Each pane's
' content is drawn by DrawPane or, for spectrum charts, by DrawSpectrumPane; this method only
' creates, orders and sizes the panes and stacks them with MasterPane.SetLayout. For non-spectrum
' charts it then applies the linear or log axis types and runs autoscale. It also gives stacked
' panes a common X maximum and adds the tip-speed axis, selection intersect lines and a custom
' text label. The Shading chart writes generated speed, efficiency and power lists back into the
' options object it uses, so those lists carry over to later calls.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms
Imports System.Math
Imports ZedGraph

Partial Public Class Charting


    ''' <summary>
    ''' Rebuilds Graph from scratch for Fan; OverrideChartOptions replaces Fan.ChartOptions for this
    ''' call only, and SuppressRepaint skips the Invalidate/Refresh pairs so a caller can make
    ''' further changes before the control is drawn.
    ''' </summary>
    Public Shared Sub CreateGraph(ByVal Graph As ZedGraphControl, ByVal Fan As Fan, Optional ByVal OverrideChartOptions As ChartOptions = Nothing, Optional ByVal SuppressRepaint As Boolean = False)
        Dim _Options As ChartOptions
        ' All later reads and the Shading list writes go to _Options, so with no override the
        ' fan's own ChartOptions object is the one that gets modified.
        _Options = If(OverrideChartOptions Is Nothing, Fan.ChartOptions, OverrideChartOptions)
        ' The first HeatMapObj found in any pane is captured before PaneList.Clear discards the
        ' panes, and it is then passed to DrawPane only for the Volume panes (and to the custom
        ' combined panes). Nothing is found on an empty control, so DrawPane receives Nothing.
        Dim existingHeatMap = CType(Graph.MasterPane.PaneList.SelectMany(Function(p) p.GraphObjList).FirstOrDefault(Function(o) TypeOf o Is HeatMapObj), HeatMapObj)
        Graph.MasterPane.PaneList.Clear()
        ' With no curves on a non-spectrum chart, the cleared control is repainted at once so the
        ' old chart disappears; the method does not return here and still builds the empty panes
        ' below.
        If Fan.Curves.Count = 0 AndAlso _Options.ChartType <> Constants.ChartType.SpectrumPerType AndAlso _Options.ChartType <> Constants.ChartType.ThirdOctaveSpectrumPerType AndAlso _Options.ChartType <> Constants.ChartType.SpectrumPerUnit AndAlso _Options.ChartType <> Constants.ChartType.ThirdOctaveSpectrumPerUnit AndAlso Not SuppressRepaint Then
            Graph.Invalidate()
            Graph.Refresh()
        End If

        ' Title, font and border settings are applied to the MasterPane before any pane is added;
        ' fonts and pen widths are fixed so they do not scale with the control size.
        Graph.MasterPane.Title.Text = _Options.Title
        Graph.MasterPane.Title.FontSpec.Family = _Options.Font
        Graph.MasterPane.Title.FontSpec.Size = _Options.TitleSize
        Graph.MasterPane.Title.IsVisible = True
        Graph.MasterPane.IsFontsScaled = False
        Graph.MasterPane.IsPenWidthScaled = False
        Graph.MasterPane.Border.IsVisible = False
        Dim lastPane As GraphPane = Nothing
        ' The Graphics object is needed by every SetLayout call below and is disposed once the
        ' Select Case has finished.
        Dim g As Graphics = Graph.CreateGraphics
        Select Case _Options.ChartType

            Case Constants.ChartType.Combined
                ' With no custom pane list, the combined chart is a fixed stack of Power, Volume
                ' and Efficiency panes, in that order. X labels are hidden on the upper two panes
                ' so that only the bottom pane shows the X axis.
                If _Options.CustomCombinedPaneList.Count = 0 Then
                    Dim _GraphPane As New GraphPane
                    Graph.MasterPane.Add(_GraphPane)
                    DrawPane(_GraphPane, Constants.ChartType.Power, Fan, _Options, Nothing)
                    ' MinSpace and MinSpaceRight reserve the same axis width in every pane, so the
                    ' plot areas of stacked panes line up vertically even when their Y labels
                    ' differ in width.
                    _GraphPane.YAxis.MinSpace = _Options.MinSpace
                    _GraphPane.Y2Axis.MinSpace = _Options.MinSpaceRight
                    _GraphPane.XAxis.Scale.IsVisible = False
                    _GraphPane.XAxis.Title.IsVisible = False
                    _GraphPane = New GraphPane
                    Graph.MasterPane.Add(_GraphPane)
                    DrawPane(_GraphPane, Constants.ChartType.Volume, Fan, _Options, existingHeatMap)
                    _GraphPane.YAxis.MinSpace = _Options.MinSpace
                    _GraphPane.XAxis.Scale.IsVisible = False
                    _GraphPane.XAxis.Title.IsVisible = False
                    _GraphPane.Y2Axis.MinSpace = _Options.MinSpaceRight
                    _GraphPane = New GraphPane
                    Graph.MasterPane.Add(_GraphPane)
                    DrawPane(_GraphPane, Constants.ChartType.Efficiency, Fan, _Options, Nothing)
                    _GraphPane.YAxis.MinSpace = _Options.MinSpace
                    _GraphPane.Y2Axis.MinSpace = _Options.MinSpaceRight
                    ' A negative inner gap pulls the stacked panes together so they read as one
                    ' chart; SetLayout(g, 3, 1) then places them as three rows in one column.
                    Graph.MasterPane.InnerPaneGap = -5
                    Graph.MasterPane.SetLayout(g, 3, 1)
                    Graph.MasterPane.Legend.IsVisible = False
                Else
                    ' Both arrays start empty and grow by one slot per pane that is kept, so
                    ' skipped entries leave no gaps; each pane defaults to one column in its row
                    ' and a relative height of 1.
                    Dim CustomCombinedItems(-1) As Integer
                    Dim CustomCombinedProportions(-1) As Single
                    Dim LastItem = 0
                    For x As Integer = 0 To _Options.CustomCombinedPaneList.Count - 1
                        ' Because AndAlso short-circuits, Fan.Curves(0) is read only when a pane
                        ' of this kind is listed and the fan has a curve. A fan without curves
                        ' keeps every listed pane, drawn empty as in the other chart types.
                        If (_Options.CustomCombinedPaneList(x) = Constants.ChartType.Power Or _Options.CustomCombinedPaneList(x) = Constants.ChartType.Efficiency) AndAlso Fan.Curves.Count > 0 AndAlso Not Fan.Curves(0).PowerCurve Then
                            Continue For
                        End If
                        ' InputPower and SoundPower panes are kept when the first curve has either
                        ' flag set; only Fan.Curves(0) is consulted, so flags on later curves play
                        ' no part.
                        If (_Options.CustomCombinedPaneList(x) = Constants.ChartType.InputPower Or _Options.CustomCombinedPaneList(x) = Constants.ChartType.SoundPower) AndAlso Fan.Curves.Count > 0 AndAlso Not (Fan.Curves(0).InputPowerCurve Or Fan.Curves(0).PowerCurve) Then
                            Continue For
                        End If
                        If _Options.CustomCombinedPaneList(x) = Constants.ChartType.PowerVsRPM AndAlso Fan.Curves.Count > 0 AndAlso Not Fan.Curves(0).RPMCurve Then
                            Continue For
                        End If

                        ' Reached only for kept panes: LastItem counts them and is used both as
                        ' the new array length and, less one, as the index to fill.
                        LastItem += 1
                        ReDim Preserve CustomCombinedProportions(LastItem - 1)
                        ReDim Preserve CustomCombinedItems(LastItem - 1)
                        lastPane = New GraphPane
                        ' Each pane copies the master fill colour so gaps between overlapping
                        ' panes do not show a different background.
                        lastPane.Fill.Color = Graph.MasterPane.Fill.Color
                        DrawPane(lastPane, _Options.CustomCombinedPaneList(x), Fan, _Options, existingHeatMap)
                        lastPane.YAxis.MinSpace = _Options.MinSpace
                        lastPane.YAxis.Title.FontSpec.StringAlignment = StringAlignment.Near
                        lastPane.Y2Axis.MinSpace = _Options.MinSpaceRight
                        ' Every pane first hides its X axis; after the loop only lastPane, the
                        ' bottom one, gets it back. If every entry was skipped, lastPane stays
                        ' Nothing and the layout is left with no panes.
                        lastPane.XAxis.Title.IsVisible = False
                        lastPane.XAxis.Scale.IsVisible = False
                        Graph.MasterPane.Add(lastPane)
                        CustomCombinedItems(LastItem - 1) = 1
                        CustomCombinedProportions(LastItem - 1) = 1
                    Next
                    If lastPane IsNot Nothing Then
                        lastPane.XAxis.Title.IsVisible = True
                        lastPane.XAxis.Scale.IsVisible = True
                    End If
                    Graph.MasterPane.InnerPaneGap = -5
                    ' The user's proportions replace the default 1s only when their count matches
                    ' the panes actually added. For example, four listed panes with one skipped
                    ' give three panes, so a four-value proportion list is ignored and the three
                    ' panes share equal heights.
                    If _Options.CustomCombinedProportions.Count = Graph.MasterPane.PaneList.Count Then CustomCombinedProportions = _Options.CustomCombinedProportions.ToArray
                    ' With isColumnSpecified True, each entry of CustomCombinedItems is the column
                    ' count of one row, so the 1s give a single-column stack whose row heights
                    ' follow CustomCombinedProportions.
                    Graph.MasterPane.SetLayout(g, True, CustomCombinedItems, CustomCombinedProportions)
                    Graph.MasterPane.Legend.IsVisible = False

                End If

            ' Three panes are drawn here: Volume with the reused heat map, InputPower and
            ' Efficiency. Only the InputPower pane hides its X axis, and the arrangement is taken
            ' from ZedGraph's ExplicitCol23 preset rather than a plain stack.
            Case Constants.ChartType.PressureVolumePower
                Dim _GraphPane As New GraphPane
                Graph.MasterPane.Add(_GraphPane)
                DrawPane(_GraphPane, Constants.ChartType.Volume, Fan, _Options, existingHeatMap)
                _GraphPane.YAxis.MinSpace = _Options.MinSpace
                _GraphPane.Y2Axis.MinSpace = _Options.MinSpaceRight
                _GraphPane = New GraphPane
                Graph.MasterPane.Add(_GraphPane)
                DrawPane(_GraphPane, Constants.ChartType.InputPower, Fan, _Options, Nothing)
                _GraphPane.YAxis.MinSpace = _Options.MinSpace
                _GraphPane.XAxis.Scale.IsVisible = False
                _GraphPane.XAxis.Title.IsVisible = False
                _GraphPane.Y2Axis.MinSpace = _Options.MinSpaceRight
                _GraphPane = New GraphPane
                Graph.MasterPane.Add(_GraphPane)
                DrawPane(_GraphPane, Constants.ChartType.Efficiency, Fan, _Options, Nothing)
                _GraphPane.YAxis.MinSpace = _Options.MinSpace
                _GraphPane.Y2Axis.MinSpace = _Options.MinSpaceRight

                Graph.MasterPane.InnerPaneGap = -5
                Graph.MasterPane.SetLayout(g, PaneLayout.ExplicitCol23)
                Graph.MasterPane.Legend.IsVisible = False


            Case Constants.ChartType.STP_WOV
                ' Separate charts: pressure, power and efficiency, each pane with its own X axis.
                For Each PaneType As Constants.ChartType In {Constants.ChartType.Volume, Constants.ChartType.Power, Constants.ChartType.Efficiency}
                    Dim _GraphPane As New GraphPane
                    Graph.MasterPane.Add(_GraphPane)
                    ' Only the Volume pane receives the saved heat map; unlike the combined chart,
                    ' no X axis is hidden and no negative gap is set, so the three panes stay
                    ' visually separate.
                    DrawPane(_GraphPane, PaneType, Fan, _Options, If(PaneType = Constants.ChartType.Volume, existingHeatMap, Nothing))
                    _GraphPane.YAxis.MinSpace = _Options.MinSpace
                    _GraphPane.Y2Axis.MinSpace = _Options.MinSpaceRight
                Next
                Graph.MasterPane.SetLayout(g, 3, 1)
                Graph.MasterPane.Legend.IsVisible = False

            Case Constants.ChartType.Design
                Dim _GraphPane As New GraphPane
                ' MinSpace is set here before DrawPane runs, unlike the other chart types, which
                ' set it after drawing.
                _GraphPane.YAxis.MinSpace = _Options.MinSpace
                Graph.MasterPane.Add(_GraphPane)
                DrawPane(_GraphPane, Constants.ChartType.Design, Fan, _Options, Nothing)
                Graph.MasterPane.SetLayout(g, 1, 1)


            ' The single-chart cases from here to ResultingCurve each add one pane, let DrawPane
            ' fill it and use a 1x1 layout; only Volume is handed the saved heat map.
            Case Constants.ChartType.Volume
                Dim _GraphPane As New GraphPane
                Graph.MasterPane.Add(_GraphPane)
                DrawPane(_GraphPane, Constants.ChartType.Volume, Fan, _Options, existingHeatMap)
                Graph.MasterPane.SetLayout(g, 1, 1)

            Case Constants.ChartType.Power
                Dim _GraphPane As New GraphPane
                Graph.MasterPane.Add(_GraphPane)
                DrawPane(_GraphPane, Constants.ChartType.Power, Fan, _Options, Nothing)
                Graph.MasterPane.SetLayout(g, 1, 1)

            Case Constants.ChartType.InputPower
                Dim _GraphPane As New GraphPane
                Graph.MasterPane.Add(_GraphPane)
                DrawPane(_GraphPane, Constants.ChartType.InputPower, Fan, _Options, Nothing)
                Graph.MasterPane.SetLayout(g, 1, 1)

            Case Constants.ChartType.Efficiency
                Dim _GraphPane As New GraphPane
                Graph.MasterPane.Add(_GraphPane)
                DrawPane(_GraphPane, Constants.ChartType.Efficiency, Fan, _Options, Nothing)
                Graph.MasterPane.SetLayout(g, 1, 1)

            Case Constants.ChartType.SoundPower
                Dim _GraphPane As New GraphPane
                Graph.MasterPane.Add(_GraphPane)
                DrawPane(_GraphPane, Constants.ChartType.SoundPower, Fan, _Options, Nothing)
                Graph.MasterPane.SetLayout(g, 1, 1)

            Case Constants.ChartType.PowerVsRPM
                Dim _GraphPane As New GraphPane
                Graph.MasterPane.Add(_GraphPane)
                DrawPane(_GraphPane, Constants.ChartType.PowerVsRPM, Fan, _Options, Nothing)
                Graph.MasterPane.SetLayout(g, 1, 1)

            Case Constants.ChartType.ResultingCurve
                Dim _GraphPane As New GraphPane
                Graph.MasterPane.Add(_GraphPane)
                DrawPane(_GraphPane, Constants.ChartType.ResultingCurve, Fan, _Options, Nothing)
                Graph.MasterPane.SetLayout(g, 1, 1)

            Case Constants.ChartType.Shading
                Dim _GraphPane As New GraphPane
                Graph.MasterPane.Add(_GraphPane)
                _GraphPane.YAxis.MinSpace = _Options.MinSpace
                ' Mag = 0 stops ZedGraph from dividing the labels by a power of ten and showing a
                ' magnitude factor, so the axis shows plain values.
                _GraphPane.YAxis.Scale.Mag = 0
                ' SpeedList is rebuilt on every call, so speeds from an earlier call or another
                ' fan never carry over.
                _Options.SpeedList.Clear()
                Dim MaxSpeed As Double = Fan.MaximumSpeed
                Dim MinSpeed As Double = Fan.MinimumSpeed
                ' The maximum speed can be set to a factor of a successful selection speed and is
                ' then capped at Fan.MaximumSpeed when that is set. For example, a selection at
                ' 1450 rpm with factor 1.2 gives Round(1740) = 1740, which a fan maximum of 1600
                ' cuts back to 1600.
                If _Options.OverrideMaximumSpeedToFactorOfSelectionSpeed > 0 And Fan.SelectionSpeed > 0 And Fan.SelectionResult = Constants.SelectionResult.Success Then
                    MaxSpeed = Round(Fan.SelectionSpeed * _Options.OverrideMaximumSpeedToFactorOfSelectionSpeed)
                    If MaxSpeed > Fan.MaximumSpeed And Fan.MaximumSpeed > 0 Then
                        MaxSpeed = Fan.MaximumSpeed
                    End If
                End If
                ' Class speeds take priority over both the fan maximum and the override: the
                ' highest class RPM becomes MaxSpeed.
                If _Options.ClassSpeeds.Count > 0 Then
                    MaxSpeed = _Options.ClassSpeeds.Max(Function(s) s.RPM)
                End If
                ' A missing minimum is derived from the selection speed, rounded down to a
                ' multiple of 100. For example, 1450 / 1.5 = 966.7, then 9.667 after dividing by
                ' 100, truncated to 9, gives 900 rpm; without a selection speed it falls back to
                ' 100.
                If MinSpeed = 0 Then
                    If Fan.SelectionSpeed > 0 Then
                        MinSpeed = Truncate(Fan.SelectionSpeed / 1.5 / 100) * 100
                    Else
                        MinSpeed = 100
                    End If
                End If
                ' A zero maximum after all the rules above falls back to 3600 so the speed range
                ' is never empty on that side.
                If MaxSpeed = 0 Then
                    MaxSpeed = 3600
                End If
                Dim StepSize As Double = CalcStepSize(MaxSpeed - MinSpeed, 10)
                ' Ceiling makes the last generated speed reach or pass MaxSpeed. For example,
                ' MinSpeed 900 and MaxSpeed 1740 with a step of 100 give 8.4, so 9 steps, and the
                ' list runs 900, 1000 … 1800.
                Dim StepCount As Integer = CInt(Ceiling((MaxSpeed - MinSpeed) / StepSize))
                _Options.SpeedList.Add(CInt(MinSpeed))
                For x As Integer = 1 To StepCount
                    _Options.SpeedList.Add(CInt(MinSpeed + StepSize * x))
                Next
                ' One more speed is added when Fan.MaximumSpeed, rather than the possibly
                ' overridden MaxSpeed, lies above the last generated speed. For example, a fan
                ' maximum of 1900 against a last speed of 1800 appends 1900.
                If Fan.MaximumSpeed > MinSpeed + StepSize * StepCount Then
                    _Options.SpeedList.Add(CInt(MinSpeed + StepSize * (StepCount + 1)))
                End If
                ' Sorting keeps the list in ascending order before DrawPane uses it.
                _Options.SpeedList.Sort()
                ' Default efficiency levels are filled in only when the list is empty, and because
                ' they are stored in _Options they are reused by later calls; a list the user
                ' already filled is left untouched.
                If _Options.EfficiencyList.Count = 0 Then
                    _Options.EfficiencyList.Clear()
                    _Options.EfficiencyList.Add(-20)
                    _Options.EfficiencyList.Add(-30)
                    _Options.EfficiencyList.Add(-40)
                    _Options.EfficiencyList.Add(-50)
                    _Options.EfficiencyList.Add(-60)
                    _Options.EfficiencyList.Add(-70)
                    _Options.EfficiencyList.Add(-80)
                    _Options.EfficiencyList.Add(-90)
                    _Options.EfficiencyList.Add(20)
                    _Options.EfficiencyList.Add(30)
                    _Options.EfficiencyList.Add(40)
                    _Options.EfficiencyList.Add(50)
                    _Options.EfficiencyList.Add(60)
                    _Options.EfficiencyList.Add(70)
                    _Options.EfficiencyList.Add(80)
                End If
                ' The default power levels are likewise added only to an empty list and then
                ' persist in the options object.
                If _Options.PowerList.Count = 0 Then
                    _Options.PowerList.Add(0.18)
                    _Options.PowerList.Add(0.25)
                    _Options.PowerList.Add(0.37)
                    _Options.PowerList.Add(0.55)
                    _Options.PowerList.Add(0.75)
                    _Options.PowerList.Add(1.1)
                    _Options.PowerList.Add(1.5)
                    _Options.PowerList.Add(2.2)
                    _Options.PowerList.Add(3)
                    _Options.PowerList.Add(4)
                    _Options.PowerList.Add(5.5)
                    _Options.PowerList.Add(7.5)
                    _Options.PowerList.Add(11)
                    _Options.PowerList.Add(15)
                    _Options.PowerList.Add(18.5)
                    _Options.PowerList.Add(22)
                    _Options.PowerList.Add(30)
                    _Options.PowerList.Add(37)
                    _Options.PowerList.Add(45)
                    _Options.PowerList.Add(55)
                    _Options.PowerList.Add(75)
                    _Options.PowerList.Add(90)
                    _Options.PowerList.Add(110)
                    _Options.PowerList.Add(132)
                    _Options.PowerList.Add(160)
                    _Options.PowerList.Add(200)
                    _Options.PowerList.Add(250)
                    _Options.PowerList.Add(315)
                End If
                DrawPane(_GraphPane, Constants.ChartType.Shading, Fan, _Options, Nothing)
                Graph.MasterPane.SetLayout(g, 1, 1)
                Graph.MasterPane.Legend.IsVisible = False
                ' The per-pane legend is shown only when class speeds exist, and this test reads
                ' _ChartOptions rather than _Options.
                Graph.GraphPane.Legend.IsVisible = _ChartOptions.ClassSpeeds.Count > 0

            ' One pane is stacked per sound unit in CustomSpectrumUnitList, each drawn for
            ' SoundType.None, so the panes differ only by unit. An empty list leaves no panes and
            ' empty layout arrays.
            Case Constants.ChartType.SpectrumPerUnit, Constants.ChartType.ThirdOctaveSpectrumPerUnit
                Dim SpectrumItems(-1) As Integer
                Dim SpectrumProportions(-1) As Single
                Dim SpectrumCount = 0
                Dim FirstPane As Boolean = True
                Dim SpectrumPane As GraphPane = Nothing
                For Each Unit As Constants.SoundUnit In _Options.CustomSpectrumUnitList
                    SpectrumCount += 1
                    ReDim Preserve SpectrumProportions(SpectrumCount - 1)
                    ReDim Preserve SpectrumItems(SpectrumCount - 1)
                    SpectrumPane = New GraphPane
                    SpectrumPane.YAxis.MinSpace = _Options.MinSpace
                    SpectrumPane.YAxis.Title.FontSpec.StringAlignment = StringAlignment.Near
                    SpectrumPane.Y2Axis.MinSpace = _Options.MinSpaceRight
                    SpectrumPane.XAxis.Title.IsVisible = False
                    SpectrumPane.XAxis.Scale.IsVisible = False
                    Graph.MasterPane.Add(SpectrumPane)
                    SpectrumItems(SpectrumCount - 1) = 1
                    SpectrumProportions(SpectrumCount - 1) = 1
                    SpectrumPane.YAxis.Scale.Mag = 0
                    DrawSpectrumPane(SpectrumPane, _Options.ChartType, Fan, Constants.SoundType.None, Unit, _Options, Nothing)
                    ' Only the top pane may show a legend (per ShowLegendKeys), so the legend
                    ' entries appear once for the whole stack.
                    If FirstPane Then
                        SpectrumPane.Legend.IsVisible = _Options.ShowLegendKeys
                        FirstPane = False
                    Else
                        SpectrumPane.Legend.IsVisible = False
                    End If
                Next
                ' The bottom pane, the last one created, gets its X axis back so the shared
                ' frequency axis is drawn once.
                If SpectrumPane IsNot Nothing Then
                    SpectrumPane.XAxis.Title.IsVisible = True
                    SpectrumPane.XAxis.Scale.IsVisible = True
                End If
                Graph.MasterPane.InnerPaneGap = -5
                Graph.MasterPane.Legend.IsVisible = False
                Graph.MasterPane.Legend.Border.IsVisible = False
                Graph.MasterPane.Legend.Position = LegendPos.TopFlushLeft
                Graph.MasterPane.Legend.Fill.Type = FillType.None
                Graph.MasterPane.SetLayout(g, True, SpectrumItems, SpectrumProportions)
                ' Spectrum charts call AxisChange here because they bypass the axis-type and
                ' autoscale block that follows the Select Case.
                Graph.AxisChange()

            Case Constants.ChartType.SpectrumPerType, Constants.ChartType.ThirdOctaveSpectrumPerType
                Dim SpectrumItems(-1) As Integer
                Dim SpectrumProportions(-1) As Single
                Dim SpectrumCount = 0
                Dim FirstPane As Boolean = True
                Dim SpectrumPane As GraphPane = Nothing
                For Each SpectrumType As Constants.SoundType In _Options.CustomSpectrumTypeList
                    ' A sound type is skipped when the fan holds no spectrum for it, so the stack
                    ' contains only the Inlet, Outlet or Breakout panes that have data; types
                    ' other than those three are always kept.
                    If Not (SpectrumType = Constants.SoundType.Inlet And Fan.InletSpectrum Is Nothing) AndAlso Not (SpectrumType = Constants.SoundType.Outlet And Fan.OutletSpectrum Is Nothing) AndAlso Not (SpectrumType = Constants.SoundType.Breakout And Fan.BreakoutSpectrum Is Nothing) Then
                        SpectrumCount += 1
                        ReDim Preserve SpectrumProportions(SpectrumCount - 1)
                        ReDim Preserve SpectrumItems(SpectrumCount - 1)
                        SpectrumPane = New GraphPane
                        SpectrumPane.YAxis.MinSpace = _Options.MinSpace
                        SpectrumPane.YAxis.Title.FontSpec.StringAlignment = StringAlignment.Near
                        SpectrumPane.Y2Axis.MinSpace = _Options.MinSpaceRight
                        SpectrumPane.XAxis.Title.IsVisible = False
                        SpectrumPane.XAxis.Scale.IsVisible = False
                        Graph.MasterPane.Add(SpectrumPane)
                        SpectrumItems(SpectrumCount - 1) = 1
                        SpectrumProportions(SpectrumCount - 1) = 1
                        SpectrumPane.YAxis.Scale.Mag = 0
                        DrawSpectrumPane(SpectrumPane, _Options.ChartType, Fan, SpectrumType, Constants.SoundUnit.None, _Options, Nothing)
                        If FirstPane Then
                            SpectrumPane.Legend.IsVisible = _Options.ShowLegendKeys
                            FirstPane = False
                        Else
                            SpectrumPane.Legend.IsVisible = False
                        End If
                    End If
                Next
                If SpectrumPane IsNot Nothing Then
                    SpectrumPane.XAxis.Title.IsVisible = True
                    SpectrumPane.XAxis.Scale.IsVisible = True
                End If
                Graph.MasterPane.InnerPaneGap = -5
                Graph.MasterPane.Legend.IsVisible = False
                Graph.MasterPane.Legend.Border.IsVisible = False
                Graph.MasterPane.Legend.Position = LegendPos.TopFlushLeft
                Graph.MasterPane.Legend.Fill.Type = FillType.None
                Graph.MasterPane.SetLayout(g, True, SpectrumItems, SpectrumProportions)
                Graph.AxisChange()

            Case Constants.ChartType.CustomSpectrum
                Dim SpectrumItems(-1) As Integer
                Dim SpectrumProportions(-1) As Single
                Dim SpectrumCount = 0
                Dim SpectrumPane As GraphPane = Nothing
                ' Each SoundSpectrum in the custom list gets its own pane and is passed directly
                ' to DrawSpectrumPane together with its type; every pane here has its legend
                ' hidden.
                For Each Spectrum As SoundSpectrum In _Options.CustomSoundSpectrums
                    SpectrumCount += 1
                    ReDim Preserve SpectrumProportions(SpectrumCount - 1)
                    ReDim Preserve SpectrumItems(SpectrumCount - 1)
                    SpectrumPane = New GraphPane
                    SpectrumPane.YAxis.MinSpace = _Options.MinSpace
                    SpectrumPane.YAxis.Title.FontSpec.StringAlignment = StringAlignment.Near
                    SpectrumPane.Y2Axis.MinSpace = _Options.MinSpaceRight
                    SpectrumPane.XAxis.Title.IsVisible = False
                    SpectrumPane.XAxis.Scale.IsVisible = False
                    Graph.MasterPane.Add(SpectrumPane)
                    SpectrumItems(SpectrumCount - 1) = 1
                    SpectrumProportions(SpectrumCount - 1) = 1
                    SpectrumPane.YAxis.Scale.Mag = 0
                    DrawSpectrumPane(SpectrumPane, _Options.ChartType, Fan, Spectrum.SoundSpectrumType, Constants.SoundUnit.None, _Options, Spectrum)
                    SpectrumPane.Legend.IsVisible = False
                Next
                If SpectrumPane IsNot Nothing Then
                    SpectrumPane.XAxis.Title.IsVisible = True
                    SpectrumPane.XAxis.Scale.IsVisible = True
                End If
                Graph.MasterPane.InnerPaneGap = -5
                Graph.MasterPane.Legend.IsVisible = False
                Graph.MasterPane.Legend.Border.IsVisible = False
                Graph.MasterPane.Legend.Position = LegendPos.TopFlushLeft
                Graph.MasterPane.Legend.Fill.Type = FillType.None
                Graph.MasterPane.SetLayout(g, True, SpectrumItems, SpectrumProportions)
                Graph.AxisChange()


        End Select
        ' The Graphics object is released only after all SetLayout calls have finished.
        g.Dispose()
        ' Everything from here to the matching End If applies only to non-spectrum charts;
        ' spectrum panes keep the axis setup that DrawSpectrumPane and the AxisChange call above
        ' gave them.
        If _Options.ChartType <> Constants.ChartType.SpectrumPerType And _Options.ChartType <> Constants.ChartType.SpectrumPerUnit And _Options.ChartType <> Constants.ChartType.ThirdOctaveSpectrumPerUnit And _Options.ChartType <> Constants.ChartType.ThirdOctaveSpectrumPerType And _Options.ChartType <> Constants.ChartType.CustomSpectrum Then


            For x As Integer = 0 To Graph.MasterPane.PaneList.Count - 1
                Dim Pane As GraphPane = Graph.MasterPane.PaneList(x)

                ' Every pane gets the same axis type on X, Y and all Y2 axes. Any Y2 axis after
                ' the first (y > 0) is recoloured with the additional-axis colours taken from
                ' _ChartOptions.
                If _Options.ScaleType = Constants.ScaleType.Linear Then
                    Pane.XAxis.Type = AxisType.Linear
                    Pane.YAxis.Type = AxisType.Linear
                    For y As Integer = 0 To Pane.Y2AxisList.Count - 1
                        Pane.Y2AxisList(y).Type = AxisType.Linear
                        If y > 0 Then
                            Pane.Y2AxisList(y).Color = _ChartOptions.ColorYAdditionalAxis
                            Pane.Y2AxisList(y).Scale.FontSpec.FontColor = _ChartOptions.ColorYAdditionalAxisFont
                            Pane.Y2AxisList(y).Title.FontSpec.FontColor = _ChartOptions.ColorYAdditionalAxisFont
                            Pane.Y2AxisList(y).MajorGrid.Color = _ChartOptions.ColorYAdditionalAxisMajorGrid
                            Pane.Y2AxisList(y).MajorTic.Color = _ChartOptions.ColorYAdditionalAxisMajorTic
                            Pane.Y2AxisList(y).MinorTic.Color = _ChartOptions.ColorYAdditionalAxisMinorTic
                        End If

                    Next
                    Pane.XAxis.MinorGrid.IsVisible = False
                Else
                    ' On log axes the min and max are left to autoscale and IsUseTenPower is
                    ' turned off, so ticks show plain numbers instead of powers of ten; minor
                    ' grids are switched on on both axes to mark the decades.
                    Pane.XAxis.Type = AxisType.Log
                    Pane.YAxis.Type = AxisType.Log
                    For y As Integer = 0 To Pane.Y2AxisList.Count - 1
                        Pane.Y2AxisList(y).Type = AxisType.Log
                        Pane.Y2AxisList(y).Scale.MinAuto = True
                        Pane.Y2AxisList(y).Scale.IsUseTenPower = False
                        If y > 0 Then
                            Pane.Y2AxisList(y).Color = _ChartOptions.ColorYAdditionalAxis
                            Pane.Y2AxisList(y).Scale.FontSpec.FontColor = _ChartOptions.ColorYAdditionalAxisFont
                            Pane.Y2AxisList(y).Title.FontSpec.FontColor = _ChartOptions.ColorYAdditionalAxisFont
                            Pane.Y2AxisList(y).MajorGrid.Color = _ChartOptions.ColorYAdditionalAxisMajorGrid
                            Pane.Y2AxisList(y).MajorTic.Color = _ChartOptions.ColorYAdditionalAxisMajorTic
                            Pane.Y2AxisList(y).MinorTic.Color = _ChartOptions.ColorYAdditionalAxisMinorTic
                        End If

                    Next
                    Pane.XAxis.Scale.MinAuto = True
                    Pane.YAxis.Scale.MinAuto = True
                    Pane.XAxis.Scale.MaxAuto = True
                    Pane.YAxis.Scale.MaxAuto = True
                    Pane.XAxis.Scale.IsUseTenPower = False
                    Pane.YAxis.Scale.IsUseTenPower = False
                    Pane.XAxis.MinorGrid.IsVisible = True
                    Pane.YAxis.MinorGrid.IsVisible = True
                    Pane.XAxis.Scale.Exponent = 2
                End If

                ' Magnitude factors are cleared on both axes after the type change, so no pane
                ' shows a "x10^n" label.
                Pane.YAxis.Scale.Mag = 0
                Pane.XAxis.Scale.Mag = 0

                Pane = Nothing
            Next
            ' Autoscale is optional, but AxisChange always runs so Scale.Min and Scale.Max are up
            ' to date before the loops below read them.
            If _Options.AllowPerformAutoScale Then Graph.PerformAutoScale()

            Graph.AxisChange()
            ' In multi-pane charts every X axis is given the largest X maximum among the panes, so
            ' stacked panes span the same flow range. For example, maxima of 8000 and 9500 both
            ' become 9500. Only the maximum is aligned; each pane keeps its own minimum.
            Dim MaxX As Double = Double.MinValue
            If Graph.MasterPane.PaneList.Count > 1 Then
                For x As Integer = 0 To Graph.MasterPane.PaneList.Count - 1
                    If MaxX < Graph.MasterPane.PaneList(x).XAxis.Scale.Max Then
                        MaxX = Graph.MasterPane.PaneList(x).XAxis.Scale.Max
                    End If
                Next
                For x As Integer = 0 To Graph.MasterPane.PaneList.Count - 1
                    Graph.MasterPane.PaneList(x).XAxis.Scale.Max = MaxX
                Next
            End If
            If _Options.ChartType = Constants.ChartType.Shading Then
                ' The Shading chart has exactly one pane, so index 0 is that pane.
                Dim _GraphPane As GraphPane = Graph.MasterPane.PaneList(0)

                ' The tip speeds are scaled from the first curve, so a fan without curves gets no
                ' tip-speed axis.
                If _Options.ShowTipSpeedAxis AndAlso Fan.Curves.Count > 0 Then
                    Dim _Y2Axis As Y2Axis
                    ' A pane starts with one Y2 axis; a second one is added for tip speed, and an
                    ' existing second axis is reused so repeated calls do not pile up axes.
                    If _GraphPane.Y2AxisList.Count = 1 Then

                        _Y2Axis = New Y2Axis
                        _GraphPane.Y2AxisList.Add(_Y2Axis)
                    Else
                        _Y2Axis = _GraphPane.Y2AxisList(1)
                    End If
                    Dim _FontSpecBase As New FontSpec
                    With _FontSpecBase
                        .Family = _Options.Font
                        .Size = _Options.FontSize
                        .IsBold = False
                        With .Border
                            .IsVisible = False
                        End With
                        With .Fill
                            .Type = FillType.None
                        End With
                    End With
                    With _Y2Axis
                        .Title.Text = "Tip Speed (m/s)"
                        ' Title and scale get separate clones so that changing the angle of one
                        ' FontSpec below does not affect the other.
                        .Title.FontSpec = _FontSpecBase.Clone
                        .Scale.FontSpec = _FontSpecBase.Clone

                        .IsVisible = True
                        .MajorTic.IsInside = True
                        .MinorTic.IsInside = True
                        .MajorTic.IsOpposite = True
                        .MinorTic.IsOpposite = True
                        .MajorGrid.IsVisible = True
                        .Scale.Align = AlignP.Inside
                        .Scale.MinGrace = 0
                        ' The 100 maximum is only a starting value; it is replaced by the computed
                        ' tip speed further down.
                        .Scale.Max = 100
                        .Scale.Mag = 0
                        .Scale.IsUseTenPower = False
                        .Scale.FontSpec.Angle = 270
                        .Title.FontSpec.Angle = 0

                        .Scale.Format = "f0"
                        .Scale.IsPreventLabelOverlap = True
                        .Type = If(_Options.ScaleType = Constants.ScaleType.Linear, AxisType.Linear, AxisType.Log)

                        With _Y2Axis
                            Dim PressureScaleMax As Single
                            ' The pressure axis limit is converted to pascals and then mapped to a
                            ' speed by the fan law, speed proportional to the square root of
                            ' pressure, using the first pressure value and speed of the first
                            ' curve. It is then turned into a tip speed, pi x rpm x diameter in
                            ' metres / 60. For example, a curve at 1450 rpm with 500 Pa against an
                            ' axis maximum of 2000 Pa gives 1450 x sqrt(4) = 2900 rpm, and a 500
                            ' mm diameter gives pi x 2900 x 0.5 / 60 ≈ 75.9 m/s before conversion
                            ' to the selection's velocity unit.
                            PressureScaleMax = ChangePressureUnit(_GraphPane.YAxis.Scale.Max, Fan.SelectionInformation.PressureUnit, Constants.PressureUnit.Pascal, False)
                            Dim CurvePressure As Single = Fan.Curves(0).Pressure(0)
                            Dim CurveRPM As Single = Fan.Curves(0).Speed
                            Dim ScaleMaxRPM As Single
                            ScaleMaxRPM = CSng(CurveRPM * Sqrt(PressureScaleMax / CurvePressure))
                            Dim UtMax As Single = ChangeVelocityUnit(Pi * ScaleMaxRPM * (Fan.Diameter / 1000) / 60, Constants.VelocityUnit.MeterPerSecond, Fan.SelectionInformation.VelocityUnit, False)
                            .Scale.Max = UtMax

                            Dim PressureScaleMin As Single
                            ' The axis minimum is mapped in the same way, so a pressure axis
                            ' starting at 0 gives a tip-speed minimum of 0 and the two axes stay
                            ' aligned point for point.
                            PressureScaleMin = ChangePressureUnit(_GraphPane.YAxis.Scale.Min, Fan.SelectionInformation.PressureUnit, Constants.PressureUnit.Pascal, False)
                            Dim ScaleMinRPM As Single
                            ScaleMinRPM = CSng(CurveRPM * Sqrt(PressureScaleMin / CurvePressure))
                            Dim UtMin As Single = ChangeVelocityUnit(Pi * ScaleMinRPM * (Fan.Diameter / 1000) / 60, Constants.VelocityUnit.MeterPerSecond, Fan.SelectionInformation.VelocityUnit, False)
                            .Scale.Min = UtMin
                        End With

                    End With
                End If
            End If
            If _Options.ShowHorizontalIntersect Or _Options.ShowVerticalIntersect Then

                For x As Integer = 0 To Graph.MasterPane.PaneList.Count - 1
                    ' The horizontal line value is chosen from the pane's Tag read as a ChartType.
                    ' Efficiency uses the static or total selection efficiency according to
                    ' EfficiencyType. Volume and Shading use the selection pressure, and Power
                    ' uses the selection power. Any other pane, or any other efficiency type,
                    ' keeps 0.
                    Dim LineHorizontalValue As Double = 0
                    Select Case CType(Graph.MasterPane.PaneList(x).Tag, Constants.ChartType)
                        Case Constants.ChartType.Efficiency
                            If _Options.EfficiencyType = Constants.PressureType.Static Then
                                LineHorizontalValue = Fan.SelectionStaticEfficiency
                            ElseIf _Options.EfficiencyType = Constants.PressureType.Total Then
                                LineHorizontalValue = Fan.SelectionTotalEfficiency
                            End If

                        Case Constants.ChartType.Volume, Constants.ChartType.Shading
                            LineHorizontalValue = Fan.SelectionPressure


                        Case Constants.ChartType.Power
                            LineHorizontalValue = Fan.SelectionPower

                    End Select
                    ' The horizontal line spans the pane's current X range, which is why it is
                    ' added only after the scales were fixed above; it is drawn grey, behind the
                    ' axis.
                    If _Options.ShowHorizontalIntersect Then

                        Dim intersectLine As LineObj
                        intersectLine = New LineObj(Color.Gray, Graph.MasterPane.PaneList(x).XAxis.Scale.Min, LineHorizontalValue, Graph.MasterPane.PaneList(x).XAxis.Scale.Max, LineHorizontalValue)
                        intersectLine.Line.Style = DashStyle.Solid
                        intersectLine.ZOrder = ZOrder.D_BehindAxis
                        Graph.MasterPane.PaneList(x).GraphObjList.Add(intersectLine)
                    End If
                    ' The vertical line sits at the selection volume in every pane and spans that
                    ' pane's Y range, marking the same duty point through the whole stack.
                    If _Options.ShowVerticalIntersect Then

                        Dim intersectLine As LineObj
                        intersectLine = New LineObj(Color.Gray, Fan.SelectionVolume, Graph.MasterPane.PaneList(x).YAxis.Scale.Min, Fan.SelectionVolume, Graph.MasterPane.PaneList(x).YAxis.Scale.Max)
                        intersectLine.Line.Style = DashStyle.Solid
                        intersectLine.ZOrder = ZOrder.D_BehindAxis
                        Graph.MasterPane.PaneList(x).GraphObjList.Add(intersectLine)
                    End If
                Next
            End If
            ' The label is placed in ChartFraction coordinates at half the configured positions;
            ' for example, positions 1 and 0.4 put it at x 0.5 and y 0.2 of the chart area.
            If _Options.CustomTextLabel <> String.Empty Then
                Dim customLabel As TextObj
                customLabel = New TextObj(_Options.CustomTextLabel, _Options.CustomTextHorizontalPosition / 2, _Options.CustomTextVerticalPosition / 2, CoordType.ChartFraction, _Options.CustomTextHorizontalPosition, _Options.CustomTextVerticalPosition)
                customLabel.ZOrder = ZOrder.H_BehindAll
                customLabel.FontSpec.Border.IsVisible = False
                customLabel.FontSpec.Fill.IsVisible = False
                customLabel.FontSpec.IsAntiAlias = False
                customLabel.FontSpec.Size = 10
                ' The tag marks the label so other code can find it among the pane's objects; it
                ' is added to the first pane only.
                customLabel.Tag = "CustomTextLabel"
                Graph.MasterPane.PaneList(0).GraphObjList.Add(customLabel)
            End If
        End If
        ' Unless the caller suppressed it, the finished chart is repainted at once; Refresh after
        ' Invalidate forces the redraw to happen now rather than on the next paint message.
        If Not SuppressRepaint Then
            Graph.Invalidate()

            Graph.Refresh()
        End If
    End Sub

End Class
