Imports Drabetec.Cheetah2
Imports Drabetec.Cheetah2.ObnoNia
Imports Xunit

''' <summary>Values the selection and the drive selection work out for each fan, as 005's lists show them.</summary>
Public Class SelectedFanValuesTests

    ' SFP (W/l/s = kW per m³/s) is the fan's absorbed power over the motor's efficiency at that
    ' load, per m³/s.
    <Fact>
    Public Sub SpecificFanPowerFromEachFansOwnPower()
        Dim o = RunSelection(BeltInfo(2.5, 700, "BDB"))
        Assert.True(o.Count > 1)
        For Each f In o.Selected
            Assert.True(f.Energy.MotorEfficiency > 0 And f.Energy.MotorEfficiency < 100)
            Assert.Equal(f.SelectionPower / (f.Energy.MotorEfficiency / 100) / 2.5, f.SelectionSpecificFanPower, 6)
        Next
    End Sub

    ' The motor is chosen in kW whatever unit the power is shown in: BDB630 S2 at 8000 cfm, 1.5 in wg
    ' absorbs 6.34 kW (8.50 hp) and takes a 7.5 kW motor, with the same service factor and SFP.
    <Fact>
    Public Sub SameMotorServiceFactorAndSFPInKWAndInHp()
        Dim fans As New List(Of RALVOTROFan)
        For Each unit In {Constants.PowerUnit.pukW, Constants.PowerUnit.puHP}
            Dim info = BeltInfo(8000, 1.5, "BDB")
            info.VolumeUnit = Constants.VolumeUnit.vuCFM
            info.PressureUnit = Constants.PressureUnit.puInwg
            info.PowerUnit = unit
            fans.Add(RunSelection(info).Selected.First(Function(f) f.SKU = "BDB630" And f.FanStyle = "S2"))
        Next
        Assert.Equal(8.5, fans(1).SelectionPower, 2)
        Assert.All(fans, Sub(f) Assert.Equal(7.5, f.Motors.ActiveMotor.RatedPower))
        Assert.Equal(fans(0).ServiceFactor, fans(1).ServiceFactor, 6)
        Assert.Equal(fans(0).SelectionSpecificFanPower, fans(1).SelectionSpecificFanPower, 6)
    End Sub

    ' The motor's rating is the catalogue's 2.2 kW (tMotors.fRating is REAL).
    <Fact>
    Public Sub MotorRatingAsInTheCatalogue()
        Dim fan = RunSelection(BeltInfo(1.5, 700, "BDB")).Selected.First(Function(f) f.SKU = "BDB630")
        Assert.Equal(2.2, fan.Motors.ActiveMotor.RatedPower)
    End Sub

    ' Deflection 16 mm per metre of span; starting torque JTotal · ω / t at the motor's speed, t
    ' the start time asked, else 10 s.
    <Fact>
    Public Sub BeltDeflectionFollowsTheSpanAndStartingTorqueTheInertia()
        Dim fan = BDB630()
        Call New DataLayer().DriveSelection(fan, SelectedFans.Connection(), New DriveInformation With {.BearingLoad = Constants.BearingLoad.Medium})
        For Each d In fan.Drives.List
            Dim omega As Double = 2 * Math.PI * d.MotorSpeed / 60
            Dim span As Double = Math.Sqrt(d.ActualCentres ^ 2 - ((d.FanPulleySize - d.MotorPulleySize) / 2) ^ 2)
            Assert.Equal(0.016 * span, d.BeltDeflection, 3)
            Assert.True(d.JTotal > 0)
            Assert.Equal(d.JTotal * omega / 10, d.StartingTorque, 3)
        Next
        Call New DataLayer().DriveSelection(fan, SelectedFans.Connection(), New DriveInformation With {.BearingLoad = Constants.BearingLoad.Medium, .StartTime = 4})
        Dim first = fan.Drives.Item(0)
        Assert.Equal(first.JTotal * 2 * Math.PI * first.MotorSpeed / 60 / 4, first.StartingTorque, 3)
    End Sub
End Class
