''' <summary>
''' Shows several fans' test curves side by side. There are three charts: static pressure against
''' air flow, power against air flow, and efficiency against air flow. The constructor first resets
''' all three chart areas. For each non-null product it then adds up to eight series per chart, one
''' per test condition, coloured by the product's array index so a product keeps the same colour in
''' every chart. The three chart-area fields are shared by the init routines, the curve builders and
''' the display handlers. The product array is kept for Load, which builds one drawing tab per
''' product, and for image saving, which names files after the first product.
''' </summary>
Public Class Form_FanCompare
    ''' <summary>
    ''' Holds the array given to the constructor, unfiltered, so its indices match the colour
    ''' indices used for the curves. CompareDrawing and Button_SaveImg_Click read product names and
    ''' drawings from it.
    ''' </summary>
    Public m_FansCompare() As Class_MZProduct.ProductAllData
    ''' <summary>
    ''' The name "AirFlow" is matched literally by RadioButton_InPic_CheckedChanged when it docks
    ''' the legend inside this area, so both must change together.
    ''' </summary>
    Dim m_ChartArea_Airflow As New DataVisualization.Charting.ChartArea("AirFlow")
    ''' <summary>
    ''' The name "Power" is matched literally by the DockedToChartArea setting in
    ''' ChartInitial_Power.
    ''' </summary>
    Dim m_ChartArea_Power As New DataVisualization.Charting.ChartArea("Power")
    ''' <summary>
    ''' ChartInitial_Efficiency docks its legend through this area's Name property rather than a
    ''' literal, so renaming here is picked up there.
    ''' </summary>
    Dim m_ChartArea_Eff_S As New DataVisualization.Charting.ChartArea("Eff_S")


    ''' <summary>
    ''' Entries of FanList that are Nothing get no curves but keep their slot, so colours stay tied
    ''' to the original index. For example, with FanList = {A, Nothing, C}, A is drawn with
    ''' LineColorSet(0) and C with LineColorSet(2).
    ''' </summary>
    Public Sub New(ByVal FanList() As Class_MZProduct.ProductAllData)

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        ChartInitial_AirFlow()
        ' All three init calls run before the loop because each one clears its chart's series and
        ' resets the axis bounds. Calling one after the loop would discard the curves already
        ' added.
        ChartInitial_Power()
        ChartInitial_Efficiency()
        ' An empty array has an upper bound of -1, so the loop body never runs and the charts stay
        ' empty.
        For i As Integer = 0 To FanList.GetUpperBound(0)
            If IsNothing(FanList(i)) = False Then
                AddProductCurve_AirFlow(FanList(i), Class_Function.LineColorSet(i))
                AddProductCurve_Power(FanList(i), Class_Function.LineColorSet(i))
                AddProductCurve_Eff(FanList(i), Class_Function.LineColorSet(i))
            End If
        Next
        '添加数据
        m_FansCompare = FanList
    End Sub

    ''' <summary>
    ''' Called from Form_FanCompare_Load, so these captions replace the designer texts once the form
    ''' loads. Chart-related captions come from the "Form_Curve" section of the language table, and
    ''' form-specific ones from "Form_FanCompare".
    ''' </summary>
    Private Sub SetLanStr()
        Me.Text = Class_LanguageString.LangConv("Form_FanCompare", "2100", "")
        ' Tab_PerformanceCurve
        Me.CheckBox_MajorGrid.Text = Class_LanguageString.LangConv("Form_Curve", "1102", "")
        Me.CheckBox_MinorGrid.Text = Class_LanguageString.LangConv("Form_Curve", "1103", "")
        Me.CheckBox_Data.Text = Class_LanguageString.LangConv("Form_Curve", "1104", "")
        Me.CheckBox_Power_EFFLengend.Text = Class_LanguageString.LangConv("Form_Curve", "1105", "")
        Me.GroupBox_Legend.Text = Class_LanguageString.LangConv("Form_Curve", "1106", "")
        Me.RadioButton_Top.Text = Class_LanguageString.LangConv("Form_Curve", "1107", "")
        Me.RadioButton_Bottom.Text = Class_LanguageString.LangConv("Form_Curve", "1108", "")
        Me.RadioButton_Left.Text = Class_LanguageString.LangConv("Form_Curve", "1109", "")
        Me.RadioButton_Right.Text = Class_LanguageString.LangConv("Form_Curve", "1110", "")
        Me.RadioButton_InPic.Text = Class_LanguageString.LangConv("Form_Curve", "1111", "")
        Me.RadioButton_None.Text = Class_LanguageString.LangConv("Form_Curve", "1112", "")

        Me.Button_SetBackColor.Text = Class_LanguageString.LangConv("Form_Curve", "1113", "")
        Me.Button_SaveImg.Text = Class_LanguageString.LangConv("Form_Curve", "1114", "")
        Me.Button_OK.Text = Class_LanguageString.LangConv("Form_Curve", "1115", "")

        ' TabPage
        Me.TabPage_Curve.Text = Class_LanguageString.LangConv("Form_FanCompare", "2101", "")
        Me.TabPage_TeastData.Text = Class_LanguageString.LangConv("Form_FanCompare", "2102", "")
    End Sub

    ''' <summary>
    ''' Closes the form; no chart state is saved.
    ''' </summary>
    Private Sub Button_OK_Click(sender As System.Object, e As System.EventArgs) Handles Button_OK.Click
        Me.Close()
    End Sub
#Region "曲线绘制子过程"
    ''' <summary>
    ''' 初始化风量曲线
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ChartInitial_AirFlow()
        ' Replaces whatever chart areas the designer created with the field instance, so the curve
        ' builders and handlers can reach the area through the field. The chart must also have at
        ' least one legend, since Legends(0) is indexed below.
        Me.Chart_AirFlow.ChartAreas.Clear()
        Me.Chart_AirFlow.ChartAreas.Add(Me.m_ChartArea_Airflow)

        Me.m_ChartArea_Airflow.BackColor = Color.Transparent
        Me.m_ChartArea_Airflow.AxisX.IsMarginVisible = True
        Me.m_ChartArea_Airflow.AxisX.Title = Class_LanguageString.LangConv("Form_Curve", "1116", "")
        Me.m_ChartArea_Airflow.AxisY.Title = Class_LanguageString.LangConv("Form_Curve", "1117", "")
        ' Legends(0) is the only legend this form configures. The legend radio buttons later
        ' re-dock it and restyle it.
        Me.Chart_AirFlow.Legends(0).BackColor = Color.Transparent
        Me.Chart_AirFlow.Legends(0).Docking = DataVisualization.Charting.Docking.Right
        Me.Chart_AirFlow.Legends(0).LegendStyle = DataVisualization.Charting.LegendStyle.Column
        Me.Chart_AirFlow.Legends(0).ForeColor = Color.DeepPink
        Me.Chart_AirFlow.AntiAliasing = DataVisualization.Charting.AntiAliasingStyles.All
        Me.Chart_AirFlow.TextAntiAliasingQuality = DataVisualization.Charting.TextAntiAliasingQuality.High

        Me.m_ChartArea_Airflow.AxisX.LineWidth = 3
        Me.m_ChartArea_Airflow.AxisX.Minimum = 0
        Me.m_ChartArea_Airflow.AxisX.Interval = 50.0#
        Me.m_ChartArea_Airflow.AxisX.MinorGrid.Interval = 10.0#
        Me.m_ChartArea_Airflow.AxisX.MinorGrid.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Dash
        ' The grid visibility is read from the checkboxes at construction time. Only the air-flow
        ' chart is updated again later by the checkbox handlers.
        Me.m_ChartArea_Airflow.AxisX.MajorGrid.Enabled = Me.CheckBox_MajorGrid.Checked
        Me.m_ChartArea_Airflow.AxisX.MinorGrid.Enabled = Me.CheckBox_MinorGrid.Checked
        Me.m_ChartArea_Airflow.AxisX.MinorTickMark.Enabled = True
        Me.m_ChartArea_Airflow.AxisX.TitleAlignment = StringAlignment.Far
        Me.m_ChartArea_Airflow.AxisX.MajorGrid.LineColor = Color.LightGray
        Me.m_ChartArea_Airflow.AxisX.MinorGrid.LineColor = Color.LightGray

        ' The secondary X axis across the top shows the same air-flow range in CFM. Its range is
        ' recomputed from the primary axis each time a series is added.
        Me.m_ChartArea_Airflow.AxisX2.Enabled = DataVisualization.Charting.AxisEnabled.[True]
        Me.m_ChartArea_Airflow.AxisX2.Title = "[CFM]"
        Me.m_ChartArea_Airflow.AxisX2.Enabled = DataVisualization.Charting.AxisEnabled.[True]
        Me.m_ChartArea_Airflow.AxisX2.LineWidth = 3
        Me.m_ChartArea_Airflow.AxisX2.Minimum = 0
        Me.m_ChartArea_Airflow.AxisX2.MajorGrid.Enabled = False
        Me.m_ChartArea_Airflow.AxisX2.MinorTickMark.Enabled = True
        Me.m_ChartArea_Airflow.AxisX2.TitleAlignment = StringAlignment.Far

        Me.m_ChartArea_Airflow.AxisY.LineWidth = 3
        Me.m_ChartArea_Airflow.AxisY.Minimum = 0
        Me.m_ChartArea_Airflow.AxisY.Interval = 50.0#
        Me.m_ChartArea_Airflow.AxisY.MinorGrid.Interval = 10.0#
        Me.m_ChartArea_Airflow.AxisY.MinorGrid.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Dash
        Me.m_ChartArea_Airflow.AxisY.MajorGrid.Enabled = Me.CheckBox_MajorGrid.Checked
        Me.m_ChartArea_Airflow.AxisY.MinorGrid.Enabled = Me.CheckBox_MinorGrid.Checked
        Me.m_ChartArea_Airflow.AxisY.MinorTickMark.Enabled = True
        Me.m_ChartArea_Airflow.AxisY.TitleAlignment = StringAlignment.Far
        Me.m_ChartArea_Airflow.AxisY.MajorGrid.LineColor = Color.LightGray
        Me.m_ChartArea_Airflow.AxisY.MinorGrid.LineColor = Color.LightGray

        ' The secondary Y axis on the right shows pressure in inches of water. It is kept in step
        ' with the primary Y axis in AddProductCurve_AirFlow.
        Me.m_ChartArea_Airflow.AxisY2.Enabled = DataVisualization.Charting.AxisEnabled.[True]
        Me.m_ChartArea_Airflow.AxisY2.Title = "[in.wg.]"
        Me.m_ChartArea_Airflow.AxisY2.LineWidth = 3
        Me.m_ChartArea_Airflow.AxisY2.Minimum = 0
        Me.m_ChartArea_Airflow.AxisY2.MajorGrid.Enabled = False
        Me.m_ChartArea_Airflow.AxisY2.MinorTickMark.Enabled = True
        Me.m_ChartArea_Airflow.AxisY2.TitleAlignment = StringAlignment.Near


        ' Removes any series so the form always starts with only the curves added by the
        ' constructor loop.
        Me.Chart_AirFlow.Series.Clear()

        ' The axes are left with Maximum 0 and Minimum 100000, overriding the minimum of 0 set
        ' above. Each series then passes its own data maxima to Class_Function.ChartAreaAxisSet,
        ' so the final axis range comes from those calls.
        Me.m_ChartArea_Airflow.AxisX.Maximum = 0.0#
        Me.m_ChartArea_Airflow.AxisY.Maximum = 0.0#

        Me.m_ChartArea_Airflow.AxisX.Minimum = 100000
        Me.m_ChartArea_Airflow.AxisY.Minimum = 100000
    End Sub
    ''' <summary>
    ''' 初始化功率曲线
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ChartInitial_Power()
        ' Same area setup as the air-flow chart, but the legend starts hidden and the secondary X
        ' axis is disabled. Only primary axes are used here.
        Me.Chart_Power.ChartAreas.Clear()
        Me.Chart_Power.ChartAreas.Add(Me.m_ChartArea_Power)

        Me.m_ChartArea_Power.BackColor = Color.Transparent
        Me.m_ChartArea_Power.AxisX.IsMarginVisible = True
        Me.m_ChartArea_Power.AxisX.Title = Class_LanguageString.LangConv("Form_Curve", "1116", "")
        Me.m_ChartArea_Power.AxisY.Title = Class_LanguageString.LangConv("Form_Curve", "1118", "")
        Me.Chart_Power.Legends(0).BackColor = Color.Transparent
        Me.Chart_Power.Legends(0).Docking = DataVisualization.Charting.Docking.Right
        Me.Chart_Power.Legends(0).LegendStyle = DataVisualization.Charting.LegendStyle.Column
        Me.Chart_Power.Legends(0).ForeColor = Color.DeepPink
        ' The legend stays hidden until CheckBox_Power_EFFLengend is checked.
        Me.Chart_Power.Legends(0).Enabled = False

        Me.m_ChartArea_Power.AxisX.LineWidth = 3
        Me.m_ChartArea_Power.AxisX.Minimum = 0
        Me.m_ChartArea_Power.AxisX.Interval = 50.0#
        Me.m_ChartArea_Power.AxisX.MinorGrid.Interval = 10.0#
        Me.m_ChartArea_Power.AxisX.MinorGrid.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Dash
        Me.m_ChartArea_Power.AxisX.MajorGrid.Enabled = Me.CheckBox_MajorGrid.Checked
        Me.m_ChartArea_Power.AxisX.MinorGrid.Enabled = Me.CheckBox_MinorGrid.Checked
        Me.m_ChartArea_Power.AxisX.MinorTickMark.Enabled = True
        Me.m_ChartArea_Power.AxisX.TitleAlignment = StringAlignment.Far

        Me.m_ChartArea_Power.AxisX2.Title = "[CFM]"
        ' With the secondary axis disabled, the title and styling set on it below do not appear.
        Me.m_ChartArea_Power.AxisX2.Enabled = DataVisualization.Charting.AxisEnabled.False
        Me.m_ChartArea_Power.AxisX2.LineWidth = 3
        Me.m_ChartArea_Power.AxisX2.Minimum = 0
        Me.m_ChartArea_Power.AxisX2.MajorGrid.Enabled = False
        Me.m_ChartArea_Power.AxisX2.MinorTickMark.Enabled = True
        Me.m_ChartArea_Power.AxisX2.TitleAlignment = StringAlignment.Far
        Me.m_ChartArea_Power.AxisY.LineWidth = 3
        Me.m_ChartArea_Power.AxisY.Minimum = 0
        Me.m_ChartArea_Power.AxisY.Interval = 50.0#
        Me.m_ChartArea_Power.AxisY.MinorGrid.Interval = 10.0#
        Me.m_ChartArea_Power.AxisY.MinorGrid.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Dash
        Me.m_ChartArea_Power.AxisY.MajorGrid.Enabled = Me.CheckBox_MajorGrid.Checked
        Me.m_ChartArea_Power.AxisY.MinorGrid.Enabled = Me.CheckBox_MinorGrid.Checked
        Me.m_ChartArea_Power.AxisY.MinorTickMark.Enabled = True
        Me.m_ChartArea_Power.AxisY.TitleAlignment = StringAlignment.Far

        Me.Chart_Power.Series.Clear()

        ' Same inverted starting range as the air-flow chart; ChartAreaAxisSet sets the real range
        ' as each power series is added.
        Me.m_ChartArea_Power.AxisX.Maximum = 0.0#
        Me.m_ChartArea_Power.AxisY.Maximum = 0.0#

        Me.m_ChartArea_Power.AxisX.Minimum = 100000
        Me.m_ChartArea_Power.AxisY.Minimum = 100000
        '
        ' Legend Position
        Me.Chart_Power.Legends(0).Docking = DataVisualization.Charting.Docking.Right
        ' "Power" has to equal the area name given in the field declaration, or the legend cannot
        ' dock inside the area.
        Me.Chart_Power.Legends(0).DockedToChartArea = "Power"
        Me.Chart_Power.Legends(0).LegendStyle = DataVisualization.Charting.LegendStyle.Column


    End Sub
    ''' <summary>
    ''' 初始化效率曲线
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ChartInitial_Efficiency()
        ' Efficiency chart setup mirrors the power chart. The legend is hidden by default, and the
        ' secondary X axis is disabled.
        Me.Chart_Eff.ChartAreas.Clear()
        Me.Chart_Eff.ChartAreas.Add(Me.m_ChartArea_Eff_S)

        Me.m_ChartArea_Eff_S.BackColor = Color.Transparent
        Me.m_ChartArea_Eff_S.AxisX.IsMarginVisible = True
        Me.m_ChartArea_Eff_S.AxisX.Title = Class_LanguageString.LangConv("Form_Curve", "1116", "")
        Me.m_ChartArea_Eff_S.AxisY.Title = Class_LanguageString.LangConv("Form_Curve", "1119", "")

        Me.Chart_Eff.Legends(0).BackColor = Color.Transparent
        Me.Chart_Eff.Legends(0).Docking = DataVisualization.Charting.Docking.Right
        Me.Chart_Eff.Legends(0).LegendStyle = DataVisualization.Charting.LegendStyle.Column
        Me.Chart_Eff.Legends(0).ForeColor = Color.DeepPink
        ' Shown only when CheckBox_Power_EFFLengend is checked, together with the power chart's
        ' legend.
        Me.Chart_Eff.Legends(0).Enabled = False

        Me.m_ChartArea_Eff_S.AxisX.LineWidth = 3
        Me.m_ChartArea_Eff_S.AxisX.Minimum = 0
        Me.m_ChartArea_Eff_S.AxisX.Interval = 50.0#
        Me.m_ChartArea_Eff_S.AxisX.MinorGrid.Interval = 10.0#
        Me.m_ChartArea_Eff_S.AxisX.MinorGrid.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Dash
        Me.m_ChartArea_Eff_S.AxisX.MajorGrid.Enabled = Me.CheckBox_MajorGrid.Checked
        Me.m_ChartArea_Eff_S.AxisX.MinorGrid.Enabled = Me.CheckBox_MinorGrid.Checked
        Me.m_ChartArea_Eff_S.AxisX.MinorTickMark.Enabled = True
        Me.m_ChartArea_Eff_S.AxisX.TitleAlignment = StringAlignment.Far

        Me.m_ChartArea_Eff_S.AxisX2.Title = "[CFM]"
        Me.m_ChartArea_Eff_S.AxisX2.Enabled = DataVisualization.Charting.AxisEnabled.False
        Me.m_ChartArea_Eff_S.AxisX2.LineWidth = 3
        Me.m_ChartArea_Eff_S.AxisX2.Minimum = 0
        Me.m_ChartArea_Eff_S.AxisX2.MajorGrid.Enabled = False
        Me.m_ChartArea_Eff_S.AxisX2.MinorTickMark.Enabled = True
        Me.m_ChartArea_Eff_S.AxisX2.TitleAlignment = StringAlignment.Far

        Me.m_ChartArea_Eff_S.AxisY.LineWidth = 3
        Me.m_ChartArea_Eff_S.AxisY.Minimum = 0
        Me.m_ChartArea_Eff_S.AxisY.Interval = 50.0#
        Me.m_ChartArea_Eff_S.AxisY.MinorGrid.Interval = 10.0#
        Me.m_ChartArea_Eff_S.AxisY.MinorGrid.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Dash
        Me.m_ChartArea_Eff_S.AxisY.MajorGrid.Enabled = Me.CheckBox_MajorGrid.Checked
        Me.m_ChartArea_Eff_S.AxisY.MinorGrid.Enabled = Me.CheckBox_MinorGrid.Checked
        Me.m_ChartArea_Eff_S.AxisY.MinorTickMark.Enabled = True
        Me.m_ChartArea_Eff_S.AxisY.TitleAlignment = StringAlignment.Far

        Me.Chart_Eff.Series.Clear()

        ' Inverted starting range again. The Y range is set later by ChartAreaAxisSet with a fixed
        ' upper value of 99.
        Me.m_ChartArea_Eff_S.AxisX.Maximum = 0.0#
        Me.m_ChartArea_Eff_S.AxisY.Maximum = 0.0#

        Me.m_ChartArea_Eff_S.AxisX.Minimum = 100000
        Me.m_ChartArea_Eff_S.AxisY.Minimum = 100000

        '
        ' Legend Position
        Me.Chart_Eff.Legends(0).Docking = DataVisualization.Charting.Docking.Right
        ' Uses the area's Name property, so this stays correct if the area name in the field
        ' declaration changes.
        Me.Chart_Eff.Legends(0).DockedToChartArea = Me.m_ChartArea_Eff_S.Name
        Me.Chart_Eff.Legends(0).LegendStyle = DataVisualization.Charting.LegendStyle.Column

    End Sub

    ''' <summary>
    ''' Builds the legend text from the motor type and test conditions. A motor type other than
    ''' "AC", "EC" or "DC" (exact match) leaves LegendText unchanged.
    ''' </summary>
    Private Sub SetCurveLengend(ByRef Curve As DataVisualization.Charting.Series, ByVal MotorType As String, ByVal TestInfo As Class_MZProduct.TestInfo)

        '设定曲线标识
        If MotorType = "AC" Then
            ' Example for AC: ProductName "F1", Voltage 230, Frequency 50, Connection "Y" gives
            ' "(F1) 230V 50Hz Y". If Connection is "N/A", the connection part is dropped, giving
            ' "(F1) 230V 50Hz".
            If TestInfo.Connection <> "N/A" Then
                Curve.LegendText = "(" & TestInfo.ProductName & ") " & TestInfo.Voltage & "V " & TestInfo.Frequency & "Hz " & TestInfo.Connection
            Else
                Curve.LegendText = "(" & TestInfo.ProductName & ") " & TestInfo.Voltage & "V " & TestInfo.Frequency & "Hz"
            End If

        ElseIf MotorType = "EC" Or MotorType = "DC" Then
            ' For EC and DC the Connection field must hold a number. For example, "10" gives "(F1)
            ' +10V".
            If IsNumeric(TestInfo.Connection) Then
                Curve.LegendText = "(" & TestInfo.ProductName & ") " & "+" & TestInfo.Connection & "V"
            Else
                ' A non-numeric connection such as "N/A" gives "(F1) undefine".
                Curve.LegendText = "(" & TestInfo.ProductName & ")" & " undefine"
            End If
        End If

    End Sub

    ''' <summary>
    ''' Adds one spline series per test condition of a single product, pressure against air flow,
    ''' using the first eight test conditions at most. It is called once per product from the
    ''' constructor.
    ''' </summary>
    Private Sub AddProductCurve_AirFlow(ByVal FanData As Class_MZProduct.ProductAllData, ByVal ColorSet As Color)
        Dim NumCount As Integer
        Dim i As Integer
        '
        'Get the number of dot
        '
        NumCount = FanData.TestInfoData.Length
        ' A product with no test conditions adds nothing, not even the chart title.
        If NumCount = 0 Then
            Exit Sub
        End If
        '
        ' Add the title
        '
        Me.Chart_AirFlow.Titles.Clear()
        ' Titles are cleared and rebuilt on every call, so the chart ends with one title whatever
        ' the number of products.
        Dim tleAirflow As New DataVisualization.Charting.Title("airflow")
        tleAirflow.Text = Class_LanguageString.LangConv("Form_Curve", "1120", "")
        tleAirflow.Font = New Drawing.Font("微软雅黑", 16)
        tleAirflow.ForeColor = Color.HotPink
        Chart_AirFlow.Titles.Add(tleAirflow)
        '
        'Add the line
        '
        ' 最多添加八个性能线
        If (NumCount > 8) Then
            ' The cap keeps the marker formula below within eight distinct shapes. Test conditions
            ' beyond the eighth are not drawn.
            NumCount = 8
        End If

        ' Test conditions with no data points are skipped but still use up their index. The dash
        ' style and marker of later curves therefore still follow their position in TestInfoData.
        For i = 0 To NumCount - 1
            Dim DotcountsOfLineCurveAirFlow As Integer '性能风量点数

            DotcountsOfLineCurveAirFlow = FanData.TestInfoData(i).TestData.Length
            If DotcountsOfLineCurveAirFlow = 0 Then
                Continue For
            End If
            '            
            ' Add the series
            '
            Dim LineCurveAirFlow As New DataVisualization.Charting.Series("AirFlow" & FanData.ProductInfo.BaseInfo.ProductName & FanData.TestInfoData(i).TestInfo.TestID)

            ' The legend text comes from the product's motor type and this test's conditions, not
            ' from the series name.
            SetCurveLengend(LineCurveAirFlow, FanData.ProductInfo.BaseInfo.Motortype, FanData.TestInfoData(i).TestInfo)

            ' Colour separates products, while dash style and marker separate the test conditions
            ' within one product.
            LineCurveAirFlow.BorderDashStyle = Class_Function.LineStyleSet(i)
            LineCurveAirFlow.ChartType = DataVisualization.Charting.SeriesChartType.Spline
            LineCurveAirFlow.BorderWidth = 2
            LineCurveAirFlow.Color = ColorSet
            ' X values are treated as unsigned 32-bit integers, matching the whole-number air
            ' flow.
            LineCurveAirFlow.XValueType = DataVisualization.Charting.ChartValueType.UInt32
            LineCurveAirFlow.IsValueShownAsLabel = False
            ' MarkerStyle values 2 to 9 are used: i = 0 gives 2 (Circle) and i = 7 gives 9.
            ' MarkerStyle.None (0) is never chosen for these curves.
            LineCurveAirFlow.MarkerStyle = (i Mod 8) + 2
            LineCurveAirFlow.MarkerSize = 6
            LineCurveAirFlow.IsVisibleInLegend = True
            LineCurveAirFlow.IsValueShownAsLabel = False
            ' #VALX and #VALY are chart keywords, replaced with the hovered point's air flow and
            ' static pressure.
            LineCurveAirFlow.ToolTip = Class_LanguageString.LangConv("Form_Curve", "1122", "") & "#VALX m³/h\n" & Class_LanguageString.LangConv("Form_Curve", "1123", "") & "#VALY Pa"
            LineCurveAirFlow.LabelForeColor = Color.Blue
            ' Series names must be unique within a chart. The name combines "AirFlow", the product
            ' name and the test ID, so the same product and test twice would make Add throw.
            Chart_AirFlow.Series.Add(LineCurveAirFlow)

            Dim YMaxData, XMaxData As Integer
            Dim j As Integer

            ' Reads this test's largest air flow and pressure into XMaxData and YMaxData for the
            ' axis call below.
            Class_Function.GetDataMax_AirFlow(FanData.TestInfoData(i).TestData, YMaxData, XMaxData)

            ' Called once per series with that series' maxima. The final primary range therefore
            ' comes from the last of these calls over all tests and products.
            Class_Function.ChartAreaAxisSet(Me.m_ChartArea_Airflow, 0, 0, XMaxData, YMaxData)

            ' The secondary axes are recomputed after every axis update so they always mirror the
            ' latest primary range. M3HtoCFM narrows the Double maximum to Integer first. For
            ' example, a maximum of 1000 m³/h becomes 589 CFM.
            Me.m_ChartArea_Airflow.AxisX2.Maximum = M3HtoCFM(m_ChartArea_Airflow.AxisX.Maximum)
            Me.m_ChartArea_Airflow.AxisY2.Maximum = Class_Function.PAtoInchH2O(m_ChartArea_Airflow.AxisY.Maximum)
            Me.m_ChartArea_Airflow.AxisX2.Minimum = M3HtoCFM(m_ChartArea_Airflow.AxisX.Minimum)
            Me.m_ChartArea_Airflow.AxisY2.Minimum = Class_Function.PAtoInchH2O(m_ChartArea_Airflow.AxisY.Minimum)

            ' Each point takes X from AirFlow and Y from StPressure, in the order the test data is
            ' stored.
            For j = 0 To DotcountsOfLineCurveAirFlow - 1
                LineCurveAirFlow.Points.AddXY(FanData.TestInfoData(i).TestData(j).AirFlow, FanData.TestInfoData(i).TestData(j).StPressure)
            Next j
        Next i
    End Sub

    ''' <summary>
    ''' Same structure as AddProductCurve_AirFlow, but plots power against air flow. It uses thinner
    ''' lines and smaller markers and does not update secondary axes.
    ''' </summary>
    Private Sub AddProductCurve_Power(ByVal FanData As Class_MZProduct.ProductAllData, ByVal ColorSet As Color)
        Dim NumCount As Integer
        Dim i As Integer
        '
        'Get the number of dot
        '
        NumCount = FanData.TestInfoData.Length
        If NumCount = 0 Then
            Exit Sub
        End If
        '
        ' Add the title
        '
        Me.Chart_Power.Titles.Clear()
        ' Rebuilt on every call, as in the air-flow chart.
        Dim tlePower As New DataVisualization.Charting.Title("Power")
        tlePower.Text = Class_LanguageString.LangConv("Form_Curve", "1124", "")
        tlePower.Font = New Drawing.Font("微软雅黑", 12)
        tlePower.ForeColor = Color.HotPink
        Chart_Power.Titles.Add(tlePower)
        '
        'Add the line
        '
        ' 最多添加八个性能线
        If (NumCount > 8) Then
            ' Caps the curves at eight, matching the eight marker shapes.
            NumCount = 8
        End If

        For i = 0 To NumCount - 1
            Dim DotcountsOfLineCurvePower As Integer '性能风量点数

            DotcountsOfLineCurvePower = FanData.TestInfoData(i).TestData.Length
            If DotcountsOfLineCurvePower = 0 Then
                Continue For
            End If
            '            
            ' Add the series
            '
            Dim LineCurvePower As New DataVisualization.Charting.Series("Power" & FanData.ProductInfo.BaseInfo.ProductName & FanData.TestInfoData(i).TestInfo.TestID)

            SetCurveLengend(LineCurvePower, FanData.ProductInfo.BaseInfo.Motortype, FanData.TestInfoData(i).TestInfo)

            ' Line style and marker come from the test index, so a given test position looks the
            ' same in all three charts.
            LineCurvePower.BorderDashStyle = Class_Function.LineStyleSet(i)
            LineCurvePower.ChartType = DataVisualization.Charting.SeriesChartType.Spline
            LineCurvePower.BorderWidth = 1
            LineCurvePower.Color = ColorSet
            LineCurvePower.XValueType = DataVisualization.Charting.ChartValueType.UInt32
            LineCurvePower.IsValueShownAsLabel = False
            LineCurvePower.MarkerStyle = (i Mod 8) + 2
            LineCurvePower.MarkerSize = 4
            LineCurvePower.IsVisibleInLegend = True
            LineCurvePower.IsValueShownAsLabel = False
            LineCurvePower.ToolTip = Class_LanguageString.LangConv("Form_Curve", "1122", "") & "#VALX m³/h\n" & Class_LanguageString.LangConv("Form_Curve", "1125", "") & "#VALY W"
            LineCurvePower.LabelForeColor = Color.Blue

            ' Named "Power" plus product name and test ID; a duplicate name makes Add throw.
            Chart_Power.Series.Add(LineCurvePower)

            Dim YMaxData, XMaxData As Integer
            Dim j As Integer

            ' Power-specific maxima fill XMaxData and YMaxData for the axis call below.
            Class_Function.GetDataMax_Power(FanData.TestInfoData(i).TestData, YMaxData, XMaxData)

            ' As with air flow, each series re-applies the axis range from its own maxima.
            Class_Function.ChartAreaAxisSet(Me.m_ChartArea_Power, 0, 0, XMaxData, YMaxData)

            ' Y is the measured power at each air-flow point.
            For j = 0 To DotcountsOfLineCurvePower - 1
                LineCurvePower.Points.AddXY(FanData.TestInfoData(i).TestData(j).AirFlow, FanData.TestInfoData(i).TestData(j).Power)
            Next j
        Next i
    End Sub
    ''' <summary>
    ''' Plots efficiency against air flow. Each Y value is calculated from the air flow, static
    ''' pressure and power of the same test point, not read from the test data.
    ''' </summary>
    Private Sub AddProductCurve_Eff(ByVal FanData As Class_MZProduct.ProductAllData, ByVal ColorSet As Color)
        Dim NumCount As Integer
        Dim i As Integer
        '
        'Get the number of dot
        '
        NumCount = FanData.TestInfoData.Length
        If NumCount = 0 Then
            Exit Sub
        End If
        '
        ' Add the title
        '
        Me.Chart_Eff.Titles.Clear()
        ' Rebuilt on every call, as for the other two charts.
        Dim tleEff As New DataVisualization.Charting.Title("Eff")
        tleEff.Text = Class_LanguageString.LangConv("Form_Curve", "1133", "")
        tleEff.Font = New Drawing.Font("微软雅黑", 12)
        tleEff.ForeColor = Color.HotPink
        Chart_Eff.Titles.Add(tleEff)
        '
        'Add the line
        '
        ' 最多添加八个性能线
        If (NumCount > 8) Then
            ' Same eight-curve cap as the other charts.
            NumCount = 8
        End If

        For i = 0 To NumCount - 1
            Dim DotcountsOfLineCurveEff As Integer '性能风量点数

            DotcountsOfLineCurveEff = FanData.TestInfoData(i).TestData.Length
            If DotcountsOfLineCurveEff = 0 Then
                Continue For
            End If
            '            
            ' Add the series
            '
            Dim LineCurveEff As New DataVisualization.Charting.Series("Eff_S" & FanData.ProductInfo.BaseInfo.ProductName & FanData.TestInfoData(i).TestInfo.TestID)

            SetCurveLengend(LineCurveEff, FanData.ProductInfo.BaseInfo.Motortype, FanData.TestInfoData(i).TestInfo)

            LineCurveEff.BorderDashStyle = Class_Function.LineStyleSet(i)
            LineCurveEff.ChartType = DataVisualization.Charting.SeriesChartType.Spline
            LineCurveEff.BorderWidth = 1
            LineCurveEff.Color = ColorSet
            LineCurveEff.XValueType = DataVisualization.Charting.ChartValueType.UInt32
            LineCurveEff.IsValueShownAsLabel = False
            LineCurveEff.MarkerStyle = (i Mod 8) + 2
            LineCurveEff.MarkerSize = 4
            LineCurveEff.IsVisibleInLegend = True
            LineCurveEff.IsVisibleInLegend = True
            LineCurveEff.IsValueShownAsLabel = False
            LineCurveEff.ToolTip = Class_LanguageString.LangConv("Form_Curve", "1122", "") & "#VALX m³/h\n" & Class_LanguageString.LangConv("Form_Curve", "1127", "") & "#VALY %"
            LineCurveEff.LabelForeColor = Color.Blue

            Chart_Eff.Series.Add(LineCurveEff)

            Dim YMaxData, XMaxData As Integer
            Dim j As Integer

            ' Uses the air-flow maxima routine. Only XMaxData feeds the axis call, because the Y
            ' limit is passed as the constant 99.
            Class_Function.GetDataMax_AirFlow(FanData.TestInfoData(i).TestData, YMaxData, XMaxData)

            ' The Y limit of 99 is used regardless of the calculated efficiencies, so values at or
            ' above it depend on how ChartAreaAxisSet handles them.
            Class_Function.ChartAreaAxisSet(Me.m_ChartArea_Eff_S, 0, 0, XMaxData, 99)

            For j = 0 To DotcountsOfLineCurveEff - 1
                ' Efficiency is computed per point by Class_Function.FanEffCalc from air flow,
                ' static pressure and power.
                LineCurveEff.Points.AddXY(FanData.TestInfoData(i).TestData(j).AirFlow, Class_Function.FanEffCalc(FanData.TestInfoData(i).TestData(j).AirFlow, FanData.TestInfoData(i).TestData(j).StPressure, FanData.TestInfoData(i).TestData(j).Power))
            Next j
        Next i
    End Sub
#End Region
#Region "曲线单位转换"
    ''' <summary>
    ''' 风量单位换算 M3H转CFM
    ''' </summary>
    ''' <param name="Data"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function M3HtoCFM(ByVal Data As Integer) As Integer
        Return CInt(Data * 0.589)
    End Function
    ''' <summary>
    ''' PA转MMH2O
    ''' </summary>
    ''' <param name="Data"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function PAtoMMH2O(ByVal Data As Integer) As Integer

        ' Multiplies by 0.102 and rounds with CInt. For example, 100 Pa gives 10.2, which becomes
        ' 10.
        Return CInt(Data * 0.102)
    End Function
#End Region
#Region "曲线显示设置"

    ''' <summary>
    ''' 网格线显示设置
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub CheckBox_MajorGrid_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox_MajorGrid.CheckedChanged

        '设置主要网格线
        Me.m_ChartArea_Airflow.AxisX.MajorGrid.Enabled = Me.CheckBox_MajorGrid.Checked
        ' Also fires from Form_FanCompare_Load when it sets the box to checked while it was
        ' unchecked.
        Me.m_ChartArea_Airflow.AxisY.MajorGrid.Enabled = Me.CheckBox_MajorGrid.Checked
    End Sub

    ''' <summary>
    ''' Like the major grid handler, this affects only the air-flow chart.
    ''' </summary>
    Private Sub CheckBox_MinorGrid_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox_MinorGrid.CheckedChanged
        '设置次要网格线
        Me.m_ChartArea_Airflow.AxisX.MinorGrid.Enabled = Me.CheckBox_MinorGrid.Checked
        Me.m_ChartArea_Airflow.AxisY.MinorGrid.Enabled = Me.CheckBox_MinorGrid.Checked
    End Sub


    ''' <summary>
    ''' Data labels are switched only on the air-flow chart's series. Every series exists by this
    ''' point, because all curves are added in the constructor.
    ''' </summary>
    Private Sub CheckBox_Data_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox_Data.CheckedChanged
        Dim i As Integer
        '设定数据标签显示

        For i = 0 To Me.Chart_AirFlow.Series.Count - 1
            ' #VALX and #VALY are replaced per point with its air flow and pressure; an empty
            ' string removes the labels again.
            If Me.CheckBox_Data.Checked = True Then
                Chart_AirFlow.Series(i).Label = "#VALX m³/h@#VALY Pa"
            Else
                Chart_AirFlow.Series(i).Label = ""
            End If
        Next i
    End Sub

    ''' <summary>
    ''' One checkbox drives the legends of both the power and efficiency charts.
    ''' </summary>
    Private Sub CheckBox_Power_EFFLengend_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox_Power_EFFLengend.CheckedChanged
        '
        ' Legend Position
        '
        Me.Chart_Power.Legends(0).Enabled = Me.CheckBox_Power_EFFLengend.Checked
        Me.Chart_Eff.Legends(0).Enabled = Me.CheckBox_Power_EFFLengend.Checked

    End Sub

    ''' <summary>
    ''' Docks the legend inside the "AirFlow" area in a column. This handler does not check the
    ''' Checked state, so it also runs when this button becomes unchecked.
    ''' </summary>
    Private Sub RadioButton_InPic_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton_InPic.CheckedChanged
        '
        ' Legend Position
        ' 
        Me.Chart_AirFlow.Legends(0).Docking = DataVisualization.Charting.Docking.Right
        Me.Chart_AirFlow.Legends(0).DockedToChartArea = "AirFlow"
        Me.Chart_AirFlow.Legends(0).LegendStyle = DataVisualization.Charting.LegendStyle.Column
    End Sub

    Private Sub RadioButton_None_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton_None.CheckedChanged
        ' Choosing any other legend position unchecks this button, which turns the legend back on.
        Me.Chart_AirFlow.Legends(0).Enabled = Not RadioButton_None.Checked
    End Sub

    ''' <summary>
    ''' An empty DockedToChartArea frees the legend from the chart area so it docks to the top edge
    ''' of the chart. The Row style lays the entries out horizontally.
    ''' </summary>
    Private Sub RadioButton_Top_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton_Top.CheckedChanged
        '
        ' Legend Position
        ' 
        If Me.RadioButton_Top.Checked = True Then
            Me.Chart_AirFlow.Legends(0).Docking = DataVisualization.Charting.Docking.Top
            Me.Chart_AirFlow.Legends(0).DockedToChartArea = ""
            Me.Chart_AirFlow.Legends(0).LegendStyle = DataVisualization.Charting.LegendStyle.Row
        End If

    End Sub

    ''' <summary>
    ''' Bottom edge of the whole chart, with entries in a row.
    ''' </summary>
    Private Sub RadioButton_Bottom_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton_Bottom.CheckedChanged
        '
        ' Legend Position
        ' 
        If Me.RadioButton_Bottom.Checked = True Then
            Me.Chart_AirFlow.Legends(0).Docking = DataVisualization.Charting.Docking.Bottom
            Me.Chart_AirFlow.Legends(0).DockedToChartArea = ""
            Me.Chart_AirFlow.Legends(0).LegendStyle = DataVisualization.Charting.LegendStyle.Row
        End If

    End Sub

    ''' <summary>
    ''' Left edge of the whole chart, with entries in a column.
    ''' </summary>
    Private Sub RadioButton_Left_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton_Left.CheckedChanged
        '
        ' Legend Position
        ' 
        If Me.RadioButton_Left.Checked = True Then
            Me.Chart_AirFlow.Legends(0).Docking = DataVisualization.Charting.Docking.Left
            Me.Chart_AirFlow.Legends(0).DockedToChartArea = ""
            Me.Chart_AirFlow.Legends(0).LegendStyle = DataVisualization.Charting.LegendStyle.Column
        End If

    End Sub

    ''' <summary>
    ''' Right edge of the whole chart rather than inside the area, unlike the in-picture option.
    ''' </summary>
    Private Sub RadioButton_Right_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton_Right.CheckedChanged
        '
        ' Legend Position
        ' 
        If Me.RadioButton_Right.Checked = True Then
            Me.Chart_AirFlow.Legends(0).Docking = DataVisualization.Charting.Docking.Right
            Me.Chart_AirFlow.Legends(0).DockedToChartArea = ""
            Me.Chart_AirFlow.Legends(0).LegendStyle = DataVisualization.Charting.LegendStyle.Column
        End If
    End Sub

    ''' <summary>
    ''' Writes all three charts to a SavePic folder under the startup path. The files are named
    ''' after the first product in m_FansCompare, with suffixes for each chart.
    ''' </summary>
    Private Sub Button_SaveImg_Click(sender As System.Object, e As System.EventArgs) Handles Button_SaveImg.Click
        Dim strPath, strFileName_Airflow, strFileName_Power, strFileName_Eff As String

        strPath = Application.StartupPath & "\SavePic\"

        strFileName_Airflow = strPath & Me.m_FansCompare(0).ProductInfo.BaseInfo.ProductName & "_Compare_AirFlow"
        strFileName_Power = strPath & Me.m_FansCompare(0).ProductInfo.BaseInfo.ProductName & "_Compare_Power"
        strFileName_Eff = strPath & Me.m_FansCompare(0).ProductInfo.BaseInfo.ProductName & "_Compare_Eff"

        ' Creates the folder on first use so SaveImage has a target directory.
        If Class_Function.isDirExist(strPath) = False Then
            My.Computer.FileSystem.CreateDirectory(strPath)
        End If

        ' The extension and image format follow the format radio buttons. If neither is checked,
        ' nothing is written, but the message below still lists the names without extensions.
        If Me.RadioButton_PNG.Checked = True Then
            strFileName_Airflow = strFileName_Airflow & ".png"
            strFileName_Power = strFileName_Power & ".png"
            strFileName_Eff = strFileName_Eff & ".png"
            Me.Chart_AirFlow.SaveImage(strFileName_Airflow, Imaging.ImageFormat.Png)
            Me.Chart_Power.SaveImage(strFileName_Power, Imaging.ImageFormat.Png)
            Me.Chart_Eff.SaveImage(strFileName_Eff, Imaging.ImageFormat.Png)
        ElseIf Me.RadioButton_EMF.Checked = True Then
            strFileName_Airflow = strFileName_Airflow & ".emf"
            strFileName_Power = strFileName_Power & ".emf"
            strFileName_Eff = strFileName_Eff & ".emf"
            Me.Chart_AirFlow.SaveImage(strFileName_Airflow, Imaging.ImageFormat.Emf)
            Me.Chart_Power.SaveImage(strFileName_Power, Imaging.ImageFormat.Emf)
            Me.Chart_Eff.SaveImage(strFileName_Eff, Imaging.ImageFormat.Emf)
        End If
        ' Chr(10) puts each saved path on its own line in the message box.
        MsgBox(Class_LanguageString.LangConv("Form_Curve", "1128", "") & Chr(10) & strFileName_Airflow & Chr(10) & strFileName_Power & Chr(10) & strFileName_Eff)
    End Sub

    ''' <summary>
    ''' Only the air-flow chart takes the chosen background colour.
    ''' </summary>
    Private Sub Button_SetBackColor_Click(sender As System.Object, e As System.EventArgs) Handles Button_SetBackColor.Click

        Dim dlg As New System.Windows.Forms.ColorDialog
        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Me.Chart_AirFlow.BackColor = dlg.Color
        End If

    End Sub
#End Region
#Region "外形图绘制"

    ''' <summary>
    ''' Captions are localised first. The default settings below then fire their CheckedChanged
    ''' handlers if the value changes, and finally the drawing tabs are built.
    ''' </summary>
    Private Sub Form_FanCompare_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        SetLanStr()
        ' 设置默认网格线设置
        Me.CheckBox_MajorGrid.Checked = True

        ' Fires RadioButton_InPic_CheckedChanged, which docks the air-flow legend inside its chart
        ' area.
        Me.RadioButton_InPic.Checked = True
        '外形图
        CompareDrawing()

    End Sub
    ''' <summary>
    ''' Adds one TabPage and one PictureBox per entry of m_FansCompare, with the array index
    ''' matching the chart colour index. Tab and picture names come from the product name.
    ''' </summary>
    Private Sub CompareDrawing()
        Dim Mypic(m_FansCompare.GetUpperBound(0)) As PictureBox
        Dim MytabPage(m_FansCompare.GetUpperBound(0)) As TabPage

        For i As Integer = 0 To m_FansCompare.GetUpperBound(0)
            MytabPage(i) = New TabPage
            Mypic(i) = New PictureBox
            With MytabPage(i)
                .Name = "Tabpage_" & m_FansCompare(i).ProductInfo.BaseInfo.ProductName
                .Text = m_FansCompare(i).ProductInfo.BaseInfo.ProductName
            End With
            With Mypic(i)
                .Name = "pic_" & m_FansCompare(i).ProductInfo.BaseInfo.ProductName
                .Text = "pic_" & m_FansCompare(i).ProductInfo.BaseInfo.ProductName
                .Tag = m_FansCompare(i).ProductInfo.BaseInfo.ProductName
                .Location = New System.Drawing.Point(0, 0)
                ' The picture is sized from the TabPage before the page joins the TabControl. The
                ' all-side anchor then keeps its edges fixed relative to the page as the page is
                ' resized.
                .Width = MytabPage(i).Width
                .Height = MytabPage(i).Height
                ' Zoom scales the drawing to fit the box while keeping its aspect ratio.
                .SizeMode = PictureBoxSizeMode.Zoom
                .Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
                ' Loads the product's drawing into the picture box through the shared helper.
                Class_Function.SetImg(Mypic(i), m_FansCompare(i).ProductInfo.Drawing)
                .Show()
            End With
            ' The page is added to the TabControl first, then the picture is placed on the page.
            Me.TabControl_Drawing.TabPages.Add(MytabPage(i))
            MytabPage(i).Controls.Add(Mypic(i))
        Next
    End Sub

#End Region


End Class
