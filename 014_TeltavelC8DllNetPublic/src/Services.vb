Imports Teltavel.Bl.CalculationServices.Coils
Imports Teltavel.Bl.CalculationServices.HeatRecovery
Imports Teltavel.Bl.CalculationServices.Termokar
Imports Teltavel.C8DllNet.Public.DllMain
Imports Teltavel.Model.DTO
Imports Teltavel.Model.Enums

' The calculation services DLLService resolves from the container.
Namespace Global.Teltavel.Bl.CalculationServices.Services

    Public Class GeometryService
        Private ReadOnly _db As CatalogueDatabase
        Public Sub New(db As CatalogueDatabase)
            _db = db
        End Sub
        Public Function GetGeometryListByModality(ByVal iModality As Integer) As IList(Of GeometryDtoFull)
            ' The modality is wrapped in commas, so "%,2,%" matches ",1,2,3," but not ",12,".
            Return _db.Query(Of GeometryDtoFull)("SELECT * FROM Geometries WHERE Modalita LIKE ? ORDER BY Id", "%," & iModality & ",%")
        End Function
    End Class

    Public Class MaterialService
        Private ReadOnly _db As CatalogueDatabase
        Public Sub New(db As CatalogueDatabase)
            _db = db
        End Sub
        Public Function GetMaterialsList() As IList(Of MaterialDto)
            Return _db.Query(Of MaterialDto)("SELECT * FROM Materials ORDER BY Id")
        End Function
    End Class

    Public Class ManifoldService
        Private ReadOnly _db As CatalogueDatabase
        Public Sub New(db As CatalogueDatabase)
            _db = db
        End Sub
        Public Function GetManifoldList() As IList(Of ManifoldDto)
            Return _db.Query(Of ManifoldDto)("SELECT * FROM Manifolds ORDER BY Id")
        End Function
    End Class

    Public Class FluidService
        Private ReadOnly _db As CatalogueDatabase
        Public Sub New(db As CatalogueDatabase)
            _db = db
        End Sub
        Public Function GetFluidsList(ByVal iFluidType As EC6FluidTypes) As List(Of FluidDtoFull)
            ' The enum is passed as its integer value to match the FluidType column.
            Return _db.Query(Of FluidDtoFull)("SELECT * FROM Fluids WHERE FluidType = ? ORDER BY Id", CInt(iFluidType))
        End Function
        Public Function GetRefrigerantsList() As List(Of RefrigerantDtoFull)
            Return _db.Query(Of RefrigerantDtoFull)("SELECT * FROM Refrigerants ORDER BY Id")
        End Function
    End Class

    Public Class CoilsProjectService
        Private ReadOnly _props As FluidPropertyService
        Public Sub New(props As FluidPropertyService)
            _props = props
        End Sub

        ''' <summary>
        ''' With no DesignData, CalculateProject verifies the coil as given.
        ''' </summary>
        Public Function CreateProject(ByVal iModality As Integer) As CoilsProject
            Return New CoilsProject With {.Modality = iModality}
        End Function

        ''' <summary>
        ''' A non-null DesignData switches CalculateProject into the design search.
        ''' </summary>
        Public Function CreateProjectForDesign(ByVal iModality As Integer) As CoilsProject
            Return New CoilsProject With {.Modality = iModality, .DesignData = New CoilsDesignData}
        End Function

        ''' <summary>Verifies the coil, or for a design project lists the rows, fin pitches and circuits that meet the design params.</summary>
        Public Sub CalculateProject(ByVal p As CoilsProject, Optional ByVal bDisattivaBloccoLunghezzaEquivalente As Boolean = False,
                                    Optional ByVal percorsoFileLog As String = Nothing, Optional ByVal bNotAddManifoldsVolume As Boolean = False)
            ' A new calculator is created on each call, but all of them share the same
            ' FluidPropertyService, so its cache and host process persist across calls.
            Dim calc As New CoilCalculator(_props)
            If p.DesignData Is Nothing Then
                calc.Calculate(p, bDisattivaBloccoLunghezzaEquivalente, bNotAddManifoldsVolume)
                ' The log gets only the error code, and only on the verify path; AppendAllText
                ' creates the file if it is missing.
                If percorsoFileLog IsNot Nothing Then IO.File.AppendAllText(percorsoFileLog, vbCrLf & "ErrorCode: " & p.CalculationData.ErrorCode)
                Return
            End If

            Dim d As TDesignParams = p.DesignData.Params
            Dim rows As New List(Of Double())
            ' Tubes per row: floor(Height / TubePitch) minus skipped tubes, so 600 mm at a 25 mm
            ' pitch with 2 skipped gives 22.
            Dim nt As Integer = CInt(Math.Floor(p.Height / p.Geometry.TubePitch)) - p.SkippedTubes
            For nr As Integer = Math.Max(1, d.MinRows) To Math.Min(d.MaxRows, p.Geometry.MaxRows)
                ' The extra 0.001 keeps the last pitch from being lost to floating-point drift;
                ' 2.0 to 3.0 tries 2.0, 2.25, 2.5, 2.75 and 3.0.
                For fp As Double = p.Geometry.MinFinPitch To p.Geometry.MaxFinPitch + 0.001 Step 0.25
                    For nc As Integer = 1 To nt
                        ' The circuit count must divide the total tube count; with 22 tubes per
                        ' row and 3 rows (66 tubes), nc can be 1, 2, 3, 6, 11 or 22.
                        If (nt * nr) Mod nc <> 0 Then Continue For
                        ' The project is changed in place, so after the search p holds the last
                        ' combination tried, not the best one; rounding removes the drift built up
                        ' by the step.
                        p.Rows = nr : p.FinPitch = Math.Round(fp, 2) : p.Circuits = nc
                        calc.Calculate(p, bDisattivaBloccoLunghezzaEquivalente, bNotAddManifoldsVolume)
                        Dim c As CoilsCalculationData = p.CalculationData
                        ' Combinations whose calculation failed are skipped silently.
                        If c.ErrorCode <> 0 Then Continue For
                        ' Signed deviation in percent: a capacity of 52 kW against 50 kW gives +4.
                        Dim diff As Double = (c.Capacity - d.PowerReq) / d.PowerReq * 100
                        If diff > d.PowerReqPosTol OrElse diff < -d.PowerReqNegTol Then Continue For
                        If d.MaxPrDpAir > 0 AndAlso c.AirPressureDrop > d.MaxPrDpAir * (1 + d.MaxPrDpAirPosTol / 100) Then Continue For
                        If d.MaxPrDpFluid > 0 AndAlso c.FluidPressureDrop > d.MaxPrDpFluid * (1 + d.MaxPrDpFluidPosTol / 100) Then Continue For
                        ' Column order of Design_OutputArray: rows, fin pitch, circuits, capacity,
                        ' deviation %, air outlet DB, air drop, fluid drop, skipped tubes,
                        ' pressure-drop degradation, fluid velocity.
                        rows.Add({nr, p.FinPitch, nc, c.Capacity, diff, c.AirOutletDB, c.AirPressureDrop, c.FluidPressureDrop, p.SkippedTubes, c.PressureDropDegradation, c.FluidVelocity})
                    Next
                Next
            Next
            ' Closest to the requested power comes first; OrderBy is stable, so ties keep the loop
            ' order of rows, then fin pitch, then circuits.
            rows = rows.OrderBy(Function(x) Math.Abs(x(4))).ToList()
            ' With no candidates the upper bound is −1, which gives an array with zero rows.
            Dim out(rows.Count - 1, 10) As Double
            For i As Integer = 0 To rows.Count - 1
                For j As Integer = 0 To 10
                    out(i, j) = rows(i)(j)
                Next
            Next
            p.DesignData.Design_OutputArray = out
            ' This replaces the error code of the last combination calculated: 10 means nothing
            ' met the design params.
            p.CalculationData.ErrorCode = If(rows.Count = 0, 10, 0)
        End Sub
    End Class

    ''' <summary>Reads the input array into a coil project and writes its results into the output array.
    ''' Input: 0 geometry, 1 modality (1 heating, 2 cooling, 3 direct expansion, 4 condenser, 5 pump evaporator, 6 steam),
    ''' 2 tube material, 3 fin material, 4 tube thickness mm, 5 fin thickness mm, 6 height mm, 7 length mm, 8 skipped tubes,
    ''' 9 circuits, 10 rows, 11 fin pitch mm, 12 inlet manifold, 13 outlet manifold, 14 manifold position, 15 altitude m,
    ''' 16 fluid type (EC6FluidTypes), 17 air flow m³/s, 18 air inlet DB °C, 19 air inlet RH %, 20 air inlet WB °C (when RH is 0),
    ''' 21 fluid, 22 concentration %, 23 fluid inlet °C, 24 fluid outlet °C, 25 fluid flow m³/h (0: found from the outlet),
    ''' 26 refrigerant, 27 evaporating °C, 28 condensing °C, 29 superheat K, 30 subcooling K, 31 recirculation nr,
    ''' 32 steam saturation °C, 33 steam saturation pressure bar A (when 32 is empty), 34 steam superheat K, 35 steam subcooling K.</summary>
    Public Class CoilsProjectInitializerService
        ''' <summary>
        ''' Each coil takes 40 slots in the output; heat recovery uses two such blocks.
        ''' </summary>
        Friend Const OutputSize As Integer = 40
        Private ReadOnly _geo As GeometryService, _mat As MaterialService, _man As ManifoldService, _fluids As FluidService, _props As FluidPropertyService

        Public Sub New(geo As GeometryService, mat As MaterialService, man As ManifoldService, fluids As FluidService, props As FluidPropertyService)
            _geo = geo : _mat = mat : _man = man : _fluids = fluids : _props = props
        End Sub

        Public Function GetModality(ByVal sModality As String) As Integer
            ' Any value outside 1 to 6 becomes 0.
            Dim m As Integer = CInt(CalculationModule.ValS(sModality))
            Return If(m >= 1 AndAlso m <= 6, m, 0)
        End Function

        Public Function SetGeometricalData(ByVal inputArray() As String, ByVal p As CoilsProject) As Boolean
            ' The geometry is looked up by description only among those of the project's modality,
            ' so Modality must already be set; no match leaves Nothing and error 1.
            p.Geometry = _geo.GetGeometryListByModality(p.Modality).FirstOrDefault(Function(x) x.Descrizione = inputArray(0))
            Dim materials = _mat.GetMaterialsList()
            p.TubeMaterial = materials.FirstOrDefault(Function(x) x.Description = inputArray(2))
            p.FinMaterial = materials.FirstOrDefault(Function(x) x.Description = inputArray(3))
            Dim manifolds = _man.GetManifoldList()
            p.InletManifold = manifolds.FirstOrDefault(Function(x) x.Descrizione = inputArray(12))
            p.OutletManifold = manifolds.FirstOrDefault(Function(x) x.Descrizione = inputArray(13))
            p.TubeThickness = ValS(inputArray(4)) : p.FinThickness = ValS(inputArray(5))
            p.Height = ValS(inputArray(6)) : p.Length = ValS(inputArray(7))
            p.SkippedTubes = CInt(ValS(inputArray(8))) : p.Circuits = CInt(ValS(inputArray(9))) : p.Rows = CInt(ValS(inputArray(10)))
            p.FinPitch = ValS(inputArray(11)) : p.ManifoldPosition = CInt(ValS(inputArray(14)))
            ' Error 2 is checked after error 1 and overwrites it when both are missing; the
            ' manifolds are not checked and may stay Nothing.
            If p.Geometry Is Nothing Then p.CalculationData.ErrorCode = 1
            If p.TubeMaterial Is Nothing OrElse p.FinMaterial Is Nothing Then p.CalculationData.ErrorCode = 2
            ' This also returns False when an error code was already set on the project before the
            ' call.
            Return p.CalculationData.ErrorCode = 0
        End Function

        Public Function SetProjectData(ByVal inputArray() As String, ByVal p As CoilsProject) As Boolean
            p.Altitude = ValS(inputArray(15))
            p.AirFlow = ValS(inputArray(17)) : p.AirInletDB = ValS(inputArray(18)) : p.AirInletRH = ValS(inputArray(19))
            ' When RH is 0, it is derived from the wet bulb at index 20, using the air pressure at
            ' the given altitude.
            If p.AirInletRH = 0 Then p.AirInletRH = Psychro.RHFromWetBulb(p.AirInletDB, ValS(inputArray(20)), Psychro.Pressure(p.Altitude))
            Dim fluidType As EC6FluidTypes = CoilsDll_FixTipoFluidoConst(CType(CInt(ValS(inputArray(16))), EC6FluidTypes))
            If fluidType = EC6FluidTypes.FT_Refrigerant Then
                p.Refrigerant = _fluids.GetRefrigerantsList().FirstOrDefault(Function(x) x.ToFullDescription = inputArray(26))
            Else
                ' The list is limited to the chosen fluid type, so a fluid with the same name but
                ' another type is not found.
                p.Fluid = _fluids.GetFluidsList(fluidType).FirstOrDefault(Function(x) x.ToFullDescription = inputArray(21))
            End If
            ' These are read whatever the fluid type is; the calculation decides which ones it
            ' uses.
            p.Concentration = ValS(inputArray(22)) : p.FluidInlet = ValS(inputArray(23)) : p.FluidOutlet = ValS(inputArray(24)) : p.FluidFlow = ValS(inputArray(25))
            p.EvaporatingTemp = ValS(inputArray(27)) : p.CondensingTemp = ValS(inputArray(28)) : p.Superheat = ValS(inputArray(29))
            p.Subcooling = ValS(inputArray(30)) : p.Recirculation = ValS(inputArray(31))
            If p.Modality = 6 Then
                ' A blank index 32 gives the saturation temperature from the pressure at index 33
                ' through the fluid-property service, which returns 0 when it cannot be reached.
                p.SaturationTemp = If(Trim(inputArray(32)) <> "", ValS(inputArray(32)), _props.SteamSaturationTemperature(ValS(inputArray(33))))
                ' For steam these replace the superheat and subcooling read from indices 29 and
                ' 30.
                p.Superheat = ValS(inputArray(34)) : p.Subcooling = ValS(inputArray(35))
            End If
            If p.Fluid Is Nothing AndAlso p.Refrigerant Is Nothing Then p.CalculationData.ErrorCode = 3
            Return p.CalculationData.ErrorCode = 0
        End Function

        Public Function SetDesignData(ByVal d As TDesignParams, ByVal p As CoilsProject) As Boolean
            ' A zero power would divide by zero in the design deviation; this rejection returns
            ' False without setting any error code.
            If d.PowerReq <= 0 OrElse d.MinRows > d.MaxRows Then Return False
            ' The project must come from CreateProjectForDesign, because DesignData is
            ' dereferenced here.
            p.DesignData.Params = d
            p.ManifoldPosition = d.ManifoldPos
            Return True
        End Function

        ''' <summary>Output: 0 error code, 1 capacity kW, 2 sensible capacity kW, 3 air outlet DB °C, 4 air outlet RH %, 5 air pressure drop Pa,
        ''' 6 fluid outlet °C, 7 fluid flow (m³/h; kg/h for refrigerants and steam), 8 fluid pressure drop kPa, 9 fluid velocity m/s,
        ''' 10 face velocity m/s, 11 condensate kg/h, 12 exchange surface m², 13 internal volume dm³, 14 pressure-drop degradation K,
        ''' 20-29 warnings ("code;message"), 30-32 Termokar.</summary>
        Public Sub GetDllOutputEmbedded(ByRef sOutputArray() As String, ByVal p As CoilsProject)
            ' Grows the array to 40 slots while keeping existing values; a Nothing array becomes
            ' 40 empty entries, and a longer array is left as it is.
            If sOutputArray Is Nothing OrElse sOutputArray.Length < OutputSize Then ReDim Preserve sOutputArray(OutputSize - 1)
            Embed(sOutputArray, 0, p.CalculationData)
        End Sub

        Friend Shared Sub Embed(o() As String, at As Integer, c As CoilsCalculationData)
            ' Fifteen values fill slots at to at+14; slots 15 to 19 of the block are not written.
            Dim v As Double() = {c.ErrorCode, c.Capacity, c.SensibleCapacity, c.AirOutletDB, c.AirOutletRH, c.AirPressureDrop, c.FluidOutlet, c.FluidFlow,
                                 c.FluidPressureDrop, c.FluidVelocity, c.FaceVelocity, c.Condensate, c.ExchangeSurface, c.InternalVolume, c.PressureDropDegradation}
            For i As Integer = 0 To v.Length - 1
                ' Rounded to 3 decimals in invariant culture, so 12.34567 becomes "12.346".
                o(at + i) = Math.Round(v(i), 3).ToString(Globalization.CultureInfo.InvariantCulture)
            Next
            For i As Integer = 0 To 9
                ' Only the first ten warnings are written; any unused slots are cleared to "", and
                ' further warnings are dropped.
                o(at + 20 + i) = If(i < c.Warnings.Count, c.Warnings(i), "")
            Next
        End Sub
    End Class

    ''' <summary>Termokar: the coil's capacity at the given evaporating temperature and superheat.</summary>
    Public Class TermokarCalculationService
        ''' <summary>
        ''' Nothing is calculated here: the coil's last capacity is copied, so the coil must be
        ''' calculated first.
        ''' </summary>
        Public Function CalculateProject(ByVal p As CoilsProject, ByVal dEvaporatingTemp As Double, ByVal dSuperheat As Double) As TermokarProject
            Return New TermokarProject With {.Capacity = p.CalculationData.Capacity, .EvaporatingTemp = dEvaporatingTemp, .Superheat = dSuperheat}
        End Function
        Public Sub GetDllOutputEmbedded(ByVal tp As TermokarProject, ByRef sOutputArray() As String)
            Dim inv = Globalization.CultureInfo.InvariantCulture
            ' Writes slots 30 to 32, which Embed leaves untouched; the array must already hold at
            ' least 33 slots.
            sOutputArray(30) = Math.Round(tp.Capacity, 3).ToString(inv)
            sOutputArray(31) = tp.EvaporatingTemp.ToString(inv)
            sOutputArray(32) = tp.Superheat.ToString(inv)
        End Sub
    End Class

    Public Class HeatRecoveryProjectService
        Private ReadOnly _coils As CoilsProjectService
        Public Sub New(coils As CoilsProjectService)
            _coils = coils
        End Sub

        Public Function isHeatRecoveryEnable() As Boolean
            Return True
        End Function

        Public Function CreateProject(ByVal iModality As Integer) As HeatRecoveryProject
            ' Both coils get the same modality but are separate projects.
            Return New HeatRecoveryProject With {.CoolingCoilProject = _coils.CreateProject(iModality), .HeatingCoilProject = _coils.CreateProject(iModality)}
        End Function

        ''' <summary>Run-around loop: the brine leaving one coil enters the other; iterated until the loop temperatures settle.</summary>
        Public Sub CalculateProject(ByVal p As HeatRecoveryProject)
            ' CoolingCoilProject, which receives the exhaust air, is the loop's warm side.
            Dim warm As CoilsProject = p.CoolingCoilProject, cold As CoilsProject = p.HeatingCoilProject
            ' The first guess is the mean of the two air inlet temperatures, for example (22 + −5)
            ' / 2 = 8.5 °C.
            Dim tLoop As Double = (warm.AirInletDB + cold.AirInletDB) / 2
            ' At most 100 passes; if the loop does not settle, the results of the last pass remain
            ' without an error.
            For it As Integer = 1 To 100
                warm.FluidInlet = tLoop
                _coils.CalculateProject(warm)
                ' On failure, the coil's error code is left in its CalculationData for the caller.
                If warm.CalculationData.ErrorCode <> 0 Then Return
                cold.FluidInlet = warm.CalculationData.FluidOutlet
                _coils.CalculateProject(cold)
                If cold.CalculationData.ErrorCode <> 0 Then Return
                ' Converged when the returning brine is within 0.0005 K of the temperature that
                ' fed the warm coil.
                If Math.Abs(cold.CalculationData.FluidOutlet - tLoop) < 0.0005 Then Exit For
                tLoop = cold.CalculationData.FluidOutlet
            Next
        End Sub
    End Class

    ''' <summary>Heat recovery input: the coil input array for both coils and the air of the first (intake) coil at 17-19;
    ''' the air of the second (exhaust) coil at 37 flow m³/s, 38 DB °C, 39 RH %. Output: intake coil at 0-39, exhaust coil at 40-79.</summary>
    Public Class HeatRecoveryProjectInitializerService
        Private ReadOnly _coils As CoilsProjectInitializerService
        Public Sub New(coils As CoilsProjectInitializerService)
            _coils = coils
        End Sub

        Public Function GetModality(ByVal sModality As String) As Integer
            Return _coils.GetModality(sModality)
        End Function

        Public Function SetProjectData(ByVal inputArray() As String, ByVal p As HeatRecoveryProject) As Boolean
            ' The copy leaves the caller's array unchanged while the exhaust air replaces indices
            ' 17 to 19.
            Dim exhaust() As String = CType(inputArray.Clone(), String())
            exhaust(17) = inputArray(37) : exhaust(18) = inputArray(38) : exhaust(19) = inputArray(39)
            ' And rather than AndAlso, so both coils are filled even when the first fails.
            Return _coils.SetProjectData(inputArray, p.HeatingCoilProject) And _coils.SetProjectData(exhaust, p.CoolingCoilProject)
        End Function

        Public Function SetGeometricalData(ByVal inputArray() As String, ByVal p As HeatRecoveryProject) As Boolean
            ' Both coils share the same geometry input; And evaluates both calls.
            Return _coils.SetGeometricalData(inputArray, p.HeatingCoilProject) And _coils.SetGeometricalData(inputArray, p.CoolingCoilProject)
        End Function

        Public Sub GetDllOutputEmbedded(ByRef sOutputArray() As String, ByVal p As HeatRecoveryProject)
            ' Two blocks of 40 slots, 80 in total.
            If sOutputArray Is Nothing OrElse sOutputArray.Length < 2 * CoilsProjectInitializerService.OutputSize Then ReDim Preserve sOutputArray(2 * CoilsProjectInitializerService.OutputSize - 1)
            ' The intake (heating) coil fills slots 0 to 39 and the exhaust (cooling) coil fills
            ' slots 40 to 79.
            CoilsProjectInitializerService.Embed(sOutputArray, 0, p.HeatingCoilProject.CalculationData)
            CoilsProjectInitializerService.Embed(sOutputArray, CoilsProjectInitializerService.OutputSize, p.CoolingCoilProject.CalculationData)
        End Sub
    End Class

End Namespace

Namespace Global.Teltavel.Bl.CalculationServices.Termokar
    Public Class TermokarProject
        Public Capacity As Double           ' kW
        Public EvaporatingTemp As Double    ' °C
        Public Superheat As Double          ' K
    End Class
End Namespace

Namespace Global.Teltavel.Bl.CalculationServices.HeatRecovery
    Public Class HeatRecoveryProject
        ''' <summary>
        ''' Takes the exhaust air and is the coil whose brine outlet feeds the other coil.
        ''' </summary>
        Public CoolingCoilProject As CoilsProject
        Public HeatingCoilProject As CoilsProject
    End Class
End Namespace
