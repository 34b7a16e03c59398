Imports Drabetec.Cheetah2
Imports Xunit

Public Class SoundSpectrumTests
    ' Flat 80 dB sound power at 1450 rpm, asked as sound pressure at 725 rpm and 3 m in a free
    ' field: each band 80 - 50 log 2 - 10 log(4π · 3²) = 44.414 dB, overall + 10 log 8.
    <Fact>
    Public Sub PowerToPressureAtAnotherSpeedAndDistance()
        Dim s As New SoundSpectrum With {.Speed = 1450, .dB = {80, 80, 80, 80, 80, 80, 80, 80}}
        Dim r = s.CalculateSpectrum(Constants.SoundUnit.SoundPressureLp, 725, 3, Constants.DistanceUnit.duM, SoundSpectrum.eDirectivityConstant.Q1)
        Assert.Equal(44.413976, r.dB(0), 5)
        Assert.Equal(53.444876, r.Overall, 5)
        Assert.Equal(80, s.dB(0))
    End Sub

    ' Sound pressure stored at 1 m over a hemisphere (D2) is 10 log(4π / 2) = 7.9818 dB below the
    ' power, whatever directivity the call asks for. A-weighting is added to the result even where
    ' ApplyAWeight is False: 80 - 26.2 in the 63 Hz band.
    <Fact>
    Public Sub PressureToPowerWithItsOwnDirectivityAndAWeighting()
        Dim s As New SoundSpectrum(Constants.SoundUnit.SoundPressureLp) With {.Distance = 1, .DirectivityConstant = SoundSpectrum.eDirectivityConstant.D2, .dB = {80, 80, 80, 80, 80, 80, 80, 80}}
        Assert.Equal(87.981799, s.CalculateSpectrum(Constants.SoundUnit.SoundPowerLw, DirectivityConstant:=SoundSpectrum.eDirectivityConstant.Q1).dB(0), 5)
        Dim w As New SoundSpectrum With {.ApplyAWeight = False, .dB = {80, 80, 80, 80, 80, 80, 80, 80}}
        Assert.Equal(53.8, w.CalculateSpectrum(Constants.SoundUnit.SoundPowerLwA).dB(0), 9)
    End Sub

    ' A-weighting -26.2 ... -1.1 on a flat 80 dB spectrum: 10 log Σ 10^((80 + w) / 10) = 86.987.
    <Fact>
    Public Sub AWeightedOverall()
        Dim s As New SoundSpectrum With {.dB = {80, 80, 80, 80, 80, 80, 80, 80}}
        Assert.Equal(86.987131, s.Overall(Constants.SoundUnit.dBA), 5)
    End Sub
End Class

Public Class AMCA301Tests
    ' Without end or blade-passing corrections, two test spectra at the fan's own speed and size,
    ' 2 and 3 m³/s, put the selection at 2.5 m³/s halfway between them.
    <Fact>
    Public Sub SoundIsInterpolatedBetweenTestSpectraByVolume()
        Dim f = MakeFan()
        f.SelectionVolume = 2.5 : f.SelectionStaticPressure = 700
        Dim tests As New ArrayList From {
            New SoundSpectrum With {.Speed = 1450, .Diameter = 630, .DeterminationVolume = 2, .dB = {90, 88, 86, 84, 82, 80, 78, 76}},
            New SoundSpectrum With {.Speed = 1450, .Diameter = 630, .DeterminationVolume = 3, .dB = {94, 92, 90, 88, 86, 84, 82, 80}}}
        Dim amca As New AMCA301
        amca.CalculateAMCA301(f, tests)
        Assert.Equal({92.0, 90, 88, 86, 84, 82, 80, 78}, f.InletSpectrum.dB.Select(Function(d) Math.Round(d, 6)).ToArray)
        Assert.Equal(1450, f.InletSpectrum.Speed)
    End Sub

    ' Ten blades at the test speed: the blade-passing point (241.7 Hz) goes in between the 125 and
    ' 250 Hz bands, and every band is read back at the same speed, so the spectrum stays the same.
    <Fact>
    Public Sub BladePassingCorrectionAtTheTestSpeedKeepsTheSpectrum()
        Dim f = MakeFan()
        f.SelectionVolume = 2.5 : f.SelectionStaticPressure = 700 : f.Blades = 10
        Dim tests As New ArrayList From {
            New SoundSpectrum With {.Speed = 1450, .Diameter = 630, .DeterminationVolume = 2, .dB = {90, 88, 86, 84, 82, 80, 78, 76}},
            New SoundSpectrum With {.Speed = 1450, .Diameter = 630, .DeterminationVolume = 3, .dB = {94, 92, 90, 88, 86, 84, 82, 80}}}
        Call New AMCA301().CalculateAMCA301(f, tests)
        Assert.Equal({92.0, 90, 88, 86, 84, 82, 80, 78}, f.InletSpectrum.dB.Select(Function(d) Math.Round(d, 6)).ToArray)
    End Sub
End Class

Public Class AMCAFanClassTests
    ' Single-width airfoil: the class 0 line runs from 12.6 m/s, 375 Pa to 9 m/s, 750 Pa, so at
    ' 10 m/s it allows 645.8 Pa; class 1 (16.3, 625)-(11.7, 1250) allows 1250 Pa (its line gives
    ' 1481 Pa there, capped at PMax); class 5 stops at 6975 Pa.
    <Fact>
    Public Sub LowestClassWhoseLineIsAboveTheDuty()
        Dim f As New Fan With {.SelectionVelocity = 10, .SelectionStaticPressure = 600}
        Assert.Equal(AMCAFanClass.eAMCAFanClass.Class0, AMCAFanClass.CalculateClass(f, Constants.BlowerType.SWSI_AF))
        f.SelectionStaticPressure = 700
        Assert.Equal(AMCAFanClass.eAMCAFanClass.Class1, AMCAFanClass.CalculateClass(f, Constants.BlowerType.SWSI_AF))
        f.SelectionStaticPressure = 1300
        Assert.Equal(AMCAFanClass.eAMCAFanClass.Class2, AMCAFanClass.CalculateClass(f, Constants.BlowerType.SWSI_AF))
        f.SelectionStaticPressure = 7000
        Assert.Equal(AMCAFanClass.eAMCAFanClass.Undefined, AMCAFanClass.CalculateClass(f, Constants.BlowerType.SWSI_AF))
        Assert.Equal(AMCAFanClass.eAMCAFanClass.Undefined, AMCAFanClass.CalculateClass(f, Constants.BlowerType.Undefined))
    End Sub
End Class
