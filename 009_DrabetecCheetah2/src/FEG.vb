' Grades a fan by comparing its peak total-total efficiency with a diameter-dependent upper limit,
' scaled by a table of grade multipliers listed from 85 down to 50. The result is the last grade
' whose scaled limit the efficiency did not exceed, or 0 when no grade applies. The limit lives in
' shared state that each call overwrites.
Option Strict On
Option Explicit On

Public Class FEG

    Private Shared Property FEG85UpperLimitEfficiency As Double

    Private Shared Property FEG50LowerLimitEfficiencyMultiplierFromFEG85 As Double = 0.56234133

    Private Shared Property MultiplierFromFEG85 As New Dictionary(Of Integer, Double) From {{85, 1}, {80, 0.94406088}, {75, 0.89125094}, {71, 0.84139514}, {67, 0.79432823}, {63, 0.74989421}, {60, 0.70794578}, {57, 0.66834392}, {53, 0.63095734}, {50, 0.59566214}}

    Public Shared Function Calculate(fan As Fan) As Integer

        Dim FEG As Integer = Nothing

        Dim FEGPrevious As Integer = Nothing

        ' Diameters above 1016 are capped, so every larger fan gets the 1016 limit.
        Dim D As Double = If(fan.Diameter > 1016, 1016, fan.Diameter)

        Dim FEGAtPeakEfficiency As EnergyCalculation.EfficiencyPoint = EnergyCalculation.CalculatePeakEfficiencyPoint(fan, Nothing, Nothing, False, False, False, False, Constants.PressureType.ptTotalTotal)

        Dim Dx As Double = 1016

        Dim Cx As Double = 113.92

        Dim A8 As Double = 10 ^ (1.925) - 15 + 112 * Math.Exp(-Dx / Cx)

        Dim B6 As Double = 793.75 / 15 ^ 2

        Dim B7 As Double = 84.666666666666671

        FEG85UpperLimitEfficiency = A8 + (81 + D / B6 - (D / B7) ^ 2) ^ 0.5 - 112 * Math.Exp(-D / Cx)

        For Each item As KeyValuePair(Of Integer, Double) In MultiplierFromFEG85

            Dim FEG85LimitAtFEG As Double = FEG85UpperLimitEfficiency * item.Value

            ' Example: with a limit of 80 and an efficiency of 70, grade 85 (limit 80), grade 80
            ' (75.5) and grade 75 (71.3) are not exceeded, but grade 71 (67.3) is, so the result
            ' is 75. Exceeding the full limit at grade 85 gives 0.
            If FEGAtPeakEfficiency.Efficiency > FEG85LimitAtFEG Then
                FEG = FEGPrevious
                Exit For
            Else
                FEGPrevious = item.Key

                'Checks if Efficiency is higher than FEG50 LowerLimitEfficiency, if true FEG = FEG50 else try to find if valid for FEG85
                If item.Key = 50 Then
                    If FEGAtPeakEfficiency.Efficiency > (FEG85UpperLimitEfficiency * FEG50LowerLimitEfficiencyMultiplierFromFEG85) Then
                        FEG = FEGPrevious
                        Exit For
                    End If

                End If
            End If
        Next

        Return FEG

    End Function

End Class
