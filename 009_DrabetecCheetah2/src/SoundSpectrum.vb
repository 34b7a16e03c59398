' Holds an eight-band sound spectrum together with its unit, measuring distance and scaling
' settings, and converts it between A-weighted and unweighted forms and between power and
' pressure. Overall sums the bands on an energy basis after any change in weighting, and when
' going from power to pressure it subtracts a distance term. The shared Overall overload applies
' only that distance step to a total that is already summed. CalculateSpectrum returns a converted
' copy: it takes the stored levels back to unweighted power, scales them for speed and diameter,
' then reapplies weighting and the pressure term for the requested unit. AWeight is only ever
' called on a cloned array, so the stored dB values stay untouched.
Imports System.Xml.Serialization

<Serializable()>
Public Class SoundSpectrum
    Public SoundSpectrumType As Constants.SoundType = Constants.SoundType.stNone

    Public Description As String
    ''' <summary>
    ''' Levels for eight bands, indices 0 to 7; every loop and AWeight assume exactly this length.
    ''' </summary>
    Public dB(7) As Double
    Public SoundUnit As Constants.SoundUnit = Constants.SoundUnit.SoundPowerLw
    Public Distance As Double = 3 ' in M
    Public DistanceUnit As Constants.DistanceUnit = Constants.DistanceUnit.duM
    ''' <summary>
    ''' Added to 20·log10(distance in metres) for OldMethod conversions; 11 is close to 10·log10(4π)
    ''' ≈ 10.99, the FreeField term at 1 m.
    ''' </summary>
    Public Propagation As Double = 11 ' SigNoise units
    Public Speed As Double
    Public Diameter As Integer
    Public Density As Double
    ''' <summary>
    ''' Slope per decade of speed ratio in CalculateSpectrum; with 50, halving the speed lowers
    ''' every band by 50·log10(2) ≈ 15.05 dB.
    ''' </summary>
    Public LogValue As Double = 50
    ''' <summary>
    ''' Slope per decade of diameter ratio; with 70, halving the diameter lowers every band by about
    ''' 21.07 dB.
    ''' </summary>
    Public DiameterLogValue As Double = 70
    Public DensityLogValue As Double = 20
    ''' <summary>
    ''' Directivity the stored levels were taken with; CalculateSpectrum uses it to turn a stored
    ''' pressure spectrum back into power.
    ''' </summary>
    Public DirectivityConstant As eDirectivityConstant = eDirectivityConstant.OldMethod
    Public DeterminationVolume As Double
    Public DeterminationPressure As Double
    Public ApplyAWeight = True
    Public SoundSuffixText As String ' used in node selection text
    Public TotaldB As String
    Public Tag As Double
    Public Sub New()
        ' default constructor
    End Sub

    Public Sub New(Unit As Constants.SoundUnit)
        Me.SoundUnit = Unit
    End Sub
    ''' <summary>
    ''' Bands at or below zero are treated as empty and left unchanged. Apply adds the weighting;
    ''' False removes it.
    ''' </summary>
    Private Sub AWeight(ByRef dB() As Double, Optional Apply As Boolean = True)
        If Apply Then
            '   apply A weight to octaves
            If dB(0) > 0 Then dB(0) = dB(0) - 26.2   '125
            If dB(1) > 0 Then dB(1) = dB(1) - 16.1
            If dB(2) > 0 Then dB(2) = dB(2) - 8.6
            If dB(3) > 0 Then dB(3) = dB(3) - 3.2
            If dB(4) > 0 Then dB(4) = dB(4) - 0 '1K
            If dB(5) > 0 Then dB(5) = dB(5) + 1.2
            If dB(6) > 0 Then dB(6) = dB(6) + 1
            If dB(7) > 0 Then dB(7) = dB(7) - 1.1
        Else
            If dB(0) > 0 Then dB(0) = dB(0) + 26.2
            If dB(1) > 0 Then dB(1) = dB(1) + 16.1
            If dB(2) > 0 Then dB(2) = dB(2) + 8.6
            If dB(3) > 0 Then dB(3) = dB(3) + 3.2
            If dB(4) > 0 Then dB(4) = dB(4) + 0 '1K
            If dB(5) > 0 Then dB(5) = dB(5) - 1.2
            If dB(6) > 0 Then dB(6) = dB(6) - 1
            If dB(7) > 0 Then dB(7) = dB(7) + 1.1
        End If
    End Sub
    Public ReadOnly Property Overall As Double
        Get
            Return Overall(SoundUnit) ' converts if needed
        End Get
    End Property
    <Xml.Serialization.XmlIgnore()>
    Public ReadOnly Property Overall(Unit As Constants.SoundUnit) As Double
        Get
            Dim OverallValue As Double
            Dim tmpdB(7) As Double
            tmpdB = CType(dB.Clone(), Double())
            ' deal with A and B & C weights as required
            Select Case SoundUnit
                Case Constants.SoundUnit.SoundPowerLw, Constants.SoundUnit.SoundPressureLp
                    If Unit = Constants.SoundUnit.SoundPowerLwA Or Unit = Constants.SoundUnit.SoundPressureLpA Then
                        AWeight(tmpdB)
                    End If
                Case Constants.SoundUnit.SoundPowerLwA, Constants.SoundUnit.SoundPressureLpA
                    If Unit = Constants.SoundUnit.SoundPowerLw Or Unit = Constants.SoundUnit.SoundPressureLp Then
                        AWeight(tmpdB, False)
                    End If
            End Select
            ' Energy sum: each band becomes 10^(L/10) before adding, so eight bands of 70 give
            ' 10·log10(8·10^7) ≈ 79.03. Bands of 0 still add 1 each, so an all-zero spectrum
            ' totals about 9.03.
            For i = 0 To 7
                OverallValue += 10 ^ (tmpdB(i) / 10)
            Next
            OverallValue = 10 * Math.Log10(OverallValue)

            ' convert to pressure if needed
            If (SoundUnit = Constants.SoundUnit.SoundPowerLw Or SoundUnit = Constants.SoundUnit.SoundPowerLwA) AndAlso (Unit = Constants.SoundUnit.SoundPressureLp Or Unit = Constants.SoundUnit.SoundPressureLpA) Then
                ' change distance to meter
                Dim DistanceM As Double
                DistanceM = ChangeDistanceUnit(Distance, DistanceUnit, Constants.DistanceUnit.duM)
                ' With the defaults of 3 m and 11, the term is 9.54 + 11 = 20.54, so a power total
                ' of 79.03 reads as about 58.49 in pressure.
                Dim pressureDistanceConstant As Double = (20 * Math.Log10(DistanceM) + Propagation)
                OverallValue -= pressureDistanceConstant
            End If
            Return OverallValue
        End Get
    End Property
    ''' <summary>
    ''' No weighting is changed here; any unit pair other than power to pressure returns Total as it
    ''' was given.
    ''' </summary>
    Public Shared ReadOnly Property Overall(Total As Double, InUnit As Constants.SoundUnit, OutUnit As Constants.SoundUnit, Distance As Double, Optional DistanceUnit As Constants.DistanceUnit = Constants.DistanceUnit.duM, Optional Propagation As Double = 11) As Double
        Get
            Dim OverallValue As Double = Total
            ' convert to pressure if needed
            If (InUnit = Constants.SoundUnit.SoundPowerLw Or InUnit = Constants.SoundUnit.SoundPowerLwA) AndAlso (OutUnit = Constants.SoundUnit.SoundPressureLp Or OutUnit = Constants.SoundUnit.SoundPressureLpA) Then
                ' change distance to meter
                Dim DistanceM As Double
                DistanceM = ChangeDistanceUnit(Distance, DistanceUnit, Constants.DistanceUnit.duM)
                Dim pressureDistanceConstant As Double = (20 * Math.Log10(DistanceM) + Propagation)
                OverallValue -= pressureDistanceConstant
            End If
            Return OverallValue
        End Get
    End Property
    Public Function CalculateSpectrum(RequiredUnit As Constants.SoundUnit,
                                      Optional RequiredSpeed As Double = 0,
                                      Optional RequiredDistance As Double = 0,
                                      Optional RequiredDistanceUnit As Constants.DistanceUnit = Constants.DistanceUnit.duNone,
                                      Optional DirectivityConstant As eDirectivityConstant = eDirectivityConstant.OldMethod,
                                      Optional RequiredDiameter As Double = 0) As SoundSpectrum
        ' MemberwiseClone copies every field, including the scaling constants, but the copy's dB
        ' still refers to this array until it is replaced with tmpdB at the end, so the source
        ' levels are never altered.
        Dim tmpSpectrum As SoundSpectrum = MemberwiseClone()

        ' change distance values
        With tmpSpectrum
            .Description = Description
            .SoundUnit = RequiredUnit
            ' Zero or negative arguments keep the copied values, so callers override only the
            ' settings they pass.
            If RequiredSpeed > 0 Then .Speed = RequiredSpeed
            If RequiredDiameter > 0 Then .Diameter = RequiredDiameter
            If RequiredDistance > 0 Then .Distance = RequiredDistance
            If RequiredDistanceUnit > -1 Then .DistanceUnit = RequiredDistanceUnit
            ' Unlike the other settings, directivity is always overwritten and defaults to
            ' OldMethod.
            .DirectivityConstant = DirectivityConstant
        End With

        Dim tmpdB(7) As Double
        tmpdB = CType(dB.Clone(), Double())

        ' if the source unit is A-weighted, correct tmpdB() to non-weighted
        If SoundUnit = Constants.SoundUnit.SoundPowerLwA Or SoundUnit = Constants.SoundUnit.SoundPressureLpA Or SoundUnit = Constants.SoundUnit.BreakOutLwA Or SoundUnit = Constants.SoundUnit.BreakOutLpA Then
            AWeight(tmpdB, False)
        End If

        ' apply changes to real units
        ' convert to pressure if needed
        If SoundUnit = Constants.SoundUnit.SoundPressureLp Or SoundUnit = Constants.SoundUnit.SoundPressureLpA Or SoundUnit = Constants.SoundUnit.BreakOutLpA Then
            ' change distance to meter
            Dim DistanceM As Double
            DistanceM = ChangeDistanceUnit(Distance, DistanceUnit, Constants.DistanceUnit.duM)
            Dim pressureDistanceConstant As Double
            ' This is the stored DirectivityConstant field, not the drabetecer, so the source pressure is
            ' undone with its own directivity.
            Select Case Me.DirectivityConstant
                Case eDirectivityConstant.OldMethod
                    pressureDistanceConstant = (20 * Math.Log10(DistanceM) + Propagation)
                Case Else
                    ' FreeField and Q1 keep a solid angle of 1, giving 10·log10(4πr²), which is ≈
                    ' 10.99 at 1 m; D2 halves the area, giving ≈ 7.98.
                    Dim solidAngle = 1
                    Select Case Me.DirectivityConstant
                        Case eDirectivityConstant.D2
                            solidAngle = 2
                        Case eDirectivityConstant.D3
                            solidAngle = 4
                        Case eDirectivityConstant.D4
                            solidAngle = 8
                    End Select

                    pressureDistanceConstant = 10 * Math.Log10(4 * Math.PI * DistanceM ^ 2 / solidAngle)

            End Select
            For i = 0 To 7
                ' Adding the term turns stored pressure back into power, the inverse of the
                ' subtraction made later for a pressure output.
                tmpdB(i) += pressureDistanceConstant
            Next

        End If
        ' correct for speed
        If (Speed > 0) And (RequiredSpeed > 0) Then
            Dim d As Double = LogValue * Math.Log10(Speed / RequiredSpeed)
            For i = 0 To 7
                tmpdB(i) -= d
            Next
        End If
        ' correct for diameter
        If (Diameter > 0) And (RequiredDiameter > 0) Then
            Dim d As Double = DiameterLogValue * Math.Log10(Diameter / RequiredDiameter)
            For i = 0 To 7
                tmpdB(i) -= d
            Next
        End If
        'correct to A-weight if required
        If RequiredUnit = Constants.SoundUnit.SoundPowerLwA Or RequiredUnit = Constants.SoundUnit.SoundPressureLpA Or RequiredUnit = Constants.SoundUnit.BreakOutLwA Or RequiredUnit = Constants.SoundUnit.BreakOutLpA Then
            ' Weighting is reapplied after the scaling so the result matches the requested unit
            ' whatever the source weighting was.
            AWeight(tmpdB)
        End If
        ' convert to pressure if needed at new Distance
        If RequiredUnit = Constants.SoundUnit.SoundPressureLp Or RequiredUnit = Constants.SoundUnit.SoundPressureLpA Or RequiredUnit = Constants.SoundUnit.BreakOutLpA Then
            ' change distance to meter
            Dim DistanceM As Double
            ' The output distance comes from the copy, so RequiredDistance and
            ' RequiredDistanceUnit affect only this step, while the undo step used the stored
            ' distance.
            DistanceM = ChangeDistanceUnit(tmpSpectrum.Distance, tmpSpectrum.DistanceUnit, Constants.DistanceUnit.duM)
            Dim pressureDistanceConstant As Double
            ' Here DirectivityConstant is the parameter, which shadows the field, so the requested
            ' directivity sets the output pressure.
            Select Case DirectivityConstant
                Case eDirectivityConstant.OldMethod
                    pressureDistanceConstant = (20 * Math.Log10(DistanceM) + tmpSpectrum.Propagation)
                Case Else
                    Dim solidAngle = 1
                    Select Case DirectivityConstant
                        Case eDirectivityConstant.D2
                            solidAngle = 2
                        Case eDirectivityConstant.D3
                            solidAngle = 4
                        Case eDirectivityConstant.D4
                            solidAngle = 8
                    End Select

                    pressureDistanceConstant = 10 * Math.Log10(4 * Math.PI * DistanceM ^ 2 / solidAngle)
            End Select

            For i = 0 To 7
                tmpdB(i) -= pressureDistanceConstant
            Next
        End If

        tmpSpectrum.dB = tmpdB
        Return tmpSpectrum
    End Function
    ''' <summary>
    ''' Q1 shares FreeField's value, so both select a solid angle of 1; OldMethod is the only member
    ''' that uses Propagation instead of the solid-angle formula.
    ''' </summary>
    Public Enum eDirectivityConstant
        OldMethod
        FreeField
        D2
        D3
        D4
        Q1 = FreeField
    End Enum
End Class
