''' <summary>
''' Shows this machine's code for the user to copy, and lets them pick a .lic file that is loaded
''' into Licence, saved to settings and copied beside the executable. The dialog closes with OK only
''' when the loaded licence is valid and has a non-empty WebupdateProfile entry. Otherwise it shows
''' "Not Valid" and stays open. The caller must set Licence before the file button is used. The
''' machine code comes from frmMain.Licence instead.
''' </summary>
Public Class frmLicenceKey

    ''' <summary>
    ''' Used by btnLicence_Click without a null check.
    ''' </summary>
    Public Licence As LicenceFile

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmLicenceKey_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Reads frmMain's licence, not this form's Licence field.
        txtMachineID.Text = frmMain.Licence.MachineID()
    End Sub

    Private Sub btnMachineIDCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMachineIDCopy.Click
        txtMachineID.SelectAll()
        txtMachineID.Copy()
        MessageBox.Show("Your Unique Code has been copied to the clipboard.")
    End Sub

    Private Sub btnLicence_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLicence.Click
        Using openFileD As OpenFileDialog = New OpenFileDialog()
            openFileD.CheckPathExists = True
            openFileD.DefaultExt = "lic"
            openFileD.DereferenceLinks = True
            openFileD.Filter = "Licence Files (*.lic)|*.lic"
            openFileD.FilterIndex = 0
            openFileD.ShowHelp = False
            openFileD.Title = "Open LicenceFile:"

            If (openFileD.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
                Licence.LoadLicenceFile(openFileD.FileName)
                Licence.SaveToSettings(False)
                ' Overwrite is True, so any existing licence.lic in the application folder is
                ' replaced.
                System.IO.File.Copy(openFileD.FileName, My.Application.Info.DirectoryPath & "\licence.lic", True)
                ' A valid licence with an empty WebupdateProfile still fails.
                If (Licence.IsValid(Nothing) AndAlso Not String.IsNullOrEmpty(Licence("WebupdateProfile").AsString(""))) Then
                    Me.DialogResult = DialogResult.OK
                    Me.Close()
                Else
                    System.Windows.Forms.MessageBox.Show("Not Valid")
                End If

            End If

        End Using

    End Sub


End Class
