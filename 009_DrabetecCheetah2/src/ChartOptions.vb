' Holds the settings for drawing a chart: size, scale, curve visibility flags, colours, dash
' lengths, axis text, label alignment, heatmap legend layout, and lists of speeds and per-class
' styling. It has no behaviour beyond storage and copying. The constructor is empty, so every
' default comes from the field initializers, which run in declaration order. Clone makes an
' independent deep copy by running the whole object through a binary serialize and deserialize
' round trip. Nested lists, FanClassInformation entries, CurveChartOptions instances and any
' palette bitmap are duplicated in that copy rather than shared with the original.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Runtime.Serialization
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Xml.Serialization
Imports System.IO

''' <summary>
''' Clone depends on this attribute. BinaryFormatter throws a SerializationException if any type
''' reachable from these fields is not itself serializable. That covers Accessory,
''' CurveChartOptions, SoundSpectrum and the nested FanClassInformation, so a new field of a
''' non-serializable type breaks Clone at runtime.
''' </summary>
<Serializable()>
Public Class ChartOptions
    Implements ICloneable

    '==================================================
    ' Replace region for structural changes to Chart Options.
    ' Needs to define all properties.
    Public Sub New()

    End Sub

#Region "CloneCode"

    ''' <summary>
    ''' Returns Object to satisfy ICloneable, so callers cast the result back to ChartOptions. The
    ''' copy is deep: if the copy appends to SpeedList, the original list keeps its old count.
    ''' </summary>
    Public Function Clone() As Object Implements System.ICloneable.Clone

        ' Disposing the stream at the end of the Using block is harmless to the result.
        ' Deserialize has already built a fully independent object graph by the time Return runs.
        Using stream As MemoryStream = New MemoryStream()

            ' Passing Nothing means no surrogate selector, so each type uses its default or custom
            ' serialization. The Clone context state is only visible to types that inspect the
            ' StreamingContext in serialization callbacks or ISerializable constructors.
            Dim formatter As BinaryFormatter = New BinaryFormatter(Nothing, New StreamingContext(StreamingContextStates.Clone))

            ' Serializes fields, public and private, including the backing fields of the
            ' properties at the end of the class. No property getter or setter runs during
            ' cloning.
            formatter.Serialize(stream, Me)

            ' Rewinding is required. After Serialize the position sits at the end of the written
            ' data, and Deserialize would fail to find any data to read.
            stream.Seek(0, SeekOrigin.Begin)

            ' Objects referenced twice within this graph are still shared with each other in the
            ' copy, but none is shared with the original.
            Return formatter.Deserialize(stream)

        End Using

    End Function

#End Region
#Region "Public Properties"

    ' Not sure why these include chart size members of the "options"?
    Public Width As Integer
    Public Height As Integer
    ''' <summary>
    ''' Has no initializer, so a new instance starts at the enum member whose value is zero.
    ''' </summary>
    Public ChartType As Constants.ChartType
    Public ScaleType As Constants.ScaleType = Constants.ScaleType.Linear
    Public Smooth As Boolean = True
    Public ScaleChart As Boolean = False
    Public FontSize As Integer = 11
    Public MinSpace As Integer = 60 'default
    Public MinSpaceRight As Integer = 0

    ' Do these belong here or in the Fan object? Both.
    ' They are stored as part of the chart options for the user. 
    ' Saving a box region with chart settings for example
    ' They can be replaced by the selected fan classes information as part of selection process.
    Public SpeedList As New List(Of Integer)
    ''' <summary>
    ''' Lists are created by their initializers, so a fresh instance has empty, never Nothing,
    ''' lists. Clone keeps them as separate empty or filled lists.
    ''' </summary>
    Public OverrideSpeedList As List(Of Integer) = New List(Of Integer)
    Public OverrideDensityList As List(Of Double) = New List(Of Double)
    ''' <summary>
    ''' One entry per fan class, each carrying its own label, speeds, power and colour. The list
    ''' starts empty.
    ''' </summary>
    Public ClassSpeeds As New List(Of FanClassInformation)
    Public PowerList As New List(Of Double)
    Public EfficiencyList As New List(Of Double)
    Public SoundList As New List(Of Double)

    ' Use these settings to style a chart
    <SerializableAttribute()>
    Public Class FanClassInformation

        'not sure this property should be defined in here
        Public FanClassId = 0

        ''' <summary>
        ''' String fields default to empty text rather than Nothing, so code reading Label gets a
        ''' value without a null check.
        ''' </summary>
        Public Label As String = ""
        Public TipSpeed As Integer = 0
        Public RPM As Integer = 0
        Public Power As Integer = 0
        ''' <summary>
        ''' Alpha 0 makes the default colour fully transparent until a real colour is assigned.
        ''' </summary>
        Public Color As Color = Drawing.Color.FromArgb(0, 255, 255, 255)

    End Class

    'props for Border
    Public BorderShape As Integer
    Public BorderPadding As Single

    Public UseFanChartOptions As Boolean = False

    ' Sound
    Public CustomSoundSpectrums As New List(Of SoundSpectrum)
    Public CustomLabelYAxisForSoundType As String
    Public CustomLabelY2AxisForSoundType As String
    Public CustomLabelXAxisForSoundType As String
    ' Controls which series are displayed when the outer DataGridView of sound values is used. 
    ' Must set to false when using the fan plot.  Set to true when default behaviour is required.
    Public ShowLegendKeys As Boolean = True
    Public ShowBaseColour As Boolean = False

    Public HidePressureCurveBelowZero As Boolean = True
    Public UseMaximumVolumeForFullShadeMaxWov As Boolean = False

    ' new sound settings to turn off static and max speed curves
    Public ShowMultiSpeedCurveReference As Boolean = True

    ''' <summary>
    ''' Has no initializer, so it starts at 0.0.
    ''' </summary>
    Public CutAtMaximumVolume As Double

    Public HeatmapInterpolationUseEfficiency As Boolean = True ' used to not interpolate pressure values when efficiency is missing on heatmaps

    ''' <summary>
    ''' Nullable, so Nothing is distinct from 0. Nothing means no index is set, while 0 would point
    ''' at the first entry.
    ''' </summary>
    Public DutyPointIndex As Integer? = Nothing
    Public InterpolatedCurveIds As List(Of Double) = New List(Of Double)

    Public LabelsLocationPercent As Integer = 5

    Public SoundVolumeFlowUnit As String = ""
    Public SoundVolumeFlowTitle As String = ""
    Public DrawSoundVolumeCurve As Boolean = False
    Public ShowSoundVolumeDutyPoint As Boolean = False

    Public SoundVolumeLabel As String = ""

    Public LegendColorBlockCombined As Boolean = False 'setting to tell that the legend is using color code instead of pitch angles

    Public ShowOverallSoundSpectrum As Boolean = False
    Public ShowMaximumSpeedCurve As Boolean = False

    Public AllowPerformAutoScale As Boolean = True

    ' combined
    Public CustomCombinedPaneList As New List(Of Constants.ChartType)
    Public CustomCombinedProportions As New List(Of Single)
    Public CustomTextLabel As String
    Public CustomTextHorizontalPosition As Integer
    Public CustomTextVerticalPosition As Integer

    ''' <summary>
    ''' Both nested option objects start as Nothing. When set, Clone copies them deeply along with
    ''' the rest of the graph.
    ''' </summary>
    Public PowerCurveChartOptions As CurveChartOptions = Nothing
    Public SoundVolumeCurveChartOptions As CurveChartOptions = Nothing

    Public ColorVolumePressureRangeLines As Color = Color.FromArgb(0, 0, 0)
    ''' <summary>
    ''' Alpha 128 of 255 gives a roughly half-transparent fill. The matching line colour above is
    ''' fully opaque black.
    ''' </summary>
    Public ColorVolumePressureRangeFill As Color = Color.FromArgb(128, 145, 235, 90)

    Public Test As Accessory
    Public ColorPressure As Color = Color.FromArgb(255, 116, 192, 211)
    Public ColorPower As Color = Color.FromArgb(255, 0, 255, 0)
    Public ColorInputPower As Color = Color.FromArgb(255, 0, 255, 0)
    Public ColorEfficiency As Color = Color.FromArgb(255, 255, 0, 0)
    Public ColorDynamic As Color = Color.FromArgb(255, 0, 0, 255)
    Public ColorSystem As Color = Color.FromArgb(255, 0, 0, 255)
    Public ColorSound As Color = Color.FromArgb(255, 0, 0, 255)
    Public ColorSFP As Color = Color.FromArgb(255, 0, 0, 255)
    Public ColorRPM As Color = Color.FromArgb(255, 0, 0, 255)
    Public ColorWOV As Color = Color.FromArgb(255, 0, 0, 255)
    Public ColorMaxSpeed As Color = Drawing.Color.Pink
    ''' <summary>
    ''' This and the next colour use alpha 0, so they are transparent by default.
    ''' </summary>
    Public ColorSelected As Color = Color.FromArgb(0, 255, 255, 255)
    Public ColorDutyPointSelected As Color = Color.FromArgb(0, 255, 255, 255)
    ''' <summary>
    ''' Initialized from ColorSystem, which works only because ColorSystem is declared earlier and
    ''' is therefore already set when this initializer runs. Color is a structure, so this takes a
    ''' copy of the opaque blue value. Later changes to ColorSystem do not carry over to this field.
    ''' </summary>
    Public ColorDutyPointRequested As Color = ColorSystem
    Public ColorXAxis As Color = Color.FromArgb(0, 0, 0)
    Public ColorYAxis As Color = Color.FromArgb(0, 0, 0)
    Public ColorY2Axis As Color = Color.FromArgb(0, 0, 0)
    Public ColorYAdditionalAxis As Color = Color.FromArgb(0, 0, 0)
    Public ColorXAxisFont As Color = Color.FromArgb(0, 0, 0)
    Public ColorYAxisFont As Color = Color.FromArgb(0, 0, 0)
    Public ColorY2AxisFont As Color = Color.FromArgb(0, 0, 0)
    Public ColorYAdditionalAxisFont As Color = Color.FromArgb(0, 0, 0)
    Public ColorAxisBorder As Color = Color.FromArgb(0, 0, 0)
    Public ColorXAxisMajorGrid As Color = Color.FromArgb(0, 0, 0)
    Public ColorYAxisMajorGrid As Color = Color.FromArgb(0, 0, 0)
    Public ColorY2AxisMajorGrid As Color = Color.FromArgb(0, 0, 0)
    Public ColorYAdditionalAxisMajorGrid As Color = Color.FromArgb(0, 0, 0)
    Public ColorXAxisMajorTic As Color = Color.FromArgb(0, 0, 0)
    Public ColorYAxisMajorTic As Color = Color.FromArgb(0, 0, 0)
    Public ColorY2AxisMajorTic As Color = Color.FromArgb(0, 0, 0)
    Public ColorYAdditionalAxisMajorTic As Color = Color.FromArgb(0, 0, 0)
    Public ColorXAxisMinorTic As Color = Color.FromArgb(0, 0, 0)
    Public ColorYAxisMinorTic As Color = Color.FromArgb(0, 0, 0)
    Public ColorY2AxisMinorTic As Color = Color.FromArgb(0, 0, 0)
    Public ColorYAdditionalAxisMinorTic As Color = Color.FromArgb(0, 0, 0)
    Public LineStyleSystem As DashStyle = DashStyle.Solid

    Public ColorSpectrumLw As Color = Color.Red
    Public ColorSpectrumLwA As Color = Color.Blue
    Public ColorSpectrumLpA As Color = Color.Green
    Public ColorRPMLabels As Color = Color.FromArgb(0, 0, 0)

    ''' <summary>
    ''' XML and SOAP serializers skip this field. A document written that way does not carry it, and
    ''' on reload it gets this default from the initializer. Clone still copies it, because
    ''' BinaryFormatter ignores these attributes.
    ''' </summary>
    <XmlIgnoreAttribute(), SoapIgnoreAttribute()>
    Public ShadedAreaColor As Color = Color.FromArgb(255, 220, 220, 220)

    ''' <summary>
    ''' Same exclusion as ShadedAreaColor above. Its default has alpha 0, so it is fully transparent
    ''' unless changed.
    ''' </summary>
    <XmlIgnoreAttribute(), SoapIgnoreAttribute()>
    Public ShadedFullAreaColor As Color = Color.FromArgb(0, 255, 255, 255)

    Public ChartFillVisible As Boolean = True

    Public LineWidth As Integer = 1
    Public SelectedLineWidth As Integer = 1
    Public SystemCurveLineWidth As Integer = 1
    ''' <summary>
    ''' Dash lengths come in on and off pairs for each line kind. For example, 10 and 10 give equal
    ''' dashes and gaps, while the grid pair of 1 and 5 gives short dots with wide gaps.
    ''' </summary>
    Public DashOnWOV As Integer = 10
    Public DashOffWOV As Integer = 10
    Public DashOn2Speed As Integer = 3
    Public DashOff2Speed As Integer = 3
    Public DashOnAdditionalSpeed As Integer = 3
    Public DashOffAdditionalSpeed As Integer = 3
    Public DashOnGrid As Integer = 1
    Public DashOffGrid As Integer = 5
    Public WOVCurveStyle As Integer = 5
    Public WOVLineWidth As Integer = 2
    Public AdditionalSpeedCurveStyle As Integer = 0 '(DashStyle.Solid)


    ' Label Options
    Public SymbolPressure As Constants.SymbolType = Constants.SymbolType.Default
    Public SymbolPower As Constants.SymbolType = Constants.SymbolType.Default
    Public SymbolEfficiency As Constants.SymbolType = Constants.SymbolType.Default
    Public SymbolSize As Integer = 10
    ''' <summary>
    ''' Efficiency defaults to a concrete pressure type, while PressureType below starts as
    ''' undefined. The two are set independently.
    ''' </summary>
    Public EfficiencyType As Constants.PressureType = Constants.PressureType.ptStaticStatic
    Public PressureType As Constants.PressureType = Constants.PressureType.ptUndefined
    Public EfficiencyInputPower As Boolean = False
    Public PowerUnit As Constants.PowerUnit = Constants.PowerUnit.pukW
    Public Font As String = "Tahoma"
    Public Title As String = String.Empty
    Public TitleSize As Integer = 16

    Public FillDutyPointWithColor As Boolean = False
    ' like the DescriptionLabel, may need to fall back to text.
    ' should move labelAlignment into the base class of LabelInfo 
    Public SelectedLabelAlignment As Constants.LabelAlignment = Constants.LabelAlignment.Last
    Public LabelAlignment As Constants.LabelAlignment = Constants.LabelAlignment.Last ' seems like base class of "label" does not define this yet.

    Public SelectedLabelBorderWidth As Integer = 0
    Public LabelBorderWidth As Integer = 0


    Public UseRandomColoursForCompare As Boolean = True
    Public UseNumbersInsteadOfDescriptionForComparison As Boolean = False

    Public UseSeparatePaneEfficiencyCurve = False
    Public PowerLabelAlignment As StringAlignment = StringAlignment.Near
    Public SoundLabelAlignment As StringAlignment = StringAlignment.Near

    ' Select chart language
    Public LangVolumeAxis As String = "Q - Volume Flow"
    ''' <summary>
    ''' Axis titles and curve labels are stored as plain display strings whose defaults are English
    ''' text. Replacing them changes the text shown without touching any other setting.
    ''' </summary>
    Public LangPressureAxis As String = "Static Pressure"
    Public LangPowerAxis As String = "Absorbed Power"
    Public LangEfficiencyAxis As String = "Static Efficiency"
    Public LangSFPAxis As String = "SFP"
    Public LangdBAxis As String = "Sound Level dB"
    Public LangRPMAxis As String = "Speed"

    Public LangStaticPressureLabel As String = "Static Pressure"
    Public LangTotalPressureLabel As String = "Total Pressure"
    Public LangPowerLabel As String = "Output Power"
    Public LangInputPowerLabel As String = "Input Power"
    Public LangEfficiencyLabel As String = "Efficiency"
    Public LangDynamicPressureLabel As String = "Dyn. Pressure"
    Public LangSystemCurveLabel As String = "System Curve"
    Public LangSpeed1Label As String = "Speed 1"
    Public LangSpeed2Label As String = "Speed 2"
    Public LangRPM As String = "RPM"

    Public PitchAngleInterpolationMethod As Constants.InterpolationType = Constants.InterpolationType.PitchAngleLinear

    Public ShowSFPDutyPoint As Boolean = True
    Public ShowRPMDutyPoint As Boolean = True
    Public ShowEfficiencyDutyPoint As Boolean = True
    Public ShowPowerDutyPoint As Boolean = True
    Public ShowPressureDutyPoint As Boolean = True
    Public ShowDutyPoint As Boolean = True
    Public ShowDutyRequestedPoint As Boolean = True
    Public ShowMultiDutyPoints As Boolean = True
    Public ApplySpectrumCalculation As Boolean = True

    Public CurveReferenceSuffix As String      ' no longer in Fan Options

    '================================================================
    ' Chart Options Duplicate Properties

    Public PitchAngleLabelFormat As String = "0.#°"   ' Label format

    ' Structure of Line Charts: Toggle this or that feature option
    Public ShowVerticalIntersect As Boolean = False
    Public ShowHorizontalIntersect As Boolean = False

    ' Toggle Curve Information
    Public ShowPressureCurve As Boolean = True
    Public ShowPowerCurve As Boolean = True
    Public ShowEfficiencyCurve As Boolean = True
    Public ShowSFPCurve As Boolean = True
    Public ShowRPMCurve As Boolean = True
    Public ShowDynamicPressureCurve As Boolean = True

    Public ShowMinimumMaximumWOVCurves As Boolean = False   ' will display WOV with a percent, and minimum and maximum curves

    Public LimitPressureByWOVCurve As Boolean = False

    ' This will toggle data points
    Public ShowTestPoints As Boolean = False
    Public ShowTestPointsSelectedCurveOnly = False

    ' this will determine the selected curve should be included in the plot
    Public ShowSelectionCurves As Boolean = True

    Public ShowMinorGrid As Boolean = False

    Public ShowPitchAngleLabels As Boolean = False
    Public ShowPitchAngleLabelsAllCurves As Boolean = False
    Public ShowCurveReferenceLabels As Boolean = False

    ' Uses a fans Fan.DescriptionLabel2.FanOptions.Label as the curve description.
    Public ShowDescriptionLabels As Boolean = False
    Public ShowSKULabels As Boolean = False

    Public ShowCurveReferenceLabelsAllCurves As Boolean = False

    ' Controls whether the fan.InterpolatedCurve is displayed
    Public ShowInterpolatedCurve As Boolean = False

    ' Filter for curves - Explicitly only show
    Public ShowSelectedCurveOnly As Boolean = False
    Public ShowSelectedPowerCurveOnly As Boolean = False

    ' Toggle Shaded Area Options
    Public ShowShadedArea As Boolean = False
    Public ShowShadedAreaOnMultipleCurves As Boolean = False
    Public UseFullShadedAreaColor As Boolean = False
    Public FillSurroundingCurves As Boolean = False
    Public ShowOuterCurvesOnly As Boolean = False
    Public DrawMinMaxCurvesToZeroPressure As Boolean = False

    Public ShowHeatmapLegendTitle As Boolean = False
    Public HeatmapTitleText As String = "Efficiency Legend"
    ''' <summary>
    ''' Legend width and padding are Doubles, unlike most size settings in this class, which are
    ''' Integers.
    ''' </summary>
    Public HeatmapLegendWidth As Double = 10.0
    Public HeatmapLegendPadding As Double = 15.0
    Public ShowEfficiencyHeatmap As Boolean = False
    Public ScaleMaxEfficiencyToMaxPalette As Boolean = True
    ''' <summary>
    ''' Starts as Nothing. When a Bitmap is assigned, Clone serializes its image data and produces a
    ''' separate Bitmap in the copy, which must be disposed independently of the original.
    ''' </summary>
    Public EfficiencyHeatmapPalette As Bitmap = Nothing
    Public ShowEfficiencyHeatmapLegend As Boolean = True
    ''' <summary>
    ''' The R suffix makes the literal a Double, matching the field type.
    ''' </summary>
    Public EfficiencyLegendHeightPercentage As Double = 100.0R
    Public CustomOverviewHeatmap As Boolean = False
    Public HeatmapCurveClimbTolerance As Double = 1.5
    Public HeatmapBorder As Integer = 0
    Public HeatmapBorderColor As Color = Color.FromArgb(0, 0, 0)
    Public HeatmapBorderSmoothingMode As Integer = 2

    Public InterpolationSteppingValue As Double = 0.25
    Public InterpolationUseEfficiency As Boolean = True

    Public UseCurveColour As Boolean = True   ' Toggles using the line color instead of a pen or brush

    'super curve
    Public PlotStartPoint As Integer = 0
    ''' <summary>
    ''' Start and end point both default to 0.
    ''' </summary>
    Public PlotEndPoint As Integer = 0

    ' Limit plot points for a curve
    Public OverrideMaximumSpeedToFactorOfSelectionSpeed As Double = 0.0
    ''' <summary>
    ''' These override values all start at zero or undefined. OverrideDensity is a Single, while the
    ''' related OverrideDensityList holds Doubles.
    ''' </summary>
    Public OverrideInterpolatedCurveStepping As Double = 0.0
    Public OverrideVolumeType As Constants.VolumeType = Constants.VolumeType.vtUndefined
    Public OverrideDensity As Single = 0.0

    'support for efficiency curve style
    Public EfficiencyCurveStyle As DashStyle = DashStyle.Solid
    Public EfficiencyDashOn As Integer = 0
    Public EfficiencyDashOff As Integer = 0
    Public UseCustomEfficiencyLineStyle As Boolean = False

    Public AutoRange As Boolean = True

    Public Show2SpeedCurve As Boolean = True

    Public LimitSFPByMinumumVolume As Boolean = False 'used for sfp chart

    Public LabelFontSize As Integer = 9
    Public MultiSpeedRPMThreshold As Integer = 25

    'sound properties
    Public ShowTipSpeedAxis As Boolean = False
    Public ShowOutletVelocityAxis As Boolean = False
    Public ShowDynamicPressureAxis As Boolean = False
    Public ExcludeBeltDriveLoss As Boolean = False   ' remove belt and drive losses from power calcs 
    Public ExcludeServiceFactor As Boolean = False   ' remove service factor.
    Public PreventOverlapOnLabels As Boolean = False
    Public OverridePowerSelectedColorCombined As Boolean = False
    Public OverrideEfficiencySelectedColorCombined As Boolean = False

    'sound spectrum properties
    Public CustomSpectrumUnitList As New List(Of Constants.SoundUnit)
    Public CustomSpectrumTypeList As New List(Of Constants.SoundType)
    Public CustomSpectrumColors As New List(Of Color)
    ''' <summary>
    ''' Unlike the neighbouring spectrum lists, this auto-property has no initializer and starts as
    ''' Nothing. Code must assign a list before calling Add on it, and Clone carries Nothing across
    ''' unchanged.
    ''' </summary>
    Public Property CustomSpectrumSymbolList As List(Of Constants.SymbolType)
    Public SpectrumStacked As Boolean = False

#End Region

    ''' <summary>
    ''' Each property from here down is a plain pass-through to its private backing field, with no
    ''' validation. Clone copies the backing fields directly.
    ''' </summary>
    Private _ShowSelectedPowerCurveLabel As Boolean
    Public Property ShowSelectedPowerCurveLabel() As Boolean
        Get
            Return Me._ShowSelectedPowerCurveLabel
        End Get
        Set(ByVal value As Boolean)
            Me._ShowSelectedPowerCurveLabel = value
        End Set
    End Property

    Private _ShowSelectedCurvePitchAngleOnly As Boolean
    Public Property ShowSelectedCurvePitchAngleOnly() As Boolean
        Get
            Return Me._ShowSelectedCurvePitchAngleOnly
        End Get
        Set(ByVal value As Boolean)
            Me._ShowSelectedCurvePitchAngleOnly = value
        End Set
    End Property

    Private _ShowMaximumEfficiencyPoint As Boolean
    Public Property ShowMaximumEfficiencyPoint() As Boolean
        Get
            Return Me._ShowMaximumEfficiencyPoint
        End Get
        Set(ByVal value As Boolean)
            Me._ShowMaximumEfficiencyPoint = value
        End Set
    End Property

    Private _ShowAcousticTotals As Boolean
    Public Property ShowAcousticTotals() As Boolean
        Get
            Return Me._ShowAcousticTotals
        End Get
        Set(ByVal value As Boolean)
            Me._ShowAcousticTotals = value
        End Set
    End Property

    ''' <summary>
    ''' Defaults to 1, while the other Integer settings in this block default to their own values
    ''' set here.
    ''' </summary>
    Private _ShowEveryPitchAngle As Integer = 1
    Public Property ShowEveryPitchAngle() As Integer
        Get
            Return Me._ShowEveryPitchAngle
        End Get
        Set(ByVal value As Integer)
            Me._ShowEveryPitchAngle = value
        End Set
    End Property

    ''' <summary>
    ''' The vertical alignment code defaults to 2 and the horizontal one to 0. Both are stored as
    ''' bare Integers with no range check in the setters.
    ''' </summary>
    Private _PitchAngleLabelVerticalAlignment As Integer = 2
    Public Property PitchAngleLabelVerticalAlignment() As Integer
        Get
            Return Me._PitchAngleLabelVerticalAlignment
        End Get
        Set(ByVal value As Integer)
            Me._PitchAngleLabelVerticalAlignment = value
        End Set
    End Property

    Private _PitchAngleLabelHorizontalAlignment As Integer = 0
    Public Property PitchAngleLabelHorizontalAlignment() As Integer
        Get
            Return Me._PitchAngleLabelHorizontalAlignment
        End Get
        Set(ByVal value As Integer)
            Me._PitchAngleLabelHorizontalAlignment = value
        End Set
    End Property

    ''' <summary>
    ''' Label text starts black.
    ''' </summary>
    Private _PitchAngleLabelTextColour As System.Drawing.Color = System.Drawing.Color.Black
    Public Property PitchAngleLabelTextColour() As System.Drawing.Color
        Get
            Return Me._PitchAngleLabelTextColour
        End Get
        Set(ByVal value As System.Drawing.Color)
            Me._PitchAngleLabelTextColour = value
        End Set
    End Property

    ''' <summary>
    ''' Label fill starts as Color.Transparent, so no fill shows until a colour is assigned.
    ''' </summary>
    Private _PitchAngleLabelFillColour As System.Drawing.Color = System.Drawing.Color.Transparent
    Public Property PitchAngleLabelFillColour() As System.Drawing.Color
        Get
            Return Me._PitchAngleLabelFillColour
        End Get
        Set(ByVal value As System.Drawing.Color)
            Me._PitchAngleLabelFillColour = value
        End Set
    End Property


End Class
