''' <summary>
''' Holds the inputs and computed results of one belt-drive selection as a serializable item: pulley
''' sizes, belt length and count, centres, speed ratios, tensions, deflections, inertias and bearing
''' lives. Each value is a plain field or a pass-through property with no checks. The motor frame,
''' speed and power are not stored on the drive. They are read live from the attached Motor object.
''' </summary>
<Serializable()>
Public Class Drive
    Inherits BaseItem

    ''' <summary>
    ''' Each wrapped property keeps its data in a private backing field, and [Serializable]
    ''' serialization writes that field. Renaming the field changes what gets saved.
    ''' </summary>
    Private _MotorPulleySize As Single
    Public Property MotorPulleySize() As Single
        Get
            Return Me._MotorPulleySize
        End Get
        Set(ByVal value As Single)
            Me._MotorPulleySize = value
        End Set
    End Property
    Private _FanPulleySize As Single
    Public Property FanPulleySize() As Single
        Get
            Return Me._FanPulleySize
        End Get
        Set(ByVal value As Single)
            Me._FanPulleySize = value
        End Set
    End Property
    Private _BeltLength As Single
    Public Property BeltLength() As Single
        Get
            Return Me._BeltLength
        End Get
        Set(ByVal value As Single)
            Me._BeltLength = value
        End Set
    End Property
    ''' <summary>
    ''' Stored as a Single, so the belt count is not forced to a whole number. Nothing in this class
    ''' rounds it.
    ''' </summary>
    Private _NumberBelts As Single
    Public Property NumberBelts() As Single
        Get
            Return Me._NumberBelts
        End Get
        Set(ByVal value As Single)
            Me._NumberBelts = value
        End Set
    End Property
    ''' <summary>
    ''' The L10 and L50 hours are Doubles, unlike the Single drive dimensions, so they keep more
    ''' precision.
    ''' </summary>
    Private _OperatingHoursL10 As Double
    Public Property OperatingHoursL10() As Double
        Get
            Return Me._OperatingHoursL10
        End Get
        Set(ByVal value As Double)
            Me._OperatingHoursL10 = value
        End Set
    End Property
    Private _ActualCentres As Single
    Public Property ActualCentres() As Single
        Get
            Return Me._ActualCentres
        End Get
        Set(ByVal value As Single)
            Me._ActualCentres = value
        End Set
    End Property
    Public RequiredSpeedRatio As Single
    Public ActualSpeedRatio As Single
    Public StartingTorque As Single
    Public CorrectedBaseLength As Single
    Public ActualBaseLength As Single
    ''' <summary>
    ''' A number here but a String on RALVOTROSelectionInformation, so moving it between the two needs
    ''' a conversion.
    ''' </summary>
    Public MotorPoles As Single
    Public ResultsLoop As Single
    Private _Deviation As Single
    Public Property Deviation() As Single
        Get
            Return Me._Deviation
        End Get
        Set(ByVal value As Single)
            Me._Deviation = value
        End Set
    End Property
    Public FanSpeed As Single
    Public FanBush As Single
    Public MotorBush As Single
    Public Actual100Deflection As Single
    Public ActualFanSpeed As Single
    Public AdditionalPower As Single
    Public AngularAcceleration As Single
    Public AngularVelocity As Single
    Public ArcOfContact As Single
    Public BeltDeflection As Single
    Public BeltPower As Single
    Public BeltSpeed As Single
    Public FanPulleyWeight As Single
    Public Force As Single
    ''' <summary>
    ''' JTotal is a stored field, not a sum of JFanPulley, JMotorPulley and JMotor. If those change,
    ''' it goes stale unless the caller recomputes it.
    ''' </summary>
    Public JFanPulley As Single
    Public JMotorPulley As Single
    Public JTotal As Single
    Public LengthFactor As Single
    Public Max100Deflection As Single
    Public MaxBeltDeflection As Single
    Public MaxStaticTension As Single
    Public FanPulleyDimW As Single
    Public MotorPulleyDimW As Single
    Public MotorPulleyWeight As Single
    Public RatedPower As Single
    Public TheoBeltLength As Single
    Public StaticTension As Single
    Public TheoCentres As Single
    Public TheoNumberBelts As Single
    Private _OperatingHoursL50 As Double
    Public Property OperatingHoursL50() As Double
        Get
            Return Me._OperatingHoursL50
        End Get
        Set(ByVal value As Double)
            Me._OperatingHoursL50 = value
        End Set
    End Property
    Private _PulleyType As String
    Public Property PulleyType() As String
        Get
            Return Me._PulleyType
        End Get
        Set(ByVal value As String)
            Me._PulleyType = value
        End Set
    End Property
    ''' <summary>
    ''' These three properties read through Motor on every call. They throw NullReferenceException
    ''' while Motor is Nothing, and they follow Motor whenever it is replaced.
    ''' </summary>
    Public ReadOnly Property MotorFrame As String
        Get
            Return Me.Motor.Description
        End Get
    End Property
    Public ReadOnly Property MotorSpeed As Integer
        Get
            Return Me.Motor.RatedSpeed
        End Get
    End Property
    ''' <summary>
    ''' This reads the motor's RatedPower. It is unrelated to the drive's own RatedPower field
    ''' above.
    ''' </summary>
    Public ReadOnly Property MotorKW As Single
        Get
            Return Me.Motor.RatedPower
        End Get
    End Property
    Public Motor As RALVOTROMotor
    ''' <summary>
    ''' STMotor and JMotor are copies kept on the drive and are not read from Motor. Motor's STMotor
    ''' is a Double, so copying it here narrows it to Single.
    ''' </summary>
    Public STMotor As Single
    ''' <summary>
    ''' Fan width and height are strings, so any arithmetic on them needs a parse first.
    ''' </summary>
    Public FanWidthStr As String
    Public FanHeightStr As String
    Public JMotor As Single
End Class
