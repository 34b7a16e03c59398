' Calculates fan duty-point performance from measured test curves. GetIntersection finds where the
' quadratic system curve through a requested airflow (m³/h) and static pressure crosses a measured
' pressure curve, and the other measured quantities are then interpolated at that crossing airflow
' with INLagrn3. CalcDPParas does this against the points of a single test. DPCalcByNearCurve
' instead scans several curves, picks the nearest steady-speed one, and scales its crossing point
' to the requested airflow with speed-ratio powers. Results come back through ByRef TechParas
' values and integer status codes, with negative codes meaning no usable point; small unit,
' averaging and A-weighting helpers sit alongside.
Imports System.Data.OleDb
Imports System.Math
Partial Public Class Class_Function
    ''' <summary>
    ''' Multiplies by one fixed factor per unit label. The label must match a Case string exactly,
    ''' including brackets and the superscript ², or nothing is assigned and 0 is returned. Example:
    ''' 2 "bar" gives 2 × 100000 = 200000 Pa.
    ''' </summary>
    Public Shared Function PressureToPa(ByVal pressure As Double, ByVal UnitType As String) As Double
        Dim TempPressure As Double = 0
        Select Case UnitType
            Case "Pa"
                TempPressure = pressure
            Case "mmH2O(mmAq)"
                TempPressure = pressure * 9.80665
            Case "inH2O(in.wg.)"
                TempPressure = pressure * 249
            Case "mmHg"
                TempPressure = pressure * 133.322
            Case "kgf/cm²"
                TempPressure = pressure * 98066.5
            Case "atm"
                TempPressure = pressure * 101325
            Case "bar"
                TempPressure = pressure * 100000
            Case "Lbf/in²"
                TempPressure = pressure * 6895
        End Select
        Return TempPressure
    End Function
    ''' <summary>
    ''' Looks the name up in My.Application.OpenForms and reports whether a form with that Name is
    ''' currently listed there.
    ''' </summary>
    Public Shared Function IsFormOpened(ByVal FormName As String) As Boolean
        If (My.Application.OpenForms(FormName) Is Nothing) Then
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' Returns a status and writes the crossing point into InterX/InterY. The system coefficient
    ''' Res = P/(Q/3600)² is compared with the same coefficient at each curve point, scanning in
    ''' array order for the first point at or below Res. The crossing is then refined on 100
    ''' sub-steps between that point and the previous one, using INLagrn3 over the whole curve.
    ''' Codes: 0 for mismatched arrays or a descending airflow pair, -1 when the first point is
    ''' already below Res, -2 when no point reaches Res, otherwise 1, 2 or 3 from the position test
    ''' at the end.
    ''' </summary>
    Public Shared Function GetIntersection(ByVal Airflow As Double, ByVal StPressure As Double, ByVal XArray As Double(), ByVal YArray As Double(), ByRef InterX As Double, ByRef InterY As Double) As Integer
        Dim PointNum As Integer = XArray.Length
        Dim Res As Double
        ' This check runs before InterX/InterY are zeroed, so on this return the outputs keep
        ' whatever the caller passed in.
        If XArray.GetUpperBound(0) <> YArray.GetUpperBound(0) Then
            Return 0
        End If
        Dim XValueLow As Double = 0
        Dim XValueHigh As Double = 0
        InterX = 0
        InterY = 0
        Dim i As Integer
        Dim InValue As Double
        Dim Value, Value1 As Double
        Dim XStep As Double
        Dim K As Integer = 100 '将横坐标份为100份
        ' Example: 3600 m³/h (1 m³/s) at 400 Pa gives Res = 400, so the system curve through the
        ' duty point is P = 400·(Q/3600)².
        Res = StPressure / (Airflow / 3600) ^ 2
        Dim K_Value(PointNum - 1) As Double
        For i = 0 To PointNum - 1   '求曲线上各点的数值
            ' Example: a curve point at 7200 m³/h and 300 Pa gives 300/2² = 75, below Res = 400,
            ' so the crossing lies at or before that point. The scan therefore expects airflow to
            ' rise and the coefficient to fall along the array.
            K_Value(i) = YArray(i) / (XArray(i) / 3600) ^ 2
            ' An exact match takes the measured point itself with no refinement. Because i is left
            ' at this index, the -2 test below is not triggered.
            If K_Value(i) = Res Then
                InterX = XArray(i)
                InterY = YArray(i)
                Exit For
            ElseIf K_Value(i) < Res Then
                ' A first point already below the system curve means the crossing would lie before
                ' the measured range, so the outputs stay 0.
                If i = 0 Then
                    Return -1
                Else
                    XValueLow = XArray(i - 1)
                    XValueHigh = XArray(i)
                    If XValueLow > XValueHigh Then Return 0
                    ' Example: between 1000 and 2000 m³/h the sub-step is 10 m³/h, giving sample
                    ' airflows 1000, 1010, … 2000.
                    XStep = (XValueHigh - XValueLow) / K
                    Value = 0
                    Dim j As Integer
                    For j = 0 To K
                        InValue = INLagrn3(PointNum, XArray, YArray, XValueLow + j * XStep)
                        ' 12960000 is 3600², so this is the same coefficient as in the point scan,
                        ' now computed from the interpolated pressure.
                        Value1 = InValue * 12960000 / (XValueLow + j * XStep) ^ 2
                        ' j = K forces acceptance at the upper end of the interval, so a result is
                        ' always produced even if no sample quite reaches Res.
                        If Value1 <= Res Or j = K Then
                            ' The accepted sample is moved half a step toward the requested
                            ' airflow. Example: a hit at 1370 with step 10 and Airflow 1500 gives
                            ' InterX = 1375; with Airflow 1200 it gives 1365.
                            If Airflow > (XValueLow + j * XStep) Then
                                InterX = XValueLow + j * XStep + XStep / 2
                            Else
                                InterX = XValueLow + j * XStep - XStep / 2
                            End If
                            InterY = INLagrn3(PointNum, XArray, YArray, InterX)
                            Exit For
                        End If
                    Next
                    Exit For
                End If
            End If
        Next
        ' Exit For leaves i at the matched index, while a completed loop leaves i = PointNum. That
        ' happens only when every point lies above the system curve, and InterX/InterY stay 0.
        If i > PointNum - 1 Then
            Return -2
        End If
        ' 3 requires exact floating equality of the requested airflow and the crossing. Otherwise
        ' 2 means the requested airflow is larger than the crossing airflow and 1 means it is
        ' smaller.
        If Airflow = InterX Then
            Return 3
        ElseIf Airflow > InterX Then
            Return 2
        End If

        Return 1
    End Function

    ''' <summary>
    ''' Arithmetic mean. An empty array leaves the loop unrun and gives 0/0, which is NaN for
    ''' Double.
    ''' </summary>
    Public Shared Function Avg(ByVal array() As Double) As Double
        Dim sum As Double
        For i As Integer = 0 To array.GetUpperBound(0)
            sum = sum + array(i)
        Next
        Return sum / array.Length
    End Function

    ''' <summary>
    ''' Fixed factor, e.g. 1000 m³/h → 589.
    ''' </summary>
    Public Shared Function M3HtoCFM(ByVal Data As Double) As Double
        Return Data * 0.589
    End Function

    ''' <summary>
    ''' Fixed factor, e.g. 100 Pa → 10.2.
    ''' </summary>
    Public Shared Function PAtoMMH2O(ByVal Data As Double) As Double
        Return Data * 0.102
    End Function

    ''' <summary>
    ''' Fixed factor, e.g. 250 Pa → 1.0.
    ''' </summary>
    Public Shared Function PAtoInchH2O(ByVal Data As Double) As Double
        Return Data * 0.004
    End Function

    ''' <summary>
    ''' Returns the mean speed over all test points, or 0 when any point strays from that mean by
    ''' more than Tolerance times the mean. Callers treat 0 as "speed not steady". A Tolerance of 0
    ''' or less skips the check. Example: speeds 1000, 1000, 1100 average 1033.3; at 0.05 the band
    ''' is ±51.7, and 1100 is 66.7 away, so 0 is returned.
    ''' </summary>
    Public Shared Function GetSpeedConstant(ByVal MeasureData As Class_MZProduct.TestInfoData, ByVal Tolerance As Double) As Double
        Dim i As Integer
        Dim SpeedSum As Double = 0
        Dim SpeedAverage As Double = 0
        For i = 0 To MeasureData.TestData.GetUpperBound(0)
            SpeedSum += MeasureData.TestData(i).Speed
        Next
        SpeedAverage = SpeedSum / MeasureData.TestData.Length
        If Tolerance > 0 Then
            For i = 0 To MeasureData.TestData.GetUpperBound(0)
                If Abs(MeasureData.TestData(i).Speed - SpeedAverage) > SpeedAverage * Tolerance Then
                    Return 0
                End If
            Next
        End If
        Return SpeedAverage
    End Function

    ''' <summary>
    ''' Computes a duty point from one test's own points. The mean speed must pass the tolerance
    ''' check, then the intersection of the system curve with the measured static-pressure curve
    ''' fixes the airflow. Every other quantity is interpolated against measured airflow at that
    ''' value. Returns 0 for unsteady speed, a negative GetIntersection code for no crossing,
    ''' otherwise the GetIntersection position code.
    ''' </summary>
    Public Shared Function CalcDPParas(ByVal Airflow As Double, ByVal StPressure As Double, ByVal MeasureData As Class_MZProduct.TestInfoData, ByRef Result As TechParas) As Integer
        Dim N, IntersectionPos As Integer
        ' PointNum is the upper bound, not the count, so every array below has PointNum + 1
        ' elements. That is why INLagrn3 is later called with PointNum + 1.
        Dim PointNum As Integer = MeasureData.TestData.GetUpperBound(0)
        Dim QArr(PointNum), PArr(PointNum) As Double
        Dim InterX, InterP As Double
        Dim LpInArr63(PointNum), LpInArr125(PointNum), LpInArr250(PointNum), LpInArr500(PointNum), LpInArr1000(PointNum), LpInArr2000(PointNum), LpInArr4000(PointNum), LpInArr8000(PointNum), LpInArrA(PointNum) As Double
        Dim LpOutArr63(PointNum), LpOutArr125(PointNum), LpOutArr250(PointNum), LpOutArr500(PointNum), LpOutArr1000(PointNum), LpOutArr2000(PointNum), LpOutArr4000(PointNum), LpOutArr8000(PointNum), LpOutArrA(PointNum) As Double
        Dim LwInArr63(PointNum), LwInArr125(PointNum), LwInArr250(PointNum), LwInArr500(PointNum), LwInArr1000(PointNum), LwInArr2000(PointNum), LwInArr4000(PointNum), LwInArr8000(PointNum), LwInArrA(PointNum) As Double
        Dim LwOutArr63(PointNum), LwOutArr125(PointNum), LwOutArr250(PointNum), LwOutArr500(PointNum), LwOutArr1000(PointNum), LwOutArr2000(PointNum), LwOutArr4000(PointNum), LwOutArr8000(PointNum), LwOutArrA(PointNum) As Double
        Dim IArr(PointNum), PtArr(PointNum), UArr(PointNum), NArr(PointNum) As Double
        ' This steadiness check gates the calculation only; Result.Speed is overwritten further
        ' down with the speed interpolated at the crossing.
        Result.Speed = GetSpeedConstant(MeasureData, gc_SpeedTolerance)
        If Result.Speed = 0 Then
            Return 0
        End If
        '读入新数据
        With MeasureData
            ' Each quantity is split into its own array with the same index as QArr, so any of
            ' them can be interpolated against airflow with INLagrn3.
            For N = 0 To PointNum
                QArr(N) = .TestData(N).AirFlow
                PArr(N) = .TestData(N).StPressure
                PtArr(N) = .TestData(N).TotalPressure
                NArr(N) = .TestData(N).Power
                IArr(N) = .TestData(N).Current
                UArr(N) = .TestData(N).Speed
                LpInArr63(N) = .TestData(N).Lp_In.L_Octave.F63
                LpInArr125(N) = .TestData(N).Lp_In.L_Octave.F125
                LpInArr250(N) = .TestData(N).Lp_In.L_Octave.F250
                LpInArr500(N) = .TestData(N).Lp_In.L_Octave.F500
                LpInArr1000(N) = .TestData(N).Lp_In.L_Octave.F1000
                LpInArr2000(N) = .TestData(N).Lp_In.L_Octave.F2000
                LpInArr4000(N) = .TestData(N).Lp_In.L_Octave.F4000
                LpInArr8000(N) = .TestData(N).Lp_In.L_Octave.F8000
                LpInArrA(N) = .TestData(N).Lp_In.LA

                LpOutArr63(N) = .TestData(N).Lp_Out.L_Octave.F63
                LpOutArr125(N) = .TestData(N).Lp_Out.L_Octave.F125
                LpOutArr250(N) = .TestData(N).Lp_Out.L_Octave.F250
                LpOutArr500(N) = .TestData(N).Lp_Out.L_Octave.F500
                LpOutArr1000(N) = .TestData(N).Lp_Out.L_Octave.F1000
                LpOutArr2000(N) = .TestData(N).Lp_Out.L_Octave.F2000
                LpOutArr4000(N) = .TestData(N).Lp_Out.L_Octave.F4000
                LpOutArr8000(N) = .TestData(N).Lp_Out.L_Octave.F8000
                LpOutArrA(N) = .TestData(N).Lp_Out.LA

                LwInArr63(N) = .TestData(N).Lw_In.L_Octave.F63
                LwInArr125(N) = .TestData(N).Lw_In.L_Octave.F125
                LwInArr250(N) = .TestData(N).Lw_In.L_Octave.F250
                LwInArr500(N) = .TestData(N).Lw_In.L_Octave.F500
                LwInArr1000(N) = .TestData(N).Lw_In.L_Octave.F1000
                LwInArr2000(N) = .TestData(N).Lw_In.L_Octave.F2000
                LwInArr4000(N) = .TestData(N).Lw_In.L_Octave.F4000
                LwInArr8000(N) = .TestData(N).Lw_In.L_Octave.F8000
                LwInArrA(N) = .TestData(N).Lw_In.LA

                LwOutArr63(N) = .TestData(N).Lw_Out.L_Octave.F63
                LwOutArr125(N) = .TestData(N).Lw_Out.L_Octave.F125
                LwOutArr250(N) = .TestData(N).Lw_Out.L_Octave.F250
                LwOutArr500(N) = .TestData(N).Lw_Out.L_Octave.F500
                LwOutArr1000(N) = .TestData(N).Lw_Out.L_Octave.F1000
                LwOutArr2000(N) = .TestData(N).Lw_Out.L_Octave.F2000
                LwOutArr4000(N) = .TestData(N).Lw_Out.L_Octave.F4000
                LwOutArr8000(N) = .TestData(N).Lw_Out.L_Octave.F8000
                LwOutArrA(N) = .TestData(N).Lw_Out.LA
            Next N
        End With
        IntersectionPos = GetIntersection(Airflow, StPressure, QArr, PArr, InterX, InterP)
        ' Only negative codes stop here; a 0 status still flows into the interpolation below.
        If IntersectionPos < 0 Then
            Return IntersectionPos  '如果交点位置为外插，返回计算结果
        End If
        Result.AirFlow = InterX
        Result.StPressure = InterP
        Result.TotalPressure = INLagrn3(PointNum + 1, QArr, PtArr, InterX)
        Result.PowerInput = INLagrn3(PointNum + 1, QArr, NArr, InterX)
        Result.Current = INLagrn3(PointNum + 1, QArr, IArr, InterX)
        Result.Speed = INLagrn3(PointNum + 1, QArr, UArr, InterX)
        Result.Eff_S = FanEffCalc(Result.AirFlow, Result.StPressure, Result.PowerInput)
        Result.Eff_T = FanEffCalc(Result.AirFlow, Result.TotalPressure, Result.PowerInput)
        ' Specific fan power in kW per m³/s. Example: 500 W at 3600 m³/h gives 0.5 / 1 = 0.5.
        Result.SFP = Round(Result.PowerInput / 1000 / (Result.AirFlow / 3600), 3)
        ' Scales the test voltage by the interpolated speed relative to the mean test speed (20 %
        ' tolerance check). Example: 950 rpm against a 1000 rpm mean at 10 V gives 9.5.
        Result.CtrlVoltage = Result.Speed / GetSpeedConstant(MeasureData, 0.2) * MeasureData.TestInfo.Voltage

        ' Each octave band and its LA value are interpolated directly from the measured points.
        ' DPCalcByNearCurve instead rebuilds LA from the interpolated bands.
        Result.Octave_Lp_In.L_Octave.F63 = INLagrn3(PointNum + 1, QArr, LpInArr63, InterX)
        Result.Octave_Lp_In.L_Octave.F125 = INLagrn3(PointNum + 1, QArr, LpInArr125, InterX)
        Result.Octave_Lp_In.L_Octave.F250 = INLagrn3(PointNum + 1, QArr, LpInArr250, InterX)
        Result.Octave_Lp_In.L_Octave.F500 = INLagrn3(PointNum + 1, QArr, LpInArr500, InterX)
        Result.Octave_Lp_In.L_Octave.F1000 = INLagrn3(PointNum + 1, QArr, LpInArr1000, InterX)
        Result.Octave_Lp_In.L_Octave.F2000 = INLagrn3(PointNum + 1, QArr, LpInArr2000, InterX)
        Result.Octave_Lp_In.L_Octave.F4000 = INLagrn3(PointNum + 1, QArr, LpInArr4000, InterX)
        Result.Octave_Lp_In.L_Octave.F8000 = INLagrn3(PointNum + 1, QArr, LpInArr8000, InterX)
        Result.Octave_Lp_In.LA = INLagrn3(PointNum + 1, QArr, LpInArrA, InterX)

        Result.Octave_Lp_Out.L_Octave.F63 = INLagrn3(PointNum + 1, QArr, LpOutArr63, InterX)
        Result.Octave_Lp_Out.L_Octave.F125 = INLagrn3(PointNum + 1, QArr, LpOutArr125, InterX)
        Result.Octave_Lp_Out.L_Octave.F250 = INLagrn3(PointNum + 1, QArr, LpOutArr250, InterX)
        Result.Octave_Lp_Out.L_Octave.F500 = INLagrn3(PointNum + 1, QArr, LpOutArr500, InterX)
        Result.Octave_Lp_Out.L_Octave.F1000 = INLagrn3(PointNum + 1, QArr, LpOutArr1000, InterX)
        Result.Octave_Lp_Out.L_Octave.F2000 = INLagrn3(PointNum + 1, QArr, LpOutArr2000, InterX)
        Result.Octave_Lp_Out.L_Octave.F4000 = INLagrn3(PointNum + 1, QArr, LpOutArr4000, InterX)
        Result.Octave_Lp_Out.L_Octave.F8000 = INLagrn3(PointNum + 1, QArr, LpOutArr8000, InterX)
        Result.Octave_Lp_Out.LA = INLagrn3(PointNum + 1, QArr, LpOutArrA, InterX)

        Result.Octave_Lw_In.L_Octave.F63 = INLagrn3(PointNum + 1, QArr, LwInArr63, InterX)
        Result.Octave_Lw_In.L_Octave.F125 = INLagrn3(PointNum + 1, QArr, LwInArr125, InterX)
        Result.Octave_Lw_In.L_Octave.F250 = INLagrn3(PointNum + 1, QArr, LwInArr250, InterX)
        Result.Octave_Lw_In.L_Octave.F500 = INLagrn3(PointNum + 1, QArr, LwInArr500, InterX)
        Result.Octave_Lw_In.L_Octave.F1000 = INLagrn3(PointNum + 1, QArr, LwInArr1000, InterX)
        Result.Octave_Lw_In.L_Octave.F2000 = INLagrn3(PointNum + 1, QArr, LwInArr2000, InterX)
        Result.Octave_Lw_In.L_Octave.F4000 = INLagrn3(PointNum + 1, QArr, LwInArr4000, InterX)
        Result.Octave_Lw_In.L_Octave.F8000 = INLagrn3(PointNum + 1, QArr, LwInArr8000, InterX)
        Result.Octave_Lw_In.LA = INLagrn3(PointNum + 1, QArr, LwInArrA, InterX)

        Result.Octave_Lw_Out.L_Octave.F63 = INLagrn3(PointNum + 1, QArr, LwOutArr63, InterX)
        Result.Octave_Lw_Out.L_Octave.F125 = INLagrn3(PointNum + 1, QArr, LwOutArr125, InterX)
        Result.Octave_Lw_Out.L_Octave.F250 = INLagrn3(PointNum + 1, QArr, LwOutArr250, InterX)
        Result.Octave_Lw_Out.L_Octave.F500 = INLagrn3(PointNum + 1, QArr, LwOutArr500, InterX)
        Result.Octave_Lw_Out.L_Octave.F1000 = INLagrn3(PointNum + 1, QArr, LwOutArr1000, InterX)
        Result.Octave_Lw_Out.L_Octave.F2000 = INLagrn3(PointNum + 1, QArr, LwOutArr2000, InterX)
        Result.Octave_Lw_Out.L_Octave.F4000 = INLagrn3(PointNum + 1, QArr, LwOutArr4000, InterX)
        Result.Octave_Lw_Out.L_Octave.F8000 = INLagrn3(PointNum + 1, QArr, LwOutArr8000, InterX)
        Result.Octave_Lw_Out.LA = INLagrn3(PointNum + 1, QArr, LwOutArrA, InterX)

        Return IntersectionPos
    End Function
    ''' <summary>
    ''' Maps a reference control voltage onto the duty point. The span above the minimum voltage is
    ''' multiplied by the speed ratio and the minimum is added back. A reference below the minimum
    ''' returns 0, and one above the maximum is clamped first.
    ''' </summary>
    Public Shared Function DPCtrlVoltageCalc(ByVal RefVoltage As Double, ByVal SpeedRation As Double, ByVal RefSpeed As Integer) As Double
        Dim MinVoltage As Double = gc_ECMinControlVoltage
        Dim MaxVoltage As Double = gc_ECMaxControlVoltage
        Dim RefIVoltage As Double = 0
        RefIVoltage = RefVoltage
        If RefVoltage < MinVoltage Then
            Return 0
        ElseIf RefVoltage > MaxVoltage Then
            RefIVoltage = MaxVoltage
        End If
        ' Example: a reference 5 V above the minimum with ratio 0.8 yields a result 4 V above the
        ' minimum.
        Return (RefIVoltage - MinVoltage) * SpeedRation + MinVoltage
    End Function

    ''' <summary>
    ''' Scans FanTestData in order, intersecting the duty point's system curve with each curve, and
    ''' stops at the first usable crossing. Curves whose test speed is not steady are skipped. The
    ''' chosen curve's crossing point is interpolated into InterParas, then scaled to the requested
    ''' airflow into DPParas. Returns the chosen curve index, or -1 when no suitable curve exists or
    ''' the scaled control voltage falls below the minimum.
    ''' </summary>
    Public Shared Function DPCalcByNearCurve(ByVal Airflow As Double, ByVal StPressure As Double, _
ByVal FanTestData() As Form_Curve.FanTestData, ByVal TestInfoData() As Class_MZProduct.TestInfoData, ByRef InterParas As TechParas, ByRef DPParas As TechParas, ByRef DPPos As Integer, ByVal FanType As Integer) As Integer
        Dim BoundIndex As Integer   '交点所在区间的右端下标
        Dim N As Integer
        ' Holds each curve's crossing airflow and pressure, starting at 0. GetIntersection also
        ' zeroes these outputs on its failure paths, so 0 later means no crossing was found for
        ' that curve.
        Dim QArray(FanTestData.GetUpperBound(0)) As Double
        Dim PArray(FanTestData.GetUpperBound(0)) As Double

        For N = 0 To FanTestData.GetUpperBound(0)
            '交点位置状态标志  1：左侧有交点  2：右侧有交点  3：刚好有交点  0：无交点  负数：错误标志
            DPPos = GetIntersection(Airflow, StPressure, FanTestData(N).Airflow, FanTestData(N).StPressure, _
            QArray(N), PArray(N))
            ' When even the first curve's crossing lies at lower airflow than requested, every
            ' later curve is checked no further and the search fails.
            If N = 0 And DPPos = 2 Then '判断最小的点都在左下侧时返回-1
                Return -1
            ElseIf DPPos >= 0 Then
                If GetSpeedConstant(TestInfoData(N), gc_SpeedTolerance) = 0 Then     '转速不恒定的测试场景应该屏蔽
                    Continue For
                Else
                    If DPPos = 3 Then  '如果刚好有交点，则选取该场景为比对场景
                        BoundIndex = N
                        Exit For
                    ElseIf DPPos = 1 Then  '左方有交点并且所有相关点都在设定曲线下方
                        ' On the last curve a status-1 crossing is accepted, because no later
                        ' curve exists to bracket the requested airflow.
                        If N = FanTestData.GetUpperBound(0) Then        '如果检索到最后一点都是左上方有交点时，则返回左上方最近点
                            BoundIndex = N
                            Exit For
                        Else
                            Continue For
                        End If
                    ElseIf DPPos = 2 Then
                        ' Status 2 after earlier curves means the requested airflow sits between
                        ' the previous crossing and this one. A previous crossing of 0 means the
                        ' previous curve had none, so nothing brackets the point.
                        If QArray(N - 1) <> 0 Then
                            ' Picks the nearer crossing. Example: requested 3000, previous
                            ' crossing 3200 (200 away), current 2700 (300 away) gives N - 1. The
                            ' speed check is repeated because a skipped curve still stored its
                            ' crossing in QArray.
                            If QArray(N - 1) - Airflow < Airflow - QArray(N) And Not (GetSpeedConstant(TestInfoData(N - 1), gc_SpeedTolerance) = 0) Then
                                BoundIndex = N - 1
                            Else
                                BoundIndex = N
                            End If
                            Exit For
                        Else
                            Return -1
                        End If
                    End If
                End If
            End If
        Next N
        ' The loop ran to the end without choosing a curve, e.g. every curve was skipped or
        ' failed.
        If N > FanTestData.GetUpperBound(0) Then
            Return -1
        End If
        ' InterParas is the operating point on the chosen curve at its own crossing, before any
        ' scaling.
        InterParas.AirFlow = QArray(BoundIndex)
        InterParas.StPressure = PArray(BoundIndex)
        InterParas.DynamicPressure = INLagrn3(FanTestData(BoundIndex).Airflow.Length, FanTestData(BoundIndex).Airflow, _
                    FanTestData(BoundIndex).DynamicPressure, InterParas.AirFlow)
        InterParas.TotalPressure = InterParas.DynamicPressure + InterParas.StPressure
        InterParas.PowerInput = INLagrn3(FanTestData(BoundIndex).Airflow.Length, FanTestData(BoundIndex).Airflow, _
                    FanTestData(BoundIndex).PowerInput, InterParas.AirFlow)
        InterParas.Current = INLagrn3(FanTestData(BoundIndex).Airflow.Length, FanTestData(BoundIndex).Airflow, _
                    FanTestData(BoundIndex).Current, InterParas.AirFlow)
        InterParas.Eff_S = INLagrn3(FanTestData(BoundIndex).Airflow.Length, FanTestData(BoundIndex).Airflow, _
                    FanTestData(BoundIndex).Eff_S, InterParas.AirFlow)
        InterParas.Eff_T = INLagrn3(FanTestData(BoundIndex).Airflow.Length, FanTestData(BoundIndex).Airflow, _
                    FanTestData(BoundIndex).Eff_T, InterParas.AirFlow)
        ' The curve's speed is taken as the mean of its stored speeds, not interpolated.
        InterParas.Speed = (Avg(FanTestData(BoundIndex).Speed))
        ' Left unrounded here, unlike the DPParas value below.
        InterParas.SFP = InterParas.PowerInput / 1000 / (InterParas.AirFlow / 3600)


        InterParas.Octave_Lp_In.L_Octave.F63 = INLagrn3(FanTestData(BoundIndex).Airflow.Length, FanTestData(BoundIndex).Airflow, _
            FanTestData(BoundIndex).Lp63_In, InterParas.AirFlow)
        InterParas.Octave_Lp_In.L_Octave.F125 = INLagrn3(FanTestData(BoundIndex).Airflow.Length, FanTestData(BoundIndex).Airflow, _
            FanTestData(BoundIndex).Lp125_In, InterParas.AirFlow)
        InterParas.Octave_Lp_In.L_Octave.F250 = INLagrn3(FanTestData(BoundIndex).Airflow.Length, FanTestData(BoundIndex).Airflow, _
            FanTestData(BoundIndex).Lp250_In, InterParas.AirFlow)
        InterParas.Octave_Lp_In.L_Octave.F500 = INLagrn3(FanTestData(BoundIndex).Airflow.Length, FanTestData(BoundIndex).Airflow, _
            FanTestData(BoundIndex).Lp500_In, InterParas.AirFlow)
        InterParas.Octave_Lp_In.L_Octave.F1000 = INLagrn3(FanTestData(BoundIndex).Airflow.Length, FanTestData(BoundIndex).Airflow, _
            FanTestData(BoundIndex).Lp1000_In, InterParas.AirFlow)
        InterParas.Octave_Lp_In.L_Octave.F2000 = INLagrn3(FanTestData(BoundIndex).Airflow.Length, FanTestData(BoundIndex).Airflow, _
            FanTestData(BoundIndex).Lp2000_In, InterParas.AirFlow)
        InterParas.Octave_Lp_In.L_Octave.F4000 = INLagrn3(FanTestData(BoundIndex).Airflow.Length, FanTestData(BoundIndex).Airflow, _
            FanTestData(BoundIndex).Lp4000_In, InterParas.AirFlow)
        InterParas.Octave_Lp_In.L_Octave.F8000 = INLagrn3(FanTestData(BoundIndex).Airflow.Length, FanTestData(BoundIndex).Airflow, _
            FanTestData(BoundIndex).Lp8000_In, InterParas.AirFlow)
        ' LA is recomputed from the eight interpolated bands via AWeighedCalc rather than
        ' interpolated itself. The same pattern repeats for the other three spectra.
        InterParas.Octave_Lp_In.LA = AWeighedCalc(InterParas.Octave_Lp_In)

        InterParas.Octave_Lp_Out.L_Octave.F63 = INLagrn3(FanTestData(BoundIndex).Airflow.Length, FanTestData(BoundIndex).Airflow, _
            FanTestData(BoundIndex).Lp63_Out, InterParas.AirFlow)
        InterParas.Octave_Lp_Out.L_Octave.F125 = INLagrn3(FanTestData(BoundIndex).Airflow.Length, FanTestData(BoundIndex).Airflow, _
            FanTestData(BoundIndex).Lp125_Out, InterParas.AirFlow)
        InterParas.Octave_Lp_Out.L_Octave.F250 = INLagrn3(FanTestData(BoundIndex).Airflow.Length, FanTestData(BoundIndex).Airflow, _
            FanTestData(BoundIndex).Lp250_Out, InterParas.AirFlow)
        InterParas.Octave_Lp_Out.L_Octave.F500 = INLagrn3(FanTestData(BoundIndex).Airflow.Length, FanTestData(BoundIndex).Airflow, _
            FanTestData(BoundIndex).Lp500_Out, InterParas.AirFlow)
        InterParas.Octave_Lp_Out.L_Octave.F1000 = INLagrn3(FanTestData(BoundIndex).Airflow.Length, FanTestData(BoundIndex).Airflow, _
            FanTestData(BoundIndex).Lp1000_Out, InterParas.AirFlow)
        InterParas.Octave_Lp_Out.L_Octave.F2000 = INLagrn3(FanTestData(BoundIndex).Airflow.Length, FanTestData(BoundIndex).Airflow, _
            FanTestData(BoundIndex).Lp2000_Out, InterParas.AirFlow)
        InterParas.Octave_Lp_Out.L_Octave.F4000 = INLagrn3(FanTestData(BoundIndex).Airflow.Length, FanTestData(BoundIndex).Airflow, _
            FanTestData(BoundIndex).Lp4000_Out, InterParas.AirFlow)
        InterParas.Octave_Lp_Out.L_Octave.F8000 = INLagrn3(FanTestData(BoundIndex).Airflow.Length, FanTestData(BoundIndex).Airflow, _
            FanTestData(BoundIndex).Lp8000_Out, InterParas.AirFlow)
        InterParas.Octave_Lp_Out.LA = AWeighedCalc(InterParas.Octave_Lp_Out)

        InterParas.Octave_Lw_In.L_Octave.F63 = INLagrn3(FanTestData(BoundIndex).Airflow.Length, FanTestData(BoundIndex).Airflow, _
            FanTestData(BoundIndex).Lw63_In, InterParas.AirFlow)
        InterParas.Octave_Lw_In.L_Octave.F125 = INLagrn3(FanTestData(BoundIndex).Airflow.Length, FanTestData(BoundIndex).Airflow, _
            FanTestData(BoundIndex).Lw125_In, InterParas.AirFlow)
        InterParas.Octave_Lw_In.L_Octave.F250 = INLagrn3(FanTestData(BoundIndex).Airflow.Length, FanTestData(BoundIndex).Airflow, _
            FanTestData(BoundIndex).Lw250_In, InterParas.AirFlow)
        InterParas.Octave_Lw_In.L_Octave.F500 = INLagrn3(FanTestData(BoundIndex).Airflow.Length, FanTestData(BoundIndex).Airflow, _
            FanTestData(BoundIndex).Lw500_In, InterParas.AirFlow)
        InterParas.Octave_Lw_In.L_Octave.F1000 = INLagrn3(FanTestData(BoundIndex).Airflow.Length, FanTestData(BoundIndex).Airflow, _
            FanTestData(BoundIndex).Lw1000_In, InterParas.AirFlow)
        InterParas.Octave_Lw_In.L_Octave.F2000 = INLagrn3(FanTestData(BoundIndex).Airflow.Length, FanTestData(BoundIndex).Airflow, _
            FanTestData(BoundIndex).Lw2000_In, InterParas.AirFlow)
        InterParas.Octave_Lw_In.L_Octave.F4000 = INLagrn3(FanTestData(BoundIndex).Airflow.Length, FanTestData(BoundIndex).Airflow, _
            FanTestData(BoundIndex).Lw4000_In, InterParas.AirFlow)
        InterParas.Octave_Lw_In.L_Octave.F8000 = INLagrn3(FanTestData(BoundIndex).Airflow.Length, FanTestData(BoundIndex).Airflow, _
            FanTestData(BoundIndex).Lw8000_In, InterParas.AirFlow)
        InterParas.Octave_Lw_In.LA = AWeighedCalc(InterParas.Octave_Lw_In)

        InterParas.Octave_Lw_Out.L_Octave.F63 = INLagrn3(FanTestData(BoundIndex).Airflow.Length, FanTestData(BoundIndex).Airflow, _
            FanTestData(BoundIndex).Lw63_Out, InterParas.AirFlow)
        InterParas.Octave_Lw_Out.L_Octave.F125 = INLagrn3(FanTestData(BoundIndex).Airflow.Length, FanTestData(BoundIndex).Airflow, _
            FanTestData(BoundIndex).Lw125_Out, InterParas.AirFlow)
        InterParas.Octave_Lw_Out.L_Octave.F250 = INLagrn3(FanTestData(BoundIndex).Airflow.Length, FanTestData(BoundIndex).Airflow, _
            FanTestData(BoundIndex).Lw250_Out, InterParas.AirFlow)
        InterParas.Octave_Lw_Out.L_Octave.F500 = INLagrn3(FanTestData(BoundIndex).Airflow.Length, FanTestData(BoundIndex).Airflow, _
            FanTestData(BoundIndex).Lw500_Out, InterParas.AirFlow)
        InterParas.Octave_Lw_Out.L_Octave.F1000 = INLagrn3(FanTestData(BoundIndex).Airflow.Length, FanTestData(BoundIndex).Airflow, _
            FanTestData(BoundIndex).Lw1000_Out, InterParas.AirFlow)
        InterParas.Octave_Lw_Out.L_Octave.F2000 = INLagrn3(FanTestData(BoundIndex).Airflow.Length, FanTestData(BoundIndex).Airflow, _
            FanTestData(BoundIndex).Lw2000_Out, InterParas.AirFlow)
        InterParas.Octave_Lw_Out.L_Octave.F4000 = INLagrn3(FanTestData(BoundIndex).Airflow.Length, FanTestData(BoundIndex).Airflow, _
            FanTestData(BoundIndex).Lw4000_Out, InterParas.AirFlow)
        InterParas.Octave_Lw_Out.L_Octave.F8000 = INLagrn3(FanTestData(BoundIndex).Airflow.Length, FanTestData(BoundIndex).Airflow, _
            FanTestData(BoundIndex).Lw8000_Out, InterParas.AirFlow)
        InterParas.Octave_Lw_Out.LA = AWeighedCalc(InterParas.Octave_Lw_Out)

        ' Clamping before scaling keeps DPCtrlVoltageCalc working from a reference no higher than
        ' the maximum.
        InterParas.CtrlVoltage = FanTestData(BoundIndex).CtrlVoltage
        If InterParas.CtrlVoltage > gc_ECMaxControlVoltage Then InterParas.CtrlVoltage = gc_ECMaxControlVoltage
        Dim SpeedRation As Double
        Dim TempSpeedRatio As Integer
        ' The ratio of requested airflow to crossing airflow, which the steps below use as a speed
        ' ratio.
        SpeedRation = Airflow / InterParas.AirFlow
        TempSpeedRatio = 1
        Select Case FanType
            Case 2
                TempSpeedRatio = 2
            Case 4
                TempSpeedRatio = 4
            Case 5
                TempSpeedRatio = 4
            Case 6
                TempSpeedRatio = 2
            Case 7
                TempSpeedRatio = 2
            Case 8
                TempSpeedRatio = 2
            Case Else
                TempSpeedRatio = 2
        End Select
        ' Static pressure is kept as requested rather than scaled. The crossing lies on P =
        ' Res·(Q/3600)², so scaling it by r² at airflow r·Q lands on the same system curve, i.e.
        ' at the requested pressure.
        DPParas.AirFlow = Math.Round(Airflow, 0)
        DPParas.StPressure = Math.Round(StPressure, 0)
        ' Dynamic pressure scales with the square of the ratio, e.g. ratio 1.1 turns 100 Pa into
        ' 121 Pa.
        DPParas.DynamicPressure = Math.Round(SpeedRation ^ 2 * InterParas.DynamicPressure, 0)
        DPParas.TotalPressure = DPParas.StPressure + DPParas.DynamicPressure
        ' With ratio 1.1: speed 1000 → 1100, power 200 W → 266.2 W (cube), current 1 A → 1.33 A
        ' (also cubed here).
        DPParas.Speed = Math.Round(SpeedRation * InterParas.Speed, 0)
        DPParas.PowerInput = Math.Round(SpeedRation ^ 3 * InterParas.PowerInput, 1)
        DPParas.Current = Math.Round(SpeedRation ^ 3 * InterParas.Current, 2)
        ' Efficiencies are recalculated from the scaled values instead of being taken from the
        ' curve.
        DPParas.Eff_S = FanEffCalc(DPParas.AirFlow, DPParas.StPressure, DPParas.PowerInput)
        DPParas.Eff_T = FanEffCalc(DPParas.AirFlow, DPParas.TotalPressure, DPParas.PowerInput)
        ' SFP example: 266.2 W at 3600 m³/h gives 0.266 kW per m³/s.
        DPParas.SFP = Math.Round(DPParas.PowerInput / 1000 / (DPParas.AirFlow / 3600), 3)


        ' Each spectrum is passed with the reference speed and the scaled speed; the DPParas
        ' spectra receive the result.
        LwOctaveCalcAsSpeedRatio(InterParas.Speed, InterParas.Octave_Lp_In, DPParas.Speed, DPParas.Octave_Lp_In)
        LwOctaveCalcAsSpeedRatio(InterParas.Speed, InterParas.Octave_Lp_Out, DPParas.Speed, DPParas.Octave_Lp_Out)
        LwOctaveCalcAsSpeedRatio(InterParas.Speed, InterParas.Octave_Lw_In, DPParas.Speed, DPParas.Octave_Lw_In)
        LwOctaveCalcAsSpeedRatio(InterParas.Speed, InterParas.Octave_Lw_Out, DPParas.Speed, DPParas.Octave_Lw_Out)

        DPParas.CtrlVoltage = Math.Round(DPCtrlVoltageCalc(InterParas.CtrlVoltage, SpeedRation, _
        InterParas.Speed), 1)
        ' Falling below the minimum makes the whole call fail even though DPParas is already
        ' filled, so callers must check the status before using it.
        If DPParas.CtrlVoltage > gc_ECMaxControlVoltage Then
            DPParas.CtrlVoltage = gc_ECMaxControlVoltage
        ElseIf DPParas.CtrlVoltage < gc_ECMinControlVoltage Then
            Return -1
        End If
        Return BoundIndex
    End Function
    ''' <summary>
    ''' Returns the A-weighting correction in dB for frequency f in Hz, using the standard analytic
    ''' pole formula. f = 0 gives Log10(0) = negative infinity.
    ''' </summary>
    Public Shared Function AWeightValue(ByVal f As Double) As Double
        Dim A_3dB As Double = -2  '3dB的频率（Hz)
        Dim F1 As Double = 20.6  '分子上的频率项
        Dim F2 As Double = 107.7  '分母上的第一个根式项的频率项
        Dim F3 As Double = 737.9  '分母上的第二个根式项的频率项
        Dim F4 As Double = 12194  '分母上单独的频率项
        ' Subtracting A_3dB adds 2 dB so the curve passes near 0 dB at 1 kHz. The raw term at 1000
        ' Hz is about -2.0 dB, so the result is about 0.
        Return 20 * Math.Log10(F4 ^ 2 * f ^ 4 / ((f ^ 2 + F1 ^ 2) * (f ^ 2 + F2 ^ 2) ^ 0.5 * (f ^ 2 + F3 ^ 2) ^ 0.5 * (f ^ 2 + F4 ^ 2))) - A_3dB
    End Function
End Class
