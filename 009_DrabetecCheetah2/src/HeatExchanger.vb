''' <summary>
''' Generic class explaining the structure of a heat exchanger.
''' </summary>
<Serializable()> _
Public Class HeatExchanger
    Implements IHeatRecoveryUnitComponent

#Region "Constructors"
    ''' <summary>
    ''' Instances a new <c>HeatExchanger</c>.
    ''' </summary>
    Public Sub New()
    End Sub
    ''' <summary>
    ''' Instances a new <c>HeatExchanger</c>.
    ''' </summary>
    ''' <param name="HRU">Reference to the <see cref="HeatRecoveryUnit">heat recovery unit</see> this component is used in.</param>
    Public Sub New(ByVal HRU As HeatRecoveryUnit)
        ' The drabetecerless constructor leaves HRU unset. Calculate dereferences HRU, so it must
        ' be set first.
        Me.HRU = HRU

        ' Starts Unselected. The pre-electric heater also resets this status whenever it pushes
        ' new supply temperatures in.
        Me.CalculationStatus = Constants.SelectionResult.Unselected
    End Sub
#End Region

#Region "Fields"
    ''' <summary>
    ''' Gets or sets the _DLLReference.
    ''' </summary>
    Public Property DLLReference() As String
    ''' <summary>
    ''' Gets or sets the _Description.
    ''' </summary>
    Public Property Description() As String
    ''' <summary>
    ''' Gets or sets the _DLLModelReference.
    ''' </summary>
    Public Property DLLModelReference() As String
    ''' <summary>
    ''' Gets or sets the _HeatExchangerId.
    ''' </summary>
    Public Property HeatExchangerId() As Integer
    ''' <summary>
    ''' Gets or sets the _LanguageId.
    ''' </summary>
    Public Property LanguageId() As String
    ''' <summary>
    ''' Gets or sets the _ByPass.
    ''' </summary>
    Public Property ByPass() As Boolean
    ''' <summary>
    ''' Gets or sets the _DefaultExtractRH.
    ''' </summary>
    Public Property DefaultExtractRH() As Integer
    ''' <summary>
    ''' Gets or sets the _DefaultSupplyRH.
    ''' </summary>
    Public Property DefaultSupplyRH() As Integer
    ''' <summary>
    ''' Gets or sets the _FaceHeight.
    ''' </summary>
    Public Property FaceHeight() As Integer
    ''' <summary>
    ''' Gets or sets the _FaceLength.
    ''' </summary>
    Public Property FaceLength() As Integer
    ''' <summary>
    ''' Gets or sets the _MaterialId.
    ''' </summary>
    Public Property MaterialId() As Integer
    ''' <summary>
    ''' Gets or sets the _PlateDistance.
    ''' </summary>
    Public Property PlateDistance() As Single
#End Region

#Region "Properties"
    ''' <summary>
    ''' Gets or sets the _SummerCondensate.
    ''' </summary>
    Public Property SummerCondensate() As Double
    ''' <summary>
    ''' Gets or sets the _SummerEfficiency.
    ''' </summary>
    Public Property SummerEfficiency() As Double
    ''' <summary>
    ''' Gets or sets the _SummerEfficiencyWet.
    ''' </summary>
    Public Property SummerEfficiencyWet() As Double
    ''' <summary>
    ''' Gets or sets the _SummerPower.
    ''' </summary>
    Public Property SummerPower() As Double
    ''' <summary>
    ''' Gets or sets the _SummerPowerWet.
    ''' </summary>
    Public Property SummerPowerWet() As Double
    ''' <summary>
    ''' Gets or sets the _SummerPressureDrop.
    ''' </summary>
    Public Property SummerPressureDrop() As Double
    ''' <summary>
    ''' Gets or sets the _SummerRH.
    ''' </summary>
    Public Property SummerRH() As Double
    ''' <summary>
    ''' Gets or sets the _SummerTemperature.
    ''' </summary>
    Public Property SummerTemperature() As Double
    ''' <summary>
    ''' Gets or sets the _WinterCondensate.
    ''' </summary>
    Public Property WinterCondensate() As Double
    ''' <summary>
    ''' Gets or sets the _WinterEfficiency.
    ''' </summary>
    Public Property WinterEfficiency() As Double
    ''' <summary>
    ''' Gets or sets the _WinterEfficiencyWet.
    ''' </summary>
    Public Property WinterEfficiencyWet() As Double
    ''' <summary>
    ''' Gets or sets the _WinterPower.
    ''' </summary>
    Public Property WinterPower() As Double
    ''' <summary>
    ''' Gets or sets the _WinterPowerWet.
    ''' </summary>
    Public Property WinterPowerWet() As Double
    ''' <summary>
    ''' Gets or sets the _WinterPressureDrop.
    ''' </summary>
    Public Property WinterPressureDrop() As Double
    ''' <summary>
    ''' Gets or sets the _WinterRH.
    ''' </summary>
    Public Property WinterRH() As Double
    ''' <summary>
    ''' Gets or sets the _WinterTemperature.
    ''' </summary>
    Public Property WinterTemperature() As Double
    ''' <summary>
    ''' Gets or sets the _HeatExchangerMaterial.
    ''' </summary>
    Public Property HeatExchangerMaterial() As Double
    ''' <summary>
    ''' Gets or sets the _SummerSupplyTemperature.
    ''' </summary>
    Public Property SummerSupplyTemperature() As Double
    ''' <summary>
    ''' Gets or sets the _SummerSupplyRH.
    ''' </summary>
    Public Property SummerSupplyRH() As Double
    ''' <summary>
    ''' Gets or sets the _SummerExtractRH.
    ''' </summary>
    Public Property SummerExtractRH() As Double
    ''' <summary>
    ''' Gets or sets the _SummerExtractTemperature.
    ''' </summary>
    Public Property SummerExtractTemperature() As Double
    ''' <summary>
    ''' Gets or sets the _WinterExtractRH.
    ''' </summary>
    Public Property WinterExtractRH() As Double
    ''' <summary>
    ''' Gets or sets the _WinterSupplyRH.
    ''' </summary>
    Public Property WinterSupplyRH() As Double
    ''' <summary>
    ''' Gets or sets the _WinterSupplyTemperature.
    ''' </summary>
    Public Property WinterSupplyTemperature() As Double
    ''' <summary>
    ''' Gets or sets the _WinterExtractTemperature.
    ''' </summary>
    Public Property WinterExtractTemperature() As Double
    ''' <summary>
    ''' Gets or sets the _CalculationStatus.
    ''' </summary>
    Public Property CalculationStatus() As Constants.SelectionResult Implements IHeatRecoveryUnitComponent.CalculationStatus
    ''' <summary>
    ''' Gets or sets the _HRU.
    ''' </summary>
    Public Property HRU() As HeatRecoveryUnit Implements IHeatRecoveryUnitComponent.HRU
#End Region

#Region "Methods"
    ''' <summary>
    ''' Calculates the <c>heat exchanger</c>.
    ''' </summary>
    Public Sub Calculate() Implements IHeatRecoveryUnitComponent.Calculate
#Region "Extern calculations"
        ' This method computes nothing itself. WinterTemperature, SummerTemperature, WinterRH and
        ' SummerRH must already hold the exchanger outlet values, because they are passed
        ' downstream unchanged. Each post component is optional and updated only when present.
        ' When both exist, both receive the same outlet values.
        If Me.HRU.PostHeaterCoil IsNot Nothing Then
            ' CSng narrows the Double outlet values to the Single inputs of the downstream
            ' components.
            Me.HRU.PostHeaterCoil.WinterAirTemperature_In = CSng(Me.WinterTemperature)
            Me.HRU.PostHeaterCoil.SummerAirTemperature_In = CSng(Me.SummerTemperature)
            ' Only the coil takes humidity, because the electric heater has no humidity inputs.
            Me.HRU.PostHeaterCoil.WinterRH_In = CSng(Me.WinterRH)
            Me.HRU.PostHeaterCoil.SummerRH_In = CSng(Me.SummerRH)
            ' Reset so the coil is recalculated from the new inlet conditions. This means the
            ' exchanger must be calculated before the post components.
            Me.HRU.PostHeaterCoil.CalculationStatus = Constants.SelectionResult.Unselected
        End If
        ' These temperatures become the post heater's inlet. Its Calculate then heats from them up
        ' to its targets, or passes them through when they already reach the targets.
        If Me.HRU.PostElectricHeater IsNot Nothing Then
            Me.HRU.PostElectricHeater.WinterAirTemperature_In = CSng(Me.WinterTemperature)
            Me.HRU.PostElectricHeater.SummerAirTemperature_In = CSng(Me.SummerTemperature)
            ' Reset to Unselected so the heater is recalculated with the new inlet temperatures.
            Me.HRU.PostElectricHeater.CalculationStatus = Constants.SelectionResult.Unselected
        End If
#End Region
    End Sub
#End Region
End Class
