' Selects a fan operating point for a requested duty across a fan's set of test curves.
' AerodynamicSelection converts the duty to SI units on a test-density basis and scales it onto
' each curve's test speed and diameter. It then calls one Intercept method per curve. Those
' methods write into the curve's Intercept fields, which the selection reads afterwards, so each
' intercept must run before its fields are used. A curve is then chosen, or a pitch angle is
' interpolated between two neighbours, and the fan laws rescale the intercept to the selection
' speed and diameter before velocities, efficiencies, specific fan power and filters are worked
' out. Results land in the duty point's SelectionData and, for the active duty point, are copied
' onto the Fan in the Finally block.
Imports System.Runtime.InteropServices

''' <summary>
''' COM interop generates no class interface for this type.
''' </summary>
<ClassInterface(ClassInterfaceType.None)>
Public Class AeroDynamicSelection

    ''' <summary>
    ''' Shared by every instance. When True, AerodynamicSelection skips CalculateKfRProfile, so each
    ''' curve keeps whatever KfR array it already holds instead of having it rebuilt or cleared.
    ''' </summary>
    Public Shared LegacyMode As Boolean = False

#Region " Extra Selection Info "

    ''' <summary>
    ''' Raised once per curve at the start of the intercept loop, before that curve's KpR and KfR
    ''' profiles are built and before it is intercepted.
    ''' </summary>
    Public Event CustomCurveCorrection(ByVal Fan As Fan, ByVal Curve As Curve, ByVal Handled As Boolean)
    ''' <summary>
    ''' Lets a handler supply velocity pressure and velocity for a volume in m³/s at the given
    ''' density. Setting Handled to True makes the caller skip its own outlet-area calculation.
    ''' Raised twice per selection: once on the requested volume and once on the final selection
    ''' volume.
    ''' </summary>
    Public Event CustomVelocityPressure(ByVal Fan As Fan, ByVal MetricVolume As Double, ByVal Density As Double, ByRef MetricVelocityPressure As Double, ByRef MetricVelocity As Double, ByRef Handled As Boolean)

#End Region

#Region " Event Delegates "

    ''' <summary>
    ''' Raised only when CalculateStageIdle is set, after a curve has been chosen. The handler may
    ''' replace ChosenCurve, and a RejectionResult above zero left on the Fan rejects the selection.
    ''' </summary>
    Public Event StageSeriesIding(ByRef Fan As Fan, ByVal InterceptVolume As Double, ByVal InterceptPressure As Double, ByRef ChosenCurve As Integer)

    ''' <summary>
    ''' Signature of the lambda in AerodynamicSelection that builds a curve between A and B at pitch
    ''' angle Target, hands it back through T and reports whether its intercept was accepted.
    ''' </summary>
    Public Delegate Function InterpolateAndInterceptDelegate(A As Curve, B As Curve, Target As Double, ByRef T As Curve) As Boolean

#End Region

#Region " Calculations - Public Functions "

    ''' <summary>
    ''' Calculates Kp for given conditions
    ''' </summary>
    ''' <param name="Volume"></param>
    ''' <param name="TotalPressure"></param>
    ''' <param name="Power"></param>
    ''' <param name="BarometricPressure"></param>
    ''' <returns></returns>
    ''' <remarks>Formula found on page 7 of BS848-2:1997</remarks>
    Public Shared Function CalculateKp(ByVal Volume As Double, ByVal TotalPressure As Double, ByVal Power As Double, ByVal BarometricPressure As Double)

        ' Ratio of total pressure to barometric pressure, both in Pa. A zero TotalPressure makes
        ' the log ratio below 0/0, giving NaN.
        Dim gamma As Double = TotalPressure / BarometricPressure

        ' 0.4/1.4 is (k−1)/k for k = 1.4. Power×1000 turns kW into W, dividing by volume in m³/s
        ' gives a pressure in Pa, and that pressure is then made relative to barometric pressure.
        Dim Phi As Double = ((0.4 / 1.4) * (Power * 1000 / Volume)) / BarometricPressure

        ' Example: 10 m³/s, 1000 Pa and 12 kW at 101325 Pa give gamma ≈ 0.00987 and Phi ≈ 0.00338,
        ' so Kp ≈ 0.9951 × 1.0017 ≈ 0.997. Both factors approach 1 as pressure and power become
        ' small relative to barometric pressure.
        Return (Math.Log(1 + gamma) / gamma) * (Phi / Math.Log(1 + Phi))

    End Function

    ''' <summary>
    ''' Calculates a KpR when two FanProperties and two Tests are given
    ''' </summary>
    ''' <param name="TestVolume"></param>
    ''' <param name="TestFanStaticPressure"></param>
    ''' <param name="TestPowerkW"></param>
    ''' <param name="TestDiameter"></param>
    ''' <param name="TestSpeed"></param>
    ''' <param name="Diameter"></param>
    ''' <param name="Speed"></param>
    ''' <param name="TestOutletArea"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function CalculateKpR(ByVal TestVolume As Double, ByVal TestFanStaticPressure As Double, ByVal TestPowerkW As Double, ByVal TestDiameter As Double, ByVal TestSpeed As Double, ByVal TestOutletArea As Double, ByVal Diameter As Double, ByVal Speed As Double, ByVal Density As Double, ByVal BarometricPressure As Double) As Double

        Dim returnValue As Double

        ' A zero or negative test volume returns 1, meaning no compressibility correction. It also
        ' keeps CalculateKp from dividing by a zero volume.
        If TestVolume > 0 Then

            Dim newStaticPressure As Double
            Dim VelocityPressure As Double

            ' Loop Variable
            Dim KpA As Double
            Dim KpB As Double

            ' The barometric pressure must already be in Pa; AerodynamicSelection converts it
            ' before calling.
            Dim BarometricPressureInPa As Double = BarometricPressure

            ' Outlet velocity pressure 0.5·ρ·v², with v = volume / outlet area, lifts the test
            ' static pressure to a total pressure for Kp. A zero outlet area makes it infinite.
            VelocityPressure = 0.5 * Density * (TestVolume / TestOutletArea) ^ 2
            newStaticPressure = TestFanStaticPressure + VelocityPressure

            ' KpA is the Kp of the test point itself and stays fixed; only KpB is refined by the
            ' loop.
            KpA = CalculateKp(TestVolume, newStaticPressure, TestPowerkW, BarometricPressureInPa)
            ' Seeding KpB with KpA makes the first pass scale with a Kp ratio of 1.
            KpB = KpA

            Dim kpBpre, _DP, _fCurvePt1_3, _fPT As Double

            Do

                ' Kept so the loop condition can measure how far KpB moved during this pass.
                kpBpre = KpB

                ' Fan laws with the current Kp ratio: volume scales with speed × diameter³,
                ' pressure with speed² × diameter², and power with speed³ × diameter⁵. Example:
                ' going from a 1500 rpm test to 1800 rpm at the same diameter scales volume by
                ' 1.2, pressure by 1.44 and power by 1.728, before the KpA/KpB factor is applied.
                Dim _Fvol As Double = TestVolume * (Speed / TestSpeed) * (Diameter / TestDiameter) ^ 3 * (KpA / KpB)
                _DP = newStaticPressure * (Speed / TestSpeed) ^ 2 * (Diameter / TestDiameter) ^ 2 * (KpA / KpB)
                _fCurvePt1_3 = VelocityPressure * (Speed / TestSpeed) ^ 2 * (Diameter / TestDiameter) ^ 2
                _fPT = TestPowerkW * (Speed / TestSpeed) ^ 3 * (Diameter / TestDiameter) ^ 5 * (KpA / KpB)

                ' Kp of the scaled point. Each new KpB changes the scaled point it is computed
                ' from, so the loop repeats until successive KpB values differ by no more than
                ' 0.0001.
                KpB = CalculateKp(_Fvol, _DP, _fPT, BarometricPressureInPa)

            Loop While Math.Abs(kpBpre - KpB) > 0.0001

            ' Example: KpA 0.997 and a converged KpB of 0.990 give about 1.0071, which passes the
            ' floor below unchanged; a result of 1.002 would be raised to 1.005.
            Dim Result As Double = KpA / KpB

            ' Maintain a Kp minimum of 1.005
            returnValue = If(Result < 1.005, 1.005, Result)

        Else
            returnValue = 1
        End If

        Return returnValue

    End Function

    ''' <summary>
    ''' Fills Curve.KpR with one correction per curve point, scaling each test point from the
    ''' curve's own diameter and speed to the given ones. A zero Speed leaves KpR as Nothing, which
    ''' InterceptConstantSystem reads as a factor of 1 on every point. AerodynamicSelection passes 0
    ''' for variable-speed selections in its first pass.
    ''' </summary>
    Public Sub CalculateKpRProfile(ByVal Curve As Curve, ByVal Diameter As Double, ByVal Speed As Double, ByVal Density As Double, ByVal BarometricPressure As Double)

        ' Cleared first so a profile from an earlier selection cannot survive when Speed is 0.
        Curve.KpR = Nothing

        If Speed <> 0 Then

            ' Pressure and Power are indexed with the same bounds, so both must be at least as
            ' long as Volume.
            Dim profileLength As Integer = Curve.Volume.Length - 1

            Dim TempKpR(profileLength) As Double

            For c As Integer = 0 To profileLength

                TempKpR(c) = CalculateKpR(Curve.Volume(c), Curve.Pressure(c), Curve.Power(c), Curve.Diameter, Curve.Speed, Curve.OutletArea, Diameter, Speed, Density, BarometricPressure)

            Next

            Curve.KpR = TempKpR

        End If

    End Sub

    ''' <summary>
    ''' Returns the share of the scaled fan pressure that is left after the accessories' pressure
    ''' loss. The test point is scaled to Speed and Diameter by the fan laws, and each scaling is
    ''' skipped when its target is zero or less. Example: a scaled 500 Pa point with a 50 Pa loss
    ''' gives (500 − 50) / 500 = 0.9.
    ''' </summary>
    Public Shared Function CalculateKfR(ByVal Accessories As Accessories, ByVal TestVolume As Double, ByVal TestFanStaticPressure As Double, ByVal TestDiameter As Double, ByVal TestSpeed As Double, ByVal Area As Double, ByVal Diameter As Double, ByVal Speed As Double) As Double

        Dim fanVolume As Double = TestVolume
        Dim fanPressure As Double = TestFanStaticPressure

        ' A zero pressure would make the ratio 0/0, so it is answered with 1 instead.
        If fanPressure <> 0 Then

            If Speed > 0 Then

                fanVolume *= Speed / TestSpeed
                fanPressure *= (Speed / TestSpeed) ^ 2

            End If

            If Diameter > 0 Then

                fanVolume *= (Diameter / TestDiameter) ^ 3
                fanPressure *= (Diameter / TestDiameter) ^ 2

            End If
            ' Accessories.CalculatePressureLoss receives the scaled volume and the area passed in
            ' by the caller.
            Return (fanPressure - Accessories.CalculatePressureLoss(fanVolume, Area)) / fanPressure

        Else
            Return 1
        End If

    End Function

    ''' <summary>
    ''' Compares two doubles by how many representable values lie between them, rather than by an
    ''' absolute tolerance. Reinterpreting the bits as a Long orders same-sign doubles, so
    ''' neighbouring values differ by 1, and units is how many such steps apart they may be.
    ''' Example: 1.0 and the next double above it are 1 unit apart, so with units 2 the function
    ''' returns True.
    ''' </summary>
    Public Function HasMinimalDifference(ByVal value1 As Double, ByVal value2 As Double, ByVal units As Integer) As Boolean
        Dim bits1 As Long = BitConverter.DoubleToInt64Bits(value1)
        Dim bits2 As Long = BitConverter.DoubleToInt64Bits(value2)
        ' if the sign bits are different, 
        ' then only a zero value comparison works 
        If (bits1 >> 63) <> (bits2 >> 63) Then
            Return value1 = value2
        End If
        ' compare the exponent and mantissa bits 
        Return Math.Abs(bits1 - bits2) <= units
    End Function

    ''' <summary>
    ''' Fills Curve.KfR only when the accessories use a K factor. Otherwise KfR stays Nothing
    ''' and every point counts as 1. Each point is scaled with Diameter and
    ''' Speed, and the loss uses Area.
    ''' </summary>
    Public Sub CalculateKfRProfile(ByVal Fan As Fan, ByVal Curve As Curve, ByVal Diameter As Double, ByVal Speed As Double, ByVal Area As Double)

        ' Cleared first so curves whose accessories do not use a K factor end with no profile
        ' rather than an old one.
        Curve.KfR = Nothing

        Dim Accessories As Accessories = Fan.Accessories

        ' Fan.Accessories must not be Nothing here.
        If Accessories.UseKFactor Then

            Dim profileLength As Integer = Curve.Volume.Length - 1

            Dim TempKfR(profileLength) As Double

            For c As Integer = 0 To profileLength

                ' Each point uses the curve's own test diameter and speed as the scaling base, and
                ' the area passed in for the loss.
                TempKfR(c) = CalculateKfR(Accessories, Curve.Volume(c), Curve.Pressure(c), Curve.Diameter, Curve.Speed, Area, Diameter, Speed)

            Next

            Curve.KfR = TempKfR

        End If

    End Sub

#End Region

#Region " Methods "

    ''' <summary>
    ''' Intercepts Fan on a CONSTANT VOLUME basis
    ''' </summary>
    ''' <param name="Curve"></param>
    ''' <param name="Curves"></param>
    ''' <param name="InterceptVolume"></param>
    ''' <param name="InterceptPressure"></param>
    ''' <param name="FanHasInterception"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function InterceptConstantVolume(ByVal Curve As Curve, ByVal Curves As Curves, ByVal InterceptVolume As Double, ByVal InterceptPressure As Double, ByRef FanHasInterception As Boolean, Optional ByVal ConsiderCompressibilty As Boolean = False) As Boolean

        ' Intercepts at the requested volume: finds the first segment whose two volumes bracket
        ' it, then interpolates pressure, power, input power, rpm, sound and amps at that volume.
        ' Results go into the curve's Intercept fields, and the return value mirrors InterceptOK.
        ' FanHasInterception is only ever set to True, so the caller can pass one flag through
        ' many curves.
        Dim aeroVolume As Double = InterceptVolume

        ' The flags and volume duty are reset first, so a failed call cannot leave InterceptOK
        ' True from an earlier selection. The other Intercept values are written only on success.
        Curve.InterceptHasStalled = False
        Curve.InterceptText = ""

        Curve.InterceptOK = False
        Curve.InterceptDuty = 0

        Dim iPressure As Double

        Dim A_P1 As Double
        Dim A_P2 As Double

        Dim A_V1 As Double
        Dim A_V2 As Double

        Dim A_Interception As Double
        Dim B_V1_S As Double
        Dim B_V2_S As Double
        Dim A_Ratio_I As Double

        Dim P_power As Double
        Dim A_P_Power1 As Double
        Dim A_P_Power2 As Double

        Dim P_powerInput As Double
        Dim A_P_PowerInput1 As Double
        Dim A_P_PowerInput2 As Double

        Dim P_rpm As Double
        Dim A_P_rpm1 As Double
        Dim A_P_rpm2 As Double

        Dim P_dB As Double
        Dim A_P_dB1 As Double
        Dim A_P_dB2 As Double

        Dim P_Amps As Double
        Dim A_P_Amps1 As Double
        Dim A_P_Amps2 As Double

        ' Walks segments (RowIDX−1, RowIDX), skipping Curves.MinimumPointOffset points at the
        ' start and MaximumPointOffset at the end. Example: 10 points with offsets 1 and 2 give
        ' RowIDX 2 to 7, so points 1 to 7 are used.
        For RowIDX As Object = 1 + Curves.MinimumPointOffset To Curve.Volume.Length - 1 - Curves.MaximumPointOffset

            A_V1 = Curve.Volume(RowIDX)
            A_V2 = Curve.Volume(RowIDX - 1)

            A_P1 = Curve.Pressure(RowIDX)
            A_P2 = Curve.Pressure(RowIDX - 1)

            ' Optional series are read only when the curve's flags say they exist.
            If Curve.PowerCurve Then

                A_P_Power1 = Curve.Power(RowIDX)
                A_P_Power2 = Curve.Power(RowIDX - 1)

            End If

            If Curve.InputPowerCurve Then

                A_P_PowerInput1 = Curve.InputPower(RowIDX)
                A_P_PowerInput2 = Curve.InputPower(RowIDX - 1)

            End If

            If Curve.RPMCurve Then

                A_P_rpm1 = Curve.RPM(RowIDX)
                A_P_rpm2 = Curve.RPM(RowIDX - 1)

            End If

            If Curve.SoundCurve Then

                A_P_dB1 = Curve.dB(RowIDX)
                A_P_dB2 = Curve.dB(RowIDX - 1)

            End If

            If Curve.AmpsCurve Then

                A_P_Amps1 = Curve.Amps(RowIDX)
                A_P_Amps2 = Curve.Amps(RowIDX - 1)

            End If

            B_V1_S = A_V1
            B_V2_S = A_V2

            ' The test only succeeds where Volume(RowIDX) ≤ target ≤ Volume(RowIDX−1), so volume
            ' must fall as the index rises, with point 0 as the highest-volume point. Segments
            ' with equal volumes are skipped because the ratio below would divide by zero. The
            ' first matching segment wins.
            If aeroVolume >= B_V1_S And aeroVolume <= B_V2_S And A_V1 <> A_V2 Then

                Curve.InterceptOK = True

                A_Interception = aeroVolume

                Exit For

            End If

        Next

        ' The intercept volume must lie inside both the curve's limits and the curve set's limits;
        ' a MaximumVolume of 0 means no upper limit.
        If Curve.InterceptOK AndAlso (Not (A_Interception >= Curve.MinimumVolume And (Curve.MaximumVolume = 0 Or A_Interception <= Curve.MaximumVolume)) Or Not (A_Interception >= Curves.MinimumVolume And (Curves.MaximumVolume = 0 Or A_Interception <= Curves.MaximumVolume))) Then

            Curve.InterceptOK = False
            Curve.InterceptText = "Outside Volume Flow Limits"

        End If

        If Curve.InterceptOK Then

            FanHasInterception = True

            ' The ratio is 0 at the RowIDX point and 1 at the RowIDX−1 point. Example: volumes 8
            ' and 10 with a target of 9 give 0.5, so pressures of 600 and 400 give 500 Pa.
            A_Ratio_I = (aeroVolume - B_V1_S) / (B_V2_S - B_V1_S)

            ' Linear Interpolation of Curve Variables
            iPressure = A_P1 + (A_P2 - A_P1) * A_Ratio_I

            If Curve.PowerCurve Then
                P_power = A_P_Power1 + (A_P_Power2 - A_P_Power1) * A_Ratio_I
            Else
                ' Without a power series, the curve's single power figure is used unchanged at
                ' every volume.
                P_power = Curve.SinglePower
            End If

            If Curve.InputPowerCurve Then
                P_powerInput = A_P_PowerInput1 + (A_P_PowerInput2 - A_P_PowerInput1) * A_Ratio_I
            Else
                P_powerInput = 0
            End If

            If Curve.RPMCurve Then
                P_rpm = A_P_rpm1 + (A_P_rpm2 - A_P_rpm1) * A_Ratio_I
            Else
                P_rpm = 0
            End If

            If Curve.SoundCurve Then
                P_dB = A_P_dB1 + (A_P_dB2 - A_P_dB1) * A_Ratio_I
            Else
                P_dB = 0
            End If

            If Curve.AmpsCurve Then
                P_Amps = A_P_Amps1 + (A_P_Amps2 - A_P_Amps1) * A_Ratio_I
            Else
                P_Amps = 0
            End If

            Curve.InterceptVolume = A_Interception
            Curve.InterceptPressure = iPressure
            Curve.InterceptPower = P_power
            Curve.InterceptInputPower = P_powerInput
            Curve.InterceptRPM = P_rpm
            Curve.InterceptdB = P_dB
            Curve.InterceptAmp = P_Amps

            ' Efficiency in percent, with volume in m³/s, pressure in Pa and power in kW: Q·p
            ' gives W, and dividing by P×1000 then multiplying by 100 is the same as dividing by
            ' P×10. Example: 10 m³/s × 500 Pa with 6.25 kW gives 80.
            Curve.InterceptEfficiency = (A_Interception * iPressure) / (P_power * 10)

            ' Here the intercept volume equals the requested volume, so the volume duty is exactly
            ' 100. The pressure duty shows how far the curve sits above or below the request; for
            ' example, 550 Pa against 500 Pa gives 110.
            Curve.InterceptDuty = (A_Interception / InterceptVolume) * 100
            Curve.InterceptPressureDuty = (iPressure / InterceptPressure) * 100

        End If

        Return Curve.InterceptOK

    End Function

    ''' <summary>
    ''' Intercepts Fan on a CONSTANT PRESSURE basis
    ''' </summary>
    ''' <param name="Curve"></param>
    ''' <param name="Curves"></param>
    ''' <param name="InterceptVolume"></param>
    ''' <param name="InterceptPressure"></param>
    ''' <param name="FanHasInterception"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function InterceptConstantPressure(ByVal Curve As Curve, ByVal Curves As Curves, ByVal InterceptVolume As Double, ByVal InterceptPressure As Double, ByRef FanHasInterception As Boolean, Optional ByVal ConsiderCompressibilty As Boolean = False) As Boolean

        ' Intercepts at the requested pressure: finds the first segment whose two pressures
        ' bracket it, then interpolates volume and the other series at that pressure. The
        ' intercept pressure therefore equals the request, so the pressure duty is exactly 100 and
        ' the volume duty carries the comparison.
        Dim aeroPressure As Double = InterceptPressure

        Curve.InterceptHasStalled = False
        Curve.InterceptText = ""

        Curve.InterceptOK = False
        Curve.InterceptDuty = 0

        Dim iVolume As Double

        Dim A_P1 As Double
        Dim A_P2 As Double
        Dim B_P1 As Double
        Dim B_P2 As Double

        Dim B_V1 As Double
        Dim B_V2 As Double

        Dim A_Interception As Double
        Dim A_Ratio_I As Double

        Dim P_power As Double
        Dim A_P_Power1 As Double
        Dim A_P_Power2 As Double

        Dim P_powerInput As Double
        Dim A_P_PowerInput1 As Double
        Dim A_P_PowerInput2 As Double

        Dim P_rpm As Double
        Dim A_P_rpm1 As Double
        Dim A_P_rpm2 As Double

        Dim P_dB As Double
        Dim A_P_dB1 As Double
        Dim A_P_dB2 As Double

        Dim P_Amps As Double
        Dim A_P_Amps1 As Double
        Dim A_P_Amps2 As Double

        For RowIDX As Object = 1 + Curves.MinimumPointOffset To Curve.Volume.Length - 1 - Curves.MaximumPointOffset

            ' Pressure must rise with the index for the bracket test to succeed, matching the
            ' falling volume that InterceptConstantVolume expects.
            B_V1 = Curve.Volume(RowIDX - 1)
            B_V2 = Curve.Volume(RowIDX)

            A_P1 = Curve.Pressure(RowIDX - 1)
            A_P2 = Curve.Pressure(RowIDX)

            If Curve.PowerCurve Then

                A_P_Power1 = Curve.Power(RowIDX - 1)
                A_P_Power2 = Curve.Power(RowIDX)

            End If

            If Curve.InputPowerCurve Then

                A_P_PowerInput1 = Curve.InputPower(RowIDX - 1)
                A_P_PowerInput2 = Curve.InputPower(RowIDX)

            End If

            If Curve.RPMCurve Then

                A_P_rpm1 = Curve.RPM(RowIDX - 1)
                A_P_rpm2 = Curve.RPM(RowIDX)

            End If

            If Curve.SoundCurve Then

                A_P_dB1 = Curve.dB(RowIDX - 1)
                A_P_dB2 = Curve.dB(RowIDX)

            End If

            If Curve.AmpsCurve Then

                A_P_Amps1 = Curve.Amps(RowIDX - 1)
                A_P_Amps2 = Curve.Amps(RowIDX)

            End If

            B_P1 = A_P1
            B_P2 = A_P2

            ' Segments with equal volumes are skipped, and the first bracketing segment wins.
            If aeroPressure >= B_P1 And aeroPressure <= B_P2 And B_V1 <> B_V2 Then

                Curve.InterceptOK = True

                A_Interception = aeroPressure
                ' The volume is needed inside the loop because the limit check runs before the
                ' interpolation block recomputes the same value.
                iVolume = B_V1 + (B_V2 - B_V1) * ((aeroPressure - B_P1) / (B_P2 - B_P1))

                Exit For

            End If

        Next

        ' Same limit rule as in InterceptConstantVolume, applied to the interpolated volume.
        If Curve.InterceptOK AndAlso (Not (iVolume >= Curve.MinimumVolume And (Curve.MaximumVolume = 0 Or iVolume <= Curve.MaximumVolume)) Or Not (iVolume >= Curves.MinimumVolume And (Curves.MaximumVolume = 0 Or iVolume <= Curves.MaximumVolume))) Then

            Curve.InterceptOK = False
            Curve.InterceptText = "Outside Volume Flow Limits"

        End If

        If Curve.InterceptOK Then

            FanHasInterception = True

            ' Example: pressures of 400 and 600 with a target of 500 give 0.5; volumes of 10 and 8
            ' then give 9 m³/s, and a volume duty of 90 against a 10 m³/s request.
            A_Ratio_I = (aeroPressure - B_P1) / (B_P2 - B_P1)

            ' Linear Interpolation of Curve Variables
            iVolume = B_V1 + (B_V2 - B_V1) * A_Ratio_I

            If Curve.PowerCurve Then
                P_power = A_P_Power1 + (A_P_Power2 - A_P_Power1) * A_Ratio_I
            Else
                P_power = Curve.SinglePower
            End If

            If Curve.InputPowerCurve Then
                P_powerInput = A_P_PowerInput1 + (A_P_PowerInput2 - A_P_PowerInput1) * A_Ratio_I
            Else
                P_powerInput = 0
            End If

            If Curve.RPMCurve Then
                P_rpm = A_P_rpm1 + (A_P_rpm2 - A_P_rpm1) * A_Ratio_I
            Else
                P_rpm = 0
            End If

            If Curve.SoundCurve Then
                P_dB = A_P_dB1 + (A_P_dB2 - A_P_dB1) * A_Ratio_I
            Else
                P_dB = 0
            End If

            If Curve.AmpsCurve Then
                P_Amps = A_P_Amps1 + (A_P_Amps2 - A_P_Amps1) * A_Ratio_I
            Else
                P_Amps = 0
            End If

            Curve.InterceptVolume = iVolume
            Curve.InterceptPressure = A_Interception
            Curve.InterceptPower = P_power
            Curve.InterceptInputPower = P_powerInput
            Curve.InterceptRPM = P_rpm
            Curve.InterceptdB = P_dB
            Curve.InterceptAmp = P_Amps

            Curve.InterceptEfficiency = (iVolume * A_Interception) / (P_power * 10)

            ' The volume duty compares the volume reached at the requested pressure with the
            ' requested volume.
            Curve.InterceptDuty = (iVolume / InterceptVolume) * 100
            Curve.InterceptPressureDuty = (A_Interception / InterceptPressure) * 100

        End If

        Return Curve.InterceptOK

    End Function

    ''' <summary>
    ''' Intercepts Fan on a CONSTANT SYSTEM basis
    ''' </summary>
    ''' <param name="Curve"></param>
    ''' <param name="Curves"></param>
    ''' <param name="InterceptVolume"></param>
    ''' <param name="InterceptPressure"></param>
    ''' <param name="FanHasInterception"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function InterceptConstantSystem(ByVal Curve As Curve, ByVal Curves As Curves, ByVal InterceptVolume As Double, ByVal InterceptPressure As Double, ByRef FanHasInterception As Boolean, Optional ByVal ConsiderCompressibilty As Boolean = False) As Boolean

        ' Intercepts along the system curve p = K·V² through the requested duty. Each segment's
        ' points are corrected by KpR, KfR, CoV, CoP and CoK where present, the segment is treated
        ' as a straight line, and the crossing volume is a root of K·V² = A1·V + B1. A segment
        ' qualifies when K lies between the K values of its two ends. The other series are
        ' interpolated by where K sits between those end values, not by volume.
        Dim M As Double
        Dim RT As Double

        Dim A1 As Double
        Dim B1 As Double
        Dim RootV1 As Double
        Dim RootV2 As Double

        ' KpR is applied only when the caller asks for compressibility and the profile length
        ' matches the curve; KfR applies whenever its length matches. A length mismatch falls back
        ' to factors of 1 without notice.
        Dim KpRPresent As Boolean = ConsiderCompressibilty AndAlso Curve.KpR IsNot Nothing AndAlso Curve.KpR.Length = Curve.Volume.Length
        Dim KfRPresent As Boolean = Curve.KfR IsNot Nothing AndAlso Curve.KfR.Length = Curve.Volume.Length
        ' CoV, CoP and CoK are per-point multipliers on volume, pressure and power. CoP and CoK
        ' are checked against the Pressure and Power lengths.
        Dim CoVPresent As Boolean = Curve.CoV IsNot Nothing AndAlso Curve.CoV.Length = Curve.Volume.Length
        Dim CoPPresent As Boolean = Curve.CoP IsNot Nothing AndAlso Curve.CoP.Length = Curve.Pressure.Length
        Dim CoKPresent As Boolean = Curve.CoK IsNot Nothing AndAlso Curve.CoK.Length = Curve.Power.Length

        Dim KpR1 As Double
        Dim KpR2 As Double

        Dim Kf1 As Double
        Dim Kf2 As Double

        Dim CoV1 As Double
        Dim CoV2 As Double

        Dim CoP1 As Double
        Dim CoP2 As Double

        Dim CoK1 As Double
        Dim CoK2 As Double

        Dim aeroVolume As Double

        Dim selV1 As Double
        Dim selV2 As Double

        Dim sel_P1 As Double
        Dim sel_P2 As Double
        Dim sel_P_Power1 As Double
        Dim sel_P_Power2 As Double
        Dim sel_P_PowerInput1 As Double
        Dim sel_P_PowerInput2 As Double

        Dim sel_P_rpm1 As Double
        Dim sel_P_rpm2 As Double

        Dim sel_P_dB1 As Double
        Dim sel_P_dB2 As Double

        Dim sel_P_Amps1 As Double
        Dim sel_P_Amps2 As Double

        Dim segmentK1 As Double
        Dim segmentK2 As Double

        Curve.InterceptHasStalled = False
        Curve.InterceptText = ""

        Curve.InterceptOK = False
        Curve.InterceptDuty = 0

        ' The K of a system curve through the request. Example: 500 Pa at 10 m³/s gives K = 5. A
        ' zero volume makes K infinite.
        Dim systemK As Double = InterceptPressure / (InterceptVolume ^ 2)

        ' Same segment range rule as in the other intercepts.
        For rowIDX As Object = 1 + Curves.MinimumPointOffset To Curve.Volume.Length - 1 - Curves.MaximumPointOffset

            If KpRPresent Then

                KpR1 = Curve.KpR(rowIDX - 1)
                KpR2 = Curve.KpR(rowIDX)

            Else

                KpR1 = 1
                KpR2 = 1

            End If

            If KfRPresent Then

                Kf1 = Curve.KfR(rowIDX - 1)
                Kf2 = Curve.KfR(rowIDX)

            Else

                Kf1 = 1
                Kf2 = 1

            End If

            If CoVPresent Then

                CoV1 = Curve.CoV(rowIDX - 1)
                CoV2 = Curve.CoV(rowIDX)

            Else

                CoV2 = 1
                CoV1 = 1

            End If

            If CoPPresent Then

                CoP1 = Curve.CoP(rowIDX - 1)
                CoP2 = Curve.CoP(rowIDX)

            Else

                CoP2 = 1
                CoP1 = 1

            End If

            If CoKPresent Then

                CoK1 = Curve.CoK(rowIDX - 1)
                CoK2 = Curve.CoK(rowIDX)

            Else

                CoK2 = 1
                CoK1 = 1

            End If

            ' Volume is corrected by KpR and CoV, pressure additionally by the accessory factor,
            ' and power by KpR and CoK. Input power, rpm, sound and amps are taken uncorrected.
            selV1 = Curve.Volume(rowIDX - 1) * KpR1 * CoV1
            selV2 = Curve.Volume(rowIDX) * KpR2 * CoV2

            sel_P1 = (Curve.Pressure(rowIDX - 1) * KpR1 * Kf1) * CoP1
            sel_P2 = (Curve.Pressure(rowIDX) * KpR2 * Kf2) * CoP2

            If Curve.PowerCurve Then

                sel_P_Power1 = Curve.Power(rowIDX - 1) * KpR1 * CoK1
                sel_P_Power2 = Curve.Power(rowIDX) * KpR2 * CoK2

            End If

            If Curve.InputPowerCurve Then

                sel_P_PowerInput1 = Curve.InputPower(rowIDX - 1)
                sel_P_PowerInput2 = Curve.InputPower(rowIDX)

            End If

            If Curve.RPMCurve Then

                sel_P_rpm1 = Curve.RPM(rowIDX - 1)
                sel_P_rpm2 = Curve.RPM(rowIDX)

            End If

            If Curve.SoundCurve Then

                sel_P_dB1 = Curve.dB(rowIDX - 1)
                sel_P_dB2 = Curve.dB(rowIDX)

            End If

            If Curve.AmpsCurve Then

                sel_P_Amps1 = Curve.Amps(rowIDX - 1)
                sel_P_Amps2 = Curve.Amps(rowIDX)

            End If

            ' The K of a system curve through each end point. Because volume falls and pressure
            ' rises with the index, segmentK1 is normally the smaller, and the segment is crossed
            ' when systemK lies between the two.
            segmentK1 = sel_P1 / (selV1 ^ 2)
            segmentK2 = sel_P2 / (selV2 ^ 2)

            ' A segment whose volumes are within 2 representable steps of each other is treated as
            ' vertical and handled by the ElseIf branch.
            If Not HasMinimalDifference(selV2, selV1, 2) Then

                ' Straight line p = A1·V + B1 through the two corrected points.
                A1 = (sel_P2 - sel_P1) / (selV2 - selV1)
                B1 = sel_P1 - (A1 * selV1)

                ' Flags a stall when the pressure at the lower-volume end is more than 2% below
                ' the other end. InterceptStall reflects the last segment examined, while
                ' InterceptHasStalled stays True once any segment has stalled.
                Curve.InterceptStall = (sel_P2 * 1.02 < sel_P1)

                If Curve.InterceptStall Then

                    Curve.InterceptHasStalled = True

                End If

                ' A flat or infinite slope gives no usable crossing, so such segments are passed
                ' over even when K is in range.
                If (A1 <> 0 And Not Double.IsInfinity(A1)) AndAlso (systemK >= segmentK1 And systemK <= segmentK2) Then

                    Curve.InterceptOK = True

                    ' A zero system K means a zero-pressure request, so the crossing is where the
                    ' line meets p = 0.
                    If systemK = 0 Then
                        aeroVolume = -B1 / A1
                        Exit For
                    Else

                        M = -systemK  ' systemK is from the Actual Pressure, not the test pressure
                        ' in .Cheetah file we will have the actual pressures, just compare the pressures not the intercept pressure

                        RT = Math.Sqrt(A1 ^ 2 - 4 * M * B1)
                        ' Example: points (10 m³/s, 400 Pa) and (8, 600) give A1 = −100 and B1 =
                        ' 1400. With K = 5, M = −5 and RT = √38000 ≈ 194.9, so RootV1 ≈ −29.5 and
                        ' RootV2 ≈ 9.49 m³/s, and the pressure is 5 × 9.49² ≈ 451 Pa.
                        RootV1 = (-A1 + RT) / (2 * M)
                        RootV2 = (-A1 - RT) / (2 * M)

                        ' Each Exit For keeps sel_* and segmentK1/2 from the matched
                        ' segment, and the interpolation after the loop depends on them.
                        If RootV1 > 0 Then
                            aeroVolume = RootV1
                            Exit For
                        Else
                            aeroVolume = RootV2
                            Exit For
                        End If

                    End If

                End If

            ElseIf systemK >= segmentK1 And systemK <= segmentK2 Then

                ' We need to look at the intercept volumes not the selection volumes because
                ' we need them to come out from the ratio and stepping gathered earlier

                Curve.InterceptOK = True

                ' For a vertical segment the crossing volume is the segment's own volume; selV2 is
                ' used because both ends are practically equal.
                aeroVolume = selV2
                Exit For

            End If

        Next

        ' Only the curve's own volume limits are checked here, with a different message text from
        ' the other intercepts.
        If Curve.InterceptOK AndAlso Not (aeroVolume >= Curve.MinimumVolume And (Curve.MaximumVolume = 0 Or aeroVolume <= Curve.MaximumVolume)) Then

            Curve.InterceptOK = False

            Curve.InterceptText = "Aero Outside Volume Flow Limits"

        End If

        If Curve.InterceptOK Then

            FanHasInterception = True

            Dim aeroInterceptPressure As Double

            Dim P_power As Double
            Dim P_powerInput As Double
            Dim P_rpm As Double
            Dim P_dB As Double
            Dim P_Amps As Double

            ' The intercept pressure is read off the system curve at the crossing volume.
            aeroInterceptPressure = systemK * (aeroVolume ^ 2)

            ' Example: end K values of 4 and 9.375 with systemK 5 give about 0.186. The crossing
            ' volume 9.49 lies about 0.25 of the way from 10 to 8, so the two weightings differ.
            Dim a_ram_ratio_i = (systemK - segmentK1) / (segmentK2 - segmentK1)

            If Curve.PowerCurve Then
                P_power = sel_P_Power1 + (sel_P_Power2 - sel_P_Power1) * a_ram_ratio_i
            Else
                P_power = Curve.SinglePower
            End If

            If Curve.InputPowerCurve Then
                P_powerInput = sel_P_PowerInput1 + (sel_P_PowerInput2 - sel_P_PowerInput1) * a_ram_ratio_i
            Else
                P_powerInput = 0
            End If

            If Curve.RPMCurve Then
                P_rpm = sel_P_rpm1 + (sel_P_rpm2 - sel_P_rpm1) * a_ram_ratio_i
            Else
                P_rpm = 0
            End If

            If Curve.SoundCurve Then
                P_dB = sel_P_dB1 + (sel_P_dB2 - sel_P_dB1) * a_ram_ratio_i
            Else
                P_dB = 0
            End If

            If Curve.AmpsCurve Then
                P_Amps = sel_P_Amps1 + (sel_P_Amps2 - sel_P_Amps1) * a_ram_ratio_i
            Else
                P_Amps = 0
            End If

            Curve.InterceptVolume = aeroVolume
            Curve.InterceptPressure = aeroInterceptPressure
            Curve.InterceptPower = P_power
            Curve.InterceptInputPower = P_powerInput
            Curve.InterceptRPM = P_rpm
            Curve.InterceptdB = P_dB
            Curve.InterceptAmp = P_Amps

            ' Efficiency in percent from the corrected volume and pressure and the interpolated
            ' power, as in the other intercepts.
            Curve.InterceptEfficiency = (aeroVolume * aeroInterceptPressure) / (P_power * 10)

            Curve.InterceptDuty = aeroVolume / InterceptVolume * 100
            Curve.InterceptPressureDuty = aeroInterceptPressure / InterceptPressure * 100

            ' Cleared again so that, on success, the only text left comes from the power check.
            Curve.InterceptText = ""

            ' Temp/ hack for system peak testing

            If Curve.InterceptOK AndAlso P_power > 0 AndAlso Not (P_power >= Curve.MinimumPower And (Curve.MaximumPower = 0 Or P_power <= Curve.MaximumPower)) Then

                ' The power check applies only when the interpolated power is positive; a
                ' MaximumPower of 0 means no upper limit.
                Curve.InterceptOK = False
                Curve.InterceptText = "Outside Power Limits"

            End If

        End If

        Return Curve.InterceptOK

    End Function

    ''' <summary>
    ''' Intercepts Fan on a SPOT VOLUME basis
    ''' </summary>
    ''' <param name="Curve"></param>
    ''' <param name="Curves"></param>
    ''' <param name="InterceptVolume"></param>
    ''' <param name="InterceptPressure"></param>
    ''' <param name="FanHasInterception"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function InterceptSpotVolume(ByVal Curve As Curve, ByVal Curves As Curves, ByVal InterceptVolume As Double, ByVal InterceptPressure As Double, ByRef FanHasInterception As Boolean) As Boolean

        ' For single-point curves, the one point is taken as the intercept whatever the request,
        ' and the duties report how it compares. InterceptOK and FanHasInterception are always set
        ' to True, and InterceptStall and InterceptText are left as they were.
        Dim iVolume As Double = Curve.Volume(0)
        Dim iPressure As Double = Curve.Pressure(0)

        Dim iPower As Double

        If Curve.PowerCurve Then
            iPower = Curve.Power(0)
        Else
            iPower = Curve.SinglePower
        End If

        Dim iPowerInput As Double

        If Curve.InputPowerCurve Then
            iPowerInput = Curve.InputPower(0)
        Else
            iPowerInput = 0
        End If

        Dim iRPM As Double

        If Curve.RPMCurve Then
            iRPM = Curve.RPM(0)
        Else
            iRPM = 0
        End If

        Dim idB As Double

        If Curve.SoundCurve Then
            idB = Curve.dB(0)
        Else
            idB = 0
        End If

        Dim iAmps As Double

        If Curve.AmpsCurve Then
            iAmps = Curve.Amps(0)
        Else
            iAmps = 0
        End If

        Curve.InterceptVolume = iVolume
        Curve.InterceptPressure = iPressure
        Curve.InterceptPower = iPower
        Curve.InterceptInputPower = iPowerInput
        Curve.InterceptRPM = iRPM
        Curve.InterceptdB = idB
        Curve.InterceptAmp = iAmps
        ' Same percent efficiency formula as in the other intercepts.
        Curve.InterceptEfficiency = (iVolume * iPressure) / (iPower * 10)
        ' Example: a point of 8 m³/s against a 10 m³/s request gives a volume duty of 80, which
        ' AerodynamicSelection uses to decide whether to stop at this curve.
        Curve.InterceptDuty = (iVolume / InterceptVolume) * 100
        Curve.InterceptPressureDuty = (iPressure / InterceptPressure) * 100

        FanHasInterception = True

        Curve.InterceptOK = True

        Return Curve.InterceptOK

    End Function

    ''' <summary>
    ''' Resets the results a selection writes, so a rejected run leaves zeros, −1 indices and an
    ''' Unselected result. SelectionSpeed is not reset here; AerodynamicSelection sets it right
    ''' after clearing. It is also called with the Fan itself when the active duty point is
    ''' selected.
    ''' </summary>
    Private Sub ClearSelectionData(ByVal SelectionData As SelectionData)

        SelectionData.SelectionTipSpeed = 0
        SelectionData.SelectionVolume = 0
        SelectionData.SelectionPressure = 0
        SelectionData.SelectionStaticPressure = 0
        SelectionData.SelectionTotalPressure = 0
        SelectionData.SelectionPower = 0
        SelectionData.SelectionInputPower = 0
        SelectionData.SelectionPeakPower = 0
        SelectionData.SelectionPeakInputPower = 0
        SelectionData.SelectionSpecificFanPower = 0
        SelectionData.RegulatedSpecificFanPower = 0
        SelectionData.SelectionVelocity = 0
        SelectionData.SelectionDynamicPressure = 0
        SelectionData.SelectionTotalEfficiency = 0
        SelectionData.SelectionStaticEfficiency = 0
        SelectionData.SelectionDuty = 0
        SelectionData.SelectionPressureDuty = 0
        SelectionData.SelectionPitchAngle = 0
        SelectionData.SelectionWideOpenVolume = 0
        SelectionData.SelectionRPM = 0
        SelectionData.SelectiondB = 0
        SelectionData.SelectionAmps = 0
        SelectionData.SelectionStageIdleLoss = 0
        SelectionData.RegulatedSpecificFanPower = 0

        ' −1 marks no curve, and CloneSelectionData then leaves the collection's selected curve
        ' untouched.
        SelectionData.SelectionCurveInterpolationIndex = -1
        SelectionData.SelectionCurveIndex = -1

        SelectionData.RejectionText = ""
        SelectionData.RejectionResult = 0

        SelectionData.SelectionResult = Constants.SelectionResult.Unselected

    End Sub

    ''' <summary>
    ''' Copies a duty point's results onto the Fan. The selected curve is moved only when the index
    ''' lies inside the curve list, while the interpolation index is copied through even when it is
    ''' −1.
    ''' </summary>
    Private Sub CloneSelectionData(ByVal Source As SelectionData, ByVal Destination As Fan)

        With Destination

            .SelectionTipSpeed = Source.SelectionTipSpeed
            .SelectionVolume = Source.SelectionVolume
            .SelectionPressure = Source.SelectionPressure
            .SelectionStaticPressure = Source.SelectionStaticPressure
            .SelectionTotalPressure = Source.SelectionTotalPressure
            .SelectionPower = Source.SelectionPower
            .SelectionInputPower = Source.SelectionInputPower
            .SelectionPeakPower = Source.SelectionPeakPower
            .SelectionPeakInputPower = Source.SelectionPeakInputPower
            .SelectionSpecificFanPower = Source.SelectionSpecificFanPower
            .RegulatedSpecificFanPower = Source.RegulatedSpecificFanPower
            .SelectionVelocity = Source.SelectionVelocity
            .SelectionDynamicPressure = Source.SelectionDynamicPressure
            .SelectionTotalEfficiency = Source.SelectionTotalEfficiency
            .SelectionStaticEfficiency = Source.SelectionStaticEfficiency
            .SelectionDuty = Source.SelectionDuty
            .SelectionPressureDuty = Source.SelectionPressureDuty
            .SelectionPitchAngle = Source.SelectionPitchAngle
            .SelectionWideOpenVolume = Source.SelectionWideOpenVolume
            .SelectionRPM = Source.SelectionRPM
            .SelectionSpeed = Source.SelectionSpeed
            .SelectiondB = Source.SelectiondB
            .SelectionAmps = Source.SelectionAmps
            .SelectionKp = Source.SelectionKp
            .SelectionStageIdleLoss = Source.SelectionStageIdleLoss
            .RejectionText = Source.RejectionText
            .RejectionResult = Source.RejectionResult
            .SelectionResult = Source.SelectionResult
            .SelectionCurveIndex = Source.SelectionCurveIndex
            .SelectionCurveInterpolationIndex = Source.SelectionCurveInterpolationIndex

            If .SelectionCurveIndex > -1 AndAlso .SelectionCurveIndex < .Curves.Count Then
                .Curves.SelectedCurve = .Curves.Item(.SelectionCurveIndex)
            End If

            .Curves.InterpolationIndex = .SelectionCurveInterpolationIndex

        End With

    End Sub

    ''' <summary>
    ''' The reverse copy, from the Fan into a duty point's SelectionData, without touching the curve
    ''' collection.
    ''' </summary>
    Public Sub CloneSelectionData(Source As Fan, Destination As SelectionData)
        With Destination

            .SelectionTipSpeed = Source.SelectionTipSpeed
            .SelectionVolume = Source.SelectionVolume
            .SelectionPressure = Source.SelectionPressure
            .SelectionStaticPressure = Source.SelectionStaticPressure
            .SelectionTotalPressure = Source.SelectionTotalPressure
            .SelectionPower = Source.SelectionPower
            .SelectionInputPower = Source.SelectionInputPower
            .SelectionPeakPower = Source.SelectionPeakPower
            .SelectionPeakInputPower = Source.SelectionPeakInputPower
            .SelectionSpecificFanPower = Source.SelectionSpecificFanPower
            .RegulatedSpecificFanPower = Source.RegulatedSpecificFanPower
            .SelectionVelocity = Source.SelectionVelocity
            .SelectionDynamicPressure = Source.SelectionDynamicPressure
            .SelectionTotalEfficiency = Source.SelectionTotalEfficiency
            .SelectionStaticEfficiency = Source.SelectionStaticEfficiency
            .SelectionDuty = Source.SelectionDuty
            .SelectionPressureDuty = Source.SelectionPressureDuty
            .SelectionPitchAngle = Source.SelectionPitchAngle
            .SelectionWideOpenVolume = Source.SelectionWideOpenVolume
            .SelectionRPM = Source.SelectionRPM
            .SelectionSpeed = Source.SelectionSpeed
            .SelectiondB = Source.SelectiondB
            .SelectionAmps = Source.SelectionAmps
            .SelectionKp = Source.SelectionKp
            .SelectionStageIdleLoss = Source.SelectionStageIdleLoss
            .RejectionText = Source.RejectionText
            .RejectionResult = Source.RejectionResult
            .SelectionResult = Source.SelectionResult
            .SelectionCurveIndex = Source.SelectionCurveIndex
            .SelectionCurveInterpolationIndex = Source.SelectionCurveInterpolationIndex

        End With
    End Sub

    ''' <summary>
    ''' True for the four selection types whose speed is solved from the intercept rather than
    ''' fixed. AerodynamicSelection uses it to pass speed 0 to the profile calculations, so for
    ''' these types no KpR profile is built in the first pass and the KfR scaling ignores speed.
    ''' </summary>
    Private Function IsVariableSpeed(ByVal SelectionType As SelectionType) As Boolean

        Select Case SelectionType
            Case Constants.SelectionType.VariableSpeedIndexSpecified,
                 Constants.SelectionType.VariableSpeedMinimumPitch,
                 Constants.SelectionType.VariableSpeedPitchSpecified,
                 Constants.SelectionType.VariableSpeedHighestEfficiency
                Return True
            Case Else
                Return False
        End Select

    End Function

    ''' <summary>
    ''' Selects the fan for one duty point, by default the active one, and returns Selected or
    ''' Unselected. Results go to that duty point's SelectionData. Early rejections set
    ''' RejectionText and RejectionResult and return at once, while the later filters only mark the
    ''' result Unselected and carry on, so the last failing filter's text is the one kept. For the
    ''' active duty point, the Finally block copies the outcome onto the Fan, early returns
    ''' included.
    ''' </summary>
    Public Function AerodynamicSelection(ByVal Fan As Fan, Optional ByVal Info As SelectionInformation = Nothing, Optional ByVal DutyPoint As DutyPoint = Nothing) As Constants.SelectionResult

        Dim SelectionResult As Constants.SelectionResult = Constants.SelectionResult.Unselected

        If Fan Is Nothing Then
            Throw New Exception("Invalid Fan Provided")
        End If

        ' Checked before the Try, so this rejection is written onto the Fan directly and no duty
        ' point data is touched.
        If Fan.Curves.Count = 0 Then
            Fan.RejectionText = "100 - No Curve Data Provided"
            Fan.RejectionResult = 100
            SelectionResult = Constants.SelectionResult.Unselected
            Return SelectionResult
        End If

        ' Without explicit information, the fan's own selection settings are used.
        If Info Is Nothing Then
            Info = Fan.SelectionInformation
        End If

        If Info Is Nothing Then
            Info = Fan.SelectionInformation
        End If

        ' Interception Information Display

        Dim selectedCurve As Curve
        Dim preSelectionVolume As Double
        Dim preSelectionPressure As Double

        Dim interceptVolume As Double
        Dim interceptPressure As Double
        Dim interpolatedVolume As Double
        Dim interpolatedPressure As Double
        Dim interceptPower As Double
        Dim interceptInputPower As Double
        Dim interceptRPM As Double
        Dim interceptdB As Double
        Dim interceptAmp As Double
        Dim interceptPeakPower As Double
        Dim interceptPeakInputPower As Double
        Dim interceptDuty As Double
        Dim interceptPressureDuty As Double

        Dim tmpVelocityPressure As Double
        Dim tmpVelocity As Double
        Dim bestEfficiencyIndex As Integer

        Dim interpolatedCurve As Curve

        Dim FromDensity As Double

        ' FromDensity is the ratio of duty density to test density. Duty pressures are divided by
        ' it so they can be compared with curves measured at test density, and the final pressures
        ' and powers are multiplied by it. Example: 1.1 kg/m³ against a 1.2 kg/m³ test density
        ' gives 0.917, so 500 Pa is searched as about 545 Pa.
        If DutyPoint IsNot Nothing AndAlso DutyPoint._Density.HasValue Then

            FromDensity = ChangeDensityUnit(DutyPoint._Density.Value, Info.Conditions.DensityUnit, DensityUnit.duKgM3) / Info.Conditions.cTestDensity

        Else

            FromDensity = Info.Conditions.ADR

        End If

        ' Stays 1 unless the pressure basis is suction.
        Dim aeroPressureMultiplier As Double = 1

        Dim curveDensity As Double

        ' Velocity pressures in this method use the test density, matching the test-density basis
        ' that the pressures keep until the final conversion.
        curveDensity = Info.Conditions.cTestDensity
        ' −1 until a curve is chosen; any value still −1 after the choice leads to rejection 999.
        Dim selectedCurveIndex As Integer = -1
        ' postIntercepCurveIndex is the first curve reaching at least 100% on both duties, or the
        ' most recent single-point curve. preinterceptCurveIndex is the last multi-point curve
        ' with any intercept.
        Dim postIntercepCurveIndex As Integer = -1
        Dim preinterceptCurveIndex As Integer = -1

        Dim activeDutyPoint As DutyPoint = DutyPoint

        If activeDutyPoint Is Nothing Then
            activeDutyPoint = Info.Advanced.ActiveDutyPoint
        End If

        Dim selectionData As SelectionData = activeDutyPoint.SelectionData
        ' Decides whether the Fan itself is cleared now and receives the result in Finally; other
        ' duty points only update their own SelectionData.
        Dim isActiveDutyPoint As Boolean = Object.Equals(activeDutyPoint, Info.Advanced.ActiveDutyPoint)

        Try

            If isActiveDutyPoint Then
                ' Clearing the Fan first means an early rejection copies a clean result onto it in
                ' Finally.
                Call ClearSelectionData(Fan)
            End If

            Call ClearSelectionData(activeDutyPoint.SelectionData)

            ' The fixed speed comes from the fan unless a speed is specified; variable-speed types
            ' replace it later.
            selectionData.SelectionSpeed = Fan.SelectionSpeed

            If Info.SpeedSpecified > 0 Then

                selectionData.SelectionSpeed = Info.SpeedSpecified

            End If

            ' The requested volume in m³/s at actual conditions, which is the basis of all curve
            ' work below.
            preSelectionVolume = ChangeVolumeUnit(activeDutyPoint.Volume, Info.VolumeUnit, VolumeUnit.vuM3S, Info.VolumeType, VolumeType.vtActual, Info.Conditions, False)

            preSelectionPressure = ChangePressureUnit(activeDutyPoint.Pressure, Info.PressureUnit, PressureUnit.puPa, False)
            ' The pressure is now on the test-density basis described at FromDensity.
            preSelectionPressure = preSelectionPressure / FromDensity

            If Info.PressureBasis = PressureBasis.pbSuction Then

                ' The suction multiplier is (B − p) / B, with both values in Pa, as the duty
                ' pressure is by now. Example: 101325 Pa and 5000 Pa give ≈0.9507, which raises
                ' 5000 Pa to ≈5259 Pa. All output pressures and powers are multiplied by it
                ' again at the end.
                aeroPressureMultiplier = (Info.Conditions.MetricBarometricPressure - preSelectionPressure) / Info.Conditions.MetricBarometricPressure

                preSelectionPressure = preSelectionPressure / aeroPressureMultiplier

            End If

            ' The velocity pressure is needed whenever part of it is added to the request or the
            ' request is given as total pressure.
            If Info.DynamicPressureFactor <> 0 Or Info.PressureType = PressureType.ptTotalTotal Then

                Dim aeroExit As Boolean = False

                ' A handler can provide both values; otherwise they come from the fan's outlet
                ' area at test density. With neither, they stay 0.
                RaiseEvent CustomVelocityPressure(Fan, preSelectionVolume, curveDensity, tmpVelocityPressure, tmpVelocity, aeroExit)

                If Not aeroExit And Fan.Area > 0 Then

                    tmpVelocity = preSelectionVolume / Fan.Area

                    tmpVelocityPressure = 0.5 * curveDensity * (tmpVelocity ^ 2)

                End If

                ' The curves are intercepted on static pressure, so a total request loses its
                ' velocity pressure here; it is added back near the end for this pressure type.
                If Info.PressureType = PressureType.ptTotalTotal Then
                    preSelectionPressure -= tmpVelocityPressure
                End If

            End If

            ' Searching for a smaller volume here, then multiplying the result by the same factor
            ' later, reports the factored volume. Example: a factor of 1.05 searches 9.524 m³/s
            ' for a 10 m³/s request.
            If Info.VolumeFactor > 0 Then
                preSelectionVolume /= Info.VolumeFactor
            End If

            ' Undone by a division after the velocity head is removed at the end.
            If Info.TipClearanceFactor > 0 Then
                preSelectionPressure *= Info.TipClearanceFactor
            End If

            ' Apply velocity adjustments using settings
            If Info.DynamicPressureFactor <> 0 Then
                ' The same fraction of the final dynamic pressure is subtracted from the result
                ' later.
                preSelectionPressure += Info.DynamicPressureFactor * tmpVelocityPressure
            End If

            Dim foundIntercept As Boolean = False

            ' Every curve is intercepted so the choice below can compare duties across the whole
            ' set.
            For Index As Integer = 0 To Fan.Curves.Count - 1

                selectedCurve = Fan.Curves.Item(Index)

                Dim CustomCurveCorrectionHandled As Boolean = False

                RaiseEvent CustomCurveCorrection(Fan, selectedCurve, CustomCurveCorrectionHandled)

                ' KpR uses 1.204 scaled by FromDensity as the density and the barometric pressure
                ' converted to Pa. Variable-speed types pass speed 0, which leaves KpR empty here;
                ' their KpR is built later in the speed iteration.
                If Info.ConsiderCompressibility Then Call CalculateKpRProfile(selectedCurve, Fan.Diameter, If(IsVariableSpeed(Info.SelectionType), 0, selectionData.SelectionSpeed), 1.204 * FromDensity, ChangePressureUnit(Info.Conditions.BarometricPressure, Info.Conditions.PressureUnit, PressureUnit.puPa, False))
                ' KfR is scaled to the fan's own selection speed, not to a specified speed, and is
                ' skipped altogether in LegacyMode.
                If Not LegacyMode Then Call CalculateKfRProfile(Fan, selectedCurve, Fan.Diameter, If(IsVariableSpeed(Info.SelectionType), 0, Fan.SelectionSpeed), Fan.Area)
                ' Reset before the Volume check, so a curve skipped for missing data cannot still
                ' look intercepted from an earlier run.
                selectedCurve.InterceptOK = False

                If selectedCurve.Volume Is Nothing Then Continue For

                ' Every curve starts from the same prepared duty and scales it to its own test
                ' conditions.
                interceptVolume = preSelectionVolume
                interceptPressure = preSelectionPressure

                ' Moves the duty to the curve's test speed. Example: a 1450 rpm curve with a 1500
                ' rpm selection scales volume by 0.967 and pressure by 0.934. Speeds of 1 or less
                ' disable the scaling.
                If selectionData.SelectionSpeed > 1 And selectedCurve.Speed > 1 Then

                    interceptVolume *= selectedCurve.Speed / selectionData.SelectionSpeed

                    interceptPressure *= (selectedCurve.Speed / selectionData.SelectionSpeed) ^ 2

                End If

                ' Diameter scaling works the same way: volume with the cube of the ratio and
                ' pressure with the square.
                If Fan.Diameter > 1 And selectedCurve.Diameter > 1 Then

                    interceptVolume *= (selectedCurve.Diameter / Fan.Diameter) ^ 3

                    interceptPressure *= (selectedCurve.Diameter / Fan.Diameter) ^ 2

                End If

                ' A single point cannot be bracketed, so it is taken as it is. Its index becomes
                ' postIntercepCurveIndex, and the loop stops at the first such curve whose volume
                ' duty reaches 100%.
                If selectedCurve.Volume.Length = 1 Then

                    InterceptSpotVolume(selectedCurve, Fan.Curves, interceptVolume, interceptPressure, foundIntercept)

                    postIntercepCurveIndex = Index

                    ' Exit when only selecting one point 
                    If selectedCurve.InterceptDuty >= 100 Then
                        Exit For
                    End If

                    ' Continue skips the index bookkeeping below, so single-point curves never
                    ' become preinterceptCurveIndex.
                    Continue For

                End If

                ' Only the constant-system intercept receives the compressibility flag, since it
                ' is the only one that applies KpR. Volume-pressure range requests are intercepted
                ' like constant volume.
                Select Case Info.InterceptionType

                    Case InterceptionType.itConstantSystem
                        InterceptConstantSystem(selectedCurve, Fan.Curves, interceptVolume, interceptPressure, foundIntercept, Info.ConsiderCompressibility)

                    Case InterceptionType.itConstantVolume, InterceptionType.itVolumePressureRange
                        InterceptConstantVolume(selectedCurve, Fan.Curves, interceptVolume, interceptPressure, foundIntercept)

                    Case InterceptionType.itConstantPressure
                        InterceptConstantPressure(selectedCurve, Fan.Curves, interceptVolume, interceptPressure, foundIntercept)

                End Select

                ' Records the first curve that reaches at least 100% on both volume and pressure
                ' duty.
                If selectedCurve.InterceptOK And selectedCurve.InterceptDuty >= 100 And selectedCurve.InterceptPressureDuty >= 100 AndAlso postIntercepCurveIndex = -1 Then
                    postIntercepCurveIndex = Index
                End If

                ' Ends as the last curve, in list order, with any intercept.
                If selectedCurve.InterceptOK Then
                    preinterceptCurveIndex = Index
                End If

            Next

            ' foundIntercept is set by any successful intercept. When none succeeded, a single
            ' curve's own reason, such as a limit message, is appended.
            If Not foundIntercept Then
                selectionData.RejectionText = "900 - No Curve Interceptions found"
                If Fan.Curves.Count = 1 Then selectionData.RejectionText &= " [" & Fan.Curves.Item(0).InterceptText & "]"
                selectionData.RejectionResult = 900
                SelectionResult = Constants.SelectionResult.Unselected
                Return SelectionResult

            End If

            If Fan.Curves.Count > 1 Then

                ' Starts from the first curve at or above the duty; each case below may replace
                ' it.
                selectedCurveIndex = postIntercepCurveIndex

                Select Case Info.SelectionType

                    Case SelectionType.None, SelectionType.FixedSpeedAbove
                        ' An index of 0 with a duty under 100% can only come from the single-point
                        ' branch, which records indices without checking duty; in that case the
                        ' next curve is taken instead.
                        If postIntercepCurveIndex = 0 AndAlso Fan.Curves.Count > 1 AndAlso (Fan.Curves.Item(postIntercepCurveIndex).InterceptPressureDuty < 100 Or Fan.Curves.Item(postIntercepCurveIndex).InterceptDuty < 100) Then
                            postIntercepCurveIndex += 1
                            selectedCurveIndex = postIntercepCurveIndex
                        End If

                        If selectedCurveIndex <> -1 Then Exit Select

                        ' Falls back to the highest-index curve that intercepts at all. Setting
                        ' postIntercepCurveIndex to 0 makes PitchAngleLinear use that curve
                        ' without interpolating.
                        If Info.UseSelectionsBelow100Percent Then
                            Dim highestAnglePitchAngle As Double = Double.MinValue
                            For search As Int32 = Fan.Curves.Count - 1 To 0 Step -1
                                If Fan.Curves.Item(search).InterceptOK Then

                                    If highestAnglePitchAngle <> Double.MinValue AndAlso highestAnglePitchAngle <> Fan.Curves.Item(search).CurveId Then
                                        Exit For
                                    Else
                                        selectedCurveIndex = search
                                        postIntercepCurveIndex = 0
                                        Exit For
                                    End If

                                End If

                            Next

                        End If

                        If selectedCurveIndex <> -1 Then Exit Select

                        selectionData.RejectionText = "910 - FixedSpeedAbove Specified but not pitch angle found above 100%"
                        selectionData.RejectionResult = 910
                        SelectionResult = Constants.SelectionResult.Unselected

                        Return SelectionResult

                    Case SelectionType.FixedSpeedBelow

                        ' Steps down to the curve below the first one at or above the duty. When
                        ' no curve reached the duty, the highest-index curve that intercepts with
                        ' a volume duty under 100% is taken, and 0 in postIntercepCurveIndex again
                        ' stops pitch interpolation.
                        If selectedCurveIndex > 0 Then

                            If Fan.Curves.Item(selectedCurveIndex).InterceptOK Then

                                selectedCurveIndex -= 1

                            End If

                        ElseIf selectedCurveIndex = -1 Then
                            For search As Int32 = Fan.Curves.Count - 1 To 0 Step -1
                                If Fan.Curves.Item(search).InterceptOK And Fan.Curves.Item(search).InterceptDuty < 100 Then

                                    selectedCurveIndex = search
                                    postIntercepCurveIndex = 0

                                    Exit For

                                End If

                            Next

                        End If

                    Case SelectionType.FixedSpeedNearest

                        ' Chooses the intercepting curve whose relevant duty is closest to 100.
                        ' Constant-volume selections compare pressure duty, since volume duty is
                        ' fixed at 100 there. Curves 100 or more points away never qualify, and on
                        ' a tie the higher index, which is scanned first, is kept. Example: duties
                        ' of 96 and 103 pick the 103 curve.
                        Dim interceptVolDiff As Double = 100
                        Dim curveVolDiff As Double = 0

                        For search As Int32 = Fan.Curves.Count - 1 To 0 Step -1
                            If Fan.Curves.Item(search).InterceptOK Then
                                If Info.InterceptionType = Constants.InterceptionType.itConstantVolume Then
                                    curveVolDiff = Math.Abs(100 - Fan.Curves.Item(search).InterceptPressureDuty)
                                Else
                                    curveVolDiff = Math.Abs(100 - Fan.Curves.Item(search).InterceptDuty)
                                End If

                                If curveVolDiff < interceptVolDiff Then

                                    interceptVolDiff = curveVolDiff
                                    selectedCurveIndex = search
                                    postIntercepCurveIndex = 0

                                End If

                            End If
                        Next

                    Case SelectionType.FixedSpeedPitchSpecified, SelectionType.VariableSpeedPitchSpecified
                        ' Curves.PitchAngle returns Nothing when the specified pitch lies outside
                        ' the curve set.
                        selectedCurve = Fan.Curves.PitchAngle(Info.PitchSpecified)

                        If selectedCurve IsNot Nothing Then
                            selectedCurveIndex = selectedCurve.Index

                        Else
                            selectionData.RejectionText = "950 - Specified pitch above or below limits"
                            selectionData.RejectionResult = 950
                            SelectionResult = Constants.SelectionResult.Unselected
                            Return SelectionResult

                        End If

                    Case SelectionType.FixedSpeedIndexSpecified, SelectionType.VariableSpeedIndexSpecified
                        selectedCurve = Nothing
                        ' The index must lie inside the curve list.
                        If Info.IndexSpecified >= 0 AndAlso Info.IndexSpecified < Fan.Curves.Count Then

                            selectedCurve = Fan.Curves.Item(Info.IndexSpecified)

                        End If

                        If selectedCurve IsNot Nothing Then
                            selectedCurveIndex = selectedCurve.Index

                        Else
                            selectionData.RejectionText = "955 - Specified index above or below limits"
                            selectionData.RejectionResult = 955
                            SelectionResult = Constants.SelectionResult.Unselected
                            Return SelectionResult

                        End If

                    Case SelectionType.VariableSpeedHighestEfficiency
                        Dim variablePreviousEfficiency As Double = Double.MinValue
                        Dim curveSpeed As Double
                        For search As Int32 = 0 To Fan.Curves.Count - 1
                            selectedCurve = Fan.Curves.Item(search)

                            If selectedCurve.InterceptOK And selectedCurve.InterceptEfficiency > variablePreviousEfficiency Then

                                ' The speed this curve would need to deliver the duty volume.
                                ' Example: a 1500 rpm curve intercepting 12 where 10 is needed
                                ' gives 1250 rpm. With MaximumSpeed at 0 no curve qualifies
                                ' and bestEfficiencyIndex stays 0.
                                curveSpeed = selectedCurve.Speed * (preSelectionVolume / selectedCurve.InterceptVolume)

                                ' The best efficiency is updated only for curves that pass the
                                ' speed check, so a faster curve cannot block a slower, less
                                ' efficient one.
                                If Fan.MaximumSpeed > 0 And curveSpeed <= Fan.MaximumSpeed Then

                                    variablePreviousEfficiency = Fan.Curves.Item(search).InterceptEfficiency

                                    bestEfficiencyIndex = search

                                End If

                            End If
                        Next

                        selectedCurveIndex = bestEfficiencyIndex

                    Case SelectionType.VariableSpeedMinimumPitch

                        ' Variable speed at minimum pitch always uses curve 0, the first in the
                        ' list.
                        selectedCurveIndex = 0

                    Case SelectionType.FixedSpeedMinimum

                        selectedCurveIndex = 0

                    Case SelectionType.FixedSpeedMaximum

                        ' The last curve in the list.
                        selectedCurveIndex = Fan.Curves.Count - 1

                    Case Else
                        selectedCurveIndex = 0

                End Select

            Else

                ' With one curve there is nothing to choose.
                selectedCurveIndex = 0

            End If

            If selectedCurveIndex > -1 Then

                If Info.CalculateStageIdle Then

                    ' The Fan's rejection is saved and zeroed so that a rejection set by the
                    ' handler can be told apart from an earlier one.
                    Dim priorRejectionResult = Fan.RejectionResult
                    Dim priorRejectionText = Fan.RejectionText
                    Fan.RejectionResult = 0

                    RaiseEvent StageSeriesIding(Fan, interceptVolume, interceptPressure, selectedCurveIndex)

                    If Fan.RejectionResult > 0 Then
                        selectionData.RejectionText = Fan.RejectionText
                        selectionData.RejectionResult = Fan.RejectionResult
                    End If

                    ' For other duty points the Fan's own rejection is restored, so only the
                    ' active duty point leaves the handler's rejection on the Fan.
                    If Not isActiveDutyPoint Then
                        Fan.RejectionResult = priorRejectionResult
                        Fan.RejectionText = priorRejectionText
                    End If

                    If selectionData.RejectionResult > 0 Then
                        SelectionResult = Constants.SelectionResult.Unselected
                        Return SelectionResult
                    End If
                End If

                ' Read again because the handler may change the index, and the search cases above
                ' reuse this variable.
                selectedCurve = Fan.Curves.Item(selectedCurveIndex)

                If Not selectedCurve.InterceptOK Then
                    selectionData.RejectionText = "900 - No Curve Interceptions found"
                    selectionData.RejectionResult = 900
                    SelectionResult = Constants.SelectionResult.Unselected
                    Return SelectionResult
                End If

                ' Copied onto the Fan in Finally, where it also moves the curve collection's
                ' selected curve.
                selectionData.SelectionCurveIndex = selectedCurveIndex
            Else
                selectionData.RejectionText = "999 - No selection curves found"
                selectionData.RejectionResult = 999
                SelectionResult = Constants.SelectionResult.Unselected
                Return SelectionResult
            End If

            ' When there are more than one selection point available then interpolate
            If Fan.Curves.Count > 1 And selectedCurve.Volume.Length > 1 And Info.InterpolationType > 0 And Info.SelectionType <> SelectionType.VariableSpeedHighestEfficiency And Info.SelectionType <> SelectionType.VariableSpeedMinimumPitch Then

                ' Pitch interpolation runs only with several curves, a multi-point selected curve,
                ' an interpolation type set, and a selection type other than highest efficiency or
                ' minimum pitch.
                Dim interceptCurveOK As Boolean

                Dim upperCurve As Curve
                Dim lowerPresCurve As Curve

                Dim interceptRatio As Double
                Dim upperCurveK As Double

                Dim EarlyInterceptOK As Boolean

                Dim steppedPitchAngle As Double
                Dim pitchAngleSplits As Int32
                Dim solveAccepted As Boolean = False

                ' Builds a curve between A and B at pitch angle Target and intercepts it with
                ' interceptVolume and interceptPressure, as left by the last curve of the
                ' intercept loop. On acceptance it writes its results into the local intercept
                ' variables and the duty point. Constant system and pressure accept a volume duty
                ' of at least 100, or any intercept for a non-active duty point when the fan locks
                ' the selected curve across duties. Constant volume accepts a pressure duty of at
                ' least 100.
                Dim interceptAndInterpolateDelegate As New InterpolateAndInterceptDelegate(
                    Function(A As Curve, B As Curve, Target As Double, ByRef TargetCurve As Curve) As Boolean

                        ' Always PitchAngleLinear, whatever interpolation type was requested.
                        TargetCurve = Interpolation.InterpolateCurve(A, B, Target, InterpolationType.PitchAngleLinear, Nothing, False)

                        Select Case Info.InterceptionType

                            Case InterceptionType.itConstantSystem, InterceptionType.itConstantPressure

                                If Info.InterceptionType = InterceptionType.itConstantSystem Then
                                    InterceptConstantSystem(TargetCurve, Fan.Curves, interceptVolume, interceptPressure, interceptCurveOK)
                                ElseIf Info.InterceptionType = InterceptionType.itConstantPressure Then
                                    InterceptConstantPressure(TargetCurve, Fan.Curves, interceptVolume, interceptPressure, interceptCurveOK)
                                End If

                                If (TargetCurve.InterceptOK AndAlso TargetCurve.InterceptDuty >= 100) OrElse ((activeDutyPoint IsNot Fan.SelectionInformation.Advanced.ActiveDutyPoint And Fan.SelectionInformation.LockSelectedCurveMultiDuties) AndAlso TargetCurve.InterceptOK) Then

                                    ' A is the upper curve in every call, so this records the
                                    ' upper curve's index.
                                    selectionData.SelectionCurveInterpolationIndex = A.Index
                                    selectionData.SelectionPitchAngle = TargetCurve.PitchAngle1
                                    interpolatedVolume = TargetCurve.InterceptVolume
                                    interpolatedPressure = TargetCurve.InterceptPressure
                                    interceptPower = TargetCurve.InterceptPower
                                    interceptInputPower = TargetCurve.InterceptInputPower
                                    interceptRPM = TargetCurve.InterceptRPM
                                    interceptdB = TargetCurve.InterceptdB
                                    interceptAmp = TargetCurve.InterceptAmp
                                    interceptPeakPower = TargetCurve.MaxPower
                                    interceptPeakInputPower = TargetCurve.MaxInputPower
                                    interceptDuty = TargetCurve.InterceptDuty
                                    interceptPressureDuty = TargetCurve.InterceptPressureDuty

                                    Return True

                                End If

                            Case InterceptionType.itConstantVolume, InterceptionType.itVolumePressureRange

                                InterceptConstantVolume(TargetCurve, Fan.Curves, interceptVolume, interceptPressure, interceptCurveOK)

                                If TargetCurve.InterceptOK AndAlso TargetCurve.InterceptPressureDuty >= 100 Then

                                    selectionData.SelectionCurveInterpolationIndex = A.Index
                                    selectionData.SelectionPitchAngle = TargetCurve.PitchAngle1
                                    interpolatedVolume = TargetCurve.InterceptVolume
                                    interpolatedPressure = TargetCurve.InterceptPressure
                                    interceptPower = TargetCurve.InterceptPower
                                    interceptInputPower = TargetCurve.InterceptInputPower
                                    interceptRPM = TargetCurve.InterceptRPM
                                    interceptdB = TargetCurve.InterceptdB
                                    interceptAmp = TargetCurve.InterceptAmp
                                    interceptPeakPower = TargetCurve.MaxPower
                                    interceptPeakInputPower = TargetCurve.MaxInputPower
                                    interceptDuty = TargetCurve.InterceptDuty
                                    interceptPressureDuty = TargetCurve.InterceptPressureDuty

                                    Return True

                                End If

                        End Select

                        ' TargetCurve is still handed back, so callers can read the rejected
                        ' curve's duty.
                        Return False

                    End Function)

                Select Case Info.InterpolationType

                    Case InterpolationType.PitchAngleLinear
                        EarlyInterceptOK = False

                        ' With a pitch or index specified, the selected curve becomes the upper
                        ' end of the interpolation.
                        If Info.SelectionType = SelectionType.FixedSpeedPitchSpecified Or Info.SelectionType = SelectionType.VariableSpeedPitchSpecified Or Info.SelectionType = SelectionType.FixedSpeedIndexSpecified Or Info.SelectionType = SelectionType.VariableSpeedIndexSpecified Then
                            postIntercepCurveIndex = selectedCurveIndex
                        End If

                        ' Brackets the duty with the curve above and the one just below it; both
                        ' must intercept.
                        If postIntercepCurveIndex > 0 Then

                            upperCurve = Fan.Curves.Item(postIntercepCurveIndex)
                            lowerPresCurve = Fan.Curves.Item(postIntercepCurveIndex - 1)

                            If Not upperCurve.InterceptOK Or Not lowerPresCurve.InterceptOK Then
                                selectionData.RejectionText = "800 - Above or Below curve is out of range"
                                selectionData.RejectionResult = 800
                                SelectionResult = Constants.SelectionResult.Unselected
                                Return SelectionResult
                            End If

                        ElseIf postIntercepCurveIndex > -1 Then

                            ' Curve 0 has no lower neighbour, so its own intercept is used.
                            EarlyInterceptOK = True

                        Else
                            ' No curve reached the duty and no fallback chose one.
                            selectionData.RejectionText = "810 - Last pitchangle is below 100% - Must be below maximum pitchangle for interpolation"
                            selectionData.RejectionResult = 810
                            SelectionResult = Constants.SelectionResult.Unselected
                            Return SelectionResult
                        End If

                        If Not EarlyInterceptOK Then

                            ' Points to the upper curve of the pair.
                            selectionData.SelectionCurveInterpolationIndex = postIntercepCurveIndex

                            If Info.SelectionType = SelectionType.FixedSpeedPitchSpecified Or Info.SelectionType = SelectionType.VariableSpeedPitchSpecified Then

                                selectionData.SelectionPitchAngle = Info.PitchSpecified

                            ElseIf Info.SelectionType = SelectionType.FixedSpeedIndexSpecified Or Info.SelectionType = SelectionType.VariableSpeedIndexSpecified Then

                                ' upperCurve is this same curve here, so the pitch ratio
                                ' below comes out as 1.
                                selectionData.SelectionPitchAngle = Fan.Curves.Item(Info.IndexSpecified).PitchAngle1

                            Else

                                ' Get Intercept ratio between higher and lower pitchangle based on volumes
                                interceptRatio = (preSelectionVolume * (selectedCurve.Speed / selectionData.SelectionSpeed) * (selectedCurve.Diameter / Fan.Diameter) ^ 3 - lowerPresCurve.InterceptVolume) / (upperCurve.InterceptVolume - lowerPresCurve.InterceptVolume)
                                ' Get Pitchangle based on intercept ratio above
                                selectionData.SelectionPitchAngle = lowerPresCurve.PitchAngle1 + (upperCurve.PitchAngle1 - lowerPresCurve.PitchAngle1) * interceptRatio

                                ' If we are given a step then we will adhere to it
                                ' also ensure we round accordingly to it
                                If Info.PitchAngleStepping > 0 Then
                                    ' Example: lower and upper intercepts of 9 and 11 m³/s for a
                                    ' 10 m³/s duty give a ratio of 0.5, so pitches of 20° and 25°
                                    ' give 22.5°. Math.Round rounds halves to even, so a step of 1
                                    ' gives 22°, and a step of 2 gives 11.25 → 11 → 22°.
                                    selectionData.SelectionPitchAngle = Math.Round(selectionData.SelectionPitchAngle / Info.PitchAngleStepping) * Info.PitchAngleStepping
                                End If

                            End If

                            ' Get True Intercept Ratio
                            interceptRatio = (selectionData.SelectionPitchAngle - lowerPresCurve.PitchAngle1) / (upperCurve.PitchAngle1 - lowerPresCurve.PitchAngle1)

                            ' The ratio comes from the possibly rounded pitch. Example: 22°
                            ' between 20° and 25° gives 0.4, so intercepts of 9 and 11 m³/s give
                            ' 9.8 m³/s.
                            interpolatedVolume = lowerPresCurve.InterceptVolume + (upperCurve.InterceptVolume - lowerPresCurve.InterceptVolume) * interceptRatio
                            ' 0.2.8262.21129 - fractional part of a calculation was not calculating the intercept pressure
                            '0.2.9235 removed delta from power - must be leftover from the original.
                            upperCurveK = (upperCurve.InterceptPressure / (upperCurve.InterceptVolume ^ 2))
                            ' The pressure is read off the upper curve's system parabola instead
                            ' of being interpolated. Example: an upper intercept of 11 m³/s at 605
                            ' Pa gives K = 5, so 9.8 m³/s gives 480.2 Pa.
                            interpolatedPressure = upperCurveK * interpolatedVolume ^ 2

                            ' The remaining values are linear in the same pitch ratio.
                            interceptPower = lowerPresCurve.InterceptPower + (upperCurve.InterceptPower - lowerPresCurve.InterceptPower) * interceptRatio
                            interceptInputPower = lowerPresCurve.InterceptInputPower + (upperCurve.InterceptInputPower - lowerPresCurve.InterceptInputPower) * interceptRatio
                            interceptRPM = lowerPresCurve.InterceptRPM + (upperCurve.InterceptRPM - lowerPresCurve.InterceptRPM) * interceptRatio
                            interceptdB = lowerPresCurve.InterceptdB + (upperCurve.InterceptdB - lowerPresCurve.InterceptdB) * interceptRatio
                            interceptAmp = lowerPresCurve.InterceptAmp + (upperCurve.InterceptAmp - lowerPresCurve.InterceptAmp) * interceptRatio

                            interceptPeakPower = lowerPresCurve.MaxPower + (upperCurve.MaxPower - lowerPresCurve.MaxPower) * interceptRatio
                            interceptPeakInputPower = lowerPresCurve.MaxInputPower + (upperCurve.MaxInputPower - lowerPresCurve.MaxInputPower) * interceptRatio
                            interceptDuty = lowerPresCurve.InterceptDuty + (upperCurve.InterceptDuty - lowerPresCurve.InterceptDuty) * interceptRatio

                            interceptPressureDuty = lowerPresCurve.InterceptPressureDuty + (upperCurve.InterceptPressureDuty - lowerPresCurve.InterceptPressureDuty) * interceptRatio

                        Else
                            ' No interpolation: the selected curve's own intercept is used, and −1
                            ' records that no curve pair was involved.
                            selectionData.SelectionCurveInterpolationIndex = -1
                            selectionData.SelectionPitchAngle = selectedCurve.PitchAngle1
                            interpolatedVolume = selectedCurve.InterceptVolume
                            interpolatedPressure = selectedCurve.InterceptPressure
                            interceptPower = selectedCurve.InterceptPower
                            interceptInputPower = selectedCurve.InterceptInputPower
                            interceptRPM = selectedCurve.InterceptRPM
                            interceptdB = selectedCurve.InterceptdB
                            interceptAmp = selectedCurve.InterceptAmp
                            interceptPeakPower = selectedCurve.MaxPower
                            interceptPeakInputPower = selectedCurve.MaxInputPower
                            interceptDuty = selectedCurve.InterceptDuty
                            interceptPressureDuty = selectedCurve.InterceptPressureDuty

                        End If

                    ' Brackets the selected curve with a neighbour: the one below when the
                    ' selected curve already reaches the duty volume, otherwise the one above.
                    ' Without such a neighbour, the selected curve's own intercept is used.
                    Case InterpolationType.GeneralCurveSolve

                        EarlyInterceptOK = False
                        upperCurve = Fan.Curves.Item(selectedCurveIndex)
                        ' Duty is > 100% and we discard the bottom curve because because of it
                        If upperCurve.InterceptDuty >= 100 Then
                            If selectedCurveIndex > 0 Then
                                lowerPresCurve = Fan.Curves.Item(selectedCurveIndex - 1)

                            Else
                                EarlyInterceptOK = True

                            End If
                            ' The intercept is below 100% duty, get the top pitchangle curve
                        Else
                            ' Below the duty, the selected curve becomes the lower end and the
                            ' next curve in the list the upper end.
                            lowerPresCurve = upperCurve

                            If selectedCurveIndex < Fan.Curves.Count - 1 Then
                                upperCurve = Fan.Curves.Item(selectedCurveIndex + 1)

                            Else
                                EarlyInterceptOK = True

                            End If

                        End If

                        If Not EarlyInterceptOK Then

                            ' Find the best pitchangle between the intercepting curves to maximize the volume intercept within pressure limits (above and below 100% speed)
                            If Info.PitchAngleStepping = 0 Then

                                ' Brent's return value is not used. Results come from the last
                                ' delegate call that accepted, and if none accepts, the
                                ' selection is rejected.
                                Optimisation.Brent(Function(x As Double) As Double
                                                       ' brentCurve is assigned by the delegate's first
                                                       ' step, so its duty can be returned even when the
                                                       ' intercept is rejected.
                                                       Dim brentCurve As Curve = Nothing
                                                       If interceptAndInterpolateDelegate.Invoke(upperCurve, lowerPresCurve, x, brentCurve) Then solveAccepted = True
                                                       Return brentCurve.InterceptDuty
                                                   End Function, lowerPresCurve.PitchAngle1, upperCurve.PitchAngle1, 0.00000000001, 100)

                            Else

                                ' Number of steps needed to span the two pitches. Example: 20° to
                                ' 25° with a 2° step gives Floor(2.5) + 1 = 3, so the loop tries
                                ' 20°, 22°, 24° and 26°.
                                pitchAngleSplits = CInt(Math.Floor((upperCurve.PitchAngle1 - lowerPresCurve.PitchAngle1) / Info.PitchAngleStepping)) + 1

                                For dividerIndex As Int32 = 0 To pitchAngleSplits

                                    ' Each candidate is then snapped to the step grid. Example: a
                                    ' lower pitch of 21° with a 2° step snaps to 20°, because 10.5
                                    ' rounds to even, and the next try, 23°, snaps to 24°.
                                    steppedPitchAngle = lowerPresCurve.PitchAngle1 + (dividerIndex * Info.PitchAngleStepping)

                                    ' we need to ensure it follows the step
                                    steppedPitchAngle = Math.Round(steppedPitchAngle / Info.PitchAngleStepping) * Info.PitchAngleStepping

                                    ' For the second of exactly two duty points with the curve
                                    ' locked, every step tries the active duty point's pitch, so
                                    ' both duties share one pitch.
                                    If Info.LockSelectedCurveMultiDuties AndAlso Fan.SelectionInformation.Advanced.DutyPoints.Count = 2 AndAlso activeDutyPoint IsNot Fan.SelectionInformation.Advanced.ActiveDutyPoint Then

                                        steppedPitchAngle = Fan.SelectionInformation.Advanced.ActiveDutyPoint.SelectionData.SelectionPitchAngle

                                    End If

                                    ' The first accepted step, the lowest pitch tried, wins.
                                    If interceptAndInterpolateDelegate(upperCurve, lowerPresCurve, steppedPitchAngle, interpolatedCurve) Then
                                        solveAccepted = True
                                        Exit For
                                    End If

                                Next

                            End If

                            ' Neither search found an accepted pitch.
                            If Not solveAccepted Then
                                selectionData.RejectionText = "900 - No Curve Interceptions found"
                                selectionData.RejectionResult = 900
                                SelectionResult = Constants.SelectionResult.Unselected
                                Return SelectionResult
                            End If

                        Else
                            selectionData.SelectionCurveInterpolationIndex = -1
                            selectionData.SelectionPitchAngle = selectedCurve.PitchAngle1
                            interpolatedVolume = selectedCurve.InterceptVolume
                            interpolatedPressure = selectedCurve.InterceptPressure
                            interceptPower = selectedCurve.InterceptPower
                            interceptInputPower = selectedCurve.InterceptInputPower
                            interceptRPM = selectedCurve.InterceptRPM
                            interceptdB = selectedCurve.InterceptdB
                            interceptAmp = selectedCurve.InterceptAmp
                            interceptPeakPower = selectedCurve.MaxPower
                            interceptPeakInputPower = selectedCurve.MaxInputPower
                            interceptDuty = selectedCurve.InterceptDuty
                            interceptPressureDuty = selectedCurve.InterceptPressureDuty

                        End If

                    Case Else

                End Select

            Else

                ' With one curve, a single point or no interpolation, the chosen curve's own
                ' intercept is used.
                selectionData.SelectionPitchAngle = selectedCurve.PitchAngle1

                interpolatedVolume = selectedCurve.InterceptVolume
                interpolatedPressure = selectedCurve.InterceptPressure
                interceptPower = selectedCurve.InterceptPower
                interceptInputPower = selectedCurve.InterceptInputPower
                interceptRPM = selectedCurve.InterceptRPM
                interceptdB = selectedCurve.InterceptdB
                interceptAmp = selectedCurve.InterceptAmp
                interceptPeakPower = selectedCurve.MaxPower
                interceptPeakInputPower = selectedCurve.MaxInputPower
                interceptDuty = selectedCurve.InterceptDuty
                interceptPressureDuty = selectedCurve.InterceptPressureDuty

            End If

            If Info.SelectionType = SelectionType.VariableSpeedHighestEfficiency _
                      Or Info.SelectionType = SelectionType.VariableSpeedMinimumPitch _
                      Or Info.SelectionType = SelectionType.VariableSpeedPitchSpecified _
                      Or Info.SelectionType = SelectionType.VariableSpeedIndexSpecified Then

                ' The fan law volume ∝ speed × diameter³, solved for speed. Example: a 1450 rpm
                ' curve intercepting 8 m³/s for a 10 m³/s duty at the same diameter needs 1812.5
                ' rpm.
                selectionData.SelectionSpeed = selectedCurve.Speed * (preSelectionVolume / (interpolatedVolume * (Fan.Diameter / selectedCurve.Diameter) ^ 3))

                If Info.SpeedSpecified > 0 Then
                    selectionData.SelectionSpeed = Info.SpeedSpecified
                End If

                ' The density passed to KpR during the iteration.
                Dim offsetDensity As Double = (1.204 * FromDensity)

                ' Reiterate to account for the NormalisedVolume
                If Info.ConsiderCompressibility Then

                    ' Each pass rebuilds KpR at the current speed, intercepts the selected curve
                    ' again with the same duty and solves for speed again, stopping when the speed
                    ' moves by less than 1 rpm. The values that follow come from the selected
                    ' curve itself, not from any pitch interpolation.
                    Dim iterationSpeed As Double = selectionData.SelectionSpeed
                    Dim iterationPriorSpeed As Double = 0

                    Do Until Math.Abs(iterationSpeed - iterationPriorSpeed) < 1

                        iterationPriorSpeed = iterationSpeed

                        Call CalculateKpRProfile(selectedCurve, Fan.Diameter, iterationSpeed, offsetDensity, ChangePressureUnit(Info.Conditions.BarometricPressure, Info.Conditions.PressureUnit, PressureUnit.puPa, False))

                        Select Case Info.InterceptionType

                            Case InterceptionType.itConstantSystem
                                InterceptConstantSystem(selectedCurve, Fan.Curves, interceptVolume, interceptPressure, foundIntercept, True)

                            Case InterceptionType.itConstantVolume, InterceptionType.itVolumePressureRange
                                InterceptConstantVolume(selectedCurve, Fan.Curves, interceptVolume, interceptPressure, foundIntercept, True)

                            Case InterceptionType.itConstantPressure
                                InterceptConstantPressure(selectedCurve, Fan.Curves, interceptVolume, interceptPressure, foundIntercept, True)

                        End Select

                        ' Prevents the need to iterate when a given speed
                        If Info.SpeedSpecified > 0 Then
                            ' A specified speed cannot change, so one pass is enough.
                            Exit Do
                        End If

                        iterationSpeed = selectedCurve.Speed * (preSelectionVolume / (selectedCurve.InterceptVolume * (Fan.Diameter / selectedCurve.Diameter) ^ 3))

                    Loop

                    selectionData.SelectionSpeed = iterationSpeed

                    selectionData.SelectionPitchAngle = selectedCurve.PitchAngle1

                    interpolatedVolume = selectedCurve.InterceptVolume
                    interpolatedPressure = selectedCurve.InterceptPressure
                    interceptPower = selectedCurve.InterceptPower
                    interceptInputPower = selectedCurve.InterceptInputPower
                    interceptRPM = selectedCurve.InterceptRPM
                    interceptdB = selectedCurve.InterceptdB
                    interceptAmp = selectedCurve.InterceptAmp
                    interceptPeakPower = selectedCurve.MaxPower
                    interceptPeakInputPower = selectedCurve.MaxInputPower
                    interceptDuty = selectedCurve.InterceptDuty
                    interceptPressureDuty = selectedCurve.InterceptPressureDuty

                End If

                ' Provisioning to handle when pitchangle is in the PressureAfter
                ' When the pressure basis is inlet then the selection pressure is for the
                ' air passing through the Curve.Pressure figure - not tested / tripped / used elsewhere yet

                If Info.PressureBasis = PressureBasis.pbSuction Then

                    ' Suction basis: works on a copy so the stored curve keeps its test values.
                    ' Each point's pressure and power are scaled by a multiplier from that point's
                    ' own pressure at selection speed. The copy is intercepted against the duty
                    ' pressure with the earlier suction division undone, and the results are
                    ' divided by aeroPressureMultiplier because the output conversion multiplies
                    ' by it again.
                    Dim aeroSelectCurve As Curve = Helpers.Clone(selectedCurve)
                    Dim aeroBarometricPressure As Double

                    Dim aeroCurveDensity As Double

                    Dim aeroStaticPressure As Double

                    Dim aeroVolume As Double

                    Dim aeroPointMultiplier As Double

                    aeroCurveDensity = ChangeDensityUnit(Fan.SelectionInformation.Conditions.CalculatedDensity, Fan.SelectionInformation.Conditions.DensityUnit, DensityUnit.duKgM3)

                    ' Barometric pressure in Pa for the per-point multiplier.
                    aeroBarometricPressure = ChangePressureUnit(Info.Conditions.BarometricPressure, Info.Conditions.PressureUnit, PressureUnit.puPa, False)

                    For c As Integer = 0 To aeroSelectCurve.Volume.Length - 1

                        aeroStaticPressure = aeroSelectCurve.Pressure(c)

                        aeroVolume = aeroSelectCurve.Volume(c)

                        ' Adjust Speeds KpR
                        aeroStaticPressure = aeroStaticPressure * ((selectionData.SelectionSpeed / aeroSelectCurve.Speed) ^ 2) * ((Fan.Diameter / aeroSelectCurve.Diameter) ^ 2)

                        ' For total-total requests, the point's velocity pressure at selection
                        ' speed, from the fan's outlet area at test density, is added first.
                        If Info.PressureType = PressureType.ptTotalTotal Then
                            aeroVolume = aeroVolume * (selectionData.SelectionSpeed / aeroSelectCurve.Speed) * ((Fan.Diameter / aeroSelectCurve.Diameter) ^ 3)
                            aeroStaticPressure += 0.5 * curveDensity * ((aeroVolume / Fan.Area) ^ 2)
                        End If

                        ' Example: a point reaching 4000 Pa at selection speed under 101325 Pa
                        ' gives (101325 − 4000) / 101325 ≈ 0.9605.
                        aeroPointMultiplier = (aeroBarometricPressure - aeroStaticPressure) / aeroBarometricPressure

                        ' Only the unscaled test pressure and power are multiplied; volume, rpm,
                        ' sound and amps stay as tested.
                        aeroSelectCurve.Pressure(c) = aeroSelectCurve.Pressure(c) * aeroPointMultiplier

                        If aeroSelectCurve.PowerCurve Then
                            aeroSelectCurve.Power(c) = aeroSelectCurve.Power(c) * aeroPointMultiplier
                        End If

                        If aeroSelectCurve.InputPowerCurve Then
                            aeroSelectCurve.InputPower(c) = aeroSelectCurve.InputPower(c) * aeroPointMultiplier
                        End If

                    Next

                    Select Case Info.InterceptionType

                        Case InterceptionType.itConstantSystem
                            ' interceptPressure × aeroPressureMultiplier undoes the suction
                            ' division applied to the duty earlier.
                            InterceptConstantSystem(aeroSelectCurve, Fan.Curves, interceptVolume, interceptPressure * aeroPressureMultiplier, foundIntercept)

                        Case InterceptionType.itConstantVolume, InterceptionType.itVolumePressureRange
                            InterceptConstantVolume(aeroSelectCurve, Fan.Curves, interceptVolume, interceptPressure * aeroPressureMultiplier, foundIntercept)

                        Case InterceptionType.itConstantPressure
                            InterceptConstantPressure(aeroSelectCurve, Fan.Curves, interceptVolume, interceptPressure * aeroPressureMultiplier, foundIntercept)

                    End Select

                    selectionData.SelectionPitchAngle = aeroSelectCurve.PitchAngle1

                    ' Is this right?
                    interpolatedVolume = aeroSelectCurve.InterceptVolume
                    ' Divided so that the final multiplication by aeroPressureMultiplier gives
                    ' back the copy's own values.
                    interpolatedPressure = aeroSelectCurve.InterceptPressure / aeroPressureMultiplier
                    interceptPower = aeroSelectCurve.InterceptPower / aeroPressureMultiplier
                    interceptInputPower = aeroSelectCurve.InterceptInputPower / aeroPressureMultiplier
                    interceptRPM = aeroSelectCurve.InterceptRPM
                    interceptdB = aeroSelectCurve.InterceptdB
                    interceptAmp = aeroSelectCurve.InterceptAmp
                    interceptPeakPower = aeroSelectCurve.MaxPower / aeroPressureMultiplier
                    interceptPeakInputPower = aeroSelectCurve.MaxInputPower / aeroPressureMultiplier
                    interceptDuty = aeroSelectCurve.InterceptDuty
                    interceptPressureDuty = aeroSelectCurve.InterceptPressureDuty

                    ' Speed is solved again from the copy's intercept, in the same way as before.
                    selectionData.SelectionSpeed = aeroSelectCurve.Speed * (preSelectionVolume / (interpolatedVolume * (Fan.Diameter / aeroSelectCurve.Diameter) ^ 3))

                End If

                ' Snaps the speed to a list of allowed speeds, read as rising values. Below the
                ' first entry the first is used, and inside a gap the upper entry, or the lower
                ' one when rounding down. In the last gap, or above it, the last entry is used.
                ' Example: with 900, 1200 and 1500, 800 → 900, 1000 → 1200 (900 when rounding
                ' down), 1300 → 1500 either way, and 1700 → 1500.
                If Info.VariableSpeedRPMList IsNot Nothing AndAlso Info.VariableSpeedRPMList.Count > 1 Then

                    For seekListIdx As Int32 = 1 To Info.VariableSpeedRPMList.Count - 1

                        Dim previousRPM As Int32 = Info.VariableSpeedRPMList.Item(seekListIdx - 1)
                        Dim nextRPM As Int32 = Info.VariableSpeedRPMList.Item(seekListIdx)

                        Dim lastIteration As Boolean = (seekListIdx = Info.VariableSpeedRPMList.Count - 1)

                        If selectionData.SelectionSpeed < previousRPM Then

                            selectionData.SelectionSpeed = previousRPM

                            Exit For

                        ElseIf selectionData.SelectionSpeed >= previousRPM AndAlso selectionData.SelectionSpeed <= nextRPM OrElse lastIteration Then

                            If Info.VariableSpeedRPMIncrementDown AndAlso Not lastIteration Then

                                selectionData.SelectionSpeed = previousRPM

                            Else

                                selectionData.SelectionSpeed = nextRPM

                            End If
                            Exit For

                        End If

                    Next

                ElseIf Info.VariableSpeedRPMIncrement > 0 Then

                    ' Example: 1234 rpm with a 50 rpm step gives 1200 when rounding down and 1250
                    ' when rounding up.
                    If Info.VariableSpeedRPMIncrementDown Then

                        selectionData.SelectionSpeed = Math.Floor(selectionData.SelectionSpeed / Info.VariableSpeedRPMIncrement) * Info.VariableSpeedRPMIncrement

                    Else

                        selectionData.SelectionSpeed = Math.Ceiling(selectionData.SelectionSpeed / Info.VariableSpeedRPMIncrement) * Info.VariableSpeedRPMIncrement

                    End If

                End If

                ' Floor and Ceiling give up to 1 rpm of leeway, so 1500.9 rpm passes a 1500
                ' maximum. The minimum is checked only when a maximum is set, and not at all when
                ' a speed is specified.
                If (Fan.MaximumSpeed > 0 And Info.SpeedSpecified = 0) AndAlso (Math.Floor(selectionData.SelectionSpeed) > Fan.MaximumSpeed Or Math.Ceiling(selectionData.SelectionSpeed) < Fan.MinimumSpeed) Then
                    selectionData.RejectionText = "450 - Speed not within allowed bounds MIN:" & Fan.MinimumSpeed & " OP:" & selectionData.SelectionSpeed.ToString("F0") & " MAX:" & Fan.MaximumSpeed
                    selectionData.RejectionResult = 450
                    SelectionResult = Constants.SelectionResult.Unselected
                    Return SelectionResult
                End If

                ' Moves the intercept back from the curve's test speed and diameter to the
                ' selection speed and the fan's diameter.
                selectionData.SelectionVolume = interpolatedVolume * (selectionData.SelectionSpeed / selectedCurve.Speed) * (Fan.Diameter / selectedCurve.Diameter) ^ 3
                selectionData.SelectionPressure = interpolatedPressure * (selectionData.SelectionSpeed / selectedCurve.Speed) ^ 2 * (Fan.Diameter / selectedCurve.Diameter) ^ 2
                ' The stage idle loss scales with speed squared, like pressure.
                selectionData.SelectionStageIdleLoss = selectionData.SelectionStageIdleLoss * (selectionData.SelectionSpeed / selectedCurve.Speed) ^ 2

                If selectedCurve.PowerCurve Then
                    selectionData.SelectionPower = interceptPower * (selectionData.SelectionSpeed / selectedCurve.Speed) ^ 3 * (Fan.Diameter / selectedCurve.Diameter) ^ 5
                    selectionData.SelectionPeakPower = interceptPeakPower * (selectionData.SelectionSpeed / selectedCurve.Speed) ^ 3 * (Fan.Diameter / selectedCurve.Diameter) ^ 5
                Else
                    selectionData.SelectionPower = 0
                End If

                If selectedCurve.InputPowerCurve Then
                    selectionData.SelectionInputPower = interceptInputPower * (selectionData.SelectionSpeed / selectedCurve.Speed) ^ 3 * (Fan.Diameter / selectedCurve.Diameter) ^ 5
                Else
                    selectionData.SelectionInputPower = 0
                End If

                ' Peak input power is scaled whether or not the curve has an input power series.
                selectionData.SelectionPeakInputPower = interceptPeakInputPower * (selectionData.SelectionSpeed / selectedCurve.Speed) ^ 3 * (Fan.Diameter / selectedCurve.Diameter) ^ 5

                If selectedCurve.RPMCurve Then
                    selectionData.SelectionRPM = interceptRPM * (selectionData.SelectionSpeed / selectedCurve.Speed)
                Else
                    selectionData.SelectionRPM = 0
                End If

                If selectedCurve.SoundCurve Then

                    ' The Bestdate is a notional 0duty airborne sound for a given speed Lw @ RPM [this is then corrected for pressure]
                    ' 21/12/2010 - I changed the formula to be correct Speed rather than RPM
                    Dim aCorrData = 50 * Math.Log10(selectedCurve.Speed / selectionData.SelectionSpeed)
                    ' Example: a 1500 rpm curve run at 1250 rpm subtracts 50·log10(1.2) ≈ 3.96 dB,
                    ' and a density ratio of 0.917 adds 20·log10(0.917) ≈ −0.76 dB.
                    Dim aForDensity = 20 * Math.Log10(FromDensity)

                    selectionData.SelectiondB = interceptdB - aCorrData + aForDensity

                Else
                    selectionData.SelectiondB = 0
                End If

                If selectedCurve.AmpsCurve Then
                    selectionData.SelectionAmps = interceptAmp
                Else
                    selectionData.SelectionAmps = 0
                End If

                ' Only a rounded or specified speed moves the operating point off the solved
                ' speed, so only then are the duties measured; otherwise both are reported as 100.
                If Info.VariableSpeedRPMIncrement > 0 OrElse Info.SpeedSpecified > 0 Then
                    selectionData.SelectionDuty = selectionData.SelectionVolume / preSelectionVolume * 100
                    selectionData.SelectionPressureDuty = selectionData.SelectionPressure / preSelectionPressure * 100

                Else
                    selectionData.SelectionDuty = 100
                    selectionData.SelectionPressureDuty = 100
                End If

            Else

                ' Fixed speed: the duty was scaled to the curve's test conditions before
                ' intercepting, so scaling back returns to the selection speed and diameter.
                selectionData.SelectionVolume = interpolatedVolume * (selectionData.SelectionSpeed / selectedCurve.Speed) * (Fan.Diameter / selectedCurve.Diameter) ^ 3
                selectionData.SelectionPressure = interpolatedPressure * (selectionData.SelectionSpeed / selectedCurve.Speed) ^ 2 * (Fan.Diameter / selectedCurve.Diameter) ^ 2

                selectionData.SelectionPower = interceptPower * (selectionData.SelectionSpeed / selectedCurve.Speed) ^ 3 * (Fan.Diameter / selectedCurve.Diameter) ^ 5
                selectionData.SelectionInputPower = interceptInputPower * (selectionData.SelectionSpeed / selectedCurve.Speed) ^ 3 * (Fan.Diameter / selectedCurve.Diameter) ^ 5

                selectionData.SelectionPeakPower = interceptPeakPower * (selectionData.SelectionSpeed / selectedCurve.Speed) ^ 3 * (Fan.Diameter / selectedCurve.Diameter) ^ 5
                selectionData.SelectionPeakInputPower = interceptPeakInputPower * (selectionData.SelectionSpeed / selectedCurve.Speed) ^ 3 * (Fan.Diameter / selectedCurve.Diameter) ^ 5

                ' Adjust stage idle to speed
                selectionData.SelectionStageIdleLoss = selectionData.SelectionStageIdleLoss * (selectionData.SelectionSpeed / selectedCurve.Speed) ^ 2

                If selectedCurve.RPMCurve Then
                    selectionData.SelectionRPM = interceptRPM * (selectionData.SelectionSpeed / selectedCurve.Speed)
                Else
                    selectionData.SelectionRPM = 0
                End If

                If selectedCurve.SoundCurve Then

                    ' The Bestdate is a notional 0duty airborne sound for a given speed Lw @ RPM [this is then corrected for pressure]
                    ' 21/12/2010 - I changed the formula to be correct Speed rather than RPM
                    Dim aCorrData = 50 * Math.Log10(selectedCurve.Speed / selectionData.SelectionSpeed)

                    ' Unlike the variable-speed branch, no density term is added here.
                    selectionData.SelectiondB = interceptdB - aCorrData

                Else
                    selectionData.SelectiondB = 0
                End If

                If selectedCurve.AmpsCurve Then
                    selectionData.SelectionAmps = interceptAmp
                Else
                    selectionData.SelectionAmps = 0
                End If

                ' The duties come straight from the intercept or the pitch interpolation.
                selectionData.SelectionDuty = interceptDuty
                selectionData.SelectionPressureDuty = interceptPressureDuty

                ' Reports the requested duty instead of the intercept. The requested duty is
                ' already on the duty point's basis.
                If Info.UseRequestedDutyForCalculations Then

                    selectionData.SelectionVolume = preSelectionVolume
                    selectionData.SelectionPressure = preSelectionPressure

                End If

            End If

            ' Selection needs to be true so that we can still calculate and see data exactly the correction of data
            ' and not be limited by filters and units conversion therefore set proposed result to true
            ' if all filters are found to be inside boundaries then exit
            SelectionResult = Constants.SelectionResult.Selected

            ' Repeated here so fixed-speed selections get the same speed check.
            If (Fan.MaximumSpeed > 0 And Info.SpeedSpecified = 0) AndAlso (Math.Floor(selectionData.SelectionSpeed) > Fan.MaximumSpeed Or Math.Ceiling(selectionData.SelectionSpeed) < Fan.MinimumSpeed) Then
                selectionData.RejectionText = "450 - Speed not within allowed bounds MIN:" & Fan.MinimumSpeed & " OP:" & selectionData.SelectionSpeed.ToString("F0") & " MAX:" & Fan.MaximumSpeed
                selectionData.RejectionResult = 450
                SelectionResult = Constants.SelectionResult.Unselected
            End If

            With Fan.Curves.Item(Fan.Curves.Count - 1)

                ' The selection volume as a percentage of the last curve's point 0 volume at the
                ' same speed and diameter. Example: 10 m³/s against 16 m³/s gives 62.5.
                selectionData.SelectionWideOpenVolume = (selectionData.SelectionVolume / (.Volume(0) * (selectionData.SelectionSpeed / .Speed) * ((Fan.Diameter / .Diameter) ^ 3))) * 100

            End With

            ' Restores the volume factor that was divided out before interception.
            If Info.VolumeFactor > 0 Then
                selectionData.SelectionVolume = selectionData.SelectionVolume * Info.VolumeFactor
            End If

            ' The factor covers shaft and input power but not the peak values.
            If Info.PowerFactor > 0 Then
                selectionData.SelectionPower = selectionData.SelectionPower * Info.PowerFactor
                selectionData.SelectionInputPower = selectionData.SelectionInputPower * Info.PowerFactor

            End If

            Dim tmkpRApplied As Boolean = False

            ' A second chance for a handler to provide velocity values, now for the final volume.
            RaiseEvent CustomVelocityPressure(Fan, selectionData.SelectionVolume, curveDensity, selectionData.SelectionDynamicPressure, selectionData.SelectionVelocity, tmkpRApplied)

            ' Outlet velocity and dynamic pressure at test density, still on the test-density
            ' basis.
            If Not tmkpRApplied And Fan.Area > 0 Then
                selectionData.SelectionVelocity = selectionData.SelectionVolume / Fan.Area
                selectionData.SelectionDynamicPressure = 0.5 * curveDensity * (selectionData.SelectionVelocity ^ 2)
            ElseIf Not tmkpRApplied Then
                ' With no area and no handler, both are reported as 0.
                selectionData.SelectionVelocity = 0
                selectionData.SelectionDynamicPressure = 0
            End If

            ' Computed from the inlet area when one is set; the handler does not supply it.
            If Fan.InletArea > 0 Then
                selectionData.SelectionInletVelocity = selectionData.SelectionVolume / Fan.InletArea
            ElseIf Not tmkpRApplied Then
                selectionData.SelectionInletVelocity = 0
            End If

            ' Remove velocity head to get actual static pressure
            If Info.DynamicPressureFactor <> 0 Then
                ' Removes the fraction of velocity head that was added to the request before
                ' interception.
                selectionData.SelectionPressure = selectionData.SelectionPressure - (Info.DynamicPressureFactor * selectionData.SelectionDynamicPressure)
            End If

            ' Undoes the tip clearance factor applied before interception.
            If Info.TipClearanceFactor > 0 Then
                selectionData.SelectionPressure = selectionData.SelectionPressure / Info.TipClearanceFactor
            End If

            If selectionData.SelectionPower > 0 Then

                ' Calcualte static efficiency based on static pressure prior to removing velocity from it

                Dim velocityHead As Double = Info.DynamicPressureFactor * selectionData.SelectionDynamicPressure

                ' Percent efficiency, as in the intercepts. Example: 10 m³/s at 500 Pa static with
                ' 6.25 kW gives 80, and a 60 Pa dynamic pressure makes the total efficiency 89.6.
                ' With ExcludeLossesEfficiency, the velocity head removed above is counted back
                ' into both.
                selectionData.SelectionStaticEfficiency = ((selectionData.SelectionVolume * (selectionData.SelectionPressure + If(Info.ExcludeLossesEfficiency, velocityHead, 0))) / (selectionData.SelectionPower * 10))

                ' Without a dynamic pressure, the total efficiency is reported as 0 rather than
                ' equal to the static efficiency.
                If selectionData.SelectionDynamicPressure <> 0 Then
                    selectionData.SelectionTotalEfficiency = ((selectionData.SelectionVolume * (selectionData.SelectionPressure + selectionData.SelectionDynamicPressure + If(Info.ExcludeLossesEfficiency, velocityHead, 0))) / (selectionData.SelectionPower * 10))
                Else
                    selectionData.SelectionTotalEfficiency = 0
                End If

            Else

                selectionData.SelectionStaticEfficiency = 0
                selectionData.SelectionTotalEfficiency = 0

            End If

            ' For total-total requests the reported pressure becomes total, adding back what was
            ' subtracted before interception; otherwise it stays static.
            If Info.PressureType = PressureType.ptTotalTotal Then

                selectionData.SelectionStaticPressure = selectionData.SelectionPressure
                selectionData.SelectionPressure = selectionData.SelectionPressure + selectionData.SelectionDynamicPressure
                selectionData.SelectionTotalPressure = selectionData.SelectionPressure

            Else
                selectionData.SelectionStaticPressure = selectionData.SelectionPressure
                selectionData.SelectionPressure = selectionData.SelectionPressure
                selectionData.SelectionTotalPressure = selectionData.SelectionPressure + selectionData.SelectionDynamicPressure

            End If

            ' Specific fan power needs at least one power figure.
            If selectionData.SelectionPower > 0 Or selectionData.SelectionPeakPower > 0 Or selectionData.SelectionInputPower > 0 Or selectionData.SelectionPeakInputPower > 0 Then

                Dim sfpExponent As Double = 2.5
                Dim motorEfficiency As Double = 1

                ' The volume duty as a ratio, raised to at least 1, so a selection below the duty
                ' gets no adjustment.
                Dim dutyRatio As Single = CSng(selectionData.SelectionDuty / 100)

                If dutyRatio < 1 Then dutyRatio = 1

                ' Get the motor effiency out of the system

                If Fan.Curves.Count > 0 AndAlso Not Fan.Curves.Item(0).PowerInput AndAlso Not Fan.Curves.Item(0).InputPowerCurve Then

                    ' A motor efficiency is applied only when the first curve gives shaft power:
                    ' the active motor's Efficiency100 as a fraction, or 0.8 without one.
                    If Fan.Motors.ActiveMotor IsNot Nothing AndAlso Fan.Motors.ActiveMotor.Efficiency100 > 0 Then

                        motorEfficiency = Fan.Motors.ActiveMotor.Efficiency100 / 100

                    Else

                        motorEfficiency = 0.8

                    End If

                Else
                    motorEfficiency = 1
                End If

                ' Select only the other power
                Dim SpecificPower As Double

                ' Input power takes precedence over shaft power, and the peak values are
                ' fallbacks; peak input power is taken with no motor efficiency.
                If selectionData.SelectionInputPower > 0 Then
                    SpecificPower = selectionData.SelectionInputPower
                ElseIf selectionData.SelectionPower > 0 Then
                    SpecificPower = selectionData.SelectionPower
                ElseIf selectionData.SelectionPeakInputPower > 0 Then
                    SpecificPower = selectionData.SelectionPeakInputPower
                    motorEfficiency = 1
                Else
                    SpecificPower = selectionData.SelectionPeakPower
                End If

                ' kW per m³/s equals W per l/s, the unit it is converted from later. Example: 6.25
                ' kW shaft power with a motor efficiency of 0.85 at 10 m³/s gives about 0.735.
                selectionData.SelectionSpecificFanPower = (SpecificPower / motorEfficiency) / selectionData.SelectionVolume
                ' Equals the plain figure at a duty ratio of 1. Example: a ratio of 1.1 scales it
                ' by 1.1 / 1.1^2.5 ≈ 0.867.
                selectionData.RegulatedSpecificFanPower = ((SpecificPower) / (dutyRatio ^ sfpExponent)) / motorEfficiency / (selectionData.SelectionVolume / dutyRatio)

            End If

            ' The curve set's volume limits are compared in m³/s, after the volume factor and
            ' before unit conversion.
            If Fan.Curves.MinimumVolume > 0 And Fan.Curves.MinimumVolume > selectionData.SelectionVolume Then
                selectionData.RejectionText = "4410 - Selected volume lower than minimum volume specified MIN:" & Fan.Curves.MinimumVolume & " OP:" & selectionData.SelectionVolume.ToString("F0")
                selectionData.RejectionResult = 4410
                SelectionResult = Constants.SelectionResult.Unselected
            End If

            If Fan.Curves.MaximumVolume > 0 And Fan.Curves.MaximumVolume < selectionData.SelectionVolume Then
                selectionData.RejectionText = "4420 - Selected volume higher than maximum volume specified MAX:" & Fan.Curves.MaximumVolume & " OP:" & selectionData.SelectionVolume.ToString("F0")
                selectionData.RejectionResult = 4420
                SelectionResult = Constants.SelectionResult.Unselected
            End If

            'Specific Power Filters
            If Info.MaxiumumSpecificFanPower > 0 And selectionData.SelectionSpecificFanPower > Info.MaxiumumSpecificFanPower Then
                ' Compared with the figure in W per l/s, before conversion to the caller's unit.
                selectionData.RejectionText = "1600 - Specific Fan Power higher than maximum specific fan power filter MAX:" & Info.MaxiumumSpecificFanPower & " OP:" & selectionData.SelectionSpecificFanPower.ToString("F3")
                selectionData.RejectionResult = 1600
                SelectionResult = Constants.SelectionResult.Unselected
            End If
            ' this is not like the previous
            If Info.MaxiumumSpecificFanPowerRegulated > 0 And selectionData.RegulatedSpecificFanPower > Info.MaxiumumSpecificFanPowerRegulated Then
                selectionData.RejectionText = "1610 - Specific Fan Power higher than maximum regulated specific fan power filter MAX:" & Info.MaxiumumSpecificFanPowerRegulated & " OP:" & selectionData.RegulatedSpecificFanPower.ToString("F3")
                selectionData.RejectionResult = 1610
                SelectionResult = Constants.SelectionResult.Unselected
            End If

            ' π·N·D/60, with D in mm divided by 1000, gives m/s. Example: 1500 rpm and 630 mm give
            ' about 49.5 m/s. The filter compares the value after conversion.
            selectionData.SelectionTipSpeed = ChangeVelocityUnit(((Math.PI * selectionData.SelectionSpeed * (Fan.Diameter / 1000)) / 60), VelocityUnit.vuMS, Info.VelocityUnit, Info.IsEurovent)

            If Info.MaximumTipSpeed > 0 And selectionData.SelectionTipSpeed > Info.MaximumTipSpeed Then
                selectionData.RejectionText = "1300 - Fan Tip Speed higher than maximum tip speed filter MAX:" & Info.MaximumTipSpeed & " OP:" & selectionData.SelectionTipSpeed.ToString("F2")
                selectionData.RejectionResult = 1300
                SelectionResult = Constants.SelectionResult.Unselected
            End If

            ' Power Filters

            If Info.MinimumPower > 0 And Info.MinimumPower > selectionData.SelectionPower Then
                ' The power filters see shaft power at test density in kW, before density, suction
                ' and unit conversion.
                selectionData.RejectionText = "1410 - Fan power lower than minimum power filter MIN:" & Info.MinimumPower & " OP:" & selectionData.SelectionPower.ToString("F0")
                selectionData.RejectionResult = 1410
                SelectionResult = Constants.SelectionResult.Unselected
            End If

            If Info.MaximumPower > 0 And Info.MaximumPower < selectionData.SelectionPower Then
                selectionData.RejectionText = "1400 - Fan power higher than maximum power filter MAX:" & Info.MaximumPower & " OP:" & selectionData.SelectionPower.ToString("F0")
                selectionData.RejectionResult = 1400
                SelectionResult = Constants.SelectionResult.Unselected
            End If

            ' power input 
            ' power input does not need to be corrected here because we are looking prior to the pressure affecting the 
            ' power used... on distinctly preselection data

            ' input power in comparison to the output power (fan stall) - also we need to compensate again for the 
            ' pressure which could have forcedly limited the "output power"
            If Info.MinimumPower > 0 And selectedCurve.InputPowerCurve AndAlso Info.MinimumPower > selectionData.SelectionInputPower Then
                ' The minimum applies to input power only when the curve has an input power
                ' series, while the maximum check that follows does not depend on it.
                selectionData.RejectionText = "1410 - Fan power lower than minimum power filter MIN:" & Info.MinimumPower & " OP:" & selectionData.SelectionInputPower.ToString("F0")
                selectionData.RejectionResult = 1410
                SelectionResult = Constants.SelectionResult.Unselected
            End If

            If Info.MaximumPower > 0 And Info.MaximumPower < selectionData.SelectionInputPower Then
                selectionData.RejectionText = "1400 - Fan power higher than maximum power filter MAX:" & Info.MaximumPower & " OP:" & selectionData.SelectionInputPower.ToString("F0")
                selectionData.RejectionResult = 1400
                SelectionResult = Constants.SelectionResult.Unselected
            End If

            ' The fan's own limit is compared with power at duty density and suction basis, still
            ' in kW.
            If Fan.MaximumPower > 0 And Fan.MaximumPower < selectionData.SelectionPower * FromDensity * aeroPressureMultiplier Then
                selectionData.RejectionText = "1450 - Fan power higher than maximum fan power allowed MAX:" & Fan.MaximumPower & " OP:" & (selectionData.SelectionPower * FromDensity * aeroPressureMultiplier).ToString("F0")
                selectionData.RejectionResult = 1450
                SelectionResult = Constants.SelectionResult.Unselected
            End If

            If Info.ConsiderCompressibility Then

                ' Kp at the delivered conditions, using volume, total pressure and power restored
                ' to duty density.
                selectionData.SelectionKp = CalculateKp(selectionData.SelectionVolume, selectionData.SelectionTotalPressure * FromDensity * aeroPressureMultiplier, selectionData.SelectionPower * FromDensity * aeroPressureMultiplier, Info.Conditions.MetricBarometricPressure)

            Else

                selectionData.SelectionKp = 1

            End If

            ' From here on the results are in the caller's units.
            selectionData.SelectionVolume = ChangeVolumeUnit(selectionData.SelectionVolume, VolumeUnit.vuM3S, Info.VolumeUnit, VolumeType.vtActual, VolumeType.vtActual, Info.Conditions, Info.IsEurovent)

            ' Pressures return to duty density and suction basis before conversion.
            selectionData.SelectionPressure = ChangePressureUnit(selectionData.SelectionPressure * FromDensity * aeroPressureMultiplier, PressureUnit.puPa, Info.PressureUnit, Fan.SelectionInformation.IsEurovent)
            selectionData.SelectionStaticPressure = ChangePressureUnit(selectionData.SelectionStaticPressure * FromDensity * aeroPressureMultiplier, PressureUnit.puPa, Info.PressureUnit, Fan.SelectionInformation.IsEurovent)
            selectionData.SelectionTotalPressure = ChangePressureUnit(selectionData.SelectionTotalPressure * FromDensity * aeroPressureMultiplier, PressureUnit.puPa, Info.PressureUnit, Fan.SelectionInformation.IsEurovent)
            selectionData.SelectionDynamicPressure = ChangePressureUnit(selectionData.SelectionDynamicPressure * FromDensity * aeroPressureMultiplier, PressureUnit.puPa, Info.PressureUnit, Fan.SelectionInformation.IsEurovent)
            selectionData.SelectionStageIdleLoss = ChangePressureUnit(selectionData.SelectionStageIdleLoss * FromDensity * aeroPressureMultiplier, PressureUnit.puPa, Info.PressureUnit, Fan.SelectionInformation.IsEurovent)

            selectionData.SelectionPower = ChangePowerUnit(selectionData.SelectionPower * FromDensity * aeroPressureMultiplier, PowerUnit.pukW, Info.PowerUnit, Fan.SelectionInformation.IsEurovent)
            selectionData.SelectionInputPower = ChangePowerUnit(selectionData.SelectionInputPower * FromDensity * aeroPressureMultiplier, PowerUnit.pukW, Info.PowerUnit, Fan.SelectionInformation.IsEurovent)
            selectionData.SelectionPeakPower = ChangePowerUnit(selectionData.SelectionPeakPower * FromDensity * aeroPressureMultiplier, PowerUnit.pukW, Info.PowerUnit, Fan.SelectionInformation.IsEurovent)
            selectionData.SelectionPeakInputPower = ChangePowerUnit(selectionData.SelectionPeakInputPower * FromDensity * aeroPressureMultiplier, PowerUnit.pukW, Info.PowerUnit, Fan.SelectionInformation.IsEurovent)

            selectionData.SelectionVelocity = ChangeVelocityUnit(selectionData.SelectionVelocity, VelocityUnit.vuMS, Info.VelocityUnit, Fan.SelectionInformation.IsEurovent)
            selectionData.SelectionInletVelocity = ChangeVelocityUnit(selectionData.SelectionInletVelocity, VelocityUnit.vuMS, Info.VelocityUnit, Fan.SelectionInformation.IsEurovent)

            selectionData.SelectionSpecificFanPower = ChangeSFPUnit(selectionData.SelectionSpecificFanPower, SFPUnit.Wls, Info.SpecificFanPowerUnit, Fan.SelectionInformation.IsEurovent)
            selectionData.RegulatedSpecificFanPower = ChangeSFPUnit(selectionData.RegulatedSpecificFanPower, SFPUnit.Wls, Info.SpecificFanPowerUnit, Fan.SelectionInformation.IsEurovent)

            ' Applied after every speed-based figure, so only the speed filters see the factored
            ' speed.
            If Info.SpeedFactor > 0 Then
                selectionData.SelectionSpeed = selectionData.SelectionSpeed * Info.SpeedFactor
            End If

            ' Duty tolerances apply to every curve when so configured; otherwise only to a single
            ' curve, to curve 0 above 100% volume duty, or to the last curve with an intercept.
            If Info.ApplyTolerancesToAllCurves OrElse (Fan.Curves.Count = 1 Or (selectionData.SelectionCurveIndex = 0 AndAlso selectionData.SelectionDuty > 100) Or selectionData.SelectionCurveIndex = preinterceptCurveIndex) Then

                ' Ceiling and Floor give up to 1 point of leeway, so 94.2% passes a 95% minimum.
                If (Info.MinimumDuty > 0 And Math.Ceiling(selectionData.SelectionDuty) < Info.MinimumDuty) Or (Info.MaximumDuty > 0 And Math.Floor(selectionData.SelectionDuty) > Info.MaximumDuty) Then
                    selectionData.RejectionText = "1000 - Selection Volume Duty outside of configured tolerence MIN:" & Info.MinimumDuty & " OP:" & selectionData.SelectionDuty.ToString("F0") & " MAX:" & Info.MaximumDuty
                    selectionData.RejectionResult = 1000
                    SelectionResult = Constants.SelectionResult.Unselected
                End If

                If (Info.MinimumPressureDuty > 0 And Math.Ceiling(selectionData.SelectionPressureDuty) < Info.MinimumPressureDuty) Or (Info.MaximumPressureDuty > 0 And Math.Floor(selectionData.SelectionPressureDuty) > Info.MaximumPressureDuty) Then
                    selectionData.RejectionText = "1001 - Selection Pressure Duty outside of configured tolerence MIN:" & Info.MinimumPressureDuty & " OP:" & selectionData.SelectionPressureDuty.ToString("F0") & " MAX:" & Info.MaximumPressureDuty
                    selectionData.RejectionResult = 1001
                    SelectionResult = Constants.SelectionResult.Unselected
                End If

            End If

            ' Size down selection for fans that return one point like the Mini Fan
            If selectedCurve.Volume.Length = 1 Then

                ' For single-point curves, the point's pressure is compared with the duty pressure
                ' as scaled for the last curve processed, and checked against the volume duty
                ' limits.
                Dim SelectionVolumeDuty = (selectedCurve.Pressure(0) / interceptPressure) * 100

                If Math.Ceiling(SelectionVolumeDuty) < Info.MinimumDuty Or (Info.MaximumDuty > 0 And Math.Floor(SelectionVolumeDuty) > Info.MaximumDuty) Then
                    selectionData.RejectionText = "1001 - Selection Pressure Duty outside of configured tolerence MIN:" & Info.MinimumDuty & " OP:" & SelectionVolumeDuty.ToString("F0") & " MAX:" & Info.MaximumDuty
                    selectionData.RejectionResult = 1001
                    SelectionResult = Constants.SelectionResult.Unselected
                End If

            End If

            If Info.MinimumSpeed > 0 And Info.MinimumSpeed > selectionData.SelectionSpeed Then
                selectionData.RejectionText = "1100 - Fan speed lower than minimum speed filter MIN:" & Info.MinimumSpeed & " OP:" & selectionData.SelectionSpeed.ToString("F0")
                selectionData.RejectionResult = 1100
                SelectionResult = Constants.SelectionResult.Unselected
            End If

            If Info.MaximumSpeed > 0 And Info.MaximumSpeed < selectionData.SelectionSpeed Then
                selectionData.RejectionText = "1200 - Fan speed higher than maximum speed filter MAX:" & Info.MaximumSpeed & " OP:" & selectionData.SelectionSpeed.ToString("F0")
                selectionData.RejectionResult = 1200
                SelectionResult = Constants.SelectionResult.Unselected
            End If

            ' The velocity filters compare in the caller's velocity unit.
            If Info.MinimumVelocity > 0 And Info.MinimumVelocity > selectionData.SelectionVelocity Then
                selectionData.RejectionText = "1310 - Fan velocity lower than minimum velocity filter MIN:" & Info.MinimumVelocity & " OP:" & selectionData.SelectionVelocity.ToString("F0")
                selectionData.RejectionResult = 1310
                SelectionResult = Constants.SelectionResult.Unselected
            End If

            If Info.MaximumVelocity > 0 And Info.MaximumVelocity < selectionData.SelectionVelocity Then
                selectionData.RejectionText = "1320 - Fan velocity higher than maximum velocity filter MAX:" & Info.MaximumVelocity & " OP:" & selectionData.SelectionVelocity.ToString("F0")
                selectionData.RejectionResult = 1320
                SelectionResult = Constants.SelectionResult.Unselected
            End If

            ' Recorded so the copy in Finally carries the result.
            selectionData.SelectionResult = SelectionResult

        Finally

            ' Runs on every exit from the Try, early rejections and exceptions included, so the
            ' Fan reflects the active duty point's latest data.
            If isActiveDutyPoint Then
                CloneSelectionData(selectionData, Fan)
            End If

        End Try

        Return SelectionResult

    End Function

#End Region

End Class
