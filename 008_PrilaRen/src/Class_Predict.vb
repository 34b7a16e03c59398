''' <summary>
''' Interpolation over measured curves (air flow against pressure, power, noise...).
''' </summary>
Public Module Class_Predict
    ''' <summary>
    ''' Three-point Lagrange interpolation of y at t over the n points (x(i), y(i)), x rising:
    ''' the two points either side of t and the next point beyond the nearer of them are taken;
    ''' outside the range the end three extrapolate.
    ''' </summary>
    Public Function INLagrn3(ByVal n As Integer, ByVal x() As Double, ByVal y() As Double, ByVal t As Double) As Double
        If n < 1 Then Return 0
        If n = 1 Then Return y(0)
        If n = 2 Then Return y(0) + (y(1) - y(0)) * (t - x(0)) / (x(1) - x(0))
        Dim k As Integer = 0
        Do While k < n - 3 AndAlso t > x(k + 2)
            k += 1
        Loop
        If k < n - 3 AndAlso t - x(k + 1) > x(k + 2) - t Then k += 1
        Dim s As Double = 0
        For i As Integer = k To k + 2
            Dim p As Double = y(i)
            For j As Integer = k To k + 2
                If j <> i Then p *= (t - x(j)) / (x(i) - x(j))
            Next
            s += p
        Next
        Return s
    End Function
End Module

Public Class Interpolation
    Public Shared Function INLagrn3(ByVal n As Integer, ByVal x() As Double, ByVal y() As Double, ByVal t As Double) As Double
        Return Class_Predict.INLagrn3(n, x, y, t)
    End Function

    ''' <summary>
    ''' Least-squares polynomial of degree order over n points: a(0..order) with y = sum a(k)·(x-avgX)^k,
    ''' resid(i) the residual of point i.
    ''' </summary>
    Public Shared Sub LeastSquares(ByVal x() As Double, ByVal y() As Double, ByVal n As Integer, ByRef a() As Double, ByVal order As Integer, ByRef avgX As Double, ByRef resid() As Double)
        Dim m As Integer = order + 1
        avgX = 0
        For i As Integer = 0 To n - 1
            avgX += x(i) / n
        Next
        Dim g(m - 1, m) As Double
        For i As Integer = 0 To n - 1
            For r As Integer = 0 To m - 1
                For c As Integer = 0 To m - 1
                    g(r, c) += (x(i) - avgX) ^ (r + c)
                Next
                g(r, m) += y(i) * (x(i) - avgX) ^ r
            Next
        Next
        For p As Integer = 0 To m - 1
            For r As Integer = p + 1 To m - 1
                Dim f As Double = g(r, p) / g(p, p)
                For c As Integer = p To m
                    g(r, c) -= f * g(p, c)
                Next
            Next
        Next
        ReDim a(order)
        For r As Integer = m - 1 To 0 Step -1
            Dim s As Double = g(r, m)
            For c As Integer = r + 1 To m - 1
                s -= g(r, c) * a(c)
            Next
            a(r) = s / g(r, r)
        Next
        ReDim resid(n - 1)
        For i As Integer = 0 To n - 1
            Dim v As Double = 0
            For k As Integer = 0 To order
                v += a(k) * (x(i) - avgX) ^ k
            Next
            resid(i) = y(i) - v
        Next
    End Sub
End Class
