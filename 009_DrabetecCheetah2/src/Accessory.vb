''' <summary>
''' An item sold with a fan. Its pressure loss is a polynomial in the variable KFactorType names:
''' KFactor(0) + KFactor(1)·x + KFactor(2)·x² ..., where x is the velocity (m/s), the volume in
''' m³/s or m³/h; Constant gives KFactor(0) alone.
''' </summary>
<Serializable()> Public Class Accessory
    Inherits BaseItem

    Public KFactorType As Constants.KFactorPolyType = Constants.KFactorPolyType.Velocity
    Public KFactor() As Double

    ''' <summary>
    ''' Pressure loss in Pa for a volume in m³/s through an area in m².
    ''' </summary>
    Public Overridable Function CalculatePressureLoss(ByVal Volume As Double, ByVal Area As Double) As Double
        If KFactor Is Nothing OrElse KFactor.Length = 0 Then Return 0
        Dim x As Double
        Select Case KFactorType
            Case Constants.KFactorPolyType.Velocity : x = Volume / Area
            Case Constants.KFactorPolyType.m3s : x = Volume
            Case Constants.KFactorPolyType.m3h : x = Volume * 3600
            Case Constants.KFactorPolyType.Constant : Return KFactor(0)
        End Select
        Dim loss As Double = 0
        For i As Integer = 0 To KFactor.Length - 1
            loss += KFactor(i) * x ^ i
        Next
        Return loss
    End Function
End Class
