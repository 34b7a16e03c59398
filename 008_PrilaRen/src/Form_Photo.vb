''' <summary>
''' A small dialog that sets its OK button caption from the language table on load and closes when
''' OK is clicked.
''' </summary>
Public Class Form_Photo
    Private Sub Button_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_OK.Click
        Me.Close()
    End Sub

    Private Sub Form_Photo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Add language.
        Me.Button_OK.Text = Class_LanguageString.LangConv("Form_Photo", "1660", "")
    End Sub
End Class
