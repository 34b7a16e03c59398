Imports Drabetec.Cheetah2
Imports Drabetec.Cheetah2.ObnoNia
Imports Xunit

Public Class DriveTests

    ' BDB630 at about 1112 rpm from a 1455 rpm 4 kW motor: ratio 1.31.
    <Fact>
    Public Sub BeltDrivesForABeltDrivenFan()
        Dim fan = BDB630()
        Dim motor = CType(fan.Motors.ActiveMotor, RALVOTROMotor)
        Dim n = New DataLayer().DriveSelection(fan, SelectedFans.Connection(), New DriveInformation With {.BearingLoad = Constants.BearingLoad.Medium})
        Assert.True(n > 0)
        Assert.Equal(n, fan.Drives.Count)
        Assert.Same(fan.Drives.Item(0), fan.Drives.ActiveDrive)
        For Each d In fan.Drives.List
            Assert.InRange(motor.RatedSpeed * d.MotorPulleySize / d.FanPulleySize, fan.SelectionSpeed * 0.97, fan.SelectionSpeed * 1.03)
            Assert.True(d.NumberBelts * d.RatedPower >= motor.RatedPower)
            Assert.True((d.NumberBelts - 1) * d.RatedPower < motor.RatedPower)
            ' The belt is a standard length and the centres give it back.
            Assert.Equal(d.BeltLength, 2 * d.ActualCentres + Math.PI * (d.FanPulleySize + d.MotorPulleySize) / 2 + (d.FanPulleySize - d.MotorPulleySize) ^ 2 / (4 * d.ActualCentres), 1)
            Assert.Equal("4kW 4P 112", d.MotorFrame)
            Assert.True(d.OperatingHoursL10 > 0)
        Next
        Assert.True(fan.DriveLoss > 0)

        ' Asking for 600 000 hours of L10 bearing life leaves none.
        Assert.Equal(0, New DataLayer().DriveSelection(fan, SelectedFans.Connection(), New DriveInformation With {.BearingLoad = Constants.BearingLoad.Medium, .L10_Life = 600000}))
        Assert.Equal("No belt drive found for the fan and motor", fan.Drives.RejectionString)
    End Sub

    <Fact>
    Public Sub NoneForADirectDriveFan()
        Dim info = BeltInfo(2.5, 700, "ANA")
        info.Construction = Nothing
        info.DriveType = Constants.DriveType.Direct
        info.SelectionType = Constants.SelectionType.UserDefined
        Dim fan = RunSelection(info).Result
        Assert.Equal(0, New DataLayer().DriveSelection(fan, SelectedFans.Connection(), New DriveInformation))
        Assert.Equal(0, fan.Drives.Count)
        Assert.Null(fan.Drives.ActiveDrive)
    End Sub
End Class

Public Class IsolatorTests

    ' Fan 100 kg at its CW90 centre of gravity (346, 315) mm, motor 40 kg there too (no drive),
    ' base 20 kg at the middle of a 1000 x 800 mm frame: together 160 kg at (365.25, 325.625),
    ' u = 0.36525, v = 0.40703. Loads A 160(1-u)(1-v) = 60.22, B 160u(1-v) = 34.65, C 160uv =
    ' 23.79, D 160(1-u)v = 41.34 kg. 1112.3 rpm is 18.54 Hz; 90 % isolation needs fn = 18.54 / √11
    ' = 5.589 Hz, 248.5 / 5.589² = 7.95 mm: the 25 mm springs, 90 kg at A and 45 kg elsewhere.
    <Fact>
    Public Sub LoadOnEachPointAndAnIsolatorForEach()
        Dim fan = BDB630()
        Dim info As New IsolatorInformation With {.UserDefinedChanges = True, .UseStandardIsolatorPositions = True,
            .WeightBareFan = 100, .WeightMotor = 40, .WeightFanBase = 20, .PointXPtC = 1000, .PointYPtC = 800}
        Assert.Equal(4, New DataLayer().IsolatorSelection(fan, SelectedFans.Connection(), info))
        With fan.Isolators
            Assert.Same(info, .IsolatorInformation)
            Assert.Equal(60.22, .OperatingLoad_OpA, 2)
            Assert.Equal(34.65, .OperatingLoad_OpB, 2)
            Assert.Equal(23.79, .OperatingLoad_OpC, 2)
            Assert.Equal(41.34, .OperatingLoad_OpD, 2)
            Assert.Equal(7.95, .MinimumDeflection, 2)
            Dim row = .List.Single(Function(i) i.IsolatorText = "Isolator")
            Assert.IsType(Of IsolatorSP)(row)
            Assert.Equal({"SM25-90", "SM25-45", "SM25-45", "SM25-45"}, {row.PtA, row.PtB, row.PtC, row.PtD})
            Assert.Equal("60.2", .List.Single(Function(i) i.IsolatorText = "Load").PtA)
        End With
    End Sub

    <Fact>
    Public Sub AHandingWithoutACentreOfGravityGivesNoIsolators()
        Dim fan = BDB630()
        CType(fan.SelectionInformation, RALVOTROSelectionInformation).Handing = Constants.FanHanding.CW180
        Assert.Equal(0, New DataLayer().IsolatorSelection(fan, SelectedFans.Connection(), New IsolatorInformation))
        Assert.Equal("No centre of gravity for the fan and its handing", fan.Isolators.List.Single().IsolatorText)
    End Sub
End Class
