' Calculates and reports a fan energy index together with its intermediate values. Calculate reads
' the selection of an item that must also be a Fan and builds the reference input power. It
' applies belt and motor efficiencies to both the reference and the actual power, stores every
' intermediate in a fresh FEICalculationOutput on the item's FEICalculation, and returns whether
' the rounded index reaches 1.00. ShowFEIDebug recomputes nothing: it prints formulas beside the
' values the last Calculate left in that Output, so it must run after Calculate.
Option Strict Off
Option Explicit On

''' <summary>
''' Holds the intermediate and final values of one Calculate run; any field a run never reaches
''' keeps its default of 0 or False.
''' </summary>
<System.Serializable()> Public Class FEICalculationOutput
    Public Property FEPrefMotorEfficiency As Double 'nmotor,ref
    Public Property FEPactMotorEfficiency As Double 'nmotor,act
    Public Property FEPrefBeltEfficiency As Double 'ntrans,ref
    Public Property FEPactBeltEfficiency As Double 'ntrans,act
    Public Property Hiref As Double
    Public Property FEPref As Double
    Public Property FEPact As Double
    Public Property FEI As Double
    Public Property CeC_11349_3 As Boolean

End Class
''' <summary>
''' Settings that steer Calculate: sale as wire-to-air, a motor power override, a nominal frequency
''' override, and whether the fan is ducted.
''' </summary>
<System.Serializable()> Public Class FEICalculation
    ''' <summary>
    ''' Fan is being sold as a wire to air unit with motor and drive installed
    ''' </summary>
    ''' <remarks></remarks>
    Public Property WireToAir As Boolean = False
    Public Overridable Property RatedMotorPower As Double?
    Public Overridable Property MotorPowerUnit As Constants.PowerUnit
    Public Overridable Property NominalHertz As Constants.Hertz?
    Public Overridable Property SpeedControlled As Boolean = False
    ''' <summary>
    ''' True selects a reference efficiency of 66%, False selects 60%.
    ''' </summary>
    Public Property Ducted As Boolean = True
    ''' <summary>
    ''' Replaced with a new instance at the start of each Calculate, so it reflects only the latest
    ''' run.
    ''' </summary>
    Public Property Output As FEICalculationOutput
End Class

Public Module FEICalculationExtensions

    ''' <summary>
    ''' Motor, when given, takes the place of the fan's active motor. The function returns False
    ''' when there is neither a motor nor a RatedMotorPower override, or on overload; in those cases
    ''' Output holds only what was set before the return.
    ''' </summary>
    Public Function Calculate(ByVal item As Cheetah2.IFEICalculation, Optional Motor As Motor = Nothing, Optional includeVFDCapacity As Boolean = False) As Boolean

        Dim Fan As Fan = TryCast(item, Fan)
        Dim aMotor As Motor = If(Motor, Fan.Motors.ActiveMotor)
        Dim FEICalculation As FEICalculation = item.FEICalculation
        ' Output is reset before any early return, so ShowFEIDebug never shows values left from an
        ' earlier run.
        FEICalculation.Output = New FEICalculationOutput
        Dim Output As FEICalculationOutput = FEICalculation.Output

        'Constants
        Dim FefficiencyPrefSub1 As Double = 1
        ' Transmission efficiencies stay 1 for direct drives, which makes them drop out of the
        ' power divisions below.
        Dim FefficiencyPrefSub2 As Double = 1 'Direct Drive 
        Dim FefficiencyActSub1 As Double = 1
        Dim FefficiencyActSub2 As Double = 1 'Direct Drive 

        'Start FEI Calculation
        Dim SI As SelectionInformation = Fan.SelectionInformation

        ' The flow is taken as actual volume in m3/s, with False passed for the Eurovent flag.
        Dim UnitFlow As Double = Conversion.ChangeVolumeUnit(Fan.SelectionVolume,
                                                             SI.VolumeUnit, Constants.VolumeUnit.vuM3S,
                                                             Constants.VolumeType.vtActual,
                                                             Constants.VolumeType.vtActual, Nothing, False)

        'total pressure basis is required for calculation
        Dim UnitPressure As Double = Conversion.ChangePressureUnit(
                                                            Fan.SelectionTotalPressure,
                                                            SI.PressureUnit, Constants.PressureUnit.puPa, False)

        ' Shaft power in kW; both the overload check and the actual input power start from this
        ' value.
        Dim FanInputPower As Double = Conversion.ChangePowerUnit(Fan.SelectionPower, SI.PowerUnit, Constants.PowerUnit.pukW, False)
        Dim FanInputPowerInW As Double = Conversion.ChangePowerUnit(FanInputPower, Constants.PowerUnit.pukW, FEICalculation.MotorPowerUnit, False)
        Dim AirDensity As Double = SI.Conditions.CalculatedDensity
        Dim StandardAirDensity As Double = SI.Conditions.StandardDensity

        Dim UnitFlowReference As Double = 0.118
        Dim UnitPressureReference As Double = 100.0
        Dim UnitFlowReferenceImperial As Double = 250
        Dim UnitPressureReferenceImperial As Double = 0.4

        Dim UnitFlowImperial As Double = UnitFlow * 2118
        Dim UnitPressureImperial As Double = UnitPressure / 25.4 / 9.81

        '>---------------------------------------------------
        'First of all, calculate refference input power
        '[in kW]
        Dim Eta1Reference As Double

        If item.FEICalculation.Ducted Then
            Eta1Reference = 66.0
        Else
            Eta1Reference = 60.0
        End If

        Dim aTotalMotorPower As Double

        ' An override is read in MotorPowerUnit. Otherwise the motor rating is taken in its
        ' RatingUnit.
        If item.FEICalculation.RatedMotorPower IsNot Nothing Then
            ' The IsNot Nothing test on the Nullable guarantees a value for CType to unwrap.
            aTotalMotorPower = Conversion.ChangePowerUnit(CType(item.FEICalculation.RatedMotorPower, Double), item.FEICalculation.MotorPowerUnit, Constants.PowerUnit.pukW, False)
        Else
            If aMotor Is Nothing Then Return False
            aTotalMotorPower = Conversion.ChangePowerUnit(aMotor.RatedPower, aMotor.RatingUnit, Constants.PowerUnit.pukW, False)
        End If

        Dim FEIHertz As Nullable(Of Constants.Hertz) = FEICalculation.NominalHertz
        'If fan has no actual NominalHertz value use the motor's rated Hertz
        If Not FEIHertz.HasValue Then
            FEIHertz = aMotor.RatedHertz
        End If

        'calculate FEIRef having simulated impeller using the selection tools
        Dim STools As New SelectionTools

        'Calculating Reference Input Power Metrically
        Dim MetricDDInputPower As Double = ((((UnitFlow + UnitFlowReference) * ((UnitPressure + UnitPressureReference * (AirDensity / StandardAirDensity)))) / (1000 * (Eta1Reference / 100.0))))

        'Calculating Reference Input Power imperially
        Dim HirefImperial As Double = (UnitFlowImperial + UnitFlowReferenceImperial) * ((UnitPressureImperial) + UnitPressureReferenceImperial * (AirDensity / StandardAirDensity)) / (6343 * Eta1Reference / 100.0)

        ' Scratch fan that carries only the reference power, because the loss functions take their
        ' power from the fan they are given.
        Dim FanNew As New Fan

        FanNew.SelectionPower = MetricDDInputPower
        ' Example: 2 m3/s at 1000 Pa, equal densities, ducted: (2.118 * 1100) / 660 ≈ 3.53 kW.
        Output.Hiref = MetricDDInputPower

        'Calculate nTransRef for belt drive at the refference point
        If SI.DriveType = Constants.DriveType.Belt Then
            ' The reference belt efficiency is evaluated at the reference power, not at the fan's
            ' own power.
            FefficiencyPrefSub1 = STools.CalculateDriveLoss(FanNew, Constants.DriveLossType.AMCA208VBelt)
            Output.FEPrefBeltEfficiency = FefficiencyPrefSub1
            'Actual Belt Losses at FanPoint

            If SI.DriveType = Constants.DriveType.Belt AndAlso FEICalculation.WireToAir = True Then
                ' The actual belt efficiency comes from the real fan only when it is sold
                ' wire-to-air; otherwise FefficiencyActSub1 stays 1 and the actual power is not
                ' reduced by belt losses.
                FefficiencyActSub1 = STools.CalculateDriveLoss(Fan, Constants.DriveLossType.AMCA208VBelt)
            Else
                FefficiencyActSub1 = 1
            End If
            ' For direct drives neither belt field is written, so both stay 0 in Output.
            Output.FEPactBeltEfficiency = FefficiencyActSub1
        End If

        'Calculate nmtr,ref [XX% for motor power x]
        Dim nMtr0 As Double = SelectionTools.CalculateMotorLoss(FanNew, FefficiencyPrefSub1, Constants.MotorLossType.AMCA208MotorLoss)
        Output.FEPrefMotorEfficiency = nMtr0

        Dim calcP1Act As Double

        calcP1Act = FanInputPower / FefficiencyActSub1
        ' Example: 8 kW shaft power, a belt efficiency of 1 and a 5 kW motor give 8 > 7.5, so
        ' False is returned with FEPactMotorEfficiency still 0, which ShowFEIDebug reports as
        ' OVERLOAD.
        If calcP1Act > (1.5 * aTotalMotorPower) Then
            'to stop calculation as per FEG regulation
            'If the selection Power is larger than the 150% of the motor rating, then regard the condition as overload
            Return False
        End If

        ' Calculate nMotor
        Dim nMotor As Double = SelectionTools.CalculateMotorLoss(Fan, FefficiencyActSub1, Constants.MotorLossType.AMCA208MotorLoss)
        Output.FEPactMotorEfficiency = nMotor

        'Calculate P1Ref [in kW]
        Dim FEPref1 As Double = MetricDDInputPower * (1 / FefficiencyPrefSub1) * (1 / nMtr0)
        ' Reference electrical input power is the reference shaft power divided by both reference
        ' efficiencies.
        Output.FEPref = FEPref1

        'Calculate P1 [in kW]
        Dim FEPact2 As Double = FanInputPower * (1 / FefficiencyActSub1) * (1 / nMotor)
        Output.FEPact = FEPact2

        'Calculate FEI [A number rounded to 0.01, compare to the lower value 1.00 because the value should not be rounded down to 0.995]
        Dim fei As Double = FEPref1 / FEPact2

        ' Ties round away from zero; for example 0.996 becomes 1.00 and passes, while 0.994
        ' becomes 0.99 and fails.
        fei = Math.Round(fei, 2, MidpointRounding.AwayFromZero)

        ' The index is stored already rounded, so the debug report shows the same two-decimal
        ' value that decided the result.
        Output.FEI = fei
        Output.CeC_11349_3 = (Output.FEI >= 1.0)

        Return Output.CeC_11349_3
    End Function

    ''' <summary>
    ''' Prints the Output stored by the last Calculate on this item, so Calculate must run first.
    ''' The overload outcome is also read from that Output.
    ''' </summary>
    Public Function ShowFEIDebug(ByVal item As Cheetah2.IFEICalculation) As String

        ' The item must be a Fan, and its active motor is used here, not any motor that was passed
        ' to Calculate.
        Dim Fan As Fan = TryCast(item, Fan)
        Dim Motor As Motor = Fan.Motors.ActiveMotor

        Dim sb As New System.Text.StringBuilder

        If Motor IsNot Nothing Then

            Dim FanNew As New Fan

            'Start FEI Calculation
            Dim UnitFlow As Double = Conversion.ChangeVolumeUnit(Fan.SelectionVolume,
                                                                 Fan.SelectionInformation.VolumeUnit, Constants.VolumeUnit.vuM3S,
                                                                 Constants.VolumeType.vtActual,
                                                                 Constants.VolumeType.vtActual, Nothing, False)

            Dim UnitPressure As Double = Conversion.ChangePressureUnit(
                                                                Fan.SelectionTotalPressure,
                                                                Fan.SelectionInformation.PressureUnit, Constants.PressureUnit.puPa, False)

            Dim AirDensity As Double = Fan.SelectionInformation.Conditions.CalculatedDensity
            Dim StandardAirDensity As Double = Fan.SelectionInformation.Conditions.StandardDensity

            sb.AppendLine("FEI Calculation Debugging Information")
            sb.AppendLine("------")
            sb.AppendLine("Fan Category: Laboratory Exhaust")
            sb.AppendLine("FEI Pressure Basis: Total")
            sb.AppendLine(String.Format("Selection Volume: {0}", Conversion.VolumeToString(Conversion.ChangeVolumeUnit(Fan.SelectionVolume, Fan.SelectionInformation.VolumeUnit, Constants.VolumeUnit.vuM3S, Constants.VolumeType.vtActual, Constants.VolumeType.vtActual, Nothing, False), Constants.VolumeUnit.vuM3S, True, Constants.VolumeType.vtUndefined, Nothing)))
            sb.AppendLine(String.Format("Total Pressure: {0}", Conversion.PressureToString(Conversion.ChangePressureUnit(Fan.SelectionTotalPressure, Fan.SelectionInformation.PressureUnit, Constants.PressureUnit.puPa, False), Constants.PressureUnit.puPa, True, Nothing)))
            sb.AppendLine(String.Format("Motor Rated Power: {0} kW", Motor.RatedPower))
            sb.AppendLine(String.Format("Selection Power: {0} kW", Fan.SelectionPower))
            sb.AppendLine(String.Format("Air Density:{0} {1}", Fan.SelectionInformation.Conditions.CalculatedDensity, Conversion.DensityUnitToString(Constants.DensityUnit.duKgM3, Nothing)))
            sb.AppendLine(String.Format("Standard Air Density: {0} {1}", Fan.SelectionInformation.Conditions.StandardDensity, Conversion.DensityUnitToString(Constants.DensityUnit.duKgM3, Nothing)))
            sb.AppendLine("Q0: 0.118 m3/s")
            sb.AppendLine("P0: 100 Pa")
            sb.AppendLine("no: 66% for ducted application & 60% for non-ducted application.")

            sb.AppendLine("------")
            sb.AppendLine("Hi,ref = ((Selection Volume + Q0) * (Total Pressure + P0 * (Air Density / Standard Air Density))) / (1000.00 * (no / 100.00))")
            ' Values from here on come from Output rather than being recomputed, so they reflect
            ' the last Calculate, including any motor override.
            sb.AppendLine(String.Format("Hi,ref = {0}", item.FEICalculation.Output.Hiref))


            sb.AppendLine("------")

            sb.AppendLine("ntrans,ref = 0.96 * (Hi,ref / (Hi,ref + (2.2 * 0.746))^0.05)")
            sb.AppendLine(String.Format("ntrans,ref = {0}", item.FEICalculation.Output.FEPrefBeltEfficiency))

            sb.AppendLine("------")

            sb.AppendLine("Ht,ref = Hi,ref / ntrans,ref")
            ' Direct drives leave the reference belt efficiency at 0, so it is treated as 1 here
            ' to avoid dividing by zero.
            sb.AppendLine(String.Format("Ht,ref = {0}", (item.FEICalculation.Output.Hiref / If(item.FEICalculation.Output.FEPrefBeltEfficiency = 0.0, 1.0, item.FEICalculation.Output.FEPrefBeltEfficiency))))

            sb.AppendLine("nmtr,ref = -0.0038 * [LOG10(Ht,ref)]^4 + 0.0258 * [LOG10(Ht,ref)]^3 + -0.0726 * [LOG10(Ht,ref)]^2 + 0.1256 * [LOG10(Ht,ref)]^1 + 0.8503")
            sb.AppendLine(String.Format("nmtr,ref = {0}", item.FEICalculation.Output.FEPrefMotorEfficiency))

            sb.AppendLine("------")

            sb.AppendLine("FEPref = Hi,ref * (1 / ntrans,ref) * (1 / nmtr,ref)")
            sb.AppendLine(String.Format("FEPref (Motor Efficiency): {0}", item.FEICalculation.Output.FEPref))

            sb.AppendLine("------")

            Dim aTotalMotorPower = Motor.RatedPower
            Dim FefficiencyActSub1 As Double = 0.0
            ' Only the drive type is checked here; for a belt drive not sold wire-to-air,
            ' Calculate stored an actual belt efficiency of 1.
            If Fan.SelectionInformation.DriveType = Constants.DriveType.Belt Then
                sb.AppendLine("ntrans,act = 0.96 * (Hi,ref / (Hi,ref + (2.2 * 0.746))^0.05)")
                sb.AppendLine(String.Format("ntrans,act = {0}", item.FEICalculation.Output.FEPactBeltEfficiency))
            Else
                sb.AppendLine("ntrans,act = 1")
            End If

            sb.AppendLine("------")

            ' A zero actual motor efficiency is read as the overload case, because Calculate
            ' returns before setting it; the report stops after the overload message.
            If item.FEICalculation.Output.FEPactMotorEfficiency = 0.0 Then
                sb.AppendLine("Selection Power / ntrans,act > 1.5 * Motor Power")
                sb.AppendLine("OVERLOAD!")
                Return sb.ToString
            Else
                sb.AppendLine(String.Format("nmtr,act: {0}", item.FEICalculation.Output.FEPactMotorEfficiency))
            End If

            sb.AppendLine("------")

            sb.AppendLine("FEPact = Selection Power * (1 / ntrans,act) * (1 / nmtr,act)")
            sb.AppendLine(String.Format("FEPact = {0}", item.FEICalculation.Output.FEPact))

            sb.AppendLine("------")

            sb.AppendLine("FEI = FEPref / FEPact")
            sb.AppendLine(String.Format("FEI = {0}", item.FEICalculation.Output.FEI))

        Else

            ' Without an active motor, only this line is returned.
            sb.AppendLine("No motor found!")

        End If

        Return sb.ToString

    End Function

End Module
