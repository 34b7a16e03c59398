Partial Class Form_Curve
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataPoint1 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0R, 0R)
        Dim Legend2 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataPoint2 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0R, 0R)
        Dim Legend3 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series3 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataPoint3 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0R, 0R)
        Dim Legend4 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series4 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataPoint4 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0R, 0R)
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend5 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series5 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend6 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series6 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Curve))
        Me.Chart_AirFlow = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Button_OK = New System.Windows.Forms.Button()
        Me.CheckBox_MinorGrid = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Data = New System.Windows.Forms.CheckBox()
        Me.Button_SaveImg = New System.Windows.Forms.Button()
        Me.Button_SetBackColor = New System.Windows.Forms.Button()
        Me.CheckBox_MajorGrid = New System.Windows.Forms.CheckBox()
        Me.GroupBox_Legend = New System.Windows.Forms.GroupBox()
        Me.RadioButton_None = New System.Windows.Forms.RadioButton()
        Me.RadioButton_InPic = New System.Windows.Forms.RadioButton()
        Me.RadioButton_Right = New System.Windows.Forms.RadioButton()
        Me.RadioButton_Left = New System.Windows.Forms.RadioButton()
        Me.RadioButton_Bottom = New System.Windows.Forms.RadioButton()
        Me.RadioButton_Top = New System.Windows.Forms.RadioButton()
        Me.Label_Pos = New System.Windows.Forms.Label()
        Me.Chart_Power = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Chart_Eff_S = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.CheckBox_Power_EFFLengend = New System.Windows.Forms.CheckBox()
        Me.TabControl_Performance = New System.Windows.Forms.TabControl()
        Me.TabPage_Curve = New System.Windows.Forms.TabPage()
        Me.GroupBox_AcousticMode = New System.Windows.Forms.GroupBox()
        Me.RadioButton_SoundPressureMode = New System.Windows.Forms.RadioButton()
        Me.RadioButton_SoundPowerMode = New System.Windows.Forms.RadioButton()
        Me.GroupBox_density = New System.Windows.Forms.GroupBox()
        Me.Button_UpdateDSP = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox_Temperature = New System.Windows.Forms.TextBox()
        Me.TextBox_Altitude = New System.Windows.Forms.TextBox()
        Me.TextBox_Density = New System.Windows.Forms.TextBox()
        Me.RadioButton_Altitude = New System.Windows.Forms.RadioButton()
        Me.RadioButton_Density = New System.Windows.Forms.RadioButton()
        Me.Button_Go = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RadioButton_EMF = New System.Windows.Forms.RadioButton()
        Me.RadioButton_PNG = New System.Windows.Forms.RadioButton()
        Me.TextBox_StPressure = New System.Windows.Forms.TextBox()
        Me.TextBox_Airflow = New System.Windows.Forms.TextBox()
        Me.Label_StPressure = New System.Windows.Forms.Label()
        Me.Label_AirFlow = New System.Windows.Forms.Label()
        Me.Label_WorkPoint = New System.Windows.Forms.Label()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.TabControl_Eff = New System.Windows.Forms.TabControl()
        Me.TabPage_Static = New System.Windows.Forms.TabPage()
        Me.Label_MaxEff_S = New System.Windows.Forms.Label()
        Me.Label_ErP2020_S = New System.Windows.Forms.Label()
        Me.Label_ErP2015_S = New System.Windows.Forms.Label()
        Me.TabPage_Total = New System.Windows.Forms.TabPage()
        Me.Label_MaxEff_T = New System.Windows.Forms.Label()
        Me.Label_ErP2020_T = New System.Windows.Forms.Label()
        Me.Label_ErP2015_T = New System.Windows.Forms.Label()
        Me.Chart_Eff_T = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.SplitContainer4 = New System.Windows.Forms.SplitContainer()
        Me.Label_Parameters = New System.Windows.Forms.Label()
        Me.Label_Hint = New System.Windows.Forms.Label()
        Me.ListView_Parameters = New System.Windows.Forms.ListView()
        Me.TabControl_Acoustic = New System.Windows.Forms.TabControl()
        Me.TabPage_AcousticCurve = New System.Windows.Forms.TabPage()
        Me.Chart_AcousticCurve = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.TabPage_Octave = New System.Windows.Forms.TabPage()
        Me.Chart_Octave = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.CheckBox_AutojustX = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ErP2020 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ErP2015 = New System.Windows.Forms.CheckBox()
        Me.TabPage_TestData = New System.Windows.Forms.TabPage()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.Label_TestInfo = New System.Windows.Forms.Label()
        Me.ListView_TestInfo = New System.Windows.Forms.ListView()
        Me.Label_TestData = New System.Windows.Forms.Label()
        Me.ListView_TestData = New System.Windows.Forms.ListView()
        Me.Label_AcousticHint = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.Chart_AirFlow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_Legend.SuspendLayout()
        CType(Me.Chart_Power, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart_Eff_S, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl_Performance.SuspendLayout()
        Me.TabPage_Curve.SuspendLayout()
        Me.GroupBox_AcousticMode.SuspendLayout()
        Me.GroupBox_density.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.TabControl_Eff.SuspendLayout()
        Me.TabPage_Static.SuspendLayout()
        Me.TabPage_Total.SuspendLayout()
        CType(Me.Chart_Eff_T, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer4.Panel1.SuspendLayout()
        Me.SplitContainer4.Panel2.SuspendLayout()
        Me.SplitContainer4.SuspendLayout()
        Me.TabControl_Acoustic.SuspendLayout()
        Me.TabPage_AcousticCurve.SuspendLayout()
        CType(Me.Chart_AcousticCurve, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage_Octave.SuspendLayout()
        CType(Me.Chart_Octave, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage_TestData.SuspendLayout()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Chart_AirFlow
        '
        Me.Chart_AirFlow.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Chart_AirFlow.Cursor = System.Windows.Forms.Cursors.Hand
        Legend1.Name = "Legend1"
        Me.Chart_AirFlow.Legends.Add(Legend1)
        Me.Chart_AirFlow.Location = New System.Drawing.Point(3, 67)
        Me.Chart_AirFlow.Name = "Chart_AirFlow"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline
        Series1.Legend = "Legend1"
        Series1.Name = "Series1"
        Series1.Points.Add(DataPoint1)
        Series1.XValueMember = "AirFlow"
        Series1.YValueMembers = "StaticPressure"
        Me.Chart_AirFlow.Series.Add(Series1)
        Me.Chart_AirFlow.Size = New System.Drawing.Size(519, 343)
        Me.Chart_AirFlow.TabIndex = 0
        Me.Chart_AirFlow.Text = "风量特性曲线"
        '
        'Button_OK
        '
        Me.Button_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_OK.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button_OK.Location = New System.Drawing.Point(868, 696)
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.Size = New System.Drawing.Size(108, 26)
        Me.Button_OK.TabIndex = 0
        Me.Button_OK.Text = "确定"
        Me.Button_OK.UseVisualStyleBackColor = True
        '
        'CheckBox_MinorGrid
        '
        Me.CheckBox_MinorGrid.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox_MinorGrid.Location = New System.Drawing.Point(805, 36)
        Me.CheckBox_MinorGrid.Name = "CheckBox_MinorGrid"
        Me.CheckBox_MinorGrid.Size = New System.Drawing.Size(140, 16)
        Me.CheckBox_MinorGrid.TabIndex = 1
        Me.CheckBox_MinorGrid.Text = "显示次要网格线"
        Me.CheckBox_MinorGrid.UseVisualStyleBackColor = True
        '
        'CheckBox_Data
        '
        Me.CheckBox_Data.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox_Data.Location = New System.Drawing.Point(805, 76)
        Me.CheckBox_Data.Name = "CheckBox_Data"
        Me.CheckBox_Data.Size = New System.Drawing.Size(140, 16)
        Me.CheckBox_Data.TabIndex = 2
        Me.CheckBox_Data.Text = "显示数据点值"
        Me.CheckBox_Data.UseVisualStyleBackColor = True
        '
        'Button_SaveImg
        '
        Me.Button_SaveImg.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_SaveImg.Location = New System.Drawing.Point(805, 574)
        Me.Button_SaveImg.Name = "Button_SaveImg"
        Me.Button_SaveImg.Size = New System.Drawing.Size(141, 23)
        Me.Button_SaveImg.TabIndex = 13
        Me.Button_SaveImg.Text = "存为图像.."
        Me.Button_SaveImg.UseVisualStyleBackColor = True
        '
        'Button_SetBackColor
        '
        Me.Button_SetBackColor.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_SetBackColor.Location = New System.Drawing.Point(805, 545)
        Me.Button_SetBackColor.Name = "Button_SetBackColor"
        Me.Button_SetBackColor.Size = New System.Drawing.Size(141, 23)
        Me.Button_SetBackColor.TabIndex = 12
        Me.Button_SetBackColor.Text = "设置背景色"
        Me.Button_SetBackColor.UseVisualStyleBackColor = True
        '
        'CheckBox_MajorGrid
        '
        Me.CheckBox_MajorGrid.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox_MajorGrid.Location = New System.Drawing.Point(805, 16)
        Me.CheckBox_MajorGrid.Name = "CheckBox_MajorGrid"
        Me.CheckBox_MajorGrid.Size = New System.Drawing.Size(140, 16)
        Me.CheckBox_MajorGrid.TabIndex = 0
        Me.CheckBox_MajorGrid.Text = "显示主要网格线"
        Me.CheckBox_MajorGrid.UseVisualStyleBackColor = True
        '
        'GroupBox_Legend
        '
        Me.GroupBox_Legend.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox_Legend.Controls.Add(Me.RadioButton_None)
        Me.GroupBox_Legend.Controls.Add(Me.RadioButton_InPic)
        Me.GroupBox_Legend.Controls.Add(Me.RadioButton_Right)
        Me.GroupBox_Legend.Controls.Add(Me.RadioButton_Left)
        Me.GroupBox_Legend.Controls.Add(Me.RadioButton_Bottom)
        Me.GroupBox_Legend.Controls.Add(Me.RadioButton_Top)
        Me.GroupBox_Legend.Location = New System.Drawing.Point(805, 449)
        Me.GroupBox_Legend.Name = "GroupBox_Legend"
        Me.GroupBox_Legend.Size = New System.Drawing.Size(146, 90)
        Me.GroupBox_Legend.TabIndex = 11
        Me.GroupBox_Legend.TabStop = False
        Me.GroupBox_Legend.Text = "图例位置"
        '
        'RadioButton_None
        '
        Me.RadioButton_None.AutoSize = True
        Me.RadioButton_None.Location = New System.Drawing.Point(75, 63)
        Me.RadioButton_None.Name = "RadioButton_None"
        Me.RadioButton_None.Size = New System.Drawing.Size(59, 16)
        Me.RadioButton_None.TabIndex = 5
        Me.RadioButton_None.Text = "不显示"
        Me.RadioButton_None.UseVisualStyleBackColor = True
        '
        'RadioButton_InPic
        '
        Me.RadioButton_InPic.AutoSize = True
        Me.RadioButton_InPic.Location = New System.Drawing.Point(10, 63)
        Me.RadioButton_InPic.Name = "RadioButton_InPic"
        Me.RadioButton_InPic.Size = New System.Drawing.Size(47, 16)
        Me.RadioButton_InPic.TabIndex = 4
        Me.RadioButton_InPic.Text = "图中"
        Me.RadioButton_InPic.UseVisualStyleBackColor = True
        '
        'RadioButton_Right
        '
        Me.RadioButton_Right.AutoSize = True
        Me.RadioButton_Right.Checked = True
        Me.RadioButton_Right.Location = New System.Drawing.Point(75, 41)
        Me.RadioButton_Right.Name = "RadioButton_Right"
        Me.RadioButton_Right.Size = New System.Drawing.Size(47, 16)
        Me.RadioButton_Right.TabIndex = 3
        Me.RadioButton_Right.TabStop = True
        Me.RadioButton_Right.Text = "右边"
        Me.RadioButton_Right.UseVisualStyleBackColor = True
        '
        'RadioButton_Left
        '
        Me.RadioButton_Left.AutoSize = True
        Me.RadioButton_Left.Location = New System.Drawing.Point(10, 41)
        Me.RadioButton_Left.Name = "RadioButton_Left"
        Me.RadioButton_Left.Size = New System.Drawing.Size(47, 16)
        Me.RadioButton_Left.TabIndex = 2
        Me.RadioButton_Left.Text = "左边"
        Me.RadioButton_Left.UseVisualStyleBackColor = True
        '
        'RadioButton_Bottom
        '
        Me.RadioButton_Bottom.AutoSize = True
        Me.RadioButton_Bottom.Location = New System.Drawing.Point(75, 19)
        Me.RadioButton_Bottom.Name = "RadioButton_Bottom"
        Me.RadioButton_Bottom.Size = New System.Drawing.Size(47, 16)
        Me.RadioButton_Bottom.TabIndex = 1
        Me.RadioButton_Bottom.Text = "底部"
        Me.RadioButton_Bottom.UseVisualStyleBackColor = True
        '
        'RadioButton_Top
        '
        Me.RadioButton_Top.AutoSize = True
        Me.RadioButton_Top.Location = New System.Drawing.Point(10, 19)
        Me.RadioButton_Top.Name = "RadioButton_Top"
        Me.RadioButton_Top.Size = New System.Drawing.Size(47, 16)
        Me.RadioButton_Top.TabIndex = 0
        Me.RadioButton_Top.Text = "顶部"
        Me.RadioButton_Top.UseVisualStyleBackColor = True
        '
        'Label_Pos
        '
        Me.Label_Pos.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_Pos.AutoSize = True
        Me.Label_Pos.BackColor = System.Drawing.Color.Transparent
        Me.Label_Pos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Pos.Location = New System.Drawing.Point(5, 393)
        Me.Label_Pos.Name = "Label_Pos"
        Me.Label_Pos.Size = New System.Drawing.Size(0, 13)
        Me.Label_Pos.TabIndex = 5
        '
        'Chart_Power
        '
        Me.Chart_Power.Cursor = System.Windows.Forms.Cursors.Cross
        Me.Chart_Power.Dock = System.Windows.Forms.DockStyle.Fill
        Legend2.Name = "Legend1"
        Me.Chart_Power.Legends.Add(Legend2)
        Me.Chart_Power.Location = New System.Drawing.Point(0, 0)
        Me.Chart_Power.Name = "Chart_Power"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline
        Series2.Legend = "Legend1"
        Series2.Name = "Series1"
        Series2.Points.Add(DataPoint2)
        Series2.XValueMember = "AirFlow"
        Series2.YValueMembers = "StaticPressure"
        Me.Chart_Power.Series.Add(Series2)
        Me.Chart_Power.Size = New System.Drawing.Size(264, 317)
        Me.Chart_Power.TabIndex = 0
        Me.Chart_Power.Text = "风量特性曲线"
        '
        'Chart_Eff_S
        '
        Me.Chart_Eff_S.Cursor = System.Windows.Forms.Cursors.Cross
        Me.Chart_Eff_S.Dock = System.Windows.Forms.DockStyle.Fill
        Legend3.Name = "Legend1"
        Me.Chart_Eff_S.Legends.Add(Legend3)
        Me.Chart_Eff_S.Location = New System.Drawing.Point(3, 3)
        Me.Chart_Eff_S.Name = "Chart_Eff_S"
        Series3.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline
        Series3.Legend = "Legend1"
        Series3.Name = "Series1"
        Series3.Points.Add(DataPoint3)
        Series3.XValueMember = "AirFlow"
        Series3.YValueMembers = "StaticPressure"
        Me.Chart_Eff_S.Series.Add(Series3)
        Me.Chart_Eff_S.Size = New System.Drawing.Size(250, 293)
        Me.Chart_Eff_S.TabIndex = 0
        Me.Chart_Eff_S.Text = "静压效率曲线"
        '
        'CheckBox_Power_EFFLengend
        '
        Me.CheckBox_Power_EFFLengend.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox_Power_EFFLengend.Location = New System.Drawing.Point(805, 96)
        Me.CheckBox_Power_EFFLengend.Name = "CheckBox_Power_EFFLengend"
        Me.CheckBox_Power_EFFLengend.Size = New System.Drawing.Size(140, 16)
        Me.CheckBox_Power_EFFLengend.TabIndex = 3
        Me.CheckBox_Power_EFFLengend.Text = "显示功率/效率图例"
        Me.CheckBox_Power_EFFLengend.UseVisualStyleBackColor = True
        '
        'TabControl_Performance
        '
        Me.TabControl_Performance.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl_Performance.Controls.Add(Me.TabPage_Curve)
        Me.TabControl_Performance.Controls.Add(Me.TabPage_TestData)
        Me.TabControl_Performance.Location = New System.Drawing.Point(12, 12)
        Me.TabControl_Performance.Name = "TabControl_Performance"
        Me.TabControl_Performance.SelectedIndex = 0
        Me.TabControl_Performance.Size = New System.Drawing.Size(964, 678)
        Me.TabControl_Performance.TabIndex = 6
        '
        'TabPage_Curve
        '
        Me.TabPage_Curve.AutoScroll = True
        Me.TabPage_Curve.Controls.Add(Me.GroupBox_AcousticMode)
        Me.TabPage_Curve.Controls.Add(Me.GroupBox_density)
        Me.TabPage_Curve.Controls.Add(Me.Button_Go)
        Me.TabPage_Curve.Controls.Add(Me.GroupBox1)
        Me.TabPage_Curve.Controls.Add(Me.TextBox_StPressure)
        Me.TabPage_Curve.Controls.Add(Me.TextBox_Airflow)
        Me.TabPage_Curve.Controls.Add(Me.Label_StPressure)
        Me.TabPage_Curve.Controls.Add(Me.Label_AirFlow)
        Me.TabPage_Curve.Controls.Add(Me.Label_WorkPoint)
        Me.TabPage_Curve.Controls.Add(Me.SplitContainer1)
        Me.TabPage_Curve.Controls.Add(Me.Button_SaveImg)
        Me.TabPage_Curve.Controls.Add(Me.Button_SetBackColor)
        Me.TabPage_Curve.Controls.Add(Me.GroupBox_Legend)
        Me.TabPage_Curve.Controls.Add(Me.CheckBox_MajorGrid)
        Me.TabPage_Curve.Controls.Add(Me.CheckBox_AutojustX)
        Me.TabPage_Curve.Controls.Add(Me.CheckBox_MinorGrid)
        Me.TabPage_Curve.Controls.Add(Me.CheckBox_ErP2020)
        Me.TabPage_Curve.Controls.Add(Me.CheckBox_ErP2015)
        Me.TabPage_Curve.Controls.Add(Me.CheckBox_Power_EFFLengend)
        Me.TabPage_Curve.Controls.Add(Me.CheckBox_Data)
        Me.TabPage_Curve.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Curve.Name = "TabPage_Curve"
        Me.TabPage_Curve.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Curve.Size = New System.Drawing.Size(956, 652)
        Me.TabPage_Curve.TabIndex = 0
        Me.TabPage_Curve.Text = "性能曲线图"
        Me.TabPage_Curve.UseVisualStyleBackColor = True
        '
        'GroupBox_AcousticMode
        '
        Me.GroupBox_AcousticMode.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox_AcousticMode.Controls.Add(Me.RadioButton_SoundPressureMode)
        Me.GroupBox_AcousticMode.Controls.Add(Me.RadioButton_SoundPowerMode)
        Me.GroupBox_AcousticMode.Location = New System.Drawing.Point(802, 155)
        Me.GroupBox_AcousticMode.Name = "GroupBox_AcousticMode"
        Me.GroupBox_AcousticMode.Size = New System.Drawing.Size(148, 55)
        Me.GroupBox_AcousticMode.TabIndex = 17
        Me.GroupBox_AcousticMode.TabStop = False
        Me.GroupBox_AcousticMode.Text = "噪声表示形式"
        '
        'RadioButton_SoundPressureMode
        '
        Me.RadioButton_SoundPressureMode.AutoSize = True
        Me.RadioButton_SoundPressureMode.Location = New System.Drawing.Point(6, 34)
        Me.RadioButton_SoundPressureMode.Name = "RadioButton_SoundPressureMode"
        Me.RadioButton_SoundPressureMode.Size = New System.Drawing.Size(59, 16)
        Me.RadioButton_SoundPressureMode.TabIndex = 1
        Me.RadioButton_SoundPressureMode.Text = "声压级"
        Me.ToolTip1.SetToolTip(Me.RadioButton_SoundPressureMode, "距离声源中心1m处")
        Me.RadioButton_SoundPressureMode.UseVisualStyleBackColor = True
        '
        'RadioButton_SoundPowerMode
        '
        Me.RadioButton_SoundPowerMode.AutoSize = True
        Me.RadioButton_SoundPowerMode.Checked = True
        Me.RadioButton_SoundPowerMode.Location = New System.Drawing.Point(6, 15)
        Me.RadioButton_SoundPowerMode.Name = "RadioButton_SoundPowerMode"
        Me.RadioButton_SoundPowerMode.Size = New System.Drawing.Size(71, 16)
        Me.RadioButton_SoundPowerMode.TabIndex = 0
        Me.RadioButton_SoundPowerMode.TabStop = True
        Me.RadioButton_SoundPowerMode.Text = "声功率级"
        Me.RadioButton_SoundPowerMode.UseVisualStyleBackColor = True
        '
        'GroupBox_density
        '
        Me.GroupBox_density.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox_density.Controls.Add(Me.Button_UpdateDSP)
        Me.GroupBox_density.Controls.Add(Me.Label3)
        Me.GroupBox_density.Controls.Add(Me.Label2)
        Me.GroupBox_density.Controls.Add(Me.Label1)
        Me.GroupBox_density.Controls.Add(Me.TextBox_Temperature)
        Me.GroupBox_density.Controls.Add(Me.TextBox_Altitude)
        Me.GroupBox_density.Controls.Add(Me.TextBox_Density)
        Me.GroupBox_density.Controls.Add(Me.RadioButton_Altitude)
        Me.GroupBox_density.Controls.Add(Me.RadioButton_Density)
        Me.GroupBox_density.Location = New System.Drawing.Point(805, 313)
        Me.GroupBox_density.Name = "GroupBox_density"
        Me.GroupBox_density.Size = New System.Drawing.Size(146, 130)
        Me.GroupBox_density.TabIndex = 16
        Me.GroupBox_density.TabStop = False
        Me.GroupBox_density.Text = "空气密度影响"
        '
        'Button_UpdateDSP
        '
        Me.Button_UpdateDSP.Font = New System.Drawing.Font("宋体", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button_UpdateDSP.Location = New System.Drawing.Point(31, 103)
        Me.Button_UpdateDSP.Name = "Button_UpdateDSP"
        Me.Button_UpdateDSP.Size = New System.Drawing.Size(71, 25)
        Me.Button_UpdateDSP.TabIndex = 5
        Me.Button_UpdateDSP.Text = "更新显示"
        Me.Button_UpdateDSP.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(117, 83)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(17, 12)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "℃"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(53, 83)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(11, 12)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "m"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(81, 39)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 12)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "kg/m³"
        '
        'TextBox_Temperature
        '
        Me.TextBox_Temperature.Location = New System.Drawing.Point(77, 80)
        Me.TextBox_Temperature.MaxLength = 3
        Me.TextBox_Temperature.Name = "TextBox_Temperature"
        Me.TextBox_Temperature.Size = New System.Drawing.Size(40, 21)
        Me.TextBox_Temperature.TabIndex = 1
        Me.TextBox_Temperature.Text = "20"
        Me.TextBox_Temperature.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_Altitude
        '
        Me.TextBox_Altitude.Location = New System.Drawing.Point(7, 80)
        Me.TextBox_Altitude.MaxLength = 4
        Me.TextBox_Altitude.Name = "TextBox_Altitude"
        Me.TextBox_Altitude.Size = New System.Drawing.Size(40, 21)
        Me.TextBox_Altitude.TabIndex = 1
        Me.TextBox_Altitude.Text = "0"
        Me.TextBox_Altitude.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_Density
        '
        Me.TextBox_Density.Location = New System.Drawing.Point(7, 36)
        Me.TextBox_Density.Name = "TextBox_Density"
        Me.TextBox_Density.Size = New System.Drawing.Size(68, 21)
        Me.TextBox_Density.TabIndex = 1
        Me.TextBox_Density.Text = "1.20"
        Me.TextBox_Density.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'RadioButton_Altitude
        '
        Me.RadioButton_Altitude.AutoSize = True
        Me.RadioButton_Altitude.Location = New System.Drawing.Point(6, 60)
        Me.RadioButton_Altitude.Name = "RadioButton_Altitude"
        Me.RadioButton_Altitude.Size = New System.Drawing.Size(107, 16)
        Me.RadioButton_Altitude.TabIndex = 0
        Me.RadioButton_Altitude.Text = "指定海拔、气温"
        Me.RadioButton_Altitude.UseVisualStyleBackColor = True
        '
        'RadioButton_Density
        '
        Me.RadioButton_Density.AutoSize = True
        Me.RadioButton_Density.Checked = True
        Me.RadioButton_Density.Location = New System.Drawing.Point(7, 17)
        Me.RadioButton_Density.Name = "RadioButton_Density"
        Me.RadioButton_Density.Size = New System.Drawing.Size(95, 16)
        Me.RadioButton_Density.TabIndex = 0
        Me.RadioButton_Density.TabStop = True
        Me.RadioButton_Density.Text = "指定空气密度"
        Me.RadioButton_Density.UseVisualStyleBackColor = True
        '
        'Button_Go
        '
        Me.Button_Go.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Go.Font = New System.Drawing.Font("宋体", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button_Go.Location = New System.Drawing.Point(916, 237)
        Me.Button_Go.Name = "Button_Go"
        Me.Button_Go.Size = New System.Drawing.Size(29, 24)
        Me.Button_Go.TabIndex = 15
        Me.Button_Go.Text = "Go"
        Me.Button_Go.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.RadioButton_EMF)
        Me.GroupBox1.Controls.Add(Me.RadioButton_PNG)
        Me.GroupBox1.Location = New System.Drawing.Point(804, 603)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(141, 44)
        Me.GroupBox1.TabIndex = 14
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "File format"
        '
        'RadioButton_EMF
        '
        Me.RadioButton_EMF.AutoSize = True
        Me.RadioButton_EMF.Checked = True
        Me.RadioButton_EMF.Location = New System.Drawing.Point(85, 20)
        Me.RadioButton_EMF.Name = "RadioButton_EMF"
        Me.RadioButton_EMF.Size = New System.Drawing.Size(41, 16)
        Me.RadioButton_EMF.TabIndex = 6
        Me.RadioButton_EMF.TabStop = True
        Me.RadioButton_EMF.Text = "EMF"
        Me.RadioButton_EMF.UseVisualStyleBackColor = True
        '
        'RadioButton_PNG
        '
        Me.RadioButton_PNG.AutoSize = True
        Me.RadioButton_PNG.Location = New System.Drawing.Point(7, 20)
        Me.RadioButton_PNG.Name = "RadioButton_PNG"
        Me.RadioButton_PNG.Size = New System.Drawing.Size(41, 16)
        Me.RadioButton_PNG.TabIndex = 6
        Me.RadioButton_PNG.Text = "PNG"
        Me.RadioButton_PNG.UseVisualStyleBackColor = True
        '
        'TextBox_StPressure
        '
        Me.TextBox_StPressure.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_StPressure.Location = New System.Drawing.Point(881, 286)
        Me.TextBox_StPressure.Name = "TextBox_StPressure"
        Me.TextBox_StPressure.Size = New System.Drawing.Size(64, 21)
        Me.TextBox_StPressure.TabIndex = 10
        '
        'TextBox_Airflow
        '
        Me.TextBox_Airflow.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Airflow.Location = New System.Drawing.Point(881, 262)
        Me.TextBox_Airflow.Name = "TextBox_Airflow"
        Me.TextBox_Airflow.Size = New System.Drawing.Size(64, 21)
        Me.TextBox_Airflow.TabIndex = 8
        '
        'Label_StPressure
        '
        Me.Label_StPressure.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_StPressure.AutoSize = True
        Me.Label_StPressure.Location = New System.Drawing.Point(806, 289)
        Me.Label_StPressure.Name = "Label_StPressure"
        Me.Label_StPressure.Size = New System.Drawing.Size(65, 12)
        Me.Label_StPressure.TabIndex = 9
        Me.Label_StPressure.Text = "静压(Pa)："
        '
        'Label_AirFlow
        '
        Me.Label_AirFlow.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_AirFlow.AutoSize = True
        Me.Label_AirFlow.Location = New System.Drawing.Point(806, 265)
        Me.Label_AirFlow.Name = "Label_AirFlow"
        Me.Label_AirFlow.Size = New System.Drawing.Size(77, 12)
        Me.Label_AirFlow.TabIndex = 7
        Me.Label_AirFlow.Text = "风量(m³/h)："
        '
        'Label_WorkPoint
        '
        Me.Label_WorkPoint.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_WorkPoint.AutoSize = True
        Me.Label_WorkPoint.Location = New System.Drawing.Point(805, 243)
        Me.Label_WorkPoint.Name = "Label_WorkPoint"
        Me.Label_WorkPoint.Size = New System.Drawing.Size(65, 12)
        Me.Label_WorkPoint.TabIndex = 6
        Me.Label_WorkPoint.Text = "工况设置："
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.SplitContainer1.Location = New System.Drawing.Point(6, 6)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer2)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer4)
        Me.SplitContainer1.Size = New System.Drawing.Size(793, 643)
        Me.SplitContainer1.SplitterDistance = 264
        Me.SplitContainer1.TabIndex = 6
        '
        'SplitContainer2
        '
        Me.SplitContainer2.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.BackColor = System.Drawing.Color.Thistle
        Me.SplitContainer2.Panel1.Controls.Add(Me.Chart_Power)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.BackColor = System.Drawing.SystemColors.Info
        Me.SplitContainer2.Panel2.Controls.Add(Me.TabControl_Eff)
        Me.SplitContainer2.Size = New System.Drawing.Size(264, 643)
        Me.SplitContainer2.SplitterDistance = 317
        Me.SplitContainer2.SplitterWidth = 1
        Me.SplitContainer2.TabIndex = 0
        '
        'TabControl_Eff
        '
        Me.TabControl_Eff.Controls.Add(Me.TabPage_Static)
        Me.TabControl_Eff.Controls.Add(Me.TabPage_Total)
        Me.TabControl_Eff.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl_Eff.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TabControl_Eff.Location = New System.Drawing.Point(0, 0)
        Me.TabControl_Eff.Multiline = True
        Me.TabControl_Eff.Name = "TabControl_Eff"
        Me.TabControl_Eff.SelectedIndex = 0
        Me.TabControl_Eff.Size = New System.Drawing.Size(264, 325)
        Me.TabControl_Eff.TabIndex = 1
        '
        'TabPage_Static
        '
        Me.TabPage_Static.Controls.Add(Me.Label_MaxEff_S)
        Me.TabPage_Static.Controls.Add(Me.Label_ErP2020_S)
        Me.TabPage_Static.Controls.Add(Me.Label_ErP2015_S)
        Me.TabPage_Static.Controls.Add(Me.Chart_Eff_S)
        Me.TabPage_Static.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Static.Name = "TabPage_Static"
        Me.TabPage_Static.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Static.Size = New System.Drawing.Size(256, 299)
        Me.TabPage_Static.TabIndex = 0
        Me.TabPage_Static.Text = "静压效率"
        Me.TabPage_Static.UseVisualStyleBackColor = True
        '
        'Label_MaxEff_S
        '
        Me.Label_MaxEff_S.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_MaxEff_S.AutoSize = True
        Me.Label_MaxEff_S.BackColor = System.Drawing.SystemColors.Info
        Me.Label_MaxEff_S.Location = New System.Drawing.Point(3, 284)
        Me.Label_MaxEff_S.Name = "Label_MaxEff_S"
        Me.Label_MaxEff_S.Size = New System.Drawing.Size(65, 12)
        Me.Label_MaxEff_S.TabIndex = 1
        Me.Label_MaxEff_S.Text = "Label_SMax"
        '
        'Label_ErP2020_S
        '
        Me.Label_ErP2020_S.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_ErP2020_S.AutoSize = True
        Me.Label_ErP2020_S.BackColor = System.Drawing.Color.HotPink
        Me.Label_ErP2020_S.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_ErP2020_S.Location = New System.Drawing.Point(3, 258)
        Me.Label_ErP2020_S.Name = "Label_ErP2020_S"
        Me.Label_ErP2020_S.Size = New System.Drawing.Size(131, 12)
        Me.Label_ErP2020_S.TabIndex = 1
        Me.Label_ErP2020_S.Text = "ErP2020 target=50.12%"
        Me.Label_ErP2020_S.Visible = False
        '
        'Label_ErP2015_S
        '
        Me.Label_ErP2015_S.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_ErP2015_S.AutoSize = True
        Me.Label_ErP2015_S.BackColor = System.Drawing.Color.PaleTurquoise
        Me.Label_ErP2015_S.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_ErP2015_S.Location = New System.Drawing.Point(3, 271)
        Me.Label_ErP2015_S.Name = "Label_ErP2015_S"
        Me.Label_ErP2015_S.Size = New System.Drawing.Size(131, 12)
        Me.Label_ErP2015_S.TabIndex = 1
        Me.Label_ErP2015_S.Text = "ErP2015 target=50.12%"
        Me.Label_ErP2015_S.Visible = False
        '
        'TabPage_Total
        '
        Me.TabPage_Total.Controls.Add(Me.Label_MaxEff_T)
        Me.TabPage_Total.Controls.Add(Me.Label_ErP2020_T)
        Me.TabPage_Total.Controls.Add(Me.Label_ErP2015_T)
        Me.TabPage_Total.Controls.Add(Me.Chart_Eff_T)
        Me.TabPage_Total.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Total.Name = "TabPage_Total"
        Me.TabPage_Total.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Total.Size = New System.Drawing.Size(256, 299)
        Me.TabPage_Total.TabIndex = 1
        Me.TabPage_Total.Text = "全压效率"
        Me.TabPage_Total.UseVisualStyleBackColor = True
        '
        'Label_MaxEff_T
        '
        Me.Label_MaxEff_T.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_MaxEff_T.AutoSize = True
        Me.Label_MaxEff_T.BackColor = System.Drawing.SystemColors.Info
        Me.Label_MaxEff_T.Location = New System.Drawing.Point(3, 287)
        Me.Label_MaxEff_T.Name = "Label_MaxEff_T"
        Me.Label_MaxEff_T.Size = New System.Drawing.Size(65, 12)
        Me.Label_MaxEff_T.TabIndex = 4
        Me.Label_MaxEff_T.Text = "Label_TMax"
        '
        'Label_ErP2020_T
        '
        Me.Label_ErP2020_T.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_ErP2020_T.AutoSize = True
        Me.Label_ErP2020_T.BackColor = System.Drawing.Color.HotPink
        Me.Label_ErP2020_T.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_ErP2020_T.Location = New System.Drawing.Point(3, 261)
        Me.Label_ErP2020_T.Name = "Label_ErP2020_T"
        Me.Label_ErP2020_T.Size = New System.Drawing.Size(131, 12)
        Me.Label_ErP2020_T.TabIndex = 3
        Me.Label_ErP2020_T.Text = "ErP2020 target=50.12%"
        Me.Label_ErP2020_T.Visible = False
        '
        'Label_ErP2015_T
        '
        Me.Label_ErP2015_T.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_ErP2015_T.AutoSize = True
        Me.Label_ErP2015_T.BackColor = System.Drawing.Color.PaleTurquoise
        Me.Label_ErP2015_T.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_ErP2015_T.Location = New System.Drawing.Point(3, 274)
        Me.Label_ErP2015_T.Name = "Label_ErP2015_T"
        Me.Label_ErP2015_T.Size = New System.Drawing.Size(131, 12)
        Me.Label_ErP2015_T.TabIndex = 2
        Me.Label_ErP2015_T.Text = "ErP2015 target=50.12%"
        Me.Label_ErP2015_T.Visible = False
        '
        'Chart_Eff_T
        '
        Me.Chart_Eff_T.Cursor = System.Windows.Forms.Cursors.Cross
        Me.Chart_Eff_T.Dock = System.Windows.Forms.DockStyle.Fill
        Legend4.Name = "Legend1"
        Me.Chart_Eff_T.Legends.Add(Legend4)
        Me.Chart_Eff_T.Location = New System.Drawing.Point(3, 3)
        Me.Chart_Eff_T.Name = "Chart_Eff_T"
        Series4.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline
        Series4.Legend = "Legend1"
        Series4.Name = "Series1"
        Series4.Points.Add(DataPoint4)
        Series4.XValueMember = "AirFlow"
        Series4.YValueMembers = "StaticPressure"
        Me.Chart_Eff_T.Series.Add(Series4)
        Me.Chart_Eff_T.Size = New System.Drawing.Size(250, 293)
        Me.Chart_Eff_T.TabIndex = 5
        Me.Chart_Eff_T.Text = "全压效率曲线"
        '
        'SplitContainer4
        '
        Me.SplitContainer4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer4.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer4.Name = "SplitContainer4"
        Me.SplitContainer4.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer4.Panel1
        '
        Me.SplitContainer4.Panel1.Controls.Add(Me.Label_Parameters)
        Me.SplitContainer4.Panel1.Controls.Add(Me.Label_Hint)
        Me.SplitContainer4.Panel1.Controls.Add(Me.ListView_Parameters)
        Me.SplitContainer4.Panel1.Controls.Add(Me.Label_Pos)
        Me.SplitContainer4.Panel1.Controls.Add(Me.Chart_AirFlow)
        '
        'SplitContainer4.Panel2
        '
        Me.SplitContainer4.Panel2.Controls.Add(Me.TabControl_Acoustic)
        Me.SplitContainer4.Size = New System.Drawing.Size(525, 643)
        Me.SplitContainer4.SplitterDistance = 413
        Me.SplitContainer4.TabIndex = 10
        '
        'Label_Parameters
        '
        Me.Label_Parameters.AutoSize = True
        Me.Label_Parameters.Location = New System.Drawing.Point(3, 4)
        Me.Label_Parameters.Name = "Label_Parameters"
        Me.Label_Parameters.Size = New System.Drawing.Size(65, 12)
        Me.Label_Parameters.TabIndex = 8
        Me.Label_Parameters.Text = "工作点参数"
        '
        'Label_Hint
        '
        Me.Label_Hint.AutoSize = True
        Me.Label_Hint.Location = New System.Drawing.Point(6, 70)
        Me.Label_Hint.Name = "Label_Hint"
        Me.Label_Hint.Size = New System.Drawing.Size(0, 12)
        Me.Label_Hint.TabIndex = 9
        '
        'ListView_Parameters
        '
        Me.ListView_Parameters.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView_Parameters.Font = New System.Drawing.Font("宋体", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ListView_Parameters.GridLines = True
        Me.ListView_Parameters.LabelEdit = True
        Me.ListView_Parameters.Location = New System.Drawing.Point(0, 19)
        Me.ListView_Parameters.MultiSelect = False
        Me.ListView_Parameters.Name = "ListView_Parameters"
        Me.ListView_Parameters.Scrollable = False
        Me.ListView_Parameters.Size = New System.Drawing.Size(522, 43)
        Me.ListView_Parameters.TabIndex = 7
        Me.ListView_Parameters.UseCompatibleStateImageBehavior = False
        Me.ListView_Parameters.View = System.Windows.Forms.View.Details
        '
        'TabControl_Acoustic
        '
        Me.TabControl_Acoustic.Controls.Add(Me.TabPage_AcousticCurve)
        Me.TabControl_Acoustic.Controls.Add(Me.TabPage_Octave)
        Me.TabControl_Acoustic.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl_Acoustic.Location = New System.Drawing.Point(0, 0)
        Me.TabControl_Acoustic.Name = "TabControl_Acoustic"
        Me.TabControl_Acoustic.SelectedIndex = 0
        Me.TabControl_Acoustic.Size = New System.Drawing.Size(525, 226)
        Me.TabControl_Acoustic.TabIndex = 0
        '
        'TabPage_AcousticCurve
        '
        Me.TabPage_AcousticCurve.Controls.Add(Me.Chart_AcousticCurve)
        Me.TabPage_AcousticCurve.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_AcousticCurve.Name = "TabPage_AcousticCurve"
        Me.TabPage_AcousticCurve.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_AcousticCurve.Size = New System.Drawing.Size(517, 200)
        Me.TabPage_AcousticCurve.TabIndex = 0
        Me.TabPage_AcousticCurve.Text = "噪声曲线"
        Me.TabPage_AcousticCurve.UseVisualStyleBackColor = True
        '
        'Chart_AcousticCurve
        '
        ChartArea1.Name = "ChartArea1"
        Me.Chart_AcousticCurve.ChartAreas.Add(ChartArea1)
        Me.Chart_AcousticCurve.Cursor = System.Windows.Forms.Cursors.Cross
        Me.Chart_AcousticCurve.Dock = System.Windows.Forms.DockStyle.Fill
        Legend5.Name = "Legend1"
        Me.Chart_AcousticCurve.Legends.Add(Legend5)
        Me.Chart_AcousticCurve.Location = New System.Drawing.Point(3, 3)
        Me.Chart_AcousticCurve.Name = "Chart_AcousticCurve"
        Series5.ChartArea = "ChartArea1"
        Series5.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline
        Series5.Legend = "Legend1"
        Series5.Name = "Series1"
        Me.Chart_AcousticCurve.Series.Add(Series5)
        Me.Chart_AcousticCurve.Size = New System.Drawing.Size(511, 194)
        Me.Chart_AcousticCurve.TabIndex = 0
        Me.Chart_AcousticCurve.Text = "Chart1"
        '
        'TabPage_Octave
        '
        Me.TabPage_Octave.Controls.Add(Me.Chart_Octave)
        Me.TabPage_Octave.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Octave.Name = "TabPage_Octave"
        Me.TabPage_Octave.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Octave.Size = New System.Drawing.Size(517, 200)
        Me.TabPage_Octave.TabIndex = 1
        Me.TabPage_Octave.Text = "倍频程频谱"
        Me.TabPage_Octave.UseVisualStyleBackColor = True
        '
        'Chart_Octave
        '
        ChartArea2.Name = "ChartArea1"
        Me.Chart_Octave.ChartAreas.Add(ChartArea2)
        Me.Chart_Octave.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Chart_Octave.Dock = System.Windows.Forms.DockStyle.Fill
        Legend6.Name = "Legend1"
        Me.Chart_Octave.Legends.Add(Legend6)
        Me.Chart_Octave.Location = New System.Drawing.Point(3, 3)
        Me.Chart_Octave.Name = "Chart_Octave"
        Series6.ChartArea = "ChartArea1"
        Series6.Legend = "Legend1"
        Series6.Name = "Series1"
        Me.Chart_Octave.Series.Add(Series6)
        Me.Chart_Octave.Size = New System.Drawing.Size(511, 194)
        Me.Chart_Octave.TabIndex = 0
        Me.Chart_Octave.Text = "Chart1"
        '
        'CheckBox_AutojustX
        '
        Me.CheckBox_AutojustX.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox_AutojustX.Location = New System.Drawing.Point(805, 56)
        Me.CheckBox_AutojustX.Name = "CheckBox_AutojustX"
        Me.CheckBox_AutojustX.Size = New System.Drawing.Size(140, 16)
        Me.CheckBox_AutojustX.TabIndex = 1
        Me.CheckBox_AutojustX.Text = "自动调整X轴显示"
        Me.CheckBox_AutojustX.UseVisualStyleBackColor = True
        '
        'CheckBox_ErP2020
        '
        Me.CheckBox_ErP2020.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox_ErP2020.Location = New System.Drawing.Point(805, 136)
        Me.CheckBox_ErP2020.Name = "CheckBox_ErP2020"
        Me.CheckBox_ErP2020.Size = New System.Drawing.Size(140, 16)
        Me.CheckBox_ErP2020.TabIndex = 4
        Me.CheckBox_ErP2020.Text = "ErP2020"
        Me.CheckBox_ErP2020.UseVisualStyleBackColor = True
        '
        'CheckBox_ErP2015
        '
        Me.CheckBox_ErP2015.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox_ErP2015.Location = New System.Drawing.Point(805, 116)
        Me.CheckBox_ErP2015.Name = "CheckBox_ErP2015"
        Me.CheckBox_ErP2015.Size = New System.Drawing.Size(140, 16)
        Me.CheckBox_ErP2015.TabIndex = 4
        Me.CheckBox_ErP2015.Text = "ErP2015"
        Me.CheckBox_ErP2015.UseVisualStyleBackColor = True
        '
        'TabPage_TestData
        '
        Me.TabPage_TestData.Controls.Add(Me.SplitContainer3)
        Me.TabPage_TestData.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_TestData.Name = "TabPage_TestData"
        Me.TabPage_TestData.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_TestData.Size = New System.Drawing.Size(956, 652)
        Me.TabPage_TestData.TabIndex = 1
        Me.TabPage_TestData.Text = "测试数据表"
        Me.TabPage_TestData.UseVisualStyleBackColor = True
        '
        'SplitContainer3
        '
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer3.Name = "SplitContainer3"
        Me.SplitContainer3.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.Label_TestInfo)
        Me.SplitContainer3.Panel1.Controls.Add(Me.ListView_TestInfo)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.Label_TestData)
        Me.SplitContainer3.Panel2.Controls.Add(Me.ListView_TestData)
        Me.SplitContainer3.Size = New System.Drawing.Size(950, 646)
        Me.SplitContainer3.SplitterDistance = 207
        Me.SplitContainer3.TabIndex = 3
        '
        'Label_TestInfo
        '
        Me.Label_TestInfo.AutoSize = True
        Me.Label_TestInfo.Location = New System.Drawing.Point(3, 7)
        Me.Label_TestInfo.Name = "Label_TestInfo"
        Me.Label_TestInfo.Size = New System.Drawing.Size(65, 12)
        Me.Label_TestInfo.TabIndex = 1
        Me.Label_TestInfo.Text = "测试信息表"
        '
        'ListView_TestInfo
        '
        Me.ListView_TestInfo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView_TestInfo.BackColor = System.Drawing.SystemColors.Info
        Me.ListView_TestInfo.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ListView_TestInfo.FullRowSelect = True
        Me.ListView_TestInfo.Location = New System.Drawing.Point(5, 23)
        Me.ListView_TestInfo.Name = "ListView_TestInfo"
        Me.ListView_TestInfo.Size = New System.Drawing.Size(939, 181)
        Me.ListView_TestInfo.TabIndex = 2
        Me.ListView_TestInfo.UseCompatibleStateImageBehavior = False
        '
        'Label_TestData
        '
        Me.Label_TestData.AutoSize = True
        Me.Label_TestData.Location = New System.Drawing.Point(3, 7)
        Me.Label_TestData.Name = "Label_TestData"
        Me.Label_TestData.Size = New System.Drawing.Size(65, 12)
        Me.Label_TestData.TabIndex = 1
        Me.Label_TestData.Text = "测试数据表"
        '
        'ListView_TestData
        '
        Me.ListView_TestData.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView_TestData.BackColor = System.Drawing.Color.LightCyan
        Me.ListView_TestData.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ListView_TestData.FullRowSelect = True
        Me.ListView_TestData.Location = New System.Drawing.Point(5, 22)
        Me.ListView_TestData.Name = "ListView_TestData"
        Me.ListView_TestData.Size = New System.Drawing.Size(945, 410)
        Me.ListView_TestData.TabIndex = 0
        Me.ListView_TestData.UseCompatibleStateImageBehavior = False
        '
        'Label_AcousticHint
        '
        Me.Label_AcousticHint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_AcousticHint.AutoSize = True
        Me.Label_AcousticHint.Location = New System.Drawing.Point(14, 703)
        Me.Label_AcousticHint.Name = "Label_AcousticHint"
        Me.Label_AcousticHint.Size = New System.Drawing.Size(53, 12)
        Me.Label_AcousticHint.TabIndex = 7
        Me.Label_AcousticHint.Text = "噪声计算"
        Me.Label_AcousticHint.Visible = False
        '
        'Form_Curve
        '
        Me.AcceptButton = Me.Button_Go
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button_OK
        Me.ClientSize = New System.Drawing.Size(984, 726)
        Me.Controls.Add(Me.Label_AcousticHint)
        Me.Controls.Add(Me.Button_OK)
        Me.Controls.Add(Me.TabControl_Performance)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form_Curve"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "性能曲线图"
        CType(Me.Chart_AirFlow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_Legend.ResumeLayout(False)
        Me.GroupBox_Legend.PerformLayout()
        CType(Me.Chart_Power, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart_Eff_S, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl_Performance.ResumeLayout(False)
        Me.TabPage_Curve.ResumeLayout(False)
        Me.TabPage_Curve.PerformLayout()
        Me.GroupBox_AcousticMode.ResumeLayout(False)
        Me.GroupBox_AcousticMode.PerformLayout()
        Me.GroupBox_density.ResumeLayout(False)
        Me.GroupBox_density.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.TabControl_Eff.ResumeLayout(False)
        Me.TabPage_Static.ResumeLayout(False)
        Me.TabPage_Static.PerformLayout()
        Me.TabPage_Total.ResumeLayout(False)
        Me.TabPage_Total.PerformLayout()
        CType(Me.Chart_Eff_T, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer4.Panel1.ResumeLayout(False)
        Me.SplitContainer4.Panel1.PerformLayout()
        Me.SplitContainer4.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer4.ResumeLayout(False)
        Me.TabControl_Acoustic.ResumeLayout(False)
        Me.TabPage_AcousticCurve.ResumeLayout(False)
        CType(Me.Chart_AcousticCurve, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage_Octave.ResumeLayout(False)
        CType(Me.Chart_Octave, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage_TestData.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel1.PerformLayout()
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        Me.SplitContainer3.Panel2.PerformLayout()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
