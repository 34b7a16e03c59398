' Declares a contract requiring an integer Index on collection items.
#Region " CheetahCollectionItem Interface "
Public Interface CheetahCollectionItem

#Region " Properties "

    Property Index() As Integer

#End Region

End Interface
#End Region
