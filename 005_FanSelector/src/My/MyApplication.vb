' Startup copies the connection string into the override setting, registers the bonus skins,
' upgrades settings when flagged, deletes an old data file and then initialises the language
' engine.
Imports System.IO
Namespace My

    Partial Class MyApplication

        Public ER As New clsExceptionReporter

        
        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup

            'Consolidate Settings 
            Global.FanSelector.My.MySettings.Default.OverrideConnectionString = My.Settings.ConnectionString
            DevExpress.Skins.SkinManager.Default.RegisterAssembly(GetType(DevExpress.UserSkins.BonusSkins ).Assembly)
            If (My.Settings.UpgradeSettings) Then
                My.Settings.Upgrade()
                ' Clearing the flag means Upgrade runs only while it is set.
                My.Settings.UpgradeSettings = False
            End If

            'Delete previous OEM data
            Try
                ' Any failure here, such as a locked file, is swallowed so startup continues.
                File.Delete(My.Application.Info.DirectoryPath & "\Data\ralvotro.mdb")
            Catch ex As Exception

            End Try

            'Initialise Language Engine
            Call clsLanguageEngine.InitialiseLanguageEngine()

        End Sub


    End Class


End Namespace
