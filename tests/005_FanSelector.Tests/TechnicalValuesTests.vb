Imports Drabetec.Cheetah2
Imports Drabetec.Cheetah2.ObnoNia
Imports Xunit

''' <summary>
''' Values of the technical screen for a duty in m³/h (the selection screen's default unit): the
''' sound tab's volume in m³/s, the copied performance points in their headings' units, and the
''' maximum power in the selection's power unit.
''' </summary>
Public Class TechnicalValuesTests

    ' BDB 630/S1 at 9000 m³/h = 2.5 m³/s, NR65, listener at 8 m, a 600 x 400 mm attenuator.
    <Fact>
    Public Sub AttenuatorsAreListedForADutyInCubicMetresPerHour()
        Dim technical As frmTechnical = TechnicalTests.Open(Bdb630At9000())
        technical.btnSound.PerformClick()
        Application.DoEvents()
        Assert.Equal(2.5D, technical.txtVolume.Value)

        For Each box As KeyValuePair(Of DevExpress.XtraEditors.CalcEdit, Decimal) In New Dictionary(Of DevExpress.XtraEditors.CalcEdit, Decimal) From {
                {technical.txtOutletWidth, 400}, {technical.txtOutletHeight, 300}, {technical.txtRoomSizeWidth, 5}, {technical.txtRoomSizeHeight, 3},
                {technical.txtRoomSizeLength, 4}, {technical.txtSoundReachingRoom, 100}, {technical.txtReverberationTime, 1},
                {technical.txtSoundReachingOutlet, 100}, {technical.txtDistanceToListener, 8}, {technical.txtAttenuatorWidthOrDiameter, 600}, {technical.txtAttenuatorHeight, 400}}
            box.Key.Value = box.Value
        Next
        technical.ddlNoiseRatingCriterion.EditValue = "NR65"
        ' The duct added last works out the treatment and enables Select Attenuators.
        technical.txtDuctWidth.Value = 400
        technical.txtDuctHeight.Value = 300
        technical.txtDuctLength.Value = 2
        technical.btnAddDuct.PerformClick()
        technical.btnSelection.PerformClick()
        Assert.NotEqual(0, technical.tlAttenuators.Nodes.Count)
        ' 2.5 m³/s through the attenuator's face.
        Dim first As Attenuator = DirectCast(technical.tlAttenuators.Nodes(0).Tag, Attenuator)
        Assert.Equal(2.5 / (first.Width / 1000 * first.Height / 1000), first.Velocity, 6)
    End Sub

    <Fact>
    Public Sub CopiedPerformancePointsAreInTheUnitsOfTheirHeadings()
        Dim fan As RALVOTROFan = Bdb630At9000()
        Dim technical As frmTechnical = TechnicalTests.Open(fan)
        Dim modals As New Program.Modals
        modals.Run(Sub() technical.btnCopyPerformancePoints.PerformClick())
        Assert.Equal({"Performance Points copied to clipboard"}, modals.Messages.ToArray())
        Dim lines As String() = Clipboard.GetText().Split({vbCrLf}, StringSplitOptions.None)
        Assert.Equal("Volume (m³/h)" & vbTab & "Pressure (Pa)" & vbTab & "Power (kW)" & vbTab & "Efficiency (%)", lines(0))
        ' The first point by the fan laws from the curve's speed to the fan's (within the density's 2 %).
        Dim curve As Curve = DirectCast(fan, Fan).Curves.SelectedCurve
        Dim ratio As Double = fan.SelectionSpeed / curve.Speed
        Dim first As String() = lines(1).Split(CChar(vbTab))
        Assert.InRange(CDbl(first(0)), curve.Volume(0) * 3600 * ratio * 0.98, curve.Volume(0) * 3600 * ratio * 1.02)
        Assert.InRange(CDbl(first(1)), curve.Pressure(0) * ratio * ratio * 0.98, curve.Pressure(0) * ratio * ratio * 1.02)
    End Sub

    ' Power in hp: the fan's maximum power, 77.5 kW in the data, shows and prints as 104 hp; the
    ' copied rating of its 4 kW motor as 5.36 hp.
    <Fact>
    Public Sub MaximumPowerIsShownInHorsepower()
        Dim fan As RALVOTROFan = Bdb630At9000(Constants.PowerUnit.puHP)
        Dim technical As frmTechnical = TechnicalTests.Open(fan)
        Assert.Equal("104 hp", technical.lblMaxAbsorbedPowerValue.Text)
        Dim modals As New Program.Modals
        modals.Run(Sub() technical.btnCopyTechnical.PerformClick())
        Assert.Contains(vbTab & "5.36 hp" & vbTab, Clipboard.GetText())
        Assert.Contains("104 hp", PrintTests.Print(fan, Sub(options) options.chkPrintTechnical.Checked = True).Item2)
    End Sub

    ''' <summary>BDB 630/S1 selected as the centrifugal screen asks for it, for 9000 m³/h at 700 Pa static.</summary>
    Private Shared Function Bdb630At9000(Optional ByVal powerUnit As Constants.PowerUnit = Constants.PowerUnit.pukW) As RALVOTROFan
        Return TechnicalTests.SelectedFans(Constants.MotorPosition.Z, 9000, Constants.VolumeUnit.vuM3H, powerUnit).Single(Function(f) f.FullDescription = "BDB 630/S1 (I)")
    End Function

End Class
