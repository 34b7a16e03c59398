Imports System.Net
Imports System.IO

Public Class Class_Update

    ''' <summary>
    ''' Parsed from the local version.xml, and only when that file exists and is not empty.
    ''' </summary>
    Private _localConfig As Class_XmlVersionConfigFile
    Private _serverConfig As Class_XmlVersionConfigFile

    Private _localConfigFileName As String = "version.xml"
    Private _localXmlFilePath As String = Path.Combine(Application.StartupPath, _localConfigFileName)
    ''' <summary>
    ''' Base URL chosen by CheckUpdate. The file name is appended to it directly, so it needs a
    ''' trailing separator. DownloadUpdater reads it, so CheckUpdate must set it first.
    ''' </summary>
    Private _updateUrl As String = ""

    '升级状态
    '0:无需升级
    '1:需要升级
    '-1:超时
    Public Function CheckUpdate(ByRef VerStr As String, ByVal ServerType As Integer) As Integer

        ' ServerType 0 selects the local server URL; any other value selects the remote one. Any
        ' other g_VerType leaves _updateUrl unchanged.
        If g_VerType = "Admin" Then
            If ServerType = 0 Then
                _updateUrl = g_LocalServerURL_Admin
            Else
                _updateUrl = g_RemoteServerURL_Admin
            End If
        ElseIf g_VerType = "Customer" Then
            If ServerType = 0 Then
                _updateUrl = g_LocalServerURL_Customer
            Else
                _updateUrl = g_RemoteServerURL_Customer
            End If
        End If

        Dim serverXml As String = String.Empty
        Dim xmlWebClient As New WebClient

        Try
            ' Any download or URI error, not only a timeout, shows a message and returns -1.
            serverXml = xmlWebClient.DownloadString(New Uri(_updateUrl & _localConfigFileName))
        Catch ex As Exception
            MsgBox(Class_LanguageString.LangConv("Class_Update", "1900", "") + ex.Message, MsgBoxStyle.Critical, Class_LanguageString.LangConv("Class_Update", "1901", ""))
            Return -1
        Finally
            xmlWebClient.Dispose()
        End Try

        _serverConfig = New Class_XmlVersionConfigFile(serverXml)
        Dim localFile As FileInfo = New FileInfo(_localXmlFilePath)

        If localFile.Exists Then

            ' An empty local version.xml is deleted, and the check compares only the running
            ' assembly version with the server.
            If localFile.Length = 0 Then
                localFile.Delete()
                DownloadUpdater()
                If My.Application.Info.Version < _serverConfig.MainVersion Then
                    VerStr = _serverConfig.MainVersion.ToString
                    Return 1 'if have new version for update
                End If
                ' Exit Function here returns the Integer default, 0.
                Exit Function
            End If

            Dim localXmlString As String = File.ReadAllText(_localXmlFilePath)
            _localConfig = New Class_XmlVersionConfigFile(localXmlString)

            ' The updater is fetched again only when the server lists a newer updater version.
            If _localConfig.UpdaterVersion < _serverConfig.UpdaterVersion Then
                DownloadUpdater()
            End If
            ' A running build at or above the server version returns 0, whatever the local XML
            ' records.
            If My.Application.Info.Version >= _serverConfig.MainVersion Then
                Return 0
            End If
            ' Both versions must be behind. For example, running 1.0 with local XML 1.2 and server
            ' 1.2 reaches this test, fails it, and returns 0.
            If _localConfig.MainVersion < _serverConfig.MainVersion Then
                VerStr = _serverConfig.MainVersion.ToString
                Return 1 'if have new version for update
            End If
        Else
            'First-time use
            DownloadUpdater()
            If My.Application.Info.Version < _serverConfig.MainVersion Then
                VerStr = _serverConfig.MainVersion.ToString
                Return 1 'if have new version for update
            End If

        End If

        Return 0 'No update information is available
    End Function

    Private Sub DownloadUpdater()
        Dim client As New WebClient

        Try
            Dim newUpdaterFileName As String = Path.Combine(Application.StartupPath, "Updater.exe")
            Dim tempUpdaterFileName As String = newUpdaterFileName & ".tmp"
            ' The file downloads to a .tmp name first, so a failed download leaves the existing
            ' Updater.exe in place.
            client.DownloadFile(New Uri(_updateUrl & "Updater.exe"), tempUpdaterFileName)
            File.Delete(newUpdaterFileName)
            File.Move(tempUpdaterFileName, newUpdaterFileName)
        Catch ex As Exception
            ' Errors are only shown and never passed back, so CheckUpdate goes on to compare
            ' versions.
            MsgBox(Class_LanguageString.LangConv("Class_Update", "1902", "") + ex.Message, MsgBoxStyle.Critical, Class_LanguageString.LangConv("Class_Update", "1901", ""))
        Finally
            client.Dispose()
        End Try
    End Sub

End Class
