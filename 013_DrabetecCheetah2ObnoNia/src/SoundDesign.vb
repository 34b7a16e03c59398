''' <summary>
''' Room sound design for one fan: the outlet, the room and the listener, the fan's sound power per
''' octave band (63 Hz to 8 kHz, indexes 0 to 7), the level required in the room, the duct run, and
''' what DataLayer works out from them: the stages of the calculation and the attenuators that give
''' the treatment needed.
''' </summary>
<Serializable()>
Public Class SoundDesign
    Public OutletWidthMM As Double
    Public OutletHeightMM As Double
    Public RoomSizeWidthM As Double
    Public RoomSizeLengthM As Double
    Public RoomSizeHeightM As Double
    Public ReverberationTimeS As Double
    Public SoundReachingRoomPC As Double
    Public SoundReachingOutletPC As Double
    Public DistanceToListenerM As Double
    Public FanSWLdB(7) As Double
    Public RequireddB(7) As Double
    Public RequiredNoiseRatingCriteria As String
    Public OutletType As Constants.OutletType = Constants.OutletType.InFreeSpace
    Public TypeOfAttenuator As Constants.AttenuatorType = Constants.AttenuatorType.Rectangular
    Public DuctWidthOrDiameterAtAttenuatorMM As Double
    Public DuctHeightAtAttenuatorMM As Double
    Public FanVolumeFlowM3S As Double
    Public MaxPressurePa As Double
    Public DuctWorkSections As New List(Of DuctWorkSection)
    Public Calculations As New SoundDesignCalculations
    Public Attenuators As New SoundDesignAttenuators

    Public Function AddDuctWorkSection(ByVal Section As DuctWorkSection) As Integer
        DuctWorkSections.Add(Section)
        Section.Index = DuctWorkSections.Count - 1
        Return Section.Index
    End Function

    Public Sub ClearDuctWorkSection()
        DuctWorkSections.Clear()
    End Sub

    Public ReadOnly Property CountDuctWorkSection() As Integer
        Get
            Return DuctWorkSections.Count
        End Get
    End Property

    ''' <summary>
    ''' Each stage of the calculation per octave band, in the order the sound travels, and the
    ''' treatment (attenuation) the duct run still needs. ErrorText is "" when the calculation ran.
    ''' </summary>
    <Serializable()>
    Public Class SoundDesignCalculations
        Public ErrorText As String = ""
        Public TreatmentRequired(7) As Double
        Public OutletCorrections(7) As Double
        Public SWLLeavingSystem(7) As Double
        Public SoundReachingRoom(7) As Double
        Public RoomVolume(7) As Double
        Public Reverberation(7) As Double
        Public SPLReverberant(7) As Double
        Public SoundReachingOutlet(7) As Double
        Public SoundDistance(7) As Double
        Public OutletType(7) As Double
        Public DirectSPL(7) As Double
        Public ResultantSPL(7) As Double
    End Class

    ''' <summary>
    ''' The attenuators that meet the treatment, and the one chosen.
    ''' </summary>
    <Serializable()>
    Public Class SoundDesignAttenuators
        Public Attenuators As New List(Of Attenuator)
        Public ActiveAttenuator As Attenuator
    End Class
End Class
