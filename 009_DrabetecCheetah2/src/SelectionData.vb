''' <summary>
''' Describes one fan duty point whose volume, pressure and duty percent are kept consistent with
''' the active duty point of its Advanced owner. Setting any of the three stores it and, unless
''' PreventRecalculation is set, calls CalculateSystem to derive the other two. Volume scales with
''' duty and pressure with its square. The active point scales against its own entered values, and
''' the other points scale against the active point's selection results. Nothing is derived until
''' that point has a Selected result.
''' </summary>
<Serializable()> Public Class DutyPoint

#Region "Properties"
    Public Enum eCalculateSystemMode
        Volume
        Pressure
        Duty
    End Enum

    ''' <summary>
    ''' Excluded from both binary and XML serialization, so it is Nothing after loading until it is
    ''' set again. Until then, CalculateSystem returns False.
    ''' </summary>
    <NonSerialized()> <Xml.Serialization.XmlIgnore> Public Advanced As Advanced

    Public Description As String

    Public _Volume As Double
    Public Property Volume As Double
        Get
            Return _Volume
        End Get
        Set
            _Volume = Value
            ' Set PreventRecalculation while loading several values at once. Otherwise each setter
            ' recomputes the others from the value just written.
            If Not PreventRecalculation Then
                CalculateSystem(eCalculateSystemMode.Volume)
            End If
        End Set
    End Property

    Public _Pressure As Double
    Public Property Pressure As Double
        Get
            Return _Pressure
        End Get
        Set
            _Pressure = Value
            If Not PreventRecalculation Then
                CalculateSystem(eCalculateSystemMode.Pressure)
            End If
        End Set
    End Property

    Public Frequency As Double
    Public PreventRecalculation As Boolean = False
    Public ShowChartPoint As Boolean = True
    Public SeparateSystemCurve As Boolean = True

    Public SelectionData As SelectionData = New SelectionData()

    Public SoundSpectrums As List(Of SoundSpectrum) = New List(Of SoundSpectrum)()

    Public InletSpectrum As SoundSpectrum
    Public OutletSpectrum As SoundSpectrum

    Public _DutyPercent As Double

    Public Property DutyPercent As Double
        Get
            Return _DutyPercent
        End Get

        Set
            _DutyPercent = Value
            If Not PreventRecalculation Then
                CalculateSystem(eCalculateSystemMode.Duty)
            End If
        End Set
    End Property


    Public Tag As String

    ' density of gas at point to be calculated, pressure is corrected used for this density 
    Public _Density As Double?

    Public Property Density As Double?
        Get
            Return _Density
        End Get
        Set
            _Density = Value
        End Set
    End Property

#End Region

    Sub New()
    End Sub

    ''' <summary>
    ''' Passing an owner also adds this point to its DutyPoints, so adding it again through
    ''' AddDutyPoint would list it twice.
    ''' </summary>
    Sub New(Advanced As Advanced)
        Me.Advanced = Advanced
        If Not Advanced Is Nothing Then
            Advanced.DutyPoints.Add(Me)
        End If
    End Sub

    Public Function CalculateSystem(mode As eCalculateSystemMode) As Boolean
        Try
            ' Without an owner there is no active point to scale from, so only the stored value
            ' changes.
            If ReferenceEquals(Advanced, Nothing) Then Return False
            Dim activeDutyPoint As DutyPoint = Advanced.ActiveDutyPoint
            ' Values are derived only once the active point has a Selected result. Otherwise the
            ' entered value stays as it is and True is still returned.
            If activeDutyPoint.SelectionData.SelectionResult = Constants.SelectionResult.Selected Then
                Select Case mode
                    Case eCalculateSystemMode.Duty
                        ' Duty mode, for example: a reference of 1000 volume and 400 pressure at
                        ' DutyPercent 50 gives 500 volume and 400 × 0.25 = 100 pressure. The
                        ' backing fields are written directly so the setters do not start another
                        ' recalculation.
                        _Volume = CDbl(IIf(Me Is Advanced.ActiveDutyPoint, activeDutyPoint.Volume, activeDutyPoint.SelectionData.SelectionVolume) * (DutyPercent / 100.0))
                        _Pressure = CDbl(IIf(Me Is Advanced.ActiveDutyPoint, activeDutyPoint.Pressure, activeDutyPoint.SelectionData.SelectionPressure) * Math.Pow(DutyPercent / 100.0, 2))

                        ' Frequency scales linearly with duty, like volume.
                        Frequency = activeDutyPoint.Frequency * (DutyPercent / 100.0)


                    Case eCalculateSystemMode.Pressure
                        ' The guard tests the same reference that the ratio below divides by.
                        If (CDbl(IIf((Me Is Advanced.ActiveDutyPoint), activeDutyPoint.Pressure, activeDutyPoint.SelectionData.SelectionPressure)) > 0) Then

                            ' Math.Pow detects negatives in .net so messes with things
                            _DutyPercent = Math.Sqrt(CDbl(Pressure / IIf((Me Is Advanced.ActiveDutyPoint), activeDutyPoint.Pressure, activeDutyPoint.SelectionData.SelectionPressure))) * 100
                            ' Pressure mode inverts the square law. A pressure of 100 against a
                            ' reference of 400 gives sqrt(0.25) × 100 = 50 percent, and then
                            ' volume is 1000 × 0.5 = 500.
                            _Volume = CDbl(IIf((Me Is Advanced.ActiveDutyPoint), activeDutyPoint.Volume, activeDutyPoint.SelectionData.SelectionVolume) * (DutyPercent / 100.0))
                        Else
                            ' A zero or negative reference pressure is rejected, leaving only the
                            ' new Pressure stored.
                            Return False
                        End If

                    Case eCalculateSystemMode.Volume
                        If (CDbl(IIf((Me Is Advanced.ActiveDutyPoint), activeDutyPoint.Volume, activeDutyPoint.SelectionData.SelectionVolume)) > 0) Then
                            ' Volume mode: 250 against a reference of 1000 gives 25 percent, and
                            ' then pressure is 400 × 0.0625 = 25.
                            _DutyPercent = CDbl(Volume / IIf((Me Is Advanced.ActiveDutyPoint), activeDutyPoint.Volume, activeDutyPoint.SelectionData.SelectionVolume) * 100)
                            _Pressure = CDbl(IIf((Me Is Advanced.ActiveDutyPoint), activeDutyPoint.Pressure, activeDutyPoint.SelectionData.SelectionPressure) * Math.Pow(DutyPercent / 100.0, 2))
                        Else
                            ' A zero or negative reference volume is rejected, leaving only the
                            ' new Volume stored.
                            Return False
                        End If

                End Select

            End If
            Return True
        Catch ex As Exception
            ' Any exception, such as a missing active point, is swallowed and reported as False.
            Return False
        End Try
    End Function

End Class

''' <summary>
''' Holds the results of fitting a fan to a duty point. CalculateSystem reads SelectionResult,
''' SelectionVolume and SelectionPressure from the active point's copy.
''' </summary>
<Serializable()> Public Class SelectionData
    Inherits BaseItem

    Public RejectionText As String
    Public RejectionException As String
    Public RejectionResult As Integer
    Public SelectionResult As Constants.SelectionResult
    Public SelectionSpeed As Double
    Public SelectionRPM As Double
    Public SelectiondB As Double
    Public SelectionTipSpeed As Double
    Public SelectionVolume As Double
    Public SelectionPressure As Double
    Public SelectionStaticPressure As Double
    Public SelectionTotalPressure As Double
    Public SelectionPower As Double
    Public SelectionPeakPower As Double
    Public SelectionInputPower As Double
    Public SelectionPeakInputPower As Double
    Public SelectionSpecificFanPower As Double
    Public RegulatedSpecificFanPower As Double
    Public SelectionVelocity As Double
    Public SelectionInletVelocity As Double
    Public SelectionDynamicPressure As Double
    Public SelectionTotalEfficiency As Double
    Public SelectionStaticEfficiency As Double
    Public SelectionDuty As Double
    Public SelectionPressureDuty As Double
    Public SelectionPitchAngle As Double
    Public SelectionWideOpenVolume As Double
    Public SelectionStageIdleLoss As Double
    Public SelectionStageIdleLossFactor As Double
    Public SelectionAmps As Double
    Public SelectionCurveIndex As Integer
    Public SelectionCurveInterpolationIndex As Integer
    Public SelectionDangerous As Boolean
    Public SelectionKp As Double

End Class
