' Holds a motor's ratings as public fields and derives the full-load current at a chosen supply
' voltage for both full-load current values.
Imports System.Math

<Serializable()> Public Class Motor
  Inherits BaseItem
#Region "Properties"
  Public Efficiency25 As Double
  Public Efficiency50 As Double
  Public Efficiency75 As Double
  Public Efficiency100 As Double
  Public LoadProfile() As Double = Nothing
  Public EfficiencyProfile() As Double = Nothing
  Public EfficiencyGrade As Constants.MotorEfficiency = Constants.MotorEfficiency.Undefined
  Public Enclosure As String
  Public FrameSize As Integer
  Public FullLoadCurrent As Double
  Public FullLoadCurrent2 As Double
  Public Hertz As Double
  Public MaximumVoltage As Integer
  Public MinimumVoltage As Integer
  Public Phase As Integer
  Public Poles As Integer
  Public Poles2 As Integer
  Public RatedHertz As Integer
  Public RatedPower As Double
  Public InverterPower As Double
  Public RatedPower2 As Double
  Public RatedSpeed As Integer
  Public RatedSpeed2 As Integer
  Public RatingType As Constants.RatingType
  Public RatingUnit As Constants.PowerUnit
  Public StartingCurrent As Double
  Public StartingCurrent2 As Double
#End Region

  ''' <summary>
  ''' Scales FullLoadCurrent inversely with voltage from MinimumVoltage. For example, 10 A with
  ''' MinimumVoltage 380 at 400 V gives 9.5 A, since / is floating-point division here. Voltage 0
  ''' returns 0 instead of dividing, and a MinimumVoltage of 0 or less returns the current unscaled.
  ''' </summary>
  Public Function FullLoadCurrentVoltage(Voltage As Integer) As Double
    If Voltage = 0 Then
      FullLoadCurrentVoltage = 0
      Exit Function
    End If
    If MinimumVoltage > 0 Then
      FullLoadCurrentVoltage = FullLoadCurrent * (MinimumVoltage / Voltage)
    Else
      FullLoadCurrentVoltage = FullLoadCurrent
    End If
  End Function
  ''' <summary>
  ''' Applies the same scaling to FullLoadCurrent2, still relative to MinimumVoltage.
  ''' </summary>
  Public Function FullLoadCurrent2Voltage(Voltage As Integer) As Double
    If Voltage = 0 Then
      FullLoadCurrent2Voltage = 0
      Exit Function
    End If
    If MinimumVoltage > 0 Then
      FullLoadCurrent2Voltage = FullLoadCurrent2 * (MinimumVoltage / Voltage)
    Else
      FullLoadCurrent2Voltage = FullLoadCurrent2
    End If
  End Function
End Class
