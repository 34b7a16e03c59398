<Serializable()> _
Public Class Pump
    Inherits SelectionData

    Public PumpType As Constants.PumpType
    Public Diameter As Double
    Public HubDiameter As Double
    Public InletDiameter As Double
    Public Blades As Integer
    Public Area As Double
    Public MinimumSpeed As Integer
    Public MaximumSpeed As Integer
    Public MinimumPower As Double
    Public MaximumPower As Double
    Public MinimumTemperature As Integer
    Public MaximumTemperature As Integer
    Public Curves As New Curves
    Public Motors As New Motors
    Public SelectionInformation As New SelectionInformation
    Public InletSpectrum As New SoundSpectrum
    Public OutletSpectrum As New SoundSpectrum
    Public BreakoutSpectrum As New SoundSpectrum
    Public ChartOptions As New ChartOptions
    Public Accessories As New Accessories

    Public ReadOnly Property ServiceFactor() As Decimal
        Get
            ' Rated power over absorbed power, minus one. Belt drives add the loss factor
            ' first. Rated 11 against 10 gives 0.1 direct, or 0 with a 0.1 belt loss. It is 0
            ' without a motor or power.
            Return If(Me.Motors.ActiveMotor IsNot Nothing And SelectionPower > 0, Me.Motors.ActiveMotor.RatedPower / (SelectionPower + SelectionPower * If(SelectionInformation.DriveType = Constants.DriveType.Belt, SelectionInformation.BeltDriveLossFactor, 0)) - 1, 0)
        End Get
    End Property

    ''' <summary>
    ''' Shadows, not Overrides, so a call through a base-typed reference gets the base version.
    ''' Returns -1 when any part price is negative. Excluded accessories count as zero.
    ''' </summary>
    Public Shadows ReadOnly Property TotalPrice(Optional ByVal IncludeDiscount As Boolean = True, Optional ByVal IncludeQuantity As Boolean = True, Optional ByVal IncludeAccessories As Boolean = True) As Decimal
        Get

            ' Get the price of this item.
            ' If the price is less than zero return -1 and exit.
            Dim ItemPrice As Decimal = Me.ItemPrice(IncludeDiscount)
            If ItemPrice < Nothing Then Return -1 ' invalid price

            ' Get the price of accessories attached to this item.
            ' If the price is less than zero return -1 and exit.
            Dim AccessoriesPrice As Decimal = Nothing
            If IncludeAccessories Then AccessoriesPrice = Me.Accessories.TotalPrice(IncludeDiscount, IncludeQuantity)
            If AccessoriesPrice < Nothing Then Return -1 ' invalid price

            ' Return the total price
            ' If the quantity is to be included, multiply the total price
            ' by the quantity.
            Return (ItemPrice + AccessoriesPrice) * If(IncludeQuantity, Me.Quantity, 1)

        End Get
    End Property
    ''' <summary>
    ''' OverridePrice is used only when above zero. The discount is a percentage, so 200 at 15
    ''' gives 170. The motor price is added without discount.
    ''' </summary>
    Public Overrides ReadOnly Property ItemPrice(Optional ByVal IncludeDiscount As Boolean = True) As Decimal

        Get

            ' Get the basic price of the item.
            Dim Price As Decimal = If(Me.OverridePrice > 0, Me.OverridePrice, Me.Price)

            ' If the price is less than zero return -1 and exit
            If Price < Nothing Then Return -1

            ' Discount the price.
            ' If the discount applies and the price is greater than zero
            ' and a discount percentage exists discount the item price.
            If IncludeDiscount And Price > Nothing Then Price = If(Me.Discount <> Nothing, Price - (Price * (Me.Discount / 100)), Price)

            ' Get the price of the motor that is attached to this item.
            Dim MotorPrice As Decimal = If(Me.Motors.ActiveMotor IsNot Nothing, Me.Motors.ActiveMotor.Price, 0)

            ' If the motor price is less than zero return -1 and exit
            If MotorPrice < Nothing Then Return -1 ' invalid price

            ' Return the total price
            Return Price + MotorPrice

        End Get

    End Property

End Class
