Imports System.Drawing

''' <summary>
''' A Curve contains a collection of X and Y values
''' </summary>
''' <remarks>
''' Anchor Points: AddCurve
''' </remarks>
<Serializable()> Public Class Curve
    Inherits IndexItem
    ''' <summary>
    ''' The unique identifier of this Curve
    ''' </summary>
    ''' <remarks>Anchor Points: AddCurve, Get_Curve_By_ID </remarks>
    Public CurveId As Double

    ''' <summary>
    ''' The min Angle of the fan
    ''' </summary>
    ''' <remarks>Anchor Points: AddCurve, Get_Curve_By_Pitch_Angle</remarks>
    Public PitchAngle1 As Double

    Public PitchAngle2 As Double

    Public Reference As String

    ''' <summary>
    ''' The Fan Speed
    ''' </summary>
    Public Speed As Double

    ''' <summary>
    ''' The Fan Diameter
    ''' </summary>
    Public Diameter As Double

    Public InletArea As Double
    Public OutletArea As Double
    Public HubDiameter As Double
    Public MinimumVolume As Single
    Public MaximumVolume As Single
    Public MinCutOffVolume As Double
    Public MaxCutOffVolume As Double
    ''' <summary>
    ''' The volume range defaults to the full span of 0 to 100.
    ''' </summary>
    Public MinimumWOV As Double = 0.0
    Public MaximumWOV As Double = 100.0
    Public PressureType As Constants.PressureType
    ''' <summary>
    ''' SinglePower and SingleInputPower are what MaxPower and MaxInputPower return when there
    ''' is no curve array for that series.
    ''' </summary>
    Public SinglePower As Single = 0.0
    Public SingleInputPower As Single = 0.0
    Public dBA As Boolean
    ''' <summary>
    ''' With None, SmoothCurve neither smooths nor copies the dB series.
    ''' </summary>
    Public dBType As Constants.SoundUnit = Constants.SoundUnit.None
    Public Tag As Object
    Public Visible As Boolean = True
    Public Group As String

    Public CurveType As TypeOfCurve = TypeOfCurve.Undefined

    Public Enum TypeOfCurve
        Undefined
        Interpolated
        [Base]
    End Enum
    Public MinimumPower As Single
    Public MaximumPower As Single

    'Charting Properties
    Public ChartOptions As CurveChartOptions = Nothing
    ''' <summary>
    ''' Alpha is 0, so the default colour is fully transparent until it is set.
    ''' </summary>
    Public Colour As Color = Color.FromArgb(0, 255, 255, 255)
    ''' <summary>
    ''' SmoothCurve fills Power only while this is True. InputPower, RPM and Amps likewise
    ''' depend on their own flags.
    ''' </summary>
    Public PowerCurve As Boolean = True
    Public InputPowerCurve As Boolean = False
    Public RPMCurve As Boolean = False
    Public SoundCurve As Boolean = False
    Public AmpsCurve As Boolean = False
    Public PowerInput As Boolean = False

    'Test Values
    ''' <summary>
    ''' The original Volume curve values for this item
    ''' </summary>
    <Xml.Serialization.XmlIgnore()> Public TestVolume() As Double
    ''' <summary>
    ''' The test arrays are left out of XML serialization, so after an XML round trip only the
    ''' smoothed arrays remain. Binary serialization still keeps them.
    ''' </summary>
    <Xml.Serialization.XmlIgnore()> Public TestPressure() As Double
    <Xml.Serialization.XmlIgnore()> Public TestPower() As Double
    <Xml.Serialization.XmlIgnore()> Public TestInputPower() As Double
    <Xml.Serialization.XmlIgnore()> Public TestRPM() As Double
    <Xml.Serialization.XmlIgnore()> Public TestAmps() As Double
    <Xml.Serialization.XmlIgnore()> Public TestdB() As Double

    'Calculated Values
    ''' <summary>
    ''' The interpolated volume values for this Curve
    ''' </summary>
    ''' <remarks>Anchor Points: SmoothCurve</remarks>
    Public Volume() As Double
    ''' <summary>
    ''' The interpolated pressure values for this Curve
    ''' </summary>
    ''' <remarks>Anchor Points: SmoothCurve</remarks>
    Public Pressure() As Double
    ''' <summary>
    ''' The interpolated power values for this Curve
    ''' </summary>
    ''' <remarks>Anchor Points: SmoothCurve</remarks>
    Public Power() As Double

    ''' <summary>
    ''' The interpolated input power values for this Curve
    ''' </summary>
    ''' <remarks>Anchor Points: SmoothCurve</remarks>
    Public InputPower() As Double

    ''' <summary>
    ''' The interpolated rpm values for this Curve
    ''' </summary>
    ''' <remarks>Anchor Points: SmoothCurve</remarks>
    Public RPM() As Double

    ''' <summary>
    ''' The interpolated amp values for this Curve
    ''' </summary>
    ''' <remarks>Anchor Points: SmoothCurve</remarks>
    Public Amps() As Double

    ''' <summary>
    ''' The interpolated sound values for this Curve
    ''' </summary>
    ''' <remarks>Anchor Points: SmoothCurve</remarks>
    Public dB() As Double

    ''' <summary>
    ''' The interpolated Coefficient of Flow value
    ''' </summary>
    ''' <remarks>Coefficient of Flow is V / SpeedXDiameter</remarks>
    Public CoV() As Double


    ''' <summary>
    ''' The interpolated Coefficient of Pressure value
    ''' </summary>
    ''' <remarks>Coefficient of Pressure is Pa / PowerXDiameter</remarks>
    Public CoP() As Double

    ''' <summary>
    ''' The interpolated Coefficient of Power value
    ''' </summary>
    ''' <remarks>Coefficient of Power is V / (SpeedXDiameter)^2</remarks>
    Public CoK() As Double

    ''' <summary>
    ''' The interpolated Pressure Reynolds value
    ''' </summary>
    ''' <remarks>Pressure Reynolds is (Speed * Diameter)/PowerXDiameter</remarks>
    <Xml.Serialization.XmlIgnore()> Public KpR() As Double

    ''' <summary>
    ''' The interpolated Flow Reynolds value
    ''' </summary>
    ''' <remarks>Flow Reynolds is (Speed * Diameter)/(SpeedXDiameter)^2</remarks>
    <Xml.Serialization.XmlIgnore()> Public KfR() As Double

    ''' <summary>
    ''' Was an intercept found for this Curve
    ''' </summary>
    Public InterceptOK As Boolean

    'OUTPUT VARIABLES
    ''' <summary>
    ''' Intercept Text
    ''' </summary>
    Public InterceptText As String

    ''' <summary>
    ''' The calculated volume for the Curve
    ''' </summary>
    ''' <remarks>Anchor Points: CalcMatch</remarks>
    Public InterceptVolume As Double

    Public InterceptPressure As Double
    Public InterceptPower As Double
    Public InterceptInputPower As Double
    Public InterceptEfficiency As Double
    Public InterceptdB As Double
    Public InterceptRPM As Double
    Public InterceptAmp As Double
    Public InterceptDuty As Double
    Public InterceptPressureDuty As Double
    Public InterceptStall As Boolean
    Public InterceptHasStalled As Boolean
    Public InterceptPressurePercentageOfMax As Double

    ''' <summary>
    ''' Returns the largest element of Power, for example 3.4 for {1.2, 3.4, 2.0}. An empty
    ''' array returns Double.MinValue. Without a power curve or array it falls back to
    ''' SinglePower.
    ''' </summary>
    Public ReadOnly Property MaxPower As Double
        Get
            If PowerCurve Then
                If Not Power Is Nothing Then
                    Dim largest As Double = Double.MinValue
                    For c As Integer = 0 To Power.Length - 1
                        If Power(c) > largest Then
                            largest = Power(c)
                        End If
                    Next c
                    Return largest
                Else
                    Return SinglePower
                End If
            Else
                Return SinglePower
            End If

        End Get
    End Property
    ''' <summary>
    ''' Same rule as MaxPower, applied to InputPower and SingleInputPower.
    ''' </summary>
    Public ReadOnly Property MaxInputPower As Double
        Get
            If InputPowerCurve Then
                If Not InputPower Is Nothing Then
                    Dim largest As Double = Double.MinValue
                    For c As Integer = 0 To InputPower.Length - 1
                        If InputPower(c) > largest Then
                            largest = InputPower(c)
                        End If
                    Next c
                    Return largest
                Else
                    Return SingleInputPower
                End If
            Else
                Return SingleInputPower
            End If

        End Get
    End Property
End Class

<Serializable> Public Class CurveChartOptions
    Public LineColor As Color = Color.Black
    ''' <summary>
    ''' How Wide should the line be drawn with, 1-5 is the suggested Range
    ''' </summary>
    Public LineWidth As Integer = 1
    ''' <summary>
    ''' The 8 and 5 dash defaults apply only through the drabetecerless constructor. The other
    ''' constructor defaults both to 0 and the width to 2.
    ''' </summary>
    Public LineDashGap As Integer = 8
    Public LineDashLength As Integer = 5
    Public IsSmooth As Boolean = True

    Public Sub New()

    End Sub
    ''' <summary>
    ''' Every field is overwritten, so the field initialisers have no effect when this
    ''' constructor is used.
    ''' </summary>
    Public Sub New(color As Color, Optional width As Integer = 2, Optional dashGap As Integer = 0, Optional dashLength As Integer = 0, Optional useSmoothing As Boolean = True)
        LineColor = color
        LineWidth = width
        LineDashGap = dashGap
        LineDashLength = dashLength
        IsSmooth = useSmoothing
    End Sub
End Class
