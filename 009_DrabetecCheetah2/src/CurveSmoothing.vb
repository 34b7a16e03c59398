''' <summary>
''' Contains the methods used to smooth the Curve values
''' </summary>
Public Class CurveSmoothing
#Region "Methods"
    ''' <summary>
    ''' Smooths the Curve values
    ''' </summary>
    ''' <param name="Curve">The Curve to smooth</param>
    ''' <param name="SmoothingMethod">The method to use to smooth the Curve</param>
    ''' <remarks>Anchor Points: AddCurveFromChart, Draw_Power_Curve, Draw_EFF_Curve, D_Edit_Curve_Form, Render_Visible_Drawing, Print_Chart, Render_Drawing, Draw_Active_Points</remarks>
    Public Shared Sub SmoothCurve(ByRef Curve As Curve, Resolution As Integer, Optional ByVal SmoothingMethod As Smoothing.Method = Smoothing.Method.CubicSpline, Optional CoEfficient As Double = 0.0)
        ' A smoother is built for the chosen method. Every branch except None falls through to the
        ' shared passes below, which call setValues and then getValues on it.
        Dim smoother As Smoothing = Nothing

        Select Case SmoothingMethod
            Case Smoothing.Method.CubicSpline
                smoother = New CubicSpline

            Case Smoothing.Method.CatmullRom
                smoother = New CatmullRom

            Case Smoothing.Method.Bezier
                smoother = New Bezier(Nothing, Nothing, Bezier.eBezierMode.bmEqualDistance)
            Case Smoothing.Method.Polynomial
                smoother = New Polynomial
                ' Only a positive coefficient replaces the Polynomial's SmoothingCoEfficent. Zero
                ' or less leaves it as the Polynomial set it.
                If CoEfficient > 0 Then smoother.SmoothingCoEfficent = CoEfficient
            Case Smoothing.Method.None
                ' With no smoothing, the test arrays are cloned, so later edits to Volume or
                ' Pressure leave the test data alone. TestVolume and TestPressure must be non-null
                ' here because they are cloned without a check.
                Curve.Volume = CType(Curve.TestVolume.Clone, Double())
                Curve.Pressure = CType(Curve.TestPressure.Clone, Double())
                If Curve.PowerCurve AndAlso Curve.TestPower IsNot Nothing Then
                    Curve.Power = CType(Curve.TestPower.Clone, Double())
                End If
                If Curve.InputPowerCurve AndAlso Curve.TestInputPower IsNot Nothing Then
                    Curve.InputPower = CType(Curve.TestInputPower.Clone, Double())
                End If
                If Curve.RPMCurve AndAlso Curve.TestRPM IsNot Nothing Then
                    Curve.RPM = CType(Curve.TestRPM.Clone, Double())
                End If
                If Curve.AmpsCurve AndAlso Curve.TestAmps IsNot Nothing Then
                    Curve.Amps = CType(Curve.TestAmps.Clone, Double())
                End If

                ' Sound data is copied only when a sound unit is set and the array has one value
                ' per test volume.
                If Not Curve.dBType = Constants.SoundUnit.None AndAlso Curve.TestdB IsNot Nothing AndAlso Curve.TestdB.Length = Curve.TestVolume.Length Then
                    Curve.dB = CType(Curve.TestdB.Clone, Double())
                End If

                ' The method returns here because smoother is still Nothing, and the passes below
                ' would dereference it.
                Exit Sub

        End Select

        ' xa and ya are reused by every pass. Each result is cloned out so each Curve array owns
        ' its own copy rather than sharing these buffers.
        Dim xa() As Double, ya() As Double

        ' A series is smoothed only when its test array has one value per test volume. A missing
        ' or mismatched series keeps whatever array the Curve already held. The Curve's cut-off
        ' volumes are passed to getValues as bounds.
        If Not Curve.TestPressure Is Nothing AndAlso Curve.TestPressure.Length = Curve.TestVolume.Length Then

            smoother.setValues(Curve.TestVolume, Curve.TestPressure)
            smoother.getValues(Resolution, xa, ya, Curve.MinCutOffVolume, Curve.MaxCutOffVolume)

            ' Only this pass writes Volume. The later passes keep just ya and rely on the same
            ' TestVolume, Resolution and cut-offs to give matching x positions.
            Curve.Volume = CType(xa.Clone, Double())
            Curve.Pressure = CType(ya.Clone, Double())
        End If

        ' Power, input power, RPM and amps are each gated by their own flag on the Curve, as well
        ' as by the null and length checks.
        If Curve.PowerCurve AndAlso Not Curve.TestPower Is Nothing AndAlso Curve.TestPower.Length = Curve.TestVolume.Length Then

            smoother.setValues(Curve.TestVolume, Curve.TestPower)
            smoother.getValues(Resolution, xa, ya, Curve.MinCutOffVolume, Curve.MaxCutOffVolume)

            Curve.Power = CType(ya.Clone, Double())
        End If

        If Curve.InputPowerCurve AndAlso Not Curve.TestInputPower Is Nothing AndAlso Curve.TestInputPower.Length = Curve.TestVolume.Length Then

            smoother.setValues(Curve.TestVolume, Curve.TestInputPower)
            smoother.getValues(Resolution, xa, ya, Curve.MinCutOffVolume, Curve.MaxCutOffVolume)

            Curve.InputPower = CType(ya.Clone, Double())
        End If

        If Curve.RPMCurve AndAlso Not Curve.TestRPM Is Nothing AndAlso Curve.TestRPM.Length = Curve.TestVolume.Length Then

            smoother.setValues(Curve.TestVolume, Curve.TestRPM)
            smoother.getValues(Resolution, xa, ya, Curve.MinCutOffVolume, Curve.MaxCutOffVolume)

            Curve.RPM = CType(ya.Clone, Double())
        End If

        If Curve.AmpsCurve AndAlso Not Curve.TestAmps Is Nothing AndAlso Curve.TestAmps.Length = Curve.TestVolume.Length Then

            smoother.setValues(Curve.TestVolume, Curve.TestAmps)
            smoother.getValues(Resolution, xa, ya, Curve.MinCutOffVolume, Curve.MaxCutOffVolume)

            Curve.Amps = CType(ya.Clone, Double())
        End If

        ' Sound is gated by dBType instead of a flag, and SoundUnit.None turns it off.
        If Not Curve.dBType = Constants.SoundUnit.None AndAlso Not Curve.TestdB Is Nothing AndAlso Curve.TestdB.Length = Curve.TestVolume.Length Then

            smoother.setValues(Curve.TestVolume, Curve.TestdB)
            smoother.getValues(Resolution, xa, ya, Curve.MinCutOffVolume, Curve.MaxCutOffVolume)

            Curve.dB = CType(ya.Clone, Double())
        End If

    End Sub
#End Region
End Class
