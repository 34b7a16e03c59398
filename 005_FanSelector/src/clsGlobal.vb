''' <summary>
''' Holds application-wide settings as shared fields, which Reset puts back to their defaults. It
''' also offers shared helpers. One hosts a form so it fills the main MDI window. One tears down a
''' container's controls, and the resources of its buttons, before the container is refilled. One
''' converts line breaks between HTML tags and CRLF.
''' </summary>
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
        form.MdiParent = frmMain
        form.Dock = DockStyle.Fill
        form.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        form.Show()
        form.BringToFront()
    End Sub
    ''' <summary>
    ''' Disposes the controls inside parent, and with each HoverButton the font and images it was
    ''' given, before a list of buttons is built again.
    ''' </summary>
    Public Shared Sub DisposeChildControls(ByVal parent As Control)
        ' Counts down because each disposed control leaves the parent's Controls collection, so
        ' forward indexing would skip controls.
        For i As Integer = parent.Controls.Count - 1 To 0 Step -1
            Dim ctl As Control = parent.Controls(i)
            DisposeChildControls(ctl)
            Dim btn As HoverButton = TryCast(ctl, HoverButton)
            If btn IsNot Nothing Then
                ' The font and images are read before Dispose so they can still be released
                ' afterwards.
                Dim fnt As Font = btn.Font
                Dim imgs As Drawing.Image() = {btn.NormalImage, btn.HoverImage, btn.DownImage}
                btn.Dispose()
                If fnt IsNot Nothing Then fnt.Dispose()
                For Each img As Drawing.Image In imgs
                    If img IsNot Nothing Then img.Dispose()
                Next
            Else
                ctl.Dispose()
            End If
        Next
    End Sub
    Public Shared Function ConvertLineBreaks(ByVal text As String) As String
        ' Converts in whichever direction the text needs. "a<br />b" becomes a, CRLF, b. Text
        ' without the tag gets each CRLF replaced by the tag.
        If text.Contains("<br />") Then
            Return text.Replace("<br />", vbCrLf)
        Else
            Return text.Replace(vbCrLf, "<br />")
        End If
    End Function
End Class
