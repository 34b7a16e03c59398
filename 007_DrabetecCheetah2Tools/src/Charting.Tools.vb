' Adds two Charting helpers: one rounds a chart axis step to a 1-2-5 style value, and one clamps
' negative points to zero. Tools finds the peak efficiency of a fan from its stored curves. The
' curve data is first scaled to the fan's selection speed and diameter using fan-law exponents.
' Deep copies are made by a binary serialization round trip through memory.
Imports System.IO
Imports AxisType = ZedGraph.AxisType
Imports Color = System.Drawing.Color
Imports CurveItem = ZedGraph.CurveItem
Imports GraphPane = ZedGraph.GraphPane
Imports PointD = ZedGraph.PointD
Imports PointPair = ZedGraph.PointPair
Imports PointPairBase = ZedGraph.PointPairBase
Imports PointPairList = ZedGraph.PointPairList
Imports SymbolType = ZedGraph.SymbolType
Imports Y2Axis = ZedGraph.Y2Axis
Imports ZedGraphControl = ZedGraph.ZedGraphControl

Partial Public Class Charting

	''' <summary>
	''' Signature for a handler that gets the fan, metric volume and density, writes velocity
	''' pressure and velocity back through ByRef, and sets Handled.
	''' </summary>
	Public Delegate Sub CustomVelocityPressureEventHandler(Fan As Fan, MetricVolume As Double, Density As Double, ByRef MetricVelocityPressure As Double, ByRef MetricVelocity As Double, ByRef Handled As Boolean)

	''' <summary>
	''' For example, range 87 and 10 steps give tempStep 8.7, mag 0 and magMsd 9.2, which becomes
	''' 10, so the step is 10. Range 0.34 gives 0.034, magPow 0.01 and magMsd 3.9, which becomes 5,
	''' so the step is 0.05.
	''' </summary>
	Public Shared Function CalcStepSize(range As Double, targetSteps As Double) As Double
		Dim tempStep As Double = range / targetSteps

		' Get the magnitude of the step size

		Dim mag = Math.Floor(Math.Log10(tempStep))
		Dim magPow = Math.Pow(10, mag)

		' Calculate most significant digit of the new step size

		Dim magMsd = (tempStep / magPow + 0.5)

		' promote the MSD to either 1, 2, or 5

		If (magMsd > 5.0) Then
			magMsd = 10.0
		ElseIf magMsd > 2.0 Then
			magMsd = 5.0
		ElseIf magMsd > 1.0 Then
			magMsd = 2.0
		End If

		Return magMsd * magPow
	End Function

	''' <summary>
	''' Changes only the list returned by Clone, not the argument, setting any negative volume (X)
	''' or pressure (Y) to 0.
	''' </summary>
	Private Shared Function FixMinVolumePressure(VolumePressure As PointPairList) As PointPairList
		Dim ReturnList As PointPairList = VolumePressure.Clone

		For Each pp As PointPair In ReturnList
			If pp.X < 0 Then pp.X = 0
			If pp.Y < 0 Then pp.Y = 0
		Next

		Return ReturnList
	End Function
End Class

Public Class Tools

	''' <summary>
	''' Holds one curve sample after size and speed scaling; Index is the sample's position in that
	''' curve's arrays.
	''' </summary>
	Public Structure EfficiencyPoint
		Dim Volume As Double
		Dim Pressure As Double
		Dim TotalPressure As Double
		Dim Power As Double
		Dim TotalEfficiency As Double
		Dim StaticEfficiency As Double
		Dim Speed As Double
		Dim PitchAngle As Double
		Dim Index As Integer
	End Structure

	''' <summary>
	''' Scans every curve, or only SpecificCurve when one is given, and returns the sample with the
	''' highest total efficiency. If Fan.Curves is empty, the loop never runs and all fields stay 0.
	''' </summary>
	Public Shared Function CalculatePeakEfficiencyPoint(Fan As Fan, Optional SpecificCurve As Curve = Nothing, Optional EfficiencyType As Constants.PressureType = Constants.PressureType.FanTotalPressure) As Tools.EfficiencyPoint
		Dim ResultPoint As New Tools.EfficiencyPoint With {.Volume = 0, .Pressure = 0, .TotalPressure = 0, .Power = 0, .StaticEfficiency = 0, .TotalEfficiency = 0, .Speed = 0, .PitchAngle = 0}
		Dim WorkingCurve As Curve
		Dim Volume(), Pressure(), Power() As Double
		Dim StaticEfficiency, TotalEfficiency As Double
		Dim VelP, AreaVel As Double
		' Starts at -1 so the first sample with efficiency above -1 is recorded.
		Dim PeakPoint As Double = -1

		For kk As Integer = 0 To Fan.Curves.Count - 1
			If SpecificCurve IsNot Nothing Then WorkingCurve = SpecificCurve Else WorkingCurve = Fan.Curves(kk)
			' The arrays are copied so the scaling below does not overwrite the curve's stored
			' data.
			Volume = WorkingCurve.Volume.Clone
			Pressure = WorkingCurve.Pressure.Clone
			Power = WorkingCurve.Power.Clone
			For ll As Integer = 0 To Volume.Length - 1
				' Volume flow transformation for size effects
				Volume(ll) = Volume(ll) * (Fan.SelectionSpeed / WorkingCurve.Speed) ^ 1.0 * (Fan.Diameter / WorkingCurve.Diameter) ^ 3
				' Pressure transformation for size effects
				Pressure(ll) = Pressure(ll) * (Fan.SelectionSpeed / WorkingCurve.Speed) ^ 2.0 * (Fan.Diameter / WorkingCurve.Diameter) ^ 2
				' Power transformation for size effects
				Power(ll) = Power(ll) * (Fan.SelectionSpeed / WorkingCurve.Speed) ^ 3.0 * (Fan.Diameter / WorkingCurve.Diameter) ^ 5.0
				' Velocity pressure
				If EfficiencyType = Constants.PressureType.FanTotalPressure Then
					AreaVel = Volume(ll) / Fan.Area
					VelP = 0.6 * AreaVel ^ 2
				End If
				' VelP is only set for FanTotalPressure; otherwise it stays 0, so total efficiency
				' equals static efficiency and still drives the choice of peak.
				TotalEfficiency = Volume(ll) * (Pressure(ll) + VelP) / (Power(ll) * 10)
				StaticEfficiency = Volume(ll) * Pressure(ll) / (Power(ll) * 10)
				If TotalEfficiency > PeakPoint Then
					PeakPoint = TotalEfficiency
					ResultPoint.Volume = Volume(ll)
					ResultPoint.Pressure = Pressure(ll)
					ResultPoint.TotalPressure = Pressure(ll) + VelP
					ResultPoint.Power = Power(ll)
					ResultPoint.TotalEfficiency = TotalEfficiency
					ResultPoint.StaticEfficiency = StaticEfficiency
					ResultPoint.PitchAngle = WorkingCurve.PitchAngle1
					ResultPoint.Speed = WorkingCurve.Speed
					ResultPoint.Index = ll
				End If
			Next
			' With SpecificCurve, every pass would repeat the same curve, so one pass is enough.
			If SpecificCurve IsNot Nothing Then Exit For
		Next

		Return ResultPoint
	End Function
	''' <summary>
	''' For angle interpolation with a set InterpolationIndex, it builds a curve between that curve
	''' and the one before it at the selection pitch angle; otherwise it uses the selected curve. It
	''' returns -1 when there is no curve or it is not a power curve.
	''' </summary>
	Public Shared Function CalculatePeakEfficiency(Fan As Fan, Optional EfficiencyType As Constants.PressureType = Constants.PressureType.FanTotalPressure)
		Dim ReturnValue As Object
		Dim WorkingCurve, BaseCurve, TopCurve As Curve
		Dim Volume As Double
		Dim Pressure As Double
		Dim Power As Double
		Dim Dynamic, TotalEfficiency As Double

		If Fan.SelectionInformation.InterpolationType = Constants.InterpolationType.Angle And Fan.Curves.InterpolationIndex > -1 Then
			' Interpolated angle
			BaseCurve = Fan.Curves(Fan.Curves.InterpolationIndex)
			TopCurve = Fan.Curves(Fan.Curves.InterpolationIndex - 1)
			WorkingCurve = Interpolation.InterpolateCurve(BaseCurve, TopCurve, Fan.SelectionPitchAngle, Constants.InterpolationType.Angle, Nothing, False)
			WorkingCurve.Index = -1
		Else
			WorkingCurve = Fan.Curves.SelectedCurve
		End If

		If WorkingCurve IsNot Nothing AndAlso WorkingCurve.PowerCurve Then
			Dim PeakPoint As Double = -1
			For kk As Integer = 0 To WorkingCurve.Volume.Length - 1
				Volume = WorkingCurve.Volume(kk)
				Pressure = WorkingCurve.Pressure(kk)
				Power = WorkingCurve.Power(kk)
				' TotalEfficiency is compared after ScalePerformance returns, and only the largest
				' value is kept.
				Charting.ScalePerformance(Fan, WorkingCurve, Volume, Pressure, Power, TotalEfficiency, Dynamic, 1, 1, 1, 0, 0, Constants.PressureType.NotSpecified, EfficiencyType, False, False)
				If TotalEfficiency > PeakPoint Then
					PeakPoint = TotalEfficiency
				End If
			Next
			ReturnValue = PeakPoint
		Else
			ReturnValue = -1
		End If

		Return ReturnValue
	End Function

	''' <summary>
	''' Makes a deep copy by serializing to memory and reading it back; any failure, such as a type
	''' that cannot be serialized, returns Nothing.
	''' </summary>
	Public Shared Function CloneObject(Of T)(obj As T) As T
		Try
			Using stream = New MemoryStream()
				Dim formatter = New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter()
				formatter.Serialize(stream, obj)
				' The stream must be rewound before Deserialize, because serializing leaves its
				' position at the end.
				stream.Position = 0
				Return DirectCast(formatter.Deserialize(stream), T)
			End Using
		Catch ex As Exception
			Return Nothing
		End Try
	End Function

End Class
