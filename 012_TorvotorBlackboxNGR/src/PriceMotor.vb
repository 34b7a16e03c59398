''' <summary>
''' MotorLength is a fixed constant, the same for every record.
''' </summary>
Friend Class PriceMotor

    Private Const pint_MotorLength As Short = 16
    Public pstr_Name As String
    Public pdbl_Price As Double

    Public ReadOnly Property MotorLength As Short
        Get
            Return pint_MotorLength
        End Get
    End Property
End Class
