' Shows one fan product's specification in a window and exports it as documents. The constructor
' keeps the product record, its test list and its EC pack data in fields. The Load handler then
' fills the header, the picture tabs and three charts, each plotted against airflow: static
' pressure, power input and efficiency. It ends by writing the basic, structural and electrical
' text panels. Each chart is cleared and styled by its ChartInitial method before its
' AddProductCurve method adds one spline per test. The export button picks an exporter by combo
' index; each one saves one or more charts as image files under the startup folder's temp\SavePic,
' passes those paths with the product data to Class_SPecPDF or Form_ExportDoc, and returns the
' produced document path or an empty string.
Imports System.Math
Imports System.Drawing.Printing
Imports System
Imports System.IO
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Management

Partial Public Class Form_Spec
    ''' <summary>
    ''' Full product record as passed to New. TestDataArrange reorders its TestInfoData array in
    ''' place, and the exporters hand the whole record to Form_Curve, Form_ExportDoc and
    ''' Class_SPecPDF.
    ''' </summary>
    Public m_FanData As Class_MZProduct.ProductAllData
    ''' <summary>
    ''' Starts as an empty instance and is replaced in New by FanData.ProductInfo. Every text panel,
    ''' the chart legends and the image paths read from it.
    ''' </summary>
    Public m_ProductInfo As New Class_MZProduct.ProductExtendInfo
    ''' <summary>
    ''' One-element placeholder, so index 0 exists for Chart_Click even when no test list is
    ''' supplied. New assigns FanData.TestInfoData to it, so it and m_FanData.TestInfoData are the
    ''' same array object and any reordering of one shows in the other.
    ''' </summary>
    Public m_ProductTestInfoData(0) As Class_MZProduct.TestInfoData
    ''' <summary>
    ''' Assigned only when FanData carries EC pack data. Export_ECDeliverySpec passes it to
    ''' PackSpecEC_Generate.
    ''' </summary>
    Public m_ECPackSpecData As Class_MZProduct.PackSpecData_EC
    ''' <summary>
    ''' Shared by all Form_Spec windows. Export_StdSpec and Export_StdSpec_Customize both call
    ''' StdSpec_GeneratePDF on this one object.
    ''' </summary>
    Public Shared m_SpecPDF As Class_SPecPDF
    ''' <summary>
    ''' Shared options record passed to StdSpec_GeneratePDF. Export_StdSpec overwrites its DSPOption
    ''' flags before each generation, and because the field is Shared those flags stay in place for
    ''' the next export from any window.
    ''' </summary>
    Public Shared m_StdSpec As Class_SPecPDF.StdSpec

    ''' <summary>
    ''' Upper bound for the curve loops in the three AddProductCurve methods. It stays 0 when
    ''' FanData has no test list, and then no curves are drawn.
    ''' </summary>
    Private m_TestInfoCount As Integer = 0
    ''' <summary>
    ''' The area names "AirFlow", "Power" and "Eff" are also used as literal strings in the
    ''' DockedToChartArea settings of the ChartInitial methods, so a rename must change both places.
    ''' The same area object is re-added every time its ChartInitial method runs after clearing the
    ''' chart's areas.
    ''' </summary>
    Private m_ChartArea_Airflow As New DataVisualization.Charting.ChartArea("AirFlow")
    Private m_ChartArea_Power As New DataVisualization.Charting.ChartArea("Power")
    Private m_ChartArea_Eff As New DataVisualization.Charting.ChartArea("Eff")

    ''' <summary>
    ''' Sets the localised captions through LangConv. The order of the document combo entries is the
    ''' contract with Button_ExportDoc_Click: index 0 runs Export_CompactSpec, 1 Export_StdSpec, 2
    ''' Export_StdSpec_Customize, 3 Export_ECDeliverySpec and 4 Export_TestReport.
    ''' </summary>
    Private Sub SetUI()
        Label_BaseFeature.Text = LangConv("Form_Spec", "1671", "")  '基本特征
        Label_Struct.Text = LangConv("Form_Spec", "1672", "")       '结构特征
        Label_Electric.Text = LangConv("Form_Spec", "1673", "")     '电气参数
        Label_Airflow.Text = LangConv("Form_Spec", "1674", "")      '风量特性曲线
        TabPage_Drawing.Text = LangConv("Form_Spec", "1675", "")    '外形尺寸图
        Label_Power.Text = LangConv("Form_Spec", "1676", "")        '功率特性曲线

        Label_SelectDocType.Text = LangConv("Form_Spec", "1732", "")
        ComboBox_DocSelect.Items.Clear()
        ' Only the Admin version type gets all five document entries. Other users get the first
        ' two, so only the compact and standard exports can be reached.
        If g_VerType = "Admin" Then
            ComboBox_DocSelect.Items.AddRange(New Object() {LangConv("Form_Spec", "1733", ""), LangConv("Form_Spec", "1734", ""), LangConv("Form_Spec", "1734A", ""), LangConv("Form_Spec", "1735", ""), LangConv("Form_Spec", "1736", "")})
        Else
            ComboBox_DocSelect.Items.AddRange(New Object() {LangConv("Form_Spec", "1733", ""), LangConv("Form_Spec", "1734", "")})
        End If

        ' Starts with the first entry selected, so the export button has a valid choice without
        ' the user picking one.
        ComboBox_DocSelect.SelectedIndex = 0
        Button_ExportDoc.Text = LangConv("Form_Spec", "1737", "")
        CheckBox_AutoOpenFile.Text = LangConv("Form_Spec", "1741", "")
        Button_OpenPath.Text = LangConv("Form_Spec", "1742", "")

        Button_Close.Text = LangConv("Form_Spec", "1681", "") '关闭
    End Sub

    ''' <summary>
    ''' Rebuilds the basic-feature panel from scratch: phase and frequency, airflow with its
    ''' pressure, noise, protection, insulation, ambient range, then optional controller and ErP
    ''' lines. The frequency is left out for DC motors.
    ''' </summary>
    Private Sub SetBasicInfo()
        WriteLog(System.Reflection.MethodInfo.GetCurrentMethod.Name)

        RichTextBox_Basic.Clear()
        RichTextBox_Basic.AppendText(LangConv("Form_Spec", "1687", "") & m_ProductInfo.PhaseName)
        If m_ProductInfo.BaseInfo.Motortype <> "DC" Then
            RichTextBox_Basic.AppendText(", " & m_ProductInfo.BaseInfo.Frequency & " Hz")
        End If
        ' AirFlow may carry a pressure after an '@'. For "500@100", IndexOf returns 3,
        ' Mid(...,1,3) gives "500" and Mid(...,5) gives "100". With no '@' (index -1), or with '@'
        ' as the first character (index 0), the whole text is shown as airflow and the pressure as
        ' 0.
        Dim l_index As Integer = m_ProductInfo.BaseInfo.AirFlow.IndexOf("@")
        Dim l_AirFlow As String
        Dim l_Press As String
        If l_index <= 0 Then
            l_AirFlow = m_ProductInfo.BaseInfo.AirFlow
            l_Press = "0"
        Else
            l_AirFlow = Mid(m_ProductInfo.BaseInfo.AirFlow, 1, l_index)
            l_Press = Mid(m_ProductInfo.BaseInfo.AirFlow, l_index + 2)
        End If
        RichTextBox_Basic.AppendText(vbLf & LangConv("Form_Spec", "1688", "") & l_AirFlow & " m³/h (" & LangConv("Form_Spec", "1689", "") & "=" & l_Press & "Pa)")

        RichTextBox_Basic.AppendText(vbLf & LangConv("Form_Spec", "1690", "") & m_ProductInfo.BaseInfo.Noise & " dB(A)")
        RichTextBox_Basic.AppendText(vbLf & LangConv("Form_Spec", "1691", "") & m_ProductInfo.BaseInfo.ProtectionLevel)
        RichTextBox_Basic.AppendText(vbLf & LangConv("Form_Spec", "1692", "") & m_ProductInfo.BaseInfo.Insulation)
        RichTextBox_Basic.AppendText(vbLf & LangConv("Form_Spec", "1693", ""))
        ' The ambient range is printed as "<min>℃~+<max>℃", so the maximum gets a literal plus
        ' sign while the minimum keeps whatever sign its value has.
        RichTextBox_Basic.AppendText(vbLf & LangConv("Form_Spec", "1694", "") & m_ProductInfo.BaseInfo.AmbTempMin & "℃~+" & m_ProductInfo.BaseInfo.AmbTempMax & "℃")

        ' Controler values 1 and 2 each add their own line; any other value adds nothing.
        If m_ProductInfo.BaseInfo.Controler = 1 Then
            RichTextBox_Basic.AppendText(vbLf & LangConv("Form_Spec", "1695", ""))
        ElseIf m_ProductInfo.BaseInfo.Controler = 2 Then
            RichTextBox_Basic.AppendText(vbLf & LangConv("Form_Spec", "1696", ""))
        End If
        ' The ErP line is skipped only when the value is exactly "N/A"; an empty value still
        ' prints the label.
        If m_ProductInfo.BaseInfo.ErP <> "N/A" Then
            RichTextBox_Basic.AppendText(vbLf & LangConv("Form_Spec", "1697", "") & m_ProductInfo.BaseInfo.ErP)
        End If

        ' The fonts of the structure and electric panels are also set here, not in SetStructInfo
        ' or SetElectricInfo.
        RichTextBox_Basic.Font = New Font("Arial", 9)
        RichTextBox_Struct.Font = New Font("Arial", 9)
        RichTextBox_electric.Font = New Font("Arial", 9)
    End Sub

    ''' <summary>
    ''' Rebuilds the structure panel. ProductType 8 and 9 share one set of lines: blade material,
    ''' rotation names from the "Rotation_A" table, blade count, fixing type and mask. Every other
    ''' type gets impeller wording: impeller material, "Rotation_C" names, inlet type and wheel
    ''' type.
    ''' </summary>
    Private Sub SetStructInfo()
        WriteLog(System.Reflection.MethodInfo.GetCurrentMethod.Name)
        RichTextBox_Struct.Clear()

        If m_ProductInfo.BaseInfo.ProductType = 8 Or m_ProductInfo.BaseInfo.ProductType = 9 Then
            RichTextBox_Struct.AppendText(LangConv("Form_Spec", "1698", "") & m_ProductInfo.ImpellerMaterialName) '扇叶材料：
        Else
            RichTextBox_Struct.AppendText(LangConv("Form_Spec", "1699", "") & m_ProductInfo.ImpellerMaterialName)     '叶轮材料：
        End If

        If m_ProductInfo.BaseInfo.ProductType = 8 Or m_ProductInfo.BaseInfo.ProductType = 9 Then
            RichTextBox_Struct.AppendText(vbLf & LangConv("Form_Spec", "1700", "") & TypeID2Name(m_ProductInfo.BaseInfo.Rotation, "Rotation_A", "")) '叶轮旋转方向：
        Else
            RichTextBox_Struct.AppendText(vbLf & LangConv("Form_Spec", "1701", "") & TypeID2Name(m_ProductInfo.BaseInfo.Rotation, "Rotation_C", "")) '叶轮旋转方向：
        End If

        If m_ProductInfo.BaseInfo.ProductType = 8 Or m_ProductInfo.BaseInfo.ProductType = 9 Then
            RichTextBox_Struct.AppendText(vbLf & LangConv("Form_Spec", "1702", "") & m_ProductInfo.BaseInfo.BladesCount)  '叶片数量：
        Else
            RichTextBox_Struct.AppendText(vbLf & LangConv("Form_Spec", "1703", "") & m_ProductInfo.InletTypeName)       '入口类型：
        End If

        If m_ProductInfo.BaseInfo.ProductType = 8 Or m_ProductInfo.BaseInfo.ProductType = 9 Then
            RichTextBox_Struct.AppendText(vbLf & LangConv("Form_Spec", "1704", "") & m_ProductInfo.BladeTypeName)      '安装固定方式：
        Else
            RichTextBox_Struct.AppendText(vbLf & LangConv("Form_Spec", "1705", "") & m_ProductInfo.WheelTypeName)      '叶轮结构：
        End If

        ' Housing line: types 8 and 9 show the mask type. Otherwise Volute = 1 prints a volute
        ' line with or without chassis according to Chassis = 1. With Volute not 1, type 7 prints
        ' "no volute" and any other type prints "with volute".
        If m_ProductInfo.BaseInfo.ProductType = 8 Or m_ProductInfo.BaseInfo.ProductType = 9 Then
            RichTextBox_Struct.AppendText(vbLf & LangConv("Form_Spec", "1706", "") & m_ProductInfo.MaskTypeName)         '风机罩壳：
        ElseIf m_ProductInfo.BaseInfo.Volute = 1 Then
            If m_ProductInfo.BaseInfo.Chassis = 1 Then
                RichTextBox_Struct.AppendText(vbLf & LangConv("Form_Spec", "1707", "")) '蜗壳带底盘
            Else
                RichTextBox_Struct.AppendText(vbLf & LangConv("Form_Spec", "1708", "")) '蜗壳不带底盘
            End If
        Else
            If m_ProductInfo.BaseInfo.ProductType = 7 Then
                RichTextBox_Struct.AppendText(vbLf & LangConv("Form_Spec", "1709", "")) '无蜗壳
            Else
                RichTextBox_Struct.AppendText(vbLf & LangConv("Form_Spec", "1710", "")) '有蜗壳
            End If
        End If

        ' Accessory lines appear only when their flag is exactly 1. Types 8 and 9 check square
        ' plate and round nozzle; all other types check air collector, bracket and speed panel.
        If m_ProductInfo.BaseInfo.ProductType = 8 Or m_ProductInfo.BaseInfo.ProductType = 9 Then
            If m_ProductInfo.BaseInfo.SquarePlate = 1 Then
                RichTextBox_Struct.AppendText(vbLf & LangConv("Form_Spec", "1711", "")) '方板型
            End If
            If m_ProductInfo.BaseInfo.RoundNozzle = 1 Then
                RichTextBox_Struct.AppendText(vbLf & LangConv("Form_Spec", "1712", "")) '圆球型
            End If
        Else
            If m_ProductInfo.BaseInfo.AirCollector = 1 Then
                RichTextBox_Struct.AppendText(vbLf & LangConv("Form_Spec", "1713", "")) '集风器
            End If
            If m_ProductInfo.BaseInfo.Bracket = 1 Then
                RichTextBox_Struct.AppendText(vbLf & LangConv("Form_Spec", "1714", "")) '支架
            End If
            If m_ProductInfo.BaseInfo.Panel = 1 Then
                RichTextBox_Struct.AppendText(vbLf & LangConv("Form_Spec", "1715", "")) '调速面板
            End If
        End If
        ' The weight is always the last line, whichever branches ran above.
        RichTextBox_Struct.AppendText(vbLf & LangConv("Form_Spec", "1716", "") & m_ProductInfo.BaseInfo.Weight & " kg") '产品重量：
    End Sub

    ''' <summary>
    ''' Rebuilds the electrical panel. Every motor type other than DC, EC included, gets the "VAC"
    ''' unit on the voltage line. The capacitor line appears only for an AC motor with PhaseCount 1.
    ''' </summary>
    Private Sub SetElectricInfo()
        WriteLog(System.Reflection.MethodInfo.GetCurrentMethod.Name)
        RichTextBox_electric.Clear()
        RichTextBox_electric.AppendText(LangConv("Form_Spec", "1717", "") & m_ProductInfo.BaseInfo.Pole)    '极数：
        If m_ProductInfo.BaseInfo.Motortype <> "DC" Then
            RichTextBox_electric.AppendText(vbLf & LangConv("Form_Spec", "1718", "") & m_ProductInfo.BaseInfo.Voltage & " VAC") '额定电压：
        Else
            RichTextBox_electric.AppendText(vbLf & LangConv("Form_Spec", "1718", "") & m_ProductInfo.BaseInfo.Voltage & " V") '额定电压：
        End If
        RichTextBox_electric.AppendText(vbLf & LangConv("Form_Spec", "1719", "") & m_ProductInfo.BaseInfo.Power & " W")          '额定输出功率：
        RichTextBox_electric.AppendText(vbLf & LangConv("Form_Spec", "1720", "") & m_ProductInfo.BaseInfo.Current & " A")          '额定电流：
        RichTextBox_electric.AppendText(vbLf & LangConv("Form_Spec", "1721", "") & m_ProductInfo.BaseInfo.Speed & " r/min")        '额定转速：
        If m_ProductInfo.BaseInfo.Motortype = "AC" And m_ProductInfo.PhaseCount = 1 Then
            RichTextBox_electric.AppendText(vbLf & LangConv("Form_Spec", "1722", "") & m_ProductInfo.BaseInfo.Capacitor & " uF")  '电容:
        End If

    End Sub

    ''' <summary>
    ''' Resets the airflow/static-pressure chart: removes all chart areas, re-adds the shared area
    ''' object, styles both axes and the legend, and clears every series. It must run before
    ''' AddProductCurve_AirFlow, which adds series by TestID into the emptied collection.
    ''' </summary>
    Private Sub ChartInitial_AirFlow()
        WriteLog(System.Reflection.MethodInfo.GetCurrentMethod.Name)
        Chart_AirFlow.ChartAreas.Clear() '清除原有x，y轴基本信息
        Chart_AirFlow.ChartAreas.Add(m_ChartArea_Airflow)

        m_ChartArea_Airflow.BackColor = Color.Transparent
        m_ChartArea_Airflow.AxisX.IsMarginVisible = True
        m_ChartArea_Airflow.AxisX.Title = "Airflow [m³/h]"
        m_ChartArea_Airflow.AxisY.Title = "Static Pressure [Pa]"

        Chart_AirFlow.Legends.Item(0).BackColor = Color.Transparent
        Chart_AirFlow.Legends.Item(0).Docking = DataVisualization.Charting.Docking.Right
        ' This string must match the name given to m_ChartArea_Airflow, or the legend is not
        ' docked to that area.
        Chart_AirFlow.Legends.Item(0).DockedToChartArea = "AirFlow"
        Chart_AirFlow.Legends.Item(0).LegendStyle = DataVisualization.Charting.LegendStyle.Column
        Chart_AirFlow.Legends.Item(0).ForeColor = Color.DeepPink

        Chart_AirFlow.AntiAliasing = DataVisualization.Charting.AntiAliasingStyles.All
        Chart_AirFlow.TextAntiAliasingQuality = DataVisualization.Charting.TextAntiAliasingQuality.High

        m_ChartArea_Airflow.AxisX.LineWidth = 3
        m_ChartArea_Airflow.AxisX.Minimum = 0
        ' Major gridlines fall every 50 units on both axes. Minor gridlines are set to 10 but
        ' disabled, so only the dashed style is prepared.
        m_ChartArea_Airflow.AxisX.Interval = 50                                                                          'xValue 间隔
        m_ChartArea_Airflow.AxisX.MinorGrid.Interval = 10
        m_ChartArea_Airflow.AxisX.MinorGrid.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Dash              'Minorgrid的分隔线型
        m_ChartArea_Airflow.AxisX.MajorGrid.Enabled = True                                                               '显示主网格
        m_ChartArea_Airflow.AxisX.MinorGrid.Enabled = False                                                               '隐藏子网格
        m_ChartArea_Airflow.AxisX.MinorTickMark.Enabled = True
        m_ChartArea_Airflow.AxisX.TitleAlignment = StringAlignment.Far
        m_ChartArea_Airflow.AxisX.MajorGrid.LineColor = Color.LightGray
        m_ChartArea_Airflow.AxisX.MinorGrid.LineColor = Color.LightGray

        m_ChartArea_Airflow.AxisY.LineWidth = 3
        m_ChartArea_Airflow.AxisY.Minimum = 0
        m_ChartArea_Airflow.AxisY.Interval = 50                                                                          'yValue 间隔
        m_ChartArea_Airflow.AxisY.MinorGrid.Interval = 10
        m_ChartArea_Airflow.AxisY.MinorGrid.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Dash              'Minorgrid的分隔线型
        m_ChartArea_Airflow.AxisY.MajorGrid.Enabled = True                                                               '显示主网格
        m_ChartArea_Airflow.AxisY.MinorGrid.Enabled = False                                                               '隐藏子网格
        m_ChartArea_Airflow.AxisY.MinorTickMark.Enabled = True
        m_ChartArea_Airflow.AxisY.TitleAlignment = StringAlignment.Far
        m_ChartArea_Airflow.AxisY.MajorGrid.LineColor = Color.LightGray
        m_ChartArea_Airflow.AxisY.MinorGrid.LineColor = Color.LightGray

        ' Clearing the series lets the chart be rebuilt without clashing series names. The limits
        ' are then left with Maximum 0 below Minimum 100000; AddProductCurve_AirFlow calls
        ' ChartAreaAxisSet on this area for every curve it adds.
        Chart_AirFlow.Series.Clear()
        m_ChartArea_Airflow.AxisX.Maximum = 0
        m_ChartArea_Airflow.AxisY.Maximum = 0
        m_ChartArea_Airflow.AxisX.Minimum = 100000
        m_ChartArea_Airflow.AxisY.Minimum = 100000
    End Sub

    ''' <summary>
    ''' Same reset pattern for the power chart, with smaller axis-title fonts. The legend is
    ''' disabled here, so the legend texts set by SetCurveLengend are not shown on this chart.
    ''' </summary>
    Private Sub ChartInitial_Power()
        WriteLog(System.Reflection.MethodInfo.GetCurrentMethod.Name)
        Chart_Power.ChartAreas.Clear() '清除原有x，y轴基本信息
        Chart_Power.ChartAreas.Add(m_ChartArea_Power)

        m_ChartArea_Power.BackColor = Color.Transparent
        m_ChartArea_Power.AxisX.IsMarginVisible = True
        m_ChartArea_Power.AxisX.Title = "Airflow [m³/h]"
        m_ChartArea_Power.AxisY.Title = "Power Input [W]"
        m_ChartArea_Power.AxisX.TitleFont = New Font("Arial", 7)
        m_ChartArea_Power.AxisY.TitleFont = New Font("Arial", 6)

        Chart_Power.Legends.Item(0).BackColor = Color.Transparent
        Chart_Power.Legends.Item(0).Docking = DataVisualization.Charting.Docking.Right
        Chart_Power.Legends.Item(0).LegendStyle = DataVisualization.Charting.LegendStyle.Column
        Chart_Power.Legends.Item(0).ForeColor = Color.DeepPink
        Chart_Power.Legends.Item(0).Enabled = False

        m_ChartArea_Power.AxisX.LineWidth = 3
        m_ChartArea_Power.AxisX.Minimum = 0
        m_ChartArea_Power.AxisX.Interval = 50                                                                          'xValue 间隔
        m_ChartArea_Power.AxisX.MinorGrid.Interval = 10
        m_ChartArea_Power.AxisX.MinorGrid.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Dash              'Minorgrid的分隔线型
        m_ChartArea_Power.AxisX.MajorGrid.Enabled = True                                                               '显示主网格
        m_ChartArea_Power.AxisX.MinorGrid.Enabled = False                                                               '隐藏子网格
        m_ChartArea_Power.AxisX.MinorTickMark.Enabled = True
        m_ChartArea_Power.AxisX.TitleAlignment = StringAlignment.Far
        m_ChartArea_Power.AxisX.MajorGrid.LineColor = Color.LightGray
        m_ChartArea_Power.AxisX.MinorGrid.LineColor = Color.LightGray

        m_ChartArea_Power.AxisY.LineWidth = 3
        m_ChartArea_Power.AxisY.Minimum = 0
        m_ChartArea_Power.AxisY.Interval = 50                                                                          'yValue 间隔
        m_ChartArea_Power.AxisY.MinorGrid.Interval = 10
        m_ChartArea_Power.AxisY.MinorGrid.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Dash              'Minorgrid的分隔线型
        m_ChartArea_Power.AxisY.MajorGrid.Enabled = True                                                               '显示主网格
        m_ChartArea_Power.AxisY.MinorGrid.Enabled = False                                                               '隐藏子网格
        m_ChartArea_Power.AxisY.MinorTickMark.Enabled = True
        m_ChartArea_Power.AxisY.TitleAlignment = StringAlignment.Far
        m_ChartArea_Power.AxisY.MajorGrid.LineColor = Color.LightGray
        m_ChartArea_Power.AxisY.MinorGrid.LineColor = Color.LightGray

        ' The series clear and inverted limits mirror the airflow chart; AddProductCurve_Power
        ' calls ChartAreaAxisSet on this area for each curve.
        Chart_Power.Series.Clear()
        m_ChartArea_Power.AxisX.Maximum = 0
        m_ChartArea_Power.AxisY.Maximum = 0
        m_ChartArea_Power.AxisX.Minimum = 100000
        m_ChartArea_Power.AxisY.Minimum = 100000

        ' Docking is set again after the series are cleared, against the area name "Power". The
        ' legend stays disabled from the step above.
        Chart_Power.Legends.Item(0).Docking = DataVisualization.Charting.Docking.Right
        Chart_Power.Legends.Item(0).DockedToChartArea = "Power"
        Chart_Power.Legends.Item(0).LegendStyle = DataVisualization.Charting.LegendStyle.Column

    End Sub

    ''' <summary>
    ''' Same reset pattern for the efficiency chart, with its legend disabled. AddProductCurve_Eff
    ''' fills it afterwards.
    ''' </summary>
    Private Sub ChartInitial_Eff()
        WriteLog(System.Reflection.MethodInfo.GetCurrentMethod.Name)
        Chart_Eff.ChartAreas.Clear() '清除原有x，y轴基本信息
        Chart_Eff.ChartAreas.Add(m_ChartArea_Eff)

        m_ChartArea_Eff.BackColor = Color.Transparent
        m_ChartArea_Eff.AxisX.IsMarginVisible = True
        m_ChartArea_Eff.AxisX.Title = "Airflow [m³/h]"
        m_ChartArea_Eff.AxisY.Title = "Efficiency [%]"
        m_ChartArea_Eff.AxisX.TitleFont = New Font("Arial", 7)
        m_ChartArea_Eff.AxisY.TitleFont = New Font("Arial", 7)

        Chart_Eff.Legends.Item(0).BackColor = Color.Transparent
        Chart_Eff.Legends.Item(0).Docking = DataVisualization.Charting.Docking.Right
        Chart_Eff.Legends.Item(0).LegendStyle = DataVisualization.Charting.LegendStyle.Column
        Chart_Eff.Legends.Item(0).ForeColor = Color.DeepPink
        Chart_Eff.Legends.Item(0).Enabled = False

        m_ChartArea_Eff.AxisX.LineWidth = 3
        m_ChartArea_Eff.AxisX.Minimum = 0
        m_ChartArea_Eff.AxisX.Interval = 50                                                                          'xValue 间隔
        m_ChartArea_Eff.AxisX.MinorGrid.Interval = 10
        m_ChartArea_Eff.AxisX.MinorGrid.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Dash              'Minorgrid的分隔线型
        m_ChartArea_Eff.AxisX.MajorGrid.Enabled = True                                                               '显示主网格
        m_ChartArea_Eff.AxisX.MinorGrid.Enabled = False                                                               '隐藏子网格
        m_ChartArea_Eff.AxisX.MinorTickMark.Enabled = True
        m_ChartArea_Eff.AxisX.TitleAlignment = StringAlignment.Far
        m_ChartArea_Eff.AxisX.MajorGrid.LineColor = Color.LightGray
        m_ChartArea_Eff.AxisX.MinorGrid.LineColor = Color.LightGray

        m_ChartArea_Eff.AxisY.LineWidth = 3
        m_ChartArea_Eff.AxisY.Minimum = 0
        m_ChartArea_Eff.AxisY.Interval = 50                                                                          'yValue 间隔
        m_ChartArea_Eff.AxisY.MinorGrid.Interval = 10
        m_ChartArea_Eff.AxisY.MinorGrid.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Dash              'Minorgrid的分隔线型
        m_ChartArea_Eff.AxisY.MajorGrid.Enabled = True                                                               '显示主网格
        m_ChartArea_Eff.AxisY.MinorGrid.Enabled = False                                                               '隐藏子网格
        m_ChartArea_Eff.AxisY.MinorTickMark.Enabled = True
        m_ChartArea_Eff.AxisY.TitleAlignment = StringAlignment.Far
        m_ChartArea_Eff.AxisY.MajorGrid.LineColor = Color.LightGray
        m_ChartArea_Eff.AxisY.MinorGrid.LineColor = Color.LightGray

        Chart_Eff.Series.Clear()
        m_ChartArea_Eff.AxisX.Maximum = 0
        m_ChartArea_Eff.AxisY.Maximum = 0
        m_ChartArea_Eff.AxisX.Minimum = 100000
        m_ChartArea_Eff.AxisY.Minimum = 100000

        Chart_Eff.Legends.Item(0).Docking = DataVisualization.Charting.Docking.Right
        Chart_Eff.Legends.Item(0).DockedToChartArea = "Eff"
        Chart_Eff.Legends.Item(0).LegendStyle = DataVisualization.Charting.LegendStyle.Column
    End Sub

    ''' <summary>
    ''' Builds the legend text from one test's conditions. For AC with a connection text C it gives
    ''' "230V 50Hz C", or "230V 50Hz" when the connection is "N/A". For EC and DC the Connection
    ''' field holds the control voltage: "10" gives "+10V", and non-numeric text gives "undefine".
    ''' Any other motor type leaves LegendText untouched.
    ''' </summary>
    Private Sub SetCurveLengend(ByRef Curve As System.Windows.Forms.DataVisualization.Charting.Series, MotorType As String, ByVal TestInfo As Class_MZProduct.TestInfo)
        If MotorType = "AC" Then
            If TestInfo.Connection <> "N/A" Then
                Curve.LegendText = TestInfo.Voltage & "V " & TestInfo.Frequency & "Hz " & TestInfo.Connection
            Else
                Curve.LegendText = TestInfo.Voltage & "V " & TestInfo.Frequency & "Hz"
            End If
        ElseIf (MotorType = "EC" Or MotorType = "DC") Then
            If IsNumeric(TestInfo.Connection) Then
                Curve.LegendText = "+" & TestInfo.Connection & "V"
            Else
                Curve.LegendText = "undefine"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Adds one spline of static pressure against airflow for each test that has points. Series are
    ''' named by TestID and looked up by that name afterwards.
    ''' </summary>
    Private Sub AddProductCurve_AirFlow()
        WriteLog(System.Reflection.MethodInfo.GetCurrentMethod.Name)
        Dim l_MaxAirflow As New Integer
        Dim l_TestDataCount As Integer
        Dim l_MaxAirflow_Class As New Integer
        Dim l_MaxPressure As Integer
        Dim l_MaxPressure_Class As Integer
        Dim l_NewSeries As DataVisualization.Charting.Series

        Dim l_Title As DataVisualization.Charting.Title = New DataVisualization.Charting.Title("Flow Rate Curve")
        Chart_AirFlow.Titles.Clear()
        l_Title.Text = ProductName & "Flow Rate Curve"
        l_Title.Font = New Font("微软雅黑", 8)
        l_Title.ForeColor = Color.HotPink

        For I = 0 To m_TestInfoCount - 1
            l_TestDataCount = m_ProductTestInfoData(I).TestData.Length
            If l_TestDataCount = 0 Then Continue For
            l_NewSeries = New DataVisualization.Charting.Series(m_ProductTestInfoData(I).TestInfo.TestID)
            SetCurveLengend(l_NewSeries, m_ProductInfo.BaseInfo.Motortype, m_ProductTestInfoData(I).TestInfo)
            l_NewSeries.BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Solid
            l_NewSeries.ChartType = DataVisualization.Charting.SeriesChartType.Spline
            l_NewSeries.BorderWidth = 1
            ' Colours cycle through 8 entries of LineColorSet. Marker styles run from 2 to 9,
            ' Circle through Star10 in the chart's MarkerStyle enumeration, so test index 8 looks
            ' the same as test 0.
            l_NewSeries.Color = LineColorSet(I Mod 8)
            l_NewSeries.XValueType = DataVisualization.Charting.ChartValueType.UInt32
            l_NewSeries.IsValueShownAsLabel = False
            l_NewSeries.MarkerStyle = 2 + (I Mod 8) '标记类型
            l_NewSeries.MarkerSize = 3
            l_NewSeries.IsVisibleInLegend = True
            Chart_AirFlow.Series.Add(l_NewSeries)
            ' The series is fetched back by its TestID name, so each test's TestID must be
            ' distinct within the chart.
            Chart_AirFlow.Series(m_ProductTestInfoData(I).TestInfo.TestID).IsVisibleInLegend = True
            Chart_AirFlow.Series(m_ProductTestInfoData(I).TestInfo.TestID).IsValueShownAsLabel = False
            ' The chart control replaces #VALX and #VALY with the hovered point's airflow and
            ' static pressure.
            Chart_AirFlow.Series(m_ProductTestInfoData(I).TestInfo.TestID).ToolTip = LangConv("Form_Spec", "1724", "") & "#VALX m³/h\n" & LangConv("Form_Spec", "1725", "") & "#VALY Pa"
            Chart_AirFlow.Series(m_ProductTestInfoData(I).TestInfo.TestID).LabelForeColor = Color.Blue
            ' Only the maxima from GetDataMax_AirFlow go into ChartAreaAxisSet, once per drawn
            ' curve. The values written by GetDataMin_AirFlow are not passed on.
            Call GetDataMax_AirFlow(m_ProductTestInfoData(I).TestData, l_MaxAirflow_Class, l_MaxPressure_Class)
            Call GetDataMin_AirFlow(m_ProductTestInfoData(I).TestData, l_MaxAirflow, l_MaxPressure)
            Call ChartAreaAxisSet(m_ChartArea_Airflow, 0, 0, l_MaxPressure_Class, l_MaxAirflow_Class)
            ' Points are added in array order and the spline joins them in that order.
            ' TestDataArrange is the method here that sorts each test's points by ascending
            ' airflow.
            For J = 0 To l_TestDataCount - 1
                Chart_AirFlow.Series(m_ProductTestInfoData(I).TestInfo.TestID).Points.AddXY(m_ProductTestInfoData(I).TestData(J).AirFlow, m_ProductTestInfoData(I).TestData(J).StPressure)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Same structure as AddProductCurve_AirFlow, but the Y values are each point's Power and the
    ''' axis bounds come from GetDataMax_Power.
    ''' </summary>
    Private Sub AddProductCurve_Power()
        WriteLog(System.Reflection.MethodInfo.GetCurrentMethod.Name)
        Dim l_MaxAirflow As New Integer
        Dim l_TestDataCount As Integer
        Dim l_MaxAirflow_Class As New Integer
        Dim l_MaxPressure As Integer
        Dim l_MaxPressure_Class As Integer
        Dim l_NewSeries As DataVisualization.Charting.Series

        Dim l_Title As DataVisualization.Charting.Title = New DataVisualization.Charting.Title("PowerCurve")
        Chart_Power.Titles.Clear()
        l_Title.Text = "Power Curve"
        l_Title.Font = New Font("微软雅黑", 8)
        l_Title.ForeColor = Color.HotPink

        ' Each test with points becomes one series named by its TestID. Colours and markers follow
        ' the same index rule as the airflow chart, so a given test looks alike on both charts.
        For I = 0 To m_TestInfoCount - 1
            l_TestDataCount = m_ProductTestInfoData(I).TestData.Length
            If l_TestDataCount = 0 Then Continue For
            l_NewSeries = New DataVisualization.Charting.Series(m_ProductTestInfoData(I).TestInfo.TestID)
            SetCurveLengend(l_NewSeries, m_ProductInfo.BaseInfo.Motortype, m_ProductTestInfoData(I).TestInfo)
            l_NewSeries.BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Solid
            l_NewSeries.ChartType = DataVisualization.Charting.SeriesChartType.Spline
            l_NewSeries.BorderWidth = 1
            l_NewSeries.Color = LineColorSet(I Mod 8)
            l_NewSeries.XValueType = DataVisualization.Charting.ChartValueType.UInt32
            l_NewSeries.IsValueShownAsLabel = False
            l_NewSeries.MarkerStyle = 2 + (I Mod 8) '标记类型
            l_NewSeries.MarkerSize = 3
            l_NewSeries.IsVisibleInLegend = True
            Chart_Power.Series.Add(l_NewSeries)
            Chart_Power.Series(m_ProductTestInfoData(I).TestInfo.TestID).IsVisibleInLegend = True
            Chart_Power.Series(m_ProductTestInfoData(I).TestInfo.TestID).IsValueShownAsLabel = False
            ' Tooltip shows airflow in m³/h and power in W for the hovered point.
            Chart_Power.Series(m_ProductTestInfoData(I).TestInfo.TestID).ToolTip = LangConv("Form_Spec", "1724", "") & "#VALX m³/h\n" & LangConv("Form_Spec", "1726", "") & "#VALY W"
            Chart_Power.Series(m_ProductTestInfoData(I).TestInfo.TestID).LabelForeColor = Color.Blue
            Call GetDataMax_Power(m_ProductTestInfoData(I).TestData, l_MaxAirflow_Class, l_MaxPressure_Class)
            Call GetDataMin_Power(m_ProductTestInfoData(I).TestData, l_MaxAirflow, l_MaxPressure)
            Call ChartAreaAxisSet(m_ChartArea_Power, 0, 0, l_MaxPressure_Class, l_MaxAirflow_Class)
            ' Power is plotted against the same airflow X values used on the pressure chart.
            For J = 0 To l_TestDataCount - 1
                Chart_Power.Series(m_ProductTestInfoData(I).TestInfo.TestID).Points.AddXY(m_ProductTestInfoData(I).TestData(J).AirFlow, m_ProductTestInfoData(I).TestData(J).Power)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Plots efficiency against airflow for each test with points. Each Y value is computed by
    ''' FanEffCalc from that point's airflow, static pressure and power, not read from the data.
    ''' </summary>
    Private Sub AddProductCurve_Eff()
        WriteLog(System.Reflection.MethodInfo.GetCurrentMethod.Name)
        Dim l_MaxAirflow As Integer
        Dim l_MinAirflow As Integer
        Dim l_MinPressure As Integer
        Dim l_TestDataCount As Integer
        Dim l_MaxAirflow_Class As Integer
        Dim l_MaxPressure As Integer
        Dim l_NewSeries As DataVisualization.Charting.Series

        Dim l_Title As DataVisualization.Charting.Title = New DataVisualization.Charting.Title("EffCurve")
        Chart_Eff.Titles.Clear()
        l_Title.Text = "Efficiency on Static Pressure"
        l_Title.Font = New Font("微软雅黑", 8)
        l_Title.ForeColor = Color.HotPink

        ' Unlike the other two charts, points are added before the axis bounds are set for this
        ' curve.
        For I = 0 To m_TestInfoCount - 1
            l_TestDataCount = m_ProductTestInfoData(I).TestData.Length
            If l_TestDataCount = 0 Then Continue For
            l_NewSeries = New DataVisualization.Charting.Series(m_ProductTestInfoData(I).TestInfo.TestID)
            SetCurveLengend(l_NewSeries, m_ProductInfo.BaseInfo.Motortype, m_ProductTestInfoData(I).TestInfo)
            l_NewSeries.BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Solid
            l_NewSeries.ChartType = DataVisualization.Charting.SeriesChartType.Spline
            l_NewSeries.BorderWidth = 1
            l_NewSeries.Color = LineColorSet(I Mod 8)
            l_NewSeries.XValueType = DataVisualization.Charting.ChartValueType.UInt32
            l_NewSeries.IsValueShownAsLabel = False
            l_NewSeries.MarkerStyle = 2 + (I Mod 8) '标记类型
            l_NewSeries.MarkerSize = 3
            l_NewSeries.IsVisibleInLegend = True
            Chart_Eff.Series.Add(l_NewSeries)

            For J = 0 To l_TestDataCount - 1
                Chart_Eff.Series(m_ProductTestInfoData(I).TestInfo.TestID).Points.AddXY(m_ProductTestInfoData(I).TestData(J).AirFlow, FanEffCalc(m_ProductTestInfoData(I).TestData(J).AirFlow, m_ProductTestInfoData(I).TestData(J).StPressure, m_ProductTestInfoData(I).TestData(J).Power))
            Next
            ' The label text is set inside the loop with the same value each time, so it changes
            ' only when at least one test has points.
            Label_Eff.Text = LangConv("Form_Curve", "1133", "")             '全压效率曲线
            ' GetDataMax_StEff fills l_MaxPressure, l_MaxAirflow and l_MinPressure. The axis call
            ' below does not take the first two.
            Call GetDataMax_StEff(m_ProductTestInfoData(I).TestData, l_MaxPressure, l_MaxAirflow, l_MinPressure)
            Chart_Eff.Series(m_ProductTestInfoData(I).TestInfo.TestID).IsVisibleInLegend = True
            Chart_Eff.Series(m_ProductTestInfoData(I).TestInfo.TestID).IsValueShownAsLabel = False
            Chart_Eff.Series(m_ProductTestInfoData(I).TestInfo.TestID).ToolTip = LangConv("Form_Spec", "1724", "") & "#VALX m³/h\n" & LangConv("Form_Spec", "1727", "") & "#VALY %"
            Chart_Eff.Series(m_ProductTestInfoData(I).TestInfo.TestID).LabelForeColor = Color.Blue
            Call GetDataMax_AirFlow(m_ProductTestInfoData(I).TestData, l_MinPressure, l_MaxAirflow_Class)
            Call GetDataMin_AirFlow(m_ProductTestInfoData(I).TestData, l_MinPressure, l_MinAirflow)
            Call ChartAreaAxisSet(m_ChartArea_Eff, 0, 0, l_MaxAirflow_Class, 99)
        Next
    End Sub

    ''' <summary>
    ''' Sorts the product's test list and each test's points in place by bubble sort with an early
    ''' exit. AC products are ordered by frequency, then voltage, both high to low. Other motor
    ''' types are ordered by control voltage in Connection, high to low. Every test's points are
    ''' then ordered by airflow, low to high. Because m_ProductTestInfoData is the same array, the
    ''' charts pick up the new order.
    ''' </summary>
    Private Sub TestDataArrange()
        Dim l_NotAlterFlag As Boolean
        Dim TempTestInfoData As Class_MZProduct.TestInfoData
        Dim TempTestData As Class_MZProduct.TestData
        Dim l_TestInfoData(m_FanData.TestInfoData.GetUpperBound(0)) As Class_MZProduct.TestInfoData

        ' For non-AC products every Connection must hold a usable voltage. The test fails only
        ' when the text is not numeric and Val of it is 0: "12V" passes (Val gives 12), while ""
        ' or "abc" stops the method with nothing sorted.
        If m_FanData.ProductInfo.BaseInfo.Motortype <> "AC" Then
            For I = 0 To m_FanData.TestInfoData.GetUpperBound(0)
                If IsNumeric(m_FanData.TestInfoData(I).TestInfo.Connection) = False And Val(m_FanData.TestInfoData(I).TestInfo.Connection) = 0 Then
                    MsgBox("Control voltage set incorrect!", MsgBoxStyle.Critical)
                    Exit Sub
                End If
            Next
        End If
        ' Worked example: tests (50 Hz, 230 V), (60 Hz, 220 V), (50 Hz, 240 V). The first pass
        ' swaps the first two on frequency, then swaps the 50 Hz pair on voltage, giving (60,
        ' 220), (50, 240), (50, 230). No swaps occur in the second pass.
        If m_FanData.ProductInfo.BaseInfo.Motortype = "AC" Then
            '测试信息排列，按照频率由高到低，或由电压由高到低的顺序调整。
            For K = 1 To m_FanData.TestInfoData.GetUpperBound(0)
                l_NotAlterFlag = True
                For J = 0 To m_FanData.TestInfoData.GetUpperBound(0) - K
                    If Val(m_FanData.TestInfoData(J).TestInfo.Frequency) < Val(m_FanData.TestInfoData(J + 1).TestInfo.Frequency) Then
                        TempTestInfoData = m_FanData.TestInfoData(J)
                        m_FanData.TestInfoData(J) = m_FanData.TestInfoData(J + 1)
                        m_FanData.TestInfoData(J + 1) = TempTestInfoData
                        l_NotAlterFlag = False
                    ElseIf Val(m_FanData.TestInfoData(J).TestInfo.Frequency) = Val(m_FanData.TestInfoData(J + 1).TestInfo.Frequency) Then
                        If Val(m_FanData.TestInfoData(J).TestInfo.Voltage) < Val(m_FanData.TestInfoData(J + 1).TestInfo.Voltage) Then
                            TempTestInfoData = m_FanData.TestInfoData(J)
                            m_FanData.TestInfoData(J) = m_FanData.TestInfoData(J + 1)
                            m_FanData.TestInfoData(J + 1) = TempTestInfoData
                            l_NotAlterFlag = False
                        End If
                    End If
                Next
                ' A pass with no swap means the list is ordered, so the remaining passes are
                ' skipped. Each pass K shortens the inner range by one because the smallest entry
                ' has sunk to the end.
                If l_NotAlterFlag Then Exit For
            Next
        Else
            '测试信息排列，按照电压由高到低的顺序调整。
            For K = 1 To m_FanData.TestInfoData.GetUpperBound(0)
                l_NotAlterFlag = True
                For J = 0 To m_FanData.TestInfoData.GetUpperBound(0) - K
                    If Val(m_FanData.TestInfoData(J).TestInfo.Connection) < Val(m_FanData.TestInfoData(J + 1).TestInfo.Connection) Then
                        TempTestInfoData = m_FanData.TestInfoData(J)
                        m_FanData.TestInfoData(J) = m_FanData.TestInfoData(J + 1)
                        m_FanData.TestInfoData(J + 1) = TempTestInfoData
                        l_NotAlterFlag = False
                    End If
                Next
                If l_NotAlterFlag Then Exit For
            Next
        End If

        '测试数据排列，按照要流量由小到大排列
        For I = 0 To m_FanData.TestInfoData.GetUpperBound(0)
            For K = 1 To m_FanData.TestInfoData(I).TestData.GetUpperBound(0)
                l_NotAlterFlag = True
                For J = 0 To m_FanData.TestInfoData(I).TestData.GetUpperBound(0) - K
                    If Val(m_FanData.TestInfoData(I).TestData(J).AirFlow) > Val(m_FanData.TestInfoData(I).TestData(J + 1).AirFlow) Then
                        TempTestData = m_FanData.TestInfoData(I).TestData(J)
                        m_FanData.TestInfoData(I).TestData(J) = m_FanData.TestInfoData(I).TestData(J + 1)
                        m_FanData.TestInfoData(I).TestData(J + 1) = TempTestData
                        l_NotAlterFlag = False
                    End If
                Next
                If l_NotAlterFlag Then Exit For
            Next
        Next
    End Sub

    ''' <summary>
    ''' Standard specification export: saves the three chart images, optionally computes a duty
    ''' point from the main window's input, and reads the export options from an unseen
    ''' Form_ExportDoc. It then generates the PDF through the shared m_SpecPDF and returns the path
    ''' it reports.
    ''' </summary>
    Private Function Export_StdSpec() As String
        WriteLog(System.Reflection.MethodInfo.GetCurrentMethod.Name)

        Dim l_Temp_TestDescription As Integer
        Dim l_ImagePath_AirFlow As String
        Dim l_ImagePath_Power As String
        Dim l_PdfFilePath As String
        Dim l_TechParas As New Class_Function.TechParas
        Dim l_TechParas_Customize As New Class_Function.TechParas
        Dim l_AirFlow As Double
        Dim l_Pressure As Double
        Dim l_SearchResult As Integer
        Dim l_ExportDoc_Form As Form_ExportDoc
        Dim l_ImagePath As String
        ' All exporters write their chart images into this one folder, and each file name is the
        ' product name plus a fixed suffix. Exporting a product therefore overwrites the images
        ' saved for that product earlier.
        l_ImagePath = Application.StartupPath + "\temp\SavePic\"

        Me.Cursor = g_WaitCursor
        StatusText.Text = LangConv("Form_SPec", "1738", "") '正在处理图片...
        Application.DoEvents()
        ' These names have no extension, and SaveImage writes PNG data (Mono cannot write EMF) to exactly these paths.
        l_ImagePath_AirFlow = l_ImagePath + m_ProductInfo.BaseInfo.ProductName + "_AirFlow"
        l_ImagePath_Power = l_ImagePath + m_ProductInfo.BaseInfo.ProductName + "_Power"
        ' l_PdfFilePath receives the efficiency chart's image path and is passed on as the third
        ' image path.
        l_PdfFilePath = l_ImagePath + m_ProductInfo.BaseInfo.ProductName + "_Eff"
        ' The folder is created on first use, because SaveImage needs the directory to exist.
        If Not isDirExist(l_ImagePath) Then
            My.Computer.FileSystem.CreateDirectory(l_ImagePath)   'Create TestDoc Save Path
        End If
        ' The EMF format is requested for all three files under extensionless names.
        Chart_AirFlow.SaveImage(l_ImagePath_AirFlow, System.Drawing.Imaging.ImageFormat.Emf)
        Chart_Power.SaveImage(l_ImagePath_Power, System.Drawing.Imaging.ImageFormat.Emf)
        Chart_Eff.SaveImage(l_PdfFilePath, System.Drawing.Imaging.ImageFormat.Emf)

        ' Selecting mode 0 means the main window holds a requested duty point. Its airflow and
        ' pressure are converted to m³/h and Pa, and a Form_Curve is built at density 1.2 only to
        ' obtain its density-corrected data for DPCalcByNearCurve.
        If g_MainWin.m_SelectingMode = 0 Then
            l_AirFlow = AirFlowToM3H(Val(g_MainWin.TextBox_AirFlow.Text.Trim), g_MainWin.ComboBox_AirflowUnit.Text)
            l_Pressure = PressureToPa(Val(g_MainWin.TextBox_Pressure.Text.Trim), g_MainWin.ComboBox_PressureUnit.Text)
            Dim l_TempForm = New Form_Curve(m_FanData.ProductInfo, m_FanData.TestInfoData, 1.2)                          '根据数据计算
            l_SearchResult = Class_Function.DPCalcByNearCurve(l_AirFlow, l_Pressure,
                                                                            l_TempForm.m_FanTestData_density, l_TempForm.m_TestInfoData_Density,
                                                                            l_TechParas_Customize, l_TechParas, l_Temp_TestDescription, m_FanData.ProductInfo.BaseInfo.ProductType)
            ' The temporary curve form is disposed as soon as the search has read its arrays.
            l_TempForm.Dispose()
            ' A result of -1 or -2 reports the matching status message and sets l_TechParas to
            ' Nothing before it reaches Form_ExportDoc. Any other negative value keeps the object.
            ' When mode is not 0, a freshly created TechParas is passed on unchanged.
            If l_SearchResult < 0 Then
                If l_SearchResult = -1 Then
                    StatusText.Text = LangConv("Form_Curve", "1152", "") '查找的工况点超出下界
                    Application.DoEvents()
                    l_TechParas = Nothing
                ElseIf l_SearchResult = -2 Then
                    StatusText.Text = LangConv("Form_Curve", "1154", "") '数据点超出测试范围
                    Application.DoEvents()
                    l_TechParas = Nothing
                End If
            End If
        End If

        ' The export form is shown once at zero size far off screen and then hidden, so its Load
        ' event runs before its checkbox states are read, without the user seeing it.
        l_ExportDoc_Form = New Form_ExportDoc(m_FanData, l_ImagePath_AirFlow, l_ImagePath_Power, l_PdfFilePath, l_TechParas)
        l_ExportDoc_Form.Visible = False
        l_ExportDoc_Form.Width = 0
        l_ExportDoc_Form.Height = 0
        l_ExportDoc_Form.Location = New Point(10000, 10000)
        l_ExportDoc_Form.StartPosition = FormStartPosition.Manual
        l_ExportDoc_Form.Show()
        l_ExportDoc_Form.Hide()

        ' All 22 DSPOption flags are copied from the form's checkboxes into the shared m_StdSpec,
        ' which is what StdSpec_GeneratePDF receives.
        m_StdSpec.DSPOption.Cover = l_ExportDoc_Form.CheckBox_Cover.Checked
        m_StdSpec.DSPOption.Photo = l_ExportDoc_Form.CheckBox_Photo.Checked
        m_StdSpec.DSPOption.Manufacture = l_ExportDoc_Form.CheckBox_Manufacture.Checked
        m_StdSpec.DSPOption.Signature = l_ExportDoc_Form.CheckBox_Signature.Checked
        m_StdSpec.DSPOption.Intro = l_ExportDoc_Form.CheckBox_intro.Checked
        m_StdSpec.DSPOption.Range = l_ExportDoc_Form.CheckBox_Range.Checked
        m_StdSpec.DSPOption.Env = l_ExportDoc_Form.CheckBox_Env.Checked
        m_StdSpec.DSPOption.Approval = l_ExportDoc_Form.CheckBox_Approval.Checked
        m_StdSpec.DSPOption.Tech = l_ExportDoc_Form.CheckBox_Tech.Checked
        m_StdSpec.DSPOption.Struct = l_ExportDoc_Form.CheckBox_Structure.Checked
        m_StdSpec.DSPOption.TechPara = l_ExportDoc_Form.CheckBox_TechPara.Checked
        m_StdSpec.DSPOption.DPPara = l_ExportDoc_Form.CheckBox_DPPara.Checked
        m_StdSpec.DSPOption.Performance = l_ExportDoc_Form.CheckBox_Performance.Checked
        m_StdSpec.DSPOption.TestData = l_ExportDoc_Form.CheckBox_TestData.Checked
        m_StdSpec.DSPOption.Drawing = l_ExportDoc_Form.CheckBox_Drawing.Checked
        m_StdSpec.DSPOption.Connection = l_ExportDoc_Form.CheckBox_Connection.Checked
        m_StdSpec.DSPOption.Schema = l_ExportDoc_Form.CheckBox_Schema.Checked
        m_StdSpec.DSPOption.Interface_ = l_ExportDoc_Form.CheckBox_Interface.Checked
        m_StdSpec.DSPOption.NamePlate = l_ExportDoc_Form.CheckBox_NamePlate.Checked
        m_StdSpec.DSPOption.Notice = l_ExportDoc_Form.CheckBox_Notice.Checked
        m_StdSpec.DSPOption.Life = l_ExportDoc_Form.CheckBox_Life.Checked
        m_StdSpec.DSPOption.ChangeRecord = l_ExportDoc_Form.CheckBox_ChangeRecord.Checked

        StatusText.Text = LangConv("Form_SPec", "1739", "") '正在生成文件...
        Application.DoEvents()

        ' The function result is whatever StdSpec_GeneratePDF returns. Button_ExportDoc_Click
        ' opens it as a file path when it is not empty.
        Export_StdSpec = m_SpecPDF.StdSpec_GeneratePDF(m_StdSpec)

        StatusText.Text = LangConv("Form_SPec", "1740", "") & Export_StdSpec  '文档已保存至
        Application.DoEvents()
        ' The hidden export form is disposed only after generation, because it stays alive while
        ' its checkbox values are in use.
        l_ExportDoc_Form.Dispose()
        l_ExportDoc_Form = Nothing

        Me.Cursor = Cursors.Default
    End Function

    ''' <summary>
    ''' Interactive variant of the standard export. It does the same image and duty-point steps,
    ''' then shows Form_ExportDoc as a modal dialog. It does not copy checkbox states into m_StdSpec
    ''' itself; on OK it passes m_StdSpec to StdSpec_GeneratePDF as it stands after the dialog
    ''' closes.
    ''' </summary>
    Private Function Export_StdSpec_Customize() As String
        WriteLog(System.Reflection.MethodInfo.GetCurrentMethod.Name)

        Dim l_ImagePath_AirFlow As String
        Dim l_ImagePath_Power As String
        Dim l_PdfFilePath As String
        Dim l_TechParas As New Class_Function.TechParas
        Dim l_TechParas_Customize As New Class_Function.TechParas
        Dim l_AirFlow As Double
        Dim l_Pressure As Double
        Dim l_SearchResult As Integer
        Dim l_Temp_TestDescription As Integer
        Dim l_ExportDoc_Form As Form_ExportDoc
        Dim l_ImagePath As String
        l_ImagePath = Application.StartupPath + "\temp\SavePic\"
        l_ImagePath_AirFlow = l_ImagePath & m_ProductInfo.BaseInfo.ProductName & "_AirFlow"
        l_ImagePath_Power = l_ImagePath & m_ProductInfo.BaseInfo.ProductName & "_Power"
        l_PdfFilePath = l_ImagePath & m_ProductInfo.BaseInfo.ProductName & "_Eff"
        Me.Cursor = g_WaitCursor
        StatusText.Text = LangConv("Form_SPec", "1738", "") '正在处理图片...
        Application.DoEvents()

        If Not isDirExist(l_ImagePath) Then
            My.Computer.FileSystem.CreateDirectory(l_ImagePath)   'Create TestDoc Save Path
        End If
        Chart_AirFlow.SaveImage(l_ImagePath_AirFlow, System.Drawing.Imaging.ImageFormat.Emf)
        Chart_Power.SaveImage(l_ImagePath_Power, System.Drawing.Imaging.ImageFormat.Emf)
        Chart_Eff.SaveImage(l_PdfFilePath, System.Drawing.Imaging.ImageFormat.Emf)

        If g_MainWin.m_SelectingMode = 0 Then
            l_AirFlow = AirFlowToM3H(Val(g_MainWin.TextBox_AirFlow.Text.Trim), g_MainWin.ComboBox_AirflowUnit.Text)
            l_Pressure = PressureToPa(Val(g_MainWin.TextBox_Pressure.Text.Trim), g_MainWin.ComboBox_PressureUnit.Text)
            Dim l_TempForm = New Form_Curve(m_FanData.ProductInfo, m_FanData.TestInfoData, 1.2)                          '根据数据计算
            l_SearchResult = Class_Function.DPCalcByNearCurve(l_AirFlow, l_Pressure,
                                                                            l_TempForm.m_FanTestData_density, l_TempForm.m_TestInfoData_Density,
                                                                            l_TechParas_Customize, l_TechParas, l_Temp_TestDescription, m_FanData.ProductInfo.BaseInfo.ProductType)
            l_TempForm.Dispose()
            If l_SearchResult < 0 Then
                If l_SearchResult = -1 Then
                    StatusText.Text = LangConv("Form_Curve", "1152", "") '查找的工况点超出下界
                    Application.DoEvents()
                    l_TechParas = Nothing
                ElseIf l_SearchResult = -2 Then
                    StatusText.Text = LangConv("Form_Curve", "1154", "") '数据点超出测试范围
                    Application.DoEvents()
                    l_TechParas = Nothing
                End If
            End If
        End If

        ' Preset to an empty string, so a cancelled dialog returns "" and the click handler opens
        ' nothing.
        Export_StdSpec_Customize = ""
        l_ExportDoc_Form = New Form_ExportDoc(m_FanData, l_ImagePath_AirFlow, l_ImagePath_Power, l_PdfFilePath, l_TechParas)
        StatusText.Text = LangConv("Form_ExportDoc", "2600", "") '正在加载用户定义窗体...
        Application.DoEvents()
        If l_ExportDoc_Form.ShowDialog = DialogResult.OK Then
            StatusText.Text = LangConv("Form_SPec", "1739", "") '正在生成文件...
            Application.DoEvents()
            Export_StdSpec_Customize = m_SpecPDF.StdSpec_GeneratePDF(m_StdSpec)
            If Export_StdSpec_Customize <> "" Then
                StatusText.Text = LangConv("Form_SPec", "1740", "") & Export_StdSpec_Customize  '文档已保存至
            End If
        Else
            ' On cancel only the status text is reset; no document is generated.
            StatusText.Text = ("Ready")
        End If
        l_ExportDoc_Form.Dispose()
        Me.Cursor = Cursors.Default
    End Function

    ''' <summary>
    ''' Compact specification export. A new Class_SPecPDF is built from the product data and the
    ''' three image paths, and CompactSpec_Generate receives those paths again together with
    ''' CustomerType. CustomerType is the admin-chosen type name or "" for other users.
    ''' </summary>
    Private Function Export_CompactSpec(ByVal CustomerType As String) As String
        WriteLog(System.Reflection.MethodInfo.GetCurrentMethod.Name)
        Dim l_ImagePath_AirFlow As String
        Dim l_ImagePath_Power As String
        Dim l_PdfFilePath As String
        Dim l_ImagePath As String
        Dim l_ErrString As String = ""
        l_ImagePath = Application.StartupPath + "\temp\SavePic\"

        Me.Cursor = g_WaitCursor
        StatusText.Text = LangConv("Form_SPec", "1738", "") '正在处理图片...
        Application.DoEvents()
        l_ImagePath_AirFlow = l_ImagePath + m_ProductInfo.BaseInfo.ProductName + "_AirFlow"
        l_ImagePath_Power = l_ImagePath + m_ProductInfo.BaseInfo.ProductName + "_Power"
        l_PdfFilePath = l_ImagePath + m_ProductInfo.BaseInfo.ProductName + "_Eff"
        If Not isDirExist(l_ImagePath) Then
            My.Computer.FileSystem.CreateDirectory(l_ImagePath)   'Create TestDoc Save Path
        End If
        Chart_AirFlow.SaveImage(l_ImagePath_AirFlow, System.Drawing.Imaging.ImageFormat.Emf)
        Chart_Power.SaveImage(l_ImagePath_Power, System.Drawing.Imaging.ImageFormat.Emf)
        Chart_Eff.SaveImage(l_PdfFilePath, System.Drawing.Imaging.ImageFormat.Emf)

        Dim l_TempClass As New Class_SPecPDF(m_FanData, l_ImagePath_AirFlow, l_ImagePath_Power, l_PdfFilePath)
        If IsNothing(l_TempClass) Then
            Me.Cursor = Cursors.Default
            Return ""
        End If
        StatusText.Text = LangConv("Form_SPec", "1739", "")     '正在生成文件...
        Application.DoEvents()
        Export_CompactSpec = l_TempClass.CompactSpec_Generate(l_ImagePath_AirFlow, l_ImagePath_Power, l_PdfFilePath, l_ErrString, CustomerType)

        ' An empty result means generation failed, and the error text filled by
        ' CompactSpec_Generate is shown in the status bar instead.
        If Export_CompactSpec = "" Then
            StatusText.Text = l_ErrString
        Else
            StatusText.Text = LangConv("Form_SPec", "1740", "") & Export_CompactSpec    '文档已保存至
        End If
        Application.DoEvents()

        Me.Cursor = Cursors.Default
    End Function

    ''' <summary>
    ''' EC delivery specification export. Only the airflow chart image is saved; the power and
    ''' efficiency paths are passed to Class_SPecPDF as empty strings, and m_ECPackSpecData supplies
    ''' the pack data. The click handler admits only EC motor types.
    ''' </summary>
    Private Function Export_ECDeliverySpec() As String
        WriteLog(System.Reflection.MethodInfo.GetCurrentMethod.Name)

        Dim l_ImagePath_AirFlow As String
        Dim l_ImagePath As String
        l_ImagePath = Application.StartupPath + "\temp\SavePic\"
        l_ImagePath_AirFlow = l_ImagePath + m_ProductInfo.BaseInfo.ProductName + "_AirFlow"

        Me.Cursor = g_WaitCursor
        StatusText.Text = LangConv("Form_SPec", "1738", "") '正在处理图片...
        Application.DoEvents()
        If Not isDirExist(l_ImagePath) Then
            My.Computer.FileSystem.CreateDirectory(l_ImagePath)   'Create TestDoc Save Path
        End If
        Chart_AirFlow.SaveImage(l_ImagePath_AirFlow, System.Drawing.Imaging.ImageFormat.Emf)

        Dim l_TempClass As New Class_SPecPDF(m_FanData, l_ImagePath_AirFlow, "", "")
        If IsNothing(l_TempClass) Then Return ""
        StatusText.Text = LangConv("Form_SPec", "1739", "")   '正在生成文件...
        Application.DoEvents()
        Export_ECDeliverySpec = l_TempClass.PackSpecEC_Generate(l_ImagePath_AirFlow, m_ECPackSpecData)
        ' A non-empty result is shown as the saved path; otherwise the status returns to "Ready".
        If Export_ECDeliverySpec <> "" Then
            StatusText.Text = LangConv("Form_SPec", "1740", "") & Export_ECDeliverySpec  '文档已保存至
        Else
            StatusText.Text = ("Ready")
        End If
        Application.DoEvents()

        Me.Cursor = Cursors.Default
    End Function

    ''' <summary>
    ''' Test report export. It has no access modifier, so it is Public and other code can call it.
    ''' It saves all three chart images and returns the string from TestReport_Generate, which is
    ''' shown after the "saved to" text when not empty and used as the document path by the click
    ''' handler.
    ''' </summary>
    Function Export_TestReport() As String
        WriteLog(System.Reflection.MethodInfo.GetCurrentMethod.Name)

        Dim l_ImagePath_AirFlow As String
        Dim l_ImagePath_Power As String
        Dim l_PdfFilePath As String
        Dim l_Errstring As String
        Dim l_ImagePath As String
        l_ImagePath = Application.StartupPath + "\temp\SavePic\"
        l_ImagePath_AirFlow = l_ImagePath + m_ProductInfo.BaseInfo.ProductName + "_AirFlow"
        l_ImagePath_Power = l_ImagePath + m_ProductInfo.BaseInfo.ProductName + "_Power"
        l_PdfFilePath = l_ImagePath + m_ProductInfo.BaseInfo.ProductName + "_Eff"
        Me.Cursor = g_WaitCursor
        StatusText.Text = LangConv("Form_SPec", "1738", "")     '正在处理图片...
        Application.DoEvents()
        If Not isDirExist(l_ImagePath) Then
            My.Computer.FileSystem.CreateDirectory(l_ImagePath)   'Create TestDoc Save Path
        End If
        Chart_AirFlow.SaveImage(l_ImagePath_AirFlow, System.Drawing.Imaging.ImageFormat.Emf)
        Chart_Power.SaveImage(l_ImagePath_Power, System.Drawing.Imaging.ImageFormat.Emf)
        Chart_Eff.SaveImage(l_PdfFilePath, System.Drawing.Imaging.ImageFormat.Emf)

        Dim l_TempClass As New Class_SPecPDF(m_FanData, l_ImagePath_AirFlow, l_ImagePath_Power, l_PdfFilePath)
        If IsNothing(l_TempClass) Then Return ""
        StatusText.Text = LangConv("Form_SPec", "1739", "")     '正在生成文件...
        Application.DoEvents()
        l_Errstring = l_TempClass.TestReport_Generate(l_ImagePath_AirFlow, l_ImagePath_Power, l_PdfFilePath)
        If l_Errstring <> "" Then
            StatusText.Text = LangConv("Form_SPec", "1740", "") & l_Errstring    '文档已保存至
            Application.DoEvents()
        End If

        Me.Cursor = Cursors.Default
        Export_TestReport = l_Errstring
    End Function

    ''' <summary>
    ''' InitializeComponent runs first so the designer controls exist. The product record's parts
    ''' are then kept by reference for Load and the exporters.
    ''' </summary>
    Public Sub New(ByVal FanData As Class_MZProduct.ProductAllData)
        InitializeComponent()
        If IsNothing(FanData) Then
            MsgBox("Undefined product information!")
            Me.Close()
            Exit Sub
        End If
        m_FanData = FanData
        m_ProductInfo = FanData.ProductInfo
        ' When the record has no test list, the one-element placeholder and a count of 0 remain,
        ' so no curves are drawn.
        If Not IsNothing(FanData.TestInfoData) Then
            m_ProductTestInfoData = FanData.TestInfoData
            m_TestInfoCount = FanData.TestInfoData.Length
        End If

        ' Without EC pack data the field keeps its default value.
        If Not IsNothing(FanData.ECPackSpecData) Then
            m_ECPackSpecData = FanData.ECPackSpecData
        End If
    End Sub

    ''' <summary>
    ''' Fills the window after construction. SetUI runs before the product check, so the captions
    ''' and document list are set even when the window closes straight away.
    ''' </summary>
    Private Sub Form_Spec_Load(sender As Object, e As EventArgs) Handles Me.Load
        WriteLog(System.Reflection.MethodInfo.GetCurrentMethod.Name)

        Call SetUI()

        If IsNothing(m_ProductInfo) Then
            MsgBox(LangConv("Form_Spec", "1682", ""))            '请先确认产品型号已定义！
            Me.Close()
            Exit Sub
        End If

        ' Format pads the ID to six digits: 42 becomes "000042".
        Me.Text = LangConv("Form_Spec", "1683", "") & m_ProductInfo.BaseInfo.ProductName & "【ProductID=" & Format(m_ProductInfo.BaseInfo.ProductID, "000000") & "】" '产品主概述及具体信息
        Label_Type.Text = LangConv("Form_Spec", "1684", "") & m_ProductInfo.BaseInfo.ProductName & "    " & LangConv("Form_Spec", "1685", "") & m_ProductInfo.BaseInfo.Motortype & " " & m_ProductInfo.ProductTypeName & "    " & LangConv("Form_Spec", "1686", "") & "φ" & m_ProductInfo.BaseInfo.ProductSize & "mm"
        SetImg(PictureBox_Photo, m_ProductInfo.Photo)
        SetImg(PictureBox_Drawing, m_ProductInfo.Drawing)
        ' The K factor is shown only for ProductType 6 or 2 with a positive KValue; otherwise the
        ' label is emptied.
        If m_ProductInfo.BaseInfo.KValue > 0 And (m_ProductInfo.BaseInfo.ProductType = 6 Or m_ProductInfo.BaseInfo.ProductType = 2) Then
            Label_KFactor.Text = LangConv("Form_Spec", "1743", "") & " = " & m_ProductInfo.BaseInfo.KValue
        Else
            Label_KFactor.Text = ""
        End If

        Dim l_TabPage_Wiring As TabPage
        Dim l_Pic_Wiring As PictureBox
        Dim l_TabPage_NamePlate As TabPage
        Dim l_Pic_NamePlate As PictureBox
        Dim l_TabPage_Schematic As TabPage
        Dim l_Pic_Schematic As PictureBox

        ' Extra picture tabs are created only when their ID is non-zero and are appended in the
        ' order wiring, nameplate, schematic. Each picture is sized to TabPage_Drawing and
        ' anchored on all four sides, so it keeps filling its tab when the window is resized.
        If m_ProductInfo.BaseInfo.WiringID <> 0 Then
            l_TabPage_Wiring = New TabPage
            l_Pic_Wiring = New PictureBox
            With l_TabPage_Wiring
                .Name = "TabPage_Wiring"
                .Text = LangConv("Form_Spec", "1729", "")  '接线图示
            End With
            With l_Pic_Wiring
                .Name = "Pic_Wiring"
                .Text = "Pic_Wiring"
                .Tag = "Pic_Wiring"
                .Location = New Point(0, 0)
                .Width = Me.TabPage_Drawing.Width
                .Height = Me.TabPage_Drawing.Height
                .SizeMode = PictureBoxSizeMode.Zoom
                .Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
                .BackColor = Color.White
                ' The language setting "CH" selects the Wiring image; any other language uses
                ' Wiring_EN.
                If g_language = "CH" Then
                    SetImg(l_Pic_Wiring, m_ProductInfo.Wiring)
                Else
                    SetImg(l_Pic_Wiring, m_ProductInfo.Wiring_EN)
                End If
                .Show()
            End With
            TabControl_Pic.TabPages.Add(l_TabPage_Wiring)
            l_TabPage_Wiring.Controls.Add(l_Pic_Wiring)
        End If
        If m_ProductInfo.BaseInfo.NamePlateID <> 0 Then
            l_TabPage_NamePlate = New TabPage
            l_Pic_NamePlate = New PictureBox
            With l_TabPage_NamePlate
                .Name = "TabPage_NamePlate"
                .Text = LangConv("Form_Spec", "1730", "")   '能效标签
            End With
            With l_Pic_NamePlate
                .Name = "Pic_NamePlate"
                .Text = "Pic_NamePlate"
                .Tag = "Pic_NamePlate"
                .Location = New Point(0, 0)
                .Width = Me.TabPage_Drawing.Width
                .Height = Me.TabPage_Drawing.Height
                .SizeMode = PictureBoxSizeMode.Zoom
                .Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
                .BackColor = Color.White
                SetImg(l_Pic_NamePlate, m_ProductInfo.NamePlate)
                .Show()
            End With
            TabControl_Pic.TabPages.Add(l_TabPage_NamePlate)
            l_TabPage_NamePlate.Controls.Add(l_Pic_NamePlate)
        End If
        If m_ProductInfo.BaseInfo.SchematicID <> 0 Then
            l_TabPage_Schematic = New TabPage
            l_Pic_Schematic = New PictureBox
            With l_TabPage_Schematic
                .Name = "TabPage_Schematic"
                .Text = LangConv("Form_Spec", "1731", "")   '原理图
            End With
            With l_Pic_Schematic
                .Name = "Pic_Schematic"
                .Text = "Pic_Schematic"
                .Tag = "Pic_Schematic"
                .Location = New Point(0, 0)
                .Width = Me.TabPage_Drawing.Width
                .Height = Me.TabPage_Drawing.Height
                .SizeMode = PictureBoxSizeMode.Zoom
                .Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
                SetImg(l_Pic_Schematic, m_ProductInfo.Schematic)
                .Show()
            End With
            TabControl_Pic.TabPages.Add(l_TabPage_Schematic)
            l_TabPage_Schematic.Controls.Add(l_Pic_Schematic)
        End If

        ' Each chart is reset before its curves are added, because the ChartInitial methods clear
        ' the series that AddProductCurve creates. The text panels are filled last; SetBasicInfo
        ' also sets the fonts of the other two panels.
        Call ChartInitial_AirFlow()
        Call ChartInitial_Power()
        Call ChartInitial_Eff()
        Call AddProductCurve_AirFlow()
        Call AddProductCurve_Power()
        Call AddProductCurve_Eff()

        Call SetBasicInfo()
        Call SetStructInfo()
        Call SetElectricInfo()
    End Sub

    Private Sub Button_Close_Click(sender As Object, e As EventArgs) Handles Button_Close.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens the outline drawing in a modal Form_Photo. Drawing is a file path, and Image.FromFile
    ''' keeps that file locked until the image is disposed, which happens after the dialog closes.
    ''' </summary>
    Private Sub PictureBox_Drawing_Click(sender As Object, e As EventArgs) Handles PictureBox_Drawing.Click
        WriteLog(System.Reflection.MethodInfo.GetCurrentMethod.Name)

        Dim m_Form As Form_Photo
        m_Form = New Form_Photo
        m_Form.Text = LangConv("Main", "0104", "") & m_ProductInfo.BaseInfo.ProductName
        m_Form.PictureBox_Photo.Image = Image.FromFile(m_ProductInfo.Drawing)
        m_Form.ShowDialog()
        m_Form.PictureBox_Photo.Image.Dispose()
        m_Form.Dispose()
    End Sub

#Region "输出文档"

    ''' <summary>
    ''' One handler serves all three charts and opens the full curve form. In selecting mode 0 the
    ''' air density comes from the main window text, and Val turns non-numeric text into 0; in other
    ''' modes 1.2 is used.
    ''' </summary>
    Private Sub Chart_Click(sender As Object, e As EventArgs) Handles Chart_AirFlow.Click, Chart_Eff.Click, Chart_Power.Click
        Dim l_AirDensity As Double
        If g_MainWin.m_SelectingMode = 0 Then
            l_AirDensity = Val(g_MainWin.TextBox_AirDensity.Text)
        Else
            l_AirDensity = 1.2
        End If

        ' The first test's point array is the only check made before the curve form is built.
        If IsNothing(m_ProductTestInfoData(0).TestData) Then
            MsgBox(LangConv("Main", "0105", ""), MsgBoxStyle.Critical)             '尚未选择机型，转速行无法操作，请先选择机型！
        Else
            Me.Cursor = g_WaitCursor
            ' The wait cursor covers only the Form_Curve constructor; it is reset before the modal
            ' dialog opens.
            Dim m_CurveSpeedForm As Form_Curve = New Form_Curve(m_ProductInfo, m_ProductTestInfoData, l_AirDensity)
            Me.Cursor = Cursors.Default
            m_CurveSpeedForm.ShowDialog()
            m_CurveSpeedForm.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Runs the exporter matching the combo index set up in SetUI. A non-empty returned path is
    ''' then opened by the shell when auto-open is ticked.
    ''' </summary>
    Private Sub Button_ExportDoc_Click(sender As Object, e As EventArgs) Handles Button_ExportDoc.Click
        Dim l_DocPath As String = ""
        Select Case ComboBox_DocSelect.SelectedIndex
            Case = -1
                MsgBox("Please select documents type!")
                Exit Sub
            Case = 0
                Dim l_TypeName As String = ""
                ' Only Admin users are asked for a type name. Cancelling that dialog aborts the
                ' export; other users pass an empty type name.
                If g_VerType = "Admin" Then
                    Dim m_TypeNameSet As Dialog_TypeSet
                    Dim m_result As DialogResult
                    m_TypeNameSet = New Dialog_TypeSet()
                    m_result = m_TypeNameSet.ShowDialog()
                    If m_result = Windows.Forms.DialogResult.OK Then
                        l_TypeName = m_TypeNameSet.m_TypeName
                    Else
                        Exit Sub
                    End If
                End If
                l_DocPath = Export_CompactSpec(l_TypeName)
            Case = 1
                l_DocPath = Export_StdSpec()
            Case = 2
                l_DocPath = Export_StdSpec_Customize()
            Case = 3
                ' The EC delivery document is refused for any motor type other than EC before any
                ' image is saved.
                If m_ProductInfo.BaseInfo.Motortype <> "EC" Then
                    MsgBox("This specification is only for EC.")
                    Exit Sub
                End If
                l_DocPath = Export_ECDeliverySpec()
            Case = 4
                l_DocPath = Export_TestReport()
        End Select
        ' An empty path, from a failure or a cancel, skips the auto-open step.
        If l_DocPath <> "" Then
            If CheckBox_AutoOpenFile.Checked Then
                System.Diagnostics.Process.Start(l_DocPath)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the SpecPDF folder under the startup path through the shell. Any exception, such as a
    ''' missing folder, is shown as a message instead of ending the program.
    ''' </summary>
    Private Sub Button_OpenPath_Click(sender As Object, e As EventArgs) Handles Button_OpenPath.Click
        Try
            System.Diagnostics.Process.Start(Application.StartupPath & "\SpecPDF\")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

#End Region

End Class
