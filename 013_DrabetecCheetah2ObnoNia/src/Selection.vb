' Runs a fan selection against a SQLite database. Selection opens the shared Connection, resets
' ResultCount and calls DataLayer.GetData. Each fan DataLayer reports through OnFanData then goes
' through a fixed chain of checks: twin-construction factors, plenum fit, aerodynamic selection,
' speed limits, motor, sound and ErP compliance. The first failing check stops the chain and
' leaves a RejectionText and RejectionResult on the fan. The handler then raises OnFanSelected or
' OnFanUnSelected and counts accepted fans, and the connection is closed in a Finally block once
' GetData returns or throws.
Imports Mono.Data.Sqlite

Public Class Selection
    ''' <summary>
    ''' WithEvents is required for the Handles clause on OnFanData to bind to this DataLayer.
    ''' </summary>
    Private WithEvents DataLayer As New DataLayer
    ''' <summary>
    ''' One connection per Selection instance, opened and closed around each Selection call and
    ''' reused by every handler call made during it.
    ''' </summary>
    Private Connection As New SqliteConnection(My.Settings.ConnectionString)

    ''' <summary>
    ''' Set by Selection before GetData runs; the handler reads it for each fan.
    ''' </summary>
    Private AeroDynamic As Boolean

    Public Event OnFanSelected(ByVal Fan As RALVOTROFan, ByRef Cancel As Boolean)
    Public Event OnFanUnSelected(ByVal Fan As RALVOTROFan, ByRef Cancel As Boolean)
    Public Event OnFanSelectionComplete(ByVal ResultCount As Integer)
    Public ResultCount As Integer = 0

    Public Debug As Boolean = False

    Private Sub OnFanData(ByVal Fan As RALVOTROFan, ByRef Cancel As Boolean) Handles DataLayer.OnFanData
        Dim Result As Boolean = True
        Dim Info As RALVOTROSelectionInformation = CType(Fan.SelectionInformation, RALVOTROSelectionInformation)

        ' Twin constructions outside the CBP group get scaled factors and a doubled area; this
        ' changes the fan object itself before any check runs.
        If Fan.FanGroupId <> "CBP" AndAlso (Info.Construction = "TwinScroll" Or Info.Construction = "TwinFrame") Then
            Info.VolumeFactor = 2.0
            Info.PowerFactor = 2.15
            Info.SpeedFactor = 1.04
            Fan.Area *= 2
        End If

        ' The plenum check runs only when a width is given; a diameter of 500 needs at least 750
        ' in both width and height. If both fail, the height result 6100 overwrites the width
        ' result, and a width with zero height always fails.
        If Info.PlenumWidth > 0 Then
            If Info.PlenumWidth < (1.5 * Fan.Diameter) Then
                Fan.RejectionText = "6000 - Fan will not fit in the width of the Plenum"
                Fan.RejectionResult = 6000
                Result = False
            End If
            If Info.PlenumHeight < (1.5 * Fan.Diameter) Then
                Fan.RejectionText = "6100 - Fan will not fit in the height of the Plenum"
                Fan.RejectionResult = 6100
                Result = False
            End If
        End If

        If Result Then
            If AeroDynamic Then
                ' A zero volume skips the aerodynamic selection and counts as success, but the fan
                ' still goes through the limit, motor, sound and ErP checks.
                If Fan.SelectionInformation.Volume > 0 Then
                    Result = (New AeroDynamicSelection().AerodynamicSelection(Fan, Fan.SelectionInformation, Nothing) = Constants.SelectionResult.Success)
                    If Result Then
                        ' The range flag is True only strictly between the curve's minimum and
                        ' maximum wide-open volume.
                        Fan.RecommendedOperatingRange = ((Fan.SelectionWideOpenVolume > Fan.Curves.MinimumWOV) And (Fan.SelectionWideOpenVolume < Fan.Curves.MaximumWOV))
                    End If
                Else
                    Result = True
                End If

                If Result And (Fan.FanType = Constants.FanType.Centrifugal Or Fan.FanType = Constants.FanType.AxialTurbo Or Fan.FanType = Constants.FanType.Mixed) Then
                    ' Speeds of 10000 or more are rejected without a limits lookup, and both kinds
                    ' of failure share rejection code 2000.
                    If Fan.SelectionSpeed < 10000 Then
                        Result = DataLayer.ApplyLimitsFilter(Fan, Connection)
                    Else
                        Result = False
                    End If

                    If Not Result Then
                        Fan.RejectionText = "2000 - No Suitable Class Found For Operating Speed (" & Math.Round(Fan.SelectionSpeed) & ") or Below Minimum Speed "
                        Fan.RejectionResult = 2000
                    End If
                End If

                If Result Then
                    ' The motor check passes when MotorSelection returns a count above zero for
                    ' the fan's pole number.
                    Result = (DataLayer.MotorSelection(Fan, Connection, Fan.Poles, Nothing) > 0)
                    If Not Result Then
                        Fan.RejectionText = "7000 - No Motor Found"
                        Fan.RejectionResult = 7000
                        Result = False
                    End If
                End If

                If Result Then
                    ' Sound data is filled in, but its outcome never rejects a fan.
                    Call DataLayer.SoundSelection(Fan, Connection)
                End If

                If Result Then
                    Dim ErpType As EnergyCalculation.ErPImpellerType
                    Dim InstallationType As Constants.InstallationType = Constants.InstallationType.Motor_In_Airstream
                    Dim WithInletBox As Boolean = False

                    ' Groups not listed keep the enum's default impeller type and the
                    ' motor-in-airstream installation; the airfoil groups also switch on the
                    ' inlet-box flags.
                    Select Case Fan.FanGroupId
                        Case "ADA", "BDB", "BSB"
                            ErpType = EnergyCalculation.ErPImpellerType.BackwardForwardCurve
                        Case "FSA", "FDA", "CBP"
                            ErpType = EnergyCalculation.ErPImpellerType.ForwardCurved
                        Case "BPFM", "BPHM", "BPHV"
                            ErpType = EnergyCalculation.ErPImpellerType.AirfoilCurve
                            InstallationType = Constants.InstallationType.Direct_Without_Casing
                            WithInletBox = True
                    End Select

                    Dim Energy As New EnergyCalculation(Constants.EnergyCalculationPowerType.LowPowerOverride, 1, True, 0.0, 0.0, ErpType, InstallationType)
                    Energy.CalculateEnergy(Fan, Nothing)
                    Fan.Energy = Energy.Output
                    ' The specific fan power is copied from the energy output before the ErP
                    ' calculation runs.
                    Fan.SelectionSpecificFanPower = Fan.Energy.SpecificFanPower
                    Energy.CalculateErP(Fan, False, WithInletBox, False, 0.0, 0.0, WithInletBox)
                    Fan.ErPCompliance = Energy.ErPOutput
                    ' A fan passes if it meets the 2015 ErP level or is exempt.
                    Result = Fan.ErPCompliance.ErPComplient2015 Or Fan.ErPCompliance.ErPExempt

                    If Not Result Then
                        Fan.RejectionText = "9000 - Failed ErP Compliance Check"
                        Fan.RejectionResult = 9000
                    End If
                End If
            Else
                Result = True
            End If
        End If

        If Result Then
            ' Cancel is passed by reference, so a listener that sets it passes the value back
            ' through DataLayer's event.
            RaiseEvent OnFanSelected(Fan, Cancel)
            ' The count rises even if a listener sets Cancel.
            ResultCount += 1
        Else
            RaiseEvent OnFanUnSelected(Fan, Cancel)
        End If
    End Sub

    ''' <summary>
    ''' Shadows hides any inherited member of the same name; the fan returned is whatever GetData
    ''' returns.
    ''' </summary>
    Public Shadows Function Selection(ByVal Info As RALVOTROSelectionInformation, Optional ByVal DoAeroDynamic As Boolean = True) As RALVOTROFan
        Try
            AeroDynamic = DoAeroDynamic
            Connection.Open()

            'Do Selection
            ResultCount = 0
            Selection = DataLayer.GetData(Info, Connection)

            ' Not raised if GetData throws, though the connection is still closed.
            RaiseEvent OnFanSelectionComplete(ResultCount)
        Finally
            Connection.Close()
        End Try
    End Function

    'Unify the functions between all selections
    Public Function Selection2(ByVal Info As RALVOTROSelectionInformation, ByVal Groups As ArrayList, Optional ByVal DoAeroDynamic As Boolean = True) As RALVOTROFan
        ' Groups is not passed on; only Info and the aerodynamic flag reach Selection.
        Return Selection(Info, DoAeroDynamic)
    End Function
End Class
