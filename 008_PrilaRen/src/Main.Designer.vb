Partial Class Main
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        Me.Label_Voltage = New System.Windows.Forms.Label
        Me.ComboBox_Frequency = New System.Windows.Forms.ComboBox
        Me.ComboBox_Pole = New System.Windows.Forms.ComboBox
        Me.ComboBox_Voltage = New System.Windows.Forms.ComboBox
        Me.ComboBox_supply = New System.Windows.Forms.ComboBox
        Me.Label_Frequency = New System.Windows.Forms.Label
        Me.Label_Pole = New System.Windows.Forms.Label
        Me.Label_Supply = New System.Windows.Forms.Label
        Me.ComboBox_MotorType = New System.Windows.Forms.ComboBox
        Me.ComboBox_FanType = New System.Windows.Forms.ComboBox
        Me.Label_FanType = New System.Windows.Forms.Label
        Me.Label_MotorType = New System.Windows.Forms.Label
        Me.CheckBox_Size = New System.Windows.Forms.CheckBox
        Me.TextBox_MaxSize = New System.Windows.Forms.TextBox
        Me.TextBox_MinSize = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.ComboBox_Insulation = New System.Windows.Forms.ComboBox
        Me.ComboBox_ProtectionLevel = New System.Windows.Forms.ComboBox
        Me.Label_Insulation = New System.Windows.Forms.Label
        Me.Label_Protection = New System.Windows.Forms.Label
        Me.NumericUpDown_ToleranceDown = New System.Windows.Forms.NumericUpDown
        Me.NumericUpDown_ToleranceUp = New System.Windows.Forms.NumericUpDown
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label_tolerance = New System.Windows.Forms.Label
        Me.Label_Airflow = New System.Windows.Forms.Label
        Me.CheckBox_AirFlow = New System.Windows.Forms.CheckBox
        Me.TextBox_Pressure = New System.Windows.Forms.TextBox
        Me.TextBox_AirFlow = New System.Windows.Forms.TextBox
        Me.Button_Query = New System.Windows.Forms.Button
        Me.ComboBox_control = New System.Windows.Forms.ComboBox
        Me.Label_Controller = New System.Windows.Forms.Label
        Me.ListView_result = New System.Windows.Forms.ListView
        Me.Button_Curve = New System.Windows.Forms.Button
        Me.Button_Photo = New System.Windows.Forms.Button
        Me.Button_Drawing = New System.Windows.Forms.Button
        Me.Button_Detail = New System.Windows.Forms.Button
        Me.TabControl_Condition = New System.Windows.Forms.TabControl
        Me.TabPage_Base = New System.Windows.Forms.TabPage
        Me.ComboBox_Housing = New System.Windows.Forms.ComboBox
        Me.ComboBox_Direction_Inlet = New System.Windows.Forms.ComboBox
        Me.Label_Housing = New System.Windows.Forms.Label
        Me.ComboBox_Application = New System.Windows.Forms.ComboBox
        Me.Label_Direction_Inlet = New System.Windows.Forms.Label
        Me.Label_Application = New System.Windows.Forms.Label
        Me.TabPage_Electric = New System.Windows.Forms.TabPage
        Me.TabPage_Work = New System.Windows.Forms.TabPage
        Me.GroupBox_density = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.TextBox_suctionT = New System.Windows.Forms.TextBox
        Me.TextBox_Altitude = New System.Windows.Forms.TextBox
        Me.TextBox_AirDensity = New System.Windows.Forms.TextBox
        Me.RadioButton_Altitude = New System.Windows.Forms.RadioButton
        Me.RadioButton_StandardDensity = New System.Windows.Forms.RadioButton
        Me.RadioButton_AirDensity = New System.Windows.Forms.RadioButton
        Me.GroupBox_Pressure = New System.Windows.Forms.GroupBox
        Me.RadioButton_Total = New System.Windows.Forms.RadioButton
        Me.RadioButton_Static = New System.Windows.Forms.RadioButton
        Me.ComboBox_PressureUnit = New System.Windows.Forms.ComboBox
        Me.ComboBox_AirflowUnit = New System.Windows.Forms.ComboBox
        Me.TabPage_other = New System.Windows.Forms.TabPage
        Me.GroupBox_ErPLevel = New System.Windows.Forms.GroupBox
        Me.RadioButton_ErP2020 = New System.Windows.Forms.RadioButton
        Me.RadioButton_ErPNA = New System.Windows.Forms.RadioButton
        Me.RadioButton_ErP2015 = New System.Windows.Forms.RadioButton
        Me.Label17 = New System.Windows.Forms.Label
        Me.TextBox_MaxSpeed = New System.Windows.Forms.TextBox
        Me.CheckBox_Noise = New System.Windows.Forms.CheckBox
        Me.TextBox_Noise = New System.Windows.Forms.TextBox
        Me.CheckBox_MaxSpeed = New System.Windows.Forms.CheckBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.NumericUpDown_MaxTemp = New System.Windows.Forms.NumericUpDown
        Me.Label6 = New System.Windows.Forms.Label
        Me.CheckBox_Temperature = New System.Windows.Forms.CheckBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.NumericUpDown_MinTemp = New System.Windows.Forms.NumericUpDown
        Me.TabPage_Compare = New System.Windows.Forms.TabPage
        Me.Label_Compare = New System.Windows.Forms.Label
        Me.Button_ClearList = New System.Windows.Forms.Button
        Me.Button_Compare = New System.Windows.Forms.Button
        Me.ListView_CompareSelect = New System.Windows.Forms.ListView
        Me.Label_ResultInfo = New System.Windows.Forms.Label
        Me.PictureBox_logo = New System.Windows.Forms.PictureBox
        Me.ContextMenuStrip_ListViewResult = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem_Add = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem_Edit = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem_Del = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem_ViewMemo = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem_Compare = New System.Windows.Forms.ToolStripMenuItem
        Me.Button_NameSearch = New System.Windows.Forms.Button
        Me.TextBox_ProductName = New System.Windows.Forms.TextBox
        Me.PictureBox_Product1 = New System.Windows.Forms.PictureBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Timer_ProductShow = New System.Windows.Forms.Timer(Me.components)
        Me.PictureBox_Product2 = New System.Windows.Forms.PictureBox
        Me.PictureBox_Product3 = New System.Windows.Forms.PictureBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Button_ClearQuery = New System.Windows.Forms.Button
        Me.Button_Export = New System.Windows.Forms.Button
        Me.CheckBox_PassedOnly = New System.Windows.Forms.CheckBox
        Me.ContextMenuStrip_ListviewCompare = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem_CompareDel = New System.Windows.Forms.ToolStripMenuItem
        Me.BGW_ReadData = New System.ComponentModel.BackgroundWorker
        Me.TextBox_SearchInMemo = New System.Windows.Forms.TextBox
        Me.Button_SearchInMemo = New System.Windows.Forms.Button
        CType(Me.NumericUpDown_ToleranceDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_ToleranceUp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl_Condition.SuspendLayout()
        Me.TabPage_Base.SuspendLayout()
        Me.TabPage_Electric.SuspendLayout()
        Me.TabPage_Work.SuspendLayout()
        Me.GroupBox_density.SuspendLayout()
        Me.GroupBox_Pressure.SuspendLayout()
        Me.TabPage_other.SuspendLayout()
        Me.GroupBox_ErPLevel.SuspendLayout()
        CType(Me.NumericUpDown_MaxTemp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_MinTemp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage_Compare.SuspendLayout()
        CType(Me.PictureBox_logo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip_ListViewResult.SuspendLayout()
        CType(Me.PictureBox_Product1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Product2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Product3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip_ListviewCompare.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label_Voltage
        '
        Me.Label_Voltage.AutoSize = True
        Me.Label_Voltage.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_Voltage.Location = New System.Drawing.Point(408, 8)
        Me.Label_Voltage.Name = "Label_Voltage"
        Me.Label_Voltage.Size = New System.Drawing.Size(91, 17)
        Me.Label_Voltage.TabIndex = 5
        Me.Label_Voltage.Text = "额定电压(VAC):"
        '
        'ComboBox_Frequency
        '
        Me.ComboBox_Frequency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Frequency.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ComboBox_Frequency.FormattingEnabled = True
        Me.ComboBox_Frequency.Items.AddRange(New Object() {"50", "60", "50/60"})
        Me.ComboBox_Frequency.Location = New System.Drawing.Point(9, 85)
        Me.ComboBox_Frequency.Name = "ComboBox_Frequency"
        Me.ComboBox_Frequency.Size = New System.Drawing.Size(97, 25)
        Me.ComboBox_Frequency.TabIndex = 3
        '
        'ComboBox_Pole
        '
        Me.ComboBox_Pole.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Pole.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ComboBox_Pole.FormattingEnabled = True
        Me.ComboBox_Pole.Items.AddRange(New Object() {"不限", "2", "4", "6", "8", "10", "12"})
        Me.ComboBox_Pole.Location = New System.Drawing.Point(9, 28)
        Me.ComboBox_Pole.Name = "ComboBox_Pole"
        Me.ComboBox_Pole.Size = New System.Drawing.Size(97, 25)
        Me.ComboBox_Pole.TabIndex = 0
        '
        'ComboBox_Voltage
        '
        Me.ComboBox_Voltage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Voltage.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ComboBox_Voltage.FormattingEnabled = True
        Me.ComboBox_Voltage.Items.AddRange(New Object() {"不限", "单相", "三相"})
        Me.ComboBox_Voltage.Location = New System.Drawing.Point(408, 28)
        Me.ComboBox_Voltage.Name = "ComboBox_Voltage"
        Me.ComboBox_Voltage.Size = New System.Drawing.Size(174, 25)
        Me.ComboBox_Voltage.TabIndex = 2
        '
        'ComboBox_supply
        '
        Me.ComboBox_supply.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_supply.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ComboBox_supply.FormattingEnabled = True
        Me.ComboBox_supply.Items.AddRange(New Object() {"不限", "单相", "三相"})
        Me.ComboBox_supply.Location = New System.Drawing.Point(126, 28)
        Me.ComboBox_supply.Name = "ComboBox_supply"
        Me.ComboBox_supply.Size = New System.Drawing.Size(260, 25)
        Me.ComboBox_supply.TabIndex = 1
        '
        'Label_Frequency
        '
        Me.Label_Frequency.AutoSize = True
        Me.Label_Frequency.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_Frequency.Location = New System.Drawing.Point(10, 65)
        Me.Label_Frequency.Name = "Label_Frequency"
        Me.Label_Frequency.Size = New System.Drawing.Size(67, 17)
        Me.Label_Frequency.TabIndex = 1
        Me.Label_Frequency.Text = "工频(Hz)："
        '
        'Label_Pole
        '
        Me.Label_Pole.AutoSize = True
        Me.Label_Pole.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_Pole.Location = New System.Drawing.Point(9, 8)
        Me.Label_Pole.Name = "Label_Pole"
        Me.Label_Pole.Size = New System.Drawing.Size(68, 17)
        Me.Label_Pole.TabIndex = 1
        Me.Label_Pole.Text = "电机极数："
        '
        'Label_Supply
        '
        Me.Label_Supply.AutoSize = True
        Me.Label_Supply.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_Supply.Location = New System.Drawing.Point(126, 8)
        Me.Label_Supply.Name = "Label_Supply"
        Me.Label_Supply.Size = New System.Drawing.Size(68, 17)
        Me.Label_Supply.TabIndex = 1
        Me.Label_Supply.Text = "电源类型："
        '
        'ComboBox_MotorType
        '
        Me.ComboBox_MotorType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_MotorType.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ComboBox_MotorType.FormattingEnabled = True
        Me.ComboBox_MotorType.Items.AddRange(New Object() {"不限", "AC", "EC"})
        Me.ComboBox_MotorType.Location = New System.Drawing.Point(461, 36)
        Me.ComboBox_MotorType.Name = "ComboBox_MotorType"
        Me.ComboBox_MotorType.Size = New System.Drawing.Size(158, 25)
        Me.ComboBox_MotorType.TabIndex = 1
        '
        'ComboBox_FanType
        '
        Me.ComboBox_FanType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_FanType.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ComboBox_FanType.FormattingEnabled = True
        Me.ComboBox_FanType.Location = New System.Drawing.Point(10, 36)
        Me.ComboBox_FanType.Name = "ComboBox_FanType"
        Me.ComboBox_FanType.Size = New System.Drawing.Size(274, 25)
        Me.ComboBox_FanType.TabIndex = 0
        '
        'Label_FanType
        '
        Me.Label_FanType.AutoSize = True
        Me.Label_FanType.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_FanType.Location = New System.Drawing.Point(7, 16)
        Me.Label_FanType.Name = "Label_FanType"
        Me.Label_FanType.Size = New System.Drawing.Size(68, 17)
        Me.Label_FanType.TabIndex = 2
        Me.Label_FanType.Text = "风机类型："
        '
        'Label_MotorType
        '
        Me.Label_MotorType.AutoSize = True
        Me.Label_MotorType.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_MotorType.Location = New System.Drawing.Point(461, 16)
        Me.Label_MotorType.Name = "Label_MotorType"
        Me.Label_MotorType.Size = New System.Drawing.Size(68, 17)
        Me.Label_MotorType.TabIndex = 1
        Me.Label_MotorType.Text = "电机类型："
        '
        'CheckBox_Size
        '
        Me.CheckBox_Size.AutoSize = True
        Me.CheckBox_Size.Location = New System.Drawing.Point(10, 77)
        Me.CheckBox_Size.Name = "CheckBox_Size"
        Me.CheckBox_Size.Size = New System.Drawing.Size(120, 16)
        Me.CheckBox_Size.TabIndex = 2
        Me.CheckBox_Size.Text = "特征尺寸限定(mm)"
        Me.CheckBox_Size.UseVisualStyleBackColor = True
        '
        'TextBox_MaxSize
        '
        Me.TextBox_MaxSize.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_MaxSize.Location = New System.Drawing.Point(134, 103)
        Me.TextBox_MaxSize.MaxLength = 3
        Me.TextBox_MaxSize.Name = "TextBox_MaxSize"
        Me.TextBox_MaxSize.Size = New System.Drawing.Size(44, 23)
        Me.TextBox_MaxSize.TabIndex = 4
        Me.TextBox_MaxSize.Text = "910"
        '
        'TextBox_MinSize
        '
        Me.TextBox_MinSize.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_MinSize.Location = New System.Drawing.Point(47, 103)
        Me.TextBox_MinSize.MaxLength = 3
        Me.TextBox_MinSize.Name = "TextBox_MinSize"
        Me.TextBox_MinSize.Size = New System.Drawing.Size(40, 23)
        Me.TextBox_MinSize.TabIndex = 3
        Me.TextBox_MinSize.Text = "100"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label10.Location = New System.Drawing.Point(95, 105)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(36, 17)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "Max."
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label9.Location = New System.Drawing.Point(10, 106)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(33, 17)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "Min."
        '
        'ComboBox_Insulation
        '
        Me.ComboBox_Insulation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Insulation.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ComboBox_Insulation.FormattingEnabled = True
        Me.ComboBox_Insulation.Items.AddRange(New Object() {"不限", "B", "F", "H"})
        Me.ComboBox_Insulation.Location = New System.Drawing.Point(435, 28)
        Me.ComboBox_Insulation.Name = "ComboBox_Insulation"
        Me.ComboBox_Insulation.Size = New System.Drawing.Size(146, 25)
        Me.ComboBox_Insulation.TabIndex = 2
        '
        'ComboBox_ProtectionLevel
        '
        Me.ComboBox_ProtectionLevel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_ProtectionLevel.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ComboBox_ProtectionLevel.FormattingEnabled = True
        Me.ComboBox_ProtectionLevel.Items.AddRange(New Object() {"不限", "IP54", "IP44"})
        Me.ComboBox_ProtectionLevel.Location = New System.Drawing.Point(230, 28)
        Me.ComboBox_ProtectionLevel.Name = "ComboBox_ProtectionLevel"
        Me.ComboBox_ProtectionLevel.Size = New System.Drawing.Size(165, 25)
        Me.ComboBox_ProtectionLevel.TabIndex = 1
        '
        'Label_Insulation
        '
        Me.Label_Insulation.AutoSize = True
        Me.Label_Insulation.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_Insulation.Location = New System.Drawing.Point(432, 8)
        Me.Label_Insulation.Name = "Label_Insulation"
        Me.Label_Insulation.Size = New System.Drawing.Size(68, 17)
        Me.Label_Insulation.TabIndex = 1
        Me.Label_Insulation.Text = "绝缘等级："
        '
        'Label_Protection
        '
        Me.Label_Protection.AutoSize = True
        Me.Label_Protection.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_Protection.Location = New System.Drawing.Point(227, 8)
        Me.Label_Protection.Name = "Label_Protection"
        Me.Label_Protection.Size = New System.Drawing.Size(68, 17)
        Me.Label_Protection.TabIndex = 1
        Me.Label_Protection.Text = "防护等级："
        '
        'NumericUpDown_ToleranceDown
        '
        Me.NumericUpDown_ToleranceDown.Location = New System.Drawing.Point(312, 31)
        Me.NumericUpDown_ToleranceDown.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.NumericUpDown_ToleranceDown.Name = "NumericUpDown_ToleranceDown"
        Me.NumericUpDown_ToleranceDown.Size = New System.Drawing.Size(35, 21)
        Me.NumericUpDown_ToleranceDown.TabIndex = 4
        Me.NumericUpDown_ToleranceDown.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'NumericUpDown_ToleranceUp
        '
        Me.NumericUpDown_ToleranceUp.Location = New System.Drawing.Point(312, 10)
        Me.NumericUpDown_ToleranceUp.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.NumericUpDown_ToleranceUp.Name = "NumericUpDown_ToleranceUp"
        Me.NumericUpDown_ToleranceUp.Size = New System.Drawing.Size(35, 21)
        Me.NumericUpDown_ToleranceUp.TabIndex = 3
        Me.NumericUpDown_ToleranceUp.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("微软雅黑", 14.0!, System.Drawing.FontStyle.Bold)
        Me.Label19.Location = New System.Drawing.Point(293, 28)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(20, 26)
        Me.Label19.TabIndex = 14
        Me.Label19.Text = "-"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("微软雅黑", 14.0!, System.Drawing.FontStyle.Bold)
        Me.Label18.Location = New System.Drawing.Point(290, 5)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(26, 26)
        Me.Label18.TabIndex = 14
        Me.Label18.Text = "+"
        '
        'Label_tolerance
        '
        Me.Label_tolerance.AutoSize = True
        Me.Label_tolerance.Location = New System.Drawing.Point(208, 27)
        Me.Label_tolerance.Name = "Label_tolerance"
        Me.Label_tolerance.Size = New System.Drawing.Size(83, 12)
        Me.Label_tolerance.TabIndex = 13
        Me.Label_tolerance.Text = "容许误差(%)："
        '
        'Label_Airflow
        '
        Me.Label_Airflow.AutoSize = True
        Me.Label_Airflow.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_Airflow.Location = New System.Drawing.Point(6, 23)
        Me.Label_Airflow.Name = "Label_Airflow"
        Me.Label_Airflow.Size = New System.Drawing.Size(29, 12)
        Me.Label_Airflow.TabIndex = 11
        Me.Label_Airflow.Text = "风量"
        '
        'CheckBox_AirFlow
        '
        Me.CheckBox_AirFlow.AutoSize = True
        Me.CheckBox_AirFlow.Location = New System.Drawing.Point(6, 4)
        Me.CheckBox_AirFlow.Name = "CheckBox_AirFlow"
        Me.CheckBox_AirFlow.Size = New System.Drawing.Size(150, 16)
        Me.CheckBox_AirFlow.TabIndex = 10
        Me.CheckBox_AirFlow.Text = "工作点设定(风量@静压)"
        Me.CheckBox_AirFlow.UseVisualStyleBackColor = True
        '
        'TextBox_Pressure
        '
        Me.TextBox_Pressure.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_Pressure.Location = New System.Drawing.Point(6, 107)
        Me.TextBox_Pressure.MaxLength = 4
        Me.TextBox_Pressure.Name = "TextBox_Pressure"
        Me.TextBox_Pressure.Size = New System.Drawing.Size(89, 23)
        Me.TextBox_Pressure.TabIndex = 2
        Me.TextBox_Pressure.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_AirFlow
        '
        Me.TextBox_AirFlow.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_AirFlow.Location = New System.Drawing.Point(6, 40)
        Me.TextBox_AirFlow.MaxLength = 5
        Me.TextBox_AirFlow.Name = "TextBox_AirFlow"
        Me.TextBox_AirFlow.Size = New System.Drawing.Size(89, 23)
        Me.TextBox_AirFlow.TabIndex = 0
        Me.TextBox_AirFlow.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Button_Query
        '
        Me.Button_Query.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Button_Query.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Query.Image = My.Resources.Resources.search
        Me.Button_Query.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button_Query.Location = New System.Drawing.Point(842, 31)
        Me.Button_Query.Name = "Button_Query"
        Me.Button_Query.Size = New System.Drawing.Size(152, 32)
        Me.Button_Query.TabIndex = 0
        Me.Button_Query.Text = "条件搜索"
        Me.Button_Query.UseVisualStyleBackColor = True
        '
        'ComboBox_control
        '
        Me.ComboBox_control.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_control.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ComboBox_control.FormattingEnabled = True
        Me.ComboBox_control.Items.AddRange(New Object() {"不限", "内置式", "外置式"})
        Me.ComboBox_control.Location = New System.Drawing.Point(10, 28)
        Me.ComboBox_control.Name = "ComboBox_control"
        Me.ComboBox_control.Size = New System.Drawing.Size(169, 25)
        Me.ComboBox_control.TabIndex = 0
        '
        'Label_Controller
        '
        Me.Label_Controller.AutoSize = True
        Me.Label_Controller.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_Controller.Location = New System.Drawing.Point(7, 8)
        Me.Label_Controller.Name = "Label_Controller"
        Me.Label_Controller.Size = New System.Drawing.Size(80, 17)
        Me.Label_Controller.TabIndex = 1
        Me.Label_Controller.Text = "控制器方式："
        '
        'ListView_result
        '
        Me.ListView_result.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.ListView_result.Alignment = System.Windows.Forms.ListViewAlignment.SnapToGrid
        Me.ListView_result.AllowColumnReorder = True
        Me.ListView_result.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView_result.AutoArrange = False
        Me.ListView_result.BackColor = System.Drawing.SystemColors.Info
        Me.ListView_result.BackgroundImageTiled = True
        Me.ListView_result.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListView_result.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ListView_result.ForeColor = System.Drawing.Color.Black
        Me.ListView_result.FullRowSelect = True
        Me.ListView_result.GridLines = True
        Me.ListView_result.HideSelection = False
        Me.ListView_result.Location = New System.Drawing.Point(12, 229)
        Me.ListView_result.MultiSelect = False
        Me.ListView_result.Name = "ListView_result"
        Me.ListView_result.Size = New System.Drawing.Size(984, 417)
        Me.ListView_result.TabIndex = 0
        Me.ListView_result.UseCompatibleStateImageBehavior = False
        Me.ListView_result.View = System.Windows.Forms.View.Details
        '
        'Button_Curve
        '
        Me.Button_Curve.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Button_Curve.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button_Curve.Image = My.Resources.Resources.Curve01
        Me.Button_Curve.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button_Curve.Location = New System.Drawing.Point(560, 191)
        Me.Button_Curve.Name = "Button_Curve"
        Me.Button_Curve.Size = New System.Drawing.Size(177, 32)
        Me.Button_Curve.TabIndex = 1
        Me.Button_Curve.Text = "查看性能曲线(&Q)"
        Me.Button_Curve.UseVisualStyleBackColor = True
        '
        'Button_Photo
        '
        Me.Button_Photo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_Photo.Enabled = False
        Me.Button_Photo.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button_Photo.Image = My.Resources.Resources.photo
        Me.Button_Photo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button_Photo.Location = New System.Drawing.Point(194, 191)
        Me.Button_Photo.Name = "Button_Photo"
        Me.Button_Photo.Size = New System.Drawing.Size(177, 32)
        Me.Button_Photo.TabIndex = 11
        Me.Button_Photo.Text = "查看实物图(&P)"
        Me.Button_Photo.UseVisualStyleBackColor = True
        '
        'Button_Drawing
        '
        Me.Button_Drawing.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Button_Drawing.Enabled = False
        Me.Button_Drawing.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button_Drawing.Image = My.Resources.Resources.drawing
        Me.Button_Drawing.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button_Drawing.Location = New System.Drawing.Point(377, 191)
        Me.Button_Drawing.Name = "Button_Drawing"
        Me.Button_Drawing.Size = New System.Drawing.Size(177, 32)
        Me.Button_Drawing.TabIndex = 0
        Me.Button_Drawing.Text = "查看外形尺寸图(&W)"
        Me.Button_Drawing.UseVisualStyleBackColor = True
        '
        'Button_Detail
        '
        Me.Button_Detail.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Button_Detail.Enabled = False
        Me.Button_Detail.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button_Detail.Image = My.Resources.Resources.Detail
        Me.Button_Detail.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button_Detail.Location = New System.Drawing.Point(12, 191)
        Me.Button_Detail.Name = "Button_Detail"
        Me.Button_Detail.Size = New System.Drawing.Size(177, 32)
        Me.Button_Detail.TabIndex = 10
        Me.Button_Detail.Text = "查看详细信息(&D)"
        Me.Button_Detail.UseVisualStyleBackColor = True
        '
        'TabControl_Condition
        '
        Me.TabControl_Condition.Controls.Add(Me.TabPage_Base)
        Me.TabControl_Condition.Controls.Add(Me.TabPage_Electric)
        Me.TabControl_Condition.Controls.Add(Me.TabPage_Work)
        Me.TabControl_Condition.Controls.Add(Me.TabPage_other)
        Me.TabControl_Condition.Controls.Add(Me.TabPage_Compare)
        Me.TabControl_Condition.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TabControl_Condition.Location = New System.Drawing.Point(198, 9)
        Me.TabControl_Condition.Multiline = True
        Me.TabControl_Condition.Name = "TabControl_Condition"
        Me.TabControl_Condition.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TabControl_Condition.SelectedIndex = 0
        Me.TabControl_Condition.Size = New System.Drawing.Size(639, 162)
        Me.TabControl_Condition.TabIndex = 2
        '
        'TabPage_Base
        '
        Me.TabPage_Base.BackColor = System.Drawing.SystemColors.Info
        Me.TabPage_Base.Controls.Add(Me.CheckBox_Size)
        Me.TabPage_Base.Controls.Add(Me.TextBox_MaxSize)
        Me.TabPage_Base.Controls.Add(Me.ComboBox_FanType)
        Me.TabPage_Base.Controls.Add(Me.TextBox_MinSize)
        Me.TabPage_Base.Controls.Add(Me.Label_FanType)
        Me.TabPage_Base.Controls.Add(Me.Label10)
        Me.TabPage_Base.Controls.Add(Me.ComboBox_Housing)
        Me.TabPage_Base.Controls.Add(Me.ComboBox_Direction_Inlet)
        Me.TabPage_Base.Controls.Add(Me.Label_Housing)
        Me.TabPage_Base.Controls.Add(Me.ComboBox_Application)
        Me.TabPage_Base.Controls.Add(Me.ComboBox_MotorType)
        Me.TabPage_Base.Controls.Add(Me.Label_Direction_Inlet)
        Me.TabPage_Base.Controls.Add(Me.Label_Application)
        Me.TabPage_Base.Controls.Add(Me.Label9)
        Me.TabPage_Base.Controls.Add(Me.Label_MotorType)
        Me.TabPage_Base.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Base.Name = "TabPage_Base"
        Me.TabPage_Base.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Base.Size = New System.Drawing.Size(631, 136)
        Me.TabPage_Base.TabIndex = 0
        Me.TabPage_Base.Text = "基本参数设定"
        '
        'ComboBox_Housing
        '
        Me.ComboBox_Housing.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Housing.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ComboBox_Housing.FormattingEnabled = True
        Me.ComboBox_Housing.Items.AddRange(New Object() {"不限", "AC", "EC"})
        Me.ComboBox_Housing.Location = New System.Drawing.Point(461, 98)
        Me.ComboBox_Housing.Name = "ComboBox_Housing"
        Me.ComboBox_Housing.Size = New System.Drawing.Size(158, 25)
        Me.ComboBox_Housing.TabIndex = 1
        Me.ComboBox_Housing.Visible = False
        '
        'ComboBox_Direction_Inlet
        '
        Me.ComboBox_Direction_Inlet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Direction_Inlet.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ComboBox_Direction_Inlet.FormattingEnabled = True
        Me.ComboBox_Direction_Inlet.Items.AddRange(New Object() {"不限", "AC", "EC"})
        Me.ComboBox_Direction_Inlet.Location = New System.Drawing.Point(285, 98)
        Me.ComboBox_Direction_Inlet.Name = "ComboBox_Direction_Inlet"
        Me.ComboBox_Direction_Inlet.Size = New System.Drawing.Size(170, 25)
        Me.ComboBox_Direction_Inlet.TabIndex = 1
        Me.ComboBox_Direction_Inlet.Visible = False
        '
        'Label_Housing
        '
        Me.Label_Housing.AutoSize = True
        Me.Label_Housing.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_Housing.Location = New System.Drawing.Point(461, 77)
        Me.Label_Housing.Name = "Label_Housing"
        Me.Label_Housing.Size = New System.Drawing.Size(73, 17)
        Me.Label_Housing.TabIndex = 1
        Me.Label_Housing.Text = "方盘/风筒："
        Me.Label_Housing.Visible = False
        '
        'ComboBox_Application
        '
        Me.ComboBox_Application.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Application.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ComboBox_Application.FormattingEnabled = True
        Me.ComboBox_Application.Items.AddRange(New Object() {"不限", "AC", "EC"})
        Me.ComboBox_Application.Location = New System.Drawing.Point(290, 36)
        Me.ComboBox_Application.Name = "ComboBox_Application"
        Me.ComboBox_Application.Size = New System.Drawing.Size(158, 25)
        Me.ComboBox_Application.TabIndex = 1
        '
        'Label_Direction_Inlet
        '
        Me.Label_Direction_Inlet.AutoSize = True
        Me.Label_Direction_Inlet.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_Direction_Inlet.Location = New System.Drawing.Point(282, 77)
        Me.Label_Direction_Inlet.Name = "Label_Direction_Inlet"
        Me.Label_Direction_Inlet.Size = New System.Drawing.Size(97, 17)
        Me.Label_Direction_Inlet.TabIndex = 1
        Me.Label_Direction_Inlet.Text = "风向/进风形式："
        Me.Label_Direction_Inlet.Visible = False
        '
        'Label_Application
        '
        Me.Label_Application.AutoSize = True
        Me.Label_Application.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_Application.Location = New System.Drawing.Point(290, 16)
        Me.Label_Application.Name = "Label_Application"
        Me.Label_Application.Size = New System.Drawing.Size(68, 17)
        Me.Label_Application.TabIndex = 1
        Me.Label_Application.Text = "应用行业："
        '
        'TabPage_Electric
        '
        Me.TabPage_Electric.BackColor = System.Drawing.SystemColors.Info
        Me.TabPage_Electric.Controls.Add(Me.Label_Voltage)
        Me.TabPage_Electric.Controls.Add(Me.ComboBox_Pole)
        Me.TabPage_Electric.Controls.Add(Me.ComboBox_Frequency)
        Me.TabPage_Electric.Controls.Add(Me.Label_Pole)
        Me.TabPage_Electric.Controls.Add(Me.ComboBox_Voltage)
        Me.TabPage_Electric.Controls.Add(Me.Label_Frequency)
        Me.TabPage_Electric.Controls.Add(Me.ComboBox_supply)
        Me.TabPage_Electric.Controls.Add(Me.Label_Supply)
        Me.TabPage_Electric.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Electric.Name = "TabPage_Electric"
        Me.TabPage_Electric.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Electric.Size = New System.Drawing.Size(631, 136)
        Me.TabPage_Electric.TabIndex = 1
        Me.TabPage_Electric.Text = "电气参数设定"
        '
        'TabPage_Work
        '
        Me.TabPage_Work.BackColor = System.Drawing.SystemColors.Info
        Me.TabPage_Work.Controls.Add(Me.GroupBox_density)
        Me.TabPage_Work.Controls.Add(Me.GroupBox_Pressure)
        Me.TabPage_Work.Controls.Add(Me.ComboBox_PressureUnit)
        Me.TabPage_Work.Controls.Add(Me.ComboBox_AirflowUnit)
        Me.TabPage_Work.Controls.Add(Me.NumericUpDown_ToleranceDown)
        Me.TabPage_Work.Controls.Add(Me.NumericUpDown_ToleranceUp)
        Me.TabPage_Work.Controls.Add(Me.TextBox_AirFlow)
        Me.TabPage_Work.Controls.Add(Me.TextBox_Pressure)
        Me.TabPage_Work.Controls.Add(Me.Label18)
        Me.TabPage_Work.Controls.Add(Me.Label_tolerance)
        Me.TabPage_Work.Controls.Add(Me.Label_Airflow)
        Me.TabPage_Work.Controls.Add(Me.CheckBox_AirFlow)
        Me.TabPage_Work.Controls.Add(Me.Label19)
        Me.TabPage_Work.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Work.Name = "TabPage_Work"
        Me.TabPage_Work.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Work.Size = New System.Drawing.Size(631, 136)
        Me.TabPage_Work.TabIndex = 2
        Me.TabPage_Work.Text = "产品性能设定"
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
        Me.GroupBox_density.Controls.Add(Me.RadioButton_AirDensity)
        Me.GroupBox_density.Location = New System.Drawing.Point(216, 64)
        Me.GroupBox_density.Name = "GroupBox_density"
        Me.GroupBox_density.Size = New System.Drawing.Size(409, 67)
        Me.GroupBox_density.TabIndex = 18
        Me.GroupBox_density.TabStop = False
        Me.GroupBox_density.Text = "空气密度影响"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(380, 45)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(17, 12)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "℃"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(297, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(11, 12)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "m"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(183, 45)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 12)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "kg/m³"
        '
        'TextBox_suctionT
        '
        Me.TextBox_suctionT.Enabled = False
        Me.TextBox_suctionT.Location = New System.Drawing.Point(325, 41)
        Me.TextBox_suctionT.Name = "TextBox_suctionT"
        Me.TextBox_suctionT.Size = New System.Drawing.Size(49, 21)
        Me.TextBox_suctionT.TabIndex = 1
        Me.TextBox_suctionT.Text = "20"
        Me.TextBox_suctionT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_Altitude
        '
        Me.TextBox_Altitude.Enabled = False
        Me.TextBox_Altitude.Location = New System.Drawing.Point(242, 41)
        Me.TextBox_Altitude.Name = "TextBox_Altitude"
        Me.TextBox_Altitude.Size = New System.Drawing.Size(49, 21)
        Me.TextBox_Altitude.TabIndex = 1
        Me.TextBox_Altitude.Text = "0"
        Me.TextBox_Altitude.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_AirDensity
        '
        Me.TextBox_AirDensity.Location = New System.Drawing.Point(107, 41)
        Me.TextBox_AirDensity.Name = "TextBox_AirDensity"
        Me.TextBox_AirDensity.Size = New System.Drawing.Size(70, 21)
        Me.TextBox_AirDensity.TabIndex = 1
        Me.TextBox_AirDensity.Text = "1.20"
        Me.TextBox_AirDensity.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'RadioButton_Altitude
        '
        Me.RadioButton_Altitude.AutoSize = True
        Me.RadioButton_Altitude.Location = New System.Drawing.Point(242, 22)
        Me.RadioButton_Altitude.Name = "RadioButton_Altitude"
        Me.RadioButton_Altitude.Size = New System.Drawing.Size(155, 16)
        Me.RadioButton_Altitude.TabIndex = 0
        Me.RadioButton_Altitude.Text = "根据海拔与进气温度计算"
        Me.RadioButton_Altitude.UseVisualStyleBackColor = True
        '
        'RadioButton_StandardDensity
        '
        Me.RadioButton_StandardDensity.AutoSize = True
        Me.RadioButton_StandardDensity.Checked = True
        Me.RadioButton_StandardDensity.Location = New System.Drawing.Point(6, 22)
        Me.RadioButton_StandardDensity.Name = "RadioButton_StandardDensity"
        Me.RadioButton_StandardDensity.Size = New System.Drawing.Size(95, 16)
        Me.RadioButton_StandardDensity.TabIndex = 0
        Me.RadioButton_StandardDensity.TabStop = True
        Me.RadioButton_StandardDensity.Text = "标准空气密度"
        Me.RadioButton_StandardDensity.UseVisualStyleBackColor = True
        '
        'RadioButton_AirDensity
        '
        Me.RadioButton_AirDensity.AutoSize = True
        Me.RadioButton_AirDensity.Location = New System.Drawing.Point(107, 21)
        Me.RadioButton_AirDensity.Name = "RadioButton_AirDensity"
        Me.RadioButton_AirDensity.Size = New System.Drawing.Size(95, 16)
        Me.RadioButton_AirDensity.TabIndex = 0
        Me.RadioButton_AirDensity.Text = "指定空气密度"
        Me.RadioButton_AirDensity.UseVisualStyleBackColor = True
        '
        'GroupBox_Pressure
        '
        Me.GroupBox_Pressure.Controls.Add(Me.RadioButton_Total)
        Me.GroupBox_Pressure.Controls.Add(Me.RadioButton_Static)
        Me.GroupBox_Pressure.Font = New System.Drawing.Font("宋体", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.GroupBox_Pressure.Location = New System.Drawing.Point(6, 67)
        Me.GroupBox_Pressure.Name = "GroupBox_Pressure"
        Me.GroupBox_Pressure.Size = New System.Drawing.Size(191, 34)
        Me.GroupBox_Pressure.TabIndex = 17
        Me.GroupBox_Pressure.TabStop = False
        Me.GroupBox_Pressure.Text = "风压"
        '
        'RadioButton_Total
        '
        Me.RadioButton_Total.AutoSize = True
        Me.RadioButton_Total.Font = New System.Drawing.Font("宋体", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RadioButton_Total.Location = New System.Drawing.Point(94, 13)
        Me.RadioButton_Total.Name = "RadioButton_Total"
        Me.RadioButton_Total.Size = New System.Drawing.Size(45, 15)
        Me.RadioButton_Total.TabIndex = 0
        Me.RadioButton_Total.Text = "全压"
        Me.RadioButton_Total.UseVisualStyleBackColor = True
        '
        'RadioButton_Static
        '
        Me.RadioButton_Static.AutoSize = True
        Me.RadioButton_Static.Checked = True
        Me.RadioButton_Static.Font = New System.Drawing.Font("宋体", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RadioButton_Static.Location = New System.Drawing.Point(7, 13)
        Me.RadioButton_Static.Name = "RadioButton_Static"
        Me.RadioButton_Static.Size = New System.Drawing.Size(45, 15)
        Me.RadioButton_Static.TabIndex = 0
        Me.RadioButton_Static.TabStop = True
        Me.RadioButton_Static.Text = "静压"
        Me.RadioButton_Static.UseVisualStyleBackColor = True
        '
        'ComboBox_PressureUnit
        '
        Me.ComboBox_PressureUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_PressureUnit.FormattingEnabled = True
        Me.ComboBox_PressureUnit.Items.AddRange(New Object() {"Pa", "mmH2O(mmAq)", "inH2O(in.wg.)", "mmHg", "kgf/cm²", "atm", "bar", "Lbf/in²"})
        Me.ComboBox_PressureUnit.Location = New System.Drawing.Point(100, 106)
        Me.ComboBox_PressureUnit.Name = "ComboBox_PressureUnit"
        Me.ComboBox_PressureUnit.Size = New System.Drawing.Size(97, 20)
        Me.ComboBox_PressureUnit.TabIndex = 16
        '
        'ComboBox_AirflowUnit
        '
        Me.ComboBox_AirflowUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_AirflowUnit.FormattingEnabled = True
        Me.ComboBox_AirflowUnit.Items.AddRange(New Object() {"m³/h", "m³/min", "m³/s", "L/h", "L/min", "L/s", "CFH(ft³/h)", "CFM(ft³/min)", "CFS(ft³/s)"})
        Me.ComboBox_AirflowUnit.Location = New System.Drawing.Point(99, 40)
        Me.ComboBox_AirflowUnit.Name = "ComboBox_AirflowUnit"
        Me.ComboBox_AirflowUnit.Size = New System.Drawing.Size(98, 20)
        Me.ComboBox_AirflowUnit.TabIndex = 15
        '
        'TabPage_other
        '
        Me.TabPage_other.BackColor = System.Drawing.SystemColors.Info
        Me.TabPage_other.Controls.Add(Me.GroupBox_ErPLevel)
        Me.TabPage_other.Controls.Add(Me.Label17)
        Me.TabPage_other.Controls.Add(Me.TextBox_MaxSpeed)
        Me.TabPage_other.Controls.Add(Me.CheckBox_Noise)
        Me.TabPage_other.Controls.Add(Me.TextBox_Noise)
        Me.TabPage_other.Controls.Add(Me.CheckBox_MaxSpeed)
        Me.TabPage_other.Controls.Add(Me.Label15)
        Me.TabPage_other.Controls.Add(Me.NumericUpDown_MaxTemp)
        Me.TabPage_other.Controls.Add(Me.Label6)
        Me.TabPage_other.Controls.Add(Me.CheckBox_Temperature)
        Me.TabPage_other.Controls.Add(Me.Label14)
        Me.TabPage_other.Controls.Add(Me.NumericUpDown_MinTemp)
        Me.TabPage_other.Controls.Add(Me.ComboBox_control)
        Me.TabPage_other.Controls.Add(Me.Label_Controller)
        Me.TabPage_other.Controls.Add(Me.Label_Insulation)
        Me.TabPage_other.Controls.Add(Me.Label_Protection)
        Me.TabPage_other.Controls.Add(Me.ComboBox_Insulation)
        Me.TabPage_other.Controls.Add(Me.ComboBox_ProtectionLevel)
        Me.TabPage_other.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_other.Name = "TabPage_other"
        Me.TabPage_other.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_other.Size = New System.Drawing.Size(631, 136)
        Me.TabPage_other.TabIndex = 3
        Me.TabPage_other.Text = "其他设定"
        '
        'GroupBox_ErPLevel
        '
        Me.GroupBox_ErPLevel.Controls.Add(Me.RadioButton_ErP2020)
        Me.GroupBox_ErPLevel.Controls.Add(Me.RadioButton_ErPNA)
        Me.GroupBox_ErPLevel.Controls.Add(Me.RadioButton_ErP2015)
        Me.GroupBox_ErPLevel.Location = New System.Drawing.Point(10, 59)
        Me.GroupBox_ErPLevel.Name = "GroupBox_ErPLevel"
        Me.GroupBox_ErPLevel.Size = New System.Drawing.Size(156, 74)
        Me.GroupBox_ErPLevel.TabIndex = 21
        Me.GroupBox_ErPLevel.TabStop = False
        Me.GroupBox_ErPLevel.Text = "ErP能效等级"
        '
        'RadioButton_ErP2020
        '
        Me.RadioButton_ErP2020.AutoSize = True
        Me.RadioButton_ErP2020.Location = New System.Drawing.Point(83, 49)
        Me.RadioButton_ErP2020.Name = "RadioButton_ErP2020"
        Me.RadioButton_ErP2020.Size = New System.Drawing.Size(65, 16)
        Me.RadioButton_ErP2020.TabIndex = 0
        Me.RadioButton_ErP2020.Text = "ErP2020"
        Me.RadioButton_ErP2020.UseVisualStyleBackColor = True
        '
        'RadioButton_ErPNA
        '
        Me.RadioButton_ErPNA.AutoSize = True
        Me.RadioButton_ErPNA.Checked = True
        Me.RadioButton_ErPNA.Location = New System.Drawing.Point(6, 23)
        Me.RadioButton_ErPNA.Name = "RadioButton_ErPNA"
        Me.RadioButton_ErPNA.Size = New System.Drawing.Size(41, 16)
        Me.RadioButton_ErPNA.TabIndex = 0
        Me.RadioButton_ErPNA.TabStop = True
        Me.RadioButton_ErPNA.Text = "N/A"
        Me.RadioButton_ErPNA.UseVisualStyleBackColor = True
        '
        'RadioButton_ErP2015
        '
        Me.RadioButton_ErP2015.AutoSize = True
        Me.RadioButton_ErP2015.Location = New System.Drawing.Point(6, 49)
        Me.RadioButton_ErP2015.Name = "RadioButton_ErP2015"
        Me.RadioButton_ErP2015.Size = New System.Drawing.Size(65, 16)
        Me.RadioButton_ErP2015.TabIndex = 0
        Me.RadioButton_ErP2015.Text = "ErP2015"
        Me.RadioButton_ErP2015.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.SystemColors.Info
        Me.Label17.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label17.Location = New System.Drawing.Point(576, 107)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(40, 17)
        Me.Label17.TabIndex = 15
        Me.Label17.Text = "dB(A)"
        '
        'TextBox_MaxSpeed
        '
        Me.TextBox_MaxSpeed.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_MaxSpeed.Location = New System.Drawing.Point(381, 104)
        Me.TextBox_MaxSpeed.MaxLength = 4
        Me.TextBox_MaxSpeed.Name = "TextBox_MaxSpeed"
        Me.TextBox_MaxSpeed.Size = New System.Drawing.Size(63, 23)
        Me.TextBox_MaxSpeed.TabIndex = 20
        '
        'CheckBox_Noise
        '
        Me.CheckBox_Noise.AutoSize = True
        Me.CheckBox_Noise.BackColor = System.Drawing.SystemColors.Info
        Me.CheckBox_Noise.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CheckBox_Noise.Location = New System.Drawing.Point(506, 77)
        Me.CheckBox_Noise.Name = "CheckBox_Noise"
        Me.CheckBox_Noise.Size = New System.Drawing.Size(99, 21)
        Me.CheckBox_Noise.TabIndex = 16
        Me.CheckBox_Noise.Text = "最大噪声限制"
        Me.CheckBox_Noise.UseVisualStyleBackColor = False
        '
        'TextBox_Noise
        '
        Me.TextBox_Noise.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_Noise.Location = New System.Drawing.Point(507, 104)
        Me.TextBox_Noise.MaxLength = 3
        Me.TextBox_Noise.Name = "TextBox_Noise"
        Me.TextBox_Noise.Size = New System.Drawing.Size(63, 23)
        Me.TextBox_Noise.TabIndex = 17
        '
        'CheckBox_MaxSpeed
        '
        Me.CheckBox_MaxSpeed.AutoSize = True
        Me.CheckBox_MaxSpeed.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CheckBox_MaxSpeed.Location = New System.Drawing.Point(381, 77)
        Me.CheckBox_MaxSpeed.Name = "CheckBox_MaxSpeed"
        Me.CheckBox_MaxSpeed.Size = New System.Drawing.Size(99, 21)
        Me.CheckBox_MaxSpeed.TabIndex = 18
        Me.CheckBox_MaxSpeed.Text = "最大转速限制"
        Me.CheckBox_MaxSpeed.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Info
        Me.Label15.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label15.Location = New System.Drawing.Point(451, 105)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(39, 17)
        Me.Label15.TabIndex = 19
        Me.Label15.Text = "r/min"
        '
        'NumericUpDown_MaxTemp
        '
        Me.NumericUpDown_MaxTemp.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.NumericUpDown_MaxTemp.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NumericUpDown_MaxTemp.Location = New System.Drawing.Point(307, 103)
        Me.NumericUpDown_MaxTemp.Maximum = New Decimal(New Integer() {120, 0, 0, 0})
        Me.NumericUpDown_MaxTemp.Minimum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.NumericUpDown_MaxTemp.Name = "NumericUpDown_MaxTemp"
        Me.NumericUpDown_MaxTemp.Size = New System.Drawing.Size(50, 23)
        Me.NumericUpDown_MaxTemp.TabIndex = 14
        Me.NumericUpDown_MaxTemp.Value = New Decimal(New Integer() {40, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label6.Location = New System.Drawing.Point(171, 105)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(33, 17)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Min."
        '
        'CheckBox_Temperature
        '
        Me.CheckBox_Temperature.AutoSize = True
        Me.CheckBox_Temperature.BackColor = System.Drawing.SystemColors.Info
        Me.CheckBox_Temperature.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CheckBox_Temperature.Location = New System.Drawing.Point(173, 76)
        Me.CheckBox_Temperature.Name = "CheckBox_Temperature"
        Me.CheckBox_Temperature.Size = New System.Drawing.Size(167, 21)
        Me.CheckBox_Temperature.TabIndex = 12
        Me.CheckBox_Temperature.Text = "工作环境温度范围限定(℃)"
        Me.CheckBox_Temperature.UseVisualStyleBackColor = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label14.Location = New System.Drawing.Point(268, 106)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(36, 17)
        Me.Label14.TabIndex = 10
        Me.Label14.Text = "Max."
        '
        'NumericUpDown_MinTemp
        '
        Me.NumericUpDown_MinTemp.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.NumericUpDown_MinTemp.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NumericUpDown_MinTemp.Location = New System.Drawing.Point(210, 103)
        Me.NumericUpDown_MinTemp.Maximum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.NumericUpDown_MinTemp.Minimum = New Decimal(New Integer() {60, 0, 0, -2147483648})
        Me.NumericUpDown_MinTemp.Name = "NumericUpDown_MinTemp"
        Me.NumericUpDown_MinTemp.Size = New System.Drawing.Size(52, 23)
        Me.NumericUpDown_MinTemp.TabIndex = 13
        Me.NumericUpDown_MinTemp.Value = New Decimal(New Integer() {40, 0, 0, -2147483648})
        '
        'TabPage_Compare
        '
        Me.TabPage_Compare.BackColor = System.Drawing.SystemColors.Info
        Me.TabPage_Compare.Controls.Add(Me.Label_Compare)
        Me.TabPage_Compare.Controls.Add(Me.Button_ClearList)
        Me.TabPage_Compare.Controls.Add(Me.Button_Compare)
        Me.TabPage_Compare.Controls.Add(Me.ListView_CompareSelect)
        Me.TabPage_Compare.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Compare.Name = "TabPage_Compare"
        Me.TabPage_Compare.Size = New System.Drawing.Size(631, 136)
        Me.TabPage_Compare.TabIndex = 4
        Me.TabPage_Compare.Text = "产品比较"
        '
        'Label_Compare
        '
        Me.Label_Compare.AutoSize = True
        Me.Label_Compare.ForeColor = System.Drawing.Color.Red
        Me.Label_Compare.Location = New System.Drawing.Point(3, 114)
        Me.Label_Compare.Name = "Label_Compare"
        Me.Label_Compare.Size = New System.Drawing.Size(269, 12)
        Me.Label_Compare.TabIndex = 2
        Me.Label_Compare.Text = "请在搜索结果列表中使用鼠标右键选择待比较产品"
        '
        'Button_ClearList
        '
        Me.Button_ClearList.Location = New System.Drawing.Point(378, 108)
        Me.Button_ClearList.Name = "Button_ClearList"
        Me.Button_ClearList.Size = New System.Drawing.Size(89, 24)
        Me.Button_ClearList.TabIndex = 1
        Me.Button_ClearList.Text = "清空列表"
        Me.Button_ClearList.UseVisualStyleBackColor = True
        '
        'Button_Compare
        '
        Me.Button_Compare.Location = New System.Drawing.Point(473, 109)
        Me.Button_Compare.Name = "Button_Compare"
        Me.Button_Compare.Size = New System.Drawing.Size(155, 24)
        Me.Button_Compare.TabIndex = 1
        Me.Button_Compare.Text = "查看比较结果"
        Me.Button_Compare.UseVisualStyleBackColor = True
        '
        'ListView_CompareSelect
        '
        Me.ListView_CompareSelect.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ListView_CompareSelect.CheckBoxes = True
        Me.ListView_CompareSelect.FullRowSelect = True
        Me.ListView_CompareSelect.Location = New System.Drawing.Point(3, 3)
        Me.ListView_CompareSelect.Name = "ListView_CompareSelect"
        Me.ListView_CompareSelect.Size = New System.Drawing.Size(625, 100)
        Me.ListView_CompareSelect.TabIndex = 0
        Me.ListView_CompareSelect.UseCompatibleStateImageBehavior = False
        '
        'Label_ResultInfo
        '
        Me.Label_ResultInfo.AutoSize = True
        Me.Label_ResultInfo.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label_ResultInfo.Font = New System.Drawing.Font("微软雅黑", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_ResultInfo.ForeColor = System.Drawing.Color.Blue
        Me.Label_ResultInfo.Location = New System.Drawing.Point(0, 660)
        Me.Label_ResultInfo.Name = "Label_ResultInfo"
        Me.Label_ResultInfo.Size = New System.Drawing.Size(106, 22)
        Me.Label_ResultInfo.TabIndex = 14
        Me.Label_ResultInfo.Text = "搜索结果列表"
        '
        'PictureBox_logo
        '
        Me.PictureBox_logo.BackgroundImage = My.Resources.Resources.NortaVo
        Me.PictureBox_logo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox_logo.ImageLocation = ""
        Me.PictureBox_logo.Location = New System.Drawing.Point(12, 7)
        Me.PictureBox_logo.Name = "PictureBox_logo"
        Me.PictureBox_logo.Size = New System.Drawing.Size(180, 65)
        Me.PictureBox_logo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox_logo.TabIndex = 15
        Me.PictureBox_logo.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox_logo, "点击访问样例科技公司网站")
        '
        'ContextMenuStrip_ListViewResult
        '
        Me.ContextMenuStrip_ListViewResult.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_Add, Me.ToolStripSeparator1, Me.ToolStripMenuItem_Edit, Me.ToolStripMenuItem_Del, Me.ToolStripSeparator2, Me.ToolStripMenuItem_ViewMemo, Me.ToolStripSeparator3, Me.ToolStripMenuItem_Compare})
        Me.ContextMenuStrip_ListViewResult.Name = "ContextMenuStrip_ListView"
        Me.ContextMenuStrip_ListViewResult.Size = New System.Drawing.Size(149, 132)
        '
        'ToolStripMenuItem_Add
        '
        Me.ToolStripMenuItem_Add.Image = My.Resources.Resources.add
        Me.ToolStripMenuItem_Add.Name = "ToolStripMenuItem_Add"
        Me.ToolStripMenuItem_Add.Size = New System.Drawing.Size(148, 22)
        Me.ToolStripMenuItem_Add.Text = "添加产品信息"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(145, 6)
        '
        'ToolStripMenuItem_Edit
        '
        Me.ToolStripMenuItem_Edit.Enabled = False
        Me.ToolStripMenuItem_Edit.Image = My.Resources.Resources.edit
        Me.ToolStripMenuItem_Edit.Name = "ToolStripMenuItem_Edit"
        Me.ToolStripMenuItem_Edit.Size = New System.Drawing.Size(148, 22)
        Me.ToolStripMenuItem_Edit.Text = "产品信息编辑"
        '
        'ToolStripMenuItem_Del
        '
        Me.ToolStripMenuItem_Del.Enabled = False
        Me.ToolStripMenuItem_Del.Image = My.Resources.Resources.del
        Me.ToolStripMenuItem_Del.Name = "ToolStripMenuItem_Del"
        Me.ToolStripMenuItem_Del.Size = New System.Drawing.Size(148, 22)
        Me.ToolStripMenuItem_Del.Text = "产品信息删除"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(145, 6)
        '
        'ToolStripMenuItem_ViewMemo
        '
        Me.ToolStripMenuItem_ViewMemo.Enabled = False
        Me.ToolStripMenuItem_ViewMemo.Image = My.Resources.Resources.History
        Me.ToolStripMenuItem_ViewMemo.Name = "ToolStripMenuItem_ViewMemo"
        Me.ToolStripMenuItem_ViewMemo.Size = New System.Drawing.Size(148, 22)
        Me.ToolStripMenuItem_ViewMemo.Text = "查看备注信息"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(145, 6)
        '
        'ToolStripMenuItem_Compare
        '
        Me.ToolStripMenuItem_Compare.Enabled = False
        Me.ToolStripMenuItem_Compare.Image = My.Resources.Resources.compare
        Me.ToolStripMenuItem_Compare.Name = "ToolStripMenuItem_Compare"
        Me.ToolStripMenuItem_Compare.Size = New System.Drawing.Size(148, 22)
        Me.ToolStripMenuItem_Compare.Text = "加入比较"
        '
        'Button_NameSearch
        '
        Me.Button_NameSearch.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.Button_NameSearch.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Fuchsia
        Me.Button_NameSearch.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Blue
        Me.Button_NameSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_NameSearch.Image = My.Resources.Resources.NameSearch
        Me.Button_NameSearch.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button_NameSearch.Location = New System.Drawing.Point(843, 107)
        Me.Button_NameSearch.Name = "Button_NameSearch"
        Me.Button_NameSearch.Size = New System.Drawing.Size(152, 32)
        Me.Button_NameSearch.TabIndex = 9
        Me.Button_NameSearch.Text = "产品型号匹配搜索"
        Me.Button_NameSearch.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_NameSearch.UseVisualStyleBackColor = True
        '
        'TextBox_ProductName
        '
        Me.TextBox_ProductName.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_ProductName.ForeColor = System.Drawing.Color.Blue
        Me.TextBox_ProductName.Location = New System.Drawing.Point(843, 145)
        Me.TextBox_ProductName.MaxLength = 40
        Me.TextBox_ProductName.Name = "TextBox_ProductName"
        Me.TextBox_ProductName.Size = New System.Drawing.Size(152, 23)
        Me.TextBox_ProductName.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.TextBox_ProductName, "可部分输入，支持模糊匹配")
        '
        'PictureBox_Product1
        '
        Me.PictureBox_Product1.Image = My.Resources.Resources.Product008
        Me.PictureBox_Product1.Location = New System.Drawing.Point(12, 78)
        Me.PictureBox_Product1.Name = "PictureBox_Product1"
        Me.PictureBox_Product1.Size = New System.Drawing.Size(55, 46)
        Me.PictureBox_Product1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox_Product1.TabIndex = 16
        Me.PictureBox_Product1.TabStop = False
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'Timer_ProductShow
        '
        Me.Timer_ProductShow.Interval = 5000
        '
        'PictureBox_Product2
        '
        Me.PictureBox_Product2.Image = My.Resources.Resources.Product014
        Me.PictureBox_Product2.Location = New System.Drawing.Point(73, 78)
        Me.PictureBox_Product2.Name = "PictureBox_Product2"
        Me.PictureBox_Product2.Size = New System.Drawing.Size(55, 46)
        Me.PictureBox_Product2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox_Product2.TabIndex = 16
        Me.PictureBox_Product2.TabStop = False
        '
        'PictureBox_Product3
        '
        Me.PictureBox_Product3.Image = My.Resources.Resources.Product012
        Me.PictureBox_Product3.Location = New System.Drawing.Point(137, 78)
        Me.PictureBox_Product3.Name = "PictureBox_Product3"
        Me.PictureBox_Product3.Size = New System.Drawing.Size(55, 46)
        Me.PictureBox_Product3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox_Product3.TabIndex = 16
        Me.PictureBox_Product3.TabStop = False
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("华文行楷", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label22.Location = New System.Drawing.Point(13, 141)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(176, 25)
        Me.Label22.TabIndex = 17
        Me.Label22.Text = "精于心  工至动"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Button_ClearQuery
        '
        Me.Button_ClearQuery.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_ClearQuery.Image = My.Resources.Resources.del
        Me.Button_ClearQuery.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button_ClearQuery.Location = New System.Drawing.Point(843, 69)
        Me.Button_ClearQuery.Name = "Button_ClearQuery"
        Me.Button_ClearQuery.Size = New System.Drawing.Size(152, 32)
        Me.Button_ClearQuery.TabIndex = 1
        Me.Button_ClearQuery.Text = "清除搜索条件"
        Me.Button_ClearQuery.UseVisualStyleBackColor = True
        '
        'Button_Export
        '
        Me.Button_Export.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Export.Location = New System.Drawing.Point(784, 649)
        Me.Button_Export.Name = "Button_Export"
        Me.Button_Export.Size = New System.Drawing.Size(212, 29)
        Me.Button_Export.TabIndex = 18
        Me.Button_Export.Text = "导出结果列表"
        Me.Button_Export.UseVisualStyleBackColor = True
        '
        'CheckBox_PassedOnly
        '
        Me.CheckBox_PassedOnly.AutoSize = True
        Me.CheckBox_PassedOnly.Location = New System.Drawing.Point(814, 9)
        Me.CheckBox_PassedOnly.Name = "CheckBox_PassedOnly"
        Me.CheckBox_PassedOnly.Size = New System.Drawing.Size(180, 16)
        Me.CheckBox_PassedOnly.TabIndex = 5
        Me.CheckBox_PassedOnly.Text = "仅显示已通过审核的产品数据"
        Me.CheckBox_PassedOnly.UseVisualStyleBackColor = True
        Me.CheckBox_PassedOnly.Visible = False
        '
        'ContextMenuStrip_ListviewCompare
        '
        Me.ContextMenuStrip_ListviewCompare.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_CompareDel})
        Me.ContextMenuStrip_ListviewCompare.Name = "ContextMenuStrip_listviewCompare"
        Me.ContextMenuStrip_ListviewCompare.Size = New System.Drawing.Size(101, 26)
        '
        'ToolStripMenuItem_CompareDel
        '
        Me.ToolStripMenuItem_CompareDel.Enabled = False
        Me.ToolStripMenuItem_CompareDel.Name = "ToolStripMenuItem_CompareDel"
        Me.ToolStripMenuItem_CompareDel.Size = New System.Drawing.Size(100, 22)
        Me.ToolStripMenuItem_CompareDel.Text = "删除"
        '
        'TextBox_SearchInMemo
        '
        Me.TextBox_SearchInMemo.Location = New System.Drawing.Point(743, 201)
        Me.TextBox_SearchInMemo.Name = "TextBox_SearchInMemo"
        Me.TextBox_SearchInMemo.Size = New System.Drawing.Size(250, 21)
        Me.TextBox_SearchInMemo.TabIndex = 20
        Me.TextBox_SearchInMemo.Visible = False
        '
        'Button_SearchInMemo
        '
        Me.Button_SearchInMemo.Location = New System.Drawing.Point(743, 173)
        Me.Button_SearchInMemo.Name = "Button_SearchInMemo"
        Me.Button_SearchInMemo.Size = New System.Drawing.Size(250, 25)
        Me.Button_SearchInMemo.TabIndex = 21
        Me.Button_SearchInMemo.Text = "在产品备注中搜索"
        Me.Button_SearchInMemo.UseVisualStyleBackColor = True
        Me.Button_SearchInMemo.Visible = False
        '
        'Main
        '
        Me.AcceptButton = Me.Button_Query
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(1008, 682)
        Me.ControlBox = False
        Me.Controls.Add(Me.Button_SearchInMemo)
        Me.Controls.Add(Me.TextBox_SearchInMemo)
        Me.Controls.Add(Me.CheckBox_PassedOnly)
        Me.Controls.Add(Me.Button_Export)
        Me.Controls.Add(Me.Button_ClearQuery)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.PictureBox_Product3)
        Me.Controls.Add(Me.PictureBox_Product2)
        Me.Controls.Add(Me.PictureBox_Product1)
        Me.Controls.Add(Me.TextBox_ProductName)
        Me.Controls.Add(Me.Button_NameSearch)
        Me.Controls.Add(Me.PictureBox_logo)
        Me.Controls.Add(Me.Label_ResultInfo)
        Me.Controls.Add(Me.TabControl_Condition)
        Me.Controls.Add(Me.ListView_result)
        Me.Controls.Add(Me.Button_Detail)
        Me.Controls.Add(Me.Button_Drawing)
        Me.Controls.Add(Me.Button_Photo)
        Me.Controls.Add(Me.Button_Curve)
        Me.Controls.Add(Me.Button_Query)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Main"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "样例风机选型"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.NumericUpDown_ToleranceDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_ToleranceUp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl_Condition.ResumeLayout(False)
        Me.TabPage_Base.ResumeLayout(False)
        Me.TabPage_Base.PerformLayout()
        Me.TabPage_Electric.ResumeLayout(False)
        Me.TabPage_Electric.PerformLayout()
        Me.TabPage_Work.ResumeLayout(False)
        Me.TabPage_Work.PerformLayout()
        Me.GroupBox_density.ResumeLayout(False)
        Me.GroupBox_density.PerformLayout()
        Me.GroupBox_Pressure.ResumeLayout(False)
        Me.GroupBox_Pressure.PerformLayout()
        Me.TabPage_other.ResumeLayout(False)
        Me.TabPage_other.PerformLayout()
        Me.GroupBox_ErPLevel.ResumeLayout(False)
        Me.GroupBox_ErPLevel.PerformLayout()
        CType(Me.NumericUpDown_MaxTemp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_MinTemp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage_Compare.ResumeLayout(False)
        Me.TabPage_Compare.PerformLayout()
        CType(Me.PictureBox_logo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip_ListViewResult.ResumeLayout(False)
        CType(Me.PictureBox_Product1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Product2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Product3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip_ListviewCompare.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
