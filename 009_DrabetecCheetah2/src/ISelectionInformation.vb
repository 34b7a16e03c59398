' Declares the read-write inputs a selection request must carry: a reference, duty values with
' their units and types, limits, scaling factors, interpolation and drive choices, and sound
' settings. Units are separate enum properties, so the numeric values carry no unit of their own.
#Region " Selection Information Interface "

Public Interface ISelectionInformation

#Region " Properties "

    Property Reference() As String
    Property SelectionType() As Constants.SelectionType

    ''' <summary>
    ''' Volume only has meaning together with VolumeUnit and VolumeType, and pressure below follows
    ''' the same pattern.
    ''' </summary>
    Property Volume() As Double
    Property VolumeUnit() As Constants.VolumeUnit
    Property VolumeType() As Constants.VolumeType

    Property Pressure() As Double
    Property PressureUnit() As Constants.PressureUnit
    Property PressureType() As Constants.PressureType

    Property PowerUnit() As Constants.PowerUnit
    Property VelocityUnit() As Constants.VelocityUnit
    ''' <summary>
    ''' Typed as the Constants.Hertz enumeration, unlike the Double Hertz on IMotor, so the two
    ''' properties are different types.
    ''' </summary>
    Property Hertz() As Constants.Hertz
    Property Phase() As Int32
    Property MinimumSpeed() As Int32
    Property MaximumSpeed() As Int32
    Property MaximumSound() As Int32
    Property MaximumPower() As Double
    Property MinimumDiameter() As Double
    Property MaximumDiameter() As Double
    Property MaximumVelocity() As Double
    Property MinimumDuty() As Double
    Property MaximumDuty() As Double
    Property MinimumTemperature() As Double
    Property MaximumTemperature() As Double
    Property MaximumTipSpeed() As Double
    Property MaxiumumSpecificFanPower() As Double

    Property Conditions() As Conditions

    Property SKUSpecified() As String
    Property SpeedSpecified() As Int32
    Property PitchSpecified() As Int32
    Property PitchAngleStepping() As Int32

    Property DynamicPressureFactor() As Double
    Property TipClearanceFactor() As Double

    Property VolumeFactor() As Double
    Property PowerFactor() As Double
    Property SpeedFactor() As Double

    Property InterpolationType() As Constants.InterpolationType

    Property UseSelectionsBelow100Percent() As Boolean
    Property UseRequestedDutyForCalculations() As Boolean
    Property DriveType() As Constants.DriveType

    ''' <summary>
    ''' SoundDistance has its own distance unit, separate from the other unit properties.
    ''' </summary>
    Property SoundDistance() As Double
    Property SoundDistanceUnit() As Constants.DistanceUnit
    Property SoundPropergation() As Int32

#End Region

End Interface

#End Region
