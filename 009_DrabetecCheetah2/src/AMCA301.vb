''' <summary>
''' Predicts a fan's eight-band sound power spectrum from a list of measured test spectra. Each test
''' spectrum and the fan's duty are scaled by fan laws to a reference fan of 1000 1/min and 508 mm.
''' The two test points that bracket the duty are picked and, optionally after a
''' blade-passage-frequency shift, interpolated band by band. The result is then scaled back to the
''' fan's own speed and diameter. CalculateAMCA301 stores the spectrum on the fan, while
''' GetCalculatedSpectrum returns it. The public Boolean fields, read on each call, switch the
''' optional steps and choose volume or pressure as the interpolation axis.
''' </summary>
Public Class AMCA301

    Public SpeedLogValue As Double = 55
    Public DiameterLogValue As Double = 70

    ''' <summary>
    ''' Divided by π·f·d in the end-correction formula, with d the inlet diameter divided by 25.4
    ''' and then by 12.
    ''' </summary>
    Private Const SpeedOfSound As Single = 1125.0! 'inch / s.
    ''' <summary>
    ''' Reference speed for fan-law scaling: test levels are reduced by 40·log10 of their speed
    ''' ratio to it, and the result is raised again by the fan's own ratio.
    ''' </summary>
    Private Const GeneralSpeed As Single = 1000.0! '1/min.
    ''' <summary>
    ''' Reference diameter: sound scales with 70·log10 of the diameter ratio, volume with its cube
    ''' and pressure with its square.
    ''' </summary>
    Private Const GeneralDiameter As Single = 508.0! 'mm.
    ''' <summary>
    ''' Per-band end corrections are computed only when this is set and the fan has a positive inlet
    ''' diameter; otherwise they stay zero and change nothing.
    ''' </summary>
    Public EndCorrection As Boolean = True
    ''' <summary>
    ''' Enables the blade-passage insertion, which also needs Fan.Blades above zero.
    ''' </summary>
    Public BPFCorrection As Boolean = True
    ''' <summary>
    ''' Exponent applied to the speed-of-sound ratio in the end-correction formula.
    ''' </summary>
    Private Const EndCorrectionFactor As Single = 1.88! 'Hardcoded only this table
    ''' <summary>
    ''' Axis for picking the two bracketing test points in CalculateAMCA301: volume when True,
    ''' pressure when False.
    ''' </summary>
    Public DeterminationVolume As Boolean = True
    ''' <summary>
    ''' Axis for the final interpolation between the two picked points, set independently of
    ''' DeterminationVolume.
    ''' </summary>
    Public InterpolateVolume As Boolean = True
    ''' <summary>
    ''' When True, the fan's wide-open volume is used as given, with no unit conversion, instead of
    ''' the selection volume converted to m³/s.
    ''' </summary>
    Public UseWOV As Boolean = False
    ''' <summary>
    ''' Only CalculateAMCA301 reads this: True stores the result as the fan's outlet spectrum, False
    ''' as its inlet spectrum.
    ''' </summary>
    Public CalculateOutlet As Boolean = False
    ''' <summary>
    ''' When True, the end correction is added to each test band before normalising; it is
    ''' subtracted from the output either way.
    ''' </summary>
    Public UseFirstStageER As Boolean = True

    Public Sub CalculateAMCA301(ByVal Fan As Fan, ByVal TestDet As ArrayList)

        If TestDet.Count = 0 Then Exit Sub

        'Begin Determination -----------------------------------------------------------------------------------------

        'Determination Base
        Dim DeterminationBase() As Double = {63.0! _
                                             , 125.0! _
                                             , 250.0! _
                                             , 500.0! _
                                             , 1000.0! _
                                             , 2000.0! _
                                             , 4000.0! _
                                             , 8000.0!}

        ' Per-band table indexed from 1: band J of a test spectrum is reduced by 10·log10 of entry
        ' J + 1. Entries 0 and 9 pad the table so the blade-passage insertion can move entries up
        ' one slot.
        Dim DeterminationSpeed() As Double = {0.0! _
                                              , 45.0! _
                                              , 90.0! _
                                              , 175.0! _
                                              , 355.0! _
                                              , 690.0! _
                                              , 1400.0! _
                                              , 2800.0! _
                                              , 5600.0! _
                                              , 5600.0!}

        ' Same values as DeterminationSpeed but never shifted, so the final add-back for each band
        ' slot uses the unshifted entries.
        Dim DeterminationBladePassageFrequency() As Double = {0.0! _
                                                              , 45.0! _
                                                              , 90.0! _
                                                              , 175.0! _
                                                              , 355.0! _
                                                              , 690.0! _
                                                              , 1400.0! _
                                                              , 2800.0! _
                                                              , 5600.0! _
                                                              , 5600.0!}

        'Fan Volume.
        Dim DeterminationVolume As Double
        ' Volume scales with speed times diameter cubed; e.g. 3 m³/s at 1500 1/min and 1016 mm
        ' becomes 3 / 1.5 / 8 = 0.25 m³/s on the reference fan.
        If Me.UseWOV = True Then
            DeterminationVolume = Fan.SelectionWideOpenVolume _
                                    / (Fan.SelectionSpeed / GeneralSpeed) _
                                    / ((Fan.Diameter / GeneralDiameter) ^ 3.0!)
        Else

            DeterminationVolume = ChangeVolumeUnit(Fan.SelectionVolume, _
                                                        Fan.SelectionInformation.VolumeUnit, _
                                                        Constants.VolumeUnit.vuM3S, _
                                                        Fan.SelectionInformation.VolumeType, _
                                                        Constants.VolumeType.vtActual, _
                                                        Fan.SelectionInformation.Conditions, _
                                                        Fan.SelectionInformation.IsEurovent) _
                                        / (Fan.SelectionSpeed / GeneralSpeed) _
                                        / ((Fan.Diameter / GeneralDiameter) ^ 3.0!)
        End If

        'Fan Pressure.
        Dim DeterminationPressure As Double = ChangePressureUnit(Fan.SelectionStaticPressure, _
                                                                      Fan.SelectionInformation.PressureUnit, _
                                                                      Constants.PressureUnit.puPa, _
                                                                      False) _
                                       / (Fan.SelectionSpeed / GeneralSpeed) ^ 2.0! _
                                       / (Fan.Diameter / GeneralDiameter) ^ 2.0!

        ' The pressure above is already divided by the squared speed and diameter ratios; this
        ' step scales it to 1.204 kg/m³, e.g. ×1.204 for a density of 1.0 kg/m³.
        DeterminationPressure *= (1.204 / ChangeDensityUnit(Fan.SelectionInformation.Conditions.CalculatedDensity, _
                                                            Fan.SelectionInformation.Conditions.DensityUnit, _
                                                            Constants.DensityUnit.duKgM3))

        'End Determination -------------------------------------------------------------------------------------------


        'Begin Conversion ---------------------------------------------------------------------------------------------

        Dim EndCorrectionData(DeterminationBase.Length - 1) As Single
        ' Each of the eight corrections is 10·log10(1 + (SpeedOfSound / (π·f·d))^1.88), since
        ' Exp(Log(x)·k) forms x^k and dividing by Log(10) gives log10. For a 508 mm inlet (d =
        ' 1.667), 63 Hz gives a ratio of 3.41 and about 10.4 dB, while 1000 Hz gives 0.215 and
        ' about 0.2 dB.
        If Me.EndCorrection = True And Fan.InletDiameter > 0.0! Then
            For I As Integer = 0 To EndCorrectionData.Length - 1
                EndCorrectionData(I) = _
                    CSng(10.0! * (Math.Log(1.0! + Math.Exp(Math.Log(SpeedOfSound / _
                                     (Math.PI * DeterminationBase(I) * (Fan.InletDiameter / 25.4 / 12.0!))) * EndCorrectionFactor)) / _
                                  Math.Log(10.0!)))
            Next
        End If

        Dim Spectrum(TestDet.Count - 1) As SoundSpectrum
        For I As Integer = 0 To TestDet.Count - 1
            Dim Sp As SoundSpectrum = CType(TestDet(I), SoundSpectrum)
            ' A test spectrum recorded without a speed is treated as run at the selection speed.
            If Sp.Speed = 0.0! Then Sp.Speed = Fan.SelectionSpeed
            Spectrum(I) = New SoundSpectrum()
            ' Cloned so normalising leaves the test data's band levels as they were.
            Dim SpDBs() As Double = CType(Sp.dB.Clone(), Double())

            ' Expects at most eight levels per spectrum, matching EndCorrectionData; band J reads
            ' table entry J + 1.
            For J As Integer = 0 To SpDBs.Length - 1
                If Me.UseFirstStageER = True Then SpDBs(J) = SpDBs(J) + EndCorrectionData(J)
                ' Scales to the reference fan: a test at 1450 1/min and 508 mm loses
                ' 40·log10(1.45) ≈ 6.46 dB for speed and 0 dB for diameter, then the per-band
                ' table term.
                SpDBs(J) = SpDBs(J) _
                            - 40.0! * Math.Log10(Sp.Speed / GeneralSpeed) _
                            - 70.0! * Math.Log10(Sp.Diameter / GeneralDiameter) _
                            - 10.0! * Math.Log10(DeterminationSpeed(J + 1))

            Next

            ' Volume and pressure get the same fan-law scaling as the fan duty, so both sit on one
            ' axis for the pairing below.
            With Spectrum(I)
                .dB = CType(SpDBs.Clone(), Double())
                .Speed = GeneralSpeed
                .Diameter = GeneralDiameter
                .DeterminationVolume = Sp.DeterminationVolume _
                                        / (Sp.Speed / GeneralSpeed) _
                                        / ((Sp.Diameter / GeneralDiameter) ^ 3.0!)

                .DeterminationPressure = Sp.DeterminationPressure _
                                            / ((Sp.Speed / GeneralSpeed) ^ 2) _
                                            / ((Sp.Diameter / GeneralDiameter) ^ 2)


            End With

        Next

        'Interpolalate Volume.
        Dim SelectedSpectrum2 As SoundSpectrum = Nothing
        Dim SelectedSpectrum1 As SoundSpectrum = Nothing
        ' Keeps the first consecutive pair whose upper point exceeds the target, falling back to
        ' the last pair. With normalised volumes 2, 4, 6, a target of 5 picks (4, 6); a target of
        ' 7 also picks (4, 6) and 1 picks (2, 4), both extrapolating. This needs at least two
        ' spectra in ascending order, since with one spectrum both stay Nothing.
        For I As Integer = 1 To Spectrum.Length - 1
            ' Me. reaches the Boolean field, because the local DeterminationVolume holds the fan's
            ' normalised volume.
            If Me.DeterminationVolume = True Then
                If Spectrum(I).DeterminationVolume > DeterminationVolume _
                        Or I = Spectrum.Length - 1 Then
                    SelectedSpectrum2 = Spectrum(I)
                    SelectedSpectrum1 = Spectrum(I - 1)
                    Exit For
                Else
                    Continue For
                End If
            Else
                If Spectrum(I).DeterminationPressure > DeterminationPressure _
                        Or I = Spectrum.Length - 1 Then

                    SelectedSpectrum2 = Spectrum(I)
                    SelectedSpectrum1 = Spectrum(I - 1)
                    Exit For
                Else
                    Continue For
                End If
            End If
        Next

        ' Eleven slots: bands go to 1..8, leaving slot 0 and slots 9..10 for the blade-passage
        ' insertion and its end points.
        Dim DeterminationDBs1(10) As Double
        Dim DeterminationDBs2(10) As Double
        For I As Integer = 1 To 8
            DeterminationDBs1(I) = SelectedSpectrum1.dB(I - 1)
            DeterminationDBs2(I) = SelectedSpectrum2.dB(I - 1)
        Next

        ' Results for the eight bands sit in slots 1..8 to match the slot layout above; slot 0 is
        ' not written.
        Dim CalculatedDBs1(8) As Double
        Dim CalculatedDBs2(8) As Double

        ' Inserts the blade-passage frequency as an extra point on a speed-relative frequency
        ' axis, then reads the test levels off that axis at the selection speed.
        If Fan.Blades > 0 And Me.BPFCorrection = True Then

            ' The first test spectrum's speed stands for all of them, already replaced by the
            ' selection speed if it had none.
            Dim Speed As Double = CType(TestDet(0), SoundSpectrum).Speed
            ' Blade-passage frequency in Hz, e.g. 10 blades at 1450 1/min give 241.7 Hz.
            Dim BPFerbr As Double = Fan.Blades _
                                    * Speed / 60

            ' Frequency axis relative to speed: 10 * log10(f / n) + 20. Example at 1000 1/min:
            ' 1000 Hz maps to 20 and 63 Hz maps to 8.0. Slots 0..10, as in DeterminationDBs1.
            Dim LinearBase(DeterminationBase.Length + 2) As Double
            ' Slot 0 sits at 0 so every positive position lies above it; slots 9 and 10 are filled
            ' after the insertion.
            LinearBase(0) = 0
            For I As Integer = 1 To 8
                LinearBase(I) = 10.0! * (Math.Log(DeterminationBase(I - 1) / Speed) / Math.Log(10.0)) + 20.0!
            Next
            LinearBase(9) = 0
            LinearBase(10) = 0

            ' BPFerbr / Speed equals Blades / 60, so this depends only on the blade count: 10
            ' blades give 10·log10(1/6) + 20 ≈ 12.2.
            Dim SpeedBPF As Double = 10.0! * (Math.Log(BPFerbr / Speed) / Math.Log(10.0)) + 20.0!


            Dim l As Integer = 0
            ' Finds the first slot at or above SpeedBPF. At 1450 1/min the 125 Hz and 250 Hz bands
            ' sit at about 9.4 and 12.4, so 12.2 gives l = 3.
            While SpeedBPF > LinearBase(l) And l < LinearBase.Length - 1
                l += 1
            End While
            ' Keeps slot 0 as the lower end so that l - 1 is always a valid slot.
            If l = 0 Then l = 1


            ' Moves slots l..8 up by one, so the band at slot 8 lands in 9 and slot l is freed; in
            ' the example the 250 Hz band moves to slot 4.
            For I As Integer = 9 To l Step -1
                LinearBase(I) = LinearBase(I - 1)
                DeterminationSpeed(I) = DeterminationSpeed(I - 1)

                DeterminationDBs1(I) = DeterminationDBs1(I - 1)
                DeterminationDBs2(I) = DeterminationDBs2(I - 1)
            Next
            LinearBase(l) = SpeedBPF
            DeterminationSpeed(l) = BPFerbr

            'Downward - Value
            DeterminationDBs1(0) = DeterminationDBs1(1)
            ' Slot 10 is placed where the line through slots 8 and 9 reaches 0 dB, and given level
            ' 0. Slot 0 copies the first band's level so readings below it stay flat.
            LinearBase(10) = LinearBase(8) + (LinearBase(9) - LinearBase(8)) * (DeterminationDBs1(8) / (DeterminationDBs1(8) - DeterminationDBs1(9)))
            DeterminationDBs1(10) = 0
            ' The inserted point repeats the level of the slot below, so the levels stay flat from
            ' that band up to the blade-passage frequency.
            DeterminationDBs1(l) = DeterminationDBs1(l - 1)
            DeterminationDBs2(0) = DeterminationDBs2(1)
            ' The second spectrum gets the same end points, and LinearBase(10) is recomputed from
            ' its levels.
            LinearBase(10) = LinearBase(8) + (LinearBase(9) - LinearBase(8)) * (DeterminationDBs2(8) / (DeterminationDBs2(8) - DeterminationDBs2(9)))
            DeterminationDBs2(10) = 0
            DeterminationDBs2(l) = DeterminationDBs2(l - 1)


            ' The same axis at the selection speed, so test bands can be read off at the fan's
            ' speed. Bands occupy slots 1..8, as in the other band arrays.
            Dim SpeedLogCalculated(DeterminationBase.Length) As Double
            ' At a selection speed of 2900 1/min, for example, every band sits about 3.0 lower
            ' than at a test speed of 1450.
            For I As Integer = 1 To 8
                SpeedLogCalculated(I) = 10.0! * (Math.Log(DeterminationBase(I - 1) / Fan.SelectionSpeed) / Math.Log(10.0)) + 20.0!
            Next


            ' For each band, finds the first of slots 0..8 at or above its position and
            ' interpolates between that slot and the one below; positions beyond slot 8 extend the
            ' line through slots 7 and 8. At equal test and selection speeds each band hits its
            ' own shifted slot exactly and keeps its level.
            For I As Integer = 1 To 8
                Dim J As Integer = 0
                While SpeedLogCalculated(I) > LinearBase(J) And J < 8
                    J += 1
                End While
                ' J stays 0 only for a position at or below 0; slot 1 then pairs with slot 0,
                ' whose copied level keeps the result flat.
                If J = 0 Then J = 1

                ' Linear in the axis position: exactly at LinearBase(J) the result is
                ' DeterminationDBs1(J), and at LinearBase(J - 1) it is DeterminationDBs1(J - 1).
                CalculatedDBs1(I) = DeterminationDBs1(J) _
                                    + (((DeterminationDBs1(J - 1) - DeterminationDBs1(J)) _
                                    * (SpeedLogCalculated(I) - LinearBase(J))) _
                                    / (LinearBase(J - 1) - LinearBase(J)))

                CalculatedDBs2(I) = DeterminationDBs2(J) _
                                    + (((DeterminationDBs2(J - 1) - DeterminationDBs2(J)) _
                                    * (SpeedLogCalculated(I) - LinearBase(J))) _
                                    / (LinearBase(J - 1) - LinearBase(J)))

            Next


        Else
            ' Without the insertion, both test spectra are used band for band.
            For I As Integer = 1 To 8
                CalculatedDBs1(I) = DeterminationDBs1(I)
                CalculatedDBs2(I) = DeterminationDBs2(I)
            Next

        End If

        Dim InterpolatedDBs(8) As Double

        ' Interpolates between the two picked points on volume: volumes 4 and 6, a target of 5 and
        ' levels of 80 and 84 dB give 84 - 1·4/2 = 82 dB. The two points must differ on the chosen
        ' axis, or the division is by zero.
        If Me.InterpolateVolume = True Then
            For I As Integer = 1 To 8
                InterpolatedDBs(I) = CalculatedDBs2(I) _
                                      - ((SelectedSpectrum2.DeterminationVolume - DeterminationVolume) _
                                      * (CalculatedDBs2(I) - CalculatedDBs1(I)) _
                                      / (SelectedSpectrum2.DeterminationVolume - SelectedSpectrum1.DeterminationVolume))
            Next
        Else
            ' Same interpolation on normalised pressure against the density-corrected target.
            For I As Integer = 1 To 8
                InterpolatedDBs(I) = CalculatedDBs2(I) _
                                      - ((SelectedSpectrum2.DeterminationPressure - DeterminationPressure) _
                                      * (CalculatedDBs2(I) - CalculatedDBs1(I)) _
                                      / (SelectedSpectrum2.DeterminationPressure - SelectedSpectrum1.DeterminationPressure))
            Next
        End If

        Dim CalculatedDBs(8) As Double
        ' Reverses the normalisation at the fan's own speed and diameter, adding back the per-band
        ' term from the unshifted table; 1450 1/min and 508 mm add 6.46 dB plus that term.
        For I As Integer = 1 To 8
            CalculatedDBs(I) = InterpolatedDBs(I) + 40.0! * Math.Log10(Fan.SelectionSpeed / GeneralSpeed) _
                                                  + 70.0! * Math.Log10(Fan.Diameter / GeneralDiameter) _
                                                  + 10.0! * Math.Log10(DeterminationBladePassageFrequency(I))
        Next




        'End Calculation ----------------------------------------------------------------------------------------------

        Dim Spec As New SoundSpectrum
        With Spec
            .Speed = Fan.SelectionSpeed
            ' The diameter is rounded to a whole number here.
            .Diameter = CInt(Fan.Diameter)
            .SoundUnit = Constants.SoundUnit.SoundPowerLw
            .Description = "Linear Sound Spectrum Lw"
            .Distance = Fan.SelectionInformation.SoundDistance
            .DistanceUnit = Fan.SelectionInformation.SoundDistanceUnit
        End With
        For I As Integer = 0 To 7
            Spec.dB(I) = CalculatedDBs(I + 1) - EndCorrectionData(I)

        Next

        If Me.CalculateOutlet Then
            Fan.OutletSpectrum = Spec
        Else
            Fan.InletSpectrum = Spec
        End If

    End Sub

    ''' <summary>
    ''' Runs the same steps as CalculateAMCA301 but returns the spectrum instead of storing it, and
    ''' returns Nothing for an empty list. Fan pressure comes from SelectionPressure, scaled by 1.2
    ''' over the density as stored. Test points are always paired on volume, and CalculateOutlet is
    ''' not read.
    ''' </summary>
    Public Function GetCalculatedSpectrum(ByVal Fan As Fan, ByVal TestDet As ArrayList) As SoundSpectrum

        If TestDet.Count = 0 Then Return Nothing

        'Begin Determination -----------------------------------------------------------------------------------------

        'Determination Base
        Dim DeterminationBase() As Double = {63.0! _
                                             , 125.0! _
                                             , 250.0! _
                                             , 500.0! _
                                             , 1000.0! _
                                             , 2000.0! _
                                             , 4000.0! _
                                             , 8000.0!}

        Dim DeterminationSpeed() As Double = {0.0! _
                                              , 45.0! _
                                              , 90.0! _
                                              , 175.0! _
                                              , 355.0! _
                                              , 690.0! _
                                              , 1400.0! _
                                              , 2800.0! _
                                              , 5600.0! _
                                              , 5600.0!}

        Dim DeterminationBladePassageFrequency() As Double = {0.0! _
                                                              , 45.0! _
                                                              , 90.0! _
                                                              , 175.0! _
                                                              , 355.0! _
                                                              , 690.0! _
                                                              , 1400.0! _
                                                              , 2800.0! _
                                                              , 5600.0! _
                                                              , 5600.0!}

        'Fan Volume.
        Dim DeterminationVolume As Double
        If Me.UseWOV = True Then
            DeterminationVolume = Fan.SelectionWideOpenVolume _
                                    / (Fan.SelectionSpeed / GeneralSpeed) _
                                    / ((Fan.Diameter / GeneralDiameter) ^ 3.0!)
        Else
            DeterminationVolume = ChangeVolumeUnit(Fan.SelectionVolume, _
                                                        Fan.SelectionInformation.VolumeUnit, _
                                                        Constants.VolumeUnit.vuM3S, _
                                                        Fan.SelectionInformation.VolumeType, _
                                                        Constants.VolumeType.vtActual, _
                                                        Fan.SelectionInformation.Conditions, _
                                                        Fan.SelectionInformation.IsEurovent) _
                                        / (Fan.SelectionSpeed / GeneralSpeed) _
                                        / ((Fan.Diameter / GeneralDiameter) ^ 3.0!)
        End If

        'Fan Pressure.
        Dim DeterminationPressure As Double = ChangePressureUnit(Fan.SelectionPressure, _
                                                                      Fan.SelectionInformation.PressureUnit, _
                                                                      Constants.PressureUnit.puPa, _
                                                                      False) _
                                       / (Fan.SelectionSpeed / GeneralSpeed) ^ 2.0! _
                                       / (Fan.Diameter / GeneralDiameter) ^ 2.0!

        DeterminationPressure *= (1.2 / Fan.SelectionInformation.Conditions.CalculatedDensity)

        'End Determination -------------------------------------------------------------------------------------------


        'Begin Conversion ---------------------------------------------------------------------------------------------

        Dim EndCorrectionData(DeterminationBase.Length - 1) As Single
        If Me.EndCorrection = True And Fan.InletDiameter > 0.0! Then
            For I As Integer = 0 To EndCorrectionData.Length - 1
                EndCorrectionData(I) = _
                    CSng(10.0! * (Math.Log(1.0! + Math.Exp(Math.Log(SpeedOfSound / _
                                     (Math.PI * DeterminationBase(I) * (Fan.InletDiameter / 25.4 / 12.0!))) * EndCorrectionFactor)) / _
                                  Math.Log(10.0!)))
            Next
        End If

        Dim Spectrum(TestDet.Count - 1) As SoundSpectrum
        For I As Integer = 0 To TestDet.Count - 1
            Dim Sp As SoundSpectrum = CType(TestDet(I), SoundSpectrum)
            If Sp.Speed = 0.0! Then Sp.Speed = Fan.SelectionSpeed

            Spectrum(I) = New SoundSpectrum()
            Dim SpDBs() As Double = CType(Sp.dB.Clone(), Double())

            For J As Integer = 0 To SpDBs.Length - 1
                If Me.UseFirstStageER = True Then SpDBs(J) = SpDBs(J) + EndCorrectionData(J)

                ' Only speed and diameter are scaled out here; the per-band table term is still
                ' added when scaling back.
                SpDBs(J) = SpDBs(J) _
                            - 40.0! * Math.Log10(Sp.Speed / GeneralSpeed) _
                            - 70.0! * Math.Log10(Sp.Diameter / GeneralDiameter)

            Next

            With Spectrum(I)
                .dB = CType(SpDBs.Clone(), Double())
                .Speed = GeneralSpeed
                .Diameter = GeneralDiameter
                .DeterminationVolume = Sp.DeterminationVolume _
                                        / (Sp.Speed / GeneralSpeed) _
                                        / ((Sp.Diameter / GeneralDiameter) ^ 3.0!)

                .DeterminationPressure = Sp.DeterminationPressure _
                                            / ((Sp.Speed / GeneralSpeed) ^ 2) _
                                            / ((Sp.Diameter / GeneralDiameter) ^ 2)


            End With

        Next

        'Interpolalate Volume.
        Dim SelectedSpectrum2 As SoundSpectrum = Nothing
        Dim SelectedSpectrum1 As SoundSpectrum = Nothing
        ' Pairs on volume whatever the DeterminationVolume flag says, with the same
        ' first-exceeding rule and last-pair fallback.
        For I As Integer = 1 To Spectrum.Length - 1
            If Spectrum(I).DeterminationVolume > DeterminationVolume _
                    Or I = Spectrum.Length - 1 Then
                SelectedSpectrum2 = Spectrum(I)
                SelectedSpectrum1 = Spectrum(I - 1)
                Exit For
            End If
        Next

        Dim DeterminationDBs1(10) As Double
        Dim DeterminationDBs2(10) As Double
        For I As Integer = 1 To 8
            DeterminationDBs1(I) = SelectedSpectrum1.dB(I - 1)
            DeterminationDBs2(I) = SelectedSpectrum2.dB(I - 1)
        Next

        Dim CalculatedDBs1(8) As Double
        Dim CalculatedDBs2(8) As Double

        ' Blade-passage insertion and read-off follow the same slot layout and rules as in
        ' CalculateAMCA301.
        If Fan.Blades > 0 And Me.BPFCorrection = True Then

            Dim Speed As Double = CType(TestDet(0), SoundSpectrum).Speed
            Dim BPFerbr As Double = Fan.Blades * (Speed / 60)


            Dim LinearBase(DeterminationBase.Length + 2) As Double
            LinearBase(0) = 0
            For I As Integer = 1 To 8
                LinearBase(I) = 10.0! * (Math.Log(DeterminationBase(I - 1) / Speed) / Math.Log(10.0)) + 20.0!
            Next
            LinearBase(9) = 0
            LinearBase(10) = 0

            Dim SpeedBPF As Double = 10.0! * (Math.Log(BPFerbr / Speed) / Math.Log(10.0)) + 20.0!


            Dim l As Integer = 0
            While SpeedBPF > LinearBase(l) And l < LinearBase.Length - 1
                l += 1
            End While
            If l = 0 Then l = 1


            For I As Integer = 9 To l Step -1
                LinearBase(I) = LinearBase(I - 1)
                DeterminationSpeed(I) = DeterminationSpeed(I - 1)

                DeterminationDBs1(I) = DeterminationDBs1(I - 1)
                DeterminationDBs2(I) = DeterminationDBs2(I - 1)
            Next
            LinearBase(l) = SpeedBPF
            DeterminationSpeed(l) = BPFerbr

            'Downward - Value
            DeterminationDBs1(0) = DeterminationDBs1(1)
            LinearBase(10) = LinearBase(8) + (LinearBase(9) - LinearBase(8)) * (DeterminationDBs1(8) / (DeterminationDBs1(8) - DeterminationDBs1(9)))
            DeterminationDBs1(10) = 0
            DeterminationDBs1(l) = DeterminationDBs1(l - 1)
            DeterminationDBs2(0) = DeterminationDBs2(1)
            LinearBase(10) = LinearBase(8) + (LinearBase(9) - LinearBase(8)) * (DeterminationDBs2(8) / (DeterminationDBs2(8) - DeterminationDBs2(9)))
            DeterminationDBs2(10) = 0
            DeterminationDBs2(l) = DeterminationDBs2(l - 1)


            Dim SpeedLogCalculated(DeterminationBase.Length) As Double
            For I As Integer = 1 To 8
                SpeedLogCalculated(I) = 10.0! * (Math.Log(DeterminationBase(I - 1) / Fan.SelectionSpeed) / Math.Log(10)) + 20.0!
            Next


            For I As Integer = 1 To 8
                Dim J As Integer = 0
                While SpeedLogCalculated(I) > LinearBase(J) And J < 8
                    J += 1
                End While
                If J = 0 Then J = 1

                CalculatedDBs1(I) = DeterminationDBs1(J) _
                                    + (((DeterminationDBs1(J - 1) - DeterminationDBs1(J)) _
                                    * (SpeedLogCalculated(I) - LinearBase(J))) _
                                    / (LinearBase(J - 1) - LinearBase(J)))

                CalculatedDBs2(I) = DeterminationDBs2(J) _
                                    + (((DeterminationDBs2(J - 1) - DeterminationDBs2(J)) _
                                    * (SpeedLogCalculated(I) - LinearBase(J))) _
                                    / (LinearBase(J - 1) - LinearBase(J)))

            Next


        Else
            For I As Integer = 1 To 8
                CalculatedDBs1(I) = DeterminationDBs1(I)
                CalculatedDBs2(I) = DeterminationDBs2(I)
            Next

        End If

        Dim InterpolatedDBs(8) As Double

        ' InterpolateVolume still chooses the axis; when it is False, the pressure target is the
        ' one built from SelectionPressure.
        If Me.InterpolateVolume = True Then
            For I As Integer = 1 To 8
                InterpolatedDBs(I) = CalculatedDBs2(I) _
                                      - ((SelectedSpectrum2.DeterminationVolume - DeterminationVolume) _
                                      * (CalculatedDBs2(I) - CalculatedDBs1(I)) _
                                      / (SelectedSpectrum2.DeterminationVolume - SelectedSpectrum1.DeterminationVolume))
            Next
        Else
            For I As Integer = 1 To 8
                InterpolatedDBs(I) = CalculatedDBs2(I) _
                                      - ((SelectedSpectrum2.DeterminationPressure - DeterminationPressure) _
                                      * (CalculatedDBs2(I) - CalculatedDBs1(I)) _
                                      / (SelectedSpectrum2.DeterminationPressure - SelectedSpectrum1.DeterminationPressure))
            Next
        End If

        Dim CalculatedDBs(8) As Double
        For I As Integer = 1 To 8
            CalculatedDBs(I) = InterpolatedDBs(I) + 40.0! * Math.Log10(Fan.SelectionSpeed / GeneralSpeed) _
                                                  + 70.0! * Math.Log10(Fan.Diameter / GeneralDiameter) _
                                                  + 10.0! * Math.Log10(DeterminationBladePassageFrequency(I))
        Next

        Dim Spec As New SoundSpectrum
        With Spec
            .Speed = Fan.SelectionSpeed
            .Diameter = CInt(Fan.Diameter)
            .SoundUnit = Constants.SoundUnit.SoundPowerLw
            .Description = "Linear Sound Spectrum Lw"
            .Distance = Fan.SelectionInformation.SoundDistance
            .DistanceUnit = Fan.SelectionInformation.SoundDistanceUnit
        End With
        For I As Integer = 0 To 7
            Spec.dB(I) = CalculatedDBs(I + 1) - EndCorrectionData(I)
        Next

        Return Spec

    End Function

End Class
