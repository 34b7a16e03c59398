''' <summary>
''' Compares two ListView rows by the text of one column, for ListView_result's header click.
''' Numbers compare as numbers, other text as text; bAscending picks the direction.
''' </summary>
Public Class Class_ColumnSort
    Implements IComparer

    Private m_Column As Integer
    Public bAscending As Boolean = True

    Public Sub New(ByVal Column As Integer)
        m_Column = Column
    End Sub

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Dim a As String = CType(x, ListViewItem).SubItems(m_Column).Text
        Dim b As String = CType(y, ListViewItem).SubItems(m_Column).Text
        Dim r As Integer
        If IsNumeric(a) And IsNumeric(b) Then
            r = CDbl(a).CompareTo(CDbl(b))
        Else
            r = String.Compare(a, b)
        End If
        If bAscending Then Return r
        Return -r
    End Function
End Class
