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

        ' Continue is enabled only when at least one enabled option is ticked.
        ' Visibility is not checked, so a hidden ticked box also counts.
        btnContinue.Enabled = (chkPrintTechnical.Checked And chkPrintTechnical.Enabled) Or _
            (chkSummary.Checked And chkSummary.Enabled) Or _
            (chkIsolator.Checked And chkIsolator.Enabled) Or _
            (chkSoundDesign.Checked And chkSoundDesign.Enabled) Or _
            (chkPrintChart.Checked And chkPrintChart.Enabled) Or _
            (chkPrintDrawing.Checked And chkPrintDrawing.Enabled)

    End Sub

    Private Sub btnContinue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnContinue.Click

    End Sub
End Class
