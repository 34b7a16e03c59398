' Extends the base Motor with a brand, an inertia value, shaft and key details, five integer
' dimensions and an STMotor value, all kept serializable.
Imports Drabetec.Cheetah2
<Serializable()>
Public Class RALVOTROMotor
    Inherits Drabetec.Cheetah2.Motor

    Public Brand As String
    Public jMotor As Double
    Public Shaft As Integer
    Public Key As String
    Public Em As Integer
    Public Cm As Integer
    Public Bm As Integer
    Public Hm As Integer
    Public Lm As Integer
    Public STMotor As Double

End Class
