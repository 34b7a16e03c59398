''' <summary>
''' Holds a serializable record of one attenuator item: its type, its module and type strings, its
''' dimensions, velocity and pressure loss, and one attenuation value for each octave band from 63
''' Hz to 8000 Hz.
''' </summary>
<Serializable()>
Public Class Attenuator
    Inherits BaseItem
    Public AttenuatorType As Constants.AttenuatorType
    Public ModuleStr As String
    Public TypeStr As String
    Public Length As Double
    Public Width As Double
    Public Height As Double
    Public Diameter As Double
    Public Velocity As Double
    Public PressureLoss As Double
    Public Attenuation63Hz As Double
    Public Attenuation125Hz As Double
    Public Attenuation250Hz As Double
    Public Attenuation500Hz As Double
    Public Attenuation1000Hz As Double
    Public Attenuation2000Hz As Double
    Public Attenuation4000Hz As Double
    Public Attenuation8000Hz As Double
End Class
