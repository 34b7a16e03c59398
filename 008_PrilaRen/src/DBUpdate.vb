Imports System.Net
Imports System.IO
Public Class DBUpdate

    Private WithEvents m_webClient As New WebClient
    Dim m_ServerDBFileSize As Long = 0

    Private Sub Button_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_OK.Click
        ' The current database is removed first so that the temporary download can take over its
        ' name.
        System.IO.File.Delete(g_SystemDefaultDB)
        Rename(g_SystemDefaultDB & "Tmp", g_SystemDefaultDB)
        DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub webClient_DownloadProgressChanged(ByVal sender As Object, ByVal e As System.Net.DownloadProgressChangedEventArgs) Handles m_webClient.DownloadProgressChanged

        FanSelMain.BottomTip_Hint.Text = "Product collection downloading...(" & e.BytesReceived & " " & Class_LanguageString.LangConv("DBUpdate", "2201", "") & " " & m_ServerDBFileSize & ")"
        FanSelMain.PGB_Download.Visible = True
        ' The percentage comes from bytes received over the size read from the server; for
        ' example, 512000 of 1024000 bytes gives 50.
        FanSelMain.PGB_Download.Value = e.BytesReceived / m_ServerDBFileSize * 100
        FanSelMain.BottomTip_Total.Text = FanSelMain.PGB_Download.Value & "%"

    End Sub

    Private Sub webClient_DownloadFileCompleted(ByVal sender As Object, ByVal e As ComponentModel.AsyncCompletedEventArgs) Handles m_webClient.DownloadFileCompleted
        If IsNothing(e.Error) Then
            Dim tmpfileinfo As New FileInfo(g_SystemDefaultDB & "Tmp")
            ' The download is checked only by byte count against the size fetched before it
            ' started; a mismatch discards the temporary file and closes without OK.
            If tmpfileinfo.Length <> m_ServerDBFileSize Then
                MsgBox("Download file verification failed, please download again!")
                tmpfileinfo.Delete()
                Me.Close()
                Return
            End If
            Label_Info.Text = Class_LanguageString.LangConv("DBUpdate", "2200", "")
            Button_OK.Enabled = True

            ' On success the swap happens here directly, and DialogResult OK tells the caller that
            ' the database was replaced.
            System.IO.File.Delete(g_SystemDefaultDB)
            Rename(g_SystemDefaultDB & "Tmp", g_SystemDefaultDB)
            DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()

        Else
            MsgBox("File download error! (" & e.Error.Message & ")")
            ' After an error, the partial temporary file is deleted and the existing database is
            ' left as it was.
            System.IO.File.Delete(g_SystemDefaultDB & "Tmp")
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Returns -1 when no allowed source is reachable or the server stamp can't be read, 0 when the
    ''' local file is as new or newer, and 1 when the server copy is newer. g_UpdateFrom 0 tries
    ''' local then remote, 1 allows only local, and 2 allows only remote.
    ''' </summary>
    Public Function DBUpdateCheck() As Integer
        Dim result As Integer
        Dim sourcefile As String

        Dim destinfo As FileInfo = New FileInfo(g_SystemDefaultDB)

        sourcefile = ""
        Select Case g_UpdateFrom
            Case 0
                If g_LocalNetwork Then
                    sourcefile = g_LocalServer_DBFile
                ElseIf g_RemoteNetwork Then
                    sourcefile = g_RemoteServer_DBFile
                Else
                    Return -1
                End If
            Case 1
                If g_LocalNetwork Then
                    sourcefile = g_LocalServer_DBFile
                Else
                    Return -1
                End If
            Case 2
                If g_RemoteNetwork Then
                    sourcefile = g_RemoteServer_DBFile
                Else
                    Return -1
                End If
        End Select
        ' Any other g_UpdateFrom value leaves sourcefile empty, and the stamp is still requested
        ' with it.
        Dim timestamp As DateTime

        result = Class_Function.GetFTPFileStamp(sourcefile, timestamp)
        If result < 0 Then
            Return -1
        End If

        ' If the local file was written after the server stamp, or at the same moment, no update
        ' is needed.
        If (destinfo.LastWriteTime >= timestamp) Then Return 0
        Return 1

    End Function

    Private Sub DownloadDBFile(ByVal ServerFileURL As String)
        Try
            ' A temporary file left from an earlier attempt is removed before the new size is read
            ' and the download starts.
            System.IO.File.Delete(g_SystemDefaultDB & "Tmp")
            m_ServerDBFileSize = Class_Function.GetFTPFileSize(ServerFileURL)
            ' The download runs asynchronously, so this returns at once, and the progress and
            ' completion handlers take over.
            m_webClient.DownloadFileAsync(New Uri(ServerFileURL), g_SystemDefaultDB & "Tmp")
        Catch ex As Exception
            MsgBox(Class_LanguageString.LangConv("Updater", "2012", "") & ex.Message, MsgBoxStyle.Critical, Class_LanguageString.LangConv("Updater", "2013", ""))
            Me.Close()
        End Try

    End Sub

    Public Sub New()
        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。

    End Sub

    Private Sub DBUpdate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = Class_LanguageString.LangConv("DBUpdate", "2202", "")
        Button_OK.Text = Class_LanguageString.LangConv("DBUpdate", "2203", "")

        ' Uses the same source rules as DBUpdateCheck, but when no permitted network is available
        ' nothing is downloaded and the form stays open.
        Select Case g_UpdateFrom
            Case 0
                If g_LocalNetwork Then
                    DownloadDBFile(g_LocalServer_DBFile)
                ElseIf g_RemoteNetwork Then
                    DownloadDBFile(g_RemoteServer_DBFile)
                End If
            Case 1
                If g_LocalNetwork Then
                    DownloadDBFile(g_LocalServer_DBFile)
                End If
            Case 2
                If g_RemoteNetwork Then
                    DownloadDBFile(g_RemoteServer_DBFile)
                End If
        End Select
    End Sub
End Class
