''' <summary>
''' Shared helpers for fan selection. CalculateDriveLoss turns the selection power into kW, reads a
''' percentage loss from one of two 21-point tables through a cubic spline, and returns the extra
''' power in kW. BearingLoadToShortString maps a bearing load to the single letter that
''' RALVOTROFan.FullDescription appends for bare-shaft drives.
''' </summary>
Public Class SelectionTools
    ''' <summary>
    ''' MatchPole 2 uses the higher loss table and any other value uses the lower one; the result is
    ''' always in kW, whatever the fan's own power unit. For example, a table value of 9.2 at 3 kW
    ''' gives (1 + 0.092) * 3 - 3 = 0.276 kW.
    ''' </summary>
    Public Shared Function CalculateDriveLoss(ByVal Fan As RALVOTROFan, ByVal MatchPole As Integer) As Double
        Dim Result As Double

        Dim Power As Double = Conversion.ChangePowerUnit(Fan.SelectionPower, Fan.SelectionInformation.PowerUnit, Constants.PowerUnit.kW)
        ' Power breakpoints in kW, ascending from 0.2 to 450, with 21 entries at indices 0 to 20.
        Dim x(20) As Double
        x(0) = 0.2
        x(1) = 0.3
        x(2) = 0.45
        x(3) = 0.6
        x(4) = 0.75
        x(5) = 1.5
        x(6) = 2.2
        x(7) = 3
        x(8) = 4.5
        x(9) = 6
        x(10) = 7.5
        x(11) = 15
        x(12) = 22.5
        x(13) = 30
        x(14) = 45
        x(15) = 60
        x(16) = 75
        x(17) = 150
        x(18) = 225
        x(19) = 300
        x(20) = 450

        ' Loss percentages fall as power rises and level off at 6.0 for 2-pole and 4.0 otherwise
        ' from 150 kW upward.
        Dim y(20) As Double

        If MatchPole = 2 Then
            y(0) = 24
            y(1) = 20
            y(2) = 17.5
            y(3) = 15
            y(4) = 14
            y(5) = 11.2
            y(6) = 10
            y(7) = 9.2
            y(8) = 8.4
            y(9) = 7.9
            y(10) = 7.6
            y(11) = 7.0
            y(12) = 6.6
            y(13) = 6.5
            y(14) = 6.4
            y(15) = 6.3
            y(16) = 6.2
            y(17) = 6.0
            y(18) = 6.0
            y(19) = 6.0
            y(20) = 6.0
        Else
            y(0) = 15
            y(1) = 13.5
            y(2) = 11.5
            y(3) = 10
            y(4) = 9.2
            y(5) = 7.4
            y(6) = 6.6
            y(7) = 6
            y(8) = 5.6
            y(9) = 5.3
            y(10) = 5.1
            y(11) = 4.6
            y(12) = 4.4
            y(13) = 4.3
            y(14) = 4.2
            y(15) = 4.1
            y(16) = 4.0
            y(17) = 4.0
            y(18) = 4.0
            y(19) = 4.0
            y(20) = 4.0
        End If

        With New CubicSpline(x, y)
            Result = .getValue(Power)
            Result = (1 + Result / 100) * Power - Power
        End With

        Return Result
    End Function

    Public Shared Function BearingLoadToShortString(ByVal BearingLoad As Constants.BearingLoad) As String
        Select Case BearingLoad
            Case Constants.BearingLoad.Extra : BearingLoadToShortString = "X"
            Case Constants.BearingLoad.Heavy : BearingLoadToShortString = "H"
            Case Constants.BearingLoad.Low : BearingLoadToShortString = "L"
            Case Constants.BearingLoad.Medium : BearingLoadToShortString = "M"
            ' Any bearing load not listed maps to "U".
            Case Else : BearingLoadToShortString = "U"
        End Select
    End Function
End Class
