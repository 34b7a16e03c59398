' Handles clicks and check changes on the configuration form: editing the list of clipboard
' columns, enabling the tip-speed limit, exporting and importing language text, and applying a new
' licence key. The clipboard list is changed in place by swapping or appending entries, and each
' handler then moves the selection to the entry it touched. Language export builds a fresh
' instance of every listed form and report, passes them all to clsLanguageEngine, then disposes
' them. A licence change hands the current licence to the key dialog, rebuilds the web update
' object, reloads settings and then starts an update.
Option Explicit On 

Imports DevExpress.XtraEditors
Imports CustomPanel
Imports Drabetec.Cheetah2.Tools

Partial Public Class frmConfiguration
    Inherits System.Windows.Forms.Form

    Private Sub btnMoveDown_Click(ByVal sender As System.Object, _
                ByVal e As System.EventArgs) Handles btnMoveDown.Click
        ' Runs only when an entry is selected and it is not the last one. With four entries, index
        ' 3 is last, so nothing moves. Both sides of And are always evaluated, but each is
        ' harmless with no selection.
        If lstClipboard.SelectedIndex > -1 _
       And lstClipboard.SelectedIndex <> (lstClipboard.Items.Count - 1) Then


            Dim itemValue As String
            Dim itemCheckState As CheckState

            ' Swaps value and check state with the entry below through two temporaries. For
            ' example, index 1 "Fan Ref" checked and index 2 "Sound Level" unchecked end up as
            ' index 1 "Sound Level" unchecked and index 2 "Fan Ref" checked.
            itemValue = CStr(lstClipboard.Items(lstClipboard.SelectedIndex).Value)
            itemCheckState = lstClipboard.Items(lstClipboard.SelectedIndex).CheckState
            lstClipboard.Items(lstClipboard.SelectedIndex).Value _
            = lstClipboard.Items(lstClipboard.SelectedIndex + 1).Value
            lstClipboard.Items(lstClipboard.SelectedIndex).CheckState _
            = lstClipboard.Items(lstClipboard.SelectedIndex + 1).CheckState
            lstClipboard.Items(lstClipboard.SelectedIndex + 1).Value = itemValue
            lstClipboard.Items(lstClipboard.SelectedIndex + 1).CheckState = itemCheckState
            ' The selection follows the moved entry, so repeated clicks keep moving the same
            ' column down.
            lstClipboard.SelectedIndex = lstClipboard.SelectedIndex + 1
        End If

    End Sub

    ''' <summary>The columns a fan's row can be copied to the clipboard with.</summary>
    Private Shared ReadOnly DefaultClipboardColumns() As String = {"Fan Type", "Fan Ref", "Product Code", "Fan Speed in RPM", _
                      "Sound Level", "Rated Power", _
                     "Absorbed Power", "Fan Total Efficiency", _
                     "Motor Frame", "Electrical Details", "Requested Flow"}

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ' Adds back the first column that is not in the list, checked; with every column listed,
        ' nothing is added.
        For Each column As String In DefaultClipboardColumns
            Dim listed As Boolean = False
            ' A column counts as listed when any entry's value, read as a string, equals its name.
            For i As Integer = 0 To lstClipboard.Items.Count - 1
                If CStr(lstClipboard.Items(i).Value) = column Then listed = True
            Next
            If Not listed Then
                lstClipboard.Items.Add(column)
                ' The new entry was appended, so Count - 1 is its index.
                lstClipboard.Items(lstClipboard.Items.Count - 1).CheckState = CheckState.Checked
                lstClipboard.SelectedIndex = lstClipboard.Items.Count - 1
                Exit For
            End If
        Next
    End Sub

    Private Sub chkMaximumTipSpeed_CheckedChanged(ByVal sender As System.Object, _
                ByVal e As System.EventArgs) Handles chkMaximumTipSpeed.CheckedChanged
        ' The maximum tip speed editor can be edited only while its check box is ticked.
        calMaximumTipSpeed.Enabled = chkMaximumTipSpeed.Checked

    End Sub

    Private Sub btnExportLanguages_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExportLanguages.Click

        Using dlg As New SaveFileDialog
            dlg.DefaultExt = "xml"
            dlg.Filter = "XML Excel Spreadsheet (*.xml)|*.xml"
            dlg.RestoreDirectory = True
            dlg.FileName = ""
            dlg.OverwritePrompt = True

            If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Me.Cursor = Cursors.WaitCursor
                ' Every form and report whose text is exported is created here only so the engine
                ' can read it.
                Dim formsAndReports() As Object = {New frmMain, New frmCalculationForm, New frmConditions, New frmConfiguration, _
                                        New frmDebug, New frmFanAxialSelect, New frmFanCentrifugalSelect, New frmFanSelection, _
                                        New frmFanSizingProducts, New frmHome, New frmInformation, New frmInterestPoints, _
                                        New frmLicenceKey, New frmPrintOptions, New frmPrintPreview, New frmProject, _
                                        New frmSystemBalance, New frmTechnical, _
                                        New rptCommonLandscape, New rptCommonPortrait, New rptIsolators, New rptSoundDesign, _
                                        New rptSummary, New rptTechInfo}
                clsLanguageEngine.CreateLanguageExport(formsAndReports, dlg.FileName)
                ' The temporary instances are disposed once the export file is written.
                For i As Integer = 0 To formsAndReports.Length - 1
                    formsAndReports(i).Dispose()
                Next
                Me.Cursor = Cursors.Default
            End If
        End Using
    End Sub
    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        UpdateLanguages()
    End Sub

    Private Sub btnImportLanguage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnImportLanguage.Click
        Using dlg As New OpenFileDialog
            dlg.DefaultExt = "xml"
            dlg.Filter = "XML Excel Spreadsheet (*.xml)|*.xml"
            dlg.RestoreDirectory = True
            dlg.FileName = ""

            If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' When the dialog is cancelled, nothing is imported.
                clsLanguageEngine.ImportLanguages(dlg.FileName)
            End If
        End Using
    End Sub

    Private Sub btnChangeLicence_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangeLicence.Click
        ' The dialog gets the current licence before it is shown.
        frmLicenceKey.Licence = frmMain.Licence
        If frmLicenceKey.ShowDialog = Windows.Forms.DialogResult.OK Then
            'Update the webupdate
            Dim key As String = My.Settings.WU_ProfileKey
            ' The update key is the stored profile key, plus ";" and the licence's
            ' WebupdateProfile value when that value is not empty. For example, "A" with profile
            ' "B" gives "A;B", and an empty profile leaves "A".
            Dim licenceKey As String = frmMain.Licence("WebupdateProfile").AsString("")
            If Not String.IsNullOrEmpty(licenceKey) Then
                key &= ";" & licenceKey
            End If
            MessageBox.Show(clsLanguageEngine.Lang("dlgNewLicenceKey", "Thank you for activating your new Licence Key. The program will now download updated files associated with your licence"))
            ' The update object is replaced and the settings are reloaded before Update runs with
            ' the combined key.
            frmMain.WebUpdate = New clsWU(My.Settings.Email, My.Settings, False, Nothing)
            LoadSettings()
            frmMain.WebUpdate.Update(key, True)
        End If
    End Sub
End Class
