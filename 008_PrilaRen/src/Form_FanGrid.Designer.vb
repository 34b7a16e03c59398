Partial Class Form_FanGrid
    Inherits System.Windows.Forms.Form

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim ChartArea10 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea
        Dim Legend10 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend
        Dim Series10 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series
        Dim ChartArea11 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea
        Dim Legend11 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend
        Dim Series11 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series
        Dim ChartArea12 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea
        Dim Legend12 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend
        Dim Series12 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series
        Dim ChartArea13 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea
        Dim Legend13 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend
        Dim Series13 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.SplitContainer_All = New System.Windows.Forms.SplitContainer
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.ListView_DPPara = New System.Windows.Forms.ListView
        Me.Label_DPPara = New System.Windows.Forms.Label
        Me.Label_Result = New System.Windows.Forms.Label
        Me.ListView_Result = New System.Windows.Forms.ListView
        Me.Label_Illust = New System.Windows.Forms.Label
        Me.Panel_Illust = New System.Windows.Forms.Panel
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer
        Me.Label_Hint = New System.Windows.Forms.Label
        Me.Label_pos = New System.Windows.Forms.Label
        Me.Chart_Airflow = New System.Windows.Forms.DataVisualization.Charting.Chart
        Me.Chart_Octave = New System.Windows.Forms.DataVisualization.Charting.Chart
        Me.SplitContainer4 = New System.Windows.Forms.SplitContainer
        Me.Chart_Power = New System.Windows.Forms.DataVisualization.Charting.Chart
        Me.Chart_Eff_S = New System.Windows.Forms.DataVisualization.Charting.Chart
        Me.Label_DPSet = New System.Windows.Forms.Label
        Me.Label_Redundant = New System.Windows.Forms.Label
        Me.TextBox_Redundant = New System.Windows.Forms.TextBox
        Me.Label_Fixed = New System.Windows.Forms.Label
        Me.TextBox_Fixed = New System.Windows.Forms.TextBox
        Me.TextBox_Width = New System.Windows.Forms.TextBox
        Me.TextBox_Height = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Button_Start = New System.Windows.Forms.Button
        Me.TextBox_FanName = New System.Windows.Forms.TextBox
        Me.GroupBox_Filter = New System.Windows.Forms.GroupBox
        Me.CheckBox_SizeGroup = New System.Windows.Forms.CheckBox
        Me.Button_FilterReset = New System.Windows.Forms.Button
        Me.Button_ApplyFilter = New System.Windows.Forms.Button
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label_FanCount = New System.Windows.Forms.Label
        Me.Label_Model = New System.Windows.Forms.Label
        Me.TextBox_MaxCount = New System.Windows.Forms.TextBox
        Me.TextBox_MinCount = New System.Windows.Forms.TextBox
        Me.DGV_DPSet = New System.Windows.Forms.DataGridView
        Me.OPNo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Button_DPSave = New System.Windows.Forms.Button
        Me.Button_DPLoad = New System.Windows.Forms.Button
        Me.ToolTip_Hint = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label_GridCalcProgress = New System.Windows.Forms.Label
        Me.BGW_GridCalc = New System.ComponentModel.BackgroundWorker
        Me.Label_MinCD = New System.Windows.Forms.Label
        Me.TextBox_MinCD = New System.Windows.Forms.TextBox
        Me.Label_XDiameter = New System.Windows.Forms.Label
        Me.ProgressBar_GridCalc = New System.Windows.Forms.ProgressBar
        Me.CheckBox_SpaceLimit = New System.Windows.Forms.CheckBox
        Me.SplitContainer_Set = New System.Windows.Forms.SplitContainer
        Me.ComboBox_SortOption = New System.Windows.Forms.ComboBox
        Me.GroupBox_density = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.TextBox_suctionT = New System.Windows.Forms.TextBox
        Me.TextBox_Altitude = New System.Windows.Forms.TextBox
        Me.TextBox_AirDensity = New System.Windows.Forms.TextBox
        Me.RadioButton_Altitude = New System.Windows.Forms.RadioButton
        Me.RadioButton_StandardDensity = New System.Windows.Forms.RadioButton
        Me.RadioButton_SpecificDensity = New System.Windows.Forms.RadioButton
        Me.Label_SortOption = New System.Windows.Forms.Label
        Me.Button_Export = New System.Windows.Forms.Button
        CType(Me.SplitContainer_All, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer_All.Panel1.SuspendLayout()
        Me.SplitContainer_All.Panel2.SuspendLayout()
        Me.SplitContainer_All.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        CType(Me.Chart_Airflow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart_Octave, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer4.Panel1.SuspendLayout()
        Me.SplitContainer4.Panel2.SuspendLayout()
        Me.SplitContainer4.SuspendLayout()
        CType(Me.Chart_Power, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart_Eff_S, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_Filter.SuspendLayout()
        CType(Me.DGV_DPSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer_Set, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer_Set.Panel1.SuspendLayout()
        Me.SplitContainer_Set.Panel2.SuspendLayout()
        Me.SplitContainer_Set.SuspendLayout()
        Me.GroupBox_density.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer_All
        '
        Me.SplitContainer_All.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.SplitContainer_All.Location = New System.Drawing.Point(3, 0)
        Me.SplitContainer_All.Name = "SplitContainer_All"
        Me.SplitContainer_All.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer_All.Panel1
        '
        Me.SplitContainer_All.Panel1.Controls.Add(Me.SplitContainer1)
        '
        'SplitContainer_All.Panel2
        '
        Me.SplitContainer_All.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer_All.Size = New System.Drawing.Size(804, 638)
        Me.SplitContainer_All.SplitterDistance = 205
        Me.SplitContainer_All.TabIndex = 0
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.ListView_DPPara)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label_DPPara)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label_Result)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ListView_Result)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_Illust)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel_Illust)
        Me.SplitContainer1.Size = New System.Drawing.Size(804, 205)
        Me.SplitContainer1.SplitterDistance = 580
        Me.SplitContainer1.TabIndex = 3
        '
        'ListView_DPPara
        '
        Me.ListView_DPPara.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView_DPPara.FullRowSelect = True
        Me.ListView_DPPara.GridLines = True
        Me.ListView_DPPara.Location = New System.Drawing.Point(5, 101)
        Me.ListView_DPPara.Name = "ListView_DPPara"
        Me.ListView_DPPara.Size = New System.Drawing.Size(572, 101)
        Me.ListView_DPPara.TabIndex = 0
        Me.ListView_DPPara.UseCompatibleStateImageBehavior = False
        '
        'Label_DPPara
        '
        Me.Label_DPPara.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_DPPara.AutoSize = True
        Me.Label_DPPara.Location = New System.Drawing.Point(3, 86)
        Me.Label_DPPara.Name = "Label_DPPara"
        Me.Label_DPPara.Size = New System.Drawing.Size(65, 12)
        Me.Label_DPPara.TabIndex = 2
        Me.Label_DPPara.Text = "工作点参数"
        '
        'Label_Result
        '
        Me.Label_Result.AutoSize = True
        Me.Label_Result.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label_Result.Location = New System.Drawing.Point(0, 0)
        Me.Label_Result.Name = "Label_Result"
        Me.Label_Result.Size = New System.Drawing.Size(53, 12)
        Me.Label_Result.TabIndex = 2
        Me.Label_Result.Text = "选型结果"
        '
        'ListView_Result
        '
        Me.ListView_Result.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView_Result.FullRowSelect = True
        Me.ListView_Result.GridLines = True
        Me.ListView_Result.Location = New System.Drawing.Point(3, 15)
        Me.ListView_Result.MultiSelect = False
        Me.ListView_Result.Name = "ListView_Result"
        Me.ListView_Result.Size = New System.Drawing.Size(574, 68)
        Me.ListView_Result.TabIndex = 0
        Me.ListView_Result.UseCompatibleStateImageBehavior = False
        '
        'Label_Illust
        '
        Me.Label_Illust.AutoSize = True
        Me.Label_Illust.Location = New System.Drawing.Point(3, 6)
        Me.Label_Illust.Name = "Label_Illust"
        Me.Label_Illust.Size = New System.Drawing.Size(149, 12)
        Me.Label_Illust.TabIndex = 2
        Me.Label_Illust.Text = "风机墙图示(宽度:0 高度:0"
        '
        'Panel_Illust
        '
        Me.Panel_Illust.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_Illust.AutoScroll = True
        Me.Panel_Illust.BackColor = System.Drawing.Color.White
        Me.Panel_Illust.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Illust.Location = New System.Drawing.Point(5, 21)
        Me.Panel_Illust.Name = "Panel_Illust"
        Me.Panel_Illust.Size = New System.Drawing.Size(212, 181)
        Me.Panel_Illust.TabIndex = 7
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.SplitContainer3)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.SplitContainer4)
        Me.SplitContainer2.Size = New System.Drawing.Size(804, 429)
        Me.SplitContainer2.SplitterDistance = 492
        Me.SplitContainer2.TabIndex = 0
        '
        'SplitContainer3
        '
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer3.Name = "SplitContainer3"
        Me.SplitContainer3.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.Label_Hint)
        Me.SplitContainer3.Panel1.Controls.Add(Me.Label_pos)
        Me.SplitContainer3.Panel1.Controls.Add(Me.Chart_Airflow)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.Chart_Octave)
        Me.SplitContainer3.Size = New System.Drawing.Size(492, 429)
        Me.SplitContainer3.SplitterDistance = 290
        Me.SplitContainer3.TabIndex = 1
        '
        'Label_Hint
        '
        Me.Label_Hint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_Hint.AutoSize = True
        Me.Label_Hint.Location = New System.Drawing.Point(9, 266)
        Me.Label_Hint.Name = "Label_Hint"
        Me.Label_Hint.Size = New System.Drawing.Size(0, 12)
        Me.Label_Hint.TabIndex = 2
        '
        'Label_pos
        '
        Me.Label_pos.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_pos.AutoSize = True
        Me.Label_pos.Location = New System.Drawing.Point(9, 266)
        Me.Label_pos.Name = "Label_pos"
        Me.Label_pos.Size = New System.Drawing.Size(0, 12)
        Me.Label_pos.TabIndex = 1
        '
        'Chart_Airflow
        '
        ChartArea10.Name = "ChartArea1"
        Me.Chart_Airflow.ChartAreas.Add(ChartArea10)
        Me.Chart_Airflow.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Chart_Airflow.Dock = System.Windows.Forms.DockStyle.Fill
        Legend10.Name = "Legend1"
        Me.Chart_Airflow.Legends.Add(Legend10)
        Me.Chart_Airflow.Location = New System.Drawing.Point(0, 0)
        Me.Chart_Airflow.Name = "Chart_Airflow"
        Series10.ChartArea = "ChartArea1"
        Series10.Legend = "Legend1"
        Series10.Name = "Series1"
        Me.Chart_Airflow.Series.Add(Series10)
        Me.Chart_Airflow.Size = New System.Drawing.Size(492, 290)
        Me.Chart_Airflow.TabIndex = 0
        Me.Chart_Airflow.Text = "Chart1"
        '
        'Chart_Octave
        '
        ChartArea11.Name = "ChartArea1"
        Me.Chart_Octave.ChartAreas.Add(ChartArea11)
        Me.Chart_Octave.Dock = System.Windows.Forms.DockStyle.Fill
        Legend11.Name = "Legend1"
        Me.Chart_Octave.Legends.Add(Legend11)
        Me.Chart_Octave.Location = New System.Drawing.Point(0, 0)
        Me.Chart_Octave.Name = "Chart_Octave"
        Series11.ChartArea = "ChartArea1"
        Series11.Legend = "Legend1"
        Series11.Name = "Series1"
        Me.Chart_Octave.Series.Add(Series11)
        Me.Chart_Octave.Size = New System.Drawing.Size(492, 135)
        Me.Chart_Octave.TabIndex = 0
        Me.Chart_Octave.Text = "Chart3"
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
        Me.SplitContainer4.Panel1.Controls.Add(Me.Chart_Power)
        '
        'SplitContainer4.Panel2
        '
        Me.SplitContainer4.Panel2.Controls.Add(Me.Chart_Eff_S)
        Me.SplitContainer4.Size = New System.Drawing.Size(308, 429)
        Me.SplitContainer4.SplitterDistance = 214
        Me.SplitContainer4.TabIndex = 0
        '
        'Chart_Power
        '
        ChartArea12.Name = "ChartArea1"
        Me.Chart_Power.ChartAreas.Add(ChartArea12)
        Me.Chart_Power.Dock = System.Windows.Forms.DockStyle.Fill
        Legend12.Name = "Legend1"
        Me.Chart_Power.Legends.Add(Legend12)
        Me.Chart_Power.Location = New System.Drawing.Point(0, 0)
        Me.Chart_Power.Name = "Chart_Power"
        Series12.ChartArea = "ChartArea1"
        Series12.Legend = "Legend1"
        Series12.Name = "Series1"
        Me.Chart_Power.Series.Add(Series12)
        Me.Chart_Power.Size = New System.Drawing.Size(308, 214)
        Me.Chart_Power.TabIndex = 0
        Me.Chart_Power.Text = "Chart2"
        '
        'Chart_Eff_S
        '
        ChartArea13.Name = "ChartArea1"
        Me.Chart_Eff_S.ChartAreas.Add(ChartArea13)
        Me.Chart_Eff_S.Dock = System.Windows.Forms.DockStyle.Fill
        Legend13.Name = "Legend1"
        Me.Chart_Eff_S.Legends.Add(Legend13)
        Me.Chart_Eff_S.Location = New System.Drawing.Point(0, 0)
        Me.Chart_Eff_S.Name = "Chart_Eff_S"
        Series13.ChartArea = "ChartArea1"
        Series13.Legend = "Legend1"
        Series13.Name = "Series1"
        Me.Chart_Eff_S.Series.Add(Series13)
        Me.Chart_Eff_S.Size = New System.Drawing.Size(308, 211)
        Me.Chart_Eff_S.TabIndex = 0
        Me.Chart_Eff_S.Text = "Chart3"
        '
        'Label_DPSet
        '
        Me.Label_DPSet.AutoSize = True
        Me.Label_DPSet.Location = New System.Drawing.Point(10, 9)
        Me.Label_DPSet.Name = "Label_DPSet"
        Me.Label_DPSet.Size = New System.Drawing.Size(65, 12)
        Me.Label_DPSet.TabIndex = 2
        Me.Label_DPSet.Text = "工作点设置"
        '
        'Label_Redundant
        '
        Me.Label_Redundant.AutoSize = True
        Me.Label_Redundant.Location = New System.Drawing.Point(8, 235)
        Me.Label_Redundant.Name = "Label_Redundant"
        Me.Label_Redundant.Size = New System.Drawing.Size(77, 12)
        Me.Label_Redundant.TabIndex = 2
        Me.Label_Redundant.Text = "备份风机数量"
        '
        'TextBox_Redundant
        '
        Me.TextBox_Redundant.Location = New System.Drawing.Point(8, 251)
        Me.TextBox_Redundant.MaxLength = 1
        Me.TextBox_Redundant.Name = "TextBox_Redundant"
        Me.TextBox_Redundant.Size = New System.Drawing.Size(94, 21)
        Me.TextBox_Redundant.TabIndex = 3
        '
        'Label_Fixed
        '
        Me.Label_Fixed.AutoSize = True
        Me.Label_Fixed.Location = New System.Drawing.Point(118, 235)
        Me.Label_Fixed.Name = "Label_Fixed"
        Me.Label_Fixed.Size = New System.Drawing.Size(89, 12)
        Me.Label_Fixed.TabIndex = 2
        Me.Label_Fixed.Text = "固定的风机数量"
        '
        'TextBox_Fixed
        '
        Me.TextBox_Fixed.Location = New System.Drawing.Point(119, 251)
        Me.TextBox_Fixed.MaxLength = 2
        Me.TextBox_Fixed.Name = "TextBox_Fixed"
        Me.TextBox_Fixed.Size = New System.Drawing.Size(94, 21)
        Me.TextBox_Fixed.TabIndex = 3
        '
        'TextBox_Width
        '
        Me.TextBox_Width.Location = New System.Drawing.Point(8, 296)
        Me.TextBox_Width.MaxLength = 5
        Me.TextBox_Width.Name = "TextBox_Width"
        Me.TextBox_Width.Size = New System.Drawing.Size(94, 21)
        Me.TextBox_Width.TabIndex = 3
        '
        'TextBox_Height
        '
        Me.TextBox_Height.Location = New System.Drawing.Point(119, 296)
        Me.TextBox_Height.MaxLength = 5
        Me.TextBox_Height.Name = "TextBox_Height"
        Me.TextBox_Height.Size = New System.Drawing.Size(94, 21)
        Me.TextBox_Height.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(105, 300)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(11, 12)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "/"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(214, 300)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(17, 12)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "mm"
        '
        'Button_Start
        '
        Me.Button_Start.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Start.Location = New System.Drawing.Point(10, 401)
        Me.Button_Start.Name = "Button_Start"
        Me.Button_Start.Size = New System.Drawing.Size(281, 31)
        Me.Button_Start.TabIndex = 5
        Me.Button_Start.Text = "开始计算"
        Me.Button_Start.UseVisualStyleBackColor = True
        '
        'TextBox_FanName
        '
        Me.TextBox_FanName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_FanName.Location = New System.Drawing.Point(65, 14)
        Me.TextBox_FanName.MaxLength = 40
        Me.TextBox_FanName.Name = "TextBox_FanName"
        Me.TextBox_FanName.Size = New System.Drawing.Size(224, 21)
        Me.TextBox_FanName.TabIndex = 3
        '
        'GroupBox_Filter
        '
        Me.GroupBox_Filter.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox_Filter.Controls.Add(Me.CheckBox_SizeGroup)
        Me.GroupBox_Filter.Controls.Add(Me.Button_FilterReset)
        Me.GroupBox_Filter.Controls.Add(Me.Button_ApplyFilter)
        Me.GroupBox_Filter.Controls.Add(Me.Label10)
        Me.GroupBox_Filter.Controls.Add(Me.Label9)
        Me.GroupBox_Filter.Controls.Add(Me.Label_FanCount)
        Me.GroupBox_Filter.Controls.Add(Me.Label_Model)
        Me.GroupBox_Filter.Controls.Add(Me.TextBox_FanName)
        Me.GroupBox_Filter.Controls.Add(Me.TextBox_MaxCount)
        Me.GroupBox_Filter.Controls.Add(Me.TextBox_MinCount)
        Me.GroupBox_Filter.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox_Filter.Name = "GroupBox_Filter"
        Me.GroupBox_Filter.Size = New System.Drawing.Size(295, 146)
        Me.GroupBox_Filter.TabIndex = 6
        Me.GroupBox_Filter.TabStop = False
        Me.GroupBox_Filter.Text = "结果过滤"
        '
        'CheckBox_SizeGroup
        '
        Me.CheckBox_SizeGroup.AutoSize = True
        Me.CheckBox_SizeGroup.Checked = True
        Me.CheckBox_SizeGroup.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_SizeGroup.Location = New System.Drawing.Point(15, 84)
        Me.CheckBox_SizeGroup.Name = "CheckBox_SizeGroup"
        Me.CheckBox_SizeGroup.Size = New System.Drawing.Size(156, 16)
        Me.CheckBox_SizeGroup.TabIndex = 5
        Me.CheckBox_SizeGroup.Text = "忽略性能数据重复的结果"
        Me.CheckBox_SizeGroup.UseVisualStyleBackColor = True
        '
        'Button_FilterReset
        '
        Me.Button_FilterReset.Location = New System.Drawing.Point(182, 104)
        Me.Button_FilterReset.Name = "Button_FilterReset"
        Me.Button_FilterReset.Size = New System.Drawing.Size(85, 31)
        Me.Button_FilterReset.TabIndex = 4
        Me.Button_FilterReset.Text = "重置"
        Me.Button_FilterReset.UseVisualStyleBackColor = True
        '
        'Button_ApplyFilter
        '
        Me.Button_ApplyFilter.Location = New System.Drawing.Point(24, 104)
        Me.Button_ApplyFilter.Name = "Button_ApplyFilter"
        Me.Button_ApplyFilter.Size = New System.Drawing.Size(154, 31)
        Me.Button_ApplyFilter.TabIndex = 4
        Me.Button_ApplyFilter.Text = "应用"
        Me.Button_ApplyFilter.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(89, 58)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(29, 12)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "Max."
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(7, 58)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(29, 12)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "Min."
        '
        'Label_FanCount
        '
        Me.Label_FanCount.AutoSize = True
        Me.Label_FanCount.Location = New System.Drawing.Point(6, 41)
        Me.Label_FanCount.Name = "Label_FanCount"
        Me.Label_FanCount.Size = New System.Drawing.Size(77, 12)
        Me.Label_FanCount.TabIndex = 2
        Me.Label_FanCount.Text = "风机数量范围"
        '
        'Label_Model
        '
        Me.Label_Model.AutoSize = True
        Me.Label_Model.Location = New System.Drawing.Point(6, 17)
        Me.Label_Model.Name = "Label_Model"
        Me.Label_Model.Size = New System.Drawing.Size(53, 12)
        Me.Label_Model.TabIndex = 2
        Me.Label_Model.Text = "产品型号"
        '
        'TextBox_MaxCount
        '
        Me.TextBox_MaxCount.Location = New System.Drawing.Point(120, 55)
        Me.TextBox_MaxCount.MaxLength = 3
        Me.TextBox_MaxCount.Name = "TextBox_MaxCount"
        Me.TextBox_MaxCount.Size = New System.Drawing.Size(45, 21)
        Me.TextBox_MaxCount.TabIndex = 3
        '
        'TextBox_MinCount
        '
        Me.TextBox_MinCount.Location = New System.Drawing.Point(38, 55)
        Me.TextBox_MinCount.MaxLength = 3
        Me.TextBox_MinCount.Name = "TextBox_MinCount"
        Me.TextBox_MinCount.Size = New System.Drawing.Size(45, 21)
        Me.TextBox_MinCount.TabIndex = 3
        '
        'DGV_DPSet
        '
        Me.DGV_DPSet.AllowUserToAddRows = False
        Me.DGV_DPSet.AllowUserToDeleteRows = False
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_DPSet.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.DGV_DPSet.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DGV_DPSet.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DGV_DPSet.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_DPSet.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.DGV_DPSet.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_DPSet.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.OPNo, Me.Column2, Me.Column3, Me.Column4})
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_DPSet.DefaultCellStyle = DataGridViewCellStyle7
        Me.DGV_DPSet.GridColor = System.Drawing.SystemColors.ControlText
        Me.DGV_DPSet.Location = New System.Drawing.Point(5, 27)
        Me.DGV_DPSet.Name = "DGV_DPSet"
        Me.DGV_DPSet.RowHeadersVisible = False
        Me.DGV_DPSet.RowTemplate.Height = 23
        Me.DGV_DPSet.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.DGV_DPSet.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DGV_DPSet.Size = New System.Drawing.Size(286, 132)
        Me.DGV_DPSet.TabIndex = 8
        '
        'OPNo
        '
        Me.OPNo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.OPNo.FillWeight = 1.0!
        Me.OPNo.HeaderText = "No."
        Me.OPNo.Name = "OPNo"
        Me.OPNo.ReadOnly = True
        Me.OPNo.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.OPNo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column2
        '
        Me.Column2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column2.FillWeight = 2.0!
        Me.Column2.HeaderText = "Qv(m³/h)"
        Me.Column2.Name = "Column2"
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column3
        '
        Me.Column3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column3.FillWeight = 2.0!
        Me.Column3.HeaderText = "Pst(Pa)"
        Me.Column3.Name = "Column3"
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column4
        '
        Me.Column4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column4.FillWeight = 3.0!
        Me.Column4.HeaderText = "Hours(h/year)"
        Me.Column4.Name = "Column4"
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column4.ToolTipText = "一年中工作于设定工作点的小时数"
        '
        'Button_DPSave
        '
        Me.Button_DPSave.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button_DPSave.Image = My.Resources.Resources.GridSave
        Me.Button_DPSave.Location = New System.Drawing.Point(217, 5)
        Me.Button_DPSave.Name = "Button_DPSave"
        Me.Button_DPSave.Size = New System.Drawing.Size(22, 22)
        Me.Button_DPSave.TabIndex = 9
        Me.Button_DPSave.UseVisualStyleBackColor = True
        '
        'Button_DPLoad
        '
        Me.Button_DPLoad.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button_DPLoad.Image = My.Resources.Resources.GridLoad
        Me.Button_DPLoad.Location = New System.Drawing.Point(249, 5)
        Me.Button_DPLoad.Name = "Button_DPLoad"
        Me.Button_DPLoad.Size = New System.Drawing.Size(22, 22)
        Me.Button_DPLoad.TabIndex = 9
        Me.Button_DPLoad.UseVisualStyleBackColor = True
        '
        'Label_GridCalcProgress
        '
        Me.Label_GridCalcProgress.BackColor = System.Drawing.Color.Transparent
        Me.Label_GridCalcProgress.Font = New System.Drawing.Font("微软雅黑", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_GridCalcProgress.ForeColor = System.Drawing.Color.Blue
        Me.Label_GridCalcProgress.Location = New System.Drawing.Point(10, 401)
        Me.Label_GridCalcProgress.Name = "Label_GridCalcProgress"
        Me.Label_GridCalcProgress.Size = New System.Drawing.Size(281, 15)
        Me.Label_GridCalcProgress.TabIndex = 11
        Me.Label_GridCalcProgress.Text = "Caculating..."
        Me.Label_GridCalcProgress.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label_GridCalcProgress.Visible = False
        '
        'BGW_GridCalc
        '
        Me.BGW_GridCalc.WorkerReportsProgress = True
        '
        'Label_MinCD
        '
        Me.Label_MinCD.AutoSize = True
        Me.Label_MinCD.Location = New System.Drawing.Point(10, 321)
        Me.Label_MinCD.Name = "Label_MinCD"
        Me.Label_MinCD.Size = New System.Drawing.Size(113, 12)
        Me.Label_MinCD.TabIndex = 12
        Me.Label_MinCD.Text = "相邻风机最小中心距"
        '
        'TextBox_MinCD
        '
        Me.TextBox_MinCD.Location = New System.Drawing.Point(10, 336)
        Me.TextBox_MinCD.Name = "TextBox_MinCD"
        Me.TextBox_MinCD.Size = New System.Drawing.Size(65, 21)
        Me.TextBox_MinCD.TabIndex = 13
        Me.TextBox_MinCD.Text = "1.6"
        Me.TextBox_MinCD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label_XDiameter
        '
        Me.Label_XDiameter.AutoSize = True
        Me.Label_XDiameter.Location = New System.Drawing.Point(81, 339)
        Me.Label_XDiameter.Name = "Label_XDiameter"
        Me.Label_XDiameter.Size = New System.Drawing.Size(143, 12)
        Me.Label_XDiameter.TabIndex = 14
        Me.Label_XDiameter.Text = "X 风轮直径（1.6 - 2.0）"
        '
        'ProgressBar_GridCalc
        '
        Me.ProgressBar_GridCalc.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar_GridCalc.Location = New System.Drawing.Point(10, 416)
        Me.ProgressBar_GridCalc.Name = "ProgressBar_GridCalc"
        Me.ProgressBar_GridCalc.Size = New System.Drawing.Size(281, 19)
        Me.ProgressBar_GridCalc.Step = 1
        Me.ProgressBar_GridCalc.TabIndex = 15
        Me.ProgressBar_GridCalc.Visible = False
        '
        'CheckBox_SpaceLimit
        '
        Me.CheckBox_SpaceLimit.AutoSize = True
        Me.CheckBox_SpaceLimit.Checked = True
        Me.CheckBox_SpaceLimit.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_SpaceLimit.Location = New System.Drawing.Point(8, 278)
        Me.CheckBox_SpaceLimit.Name = "CheckBox_SpaceLimit"
        Me.CheckBox_SpaceLimit.Size = New System.Drawing.Size(264, 16)
        Me.CheckBox_SpaceLimit.TabIndex = 16
        Me.CheckBox_SpaceLimit.Text = "Limited installation space(width/height)"
        Me.CheckBox_SpaceLimit.UseVisualStyleBackColor = True
        '
        'SplitContainer_Set
        '
        Me.SplitContainer_Set.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer_Set.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer_Set.Location = New System.Drawing.Point(813, 1)
        Me.SplitContainer_Set.Name = "SplitContainer_Set"
        Me.SplitContainer_Set.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer_Set.Panel1
        '
        Me.SplitContainer_Set.Panel1.Controls.Add(Me.ComboBox_SortOption)
        Me.SplitContainer_Set.Panel1.Controls.Add(Me.GroupBox_density)
        Me.SplitContainer_Set.Panel1.Controls.Add(Me.Label_DPSet)
        Me.SplitContainer_Set.Panel1.Controls.Add(Me.CheckBox_SpaceLimit)
        Me.SplitContainer_Set.Panel1.Controls.Add(Me.Label_Redundant)
        Me.SplitContainer_Set.Panel1.Controls.Add(Me.Label_GridCalcProgress)
        Me.SplitContainer_Set.Panel1.Controls.Add(Me.Label_Fixed)
        Me.SplitContainer_Set.Panel1.Controls.Add(Me.ProgressBar_GridCalc)
        Me.SplitContainer_Set.Panel1.Controls.Add(Me.TextBox_Redundant)
        Me.SplitContainer_Set.Panel1.Controls.Add(Me.Label_XDiameter)
        Me.SplitContainer_Set.Panel1.Controls.Add(Me.TextBox_Width)
        Me.SplitContainer_Set.Panel1.Controls.Add(Me.TextBox_MinCD)
        Me.SplitContainer_Set.Panel1.Controls.Add(Me.TextBox_Height)
        Me.SplitContainer_Set.Panel1.Controls.Add(Me.Label_SortOption)
        Me.SplitContainer_Set.Panel1.Controls.Add(Me.Label_MinCD)
        Me.SplitContainer_Set.Panel1.Controls.Add(Me.TextBox_Fixed)
        Me.SplitContainer_Set.Panel1.Controls.Add(Me.Button_DPLoad)
        Me.SplitContainer_Set.Panel1.Controls.Add(Me.Label5)
        Me.SplitContainer_Set.Panel1.Controls.Add(Me.Button_DPSave)
        Me.SplitContainer_Set.Panel1.Controls.Add(Me.Label6)
        Me.SplitContainer_Set.Panel1.Controls.Add(Me.DGV_DPSet)
        Me.SplitContainer_Set.Panel1.Controls.Add(Me.Button_Start)
        '
        'SplitContainer_Set.Panel2
        '
        Me.SplitContainer_Set.Panel2.AutoScroll = True
        Me.SplitContainer_Set.Panel2.Controls.Add(Me.Button_Export)
        Me.SplitContainer_Set.Panel2.Controls.Add(Me.GroupBox_Filter)
        Me.SplitContainer_Set.Size = New System.Drawing.Size(295, 637)
        Me.SplitContainer_Set.SplitterDistance = 439
        Me.SplitContainer_Set.TabIndex = 17
        '
        'ComboBox_SortOption
        '
        Me.ComboBox_SortOption.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_SortOption.FormattingEnabled = True
        Me.ComboBox_SortOption.Location = New System.Drawing.Point(10, 377)
        Me.ComboBox_SortOption.Name = "ComboBox_SortOption"
        Me.ComboBox_SortOption.Size = New System.Drawing.Size(281, 20)
        Me.ComboBox_SortOption.TabIndex = 20
        '
        'GroupBox_density
        '
        Me.GroupBox_density.Controls.Add(Me.Label3)
        Me.GroupBox_density.Controls.Add(Me.Label2)
        Me.GroupBox_density.Controls.Add(Me.Label1)
        Me.GroupBox_density.Controls.Add(Me.TextBox_suctionT)
        Me.GroupBox_density.Controls.Add(Me.TextBox_Altitude)
        Me.GroupBox_density.Controls.Add(Me.TextBox_AirDensity)
        Me.GroupBox_density.Controls.Add(Me.RadioButton_Altitude)
        Me.GroupBox_density.Controls.Add(Me.RadioButton_StandardDensity)
        Me.GroupBox_density.Controls.Add(Me.RadioButton_SpecificDensity)
        Me.GroupBox_density.Font = New System.Drawing.Font("宋体", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.GroupBox_density.Location = New System.Drawing.Point(7, 165)
        Me.GroupBox_density.Name = "GroupBox_density"
        Me.GroupBox_density.Size = New System.Drawing.Size(284, 67)
        Me.GroupBox_density.TabIndex = 19
        Me.GroupBox_density.TabStop = False
        Me.GroupBox_density.Text = "空气密度影响"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(246, 49)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(16, 11)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "℃"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(195, 49)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(11, 11)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "m"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(224, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 11)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "kg/m³"
        '
        'TextBox_suctionT
        '
        Me.TextBox_suctionT.Enabled = False
        Me.TextBox_suctionT.Location = New System.Drawing.Point(209, 44)
        Me.TextBox_suctionT.Name = "TextBox_suctionT"
        Me.TextBox_suctionT.Size = New System.Drawing.Size(31, 20)
        Me.TextBox_suctionT.TabIndex = 1
        Me.TextBox_suctionT.Text = "20"
        Me.TextBox_suctionT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_Altitude
        '
        Me.TextBox_Altitude.Enabled = False
        Me.TextBox_Altitude.Location = New System.Drawing.Point(157, 44)
        Me.TextBox_Altitude.Name = "TextBox_Altitude"
        Me.TextBox_Altitude.Size = New System.Drawing.Size(32, 20)
        Me.TextBox_Altitude.TabIndex = 1
        Me.TextBox_Altitude.Text = "0"
        Me.TextBox_Altitude.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_AirDensity
        '
        Me.TextBox_AirDensity.Location = New System.Drawing.Point(157, 21)
        Me.TextBox_AirDensity.Name = "TextBox_AirDensity"
        Me.TextBox_AirDensity.Size = New System.Drawing.Size(61, 20)
        Me.TextBox_AirDensity.TabIndex = 1
        Me.TextBox_AirDensity.Text = "1.20"
        Me.TextBox_AirDensity.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'RadioButton_Altitude
        '
        Me.RadioButton_Altitude.AutoSize = True
        Me.RadioButton_Altitude.Location = New System.Drawing.Point(6, 45)
        Me.RadioButton_Altitude.Name = "RadioButton_Altitude"
        Me.RadioButton_Altitude.Size = New System.Drawing.Size(144, 15)
        Me.RadioButton_Altitude.TabIndex = 0
        Me.RadioButton_Altitude.Text = "根据海拔与进气温度计算"
        Me.RadioButton_Altitude.UseVisualStyleBackColor = True
        '
        'RadioButton_StandardDensity
        '
        Me.RadioButton_StandardDensity.AutoSize = True
        Me.RadioButton_StandardDensity.Checked = True
        Me.RadioButton_StandardDensity.Location = New System.Drawing.Point(6, 13)
        Me.RadioButton_StandardDensity.Name = "RadioButton_StandardDensity"
        Me.RadioButton_StandardDensity.Size = New System.Drawing.Size(89, 15)
        Me.RadioButton_StandardDensity.TabIndex = 0
        Me.RadioButton_StandardDensity.TabStop = True
        Me.RadioButton_StandardDensity.Text = "标准空气密度"
        Me.RadioButton_StandardDensity.UseVisualStyleBackColor = True
        '
        'RadioButton_SpecificDensity
        '
        Me.RadioButton_SpecificDensity.AutoSize = True
        Me.RadioButton_SpecificDensity.Location = New System.Drawing.Point(6, 29)
        Me.RadioButton_SpecificDensity.Name = "RadioButton_SpecificDensity"
        Me.RadioButton_SpecificDensity.Size = New System.Drawing.Size(89, 15)
        Me.RadioButton_SpecificDensity.TabIndex = 0
        Me.RadioButton_SpecificDensity.Text = "指定空气密度"
        Me.RadioButton_SpecificDensity.UseVisualStyleBackColor = True
        '
        'Label_SortOption
        '
        Me.Label_SortOption.AutoSize = True
        Me.Label_SortOption.Location = New System.Drawing.Point(10, 362)
        Me.Label_SortOption.Name = "Label_SortOption"
        Me.Label_SortOption.Size = New System.Drawing.Size(101, 12)
        Me.Label_SortOption.TabIndex = 12
        Me.Label_SortOption.Text = "计算结果排序选项"
        '
        'Button_Export
        '
        Me.Button_Export.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Export.Enabled = False
        Me.Button_Export.Location = New System.Drawing.Point(24, 152)
        Me.Button_Export.Name = "Button_Export"
        Me.Button_Export.Size = New System.Drawing.Size(242, 31)
        Me.Button_Export.TabIndex = 7
        Me.Button_Export.Text = "导出选型规格书"
        Me.Button_Export.UseVisualStyleBackColor = True
        '
        'Form_FanGrid
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(1107, 645)
        Me.ControlBox = False
        Me.Controls.Add(Me.SplitContainer_Set)
        Me.Controls.Add(Me.SplitContainer_All)
        Me.Name = "Form_FanGrid"
        Me.Text = "风机墙选型计算"
        Me.SplitContainer_All.Panel1.ResumeLayout(False)
        Me.SplitContainer_All.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer_All, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer_All.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel1.PerformLayout()
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.ResumeLayout(False)
        CType(Me.Chart_Airflow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart_Octave, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer4.Panel1.ResumeLayout(False)
        Me.SplitContainer4.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer4.ResumeLayout(False)
        CType(Me.Chart_Power, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart_Eff_S, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_Filter.ResumeLayout(False)
        Me.GroupBox_Filter.PerformLayout()
        CType(Me.DGV_DPSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer_Set.Panel1.ResumeLayout(False)
        Me.SplitContainer_Set.Panel1.PerformLayout()
        Me.SplitContainer_Set.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer_Set, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer_Set.ResumeLayout(False)
        Me.GroupBox_density.ResumeLayout(False)
        Me.GroupBox_density.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
