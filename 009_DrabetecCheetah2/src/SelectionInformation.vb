' Holds the inputs and limits for one fan selection: duty, units, range limits, correction
' factors, sound settings and result records. Pressure and Volume are not stored here; they read
' and write Advanced.ActiveDutyPoint and create an empty duty point on first access. Scaling reads
' SpeedFactor, VolumeFactor, PowerFactor, DynamicPressureFactor, TipClearanceFactor,
' PressureBasis, PressureType and Conditions when it scales a curve point.
Imports Drabetec.Cheetah2.ChartPlot.SoundSpectrum

<Serializable()> Public Class SelectionInformation

    ''' <summary>
    ''' Each new instance gets a fresh GUID string as its identifier.
    ''' </summary>
    Public SelectionId As String = Guid.NewGuid.ToString()


    Public Property Pressure() As Double
        Get
            ' Without Advanced the getter returns 0. Otherwise a read can create and attach an
            ' empty DutyPoint, so even a get can change state.
            If Advanced Is Nothing Then
                Return 0
            Else
                If (Advanced.ActiveDutyPoint Is Nothing) Then
                    Advanced.ActiveDutyPoint = New DutyPoint
                End If
                Return Advanced.ActiveDutyPoint.Pressure
            End If
        End Get
        Set(Value As Double)
            If (Advanced.ActiveDutyPoint Is Nothing) Then
                Advanced.ActiveDutyPoint = New DutyPoint
            End If
            Advanced.ActiveDutyPoint.Pressure = Value
        End Set
    End Property

    ''' <summary>
    ''' Follows the same pattern as Pressure, backed by the active duty point's Volume.
    ''' </summary>
    Public Property Volume() As Double
        Get
            If Advanced Is Nothing Then
                Return 0
            Else
                If (Advanced.ActiveDutyPoint Is Nothing) Then
                    Advanced.ActiveDutyPoint = New DutyPoint
                End If
                Return Advanced.ActiveDutyPoint.Volume
            End If
        End Get
        Set(Value As Double)
            If (Advanced.ActiveDutyPoint Is Nothing) Then
                Advanced.ActiveDutyPoint = New DutyPoint
            End If
            Advanced.ActiveDutyPoint.Volume = Value
        End Set
    End Property

    ''' <summary>
    ''' Supplies the test, calculated and selection densities and the barometric pressure that
    ''' Scaling uses.
    ''' </summary>
    Public Conditions As New Conditions

    Public DriveType As Constants.DriveType
    ''' <summary>
    ''' Scaling subtracts this multiple of the velocity pressure from the pressure; 0 turns that
    ''' off.
    ''' </summary>
    Public DynamicPressureFactor As Double

    Public Overridable Property Hertz As Constants.Hertz

    Public InterceptionType As Constants.InterceptionType = Constants.InterceptionType.itConstantSystem

    Public InterpolationType As Constants.InterpolationType

    Public MaximumDiameter As Double
    Public MaximumDuty As Double
    Public MaximumPressureDuty As Double
    Public MinimumPower As Double
    Public MaximumPower As Double
    Public MaximumSound As Integer
    Public MaximumSpeed As Integer
    Public MinimumTemperature As Double
    Public MaximumTemperature As Double
    Public MinimumVelocity As Double
    Public MaximumVelocity As Double
    Public MaxiumumSpecificFanPower As Double
    Public MaxiumumSpecificFanPowerRegulated As Double

    Public MinimumDiameter As Double
    Public MinimumDuty As Double
    Public MinimumPressureDuty As Double
    Public MinimumSpeed As Integer

    Public Phase As Integer

    Public PitchAngleStepping As Double
    Public PitchSpecified As Double
    Public IndexSpecified As Integer


    Public PowerUnit As Constants.PowerUnit

    ''' <summary>
    ''' Scaling uses this only when its caller passes ptUndefined, and only total-total then adds
    ''' velocity pressure.
    ''' </summary>
    Public PressureType As Constants.PressureType
    ''' <summary>
    ''' Because the default is discharge, Scaling's barometric correction runs only when this is set
    ''' to suction.
    ''' </summary>
    Public PressureBasis As Constants.PressureBasis = Constants.PressureBasis.pbDischarge
    Public PressureUnit As Constants.PressureUnit
    Public DensityUnit As Constants.DensityUnit


    Public Reference As String

    Public SelectionType As Constants.SelectionType

    Public SKUSpecified As String

    Public SpeedSpecified As Integer

    Public DiameterSpecified As Double

    ''' <summary>
    ''' Scaling divides pressure by this value when it is positive.
    ''' </summary>
    Public TipClearanceFactor As Double


    ''' <summary>
    ''' Record type for the entries of ResultInfo, which stays Nothing until a list is assigned.
    ''' </summary>
    <Serializable()> _
    Public Structure ResultInformation
        Public SKU As String
        Public FanGroup As String
        Public ActualVolume As Double
        Public ActualPressure As Double
        Public ActualVolumeExtract As Double
        Public ActualPressureExtract As Double
        Public ActualPower As Double
        Public RejectionResult As Integer
        Public RejectionText As String
        Public SelectionResult As Constants.SelectionResult
    End Structure

    Public UseSelectionsBelow100Percent As Boolean

    Public VelocityUnit As Constants.VelocityUnit

    Public VolumeType As Constants.VolumeType
    Public VolumeUnit As Constants.VolumeUnit

    Public VolumeRangeMaximum As Double
    Public PressureRangeMaximum As Double
    Public MaximumTipSpeed As Double
    'Sound
    Public SoundDistance As Double = 1
    ''' <summary>
    ''' Together with SoundDistance, this gives a default of 1 metre.
    ''' </summary>
    Public SoundDistanceUnit As Constants.DistanceUnit = Constants.DistanceUnit.duM
    Public SoundPropergation As Integer = 11

    Public UseRequestedDutyForCalculations As Boolean = False

    ''' <summary>
    ''' Scaling applies each of these only when positive. SpeedFactor divides the speed, while the
    ''' other two multiply volume and power.
    ''' </summary>
    Public VolumeFactor, PowerFactor, SpeedFactor As Double

    Public VariableSpeedRPMIncrement As Integer = 0

    Public VariableSpeedRPMIncrementDown As Boolean = False


    Public VariableSpeedRPMList As List(Of Integer)
    Public TwoStage As Boolean
    Public CalculateStageIdle As Boolean = False
    Public BeltDriveLossFactor As Double = 0
    Public ServiceFactor As Double = 0

    Public SpecificFanPowerUnit As Constants.SFPUnit = Constants.SFPUnit.Wls

    Public ResultInfo As List(Of ResultInformation)

    ''' <summary>
    ''' Created with the instance so that the Pressure and Volume getters find it; set to Nothing,
    ''' their reads return 0.
    ''' </summary>
    Public Advanced As New Advanced
    Public ApplyTolerancesToAllCurves As Boolean
    Public ExcludeLossesEfficiency As Boolean = False
    Public ConsiderCompressibility As Boolean = False

    Public RequestedQty As Integer

    Public LockSelectedCurveMultiDuties As Boolean = False
    Public MotorEfficiencyGrade As Constants.MotorEfficiency
    Public IsEurovent As Boolean = False

    Public Property DirectivityConstant As eDirectivityConstant = eDirectivityConstant.FreeField

End Class
