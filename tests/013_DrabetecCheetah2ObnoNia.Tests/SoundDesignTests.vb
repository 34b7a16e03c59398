Imports Drabetec.Cheetah2
Imports Drabetec.Cheetah2.ObnoNia
Imports Drabetec.Cheetah2.ObnoNia.dbRALVOTROTableAdapters
Imports Xunit

Public Class SoundDesignTests
    Public Sub New()
        TestDatabase.Use()
    End Sub

    ''' <summary>
    ''' A fan giving 90 dB at 63 Hz falling to 67 dB at 8 kHz into 2 m of 500 x 500 mm duct and an unlined mitre bend,
    ''' out of a 500 x 500 mm outlet flush with a surface into a 5 x 4 x 3 m room (T 0.6 s, half
    ''' the sound to the room and half to the outlet, listener at 2 m), NR35 required. The duct
    ''' corrections are read as 005 reads them: the table value times the length in mm.
    ''' </summary>
    Private Shared Function Design() As RALVOTROFan
        Dim fan As New RALVOTROFan
        fan.SoundDesign = New SoundDesign With {.OutletWidthMM = 500, .OutletHeightMM = 500, .RoomSizeWidthM = 5, .RoomSizeLengthM = 4, .RoomSizeHeightM = 3,
            .ReverberationTimeS = 0.6, .SoundReachingRoomPC = 50, .SoundReachingOutletPC = 50, .DistanceToListenerM = 2,
            .OutletType = Constants.OutletType.FlushWithSurface, .RequiredNoiseRatingCriteria = "NR35",
            .FanVolumeFlowM3S = 2.5, .MaxPressurePa = 150, .DuctWidthOrDiameterAtAttenuatorMM = 800, .DuctHeightAtAttenuatorMM = 600}
        fan.SoundDesign.FanSWLdB = {90, 89, 87, 85, 82, 78, 73, 67}
        Using ta As New tNoiseRatingCriterionTableAdapter
            Dim nr = ta.GetData().FindByfRating("NR35")
            fan.SoundDesign.RequireddB = {nr.f63, nr.f125, nr.f250, nr.f500, nr.f1k, nr.f2k, nr.f4k, nr.f8k}
        End Using
        For Each part In {New DuctWorkSection With {.DuctType = Constants.DuctType.UnlinedStaightDuct, .SubDuctType = Constants.SubDuctType.Rectangular, .DuctWidth = 500, .DuctHeight = 500, .DuctLength = 2000},
                          New DuctWorkSection With {.DuctType = Constants.DuctType._90DegreeBend, .SubDuctType = Constants.SubDuctType.MitreBend_Unlined, .DuctWidth = 500, .DuctHeight = 500}}
            Using ta As New tSoundDesignDuctCorrectionsTableAdapter
                Dim row = ta.GetDataByDuctSection(part.DuctType, part.SubDuctType, part.DuctWidth)(0)
                part.CorrectionsdB = {row.f63, row.f125, row.f250, row.f500, row.f1000, row.f2000, row.f4000, row.f8000}
                If part.DuctLength > 0 Then part.CorrectionsdB = part.CorrectionsdB.Select(Function(c) c * part.DuctLength).ToArray()
            End Using
            fan.SoundDesign.AddDuctWorkSection(part)
        Next
        Return fan
    End Function

    ' 1 kHz: 82 dB less ducts 0.15 dB/m × 2 m + 3 dB bend = 3.3 dB; the 0.25 m² outlet takes the
    ' nearest end reflection row (0.2 m²), 0 dB. Lw leaving 78.7 dB.
    ' Reverberant 78.7 + 10 log 0.5 - 10 log 60 + 10 log 0.6 + 14 = 69.690 dB.
    ' Direct 78.7 + 10 log 0.5 - 10 log(4π · 2²) + 3 = 61.677 dB. Sum 70.327 dB; NR35 at 1 kHz is
    ' 39 dB, so 31.327 dB of treatment. At 63 Hz 90 dB less the 12 dB end reflection and 1.2 dB of
    ' duct give 68.427 dB, under NR35's 79 dB: no treatment.
    <Fact>
    Public Sub TreatmentPerBandForARoomAndTwoDuctSections()
        Dim fan = Design()
        Call New DataLayer().SoundDesignCalculateTreatment(fan, SelectedFans.Connection())
        With fan.SoundDesign.Calculations
            Assert.Equal("", .ErrorText)
            Assert.Equal(78.7, .SWLLeavingSystem(4), 4)
            Assert.Equal(69.69, .SPLReverberant(4), 3)
            Assert.Equal(61.677, .DirectSPL(4), 3)
            Assert.Equal(70.327, .ResultantSPL(4), 3)
            Assert.Equal(31.327, .TreatmentRequired(4), 3)
            Assert.Equal(-12, .OutletCorrections(0), 6)
            Assert.Equal(68.427, .ResultantSPL(0), 3)
            Assert.Equal(0, .TreatmentRequired(0))
        End With
    End Sub

    <Fact>
    Public Sub AnInputTheCalculationCannotUseGivesItsErrorText()
        Dim fan = Design()
        Dim dl As New DataLayer()
        dl.SoundDesignCalculateTreatment(fan, SelectedFans.Connection())
        Dim before As Double = fan.SoundDesign.Calculations.TreatmentRequired(4)
        fan.SoundDesign.ReverberationTimeS = 0
        dl.SoundDesignCalculateTreatment(fan, SelectedFans.Connection())
        Assert.Equal("The reverberation time must be greater than zero", fan.SoundDesign.Calculations.ErrorText)
        Assert.Equal(before, fan.SoundDesign.Calculations.TreatmentRequired(4))
        fan.SoundDesign.ReverberationTimeS = 0.6
        fan.SoundDesign.SoundReachingRoomPC = 120
        dl.SoundDesignCalculateTreatment(fan, SelectedFans.Connection())
        Assert.StartsWith("The percentages of sound", fan.SoundDesign.Calculations.ErrorText)
    End Sub

    ' 4 modules of 200 mm across the 800 mm duct, 600 mm high; 2.5 m³/s is 1.042 m³/s per module
    ' and metre of height, 5.21 m/s on the face.
    <Fact>
    Public Sub AttenuatorsThatMeetTheTreatment()
        Dim fan = Design()
        Dim dl As New DataLayer()
        dl.SoundDesignCalculateTreatment(fan, SelectedFans.Connection())
        dl.SoundDesignAttenuatorSelection(fan, SelectedFans.Connection())
        Dim found = fan.SoundDesign.Attenuators.Attenuators
        Assert.NotEmpty(found)
        For Each a In found
            Dim loss = {a.Attenuation63Hz, a.Attenuation125Hz, a.Attenuation250Hz, a.Attenuation500Hz, a.Attenuation1000Hz, a.Attenuation2000Hz, a.Attenuation4000Hz, a.Attenuation8000Hz}
            For i = 0 To 7
                Assert.True(loss(i) >= fan.SoundDesign.Calculations.TreatmentRequired(i))
            Next
            Assert.True(a.PressureLoss <= 150)
            Assert.True(a.Width <= 800)
        Next
        Dim first = found(0)
        Assert.Equal(800, first.Width)
        Assert.Equal(5.208, first.Velocity, 3)
        Assert.True(found.Zip(found.Skip(1), Function(x, y) x.Length <= y.Length).All(Function(ok) ok))
        fan.SoundDesign.Attenuators.ActiveAttenuator = first
        Assert.Same(first, fan.SoundDesign.Attenuators.ActiveAttenuator)

        ' A circular duct of 630 mm: of the cylindrical attenuators for 401 to 800 mm, the one
        ' diameter long without a pod gives only 2 dB at 125 Hz; with a pod (4 dB) and the two
        ' diameter long one meet the treatment.
        fan.SoundDesign.TypeOfAttenuator = Constants.AttenuatorType.Circular
        fan.SoundDesign.DuctWidthOrDiameterAtAttenuatorMM = 630
        fan.SoundDesign.Calculations.TreatmentRequired = {0, 4, 8, 10, 12, 10, 8, 5}
        dl.SoundDesignAttenuatorSelection(fan, SelectedFans.Connection())
        Assert.Null(fan.SoundDesign.Attenuators.ActiveAttenuator)
        Assert.Equal({630.0, 1260.0}, fan.SoundDesign.Attenuators.Attenuators.Select(Function(a) a.Length).ToArray())
    End Sub
End Class
