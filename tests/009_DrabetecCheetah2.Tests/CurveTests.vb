Imports Drabetec.Cheetah2
Imports Xunit

Public Class CurveSmoothingTests
    ' Test points of p = 1000 - 40 Q² at Q = 4, 3.5 ... 1, smoothed to 13 points (0.25 apart).
    Private Shared Function Smoothed(Method As Smoothing.Method, Optional Resolution As Integer = 13) As Curve
        Dim c As New Curve
        c.TestVolume = {4, 3.5, 3, 2.5, 2, 1.5, 1}
        c.TestPressure = c.TestVolume.Select(Function(v) 1000 - 40 * v * v).ToArray
        c.TestPower = c.TestVolume.Select(Function(v) 1 + v).ToArray
        CurveSmoothing.SmoothCurve(c, Resolution, Method, 2)
        Return c
    End Function

    <Fact>
    Public Sub NoneCopiesTheTestPoints()
        Dim c = Smoothed(Smoothing.Method.None)
        Assert.Equal(c.TestPressure, c.Pressure)
        Assert.NotSame(c.TestPressure, c.Pressure)
    End Sub

    ' Natural cubic spline through the points: 436.5865 at 3.75 (worked out separately), the test
    ' points themselves at 3.5 and 1; power (linear in Q) stays exact.
    <Fact>
    Public Sub CubicSplinePassesThroughThePoints()
        Dim c = Smoothed(Smoothing.Method.CubicSpline)
        Assert.Equal(13, c.Volume.Length)
        Assert.Equal(3.75, c.Volume(1), 9)
        Assert.Equal(436.5865385, c.Pressure(1), 6)
        Assert.Equal(510, c.Pressure(2), 6)
        Assert.Equal(960, c.Pressure(12), 6)
        Assert.Equal(4.75, c.Power(1), 9)
    End Sub

    <Fact>
    Public Sub CatmullRomPassesThroughThePoints()
        Dim c = Smoothed(Smoothing.Method.CatmullRom)
        Assert.Equal(13, c.Volume.Length)
        Assert.Equal(3.5, c.Volume(2), 9)
        Assert.Equal(510, c.Pressure(2), 6)
        Assert.InRange(c.Pressure(1), 360, 510)
    End Sub

    ' Order 2 fits the parabola exactly: 1000 - 40 · 3.75² = 437.5.
    <Fact>
    Public Sub PolynomialOfOrderTwoFitsAParabola()
        Dim c = Smoothed(Smoothing.Method.Polynomial)
        Assert.Equal(437.5, c.Pressure(1), 6)
        Assert.Equal(937.5, c.Pressure(11), 6)
    End Sub

    ' 13 points over 7 give 2 per segment: 6 · 2 + 1 points on the curve, the last input point
    ' left off, in reverse input order (30 give 5 per segment: 31 points, 30 returned). Between
    ' the points it runs inside the data.
    <Fact>
    Public Sub BezierKeepsToTheSegments()
        Dim c = Smoothed(Smoothing.Method.Bezier)
        Assert.Equal(12, c.Volume.Length)
        Assert.Equal(4, c.Volume(11), 9)
        Assert.Equal(360, c.Pressure(11), 9)
        Assert.Equal(1.5, c.Volume(1), 9)
        Assert.InRange(c.Pressure(10), 360, 510)
        Assert.Equal(30, Smoothed(Smoothing.Method.Bezier, 30).Volume.Length)
    End Sub
End Class

Public Class InterpolationTests
    ' Halfway between 20° and 30°: every point is the mean of the two curves.
    <Fact>
    Public Sub PitchAngleLinearBlendsTwoCurves()
        Dim a = MakeCurve(1450, 630), b = MakeCurve(1450, 630)
        a.PitchAngle1 = 30 : b.PitchAngle1 = 20
        b.Volume = b.Volume.Select(Function(v) v * 0.8).ToArray
        b.Pressure = b.Pressure.Select(Function(v) v * 0.64).ToArray
        Dim c = Interpolation.InterpolateCurve(a, b, 25)
        Assert.Equal((4 + 3.2) / 2, c.Volume(0), 9)
        Assert.Equal((300 + 192) / 2, c.Pressure(0), 9)
        Assert.Equal(3.0, c.Power(0), 9)
        Assert.Throws(Of Exception)(Function() Interpolation.InterpolateCurve(a, New Curve With {.Volume = {1.0}, .PitchAngle1 = 20}, 25))
    End Sub

    ' Given only the fan, the two curves either side of the target are used: 10° / 500 mm at 4,
    ' 20° / 630 mm at 8 and 30° / 800 mm at 16 m³/s give 6 halfway between the first two.
    <Fact>
    Public Sub FanCurvesEitherSideOfTheTargetAreUsed()
        Dim f As New Fan
        For Each k In {1, 2, 3}
            Dim c = MakeCurve(1450, {500, 630, 800}(k - 1))
            c.PitchAngle1 = 10 * k
            c.Volume = c.Volume.Select(Function(v) v * 2 ^ (k - 1)).ToArray
            f.Curves.Add(c)
        Next
        Assert.Equal(6, Interpolation.InterpolateCurve(Nothing, Nothing, 15, Fan:=f).Volume(0), 9)
        Assert.Equal(6, Interpolation.InterpolateCurveDiameter(Nothing, Nothing, 565, Fan:=f).Volume(0), 9)
    End Sub
End Class

Public Class ImpellerScalingTests
    ' One test: plain fan laws from 710 to 630 mm: Q × (630/710)³, p × (630/710)², P × (630/710)⁵.
    <Fact>
    Public Sub OneTestScalesByFanLaws()
        Dim above As New Curves
        above.Add(MakeCurve(1450, 710))
        Dim r = New ImpellerScaling(above).Calculate(630, 1450)
        Assert.Equal(630, r(0).Diameter)
        Assert.Equal(2.79451596, r(0).Volume(0), 7)
        Assert.Equal(236.203134, r(0).Pressure(0), 5)
        Assert.Equal(1.65018357, r(0).Power(0), 7)
    End Sub

    ' A test of one curve has no pitch angles to step between: with a stepping it stays that
    ' one curve, scaled as above.
    <Fact>
    Public Sub OneCurveIsKeptWhenStepping()
        Dim above As New Curves
        above.Add(MakeCurve(1450, 710))
        Dim r = New ImpellerScaling(above).Calculate(630, 1450, TargetStepping:=5)
        Assert.Equal(1, r.Count)
        Assert.Equal(2.79451596, r(0).Volume(0), 7)
    End Sub

    ' Tests at 710 and 560 mm: each is first scaled to 630 mm, then blended at
    ' (630 - 560) / (710 - 560) = 0.4667: 4 · 1.423828 + (4 · 0.698660 - 4 · 1.423828) · 0.4667.
    <Fact>
    Public Sub TwoTestsAreBlendedByDiameter()
        Dim above As New Curves, below As New Curves
        above.Add(MakeCurve(1450, 710))
        below.Add(MakeCurve(1450, 560))
        Dim r = New ImpellerScaling(above, below).Calculate(630, 1450)
        Assert.Equal(1, r.Count)
        Assert.Equal(4.34160745, r(0).Volume(0), 7)
        Assert.Equal(312.728129, r(0).Pressure(0), 5)
    End Sub

    ' A scaler made in fan-law mode moves the curves it normalises to the target diameter.
    <Fact>
    Public Sub FanLawModeSetsTheNewDiameter()
        Dim curves As New Curves
        curves.Add(MakeCurve(1450, 710))
        Dim scaler As New ImpellerScaling(ImpellerScaleMode:=ImpellerScaling.eImpellerScaleMode.eFanLaws)
        scaler.NormaliseCurves(curves, 630, 0, 1450)
        Assert.Equal(630, curves(0).Diameter)
        Assert.Equal(2.79451596, curves(0).Volume(0), 7)
    End Sub
End Class
