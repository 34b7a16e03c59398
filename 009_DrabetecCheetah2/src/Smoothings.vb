' Two curve smoothers implement the Smoothing interface over a pair of parallel X/Y arrays given
' through setValues or a constructor. Each keeps the caller's array objects and builds a dense
' curve in a Calculate step. Both getValues methods run Calculate first, so the output reflects
' the current inputs at the requested density. Bezier joins consecutive input points with cubic
' Bezier segments whose handles follow the neighbouring points, then either resamples the curve at
' even x steps or returns its points. CatmullRom samples a Hermite spline at evenly spaced knot
' positions and answers single-x lookups by linear interpolation between its nearest curve points.
Imports System.Math

Public Class Bezier
    Implements Drabetec.Cheetah2.Smoothing

    ''' <summary>
    ''' Input knots as parallel arrays; these are the caller's array objects, so changes the caller
    ''' makes show up on the next Calculate.
    ''' </summary>
    Dim XPoints() As Double
    Dim YPoints() As Double


    Public Structure XYPoint
        Public x As Double
        Public y As Double
    End Structure

    Public Enum eBezierMode
        bmEqualDistanceVolume = 0
        bmEqualDistance = 1
        RosenbergXY = 2
    End Enum

    ''' <summary>
    ''' Chooses how getValues builds its output; RosenbergXY matches neither Select Case branch
    ''' there, so in that mode the output arrays are left as the caller passed them.
    ''' </summary>
    Private BezierMode As eBezierMode = eBezierMode.bmEqualDistanceVolume

    ''' <summary>
    ''' Dense curve filled by Calculate; getValue and the bmEqualDistance branch read it, so
    ''' Calculate must run before them.
    ''' </summary>
    Public BezierCurve() As XYPoint

    Public Sub New()

    End Sub

    Public Sub New(ByRef XAxis() As Double, ByRef YAxis() As Double, ByVal BezierMode As eBezierMode)
        XPoints = XAxis
        YPoints = YAxis
        Me.BezierMode = BezierMode
    End Sub

    ''' <summary>
    ''' Sorts list ascending between min and max inclusive and applies every move to list2 as well,
    ''' so the pairs stay aligned. A random pivot leaves a hole at min, then the right and left
    ''' scans fill holes in turn until they meet, the pivot goes there, and both sides are sorted
    ''' recursively.
    ''' </summary>
    Private Sub QuickSort(ByRef list() As Double, ByRef list2() As Double, ByVal min As Integer, ByVal max As Integer)
        Dim rnd As New Random()
        If min < max Then
            Dim partition As Integer = rnd.Next(min, max + 1), partitionVal As Double = list(partition), partitionVal2 As Double = list2(partition)
            list(partition) = list(min) : list2(partition) = list2(min)

            Dim left As Integer = min, right As Integer = max
            Do
                Do While list(right) >= partitionVal AndAlso right > left
                    right -= 1
                Loop
                If right <= left Then
                    list(left) = partitionVal : list2(left) = partitionVal2
                    Exit Do
                End If
                list(left) = list(right) : list2(left) = list2(right)
                left += 1
                Do While list(left) < partitionVal
                    left += 1
                    If left >= right Then Exit Do
                Loop
                If left >= right Then
                    left = right : list(right) = partitionVal : list2(right) = partitionVal2 : Exit Do
                Else
                    list(right) = list(left) : list2(right) = list2(left)
                End If
            Loop

            QuickSort(list, list2, min, left - 1)
            QuickSort(list, list2, left + 1, max)
        End If
    End Sub

    Public Sub Calculate(ByVal Resolution As Integer)
        ' Resolution arrives as a total point count and becomes points per segment, rounded up:
        ' 100 requested over 5 input points gives 20 per segment, so the array holds 4 * 20 + 1 =
        ' 81 points, indices 0 to 80, the last kept for the end point.
        Resolution = Ceiling(Resolution / XPoints.Length)
        ReDim Me.BezierCurve(0 To (XPoints.Length - 1) * Resolution)

        Dim SegmentStart, SegmentEnd As Integer
        Dim BezierPosition As Double

        Dim TotalIp As Integer = 0
        ' Plots everthing but the end point due to calculatuion
        For i As Integer = 0 To XPoints.Length - 2
            SegmentStart = i
            SegmentEnd = i + 1

            For j As Integer = 0 To Resolution - 1

                ' With 20 per segment t goes 0, 1/21 up to 19/21, so each segment starts exactly
                ' on its input point.
                BezierPosition = j / (Resolution + 1)

                ' SegmentStart - 1 and SegmentEnd + 1 let ComputeBezier4 shape the handles from
                ' the neighbours; on the first and last segment they run off the array and are
                ' clamped there.
                Me.BezierCurve(TotalIp) = ComputeBezier4(XPoints, YPoints,
                                                 SegmentStart - 1, SegmentStart, SegmentEnd, SegmentEnd + 1, BezierPosition)

                TotalIp += 1
            Next
        Next
        ' After the loop SegmentStart and SegmentEnd still hold the last segment, so t = 1 lands exactly on the
        ' last input point.
        Me.BezierCurve(TotalIp) = ComputeBezier4(XPoints, YPoints,
                                                 SegmentStart - 1, SegmentStart, SegmentEnd, SegmentEnd + 1, 1) 'Plot End Point

    End Sub

    ''' <summary>
    ''' Reads BezierCurve, so it depends on a prior Calculate.
    ''' </summary>
    Public Function getValue(ByVal xVal As Double) As Double
        getValue = InterpolateX(xVal)
    End Function

    Public Sub setValues(ByRef xAxis() As Double, ByRef yAxis() As Double) Implements Smoothing.setValues
        XPoints = xAxis
        YPoints = yAxis
    End Sub

    Public Sub getValues(ByVal NoOfPoints As Integer, ByRef xAxis() As Double, ByRef yAxis() As Double, Optional minX As Double = Double.MinValue, Optional maxX As Double = Double.MaxValue) Implements Smoothing.getValues
        Calculate(NoOfPoints)

        Select Case BezierMode
            Case eBezierMode.bmEqualDistanceVolume
                ' Output length is NoOfPoints, independent of the per-segment rounding done in
                ' Calculate.
                ReDim xAxis(NoOfPoints - 1)
                ReDim yAxis(NoOfPoints - 1)
                Dim xMin As Double = Double.MaxValue, xMax As Double = Double.MinValue, xInterval As Double
                Dim XVal As Integer

                For x As Integer = 0 To XPoints.Length - 1 'Find Upper and Lower X Values
                    If XPoints(x) < xMin Then xMin = XPoints(x)
                    If XPoints(x) > xMax Then xMax = XPoints(x)
                Next
                ' minX can only raise the lower bound; maxX lowers the upper bound only when
                ' given, positive and below the data maximum.
                If minX > xMin Then xMin = minX
                If Not maxX = Double.MaxValue And maxX > 0 And maxX < xMax Then xMax = maxX
                ' Example: data x from 0 to 10 with NoOfPoints 6 gives xInterval 2, and the loop
                ' below fills xAxis with 10, 8, 6, 4, 2, 0, largest first.
                xInterval = (xMax - xMin) / (NoOfPoints - 1)

                XVal = 0
                For x As Integer = NoOfPoints - 1 To 0 Step -1
                    xAxis(XVal) = xMin + (xInterval * x)
                    yAxis(XVal) = getValue(xAxis(XVal))
                    XVal += 1
                Next
            Case eBezierMode.bmEqualDistance
                ' Copies the curve in reverse order and leaves out its last element, the end point
                ' added after Calculate's loop.
                ReDim xAxis(BezierCurve.Length - 2)
                ReDim yAxis(BezierCurve.Length - 2)

                Dim XVal As Integer = 0
                For x As Integer = BezierCurve.Length - 2 To 0 Step -1
                        xAxis(XVal) = BezierCurve(x).x
                        yAxis(XVal) = BezierCurve(x).y
                    XVal += 1
                Next

        End Select


    End Sub

    Private _SmoothingCoEfficent As Double
    Public Property SmoothingCoEfficent As Double Implements Smoothing.SmoothingCoEfficent
        Get
            Return _SmoothingCoEfficent
        End Get
        Set(value As Double)
            _SmoothingCoEfficent = value
        End Set
    End Property


    ''' <summary>
    ''' Linear search for the first curve point with x above X, paired with the point before it,
    ''' which assumes curve x grows with index. Past the last point the final two points are used,
    ''' so X beyond the curve is extrapolated along that last chord. Example: lower (2, 4), higher
    ''' (4, 8) and X = 3 give weighting 0.5 and result 6.
    ''' </summary>
    Private Function InterpolateX(ByVal X As Double) As Double
        Dim higher, lower As Integer, weighting As Double
        For i As Integer = 0 To BezierCurve.Length - 1
            If BezierCurve(i).x > X Or i = BezierCurve.Length - 1 Then
                higher = i
                lower = i - 1
                Exit For
            End If
        Next

        weighting = (X - BezierCurve(lower).x) / (BezierCurve(higher).x - BezierCurve(lower).x)

        Return BezierCurve(lower).y + ((BezierCurve(higher).y - BezierCurve(lower).y) * weighting)
    End Function

    ''' <summary>
    ''' Builds one cubic Bezier between knots i1 and i2 and evaluates it at YInterval in 0 to 1.
    ''' Out-of-range neighbour indices are clamped, so at the ends a neighbour coincides with its
    ''' knot. The handles leave p1 along p2 - p0 and p2 along p1 - p3.
    ''' </summary>
    Public Function ComputeBezier4(ByVal X() As Double, ByVal Y() As Double, ByVal i0 As Integer, _
                                    ByVal i1 As Integer, ByVal i2 As Integer, ByVal i3 As Integer, _
                                     ByVal YInterval As Double) As XYPoint
        Dim Dist12, Alpha As Double
        Dim p(0 To 3), cp(0 To 3) As XYPoint

        If i0 < 0 Then i0 = 0
        If i1 < 0 Then i1 = 0
        If i2 >= X.Length Then i2 = X.Length - 1
        If i3 >= X.Length Then i3 = X.Length - 1

        p(0) = CreateXY(X(i0), Y(i0))
        p(1) = CreateXY(X(i1), Y(i1))
        p(2) = CreateXY(X(i2), Y(i2))
        p(3) = CreateXY(X(i3), Y(i3))

        Dist12 = XYDist(p(1), p(2))
        Dim Dist02 As Double = XYDist(p(0), p(2))
        Dim Dist13 As Double = XYDist(p(1), p(3))

        cp(0) = p(1)
        ' Each handle is capped at half the chord p1-p2: when both sixth-of-span handles fit they
        ' are used, otherwise an oversize one is rescaled. Example: knots (0,0), (1,0), (2,0),
        ' (3,0) give Dist12 1 and Dist02 2; 2/6 < 1/2, so cp1 = (1.333, 0) and cp2 = (1.667, 0).
        If Dist02 / 6 < Dist12 / 2 And Dist13 / 6 < Dist12 / 2 Then
            ' A clamped neighbour equals its knot, so the span is a single chord; 1/3 of one chord
            ' matches 1/6 of the two chords an evenly spaced interior knot sees.
            If i0 <> i1 Then
                Alpha = 1 / 6
            Else
                Alpha = 1 / 3
            End If
            cp(1) = XYAdd(p(1), XYMult(XYSub(p(2), p(0)), Alpha))
            If i2 <> i3 Then
                Alpha = 1 / 6
            Else
                Alpha = 1 / 3
            End If
            cp(2) = XYAdd(p(2), XYMult(XYSub(p(1), p(3)), Alpha))
        ElseIf Dist02 / 6 >= Dist12 / 2 And Dist13 / 6 >= Dist12 / 2 Then
            ' Multiplying by (Dist12 / 2) / Dist02 makes the handle length exactly Dist12 / 2
            ' whatever the neighbour span.
            cp(1) = XYAdd(p(1), XYMult(XYSub(p(2), p(0)), (Dist12 / 2) / Dist02))
            cp(2) = XYAdd(p(2), XYMult(XYSub(p(1), p(3)), (Dist12 / 2) / Dist13))
        ElseIf Dist02 / 6 >= Dist12 / 2 Then
            cp(1) = XYAdd(p(1), XYMult(XYSub(p(2), p(0)), (Dist12 / 2) / Dist02))
            ' The factor reduces to (Dist12 / 2) / Dist02, so both handles share the scale of the span
            ' that exceeded the cap.
            cp(2) = XYAdd(p(2), XYMult(XYSub(p(1), p(3)), ((Dist12 / 2) / Dist13) * (Dist13 / Dist02)))
        Else
            ' The factor reduces to (Dist12 / 2) / Dist13, so here both handles take the scale of
            ' the right-hand span.
            cp(1) = XYAdd(p(1), XYMult(XYSub(p(2), p(0)), ((Dist12 / 2) / Dist02) * (Dist02 / Dist13)))
            cp(2) = XYAdd(p(2), XYMult(XYSub(p(1), p(3)), (Dist12 / 2) / Dist13))
        End If

        cp(3) = (p(2))

        ' cp(0) and cp(3) are the knots themselves, so YInterval 0 returns p1 and 1 returns p2.
        ComputeBezier4 = Bezier4(cp(0), cp(1), cp(2), cp(3), YInterval)

    End Function

    ''' <summary>
    ''' Cubic Bernstein form (1 - mu)^3 p1 + 3 mu (1 - mu)^2 p2 + 3 mu^2 (1 - mu) p3 + mu^3 p4, with
    ''' mum12 holding the cube of 1 - mu; at mu = 0.5 the weights are 1/8, 3/8, 3/8, 1/8.
    ''' </summary>
    Public Function Bezier4(ByVal p1 As XYPoint, ByVal p2 As XYPoint, ByVal p3 As XYPoint, _
    ByVal p4 As XYPoint, ByVal mu As Double) As XYPoint
        Dim mum1, mum12, mu2 As Double
        Dim p As XYPoint
        mu2 = mu * mu
        mum1 = 1 - mu
        mum12 = mum1 * mum1 * mum1
        p.x = mum12 * p1.x + 3 * mu * mum1 * mum1 * p2.x + 3 * mu2 * mum1 * p3.x + mu * mu2 * p4.x
        p.y = mum12 * p1.y + 3 * mu * mum1 * mum1 * p2.y + 3 * mu2 * mum1 * p3.y + mu * mu2 * p4.y
        Return p
    End Function


    Public Function XYAdd(ByVal a As XYPoint, ByVal b As XYPoint) As XYPoint
        Dim p As XYPoint
        p.x = a.x + b.x
        p.y = a.y + b.y
        Return p
    End Function

    Public Function XYSub(ByVal a As XYPoint, ByVal b As XYPoint) As XYPoint
        Dim p As XYPoint
        p.x = a.x - b.x
        p.y = a.y - b.y
        Return p
    End Function

    Public Function XYMult(ByVal a As XYPoint, ByVal b As Double) As XYPoint
        Dim p As XYPoint
        p.x = a.x * b
        p.y = a.y * b
        Return p
    End Function

    Public Function XYDist(ByVal a As XYPoint, ByVal b As XYPoint) As Double
        Return ((a.x - b.x) ^ 2 + (a.y - b.y) ^ 2) ^ 0.5
    End Function

    ''' <summary>
    ''' The drabetecers are untyped Objects, so CDbl does the conversion.
    ''' </summary>
    Public Function CreateXY(ByVal a, ByVal b) As XYPoint
        Dim p As XYPoint
        p.x = CDbl(a)
        p.y = CDbl(b)
        Return p
    End Function

End Class

''' <summary>
''' Shares no state with Bezier; its XYPoint is a separate nested type.
''' </summary>
Public Class CatmullRom
    Implements Smoothing

    Sub New()

    End Sub

    Public Sub New(ByRef XAxis() As Double, ByRef YAxis() As Double)
        XPoints = XAxis
        YPoints = YAxis
    End Sub


    Public Property SmoothingCoEfficent As Double Implements Smoothing.SmoothingCoEfficent

    ''' <summary>
    ''' Each SplineCurve point is written to its own index even though the loop runs downward; minX
    ''' and maxX are not consulted.
    ''' </summary>
    Public Sub getValues(ByVal NoOfPoints As Integer, ByRef xAxis() As Double, ByRef yAxis() As Double, Optional minX As Double = Double.MinValue, Optional maxX As Double = Double.MaxValue) Implements Smoothing.getValues
        Calculate(NoOfPoints)
        ReDim xAxis(NoOfPoints - 1)
        ReDim yAxis(NoOfPoints - 1)
        For x As Integer = SplineCurve.Length - 1 To 0 Step -1
            xAxis(x) = SplineCurve(x).x
            yAxis(x) = SplineCurve(x).y
        Next
    End Sub

    Public Sub setValues(ByRef xAxis() As Double, ByRef yAxis() As Double) Implements Smoothing.setValues
        XPoints = xAxis
        YPoints = yAxis
    End Sub


    Public Function getValue(ByVal xVal As Double) As Double
        ' Ensure that points have been initialized
        If SplineCurve Is Nothing OrElse SplineCurve.Length = 0 Then
            Throw New InvalidOperationException("Catmull-Rom spline is not calculated yet.")
        End If

        ' Find the two closest points to the given x-coordinate
        Dim closestPoints = SplineCurve.OrderBy(Function(point) Math.Abs(point.x - xVal)).Take(2)
        ' OrderBy is a stable sort, so ties in distance keep curve order; the two picked points
        ' need not lie on either side of xVal, in which case the result is extrapolated along
        ' their line.
        Dim x1 = closestPoints(0).x, y1 = closestPoints(0).y
        Dim x2 = closestPoints(1).x, y2 = closestPoints(1).y

        ' Ensure x1 < x2 for interpolation
        If x1 > x2 Then
            Dim tempX = x1
            Dim tempY = y1
            x1 = x2
            y1 = y2
            x2 = tempX
            y2 = tempY
        End If

        ' Perform linear interpolation
        Dim interpolatedY As Double
        If x2 - x1 > 0 Then
            Dim fraction = (xVal - x1) / (x2 - x1)
            interpolatedY = y1 + fraction * (y2 - y1)
        Else
            ' If x1 equals x2, return y1
            interpolatedY = y1
        End If

        Return interpolatedY
    End Function
    Public Structure XYPoint
        Public x As Double
        Public y As Double
    End Structure

    Private XPoints() As Double
    Private YPoints() As Double

    ''' <summary>
    ''' Holds exactly Points entries after Calculate; getValue throws until then.
    ''' </summary>
    Public SplineCurve() As XYPoint

    Sub Calculate(ByVal Points As Integer)
        ' Row 0 holds x and row 1 holds y, so one code path in the loops over i treats both
        ' coordinates.
        Dim Axes() As Array = {XPoints, YPoints}

        ' * Default equal weighting
        Dim weights() As Double = {1, 1}
        ' * Variables local to this method
        Dim index, i, i1, i2, maxIndex As Integer
        Dim t, f, f2, t3, smooth As Double
        Dim p(0 To 1, 0 To 3), q(0 To 1, 0 To 2), knotDistance(0 To 2), Ks(0 To 1) As Double

        ' * Assumes grid is a simple terminating line between opposing corners
        '   and that all x-coordinates are either increasing or decreasing
        '   and all y-coordinates are either increasing or decreasing
        ' * This function is not robust and is for demonstration purposes only
        maxIndex = XPoints.GetUpperBound(0) - 1

        'Renew
        t3 = XPoints.Length - 1
        ' t3 becomes the knot step per output point: 5 knots and 9 points give (5 - 1) / (9 - 1) =
        ' 0.5, so index 8 lands on t = 4.
        t3 = t3 / (Points - 1)
        ReDim SplineCurve(0 To (Points - 1))

        For index = 0 To Points - 1
            ' * Calculate next point as proportion of travel along length of array
            t = t3 * index
            ' A True comparison is -1 in VB, so when t reaches the last knot f drops back one
            ' segment: with 5 knots (maxIndex 3), t = 4 gives f = 3 and f2 = 1, the end of the
            ' last segment, keeping every index inside the array.
            f = Int(t) + (Int(t) = maxIndex + 1)
            f2 = t - f
            ' * Extract p0...p3 and calculate q arrays for both x and y axes
            For i = 0 To 1
                ' * Fix for negative cycle knots if necessary
                p(i, 1) = Axes(i)(f + 1 - 1)
                p(i, 2) = Axes(i)(f + 2 - 1)
                ' At f = 0 the boolean terms turn the index into 0 and add p1 - p2, so p0 is the
                ' first knot mirrored away from the second: knots 0 and 2 give p0 = -2. The next
                ' line mirrors the last knot the same way when f = maxIndex.
                p(i, 0) = Axes(i)(f - (f = 0) - 1) - (((f = 0)) * (p(i, 1) - p(i, 2)))
                ' * Fix for overlap cycle knots if necessary
                p(i, 3) = Axes(i)(f + 3 + (f = maxIndex) - 1) + (((f = maxIndex)) * (p(i, 1) - p(i, 2)))
                ' * Knot 1
                q(i, 0) = (p(i, 2) - p(i, 1)) / weights(i)
                ' * Knot 2
                q(i, 1) = (p(i, 2) - p(i, 0)) / weights(i) / 3
                ' * Knot 3
                q(i, 2) = (p(i, 3) - p(i, 1)) / weights(i) / 3
            Next
            ' knotDistance holds the squared 2D lengths of the chord and the two tangent vectors.
            For i1 = 0 To 2
                ' * Calculate distance value for each knot
                knotDistance(i1) = q(0, i1) ^ 2 + q(1, i1) ^ 2
            Next
            ' * Calculate smooth, limiting the possible magnitude
            smooth = (knotDistance(0) / knotDistance.Max) ^ 0.5 / 2
            ' smooth runs from 0 to 0.5 and reaches 0.5 when the chord is at least as long as both
            ' tangents; at 0.5 the last term equals the Catmull-Rom tangent contribution, and
            ' smaller values flatten the tangents next to long neighbouring spans. Example: evenly
            ' spaced collinear knots give chord 1 against tangents 2/3, so smooth = 0.5.
            For i2 = 0 To 1
                ' * Apply cubic Hermite spline equation with Catmull-Rom constraints
                '   to the knots and local divergence values to calculate the final
                '   curve coordinates
                Ks(i2) = f2 ^ 2 * (3 - 2 * f2) * p(i2, 2) + (1 - f2) ^ 2 * (1 + 2 * f2) * p(i2, 1) + smooth * f2 * (1 - f2) * (f2 * (p(i2, 1) - p(i2, 3)) + (1 - f2) * (p(i2, 2) - p(i2, 0)))
            Next
            ' f2 = 0 reproduces p(i, 1) and f2 = 1 reproduces p(i, 2), so output points at
            ' whole-number t fall exactly on a knot.
            With SplineCurve(index)
                .x = Ks(0)
                .y = Ks(1)
            End With
        Next
    End Sub


End Class
