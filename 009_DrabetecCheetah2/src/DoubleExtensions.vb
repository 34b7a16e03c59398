Module DoubleExtensions
    ' Note that ^ is vb for x to the power of y.  Log10 is log of base 10
    <System.Runtime.CompilerServices.Extension()>
    Public Function RoundToSignificantDigits(ByVal d As Double, ByVal digits As Integer) As Double
        ' Log10(0) is negative infinity, so zero must return early.
        If d = 0 Then
            Return 0
        Else
            ' Example: 1234.5 with 2 digits gives scale 10^4, 0.12345 rounds to 0.12, result 1200.
            Dim scale As Double = Math.Pow(10, Math.Floor(Math.Log10(Math.Abs(d))) + 1)
            Return scale * Math.Round(d / scale, digits)
        End If
    End Function
End Module
