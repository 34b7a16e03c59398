' Shows a Startup form modally at application startup and sets a five-second minimum splash
' display time before base initialization runs.
Namespace My
Partial Class MyApplication
    Private Sub MyApplication_Startup(sender As Object, e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
        Dim splash As Startup = New Startup
        ' ShowDialog blocks, so startup continues only after this form closes.
        splash.ShowDialog()
    End Sub

    Protected Overrides Function OnInitialize(ByVal commandLineArgs As System.Collections.ObjectModel.ReadOnlyCollection(Of String)) As Boolean
        ' Value is in milliseconds, so 5000 means five seconds; it is set before the base call.
        Me.MinimumSplashScreenDisplayTime = 5000
        Return MyBase.OnInitialize(commandLineArgs)
    End Function
End Class
End Namespace
