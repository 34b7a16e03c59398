''' <summary>
''' Casing around the wheel. An empty type means no casing, and the rotor is then calculated
''' without leakage; round and hexagonal casings switch the leakage model on.
''' </summary>
Module Casing

    Public Enum eCasingType
        ctNone
        ctRound
        ctHexagonal
    End Enum

    Public Function GetCasingType(ByVal CasingType As String, ByVal Diameter As Int32) As eCasingType
        Select Case CasingType
            Case ""
                Return eCasingType.ctNone
            Case "R"
                Return eCasingType.ctRound
            Case "H"
                Return eCasingType.ctHexagonal
            Case Else
                Throw New System.ArgumentException("Invalid casing type " & CasingType)
        End Select
    End Function
End Module
