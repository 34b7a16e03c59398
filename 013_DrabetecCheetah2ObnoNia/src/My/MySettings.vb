Namespace My

    ''' <summary>
    ''' The library's one setting, the connection string of the fan database. The program hands its
    ''' own setting on through OverrideConnectionString at start-up; without it the database is
    ''' Data\ralvotro.dat under the program's folder. Either way the string given to the adapters is
    ''' an SQLite one, and the database file is made from the shipped scripts when it is missing.
    ''' </summary>
    Public NotInheritable Class MySettings

        Private Shared ReadOnly defaultInstance As New MySettings
        Private Const DefaultConnectionString As String = "Data Source=|DataDirectory|\Data\ralvotro.dat"

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        Private _OverrideConnectionString As String
        Public Property OverrideConnectionString() As String
            Get
                Return _OverrideConnectionString
            End Get
            Set(ByVal value As String)
                _OverrideConnectionString = value
            End Set
        End Property

        Public ReadOnly Property ConnectionString() As String
            Get
                Return DatabaseFile.Prepare(If(String.IsNullOrEmpty(_OverrideConnectionString), DefaultConnectionString, _OverrideConnectionString))
            End Get
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleName()>
    Friend Module MySettingsProperty
        Friend ReadOnly Property Settings() As MySettings
            Get
                Return MySettings.Default
            End Get
        End Property
    End Module

End Namespace
