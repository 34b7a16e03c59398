''' <summary>
''' Keeps an ordered list of Drive results, the chosen ActiveDrive and a rejection message. Add
''' appends a drive and sets its Index to its list position. Clear empties the list but leaves
''' ActiveDrive and RejectionString as they were.
''' </summary>
<Serializable()>
Public Class Drives
    Public List As New List(Of Drive)
    Public ActiveDrive As Drive
    Public RejectionString As String

    Public Overridable Function Add(ByVal Drive As Drive) As Integer
        List.Add(Drive)
        Drive.Index = List.Count - 1
        Return Drive.Index
    End Function

    Public Overridable ReadOnly Property Item(ByVal index As Integer) As Drive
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
