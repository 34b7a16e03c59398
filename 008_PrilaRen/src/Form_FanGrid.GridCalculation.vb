' Finds every catalogue plug fan that can meet a set of duty points within a given installation
' space, and records each one's energy use, layout and acoustic data for the fan grid.
' AcousticDataCompletion fills in octave-band sound data for all test points of one fan, either by
' interpolating measured points or by predicting from a reference Kw spectrum. BGW_GridCalc_DoWork
' runs on the background worker. On its first run it loads the candidate fans and completes their
' acoustics, keeping them in m_AllECPlugFans. On every run it density-corrects, multiplies and
' lays out each fan, and appends the fans that pass to m_ResultFans and m_FanList.
' BGW_GridCalc_ProgressChanged shows the progress that DoWork reports.
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel

Partial Public Class Form_FanGrid
    Inherits System.Windows.Forms.Form

    ' 过滤条件

    '安装尺寸相关参数


    Public Function AcousticDataCompletion(ByRef Fan As Class_MZProduct.ProductBaseData) As Integer
        '根据实测噪音值，补全所有的数据
        Dim Kw_Calc_In As New Class_Function.OctaveBand_A
        Dim Kw_Calc_In_A As Class_Function.OctaveBand_A
        ' Parallel arrays for the inlet side: index k holds the airflow and band levels of the
        ' k-th test point in the current group that has a measured A level. Kw_Calc_In_Sort is the
        ' x-axis later passed to INLagrn3.
        Dim Kw_Calc_In_Sort() As Double = {0.0#}    ' L_In
        Dim Kw63_In() As Double = {0.0#}
        Dim Kw125_In() As Double = {0.0#}
        Dim Kw250_In() As Double = {0.0#}
        Dim Kw500_In() As Double = {0.0#}
        Dim Kw1000_In() As Double = {0.0#}
        Dim Kw2000_In() As Double = {0.0#}
        Dim Kw4000_In() As Double = {0.0#}
        Dim Kw8000_In() As Double = {0.0#}
        Dim KwA_In() As Double = {0.0#}

        ' Outlet-side copy of the same parallel arrays, filled only from points whose Lp_Out.LA is
        ' positive.
        Dim Kw_Calc_Out_Sort() As Double = {0.0#}   'L_Out
        Dim Kw63_Out() As Double = {0.0#}
        Dim Kw125_Out() As Double = {0.0#}
        Dim Kw250_Out() As Double = {0.0#}
        Dim Kw500_Out() As Double = {0.0#}
        Dim Kw1000_Out() As Double = {0.0#}
        Dim Kw2000_Out() As Double = {0.0#}
        Dim Kw4000_Out() As Double = {0.0#}
        Dim Kw8000_Out() As Double = {0.0#}
        Dim KwA_Out() As Double = {0.0#}


        Dim FanTypeNumber As Integer
        Dim ProductType As Integer
        Dim LoopH As Integer
        Dim LoopI As Integer
        Dim B_In_K As Integer               '进风侧Kw求取有效点
        Dim B_Out_K As Integer              '出风侧Kw求取有效点
        Dim GetMaxEffDP_Data As New Class_MZProduct.TestData                ' 各种状态参数，输出用
        Dim InputData As New Class_MZProduct.TestData                               ' 各种状态参数，输入用
        Dim DataK As Integer                ' 点总数
        Dim MaxEffDP_AirFlow As Double      ' 最大效率风量点
        Dim TestP As Double
        Dim TestS As Integer
        Dim TestNoise As Double
        Dim KwCalcResult As Integer
        Dim TestDI As String = ""
        Dim QType As Integer

        ' With no test groups there is nothing to complete, so the fan is left untouched and 0 is
        ' returned.
        If IsNothing(Fan.TestInfoData) Then Return 0

        FanTypeNumber = Fan.ProductInfo.BladesCount
        ProductType = Fan.ProductInfo.ProductType
        ' 转换
        QType = 1
        ' QType is 4 only for product types 4 and 5; types 2 and 6 to 8, and every other type, get
        ' 2. The initial 1 never survives this Select.
        Select Case ProductType
            Case 2, 6 To 8     ' HTJ，HTF,GLF，GLH
                QType = 2
            Case 4 To 5
                QType = 4
            Case Else
                QType = 2
        End Select


        ' DataK counts every point written on either side in every group; it is the return value.
        DataK = 0
        ' Each test group is handled on its own: its measured points are collected, and then each
        ' of its points is rewritten for the inlet and then for the outlet.
        For LoopH = 0 To Fan.TestInfoData.GetUpperBound(0)
            '求 Kw 值
            B_In_K = 0
            ' The counters restart at 0 for each group, so the next ReDim Preserve shrinks each
            ' array back to one slot and the group overwrites the previous group's entries from
            ' index 0.
            B_Out_K = 0
            For LoopI = 0 To Fan.TestInfoData(LoopH).TestData.GetUpperBound(0)
                '进口侧
                If Fan.TestInfoData(LoopH).TestData(LoopI).Lp_In.LA > 0.0# Then

                    ' A point counts as measured when its pressure A level is above zero; its
                    ' power level is derived from its measured spectrum before the group is
                    ' reworked.
                    Fan.TestInfoData(LoopH).TestData(LoopI).Lw_In = Class_Function.LP2LW(Fan.TestInfoData(LoopH).TestData(LoopI).Lp_In, 1, QType)

                    ' Growth is one slot per measured point, e.g. the third measured point has
                    ' B_In_K = 2 and makes the array length 3.
                    ReDim Preserve Kw_Calc_In_Sort(B_In_K)
                    Kw_Calc_In_Sort(B_In_K) = Fan.TestInfoData(LoopH).TestData(LoopI).AirFlow

                    ReDim Preserve Kw63_In(B_In_K)
                    Kw63_In(B_In_K) = Fan.TestInfoData(LoopH).TestData(LoopI).Lp_In.L_Octave.F63
                    ReDim Preserve Kw125_In(B_In_K)
                    Kw125_In(B_In_K) = Fan.TestInfoData(LoopH).TestData(LoopI).Lp_In.L_Octave.F125
                    ReDim Preserve Kw250_In(B_In_K)
                    Kw250_In(B_In_K) = Fan.TestInfoData(LoopH).TestData(LoopI).Lp_In.L_Octave.F250

                    ReDim Preserve Kw500_In(B_In_K)
                    Kw500_In(B_In_K) = Fan.TestInfoData(LoopH).TestData(LoopI).Lp_In.L_Octave.F500
                    ReDim Preserve Kw1000_In(B_In_K)
                    Kw1000_In(B_In_K) = Fan.TestInfoData(LoopH).TestData(LoopI).Lp_In.L_Octave.F1000
                    ReDim Preserve Kw2000_In(B_In_K)
                    Kw2000_In(B_In_K) = Fan.TestInfoData(LoopH).TestData(LoopI).Lp_In.L_Octave.F2000
                    ReDim Preserve Kw4000_In(B_In_K)
                    Kw4000_In(B_In_K) = Fan.TestInfoData(LoopH).TestData(LoopI).Lp_In.L_Octave.F4000
                    ReDim Preserve Kw8000_In(B_In_K)
                    Kw8000_In(B_In_K) = Fan.TestInfoData(LoopH).TestData(LoopI).Lp_In.L_Octave.F8000
                    ' 基于多个转速计算点计算 Kw的 A 声
                    ReDim Preserve KwA_In(B_In_K)

                    ' The stored A value is computed from the measured bands with AWeighedCalc,
                    ' not copied from the point's LA field.
                    KwA_In(B_In_K) = Class_Function.AWeighedCalc(Fan.TestInfoData(LoopH).TestData(LoopI).Lp_In)
                    B_In_K = B_In_K + 1
                End If
                '出口侧
                If Fan.TestInfoData(LoopH).TestData(LoopI).Lp_Out.LA > 0.0# Then

                    Fan.TestInfoData(LoopH).TestData(LoopI).Lw_Out = Class_Function.LP2LW(Fan.TestInfoData(LoopH).TestData(LoopI).Lp_Out, 1, QType)
                    ReDim Preserve Kw_Calc_Out_Sort(B_Out_K)
                    Kw_Calc_Out_Sort(B_Out_K) = Fan.TestInfoData(LoopH).TestData(LoopI).AirFlow

                    ReDim Preserve Kw63_Out(B_Out_K)
                    Kw63_Out(B_Out_K) = Fan.TestInfoData(LoopH).TestData(LoopI).Lp_Out.L_Octave.F63
                    ReDim Preserve Kw125_Out(B_Out_K)
                    Kw125_Out(B_Out_K) = Fan.TestInfoData(LoopH).TestData(LoopI).Lp_Out.L_Octave.F125
                    ReDim Preserve Kw250_Out(B_Out_K)
                    Kw250_Out(B_Out_K) = Fan.TestInfoData(LoopH).TestData(LoopI).Lp_Out.L_Octave.F250

                    ReDim Preserve Kw500_Out(B_Out_K)
                    Kw500_Out(B_Out_K) = Fan.TestInfoData(LoopH).TestData(LoopI).Lp_Out.L_Octave.F500
                    ReDim Preserve Kw1000_Out(B_Out_K)
                    Kw1000_Out(B_Out_K) = Fan.TestInfoData(LoopH).TestData(LoopI).Lp_Out.L_Octave.F1000
                    ReDim Preserve Kw2000_Out(B_Out_K)
                    Kw2000_Out(B_Out_K) = Fan.TestInfoData(LoopH).TestData(LoopI).Lp_Out.L_Octave.F2000
                    ReDim Preserve Kw4000_Out(B_Out_K)
                    Kw4000_Out(B_Out_K) = Fan.TestInfoData(LoopH).TestData(LoopI).Lp_Out.L_Octave.F4000
                    ReDim Preserve Kw8000_Out(B_Out_K)
                    Kw8000_Out(B_Out_K) = Fan.TestInfoData(LoopH).TestData(LoopI).Lp_Out.L_Octave.F8000

                    ' 基于多个转速计算点计算 Kw的 A 声
                    ReDim Preserve KwA_Out(B_Out_K)

                    KwA_Out(B_Out_K) = Class_Function.AWeighedCalc(Fan.TestInfoData(LoopH).TestData(LoopI).Lp_Out)
                    B_Out_K = B_Out_K + 1
                End If
            Next
            ' The maximum-efficiency point of the first test group fills GetMaxEffDP_Data, whose
            ' Power and Speed become the reference TestP and TestS below.
            MaxEffDP_AirFlow = Class_Function.GetMaxEffDP(Fan.TestInfoData(0).TestData, 1, GetMaxEffDP_Data)
            '-----------------------------------------------------------------
            '计算各种数据
            '---------------------------------------------------------------
            ' 输出参数处理，对于可以进行Kw计算的，不要修改
            TestP = GetMaxEffDP_Data.Power
            ' TestS is reset from the reference point for each group, because the prediction
            ' branch below overwrites it with the catalogue speed.
            TestS = GetMaxEffDP_Data.Speed

            ' Interpolation needs at least five measured inlet points, and the group's first and
            ' last points must both be measured, so the airflow range is covered at both ends.
            ' Example: 8 points with 6 measured but the last one unmeasured falls to the
            ' prediction branch.
            If B_In_K >= 5 And Fan.TestInfoData(LoopH).TestData(0).Lp_In.LA > 0.0# And Fan.TestInfoData(LoopH).TestData(Fan.TestInfoData(LoopH).TestData.GetUpperBound(0)).Lp_In.LA > 0.0# Then
                ' 可以进行 Kw 计算
                ' 所有点重新赋值,因为进出口并不一定是一样的，需要单独
                For LoopI = 0 To Fan.TestInfoData(LoopH).TestData.GetUpperBound(0)
                    ' Kw 要求必须是5个以上的点，才能进行计算
                    Fan.TestInfoData(LoopH).TestData(LoopI).Lp_In.L_Octave.F63 = Interpolation.INLagrn3(B_In_K, Kw_Calc_In_Sort, Kw63_In, Fan.TestInfoData(LoopH).TestData(LoopI).AirFlow)
                    ' Each band of every point, measured or not, is replaced by the value INLagrn3
                    ' gives at that point's airflow, using only the B_In_K collected points.
                    Fan.TestInfoData(LoopH).TestData(LoopI).Lp_In.L_Octave.F125 = Interpolation.INLagrn3(B_In_K, Kw_Calc_In_Sort, Kw125_In, Fan.TestInfoData(LoopH).TestData(LoopI).AirFlow)
                    Fan.TestInfoData(LoopH).TestData(LoopI).Lp_In.L_Octave.F250 = Interpolation.INLagrn3(B_In_K, Kw_Calc_In_Sort, Kw250_In, Fan.TestInfoData(LoopH).TestData(LoopI).AirFlow)
                    Fan.TestInfoData(LoopH).TestData(LoopI).Lp_In.L_Octave.F500 = Interpolation.INLagrn3(B_In_K, Kw_Calc_In_Sort, Kw500_In, Fan.TestInfoData(LoopH).TestData(LoopI).AirFlow)
                    Fan.TestInfoData(LoopH).TestData(LoopI).Lp_In.L_Octave.F1000 = Interpolation.INLagrn3(B_In_K, Kw_Calc_In_Sort, Kw1000_In, Fan.TestInfoData(LoopH).TestData(LoopI).AirFlow)
                    Fan.TestInfoData(LoopH).TestData(LoopI).Lp_In.L_Octave.F2000 = Interpolation.INLagrn3(B_In_K, Kw_Calc_In_Sort, Kw2000_In, Fan.TestInfoData(LoopH).TestData(LoopI).AirFlow)
                    Fan.TestInfoData(LoopH).TestData(LoopI).Lp_In.L_Octave.F4000 = Interpolation.INLagrn3(B_In_K, Kw_Calc_In_Sort, Kw4000_In, Fan.TestInfoData(LoopH).TestData(LoopI).AirFlow)
                    Fan.TestInfoData(LoopH).TestData(LoopI).Lp_In.L_Octave.F8000 = Interpolation.INLagrn3(B_In_K, Kw_Calc_In_Sort, Kw8000_In, Fan.TestInfoData(LoopH).TestData(LoopI).AirFlow)

                    ' -----------------------------------------------
                    ' 基于多个转速计算点计算 Kw的 A 声
                    Fan.TestInfoData(LoopH).TestData(LoopI).Lp_In.LA = Class_Function.AWeighedCalc(Fan.TestInfoData(LoopH).TestData(LoopI).Lp_In)
                    ' The A level is recomputed from the new bands before the conversion, because
                    ' LP2LW takes the whole Lp_In record.
                    Fan.TestInfoData(LoopH).TestData(LoopI).Lw_In = Class_Function.LP2LW(Fan.TestInfoData(LoopH).TestData(LoopI).Lp_In, 1, QType)
                    ' One count per point per side, whichever branch runs.
                    DataK = DataK + 1
                Next LoopI
            Else
                ' 不进行 Kw 计算
                ' 获得该状态的 Kw.F 值
                ' 基于最大效率点计算
                ' Kw 需要按照所有的测试点计算，而不是仅仅只计算一个最大效率点计算的结果，然后所有的点都是用这个结果。
                ' 应该基于各个点，计算出 Kw，然后所有的点实施不同的 Kw 获得方式
                If B_In_K > 0 Then
                    '基于接近点计算
                    KwCalcResult = Class_Function.CalcAvgKwfromTestData(Fan.TestInfoData(LoopH).TestData, Kw_Calc_In.L_Octave, 1, Fan.ProductInfo)
                    ' 基于接近点计算
                    Kw_Calc_In.LA = Class_Function.AWeighedCalc(Kw_Calc_In)
                Else
                    '基于现有的Kwset
                    Kw_Calc_In.L_Octave = Class_Function.GetOctaveBand_KwSet(ProductType)
                    ' Ends the whole method with 0, even if earlier groups were already rewritten.
                    If IsNothing(Kw_Calc_In) Then Return 0
                    ' Kw_Calc_In_A is the level predicted from the reference spectrum at the
                    ' maximum-efficiency point; its LA is compared with the catalogue noise below.
                    Kw_Calc_In_A = Class_Function.LwPredictionCalc(Kw_Calc_In.L_Octave, GetMaxEffDP_Data, TestP, TestS, ProductType, FanTypeNumber)

                    ' Noise and Speed are "/"-separated strings and only the first field is used,
                    ' e.g. "72/68" gives 72. CDbl and CInt throw if that field is not numeric.
                    TestNoise = CDbl(Split(Fan.ProductInfo.Noise, "/")(0))
                    TestS = CInt(Split(Fan.ProductInfo.Speed, "/")(0))

                    ' The spectrum is corrected by the difference between the predicted A level
                    ' and the catalogue noise converted with LP2LW and scaled by
                    ' LwCalcAsSpeedRatio from catalogue speed TestS to the reference speed. Its A
                    ' level is then recomputed.
                    Form_Curve.KwCorrection(Kw_Calc_In.L_Octave, Kw_Calc_In_A.LA - Class_Function.LwCalcAsSpeedRatio(Class_Function.LP2LW(TestNoise, 1, QType), TestS, GetMaxEffDP_Data.Speed))
                    Kw_Calc_In.LA = Class_Function.AWeighedCalc(Kw_Calc_In)
                End If

                ' 所有点的 Kw 值
                For LoopI = 0 To Fan.TestInfoData(LoopH).TestData.GetUpperBound(0)
                    ' Kw_Calc_In 根据最大效率点计算即可
                    ' 计算每点参数  依据最大效率点
                    InputData = Fan.TestInfoData(LoopH).TestData(LoopI)
                    ' Every point gets a predicted power level from the single shared spectrum,
                    ' its own operating data and the reference TestP and TestS. In the
                    ' catalogue-set branch TestS now holds the catalogue speed.
                    Fan.TestInfoData(LoopH).TestData(LoopI).Lw_In = Class_Function.LwPredictionCalc(Kw_Calc_In.L_Octave, InputData, TestP, TestS, ProductType, FanTypeNumber)
                    ' The pressure level is derived back from the predicted power level with the
                    ' same QType, so Lp and Lw stay consistent.
                    Fan.TestInfoData(LoopH).TestData(LoopI).Lp_In = Class_Function.LW2LP(Fan.TestInfoData(LoopH).TestData(LoopI).Lw_In, 1, QType)
                    DataK = DataK + 1
                Next
            End If

            ' The outlet is decided on its own, so one side can be interpolated while the other is
            ' predicted.
            If B_Out_K >= 5 And Fan.TestInfoData(LoopH).TestData(0).Lp_Out.LA > 0.0# And Fan.TestInfoData(LoopH).TestData(Fan.TestInfoData(LoopH).TestData.GetUpperBound(0)).Lp_Out.LA > 0.0# Then
                ' 可以进行 Kw 计算
                ' 所有点重新赋值,因为进出口并不一定是一样的，需要单独
                For LoopI = 0 To Fan.TestInfoData(LoopH).TestData.GetUpperBound(0)
                    ' Kw 要求必须是5个以上的点，才能进行计算
                    Fan.TestInfoData(LoopH).TestData(LoopI).Lp_Out.L_Octave.F63 = Interpolation.INLagrn3(B_Out_K, Kw_Calc_Out_Sort, Kw63_Out, Fan.TestInfoData(LoopH).TestData(LoopI).AirFlow)
                    ' Same interpolation as the inlet, against the outlet arrays and count
                    ' B_Out_K.
                    Fan.TestInfoData(LoopH).TestData(LoopI).Lp_Out.L_Octave.F125 = Interpolation.INLagrn3(B_Out_K, Kw_Calc_Out_Sort, Kw125_Out, Fan.TestInfoData(LoopH).TestData(LoopI).AirFlow)
                    Fan.TestInfoData(LoopH).TestData(LoopI).Lp_Out.L_Octave.F250 = Interpolation.INLagrn3(B_Out_K, Kw_Calc_Out_Sort, Kw250_Out, Fan.TestInfoData(LoopH).TestData(LoopI).AirFlow)
                    Fan.TestInfoData(LoopH).TestData(LoopI).Lp_Out.L_Octave.F500 = Interpolation.INLagrn3(B_Out_K, Kw_Calc_Out_Sort, Kw500_Out, Fan.TestInfoData(LoopH).TestData(LoopI).AirFlow)
                    Fan.TestInfoData(LoopH).TestData(LoopI).Lp_Out.L_Octave.F1000 = Interpolation.INLagrn3(B_Out_K, Kw_Calc_Out_Sort, Kw1000_Out, Fan.TestInfoData(LoopH).TestData(LoopI).AirFlow)
                    Fan.TestInfoData(LoopH).TestData(LoopI).Lp_Out.L_Octave.F2000 = Interpolation.INLagrn3(B_Out_K, Kw_Calc_Out_Sort, Kw2000_Out, Fan.TestInfoData(LoopH).TestData(LoopI).AirFlow)
                    Fan.TestInfoData(LoopH).TestData(LoopI).Lp_Out.L_Octave.F4000 = Interpolation.INLagrn3(B_Out_K, Kw_Calc_Out_Sort, Kw4000_Out, Fan.TestInfoData(LoopH).TestData(LoopI).AirFlow)
                    Fan.TestInfoData(LoopH).TestData(LoopI).Lp_Out.L_Octave.F8000 = Interpolation.INLagrn3(B_Out_K, Kw_Calc_Out_Sort, Kw8000_Out, Fan.TestInfoData(LoopH).TestData(LoopI).AirFlow)
                    ' -----------------------------------------------
                    ' 基于多个转速计算点计算 Kw的 A 声
                    Fan.TestInfoData(LoopH).TestData(LoopI).Lp_Out.LA = Class_Function.AWeighedCalc(Fan.TestInfoData(LoopH).TestData(LoopI).Lp_Out)
                    ' LA is refreshed first, because the conversion uses the whole Lp_Out record.
                    Fan.TestInfoData(LoopH).TestData(LoopI).Lw_Out = Class_Function.LP2LW(Fan.TestInfoData(LoopH).TestData(LoopI).Lp_Out, 1, QType)

                    DataK = DataK + 1
                Next LoopI
            Else
                ' 不进行 Kw 计算
                ' 获得该状态的 Kw.F 值
                ' 基于最大效率点计算
                ' Kw 需要按照所有的测试点计算，而不是仅仅只计算一个最大效率点计算的结果，然后所有的点都是用这个结果。
                ' 应该基于各个点，计算出 Kw，然后所有的点实施不同的 Kw 获得方式
                If B_Out_K > 0 Then
                    '基于接近点计算
                    KwCalcResult = Class_Function.CalcAvgKwfromTestData(Fan.TestInfoData(LoopH).TestData, Kw_Calc_In.L_Octave, 1, Fan.ProductInfo)
                    ' 基于接近点计算
                    Kw_Calc_In.LA = Class_Function.AWeighedCalc(Kw_Calc_In)
                Else
                    '基于现有的Kwset
                    Kw_Calc_In.L_Octave = Class_Function.GetOctaveBand_KwSet(ProductType)
                    ' As on the inlet side, this ends the method with 0.
                    If IsNothing(Kw_Calc_In) Then Return 0
                    Kw_Calc_In_A = Class_Function.LwPredictionCalc(Kw_Calc_In.L_Octave, GetMaxEffDP_Data, TestP, TestS, ProductType, FanTypeNumber)

                    TestNoise = CDbl(Split(Fan.ProductInfo.Noise, "/")(0))
                    TestS = CInt(Split(Fan.ProductInfo.Speed, "/")(0))

                    ' The outlet correction uses the same formula as the inlet and works on the
                    ' shared Kw_Calc_In spectrum.
                    Form_Curve.KwCorrection(Kw_Calc_In.L_Octave, Kw_Calc_In_A.LA - Class_Function.LwCalcAsSpeedRatio(Class_Function.LP2LW(TestNoise, 1, QType), TestS, GetMaxEffDP_Data.Speed))
                    Kw_Calc_In.LA = Class_Function.AWeighedCalc(Kw_Calc_In)
                End If
                ' 所有点的 Kw 值
                For LoopI = 0 To Fan.TestInfoData(LoopH).TestData.GetUpperBound(0)
                    ' 计算每点参数  依据最大效率点
                    ' 输入的参数采用原始值，否则的话，如果是已经用插值点计算得到的值，则计算结果不正确
                    InputData = Fan.TestInfoData(LoopH).TestData(LoopI)

                    ' 计算的是排风口的噪音值，Lp_Out 
                    Fan.TestInfoData(LoopH).TestData(LoopI).Lw_Out = Class_Function.LwPredictionCalc(Kw_Calc_In.L_Octave, InputData, TestP, TestS, ProductType, FanTypeNumber)
                    ' Outlet pressure is derived back from the predicted power level, as on the
                    ' inlet side.
                    Fan.TestInfoData(LoopH).TestData(LoopI).Lp_Out = Class_Function.LW2LP(Fan.TestInfoData(LoopH).TestData(LoopI).Lw_Out, 1, QType)
                    DataK = DataK + 1
                Next
            End If
        Next
        ' Every point is counted once per side, e.g. two groups of 10 points return 40.
        Return DataK
    End Function

    ''' <summary>
    ''' Runs on the BackgroundWorker thread. It sets e.Result to "OK" when at least one fan
    ''' qualifies, or otherwise to a localized message, which the completion handler receives.
    ''' </summary>
    Private Sub BGW_GridCalc_DoWork(sender As System.Object, e As System.ComponentModel.DoWorkEventArgs) Handles BGW_GridCalc.DoWork
        ' 获得排列方式
        Dim TypeNumber As Integer = 0   ' 总台数
        ' One layout object is passed to CalcSpace for each candidate and copied into the result
        ' record when the fan qualifies.
        Dim LayOut As New InstallLayout
        Dim DutyPointMissed As Boolean
        ' CalcSpace returning this value means the layout fits in the space.
        Const NilForce As Integer = 0&
        Dim I As Integer
        Dim N As Integer
        Dim Count As Integer
        ' 基于现有的机号，EC风机
        Dim StrSQL As String

        ' 最大值只有 99 台，超过的话将不再做考虑
        Dim FanCount As Integer = 0
        Dim OneFan() As Form_Curve.FanTestData
        Dim Result As Integer
        Dim FanArray() As String
        Dim CalcInfo As Integer
        Dim FanTestData() As Class_MZProduct.TestInfoData
        Dim FanInfoStr As String
        Dim StrBuild As Text.StringBuilder
        Dim StrBuildInfo As Text.StringBuilder

        Dim OneFanData As Class_MZProduct.TestData
        ' 获取可以出图的所有排风机
        If m_AllFansGet = False Then

            ' The load below runs only until m_AllFansGet is set, so later runs reuse the cached
            ' fans and their completed acoustics.
            Result = 0
            StrSQL = ""
            StrBuild = New Text.StringBuilder(200000)
            StrBuildInfo = New Text.StringBuilder(4000)
            FanInfoStr = ""
            ' 查找所有允许的排风机，轴流型号，风机型号不变
            If MyGlobal.g_VerType = "Admin" Then
                ' 测试版不做,必须要有实际数据或者 TestInfo-ExtInfo 数据
                StrSQL = "select Productname from Faninfo where Producttype=6 and MotorType='EC' and FanWidth>0 and FanHeight>0 and FanDeepth>0 and ((ProductName in (select ProductName from TestInfo)) or (ProductName in (select ProductName from FanExtInfo where BaseType in (select productname from testinfo)))) ORDER BY Size ASC"
                ' 在 SQL 语句中加上关于可以出图的排风机型号 FanDeepth
            Else
                ' 必须要有实际数据
                StrSQL = "select Productname from Faninfo where Producttype=6 and MotorType='EC' and FanWidth>0 and FanHeight>0 and FanDeepth>0 and (Productname in (select productname from FanExtInfo where IsChecked=1)) and ((ProductName in (select ProductName from TestInfo)) or (ProductName in (select ProductName from FanExtInfo where BaseType in (select productname from testinfo))))"
            End If

            ' Result is the number of product names found. Zero or a negative value ends the run
            ' before m_AllFansGet is set, so the next run queries again.
            Result = Class_MZProduct.EXEC_CMD(GetData, StrSQL, StrBuild, StrBuildInfo)
            If Result <= 0 Then
                ' 至少要有一台
                e.Result = Class_LanguageString.LangConv("Form_FanGrid", "2473", "")
                Return
            End If
            ' Names come back as one ";"-separated string; the loop reads only the first Result
            ' entries.
            FanArray = Split(StrBuild.ToString, ";")
            ' One record per product name, indexed the same as FanArray.
            ReDim m_AllECPlugFans(Result - 1)
            For I = 0 To Result - 1
                ' Loading takes 0–95% of the bar, e.g. the 2nd of 10 fans reports (2/10)*95 = 19.
                sender.ReportProgress(((I + 1) / Result) * 95.0#, Class_LanguageString.LangConv("Form_FanGrid", "2478", ""))
                ' 基础参数
                MyGlobal.g_MZFan.GetProductBaseInfoByName(FanArray(I), m_AllECPlugFans(I).ProductInfo, FanInfoStr)
                MyGlobal.g_MZFan.GetProductTestInfoData(FanArray(I), m_AllECPlugFans(I).ProductInfo.ProductType, m_AllECPlugFans(I).TestInfoData, FanInfoStr)

                ' Passed ByRef, so the cached record is completed in place; the returned count is
                ' not used.
                Call AcousticDataCompletion(m_AllECPlugFans(I))

            Next
            ' Set only after every fan is loaded, so a failed query leaves the flag false.
            m_AllFansGet = True
        End If


        ' Count is the index of the next result slot and, at the end, the number of fans that
        ' qualified.
        Count = 0

        For I = 0 To m_AllECPlugFans.Length - 1
            ' A fan with no test groups cannot be rated and is skipped.
            If IsNothing(m_AllECPlugFans(I).TestInfoData) Then Continue For
            Dim TestInfo() As Class_MZProduct.TestInfoData = Nothing
            ' Density correction writes into a fresh TestInfo array and leaves the cached data as
            ' loaded. Val returns 0 for text that does not start with a number.
            TestDataUpdateAsDensity(m_AllECPlugFans(I).TestInfoData, TestInfo, Val(TextBox_AirDensity.Text.Trim))
            ' Rating takes the last 5%: fan I+1 of L reports 95 + (I+1)/L*5, reaching 100 at the
            ' last fan.
            sender.ReportProgress(((I + 1) / m_AllECPlugFans.Length) * 5.0# + 95.0#, Class_LanguageString.LangConv("Form_FanGrid", "2479", ""))
            ' 计算所有的个数，转换为静压曲线
            ' 计算台数
            ' FanTestData 直接采用风量单列,注意只是一个转速，太大的台数，必须要排除

            ' 计算各种情况下的最大值
            TypeNumber = CalcTypeNumber(m_DPSet, TestInfo, m_Redundant)

            ' 通过计算最大值进行选择
            ' 台数大于99，机组不再计算
            If TypeNumber > 0 And TypeNumber <= mc_MaxFans Then
                ' A nonzero fixed count overrides the computed number when it is enough. Example:
                ' needing 4 with a fixed count of 6 rates 6 fans; needing 7 with 6 skips the fan.
                If m_FixedCount <> 0 Then
                    ' 获取台数，对台数进行输入
                    If TypeNumber > m_FixedCount Then Continue For
                    TypeNumber = m_FixedCount
                End If

                ' 计算安装面积  TypeNumber, FanSize, Byref InstallationArea,布置示意图
                ' 需要台数，风机口径，是否满足安装面积要求，排风机要求的尺寸，排风机的型号

                Dim ImpellerSize As Double
                ' The impeller diameter is used when it is set, otherwise the product size.
                If m_AllECPlugFans(I).ProductInfo.ImpellerDiameter <> 0.0# Then
                    ImpellerSize = m_AllECPlugFans(I).ProductInfo.ImpellerDiameter
                Else
                    ImpellerSize = m_AllECPlugFans(I).ProductInfo.ProductSize
                End If

                ' Only fans whose layout of TypeNumber units fits m_TotalSpaceW by m_TotalSpaceH
                ' go on to be rated.
                If CalcSpace(TypeNumber, ImpellerSize, m_AllECPlugFans(I).ProductInfo.FanWidth, m_AllECPlugFans(I).ProductInfo.FanHeight, m_TotalSpaceW, m_TotalSpaceH, LayOut) = NilForce Then
                    ' One combined curve per test group, built from the density-corrected data.
                    ReDim FanTestData(TestInfo.Length - 1)
                    ReDim OneFan(TestInfo.Length - 1)
                    ' 截取相应台数下的曲线
                    For N = 0 To TestInfo.Length - 1
                        FanTestData(N).TestInfo = m_AllECPlugFans(I).TestInfoData(N).TestInfo
                        ' CalcPerformanceData turns each group's single-fan curve into the curve
                        ' for TypeNumber units. Group info is copied from the cached record.
                        FanTestData(N).TestData = CalcPerformanceData(TestInfo(N).TestData, TypeNumber)
                        ConvertTestData(FanTestData(N), OneFan(N))
                    Next
                    ' Both arrays hold one result per duty point; the _Reg results are the ones
                    ' recorded below.
                    Dim TestResult(m_DPSet.Length - 1) As Class_Function.TechParas
                    Dim TestResult_Reg(m_DPSet.Length - 1) As Class_Function.TechParas
                    ' 计算每个设定的流量点的噪音；基于选型的风量风机是不是满足要求
                    FanCount = 0

                    ' Every duty point must be reachable; the first miss ends the loop and drops
                    ' the fan.
                    For N = 0 To m_DPSet.Length - 1
                        DutyPointMissed = False

                        ' A negative return means the point cannot be met. The product type passed
                        ' comes from m_CurrentFanData, not from the candidate.
                        Select Case Class_Function.DPCalcByNearCurve(m_DPSet(N).AirFlow, m_DPSet(N).StPressure, OneFan, FanTestData, TestResult(N), TestResult_Reg(N), CalcInfo, m_CurrentFanData.ProductInfo.BaseInfo.ProductType)
                            Case Is < 0
                                DutyPointMissed = True
                                FanCount = 0
                                Exit For

                            Case Else
                                ' 结果有效
                        End Select
                        ' FanCount is an Integer, so each step is rounded. Example: 0 +
                        ' 1500*1/1000 = 1.5 is stored as 2.
                        FanCount = FanCount + TestResult_Reg(N).PowerInput * m_DPSet(N).Hours / 1000.0#

                    Next

                    ' 在范围内，计算能效
                    If DutyPointMissed Then Continue For  ' 任意一个点不满足，都不再考虑
                    ' 满足条件，获得最小能耗的那个型号，获取更多的噪音值.将数据放入表单中
                    ReDim Preserve m_ResultFans(Count)
                    ' m_ResultFans and m_FanList grow together, so index Count pairs a result with
                    ' its fan record.
                    ReDim Preserve m_FanList(Count)

                    ' 基本信息
                    m_FanList(Count) = m_AllECPlugFans(I)
                    m_ResultFans(Count).FanName = m_FanList(Count).ProductInfo.ProductName
                    m_ResultFans(Count).FanCount = TypeNumber
                    m_ResultFans(Count).TotalPower = FanCount

                    ' 摘要信息
                    m_ResultFans(Count).Supply = Class_Function.TypeID2Name(m_FanList(Count).ProductInfo.Phase, "SupplyType", "")
                    m_ResultFans(Count).Frequency = m_FanList(Count).ProductInfo.Frequency
                    m_ResultFans(Count).Speed = m_FanList(Count).ProductInfo.Speed
                    m_ResultFans(Count).PowerInput = m_FanList(Count).ProductInfo.Power
                    m_ResultFans(Count).Current = m_FanList(Count).ProductInfo.Current
                    ' Built as text, e.g. min -20 and max 40 give "-20~+40".
                    m_ResultFans(Count).Temperature = m_FanList(Count).ProductInfo.AmbTempMin & "~+" & m_FanList(Count).ProductInfo.AmbTempMax
                    m_ResultFans(Count).FanSize = m_FanList(Count).ProductInfo.FanWidth & "×" & m_FanList(Count).ProductInfo.FanHeight & "×" & m_FanList(Count).ProductInfo.FanDeepth

                    ' 叶轮尺寸
                    m_ResultFans(Count).ImpellerSize = CInt(ImpellerSize)
                    ' 排列方式
                    m_ResultFans(Count).LayOut = LayOut

                    ' 安装面积
                    m_ResultFans(Count).TotalInstallSpaceArea = m_ResultFans(Count).LayOut.SizeW * m_ResultFans(Count).LayOut.SizeH * m_ResultFans(Count).LayOut.FanRows(0) * m_ResultFans(Count).LayOut.FanRows.Length
                    ' This layout's size is shown; m_TotalSpaceW and m_TotalSpaceH stay the space
                    ' that later fans in this loop are passed to CalcSpace.
                    Dim LayoutW As Integer = m_ResultFans(Count).LayOut.SizeW * m_ResultFans(Count).LayOut.FanRows(0)
                    ' The layout is assumed to have FanRows(0) fans in every row, e.g. SizeW 700,
                    ' SizeH 700, 3 per row and 2 rows gives "2100×1400" and an area of 2,940,000.
                    Dim LayoutH As Integer = m_ResultFans(Count).LayOut.SizeH * m_ResultFans(Count).LayOut.FanRows.Length
                    m_ResultFans(Count).TotalSpace = LayoutW & "×" & LayoutH

                    ' KValue
                    m_ResultFans(Count).KValue = m_FanList(Count).ProductInfo.KValue

                    ' Cleared so that GetMaxEffDP fills a fresh record for this fan.
                    OneFanData = Nothing
                    Dim MaxP, ErP2015, ErP2020, ErP2015_Star, ErP2020_Star As Double

                    ' 最大点的值
                    MaxP = 0.0#
                    ErP2015 = 0.0#
                    ErP2020 = 0.0#
                    ErP2015_Star = 0.0#
                    ErP2020_Star = 0.0#

                    ' The ErP figures come from the maximum-efficiency point of the fan's first
                    ' test group, using the single-fan data as loaded rather than the
                    ' density-corrected or multiplied curves.
                    MaxP = Class_Function.GetMaxEffDP(m_FanList(Count).TestInfoData(0).TestData, 0, OneFanData)
                    ErP2015 = Class_Function.ErP2015DataCalc(OneFanData, m_FanList(Count).ProductInfo.ProductType, "AC", ErP2015_Star)
                    ErP2020 = Class_Function.ErP2020DataCalc(OneFanData, m_FanList(Count).ProductInfo.ProductType, "AC", ErP2020_Star)
                    ' Each figure is stored as "value | star value" text.
                    m_ResultFans(Count).ErP2015Data = ErP2015 & " | " & ErP2015_Star
                    m_ResultFans(Count).ErP2020Data = ErP2020 & " | " & ErP2020_Star


                    ' 参数部分
                    ReDim m_ResultFans(Count).GridDPParas(m_DPSet.Length - 1)
                    ' One display row per duty point, numbered from 1, in m_DPSet order.
                    For N = 0 To m_DPSet.Length - 1
                        m_ResultFans(Count).GridDPParas(N).Number = N + 1
                        m_ResultFans(Count).GridDPParas(N).AirFlow = TestResult_Reg(N).AirFlow
                        m_ResultFans(Count).GridDPParas(N).CtrlVoltage = TestResult_Reg(N).CtrlVoltage
                        m_ResultFans(Count).GridDPParas(N).Current = TestResult_Reg(N).Current

                        m_ResultFans(Count).GridDPParas(N).Eff_S = TestResult_Reg(N).Eff_S
                        m_ResultFans(Count).GridDPParas(N).Eff_T = TestResult_Reg(N).Eff_T
                        m_ResultFans(Count).GridDPParas(N).Octave_Lp_In = TestResult_Reg(N).Octave_Lp_In
                        m_ResultFans(Count).GridDPParas(N).Octave_Lw_In = TestResult_Reg(N).Octave_Lw_In
                        m_ResultFans(Count).GridDPParas(N).Octave_Lp_Out = TestResult_Reg(N).Octave_Lp_Out
                        m_ResultFans(Count).GridDPParas(N).Octave_Lw_Out = TestResult_Reg(N).Octave_Lw_Out

                        m_ResultFans(Count).GridDPParas(N).SFP = TestResult_Reg(N).SFP

                        m_ResultFans(Count).GridDPParas(N).Speed = TestResult_Reg(N).Speed
                        m_ResultFans(Count).GridDPParas(N).StPressure = TestResult_Reg(N).StPressure
                        m_ResultFans(Count).GridDPParas(N).TotalPressure = TestResult_Reg(N).TotalPressure

                        m_ResultFans(Count).GridDPParas(N).Hours = m_DPSet(N).Hours
                        ' Rounded separately for each row, so the sum of these rows can differ
                        ' slightly from TotalPower, which was summed in whole steps above.
                        m_ResultFans(Count).GridDPParas(N).EConsumption = CInt(TestResult_Reg(N).PowerInput * m_DPSet(N).Hours / (1000.0#))
                        m_ResultFans(Count).GridDPParas(N).PowerInput = CInt(TestResult_Reg(N).PowerInput)
                    Next
                    ' Count advances only after the record is complete, so a fan skipped earlier
                    ' leaves no slot.
                    Count = Count + 1

                End If
            End If
        Next


        ' With no qualifying fan the run reports a localized message instead of "OK".
        If Count < 1 Then
            ' 至少要有一台
            e.Result = Class_LanguageString.LangConv("Form_FanGrid", "2474", "")
            Return
        End If

        e.Result = "OK"  ' BackGround 完成计算

    End Sub

    ''' <summary>
    ''' BackgroundWorker raises this handler on the thread that started the worker, so the controls
    ''' can be updated here directly.
    ''' </summary>
    Private Sub BGW_GridCalc_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles BGW_GridCalc.ProgressChanged
        ProgressBar_GridCalc.Visible = True
        Label_GridCalcProgress.Visible = True

        ' DoWork reports at most 100, which keeps the value within the bar's range.
        ProgressBar_GridCalc.Value = e.ProgressPercentage
        ' The label shows the stage text from UserState followed by the percentage. Every
        ' ReportProgress call in DoWork passes a string, so UserState is never Nothing.
        Label_GridCalcProgress.Text = e.UserState.ToString() & e.ProgressPercentage & "%"
    End Sub


End Class
