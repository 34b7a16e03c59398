' Computes a fan energy index as the ratio of a reference electrical input power to the fan's
' actual input power. The reference power is built from the selection flow and pressure plus fixed
' offsets. Both powers pass through the same belt-drive and motor loss functions, and the
' reference side uses a scratch Fan that holds only the reference shaft power. The function
' returns 0 without an active motor, -1 on overload or a failed conversion, and otherwise the
' ratio to two decimals.
Option Strict On

Public Class FEI
    'Returns -1 in case of calculation error
    Public Shared Function CalculateFEI(fan As Fan, PressureBasis As Constants.PressureType, WireToAir As Boolean, VSD As Boolean) As Double
        If fan.Motors.ActiveMotor Is Nothing Then Return 0


        Dim FEI As Double = 0.0
        Dim fanNew As New Fan
        Dim motor As Motor = fan.Motors.ActiveMotor

        Dim nTrans0 As Double = 1
        Dim nTrans As Double = 1
        Dim nMotor0 As Double = 0
        Dim nMotor As Double = 0

        Dim Q As Double = Conversion.ChangeVolumeUnit(fan.SelectionVolume, fan.SelectionInformation.VolumeUnit, Constants.VolumeUnit.vuM3S, Constants.VolumeType.vtActual, Constants.VolumeType.vtActual, Nothing, fan.SelectionInformation.IsEurovent)
        Dim P As Double = Conversion.ChangePressureUnit(If(PressureBasis = Constants.PressureType.ptTotalTotal, fan.SelectionTotalPressure, fan.SelectionStaticPressure), fan.SelectionInformation.PressureUnit, Constants.PressureUnit.puPa, False)
        Dim rho As Double = fan.SelectionInformation.Conditions.CalculatedDensity
        Dim rho0 As Double = fan.SelectionInformation.Conditions.StandardDensity
        Dim RatedHertz As Double = motor.RatedHertz

        Dim Q0 As Double = 0.118
        Dim P0 As Integer = 100
        Dim FEI_Eta0 As Double = If(PressureBasis = Constants.PressureType.ptTotalTotal, 66, 60)   'constant
        ' Example: Q = 1 m3/s, P = 500 Pa and rho = rho0 give (1.118 * 600) / 660 ≈ 1.016 kW on a
        ' total-pressure basis.
        Dim Hi0 As Double = ((Q + Q0) * (P + P0 * (rho / rho0))) / (1000 * (FEI_Eta0 / 100))
        Dim P1 As Double = Conversion.ChangePowerUnit(fan.SelectionPower, fan.SelectionInformation.PowerUnit, Constants.PowerUnit.pukW, False)


        ' The loss functions take their power from the fan they are given, so this scratch fan
        ' carries the reference power to them.
        fanNew.SelectionPower = Hi0

        'Calculate nTrans
        Dim sTools As New SelectionTools
        nTrans = sTools.CalculateDriveLoss(fanNew, Constants.DriveLossType.AMCA208VBelt)

        'Calculate nMotor 
        nMotor = SelectionTools.CalculateMotorLoss(fanNew, If(nTrans = 0.0, 1.0, nTrans), Constants.MotorLossType.AMCA208MotorLoss)

        'Calculate Fan input power
        Dim Hi1 As Double = Hi0 * (1 / nTrans) * (1 / nMotor)

        Dim fei_result As Double = -1.0
        'Calculation nTrans0 & nMotor0
        If Not WireToAir Then
            ' Only belt drives get a transmission efficiency below 1; every other drive keeps
            ' nTrans0 = 1.
            If fan.SelectionInformation.DriveType = Constants.DriveType.Belt Then
                nTrans0 = sTools.CalculateDriveLoss(fan, Constants.DriveLossType.AMCA208VBelt)
            End If


            ' A shaft power above 150% of the motor rating counts as overload and ends the
            ' calculation with -1.
            If P1 / nTrans0 > 1.5 * Conversion.ChangePowerUnit(motor.RatedPower, motor.RatingUnit, Constants.PowerUnit.pukW, False) Then Return -1.0

            nMotor0 = SelectionTools.CalculateMotorLoss(fan, nTrans0, Constants.MotorLossType.AMCA208MotorLoss)


            If P1 / nTrans0 > 1.5 * Conversion.ChangePowerUnit(motor.RatedPower, motor.RatingUnit, Constants.PowerUnit.pukW, False) Then Return -1.0
            Dim ActualInputPower As Double = -1.0
            If Conversion.ChangePowerUnit(motor.RatedPower, motor.RatingUnit, Constants.PowerUnit.pukW, False) <> -1.0 Then
                ActualInputPower = P1 * (1 / nTrans0) * (1 / nMotor0)
            Else
                Return -1.0
            End If



            'Calculate FEI
            fei_result = Hi1 / ActualInputPower


        Else
            'Wire to Air & VSG YES / NO
            Dim ActualInputPower As Double = Conversion.ChangePowerUnit(fan.SelectionInputPower, fan.SelectionInformation.PowerUnit, Constants.PowerUnit.pukW, False)

            ' With wire-to-air, the selection input power is used as the actual input power, with
            ' no drive or motor losses applied.
            fei_result = Hi1 / ActualInputPower


        End If

        ' NaN becomes -1; any other value is rounded by Math.Round, which rounds midpoints to
        ' even.
        fei_result = If(Double.IsNaN(fei_result), -1.0, Math.Round(fei_result, 2))

        Return fei_result

    End Function

End Class
