' Serializable fan type that adds this product line's selection data to the base fan: group and
' test identifiers, speeds, drive, sound, isolator and ErP results. The constructor swaps
' SelectionInformation for a RALVOTROSelectionInformation, because FullDescription here and
' OnFanData in Selection cast it back to that type to read bearing and plenum data. The
' constructor also fills ChartOptions with this product line's colours, pane layout and reference
' lists. FullDescription assembles the display label from Description, pitch angle, FanStyle, a
' bearing letter and FanClass.
Imports System.Drawing

<Serializable()>
Public Class RALVOTROFan
    Inherits Drabetec.Cheetah2.Fan

    Friend OutletWidth As Double

    Friend SmoothingMethod As String
    Friend SmoothingCoEfficient As Integer

    Public SelectionType As RALVOTROConstants.SelectionType = RALVOTROConstants.SelectionType.Cheetah
    Public FanGroupId As String
    Public ResultIndex As Integer
    Public FanTestId As String
    Public TestSpeed As Integer
    Public TestSize As Integer
    Public DesignSpeed As Integer
    Public ImpellerDesign As String
    Public FanStyle As String
    Public FanClass As String
    Public Poles As Integer
    Public Drives As Drives = New Drives
    Public FanJ As Single
    Public FanShaft As Integer
    Public SoundDesign As SoundDesign
    Public Isolators As Isolators
    ''' <summary>
    ''' Both flags start True; Selection.OnFanData overwrites RecommendedOperatingRange only after a
    ''' successful aerodynamic selection, so fans that skip that step keep True.
    ''' </summary>
    Public Standard As Boolean = True
    Public RecommendedOperatingRange As Boolean = True
    Public DriveLoss As Double
    Public FanDimensionId As String
    Public ErPCompliance As EnergyCalculation.clsErPComplianceOutput

    Public ReadOnly Property FullDescription() As String
        Get
            ' Axial fans with a positive pitch angle get only Description plus the rounded angle,
            ' e.g. 31.6 gives "Desc / 32°", and FanStyle and FanClass are ignored; Math.Round
            ' rounds halves to even, so 32.5 also gives 32.
            If FanType = Constants.FanType.Axial And SelectionPitchAngle > 0 Then
                Return Description & " / " & Math.Round(SelectionPitchAngle) & "°" 'Use the Selection Pitch Angle to Select the Appropriate Description
            ElseIf FanType <> Constants.FanType.RoofExtract And FanType <> Constants.FanType.Mixed And (FanStyle <> "" Or FanClass <> "") Then
                FullDescription = Description
                If FanStyle <> "" Then
                    FullDescription = Description & "/" & FanStyle
                    If SelectionInformation IsNot Nothing Then
                        If SelectionInformation.DriveType = Constants.DriveType.Bare_Shaft Then
                            ' The bearing letter is appended with no separator only for bare-shaft
                            ' drives, e.g. "Desc/StyleH"; the cast throws if SelectionInformation
                            ' has been replaced with another type.
                            FullDescription &= SelectionTools.BearingLoadToShortString(CType(SelectionInformation, RALVOTROSelectionInformation).Bearing)
                        End If
                    End If
                End If
                ' The class is appended even without a style, e.g. "Desc (C)".
                If FanClass <> "" Then FullDescription &= " (" & FanClass & ")"
            Else
                FullDescription = Description
            End If
        End Get
    End Property

    Public Sub New()
        MyBase.New()
        ' Later code casts SelectionInformation to RALVOTROSelectionInformation, so it must start as
        ' that type.
        SelectionInformation = New RALVOTROSelectionInformation

        With Me.ChartOptions
            .ColorPressure = Color.FromArgb(255, 36, 92, 175)
            .ColorPower = Color.FromArgb(255, 0, 153, 0)
            .ColorEfficiency = Color.FromArgb(255, 254, 0, 2)
            .ColorDynamic = Color.FromArgb(255, 255, 153, 0)
            .ColorSystem = Color.FromArgb(255, 0, 102, 255)
            .ColorSound = Color.FromArgb(255, 0, 0, 255)
            .ColorSFP = Color.FromArgb(255, 0, 0, 255)
            .ColorSelected = Color.Transparent

            .ColorMaxSpeed = Color.FromArgb(255, 36, 92, 175)
            .PlotStartPoint = 1
            .PlotEndPoint = 28
            .OverrideMaximumSpeedToFactorOfSelectionSpeed = 1.5
            ' The middle pane is Nothing cast to ChartType, which is the enum's zero value; the
            ' proportions 1, 2, 1 pair with these three panes in order.
            .CustomCombinedPaneList.AddRange(New Constants.ChartType() {Constants.ChartType.P_Combined, CType(Nothing, Constants.ChartType), Constants.ChartType.SFP_C})
            .CustomCombinedProportions.AddRange(New Single() {1, 2, 1})

            .ShowPitchAngleLabels = True
            .ScaleChart = False
            .MinSpaceRight = 30
            .MinSpace = 60
            .ShowMinimumMaximumWOVCurves = True

            .PreventOverlapOnLabels = False

            ' Clearing first makes these values replace whatever the base class put in the list
            ' rather than add to it.
            .EfficiencyList.Clear()
            .EfficiencyList.AddRange(New Double() {-20, -30, -40, -50, -60, -65, -70, -75, -78, -80, -90, 20, 30, 40, 50, 60, 65, 70, 75, 78, 80})
            .PowerList.Clear()
            ' 28 power steps from 0.18 to 315, replacing the base list in the same way.
            .PowerList.AddRange(New Double() {0.18, 0.25, 0.37, 0.55, 0.75, 1.1, 1.5, 2.2, 3, 4, 5.5, 7.5, 11, 15, 18.5, 22, 30, 37, 45, 55, 75, 90, 110, 132, 160, 200, 250, 315})
        End With
    End Sub
End Class
