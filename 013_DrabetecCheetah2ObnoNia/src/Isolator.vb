''' <summary>
''' One row of the isolator results: the text of the row and its value at the mounting points A to
''' D, with the units of those values.
''' </summary>
<Serializable()>
Public Class Isolator
    Inherits IndexItem

    Private _IsolatorText As String
    Public Property IsolatorText() As String
        Get
            Return Me._IsolatorText
        End Get
        Set(ByVal value As String)
            Me._IsolatorText = value
        End Set
    End Property
    Private _PtA As String
    Public Property PtA() As String
        Get
            Return Me._PtA
        End Get
        Set(ByVal value As String)
            Me._PtA = value
        End Set
    End Property
    Private _PtB As String
    Public Property PtB() As String
        Get
            Return Me._PtB
        End Get
        Set(ByVal value As String)
            Me._PtB = value
        End Set
    End Property
    Private _PtC As String
    Public Property PtC() As String
        Get
            Return Me._PtC
        End Get
        Set(ByVal value As String)
            Me._PtC = value
        End Set
    End Property
    Private _PtD As String
    Public Property PtD() As String
        Get
            Return Me._PtD
        End Get
        Set(ByVal value As String)
            Me._PtD = value
        End Set
    End Property
    Private _IsolatorUnits As String
    Public Property IsolatorUnits() As String
        Get
            Return Me._IsolatorUnits
        End Get
        Set(ByVal value As String)
            Me._IsolatorUnits = value
        End Set
    End Property
End Class
