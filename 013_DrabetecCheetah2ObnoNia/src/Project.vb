''' <summary>
''' Holds one project's contact and quote details as plain strings, plus a CheetahCollection of
''' BaseItem entries. Adding, fetching, positional removal and clearing pass straight through to
''' that collection. FindByGuid and RemoveByGuid scan it linearly for an item with a matching Guid.
''' </summary>
<Serializable()> _
Public Class Project
    Public Items As New CheetahCollection

    Public Name As String
    Public QuoteNumber As String
    Public Reference As String
    Public Description As String
    Public ProjectDate As String
    Public Notes As String
    Public Contact As String
    Public Company As String
    Public Address As String
    Public Postcode As String
    Public Telephone As String
    Public Fax As String
    Public Email As String
    Public ProjectId As Integer

    Public Overridable Function Add(ByVal Item As BaseItem) As Integer
        Return Items.Add(Item)
    End Function

    Public Function FindByGuid(ByVal Guid As System.Guid) As BaseItem
        For index As Integer = 0 To Items.Count - 1
            ' Guids are compared through their string forms, and each entry is cast to BaseItem
            ' along the way. Returns Nothing when no entry matches.
            If CType(Items(index), BaseItem).Guid.ToString = Guid.ToString Then Return Items(index)
        Next
        Return Nothing
    End Function

    Public Sub RemoveByGuid(ByVal Guid As System.Guid)
        For index As Integer = 0 To Items.Count - 1
            If CType(Items(index), BaseItem).Guid.ToString = Guid.ToString Then
                Items.RemoveAt(index)
                ' Only the first match is removed. Leaving the loop here matters because its upper
                ' bound was fixed at entry, so going on after a removal could index past the end.
                Exit Sub
            End If
        Next
    End Sub

    Public Overridable Sub RemoveAt(ByVal index As Integer)
        Items.RemoveAt(index)
    End Sub

    Public Overridable Sub Clear()
        Items.Clear()
    End Sub

    Public Overridable ReadOnly Property Item(ByVal index As Integer) As BaseItem
        Get
            Return Items(index)
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            Return Items.Count
        End Get
    End Property


End Class
