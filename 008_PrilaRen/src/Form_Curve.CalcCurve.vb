' Computes fan performance at a duty point of airflow and static pressure and shows it on the
' form's charts and list views. ShowAboutDP (and AddCalcCurve) ask
' Class_Function.DPCalcByNearCurve for the nearest test curve and a computed parameter set. They
' write those values into ListView_Parameters, plot the duty point and pipe curve, and call
' SetCalcCurve to redraw the test curve scaled to the computed speed. ShowAboutDP stores the
' result in m_CurrentDPPara and passes it to AddChart_Octave for the octave spectrum. The shared
' series m_CalcCurve and m_Intersection appear on Chart_AirFlow only after InitialCalcCurve has
' added them.
Imports System.Windows.Forms.DataVisualization.Charting
Imports PrilaRen.Class_LanguageString
Partial Public Class Form_Curve
    Inherits System.Windows.Forms.Form

    '定义图表线条

    ''' <summary>
    ''' Add the octave series of the duty point to Chart_Octave
    ''' </summary>
    ''' <param name="DPPara">Calculated duty parameter</param>
    ''' <param name="InOut">1-inlet, otherwise outlet</param>
    ''' <remarks></remarks>
    Private Sub AddChart_Octave(ByVal DPPara As Class_Function.TechParas, ByVal InOut As Integer)
        ' Clearing both collections means every call rebuilds the octave chart from scratch.
        ' m_WorkPoint_Octave is re-added below only when a duty point was given.
        Chart_Octave.Series.Clear()
        Chart_Octave.Titles.Clear() '标题

        ' The title is attached at once so every early exit still shows one; its Text is filled in
        ' by whichever branch is taken.
        Dim newTitle1 As New Title("Octave")
        With newTitle1
            Chart_Octave.Titles.Add(newTitle1)
            .Font = New System.Drawing.Font("微软雅黑", 12)
            .ForeColor = Color.HotPink
        End With

        ' Zero flow together with zero total pressure is taken as "no duty point". The chart then
        ' keeps only its title and has no series.
        If DPPara.AirFlow = 0 And DPPara.TotalPressure = 0 Then
            newTitle1.Text = LangConv("Form_Curve", "1160", "") & "(Duty point not specified)"
            Exit Sub
        End If

        ' Example: AirFlow 1200 and TotalPressure 350 give the title suffix
        ' "(1200m³/h@Ptf=350Pa)".
        newTitle1.Text = LangConv("Form_Curve", "1160", "") & "(" & DPPara.AirFlow & "m³/h@Ptf=" & DPPara.TotalPressure & "Pa)"

        '添加工作点数据系列
        Chart_Octave.Series.Add(m_WorkPoint_Octave)

        Dim SelTechPara As Class_Function.TechParas '机型当前工况最近点数据
        Dim SelNo As Integer

        Dim ReturnCode As Integer '0-正常 ，-1-点超出范围
        ' Only the return code is checked here. A negative value means the point lies outside the
        ' tested range.
        ReturnCode = Class_Function.DPCalcByNearCurve(DPPara.AirFlow, DPPara.StPressure, m_FanTestData_density, _
                        m_TestInfoData_Density, SelTechPara, DPPara, SelNo, m_FanInfo.BaseInfo.ProductType)
        If ReturnCode < 0 Then '非正常-点不在试验范围内
            newTitle1.Text = LangConv("Form_Curve", "1160", "") & "(Not available)"
            ' The series was already re-added above, so its old points are cleared to avoid
            ' showing a spectrum for a previous duty point.
            m_WorkPoint_Octave.Points.Clear()
            Exit Sub
        End If

        With m_WorkPoint_Octave
            .BorderDashStyle = ChartDashStyle.Solid
            .ChartType = SeriesChartType.Column
            .BorderWidth = 1
            .Color = Color.Red
            .XValueType = ChartValueType.UInt32
            .IsValueShownAsLabel = False
            .IsVisibleInLegend = False
            ' This second assignment is the one in effect, so each column is labelled with its
            ' level in blue.
            .IsValueShownAsLabel = True
            .LabelForeColor = Color.Blue

            .Points.Clear()
            ' m_NoiseType 1 plots sound power Lw, any other value sound pressure Lp. InOut 1 picks
            ' the inlet values and any other value the outlet. Each branch adds nine categories:
            ' the eight octave bands from 63 to 8000 Hz, then the A-weighted total as the last
            ' column.
            If m_NoiseType = 1 Then
                '实测Lw
                If InOut = 1 Then
                    .Points.AddXY("63", DPPara.Octave_Lw_In.L_Octave.F63)
                    .Points.AddXY("125", DPPara.Octave_Lw_In.L_Octave.F125)
                    .Points.AddXY("250", DPPara.Octave_Lw_In.L_Octave.F250)
                    .Points.AddXY("500", DPPara.Octave_Lw_In.L_Octave.F500)
                    .Points.AddXY("1000", DPPara.Octave_Lw_In.L_Octave.F1000)
                    .Points.AddXY("2000", DPPara.Octave_Lw_In.L_Octave.F2000)
                    .Points.AddXY("4000", DPPara.Octave_Lw_In.L_Octave.F4000)
                    .Points.AddXY("8000", DPPara.Octave_Lw_In.L_Octave.F8000)
                    .Points.AddXY("LwA", DPPara.Octave_Lw_In.LA)
                Else
                    .Points.AddXY("63", DPPara.Octave_Lw_Out.L_Octave.F63)
                    .Points.AddXY("125", DPPara.Octave_Lw_Out.L_Octave.F125)
                    .Points.AddXY("250", DPPara.Octave_Lw_Out.L_Octave.F250)
                    .Points.AddXY("500", DPPara.Octave_Lw_Out.L_Octave.F500)
                    .Points.AddXY("1000", DPPara.Octave_Lw_Out.L_Octave.F1000)
                    .Points.AddXY("2000", DPPara.Octave_Lw_Out.L_Octave.F2000)
                    .Points.AddXY("4000", DPPara.Octave_Lw_Out.L_Octave.F4000)
                    .Points.AddXY("8000", DPPara.Octave_Lw_Out.L_Octave.F8000)
                    .Points.AddXY("LwA", DPPara.Octave_Lw_Out.LA)
                End If
            Else
                If InOut = 1 Then
                    .Points.AddXY("63", DPPara.Octave_Lp_In.L_Octave.F63)
                    .Points.AddXY("125", DPPara.Octave_Lp_In.L_Octave.F125)
                    .Points.AddXY("250", DPPara.Octave_Lp_In.L_Octave.F250)
                    .Points.AddXY("500", DPPara.Octave_Lp_In.L_Octave.F500)
                    .Points.AddXY("1000", DPPara.Octave_Lp_In.L_Octave.F1000)
                    .Points.AddXY("2000", DPPara.Octave_Lp_In.L_Octave.F2000)
                    .Points.AddXY("4000", DPPara.Octave_Lp_In.L_Octave.F4000)
                    .Points.AddXY("8000", DPPara.Octave_Lp_In.L_Octave.F8000)
                    .Points.AddXY("LpA", DPPara.Octave_Lp_In.LA)
                Else
                    .Points.AddXY("63", DPPara.Octave_Lp_Out.L_Octave.F63)
                    .Points.AddXY("125", DPPara.Octave_Lp_Out.L_Octave.F125)
                    .Points.AddXY("250", DPPara.Octave_Lp_Out.L_Octave.F250)
                    .Points.AddXY("500", DPPara.Octave_Lp_Out.L_Octave.F500)
                    .Points.AddXY("1000", DPPara.Octave_Lp_Out.L_Octave.F1000)
                    .Points.AddXY("2000", DPPara.Octave_Lp_Out.L_Octave.F2000)
                    .Points.AddXY("4000", DPPara.Octave_Lp_Out.L_Octave.F4000)
                    .Points.AddXY("8000", DPPara.Octave_Lp_Out.L_Octave.F8000)
                    .Points.AddXY("LpA", DPPara.Octave_Lp_Out.LA)
                End If
            End If
        End With
    End Sub

    '配置计算曲线
    Private Sub InitialCalcCurve()
        ' The calculated curve is a dashed black spline with no markers. It stays out of the
        ' legend until AddCalcCurve or ShowAboutDP gives it legend text.
        With m_CalcCurve
            .BorderDashStyle = ChartDashStyle.Dash
            .ChartType = SeriesChartType.Spline
            .BorderWidth = 1
            .Color = Color.Black
            .XValueType = ChartValueType.UInt32

            .IsValueShownAsLabel = False
            .MarkerStyle = MarkerStyle.None
            .IsVisibleInLegend = False
            Chart_AirFlow.Series.Add(m_CalcCurve)
        End With

        '配置计算工况点
        With m_Intersection
            ' The chart replaces #VALX and #VALY in the label with each point's X and Y, so a
            ' point (1200, 350) reads "1200 m³/h@350 Pa".
            .BorderDashStyle = ChartDashStyle.Solid
            .ChartType = SeriesChartType.Spline
            .BorderWidth = 1
            .Color = Color.Black
            .XValueType = ChartValueType.UInt32
            .IsValueShownAsLabel = False
            .MarkerStyle = MarkerStyle.Cross
            .MarkerSize = 8

            .IsVisibleInLegend = False
            .Enabled = True
            .Label = "#VALX m³/h@#VALY Pa"
            Chart_AirFlow.Series.Add(m_Intersection)
        End With
    End Sub


    ''' <summary>
    ''' 计算曲线从实验曲线推导
    ''' </summary>
    ''' <param name="Xdata">实验曲线横坐标</param>
    ''' <param name="Ydata">实验曲线纵坐标</param>
    ''' <param name="X0">风量P线横坐标</param>
    ''' <param name="Y0">风量P线纵坐标</param>
    ''' <param name="DPPoint">输入工况点</param>
    ''' <param name="Ratio">计算曲线推导转速系数</param>
    ''' <remarks></remarks>
    Private Sub SetCalcCurve(ByVal Xdata() As Double, ByVal Ydata() As Double, _
        ByVal X0() As Double, ByVal Y0() As Double, ByVal DPPoint As Point, ByVal Ratio As Double)

        ' This flag limits insertion of the duty point to at most once per curve.
        Dim SetIntersection As Boolean = False '用于判断计算工况点是否已经加入曲线

        m_CalcCurve.Points.Clear()
        ' Each test point is scaled by the fan laws: flow divides by Ratio and pressure by Ratio
        ' squared. With Ratio 1.25, a test point (2000, 400) becomes (1600, 256).
        For i = 0 To Xdata.GetUpperBound(0)
            Dim newX, newY As Double
            newX = Xdata(i) / Ratio
            newY = Ydata(i) / (Ratio * Ratio)

            Dim newX0, newY0 As Double
            ' When GetIntersection returns 2 against the X0/Y0 curve, the scaled point is replaced
            ' by the coordinates it returns.
            If Class_Function.GetIntersection(newX, newY, X0, Y0, newX0, newY0) = 2 Then
                newX = newX0
                newY = newY0
            End If

            ' The check needs the next test point i+1, so it is skipped at the last index. After
            ' the duty point is placed, every remaining point is added unchanged.
            If Not SetIntersection And i < Xdata.GetUpperBound(0) Then '判定是否需要加入工况点
                ' The duty flow is multiplied back by Ratio so it can be compared with the
                ' unscaled test flows. The inequalities are strict, so a duty flow exactly on a
                ' test flow is never inserted.
                If DPPoint.X * Ratio > Xdata(i) And DPPoint.X * Ratio < Xdata(i + 1) Then
                    Dim Num As Integer
                    ' Num is one twentieth of the scaled flow span. For test flows from 0 to 5000
                    ' with Ratio 1.25: 5000 / 1.25 = 4000, and 4000 / 20 = 200.
                    Num = CInt(Math.Round((Xdata(Xdata.GetUpperBound(0)) - Xdata(0)) / Ratio) / 20)
                    ' When the duty point lies within Num of the lower test point, it takes that
                    ' point's place and scaled point i is not added.
                    If DPPoint.X * Ratio - Xdata(i) < Num Then
                        ' The duty coordinates are already on the calculated scale, so they are
                        ' only rounded and not divided by Ratio.
                        m_CalcCurve.Points.AddXY(Convert.ToDouble(Math.Round(DPPoint.X)), Convert.ToDouble(Math.Round(DPPoint.Y)))
                    ElseIf Xdata(i + 1) - DPPoint.X * Ratio < Num Then
                        m_CalcCurve.Points.AddXY(Math.Round(newX), Math.Round(newY))
                        m_CalcCurve.Points.AddXY(Convert.ToDouble(Math.Round(DPPoint.X)), Convert.ToDouble(Math.Round(DPPoint.Y)))
                        i += 1
                    Else
                        ' Otherwise both the scaled point and the duty point are kept, in flow
                        ' order.
                        m_CalcCurve.Points.AddXY(Math.Round(newX), Math.Round(newY))
                        m_CalcCurve.Points.AddXY(Convert.ToDouble(Math.Round(DPPoint.X)), Convert.ToDouble(Math.Round(DPPoint.Y)))
                    End If
                    SetIntersection = True
                Else
                    m_CalcCurve.Points.AddXY(Math.Round(newX), Math.Round(newY))
                End If
            Else
                ' Every curve point is rounded to whole numbers before it is plotted.
                m_CalcCurve.Points.AddXY(Math.Round(newX), Math.Round(newY))
            End If
        Next
    End Sub


    ''' <summary>
    ''' 概略计算曲线
    ''' </summary>
    ''' <param name="XValue">输入风量</param>
    ''' <param name="YValue">输入静压</param>
    ''' <remarks></remarks>
    Private Sub AddCalcCurve(ByVal XValue As Double, ByVal YValue As Double)

        Dim SelTechPara As Class_Function.TechParas '机型当前工况最近点数据
        Dim SelNo As Integer
        Dim CalcTechPara As Class_Function.TechParas '计算工况点

        Dim ReturnCode As Integer '0-正常 ，-1-点超出范围
        ' A non-negative return code is the index of the selected test curve in
        ' m_FanTestData_density. It is used below as the source curve for SetCalcCurve, while
        ' curve 0 serves as the limit curve.
        ReturnCode = Class_Function.DPCalcByNearCurve(XValue, YValue, m_FanTestData_density, _
        m_TestInfoData_Density, SelTechPara, CalcTechPara, SelNo, m_FanInfo.BaseInfo.ProductType)
        If ReturnCode < 0 Then '非正常-点不在试验范围内
            ' Codes -1 and -2 get different hint texts. Any other negative code clears the curve
            ' without changing Label_Hint.
            If ReturnCode = -1 Then
                Label_Hint.Text = LangConv("Form_Curve", "1152", "")
            ElseIf ReturnCode = -2 Then
                Label_Hint.Text = LangConv("Form_Curve", "1154", "")
            End If
            m_CalcCurve.Points.Clear()
            m_CalcCurve.IsVisibleInLegend = False
            Exit Sub
        End If
        '正常情况下
        Label_Hint.Text = "" '恢复正常显示

        '刷新参数列表
        ListView_Parameters.Items.Clear()

        Dim newitem As ListViewItem
        ' Sub-items are added in a fixed order: flow, static pressure, power, speed, total and
        ' static efficiency, current, SFP, noise, control voltage. Inserting or moving one shifts
        ' every later column.
        newitem = ListView_Parameters.Items.Add(Math.Round(CalcTechPara.AirFlow, 0))     '风量
        newitem.SubItems.Add(CalcTechPara.StPressure)     '静压
        newitem.SubItems.Add(CalcTechPara.PowerInput)     '功率
        newitem.SubItems.Add(CalcTechPara.Speed)     '转速
        newitem.SubItems.Add(CalcTechPara.Eff_T)     '全效率
        newitem.SubItems.Add(CalcTechPara.Eff_S)     '静效率
        newitem.SubItems.Add(CalcTechPara.Current)      '电流
        ' SFP is shown with its class from SFPClassConv in brackets.
        newitem.SubItems.Add(CalcTechPara.SFP & "[" & Class_Function.SFPClassConv(CalcTechPara.SFP) & "]") 'SFP


        ' Only the inlet A-weighted level is listed, as Lw or Lp depending on m_NoiseType.
        If m_NoiseType = 1 Then
            newitem.SubItems.Add(CalcTechPara.Octave_Lw_In.LA)       '声功率 Lw
        Else
            newitem.SubItems.Add(CalcTechPara.Octave_Lp_In.LA)       '声压    Lp
        End If


        newitem.SubItems.Add(CalcTechPara.CtrlVoltage)     '调速电压  

        '显示工况点及管路
        SetPipeCurveAndDP(CalcTechPara)

        '绘制计算曲线
        SetCalcCurve(m_FanTestData_density(ReturnCode).Airflow, m_FanTestData_density(ReturnCode).StPressure, _
                     m_FanTestData_density(0).Airflow, m_FanTestData_density(0).StPressure, _
                     New Point(CalcTechPara.AirFlow, CalcTechPara.StPressure), SelTechPara.Speed / CalcTechPara.Speed)
        ' The curve drawn just above was scaled by the selected test speed divided by the
        ' calculated speed, so 1500 / 1200 gives Ratio 1.25. Point holds integers, so the duty
        ' coordinates passed to it are whole numbers. The legend shows the calculated control
        ' voltage, e.g. "+7.5V".
        m_CalcCurve.LegendText = "+" & CalcTechPara.CtrlVoltage & "V"
        m_CalcCurve.IsVisibleInLegend = True

        '设置曲线可见
        m_PipeCurve.Enabled = True
        ' These series are enabled only after a successful calculation has placed the pipe curve
        ' and duty point.
        m_WorkPoint_Airflow.Enabled = True
        m_RangeBox.Enabled = True

    End Sub


    ''' <summary>
    ''' Show calculated results about certain duty point based on Airflow and StPressure
    ''' </summary>
    ''' <param name="Airflow">Airflow Q</param>
    ''' <param name="StPressure">Ps</param>
    ''' <remarks></remarks>
    Private Sub ShowAboutDP(ByVal Airflow As Double, ByVal StPressure As Double)
        ' For AC motors only AirFlow and StPressure are set, so every other field keeps its
        ' default value. Those defaults are what m_CurrentDPPara and the octave chart receive.
        Dim CalcPara As Class_Function.TechParas

        Dim SelPara As Class_Function.TechParas '机型当前工况最近点数据
        Dim SelNo As Integer

        ' AC fans skip the nearest-curve calculation: no parameter list or calculated curve is
        ' produced, and the calculated curve is hidden from the legend.
        If m_FanInfo.BaseInfo.Motortype = "AC" Then '交流风机
            CalcPara.AirFlow = Airflow
            CalcPara.StPressure = StPressure
            '显示工况点及管路
            SetPipeCurveAndDP_AC(CalcPara)
            m_CalcCurve.IsVisibleInLegend = False
        Else
            Dim ReturnCode As Integer '0-正常 ，-1-点超出范围
            ReturnCode = Class_Function.DPCalcByNearCurve(Airflow, StPressure, m_FanTestData_density, _
                m_TestInfoData_Density, SelPara, CalcPara, SelNo, m_FanInfo.BaseInfo.ProductType)
            ' Unlike AddCalcCurve, an out-of-range result leaves the curve, list and
            ' m_CurrentDPPara as they were, so the previous results stay on screen.
            If ReturnCode < 0 Then '非正常-点不在试验范围内
                If ReturnCode = -1 Then
                    Label_Hint.Text = LangConv("Form_Curve", "1152", "")
                ElseIf ReturnCode = -2 Then
                    Label_Hint.Text = LangConv("Form_Curve", "1154", "")
                End If
                Exit Sub
            End If
            '正常情况下
            ListView_Parameters.Items.Clear()       '刷新参数列表

            Dim newitem As ListViewItem
            newitem = ListView_Parameters.Items.Add(Math.Round(CalcPara.AirFlow, 0)) '风量

            newitem.SubItems.Add(CalcPara.StPressure)     '静压
            newitem.SubItems.Add(CalcPara.PowerInput)     '功率
            newitem.SubItems.Add(CalcPara.Speed)     '转速
            newitem.SubItems.Add(CalcPara.Eff_T)     '全效率
            newitem.SubItems.Add(CalcPara.Eff_S)     '静效率
            newitem.SubItems.Add(CalcPara.Current)      '电流
            newitem.SubItems.Add(CalcPara.SFP & "[" & Class_Function.SFPClassConv(CalcPara.SFP) & "]") 'SFP

            If m_NoiseType = 1 Then
                '声功率
                If CalcPara.Octave_Lw_In.LA = 0 Then
                    newitem.SubItems.Add("-")
                Else
                    newitem.SubItems.Add(CalcPara.Octave_Lw_In.LA) 'LWA
                End If
            Else
                '声压
                If CalcPara.Octave_Lp_In.LA = 0 Then
                    newitem.SubItems.Add("-")
                Else
                    newitem.SubItems.Add(CalcPara.Octave_Lp_In.LA) 'LpA
                End If
            End If

            newitem.SubItems.Add(CalcPara.CtrlVoltage)     '调速电压  

            '显示工况点及管路
            SetPipeCurveAndDP(CalcPara)

            '绘制计算曲线
            SetCalcCurve(m_FanTestData_density(ReturnCode).Airflow, m_FanTestData_density(ReturnCode).StPressure, _
                         m_FanTestData_density(0).Airflow, m_FanTestData_density(0).StPressure, _
                         New Point(CalcPara.AirFlow, CalcPara.StPressure), SelPara.Speed / CalcPara.Speed)
            m_CalcCurve.LegendText = "+" & CalcPara.CtrlVoltage & "V"
            m_CalcCurve.IsVisibleInLegend = True
        End If

        ' The stored result is used right away for the inlet octave spectrum (InOut 1) and remains
        ' as the form's current duty point.
        m_CurrentDPPara = CalcPara

        '添加频谱图
        AddChart_Octave(m_CurrentDPPara, 1)

        '设置曲线可见
        m_PipeCurve.Enabled = True
        ' The AC and non-AC paths both reach this point, so the pipe curve, duty point and range
        ' box are shown in either case.
        m_WorkPoint_Airflow.Enabled = True
        m_RangeBox.Enabled = True

    End Sub

    '设置检测信息
    Private Sub SetTestInfoColumns()

        ' Details view is required for the column headers and grid to appear.
        ListView_TestInfo.View = View.Details
        ListView_TestInfo.GridLines = True

        ' Clearing first keeps repeated calls from duplicating columns.
        ListView_TestInfo.Columns.Clear()
        ' Thirteen localized columns are created from keys 0543 to 0555. The nominal width of 40
        ' is overridden by the auto-resize at the end.
        ListView_TestInfo.Columns.Add(LangConv("Dialog_ProductEdit", "0543", ""), 40, HorizontalAlignment.Center)
        ListView_TestInfo.Columns.Add(LangConv("Dialog_ProductEdit", "0544", ""), 40, HorizontalAlignment.Center)
        ListView_TestInfo.Columns.Add(LangConv("Dialog_ProductEdit", "0545", ""), 40, HorizontalAlignment.Center)
        ListView_TestInfo.Columns.Add(LangConv("Dialog_ProductEdit", "0546", ""), 40, HorizontalAlignment.Center)
        ListView_TestInfo.Columns.Add(LangConv("Dialog_ProductEdit", "0547", ""), 40, HorizontalAlignment.Center)
        ListView_TestInfo.Columns.Add(LangConv("Dialog_ProductEdit", "0548", ""), 40, HorizontalAlignment.Center)
        ListView_TestInfo.Columns.Add(LangConv("Dialog_ProductEdit", "0549", ""), 40, HorizontalAlignment.Center)
        ListView_TestInfo.Columns.Add(LangConv("Dialog_ProductEdit", "0550", ""), 40, HorizontalAlignment.Center)
        ListView_TestInfo.Columns.Add(LangConv("Dialog_ProductEdit", "0551", ""), 40, HorizontalAlignment.Center)
        ListView_TestInfo.Columns.Add(LangConv("Dialog_ProductEdit", "0552", ""), 40, HorizontalAlignment.Center)
        ListView_TestInfo.Columns.Add(LangConv("Dialog_ProductEdit", "0553", ""), 40, HorizontalAlignment.Center)
        ListView_TestInfo.Columns.Add(LangConv("Dialog_ProductEdit", "0554", ""), 40, HorizontalAlignment.Center)
        ListView_TestInfo.Columns.Add(LangConv("Dialog_ProductEdit", "0555", ""), 40, HorizontalAlignment.Center)
        '测试人员可见因素
        If MyGlobal.g_VerType = "Admin" Then
            ListView_TestInfo.Columns.Add("Lp63_B", 40, HorizontalAlignment.Center)
            ListView_TestInfo.Columns.Add("Lp125_B", 40, HorizontalAlignment.Center)
            ListView_TestInfo.Columns.Add("Lp250_B", 40, HorizontalAlignment.Center)
            ListView_TestInfo.Columns.Add("Lp500_B", 40, HorizontalAlignment.Center)
            ListView_TestInfo.Columns.Add("Lp1000_B", 40, HorizontalAlignment.Center)
            ListView_TestInfo.Columns.Add("Lp2000_B", 40, HorizontalAlignment.Center)
            ListView_TestInfo.Columns.Add("Lp4000_B", 40, HorizontalAlignment.Center)
            ListView_TestInfo.Columns.Add("Lp8000_B", 40, HorizontalAlignment.Center)
            ListView_TestInfo.Columns.Add("LpA_B", 40, HorizontalAlignment.Center)
        End If
        ' Resizing to the header text makes each column at least as wide as its caption, whatever
        ' width was given above.
        ListView_TestInfo.AutoResizeColumns(ColumnHeaderAutoResizeStyle.HeaderSize)
        ListView_TestInfo.Refresh()

    End Sub

End Class
