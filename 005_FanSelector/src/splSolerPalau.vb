''' <summary>
''' The splash screen shown while the program starts (My/MyApplication.Designer.vb).
''' </summary>
Public NotInheritable Class splSolerPalau

    Private Sub splSolerPalau_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' An empty title falls back to the assembly name, with any text after its last dot
        ' removed.
        If My.Application.Info.Title <> "" Then
            lblApplicationTitle.Text = My.Application.Info.Title
        Else
            lblApplicationTitle.Text = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        lblVersion.Text = String.Format("Version {0}", My.Application.Info.Version.ToString)
        lblCopyright.Text = My.Application.Info.Copyright
    End Sub

End Class
