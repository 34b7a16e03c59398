''' <summary>
''' Collects key/value dimensions for a drawing file and numbers each one by its position as it is
''' added. Both Add overloads append and then stamp the new item's Index with the count minus one.
''' Indexes therefore match positions only while items are just appended. Clear empties the list and
''' also resets the file name, the tag and the default flag.
''' </summary>
<Serializable()> Public Class DrawingDimensions

    Public Dimensions As New List(Of Dimension)
    Public DrawingFile As String

    Default Public Overridable ReadOnly Property Item(Index As Integer) As Dimension
        Get
            Return Dimensions(Index)
        End Get
    End Property

    Public ReadOnly Property Count As Integer
        Get
            Return Dimensions.Count
        End Get
    End Property

    Public Overridable Function Add(Dimension As Dimension) As Integer
        Dimensions.Add(Dimension)
        Dimension.Index = Dimensions.Count - 1
        Return Dimension.Index
    End Function
    Public Overridable Function Add(Key As String, Value As String) As Integer
        Dim _Dimension As New Dimension With {.Key = Key, .Value = Value}
        Dimensions.Add(_Dimension)
        _Dimension.Index = Dimensions.Count - 1
        Return _Dimension.Index
    End Function

    Public Overridable Sub Clear()
        Dimensions.Clear()
        DrawingFile = String.Empty
        Tag = Nothing
        IsDefault = False
    End Sub

    Public Tag As Object
    Public IsDefault As Boolean
End Class


<Serializable()> Public Class Dimension
    Inherits IndexItem

    Public Key As String
    Public Value As String

End Class
