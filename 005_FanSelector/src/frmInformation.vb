''' <summary>
''' Help window: shows one of the html help pages (frmTechnical's sound design help buttons).
''' </summary>
Public Class frmInformation
    Inherits System.Windows.Forms.Form

    Friend WithEvents htmlInformation As New HtmlView.HtmlTextView

    Public Sub New()
        htmlInformation.Name = "htmlInformation"
        htmlInformation.Dock = DockStyle.Fill
        Controls.Add(htmlInformation)
        Name = "frmInformation"
        Text = "Information"
        ClientSize = New Size(640, 480)
    End Sub

End Class
