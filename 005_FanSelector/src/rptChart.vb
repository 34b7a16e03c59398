Imports Drabetec.Cheetah2.ObnoNia

''' <summary>
''' A fan's chart page on the common landscape layout.
''' </summary>
Public Class rptChart
    Inherits rptCommonLandscape

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal Fan As RALVOTROFan)
        MyBase.New(Fan)
    End Sub

End Class
