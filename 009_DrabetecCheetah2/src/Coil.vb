''' <summary>
''' Holds the full state of one coil inside a heat recovery unit: selection inputs such as geometry,
''' materials, fluid and air conditions, per-season outputs, detailed thermodynamic and layout
''' results, and the status of a calculation run. Every value sits in a private backing field behind
''' a plain Get/Set property with no validation, conversion or cross-field update, so callers write
''' inputs and read outputs themselves and must keep related fields consistent. Both constructors
''' put CalculationStatus at Unselected, and the second also records the owning HeatRecoveryUnit
''' through the HRU property. CalculationStatus, HRU and Calculate fulfil
''' IHeatRecoveryUnitComponent, so code that works through that interface can read the status and
''' owner and trigger a calculation without knowing the concrete type. The Serializable attribute
''' lets the whole object, including whatever HRU refers to, be written out by the .NET binary
''' formatter.
''' </summary>
<Serializable()> _
Public Class Coil
    Implements IHeatRecoveryUnitComponent

#Region "Constructors"

    ''' <summary>
    ''' The Default Constructor for the object: WILL NOT CALCULATE
    ''' </summary>
    ''' <remarks>Prevents the coil object from selecting if no value is given</remarks>
    Public Sub New()
        ' Assigned explicitly rather than left at the enum's zero default, so the starting status
        ' does not depend on the order of members in SelectionResult.
        Me.CalculationStatus = Constants.SelectionResult.Unselected
    End Sub

    ''' <summary>
    ''' The Default Constructor for the object: WILL NOT CALCULATE
    ''' </summary>
    Public Sub New(ByVal HRU As HeatRecoveryUnit)
        ' The owner is stored as given. Nothing is checked here, so a Nothing argument gives the
        ' same state as the drabetecerless constructor.
        Me.HRU = HRU
        ' Matches the parameterless constructor, so both ways of building a coil start in the same
        ' status and a check for Unselected cannot tell them apart.
        Me.CalculationStatus = Constants.SelectionResult.Unselected
    End Sub
#End Region

#Region "Global Objects"
    'Inputs
    Private _DLLReference As String
    ''' <summary>
    ''' Stored exactly as assigned and starts as Nothing; no format or length check is made, so code
    ''' reading it should allow for Nothing.
    ''' </summary>
    Public Property DLLReference() As String
        Get
            Return Me._DLLReference
        End Get
        Set(ByVal value As String)
            Me._DLLReference = value
        End Set
    End Property
    Private _DLLModelReference As String
    ''' <summary>
    ''' Independent of DLLReference: setting one never changes the other, so a caller that changes
    ''' one keeps the other as it was.
    ''' </summary>
    Public Property DLLModelReference() As String
        Get
            Return Me._DLLModelReference
        End Get
        Set(ByVal value As String)
            Me._DLLModelReference = value
        End Set
    End Property
    Private _Circuits As Integer
    ''' <summary>
    ''' Plain Integer with no bounds: zero, negative values and values above MaximumCircuits are all
    ''' accepted, so any range rule belongs to the code that assigns it.
    ''' </summary>
    Public Property Circuits() As Integer
        Get
            Return Me._Circuits
        End Get
        Set(ByVal value As Integer)
            Me._Circuits = value
        End Set
    End Property
    Private _CoilFluidId As Integer
    ''' <summary>
    ''' Identifiers here are Integers whose default is zero; because zero can also be assigned, a
    ''' zero does not by itself show that nothing was chosen.
    ''' </summary>
    Public Property CoilFluidId() As Integer
        Get
            Return Me._CoilFluidId
        End Get
        Set(ByVal value As Integer)
            Me._CoilFluidId = value
        End Set
    End Property
    Private _CoilId As Integer
    ''' <summary>
    ''' Kept apart from Description and the DLL references; changing the id updates none of them.
    ''' </summary>
    Public Property CoilId() As Integer
        Get
            Return Me._CoilId
        End Get
        Set(ByVal value As Integer)
            Me._CoilId = value
        End Set
    End Property
    Private _CoolingCoil As Boolean
    ''' <summary>
    ''' Starts False after either constructor. Nothing in this class reads it, so it does not switch
    ''' between the Summer and Winter members; both sets stay readable and writable whatever the
    ''' flag holds.
    ''' </summary>
    Public Property CoolingCoil() As Boolean
        Get
            Return Me._CoolingCoil
        End Get
        Set(ByVal value As Boolean)
            Me._CoolingCoil = value
        End Set
    End Property
    Private _DefaultRH As Integer
    ''' <summary>
    ''' Integer, unlike the Single SummerRH_In and WinterRH_In; copying this into either widens
    ''' without loss, but converting a fractional Single back with CInt or implicitly uses banker's
    ''' rounding, e.g. 45.5 becomes 46 and 44.5 becomes 44.
    ''' </summary>
    Public Property DefaultRH() As Integer
        Get
            Return Me._DefaultRH
        End Get
        Set(ByVal value As Integer)
            Me._DefaultRH = value
        End Set
    End Property
    Private _Description As String
    ''' <summary>
    ''' Free text that starts as Nothing; no trimming or length limit is applied.
    ''' </summary>
    Public Property Description() As String
        Get
            Return Me._Description
        End Get
        Set(ByVal value As String)
            Me._Description = value
        End Set
    End Property
    Private _FinMaterialId As Integer
    ''' <summary>
    ''' Material, pattern, tube and header identifiers are each set on their own; nothing here
    ''' checks that a combination fits together.
    ''' </summary>
    Public Property FinMaterialId() As Integer
        Get
            Return Me._FinMaterialId
        End Get
        Set(ByVal value As Integer)
            Me._FinMaterialId = value
        End Set
    End Property
    Private _FinPatternId As Integer
    Public Property FinPatternId() As Integer
        Get
            Return Me._FinPatternId
        End Get
        Set(ByVal value As Integer)
            Me._FinPatternId = value
        End Set
    End Property
    Private _FinSpacing As Double
    ''' <summary>
    ''' Double, while Pitch and MaximumPitch are Single; mixing them promotes the Single to Double,
    ''' so an equality test can fail on binary rounding, e.g. a Single 2.1 widened becomes
    ''' 2.0999999046325684 and is not equal to the Double 2.1.
    ''' </summary>
    Public Property FinSpacing() As Double
        Get
            Return Me._FinSpacing
        End Get
        Set(ByVal value As Double)
            Me._FinSpacing = value
        End Set
    End Property
    Private _FinRangeId As String
    ''' <summary>
    ''' Unlike the other identifiers it is a String, so it starts as Nothing rather than zero and
    ''' compares by text, not by number.
    ''' </summary>
    Public Property FinRangeId() As String
        Get
            Return Me._FinRangeId
        End Get
        Set(ByVal value As String)
            Me._FinRangeId = value
        End Set
    End Property
    Private _HeaderMaterialId As Integer
    Public Property HeaderMaterialId() As Integer
        Get
            Return Me._HeaderMaterialId
        End Get
        Set(ByVal value As Integer)
            Me._HeaderMaterialId = value
        End Set
    End Property
    Private _LanguageId As String
    ''' <summary>
    ''' Also a String identifier; nothing in this class uses it to choose WinterErrorText or
    ''' SummerErrorText, which are stored as given.
    ''' </summary>
    Public Property LanguageId() As String
        Get
            Return Me._LanguageId
        End Get
        Set(ByVal value As String)
            Me._LanguageId = value
        End Set
    End Property
    Private _MaximumCircuits As Integer
    ''' <summary>
    ''' The upper limits are stored beside the current values but never compared with them here;
    ''' Circuits, Rows and Pitch may be set above MaximumCircuits, MaximumRows and MaximumPitch.
    ''' </summary>
    Public Property MaximumCircuits() As Integer
        Get
            Return Me._MaximumCircuits
        End Get
        Set(ByVal value As Integer)
            Me._MaximumCircuits = value
        End Set
    End Property
    Private _MaximumHeight As Integer
    ''' <summary>
    ''' Integer, so a Double limit converted into it is rounded by banker's rounding, e.g. 612.5
    ''' becomes 612 and 613.5 becomes 614.
    ''' </summary>
    Public Property MaximumHeight() As Integer
        Get
            Return Me._MaximumHeight
        End Get
        Set(ByVal value As Integer)
            Me._MaximumHeight = value
        End Set
    End Property
    Private _MaximumPitch As Single
    Public Property MaximumPitch() As Single
        Get
            Return Me._MaximumPitch
        End Get
        Set(ByVal value As Single)
            Me._MaximumPitch = value
        End Set
    End Property
    Private _MaximumRows As Integer
    Public Property MaximumRows() As Integer
        Get
            Return Me._MaximumRows
        End Get
        Set(ByVal value As Integer)
            Me._MaximumRows = value
        End Set
    End Property
    Private _MaximumWidth As Integer
    Public Property MaximumWidth() As Integer
        Get
            Return Me._MaximumWidth
        End Get
        Set(ByVal value As Integer)
            Me._MaximumWidth = value
        End Set
    End Property
    Private _Pitch As Single
    ''' <summary>
    ''' Single keeps about seven significant digits, so a pitch computed in Double loses precision
    ''' when narrowed into it.
    ''' </summary>
    Public Property Pitch() As Single
        Get
            Return Me._Pitch
        End Get
        Set(ByVal value As Single)
            Me._Pitch = value
        End Set
    End Property
    Private _Rows As Integer
    ''' <summary>
    ''' Not tied to Heat_Exchanger_Tube_Row_in_Depth, which is a separate Double; a caller changing
    ''' the row count must update the detailed layout values itself.
    ''' </summary>
    Public Property Rows() As Integer
        Get
            Return Me._Rows
        End Get
        Set(ByVal value As Integer)
            Me._Rows = value
        End Set
    End Property
    Private _TubeMaterialId As Integer
    ''' <summary>
    ''' Changing TubeMaterialId or TubeId does not refresh Heat_Exchanger_Tube_Diameter or
    ''' Heat_Exchanger_Tube_Wall_Thickness; those dimensions stay as last assigned.
    ''' </summary>
    Public Property TubeMaterialId() As Integer
        Get
            Return Me._TubeMaterialId
        End Get
        Set(ByVal value As Integer)
            Me._TubeMaterialId = value
        End Set
    End Property
    Private _TubeId As Integer
    Public Property TubeId() As Integer
        Get
            Return Me._TubeId
        End Get
        Set(ByVal value As Integer)
            Me._TubeId = value
        End Set
    End Property
    Private _HeaderId As Integer
    Public Property HeaderId() As Integer
        Get
            Return Me._HeaderId
        End Get
        Set(ByVal value As Integer)
            Me._HeaderId = value
        End Set
    End Property

    Private _AirMassFlowKGS_In As Single
    ''' <summary>
    ''' Single counterpart of the Double Air_Mass_Flow_Rate_In further down; the two are separate
    ''' fields, and moving a value from the Double into this one narrows it to Single precision.
    ''' </summary>
    Public Property AirMassFlowKGS_In() As Single
        Get
            Return Me._AirMassFlowKGS_In
        End Get
        Set(ByVal value As Single)
            Me._AirMassFlowKGS_In = value
        End Set
    End Property
    Private _WinterAirTemperature As Single
    ''' <summary>
    ''' Separate from WinterAirTemperature_In and WinterAirTemperature_Target; none of these setters
    ''' touches the others, so all three can hold different values at once.
    ''' </summary>
    Public Property WinterAirTemperature() As Single
        Get
            Return Me._WinterAirTemperature
        End Get
        Set(ByVal value As Single)
            Me._WinterAirTemperature = value
        End Set
    End Property
    Private _SummerAirTemperature_In As Single
    ''' <summary>
    ''' The matching summer result is kept in SummerAirTemperature in the output block; writing one
    ''' leaves the other unchanged.
    ''' </summary>
    Public Property SummerAirTemperature_In() As Single
        Get
            Return Me._SummerAirTemperature_In
        End Get
        Set(ByVal value As Single)
            Me._SummerAirTemperature_In = value
        End Set
    End Property
    Private _SummerAirTemperature_Target As Single
    Public Property SummerAirTemperature_Target() As Single
        Get
            Return Me._SummerAirTemperature_Target
        End Get
        Set(ByVal value As Single)
            Me._SummerAirTemperature_Target = value
        End Set
    End Property
    Private _SummerRH_In As Single
    ''' <summary>
    ''' No clamp is applied, so the value is stored on whatever scale the caller uses, whether 0 to
    ''' 100 or 0 to 1.
    ''' </summary>
    Public Property SummerRH_In() As Single
        Get
            Return Me._SummerRH_In
        End Get
        Set(ByVal value As Single)
            Me._SummerRH_In = value
        End Set
    End Property
    Private _WinterAirTemperature_In As Single
    Public Property WinterAirTemperature_In() As Single
        Get
            Return Me._WinterAirTemperature_In
        End Get
        Set(ByVal value As Single)
            Me._WinterAirTemperature_In = value
        End Set
    End Property
    Private _WinterAirTemperature_Target As Single
    Public Property WinterAirTemperature_Target() As Single
        Get
            Return Me._WinterAirTemperature_Target
        End Get
        Set(ByVal value As Single)
            Me._WinterAirTemperature_Target = value
        End Set
    End Property
    Private _WinterRH_In As Single
    Public Property WinterRH_In() As Single
        Get
            Return Me._WinterRH_In
        End Get
        Set(ByVal value As Single)
            Me._WinterRH_In = value
        End Set
    End Property

    'Outputs
    Private _PressureDrop As Single 'Common
    ''' <summary>
    ''' One field for both seasons: writing a summer value and then a winter one keeps only the last
    ''' value written.
    ''' </summary>
    Public Property PressureDrop() As Single
        Get
            Return Me._PressureDrop
        End Get
        Set(ByVal value As Single)
            Me._PressureDrop = value
        End Set
    End Property
    Private _SummerAirTemperature As Single
    ''' <summary>
    ''' Single, while Air_Temperature is Double; the two are separate and neither is derived from
    ''' the other here.
    ''' </summary>
    Public Property SummerAirTemperature() As Single
        Get
            Return Me._SummerAirTemperature
        End Get
        Set(ByVal value As Single)
            Me._SummerAirTemperature = value
        End Set
    End Property 'Summer specific
    Private _SummerLiquidFlowRate As Single
    ''' <summary>
    ''' Separate from the Double Water_Flow_Rate; nothing copies a value between the seasonal Single
    ''' flow rates and the Double one.
    ''' </summary>
    Public Property SummerLiquidFlowRate() As Single
        Get
            Return Me._SummerLiquidFlowRate
        End Get
        Set(ByVal value As Single)
            Me._SummerLiquidFlowRate = value
        End Set
    End Property 'Summer specific
    Private _SummerLiquidPressureDrop As Single
    Public Property SummerLiquidPressureDrop() As Single
        Get
            Return Me._SummerLiquidPressureDrop
        End Get
        Set(ByVal value As Single)
            Me._SummerLiquidPressureDrop = value
        End Set
    End Property 'Summer specific
    Private _SummerPower As Single
    ''' <summary>
    ''' Single, while Result_Total_Performence is Double; neither is derived from the other in this
    ''' class, so each must be written by the caller.
    ''' </summary>
    Public Property SummerPower() As Single
        Get
            Return Me._SummerPower
        End Get
        Set(ByVal value As Single)
            Me._SummerPower = value
        End Set
    End Property 'Summer specific
    Private _SummerRH As Single
    ''' <summary>
    ''' Separate from Air_Humidity_Out; assigning one leaves the other as it was.
    ''' </summary>
    Public Property SummerRH() As Single
        Get
            Return Me._SummerRH
        End Get
        Set(ByVal value As Single)
            Me._SummerRH = value
        End Set
    End Property 'Summer specific
    Private _WinterLiquidFlowRate As Single
    Public Property WinterLiquidFlowRate() As Single
        Get
            Return Me._WinterLiquidFlowRate
        End Get
        Set(ByVal value As Single)
            Me._WinterLiquidFlowRate = value
        End Set
    End Property 'Winter specific
    Private _WinterLiquidPressureDrop As Single
    Public Property WinterLiquidPressureDrop() As Single
        Get
            Return Me._WinterLiquidPressureDrop
        End Get
        Set(ByVal value As Single)
            Me._WinterLiquidPressureDrop = value
        End Set
    End Property  'Winter specific
    Private _WinterPower As Single
    Public Property WinterPower() As Single
        Get
            Return Me._WinterPower
        End Get
        Set(ByVal value As Single)
            Me._WinterPower = value
        End Set
    End Property 'Winter specific
    Private _WinterRH As Single
    Public Property WinterRH() As Single
        Get
            Return Me._WinterRH
        End Get
        Set(ByVal value As Single)
            Me._WinterRH = value
        End Set
    End Property  'Winter specific

    Private _LiquidTemperatureInlet As Single
    ''' <summary>
    ''' Not split by season like the flow rates and powers, so it holds one value whichever season
    ''' is being set up, unless the caller rewrites it between runs.
    ''' </summary>
    Public Property LiquidTemperatureInlet() As Single
        Get
            Return Me._LiquidTemperatureInlet
        End Get
        Set(ByVal value As Single)
            Me._LiquidTemperatureInlet = value
        End Set
    End Property
    Private _LiquidTemperatureOutlet As Single
    Public Property LiquidTemperatureOutlet() As Single
        Get
            Return Me._LiquidTemperatureOutlet
        End Get
        Set(ByVal value As Single)
            Me._LiquidTemperatureOutlet = value
        End Set
    End Property

    Private _AntiFreezePercent_In As Single
    ''' <summary>
    ''' No range check; values below 0 or above 100 are kept exactly as given.
    ''' </summary>
    Public Property AntiFreezePercent_In() As Single
        Get
            Return Me._AntiFreezePercent_In
        End Get
        Set(ByVal value As Single)
            Me._AntiFreezePercent_In = value
        End Set
    End Property
    Private _AntiFreezeType_In As Integer
    ''' <summary>
    ''' Integer code whose default is zero until assigned; nothing here checks it against
    ''' AntiFreezePercent_In, so a type may sit beside a zero percentage or the reverse.
    ''' </summary>
    Public Property AntiFreezeType_In() As Integer
        Get
            Return Me._AntiFreezeType_In
        End Get
        Set(ByVal value As Integer)
            Me._AntiFreezeType_In = value
        End Set
    End Property

    Private _ConnectionSize As String
    ''' <summary>
    ''' String, while Heat_Exchanger_Connections is a Double; the two are separate fields and
    ''' nothing converts between them.
    ''' </summary>
    Public Property ConnectionSize() As String
        Get
            Return Me._ConnectionSize
        End Get
        Set(ByVal value As String)
            Me._ConnectionSize = value
        End Set
    End Property

    Private _WinterErrorCode As Integer
    ''' <summary>
    ''' Code and text are separate fields: setting the code leaves WinterErrorText as it was, so an
    ''' older message can remain beside a new code unless both are written.
    ''' </summary>
    Public Property WinterErrorCode() As Integer
        Get
            Return Me._WinterErrorCode
        End Get
        Set(ByVal value As Integer)
            Me._WinterErrorCode = value
        End Set
    End Property

    Private _WinterErrorText As String
    Public Property WinterErrorText() As String
        Get
            Return Me._WinterErrorText
        End Get
        Set(ByVal value As String)
            Me._WinterErrorText = value
        End Set
    End Property

    Private _SummerErrorCode As Integer
    ''' <summary>
    ''' Same pairing rule as the winter error fields; SummerErrorText starts as Nothing and keeps
    ''' any earlier text until replaced.
    ''' </summary>
    Public Property SummerErrorCode() As Integer
        Get
            Return Me._SummerErrorCode
        End Get
        Set(ByVal value As Integer)
            Me._SummerErrorCode = value
        End Set
    End Property

    Private _SummerErrorText As String
    Public Property SummerErrorText() As String
        Get
            Return Me._SummerErrorText
        End Get
        Set(ByVal value As String)
            Me._SummerErrorText = value
        End Set
    End Property

    Private _WinterStatus As Integer
    ''' <summary>
    ''' Per-season Integer status, separate from the enum-typed CalculationStatus; none of these
    ''' three updates the others.
    ''' </summary>
    Public Property WinterStatus() As Integer
        Get
            Return Me._WinterStatus
        End Get
        Set(ByVal value As Integer)
            Me._WinterStatus = value
        End Set
    End Property

    Private _SummerStatus As Integer
    Public Property SummerStatus() As Integer
        Get
            Return Me._SummerStatus
        End Get
        Set(ByVal value As Integer)
            Me._SummerStatus = value
        End Set
    End Property

    'Die Ausgabegrößen:
    Private _Air_Temperature As Double '[°C]	Lufttemperatur am Wärmetauscherauslass
    ''' <summary>
    ''' From here on the values are Double rather than Single like the earlier outputs, so copying
    ''' SummerAirTemperature into this property widens without loss, while the reverse narrows.
    ''' </summary>
    Public Property Air_Temperature() As Double
        Get
            Return Me._Air_Temperature
        End Get
        Set(ByVal value As Double)
            Me._Air_Temperature = value
        End Set
    End Property

    Private _Air_Humidity_Out As Double ' [%] Rel. Luftfeuchte am Wärmetaucherauslass
    Public Property Air_Humidity_Out() As Double
        Get
            Return Me._Air_Humidity_Out
        End Get
        Set(ByVal value As Double)
            Me._Air_Humidity_Out = value
        End Set
    End Property

    Private _Air_Absolute_Humidity_In As Double ' [kg/kg]	Absolute Feuchtigkeit am Wärmetauschereinlass [kg/kg]	
    ''' <summary>
    ''' Inlet and outlet absolute humidity are stored separately; their difference is not kept
    ''' anywhere here and must be worked out by the caller if needed.
    ''' </summary>
    Public Property Air_Absolute_Humidity_In() As Double
        Get
            Return Me._Air_Absolute_Humidity_In
        End Get
        Set(ByVal value As Double)
            Me._Air_Absolute_Humidity_In = value
        End Set
    End Property

    Private _Air_Absolute_Humidity_Out As Double 'Absolute Feuchtigkeit am Wärmetauscherauslass [kg/kg]
    Public Property Air_Absolute_Humidity_Out() As Double
        Get
            Return Me._Air_Absolute_Humidity_Out
        End Get
        Set(ByVal value As Double)
            Me._Air_Absolute_Humidity_Out = value
        End Set
    End Property

    Private _Air_Condensate_Out As Double '[l/h auf 1 m breite]	Kondenswassermenge am KAuslass
    Public Property Air_Condensate_Out() As Double
        Get
            Return Me._Air_Condensate_Out
        End Get
        Set(ByVal value As Double)
            Me._Air_Condensate_Out = value
        End Set
    End Property

    Private _Air_Density_In As Double ' [m3/s]	Luftdichte am Wärmetauschereinlass
    ''' <summary>
    ''' Density values are stored as given; nothing here derives them from temperature or humidity,
    ''' so changing those inputs leaves them as they were.
    ''' </summary>
    Public Property Air_Density_In() As Double
        Get
            Return Me._Air_Density_In
        End Get
        Set(ByVal value As Double)
            Me._Air_Density_In = value
        End Set
    End Property

    Private _Air_Density_Out As Double ' Luftdichte am Wärmetauscherauslass
    Public Property Air_Density_Out() As Double
        Get
            Return Me._Air_Density_Out
        End Get
        Set(ByVal value As Double)
            Me._Air_Density_Out = value
        End Set
    End Property

    Private _Air_Enthalpy_In As Double 'Enthalpie am Wärmetauschereinlass [kJ/kg]
    ''' <summary>
    ''' Inlet and outlet enthalpy are set on their own; neither is computed from the temperatures or
    ''' humidities above.
    ''' </summary>
    Public Property Air_Enthalpy_In() As Double
        Get
            Return Me._Air_Enthalpy_In
        End Get
        Set(ByVal value As Double)
            Me._Air_Enthalpy_In = value
        End Set
    End Property

    Private _Air_Enthalpy_Out As Double ' [kJ/kg]	Enthalpie am Wärmetauscherauslass 
    Public Property Air_Enthalpy_Out() As Double
        Get
            Return Me._Air_Enthalpy_Out
        End Get
        Set(ByVal value As Double)
            Me._Air_Enthalpy_Out = value
        End Set
    End Property

    Private _Air_Flow_Rate_In As Double ' [m3/s]	Luftvolumenstrom am Wärmetauschereinlass
    ''' <summary>
    ''' Not recomputed from Air_Mass_Flow_Rate_In and Air_Density_In; all three must be written by
    ''' the caller for them to agree.
    ''' </summary>
    Public Property Air_Flow_Rate_In() As Double
        Get
            Return Me._Air_Flow_Rate_In
        End Get
        Set(ByVal value As Double)
            Me._Air_Flow_Rate_In = value
        End Set
    End Property

    Private _Air_Flow_Rate_Out As Double ' [m3/s]	Luftvolumenstrom am Wärmetauscherauslass
    Public Property Air_Flow_Rate_Out() As Double
        Get
            Return Me._Air_Flow_Rate_Out
        End Get
        Set(ByVal value As Double)
            Me._Air_Flow_Rate_Out = value
        End Set
    End Property

    Private _Air_Mass_Flow_Rate_In As Double ' [kg/s]	Luftmassenstrom am Wärmetauschereinlass
    Public Property Air_Mass_Flow_Rate_In() As Double
        Get
            Return Me._Air_Mass_Flow_Rate_In
        End Get
        Set(ByVal value As Double)
            Me._Air_Mass_Flow_Rate_In = value
        End Set
    End Property

    Private _Air_Mass_Flow_Rate_Out As Double '[kg/s]	Luftmassenstrom am Wärmetauscherauslass
    Public Property Air_Mass_Flow_Rate_Out() As Double
        Get
            Return Me._Air_Mass_Flow_Rate_Out
        End Get
        Set(ByVal value As Double)
            Me._Air_Mass_Flow_Rate_Out = value
        End Set
    End Property

    Private _Air_Face_Velocity_In As Double ' [m/s]	Lufteinströmgeschwindigkeit
    ''' <summary>
    ''' Stored as given and not derived from Air_Flow_Rate_In or any face size, so a geometry change
    ''' leaves it unchanged.
    ''' </summary>
    Public Property Air_Face_Velocity_In() As Double
        Get
            Return Me._Air_Face_Velocity_In
        End Get
        Set(ByVal value As Double)
            Me._Air_Face_Velocity_In = value
        End Set
    End Property

    Private _Air_Face_Velocity_Out As Double ' [m/s]	Luftausströmgeschwindgkeit
    Public Property Air_Face_Velocity_Out() As Double
        Get
            Return Me._Air_Face_Velocity_Out
        End Get
        Set(ByVal value As Double)
            Me._Air_Face_Velocity_Out = value
        End Set
    End Property

    Private _Air_Heat_Capacity As Double ' [kJ/(kg*K)]	Wärmekapazität der Luft
    Public Property Air_Heat_Capacity() As Double
        Get
            Return Me._Air_Heat_Capacity
        End Get
        Set(ByVal value As Double)
            Me._Air_Heat_Capacity = value
        End Set
    End Property

    Private _Air_Therm_Conductivity As Double ' [W/(m*K)]	Wärmeleitfähigkeit Luft 
    Public Property Air_Therm_Conductivity() As Double
        Get
            Return Me._Air_Therm_Conductivity
        End Get
        Set(ByVal value As Double)
            Me._Air_Therm_Conductivity = value
        End Set
    End Property

    Private _Air_Viscosity As Double ' [10-6 Pa*s]	Dynamische Lufviskosität
    Public Property Air_Viscosity() As Double
        Get
            Return Me._Air_Viscosity
        End Get
        Set(ByVal value As Double)
            Me._Air_Viscosity = value
        End Set
    End Property

    Private _Air_Prandtl As Double ' Prandtlzahl der Luft
    ''' <summary>
    ''' Dimensionless and stored, not computed from Air_Heat_Capacity, Air_Viscosity and
    ''' Air_Therm_Conductivity; changing those three leaves this value as it was.
    ''' </summary>
    Public Property Air_Prandtl() As Double
        Get
            Return Me._Air_Prandtl
        End Get
        Set(ByVal value As Double)
            Me._Air_Prandtl = value
        End Set
    End Property

    Private _Air_Reynold As Double '[]	Reynoldzahl der Luft
    ''' <summary>
    ''' Likewise stored only; no link to Air_Face_Velocity_In or Air_Viscosity is kept in this
    ''' class.
    ''' </summary>
    Public Property Air_Reynold() As Double
        Get
            Return Me._Air_Reynold
        End Get
        Set(ByVal value As Double)
            Me._Air_Reynold = value
        End Set
    End Property

    Private _Air_Nusselt As Double '[]	Nusseltzahl der Luft
    Public Property Air_Nusselt() As Double
        Get
            Return Me._Air_Nusselt
        End Get
        Set(ByVal value As Double)
            Me._Air_Nusselt = value
        End Set
    End Property

    Private _Air_Heat_Transfer_Coefficient As Double '[W/(m2 * K)]	Wärmeübergangszahl
    ''' <summary>
    ''' Not recomputed from Air_Nusselt or Air_Therm_Conductivity; a caller changing either must
    ''' update this coefficient as well.
    ''' </summary>
    Public Property Air_Heat_Transfer_Coefficient() As Double
        Get
            Return Me._Air_Heat_Transfer_Coefficient
        End Get
        Set(ByVal value As Double)
            Me._Air_Heat_Transfer_Coefficient = value
        End Set
    End Property

    Private _Water_Density As Double ' Wasser Dichte
    ''' <summary>
    ''' The Water_ values describe whatever liquid the caller puts in; nothing here links them to
    ''' CoilFluidId or the antifreeze inputs.
    ''' </summary>
    Public Property Water_Density() As Double
        Get
            Return Me._Water_Density
        End Get
        Set(ByVal value As Double)
            Me._Water_Density = value
        End Set
    End Property

    Private _Water_Heat_Capacity As Double ' [kJ/(kg*K)] Wärmekapazität Wasser
    Public Property Water_Heat_Capacity() As Double
        Get
            Return Me._Water_Heat_Capacity
        End Get
        Set(ByVal value As Double)
            Me._Water_Heat_Capacity = value
        End Set
    End Property

    Private _Water_Therm_Conductivity As Double ' [W/(m*K)] Wärmeleitfähigkeit Wasser
    Public Property Water_Therm_Conductivity() As Double
        Get
            Return Me._Water_Therm_Conductivity
        End Get
        Set(ByVal value As Double)
            Me._Water_Therm_Conductivity = value
        End Set
    End Property

    Private _Water_Viscosity As Double ' [10-3 Pa*s] dynmische Wasserviskosität
    Public Property Water_Viscosity() As Double
        Get
            Return Me._Water_Viscosity
        End Get
        Set(ByVal value As Double)
            Me._Water_Viscosity = value
        End Set
    End Property

    Private _Water_Prandtl As Double ' [] Prandtlzahl Wasser
    ''' <summary>
    ''' Stored on its own, like the air Prandtl number, and not derived from the water heat
    ''' capacity, viscosity and conductivity above.
    ''' </summary>
    Public Property Water_Prandtl() As Double
        Get
            Return Me._Water_Prandtl
        End Get
        Set(ByVal value As Double)
            Me._Water_Prandtl = value
        End Set
    End Property

    Private _Water_Reynold As Double '[] Reynoldzahl Wasser
    Public Property Water_Reynold() As Double
        Get
            Return Me._Water_Reynold
        End Get
        Set(ByVal value As Double)
            Me._Water_Reynold = value
        End Set
    End Property

    Private _Water_Nusselt As Double ' [] Nusseltzahl Wasser
    Public Property Water_Nusselt() As Double
        Get
            Return Me._Water_Nusselt
        End Get
        Set(ByVal value As Double)
            Me._Water_Nusselt = value
        End Set
    End Property

    Private _Water_Flow_Rate As Double ' [l/s] Wasserstrom
    Public Property Water_Flow_Rate() As Double
        Get
            Return Me._Water_Flow_Rate
        End Get
        Set(ByVal value As Double)
            Me._Water_Flow_Rate = value
        End Set
    End Property

    Private _Water_Water_velocity_in_tube As Double ' [m/s] Wasser Geschwindigkeit im Rohr
    ''' <summary>
    ''' Not derived from Water_Flow_Rate or Heat_Exchanger_Tube_Diameter; both may change without
    ''' this value following.
    ''' </summary>
    Public Property Water_Water_velocity_in_tube() As Double
        Get
            Return Me._Water_Water_velocity_in_tube
        End Get
        Set(ByVal value As Double)
            Me._Water_Water_velocity_in_tube = value
        End Set
    End Property

    Private _Water_Presure_drop_heat_exchanger As Double '[mbar] Druckverlust Wasser
    ''' <summary>
    ''' Separate from the Single SummerLiquidPressureDrop and WinterLiquidPressureDrop; nothing
    ''' copies between the Double and the seasonal values.
    ''' </summary>
    Public Property Water_Presure_drop_heat_exchanger() As Double
        Get
            Return Me._Water_Presure_drop_heat_exchanger
        End Get
        Set(ByVal value As Double)
            Me._Water_Presure_drop_heat_exchanger = value
        End Set
    End Property

    Private _Water_Heat_Transfer_Coefficient As Double '[W/(m2 * K)]	Wasserübergangszahl
    Public Property Water_Heat_Transfer_Coefficient() As Double
        Get
            Return Me._Water_Heat_Transfer_Coefficient
        End Get
        Set(ByVal value As Double)
            Me._Water_Heat_Transfer_Coefficient = value
        End Set
    End Property

    ''' <summary>
    ''' Not summed from Result_TP_sensibel and Result_TP_latent; the three are stored independently,
    ''' so a caller relying on total equals sensible plus latent, e.g. 12.0 and 3.0 beside 15.0,
    ''' must write all three.
    ''' </summary>
    Private _Result_Total_Performence As Double 'Resultate
    'Result_Total_Performence '[kW]	Gesamtleistung
    Public Property Result_Total_Performence() As Double
        Get
            Return Me._Result_Total_Performence
        End Get
        Set(ByVal value As Double)
            Me._Result_Total_Performence = value
        End Set
    End Property

    Private _Result_TP_sensibel As Double ' [kW]	Gesamtleistung
    Public Property Result_TP_sensibel() As Double
        Get
            Return Me._Result_TP_sensibel
        End Get
        Set(ByVal value As Double)
            Me._Result_TP_sensibel = value
        End Set
    End Property

    Private _Result_TP_latent As Double ' [kW]	Gesamtleistung
    Public Property Result_TP_latent() As Double
        Get
            Return Me._Result_TP_latent
        End Get
        Set(ByVal value As Double)
            Me._Result_TP_latent = value
        End Set
    End Property

    Private _Result_Surface_needed As Double ' [m2]	Erforderliche Oberfläche
    ''' <summary>
    ''' Needed and specified surfaces are independent fields; assigning one never changes the other
    ''' or the reserve below.
    ''' </summary>
    Public Property Result_Surface_needed() As Double
        Get
            Return Me._Result_Surface_needed
        End Get
        Set(ByVal value As Double)
            Me._Result_Surface_needed = value
        End Set
    End Property

    Private _Result_Surface_heat_exchanger_specified As Double '[m2]	Spezifizierte Wärmetauschoberfläche
    Public Property Result_Surface_heat_exchanger_specified() As Double
        Get
            Return Me._Result_Surface_heat_exchanger_specified
        End Get
        Set(ByVal value As Double)
            Me._Result_Surface_heat_exchanger_specified = value
        End Set
    End Property

    Private _Result_Reserve As Double ' [%]	Reserve
    ''' <summary>
    ''' Stored as given; the class does not derive it from the two surface values above, so updating
    ''' either surface leaves the reserve unchanged.
    ''' </summary>
    Public Property Result_Reserve() As Double
        Get
            Return Me._Result_Reserve
        End Get
        Set(ByVal value As Double)
            Me._Result_Reserve = value
        End Set
    End Property

    Private _Result_U_value As Double ' [W/(m2*K)]	U-Wert durch Oberfläche des WT Kanals
    Public Property Result_U_value() As Double
        Get
            Return Me._Result_U_value
        End Get
        Set(ByVal value As Double)
            Me._Result_U_value = value
        End Set
    End Property

    Private _Result_Log_temp_diff As Double ' [K]	Log Temperaturdifferenz
    ''' <summary>
    ''' Stored only; no mean temperature difference is computed here from the air and liquid
    ''' temperatures.
    ''' </summary>
    Public Property Result_Log_temp_diff() As Double
        Get
            Return Me._Result_Log_temp_diff
        End Get
        Set(ByVal value As Double)
            Me._Result_Log_temp_diff = value
        End Set
    End Property

    Private _Result_Gesamt_Wirkgrad_WU As Double '[%]	Gesamt Wärmeübertragungswirkgrad
    Public Property Result_Gesamt_Wirkgrad_WU() As Double
        Get
            Return Me._Result_Gesamt_Wirkgrad_WU
        End Get
        Set(ByVal value As Double)
            Me._Result_Gesamt_Wirkgrad_WU = value
        End Set
    End Property

    Private _Heat_Exchanger_Total_Pipes As Double 'Ergebniss Wärmetauscher
    'Heat_Exchanger_Total_Pipes	[]	rows * Siehe Mail 11.12
    Public Property Heat_Exchanger_Total_Pipes() As Double
        Get
            Return Me._Heat_Exchanger_Total_Pipes
        End Get
        Set(ByVal value As Double)
            Me._Heat_Exchanger_Total_Pipes = value
        End Set
    End Property

    Private _Heat_Exchanger_Blind_Pipes As Double 'helper variable for layout purposes
    ''' <summary>
    ''' Independent of Heat_Exchanger_Total_Pipes; nothing subtracts or adds the blind pipes when
    ''' either value changes.
    ''' </summary>
    Public Property Heat_Exchanger_Blind_Pipes() As Double
        Get
            Return Me._Heat_Exchanger_Blind_Pipes
        End Get
        Set(ByVal value As Double)
            Me._Heat_Exchanger_Blind_Pipes = value
        End Set
    End Property

    Private _Heat_Exchanger_Tube_Row_in_Depth As Double ' []	Rohrreihe in Tiefe 
    Public Property Heat_Exchanger_Tube_Row_in_Depth() As Double
        Get
            Return Me._Heat_Exchanger_Tube_Row_in_Depth
        End Get
        Set(ByVal value As Double)
            Me._Heat_Exchanger_Tube_Row_in_Depth = value
        End Set
    End Property

    Private _Heat_Exchanger_Tube_Row_in_Hight As Double '[]	Rohrreihe in Höhe
    Public Property Heat_Exchanger_Tube_Row_in_Hight() As Double
        Get
            Return Me._Heat_Exchanger_Tube_Row_in_Hight
        End Get
        Set(ByVal value As Double)
            Me._Heat_Exchanger_Tube_Row_in_Hight = value
        End Set
    End Property

    Private _Heat_Exchanger_Cirsuts As Double ' [] Zirkuits
    ''' <summary>
    ''' Double and separate from the Integer Circuits input; copying Circuits here widens exactly,
    ''' but converting this back rounds by banker's rounding, e.g. 7.5 becomes 8 and 6.5 becomes 6.
    ''' </summary>
    Public Property Heat_Exchanger_Cirsuts() As Double
        Get
            Return Me._Heat_Exchanger_Cirsuts
        End Get
        Set(ByVal value As Double)
            Me._Heat_Exchanger_Cirsuts = value
        End Set
    End Property

    Private _Heat_Exchanger_Liquid As Double ' Heat_Exchanger_Liquid	[l]	Wasserinhalt
    ''' <summary>
    ''' Liquid content and weight are stored as given and not computed from tube dimensions or pipe
    ''' counts in this class.
    ''' </summary>
    Public Property Heat_Exchanger_Liquid() As Double
        Get
            Return Me._Heat_Exchanger_Liquid
        End Get
        Set(ByVal value As Double)
            Me._Heat_Exchanger_Liquid = value
        End Set
    End Property

    Private _Heat_Exchanger_Weight As Double '[kg]	Gewicht
    Public Property Heat_Exchanger_Weight() As Double
        Get
            Return Me._Heat_Exchanger_Weight
        End Get
        Set(ByVal value As Double)
            Me._Heat_Exchanger_Weight = value
        End Set
    End Property

    Private _Heat_Exchanger_Fin As Double '[mm]	Ganze Rippenlage vom Wärmetauscher
    ''' <summary>
    ''' Separate from the input FinSpacing and Heat_Exchanger_Fin_Thicknesse; none of the three is
    ''' derived from another here.
    ''' </summary>
    Public Property Heat_Exchanger_Fin() As Double
        Get
            Return Me._Heat_Exchanger_Fin
        End Get
        Set(ByVal value As Double)
            Me._Heat_Exchanger_Fin = value
        End Set
    End Property

    Private _Heat_Exchanger_RH As Double '	[mm]	Rastermaße
    ''' <summary>
    ''' The raster and overall-size values are independent Doubles; changing one leaves the others
    ''' as last assigned.
    ''' </summary>
    Public Property Heat_Exchanger_RH() As Double
        Get
            Return Me._Heat_Exchanger_RH
        End Get
        Set(ByVal value As Double)
            Me._Heat_Exchanger_RH = value
        End Set
    End Property

    Private _Heat_Exchanger_GB As Double ' Heat_Exchanger_GB	[mm]	Gesamtbreite
    Public Property Heat_Exchanger_GB() As Double
        Get
            Return Me._Heat_Exchanger_GB
        End Get
        Set(ByVal value As Double)
            Me._Heat_Exchanger_GB = value
        End Set
    End Property

    Private _Heat_Exchanger_RT As Double ' [mm] Rasterteilung mm
    Public Property Heat_Exchanger_RT() As Double
        Get
            Return Me._Heat_Exchanger_RT
        End Get
        Set(ByVal value As Double)
            Me._Heat_Exchanger_RT = value
        End Set
    End Property

    Private _Heat_Exchanger_LH As Double ' [mm] Lage des Wärmetauschers Höhe
    ''' <summary>
    ''' The four position values are stored one by one with no shared origin check, so a move of the
    ''' coil needs each of them rewritten.
    ''' </summary>
    Public Property Heat_Exchanger_LH() As Double
        Get
            Return Me._Heat_Exchanger_LH
        End Get
        Set(ByVal value As Double)
            Me._Heat_Exchanger_LH = value
        End Set
    End Property

    Private _Heat_Exchanger_LB As Double  ' [mm]	Lage des Wärmetauschers Breite
    Public Property Heat_Exchanger_LB() As Double
        Get
            Return Me._Heat_Exchanger_LB
        End Get
        Set(ByVal value As Double)
            Me._Heat_Exchanger_LB = value
        End Set
    End Property

    Private _Heat_Exchanger_LF As Double ' [mm]	Lage des Wärmetauschers Front
    Public Property Heat_Exchanger_LF() As Double
        Get
            Return Me._Heat_Exchanger_LF
        End Get
        Set(ByVal value As Double)
            Me._Heat_Exchanger_LF = value
        End Set
    End Property

    Private _Heat_Exchanger_LT As Double ' [mm]	Lage des Wärmetauschers Tiefe
    Public Property Heat_Exchanger_LT() As Double
        Get
            Return Me._Heat_Exchanger_LT
        End Get
        Set(ByVal value As Double)
            Me._Heat_Exchanger_LT = value
        End Set
    End Property

    Private _Heat_Exchanger_Fin_Thicknesse As Double ' [mm]	Lage Rippendicke
    Public Property Heat_Exchanger_Fin_Thicknesse() As Double
        Get
            Return Me._Heat_Exchanger_Fin_Thicknesse
        End Get
        Set(ByVal value As Double)
            Me._Heat_Exchanger_Fin_Thicknesse = value
        End Set
    End Property

    Private _Heat_Exchanger_Tube_Diameter As Double '	[mm]	Rohraußendurchmesser
    ''' <summary>
    ''' Outer diameter and wall thickness are kept apart and neither is derived from the other or
    ''' from TubeId; any inner size must be worked out by the caller.
    ''' </summary>
    Public Property Heat_Exchanger_Tube_Diameter() As Double
        Get
            Return Me._Heat_Exchanger_Tube_Diameter
        End Get
        Set(ByVal value As Double)
            Me._Heat_Exchanger_Tube_Diameter = value
        End Set
    End Property

    Private _Heat_Exchanger_Tube_Wall_Thickness As Double '  [mm]	Rohrwanddicke
    Public Property Heat_Exchanger_Tube_Wall_Thickness() As Double
        Get
            Return Me._Heat_Exchanger_Tube_Wall_Thickness
        End Get
        Set(ByVal value As Double)
            Me._Heat_Exchanger_Tube_Wall_Thickness = value
        End Set
    End Property

    Private _Heat_Exchanger_Hydraulic_Diameter As Double ' [mm]	Hydraulischer Durchmesser
    ''' <summary>
    ''' Stored as given, not derived from the fin and tube dimensions around it.
    ''' </summary>
    Public Property Heat_Exchanger_Hydraulic_Diameter() As Double
        Get
            Return Me._Heat_Exchanger_Hydraulic_Diameter
        End Get
        Set(ByVal value As Double)
            Me._Heat_Exchanger_Hydraulic_Diameter = value
        End Set
    End Property

    Private _Heat_Exchanger_S1 As Double 'Wärmetauscher Abmessung
    ''' <summary>
    ''' The S, R and K dimensions are independent Doubles; none is computed from the others or from
    ''' the overall sizes, so a layout change needs each updated by the caller.
    ''' </summary>
    Public Property Heat_Exchanger_S1() As Double
        Get
            Return Me._Heat_Exchanger_S1
        End Get
        Set(ByVal value As Double)
            Me._Heat_Exchanger_S1 = value
        End Set
    End Property 'Maß bis erster Kanal

    Private _Heat_Exchanger_S2 As Double ' Wärmetauscher Abmessung
    Public Property Heat_Exchanger_S2() As Double
        Get
            Return Me._Heat_Exchanger_S2
        End Get
        Set(ByVal value As Double)
            Me._Heat_Exchanger_S2 = value
        End Set
    End Property 'Maß bis zur Blindreihe

    Private _Heat_Exchanger_RO As Double 'Wärmetauscher Abmessung
    Public Property Heat_Exchanger_RO() As Double
        Get
            Return Me._Heat_Exchanger_RO
        End Get
        Set(ByVal value As Double)
            Me._Heat_Exchanger_RO = value
        End Set
    End Property 'Maß bis letzte Kanal-Oberkante Rohr

    Private _Heat_Exchanger_RU As Double 'Wärmetauscher Abmessung
    Public Property Heat_Exchanger_RU() As Double
        Get
            Return Me._Heat_Exchanger_RU
        End Get
        Set(ByVal value As Double)
            Me._Heat_Exchanger_RU = value
        End Set
    End Property 'Maß bis letzte Kanal-Unterkante Rohr

    Private _Heat_Exchanger_RV As Double 'Wärmetauscher Abmessung
    Public Property Heat_Exchanger_RV() As Double
        Get
            Return Me._Heat_Exchanger_RV
        End Get
        Set(ByVal value As Double)
            Me._Heat_Exchanger_RV = value
        End Set
    End Property  'Maß bis letzte Kanal-Vorderkante Rohr

    Private _Heat_Exchanger_RN As Double 'Wärmetauscher Abmessung
    Public Property Heat_Exchanger_RN() As Double
        Get
            Return Me._Heat_Exchanger_RN
        End Get
        Set(ByVal value As Double)
            Me._Heat_Exchanger_RN = value
        End Set
    End Property   'Maß bis letzte Kanal-Hinterkante Rohr

    Private _Heat_Exchanger_K As Double ' Wärmetauscher Abmessung
    Public Property Heat_Exchanger_K() As Double
        Get
            Return Me._Heat_Exchanger_K
        End Get
        Set(ByVal value As Double)
            Me._Heat_Exchanger_K = value
        End Set
    End Property  'KVH-Kollektorachse bis Knickstellen Vorderseite/Hinterseite

    Private _Heat_Exchanger_Collector_Wall_Thickness As Double '[mm]	Kollektorwandicke
    ''' <summary>
    ''' Collector wall thickness, outer diameter and axis distance are each set separately; nothing
    ''' checks that the wall is thinner than the diameter allows.
    ''' </summary>
    Public Property Heat_Exchanger_Collector_Wall_Thickness() As Double
        Get
            Return Me._Heat_Exchanger_Collector_Wall_Thickness
        End Get
        Set(ByVal value As Double)
            Me._Heat_Exchanger_Collector_Wall_Thickness = value
        End Set
    End Property

    Private _Heat_Exchanger_AD As Double ' [mm]	Kollektor Außendurchmesser
    Public Property Heat_Exchanger_AD() As Double
        Get
            Return Me._Heat_Exchanger_AD
        End Get
        Set(ByVal value As Double)
            Me._Heat_Exchanger_AD = value
        End Set
    End Property

    Private _Heat_Exchanger_KA As Double '[mm]	Kollektorachse bis Ausgang 
    Public Property Heat_Exchanger_KA() As Double
        Get
            Return Me._Heat_Exchanger_KA
        End Get
        Set(ByVal value As Double)
            Me._Heat_Exchanger_KA = value
        End Set
    End Property

    Private _Heat_Exchanger_Connections As Double ' Heat_Exchanger_Verbindungen/Anschlüsse	Heat_Exchanger_Size
    Public Property Heat_Exchanger_Connections() As Double
        Get
            Return Me._Heat_Exchanger_Connections
        End Get
        Set(ByVal value As Double)
            Me._Heat_Exchanger_Connections = value
        End Set
    End Property
#End Region

#Region "Properties"

    ''' <summary>
    ''' The Status of the calculating run on the coil
    ''' </summary>
    Private _CalculationStatus As Constants.SelectionResult
    ''' <summary>
    ''' Part of IHeatRecoveryUnitComponent, so code holding the coil only through that interface
    ''' reads and writes this same field; the setter accepts any SelectionResult value, including
    ''' one cast from an integer that matches no named member.
    ''' </summary>
    Public Property CalculationStatus() As Constants.SelectionResult Implements IHeatRecoveryUnitComponent.CalculationStatus
        Get
            Return Me._CalculationStatus
        End Get
        Set(ByVal value As Constants.SelectionResult)
            Me._CalculationStatus = value
        End Set
    End Property
    ''' <summary>
    ''' The heat recovery unit this coil belongs to
    ''' </summary>
    Private _HRU As HeatRecoveryUnit
    ''' <summary>
    ''' Also reached through the interface. Because the class is Serializable, an assigned unit is
    ''' written along with the coil by the binary formatter and its type must be serializable too,
    ''' or serialization fails; a back reference from the unit to the coil is handled through the
    ''' formatter's object references.
    ''' </summary>
    Public Property HRU() As HeatRecoveryUnit Implements IHeatRecoveryUnitComponent.HRU
        Get
            Return Me._HRU
        End Get
        Set(ByVal value As HeatRecoveryUnit)
            Me._HRU = value
        End Set
    End Property

#End Region

#Region "Inheritance"

    ''' <summary>
    ''' Takes no arguments and returns nothing, so any outcome of a run has to be read from the
    ''' properties and CalculationStatus after the call.
    ''' </summary>
    Public Sub Calculate() Implements IHeatRecoveryUnitComponent.Calculate

    End Sub


#End Region

End Class
