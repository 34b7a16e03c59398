''' <summary>
''' Models a panel filter in a heat recovery unit and works out its pressure drop from the airflow
''' of the fan on the same side. The constructor that takes a unit links the filter to it and marks
''' it unselected. Calculate then reads that fan's selection data and marks the filter selected.
''' </summary>
<Serializable()> _
Public Class PanelFilter
    Implements IHeatRecoveryUnitComponent

    Public Property FilterId() As Integer
    Public Property Description() As String
    Public Property LanguageId() As String
    Public Property FilterGrade() As String
    Public Property FilterMaterialId() As Integer
    Public Property Width() As Integer
    Public Property Height() As Integer
    Public Property PressureDrop() As Single
    Public Property PressureCoEff0() As Single
    Public Property PressureCoEff1() As Single
    Public Property PressureCoEff2() As Single
    Public Property FilterGroupId() As Integer
    Public Property CalculationStatus() As Constants.SelectionResult _
        Implements IHeatRecoveryUnitComponent.CalculationStatus
    Public Property HRU() As HeatRecoveryUnit _
        Implements IHeatRecoveryUnitComponent.HRU

    ''' <summary>
    ''' Leaves HRU unset, so it must be assigned before Calculate runs.
    ''' </summary>
    Public Sub New()
    End Sub

    Public Sub New(ByVal HRU As HeatRecoveryUnit)
        Me.HRU = HRU
        Me.CalculationStatus = Constants.SelectionResult.Unselected
    End Sub

    Public Sub Calculate() Implements IHeatRecoveryUnitComponent.Calculate
        ' Compares by reference, so any filter that is not the unit's SupplyPanelFilter takes the
        ' extract fan.
        Dim CoolingFan As Fan = If(Me Is HRU.SupplyPanelFilter, HRU.SupplyFan, HRU.ExtractFan)
        ' Divides by 1000 to turn the dimensions into metres. For example, 600 by 500 gives 0.3
        ' square metres.
        Dim Area As Double = (Me.Width / 1000) * (Me.Height / 1000)
        Dim Velocity As Double = ChangeVolumeUnit(CoolingFan.SelectionVolume, CoolingFan.SelectionInformation.VolumeUnit, Constants.VolumeUnit.vuM3S, Constants.VolumeType.vtActual, Constants.VolumeType.vtActual, CoolingFan.SelectionInformation.Conditions)
        ' Airflow in cubic metres per second over the face area gives the face velocity. For
        ' example, 0.6 over 0.3 gives 2.
        Velocity = Velocity / Area
        Me.PressureDrop = Me.PressureCoEff0 * Math.Pow(Velocity, 2) + Me.PressureCoEff1 * Velocity + Me.PressureCoEff2
        Me.CalculationStatus = Constants.SelectionResult.Selected

    End Sub

End Class
