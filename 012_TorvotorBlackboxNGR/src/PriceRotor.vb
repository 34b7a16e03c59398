''' <summary>
''' RotorLength is a fixed constant, the same for every record.
''' </summary>
Friend Class PriceRotor

    Private Const pint_RotorLength As Short = 32
    Public pstr_Material As String
    Public pint_MinDiameter As Integer
    Public pdbl_Price As Double

    Public ReadOnly Property RotorLength As Short
        Get
            Return pint_RotorLength
        End Get
    End Property
End Class
