''' <summary>
''' Holds one language entry as a name paired with its display text, both set through the
''' constructor. ToString returns the text, so a list or combo box shows the text rather than the
''' type name.
''' </summary>
Public Class LangText
    Private _Name As String
    Public Property Name() As String
        Get
            Return _Name
        End Get

        Set(ByVal Value As String)
            _Name = Value
        End Set
    End Property
    Private _Text As String
    Public Property Text() As String
        Get
            Return _Text
        End Get
        Set(ByVal Value As String)
            _Text = Value
        End Set
    End Property
    Public Overrides Function ToString() As String
        Return Text
    End Function
    Public Sub New(ByVal LangName As String, ByVal LangText As String)
        Name = LangName
        Text = LangText
    End Sub
End Class
