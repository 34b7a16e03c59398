''' <summary>
''' Keeps a list of isolators with their IsolatorInformation inputs and the computed results. These
''' results are the X/Y points, operating loads and spring constants for positions A to D, plus the
''' disturbing frequency, minimum deflection, a centre-line distance and a base weight. Add, Item,
''' Count and Clear are thin wrappers over List.
''' </summary>
<Serializable()>
Public Class Isolators
    Public List As New List(Of Isolator)
    Public IsolatorInformation As IsolatorInformation
    Public Point_Xa As Single
    Public Point_Xb As Single
    Public Point_Xc As Single
    Public Point_Xd As Single

    Public Point_Ya As Single
    Public Point_Yb As Single
    Public Point_Yc As Single
    Public Point_Yd As Single


    Public OperatingLoad_OpA As Single
    Public OperatingLoad_OpB As Single
    Public OperatingLoad_OpC As Single
    Public OperatingLoad_OpD As Single

    Public CalculatedSpringConstantA As Single
    Public CalculatedSpringConstantB As Single
    Public CalculatedSpringConstantC As Single
    Public CalculatedSpringConstantD As Single

    Public DisturbingFrequency As Single


    Public DistanceCLFanMotor_Daa As Single
    Public MinimumDeflection As Single
    Public FanSupportBaseWeight_Wsb As Single
    ''' <summary>
    ''' After the append, Index is Count - 1, so the first isolator gets 0 and the third gets 2. If
    ''' items are removed from List directly, the later indexes go stale.
    ''' </summary>
    Public Overridable Function Add(ByVal Isolator As Isolator) As Integer
        List.Add(Isolator)
        Isolator.Index = List.Count - 1
        Return Isolator.Index
    End Function

    Public Overridable ReadOnly Property Item(ByVal index As Integer) As Isolator
        Get
            Return List(index)
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            Return List.Count
        End Get
    End Property

    Public Overridable Sub Clear()
        List.Clear()
    End Sub
End Class
