''' <summary>
''' Asks the customer type name that the compact spec prints under the product (Admin only).
''' </summary>
Public Class Dialog_TypeSet
    ''' <summary>
    ''' Set only when OK is pressed, so after Cancel it keeps whatever value it had before the
    ''' dialog was shown.
    ''' </summary>
    Public m_TypeName As String

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Trimmed, so input made only of spaces is stored as an empty string.
        m_TypeName = TextBox_TypeName.Text.Trim
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Dialog_TypeSet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' All four captions come from the language table, keyed by this form's name and a text id.
        Me.Text = Class_LanguageString.LangConv("Dialog_TypeSet", "1850", "")
        Label_TypeName.Text = Class_LanguageString.LangConv("Dialog_TypeSet", "1851", "")
        OK_Button.Text = Class_LanguageString.LangConv("Dialog_TypeSet", "1852", "")
        Cancel_Button.Text = Class_LanguageString.LangConv("Dialog_TypeSet", "1853", "")
    End Sub
End Class
