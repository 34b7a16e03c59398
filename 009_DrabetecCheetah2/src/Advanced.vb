''' <summary>
''' Keeps the duty points of one selection. The active point is built with Me, so it also adds
''' itself to DutyPoints. AddDutyPoint sets each added point's back-reference.
''' </summary>
<Serializable()> Public Class Advanced

    Public DutyPoints As New List(Of DutyPoint)
    <Xml.Serialization.XmlIgnore()> Public ActiveDutyPoint As DutyPoint = New DutyPoint(Me)
    Public IgnoreDutyPointResult As Boolean

    Public Sub AddDutyPoint(_dutyPoint As DutyPoint)
        _dutyPoint.Advanced = Me
        DutyPoints.Add(_dutyPoint)
    End Sub

End Class
