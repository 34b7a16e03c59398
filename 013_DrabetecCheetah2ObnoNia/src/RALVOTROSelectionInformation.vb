' Extends the base selection inputs with the options for a fan and drive search: motor brand,
' voltage and poles, minimum class and style, construction, fan type, handing, arrangement, motor
' position, bearing load, casing and installation, plenum and outlet sizes, a non-standard flag
' and the fan groups to search. Each property is a plain pass-through to a private field with no
' validation. The constructor only overrides two values on the inherited Conditions object.
Imports Drabetec.Cheetah2.Constants
<Serializable()>
Public Class RALVOTROSelectionInformation
    Inherits SelectionInformation

    ''' <summary>
    ''' MyBase.New runs first, so any setup the base class gives Conditions happens before these two
    ''' values overwrite it. Every new instance therefore starts with relative humidity 0 and test
    ''' density 1.2. A caller that needs other values must set them after construction.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Conditions.RelativeHumidity = 0
        Conditions.cTestDensity = 1.2
    End Sub

    ''' <summary>
    ''' Defaults to 0 until it is set. Nothing here checks it against a range.
    ''' </summary>
    Private _ServiceFactor As Double
    Public Property ServiceFactor() As Double
        Get
            Return Me._ServiceFactor
        End Get
        Set(ByVal value As Double)
            Me._ServiceFactor = value
        End Set
    End Property

    Private _MotorBrand As String
    Public Property MotorBrand() As String
        Get
            Return Me._MotorBrand
        End Get
        Set(ByVal value As String)
            Me._MotorBrand = value
        End Set
    End Property

    Private _MotorVoltage As Integer
    Public Property MotorVoltage() As Integer
        Get
            Return Me._MotorVoltage
        End Get
        Set(ByVal value As Integer)
            Me._MotorVoltage = value
        End Set
    End Property

    ''' <summary>
    ''' As a String, this can hold text that is not a number, and CSng throws InvalidCastException
    ''' on such text.
    ''' </summary>
    Private _MotorPoles As String
    Public Property MotorPoles() As String
        Get
            Return Me._MotorPoles
        End Get
        Set(ByVal value As String)
            Me._MotorPoles = value
        End Set
    End Property

    ''' <summary>
    ''' MinClass, MinStyle and Construction start as Nothing, not as empty strings, so comparisons
    ''' against them should allow for that.
    ''' </summary>
    Private _MinClass As String
    Public Property MinClass() As String
        Get
            Return Me._MinClass
        End Get
        Set(ByVal value As String)
            Me._MinClass = value
        End Set
    End Property

    Private _MinStyle As String
    Public Property MinStyle() As String
        Get
            Return Me._MinStyle
        End Get
        Set(ByVal value As String)
            Me._MinStyle = value
        End Set
    End Property

    Private _Construction As String
    Public Property Construction() As String
        Get
            Return Me._Construction
        End Get
        Set(ByVal value As String)
            Me._Construction = value
        End Set
    End Property

    ''' <summary>
    ''' The enum-typed properties from here down start at their enumeration's zero value until set,
    ''' whichever member that is.
    ''' </summary>
    Private _FanType As FanType
    Public Property FanType() As FanType
        Get
            Return Me._FanType
        End Get
        Set(ByVal value As FanType)
            Me._FanType = value
        End Set
    End Property

    Private _Handing As FanHanding
    Public Property Handing() As FanHanding
        Get
            Return Me._Handing
        End Get
        Set(ByVal value As FanHanding)
            Me._Handing = value
        End Set
    End Property

    Private _Arrangement As FanArrangement
    Public Property Arrangement() As FanArrangement
        Get
            Return Me._Arrangement
        End Get
        Set(ByVal value As FanArrangement)
            Me._Arrangement = value
        End Set
    End Property

    Private _Position As MotorPosition
    Public Property Position() As MotorPosition
        Get
            Return Me._Position
        End Get
        Set(ByVal value As MotorPosition)
            Me._Position = value
        End Set
    End Property

    Private _Bearing As BearingLoad
    Public Property Bearing() As Constants.BearingLoad
        Get
            Return Me._Bearing
        End Get
        Set(ByVal value As BearingLoad)
            Me._Bearing = value
        End Set
    End Property

    Private _FanCasing As Constants.FanCasing
    Public Property FanCasing() As Constants.FanCasing
        Get
            Return Me._FanCasing
        End Get
        Set(ByVal value As Constants.FanCasing)
            Me._FanCasing = value
        End Set
    End Property

    Private _FanInstallation As FanInstallationConnection
    Public Property FanInstallation() As FanInstallationConnection
        Get
            Return Me._FanInstallation
        End Get
        Set(ByVal value As FanInstallationConnection)
            Me._FanInstallation = value
        End Set
    End Property

    ''' <summary>
    ''' Plenum width, height and length default to 0. No units or ranges are enforced here.
    ''' </summary>
    Private _PlenumWidth As Double
    Public Property PlenumWidth() As Double
        Get
            Return Me._PlenumWidth
        End Get
        Set(ByVal value As Double)
            Me._PlenumWidth = value
        End Set
    End Property
    Private _PlenumHeight As Double
    Public Property PlenumHeight() As Double
        Get
            Return Me._PlenumHeight
        End Get
        Set(ByVal value As Double)
            Me._PlenumHeight = value
        End Set
    End Property
    Private _PlenumLength As Double
    Public Property PlenumLength() As Double
        Get
            Return Me._PlenumLength
        End Get
        Set(ByVal value As Double)
            Me._PlenumLength = value
        End Set
    End Property

    ''' <summary>
    ''' OutletRound and OutletWidthOrDiameter are set independently. Nothing here keeps the two
    ''' consistent.
    ''' </summary>
    Private _OutletRound As Boolean
    Public Property OutletRound() As Boolean
        Get
            Return Me._OutletRound
        End Get
        Set(ByVal value As Boolean)
            Me._OutletRound = value
        End Set
    End Property

    Private _OutletWidthOrDiameter As Double
    Public Property OutletWidthOrDiameter() As Double
        Get
            Return Me._OutletWidthOrDiameter
        End Get
        Set(ByVal value As Double)
            Me._OutletWidthOrDiameter = value
        End Set
    End Property
    Private _OutletLength As Double
    Public Property OutletLength() As Double
        Get
            Return Me._OutletLength
        End Get
        Set(ByVal value As Double)
            Me._OutletLength = value
        End Set
    End Property

    ''' <summary>
    ''' Defaults to False until it is set.
    ''' </summary>
    Private _IncludeNonStandard As Boolean
    Public Property IncludeNonStandard() As Boolean
        Get
            Return Me._IncludeNonStandard
        End Get
        Set(ByVal value As Boolean)
            Me._IncludeNonStandard = value
        End Set
    End Property

    ''' <summary>
    ''' An untyped ArrayList that starts as Nothing. A caller must assign a list before adding to
    ''' it, and items come back as Object and need a cast.
    ''' </summary>
    Private _FanGroups As System.Collections.ArrayList
    Public Property FanGroups() As System.Collections.ArrayList
        Get
            Return Me._FanGroups
        End Get
        Set(ByVal value As System.Collections.ArrayList)
            Me._FanGroups = value
        End Set
    End Property
End Class
