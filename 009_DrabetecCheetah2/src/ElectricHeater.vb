Imports System.Math

''' <summary>
''' Generic class explaining the structure of an electric heater.
''' </summary>
<Serializable()> _
Public Class ElectricHeater
    Implements IHeatRecoveryUnitComponent

#Region "Constructors"
    ''' <summary>
    ''' Instances a new <c>ElectricHeater</c>.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Instances a new <c>ElectricHeater</c>.
    ''' </summary>
    ''' <param name="HRU">Reference to the <see cref="HeatRecoveryUnit">heat recovery unit</see> this component is used in.</param>
    Public Sub New(ByVal HRU As HeatRecoveryUnit)
        ' The drabetecerless constructor leaves HRU unset and both targets at zero. Calculate
        ' reads HRU, so it must be set before calling.
        Me.HRU = HRU

        Me.CalculationStatus = Constants.SelectionResult.Unselected
        ' Both outlet targets start at 5 degrees, so inlet air colder than 5 draws heating power
        ' until the targets are changed.
        Me.WinterAirTemperature_Target = 5
        Me.SummerAirTemperature_Target = 5
    End Sub

#End Region

#Region "Fields"
    ''' <summary>
    ''' Gets or sets the _AirFlowArea.
    ''' </summary>
    Public Property AirFlowArea() As Single
    ''' <summary>
    ''' Gets or sets the _Depth.
    ''' </summary>
    Public Property Depth() As Integer
    ''' <summary>
    ''' Gets or sets the _Description.
    ''' </summary>
    Public Property Description() As String
    ''' <summary>
    ''' Gets or sets the _ElectricHeaterId.
    ''' </summary>
    Public Property ElectricHeaterId() As Integer
    ''' <summary>
    ''' Gets or sets the _FullLoadCurrent.
    ''' </summary>
    Public Property FullLoadCurrent() As Single
    ''' <summary>
    ''' Gets or sets the _Height.
    ''' </summary>
    Public Property Height() As Integer
    ''' <summary>
    ''' Gets or sets the _Length.
    ''' </summary>
    Public Property Length() As Integer
    ''' <summary>
    ''' Gets or sets the _MaximumPower.
    ''' </summary>
    Public Property MaximumPower() As Single
    ''' <summary>
    ''' Gets or sets the _MaximumTemperature.
    ''' </summary>
    Public Property MaximumTemperature() As Integer
    ''' <summary>
    ''' Gets or sets the _Phase.
    ''' </summary>
    Public Property Phase() As Integer
    ''' <summary>
    ''' Gets or sets the _PressureDrop.
    ''' </summary>
    Public Property PressureDrop() As Single

    ''' <summary>
    ''' Gets or sets the _SummerActualCurrent.
    ''' </summary>
    Public Property SummerActualCurrent() As Single
    ''' <summary>
    ''' Gets or sets the _SummerActualPower.
    ''' </summary>
    Public Property SummerActualPower() As Single
    ''' <summary>
    ''' Gets or sets the _SummerAirTemperature_In.
    ''' </summary>
    Public Property SummerAirTemperature_In() As Single
    ''' <summary>
    ''' Gets or sets the _SummerAirTemperature_Target.
    ''' </summary>
    Public Property SummerAirTemperature_Target() As Single
    ''' <summary>
    ''' Gets or sets the _Voltage.
    ''' </summary>
    Public Property Voltage() As Integer

    ''' <summary>
    ''' Gets or sets the _WinterActualCurrent.
    ''' </summary>
    Public Property WinterActualCurrent() As Single
    ''' <summary>
    ''' Gets or sets the _WinterActualPower.
    ''' </summary>
    Public Property WinterActualPower() As Single
    ''' <summary>
    ''' Gets or sets the _WinterAirTemperature_In.
    ''' </summary>
    Public Property WinterAirTemperature_In() As Single
    ''' <summary>
    ''' Gets or sets the _WinterAirTemperature_Target.
    ''' </summary>
    Public Property WinterAirTemperature_Target() As Single
#End Region

#Region "Properties"
    ''' <summary>
    ''' Gets or sets the _WinterAirTemperature.
    ''' </summary>
    Public Property WinterAirTemperature() As Single
    ''' <summary>
    ''' Gets or sets the _SummerAirTemperature.
    ''' </summary>
    Public Property SummerAirTemperature() As Single
    ''' <summary>
    ''' Gets or sets the _CalculationStatus.
    ''' </summary>
    Public Property CalculationStatus() As Constants.SelectionResult Implements IHeatRecoveryUnitComponent.CalculationStatus
    ''' <summary>
    ''' Gets or sets a reference to the <see cref="Cheetah2.HeatRecoveryUnit">heat recovery unit</see> this <see cref="Cheetah2.ElectricHeater">electric heater</see> is a part of.
    ''' </summary>
    Public Property HRU() As HeatRecoveryUnit Implements IHeatRecoveryUnitComponent.HRU
#End Region

#Region "Methods"
    ''' <summary>
    ''' Calculates the <c>electric heater</c>.
    ''' </summary>
    Public Sub Calculate() Implements IHeatRecoveryUnitComponent.Calculate
        ' Flow and density come from the supply fan's selection, so the supply fan must be
        ' selected before this heater is calculated.
        Dim selection As SelectionInformation = Me.HRU.SupplyFan.SelectionInformation

        Dim supplyFan As Fan = Me.HRU.SupplyFan

        Dim Density As Double = selection.Conditions.CalculatedDensity
        ' Specific heat of air in J/(kg·K). With density in kg/m³ and flow in m³/s, the product
        ' below is in W before the division by 1000.
        Dim cp As Integer = 1006

        ' Converted to actual m³/s at the selection conditions, so it matches the density it is
        ' multiplied with.
        Dim flow As Double = Conversion.ChangeVolumeUnit(supplyFan.SelectionVolume, selection.VolumeUnit, Constants.VolumeUnit.vuM3S, selection.VolumeType, Constants.VolumeType.vtActual, selection.Conditions)

        Dim outletT As Single = Me.WinterAirTemperature_Target
        Dim inletT As Single = Me.WinterAirTemperature_In
        ' Dividing by Voltage again below leaves current = FullLoadCurrent × power ÷ MaximumPower.
        ' Voltage and MaximumPower must be nonzero.
        Dim FL As Single = Me.Voltage * Me.FullLoadCurrent
        ' Heat only when the target is above the inlet. An equal or lower target gives zero power
        ' and current and passes the inlet temperature through.
        If outletT > inletT Then
            ' Power in kW. With density 1.2, flow 0.5 m³/s and a 10 K rise, this is 1.2 × 1006 ×
            ' 0.5 × 10 / 1000 ≈ 6.04 kW.
            Me.WinterActualPower = Density * cp * flow * (outletT - inletT) / 1000
            ' Power above the rating is capped, and the outlet temperature is then taken from the
            ' cap instead of the target.
            If Me.WinterActualPower > Me.MaximumPower Then
                Me.WinterActualPower = Me.MaximumPower
                ' With MaximumPower 6, density 1.2 and flow 0.5, the rise is 6 × 1000 / (1.2 × 1006 ×
                ' 0.5) ≈ 9.94 K above the inlet.
                Me.WinterAirTemperature = Me.WinterAirTemperature_In + Me.MaximumPower * 1000 / (Density * cp * flow)
            Else
                Me.WinterAirTemperature = Me.WinterAirTemperature_Target
            End If
            ' Current scales linearly with the power fraction, so a 10 A full-load current at half
            ' power gives 5 A.
            Me.WinterActualCurrent = FL * (Me.WinterActualPower / Me.MaximumPower) / Me.Voltage
        Else
            Me.WinterActualPower = 0
            Me.WinterActualCurrent = 0
            Me.WinterAirTemperature = Me.WinterAirTemperature_In
        End If

        ' Summer repeats the winter steps with the same density, flow and FL.
        outletT = Me.SummerAirTemperature_Target
        inletT = Me.SummerAirTemperature_In
        If outletT > inletT Then
            Me.SummerActualPower = Density * cp * flow * (outletT - inletT) / 1000
            If Me.SummerActualPower > Me.MaximumPower Then
                Me.SummerActualPower = Me.MaximumPower
                Me.SummerAirTemperature = Me.SummerAirTemperature_In + Me.MaximumPower * 1000 / (Density * cp * flow)
            Else
                Me.SummerAirTemperature = Me.SummerAirTemperature_Target
            End If
            Me.SummerActualCurrent = FL * (Me.SummerActualPower / Me.MaximumPower) / Me.Voltage
        Else
            Me.SummerActualPower = 0
            Me.SummerActualCurrent = 0
            Me.SummerAirTemperature = Me.SummerAirTemperature_In
        End If

        ' This is the dynamic pressure at face velocity flow ÷ AirFlowArea, so the area must be in
        ' m² and nonzero. For example, 0.5 m³/s through 0.25 m² is 2 m/s, giving 0.5 × 1.2 × 4 =
        ' 2.4 Pa.
        Me.PressureDrop = 0.5 * Density * (flow / Me.AirFlowArea) ^ 2

        ' Set to Selected in every case, including when the power was capped.
        Me.CalculationStatus = Constants.SelectionResult.Selected

        ' Only the pre-heater, matched by reference, feeds the heat exchanger. Its outlet
        ' temperatures become the exchanger's supply inlet, and the exchanger is reset so it is
        ' recalculated with them.
        If Me Is Me.HRU.PreElectricHeater And Me.HRU.HeatExchanger IsNot Nothing Then
            Me.HRU.HeatExchanger.WinterSupplyTemperature = Me.WinterAirTemperature
            Me.HRU.HeatExchanger.SummerSupplyTemperature = Me.SummerAirTemperature
            Me.HRU.HeatExchanger.CalculationStatus = Constants.SelectionResult.Unselected
        End If
    End Sub
#End Region
End Class
