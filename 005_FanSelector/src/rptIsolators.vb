Imports Drabetec.Cheetah2.ObnoNia

''' <summary>
''' A fan's datasheet page on the common portrait layout (header cells, address, footer).
''' </summary>
Public Class rptIsolators
    Inherits rptCommonPortrait

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal Fan As RALVOTROFan)
        MyBase.New(Fan)
    End Sub

End Class
