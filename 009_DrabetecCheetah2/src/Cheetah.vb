#Region "CheetahCollection"
''' <summary>
''' Represents a collection of CheetahItems.
''' </summary>
<Serializable()> _
Public Class CheetahCollection : Inherits List(Of IndexItem)

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Hides List.Add so that each item's Index records where it was appended: Count - 1 is read
    ''' after the base Add, so the first item gets 0 and the third gets 2. The sorts below move
    ''' items without touching Index. Index then records insertion order rather than position, and
    ''' SortByIndex can restore that order.
    ''' </summary>
    Public Function Add(ByVal CheetahItem As IndexItem) As Integer
        MyBase.Add(CheetahItem)
        CheetahItem.Index = Me.Count - 1
        Return CheetahItem.Index
    End Function

    ''' <summary>
    ''' Ascending by Order. List.Sort is not a stable sort, so items with equal Order may come out
    ''' in any relative order.
    ''' </summary>
    Public Sub SortByOrder()
        Dim sortOrderObj As IComparer(Of IndexItem) = New OrderSortHelper
        Me.Sort(sortOrderObj)
    End Sub

    ''' <summary>
    ''' Puts items back in the order of the Add calls. This relies on Index not having been changed
    ''' since Add set it.
    ''' </summary>
    Public Sub SortByIndex()
        Dim sortOrderObj As IComparer(Of IndexItem) = New IndexSortHelper
        Me.Sort(sortOrderObj)
    End Sub

    ''' <summary>
    ''' Ascending by Price, with negative prices moved behind the rest. When two motors have the
    ''' same price, RatedPower decides under the same rule.
    ''' </summary>
    Public Sub SortByPrice()
        Dim sortOrderObj As IComparer(Of IndexItem) = New PriceSortHelper
        Me.Sort(sortOrderObj)
    End Sub

    ''' <summary>
    ''' Plain three-way comparison on Order, smaller first. Unlike PriceSortHelper, it makes no type
    ''' check before treating both items as BaseItem.
    ''' </summary>
    Private Class OrderSortHelper : Implements IComparer(Of IndexItem)

        Public Function Compare(ByVal x As Drabetec.Cheetah2.IndexItem, _
            ByVal y As Drabetec.Cheetah2.IndexItem) As Integer _
            Implements System.Collections.Generic.IComparer(Of Drabetec.Cheetah2.IndexItem).Compare

            Dim ci1 As BaseItem = x
            Dim ci2 As BaseItem = y

            If ci1.Order > ci2.Order Then
                Return 1
            ElseIf ci1.Order < ci2.Order Then
                Return -1
            Else
                Return 0
            End If
        End Function

    End Class

    ''' <summary>
    ''' Same three-way comparison as OrderSortHelper, but on the Index assigned by
    ''' CheetahCollection.Add.
    ''' </summary>
    Private Class IndexSortHelper : Implements IComparer(Of IndexItem)

        Public Function Compare(ByVal x As Drabetec.Cheetah2.IndexItem, _
            ByVal y As Drabetec.Cheetah2.IndexItem) As Integer _
            Implements System.Collections.Generic.IComparer(Of Drabetec.Cheetah2.IndexItem).Compare

            Dim ci1 As BaseItem = x
            Dim ci2 As BaseItem = y

            If ci1.Index > ci2.Index Then
                Return 1
            ElseIf ci1.Index < ci2.Index Then
                Return -1
            Else
                Return 0
            End If
        End Function

    End Class

    Private Class PriceSortHelper : Implements IComparer(Of IndexItem)

        Public Function Compare(ByVal x As Drabetec.Cheetah2.IndexItem, _
            ByVal y As Drabetec.Cheetah2.IndexItem) As Integer _
            Implements System.Collections.Generic.IComparer(Of Drabetec.Cheetah2.IndexItem).Compare

            ' Or evaluates both TypeOf tests. If either item is not a BaseItem, the pair counts as
            ' equal and keeps no defined order relative to each other.
            If Not TypeOf x Is BaseItem Or Not TypeOf y Is BaseItem Then
                Return 0
            End If

            Dim ci1 As BaseItem = x
            Dim ci2 As BaseItem = y

            ' A negative price sorts after any higher price. For example, -1 against 100 returns 1
            ' and 100 against -1 returns -1, so unpriced items land at the end. Between two
            ' negatives the larger comes first: -1 against -2 reaches the second branch and
            ' returns -1.
            If ci1.Price < 0 And ci1.Price < ci2.Price Then
                Return 1
            ElseIf ci2.Price < 0 And ci1.Price > ci2.Price Then
                Return -1
            ElseIf ci1.Price > ci2.Price Then
                Return 1
            ElseIf ci1.Price < ci2.Price Then
                Return -1
            Else
                ' Only a price tie between two motors is broken further. For any other tie the
                ' result is 0.
                If TypeOf ci1 Is Motor And TypeOf ci2 Is Motor Then
                    With CType(ci1, Motor)
                        Dim OtherMotor As Motor = CType(ci2, Motor)
                        ' RatedPower follows the same rule as price: a negative rating goes after
                        ' a higher one, otherwise smaller ratings come first.
                        If .RatedPower < 0 And .RatedPower < OtherMotor.RatedPower Then
                            Return 1
                        ElseIf OtherMotor.RatedPower < 0 And .RatedPower > OtherMotor.RatedPower Then
                            Return -1
                        ElseIf .RatedPower > OtherMotor.RatedPower Then
                            Return 1
                        ElseIf .RatedPower < OtherMotor.RatedPower Then
                            Return -1
                        End If
                    End With
                End If

                ' Reached on a price tie between items that are not both motors, or between motors
                ' whose RatedPower is also equal.
                Return 0
            End If
        End Function

    End Class

End Class
#End Region

#Region "Fan"
''' <summary>
''' Exposed property list for a fan in the Cheetah catalogue.
''' </summary>
<Serializable()> _
Public Class Fan : Inherits SelectionData

#Region "Properties"
    ''' <summary>
    ''' Public fields of the fan's catalogue data, read directly by the properties below and by
    ''' other code.
    ''' </summary>
    Public FanType As Constants.FanType
    Public Diameter As Double
    Public HubDiameter As Double
    Public InletDiameter As Double
    Public Blades As Integer
    Public Area As Double : Public InternalArea As Double
    Public InletArea As Double
    Public MinimumSpeed As Integer : Public MaximumSpeed As Integer
    Public MinimumPower As Double : Public MaximumPower As Double
    Public MinimumTemperature As Integer : Public MaximumTemperature As Integer
    ''' <summary>
    ''' Curves and Motors are created with the fan, so the properties below can read
    ''' Motors.ActiveMotor and Curves.Count without first checking the collections for Nothing.
    ''' </summary>
    Public Curves As New Curves : Public Motors As New Motors
    Public SelectionInformation As New SelectionInformation
    ''' <summary>
    ''' The six spectra are declared without New, so each is Nothing until assigned.
    ''' </summary>
    Public InletSpectrum, OutletSpectrum, BreakoutSpectrum As SoundSpectrum
    Public InletSpectrum2, OutletSpectrum2, BreakoutSpectrum2 As SoundSpectrum
    Public AdditionalSoundSpectrums As New List(Of SoundSpectrum)
    Public ChartOptions As New ChartOptions

    ''' <summary>
    ''' Starts as an empty Accessories so that TotalPrice can call Accessories.TotalPrice straight
    ''' away. Assigning Nothing through the setter removes that guarantee.
    ''' </summary>
    Private _Accessories As Accessories = New Accessories
    Public Overridable Property Accessories() As Accessories
        Get
            Return Me._Accessories
        End Get
        Set(ByVal value As Accessories)
            Me._Accessories = value
        End Set
    End Property

    Public ReadOnly Property ServiceFactor() As Decimal
        Get
            ' And evaluates both sides even when there is no active motor. A SelectionPower of
            ' zero or below returns 0 rather than dividing by zero.
            If Not Me.Motors.ActiveMotor Is Nothing And Me.SelectionPower > 0 Then
                ' This is rated motor power over required power in kW, minus one. For belt drives
                ' the required power is raised by BeltDriveLossFactor. For example, 5.5 / (4 +
                ' 4 × 0.1) - 1 = 0.25.
                Dim PowerkW As Double = Conversion.ChangePowerUnit(Me.SelectionPower, Me.SelectionInformation.PowerUnit, Constants.PowerUnit.pukW, False)
                Dim dFactor As Double = (Me.Motors.ActiveMotor.RatedPower / (PowerkW + _
                    (PowerkW * If(Me.SelectionInformation.DriveType = Constants.DriveType.Belt, Me.SelectionInformation.BeltDriveLossFactor, 0)))) - 1
                ' A motor rated below the required power gives a negative factor, which is clamped
                ' to 0. For example, 3 / 4.4 - 1 ≈ -0.32 becomes 0.
                Return CType(If(dFactor < 0, 0, dFactor), Decimal)
            Else
                Return 0
            End If
        End Get
    End Property
#End Region

#Region "Totals"
    ''' <summary>
    ''' Calculates the total price of this fan including quantity, discount, accessories and motors.
    ''' </summary>
    Public ReadOnly Property TotalPrice(Optional ByVal IncludeDiscount As Boolean = True, Optional ByVal IncludeQuantity As Boolean = True, Optional ByVal IncludeAccessories As Boolean = True) As Decimal
        Get
            'Get Fan Price including Discount
            Dim decFanPrice As Decimal = Me.ItemPrice(IncludeDiscount)
            ' -1 is the marker for a price that cannot be given. It is passed on unchanged rather
            ' than being added into a total.
            If decFanPrice < 0 Then Return -1

            'Get Accessory prices including Discount and Quantity
            Dim decAccTotal As Decimal = 0
            If IncludeAccessories Then decAccTotal = Me.Accessories.TotalPrice(IncludeDiscount, IncludeQuantity)
            ' The fan's quantity multiplies the sum of fan and accessories, on top of the quantity
            ' the accessories apply themselves. For example, fan 100, accessories 20 and Quantity
            ' 3 give (100 + 20) × 3 = 360. With IncludeQuantity False the multiplier is 1.
            If decAccTotal < 0 Then Return -1

            'Work out the total price of the fan and accessories
            TotalPrice = (decFanPrice + decAccTotal) * CType(If(IncludeQuantity, Me.Quantity, 1), Decimal)

        End Get
    End Property

    ''' <summary>
    ''' Calculates the price of this fan and its active motor, optionally including discount.
    ''' </summary>
    Public Overrides ReadOnly Property ItemPrice(Optional ByVal IncludeDiscount As Boolean = True) As Decimal
        Get
            'Get Fan Price, using the override price where one is set
            Dim decPrice As Decimal = If(Me.OverridePrice > 0, Me.OverridePrice, Me.Price)
            ' OverridePrice takes the place of Price only when it is above 0. A zero or negative
            ' override falls back to Price, and a negative result is reported as -1.
            If decPrice < 0 Then Return -1

            'Apply Discount
            If IncludeDiscount And decPrice > 0 Then
                ' Discount is a percentage applied in Double and converted back to Decimal. For
                ' example, 200 with Discount 10 gives 200 - 20 = 180. A zero price skips this
                ' step.
                decPrice = CDec(If(Me.Discount <> 0, CDbl(decPrice) - CDbl(decPrice) * (Me.Discount / 100), CDbl(decPrice)))
            End If

            'Add the price of the active motor
            Dim decMotorPrice As Decimal = If(Me.Motors.ActiveMotor IsNot Nothing, Me.Motors.ActiveMotor.Price, 0D)
            ' The motor price is added after the discount, so the discount never applies to it.
            ' For example, 200 at 10% plus a motor at 50 gives 230. Without an active motor 0 is
            ' added.
            If decMotorPrice < 0 Then Return -1

            Return decPrice + decMotorPrice
        End Get
    End Property
#End Region

#Region "Returns output data at 2nd speed"
    ''' <summary>
    ''' The second-speed values scale the first-speed selection by the speed ratio, following the
    ''' fan laws: volume, velocity and speed rise linearly, pressures with the square and power with
    ''' the cube. Each returns -1 when there is no active motor or Poles2 is not above 0.
    ''' </summary>
    Public ReadOnly Property SelectionVolume2() As Double
        Get
            If Not Me.Motors.ActiveMotor Is Nothing Then
                If Me.Motors.ActiveMotor.Poles2 > 0 Then
                    Dim SpeedRatio As Double
                    ' The ratio comes from rated speeds when RatedSpeed2 is set, otherwise from
                    ' the pole counts in inverse proportion. For example, 4 poles at first speed
                    ' and 8 at second give 0.5, so a volume of 2 becomes 1.
                    If Me.Motors.ActiveMotor.RatedSpeed2 > 0 Then
                        SpeedRatio = Me.Motors.ActiveMotor.RatedSpeed2 / Me.Motors.ActiveMotor.RatedSpeed
                    ElseIf Me.Motors.ActiveMotor.Poles2 > 0 Then
                        SpeedRatio = Me.Motors.ActiveMotor.Poles / Me.Motors.ActiveMotor.Poles2
                    End If
                    Return (Me.SelectionVolume * SpeedRatio)
                Else
                    Return -1
                End If
            Else
                Return -1
            End If
        End Get
    End Property

    ''' <summary>
    ''' Pressure scales with the square of the ratio. For example, at ratio 0.5 a static pressure of
    ''' 400 becomes 400 × 0.25 = 100.
    ''' </summary>
    Public ReadOnly Property SelectionStaticPressure2() As Double
        Get
            If Not Me.Motors.ActiveMotor Is Nothing Then
                If Me.Motors.ActiveMotor.Poles2 > 0 Then
                    Dim SpeedRatio As Double
                    If Me.Motors.ActiveMotor.RatedSpeed2 > 0 Then
                        SpeedRatio = Me.Motors.ActiveMotor.RatedSpeed2 / Me.Motors.ActiveMotor.RatedSpeed
                    ElseIf Me.Motors.ActiveMotor.Poles2 > 0 Then
                        SpeedRatio = Me.Motors.ActiveMotor.Poles / Me.Motors.ActiveMotor.Poles2
                    End If
                    Return (Me.SelectionStaticPressure * SpeedRatio ^ 2)
                Else
                    Return -1
                End If
            Else
                Return -1
            End If
        End Get
    End Property

    ''' <summary>
    ''' Same square law as SelectionStaticPressure2, applied to total pressure.
    ''' </summary>
    Public ReadOnly Property SelectionTotalPressure2() As Double
        Get
            If Not Me.Motors.ActiveMotor Is Nothing Then
                If Me.Motors.ActiveMotor.Poles2 > 0 Then
                    Dim SpeedRatio As Double
                    If Me.Motors.ActiveMotor.RatedSpeed2 > 0 Then
                        SpeedRatio = Me.Motors.ActiveMotor.RatedSpeed2 / Me.Motors.ActiveMotor.RatedSpeed
                    ElseIf Me.Motors.ActiveMotor.Poles2 > 0 Then
                        SpeedRatio = Me.Motors.ActiveMotor.Poles / Me.Motors.ActiveMotor.Poles2
                    End If
                    Return (Me.SelectionTotalPressure * SpeedRatio ^ 2)
                Else
                    Return -1
                End If
            Else
                Return -1
            End If
        End Get
    End Property

    ''' <summary>
    ''' Same square law, applied to dynamic pressure.
    ''' </summary>
    Public ReadOnly Property SelectionDynamicPressure2() As Double
        Get
            If Not Me.Motors.ActiveMotor Is Nothing Then
                If Me.Motors.ActiveMotor.Poles2 > 0 Then
                    Dim SpeedRatio As Double
                    If Me.Motors.ActiveMotor.RatedSpeed2 > 0 Then
                        SpeedRatio = Me.Motors.ActiveMotor.RatedSpeed2 / Me.Motors.ActiveMotor.RatedSpeed
                    ElseIf Me.Motors.ActiveMotor.Poles2 > 0 Then
                        SpeedRatio = Me.Motors.ActiveMotor.Poles / Me.Motors.ActiveMotor.Poles2
                    End If
                    Return (Me.SelectionDynamicPressure * SpeedRatio ^ 2)
                Else
                    Return -1
                End If
            Else
                Return -1
            End If
        End Get
    End Property

    ''' <summary>
    ''' Power scales with the cube of the ratio. For example, at ratio 0.5 a power of 8 becomes 8 ×
    ''' 0.125 = 1.
    ''' </summary>
    Public ReadOnly Property SelectionPower2() As Double
        Get
            If Not Me.Motors.ActiveMotor Is Nothing Then
                If Me.Motors.ActiveMotor.Poles2 > 0 Then
                    Dim SpeedRatio As Double
                    If Me.Motors.ActiveMotor.RatedSpeed2 > 0 Then
                        SpeedRatio = Me.Motors.ActiveMotor.RatedSpeed2 / Me.Motors.ActiveMotor.RatedSpeed
                    ElseIf Me.Motors.ActiveMotor.Poles2 > 0 Then
                        SpeedRatio = Me.Motors.ActiveMotor.Poles / Me.Motors.ActiveMotor.Poles2
                    End If
                    Return (Me.SelectionPower * SpeedRatio ^ 3)
                Else
                    Return -1
                End If
            Else
                Return -1
            End If
        End Get
    End Property

    ''' <summary>
    ''' Same cube law as SelectionPower2, applied to input power.
    ''' </summary>
    Public ReadOnly Property SelectionInputPower2() As Double
        Get
            If Not Me.Motors.ActiveMotor Is Nothing Then
                If Me.Motors.ActiveMotor.Poles2 > 0 Then
                    Dim SpeedRatio As Double
                    If Me.Motors.ActiveMotor.RatedSpeed2 > 0 Then
                        SpeedRatio = Me.Motors.ActiveMotor.RatedSpeed2 / Me.Motors.ActiveMotor.RatedSpeed
                    ElseIf Me.Motors.ActiveMotor.Poles2 > 0 Then
                        SpeedRatio = Me.Motors.ActiveMotor.Poles / Me.Motors.ActiveMotor.Poles2
                    End If
                    Return (Me.SelectionInputPower * SpeedRatio ^ 3)
                Else
                    Return -1
                End If
            Else
                Return -1
            End If
        End Get
    End Property

    ''' <summary>
    ''' Velocity scales linearly with the ratio.
    ''' </summary>
    Public ReadOnly Property SelectionVelocity2() As Double
        Get
            If Not Me.Motors.ActiveMotor Is Nothing Then
                If Me.Motors.ActiveMotor.Poles2 > 0 Then
                    Dim SpeedRatio As Double
                    If Me.Motors.ActiveMotor.RatedSpeed2 > 0 Then
                        SpeedRatio = Me.Motors.ActiveMotor.RatedSpeed2 / Me.Motors.ActiveMotor.RatedSpeed
                    ElseIf Me.Motors.ActiveMotor.Poles2 > 0 Then
                        SpeedRatio = Me.Motors.ActiveMotor.Poles / Me.Motors.ActiveMotor.Poles2
                    End If
                    Return (Me.SelectionVelocity * SpeedRatio)
                Else
                    Return -1
                End If
            Else
                Return -1
            End If
        End Get
    End Property

    ''' <summary>
    ''' Inlet velocity scales linearly with the ratio.
    ''' </summary>
    Public ReadOnly Property SelectionInletVelocity2() As Double
        Get
            If Not Me.Motors.ActiveMotor Is Nothing Then
                If Me.Motors.ActiveMotor.Poles2 > 0 Then
                    Dim SpeedRatio As Double
                    If Me.Motors.ActiveMotor.RatedSpeed2 > 0 Then
                        SpeedRatio = Me.Motors.ActiveMotor.RatedSpeed2 / Me.Motors.ActiveMotor.RatedSpeed
                    ElseIf Me.Motors.ActiveMotor.Poles2 > 0 Then
                        SpeedRatio = Me.Motors.ActiveMotor.Poles / Me.Motors.ActiveMotor.Poles2
                    End If
                    Return (Me.SelectionInletVelocity * SpeedRatio)
                Else
                    Return -1
                End If
            Else
                Return -1
            End If
        End Get
    End Property

    ''' <summary>
    ''' Speed scales linearly with the ratio.
    ''' </summary>
    Public ReadOnly Property SelectionSpeed2() As Double
        Get
            If Not Me.Motors.ActiveMotor Is Nothing Then
                If Me.Motors.ActiveMotor.Poles2 > 0 Then
                    Dim SpeedRatio As Double
                    If Me.Motors.ActiveMotor.RatedSpeed2 > 0 Then
                        SpeedRatio = Me.Motors.ActiveMotor.RatedSpeed2 / Me.Motors.ActiveMotor.RatedSpeed
                    ElseIf Me.Motors.ActiveMotor.Poles2 > 0 Then
                        SpeedRatio = Me.Motors.ActiveMotor.Poles / Me.Motors.ActiveMotor.Poles2
                    End If
                    Return (Me.SelectionSpeed * SpeedRatio)
                Else
                    Return -1
                End If
            Else
                Return -1
            End If
        End Get
    End Property

    ''' <summary>
    ''' RPM scales linearly. With ratios taken from RatedSpeed2 / RatedSpeed, the result is
    ''' SelectionRPM multiplied by that fraction.
    ''' </summary>
    Public ReadOnly Property SelectionRPM2() As Double
        Get
            If Not Me.Motors.ActiveMotor Is Nothing Then
                If Me.Motors.ActiveMotor.Poles2 > 0 Then
                    Dim SpeedRatio As Double
                    If Me.Motors.ActiveMotor.RatedSpeed2 > 0 Then
                        SpeedRatio = Me.Motors.ActiveMotor.RatedSpeed2 / Me.Motors.ActiveMotor.RatedSpeed
                    ElseIf Me.Motors.ActiveMotor.Poles2 > 0 Then
                        SpeedRatio = Me.Motors.ActiveMotor.Poles / Me.Motors.ActiveMotor.Poles2
                    End If
                    Return (Me.SelectionRPM * SpeedRatio)
                Else
                    Return -1
                End If
            Else
                Return -1
            End If
        End Get
    End Property

    ''' <summary>
    ''' Specific fan power at second speed: power divided by an efficiency, then by volume converted
    ''' to m³/s. Power is used in its own unit. For example, power 1, efficiency 0.8 and volume 0.5
    ''' m³/s give 1 / 0.8 / 0.5 = 2.5.
    ''' </summary>
    Public ReadOnly Property SelectionSpecificFanPower2() As Double
        Get
            ' SelectionPower2 returns -1 without a second speed, so this also returns -1 in that
            ' case.
            If Me.SelectionPower2 > 0 Then
                Dim iEff As Single
                ' When the first curve is not flagged PowerInput, an efficiency of 0.8 is assumed
                ' to turn its power into input power. Otherwise the power is taken as already
                ' being input power and is divided by 1.
                If Me.Curves.Count > 0 AndAlso Not Me.Curves(0).PowerInput Then
                    iEff = 0.8F
                Else
                    iEff = 1
                End If
                Return (Me.SelectionPower2 / iEff) / _
                    (Conversion.ChangeVolumeUnit(Me.SelectionVolume2, _
                    Me.SelectionInformation.VolumeUnit, Constants.VolumeUnit.vuM3S, _
                    Constants.VolumeType.vtActual, Constants.VolumeType.vtActual, Nothing, False))
            Else
                Return -1
            End If
        End Get
    End Property
#End Region

    ''' <summary>
    ''' Nothing in this class reads or writes Energy.
    ''' </summary>
    Public Energy As EnergyCalculation.OutputStructure

End Class
#End Region
