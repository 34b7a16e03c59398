' Builds and refreshes the curve charts of Form_Curve: efficiency (two charts), acoustic, octave
' and the airflow chart's crosshair, pipe curve and tolerance box. The ChartInitial_* methods each
' rebuild one chart's area, legend and work-point series style, with grids following the form's
' CheckBox_MajorGrid and CheckBox_MinorGrid at the moment they run. InitialCrossLine must run once
' before DrawCrossLine, because it creates the m_LineX and m_LineY series that DrawCrossLine
' fills. SetPipeCurveAndDP takes one TechParas operating point and writes it into every work-point
' series. It also draws the optional tolerance box and a quadratic pipe curve, both scaled to
' m_ChartArea_Airflow's current axis maxima, so those maxima must be set before it is called.
Imports PrilaRen.Class_Function
Imports PrilaRen.Class_LanguageString
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Windows.Forms.DataVisualization
Imports System.Drawing
Imports System.Math


Partial Public Class Form_Curve
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Resets the Chart_Eff_S layout. Clearing the areas before adding lets the method run again:
    ''' without the clear, a second Add of the same area would duplicate its name, which the chart
    ''' collection rejects. Legends(0) requires the chart to already hold at least one legend.
    ''' </summary>
    Private Sub ChartInitial_Efficiency_S()

        '初始化圖表顯示結構
        Me.Chart_Eff_S.ChartAreas.Clear()
        Me.Chart_Eff_S.ChartAreas.Add(m_ChartArea_Eff_S)

        Me.m_ChartArea_Eff_S.BackColor = Color.Transparent
        Me.m_ChartArea_Eff_S.AxisX.IsMarginVisible = True
        ' Axis titles come from LangConv by form name and key. The efficiency charts share keys
        ' 1116 and 1119 with each other.
        Me.m_ChartArea_Eff_S.AxisX.Title = LangConv("Form_Curve", "1116", "")
        Me.m_ChartArea_Eff_S.AxisY.Title = LangConv("Form_Curve", "1119", "")

        '設定圖標題的呈現位置
        Me.Chart_Eff_S.Legends(0).BackColor = Color.Transparent
        Me.Chart_Eff_S.Legends(0).Docking = Docking.Right
        Me.Chart_Eff_S.Legends(0).LegendStyle = LegendStyle.Column
        Me.Chart_Eff_S.Legends(0).ForeColor = Color.DeepPink
        Me.Chart_Eff_S.Legends(0).Enabled = True

        Me.m_ChartArea_Eff_S.AxisX.LineWidth = 3
        Me.m_ChartArea_Eff_S.AxisX.Minimum = 0
        Me.m_ChartArea_Eff_S.AxisX.Interval = 50
        Me.m_ChartArea_Eff_S.AxisX.MinorGrid.Interval = 10
        Me.m_ChartArea_Eff_S.AxisX.MinorGrid.LineDashStyle = ChartDashStyle.Dash
        ' Grid visibility is read from the checkboxes only here, so a later checkbox change shows
        ' only after this method runs again.
        Me.m_ChartArea_Eff_S.AxisX.MajorGrid.Enabled = Me.CheckBox_MajorGrid.Checked
        Me.m_ChartArea_Eff_S.AxisX.MajorGrid.LineColor = Color.LightGray
        Me.m_ChartArea_Eff_S.AxisX.MinorGrid.Enabled = Me.CheckBox_MinorGrid.Checked
        Me.m_ChartArea_Eff_S.AxisX.MinorTickMark.Enabled = True
        Me.m_ChartArea_Eff_S.AxisX.TitleAlignment = StringAlignment.Far

        ' The secondary X axis is given a title and scale but is switched off, so nothing of it is
        ' drawn unless AxisEnabled is changed later.
        Me.m_ChartArea_Eff_S.AxisX2.Title = "[CFM]"
        Me.m_ChartArea_Eff_S.AxisX2.Enabled = AxisEnabled.False
        Me.m_ChartArea_Eff_S.AxisX2.LineWidth = 3
        Me.m_ChartArea_Eff_S.AxisX2.Minimum = 0
        Me.m_ChartArea_Eff_S.AxisX2.MajorGrid.Enabled = False
        Me.m_ChartArea_Eff_S.AxisX2.MinorTickMark.Enabled = True
        Me.m_ChartArea_Eff_S.AxisX2.TitleAlignment = StringAlignment.Far

        Me.m_ChartArea_Eff_S.AxisY.LineWidth = 3
        Me.m_ChartArea_Eff_S.AxisY.Minimum = 0
        Me.m_ChartArea_Eff_S.AxisY.Interval = 50
        Me.m_ChartArea_Eff_S.AxisY.MinorGrid.Interval = 10
        Me.m_ChartArea_Eff_S.AxisY.MinorGrid.LineDashStyle = ChartDashStyle.Dash
        Me.m_ChartArea_Eff_S.AxisY.MajorGrid.Enabled = Me.CheckBox_MajorGrid.Checked
        Me.m_ChartArea_Eff_S.AxisY.MajorGrid.LineColor = Color.LightGray
        Me.m_ChartArea_Eff_S.AxisY.MinorGrid.Enabled = Me.CheckBox_MinorGrid.Checked
        Me.m_ChartArea_Eff_S.AxisY.MinorTickMark.Enabled = True
        Me.m_ChartArea_Eff_S.AxisY.TitleAlignment = StringAlignment.Far


        ' Removes every series, including any work point added earlier, so callers must add series
        ' again after re-initialising.
        Me.Chart_Eff_S.Series.Clear()
        Me.m_ChartArea_Eff_S.AxisX.Maximum = 0
        Me.m_ChartArea_Eff_S.AxisY.Maximum = 0

        ' These replace the Minimum of 0 set above. After this method both axes hold Minimum
        ' 100000 and Maximum 0.
        Me.m_ChartArea_Eff_S.AxisX.Minimum = 100000
        Me.m_ChartArea_Eff_S.AxisY.Minimum = 100000

        Me.Chart_Eff_S.Legends(0).Docking = Docking.Right
        ' The string must match the Name of m_ChartArea_Eff_S so that the legend docks inside that
        ' area rather than beside the chart.
        Me.Chart_Eff_S.Legends(0).DockedToChartArea = "Eff_S"
        Me.Chart_Eff_S.Legends(0).LegendStyle = LegendStyle.Column


        '用來設定作業點的樣式
        Me.m_WorkPoint_Eff_S.BorderDashStyle = ChartDashStyle.Solid
        Me.m_WorkPoint_Eff_S.ChartType = SeriesChartType.Spline
        Me.m_WorkPoint_Eff_S.BorderWidth = 1
        Me.m_WorkPoint_Eff_S.Color = Color.Black
        ' X values are treated as unsigned integers for labelling, so airflow labels show as whole
        ' numbers.
        Me.m_WorkPoint_Eff_S.XValueType = ChartValueType.UInt32
        Me.m_WorkPoint_Eff_S.IsValueShownAsLabel = False
        Me.m_WorkPoint_Eff_S.MarkerStyle = MarkerStyle.Circle
        Me.m_WorkPoint_Eff_S.MarkerSize = 8
        Me.m_WorkPoint_Eff_S.IsVisibleInLegend = False
        ' The chart replaces #VALX and #VALY with each point's X and Y. A point at (1200, 45) is
        ' labelled "1200 m³/h@45 %". The label shows even though IsValueShownAsLabel is False.
        Me.m_WorkPoint_Eff_S.Label = "#VALX m³/h@#VALY %"


    End Sub


    ''' <summary>
    ''' Same setup as ChartInitial_Efficiency_S, applied to Chart_Eff_T, m_ChartArea_Eff_T and
    ''' m_WorkPoint_Eff_T, with the legend docked to the area named "Eff_T".
    ''' </summary>
    Private Sub ChartInitial_Efficiency_T()

        '初始化圖表顯示結構
        Me.Chart_Eff_T.ChartAreas.Clear()
        Me.Chart_Eff_T.ChartAreas.Add(m_ChartArea_Eff_T)


        Me.m_ChartArea_Eff_T.BackColor = Color.Transparent
        Me.m_ChartArea_Eff_T.AxisX.IsMarginVisible = True
        Me.m_ChartArea_Eff_T.AxisX.Title = LangConv("Form_Curve", "1116", "")
        Me.m_ChartArea_Eff_T.AxisY.Title = LangConv("Form_Curve", "1119", "")

        '設定圖標題的呈現位置
        Me.Chart_Eff_T.Legends(0).BackColor = Color.Transparent
        Me.Chart_Eff_T.Legends(0).Docking = Docking.Right
        Me.Chart_Eff_T.Legends(0).LegendStyle = LegendStyle.Column
        Me.Chart_Eff_T.Legends(0).ForeColor = Color.DeepPink
        Me.Chart_Eff_T.Legends(0).Enabled = True

        Me.m_ChartArea_Eff_T.AxisX.LineWidth = 3
        Me.m_ChartArea_Eff_T.AxisX.Minimum = 0
        Me.m_ChartArea_Eff_T.AxisX.Interval = 50
        Me.m_ChartArea_Eff_T.AxisX.MinorGrid.Interval = 10
        Me.m_ChartArea_Eff_T.AxisX.MinorGrid.LineDashStyle = ChartDashStyle.Dash
        Me.m_ChartArea_Eff_T.AxisX.MajorGrid.Enabled = Me.CheckBox_MajorGrid.Checked
        Me.m_ChartArea_Eff_T.AxisX.MajorGrid.LineColor = Color.LightGray
        Me.m_ChartArea_Eff_T.AxisX.MinorGrid.Enabled = Me.CheckBox_MinorGrid.Checked
        Me.m_ChartArea_Eff_T.AxisX.MinorTickMark.Enabled = True
        Me.m_ChartArea_Eff_T.AxisX.TitleAlignment = StringAlignment.Far

        Me.m_ChartArea_Eff_T.AxisX2.Title = "[CFM]"
        Me.m_ChartArea_Eff_T.AxisX2.Enabled = AxisEnabled.False
        Me.m_ChartArea_Eff_T.AxisX2.LineWidth = 3
        Me.m_ChartArea_Eff_T.AxisX2.Minimum = 0
        Me.m_ChartArea_Eff_T.AxisX2.MajorGrid.Enabled = False
        Me.m_ChartArea_Eff_T.AxisX2.MinorTickMark.Enabled = True
        Me.m_ChartArea_Eff_T.AxisX2.TitleAlignment = StringAlignment.Far

        Me.m_ChartArea_Eff_T.AxisY.LineWidth = 3
        Me.m_ChartArea_Eff_T.AxisY.Minimum = 0
        Me.m_ChartArea_Eff_T.AxisY.Interval = 50
        Me.m_ChartArea_Eff_T.AxisY.MinorGrid.Interval = 10
        Me.m_ChartArea_Eff_T.AxisY.MinorGrid.LineDashStyle = ChartDashStyle.Dash
        Me.m_ChartArea_Eff_T.AxisY.MajorGrid.Enabled = Me.CheckBox_MajorGrid.Checked
        Me.m_ChartArea_Eff_T.AxisY.MajorGrid.LineColor = Color.LightGray
        Me.m_ChartArea_Eff_T.AxisY.MinorGrid.Enabled = Me.CheckBox_MinorGrid.Checked
        Me.m_ChartArea_Eff_T.AxisY.MinorTickMark.Enabled = True
        Me.m_ChartArea_Eff_T.AxisY.TitleAlignment = StringAlignment.Far


        Me.Chart_Eff_T.Series.Clear()
        Me.m_ChartArea_Eff_T.AxisX.Maximum = 0
        Me.m_ChartArea_Eff_T.AxisY.Maximum = 0

        ' As in the S chart, these override the Minimum of 0 set above, leaving Minimum 100000 and
        ' Maximum 0 on both axes.
        Me.m_ChartArea_Eff_T.AxisX.Minimum = 100000
        Me.m_ChartArea_Eff_T.AxisY.Minimum = 100000

        Me.Chart_Eff_T.Legends(0).Docking = Docking.Right
        Me.Chart_Eff_T.Legends(0).DockedToChartArea = "Eff_T"
        Me.Chart_Eff_T.Legends(0).LegendStyle = LegendStyle.Column


        '用來設定作業點的樣式
        Me.m_WorkPoint_Eff_T.BorderDashStyle = ChartDashStyle.Solid
        Me.m_WorkPoint_Eff_T.ChartType = SeriesChartType.Spline
        Me.m_WorkPoint_Eff_T.BorderWidth = 1
        Me.m_WorkPoint_Eff_T.Color = Color.Black
        Me.m_WorkPoint_Eff_T.XValueType = ChartValueType.UInt32
        Me.m_WorkPoint_Eff_T.IsValueShownAsLabel = False
        Me.m_WorkPoint_Eff_T.MarkerStyle = MarkerStyle.Circle
        Me.m_WorkPoint_Eff_T.MarkerSize = 8
        Me.m_WorkPoint_Eff_T.IsVisibleInLegend = False
        Me.m_WorkPoint_Eff_T.Label = "#VALX m³/h@#VALY %"


    End Sub


    ''' <summary>
    ''' Same pattern for the acoustic chart. Its Y axis is in dBA with major steps of 5 instead of
    ''' 50, and it has no minor-grid interval of its own.
    ''' </summary>
    Private Sub ChartInitial_Acoustic()
        '初始化圖表顯示結構
        Me.Chart_AcousticCurve.ChartAreas.Clear()
        Me.Chart_AcousticCurve.ChartAreas.Add(m_ChartArea_Acoustic)

        Me.m_ChartArea_Acoustic.BackColor = Color.Transparent
        Me.m_ChartArea_Acoustic.AxisX.IsMarginVisible = True
        Me.m_ChartArea_Acoustic.AxisX.Title = LangConv("Form_Curve", "1116", "")
        ' The dBA unit is appended to the translated text and is never translated.
        Me.m_ChartArea_Acoustic.AxisY.Title = LangConv("Form_Curve", "1156", "") & "[dBA]" '"noise"

        '設定圖標題的呈現位置
        Me.Chart_AcousticCurve.Legends(0).BackColor = Color.Transparent
        Me.Chart_AcousticCurve.Legends(0).Docking = Docking.Right
        Me.Chart_AcousticCurve.Legends(0).LegendStyle = LegendStyle.Column
        Me.Chart_AcousticCurve.Legends(0).ForeColor = Color.DeepPink
        Me.Chart_AcousticCurve.Legends(0).Enabled = True

        Me.m_ChartArea_Acoustic.AxisX.LineWidth = 3
        Me.m_ChartArea_Acoustic.AxisX.Minimum = 0
        Me.m_ChartArea_Acoustic.AxisX.Interval = 50
        Me.m_ChartArea_Acoustic.AxisX.MinorGrid.Interval = 10
        Me.m_ChartArea_Acoustic.AxisX.MinorGrid.LineDashStyle = ChartDashStyle.Dash
        Me.m_ChartArea_Acoustic.AxisX.MajorGrid.Enabled = Me.CheckBox_MajorGrid.Checked
        Me.m_ChartArea_Acoustic.AxisX.MajorGrid.LineColor = Color.LightGray
        Me.m_ChartArea_Acoustic.AxisX.MinorGrid.Enabled = Me.CheckBox_MinorGrid.Checked
        Me.m_ChartArea_Acoustic.AxisX.MinorTickMark.Enabled = True
        Me.m_ChartArea_Acoustic.AxisX.TitleAlignment = StringAlignment.Far

        Me.m_ChartArea_Acoustic.AxisY.LineWidth = 3
        Me.m_ChartArea_Acoustic.AxisY.Minimum = 0
        Me.m_ChartArea_Acoustic.AxisY.Interval = 5
        Me.m_ChartArea_Acoustic.AxisY.MinorGrid.LineDashStyle = ChartDashStyle.Dash
        Me.m_ChartArea_Acoustic.AxisY.MajorGrid.Enabled = Me.CheckBox_MajorGrid.Checked
        Me.m_ChartArea_Acoustic.AxisY.MajorGrid.LineColor = Color.LightGray
        Me.m_ChartArea_Acoustic.AxisY.MinorGrid.Enabled = Me.CheckBox_MinorGrid.Checked
        Me.m_ChartArea_Acoustic.AxisY.MinorTickMark.Enabled = True
        Me.m_ChartArea_Acoustic.AxisY.TitleAlignment = StringAlignment.Far


        Me.Chart_AcousticCurve.Series.Clear()

        Me.m_ChartArea_Acoustic.AxisX.Maximum = 0
        Me.m_ChartArea_Acoustic.AxisY.Maximum = 0
        Me.m_ChartArea_Acoustic.AxisX.Minimum = 100000
        Me.m_ChartArea_Acoustic.AxisY.Minimum = 100000

        Me.Chart_AcousticCurve.Legends(0).Docking = Docking.Right
        ' Must equal the Name of m_ChartArea_Acoustic for the legend to dock inside it.
        Me.Chart_AcousticCurve.Legends(0).DockedToChartArea = "Acoustic"
        Me.Chart_AcousticCurve.Legends(0).LegendStyle = LegendStyle.Column

        '用來設定作業點的樣式
        Me.m_WorkPoint_Acoustic.BorderDashStyle = ChartDashStyle.Solid
        Me.m_WorkPoint_Acoustic.ChartType = SeriesChartType.Spline
        Me.m_WorkPoint_Acoustic.BorderWidth = 1
        Me.m_WorkPoint_Acoustic.Color = Color.Black
        Me.m_WorkPoint_Acoustic.XValueType = ChartValueType.UInt32
        Me.m_WorkPoint_Acoustic.IsValueShownAsLabel = False
        Me.m_WorkPoint_Acoustic.MarkerStyle = MarkerStyle.Circle
        Me.m_WorkPoint_Acoustic.MarkerSize = 8
        Me.m_WorkPoint_Acoustic.IsVisibleInLegend = False
        ' A point at (1200, 62) is labelled "1200 m³/h@62 dBA".
        Me.m_WorkPoint_Acoustic.Label = "#VALX m³/h@#VALY dBA"


    End Sub

    ''' <summary>
    ''' Lighter setup for the octave chart: it sets no interval, minimum, maximum or grid toggles,
    ''' so the chart's automatic scaling applies. It does not dock the legend to a named area.
    ''' </summary>
    Private Sub ChartInitial_Octave()

        '初始化圖表顯示結構
        Me.Chart_Octave.ChartAreas.Clear()
        Me.Chart_Octave.ChartAreas.Add(m_ChartArea_Octave)

        Me.m_ChartArea_Octave.BackColor = Color.Transparent
        Me.m_ChartArea_Octave.AxisX.IsMarginVisible = True
        Me.m_ChartArea_Octave.AxisX.Title = LangConv("Form_Curve", "1157", "") '"Octave"
        Me.m_ChartArea_Octave.AxisY.Title = LangConv("Form_Curve", "1156", "") & "[dB]" '"noise"

        '設定圖標題的呈現位置
        Me.Chart_Octave.Legends(0).BackColor = Color.Transparent
        Me.Chart_Octave.Legends(0).Docking = Docking.Right
        Me.Chart_Octave.Legends(0).LegendStyle = LegendStyle.Column
        Me.Chart_Octave.Legends(0).ForeColor = Color.DeepPink
        Me.Chart_Octave.Legends(0).Enabled = True

        Me.m_ChartArea_Octave.AxisX.MajorGrid.LineColor = Color.LightGray
        Me.m_ChartArea_Octave.AxisY.MajorGrid.LineColor = Color.LightGray

        Me.Chart_Octave.Series.Clear()
        '用來設定作業點的樣式
        Me.m_WorkPoint_Octave.BorderDashStyle = ChartDashStyle.Solid
        ' The octave work point is drawn as columns rather than a spline. It has no marker
        ' settings, and its label shows only the Y value.
        Me.m_WorkPoint_Octave.ChartType = SeriesChartType.Column
        Me.m_WorkPoint_Octave.BorderWidth = 1
        Me.m_WorkPoint_Octave.Color = Color.Black
        Me.m_WorkPoint_Octave.XValueType = ChartValueType.UInt32
        Me.m_WorkPoint_Octave.IsValueShownAsLabel = False
        Me.m_WorkPoint_Octave.IsVisibleInLegend = False
        Me.m_WorkPoint_Octave.Label = "#VALY"
    End Sub


    ''' <summary>
    ''' Creates the two crosshair series and adds them to Chart_AirFlow. Running it a second time
    ''' would add another pair named "LineX" and "LineY", and the chart collection refuses duplicate
    ''' series names.
    ''' </summary>
    Private Sub InitialCrossLine()
        Me.m_LineX = New Series("LineX")
        Me.m_LineY = New Series("LineY")

        m_LineX.BorderDashStyle = ChartDashStyle.DashDot
        m_LineX.ChartType = SeriesChartType.Spline
        m_LineX.BorderWidth = 1
        m_LineX.Color = Color.Blue
        m_LineX.XValueType = ChartValueType.UInt32
        m_LineX.IsValueShownAsLabel = False
        m_LineX.MarkerStyle = MarkerStyle.None

        m_LineX.IsVisibleInLegend = False

        m_LineY.BorderDashStyle = ChartDashStyle.DashDot
        m_LineY.ChartType = SeriesChartType.Spline
        m_LineY.BorderWidth = 1
        m_LineY.Color = Color.Blue
        m_LineY.XValueType = ChartValueType.UInt32
        m_LineY.IsValueShownAsLabel = False
        m_LineY.MarkerStyle = MarkerStyle.None
        m_LineY.IsVisibleInLegend = False

        Me.Chart_AirFlow.Series.Add(m_LineX)
        Me.Chart_AirFlow.Series.Add(m_LineY)


    End Sub

    ''' <summary>
    ''' Redraws the crosshair through (X, Y). m_LineX becomes a horizontal line at Y from 0 to the
    ''' area's X maximum, and m_LineY a vertical line at X from 0 to the Y maximum. With X=1500,
    ''' Y=300 and axis maxima 3000 and 600, the lines run (0,300)-(3000,300) and
    ''' (1500,0)-(1500,600). ChartArea supplies only the maxima; the series stay on Chart_AirFlow.
    ''' </summary>
    Private Sub DrawCrossLine(ByVal X As Double, ByVal Y As Double, ByVal ChartArea As ChartArea)
        ' Clearing first keeps each line at exactly two points, which a spline draws straight.
        Me.m_LineX.Points.Clear()
        Me.m_LineY.Points.Clear()

        Me.m_LineX.LabelBorderWidth = 2
        Me.m_LineY.LabelBorderWidth = 2
        Me.m_LineX.LabelForeColor = Color.Blue
        Me.m_LineY.LabelForeColor = Color.Blue

        Me.m_LineX.Points.AddXY(0, Y)
        Me.m_LineX.Points.AddXY(ChartArea.AxisX.Maximum, Y)

        Me.m_LineY.Points.AddXY(X, 0)
        Me.m_LineY.Points.AddXY(X, ChartArea.AxisY.Maximum)

    End Sub

    ''' <summary>
    ''' Puts one operating point into the airflow, power, both efficiency and acoustic work-point
    ''' series. It then rebuilds the tolerance box and pipe curve on the airflow chart. Every listed
    ''' series is cleared first, so each holds only the current point.
    ''' </summary>
    Private Sub SetPipeCurveAndDP(ByVal DPParas As Class_Function.TechParas)

        Me.m_PipeCurve.Points.Clear()
        Me.m_WorkPoint_Airflow.Points.Clear()
        Me.m_RangeBox.Points.Clear()
        Me.m_WorkPoint_Power.Points.Clear()
        Me.m_WorkPoint_Eff_S.Points.Clear()
        Me.m_WorkPoint_Eff_T.Points.Clear()
        Me.m_WorkPoint_Acoustic.Points.Clear()

        Me.m_WorkPoint_Airflow.Points.AddXY(DPParas.AirFlow, DPParas.StPressure)
        Me.m_WorkPoint_Power.Points.AddXY(DPParas.AirFlow, DPParas.PowerInput)
        Me.m_WorkPoint_Eff_S.Points.AddXY(DPParas.AirFlow, DPParas.Eff_S)
        Me.m_WorkPoint_Eff_T.Points.AddXY(DPParas.AirFlow, DPParas.Eff_T)
        ' When m_NoiseType is 1 the acoustic point uses Octave_Lw_In.LA, otherwise
        ' Octave_Lp_In.LA.
        If Me.m_NoiseType = 1 Then
            Me.m_WorkPoint_Acoustic.Points.AddXY(DPParas.AirFlow, DPParas.Octave_Lw_In.LA)
        Else
            Me.m_WorkPoint_Acoustic.Points.AddXY(DPParas.AirFlow, DPParas.Octave_Lp_In.LA)
        End If


        ' The tolerances stay 0 when the main window's AirFlow checkbox is off, and then no box is
        ' drawn.
        Dim i_pc, i_py, i_up, i_low As Double

        If MyGlobal.g_MainWin.CheckBox_AirFlow.Checked = True Then

            'Tolerance up and down
            i_up = CDec(MyGlobal.g_MainWin.NumericUpDown_ToleranceUp.Value / 100)
            ' The percentages from the main window are divided by 100. Up 10 and Down 5 give i_up
            ' 0.1 and i_low 0.05.
            i_low = CDec(MyGlobal.g_MainWin.NumericUpDown_ToleranceDown.Value / 100)
            ' Draw range box   '描出限制範圍

            Me.m_RangeBox.Points.AddXY(DPParas.AirFlow - DPParas.AirFlow * i_low, DPParas.StPressure - DPParas.StPressure * i_low)
            ' Five points trace a closed rectangle, the last repeating the first. The lower
            ' tolerance shrinks both airflow and pressure, and the upper grows both. AirFlow 1000,
            ' StPressure 200, i_up 0.1 and i_low 0.05 give corners (950,190), (950,220),
            ' (1100,220), (1100,190) and back to (950,190).
            Me.m_RangeBox.Points.AddXY(DPParas.AirFlow - DPParas.AirFlow * i_low, DPParas.StPressure + DPParas.StPressure * i_up)
            Me.m_RangeBox.Points.AddXY(DPParas.AirFlow + DPParas.AirFlow * i_up, DPParas.StPressure + DPParas.StPressure * i_up)
            Me.m_RangeBox.Points.AddXY(DPParas.AirFlow + DPParas.AirFlow * i_up, DPParas.StPressure - DPParas.StPressure * i_low)
            Me.m_RangeBox.Points.AddXY(DPParas.AirFlow - DPParas.AirFlow * i_low, DPParas.StPressure - DPParas.StPressure * i_low)

        End If

        'draw pipe flow curve  '決定單位與比例
        Dim i_k2, i_pi, i_max_air As Double

        ' Fits P = k·(Q/3600)² through the operating point, so the curve passes through it.
        ' AirFlow 1800 and StPressure 200 give 200 / 0.5² = 800. Double division does not throw,
        ' so an AirFlow of 0 yields an infinite or NaN i_k2 instead of an exception.
        i_k2 = DPParas.StPressure / ((DPParas.AirFlow / 3600) * (DPParas.AirFlow / 3600))
        i_pi = 0
        i_py = 0
        ' Solves the curve for the airflow where it reaches the Y-axis maximum. With k 800 and Y
        ' maximum 400, sqrt(400/800)·3600 ≈ 2546. The result is capped at the X-axis maximum so
        ' the curve stays inside the plot.
        i_max_air = Sqrt((Me.m_ChartArea_Airflow.AxisY.Maximum) / i_k2) * 3600 '取得最大風量與靜壓的比例
        If i_max_air > Me.m_ChartArea_Airflow.AxisX.Maximum Then i_max_air = Me.m_ChartArea_Airflow.AxisX.Maximum
        i_pc = i_max_air / 10

        ' Eleven points, i = 0 to 10, are spaced evenly from 0 to i_max_air. In the example above
        ' the last point is about (2546, 400), on the top of the axis.
        For i = 0 To 10
            i_pi = i * i_pc / 3600
            i_py = i_k2 * (i_pi) * (i_pi)
            Me.m_PipeCurve.Points.AddXY(i_pi * 3600, i_py)
        Next

        '以i_k2分成n份後再畫曲線
    End Sub

    ''' <summary>
    ''' Same operating point, tolerance box and pipe curve as SetPipeCurveAndDP, but only for the
    ''' airflow chart. Power, efficiency and acoustic series are left untouched.
    ''' </summary>
    Private Sub SetPipeCurveAndDP_AC(ByVal DPParas As Class_Function.TechParas)

        Me.m_PipeCurve.Points.Clear()
        Me.m_WorkPoint_Airflow.Points.Clear()
        Me.m_RangeBox.Points.Clear()


        Me.m_WorkPoint_Airflow.Points.AddXY(DPParas.AirFlow, DPParas.StPressure)

        Dim i_pc, i_py, i_up, i_low As Double

        If MyGlobal.g_MainWin.CheckBox_AirFlow.Checked = True Then
            'Tolerance up and down
            i_up = CDec(MyGlobal.g_MainWin.NumericUpDown_ToleranceUp.Value / 100)
            i_low = CDec(MyGlobal.g_MainWin.NumericUpDown_ToleranceDown.Value / 100)
            ' Draw range box   '描出限制範圍
            Me.m_RangeBox.Points.AddXY(DPParas.AirFlow - DPParas.AirFlow * i_low, DPParas.StPressure - DPParas.StPressure * i_low)
            Me.m_RangeBox.Points.AddXY(DPParas.AirFlow - DPParas.AirFlow * i_low, DPParas.StPressure + DPParas.StPressure * i_up)
            Me.m_RangeBox.Points.AddXY(DPParas.AirFlow + DPParas.AirFlow * i_up, DPParas.StPressure + DPParas.StPressure * i_up)
            Me.m_RangeBox.Points.AddXY(DPParas.AirFlow + DPParas.AirFlow * i_up, DPParas.StPressure - DPParas.StPressure * i_low)
            Me.m_RangeBox.Points.AddXY(DPParas.AirFlow - DPParas.AirFlow * i_low, DPParas.StPressure - DPParas.StPressure * i_low)
        End If

        'draw pipe flow curve  '決定單位與比例
        Dim i_k2, i_pi, i_max_air As Double

        i_k2 = DPParas.StPressure / ((DPParas.AirFlow / 3600) * (DPParas.AirFlow / 3600))
        i_pi = 0
        i_py = 0
        i_max_air = Sqrt((Me.m_ChartArea_Airflow.AxisY.Maximum) / i_k2) * 3600 '取得最大風量與靜壓的比例
        If i_max_air > Me.m_ChartArea_Airflow.AxisX.Maximum Then i_max_air = Me.m_ChartArea_Airflow.AxisX.Maximum
        i_pc = i_max_air / 10

        For i = 0 To 10
            i_pi = i * i_pc / 3600
            i_py = i_k2 * (i_pi) * (i_pi)
            Me.m_PipeCurve.Points.AddXY(i_pi * 3600, i_py)
        Next

        ' After filling them, these three series are explicitly made visible.
        Me.m_PipeCurve.Enabled = True
        Me.m_WorkPoint_Airflow.Enabled = True
        Me.m_RangeBox.Enabled = True


        '以i_k2分成n份後再畫曲線
    End Sub

    ''' <summary>
    ''' Turns Curve into a single-point marker: a blue five-point star labelled "η max." at
    ''' (Airflow, StPressure). The clear means repeated calls move the star rather than add more.
    ''' </summary>
    Private Sub SetMaxEff(ByVal Curve As DataVisualization.Charting.Series, ByVal Airflow As Double, ByVal StPressure As Double)

        Curve.Points.Clear()
        Curve.BorderDashStyle = ChartDashStyle.Solid
        Curve.ChartType = SeriesChartType.Spline
        Curve.BorderWidth = 1
        Curve.Color = Color.DeepSkyBlue
        Curve.XValueType = ChartValueType.UInt32
        Curve.IsValueShownAsLabel = False
        Curve.MarkerStyle = DataVisualization.Charting.MarkerStyle.Star5
        Curve.MarkerSize = 12
        Curve.IsVisibleInLegend = False
        Curve.Label = "η max."
        Curve.LabelForeColor = Color.DeepSkyBlue
        Curve.Points.AddXY(Airflow, StPressure)

    End Sub


    ''' <summary>
    ''' Sets the legend text of Curve from the motor type and test data. For "AC", Voltage 230 and
    ''' Frequency 50 give "230V 50Hz", followed by the connection unless it is "N/A". For "EC" or
    ''' "DC", a numeric Connection such as "24" gives "+24V", and anything else gives "undefine".
    ''' Any other motor type leaves LegendText unchanged.
    ''' </summary>
    Private Sub SetCurveLengend(ByRef Curve As DataVisualization.Charting.Series, ByVal MotorType As String, ByVal TestInfo As Class_MZProduct.TestInfo)
        If MotorType = "AC" Then
            If TestInfo.Connection <> "N/A" Then
                Curve.LegendText = TestInfo.Voltage & "V " & TestInfo.Frequency & "Hz " & TestInfo.Connection
            Else
                Curve.LegendText = TestInfo.Voltage & "V " & TestInfo.Frequency & "Hz"
            End If
        ElseIf (MotorType = "EC") Or (MotorType = "DC") Then
            If IsNumeric(TestInfo.Connection) Then
                Curve.LegendText = "+" & TestInfo.Connection & "V"
            Else
                Curve.LegendText = "undefine"
            End If
        End If
    End Sub


End Class
