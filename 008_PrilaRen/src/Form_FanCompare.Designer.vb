<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_FanCompare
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
        Dim DataPoint2 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0R, 0R)
        Dim Legend2 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataPoint3 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0R, 0R)
        Dim Legend3 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series3 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataPoint1 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0R, 0R)
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Me.Button_OK = New System.Windows.Forms.Button()
        Me.TabControl_Performance = New System.Windows.Forms.TabControl()
        Me.TabPage_Curve = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RadioButton_EMF = New System.Windows.Forms.RadioButton()
        Me.RadioButton_PNG = New System.Windows.Forms.RadioButton()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.Chart_Power = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Chart_Eff = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Chart_AirFlow = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Button_SaveImg = New System.Windows.Forms.Button()
        Me.Button_SetBackColor = New System.Windows.Forms.Button()
        Me.GroupBox_Legend = New System.Windows.Forms.GroupBox()
        Me.RadioButton_None = New System.Windows.Forms.RadioButton()
        Me.RadioButton_InPic = New System.Windows.Forms.RadioButton()
        Me.RadioButton_Right = New System.Windows.Forms.RadioButton()
        Me.RadioButton_Left = New System.Windows.Forms.RadioButton()
        Me.RadioButton_Bottom = New System.Windows.Forms.RadioButton()
        Me.RadioButton_Top = New System.Windows.Forms.RadioButton()
        Me.CheckBox_MajorGrid = New System.Windows.Forms.CheckBox()
        Me.CheckBox_MinorGrid = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Power_EFFLengend = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Data = New System.Windows.Forms.CheckBox()
        Me.TabPage_TeastData = New System.Windows.Forms.TabPage()
        Me.TabControl_Drawing = New System.Windows.Forms.TabControl()
        Me.TabControl_Performance.SuspendLayout()
        Me.TabPage_Curve.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.Chart_Power, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart_Eff, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart_AirFlow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_Legend.SuspendLayout()
        Me.TabPage_TeastData.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button_OK
        '
        Me.Button_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_OK.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button_OK.Location = New System.Drawing.Point(866, 548)
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.Size = New System.Drawing.Size(108, 26)
        Me.Button_OK.TabIndex = 7
        Me.Button_OK.Text = "确定"
        Me.Button_OK.UseVisualStyleBackColor = True
        '
        'TabControl_Performance
        '
        Me.TabControl_Performance.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl_Performance.Controls.Add(Me.TabPage_Curve)
        Me.TabControl_Performance.Controls.Add(Me.TabPage_TeastData)
        Me.TabControl_Performance.Location = New System.Drawing.Point(10, 8)
        Me.TabControl_Performance.Name = "TabControl_Performance"
        Me.TabControl_Performance.SelectedIndex = 0
        Me.TabControl_Performance.Size = New System.Drawing.Size(964, 534)
        Me.TabControl_Performance.TabIndex = 8
        '
        'TabPage_Curve
        '
        Me.TabPage_Curve.Controls.Add(Me.GroupBox1)
        Me.TabPage_Curve.Controls.Add(Me.SplitContainer1)
        Me.TabPage_Curve.Controls.Add(Me.Button_SaveImg)
        Me.TabPage_Curve.Controls.Add(Me.Button_SetBackColor)
        Me.TabPage_Curve.Controls.Add(Me.GroupBox_Legend)
        Me.TabPage_Curve.Controls.Add(Me.CheckBox_MajorGrid)
        Me.TabPage_Curve.Controls.Add(Me.CheckBox_MinorGrid)
        Me.TabPage_Curve.Controls.Add(Me.CheckBox_Power_EFFLengend)
        Me.TabPage_Curve.Controls.Add(Me.CheckBox_Data)
        Me.TabPage_Curve.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Curve.Name = "TabPage_Curve"
        Me.TabPage_Curve.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Curve.Size = New System.Drawing.Size(956, 508)
        Me.TabPage_Curve.TabIndex = 0
        Me.TabPage_Curve.Text = "性能曲线图比较"
        Me.TabPage_Curve.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.RadioButton_EMF)
        Me.GroupBox1.Controls.Add(Me.RadioButton_PNG)
        Me.GroupBox1.Location = New System.Drawing.Point(805, 261)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(141, 44)
        Me.GroupBox1.TabIndex = 7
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
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(6, 6)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.BackColor = System.Drawing.Color.OldLace
        Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer2)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.BackColor = System.Drawing.Color.PowderBlue
        Me.SplitContainer1.Panel2.Controls.Add(Me.Chart_AirFlow)
        Me.SplitContainer1.Size = New System.Drawing.Size(793, 496)
        Me.SplitContainer1.SplitterDistance = 309
        Me.SplitContainer1.TabIndex = 5
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer2.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.BackColor = System.Drawing.Color.LightSkyBlue
        Me.SplitContainer2.Panel1.Controls.Add(Me.Chart_Power)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.BackColor = System.Drawing.Color.LightSkyBlue
        Me.SplitContainer2.Panel2.Controls.Add(Me.Chart_Eff)
        Me.SplitContainer2.Size = New System.Drawing.Size(303, 490)
        Me.SplitContainer2.SplitterDistance = 240
        Me.SplitContainer2.TabIndex = 0
        '
        'Chart_Power
        '
        Me.Chart_Power.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Legend2.Name = "Legend1"
        Me.Chart_Power.Legends.Add(Legend2)
        Me.Chart_Power.Location = New System.Drawing.Point(3, 3)
        Me.Chart_Power.Name = "Chart_Power"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline
        Series2.Legend = "Legend1"
        Series2.Name = "Series1"
        Series2.Points.Add(DataPoint2)
        Series2.XValueMember = "AirFlow"
        Series2.YValueMembers = "StaticPressure"
        Me.Chart_Power.Series.Add(Series2)
        Me.Chart_Power.Size = New System.Drawing.Size(297, 234)
        Me.Chart_Power.TabIndex = 0
        Me.Chart_Power.Text = "风量特性曲线"
        '
        'Chart_Eff
        '
        Me.Chart_Eff.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Legend3.Name = "Legend1"
        Me.Chart_Eff.Legends.Add(Legend3)
        Me.Chart_Eff.Location = New System.Drawing.Point(3, 3)
        Me.Chart_Eff.Name = "Chart_Eff"
        Series3.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline
        Series3.Legend = "Legend1"
        Series3.Name = "Series1"
        Series3.Points.Add(DataPoint3)
        Series3.XValueMember = "AirFlow"
        Series3.YValueMembers = "StaticPressure"
        Me.Chart_Eff.Series.Add(Series3)
        Me.Chart_Eff.Size = New System.Drawing.Size(297, 240)
        Me.Chart_Eff.TabIndex = 0
        Me.Chart_Eff.Text = "效率曲线"
        '
        'Chart_AirFlow
        '
        Me.Chart_AirFlow.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Legend1.Name = "Legend1"
        Me.Chart_AirFlow.Legends.Add(Legend1)
        Me.Chart_AirFlow.Location = New System.Drawing.Point(3, 3)
        Me.Chart_AirFlow.Name = "Chart_AirFlow"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline
        Series1.Legend = "Legend1"
        Series1.Name = "Series1"
        Series1.Points.Add(DataPoint1)
        Series1.XValueMember = "AirFlow"
        Series1.YValueMembers = "StaticPressure"
        Me.Chart_AirFlow.Series.Add(Series1)
        Me.Chart_AirFlow.Size = New System.Drawing.Size(474, 490)
        Me.Chart_AirFlow.TabIndex = 0
        Me.Chart_AirFlow.Text = "风量特性曲线"
        '
        'Button_SaveImg
        '
        Me.Button_SaveImg.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_SaveImg.Location = New System.Drawing.Point(805, 232)
        Me.Button_SaveImg.Name = "Button_SaveImg"
        Me.Button_SaveImg.Size = New System.Drawing.Size(141, 23)
        Me.Button_SaveImg.TabIndex = 3
        Me.Button_SaveImg.Text = "存为图像.."
        Me.Button_SaveImg.UseVisualStyleBackColor = True
        '
        'Button_SetBackColor
        '
        Me.Button_SetBackColor.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_SetBackColor.Location = New System.Drawing.Point(805, 203)
        Me.Button_SetBackColor.Name = "Button_SetBackColor"
        Me.Button_SetBackColor.Size = New System.Drawing.Size(141, 23)
        Me.Button_SetBackColor.TabIndex = 3
        Me.Button_SetBackColor.Text = "设置背景色"
        Me.Button_SetBackColor.UseVisualStyleBackColor = True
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
        Me.GroupBox_Legend.Location = New System.Drawing.Point(805, 107)
        Me.GroupBox_Legend.Name = "GroupBox_Legend"
        Me.GroupBox_Legend.Size = New System.Drawing.Size(146, 90)
        Me.GroupBox_Legend.TabIndex = 4
        Me.GroupBox_Legend.TabStop = False
        Me.GroupBox_Legend.Text = "图例位置"
        '
        'RadioButton_None
        '
        Me.RadioButton_None.AutoSize = True
        Me.RadioButton_None.Location = New System.Drawing.Point(75, 63)
        Me.RadioButton_None.Name = "RadioButton_None"
        Me.RadioButton_None.Size = New System.Drawing.Size(59, 16)
        Me.RadioButton_None.TabIndex = 0
        Me.RadioButton_None.Text = "不显示"
        Me.RadioButton_None.UseVisualStyleBackColor = True
        '
        'RadioButton_InPic
        '
        Me.RadioButton_InPic.AutoSize = True
        Me.RadioButton_InPic.Location = New System.Drawing.Point(10, 63)
        Me.RadioButton_InPic.Name = "RadioButton_InPic"
        Me.RadioButton_InPic.Size = New System.Drawing.Size(47, 16)
        Me.RadioButton_InPic.TabIndex = 0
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
        Me.RadioButton_Right.TabIndex = 0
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
        Me.RadioButton_Left.TabIndex = 0
        Me.RadioButton_Left.Text = "左边"
        Me.RadioButton_Left.UseVisualStyleBackColor = True
        '
        'RadioButton_Bottom
        '
        Me.RadioButton_Bottom.AutoSize = True
        Me.RadioButton_Bottom.Location = New System.Drawing.Point(75, 19)
        Me.RadioButton_Bottom.Name = "RadioButton_Bottom"
        Me.RadioButton_Bottom.Size = New System.Drawing.Size(47, 16)
        Me.RadioButton_Bottom.TabIndex = 0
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
        'CheckBox_MajorGrid
        '
        Me.CheckBox_MajorGrid.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox_MajorGrid.Location = New System.Drawing.Point(805, 16)
        Me.CheckBox_MajorGrid.Name = "CheckBox_MajorGrid"
        Me.CheckBox_MajorGrid.Size = New System.Drawing.Size(108, 16)
        Me.CheckBox_MajorGrid.TabIndex = 2
        Me.CheckBox_MajorGrid.Text = "显示主要网格线"
        Me.CheckBox_MajorGrid.UseVisualStyleBackColor = True
        '
        'CheckBox_MinorGrid
        '
        Me.CheckBox_MinorGrid.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox_MinorGrid.Location = New System.Drawing.Point(805, 38)
        Me.CheckBox_MinorGrid.Name = "CheckBox_MinorGrid"
        Me.CheckBox_MinorGrid.Size = New System.Drawing.Size(108, 16)
        Me.CheckBox_MinorGrid.TabIndex = 2
        Me.CheckBox_MinorGrid.Text = "显示次要网格线"
        Me.CheckBox_MinorGrid.UseVisualStyleBackColor = True
        '
        'CheckBox_Power_EFFLengend
        '
        Me.CheckBox_Power_EFFLengend.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox_Power_EFFLengend.Location = New System.Drawing.Point(805, 82)
        Me.CheckBox_Power_EFFLengend.Name = "CheckBox_Power_EFFLengend"
        Me.CheckBox_Power_EFFLengend.Size = New System.Drawing.Size(126, 16)
        Me.CheckBox_Power_EFFLengend.TabIndex = 2
        Me.CheckBox_Power_EFFLengend.Text = "显示功率/效率图例"
        Me.CheckBox_Power_EFFLengend.UseVisualStyleBackColor = True
        '
        'CheckBox_Data
        '
        Me.CheckBox_Data.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox_Data.Location = New System.Drawing.Point(805, 60)
        Me.CheckBox_Data.Name = "CheckBox_Data"
        Me.CheckBox_Data.Size = New System.Drawing.Size(96, 16)
        Me.CheckBox_Data.TabIndex = 2
        Me.CheckBox_Data.Text = "显示数据点值"
        Me.CheckBox_Data.UseVisualStyleBackColor = True
        '
        'TabPage_TeastData
        '
        Me.TabPage_TeastData.Controls.Add(Me.TabControl_Drawing)
        Me.TabPage_TeastData.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_TeastData.Name = "TabPage_TeastData"
        Me.TabPage_TeastData.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_TeastData.Size = New System.Drawing.Size(956, 508)
        Me.TabPage_TeastData.TabIndex = 1
        Me.TabPage_TeastData.Text = "外形尺寸图比较"
        Me.TabPage_TeastData.UseVisualStyleBackColor = True
        '
        'TabControl_Drawing
        '
        Me.TabControl_Drawing.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl_Drawing.Location = New System.Drawing.Point(6, 6)
        Me.TabControl_Drawing.Name = "TabControl_Drawing"
        Me.TabControl_Drawing.SelectedIndex = 0
        Me.TabControl_Drawing.Size = New System.Drawing.Size(947, 496)
        Me.TabControl_Drawing.TabIndex = 0
        '
        'Form_FanCompare
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 582)
        Me.Controls.Add(Me.Button_OK)
        Me.Controls.Add(Me.TabControl_Performance)
        Me.Name = "Form_FanCompare"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "产品比较"
        Me.TabControl_Performance.ResumeLayout(False)
        Me.TabPage_Curve.ResumeLayout(False)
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
        CType(Me.Chart_Power, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart_Eff, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart_AirFlow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_Legend.ResumeLayout(False)
        Me.GroupBox_Legend.PerformLayout()
        Me.TabPage_TeastData.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button_OK As System.Windows.Forms.Button
    Friend WithEvents TabControl_Performance As System.Windows.Forms.TabControl
    Friend WithEvents TabPage_Curve As System.Windows.Forms.TabPage
    Friend WithEvents Button_SaveImg As System.Windows.Forms.Button
    Friend WithEvents Button_SetBackColor As System.Windows.Forms.Button
    Friend WithEvents Chart_Power As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents GroupBox_Legend As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton_None As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_InPic As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_Right As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_Left As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_Bottom As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_Top As System.Windows.Forms.RadioButton
    Friend WithEvents Chart_AirFlow As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Chart_Eff As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents CheckBox_MajorGrid As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_MinorGrid As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Power_EFFLengend As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Data As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage_TeastData As System.Windows.Forms.TabPage
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents TabControl_Drawing As System.Windows.Forms.TabControl
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton_EMF As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_PNG As System.Windows.Forms.RadioButton
End Class
