Imports System.ComponentModel
Imports System.IO
Imports System.Net

''' <summary>
''' Web update: asks the update service (setting WU_ServiceURL) which files of the program's
''' folder have changed for a profile since the last update (setting WU_LastUpdate), downloads
''' them into place and raises OnComplete.
''' The service answers GET {WU_ServiceURL}?profile={key}&amp;since={yyyyMMddHHmmss} with one relative
''' file path a line, and serves each file at {WU_ServiceURL}files/{profile}/{path}; a profile key
''' "A;B" asks for both profiles A and B. Requests carry WU_Username/WU_Password and the e-mail.
''' </summary>
Public Class clsWU

    Public Event OnComplete(ByVal WasUpdated As Boolean)

    Private ReadOnly Email As String
    Private ReadOnly Settings As System.Configuration.ApplicationSettingsBase
    Private ReadOnly Silent As Boolean
    Private ReadOnly Owner As Object
    Private WithEvents Worker As BackgroundWorker
    Private ShowMessages As Boolean

    ''' <param name="Silent">True: no message is shown for a check, whatever Update is asked.</param>
    ''' <param name="Owner">The window messages are shown over (Nothing: the active window).</param>
    Public Sub New(ByVal Email As String, ByVal Settings As System.Configuration.ApplicationSettingsBase, ByVal Silent As Boolean, ByVal Owner As Object)
        Me.Email = Email
        Me.Settings = Settings
        Me.Silent = Silent
        Me.Owner = Owner
    End Sub

    ''' <summary>True while a check or download runs.</summary>
    Public ReadOnly Property IsBusy() As Boolean
        Get
            Return Worker IsNot Nothing AndAlso Worker.IsBusy
        End Get
    End Property

    ''' <summary>
    ''' Checks for updates in the background. OnComplete is raised on the calling thread when done.
    ''' ShowMessages reports the outcome (up to date, updated, or the error) in a message box.
    ''' </summary>
    Public Sub Update(ByVal ProfileKey As String, ByVal ShowMessages As Boolean)
        If IsBusy Then Return
        Me.ShowMessages = ShowMessages And Not Silent
        Worker = New BackgroundWorker()
        Worker.RunWorkerAsync(ProfileKey)
    End Sub

    Private Sub Worker_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles Worker.DoWork
        Dim since As Date = CDate(Settings("WU_LastUpdate"))
        Dim started As Date = Date.Now
        Dim updated As New List(Of String)
        Using client As New WebClient()
            client.Credentials = New NetworkCredential(CStr(Settings("WU_Username")), CStr(Settings("WU_Password")))
            client.Headers.Add("From", Email)
            Dim baseUrl As String = CStr(Settings("WU_ServiceURL"))
            If Not baseUrl.EndsWith("/") Then baseUrl &= "/"
            Dim list As String = client.DownloadString(baseUrl & "?profile=" & Uri.EscapeDataString(CStr(e.Argument)) & "&since=" & since.ToString("yyyyMMddHHmmss"))
            For Each line As String In list.Split(New Char() {ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
                ' Each line is "profile/relative path".
                Dim relative As String = line.Trim().Replace("\"c, "/"c)
                Dim target As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, relative.Substring(relative.IndexOf("/"c) + 1)))
                Directory.CreateDirectory(Path.GetDirectoryName(target))
                client.DownloadFile(baseUrl & "files/" & relative, target & ".download")
                If File.Exists(target) Then File.Delete(target)
                File.Move(target & ".download", target)
                updated.Add(relative)
            Next
        End Using
        Settings("WU_LastUpdate") = started
        e.Result = updated
    End Sub

    Private Sub Worker_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles Worker.RunWorkerCompleted
        If e.Error IsNot Nothing Then
            RaiseEvent OnComplete(False)
            If ShowMessages Then Show(clsLanguageEngine.Lang("dlgUpdateFailed", "The update could not be completed: ") & e.Error.Message)
            Return
        End If
        Dim updated As List(Of String) = CType(e.Result, List(Of String))
        RaiseEvent OnComplete(updated.Count > 0)
        If ShowMessages Then
            If updated.Count > 0 Then
                Show(String.Format(clsLanguageEngine.Lang("dlgUpdated", "{0} file(s) updated."), updated.Count))
            Else
                Show(clsLanguageEngine.Lang("dlgNoUpdates", "Your program is up to date."))
            End If
        End If
    End Sub

    Private Sub Show(ByVal Text As String)
        MessageBox.Show(TryCast(Owner, IWin32Window), Text)
    End Sub

End Class
