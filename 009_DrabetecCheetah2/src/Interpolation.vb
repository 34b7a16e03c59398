' Blends fan performance data between two known states: dB spectra, single Y-for-X lookups in
' tabulated arrays, and whole fan curves across either pitch angle or diameter. Both curve
' routines work the same way. When they are given no curves but a Fan, they first pick a
' bracketing pair from Fan.Curves. They then build a new Curve either by blending point by point,
' or by following the system parabola through each ACurve point to where it crosses BCurve. ACurve
' is the side reached at p = 1 and BCurve the side reached at p = 0, and ACurve decides array
' sizes and which optional series are produced.
Imports System.Math

Public Class Interpolation
  ''' <summary>
  ''' Returns a copy of ABOVE whose dB bands are blended toward BELOW: Ratio 0 gives BELOW's levels,
  ''' 1 gives ABOVE's, and values outside 0..1 extrapolate. All other fields come from ABOVE.
  ''' BELOW.dB must be at least as long as ABOVE.dB because the loop runs over ABOVE's bands. For
  ''' example, BELOW 60 dB, ABOVE 70 dB and Ratio 0.25 give 62.5 dB.
  ''' </summary>
  Public Shared Function LinearInterpolateSpectrum(ByVal ABOVE As SoundSpectrum, ByVal BELOW As SoundSpectrum, Ratio As Double) As SoundSpectrum
    Dim Spec As SoundSpectrum = Helpers.Clone(ABOVE)
    For AX = 0 To ABOVE.dB.Length - 1
      Spec.dB(AX) = BELOW.dB(AX) + (ABOVE.dB(AX) - BELOW.dB(AX)) * Ratio
    Next
    Return Spec
  End Function
  ''' <summary>
  ''' Finds Y at X by straight-line interpolation in a table whose X values run ascending or
  ''' descending, judged from the first and last entries. X outside the table is extrapolated from
  ''' the nearest end segment rather than clamped. Returns -1 for fewer than two points or arrays of
  ''' different lengths. Example: X {1,2,3}, Y {10,20,30}, X = 2.5 picks top index 2 and bottom 1, p
  ''' = 0.5, result 25.
  ''' </summary>
  Public Shared Function LinearInterpolation(ByVal XArray() As Double, ByVal YArray() As Double, ByVal X As Double) As Double
    Dim ATopX As Integer
    Dim ABottomX As Integer
    Dim p As Double

    If XArray.Length <= 1 Then
      LinearInterpolation = -1
      Exit Function
    End If
    If YArray.Length <> XArray.Length Then
      LinearInterpolation = -1
      Exit Function
    End If

    ' Ascending table: the first entry greater than X is the top of the segment; if none is, the
    ' last entry is the top, so the final segment is used for extrapolation.
    If XArray(0) < XArray(XArray.Length - 1) Then
      For i = 0 To XArray.Length - 1
        If XArray(i) > X Or i = XArray.Length - 1 Then
          ATopX = i
          ABottomX = i - 1
          Exit For
        End If
      Next
    Else
      ' Descending table: the first entry below X becomes the bottom and the entry before it the
      ' top, so the bottom always holds the smaller X of the pair.
      For i = 0 To XArray.Length - 1
        If XArray(i) < X Or i = XArray.Length - 1 Then
          ATopX = i - 1
          ABottomX = i
          Exit For
        End If
      Next
    End If
    ' A match at index 0 of an ascending table means X is below the whole table, so the first
    ' segment is used for extrapolation.
    If ABottomX = -1 Then
      ABottomX = 0
      ATopX = 1
    End If
    ' A match at index 0 of a descending table means X is above the whole table, so again the
    ' first two entries form the segment.
    If ATopX = -1 Then
      ATopX = 0
      ABottomX = 1
    End If
    ' p is X's fractional position from bottom to top; it falls below 0 or above 1 when
    ' extrapolating.
    p = (X - XArray(ABottomX)) / (XArray(ATopX) - XArray(ABottomX))
    LinearInterpolation = YArray(ABottomX) + (YArray(ATopX) - YArray(ABottomX)) * p
  End Function

  ''' <summary>
  ''' Builds a curve for any pitch angle from two curves. When both curves are Nothing and a Fan is
  ''' passed, the pair comes from Fan.Curves, which must be ordered by ascending PitchAngle1 for the
  ''' pair to bracket the target. UseEfficiency only changes how power is blended in linear mode.
  ''' </summary>
  Public Shared Function InterpolateCurve(ACurve As Curve, BCurve As Curve, PitchAngle As Double, Optional InterpolationMethod As Constants.InterpolationType = Constants.InterpolationType.PitchAngleLinear, Optional Fan As Fan = Nothing, Optional UseEfficiency As Boolean = False) As Curve
    ' Takes the first curve at or above the target pitch as ACurve and the one before it as
    ' BCurve. A target at or below the first curve uses the first two curves, so the result is
    ' extrapolated from them.
    If ACurve Is Nothing And BCurve Is Nothing And Not Fan Is Nothing Then
      If Fan.Curves.Count > 1 Then
        For i = 0 To Fan.Curves.Count - 1
          If Fan.Curves(i).PitchAngle1 >= PitchAngle Then
            Select Case i
              Case 0
                ACurve = Fan.Curves(1)
                BCurve = Fan.Curves(0)
              Case Fan.Curves.Count - 1
                ACurve = Fan.Curves(i)
                BCurve = Fan.Curves(i - 1)
              Case Else
                ACurve = Fan.Curves(i)
                BCurve = Fan.Curves(i - 1)
            End Select
            Exit For
          End If
        Next
      Else
        ' With a single curve there is nothing to blend, so the stored curve object itself is
        ' returned, without the target pitch or the Interpolated type.
        Return Fan.Curves(0)
      End If
    End If

    Dim IpCurve As New Curve
    With IpCurve
      .Diameter = ACurve.Diameter
      .Speed = ACurve.Speed
      .PressureType = ACurve.PressureType
      Select Case InterpolationMethod
        Case Constants.InterpolationType.PitchAngleLinear
          ' Linear blending pairs points by index, so both curves need the same number of volume
          ' points.
          If ACurve.Volume.Length <> BCurve.Volume.Length Then Throw New Exception("Volume Point Length Mismatch")
          Dim VolArray(ACurve.Volume.Length - 1) As Double
          Dim PressArray(ACurve.Pressure.Length - 1) As Double
          Dim PowerArray() As Double
          Dim InputPowerArray() As Double
          Dim AmpsArray() As Double
          Dim RPMArray() As Double
          Dim dBArray() As Double
          Dim KfRArray() As Double
          ' Optional series are allocated only when ACurve carries them. Any left unallocated stay
          ' Nothing and are stored as Nothing on the result.
          If ACurve.PowerCurve Then ReDim PowerArray(ACurve.Power.Length - 1)
          If ACurve.InputPowerCurve Then ReDim InputPowerArray(ACurve.InputPower.Length - 1)
          If ACurve.AmpsCurve Then ReDim AmpsArray(ACurve.Amps.Length - 1)
          If ACurve.RPMCurve Then ReDim RPMArray(ACurve.RPM.Length - 1)
          If Not ACurve.KfR Is Nothing Then ReDim KfRArray(ACurve.KfR.Length - 1)
          If Not ACurve.dB Is Nothing Then ReDim dBArray(ACurve.dB.Length - 1)
          Dim p As Double
          ' p is the target's fraction of the way from BCurve's pitch to ACurve's. Example: BCurve
          ' at 20°, ACurve at 30° and a target of 24° give p = 0.4, so volumes 10 and 15 blend to
          ' 12.
          p = (PitchAngle - BCurve.PitchAngle1) / (ACurve.PitchAngle1 - BCurve.PitchAngle1)
          .SinglePower = BCurve.SinglePower + (ACurve.SinglePower - BCurve.SinglePower) * p
          .SingleInputPower = BCurve.SingleInputPower + (ACurve.SingleInputPower - BCurve.SingleInputPower) * p
          For i = 0 To ACurve.Volume.Length - 1
            VolArray(i) = BCurve.Volume(i) + (ACurve.Volume(i) - BCurve.Volume(i)) * p
            PressArray(i) = BCurve.Pressure(i) + (ACurve.Pressure(i) - BCurve.Pressure(i)) * p
            If ACurve.PowerCurve Then
              ' Blends each curve's efficiency at this point rather than its power, then
              ' recomputes power from the blended volume and pressure. Power therefore follows the
              ' blended duty instead of a straight line between the two powers.
              If UseEfficiency = True Then
                Dim Q1 As Double = ACurve.Volume(i)
                Dim Q2 As Double = BCurve.Volume(i)
                Dim P1 As Double = ACurve.Pressure(i)
                Dim P2 As Double = BCurve.Pressure(i)
                Dim Efficiency1 As Double
                Dim Efficiency2 As Double
                Dim IpEfficiency As Double
                ' Velocity pressure is 0.5 * 1.2 * v², where v is the volume divided by the
                ' circular area PI * (Diameter / 2000)². It is added to the curve pressure before
                ' efficiency is computed.
                Dim VP1 As Double = ((Q1 / (PI * ((ACurve.Diameter / 2000) ^ 2))) ^ 2) * 0.5 * 1.2
                Dim VP2 As Double = ((Q2 / (PI * ((ACurve.Diameter / 2000) ^ 2))) ^ 2) * 0.5 * 1.2
                Dim IpVP As Double = ((VolArray(i) / (PI * ((ACurve.Diameter / 2000) ^ 2))) ^ 2) * 0.5 * 1.2

                ' Efficiency is Q * (P + VP) / (Power * 10). The power line below inverts the same
                ' formula, so the factor 10 must stay identical in both places.
                Efficiency1 = Q1 * (P1 + VP1) / (ACurve.Power(i) * 10)
                Efficiency2 = Q2 * (P2 + VP2) / (BCurve.Power(i) * 10)
                IpEfficiency = Efficiency2 + (Efficiency1 - Efficiency2) * p
                PowerArray(i) = VolArray(i) * (PressArray(i) + IpVP) / (IpEfficiency * 10)
              Else
                PowerArray(i) = BCurve.Power(i) + (ACurve.Power(i) - BCurve.Power(i)) * p
              End If
            End If
            If ACurve.InputPowerCurve Then
              InputPowerArray(i) = BCurve.InputPower(i) + (ACurve.InputPower(i) - BCurve.InputPower(i)) * p
            End If
            If ACurve.AmpsCurve Then
              AmpsArray(i) = BCurve.Amps(i) + (ACurve.Amps(i) - BCurve.Amps(i)) * p
            End If
            ' RPM is blended only when both curves actually hold RPM arrays, not just when
            ' ACurve's flag is set.
            If ACurve.RPMCurve = True And BCurve.RPM IsNot Nothing And ACurve.RPM IsNot Nothing Then
              RPMArray(i) = BCurve.RPM(i) + (ACurve.RPM(i) - BCurve.RPM(i)) * p
            End If
            If ACurve.SoundCurve Then
              dBArray(i) = BCurve.dB(i) + (ACurve.dB(i) - BCurve.dB(i)) * p
            End If
            If ACurve.KfR IsNot Nothing Then
              KfRArray(i) = BCurve.KfR(i) + (ACurve.KfR(i) - BCurve.KfR(i)) * p
            End If
          Next
          .Volume = VolArray
          .Pressure = PressArray
          .Power = PowerArray
          .InputPower = InputPowerArray
          .Amps = AmpsArray
          .RPM = RPMArray
          .dB = dBArray
          .KfR = KfRArray
        ' System-curve mode takes k = P / Q² for each ACurve point and finds where the parabola P
        ' = k * Q² crosses BCurve. It then blends linearly from that crossing (p = 0) to the
        ' ACurve point (p = 1).
        Case Constants.InterpolationType.PitchAngleSystemCurve
          Dim VolArray(ACurve.Volume.Length - 1) As Double
          Dim PressArray(ACurve.Pressure.Length - 1) As Double
          Dim PowerArray(ACurve.Power.Length - 1) As Double
          Dim InputPowerArray(ACurve.InputPower.Length - 1) As Double

          Dim p As Double
          p = (PitchAngle - BCurve.PitchAngle1) / (ACurve.PitchAngle1 - BCurve.PitchAngle1)
          Dim SpecifiedPPV As Double
          Dim ValidPoint As Boolean
          Dim SolveA As Double
          Dim SolveB As Double
          Dim SolveX1 As Double
          Dim SolveX2 As Double
          Dim SolveQ1 As Double
          Dim SolveQ2 As Double
          Dim SolvePressure1 As Double
          Dim SolvePressure2 As Double
          Dim SolvePPV1 As Double
          Dim SolvePPV2 As Double
          Dim SolveC As Double
          Dim SolveM As Double
          Dim SolvePower1 As Double
          Dim SolvePower2 As Double
          Dim SolveInputPower1 As Double
          Dim SolveInputPower2 As Double
          Dim SolvedVolume As Double
          Dim SolvedPressure As Double
          Dim SolvedPower As Double
          Dim SolvedInputPower As Double
          Dim p2 As Double
          For i = 0 To ACurve.Volume.Length - 1
            ValidPoint = False
            ' k is taken from this ACurve point with the pressure rounded to four decimals first.
            SpecifiedPPV = Round(ACurve.Pressure(i), 4) / (ACurve.Volume(i) ^ 2)
            ' Scans BCurve segments for the first whose end-point k values enclose k, with the
            ' smaller k at the earlier point. Each segment is treated as the straight line P = M *
            ' Q + C.
            For j = 1 To BCurve.Volume.Length - 1
              SolveQ1 = BCurve.Volume(j - 1)
              SolveQ2 = BCurve.Volume(j)
              SolvePressure1 = BCurve.Pressure(j - 1)
              SolvePressure2 = BCurve.Pressure(j)
              If BCurve.PowerCurve Then
                SolvePower1 = BCurve.Power(j - 1)
                SolvePower2 = BCurve.Power(j)
              End If
              If BCurve.InputPowerCurve Then
                SolveInputPower1 = BCurve.InputPower(j - 1)
                SolveInputPower2 = BCurve.InputPower(j)
              End If
              SolvePPV1 = SolvePressure1 / (SolveQ1 ^ 2)
              SolvePPV2 = SolvePressure2 / (SolveQ2 ^ 2)
              SolveM = (SolvePressure2 - SolvePressure1) / (SolveQ2 - SolveQ1)
              SolveC = SolvePressure1 - (SolveM * SolveQ1)
              If SolveM <> 0 And Not Double.IsInfinity(SolveM) Then
                If SpecifiedPPV >= SolvePPV1 And SpecifiedPPV <= SolvePPV2 Then
                  ValidPoint = True
                  If SpecifiedPPV = 0 Then
                    ' k = 0 means zero pressure, so the crossing is where the segment line meets P
                    ' = 0.
                    SolvedVolume = -SolveC / SolveM
                    Exit For
                  End If
                  ' Solves k * Q² = M * Q + C, written as -k * Q² + M * Q + C = 0, and uses the
                  ' second root when the first is not positive. Example: the segment (2, 10) to
                  ' (1, 12) gives M = -2 and C = 14. With k = 4 the roots are -2.14 and 1.64, so Q
                  ' = 1.64 and P ≈ 10.73, which lies on the line.
                  SolveA = -(SpecifiedPPV)
                  SolveB = Sqrt((SolveM ^ 2) - (4 * SolveA * SolveC))
                  SolveX1 = (-SolveM + SolveB) / (2 * SolveA)
                  SolveX2 = (-SolveM - SolveB) / (2 * SolveA)
                  If SolveX1 > 0 Then
                    SolvedVolume = SolveX1
                    Exit For
                  Else
                    SolvedVolume = SolveX2
                    Exit For
                  End If
                End If
              End If
            Next
            ' The Solve variables still hold the matching segment here because the scan exits as
            ' soon as it finds one.
            If ValidPoint Then
              SolvedPressure = SpecifiedPPV * (SolvedVolume ^ 2)

              ' p2 places k between the segment's end k values and is used to blend BCurve's power
              ' and input power along that segment. In the example above, 2.5 and 12 give p2 ≈
              ' 0.16.
              p2 = (SpecifiedPPV - SolvePPV1) / (SolvePPV2 - SolvePPV1)

              ' When either curve lacks power, the crossing's power is 0, so the result's power
              ' below is simply ACurve's power scaled by p.
              If ACurve.PowerCurve = True And BCurve.PowerCurve = True Then
                SolvedPower = SolvePower1 + (SolvePower2 - SolvePower1) * p2
              Else
                SolvedPower = 0
              End If
              If ACurve.InputPowerCurve = True And BCurve.InputPowerCurve = True Then
                SolvedInputPower = SolveInputPower1 + (SolveInputPower2 - SolveInputPower1) * p2
              Else
                SolvedInputPower = 0
              End If

              ' This is the same p, recomputed inline, moving the point from the BCurve crossing
              ' toward the ACurve point.
              VolArray(i) = (((PitchAngle - BCurve.PitchAngle1) / (ACurve.PitchAngle1 - BCurve.PitchAngle1)) * (ACurve.Volume(i) - SolvedVolume)) + SolvedVolume
              PressArray(i) = (((PitchAngle - BCurve.PitchAngle1) / (ACurve.PitchAngle1 - BCurve.PitchAngle1)) * (ACurve.Pressure(i) - SolvedPressure)) + SolvedPressure
              If ACurve.PowerCurve = True Then
                PowerArray(i) = SolvedPower + (ACurve.Power(i) - SolvedPower) * p
              End If
              If ACurve.InputPowerCurve = True Then
                InputPowerArray(i) = SolvedInputPower + (ACurve.InputPower(i) - SolvedInputPower) * p
              End If
            ElseIf i <= 3 Then
              VolArray(i) = BCurve.Volume(i) + (ACurve.Volume(i) - BCurve.Volume(i)) * p
              PressArray(i) = BCurve.Pressure(i) + (ACurve.Pressure(i) - BCurve.Pressure(i)) * p
              If ACurve.PowerCurve = True Then
                PowerArray(i) = BCurve.Power(i) + (ACurve.Power(i) - BCurve.Power(i)) * p
              End If
              If ACurve.InputPowerCurve = True Then
                InputPowerArray(i) = BCurve.InputPower(i) + (ACurve.InputPower(i) - BCurve.InputPower(i)) * p
              End If
            End If
          Next
          .Volume = VolArray
          .Pressure = PressArray
          .Power = PowerArray
          .InputPower = InputPowerArray
      End Select
      ' The series flags follow ACurve. The target pitch is recorded both as PitchAngle1 and as
      ' Reference.
      .PowerCurve = ACurve.PowerCurve
      .InputPowerCurve = ACurve.InputPowerCurve
      .AmpsCurve = ACurve.AmpsCurve
      .RPMCurve = ACurve.RPMCurve
      .PitchAngle1 = PitchAngle
      .CurveType = Curve.TypeOfCurve.Interpolated
      .Reference = PitchAngle
    End With

    Return IpCurve
  End Function

  ''' <summary>
  ''' Works like InterpolateCurve but blends by diameter, picking the pair from Fan.Curves, which
  ''' must be ordered by ascending Diameter. The result keeps ACurve's pitch angles, reference, id
  ''' and speed, and takes the target diameter. There is no efficiency option, and no input power,
  ''' RPM or KfR series is produced.
  ''' </summary>
  Public Shared Function InterpolateCurveDiameter(ACurve As Curve, BCurve As Curve, Diameter As Double, Optional InterpolationMethod As Constants.InterpolationType = Constants.InterpolationType.PitchAngleLinear, Optional Fan As Fan = Nothing) As Curve
    If ACurve Is Nothing And BCurve Is Nothing And Not Fan Is Nothing Then
      If Fan.Curves.Count > 1 Then
        For i = 0 To Fan.Curves.Count - 1
          If Fan.Curves(i).Diameter >= Diameter Then
            Select Case i
              Case 0
                ACurve = Fan.Curves(1)
                BCurve = Fan.Curves(0)
              Case Fan.Curves.Count - 1
                ACurve = Fan.Curves(i)
                BCurve = Fan.Curves(i - 1)
              Case Else
                ACurve = Fan.Curves(i)
                BCurve = Fan.Curves(i - 1)
            End Select
            Exit For
          End If
        Next
      Else
        Return Fan.Curves(0)
      End If
    End If

    Dim IpCurve As New Curve
    With IpCurve
      .PitchAngle1 = ACurve.PitchAngle1
      .PitchAngle2 = ACurve.PitchAngle2
      .Reference = ACurve.Reference
      .CurveId = ACurve.CurveId
      .Speed = ACurve.Speed
      .PressureType = ACurve.PressureType
      Select Case InterpolationMethod
        Case Constants.InterpolationType.PitchAngleLinear
          If ACurve.Volume.Length <> BCurve.Volume.Length Then Throw New Exception("Volume Point Length Mismatch")
          Dim VolArray(ACurve.Volume.Length - 1) As Double
          Dim PressArray(ACurve.Pressure.Length - 1) As Double
          Dim PowerArray() As Double
          Dim AmpsArray() As Double
          Dim dBArray() As Double
          If ACurve.PowerCurve Then ReDim PowerArray(ACurve.Power.Length - 1)
          If ACurve.AmpsCurve Then ReDim AmpsArray(ACurve.Amps.Length - 1)
          Dim p As Double
          p = (Diameter - BCurve.Diameter) / (ACurve.Diameter - BCurve.Diameter)
          ' When both curves already have the target diameter, the formula above is 0 / 0, so p is
          ' set to 1 and ACurve's values are used.
          If Diameter = BCurve.Diameter AndAlso Diameter = ACurve.Diameter Then p = 1

          If ACurve.SoundCurve = True Then ReDim dBArray(ACurve.dB.Length - 1)
          For i = 0 To ACurve.Volume.Length - 1
            VolArray(i) = BCurve.Volume(i) + (ACurve.Volume(i) - BCurve.Volume(i)) * p
            PressArray(i) = BCurve.Pressure(i) + (ACurve.Pressure(i) - BCurve.Pressure(i)) * p
            If ACurve.PowerCurve Then
              PowerArray(i) = BCurve.Power(i) + (ACurve.Power(i) - BCurve.Power(i)) * p
            End If
            If ACurve.AmpsCurve Then
              AmpsArray(i) = BCurve.Amps(i) + (ACurve.Amps(i) - BCurve.Amps(i)) * p
            End If
            ' dB is blended only when both curves hold dB arrays, in addition to ACurve's
            ' SoundCurve flag.
            If ACurve.SoundCurve = True AndAlso ACurve.dB IsNot Nothing AndAlso BCurve.dB IsNot Nothing Then
              dBArray(i) = BCurve.dB(i) + (ACurve.dB(i) - BCurve.dB(i)) * p
            End If
          Next
          .Volume = VolArray
          .Pressure = PressArray
          .Power = PowerArray
          .Amps = AmpsArray
          .dB = dBArray
        ' System-curve mode as in InterpolateCurve, with p taken from diameters and only volume,
        ' pressure and power produced.
        Case Constants.InterpolationType.PitchAngleSystemCurve
          Dim VolArray(ACurve.Volume.Length - 1) As Double
          Dim PressArray(ACurve.Pressure.Length - 1) As Double
          Dim PowerArray(ACurve.Power.Length - 1) As Double

          Dim p As Double
          p = (Diameter - BCurve.Diameter) / (ACurve.Diameter - BCurve.Diameter)
          Dim SpecifiedPPV As Double
          Dim ValidPoint As Boolean
          Dim SolveA As Double
          Dim SolveB As Double
          Dim SolveX1 As Double
          Dim SolveX2 As Double
          Dim SolveQ1 As Double
          Dim SolveQ2 As Double
          Dim SolvePressure1 As Double
          Dim SolvePressure2 As Double
          Dim SolvePPV1 As Double
          Dim SolvePPV2 As Double
          Dim SolveC As Double
          Dim SolveM As Double
          Dim SolvePower1 As Double
          Dim SolvePower2 As Double
          Dim SolvedVolume As Double
          Dim SolvedPressure As Double
          Dim SolvedPower As Double
          Dim p2 As Double
          For i = 0 To ACurve.Volume.Length - 1
            ValidPoint = False
            SpecifiedPPV = Round(ACurve.Pressure(i), 4) / (ACurve.Volume(i) ^ 2)
            For j = 1 To BCurve.Volume.Length - 1
              SolveQ1 = BCurve.Volume(j - 1)
              SolveQ2 = BCurve.Volume(j)
              SolvePressure1 = BCurve.Pressure(j - 1)
              SolvePressure2 = BCurve.Pressure(j)
              If BCurve.PowerCurve Then
                SolvePower1 = BCurve.Power(j - 1)
                SolvePower2 = BCurve.Power(j)
              End If
              SolvePPV1 = SolvePressure1 / (SolveQ1 ^ 2)
              SolvePPV2 = SolvePressure2 / (SolveQ2 ^ 2)
              SolveM = (SolvePressure2 - SolvePressure1) / (SolveQ2 - SolveQ1)
              SolveC = SolvePressure1 - (SolveM * SolveQ1)
              If SolveM <> 0 And Not Double.IsInfinity(SolveM) Then
                If SpecifiedPPV >= SolvePPV1 And SpecifiedPPV <= SolvePPV2 Then
                  ValidPoint = True
                  If SpecifiedPPV = 0 Then
                    SolvedVolume = -SolveC / SolveM
                    Exit For
                  End If
                  SolveA = -(SpecifiedPPV)
                  SolveB = Sqrt((SolveM ^ 2) - (4 * SolveA * SolveC))
                  SolveX1 = (-SolveM + SolveB) / (2 * SolveA)
                  SolveX2 = (-SolveM - SolveB) / (2 * SolveA)
                  If SolveX1 > 0 Then
                    SolvedVolume = SolveX1
                    Exit For
                  Else
                    SolvedVolume = SolveX2
                    Exit For
                  End If
                End If
              End If
            Next
            If ValidPoint Then
              SolvedPressure = SpecifiedPPV * (SolvedVolume ^ 2)

              p2 = (SpecifiedPPV - SolvePPV1) / (SolvePPV2 - SolvePPV1)

              If ACurve.PowerCurve = True And BCurve.PowerCurve = True Then
                SolvedPower = SolvePower1 + (SolvePower2 - SolvePower1) * p2
              Else
                SolvedPower = 0
              End If

              VolArray(i) = (((Diameter - BCurve.Diameter) / (ACurve.Diameter - BCurve.Diameter)) * (ACurve.Volume(i) - SolvedVolume)) + SolvedVolume
              PressArray(i) = (((Diameter - BCurve.Diameter) / (ACurve.Diameter - BCurve.Diameter)) * (ACurve.Pressure(i) - SolvedPressure)) + SolvedPressure
              If ACurve.PowerCurve = True Then
                PowerArray(i) = SolvedPower + (ACurve.Power(i) - SolvedPower) * p
              End If
            ElseIf i <= 3 Then
              VolArray(i) = BCurve.Volume(i) + (ACurve.Volume(i) - BCurve.Volume(i)) * p
              PressArray(i) = BCurve.Pressure(i) + (ACurve.Pressure(i) - BCurve.Pressure(i)) * p
              If ACurve.PowerCurve = True Then
                PowerArray(i) = BCurve.Power(i) + (ACurve.Power(i) - BCurve.Power(i)) * p
              End If
            End If
          Next
          .Volume = VolArray
          .Pressure = PressArray
          .Power = PowerArray
      End Select
      ' Only the PowerCurve and AmpsCurve flags are copied; the diameter becomes the target value.
      .PowerCurve = ACurve.PowerCurve
      .AmpsCurve = ACurve.AmpsCurve
      .Diameter = Diameter
    End With

    Return IpCurve
  End Function
End Class
