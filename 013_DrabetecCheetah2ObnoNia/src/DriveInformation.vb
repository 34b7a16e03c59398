''' <summary>
''' Holds the drive-selection options: flags for which belt sections and motor pole counts are
''' allowed, bearing load, start time, required L50 and L10 lives, and fan handing, motor position
''' and arrangement.
''' </summary>
<Serializable()>
Public Class DriveInformation
    Public Distance As Single
    Public SPZ As Boolean
    Public BearingLoad As Constants.BearingLoad
    Public StartTime As Single
    Public SPA As Boolean
    Public SPB As Boolean
    Public SPC As Boolean
    Public Pole2 As Boolean
    Public Pole4 As Boolean
    Public Pole6 As Boolean
    Public Pole8 As Boolean
    Public L50_Life As Single
    Public L10_Life As Single
    Public FanHanding As Constants.FanHanding
    Public MotorPosition As Constants.MotorPosition
    Public FanArrangement As Constants.FanArrangement
End Class
