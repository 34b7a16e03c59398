' Prompts for a password and closes with OK only when the typed text equals PassConfirm; a
' mismatch shows a localized message and refocuses the box, while Cancel closes with Cancel.
Imports System.Windows.Forms

Public Class Dialog_Password

    ''' <summary>
    ''' Expected password; the caller sets it before showing the dialog because the OK check
    ''' compares against it.
    ''' </summary>
    Public PassConfirm As String = ""

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        If TextBox_Password.Text = PassConfirm Then
            Me.DialogResult = DialogResult.OK
            Me.Close()
        Else
            MsgBox(Class_LanguageString.LangConv("Dialog_Password", "0511", ""))
            TextBox_Password.Focus()
            Exit Sub
        End If
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Dialog_Password_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Captions are loaded from the language table by this form's name and a code.
        Me.Text = Class_LanguageString.LangConv("Dialog_Password", "0512", "")
        Me.Label_Hint.Text = Class_LanguageString.LangConv("Dialog_Password", "0513", "")
        Me.OK_Button.Text = Class_LanguageString.LangConv("Dialog_Password", "0514", "")
        Me.Cancel_Button.Text = Class_LanguageString.LangConv("Dialog_Password", "0515", "")

        Me.TextBox_Password.Focus()
    End Sub
End Class
