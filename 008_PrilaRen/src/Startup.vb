' Shows a splash form that prepares the program before the main window appears. Load sets
' language, database path and wait cursor, and may run a serial check for the Admin build. Shown
' starts a 100 ms timer and a background worker. The worker checks the network and may hand off to
' Updater.exe. It then opens the product database and loads types, reporting steps 10–40 that
' ProgressChanged turns into status text. Completion waits until the timer has counted at least
' 2000 ms, then closes the form.
Imports System.Threading
Imports System.Text
Imports PrilaRen.Class_LanguageString
Imports System.Net
Imports System.Net.NetworkInformation
Public Class Startup
    ''' <summary>
    ''' Milliseconds counted by Timer_Delay ticks since Startup_Shown. The completion handler spins
    ''' until it reaches 2000, so the splash stays up at least about two seconds.
    ''' </summary>
    Private m_ElapsedTime As Long = 0
    ''' <summary>
    ''' Must run before anything calls LangConv or sets Me.Cursor, because it fixes g_language and
    ''' g_WaitCursor.
    ''' </summary>
    Private Sub GloabalInitial()
        Dim tmpTempFile As String
        '----------------------程序初始化-------------------------------
        If g_language = "NotSet" Then
            ' Only LCID 2052 selects "CH"; every other culture falls back to "EN". An explicit
            ' setting other than "NotSet" is never overridden.
            If Thread.CurrentThread.CurrentCulture.LCID = 2052 Then
                g_language = "CH"
            Else
                g_language = "EN"
            End If
        End If
        '-------------------完成多国语言初始化-------------------------
        '-------------------采用非缺省值初始化数据库路径--------------
        If InStr(g_UserDefaultDB, ".\") > 0 Then
            ' The path is resolved against the startup folder. For example, ".\db\fan.mdb" becomes the startup folder
            ' followed by "\db\fan.mdb".
            g_UserDefaultDB = System.IO.Path.GetFullPath(System.IO.Path.Combine(Application.StartupPath, g_UserDefaultDB))
        End If
        ' "\\LocalDefault" is a marker value that is replaced by the system default database path.
        If g_UserDefaultDB = "\\LocalDefault" Then
            g_UserDefaultDB = g_SystemDefaultDB
        End If
        ' The animated cursor is written to a fixed temp file name, then loaded from disk. If the
        ' resource write fails, g_WaitCursor keeps whatever value it already had.
        tmpTempFile = System.IO.Path.GetTempPath & "wait"
        If Class_Function.WriteEmbeddedResourceToFile("PrilaRen.FANRUN.ani", tmpTempFile) = True Then
            g_WaitCursor = Class_Function.LoadAniCursor(tmpTempFile)
        End If
    End Sub
    Private Sub Startup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GloabalInitial()

        ' GloabalInitial has already run, so the wait cursor and language are ready here.
        Me.Cursor = g_WaitCursor
        Me.Text = Class_LanguageString.LangConv("FanSelMain", "0001", "")
        Me.Label_Title.Text = Me.Text
        Me.Label_Ver.Text = "Ver. " & Application.ProductVersion
        '------------------------------------------------------------------
        '-------------------过渡版本，允许管理员使用某个版本时进行SN校验--------
        If g_VerType = "Admin" Then
            ' The check runs only while Verify/NotDisplay is "False", which is also the default
            ' when the key is missing. Any other value downgrades the session to "Customer".
            If Class_Function.GetSettingStr("Verify", "NotDisplay", "False", g_CFGFile) = "False" Then
                Dim tmpDBSN As String
                Dim tmpCPUSN As String
                Dim tmpRevCPUSN As String
                tmpDBSN = Class_Function.GetSettingStr("Verify", "SN", "", g_CFGFile)
                tmpCPUSN = Class_Function.GetCPUID()
                ' The stored SN must decrypt to the CPU ID written backwards. For example, a CPU
                ' ID "ABC123" needs a decrypted SN of "321CBA". Any mismatch, including an empty
                ' SN, opens the verification dialog modally before the form shows.
                tmpRevCPUSN = StrReverse(tmpCPUSN)
                If Class_Function.DecryptDes(tmpDBSN, "YOUR_DES_KEY", "YOUR_DES_IV") <> tmpRevCPUSN Then
                    Dialog_SNVerify.ShowDialog()
                End If
            Else
                g_VerType = "Customer"
            End If
        End If
    End Sub

    Private Sub Startup_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' The timer starts before the worker, so m_ElapsedTime measures time since the form was
        ' shown, in 100 ms steps.
        Timer_Delay.Interval = 100
        Timer_Delay.Start()
        Try
            ' If starting the worker throws, the message is shown and End terminates the whole
            ' process.
            BGW_Prepare.RunWorkerAsync()
        Catch ex As Exception
            'Show error message to user
            MsgBox(ex.Message)
            End
        End Try
    End Sub

    ''' <summary>
    ''' Sets g_LocalNetwork and g_RemoteNetwork, which both the update methods and ProgressChanged
    ''' step 20 read. Any exception is treated as no connection.
    ''' </summary>
    Private Sub NetWorkCheck()
        Dim tmpAddress As Uri
        Dim tmpRemoteAddress As Uri
        Dim tmpWebClient As New WebClient
        Dim tmpPingSender As Ping = New Ping()
        ' Any version type other than "Admin" uses the Customer URLs.
        If g_VerType = "Admin" Then
            tmpAddress = New Uri(g_LocalServerURL_Admin & "version.xml")
            tmpRemoteAddress = New Uri(g_RemoteServerURL_Admin & "version.xml")
        ElseIf g_VerType = "Customer" Then
            tmpAddress = New Uri(g_LocalServerURL_Customer & "version.xml")
            tmpRemoteAddress = New Uri(g_RemoteServerURL_Customer & "version.xml")
        Else
            tmpAddress = New Uri(g_LocalServerURL_Customer & "version.xml")
            tmpRemoteAddress = New Uri(g_RemoteServerURL_Customer & "version.xml")
        End If
        '---------------------检查是否能连接局域网版本 ---------------------------
        Try
            ' Pings g_LocalServer with a 2000 ms timeout. Only a Success reply counts as local
            ' network.
            If tmpPingSender.Send(g_LocalServer, 2000).Status = IPStatus.Success Then
                g_LocalNetwork = True
            Else
                g_LocalNetwork = False
            End If
        Catch ex As Exception
            g_LocalNetwork = False
        End Try
        '---------------------检查是否能连接外网版本 ---------------------------
        Try
            ' The remote check counts as reachable only if version.xml downloads without an
            ' exception. The content is discarded.
            tmpWebClient.DownloadString(tmpRemoteAddress)
            g_RemoteNetwork = True
        Catch ex As Exception
            g_RemoteNetwork = False
        End Try
        tmpWebClient.Dispose()
        tmpPingSender.Dispose()
    End Sub
    '-----------询问用户是否要更新，不询问使用哪个UpdateFrom------------
    Private Sub UpdateAutoSelect()
        Dim tmpSerialNo As String
        Dim tmpClassUpdate As Class_Update = New Class_Update
        tmpSerialNo = ""
        '--------只有网络连接正常，才能更新，否则只能通过更新程序进行手动更新-------
        If g_LocalNetwork Then
            ' A return of 1 from CheckUpdate is the only case that offers an update. The prompt
            ' shows tmpSerialNo after a "V".
            If tmpClassUpdate.CheckUpdate(tmpSerialNo, 0) = 1 Then
                If MsgBox(Class_LanguageString.LangConv("FanSelMain", "0033", "") & "V" & tmpSerialNo, MsgBoxStyle.YesNo + MsgBoxStyle.Information, Class_LanguageString.LangConv("FanSelMain", "0034", "")) = MsgBoxResult.Yes Then
                    If g_VerType = "Admin" Then
                        ' After Yes, End terminates this program so Updater.exe can replace it. If
                        ' g_VerType is neither Admin nor Customer, no updater starts, but the
                        ' program still ends.
                        System.Diagnostics.Process.Start(System.IO.Path.Combine(Application.StartupPath, "Updater.exe"), "Admin")
                    ElseIf g_VerType = "Customer" Then
                        System.Diagnostics.Process.Start(System.IO.Path.Combine(Application.StartupPath, "Updater.exe"), "Customer")
                    End If
                    End
                End If
            End If
        ElseIf g_RemoteNetwork Then
            If tmpClassUpdate.CheckUpdate(tmpSerialNo, 1) = 1 Then
                If MsgBox(Class_LanguageString.LangConv("FanSelMain", "0033", "") & "V" & tmpSerialNo, MsgBoxStyle.YesNo + MsgBoxStyle.Information, Class_LanguageString.LangConv("FanSelMain", "0034", "")) = MsgBoxResult.Yes Then
                    If g_VerType = "Admin" Then
                        ' The "_Web" arguments select the remote source, matching CheckUpdate's
                        ' second argument 1.
                        System.Diagnostics.Process.Start(System.IO.Path.Combine(Application.StartupPath, "Updater.exe"), "Admin_Web")
                    ElseIf g_VerType = "Customer" Then
                        System.Diagnostics.Process.Start(System.IO.Path.Combine(Application.StartupPath, "Updater.exe"), "Customer_Web")
                    End If
                    End
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same as the local branch of UpdateAutoSelect, with no fallback to the remote server.
    ''' </summary>
    Private Sub UpdateFromLocal()
        Dim tmpSerialNo As String
        Dim tmpClassUpdate As Class_Update = New Class_Update
        tmpSerialNo = ""
        '--------只有网络连接正常，才能更新，否则只能通过更新程序进行手动更新-------
        If g_LocalNetwork Then
            If tmpClassUpdate.CheckUpdate(tmpSerialNo, 0) = 1 Then
                If MsgBox(Class_LanguageString.LangConv("FanSelMain", "0033", "") & "V" & tmpSerialNo, MsgBoxStyle.YesNo + MsgBoxStyle.Information, Class_LanguageString.LangConv("FanSelMain", "0034", "")) = MsgBoxResult.Yes Then
                    If g_VerType = "Admin" Then
                        System.Diagnostics.Process.Start(System.IO.Path.Combine(Application.StartupPath, "Updater.exe"), "Admin")
                    ElseIf g_VerType = "Customer" Then
                        System.Diagnostics.Process.Start(System.IO.Path.Combine(Application.StartupPath, "Updater.exe"), "Customer")
                    End If
                    End
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same as the remote branch of UpdateAutoSelect, but it runs even when the local server is
    ''' reachable.
    ''' </summary>
    Private Sub UpdateFromRemote()
        Dim tmpSerialNo As String
        Dim tmpClassUpdate As Class_Update = New Class_Update
        tmpSerialNo = ""
        '--------只有网络连接正常，才能更新，否则只能通过更新程序进行手动更新-------
        If g_RemoteNetwork Then
            If tmpClassUpdate.CheckUpdate(tmpSerialNo, 1) = 1 Then
                If MsgBox(Class_LanguageString.LangConv("FanSelMain", "0033", "") & "V" & tmpSerialNo, MsgBoxStyle.YesNo + MsgBoxStyle.Information, Class_LanguageString.LangConv("FanSelMain", "0034", "")) = MsgBoxResult.Yes Then
                    If g_VerType = "Admin" Then
                        System.Diagnostics.Process.Start(System.IO.Path.Combine(Application.StartupPath, "Updater.exe"), "Admin_Web")
                    ElseIf g_VerType = "Customer" Then
                        System.Diagnostics.Process.Start(System.IO.Path.Combine(Application.StartupPath, "Updater.exe"), "Customer_Web")
                    End If
                    End
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Runs on the worker thread. The progress values must match the cases in
    ''' BGW_Prepare_ProgressChanged, and 30 and 40 are reported even when update checking is off.
    ''' </summary>
    Private Sub BGW_Prepare_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BGW_Prepare.DoWork
        Dim tmpDBErr As StringBuilder
        Dim tmpCurrentDB As StringBuilder
        Dim tmpSerialNo As String
        Dim tmpClassUpdate As Class_Update = New Class_Update
        tmpSerialNo = ""
        ' The 4000-character buffers are handed to the Class_MZProduct calls, which fill them with
        ' the error text and the current database name.
        tmpDBErr = New StringBuilder(4000)
        tmpCurrentDB = New StringBuilder(4000)
        '-----------------------检查是否有更新----------------------------------------
        If g_AutoCheckUpdate = "True" Then
            sender.ReportProgress(10)
            NetWorkCheck()
            sender.ReportProgress(20)
            ' g_UpdateFrom 0, 1 or 2 selects the strategy. Any other value skips updating.
            If g_LocalNetwork Or g_RemoteNetwork Then
                Select Case g_UpdateFrom
                    Case 0 '---------从局域网自动询问更新-----------
                        UpdateAutoSelect()
                    Case 1 '---------从局域网自动更新----------
                        UpdateFromLocal()
                    Case 2 '---------从远程网络自动/后台更新-----------
                        UpdateFromRemote()
                End Select
            End If

        End If
        '----------------完成更新检查-------------------------
        sender.ReportProgress(30)
        ' A negative result means the path could not be set. The default button is Cancel, which
        ' ends the program; OK continues with whatever database is current.
        If Class_MZProduct.SET_DBPATHNAME(g_UserDefaultDB, tmpDBErr) < 0 Then
            If MsgBox(Class_LanguageString.LangConv("FanSelMain", "0026", "") & g_UserDefaultDB & Class_LanguageString.LangConv("FanSelMain", "0027", ""), MsgBoxStyle.DefaultButton2 + MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then
                End
            End If
        End If
        ' A negative result ends the program, showing the text the call put in tmpDBErr.
        If Class_MZProduct.GET_CURRENT_DBNAME(tmpCurrentDB, tmpDBErr) < 0 Then
            MsgBox(Class_LanguageString.LangConv("FanSelMain", "0028", "") & tmpDBErr.ToString)
            End
        Else
            g_CurrentDBName = tmpCurrentDB.ToString
            ' Admin counts with False and Customer with True. Any other type leaves
            ' g_TotalProducts unchanged before the negative check.
            If g_VerType = "Admin" Then
                g_TotalProducts = g_MZFan.GetProductsCount(False)
            ElseIf g_VerType = "Customer" Then
                g_TotalProducts = g_MZFan.GetProductsCount(True)
            End If
            g_DBSerialNo = g_MZFan.GetDBSerialNo()
            If g_TotalProducts < 0 Then
                MsgBox("Read collection file failure, Program will exit!!")
                End
            Else
                sender.ReportProgress(40)
                LoadAllTypes()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Raised on the UI thread, so it can update Label_Process directly.
    ''' </summary>
    Private Sub BGW_Prepare_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BGW_Prepare.ProgressChanged
        Select Case e.ProgressPercentage
            Case 10
                Label_Process.Text = Class_LanguageString.LangConv("Startup", "2300", "")
            Case 20
                ' At step 20, the text depends on the flags NetWorkCheck has just set.
                If Not g_LocalNetwork And Not g_RemoteNetwork Then
                    Label_Process.Text = "Network check failed, update is not available."
                Else
                    Label_Process.Text = Class_LanguageString.LangConv("Startup", "2301", "")
                End If
            Case 30
                Label_Process.Text = Class_LanguageString.LangConv("Startup", "2302", "")
            Case 40
                Label_Process.Text = Class_LanguageString.LangConv("Startup", "2303", "")
        End Select

    End Sub

    Private Sub BGW_Prepare_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BGW_Prepare.RunWorkerCompleted
        ' An exception thrown in DoWork arrives here, where it is shown and the process ends.
        If e.Error IsNot Nothing Then
            MsgBox(e.Error.Message, MsgBoxStyle.Critical)
            End
        End If
        ' The program ends here if g_MainWin has not been set by the time the worker finishes.
        If IsNothing(g_MainWin) Then
            MsgBox("Sorry, Program start failure, Please restart or contact administrator!", MsgBoxStyle.Critical)
            End
        End If
        ' Application.DoEvents lets Timer_Delay ticks run while this handler waits. Each tick adds
        ' 100 ms, so about 20 ticks after Shown the loop exits.
        While m_ElapsedTime < 2000
            Application.DoEvents()
        End While
        Me.Cursor = Cursors.Default
        Me.Close()
    End Sub

    ''' <summary>
    ''' Adds the configured interval rather than measuring real time, so slow ticks make the splash
    ''' last longer than 2000 ms.
    ''' </summary>
    Private Sub Timer_Delay_Tick(sender As Object, e As EventArgs) Handles Timer_Delay.Tick
        m_ElapsedTime += Timer_Delay.Interval
    End Sub
End Class
