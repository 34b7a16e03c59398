' Shared helpers for a fan test program: they fit chart axes to measured data, grade fan test
' points against ErP efficiency curves, and do small jobs such as FTP file queries, logging,
' string trimming, change-log text and airflow unit conversion. ChartAreaAxisSet rounds the data
' extremes through MatchAxisMax and a floor step, and then picks tick spacing from the final span
' through MatchAxisInterval. All the ErP curve functions share one form: a coefficient times the
' natural log of power, plus a constant and a fixed margin. The ErP2015DataCalc and
' ErP2020DataCalc overloads fold the same log term into a measured efficiency, so their rounded
' result can be set directly against the target they return through NTarget. Every member is
' Shared and keeps no state between calls.
Imports System.IO
Imports System.Management
Imports System.Windows.Forms.DataVisualization.Charting
Imports Microsoft.Office.Interop

Partial Public Class Class_Function
    '得到测试点中的最小值点的序号
    Public Shared Function GetTestDataMin(ByVal TestData() As Class_MZProduct.TestData, ByVal DataKind As String, ByRef MaxData As Object) As Integer
        ' Returns the index of the smallest value in the chosen field and writes that value into
        ' MaxData, which receives the minimum, not the maximum. The comparison is strict, so ties
        ' keep the earliest index: AirFlow values 5, 3, 3 give index 1 with MaxData 3.
        Dim i As Integer
        Dim RNo As Integer = 0
        ' Only a DBNull argument returns -1 here. Every branch below reads TestData(0) first, so
        ' the array must hold at least one element.
        If IsDBNull(TestData) = True Then Return (-1)

        ' DataKind is lowercased before matching, and labels written as "Voltage".ToLower are
        ' lowercased too, so "AirFlow" and "airflow" select the same branch. An unrecognised kind
        ' returns -1 and leaves MaxData untouched, and a Nothing DataKind throws on ToLower.
        Select Case DataKind.ToLower
            Case "airflow"
                ' MaxData starts at the first element, and each later element replaces it only
                ' when it is strictly smaller.
                MaxData = TestData(0).AirFlow
                For i = 1 To TestData.GetUpperBound(0)
                    If MaxData > TestData(i).AirFlow Then
                        MaxData = TestData(i).AirFlow : RNo = i
                    End If
                Next
            Case "stpressure"
                MaxData = TestData(0).StPressure
                For i = 1 To TestData.GetUpperBound(0)
                    If MaxData > TestData(i).StPressure Then
                        MaxData = TestData(i).StPressure : RNo = i
                    End If
                Next
            Case "totalpressure"
                MaxData = TestData(0).TotalPressure
                For i = 1 To TestData.GetUpperBound(0)
                    If MaxData > TestData(i).TotalPressure Then
                        MaxData = TestData(i).TotalPressure : RNo = i
                    End If
                Next
            Case "Voltage".ToLower
                MaxData = TestData(0).Voltage
                For i = 1 To TestData.GetUpperBound(0)
                    If MaxData > TestData(i).Voltage Then
                        MaxData = TestData(i).Voltage : RNo = i
                    End If
                Next
            Case "Power".ToLower
                MaxData = TestData(0).Power
                For i = 1 To TestData.GetUpperBound(0)
                    If MaxData > TestData(i).Power Then
                        MaxData = TestData(i).Power : RNo = i
                    End If
                Next
            Case "Current".ToLower
                MaxData = TestData(0).Current
                For i = 1 To TestData.GetUpperBound(0)
                    If MaxData > TestData(i).Current Then
                        MaxData = TestData(i).Current : RNo = i
                    End If
                Next
            Case "Speed".ToLower
                MaxData = TestData(0).Speed
                For i = 1 To TestData.GetUpperBound(0)
                    If MaxData > TestData(i).Speed Then
                        MaxData = TestData(i).Speed : RNo = i
                    End If
                Next
            Case "LwA_In".ToLower
                ' For the LwA_In kind, the field compared is the LA member of each point's Lw_In.
                MaxData = TestData(0).Lw_In.LA
                For i = 1 To TestData.GetUpperBound(0)
                    If MaxData > TestData(i).Lw_In.LA Then
                        MaxData = TestData(i).Lw_In.LA : RNo = i
                    End If
                Next
            Case Else
                Return (-1)
        End Select
        ' RNo stays 0 when the first element is already the smallest.
        Return RNo
    End Function
    'MatchAxisMax,根据已有的最大数据，求出最合适的坐标轴的终止值。
    Public Shared Function MatchAxisMax(ByVal ValueMax As Integer) As Integer
        '20,50,100,200,500,1k,2k,5k,10k,20k,30k,40k,50k,100k,200k,500k
        Dim AxisValue As Integer
        ' Picks an axis end at or above ValueMax, with a step that grows with magnitude. Below 200
        ' it always moves to the next multiple of 10, even from an exact multiple: 137 gives 140,
        ' and 150 gives 160.
        If ValueMax < 200 Then
            AxisValue = Int(ValueMax / 10) * 10 + 10
        ElseIf ValueMax < 500 Then
            ' From 200 up to 499 the step is 50, and again the value always moves up: 200 gives
            ' 250, and 450 gives 500.
            AxisValue = Int(ValueMax / 50) * 50 + 50
        ElseIf ValueMax <= 1000 Then
            ' From here on, adding 0.5 before CInt rounds a fractional quotient upward: 730 gives
            ' CInt(7.8) = 8, so 800. For exact multiples, CInt sends .5 to the nearest even
            ' number, so 600 gives CInt(6.5) = 6 and stays 600, while 700 gives CInt(7.5) = 8 and
            ' becomes 800.
            AxisValue = CInt(ValueMax / 100 + 0.5) * 100
        ElseIf ValueMax <= 2000 Then
            AxisValue = CInt(ValueMax / 200 + 0.5) * 200
        ElseIf ValueMax <= 5000 Then
            AxisValue = CInt(ValueMax / 500 + 0.5) * 500
        ElseIf ValueMax <= 10000 Then
            AxisValue = CInt(ValueMax / 1000 + 0.5) * 1000
        ElseIf ValueMax <= 20000 Then
            AxisValue = CInt(ValueMax / 2000 + 0.5) * 2000
        ElseIf ValueMax <= 30000 Then
            AxisValue = CInt(ValueMax / 3000 + 0.5) * 3000
        ElseIf ValueMax <= 40000 Then
            AxisValue = CInt(ValueMax / 4000 + 0.5) * 4000
        Else
            ' Above 40000 the step stays at 5000: 123000 gives CInt(25.1) = 25, so 125000.
            AxisValue = CInt(ValueMax / 5000 + 0.5) * 5000
        End If
        Return AxisValue
    End Function
    Public Shared Function MatchAxisInterval(ByVal AxisLen As Integer) As Integer
        '20,50,100,200,500,1k,2k,5k,10k,20k,30k,40k,50k,100k,200k,500k
        Dim AxisInterval As Integer
        ' Returns a tick spacing for an axis span. The bounds are tested in ascending order and
        ' are inclusive, so the first bound at or above AxisLen wins: a span of exactly 500 gets
        ' 50, 501 gets 100, and 2500 gets 500.
        If AxisLen <= 200 Then
            AxisInterval = 20
        ElseIf AxisLen <= 500 Then
            AxisInterval = 50
        ElseIf AxisLen <= 1000 Then
            AxisInterval = 100
        ElseIf AxisLen <= 2000 Then
            AxisInterval = 200
        ElseIf AxisLen <= 5000 Then
            AxisInterval = 500
        ElseIf AxisLen <= 10000 Then
            AxisInterval = 1000
        ElseIf AxisLen <= 20000 Then
            AxisInterval = 2000
        ElseIf AxisLen <= 30000 Then
            AxisInterval = 3000
        ElseIf AxisLen <= 40000 Then
            AxisInterval = 4000
        ElseIf AxisLen <= 40000 Then
            AxisInterval = 4000
        ElseIf AxisLen <= 40000 Then
            AxisInterval = 4000
        ElseIf AxisLen <= 50000 Then
            AxisInterval = 5000
        ElseIf AxisLen <= 100000 Then
            AxisInterval = 10000
        ElseIf AxisLen <= 200000 Then
            AxisInterval = 20000
        Else
            ' Any span above 200000 uses 50000.
            AxisInterval = 50000
        End If

        Return AxisInterval
    End Function
    '设置chartarea的坐标轴的范围
    Public Shared Sub ChartAreaAxisSet(ByRef ChartArea As System.Windows.Forms.DataVisualization.Charting.ChartArea, ByVal MinX As Double, ByVal MinY As Double, ByVal MaxX As Double, ByVal MaxY As Double)
        ' MaxX and MaxY go into MatchAxisMax, whose parameter is Integer, so they are rounded to
        ' whole numbers first. A data maximum of 0.8 becomes 1, which yields an axis end of 10.
        ' Math.Floor on the minimums rounds negative values away from zero, so -250 on Y gives
        ' -300.
        Dim AxisMaxX, AxisMaxY As Double
        Dim AxisMinX, AxisMinY As Double
        '根据实测数据最大值确定坐标轴，
        AxisMaxX = MatchAxisMax(MaxX)  '根据数据范围设置坐标轴范围
        AxisMaxY = MatchAxisMax(MaxY)
        ' Rounds the lower bound down to a thousand on X and a hundred on Y. For example 2300
        ' gives 2000 and 250 gives 200; exact multiples such as 3000 stay as they are.
        AxisMinX = CInt(Math.Floor(MinX / 1000)) * 1000
        AxisMinY = CInt(Math.Floor(MinY / 100)) * 100
        ' Each bound is only widened: a maximum is raised when the new end is larger, and a
        ' minimum is lowered when the new start is smaller. Repeated calls for several data series
        ' therefore leave axes that cover all of them. To shrink an axis, the caller must reset
        ' these properties beforehand.
        If ChartArea.AxisX.Maximum < AxisMaxX Then ChartArea.AxisX.Maximum = AxisMaxX
        If ChartArea.AxisY.Maximum < AxisMaxY Then ChartArea.AxisY.Maximum = AxisMaxY
        If ChartArea.AxisX.Minimum > AxisMinX Then ChartArea.AxisX.Minimum = AxisMinX
        If ChartArea.AxisY.Minimum > AxisMinY Then ChartArea.AxisY.Minimum = AxisMinY
        ''对坐标轴的间隔进行调整
        ChartArea.AxisX.Interval = MatchAxisInterval(ChartArea.AxisX.Maximum - ChartArea.AxisX.Minimum)
        ChartArea.AxisX.MinorGrid.Interval = ChartArea.AxisX.Interval / 5 '设置主网格线之间有5根子网格线
        ChartArea.AxisY.Interval = MatchAxisInterval(ChartArea.AxisY.Maximum - ChartArea.AxisY.Minimum)
        ' The Y minor grid is derived from the axis maximum rather than from the interval: a Y
        ' axis ending at 800 gets minor lines every 16, whatever its major interval.
        ChartArea.AxisY.MinorGrid.Interval = ChartArea.AxisY.Maximum / 50
    End Sub
#Region "ErP数据处理"
    '节能等级轴流风机
    Public Shared Function ErP2015_Axial_AC(ByVal Power As Double) As Double
        ' The curve is a coefficient times the natural log of Power, plus a constant and a margin.
        ' Its 0.125 and 10 limits line up with the 125 W and 10000 W window of the DataCalc
        ' functions once those divide power by 1000. Math.Log gives negative infinity for 0 and
        ' NaN for negative input, so the result follows.
        Dim ErPValue As Double
        Dim ValueMargin As Integer = 40
        ' Above 10 the flatter 0.78/-1.88 curve applies; at 10 and below, including under 0.125
        ' through the Else branch, the 2.74/-6.33 curve applies. At Power 1 the log is 0, giving
        ' -6.33 + 40 = 33.67; at 20 it gives 0.78 × 2.996 - 1.88 + 40 ≈ 40.46.
        If Power > 10 Then
            ErPValue = 0.78 * Math.Log(Power) - 1.88 + ValueMargin
        ElseIf Power >= 0.125 Then
            ErPValue = 2.74 * Math.Log(Power) - 6.33 + ValueMargin
        Else
            ErPValue = 2.74 * Math.Log(Power) - 6.33 + ValueMargin
        End If
        Return ErPValue
    End Function
    Public Shared Function ErP2020_Axial_AC(ByVal Power As Double) As Double
        Dim ErPValue As Double
        ' Same shape as the 2015 version, with steeper coefficients and margin 50, so Power 1
        ' gives -10.5 + 50 = 39.5.
        Dim ValueMargin As Integer = 50
        If Power > 10 Then
            ErPValue = 1.1 * Math.Log(Power) - 2.6 + ValueMargin
        ElseIf Power >= 0.125 Then
            ErPValue = 4.56 * Math.Log(Power) - 10.5 + ValueMargin
        Else
            ErPValue = 4.56 * Math.Log(Power) - 10.5 + ValueMargin
        End If
        Return ErPValue
    End Function
    Public Shared Function ErP2015_Axial_BD(ByVal Power As Double) As Double
        Dim ErPValue As Double
        ' The curve is identical to ErP2015_Axial_AC except for margin 58 instead of 40, so every
        ' result is exactly 18 higher.
        Dim ValueMargin As Integer = 58
        If Power > 10 Then
            ErPValue = 0.78 * Math.Log(Power) - 1.88 + ValueMargin
        ElseIf Power >= 0.125 Then
            ErPValue = 2.74 * Math.Log(Power) - 6.33 + ValueMargin
        Else
            ErPValue = 2.74 * Math.Log(Power) - 6.33 + ValueMargin
        End If
        Return ErPValue
    End Function
    Public Shared Function ErP2020_Axial_BD(ByVal Power As Double) As Double
        Dim ErPValue As Double
        ' Differs from ErP2020_Axial_AC only by margin 64 instead of 50, so results are 14 higher
        ' at every power.
        Dim ValueMargin As Integer = 64
        If Power > 10 Then
            ErPValue = 1.1 * Math.Log(Power) - 2.6 + ValueMargin
        ElseIf Power >= 0.125 Then
            ErPValue = 4.56 * Math.Log(Power) - 10.5 + ValueMargin
        Else
            ErPValue = 4.56 * Math.Log(Power) - 10.5 + ValueMargin
        End If
        Return ErPValue
    End Function
    '节能等级离心风机
    Public Shared Function ErP2015_CentrF_AC(ByVal Power As Double) As Double
        Dim ErPValue As Double
        ' Uses the 2015 low and high power coefficients with margin 44; Power 1 gives 37.67.
        Dim ValueMargin As Integer = 44
        If Power > 10 Then
            ErPValue = 0.78 * Math.Log(Power) - 1.88 + ValueMargin
        ElseIf Power >= 0.125 Then
            ErPValue = 2.74 * Math.Log(Power) - 6.33 + ValueMargin
        Else
            ErPValue = 2.74 * Math.Log(Power) - 6.33 + ValueMargin
        End If
        Return ErPValue
    End Function
    Public Shared Function ErP2020_CentrF_AC(ByVal Power As Double) As Double
        Dim ErPValue As Double
        ' Uses the 2020 coefficients with margin 52; Power 1 gives 41.5.
        Dim ValueMargin As Integer = 52
        If Power > 10 Then
            ErPValue = 1.1 * Math.Log(Power) - 2.6 + ValueMargin
        ElseIf Power >= 0.125 Then
            ErPValue = 4.56 * Math.Log(Power) - 10.5 + ValueMargin
        Else
            ErPValue = 4.56 * Math.Log(Power) - 10.5 + ValueMargin
        End If
        Return ErPValue
    End Function
    Public Shared Function ErP2015_CentrF_BD(ByVal Power As Double) As Double
        Dim ErPValue As Double
        ' Uses the 2015 coefficients with margin 49; Power 1 gives 42.67.
        Dim ValueMargin As Integer = 49
        If Power > 10 Then
            ErPValue = 0.78 * Math.Log(Power) - 1.88 + ValueMargin
        ElseIf Power >= 0.125 Then
            ErPValue = 2.74 * Math.Log(Power) - 6.33 + ValueMargin
        Else
            ErPValue = 2.74 * Math.Log(Power) - 6.33 + ValueMargin
        End If
        Return ErPValue
    End Function
    Public Shared Function ErP2020_CentrF_BD(ByVal Power As Double) As Double
        Dim ErPValue As Double
        ' Uses the 2020 coefficients with margin 57; Power 1 gives 46.5.
        Dim ValueMargin As Integer = 57
        If Power > 10 Then
            ErPValue = 1.1 * Math.Log(Power) - 2.6 + ValueMargin
        ElseIf Power >= 0.125 Then
            ErPValue = 4.56 * Math.Log(Power) - 10.5 + ValueMargin
        Else
            ErPValue = 4.56 * Math.Log(Power) - 10.5 + ValueMargin
        End If
        Return ErPValue
    End Function
    '后向离心风机
    Public Shared Function ErP2015_CentrB_AC(ByVal Power As Double) As Double
        Dim ErPValue As Double
        ' Unlike ErP2015_Axial_AC and ErP2015_CentrF_AC, this 2015 function already uses the
        ' 4.56/-10.5 and 1.1/-2.6 coefficients of the 2020 functions. With margin 62, Power 1
        ' gives 51.5.
        Dim ValueMargin As Integer = 62
        If Power > 10 Then
            ErPValue = 1.1 * Math.Log(Power) - 2.6 + ValueMargin
        ElseIf Power >= 0.125 Then
            ErPValue = 4.56 * Math.Log(Power) - 10.5 + ValueMargin
        Else
            ErPValue = 4.56 * Math.Log(Power) - 10.5 + ValueMargin
        End If
        Return ErPValue
    End Function
    Public Shared Function ErP2020_CentrB_AC(ByVal Power As Double) As Double
        Dim ErPValue As Double
        ' Same coefficients as the 2015 version, with margin 64, so results are 2 higher; Power 1
        ' gives 53.5.
        Dim ValueMargin As Integer = 64
        If Power > 10 Then
            ErPValue = 1.1 * Math.Log(Power) - 2.6 + ValueMargin
        ElseIf Power >= 0.125 Then
            ErPValue = 4.56 * Math.Log(Power) - 10.5 + ValueMargin
        Else
            ErPValue = 4.56 * Math.Log(Power) - 10.5 + ValueMargin
        End If
        Return ErPValue
    End Function
    '后向前重叠叶轮前向离心风机
    Public Shared Function ErP2015_CentrBH_AC(ByVal Power As Double) As Double
        Dim ErPValue As Double
        ' Uses margin 61; Power 1 gives 50.5.
        Dim ValueMargin As Integer = 61
        If Power > 10 Then
            ErPValue = 1.1 * Math.Log(Power) - 2.6 + ValueMargin
        ElseIf Power >= 0.125 Then
            ErPValue = 4.56 * Math.Log(Power) - 10.5 + ValueMargin
        Else
            ErPValue = 4.56 * Math.Log(Power) - 10.5 + ValueMargin
        End If
        Return ErPValue
    End Function
    Public Shared Function ErP2020_CentrBH_AC(ByVal Power As Double) As Double
        Dim ErPValue As Double
        ' Same formula and margin as ErP2020_CentrB_AC, so both return identical values at every
        ' power.
        Dim ValueMargin As Integer = 64
        If Power > 10 Then
            ErPValue = 1.1 * Math.Log(Power) - 2.6 + ValueMargin
        ElseIf Power >= 0.125 Then
            ErPValue = 4.56 * Math.Log(Power) - 10.5 + ValueMargin
        Else
            ErPValue = 4.56 * Math.Log(Power) - 10.5 + ValueMargin
        End If
        Return ErPValue
    End Function
    Public Shared Function ErP2015_CentrBH_BD(ByVal Power As Double) As Double
        Dim ErPValue As Double
        ' Same formula and margin 64 as ErP2020_CentrBH_AC, so this 2015 function gives the same
        ' values as that 2020 one.
        Dim ValueMargin As Integer = 64
        If Power > 10 Then
            ErPValue = 1.1 * Math.Log(Power) - 2.6 + ValueMargin
        ElseIf Power >= 0.125 Then
            ErPValue = 4.56 * Math.Log(Power) - 10.5 + ValueMargin
        Else
            ErPValue = 4.56 * Math.Log(Power) - 10.5 + ValueMargin
        End If
        Return ErPValue
    End Function
    Public Shared Function ErP2020_CentrBH_BD(ByVal Power As Double) As Double
        Dim ErPValue As Double
        ' Uses margin 67; Power 1 gives 56.5.
        Dim ValueMargin As Integer = 67
        If Power > 10 Then
            ErPValue = 1.1 * Math.Log(Power) - 2.6 + ValueMargin
        ElseIf Power >= 0.125 Then
            ErPValue = 4.56 * Math.Log(Power) - 10.5 + ValueMargin
        Else
            ErPValue = 4.56 * Math.Log(Power) - 10.5 + ValueMargin
        End If
        Return ErPValue
    End Function
    '对角流风机
    Public Shared Function ErP2015_Diagonal_AC(ByVal Power As Double) As Double
        Dim ErPValue As Double
        ' Same formula and margin 50 as ErP2020_Axial_AC, so both return the same value for any
        ' power; Power 1 gives 39.5.
        Dim ValueMargin As Integer = 50
        If Power > 10 Then
            ErPValue = 1.1 * Math.Log(Power) - 2.6 + ValueMargin
        ElseIf Power >= 0.125 Then
            ErPValue = 4.56 * Math.Log(Power) - 10.5 + ValueMargin
        Else
            ErPValue = 4.56 * Math.Log(Power) - 10.5 + ValueMargin
        End If
        Return ErPValue
    End Function
    Public Shared Function ErP2020_Diagonal_AC(ByVal Power As Double, ByVal HubRatio As Integer) As Double
        Dim ErPValue As Double
        Dim ValueMargin As Integer
        ' The margin rises linearly from 57 at HubRatio 45 to 64 at HubRatio 70, and CInt rounds
        ' it to a whole number. HubRatio 60 gives 57 + 15 × 7 / 25 = 61.2, so 61. The / operator
        ' divides in floating point, so the fraction survives until CInt rounds. Values outside 45
        ' to 70 extrapolate along the same line: 30 gives 52.8, so 53.
        ValueMargin = CInt(57 + (HubRatio - 45) * 7 / (70 - 45))
        If Power > 10 Then
            ErPValue = 1.1 * Math.Log(Power) - 2.6 + ValueMargin
        ElseIf Power >= 0.125 Then
            ErPValue = 4.56 * Math.Log(Power) - 10.5 + ValueMargin
        Else
            ErPValue = 4.56 * Math.Log(Power) - 10.5 + ValueMargin
        End If
        Return ErPValue
    End Function
    Public Shared Function ErP2015_Diagonal_BD(ByVal Power As Double) As Double
        Dim ErPValue As Double
        ' Uses margin 62; Power 1 gives 51.5.
        Dim ValueMargin As Integer = 62
        If Power > 10 Then
            ErPValue = 1.1 * Math.Log(Power) - 2.6 + ValueMargin
        ElseIf Power >= 0.125 Then
            ErPValue = 4.56 * Math.Log(Power) - 10.5 + ValueMargin
        Else
            ErPValue = 4.56 * Math.Log(Power) - 10.5 + ValueMargin
        End If
        Return ErPValue
    End Function
    Public Shared Function ErP2020_Diagonal_BD(ByVal Power As Double) As Double
        Dim ErPValue As Double
        ' Uses margin 67, the same formula and margin as ErP2020_CentrBH_BD, so both give
        ' identical results.
        Dim ValueMargin As Integer = 67
        If Power > 10 Then
            ErPValue = 1.1 * Math.Log(Power) - 2.6 + ValueMargin
        ElseIf Power >= 0.125 Then
            ErPValue = 4.56 * Math.Log(Power) - 10.5 + ValueMargin
        Else
            ErPValue = 4.56 * Math.Log(Power) - 10.5 + ValueMargin
        End If
        Return ErPValue
    End Function
    '2015版轴流,对角流，径向风机ERP计算
    Public Shared Function ErP2015DataCalc(ByVal Data As Class_MZProduct.TestData, ByVal FanType As Integer, ByVal MountType As String, ByRef NTarget As Double) As Double
        Dim EffTS As Double = 0 '静压效率
        Dim EffTE As Double = 0 '全压效率
        Dim ERPValue As Double = 0
        ' Power below 125 or above 10000 returns 0 and leaves NTarget as it was. Inside the
        ' window, Power / 1000 lies between 0.125 and 10, so only the low-power log terms are
        ' needed.
        If Data.Power < 125 Or Data.Power > 10000 Then
            Return 0
        End If
        ' Both efficiencies come from FanEffCalc with the same airflow and power and differ only
        ' in the pressure passed. Both are computed before the mounting type is checked; AC uses
        ' the static-pressure result and BD the total-pressure result.
        EffTS = FanEffCalc(Data.AirFlow, Data.StPressure, Data.Power)  '静压
        EffTE = FanEffCalc(Data.AirFlow, Data.TotalPressure, Data.Power) '全压
        ' MountType is compared case-sensitively, so only exactly "AC" or "BD" gets a grade;
        ' anything else returns 0 with NTarget unchanged.
        If MountType = "AC" Then
            Select Case FanType '风机类型 1单叶轮轴流风机；2, 6多叶轮轴流风机; 4斜流风机; 7后向离心风机; 8, 离心(前向)风机; 9对角流风机
                Case 4 '斜流风机
                    '节能等级风机
                    ERPValue = EffTS - 2.74 * Math.Log(Data.Power / 1000) + 6.33
                    NTarget = 40 '目标值
                Case 8 '离心(前向)风机
                    '节能等级风机
                    ERPValue = EffTS - 2.74 * Math.Log(Data.Power / 1000) + 6.33
                    NTarget = 44
                ' Types 2 and 6 share this branch and use the 4.56/10.5 log term with target 62.
                Case 2, 6 '轴流风机、多级轴流风机
                    '节能等级风机
                    ERPValue = EffTS - 4.56 * Math.Log(Data.Power / 1000) + 10.5
                    NTarget = 62
                Case 7 '后向离心风机
                    '节能等级风机
                    ERPValue = EffTS - 4.56 * Math.Log(Data.Power / 1000) + 10.5
                    NTarget = 61
                Case 9 '对角流风机
                    '节能等级风机
                    ERPValue = EffTS - 4.56 * Math.Log(Data.Power / 1000) + 10.5
                    NTarget = 50
                Case Else
                    Return 0
            End Select
        ElseIf MountType = "BD" Then
            ' Under BD mounting, FanType 2 and 6 have no case and fall to Case Else, returning 0;
            ' type 1 and unlisted codes return 0 under both mountings.
            Select Case FanType '风机类型 1单叶轮轴流风机；2, 6多叶轮轴流风机; 4斜流风机; 7后向离心风机; 8, 离心(前向)风机; 9对角流风机
                Case 4 '斜流风机
                    ERPValue = EffTE - 2.74 * Math.Log(Data.Power / 1000) + 6.33
                    NTarget = 58 '目标值
                Case 8 '离心(前向)风机
                    ERPValue = EffTE - 2.74 * Math.Log(Data.Power / 1000) + 6.33
                    NTarget = 49
                Case 7 '后向离心风机
                    ERPValue = EffTE - 4.56 * Math.Log(Data.Power / 1000) + 10.5
                    NTarget = 64
                Case 9 '对角流风机
                    ERPValue = EffTE - 4.56 * Math.Log(Data.Power / 1000) + 10.5
                    NTarget = 62
                Case Else
                    Return 0
            End Select
        Else
            Return 0
        End If

        ' Math.Round to one decimal uses .NET's default round-half-to-even, so 51.33 becomes 51.3.
        Return Math.Round((ERPValue), 1)
    End Function
    Public Shared Function ErP2015DataCalc(ByVal Data As TechParas, ByVal FanType As Integer, ByVal MountType As String, ByRef NTarget As Double) As Double
        ' Same window, coefficients and targets as the TestData overload, case for case, but the
        ' power window and both FanEffCalc calls use PowerInput.
        Dim EffTS As Double = 0 '静压效率
        Dim EffTE As Double = 0 '全压效率
        Dim ERPValue As Double = 0
        If Data.PowerInput < 125 Or Data.PowerInput > 10000 Then
            Return 0
        End If
        EffTS = FanEffCalc(Data.AirFlow, Data.StPressure, Data.PowerInput)  '静压
        EffTE = FanEffCalc(Data.AirFlow, Data.TotalPressure, Data.PowerInput) '全压
        If MountType = "AC" Then
            Select Case FanType '风机类型 1单叶轮轴流风机；2, 6多叶轮轴流风机; 4斜流风机; 7后向离心风机; 8, 离心(前向)风机; 9对角流风机
                Case 4 '斜流风机
                    '节能等级风机
                    ERPValue = EffTS - 2.74 * Math.Log(Data.PowerInput / 1000) + 6.33
                    NTarget = 40 '目标值
                Case 8 '离心(前向)风机
                    '节能等级风机
                    ERPValue = EffTS - 2.74 * Math.Log(Data.PowerInput / 1000) + 6.33
                    NTarget = 44
                Case 2, 6 '轴流风机、多级轴流风机
                    ERPValue = EffTS - 4.56 * Math.Log(Data.PowerInput / 1000) + 10.5
                    NTarget = 62 '目标值
                Case 7 '后向离心风机
                    ERPValue = EffTS - 4.56 * Math.Log(Data.PowerInput / 1000) + 10.5
                    NTarget = 61 '目标值
                Case 9 '对角流风机
                    ERPValue = EffTS - 4.56 * Math.Log(Data.PowerInput / 1000) + 10.5
                    NTarget = 50 '目标值
                Case Else
                    Return 0
            End Select
        ElseIf MountType = "BD" Then
            Select Case FanType '风机类型 1单叶轮轴流风机；2, 6多叶轮轴流风机; 4斜流风机; 7后向离心风机; 8, 离心(前向)风机; 9对角流风机
                Case 4 '斜流风机
                    '节能等级风机
                    ERPValue = EffTE - 2.74 * Math.Log(Data.PowerInput / 1000) + 6.33
                    NTarget = 58 '目标值
                Case 8 '离心(前向)风机
                    '节能等级风机
                    ERPValue = EffTE - 2.74 * Math.Log(Data.PowerInput / 1000) + 6.33
                    NTarget = 49
                Case 7 '后向离心风机
                    '节能等级风机
                    ERPValue = EffTE - 4.56 * Math.Log(Data.PowerInput / 1000) + 10.5
                    NTarget = 64
                Case 9 '对角流风机
                    '节能等级风机
                    ERPValue = EffTE - 4.56 * Math.Log(Data.PowerInput / 1000) + 10.5
                    NTarget = 62
                Case Else
                    Return 0
            End Select
        Else
            Return 0
        End If

        Return Math.Round((ERPValue), 1)
    End Function
    '2020版轴流,对角流，径向风机ERP计算
    Public Shared Function ErP2020DataCalc(ByVal Data As Class_MZProduct.TestData, ByVal FanType As Integer, ByVal MountType As String, ByRef NTarget As Double) As Double
        ' Unlike the 2015 version, every fan type here uses the 4.56/10.5 log term, and only
        ' NTarget varies by type and mounting. Example: at 2000 W with EffTS 55, FanType 9 and AC,
        ' ln 2 ≈ 0.693, so 55 - 3.161 + 10.5 = 62.34, returned as 62.3 against target 57.
        Dim EffTS As Double = 0 '静压效率
        Dim EffTE As Double = 0 '全压效率
        Dim ERPValue As Double = 0
        If Data.Power < 125 Or Data.Power > 10000 Then
            Return 0
        End If
        EffTS = FanEffCalc(Data.AirFlow, Data.StPressure, Data.Power)  '静压
        EffTE = FanEffCalc(Data.AirFlow, Data.TotalPressure, Data.Power) '全压
        If MountType = "AC" Then
            Select Case FanType '风机类型 1单叶轮轴流风机；2, 6多叶轮轴流风机; 4斜流风机; 7后向离心风机; 8, 离心(前向)风机; 9对角流风机
                Case 4 '斜流风机
                    '节能等级风机
                    ERPValue = EffTS - 4.56 * Math.Log(Data.Power / 1000) + 10.5
                    NTarget = 50 '目标值
                Case 8 '离心(前向)风机
                    '节能等级风机
                    ERPValue = EffTS - 4.56 * Math.Log(Data.Power / 1000) + 10.5
                    NTarget = 52
                Case 2, 6 '轴流风机、多级轴流风机
                    '节能等级风机
                    ERPValue = EffTS - 4.56 * Math.Log(Data.Power / 1000) + 10.5
                    NTarget = 64
                Case 7 '后向离心风机
                    '节能等级风机
                    ERPValue = EffTS - 4.56 * Math.Log(Data.Power / 1000) + 10.5
                    NTarget = 64
                Case 9 '对角流风机
                    '节能等级风机
                    ERPValue = EffTS - 4.56 * Math.Log(Data.Power / 1000) + 10.5
                    NTarget = 57
                Case Else
                    Return 0
            End Select
        ElseIf MountType = "BD" Then
            ' Types 2 and 6 are again absent under BD mounting and return 0.
            Select Case FanType '风机类型 1单叶轮轴流风机；2, 6多叶轮轴流风机; 4斜流风机; 7后向离心风机; 8, 离心(前向)风机; 9对角流风机
                Case 4 '斜流风机
                    ERPValue = EffTE - 4.56 * Math.Log(Data.Power / 1000) + 10.5
                    NTarget = 64 '目标值
                Case 8 '离心(前向)风机
                    ERPValue = EffTE - 4.56 * Math.Log(Data.Power / 1000) + 10.5
                    NTarget = 57
                Case 7 '后向离心风机
                    ERPValue = EffTE - 4.56 * Math.Log(Data.Power / 1000) + 10.5
                    NTarget = 67
                Case 9 '对角流风机
                    ERPValue = EffTE - 4.56 * Math.Log(Data.Power / 1000) + 10.5
                    NTarget = 67
                Case Else
                    Return 0
            End Select
        Else
            Return 0
        End If

        Return Math.Round((ERPValue), 1)
    End Function
    Public Shared Function ErP2020DataCalc(ByVal Data As TechParas, ByVal FanType As Integer, ByVal MountType As String, ByRef NTarget As Double) As Double
        ' Mirrors the TestData 2020 overload with PowerInput in place of Power; the targets and
        ' coefficients match case for case.
        Dim EffTS As Double = 0 '静压效率
        Dim EffTE As Double = 0 '全压效率
        Dim ERPValue As Double = 0
        If Data.PowerInput < 125 Or Data.PowerInput > 10000 Then
            Return 0
        End If
        EffTS = FanEffCalc(Data.AirFlow, Data.StPressure, Data.PowerInput)  '静压
        EffTE = FanEffCalc(Data.AirFlow, Data.TotalPressure, Data.PowerInput) '全压
        If MountType = "AC" Then
            Select Case FanType '风机类型 1单叶轮轴流风机；2, 6多叶轮轴流风机; 4斜流风机; 7后向离心风机; 8, 离心(前向)风机; 9对角流风机
                Case 4 '斜流风机
                    '节能等级风机
                    ERPValue = EffTS - 4.56 * Math.Log(Data.PowerInput / 1000) + 10.5
                    NTarget = 50 '目标值
                Case 8 '离心(前向)风机
                    '节能等级风机
                    ERPValue = EffTS - 4.56 * Math.Log(Data.PowerInput / 1000) + 10.5
                    NTarget = 52
                Case 2, 6 '轴流风机、多级轴流风机
                    '节能等级风机
                    ERPValue = EffTS - 4.56 * Math.Log(Data.PowerInput / 1000) + 10.5
                    NTarget = 64
                Case 7 '后向离心风机
                    '节能等级风机
                    ERPValue = EffTS - 4.56 * Math.Log(Data.PowerInput / 1000) + 10.5
                    NTarget = 64
                Case 9 '对角流风机
                    '节能等级风机
                    ERPValue = EffTS - 4.56 * Math.Log(Data.PowerInput / 1000) + 10.5
                    NTarget = 57
                Case Else
                    Return 0
            End Select
        ElseIf MountType = "BD" Then
            Select Case FanType '风机类型 1单叶轮轴流风机；2, 6多叶轮轴流风机; 4斜流风机; 7后向离心风机; 8, 离心(前向)风机; 9对角流风机
                Case 4 '斜流风机
                    ERPValue = EffTE - 4.56 * Math.Log(Data.PowerInput / 1000) + 10.5
                    NTarget = 64 '目标值
                Case 8 '离心(前向)风机
                    ERPValue = EffTE - 4.56 * Math.Log(Data.PowerInput / 1000) + 10.5
                    NTarget = 57
                Case 7 '后向离心风机
                    ERPValue = EffTE - 4.56 * Math.Log(Data.PowerInput / 1000) + 10.5
                    NTarget = 67
                Case 9 '对角流风机
                    ERPValue = EffTE - 4.56 * Math.Log(Data.PowerInput / 1000) + 10.5
                    NTarget = 67
                Case Else
                    Return 0
            End Select
        Else
            Return 0
        End If

        Return Math.Round((ERPValue), 1)
    End Function
#End Region
    Public Shared Function GetFTPFileStamp(ByVal FTPFileURL As String, ByRef FileDate As DateTime) As Integer

        ' Asks the FTP server for the file's modification time and returns 0 with FileDate set on
        ' success. Any failure, including a malformed URL rejected by the Uri constructor, shows
        ' the message in a box and returns -1 with FileDate unchanged.
        Try
            Dim request As Net.FtpWebRequest
            '根据uri创建ftpWebRequest对象
            request = CType(Net.FtpWebRequest.Create(New Uri(FTPFileURL)), Net.FtpWebRequest)
            request.Method = Net.WebRequestMethods.Ftp.GetDateTimestamp
            ' GetResponse blocks the calling thread until the server answers or the request fails.
            Dim response As Net.FtpWebResponse = CType(request.GetResponse(), Net.FtpWebResponse)
            FileDate = response.LastModified
            response.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
            Return (-1)
        End Try
        Return 0
    End Function
    Public Shared Function GetFTPFileSize(ByVal FTPFileURL As String) As Long

        ' Returns the size the server reports through ContentLength. The Using block closes the
        ' response even though Return leaves from inside it. On any exception the message is shown
        ' and -1 is returned, so callers must treat a negative result as failure.
        Try
            Dim request As Net.FtpWebRequest
            '根据uri创建ftpWebRequest对象
            request = CType(Net.FtpWebRequest.Create(New Uri(FTPFileURL)), Net.FtpWebRequest)
            request.Method = Net.WebRequestMethods.Ftp.GetFileSize
            Using response As Net.FtpWebResponse = CType(request.GetResponse(), Net.FtpWebResponse)
                '返回ftpResponse的ContentLength属性，也就是文件大小
                Return response.ContentLength
            End Using
        Catch ex As Exception
            MsgBox(ex.Message)
            Return (-1)
        End Try
    End Function
    '写入日志内容
    Public Shared Sub WriteLog(ByVal Msg As String)
        ' Writelogflag is a local initialised to False, so the method returns at once and nothing
        ' below runs unless that initial value is changed.
        Dim Writelogflag As Boolean = False
        If Writelogflag = False Then
            Exit Sub
        End If
        Dim logstr As String
        Dim sFile As String
        ' Log files go to a folder named log appended to the application base path;
        ' CreateDirectory does nothing when the folder already exists.
        Dim LogDir As String = AppDomain.CurrentDomain.SetupInformation.ApplicationBase + "log"
        IO.Directory.CreateDirectory(LogDir)
        ' The time fields are not zero-padded, so 9:05:03.007 is written as 9:5:3:7.
        logstr = DateTime.Now.Hour.ToString + ":" + DateTime.Now.Minute.ToString + ":" + DateTime.Now.Second.ToString + ":" + DateTime.Now.Millisecond.ToString
        Msg = logstr + Environment.NewLine + Msg + Environment.NewLine
        ' Each day gets its own file, named yyyyMMdd.log after the current date.
        sFile = LogDir + "\" + Date.Now.ToString("yyyyMMdd") + ".log"
        Dim sw As StreamWriter
        ' Passing True opens the file for append, so entries accumulate through the day. Msg
        ' already ends in a newline, so WriteLine leaves a blank line after each entry.
        sw = New StreamWriter(sFile, True)
        sw.WriteLine(Msg)
        sw.Flush()
        sw.Close()
    End Sub
    Public Shared Function GetAllCultures() As String
        Dim str As String = ""
        Dim cultures() As Globalization.CultureInfo
        ' Builds one line per culture known to the runtime, in the form LCID:EnglishName. Each
        ' line ends with CR LF, including the last.
        cultures = Globalization.CultureInfo.GetCultures(Globalization.CultureTypes.AllCultures)
        For i As Integer = 0 To cultures.GetUpperBound(0)
            str += cultures(i).LCID & ":"
            str += cultures(i).EnglishName + vbCrLf
        Next
        Return str
    End Function
    Public Shared Function StrLimit(ByVal SrcStr As String, ByVal MaxLen As Integer, ByVal Seperator As String) As String
        Dim Index As Integer
        Dim HostLen As Integer = SrcStr.Length
        ' Returns SrcStr unchanged when it fits. Otherwise it cuts the text from the last
        ' Seperator onward, repeating until the result is no longer than MaxLen. A Nothing SrcStr
        ' throws on Length.
        If HostLen <= MaxLen Then Return (SrcStr)
        Dim Buf As String = SrcStr
        Do
            ' Example: "a/b/c/d" with MaxLen 3 and "/" becomes "a/b/c" and then "a/b". When no
            ' separator remains the loop stops, so the result can stay longer than MaxLen:
            ' "abcdef" with MaxLen 3 comes back whole.
            Index = InStrRev(Buf, Seperator)
            If Index <= 0 Then Exit Do
            Buf = Mid(Buf, 1, Index - 1)
        Loop While Buf.Length > MaxLen
        Return Buf
    End Function
    Public Shared Function MakeChangeLog(ByVal LogContent As String) As String
        ' Produces text of the form yyyy-MM-dd:LogContent by host(ip), using the current date and
        ' whatever GetHostName and GetHostIP return. The date uses the fixed pattern with literal
        ' hyphens, not the culture's short date.
        MakeChangeLog = Format(Now, "yyyy-MM-dd")
        MakeChangeLog += ":"
        MakeChangeLog += LogContent & " by "
        MakeChangeLog += GetHostName() + "(" + GetHostIP() & ")"
    End Function
    ''将airflow的单位从UnitType单位转换到m³/h
    Public Shared Function AirFlowToM3H(ByVal airflow As Double, ByVal UnitType As String) As Double
        ' Unit names must match exactly, including the superscript ³. Any unmatched name falls
        ' through the Select and returns the 0 assigned here.
        AirFlowToM3H = 0
        Select Case UnitType
            Case "m³/h"
                Return (airflow)
            Case "m³/min"
                ' Per-minute and per-second rates scale up by 60 and 3600, so 2 m³/min gives 120
                ' m³/h.
                Return (airflow * 60)
            Case "m³/s"
                Return (airflow * 60 * 60)
            Case "L/h"
                ' Litre units divide by 1000 after any time scaling, so 50 L/s gives 50 × 3600 /
                ' 1000 = 180 m³/h.
                Return (airflow / 1000)
            Case "L/min"
                Return (airflow * 60 / 1000)
            Case "L/s"
                Return (airflow * 60 * 60 / 1000)
            Case "CFH(ft³/h)"
                ' The code uses 101.9 as the m³/h equivalent of one ft³/s. Dividing by 3600 or 60
                ' gives the per-hour and per-minute forms, so 100 CFM gives about 169.8 m³/h.
                Return (airflow * 101.9 / 3600)
            Case "CFM(ft³/min)"
                Return (airflow * 101.9 / 60)
            Case "CFS(ft³/s)"
                Return (airflow * 101.9)
        End Select
    End Function

End Class
