Imports System.Xml.Serialization

''' <summary>
''' The accessories of a fan or pump. UseKFactor tells the selection to take their pressure
''' loss off the fan pressure.
''' </summary>
<Serializable()> Public Class Accessories

    Public UseKFactor As Boolean

    <XmlIgnore()> Public ad As New Generic.List(Of Accessory)

    Public Overridable Function Add(ByVal Accessory As Accessory) As Integer
        ad.Add(Accessory)
        Accessory.Index = ad.Count - 1
        Return Accessory.Index
    End Function

    Public Overridable Sub Clear()
        ad.Clear()
    End Sub

    Default Public Overridable ReadOnly Property Item(ByVal index As Integer) As Accessory
        Get
            Return ad.Item(index)
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            Return ad.Count
        End Get
    End Property

    ''' <summary>
    ''' Sum of the enabled accessories' losses in Pa.
    ''' </summary>
    Public Overridable Function CalculatePressureLoss(ByVal Volume As Double, ByVal Area As Double) As Double
        Dim loss As Double = 0
        For Each a As Accessory In ad
            If a.Enabled Then loss += a.CalculatePressureLoss(Volume, Area)
        Next
        Return loss
    End Function

    ''' <summary>
    ''' Sum of the enabled accessories' prices; -1 when any of them has no valid price.
    ''' </summary>
    Public Overridable ReadOnly Property TotalPrice(Optional ByVal IncludeDiscount As Boolean = True, Optional ByVal IncludeQuantity As Boolean = True) As Decimal
        Get
            Dim total As Decimal = 0
            For Each a As Accessory In ad
                If Not a.Enabled Then Continue For
                Dim price As Decimal = a.TotalPrice(IncludeDiscount, IncludeQuantity)
                If price < 0 Then Return -1
                total += price
            Next
            Return total
        End Get
    End Property
End Class
