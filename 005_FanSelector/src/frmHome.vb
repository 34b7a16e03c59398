''' <summary>
''' Home menu: each button passes a different form to clsGlobal.SwitchForm, and
''' clsLanguageEngine.ProcessLanguage applies the form's text on load and again on activation when
''' LanguageUpdate is True.
''' </summary>
Public Class frmHome
    Private Sub frmHome_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        If clsLanguageEngine.LanguageUpdate = True Then
            ' Calls the load handler directly with Nothing arguments, which it never reads, so a
            ' language change made elsewhere shows when the user returns.
            frmHome_Load(Nothing, Nothing)
        End If
    End Sub

    Private Sub frmHome_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Call clsLanguageEngine.ProcessLanguage(Me)
    End Sub

    Private Sub btnFanSizing_Click(sender As Object, e As System.EventArgs) Handles btnFanSizing.Click
        ' My.Forms gives the form's default instance, which is reused between visits.
        clsGlobal.SwitchForm(My.Forms.frmFanSizingProducts)
    End Sub

    Private Sub btnFanSelection_Click(sender As Object, e As System.EventArgs) Handles btnFanSelection.Click
        clsGlobal.SwitchForm(My.Forms.frmFanSelection)
    End Sub

    Private Sub btnUserConfiguration_Click(sender As Object, e As System.EventArgs) Handles btnUserConfiguration.Click
        clsGlobal.SwitchForm(My.Forms.frmConfiguration)
    End Sub

    Private Sub btnSystemBalance_Click(sender As Object, e As System.EventArgs) Handles btnSystemBalance.Click
        clsGlobal.SwitchForm(My.Forms.frmSystemBalance)
    End Sub

    Private Sub btnProjectManager_Click(sender As Object, e As System.EventArgs) Handles btnProjectManager.Click
        clsGlobal.SwitchForm(My.Forms.frmProject)
    End Sub

End Class
