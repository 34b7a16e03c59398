' Declares a contract pairing a string Key with a string Value.
#Region " Dimension Interface "

Public Interface IDimension

#Region " Properties "

    Property Key() As String
    Property Value() As String

#End Region

End Interface

#End Region
