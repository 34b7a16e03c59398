''' <summary>
''' Help > About: program name, version and the sales note of the [AboutBox] strings.
''' </summary>
Public Class AboutBox
    Inherits Form

    Public Sub New()
        Dim info As New Label With {.Dock = DockStyle.Fill, .Padding = New Padding(12), .Font = New Font(Class_LanguageString.GetFontName(), 10)}
        ' Setting DialogResult lets a click close the modal dialog with OK, so no click handler is
        ' needed.
        Dim ok As New Button With {.Dock = DockStyle.Bottom, .Height = 30, .DialogResult = DialogResult.OK}
        Text = Class_LanguageString.LangConv("AboutBox", "0201", "")
        ' The text is the program name, the version label with the assembly version, then two more
        ' lines, separated by blank lines.
        info.Text = Class_LanguageString.LangConv("FanSelMain", "0001", "") & vbLf & vbLf &
            Class_LanguageString.LangConv("AboutBox", "0202", "") & " " & My.Application.Info.Version.ToString() & vbLf & vbLf &
            Class_LanguageString.LangConv("AboutBox", "0203", "") & vbLf & Class_LanguageString.LangConv("AboutBox", "0204", "")
        ok.Text = Class_LanguageString.LangConv("AboutBox", "0205", "")
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(420, 220)
        ' The fill label is added before the button so the button is docked at the bottom first
        ' and the label takes only the remaining space.
        Controls.Add(info)
        Controls.Add(ok)
        ' Enter triggers the button and closes the dialog.
        AcceptButton = ok
    End Sub
End Class
