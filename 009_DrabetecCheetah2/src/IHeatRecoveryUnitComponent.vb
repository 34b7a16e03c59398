''' <summary>
''' Contract for unit parts that link back to their unit and calculate themselves.
''' </summary>
Public Interface IHeatRecoveryUnitComponent
    Property HRU() As HeatRecoveryUnit
    Property CalculationStatus() As Constants.SelectionResult
    Sub Calculate()
End Interface
