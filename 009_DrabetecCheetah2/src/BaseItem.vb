''' <summary>
''' The BaseItem
''' </summary>
<Serializable(), Runtime.InteropServices.ComVisible(True)> Public Class BaseItem
    Inherits IndexItem
    Implements ICloneable

    Private _Enabled As Boolean

    ''' <summary>
    ''' Description wins. With a Nothing or empty Description, the inherited ToString is used, which
    ''' gives the type name because IndexItem does not override it.
    ''' </summary>
    Public Overrides Function ToString() As String
        If Not String.IsNullOrEmpty(Description) Then
            Return Description
        End If
        Return MyBase.ToString()
    End Function


    Public Function IsType(Of T)() As Boolean
        ' This is an exact type match, so a subclass of T returns False.
        Return Me.GetType() Is GetType(T)
    End Function


    ''' <summary>
    ''' A new item starts enabled, with a fresh GUID string and a currency rate of 1, so price maths
    ''' is unscaled by default.
    ''' </summary>
    Public Sub New()
        Me.Enabled = True
        Me.Guid = System.Guid.NewGuid().ToString()
        Me.CurrencyRate = 1
    End Sub

    ''' <summary>
    ''' Is the item Enabled
    ''' </summary>
    ''' <remarks>Anchor Points: AddValve</remarks>
    Public Property Enabled As Boolean
        Get
            Return _Enabled
        End Get
        Set(value As Boolean)
            _Enabled = value
        End Set
    End Property

    Public Guid As String

    Public SoftwareName As String
    Public SoftwareVersion As String
    Public SoftwareDate As String
    Public DatabaseVersion As String
    Public DatabaseDate As String
    Public CreatedDate As String
    Public Tag As Object

    Public Reference As String
    Public Location As String
    Public Quantity As Integer
    Public SKU As String
    Public Description As String
    Public Price As Decimal
    Public OverridePrice As Decimal
    Public Discount As Double
    Public ModifiedPrice As Double
    Public CurrencyRate As Decimal
    Public Currency As String
    Public CurrencySymbol As String
    Public LeadTime As Integer
    Public Weight As Double


    Public Order As Integer
    Public AddedDate As String
    Public ModifiedDate As String
    Public Notes As String
    Public Source As Integer

    Public Overridable Function Clone() As Object Implements ICloneable.Clone
        Return Helpers.Clone(Me)
    End Function

    Public Overridable ReadOnly Property TotalPrice(Optional IncludeDiscount As Boolean = True, Optional IncludeQuantity As Boolean = True) As Decimal
        Get
            Dim ip As Decimal = ItemPrice(IncludeDiscount)
            ' The -1 marker from ItemPrice is passed on unchanged rather than multiplied by
            ' Quantity.
            If ip < 0 Then Return -1
            ' Quantity is used only when asked for. For example, an ItemPrice of 90 with a
            ' Quantity of 3 gives 270, and a Quantity of 0 gives 0.
            Return ip * IIf(IncludeQuantity, Quantity, 1)
        End Get
    End Property


    Public Overridable ReadOnly Property ItemPrice(Optional IncludeDiscount As Boolean = True) As Decimal
        Get
            ' OverridePrice replaces Price only when it is positive; a zero or negative override
            ' falls back to Price.
            Dim nPrice As Decimal = IIf(Me.OverridePrice > 0, Me.OverridePrice, Me.Price)
            ' A negative price is reported as -1 instead of being discounted.
            If nPrice < 0 Then Return -1
            If IncludeDiscount Then
                ' Discount is a percentage. A price of 100 with a Discount of 10 gives 100 - 10 =
                ' 90, and a negative Discount raises the price.
                nPrice = IIf(Me.Discount <> 0, nPrice - (nPrice * (Me.Discount / 100)), nPrice)
            End If
            Return nPrice
        End Get
    End Property
End Class
