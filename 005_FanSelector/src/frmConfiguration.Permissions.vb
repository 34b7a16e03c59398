' Applies licence settings from frmMain.Licence to the configuration form's controls. Each licence
' entry decides whether a group of controls can be edited or is shown at all, and locked printout
' fields are filled with licence text or fallback values. ResetPermissions only reads the licence
' and writes control state, so calling it again re-applies the current licence.
Imports Drabetec.Cheetah2

Partial Public Class frmConfiguration
    Inherits System.Windows.Forms.Form

    Sub UpdateLanguages()
        clsLanguageEngine.ProcessLanguage(Me)
    End Sub

    Sub ResetPermissions()
        With frmMain.Licence
            txtAddress1.Enabled = .Item("CanUserChangePrintoutAddress").AsBoolean(False)
            ' The other address boxes copy the first box's state, so one licence flag locks all
            ' four.
            txtAddress2.Enabled = txtAddress1.Enabled
            txtAddress3.Enabled = txtAddress1.Enabled
            txtAddress4.Enabled = txtAddress1.Enabled

            ' When locked, the fields are overwritten with licence text; when unlocked, they keep
            ' whatever they already hold.
            If txtAddress1.Enabled = False Then
                txtAddress1.Text = .Item("PrintoutAddress1").AsString("EXAMPLE VENTILATION SYSTEMS LTD.")
                txtAddress2.Text = .Item("PrintoutAddress2").AsString("1 Sample Road, Sample Industrial Estate")
                txtAddress3.Text = .Item("PrintoutAddress3").AsString("00000 Sampletown")
                txtAddress4.Text = .Item("PrintoutAddress4").AsString("Sample Province")
            End If

            txtTelephone.Enabled = .Item("CanUserChangePrintoutTelephoneEmail").AsBoolean(False)
            txtFax.Enabled = txtTelephone.Enabled
            txtEmail.Enabled = txtTelephone.Enabled

            If txtTelephone.Enabled = False Then
                txtTelephone.Text = .Item("PrintoutTelephone").AsString("+00 00 000 00 00")
                txtFax.Text = .Item("PrintoutTelephone").AsString("+00 00 000 00 01")
            End If

            chkMaximumTipSpeed.Visible = .Item("OverrideTipSpeedLimit").AsBoolean(False)
            calMaximumTipSpeed.Visible = chkMaximumTipSpeed.Visible
            lblMaximumTipSpeedUnit.Visible = chkMaximumTipSpeed.Visible

            ' The fallback is True while a debugger is attached, so a debugging session shows this
            ' group even without the entry.
            grpDebug.Visible = .Item("Debug Mode").AsBoolean(False Or Debugger.IsAttached)

            ' Shown if the licence allows it or the licence class is 1; a missing class reads as
            ' 0.
            chkNonStandard.Visible = .Item("AllowNonStandardSelections").AsBoolean(False) Or .Item("LicenceClass").AsInteger(0) = 1

            cmbMotorBrand.Enabled = .Item("CanUserChangeMotorBrand").AsBoolean(False)

            cmbChartType.Enabled = .Item("AllowChangeChartType").AsBoolean(False)
            ' The scale type shares the chart-type lock.
            cmbChartScaleType.Enabled = cmbChartType.Enabled

        End With
    End Sub
End Class
