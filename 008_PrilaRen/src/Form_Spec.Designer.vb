<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Spec
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend2 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea3 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend3 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series3 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Spec))
        Me.Label_Type = New System.Windows.Forms.Label()
        Me.PictureBox_Photo = New System.Windows.Forms.PictureBox()
        Me.Chart_AirFlow = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Chart_Power = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Chart_Eff = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.Button_Close = New System.Windows.Forms.Button()
        Me.RichTextBox_Basic = New System.Windows.Forms.RichTextBox()
        Me.RichTextBox_Struct = New System.Windows.Forms.RichTextBox()
        Me.RichTextBox_electric = New System.Windows.Forms.RichTextBox()
        Me.Label_Airflow = New System.Windows.Forms.Label()
        Me.Label_Power = New System.Windows.Forms.Label()
        Me.Label_Eff = New System.Windows.Forms.Label()
        Me.Label_BaseFeature = New System.Windows.Forms.Label()
        Me.Label_Struct = New System.Windows.Forms.Label()
        Me.Label_Electric = New System.Windows.Forms.Label()
        Me.SplitContainer_Detail = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer_Chart = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer_Curve = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer_Curve2 = New System.Windows.Forms.SplitContainer()
        Me.TabControl_Pic = New System.Windows.Forms.TabControl()
        Me.TabPage_Drawing = New System.Windows.Forms.TabPage()
        Me.PictureBox_Drawing = New System.Windows.Forms.PictureBox()
        Me.ComboBox_DocSelect = New System.Windows.Forms.ComboBox()
        Me.Label_SelectDocType = New System.Windows.Forms.Label()
        Me.Button_ExportDoc = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.StatusText = New System.Windows.Forms.ToolStripStatusLabel()
        Me.CheckBox_AutoOpenFile = New System.Windows.Forms.CheckBox()
        Me.Button_OpenPath = New System.Windows.Forms.Button()
        Me.Label_KFactor = New System.Windows.Forms.Label()
        CType(Me.PictureBox_Photo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart_AirFlow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart_Power, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart_Eff, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer_Detail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer_Detail.Panel1.SuspendLayout()
        Me.SplitContainer_Detail.Panel2.SuspendLayout()
        Me.SplitContainer_Detail.SuspendLayout()
        CType(Me.SplitContainer_Chart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer_Chart.Panel1.SuspendLayout()
        Me.SplitContainer_Chart.Panel2.SuspendLayout()
        Me.SplitContainer_Chart.SuspendLayout()
        CType(Me.SplitContainer_Curve, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer_Curve.Panel1.SuspendLayout()
        Me.SplitContainer_Curve.Panel2.SuspendLayout()
        Me.SplitContainer_Curve.SuspendLayout()
        CType(Me.SplitContainer_Curve2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer_Curve2.Panel1.SuspendLayout()
        Me.SplitContainer_Curve2.Panel2.SuspendLayout()
        Me.SplitContainer_Curve2.SuspendLayout()
        Me.TabControl_Pic.SuspendLayout()
        Me.TabPage_Drawing.SuspendLayout()
        CType(Me.PictureBox_Drawing, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label_Type
        '
        Me.Label_Type.AutoSize = True
        Me.Label_Type.BackColor = System.Drawing.Color.Transparent
        Me.Label_Type.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_Type.Location = New System.Drawing.Point(15, 9)
        Me.Label_Type.Name = "Label_Type"
        Me.Label_Type.Size = New System.Drawing.Size(206, 14)
        Me.Label_Type.TabIndex = 0
        Me.Label_Type.Text = "EC后倾离心风机 φ250mm系列"
        '
        'PictureBox_Photo
        '
        Me.PictureBox_Photo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_Photo.Location = New System.Drawing.Point(3, 11)
        Me.PictureBox_Photo.Name = "PictureBox_Photo"
        Me.PictureBox_Photo.Size = New System.Drawing.Size(201, 180)
        Me.PictureBox_Photo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox_Photo.TabIndex = 1
        Me.PictureBox_Photo.TabStop = False
        '
        'Chart_AirFlow
        '
        Me.Chart_AirFlow.Anchor = CType(((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        ChartArea1.Name = "ChartArea1"
        Me.Chart_AirFlow.ChartAreas.Add(ChartArea1)
        Legend1.Name = "Legend1"
        Me.Chart_AirFlow.Legends.Add(Legend1)
        Me.Chart_AirFlow.Location = New System.Drawing.Point(3, 18)
        Me.Chart_AirFlow.Name = "Chart_AirFlow"
        Series1.ChartArea = "ChartArea1"
        Series1.Legend = "Legend1"
        Series1.Name = "Series1"
        Me.Chart_AirFlow.Series.Add(Series1)
        Me.Chart_AirFlow.Size = New System.Drawing.Size(416, 232)
        Me.Chart_AirFlow.TabIndex = 2
        Me.Chart_AirFlow.Text = "Chart1"
        '
        'Chart_Power
        '
        Me.Chart_Power.Anchor = CType(((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        ChartArea2.Name = "ChartArea1"
        Me.Chart_Power.ChartAreas.Add(ChartArea2)
        Legend2.Name = "Legend1"
        Me.Chart_Power.Legends.Add(Legend2)
        Me.Chart_Power.Location = New System.Drawing.Point(6, 15)
        Me.Chart_Power.Name = "Chart_Power"
        Series2.ChartArea = "ChartArea1"
        Series2.Legend = "Legend1"
        Series2.Name = "Series1"
        Me.Chart_Power.Series.Add(Series2)
        Me.Chart_Power.Size = New System.Drawing.Size(200, 150)
        Me.Chart_Power.TabIndex = 2
        Me.Chart_Power.Text = "Chart1"
        '
        'Chart_Eff
        '
        Me.Chart_Eff.Anchor = CType(((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        ChartArea3.Name = "ChartArea1"
        Me.Chart_Eff.ChartAreas.Add(ChartArea3)
        Legend3.Name = "Legend1"
        Me.Chart_Eff.Legends.Add(Legend3)
        Me.Chart_Eff.Location = New System.Drawing.Point(3, 15)
        Me.Chart_Eff.Name = "Chart_Eff"
        Series3.ChartArea = "ChartArea1"
        Series3.Legend = "Legend1"
        Series3.Name = "Series1"
        Me.Chart_Eff.Series.Add(Series3)
        Me.Chart_Eff.Size = New System.Drawing.Size(200, 150)
        Me.Chart_Eff.TabIndex = 2
        Me.Chart_Eff.Text = "Chart1"
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'Button_Close
        '
        Me.Button_Close.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Close.Location = New System.Drawing.Point(870, 698)
        Me.Button_Close.Name = "Button_Close"
        Me.Button_Close.Size = New System.Drawing.Size(109, 21)
        Me.Button_Close.TabIndex = 8
        Me.Button_Close.Text = "关闭"
        Me.Button_Close.UseVisualStyleBackColor = True
        '
        'RichTextBox_Basic
        '
        Me.RichTextBox_Basic.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_Basic.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox_Basic.ForeColor = System.Drawing.Color.Black
        Me.RichTextBox_Basic.Location = New System.Drawing.Point(210, 28)
        Me.RichTextBox_Basic.Name = "RichTextBox_Basic"
        Me.RichTextBox_Basic.Size = New System.Drawing.Size(240, 163)
        Me.RichTextBox_Basic.TabIndex = 10
        Me.RichTextBox_Basic.Text = "基本特征"
        '
        'RichTextBox_Struct
        '
        Me.RichTextBox_Struct.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_Struct.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox_Struct.ForeColor = System.Drawing.Color.Black
        Me.RichTextBox_Struct.Location = New System.Drawing.Point(464, 28)
        Me.RichTextBox_Struct.Name = "RichTextBox_Struct"
        Me.RichTextBox_Struct.Size = New System.Drawing.Size(240, 163)
        Me.RichTextBox_Struct.TabIndex = 10
        Me.RichTextBox_Struct.Text = "结构特征"
        '
        'RichTextBox_electric
        '
        Me.RichTextBox_electric.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_electric.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox_electric.ForeColor = System.Drawing.Color.Black
        Me.RichTextBox_electric.Location = New System.Drawing.Point(718, 28)
        Me.RichTextBox_electric.Name = "RichTextBox_electric"
        Me.RichTextBox_electric.Size = New System.Drawing.Size(240, 163)
        Me.RichTextBox_electric.TabIndex = 10
        Me.RichTextBox_electric.Text = "电气参数"
        '
        'Label_Airflow
        '
        Me.Label_Airflow.AutoSize = True
        Me.Label_Airflow.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_Airflow.ForeColor = System.Drawing.Color.Fuchsia
        Me.Label_Airflow.Location = New System.Drawing.Point(5, 3)
        Me.Label_Airflow.Name = "Label_Airflow"
        Me.Label_Airflow.Size = New System.Drawing.Size(83, 12)
        Me.Label_Airflow.TabIndex = 11
        Me.Label_Airflow.Text = "风量特性曲线"
        '
        'Label_Power
        '
        Me.Label_Power.AutoSize = True
        Me.Label_Power.Font = New System.Drawing.Font("宋体", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_Power.ForeColor = System.Drawing.Color.Fuchsia
        Me.Label_Power.Location = New System.Drawing.Point(5, 3)
        Me.Label_Power.Name = "Label_Power"
        Me.Label_Power.Size = New System.Drawing.Size(65, 9)
        Me.Label_Power.TabIndex = 11
        Me.Label_Power.Text = "输入功率曲线"
        '
        'Label_Eff
        '
        Me.Label_Eff.AutoSize = True
        Me.Label_Eff.Font = New System.Drawing.Font("宋体", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_Eff.ForeColor = System.Drawing.Color.Fuchsia
        Me.Label_Eff.Location = New System.Drawing.Point(4, 3)
        Me.Label_Eff.Name = "Label_Eff"
        Me.Label_Eff.Size = New System.Drawing.Size(65, 9)
        Me.Label_Eff.TabIndex = 11
        Me.Label_Eff.Text = "全压效率曲线"
        '
        'Label_BaseFeature
        '
        Me.Label_BaseFeature.AutoSize = True
        Me.Label_BaseFeature.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_BaseFeature.ForeColor = System.Drawing.Color.Blue
        Me.Label_BaseFeature.Location = New System.Drawing.Point(210, 13)
        Me.Label_BaseFeature.Name = "Label_BaseFeature"
        Me.Label_BaseFeature.Size = New System.Drawing.Size(57, 12)
        Me.Label_BaseFeature.TabIndex = 12
        Me.Label_BaseFeature.Text = "基本特征"
        '
        'Label_Struct
        '
        Me.Label_Struct.AutoSize = True
        Me.Label_Struct.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_Struct.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label_Struct.Location = New System.Drawing.Point(462, 13)
        Me.Label_Struct.Name = "Label_Struct"
        Me.Label_Struct.Size = New System.Drawing.Size(83, 12)
        Me.Label_Struct.TabIndex = 12
        Me.Label_Struct.Text = "结构组件特征"
        '
        'Label_Electric
        '
        Me.Label_Electric.AutoSize = True
        Me.Label_Electric.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_Electric.ForeColor = System.Drawing.Color.DeepPink
        Me.Label_Electric.Location = New System.Drawing.Point(716, 13)
        Me.Label_Electric.Name = "Label_Electric"
        Me.Label_Electric.Size = New System.Drawing.Size(57, 12)
        Me.Label_Electric.TabIndex = 12
        Me.Label_Electric.Text = "电气参数"
        '
        'SplitContainer_Detail
        '
        Me.SplitContainer_Detail.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer_Detail.BackColor = System.Drawing.Color.Transparent
        Me.SplitContainer_Detail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer_Detail.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer_Detail.IsSplitterFixed = True
        Me.SplitContainer_Detail.Location = New System.Drawing.Point(3, 34)
        Me.SplitContainer_Detail.Name = "SplitContainer_Detail"
        Me.SplitContainer_Detail.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer_Detail.Panel1
        '
        Me.SplitContainer_Detail.Panel1.AutoScroll = True
        Me.SplitContainer_Detail.Panel1.Controls.Add(Me.PictureBox_Photo)
        Me.SplitContainer_Detail.Panel1.Controls.Add(Me.RichTextBox_Struct)
        Me.SplitContainer_Detail.Panel1.Controls.Add(Me.RichTextBox_Basic)
        Me.SplitContainer_Detail.Panel1.Controls.Add(Me.RichTextBox_electric)
        Me.SplitContainer_Detail.Panel1.Controls.Add(Me.Label_Electric)
        Me.SplitContainer_Detail.Panel1.Controls.Add(Me.Label_BaseFeature)
        Me.SplitContainer_Detail.Panel1.Controls.Add(Me.Label_Struct)
        '
        'SplitContainer_Detail.Panel2
        '
        Me.SplitContainer_Detail.Panel2.Controls.Add(Me.SplitContainer_Chart)
        Me.SplitContainer_Detail.Size = New System.Drawing.Size(977, 643)
        Me.SplitContainer_Detail.SplitterDistance = 210
        Me.SplitContainer_Detail.TabIndex = 15
        '
        'SplitContainer_Chart
        '
        Me.SplitContainer_Chart.BackColor = System.Drawing.Color.Transparent
        Me.SplitContainer_Chart.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer_Chart.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer_Chart.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer_Chart.IsSplitterFixed = True
        Me.SplitContainer_Chart.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer_Chart.Name = "SplitContainer_Chart"
        '
        'SplitContainer_Chart.Panel1
        '
        Me.SplitContainer_Chart.Panel1.Controls.Add(Me.SplitContainer_Curve)
        '
        'SplitContainer_Chart.Panel2
        '
        Me.SplitContainer_Chart.Panel2.Controls.Add(Me.TabControl_Pic)
        Me.SplitContainer_Chart.Size = New System.Drawing.Size(977, 429)
        Me.SplitContainer_Chart.SplitterDistance = 425
        Me.SplitContainer_Chart.TabIndex = 0
        '
        'SplitContainer_Curve
        '
        Me.SplitContainer_Curve.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer_Curve.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer_Curve.IsSplitterFixed = True
        Me.SplitContainer_Curve.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer_Curve.Name = "SplitContainer_Curve"
        Me.SplitContainer_Curve.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer_Curve.Panel1
        '
        Me.SplitContainer_Curve.Panel1.Controls.Add(Me.Chart_AirFlow)
        Me.SplitContainer_Curve.Panel1.Controls.Add(Me.Label_Airflow)
        '
        'SplitContainer_Curve.Panel2
        '
        Me.SplitContainer_Curve.Panel2.Controls.Add(Me.SplitContainer_Curve2)
        Me.SplitContainer_Curve.Size = New System.Drawing.Size(425, 429)
        Me.SplitContainer_Curve.SplitterDistance = 256
        Me.SplitContainer_Curve.TabIndex = 0
        '
        'SplitContainer_Curve2
        '
        Me.SplitContainer_Curve2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer_Curve2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer_Curve2.IsSplitterFixed = True
        Me.SplitContainer_Curve2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer_Curve2.Name = "SplitContainer_Curve2"
        '
        'SplitContainer_Curve2.Panel1
        '
        Me.SplitContainer_Curve2.Panel1.Controls.Add(Me.Label_Power)
        Me.SplitContainer_Curve2.Panel1.Controls.Add(Me.Chart_Power)
        '
        'SplitContainer_Curve2.Panel2
        '
        Me.SplitContainer_Curve2.Panel2.Controls.Add(Me.Label_Eff)
        Me.SplitContainer_Curve2.Panel2.Controls.Add(Me.Chart_Eff)
        Me.SplitContainer_Curve2.Size = New System.Drawing.Size(425, 169)
        Me.SplitContainer_Curve2.SplitterDistance = 212
        Me.SplitContainer_Curve2.TabIndex = 0
        '
        'TabControl_Pic
        '
        Me.TabControl_Pic.Controls.Add(Me.TabPage_Drawing)
        Me.TabControl_Pic.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl_Pic.Location = New System.Drawing.Point(0, 0)
        Me.TabControl_Pic.Name = "TabControl_Pic"
        Me.TabControl_Pic.SelectedIndex = 0
        Me.TabControl_Pic.Size = New System.Drawing.Size(546, 427)
        Me.TabControl_Pic.TabIndex = 12
        '
        'TabPage_Drawing
        '
        Me.TabPage_Drawing.Controls.Add(Me.Label_KFactor)
        Me.TabPage_Drawing.Controls.Add(Me.PictureBox_Drawing)
        Me.TabPage_Drawing.ForeColor = System.Drawing.SystemColors.InfoText
        Me.TabPage_Drawing.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Drawing.Name = "TabPage_Drawing"
        Me.TabPage_Drawing.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Drawing.Size = New System.Drawing.Size(538, 401)
        Me.TabPage_Drawing.TabIndex = 0
        Me.TabPage_Drawing.Text = "外形尺寸图"
        Me.TabPage_Drawing.UseVisualStyleBackColor = True
        '
        'PictureBox_Drawing
        '
        Me.PictureBox_Drawing.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_Drawing.Location = New System.Drawing.Point(6, 3)
        Me.PictureBox_Drawing.Name = "PictureBox_Drawing"
        Me.PictureBox_Drawing.Size = New System.Drawing.Size(529, 417)
        Me.PictureBox_Drawing.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox_Drawing.TabIndex = 5
        Me.PictureBox_Drawing.TabStop = False
        '
        'ComboBox_DocSelect
        '
        Me.ComboBox_DocSelect.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ComboBox_DocSelect.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_DocSelect.FormattingEnabled = True
        Me.ComboBox_DocSelect.Location = New System.Drawing.Point(9, 698)
        Me.ComboBox_DocSelect.Name = "ComboBox_DocSelect"
        Me.ComboBox_DocSelect.Size = New System.Drawing.Size(225, 20)
        Me.ComboBox_DocSelect.TabIndex = 17
        '
        'Label_SelectDocType
        '
        Me.Label_SelectDocType.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_SelectDocType.AutoSize = True
        Me.Label_SelectDocType.Location = New System.Drawing.Point(9, 683)
        Me.Label_SelectDocType.Name = "Label_SelectDocType"
        Me.Label_SelectDocType.Size = New System.Drawing.Size(137, 12)
        Me.Label_SelectDocType.TabIndex = 16
        Me.Label_SelectDocType.Text = "选择输出文档类型(PDF):"
        Me.Label_SelectDocType.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button_ExportDoc
        '
        Me.Button_ExportDoc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_ExportDoc.Location = New System.Drawing.Point(240, 698)
        Me.Button_ExportDoc.Name = "Button_ExportDoc"
        Me.Button_ExportDoc.Size = New System.Drawing.Size(152, 21)
        Me.Button_ExportDoc.TabIndex = 18
        Me.Button_ExportDoc.Text = "导出"
        Me.Button_ExportDoc.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusText})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 721)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(984, 22)
        Me.StatusStrip1.TabIndex = 20
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'StatusText
        '
        Me.StatusText.BackColor = System.Drawing.SystemColors.Control
        Me.StatusText.ForeColor = System.Drawing.Color.Blue
        Me.StatusText.Name = "StatusText"
        Me.StatusText.Size = New System.Drawing.Size(44, 17)
        Me.StatusText.Text = "Ready"
        '
        'CheckBox_AutoOpenFile
        '
        Me.CheckBox_AutoOpenFile.AutoSize = True
        Me.CheckBox_AutoOpenFile.Location = New System.Drawing.Point(240, 682)
        Me.CheckBox_AutoOpenFile.Name = "CheckBox_AutoOpenFile"
        Me.CheckBox_AutoOpenFile.Size = New System.Drawing.Size(120, 16)
        Me.CheckBox_AutoOpenFile.TabIndex = 21
        Me.CheckBox_AutoOpenFile.Text = "自动打开导出文档"
        Me.CheckBox_AutoOpenFile.UseVisualStyleBackColor = True
        '
        'Button_OpenPath
        '
        Me.Button_OpenPath.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_OpenPath.Location = New System.Drawing.Point(398, 698)
        Me.Button_OpenPath.Name = "Button_OpenPath"
        Me.Button_OpenPath.Size = New System.Drawing.Size(152, 21)
        Me.Button_OpenPath.TabIndex = 18
        Me.Button_OpenPath.Text = "打开导出文件夹"
        Me.Button_OpenPath.UseVisualStyleBackColor = True
        '
        'Label_KFactor
        '
        Me.Label_KFactor.AutoSize = True
        Me.Label_KFactor.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_KFactor.Location = New System.Drawing.Point(18, 371)
        Me.Label_KFactor.Name = "Label_KFactor"
        Me.Label_KFactor.Size = New System.Drawing.Size(23, 14)
        Me.Label_KFactor.TabIndex = 6
        Me.Label_KFactor.Text = "K="
        '
        'Form_Spec
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ClientSize = New System.Drawing.Size(984, 743)
        Me.Controls.Add(Me.CheckBox_AutoOpenFile)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Button_OpenPath)
        Me.Controls.Add(Me.Button_ExportDoc)
        Me.Controls.Add(Me.ComboBox_DocSelect)
        Me.Controls.Add(Me.Label_SelectDocType)
        Me.Controls.Add(Me.SplitContainer_Detail)
        Me.Controls.Add(Me.Button_Close)
        Me.Controls.Add(Me.Label_Type)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_Spec"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form1"
        CType(Me.PictureBox_Photo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart_AirFlow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart_Power, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart_Eff, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer_Detail.Panel1.ResumeLayout(False)
        Me.SplitContainer_Detail.Panel1.PerformLayout()
        Me.SplitContainer_Detail.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer_Detail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer_Detail.ResumeLayout(False)
        Me.SplitContainer_Chart.Panel1.ResumeLayout(False)
        Me.SplitContainer_Chart.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer_Chart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer_Chart.ResumeLayout(False)
        Me.SplitContainer_Curve.Panel1.ResumeLayout(False)
        Me.SplitContainer_Curve.Panel1.PerformLayout()
        Me.SplitContainer_Curve.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer_Curve, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer_Curve.ResumeLayout(False)
        Me.SplitContainer_Curve2.Panel1.ResumeLayout(False)
        Me.SplitContainer_Curve2.Panel1.PerformLayout()
        Me.SplitContainer_Curve2.Panel2.ResumeLayout(False)
        Me.SplitContainer_Curve2.Panel2.PerformLayout()
        CType(Me.SplitContainer_Curve2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer_Curve2.ResumeLayout(False)
        Me.TabControl_Pic.ResumeLayout(False)
        Me.TabPage_Drawing.ResumeLayout(False)
        Me.TabPage_Drawing.PerformLayout()
        CType(Me.PictureBox_Drawing, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label_Type As System.Windows.Forms.Label
    Friend WithEvents PictureBox_Photo As System.Windows.Forms.PictureBox
    Friend WithEvents Chart_AirFlow As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Chart_Power As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Chart_Eff As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents Button_Close As System.Windows.Forms.Button
    Friend WithEvents RichTextBox_Basic As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox_electric As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox_Struct As System.Windows.Forms.RichTextBox
    Friend WithEvents Label_Airflow As System.Windows.Forms.Label
    Friend WithEvents Label_Eff As System.Windows.Forms.Label
    Friend WithEvents Label_Power As System.Windows.Forms.Label
    Friend WithEvents Label_Electric As System.Windows.Forms.Label
    Friend WithEvents Label_Struct As System.Windows.Forms.Label
    Friend WithEvents Label_BaseFeature As System.Windows.Forms.Label
    Friend WithEvents SplitContainer_Detail As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer_Curve As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer_Curve2 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer_Chart As System.Windows.Forms.SplitContainer
    Friend WithEvents TabControl_Pic As System.Windows.Forms.TabControl
    Friend WithEvents TabPage_Drawing As System.Windows.Forms.TabPage
    Friend WithEvents PictureBox_Drawing As System.Windows.Forms.PictureBox
    Friend WithEvents Button_ExportDoc As System.Windows.Forms.Button
    Friend WithEvents ComboBox_DocSelect As System.Windows.Forms.ComboBox
    Friend WithEvents Label_SelectDocType As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusText As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents CheckBox_AutoOpenFile As System.Windows.Forms.CheckBox
    Friend WithEvents Button_OpenPath As System.Windows.Forms.Button
    Friend WithEvents Label_KFactor As System.Windows.Forms.Label
End Class
