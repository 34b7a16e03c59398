' Rescales each fan test curve to a chosen air density, fits least-squares curves to the rescaled
' points and sets up the airflow and power charts that show them. TestDataUpdateAsDensity reads
' the raw records in m_TestInfoData and builds two scaled copies: per-point records in
' m_TestInfoData_Density and column arrays in m_FanTestData_density. TestDataProcessByLS reads
' those column arrays and fills the coefficient arrays m_A_Airflow, m_A_Power, m_A_TotalPressure
' and m_A_Current, so it must run after the density update. The two ChartInitial routines reset
' the chart areas, axes, legends and helper series without adding any data points.
Imports System.Math
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class Form_Curve
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the density-corrected data set from m_TestInfoData by scaling pressures, power and
    ''' current by density / 1.2. Airflow, speed and the sound levels are copied without scaling.
    ''' Calling it again discards the previous corrected arrays and rebuilds them from the raw
    ''' records.
    ''' </summary>
    Private Sub TestDataUpdateAsDensity(ByVal density As Double)
        Dim i, j, m As Integer

        ' One corrected record per raw curve, so the two arrays keep matching indexes.
        ReDim m_TestInfoData_Density(m_TestInfoData.Length - 1)
        For i = 0 To m_TestInfoData.Length - 1
            ' Each corrected record starts as a copy of its raw record, so every field this loop
            ' does not scale keeps its measured value.
            Class_Function.TestInfoDataCopy(m_TestInfoData(i), m_TestInfoData_Density(i))

            ' Scale factor example: with density 1.0 the factor is 1.0 / 1.2 ≈ 0.8333, so a static
            ' pressure of 300 becomes CInt(250.0) = 250 and a power of 150 becomes 125.
            For j = 0 To m_TestInfoData(i).TestData.Length - 1
                ' CInt rounds half to even. A scaled value of 2.5 becomes 2 and 3.5 becomes 4, so
                ' pressures and power can each shift by up to half a unit after scaling.
                m_TestInfoData_Density(i).TestData(j).StPressure = CInt(m_TestInfoData_Density(i).TestData(j).StPressure * (density / 1.2))
                m_TestInfoData_Density(i).TestData(j).DnPressure = CInt(m_TestInfoData(i).TestData(j).DnPressure * (density / 1.2))
                m_TestInfoData_Density(i).TestData(j).TotalPressure = CInt(m_TestInfoData(i).TestData(j).TotalPressure * (density / 1.2))
                m_TestInfoData_Density(i).TestData(j).Power = CInt(m_TestInfoData(i).TestData(j).Power * (density / 1.2))
                ' Current is scaled without CInt, so it keeps its fractional part.
                m_TestInfoData_Density(i).TestData(j).Current = m_TestInfoData(i).TestData(j).Current * (density / 1.2)
            Next

        Next
        ' Builds a second, column-oriented copy with one array per quantity. The least-squares
        ' fitting and the efficiency values work from these arrays.
        ReDim m_FanTestData_density(m_TestInfoData.Length - 1)
        For m = 0 To m_TestInfoData.Length - 1

            ' ReDim takes an upper bound, not a length. With 10 test points GetUpperBound(0) is 9,
            ' so each array gets 10 elements, one per point.
            ReDim m_FanTestData_density(m).Airflow(m_TestInfoData_Density(m).TestData.GetUpperBound(0))
            ReDim m_FanTestData_density(m).StPressure(m_TestInfoData_Density(m).TestData.GetUpperBound(0))
            ReDim m_FanTestData_density(m).DynamicPressure(m_TestInfoData_Density(m).TestData.GetUpperBound(0))
            ReDim m_FanTestData_density(m).TotalPressure(m_TestInfoData_Density(m).TestData.GetUpperBound(0))
            ReDim m_FanTestData_density(m).Speed(m_TestInfoData_Density(m).TestData.GetUpperBound(0))
            ReDim m_FanTestData_density(m).PowerInput(m_TestInfoData_Density(m).TestData.GetUpperBound(0))
            ReDim m_FanTestData_density(m).Current(m_TestInfoData_Density(m).TestData.GetUpperBound(0))
            ReDim m_FanTestData_density(m).Eff_S(m_TestInfoData_Density(m).TestData.GetUpperBound(0))
            ReDim m_FanTestData_density(m).Eff_T(m_TestInfoData_Density(m).TestData.GetUpperBound(0))

            ' The sound arrays are sized from the raw record. They match the corrected arrays
            ' because each corrected record is a copy of its raw one.
            ReDim m_FanTestData_density(m).Lw63_In(m_TestInfoData(m).TestData.GetUpperBound(0))
            ReDim m_FanTestData_density(m).Lw125_In(m_TestInfoData(m).TestData.GetUpperBound(0))
            ReDim m_FanTestData_density(m).Lw250_In(m_TestInfoData(m).TestData.GetUpperBound(0))
            ReDim m_FanTestData_density(m).Lw500_In(m_TestInfoData(m).TestData.GetUpperBound(0))
            ReDim m_FanTestData_density(m).Lw1000_In(m_TestInfoData(m).TestData.GetUpperBound(0))
            ReDim m_FanTestData_density(m).Lw2000_In(m_TestInfoData(m).TestData.GetUpperBound(0))
            ReDim m_FanTestData_density(m).Lw4000_In(m_TestInfoData(m).TestData.GetUpperBound(0))
            ReDim m_FanTestData_density(m).Lw8000_In(m_TestInfoData(m).TestData.GetUpperBound(0))
            ReDim m_FanTestData_density(m).LwA_In(m_TestInfoData(m).TestData.GetUpperBound(0))

            ReDim m_FanTestData_density(m).Lw63_Out(m_TestInfoData(m).TestData.GetUpperBound(0))
            ReDim m_FanTestData_density(m).Lw125_Out(m_TestInfoData(m).TestData.GetUpperBound(0))
            ReDim m_FanTestData_density(m).Lw250_Out(m_TestInfoData(m).TestData.GetUpperBound(0))
            ReDim m_FanTestData_density(m).Lw500_Out(m_TestInfoData(m).TestData.GetUpperBound(0))
            ReDim m_FanTestData_density(m).Lw1000_Out(m_TestInfoData(m).TestData.GetUpperBound(0))
            ReDim m_FanTestData_density(m).Lw2000_Out(m_TestInfoData(m).TestData.GetUpperBound(0))
            ReDim m_FanTestData_density(m).Lw4000_Out(m_TestInfoData(m).TestData.GetUpperBound(0))
            ReDim m_FanTestData_density(m).Lw8000_Out(m_TestInfoData(m).TestData.GetUpperBound(0))
            ReDim m_FanTestData_density(m).LwA_Out(m_TestInfoData(m).TestData.GetUpperBound(0))

            ReDim m_FanTestData_density(m).AuxFan(m_TestInfoData(m).TestData.GetUpperBound(0))

            ReDim m_FanTestData_density(m).Lp63_In(m_TestInfoData(m).TestData.GetUpperBound(0))
            ReDim m_FanTestData_density(m).Lp125_In(m_TestInfoData(m).TestData.GetUpperBound(0))
            ReDim m_FanTestData_density(m).Lp250_In(m_TestInfoData(m).TestData.GetUpperBound(0))
            ReDim m_FanTestData_density(m).Lp500_In(m_TestInfoData(m).TestData.GetUpperBound(0))
            ReDim m_FanTestData_density(m).Lp1000_In(m_TestInfoData(m).TestData.GetUpperBound(0))
            ReDim m_FanTestData_density(m).Lp2000_In(m_TestInfoData(m).TestData.GetUpperBound(0))
            ReDim m_FanTestData_density(m).Lp4000_In(m_TestInfoData(m).TestData.GetUpperBound(0))
            ReDim m_FanTestData_density(m).Lp8000_In(m_TestInfoData(m).TestData.GetUpperBound(0))
            ReDim m_FanTestData_density(m).LpA_In(m_TestInfoData(m).TestData.GetUpperBound(0))

            ReDim m_FanTestData_density(m).Lp63_Out(m_TestInfoData(m).TestData.GetUpperBound(0))
            ReDim m_FanTestData_density(m).Lp125_Out(m_TestInfoData(m).TestData.GetUpperBound(0))
            ReDim m_FanTestData_density(m).Lp250_Out(m_TestInfoData(m).TestData.GetUpperBound(0))
            ReDim m_FanTestData_density(m).Lp500_Out(m_TestInfoData(m).TestData.GetUpperBound(0))
            ReDim m_FanTestData_density(m).Lp1000_Out(m_TestInfoData(m).TestData.GetUpperBound(0))
            ReDim m_FanTestData_density(m).Lp2000_Out(m_TestInfoData(m).TestData.GetUpperBound(0))
            ReDim m_FanTestData_density(m).Lp4000_Out(m_TestInfoData(m).TestData.GetUpperBound(0))
            ReDim m_FanTestData_density(m).Lp8000_Out(m_TestInfoData(m).TestData.GetUpperBound(0))
            ReDim m_FanTestData_density(m).LpA_Out(m_TestInfoData(m).TestData.GetUpperBound(0))

            ' Transposes point j of curve m into index j of each column array, so index j refers
            ' to the same test point in every array.
            For j = 0 To m_TestInfoData_Density(m).TestData.GetUpperBound(0)
                m_FanTestData_density(m).Airflow(j) = m_TestInfoData_Density(m).TestData(j).AirFlow
                m_FanTestData_density(m).StPressure(j) = m_TestInfoData_Density(m).TestData(j).StPressure
                m_FanTestData_density(m).DynamicPressure(j) = m_TestInfoData_Density(m).TestData(j).DnPressure
                m_FanTestData_density(m).TotalPressure(j) = m_TestInfoData_Density(m).TestData(j).TotalPressure
                m_FanTestData_density(m).Speed(j) = m_TestInfoData_Density(m).TestData(j).Speed
                m_FanTestData_density(m).PowerInput(j) = m_TestInfoData_Density(m).TestData(j).Power
                m_FanTestData_density(m).Current(j) = m_TestInfoData_Density(m).TestData(j).Current
                ' Static and total efficiency are computed from the already scaled pressure and
                ' power, not from the raw measurements.
                m_FanTestData_density(m).Eff_S(j) = Class_Function.FanEffCalc(m_TestInfoData_Density(m).TestData(j).AirFlow, m_TestInfoData_Density(m).TestData(j).StPressure, m_TestInfoData_Density(m).TestData(j).Power)
                m_FanTestData_density(m).Eff_T(j) = Class_Function.FanEffCalc(m_TestInfoData_Density(m).TestData(j).AirFlow, m_TestInfoData_Density(m).TestData(j).TotalPressure, m_TestInfoData_Density(m).TestData(j).Power)

                ' Sound pressure and sound power levels are taken unscaled from the copied record.
                ' The octave bands run from 63 to 8000, with LA stored alongside them.
                m_FanTestData_density(m).Lp63_In(j) = m_TestInfoData_Density(m).TestData(j).Lp_In.L_Octave.F63
                m_FanTestData_density(m).Lp125_In(j) = m_TestInfoData_Density(m).TestData(j).Lp_In.L_Octave.F125
                m_FanTestData_density(m).Lp250_In(j) = m_TestInfoData_Density(m).TestData(j).Lp_In.L_Octave.F250
                m_FanTestData_density(m).Lp500_In(j) = m_TestInfoData_Density(m).TestData(j).Lp_In.L_Octave.F500
                m_FanTestData_density(m).Lp1000_In(j) = m_TestInfoData_Density(m).TestData(j).Lp_In.L_Octave.F1000
                m_FanTestData_density(m).Lp2000_In(j) = m_TestInfoData_Density(m).TestData(j).Lp_In.L_Octave.F2000
                m_FanTestData_density(m).Lp4000_In(j) = m_TestInfoData_Density(m).TestData(j).Lp_In.L_Octave.F4000
                m_FanTestData_density(m).Lp8000_In(j) = m_TestInfoData_Density(m).TestData(j).Lp_In.L_Octave.F8000
                m_FanTestData_density(m).LpA_In(j) = m_TestInfoData_Density(m).TestData(j).Lp_In.LA

                m_FanTestData_density(m).Lw63_In(j) = m_TestInfoData_Density(m).TestData(j).Lw_In.L_Octave.F63
                m_FanTestData_density(m).Lw125_In(j) = m_TestInfoData_Density(m).TestData(j).Lw_In.L_Octave.F125
                m_FanTestData_density(m).Lw250_In(j) = m_TestInfoData_Density(m).TestData(j).Lw_In.L_Octave.F250
                m_FanTestData_density(m).Lw500_In(j) = m_TestInfoData_Density(m).TestData(j).Lw_In.L_Octave.F500
                m_FanTestData_density(m).Lw1000_In(j) = m_TestInfoData_Density(m).TestData(j).Lw_In.L_Octave.F1000
                m_FanTestData_density(m).Lw2000_In(j) = m_TestInfoData_Density(m).TestData(j).Lw_In.L_Octave.F2000
                m_FanTestData_density(m).Lw4000_In(j) = m_TestInfoData_Density(m).TestData(j).Lw_In.L_Octave.F4000
                m_FanTestData_density(m).Lw8000_In(j) = m_TestInfoData_Density(m).TestData(j).Lw_In.L_Octave.F8000
                m_FanTestData_density(m).LwA_In(j) = m_TestInfoData_Density(m).TestData(j).Lw_In.LA

                m_FanTestData_density(m).Lp63_Out(j) = m_TestInfoData_Density(m).TestData(j).Lp_Out.L_Octave.F63
                m_FanTestData_density(m).Lp125_Out(j) = m_TestInfoData_Density(m).TestData(j).Lp_Out.L_Octave.F125
                m_FanTestData_density(m).Lp250_Out(j) = m_TestInfoData_Density(m).TestData(j).Lp_Out.L_Octave.F250
                m_FanTestData_density(m).Lp500_Out(j) = m_TestInfoData_Density(m).TestData(j).Lp_Out.L_Octave.F500
                m_FanTestData_density(m).Lp1000_Out(j) = m_TestInfoData_Density(m).TestData(j).Lp_Out.L_Octave.F1000
                m_FanTestData_density(m).Lp2000_Out(j) = m_TestInfoData_Density(m).TestData(j).Lp_Out.L_Octave.F2000
                m_FanTestData_density(m).Lp4000_Out(j) = m_TestInfoData_Density(m).TestData(j).Lp_Out.L_Octave.F4000
                m_FanTestData_density(m).Lp8000_Out(j) = m_TestInfoData_Density(m).TestData(j).Lp_Out.L_Octave.F8000
                m_FanTestData_density(m).LpA_Out(j) = m_TestInfoData_Density(m).TestData(j).Lp_Out.LA

                m_FanTestData_density(m).Lw63_Out(j) = m_TestInfoData_Density(m).TestData(j).Lw_Out.L_Octave.F63
                m_FanTestData_density(m).Lw125_Out(j) = m_TestInfoData_Density(m).TestData(j).Lw_Out.L_Octave.F125
                m_FanTestData_density(m).Lw250_Out(j) = m_TestInfoData_Density(m).TestData(j).Lw_Out.L_Octave.F250
                m_FanTestData_density(m).Lw500_Out(j) = m_TestInfoData_Density(m).TestData(j).Lw_Out.L_Octave.F500
                m_FanTestData_density(m).Lw1000_Out(j) = m_TestInfoData_Density(m).TestData(j).Lw_Out.L_Octave.F1000
                m_FanTestData_density(m).Lw2000_Out(j) = m_TestInfoData_Density(m).TestData(j).Lw_Out.L_Octave.F2000
                m_FanTestData_density(m).Lw4000_Out(j) = m_TestInfoData_Density(m).TestData(j).Lw_Out.L_Octave.F4000
                m_FanTestData_density(m).Lw8000_Out(j) = m_TestInfoData_Density(m).TestData(j).Lw_Out.L_Octave.F8000
                m_FanTestData_density(m).LwA_Out(j) = m_TestInfoData_Density(m).TestData(j).Lw_Out.LA
            Next
            ' Val reads only the leading number of the Connection text: "10V" gives 10, and text
            ' with no leading number gives 0.
            m_FanTestData_density(m).CtrlVoltage = Val(m_TestInfoData_Density(m).TestInfo.Connection)


        Next

    End Sub


    ''' <summary>
    ''' 通过最小二乘法处理测试数据，得到拟合后的数据
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub TestDataProcessByLS()
        ' Raises a NullReferenceException on Length if TestDataUpdateAsDensity has not filled
        ' m_FanTestData_density yet.
        Dim number As Integer

        Dim i As Integer
        Dim resid(2) As Double

        ' One set of fit results is stored per curve. If there are no curves, number is 0, New
        ' Double(-1) {} creates an empty array and the loop body never runs.
        number = m_FanTestData_density.Length

        ' Every result array is rebuilt on each call, so results from an earlier density are not
        ' kept.
        m_rdblAverageX = New Double(number - 1) {}
        m_A_Airflow = New LeastSquaresCo(number - 1) {}
        m_A_Power = New LeastSquaresCo(number - 1) {}
        m_A_TotalPressure = New LeastSquaresCo(number - 1) {}
        m_A_Current = New LeastSquaresCo(number - 1) {}


        ' Each curve is fitted on its own, with airflow as the x values for all four fits.
        For i = 0 To m_FanTestData_density.GetUpperBound(0)

            ' Static pressure against airflow goes into m_A_Airflow. The integer argument is 7
            ' here and 6 in the other three calls. The same m_rdblAverageX(i) slot and the
            ' three-element resid buffer are passed to all four calls for this curve.
            Interpolation.LeastSquares(m_FanTestData_density(i).Airflow, m_FanTestData_density(i).StPressure,
                                       m_FanTestData_density(i).Airflow.Length, m_A_Airflow(i).a, 7,
                                       m_rdblAverageX(i), resid)

            ' Power, total pressure and current against airflow go into m_A_Power,
            ' m_A_TotalPressure and m_A_Current, each at index i for curve i.
            Interpolation.LeastSquares(m_FanTestData_density(i).Airflow, m_FanTestData_density(i).PowerInput,
                                       m_FanTestData_density(i).Airflow.Length, m_A_Power(i).a, 6,
                                        m_rdblAverageX(i), resid)


            Interpolation.LeastSquares(m_FanTestData_density(i).Airflow, m_FanTestData_density(i).TotalPressure,
                                       m_FanTestData_density(i).Airflow.Length, m_A_TotalPressure(i).a, 6,
                                       m_rdblAverageX(i), resid)

            Interpolation.LeastSquares(m_FanTestData_density(i).Airflow, m_FanTestData_density(i).Current,
                                       m_FanTestData_density(i).Airflow.Length, m_A_Current(i).a, 6,
                                       m_rdblAverageX(i), resid)

        Next

    End Sub

    ''' <summary>
    ''' 绘制Airflow曲线的图表初始化
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ChartInitial_AirFlow()
        ' Clearing first leaves m_ChartArea_Airflow as the only area, even when this routine runs
        ' again.
        Chart_AirFlow.ChartAreas.Clear()
        Chart_AirFlow.ChartAreas.Add(m_ChartArea_Airflow)

        m_ChartArea_Airflow.BackColor = Color.Transparent '设置ChartArea背景色为透明

        ' IsMarginVisible adds some space at both ends of the X axis.
        m_ChartArea_Airflow.AxisX.IsMarginVisible = True

        Dim strTemp As String = ""
        ' Axis titles come from Class_LanguageString for the "Form_Curve" section. The X title
        ' uses the same key as the power chart.
        strTemp = Class_LanguageString.LangConv("Form_Curve", "1116", "")
        m_ChartArea_Airflow.AxisX.Title = strTemp

        strTemp = Class_LanguageString.LangConv("Form_Curve", "1117", "")
        m_ChartArea_Airflow.AxisY.Title = strTemp

        ' Uses the chart's first legend, so the chart must already have at least one legend.
        Chart_AirFlow.Legends(0).BackColor = Color.Transparent
        Chart_AirFlow.Legends(0).Docking = DataVisualization.Charting.Docking.Right
        Chart_AirFlow.Legends(0).LegendStyle = DataVisualization.Charting.LegendStyle.Column
        Chart_AirFlow.Legends(0).ForeColor = Color.DeepPink

        Chart_AirFlow.AntiAliasing = DataVisualization.Charting.AntiAliasingStyles.All
        Chart_AirFlow.TextAntiAliasingQuality = DataVisualization.Charting.TextAntiAliasingQuality.High

        m_ChartArea_Airflow.AxisX.LineWidth = 3   '加粗轴 

        ' Major labels every 50 units and minor grid lines every 10 on the primary X axis.
        m_ChartArea_Airflow.AxisX.Minimum = 0
        m_ChartArea_Airflow.AxisX.Interval = 50
        m_ChartArea_Airflow.AxisX.MinorGrid.Interval = 10
        m_ChartArea_Airflow.AxisX.MinorGrid.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Dash


        ' Grid visibility follows the two check boxes as they are at call time. Running this again
        ' picks up any change to them.
        m_ChartArea_Airflow.AxisX.MajorGrid.Enabled = CheckBox_MajorGrid.Checked

        m_ChartArea_Airflow.AxisX.MinorGrid.Enabled = CheckBox_MinorGrid.Checked

        m_ChartArea_Airflow.AxisX.MinorTickMark.Enabled = True

        m_ChartArea_Airflow.AxisX.TitleAlignment = StringAlignment.Far

        m_ChartArea_Airflow.AxisX.MajorGrid.LineColor = Color.LightGray
        m_ChartArea_Airflow.AxisX.MinorGrid.LineColor = Color.LightGray

        ' The secondary X and Y axes are enabled and titled in CFM and in.wg., alongside the
        ' primary axes.
        m_ChartArea_Airflow.AxisX2.Title = "[CFM]"
        m_ChartArea_Airflow.AxisX2.Enabled = DataVisualization.Charting.AxisEnabled.True
        m_ChartArea_Airflow.AxisX2.LineWidth = 3   '加粗轴 

        m_ChartArea_Airflow.AxisX2.Minimum = 0

        m_ChartArea_Airflow.AxisX2.MajorGrid.Enabled = False

        m_ChartArea_Airflow.AxisX2.MinorTickMark.Enabled = True

        m_ChartArea_Airflow.AxisX2.TitleAlignment = StringAlignment.Far


        ' IsStartedFromZero makes the secondary X axis include zero when it scales automatically.
        m_ChartArea_Airflow.AxisX2.IsStartedFromZero = True

        m_ChartArea_Airflow.AxisY.LineWidth = 3   '加粗轴 
        m_ChartArea_Airflow.AxisY.Minimum = 0

        m_ChartArea_Airflow.AxisY.Interval = 50
        m_ChartArea_Airflow.AxisY.MinorGrid.Interval = 10
        m_ChartArea_Airflow.AxisY.MinorGrid.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Dash

        m_ChartArea_Airflow.AxisY.MajorGrid.Enabled = CheckBox_MajorGrid.Checked
        m_ChartArea_Airflow.AxisY.MinorGrid.Enabled = CheckBox_MinorGrid.Checked

        m_ChartArea_Airflow.AxisY.MinorTickMark.Enabled = True

        m_ChartArea_Airflow.AxisY.TitleAlignment = StringAlignment.Far

        m_ChartArea_Airflow.AxisY.MajorGrid.LineColor = Color.LightGray
        m_ChartArea_Airflow.AxisY.MinorGrid.LineColor = Color.LightGray
        ' Only this chart enables the secondary Y axis. The power chart leaves its Y2 axis
        ' unconfigured.
        m_ChartArea_Airflow.AxisY2.Enabled = DataVisualization.Charting.AxisEnabled.True
        m_ChartArea_Airflow.AxisY2.Title = "[in.wg.]"
        m_ChartArea_Airflow.AxisY2.LineWidth = 3   '加粗轴 
        m_ChartArea_Airflow.AxisY2.Minimum = 0


        m_ChartArea_Airflow.AxisY2.MajorGrid.Enabled = False

        m_ChartArea_Airflow.AxisY2.MinorTickMark.Enabled = True

        m_ChartArea_Airflow.AxisY2.TitleAlignment = StringAlignment.Near

        ' Removes every series, including any helper series added earlier, so the helper series
        ' below are configured but not re-added here.
        Chart_AirFlow.Series.Clear()

        ' These overwrite the Minimum of 0 set above on both primary axes, leaving Minimum 100000
        ' and Maximum 0. Changing the earlier Minimum lines has no effect while these remain.
        m_ChartArea_Airflow.AxisX.Maximum = 0
        m_ChartArea_Airflow.AxisY.Maximum = 0
        m_ChartArea_Airflow.AxisX.Minimum = 100000
        m_ChartArea_Airflow.AxisY.Minimum = 100000

        ' The work-point series is drawn as a spline with 8-point circle markers. It is hidden
        ' from the legend and disabled, so it does not render until Enabled is set to True.
        m_WorkPoint_Airflow.BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Solid

        m_WorkPoint_Airflow.ChartType = SeriesChartType.Spline
        m_WorkPoint_Airflow.BorderWidth = 1
        m_WorkPoint_Airflow.Color = Color.Black
        ' XValueType UInt32 makes the chart treat X values as unsigned integers.
        m_WorkPoint_Airflow.XValueType = ChartValueType.UInt32
        m_WorkPoint_Airflow.IsValueShownAsLabel = False
        m_WorkPoint_Airflow.MarkerStyle = MarkerStyle.Circle
        m_WorkPoint_Airflow.MarkerSize = 8
        m_WorkPoint_Airflow.IsVisibleInLegend = False
        m_WorkPoint_Airflow.Enabled = False
        ' #VALX and #VALY are chart keywords that are replaced by each point's X and Y values,
        ' giving labels in m³/h and Pa.
        m_WorkPoint_Airflow.Label = "#VALX m³/h@#VALY Pa"

        ' The range box is a plain line series with no markers. It starts disabled and hidden from
        ' the legend.
        m_RangeBox.BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Solid
        m_RangeBox.ChartType = SeriesChartType.Line
        m_RangeBox.BorderWidth = 1
        m_RangeBox.Color = Color.Black
        m_RangeBox.XValueType = ChartValueType.UInt32
        m_RangeBox.IsValueShownAsLabel = False
        m_RangeBox.MarkerStyle = MarkerStyle.None

        m_RangeBox.IsVisibleInLegend = False
        m_RangeBox.Enabled = False


        ' The pipe curve is a spline with 1-point markers. It also starts disabled and hidden from
        ' the legend.
        m_PipeCurve.BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Solid
        m_PipeCurve.ChartType = SeriesChartType.Spline
        m_PipeCurve.BorderWidth = 1
        m_PipeCurve.Color = Color.Black
        m_PipeCurve.XValueType = ChartValueType.UInt32
        m_PipeCurve.IsValueShownAsLabel = False
        m_PipeCurve.MarkerStyle = MarkerStyle.Circle
        m_PipeCurve.MarkerSize = 1
        m_PipeCurve.IsVisibleInLegend = False
        m_PipeCurve.Enabled = False

    End Sub

    ''' <summary>
    ''' 绘制Power曲线的图表初始化
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ChartInitial_Power()
        ' Same reset pattern as the airflow chart. Clearing first leaves m_ChartArea_Power as the
        ' only area.
        Chart_Power.ChartAreas.Clear()
        Chart_Power.ChartAreas.Add(m_ChartArea_Power)

        '设置ChartArea背景色为透明    
        m_ChartArea_Power.BackColor = Color.Transparent

        m_ChartArea_Power.AxisX.IsMarginVisible = True


        Dim strTemp As String = ""
        strTemp = Class_LanguageString.LangConv("Form_Curve", "1116", "")
        m_ChartArea_Power.AxisX.Title = strTemp

        strTemp = Class_LanguageString.LangConv("Form_Curve", "1118", "")
        m_ChartArea_Power.AxisY.Title = strTemp

        Chart_Power.Legends(0).BackColor = Color.Transparent
        Chart_Power.Legends(0).Docking = DataVisualization.Charting.Docking.Right
        Chart_Power.Legends(0).LegendStyle = DataVisualization.Charting.LegendStyle.Column
        Chart_Power.Legends(0).ForeColor = Color.DeepPink
        ' The legend is switched on explicitly here, while the airflow chart leaves its legend's
        ' Enabled as it was.
        Chart_Power.Legends(0).Enabled = True

        m_ChartArea_Power.AxisX.LineWidth = 3   '加粗轴 

        m_ChartArea_Power.AxisX.Minimum = 0
        m_ChartArea_Power.AxisX.Interval = 50
        m_ChartArea_Power.AxisX.MinorGrid.Interval = 10
        m_ChartArea_Power.AxisX.MinorGrid.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Dash

        m_ChartArea_Power.AxisX.MajorGrid.Enabled = CheckBox_MajorGrid.Checked
        '设置颜色   
        m_ChartArea_Power.AxisX.MajorGrid.LineColor = Color.LightGray

        m_ChartArea_Power.AxisX.MinorGrid.Enabled = CheckBox_MinorGrid.Checked

        m_ChartArea_Power.AxisX.MinorTickMark.Enabled = True

        m_ChartArea_Power.AxisX.TitleAlignment = StringAlignment.Far

        ' The secondary X axis is given a title and styling but is then disabled, so none of it
        ' appears.
        m_ChartArea_Power.AxisX2.Title = "[CFM]"
        ' With AxisX2 disabled and no Y2 setup, this chart shows only the primary axes.
        m_ChartArea_Power.AxisX2.Enabled = DataVisualization.Charting.AxisEnabled.False
        m_ChartArea_Power.AxisX2.LineWidth = 3   '加粗轴 

        m_ChartArea_Power.AxisX2.Minimum = 0

        m_ChartArea_Power.AxisX2.MajorGrid.Enabled = False

        m_ChartArea_Power.AxisX2.MinorTickMark.Enabled = True

        m_ChartArea_Power.AxisX2.TitleAlignment = StringAlignment.Far


        m_ChartArea_Power.AxisY.LineWidth = 3   '加粗轴 


        m_ChartArea_Power.AxisY.Minimum = 0
        m_ChartArea_Power.AxisY.Interval = 50
        m_ChartArea_Power.AxisY.MinorGrid.Interval = 10
        m_ChartArea_Power.AxisY.MinorGrid.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Dash

        m_ChartArea_Power.AxisY.MajorGrid.Enabled = CheckBox_MajorGrid.Checked
        m_ChartArea_Power.AxisY.MajorGrid.LineColor = Color.LightGray

        m_ChartArea_Power.AxisY.MinorGrid.Enabled = CheckBox_MinorGrid.Checked

        m_ChartArea_Power.AxisY.MinorTickMark.Enabled = True

        m_ChartArea_Power.AxisY.TitleAlignment = StringAlignment.Far


        ' Removes every series from the power chart. m_WorkPoint_Power is configured below but not
        ' added here.
        Chart_Power.Series.Clear()

        ' As on the airflow chart, these overwrite the Minimum of 0 set above, leaving Minimum
        ' 100000 and Maximum 0.
        m_ChartArea_Power.AxisX.Maximum = 0
        m_ChartArea_Power.AxisY.Maximum = 0
        m_ChartArea_Power.AxisX.Minimum = 100000
        m_ChartArea_Power.AxisY.Minimum = 100000

        ' Docking and LegendStyle repeat the values set above. The new setting here is the chart
        ' area the legend is docked to.
        Chart_Power.Legends(0).Docking = DataVisualization.Charting.Docking.Right
        ' DockedToChartArea matches a chart area by name, so it only applies if m_ChartArea_Power
        ' is named "Power".
        Chart_Power.Legends(0).DockedToChartArea = "Power"
        Chart_Power.Legends(0).LegendStyle = DataVisualization.Charting.LegendStyle.Column

        ' Unlike the airflow work point, this series does not set Enabled to False, so it keeps
        ' whatever Enabled value it already had.
        m_WorkPoint_Power.BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Solid
        m_WorkPoint_Power.ChartType = SeriesChartType.Spline
        m_WorkPoint_Power.BorderWidth = 1
        m_WorkPoint_Power.Color = Color.Black
        m_WorkPoint_Power.XValueType = ChartValueType.UInt32
        m_WorkPoint_Power.IsValueShownAsLabel = False
        m_WorkPoint_Power.MarkerStyle = MarkerStyle.Circle
        m_WorkPoint_Power.MarkerSize = 8
        m_WorkPoint_Power.IsVisibleInLegend = False
        ' The label uses the same #VALX/#VALY keywords, with units m³/h and W.
        m_WorkPoint_Power.Label = "#VALX m³/h@#VALY W"


    End Sub

End Class
