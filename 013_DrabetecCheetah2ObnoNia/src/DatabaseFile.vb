Imports System.IO
Imports Mono.Data.Sqlite

''' <summary>
''' The fan database on SQLite. The schema and data ship as SQL scripts in this library
''' (Data\ralvotro.schema.sql, Data\ralvotro.data.sql); the database file is made from them the
''' first time its connection string is asked for and the file is missing.
''' </summary>
Public NotInheritable Class DatabaseFile

    Private Shared ReadOnly Made As New HashSet(Of String)

    ''' <summary>
    ''' Turns a connection string (SQLite, or the program's older one with a provider and password)
    ''' into an SQLite one on the same Data Source, and makes that file when it is missing.
    ''' </summary>
    Public Shared Function Prepare(ByVal ConnectionString As String) As String
        Dim path As String = DataSource(ConnectionString)
        SyncLock Made
            If Not Made.Contains(path) AndAlso Not File.Exists(path) Then Create(path)
            Made.Add(path)
        End SyncLock
        Return "Data Source=" & path & ";Version=3;"
    End Function

    ''' <summary>
    ''' The file named by Data Source, with |DataDirectory| taken as the AppDomain's DataDirectory
    ''' (or the program's folder) and either slash taken as this system's separator.
    ''' </summary>
    Public Shared Function DataSource(ByVal ConnectionString As String) As String
        Dim builder As New System.Data.Common.DbConnectionStringBuilder()
        builder.ConnectionString = ConnectionString
        Dim value As String = CStr(builder("Data Source"))
        Dim dataDirectory As String = TryCast(AppDomain.CurrentDomain.GetData("DataDirectory"), String)
        If String.IsNullOrEmpty(dataDirectory) Then dataDirectory = AppDomain.CurrentDomain.BaseDirectory
        value = value.Replace("|DataDirectory|", dataDirectory.TrimEnd("\"c, "/"c) & "/")
        value = value.Replace("\"c, System.IO.Path.DirectorySeparatorChar).Replace("/"c, System.IO.Path.DirectorySeparatorChar)
        Return System.IO.Path.GetFullPath(value)
    End Function

    ''' <summary>
    ''' Makes the database file from the scripts. It is built under a temporary name and moved into
    ''' place, so a failed run leaves no half-made database.
    ''' </summary>
    Public Shared Sub Create(ByVal path As String)
        Directory.CreateDirectory(System.IO.Path.GetDirectoryName(path))
        Dim work As String = path & ".new"
        If File.Exists(work) Then File.Delete(work)
        SqliteConnection.CreateFile(work)
        Using connection As New SqliteConnection("Data Source=" & work & ";Version=3;")
            connection.Open()
            Using transaction As SqliteTransaction = connection.BeginTransaction()
                For Each name As String In New String() {"ralvotro.schema.sql", "ralvotro.data.sql"}
                    Using command As New SqliteCommand(Script(name), connection, transaction)
                        command.ExecuteNonQuery()
                    End Using
                Next
                transaction.Commit()
            End Using
        End Using
        File.Move(work, path)
    End Sub

    Private Shared Function Script(ByVal name As String) As String
        Using stream As Stream = GetType(DatabaseFile).Assembly.GetManifestResourceStream("Drabetec.Cheetah2.ObnoNia." & name)
            Using reader As New StreamReader(stream)
                Return reader.ReadToEnd()
            End Using
        End Using
    End Function
End Class
