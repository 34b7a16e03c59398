' Sets up the four charts of the fan grid form and fills its two result lists. Each ChartInitial
' routine clears its Chart control, attaches a chart area kept in a form field, styles the title,
' legend and axes, and configures a work point series that is also held in a field. Only the
' octave routine adds its series to the chart, and it seeds that series with one point. ShowResult
' lists every fan in m_ResultFans, ShowDPParaList lists the duty point parameters of one chosen
' fan, and GetFanData loads product data for the fan at m_CurrentShowIndex into m_CurrentFanData.
' All of these work on shared form fields, so the chart area and series fields must exist before
' the chart routines run, and m_ResultFans must be filled before either list routine is called.
Imports System.Windows.Forms.DataVisualization.Charting
Imports PrilaRen.MyGlobal

Partial Public Class Form_FanGrid
    Inherits System.Windows.Forms.Form

    '搜索出来的机型


    Private Sub ChartInitial_AirFlow()
        Dim AirFlowTitle As Title
        ' Clearing areas, titles and series first lets the routine run again without stacking a
        ' second area or title. The chart area and work point series are form fields, so settings
        ' made on them carry over between calls.
        Chart_Airflow.ChartAreas.Clear()
        Chart_Airflow.Titles.Clear()
        Chart_Airflow.Series.Clear()

        ' Each call builds a new Title and Font. The Titles.Clear above drops the previous title,
        ' so repeated calls still show only one.
        AirFlowTitle = New Title("Air performance")
        AirFlowTitle.Font = New Font("Arial Narrow", 12)
        AirFlowTitle.ForeColor = Color.HotPink
        Chart_Airflow.Titles.Add(AirFlowTitle)

        ' Attaches the shared m_ChartArea_Airflow object. Everything set on it below applies to
        ' this chart even though it is set after the area is added.
        Chart_Airflow.ChartAreas.Add(m_ChartArea_Airflow)

        m_ChartArea_Airflow.BackColor = Color.Transparent
        m_ChartArea_Airflow.AxisX.IsMarginVisible = True
        m_ChartArea_Airflow.AxisX.Title = "Airflow[m³/h]"
        m_ChartArea_Airflow.AxisY.Title = "Static pressure[Pa]"

        ' Legends(0) needs the chart to have at least one legend already; indexing an empty
        ' collection throws.
        Chart_Airflow.Legends(0).BackColor = Color.Transparent
        Chart_Airflow.Legends(0).Docking = Docking.Right
        Chart_Airflow.Legends(0).LegendStyle = LegendStyle.Column
        Chart_Airflow.Legends(0).ForeColor = Color.DeepPink

        Chart_Airflow.AntiAliasing = AntiAliasingStyles.All
        Chart_Airflow.TextAntiAliasingQuality = TextAntiAliasingQuality.High

        ' Primary X axis: major gridlines every 50 in light grey. The minor interval of 10 and its
        ' dash style are set, but the minor grid stays off, so only minor tick marks appear.
        m_ChartArea_Airflow.AxisX.LineWidth = 3
        m_ChartArea_Airflow.AxisX.Minimum = 0
        m_ChartArea_Airflow.AxisX.Interval = 50
        m_ChartArea_Airflow.AxisX.MinorGrid.Interval = 10
        m_ChartArea_Airflow.AxisX.MinorGrid.LineDashStyle = ChartDashStyle.Dash
        m_ChartArea_Airflow.AxisX.MajorGrid.Enabled = True
        m_ChartArea_Airflow.AxisX.MinorGrid.Enabled = False
        m_ChartArea_Airflow.AxisX.MinorTickMark.Enabled = True
        m_ChartArea_Airflow.AxisX.TitleAlignment = StringAlignment.Far
        m_ChartArea_Airflow.AxisX.MajorGrid.LineColor = Color.LightGray  '设置主网格线颜色 
        m_ChartArea_Airflow.AxisX.MinorGrid.LineColor = Color.LightGray  '设置副网格线颜色
        m_ChartArea_Airflow.AxisX.Enabled = AxisEnabled.True
        ' The secondary top and right axes carry the CFM and inH2O titles. Here they get only a
        ' title, line width and zero start; no interval or maximum is set for them in this
        ' routine.
        m_ChartArea_Airflow.AxisX2.Title = "[CFM]"
        m_ChartArea_Airflow.AxisX2.Enabled = AxisEnabled.True

        m_ChartArea_Airflow.AxisX2.LineWidth = 3
        m_ChartArea_Airflow.AxisX2.Minimum = 0
        m_ChartArea_Airflow.AxisX2.MajorGrid.Enabled = False
        m_ChartArea_Airflow.AxisX2.MinorTickMark.Enabled = True
        m_ChartArea_Airflow.AxisX2.TitleAlignment = StringAlignment.Far
        m_ChartArea_Airflow.AxisX2.IsStartedFromZero = True

        m_ChartArea_Airflow.AxisY.LineWidth = 3
        m_ChartArea_Airflow.AxisY.Minimum = 0
        m_ChartArea_Airflow.AxisY.Interval = 50
        m_ChartArea_Airflow.AxisY.MinorGrid.Interval = 10
        m_ChartArea_Airflow.AxisY.MinorGrid.LineDashStyle = ChartDashStyle.Dash
        m_ChartArea_Airflow.AxisY.MajorGrid.Enabled = True
        m_ChartArea_Airflow.AxisY.MinorGrid.Enabled = False
        m_ChartArea_Airflow.AxisY.MinorTickMark.Enabled = True
        m_ChartArea_Airflow.AxisY.TitleAlignment = StringAlignment.Far
        m_ChartArea_Airflow.AxisY.MajorGrid.LineColor = Color.LightGray  '设置主网格线颜色 
        m_ChartArea_Airflow.AxisY.MinorGrid.LineColor = Color.LightGray  '设置副网格线颜色
        m_ChartArea_Airflow.AxisY.Enabled = AxisEnabled.True
        ' AxisY2 uses Near title alignment, while every other axis title in these charts uses Far.
        m_ChartArea_Airflow.AxisY2.Enabled = AxisEnabled.True
        m_ChartArea_Airflow.AxisY2.Title = "[inH2O]"
        m_ChartArea_Airflow.AxisY2.LineWidth = 3
        m_ChartArea_Airflow.AxisY2.Minimum = 0
        m_ChartArea_Airflow.AxisY2.MajorGrid.Enabled = False
        m_ChartArea_Airflow.AxisY2.MinorTickMark.Enabled = True
        m_ChartArea_Airflow.AxisY2.TitleAlignment = StringAlignment.Near


        Chart_Airflow.Series.Clear()

        ' These run after the axis setup above, so they replace the Minimum of 0 set earlier. Both
        ' primary axes leave this method with Maximum 0 and Minimum 100000.
        m_ChartArea_Airflow.AxisX.Maximum = 0
        m_ChartArea_Airflow.AxisY.Maximum = 0
        m_ChartArea_Airflow.AxisX.Minimum = 100000
        m_ChartArea_Airflow.AxisY.Minimum = 100000


        ' The work point series is styled but not added to Chart_Airflow here. After the
        ' Series.Clear above, it is not part of the chart until it is added elsewhere.
        m_WorkPoint_Airflow.BorderDashStyle = ChartDashStyle.Solid
        m_WorkPoint_Airflow.ChartType = SeriesChartType.Spline
        m_WorkPoint_Airflow.BorderWidth = 1
        m_WorkPoint_Airflow.Color = Color.Black
        m_WorkPoint_Airflow.XValueType = ChartValueType.UInt32
        m_WorkPoint_Airflow.IsValueShownAsLabel = False
        m_WorkPoint_Airflow.MarkerStyle = MarkerStyle.Circle
        m_WorkPoint_Airflow.MarkerSize = 8
        m_WorkPoint_Airflow.IsVisibleInLegend = False

        ' Only the airflow work point is given Enabled = False. The power and efficiency routines
        ' do not set Enabled on their work points.
        m_WorkPoint_Airflow.Enabled = False
        ' #VALX and #VALY are chart keywords replaced by each point's X and Y values. A point at X
        ' 1200, Y 350 is labelled "1200 m³/h@350 Pa".
        m_WorkPoint_Airflow.Label = "#VALX m³/h@#VALY Pa"
    End Sub

    Private Sub ChartInitial_Power()
        Dim PowerTitle As Title
        ' Follows the same reset-then-build order as the airflow chart. Here AxisX2 is titled but
        ' disabled, and AxisY2 is not touched, so only the primary axes are shown.
        Chart_Power.ChartAreas.Clear()
        Chart_Power.Titles.Clear()
        Chart_Power.Series.Clear()

        Chart_Power.ChartAreas.Add(m_ChartArea_Power)

        PowerTitle = New Title("Power input")
        PowerTitle.Font = New Font("Arial Narrow", 12)
        PowerTitle.ForeColor = Color.HotPink
        Chart_Power.Titles.Add(PowerTitle)

        m_ChartArea_Power.BackColor = Color.Transparent
        m_ChartArea_Power.AxisX.IsMarginVisible = True
        m_ChartArea_Power.AxisX.Title = "Airflow[m³/h]"
        m_ChartArea_Power.AxisY.Title = "Power input[W]"

        Chart_Power.Legends(0).BackColor = Color.Transparent
        Chart_Power.Legends(0).Docking = Docking.Right
        Chart_Power.Legends(0).LegendStyle = LegendStyle.Column
        Chart_Power.Legends(0).ForeColor = Color.DeepPink
        Chart_Power.Legends(0).Enabled = True

        m_ChartArea_Power.AxisX.LineWidth = 3
        m_ChartArea_Power.AxisX.Minimum = 0
        m_ChartArea_Power.AxisX.Interval = 50
        m_ChartArea_Power.AxisX.MinorGrid.Interval = 10
        m_ChartArea_Power.AxisX.MinorGrid.LineDashStyle = ChartDashStyle.Dash
        m_ChartArea_Power.AxisX.MajorGrid.Enabled = True
        m_ChartArea_Power.AxisX.MajorGrid.LineColor = Color.LightGray
        m_ChartArea_Power.AxisX.MinorGrid.Enabled = False
        m_ChartArea_Power.AxisX.MinorTickMark.Enabled = True
        m_ChartArea_Power.AxisX.TitleAlignment = StringAlignment.Far
        m_ChartArea_Power.AxisX.Enabled = AxisEnabled.True
        m_ChartArea_Power.AxisX2.Title = "[CFM]"
        m_ChartArea_Power.AxisX2.Enabled = AxisEnabled.False

        m_ChartArea_Power.AxisX2.LineWidth = 3
        m_ChartArea_Power.AxisX2.Minimum = 0
        m_ChartArea_Power.AxisX2.MajorGrid.Enabled = False
        m_ChartArea_Power.AxisX2.MinorTickMark.Enabled = True
        m_ChartArea_Power.AxisX2.TitleAlignment = StringAlignment.Far

        m_ChartArea_Power.AxisY.LineWidth = 3
        m_ChartArea_Power.AxisY.Minimum = 0
        m_ChartArea_Power.AxisY.Interval = 50
        m_ChartArea_Power.AxisY.MinorGrid.Interval = 10
        m_ChartArea_Power.AxisY.MinorGrid.LineDashStyle = ChartDashStyle.Dash
        m_ChartArea_Power.AxisY.MajorGrid.Enabled = True
        m_ChartArea_Power.AxisY.MajorGrid.LineColor = Color.LightGray
        m_ChartArea_Power.AxisY.MinorGrid.Enabled = False
        m_ChartArea_Power.AxisY.MinorTickMark.Enabled = True
        m_ChartArea_Power.AxisY.TitleAlignment = StringAlignment.Far
        m_ChartArea_Power.AxisY.Enabled = AxisEnabled.True

        Chart_Power.Series.Clear()

        ' As in the airflow chart, these follow the Minimum = 0 lines and overwrite them. Both
        ' primary axes end with Maximum 0 and Minimum 100000.
        m_ChartArea_Power.AxisX.Maximum = 0
        m_ChartArea_Power.AxisY.Maximum = 0
        m_ChartArea_Power.AxisX.Minimum = 100000
        m_ChartArea_Power.AxisY.Minimum = 100000


        Chart_Power.Legends(0).Docking = Docking.Right
        ' Docks the legend to the chart area named "Power". That name has to equal the Name of
        ' m_ChartArea_Power for the legend to attach to it.
        Chart_Power.Legends(0).DockedToChartArea = "Power"
        Chart_Power.Legends(0).LegendStyle = LegendStyle.Column

        m_WorkPoint_Power.BorderDashStyle = ChartDashStyle.Solid
        m_WorkPoint_Power.ChartType = SeriesChartType.Spline
        m_WorkPoint_Power.BorderWidth = 1
        m_WorkPoint_Power.Color = Color.Black
        m_WorkPoint_Power.XValueType = ChartValueType.UInt32
        m_WorkPoint_Power.IsValueShownAsLabel = False
        m_WorkPoint_Power.MarkerStyle = MarkerStyle.Circle
        m_WorkPoint_Power.MarkerSize = 8
        m_WorkPoint_Power.IsVisibleInLegend = False
        ' Uses the same keyword label as the airflow work point, with W as the unit. A point at X
        ' 1200, Y 85 reads "1200 m³/h@85 W".
        m_WorkPoint_Power.Label = "#VALX m³/h@#VALY W"
    End Sub

    Private Sub ChartInitial_Efficiency_S()
        Dim Eff_S_Title As Title
        ' Builds the static efficiency chart the same way as the power chart, with the Y axis
        ' titled in percent and AxisX2 disabled.
        Chart_Eff_S.ChartAreas.Clear()
        Chart_Eff_S.Titles.Clear()
        Chart_Eff_S.Series.Clear()

        Chart_Eff_S.ChartAreas.Add(m_ChartArea_Eff_S)

        Eff_S_Title = New Title("Overall static efficiency")
        Eff_S_Title.Font = New Font("Arial Narrow", 12)
        Eff_S_Title.ForeColor = Color.HotPink
        Chart_Eff_S.Titles.Add(Eff_S_Title)

        m_ChartArea_Eff_S.BackColor = Color.Transparent
        m_ChartArea_Eff_S.AxisX.IsMarginVisible = True
        m_ChartArea_Eff_S.AxisX.Title = "Airflow[m³/h]"
        m_ChartArea_Eff_S.AxisY.Title = "Static efficiency[%]"

        Chart_Eff_S.Legends(0).BackColor = Color.Transparent
        Chart_Eff_S.Legends(0).Docking = Docking.Right
        Chart_Eff_S.Legends(0).LegendStyle = LegendStyle.Column
        Chart_Eff_S.Legends(0).ForeColor = Color.DeepPink
        Chart_Eff_S.Legends(0).Enabled = True

        m_ChartArea_Eff_S.AxisX.LineWidth = 3
        m_ChartArea_Eff_S.AxisX.Minimum = 0
        m_ChartArea_Eff_S.AxisX.Interval = 50
        m_ChartArea_Eff_S.AxisX.MinorGrid.Interval = 10
        m_ChartArea_Eff_S.AxisX.MinorGrid.LineDashStyle = ChartDashStyle.Dash
        m_ChartArea_Eff_S.AxisX.MajorGrid.Enabled = True
        m_ChartArea_Eff_S.AxisX.MajorGrid.LineColor = Color.LightGray
        m_ChartArea_Eff_S.AxisX.MinorGrid.Enabled = False
        m_ChartArea_Eff_S.AxisX.MinorTickMark.Enabled = True
        m_ChartArea_Eff_S.AxisX.TitleAlignment = StringAlignment.Far
        m_ChartArea_Eff_S.AxisX.Enabled = AxisEnabled.True
        m_ChartArea_Eff_S.AxisX2.Title = "[CFM]"
        m_ChartArea_Eff_S.AxisX2.Enabled = AxisEnabled.False

        m_ChartArea_Eff_S.AxisX2.LineWidth = 3
        m_ChartArea_Eff_S.AxisX2.Minimum = 0
        m_ChartArea_Eff_S.AxisX2.MajorGrid.Enabled = False
        m_ChartArea_Eff_S.AxisX2.MinorTickMark.Enabled = True
        m_ChartArea_Eff_S.AxisX2.TitleAlignment = StringAlignment.Far

        m_ChartArea_Eff_S.AxisY.LineWidth = 3
        m_ChartArea_Eff_S.AxisY.Minimum = 0
        m_ChartArea_Eff_S.AxisY.Interval = 50
        m_ChartArea_Eff_S.AxisY.MinorGrid.Interval = 10
        m_ChartArea_Eff_S.AxisY.MinorGrid.LineDashStyle = ChartDashStyle.Dash
        m_ChartArea_Eff_S.AxisY.MajorGrid.Enabled = True
        m_ChartArea_Eff_S.AxisY.MajorGrid.LineColor = Color.LightGray
        m_ChartArea_Eff_S.AxisY.MinorGrid.Enabled = False
        m_ChartArea_Eff_S.AxisY.MinorTickMark.Enabled = True
        m_ChartArea_Eff_S.AxisY.TitleAlignment = StringAlignment.Far
        m_ChartArea_Eff_S.AxisY.Enabled = AxisEnabled.True

        Chart_Eff_S.Series.Clear()

        ' These overwrite the Minimum = 0 set above, leaving Maximum 0 and Minimum 100000 on both
        ' primary axes.
        m_ChartArea_Eff_S.AxisX.Maximum = 0
        m_ChartArea_Eff_S.AxisY.Maximum = 0
        m_ChartArea_Eff_S.AxisX.Minimum = 100000
        m_ChartArea_Eff_S.AxisY.Minimum = 100000


        Chart_Eff_S.Legends(0).Docking = Docking.Right
        ' Docks the legend to a chart area named "Eff_S", which has to be the Name of
        ' m_ChartArea_Eff_S.
        Chart_Eff_S.Legends(0).DockedToChartArea = "Eff_S"
        Chart_Eff_S.Legends(0).LegendStyle = LegendStyle.Column

        m_WorkPoint_Eff_S.BorderDashStyle = ChartDashStyle.Solid
        m_WorkPoint_Eff_S.ChartType = SeriesChartType.Spline
        m_WorkPoint_Eff_S.BorderWidth = 1
        m_WorkPoint_Eff_S.Color = Color.Black
        m_WorkPoint_Eff_S.XValueType = ChartValueType.UInt32
        m_WorkPoint_Eff_S.IsValueShownAsLabel = False
        m_WorkPoint_Eff_S.MarkerStyle = MarkerStyle.Circle
        m_WorkPoint_Eff_S.MarkerSize = 8
        m_WorkPoint_Eff_S.IsVisibleInLegend = False
        ' Same label pattern in percent. A point at X 1200, Y 45 reads "1200 m³/h@45 %".
        m_WorkPoint_Eff_S.Label = "#VALX m³/h@#VALY %"
    End Sub


    Private Sub ChartInitial_Octave()
        ' The octave chart gets fewer settings than the others. No axis width, interval or limits
        ' are set here; the X major grid is switched off, and only the colour of the Y major grid
        ' is set.
        Chart_Octave.ChartAreas.Clear()
        Chart_Octave.ChartAreas.Add(m_ChartArea_Octave)

        m_ChartArea_Octave.BackColor = Color.Transparent
        Chart_Octave.Series.Clear()

        Chart_Octave.Titles.Clear()

        Dim Octave_Title As Title
        ' The title is added before its font and colour are set. It is the same object, so those
        ' later settings still show.
        Octave_Title = New Title("Octave sound power spectrum(Single fan,Suction side)")
        Chart_Octave.Titles.Add(Octave_Title)

        Octave_Title.Font = New Font("Arial Narrow", 12)
        Octave_Title.ForeColor = Color.HotPink
        m_ChartArea_Octave.AxisX.IsMarginVisible = True
        m_ChartArea_Octave.AxisX.Title = "Center frequency[Hz]"
        m_ChartArea_Octave.AxisY.Title = "Lw_In[dB]"
        m_ChartArea_Octave.AxisX.TitleFont = New Font("Arial Narrow", 8)
        m_ChartArea_Octave.AxisY.TitleFont = New Font("Arial Narrow", 8)

        Chart_Octave.Legends(0).Docking = Docking.Right
        Chart_Octave.Legends(0).DockedToChartArea = ""
        Chart_Octave.Legends(0).LegendStyle = LegendStyle.Column
        Chart_Octave.Legends(0).ForeColor = Color.DeepPink
        Chart_Octave.Legends(0).Enabled = True


        m_ChartArea_Octave.AxisX.MajorGrid.LineColor = Color.LightGray  '设置主网格线颜色 
        m_ChartArea_Octave.AxisX.MajorGrid.Enabled = False
        m_ChartArea_Octave.AxisY.MajorGrid.LineColor = Color.LightGray


        ' Series are cleared again right before the work point is added, so this series ends up as
        ' the chart's only one.
        Chart_Octave.Series.Clear()


        ' Unlike the other charts, the octave work point is created fresh on each call and added
        ' to the chart. This replaces whatever element 0 of m_WorkPoint_Octave held, so that array
        ' must already have an element 0.
        m_WorkPoint_Octave(0) = New Series("")
        Chart_Octave.Series.Add(m_WorkPoint_Octave(0))

        m_WorkPoint_Octave(0).BorderDashStyle = ChartDashStyle.Solid
        ' Drawn as columns. The "#VALY" label prints each column's Y value on it.
        m_WorkPoint_Octave(0).ChartType = SeriesChartType.Column
        m_WorkPoint_Octave(0).BorderWidth = 1
        m_WorkPoint_Octave(0).Color = Color.Red
        m_WorkPoint_Octave(0).XValueType = ChartValueType.UInt32
        m_WorkPoint_Octave(0).IsValueShownAsLabel = False
        m_WorkPoint_Octave(0).IsVisibleInLegend = False
        m_WorkPoint_Octave(0).Label = "#VALY"


        ' Seeds the series with a single point whose Y is 0, so it starts with one zero-height
        ' column.
        m_WorkPoint_Octave(0).Points.AddXY("", 0)

    End Sub


    Private Sub ShowResult()
        Dim intFanNumber As Integer

        ' Length throws if m_ResultFans is Nothing. An empty array gives no rows and a count of 0
        ' in the label.
        intFanNumber = m_ResultFans.Length
        ListView_Result.Items.Clear()

        ' BeginUpdate and EndUpdate suspend repainting while the rows are added, so the list
        ' redraws once at the end.
        ListView_Result.BeginUpdate()

        Dim tFanName As ListViewItem

        For i As Integer = 0 To intFanNumber - 1
            ' The first column is a 1-based rank, so the fan at index 0 shows as 1. Each
            ' SubItems.Add fills the next column to the right, so this order decides which column
            ' shows which field.
            tFanName = ListView_Result.Items.Add((i + 1).ToString)
            tFanName.SubItems.Add(m_ResultFans(i).FanName)
            tFanName.SubItems.Add(m_ResultFans(i).FanCount)
            tFanName.SubItems.Add(m_ResultFans(i).TotalPower)
            tFanName.SubItems.Add(m_ResultFans(i).Supply)
            tFanName.SubItems.Add(m_ResultFans(i).Frequency)
            tFanName.SubItems.Add(m_ResultFans(i).Speed)
            tFanName.SubItems.Add(m_ResultFans(i).PowerInput)
            tFanName.SubItems.Add(m_ResultFans(i).Current)
            tFanName.SubItems.Add(m_ResultFans(i).Temperature)
            tFanName.SubItems.Add(m_ResultFans(i).FanSize)
            tFanName.SubItems.Add(m_ResultFans(i).LayOut.SizeW & "×" & m_ResultFans(i).LayOut.SizeH)
            tFanName.SubItems.Add(m_ResultFans(i).TotalSpace)
            ' A KValue of 0 is shown as "-"; any other value is shown as it is.
            tFanName.SubItems.Add(IIf(m_ResultFans(i).KValue = 0, "-", m_ResultFans(i).KValue))
            tFanName.SubItems.Add(m_ResultFans(i).ErP2015Data)
            tFanName.SubItems.Add(m_ResultFans(i).ErP2020Data)
            ' Only the first row, index 0, is highlighted. Items(i) is the row just added because
            ' the list was cleared before the loop.
            If i = 0 Then
                ListView_Result.Items(i).BackColor = Color.LightGreen
            End If
        Next

        ListView_Result.AutoResizeColumns(ColumnHeaderAutoResizeStyle.HeaderSize)
        ListView_Result.EndUpdate()
        ' Status text joins the translated phrase, "--", the fan count and a fixed English suffix.
        ' For example, 3 fans give "<phrase>--3 model available".
        Label_Result.Text = Class_LanguageString.LangConv("Form_FanGrid", "2451", "") & "--" & intFanNumber & " model available"
    End Sub

    Private Function GetFanData(Index As Integer) As String
        Dim tReturn As String = "OK"
        ' Works on the fan at m_CurrentShowIndex. The lookup by fan name fills
        ' m_CurrentFanData.ProductInfo, and the EC pack data and test info are loaded only when it
        ' returns a value above 0.
        If g_MZFan.GetProductInfoByName(m_ResultFans(m_CurrentShowIndex).FanName, m_CurrentFanData.ProductInfo, tReturn) > 0 Then
            g_MZFan.GetPackSpecData_EC(m_ResultFans(m_CurrentShowIndex).FanName, m_CurrentFanData.ECPackSpecData)
            ' Test info comes from m_FanList at the same position used in m_ResultFans, so the two
            ' arrays must line up index for index.
            m_CurrentFanData.TestInfoData = m_FanList(m_CurrentShowIndex).TestInfoData
        End If

        ' Returns tReturn, which starts as "OK" and is passed to the product lookup together with
        ' the fan name.
        Return tReturn
    End Function

    Private Sub ShowDPParaList(Index As Integer)
        ' Lists the duty point parameters of the fan at Index in m_ResultFans. Index must lie
        ' inside that array, and its GridDPParas must not be Nothing, or Length throws.
        Dim intDPParaCount As Integer = m_ResultFans(Index).GridDPParas.Length
        ListView_DPPara.Items.Clear()
        ListView_DPPara.BeginUpdate()
        Dim tStartNumber As ListViewItem
        For i As Integer = 0 To intDPParaCount - 1
            tStartNumber = ListView_DPPara.Items.Add(m_ResultFans(Index).GridDPParas(i).Number)
            tStartNumber.SubItems.Add(m_ResultFans(Index).GridDPParas(i).AirFlow)
            tStartNumber.SubItems.Add(m_ResultFans(Index).GridDPParas(i).StPressure)
            tStartNumber.SubItems.Add(m_ResultFans(Index).GridDPParas(i).Hours)
            tStartNumber.SubItems.Add(m_ResultFans(Index).GridDPParas(i).PowerInput)
            tStartNumber.SubItems.Add(m_ResultFans(Index).GridDPParas(i).Eff_S)
            tStartNumber.SubItems.Add(m_ResultFans(Index).GridDPParas(i).Eff_T)
            tStartNumber.SubItems.Add(m_ResultFans(Index).GridDPParas(i).Speed)
            tStartNumber.SubItems.Add(m_ResultFans(Index).GridDPParas(i).Current)
            ' SFP is shown with its class appended in brackets, as value[class], where the class
            ' comes from SFPClassConv.
            tStartNumber.SubItems.Add(m_ResultFans(Index).GridDPParas(i).SFP & "[" & Class_Function.SFPClassConv(m_ResultFans(Index).GridDPParas(i).SFP) & "]")
            tStartNumber.SubItems.Add(m_ResultFans(Index).GridDPParas(i).Octave_Lw_In.LA)
            tStartNumber.SubItems.Add(m_ResultFans(Index).GridDPParas(i).CtrlVoltage)
            tStartNumber.SubItems.Add(m_ResultFans(Index).GridDPParas(i).EConsumption)
            ' Text colour cycles through eight LineColorSet colours by row, so rows 0 and 8 share
            ' a colour. Items(i) is the row just added because the list was cleared first.
            ListView_DPPara.Items(i).ForeColor = Class_Function.LineColorSet(i Mod 8)
        Next

        ListView_DPPara.AutoResizeColumns(ColumnHeaderAutoResizeStyle.HeaderSize)
        ListView_DPPara.EndUpdate()
    End Sub

End Class
