' Draws two charts on Form_Curve from the per-test arrays m_TestInfoData_Density and
' m_FanTestData_density, whose first m_TestInfoCount entries must be filled before either method
' runs. AddProductCurve_Eff_T plots each test's fan efficiency against air flow, adds two hidden
' target series per test, and writes the best point and its targets into three labels.
' AddProductCurve_Acoustic_In plots each test's A-weighted noise against air flow, choosing the
' LwA_In or LpA_In data by m_NoiseType. Both methods share the legend and X-range checkboxes,
' LineColorSet and ChartAreaAxisSet. Each also adds its form-level work-point series to its own
' chart.
Imports System.Math
Imports System.Windows.Forms.DataVisualization.Charting
Imports PrilaRen.Class_Function
Imports PrilaRen.Class_LanguageString


Partial Public Class Form_Curve
    Inherits System.Windows.Forms.Form

    '定义一个通风机实例

    '定义性能数组

    '噪声类型
    '不同密度性能数据

    '数组的数量

    Private Sub AddProductCurve_Eff_T()

        ' MaxEffLine and MaxTotalE start at 0 and keep the largest ErP2015 and ErP2020 value met
        ' over every point of every test.
        Dim Total_Count As Integer
        Dim i As Integer
        Dim j As Integer
        Dim LevelEff As Double
        Dim MaxTotalE As Double
        Dim MaxEffLine As Double
        Dim ErP2015_T As Double
        Dim ErP2020_T As Double

        Dim TestData_MaxAirFlow As Double
        Dim TestData_MinAirFlow As Double
        Dim TestData_MaxRef As Integer
        Dim TestData_MinRef As Double
        MaxEffLine = 0.0#
        MaxTotalE = 0.0#


        ' Only the titles are cleared here. Chart_Eff_T.Series must be emptied before this runs,
        ' because every series below is added under a name built from its test ID and the chart
        ' refuses duplicate names.
        Chart_Eff_T.Titles.Clear()
        Dim Title_Power As New Title("TotalEff")
        Title_Power.Text = LangConv("Form_Curve", "1126", "") '总效率曲线

        Title_Power.Font = New System.Drawing.Font("微软雅黑", 12)
        Title_Power.ForeColor = Color.HotPink
        Chart_Eff_T.Titles.Add(Title_Power)

        Chart_Eff_T.Series.Add(m_WorkPoint_Eff_T)

        ' There is one slot per test. A test with no data points leaves its slot as Nothing.
        ReDim m_Eff_T_Curve(0 To m_TestInfoCount - 1)

        For i = 0 To m_TestInfoCount - 1
            Total_Count = m_TestInfoData_Density(i).TestData.Length
            If Total_Count <> 0 Then

                ' Each target series is named as the test ID plus a suffix. That name is stored in
                ' m_ErP2015_T at the same index so the series can be found again by name. ReDim
                ' Preserve grows the array to index i and keeps the earlier entries.
                Dim ErP2015_T_Line As New Series(m_TestInfoData_Density(i).TestInfo.TestID & "ErP2015_T")
                ReDim Preserve m_ErP2015_T(i)
                m_ErP2015_T(i) = m_TestInfoData_Density(i).TestInfo.TestID & "ErP2015_T"
                ErP2015_T_Line.LegendText = "ErP2015"
                ErP2015_T_Line.BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Dot
                ErP2015_T_Line.ChartType = DataVisualization.Charting.SeriesChartType.Spline
                ErP2015_T_Line.BorderWidth = 2
                ErP2015_T_Line.Color = Color.DarkTurquoise
                ErP2015_T_Line.XValueType = DataVisualization.Charting.ChartValueType.UInt32
                ErP2015_T_Line.IsValueShownAsLabel = False
                ' The offset (i + 1) Mod 9 runs from 0 to 8, so the style stays between Square and
                ' Square + 8 and repeats every nine tests. For example, i = 0 gives Square + 1 and
                ' i = 8 gives Square itself.
                ErP2015_T_Line.MarkerStyle = DataVisualization.Charting.MarkerStyle.Square + ((i + 1) Mod 9)
                ErP2015_T_Line.MarkerSize = 1

                ErP2015_T_Line.IsVisibleInLegend = True

                Me.Chart_Eff_T.Series.Add(ErP2015_T_Line)

                ' The series is disabled right after it is added, so it is hidden. Its points are
                ' still filled below, so it can be shown later by enabling it.
                ErP2015_T_Line.Enabled = False


                Dim ErP2020_T_Line As New Series(m_TestInfoData_Density(i).TestInfo.TestID & "ErP2020_T")
                ReDim Preserve m_ErP2020_T(i)
                m_ErP2020_T(i) = m_TestInfoData_Density(i).TestInfo.TestID & "ErP2020_T"
                ErP2020_T_Line.LegendText = "ErP2020"
                ErP2020_T_Line.BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Dot
                ErP2020_T_Line.ChartType = DataVisualization.Charting.SeriesChartType.Spline
                ErP2020_T_Line.BorderWidth = 2
                ErP2020_T_Line.Color = Color.HotPink
                ErP2020_T_Line.XValueType = DataVisualization.Charting.ChartValueType.UInt32
                ErP2020_T_Line.IsValueShownAsLabel = False
                ErP2020_T_Line.MarkerStyle = DataVisualization.Charting.MarkerStyle.Square + ((i + 1) Mod 9)
                ErP2020_T_Line.MarkerSize = 1

                ErP2020_T_Line.IsVisibleInLegend = True

                Me.Chart_Eff_T.Series.Add(ErP2020_T_Line)

                ErP2020_T_Line.Enabled = False

                ' The efficiency series is named by the test ID alone. The loops below find it
                ' again through Chart_Eff_T.Series(TestID), so test IDs must be unique.
                m_Eff_T_Curve(i) = New Series(m_TestInfoData_Density(i).TestInfo.TestID)
                SetCurveLengend(m_Eff_T_Curve(i), m_FanInfo.BaseInfo.Motortype, m_TestInfoData_Density(i).TestInfo)

                m_Eff_T_Curve(i).BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Solid
                m_Eff_T_Curve(i).ChartType = DataVisualization.Charting.SeriesChartType.Spline
                m_Eff_T_Curve(i).BorderWidth = 1
                ' There are eight colours, so the ninth test (i = 8) reuses the colour of the
                ' first.
                m_Eff_T_Curve(i).Color = LineColorSet(i Mod 8)
                m_Eff_T_Curve(i).XValueType = DataVisualization.Charting.ChartValueType.UInt32
                m_Eff_T_Curve(i).IsValueShownAsLabel = False
                m_Eff_T_Curve(i).MarkerStyle = DataVisualization.Charting.MarkerStyle.Square + ((i + 1) Mod 9)
                m_Eff_T_Curve(i).MarkerSize = 4

                m_Eff_T_Curve(i).IsVisibleInLegend = CheckBox_Power_EFFLengend.Checked

                ' The chart replaces #VALX and #VALY with the hovered point's air flow and
                ' efficiency.
                m_Eff_T_Curve(i).ToolTip = LangConv("Form_Curve", "1122", "") + "#VALX m³/h\n" + LangConv("Form_Curve", "1127", "") + "#VALY %"
                m_Eff_T_Curve(i).LabelForeColor = Color.Blue


                Chart_Eff_T.Series.Add(m_Eff_T_Curve(i))


                ' The branches are tested in order: product type TT first, then wheel type CX,
                ' then CB, then product type MX. A TT product therefore uses the axial functions
                ' whatever its wheel type. If no branch matches, this test's three series get no
                ' points.
                If m_FanInfo.BaseInfo.ProductType = ProductTypeID.TT Then

                    For j = 0 To Total_Count - 1
                        ' Each point has air flow as X and, as Y, the efficiency FanEffCalc
                        ' derives from that row's air flow, total pressure and power.
                        Me.Chart_Eff_T.Series(m_TestInfoData_Density(i).TestInfo.TestID).Points.AddXY(m_TestInfoData_Density(i).TestData(j).AirFlow, FanEffCalc(m_TestInfoData_Density(i).TestData(j).AirFlow, m_TestInfoData_Density(i).TestData(j).TotalPressure, m_TestInfoData_Density(i).TestData(j).Power))

                        ' The target is worked out from the same row's power divided by 1000. The
                        ' target line therefore follows the measured power along the curve instead
                        ' of staying flat.
                        ErP2015_T = ErP2015_Axial_BD(m_TestInfoData_Density(i).TestData(j).Power / 1000)
                        ErP2015_T_Line.Points.AddXY(m_TestInfoData_Density(i).TestData(j).AirFlow, ErP2015_T)

                        If MaxEffLine < ErP2015_T Then
                            MaxEffLine = ErP2015_T
                        End If

                        ErP2020_T = ErP2020_Axial_BD(m_TestInfoData_Density(i).TestData(j).Power / 1000)
                        ErP2020_T_Line.Points.AddXY(m_TestInfoData_Density(i).TestData(j).AirFlow, ErP2020_T)

                        If MaxTotalE < ErP2020_T Then
                            MaxTotalE = ErP2020_T
                        End If


                    Next

                ElseIf m_FanInfo.BaseInfo.Wheeltype = WheelTypeID.CX Then


                    For j = 0 To Total_Count - 1

                        Me.Chart_Eff_T.Series(m_TestInfoData_Density(i).TestInfo.TestID).Points.AddXY(m_TestInfoData_Density(i).TestData(j).AirFlow, FanEffCalc(m_TestInfoData_Density(i).TestData(j).AirFlow, m_TestInfoData_Density(i).TestData(j).TotalPressure, m_TestInfoData_Density(i).TestData(j).Power))


                        ErP2015_T = ErP2015_CentrF_BD(m_TestInfoData_Density(i).TestData(j).Power / 1000)
                        ErP2015_T_Line.Points.AddXY(m_TestInfoData_Density(i).TestData(j).AirFlow, ErP2015_T)

                        If MaxEffLine < ErP2015_T Then
                            MaxEffLine = ErP2015_T
                        End If

                        ErP2020_T = ErP2020_CentrF_BD(m_TestInfoData_Density(i).TestData(j).Power / 1000)
                        ErP2020_T_Line.Points.AddXY(m_TestInfoData_Density(i).TestData(j).AirFlow, ErP2020_T)

                        If MaxTotalE < ErP2020_T Then
                            MaxTotalE = ErP2020_T
                        End If

                    Next

                ElseIf m_FanInfo.BaseInfo.Wheeltype = WheelTypeID.CB Then

                    ' Within wheel type CB, product types CBT and TBT use the CentrB_AC pair of
                    ' functions. Every other product type uses the CentrBH_BD pair.
                    If m_FanInfo.BaseInfo.ProductType = ProductTypeID.CBT Or m_FanInfo.BaseInfo.ProductType = ProductTypeID.TBT Then
                        For j = 0 To Total_Count - 1

                            Me.Chart_Eff_T.Series(m_TestInfoData_Density(i).TestInfo.TestID).Points.AddXY(m_TestInfoData_Density(i).TestData(j).AirFlow, FanEffCalc(m_TestInfoData_Density(i).TestData(j).AirFlow, m_TestInfoData_Density(i).TestData(j).TotalPressure, m_TestInfoData_Density(i).TestData(j).Power))


                            ErP2015_T = ErP2015_CentrB_AC(m_TestInfoData_Density(i).TestData(j).Power / 1000)
                            ErP2015_T_Line.Points.AddXY(m_TestInfoData_Density(i).TestData(j).AirFlow, ErP2015_T)

                            If MaxEffLine < ErP2015_T Then
                                MaxEffLine = ErP2015_T
                            End If

                            ErP2020_T = ErP2020_CentrB_AC(m_TestInfoData_Density(i).TestData(j).Power / 1000)
                            ErP2020_T_Line.Points.AddXY(m_TestInfoData_Density(i).TestData(j).AirFlow, ErP2020_T)

                            If MaxTotalE < ErP2020_T Then
                                MaxTotalE = ErP2020_T
                            End If

                        Next
                    Else


                        For j = 0 To Total_Count - 1

                            Me.Chart_Eff_T.Series(m_TestInfoData_Density(i).TestInfo.TestID).Points.AddXY(m_TestInfoData_Density(i).TestData(j).AirFlow, FanEffCalc(m_TestInfoData_Density(i).TestData(j).AirFlow, m_TestInfoData_Density(i).TestData(j).TotalPressure, m_TestInfoData_Density(i).TestData(j).Power))

                            ErP2015_T = ErP2015_CentrBH_BD(m_TestInfoData_Density(i).TestData(j).Power / 1000)

                            ErP2015_T_Line.Points.AddXY(m_TestInfoData_Density(i).TestData(j).AirFlow, ErP2015_T)
                            If MaxEffLine < ErP2015_T Then
                                MaxEffLine = ErP2015_T
                            End If
                            ErP2020_T = ErP2020_CentrBH_BD(m_TestInfoData_Density(i).TestData(j).Power / 1000)

                            ErP2020_T_Line.Points.AddXY(m_TestInfoData_Density(i).TestData(j).AirFlow, ErP2020_T)
                            If MaxTotalE < ErP2020_T Then
                                MaxTotalE = ErP2020_T
                            End If


                        Next

                    End If


                ElseIf m_FanInfo.BaseInfo.ProductType = ProductTypeID.MX Then

                    For j = 0 To Total_Count - 1

                        Me.Chart_Eff_T.Series(m_TestInfoData_Density(i).TestInfo.TestID).Points.AddXY(m_TestInfoData_Density(i).TestData(j).AirFlow, FanEffCalc(m_TestInfoData_Density(i).TestData(j).AirFlow, m_TestInfoData_Density(i).TestData(j).TotalPressure, m_TestInfoData_Density(i).TestData(j).Power))


                        ErP2015_T = ErP2015_Diagonal_BD(m_TestInfoData_Density(i).TestData(j).Power / 1000)
                        ErP2015_T_Line.Points.AddXY(m_TestInfoData_Density(i).TestData(j).AirFlow, ErP2015_T)

                        If MaxEffLine < ErP2015_T Then
                            MaxEffLine = ErP2015_T
                        End If

                        ErP2020_T = ErP2020_Diagonal_BD(m_TestInfoData_Density(i).TestData(j).Power / 1000)
                        ErP2020_T_Line.Points.AddXY(m_TestInfoData_Density(i).TestData(j).AirFlow, ErP2020_T)

                        If MaxTotalE < ErP2020_T Then
                            MaxTotalE = ErP2020_T
                        End If

                    Next
                End If


                ' These return the largest and smallest air flow of this test only.
                ' ChartAreaAxisSet is called again for each test that has data, and the Y range is
                ' always 0 to 99.
                GetDataMax_AirFlow(m_TestInfoData_Density(i).TestData, TestData_MaxRef, TestData_MaxAirFlow)
                GetDataMin_AirFlow(m_TestInfoData_Density(i).TestData, TestData_MinRef, TestData_MinAirFlow)

                ' With auto-adjust unchecked the X axis starts at zero. With it checked the X axis
                ' starts at the test's smallest air flow.
                If CheckBox_AutojustX.Checked = False Then
                    ChartAreaAxisSet(m_ChartArea_Eff_T, 0, 0, TestData_MaxAirFlow, 99)
                Else
                    ChartAreaAxisSet(m_ChartArea_Eff_T, TestData_MinAirFlow, 0, TestData_MaxAirFlow, 99)
                End If

            End If

        Next

        '获取
        Dim MaxEff_T As Class_MZProduct.TestData
        MaxEff_T = New Class_MZProduct.TestData
        ' Only test 0 is searched for the best efficiency point, so at least one test must exist.
        ' LevelEff receives the efficiency and MaxEff_T is filled with that point's row.
        LevelEff = GetMaxEffDP(m_TestInfoData_Density(0).TestData, 1, MaxEff_T)


        '获取Erp的目标值
        If m_FanInfo.BaseInfo.ProductType = ProductTypeID.TT Then
            '计算目标Erp值
            ErP2015_T = ErP2015_Axial_BD(MaxEff_T.Power / 1000)
            ' The targets shown in the labels come from the power at the best point.
            ErP2020_T = ErP2020_Axial_BD(MaxEff_T.Power / 1000)
        ElseIf m_FanInfo.BaseInfo.Wheeltype = WheelTypeID.CX Or m_FanInfo.BaseInfo.ProductType = ProductTypeID.CXTJ Then
            '计算目标Erp值
            ErP2015_T = ErP2015_CentrF_BD(MaxEff_T.Power / 1000)
            ' This chain is not the same as the one in the loop. Here CX or CXTJ selects the
            ' CentrF pair, and CB or CBT leads on to the CBT/TBT split. If no branch matches, the
            ' two variables keep the last values set in the loop, or 0 if no point was processed.
            ErP2020_T = ErP2020_CentrF_BD(MaxEff_T.Power / 1000)
        ElseIf m_FanInfo.BaseInfo.Wheeltype = WheelTypeID.CB Or m_FanInfo.BaseInfo.ProductType = ProductTypeID.CBT Then

            If m_FanInfo.BaseInfo.ProductType = ProductTypeID.CBT Or m_FanInfo.BaseInfo.ProductType = ProductTypeID.TBT Then
                ErP2015_T = ErP2015_CentrB_AC(MaxEff_T.Power / 1000)
                ErP2020_T = ErP2020_CentrB_AC(MaxEff_T.Power / 1000)
            Else
                ErP2015_T = ErP2015_CentrBH_BD(MaxEff_T.Power / 1000)
                ErP2020_T = ErP2020_CentrBH_BD(MaxEff_T.Power / 1000)
            End If

        ElseIf m_FanInfo.BaseInfo.ProductType = ProductTypeID.MX Then
            '计算目标Erp值
            ErP2015_T = ErP2015_Diagonal_BD(MaxEff_T.Power / 1000)
            ErP2020_T = ErP2020_Diagonal_BD(MaxEff_T.Power / 1000)
        End If


        ' FormatNumber rounds to two decimals, so 58.456 is shown as "58.46%".
        Me.Label_ErP2015_T.Text = "ErP2015 target=" + FormatNumber(ErP2015_T, 2) + "%"
        Me.Label_ErP2020_T.Text = "ErP2020 target=" + FormatNumber(ErP2020_T, 2) + "%"

        ' LevelEff and the best point's values are shown with CStr and are not rounded.
        Me.Label_MaxEff_T.Text = "ηmax.=" + CStr(LevelEff) + "%" + "(" + CStr(MaxEff_T.AirFlow) + "m³/h@" + CStr(MaxEff_T.TotalPressure) + "Pa)"

    End Sub


    Private Sub AddProductCurve_Acoustic_In()

        Dim i As Integer
        Dim PointsCount As Integer
        Dim MaxAcoustic As Integer
        Dim MinAcoustic As Integer
        Dim TestData_MaxAirFlow As Integer
        Dim TestData_MinAirFlow As Integer
        Dim Name As String

        ' All the range values start at 0. They are filled again for each test inside the loop.
        MaxAcoustic = 0
        MinAcoustic = 0
        TestData_MaxAirFlow = 0
        TestData_MinAirFlow = 0

        ' The series are cleared here, unlike in AddProductCurve_Eff_T, so this chart can be
        ' redrawn without name clashes.
        Chart_AcousticCurve.Series.Clear()
        Chart_AcousticCurve.Titles.Clear()
        Dim Title_Power As New Title("Power")

        ' m_NoiseType = 1 selects the LwA_In data, its title and its axis text. Any other value
        ' selects LpA_In.
        If m_NoiseType = 1 Then
            Title_Power.Text = LangConv("Form_Curve", "1158", "") '总声功率
        Else
            Title_Power.Text = LangConv("Form_Curve", "1158A", "") '总声压曲线
        End If

        Title_Power.Font = New System.Drawing.Font("微软雅黑", 12)
        Title_Power.ForeColor = Color.HotPink
        Chart_AcousticCurve.Titles.Add(Title_Power)

        If m_NoiseType = 1 Then
            m_ChartArea_Acoustic.AxisY.Title = LangConv("Form_Curve", "1156", "") + "[dBA]"
            Name = LangConv("Form_Curve", "1159", "") '噪声曲线
            ' Availability is judged only by the first value of test 0. If that value is zero, the
            ' title is marked and the method returns before adding any series, including the
            ' work-point series.
            If m_FanTestData_density(0).LwA_In(0) = 0 Then
                Title_Power.Text = Title_Power.Text + "(Not available)"
                Exit Sub
            End If

        Else
            m_ChartArea_Acoustic.AxisY.Title = LangConv("Form_Curve", "1156A", "") + "[dBA]"
            Name = LangConv("Form_Curve", "1159A", "") '噪声曲线
            If m_FanTestData_density(0).LpA_In(0) = 0 Then
                Title_Power.Text = Title_Power.Text + "(Not available)"
                Exit Sub
            End If
        End If


        Chart_AcousticCurve.Series.Add(m_WorkPoint_Acoustic)

        ReDim m_Acoustic_Curve(0 To m_TestInfoCount - 1)

        For i = 0 To m_TestInfoCount - 1

            ' The point count comes from m_TestInfoData_Density(i), but the plotted values are
            ' read from m_FanTestData_density(i). Both arrays must hold the same tests in the same
            ' order, with at least this many values each.
            PointsCount = m_TestInfoData_Density(i).TestData.Length
            If PointsCount <> 0 Then

                m_Acoustic_Curve(i) = New Series(m_TestInfoData_Density(i).TestInfo.TestID)
                SetCurveLengend(m_Acoustic_Curve(i), m_FanInfo.BaseInfo.Motortype, m_TestInfoData_Density(i).TestInfo)

                m_Acoustic_Curve(i).BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Solid
                m_Acoustic_Curve(i).ChartType = DataVisualization.Charting.SeriesChartType.Spline
                m_Acoustic_Curve(i).BorderWidth = 1
                m_Acoustic_Curve(i).Color = LineColorSet(i Mod 8)
                m_Acoustic_Curve(i).XValueType = DataVisualization.Charting.ChartValueType.UInt32
                m_Acoustic_Curve(i).IsValueShownAsLabel = False
                m_Acoustic_Curve(i).MarkerStyle = DataVisualization.Charting.MarkerStyle.Square + ((i + 1) Mod 9)
                m_Acoustic_Curve(i).MarkerSize = 4

                m_Acoustic_Curve(i).IsVisibleInLegend = CheckBox_Power_EFFLengend.Checked

                Chart_AcousticCurve.Series.Add(m_Acoustic_Curve(i))

                ' The series is looked up again by its test ID name, which reaches the same object
                ' just added.
                Chart_AcousticCurve.Series(m_TestInfoData_Density(i).TestInfo.TestID).IsValueShownAsLabel = False
                Chart_AcousticCurve.Series(m_TestInfoData_Density(i).TestInfo.TestID).ToolTip = LangConv("Form_Curve", "1122", "") + "#VALX m³/h\n" + Name + "#VALY dBA"
                Chart_AcousticCurve.Series(m_TestInfoData_Density(i).TestInfo.TestID).LabelForeColor = Color.Blue

                '获取系列的最大最小值
                GetTestDataMax(m_TestInfoData_Density(i).TestData, "AirFlow", TestData_MaxAirFlow)
                If m_NoiseType = 1 Then
                    ' CInt rounds to the nearest whole number, and a half goes to the even
                    ' neighbour, so 84.5 becomes 84.
                    MaxAcoustic = CInt(GetMaxInArray(m_FanTestData_density(i).LwA_In))
                    MinAcoustic = CInt(GetMinInArray(m_FanTestData_density(i).LwA_In))
                Else
                    MaxAcoustic = CInt(GetMaxInArray(m_FanTestData_density(i).LpA_In))
                    MinAcoustic = CInt(GetMinInArray(m_FanTestData_density(i).LpA_In))

                End If

                ' The air-flow limits come from TestData through the named field "AirFlow". The
                ' noise limits come from the LwA_In or LpA_In arrays.
                GetTestDataMin(m_TestInfoData_Density(i).TestData, "AirFlow", TestData_MinAirFlow)

                If CheckBox_AutojustX.Checked = False Then
                    ChartAreaAxisSet(m_ChartArea_Acoustic, 0, MinAcoustic, TestData_MaxAirFlow, MaxAcoustic)
                Else
                    ChartAreaAxisSet(m_ChartArea_Acoustic, TestData_MinAirFlow, MinAcoustic, TestData_MaxAirFlow, MaxAcoustic)
                End If
                ' The Y minimum is moved to a multiple of 10 below the lowest noise value, between
                ' 5 and 15 dB below it. For example, 67 gives CInt(6.7) = 7, so 60, and 64 gives
                ' CInt(6.4) = 6, so 50. If the lowest value is 0 or less, the minimum set by
                ' ChartAreaAxisSet is kept.
                If MinAcoustic > 0 Then
                    m_ChartArea_Acoustic.AxisY.Minimum = CInt(MinAcoustic / 10) * 10 - 10
                End If
                ' Grid steps of 10 dB match the rounded minimum above.
                m_ChartArea_Acoustic.AxisY.Interval = 10


                ' The values are rounded to one decimal place before plotting, so the tooltip's
                ' #VALY shows one decimal.
                For j As Integer = 0 To PointsCount - 1

                    If m_NoiseType = 1 Then
                        Me.Chart_AcousticCurve.Series(m_TestInfoData_Density(i).TestInfo.TestID).Points.AddXY(m_FanTestData_density(i).Airflow(j), Math.Round(m_FanTestData_density(i).LwA_In(j), 1))
                    Else
                        Me.Chart_AcousticCurve.Series(m_TestInfoData_Density(i).TestInfo.TestID).Points.AddXY(m_FanTestData_density(i).Airflow(j), Math.Round(m_FanTestData_density(i).LpA_In(j), 1))

                    End If

                Next


            End If

        Next



    End Sub

End Class
