Public Class frmPrintOptions

    Private Sub frmPrintOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call clsLanguageEngine.ProcessLanguage(Me)
        ' The sound design and isolator sheets are offered only where the licence allows those
        ' screens.
        chkSoundDesign.Visible = frmMain.Licence("AllowSoundDesign").AsBoolean(False)
        chkIsolator.Visible = frmMain.Licence("AllowIsolatorSelection").AsBoolean(False)
        ' Sets the starting Continue state; the handler reads neither sender nor e, so passing
        ' Nothing is harmless.
        chkPrintTechnical_CheckedChanged(sender, Nothing)
    End Sub

    Private Sub chkPrintTechnical_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        chkPrintTechnical.CheckedChanged, _
        chkSoundDesign.CheckedChanged, _
        chkSummary.CheckedChanged, _
        chkIsolator.CheckedChanged, _
        chkPrintChart.CheckedChanged, _
        chkPrintDrawing.CheckedChanged

        ' A disabled box counts as satisfied, so any disabled option keeps Continue enabled.
        ' Visibility is not checked, so a hidden ticked box also counts.
        btnContinue.Enabled = (chkPrintTechnical.Checked Or Not chkPrintTechnical.Enabled) Or _
            (chkSummary.Checked Or Not chkSummary.Enabled) Or _
            (chkIsolator.Checked Or Not chkIsolator.Enabled) Or _
            (chkSoundDesign.Checked Or Not chkSoundDesign.Enabled) Or _
            (chkPrintChart.Checked Or Not chkPrintChart.Enabled) Or _
            (chkPrintDrawing.Checked Or Not chkPrintDrawing.Enabled)

    End Sub

    Private Sub btnContinue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnContinue.Click

    End Sub
End Class
