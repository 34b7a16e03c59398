''' <summary>
''' Fits a natural cubic spline through sample points and evaluates it. Create sorts the points by
''' x, with QuickSort moving the y values alongside. It copies them into 1-based arrays and solves a
''' tridiagonal system for the second derivatives. Those are then turned into per-interval cubic
''' coefficients A, B, C and D. getValue bisects to find the interval and evaluates its cubic,
''' extrapolating linearly beyond the end points. getValues samples evenly across the data range. A
''' constructor with data or setValues must run before any evaluation.
''' </summary>
Public Class CubicSpline
    Implements Smoothing

    ''' <summary>
    ''' Arrays are 1-based with index 0 unused. A to D first hold the tridiagonal system's
    ''' off-diagonals, diagonal and right-hand side, then the final cubic coefficients.
    ''' </summary>
    Private n As Integer
    Private x() As Double
    Private y() As Double
    Private h() As Double
    Private S() As Double
    Private B() As Double
    Private D() As Double
    Private A() As Double
    Private C() As Double
    Private R As Double
    Private _SmoothingCoEfficent As Double
    ''' <summary>
    ''' A Cubic Spline Smoothing Class.
    ''' </summary>
    Public Sub New()

    End Sub
    Public Sub New(ByRef xAxis() As Double, ByRef yAxis() As Double)
        Create(xAxis, yAxis)
    End Sub
    ''' <summary>
    ''' Widens to Double pairwise; yAxis must be at least as long as xAxis.
    ''' </summary>
    Public Sub New(ByRef xAxis() As Single, ByRef yAxis() As Single)
        Dim DoublexAxis(), DoubleyAxis() As Double
        ReDim DoublexAxis(xAxis.Length - 1)
        ReDim DoubleyAxis(yAxis.Length - 1)
        For I As Integer = 0 To xAxis.Length - 1
            DoublexAxis(I) = xAxis(I)
            DoubleyAxis(I) = yAxis(I)
        Next
        Create(DoublexAxis, DoubleyAxis)
    End Sub
    Private Sub Create(ByRef xAxis() As Double, ByRef yAxis() As Double)
        Dim len, i, i1, i2 As Integer
        Dim newX(), newY() As Double
        len = xAxis.Length
        ReDim x(len), y(len), h(len), S(len), B(len), _
            D(len), A(len), C(len)
        ' Sorting works on copies, so the caller's arrays keep their order.
        newX = xAxis.Clone
        newY = yAxis.Clone
        QuickSort(newX, newY, 0, newX.Length - 1)
        n = len
        For i = 1 To newX.Length
            x(i) = newX(i - 1)
            y(i) = newY(i - 1)
        Next
        For i = 1 To n - 1
            h(i) = x(i + 1) - x(i)
        Next
        For i = 2 To n - 1
            i1 = i - 1
            D(i1) = 2 * (h(i - 1) + h(i))
            A(i1) = h(i)
            B(i1) = h(i - 1)
        Next
        ' Right-hand side is 6 times the change in slope at each interior point. Duplicate x
        ' values make h zero, and the Double division yields infinities or NaN.
        For i = 2 To n - 1
            i1 = i - 1
            C(i1) = 6 * ((y(i + 1) - y(i)) / h(i) - (y(i) - y(i - 1)) / _
            h(i - 1))
        Next
        ' Forward elimination of the tridiagonal system, followed by back substitution.
        i2 = n - 2
        For i = 2 To i2
            R = B(i) / D(i - 1)
            D(i) = D(i) - R * A(i - 1)
            C(i) = C(i) - R * C(i - 1)
        Next
        C(i2) = C(i2) / D(i2)
        For i = i2 - 1 To 1 Step -1
            C(i) = (C(i) - A(i) * C(i + 1)) / D(i)
        Next

        For i = 2 To n - 1
            i1 = i - 1
            S(i) = C(i1)
        Next
        ' Zero second derivatives at both ends give the natural spline.
        S(1) = 0#
        S(n) = 0#
        ' On interval i, y = A dx^3 + B dx^2 + C dx + D with dx = x - x(i). For points (0,0),
        ' (1,1), (2,0): S(2) = -3, and interval 1 gets A = -0.5, B = 0, C = 1.5, D = 0, giving 1
        ' at dx = 1.
        For i = 1 To n - 1
            A(i) = (S(i + 1) - S(i)) / (6 * h(i))
            B(i) = S(i) / 2
            C(i) = (y(i + 1) - y(i)) / h(i) - (2 * h(i) * S(i) + h(i) * _
            S(i + 1)) / 6
            D(i) = y(i)
        Next
    End Sub
    Public Function getValue(ByVal xVal As Double) As Double
        Dim result As Double
        ' Outside the data range the end chord is extended, not the spline's end slope; this needs
        ' at least two points.
        If (xVal <= x(1)) Then
            result = (y(2) - y(1)) / (x(2) - x(1)) * (xVal - x(1)) + y(1)
        ElseIf (xVal >= x(n)) Then
            result = (y(n) - y(n - 1)) / (x(n) - x(n - 1)) * (xVal - x(n - 1)) + y(n - 1)
        Else
            Dim i As Integer
            ' Bisection ends with x(i) <= xVal < x(i+1).
            Dim j As Integer = n + 1
            Dim k As Integer
            i = 1
            Do
                k = CInt((i + j) / 2)
                If (xVal < x(k)) Then j = k Else i = k
            Loop Until j <= i + 1
            Dim dx As Double = xVal - x(i)
            result = A(i) * dx ^ 3 + B(i) * dx ^ 2 + C(i) * dx + D(i)
        End If
        Return result
    End Function
    Public Sub setValues(ByRef xAxis() As Double, ByRef yAxis() As Double) Implements Smoothing.setValues
        Create(xAxis, yAxis)
    End Sub
    Public Function getValue(ByVal xVal As Single) As Single
        Return CSng(getValue(CDbl(xVal)))
    End Function
    ''' <summary>
    ''' The range starts as the stored min and max x. minX can raise the lower end; maxX can lower
    ''' the upper end only when it is positive and not the default. Output runs in descending x: 3
    ''' points over 0 to 2 give x = 2, 1, 0.
    ''' </summary>
    Public Sub getValues(ByVal NoOfPoints As Integer, ByRef xAxis() As Double, _
                            ByRef yAxis() As Double, _
                            Optional ByVal minX As Double = Double.MinValue, _
                            Optional ByVal maxX As Double = Double.MaxValue) Implements Smoothing.getValues
        Dim first, last, delta1 As Double
        Dim ctInt As Integer
        ReDim xAxis(NoOfPoints - 1)
        ReDim yAxis(NoOfPoints - 1)
        first = Double.MaxValue
        last = Double.MinValue
        For i As Integer = 1 To x.Length - 1
            If x(i) < first Then first = x(i)
            If x(i) > last Then last = x(i)
        Next
        If minX > first Then first = minX
        If (Not (maxX = Double.MaxValue) And maxX > 0) Then
            If maxX < last Then last = maxX
        End If
        delta1 = (last - first) / (NoOfPoints - 1)
        ctInt = 0
        For i As Integer = NoOfPoints - 1 To 0 Step -1
            xAxis(ctInt) = first + delta1 * i
            yAxis(ctInt) = getValue(first + delta1 * i)
            ctInt += 1
        Next
    End Sub
    Public Sub getValues(ByVal NoOfPoints As Integer, _
                            ByRef xAxis() As Single, _
                            ByRef yAxis() As Single, _
                            Optional ByVal minX As Single = _
                            Single.MinValue, _
                            Optional ByVal maxX As Single = _
                            Single.MaxValue)
        ' Single limits widen to values unequal to the Double defaults, so the maxX clipping test
        ' still runs, normally without effect.
        Dim xDouble(), yDouble() As Double
        getValues(NoOfPoints, xDouble, yDouble, minX, maxX)
        ReDim xAxis(NoOfPoints - 1)
        ReDim yAxis(NoOfPoints - 1)
        For i As Integer = 0 To xDouble.Length - 1
            xAxis(i) = xDouble(i)
            yAxis(i) = yDouble(i)
        Next
    End Sub
    Public Property SmoothingCoEfficent() As Double Implements Smoothing.SmoothingCoEfficent
        Get
            Return _SmoothingCoEfficent
        End Get
        Set(ByVal value As Double)
            _SmoothingCoEfficent = value
        End Set
    End Property
    ''' <summary>
    ''' Quicksort with a random pivot, sorting list ascending and applying every move to list2 as
    ''' well. The pivot's slot acts as a hole that elements are moved into.
    ''' </summary>
    Public Sub QuickSort(ByRef list() As Double, ByRef list2() As Double, _
                            ByVal min As Integer, ByVal max As Integer)
        Dim rnd As New Random()
        Dim i As Integer
        Dim j As Integer
        Dim x As Double
        Dim y As Double
        If (min < max) Then
            i = rnd.[Next](min, max + 1)
            x = list(i)
            y = list2(i)
            list(i) = list(min)
            list2(i) = list2(min)
            j = min
            i = max
            Do
                Do While list(i) >= x
                    i -= 1
                    If (i <= j) Then Exit Do
                Loop
                If (i <= j) Then
                    list(j) = x
                    list2(j) = y
                    Exit Do
                End If
                list(j) = list(i)
                list2(j) = list2(i)
                j += 1
                Do While list(j) < x
                    j += 1
                    If (j >= i) Then Exit Do
                Loop
                If (j >= i) Then
                    j = i
                    list(i) = x
                    list2(i) = y
                    Exit Do
                End If
                list(i) = list(j)
                list2(i) = list2(j)
            Loop
            ' j is the pivot's final position; both sides are sorted recursively.
            QuickSort(list, list2, min, j - 1)
            QuickSort(list, list2, j + 1, max)
        End If
    End Sub
End Class
