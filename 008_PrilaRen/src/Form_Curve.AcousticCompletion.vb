' Fills in the inlet and outlet noise data of every test point in each fan test record passed in,
' and then counts the points it updated. Measured sound pressure levels drive this in one of three
' ways. With at least five measured points, including the first and last, each octave band is
' fitted against air flow. With fewer measured points, a spectrum is derived from the test data
' and then predicted at each point. With none, a default spectrum for the motor type is scaled so
' the max-efficiency prediction matches the catalogue noise. The same steps run for the inlet side
' first and then for the outlet side of each record.
Imports System.Drawing.Bitmap
Imports System.Math

Partial Public Class Form_Curve
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' DPDataMeasure is updated in place. It must hold an element 0, because its product name
    ''' selects the catalogue data. Returns 0 if the product lookup or the default spectrum fails.
    ''' Otherwise each record adds two counts per test point, one for the inlet pass and one for the
    ''' outlet pass, whichever branch runs. For example, two records of 10 points each return 40.
    ''' </summary>
    Public Function AcousticDataCompletion(ByRef DPDataMeasure() As Class_MZProduct.TestInfoData) As Integer
        Dim MeasureNum, structCounter, TestCounter, Flag As Integer
        ' These are parallel arrays for the inlet side: index i of the flow array and of every
        ' band array describe the same measured point. The DD set below holds the same data for
        ' the outlet side.
        Dim MeasureDP_Flow(), MeasureDP_L63(), MeasureDP_L125(), MeasureDP_L250(), MeasureDP_L500(), MeasureDP_L1000(), MeasureDP_L2000(), MeasureDP_L4000(), MeasureDP_L8000(), MeasureDP_LA() As Double
        Dim MeasureDD_Flow(), MeasureDD_L63(), MeasureDD_L125(), MeasureDD_L250(), MeasureDD_L500(), MeasureDD_L1000(), MeasureDD_L2000(), MeasureDD_L4000(), MeasureDD_L8000(), MeasureDD_LA() As Double
        Dim StandProductInfo As Class_MZProduct.ProductBaseInfo

        Dim strMessage As String = ""
        ' Lw_Set is the working spectrum, shared by the inlet and outlet passes and by every
        ' record. Each non-fitting path assigns its octave bands before it reads them.
        Dim Lw_Set As New Class_Function.OctaveBand_A
        Dim MeasureNumDP, MeasureNumDD As Integer
        Dim MaxEffPower, MaxEff As Double
        Dim MaxEffSpeed As Integer
        Dim MaxEffData As New Class_MZProduct.TestData
        Dim tmpDP As New Class_MZProduct.TestData
        Dim Lw_Pre As Class_Function.OctaveBand_A
        Dim SoundNoise As Double

        '初始化参数
        MeasureDP_Flow = {0}
        MeasureDP_L63 = {0}
        MeasureDP_L125 = {0}
        MeasureDP_L250 = {0}
        MeasureDP_L500 = {0}
        MeasureDP_L1000 = {0}
        MeasureDP_L2000 = {0}
        MeasureDP_L4000 = {0}
        MeasureDP_L8000 = {0}
        MeasureDP_LA = {0}

        MeasureDD_Flow = {0}
        MeasureDD_L63 = {0}
        MeasureDD_L125 = {0}
        MeasureDD_L250 = {0}
        MeasureDD_L500 = {0}
        MeasureDD_L1000 = {0}
        MeasureDD_L2000 = {0}
        MeasureDD_L4000 = {0}
        MeasureDD_L8000 = {0}
        MeasureDD_LA = {0}

        '获取产品系列基本信息
        StandProductInfo = New Class_MZProduct.ProductBaseInfo
        ' The catalogue entry supplies the blade count, the motor type, and the slash-separated
        ' noise and speed strings used in the no-data path.
        If MyGlobal.g_MZFan.GetProductBaseInfoByName(DPDataMeasure(0).TestInfo.ProductName, StandProductInfo, strMessage) <= 0 Then
            Return 0
        End If

        Dim nfanblade As Integer = StandProductInfo.BladesCount
        Dim lngfantype As Integer = StandProductInfo.ProductType

        ' The value chosen here is the third argument of every LP2LW and LW2LP call in this
        ' method, so pressure and power conversions use one factor per product. EC_Flat and
        ' EC_Profile use 4; every other type uses 2.
        Dim NumPresforVolume As Integer = 1

        Select Case lngfantype
            Case Class_Function.EnumMotorType.AI, Class_Function.EnumMotorType.DI, Class_Function.EnumMotorType.ACDrive, Class_Function.EnumMotorType.ZF
                NumPresforVolume = 2
            Case Class_Function.EnumMotorType.EC_Flat, Class_Function.EnumMotorType.EC_Profile
                NumPresforVolume = 4
            Case Else
                NumPresforVolume = 2
        End Select

        '噪音计算

        MeasureNum = 0
        '获取试验点数据
        For structCounter = LBound(DPDataMeasure) To UBound(DPDataMeasure)

            '点计数器
            MeasureNumDP = 0
            ' The point counters are reset for each record. Each ReDim Preserve then resizes an
            ' array to the current count, so values from the previous record do not stay inside
            ' the counted range.
            MeasureNumDD = 0

            For TestCounter = LBound(DPDataMeasure(structCounter).TestData) To UBound(DPDataMeasure(structCounter).TestData)
                ' Only a point with a positive A-weighted level counts as measured. A zero or
                ' negative value means the side was not measured at that point. The point's own
                ' sound power is converted from its measured pressure before its data is
                ' collected.
                If DPDataMeasure(structCounter).TestData(TestCounter).Lp_In.LA > 0# Then
                    '拟合进风量噪音线
                    DPDataMeasure(structCounter).TestData(TestCounter).Lw_In = Class_Function.LP2LW(DPDataMeasure(structCounter).TestData(TestCounter).Lp_In, 1, NumPresforVolume)
                    ReDim Preserve MeasureDP_Flow(MeasureNumDP)
                    MeasureDP_Flow(MeasureNumDP) = DPDataMeasure(structCounter).TestData(TestCounter).AirFlow
                    ReDim Preserve MeasureDP_L63(MeasureNumDP)
                    MeasureDP_L63(MeasureNumDP) = DPDataMeasure(structCounter).TestData(TestCounter).Lp_In.L_Octave.F63
                    ReDim Preserve MeasureDP_L125(MeasureNumDP)
                    MeasureDP_L125(MeasureNumDP) = DPDataMeasure(structCounter).TestData(TestCounter).Lp_In.L_Octave.F125
                    ReDim Preserve MeasureDP_L250(MeasureNumDP)
                    MeasureDP_L250(MeasureNumDP) = DPDataMeasure(structCounter).TestData(TestCounter).Lp_In.L_Octave.F250
                    ReDim Preserve MeasureDP_L500(MeasureNumDP)
                    MeasureDP_L500(MeasureNumDP) = DPDataMeasure(structCounter).TestData(TestCounter).Lp_In.L_Octave.F500
                    ReDim Preserve MeasureDP_L1000(MeasureNumDP)
                    MeasureDP_L1000(MeasureNumDP) = DPDataMeasure(structCounter).TestData(TestCounter).Lp_In.L_Octave.F1000
                    ReDim Preserve MeasureDP_L2000(MeasureNumDP)
                    MeasureDP_L2000(MeasureNumDP) = DPDataMeasure(structCounter).TestData(TestCounter).Lp_In.L_Octave.F2000
                    ReDim Preserve MeasureDP_L4000(MeasureNumDP)
                    MeasureDP_L4000(MeasureNumDP) = DPDataMeasure(structCounter).TestData(TestCounter).Lp_In.L_Octave.F4000
                    ReDim Preserve MeasureDP_L8000(MeasureNumDP)
                    MeasureDP_L8000(MeasureNumDP) = DPDataMeasure(structCounter).TestData(TestCounter).Lp_In.L_Octave.F8000
                    ReDim Preserve MeasureDP_LA(MeasureNumDP)
                    ' The stored A-weighted value is recomputed from the bands with AWeighedCalc;
                    ' the point's own LA field is only used as the measured flag.
                    MeasureDP_LA(MeasureNumDP) = Class_Function.AWeighedCalc(DPDataMeasure(structCounter).TestData(TestCounter).Lp_In)
                    MeasureNumDP += 1
                End If
                ' The outlet side is collected the same way, independently. One point can be
                ' measured on one side and not on the other.
                If DPDataMeasure(structCounter).TestData(TestCounter).Lp_Out.LA > 0# Then
                    '拟合出风量噪音线
                    DPDataMeasure(structCounter).TestData(TestCounter).Lw_Out = Class_Function.LP2LW(DPDataMeasure(structCounter).TestData(TestCounter).Lp_Out, 1, NumPresforVolume)
                    ReDim Preserve MeasureDD_Flow(MeasureNumDD)
                    MeasureDD_Flow(MeasureNumDD) = DPDataMeasure(structCounter).TestData(TestCounter).AirFlow
                    ReDim Preserve MeasureDD_L63(MeasureNumDD)
                    MeasureDD_L63(MeasureNumDD) = DPDataMeasure(structCounter).TestData(TestCounter).Lp_Out.L_Octave.F63
                    ReDim Preserve MeasureDD_L125(MeasureNumDD)
                    MeasureDD_L125(MeasureNumDD) = DPDataMeasure(structCounter).TestData(TestCounter).Lp_Out.L_Octave.F125
                    ReDim Preserve MeasureDD_L250(MeasureNumDD)
                    MeasureDD_L250(MeasureNumDD) = DPDataMeasure(structCounter).TestData(TestCounter).Lp_Out.L_Octave.F250
                    ReDim Preserve MeasureDD_L500(MeasureNumDD)
                    MeasureDD_L500(MeasureNumDD) = DPDataMeasure(structCounter).TestData(TestCounter).Lp_Out.L_Octave.F500
                    ReDim Preserve MeasureDD_L1000(MeasureNumDD)
                    MeasureDD_L1000(MeasureNumDD) = DPDataMeasure(structCounter).TestData(TestCounter).Lp_Out.L_Octave.F1000
                    ReDim Preserve MeasureDD_L2000(MeasureNumDD)
                    MeasureDD_L2000(MeasureNumDD) = DPDataMeasure(structCounter).TestData(TestCounter).Lp_Out.L_Octave.F2000
                    ReDim Preserve MeasureDD_L4000(MeasureNumDD)
                    MeasureDD_L4000(MeasureNumDD) = DPDataMeasure(structCounter).TestData(TestCounter).Lp_Out.L_Octave.F4000
                    ReDim Preserve MeasureDD_L8000(MeasureNumDD)
                    MeasureDD_L8000(MeasureNumDD) = DPDataMeasure(structCounter).TestData(TestCounter).Lp_Out.L_Octave.F8000
                    ReDim Preserve MeasureDD_LA(MeasureNumDD)
                    MeasureDD_LA(MeasureNumDD) = Class_Function.AWeighedCalc(DPDataMeasure(structCounter).TestData(TestCounter).Lp_Out)
                    MeasureNumDD += 1
                End If
            Next
            '计算产品最高效率点
            MaxEff = Class_Function.GetMaxEffDP(DPDataMeasure(0).TestData, 1, MaxEffData)
            MaxEffPower = MaxEffData.Power
            MaxEffSpeed = MaxEffData.Speed

            '进风
            If MeasureNumDP >= 5 And DPDataMeasure(structCounter).TestData(0).Lp_In.LA > 0# And DPDataMeasure(structCounter).TestData(UBound(DPDataMeasure(structCounter).TestData)).Lp_In.LA > 0# Then

                '进风噪音拟合
                For TestCounter = LBound(DPDataMeasure(structCounter).TestData) To UBound(DPDataMeasure(structCounter).TestData)
                    '计算并更新噪音
                    DPDataMeasure(structCounter).TestData(TestCounter).Lp_In.L_Octave.F63 = Interpolation.INLagrn3(MeasureNumDP, MeasureDP_Flow, MeasureDP_L63, DPDataMeasure(structCounter).TestData(TestCounter).AirFlow)
                    DPDataMeasure(structCounter).TestData(TestCounter).Lp_In.L_Octave.F125 = Interpolation.INLagrn3(MeasureNumDP, MeasureDP_Flow, MeasureDP_L125, DPDataMeasure(structCounter).TestData(TestCounter).AirFlow)
                    DPDataMeasure(structCounter).TestData(TestCounter).Lp_In.L_Octave.F250 = Interpolation.INLagrn3(MeasureNumDP, MeasureDP_Flow, MeasureDP_L250, DPDataMeasure(structCounter).TestData(TestCounter).AirFlow)
                    DPDataMeasure(structCounter).TestData(TestCounter).Lp_In.L_Octave.F500 = Interpolation.INLagrn3(MeasureNumDP, MeasureDP_Flow, MeasureDP_L500, DPDataMeasure(structCounter).TestData(TestCounter).AirFlow)
                    DPDataMeasure(structCounter).TestData(TestCounter).Lp_In.L_Octave.F1000 = Interpolation.INLagrn3(MeasureNumDP, MeasureDP_Flow, MeasureDP_L1000, DPDataMeasure(structCounter).TestData(TestCounter).AirFlow)
                    DPDataMeasure(structCounter).TestData(TestCounter).Lp_In.L_Octave.F2000 = Interpolation.INLagrn3(MeasureNumDP, MeasureDP_Flow, MeasureDP_L2000, DPDataMeasure(structCounter).TestData(TestCounter).AirFlow)
                    DPDataMeasure(structCounter).TestData(TestCounter).Lp_In.L_Octave.F4000 = Interpolation.INLagrn3(MeasureNumDP, MeasureDP_Flow, MeasureDP_L4000, DPDataMeasure(structCounter).TestData(TestCounter).AirFlow)
                    DPDataMeasure(structCounter).TestData(TestCounter).Lp_In.L_Octave.F8000 = Interpolation.INLagrn3(MeasureNumDP, MeasureDP_Flow, MeasureDP_L8000, DPDataMeasure(structCounter).TestData(TestCounter).AirFlow)
                    DPDataMeasure(structCounter).TestData(TestCounter).Lp_In.LA = Class_Function.AWeighedCalc(DPDataMeasure(structCounter).TestData(TestCounter).Lp_In)
                    DPDataMeasure(structCounter).TestData(TestCounter).Lw_In = Class_Function.LP2LW(DPDataMeasure(structCounter).TestData(TestCounter).Lp_In, 1, NumPresforVolume)
                    MeasureNum += 1
                Next

            Else
                ' With 1 to 4 measured points, CalcAvgKwfromTestData derives the working spectrum
                ' from this record's test data before its A-weighted total is computed.
                If MeasureNumDP > 0 Then
                    '如果有至少一个有效声学点

                    '根据声学点拟合f125
                    Flag = Class_Function.CalcAvgKwfromTestData(DPDataMeasure(structCounter).TestData, Lw_Set.L_Octave, 1, StandProductInfo)
                    '计算A加权
                    Lw_Set.LA = Class_Function.AWeighedCalc(Lw_Set)
                Else
                    '如果没有有效声学点

                    '赋底数之前先提示
                    '如果是admin，向界面提示
                    If MyGlobal.g_VerType = "Admin" Then
                        ' Text is appended, not replaced, so every record with an unmeasured inlet
                        ' adds its connection name to the same label.
                        Label_AcousticHint.Visible = True
                        Label_AcousticHint.ForeColor = Color.Red
                        Label_AcousticHint.Text &= DPDataMeasure(structCounter).TestInfo.Connection & "进风噪音未测；"
                    End If

                    '赋底数
                    Lw_Set.L_Octave = Class_Function.GetOctaveBand_KwSet(lngfantype)
                    If IsNothing(Lw_Set) Then
                        Return 0
                    End If

                    '计算频谱
                    Lw_Pre = Class_Function.LwPredictionCalc(Lw_Set.L_Octave, MaxEffData, MaxEffPower, MaxEffSpeed, lngfantype, nfanblade)

                    '-----------------根据LA修正Kw-begin------------------------------------------
                    SoundNoise = Split(StandProductInfo.Noise, "/")(0)
                    ' Only the text before the first slash is used; for example "45/50" gives 45.
                    ' MaxEffSpeed is overwritten here with the catalogue speed and keeps that
                    ' value for the rest of the method, including later records.
                    MaxEffSpeed = Split(StandProductInfo.Speed, "/")(0)
                    '----------------------20170310 For EC_RK_113 Begin---------------------------------
                    KwCorrection(Lw_Set.L_Octave, Lw_Pre.LA - Class_Function.LwCalcAsSpeedRatio(Class_Function.LP2LW(SoundNoise, 1, NumPresforVolume), MaxEffSpeed, MaxEffData.Speed))
                    '----------------------20170310 For EC_RK_113 End---------------------------------
                    '计算A计权
                    Lw_Set.LA = Class_Function.AWeighedCalc(Lw_Set)

                End If

                '根据实测点还原整个曲线
                For TestCounter = LBound(DPDataMeasure(structCounter).TestData) To UBound(DPDataMeasure(structCounter).TestData)
                    '计算并更新噪音
                    tmpDP = DPDataMeasure(structCounter).TestData(TestCounter)
                    ' The curve is rebuilt in the opposite direction from the fitted branch: power
                    ' is predicted first from the working spectrum and the point's operating data,
                    ' then pressure is converted from it. Measured points are overwritten as well.
                    DPDataMeasure(structCounter).TestData(TestCounter).Lw_In = Class_Function.LwPredictionCalc(Lw_Set.L_Octave, tmpDP, MaxEffPower, MaxEffSpeed, lngfantype, nfanblade)
                    DPDataMeasure(structCounter).TestData(TestCounter).Lp_In = Class_Function.LW2LP(DPDataMeasure(structCounter).TestData(TestCounter).Lw_In, 1, NumPresforVolume)
                    MeasureNum += 1
                Next
            End If

            '出风
            If MeasureNumDD >= 5 And DPDataMeasure(structCounter).TestData(0).Lp_Out.LA > 0# And DPDataMeasure(structCounter).TestData(UBound(DPDataMeasure(structCounter).TestData)).Lp_Out.LA > 0# Then
                ' Bands come first, then LA from the bands, then Lw from Lp, as on the inlet side.
                For TestCounter = LBound(DPDataMeasure(structCounter).TestData) To UBound(DPDataMeasure(structCounter).TestData)
                    '计算并更新噪音
                    DPDataMeasure(structCounter).TestData(TestCounter).Lp_Out.L_Octave.F63 = Interpolation.INLagrn3(MeasureNumDD, MeasureDD_Flow, MeasureDD_L63, DPDataMeasure(structCounter).TestData(TestCounter).AirFlow)
                    DPDataMeasure(structCounter).TestData(TestCounter).Lp_Out.L_Octave.F125 = Interpolation.INLagrn3(MeasureNumDD, MeasureDD_Flow, MeasureDD_L125, DPDataMeasure(structCounter).TestData(TestCounter).AirFlow)
                    DPDataMeasure(structCounter).TestData(TestCounter).Lp_Out.L_Octave.F250 = Interpolation.INLagrn3(MeasureNumDD, MeasureDD_Flow, MeasureDD_L250, DPDataMeasure(structCounter).TestData(TestCounter).AirFlow)
                    DPDataMeasure(structCounter).TestData(TestCounter).Lp_Out.L_Octave.F500 = Interpolation.INLagrn3(MeasureNumDD, MeasureDD_Flow, MeasureDD_L500, DPDataMeasure(structCounter).TestData(TestCounter).AirFlow)
                    DPDataMeasure(structCounter).TestData(TestCounter).Lp_Out.L_Octave.F1000 = Interpolation.INLagrn3(MeasureNumDD, MeasureDD_Flow, MeasureDD_L1000, DPDataMeasure(structCounter).TestData(TestCounter).AirFlow)
                    DPDataMeasure(structCounter).TestData(TestCounter).Lp_Out.L_Octave.F2000 = Interpolation.INLagrn3(MeasureNumDD, MeasureDD_Flow, MeasureDD_L2000, DPDataMeasure(structCounter).TestData(TestCounter).AirFlow)
                    DPDataMeasure(structCounter).TestData(TestCounter).Lp_Out.L_Octave.F4000 = Interpolation.INLagrn3(MeasureNumDD, MeasureDD_Flow, MeasureDD_L4000, DPDataMeasure(structCounter).TestData(TestCounter).AirFlow)
                    DPDataMeasure(structCounter).TestData(TestCounter).Lp_Out.L_Octave.F8000 = Interpolation.INLagrn3(MeasureNumDD, MeasureDD_Flow, MeasureDD_L8000, DPDataMeasure(structCounter).TestData(TestCounter).AirFlow)
                    DPDataMeasure(structCounter).TestData(TestCounter).Lp_Out.LA = Class_Function.AWeighedCalc(DPDataMeasure(structCounter).TestData(TestCounter).Lp_Out)
                    DPDataMeasure(structCounter).TestData(TestCounter).Lw_Out = Class_Function.LP2LW(DPDataMeasure(structCounter).TestData(TestCounter).Lp_Out, 1, NumPresforVolume)
                    MeasureNum += 1
                Next
            Else

                ' This branch starts from the working spectrum left behind by the inlet pass. The
                ' call gets the same arguments as on the inlet side, so it refills the spectrum
                ' before use.
                If MeasureNumDD > 0 Then
                    '如果有至少一个有效声学点

                    '根据声学点拟合f125
                    Flag = Class_Function.CalcAvgKwfromTestData(DPDataMeasure(structCounter).TestData, Lw_Set.L_Octave, 1, StandProductInfo)
                    '计算A加权
                    Lw_Set.LA = Class_Function.AWeighedCalc(Lw_Set)
                Else
                    '如果没有有效声学点

                    '赋底数之前先提示
                    '如果是admin，向界面提示
                    If MyGlobal.g_VerType = "Admin" Then
                        Label_AcousticHint.Visible = True
                        Label_AcousticHint.ForeColor = Color.Red
                        ' The outlet note is appended after any inlet note already in the label.
                        Label_AcousticHint.Text &= DPDataMeasure(structCounter).TestInfo.Connection & "出风噪音未测；"
                    End If

                    '赋底数
                    Lw_Set.L_Octave = Class_Function.GetOctaveBand_KwSet(lngfantype)
                    If IsNothing(Lw_Set) Then
                        Return 0
                    End If

                    '计算频谱
                    Lw_Pre = Class_Function.LwPredictionCalc(Lw_Set.L_Octave, MaxEffData, MaxEffPower, MaxEffData.Speed, lngfantype, nfanblade)

                    '-----------------根据LA修正Kw-begin------------------------------------------
                    SoundNoise = Split(StandProductInfo.Noise, "/")(0)
                    ' The correction repeats the inlet one: catalogue noise is converted to power
                    ' and rescaled from the catalogue speed to the max-efficiency speed before it
                    ' is subtracted from the predicted LA.
                    MaxEffSpeed = Split(StandProductInfo.Speed, "/")(0)
                    '----------------------20161125 For EC_RK_113 Begin---------------------------------
                    KwCorrection(Lw_Set.L_Octave, Lw_Pre.LA - Class_Function.LwCalcAsSpeedRatio(Class_Function.LP2LW(SoundNoise, 1, NumPresforVolume), MaxEffSpeed, MaxEffData.Speed))
                    '----------------------20161125 For EC_RK_113 End---------------------------------
                    '计算A计权
                    Lw_Set.LA = Class_Function.AWeighedCalc(Lw_Set)

                End If

                '根据实测点还原整个曲线
                For TestCounter = LBound(DPDataMeasure(structCounter).TestData) To UBound(DPDataMeasure(structCounter).TestData)
                    '计算并更新噪音
                    tmpDP = DPDataMeasure(structCounter).TestData(TestCounter)
                    ' Outlet power is predicted per point from the corrected or averaged spectrum,
                    ' and outlet pressure is derived back from it with the same volume factor.
                    DPDataMeasure(structCounter).TestData(TestCounter).Lw_Out = Class_Function.LwPredictionCalc(Lw_Set.L_Octave, tmpDP, MaxEffPower, MaxEffSpeed, lngfantype, nfanblade)
                    DPDataMeasure(structCounter).TestData(TestCounter).Lp_Out = Class_Function.LW2LP(DPDataMeasure(structCounter).TestData(TestCounter).Lw_Out, 1, NumPresforVolume)
                    MeasureNum += 1
                Next
            End If
        Next

        ' No failure code is returned past the early exits. A record with no test points adds
        ' nothing to the count.
        Return MeasureNum

    End Function

    ''' <summary>
    ''' Shifts all eight octave bands by the same amount, so the shape of the spectrum is kept and
    ''' only its level moves. A positive LwADiff lowers the spectrum. The parameter is ByRef, so the
    ''' caller's spectrum is changed.
    ''' </summary>
    Public Shared Sub KwCorrection(ByRef Kw As Class_Function.OctaveBand, ByVal LwADiff As Double)
        Kw.F63 = Kw.F63 - LwADiff
        Kw.F125 = Kw.F125 - LwADiff
        Kw.F250 = Kw.F250 - LwADiff
        Kw.F500 = Kw.F500 - LwADiff
        Kw.F1000 = Kw.F1000 - LwADiff
        Kw.F2000 = Kw.F2000 - LwADiff
        Kw.F4000 = Kw.F4000 - LwADiff
        Kw.F8000 = Kw.F8000 - LwADiff
    End Sub

End Class
