Public Class ImpellerScaling

    ''' <summary>
    ''' Calculate overwrites this based on which tests are present, so a value set beforehand has no
    ''' effect there.
    ''' </summary>
    Public ImpellerScaleMode As eImpellerScaleMode = eImpellerScaleMode.eLinearIntepolation
    Public AboveTest As Curves
    Public BelowTest As Curves

    Public Enum eImpellerScaleMode
        eFanLaws
        eLinearIntepolation
        eCubicPitchAngleAtEqualDistancePressure
    End Enum

    Public Sub New(Optional AboveTest As Curves = Nothing,
                   Optional BelowTest As Curves = Nothing,
                   Optional ImpellerScaleMode As eImpellerScaleMode = eImpellerScaleMode.eLinearIntepolation)

        ' Copies are kept because normalising alters curves in place, and the caller's originals
        ' must stay unchanged.
        Me.AboveTest = CType(Helpers.Clone(AboveTest), Curves)
        Me.BelowTest = CType(Helpers.Clone(BelowTest), Curves)
        Me.ImpellerScaleMode = ImpellerScaleMode

    End Sub


    ''' <summary>
    ''' Curves must be sorted by ascending PitchAngle1, and Stepping must be above 0. A new curve is
    ''' made at every Stepping of pitch angle, from the first curve's angle to the last. A single
    ''' curve has no pair to interpolate between and is returned as it is.
    ''' </summary>
    Public Shared Function InterpolateCurves(ByVal Curves As Curves, ByVal Stepping As Double, ByVal UseEfficiency As Boolean) As Curves

        If Curves.Count = 1 Then Return Curves

        Dim Result As New Curves

        Dim Curve1 As Curve = Nothing
        Dim Curve2 As Curve = Nothing

        ' Starting at 1 keeps ix - 1 a valid index for the lower neighbour.
        Dim Index As Integer = 1

        For Angle As Double = Curves(0).PitchAngle1 To Curves(Curves.Count - 1).PitchAngle1 Step Stepping

            'Lets reduce load and only iterate through relevant curves we want to interpolate
            If Curve1 Is Nothing OrElse Curve1.PitchAngle1 < Angle Then
                ' The search resumes from the last Index and runs only once the angle passes
                ' Curve1, so each bracket is found once.
                For ix As Integer = Index To Curves.Count - 1

                    If Curves.Item(ix).PitchAngle1 >= Angle Then
                        Index = ix
                        Curve1 = Curves.Item(ix)
                        Curve2 = Curves.Item(ix - 1)
                        Exit For
                    End If
                Next

            End If

            Dim NewCurve As Curve = Interpolation.InterpolateCurve(Curve1, Curve2, Angle, Constants.InterpolationType.PitchAngleLinear, Nothing, UseEfficiency)
            ' CurveId becomes the pitch angle.
            NewCurve.CurveId = Angle
            Result.Add(NewCurve)

        Next

        Return Result

    End Function

    ''' <summary>
    ''' Alters the curves in place using the fan laws: flow × D-ratio³ × N-ratio, pressure × D² ×
    ''' N², power × D⁵ × N³. Example: going from diameter 400 to 500 at equal speed gives flow ×
    ''' 1.953, pressure × 1.5625, power × 3.052.
    ''' </summary>
    Public Sub NormaliseCurves(ByVal Curves As Curves, ByVal Diameter As Double, ByVal HubDiameter As Double, ByVal Speed As Double)

        'First We will normalize flow, pressure and power to the target diameter,speed
        For Each Curve As Curve In Curves.ac
            ' Pressure and Power are indexed by Volume's length, so those arrays must be at least
            ' that long.
            For ix As Integer = 0 To Curve.Volume.Length - 1

                Curve.Volume(ix) = Curve.Volume(ix) * (Diameter / Curve.Diameter) ^ 3 * (Speed / Curve.Speed)
                Curve.Pressure(ix) = Curve.Pressure(ix) * (Diameter / Curve.Diameter) ^ 2 * (Speed / Curve.Speed) ^ 2

                If Curve.PowerCurve Then
                    Curve.Power(ix) = Curve.Power(ix) * (Diameter / Curve.Diameter) ^ 5 * (Speed / Curve.Speed) ^ 3
                End If

            Next
            ' In interpolation mode, curves keep their test diameter for the diameter
            ' interpolation below. A second call would then scale flow, pressure and power by the
            ' diameter ratio again.
            If (ImpellerScaleMode = eImpellerScaleMode.eFanLaws) Then Curve.Diameter = Diameter
            ' Speed is set after scaling, so repeating the call leaves the speed ratio at 1.
            Curve.Speed = Speed
            Curve.HubDiameter = HubDiameter 'just in case we do have a different HubDiameter at target diameter
        Next

    End Sub

    ''' <summary>
    ''' Normalises and replaces AboveTest and BelowTest on this instance, so a second call works on
    ''' already-scaled curves.
    ''' </summary>
    Public Function Calculate(ByVal TargetDiameter As Double, ByVal TargetSpeed As Double, Optional ByVal TargetHubDiameter As Double = 0.0, Optional ByVal TargetStepping As Double = 0.0,
                              Optional ByVal UseEfficiency As Boolean = False)

        Dim Result As New Curves

        'ImPellerScaleMode will be resolved automatically depending both tests or one test is passed
        If AboveTest IsNot Nothing And BelowTest IsNot Nothing Then
            ImpellerScaleMode = eImpellerScaleMode.eLinearIntepolation
        Else
            ImpellerScaleMode = eImpellerScaleMode.eFanLaws
        End If

        If AboveTest IsNot Nothing Then NormaliseCurves(AboveTest, TargetDiameter, TargetHubDiameter, TargetSpeed)
        If BelowTest IsNot Nothing Then NormaliseCurves(BelowTest, TargetDiameter, TargetHubDiameter, TargetSpeed)

        'Interpolate found curves Or not
        If TargetStepping > 0 Then
            ' With the default stepping of 0, the measured curves are kept as they are.
            If AboveTest IsNot Nothing Then AboveTest = InterpolateCurves(AboveTest, TargetStepping, UseEfficiency)
            If BelowTest IsNot Nothing Then BelowTest = InterpolateCurves(BelowTest, TargetStepping, UseEfficiency)
        End If

        'if one of them null just return the non null, will use the Normalized values above
        Select Case ImpellerScaleMode

            ' With no test at all, an empty Curves is returned.
            Case eImpellerScaleMode.eFanLaws
                'normalized value will be returned
                If AboveTest IsNot Nothing Then
                    Result = AboveTest
                    Exit Select
                End If

                If BelowTest IsNot Nothing Then
                    Result = BelowTest
                    Exit Select
                End If

            Case eImpellerScaleMode.eLinearIntepolation
                'Match Curves and Now Interpolate Each Curve using linear interpolation
                'They are bot from same impeller, ex: already same :) impeller name,impeller id...
                'same number of curves, already same curve ids
                For ix As Integer = 0 To AboveTest.Count - 1
                    ' Curves are paired by equal pitch angle. An above-test curve with no match is
                    ' dropped from the result.
                    Dim Curve1 As Curve = AboveTest.Item(ix)
                    Dim PitchAngle As Double = Curve1.PitchAngle1
                    Dim Curve2 As Curve = BelowTest.PitchAngle(PitchAngle)
                    If Curve2 IsNot Nothing Then
                        Dim InterpolatedCurve As Curve = Interpolation.InterpolateCurveDiameter(Curve1,
                                                                                            Curve2,
                                                                                            TargetDiameter,
                                                                                            Constants.InterpolationType.PitchAngleLinear,
                                                                                            Nothing)
                        Result.Add(InterpolatedCurve)

                    End If

                Next

            Case Else
                Throw New Exception("Not Implemented Yet")

        End Select

        Return Result

    End Function

End Class
