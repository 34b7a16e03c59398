' Draws four performance charts for the fan row at Index: pressure against airflow, input power,
' static efficiency and octave sound power. Each method reads the same Index from the parallel
' lists m_FanList (measured test curves, one entry per connection) and m_ResultFans (fan count,
' working-point results and total power). Each method clears its own chart and rebuilds every
' series, so the methods can be called in any order. The airflow and power charts start from test
' data adjusted to the density typed in TextBox_AirDensity, and combined curves come from
' CalcPerformanceData with the fan count. Working-point markers are sized by each point's share of
' total energy use, and the form-level series m_Airflow_DPClick and m_WorkPoint_Octave are rebuilt
' or re-added on each call.
Partial Public Class Form_FanGrid
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Draw airflow performance curve
    ''' </summary>
    Private Sub ShowAirFlowCurve(ByVal Index As Integer)
        Dim i As Integer = 0

        ' The title joins the second column of the result row with the raw density text, so it
        ' shows whatever the user typed, even text that Val later reads as 0.
        Chart_Airflow.Titles(0).Text = "Air performance (" & ListView_Result.Items(Index).SubItems(1).Text & " density:" & TextBox_AirDensity.Text & "kg/m³)"

        ' Clearing removes every series, including m_Airflow_DPClick from an earlier call, which
        ' is why that series is added again further down.
        Chart_Airflow.Series.Clear() '曲线

        ' i is the number of failed fans for the redundancy curve. Val turns empty or non-numeric
        ' text into 0, which skips that curve, and a value such as 2.6 is rounded to 3 when stored
        ' in the Integer.
        i = Val(TextBox_Redundant.Text)

        ' Series names use the test ID of the first test entry, and only entry 0 is drawn on this
        ' chart even when the fan has tests at several connections.
        Dim m_CurveOrigin As New System.Windows.Forms.DataVisualization.Charting.Series("One_Airflow" & m_FanList(Index).TestInfoData(0).TestInfo.TestID)
        Dim _CurveMulti As System.Windows.Forms.DataVisualization.Charting.Series = Nothing
        Dim _CurveMinus As System.Windows.Forms.DataVisualization.Charting.Series = Nothing

        m_CurveOrigin.LegendText = "1 fan +" & m_FanList(Index).TestInfoData(0).TestInfo.Connection & "V"
        m_CurveOrigin.BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Solid
        m_CurveOrigin.ChartType = DataVisualization.Charting.SeriesChartType.Spline
        m_CurveOrigin.BorderWidth = 1
        m_CurveOrigin.Color = Color.Blue
        m_CurveOrigin.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.UInt32
        m_CurveOrigin.IsValueShownAsLabel = False
        m_CurveOrigin.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.None
        m_CurveOrigin.MarkerSize = 1
        m_CurveOrigin.IsVisibleInLegend = True
        m_CurveOrigin.ToolTip = LangConv("Form_Curve", "1122", "") & "#VALX m³/h\n" & LangConv("Form_Curve", "1123", "") & "#VALY Pa"
        m_CurveOrigin.LabelForeColor = Color.Blue
        Chart_Airflow.Series.Add(m_CurveOrigin)

        Dim _CurveTestData() As Class_MZProduct.TestInfoData = Nothing

        ' Fills _CurveTestData with the test data adjusted to the typed density. Every pressure
        ' curve below is built from this adjusted data, not from the measured values.
        TestDataUpdateAsDensity(m_FanList(Index).TestInfoData, _CurveTestData, Val(TextBox_AirDensity.Text.Trim))

        ' The loop count comes from the measured test data, but the points are read from the
        ' density-adjusted array, so both must hold the same number of points.
        For k = 0 To m_FanList(Index).TestInfoData(0).TestData.Length - 1
            m_CurveOrigin.Points.AddXY(_CurveTestData(0).TestData(k).AirFlow, _CurveTestData(0).TestData(k).StPressure)
        Next

        ' The combined curve is drawn only for two or more fans; with FanCount 1 the chart shows
        ' just the one-fan curve and any redundancy curve.
        If m_ResultFans(Index).FanCount > 1 Then
            _CurveMulti = New System.Windows.Forms.DataVisualization.Charting.Series("Multi_Airflow" & m_FanList(Index).TestInfoData(0).TestInfo.TestID)

            _CurveMulti.LegendText = m_ResultFans(Index).FanCount & " fans +" & m_FanList(Index).TestInfoData(0).TestInfo.Connection & "V"
            _CurveMulti.BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Solid
            _CurveMulti.ChartType = DataVisualization.Charting.SeriesChartType.Spline
            _CurveMulti.BorderWidth = 1
            _CurveMulti.Color = Color.Black
            _CurveMulti.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.UInt32
            _CurveMulti.IsValueShownAsLabel = False
            _CurveMulti.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.None
            _CurveMulti.MarkerSize = 1
            _CurveMulti.IsVisibleInLegend = True
            _CurveMulti.ToolTip = LangConv("Form_Curve", "1122", "") & "#VALX m³/h\n" & LangConv("Form_Curve", "1123", "") & "#VALY Pa"
            _CurveMulti.LabelForeColor = Color.Black
            Chart_Airflow.Series.Add(_CurveMulti)

            Dim _CalcData() As Class_MZProduct.TestData = Nothing

            ' This curve is whatever CalcPerformanceData returns for the adjusted points and
            ' FanCount, and the length of that result sets the loop below.
            _CalcData = CalcPerformanceData(_CurveTestData(0).TestData, m_ResultFans(Index).FanCount)

            For k = 0 To _CalcData.Length - 1
                _CurveMulti.Points.AddXY(_CalcData(k).AirFlow, _CalcData(k).StPressure)
            Next
        End If

        ' The redundancy curve appears only when at least one failed fan is entered.
        If i > 0 Then
            _CurveMinus = New System.Windows.Forms.DataVisualization.Charting.Series("Redundant_Airflow" & m_FanList(Index).TestInfoData(0).TestInfo.TestID)

            _CurveMinus.LegendText = i & " fan failed +" & m_FanList(Index).TestInfoData(0).TestInfo.Connection & "V"
            _CurveMinus.BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Solid
            _CurveMinus.ChartType = DataVisualization.Charting.SeriesChartType.Spline
            _CurveMinus.BorderWidth = 1
            _CurveMinus.Color = Color.Red
            _CurveMinus.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.UInt32
            _CurveMinus.IsValueShownAsLabel = False
            _CurveMinus.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.None
            _CurveMinus.MarkerSize = 1
            _CurveMinus.IsVisibleInLegend = True
            _CurveMinus.ToolTip = LangConv("Form_Curve", "1122", "") & "#VALX m³/h\n" & LangConv("Form_Curve", "1123", "") & "#VALY Pa"
            _CurveMinus.LabelForeColor = Color.Red
            Chart_Airflow.Series.Add(_CurveMinus)

            Dim _CalcData() As Class_MZProduct.TestData = Nothing

            ' The fan count here is FanCount minus i; for example, 6 fans with 1 failed gives a
            ' curve for 5. The loop runs over the length of the adjusted test data but reads
            ' _CalcData, so that result must have at least as many points.
            _CalcData = CalcPerformanceData(_CurveTestData(0).TestData, m_ResultFans(Index).FanCount - i)

            For k = 0 To _CurveTestData(0).TestData.Length - 1
                _CurveMinus.Points.AddXY(_CalcData(k).AirFlow, _CalcData(k).StPressure)
            Next
        End If

        ' One marker series is made per entry of m_DPSet, but its values come from GridDPParas(j),
        ' so GridDPParas needs at least as many entries as m_DPSet.
        Dim i_line(m_DPSet.Length - 1) As System.Windows.Forms.DataVisualization.Charting.Series
        For j = 0 To m_DPSet.Length - 1
            i_line(j) = New System.Windows.Forms.DataVisualization.Charting.Series("WorkPoint_AirFlow" & j)
            i_line(j).BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Solid
            i_line(j).ChartType = DataVisualization.Charting.SeriesChartType.Spline
            i_line(j).BorderWidth = 1
            ' Colors repeat every eight working points, so the ninth point (j = 8) reuses the
            ' first color.
            i_line(j).Color = LineColorSet(j Mod 8)
            i_line(j).XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.UInt32
            i_line(j).IsValueShownAsLabel = False
            i_line(j).MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
            ' Marker size follows this point's share of total energy use. A share of 200 out of
            ' 1000 gives 0.2 * 30 = 6, while 100 out of 1000 gives 3, which is raised to the floor
            ' of 5. The cap of 30 applies only to a share above 1.
            i_line(j).MarkerSize = m_ResultFans(Index).GridDPParas(j).EConsumption / m_ResultFans(Index).TotalPower * 30
            If i_line(j).MarkerSize > 30 Then
                i_line(j).MarkerSize = 30
            ElseIf i_line(j).MarkerSize < 5 Then
                i_line(j).MarkerSize = 5
            End If
            i_line(j).IsVisibleInLegend = False
            i_line(j).Enabled = True
            ' The chart keywords make each marker show its own airflow and pressure beside it.
            i_line(j).Label = "#VALX m³/h@#VALY Pa"
            i_line(j).LabelForeColor = LineColorSet(j Mod 8)

            i_line(j).Points.AddXY(m_ResultFans(Index).GridDPParas(j).AirFlow, m_ResultFans(Index).GridDPParas(j).StPressure)

            Chart_Airflow.Series.Add(i_line(j))
        Next

        ' m_Airflow_DPClick is a form-level series that is restyled and re-added on every call. It
        ' is added with Enabled False, so its points stay hidden until Enabled is set.
        m_Airflow_DPClick.BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Solid
        m_Airflow_DPClick.ChartType = DataVisualization.Charting.SeriesChartType.Spline
        m_Airflow_DPClick.BorderWidth = 1
        m_Airflow_DPClick.Color = Color.Black
        m_Airflow_DPClick.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.UInt32
        m_Airflow_DPClick.IsValueShownAsLabel = False
        m_Airflow_DPClick.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Cross
        m_Airflow_DPClick.MarkerSize = 10
        m_Airflow_DPClick.IsVisibleInLegend = False
        m_Airflow_DPClick.Enabled = False
        m_Airflow_DPClick.Label = "#VALX m³/h@#VALY Pa"
        m_Airflow_DPClick.LabelForeColor = Color.Black
        Chart_Airflow.Series.Add(m_Airflow_DPClick)

        Dim pMaxValueX As Integer
        Dim pMaxValueY As Integer
        GetDataMax_AirFlow(_CurveTestData(0).TestData, pMaxValueX, pMaxValueY)

        ' Both maximums are zeroed before ChartAreaAxisSet runs, so no range from an earlier fan
        ' remains in the area.
        m_ChartArea_Airflow.AxisX.Maximum = 0.0#
        m_ChartArea_Airflow.AxisY.Maximum = 0.0#

        ' The pressure limit is the one-fan maximum times FanCount, while the airflow limit stays
        ' at the one-fan maximum.
        ChartAreaAxisSet(m_ChartArea_Airflow, 0.0, 0.0, pMaxValueY * m_ResultFans(Index).FanCount, pMaxValueX)

        ' The secondary axes repeat the primary maximums in converted units, so they must be set
        ' after ChartAreaAxisSet has fixed the AxisX and AxisY maximums.
        m_ChartArea_Airflow.AxisX2.Maximum = M3HtoCFM(m_ChartArea_Airflow.AxisX.Maximum)
        m_ChartArea_Airflow.AxisY2.Maximum = PAtoInchH2O(m_ChartArea_Airflow.AxisY.Maximum)
        m_ChartArea_Airflow.AxisX2.Minimum = 0 '20080705 为了保证GraLow和Airflow曲线网格一致
        m_ChartArea_Airflow.AxisY2.Minimum = 0 '20080705 为了保证GraLow和Airflow曲线网格一致
        ' Only the X2 interval is matched to its maximum; Y2 keeps its existing interval.
        m_ChartArea_Airflow.AxisX2.Interval = MatchAxisInterval(m_ChartArea_Airflow.AxisX2.Maximum)

        ' The legend lists the one-fan, combined and redundancy curves; working-point and click
        ' series are kept out of it.
        Chart_Airflow.Legends(0).Docking = DataVisualization.Charting.Docking.Right
        Chart_Airflow.Legends(0).DockedToChartArea = (m_ChartArea_Airflow.Name)

        Chart_Airflow.Legends(0).LegendStyle = System.Windows.Forms.DataVisualization.Charting.LegendStyle.Column

    End Sub

    ''' <summary>
    ''' 显示功率曲线
    ''' </summary>
    ''' <param name="Index">风机列表序号</param>
    Private Sub ShowPowerCurve(ByVal Index As Integer)
        ' One series and one computed data set are made per test entry, so each connection
        ' recorded for the fan gets its own curve, unlike the airflow chart, which draws only the
        ' first.
        Dim _CurveMulti(m_FanList(Index).TestInfoData.Length - 1) As System.Windows.Forms.DataVisualization.Charting.Series
        Dim _CalculateData(m_FanList(Index).TestInfoData.Length - 1) As Class_MZProduct.TestInfoData
        Dim pMaxValueX As Integer
        Dim pMaxValueY As Integer

        Dim _CurveTestData() As Class_MZProduct.TestInfoData = Nothing

        ' This is the same density adjustment as on the airflow chart, and the power values are
        ' read from this adjusted data.
        TestDataUpdateAsDensity(m_FanList(Index).TestInfoData, _CurveTestData, Val(TextBox_AirDensity.Text.Trim))

        Chart_Power.Series.Clear() '曲线

        For j = 0 To m_FanList(Index).TestInfoData.Length - 1
            _CurveMulti(j) = New System.Windows.Forms.DataVisualization.Charting.Series("Multi_Power" & m_FanList(Index).TestInfoData(j).TestInfo.TestID)

            _CurveMulti(j).LegendText = m_ResultFans(Index).FanCount & " fans +" & m_FanList(Index).TestInfoData(j).TestInfo.Connection & "V"
            _CurveMulti(j).BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Solid
            _CurveMulti(j).ChartType = DataVisualization.Charting.SeriesChartType.Spline
            _CurveMulti(j).BorderWidth = 1
            _CurveMulti(j).Color = Color.Black
            _CurveMulti(j).XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.UInt32
            _CurveMulti(j).IsValueShownAsLabel = False
            _CurveMulti(j).MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.None
            _CurveMulti(j).MarkerSize = 1
            ' The legend text is set but not displayed while IsVisibleInLegend is False.
            _CurveMulti(j).IsVisibleInLegend = False
            _CurveMulti(j).ToolTip = LangConv("Form_Curve", "1122", "") & "#VALX m³/h\n" & LangConv("Form_Curve", "1123", "") & "#VALY W"
            _CurveMulti(j).LabelForeColor = Color.Black
            Chart_Power.Series.Add(_CurveMulti(j))

            ' Fields are assigned straight onto array elements that were created without New. This
            ' works because TestInfoData is a value type, and each element starts with default
            ' fields.
            _CalculateData(j).TestInfo = m_FanList(Index).TestInfoData(j).TestInfo
            _CalculateData(j).TestData = CalcPerformanceData(_CurveTestData(j).TestData, m_ResultFans(Index).FanCount)

            For k = 0 To _CalculateData(j).TestData.Length - 1
                _CurveMulti(j).Points.AddXY(_CalculateData(j).TestData(k).AirFlow, _CalculateData(j).TestData(k).Power)
            Next
        Next

        Dim p_line(m_DPSet.Length - 1) As System.Windows.Forms.DataVisualization.Charting.Series
        For j = 0 To m_DPSet.Length - 1
            p_line(j) = New System.Windows.Forms.DataVisualization.Charting.Series("WorkPoint_Power" & j)
            p_line(j).BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Solid
            p_line(j).ChartType = DataVisualization.Charting.SeriesChartType.Spline
            p_line(j).BorderWidth = 1
            p_line(j).Color = LineColorSet(j Mod 8)
            p_line(j).XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.UInt32
            p_line(j).IsValueShownAsLabel = False
            p_line(j).MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
            ' Markers are sized by energy share as on the airflow chart, but scaled and capped at
            ' 20. A share of 0.5 gives 10, and a share of 0.1 gives 2, which is raised to 5.
            p_line(j).MarkerSize = m_ResultFans(Index).GridDPParas(j).EConsumption / m_ResultFans(Index).TotalPower * 20
            If p_line(j).MarkerSize > 20 Then
                p_line(j).MarkerSize = 20
            ElseIf p_line(j).MarkerSize < 5 Then
                p_line(j).MarkerSize = 5
            End If
            p_line(j).IsVisibleInLegend = False
            p_line(j).Enabled = True

            ' Each marker sits at the working point's airflow and stored input power.
            p_line(j).Points.AddXY(m_ResultFans(Index).GridDPParas(j).AirFlow, m_ResultFans(Index).GridDPParas(j).PowerInput)

            Chart_Power.Series.Add(p_line(j))
        Next

        ' Only the first connection's combined data sets the axis range for all curves on this
        ' chart.
        GetDataMax_Power(_CalculateData(0).TestData, pMaxValueX, pMaxValueY)
        m_ChartArea_Power.AxisX.Maximum = 0.0#
        m_ChartArea_Power.AxisY.Maximum = 0.0#

        ChartAreaAxisSet(m_ChartArea_Power, 0.0, 0.0, pMaxValueY, pMaxValueX)

        Chart_Power.Legends(0).Docking = DataVisualization.Charting.Docking.Right
        Chart_Power.Legends(0).DockedToChartArea = (m_ChartArea_Power.Name)

        Chart_Power.Legends(0).LegendStyle = System.Windows.Forms.DataVisualization.Charting.LegendStyle.Column

    End Sub

    ''' <summary>
    ''' 绘制风机效率曲线
    ''' </summary>
    ''' <param name="Index">风机列表序号</param>
    Private Sub ShowEffSCurve(ByVal Index As Integer)
        Dim _CurveMulti(m_FanList(Index).TestInfoData.Length - 1) As System.Windows.Forms.DataVisualization.Charting.Series
        Dim _CalculateData(m_FanList(Index).TestInfoData.Length - 1) As Class_MZProduct.TestInfoData
        Dim pMaxValueX As Integer, pMaxValueY As Integer

        Chart_Eff_S.Series.Clear() '曲线

        ' One black curve is drawn per test entry, each combined for FanCount fans, as on the
        ' power chart.
        For j = 0 To m_FanList(Index).TestInfoData.Length - 1
            _CurveMulti(j) = New System.Windows.Forms.DataVisualization.Charting.Series("Multi_Eff_S" & m_FanList(Index).TestInfoData(j).TestInfo.TestID)

            _CurveMulti(j).LegendText = m_ResultFans(Index).FanCount & " fans +" & m_FanList(Index).TestInfoData(j).TestInfo.Connection & "V"
            _CurveMulti(j).BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Solid
            _CurveMulti(j).ChartType = DataVisualization.Charting.SeriesChartType.Spline
            _CurveMulti(j).BorderWidth = 1
            _CurveMulti(j).Color = Color.Black
            _CurveMulti(j).XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.UInt32
            _CurveMulti(j).IsValueShownAsLabel = False
            _CurveMulti(j).MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.None
            _CurveMulti(j).MarkerSize = 1
            _CurveMulti(j).IsVisibleInLegend = False
            _CurveMulti(j).ToolTip = LangConv("Form_Curve", "1122", "") & "#VALX m³/h\n" & LangConv("Form_Curve", "1123", "") & "#VALY %"
            _CurveMulti(j).LabelForeColor = Color.Black
            Chart_Eff_S.Series.Add(_CurveMulti(j))

            _CalculateData(j).TestInfo = m_FanList(Index).TestInfoData(j).TestInfo
            ' Unlike the power chart, the efficiency curves are built from the measured test data,
            ' not from the density-adjusted values.
            _CalculateData(j).TestData = CalcPerformanceData(m_FanList(Index).TestInfoData(j).TestData, m_ResultFans(Index).FanCount)

            For k = 0 To _CalculateData(j).TestData.Length - 1
                ' Each point's Y value is FanEffCalc applied to that combined point's airflow,
                ' pressure and power, and its X value is the airflow.
                _CurveMulti(j).Points.AddXY(_CalculateData(j).TestData(k).AirFlow, FanEffCalc(_CalculateData(j).TestData(k).AirFlow, _CalculateData(j).TestData(k).StPressure, _CalculateData(j).TestData(k).Power))
            Next
        Next

        Dim Eff_S_line(m_DPSet.Length - 1) As System.Windows.Forms.DataVisualization.Charting.Series
        For j = 0 To m_DPSet.Length - 1
            Eff_S_line(j) = New System.Windows.Forms.DataVisualization.Charting.Series("WorkPoint_Eff_S" & j)
            Eff_S_line(j).BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Solid
            Eff_S_line(j).ChartType = DataVisualization.Charting.SeriesChartType.Spline
            Eff_S_line(j).BorderWidth = 1
            Eff_S_line(j).Color = LineColorSet(j Mod 8)
            Eff_S_line(j).XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.UInt32
            Eff_S_line(j).IsValueShownAsLabel = False
            Eff_S_line(j).MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
            ' Marker size is the energy share times 20, clamped to 5 through 20, the same as on
            ' the power chart.
            Eff_S_line(j).MarkerSize = m_ResultFans(Index).GridDPParas(j).EConsumption / m_ResultFans(Index).TotalPower * 20
            If Eff_S_line(j).MarkerSize > 20 Then
                Eff_S_line(j).MarkerSize = 20
            ElseIf Eff_S_line(j).MarkerSize < 5 Then
                Eff_S_line(j).MarkerSize = 5
            End If
            Eff_S_line(j).IsVisibleInLegend = False
            Eff_S_line(j).Enabled = True

            ' The marker's Y value is the stored Eff_S of the working point and is not recomputed
            ' with FanEffCalc.
            Eff_S_line(j).Points.AddXY(m_ResultFans(Index).GridDPParas(j).AirFlow, m_ResultFans(Index).GridDPParas(j).Eff_S)

            Chart_Eff_S.Series.Add(Eff_S_line(j))
        Next

        ' The output arguments are passed in the opposite order from the airflow chart. As a
        ' result, the fourth argument of ChartAreaAxisSet below gets the same second output that
        ' the airflow chart passes there, and 99 takes the place the airflow chart gives its first
        ' output.
        GetDataMax_AirFlow(_CalculateData(0).TestData, pMaxValueY, pMaxValueX)
        ' Only AxisX.Maximum is zeroed here; AxisY.Maximum keeps its earlier value when
        ' ChartAreaAxisSet runs.
        m_ChartArea_Eff_S.AxisX.Maximum = 0.0#

        ChartAreaAxisSet(m_ChartArea_Eff_S, 0.0, 0.0, pMaxValueX, 99)

        Chart_Eff_S.Legends(0).Docking = DataVisualization.Charting.Docking.Right
        Chart_Eff_S.Legends(0).DockedToChartArea = (m_ChartArea_Eff_S.Name)

        Chart_Eff_S.Legends(0).LegendStyle = System.Windows.Forms.DataVisualization.Charting.LegendStyle.Column

    End Sub


    ''' <summary>
    ''' 绘制噪声曲线
    ''' </summary>
    ''' <param name="Index">风机列表序号</param>
    Private Sub ShowOctave(ByVal Index As Integer)
        Dim i As Integer = 0
        Dim j As Integer = 0

        Chart_Octave.Series.Clear()

        ' The count comes from GridDPParas rather than m_DPSet, so every calculated working point
        ' gets a column series. With no points, ReDim to -1 leaves an empty array and nothing is
        ' drawn.
        i = m_ResultFans(Index).GridDPParas.Length

        ' m_WorkPoint_Octave is form-level, so after the call it holds the series now shown on
        ' Chart_Octave.
        ReDim m_WorkPoint_Octave(i - 1)
        For j = 0 To i - 1
            ' Series names are 1-based, so j = 0 becomes "Working Point 1", and the names appear
            ' in the legend.
            m_WorkPoint_Octave(j) = New System.Windows.Forms.DataVisualization.Charting.Series("Working Point " & j + 1)
            Chart_Octave.Series.Add(m_WorkPoint_Octave(j))

            m_WorkPoint_Octave(j).BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Solid
            m_WorkPoint_Octave(j).ChartType = DataVisualization.Charting.SeriesChartType.Column
            m_WorkPoint_Octave(j).BorderWidth = 1
            m_WorkPoint_Octave(j).Color = LineColorSet(j Mod 8)
            m_WorkPoint_Octave(j).XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.UInt32
            m_WorkPoint_Octave(j).IsValueShownAsLabel = False
            m_WorkPoint_Octave(j).IsVisibleInLegend = True
            m_WorkPoint_Octave(j).LabelForeColor = LineColorSet(j Mod 8)
            ' The later assignments win, so values are shown as labels and the label text is black
            ' rather than the series color.
            m_WorkPoint_Octave(j).IsValueShownAsLabel = True
            m_WorkPoint_Octave(j).LabelForeColor = Color.Black

            m_WorkPoint_Octave(j).Points.Clear()
            ' The X values are strings, so the chart treats them as categories in the order added:
            ' eight band columns labelled 63 through 8000, each read from the matching L_Octave
            ' field.
            m_WorkPoint_Octave(j).Points.AddXY("63", m_ResultFans(Index).GridDPParas(j).Octave_Lw_In.L_Octave.F63)
            m_WorkPoint_Octave(j).Points.AddXY("125", m_ResultFans(Index).GridDPParas(j).Octave_Lw_In.L_Octave.F125)
            m_WorkPoint_Octave(j).Points.AddXY("250", m_ResultFans(Index).GridDPParas(j).Octave_Lw_In.L_Octave.F250)
            m_WorkPoint_Octave(j).Points.AddXY("500", m_ResultFans(Index).GridDPParas(j).Octave_Lw_In.L_Octave.F500)
            m_WorkPoint_Octave(j).Points.AddXY("1000", m_ResultFans(Index).GridDPParas(j).Octave_Lw_In.L_Octave.F1000)
            m_WorkPoint_Octave(j).Points.AddXY("2000", m_ResultFans(Index).GridDPParas(j).Octave_Lw_In.L_Octave.F2000)
            m_WorkPoint_Octave(j).Points.AddXY("4000", m_ResultFans(Index).GridDPParas(j).Octave_Lw_In.L_Octave.F4000)
            m_WorkPoint_Octave(j).Points.AddXY("8000", m_ResultFans(Index).GridDPParas(j).Octave_Lw_In.L_Octave.F8000)
            ' The ninth column, labelled LwA, takes LA from the same Octave_Lw_In record.
            m_WorkPoint_Octave(j).Points.AddXY("LwA", m_ResultFans(Index).GridDPParas(j).Octave_Lw_In.LA)
        Next
    End Sub

End Class
