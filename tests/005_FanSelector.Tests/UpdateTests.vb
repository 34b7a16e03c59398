Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports Mono.Data.Sqlite
Imports Xunit

''' <summary>
''' Check for updates (J19) against the local stand-in update server (stubs/WebUpdate), which the
''' setting WU_ServiceURL points at: no update, and an update of the fan database that is
''' downloaded and reloads the product groups.
''' </summary>
Public Class UpdateTests
    Implements IDisposable

    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "webupdate-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly Server As Process

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test gets its own folder, server process
    ''' and port.
    ''' </summary>
    Public Sub New()
        Directory.CreateDirectory(Folder)
        ' Binding a listener to port 0 lets the system choose a free port, which is then released
        ' so the Python server can bind it.
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Dim port As Integer = CType(listener.LocalEndpoint, IPEndPoint).Port
        listener.Stop()
        Server = Process.Start(New ProcessStartInfo("python3", String.Format("""{0}"" ""{1}"" {2}", Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "webupdate_server.py"), Folder, port)) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' Waits for the server's first line of output, so the program is not pointed at it before
        ' it has started.
        Server.StandardOutput.ReadLine()
        Program.Start()
        Program.Settings("WU_ServiceURL") = "http://127.0.0.1:" & port & "/"
        ' A fixed old date: the unreachable test expects it unchanged, and a successful check
        ' moves it to the current time.
        Program.Settings.WU_LastUpdate = New Date(2011, 1, 1)
    End Sub

    ''' <summary>
    ''' One test kills the server itself, so the kill is skipped when it has already exited. The
    ''' folder is deleted recursively with its published files.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If Not Server.HasExited Then Server.Kill()
        Server.WaitForExit()
        Directory.Delete(Folder, True)
    End Sub

    ''' <summary>
    ''' Returns the messages that the Modals helper captured during the check, in the order they
    ''' were shown.
    ''' </summary>
    Private Shared Function CheckForUpdates() As List(Of String)
        Dim main As frmMain = Program.Start()
        Dim modals As New Program.Modals
        modals.Run(Sub()
                       main.btnCheckUpdates.PerformClick()
                       ' Pumping stops only when the background update has finished and a message
                       ' has appeared, so a result shown while the update is still busy does not
                       ' end the wait.
                       Program.Pump(Function() Not main.WebUpdate.IsBusy AndAlso modals.Messages.Count > 0)
                   End Sub)
        Return modals.Messages
    End Function

    ''' <summary>
    ''' Flattens the rows of group buttons into their captions, in display order.
    ''' </summary>
    Private Shared Function ProductGroups() As String()
        Return Program.Forms.frmFanSizingProducts.pnlFanGroups.Controls.Cast(Of Control)().SelectMany(Function(row) row.Controls.Cast(Of Control)()).Select(Function(b) b.Text).ToArray()
    End Function

    <Fact>
    Public Sub NoUpdateLeavesTheProgramAsItIs()
        Assert.Equal({"Your program is up to date."}, CheckForUpdates())
        Assert.Equal({"BDB", "FDA", "ANA"}, ProductGroups())
        Assert.True(Program.Settings.WU_LastUpdate > Date.Now.AddMinutes(-5))
    End Sub

    <Fact>
    Public Sub UnreachableServiceIsReportedAndNothingChanges()
        ' With no server listening, the request fails and is reported as an incomplete update.
        Server.Kill()
        Server.WaitForExit()
        Dim messages As List(Of String) = CheckForUpdates()
        Assert.Single(messages)
        Assert.StartsWith("The update could not be completed: ", messages(0))
        Assert.Equal(New Date(2011, 1, 1), Program.Settings.WU_LastUpdate)
        Assert.Equal({"BDB", "FDA", "ANA"}, ProductGroups())
    End Sub

    <Fact>
    Public Sub UpdatedDatabaseIsDownloadedAndTheProductsReload()
        ' The service holds a newer fan database for the program's profile, with one more group.
        Dim database As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data", "ralvotro.dat")
        Dim original As String = database & ".before-update"
        File.Copy(database, original, True)
        ' The update is laid out under the profile key with the same relative path as the
        ' installed database.
        Dim update As String = Path.Combine(Folder, Program.Settings.WU_ProfileKey, "Data", "ralvotro.dat")
        Directory.CreateDirectory(Path.GetDirectoryName(update))
        File.Copy(database, update)
        Using connection As New SqliteConnection("Data Source=" & update & ";Version=3;")
            connection.Open()
            ' The new row copies its program mode and licence level from BDB, so it is offered
            ' under the same profile. The assertion below expects fOrder 9 to place it between FDA
            ' and ANA.
            Using command As New SqliteCommand("INSERT INTO tFanGroups (fFanGroupId, fFanGroupCategory, COMPILE, fOrder, fSelectionScreen, fFanType, fProgramMode, fLicenceLevel) SELECT 'BDX', 1, 1, 9, 'CENT', 'CENT', fProgramMode, fLicenceLevel FROM tFanGroups WHERE fFanGroupId = 'BDB'", connection)
                command.ExecuteNonQuery()
            End Using
        End Using
        ' Published a while ago, before the checks below.
        File.SetLastWriteTime(update, Date.Now.AddMinutes(-1))
        ' The installed database is restored and the products are reloaded even when an assertion
        ' fails, so later tests see the original three groups.
        Try
            Assert.Equal({"1 file(s) updated."}, CheckForUpdates())
            Assert.Equal({"BDB", "FDA", "BDX", "ANA"}, ProductGroups())
            ' Nothing changed since: the next check finds nothing.
            Assert.Equal({"Your program is up to date."}, CheckForUpdates())
        Finally
            File.Copy(original, database, True)
            File.Delete(original)
            Program.Forms.frmFanSizingProducts.ReloadProducts()
        End Try
    End Sub

End Class
