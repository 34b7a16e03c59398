' The main window reads entries from a licence file to decide which navigation buttons appear and
' what printout contact details are stored in settings. Its buttons switch the content area
' between child forms through clsGlobal.SwitchForm. On load it creates the web-update object,
' shows the fan sizing products form and reads the database version. Only then does it apply
' permissions and language text, so the version caption can include the database version. When a
' web update reports changes, the product list is reloaded on the form's thread through a delegate
' bound at the end of load.
Imports Drabetec.Cheetah2.PrintXtraReportPages
Imports Drabetec.Cheetah2.ObnoNia
Imports Drabetec.Cheetah2.Licence
Public Class frmMain
    ''' <summary>
    ''' Indexed by entry name throughout the form; every read passes its own default value to
    ''' AsBoolean, AsString or AsInteger.
    ''' </summary>
    Public Licence As New LicenceFile("00000000-0000-0000-0000-000000000000")
    ''' <summary>
    ''' Filled in frmMain_Load from the version table adapter and used as the second argument of the
    ''' version caption; it stays empty if that query throws.
    ''' </summary>
    Public DatabaseVersion As String = String.Empty


    Public lblDuctCalculatorNotInstalled As New LangText("lblDuctCalculatorNotInstalled", "Garverel Duct Calculator is not installed, please install")

    ''' <summary>
    ''' Applies translated text to the whole form first, then rebuilds the version caption from the
    ''' localized format string with the application version and DatabaseVersion.
    ''' </summary>
    Public Overloads Sub UpdateLanguages()
        clsLanguageEngine.ProcessLanguage(Me)

        Try
            lblVersion.Caption = String.Format(clsLanguageEngine.Lang("frmMain.lblVersion", "+|+"), My.Application.Info.Version.ToString, DatabaseVersion)

            Dim WhiteLabelName As String = "N&V"
            ' The ampersand is doubled so the caption shows it literally instead of as a mnemonic
            ' marker: "N&V" becomes "N&&V" and displays as N&V.
            lblVersion.Caption += " (" + WhiteLabelName.Replace("&", "&&") + ")"
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Each navigation button is visible only when its licence flag is true; Projects defaults to
    ''' visible, the others to hidden. Unless the licence lets the user edit them, the stored
    ''' printout address and phone, fax and email are overwritten with licence values every time
    ''' this runs.
    ''' </summary>
    Public Sub ResetPermissions()
        btnDuctCalculation.Visibility = IIf(Licence("AllowDuctCalculator").AsBoolean(False), DevExpress.XtraBars.BarItemVisibility.Always, DevExpress.XtraBars.BarItemVisibility.Never)
        btnFanSelection.Visibility = IIf(Licence("AllowFanTypeSelection").AsBoolean(False), DevExpress.XtraBars.BarItemVisibility.Always, DevExpress.XtraBars.BarItemVisibility.Never)
        btnProjects.Visibility = IIf(Licence("AllowProjects").AsBoolean(True), DevExpress.XtraBars.BarItemVisibility.Always, DevExpress.XtraBars.BarItemVisibility.Never)
        btnSystemBalance.Visibility = IIf(Licence("AllowSystemBalance").AsBoolean(False), DevExpress.XtraBars.BarItemVisibility.Always, DevExpress.XtraBars.BarItemVisibility.Never)

        If Not Licence("CanUserChangePrintoutAddress").AsBoolean(False) Then
            My.Settings.Address1 = Licence("PrintoutAddress1").AsString("NORTHWIND VENTILATION SYSTEMS LTD.")
            My.Settings.Address2 = Licence("PrintoutAddress2").AsString("1 Example Street, Example Business Park")
            My.Settings.Address3 = Licence("PrintoutAddress3").AsString("00000 Exampletown")
            My.Settings.Address4 = Licence("PrintoutAddress4").AsString("Example City")
        End If

        If Not Licence("CanUserChangePrintoutTelephoneEmail").AsBoolean(False) Then
            My.Settings.Phone = Licence("PrintoutTelephone").AsString("+00 00 000 00 00")
            My.Settings.Fax = Licence("PrintoutFax").AsString("+00 00 000 00 01")
            My.Settings.Email = Licence("PrintoutEmail").AsString("info@northwind.example")
        End If


        If Not Licence("CanUserChangeUpdateSettings").AsBoolean(False) Then

        End If
    End Sub
    ''' <summary>
    ''' Unlike ResetPermissions, writes every licence-controlled setting without checking any edit
    ''' flag, including language, update mode, tip speed limit and non-standard selections.
    ''' </summary>
    Public Sub ResetInitialPermissions()
        My.Settings.Address1 = Licence("PrintoutAddress1").AsString("NORTHWIND VENTILATION SYSTEMS LTD.")
        My.Settings.Address2 = Licence("PrintoutAddress2").AsString("1 Example Street, Example Business Park")
        My.Settings.Address3 = Licence("PrintoutAddress3").AsString("00000 Exampletown")
        My.Settings.Address4 = Licence("PrintoutAddress4").AsString("Example City")
        My.Settings.Phone = Licence("PrintoutTelephone").AsString("+00 00 000 00 00")
        My.Settings.Fax = Licence("PrintoutFax").AsString("+00 00 000 00 01")
        My.Settings.Email = Licence("PrintoutEmail").AsString("info@northwind.example")
        My.Settings.Language = Licence("DefaultLanguage").AsInteger(1)
        My.Settings.WU_UpdateMode = Licence("CheckForUpdates").AsInteger(0)
        My.Settings.MaximumTipSpeed = Licence("DefaultTipSpeedLimit").AsInteger(90)
        ' Or does not short-circuit, so both entries are read; a false flag with LicenceClass 1
        ' still gives True.
        My.Settings.ShowNonStandard = Licence("AllowNonStandardSelections").AsBoolean(False) Or Licence("LicenceClass").AsInteger(0) = 1
    End Sub

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim WUResult As Integer = 0
        ' A stored key "K" with a licence profile "X" becomes "K;X"; an empty profile leaves the
        ' stored key unchanged.
        Dim ProfileKey As String = My.Settings.WU_ProfileKey
        Dim Profile As String = Licence("WebupdateProfile").AsString("")
        If Not String.IsNullOrEmpty(Profile) Then
            ProfileKey &= ";" & Profile
        End If

        ' Must be created here because the update button and the OnComplete handler both use this
        ' instance.
        WebUpdate = New clsWU(My.Settings.Email, My.Settings, False, Nothing)

        ' Only a nonzero result shows the activation message and starts an update with the
        ' combined profile key.
        If WUResult <> 0 Then
            'Licence Key Activated
            MessageBox.Show(clsLanguageEngine.Lang("dlgNewLicenceKey", "Thank you for activating your new Licence Key. The program will now download updated files associated with your licence"))
            'Start WebUpdate
            WebUpdate.Update(ProfileKey, True)
        End If

        clsGlobal.SwitchForm(My.Forms.frmFanSizingProducts)

        Try
            ' Using disposes the adapter; any exception is swallowed, leaving DatabaseVersion as
            ' it was.
            Using DatabaseVersionTA As New Drabetec.Cheetah2.ObnoNia.dbRALVOTROTableAdapters.tVersionTableAdapter
                DatabaseVersion = DatabaseVersionTA.GetVersion
            End Using
        Catch ex As Exception

        End Try

        ResetPermissions()
        UpdateLanguages()

        ' Bound after the products form has been shown, so WebUpdate_OnComplete reloads that
        ' form's products.
        m_ReloadProductDelegate = AddressOf My.Forms.frmFanSizingProducts.ReloadProducts
    End Sub

    Private Sub btnHome_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnHome.ItemClick
        clsGlobal.SwitchForm(My.Forms.frmHome)
    End Sub

    Private Sub btnFanSizing_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnFanSizing.ItemClick
        clsGlobal.SwitchForm(My.Forms.frmFanSizingProducts)
    End Sub

    Private Sub btnDuctCalculation_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnDuctCalculation.ItemClick

        ' The duct calculator is looked for beside the application first, then as a ClickOnce
        ' shortcut under the user's Start menu Programs folder; if neither exists, the localized
        ' not-installed message is shown.
        If System.IO.File.Exists(My.Application.Info.DirectoryPath + "\PressureLoss\PressureLosses.exe") Then
            ' Using only releases the returned Process handle; the started program keeps running.
            Using startedProcess As System.Diagnostics.Process = System.Diagnostics.Process.Start(My.Application.Info.DirectoryPath + "\PressureLoss\PressureLosses.exe")
            End Using
        Else

            Dim StartDir As String = Environment.GetFolderPath(Environment.SpecialFolder.StartMenu)
            Dim appRefFilePath As String = StartDir + "\Programs\GARVEREL\PressureLosses.appref-ms"

            If System.IO.File.Exists(appRefFilePath) Then
                System.Diagnostics.Process.Start(appRefFilePath)
            Else
                MessageBox.Show(lblDuctCalculatorNotInstalled.Text)

            End If
        End If

    End Sub

    Private Sub btnFanSelection_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnFanSelection.ItemClick
        clsGlobal.SwitchForm(My.Forms.frmFanSelection)
    End Sub

    Private Sub btnProjects_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnProjects.ItemClick
        clsGlobal.SwitchForm(My.Forms.frmProject)
    End Sub
    Private Sub btnSystemBalance_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnSystemBalance.ItemClick
        clsGlobal.SwitchForm(My.Forms.frmSystemBalance)
    End Sub
    Private Sub btnConfiguration_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnConfiguration.ItemClick
        clsGlobal.SwitchForm(My.Forms.frmConfiguration)
    End Sub

    ''' <summary>
    ''' Builds the profile key the same way as frmMain_Load before asking WebUpdate to update.
    ''' </summary>
    Private Sub btnCheckUpdates_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnCheckUpdates.ItemClick
        Dim ProfileKey As String = My.Settings.WU_ProfileKey
        Dim Profile As String = Licence("WebupdateProfile").AsString("")
        If Not String.IsNullOrEmpty(Profile) Then
            ProfileKey &= ";" & Profile
        End If

        WebUpdate.Update(ProfileKey, True)
    End Sub


    Private Delegate Sub ReloadProductsDelegateType()
    Private m_ReloadProductDelegate As ReloadProductsDelegateType

    ''' <summary>
    ''' Invoke runs the reload on the thread that owns this form, and only when the update actually
    ''' changed something.
    ''' </summary>
    Private Sub WebUpdate_OnComplete(ByVal WasUpdated As Boolean) Handles WebUpdate.OnComplete
        If WasUpdated Then Me.Invoke(m_ReloadProductDelegate)
    End Sub


    ''' <summary>
    ''' WithEvents lets the Handles clause on WebUpdate_OnComplete attach to whatever instance is
    ''' assigned in frmMain_Load.
    ''' </summary>
    Public WithEvents WebUpdate As clsWU
End Class
