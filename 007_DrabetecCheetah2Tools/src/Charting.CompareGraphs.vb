' Builds ZedGraph comparison charts that overlay several fans in one shared GraphPane.
' CreateCompareGraph supplies a Graphics from the control, and CreateCompareWebGraph then draws
' each fan through DrawPane or DrawSpectrumPane. After the fans are drawn it sets the layout and
' axis types, rescales the axes and adds an optional custom text label. The remaining helpers
' build curve point lists: trimming a curve to a volume range, min/max parabolas, speed-scaled
' dynamic pressure curves, duplicate curve detection and segment intersection. CreateChartCurve
' and CreateDynamicPressureCurve read the shared _ChartOptions field, and CompareFans holds the
' fan collection only while a compare graph is being built.
Imports System.Drawing.Drawing2D

Imports Drabetec.Cheetah2
Imports ZedGraph
Imports System.Drawing
Imports System.Math
Imports System.Enum

Partial Public Class Charting

#Region " Private Members "

#End Region

#Region " Private Methods "

    ''' <summary>
    ''' Adds a smooth, symbol-less curve in the system colour and tags it. It uses the label only if
    ''' no curve already in the pane has that text, so repeated calls with one label produce a
    ''' single legend entry.
    ''' </summary>
    Private Shared Function CreateChartCurve(ByVal Pane As GraphPane, ByVal PointPairList As PointPairList, ByVal Label As String, ByVal Tag As String) As LineItem

        'create curve
        Dim Curve As LineItem = Pane.AddCurve(If(Pane.CurveList.Any(Function(c) c.Label.Text = Label) = False, Label, ""), PointPairList, _ChartOptions.ColorSystem, SymbolType.None)
        Curve.Tag = Tag
        Curve.Line.IsAntiAlias = True
        Curve.Line.Style = _ChartOptions.LineStyleSystem 'recreate custom dot line style based on line width
        ' A plain Dot style is swapped for a custom dash of 4 on and 6 off.
        If Curve.Line.Style = DashStyle.Dot Then
            Curve.Line.Style = DashStyle.Custom
            Curve.Line.DashOff = 6
            Curve.Line.DashOn = 4
        End If
        Curve.Line.IsSmooth = True
        Return Curve

    End Function

    ''' <summary>
    ''' Returns the points of curve whose X lies from minimumX to maximumX, where a maximumX of 0
    ''' means there is no upper limit. The curve must hold at least one point, because its first and
    ''' last points are read.
    ''' </summary>
    Private Shared Function CutCurve(ByVal minimumX As Double, ByVal maximumX As Double, ByVal curve As PointPairList) As List(Of PointD)
        ' The spline is built before filtering so that the range ends can be evaluated even where
        ' no stored point lies on them.
        Dim cubicSpline As New CubicSpline(curve.Select(Function(p) p.X).ToArray, curve.Select(Function(p) p.Y).ToArray)
        Dim startValue As Double = cubicSpline.getValue(minimumX)
        Dim endValue As Double = cubicSpline.getValue(maximumX)
        Dim points As New List(Of PointD)
        For X As Integer = 0 To curve.Count - 1
            Dim point As PointPair = curve(X)
            ' Example: X values 1, 2 and 3 with minimumX 2 and maximumX 0 keep the points at 2 and
            ' 3.
            If point.X >= minimumX And (point.X <= maximumX Or maximumX = 0) Then
                points.Add(New PointD(point.X, point.Y))
            End If
        Next

        ' When the whole curve ends below minimumX, no point passes the filter, so the spline
        ' value at minimumX is returned as the only point. For example, X values 1 to 3 with
        ' minimumX 5 give one point at X = 5.
        If minimumX > 0 And curve(curve.Count - 1).X < minimumX Then
            points.Add(New PointD(minimumX, startValue))
        End If

        ' Likewise, a curve that starts above maximumX gets the spline value at maximumX placed in
        ' front.
        If maximumX > 0 And curve(0).X > maximumX Then
            points.Insert(0, New PointD(maximumX, endValue))
        End If

        Return points

    End Function

    ''' <summary>
    ''' Draws the duty point and the speed-scaled dynamic pressure curves. This happens only when
    ''' the fan has a positive selection dynamic pressure, its Area is zero or less, and the option
    ''' is enabled. A SpeedIndex of -1 means no rpm label is drawn.
    ''' </summary>
    Private Shared Sub CreateDynamicPressureCurve(ByVal Fan As Fan, ByVal Pane As GraphPane, ByVal scaleSpeed As Double, ByVal VolumeDynamicPressureCurves As ArrayList, Optional ByVal SpeedIndex As Integer = -1)
        If (Fan.SelectionDynamicPressure > 0 And Fan.Area <= 0 And _ChartOptions.ShowDynamicPressureCurve) Then
            If _ChartOptions.ShowPressureDutyPoint Then
                Dim PointPairList As New PointPairList
                PointPairList.Add(Fan.SelectionVolume, Fan.SelectionDynamicPressure)
                ' A transparent selected duty-point colour falls back to the dynamic pressure
                ' colour, so the marker stays visible.
                Dim Curve As LineItem = Pane.AddCurve("", PointPairList, If(IsTransparent(_ChartOptions.ColorDutyPointSelected), _ChartOptions.ColorDynamic, _ChartOptions.ColorDutyPointSelected), SymbolType.Circle)
                Curve.Symbol.Fill.Type = FillType.Solid
                Curve.Symbol.Fill.Color = If(_ChartOptions.FillDutyPointWithColor, Curve.Symbol.Border.Color, Color.White)
                Curve.Symbol.Size = _ChartOptions.SymbolSize
            End If

            For X As Integer = 0 To VolumeDynamicPressureCurves.Count - 1
                ' ArrayList items are Object, so the Clone call and the point loop are late bound.
                Dim dynamicPressurePoints = VolumeDynamicPressureCurves(X).Clone
                For Each point In dynamicPressurePoints
                    'multiply with derating factor
                    point.X = point.X * scaleSpeed
                    ' This follows the fan laws: volume scales with speed and pressure with its
                    ' square. For example, a scaleSpeed of 0.5 turns (100, 40) into (50, 10).
                    point.Y = point.Y * Pow(scaleSpeed, 2)
                Next
                Dim DynamicPressure As LineItem = Pane.AddCurve(_ChartOptions.LangDynamicPressureLabel, dynamicPressurePoints, _ChartOptions.ColorDynamic, SymbolType.None)
                DynamicPressure.Line.IsAntiAlias = True
                DynamicPressure.Line.IsSmooth = True
                If SpeedIndex > -1 Then
                    ' The rpm label is anchored at the second point in X and Y2 scale coordinates,
                    ' so each curve needs at least two points. Every curve in the list gets the
                    ' same label text.
                    Dim label As New TextObj(String.Format("{0} rpm", _ChartOptions.OverrideSpeedList(SpeedIndex)), dynamicPressurePoints(1).X, dynamicPressurePoints(1).Y, CoordType.AxisXY2Scale, AlignH.Left, AlignV.Bottom)
                    label.ZOrder = ZOrder.A_InFront
                    label.FontSpec.Border.IsVisible = False
                    label.FontSpec.Fill.IsVisible = False
                    label.FontSpec.IsAntiAlias = False
                    label.FontSpec.Size = _ChartOptions.LabelFontSize
                    Pane.GraphObjList.Add(label)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Wraps CreateCompareWebGraph for a live control. The Graphics is disposed before Invalidate
    ''' and Refresh repaint the control with the rebuilt panes.
    ''' </summary>
    Public Shared Sub CreateCompareGraph(ByVal Graph As ZedGraphControl, ByVal Fans As CheetahCollection, ByVal ChartOptions As ChartOptions, Optional ByVal ShowSelectedCurveOnly As Boolean = True, Optional ByVal ShowDescriptionLabels As Boolean = True, Optional ByVal ShowSKULabels As Boolean = False, Optional ByVal SoundType As Constants.SoundType = Constants.SoundType.None, Optional ByVal SoundUnit As Constants.SoundUnit = Constants.SoundUnit.None)
        Using g As Graphics = Graph.CreateGraphics
            CreateCompareWebGraph(Graph.MasterPane, g, Fans, ChartOptions, ShowSelectedCurveOnly, ShowDescriptionLabels, ShowSKULabels, SoundType, SoundUnit)
        End Using
        Graph.Invalidate()
        Graph.Refresh()
    End Sub

    ''' <summary>
    ''' Appends to curvePoints a line from the origin towards the source point at index, always
    ''' ending on that point. With DrawMinMaxCurvesToZeroPressure set, the line runs along zero
    ''' pressure to that volume and then straight up.
    ''' </summary>
    Private Shared Sub CreateMinMaxCurve(ByVal curvePoints As List(Of PointD), ByVal sourcePoints As PointPairList, ByVal index As Integer, Optional ByVal chartOptions As ChartOptions = Nothing)
        If chartOptions IsNot Nothing AndAlso chartOptions.DrawMinMaxCurvesToZeroPressure Then
            curvePoints.Add(New PointD(0, 0))
            curvePoints.Add(New PointD(sourcePoints(index).X, 0))
        Else
            'create curve points
            ' calculate factor
            Dim factor As Double = (sourcePoints(index).Y / (sourcePoints(index).X ^ 2))
            ' The parabola y = factor·x² passes through the origin and the source point. For
            ' example, a source point of (300, 900) gives a factor of 0.01 and an increment of 10,
            ' producing (10, 1), (20, 4) … (290, 841) before the final (300, 900).
            Dim increment As Double = sourcePoints(index).X / 30
            Dim pointIndex As Integer = 1
            While increment * pointIndex < sourcePoints(index).X Or increment * pointIndex < sourcePoints(index).X
                Dim pressure = factor * (increment * pointIndex) ^ 2
                If pressure <= sourcePoints(index).Y Then
                    curvePoints.Add(New PointD(increment * pointIndex, pressure))
                End If
                pointIndex += 1
            End While
        End If
        ' add final value
        curvePoints.Add(New PointD(sourcePoints(index).X, sourcePoints(index).Y))
    End Sub

    ''' <summary>
    ''' Averaging each random channel with the mix channel pulls the colour halfway towards mix.
    ''' With Gray (128), a channel draw of 0 gives 64 and a draw of 255 gives 192, because CInt
    ''' rounds 191.5 to even. The result is always opaque.
    ''' </summary>
    Public Shared Function GenerateRandomColor(ByVal mix As Color) As Color

        Dim red As Integer = random.Next(256)
        Dim green As Integer = random.Next(256)
        Dim blue As Integer = random.Next(256)

        ' mix the color
        red = CInt((red + mix.R) / 2)
        green = CInt((green + mix.G) / 2)
        blue = CInt((blue + mix.B) / 2)

        Return Color.FromArgb(red, green, blue)

    End Function

    ''' <summary>
    ''' Returns the first fan, other than the one at Index, that has the same curve count as Fan and
    ''' at least one curve whose volume and pressure values match Fan's exactly, position by
    ''' position. It returns Nothing when no fan matches.
    ''' </summary>
    Public Shared Function CheckForDuplicatePoints ( _
      ByVal Fans As List(Of Fan), _
      ByVal Fan As Fan, _
      ByVal Index As Integer) As Fan

        For X As Integer = 0 To Fans.Count - 1
            Dim ListFan As Fan = Fans(X)
            ' Curves are compared at the same index C, so matching curves stored in different
            ' orders are not detected.
            If X <> Index AndAlso ListFan.Curves.Count = Fan.Curves.Count Then
                For C As Integer = 0 To ListFan.Curves.Count - 1
                    Dim Duplicates As Boolean = True
                    ' Lengths are checked only on Pressure, and Volume is indexed over that same
                    ' range.
                    If Not ListFan.Curves(C).Pressure.Length = Fan.Curves(C).Pressure.Length Then
                        Duplicates = False
                    Else
                        For V As Integer = 0 To ListFan.Curves(C).Pressure.Length - 1
                            If ListFan.Curves(C).Volume(V) <> Fan.Curves(C).Volume(V) OrElse _
                                ListFan.Curves(C).Pressure(V) <> Fan.Curves(C).Pressure(V) Then
                                Duplicates = False
                            End If
                        Next
                    End If
                    ' A single fully matching curve is enough, and the remaining curves are not
                    ' checked.
                    If Duplicates Then
                        Return ListFan
                    End If
                Next
            End If
        Next

        Return Nothing

    End Function

    ''' <summary>
    ''' Builds the comparison in MasterPane by drawing every fan into one new GraphPane.
    ''' ChartOptions is a reference type, so the flags and colours set here change the caller's
    ''' object.
    ''' </summary>
    Public Shared Sub CreateCompareWebGraph(ByVal MasterPane As MasterPane, ByVal g As Graphics, ByVal Fans As CheetahCollection, ByVal ChartOptions As ChartOptions, Optional ByVal ShowSelectedCurveOnly As Boolean = True, Optional ByVal ShowDescriptionLabels As Boolean = True, Optional ByVal ShowSKULabels As Boolean = False, Optional ByVal SoundType As Constants.SoundType = Constants.SoundType.None, Optional ByVal SoundUnit As Constants.SoundUnit = Constants.SoundUnit.None)

        ' CompareFans is set for the duration of the build and reset to Nothing at the end.
        CompareFans = Fans
        MasterPane.PaneList.Clear()

        MasterPane.Title.Text = ChartOptions.Title
        MasterPane.Title.FontSpec.Family = ChartOptions.Font
        MasterPane.Title.FontSpec.Size = ChartOptions.TitleSize
        MasterPane.Title.IsVisible = True
        MasterPane.IsFontsScaled = ChartOptions.ScaleChart
        MasterPane.IsPenWidthScaled = ChartOptions.ScaleChart

        MasterPane.Border.IsVisible = False

        ' create one GraphPane for all fans
        Dim WebGraphPane As GraphPane = New GraphPane
        MasterPane.Add(WebGraphPane)

        ' Selection curves are turned off here and re-enabled only for the last fan, so only that
        ' fan draws them.
        ChartOptions.ShowSelectedCurveOnly = ShowSelectedCurveOnly
        ChartOptions.ShowSelectionCurves = False
        ChartOptions.ShowDescriptionLabels = ShowDescriptionLabels
        ChartOptions.ShowSKULabels = ShowSKULabels
        ChartOptions.UseRandomColoursForCompare = True

        For X As Integer = 0 To Fans.Count - 1

            Dim Fan As Fan = Fans(X)
            ' Once ChartOptions is replaced by a fan's options, the later iterations and the axis
            ' setup below read every flag, including UseFanChartOptions, from that fan's options
            ' and not the caller's.
            If ChartOptions.UseFanChartOptions Then ChartOptions = Fan.ChartOptions
            If X = Fans.Count - 1 Then ChartOptions.ShowSelectionCurves = True

            ' Each fan gets one random colour that is shared by its pressure, power, input power
            ' and efficiency curves, so its curves read as a group.
            If ChartOptions.UseRandomColoursForCompare Then
                ChartOptions.ColorPressure = GenerateRandomColor(Color.Gray)
                ChartOptions.ColorPower = ChartOptions.ColorPressure
                ChartOptions.ColorInputPower = ChartOptions.ColorPressure
                ChartOptions.ColorEfficiency = ChartOptions.ColorPressure
            End If

            ' An exception while drawing a fan is swallowed, and the loop moves on to the next
            ' fan.
            Try
                If ChartOptions.ChartType = Constants.ChartType.ChartDBA Or ChartOptions.ChartType = Constants.ChartType.ChartNR Or ChartOptions.ChartType = Constants.ChartType.ChartDBAOptimized Or ChartOptions.ChartType = Constants.ChartType.ChartNROptimized Then
                    DrawSpectrumPane(WebGraphPane, ChartOptions.ChartType, Fan, SoundType, SoundUnit, ChartOptions, Nothing)
                    WebGraphPane.Legend.IsVisible = False
                Else
                    DrawPane(WebGraphPane, ChartOptions.ChartType, Fan, ChartOptions, Nothing)
                    ' All fans share one pane, so legend visibility is whatever the last drawn fan
                    ' set.
                    WebGraphPane.Legend.IsVisible = ChartOptions.ShowLegendKeys
                End If
            Catch ex As Exception
            End Try

        Next

        ' align pane
        MasterPane.SetLayout(g, 1, 1)

        'remove page numbers and set axis type
        For X As Integer = 0 To MasterPane.PaneList.Count - 1
            ' The axis type comes from ChartOptions as it stands after the loop. Spectrum charts
            ' keep their own axes and only lose the X minor grid.
            With MasterPane.PaneList(X)
                If ChartOptions.ChartType <> Constants.ChartType.ChartDBA AndAlso
                        ChartOptions.ChartType <> Constants.ChartType.ChartNR AndAlso
                        ChartOptions.ChartType <> Constants.ChartType.ChartDBAOptimized AndAlso
                        ChartOptions.ChartType <> Constants.ChartType.ChartNROptimized Then
                    ' Log scales get minor grids, automatic limits and plain numbers instead of
                    ' powers of ten.
                    If ChartOptions.ScaleType = Constants.ScaleType.Linear Then
                        .XAxis.Type = AxisType.Linear
                        .YAxis.Type = AxisType.Linear
                        'align y2 axis
                        For Y = 0 To .Y2AxisList.Count - 1
                            .Y2AxisList(Y).Type = AxisType.Linear
                        Next
                        .XAxis.MinorGrid.IsVisible = False
                    Else
                        .XAxis.Type = AxisType.Log
                        .YAxis.Type = AxisType.Log
                        'align y2 axis
                        For Y = 0 To .Y2AxisList.Count - 1
                            .Y2AxisList(Y).Type = AxisType.Log
                            .Y2AxisList(Y).Scale.MinAuto = True
                            .Y2AxisList(Y).Scale.IsUseTenPower = False
                        Next
                        .XAxis.MinorGrid.IsVisible = True
                        .YAxis.MinorGrid.IsVisible = True

                        .XAxis.Scale.MinAuto = True
                        .YAxis.Scale.MinAuto = True

                        .XAxis.Scale.MaxAuto = True
                        .YAxis.Scale.MaxAuto = True

                        .XAxis.Scale.IsUseTenPower = False
                        .YAxis.Scale.IsUseTenPower = False
                    End If
                Else
                    .XAxis.MinorGrid.IsVisible = False
                End If
            End With
        Next

        ' AxisChange recomputes the automatic scales for the axis types just set, and must run
        ' before the maxima are read below.
        MasterPane.AxisChange()

        'set axis to the same scale
        Dim AutoMax As Double = Double.MinValue
        ' When several panes exist, every X axis maximum is raised to the largest one. For
        ' example, maxima of 500 and 800 both become 800.
        If MasterPane.PaneList.Count > 1 Then

            For X = 0 To MasterPane.PaneList.Count - 1
                If AutoMax < MasterPane.PaneList(X).XAxis.Scale.Max Then
                    AutoMax = MasterPane.PaneList(X).XAxis.Scale.Max
                End If
            Next

            For X = 0 To MasterPane.PaneList.Count - 1
                MasterPane.PaneList(X).XAxis.Scale.Max = AutoMax
            Next

        End If

        ' add Custom Text Label if it has been set
        If Not ChartOptions.CustomTextLabel = String.Empty Then
            ' The alignment value, halved, also serves as the chart-fraction position. Left or Top
            ' (0) give 0, Center (1) gives 0.5, and Right or Bottom (2) give 1, so the label sits
            ' at the matching edge and is anchored from that side.
            Dim CustomTextLabel As TextObj = New TextObj(ChartOptions.CustomTextLabel, ChartOptions.CustomTextHorizontalPosition / 2, ChartOptions.CustomTextVerticalPosition / 2, CoordType.ChartFraction, ChartOptions.CustomTextHorizontalPosition, ChartOptions.CustomTextVerticalPosition)
            CustomTextLabel.ZOrder = ZOrder.A_InFront
            CustomTextLabel.FontSpec.Border.IsVisible = False
            CustomTextLabel.FontSpec.Fill.IsVisible = False
            CustomTextLabel.FontSpec.IsAntiAlias = False
            CustomTextLabel.FontSpec.Size = 10
            CustomTextLabel.Tag = "CustomTextLabel"
            MasterPane.PaneList(0).GraphObjList.Add(CustomTextLabel)
        End If

        ' Clearing CompareFans ends the window in which it refers to the fans being compared.
        CompareFans = Nothing

    End Sub

    ''' <summary>
    ''' Intersects segment start1–end1 with segment start2–end2 and returns (-1, -1) when there is
    ''' no intersection. The tolerance is a percentage that lets the hit fall slightly past the
    ''' segment ends.
    ''' </summary>
    Public Shared Function FindLineIntersection(ByVal start1 As PointD, ByVal end1 As PointD, ByVal start2 As PointD, ByVal end2 As PointD, ByVal tolerance As Double) As PointD
        ' From http://mathworld.wolfram.com/Line-LineIntersection.html
        ' Get the segments' drabetecers.
        Dim dx12 As Double = end1.X - start1.X
        Dim dy12 As Double = end1.Y - start1.Y
        Dim dx34 As Double = end2.X - start2.X
        Dim dy34 As Double = end2.Y - start2.Y
        ' Solve for t1 and t2
        Dim denominator As Double = (dx12 * dy34 - dy12 * dx34)
        ' A zero cross product of the two direction vectors means the segments are parallel or
        ' collinear.
        If denominator = 0 Then
            'parralell, no intersection
            Return New PointD(-1, -1)
        End If
        ' t1 and t2 are the positions along each segment, where 0 is the start and 1 is the end.
        ' For example, (0,0)–(2,2) against (0,2)–(2,0) gives a denominator of -8 and t1 = t2 =
        ' 0.5, so the result is (1, 1).
        Dim t1 As Double = ((start1.Y - start2.Y) * dx34 - (start1.X - start2.X) * dy34) / denominator
        Dim t2 As Double = ((start1.Y - start2.Y) * dx12 - (start1.X - start2.X) * dy12) / denominator
        ' Find the point of intersection.
        Dim TolerancePercentage As Double = tolerance / 100
        ' Multiplying a negative t by a positive factor leaves it negative, so the tolerance only
        ' extends the far end. A tolerance of 10 accepts t up to 1/0.9 ≈ 1.11 but still rejects
        ' any t below 0.
        If t1 * (1 + TolerancePercentage) < 0 OrElse t1 * (1 - TolerancePercentage) > 1 OrElse t2 * (1 + TolerancePercentage) < 0 OrElse t2 * (1 - TolerancePercentage) > 1 Then
            Return New PointD(-1, -1)
        End If
        'return the intersection point
        Return New PointD With {
            .X = start1.X + t1 * dx12,
            .Y = start1.Y + t1 * dy12
        }
    End Function

#End Region

End Class
