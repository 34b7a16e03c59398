''' <summary>
''' Rates a fan selection for energy use and for ErP compliance. The constructor stores the
''' running-cost settings and, from the impeller type and measurement category, fills the below- and
''' above-10 kW constant tables and this instance's efficiency category; CalculateEnergy and
''' CalculateErP then read that state, so one instance serves one fan type and category.
''' CalculateErP asks the shared CalculatePeakEfficiencyPoint for the best point on the fan's
''' curves, turns it into motor input power with the shared CalculateEfficiency, and writes an FMEG
''' rating and pass flags into ErPOutput. CalculateEnergy fills Output with hourly and yearly
''' energy, cost and specific fan power. For the Lot 6 method CalculateErP first calls itself as Lot
''' 11, then adds the Lot 6 figures to the same ErPOutput object.
''' </summary>
Public Class EnergyCalculation

#Region "Enums"
    ''' <summary>
    ''' Zero marks an exempt fan and positive values pick constant tables in the constructor.
    ''' Undefined and the two Force values are negative, so they load no tables, and CalculateErP
    ''' overrides the pass flags for Force2013 and Force2015. Lot6 (7) is positive but has no table
    ''' case. The last three members are aliases that share the values of types 2, 3 and 4.
    ''' </summary>
    Public Enum ErPImpellerType
        Undefined = -100
        'Temporary
        Force2015 = -2
        Force2013 = -1
        Exempt = 0
        AxialFan = 1
        CentrifugalForwardOrRadialCurved = 2
        CentrifugalBackwardCurvedWithoutHousing = 3
        CentrifugalBackwardCurvedWithHousing = 4
        MixedFlowFan = 5
        CrossFlowFan = 6
        Lot6 = 7
        ForwardCurved = CentrifugalForwardOrRadialCurved
        AirfoilCurve = CentrifugalBackwardCurvedWithoutHousing
        BackwardForwardCurve = CentrifugalBackwardCurvedWithHousing
    End Enum
    ''' <summary>
    ''' Lot11 is the default. Lot6 makes CalculateErP run a Lot 11 pass first and also require that
    ''' pass to succeed.
    ''' </summary>
    Public Enum ErPMethod
        Undefined
        Lot11
        Lot6
    End Enum

#End Region

#Region "Properties & Variables"
    ''' <summary>
    ''' One row of constants for an impeller type, measurement category and power band. Constant1
    ''' and Constant2 shape the FMEG curve in CalculateErP, and the two grades are the minimum
    ''' ratings for each year.
    ''' </summary>
    Public Structure clsErPConstants
        Public ErPImpellerType As ErPImpellerType
        Public EfficiencyCategory As Constants.PressureType
        Public MinimumWatts As Integer
        Public MaximumWatts As Integer
        Public Constant1 As Double
        Public Constant2 As Double
        Public MinimumEfficiencyGrade2013 As Integer
        Public MinimumEfficiencyGrade2015 As Integer
    End Structure
    ''' <summary>
    ''' Filled only by the constructor for positive impeller types. CalculateErP picks the first
    ''' when motor input power at the optimum is under 10 kW and the second otherwise. Both are
    ''' public, so a caller can also replace them after construction.
    ''' </summary>
    Public ErPConstantsBelow10K As EnergyCalculation.clsErPConstants
    Public ErPConstantsAbove10K As EnergyCalculation.clsErPConstants

    ''' <summary>
    ''' Chooses where CalculateEnergy takes its power from. It is also copied into ErPOutput, where
    ''' ShowDebug uses it to decide whether motor details are printed.
    ''' </summary>
    Private _PowerType As Constants.EnergyCalculationPowerType
    ''' <summary>
    ''' Multiplier on the chosen power in CalculateEnergy, applied before motor efficiency. For
    ''' example, 0.9 turns 4 kW into 3.6 kW.
    ''' </summary>
    Private _PowerFactor As Double
    ''' <summary>
    ''' Enables division by motor efficiency in CalculateEnergy. CalculateErP only copies it into
    ''' ErPOutput for display.
    ''' </summary>
    Private _UseMotorEfficiency As Boolean
    ''' <summary>
    ''' Yearly running hours and price per kWh. They are multiplied into KWhPerYear and then
    ''' KWhCostPerYear.
    ''' </summary>
    Private _OperatingTimeHours As Double
    Private _KWhCost As Decimal
    ''' <summary>
    ''' CalculateErP switches this to Lot11 while it runs its inner Lot 11 pass and restores Lot6
    ''' afterwards.
    ''' </summary>
    Private _ErPMethod As ErPMethod = ErPMethod.Lot11
    Private _ErPImpellerType As ErPImpellerType
    ''' <summary>
    ''' Categories A and C select static-static efficiency and B and D select total-total, both in
    ''' the tables and in _EfficiencyCategory.
    ''' </summary>
    Private _MeasurementCategory As Constants.InstallationType
    ''' <summary>
    ''' This instance's own, set by the constructor for a positive impeller type. CalculateErP
    ''' hands it to CalculatePeakEfficiencyPoint, so another instance built later cannot change it.
    ''' </summary>
    Private _EfficiencyCategory As Constants.PressureType

    ''' <summary>
    ''' Holds the results of CalculateEnergy. It is created only in the constructor, so each call
    ''' overwrites the previous values field by field.
    ''' </summary>
    Public Output As EnergyCalculation.OutputStructure
    ''' <summary>
    ''' Replaced with a fresh object at the start of each CalculateErP call, so a caller holding the
    ''' old reference keeps the old results.
    ''' </summary>
    Public ErPOutput As EnergyCalculation.clsErPComplianceOutput
#End Region

#Region "Constructors"
    ''' <summary>
    ''' KWhCost arrives as Double and is stored as Decimal. ErPFanType defaults to Exempt, which
    ''' loads no tables and makes CalculateErP report exempt. For the two impeller types whose case
    ''' rejects the measurement category, construction throws instead of leaving blank tables.
    ''' </summary>
    Public Sub New(PowerType As Constants.EnergyCalculationPowerType, PowerFactor As Double, UseMotorEfficiency As Boolean,
                   OperatingTimeHours As Double, KWhCost As Double,
                   Optional ErPFanType As EnergyCalculation.ErPImpellerType = ErPImpellerType.Exempt, Optional MeasurementCategory As Constants.InstallationType = Constants.InstallationType.NA, Optional ErPMethod As ErPMethod = ErPMethod.Lot11
                   )
        _PowerType = PowerType
        _PowerFactor = PowerFactor

        _UseMotorEfficiency = UseMotorEfficiency

        _OperatingTimeHours = OperatingTimeHours
        _KWhCost = KWhCost

        _MeasurementCategory = MeasurementCategory

        _ErPImpellerType = ErPFanType

        _ErPMethod = ErPMethod

        ' Only positive impeller types load tables and set this instance's efficiency category.
        If _ErPImpellerType > 0 Then

            ' Each case loads two bands that share the efficiency category and minimum grades and
            ' differ only in the size limits and in Constant1 and Constant2. A category that no
            ' case names, such as NA for axial fans, leaves both tables at their defaults, except
            ' for the two types whose Case Else throws.
            Select Case _ErPImpellerType
                Case ErPImpellerType.AxialFan
                    Select Case _MeasurementCategory
                        Case Constants.InstallationType.A, Constants.InstallationType.C
                            ErPConstantsBelow10K = New EnergyCalculation.clsErPConstants With {
                                .ErPImpellerType = ErPImpellerType.AxialFan,
                                .EfficiencyCategory = Constants.PressureType.ptStaticStatic,
                                .MinimumWatts = 125,
                                .MaximumWatts = 10000,
                                .Constant1 = 2.74,
                                .Constant2 = 6.33,
                                .MinimumEfficiencyGrade2013 = 36,
                                .MinimumEfficiencyGrade2015 = 40
                            }
                            ErPConstantsAbove10K = New EnergyCalculation.clsErPConstants With {
                                .ErPImpellerType = ErPImpellerType.AxialFan,
                                .EfficiencyCategory = Constants.PressureType.ptStaticStatic,
                                .MinimumWatts = 10001,
                                .MaximumWatts = 5000000,
                                .Constant1 = 0.78,
                                .Constant2 = 1.88,
                                .MinimumEfficiencyGrade2013 = 36,
                                .MinimumEfficiencyGrade2015 = 40
                            }
                        Case Constants.InstallationType.B, Constants.InstallationType.D
                            ErPConstantsBelow10K = New EnergyCalculation.clsErPConstants With {
                                .ErPImpellerType = ErPImpellerType.AxialFan,
                                .EfficiencyCategory = Constants.PressureType.ptTotalTotal,
                                .MinimumWatts = 125,
                                .MaximumWatts = 10000,
                                .Constant1 = 2.74,
                                .Constant2 = 6.33,
                                .MinimumEfficiencyGrade2013 = 50,
                                .MinimumEfficiencyGrade2015 = 58
                            }
                            ErPConstantsAbove10K = New EnergyCalculation.clsErPConstants With {
                                .ErPImpellerType = ErPImpellerType.AxialFan,
                                .EfficiencyCategory = Constants.PressureType.ptTotalTotal,
                                .MinimumWatts = 10001,
                                .MaximumWatts = 5000000,
                                .Constant1 = 0.78,
                                .Constant2 = 1.88,
                                .MinimumEfficiencyGrade2013 = 50,
                                .MinimumEfficiencyGrade2015 = 58
                            }
                    End Select
                Case ErPImpellerType.CentrifugalForwardOrRadialCurved
                    Select Case _MeasurementCategory
                        Case Constants.InstallationType.A, Constants.InstallationType.C
                            ErPConstantsBelow10K = New EnergyCalculation.clsErPConstants With {
                                .ErPImpellerType = ErPImpellerType.CentrifugalForwardOrRadialCurved,
                                .EfficiencyCategory = Constants.PressureType.ptStaticStatic,
                                .MinimumWatts = 125,
                                .MaximumWatts = 10000,
                                .Constant1 = 2.74,
                                .Constant2 = 6.33,
                                .MinimumEfficiencyGrade2013 = 37,
                                .MinimumEfficiencyGrade2015 = 44
                            }
                            ErPConstantsAbove10K = New EnergyCalculation.clsErPConstants With {
                                .ErPImpellerType = ErPImpellerType.CentrifugalForwardOrRadialCurved,
                                .EfficiencyCategory = Constants.PressureType.ptStaticStatic,
                                .MinimumWatts = 10001,
                                .MaximumWatts = 5000000,
                                .Constant1 = 0.78,
                                .Constant2 = 1.88,
                                .MinimumEfficiencyGrade2013 = 37,
                                .MinimumEfficiencyGrade2015 = 44
                            }
                        Case Constants.InstallationType.B, Constants.InstallationType.D
                            ErPConstantsBelow10K = New EnergyCalculation.clsErPConstants With {
                                .ErPImpellerType = ErPImpellerType.CentrifugalForwardOrRadialCurved,
                                .EfficiencyCategory = Constants.PressureType.ptTotalTotal,
                                .MinimumWatts = 125,
                                .MaximumWatts = 10000,
                                .Constant1 = 2.74,
                                .Constant2 = 6.33,
                                .MinimumEfficiencyGrade2013 = 42,
                                .MinimumEfficiencyGrade2015 = 49
                            }
                            ErPConstantsAbove10K = New EnergyCalculation.clsErPConstants With {
                                .ErPImpellerType = ErPImpellerType.CentrifugalForwardOrRadialCurved,
                                .EfficiencyCategory = Constants.PressureType.ptTotalTotal,
                                .MinimumWatts = 10001,
                                .MaximumWatts = 5000000,
                                .Constant1 = 0.78,
                                .Constant2 = 1.88,
                                .MinimumEfficiencyGrade2013 = 42,
                                .MinimumEfficiencyGrade2015 = 49
                            }
                    End Select
                ' This type accepts only categories A and C; any other category throws.
                Case ErPImpellerType.CentrifugalBackwardCurvedWithoutHousing
                    Select Case _MeasurementCategory
                        Case Constants.InstallationType.A, Constants.InstallationType.C
                            ErPConstantsBelow10K = New EnergyCalculation.clsErPConstants With {
                                .ErPImpellerType = ErPImpellerType.CentrifugalBackwardCurvedWithoutHousing,
                                .EfficiencyCategory = Constants.PressureType.ptStaticStatic,
                                .MinimumWatts = 125,
                                .MaximumWatts = 10000,
                                .Constant1 = 4.56,
                                .Constant2 = 10.5,
                                .MinimumEfficiencyGrade2013 = 58,
                                .MinimumEfficiencyGrade2015 = 62
                            }
                            ErPConstantsAbove10K = New EnergyCalculation.clsErPConstants With {
                                .ErPImpellerType = ErPImpellerType.CentrifugalBackwardCurvedWithoutHousing,
                                .EfficiencyCategory = Constants.PressureType.ptStaticStatic,
                                .MinimumWatts = 10001,
                                .MaximumWatts = 5000000,
                                .Constant1 = 1.1,
                                .Constant2 = 2.6,
                                .MinimumEfficiencyGrade2013 = 58,
                                .MinimumEfficiencyGrade2015 = 62
                            }
                        Case Else
                            Throw New Exception("Measurement Category not available for specified Fan Type")
                    End Select
                Case ErPImpellerType.CentrifugalBackwardCurvedWithHousing
                    Select Case _MeasurementCategory
                        Case Constants.InstallationType.A, Constants.InstallationType.C
                            ErPConstantsBelow10K = New EnergyCalculation.clsErPConstants With {
                                .ErPImpellerType = ErPImpellerType.CentrifugalBackwardCurvedWithHousing,
                                .EfficiencyCategory = Constants.PressureType.ptStaticStatic,
                                .MinimumWatts = 125,
                                .MaximumWatts = 10000,
                                .Constant1 = 4.56,
                                .Constant2 = 10.5,
                                .MinimumEfficiencyGrade2013 = 58,
                                .MinimumEfficiencyGrade2015 = 61
                            }
                            ErPConstantsAbove10K = New EnergyCalculation.clsErPConstants With {
                                .ErPImpellerType = ErPImpellerType.CentrifugalBackwardCurvedWithHousing,
                                .EfficiencyCategory = Constants.PressureType.ptStaticStatic,
                                .MinimumWatts = 10001,
                                .MaximumWatts = 5000000,
                                .Constant1 = 1.1,
                                .Constant2 = 2.6,
                                .MinimumEfficiencyGrade2013 = 58,
                                .MinimumEfficiencyGrade2015 = 61
                            }
                        Case Constants.InstallationType.B, Constants.InstallationType.D
                            ErPConstantsBelow10K = New EnergyCalculation.clsErPConstants With {
                                .ErPImpellerType = ErPImpellerType.CentrifugalBackwardCurvedWithHousing,
                                .EfficiencyCategory = Constants.PressureType.ptTotalTotal,
                                .MinimumWatts = 125,
                                .MaximumWatts = 10000,
                                .Constant1 = 4.56,
                                .Constant2 = 10.5,
                                .MinimumEfficiencyGrade2013 = 61,
                                .MinimumEfficiencyGrade2015 = 64
                            }
                            ErPConstantsAbove10K = New EnergyCalculation.clsErPConstants With {
                                .ErPImpellerType = ErPImpellerType.CentrifugalBackwardCurvedWithHousing,
                                .EfficiencyCategory = Constants.PressureType.ptTotalTotal,
                                .MinimumWatts = 10001,
                                .MaximumWatts = 5000000,
                                .Constant1 = 1.1,
                                .Constant2 = 2.6,
                                .MinimumEfficiencyGrade2013 = 61,
                                .MinimumEfficiencyGrade2015 = 64
                            }
                    End Select
                Case ErPImpellerType.MixedFlowFan
                    Select Case _MeasurementCategory
                        Case Constants.InstallationType.A, Constants.InstallationType.C
                            ErPConstantsBelow10K = New EnergyCalculation.clsErPConstants With {
                                .ErPImpellerType = ErPImpellerType.MixedFlowFan,
                                .EfficiencyCategory = Constants.PressureType.ptStaticStatic,
                                .MinimumWatts = 125,
                                .MaximumWatts = 10000,
                                .Constant1 = 4.56,
                                .Constant2 = 10.5,
                                .MinimumEfficiencyGrade2013 = 47,
                                .MinimumEfficiencyGrade2015 = 50
                            }
                            ErPConstantsAbove10K = New EnergyCalculation.clsErPConstants With {
                                .ErPImpellerType = ErPImpellerType.MixedFlowFan,
                                .EfficiencyCategory = Constants.PressureType.ptStaticStatic,
                                .MinimumWatts = 10001,
                                .MaximumWatts = 5000000,
                                .Constant1 = 1.1,
                                .Constant2 = 2.6,
                                .MinimumEfficiencyGrade2013 = 47,
                                .MinimumEfficiencyGrade2015 = 50
                            }
                        Case Constants.InstallationType.B, Constants.InstallationType.D
                            ErPConstantsBelow10K = New EnergyCalculation.clsErPConstants With {
                                .ErPImpellerType = ErPImpellerType.MixedFlowFan,
                                .EfficiencyCategory = Constants.PressureType.ptTotalTotal,
                                .MinimumWatts = 125,
                                .MaximumWatts = 10000,
                                .Constant1 = 4.56,
                                .Constant2 = 10.5,
                                .MinimumEfficiencyGrade2013 = 58,
                                .MinimumEfficiencyGrade2015 = 62
                            }
                            ErPConstantsAbove10K = New EnergyCalculation.clsErPConstants With {
                                .ErPImpellerType = ErPImpellerType.MixedFlowFan,
                                .EfficiencyCategory = Constants.PressureType.ptTotalTotal,
                                .MinimumWatts = 10001,
                                .MaximumWatts = 5000000,
                                .Constant1 = 1.1,
                                .Constant2 = 2.6,
                                .MinimumEfficiencyGrade2013 = 58,
                                .MinimumEfficiencyGrade2015 = 62
                            }
                    End Select
                ' Cross-flow fans accept only categories B and D, with Constant1 and Constant2
                ' both 1 above 10 kW; any other category throws.
                Case ErPImpellerType.CrossFlowFan
                    Select Case _MeasurementCategory
                        Case Constants.InstallationType.B, Constants.InstallationType.D
                            ErPConstantsBelow10K = New EnergyCalculation.clsErPConstants With {
                                .ErPImpellerType = ErPImpellerType.CrossFlowFan,
                                .EfficiencyCategory = Constants.PressureType.ptTotalTotal,
                                .MinimumWatts = 125,
                                .MaximumWatts = 10000,
                                .Constant1 = 1.14,
                                .Constant2 = 2.6,
                                .MinimumEfficiencyGrade2013 = 13,
                                .MinimumEfficiencyGrade2015 = 21
                            }
                            ErPConstantsAbove10K = New EnergyCalculation.clsErPConstants With {
                                .ErPImpellerType = ErPImpellerType.CrossFlowFan,
                                .EfficiencyCategory = Constants.PressureType.ptTotalTotal,
                                .MinimumWatts = 10001,
                                .MaximumWatts = 5000000,
                                .Constant1 = 1,
                                .Constant2 = 1,
                                .MinimumEfficiencyGrade2013 = 13,
                                .MinimumEfficiencyGrade2015 = 21
                            }
                        Case Else
                            Throw New Exception("Measurement Category not available for specified Fan Type")
                    End Select
            End Select

            ' Derived from the category directly rather than from the tables, so it is also set
            ' for Lot6 (7), which has no table case. Any category other than A or C, NA included,
            ' yields total-total. IIf returns Object, which is converted back to the enum on
            ' assignment.
            _EfficiencyCategory = IIf(_MeasurementCategory = Constants.InstallationType.A Or _MeasurementCategory = Constants.InstallationType.C, Constants.PressureType.ptStaticStatic, Constants.PressureType.ptTotalTotal)
        End If

        ' ErPOutput is a class, so without this it would be Nothing until CalculateErP runs.
        ' Output is a structure and starts zeroed either way.
        Output = New OutputStructure

        ErPOutput = New clsErPComplianceOutput

    End Sub
#End Region

#Region "Public Functions"
    ''' <summary>
    ''' Returns motor efficiency in percent at a shaft power given in the same units as
    ''' Motor.RatedPower. A full load profile wins; otherwise a motor with only the 100% figure gets
    ''' that constant value; otherwise the quarter-load figures that are present are interpolated.
    ''' Load above 100% is clamped to 100, so an overloaded motor reads its full-load efficiency.
    ''' </summary>
    Public Shared Function CalculateEfficiency(Motor As Motor, Power As Double) As Double

        ' The profile is used only when both arrays exist, are non-empty and have equal length.
        ' Load is taken relative to RatedPower, so a zero rating with positive power gives
        ' infinity, which the clamp turns into 100.
        If (Motor.LoadProfile IsNot Nothing AndAlso Motor.EfficiencyProfile IsNot Nothing AndAlso Motor.LoadProfile.Length > 0 AndAlso Motor.EfficiencyProfile.Length = Motor.LoadProfile.Length) Then
            Dim PercentLoad As Double = Power / Motor.RatedPower * 100

            If (PercentLoad > 100) Then
                PercentLoad = 100
            End If

            CalculateEfficiency = Interpolation.LinearInterpolation(Motor.LoadProfile, Motor.EfficiencyProfile, PercentLoad)
            Exit Function
        ElseIf Motor.Efficiency100 > 0 AndAlso Motor.Efficiency75 = 0 AndAlso Motor.Efficiency50 = 0 AndAlso Motor.Efficiency25 = 0 Then
            ' Reached only when 100% is the sole non-zero quarter-load figure, so no interpolation
            ' is done from a single point.
            CalculateEfficiency = Motor.Efficiency100
            Exit Function
        End If

        Dim PercentLoad2 As Double = Power / Motor.RatedPower * 100

        If (PercentLoad2 > 100) Then
            PercentLoad2 = 100
        End If

        ' Builds the points in rising load order starting at (0, 0), skipping any quarter-load
        ' figure that is zero. Example: a 4 kW motor with 80/85/88/90 at 25/50/75/100 and a 3 kW
        ' load gives 75%, which lands on the 75 point and returns 88. If all four figures are
        ' zero, only the origin remains.
        Dim xs As New List(Of Double)
        Dim ys As New List(Of Double)
        xs.Add(0)
        ys.Add(0)

        If Motor.Efficiency25 > 0 Then
            xs.Add(25)
            ys.Add(Motor.Efficiency25)
        End If

        If Motor.Efficiency50 > 0 Then
            xs.Add(50)
            ys.Add(Motor.Efficiency50)
        End If

        If Motor.Efficiency75 > 0 Then
            xs.Add(75)
            ys.Add(Motor.Efficiency75)
        End If

        If Motor.Efficiency100 > 0 Then
            xs.Add(100)
            ys.Add(Motor.Efficiency100)
        End If

        CalculateEfficiency = Interpolation.LinearInterpolation(xs.ToArray, ys.ToArray, PercentLoad2)
    End Function
    ''' <summary>
    ''' Finds the point of highest efficiency on the fan's curves after scaling them to the selected
    ''' diameter, speed, air conditions and correction factors. Efficiency is air power over shaft
    ''' power, optionally weighted by motor efficiency, and the weighting affects only the ranking.
    ''' With SpecificCurve given, only that curve is scanned; otherwise every curve of the fan is
    ''' scanned and the best point across all of them wins. For belt drives or forced scaling, the
    ''' point is then moved along the fan laws to the motor's rated power.
    ''' </summary>
    Public Shared Function CalculatePeakEfficiencyPoint(Fan As Fan, Optional SpecificCurve As Curve = Nothing, Optional Motor As Motor = Nothing,
                                                        Optional UseMotorEfficiency As Boolean = False, Optional UseFanMotorEfficiency As Boolean = False,
                                                        Optional ForceScaleToMotorPower As Boolean = False,
                                                        Optional PreventScaleToMotorPower As Boolean = False,
                                                        Optional EfficiencyCategory As Constants.PressureType = Constants.PressureType.ptUndefined) As EfficiencyPoint

        ' Returned as it stands, possibly still all zeros, as soon as a curve without power data
        ' or with mismatched volume and power lengths is met. CalculateErP treats a zero
        ' efficiency as a failed calculation.
        Dim OptimalEfficiencyPoint As New EfficiencyPoint With {
            .Volume = 0,
            .Pressure = 0,
            .Power = 0,
            .Efficiency = 0,
            .Speed = 0,
            .PitchAngle = 0,
            .BeltLossFactor = 0
        }

        Dim SelectedCurve As Curve
        Dim Volume() As Double
        Dim Pressure() As Double
        Dim Power() As Double
        Dim ActualPowerWithoutMotorEfficiency As Double
        Dim ActualPowerWithMotorEfficiency As Double
        Dim ActualPressureWithoutMuTip As Double
        Dim ActualVolumeRounded As Double
        Dim DynamicPressure As Double
        Dim ActualFaceVelocity As Double
        Dim Efficiency As Double
        Dim FanEfficiency As Double
        Dim MotorEfficiency As Double
        ' Stays 1 here; CalculateErP applies the belt loss factor later.
        Dim BeltDriveLossFactor As Double = 1
        ' Starting below any non-negative efficiency makes the first point that passes the power
        ' cap the initial best.
        Dim CurrentEfficiency As Double = -1
        Dim NewSpeed As Double

        Dim MaximumPower As Double

        ' A passed motor is replaced by the fan's active motor, whose rated power caps the points
        ' considered. Without a motor, the cap of 999999 lets every point through and the belt
        ' scaling below is skipped.
        If Motor IsNot Nothing Then
            Motor = Fan.Motors.ActiveMotor

            MaximumPower = Motor.RatedPower
        Else
            MaximumPower = 999999
        End If

        ' With SpecificCurve set, the loop still runs only if the fan has at least one curve, and
        ' it exits after the first pass.
        For PitchCurveCount As Integer = 0 To Fan.Curves.Count - 1
            If SpecificCurve IsNot Nothing Then
                SelectedCurve = SpecificCurve
            Else
                SelectedCurve = Fan.Curves.Item(PitchCurveCount)
            End If

            ' Ends the whole search, keeping any best point already found on earlier curves.
            If SelectedCurve.PowerCurve = False Then Return OptimalEfficiencyPoint

            ' The clones are working copies, so the scaling below does not alter the curve's own
            ' arrays.
            Volume = SelectedCurve.Volume.Clone
            Pressure = SelectedCurve.Pressure.Clone
            Power = SelectedCurve.Power.Clone

            ' Each per-point factor array is used only when its length matches the array it
            ' scales. Compressibility additionally needs the selection's ConsiderCompressibility
            ' flag.
            Dim CompressibilityProvided As Boolean = Fan.SelectionInformation.ConsiderCompressibility AndAlso SelectedCurve.KpR IsNot Nothing AndAlso SelectedCurve.KpR.Length = SelectedCurve.Volume.Length
            Dim KfRProvided As Boolean = SelectedCurve.KfR IsNot Nothing AndAlso SelectedCurve.KfR.Length = SelectedCurve.Volume.Length
            Dim CoVProvided As Boolean = SelectedCurve.CoV IsNot Nothing AndAlso SelectedCurve.CoV.Length = SelectedCurve.Volume.Length
            Dim CoPProvided As Boolean = SelectedCurve.CoP IsNot Nothing AndAlso SelectedCurve.CoP.Length = SelectedCurve.Pressure.Length
            Dim CoKProvided As Boolean = SelectedCurve.CoK IsNot Nothing AndAlso SelectedCurve.CoK.Length = SelectedCurve.Power.Length

            If (Power.Length <> Volume.Length) Then Return OptimalEfficiencyPoint

            For Index As Integer = 0 To Volume.Length - 1
                'Recalculate for diameter Change
                If Fan.Diameter > 0 AndAlso SelectedCurve.Diameter > 0 Then
                    ' Fan laws for size: a diameter ratio of 1.1 scales volume by 1.331, pressure
                    ' by 1.21 and power by about 1.611. This is skipped when either diameter is
                    ' not positive.
                    Volume(Index) *= (Fan.Diameter / SelectedCurve.Diameter) ^ 3
                    Pressure(Index) *= (Fan.Diameter / SelectedCurve.Diameter) ^ 2
                    Power(Index) *= (Fan.Diameter / SelectedCurve.Diameter) ^ 5
                End If

                'Recalculate for Speed Change
                Volume(Index) *= (Fan.SelectionSpeed / SelectedCurve.Speed) ^ 1
                ' Fan laws for speed: going from 1000 to 1450 rpm scales volume by 1.45, pressure
                ' by 2.1025 and power by about 3.049. The curve speed must be non-zero.
                Pressure(Index) *= (Fan.SelectionSpeed / SelectedCurve.Speed) ^ 2
                Power(Index) *= (Fan.SelectionSpeed / SelectedCurve.Speed) ^ 3

                'Recalculate for correction factors
                Pressure(Index) *= Fan.SelectionInformation.Conditions.ADR
                ' ADR scales pressure and power but leaves volume unchanged.
                Power(Index) *= Fan.SelectionInformation.Conditions.ADR

                ' Each factor is applied only when it is positive. The tip clearance factor
                ' divides pressure, while the volume and power factors multiply.
                If Fan.SelectionInformation.TipClearanceFactor > 0 Then Pressure(Index) = Pressure(Index) / Fan.SelectionInformation.TipClearanceFactor
                If Fan.SelectionInformation.VolumeFactor > 0 Then Volume(Index) *= Fan.SelectionInformation.VolumeFactor
                If Fan.SelectionInformation.PowerFactor > 0 Then Power(Index) *= Fan.SelectionInformation.PowerFactor

                'Calculate compressibility effects
                If CompressibilityProvided Then
                    ' The same KpR value at that point scales volume, pressure and power alike.
                    Volume(Index) *= SelectedCurve.KpR(Index)
                    Pressure(Index) *= SelectedCurve.KpR(Index)
                    Power(Index) *= SelectedCurve.KpR(Index)
                End If

                'Calculate Volume Correction Factor Effects
                If CoVProvided Then
                    Volume(Index) *= SelectedCurve.CoV(Index)
                End If

                'Calculate Pressure Correction Factor Effects
                If CoPProvided Then
                    Pressure(Index) *= SelectedCurve.CoP(Index)
                End If

                'Calculate Power Correction Factor Effects
                If CoKProvided Then
                    Power(Index) *= SelectedCurve.CoK(Index)
                End If

                'Calculate pressures at test conditions
                If Fan.Area > 0 Then
                    ' Needs a positive fan area. The 0.6 v² term is added to pressure only for
                    ' total-total ranking; for example, 10 m/s adds 60 Pa. Face velocity and
                    ' dynamic pressure are not kept.
                    ActualFaceVelocity = Volume(Index) / Fan.Area

                    DynamicPressure = 0.6 * ActualFaceVelocity ^ 2
                    If EfficiencyCategory = Constants.PressureType.ptTotalTotal Then Pressure(Index) += DynamicPressure
                End If

                ' Points above the motor's rated power are skipped unless the curve carries both
                ' the PowerInput and InputPowerCurve flags. A zero selection speed disables the
                ' skip.
                If (Not SelectedCurve.PowerInput Or Not SelectedCurve.InputPowerCurve) AndAlso Fan.SelectionSpeed > 0 AndAlso Power(Index) > MaximumPower Then Continue For

                ' Gives a percentage from m³/s, Pa and kW. For example, 2 m³/s at 500 Pa on 1.5 kW
                ' gives 2 × 500 / 15 ≈ 66.7.
                Efficiency = Volume(Index) * Pressure(Index) / (Power(Index) * 10)
                ' FanEfficiency keeps the value before motor efficiency is
                ' applied. The returned point reports it, while the motor-weighted Efficiency only
                ' ranks points.
                FanEfficiency = Efficiency

                ' Motor weighting needs both flags and a curve that does not carry both
                ' input-power flags. The motor efficiency is read at this point's power.
                If (UseFanMotorEfficiency AndAlso UseMotorEfficiency) And (Not SelectedCurve.PowerInput Or Not SelectedCurve.InputPowerCurve) Then
                    MotorEfficiency = CalculateEfficiency(Motor, Power(Index))
                    Efficiency = Efficiency * (MotorEfficiency / 100)
                End If

                ' The strict comparison keeps the first of several equally efficient points.
                ' Density is the test density scaled by ADR, and Index points into the arrays of
                ' the curve the point came from.
                If Efficiency > CurrentEfficiency Then
                    CurrentEfficiency = Efficiency

                    OptimalEfficiencyPoint.Volume = Volume(Index)
                    OptimalEfficiencyPoint.Pressure = Pressure(Index)
                    OptimalEfficiencyPoint.Power = Power(Index)

                    OptimalEfficiencyPoint.Efficiency = FanEfficiency

                    OptimalEfficiencyPoint.PitchAngle = SelectedCurve.PitchAngle1
                    OptimalEfficiencyPoint.Speed = Fan.SelectionSpeed
                    OptimalEfficiencyPoint.Density = Fan.SelectionInformation.Conditions.cTestDensity * Fan.SelectionInformation.Conditions.ADR
                    OptimalEfficiencyPoint.BeltLossFactor = BeltDriveLossFactor
                    OptimalEfficiencyPoint.Index = Index
                End If
            Next

            ' Stops after one pass when the caller supplied the curve.
            If SpecificCurve IsNot Nothing Then Exit For
        Next

        ' Keeps the selection speed when no scaling to motor power happens.
        NewSpeed = Fan.SelectionSpeed

        ' Belt drives, or forced scaling, move the point to the motor's rated power unless
        ' prevented or there is no motor. For example, speed 1000, rated 4 kW and a 3 kW point
        ' give 1000 * (4 / 3)^(1/3) ≈ 1100 rpm.
        If (Fan.SelectionInformation.DriveType = Constants.DriveType.Belt Or ForceScaleToMotorPower) AndAlso Not PreventScaleToMotorPower AndAlso Motor IsNot Nothing Then
            ' Scale the power to motor power while preserving efficiency
            NewSpeed = Fan.SelectionSpeed * (Motor.RatedPower / OptimalEfficiencyPoint.Power) ^ (1 / 3)

            ' Each quantity is scaled relative to the point's own speed, so volume, pressure and
            ' power follow the fan laws and efficiency is unchanged. Afterwards Power equals the
            ' motor's rated power.
            OptimalEfficiencyPoint.Volume *= (NewSpeed / OptimalEfficiencyPoint.Speed) ^ 1
            OptimalEfficiencyPoint.Pressure *= (NewSpeed / OptimalEfficiencyPoint.Speed) ^ 2
            OptimalEfficiencyPoint.Power *= (NewSpeed / OptimalEfficiencyPoint.Speed) ^ 3
            OptimalEfficiencyPoint.Speed = NewSpeed
        End If

        Return OptimalEfficiencyPoint
    End Function
    ''' <summary>
    ''' Fills Output with electrical power for one hour of running, yearly energy and cost, motor
    ''' efficiency, fan-and-motor efficiency and specific fan power. Power comes from the fan
    ''' selection or the motor as _PowerType directs. It is multiplied by _PowerFactor and, when it
    ''' is shaft power, divided by motor efficiency.
    ''' </summary>
    Public Sub CalculateEnergy(Fan As Fan, Optional Motor As Motor = Nothing)
        Dim PowerkW As Double

        ' Falls back to the fan's active motor. The MotorRating and FullLoadCurrent power types
        ' read the motor without a null check.
        If Motor Is Nothing Then
            Motor = Fan.Motors.ActiveMotor
        End If

        Dim IsPowerInput As Boolean = False

        Dim VolumeM3s As Double
        Dim MotorEfficiency As Double
        Dim PressurePa As Double

        Select Case _PowerType
            ' Automatic takes the first positive value among input power, shaft power, peak input
            ' power and peak shaft power. Input values set IsPowerInput so motor efficiency is not
            ' applied on top of them. Only when none is set does it use the motor: full-load
            ' current times minimum voltage (10 A at 400 V gives 4 kW), else rated power, else 0.
            Case Constants.EnergyCalculationPowerType.Automatic
                If Fan.SelectionInputPower > 0 Then
                    PowerkW = Conversion.ChangePowerUnit(Fan.SelectionInputPower, Fan.SelectionInformation.PowerUnit, Constants.PowerUnit.pukW, False)
                    IsPowerInput = True
                ElseIf Fan.SelectionPower > 0 Then
                    PowerkW = Conversion.ChangePowerUnit(Fan.SelectionPower, Fan.SelectionInformation.PowerUnit, Constants.PowerUnit.pukW, False)
                ElseIf Fan.SelectionPeakInputPower > 0 Then
                    PowerkW = Conversion.ChangePowerUnit(Fan.SelectionPeakInputPower, Fan.SelectionInformation.PowerUnit, Constants.PowerUnit.pukW, False)
                    IsPowerInput = True
                ElseIf Fan.SelectionPeakPower > 0 Then
                    PowerkW = Conversion.ChangePowerUnit(Fan.SelectionPeakPower, Fan.SelectionInformation.PowerUnit, Constants.PowerUnit.pukW, False)
                Else
                    If Motor IsNot Nothing Then
                        With Motor
                            If .FullLoadCurrent > 0 AndAlso .MinimumVoltage > 0 Then
                                PowerkW = .FullLoadCurrent * .MinimumVoltage / 1000
                                IsPowerInput = True
                            ElseIf .RatedPower > 0 Then
                                PowerkW = Conversion.ChangePowerUnit(.RatedPower, Fan.SelectionInformation.PowerUnit, Constants.PowerUnit.pukW, False)
                            End If
                        End With
                    Else
                        PowerkW = 0
                    End If
                End If
            ' AbsorbedPower is shaft power, so motor efficiency may be applied below.
            Case Constants.EnergyCalculationPowerType.AbsorbedPower
                PowerkW = Conversion.ChangePowerUnit(Fan.SelectionPower, Fan.SelectionInformation.PowerUnit, Constants.PowerUnit.pukW, False)
            ' Uses input power, falling back to shaft power when none is set. Either way, this
            ' type skips the motor-efficiency step below.
            Case Constants.EnergyCalculationPowerType.InputPower
                If Fan.SelectionInputPower > 0 Then
                    PowerkW = Conversion.ChangePowerUnit(Fan.SelectionInputPower, Fan.SelectionInformation.PowerUnit, Constants.PowerUnit.pukW, False)
                Else
                    PowerkW = Conversion.ChangePowerUnit(Fan.SelectionPower, Fan.SelectionInformation.PowerUnit, Constants.PowerUnit.pukW, False)
                End If
            Case Constants.EnergyCalculationPowerType.MotorRating
                PowerkW = Conversion.ChangePowerUnit(Motor.RatedPower, Fan.SelectionInformation.PowerUnit, Constants.PowerUnit.pukW, False)
            ' This type uses MaximumVoltage, whereas Automatic uses MinimumVoltage.
            Case Constants.EnergyCalculationPowerType.FullLoadCurrent
                PowerkW = Motor.FullLoadCurrent * Motor.MaximumVoltage / 1000
        End Select

        PowerkW = PowerkW * _PowerFactor

        ' -1 marks a result as not computed. These values remain if the method exits early on a
        ' zero motor efficiency, and SpecificFanPower stays -1 when the volume is zero.
        Output.SpecificFanPower = -1
        Output.KWh = -1
        Output.KWhPerYear = -1
        Output.KWhCostPerYear = -1

        ' Converted to actual m³/s for the specific fan power and the fallback efficiency below.
        VolumeM3s = Conversion.ChangeVolumeUnit(Fan.SelectionVolume, Fan.SelectionInformation.VolumeUnit, Constants.VolumeUnit.vuM3S, Fan.SelectionInformation.VolumeType, Constants.VolumeType.vtActual, Nothing, Fan.SelectionInformation.IsEurovent)
        MotorEfficiency = 100

        ' All three conditions must hold, so only shaft power is converted. For example, 3 kW at
        ' 90% becomes 3.333 kW; with 4000 hours and a price of 0.15, that gives about 13333 kWh
        ' and a cost of 2000 per year.
        If _UseMotorEfficiency And Not _PowerType = Constants.EnergyCalculationPowerType.InputPower And Not IsPowerInput Then
            MotorEfficiency = CalculateEfficiency(Motor, PowerkW)

            ' A zero efficiency would divide by zero, so the method stops with the -1 values in
            ' place. MotorEfficiency and FanMotorEfficiency keep whatever the previous call left.
            If MotorEfficiency = 0 Then
                Exit Sub
            End If

            PowerkW = PowerkW / (MotorEfficiency / 100)
        End If

        Output.KWh = PowerkW
        Output.KWhPerYear = Output.KWh * _OperatingTimeHours
        Output.KWhCostPerYear = Output.KWhPerYear * _KWhCost

        Output.MotorEfficiency = MotorEfficiency

        ' Static pressure in Pa, used only by the fallback efficiency below.
        PressurePa = Conversion.ChangePressureUnit(Fan.SelectionStaticPressure, Fan.SelectionInformation.PressureUnit, Constants.PressureUnit.puPa, Fan.SelectionInformation.IsEurovent)
        ' Fan static efficiency times motor efficiency, both in percent. For example, 60% and 90%
        ' give 54%.
        Output.FanMotorEfficiency = Fan.SelectionStaticEfficiency * MotorEfficiency / 100

        ' When the selection has no static efficiency, it is rebuilt from volume, static pressure
        ' and the electrical power, in the same percent form as the peak-point search.
        If Output.FanMotorEfficiency = 0 Then Output.FanMotorEfficiency = VolumeM3s * PressurePa / (Output.KWh * 10)

        ' SFP in kW per m³/s before unit conversion. For example, 3.333 kW over 2 m³/s gives about
        ' 1.667.
        If VolumeM3s <> 0 Then
            Output.SpecificFanPower = Conversion.ChangeSFPUnit(PowerkW / VolumeM3s, Constants.SFPUnit.kWm3s, Fan.SelectionInformation.SpecificFanPowerUnit, False)
        End If
    End Sub
    ''' <summary>
    ''' Runs the ErP check for one fan and returns whether it passes, with the details written to a
    ''' fresh ErPOutput. Lot 6 recurses for Lot 11 first; exempt types return True at once.
    ''' Otherwise the peak point is turned into motor input power and fan-and-motor efficiency, then
    ''' compared with the band's FMEG curve and grades. Returns False when there is no motor, no
    ''' curve or no usable efficiency; the efficiency failures also set ErPFailedCalculation.
    ''' </summary>
    Public Function CalculateErP(Fan As Fan, HighTemperature As Boolean, SpeedControlled As Boolean, Optional UsePeakFanMotorEfficiency As Boolean = False, Optional PercentToleranceN As Double = 0, Optional OverrideN As Double = 0, Optional ForceScaleToMotorPower As Boolean = False, Optional Lot6Curves As Curves = Nothing, Optional PreventScaleToMotorPower As Boolean = False, Optional Motor As Motor = Nothing, Optional Use100PCMotorEfficiency As Boolean = False) As Boolean
        Dim OptimalPoints As EfficiencyPoint
        Dim SelectedCurve As Curve
        Dim UseDefaultPowerType As Boolean

        ' Starting each call with a new object keeps Lot 6 figures and motor data from an earlier
        ' run out of this one. The instance settings are then copied in for display.
        ErPOutput = New clsErPComplianceOutput

        ErPOutput.ErPMethod = _ErPMethod

        ErPOutput.ErPImpellerType = _ErPImpellerType
        ErPOutput.MeasurementCategory = _MeasurementCategory

        ErPOutput.EfficiencyCategory = _EfficiencyCategory

        ErPOutput.PowerType = _PowerType
        ErPOutput.UseMotorEfficiency = _UseMotorEfficiency

        ' Prefers the argument, then the active motor. With neither, the method returns False with
        ' only the settings recorded.
        If Motor Is Nothing Then Motor = Fan.Motors.ActiveMotor

        If Motor Is Nothing Then
            Return False
        ElseIf ErPOutput.ErPMethod = ErPMethod.Lot6 Then
            'Get Lot 11 Results
            _ErPMethod = ErPMethod.Lot11
            ' The method field is set to Lot11 first so the inner call takes the Lot 11 path. That
            ' call replaces ErPOutput with its own object, and the lines below then add the Lot 6
            ' figures to that same object, so both sets of results end up together. Tolerance,
            ' override and scaling options are not passed to the inner call.
            Dim Lot11Result As Boolean = CalculateErP(Fan, HighTemperature, SpeedControlled, UsePeakFanMotorEfficiency, 0, 0, False, Lot6Curves, False, Motor, False)
            _ErPMethod = ErPMethod.Lot6
            ErPOutput.ErPMethod = _ErPMethod

            'Perform specific Lot 6 Calcs
            Dim Lot6Point As EfficiencyPoint = EnergyCalculation.CalculatePeakEfficiencyPoint(Fan, If(Fan.Curves.InterpolationIndex > -1, Interpolation.InterpolateCurve(Fan.Curves(Fan.Curves.InterpolationIndex), Fan.Curves(Fan.Curves.InterpolationIndex - 1), Fan.SelectionPitchAngle, Constants.InterpolationType.PitchAngleLinear, Nothing, False), Fan.Curves.SelectedCurve), Motor, True, UsePeakFanMotorEfficiency, ForceScaleToMotorPower, True, Constants.PressureType.ptStaticStatic)

            ErPOutput.MotorEfficiency100 = Motor.Efficiency100

            ' Motor efficiency is read at the point's shaft power; a value of zero or less fails
            ' the calculation.
            ErPOutput.MotorEfficiencyAtOptimal = CalculateEfficiency(Motor, Lot6Point.Power)
            If ErPOutput.MotorEfficiencyAtOptimal <= 0 Then
                ErPOutput.ErPFailedCalculation = True
                Return False
            End If

            ' Load is a percentage of the rating, and input power divides shaft power by motor
            ' efficiency. For example, 3 kW at 88% needs about 3.41 kW of input.
            ErPOutput.MotorLoadAtOptimal = Lot6Point.Power / Motor.RatedPower * 100

            ErPOutput.Lot6MotorInputPower = Lot6Point.Power / (ErPOutput.MotorEfficiencyAtOptimal / 100)

            'Calculate target efficiencies
            ErPOutput.Lot6TargetEfficiency2016 = 6.2 * Math.Log(ErPOutput.Lot6MotorInputPower) + 35
            ' Both targets use the natural log of input power in kW. At 2 kW they give 6.2 × 0.693
            ' + 35 ≈ 39.3 for 2016 and about 46.3 for 2018. They are compared with fan efficiency
            ' times motor efficiency.
            ErPOutput.Lot6TargetEfficiency2018 = 6.2 * Math.Log(ErPOutput.Lot6MotorInputPower) + 42

            'Calculate Fan Motor Efficiency
            ErPOutput.Lot6FanMotorEfficiency = Lot6Point.Efficiency * (ErPOutput.MotorEfficiencyAtOptimal / 100)

            ' Each year's compliance is a plain comparison with its target.
            ErPOutput.Lot6Complient2016 = ErPOutput.Lot6FanMotorEfficiency >= ErPOutput.Lot6TargetEfficiency2016
            ErPOutput.Lot6Complient2018 = ErPOutput.Lot6FanMotorEfficiency >= ErPOutput.Lot6TargetEfficiency2018

            ErPOutput.Lot6ExternalPressure = Lot6Point.Pressure
            ErPOutput.Lot6NominalVolume = Lot6Point.Volume
            ' Face velocity is 0 when the internal area is not positive.
            ErPOutput.Lot6FaceVelocity = If(Fan.InternalArea > 0, Lot6Point.Volume / Fan.InternalArea, 0)

            ' SFP is 0 when volume is not positive. After this, the method returns True only when
            ' the inner Lot 11 pass succeeded and at least one Lot 6 year met its target.
            ErPOutput.Lot6SFP = If(Lot6Point.Volume > 0, ErPOutput.Lot6MotorInputPower / Lot6Point.Volume, 0)

            'Transfer Lot 11 Results
            Return (ErPOutput.Lot6Complient2016 Or ErPOutput.Lot6Complient2018) And Lot11Result
        ElseIf ErPOutput.ErPImpellerType = ErPImpellerType.Exempt Then
            ' Exempt fans pass without any point or motor calculation.
            ErPOutput.ErPExempt = True

            Return True
        Else
            ' Chooses the first Lot 6 curve when given. Otherwise it uses a curve interpolated at
            ' the selection pitch angle between the curve at InterpolationIndex and the one before
            ' it, or else the selected curve.
            If Lot6Curves IsNot Nothing Then
                SelectedCurve = Lot6Curves(0)
            ElseIf Fan.Curves.InterpolationIndex > -1 Then
                SelectedCurve = Interpolation.InterpolateCurve(Fan.Curves(Fan.Curves.InterpolationIndex), Fan.Curves(Fan.Curves.InterpolationIndex - 1), Fan.SelectionPitchAngle, Constants.InterpolationType.PitchAngleLinear, Nothing, False)
            Else
                SelectedCurve = Fan.Curves.SelectedCurve
            End If

            ' Motor-efficiency ranking is always requested, and when Lot 6 curves are supplied,
            ' scaling to motor power is always prevented. Ranking uses this instance's efficiency
            ' category.
            OptimalPoints = EnergyCalculation.CalculatePeakEfficiencyPoint(Fan, SelectedCurve, Motor, True, UsePeakFanMotorEfficiency, ForceScaleToMotorPower, If(Lot6Curves IsNot Nothing, True, PreventScaleToMotorPower), _EfficiencyCategory)

            ' For two-stage fans, power is per stage from here on, which ShowDebug labels.
            If Fan.SelectionInformation.TwoStage Then OptimalPoints.Power /= 2

            ErPOutput.OptimalVolume = OptimalPoints.Volume
            ErPOutput.OptimalPressure = OptimalPoints.Pressure
            ErPOutput.OptimalPower = OptimalPoints.Power
            ErPOutput.OptimalEfficiency = OptimalPoints.Efficiency
            ErPOutput.OptimalSpeed = OptimalPoints.Speed
            ErPOutput.OptimalPitchAngle = OptimalPoints.PitchAngle
            ErPOutput.OptimalBeltDriveLossFactor = OptimalPoints.BeltLossFactor

            ' Not applies to the whole comparison, so NaN fails here just as zero or a negative
            ' value does.
            If Not ErPOutput.OptimalEfficiency > 0 Then
                ErPOutput.ErPFailedCalculation = True
                Return False
            End If

            'Check if the predicted power is electrical or mechanical
            If Fan.Curves.SelectedCurve IsNot Nothing Then
                ' The flag comes from the selected curve, else from the first curve; a fan with no
                ' curves returns False. When the curve power is already electrical, it is taken
                ' directly as motor input power and the point's efficiency as overall efficiency,
                ' and no motor data is recorded.
                UseDefaultPowerType = Fan.Curves.SelectedCurve.PowerInput
            ElseIf Fan.Curves.Count > 0 Then
                UseDefaultPowerType = Fan.Curves.Item(0).PowerInput
            Else
                Return False
            End If

            If UseDefaultPowerType Then
                ErPOutput.MotorInputPowerAtOptimal = OptimalPoints.Power
                ErPOutput.FanMotorEfficiency = OptimalPoints.Efficiency
            Else
                If Motor Is Nothing Then
                    Return False
                End If

                If Fan.SelectionInformation.DriveType = Constants.DriveType.Belt Then
                    'Belt drive loss factor base on Shigley page 811-812
                    Dim BeltDriveLossFactor As Double = 1
                    Dim AdjustedPower As Double = OptimalPoints.Power

                    ' Belt loss factor by shaft power in kW: 0.89 below 1 kW, a straight line from
                    ' 0.89 at 1 kW to 0.96 at 5 kW, and 0.96 beyond that. For example, 3 kW gives
                    ' 0.925, so the motor must supply about 3.24 kW.
                    If AdjustedPower < 1 Then
                        BeltDriveLossFactor = 0.89
                    ElseIf AdjustedPower < 5 Then
                        BeltDriveLossFactor = (AdjustedPower / 1) * 0.0175 + 0.8725
                    Else
                        BeltDriveLossFactor = 0.96
                    End If

                    AdjustedPower /= BeltDriveLossFactor

                    ' The loss is applied to the working point, so motor load, input power and
                    ' overall efficiency below all include it. The optimal power and efficiency
                    ' already written to ErPOutput keep the values before the loss.
                    OptimalPoints.Power /= BeltDriveLossFactor
                    OptimalPoints.Efficiency *= BeltDriveLossFactor

                    ErPOutput.OptimalBeltDriveLossFactor = BeltDriveLossFactor
                End If

                If Use100PCMotorEfficiency Then
                    ErPOutput.MotorEfficiencyAtOptimal = Motor.Efficiency100
                Else
                    ' Use100PCMotorEfficiency takes the full-load figure. Otherwise efficiency is
                    ' read at the point's power; for direct drives that power is first scaled by
                    ' the cube of rated speed over point speed. For example, 3 kW at 1000 rpm with
                    ' a 1450 rpm motor is read at about 9.15 kW.
                    ErPOutput.MotorEfficiencyAtOptimal = CalculateEfficiency(Motor, OptimalPoints.Power * If(Fan.SelectionInformation.DriveType = Constants.DriveType.Belt, 1, (Motor.RatedSpeed / OptimalPoints.Speed) ^ 3))
                End If

                If ErPOutput.MotorEfficiencyAtOptimal <= 0 Then
                    ErPOutput.ErPFailedCalculation = True
                    Return False
                End If

                ' For example, 3 kW of shaft power on a 4 kW motor at 88% gives 75% load and about
                ' 3.41 kW of input. Overall efficiency is fan efficiency times motor efficiency.
                ErPOutput.MotorLoadAtOptimal = OptimalPoints.Power / Motor.RatedPower * 100

                ErPOutput.MotorInputPowerAtOptimal = OptimalPoints.Power / (ErPOutput.MotorEfficiencyAtOptimal / 100)

                ErPOutput.FanMotorEfficiency = OptimalPoints.Efficiency * (ErPOutput.MotorEfficiencyAtOptimal / 100)

                ErPOutput.MotorSKU = Motor.SKU
                ErPOutput.MotorRating = Motor.RatedPower
                ErPOutput.MotorEfficiency100 = Motor.Efficiency100
                ErPOutput.MotorEfficiency75 = Motor.Efficiency75
                ErPOutput.MotorEfficiency50 = Motor.Efficiency50
                ErPOutput.MotorEfficiency25 = Motor.Efficiency25
                ErPOutput.LoadProfile = Motor.LoadProfile
                ErPOutput.EfficiencyProfile = Motor.EfficiencyProfile
            End If

            'Check below 10kW (Actually should be below 13.6)

            Dim BandConstants As EnergyCalculation.clsErPConstants

            ' The band is chosen by motor input power in kW; exactly 10 goes to the upper table.
            If ErPOutput.MotorInputPowerAtOptimal < 10 Then
                BandConstants = ErPConstantsBelow10K
            Else
                BandConstants = ErPConstantsAbove10K
            End If

            ErPOutput.Constant1 = BandConstants.Constant1
            ErPOutput.Constant2 = BandConstants.Constant2

            ErPOutput.MinimumEfficiencyGrade2013 = BandConstants.MinimumEfficiencyGrade2013
            ErPOutput.MinimumEfficiencyGrade2015 = BandConstants.MinimumEfficiencyGrade2015

            ' High temperature relaxes the grades, for example 36 to 32.4 and 40 to 38. The output
            ' fields are Double, so these fractions are kept.
            If HighTemperature Then
                ErPOutput.MinimumEfficiencyGrade2013 = ErPOutput.MinimumEfficiencyGrade2013 * 0.9
                ErPOutput.MinimumEfficiencyGrade2015 = ErPOutput.MinimumEfficiencyGrade2015 * 0.95
            End If

            ErPOutput.HighTemperature = HighTemperature

            If SpeedControlled Then
                ' Speed-controlled correction: 1.04 from 5 kW up, and −0.03 ln(P) + 1.088 below
                ' that. For example, it is 1.088 at 1 kW and close to 1.04 just under 5 kW; below
                ' 1 kW the factor grows further.
                ErPOutput.FanMotorEfficiency = ErPOutput.FanMotorEfficiency * If(ErPOutput.MotorInputPowerAtOptimal >= 5, 1.04, -0.03 * Math.Log(ErPOutput.MotorInputPowerAtOptimal) + 1.088)
            End If

            ErPOutput.SpeedControlled = SpeedControlled

            ' The required efficiency for each year is Constant1 · ln(P) − Constant2 plus the
            ' grade. For example, an axial static-static fan below 10 kW at 2 kW gives 2.74 ×
            ' 0.693 − 6.33 ≈ −4.43, so the 2015 requirement is about 35.57.
            ErPOutput.FMEGEfficiency2013 = ErPOutput.Constant1 * Math.Log(ErPOutput.MotorInputPowerAtOptimal) - ErPOutput.Constant2 + ErPOutput.MinimumEfficiencyGrade2013
            ErPOutput.FMEGEfficiency2015 = ErPOutput.Constant1 * Math.Log(ErPOutput.MotorInputPowerAtOptimal) - ErPOutput.Constant2 + ErPOutput.MinimumEfficiencyGrade2015

            If OverrideN > 0 Then
                ErPOutput.FMEGRating = OverrideN
            Else
                ' The rating removes the same curve term from overall efficiency and rounds down.
                ' For example, 40% at 2 kW gives floor(44.43) = 44, against a 2015 grade of 40.
                ErPOutput.FMEGRating = Math.Floor(ErPOutput.FanMotorEfficiency - (ErPOutput.Constant1 * Math.Log(ErPOutput.MotorInputPowerAtOptimal) - ErPOutput.Constant2))

                ' A rating just short of the 2015 grade is raised to that grade when adding the
                ' tolerance reaches it. For example, 38 with 10% gives 41.8, so the rating becomes
                ' 40. Ratings already at the grade, or too far below, are unchanged.
                If PercentToleranceN > 0 AndAlso ErPOutput.FMEGRating < ErPOutput.MinimumEfficiencyGrade2015 AndAlso ErPOutput.FMEGRating * (1 + PercentToleranceN / 100) >= ErPOutput.MinimumEfficiencyGrade2015 Then
                    ErPOutput.FMEGRating = ErPOutput.MinimumEfficiencyGrade2015
                End If
            End If

            ' FMEGRating is an Integer, so the text has no fraction, for example FMEG44.
            ErPOutput.FMEGRatingString = "FMEG" & ErPOutput.FMEGRating

            ' Compares against the grades, which may have been relaxed for high temperature. For
            ' example, a rating of 33 passes a relaxed 2013 grade of 32.4.
            ErPOutput.ErPComplient2013 = ErPOutput.FMEGRating >= ErPOutput.MinimumEfficiencyGrade2013

            ErPOutput.ErPComplient2015 = ErPOutput.FMEGRating >= ErPOutput.MinimumEfficiencyGrade2015

            'Test
            If _ErPImpellerType = ErPImpellerType.Force2013 Then
                ' The Force values override the computed pass flags after all other results are
                ' filled, and the method returns True.
                ErPOutput.ErPComplient2013 = True
                ErPOutput.ErPComplient2015 = False

                Return True
            ElseIf _ErPImpellerType = ErPImpellerType.Force2015 Then
                ErPOutput.ErPComplient2013 = True
                ErPOutput.ErPComplient2015 = True

                Return True
            End If
            'Test

            If Me._ErPImpellerType = ErPImpellerType.Exempt Or ErPOutput.MotorInputPowerAtOptimal <= 0.125 Or ErPOutput.MotorInputPowerAtOptimal >= 500 Then 'This is passed
                ' A motor input power of 0.125 kW or less, or 500 kW or more, marks the fan exempt
                ' and passes it regardless of rating. Otherwise the result is the 2015 pass flag.
                ErPOutput.ErPExempt = True

                Return True
            Else
                Return ErPOutput.ErPComplient2015
            End If
        End If
    End Function
#End Region

#Region "Structures & Classes"
    <Serializable>
    Public Structure OutputStructure
        ''' <summary>
        ''' All fields are set by CalculateEnergy; -1 in the first four means the value was not
        ''' computed.
        ''' </summary>
        Public SpecificFanPower As Double
        ''' <summary>
        ''' Electrical power in kW for one hour of running, which is numerically the energy used per
        ''' hour.
        ''' </summary>
        Public KWh As Double
        Public KWhPerYear As Double
        Public KWhCostPerYear As Double
        ''' <summary>
        ''' Both efficiencies are percentages.
        ''' </summary>
        Public FanMotorEfficiency As Double
        Public MotorEfficiency As Double
    End Structure

    ''' <summary>
    ''' One scaled curve point from CalculatePeakEfficiencyPoint. Efficiency is the fan-only value,
    ''' and Power is shaft power unless the curve carries both input-power flags.
    ''' </summary>
    Public Structure EfficiencyPoint
        Public Volume As Double
        Public Pressure As Double
        Public Power As Double
        Public Efficiency As Double
        Public Speed As Double
        Public Density As Double
        Public PitchAngle As Double
        Public BeltLossFactor As Double
        ''' <summary>
        ''' Position in the arrays of the curve that produced the point.
        ''' </summary>
        Public Index As Integer
    End Structure

    ''' <summary>
    ''' Everything CalculateErP works out, read back by ShowDebug. Fields on a path the calculation
    ''' did not take keep their defaults.
    ''' </summary>
    <Serializable>
    Public Class clsErPComplianceOutput
        Public ErPMethod As EnergyCalculation.ErPMethod = EnergyCalculation.ErPMethod.Lot11

        Public ErPImpellerType As EnergyCalculation.ErPImpellerType = EnergyCalculation.ErPImpellerType.Exempt
        Public MeasurementCategory As Constants.InstallationType
        Public EfficiencyCategory As Constants.PressureType
        ''' <summary>
        ''' Double, so grades relaxed for high temperature keep their fractions.
        ''' </summary>
        Public MinimumEfficiencyGrade2013 As Double
        Public MinimumEfficiencyGrade2015 As Double

        Public HighTemperature As Boolean
        Public SpeedControlled As Boolean

        Public Constant1 As Double
        Public Constant2 As Double

        Public OptimalVolume As Double
        Public OptimalPressure As Double
        ''' <summary>
        ''' Per stage for two-stage fans, and recorded before any belt-loss adjustment.
        ''' </summary>
        Public OptimalPower As Double
        Public OptimalEfficiency As Double
        Public OptimalSpeed As Double
        Public OptimalPitchAngle As Double
        Public OptimalBeltDriveLossFactor As Double

        Public MotorSKU As String
        Public MotorRating As Double
        Public MotorLoadAtOptimal As Double
        Public LoadProfile() As Double = Nothing
        Public EfficiencyProfile() As Double = Nothing
        Public MotorEfficiency25 As Double
        Public MotorEfficiency50 As Double
        Public MotorEfficiency75 As Double
        Public MotorEfficiency100 As Double
        Public MotorEfficiencyAtOptimal As Double
        ''' <summary>
        ''' Electrical input power in kW at the optimum. It picks the constant band, feeds the FMEG
        ''' curve and decides exemption.
        ''' </summary>
        Public MotorInputPowerAtOptimal As Double

        Public FanMotorEfficiency As Double
        ''' <summary>
        ''' Rounded down in CalculateErP, or taken from OverrideN when that is positive.
        ''' </summary>
        Public FMEGRating As Integer
        Public FMEGRatingString As String = ""
        Public ErPComplient2013 As Boolean
        Public ErPComplient2015 As Boolean
        Public ErPExempt As Boolean
        Public ErPFailedCalculation As Boolean

        Public PowerType As Constants.EnergyCalculationPowerType
        Public UseMotorEfficiency As Boolean

        Public SpecificRatio As Double

        Public FMEGEfficiency2013 As Double
        Public FMEGEfficiency2015 As Double

        ''' <summary>
        ''' The Lot 6 fields are filled only on the Lot 6 path and keep their defaults otherwise.
        ''' </summary>
        Public Lot6FanMotorEfficiency As Double
        Public Lot6TargetEfficiency2016 As Double
        Public Lot6TargetEfficiency2018 As Double
        Public Lot6NominalVolume As Double
        Public Lot6FaceVelocity As Double
        Public Lot6ExternalPressure As Double
        Public Lot6MotorInputPower As Double

        Public Lot6Complient2016 As Boolean
        Public Lot6Complient2018 As Boolean

        Public Lot6SFP As Double

        ''' <summary>
        ''' Generates a multi-line string containing detailed debug information about the fan's Energy-related Product (ErP) compliance.
        ''' </summary>
        ''' <param name="Fan">The <see cref="Fan"/> object whose compliance information to show.</param>
        ''' <returns>
        ''' A string containing formatted compliance debug details, including ErP method, impeller type, motor properties, efficiencies, and compliance results.
        ''' </returns>
        Public Function ShowDebug(Fan As Fan) As String
            Dim Message As New Text.StringBuilder
            ' Lot 6 lines are printed only when the method is Lot6.
            Dim OutputLot6 As Boolean = Me.ErPMethod = EnergyCalculation.ErPMethod.Lot6
            Dim PerStageIfAvailable As String

            ' Left Nothing otherwise, which concatenates as empty text.
            If Fan.SelectionInformation.TwoStage Then
                PerStageIfAvailable = " (Per Stage)"
            End If

            Message.AppendLine("ErP Compliance Debugging Information")
            Message.AppendLine("---")
            Message.AppendLine("ErP Method: " & vbTab & vbTab & vbTab & Me.ErPMethod.ToString)
            Message.AppendLine("Impeller Type: " & vbTab & vbTab & vbTab & Me.ErPImpellerType.ToString)
            Message.AppendLine("Power Type: " & vbTab & vbTab & vbTab & Me.PowerType.ToString)

            Message.AppendLine("Measurement Category: " & vbTab & vbTab & Me.MeasurementCategory.ToString)
            Message.AppendLine("Efficiency Category: " & vbTab & vbTab & vbTab & Me.EfficiencyCategory.ToString)

            If OutputLot6 Then Message.AppendLine("Lot 6 Efficiency Category: " & vbTab & vbTab & Constants.PressureType.ptStaticStatic.ToString)

            Message.AppendLine("FMEG Pass Rating 2013: " & vbTab & vbTab & Me.MinimumEfficiencyGrade2013)
            Message.AppendLine("FMEG Pass Rating 2015: " & vbTab & vbTab & Me.MinimumEfficiencyGrade2015)
            Message.AppendLine("High Temperature: " & vbTab & vbTab & vbTab & If(Me.HighTemperature, "Yes", "No"))
            Message.AppendLine("Speed Controlled: " & vbTab & vbTab & vbTab & If(Me.SpeedControlled, "Yes", "No"))
            Message.AppendLine("FMEG Constant 1: " & vbTab & vbTab & vbTab & Me.Constant1.ToString("F2"))
            Message.AppendLine("FMEG Constant 2: " & vbTab & vbTab & vbTab & Me.Constant2.ToString("F2"))

            Message.AppendLine("Optimal Volume: " & vbTab & vbTab & vbTab & Me.OptimalVolume.ToString("F2") & "m3/s")

            ' The pressure label follows the efficiency category that ranked the point.
            If Me.EfficiencyCategory = Constants.PressureType.ptTotalTotal Then
                Message.AppendLine("Optimal Total Pressure: " & vbTab & vbTab & Me.OptimalPressure.ToString("F0") & "Pa")
            Else
                Message.AppendLine("Optimal Static Pressure: " & vbTab & vbTab & Me.OptimalPressure.ToString("F0") & "Pa")
            End If

            Message.AppendLine("Optimal Power: " & vbTab & vbTab & vbTab & Me.OptimalPower.ToString("F2") & "kW" & PerStageIfAvailable)
            Message.AppendLine("Optimal Efficiency: " & vbTab & vbTab & vbTab & Me.OptimalEfficiency.ToString("F2") & "%")

            If Me.OptimalPitchAngle > 0 Then Message.AppendLine("Optimal PitchAngle: " & vbTab & vbTab & vbTab & Me.OptimalPitchAngle.ToString("F2") & "°")

            Message.AppendLine("Optimal RPM: " & vbTab & vbTab & vbTab & Me.OptimalSpeed.ToString("F0") & "rpm")

            Message.AppendLine("---")

            Message.AppendLine("Motor Rating: " & vbTab & vbTab & vbTab & Me.MotorRating.ToString("F2") & "kW" & PerStageIfAvailable)

            ' Motor details are printed only for absorbed-power calculations with motor efficiency
            ' enabled.
            Message.AppendLine("Use Motor Efficiency: " & vbTab & vbTab & If(Me.UseMotorEfficiency And Me.PowerType = Constants.EnergyCalculationPowerType.AbsorbedPower, "Yes", "No"))

            If Me.UseMotorEfficiency AndAlso Me.PowerType = Constants.EnergyCalculationPowerType.AbsorbedPower Then
                ' Printed only when positive, so it stays hidden on a path that never set it.
                If Me.OptimalBeltDriveLossFactor > 0 Then Message.AppendLine("Belt Loss Factor: " & vbTab & vbTab & vbTab & Me.OptimalBeltDriveLossFactor.ToString("F2"))

                ' Computed here from OptimalPower, which was recorded before any belt-loss
                ' adjustment, so for belt drives it can differ from MotorLoadAtOptimal.
                Message.AppendLine("Motor Load @ Optimal: " & vbTab & vbTab & (Me.OptimalPower / Me.MotorRating * 100).ToString("F1") & "%")

                ' Uses the same test as CalculateEfficiency to choose between profile rows and the
                ' four quarter-load figures.
                If Me.LoadProfile IsNot Nothing AndAlso Me.EfficiencyProfile IsNot Nothing AndAlso Me.LoadProfile.Length > 0 AndAlso Me.EfficiencyProfile.Length = Me.LoadProfile.Length Then
                    For ProfileCount As Integer = 0 To Me.LoadProfile.Length - 1
                        Dim Load As Double = Me.LoadProfile(ProfileCount)

                        ' The extra tab for loads under 100 keeps the values aligned after the
                        ' shorter label.
                        Message.AppendLine($"Motor Efficiency {Load.ToString("F0")}: " & vbTab & vbTab & If(Load < 100, vbTab, "") & Me.EfficiencyProfile(ProfileCount).ToString("F1") & "%")
                    Next
                Else
                    Message.AppendLine("Motor Efficiency 25: " & vbTab & vbTab & vbTab & Me.MotorEfficiency25.ToString("F1") & "%")
                    Message.AppendLine("Motor Efficiency 50: " & vbTab & vbTab & vbTab & Me.MotorEfficiency50.ToString("F1") & "%")
                    Message.AppendLine("Motor Efficiency 75: " & vbTab & vbTab & vbTab & Me.MotorEfficiency75.ToString("F1") & "%")
                    Message.AppendLine("Motor Efficiency 100: " & vbTab & vbTab & Me.MotorEfficiency100.ToString("F1") & "%")
                End If

                Message.AppendLine("Motor Efficiency @ Optimal: " & vbTab & vbTab & Me.MotorEfficiencyAtOptimal.ToString("F1") & "%")
            End If

            Message.AppendLine("Lot 11 Motor Input Power: " & vbTab & vbTab & Me.MotorInputPowerAtOptimal.ToString("F2") & "kW")

            If OutputLot6 Then Message.AppendLine("Lot 6 Motor Input Power: " & vbTab & vbTab & Me.Lot6MotorInputPower.ToString("F2") & "kW")

            Message.AppendLine("---")

            Message.AppendLine("Lot 11 Fan & Motor Efficiency: " & vbTab & vbTab & Me.FanMotorEfficiency.ToString("F1") & "%" & PerStageIfAvailable)

            If OutputLot6 Then Message.AppendLine("Lot 6 Fan & Motor Efficiency: " & vbTab & vbTab & Me.Lot6FanMotorEfficiency.ToString("F1") & "%" & PerStageIfAvailable)

            Message.AppendLine("Minimum Efficiency 2013: " & vbTab & vbTab & Me.FMEGEfficiency2013.ToString("F1") & "%")
            Message.AppendLine("Minimum Efficiency 2015: " & vbTab & vbTab & Me.FMEGEfficiency2015.ToString("F1") & "%")

            If OutputLot6 Then Message.AppendLine("Target Efficiency 2016 Lot 6: " & vbTab & vbTab & Me.Lot6TargetEfficiency2016.ToString("F1") & "%")
            If OutputLot6 Then Message.AppendLine("Target Efficiency 2018 Lot 6: " & vbTab & vbTab & Me.Lot6TargetEfficiency2018.ToString("F1") & "%")

            ' Prints the integer rating directly; it reads FMEG0 when CalculateErP ended before
            ' the rating step.
            Message.AppendLine("FMEG Rating: " & vbTab & vbTab & vbTab & "FMEG" & Me.FMEGRating)

            Message.AppendLine("Lot11 Exempt: " & vbTab & vbTab & vbTab & If(Me.ErPExempt, "Yes", "No"))

            Message.AppendLine("Lot11 Pass 2013: " & vbTab & vbTab & vbTab & If(Me.ErPComplient2013, "Yes", "No"))
            Message.AppendLine("Lot11 Pass 2015: " & vbTab & vbTab & vbTab & If(Me.ErPComplient2015, "Yes", "No"))

            If OutputLot6 Then Message.AppendLine("Lot6 Pass 2016: " & vbTab & vbTab & vbTab & If(Me.Lot6Complient2016, "Yes", "No"))
            If OutputLot6 Then Message.AppendLine("Lot6 Pass 2018: " & vbTab & vbTab & vbTab & If(Me.Lot6Complient2018, "Yes", "No"))

            Message.AppendLine("---")
            Message.AppendLine("Fan SKU: " & vbTab & vbTab & vbTab & vbTab & Fan.SKU)
            Message.AppendLine("Motor SKU: " & vbTab & vbTab & vbTab & Me.MotorSKU)

            Return Message.ToString
        End Function
    End Class
#End Region

End Class
