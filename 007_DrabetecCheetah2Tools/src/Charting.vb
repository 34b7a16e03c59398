' Converts one test-curve point (volume, pressure, power) to the selected fan's speed, diameter
' and air conditions, and derives efficiency and velocity pressure for it. Corrections run in a
' fixed order: compressibility, accessory loss, fan-law scaling, inlet-pressure reduction,
' density, dynamic-pressure loss and tip clearance. Efficiency is then taken from static pressure,
' velocity pressure is added for total results, and the caller's output factors are applied last.
' Shared _ChartOptions supplies duty-point density and a density override, and
' CustomVelocityPressure lets a handler replace the area-based velocity pressure.
Imports Drabetec.Cheetah2.Constants

Partial Public Class Charting

  Private Shared _Contours As List(Of Curve)
  ''' <summary>
  ''' When Nothing, the density factor is 1 and ADRFactor comes from the selection conditions.
  ''' </summary>
  Private Shared _ChartOptions As ChartOptions

  ''' <summary>
  ''' When True, the accessory K-factor pressure correction is skipped.
  ''' </summary>
  Public Shared LegacyMode As Boolean = False

  ''' <summary>
  ''' A handler may fill the dynamic pressure and velocity and set the last argument True to bypass
  ''' the default velocity-pressure formula.
  ''' </summary>
  Public Shared Event CustomVelocityPressure As CustomVelocityPressureEventHandler

  ' Compare fans
  Public Shared CompareFans As CheetahCollection

  Private Shared random As New Random

  Private Const CurveSmooth As Boolean = True

  ''' <summary>
  ''' Volume, Pressure and Power come in as test-curve values and leave scaled. Efficiency and
  ''' Dynamic are outputs, and Efficiency is only set for power or input-power curves.
  ''' </summary>
  Public Shared Sub ScalePerformance(Fan As Fan, Curve As Curve, ByRef Volume As Double, ByRef Pressure As Double, ByRef Power As Double, ByRef Efficiency As Double, ByRef Dynamic As Double, Optional VolumeFactor As Double = 1, Optional PressureFactor As Double = 1, Optional PowerFactor As Double = 1, Optional Speed As Double = 0, Optional Size As Double = 0, Optional PressureType As PressureType = PressureType.NotSpecified, Optional EfficiencyType As PressureType = PressureType.NotSpecified, Optional IgnoreCompressibility As Boolean = False, Optional IgnoreAccessoryLoss As Boolean = False)
    'Ensure that the DutyPoints are valid

    Dim Velocity As Double
    Dim LocalDynamic As Double

    Dim ADRFactor As Double
    ' Duty-point density is used only when the index is set, not -1, within the duty-point list
    ' and has a density. The factor is that density in kg/m3 over the test density.
    If _ChartOptions IsNot Nothing AndAlso _ChartOptions.DutyPointIndex IsNot Nothing AndAlso _ChartOptions.DutyPointIndex <> -1 AndAlso _ChartOptions.DutyPointIndex < Fan.SelectionInformation.Advanced.DutyPoints.Count AndAlso Fan.SelectionInformation.Advanced.DutyPoints(_ChartOptions.DutyPointIndex).Density IsNot Nothing Then
      ADRFactor = ChangeDensityUnit(Fan.SelectionInformation.Advanced.DutyPoints(_ChartOptions.DutyPointIndex)._Density, Fan.SelectionInformation.Conditions.DensityUnit, DensityUnit.kg_m3) / Fan.SelectionInformation.Conditions.cTestDensity 'Use Duty point density factor
    Else
      ADRFactor = Fan.SelectionInformation.Conditions.ADR
    End If

    ' Example: an override of 1.0 against a calculated density of 1.2 gives a factor of about
    ' 0.833.
    Dim DensityFactor As Double = If(_ChartOptions Is Nothing, 1, If(_ChartOptions.OverrideDensity > 0, (_ChartOptions.OverrideDensity / Fan.SelectionInformation.Conditions.CalculatedDensity), 1))
    Dim cTestDensity As Double = Fan.SelectionInformation.Conditions.cTestDensity
    Dim PressureCoefficient As Boolean = False

    Dim PressureReduction As Double = 1

    If Speed = 0 Then Speed = Fan.SelectionSpeed
    If Size = 0 Then Size = Fan.Diameter

    ' Example: 1500 rpm with a SpeedFactor of 1.5 is scaled as 1000 rpm.
    If Fan.SelectionInformation.SpeedFactor > 0 Then
      Speed = Speed / Fan.SelectionInformation.SpeedFactor
    End If

    If Fan.SelectionInformation.ConsiderCompressibility AndAlso IgnoreCompressibility = False Then
      ' Computed from the unscaled curve values, so it must run before the fan-law scaling below.
      Dim LocalKpR As Double = AeroDynamicSelection.CalculateKpR(Volume, Pressure, Power, Curve.Diameter, Curve.Speed, Curve.OutletArea, Fan.Diameter, Speed, (1.204 * ADRFactor), ChangePressureUnit(Fan.SelectionInformation.Conditions.BarometricPressure, Fan.SelectionInformation.Conditions.PressureUnit, PressureUnit.Pa, False))
      Volume *= LocalKpR
      Pressure *= LocalKpR
      If Curve.PowerCurve Then Power *= LocalKpR
    End If

    If LegacyMode = False Then
      'Apply Accessory factors.
      If Fan.Accessories.UseKFactor AndAlso IgnoreAccessoryLoss = False Then
        Dim kR As Double = AeroDynamicSelection.CalculateKfR(Fan.Accessories, Volume, Pressure, Curve.Diameter, Curve.Speed, Fan.Area, Fan.Diameter, Speed)
        Pressure *= kR
      End If
    End If

    ' Volume scales with speed times diameter cubed. Example: a diameter ratio of 1.2 at equal
    ' speed gives 1.728 times the volume.
    Volume = Volume * (Speed / Curve.Speed) * Math.Pow(Fan.Diameter / Curve.Diameter, 3)

    If Fan.SelectionInformation.VolumeFactor > 0 Then
      Volume *= Fan.SelectionInformation.VolumeFactor
    End If

    Pressure = Pressure * (Speed / Curve.Speed) ^ 2 * (Fan.Diameter / Curve.Diameter) ^ 2

    If Fan.SelectionInformation.PressureBasis = PressureBasis.InletStaticPressure Then
      Dim IECPressure As Double = Pressure
      If Fan.SelectionInformation.PressureType = PressureType.Total Then
        ' For total-pressure selections, velocity pressure at test density is added only for this
        ' reduction estimate. Pressure itself is not changed here.
        IECPressure += 0.5 * cTestDensity * (Volume / Fan.Area) ^ 2
      End If
      ' Fraction of barometric pressure left after the fan pressure, both in Pa, e.g.
      ' (100000 - 2000) / 100000 = 0.98.
      PressureReduction = (Fan.SelectionInformation.Conditions.MetricBarometricPressure - IECPressure) / Fan.SelectionInformation.Conditions.MetricBarometricPressure
      Pressure *= PressureReduction
      If Curve.PowerCurve Or Curve.InputPowerCurve Then Power *= PressureReduction
    End If

    Pressure = Pressure * ADRFactor * DensityFactor

    If Curve.PowerCurve Or Curve.InputPowerCurve Then
      Power = Power * (Speed / Curve.Speed) ^ 3 * (Fan.Diameter / Curve.Diameter) ^ 5 * ADRFactor * DensityFactor
      If Fan.SelectionInformation.PowerFactor > 0 Then
        Power *= Fan.SelectionInformation.PowerFactor
      End If
    End If

    'Calculate the dynamic pressure
    PressureCoefficient = False
    RaiseEvent CustomVelocityPressure(Fan, Volume, cTestDensity, LocalDynamic, Velocity, PressureCoefficient)
    ' If no handler sets the flag and Fan.Area is zero, Velocity and LocalDynamic keep whatever
    ' the handler left, 0 by default.
    If PressureCoefficient = False And Fan.Area > 0 Then
      Velocity = Volume / Fan.Area
      LocalDynamic = 0.5 * cTestDensity * Velocity ^ 2
    End If

    ' Dynamic pressure gets the same density and reduction factors as the fan pressure.
    LocalDynamic = LocalDynamic * ADRFactor * DensityFactor * PressureReduction

    If Fan.SelectionInformation.DynamicPressureFactor <> 0 AndAlso LocalDynamic > 0 Then
      Pressure -= Fan.SelectionInformation.DynamicPressureFactor * LocalDynamic
    End If

    If Fan.SelectionInformation.TipClearanceFactor > 0 Then
      Pressure /= Fan.SelectionInformation.TipClearanceFactor
    End If

    If Curve.PowerCurve Or Curve.InputPowerCurve Then
      Dim FixedDynamic As Double = Fan.SelectionInformation.DynamicPressureFactor * LocalDynamic
      Select Case EfficiencyType
        Case PressureType.NotSpecified, PressureType.Static 'Default
          Efficiency = Volume * (Pressure + If(Fan.SelectionInformation.ExcludeLossesEfficiency, FixedDynamic, 0)) / (Power * 10)
        Case PressureType.Total
          Efficiency = Volume * (Pressure + LocalDynamic + If(Fan.SelectionInformation.ExcludeLossesEfficiency, FixedDynamic, 0)) / (Power * 10)
      End Select
    End If

    Dynamic = LocalDynamic

    Select Case PressureType
      ' NotSpecified follows the selection's own pressure type. Both is treated like Total.
      Case PressureType.NotSpecified 'Default
        If Fan.SelectionInformation.PressureType = PressureType.Total Then
          Pressure += LocalDynamic
        End If
      Case PressureType.Static
      Case PressureType.Total, PressureType.Both
        Pressure += LocalDynamic
    End Select

    ' Output factors are applied after efficiency, so they never affect it.
    Volume *= VolumeFactor
    Pressure *= PressureFactor
    Dynamic *= PressureFactor

    If Curve.PowerCurve Or Curve.InputPowerCurve Then
      Power *= PowerFactor
    End If

  End Sub

End Class
