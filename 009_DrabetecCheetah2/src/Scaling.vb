' Scales one point of a fan's test curve to the selected speed and diameter with the fan laws,
' then corrects it for density, barometric pressure, velocity pressure and tip clearance.
' ScalePerformance works on Volume, Pressure, Power, Efficiency and Dynamic by reference, so
' callers pass curve values in and read scaled values back. The fan's SelectionInformation and its
' Conditions supply the correction factors and densities. ChartOptions can select a duty-point
' density or an override density. Handlers of CustomVelocityPressure may replace the built-in
' velocity pressure calculation.
Imports Drabetec.Cheetah2.ChartPlot
Imports Drabetec.Global

Public Class Scaling
    ''' <summary>
    ''' A handler that sets Handled supplies velocity pressure and velocity itself, and the returned
    ''' velocity pressure is still multiplied by the density ratios.
    ''' </summary>
    Public Shared Event CustomVelocityPressure(ByVal Fan As Fan, ByVal MetricVolume As Double, ByVal Density As Double, ByRef MetricVelocityPressure As Double, ByRef MetricVelocity As Double, ByRef Handled As Boolean)

    Public Shared Sub ScalePerformance(ByVal Fan As Drabetec.Cheetah2.Fan, ByVal Curve As Drabetec.Cheetah2.Curve, _
                                        ByRef Volume As Double, ByRef Pressure As Double, ByRef Power As Double, ByRef Efficiency As Double, ByRef Dynamic As Double, _
                                        Optional ByVal VolumeFactor As Double = 1, Optional ByVal PressureFactor As Double = 1, Optional ByVal PowerFactor As Double = 1, Optional ByVal Speed As Double = 0, Optional ByVal Size As Double = 0, Optional ByVal PressureType As Constants.PressureType = Constants.PressureType.ptUndefined, Optional ByVal EfficiencyType As Constants.PressureType = Constants.PressureType.ptUndefined, Optional ByVal ChartOptions As ChartOptions = Nothing)
        Dim myRadialVelocity, myRadialVelocityPressure, myDensityFactor, myOverrideDensityFactor, myWheelDensity, myTestDensity As Double
        Dim myCustomHandled As Boolean
        Dim myBarmoetricFactor, AirDensity, myAtmosphericPressure As Double
        '
        'Standard 2.5 Flyweight correction
        '
        Dim mySelectionDensity As Double
        ' The density ratio is the chosen duty point's density, converted to kg/m3 and divided by
        ' the test density. An index that is unset, -1 or past the list end, or a point with no
        ' density, falls back to Conditions.ADR.
        If ChartOptions IsNot Nothing AndAlso ChartOptions.DutyPointIndex.HasValue AndAlso ChartOptions.DutyPointIndex <> -1 AndAlso ChartOptions.DutyPointIndex < Fan.SelectionInformation.Advanced.DutyPoints.Count AndAlso Fan.SelectionInformation.Advanced.DutyPoints(ChartOptions.DutyPointIndex.Value).Density.HasValue Then
            mySelectionDensity = Conversion.ChangeDensityUnit(Fan.SelectionInformation.Advanced.DutyPoints(ChartOptions.DutyPointIndex.Value)._Density.Value, Fan.SelectionInformation.Conditions.DensityUnit, Constants.DensityUnit.duKgM3) / Fan.SelectionInformation.Conditions.cTestDensity
        Else
            mySelectionDensity = Fan.SelectionInformation.Conditions.ADR
        End If

        '
        'Override Density Factor
        '
        myOverrideDensityFactor = If(ChartOptions Is Nothing, 1, If(ChartOptions.OverrideDensity > 0, ChartOptions.OverrideDensity / Fan.SelectionInformation.Conditions.CalculatedDensity, 1))
        '
        myTestDensity = Fan.SelectionInformation.Conditions.cTestDensity
        myCustomHandled = False
        ' A zero Speed or Size means the fan's selection speed or diameter is used.
        If Speed = 0 Then Speed = Fan.SelectionSpeed
        If Size = 0 Then Size = Fan.Diameter

        '
        'Speed Factor
        '
        If (Fan.SelectionInformation.SpeedFactor > 0) Then
            ' A SpeedFactor of 1.1 turns 1450 rpm into about 1318 rpm before the fan laws are
            ' applied; a zero or negative factor is ignored.
            Speed = Speed / Fan.SelectionInformation.SpeedFactor
        End If

        '
        'V change
        '
        Volume = Volume * (Speed / Curve.Speed) * (Size / Curve.Diameter) ^ 3
        '
        'Volume Factor
        '
        If (Fan.SelectionInformation.VolumeFactor > 0) Then
            ' This runs before velocity pressure is derived from Volume, so the selection's
            ' VolumeFactor also changes the dynamic pressure.
            Volume = Volume * Fan.SelectionInformation.VolumeFactor
        End If
        '
        'P Change
        '
        Pressure = Pressure * (Speed / Curve.Speed) ^ 2 * (Size / Curve.Diameter) ^ 2 * mySelectionDensity * myOverrideDensityFactor
        '
        'Power Change
        '
        If Curve.PowerCurve Then

            ' At twice the curve speed and the same diameter, volume doubles, pressure rises 4
            ' times and power 8 times, before the density ratios are applied.
            Power = Power * (Speed / Curve.Speed) ^ 3 * (Size / Curve.Diameter) ^ 5 * mySelectionDensity * myOverrideDensityFactor
            '
            'Power Factor
            '
            If (Fan.SelectionInformation.PowerFactor > 0) Then
                Power = Power * Fan.SelectionInformation.PowerFactor
            End If
        End If
        '
        'Velocity Pressure
        '
        myCustomHandled = False
        ' Without a handler, velocity pressure comes from Volume / Fan.Area at test density. If
        ' Area is not positive it stays 0, which later skips the dynamic subtraction.
        RaiseEvent CustomVelocityPressure(Fan, Volume, myTestDensity, myRadialVelocityPressure, myRadialVelocity, myCustomHandled)
        If Not myCustomHandled And Fan.Area > 0 Then
            myRadialVelocity = Volume / Fan.Area
            myRadialVelocityPressure = 0.5 * myTestDensity * myRadialVelocity ^ 2
        End If
        myRadialVelocityPressure = myRadialVelocityPressure * mySelectionDensity * myOverrideDensityFactor
        '
        'Baro Adjustment
        '
        'If The fan is suction then adjust pressure.
        'Correct only variables received in atm and convert if necessary
        '
        If Fan.SelectionInformation.PressureBasis = Constants.PressureBasis.pbSuction Then

            ' Only suction-based selections get this correction. Dividing Pressure by
            ' mySelectionDensity removes the density ratio applied above.
            myAtmosphericPressure = Fan.SelectionInformation.Conditions.MetricBarometricPressure

            AirDensity = Conversion.ChangeDensityUnit(Fan.SelectionInformation.Conditions.CalculatedDensity, Fan.SelectionInformation.Conditions.DensityUnit, Constants.DensityUnit.duKgM3)

            ' Pressure is in Pa, as the barometric pressure here. For example, 101325 and 2000
            ' at a density ratio of 1 give about 0.980.
            myBarmoetricFactor = (myAtmosphericPressure - Pressure / mySelectionDensity) / myAtmosphericPressure

            myWheelDensity = AirDensity

            ' myWheelDensity equals AirDensity, so this factor is just the barometric factor. It
            ' scales Power even for curves without power.
            myDensityFactor = ((myWheelDensity * myBarmoetricFactor / AirDensity))

            Pressure = Pressure * myDensityFactor
            Power = Power * myDensityFactor
        End If
        'To ignore, set DynamicPressureFactor to 0
        If Fan.SelectionInformation.DynamicPressureFactor <> 0 Then
            If myRadialVelocityPressure > 0 Then
                ' With a factor of 1 and 150 Pa of velocity pressure, 800 Pa becomes 650 Pa.
                Pressure = Pressure - (Fan.SelectionInformation.DynamicPressureFactor * myRadialVelocityPressure)
            End If
        End If
        '
        'Tip Clearance
        '
        If Fan.SelectionInformation.TipClearanceFactor > 0 Then
            ' A factor of 0.95 turns 500 into about 526.
            Pressure = Pressure / Fan.SelectionInformation.TipClearanceFactor
        End If

        If Curve.PowerCurve Then
            Select Case EfficiencyType
                Case Constants.PressureType.ptUndefined, Constants.PressureType.ptTotalStatic
                    ' Efficiency uses pressure before the conversion to total and before the
                    ' caller's factors, so those factors do not change it. Other efficiency types
                    ' leave Efficiency as passed in.
                    Efficiency = (Volume * Pressure) / (Power * 10)
                Case Constants.PressureType.ptTotalTotal
                    Efficiency = (Volume * (Pressure + myRadialVelocityPressure)) / (Power * 10)
            End Select
        End If

        Dynamic = myRadialVelocityPressure
        '
        'Change Pressure Type from Ts to Tt
        '
        Select Case PressureType
            ' An explicit pressure type wins; total static keeps the pressure as corrected so far.
            Case Constants.PressureType.ptTotalStatic

            Case Constants.PressureType.ptTotalTotal, Constants.PressureType.ptTotal
                Pressure = Pressure + myRadialVelocityPressure

            ' With no explicit type, the selection's own PressureType decides, and only
            ' total-total adds velocity pressure.
            Case Constants.PressureType.ptUndefined
                Select Case Fan.SelectionInformation.PressureType
                    Case Constants.PressureType.ptTotalTotal
                        Pressure = Pressure + myRadialVelocityPressure
                End Select

        End Select

        '
        'Pressure factor
        '
        Volume = Volume * VolumeFactor
        ' The caller's factors come last, and Dynamic gets the pressure factor so that it stays in
        ' step with Pressure.
        Pressure = Pressure * PressureFactor
        Dynamic = Dynamic * PressureFactor
        '
        'Power Factor
        '
        If Curve.PowerCurve Then
            Power = Power * PowerFactor
        End If
    End Sub

End Class
