''' <summary>
''' One-dimensional minimisation.
''' </summary>
Public Class Optimisation

    ''' <summary>
    ''' Brent's method: golden-section steps mixed with parabolic interpolation. Returns the x in
    ''' [a, b] where f is least, to within tol, after at most maxIter steps.
    ''' </summary>
    Public Shared Function Brent(ByVal f As Func(Of Double, Double), ByVal a As Double, ByVal b As Double, Optional ByVal tol As Double = 0.00000000001, Optional ByVal maxIter As Integer = 100) As Double
        ' The golden-section fraction, (3 − √5)/2: a golden step moves this share of the way from
        ' x toward the far end of the larger segment.
        Const CGold As Double = 0.381966011250105
        ' The bounds may come in either order; everything below needs a ≤ b.
        If a > b Then
            Dim t As Double = a : a = b : b = t
        End If
        ' x is the best point so far, w the second best, and v the previous w. All three start at
        ' one golden point, so a = 0 and b = 10 give x ≈ 3.82.
        Dim x As Double = a + CGold * (b - a), w As Double = x, v As Double = x
        Dim fx As Double = f(x), fw As Double = fx, fv As Double = fx
        Dim d As Double = 0, e As Double = 0
        For iter As Integer = 1 To maxIter
            Dim xm As Double = 0.5 * (a + b)
            ' The small absolute term keeps tol1 above zero, so a minimum at x = 0 still
            ' converges.
            Dim tol1 As Double = tol * Math.Abs(x) + 0.0000000001, tol2 As Double = 2 * tol1
            ' max(x − a, b − x) equals |x − xm| + (b − a)/2, so this test stops the loop once both
            ' ends lie within tol2 of x.
            If Math.Abs(x - xm) <= tol2 - 0.5 * (b - a) Then Exit For
            Dim golden As Boolean = True
            If Math.Abs(e) > tol1 Then
                ' Parabola through x, w and v.
                Dim r As Double = (x - w) * (fx - fv)
                Dim q As Double = (x - v) * (fx - fw)
                Dim p As Double = (x - v) * q - (x - w) * r
                q = 2 * (q - r)
                If q > 0 Then p = -p
                q = Math.Abs(q)
                ' The parabolic step is taken only if it lands inside (a, b) and is shorter than
                ' half the step before last, so steps keep shrinking. Otherwise the golden step
                ' below is used.
                If Math.Abs(p) < Math.Abs(0.5 * q * e) AndAlso p > q * (a - x) AndAlso p < q * (b - x) Then
                    e = d
                    d = p / q
                    Dim u0 As Double = x + d
                    ' A trial point within tol2 of either bound becomes a tol1 step toward the
                    ' midpoint.
                    If u0 - a < tol2 OrElse b - u0 < tol2 Then d = If(xm >= x, tol1, -tol1)
                    golden = False
                End If
            End If
            If golden Then
                e = If(x >= xm, a - x, b - x)
                d = CGold * e
            End If
            ' f is never evaluated closer than tol1 to x, because points that close cannot be told
            ' apart.
            Dim u As Double = If(Math.Abs(d) >= tol1, x + d, x + If(d >= 0, tol1, -tol1))
            Dim fu As Double = f(u)
            ' A point at least as good becomes the new x, and the bracket shrinks to the side of
            ' the old x that holds u.
            If fu <= fx Then
                If u >= x Then a = x Else b = x
                v = w : fv = fw : w = x : fw = fx : x = u : fx = fu
            Else
                ' A worse point becomes the new bound on its side, and it may still replace w or v
                ' for the next parabola.
                If u < x Then a = u Else b = u
                If fu <= fw OrElse w = x Then
                    v = w : fv = fw : w = u : fw = fu
                ElseIf fu <= fv OrElse v = x OrElse v = w Then
                    v = u : fv = fu
                End If
            End If
        Next
        ' If maxIter runs out before the test above passes, the best point found so far is
        ' returned.
        Return x
    End Function
End Class
