''' <summary>
''' Keeps a base fan and a collection of clones of it as interest points. AddInterestPoint clones
''' the base fan with Helpers.Clone, stores the clone and returns it for editing. Setting BaseFan
''' clears the collection, so every point stays derived from the current base.
''' </summary>
Public Class SystemBalance
    Private _BaseFan As RALVOTROFan
    Public InterestPoints As New CheetahCollection

    Public Property BaseFan() As RALVOTROFan
        Get
            Return _BaseFan
        End Get
        Set(ByVal value As RALVOTROFan)
            _BaseFan = value
            InterestPoints.Clear()
        End Set
    End Property

    Public Sub New()
    End Sub

    Public Sub New(ByVal Fan As RALVOTROFan)
        Me.BaseFan = Fan
    End Sub

    ''' <summary>
    ''' The returned fan is the same object stored in InterestPoints, so a caller's edits show up in
    ''' the collection.
    ''' </summary>
    Public Function AddInterestPoint() As RALVOTROFan
        'Add a new point to fans, and return it for modification

        'Need to clone the fan
        AddInterestPoint = CType(Helpers.Clone(BaseFan, True), RALVOTROFan)

        'Add to the collection
        Me.InterestPoints.Add(AddInterestPoint)
    End Function

    Public Sub RemoveInterestPoint(ByVal InterestPoint As RALVOTROFan)
        For X As Integer = 0 To InterestPoints.Count - 1
            ' Matching uses Equals, and only the first match is removed; an unmatched fan leaves
            ' the collection unchanged.
            If InterestPoints.Item(X).Equals(InterestPoint) Then
                InterestPoints.RemoveAt(X)
                Exit For
            End If
        Next
    End Sub

End Class
