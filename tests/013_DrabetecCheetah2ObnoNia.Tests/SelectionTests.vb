Imports Drabetec.Cheetah2
Imports Drabetec.Cheetah2.ObnoNia
Imports Xunit

Public Class SelectionTests

    ' BDB and FDA single scroll: 16 candidates (4 BDB sizes × 3 styles, 2 FDA sizes × 2 styles).
    <Fact>
    Public Sub SelectsFansForADuty()
        Dim o = RunSelection(BeltInfo(2.5, 700, "BDB", "FDA"))
        Assert.Equal(16, o.Selected.Count + o.Rejected.Count)
        Assert.Equal(o.Selected.Count, o.Count)
        Assert.True(o.Count >= 8)
        For Each f In o.Selected
            Assert.Equal(2.5, f.SelectionVolume, 3)
            Assert.Equal(700, f.SelectionPressure, 0)
            Assert.InRange(f.SelectionSpeed, f.MinimumSpeed, f.MaximumSpeed)
            ' The smallest motor that gives the power plus 10 %.
            Assert.True(f.Motors.ActiveMotor.RatedPower >= f.SelectionPower * 1.1)
            Assert.Equal(4, f.Motors.ActiveMotor.Poles)
            Assert.True(f.OutletSpectrum.dB(0) > 0 And f.SelectiondB > 0)
            Assert.True(f.ErPCompliance.ErPComplient2015 Or f.ErPCompliance.ErPExempt)
        Next
        Assert.Same(o.Selected(0), o.Result)

        ' BDB400 cannot reach the duty; BDB500 needs about 1929 rpm, above style S1's 1612.
        Dim small = o.Rejected.Where(Function(f) f.SKU = "BDB400").ToList()
        Assert.Equal(3, small.Count)
        Assert.All(small, Sub(f) Assert.Equal(900, f.RejectionResult))
        Dim s1 = o.Rejected.Single(Function(f) f.SKU = "BDB500")
        Assert.Equal("S1", s1.FanStyle)
        Assert.Equal(2000, s1.RejectionResult)
        Assert.StartsWith("2000 - No Suitable Class Found For Operating Speed (1929)", s1.RejectionText)
        Assert.Contains(o.Selected, Function(f) f.SKU = "BDB500" And f.FanStyle = "S2")
    End Sub

    <Fact>
    Public Sub NoFanForAnImpossibleDuty()
        Dim o = RunSelection(BeltInfo(50, 3000, "BDB", "FDA"))
        Assert.Equal(0, o.Count)
        Assert.Empty(o.Selected)
        Assert.Null(o.Result)
        Assert.All(o.Rejected, Sub(f) Assert.Equal(900, f.RejectionResult))
    End Sub

    <Fact>
    Public Sub NoMotorOfTheBrandRejectsWith7000()
        Dim info = BeltInfo(2.5, 700, "BDB")
        info.MotorBrand = "Unknown Motor"
        Dim o = RunSelection(info)
        Assert.Equal(0, o.Count)
        Dim f = o.Rejected.First(Function(x) x.SKU = "BDB630")
        Assert.Equal(7000, f.RejectionResult)
        Assert.Equal("7000 - No Motor Found", f.RejectionText)
    End Sub

    ' Direct drive runs at the motor's 1440 rpm and picks the blade angle: ANA630 meets the duty
    ' on its 25° curve; ANA500 is too small at any angle.
    <Fact>
    Public Sub DirectDriveAxialAtFixedSpeed()
        Dim info = BeltInfo(2.5, 700, "ANA")
        info.Construction = Nothing
        info.DriveType = Constants.DriveType.Direct
        info.SelectionType = Constants.SelectionType.UserDefined
        Dim o = RunSelection(info)
        Dim f = Assert.Single(o.Selected)
        Assert.Equal("ANA630", f.SKU)
        Assert.Equal(1440, f.SelectionSpeed)
        Assert.Equal(25, f.SelectionPitchAngle)
        Assert.Equal("ANA 630 / 25°", f.FullDescription)
        Assert.Equal("4kW 4P 112", f.Motors.ActiveMotor.Description)
        Assert.Equal(910, o.Rejected.Single().RejectionResult)
    End Sub

    ' Twin scroll BDB has S1 (class I), S2 (II) and S3 (III, not standard): from style S2 and class II
    ' up only S2 is left, and S3 joins it when non-standard fans are included. Four sizes each.
    <Fact>
    Public Sub MinimumStyleClassAndStandardNarrowTheCandidates()
        Dim info = BeltInfo(2.5, 700, "BDB")
        info.Construction = "TwinScroll"
        info.MinStyle = "S2"
        info.MinClass = "II"
        Dim o = RunSelection(info, False)
        Assert.Equal(4, o.Count)
        Assert.All(o.Selected, Sub(f) Assert.Equal("S2", f.FanStyle))
        info.IncludeNonStandard = True
        o = RunSelection(info, False)
        Assert.Equal({"S2", "S3"}, o.Selected.Select(Function(f) f.FanStyle).Distinct().ToArray())
        Assert.Equal(8, o.Count)
        Assert.False(o.Selected.First(Function(f) f.FanStyle = "S3").Standard)
    End Sub

    ' 005's system balance asks for one model by group and size, without the aerodynamic pass.
    <Fact>
    Public Sub SelectsOneModelForTheSystemBalance()
        Dim info As New RALVOTROSelectionInformation
        info.SKUSpecified = "BDB" & "500"
        info.FanGroups = New ArrayList From {"BDB"}
        info.FanType = Constants.FanType.Centrifugal
        Dim o = RunSelection(info, False)
        ' Every style of every construction, none rejected.
        Assert.Equal({"S1", "S2", "S3"}, o.Selected.Select(Function(f) f.FanStyle).Distinct().ToArray())
        Assert.Equal(9, o.Count)
        Assert.Empty(o.Rejected)
        Dim fan = o.Result
        Assert.Equal("BDB500", fan.SKU)
        Assert.Equal(500, fan.Diameter)
        Assert.Equal(1450, fan.TestSpeed)
        Assert.Equal(Constants.FanType.Centrifugal, fan.FanType)
        ' One test curve, volume from high to low.
        Dim c = fan.Curves(0)
        Assert.Equal(10, c.Volume.Length)
        Assert.True(c.Volume.Zip(c.Volume.Skip(1), Function(a, b) a > b).All(Function(x) x))

        Dim balance As New SystemBalance With {.BaseFan = fan}
        Dim point = balance.AddInterestPoint()
        Assert.NotSame(fan, point)
        Assert.Equal("BDB500", point.SKU)
        balance.AddInterestPoint()
        Assert.Equal(2, balance.InterestPoints.Count)
        balance.RemoveInterestPoint(point)
        Assert.Equal(1, balance.InterestPoints.Count)
        Assert.NotSame(point, balance.InterestPoints.Item(0))
        balance.BaseFan = o.Selected(1)
        Assert.Equal(0, balance.InterestPoints.Count)
    End Sub

    <Fact>
    Public Sub ProjectAndErPDebugText()
        Dim fan = BDB630()
        Dim project As New Project With {.Name = "Plant room", .QuoteNumber = "Q-101"}
        project.Add(fan)
        Assert.Equal(1, project.Count)
        Assert.Equal("BDB 630/S1 (I)", CType(project.Item(0), RALVOTROFan).FullDescription)
        Assert.Same(fan, project.FindByGuid(New Guid(fan.Guid)))

        Dim text As String = DataLayer.ShowErPDebug(fan)
        Assert.Contains("ErP Compliance Debugging Information", text)
        Assert.Contains("Fan SKU: " & vbTab & vbTab & vbTab & vbTab & "BDB630", text)

        ' A class without a style still follows the description.
        fan.FanStyle = ""
        Assert.Equal("BDB 630 (I)", fan.FullDescription)
    End Sub
End Class
