''' <summary>
''' Adds no members to Isolator, so it differs from its base only by its type.
''' </summary>
<Serializable()>
Public Class IsolatorSP
    Inherits Isolator
End Class
