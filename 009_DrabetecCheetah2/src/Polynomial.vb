''' <summary>
''' Least-squares polynomial through the points. SmoothingCoEfficent is the order (3 unless set);
''' it is cut to one less than the number of points.
''' </summary>
Public Class Polynomial
    Implements Smoothing

    ''' <summary>
    ''' These reference the caller's arrays; the fit is cached and is redone only after setValues
    ''' runs.
    ''' </summary>
    Private XPoints(), YPoints() As Double
    Private Coefficients() As Double

    Private _SmoothingCoEfficent As Double = 3
    Public Property SmoothingCoEfficent As Double Implements Smoothing.SmoothingCoEfficent
        Get
            Return _SmoothingCoEfficent
        End Get
        Set(value As Double)
            _SmoothingCoEfficent = value
        End Set
    End Property

    Public Sub setValues(ByRef xAxis() As Double, ByRef yAxis() As Double) Implements Smoothing.setValues
        XPoints = xAxis
        YPoints = yAxis
        ' Clearing the coefficients makes the next getValue refit.
        Coefficients = Nothing
    End Sub

    ''' <summary>
    ''' Solves the normal equations by Gaussian elimination with partial pivoting.
    ''' </summary>
    Private Sub Fit()
        ' The degree is SmoothingCoEfficent rounded by CInt and capped at points − 1. Order 3 with
        ' three points fits a quadratic, and a single point gives a constant equal to its y.
        Dim n As Integer = Math.Max(0, Math.Min(CInt(SmoothingCoEfficent), XPoints.Length - 1))
        ' This is the augmented normal-equation matrix; column n + 1 holds the right-hand side.
        Dim m(n, n + 1) As Double
        For r As Integer = 0 To n
            For c As Integer = 0 To n
                For i As Integer = 0 To XPoints.Length - 1
                    ' Entry (r, c) is Σx^(r+c) and the right-hand column is Σy·x^r, both summed
                    ' over all points.
                    m(r, c) += XPoints(i) ^ (r + c)
                Next
            Next
            For i As Integer = 0 To XPoints.Length - 1
                m(r, n + 1) += YPoints(i) * XPoints(i) ^ r
            Next
        Next
        ' Each pivot column is cleared in every other row, not just those below, so the matrix
        ' ends diagonal and no back-substitution is needed.
        For p As Integer = 0 To n
            Dim best As Integer = p
            For r As Integer = p + 1 To n
                If Math.Abs(m(r, p)) > Math.Abs(m(best, p)) Then best = r
            Next
            For c As Integer = 0 To n + 1
                Dim t As Double = m(p, c) : m(p, c) = m(best, c) : m(best, c) = t
            Next
            For r As Integer = 0 To n
                If r <> p AndAlso m(p, p) <> 0 Then
                    Dim f As Double = m(r, p) / m(p, p)
                    For c As Integer = p To n + 1
                        m(r, c) -= f * m(p, c)
                    Next
                End If
            Next
        Next
        ReDim Coefficients(n)
        For r As Integer = 0 To n
            ' Coefficients(r) multiplies x^r.
            Coefficients(r) = If(m(r, r) = 0, 0, m(r, n + 1) / m(r, r))
        Next
    End Sub

    Public Function getValue(ByVal x As Double) As Double
        If Coefficients Is Nothing Then Fit()
        Dim y As Double = 0
        ' This is Horner evaluation from the highest power down. Coefficients 1, 2, 3 at x = 2
        ' give (3·2 + 2)·2 + 1 = 17.
        For i As Integer = Coefficients.Length - 1 To 0 Step -1
            y = y * x + Coefficients(i)
        Next
        Return y
    End Function

    ''' <summary>
    ''' Points come out evenly spaced in descending x, like the other smoothers.
    ''' </summary>
    Public Sub getValues(ByVal NoOfPoints As Integer, ByRef xAxis() As Double, ByRef yAxis() As Double, Optional ByVal minX As Double = Double.MinValue, Optional ByVal maxX As Double = Double.MaxValue) Implements Smoothing.getValues
        ' setValues must run first. The range is the span of the data, narrowed by minX only when
        ' it is above the smallest x. maxX is used only when it was passed, is positive and is
        ' below the largest x.
        Dim first As Double = XPoints.Min(), last As Double = XPoints.Max()
        If minX > first Then first = minX
        If maxX <> Double.MaxValue AndAlso maxX > 0 AndAlso maxX < last Then last = maxX
        ReDim xAxis(NoOfPoints - 1)
        ReDim yAxis(NoOfPoints - 1)
        Dim delta As Double = (last - first) / (NoOfPoints - 1)
        For i As Integer = 0 To NoOfPoints - 1
            ' i = 0 gives last. With first 0, last 10 and three points, x comes out 10, 5, 0.
            xAxis(i) = first + delta * (NoOfPoints - 1 - i)
            yAxis(i) = getValue(xAxis(i))
        Next
    End Sub
End Class
