Option Explicit On
Imports System.ComponentModel
Imports System.Runtime.InteropServices

''' <summary>
''' AutoDual exposes the instance methods to COM clients. Shared members such as the generic
''' GetDescription are not reachable through COM.
''' </summary>
<ComVisible(True)>
<ClassInterface(ClassInterfaceType.AutoDual)>
Public Class Constants
    <ComVisible(True)>
    Public Function StringToEnum(EnumName As String, Value As String, Optional DefaultValue As Object = Nothing) As Object
        Dim EnumType As Type
        EnumType = FindType(EnumName)
        If EnumType Is Nothing Then Return DefaultValue
        Try
            ' The match is case-insensitive. Enum.Parse also accepts numeric strings and
            ' comma-separated names, and a number with no member still parses to that value.
            Return [Enum].Parse(EnumType, Value, True)
        Catch ex As Exception
            Return DefaultValue
        End Try
    End Function

    ''' <summary>Extension to retrieve the Description from the given Enum value.  If no description exists (attribute) then the member name is returned instead.</summary>
    ''' <typeparam name="T">structure</typeparam>
    ''' <param name="enumerationValue">The enumeration value to return the description for.</param>
    ''' <remarks>NOTE:  A enum value type is a structure so the type drabetecer does not have to be a enum (doing so would be a compiler error).</remarks>
    ''' <returns>string.  The attributes description if present, otherwise the member name.</returns>
    Public Shared Function GetDescription(Of T As Structure)(ByVal enumerationValue As T) As String
        ' Sanity checking.
        Dim enumerationValueType As Type = enumerationValue.GetType()
        ' The Structure constraint admits any value type, so the enum check happens at run time.
        If Not enumerationValueType.IsEnum Then
            Throw New ArgumentException(String.Format("EnumerationValue must be of Enum type, instead it is of type {0}.", enumerationValueType.Name), "enumerationValue")
        End If

        'Tricky bit, the ToString method returns the member name from a specific instance, so e.g.
        ' Enum.Days.Monday.ToString()
        ' ... returns "Monday", from this info the description cannot be obtained (unless an attribute value is itself an Enum which has members, etc, etc - over analysing)
        '
        'What follows is a System.Reflection solution based on:
        '  http://www.codeproject.com/KB/cs/enumdescription.aspx
        '  http://www.codeproject.com/KB/cs/enumdescription.aspx?display=PrintAll
        '
        'Loop round the type members finding members that match the instance looking for the description attribute (not based on string comparison of member names)
        Dim entries() As System.Reflection.MemberInfo = enumerationValueType.GetMember(enumerationValue.ToString())
        ' An undefined or combined value's ToString is a number or a comma list. GetMember then
        ' finds nothing, and the fallback returns that text.
        If Not entries Is Nothing AndAlso entries.Length > 0 Then

            Dim attributes() As Object = entries(0).GetCustomAttributes(GetType(DescriptionAttribute), False)
            If Not attributes Is Nothing AndAlso attributes.Length > 0 Then
                ' Assuming just one description attribute, but you can always have more than one from various sources then .ToArray().
                '   Look here for the solution's source article
                '       http://www.codeproject.com/KB/cs/EnumBinding.aspx 
                '   Also from this source, to look and see if there is any string translation
                '       http://www.codeproject.com/Articles/3033/Strings-Data-Binding-and-Enums 
                Return DirectCast(attributes(0), DescriptionAttribute).Description
            End If
        End If

        'Fallback case, just return the string representation from enumerationValue.ToString().
        Return enumerationValue.ToString()
    End Function

    ''' <summary>Extension to retrieve the Description from the given Enum value.  If no description exists (attribute) then the member name is returned instead.</summary>
    ''' <param name="enumerationValue">The enumeration value to return the description for.</param>
    ''' <remarks>NOTE:  A enum value type is a structure so the type drabetecer does not have to be a enum (doing so would be a compiler error).</remarks>
    ''' <returns>string.  The attributes description if present, otherwise the member name.</returns>
    Public Function GetDescription(ByVal enumerationValue As Object) As Object
        ' Sanity checking.
        Dim enumerationValueType As Type = enumerationValue.GetType()
        If Not enumerationValueType.IsEnum Then
            Throw New ArgumentException(String.Format("EnumerationValue must be of Enum type, instead it is of type {0}.", enumerationValueType.Name), "enumerationValue")
        End If

        'Tricky bit, the ToString method returns the member name from a specific instance, so e.g.
        ' Enum.Days.Monday.ToString()
        ' ... returns "Monday", from this info the description cannot be obtained (unless an attribute value is itself an Enum which has members, etc, etc - over analysing)
        '
        'What follows is a System.Reflection solution based on:
        '  http://www.codeproject.com/KB/cs/enumdescription.aspx
        '  http://www.codeproject.com/KB/cs/enumdescription.aspx?display=PrintAll
        '
        'Loop round the type members finding members that match the instance looking for the description attribute (not based on string comparison of member names)
        Dim entries() As System.Reflection.MemberInfo = enumerationValueType.GetMember(enumerationValue.ToString())
        If Not entries Is Nothing AndAlso entries.Length > 0 Then

            Dim attributes() As Object = entries(0).GetCustomAttributes(GetType(DescriptionAttribute), False)
            If Not attributes Is Nothing AndAlso attributes.Length > 0 Then
                ' Assuming just one description attribute, but you can always have more than one from various sources then .ToArray().
                '   Look here for the solution's source article
                '       http://www.codeproject.com/KB/cs/EnumBinding.aspx 
                '   Also from this source, to look and see if there is any string translation
                '       http://www.codeproject.com/Articles/3033/Strings-Data-Binding-and-Enums 
                Return DirectCast(attributes(0), DescriptionAttribute).Description
            End If
        End If

        'Fallback case, just return the string representation from enumerationValue.ToString().
        Return enumerationValue.ToString()
    End Function

    ''' <summary>Look up a <see cref="Type"/> by name.</summary>
    ''' <param name="fullName">The full name of the <see cref="Type"/></param>
    ''' <returns>The type.</returns>
    ''' <remarks>This will search all loaded assemblies.</remarks>
    Private Function FindType(ByVal fullName As String) As Type

        ' Let's check nested types first
        Dim foundType As Type = Me.GetType().GetNestedTypes().FirstOrDefault(Function(t) t.Name.Equals(fullName) OrElse t.FullName.Equals(fullName))
        If foundType Is Nothing Then

            ' Now search all assemblies for the full name and get the first match
            Dim AllAssemblies = AppDomain.CurrentDomain.GetAssemblies()
            Dim AllTypes = AllAssemblies.SelectMany(Function(a) LoadableTypes(a))
            ' The first match need not be an enum; Enum.Parse then throws and StringToEnum returns
            ' its default.
            foundType = AllTypes.FirstOrDefault(Function(t) t.FullName.Equals(fullName))
        End If
        Return foundType
    End Function

    ''' <summary>Returns the types of an assembly that can be loaded.</summary>
    Private Shared Function LoadableTypes(ByVal a As System.Reflection.Assembly) As IEnumerable(Of Type)
        Try
            Return a.GetTypes()
        Catch ex As System.Reflection.ReflectionTypeLoadException
            Return ex.Types.Where(Function(t) t IsNot Nothing)
        End Try
    End Function

    Public Enum AMCAType
        None = 0
        Air = 1
        SoundAir = 2
        SoundAirFeg = 3
        AirFeg = 4
        SoundAirFei = 5
    End Enum
    Public Enum AttenuatorType
        Rectangular = 1
        Cicular = 2
        Circular = Cicular
    End Enum
    Public Enum BearingLoad
        beAutomatic = -1
        beLight = 0
        beMedium = 1
        beHeavy = 2
        ''' <summary>
        ''' 3 has no member here, so beExtra is 4, not 3.
        ''' </summary>
        beExtra = 4
        Light = beLight
        Low = beLight
        Medium = beMedium
        Heavy = beHeavy
        Extra = beExtra
        NotApplied = 5
        NA = NotApplied
    End Enum
    Public Enum BlowerType
        [Undefined]
        [SWSI_FC]
        [SWSI_BC]
        ''' <summary>
        ''' This explicit 4 makes the DWDI members 5, 6 and 7, and 3 has no member. Inserting a
        ''' member above this one shifts earlier values only.
        ''' </summary>
        [SWSI_AF] = 4
        [DWDI_FC]
        [DWDI_BC]
        [DWDI_AF]
    End Enum
    ''' <summary>
    ''' Values to determine the style of Chart.
    ''' <para>0 - Pressure.</para>
    ''' <para>1 - Power.</para>
    ''' <para>2 - Efficiency.</para>
    ''' <para>3 - Combined.</para>
    ''' </summary>
    Public Enum ChartType
        Pressure = 0
        Power = 1
        Efficiency = 2
        Combined = 3
        CombinedSeperatePanes = 4
        MultiSpeed = 5
        CombinedSeperatePanes4 = 6
        SFP = 7
        Current = 8
        InputPower = 9
        RPM = 10
        SoundSpectrumUnit = 11
        SoundSpectrumType = 12
        SoundSpectrumUnitLine = 13
        SoundSpectrumTypeLine = 14
        SoundVolumeFlow = 15
        SoundSpectrumCustom = 16
        Damper = 17
        Stall = 18
        Capacity = 19
        TotalPressure = 20
        TotalEfficiency = 21
        ''' <summary>
        ''' Declared last but has value -1; every other value follows its explicit number.
        ''' </summary>
        Unspecified = -1
        Volume = Pressure
        TPT_WOV = Combined
        STP_WOV = CombinedSeperatePanes
        OEMEurope = MultiSpeed
        MultiSpeedLine = MultiSpeed
        Shading = MultiSpeed
        P_Combined = Power
        SFP_C = SFP
        PowerVsRPM = RPM
        SpectrumPerUnit = SoundSpectrumUnit
        SpectrumPerType = SoundSpectrumType
        CustomSpectrum = SoundSpectrumCustom
        Design = 22
        PressureVolumePower
        ResultingCurve
        SoundPower
        SPL
        SpeedList
        CombinedLeftAxis
        CombinedSinglePane
        ChartDBA
        ChartNR
        ChartDBAOptimized
        ChartNROptimized
        SoundLevel
        SoundLevelBar
        SoundVector
        SoundVectorBar
        ThirdOctaveSpectrumPerUnit
        ThirdOctaveSpectrumPerType
        SpectrumFilter
        SpectrumFilterdBA
        SpectrumInAndOutlet
        SpectrumInAndOutletdBA
        CustomCombinedSpectrums
    End Enum
    Public Enum DensityUnit
        duKgM3
        duLbFt3
        kg_m3 = duKgM3
        CubicMetres = duKgM3
    End Enum
    Public Enum DistanceUnit
        duNone = -1
        duM
        duFT
        duMM
        duINCH
        m = duM
    End Enum
    Public Enum DriveLossType
        DrabetecEquation = 0
        DrabetecCurve = 1
        ''' <summary>
        ''' 2 has no member.
        ''' </summary>
        AMCA208VBelt = 3
        AMCA208SynchronousBelt = 4
    End Enum
    Public Enum DriveType
        None = -2
        Undefined = -1
        Belt = 0
        Direct = 1
        DirectInverter = 2
        Coupling = 3
        Bare_Shaft
    End Enum
    Public Enum DuctType
        UnlinedStaightDuct = 0
        _90DegreeBend = 1
    End Enum
    Public Enum ERPCompliance
        Undefined = -1
        ''' <summary>
        ''' The values are the regulation years, not a sequence.
        ''' </summary>
        Regulation2013 = 2013
        Regulation2015 = 2015
    End Enum
    Public Enum EnergyCalculationPowerType
        Automatic = 0
        AbsorbedPower = 1
        MotorRating = 2
        FullLoadCurrent = 3
        InputPower = 4
        LowPowerOverride = AbsorbedPower
    End Enum
    Public Enum FanArrangement
        faBare
        faSet
        Bare = faBare
        BareShaft = faBare
        [Set] = faSet
        BeltOrCoupling = faSet
    End Enum
    Public Enum FanCasing
        fcShort
        fcLong
        fcMedium
        fcPlate
        fcNone = -1
    End Enum
    Public Enum FanGroup
        fgCentrifugal
        fgPlenum
    End Enum
    Public Enum FanHanding
        fhCW90
        fhCW180
        fhCW270
        fhCW360
        fhCCW90
        fhCCW180
        fhCCW270
        fhCCW360
        fhNone
        ''' <summary>
        ''' fhNone is 8, so fhCW0 is 9 and fhCCW0 is 10. Reordering the list changes every value
        ''' after the change.
        ''' </summary>
        fhCW0
        fhCCW0
        CW90 = fhCW90
        CW180 = fhCW180
        CW270 = fhCW270
        CW360 = fhCW360
        CCW90 = fhCCW90
        CCW180 = fhCCW180
        CCW270 = fhCCW270
        CCW360 = fhCCW360
        Clockwise90 = fhCW90
        Clockwise180 = fhCW180
        Clockwise270 = fhCW270
        Clockwise360 = fhCW360
        CounterClockwise90 = fhCCW90
        CounterClockwise180 = fhCCW180
        CounterClockwise270 = fhCCW270
        CounterClockwise360 = fhCCW360
        InVerticalOutHorizontal = 11
        InHorizontalOutVertical
        UpBlastHorizontal
        DownBlastHorizontal
        DiffuserHorizontal
        InletAxialAndDischargeHorizontal
        InletHorizontalAndDischargeAxial
    End Enum
    '   Fan Installation Connection Types.
    Public Enum FanInstallationConnection
        itA_FIFO
        itB_FIDO
        itC_DIFO
        itD_DIDO
    End Enum
    ''' <summary>
    ''' Axial
    ''' Centrifugal
    ''' Plenum
    ''' Plug
    ''' Box
    ''' Inline
    ''' Roof
    ''' </summary>
    Public Enum FanType
        ftAxial
        ftCentrifugal
        ftPlenum
        ftPlug
        ftBox
        ftInline
        ftRoof
        ftUndefined = -1
        Axial = ftAxial
        Centrifugal = ftCentrifugal
        RoofExtract = ftRoof
        CabinetFan = ftBox
        Mixed = 7
        AxialTurbo
        Jet
        TubeAxial
        VaneAxial
        Propeller
        CentriaxFan
    End Enum
    Public Enum FilterState
        Undefined
        Clean
        MidLife
        Dirty
    End Enum
    Public Enum ForceUnit
        <Description("N")> Newton
        <Description("lbf")> PoundForce
    End Enum
    Public Enum FormOfRunning
        frDefault
        frA
        frB
        frAB
        frAU
        frAD
        frBU
        frBD
    End Enum
    Public Enum Hertz
        [Undefined] = -1
        ''' <summary>
        ''' HertzAny takes 0 from its position after -1, while DirectCurrent is 3.
        ''' </summary>
        [HertzAny]
        [Hertz50] = 50
        [Hertz60] = 60
        [DirectCurrent] = 3
    End Enum
    '   Installation Type.
    Public Enum InstallationType
        NA
        A
        B 'NEBB- Free Inlet, Ducted Outlet
        C 'NEBB- Ducted Inlet, Ducted Outlet
        D 'NEBB- Ducted Inlet, Free Outlet
        Direct_Without_Casing = A
        Motor_In_Airstream = 5
    End Enum
    Public Enum InterceptionType
        itConstantSystem
        itConstantVolume
        itConstantPressure
        itVolumePressureRange
        OutOfPressureRange = 4
    End Enum
    Public Enum InterpolationType
        PitchAngleNone
        PitchAngleLinear
        PitchAngleSystemCurve
        GeneralCurveSolve
        None = PitchAngleNone
        Angle = PitchAngleLinear
    End Enum
    Public Enum KFactorPolyType
        Velocity
        m3s
        m3h
        Constant
    End Enum
    Public Enum LabelAlignment
        First
        Middle
        Last
    End Enum
    Public Enum MinStyle
        msSC
        msT
        msX
        msZ
        msPD
        msPT
        msPU
    End Enum
    Public Enum MotorEfficiency
        Undefined = 0
        IE1 = 1
        IE2 = 2
        IE3 = 3
        IE4 = 4
        IE5 = 5
    End Enum
    Public Enum MotorLossType
        AMCA208MotorLoss
        IEEE112_MethodB = AMCA208MotorLoss
    End Enum
    Public Enum MotorPosition
        ''' <summary>
        ''' mpW through mpPf follow on as 2 to 9, and mpNone is 0.
        ''' </summary>
        mpZ = 1
        mpW
        mpV
        mpD
        mpX
        mpY
        mpPw
        mpPz
        mpPf
        mpNone = 0
        Z = mpZ
        W = mpW
        RightExtension = mpZ
        LeftExtension = mpW
        Top = 10
        Underslung
        Integrated
        BottomLeft
    End Enum
    Public Enum MotorType
        [mtUndefined]
        [mtAC]
        [mtEC]
        [mtPM]
    End Enum
    Public Enum OutletType
        InFreeSpace = 1
        FlushWithSurface = 2
        JunctionOf2Surfaces = 3
        JunctionOf3Surfaces = 4
    End Enum
    Public Enum PlenumChamberSize
        pdDefault
        pdUserDefined
    End Enum
    Public Enum PlenumOutletSize
        poDefault
        poUserDefined
    End Enum
    Public Enum PlenumType
        dtTBelt
        dtDDirect
        dtUBelt
    End Enum
    Public Enum PowerUnit

        puNONE = -1
        ''' <summary>
        ''' pukW is 0. Its attribute makes SignificantFiguresAttribute.Apply round kW to 3 figures.
        ''' </summary>
        <Constants.SignificantFigures(3)> pukW
        puHP
        puW
        puCV
        <Constants.SignificantFigures(3)> kW = pukW
    End Enum
    Public Enum PressureBasis
        pbDischarge
        pbSuction
        Outlet = pbDischarge
        Inlet = pbSuction
        InletStaticPressure = pbSuction
    End Enum
    Public Enum PressureType
        ptUndefined = -1
        ''' <summary>
        ''' ptStaticStatic and ptStatic share 0, ptTotalTotal and ptTotal share 1, and ptTotalStatic
        ''' is 2. For a shared value, ToString and GetDescription may return either name.
        ''' </summary>
        ptStaticStatic
        ptStatic = 0
        ptTotalTotal
        ptTotal = 1
        ptTotalStatic
        [Static] = ptStatic
        Total = ptTotal
        FanTotalPressure = ptTotal
        NotSpecified = ptUndefined
        Both = 3
    End Enum
    Public Enum PressureUnit
        puNONE = -1
        ''' <summary>
        ''' puPa rounds to whole pascals and puKPa to one place. The other units carry no
        ''' RoundedAttribute.
        ''' </summary>
        <Rounded(0)> puPa
        puNm2
        puMMwg
        puInwg
        puMbar
        <Rounded(1)> puKPa
        puMMHg
        puInHg
        pummCE
        puKgFm2
        puM
        puBar
        <Rounded(0)> Pa = puPa
        <Rounded(0)> Pascal = puPa
    End Enum
    Public Enum PumpType
        ftGeneric = -1
        ''' <summary>
        ''' ftGeneric is -1, so ftAxial is 0.
        ''' </summary>
        ftAxial
        ftCentrifugal
        ftScrew
        ftGear
        ftEducatorJet
    End Enum
    Public Enum RatingType
        IEC
        NEMA
    End Enum
    Public Enum RotationalSpeed
        RPM
    End Enum
    Public Enum SFPUnit
        <Constants.SignificantFigures(3)> Wls
        <Constants.SignificantFigures(3)> Wm3s
        kWm3h
        kWm3s
    End Enum
    Public Enum ScaleType
        Linear = 0
        Logrithmic
        Normal = Linear
        Metric = 2
    End Enum
    Public Enum SelectionResult
        Unselected
        Selected
        Success = Selected
        OK = Selected
        Selecting = 2
    End Enum
    Public Enum SelectionType
        None = 0
        FixedSpeedAbove = 1
        FixedSpeedBelow = 2
        FixedSpeedPitchSpecified = 3
        FixedSpeedIndexSpecified = 13
        VariableSpeedHighestEfficiency = 10
        ''' <summary>
        ''' VariableSpeedMinimumPitch and VariableSpeed are both 11, so the name read back for 11
        ''' may be either one. The values do not follow declaration order.
        ''' </summary>
        VariableSpeedMinimumPitch = 11
        VariableSpeed = 11
        VariableSpeedPitchSpecified = 12
        VariableSpeedIndexSpecified = 14
        FixedSpeedNearest = 4
        FixedSpeedMaximum = 5
        FixedSpeedMinimum = 6
        FixedSpeedAboveAndBelow = 15
        UserDefined = FixedSpeedAbove
        SpecifySpeed = FixedSpeedAbove
        Optimized = VariableSpeedHighestEfficiency
        BruteSelect = VariableSpeed
    End Enum
    Public Enum SoundType
        stNone = -1
        stInlet
        stOutlet
        stBreakout
        stNCLevel
        None = stNone
        Inlet = stInlet
        Outlet = stOutlet
        Breakout = stBreakout
    End Enum
    Public Enum SoundUnit
        None = -1
        SoundPowerLw
        SoundPowerLwA
        SoundPressureLp
        SoundPressureLpA
        BreakOutLw
        BreakOutLwA
        BreakOutLpA
        dBA = SoundPowerLwA
        Lw_freejet = 7
        Lp_freejet
        Sv_freejet
    End Enum
    Public Enum Stage
        Suction = 0
        Discharge = 1
    End Enum
    Public Enum SubDuctType
        Rectangular
        RoundandRigidWalled
        MitreBend_LinedAfter
        MitreBend_LinedBefore
        MitreBend_Lined
        MitreBend_Unlined
        RadiusedBend
    End Enum
    Public Enum SymbolType
        Square
        Diamond
        Triangle
        Circle
        XCross 'Draw an X
        Plus
        Star
        TriangleDown
        HDash
        VDash
        ''' <summary>
        ''' UserDefined is 10, so Default is 11 and None is 12.
        ''' </summary>
        UserDefined = 10
        [Default]
        None
    End Enum
    Public Enum TemperatureUnit
        <Rounded(1)> DegreeC
        DegreeF
        DegreeR
        Kelvin
        <Rounded(1)> C = DegreeC
        F = DegreeF
    End Enum
    ''' <summary>
    ''' Describes the unit in which tip clearance is expressed.
    ''' </summary>
    Public Enum TipClearanceUnit
        <Description("%")> Percentage
        <Description("in")> Inches
        <Description("mm")> Millimeters
    End Enum
    Public Enum VelocityUnit
        <Constants.SignificantFigures(3)> vuMS
        vuFTM
        <Constants.SignificantFigures(3)> MeterPerSecond = vuMS
    End Enum
    Public Enum VolumeType
        vtUndefined = -1
        vtActual = 0
        vtNormalDIN
        vtNormalISO
        vtStandard
        Actual = vtActual
        Total = vtActual
        Free = vtActual
    End Enum
    '   Volume Units (Excludes all mass flow units).
    Public Enum VolumeUnit
        vuNONE = -1
        <Constants.SignificantFigures(3)> vuM3S
        <Constants.SignificantFigures(3)> vuM3H
        <Constants.SignificantFigures(3)> vuLS 'm^3/s,m^3/h,l/s,cfm
        '   NOTE - When adding new units also put them into ConvertMassFlowToVolumeFlow and ConvertVolumeFlowToMassFlow
        vuCFM
        ''' <summary>
        ''' vuKGS and vuKGH are mass flow units with values 4 and 5.
        ''' </summary>
        vuKGS
        vuKGH
        vuM3M
        vuLM
        vuGPM
        vuUSGPM
        vuLH
        <Constants.SignificantFigures(3)> m3s = vuM3S
        <Constants.SignificantFigures(3)> Cubic_Metres_Per_Second = vuM3S
    End Enum
    Public Enum Weight
        [KG]
        [G]
        [LB]
        [OZ]
    End Enum

    ''' <summary>
    ''' The constructor takes Object and converts with CInt. A non-numeric argument throws, and a
    ''' fraction is rounded to the nearest even integer.
    ''' </summary>
    <AttributeUsage(AttributeTargets.Field)>
    Public Class SignificantFiguresAttribute
        Inherits Attribute

        Public Sub New(ByVal Figures As Object)
            Me.Figures = CInt(Figures)
        End Sub

        Private _Figures As Integer
        Public Property Figures As Integer
            Get
                Return _Figures
            End Get
            Set(value As Integer)
                _Figures = value
            End Set
        End Property

        Public Function Apply(ByVal value As Double) As Double
            ' With 3 figures the cut-off is 0.001, so 0.0004 returns 0. Every negative value is
            ' below the cut-off and also returns 0.
            If value < 0.1 ^ Figures Then
                Return 0
            Else
                Return DoubleExtensions.RoundToSignificantDigits(value, Figures)
            End If
        End Function
    End Class

    <AttributeUsage(AttributeTargets.Field)>
    Public Class RoundedAttribute
        Inherits Attribute

        Public Sub New(ByVal Places As Object)
            Me.Places = CInt(Places)
        End Sub

        Private _Places As Integer
        Public Property Places As Integer
            Get
                Return _Places
            End Get
            Set(value As Integer)
                _Places = value
            End Set
        End Property

        Public Function Apply(ByVal value As Double) As Double
            ' Math.Round uses round-half-to-even by default, so 2.5 with 0 places gives 2.
            Return Math.Round(value, Places)
        End Function
    End Class
End Class
