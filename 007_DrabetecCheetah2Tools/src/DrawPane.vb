Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Math
Imports ZedGraph

Partial Public Class Charting

    ''' <summary>
    ''' What a curve point is drawn as: Y against volume, or power against speed.
    ''' </summary>
    Private Enum Series
        ''' <summary>
        ''' Pressure, Dynamic, Power, InputPower and Efficiency take their Y from the values
        ''' ScalePerformance leaves for each curve point. SoundPower and SoundPressure instead take
        ''' it from the curve's own dB list.
        ''' </summary>
        Pressure
        Dynamic
        Power
        InputPower
        Efficiency
        SoundPower
        SoundPressure
        ''' <summary>
        ''' This is the only kind whose X is not volume. Its X is the curve's RPM value scaled to
        ''' the drawing speed.
        ''' </summary>
        PowerAgainstSpeed
    End Enum

    ''' <summary>
    ''' Draws one pane of a fan chart: the fan's curves scaled to the selection speed (the speed list
    ''' for multi-speed charts, the test speed for the design chart) in the selection's units, then
    ''' the system curve and the duty points. Nothing already on the pane is removed, so compare
    ''' charts draw several fans into one pane. Pane.Tag is set to Type.
    ''' </summary>
    Private Shared Sub DrawPane(ByVal Pane As GraphPane, ByVal Type As Constants.ChartType, ByVal Fan As Fan, ByVal ChartOptions As ChartOptions, ByVal HeatMap As HeatMapObj)
        ' _ChartOptions is shared state that every helper below reads, so it must be set before
        ' SetPaneStyle or any other helper runs. A non-null ChartOptions argument wins over the
        ' fan's own options.
        _ChartOptions = If(ChartOptions, Fan.ChartOptions)
        Dim Info As SelectionInformation = Fan.SelectionInformation
        SetPaneStyle(Pane)
        Pane.Tag = Type
        Pane.XAxis.Title.Text = String.Format("{0} ({1})", _ChartOptions.LangVolumeAxis, VolumeUnitToString(Info.VolumeUnit, Info.VolumeType))
        ' Both axes start at zero. The power-against-speed chart later switches the X minimum back
        ' to automatic.
        Pane.XAxis.Scale.Min = 0
        Pane.YAxis.Scale.Min = 0

        ' A non-positive selection speed falls back to the first curve's test speed. For example,
        ' SelectionSpeed 0 with a first curve at 1450 gives 1450. With no curves the selection
        ' speed is kept as it is, but then nothing is drawn from it.
        Dim Speed As Double = If(Fan.SelectionSpeed > 0 OrElse Fan.Curves.Count = 0, Fan.SelectionSpeed, Fan.Curves(0).Speed)
        ' Selected gates the system curve and the selected duty points. Requested points are gated
        ' separately by their own option.
        Dim Selected As Boolean = _ChartOptions.ShowSelectionCurves AndAlso _ChartOptions.ShowDutyPoint AndAlso Fan.SelectionResult = Constants.SelectionResult.Success
        Dim Shown As New List(Of Curve)
        ' When ShowSelectedCurveOnly is set but no curve is selected, every visible curve is still
        ' shown.
        For i As Integer = 0 To Fan.Curves.Count - 1
            If Not Fan.Curves(i).Visible Then Continue For
            If _ChartOptions.ShowSelectedCurveOnly AndAlso Fan.Curves.SelectedCurve IsNot Nothing AndAlso Fan.Curves(i) IsNot Fan.Curves.SelectedCurve Then Continue For
            Shown.Add(Fan.Curves(i))
        Next
        ' Label priority is the description, then the SKU, then the language label for total or
        ' static pressure.
        Dim PressureLabel As String = If(Info.PressureType = Constants.PressureType.Total, _ChartOptions.LangTotalPressureLabel, _ChartOptions.LangStaticPressureLabel)
        If _ChartOptions.ShowDescriptionLabels AndAlso Not String.IsNullOrEmpty(Fan.Description) Then
            PressureLabel = Fan.Description
        ElseIf _ChartOptions.ShowSKULabels AndAlso Not String.IsNullOrEmpty(Fan.SKU) Then
            PressureLabel = Fan.SKU
        End If
        Dim PressureTitle As String = String.Format("{0} ({1})", _ChartOptions.LangPressureAxis, PressureUnitToString(Info.PressureUnit))
        Dim PowerTitle As String = String.Format("{0} ({1})", _ChartOptions.LangPowerAxis, PowerUnitToString(Info.PowerUnit))
        Dim EfficiencyTitle As String = _ChartOptions.LangEfficiencyAxis & " (%)"
        Dim SelectedEfficiency As Double = If(_ChartOptions.EfficiencyType = Constants.PressureType.Total, Fan.SelectionTotalEfficiency, Fan.SelectionStaticEfficiency)
        ' A selected-duty colour that IsTransparent recognises means "use the series colour". Any
        ' other colour overrides it.
        Dim DutyColour As Func(Of Color, Color) = Function(c) If(IsTransparent(_ChartOptions.ColorDutyPointSelected), c, _ChartOptions.ColorDutyPointSelected)

        Select Case Type
            ' These six types draw one series kind per shown curve. Every other type takes the
            ' pressure-against-volume branch below.
            Case Constants.ChartType.Power, Constants.ChartType.InputPower, Constants.ChartType.Efficiency, Constants.ChartType.SoundPower, Constants.ChartType.SPL, Constants.ChartType.PowerVsRPM
                Dim Kind As Series
                Dim Colour As Color
                Dim Label As String
                ' The duty point sits at the selection volume, except on the power-against-speed
                ' chart, which moves it to the selection RPM.
                Dim DutyX As Double = Fan.SelectionVolume
                Dim DutyY As Double
                Dim ShowDuty As Boolean
                Select Case Type
                    Case Constants.ChartType.Power
                        Kind = Series.Power : Colour = _ChartOptions.ColorPower : Label = _ChartOptions.LangPowerLabel
                        Pane.YAxis.Title.Text = PowerTitle
                        DutyY = Fan.SelectionPower : ShowDuty = _ChartOptions.ShowPowerDutyPoint
                    Case Constants.ChartType.InputPower
                        Kind = Series.InputPower : Colour = _ChartOptions.ColorInputPower : Label = _ChartOptions.LangInputPowerLabel
                        Pane.YAxis.Title.Text = String.Format("{0} ({1})", _ChartOptions.LangInputPowerLabel, PowerUnitToString(Info.PowerUnit))
                        ' A selection input power of zero or less falls back to the shaft power
                        ' for the duty point.
                        DutyY = If(Fan.SelectionInputPower > 0, Fan.SelectionInputPower, Fan.SelectionPower) : ShowDuty = _ChartOptions.ShowPowerDutyPoint
                    Case Constants.ChartType.Efficiency
                        Kind = Series.Efficiency : Colour = _ChartOptions.ColorEfficiency : Label = _ChartOptions.LangEfficiencyLabel
                        Pane.YAxis.Title.Text = EfficiencyTitle
                        DutyY = SelectedEfficiency : ShowDuty = _ChartOptions.ShowEfficiencyDutyPoint
                    Case Constants.ChartType.SoundPower
                        Kind = Series.SoundPower : Colour = _ChartOptions.ColorSound : Label = SoundUnitToString(Constants.SoundUnit.SoundPowerLwA)
                        Pane.YAxis.Title.Text = String.Format("{0} ({1})", _ChartOptions.LangdBAxis, Label)
                        ' The sound duty point appears only when a positive selection dB exists.
                        ' It is still subject to Selected further down.
                        DutyY = Fan.SelectiondB : ShowDuty = Fan.SelectiondB > 0
                    Case Constants.ChartType.SPL
                        Kind = Series.SoundPressure : Colour = _ChartOptions.ColorSound : Label = SoundUnitToString(Constants.SoundUnit.SoundPressureLpA)
                        Pane.YAxis.Title.Text = String.Format("{0} ({1})", _ChartOptions.LangdBAxis, Label)
                        ' The duty point goes through the same distance conversion that
                        ' CurvePoints applies to the SPL series, so point and curve share one
                        ' basis.
                        DutyY = SoundSpectrum.Overall(Fan.SelectiondB, Constants.SoundUnit.SoundPowerLwA, Constants.SoundUnit.SoundPressureLpA, Info.SoundDistance, Info.SoundDistanceUnit, Info.SoundPropergation) : ShowDuty = Fan.SelectiondB > 0
                    ' Only PowerVsRPM reaches this case, because the outer case admits just six
                    ' types.
                    Case Else
                        Kind = Series.PowerAgainstSpeed : Colour = _ChartOptions.ColorRPM : Label = _ChartOptions.LangPowerLabel
                        Pane.XAxis.Title.Text = String.Format("{0} ({1})", _ChartOptions.LangRPMAxis, _ChartOptions.LangRPM)
                        ' This overrides the zero X minimum set above, since RPM values do not
                        ' start at zero.
                        Pane.XAxis.Scale.MinAuto = True
                        Pane.YAxis.Title.Text = PowerTitle
                        DutyX = Fan.SelectionRPM : DutyY = Fan.SelectionPower : ShowDuty = _ChartOptions.ShowRPMDutyPoint AndAlso Fan.SelectionRPM > 0
                End Select
                ' Curves lacking the series data return no points and are skipped. AddSeries
                ' labels only the first series, so the legend lists the kind once.
                For Each c As Curve In Shown
                    Dim Points As PointPairList = CurvePoints(Fan, c, Speed, Kind)
                    If Points.Count > 0 Then AddSeries(Pane, Label, Points, Colour, Type.ToString)
                Next
                ' AddDutyPoint inserts at the front of the curve list, so the marker is drawn over
                ' the series just added.
                If Selected AndAlso ShowDuty Then AddDutyPoint(Pane, DutyX, DutyY, DutyColour(Colour), "DutyPoint")

            Case Else
                ' Pressure against volume: pressure, design, resulting curve, multi-speed and the
                ' combined single pane.
                Pane.YAxis.Title.Text = PressureTitle
                ' With no curves only the axis title is set. The early return also guarantees that
                ' Outer and WorkingCurve below have curves to work on.
                If Fan.Curves.Count = 0 Then Return
                Dim Outer As PointPairList = Nothing
                Dim MaxPressure As Double = 0
                ' Multi-speed charts draw all their lines, efficiency and power lines, and shading
                ' inside DrawSpeedLines. Outer becomes its top-speed line.
                If Type = Constants.ChartType.Shading OrElse Type = Constants.ChartType.SpeedList Then
                    Outer = DrawSpeedLines(Pane, Fan, PressureLabel)
                    MaxPressure = Outer.Max(Function(p) p.Y)
                Else
                    ' ResultingCurve draws only the selection's working curve, which may be
                    ' interpolated between pitch angles. Other types draw every shown curve.
                    Dim Curves As List(Of Curve) = If(Type = Constants.ChartType.ResultingCurve, New List(Of Curve) From {WorkingCurve(Fan)}, Shown)
                    Dim DynamicCurves As New ArrayList
                    For Each c As Curve In Curves
                        ' The design chart draws each curve at its own test speed. The others
                        ' scale every curve to Speed.
                        Dim Points As PointPairList = CurvePoints(Fan, c, If(Type = Constants.ChartType.Design, c.Speed, Speed), Series.Pressure)
                        If Points.Count = 0 Then Continue For
                        ' Negative volumes and pressures are raised to zero on a cloned list
                        ' before cutting and labelling.
                        If _ChartOptions.HidePressureCurveBelowZero Then Points = FixMinVolumePressure(Points)
                        If _ChartOptions.CutAtMaximumVolume > 0 Then
                            Dim Cut As List(Of PointD) = CutCurve(0, _ChartOptions.CutAtMaximumVolume, Points)
                            ' The cut result is a list of PointD. It is rebuilt as a PointPairList
                            ' so the indexing and Max calls below work on it as before.
                            Points = New PointPairList(Cut.Select(Function(p) p.X).ToArray, Cut.Select(Function(p) p.Y).ToArray)
                        End If
                        AddSeries(Pane, PressureLabel, Points, _ChartOptions.ColorPressure, "Pressure")
                        ' The pitch-angle label goes at the last point, which after the sort in
                        ' CurvePoints is the largest volume. By default only the selected curve
                        ' gets one.
                        If _ChartOptions.ShowPitchAngleLabels AndAlso (_ChartOptions.ShowPitchAngleLabelsAllCurves OrElse c Is Fan.Curves.SelectedCurve) Then
                            AddLabel(Pane, c.PitchAngle1.ToString(_ChartOptions.PitchAngleLabelFormat), Points(Points.Count - 1).X, Points(Points.Count - 1).Y, "PitchAngle")
                        End If
                        ' Dynamic points are taken from the unmodified curve at Speed and handed
                        ' together to CreateDynamicPressureCurve after the loop.
                        DynamicCurves.Add(CurvePoints(Fan, c, Speed, Series.Dynamic))
                        ' Outer ends up as the curve reaching the largest volume. For example,
                        ' curves ending at 2.1 and 3.4 leave the 3.4 one, and a tie keeps the
                        ' earlier curve.
                        If Outer Is Nothing OrElse Points(Points.Count - 1).X > Outer(Outer.Count - 1).X Then Outer = Points
                        ' MaxPressure is the highest drawn pressure over all curves, and it later
                        ' bounds the system curve.
                        MaxPressure = Max(MaxPressure, Points.Max(Function(p) p.Y))
                    Next
                    ' Every curve produced no points, so there is nothing to bound the WOV lines
                    ' or the system curve.
                    If Outer Is Nothing Then Return
                    If Type <> Constants.ChartType.Design Then
                        ' Both indices are taken on Outer, so the WOV lines and the shading follow
                        ' the widest curve.
                        Dim MinIndex As Integer = WOVIndex(Outer, Fan.Curves.MinimumWOV, True)
                        Dim MaxIndex As Integer = WOVIndex(Outer, Fan.Curves.MaximumWOV, False)
                        If _ChartOptions.ShowMinimumMaximumWOVCurves Then
                            AddWOVCurve(Pane, Outer, MinIndex, "MinimumWOV")
                            AddWOVCurve(Pane, Outer, MaxIndex, "MaximumWOV")
                        End If
                        ' With no bottom curve, the shaded area is closed along the two WOV curves
                        ' to the origin.
                        If _ChartOptions.ShowShadedArea Then AddShadedArea(Pane, Outer, Nothing, MinIndex, MaxIndex)
                    End If
                    CreateDynamicPressureCurve(Fan, Pane, 1, DynamicCurves)
                    If Type = Constants.ChartType.Volume Then
                        DrawContours(Pane, Fan)
                        If _ChartOptions.ShowEfficiencyHeatmap Then
                            ' A supplied heat map is reused only if it was built for this fan and
                            ' speed. Because HeatMap is ByVal, a rebuilt map is not handed back to
                            ' the caller.
                            If HeatMap Is Nothing OrElse HeatMap.Fan IsNot Fan OrElse HeatMap.Speed <> Speed Then HeatMap = CreateHeatMap(Fan, WorkingCurve(Fan), Speed)
                            Pane.GraphObjList.Add(HeatMap)
                        End If
                    End If
                End If

                ' The design chart shows only the requested point. It has no system curve and no
                ' selected duty point.
                If Type = Constants.ChartType.Design Then
                    If _ChartOptions.ShowDutyRequestedPoint AndAlso Info.Volume > 0 Then AddDutyPoint(Pane, Info.Volume, Info.Pressure, _ChartOptions.ColorDutyPointRequested, "RequestedPoint", SymbolType.Square)
                ElseIf _ChartOptions.ShowSelectionCurves Then
                    ' The system curve runs out to the largest volume drawn, taken as the last X
                    ' of Outer.
                    If Selected AndAlso Fan.SelectionVolume > 0 Then AddSystemCurve(Pane, Fan, Outer(Outer.Count - 1).X, MaxPressure)
                    If _ChartOptions.ShowDutyRequestedPoint AndAlso Info.Volume > 0 Then AddDutyPoint(Pane, Info.Volume, Info.Pressure, _ChartOptions.ColorDutyPointRequested, "RequestedPoint", SymbolType.Square)
                    ' Each AddDutyPoint inserts at index 0, so the selected point, added last,
                    ' lies over the requested point and over the system curve.
                    If Selected AndAlso _ChartOptions.ShowPressureDutyPoint Then AddDutyPoint(Pane, Fan.SelectionVolume, Fan.SelectionPressure, DutyColour(_ChartOptions.ColorPressure), "DutyPoint")
                End If

                If Type = Constants.ChartType.CombinedSinglePane Then
                    ' Power on the first right-hand axis, efficiency on a second one tagged "Eff"
                    ' from 0 to 100.
                    Pane.Y2Axis.IsVisible = True
                    ' Power uses the default right-hand axis at index 0. Efficiency gets its own
                    ' axis from AddY2Axis.
                    Pane.Y2Axis.Title.Text = PowerTitle
                    Pane.Y2Axis.Scale.Min = 0
                    Dim EffAxis As Integer = Pane.AddY2Axis(EfficiencyTitle)
                    Pane.Y2AxisList(EffAxis).Tag = "Eff"
                    Pane.Y2AxisList(EffAxis).Scale.Min = 0
                    Pane.Y2AxisList(EffAxis).Scale.Max = 100
                    For Each c As Curve In Shown
                        Dim Points As PointPairList = CurvePoints(Fan, c, Speed, Series.Power)
                        ' Only the first power series receives a legend label, as with all series
                        ' from AddSeries.
                        If Points.Count > 0 Then AddSeries(Pane, _ChartOptions.LangPowerLabel, Points, _ChartOptions.ColorPower, "Power").IsY2Axis = True
                        Points = CurvePoints(Fan, c, Speed, Series.Efficiency)
                        If Points.Count > 0 Then
                            With AddSeries(Pane, _ChartOptions.LangEfficiencyLabel, Points, _ChartOptions.ColorEfficiency, "Efficiency")
                                .IsY2Axis = True
                                ' With IsY2Axis set, YAxisIndex selects from Y2AxisList, placing
                                ' efficiency on the 0–100 axis.
                                .YAxisIndex = EffAxis
                            End With
                        End If
                    Next
                End If
        End Select
    End Sub

    ''' <summary>
    ''' The pane's fonts, colours, grids and legend from the chart options.
    ''' </summary>
    Private Shared Sub SetPaneStyle(ByVal Pane As GraphPane)
        ' One base spec is cloned for each element, so a later change to one element's font, angle
        ' or colour leaves the others alone.
        Dim FontSpec As New FontSpec With {.Family = _ChartOptions.Font, .Size = _ChartOptions.FontSize, .IsBold = False}
        FontSpec.Border.IsVisible = False
        FontSpec.Fill.Type = FillType.None
        With Pane
            .XAxis.Scale.FontSpec = FontSpec.Clone
            .XAxis.Title.FontSpec = FontSpec.Clone
            .YAxis.Title.FontSpec = FontSpec.Clone
            .YAxis.Scale.FontSpec = FontSpec.Clone
            .Y2Axis.Title.FontSpec = FontSpec.Clone
            .Y2Axis.Scale.FontSpec = FontSpec.Clone
            .XAxis.MajorGrid.IsVisible = True
            .YAxis.MajorGrid.IsVisible = True
            .XAxis.MinorGrid.IsVisible = _ChartOptions.ShowMinorGrid
            .YAxis.MinorGrid.IsVisible = _ChartOptions.ShowMinorGrid
            .XAxis.Color = _ChartOptions.ColorXAxis
            .YAxis.Color = _ChartOptions.ColorYAxis
            .Y2Axis.Color = _ChartOptions.ColorY2Axis
            .XAxis.Scale.FontSpec.FontColor = _ChartOptions.ColorXAxisFont
            .XAxis.Title.FontSpec.FontColor = _ChartOptions.ColorXAxisFont
            .YAxis.Scale.FontSpec.FontColor = _ChartOptions.ColorYAxisFont
            .YAxis.Title.FontSpec.FontColor = _ChartOptions.ColorYAxisFont
            .Y2Axis.Scale.FontSpec.FontColor = _ChartOptions.ColorY2AxisFont
            .Y2Axis.Title.FontSpec.FontColor = _ChartOptions.ColorY2AxisFont
            .Chart.Border.Color = _ChartOptions.ColorAxisBorder
            .XAxis.MajorGrid.Color = _ChartOptions.ColorXAxisMajorGrid
            .YAxis.MajorGrid.Color = _ChartOptions.ColorYAxisMajorGrid
            .XAxis.MajorGrid.DashOff = _ChartOptions.DashOffGrid
            .XAxis.MajorGrid.DashOn = _ChartOptions.DashOnGrid
            .YAxis.MajorGrid.DashOff = _ChartOptions.DashOffGrid
            .YAxis.MajorGrid.DashOn = _ChartOptions.DashOnGrid
            .Chart.Fill.IsVisible = _ChartOptions.ChartFillVisible
            .Border.IsVisible = False
            .IsFontsScaled = _ChartOptions.ScaleChart
            .IsPenWidthScaled = _ChartOptions.ScaleChart
            ' The pane title is hidden. Axis titles carry the units instead.
            .Title.IsVisible = False
            .Legend.IsVisible = _ChartOptions.ShowLegendKeys
            .Legend.FontSpec = FontSpec.Clone
            .Legend.Border.IsVisible = False
            .Legend.Position = LegendPos.TopFlushLeft
            .Legend.Fill.Type = FillType.None
            ' A fixed magnitude of zero keeps ZedGraph from dividing tick labels by a power of
            ' ten, so 1500 Pa is labelled 1500.
            .YAxis.Scale.Mag = 0
            .XAxis.Scale.Mag = 0
        End With
    End Sub

    ''' <summary>
    ''' One curve's points for the series, scaled by ScalePerformance to the speed and turned into
    ''' the selection's units, in ascending X. Sound follows the selection's speed term,
    ''' 50·log10 of the speed ratio, and for pressure the distance step of SoundSpectrum.Overall.
    ''' A series the curve does not carry gives no points.
    ''' </summary>
    Private Shared Function CurvePoints(ByVal Fan As Fan, ByVal Curve As Curve, ByVal Speed As Double, ByVal Kind As Series) As PointPairList
        Dim Info As SelectionInformation = Fan.SelectionInformation
        Dim Points As New PointPairList
        ' Without volume and pressure data no series can be built, so the list stays empty.
        If Curve.Volume Is Nothing OrElse Curve.Pressure Is Nothing Then Return Points
        Select Case Kind
            Case Series.Power, Series.InputPower, Series.Efficiency, Series.PowerAgainstSpeed
                ' Power, efficiency and power-against-speed need either a shaft or an input power
                ' curve.
                If Not (Curve.PowerCurve Or Curve.InputPowerCurve) Then Return Points
            Case Series.SoundPower, Series.SoundPressure
                If Not Curve.SoundCurve OrElse Curve.dB Is Nothing Then Return Points
        End Select
        ' Power against speed also needs the curve's RPM values.
        If Kind = Series.PowerAgainstSpeed AndAlso (Not Curve.RPMCurve OrElse Curve.RPM Is Nothing) Then Return Points
        For i As Integer = 0 To Curve.Volume.Length - 1
            Dim Volume As Double = Curve.Volume(i)
            Dim Pressure As Double = Curve.Pressure(i)
            ' InputPower uses input power when the curve carries it and otherwise shaft power.
            ' With no power data at all the value is 0.
            Dim Power As Double = If(Kind = Series.InputPower AndAlso Curve.InputPowerCurve AndAlso Curve.InputPower IsNot Nothing, Curve.InputPower(i), If(Curve.Power IsNot Nothing, Curve.Power(i), 0))
            Dim Efficiency, Dynamic As Double
            ' The point is scaled to Speed with the chart's pressure and efficiency types. The
            ' conversions below read the locals as m³/s, Pa and kW.
            ScalePerformance(Fan, Curve, Volume, Pressure, Power, Efficiency, Dynamic, 1, 1, 1, Speed, 0, _ChartOptions.PressureType, _ChartOptions.EfficiencyType)
            ' Both volume types are actual, so only the unit changes here.
            Dim X As Double = ChangeVolumeUnit(Volume, Constants.VolumeUnit.vuM3S, Info.VolumeUnit, Constants.VolumeType.vtActual, Constants.VolumeType.vtActual, Info.Conditions)
            Dim Y As Double
            Select Case Kind
                Case Series.Pressure
                    Y = ChangePressureUnit(Pressure, Constants.PressureUnit.puPa, Info.PressureUnit)
                Case Series.Dynamic
                    Y = ChangePressureUnit(Dynamic, Constants.PressureUnit.puPa, Info.PressureUnit)
                Case Series.Power, Series.InputPower
                    Y = ChangePowerUnit(Power, Constants.PowerUnit.pukW, Info.PowerUnit)
                Case Series.Efficiency
                    Y = Efficiency
                Case Series.SoundPower, Series.SoundPressure
                    ' Sound scales by 50·log10 of the speed ratio. For example, a 1450 rpm curve
                    ' drawn at 725 rpm drops by 50 × 0.301, about 15 dB.
                    Y = Curve.dB(i) - 50 * Log10(Curve.Speed / Speed)
                    ' SPL runs each sound power value through the same distance step as the duty
                    ' point in DrawPane.
                    If Kind = Series.SoundPressure Then Y = SoundSpectrum.Overall(Y, Constants.SoundUnit.SoundPowerLwA, Constants.SoundUnit.SoundPressureLpA, Info.SoundDistance, Info.SoundDistanceUnit, Info.SoundPropergation)
                Case Series.PowerAgainstSpeed
                    ' RPM is scaled linearly with speed. For example, 1000 at a 1450 curve speed
                    ' becomes 500 at 725.
                    X = Curve.RPM(i) * Speed / Curve.Speed
                    Y = ChangePowerUnit(Power, Constants.PowerUnit.pukW, Info.PowerUnit)
            End Select
            Points.Add(X, Y)
        Next
        ' PointPairList sorts by X, so callers can treat the last point as the largest volume, or
        ' the highest RPM for the speed series.
        Points.Sort()
        Return Points
    End Function

    ''' <summary>
    ''' The curve the selection lies on: interpolated between pitch angles, or the selected one, or
    ''' the first.
    ''' </summary>
    Private Shared Function WorkingCurve(ByVal Fan As Fan) As Curve
        ' Interpolation needs a neighbour at InterpolationIndex − 1, so an index of 0 falls
        ' through to the selected curve, and then to the first curve.
        If Fan.SelectionInformation.InterpolationType = Constants.InterpolationType.Angle AndAlso Fan.Curves.InterpolationIndex > 0 Then
            Return Interpolation.InterpolateCurve(Fan.Curves(Fan.Curves.InterpolationIndex), Fan.Curves(Fan.Curves.InterpolationIndex - 1), Fan.SelectionPitchAngle, Constants.InterpolationType.Angle, Nothing, False)
        End If
        Return If(Fan.Curves.SelectedCurve, Fan.Curves(0))
    End Function

    ''' <summary>
    ''' Legend labels are given once per pane; later series of the same label get none.
    ''' </summary>
    Private Shared Function AddSeries(ByVal Pane As GraphPane, ByVal Label As String, ByVal Points As PointPairList, ByVal Colour As Color, ByVal Tag As String) As LineItem
        ' A label already on the pane is replaced by an empty one. For example, three pressure
        ' curves give one legend entry.
        Dim Item As LineItem = Pane.AddCurve(If(Pane.CurveList.Any(Function(c) c.Label.Text = Label), "", Label), Points, Colour, SymbolType.None)
        Item.Tag = Tag
        Item.Line.IsAntiAlias = True
        Item.Line.IsSmooth = _ChartOptions.Smooth
        Item.Line.Width = _ChartOptions.LineWidth
        Return Item
    End Function

    ''' <summary>
    ''' A duty point goes to the front of the curve list, so it is drawn over the curves.
    ''' </summary>
    Private Shared Sub AddDutyPoint(ByVal Pane As GraphPane, ByVal X As Double, ByVal Y As Double, ByVal Colour As Color, ByVal Tag As String, Optional ByVal Symbol As SymbolType = SymbolType.Circle)
        Dim Points As New PointPairList
        Points.Add(X, Y)
        Dim Item As New LineItem("", Points, Colour, Symbol)
        Item.Tag = Tag
        ' The line is hidden so only the marker shows. Without the fill colour option the marker
        ' is filled white inside its coloured outline.
        Item.Line.IsVisible = False
        Item.Symbol.Size = _ChartOptions.SymbolSize
        Item.Symbol.Fill.Type = FillType.Solid
        Item.Symbol.Fill.Color = If(_ChartOptions.FillDutyPointWithColor, Colour, Color.White)
        Pane.CurveList.Insert(0, Item)
    End Sub

    Private Shared Sub AddLabel(ByVal Pane As GraphPane, ByVal Text As String, ByVal X As Double, ByVal Y As Double, ByVal Tag As String)
        ' The text is anchored at the data point in axis-scale coordinates, left and bottom
        ' aligned, so it sits just above and to the right of the point. All such labels use the
        ' RPM label colour.
        Dim Label As New TextObj(Text, X, Y, CoordType.AxisXYScale, AlignH.Left, AlignV.Bottom)
        Label.ZOrder = ZOrder.A_InFront
        Label.FontSpec.Border.IsVisible = False
        Label.FontSpec.Fill.IsVisible = False
        Label.FontSpec.IsAntiAlias = False
        Label.FontSpec.Size = _ChartOptions.LabelFontSize
        Label.FontSpec.FontColor = _ChartOptions.ColorRPMLabels
        Label.Tag = Tag
        Pane.GraphObjList.Add(Label)
    End Sub

    ''' <summary>
    ''' The system curve p = k·Q² through the selected duty point, up to the largest volume drawn or
    ''' the highest pressure drawn, whichever it reaches first.
    ''' </summary>
    Private Shared Sub AddSystemCurve(ByVal Pane As GraphPane, ByVal Fan As Fan, ByVal MaxVolume As Double, ByVal MaxPressure As Double)
        ' k = p/Q² passes through the duty point. For example, 2 at 400 gives k = 100, and with
        ' MaxPressure 900 the curve stops at volume 3 even if MaxVolume is 3.5.
        Dim k As Double = Fan.SelectionPressure / Fan.SelectionVolume ^ 2
        ' A k of zero or less leaves MaxVolume unchanged. The caller has already required a
        ' positive selection volume, so the division above does not see zero.
        If k > 0 Then MaxVolume = Min(MaxVolume, Sqrt(MaxPressure / k))
        Dim Points As New PointPairList
        ' The curve is drawn as 31 evenly spaced volumes from 0 to the limit.
        For i As Integer = 0 To 30
            Dim Volume As Double = MaxVolume * i / 30
            Points.Add(Volume, k * Volume ^ 2)
        Next
        CreateChartCurve(Pane, Points, _ChartOptions.LangSystemCurveLabel, "SystemCurve").Line.Width = _ChartOptions.SystemCurveLineWidth
    End Sub

    ''' <summary>
    ''' Index of the point at a percentage of the wide-open volume (the largest X): the first at or
    ''' above it for the minimum, the last at or below it for the maximum.
    ''' </summary>
    Private Shared Function WOVIndex(ByVal Points As PointPairList, ByVal Percent As Double, ByVal Minimum As Boolean) As Integer
        ' This assumes points sorted by X. For example, a largest X of 3.0 at 30% gives a limit of
        ' 0.9, and with points at 0, 0.5, 1.0 the minimum index is that of 1.0.
        Dim Limit As Double = Points(Points.Count - 1).X * (Percent / 100)
        If Minimum Then
            For i As Integer = 0 To Points.Count - 1
                If Points(i).X >= Limit Then Return i
            Next
            ' When no point reaches the limit, the minimum falls back to the last index. For the
            ' maximum, when no point lies at or below the limit, it falls back to 0.
            Return Points.Count - 1
        End If
        For i As Integer = Points.Count - 1 To 0 Step -1
            If Points(i).X <= Limit Then Return i
        Next
        Return 0
    End Function

    Private Shared Sub AddWOVCurve(ByVal Pane As GraphPane, ByVal Source As PointPairList, ByVal Index As Integer, ByVal Tag As String)
        Dim Points As New List(Of PointD)
        CreateMinMaxCurve(Points, Source, Index, _ChartOptions)
        Dim Item As LineItem = Pane.AddCurve("", Points.Select(Function(p) p.X).ToArray, Points.Select(Function(p) p.Y).ToArray, _ChartOptions.ColorWOV, SymbolType.None)
        Item.Tag = Tag
        Item.Line.IsAntiAlias = True
        Item.Line.Width = _ChartOptions.WOVLineWidth
        ' The option value is cast straight to a GDI+ dash style. DashOn and DashOff set the dash
        ' lengths when a custom style is chosen.
        Item.Line.Style = CType(_ChartOptions.WOVCurveStyle, DashStyle)
        Item.Line.DashOn = _ChartOptions.DashOnWOV
        Item.Line.DashOff = _ChartOptions.DashOffWOV
    End Sub

    ''' <summary>
    ''' The shaded operating area: the top curve between the two WOV points, closed along the
    ''' bottom curve (multi-speed) or along the two WOV curves to the origin.
    ''' </summary>
    Private Shared Sub AddShadedArea(ByVal Pane As GraphPane, ByVal Top As PointPairList, ByVal Bottom As PointPairList, ByVal MinIndex As Integer, ByVal MaxIndex As Integer)
        Dim Points As New List(Of PointD)
        ' Without a bottom curve, the outline starts along the minimum WOV curve built for
        ' MinIndex.
        If Bottom Is Nothing Then CreateMinMaxCurve(Points, Top, MinIndex, _ChartOptions)
        For i As Integer = MinIndex To MaxIndex
            Points.Add(New PointD(Top(i).X, Top(i).Y))
        Next
        If Bottom Is Nothing Then
            Dim Closing As New List(Of PointD)
            CreateMinMaxCurve(Closing, Top, MaxIndex, _ChartOptions)
            ' The maximum WOV curve is reversed so the outline walks back along it instead of
            ' jumping across the area before closing at the origin.
            Closing.Reverse()
            Points.AddRange(Closing)
            Points.Add(New PointD(0, 0))
        Else
            ' The bottom curve is walked backwards over the same indices, so it must have as many
            ' points as Top. DrawSpeedLines checks this before calling.
            For i As Integer = MaxIndex To MinIndex Step -1
                Points.Add(New PointD(Bottom(i).X, Bottom(i).Y))
            Next
        End If
        Dim Colour As Color = If(_ChartOptions.UseFullShadedAreaColor, _ChartOptions.ShadedFullAreaColor, _ChartOptions.ShadedAreaColor)
        Dim Area As New PolyObj(Points.ToArray, Colour, Colour)
        ' The area sits behind the curves and is clipped to the chart rectangle, so it cannot
        ' spill past the axes.
        Area.ZOrder = ZOrder.E_BehindCurves
        Area.IsClippedToChartRect = True
        Area.Tag = "ShadedArea"
        Pane.GraphObjList.Add(Area)
    End Sub

    ''' <summary>
    ''' The efficiency contours of CreateContours, at the selection speed by the fan laws, each
    ''' labelled with its efficiency.
    ''' </summary>
    Private Shared Sub DrawContours(ByVal Pane As GraphPane, ByVal Fan As Fan)
        ' _Contours is shared state filled elsewhere. When it is empty of a list, no contours are
        ' drawn.
        If _Contours Is Nothing Then Return
        Dim Info As SelectionInformation = Fan.SelectionInformation
        ' The contours are taken as being at the first curve's speed. For example, a 1450 contour
        ' at a 725 selection has ratio 0.5: volume halves and pressure quarters.
        Dim Ratio As Double = If(Fan.SelectionSpeed > 0, Fan.SelectionSpeed / Fan.Curves(0).Speed, 1)
        For Each Contour As Curve In _Contours
            Dim Points As New PointPairList
            For i As Integer = 0 To Contour.Volume.Length - 1
                Points.Add(ChangeVolumeUnit(Contour.Volume(i) * Ratio, Constants.VolumeUnit.vuM3S, Info.VolumeUnit, Constants.VolumeType.vtActual, Constants.VolumeType.vtActual, Info.Conditions), ChangePressureUnit(Contour.Pressure(i) * Ratio ^ 2, Constants.PressureUnit.puPa, Info.PressureUnit))
            Next
            Dim Item As LineItem = Pane.AddCurve("", Points, _ChartOptions.ColorEfficiency, SymbolType.None)
            Item.Tag = "Contour"
            Item.Line.Style = _ChartOptions.EfficiencyCurveStyle
            ' Each contour carries its efficiency in PitchAngle1, shown as a percentage at its
            ' first point.
            AddLabel(Pane, String.Format("{0}%", Contour.PitchAngle1), Points(0).X, Points(0).Y, "Contour")
        Next
    End Sub

    ''' <summary>
    ''' Multi-speed chart: the working curve at each speed of the speed list (and of the class
    ''' speeds), iso-efficiency lines for the efficiency list (negative values left of the peak,
    ''' positive right of it) and iso-power lines for the power list, in kW. Returns the curve at
    ''' the top speed.
    ''' </summary>
    Private Shared Function DrawSpeedLines(ByVal Pane As GraphPane, ByVal Fan As Fan, ByVal PressureLabel As String) As PointPairList
        Dim Base As Curve = WorkingCurve(Fan)
        ' The speed list is copied so sorting does not touch the options. With no speeds, the
        ' selection speed is used, or the base curve's speed when that is not positive.
        Dim Speeds As New List(Of Integer)(_ChartOptions.SpeedList)
        If Speeds.Count = 0 Then Speeds.Add(CInt(If(Fan.SelectionSpeed > 0, Fan.SelectionSpeed, Base.Speed)))
        ' After the ascending sort, the last speed is the top speed used for Top, the efficiency
        ' lines and the power lines.
        Speeds.Sort()
        Dim Lines As New List(Of PointPairList)
        For Each s As Integer In Speeds
            Dim Points As PointPairList = CurvePoints(Fan, Base, s, Series.Pressure)
            If _ChartOptions.HidePressureCurveBelowZero Then Points = FixMinVolumePressure(Points)
            AddSeries(Pane, PressureLabel, Points, _ChartOptions.ColorPressure, "Speed")
            ' Each speed line is labelled at its first point, which is its lowest volume.
            AddLabel(Pane, String.Format("{0} rpm", s), Points(0).X, Points(0).Y, "Speed")
            Lines.Add(Points)
        Next
        For Each ClassSpeed As ChartOptions.FanClassInformation In _ChartOptions.ClassSpeeds
            ' Class speed lines are not added to Lines, so they affect neither Top nor the
            ' shading. A colour with zero alpha falls back to ColorMaxSpeed.
            AddSeries(Pane, ClassSpeed.Label, CurvePoints(Fan, Base, ClassSpeed.RPM, Series.Pressure), If(ClassSpeed.Color.A = 0, _ChartOptions.ColorMaxSpeed, ClassSpeed.Color), "ClassSpeed")
        Next
        Dim Top As PointPairList = Lines(Lines.Count - 1)
        Dim Efficiency As PointPairList = CurvePoints(Fan, Base, Speeds(Speeds.Count - 1), Series.Efficiency)
        ' Efficiency indices are used on Top, so both lists must align. A curve without power data
        ' yields no efficiency points and no efficiency lines.
        If Efficiency.Count = Top.Count Then
            ' Peak is the index of the highest efficiency. On a tie the first index wins, because
            ' OrderByDescending keeps the original order.
            Dim Peak As Integer = Enumerable.Range(0, Efficiency.Count).OrderByDescending(Function(i) Efficiency(i).Y).First
            For Each e As Double In _ChartOptions.EfficiencyList
                Dim Level As Double = Abs(e)
                Dim j As Integer = -1
                Dim k As Integer
                ' A positive value looks for the crossing right of the peak, at higher volume. A
                ' negative value looks left of it. For example, −70 finds 70% on the low-volume
                ' side.
                If e > 0 Then
                    For i As Integer = Peak To Efficiency.Count - 2
                        If Efficiency(i).Y >= Level And Efficiency(i + 1).Y <= Level Then j = i : k = i + 1 : Exit For
                    Next
                Else
                    For i As Integer = Peak To 1 Step -1
                        If Efficiency(i).Y >= Level And Efficiency(i - 1).Y <= Level Then j = i : k = i - 1 : Exit For
                    Next
                End If
                ' A level with no crossing is skipped, and so is a flat segment, which would
                ' divide by zero.
                If j = -1 OrElse Efficiency(j).Y = Efficiency(k).Y Then Continue For
                ' For example, efficiencies of 78 and 72 with level 75 give t = 0.5, so the point
                ' lies midway between Top(j) and Top(k).
                Dim t As Double = (Efficiency(j).Y - Level) / (Efficiency(j).Y - Efficiency(k).Y)
                Dim Volume As Double = Top(j).X + (Top(k).X - Top(j).X) * t
                Dim Pressure As Double = Top(j).Y + (Top(k).Y - Top(j).Y) * t
                Dim Points As New PointPairList
                For Each s As Integer In Speeds
                    Dim r As Double = s / Speeds(Speeds.Count - 1)
                    ' Moving the point by r and r² keeps p/Q² constant, which by the fan laws
                    ' keeps its efficiency at every speed.
                    Points.Add(Volume * r, Pressure * r ^ 2)
                Next
                AddSeries(Pane, "", Points, _ChartOptions.ColorEfficiency, "EfficiencyLine").Line.IsSmooth = True
                AddLabel(Pane, String.Format("{0}%", Level), Volume, Pressure, "EfficiencyLine")
            Next
        End If
        ' Along an iso-power line each curve point moves by the fan laws to the speed at which it
        ' takes that power: speed ratio (P / P_top)^(1/3), kept within the speed list.
        Dim TopPower As PointPairList = CurvePoints(Fan, Base, Speeds(Speeds.Count - 1), Series.Power)
        ' Power lines are drawn only when the top-speed power points align with Top. Otherwise the
        ' loop runs over an empty list.
        For Each kW As Double In If(TopPower.Count = Top.Count, _ChartOptions.PowerList, New List(Of Double))
            ' The kW value is converted to the selection's power unit to match TopPower, while the
            ' label still shows kW.
            Dim Power As Double = ChangePowerUnit(kW, Constants.PowerUnit.pukW, Fan.SelectionInformation.PowerUnit)
            Dim Points As New PointPairList
            For i As Integer = 0 To Top.Count - 1
                ' For example, a point taking 8 kW at top speed on a 1 kW line gives r = 0.5, so
                ' the volume halves and the pressure quarters.
                Dim r As Double = (Power / TopPower(i).Y) ^ (1 / 3)
                ' Points needing a speed above the top speed or below the lowest listed speed are
                ' dropped.
                If r <= 1 AndAlso r >= Speeds(0) / Speeds(Speeds.Count - 1) Then Points.Add(Top(i).X * r, Top(i).Y * r ^ 2)
            Next
            ' Fewer than two remaining points cannot form a line, so that power value is skipped.
            If Points.Count < 2 Then Continue For
            AddSeries(Pane, "", Points, _ChartOptions.ColorPower, "PowerLine")
            AddLabel(Pane, String.Format("{0} kW", kW), Points(Points.Count - 1).X, Points(Points.Count - 1).Y, "PowerLine")
        Next
        ' Shading runs between the top and lowest speed lines. It needs at least two speeds and
        ' lines of equal length.
        If _ChartOptions.ShowShadedArea AndAlso Lines.Count > 1 AndAlso Lines(0).Count = Top.Count Then
            AddShadedArea(Pane, Top, Lines(0), WOVIndex(Top, Fan.Curves.MinimumWOV, True), WOVIndex(Top, Fan.Curves.MaximumWOV, False))
        End If
        Return Top
    End Function

    ''' <summary>
    ''' A 40 × 40 grid over the working curve's area at the speed. A cell takes the efficiency of
    ''' the curve point on its own system curve (same p/Q², so same efficiency by the fan laws);
    ''' cells needing more than the speed, or less than the fan's minimum speed, stay empty.
    ''' </summary>
    Private Shared Function CreateHeatMap(ByVal Fan As Fan, ByVal Base As Curve, ByVal Speed As Double) As HeatMapObj
        Dim HeatMap As New HeatMapObj(Fan, Speed, _ChartOptions.EfficiencyHeatmapPalette)
        Dim Pressure As PointPairList = CurvePoints(Fan, Base, Speed, Series.Pressure)
        Dim Efficiency As PointPairList = CurvePoints(Fan, Base, Speed, Series.Efficiency)
        ' A curve without aligned efficiency, or with fewer than two points, returns a map with no
        ' cells.
        If Efficiency.Count <> Pressure.Count OrElse Pressure.Count < 2 Then Return HeatMap
        Dim MaxVolume As Double = Pressure(Pressure.Count - 1).X
        Dim MaxPressure As Double = Pressure.Max(Function(p) p.Y)
        ' A fan minimum speed of zero or less allows any slower speed. For example, a minimum of
        ' 500 at a speed of 1000 gives 0.5.
        Dim MinRatio As Double = If(Fan.MinimumSpeed > 0, Fan.MinimumSpeed / Speed, 0)
        For ix As Integer = 0 To 39
            For iy As Integer = 0 To 39
                ' Q and P are taken at the cell's centre, while the cell itself is stored from its
                ' lower-left corner.
                Dim Q As Double = MaxVolume * (ix + 0.5) / 40
                Dim P As Double = MaxPressure * (iy + 0.5) / 40
                Dim k As Double = P / Q ^ 2
                For i As Integer = 0 To Pressure.Count - 2
                    Dim k1 As Double = Pressure(i).Y / Pressure(i).X ^ 2
                    Dim k2 As Double = Pressure(i + 1).Y / Pressure(i + 1).X ^ 2
                    ' The segment is used only where the cell's k lies between the k values of its
                    ' ends, that is where the product is not positive. Equal ends would divide by
                    ' zero.
                    If (k1 - k) * (k2 - k) > 0 OrElse k1 = k2 Then Continue For
                    Dim t As Double = (k - k1) / (k2 - k1)
                    ' Ratio is the speed ratio that brings the curve point on this system curve to
                    ' the cell. For example, a cell at Q 1.0 against a crossing at 2.0 needs half
                    ' speed.
                    Dim Ratio As Double = Q / (Pressure(i).X + (Pressure(i + 1).X - Pressure(i).X) * t)
                    If Ratio <= 1 AndAlso Ratio >= MinRatio Then
                        HeatMap.Cells.Add(New HeatMapObj.Cell With {.X = MaxVolume * ix / 40, .Y = MaxPressure * iy / 40, .Width = MaxVolume / 40, .Height = MaxPressure / 40, .Efficiency = Efficiency(i).Y + (Efficiency(i + 1).Y - Efficiency(i).Y) * t})
                    End If
                    ' Only the first bracketing segment is considered, whether or not its cell was
                    ' accepted.
                    Exit For
                Next
            Next
        Next
        If HeatMap.Cells.Count > 0 Then
            HeatMap.MinimumEfficiency = HeatMap.Cells.Min(Function(c) c.Efficiency)
            ' Without the palette scaling option the top of the scale stays at 100%, so colours
            ' are comparable between charts.
            HeatMap.MaximumEfficiency = If(_ChartOptions.ScaleMaxEfficiencyToMaxPalette, HeatMap.Cells.Max(Function(c) c.Efficiency), 100)
        End If
        Return HeatMap
    End Function

End Class
