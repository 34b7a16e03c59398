''' <summary>
''' Holds the inputs for an isolator calculation: required free height and efficiency, flags for
''' user changes and standard positions, base length, component weights, and X/Y coordinates for
''' points A and C and isolators A and C.
''' </summary>
<Serializable()>
Public Class IsolatorInformation
    Public RequiredFreeHeight As Integer
    Public RequiredEfficiency As Integer
    Public UserDefinedChanges As Boolean
    Public UseStandardIsolatorPositions As Boolean
    Public BaseLength As Integer
    Public WeightBareFan As Integer
    Public WeightMotor As Integer
    ''' <summary>
    ''' The fan base weight is a Single, while the other weights are Integers, so only this one
    ''' keeps fractions.
    ''' </summary>
    Public WeightFanBase As Single
    Public WeightFanPulley As Integer
    Public WeightMotorPulley As Integer
    Public PointXPtA As Single
    Public PointYPtA As Single
    Public PointXPtC As Single
    Public PointYPtC As Single
    Public IsolatorXPtA As Single
    Public IsolatorYPtA As Single
    Public IsolatorXPtC As Single
    Public IsolatorYPtC As Single
End Class
