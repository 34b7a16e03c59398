Public Class clsGlobal
    Public Shared SoftwareId As String = "obnonia"
    Public Shared CompanyName, Address, Telephone, Fax, Email, Copyright As String
    Public Shared Image As Drawing.Image
    Public Shared AllowPricing As Boolean
    Public Shared Currency As String
    Public Shared Sub Reset()
        CompanyName = ""
        Address = ""
        Telephone = ""
        Fax = ""
        Email = ""
        Copyright = "Copyright © Example Fans Ltd 2013."
        AllowPricing = True
        Currency = "£"
    End Sub
    Public Shared Sub SwitchForm(ByRef form As Form)
        ' The parent is set before Show so the form opens inside the main window instead of as a
        ' separate window.
        form.MdiParent = frmMain
        form.Dock = DockStyle.Fill
        form.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        form.Show()
        form.BringToFront()
    End Sub
    Public Shared Function ConvertLineBreaks(ByVal text As String) As String
        ' Direction depends only on whether "<br />" appears, so text holding both forms is only
        ' converted to plain text. Null text throws here.
        If text.Contains("<br />") Then
            Return text.Replace("<br />", vbCrLf)
        Else
            Return text.Replace(vbCrLf, "<br />")
        End If
    End Function
End Class
