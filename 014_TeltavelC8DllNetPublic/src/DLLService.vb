Imports Autofac
Imports Teltavel.Common.Activation
Imports Teltavel.Model.DTO
Imports Teltavel.Bl
Imports Teltavel.Bl.CalculationServices.Services
Imports Teltavel.Model.Enums
Imports Teltavel.C8DllNet.Public.DllMain

''' <summary>
''' Holds one Autofac container and the initialization state for the whole process. Init must
''' succeed before the list, calculation and heat recovery methods do any work. Until then they
''' return Nothing, 0 or False, because each one checks InitializationDone first.
''' </summary>
Friend NotInheritable Class DLLService
    ''' <summary>
    ''' Built in Init from sPath, used by every service lookup, and disposed by DllRelease.
    ''' </summary>
    Private _container As IContainer
    ''' <summary>
    ''' Set only when RealInit returns 0 and at least one geometry can be listed. Cleared by
    ''' DllRelease and by every failed Init that reaches RealInit.
    ''' </summary>
    Private _initializationDone As Boolean

    Private Sub New()
    End Sub
    ''' <summary>
    ''' Lazy(Of T) with its default mode runs the private constructor once, on the first read of
    ''' Instance, even when several threads race for it.
    ''' </summary>
    Private Shared ReadOnly lazy As New Lazy(Of DLLService)(Function() New DLLService())
    Friend Shared ReadOnly Property Instance() As DLLService
        Get
            Return lazy.Value
        End Get
    End Property

    ''' <summary>
    ''' Gets a fresh Guid and a timestamp on each fully successful Init. DllRelease resets them to
    ''' Guid.Empty and DateTime.MinValue.
    ''' </summary>
    Private _instanceId As Guid
    Private _instanceCreated As DateTime


    ''' <summary>
    ''' Returns 0 on success. Other results are -100000 if the container can't be built, -200000 if
    ''' the mapper can't be built, -7 if activation fails, -100001 if no geometries come back, or
    ''' RealInit's own nonzero code unchanged.
    ''' </summary>
    Friend Function Init(ByVal sPath As String, ByVal sDatabasePath As String, ByVal iLng As EC6Languages) As Integer
        ' An empty path falls back to the folder that holds the executing assembly.
        If sPath = "" Then
            sPath = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location)
        End If

        ' Stored before anything else, because ControllaOpzioniIni and the Termokar.ini check
        ' later build their file paths from sPath.
        _sPath = sPath
        Try
            _container = IOCRegister.GetContainer(sPath)
        Catch ex As Exception
            Return -100000
        End Try

        Try
            ' The mapper itself is thrown away. This call only proves that it can be built, and a
            ' failure returns -200000.
            Dim Mapper = IOCRegister.GetMapper(sPath)
        Catch ex As Exception
            Return -200000
        End Try

        ' Activation is checked after the container exists and before any file is read or written.
        If Not (ActivationService.CheckActivation) Then Return -7

        Dim new3des As New Simple3Des("<ENCRYPTION_KEY>")

        ' Identity.ini holds the database password in encrypted form. When the file is missing,
        ' the default key is encrypted and written there, so later runs decrypt the same value.
        Dim sFilePath As String = IO.Path.Combine(sPath, "Identity.ini")
        Dim sKey As String = ""
        If IO.File.Exists(sFilePath) Then
            sKey = new3des.DecryptData(IO.File.ReadAllText(sFilePath))
        Else
            sKey = "<DEFAULT_DB_PASSWORD>"
            IO.File.WriteAllText(sFilePath, new3des.EncryptData(sKey))
        End If

        ' These settings live on CalculationModule, so the values set here are visible to the
        ' calculation code that runs after Init.
        Dim myConfiguration = CalculationModule.Settings
        myConfiguration.Set("globalDLLPath", sPath)


        ' An empty database path becomes the Database subfolder of sPath.
        If sDatabasePath = "" Then
            sDatabasePath = IO.Path.Combine(sPath, "Database")
        End If
        ' A configured installation folder is kept. The database path is used only when none is
        ' set.
        If myConfiguration.Get("InstallationFolderPath") = "" Then
            myConfiguration.Set("InstallationFolderPath", sDatabasePath)
        End If

        ' The password setting is cleared when isDebugMode reports True or IdentityDebug.ini sits
        ' in the database folder. Otherwise it gets the key read from Identity.ini.
        If isDebugMode() Or System.IO.File.Exists(IO.Path.Combine(sDatabasePath, "IdentityDebug.ini")) Then
            myConfiguration.Set("dbPassword", "")
        Else
            myConfiguration.Set("dbPassword", sKey)
        End If

        ' A relative host path is rewritten against sPath only when the combined file exists.
        ' Otherwise the configured value stays as it is.
        Dim hostPath As String = myConfiguration.Get("TeltavelTheBest.Host.Path")
        If Not System.IO.Path.IsPathRooted(hostPath) Then
            Dim newPath As String = System.IO.Path.Combine(sPath, hostPath)
            If System.IO.File.Exists(newPath) Then
                myConfiguration.Set("TeltavelTheBest.Host.Path", newPath)
            End If
        End If



        Dim InitResult As Integer = InitService.RealInit(sPath, iLng)

        If InitResult = 0 Then
            ' The flag must be True before GeometriesList runs, because that method returns
            ' Nothing while it is False. Listing modality 1 geometries then acts as a check that
            ' the database is usable.
            _initializationDone = True
            Dim GeoList As List(Of String) = GeometriesList(1)

            If GeoList IsNot Nothing AndAlso GeoList.Count > 0 Then
                _instanceId = Guid.NewGuid()
                _instanceCreated = Now
                _initializationDone = True
                Init = 0
            Else
                ' Cleared again so that every later call refuses to run against a database that
                ' returned no geometries.
                _initializationDone = False
                Init = -100001
            End If
        Else
            _initializationDone = False
            Init = InitResult
        End If

    End Function

    Public Function isDebugMode() As Boolean
        Dim bValue As Boolean
        isDebugMode = bValue
    End Function

    Private Function myCheck(ByRef bValue As Boolean) As Boolean
        bValue = True
    End Function

    ''' <summary>
    ''' RealDllRelease runs before the container is disposed. The state is then reset, so
    ''' InitializationDone reads False until Init succeeds again.
    ''' </summary>
    Friend Function DllRelease() As Integer
        InitService.RealDllRelease()
        If _container IsNot Nothing Then _container.Dispose()

        _initializationDone = False
        ' Assigning Nothing to a Guid gives Guid.Empty.
        _instanceId = Nothing
        _instanceCreated = DateTime.MinValue
        DllRelease = 0
    End Function

    Private _sPath As String
    Friend ReadOnly Property sPath As String
        Get
            sPath = _sPath
        End Get
    End Property

    Friend ReadOnly Property InitializationDone
        Get
            Return _initializationDone
        End Get
    End Property

    Friend ReadOnly Property InstanceId As Guid
        Get
            Return _instanceId
        End Get
    End Property
    Friend ReadOnly Property InstanceCreated As DateTime
        Get
            Return _instanceCreated
        End Get
    End Property

    ''' <summary>
    ''' When activation by serial is already valid, this returns True without touching sMessageOut.
    ''' Otherwise the code is submitted, and the service fills the message.
    ''' </summary>
    Friend Function Activate(ByVal sActivationCode As String, ByRef sMessageOut As String) As Boolean
        If ActivationService.CheckActivation(ActivationService.ActivationMode.BySerial) Then
            Activate = True
        Else
            Activate = ActivationService.Activate(sActivationCode, sMessageOut)
        End If
    End Function

    Friend Function GetSerial() As String
        Return ActivationService.GetSerial()
    End Function

    ''' <summary>
    ''' Each of the activation variants checks its own ActivationMode before trying to activate, so
    ''' a mode that is already active costs no new activation.
    ''' </summary>
    Friend Function ActivateForDesktop(ByVal sPath As String, ByRef sMessageOut As String) As Boolean
        If ActivationService.CheckActivation(ActivationService.ActivationMode.ForDesktop) Then
            ActivateForDesktop = True
        Else
            ActivateForDesktop = ActivationService.ActivateForDesktop(sPath, sMessageOut)
        End If
    End Function

    Friend Function ActivateForServer(ByVal sPath As String, ByRef sMessageOut As String) As Boolean
        If ActivationService.CheckActivation(ActivationService.ActivationMode.ForServer) Then
            ActivateForServer = True
        Else
            ActivateForServer = ActivationService.ActivateForServer(sPath, sMessageOut)
        End If
    End Function

    Friend Function ActivateOnLine(ByRef sMessageOut As String) As Boolean
        If ActivationService.CheckActivation(ActivationService.ActivationMode.OnLine) Then
            ActivateOnLine = True
        Else
            ActivateOnLine = ActivationService.ActivateOnLine(sMessageOut)
        End If
    End Function


    ''' <summary>
    ''' Returns the descriptions in the order the service lists them. Any exception is traced and
    ''' gives Nothing, the same result as calling before Init.
    ''' </summary>
    Friend Function GeometriesList(ByVal iModality As Integer) As List(Of String)
        If Not InitializationDone Then Return Nothing
        Try
            Dim geometryService As GeometryService = _container.Resolve(Of GeometryService)()
            Dim result As IList(Of Teltavel.Model.DTO.GeometryDtoFull) = geometryService.GetGeometryListByModality(iModality)
            Return result.Select(Function(x) x.Descrizione).ToList
        Catch ex As Exception
            System.Diagnostics.Trace.TraceError(ex.ToString)
        End Try
        Return Nothing

    End Function

    ''' <summary>
    ''' Unlike GeometriesList, this has no Try block, so service exceptions reach the caller.
    ''' </summary>
    Friend Function MaterialsList() As List(Of String)
        If Not InitializationDone Then Return Nothing
        Dim materialService As MaterialService = _container.Resolve(Of MaterialService)()
        Dim result As IList(Of Teltavel.Model.DTO.MaterialDto) = materialService.GetMaterialsList()
        Return result.Select(Function(x) x.Description).ToList
    End Function

    Friend Function ManifoldsList() As List(Of String)
        If Not InitializationDone Then Return Nothing
        Dim manifoldService As ManifoldService = _container.Resolve(Of ManifoldService)()
        Dim result As IList(Of ManifoldDto) = manifoldService.GetManifoldList()
        Return result.Select(Function(x) x.Descrizione).ToList
    End Function

    Friend Function FluidsList(ByVal iFluidType As EC6FluidTypes) As List(Of String)
        If Not InitializationDone Then Return Nothing
        ' The fluid type is normalized before the comparison, so any value the helper maps to
        ' FT_Refrigerant reads the refrigerant list instead of the fluid list.
        iFluidType = CalculationModule.CoilsDll_FixTipoFluidoConst(iFluidType)

        Dim fluidService As FluidService = _container.Resolve(Of FluidService)()
        Dim sList As List(Of String)
        If iFluidType <> EC6FluidTypes.FT_Refrigerant Then
            Dim result As List(Of Teltavel.Model.DTO.FluidDtoFull) = fluidService.GetFluidsList(iFluidType)
            sList = result.Select(Function(x) x.ToFullDescription).ToList

        Else
            Dim result As List(Of Teltavel.Model.DTO.RefrigerantDtoFull) = fluidService.GetRefrigerantsList()
            sList = result.Select(Function(x) x.ToFullDescription).ToList
        End If

        Return sList
    End Function

    ''' <summary>
    ''' Returns the coil project's ErrorCode whenever Init has run. sOutputArray is written only
    ''' when both the geometrical and the project data are accepted.
    ''' </summary>
    Friend Function CalculateFromArray(inputArray() As String, ByRef sOutputArray() As String) As Integer
        If Not InitializationDone Then Return 0

        ' Passing 0 converts to False, which reads Options.ini in sPath itself. WriteLog=1 turns
        ' on the per-call input log.
        CalculationModule.bLog = (Me.ControllaOpzioniIni("WriteLog", 0) = 1)
        Dim percorsoFileLog As String = Nothing
        If CalculationModule.bLog Then
            ' The log goes to the process's current directory, not to sPath. One file is made per
            ' call, named from the current time.
            percorsoFileLog = IO.Path.Combine(My.Computer.FileSystem.CurrentDirectory, "InputArray_" & Format(Now, "ddMMyyyy-hhmmss") & ".log")
            System.IO.File.WriteAllLines(percorsoFileLog, inputArray)
        End If

        ' True selects the Options.ini in the Database subfolder, which is a different file from
        ' the one WriteLog is read from.
        Dim bNotAddManifoldsVolume As Boolean = (Me.ControllaOpzioniIni("NotAddManifoldsVolume", True) = 1)

        Dim coilsService As CoilsProjectService = _container.Resolve(Of CoilsProjectService)()
        Dim coilsInitializer = _container.Resolve(Of CoilsProjectInitializerService)()
        Dim termokarService As TermokarCalculationService = Nothing
        Dim termokarProject As Teltavel.Bl.CalculationServices.Termokar.TermokarProject = Nothing


        ' Element 1 of the input array decides the modality used to create the project.
        Dim iModality As Integer = coilsInitializer.GetModality(inputArray(1))
        Dim CoilsProject As Teltavel.Bl.CalculationServices.Coils.CoilsProject = coilsService.CreateProject(iModality)
        If CalculationModule.bLog Then
            IO.File.AppendAllText(percorsoFileLog, vbCrLf & "CreateProject completed!")
            IO.File.AppendAllText(percorsoFileLog, vbCrLf & "Current decimal separator-1: " & System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator)
            IO.File.AppendAllText(percorsoFileLog, vbCrLf & "Current decimal separator-2: " & System.Globalization.CultureInfo.CurrentUICulture.NumberFormat.NumberDecimalSeparator)
            Dim sForcedDecimal As String = System.Configuration.ConfigurationManager.AppSettings("NumberDecimalSeparator_C8DLL")
            If sForcedDecimal <> "" Then
                IO.File.AppendAllText(percorsoFileLog, vbCrLf & "Current decimal separator forced: " & sForcedDecimal)
            End If
        End If

        ' Geometry goes in first, then project data. If either step fails, no calculation runs and
        ' the project's ErrorCode is returned as it stands.
        Dim bCoilSetGeoRes As Boolean = coilsInitializer.SetGeometricalData(inputArray, CoilsProject)
        If bCoilSetGeoRes Then
            If CalculationModule.bLog Then
                IO.File.AppendAllText(percorsoFileLog, vbCrLf & "SetGeometricalData completed!")
            End If

            Dim bCoilSetPrjRes As Boolean = coilsInitializer.SetProjectData(inputArray, CoilsProject)
            If bCoilSetPrjRes Then
                If CalculationModule.bLog Then
                    IO.File.AppendAllText(percorsoFileLog, vbCrLf & "SetProjectData completed!")
                End If

                ' The second argument is True whenever bDisattivaBloccoLunghezzaEquivalente holds
                ' a nonzero value in the top-level Options.ini.
                coilsService.CalculateProject(CoilsProject, (Me.ControllaOpzioniIni("bDisattivaBloccoLunghezzaEquivalente", 0) <> 0), percorsoFileLog, bNotAddManifoldsVolume)
                If CalculationModule.bLog Then
                    IO.File.AppendAllText(percorsoFileLog, vbCrLf & "SetProjectData completed!")
                End If

                ' The Termokar step runs only when Termokar.ini exists in sPath. It is fed the
                ' already calculated coil project plus input elements 27 and 29, so it must follow
                ' CalculateProject.
                If ATTIVAZIONE_MODIFICHE_TERMOKAR() Then
                    termokarService = _container.Resolve(Of TermokarCalculationService)()
                    If termokarService IsNot Nothing Then
                        termokarProject = termokarService.CalculateProject(CoilsProject, CalculationModule.ValS(inputArray(27)), CalculationModule.ValS(inputArray(29)))
                    End If
                End If

                ' The coil results are written first. The Termokar service then writes into the
                ' same array, so its values are added after, or over, the coil output.
                coilsInitializer.GetDllOutputEmbedded(sOutputArray, CoilsProject)
                If CalculationModule.bLog Then
                    IO.File.AppendAllText(percorsoFileLog, vbCrLf & "GetDllOutputEmbedded completed!")
                End If

                If ATTIVAZIONE_MODIFICHE_TERMOKAR() Then
                    If termokarService IsNot Nothing Then
                        termokarService.GetDllOutputEmbedded(termokarProject, sOutputArray)
                    End If
                End If
            End If
        End If

        ' Both branches return the same ErrorCode. Termokar only adds a final log line and never
        ' changes the result.
        If ATTIVAZIONE_MODIFICHE_TERMOKAR() Then
            If CalculationModule.bLog Then
                IO.File.AppendAllText(percorsoFileLog, vbCrLf & "Calculation completed!")
            End If
            CalculateFromArray = CoilsProject.CalculationData.ErrorCode
        Else
            CalculateFromArray = CoilsProject.CalculationData.ErrorCode

        End If

    End Function

    ''' <summary>
    ''' Works like CalculateFromArray with a third step, SetDesignData. dOutputArray is replaced
    ''' only when all three steps succeed, and the result is 0 in every case.
    ''' </summary>
    Friend Function CalculateFromArray_Design(ByVal inputArray() As String, ByVal myDesignParameters As TDesignParams, ByRef dOutputArray(,) As Double) As Integer
        If Not InitializationDone Then Return 0

        Dim coilsService As CoilsProjectService = _container.Resolve(Of CoilsProjectService)()
        Dim coilsInitializer = _container.Resolve(Of CoilsProjectInitializerService)()
        Dim iModality As Integer = coilsInitializer.GetModality(inputArray(1))
        Dim CoilsProject As Teltavel.Bl.CalculationServices.Coils.CoilsProject = coilsService.CreateProjectForDesign(iModality)


        Dim bCoilSetGeoRes As Boolean = coilsInitializer.SetGeometricalData(inputArray, CoilsProject)
        If bCoilSetGeoRes Then

            Dim bCoilSetPrjRes As Boolean = coilsInitializer.SetProjectData(inputArray, CoilsProject)
            If bCoilSetPrjRes Then

                Dim bCoilDesignRes As Boolean = coilsInitializer.SetDesignData(myDesignParameters, CoilsProject)
                If bCoilDesignRes Then

                    coilsService.CalculateProject(CoilsProject)
                    dOutputArray = CoilsProject.DesignData.Design_OutputArray

                End If

            End If
        End If
        CalculateFromArray_Design = 0
    End Function


    Friend Function CalculateFromArray_DesignStr(ByVal tInputArray() As String, ByVal myDesignParameters As TDesignParams, ByRef sOutputArray As String()) As Integer
        ' ReDim with an upper bound of 200 gives 201 empty slots, indices 0 to 200, and the inputs
        ' are not read.
        ReDim sOutputArray(200)
        CalculateFromArray_DesignStr = 0
    End Function


    Friend Function CalculateFromArray_DesignStr2(ByVal inputArray() As String, ByVal designParamArray() As String, ByRef sOutputArray As String()) As Integer
        ReDim sOutputArray(200)
        CalculateFromArray_DesignStr2 = 0
    End Function


    Friend ReadOnly Property HasWarnings As Integer
        Get
            HasWarnings = 0
        End Get
    End Property

    ''' <summary>
    ''' Returns False before Init. Otherwise the answer comes from the heat recovery service.
    ''' </summary>
    Friend Function HeatRecovery_isEnabled() As Boolean
        If Not InitializationDone Then Return False
        Dim heatRecoveryService As HeatRecoveryProjectService = _container.Resolve(Of HeatRecoveryProjectService)()
        Return heatRecoveryService.isHeatRecoveryEnable()
    End Function
    ''' <summary>
    ''' Project data is set before geometry here, the reverse of the coil flow. Output is filled
    ''' only when both steps succeed.
    ''' </summary>
    Friend Function HeatRecovery_CalculateFromArray(inputArray() As String, ByRef sOutputArray() As String) As Integer
        If Not InitializationDone Then Return 0

        Dim heatRecoveryService As HeatRecoveryProjectService = _container.Resolve(Of HeatRecoveryProjectService)()
        Dim heatRecoveryInitializer = _container.Resolve(Of HeatRecoveryProjectInitializerService)()
        Dim iModality As Integer = heatRecoveryInitializer.GetModality(inputArray(1))
        Dim project = heatRecoveryService.CreateProject(iModality)


        If heatRecoveryInitializer.SetProjectData(inputArray, project) Then
            If heatRecoveryInitializer.SetGeometricalData(inputArray, project) Then
                heatRecoveryService.CalculateProject(project)
                heatRecoveryInitializer.GetDllOutputEmbedded(sOutputArray, project)
            End If
        End If

        ' The cooling coil's error takes priority. The heating coil's error is reported only when
        ' the cooling coil has none, and 0 means both are clear.
        If project.CoolingCoilProject.CalculationData.ErrorCode <> 0 Then
            HeatRecovery_CalculateFromArray = project.CoolingCoilProject.CalculationData.ErrorCode
        ElseIf project.HeatingCoilProject.CalculationData.ErrorCode <> 0 Then
            HeatRecovery_CalculateFromArray = project.HeatingCoilProject.CalculationData.ErrorCode
        Else
            HeatRecovery_CalculateFromArray = 0
        End If

    End Function

    ''' <summary>
    ''' Reads the intake flow and temperature from elements 17 and 18, and the exhaust ones from 37
    ''' and 38. It takes 30% of each flow and keeps the smaller. For example, flows of 10 and 12
    ''' give 3 and 3.6, so 3; at 0 and 25 °C that makes 3*25*0.5 = 37.5, and 37.5/5000*1.2 = 0.009,
    ''' which rounds to 0.01. This works without Init.
    ''' </summary>
    Friend Function HeatRecovery_CalculateFluidFlow(ByVal inputArray() As String) As Double
        Dim dIntakeTemperature_C As Double
        Dim dExhaustTemperature_C As Double

        Dim dExchangePower_kW As Double

        Dim dExhaustFlow_m3s As Double
        Dim dIntakeFlow_m3s As Double
        Dim minimumFlow_m3s As Double
        Dim maximumFlow_m3s As Double
        Dim intakeFlowPart_m3s As Double
        Dim exhaustFlowPart_m3s As Double

        dIntakeTemperature_C = CalculationModule.ValS(inputArray(18))
        dExhaustTemperature_C = CalculationModule.ValS(inputArray(38))

        dIntakeFlow_m3s = CalculationModule.ValS(inputArray(17))   'm3/s
        dExhaustFlow_m3s = CalculationModule.ValS(inputArray(37)) 'm3/s
        dExchangePower_kW = 5000
        intakeFlowPart_m3s = dIntakeFlow_m3s * 0.3
        exhaustFlowPart_m3s = dExhaustFlow_m3s * 0.3
        If intakeFlowPart_m3s <= exhaustFlowPart_m3s Then
            minimumFlow_m3s = intakeFlowPart_m3s
        Else
            minimumFlow_m3s = exhaustFlowPart_m3s
        End If

        ' Math.Abs makes the result the same whichever stream is warmer.
        maximumFlow_m3s = ((minimumFlow_m3s * (Math.Abs(dExhaustTemperature_C - dIntakeTemperature_C))) * 0.5)
        HeatRecovery_CalculateFluidFlow = Math.Round(((maximumFlow_m3s / dExchangePower_kW) * 1.2), 2)
    End Function

    ''' <summary>
    ''' The file system is checked on every call, so creating or deleting Termokar.ini changes the
    ''' behaviour without a new Init.
    ''' </summary>
    Private Function ATTIVAZIONE_MODIFICHE_TERMOKAR() As Boolean
        ATTIVAZIONE_MODIFICHE_TERMOKAR = My.Computer.FileSystem.FileExists(IO.Path.Combine(Me.sPath, "Termokar.ini"))
    End Function

    ''' <summary>
    ''' Returns the integer after "=" on the last line whose name matches exactly, case sensitive.
    ''' It returns 0 when the file, its content or the option is missing. For example, a line
    ''' "WriteLog=1" gives 1.
    ''' </summary>
    Private Function ControllaOpzioniIni(ByVal nomeOpzione As String, ByVal bCustomer As Boolean) As Integer
        Dim iResult As Integer = 0
        Dim sFilePathIni As String = IO.Path.Combine(sPath, "Options.ini")
        If bCustomer Then
            sFilePathIni = IO.Path.Combine(sPath, "Database", "Options.ini")
        End If
        If My.Computer.FileSystem.FileExists(sFilePathIni) Then
            Dim sContent As String = My.Computer.FileSystem.ReadAllText(sFilePathIni)
            If sContent <> "" Then
                ' Splitting on both CR and LF while dropping empty entries handles files with
                ' either line ending.
                Dim arrContent() As String = sContent.Split(New Char() {ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
                Dim arrRow() As String
                For i As Integer = 0 To arrContent.Count - 1
                    arrRow = arrContent(i).Split(CChar("="))
                    If arrRow(0) = nomeOpzione Then
                        iResult = Convert.ToInt32(arrRow(1))
                    End If
                Next
            End If
        End If
        Return iResult
    End Function



End Class
