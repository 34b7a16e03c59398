Imports Drabetec.Cheetah2
Imports ZedGraph
Imports System.Runtime.InteropServices
Imports Drabetec.Cheetah2.Constants
Imports System.Drawing.Drawing2D

Partial Public Class Charting

    ''' <summary>
    ''' Builds a contour for each efficiency level in the list. A left pass walks each curve from its
    ''' end, and a right pass walks it from its start. One level can give several separate segments
    ''' in each pass.
    ''' </summary>
    Public Shared Sub CreateContours(ByVal Fan As Fan)
        'generate performance contours.

        'load processing variables
        _Contours = New List(Of Curve)
        ' The list is already reset here, so returning early leaves no contours from an earlier
        ' fan.
        If Fan.Curves.Count = 0 Then Return
        If Fan.Curves(0).PowerCurve = False And Fan.Curves(0).InputPowerCurve = False Then Return 'this is mandatory.

        Dim curve As Curve
        ' A separate list, so Fan.Curves itself is not changed by the loops below.
        Dim curves As New List(Of Curve)
        For i As Integer = 0 To Fan.Curves.Count - 1
            curves.Add(Fan.Curves(i))
        Next

        'determine these values so that the slope at these values is a nice round number all the way from 90 to the outlet.
        Dim efficiencyLevels() As Double = {90.0, 89.5, 89, 87, 85, 83, 80, 79, 78, 75, 70, 65, 60, 55, 50, 45, 40, 35, 30, 25, 20}

        Dim spanIndex, j As Integer
        Dim x1, y1, w1, x2, y2, w2 As Double
        Dim efficiency1 As Double
        Dim dynamic1 As Double
        Dim efficiency2, dynamic2 As Double
        Dim fraction As Double

        For Each efficiencyLevel In efficiencyLevels
            Dim newCurve As New Curve

            'iterate through each curve until we find the two points that span the requested value
            For i As Integer = 0 To curves.Count - 1
                curve = curves(i)

                'accomodate various fatal situations
                If curve.Volume.Count <> curve.Pressure.Count Or curve.Volume.Count <> curve.Power.Count Then Exit For

                'locate the points on either side of the requested value
                spanIndex = -1 'set the failure condition
                ' Starting at Count-2 keeps j+1 in range. A curve with fewer than two points never
                ' enters the loop and stays at spanIndex = -1.
                For j = curve.Volume.Count - 2 To 0 Step -1
                    x1 = curve.Volume(j) : y1 = curve.Pressure(j) : w1 = curve.Power(j)
                    efficiency1 = 0 : dynamic1 = 0
                    x2 = curve.Volume(j + 1) : y2 = curve.Pressure(j + 1) : w2 = curve.Power(j + 1)
                    efficiency2 = 0 : dynamic2 = 0
                    ' The efficiency computed for point j ends up in efficiency1, and the one for
                    ' point j+1 in efficiency2. Both are compared against the level.
                    ScalePerformance(Fan, curve, x1, y1, w1, efficiency1, dynamic1, 1, 1, 1, curve.Speed, curve.Diameter, Fan.SelectionInformation.PressureType, Constants.PressureType.Static, False, False)
                    ScalePerformance(Fan, curve, x2, y2, w2, efficiency2, dynamic2, 1, 1, 1, curve.Speed, curve.Diameter, Fan.SelectionInformation.PressureType, Constants.PressureType.Static, False, False)

                    'rapidly progress through the curve until you reach the outlet or exceed the value
                    If efficiency1 < efficiency2 Then Exit For
                    ' A match needs the efficiency at j at or above the level and the one at j+1 at
                    ' or below it.
                    If efficiency1 >= efficiencyLevel And efficiency2 <= efficiencyLevel Then spanIndex = j : Exit For
                Next

                'if above located a point pair, add the intermediary point to the contour calculator.
                If spanIndex > -1 Then
                    'add a point to the contours.
                    If newCurve.Volume Is Nothing Then
                        ' The arrays grow by one slot per matched curve. ReDim (0) gives the first
                        ' slot.
                        ReDim Preserve newCurve.Volume(0)
                        ReDim Preserve newCurve.Pressure(0)
                    Else
                        ReDim Preserve newCurve.Volume(newCurve.Volume.Length)
                        ReDim Preserve newCurve.Pressure(newCurve.Pressure.Length)
                    End If

                    'step up one point so that the two bounding points for interpolation are defined.
                    x1 = curve.Volume(spanIndex) : y1 = curve.Pressure(spanIndex) : w1 = curve.Power(spanIndex)
                    efficiency1 = 0 : dynamic1 = 0
                    x2 = curve.Volume(spanIndex + 1) : y2 = curve.Pressure(spanIndex + 1) : w2 = curve.Power(spanIndex + 1)
                    efficiency2 = 0 : dynamic2 = 0
                    ScalePerformance(Fan, curve, x1, y1, w1, efficiency1, dynamic1, 1, 1, 1, curve.Speed, curve.Diameter, Fan.SelectionInformation.PressureType, Constants.PressureType.Static, False, False)
                    ScalePerformance(Fan, curve, x2, y2, w2, efficiency2, dynamic2, 1, 1, 1, curve.Speed, curve.Diameter, Fan.SelectionInformation.PressureType, Constants.PressureType.Static, False, False)

                    'interpolate between the two bounding points to determine the intermediary point.
                    'add it to the contour calculator.
                    If spanIndex > 0 Then
                        ' Worked example: efficiency 85 at j, 80 at j+1 and level 83 give 3 / 5 = 0.6.
                        ' So the point sits 60% of the way from point j+1 toward point j.
                        fraction = (efficiencyLevel - efficiency2) / (efficiency1 - efficiency2)
                        newCurve.Volume(newCurve.Volume.Length - 1) = x2 + (x1 - x2) * fraction
                        newCurve.Pressure(newCurve.Pressure.Length - 1) = y2 + (y1 - y2) * fraction
                    Else
                        'if we are at the boundary, use the last point
                        newCurve.Volume(newCurve.Volume.Length - 1) = x1
                        newCurve.Pressure(newCurve.Pressure.Length - 1) = y1
                    End If
                End If

                'if we are at a termination point or boundary, process the curve.
                If spanIndex = -1 Or i = curves.Count - 1 Then
                    If Not newCurve.Volume Is Nothing Then
                        ' This pass needs at least two points, as does the right pass below.
                        If newCurve.Volume.Length > 1 Then 'this condition absolutely must hold for the bezier() processor to load AND not cause an overlap exception.

                            'assign the level to the newCurve Structure and process
                            newCurve.PitchAngle1 = efficiencyLevel
                            ' Smoothing runs on the raw interpolated points. The level is set
                            ' beforehand so it stays with the smoothed curve.
                            Dim Bz As New Bezier(newCurve.Volume, newCurve.Pressure, Bezier.eBezierMode.RosenbergXY)
                            Bz.Calculate(50)

                            'optimize the point set
                            newCurve.Volume = (From x In Bz.BezierCurve Select x.x).ToArray
                            ' The Bezier output replaces the interpolated points, so the contour
                            ' holds only smoothed points.
                            newCurve.Pressure = (From x In Bz.BezierCurve Select x.y).ToArray

                            'add newCurve to contours
                            _Contours.Add(newCurve)

                            'establish a new curve
                            newCurve = New Curve
                        End If
                    End If
                End If
            Next

            'ascend right side
            newCurve = New Curve
            ' Mirror of the left pass. A curve whose arrays differ in length ends the pass. Points
            ' already gathered for this level in that pass are never added.
            For i As Integer = 0 To curves.Count - 1
                curve = curves(i)

                'accomodate various fatal situations
                If curve.Volume.Count <> curve.Pressure.Count Or curve.Volume.Count <> curve.Power.Count Then Exit For
                'locate the points on either side of the requested value
                spanIndex = -1 'set the failure condition
                ' Starting at 1 keeps j-1 in range.
                For j = 1 To curve.Volume.Count - 1
                    x1 = curve.Volume(j) : y1 = curve.Pressure(j) : w1 = curve.Power(j)
                    efficiency1 = 0 : dynamic1 = 0
                    x2 = curve.Volume(j - 1) : y2 = curve.Pressure(j - 1) : w2 = curve.Power(j - 1)
                    efficiency2 = 0 : dynamic2 = 0
                    ScalePerformance(Fan, curve, x1, y1, w1, efficiency1, dynamic1, 1, 1, 1, curve.Speed, curve.Diameter, Fan.SelectionInformation.PressureType, Constants.PressureType.Static, False, False)
                    ScalePerformance(Fan, curve, x2, y2, w2, efficiency2, dynamic2, 1, 1, 1, curve.Speed, curve.Diameter, Fan.SelectionInformation.PressureType, Constants.PressureType.Static, False, False)

                    'rapidly progress through the curve until you reach the outlet or exceed the value
                    If efficiency1 < efficiency2 Then Exit For
                    ' Same bracket test as the left pass, but point j-1 plays the role of j+1.
                    If efficiency1 >= efficiencyLevel And efficiency2 <= efficiencyLevel Then spanIndex = j : Exit For
                Next

                'if above located a point pair, add the intermediary point to the contour calculator.
                If spanIndex > -1 Then
                    'add a point to the contours.
                    If newCurve.Volume Is Nothing Then
                        ReDim Preserve newCurve.Volume(0)
                        ReDim Preserve newCurve.Pressure(0)
                    Else
                        ReDim Preserve newCurve.Volume(newCurve.Volume.Length)
                        ReDim Preserve newCurve.Pressure(newCurve.Pressure.Length)
                    End If

                    'step up one point so that the two bounding points for interpolation are defined.
                    x1 = curve.Volume(spanIndex) : y1 = curve.Pressure(spanIndex) : w1 = curve.Power(spanIndex)
                    efficiency1 = 0 : dynamic1 = 0
                    x2 = curve.Volume(spanIndex - 1) : y2 = curve.Pressure(spanIndex - 1) : w2 = curve.Power(spanIndex - 1)
                    efficiency2 = 0 : dynamic2 = 0
                    ScalePerformance(Fan, curve, x1, y1, w1, efficiency1, dynamic1, 1, 1, 1, curve.Speed, curve.Diameter, Fan.SelectionInformation.PressureType, Constants.PressureType.Static, False, False)
                    ScalePerformance(Fan, curve, x2, y2, w2, efficiency2, dynamic2, 1, 1, 1, curve.Speed, curve.Diameter, Fan.SelectionInformation.PressureType, Constants.PressureType.Static, False, False)

                    'interpolate between the two bounding points to determine the intermediary point.
                    'add it to the contour calculator.
                    If spanIndex < curve.Volume.Count - 1 Then
                        ' Same ratio as the left pass, with x2 being the earlier point spanIndex-1.
                        fraction = (efficiencyLevel - efficiency2) / (efficiency1 - efficiency2)
                        newCurve.Volume(newCurve.Volume.Length - 1) = x2 + (x1 - x2) * fraction
                        newCurve.Pressure(newCurve.Pressure.Length - 1) = y2 + (y1 - y2) * fraction
                    Else
                        'if we are at the boundary, use the last point
                        newCurve.Volume(newCurve.Volume.Length - 1) = x1
                        newCurve.Pressure(newCurve.Pressure.Length - 1) = y1
                    End If
                End If

                'if we are at a termination point or boundary, process the curve.
                If spanIndex = -1 Or i = curves.Count - 1 Then
                    If Not newCurve.Volume Is Nothing Then
                        ' This pass needs at least two points before a segment is smoothed and
                        ' kept.
                        If newCurve.Volume.Length > 1 Then 'this condition absolutely must hold for the bezier() processor to load AND not cause an overlap exception.

                            'assign the level to the newCurve Structure and process
                            newCurve.PitchAngle1 = efficiencyLevel
                            Dim Bz As New Bezier(newCurve.Volume, newCurve.Pressure, Bezier.eBezierMode.RosenbergXY)
                            Bz.Calculate(50)

                            'optimize the point set
                            newCurve.Volume = (From x In Bz.BezierCurve Select x.x).ToArray
                            newCurve.Pressure = (From x In Bz.BezierCurve Select x.y).ToArray

                            'add newCurve to contours
                            _Contours.Add(newCurve)

                            'establish a new curve
                            newCurve = New Curve
                        End If
                    End If
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Clears contours without needing a fan.
    ''' </summary>
    Public Shared Sub DropContours()
        _Contours = New List(Of Curve)
    End Sub

    ''' <summary>
    ''' Wraps each pane's Y-axis title to the chart height, then shrinks its font until the longest
    ''' row fits. Finally every pane gets the smallest size reached.
    ''' </summary>
    Public Shared Sub CheckYAxisTitles(ByVal MasterPane As MasterPane, ByVal g As Graphics)

        'do not accept empty inputs.
        If MasterPane.PaneList.Count = 0 Then Exit Sub

        'shift down the titles if any text will not fit within the width of the plot.
        'gen temp variables
        Dim ChartFont As Single
        Dim ScaleFactor As Single
        'determine the smallest label size possible
        For i As Integer = 0 To MasterPane.PaneList.Count - 1
            Dim GraphPane As GraphPane = MasterPane.PaneList(i)
            ChartFont = GraphPane.YAxis.Title.FontSpec.Size
            ' The scale factor is per pane, so each title is measured at its own pane's scale.
            ScaleFactor = GraphPane.CalcScaleFactor()
            Dim Chart As RectangleF = GraphPane.CalcChartRect(g, ScaleFactor)
            Dim Message As String = GraphPane.YAxis.Title.Text
            Dim font = GraphPane.YAxis.Title.FontSpec
            Dim messageSize As SizeF = font.MeasureString(g, Message, ScaleFactor)

            'first, try to wordparse the text to multiline best	fit.
            Dim Rows As New List(Of String)
            Dim Words() As String = Message.Split(" "c)
            Dim CurrentRow As String = ""
            Dim RowWidth As Double = 0
            ' The Y title runs along the chart's height, so the height is the width limit for each
            ' row.
            Dim MaxCharWidth As Single = Chart.Height
            For Each Word As String In Words
                Dim ChrSize = font.MeasureString(g, Word, ScaleFactor)
                Dim n As String = CurrentRow
                CurrentRow &= Word & " "
                RowWidth += ChrSize.Width
                ' The word that overflows starts the next row. If the first word alone is wider
                ' than the limit, an empty row is added before it.
                If RowWidth > MaxCharWidth Then
                    Rows.Add(n.Trim)
                    CurrentRow = Word & " "
                    RowWidth = ChrSize.Width
                ElseIf RowWidth = MaxCharWidth Then
                    Rows.Add(CurrentRow.Trim)
                    CurrentRow = ""
                    RowWidth = 0
                End If
            Next
            ' Rows is never empty here, so First below cannot fail.
            If CurrentRow.Length > 0 Then Rows.Add(CurrentRow.Trim)

            'join the items.
            GraphPane.YAxis.Title.Text = String.Join(System.Environment.NewLine, Rows.ToArray)

            'compare the longest string with the actual.
            Message = (From t In Rows Order By t.Length Descending).First

            'get the string size scaled appropriately.
            messageSize = font.MeasureString(g, Message, ScaleFactor)

            ' Worked example: starting at 12 with no size fitting, the font steps 11, 10 … down to
            ' 3 and stops. A fractional start such as 10.5 ends at 2.5.
            Do While messageSize.Width > Chart.Height AndAlso ChartFont > 3
                'reduce the font size by 1 point and try to fit again.
                ChartFont -= 1
                ' This FontSpec belongs to the pane, so the title changes as the loop runs.
                font.Size = ChartFont
                messageSize = font.MeasureString(g, Message, ScaleFactor)
            Loop
        Next

        ' Using the minimum gives all panes one title size. Sizes can only shrink, never grow.
        Dim MinFont = (From p As GraphPane In MasterPane.PaneList Select p.YAxis.Title.FontSpec.Size).Min
        For i As Integer = 0 To MasterPane.PaneList.Count - 1
            MasterPane.PaneList(i).YAxis.Title.FontSpec.Size = MinFont
        Next
    End Sub

End Class
