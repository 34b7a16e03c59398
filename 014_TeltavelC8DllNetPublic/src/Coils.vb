Imports Teltavel.Model.DTO

' The coil projects and the finned-tube coil calculation behind CoilsProjectService.
Namespace Global.Teltavel.Bl.CalculationServices.Coils

    ''' <summary>
    ''' Holds the results of one Calculate run. A non-zero ErrorCode means the run stopped early and
    ''' the later fields stay zero: 1 geometry or material missing, 3 fluid or refrigerant missing,
    ''' 4 bad dimensions or air flow, 5 circuit count out of range, 6 requested outlet equal to
    ''' inlet, 7 no fluid properties, 8 circuit too long, 9 saturation at or above critical
    ''' temperature.
    ''' </summary>
    Public Class CoilsCalculationData
        Public ErrorCode As Integer
        Public Capacity As Double               ' kW, total
        Public SensibleCapacity As Double       ' kW
        Public AirOutletDB As Double            ' °C
        Public AirOutletRH As Double            ' %
        Public AirPressureDrop As Double        ' Pa
        Public FluidOutlet As Double            ' °C
        Public FluidFlow As Double              ' m³/h (kg/h for refrigerants and steam)
        Public FluidPressureDrop As Double      ' kPa
        Public FluidVelocity As Double          ' m/s
        Public FaceVelocity As Double           ' m/s
        Public Condensate As Double             ' kg/h
        Public ExchangeSurface As Double        ' m²
        Public InternalVolume As Double         ' dm³
        Public PressureDropDegradation As Double ' K
        ''' <summary>
        ''' Each entry is a code and a text joined by a semicolon, for example "W1;…".
        ''' </summary>
        Public Warnings As New List(Of String)
    End Class

    Public Class CoilsDesignData
        Public Params As Teltavel.C8DllNet.Public.DllMain.TDesignParams
        Public Design_OutputArray(,) As Double
    End Class

    ''' <summary>
    ''' Modality below 3 selects the liquid branch and 3 or above the phase-change branch. 6 uses
    ''' Fluid and SaturationTemp; 3 to 5 use Refrigerant, with 4 taking CondensingTemp and the
    ''' others EvaporatingTemp. FluidFlow above 0 means the flow is given; otherwise it is solved
    ''' from FluidOutlet.
    ''' </summary>
    Public Class CoilsProject
        Public Modality As Integer
        Public Geometry As GeometryDtoFull
        Public TubeMaterial, FinMaterial As MaterialDto
        Public InletManifold, OutletManifold As ManifoldDto
        Public ManifoldPosition As Integer
        Public TubeThickness, FinThickness, Height, Length As Double    ' mm
        Public SkippedTubes, Circuits, Rows As Integer
        Public FinPitch As Double                                       ' mm
        Public Altitude, AirFlow, AirInletDB, AirInletRH As Double      ' m, m³/s, °C, %
        Public Fluid As FluidDtoFull
        Public Refrigerant As RefrigerantDtoFull
        Public Concentration, FluidInlet, FluidOutlet, FluidFlow As Double  ' %, °C, °C, m³/h
        Public EvaporatingTemp, CondensingTemp, Superheat, Subcooling, Recirculation As Double
        Public SaturationTemp As Double
        Public CalculationData As New CoilsCalculationData
        Public DesignData As CoilsDesignData
    End Class

    ''' <summary>Properties of a fluid at one state: kg/m³, J/kgK, W/mK, Pa·s.</summary>
    Public Class FluidState
        Public Density, SpecificHeat, Conductivity, Viscosity As Double
    End Class

    ''' <summary>Moist air at a given total pressure (ASHRAE formulas); h in J/kg dry air, w in kg/kg.</summary>
    Friend Module Psychro
        Friend Function Pressure(altitude As Double) As Double
            ' At 0 m this gives 101325 Pa; at 1000 m the base is 0.97744, and raised to 5.2559
            ' that gives about 89.9 kPa.
            Return 101325 * (1 - 0.0000225577 * altitude) ^ 5.2559
        End Function
        Friend Function Pws(t As Double) As Double
            ' At 20 °C: 17.625·20/263.04 = 1.340, exp = 3.819, so about 2333 Pa.
            Return 610.94 * Math.Exp(17.625 * t / (t + 243.04))
        End Function
        Friend Function W(t As Double, rh As Double, p As Double) As Double
            ' At 20 °C and 50 % at sea level, pw = 1167 Pa and w = 0.621945·1167/(101325−1167) ≈
            ' 0.00725 kg/kg.
            Dim pw As Double = rh / 100 * Pws(t)
            Return 0.621945 * pw / (p - pw)
        End Function
        Friend Function RH(t As Double, w As Double, p As Double) As Double
            ' Supersaturated states are reported as 100 %.
            Return Math.Min(100, w * p / (0.621945 + w) / Pws(t) * 100)
        End Function
        Friend Function H(t As Double, w As Double) As Double
            ' At 20 °C and w = 0.00725: 20120 + 0.00725·2538200 ≈ 38520 J/kg.
            Return 1006 * t + w * (2501000 + 1860 * t)
        End Function
        Friend Function HSat(t As Double, p As Double) As Double
            Return H(t, W(t, 100, p))
        End Function
        Friend Function TSat(hh As Double, p As Double) As Double
            ' This is a bisection between −40 and 100 °C, which relies on HSat rising with t.
            ' Sixty halvings shrink the bracket far below any useful precision; an enthalpy
            ' outside the range gives a value at the nearer bound.
            Dim lo As Double = -40, hi As Double = 100
            For i As Integer = 1 To 60
                Dim m As Double = (lo + hi) / 2
                If HSat(m, p) > hh Then hi = m Else lo = m
            Next
            Return (lo + hi) / 2
        End Function
        Friend Function RHFromWetBulb(t As Double, twb As Double, p As Double) As Double
            Dim ws As Double = W(twb, 100, p)
            ' This is the psychrometric wet-bulb balance in kJ units, giving the humidity ratio
            ' that RH then converts.
            Dim ww As Double = ((2501 - 2.326 * twb) * ws - 1.006 * (t - twb)) / (2501 + 1.86 * t - 4.186 * twb)
            Return RH(t, ww, p)
        End Function
        Friend Function Density(t As Double, w As Double, p As Double) As Double
            ' 287.055 J/kgK is the gas constant of dry air, and the w terms correct it for water
            ' vapour.
            Return p / (287.055 * (t + 273.15)) * (1 + w) / (1 + 1.6078 * w)
        End Function
    End Module

    ''' <summary>One finned-tube coil: air side, fin and tube side, ε-NTU (Braun's enthalpy method when wet).</summary>
    Friend Class CoilCalculator
        Private ReadOnly _props As Services.FluidPropertyService
        ''' <summary>
        ''' Checked against tubes per circuit times tube length in Calculate unless bNoLengthLimit
        ''' is set.
        ''' </summary>
        Friend Const MaxCircuitLength As Double = 60    ' m, the equivalent-length limit of a circuit

        Friend Sub New(props As Services.FluidPropertyService)
            _props = props
        End Sub

        ''' <summary>Calculates p in place; fluid flow given (m³/h), or found from the fluid outlet temperature.</summary>
        Friend Sub Calculate(p As CoilsProject, bNoLengthLimit As Boolean, bNotAddManifoldsVolume As Boolean)
            ' The new result object is attached before any check, so an early error never leaves
            ' results from an earlier run on p.
            Dim r As New CoilsCalculationData
            p.CalculationData = r
            Dim g As GeometryDtoFull = p.Geometry
            If g Is Nothing OrElse p.TubeMaterial Is Nothing OrElse p.FinMaterial Is Nothing Then r.ErrorCode = 1 : Return
            ' Tubes per row: a 1000 mm height at a 25 mm pitch gives 40, less the skipped tubes.
            Dim nt As Integer = CInt(Math.Floor(p.Height / g.TubePitch)) - p.SkippedTubes
            If nt < 1 OrElse p.Rows < 1 OrElse p.Length <= 0 OrElse p.FinPitch <= p.FinThickness OrElse p.AirFlow <= 0 Then r.ErrorCode = 4 : Return
            ' Each circuit needs at least one tube, so the count runs from 1 to the total number
            ' of tubes.
            If p.Circuits < 1 OrElse p.Circuits > nt * p.Rows Then r.ErrorCode = 5 : Return

            ' Geometry (m)
            Dim de As Double = g.TubeDiameter / 1000, tf As Double = p.FinThickness / 1000, fp As Double = p.FinPitch / 1000
            ' dc is the collar diameter, the tube outside diameter plus two fin thicknesses; di is
            ' the bore.
            Dim dc As Double = de + 2 * tf, di As Double = de - 2 * p.TubeThickness / 1000
            Dim pt As Double = g.TubePitch / 1000, pl As Double = g.RowPitch / 1000
            Dim hgt As Double = p.Height / 1000, len As Double = p.Length / 1000
            Dim tubes As Integer = nt * p.Rows
            ' Both faces of each fin are counted: the row's fin area less the collar holes, times
            ' len/fp fins.
            Dim af As Double = 2 * p.Rows * (hgt * pl - nt * Math.PI / 4 * dc * dc) * (len / fp)
            Dim at As Double = tubes * Math.PI * dc * len * (1 - tf / fp)
            Dim ao As Double = af + at, ai As Double = tubes * Math.PI * di * len
            ' The minimum free area is the face area narrowed by the tube collars and by the fin
            ' thickness.
            Dim amin As Double = hgt * len * (1 - dc / pt) * (1 - tf / fp)
            ' For 40 tubes × 4 rows on 8 circuits at 1.2 m, each circuit is 20 tubes and 24 m
            ' long.
            Dim circuitLength As Double = tubes / p.Circuits * len
            If circuitLength > MaxCircuitLength AndAlso Not bNoLengthLimit Then r.ErrorCode = 8 : Return

            ' Air side
            Dim pa As Double = Psychro.Pressure(p.Altitude)
            Dim win As Double = Psychro.W(p.AirInletDB, p.AirInletRH, pa)
            Dim rho As Double = Psychro.Density(p.AirInletDB, win, pa)
            Dim ma As Double = p.AirFlow * rho
            Dim cpa As Double = 1006 + 1860 * win
            Dim gmax As Double = ma / amin
            ' Reynolds number on the collar diameter, with air viscosity fixed at 1.81e-5 Pa·s.
            Dim re As Double = gmax * dc / 0.0000181
            Dim j As Double = 0.14 * re ^ -0.328 * (pt / pl) ^ -0.502 * ((fp - tf) / dc) ^ 0.0312
            ' ho = j·G·cp/Pr^(2/3), with the Prandtl number of air taken as 0.71.
            Dim ho As Double = j * gmax * cpa / 0.71 ^ (2 / 3)
            Dim ff As Double = 0.508 * re ^ -0.521 * (pt / dc) ^ 1.318
            r.AirPressureDrop = ff * ao / amin * gmax * gmax / (2 * rho)
            ' 2 m³/s through a 1.0 × 1.2 m face gives 1.67 m/s.
            r.FaceVelocity = p.AirFlow / (hgt * len)

            ' Fin efficiency (Schmidt, staggered tubes)
            Dim rt As Double = dc / 2, xm As Double = pt / 2, xl As Double = Math.Sqrt((pt / 2) ^ 2 + pl * pl) / 2
            ' Schmidt's equivalent radius ratio for a hexagonal fin around staggered tubes; xl is
            ' half the distance to a tube in the next row.
            Dim req As Double = 1.27 * xm / rt * Math.Sqrt(xl / xm - 0.3)
            Dim phi As Double = (req - 1) * (1 + 0.35 * Math.Log(req))
            Dim mf As Double = Math.Sqrt(2 * ho / (p.FinMaterial.Conductivity * tf)) * rt * phi
            ' The surface efficiency applies the fin efficiency tanh(mf)/mf to the fin share of
            ' the area only.
            Dim etaO As Double = 1 - af / ao * (1 - Math.Tanh(mf) / mf)
            Dim rWall As Double = Math.Log(de / di) / (2 * Math.PI * p.TubeMaterial.Conductivity * len * tubes)
            Dim rAir As Double = 1 / (etaO * ho * ao)
            r.ExchangeSurface = ao
            ' The bore volume in m³ times 1000 gives dm³.
            r.InternalVolume = tubes * Math.PI / 4 * di * di * len * 1000
            If Not bNotAddManifoldsVolume Then
                For Each m As ManifoldDto In {p.InletManifold, p.OutletManifold}
                    If m IsNot Nothing Then r.InternalVolume += Math.PI / 4 * (m.Diameter / 1000) ^ 2 * hgt * 1000   ' a header as tall as the coil
                Next
            End If

            Dim hin As Double = Psychro.H(p.AirInletDB, win)
            Dim q As Double   ' W, positive when the air is heated
            Dim wout As Double = win
            Dim tout As Double
            Dim twoPhase As Boolean = (p.Modality >= 3)
            If Not twoPhase Then
                ' Water or brine: outlet and flow found together
                If p.Fluid Is Nothing Then r.ErrorCode = 3 : Return
                ' With a given flow, the first guess puts the outlet 0.5 K from the inlet toward
                ' the air temperature; otherwise the requested outlet is used.
                Dim tfo As Double = If(p.FluidFlow > 0, p.FluidInlet + 0.5 * Math.Sign(p.AirInletDB - p.FluidInlet), p.FluidOutlet)
                Dim fs As FluidState = Nothing, mw As Double, hi As Double, v As Double
                For it As Integer = 1 To If(p.FluidFlow > 0, 30, 60)
                    ' Properties are taken between the inlet and the current outlet estimate, so
                    ' they are refreshed on every pass.
                    fs = _props.Secondary(p.Fluid, p.Concentration, p.FluidInlet, tfo)
                    If fs Is Nothing Then r.ErrorCode = 7 : Return
                    If p.FluidFlow > 0 Then
                        mw = p.FluidFlow / 3600 * fs.Density
                    ElseIf it = 1 Then
                        If p.FluidOutlet = p.FluidInlet Then r.ErrorCode = 6 : Return
                        ' The first guess is 0.3 × the air mass flow; later passes keep the mw
                        ' rescaled below.
                        mw = 0.3 * ma
                    End If
                    v = mw / p.Circuits / (fs.Density * Math.PI / 4 * di * di)
                    hi = TubeSideHtc(fs, v, di)
                    ' The tube-side resistance is 1/(hi·ai), recomputed each pass from the new
                    ' velocity.
                    Dim res As Double() = Exchange(ma, cpa, hin, p.AirInletDB, win, pa, mw * fs.SpecificHeat, p.FluidInlet, rAir, rWall, 1 / (hi * ai), etaO * ho * ao)
                    q = res(0) : tout = res(1) : wout = res(2)
                    ' The energy balance on the fluid gives the outlet: q is positive when the air
                    ' is heated, so the fluid then cools.
                    Dim newTfo As Double = p.FluidInlet - q / (mw * fs.SpecificHeat)
                    If p.FluidFlow > 0 Then
                        If Math.Abs(newTfo - tfo) < 0.0001 Then tfo = newTfo : Exit For
                        tfo = newTfo
                    Else
                        ' Flow that gives the requested outlet: scaled by the ratio of the fluid's temperature changes
                        Dim err As Double = newTfo - p.FluidOutlet
                        If Math.Abs(err) < 0.001 Then Exit For
                        ' With inlet 7 °C, requested outlet 12 °C and computed outlet 10 °C, the
                        ' ratio is 3/5 = 0.6, so the flow drops to 60 % and the rise grows. Each
                        ' step is clamped to between 0.2 and 5 times.
                        mw *= Math.Max(0.2, Math.Min(5, (newTfo - p.FluidInlet) / (p.FluidOutlet - p.FluidInlet)))
                    End If
                Next
                ' These results come from the last pass, whether or not the tolerance was met.
                r.FluidOutlet = p.FluidInlet - q / (mw * fs.SpecificHeat)
                r.FluidFlow = mw / fs.Density * 3600
                r.FluidVelocity = v
                ' Integer division gives tubes per circuit: 160 tubes on 8 circuits gives 20 tubes
                ' and 19 bends.
                r.FluidPressureDrop = (TubeDp(fs, v, di, circuitLength, tubes \ p.Circuits) + ManifoldDp(fs.Density, mw, p)) / 1000
                If v < 0.3 OrElse v > 2.5 Then r.Warnings.Add(String.Format("W2;Fluid velocity {0:0.00} m/s out of 0.3-2.5 m/s", v))
            Else
                ' Evaporating or condensing refrigerant, or condensing steam: the fluid stays at its saturation temperature
                Dim tsatF As Double, latent As Double, fs As FluidState, prs As Double = 0
                If p.Modality = 6 Then
                    If p.Fluid Is Nothing Then r.ErrorCode = 3 : Return
                    tsatF = p.SaturationTemp
                    latent = _props.LatentHeatOfWater(p.Fluid.IndFluido, tsatF)
                    fs = _props.Liquid(p.Fluid.IndFluido, p.Fluid.FileName, tsatF, 0)
                Else
                    If p.Refrigerant Is Nothing Then r.ErrorCode = 3 : Return
                    Dim rf As RefrigerantDtoFull = p.Refrigerant
                    tsatF = If(p.Modality = 4, p.CondensingTemp, p.EvaporatingTemp)
                    If tsatF >= rf.CriticalTemperature Then r.ErrorCode = 9 : Return
                    ' The latent heat at the normal boiling point is scaled by a Watson-type ratio
                    ' with exponent 0.38: at the boiling point the ratio is 1, and halfway to
                    ' critical 0.5^0.38 ≈ 0.77.
                    latent = rf.LatentHeatNbp * 1000 * ((rf.CriticalTemperature - tsatF) / (rf.CriticalTemperature - rf.NormalBoilingPoint)) ^ 0.38
                    ' prs is in Pa for the degradation formula below, and is passed to Liquid
                    ' divided by 1000.
                    prs = _props.SaturationPressure(rf, tsatF) * 100000
                    fs = _props.Liquid(rf.IndFluido, rf.FileName, tsatF, prs / 1000)
                End If
                If fs Is Nothing Then r.ErrorCode = 7 : Return
                ' Latent heat per kg circulated: superheat, subcooling and recirculation rate
                Dim perKg As Double = latent
                If p.Modality = 3 Then perKg += 0.5 * fs.SpecificHeat * p.Superheat   ' vapour cp about half the liquid's
                If p.Modality = 4 Then perKg += fs.SpecificHeat * p.Subcooling
                If p.Modality = 6 Then perKg += 2000 * p.Superheat + fs.SpecificHeat * p.Subcooling   ' steam cp about 2 kJ/kgK
                ' At a recirculation of 3, each kilogram takes up a third of the latent heat, so
                ' the mass flow triples.
                If p.Modality = 5 AndAlso p.Recirculation > 1 Then perKg /= p.Recirculation
                ' hi starts at 3000 W/m²K and is refined for ten fixed passes without a
                ' convergence test.
                Dim hi As Double = 3000, mr As Double, v As Double
                For it As Integer = 1 To 10
                    ' An infinite capacity rate holds the fluid at tsatF throughout the exchange.
                    Dim res As Double() = Exchange(ma, cpa, hin, p.AirInletDB, win, pa, Double.PositiveInfinity, tsatF, rAir, rWall, 1 / (hi * ai), etaO * ho * ao)
                    q = res(0) : tout = res(1) : wout = res(2)
                    mr = Math.Abs(q) / perKg
                    v = mr / p.Circuits / (fs.Density * Math.PI / 4 * di * di)
                    ' The factor 2.5 on the all-liquid coefficient stands in for two-phase boiling
                    ' or condensation.
                    hi = 2.5 * TubeSideHtc(fs, v, di)      ' two-phase enhancement over the all-liquid value
                Next
                r.FluidOutlet = tsatF
                r.FluidFlow = mr * 3600
                r.FluidVelocity = v
                ' The factor 5 on the all-liquid drop stands in for two-phase friction.
                Dim dp As Double = 5 * TubeDp(fs, v, di, circuitLength, tubes \ p.Circuits)
                r.FluidPressureDrop = dp / 1000
                ' Clausius–Clapeyron, dT = dp·R·T²/(L·M·p), turns the pressure drop into a
                ' saturation-temperature loss in K; MolarMass is divided by 1000 to give kg/mol.
                ' It only applies to refrigerants, where prs was set.
                If prs > 0 Then r.PressureDropDegradation = dp * 8.314 * (tsatF + 273.15) ^ 2 / (latent * p.Refrigerant.MolarMass / 1000 * prs)
            End If

            ' Capacities are magnitudes, so heating and cooling both come out positive.
            r.Capacity = Math.Abs(q) / 1000
            r.SensibleCapacity = Math.Abs(ma * cpa * (tout - p.AirInletDB)) / 1000
            r.AirOutletDB = tout
            r.AirOutletRH = Psychro.RH(tout, wout, pa)
            ' Moisture removed from the air in kg/s, times 3600 to give kg/h, and never negative.
            r.Condensate = Math.Max(0, ma * (win - wout) * 3600)
            ' A wet coil is given 25 % more air-side pressure drop.
            If r.Condensate > 0 Then r.AirPressureDrop *= 1.25
            If r.FaceVelocity > 3 Then r.Warnings.Add(String.Format("W1;Face velocity {0:0.00} m/s over 3 m/s", r.FaceVelocity))
            If r.Condensate > 0 AndAlso r.FaceVelocity > 2.5 Then r.Warnings.Add("W3;Condensate carry-over: a drop eliminator is needed")
        End Sub

        ''' <summary>Air against a fluid entering at tfi with capacity rate cf (W/K; infinite when it changes phase).
        ''' Returns {Q (W, to the air), air outlet DB, air outlet w}: the larger of the dry and the wet (Braun) results.</summary>
        Private Shared Function Exchange(ma As Double, cpa As Double, hin As Double, tin As Double, win As Double, pa As Double,
                                         cf As Double, tfi As Double, rAir As Double, rWall As Double, rIn As Double, hoAo As Double) As Double()
            ' Dry
            Dim ca As Double = ma * cpa
            ' The air, wall and tube-side resistances act in series.
            Dim ua As Double = 1 / (rAir + rWall + rIn)
            Dim eps As Double = Effectiveness(ua, ca, cf)
            ' qDry is positive when the fluid is warmer than the air.
            Dim qDry As Double = eps * Math.Min(ca, cf) * (tfi - tin)
            Dim result As Double() = {qDry, tin + qDry / ca, win}
            ' A fluid at or above the air temperature cannot bring the surface below the dew
            ' point, so the dry result is final.
            If tfi >= tin Then Return result
            ' Wet: surface below the dew point
            Dim cs As Double = (Psychro.HSat(tfi + 0.5, pa) - Psychro.HSat(tfi - 0.5, pa))
            Dim uaw As Double = 1 / (cs * (rWall + rIn) + cpa * rAir)   ' kg/s
            ' mStar is 0 for a phase-changing fluid, which reduces the effectiveness to 1 −
            ' exp(−ntu).
            Dim mStar As Double = If(Double.IsInfinity(cf), 0, ma * cs / cf)
            Dim ntu As Double = uaw / ma
            Dim epsW As Double = If(Math.Abs(1 - mStar) < 0.000001, ntu / (1 + ntu), (1 - Math.Exp(-ntu * (1 - mStar))) / (1 - mStar * Math.Exp(-ntu * (1 - mStar))))
            Dim qWet As Double = epsW * ma * (Psychro.HSat(tfi, pa) - hin)
            ' Both values are negative when cooling, so the dry result is kept unless the wet one
            ' removes more heat.
            If qWet >= qDry Then Return result
            Dim hout As Double = hin + qWet / ma
            Dim ntuO As Double = hoAo / (ma * cpa)
            ' The effective surface enthalpy is found by treating the outer surface as a
            ' single-stream exchanger with NTU hoAo/(ma·cpa).
            Dim hsEff As Double = hin - (hin - hout) / (1 - Math.Exp(-ntuO))
            Dim tsEff As Double = Psychro.TSat(hsEff, pa)
            Dim tout As Double = tsEff + (tin - tsEff) * Math.Exp(-ntuO)
            ' The outlet w solves H(tout, w) = hout and is capped at the inlet value, since a
            ' cooling coil does not add moisture.
            Dim wout As Double = Math.Min(win, (hout - 1006 * tout) / (2501000 + 1860 * tout))
            Return {qWet, tout, wout}
        End Function

        ''' <summary>Counterflow effectiveness (many rows in counter-cross flow).</summary>
        Private Shared Function Effectiveness(ua As Double, ca As Double, cf As Double) As Double
            ' cr is 0 when the fluid changes phase, since its capacity rate is infinite.
            Dim cmin As Double = Math.Min(ca, cf), cr As Double = If(Double.IsInfinity(cf), 0, cmin / Math.Max(ca, cf))
            Dim ntu As Double = ua / cmin
            ' For balanced streams the general formula would divide zero by zero, so the limit
            ' ntu/(1+ntu) is used.
            If Math.Abs(1 - cr) < 0.000001 Then Return ntu / (1 + ntu)
            Return (1 - Math.Exp(-ntu * (1 - cr))) / (1 - cr * Math.Exp(-ntu * (1 - cr)))
        End Function

        Private Shared Function TubeSideHtc(fs As FluidState, v As Double, di As Double) As Double
            Dim re As Double = fs.Density * v * di / fs.Viscosity
            Dim pr As Double = fs.SpecificHeat * fs.Viscosity / fs.Conductivity
            ' Fully developed laminar flow gives Nu 3.66. Above Re 2300, Gnielinski's formula with
            ' the Petukhov friction factor is used, never below 3.66.
            Dim nu As Double = 3.66
            If re > 2300 Then
                Dim f As Double = (0.79 * Math.Log(re) - 1.64) ^ -2
                nu = Math.Max(3.66, f / 8 * (re - 1000) * pr / (1 + 12.7 * Math.Sqrt(f / 8) * (pr ^ (2 / 3) - 1)))
            End If
            Return nu * fs.Conductivity / di
        End Function

        ''' <summary>Friction along the circuit plus its return bends (Pa).</summary>
        Private Shared Function TubeDp(fs As FluidState, v As Double, di As Double, lc As Double, tubesPerCircuit As Integer) As Double
            Dim re As Double = fs.Density * v * di / fs.Viscosity
            ' Laminar friction is 64/Re; turbulent uses Blasius.
            Dim f As Double = If(re < 2300, 64 / re, 0.316 * re ^ -0.25)
            ' Each return bend adds 0.7 velocity heads: 20 tubes per circuit give 19 bends.
            Return (f * lc / di + 0.7 * Math.Max(0, tubesPerCircuit - 1)) * fs.Density * v * v / 2
        End Function

        Private Shared Function ManifoldDp(density As Double, mw As Double, p As CoilsProject) As Double
            Dim dp As Double = 0
            For Each m As ManifoldDto In {p.InletManifold, p.OutletManifold}
                If m IsNot Nothing Then
                    ' Each header carries the whole flow and costs 1.5 velocity heads.
                    Dim vm As Double = mw / (density * Math.PI / 4 * (m.Diameter / 1000) ^ 2)
                    dp += 1.5 * density * vm * vm / 2
                End If
            Next
            Return dp
        End Function
    End Class

End Namespace
