Imports Autofac
Imports Mono.Data.Sqlite
Imports Teltavel.Bl.CalculationServices.Services
Imports Teltavel.Model.Enums

' The business layer of the coil engine: registration, start and stop, shared helpers and the catalogue database.
Namespace Global.Teltavel.Bl

    ''' <summary>
    ''' GetContainer builds the Autofac container and stores it in InitService.Container, so it must
    ''' run before RealInit and RealDllRelease, which resolve the catalogue from that container.
    ''' </summary>
    Public NotInheritable Class IOCRegister
        Public Shared Function GetContainer(ByVal sPath As String) As IContainer
            Dim builder As New ContainerBuilder()
            ' The one mapper instance is handed to CatalogueDatabase's constructor whenever
            ' Autofac builds it.
            builder.RegisterInstance(GetMapper(sPath))
            ' SingleInstance makes RealInit's Open and RealDllRelease's Close act on the same
            ' object and connection; with a new object per Resolve, Close would find no connection
            ' to close.
            builder.RegisterType(Of CatalogueDatabase)().SingleInstance()
            builder.RegisterType(Of FluidPropertyService)().SingleInstance()
            ' Types registered without SingleInstance get a new object on every Resolve.
            builder.RegisterType(Of GeometryService)()
            builder.RegisterType(Of MaterialService)()
            builder.RegisterType(Of ManifoldService)()
            builder.RegisterType(Of FluidService)()
            builder.RegisterType(Of CoilsProjectService)()
            builder.RegisterType(Of CoilsProjectInitializerService)()
            builder.RegisterType(Of TermokarCalculationService)()
            builder.RegisterType(Of HeatRecoveryProjectService)()
            builder.RegisterType(Of HeatRecoveryProjectInitializerService)()
            Dim container As IContainer = builder.Build()
            InitService.Container = container
            Return container
        End Function

        Public Shared Function GetMapper(ByVal sPath As String) As DtoMapper
            Return New DtoMapper()
        End Function
    End Class

    ''' <summary>Maps a catalogue row onto a DTO by column and property name.</summary>
    Public Class DtoMapper
        ''' <summary>
        ''' Each column is copied to the property of T with the same name, converted with the
        ''' invariant culture, so an SQLite Int64 column can fill an Integer property; columns with
        ''' no matching property, and NULL values, leave the property at its default.
        ''' </summary>
        Public Function Map(Of T As New)(ByVal row As IDataRecord) As T
            Dim item As New T()
            For i As Integer = 0 To row.FieldCount - 1
                Dim prop = GetType(T).GetProperty(row.GetName(i))
                If prop IsNot Nothing AndAlso Not row.IsDBNull(i) Then prop.SetValue(item, Convert.ChangeType(row.GetValue(i), prop.PropertyType, Globalization.CultureInfo.InvariantCulture))
            Next
            Return item
        End Function
    End Class

    Public NotInheritable Class InitService
        Friend Shared Container As IContainer
        Public Shared Language As EC6Languages

        ''' <summary>Opens the catalogue (made from its SQL script when missing): 0, or -1 when it cannot be opened.</summary>
        Public Shared Function RealInit(ByVal sPath As String, ByVal iLng As EC6Languages) As Integer
            ' Language is stored before the catalogue is opened, so it stays set even when opening
            ' fails.
            Language = iLng
            Try
                ' When GetContainer has not run, Container is Nothing, and the exception from
                ' Resolve or from Open is caught, giving -1.
                Container.Resolve(Of CatalogueDatabase)().Open()
                Return 0
            Catch ex As Exception
                Return -1
            End Try
        End Function

        Public Shared Sub RealDllRelease()
            ' The Nothing check makes release harmless when GetContainer never ran.
            If Container IsNot Nothing Then Container.Resolve(Of CatalogueDatabase)().Close()
        End Sub
    End Class

    Public Module CalculationModule
        Public bLog As Boolean

        ''' <summary>The engine's settings: the application's appSettings, writable (DLLService.Init sets its paths here).</summary>
        Public ReadOnly Settings As New Specialized.NameValueCollection(Configuration.ConfigurationManager.AppSettings)

        ''' <summary>A number from the input array, with either decimal separator.</summary>
        Public Function ValS(ByVal s As String) As Double
            ' Commas become points before Val, so "3,5" gives 3.5. Val reads up to the first
            ' character it cannot parse, so "12abc" gives 12 and "" gives 0.
            If s Is Nothing Then Return 0
            Return Val(Replace(Trim(s), ",", "."))
        End Function

        ''' <summary>An unknown fluid type is taken as water.</summary>
        Public Function CoilsDll_FixTipoFluidoConst(ByVal iFluidType As EC6FluidTypes) As EC6FluidTypes
            ' Any value that is not a member of EC6FluidTypes falls back to FT_Water.
            If Not [Enum].IsDefined(GetType(EC6FluidTypes), iFluidType) Then Return EC6FluidTypes.FT_Water
            Return iFluidType
        End Function
    End Module

    ''' <summary>The catalogue: Catalogue.db in the installation folder, made from Database/Catalogue.sql beside the DLL.</summary>
    Public Class CatalogueDatabase
        Private ReadOnly _mapper As DtoMapper
        Private _connection As SqliteConnection

        Public Sub New(mapper As DtoMapper)
            _mapper = mapper
        End Sub

        ''' <summary>
        ''' The folder comes from the InstallationFolderPath setting, and the script from the
        ''' globalDLLPath setting, so both must be set before Open runs.
        ''' </summary>
        Public Sub Open()
            Dim folder As String = Settings("InstallationFolderPath")
            Dim dbFile As String = IO.Path.Combine(folder, "Catalogue.db")
            ' The file's existence is checked before opening because opening the connection
            ' creates the file.
            Dim isNew As Boolean = Not IO.File.Exists(dbFile)
            If isNew Then IO.Directory.CreateDirectory(folder)
            _connection = New SqliteConnection("Data Source=" & dbFile)
            _connection.Open()
            If isNew Then
                Dim script As String = IO.Path.Combine(Settings("globalDLLPath"), "Database", "Catalogue.sql")
                ' The whole script is passed as one command text.
                Using cmd As New SqliteCommand(IO.File.ReadAllText(script), _connection)
                    cmd.ExecuteNonQuery()
                End Using
            End If
        End Sub

        Public Sub Close()
            If _connection IsNot Nothing Then _connection.Close()
            ' Clearing the field makes a second Close harmless.
            _connection = Nothing
        End Sub

        ''' <summary>
        ''' The values are added as unnamed parameters in order, so they match the placeholders by
        ''' position. Open must have run first, or the command has no connection.
        ''' </summary>
        Public Function Query(Of T As New)(ByVal sql As String, ParamArray values() As Object) As List(Of T)
            Dim list As New List(Of T)
            Using cmd As New SqliteCommand(sql, _connection)
                For Each v As Object In values
                    cmd.Parameters.Add(New SqliteParameter() With {.Value = v})
                Next
                Using rd = cmd.ExecuteReader()
                    While rd.Read()
                        list.Add(_mapper.Map(Of T)(rd))
                    End While
                End Using
            End Using
            Return list
        End Function
    End Class

End Namespace
