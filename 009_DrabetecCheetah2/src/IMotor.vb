' Declares the read-write properties a motor type must expose, covering its rating, frame, speed,
' voltage limits, currents, frequency, enclosure and four efficiency figures.
#Region " Motor Interface "

Public Interface IMotor
#Region " Properties "
    Property RatingType() As Constants.RatingType

    Property RatedPower() As Double
    Property FrameSize() As Int32
    Property Poles() As Int32
    Property RatedSpeed() As Int32
    Property MinimumVoltage() As Int32
    Property MaximumVoltage() As Int32
    Property Phase() As Int32
    Property FullLoadCurrent() As Double
    Property StartingCurrent() As Double
    Property RatedHertz() As Int32
    Property Hertz() As Double
    Property Enclosure() As String
    ''' <summary>
    ''' The efficiency figures are four separate Double properties, so each one is set individually.
    ''' </summary>
    Property Efficiency25() As Double
    Property Efficiency50() As Double
    Property Efficiency75() As Double
    Property Efficiency100() As Double
#End Region


End Interface

#End Region
