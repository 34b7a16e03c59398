''' <summary>
''' Closes the dialog with an OK or Cancel DialogResult, which ShowDialog then returns to the
''' calling code.
''' </summary>
Public Class frmCalculationForm


    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' A caller compares the returned result to tell this path from OK.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
