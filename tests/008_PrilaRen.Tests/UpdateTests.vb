Imports System.IO
Imports Xunit

''' <summary>
''' The program update check and the collection download, against a local FTP server (Debian's
''' python3-pyftpdlib) on 127.0.0.1, where the settings file's LocalServer points.
''' </summary>
Public Class UpdateTests
    Implements IDisposable

    ''' <summary>
    ''' Each test instance gets its own FTP root folder, named with a GUID in "N" form (32 hex
    ''' digits). The server serves it, and Dispose deletes it.
    ''' </summary>
    Private ReadOnly m_Root As String = Path.Combine(Path.GetTempPath(), "PrilaRenFtp" & Guid.NewGuid().ToString("N"))
    Private ReadOnly m_Server As Process
    ''' <summary>
    ''' Holds the text of every message box the timer has answered. Failing asserts print it joined
    ''' with " | " to show which dialogs appeared.
    ''' </summary>
    Private ReadOnly m_Messages As New List(Of String)
    ''' <summary>
    ''' A Windows Forms timer ticks only while a message loop runs. That is why the waiting loops
    ''' call Application.DoEvents, and a modal message box also keeps it ticking.
    ''' </summary>
    Private WithEvents m_Answer As New Timer With {.Interval = 100}

    Public Sub New()
        ' The settings file is beside the program (this test's output folder), not the test host; the
        ' server addresses are read from it as the program's globals do at its start.
        g_CFGFile = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "PrilaRen.CFG")
        g_LocalServer = Class_Function.GetSettingStr("OPTIONS", "LocalServer", "", g_CFGFile)
        Assert.Equal("127.0.0.1", g_LocalServer)
        ' The URL paths mirror the two folders created below, so "/MZFanSel/Customer/" is
        ' m_Root\MZFanSel\Customer on disk.
        g_LocalServerURL_Customer = "FTP://" & g_LocalServer_IDPass & "@" & g_LocalServer & "/MZFanSel/Customer/"
        g_LocalServer_DBFile = "FTP://" & g_LocalServer_IDPass & "@" & g_LocalServer & "/AlronoFanData/AlronoFan.db"
        Directory.CreateDirectory(Path.Combine(m_Root, "MZFanSel", "Customer"))
        Directory.CreateDirectory(Path.Combine(m_Root, "AlronoFanData"))
        ' Expects the "user:password" form: element 0 is passed to the server script as the user
        ' and element 1 as the password.
        Dim user() As String = CStr(g_LocalServer_IDPass).Split(":"c)
        ' The script is found three folders above the output folder. Its arguments are the root,
        ' user and password, separated by spaces.
        m_Server = Process.Start(New ProcessStartInfo("/usr/bin/python3", Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "ftpserver.py") & " " & m_Root & " " & user(0) & " " & user(1)) With {.UseShellExecute = False, .RedirectStandardError = True})
        ' Polls port 21 every 100 ms for up to 10 s. The first connection that opens ends the
        ' wait; on timeout the constructor continues and the tests fail at their first FTP call.
        Dim until As DateTime = DateTime.Now.AddSeconds(10)
        Do
            Try
                Using c As New Net.Sockets.TcpClient("127.0.0.1", 21)
                End Using
                Exit Do
            Catch ex As Net.Sockets.SocketException
                Threading.Thread.Sleep(100)
            End Try
        Loop While DateTime.Now < until
        ' Started only after the server is listening, so no dialog is answered before a test runs.
        m_Answer.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_Answer.Stop()
        ' Waiting for the server to exit before the delete means it no longer has the root folder
        ' in use.
        m_Server.Kill()
        m_Server.WaitForExit()
        Directory.Delete(m_Root, True)
    End Sub

    Private Sub m_Answer_Tick(sender As Object, e As EventArgs) Handles m_Answer.Tick
        ' ToList takes a copy first, because clicking or closing a form changes
        ' Application.OpenForms during the loop.
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f.GetType().Name <> "MessageBoxForm" Then Continue For
            m_Messages.Add(ProgramTests.MessageText(f))
            ' The "&" mnemonic marker is removed before comparing. With OK or Yes pressed, every
            ' question takes its affirmative path; a box with neither is just closed.
            Dim ok As Button = f.Controls.OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = "OK" OrElse b.Text.Replace("&", "") = "Yes")
            If ok IsNot Nothing Then ok.PerformClick() Else f.Close()
        Next
    End Sub

    Private Sub ServeVersion(ByVal MainVersion As String)
        ' Each call overwrites version.xml in the Customer folder with the given MainVersion.
        File.WriteAllText(Path.Combine(m_Root, "MZFanSel", "Customer", "version.xml"),
            "<?xml version=""1.0""?><Update><MainVersion>" & MainVersion & "</MainVersion><UpdaterVersion>1.0.0.0</UpdaterVersion></Update>")
    End Sub

    <Fact>
    Public Sub UpdateCheckFindsNoneNewerThenANewerVersion()
        Dim ver As String = ""
        ServeVersion("0.9.0.0")
        Assert.Equal(0, New Class_Update().CheckUpdate(ver, 0))
        ServeVersion("99.1.0.0")
        Assert.Equal(1, New Class_Update().CheckUpdate(ver, 0))
        Assert.Equal("99.1.0.0", ver)
    End Sub

    <Fact>
    Public Sub UpdateCheckWithoutVersionFileFails()
        ' A fresh root has no version.xml, so the check returns -1.
        Assert.Equal(-1, New Class_Update().CheckUpdate("", 0))
    End Sub

    <Fact>
    Public Sub NewerCollectionIsDownloadedAndSwappedIn()
        Dim local As String = Path.Combine(m_Root, "local.db")
        File.WriteAllText(local, "old")
        ' Back-dated ten days so the server's copy, written just now, has the later stamp.
        File.SetLastWriteTime(local, DateTime.Now.AddDays(-10))
        File.WriteAllText(Path.Combine(m_Root, "AlronoFanData", "AlronoFan.db"), "newer collection")
        Dim stamp As DateTime
        Assert.Equal(0, Class_Function.GetFTPFileStamp(g_LocalServer_DBFile, stamp))
        Assert.True(stamp > File.GetLastWriteTime(local))
        Dim size As Long = Class_Function.GetFTPFileSize(g_LocalServer_DBFile)
        ' 16 is the length of "newer collection".
        Assert.True(size = 16, String.Join(" | ", m_Messages))

        Dim keepSystem As String = g_SystemDefaultDB, keepUser As String = g_UserDefaultDB
        g_SystemDefaultDB = local
        g_UserDefaultDB = local
        ' The globals are pointed at the local file and the local network, and the Finally block
        ' restores them for the other tests.
        g_LocalNetwork = True
        Try
            Dim main As New FanSelMain
            main.MenuItem_DBUpdate.PerformClick()
            Dim until As DateTime = DateTime.Now.AddSeconds(20)
            ' Pumps messages so the timer can answer dialogs, until the file content is replaced
            ' or 20 s pass.
            Do While File.ReadAllText(local) <> "newer collection" AndAlso DateTime.Now < until
                Application.DoEvents()
                Threading.Thread.Sleep(20)
            Loop
            Assert.Equal("newer collection", File.ReadAllText(local))
        Finally
            g_SystemDefaultDB = keepSystem
            g_UserDefaultDB = keepUser
            g_LocalNetwork = False
        End Try
    End Sub

    <Fact>
    Public Sub DownloadedCollectionIsReadIntoTheStatusBar()
        ' The program's collection named as MyGlobal names it ("\" before the file name), opened as the
        ' program's start opens it; the server's copy newer, one checked product fewer, another serial.
        Dim dir As String = Path.Combine(m_Root, "data")
        ProgramTests.CopyScripts(dir)
        Dim local As String = dir & "\MZFan.db", err As New Text.StringBuilder(4000), name As New Text.StringBuilder(4000)
        Dim served As String = Path.Combine(m_Root, "AlronoFanData", "AlronoFan.db")
        Assert.Equal(0, Class_MZProduct.SET_DBPATHNAME(Path.Combine(dir, "MZFan.db"), err))
        File.Copy(Path.Combine(dir, "MZFan.db"), served)
        Assert.Equal(0, Class_MZProduct.SET_DBPATHNAME(served, err))
        ' Deleting one product and changing DB_ID makes the served copy distinguishable. The
        ' expected "5" and serial can come only from it.
        Class_MZProduct.EXEC_CMD(1, "delete from FanInfo where [ProductName]='NVP-450-EC'", name, err)
        Class_MZProduct.EXEC_CMD(1, "update DBINFO set [VALUE]='DB-2027-01-15' where [NAME]='DB_ID'", name, err)
        File.SetLastWriteTime(Path.Combine(dir, "MZFan.db"), DateTime.Now.AddDays(-10))
        Dim keepSystem As String = g_SystemDefaultDB, keepUser As String = g_UserDefaultDB, keepCurrent As String = g_CurrentDBName
        g_SystemDefaultDB = local
        g_UserDefaultDB = local
        g_LocalNetwork = True
        Try
            Assert.Equal(0, Class_MZProduct.SET_DBPATHNAME(local, err))
            Class_MZProduct.GET_CURRENT_DBNAME(name, err)
            ' The current collection name is recorded as the program's start does, before the form
            ' is built.
            g_CurrentDBName = name.ToString()
            Dim main As New FanSelMain
            main.MenuItem_DBUpdate.PerformClick()
            Dim until As DateTime = DateTime.Now.AddSeconds(20)
            Do While main.BottomTip_count.Text <> "5" AndAlso DateTime.Now < until
                Application.DoEvents()
                Threading.Thread.Sleep(20)
            Loop
            Assert.True("5" = main.BottomTip_count.Text, String.Join(" | ", m_Messages))
            Assert.Equal("DB serial No.=DB-2027-01-15", main.BottomTip_DBSNo.Text)
        Finally
            g_SystemDefaultDB = keepSystem
            g_UserDefaultDB = keepUser
            g_CurrentDBName = keepCurrent
            g_LocalNetwork = False
            ' Reopens the output folder's data\MZFan.db, since the temporary collection goes with
            ' m_Root in Dispose.
            Class_MZProduct.SET_DBPATHNAME(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data", "MZFan.db"), err)
        End Try
    End Sub
End Class
