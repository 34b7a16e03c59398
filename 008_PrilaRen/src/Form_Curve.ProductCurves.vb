' Builds the form's three product-curve charts from the test records in m_TestInfoData_Density:
' static pressure against airflow, power against airflow, and static efficiency against airflow.
' Each routine walks the first m_TestInfoCount records and skips any record with no data rows. For
' each remaining test it creates one spline series named by its TestID, fills it point by point
' and sets the chart-area axes from that test's extremes. The airflow chart also carries shared
' overlay series, a peak-efficiency marker per test and secondary axes in CFM and inches of water.
' The efficiency routine adds hidden ErP2015 and ErP2020 target curves and writes summary labels
' taken from the first test record. Series names double as lookup keys, so each TestID has to be
' distinct within one chart.
Imports PrilaRen.Class_MZProduct
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class Form_Curve
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the airflow chart from scratch. Series and titles are cleared first so a repeated
    ''' call does not stack a second copy of every series, which the chart keys by name.
    ''' </summary>
    Private Sub AddProductCurve_AirFlow()
        Dim i_temp As Integer, i_Row1 As Integer
        Dim d_temp As Double
        ' Receives the peak-efficiency row from GetMaxEffDP on each pass; it is reused across
        ' tests, so only its values from the current call matter.
        Dim tempData As TestData = New TestData
        ' Filled per test by GetDataMax_AirFlow and GetDataMin_AirFlow; X is airflow and Y is
        ' static pressure.
        Dim i_MaxY As Integer, i_MaxX As Integer, i_MinY As Integer, i_MinX As Integer

        Chart_AirFlow.Series.Clear()
        Chart_AirFlow.Titles.Clear()
        InitialCrossLine()

        Dim Title_AirFlow As New DataVisualization.Charting.Title("airflow") '曲线图标题
        ' The title joins two localized strings with the current m_AirDensity, so a density of 1.2
        ' ends the title with "=1.2kg/m³)".
        Title_AirFlow.Text = LangConv("Form_Curve", "1120", "") & "(" & LangConv("Form_Curve", "1120A", "") & "=" & m_AirDensity & "kg/m³)"
        Title_AirFlow.Font = New System.Drawing.Font("微软雅黑", 16)
        Title_AirFlow.ForeColor = Color.HotPink
        Chart_AirFlow.Titles.Add(Title_AirFlow)

        ' The shared overlay series go in before the test curves, so they are present even when no
        ' test has data; they are reused objects re-added after the Clear above.
        Chart_AirFlow.Series.Add(m_PipeCurve) '风压-流量图添加管路曲线
        Chart_AirFlow.Series.Add(m_WorkPoint_Airflow) '风压-流量图添加工作点       
        Chart_AirFlow.Series.Add(m_RangeBox) '风压-流量图添加工作点选型范围
        Chart_AirFlow.Series.Add(m_CalcCurve) '风压-流量图添加计算曲线

        ' One slot per test record; slots for tests without rows stay Nothing, so any code reading
        ' these arrays must allow for that. m_Airflow_Curve_Calc is only sized here, not filled.
        ReDim m_Airflow_Curve(m_TestInfoCount - 1)
        ReDim m_Airflow_Curve_Calc(m_TestInfoCount - 1)

        For i_temp = 0 To m_TestInfoCount - 1
            i_Row1 = m_TestInfoData_Density(i_temp).TestData.Length
            ' A test with zero rows gets no curve, no axis update and no peak-efficiency marker.
            If i_Row1 = 0 Then Continue For
            ' The series name is the TestID, and the lines below look the series up again by that
            ' name.
            m_Airflow_Curve(i_temp) = New DataVisualization.Charting.Series(m_TestInfoData_Density(i_temp).TestInfo.TestID)
            SetCurveLengend(m_Airflow_Curve(i_temp), m_FanInfo.BaseInfo.Motortype, m_TestInfoData_Density(i_temp).TestInfo)
            m_Airflow_Curve(i_temp).BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Solid
            m_Airflow_Curve(i_temp).ChartType = DataVisualization.Charting.SeriesChartType.Spline '设置图线为光滑曲线
            m_Airflow_Curve(i_temp).BorderWidth = 1
            ' Colour and marker both cycle on i_temp Mod 8: test 9 reuses test 1's colour and gets
            ' MarkerStyle 2 + 1 = 3. Marker styles run from 2 to 9, so None and Square are never
            ' used.
            m_Airflow_Curve(i_temp).Color = LineColorSet(i_temp Mod 8)
            m_Airflow_Curve(i_temp).XValueType = DataVisualization.Charting.ChartValueType.UInt32
            m_Airflow_Curve(i_temp).IsValueShownAsLabel = False
            m_Airflow_Curve(i_temp).MarkerStyle = 2 + (i_temp Mod 8)
            m_Airflow_Curve(i_temp).MarkerSize = 6
            m_Airflow_Curve(i_temp).IsVisibleInLegend = True  '图例可见性
            Chart_AirFlow.Series.Add(m_Airflow_Curve(i_temp)) '图形增加曲线
            Chart_AirFlow.Series(m_TestInfoData_Density(i_temp).TestInfo.TestID).IsVisibleInLegend = True
            Chart_AirFlow.Series(m_TestInfoData_Density(i_temp).TestInfo.TestID).IsValueShownAsLabel = False
            ' #VALX and #VALY are chart keywords replaced by the point's airflow in m³/h and
            ' static pressure in Pa when the tooltip is shown.
            Chart_AirFlow.Series(m_TestInfoData_Density(i_temp).TestInfo.TestID).ToolTip = LangConv("Form_Curve", "1122", "") & "#VALX m³/h\n" & LangConv("Form_Curve", "1123", "") & "#VALY Pa"
            Chart_AirFlow.Series(m_TestInfoData_Density(i_temp).TestInfo.TestID).LabelForeColor = Color.Blue

            ' Only this test's data is measured here, so every call to ChartAreaAxisSet below is
            ' passed one test's range.
            GetDataMax_AirFlow(m_TestInfoData_Density(i_temp).TestData, i_MaxY, i_MaxX)
            GetDataMin_AirFlow(m_TestInfoData_Density(i_temp).TestData, i_MinY, i_MinX)
            ' With auto-adjust unchecked the X axis starts at 0; with it checked, X starts at this
            ' test's smallest airflow. Y always starts at 0.
            If Me.CheckBox_AutojustX.Checked = False Then
                ChartAreaAxisSet(m_ChartArea_Airflow, 0, 0, i_MaxX, i_MaxY)
            Else
                ChartAreaAxisSet(m_ChartArea_Airflow, i_MinX, 0, i_MaxX, i_MaxY)
            End If

            ' The secondary axes mirror the primary ones in CFM and inches of water. They must
            ' follow ChartAreaAxisSet, or they would convert the previous range. The X2 interval
            ' is derived from the converted maximum so that its ticks suit the CFM scale.
            m_ChartArea_Airflow.AxisX2.Maximum = M3HtoCFM(m_ChartArea_Airflow.AxisX.Maximum)
            m_ChartArea_Airflow.AxisY2.Maximum = PAtoInchH2O(m_ChartArea_Airflow.AxisY.Maximum)
            m_ChartArea_Airflow.AxisX2.Minimum = M3HtoCFM(m_ChartArea_Airflow.AxisX.Minimum)
            m_ChartArea_Airflow.AxisY2.Minimum = PAtoInchH2O(m_ChartArea_Airflow.AxisY.Minimum)
            m_ChartArea_Airflow.AxisX2.Interval = MatchAxisInterval(m_ChartArea_Airflow.AxisX2.Maximum)

            ' m_AxisXMin only ever moves down. Starting from 5000, tests with minimum airflows
            ' 2700 and then 1500 leave it at 2000 and then 1000.
            If m_AxisXMin > i_MinX Then
                ' This rounds down to a multiple of 1000: 2300 or 2700 give 2000, and exact
                ' multiples such as 3000 or 4000 stay as they are.
                m_AxisXMin = CInt(Math.Floor(i_MinX / 1000)) * 1000 '将坐标调整到1000的倍数
            End If
            ' One point per row in row order, airflow as X and static pressure as Y; the spline is
            ' drawn through the points in that order.
            For j As Integer = 0 To i_Row1 - 1 '获取所有行
                m_Airflow_Curve(i_temp).Points.AddXY(m_TestInfoData_Density(i_temp).TestData(j).AirFlow, m_TestInfoData_Density(i_temp).TestData(j).StPressure)
            Next

            ' The marker gets its own series named TestID & "_MaxEff" so that it cannot clash with
            ' the curve's name.
            Dim Temp_m_MaxEffCurve As Series = New Series(m_TestInfoData_Density(i_temp).TestInfo.TestID & "_MaxEff")
            ' GetMaxEffDP writes the peak-efficiency row into tempData; the marker is placed at
            ' that row's airflow and static pressure.
            d_temp = GetMaxEffDP(m_TestInfoData_Density(i_temp).TestData, 0, tempData)
            SetMaxEff(Temp_m_MaxEffCurve, tempData.AirFlow, tempData.StPressure) '设置点
            Chart_AirFlow.Series.Add(Temp_m_MaxEffCurve) '增加标记点到风压流量曲线
        Next
        ' Runs only when the main window has the airflow option checked and static pressure
        ' selected. The duty point is read from this form's text boxes with Val, which takes the
        ' leading number and gives 0 for non-numeric text.
        If g_MainWin.CheckBox_AirFlow.Checked And g_MainWin.RadioButton_Static.Checked Then '如果输入了风量和静压条件，则获得该点管网曲线的静压
            ' AC motors get a pipe curve through the duty point and have the calculated curve
            ' hidden from the legend; any other motor type goes through AddCalcCurve instead.
            If m_FanInfo.BaseInfo.Motortype = "AC" Then
                Dim temp_airpressure As Class_Function.TechParas
                temp_airpressure.AirFlow = Val(TextBox_Airflow.Text)
                temp_airpressure.StPressure = Val(TextBox_StPressure.Text)
                SetPipeCurveAndDP_AC(temp_airpressure)
                m_CalcCurve.IsVisibleInLegend = False
            Else
                AddCalcCurve(Val(TextBox_Airflow.Text), Val(TextBox_StPressure.Text)) '增加计算点及找到运行曲线的最高转速对应的风量静压曲线
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the power chart with the same per-test pattern. There is no cross-line reset, no
    ''' secondary axis and no peak-efficiency marker.
    ''' </summary>
    Private Sub AddProductCurve_Power()
        Dim i_Row1 As Integer, i_temp As Integer

        Chart_Power.Series.Clear()
        Chart_Power.Titles.Clear()
        Dim Title_Power As New DataVisualization.Charting.Title("Power") '功率曲线图标题
        Title_Power.Text = LangConv("Form_Curve", "1124", "")
        Title_Power.Font = New System.Drawing.Font("微软雅黑", 12)
        Title_Power.ForeColor = Color.HotPink
        Chart_Power.Titles.Add(Title_Power)
        ' The work-point series is the only overlay on this chart.
        Chart_Power.Series.Add(m_WorkPoint_Power) '功率图添加工作点       

        Dim i_MaxY As Integer, i_MaxX As Integer, i_MinY As Integer, i_MinX As Integer
        ' As with the airflow curves, the slots for tests without rows stay Nothing.
        ReDim m_Power_Curve(m_TestInfoCount - 1)
        For i_temp = 0 To m_TestInfoCount - 1
            i_Row1 = m_TestInfoData_Density(i_temp).TestData.Length
            If i_Row1 = 0 Then Continue For
            m_Power_Curve(i_temp) = New Series(m_TestInfoData_Density(i_temp).TestInfo.TestID)
            SetCurveLengend(m_Power_Curve(i_temp), m_FanInfo.BaseInfo.Motortype, m_TestInfoData_Density(i_temp).TestInfo)
            m_Power_Curve(i_temp).BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Solid
            m_Power_Curve(i_temp).ChartType = DataVisualization.Charting.SeriesChartType.Spline '设置图线为光滑曲线
            m_Power_Curve(i_temp).BorderWidth = 1
            m_Power_Curve(i_temp).Color = LineColorSet(i_temp Mod 8)
            m_Power_Curve(i_temp).XValueType = DataVisualization.Charting.ChartValueType.UInt32
            m_Power_Curve(i_temp).IsValueShownAsLabel = False
            m_Power_Curve(i_temp).MarkerStyle = 2 + (i_temp Mod 8)
            m_Power_Curve(i_temp).MarkerSize = 4
            ' Legend visibility follows the same checkbox that controls the efficiency curves'
            ' legend.
            m_Power_Curve(i_temp).IsVisibleInLegend = CheckBox_Power_EFFLengend.Checked
            Chart_Power.Series.Add(m_Power_Curve(i_temp)) '图形增加曲线
            Chart_Power.Series(m_TestInfoData_Density(i_temp).TestInfo.TestID).IsValueShownAsLabel = False '设置显示数据标签
            Chart_Power.Series(m_TestInfoData_Density(i_temp).TestInfo.TestID).ToolTip = LangConv("Form_Curve", "1122", "") & "#VALX m³/h\n" & LangConv("Form_Curve", "1125", "") & "#VALY W"
            Chart_Power.Series(m_TestInfoData_Density(i_temp).TestInfo.TestID).LabelForeColor = Color.Blue

            ' The Y extremes here come from the power getters; X is still airflow.
            GetDataMax_Power(m_TestInfoData_Density(i_temp).TestData, i_MaxY, i_MaxX)
            GetDataMin_Power(m_TestInfoData_Density(i_temp).TestData, i_MinY, i_MinX)
            If Me.CheckBox_AutojustX.Checked = False Then
                ChartAreaAxisSet(m_ChartArea_Power, 0, 0, i_MaxX, i_MaxY)
            Else
                ChartAreaAxisSet(m_ChartArea_Power, i_MinX, 0, i_MaxX, i_MaxY)
            End If

            For j As Integer = 0 To i_Row1 - 1 '获取所有行
                ' The lookup by TestID reaches the same series as m_Power_Curve(i_temp), since
                ' that name was just added.
                Chart_Power.Series(m_TestInfoData_Density(i_temp).TestInfo.TestID).Points.AddXY(m_TestInfoData_Density(i_temp).TestData(j).AirFlow, m_TestInfoData_Density(i_temp).TestData(j).Power)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Builds the static-efficiency chart. Unlike the other two routines, it clears only the
    ''' titles, not the series, before adding the work-point series.
    ''' </summary>
    Private Sub AddProductCurve_Eff_S()
        Dim d_MaxEffAirVam As Double, d_MaxEffpa As Double, d_Max As Double, d_Erp2015 As Double, d_Erp2020 As Double
        Dim maxEffmax As Double, Erp2015max As Double, Erp2020max As Double
        Dim i_Row1 As Integer, i_temp As Integer, i_MaxY As Integer
        ' Start at 0 so that the first positive efficiency replaces them.
        maxEffmax = 0
        Erp2015max = 0
        Erp2020max = 0

        Chart_Eff_S.Titles.Clear()
        Dim Title_Eff As New DataVisualization.Charting.Title("Eff") '全压效率曲线图标题
        Title_Eff.Text = LangConv("Form_Curve", "1133", "")
        Title_Eff.Font = New System.Drawing.Font("微软雅黑", 12)
        Title_Eff.ForeColor = Color.HotPink
        Chart_Eff_S.Titles.Add(Title_Eff)
        Chart_Eff_S.Series.Add(m_WorkPoint_Eff_S) '全压效率图添加工作点       

        Dim d_tempMax As Double, d_tempMin As Double, d_XeffMin As Double
        ReDim m_Eff_S_Curve(m_TestInfoCount - 1)
        For i_temp = 0 To m_TestInfoCount - 1
            i_Row1 = m_TestInfoData_Density(i_temp).TestData.Length
            If i_Row1 = 0 Then Continue For
            '创建ErP2015曲线对象
            Dim m_Eff_S_ErP2015_Curve As Series = New Series(m_TestInfoData_Density(i_temp).TestInfo.TestID & "ErP2015_S")
            ' ReDim Preserve to i_temp grows the array to i_temp + 1 entries and keeps earlier
            ' names; a skipped test leaves its slot Nothing.
            ReDim Preserve m_ErP2015_S(i_temp) '扩展ErP2015效率曲线的数组.
            m_ErP2015_S(i_temp) = m_TestInfoData_Density(i_temp).TestInfo.TestID & "ErP2015_S"
            m_Eff_S_ErP2015_Curve.LegendText = "ErP2015"
            m_Eff_S_ErP2015_Curve.BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Dot
            m_Eff_S_ErP2015_Curve.ChartType = DataVisualization.Charting.SeriesChartType.Spline '设置图线为光滑曲线
            m_Eff_S_ErP2015_Curve.BorderWidth = 2
            m_Eff_S_ErP2015_Curve.Color = Color.DarkTurquoise
            m_Eff_S_ErP2015_Curve.XValueType = DataVisualization.Charting.ChartValueType.UInt32
            m_Eff_S_ErP2015_Curve.IsValueShownAsLabel = False
            m_Eff_S_ErP2015_Curve.MarkerStyle = 2 + (i_temp Mod 8)
            m_Eff_S_ErP2015_Curve.MarkerSize = 1
            m_Eff_S_ErP2015_Curve.IsVisibleInLegend = True
            Chart_Eff_S.Series.Add(m_Eff_S_ErP2015_Curve) '图形增加曲线
            ' The target curve is added disabled: it is still filled with points below but stays
            ' hidden until Enabled is set to True.
            m_Eff_S_ErP2015_Curve.Enabled = False

            '创建ErP2020曲线对象
            Dim m_Eff_S_ErP2020_Curve As Series = New Series(m_TestInfoData_Density(i_temp).TestInfo.TestID & "ErP2020_S")
            ReDim Preserve m_ErP2020_S(i_temp) '扩展ErP2020效率曲线的数组.
            m_ErP2020_S(i_temp) = m_TestInfoData_Density(i_temp).TestInfo.TestID & "ErP2020_S"
            m_Eff_S_ErP2020_Curve.LegendText = "ErP2020"
            m_Eff_S_ErP2020_Curve.BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Dot
            m_Eff_S_ErP2020_Curve.ChartType = DataVisualization.Charting.SeriesChartType.Spline '设置图线为光滑曲线
            m_Eff_S_ErP2020_Curve.BorderWidth = 2
            m_Eff_S_ErP2020_Curve.Color = Color.HotPink
            m_Eff_S_ErP2020_Curve.XValueType = DataVisualization.Charting.ChartValueType.UInt32
            m_Eff_S_ErP2020_Curve.IsValueShownAsLabel = False
            m_Eff_S_ErP2020_Curve.MarkerStyle = 2 + (i_temp Mod 8)
            m_Eff_S_ErP2020_Curve.MarkerSize = 1
            m_Eff_S_ErP2020_Curve.IsVisibleInLegend = True
            Chart_Eff_S.Series.Add(m_Eff_S_ErP2020_Curve) '图形增加曲线
            m_Eff_S_ErP2020_Curve.Enabled = False


            m_Eff_S_Curve(i_temp) = New Series(m_TestInfoData_Density(i_temp).TestInfo.TestID)
            SetCurveLengend(m_Eff_S_Curve(i_temp), m_FanInfo.BaseInfo.Motortype, m_TestInfoData_Density(i_temp).TestInfo)
            m_Eff_S_Curve(i_temp).BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Solid
            m_Eff_S_Curve(i_temp).ChartType = DataVisualization.Charting.SeriesChartType.Spline '设置图线为光滑曲线
            m_Eff_S_Curve(i_temp).BorderWidth = 1
            m_Eff_S_Curve(i_temp).Color = LineColorSet(i_temp Mod 8)
            m_Eff_S_Curve(i_temp).XValueType = DataVisualization.Charting.ChartValueType.UInt32
            m_Eff_S_Curve(i_temp).IsValueShownAsLabel = False
            m_Eff_S_Curve(i_temp).MarkerStyle = 2 + (i_temp Mod 8)
            m_Eff_S_Curve(i_temp).MarkerSize = 4
            m_Eff_S_Curve(i_temp).IsVisibleInLegend = CheckBox_Power_EFFLengend.Checked
            m_Eff_S_Curve(i_temp).ToolTip = LangConv("Form_Curve", "1122", "") & "#VALX m³/h\n" & LangConv("Form_Curve", "1127", "") & "#VALY %"
            m_Eff_S_Curve(i_temp).LabelForeColor = Color.Blue
            Chart_Eff_S.Series.Add(m_Eff_S_Curve(i_temp)) '图形增加曲线
            For j As Integer = 0 To i_Row1 - 1 '获取所有行
                ' FanEffCalc computes efficiency from one row's airflow, static pressure and
                ' power; the tooltip presents the result as a percentage.
                d_Max = FanEffCalc(m_TestInfoData_Density(i_temp).TestData(j).AirFlow, m_TestInfoData_Density(i_temp).TestData(j).StPressure, m_TestInfoData_Density(i_temp).TestData(j).Power)
                Chart_Eff_S.Series(m_TestInfoData_Density(i_temp).TestInfo.TestID).Points.AddXY(m_TestInfoData_Density(i_temp).TestData(j).AirFlow, d_Max)
                ' The first matching branch wins, so TT is tested before the wheel-type checks.
                ' Power is divided by 1000 before it is passed, so 750 W becomes 0.75. If no
                ' branch matches, the ErP curves get no points and d_Erp2015 and d_Erp2020 keep
                ' their previous values.
                If m_FanInfo.BaseInfo.ProductType = ProductTypeID.TT Then
                    d_Erp2015 = ErP2015_Axial_AC(m_TestInfoData_Density(i_temp).TestData(j).Power / 1000)
                    m_Eff_S_ErP2015_Curve.Points.AddXY(m_TestInfoData_Density(i_temp).TestData(j).AirFlow, d_Erp2015)
                    d_Erp2020 = ErP2020_Axial_AC(m_TestInfoData_Density(i_temp).TestData(j).Power / 1000)
                    m_Eff_S_ErP2020_Curve.Points.AddXY(m_TestInfoData_Density(i_temp).TestData(j).AirFlow, d_Erp2020)
                ElseIf m_FanInfo.BaseInfo.Wheeltype = WheelTypeID.CX Or m_FanInfo.BaseInfo.ProductType = ProductTypeID.CXTJ Then
                    d_Erp2015 = ErP2015_CentrF_AC(m_TestInfoData_Density(i_temp).TestData(j).Power / 1000)
                    m_Eff_S_ErP2015_Curve.Points.AddXY(m_TestInfoData_Density(i_temp).TestData(j).AirFlow, d_Erp2015)
                    d_Erp2020 = ErP2020_CentrF_AC(m_TestInfoData_Density(i_temp).TestData(j).Power / 1000)
                    m_Eff_S_ErP2020_Curve.Points.AddXY(m_TestInfoData_Density(i_temp).TestData(j).AirFlow, d_Erp2020)
                ElseIf m_FanInfo.BaseInfo.Wheeltype = WheelTypeID.CB Or m_FanInfo.BaseInfo.ProductType = ProductTypeID.CBT Then
                    ' Within the CB branch, CBT and TBT use the CentrB formulas and every other
                    ' type uses CentrBH. TBT can only reach this point when the wheel type is CB.
                    If m_FanInfo.BaseInfo.ProductType = ProductTypeID.CBT Or m_FanInfo.BaseInfo.ProductType = ProductTypeID.TBT Then '蜗牛
                        d_Erp2015 = ErP2015_CentrB_AC(m_TestInfoData_Density(i_temp).TestData(j).Power / 1000)
                        m_Eff_S_ErP2015_Curve.Points.AddXY(m_TestInfoData_Density(i_temp).TestData(j).AirFlow, d_Erp2015)
                        d_Erp2020 = ErP2020_CentrB_AC(m_TestInfoData_Density(i_temp).TestData(j).Power / 1000)
                        m_Eff_S_ErP2020_Curve.Points.AddXY(m_TestInfoData_Density(i_temp).TestData(j).AirFlow, d_Erp2020)
                    Else
                        d_Erp2015 = ErP2015_CentrBH_AC(m_TestInfoData_Density(i_temp).TestData(j).Power / 1000)
                        m_Eff_S_ErP2015_Curve.Points.AddXY(m_TestInfoData_Density(i_temp).TestData(j).AirFlow, d_Erp2015)
                        d_Erp2020 = ErP2020_CentrBH_AC(m_TestInfoData_Density(i_temp).TestData(j).Power / 1000)
                        m_Eff_S_ErP2020_Curve.Points.AddXY(m_TestInfoData_Density(i_temp).TestData(j).AirFlow, d_Erp2020)
                    End If
                ElseIf m_FanInfo.BaseInfo.ProductType = ProductTypeID.MX Then
                    d_Erp2015 = ErP2015_Diagonal_AC(m_TestInfoData_Density(i_temp).TestData(j).Power / 1000)
                    m_Eff_S_ErP2015_Curve.Points.AddXY(m_TestInfoData_Density(i_temp).TestData(j).AirFlow, d_Erp2015)
                    ' Only the diagonal ErP2020 formula takes a second argument, fixed at 60.
                    d_Erp2020 = ErP2020_Diagonal_AC(m_TestInfoData_Density(i_temp).TestData(j).Power / 1000, 60)
                    m_Eff_S_ErP2020_Curve.Points.AddXY(m_TestInfoData_Density(i_temp).TestData(j).AirFlow, d_Erp2020)
                End If
                ' Tracks the highest efficiency seen on the first test record, together with its
                ' ErP targets, airflow and pressure.
                If i_temp = 0 Then '仅处理第一条曲线
                    If maxEffmax < d_Max Then
                        maxEffmax = d_Max
                        Erp2015max = d_Erp2015
                        Erp2020max = d_Erp2020
                        d_MaxEffAirVam = m_TestInfoData_Density(i_temp).TestData(j).AirFlow
                        d_MaxEffpa = m_TestInfoData_Density(i_temp).TestData(j).StPressure
                    End If
                End If
            Next
            ' Reuses the airflow extremes so that this chart's X range matches the airflow chart;
            ' i_MaxY and d_tempMin receive pressure values that are not used. Y is fixed at 0 to
            ' 99.
            GetDataMax_AirFlow(m_TestInfoData_Density(i_temp).TestData, i_MaxY, d_tempMax)
            GetDataMin_AirFlow(m_TestInfoData_Density(i_temp).TestData, d_tempMin, d_XeffMin)
            If Me.CheckBox_AutojustX.Checked = False Then
                ChartAreaAxisSet(m_ChartArea_Eff_S, 0, 0, d_tempMax, 99)
            Else
                ChartAreaAxisSet(m_ChartArea_Eff_S, d_XeffMin, 0, d_tempMax, 99)
            End If

        Next

        ' The summary labels always describe test record 0, whichever tests were plotted, so at
        ' least one test record must exist. The values from GetMaxEffDP replace those found in the
        ' loop.
        Dim t_tempdata As New TestData
        maxEffmax = GetMaxEffDP(m_TestInfoData_Density(0).TestData, 0, t_tempdata)
        d_MaxEffAirVam = t_tempdata.AirFlow
        d_MaxEffpa = t_tempdata.StPressure
        ' Same branch chain as in the loop, applied once to the power at the peak row. If no
        ' branch matches, the values from the last processed row remain.
        If m_FanInfo.BaseInfo.ProductType = ProductTypeID.TT Then
            d_Erp2015 = ErP2015_Axial_AC(t_tempdata.Power / 1000)
            d_Erp2020 = ErP2020_Axial_AC(t_tempdata.Power / 1000)
        ElseIf m_FanInfo.BaseInfo.Wheeltype = WheelTypeID.CX Or m_FanInfo.BaseInfo.ProductType = ProductTypeID.CXTJ Then
            d_Erp2015 = ErP2015_CentrF_AC(t_tempdata.Power / 1000)
            d_Erp2020 = ErP2020_CentrF_AC(t_tempdata.Power / 1000)
        ElseIf m_FanInfo.BaseInfo.Wheeltype = WheelTypeID.CB Or m_FanInfo.BaseInfo.ProductType = ProductTypeID.CBT Then
            If m_FanInfo.BaseInfo.ProductType = ProductTypeID.CBT Or m_FanInfo.BaseInfo.ProductType = ProductTypeID.TBT Then
                d_Erp2015 = ErP2015_CentrB_AC(t_tempdata.Power / 1000)
                d_Erp2020 = ErP2020_CentrB_AC(t_tempdata.Power / 1000)
            Else
                d_Erp2015 = ErP2015_CentrBH_AC(t_tempdata.Power / 1000)
                d_Erp2020 = ErP2020_CentrBH_AC(t_tempdata.Power / 1000)
            End If
        ElseIf m_FanInfo.BaseInfo.ProductType = ProductTypeID.MX Then
            d_Erp2015 = ErP2015_Diagonal_AC(t_tempdata.Power / 1000)
            d_Erp2020 = ErP2020_Diagonal_AC(t_tempdata.Power / 1000, 60)
        End If
        ' The ErP targets are shown with two decimals; the peak efficiency, airflow and pressure
        ' are shown exactly as they are stored.
        Label_ErP2015_S.Text = "ErP2015 target=" & (FormatNumber(d_Erp2015, 2) & "%")
        Label_ErP2020_S.Text = "ErP2020 target=" & (FormatNumber(d_Erp2020, 2) & "%")
        Label_MaxEff_S.Text = "ηmax.=" & (maxEffmax & "%(") & (d_MaxEffAirVam & "m³/h@") & (d_MaxEffpa & "Pa)")

    End Sub

End Class
