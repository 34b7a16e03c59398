''' <summary>
''' Holds the parts of one heat recovery unit: supply and extract duty points, fans and panel
''' filters, heating and cooling coils, electric heaters, the heat exchanger and the unit's
''' dimensions and weight.
''' </summary>
<Serializable()> _
Public Class HeatRecoveryUnit
    Inherits BaseItem

    Public Property SupplyDutyPoint() As New DutyPoint
    Public Property ExtractDutyPoint() As New DutyPoint
    Public Property SupplyFan() As Fan
    Public Property ExtractFan() As Fan
    ''' <summary>
    ''' PanelFilter.Calculate checks whether it is this exact instance, and uses SupplyFan if so and
    ''' ExtractFan otherwise.
    ''' </summary>
    Public Property SupplyPanelFilter() As PanelFilter
    Public Property ExtractPanelFilter() As PanelFilter
    Public Property PreHeaterCoil() As Coil
    Public Property PostHeaterCoil() As Coil
    Public Property PostCoolingCoil() As Coil
    Public Property HeatExchanger() As HeatExchanger
    Public Property UnitHeight() As Integer
    Public Property UnitLength() As Integer
    Public Property UnitSpigots() As Integer
    Public Property UnitWeight() As Integer
    Public Property UnitWidth() As Integer
    Public Property PreElectricHeater() As ElectricHeater
    Public Property PostElectricHeater() As ElectricHeater

End Class
