''' <summary>
''' One wheel configuration plus one pair of air streams. Results are computed when the second of
''' setRotorData* / setFlowData is called and then read from cached fields.
''' </summary>
Public Class Rotor

    ''' <summary>
    ''' Both must be true before calculate runs; the rotor setter sets the first, setFlowData the
    ''' second.
    ''' </summary>
    Private bolSetRotor, bolSetFlode As Boolean

    ''' <summary>
    ''' Wheel depth exactly as passed in. GetRotorDepth accepts only 100, 150, 200 and 250, so any
    ''' value that reaches calculate is one of those four. The price code, the type string and many
    ''' correction tables test these literal numbers, and every physical formula divides it by 1000
    ''' before use.
    ''' </summary>
    Private iRotorDjup As Int32
    ''' <summary>
    ''' Corrugation wave length, chosen from the well band in setRotorDataLeakFull. calculate
    ''' subtracts the foil thickness from it to get the base width of the triangular channel, so it
    ''' moves channel area, perimeter and every pressure-drop and transfer term that follows.
    ''' </summary>
    Private dRotorWellängd As Double
    ''' <summary>
    ''' Foil thickness, fixed per rotor type. It is subtracted from both channel dimensions and,
    ''' taken over the channel area, gives the share of the face filled by foil. That share feeds
    ''' pressure drop, matrix mass, transfer surface and the sealing factor.
    ''' </summary>
    Private dRotorFolietjocklek As Double
    ''' <summary>
    ''' Absorption material code, set to 0 or 2 by the type switch despite its Double-style prefix.
    ''' Any value above 0 turns on the absorbed-water branch in calculate, and the value itself
    ''' selects the polynomial inside fVattenabsorbtion.
    ''' </summary>
    Private dRotorAbsorbtionsmaterial As Int16
    ''' <summary>
    ''' Absorption constant per type, scaled by 0.4 at the end of setup. A value above 0 lets the
    ''' humidity-transfer efficiency be computed at all, and a value above 0.005 also blends that
    ''' efficiency with the temperature efficiency.
    ''' </summary>
    Private dRotorAbsorbtionskonstant As Double
    ''' <summary>
    ''' Numeric well height after the non-positive guard. It picks the well band and sets the
    ''' channel height; one depth-100 table in calculate also compares it with exactly 1.4.
    ''' </summary>
    Private dRotorWellHöjd As Double
    ''' <summary>
    ''' Heat capacity of the foil material. It enters only sMinRPMTemp, where a larger value lowers
    ''' the speed needed for full temperature recovery and so makes the speed penalty less likely.
    ''' </summary>
    Private dRotorVärmekap As Double
    ''' <summary>
    ''' Material density, 2700 for every type. calculate uses it for the matrix mass rotorvikt and
    ''' in sMinRPMTemp; the weight code uses its own 2700 constants instead.
    ''' </summary>
    Private dRotorDensitet As Double
    ''' <summary>
    ''' Multiplier on the fitted Reynolds term for the humidity side. It scales consideringReynolds
    ''' and through it the humidity NTU called cost, so it has no effect on the temperature
    ''' efficiency.
    ''' </summary>
    Private dRotorBetaKonstant As Double

    ''' <summary>
    ''' Nominal speed, 20 or 12 depending on type. calculate compares sMinRPMTemp and sMinRPMFukt
    ''' with it for the recovery penalty, and the speed-correction branches fire only when dRPM
    ''' differs from it.
    ''' </summary>
    Private dRPMnom As Double
    ''' <summary>
    ''' Operating speed as passed in, with no range check. The efficiency speed corrections apply
    ''' only inside their own rpm ranges, and Lekage_RWT uses it for the rim speed that drives
    ''' carry-over.
    ''' </summary>
    Private dRPM As Double
    ''' <summary>
    ''' Diameter kept as a Double although it arrives as Int32. calculate and the weight code
    ''' compare it against band limits, and helper rotors receive it back through CInt.
    ''' </summary>
    Private dDiameter As Double

    ''' <summary>
    ''' Outdoor volume flow. It becomes supply mass through the outdoor density, and is divided by
    ''' the free area for SOA and by half the face ring for the face velocity.
    ''' </summary>
    Private sOAVolym As Double
    ''' <summary>
    ''' Outdoor temperature. calculate adds 0.001 when it equals the exhaust temperature, and that
    ''' nudged value is stored back here and returned by TemperatureOutdoor.
    ''' </summary>
    Private sOAtemperatur As Double
    ''' <summary>
    ''' Outdoor relative humidity in percent: calculate compares it with 1, 5 and 10 for the
    ''' sorption types and averages it with the exhaust value over 200 to get a fraction.
    ''' </summary>
    Private sOArelfukt As Double
    ''' <summary>
    ''' Exhaust volume flow. It becomes exhaust mass through the exhaust density and sets both EAAV
    ''' and the exhaust face velocity.
    ''' </summary>
    Private sEAVolym As Double
    Private sEAtemperatur As Double
    ''' <summary>
    ''' Exhaust relative humidity in percent, handed unchanged to the humidity helpers and to the
    ''' absorption curve.
    ''' </summary>
    Private sEArelfukt As Double
    ''' <summary>
    ''' Air pressure handed to every humidity, density and enthalpy helper. calculate replaces a
    ''' value of zero or below with 101300 and keeps that replacement for later runs.
    ''' </summary>
    Private sLuftTryck As Double
    ''' <summary>
    ''' Forced air density. Any positive value replaces every computed stream density; zero or below
    ''' means each stream's density is computed from its own state.
    ''' </summary>
    Private sLuftDensitet As Double

    ''' <summary>
    ''' calculate applies leakage when CasingType is non-empty; this value is passed on to the
    ''' helper rotors.
    ''' </summary>
    Private udtLeakageCalc As eLeakageCalc
    ''' <summary>
    ''' Purge sector choice. The formulas only test paNone against the rest: it picks the ST3 fit
    ''' set and, in Lekage_RWT, removes exhaust carry-over from the balance.
    ''' </summary>
    Private udtPurgeAngle As ePurgeAngle
    Private iDifferencePressure As Int32                                            'Value for Round and Hexagonal casing
    ''' <summary>
    ''' Casing identifier. An empty string makes calculate skip the leakage model and zero OACF,
    ''' EATR and the stored difference pressure.
    ''' </summary>
    Private sCasingType As String
    'Output Data
    Private sSupplyTryckfall As Double
    ''' <summary>
    ''' Supply mass flow, computed as outdoor volume times outdoor density. It is the numerator of
    ''' EAMcorr and scales recovery, free water and the corrected mass flows.
    ''' </summary>
    Private sSupplyLuftMassa As Double
    ''' <summary>
    ''' Face velocity on the supply half of the ring between wheel diameter and purge length; every
    ''' correction table in calculate is looked up with this value.
    ''' </summary>
    Private sSupplyFaceHastighet As Double
    ''' <summary>
    ''' Supply humidity efficiency: the share of the outdoor-to-exhaust absolute-humidity difference
    ''' that the supply air reaches. calculate caps it at 1.01 at the end.
    ''' </summary>
    Private sSupplyFuktEff As Double
    ''' <summary>
    ''' Supply temperature efficiency, (supply − outdoor)/(exhaust − outdoor). It is rebuilt after
    ''' every correction and capped at 1.01.
    ''' </summary>
    Private sSupplyTempEff As Double
    ''' <summary>
    ''' Supply enthalpy efficiency, stored as an absolute value and held below 1.
    ''' </summary>
    Private sSupplyEnthalpyEff As Double
    Private sOADensitet As Double
    Private sOAAbsFukt As Double
    Private sOAEntalpi As Double
    Private sSAAbsFukt As Double
    Private sSATemperatur As Double
    Private sSADensitet As Double
    Private sSARelFukt As Double
    Private sSAEntalpi As Double
    Private sExhaustTryckfall As Double
    ''' <summary>
    ''' Exhaust mass flow, exhaust volume times exhaust density; it is the denominator of EAMcorr.
    ''' </summary>
    Private sExhaustLuftMassa As Double
    Private sExhaustFaceHastighet As Double
    Private sExhaustFuktEff As Double
    Private sExhaustTempEff As Double
    Private sExhaustEnthalpyEff As Double
    Private sEADensitet As Double
    Private sEAAbsFukt As Double
    Private sEAEntalpi As Double
    Private sWAAbsFukt As Double
    Private sWATemperatur As Double
    Private sWADensitet As Double
    Private sWARelFukt As Double
    Private sWAEntalpi As Double
    ''' <summary>
    ''' Moisture recovered into the supply air: absolute-humidity gain over 1000, times supply mass
    ''' and 3600.
    ''' </summary>
    Private sÅtervFukt As Double
    Private sÅtervTemperatur As Double
    Private sÅtervEntalpi As Double
    ''' <summary>
    ''' Latent recovery, computed as total enthalpy recovery minus the sensible part.
    ''' </summary>
    Private sÅtervLatent As Double
    ''' <summary>
    ''' Condensed water. It is non-zero only when a saturation re-solve ran in calculate.
    ''' </summary>
    Private sKondensvatten As Double
    ''' <summary>
    ''' Speed at which full temperature recovery would be reached; a value above dRPMnom triggers
    ''' the efficiency penalty.
    ''' </summary>
    Private sMinRPMTemp As Double
    ''' <summary>
    ''' Humidity counterpart of sMinRPMTemp. It is 0 for types without absorption material because
    ''' correctedHumidity stays 0 for them.
    ''' </summary>
    Private sMinRPMFukt As Double
    ''' <summary>
    ''' Effectiveness values equal the supply efficiencies times supply mass over the smaller mass,
    ''' so they exceed the efficiencies when supply is the larger stream.
    ''' </summary>
    Private sHumEffe As Double
    Private sTempEffe As Double
    Private sEnthalpyEffe As Double
    ''' <summary>
    ''' Pressure drop rescaled with the density computed from the outdoor state; it equals the
    ''' nominal drop whenever no forced density is given.
    ''' </summary>
    Private sSupplyTryckfallVerklig As Double
    Private sOADensitetVerklig As Double
    Private sSupplyHastighetVerklig As Double
    Private sExhaustTryckfallVerklig As Double
    Private sEADensitetVerklig As Double
    Private sExhaustHastighetVerklig As Double
    ''' <summary>
    ''' Outdoor air correction factor from Lekage_RWT, or 0 when no casing type is set.
    ''' </summary>
    Private sOACF As Double
    Private sEATR As Double
    ''' <summary>
    ''' Leakage-corrected flows and masses. They are assigned only when a casing type is set;
    ''' otherwise they keep whatever they held before, which is 0 on a new object.
    ''' </summary>
    Private sOAMassCorrOACF As Double
    Private sOAFlowCorrOACF As Double
    Private sWAFlowCorrOACF As Double
    Private sWAMassCorrOACF As Double
    Private sSAMassCorrOACF As Double
    Private sSAFlowCorrOACF As Double
    Private sEAFlowCorrOACF As Double
    Private sEAMassCorrOACF As Double

    ''' <summary>
    ''' Winded or sectorised. It selects the weight formulas, the pressure limits in the status
    ''' check, the purge lengths and the sectorised pressure factor.
    ''' </summary>
    Private udtStyle As RotorStyle
    ''' <summary>
    ''' Foil choice as passed in; stored and forwarded to helper rotors.
    ''' </summary>
    Private udtFoil As RotorFoil
    ''' <summary>
    ''' Depth as an enum from GetRotorDepth, used where the code switches on depth by enum rather
    ''' than by the number.
    ''' </summary>
    Private udtDepth As RotorDepth
    ''' <summary>
    ''' Well band derived from the numeric height; most correction tables in calculate branch on it.
    ''' </summary>
    Private udtWell As RotorWellHeight
    ''' <summary>
    ''' Horizontal flag; it adds the "H" suffix to the price key.
    ''' </summary>
    Private bHoriz As Boolean
    ''' <summary>
    ''' Rotor type code as given. It is assigned before the type check, so it holds a rejected code
    ''' after a failed setup.
    ''' </summary>
    Private strType As String
    ''' <summary>
    ''' Rotor kind from the type switch. It selects the humidity speed-correction polynomial in
    ''' calculate, and the sorption kind also gets the nominal speed of 20.
    ''' </summary>
    Private udtRotorKind As RotorKind

    ''' <summary>
    ''' cRaisePDStd is also used as the plain number 1.3 in the efficiency corrections, and
    ''' cRaisePDSect scales the SE3 pressure drop.
    ''' </summary>
    Private Const cRaisePDStd As Double = 1.3              'Raise value for PresureDrop STD
    ''' <summary>
    ''' Raise factor for the HM and SH types, applied to both pressure drops in the general
    ''' assembly.
    ''' </summary>
    Private Const cRaisePDHS As Double = 1.45              'Raise value for PresureDrop for hygroscopic rotors
    Private Const cRaisePDSect As Double = 1.05           'Raise value for PresureDrop Sectorised
    ''' <summary>
    ''' Flat addition applied after the pressure factors in the general assembly; ST3 resets it to 0
    ''' and SE at depth 100 raises it to 12.
    ''' </summary>
    Private Const cAddToPDSTD As Int16 = 10                 'Add value PresureDrop STD
    ''' <summary>
    ''' Multiplies the balanced-flow temperature efficiency for every type outside the sorption
    ''' group.
    ''' </summary>
    Private Const cFactTempEffSTD As Double = 0.96224       'Factor on Temp Calculation for Std rotors
    ''' <summary>
    ''' Same multiplier for the sorption types HM and SH.
    ''' </summary>
    Private Const cFactTempEffHS As Double = 0.960425       'Factor on Temp Calculation for Hygroscopic rotors
    ''' <summary>
    ''' Set per type in setRotorDataLeakFull; the type switch reassigns them, and the sectorised
    ''' factor is applied on top, so no earlier type's value carries over.
    ''' </summary>
    Private FactorPDSupply As Double
    Private FactorPDExhaust As Double
    Private AddToPD As Double
    Private FactorTempEff As Double
    ''' <summary>
    ''' Used for the SOA/EAAV free area; the face velocities use the purge ring instead.
    ''' </summary>
    Private Const cFreeArea As Double = 0.4700636942675     '0.24/ (1.6 * 1.6)

    ''' <summary>
    ''' Leakage is off and no casing type is set until a setter says otherwise.
    ''' </summary>
    Public Sub New()
        ' Both flags start false, so neither setter calculates until the other one has been
        ' called.
        bolSetRotor = False
        bolSetFlode = False
        udtLeakageCalc = eLeakageCalc.lcNoLeak
        udtPurgeAngle = ePurgeAngle.paNone
        ' An empty casing type keeps calculate from running the leakage model until a setter
        ' supplies one.
        sCasingType = ""
    End Sub

    ''' <summary>
    ''' Type code as stored, including a code rejected by the last setup call.
    ''' </summary>
    Public ReadOnly Property RotorType() As String
        Get
            Return strType
        End Get
    End Property

    ''' <summary>
    ''' Operating speed as passed in; the nominal speed used for comparisons is not exposed.
    ''' </summary>
    Public ReadOnly Property RPM() As Double
        Get
            Return dRPM
        End Get
    End Property

    ''' <summary>
    ''' The stored diameter came from an Int32, so CInt returns it unchanged.
    ''' </summary>
    Public ReadOnly Property Diameter() As Int32
        Get
            Return CInt(dDiameter)
        End Get
    End Property

    ''' <summary>
    ''' The value after the non-positive guard, so a height of 0 reads back as 0.0001.
    ''' </summary>
    Public ReadOnly Property Wellheight() As Double
        Get
            Return dRotorWellHöjd
        End Get
    End Property

    Public ReadOnly Property Depth() As Int32
        Get
            Return iRotorDjup
        End Get
    End Property

    ''' <summary>
    ''' Enum form of Depth. On a new object it reads d100, the enum default, until setup first
    ''' passes GetRotorDepth.
    ''' </summary>
    Public ReadOnly Property DepthType() As RotorDepth
        Get
            Return udtDepth
        End Get
    End Property

    Public ReadOnly Property Style() As RotorStyle
        Get
            Return udtStyle
        End Get
    End Property

    Public ReadOnly Property Foil() As RotorFoil
        Get
            Return udtFoil
        End Get
    End Property

    ''' <summary>
    ''' Read only by the price key, where True adds the "H" suffix.
    ''' </summary>
    Public ReadOnly Property Horizontal() As Boolean
        Get
            Return bHoriz
        End Get
    End Property

    ''' <summary>
    ''' calculate and Lekage_RWT only tell paNone apart from the other three values.
    ''' </summary>
    Public ReadOnly Property PurgeSectorAngle() As ePurgeAngle
        Get
            Return udtPurgeAngle
        End Get
    End Property

    ''' <summary>
    ''' calculate resets this to 0 when CasingType is empty.
    ''' </summary>
    Public ReadOnly Property DifferencePressure() As Int32
        Get
            Return iDifferencePressure
        End Get
    End Property

    ''' <summary>
    ''' Empty unless setRotorDataLeak supplied a casing type.
    ''' </summary>
    Public ReadOnly Property CasingType() As String
        Get
            Return sCasingType
        End Get
    End Property

    ''' <summary>
    ''' Computed from the outdoor inputs in calculate; 0 before the first calculation.
    ''' </summary>
    Public ReadOnly Property HumidityAbsoluteOutdoor() As Double
        Get
            Return sOAAbsFukt
        End Get
    End Property

    ''' <summary>
    ''' Equals AirDensity when that input is positive; otherwise the density of the outdoor state.
    ''' </summary>
    Public ReadOnly Property DensityOutdoor() As Double
        Get
            Return sOADensitet
        End Get
    End Property

    Public ReadOnly Property EnthalpyOutdoor() As Double
        Get
            Return sOAEntalpi
        End Get
    End Property

    Public ReadOnly Property HumidityAbsoluteSupply() As Double
        Get
            Return sSAAbsFukt
        End Get
    End Property

    Public ReadOnly Property DensitySupply() As Double
        Get
            Return sSADensitet
        End Get
    End Property

    Public ReadOnly Property EnthalpySupply() As Double
        Get
            Return sSAEntalpi
        End Get
    End Property

    ''' <summary>
    ''' Outdoor volume times outdoor density.
    ''' </summary>
    Public ReadOnly Property AirmassSupply() As Double
        Get
            Return sSupplyLuftMassa
        End Get
    End Property

    ''' <summary>
    ''' Final supply pressure drop after all type, well and velocity corrections; the status check
    ''' reads it through this property.
    ''' </summary>
    Public ReadOnly Property PressuredropSupply() As Double
        Get
            Return sSupplyTryckfall
        End Get
    End Property

    ''' <summary>
    ''' Volume over half the face ring, not over the free area used for SOA.
    ''' </summary>
    Public ReadOnly Property VelocitySupply() As Double
        Get
            Return sSupplyFaceHastighet
        End Get
    End Property

    Public ReadOnly Property HumidityAbsoluteExhaust() As Double
        Get
            Return sEAAbsFukt
        End Get
    End Property

    Public ReadOnly Property DensityExhaust() As Double
        Get
            Return sEADensitet
        End Get
    End Property

    Public ReadOnly Property EnthalpyExhaust() As Double
        Get
            Return sEAEntalpi
        End Get
    End Property

    ''' <summary>
    ''' Waste absolute humidity after saturation handling and the humidity-efficiency rebuild.
    ''' </summary>
    Public ReadOnly Property HumidityAbsoluteWaste() As Double
        Get
            Return sWAAbsFukt
        End Get
    End Property

    Public ReadOnly Property DensityWaste() As Double
        Get
            Return sWADensitet
        End Get
    End Property

    Public ReadOnly Property EnthalpyWaste() As Double
        Get
            Return sWAEntalpi
        End Get
    End Property

    ''' <summary>
    ''' Recomputed from the final waste temperature and humidity.
    ''' </summary>
    Public ReadOnly Property HumidityRelativeWaste() As Double
        Get
            Return sWARelFukt
        End Get
    End Property

    Public ReadOnly Property AirMassExhaust() As Double
        Get
            Return sExhaustLuftMassa
        End Get
    End Property

    Public ReadOnly Property PressuredropExhaust() As Double
        Get
            Return sExhaustTryckfall
        End Get
    End Property

    Public ReadOnly Property VelocityExhaust() As Double
        Get
            Return sExhaustFaceHastighet
        End Get
    End Property

    ''' <summary>
    ''' Supply mass times the supply enthalpy gain over outdoor.
    ''' </summary>
    Public ReadOnly Property RecoveryEnthalpy() As Double
        Get
            Return sÅtervEntalpi
        End Get
    End Property

    ''' <summary>
    ''' Sensible part: supply mass times temperature rise times 1.01.
    ''' </summary>
    Public ReadOnly Property RecoveryTemperature() As Double
        Get
            Return sÅtervTemperatur
        End Get
    End Property

    Public ReadOnly Property RecoveryLatent() As Double
        Get
            Return sÅtervLatent
        End Get
    End Property

    ''' <summary>
    ''' Includes the +0.001 nudge when outdoor and exhaust temperatures were equal.
    ''' </summary>
    Public ReadOnly Property TemperatureOutdoor() As Double
        Get
            Return sOAtemperatur
        End Get
    End Property

    Public ReadOnly Property TemperatureExhaust() As Double
        Get
            Return sEAtemperatur
        End Get
    End Property

    ''' <summary>
    ''' Supply temperature after all efficiency corrections.
    ''' </summary>
    Public ReadOnly Property TemperatureSupply() As Double
        Get
            Return sSATemperatur
        End Get
    End Property

    Public ReadOnly Property TemperatureWaste() As Double
        Get
            Return sWATemperatur
        End Get
    End Property

    ''' <summary>
    ''' Capped at 1.01 at the end of calculate.
    ''' </summary>
    Public ReadOnly Property EfficiencyTemperatureSupply() As Double
        Get
            Return sSupplyTempEff
        End Get
    End Property

    Public ReadOnly Property EfficiencyHumiditySupply() As Double
        Get
            Return sSupplyFuktEff
        End Get
    End Property

    ''' <summary>
    ''' Absolute value, held at 0.999 or below.
    ''' </summary>
    Public ReadOnly Property EfficiencyEnthalpySupply() As Double
        Get
            Return sSupplyEnthalpyEff
        End Get
    End Property

    Public ReadOnly Property EfficiencyTemperatureExhaust() As Double
        Get
            Return sExhaustTempEff
        End Get
    End Property

    Public ReadOnly Property EfficiencyHumidityExhaust() As Double
        Get
            Return sExhaustFuktEff
        End Get
    End Property

    Public ReadOnly Property EfficiencyEnthalpyExhaust() As Double
        Get
            Return sExhaustEnthalpyEff
        End Get
    End Property

    ''' <summary>
    ''' Supply temperature efficiency times supply mass over the smaller mass.
    ''' </summary>
    Public ReadOnly Property TemperatureEffectiveness() As Double
        Get
            Return sTempEffe
        End Get
    End Property

    Public ReadOnly Property HumidityEffectiveness() As Double
        Get
            Return sHumEffe
        End Get
    End Property

    ''' <summary>
    ''' Capped at 1.0, unlike the temperature and humidity effectiveness.
    ''' </summary>
    Public ReadOnly Property EnthalpyEffectiveness() As Double
        Get
            Return sEnthalpyEffe
        End Get
    End Property

    Public ReadOnly Property RecoveryHumidity() As Double
        Get
            Return sÅtervFukt
        End Get
    End Property

    ''' <summary>
    ''' Supply relative humidity after the 99 % capping.
    ''' </summary>
    Public ReadOnly Property HumidityRelativeSupply() As Double
        Get
            Return sSARelFukt
        End Get
    End Property

    ''' <summary>
    ''' The input value, returned unchanged.
    ''' </summary>
    Public ReadOnly Property HumidityRelativeExhaust() As Double
        Get
            Return sEArelfukt
        End Get
    End Property

    ''' <summary>
    ''' The input value, returned unchanged.
    ''' </summary>
    Public ReadOnly Property HumidityRelativeOutdoor() As Double
        Get
            Return sOArelfukt
        End Get
    End Property

    ''' <summary>
    ''' 0 unless a saturation re-solve ran in calculate.
    ''' </summary>
    Public ReadOnly Property FreeWater() As Double
        Get
            Return sKondensvatten
        End Get
    End Property

    ''' <summary>
    ''' Pressure drop per unit of SOA times the density-rescaled velocity.
    ''' </summary>
    Public ReadOnly Property PressuredropSupplyActual() As Double
        Get
            Return sSupplyTryckfallVerklig
        End Get
    End Property

    Public ReadOnly Property PressuredropExhaustActual() As Double
        Get
            Return sExhaustTryckfallVerklig
        End Get
    End Property

    ''' <summary>
    ''' 0 after any calculation without a casing type.
    ''' </summary>
    Public ReadOnly Property OutdoorAirCorrectionFactor() As Double
        Get
            Return sOACF
        End Get
    End Property

    ''' <summary>
    ''' 0 after any calculation without a casing type.
    ''' </summary>
    Public ReadOnly Property ExhaustAirTransferRatio() As Double
        Get
            Return sEATR
        End Get
    End Property

    ''' <summary>
    ''' Set by calculate only when CasingType is non-empty.
    ''' </summary>
    Friend ReadOnly Property AirFlowOutdoorCorrectedOACF() As Double
        Get
            Return sOAFlowCorrOACF
        End Get
    End Property

    ''' <summary>
    ''' Equals the outdoor volume when DifferencePressure ≥ 0, and outdoor volume × OACF when it is
    ''' negative.
    ''' </summary>
    Friend ReadOnly Property AirFlowSupplyCorrectedOACF() As Double
        Get
            Return sSAFlowCorrOACF
        End Get
    End Property

    ''' <summary>
    ''' Exhaust volume when DifferencePressure ≥ 0; exhaust plus (OACF − 1) × outdoor volume when
    ''' negative.
    ''' </summary>
    Friend ReadOnly Property AirFlowExhaustCorrectedOACF() As Double
        Get
            Return sEAFlowCorrOACF
        End Get
    End Property

    ''' <summary>
    ''' Exhaust plus (OACF − 1) × outdoor volume when DifferencePressure ≥ 0; the plain exhaust
    ''' volume when negative.
    ''' </summary>
    Friend ReadOnly Property AirFlowWasteCorrectedOACF() As Double
        Get
            Return sWAFlowCorrOACF
        End Get
    End Property

    ''' <summary>
    ''' Supply mass × OACF when DifferencePressure ≥ 0; the plain supply mass when negative.
    ''' </summary>
    Friend ReadOnly Property MassFlowOutdoorCorrectedOACF() As Double
        Get
            Return sOAMassCorrOACF
        End Get
    End Property

    Friend ReadOnly Property MassFlowSupplyCorrectedOACF() As Double
        Get
            Return sSAMassCorrOACF
        End Get
    End Property

    Friend ReadOnly Property MassFlowExhaustCorrectedOACF() As Double
        Get
            Return sEAMassCorrOACF
        End Get
    End Property

    Friend ReadOnly Property MassFlowWasteCorrectedOACF() As Double
        Get
            Return sWAMassCorrOACF
        End Get
    End Property

#Region " Rotor Data Related "

    ''' <summary>
    ''' setRotorData passes lcNoLeak and setRotorDataLeak passes lcUserDef; neither value is read by
    ''' the formulas in calculate.
    ''' </summary>
    Public Enum eLeakageCalc
        lcNoLeak = 0
        lcUserDef = 2
    End Enum

    ''' <summary>
    ''' calculate and the leakage model only distinguish no purge from any purge.
    ''' </summary>
    Public Enum ePurgeAngle
        ''' <summary>
        ''' paNone is the default from New and setRotorData; GetRotorPurgeSector maps the keys "3",
        ''' "5" and "9" to the other three values.
        ''' </summary>
        paNone
        pa025
        pa050
        pa100
    End Enum

    ''' <summary>
    ''' Clamped: below lowend it returns lowval, above highend it returns highval. Example: (1, 4,
    ''' 1, 0.95, 2.5) gives 0.975.
    ''' </summary>
    Private Function Interpolate(ByVal lowend As Double, ByVal highend As Double, ByVal lowval As Double, ByVal highval As Double, ByVal currentval As Double) As Double
        ' The callers in this class pass ends 1.0 and 4.0, so myDiff is 3 here.
        Dim myDiff As Double
        myDiff = highend - lowend
        If currentval < lowend Then
            Return lowval
        ElseIf currentval > highend Then
            Return highval
        Else
            Return lowval + ((highval - lowval) * ((currentval - lowend) / myDiff))
        End If
    End Function

    ''' <summary>
    ''' Same line as Interpolate but unclamped.
    ''' </summary>
    Private Function Extrapolate(ByVal lowend As Double, ByVal highend As Double, ByVal lowval As Double, ByVal highval As Double, ByVal currentval As Double) As Double
        ' Example: (1, 4, 1, 0.95, 7) gives 1 − 0.05·2 = 0.9, below highval, where Interpolate
        ' would return 0.95.
        Dim myDiff As Double
        myDiff = highend - lowend
        Return lowval + ((highval - lowval) * ((currentval - lowend) / myDiff))
    End Function

    ''' <summary>
    ''' Returns 0 for a zero divisor, so a 0 result can mean "undefined" as well as a true zero.
    ''' </summary>
    Private Function SafeDivide(ByVal divend As Double, ByVal divisor As Double) As Double
        ' Exact comparison with zero; a tiny non-zero divisor still divides and can give a very
        ' large result.
        If divisor = 0 Then
            Return 0.0
        Else
            Return divend / divisor
        End If
    End Function

    ''' <summary>
    ''' Fills every element. Calling it before each table keeps values from the previous table out
    ''' of the unused slots.
    ''' </summary>
    Private Sub FillArray(ByRef arrtofill() As Double, ByVal fillvalue As Double)
        Dim i As Integer
        ' UBound with dimension 1 gives the last index, 9 for the ten-element tables in calculate.
        For i = 0 To UBound(arrtofill, 1)
            arrtofill(i) = fillvalue
        Next
    End Sub

    Friend Function wellheightString() As String
        ' These letters appear both in typeString and in the middle part of the price key, so
        ' changing one changes price lookups as well.
        Select Case udtWell
            Case RotorWellHeight.wP
                wellheightString = "P"
            Case RotorWellHeight.wX
                wellheightString = "XL"
            Case RotorWellHeight.wE
                wellheightString = "E"
            Case RotorWellHeight.wS
                wellheightString = "SL"
            Case RotorWellHeight.wL
                wellheightString = "L"
            Case RotorWellHeight.wO
                wellheightString = "O"
            Case RotorWellHeight.wM
                wellheightString = "M"
            Case RotorWellHeight.wB
                wellheightString = "B"
            Case RotorWellHeight.wH
                wellheightString = "H"
            ' N has no case of its own and comes out through Case Else.
            Case Else
                wellheightString = "N"
        End Select
    End Function

    ''' <summary>
    ''' The depth is appended only when it is not 200.
    ''' </summary>
    Friend Function typeString(Optional ByVal Tradename As String = "TORVOTOR") As String
        Dim res As String
        ' Example: type ST1, height 2.0, winded, diameter 1200 and depth 250 give the trade name
        ' followed by "ST1 - N - W - 1200 - 250".
        res = Tradename & " " & strType & " - " & wellheightString()
        If udtStyle = RotorStyle.Sectorized Then
            res = res & " - S"
        Else
            res = res & " - W"
        End If
        ' dDiameter holds a whole number, so the concatenation prints it without decimals.
        res = res & " - " & dDiameter
        If iRotorDjup <> 200 Then
            res = res & " - " & iRotorDjup
        End If
        Return res
    End Function

    Public Function setRotorData(ByVal Typ As String, ByVal RPM As Double, ByVal Diam As Int32, ByVal Wellh As Double, ByVal Depth As Int32, Optional ByVal rStyle As RotorStyle = RotorStyle.Winded, Optional ByVal rFoil As RotorFoil = RotorFoil.f70, Optional ByVal bHorizontal As Boolean = False) As Int32
        ' Leakage is off here: an empty casing type makes calculate skip Lekage_RWT, and the zero
        ' difference pressure passes the range check. The result is setRotorDataLeakFull's: 0
        ' until flow data exists, then the calculate status.
        Return setRotorDataLeakFull(Typ, RPM, Diam, Wellh, Depth, eLeakageCalc.lcNoLeak, ePurgeAngle.paNone, 0, "", rStyle, rFoil, bHorizontal)
    End Function

    Public Function setRotorDataLeak(ByVal Typ As String, ByVal RPM As Double, ByVal Diam As Int32, ByVal Wellh As Double, ByVal Depth As Int32, ByVal PurgeSectorAngle As ePurgeAngle, ByVal DifferencePressure As Int32, ByVal CasingType As String, Optional ByVal rStyle As RotorStyle = RotorStyle.Winded, Optional ByVal rFoil As RotorFoil = RotorFoil.f70, Optional ByVal bHorizontal As Boolean = False) As Int32
        ' The difference pressure and casing type go through unchanged; passing an empty casing
        ' type here still leaves the leakage model off.
        Return setRotorDataLeakFull(Typ, RPM, Diam, Wellh, Depth, eLeakageCalc.lcUserDef, PurgeSectorAngle, DifferencePressure, CasingType, rStyle, rFoil, bHorizontal)
    End Function

    ''' <summary>
    ''' Core setup behind both public setters. It stores the geometry, picks the well band and the
    ''' type constants, and recalculates at once if flow data is already set. GetRotorDepth throws
    ''' for depths other than 100, 150, 200 and 250; at that point the earlier fields already hold
    ''' the new values.
    ''' </summary>
    Friend Function setRotorDataLeakFull(ByVal Typ As String, ByVal RPM As Double, ByVal Diam As Int32, ByVal Wellh As Double, ByVal Depth As Int32, ByVal LeakageCalc As eLeakageCalc, ByVal PurgeSectorAngle As ePurgeAngle, ByVal DifferencePressure As Int32, ByVal CasingType As String, Optional ByVal rStyle As RotorStyle = RotorStyle.Winded, Optional ByVal rFoil As RotorFoil = RotorFoil.f70, Optional ByVal bHorizontal As Boolean = False) As Int32

        ' These assignments run before any validation, so a later Err.Raise or ArgumentException
        ' leaves the fields holding the new, rejected configuration.
        strType = Typ
        dRPM = RPM
        dDiameter = Diam
        ' A zero or negative height is replaced by a tiny positive value, which lands in the P
        ' band.
        If Wellh <= 0 Then
            dRotorWellHöjd = 0.0001
        Else
            dRotorWellHöjd = Wellh
        End If

        ' Stored before GetRotorDepth validates it, so a rejected depth stays in iRotorDjup.
        iRotorDjup = Depth
        If Not IsNothing(rStyle) Then
            udtStyle = rStyle
        End If
        If Not IsNothing(rFoil) Then
            udtFoil = rFoil
        End If
        bHoriz = bHorizontal
        udtDepth = GetRotorDepth(iRotorDjup)
        ' The lower band edges equal the values GetRotorWellHeight returns, and the tests use <,
        ' so each key maps back to its own band; with <= every key would drop one band. In the 1.5
        ' band ST3 gets E instead of X.
        If dRotorWellHöjd < 1.5 Then
            udtWell = RotorWellHeight.wP
        ElseIf dRotorWellHöjd < 1.65 Then
            If strType = "ST3" Then
                udtWell = RotorWellHeight.wE
            Else
                udtWell = RotorWellHeight.wX
            End If
        ElseIf dRotorWellHöjd < 1.7 Then
            udtWell = RotorWellHeight.wS
        ElseIf dRotorWellHöjd < 1.75 Then
            udtWell = RotorWellHeight.wL
        ElseIf dRotorWellHöjd < 1.8 Then
            udtWell = RotorWellHeight.wO
        ElseIf dRotorWellHöjd < 2.0 Then
            udtWell = RotorWellHeight.wM
        ElseIf dRotorWellHöjd < 2.6 Then
            udtWell = RotorWellHeight.wN
        ElseIf dRotorWellHöjd < 2.7 Then
            udtWell = RotorWellHeight.wB
        Else
            udtWell = RotorWellHeight.wH
        End If

        ' Wave length per band; every band value has a case here.
        Select Case udtWell
            Case RotorWellHeight.wS, RotorWellHeight.wX
                dRotorWellängd = 3.1
            Case RotorWellHeight.wM
                dRotorWellängd = 4
            Case RotorWellHeight.wL, RotorWellHeight.wN, RotorWellHeight.wH
                dRotorWellängd = 4.43
            Case RotorWellHeight.wP
                dRotorWellängd = 3.0
            Case RotorWellHeight.wE, RotorWellHeight.wO
                dRotorWellängd = 4.0
            Case RotorWellHeight.wB
                dRotorWellängd = 5.0
        End Select

        ' The leakage settings are stored before the type check, so they remain in place when the
        ' type is rejected.
        udtLeakageCalc = LeakageCalc
        udtPurgeAngle = PurgeSectorAngle
        iDifferencePressure = DifferencePressure
        sCasingType = CasingType
        Casing.GetCasingType(sCasingType, Diam)
        ' Reset on every call because ST3 sets 0 and SE at depth 100 adds 2 (giving 12). Without
        ' the reset, reconfiguring would stack these values.
        AddToPD = cAddToPDSTD

        Select Case strType
            ' Each type sets kind, material data, foil thickness and pressure/temperature factors.
            ' The sectorised factor and the 0.4 absorption scaling are applied after this switch,
            ' on top of whatever a case assigns.
            Case "ST2"
                udtRotorKind = RotorKind.rkNonHygro
                dRotorDensitet = 2700
                dRotorVärmekap = 0.94
                dRotorFolietjocklek = 0.1
                dRotorAbsorbtionsmaterial = 0
                dRotorAbsorbtionskonstant = 0.0
                dRotorBetaKonstant = 0.12
                FactorPDSupply = cRaisePDStd
                FactorPDExhaust = cRaisePDStd
                FactorTempEff = cFactTempEffSTD
            ' The sorption group. These are the only types that get cFactTempEffHS and the
            ' cRaisePDHS pressure raise.
            Case "HM1", "HM3", "SH1", "SH3"
                udtRotorKind = RotorKind.rkSorption
                dRotorDensitet = 2700
                dRotorVärmekap = 1.5
                dRotorFolietjocklek = 0.07
                dRotorAbsorbtionsmaterial = 2
                dRotorAbsorbtionskonstant = 0.065
                dRotorBetaKonstant = 1.5
                FactorPDSupply = cRaisePDHS
                FactorPDExhaust = cRaisePDHS
                FactorTempEff = cFactTempEffHS
            Case "ST1"
                udtRotorKind = RotorKind.rkNonHygro
                dRotorDensitet = 2700
                dRotorVärmekap = 0.96
                dRotorFolietjocklek = 0.07
                dRotorAbsorbtionsmaterial = 0
                dRotorAbsorbtionskonstant = 0.0
                dRotorBetaKonstant = 0.12
                FactorPDSupply = cRaisePDStd
                FactorPDExhaust = cRaisePDStd
                ' Example: ST1 at depth 250, sectorised, gives 1.3·1.04·1.05 = 1.42.
                If iRotorDjup = 250 Then
                    FactorPDSupply *= 1.04
                    FactorPDExhaust *= 1.04
                End If
                FactorTempEff = cFactTempEffSTD
            ' ST3 takes its pressure drop from fitted curves in calculate, so its generic pressure
            ' factors are neutral and AddToPD is cleared.
            Case "ST3"
                udtRotorKind = RotorKind.rkNonHygro
                dRotorDensitet = 2700
                dRotorVärmekap = 0.96
                dRotorFolietjocklek = 0.035
                dRotorAbsorbtionsmaterial = 0
                dRotorAbsorbtionskonstant = 0.0
                dRotorBetaKonstant = 0.12
                AddToPD = 0.0
                FactorPDSupply = 1.0
                FactorPDExhaust = 1.0
                FactorTempEff = cFactTempEffSTD
            Case "SC1"
                udtRotorKind = RotorKind.rkNonHygro
                dRotorDensitet = 2700
                dRotorVärmekap = 0.9
                dRotorFolietjocklek = 0.07
                dRotorAbsorbtionsmaterial = 0
                dRotorAbsorbtionskonstant = 0.0
                dRotorBetaKonstant = 0.12
                FactorPDSupply = cRaisePDStd
                FactorPDExhaust = cRaisePDStd
                FactorTempEff = cFactTempEffSTD
            ' SE types: hygroscopic kind with material 2, but an absorption constant about five
            ' times smaller than the sorption group's.
            Case "SE1", "SE3"
                udtRotorKind = RotorKind.rkHygro
                dRotorDensitet = 2700
                dRotorVärmekap = 0.96
                dRotorFolietjocklek = 0.072
                dRotorAbsorbtionsmaterial = 2
                dRotorAbsorbtionskonstant = 0.0124
                dRotorBetaKonstant = 0.088
                FactorPDSupply = cRaisePDStd
                FactorPDExhaust = cRaisePDStd
                If iRotorDjup = 100 Then
                    AddToPD = AddToPD + 2
                ElseIf iRotorDjup = 250 Then
                    FactorPDSupply *= 1.04
                    FactorPDExhaust *= 1.04
                End If
                FactorTempEff = cFactTempEffSTD
            Case Else
                ' Clears any earlier error so the raised number and text are the only error state
                ' the caller sees.
                Err.Clear()
                ' Err.Raise throws, so the caller receives an exception with this number. strType
                ' and the geometry fields have already been overwritten at this point.
                Err.Raise(-2147221492, "Rotordata setup", "This rotortype is not defined. You must not use any other than ST1, SC1, ST2, ST3, SE1, SE3, HM1, HM3, SH1, SH3.")
                Return -2147221492
        End Select
        ' The range is checked after the type constants are set; a rejected value leaves those
        ' constants in place.
        If iDifferencePressure < -1000 Or iDifferencePressure > 1000 Then
            Err.Clear()
            Err.Raise(-2147221491, "Rotordata setup", "Difference pressure P2-3 < -1000 or > 1000 not allowed.")
            Return -2147221491
        End If

        ' This scaling runs after the type switch, which reassigns the constant on every call, so
        ' it never compounds. The result decides the 0.005 threshold in calculate: 0.065 becomes
        ' 0.026 and 0.0124 becomes 0.00496.
        dRotorAbsorbtionskonstant *= 0.4

        ' Example: ST2 sectorised gives 1.3·1.05 = 1.365 on both pressure drops.
        If rStyle = RotorStyle.Sectorized Then
            FactorPDSupply *= cRaisePDSect
            FactorPDExhaust *= cRaisePDSect
        End If
        ' The sorption kinds plus ST3 run at 20 nominal, all others at 12. GetNominalRPM must
        ' return the same values.
        If udtRotorKind = RotorKind.rkSorption Or strType = "ST3" Then
            dRPMnom = 20.0
        Else
            dRPMnom = 12.0
        End If
        ' Set only after every check above has passed.
        bolSetRotor = True

        ' Whichever setter is called second triggers the calculation; until both are called the
        ' result is 0 and all outputs stay 0.
        If bolSetFlode Then
            Return calculate()
        Else
            Return 0
        End If

    End Function

#End Region


    ''' <summary>
    ''' Stores the two air streams and recalculates if rotor data is already set. A pressure ≤ 0 is
    ''' replaced with 101300 during calculate, and an AirDensity ≤ 0 means densities are computed
    ''' per stream.
    ''' </summary>
    Public Function setFlowData(ByVal inVolume As Double, ByVal inTemperature As Double, ByVal inRelativeHumidity As Double, ByVal outVolume As Double, ByVal outTemperature As Double, ByVal outRelativeHumidity As Double, ByVal AirPressure As Double, ByVal AirDensity As Double) As Int32
        ' Inputs are stored without checks; zero or negative volumes, humidities or temperatures
        ' reach calculate as given.
        sOAVolym = inVolume
        sOAtemperatur = inTemperature
        sOArelfukt = inRelativeHumidity
        sEAVolym = outVolume
        sEAtemperatur = outTemperature
        sEArelfukt = outRelativeHumidity
        sLuftTryck = AirPressure
        sLuftDensitet = AirDensity
        ' Calling setFlowData again with new values recalculates at once, because bolSetRotor
        ' stays true after the first successful setup.
        bolSetFlode = True

        If bolSetRotor Then
            Return calculate()
        Else
            Return 0
        End If
    End Function

#Region "Price module"

    ''' <summary>
    ''' Returns 999999 when the rotor is unset, the list cannot be opened or no name matches.
    ''' Callers must treat that value as "no price".
    ''' </summary>
    Public Function getPrice(ByVal FileName As String) As Double
        If Not bolSetRotor Then
            Return 999999
        End If

        Dim NameItem As String
        Dim Depth As String
        ' The depth codes are not in numeric order: 150 is "3" and 200 is "2".
        If iRotorDjup = 100 Then
            Depth = "1"
        ElseIf iRotorDjup = 200 Then
            Depth = "2"
        ElseIf iRotorDjup = 150 Then
            Depth = "3"
        ElseIf iRotorDjup = 250 Then
            Depth = "4"
        Else
            Depth = "?"
        End If
        ' Example: SE1, N well, winded, depth 200, vertical gives "SE1-N-W-2-". The trailing dash
        ' stays when the wheel is not horizontal.
        NameItem = strType & "-" & wellheightString() & "-" & If(udtStyle = RotorStyle.Sectorized, "S", "W") & "-" & Depth & "-" & If(bHoriz, "H", "")

        ' The list is reopened only when FileName differs from the one pCurrentList holds.
        If pCurrentList.FileName <> FileName Then
            If Not pCurrentList.openFile(FileName, True) Then
                Return 999999
            End If
        End If

        Dim Diameter As Int32
        Diameter = CInt(dDiameter + 0.5)

        Dim res As Double
        ' The lookup takes the name key and a whole-number diameter; the fallbacks below run only
        ' while it keeps returning 999999.
        res = pCurrentList.getRotorPrice(NameItem, Diameter)
        If res = 999999 Then
            ' The SE3 fallback renames only the type part; well, style, depth and orientation stay
            ' as built.
            If NameItem.StartsWith("SE3-") Then
                NameItem = "SE1" & NameItem.Substring(3)
                res = pCurrentList.getRotorPrice(NameItem, Diameter)
            End If
        End If
        ' The two blocks are sequential, so an SE3 miss tries SE1 and then STE1. Substring(3)
        ' keeps the leading dash of the rest of the name.
        If res = 999999 Then
            If NameItem.StartsWith("SE1-") Then
                NameItem = "STE1" & NameItem.Substring(3)
                res = pCurrentList.getRotorPrice(NameItem, Diameter)
            ElseIf NameItem.StartsWith("SC1-") Then
                NameItem = "STC1" & NameItem.Substring(3)
                res = pCurrentList.getRotorPrice(NameItem, Diameter)
            ElseIf NameItem.StartsWith("ST2-") Then
                NameItem = "AK2" & NameItem.Substring(3)
                res = pCurrentList.getRotorPrice(NameItem, Diameter)
            End If
        End If

        Return res

    End Function

#End Region

    'Calculate the rotor weight and output as totalWeightRotor and totalWeightSegments
    Private Sub calculateWeight(ByRef totalWeightRotor As Double, ByRef totalWeightSegments As Double)
        Dim dWellPlandim, dFörtjockningP, dDelb, dNavgjutHöjd, dSpaltLängd As Double
        Dim dDelVolym, dOavbalans As Double
        Dim dPlåt1segment, dRotorAxelTjocklek, dRotorAxelLängd, dRotorSpiraltjocklek As Double
        Dim dSpiralLängd, dSpiramedelDiameter, dNavDiameter, dSkivVikt, dSpiraldensistet As Double
        Dim dWEnvDensitet, dSpiralmatarial, dMédelSpiramedelDiameter As Double
        Dim dRotorSpiramedelLängd, dNavVolym, dIntermediatevol, dNavVikt, dDelVikt, dSpåvikt, dRotorAxelVolym As Double
        Dim dwallVolume, dRullLängd, dAntalaxlar, dBreddaxel, dAxelVikt, dAxelVikt2, dAxelVikt3 As Double
        Dim dSpiraltotVolym, dTäckVikt, dPluggVikt, dRullVikt As Double

        ' Both outputs are zeroed first, so every early exit below reports 0.
        totalWeightRotor = 0
        totalWeightSegments = 0

        'Is rotor set?
        If Not bolSetRotor Then
            Exit Sub
        End If

        ' Winded wheels are weighed only from 300 to 2630 and sectorised ones from 950 to 5030;
        ' outside those ranges both outputs stay 0.
        If udtStyle = RotorStyle.Winded Then
            If (dDiameter < 300) Or (dDiameter > 2630) Then
                Exit Sub
            End If
        Else
            If (dDiameter < 950) Or (dDiameter > 5030) Then
                Exit Sub
            End If
        End If

        ' dOavbalans equals the nominal height of each band (the GetRotorWellHeight values).
        Select Case udtWell
            Case RotorWellHeight.wP
                dOavbalans = 1.35
                dNavgjutHöjd = 3.0
                dWellPlandim = 4.2
            Case RotorWellHeight.wX
                dOavbalans = 1.5
                dNavgjutHöjd = 3.0
                dWellPlandim = dNavgjutHöjd * 1.463
            Case RotorWellHeight.wE
                dOavbalans = 1.5
                dNavgjutHöjd = 4.0
                dWellPlandim = 5.1
            Case RotorWellHeight.wS
                dOavbalans = 1.65
                dNavgjutHöjd = 3.0
                dWellPlandim = dNavgjutHöjd * 1.534
            Case RotorWellHeight.wL
                dOavbalans = 1.7
                dNavgjutHöjd = 4.0
                dWellPlandim = dNavgjutHöjd * 1.355
            Case RotorWellHeight.wO
                dOavbalans = 1.75
                dNavgjutHöjd = 4.0
                dWellPlandim = 5.5
            Case RotorWellHeight.wM
                dOavbalans = 1.8
                dNavgjutHöjd = 4.0
                ' M uses the same (N + 2·L)/3 blend as the performance calculation. Example:
                ' 4·(1.464 + 2.71)/3 = 5.565.
                dWellPlandim = dNavgjutHöjd * calcValueM(1.464, 1.355)
            Case RotorWellHeight.wN
                dOavbalans = 2.0
                dNavgjutHöjd = 4.0
                dWellPlandim = dNavgjutHöjd * 1.464
            Case RotorWellHeight.wB
                dOavbalans = 2.6
                dNavgjutHöjd = 5.5
                dWellPlandim = 7.8
            Case RotorWellHeight.wH
                dOavbalans = 2.7
                dNavgjutHöjd = 5.5
                dWellPlandim = dNavgjutHöjd * 1.449
        End Select
        ' Winded wheels take dDelb and dFörtjockningP from diameter band and depth, and every
        ' RotorDepth value has a case, so neither stays unset in this branch.
        If udtStyle = RotorStyle.Winded Then
            If dDiameter <= 1299 Then
                dDelb = 90
                Select Case udtDepth
                    Case RotorDepth.d100
                        dFörtjockningP = 0.6
                    Case RotorDepth.d150
                        dFörtjockningP = 0.9
                    Case RotorDepth.d200
                        dFörtjockningP = 1.2
                    Case RotorDepth.d250
                        dFörtjockningP = 1.5
                End Select
            ElseIf dDiameter <= 1899 Then
                dDelb = 160
                Select Case udtDepth
                    Case RotorDepth.d100
                        dFörtjockningP = 1.25
                    Case RotorDepth.d150
                        dFörtjockningP = 1.875
                    Case RotorDepth.d200
                        dFörtjockningP = 2.5
                    Case RotorDepth.d250
                        dFörtjockningP = 3.125
                End Select
            Else
                dDelb = 210
                Select Case udtDepth
                    Case RotorDepth.d100
                        dFörtjockningP = 1.55
                    Case RotorDepth.d150
                        dFörtjockningP = 2.325
                    Case RotorDepth.d200
                        dFörtjockningP = 3.1
                    Case RotorDepth.d250
                        dFörtjockningP = 3.875
                End Select
            End If
            ' Gap length is dDelb plus 20 for winded wheels; the sectorised branch adds 30
            ' instead.
            dSpaltLängd = dDelb + 20
            ' Example: winded D ≤ 1299 gives dSpaltLängd 110 and 0.055²·3.14·0.00125·2700·2 ≈
            ' 0.064.
            dDelVolym = dSpaltLängd / 2 / 1000 * (dSpaltLängd / 2 / 1000) * 3.14 * 0.00125 * 2700 * 2
            ' Plate count per segment by diameter; the count falls back to 12 for 1900–1999 before
            ' rising again.
            If dDiameter <= 1078 Then
                dPlåt1segment = 6
            ElseIf dDiameter <= 1599 Then
                dPlåt1segment = 12
            ElseIf dDiameter <= 1899 Then
                dPlåt1segment = 16
            ElseIf dDiameter <= 1999 Then
                dPlåt1segment = 12
            ElseIf dDiameter <= 2149 Then
                dPlåt1segment = 16
            Else
                dPlåt1segment = 24
            End If
        Else
            ' Sectorised wheels set dFörtjockningP only for depth 200; other depths leave it at 0.
            If dDiameter <= 1699 Then
                dDelb = 300
                Select Case udtDepth
                    Case RotorDepth.d200
                        dFörtjockningP = 10.5
                End Select
            ElseIf dDiameter <= 2149 Then
                dDelb = 300
                Select Case udtDepth
                    Case RotorDepth.d200
                        dFörtjockningP = 10.2
                End Select
            ElseIf dDiameter <= 2699 Then
                dDelb = 400
                Select Case udtDepth
                    Case RotorDepth.d200
                        dFörtjockningP = 12.1
                End Select
            ElseIf dDiameter <= 2999 Then
                dDelb = 400
                Select Case udtDepth
                    Case RotorDepth.d200
                        dFörtjockningP = 19.7
                End Select
            ElseIf dDiameter <= 3499 Then
                dDelb = 500
                Select Case udtDepth
                    Case RotorDepth.d200
                        dFörtjockningP = 24.5
                End Select
            Else
                dDelb = 550
                Select Case udtDepth
                    Case RotorDepth.d200
                        dFörtjockningP = 28.3
                End Select
            End If
            ' Example: sectorised D 1000 gives dDelb 300, gap 330 and dDelVolym
            ' 0.165²·3.14·0.00125·2700·2 ≈ 0.577.
            dSpaltLängd = dDelb + 30
            dDelVolym = dSpaltLängd / 2 / 1000 * (dSpaltLängd / 2 / 1000) * 3.14 * 0.00125 * 2700 * 2
            If dDiameter <= 1699 Then
                dPlåt1segment = 20
            ElseIf dDiameter <= 2699 Then
                dPlåt1segment = 30
            Else
                dPlåt1segment = 40
            End If
            ' Axle count, roller length and axle width by diameter; only the largest band uses
            ' 0.37 instead of 0.25 for the width.
            If dDiameter <= 1699 Then
                dAntalaxlar = 8
                dRullLängd = 16
                dBreddaxel = 0.25 * dRullLängd
            ElseIf dDiameter <= 2149 Then
                dAntalaxlar = 12
                dRullLängd = 24
                dBreddaxel = 0.25 * dRullLängd
            ElseIf dDiameter <= 2699 Then
                dAntalaxlar = 12
                dRullLängd = 24
                dBreddaxel = 0.25 * dRullLängd
            ElseIf dDiameter <= 2999 Then
                dAntalaxlar = 16
                dRullLängd = 32
                dBreddaxel = 0.25 * dRullLängd
            ElseIf dDiameter <= 3499 Then
                dAntalaxlar = 16
                dRullLängd = 32
                dBreddaxel = 0.25 * dRullLängd
            Else
                dAntalaxlar = 16
                dRullLängd = 32
                dBreddaxel = 0.37 * dRullLängd
            End If
        End If

        ' Winded: spiral thickness follows depth (0.11 to 0.26) and the hub thickness grows with
        ' the diameter band.
        If udtStyle = RotorStyle.Winded Then
            Select Case udtDepth
                Case RotorDepth.d100
                    If dDiameter <= 1299 Then
                        dRotorSpiraltjocklek = 0.11
                        dRotorAxelTjocklek = 0.02
                    Else
                        dRotorSpiraltjocklek = 0.11
                        dRotorAxelTjocklek = 0.03
                    End If
                Case RotorDepth.d150
                    If dDiameter <= 1299 Then
                        dRotorSpiraltjocklek = 0.16
                        dRotorAxelTjocklek = 0.02
                    Else
                        dRotorSpiraltjocklek = 0.16
                        dRotorAxelTjocklek = 0.03
                    End If
                Case RotorDepth.d200
                    If dDiameter <= 999 Then
                        dRotorSpiraltjocklek = 0.21
                        dRotorAxelTjocklek = 0.02
                    ElseIf dDiameter <= 1299 Then
                        dRotorSpiraltjocklek = 0.21
                        dRotorAxelTjocklek = 0.02
                    ElseIf dDiameter <= 1899 Then
                        dRotorSpiraltjocklek = 0.21
                        dRotorAxelTjocklek = 0.03
                    Else
                        dRotorSpiraltjocklek = 0.21
                        dRotorAxelTjocklek = 0.04
                    End If
                Case RotorDepth.d250
                    If dDiameter <= 1299 Then
                        dRotorSpiraltjocklek = 0.26
                        dRotorAxelTjocklek = 0.02
                    ElseIf dDiameter <= 1899 Then
                        dRotorSpiraltjocklek = 0.26
                        dRotorAxelTjocklek = 0.03
                    Else
                        dRotorSpiraltjocklek = 0.26
                        dRotorAxelTjocklek = 0.04
                    End If
            End Select
            ' Example: hub thickness 0.02 and spiral thickness 0.21 give 0.01²·3.14·0.21·7500 ≈
            ' 0.495.
            dRotorAxelVolym = (dRotorAxelTjocklek / 2) ^ 2 * 3.14 * dRotorSpiraltjocklek * 7500
        Else
            ' Sectorised: only depth 200 sets the two thicknesses; other depths leave both at 0,
            ' so dRotorAxelVolym is 0 for them.
            If udtDepth = RotorDepth.d200 Then
                If dDiameter <= 1699 Then
                    dRotorSpiraltjocklek = 0.21
                    dRotorAxelTjocklek = 0.03
                ElseIf dDiameter <= 2149 Then
                    dRotorSpiraltjocklek = 0.23
                    dRotorAxelTjocklek = 0.04
                ElseIf dDiameter <= 2699 Then
                    dRotorSpiraltjocklek = 0.23
                    dRotorAxelTjocklek = 0.04
                ElseIf dDiameter <= 2999 Then
                    dRotorSpiraltjocklek = 0.23
                    dRotorAxelTjocklek = 0.05
                ElseIf dDiameter <= 3499 Then
                    dRotorSpiraltjocklek = 0.23
                    dRotorAxelTjocklek = 0.05
                Else
                    dRotorSpiraltjocklek = 0.23
                    dRotorAxelTjocklek = 0.05
                End If
            End If
            dRotorAxelVolym = (dRotorAxelTjocklek / 2) ^ 2 * 3.14 * dRotorSpiraltjocklek * 7500
        End If

        ' Example: winded D 1000, N well gives (1000 − 90)/(2·2.0) = 227.5.
        dNavDiameter = (dDiameter - dDelb) / (2 * dOavbalans)
        ' Spiral length term: hub diameter times the mean of wheel diameter and dDelb, over the
        ' cast height, times the plan dimension, scaled down by 1000.
        dRotorSpiramedelLängd = 3.14 * dNavDiameter * (dDiameter + dDelb) / 2 / dNavgjutHöjd * dWellPlandim / 1000
        ' Example: winded D 1000 at the N well gives 3.14·227.5·545/1000 ≈ 389.3.
        dMédelSpiramedelDiameter = 3.14 * dNavDiameter * (dDiameter + dDelb) / 2 / 1000
        ' Depth in metres, multiplied into every per-area term below.
        dSpiramedelDiameter = iRotorDjup / 1000
        ' Per-type densities and extra terms. Each of the ten types accepted by setup has its own
        ' branch, so none of these stays unset.
        If strType = "ST1" Then
            dSkivVikt = 0
            dRotorAxelLängd = 0
            dIntermediatevol = 0
            dSpiraldensistet = 0.000055
            dSpiralmatarial = 0.003
        ElseIf strType = "ST2" Then
            dSkivVikt = 0
            dRotorAxelLängd = 0
            dIntermediatevol = 0
            dSpiraldensistet = 0.0001
            dSpiralmatarial = 0.004
        ElseIf strType = "ST3" Then
            dSkivVikt = 0
            dRotorAxelLängd = 0
            dIntermediatevol = 0
            dSpiraldensistet = 0.000035
            dSpiralmatarial = 0.004
        ElseIf strType = "SC1" Then
            dSkivVikt = 0
            dRotorAxelLängd = 0
            dIntermediatevol = 0
            dSpiraldensistet = 0.000065
            dSpiralmatarial = 0.003
        ElseIf strType = "SE1" Then
            dSkivVikt = 0
            dRotorAxelLängd = 0
            dIntermediatevol = 0
            dSpiraldensistet = 0.000055
            dSpiralmatarial = 0.003
        ElseIf strType = "SE3" Then
            dSkivVikt = 0.06
            dRotorAxelLängd = 0
            dIntermediatevol = dMédelSpiramedelDiameter * dSpiramedelDiameter * dSkivVikt
            dSpiraldensistet = 0.0000565
            dSpiralmatarial = 0.003
        ElseIf strType = "SH1" Then
            dSkivVikt = 0.06
            dRotorAxelLängd = dRotorSpiramedelLängd * dSpiramedelDiameter * dSkivVikt
            dIntermediatevol = 0
            dSpiraldensistet = 0.0000585
            dSpiralmatarial = 0.003
        ElseIf strType = "SH3" Then
            dSkivVikt = 0.06
            dRotorAxelLängd = dRotorSpiramedelLängd * dSpiramedelDiameter * dSkivVikt
            dIntermediatevol = 0
            dSpiraldensistet = 0.0000585
            dSpiralmatarial = 0.003
        ElseIf strType = "HM1" Then
            dSkivVikt = 0.06
            dRotorAxelLängd = dRotorSpiramedelLängd * dSpiramedelDiameter * dSkivVikt
            dIntermediatevol = dMédelSpiramedelDiameter * dSpiramedelDiameter * dSkivVikt
            dSpiraldensistet = 0.00006
            dSpiralmatarial = 0.003
        ElseIf strType = "HM3" Then
            dSkivVikt = 0.06
            dRotorAxelLängd = dRotorSpiramedelLängd * dSpiramedelDiameter * dSkivVikt
            dIntermediatevol = dMédelSpiramedelDiameter * dSpiramedelDiameter * dSkivVikt
            dSpiraldensistet = 0.00006
            dSpiralmatarial = 0.003
        End If
        ' dSpåvikt matches the 2700 used as material density; dWEnvDensitet 7000 is used only for
        ' the plug and roller parts.
        dSpåvikt = 2700
        dWEnvDensitet = 7000
        dSpiralLängd = dRotorSpiramedelLängd * dSpiramedelDiameter * dSpiraldensistet * dSpåvikt + dRotorAxelLängd
        dNavVolym = dMédelSpiramedelDiameter * dSpiramedelDiameter * dSpiraldensistet * dSpåvikt + dIntermediatevol
        dSpiraltotVolym = dSpiralLängd + dNavVolym
        ' Hub weight from the radius, the plate count, a fixed cross-section factor and 2700.
        dNavVikt = dDiameter / 2 / 1000 * 0.00011304000000000002 * 2700 * dPlåt1segment
        ' Winded wheels add the edge term dDelVikt and every other part into the total and report
        ' no segment split.
        If udtStyle = RotorStyle.Winded Then
            dDelVikt = dDiameter / 1000 * 3.14 * 0.004 * dSpiramedelDiameter * dSpåvikt
            totalWeightRotor = dSpiraltotVolym + dNavVikt + dDelVikt + dFörtjockningP + dDelVolym + dRotorAxelVolym
            totalWeightSegments = 0
        Else
            dwallVolume = dDelb / 1000 * 3.14 * dSpiramedelDiameter * 0.003 * dSpåvikt
            dTäckVikt = (dDiameter / 2 / 1000) ^ 2 * 3.14 * dSpiralmatarial * dSpiramedelDiameter * dSpåvikt
            dAxelVikt = (dDiameter / 2 / 1000 * 0.5) ^ 2 * 3.14 * 0.003 * dSpiramedelDiameter * dSpåvikt * 2
            dAxelVikt2 = (dDiameter / 2 / 1000 * 0.3) ^ 2 * 3.14 * 0.003 * dSpiramedelDiameter * dSpåvikt * 2
            dAxelVikt3 = (dDiameter / 2 / 1000 * 0.6) ^ 2 * 3.14 * 0.003 * dSpiramedelDiameter * dSpåvikt * 2
            dPluggVikt = (dDiameter / 2 / 1000) ^ 2 * 3.14 * 0.003 * dSpiramedelDiameter * dWEnvDensitet
            dRullVikt = 0.003 * dAntalaxlar * dSpiramedelDiameter * (dDiameter / 2 / 1000) * dWEnvDensitet
            ' Larger sectorised wheels add axle rings: one above 3549 and three above 4599.
            If dDiameter <= 3549 Then
                dDelVikt = dwallVolume + dTäckVikt
            ElseIf dDiameter <= 4599 Then
                dDelVikt = dwallVolume + dTäckVikt + dAxelVikt
            Else
                dDelVikt = dwallVolume + dTäckVikt + dAxelVikt + dAxelVikt2 + dAxelVikt3
            End If
            totalWeightRotor = dSpiraltotVolym + dNavVikt + dDelVikt + dPluggVikt + dBreddaxel + dRullVikt + dFörtjockningP + dDelVolym + dRotorAxelVolym
            ' The segment weight excludes the plug, axle, roller and edge parts; winded wheels
            ' report 0 here.
            totalWeightSegments = dSpiraltotVolym + dNavVikt + dDelVikt
        End If
    End Sub

    'Returns weight of Rotor
    Public Function getWeight() As Double
        ' Runs the full weight calculation on every call; nothing is cached.
        Dim RotorWeight As Double
        Dim SegmentWeight As Double

        calculateWeight(RotorWeight, SegmentWeight)
        Return RotorWeight
    End Function

    'Returns amount of sectors in rotor
    Public Function getSectorCount() As Int16
        ' 0 for winded wheels and for diameters outside 400–5030.
        If udtStyle = RotorStyle.Sectorized Then
            ' Example: a sectorised wheel of 2000 gives 6 sectors, and 3600 gives 16.
            If dDiameter < 400 Then
                Return 0
            ElseIf dDiameter < 1700 Then
                Return 4
            ElseIf dDiameter < 2700 Then
                Return 6
            ElseIf dDiameter < 3550 Then
                Return 8
            ElseIf dDiameter < 4600 Then
                Return 16
            ElseIf dDiameter < 5031 Then
                Return 24
            Else
                Return 0
            End If
        Else
            Return 0
        End If
    End Function

    'Returns weight of Sector
    Public Function getSectorWeight() As Int32
        Dim pieces As Int32
        pieces = getSectorCount()
        ' Checked first so the division below never has a zero count.
        If pieces > 0 Then
            Dim RotorWeight As Double
            Dim SegmentWeight As Double

            calculateWeight(RotorWeight, SegmentWeight)
            ' CInt rounds to the nearest whole number, with ties going to the even number.
            Return CInt(SegmentWeight / pieces)
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Status: −1 when either velocity is below 0.8, 2 when either pressure drop exceeds the
    ''' style's limit, 0 otherwise. The checks run in this order, so a low velocity hides a pressure
    ''' problem.
    ''' </summary>
    Private Function getCalculateReturnValue(ByVal supplyVelocity As Double, ByVal exhaustVelocity As Double, ByVal supplyPressuredrop As Double, ByVal exhaustPressuredrop As Double) As Int32
        Dim LimitPressuredrop As Double
        Dim LimitVelocity As Double

        If udtStyle = RotorStyle.Winded Then
            LimitVelocity = 250.0
            LimitPressuredrop = 300.0
        Else
            LimitVelocity = 350.0
            LimitPressuredrop = 400.0
        End If
        ' calculate passes SOA and EAAV here, the velocities over the free area, while
        ' calculateWellheightM passes the face velocities.
        If supplyVelocity < 0.8 Or exhaustVelocity < 0.8 Then
            Return -1
        ElseIf supplyPressuredrop > LimitPressuredrop Or exhaustPressuredrop > LimitPressuredrop Then
            Return 2
        ElseIf supplyPressuredrop > LimitVelocity Or exhaustPressuredrop > LimitVelocity Then
            Return 3
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Fifth-degree polynomial; the lower fits pass 0 for the unused high coefficients.
    ''' </summary>
    Private Function calcEqaution(ByVal x As Double, ByVal a5 As Double, ByVal a4 As Double, ByVal a3 As Double, ByVal a2 As Double, ByVal b As Double, ByVal c As Double) As Double
        ' At x 1 the result is the sum of all six coefficients; for example the P no-purge
        ' efficiency fit gives about 87.57.
        Return a5 * x ^ 5 + a4 * x ^ 4 + a3 * x ^ 3 + a2 * x ^ 2 + b * x + c
    End Function

    ' tryckfall
    Private Function calcST3dp(ByVal x As Double) As Double
        ' Only P, E, O and B have fits; other bands return 0. Any purge angle selects the second
        ' set. Example: P, no purge, velocity 2 gives 13.02 + 129.27 + 1.86 = 144.15.
        Dim retval As Double = 0.0#
        If udtPurgeAngle = ePurgeAngle.paNone Then
            Select Case udtWell
                Case RotorWellHeight.wP
                    retval = calcEqaution(x, 0, 0, 0, 3.255, 64.635, 1.86)
                Case RotorWellHeight.wE
                    retval = calcEqaution(x, 0, 0, 0, 0.9117, 54.311, -1.782)
                Case RotorWellHeight.wO
                    retval = calcEqaution(x, 0, 0, 0, 1.86, 40.92, -0.93)
                Case RotorWellHeight.wB
                    retval = calcEqaution(x, 0, 0, 0, 2.325, 16.275, 0.93)
            End Select
        Else
            Select Case udtWell
                Case RotorWellHeight.wP
                    retval = calcEqaution(x, 0, 0, 0, 5.115, 60.915, 5.58)
                Case RotorWellHeight.wE
                    retval = calcEqaution(x, 0, 0, 0, 1.8752, 52.064, 1.1232)
                Case RotorWellHeight.wO
                    retval = calcEqaution(x, 0, 0, 0, 2.325, 40.455, 0.0)
                Case RotorWellHeight.wB
                    retval = calcEqaution(x, 0, 0, 0, 2.325, 16.275, 1.86)
            End Select
        End If
        Return retval
    End Function

    ''' <summary>
    ''' The fits return a percentage, hence the ×0.01. Example: P, no purge, velocity 2 gives 85.75
    ''' → 0.8575. Bands without a fit return 0.
    ''' </summary>
    Private Function calcST3eta(ByVal velocity As Double) As Double
        Dim x As Double = velocity
        Dim retval As Double = 0.0#
        If udtPurgeAngle = ePurgeAngle.paNone Then
            Select Case udtWell
                Case RotorWellHeight.wP
                    retval = calcEqaution(x, 0.0636, -0.9184, 5.4776, -16.724, 21.817, 77.85)
                Case RotorWellHeight.wE
                    retval = calcEqaution(x, 0.0872, -1.3141, 7.8886, -23.071, 27.339, 76.038)
                Case RotorWellHeight.wO
                    retval = calcEqaution(x, 0.2113, -2.8709, 15.194, -38.655, 41.002, 69.75)
                Case RotorWellHeight.wB
                    retval = calcEqaution(x, 0.281, -3.7403, 18.95, -44.169, 37.393, 69.7)
            End Select
        Else
            Select Case udtWell
                Case RotorWellHeight.wP
                    retval = calcEqaution(x, 0.08, -1.103, 6.2273, -18.045, 22.811, 76.8)
                Case RotorWellHeight.wE
                    retval = calcEqaution(x, 0.1097, -1.5998, 9.2663, -26.095, 29.879, 74.725)
                Case RotorWellHeight.wO
                    retval = calcEqaution(x, 0.2636, -3.5184, 18.222, -45.216, 47.097, 67.7)
                Case RotorWellHeight.wB
                    retval = calcEqaution(x, 0.2431, -3.3634, 17.712, -42.691, 36.474, 69.725)
            End Select
        End If
        Return retval * 0.01
    End Function

    ''' <summary>
    ''' L is weighted twice. Example: N 3.0 and L 2.4 give 2.6.
    ''' </summary>
    Private Function calcValueM(ByVal valueN As Double, ByVal valueL As Double) As Double
        Return (valueN + 2 * valueL) / 3
    End Function

    ''' <summary>
    ''' The result ranges from 0.99 to 1.0. Example: velocity 1.8 gives 1 − 0.3·0.02 = 0.994.
    ''' </summary>
    Private Function calcBlending(ByVal velocity As Double) As Double
        Return Math.Max(Math.Min(0.0, velocity - 2.1), -0.5) * 0.02 + 1.0
    End Function

    ''' <summary>
    ''' Non-zero only below vref, and ×0.01 turns it into an efficiency offset.
    ''' </summary>
    Private Function calcBlendingFuncMinVrefEff(ByVal k As Double, ByVal v As Double, ByVal vref As Double) As Double
        Return k * Math.Min(0.0, v - vref) * 0.01
    End Function

    ''' <summary>
    ''' Non-zero only above vref; efficiency offset like the one above.
    ''' </summary>
    Private Function calcBlendingFuncMaxVrefEff(ByVal k As Double, ByVal v As Double, ByVal vref As Double) As Double
        Return k * Math.Max(0.0, v - vref) * 0.01
    End Function

    ''' <summary>
    ''' No floor at zero; capped at vmax. Example: k 10, vref 0, vmax 2.5 at velocity 3 gives 25.
    ''' </summary>
    Private Function calcBlendingFuncMinVref(ByVal k As Double, ByVal v As Double, ByVal vref As Double, ByVal vmax As Double) As Double
        Return k * Math.Min(vmax, v - vref)
    End Function

    ''' <summary>
    ''' Pressure-drop addition with no 0.01 scaling. Example: k 11, vref 1.0 at velocity 2.5 gives
    ''' 16.5.
    ''' </summary>
    Private Function calcBlendingFuncMaxVref(ByVal k As Double, ByVal v As Double, ByVal vref As Double) As Double
        Return k * Math.Max(0.0, v - vref)
    End Function

    ''' <summary>
    ''' Every output is blended from the N and L rotors; the status is recomputed from the blended
    ''' velocities and pressure drops.
    ''' </summary>
    Private Function calculateWellheightM(ByVal rotorN As Rotor, ByVal rotorL As Rotor) As Int32
        ' The helpers' private fields are readable because VB access is per class, not per
        ' instance; every line blends N and L with L weighted twice.
        sOAAbsFukt = calcValueM(rotorN.sOAAbsFukt, rotorL.sOAAbsFukt)
        sOADensitet = calcValueM(rotorN.sOADensitet, rotorL.sOADensitet)
        sOAEntalpi = calcValueM(rotorN.sOAEntalpi, rotorL.sOAEntalpi)
        sSAAbsFukt = calcValueM(rotorN.sSAAbsFukt, rotorL.sSAAbsFukt)
        sSADensitet = calcValueM(rotorN.sSADensitet, rotorL.sSADensitet)
        sSAEntalpi = calcValueM(rotorN.sSAEntalpi, rotorL.sSAEntalpi)
        sSupplyLuftMassa = calcValueM(rotorN.sSupplyLuftMassa, rotorL.sSupplyLuftMassa)
        sSupplyTryckfall = calcValueM(rotorN.sSupplyTryckfall, rotorL.sSupplyTryckfall)
        sSupplyFaceHastighet = calcValueM(rotorN.sSupplyFaceHastighet, rotorL.sSupplyFaceHastighet)

        sEAAbsFukt = calcValueM(rotorN.sEAAbsFukt, rotorL.sEAAbsFukt)
        sEADensitet = calcValueM(rotorN.sEADensitet, rotorL.sEADensitet)
        sEAEntalpi = calcValueM(rotorN.sEAEntalpi, rotorL.sEAEntalpi)

        sWAAbsFukt = calcValueM(rotorN.sWAAbsFukt, rotorL.sWAAbsFukt)
        sWADensitet = calcValueM(rotorN.sWADensitet, rotorL.sWADensitet)
        sWAEntalpi = calcValueM(rotorN.sWAEntalpi, rotorL.sWAEntalpi)
        sWARelFukt = calcValueM(rotorN.sWARelFukt, rotorL.sWARelFukt)
        sExhaustLuftMassa = calcValueM(rotorN.sExhaustLuftMassa, rotorL.sExhaustLuftMassa)
        sExhaustTryckfall = calcValueM(rotorN.sExhaustTryckfall, rotorL.sExhaustTryckfall)
        sExhaustFaceHastighet = calcValueM(rotorN.sExhaustFaceHastighet, rotorL.sExhaustFaceHastighet)

        sÅtervEntalpi = calcValueM(rotorN.sÅtervEntalpi, rotorL.sÅtervEntalpi)
        sÅtervTemperatur = calcValueM(rotorN.sÅtervTemperatur, rotorL.sÅtervTemperatur)
        sÅtervLatent = calcValueM(rotorN.sÅtervLatent, rotorL.sÅtervLatent)

        sMinRPMTemp = calcValueM(rotorN.sMinRPMTemp, rotorL.sMinRPMTemp)
        sSATemperatur = calcValueM(rotorN.sSATemperatur, rotorL.sSATemperatur)
        sWATemperatur = calcValueM(rotorN.sWATemperatur, rotorL.sWATemperatur)
        sSupplyTempEff = calcValueM(rotorN.sSupplyTempEff, rotorL.sSupplyTempEff)
        sSupplyFuktEff = calcValueM(rotorN.sSupplyFuktEff, rotorL.sSupplyFuktEff)
        sSupplyEnthalpyEff = calcValueM(rotorN.sSupplyEnthalpyEff, rotorL.sSupplyEnthalpyEff)

        sExhaustTempEff = calcValueM(rotorN.sExhaustTempEff, rotorL.sExhaustTempEff)
        sExhaustFuktEff = calcValueM(rotorN.sExhaustFuktEff, rotorL.sExhaustFuktEff)
        sExhaustEnthalpyEff = calcValueM(rotorN.sExhaustEnthalpyEff, rotorL.sExhaustEnthalpyEff)

        sTempEffe = calcValueM(rotorN.sTempEffe, rotorL.sTempEffe)
        sHumEffe = calcValueM(rotorN.sHumEffe, rotorL.sHumEffe)
        sEnthalpyEffe = calcValueM(rotorN.sEnthalpyEffe, rotorL.sEnthalpyEffe)
        sÅtervFukt = calcValueM(rotorN.sÅtervFukt, rotorL.sÅtervFukt)
        sSARelFukt = calcValueM(rotorN.sSARelFukt, rotorL.sSARelFukt)
        sKondensvatten = calcValueM(rotorN.sKondensvatten, rotorL.sKondensvatten)
        sSupplyTryckfallVerklig = calcValueM(rotorN.sSupplyTryckfallVerklig, rotorL.sSupplyTryckfallVerklig)
        sExhaustTryckfallVerklig = calcValueM(rotorN.sExhaustTryckfallVerklig, rotorL.sExhaustTryckfallVerklig)
        sOACF = calcValueM(rotorN.sOACF, rotorL.sOACF)
        sEATR = calcValueM(rotorN.sEATR, rotorL.sEATR)
        sOAFlowCorrOACF = calcValueM(rotorN.sOAFlowCorrOACF, rotorL.sOAFlowCorrOACF)
        sSAFlowCorrOACF = calcValueM(rotorN.sSAFlowCorrOACF, rotorL.sSAFlowCorrOACF)
        sEAFlowCorrOACF = calcValueM(rotorN.sEAFlowCorrOACF, rotorL.sEAFlowCorrOACF)
        sWAFlowCorrOACF = calcValueM(rotorN.sWAFlowCorrOACF, rotorL.sWAFlowCorrOACF)
        sOAMassCorrOACF = calcValueM(rotorN.sOAMassCorrOACF, rotorL.sOAMassCorrOACF)
        sSAMassCorrOACF = calcValueM(rotorN.sSAMassCorrOACF, rotorL.sSAMassCorrOACF)
        sEAMassCorrOACF = calcValueM(rotorN.sEAMassCorrOACF, rotorL.sEAMassCorrOACF)
        sWAMassCorrOACF = calcValueM(rotorN.sWAMassCorrOACF, rotorL.sWAMassCorrOACF)

        ' The blended status uses face velocities, whereas calculate passes SOA and EAAV.
        Return getCalculateReturnValue(sSupplyFaceHastighet, sExhaustFaceHastighet, sSupplyTryckfall, sExhaustTryckfall)
    End Function

    Private Function calculate() As Int32
        Dim correctedHumidity As Double
        Dim Strålingsfaktor_x As Double
        Dim fuktdifferanse3 As Double
        Dim etamax_T As Double
        Dim deltaHumidity_RPM_incr As Double
        Dim EAMcorr As Double
        Dim channelPerimeter As Double
        Dim channelWidth As Double
        Dim channelHeight As Double
        Dim channelArea As Double
        Dim equalAreaDiameter As Double
        Dim rotorperimeter As Double
        Dim hydraulicDiameter As Double
        Dim channelDiameter As Double
        Dim proportionOfMediumFilled As Double
        Dim proportionOfRotorSealed As Double
        Dim nav As Double
        Dim proportionOfMediumSealed As Double
        Dim spec_area As Double
        Dim rotorvikt As Double
        Dim sArea_mellerøky As Double
        Dim purgeSectorLength As Double
        Dim faceArea As Double
        Dim dMixAbsFukt, dMixTemp, dMixRelFukt, dMixDensitet As Double
        Dim MaterialMæssiginntinnhold_SO, MaterialMæssiginntinnhold_EA, MaterialMæssiginntinnhold_SA, MaterialMæssiginntinnhold_AVO As Double
        Dim nedløpTemp, nedløpRelFukt As Double
        Dim humidityDifference, contentDifferenceSO, contentDifferenceAVO, sorptionRatioSA, sorptionRatioAVO As Double
        Dim SOA, EAAV, SOQcorr, EAQcorr As Double
        Dim reynolds, consideringReynolds, Strålingsfaktor, cost, Strålingsfaktor_n As Double
        Dim PO_SAT, PO_SAa, PO_Ex, PO_ExA As Double
        Dim fuktdifferanse1, fuktdifferanse2, waH, intraWAH, SAta2, EAta2 As Double
        Dim bl63AVO As Boolean
        Dim dpBypassFactorS, dpBypassFactorE As Double
        Dim bl140T_b_T, bl141T_m_T As Boolean
        Dim cbp1T, cbp2T, cbpT As Double
        Dim scorr_RPM_dif As Double
        Dim sdp_SAVverklig, sdp_EAVverklig As Double
        Dim bl113T, bRotautveksling As Double
        Dim average_rh, average_temp, stetningsfaktorFist, svee_delta_fist, RPM_delta As Double
        Dim sandwellT As Rotor
        Dim shwellT As Rotor
        Dim hmVertWellT As Rotor
        ' One spline object and two ten-slot arrays are reused for every correction table;
        ' FillArray resets both arrays before each table is built.
        Dim tempSpline As modSpline1D.Spline1DInterpolant
        tempSpline = Nothing
        Dim tempArrX(9) As Double
        Dim tempArrY(9) As Double

        ' Err.Raise throws, so a caller without an error handler receives an exception carrying
        ' this number. This guard is needed because a rotor set without flow data (or the reverse)
        ' would calculate on zeros.
        If Not (bolSetRotor And bolSetFlode) Then
            Err.Clear()
            Err.Raise(-2147221403, "Calculate", "You have not set the Rotor and Flow data")
            Return -2147221403
        End If

        ' The weight calculation uses narrower diameter ranges (300–2630 winded, 950–5030
        ' sectorised), so a rotor can calculate and still weigh 0.
        If (dDiameter < 100) Or (dDiameter > 6000) Then
            Err.Clear()
            Err.Raise(-2147221493, "Calculate", "Rotor to small/big (100 < Diameter < 6000")
            Return -2147221493
        End If

        ' A non-positive pressure is replaced with a fixed 101300 before any humidity function
        ' uses it. The replacement is stored, so later calculations reuse it.
        If sLuftTryck <= 0 Then
            sLuftTryck = 101300
        End If

        ' M heights are not modelled directly. Two full rotors at the N and L heights are
        ' calculated and every output is blended as (N + 2·L)/3. This runs before the On Error
        ' handler is set, so a failure inside the helpers reaches the caller as an exception.
        If udtWell = RotorWellHeight.wM Then
            ' Each helper runs its own calculate inside setFlowData, and its status is not read
            ' here; the status returned comes from calculateWellheightM.
            Dim rotorN As Rotor
            Dim rotorL As Rotor

            rotorN = New Rotor()
            ' Neither helper lands in the M band, so their calculate does not come back into this
            ' branch.
            rotorN.setRotorDataLeakFull(strType, dRPM, CInt(dDiameter), GetRotorWellHeight("N"), iRotorDjup, udtLeakageCalc, udtPurgeAngle, iDifferencePressure, sCasingType, udtStyle, udtFoil, bHoriz)
            ' sLuftTryck already holds 101300 if the input was non-positive, so both helpers see
            ' the replaced pressure.
            rotorN.setFlowData(sOAVolym, sOAtemperatur, sOArelfukt, sEAVolym, sEAtemperatur, sEArelfukt, sLuftTryck, sLuftDensitet)

            rotorL = New Rotor()
            rotorL.setRotorDataLeakFull(strType, dRPM, CInt(dDiameter), GetRotorWellHeight("L"), iRotorDjup, udtLeakageCalc, udtPurgeAngle, iDifferencePressure, sCasingType, udtStyle, udtFoil, bHoriz)
            rotorL.setFlowData(sOAVolym, sOAtemperatur, sOArelfukt, sEAVolym, sEAtemperatur, sEArelfukt, sLuftTryck, sLuftDensitet)

            Return calculateWellheightM(rotorN, rotorL)
        End If

        ' From here on, any runtime error jumps to Exitfunk and calculate returns Err.Number.
        ' Fields updated before the error keep their new values.
        On Error GoTo Exitfunk
        'Uteluft
        sOAAbsFukt = fAbsFukt(sLuftTryck, sOAtemperatur, sOArelfukt)
        ' A positive AirDensity overrides every stream density (outdoor, exhaust, mix, supply,
        ' waste). The *Verklig densities further down are always computed, which is what makes the
        ' actual values differ from the nominal ones.
        If sLuftDensitet > 0.0# Then
            sOADensitet = sLuftDensitet
        Else
            sOADensitet = fDensitet(sLuftTryck, sOAtemperatur, sOAAbsFukt)
        End If
        sOAEntalpi = fEntalpi(sLuftTryck, sOAtemperatur, sOAAbsFukt)
        sSupplyLuftMassa = sOAVolym * sOADensitet
        'Franluft
        sEAAbsFukt = fAbsFukt(sLuftTryck, sEAtemperatur, sEArelfukt)
        If sLuftDensitet > 0.0# Then
            sEADensitet = sLuftDensitet
        Else
            sEADensitet = fDensitet(sLuftTryck, sEAtemperatur, sEAAbsFukt)
        End If
        sEAEntalpi = fEntalpi(sLuftTryck, sEAtemperatur, sEAAbsFukt)
        sExhaustLuftMassa = sEAVolym * sEADensitet
        '
        If sOAtemperatur = sEAtemperatur Then sOAtemperatur = sOAtemperatur + 0.001
        ' The humidity nudge goes on the exhaust value, not the outdoor one.
        If sEAAbsFukt = sOAAbsFukt Then sEAAbsFukt = sOAAbsFukt + 0.001
        '
        dMixTemp = (sSupplyLuftMassa * sOAtemperatur + sExhaustLuftMassa * sEAtemperatur) / (sSupplyLuftMassa + sExhaustLuftMassa)
        dMixAbsFukt = (sSupplyLuftMassa * sOAAbsFukt + sExhaustLuftMassa * sEAAbsFukt) / (sSupplyLuftMassa + sExhaustLuftMassa)
        dMixRelFukt = fRelFukt(sLuftTryck, dMixTemp, dMixAbsFukt)
        If sLuftDensitet > 0.0# Then
            dMixDensitet = sLuftDensitet
        Else
            dMixDensitet = fDensitet(sLuftTryck, dMixTemp, dMixAbsFukt)
        End If

        ' Capacity ratio used by every effectiveness formula below: supply mass over exhaust mass.
        ' Example: 1.2 / 1.0 = 1.2, where exhaust is the smaller stream.
        EAMcorr = sSupplyLuftMassa / sExhaustLuftMassa
        '
        channelHeight = dRotorWellHöjd - dRotorFolietjocklek
        channelWidth = dRotorWellängd - dRotorFolietjocklek
        channelArea = channelWidth * channelHeight / 2
        ' Triangle perimeter: base plus two sloping sides. Same example: 4.36 + 2·√(2.18² + 1.93²)
        ' = 10.183.
        channelPerimeter = channelWidth + 2 * (((channelWidth / 2) ^ 2 + channelHeight ^ 2) ^ 0.5)
        ' Same example: √(4.207·4/3.14) ≈ 2.315.
        equalAreaDiameter = (channelArea * 4 / 3.14) ^ 0.5
        hydraulicDiameter = 4 * channelArea / channelPerimeter
        ' channelDiameter weights the equal-area circle diameter at 80 % and 4·area/perimeter at 20 %.
        ' Same example: equalAreaDiameter 2.315, hydraulicDiameter 1.653, channelDiameter 0.8·2.315 +
        ' 0.2·1.653 = 2.183.
        channelDiameter = 0.8 * equalAreaDiameter + 0.2 * hydraulicDiameter
        ' Circumference of the equivalent channel circle. Same example: 2.183·3.14 ≈ 6.855.
        rotorperimeter = channelDiameter * 3.14
        ' Share of the face taken by foil: perimeter times half the foil thickness, over channel
        ' area. Same example: 10.183·0.035/4.207 = 0.0847. proportionOfRotorSealed then becomes
        ' 1/0.9153 = 1.093, the factor that turns free-area velocity into in-channel velocity.
        proportionOfMediumFilled = channelPerimeter * dRotorFolietjocklek / 2 / channelArea
        proportionOfMediumSealed = 1 - proportionOfMediumFilled
        ' Transfer surface per unit volume from the foil share. Same example: 2·0.0847/0.07·1000 ≈
        ' 2420, and spec_area 2420·6.855/10.183 ≈ 1629.
        nav = 2 * proportionOfMediumFilled / dRotorFolietjocklek * 1000
        spec_area = nav * rotorperimeter / channelPerimeter

        proportionOfRotorSealed = 1 / proportionOfMediumSealed

        ' Foil mass of the matrix, used as the divisor in sMinRPMFukt. Same example at depth 200
        ' and D 1000: 0.2·0.0847·2700·0.25·3.14 ≈ 35.9.
        rotorvikt = iRotorDjup / 1000 * proportionOfMediumFilled * dRotorDensitet * (dDiameter / 2000) ^ 2 * 3.14
        ' Absorbed-water contents at outdoor, exhaust, mix and mid-exhaust states. The smaller of
        ' the two moisture-to-content ratios is kept as correctedHumidity.
        If (dRotorAbsorbtionsmaterial > 0) Then
            MaterialMæssiginntinnhold_SO = dRotorAbsorbtionskonstant * fVattenabsorbtion(sOArelfukt, sOAtemperatur, dRotorAbsorbtionsmaterial)
            MaterialMæssiginntinnhold_EA = dRotorAbsorbtionskonstant * fVattenabsorbtion(sEArelfukt, sEAtemperatur, dRotorAbsorbtionsmaterial)
            MaterialMæssiginntinnhold_SA = dRotorAbsorbtionskonstant * fVattenabsorbtion(dMixRelFukt, dMixTemp, dRotorAbsorbtionsmaterial)
            ' Mid-exhaust state: temperature halfway between mix and exhaust, at the exhaust
            ' absolute humidity.
            nedløpTemp = (dMixTemp + sEAtemperatur) / 2.0
            nedløpRelFukt = fRelFukt(sLuftTryck, nedløpTemp, sEAAbsFukt)
            MaterialMæssiginntinnhold_AVO = dRotorAbsorbtionskonstant * fVattenabsorbtion(nedløpRelFukt, nedløpTemp, dRotorAbsorbtionsmaterial)
            ' Driving humidity difference: outdoor minus the average of the mix and exhaust
            ' humidities.
            humidityDifference = sOAAbsFukt - (dMixAbsFukt + sEAAbsFukt) / 2
            contentDifferenceSO = MaterialMæssiginntinnhold_SO - (MaterialMæssiginntinnhold_SA + MaterialMæssiginntinnhold_EA) / 2
            ' Zero replaced by 0.0001 so the ratios below stay finite.
            If contentDifferenceSO = 0 Then contentDifferenceSO = 0.0001
            contentDifferenceAVO = MaterialMæssiginntinnhold_AVO - (MaterialMæssiginntinnhold_SA + MaterialMæssiginntinnhold_EA) / 2
            If contentDifferenceAVO = 0 Then contentDifferenceAVO = 0.0001
            sorptionRatioSA = Math.Abs(humidityDifference / contentDifferenceSO)
            sorptionRatioAVO = Math.Abs(humidityDifference / contentDifferenceAVO)
            If sorptionRatioAVO < sorptionRatioSA Then
                correctedHumidity = sorptionRatioAVO
            Else
                correctedHumidity = sorptionRatioSA
            End If
        Else
            MaterialMæssiginntinnhold_SO = 0.0
            MaterialMæssiginntinnhold_EA = 0.0
            MaterialMæssiginntinnhold_SA = 0.0
        End If

        ' Free flow area for SOA and EAAV. Example: D 1000 gives 0.25·3.14·0.47006 = 0.369, so a
        ' volume of 1.0 gives an SOA of 2.71.
        sArea_mellerøky = (dDiameter / 1000 / 2) ^ 2 * 3.14 * cFreeArea

        SOA = sOAVolym / sArea_mellerøky
        ' Example: SOA 2.71 with proportionOfRotorSealed 1.093 gives SOQcorr ≈ 2.96.
        SOQcorr = SOA * proportionOfRotorSealed

        EAAV = sEAVolym / sArea_mellerøky
        EAQcorr = EAAV * proportionOfRotorSealed

        ' For diameters outside the listed bands, purgeSectorLength stays 0 and the full disc is
        ' used.
        If udtStyle = RotorStyle.Sectorized Then

            ' Sectorised purge length grows in steps with diameter up to 5050; larger wheels get
            ' 0.
            If dDiameter < 2150 Then
                purgeSectorLength = 320
            ElseIf dDiameter < 3000 Then
                purgeSectorLength = 420
            ElseIf dDiameter < 3500 Then
                purgeSectorLength = 520
            ElseIf dDiameter < 4250 Then
                purgeSectorLength = 580
            ElseIf dDiameter <= 5050 Then
                purgeSectorLength = 780
            Else
                purgeSectorLength = 0
            End If
        Else

            ' Winded purge length is 100, 160 or 320 up to 2850; larger wheels get 0.
            If dDiameter < 1000 Then
                purgeSectorLength = 100
            ElseIf dDiameter < 1500 Then
                purgeSectorLength = 160
            ElseIf dDiameter <= 2850 Then
                purgeSectorLength = 320
            Else
                purgeSectorLength = 0
            End If
        End If
        ' Ring between the wheel diameter and the purge/hub length; each stream gets half of it.
        ' Example: winded D 1000 with purge 160 gives 3.14·(1 − 0.0256)/4 = 0.765, half 0.382, so
        ' a volume of 1.0 gives a face velocity of 2.61. Face velocity drives all the correction
        ' tables; SOA drives the physical model.
        faceArea = 3.14 * ((dDiameter / 1000) ^ 2 - (purgeSectorLength / 1000) ^ 2) / 4

        ' The face velocities are not multiplied by proportionOfRotorSealed; only SOQcorr and
        ' EAQcorr are.
        sSupplyFaceHastighet = sOAVolym / (faceArea / 2)
        sExhaustFaceHastighet = sEAVolym / (faceArea / 2)

        ' A term linear in SOQcorr (scaled by depth) plus a quadratic term. Both use the mean of
        ' mix and stream density, and the quadratic term grows with the foil share.
        sSupplyTryckfall = (32 * iRotorDjup) / 1000 * (dMixDensitet + sOADensitet) / 2 * 15.7 * SOQcorr / channelDiameter ^ 2 + (1 + 4 * proportionOfMediumFilled) * (dMixDensitet + sOADensitet) / 2 / 2 * SOQcorr ^ 2
        sExhaustTryckfall = (32 * iRotorDjup) / 1000 * (dMixDensitet + sEADensitet) / 2 * 15.7 * EAQcorr / channelDiameter ^ 2 + (1 + 4 * proportionOfMediumFilled) * (dMixDensitet + sEADensitet) / 2 / 2 * EAQcorr ^ 2

        ' Fitted transfer term from free-area velocity, channel diameter over 1000 and depth in
        ' metres; it feeds both the temperature and the humidity NTU.
        reynolds = 0.0159 * SOA ^ 0.085 * (channelDiameter / 1000) ^ (-1.32) * (iRotorDjup / 1000) ^ 0.11
        consideringReynolds = dRotorBetaKonstant * reynolds / 1010 * 3600
        ' Balanced-flow efficiency in the form NTU/(NTU+1). For positive inputs it stays below 1,
        ' and FactorTempEff lowers it further, so the ε/(1−ε) step below never divides by zero.
        Strålingsfaktor = 1 / (2 * dMixDensitet * 1.01 * SOQcorr / (iRotorDjup / 1000 * nav * reynolds / 1000) + 1)
        ' Speed for full temperature recovery: transfer term over the air and matrix heat
        ' capacities, times 30. It is compared with dRPMnom below.
        sMinRPMTemp = 1.0 * nav / 2 * reynolds / 1000 / dMixDensitet / 1.01 / proportionOfMediumFilled / dRotorDensitet / dRotorVärmekap * 30
        Strålingsfaktor *= FactorTempEff
        ' Humidity efficiency in the same NTU/(NTU+1) form, with consideringReynolds and spec_area
        ' as transfer terms and SOA in place of SOQcorr.
        cost = 1 / (1 + SOA * dMixDensitet / (iRotorDjup / 1000 * consideringReynolds / 3600 * spec_area / 2))
        ' correctedHumidity is assigned only inside the absorption-material branch above. For
        ' types without absorption material it keeps its default 0, so sMinRPMFukt is 0 and the
        ' RPM penalty on PO_SAa never fires.
        sMinRPMFukt = 30 * sSupplyLuftMassa / rotorvikt * correctedHumidity
        ' Starts at the balanced value; the EAMcorr branch below replaces it when the masses
        ' differ.
        Strålingsfaktor_n = Strålingsfaktor
        ' Strålingsfaktor_x stays 0 when the absorption constant is 0. PO_SAa is then 0 and the
        ' supply humidity starts equal to outdoor; any humidity transfer for those types comes
        ' from the correction chain further down.
        If (dRotorAbsorbtionskonstant > 0) Then Strålingsfaktor_x = cost
        If EAMcorr <> 1 Then
            ' The balanced-flow efficiency ε is turned back into NTU = ε/(1−ε) and fed to the
            ' counterflow effectiveness formula with capacity ratio EAMcorr. The EAMcorr <> 1
            ' guard is needed because at a ratio of exactly 1 the formula becomes 0/0; in that
            ' case the balanced value is already correct.
            Strålingsfaktor_n = (1 - Math.Exp(-Strålingsfaktor / (1 - Strålingsfaktor) * (1 - EAMcorr))) / (1 - EAMcorr * Math.Exp(-Strålingsfaktor / (1 - Strålingsfaktor) * (1 - EAMcorr)))
            ' Same counterflow conversion for the humidity efficiency, run only when an absorption
            ' constant is present.
            If (dRotorAbsorbtionskonstant > 0) Then Strålingsfaktor_x = (1 - Math.Exp(-cost / (1 - cost) * (1 - EAMcorr))) / (1 - EAMcorr * Math.Exp(-cost / (1 - cost) * (1 - EAMcorr)))
        End If
        PO_SAT = Strålingsfaktor_n
        ' The penalty applies when the speed needed for full recovery exceeds the nominal speed:
        ' factor 1 − ((m−n)/(m+n))². Example: m = 24 and n = 12 give 1 − (12/36)² = 0.889.
        If sMinRPMTemp > dRPMnom Then
            PO_SAT = (1 - (sMinRPMTemp - dRPMnom) ^ 2 / (sMinRPMTemp + dRPMnom) ^ 2) * Strålingsfaktor_n
        End If
        ' The humidity penalty uses the same (m−n)²/(m+n)² form as the temperature one.
        PO_SAa = Strålingsfaktor_x
        If sMinRPMFukt > dRPMnom Then
            PO_SAa = (1 - (sMinRPMFukt - dRPMnom) ^ 2 / (sMinRPMFukt + dRPMnom) ^ 2) * Strålingsfaktor_x
        End If
        ' By this point dRotorAbsorbtionskonstant has been scaled by 0.4. HM/SH types sit at 0.026
        ' and SE1/SE3 at 0.00496, so this blend applies to the sorption types and not to SE.
        ' Example: PO_SAa 0.6 and PO_SAT 0.8 give (1.5 + 0.8)/3.5 = 0.657.
        If dRotorAbsorbtionskonstant > 0.005 Then
            PO_SAa = (2.5 * PO_SAa + PO_SAT) / 3.5
        End If

        ' In a one-line If, the statements after the colon belong to the same If. So the
        ' capacity-ratio correction that follows runs for ST3 only. ST3 replaces the model
        ' efficiency with its fitted curve, which assumes balanced flow, and then rescales it for
        ' EAMcorr with the counterflow formula.
        If strType = "ST3" Then PO_SAT = calcST3eta(sSupplyFaceHastighet) : If EAMcorr <> 1 Then PO_SAT = (1 - Math.Exp(-PO_SAT / (1 - PO_SAT) * (1 - EAMcorr))) / (1 - EAMcorr * Math.Exp(-PO_SAT / (1 - PO_SAT) * (1 - EAMcorr)))
        ' Both efficiencies are held in 0..0.99 before the exhaust side is derived from them.
        If PO_SAT > 0.99 Then PO_SAT = 0.99
        If PO_SAT < 0 Then PO_SAT = 0
        If PO_SAa > 0.99 Then PO_SAa = 0.99
        If PO_SAa < 0 Then PO_SAa = 0
        ' Energy balance between the streams with the same heat capacity per kg: the exhaust
        ' temperature change equals the supply change times supply mass over exhaust mass.
        ' Example: masses 1.2 and 1.0 with supply efficiency 0.8 give an exhaust efficiency of
        ' 0.96.
        PO_Ex = PO_SAT * EAMcorr
        ' Humidity counterpart of the energy balance above.
        PO_ExA = PO_SAa * EAMcorr
        ' This uses the same one-line If form as the supply side, so it applies to ST3 only. The
        ' exhaust side uses 1/EAMcorr as its capacity ratio because the roles of the two streams
        ' are swapped.
        If strType = "ST3" Then PO_Ex = calcST3eta(sExhaustFaceHastighet) : If EAMcorr <> 1 Then PO_Ex = (1 - Math.Exp(-PO_Ex / (1 - PO_Ex) * (1 - 1 / EAMcorr))) / (1 - 1 / EAMcorr * Math.Exp(-PO_Ex / (1 - PO_Ex) * (1 - 1 / EAMcorr)))

        ' When the exhaust side hits the cap, the supply efficiency is derived back from the cap
        ' so the energy balance still holds. The ST3 multipliers are applied on top of that
        ' back-calculated value.
        If PO_Ex > 0.99 Then
            PO_Ex = 0.99
            PO_SAT = 0.99 / EAMcorr
            If strType = "ST3" Then
                Select Case udtWell
                    Case RotorWellHeight.wP
                        PO_SAT *= 1.06
                    Case RotorWellHeight.wE
                        PO_SAT *= 1.04
                    Case RotorWellHeight.wO
                        PO_SAT *= 1.02
                    Case Else
                        ' Do Nothing
                End Select
            End If
        End If

        ' Humidity counterpart of the cap above, without the ST3 multipliers.
        If PO_ExA > 0.99 Then
            PO_ExA = 0.99
            PO_SAa = 0.99 / EAMcorr
        End If

        ' Example: outdoor 0, exhaust 20 and efficiency 0.8 give a supply temperature of 16 °C.
        sSATemperatur = PO_SAT * (sEAtemperatur - sOAtemperatur) + sOAtemperatur

        sSAAbsFukt = PO_SAa * (sEAAbsFukt - sOAAbsFukt) + sOAAbsFukt
        sSARelFukt = fRelFukt(sLuftTryck, sSATemperatur, sSAAbsFukt)
        ' A supply RH above 100 is reset to 99 and the absolute humidity is rebuilt at that RH.
        If sSARelFukt > 100.0 Then
            sSARelFukt = 99.0
            sSAAbsFukt = fAbsFukt(sLuftTryck, sSATemperatur, sSARelFukt)
        End If
        ' Waste temperature moves from exhaust toward outdoor by PO_Ex. Example: exhaust 20,
        ' outdoor 0 and 0.96 give 0.8 °C.
        sWATemperatur = PO_Ex * (-sEAtemperatur + sOAtemperatur) + sEAtemperatur
        sWAAbsFukt = PO_ExA * (-sEAAbsFukt + sOAAbsFukt) + sEAAbsFukt
        sWARelFukt = fRelFukt(sLuftTryck, sWATemperatur, sWAAbsFukt)
        waH = 0.0
        intraWAH = 0.0
        ' Waste air over 99 % RH. The waste side is pinned to 99 %, and the removed moisture is
        ' moved to supply scaled by 1/EAMcorr (mass balance); that addition is itself capped at 99
        ' % at the supply temperature. If the enthalpy balance then misses by more than 1, the
        ' waste temperature is re-solved at 99 % and the leftover moisture becomes
        ' fuktdifferanse3.
        If sWARelFukt > 99.0 Then
            waH = fAbsFukt(sLuftTryck, sWATemperatur, 99.0)
            fuktdifferanse2 = sWAAbsFukt - waH
            sWAAbsFukt = waH
            fuktdifferanse1 = fuktdifferanse2 / EAMcorr
            intraWAH = fAbsFukt(sLuftTryck, sSATemperatur, 99.0)
            sSAAbsFukt = sSAAbsFukt + fuktdifferanse1
            If sSAAbsFukt > intraWAH Then
                fuktdifferanse1 = sSAAbsFukt - intraWAH
                sSAAbsFukt = intraWAH
            Else
                fuktdifferanse1 = 0
            End If
            ' Enthalpy balance: the supply gain times EAMcorr must equal the exhaust loss, which
            ' sets the waste enthalpy target checked next.
            sSAEntalpi = fEntalpi(sLuftTryck, sSATemperatur, sSAAbsFukt)
            SAta2 = sSAEntalpi - sOAEntalpi
            EAta2 = SAta2 * EAMcorr
            sWAEntalpi = sEAEntalpi - EAta2
            If Math.Abs(sWAEntalpi - fEntalpi(sLuftTryck, sWATemperatur, sWAAbsFukt)) > 1.0# Then
                ' Humidity the waste air would hold if the supply excess capped above were
                ' returned to it.
                Dim old_WAAbsFukt As Double = sWAAbsFukt + fuktdifferanse1 * EAMcorr
                sWATemperatur = fTemperaturIterering(sLuftTryck, sWAEntalpi, 99.0)
                sWAAbsFukt = fAbsFukt(sLuftTryck, sWATemperatur, 99.0)
                fuktdifferanse2 = old_WAAbsFukt - sWAAbsFukt
                fuktdifferanse3 = fuktdifferanse2 / EAMcorr
            End If
        ElseIf sSARelFukt > 99.0 Then
            intraWAH = fAbsFukt(sLuftTryck, sSATemperatur, 99.0)
            fuktdifferanse1 = sSAAbsFukt - intraWAH
            sSAAbsFukt = intraWAH
            fuktdifferanse2 = fuktdifferanse1 * EAMcorr
            waH = fAbsFukt(sLuftTryck, sWATemperatur, 99.0)
            sWAAbsFukt = sWAAbsFukt + fuktdifferanse2
            If sWAAbsFukt > waH Then
                fuktdifferanse2 = sWAAbsFukt - waH
                sWAAbsFukt = waH
            Else
                fuktdifferanse2 = 0
            End If
            sWAEntalpi = fEntalpi(sLuftTryck, sWATemperatur, sWAAbsFukt)
            EAta2 = sWAEntalpi - sEAEntalpi
            SAta2 = EAta2 / EAMcorr
            sSAEntalpi = sOAEntalpi - SAta2
            If Math.Abs(sSAEntalpi - fEntalpi(sLuftTryck, sSATemperatur, sSAAbsFukt)) > 1.0# Then
                Dim old_SAAbsFukt As Double = sSAAbsFukt + fuktdifferanse2 / EAMcorr
                sSATemperatur = fTemperaturIterering(sLuftTryck, sSAEntalpi, 99.0)
                sSAAbsFukt = fAbsFukt(sLuftTryck, sSATemperatur, 99.0)
                fuktdifferanse1 = old_SAAbsFukt - sSAAbsFukt
                fuktdifferanse3 = fuktdifferanse1 * EAMcorr
            End If
            fuktdifferanse2 = -fuktdifferanse2
            fuktdifferanse1 = -fuktdifferanse1
        End If

        ' This flag is taken from the waste RH before that RH is recomputed just below, so it
        ' reflects the uncorrected state. It later chooses the SE C-factor table and the −0.1 on
        ' supply humidity, so keep it ahead of the recomputation.
        If sWARelFukt > 95 Then
            bl63AVO = True
        Else
            bl63AVO = False
        End If
        '
        sWARelFukt = fRelFukt(sLuftTryck, sWATemperatur, sWAAbsFukt)
        If sLuftDensitet > 0.0# Then
            sWADensitet = sLuftDensitet
        Else
            sWADensitet = fDensitet(sLuftTryck, sWATemperatur, sWAAbsFukt)
        End If
        sWAEntalpi = fEntalpi(sLuftTryck, sWATemperatur, sWAAbsFukt)
        sSARelFukt = fRelFukt(sLuftTryck, sSATemperatur, sSAAbsFukt)
        If sLuftDensitet > 0.0# Then
            sSADensitet = sLuftDensitet
        Else
            sSADensitet = fDensitet(sLuftTryck, sSATemperatur, sSAAbsFukt)
        End If
        sSAEntalpi = fEntalpi(sLuftTryck, sSATemperatur, sSAAbsFukt)
        ' fuktdifferanse3 is set only when an enthalpy re-solve happened above; otherwise it keeps
        ' its default 0 and no free water is reported. With humidity in g/kg and mass flow per
        ' second, dividing by 1000 and multiplying by 3600 gives kg per hour.
        sKondensvatten = Math.Abs(fuktdifferanse3 / 1000 * sSupplyLuftMassa * 3600)

        '-----------nye automatiske kondisjonsutregninger----
        sandwellT = Nothing
        shwellT = Nothing
        hmVertWellT = Nothing

        ' The helper rotors are built here because their own calculate runs inside setFlowData.
        ' None of them re-enters this branch: ST1 and SH1 are not SE3, and the HM copy uses the S
        ' height instead of X.
        If strType = "SE3" Then
            sandwellT = New Rotor()
            ' The ST1 helper gets ST1's nominal speed, not this rotor's speed, and the same
            ' numeric height as this rotor.
            sandwellT.setRotorDataLeakFull("ST1", GetNominalRPM("ST1"), CInt(dDiameter), dRotorWellHöjd, iRotorDjup, udtLeakageCalc, udtPurgeAngle, iDifferencePressure, sCasingType, udtStyle, udtFoil, bHoriz)
            sandwellT.setFlowData(sOAVolym, sOAtemperatur, sOArelfukt, sEAVolym, sEAtemperatur, sEArelfukt, sLuftTryck, sLuftDensitet)
            shwellT = New Rotor()
            shwellT.setRotorDataLeakFull("SH1", GetNominalRPM("SH1"), CInt(dDiameter), dRotorWellHöjd, iRotorDjup, udtLeakageCalc, udtPurgeAngle, iDifferencePressure, sCasingType, udtStyle, udtFoil, bHoriz)
            shwellT.setFlowData(sOAVolym, sOAtemperatur, sOArelfukt, sEAVolym, sEAtemperatur, sEArelfukt, sLuftTryck, sLuftDensitet)
        ElseIf (strType = "HM1" Or strType = "HM3") And udtWell = RotorWellHeight.wX Then
            hmVertWellT = New Rotor()
            ' Height 1.65 keeps the helper out of the X band, so its calculate takes the plain HM
            ' path.
            hmVertWellT.setRotorDataLeakFull(strType, dRPM, CInt(dDiameter), GetRotorWellHeight("S"), iRotorDjup, udtLeakageCalc, udtPurgeAngle, iDifferencePressure, sCasingType, udtStyle, udtFoil, bHoriz)
            hmVertWellT.setFlowData(sOAVolym, sOAtemperatur, sOArelfukt, sEAVolym, sEAtemperatur, sEArelfukt, sLuftTryck, sLuftDensitet)
        End If
        '-----------end of nye automatiske kondisjonsutregninger----

        If strType = "SE3" And Not sandwellT Is Nothing Then
            ' For SE3 the pressure drop computed by the model above is discarded. The ST1 helper's
            ' value, scaled by cRaisePDSect, is used instead, followed by the velocity-dependent
            ' additions below.
            sSupplyTryckfall = sandwellT.sSupplyTryckfall * cRaisePDSect
            sExhaustTryckfall = sandwellT.sExhaustTryckfall * cRaisePDSect
            ' L wells add 4 % on top of the scaled helper drop.
            If udtWell = RotorWellHeight.wL Then
                sSupplyTryckfall *= 1.04
                sExhaustTryckfall *= 1.04
            End If
            If sOAtemperatur < sEAtemperatur Then
                Select Case udtWell
                    Case RotorWellHeight.wX
                        ' Example: velocity 2.5 with k 10 adds 25 to each drop.
                        sSupplyTryckfall += calcBlendingFuncMaxVref(10, sSupplyFaceHastighet, 0)
                        sExhaustTryckfall += calcBlendingFuncMaxVref(10, sExhaustFaceHastighet, 0)
                    Case RotorWellHeight.wH
                        sSupplyTryckfall += calcBlendingFuncMaxVref(1, sSupplyFaceHastighet, 0)
                        sExhaustTryckfall += calcBlendingFuncMaxVref(1, sExhaustFaceHastighet, 0)
                    Case RotorWellHeight.wS
                        ' Example: velocity 3.5 adds 10·2.5 − 15·0.5 = 17.5.
                        sSupplyTryckfall += calcBlendingFuncMinVref(10, sSupplyFaceHastighet, 0, 2.5) + calcBlendingFuncMaxVref(-15, sSupplyFaceHastighet, 3)
                        sExhaustTryckfall += calcBlendingFuncMinVref(10, sExhaustFaceHastighet, 0, 2.5) + calcBlendingFuncMaxVref(-15, sExhaustFaceHastighet, 3)
                    Case Else
                        ' Do Nothing
                End Select
            Else
                Select Case udtWell
                    Case RotorWellHeight.wE
                        ' Do Nothing
                    Case RotorWellHeight.wX
                        sSupplyTryckfall += calcBlendingFuncMaxVref(11, sSupplyFaceHastighet, 0)
                        sExhaustTryckfall += calcBlendingFuncMaxVref(11, sExhaustFaceHastighet, 0)
                    Case RotorWellHeight.wS
                        sSupplyTryckfall += calcBlendingFuncMaxVref(10, sSupplyFaceHastighet, 0)
                        sExhaustTryckfall += calcBlendingFuncMaxVref(10, sExhaustFaceHastighet, 0)
                    Case RotorWellHeight.wL
                        sSupplyTryckfall += calcBlendingFuncMaxVref(1, sSupplyFaceHastighet, 0)
                        sExhaustTryckfall += calcBlendingFuncMaxVref(1, sExhaustFaceHastighet, 0)
                    Case RotorWellHeight.wH
                        sSupplyTryckfall += calcBlendingFuncMaxVref(1, sSupplyFaceHastighet, 0)
                        sExhaustTryckfall += calcBlendingFuncMaxVref(1, sExhaustFaceHastighet, 0)
                    Case Else
                        ' Do Nothing
                End Select
            End If
        ElseIf strType = "ST3" Then
            ' Fit only; FactorPD and AddToPD are not applied on this path.
            sSupplyTryckfall = calcST3dp(sSupplyFaceHastighet)
            sExhaustTryckfall = calcST3dp(sExhaustFaceHastighet)
        Else

            '-----------------------------------------------------------
            'Automatisk Kretsloppskorrigering
            '-----------------------------------------------------------
            dpBypassFactorS = 1.0
            dpBypassFactorE = 1.0
            If strType <> "HM1" And strType <> "HM3" And strType <> "SH1" And strType <> "SH3" Then
                If udtWell = RotorWellHeight.wX Or udtWell = RotorWellHeight.wS Then
                    dpBypassFactorS = 0.9
                    dpBypassFactorE = 0.9
                ElseIf udtWell = RotorWellHeight.wN Or udtWell = RotorWellHeight.wL Then
                    ' Above 4.5 the factor stays 1.0. Example: velocity 2.7 gives 0.935.
                    If sSupplyFaceHastighet <= 2.0 Then
                        dpBypassFactorS = 0.9
                    ElseIf sSupplyFaceHastighet <= 2.5 Then
                        dpBypassFactorS = 0.915
                    ElseIf sSupplyFaceHastighet <= 3.0 Then
                        dpBypassFactorS = 0.935
                    ElseIf sSupplyFaceHastighet <= 3.5 Then
                        dpBypassFactorS = 0.95
                    ElseIf sSupplyFaceHastighet <= 4.0 Then
                        dpBypassFactorS = 0.96
                    ElseIf sSupplyFaceHastighet <= 4.5 Then
                        dpBypassFactorS = 0.98
                    End If
                    If sExhaustFaceHastighet <= 2 Then
                        dpBypassFactorE = 0.9
                    ElseIf sExhaustFaceHastighet <= 2.5 Then
                        dpBypassFactorE = 0.915
                    ElseIf sExhaustFaceHastighet <= 3.0 Then
                        dpBypassFactorE = 0.935
                    ElseIf sExhaustFaceHastighet <= 3.5 Then
                        dpBypassFactorE = 0.95
                    ElseIf sExhaustFaceHastighet <= 4.0 Then
                        dpBypassFactorE = 0.96
                    ElseIf sExhaustFaceHastighet <= 4.5 Then
                        dpBypassFactorE = 0.98
                    End If
                End If
                ' ST1 table over five knots; slots not assigned for a depth keep 1.0, and depth
                ' 100 leaves the whole table at 1.0.
                If strType = "ST1" Then
                    FillArray(tempArrX, 0.0)
                    FillArray(tempArrY, 1.0)
                    tempArrX(0) = 1.5
                    tempArrX(1) = 2.0
                    tempArrX(2) = 2.5
                    tempArrX(3) = 3.5
                    tempArrX(4) = 5.0
                    If udtDepth = RotorDepth.d150 Then
                        If udtWell = RotorWellHeight.wX Then
                            tempArrY(0) = 0.9
                            tempArrY(2) = 0.98
                        Else
                            tempArrY(0) = 1.0
                            tempArrY(2) = 1.0
                        End If
                    ElseIf udtDepth = RotorDepth.d200 Then
                        If udtWell = RotorWellHeight.wX Then
                            tempArrY(0) = 0.982
                            tempArrY(1) = 0.98
                            tempArrY(3) = 0.983
                            tempArrY(4) = 0.976
                        Else
                            tempArrY(0) = 1.0
                            tempArrY(1) = 1.0
                            tempArrY(3) = 1.0
                            tempArrY(4) = 1.0
                        End If
                    ElseIf udtDepth = RotorDepth.d250 Then
                        If udtWell = RotorWellHeight.wX Then
                            tempArrY(0) = 0.94
                            tempArrY(1) = 1.0
                            tempArrY(3) = 0.997
                            tempArrY(4) = 1.0
                        ElseIf udtWell = RotorWellHeight.wN Then
                            tempArrY(0) = 1.0
                            tempArrY(1) = 0.99
                            tempArrY(3) = 1.0
                            tempArrY(4) = 1.0035
                        ElseIf udtWell = RotorWellHeight.wL Then
                            tempArrY(0) = 1.0
                            tempArrY(1) = 1.0
                            tempArrY(3) = 0.995
                            tempArrY(4) = 1.0
                        ElseIf udtWell = RotorWellHeight.wH Then
                            tempArrY(0) = 1.0
                            tempArrY(1) = 0.976
                            tempArrY(3) = 0.993
                            tempArrY(4) = 1.0
                        Else
                            tempArrY(0) = 1.0
                            tempArrY(1) = 1.0
                            tempArrY(3) = 1.0
                            tempArrY(4) = 1.0
                        End If
                    Else
                        ' Do Nothing
                    End If
                    ' 5 is the number of knots filled above. Entries past it keep the FillArray
                    ' values, and the x values must rise within that count.
                    modSpline1D.Spline1DBuildLinear(tempArrX, tempArrY, 5, tempSpline)
                    ' Multiplied on top of the well-band factor set above.
                    dpBypassFactorS *= modSpline1D.Spline1DCalc(tempSpline, sSupplyFaceHastighet)
                    dpBypassFactorE *= modSpline1D.Spline1DCalc(tempSpline, sExhaustFaceHastighet)
                ElseIf strType = "SE1" Or strType = "SE3" Then
                    FillArray(tempArrX, 0.0)
                    FillArray(tempArrY, 1.0)
                    tempArrX(0) = 1.5
                    tempArrX(1) = 2.0
                    tempArrX(2) = 3.5
                    tempArrX(3) = 5.0
                    If udtDepth = RotorDepth.d200 Then
                        If udtWell = RotorWellHeight.wL Then
                            tempArrY(0) = 1.04
                            tempArrY(1) = 1.032
                            tempArrY(3) = 0.985
                        ElseIf udtWell = RotorWellHeight.wN Then
                            tempArrY(0) = 1.046
                            tempArrY(1) = 1.069
                            tempArrY(3) = 0.996
                        ElseIf udtWell = RotorWellHeight.wH Then
                            tempArrY(0) = 1.059
                            tempArrY(1) = 1.046
                            tempArrY(3) = 1.0
                        Else
                            tempArrY(0) = 1.0
                            tempArrY(1) = 1.0
                            tempArrY(3) = 1.0
                        End If
                        ' X overrides slots after the depth-200 default above.
                        If udtWell = RotorWellHeight.wX Then
                            tempArrY(1) = 0.987
                            tempArrY(2) = 0.989
                            tempArrY(3) = 0.998
                        End If
                    ElseIf udtDepth = RotorDepth.d250 Then
                        If udtWell = RotorWellHeight.wL Then
                            tempArrY(0) = 1.0217
                            tempArrY(1) = 1.008
                            tempArrY(2) = 0.996
                            tempArrY(3) = 1.003
                        ElseIf udtWell = RotorWellHeight.wN Then
                            tempArrY(0) = 1.0256
                            tempArrY(1) = 1.0095
                            tempArrY(2) = 1.0052
                            tempArrY(3) = 1.0034
                        ElseIf udtWell = RotorWellHeight.wH Then
                            tempArrY(0) = 1.0156
                            tempArrY(1) = 1.0
                            tempArrY(2) = 1.0068
                            tempArrY(3) = 1.0047
                        ElseIf udtWell = RotorWellHeight.wX Then
                            tempArrY(0) = 1.0
                            tempArrY(1) = 1.0052
                            tempArrY(2) = 0.997
                            tempArrY(3) = 0.996
                        Else
                            tempArrY(0) = 1.0
                            tempArrY(1) = 1.0
                            tempArrY(2) = 1.0
                            tempArrY(3) = 1.0
                        End If
                    Else
                        ' Do Nothing
                    End If
                    modSpline1D.Spline1DBuildLinear(tempArrX, tempArrY, 4, tempSpline)
                    dpBypassFactorS *= modSpline1D.Spline1DCalc(tempSpline, sSupplyFaceHastighet)
                    dpBypassFactorE *= modSpline1D.Spline1DCalc(tempSpline, sExhaustFaceHastighet)
                End If
            Else
                ' HM and SH table over four knots; depth 150 leaves every slot at 1.0.
                FillArray(tempArrX, 0.0)
                FillArray(tempArrY, 1.0)
                tempArrX(0) = 1.5
                tempArrX(1) = 2.0
                tempArrX(2) = 3.5
                tempArrX(3) = 5.0
                If udtDepth = RotorDepth.d100 Then
                    If udtWell = RotorWellHeight.wH Then
                        tempArrY(0) = 0.98
                        tempArrY(1) = 1.0
                        tempArrY(2) = 1.0
                        tempArrY(3) = 1.0083
                    ElseIf udtWell = RotorWellHeight.wX Then
                        tempArrY(0) = 1.0
                        tempArrY(1) = 1.0
                        tempArrY(2) = 1.01
                        tempArrY(3) = 1.0074
                    ElseIf udtWell = RotorWellHeight.wL Then
                        tempArrY(0) = 1.0
                        tempArrY(1) = 1.0
                        tempArrY(2) = 1.0
                        tempArrY(3) = 1.0056
                    ElseIf udtWell = RotorWellHeight.wN Then
                        tempArrY(0) = 1.0
                        tempArrY(1) = 1.0
                        tempArrY(2) = 1.0096
                        tempArrY(3) = 1.0065
                    Else
                        tempArrY(0) = 1.0
                        tempArrY(1) = 1.0
                        tempArrY(2) = 1.0
                        tempArrY(3) = 1.0
                    End If
                ElseIf udtDepth = RotorDepth.d200 Then
                    If udtWell = RotorWellHeight.wX Then
                        tempArrY(0) = 1.0072
                        tempArrY(1) = 1.0053
                        tempArrY(2) = 1.003
                        tempArrY(3) = 1.0124
                    ElseIf udtWell = RotorWellHeight.wL Then
                        tempArrY(0) = 1.0
                        tempArrY(1) = 1.0
                        tempArrY(2) = 1.0094
                        tempArrY(3) = 1.0065
                    ElseIf udtWell = RotorWellHeight.wN Then
                        tempArrY(0) = 1.0
                        tempArrY(1) = 1.0
                        tempArrY(2) = 1.0056
                        tempArrY(3) = 1.0114
                    ElseIf udtWell = RotorWellHeight.wH Then
                        tempArrY(0) = 1.0
                        tempArrY(1) = 1.0
                        tempArrY(2) = 1.0075
                        tempArrY(3) = 1.0102
                    Else
                        tempArrY(0) = 1.0
                        tempArrY(1) = 1.0
                        tempArrY(2) = 1.0
                        tempArrY(3) = 1.0
                    End If
                ElseIf udtDepth = RotorDepth.d250 Then
                    If udtWell = RotorWellHeight.wH Then
                        tempArrY(0) = 1.0147
                        tempArrY(1) = 1.0
                        tempArrY(2) = 1.0125
                        tempArrY(3) = 1.009
                    Else
                        tempArrY(0) = 1.0
                        tempArrY(1) = 1.0
                        tempArrY(2) = 1.0
                        tempArrY(3) = 1.0
                    End If
                    ' A second pass overrides slots for X, L and N at depth 250 after the
                    ' H/default assignment.
                    If udtWell = RotorWellHeight.wX Then
                        tempArrY(1) = 1.0043
                        tempArrY(2) = 1.0123
                        tempArrY(3) = 1.0085
                    ElseIf udtWell = RotorWellHeight.wL Then
                        tempArrY(1) = 1.0068
                        tempArrY(2) = 1.01
                        tempArrY(3) = 1.0106
                    ElseIf udtWell = RotorWellHeight.wN Then
                        tempArrY(2) = 1.0093
                        tempArrY(3) = 1.0126
                    End If
                Else
                    ' Do Nothing
                End If
                modSpline1D.Spline1DBuildLinear(tempArrX, tempArrY, 4, tempSpline)
                ' This path assigns instead of multiplying; since the factor started at 1.0 the
                ' result is the same, plus a flat 2 %.
                dpBypassFactorS = 1.02 * modSpline1D.Spline1DCalc(tempSpline, sSupplyFaceHastighet)
                dpBypassFactorE = 1.02 * modSpline1D.Spline1DCalc(tempSpline, sExhaustFaceHastighet)
            End If

            ' General pressure-drop assembly. Example: ST1, depth 200, winded, model 100, bypass
            ' factor 1 gives 100·1.3 + 10 = 140. The type and well multipliers below scale the
            ' whole value, including the AddToPD part.
            sSupplyTryckfall = sSupplyTryckfall * (FactorPDSupply * dpBypassFactorS) + AddToPD
            sExhaustTryckfall = sExhaustTryckfall * (FactorPDExhaust * dpBypassFactorE) + AddToPD

            ' SH types take an extra 10 % reduction before the per-well multipliers.
            If strType = "SH1" Or strType = "SH3" Then
                sSupplyTryckfall *= 0.9
                sExhaustTryckfall *= 0.9
            End If

            ' Per-type, per-well multipliers; wells without a case keep the value unchanged.
            Select Case strType
                Case "HM1", "HM3"
                    Select Case udtWell
                        Case RotorWellHeight.wX
                            sSupplyTryckfall *= 0.89
                            sExhaustTryckfall *= 0.89
                        Case RotorWellHeight.wS
                            sSupplyTryckfall *= 0.89
                            sExhaustTryckfall *= 0.89
                        Case RotorWellHeight.wL
                            sSupplyTryckfall *= 1.036
                            sExhaustTryckfall *= 1.036
                        Case RotorWellHeight.wN
                            sSupplyTryckfall *= 0.86
                            sExhaustTryckfall *= 0.86
                        Case RotorWellHeight.wH
                            sSupplyTryckfall *= 0.637
                            sExhaustTryckfall *= 0.637
                        Case Else
                            ' Do Nothing
                    End Select
                Case "ST2"
                    Select Case udtWell
                        Case RotorWellHeight.wX
                            sSupplyTryckfall *= 1.0
                            sExhaustTryckfall *= 1.0
                        Case RotorWellHeight.wS
                            sSupplyTryckfall *= 1.0
                            sExhaustTryckfall *= 1.0
                        Case RotorWellHeight.wL
                            sSupplyTryckfall *= 0.99
                            sExhaustTryckfall *= 0.99
                        Case RotorWellHeight.wN
                            sSupplyTryckfall *= 0.92
                            sExhaustTryckfall *= 0.92
                        Case RotorWellHeight.wH
                            sSupplyTryckfall *= 0.663
                            sExhaustTryckfall *= 0.663
                        Case Else
                            ' Do Nothing
                    End Select
                Case "SH1", "SH3"
                    Select Case udtWell
                        Case RotorWellHeight.wX
                            sSupplyTryckfall *= 0.919
                            sExhaustTryckfall *= 0.919
                        Case RotorWellHeight.wS
                            sSupplyTryckfall *= 0.94
                            sExhaustTryckfall *= 0.94
                        Case RotorWellHeight.wL
                            sSupplyTryckfall *= 0.971
                            sExhaustTryckfall *= 0.971
                        Case RotorWellHeight.wN
                            sSupplyTryckfall *= 0.919
                            sExhaustTryckfall *= 0.919
                        Case RotorWellHeight.wH
                            sSupplyTryckfall *= 0.684
                            sExhaustTryckfall *= 0.684
                        Case Else
                            ' Do Nothing
                    End Select
                Case "ST1", "SE1", "SE3", "SC1"
                    Select Case udtWell
                        Case RotorWellHeight.wX
                            sSupplyTryckfall *= 0.9
                            sExhaustTryckfall *= 0.9
                        Case RotorWellHeight.wS
                            sSupplyTryckfall *= 0.932
                            sExhaustTryckfall *= 0.932
                        Case RotorWellHeight.wL
                            sSupplyTryckfall *= 0.933
                            sExhaustTryckfall *= 0.933
                        Case RotorWellHeight.wN
                            sSupplyTryckfall *= 0.89
                            sExhaustTryckfall *= 0.89
                        Case RotorWellHeight.wH
                            sSupplyTryckfall *= 0.66
                            sExhaustTryckfall *= 0.66
                        Case Else
                            ' Do Nothing
                    End Select
            End Select

            '-----------------------------------------------------------
            'Blendingsfactor for sectorized
            '-----------------------------------------------------------
            If udtWell = RotorWellHeight.wS Then
                FillArray(tempArrX, 0.0)
                FillArray(tempArrY, 1.0)
                tempArrX(0) = 2.01
                tempArrX(1) = 2.51
                tempArrX(2) = 3.01
                tempArrX(3) = 3.51
                tempArrX(4) = 4.01
                tempArrX(5) = 4.52
                Select Case strType
                    Case "ST1"
                        tempArrY(0) = 0.906
                        tempArrY(1) = 0.911
                        tempArrY(2) = 0.918
                        tempArrY(3) = 0.923
                        tempArrY(4) = 0.929
                        tempArrY(5) = 0.935
                    Case "SC1"
                        tempArrY(0) = 0.914
                        tempArrY(1) = 0.921
                        tempArrY(2) = 0.926
                        tempArrY(3) = 0.932
                        tempArrY(4) = 0.939
                        tempArrY(5) = 0.948
                    Case "ST2"
                        tempArrY(0) = 0.912
                        tempArrY(1) = 0.922
                        tempArrY(2) = 0.928
                        tempArrY(3) = 0.935
                        tempArrY(4) = 0.94
                        tempArrY(5) = 0.947
                    Case "SE1", "SE3"
                        tempArrY(0) = 0.919
                        tempArrY(1) = 0.922
                        tempArrY(2) = 0.926
                        tempArrY(3) = 0.923
                        tempArrY(4) = 0.935
                        tempArrY(5) = 0.941
                    Case "SH1", "SH3"
                        tempArrY(0) = 0.941
                        tempArrY(1) = 0.935
                        tempArrY(2) = 0.941
                        tempArrY(3) = 0.939
                        tempArrY(4) = 0.945
                        tempArrY(5) = 0.944
                    Case "HM1", "HM3"
                        tempArrY(0) = 0.927
                        tempArrY(1) = 0.928
                        tempArrY(2) = 0.931
                        tempArrY(3) = 0.93
                        tempArrY(4) = 0.929
                        tempArrY(5) = 0.933
                    Case Else
                        ' Do Nothing
                End Select
                ' Six knots, from 2.01 to 4.52. These factors scale the already-corrected pressure
                ' drop for S wells only.
                modSpline1D.Spline1DBuildLinear(tempArrX, tempArrY, 6, tempSpline)
                sSupplyTryckfall *= modSpline1D.Spline1DCalc(tempSpline, sSupplyFaceHastighet)
                sExhaustTryckfall *= modSpline1D.Spline1DCalc(tempSpline, sExhaustFaceHastighet)
            End If

            '-----------------------------------------------------------
            'extra pressure drop
            '-----------------------------------------------------------
            If udtWell = RotorWellHeight.wH Then
                sSupplyTryckfall *= sSupplyFaceHastighet ^ 0.1
                sExhaustTryckfall *= sExhaustFaceHastighet ^ 0.1
            End If
            '------------------------------------------
            'extra factor + extra pressure drop
            If strType = "ST1" And udtWell = RotorWellHeight.wL And udtDepth = RotorDepth.d200 Then
                sSupplyTryckfall *= 1.14
                sExhaustTryckfall *= 1.14
            ElseIf strType = "ST2" And udtWell = RotorWellHeight.wN And udtDepth = RotorDepth.d200 Then
                sSupplyTryckfall *= 1.17
                sExhaustTryckfall *= 1.17
            ElseIf (strType = "SE1" Or strType = "SE3") And udtWell = RotorWellHeight.wN Then
                sSupplyTryckfall *= 1.09
                sExhaustTryckfall *= 1.09
            ElseIf (strType = "HM1" Or strType = "HM3") And udtWell = RotorWellHeight.wL And udtDepth = RotorDepth.d200 Then
                sSupplyTryckfall *= 1.14
                sExhaustTryckfall *= 1.14
            ElseIf (strType = "HM1" Or strType = "HM3") And udtWell = RotorWellHeight.wN And udtDepth = RotorDepth.d200 Then
                sSupplyTryckfall *= 1.08
                sExhaustTryckfall *= 1.08
            ElseIf (strType = "HM1" Or strType = "HM3") And udtWell = RotorWellHeight.wL And udtDepth = RotorDepth.d250 Then
                sSupplyTryckfall *= 1.14
                sExhaustTryckfall *= 1.14
            End If

            ' HM at S depth 200 takes 1.07 here and 0.97 below, about 1.038 in total.
            If strType = "HM1" Or strType = "HM3" Then
                If udtDepth = RotorDepth.d200 And udtWell = RotorWellHeight.wS Then
                    sSupplyTryckfall *= 1.07
                    sExhaustTryckfall *= 1.07
                End If
                If udtDepth = RotorDepth.d250 And udtWell = RotorWellHeight.wS Then
                    sSupplyTryckfall *= 1.1
                    sExhaustTryckfall *= 1.1
                End If
            End If

            If strType = "HM1" Or strType = "HM3" Then
                If udtWell = RotorWellHeight.wS Then
                    sSupplyTryckfall *= 0.97
                    sExhaustTryckfall *= 0.97
                ElseIf udtWell = RotorWellHeight.wL Then
                    sSupplyTryckfall *= 0.9
                    sExhaustTryckfall *= 0.9
                End If
            ElseIf strType = "ST2" Then
                If udtWell = RotorWellHeight.wX Then
                    sSupplyTryckfall *= 1.03
                    sExhaustTryckfall *= 1.03
                ElseIf udtWell = RotorWellHeight.wS Then
                    sSupplyTryckfall *= 1.02
                    sExhaustTryckfall *= 1.02
                ElseIf udtWell = RotorWellHeight.wL Then
                    sSupplyTryckfall *= 1.01
                    sExhaustTryckfall *= 1.01
                End If
            ElseIf strType = "SC1" Then
                If udtWell = RotorWellHeight.wX Then
                    sSupplyTryckfall *= 1.04
                    sExhaustTryckfall *= 1.04
                ElseIf udtWell = RotorWellHeight.wS Then
                    sSupplyTryckfall *= 1.03
                    sExhaustTryckfall *= 1.03
                ElseIf udtWell = RotorWellHeight.wL Then
                    sSupplyTryckfall *= 1.01
                    sExhaustTryckfall *= 1.01
                End If
            End If

            ' ST2 at L: 1.1·1.16·1.023 ≈ 1.305, on top of the earlier 0.99 and 1.01.
            If strType = "ST2" Then
                If udtWell = RotorWellHeight.wS Then
                    sSupplyTryckfall *= 1.04
                    sExhaustTryckfall *= 1.04
                ElseIf udtWell = RotorWellHeight.wL Then
                    sSupplyTryckfall = sSupplyTryckfall * 1.1 * 1.16 * 1.023
                    sExhaustTryckfall = sExhaustTryckfall * 1.1 * 1.16 * 1.023
                End If
            End If

            ' Applies only when outdoor is colder than exhaust. Example: velocity 3.2 with k 15
            ' adds 7.5.
            If strType = "ST1" Then
                If sOAtemperatur < sEAtemperatur Then
                    Select Case udtWell
                        Case RotorWellHeight.wX
                            sSupplyTryckfall += calcBlendingFuncMaxVref(15, sSupplyFaceHastighet, 2.7)
                            sExhaustTryckfall += calcBlendingFuncMaxVref(15, sExhaustFaceHastighet, 2.7)
                        Case RotorWellHeight.wS
                            sSupplyTryckfall += calcBlendingFuncMaxVref(30, sSupplyFaceHastighet, 2.7)
                            sExhaustTryckfall += calcBlendingFuncMaxVref(30, sExhaustFaceHastighet, 2.7)
                        Case Else
                            ' Do Nothing
                    End Select
                End If
            End If

            ' Applies whichever air stream is warmer. Example: velocity 2.0 adds 11.
            If strType = "ST1" And udtWell = RotorWellHeight.wN Then
                sSupplyTryckfall += calcBlendingFuncMaxVref(11, sSupplyFaceHastighet, 1.0)
                sExhaustTryckfall += calcBlendingFuncMaxVref(11, sExhaustFaceHastighet, 1.0)
            End If
            ' SH1 only, not SH3. Example: velocity 2.5 adds 12.
            If strType = "SH1" And udtWell = RotorWellHeight.wS Then
                sSupplyTryckfall += calcBlendingFuncMaxVref(12, sSupplyFaceHastighet, 1.5)
                sExhaustTryckfall += calcBlendingFuncMaxVref(12, sExhaustFaceHastighet, 1.5)
            End If

        End If

        ' These efficiencies are recomputed from the leaving temperatures, which the condensation
        ' handling above may have changed.
        sSupplyTempEff = (sSATemperatur - sOAtemperatur) / (sEAtemperatur - sOAtemperatur)
        ' Exhaust efficiency is measured toward the outdoor temperature; the nudge above keeps its
        ' denominator non-zero.
        sExhaustTempEff = (sWATemperatur - sEAtemperatur) / (sOAtemperatur - sEAtemperatur)

        ' Reset so the same variables now hold temperature-efficiency factors; cbp1T and cbp2T
        ' hold additive offsets.
        dpBypassFactorS = 1.0
        dpBypassFactorE = 1.0
        cbp1T = 0
        cbp2T = 0
        '-----------------------------------------------------------
        If strType = "ST3" Then
            ' A factor that brings an efficiency above 0.99 back to 0.99.
            If sSupplyTempEff > 0.99 Then dpBypassFactorS = 0.99 / sSupplyTempEff
            If sExhaustTempEff > 0.99 Then dpBypassFactorE = 0.99 / sExhaustTempEff
            If dRPM <> dRPMnom Then
                If dRPM >= 0.5 And dRPM < 20.0 Then
                    ' Example: rpm 10 gives 200^−0.24·(ln 10 + 1.2) ≈ 0.280·3.503 ≈ 0.982.
                    scorr_RPM_dif = (20.0 * dRPM) ^ (-0.24) * (Math.Log(dRPM) + 1.2)
                    dpBypassFactorS *= scorr_RPM_dif
                    dpBypassFactorE *= scorr_RPM_dif
                End If
            End If
        Else
            ' General temperature-efficiency factor over face velocity, adjusted below by depth
            ' and well before the spline is built.
            FillArray(tempArrX, 0.0)
            FillArray(tempArrY, 1.0)
            tempArrX(0) = 0.1
            tempArrX(1) = 0.3
            tempArrX(2) = 0.4
            tempArrX(3) = 0.6
            tempArrX(4) = 0.8
            tempArrX(5) = 1.0
            tempArrX(6) = 1.2
            tempArrX(7) = 1.4
            tempArrX(8) = 1.5
            tempArrX(9) = 5.0
            ' Indices 6 to 9 keep y = 1.0 from FillArray unless a depth branch below changes them.
            ' So the factor rises from 0.98 at 1.0 to 1.0 at 1.2 and stays there up to 5.0.
            tempArrY(0) = 0.755
            tempArrY(1) = 0.865
            tempArrY(2) = 0.894
            tempArrY(3) = 0.937
            tempArrY(4) = 0.962
            tempArrY(5) = 0.98
            ' Depth 100: X raises the table, while S, L and other wells scale it down.
            If iRotorDjup = 100 Then
                If udtWell = RotorWellHeight.wX Then
                    tempArrY(0) += 0.024
                    tempArrY(1) += 0.021
                    tempArrY(2) += 0.018
                    tempArrY(3) += 0.018
                    tempArrY(4) = tempArrY(4) * 1.005 + 0.02
                    tempArrY(5) = tempArrY(5) * 1.015 + 0.013
                    tempArrY(6) = tempArrY(6) * 1.014 + 0.015
                    tempArrY(7) = tempArrY(7) * 1.018
                    tempArrY(8) = tempArrY(8) * 0.999
                ElseIf udtWell = RotorWellHeight.wS Then
                    tempArrY(0) *= 0.915
                    tempArrY(1) *= 0.91
                    tempArrY(2) *= 0.92
                    tempArrY(3) *= 0.94
                    tempArrY(4) = tempArrY(4) * 0.955
                    tempArrY(5) = tempArrY(5) * 0.965
                    tempArrY(6) = tempArrY(6) * 0.97
                    tempArrY(7) = tempArrY(7) * 0.975
                    tempArrY(8) = tempArrY(8) * 0.975
                ElseIf udtWell = RotorWellHeight.wL Then
                    tempArrY(0) = tempArrY(0) * 0.915 + 0.021
                    tempArrY(1) = tempArrY(1) * 0.91 + 0.02
                    tempArrY(2) = tempArrY(2) * 0.92 + 0.023
                    tempArrY(3) = tempArrY(3) * 0.94 + 0.024
                    tempArrY(4) = tempArrY(4) * 0.955 + 0.025
                    tempArrY(5) = tempArrY(5) * 0.965 + 0.02
                    tempArrY(6) = tempArrY(6) * 0.97 + 0.016
                Else
                    tempArrY(0) = tempArrY(0) * 0.915
                    tempArrY(1) = tempArrY(1) * 0.91
                    tempArrY(2) = tempArrY(2) * 0.92
                    tempArrY(3) = tempArrY(3) * 0.94
                    tempArrY(4) = tempArrY(4) * 0.955
                    tempArrY(5) = tempArrY(5) * 0.965
                    tempArrY(6) = tempArrY(6) * 0.97
                End If
                ' Exact equality: only a well height of exactly 1.4 gets this.
                If dRotorWellHöjd = 1.4 Then
                    tempArrY(8) += 0.01
                End If
            End If
            ' Depth 150 scales S and L down and raises X at mid velocities.
            If iRotorDjup = 150 Then
                If udtWell = RotorWellHeight.wS Then
                    tempArrY(0) = tempArrY(0) * 0.975
                    tempArrY(1) = tempArrY(1) * 0.975
                    tempArrY(2) = tempArrY(2) * 0.98
                    tempArrY(3) = tempArrY(3) * 0.98
                    tempArrY(4) = tempArrY(4) * 0.98
                    tempArrY(5) = tempArrY(5) * 0.985
                    tempArrY(6) = tempArrY(6) * 0.98
                    tempArrY(7) = tempArrY(7) * 0.98
                    tempArrY(8) = tempArrY(8) * 0.98
                    tempArrY(9) = tempArrY(9) * 0.98
                ElseIf udtWell = RotorWellHeight.wL Then
                    tempArrY(0) = tempArrY(0) * 0.95
                    tempArrY(1) = tempArrY(1) * 0.95
                    tempArrY(2) = tempArrY(2) * 0.96
                    tempArrY(3) = tempArrY(3) * 0.965
                    tempArrY(4) = tempArrY(4) * 0.97
                    tempArrY(5) = tempArrY(5) * 0.98
                    tempArrY(6) = tempArrY(6) * 0.98
                    tempArrY(7) = tempArrY(7) * 0.98
                    tempArrY(8) = tempArrY(8) * 0.98
                    tempArrY(9) = tempArrY(9) * 0.98
                ElseIf udtWell = RotorWellHeight.wX Then
                    tempArrY(2) += 0.01
                    tempArrY(3) += 0.012
                    tempArrY(4) = tempArrY(4) * 1.005 + 0.01
                    tempArrY(5) = tempArrY(5) * 1.015 + 0.02
                    tempArrY(6) = tempArrY(6) * 1.014 + 0.017
                    tempArrY(7) = tempArrY(7) * 0.999 + 0.034
                    tempArrY(8) = tempArrY(8) * 0.999
                    tempArrY(9) = tempArrY(9) * 0.98
                End If
            End If
            ' At depth 200 only S wells change the table.
            If iRotorDjup = 200 Then
                If udtWell = RotorWellHeight.wS Then
                    tempArrY(6) *= 0.995
                    tempArrY(7) *= 0.999
                End If
            End If
            ' Depth 250 raises N and X at low velocities; all other wells take the final branch.
            If iRotorDjup = 250 Then
                If udtWell = RotorWellHeight.wN Then
                    tempArrY(1) *= 1.04
                    tempArrY(2) *= 1.04
                    tempArrY(3) *= 1.03
                    tempArrY(4) *= 1.02
                    tempArrY(5) *= 1.015
                ElseIf udtWell = RotorWellHeight.wX Then
                    tempArrY(1) *= 1.01
                    tempArrY(2) *= 1.01
                    tempArrY(3) *= 1.006
                    tempArrY(4) *= 1.006
                    tempArrY(5) *= 1.01
                    tempArrY(6) *= 1.007
                    tempArrY(7) *= 0.999
                    tempArrY(8) *= 0.999
                Else
                    tempArrY(2) *= 1.016
                    tempArrY(3) *= 1.016
                    tempArrY(4) *= 1.011
                    tempArrY(5) *= 1.006
                    tempArrY(6) *= 0.996
                End If
            End If
            ' Ten knots from 0.1 to 5.0.
            modSpline1D.Spline1DBuildLinear(tempArrX, tempArrY, 10, tempSpline)
            dpBypassFactorS *= modSpline1D.Spline1DCalc(tempSpline, sSupplyFaceHastighet)
            dpBypassFactorE *= modSpline1D.Spline1DCalc(tempSpline, sExhaustFaceHastighet)
            ' X wells take a second velocity table on top of the first.
            If udtWell = RotorWellHeight.wX Then

                FillArray(tempArrX, 0.0)
                FillArray(tempArrY, 1.0)

                ' Absolute deductions like this happen before the spline factors are applied. The
                ' final step computes efficiency·factor + offset, so a subtraction here is also
                ' scaled by the factor.
                If iRotorDjup = 150 Then
                    sSupplyTempEff -= 0.04
                    sExhaustTempEff -= 0.04
                End If
                tempArrX(0) = 1.0
                tempArrX(1) = 1.2
                tempArrX(2) = 2.0
                tempArrX(3) = 2.5
                tempArrX(4) = 3.0
                tempArrX(5) = 3.5
                tempArrX(6) = 4.0
                tempArrX(7) = 4.5
                tempArrX(8) = 5.0
                tempArrX(9) = 6.0

                ' Example: depth 100 at velocity 1.0 gives 1.005·0.929 ≈ 0.934; depth 200 keeps
                ' the base value.
                tempArrY(0) = 1.005 * If(iRotorDjup = 100, 0.929, If(iRotorDjup = 150, 0.98, If(iRotorDjup = 250, 1.005, 1.0)))
                tempArrY(1) = 0.996 * If(iRotorDjup = 100, 0.941, If(iRotorDjup = 150, 0.976, If(iRotorDjup = 250, 1.001, 1.0)))
                tempArrY(2) = 0.996 * If(iRotorDjup = 100, 0.943, If(iRotorDjup = 150, 0.977, 1.0))
                tempArrY(3) = 0.995 * If(iRotorDjup = 100, 0.965, If(iRotorDjup = 150, 0.99, 1.0))
                tempArrY(4) = 0.992 * If(iRotorDjup = 100, 0.985, 1.0)
                tempArrY(5) = 0.989
                tempArrY(6) = 0.988
                tempArrY(7) = 0.987
                tempArrY(8) = 0.985
                tempArrY(9) = 0.984

                modSpline1D.Spline1DBuildLinear(tempArrX, tempArrY, 10, tempSpline)
                dpBypassFactorS *= modSpline1D.Spline1DCalc(tempSpline, sSupplyFaceHastighet)
                dpBypassFactorE *= modSpline1D.Spline1DCalc(tempSpline, sExhaustFaceHastighet)

            End If

            ' ST1 and SE over four knots; depth 150, and depth 100 except ST1 at H, keep 1.0.
            If strType = "ST1" Or strType = "SE1" Or strType = "SE3" Then
                FillArray(tempArrX, 0.0)
                FillArray(tempArrY, 1.0)
                tempArrX(0) = 1.5
                tempArrX(1) = 2.0
                tempArrX(2) = 3.5
                tempArrX(3) = 5.0
                If strType = "ST1" And iRotorDjup = 100 And udtWell = RotorWellHeight.wH Then
                    tempArrY(1) = 0.981
                ElseIf iRotorDjup = 200 Then
                    If udtWell = RotorWellHeight.wX Then
                        tempArrY(0) = 0.983
                        tempArrY(1) = 0.994
                        tempArrY(2) = 0.996
                    ElseIf udtWell = RotorWellHeight.wN Then
                        tempArrY(0) = 1.0
                        tempArrY(1) = 1.0
                        tempArrY(2) = 1.013
                    Else
                        tempArrY(0) = 1.0
                        tempArrY(1) = 1.0
                        tempArrY(2) = 1.0
                    End If
                    If strType = "ST1" And udtWell = RotorWellHeight.wN Then
                        tempArrY(3) = 1.014
                    Else
                        tempArrY(3) = 1.0
                    End If
                ElseIf iRotorDjup = 250 Then
                    ' Depth 250 X also takes 0.01 off before the factors.
                    If udtWell = RotorWellHeight.wX Then
                        sSupplyTempEff -= 0.01
                        sExhaustTempEff -= 0.01
                        tempArrY(0) = 0.976
                        tempArrY(1) = 0.983
                        tempArrY(2) = 0.988
                        tempArrY(3) = 0.987
                    Else
                        tempArrY(0) = 0.988
                        tempArrY(1) = 0.988
                        tempArrY(2) = 0.988
                        tempArrY(3) = 0.988
                    End If
                End If

                modSpline1D.Spline1DBuildLinear(tempArrX, tempArrY, 4, tempSpline)
                dpBypassFactorS *= modSpline1D.Spline1DCalc(tempSpline, sSupplyFaceHastighet)
                dpBypassFactorE *= modSpline1D.Spline1DCalc(tempSpline, sExhaustFaceHastighet)

            End If

            'Fällor (HM1, HM3, SH1, SH3)
            If strType = "HM1" Or strType = "HM3" Or strType = "SH1" Or strType = "SH3" Then
                ' Flat deduction of 0.01, later scaled by the combined factor.
                sSupplyTempEff -= 0.01
                sExhaustTempEff -= 0.01
                FillArray(tempArrX, 0.0)
                FillArray(tempArrY, 1.0)
                tempArrX(0) = 1.5
                tempArrX(1) = 2.0
                tempArrX(2) = 3.5
                tempArrX(3) = 5.0
                If iRotorDjup = 200 Then
                    If udtWell = RotorWellHeight.wX Then
                        tempArrY(0) = 0.978
                    Else
                        tempArrY(0) = 1.0
                    End If
                    If udtWell = RotorWellHeight.wN Then
                        tempArrY(1) = 1.013
                        tempArrY(2) = 1.015
                        tempArrY(3) = 1.038
                    Else
                        tempArrY(1) = 1.0
                        tempArrY(2) = 1.0
                        tempArrY(3) = 1.0
                    End If
                ElseIf iRotorDjup = 250 Then
                    If udtWell = RotorWellHeight.wX Then
                        tempArrY(0) = 0.989
                        tempArrY(1) = 0.988
                        tempArrY(2) = 0.988
                        tempArrY(3) = 0.987
                    ElseIf udtWell = RotorWellHeight.wL Then
                        tempArrY(0) = 0.988
                        tempArrY(1) = 0.988
                        tempArrY(2) = 1.013
                        tempArrY(3) = 0.986
                    ElseIf udtWell = RotorWellHeight.wN Then
                        tempArrY(0) = 0.988
                        tempArrY(1) = 0.987
                        tempArrY(2) = 0.986
                        tempArrY(3) = 1.0
                    ElseIf udtWell = RotorWellHeight.wH Then
                        tempArrY(0) = 1.013
                        tempArrY(1) = 0.986
                        tempArrY(2) = 0.989
                        tempArrY(3) = 0.991
                    Else
                        tempArrY(0) = 1.0
                        tempArrY(1) = 1.0
                        tempArrY(2) = 1.0
                        tempArrY(3) = 1.0
                    End If
                End If

                modSpline1D.Spline1DBuildLinear(tempArrX, tempArrY, 4, tempSpline)
                dpBypassFactorS *= modSpline1D.Spline1DCalc(tempSpline, sSupplyFaceHastighet)
                dpBypassFactorE *= modSpline1D.Spline1DCalc(tempSpline, sExhaustFaceHastighet)
            End If

            If udtWell = RotorWellHeight.wS Then
                FillArray(tempArrX, 0.0)
                FillArray(tempArrY, 1.0)
                ' S wells at depth 150 lose 0.02 before the factors.
                If iRotorDjup = 150 Then
                    sSupplyTempEff -= 0.02
                    sExhaustTempEff -= 0.02
                End If
                tempArrX(0) = 2.01
                tempArrX(1) = 2.51
                tempArrX(2) = 3.01
                tempArrX(3) = 3.51
                tempArrX(4) = 4.01
                tempArrX(5) = 4.52

                Select Case strType
                    Case "ST1"
                        tempArrY(0) = 0.979
                        tempArrY(1) = 0.976
                        tempArrY(2) = 0.973
                        tempArrY(3) = 0.968
                        tempArrY(4) = 0.966
                        tempArrY(5) = 0.964
                    Case "SC1"
                        tempArrY(0) = 0.982
                        tempArrY(1) = 0.978
                        tempArrY(2) = 0.974
                        tempArrY(3) = 0.969
                        tempArrY(4) = 0.967
                        tempArrY(5) = 0.964
                    Case "ST2"
                        tempArrY(0) = 0.982
                        tempArrY(1) = 0.979
                        tempArrY(2) = 0.974
                        tempArrY(3) = 0.97
                        tempArrY(4) = 0.967
                        tempArrY(5) = 0.965
                    Case "SE1", "SE3"
                        tempArrY(0) = 0.979
                        tempArrY(1) = 0.976
                        tempArrY(2) = 0.973
                        tempArrY(3) = 0.969
                        tempArrY(4) = 0.966
                        tempArrY(5) = 0.965
                    Case "SH1", "SH3"
                        tempArrY(0) = 0.982
                        tempArrY(1) = 0.979
                        tempArrY(2) = 0.974
                        tempArrY(3) = 0.97
                        tempArrY(4) = 0.968
                        tempArrY(5) = 0.965
                    Case "HM1", "HM3"
                        tempArrY(0) = 0.982
                        tempArrY(1) = 0.979
                        tempArrY(2) = 0.974
                        tempArrY(3) = 0.97
                        tempArrY(4) = 0.968
                        tempArrY(5) = 0.965
                    Case Else
                        ' Do Nothing
                End Select

                modSpline1D.Spline1DBuildLinear(tempArrX, tempArrY, 6, tempSpline)
                dpBypassFactorS *= modSpline1D.Spline1DCalc(tempSpline, sSupplyFaceHastighet)
                dpBypassFactorE *= modSpline1D.Spline1DCalc(tempSpline, sExhaustFaceHastighet)

            End If

            If dRPM <> dRPMnom Then
                If dRPM >= 0.5 And dRPM < 20.0 Then
                    ' Speed correction, applied only off nominal and for 0.5 ≤ rpm < 20:
                    ' (20·rpm)^−0.24·(ln rpm + 1.2). Examples: rpm 6 gives 0.948 and rpm 20 gives
                    ' about 0.997.
                    scorr_RPM_dif = (20.0 * dRPM) ^ (-0.24) * (Math.Log(dRPM) + 1.2)
                    dpBypassFactorS *= scorr_RPM_dif
                    dpBypassFactorE *= scorr_RPM_dif
                End If
            End If
            ' ST2 at N depth 200 takes an extra 1.5 % off.
            If strType = "ST2" And udtWell = RotorWellHeight.wN And iRotorDjup = 200 Then
                dpBypassFactorS *= 0.985
                dpBypassFactorE *= 0.985
            End If
            If strType = "HM1" Or strType = "HM3" Then
                If iRotorDjup = 200 Then
                    If udtWell = RotorWellHeight.wX Then
                        cbpT = 0.0
                    ElseIf udtWell = RotorWellHeight.wS Then
                        ' cRaisePDStd is used here simply as the number 1.3, so changing that
                        ' pressure constant also changes these efficiency corrections.
                        cbpT = cRaisePDStd
                    ElseIf udtWell = RotorWellHeight.wL Then
                        cbpT = 1.2
                    ElseIf udtWell = RotorWellHeight.wN Then
                        cbpT = 0.1
                    ElseIf udtWell = RotorWellHeight.wH Then
                        cbpT = 0.0
                    Else
                        cbpT = 0.0
                    End If
                    If sSupplyFaceHastighet < 2.0 Then
                        ' Below 2 m/s the efficiency drops by cbpT·(2/v) percentage points
                        ' relative to the current efficiency; Max(1, …) always resolves to 2/v
                        ' here. Example: cbpT 1.2, v 1.5, efficiency 0.8 gives a factor of 1 −
                        ' 1.2·1.333/80 = 0.98.
                        scorr_RPM_dif = 1 - cbpT * (Math.Max(1, 2.0# / sSupplyFaceHastighet)) / (sSupplyTempEff * dpBypassFactorS * 100)
                        dpBypassFactorS *= scorr_RPM_dif
                    End If
                    If sExhaustFaceHastighet < 2.0 Then
                        scorr_RPM_dif = 1 - cbpT * (Math.Max(1, 2.0# / sExhaustFaceHastighet)) / (sExhaustTempEff * dpBypassFactorE * 100)
                        dpBypassFactorE *= scorr_RPM_dif
                    End If
                ElseIf iRotorDjup = 250 Then
                    If udtWell = RotorWellHeight.wX Then
                        cbpT = 0.5
                    ElseIf udtWell = RotorWellHeight.wS Then
                        cbpT = 0.5
                    ElseIf udtWell = RotorWellHeight.wL Then
                        cbpT = 0.7
                    ElseIf udtWell = RotorWellHeight.wN Then
                        cbpT = 1.0
                    ElseIf udtWell = RotorWellHeight.wH Then
                        cbpT = cRaisePDStd
                    Else
                        cbpT = 0.0
                    End If
                    If sSupplyFaceHastighet < 2.0 Then
                        scorr_RPM_dif = 1 - cbpT * 2.0 / sSupplyFaceHastighet / (sSupplyTempEff * dpBypassFactorS * 100)
                        dpBypassFactorS *= scorr_RPM_dif
                    End If
                    If sExhaustFaceHastighet < 2.0 Then
                        scorr_RPM_dif = 1 - cbpT * 2.0 / sExhaustFaceHastighet / (sExhaustTempEff * dpBypassFactorE * 100)
                        dpBypassFactorE *= scorr_RPM_dif
                    End If
                End If
            ElseIf strType = "SH1" Or strType = "SH3" Then
                If iRotorDjup = 200 Then
                    If udtWell = RotorWellHeight.wX Then
                        cbpT = 0.0
                    ElseIf udtWell = RotorWellHeight.wS Then
                        cbpT = cRaisePDStd
                    ElseIf udtWell = RotorWellHeight.wL Then
                        cbpT = cRaisePDStd
                    ElseIf udtWell = RotorWellHeight.wN Then
                        cbpT = 0.4
                    ElseIf udtWell = RotorWellHeight.wH Then
                        cbpT = 0.0
                    Else
                        cbpT = 0.0
                    End If
                    If sSupplyFaceHastighet < 2.0 Then
                        scorr_RPM_dif = 1 - cbpT * 2.0 / sSupplyFaceHastighet / (sSupplyTempEff * dpBypassFactorS * 100)
                        dpBypassFactorS *= scorr_RPM_dif
                    End If
                    If sExhaustFaceHastighet < 2.0 Then
                        scorr_RPM_dif = 1 - cbpT * 2.0 / sExhaustFaceHastighet / (sExhaustTempEff * dpBypassFactorE * 100)
                        dpBypassFactorE *= scorr_RPM_dif
                    End If
                End If
            End If
            ' SE3 loses 1.8 % when outdoor is colder than exhaust and 3 % otherwise.
            If strType = "SE3" Then
                If sOAtemperatur < sEAtemperatur Then
                    dpBypassFactorS *= 0.982
                    dpBypassFactorE *= 0.982
                Else
                    dpBypassFactorS *= 0.97
                    dpBypassFactorE *= 0.97
                End If
            End If
            ' etamax_T stays 0, meaning no cap, except for ST1 at the S height.
            etamax_T = 0.0
            ' Per-type well multipliers; ST1 at S also sets the efficiency cap.
            If strType = "ST1" Then
                If udtWell = RotorWellHeight.wX Then
                    dpBypassFactorS *= 0.99
                    dpBypassFactorE *= 0.99
                ElseIf udtWell = RotorWellHeight.wS Then
                    dpBypassFactorS *= 0.995
                    dpBypassFactorE *= 0.995
                    etamax_T = 0.856
                ElseIf udtWell = RotorWellHeight.wL Then
                    dpBypassFactorS *= 0.99
                    dpBypassFactorE *= 0.99
                End If
            ElseIf strType = "ST2" Then
                If udtWell = RotorWellHeight.wX Then
                    ' Example: X gives 0.99·0.95 = 0.9405.
                    dpBypassFactorS *= 0.99
                    dpBypassFactorS *= 0.95
                    dpBypassFactorE *= 0.99
                    dpBypassFactorE *= 0.95
                ElseIf udtWell = RotorWellHeight.wS Then
                    dpBypassFactorS *= 0.995
                    dpBypassFactorS *= 0.96
                    dpBypassFactorE *= 0.995
                    dpBypassFactorE *= 0.96
                ElseIf udtWell = RotorWellHeight.wL Then
                    dpBypassFactorS *= 0.96
                    dpBypassFactorE *= 0.96
                End If
            ElseIf strType = "SC1" Then
                If udtWell = RotorWellHeight.wX Then
                    dpBypassFactorS *= 0.99
                    dpBypassFactorS *= 0.97
                    dpBypassFactorE *= 0.99
                    dpBypassFactorE *= 0.97
                ElseIf udtWell = RotorWellHeight.wS Then
                    dpBypassFactorS *= 0.995
                    dpBypassFactorS *= 0.975
                    dpBypassFactorE *= 0.995
                    dpBypassFactorE *= 0.975
                ElseIf udtWell = RotorWellHeight.wL Then
                    dpBypassFactorS *= 0.99
                    dpBypassFactorE *= 0.99
                End If
            ElseIf strType = "SE3" Then
                If udtWell = RotorWellHeight.wL Then
                    dpBypassFactorS *= 1.005
                    dpBypassFactorE *= 1.005
                End If
            End If
            If strType = "ST1" Then
                If sOAtemperatur < sEAtemperatur Then
                    Select Case udtWell
                        Case RotorWellHeight.wL
                            ' The offset is negative below the reference velocity and zero above
                            ' it. Example: k 1.3, v 1.5, vref 2.0 gives 1.3·(−0.5)·0.01 = −0.0065
                            ' on the efficiency.
                            cbp1T = calcBlendingFuncMinVrefEff(cRaisePDStd, sSupplyFaceHastighet, 2.0)
                            cbp2T = calcBlendingFuncMinVrefEff(cRaisePDStd, sExhaustFaceHastighet, 2.0)
                        Case RotorWellHeight.wN
                            cbp1T = calcBlendingFuncMinVrefEff(2.0, sSupplyFaceHastighet, 1.5)
                            cbp2T = calcBlendingFuncMinVrefEff(2.0, sExhaustFaceHastighet, 1.5)
                        Case Else
                            ' Do Nothing
                    End Select
                End If
            ElseIf strType = "HM1" Then
                If sOAtemperatur > sEAtemperatur Then
                    Select Case udtWell
                        Case RotorWellHeight.wS
                            ' The negative k makes the offset positive below velocity 1.0.
                            ' Example: 0.5 gives 0.0015.
                            cbp1T = calcBlendingFuncMinVrefEff(-0.3, sSupplyFaceHastighet, 1.0)
                            cbp2T = calcBlendingFuncMinVrefEff(-0.3, sExhaustFaceHastighet, 1.0)
                        Case RotorWellHeight.wN
                            dpBypassFactorS *= 0.99
                            dpBypassFactorE *= 0.99
                        Case Else
                            ' Do Nothing
                    End Select
                End If
            ElseIf strType = "SE3" Then
                If sOAtemperatur > sEAtemperatur Then
                    Select Case udtWell
                        Case RotorWellHeight.wL
                            dpBypassFactorS *= 0.98
                            dpBypassFactorE *= 0.98
                        Case RotorWellHeight.wN
                            cbp1T = calcBlendingFuncMinVrefEff(cRaisePDStd, sSupplyFaceHastighet, 2.0)
                            cbp2T = calcBlendingFuncMinVrefEff(cRaisePDStd, sExhaustFaceHastighet, 2.0)
                        Case Else
                            ' Do Nothing
                    End Select
                Else
                    Select Case udtWell
                        Case RotorWellHeight.wL
                            cbp1T = calcBlendingFuncMinVrefEff(1.0, sSupplyFaceHastighet, 2.0)
                            cbp2T = calcBlendingFuncMinVrefEff(1.0, sExhaustFaceHastighet, 2.0)
                        Case Else
                            ' Do Nothing
                    End Select
                End If
            End If

            If strType = "SE3" Then
                If sOAtemperatur < sEAtemperatur Then
                    Select Case udtWell
                        Case RotorWellHeight.wL
                            dpBypassFactorS *= 0.984
                            dpBypassFactorE *= 0.984
                        Case RotorWellHeight.wN
                            cbp1T = calcBlendingFuncMinVrefEff(1.4, sSupplyFaceHastighet, 1.5)
                            cbp2T = calcBlendingFuncMinVrefEff(1.4, sExhaustFaceHastighet, 1.5)
                        Case Else
                            ' Do Nothing
                    End Select
                Else
                    Select Case udtWell
                        Case RotorWellHeight.wL
                            dpBypassFactorS *= 0.98
                            dpBypassFactorE *= 0.98
                        Case Else
                            ' Do Nothing
                    End Select
                End If
            End If

            ' Example: velocity 3.0 subtracts 2·0.5·0.01 = 0.01.
            If strType = "SH1" And udtWell = RotorWellHeight.wS Then
                If sOAtemperatur >= sEAtemperatur Then
                    cbp1T -= calcBlendingFuncMaxVrefEff(2.0, sSupplyFaceHastighet, 2.5)
                    cbp2T -= calcBlendingFuncMaxVrefEff(2.0, sExhaustFaceHastighet, 2.5)
                End If
            End If

            If strType = "SE3" Then
                If sOAtemperatur < sEAtemperatur Then
                    Select Case udtWell
                        Case RotorWellHeight.wX
                            cbp1T += calcBlendingFuncMinVrefEff(0.0, sSupplyFaceHastighet, 1.5) + calcBlendingFuncMaxVrefEff(-0.4, sSupplyFaceHastighet, 0)
                            cbp2T += calcBlendingFuncMinVrefEff(0.0, sExhaustFaceHastighet, 1.5) + calcBlendingFuncMaxVrefEff(-0.4, sSupplyFaceHastighet, 0)
                        Case RotorWellHeight.wS
                            cbp1T += calcBlendingFuncMinVrefEff(0.6, sSupplyFaceHastighet, 1.5) + calcBlendingFuncMaxVrefEff(-0.2, sSupplyFaceHastighet, 0)
                            cbp2T += calcBlendingFuncMinVrefEff(0.6, sExhaustFaceHastighet, 1.5) + calcBlendingFuncMaxVrefEff(-0.2, sSupplyFaceHastighet, 0)
                        Case Else
                            ' Do Nothing
                    End Select
                Else
                    Select Case udtWell
                        Case RotorWellHeight.wX
                            cbp1T += calcBlendingFuncMinVrefEff(0.0, sSupplyFaceHastighet, 1.5) + calcBlendingFuncMaxVrefEff(-0.9, sSupplyFaceHastighet, 0)
                            cbp2T += calcBlendingFuncMinVrefEff(0.0, sExhaustFaceHastighet, 1.5) + calcBlendingFuncMaxVrefEff(-0.9, sSupplyFaceHastighet, 0)
                        Case RotorWellHeight.wS
                            cbp1T += calcBlendingFuncMinVrefEff(1.0, sSupplyFaceHastighet, 1.5) + calcBlendingFuncMaxVrefEff(-0.6, sSupplyFaceHastighet, 0)
                            cbp2T += calcBlendingFuncMinVrefEff(1.0, sExhaustFaceHastighet, 1.5) + calcBlendingFuncMaxVrefEff(-0.6, sSupplyFaceHastighet, 0)
                        Case Else
                            ' Do Nothing
                    End Select
                End If
            End If
        End If

        ' Corrections are applied only when a factor or offset differs from neutral; otherwise the
        ' model temperatures stay untouched. The new efficiency is old·factor + offset, and the
        ' leaving temperature is rebuilt from it.
        If dpBypassFactorS <> 1.0 Or cbp1T <> 0.0 Then
            sSupplyTempEff = sSupplyTempEff * dpBypassFactorS + cbp1T
            ' etamax_T is above 0 only for ST1 at S.
            If etamax_T > 0 And sSupplyTempEff > etamax_T Then sSupplyTempEff = etamax_T
            sSATemperatur = sSupplyTempEff * (sEAtemperatur - sOAtemperatur) + sOAtemperatur
        End If
        If dpBypassFactorE <> 1.0 Or cbp2T <> 0.0 Then
            sExhaustTempEff = sExhaustTempEff * dpBypassFactorE + cbp2T
            If etamax_T > 0 And sExhaustTempEff > etamax_T Then sExhaustTempEff = etamax_T
            sWATemperatur = sExhaustTempEff * (-sEAtemperatur + sOAtemperatur) + sEAtemperatur
        End If

        ' Humidity efficiencies from the current absolute humidities; the humidity nudge keeps the
        ' denominators non-zero.
        sSupplyFuktEff = (sSAAbsFukt - sOAAbsFukt) / (sEAAbsFukt - sOAAbsFukt)
        sExhaustFuktEff = (sWAAbsFukt - sEAAbsFukt) / (sOAAbsFukt - sEAAbsFukt)


        If strType = "ST3" Then
            ' ST3 starts 5 points lower on both humidity efficiencies.
            sSupplyFuktEff -= 0.05
            sExhaustFuktEff -= 0.05
            bl140T_b_T = True
            bl141T_m_T = True
            If dRPM <> dRPMnom Then
                scorr_RPM_dif = 1.0
                ' ST3 humidity speed factor, banded by outdoor temperature. Example: rpm 10 at 0
                ' °C gives 0.257 − 1.228 + 1.929 = 0.958; rpm 20 gives about 1.0. Outside −30 to
                ' 45 °C the factor stays 1.0.
                If sOAtemperatur > -30.0 And sOAtemperatur < 6.0 And dRPM >= 0.5 And dRPM < 20.0 Then
                    scorr_RPM_dif = 0.000257 * dRPM ^ 3 - 0.01228 * dRPM ^ 2 + 0.1929 * dRPM
                ElseIf sOAtemperatur >= 6.0 And sOAtemperatur <= 25.0 And dRPM >= 0.5 And dRPM <= 20.0 Then
                    scorr_RPM_dif = 0.000158 * dRPM ^ 3 - 0.00807 * dRPM ^ 2 + 0.1491 * dRPM
                ElseIf sOAtemperatur > 25 And sOAtemperatur < 45.0 And dRPM >= 0.5 And dRPM <= 20.0 Then
                    scorr_RPM_dif = 0.0000473 * dRPM ^ 3 - 0.00281 * dRPM ^ 2 + 0.0877 * dRPM
                End If
                If scorr_RPM_dif <> 1.0 Then
                    sSupplyFuktEff *= scorr_RPM_dif
                    bl140T_b_T = True
                    sExhaustFuktEff *= scorr_RPM_dif
                    bl141T_m_T = True
                End If
            End If
        ElseIf (strType = "SE3" And Not sandwellT Is Nothing) And Not shwellT Is Nothing Then
            ' SE3 humidity efficiency is the midpoint of the ST1 and SH1 helper results.
            sSupplyFuktEff = ((sandwellT.sSupplyFuktEff - shwellT.sSupplyFuktEff) * 0.5#) + shwellT.sSupplyFuktEff
            sExhaustFuktEff = ((sandwellT.sExhaustFuktEff - shwellT.sExhaustFuktEff) * 0.5#) + shwellT.sExhaustFuktEff
            bl140T_b_T = True
            bl141T_m_T = True
        ElseIf (strType = "HM1" Or strType = "HM3") And udtWell = RotorWellHeight.wX And Not hmVertWellT Is Nothing Then
            ' HM at the X height takes its humidity efficiency from the S-height helper, plus 2 %.
            sSupplyFuktEff = hmVertWellT.sSupplyFuktEff * 1.02
            sExhaustFuktEff = hmVertWellT.sExhaustFuktEff * 1.02
            bl140T_b_T = True
            bl141T_m_T = True
        Else
            ' Flags start false; each correction that changes humidity sets them.
            bl140T_b_T = False
            bl141T_m_T = False

            ' bl63AVO comes from the uncorrected waste RH above 95.
            If bl63AVO Then
                If strType <> "HM1" And strType <> "HM3" And strType <> "SH1" And strType <> "SH3" Then
                    sSupplyFuktEff -= 0.1
                    bl140T_b_T = True
                End If
            End If

            If strType = "HM1" Or strType = "HM3" Or strType = "SH1" Or strType = "SH3" Then
                ' Both factors are driven by the supply velocity. They fall linearly from 1.0 at
                ' velocity 1 to 0.95 at velocity 4 and are clamped outside that range. Example:
                ' 2.5 gives 0.975.
                dpBypassFactorS = Interpolate(1.0, 4.0, 1.0, 0.95, sSupplyFaceHastighet)
                dpBypassFactorE = Interpolate(1.0, 4.0, 1.0, 0.95, sSupplyFaceHastighet)
                ' Below 1 % outdoor RH, humidity transfer for these types is set to zero.
                If sOArelfukt < 1 Then
                    dpBypassFactorS = 0.0
                    dpBypassFactorE = 0.0
                ElseIf sOArelfukt < 5 Then
                    dpBypassFactorS *= 0.8
                    dpBypassFactorE *= 0.8
                ElseIf sOArelfukt < 10 Then
                    dpBypassFactorS *= 0.9
                    dpBypassFactorE *= 0.9
                End If
                ' Net +0.01. Example: 0.7 at velocity 2.5 gives 0.7·0.975 + 0.01 = 0.6925, and SH
                ' then takes ×0.8.
                sSupplyFuktEff *= dpBypassFactorS
                sSupplyFuktEff -= 0.01
                sSupplyFuktEff += 0.02
                If strType = "SH1" Or strType = "SH3" Then
                    sSupplyFuktEff *= 0.8
                End If
                bl140T_b_T = True
                ' The exhaust side gets the factor without the ±0.01 steps.
                sExhaustFuktEff *= dpBypassFactorE
                If strType = "SH1" Or strType = "SH3" Then
                    sExhaustFuktEff *= 0.8
                End If
                bl141T_m_T = True
            End If
            '
            If strType = "ST1" Then
                FillArray(tempArrX, 0.0)
                FillArray(tempArrY, 1.0)
                tempArrX(0) = 1.0
                tempArrX(1) = 1.5
                tempArrX(2) = 2.0
                tempArrX(3) = 2.5
                tempArrX(4) = 3.0
                tempArrX(5) = 4.0
                tempArrX(6) = 5.0
                tempArrX(7) = 6.0
                If iRotorDjup = 150 Then
                    ' The 0.75 reduction is skipped when the waste air is near saturation (over 98
                    ' % RH) and the outdoor air is below 0 °C.
                    If Not (sWARelFukt > 98.0 And sOAtemperatur < 0) Then
                        sSupplyFuktEff *= 0.75
                        sExhaustFuktEff *= 0.75
                        If udtWell = RotorWellHeight.wX Then
                            tempArrY(1) = 0.95
                            tempArrY(3) = 1.04
                            tempArrY(5) = 1.07
                        End If
                    End If
                ElseIf iRotorDjup = 250 Then
                    If Not (sWARelFukt > 98.0 And sOAtemperatur < 0) Then
                        sSupplyFuktEff *= 0.9
                        sExhaustFuktEff *= 0.9
                    End If
                End If
                ' Eight knots from 1.0 to 6.0; only the depth-150 X case differs from 1.0.
                modSpline1D.Spline1DBuildLinear(tempArrX, tempArrY, 8, tempSpline)
                ' The factor replaces the earlier value rather than multiplying it.
                dpBypassFactorS = modSpline1D.Spline1DCalc(tempSpline, sSupplyFaceHastighet)
                dpBypassFactorE = modSpline1D.Spline1DCalc(tempSpline, sExhaustFaceHastighet)
                sSupplyFuktEff *= dpBypassFactorS
                sExhaustFuktEff *= dpBypassFactorE
            End If
            '
            If udtWell = RotorWellHeight.wS Then
                FillArray(tempArrX, 0.0)
                FillArray(tempArrY, 1.0)
                '
                tempArrX(0) = 2.01
                tempArrX(1) = 2.51
                tempArrX(2) = 3.01
                tempArrX(3) = 3.51
                tempArrX(4) = 4.01
                tempArrX(5) = 4.52
                Select Case strType
                    Case "ST1"
                        tempArrY(0) = 0.968
                        tempArrY(1) = 0.963
                        tempArrY(2) = 0.953
                        tempArrY(3) = 0.944
                        tempArrY(4) = 0.935
                        tempArrY(5) = 0.926
                    Case "SC1"
                        tempArrY(0) = 0.967
                        tempArrY(1) = 0.962
                        tempArrY(2) = 0.953
                        tempArrY(3) = 0.942
                        tempArrY(4) = 0.934
                        tempArrY(5) = 0.923
                    Case "ST2"
                        tempArrY(0) = 0.968
                        tempArrY(1) = 0.963
                        tempArrY(2) = 0.953
                        tempArrY(3) = 0.945
                        tempArrY(4) = 0.935
                        tempArrY(5) = 0.925
                    Case "SE1", "SE3"
                        ' SE near saturation in frost conditions gets the higher table.
                        If sWARelFukt > 99.0 And sOAtemperatur < 0 Then
                            tempArrY(0) = 0.972
                            tempArrY(1) = 0.964
                            tempArrY(2) = 0.955
                            tempArrY(3) = 0.947
                            tempArrY(4) = 0.937
                            tempArrY(5) = 0.928
                        Else
                            tempArrY(0) = 0.903
                            tempArrY(1) = 0.896
                            tempArrY(2) = 0.895
                            tempArrY(3) = 0.894
                            tempArrY(4) = 0.891
                            tempArrY(5) = 0.889
                        End If
                    Case "SH1", "SH3"
                        tempArrY(0) = 0.98
                        tempArrY(1) = 0.976
                        tempArrY(2) = 0.973
                        tempArrY(3) = 0.969
                        tempArrY(4) = 0.966
                        tempArrY(5) = 0.963
                    Case "HM1", "HM3"
                        tempArrY(0) = 0.98
                        tempArrY(1) = 0.975
                        tempArrY(2) = 0.972
                        tempArrY(3) = 0.969
                        tempArrY(4) = 0.966
                        tempArrY(5) = 0.963
                    Case Else
                        ' Do Nothing
                End Select
                '
                modSpline1D.Spline1DBuildLinear(tempArrX, tempArrY, 6, tempSpline)
                dpBypassFactorS = modSpline1D.Spline1DCalc(tempSpline, sSupplyFaceHastighet)
                dpBypassFactorE = modSpline1D.Spline1DCalc(tempSpline, sExhaustFaceHastighet)
                sSupplyFuktEff *= dpBypassFactorS
                bl140T_b_T = True
                sExhaustFuktEff *= dpBypassFactorE
                bl141T_m_T = True
            End If

            ' SE C-factors over eight knots, replacing the factor value.
            If strType = "SE1" Or strType = "SE3" Then
                'Cfaktorer
                FillArray(tempArrX, 0.0)
                FillArray(tempArrY, 1.0)
                tempArrX(0) = 0.5
                tempArrX(1) = 1.0
                tempArrX(2) = 1.5
                tempArrX(3) = 2.0
                tempArrX(4) = 2.5
                tempArrX(5) = 3.0
                tempArrX(6) = 4.0
                tempArrX(7) = 5.0
                ' In the other branch, index 7 (velocity 5.0) keeps y = 1.0 from FillArray, so
                ' that table climbs from 0.9 at 4.0 to 1.0 at 5.0.
                If bl63AVO Then
                    tempArrY(0) = 0.78
                    tempArrY(1) = 0.81
                    tempArrY(2) = 0.83
                    tempArrY(3) = 0.855
                    tempArrY(4) = 0.86
                    tempArrY(5) = 0.88
                    tempArrY(6) = 0.93
                    tempArrY(7) = 0.98
                Else
                    tempArrY(0) = 0.205
                    tempArrY(1) = 0.3
                    tempArrY(2) = 0.4
                    tempArrY(3) = 0.52
                    tempArrY(4) = 0.64
                    tempArrY(5) = 0.75
                    tempArrY(6) = 0.9
                End If
                modSpline1D.Spline1DBuildLinear(tempArrX, tempArrY, 8, tempSpline)
                dpBypassFactorS = modSpline1D.Spline1DCalc(tempSpline, sSupplyFaceHastighet)
                dpBypassFactorE = modSpline1D.Spline1DCalc(tempSpline, sExhaustFaceHastighet)
                sSupplyFuktEff *= dpBypassFactorS
                bl140T_b_T = True
                sExhaustFuktEff *= dpBypassFactorE
                bl141T_m_T = True
            End If

            ' average_rh is a fraction, since the two percentages are summed and divided by 200.
            If strType = "HM1" Or strType = "HM3" Or strType = "SH1" Or strType = "SH3" Then
                'Cfaktorer
                average_rh = (sOArelfukt + sEArelfukt) / 200.0
                average_temp = (sOAtemperatur + sEAtemperatur) / 2.0
                ' Example: average_rh 0.45 gives 0.01; 0.9 and above gives 0.0025.
                If average_rh < 0.1 Then
                    deltaHumidity_RPM_incr = 20
                End If
                If average_rh >= 0.1 And average_rh < 0.2 Then
                    deltaHumidity_RPM_incr = 1
                End If
                If average_rh >= 0.2 And average_rh < 0.3 Then
                    deltaHumidity_RPM_incr = 0.06
                End If
                If average_rh >= 0.3 And average_rh < 0.4 Then
                    deltaHumidity_RPM_incr = 0.02
                End If
                If average_rh >= 0.4 And average_rh < 0.5 Then
                    deltaHumidity_RPM_incr = 0.01
                End If
                If average_rh >= 0.5 And average_rh < 0.6 Then
                    deltaHumidity_RPM_incr = 0.007
                End If
                If average_rh >= 0.6 And average_rh < 0.7 Then
                    deltaHumidity_RPM_incr = 0.005
                End If
                If average_rh >= 0.7 And average_rh < 0.8 Then
                    deltaHumidity_RPM_incr = 0.004
                End If
                If average_rh >= 0.8 And average_rh < 0.9 Then
                    deltaHumidity_RPM_incr = 0.003
                End If
                If average_rh >= 0.9 Then
                    deltaHumidity_RPM_incr = 0.0025
                End If
                RPM_delta = 0.0
                ' RPM_delta, in percentage points, is non-zero only for HM at depth 200 at L or N.
                If (strType = "HM1" Or strType = "HM3") And iRotorDjup = 200 Then
                    If udtWell = RotorWellHeight.wX Then
                        RPM_delta = 0.0
                    End If
                    If udtWell = RotorWellHeight.wS Then
                        RPM_delta = 0.0
                    End If
                    If udtWell = RotorWellHeight.wL Then
                        RPM_delta = 4.2
                    End If
                    If udtWell = RotorWellHeight.wN Then
                        RPM_delta = 2.1
                    End If
                    If udtWell = RotorWellHeight.wH Then
                        RPM_delta = 0.0
                    End If
                End If
                ' Example: mean 10 °C and mean RH 0.5 give about 177; with SOA 2.71 and no
                ' RPM_delta the deduction is about 0.46 points.
                stetningsfaktorFist = 1.0 * (Math.Exp(1482.0 / (average_temp + 273.0)) / 47.9 - 1.26 * average_rh ^ 0.5) ^ 4.66
                ' SOA^2.1/SOA is SOA^1.1. The result is in percentage points and is subtracted
                ' from the supply humidity efficiency.
                svee_delta_fist = 1.0 / deltaHumidity_RPM_incr ^ 0.18 * (SOA ^ 2.1 / SOA) * 11.0 / stetningsfaktorFist + RPM_delta
                sSupplyFuktEff -= svee_delta_fist / 100
                ' Supply humidity is rebuilt from the corrected efficiency before the mass
                ' balance.
                sSAAbsFukt = sSupplyFuktEff * (sEAAbsFukt - sOAAbsFukt) + sOAAbsFukt
                ' Moisture mass balance: the waste humidity follows from the supply result, so the
                ' exhaust efficiency stays consistent with supply.
                sWAAbsFukt = (sSupplyLuftMassa * sOAAbsFukt + sExhaustLuftMassa * sEAAbsFukt - sSupplyLuftMassa * sSAAbsFukt) / sExhaustLuftMassa
                sExhaustFuktEff = (sWAAbsFukt - sEAAbsFukt) / (sOAAbsFukt - sEAAbsFukt)
            End If
            '
            If dRPM <> dRPMnom Then
                ' Neutral start; the kind branches replace it only inside their rpm ranges.
                scorr_RPM_dif = 1.0
                Select Case udtRotorKind
                    ' Non-hygroscopic speed factor, applied only for 0.5 ≤ rpm ≤ 12 and off
                    ' nominal. Example: rpm 6 gives −0.09 + 0.685 = 0.595; rpm 12 gives about
                    ' 1.01.
                    Case RotorKind.rkNonHygro
                        If dRPM >= 0.5 And dRPM <= 12.0 Then
                            scorr_RPM_dif = -0.0025 * dRPM ^ 2 + 0.1141 * dRPM
                        End If
                    ' Hygroscopic speed factor with the same range. Example: rpm 12 gives about
                    ' 1.018, rpm 6 about 0.69.
                    Case RotorKind.rkHygro
                        If dRPM >= 0.5 And dRPM <= 12.0 Then
                            scorr_RPM_dif = 0.0000001 * dRPM ^ 3 - 0.0051 * dRPM ^ 2 + 0.146 * dRPM
                        End If
                    ' The sorption bands use the same polynomials as the ST3 humidity correction
                    ' above; keep the two in step.
                    Case RotorKind.rkSorption
                        If sOAtemperatur > -30.0 And sOAtemperatur < 6.0 And dRPM >= 0.5 And dRPM < 20.0 Then
                            scorr_RPM_dif = 0.000257 * dRPM ^ 3 - 0.01228 * dRPM ^ 2 + 0.1929 * dRPM
                        ElseIf sOAtemperatur >= 6.0 And sOAtemperatur <= 25.0 And dRPM >= 0.5 And dRPM <= 20.0 Then
                            scorr_RPM_dif = 0.000158 * dRPM ^ 3 - 0.00807 * dRPM ^ 2 + 0.1491 * dRPM
                        ElseIf sOAtemperatur > 25.0 And sOAtemperatur < 45.0 And dRPM >= 0.5 And dRPM <= 20.0 Then
                            scorr_RPM_dif = 0.0000473 * dRPM ^ 3 - 0.00281 * dRPM ^ 2 + 0.0877 * dRPM
                        End If
                    Case Else
                        ' Do Nothing
                End Select
                If scorr_RPM_dif <> 1.0 Then
                    sSupplyFuktEff *= scorr_RPM_dif
                    bl140T_b_T = True
                    sExhaustFuktEff *= scorr_RPM_dif
                    bl141T_m_T = True
                End If
            End If

            ' When outdoor air is warmer than exhaust, SE humidity transfer is cut to 30 % for the
            ' N well and to 50 % for other wells.
            If (strType = "SE1" Or strType = "SE3") And sOAtemperatur > sEAtemperatur Then
                If udtWell = RotorWellHeight.wN Then
                    scorr_RPM_dif = 0.3
                Else
                    scorr_RPM_dif = 0.5
                End If
                sSupplyFuktEff *= scorr_RPM_dif
                sExhaustFuktEff *= scorr_RPM_dif
                bl140T_b_T = True
                bl141T_m_T = True
            End If

            ' HM per-well factor; L stays at 1.0.
            If strType = "HM1" Or strType = "HM3" Then
                scorr_RPM_dif = 1.0
                Select Case udtWell
                    Case RotorWellHeight.wX, RotorWellHeight.wS
                        scorr_RPM_dif = 0.96
                    Case RotorWellHeight.wL
                        scorr_RPM_dif = 1.0
                    Case RotorWellHeight.wN
                        scorr_RPM_dif = 0.97
                    Case RotorWellHeight.wH
                        scorr_RPM_dif = 0.95
                End Select

                If scorr_RPM_dif <> 1.0 Then
                    sSupplyFuktEff *= scorr_RPM_dif
                    sExhaustFuktEff *= scorr_RPM_dif
                    bl140T_b_T = True
                    bl141T_m_T = True
                End If
            End If

            ' Second HM per-well factor. Combined with the first, N gives 0.97·1.031 ≈ 1.0001.
            If strType = "HM1" Or strType = "HM3" Then
                scorr_RPM_dif = 1.0
                Select Case udtWell
                    Case RotorWellHeight.wS
                        scorr_RPM_dif = 1.025
                    Case RotorWellHeight.wL
                        scorr_RPM_dif = 1.02
                    Case RotorWellHeight.wN
                        scorr_RPM_dif = 1.031
                    Case RotorWellHeight.wH
                        scorr_RPM_dif = 1.054
                End Select
                If scorr_RPM_dif <> 1.0 Then
                    sSupplyFuktEff *= scorr_RPM_dif
                    sExhaustFuktEff *= scorr_RPM_dif
                    bl140T_b_T = True
                    bl141T_m_T = True
                End If
            End If

            ' ST2 per-well factor when outdoor is colder.
            If strType = "ST2" And sOAtemperatur < sEAtemperatur Then
                scorr_RPM_dif = 1.0
                Select Case udtWell
                    Case RotorWellHeight.wX
                        scorr_RPM_dif = 0.97
                    Case RotorWellHeight.wS
                        scorr_RPM_dif = 0.98
                    Case RotorWellHeight.wL
                        scorr_RPM_dif = 0.98
                End Select
                If scorr_RPM_dif <> 1.0 Then
                    sSupplyFuktEff *= scorr_RPM_dif
                    sExhaustFuktEff *= scorr_RPM_dif
                    bl140T_b_T = True
                    bl141T_m_T = True
                End If
            End If

        End If

        'Tilluft
        If bl140T_b_T Then
            ' Reached when a correction flagged the supply side. The absolute humidity is rebuilt
            ' from the corrected efficiency and capped at 99 % RH at the supply temperature, then
            ' the efficiency is recomputed from the capped humidity.
            If sSupplyFuktEff < 0.0 Then sSupplyFuktEff = 0.0
            ' Bounds the efficiency at 99; the saturation cap below then limits the actual
            ' humidity.
            If sSupplyFuktEff > 99.0 Then sSupplyFuktEff = 99.0
            sSAAbsFukt = sSupplyFuktEff * (sEAAbsFukt - sOAAbsFukt) + sOAAbsFukt
            ' Capped at the humidity for 99 % RH at the supply temperature.
            sSAAbsFukt = Math.Min(sSAAbsFukt, fAbsFukt(sLuftTryck, sSATemperatur, 99.0))
            sSARelFukt = fRelFukt(sLuftTryck, sSATemperatur, sSAAbsFukt)
            If sLuftDensitet > 0.0# Then
                sSADensitet = sLuftDensitet
            Else
                sSADensitet = fDensitet(sLuftTryck, sSATemperatur, sSAAbsFukt)
            End If
            sSAEntalpi = fEntalpi(sLuftTryck, sSATemperatur, sSAAbsFukt)
            ' Efficiency recomputed from the capped humidity.
            sSupplyFuktEff = (sSAAbsFukt - sOAAbsFukt) / (sEAAbsFukt - sOAAbsFukt)
        End If
        'Fraluft
        If bl141T_m_T Then
            ' Same rebuild for the waste side, capped at 99 % RH at the waste temperature.
            If sExhaustFuktEff < 0.0 Then sExhaustFuktEff = 0.0
            If sExhaustFuktEff > 99.0 Then sExhaustFuktEff = 99.0
            sWAAbsFukt = sExhaustFuktEff * (-sEAAbsFukt + sOAAbsFukt) + sEAAbsFukt
            sWAAbsFukt = Math.Min(sWAAbsFukt, fAbsFukt(sLuftTryck, sWATemperatur, 99.0))
            sWARelFukt = fRelFukt(sLuftTryck, sWATemperatur, sWAAbsFukt)
            If sLuftDensitet > 0.0# Then
                sWADensitet = sLuftDensitet
            Else
                sWADensitet = fDensitet(sLuftTryck, sWATemperatur, sWAAbsFukt)
            End If
            sWAEntalpi = fEntalpi(sLuftTryck, sWATemperatur, sWAAbsFukt)
            sExhaustFuktEff = (sWAAbsFukt - sEAAbsFukt) / (sOAAbsFukt - sEAAbsFukt)
        End If
        ' The final efficiencies may slightly exceed 1 but are held at 1.01.
        If sSupplyFuktEff > 1.01 Then sSupplyFuktEff = 1.01
        If sExhaustFuktEff > 1.01 Then sExhaustFuktEff = 1.01
        If sSupplyTempEff > 1.01 Then sSupplyTempEff = 1.01
        If sExhaustTempEff > 1.01 Then sExhaustTempEff = 1.01

        ' SafeDivide returns 0 when outdoor and exhaust enthalpies are equal. The result is taken
        ' as an absolute value and kept below 1.
        sSupplyEnthalpyEff = SafeDivide(sSAEntalpi - sOAEntalpi, sEAEntalpi - sOAEntalpi)
        sExhaustEnthalpyEff = SafeDivide(sWAEntalpi - sEAEntalpi, sOAEntalpi - sEAEntalpi)
        sSupplyEnthalpyEff = Math.Abs(sSupplyEnthalpyEff)
        sExhaustEnthalpyEff = Math.Abs(sExhaustEnthalpyEff)
        If sSupplyEnthalpyEff >= 1.0 Then
            sSupplyEnthalpyEff = 0.999
        End If
        If sExhaustEnthalpyEff >= 1.0 Then
            sExhaustEnthalpyEff = 0.999
        End If
        '
        sÅtervEntalpi = (sSAEntalpi - sOAEntalpi) * sSupplyLuftMassa  '"W"
        ' Example: mass 1.2, outdoor 0 and supply 16 give 16·1.2·1.01 ≈ 19.39.
        sÅtervTemperatur = (sSATemperatur - sOAtemperatur) * sSupplyLuftMassa * 1.01 '"W"
        ' Latent part is total minus sensible. The sensible part uses 1.01, the same dry-air heat
        ' capacity as the enthalpy formula.
        sÅtervLatent = sÅtervEntalpi - sÅtervTemperatur
        ' Humidity gain over 1000 times supply mass times 3600.
        sÅtervFukt = (sSAAbsFukt - sOAAbsFukt) / 1000 * sSupplyLuftMassa * 3600
        '
        sOADensitetVerklig = fDensitet(sLuftTryck, sOAtemperatur, sOAAbsFukt)
        sEADensitetVerklig = fDensitet(sLuftTryck, sEAtemperatur, sEAAbsFukt)
        ' Pressure drop per unit free-area velocity; SafeDivide gives 0 when SOA is 0.
        sdp_SAVverklig = SafeDivide(sSupplyTryckfall, SOA)
        sdp_EAVverklig = SafeDivide(sExhaustTryckfall, EAAV)
        ' Velocity rescaled to the computed density. When no AirDensity was given, both densities
        ' are equal and the actual values match the nominal ones. Pressure drop per unit of SOA
        ' times this velocity gives the actual drop.
        sSupplyHastighetVerklig = SafeDivide(SafeDivide(sOAVolym * sOADensitet, sOADensitetVerklig), sArea_mellerøky)
        sExhaustHastighetVerklig = SafeDivide(SafeDivide(sEAVolym * sEADensitet, sEADensitetVerklig), sArea_mellerøky)
        sSupplyTryckfallVerklig = sdp_SAVverklig * sSupplyHastighetVerklig
        sExhaustTryckfallVerklig = sdp_EAVverklig * sExhaustHastighetVerklig

        '-----------------------------------------------------------
        If sCasingType <> "" Then
            ' Lekage_RWT reads the supply and waste densities and sSupplyTryckfallVerklig, so it
            ' must run after they are computed.
            Lekage_RWT(sOACF, sEATR)
            If iDifferencePressure >= 0 Then
                ' With P2-3 ≥ 0, the outdoor and waste flows carry the extra (OACF − 1)·outdoor
                ' volume and supply/exhaust stay as given. A negative value puts the correction on
                ' supply and exhaust instead.
                sOAFlowCorrOACF = sOAVolym * sOACF
                ' Example: OACF 1.072 with outdoor 1.0 and exhaust 1.0 gives outdoor 1.072 and
                ' waste 1.072.
                sWAFlowCorrOACF = sEAVolym + sOAVolym * (sOACF - 1.0)
                sOAMassCorrOACF = sSupplyLuftMassa * sOACF
                sWAMassCorrOACF = sExhaustLuftMassa + sSupplyLuftMassa * (sOACF - 1.0)
                sSAFlowCorrOACF = sOAVolym
                sEAFlowCorrOACF = sEAVolym
                sSAMassCorrOACF = sSupplyLuftMassa
                sEAMassCorrOACF = sExhaustLuftMassa
            Else
                sOAFlowCorrOACF = sOAVolym
                sWAFlowCorrOACF = sEAVolym
                sOAMassCorrOACF = sSupplyLuftMassa
                sWAMassCorrOACF = sExhaustLuftMassa
                sSAFlowCorrOACF = sOAVolym * sOACF
                sEAFlowCorrOACF = sEAVolym + sOAVolym * (sOACF - 1.0)
                sSAMassCorrOACF = sSupplyLuftMassa * sOACF
                sEAMassCorrOACF = sExhaustLuftMassa + sSupplyLuftMassa * (sOACF - 1.0)
            End If
        Else
            ' This overwrites the stored input, so DifferencePressure reads 0 after a calculation
            ' with no casing type.
            iDifferencePressure = 0
            sOACF = 0.0
            sEATR = 0.0
        End If
        '-----------------------------------------------------------

        bl113T = Math.Min(sSupplyLuftMassa, sExhaustLuftMassa)
        ' The factor is ≥ 1 and exceeds 1 when supply is the larger stream. Example: masses 1.2
        ' and 1.0 turn a temperature efficiency of 0.7 into 0.84. Only the enthalpy value is
        ' capped at 1.
        bRotautveksling = SafeDivide(sSupplyLuftMassa, bl113T)
        sTempEffe = bRotautveksling * sSupplyTempEff
        sHumEffe = bRotautveksling * sSupplyFuktEff
        sEnthalpyEffe = bRotautveksling * sSupplyEnthalpyEff
        If sEnthalpyEffe > 1.0 Then sEnthalpyEffe = 1.0
        ' Status code from the velocity and pressure checks; a clean run returns 0.
        calculate = getCalculateReturnValue(SOA, EAAV, PressuredropSupply, PressuredropExhaust)
        ' Handler switched off before the normal exit.
        On Error GoTo 0
        Exit Function
Exitfunk:
        ' Returns the runtime error number; fields assigned before the failure keep their new
        ' values.
        calculate = Err.Number
        Exit Function
    End Function

    ''' <summary>
    ''' Absorbed water versus RH in percent for material 1 or 2; any other material gives 0. The
    ''' temperature factor is 1 at 25 °C and rises 0.75 % per degree below. Example: 5 °C gives
    ''' 1.15.
    ''' </summary>
    Private Function fVattenabsorbtion(ByVal RelFukt As Double, ByVal Temperatur As Double, ByVal Material As Int16) As Double
        Dim absorbtion As Double
        ' Setup sets material to 0 or 2, and calculate calls this only above 0, so its calls reach
        ' material 2. Example: RH 50 at 25 °C gives about 107.2.
        Select Case Material
            Case 1
                absorbtion = 5.18231092 * RelFukt - 0.18623799 * RelFukt ^ 2 + 0.00594526 * RelFukt ^ 3 - 0.00010458 * RelFukt ^ 4 + 0.00000071 * RelFukt ^ 5
            Case 2
                absorbtion = 5.20682233 * RelFukt - 0.14066231 * RelFukt ^ 2 + 0.00209337 * RelFukt ^ 3 - 0.0000101 * RelFukt ^ 4
            Case Else
                absorbtion = 0.0
        End Select
        Return absorbtion * (100 + (25 - Temperatur) * 0.75) / 100
    End Function

    Private Function Fxf(ByVal Lufttryck As Double, ByVal Temperatur As Double, ByVal X As Double) As Double
        ' The temperature handed to the saturation pressure comes from Ftf.
        Dim pMatt As Double = fMattningstryck(Ftf(Lufttryck, Temperatur, X))
        ' 0.6222 is the water-to-dry-air molar-mass ratio in x = 0.622·p/(P − p); ×1000 gives
        ' g/kg.
        Return 0.6222 * pMatt / (Lufttryck - pMatt) * 1000
    End Function

    ''' <summary>
    ''' Steps up 1 °C at a time from just below the dew point until saturated-air enthalpy reaches
    ''' the reference, then interpolates linearly inside the last step. Lufttryck is multiplied by
    ''' 100 before it meets the saturation pressures.
    ''' </summary>
    Private Function Ftf(ByVal Lufttryck As Double, ByVal Temperatur As Double, ByVal AbsFukt As Double) As Double
        ' Humidity converted from g/kg to kg/kg.
        Dim xKg As Double = AbsFukt / 1000
        Dim pMatt As Double = fMattningstryck(Temperatur)
        Dim pAnga As Double
        pAnga = xKg * (Lufttryck * 100) / (0.6222 + xKg)
        Dim faktor As Double = (Temperatur + 273.15) / (Lufttryck * 100)
        Dim tDagg, xMatt As Double
        ' Unsaturated air keeps its actual humidity; supersaturated air uses saturation humidity.
        If pMatt - pAnga >= -0.00001 Then
            xMatt = xKg
        Else
            xMatt = 0.6222 * pMatt / (Lufttryck * 100 - pMatt)
        End If
        ' Enthalpy as 1.01·t + x·(1.86·t + 2501).
        Dim entalpi As Double = 1.01 * Temperatur + xMatt * (1.86 * Temperatur + 2501)
        Dim prevEntalpi As Double
        Dim entalpiG As Double = 0
        ' Air with vapour pressure below 100 starts at −22, so the first step taken is −21.
        If pAnga < 100 Then
            tDagg = -22
        Else
            tDagg = Int(fMattTemperatur(pAnga) - 2)
        End If
        Dim pMattG, xMattG, entalpiRef, prevRef As Double
        Do
            tDagg += 1
            pMattG = fMattningstryck(tDagg)
            xMattG = 0.6222 * pMattG / (Lufttryck * 100 - pMattG)
            entalpiG = 1.01 * tDagg + xMattG * (1.86 * tDagg + 2501)
            ' Adds liquid-water enthalpy 4.19·t for the humidity difference.
            entalpiRef = entalpi + (xMattG - xKg) * 4.19 * tDagg
            If Not (entalpiG < entalpiRef) Then Exit Do
            prevRef = entalpiRef
            prevEntalpi = entalpiG
        Loop
        ' Linear interpolation between the last two steps.
        faktor = (prevRef - prevEntalpi) / (entalpiG - entalpiRef)
        Return (tDagg * (1 + faktor) - 1) / (1 + faktor)
    End Function

    Private Function Ftr(ByVal Lufttryck As Double, ByVal RelFukt As Double, ByVal AbsFukt As Double) As Double
        Dim xKg As Double = AbsFukt / 1000
        Dim relFaktor As Double
        relFaktor = RelFukt / 100
        ' Vapour pressure over the RH fraction gives saturation pressure; its temperature is
        ' returned.
        Return fMattTemperatur(xKg / (0.6222 + xKg) * (Lufttryck * 100) / relFaktor)
    End Function

    ''' <summary>
    ''' Temperature from enthalpy and humidity. When the enthalpy is below the unsaturated value, it
    ''' steps down 1 °C at a time from the dew point and interpolates.
    ''' </summary>
    Private Function Fth(ByVal pL As Double, ByVal hv As Double, ByVal xL As Double) As Double
        Dim entalpi, tDagg, tLuft As Double
        Dim xKg As Double = xL / 1000
        ' First guess from the sensible part of the enthalpy.
        tLuft = (hv - 2501 * xKg) / (fVärmekapacitetLuft(hv - 2501 * xKg) + 1.86 * xKg)
        tDagg = Ftc(pL, tLuft, xKg)
        Dim entalpiBer As Double = 1.01 * tLuft + xKg * (1.86 * tLuft + 2501)
        If hv < entalpiBer Then
            ' Starts one degree above the dew point and steps down.
            tLuft = Int(tDagg + 1)
            Dim prevEntalpi As Double
            Do
                prevEntalpi = entalpi
                entalpi = fEntalpi(pL, tLuft, xKg)
                If Not (entalpi > hv) Then Exit Do
                tLuft -= 1
            Loop
            ' Linear interpolation between the last two steps.
            tLuft += (hv - entalpi) / (prevEntalpi - entalpi)
        End If
        Return tLuft
    End Function

    Private Function Ftc(ByVal pL As Double, ByVal T As Double, ByVal xL As Double) As Double
        Dim xKg As Double = xL / 1000
        Dim pAnga As Double = xKg / (0.6222 + xKg) * (pL * 100)
        ' −99 marks air too dry for a dew point (vapour pressure below 100).
        If pAnga < 100 Then
            Return -99
        Else
            Return fMattTemperatur(pAnga)
        End If
    End Function

    ''' <summary>
    ''' Leakage model: OACF is the outdoor-air correction factor from rim and inner leakage plus
    ''' carry-over. Inputs are rounded to 2 decimals first, so tiny changes in velocity or density
    ''' do not move the result.
    ''' </summary>
    Private Sub Lekage_RWT(ByRef OACF As Double, ByRef EATR As Double)
        ' Any purge angle gives 1.
        Dim purge As Integer = CInt(IIf(udtPurgeAngle = ePurgeAngle.paNone, 0, 1))
        Dim rotorDepthM As Double = iRotorDjup / 1000
        Dim k0 As Double = 0.6
        Dim k100 As Double = 0.4
        Dim k200 As Double = 0.62
        Dim k400 As Double = 0.53
        Dim k800 As Double = 0.49
        Dim a0 As Double = 0.4217
        Dim a1 As Double = -0.1367
        Dim a2 As Double = 0.0173
        ' Rounded to two decimals.
        Dim rhoSA As Double = Math.Round(sSADensitet, 2)
        Dim rhoEA As Double = Math.Round(sEADensitet, 2)
        Dim rhoOA As Double = Math.Round(sOADensitet, 2)
        Dim rhoWA As Double = Math.Round(sWADensitet, 2)
        Dim rho As Double
        Dim vSA As Double = Math.Round(sSupplyFaceHastighet, 2)
        Dim vEA As Double = Math.Round(sExhaustFaceHastighet, 2)
        Dim p23, dpSA As Double
        ' Mass flow through half the face. Example: vSA 2.5, D 1000, density 1.2 gives
        ' 0.7854·2.5/2·1.2 = 1.178.
        Dim massSA As Double = vSA * dDiameter * dDiameter * 3.1416 / 4 / 1000000.0 * 3600 / 2 / 3600 * rhoSA
        dpSA = Math.Round(sSupplyTryckfallVerklig, 2)
        p23 = iDifferencePressure
        ' Rim speed. Example: D 1000 at 12 rpm gives 0.628.
        Dim periphSpeed As Double = dDiameter / 1000 * dRPM * 3.1416 / 60
        Dim transitTime As Double = rotorDepthM / vEA
        ' Air carried across in the channels during one pass. Example: rim speed 0.628, depth 0.2
        ' at velocity 2.5 (transit 0.08) and D 1000 give 0.628·0.08·1·0.25·2.5·1.2 = 0.0377.
        Dim carryOverEA As Double = periphSpeed * transitTime * dDiameter / 1000 * 0.25 * vEA * rhoEA
        Dim carryOverSA As Double = periphSpeed * transitTime * dDiameter / 1000 * 0.25 * vSA * rhoSA
        Dim leakCoeff As Double
        ' Piecewise-linear coefficient over P2-3 with knots at 0, 100, 200, 400 and 800; above 800
        ' it holds at 0.49. Example: 150 gives 0.5·(0.62 − 0.4) + 0.4 = 0.51.
        If Math.Abs(p23) < 100 Then
            leakCoeff = p23 / 100 * (k100 - k0) + k0
        ElseIf Math.Abs(p23) < 200 Then
            leakCoeff = (p23 - 100) / 100 * (k200 - k100) + k100
        ElseIf Math.Abs(p23) < 400 Then
            leakCoeff = (p23 - 200) / 200 * (k400 - k200) + k200
        ElseIf Math.Abs(p23) < 800 Then
            leakCoeff = (p23 - 400) / 400 * (k800 - k400) + k400
        Else
            leakCoeff = k800
        End If
        If p23 >= 0 Then
            rho = rhoSA
        Else
            rho = rhoEA
        End If
        ' Example: leakCoeff 0.51, P2-3 150, D 1000 and density 1.2 give 0.51·150·1.2/3600 =
        ' 0.0255.
        Dim leakOuter As Double = leakCoeff * p23 * dDiameter / 1000 * rho / 3600
        If p23 >= 0 Then
            rho = rhoOA
        Else
            rho = rhoWA
        End If
        ' Example: with dpSA 100, 0.51·(150 + 200)·1.2/3600 ≈ 0.0595.
        Dim leakInner As Double = leakCoeff * (p23 + 2 * dpSA) * dDiameter / 1000 * rhoSA / 3600
        ' With any purge sector, exhaust carry-over is dropped from the balance.
        If purge = 1 Then
            carryOverEA = 0
        End If
        Dim p23Rel As Double = p23 / 100
        ' Quadratic in P2-3/100.
        Dim eatrFactor As Double = a0 + a1 * p23Rel + a2 * p23Rel * p23Rel
        ' Example: massSA 1.178, outer leak 0.0255, inner leak 0.0595 with equal carry-overs gives
        ' OACF = 1.263/1.178 = 1.072.
        OACF = (massSA + leakOuter + leakInner + carryOverSA - carryOverEA) / massSA
        If p23 >= 0 Then
            ' Scaled by 100, then 0.25 is added when the result is non-zero. Example: P2-3 150
            ' gives a factor of 0.256, and with the numbers above EATR ≈ 1.01.
            EATR = eatrFactor * carryOverEA / massSA / OACF
            EATR = EATR * 100
            If EATR <> 0 Then
                EATR = EATR + 0.25
                Exit Sub
            End If
        Else
            ' A negative P2-3 gives EATR = 1 − OACF, floored at 0.
            EATR = 1 - OACF
            If EATR < 0 Then
                EATR = 0
            End If
        End If
    End Sub

#Region "Rotor types"

    ''' <summary>
    ''' Winded is the enum default and also setRotorData's default.
    ''' </summary>
    Public Enum RotorStyle
        Winded
        Sectorized
    End Enum

    Public Enum RotorFoil
        f70
        f100
    End Enum

    ''' <summary>
    ''' GetRotorDepth maps the millimetre depths onto these values.
    ''' </summary>
    Public Enum RotorDepth
        d100
        d150
        d200
        d250
    End Enum

    ''' <summary>
    ''' Assigned from the numeric height in setRotorDataLeakFull. E occurs only for ST3, and M is
    ''' never calculated directly.
    ''' </summary>
    Private Enum RotorWellHeight
        wP
        wX
        wE
        wS
        wL
        wO
        wM
        wN
        wB
        wH
    End Enum

    ''' <summary>
    ''' Selects the humidity speed-correction polynomial.
    ''' </summary>
    Private Enum RotorKind
        rkNonHygro
        rkHygro
        rkSorption
    End Enum

#End Region

    ''' <summary>
    ''' Get the nominal RPM for a Rotor of a specific type
    ''' </summary>
    ''' <param name="RotorType">String containing the type of the rotor (e.g. ST2)</param>
    ''' <returns>Nominal rpm of the specified type</returns>
    Public Function GetNominalRPM(ByVal RotorType As String) As Int32
        Select Case RotorType
            ' Must list the same types that get dRPMnom 20 in setRotorDataLeakFull. calculate
            ' compares dRPM against that field, not against this function.
            Case "HM1", "HM3", "SH1", "SH3", "ST3"
                Return 20
            Case Else
                Return 12
        End Select
    End Function

    Friend Shared Function GetRotorWellHeight(ByVal WellHeightKey As String) As Double
        ' These values sit exactly on the lower edges of the well bands. X and E are both 1.5, and
        ' E is distinct only for ST3.
        Select Case WellHeightKey
            Case "P"
                Return 1.35
            Case "X"
                Return 1.5
            Case "E"
                Return 1.5
            Case "S"
                Return 1.65
            Case "L"
                Return 1.7
            Case "O"
                Return 1.75
            Case "M"
                Return 1.8
            Case "N"
                Return 2.0
            Case "B"
                Return 2.6
            Case "H"
                Return 2.7
            Case Else
                Throw New System.ArgumentException("Invalid rotor well height key " & WellHeightKey)
        End Select
    End Function

    ''' <summary>
    ''' Called by setRotorDataLeakFull.
    ''' </summary>
    Public Function GetRotorDepth(ByVal Depth As Int32) As RotorDepth
        Select Case Depth
            Case 100
                Return RotorDepth.d100
            Case 150
                Return RotorDepth.d150
            Case 200
                Return RotorDepth.d200
            Case 250
                Return RotorDepth.d250
            Case Else
                Throw New System.ArgumentException("Invalid rotor depth " & Depth.ToString())
        End Select
    End Function

    ''' <summary>
    ''' The foil is chosen from the last character of the type code.
    ''' </summary>
    Public Function GetRotorFoil(ByVal RotorType As String) As RotorFoil
        ' Among the accepted types only ST2 ends in "2".
        If RotorType.EndsWith("2") Then
            Return RotorFoil.f100
        Else
            Return RotorFoil.f70
        End If
    End Function

    ''' <summary>
    ''' Letter keys: H 100, K 150, L 200, N 250. H, L and N are also well-height letters elsewhere,
    ''' but this function maps them to depths.
    ''' </summary>
    Friend Shared Function GetRotorDepth(ByVal DepthKey As String) As Int32
        Select Case DepthKey
            Case "H"
                Return 100
            Case "K"
                Return 150
            Case "L"
                Return 200
            Case "N"
                Return 250
            Case Else
                Throw New System.ArgumentException("Invalid rotor depth key " & DepthKey)
        End Select
    End Function

    Friend Shared Function GetRotorStyle(ByVal StyleKey As String) As RotorStyle
        Select Case StyleKey
            ' "G" is accepted as winded as well.
            Case "W", "G"
                Return RotorStyle.Winded
            Case "S"
                Return RotorStyle.Sectorized
            Case Else
                Throw New System.ArgumentException("Invalid rotor style key " & StyleKey)
        End Select
    End Function

    ''' <summary>
    ''' "V" gives False and "H" gives True; any other key throws.
    ''' </summary>
    Friend Shared Function GetRotorHorizontal(ByVal OrientationKey As String) As Boolean
        Select Case OrientationKey
            Case "V"
                Return False
            Case "H"
                Return True
            Case Else
                Throw New System.ArgumentException("Invalid rotor orientation key " & OrientationKey)
        End Select
    End Function

    Friend Shared Function GetRotorPurgeSector(ByVal PurgeSectorKey As String) As Rotor.ePurgeAngle
        Select Case PurgeSectorKey
            Case "3"
                Return ePurgeAngle.pa025
            Case "5"
                Return ePurgeAngle.pa050
            Case "9"
                Return ePurgeAngle.pa100
            ' Both an empty key and "0" mean no purge sector.
            Case "", "0"
                Return ePurgeAngle.paNone
            Case Else
                Throw New System.ArgumentException("Invalid purge sector key " & PurgeSectorKey)
        End Select
    End Function
End Class
