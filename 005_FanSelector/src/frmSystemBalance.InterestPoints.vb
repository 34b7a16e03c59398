Imports Drabetec.Cheetah2.ObnoNia

Partial Public Class frmSystemBalance

    ''' <summary>
    ''' Shows an interest point's selection in its row (volume, static pressure, power, speed,
    ''' static efficiency) and, with UpdateChart, redraws its curves.
    ''' </summary>
    Public Sub UpdateInterestPoint(ByVal Fan As RALVOTROFan, ByVal UpdateChart As Boolean)
        For Each node As DevExpress.XtraTreeList.Nodes.TreeListNode In Me.tlInterestPoints.Nodes
            If node.Tag Is Fan Then
                node.SetValue(colVolume, Fan.SelectionVolume)
                node.SetValue(colPressure, Fan.SelectionStaticPressure)
                node.SetValue(colPower, Fan.SelectionPower)
                node.SetValue(colSpeed, Fan.SelectionSpeed)
                node.SetValue(colStaticEfficiency, Fan.SelectionStaticEfficiency)
            End If
        Next
        If UpdateChart Then Me.RefreshInterestPoints(Fan.Guid)
    End Sub

    ''' <summary>
    ''' Opens frmInterestPoints on a point. The default instance is a new form after each close,
    ''' so its OnApply is joined (once) every time.
    ''' </summary>
    Private Sub EditInterestPoint(ByVal InterestPoint As RALVOTROFan)
        RemoveHandler frmInterestPoints.OnApply, AddressOf InterestPoints_OnApply
        AddHandler frmInterestPoints.OnApply, AddressOf InterestPoints_OnApply
        frmInterestPoints.SetupForm(InterestPoint)
    End Sub

    ''' <summary>
    ''' frmInterestPoints hands a point back when editing it ends (Apply, Close, or another point).
    ''' </summary>
    Private Sub InterestPoints_OnApply(ByVal InterestPoint As RALVOTROFan)
        Me.UpdateInterestPoint(InterestPoint, True)
    End Sub

End Class
