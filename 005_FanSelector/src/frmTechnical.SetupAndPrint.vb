' Configures the technical screen for one fan and builds its printouts. The constructor runs
' InitializeComponent, then UpdateLanguages, then ResetPermissions, so the controls exist before
' they are translated and before their visibility is set from the licence. Navigation between tab
' pages uses toolbar buttons instead of tab headers. Printing shows the shared print options
' dialog, builds a separate report for each checked section, and appends its pages to one combined
' report for a modal preview.
Imports Drabetec.Cheetah2
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraBars
Imports System.ServiceModel

Partial Public Class frmTechnical
    Inherits System.Windows.Forms.Form

#Region "Declarations"

    ''' <summary>
    ''' Each licence key is read with its own default in case the key is absent. Projects,
    ''' printouts, drive selection and chart type changes default to allowed. Sound design,
    ''' isolators, clipboard copy and performance point copy default to hidden.
    ''' </summary>
    Public Sub ResetPermissions()
        btnAddToProject.Visibility = IIf(frmMain.Licence.Item("AllowProjects").AsBoolean(True), BarItemVisibility.Always, BarItemVisibility.Never)
        btnSound.Visibility = IIf(frmMain.Licence.Item("AllowSoundDesign").AsBoolean(False), BarItemVisibility.Always, BarItemVisibility.Never)
        btnPrint.Visibility = IIf(frmMain.Licence.Item("AllowPrintouts").AsBoolean(True), BarItemVisibility.Always, BarItemVisibility.Never)
        btnDrives.Visibility = IIf(frmMain.Licence.Item("AllowDriveSelection").AsBoolean(True), BarItemVisibility.Always, BarItemVisibility.Never)
        btnIsolator.Visibility = IIf(frmMain.Licence.Item("AllowIsolatorSelection").AsBoolean(False), BarItemVisibility.Always, BarItemVisibility.Never)
        btnCopyToClipboard.Visibility = IIf(frmMain.Licence.Item("AllowCopyToClipboard").AsBoolean(False), BarItemVisibility.Always, BarItemVisibility.Never)
        btnCopyPerformancePoints.Visibility = IIf(frmMain.Licence.Item("AllowCopyPerformancePoints").AsBoolean(False), BarItemVisibility.Always, BarItemVisibility.Never)
        cmbChartType.Enabled = frmMain.Licence.Item("AllowChangeChartType").AsBoolean(True)
        cmbChartScale.Enabled = cmbChartType.Visible
    End Sub

    Public Sub UpdateLanguages()
        clsLanguageEngine.ProcessLanguage(Me)
    End Sub

    ''' <summary>
    ''' Each LangText pairs a lookup key with the English text used as its default message.
    ''' </summary>
    Dim dlgTechCopied As New LangText("dlgTechCopied", "Technical Data copied to clipboard")
    Dim dlgPerfChtCopied As New LangText("dlgPerfChtCopied", "Performance Chart copied to clipboard")
    Dim dlgDrawingCopied As New LangText("dlgDrawingCopied", "Drawing copied to clipboard")
    Dim dlgDimensionsCopied As New LangText("dlgDimensionsCopied", "Dimensions copied to clipboard")
    Dim dlgPerformancePointsCopied As New LangText("dlgPerformancePointsCopied", "Performance Points copied to clipboard")
    Dim dlgSoundLevelsCopied As New LangText("dlgSoundLevelsCopied", "Sound Levels copied to clipboard")
    Dim dlgNoDrawingFound As New LangText("dlgNoDrawingsFound", "No Drawing Found, Please contact Factory")
    Dim dlgPleaseSelectDrive As New LangText("dlgPleaseSelectDrive", "Please select a drive first")
    Dim dlgPleaseSelectAMotorPosition As New LangText("dlgPleaseSelectAMotorPosition", "You must select a motor position (W or Z).")
    Dim dlgNoDuctSections As New LangText("dlgNoDuctSections", "No Duct Section Found, Please check Width")
    Dim dlgCheckDuctWidthHeightLength As New LangText("dlgCheckDuctWidthHeightLength", "Please complete Duct Width / Height / Length")
    Dim dlgConfirmDuctSectionDelete As New LangText("dlgConfirmDuctSectionDelete", "Please confirm you wish to remove the currently selected Duct Section from the grid?")
    Dim lblRequiredStaticPressure As New LangText("lblRequiredStaticPressure", "Required Static Pressure")
    Dim lblRequiredTotalPressure As New LangText("lblRequiredTotalPressure", "Required Total Pressure")

    Public Sub New()
        InitializeComponent()
        ' Runs after InitializeComponent because ProcessLanguage receives the whole form and works
        ' on its existing controls.
        UpdateLanguages()
        ResetPermissions()
    End Sub

    Private Sub frmTechnical_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' With the tab headers hidden, the user can change pages only through the toolbar, and
        ' every load starts on the technical info page.
        tcTechScreen.ShowTabHeader = DevExpress.Utils.DefaultBoolean.False
        tcTechScreen.SelectedTabPage = tpTechInfo
    End Sub

    Private Sub btnBack_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnBack.ItemClick
        ' Back works in two levels. On the technical info page it hides the form, which keeps the
        ' instance. On any other page it returns to the technical info page.
        If tcTechScreen.SelectedTabPage.Equals(tpTechInfo) Then
            Me.Hide()
        Else
            tcTechScreen.SelectedTabPage = tpTechInfo
        End If
    End Sub

    Private Sub btnAddToProject_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnAddToProject.ItemClick
        ' The Finally block restores the default cursor even if SwitchForm or AddFan throws. The
        ' metric is recorded before the switch, so it is logged even if the add then fails.
        Try
            Cursor = Cursors.WaitCursor
            Metrics.Record(Metrics.ElementType.FanAddedToProject, myFan.SKU)
            clsGlobal.SwitchForm(frmProject)
            frmProject.AddFan(myFan)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub PrintPreview()
        ' The dialog is shared, so its summary and technical options are set on every call.
        ' Cancelling the dialog builds nothing.
        frmPrintOptions.chkSummary.Enabled = False
        frmPrintOptions.chkPrintTechnical.Enabled = True
        If frmPrintOptions.ShowDialog() = DialogResult.OK Then

            ' Starts as an empty container. Pages are appended in a fixed order: technical, sound,
            ' isolators, chart, drawing.
            Dim rptCombined As New DevExpress.XtraReports.UI.XtraReport

            ' ========================================================
            '               Overview
            ' ========================================================

            If frmPrintOptions.chkPrintTechnical.Checked Then
                Dim rptTech As New rptTechInfo(myFan)
                ' The date, company, attention and project cells get a "-" placeholder, because no
                ' project context is supplied here.
                rptTech.celDateValue.Text = "-"
                rptTech.celCompanyValue.Text = "-"
                rptTech.celAttentionValue.Text = "-"
                rptTech.celProjectValue.Text = "-"
                rptTech.CreateDocument()
                rptCombined.Pages.AddRange(rptTech.Pages)
            End If

            ' The sound section needs the box checked, a SoundDesign present, and a fan type other
            ' than Propeller or CabinetFan. For example, a checked box with a Propeller fan skips
            ' this section. The non-short-circuit And does not matter here, because SoundDesign is
            ' not dereferenced until the nested If.
            If frmPrintOptions.chkSoundDesign.Checked And Not myFan.SoundDesign Is Nothing And Not (myFan.FanType = Drabetec.Cheetah2.Constants.FanType.Propeller Or myFan.FanType = Drabetec.Cheetah2.Constants.FanType.CabinetFan) Then
                ' A sound design with zero ductwork sections adds no pages.
                If myFan.SoundDesign.DuctWorkSections.Count > 0 Then
                    Dim rptSound As New rptSoundDesign(myFan)
                    rptSound.celDateValue.Text = "-"
                    rptSound.celCompanyValue.Text = "-"
                    rptSound.celAttentionValue.Text = "-"
                    rptSound.celProjectValue.Text = "-"
                    rptSound.CreateDocument()
                    rptCombined.Pages.AddRange(rptSound.Pages)
                End If
            End If

            ' The isolator section is added only if the fan has an Isolators object.
            If frmPrintOptions.chkIsolator.Checked And Not myFan.Isolators Is Nothing Then
                Dim rptIsolator As New rptIsolators(myFan)
                rptIsolator.celDateValue.Text = "-"
                rptIsolator.celCompanyValue.Text = "-"
                rptIsolator.celAttentionValue.Text = "-"
                rptIsolator.celProjectValue.Text = "-"
                rptIsolator.CreateDocument()
                rptCombined.Pages.AddRange(rptIsolator.Pages)
            End If

            ' ========================================================
            '               Technicals
            ' ========================================================

            If frmPrintOptions.chkPrintChart.Checked Then
                ' The chart and drawing reports are created without setting placeholder header
                ' cells.
                Dim rptChart As New rptChart(myFan)
                rptChart.CreateDocument()
                rptCombined.Pages.AddRange(rptChart.Pages)
            End If

            If frmPrintOptions.chkPrintDrawing.Checked Then
                Dim rptDrawing As New rptDrawing(myFan)
                rptDrawing.CreateDocument()
                rptCombined.Pages.AddRange(rptDrawing.Pages)
            End If

            ' The print is recorded under the fan's Guid, whereas adding to a project records its
            ' SKU. It is logged even if no section was checked and the combined report has no
            ' pages.
            Metrics.Record(Metrics.ElementType.Print, myFan.Guid)
            Dim newfrmPrintPreview As New frmPrintPreview
            newfrmPrintPreview.Report = rptCombined
            newfrmPrintPreview.Icon = ParentForm.Icon
            newfrmPrintPreview.ShowDialog(Me)
            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed
            ' explicitly once the preview returns.
            newfrmPrintPreview.Dispose()
        End If

    End Sub

    Private Sub btnPrint_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnPrint.ItemClick
        ' The toolbar print button only delegates to PrintPreview.
        PrintPreview()
    End Sub

    Private Sub btnTechnical_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnTechnical.ItemClick
        ' Jumps straight to the technical info page from any page.
        tcTechScreen.SelectedTabPage = tpTechInfo
    End Sub

#End Region

End Class
