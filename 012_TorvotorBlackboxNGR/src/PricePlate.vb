''' <summary>
''' PlateLength is a fixed constant, the same for every record.
''' </summary>
Friend Class PricePlate

    Private Const pint_PlateLength As Short = 32
    Public pstr_Type As String
    Public pdbl_a As Double
    Public pdbl_b As Double
    Public pdbl_Bypass As Double

    Public ReadOnly Property PlateLength As Short
        Get
            Return pint_PlateLength
        End Get
    End Property
End Class
