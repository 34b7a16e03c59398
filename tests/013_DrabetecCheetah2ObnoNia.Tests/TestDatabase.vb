Imports System.IO
Imports Drabetec.Cheetah2.ObnoNia

''' <summary>
''' Every test reads one database made from the shipped scripts in a new folder, as the program's
''' setting hands it on.
''' </summary>
Module TestDatabase
    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "obnonia-tests-" & Guid.NewGuid().ToString("N"))

    Sub Use()
        SyncLock Folder
            If String.IsNullOrEmpty(Global.Drabetec.Cheetah2.ObnoNia.My.MySettings.Default.OverrideConnectionString) Then
                Global.Drabetec.Cheetah2.ObnoNia.My.MySettings.Default.OverrideConnectionString = "Data Source=" & Path.Combine(Folder, "Data", "ralvotro.dat")
            End If
        End SyncLock
    End Sub

    Function NewFolder() As String
        Return Path.Combine(Path.GetTempPath(), "obnonia-tests-" & Guid.NewGuid().ToString("N"))
    End Function
End Module
