''' <summary>
''' Piecewise-linear interpolation through the first N knots of a table; the arrays may hold
''' spare slots behind them. Outside the knots the first and last segments are extended.
''' </summary>
Module modSpline1D

    Public Class Spline1DInterpolant
        Friend X() As Double
        Friend Y() As Double
    End Class

    Public Sub Spline1DBuildLinear(ByVal X() As Double, ByVal Y() As Double, ByVal N As Int32, ByRef C As Spline1DInterpolant)
        C = New Spline1DInterpolant()
        ReDim C.X(N - 1)
        ReDim C.Y(N - 1)
        Array.Copy(X, C.X, N)
        Array.Copy(Y, C.Y, N)
    End Sub

    Public Function Spline1DCalc(ByVal C As Spline1DInterpolant, ByVal T As Double) As Double
        Dim i As Int32 = 0
        Do While i < C.X.Length - 2 AndAlso T > C.X(i + 1)
            i += 1
        Loop
        Return C.Y(i) + (C.Y(i + 1) - C.Y(i)) * (T - C.X(i)) / (C.X(i + 1) - C.X(i))
    End Function
End Module
