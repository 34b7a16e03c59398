''' <summary>
''' A collection of Curves
''' </summary>
''' <remarks>Anchor Points: AddCurve</remarks>
<Serializable()> Public Class Curves
    ''' <summary>
    ''' The collection of Curves
    ''' </summary>
    ''' <remarks>Anchor Points: AddCurve</remarks>
    Public ac As New List(Of Curve)

    Public SelectedCurve As Curve

    Private _autoMaximumPressure As Boolean = False

    'Generated Ouputs
    Public InterpolationIndex As Integer = -1

    'Inputs
    Public MinimumPointOffset = 0
    Public MaximumPointOffset = 0
    Public MinimumVolume As Double
    Public MaximumVolume As Double
    Public MinimumPressure As Double
    Public MaximumPressure As Double

    Public MinimumWOV As Double = 0.0
    Public MaximumWOV As Double = 100.0

    Public ShowPowerCurves As Boolean
    Public ShowEfficiencyCurves As Boolean
    Public ShowSoundCurves As Boolean
    Public PitchAngleIncrement As Integer
    Public ShowInstallation As Boolean
    Public Log As Boolean

    ''' <summary>
    ''' ReadOnly, so these can only be set through the constructor. The defaults are a cubic spline
    ''' with 30 points.
    ''' </summary>
    Public ReadOnly SmoothingMethod As Smoothing.Method = Smoothing.Method.CubicSpline
    Public ReadOnly SmoothingPoints As Integer = 30

    Public Sub New()
    End Sub
    Public Sub New(SmoothingMethod As Smoothing.Method, SmoothingPoints As Integer)
        MyBase.new()
        Me.SmoothingMethod = SmoothingMethod
        Me.SmoothingPoints = SmoothingPoints
    End Sub

    ''' <summary>
    ''' Should the Curve Pressures be constrained to the max duty point
    ''' </summary>
    ''' <remarks>If we Truncate the pressures the calculation routine won't pick a higher point</remarks>
    Public Overridable Property AutoMaximumPressure As Boolean
        Get
            Return _autoMaximumPressure
        End Get
        Set(value As Boolean)
            ' Setting True truncates the curves immediately. Setting False does not restore the
            ' removed points.
            _autoMaximumPressure = value
            If _autoMaximumPressure Then
                Me.CreateAutoMaximumPressureCurves()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Cuts each curve at its first falling pressure point, scanning from the end. For example,
    ''' pressures {100, 120, 110, 90} become {100, 120}. Only Pressure, Power and Volume are
    ''' shortened. Pressure must not be Nothing.
    ''' </summary>
    Private Sub CreateAutoMaximumPressureCurves()

        For c As Integer = 0 To ac.Count - 1
            Dim cr As Curve = ac(c)
            For cp As Integer = cr.Pressure.Length - 1 To 0 Step -1
                ' The last point has no next point to compare with, so it is never a cut position.
                If (cp <> cr.Pressure.Length - 1) AndAlso (cr.Pressure(cp) > cr.Pressure(cp + 1)) Then
                    Array.Resize(cr.Pressure, cp + 1)
                    Array.Resize(cr.Power, cp + 1)
                    Array.Resize(cr.Volume, cp + 1)
                End If
            Next
        Next
    End Sub


    ''' <summary>
    ''' Gets an Item within the Curve Collection
    ''' </summary>
    Default Public Overridable ReadOnly Property Item(Index As Integer) As Curve
        Get
            Return ac.Item(Index)
        End Get
    End Property


    ''' <summary>
    ''' Returns the first curve in list order whose PitchAngle1 is at least Pitch, or Nothing if
    ''' there is none. It is the nearest match only when curves were added in ascending angle.
    ''' </summary>
    Public Overridable ReadOnly Property PitchAngle(Pitch As Integer) As Curve
        Get
            Dim nResult As Curve = Nothing

            Dim c As Integer = 0
            Do While c <= (ac.Count - 1)
                If Item(c).PitchAngle1 >= Pitch Then
                    nResult = Item(c)
                    Exit Do
                End If
                c = (c + 1)
            Loop

            Return nResult
        End Get
    End Property
    Public Overridable ReadOnly Property PitchAngle(Pitch As Double) As Curve
        Get
            Dim nResult As Curve = Nothing

            Dim c As Integer = 0
            Do While c <= (ac.Count - 1)
                If Item(c).PitchAngle1 >= Pitch Then
                    nResult = Item(c)
                    Exit Do
                End If
                c = (c + 1)
            Loop

            Return nResult
        End Get
    End Property

    ''' <summary>
    ''' Exact Double equality against the integer Id. A fractional CurveId never matches.
    ''' </summary>
    Public Overridable ReadOnly Property CurveId(Id As Integer) As Curve
        Get
            Dim nResult As Curve = Nothing

            Dim c As Integer = 0
            Do While c <= (ac.Count - 1)
                If Item(c).CurveId = Id Then
                    nResult = Item(c)
                    Exit Do
                End If
                c = (c + 1)
            Loop

            Return nResult
        End Get
    End Property


    ''' <summary>
    ''' Gets the Number of Curves in the Collection
    ''' </summary>
    ''' <remarks>Anchor Points: AddCurve</remarks>
    Public ReadOnly Property Count As Integer
        Get
            Return ac.Count
        End Get
    End Property

    ''' <summary>
    ''' Add a Curve to the Curve Collection
    ''' </summary>
    ''' <returns>The index of the Curve</returns>
    Public Overridable Function Add(ByVal Curve As Curve) As Integer
        ac.Add(Curve)
        ' Index records the list position so that callers can map back into ac.
        Curve.Index = (ac.Count - 1)
        Return Curve.Index
    End Function

    ''' <summary>
    ''' Clears the Collection of Curves
    ''' </summary>
    Public Overridable Sub Clear()
        ' SelectedCurve and InterpolationIndex are left unchanged.
        ac.Clear()
    End Sub
End Class
