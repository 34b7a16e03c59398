Partial Class Form_ProductName_Generate
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ComboBox_Poles = New System.Windows.Forms.ComboBox()
        Me.Label_Poles_AC = New System.Windows.Forms.Label()
        Me.ComboBox_SupplyType = New System.Windows.Forms.ComboBox()
        Me.Label_Supply_AC = New System.Windows.Forms.Label()
        Me.ComboBox_ProductType = New System.Windows.Forms.ComboBox()
        Me.Label_FanType_AC = New System.Windows.Forms.Label()
        Me.Label_Size_AC = New System.Windows.Forms.Label()
        Me.TextBox_Size = New System.Windows.Forms.TextBox()
        Me.ComboBox_Blades_Inlet = New System.Windows.Forms.ComboBox()
        Me.Label_Direction_Rotation = New System.Windows.Forms.Label()
        Me.ComboBox_Direction_Rotation = New System.Windows.Forms.ComboBox()
        Me.Label_Blades_Inlet = New System.Windows.Forms.Label()
        Me.ComboBox_ProductFunc = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Housing_MASK_EC = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Mask_Housing = New System.Windows.Forms.ComboBox()
        Me.Label_Mask_Housing = New System.Windows.Forms.Label()
        Me.TextBox_OutletSize = New System.Windows.Forms.TextBox()
        Me.Label_OutletSize = New System.Windows.Forms.Label()
        Me.Label_Housing_Mask_EC = New System.Windows.Forms.Label()
        Me.Label_Func_EC = New System.Windows.Forms.Label()
        Me.TextBox_DesignCode_AC = New System.Windows.Forms.TextBox()
        Me.Label_DisignCode_AC = New System.Windows.Forms.Label()
        Me.CheckBox_Auto_AC = New System.Windows.Forms.CheckBox()
        Me.Button_generate = New System.Windows.Forms.Button()
        Me.TextBox_result = New System.Windows.Forms.TextBox()
        Me.Button_close = New System.Windows.Forms.Button()
        Me.PictureBox_Hint = New System.Windows.Forms.PictureBox()
        Me.Label_Hint = New System.Windows.Forms.Label()
        Me.Button_AddProduct = New System.Windows.Forms.Button()
        Me.TabControl_Name = New System.Windows.Forms.TabControl()
        Me.TabPage_AC = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RadioButton_Outer_AC = New System.Windows.Forms.RadioButton()
        Me.RadioButton_Inner_AC = New System.Windows.Forms.RadioButton()
        Me.Label_Wheel_Attach = New System.Windows.Forms.Label()
        Me.ComboBox_Wheel_Attach = New System.Windows.Forms.ComboBox()
        Me.TabPage_EC_DC = New System.Windows.Forms.TabPage()
        Me.GroupBox_ExtCode = New System.Windows.Forms.GroupBox()
        Me.CheckBox_RelayOut = New System.Windows.Forms.CheckBox()
        Me.CheckBox_InnerRotor = New System.Windows.Forms.CheckBox()
        Me.CheckBox_RS485 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Define = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Fire = New System.Windows.Forms.CheckBox()
        Me.CheckBox_FF = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Fault = New System.Windows.Forms.CheckBox()
        Me.CheckBox_PFC = New System.Windows.Forms.CheckBox()
        Me.TextBox_FuncExt_EC = New System.Windows.Forms.TextBox()
        Me.TextBox_OutletSize_EC = New System.Windows.Forms.TextBox()
        Me.Label_OutletSize_EC = New System.Windows.Forms.Label()
        Me.CheckBox_Auto_EC = New System.Windows.Forms.CheckBox()
        Me.Label_DesignCode_EC = New System.Windows.Forms.Label()
        Me.TextBox_DesignCode_EC = New System.Windows.Forms.TextBox()
        Me.ComboBox_Direction_Rotation_EC = New System.Windows.Forms.ComboBox()
        Me.Label_Direction_Rotation_EC = New System.Windows.Forms.Label()
        Me.ComboBox_Blades_Inlet_EC = New System.Windows.Forms.ComboBox()
        Me.Label_Blades_Inlet_EC = New System.Windows.Forms.Label()
        Me.Label_Blade_Wheel_Housing = New System.Windows.Forms.Label()
        Me.Label_FanType_EC = New System.Windows.Forms.Label()
        Me.ComboBox_Blade_Wheel_Housing = New System.Windows.Forms.ComboBox()
        Me.ComboBox_ProductType_EC = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Poles_EC = New System.Windows.Forms.ComboBox()
        Me.Label_Poles_EC = New System.Windows.Forms.Label()
        Me.ComboBox_Supply_EC = New System.Windows.Forms.ComboBox()
        Me.TextBox_Size_EC = New System.Windows.Forms.TextBox()
        Me.Label_Supply_EC = New System.Windows.Forms.Label()
        Me.Label_Size_EC = New System.Windows.Forms.Label()
        Me.GroupBox_Aircollector = New System.Windows.Forms.GroupBox()
        Me.RadioButton_AirCollector_NO = New System.Windows.Forms.RadioButton()
        Me.RadioButton_AirCollector_YES = New System.Windows.Forms.RadioButton()
        Me.GroupBox_control = New System.Windows.Forms.GroupBox()
        Me.RadioButton_Seperate = New System.Windows.Forms.RadioButton()
        Me.RadioButton_Integrated = New System.Windows.Forms.RadioButton()
        Me.GroupBox_FanTYpe = New System.Windows.Forms.GroupBox()
        Me.RadioButton_DC = New System.Windows.Forms.RadioButton()
        Me.RadioButton_EC = New System.Windows.Forms.RadioButton()
        Me.Button_ViewRuler = New System.Windows.Forms.Button()
        CType(Me.PictureBox_Hint, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl_Name.SuspendLayout()
        Me.TabPage_AC.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage_EC_DC.SuspendLayout()
        Me.GroupBox_ExtCode.SuspendLayout()
        Me.GroupBox_Aircollector.SuspendLayout()
        Me.GroupBox_control.SuspendLayout()
        Me.GroupBox_FanTYpe.SuspendLayout()
        Me.SuspendLayout()
        '
        'ComboBox_Poles
        '
        Me.ComboBox_Poles.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Poles.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ComboBox_Poles.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox_Poles.FormattingEnabled = True
        Me.ComboBox_Poles.Items.AddRange(New Object() {"2", "4", "6", "8", "10", "12"})
        Me.ComboBox_Poles.Location = New System.Drawing.Point(169, 27)
        Me.ComboBox_Poles.Name = "ComboBox_Poles"
        Me.ComboBox_Poles.Size = New System.Drawing.Size(89, 20)
        Me.ComboBox_Poles.TabIndex = 0
        '
        'Label_Poles_AC
        '
        Me.Label_Poles_AC.AutoSize = True
        Me.Label_Poles_AC.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_Poles_AC.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label_Poles_AC.Location = New System.Drawing.Point(169, 10)
        Me.Label_Poles_AC.Name = "Label_Poles_AC"
        Me.Label_Poles_AC.Size = New System.Drawing.Size(53, 12)
        Me.Label_Poles_AC.TabIndex = 1
        Me.Label_Poles_AC.Text = "电机极数"
        '
        'ComboBox_SupplyType
        '
        Me.ComboBox_SupplyType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_SupplyType.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ComboBox_SupplyType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox_SupplyType.FormattingEnabled = True
        Me.ComboBox_SupplyType.Items.AddRange(New Object() {"A：单相，100V", "B：单相，110~127V", "U：单相，190~208V", "E：单相，220~240V", "F：单相，100~270V", "C：三相，220~240V", "D：三相，380~440V", "H：三相，250~480V", "K：三相，460~500V", "M：三相，120/208V △/Y", "R：三相，200/346V △/Y", "J：三相，240/480V △/Y", "T：三相，(200~240)/(380~440)V △/Y", "G：三相，(380~440)/690V △/Y", "X：直流，12V", "Y：直流，24V", "Z：直流，48V"})
        Me.ComboBox_SupplyType.Location = New System.Drawing.Point(264, 27)
        Me.ComboBox_SupplyType.Name = "ComboBox_SupplyType"
        Me.ComboBox_SupplyType.Size = New System.Drawing.Size(242, 20)
        Me.ComboBox_SupplyType.TabIndex = 0
        '
        'Label_Supply_AC
        '
        Me.Label_Supply_AC.AutoSize = True
        Me.Label_Supply_AC.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_Supply_AC.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label_Supply_AC.Location = New System.Drawing.Point(262, 10)
        Me.Label_Supply_AC.Name = "Label_Supply_AC"
        Me.Label_Supply_AC.Size = New System.Drawing.Size(53, 12)
        Me.Label_Supply_AC.TabIndex = 1
        Me.Label_Supply_AC.Text = "电源类型"
        '
        'ComboBox_ProductType
        '
        Me.ComboBox_ProductType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_ProductType.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ComboBox_ProductType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox_ProductType.FormattingEnabled = True
        Me.ComboBox_ProductType.Items.AddRange(New Object() {"轴流风机", "离心风机", "混流风机"})
        Me.ComboBox_ProductType.Location = New System.Drawing.Point(11, 86)
        Me.ComboBox_ProductType.Name = "ComboBox_ProductType"
        Me.ComboBox_ProductType.Size = New System.Drawing.Size(247, 20)
        Me.ComboBox_ProductType.TabIndex = 0
        '
        'Label_FanType_AC
        '
        Me.Label_FanType_AC.AutoSize = True
        Me.Label_FanType_AC.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_FanType_AC.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label_FanType_AC.Location = New System.Drawing.Point(11, 71)
        Me.Label_FanType_AC.Name = "Label_FanType_AC"
        Me.Label_FanType_AC.Size = New System.Drawing.Size(53, 12)
        Me.Label_FanType_AC.TabIndex = 1
        Me.Label_FanType_AC.Text = "风机类型"
        '
        'Label_Size_AC
        '
        Me.Label_Size_AC.AutoSize = True
        Me.Label_Size_AC.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_Size_AC.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label_Size_AC.Location = New System.Drawing.Point(524, 10)
        Me.Label_Size_AC.Name = "Label_Size_AC"
        Me.Label_Size_AC.Size = New System.Drawing.Size(101, 12)
        Me.Label_Size_AC.TabIndex = 1
        Me.Label_Size_AC.Text = "风机特征尺寸(mm)"
        '
        'TextBox_Size
        '
        Me.TextBox_Size.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_Size.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox_Size.Location = New System.Drawing.Point(526, 29)
        Me.TextBox_Size.MaxLength = 3
        Me.TextBox_Size.Name = "TextBox_Size"
        Me.TextBox_Size.Size = New System.Drawing.Size(99, 21)
        Me.TextBox_Size.TabIndex = 2
        '
        'ComboBox_Blades_Inlet
        '
        Me.ComboBox_Blades_Inlet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Blades_Inlet.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ComboBox_Blades_Inlet.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox_Blades_Inlet.FormattingEnabled = True
        Me.ComboBox_Blades_Inlet.Location = New System.Drawing.Point(270, 145)
        Me.ComboBox_Blades_Inlet.Name = "ComboBox_Blades_Inlet"
        Me.ComboBox_Blades_Inlet.Size = New System.Drawing.Size(165, 20)
        Me.ComboBox_Blades_Inlet.TabIndex = 0
        '
        'Label_Direction_Rotation
        '
        Me.Label_Direction_Rotation.AutoSize = True
        Me.Label_Direction_Rotation.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_Direction_Rotation.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label_Direction_Rotation.Location = New System.Drawing.Point(9, 128)
        Me.Label_Direction_Rotation.Name = "Label_Direction_Rotation"
        Me.Label_Direction_Rotation.Size = New System.Drawing.Size(107, 12)
        Me.Label_Direction_Rotation.TabIndex = 1
        Me.Label_Direction_Rotation.Text = "风向/风轮旋向特征"
        '
        'ComboBox_Direction_Rotation
        '
        Me.ComboBox_Direction_Rotation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Direction_Rotation.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ComboBox_Direction_Rotation.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox_Direction_Rotation.FormattingEnabled = True
        Me.ComboBox_Direction_Rotation.Location = New System.Drawing.Point(11, 145)
        Me.ComboBox_Direction_Rotation.Name = "ComboBox_Direction_Rotation"
        Me.ComboBox_Direction_Rotation.Size = New System.Drawing.Size(247, 20)
        Me.ComboBox_Direction_Rotation.TabIndex = 0
        '
        'Label_Blades_Inlet
        '
        Me.Label_Blades_Inlet.AutoSize = True
        Me.Label_Blades_Inlet.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_Blades_Inlet.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label_Blades_Inlet.Location = New System.Drawing.Point(269, 128)
        Me.Label_Blades_Inlet.Name = "Label_Blades_Inlet"
        Me.Label_Blades_Inlet.Size = New System.Drawing.Size(119, 12)
        Me.Label_Blades_Inlet.TabIndex = 1
        Me.Label_Blades_Inlet.Text = "叶片数/进风形式特征"
        '
        'ComboBox_ProductFunc
        '
        Me.ComboBox_ProductFunc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_ProductFunc.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ComboBox_ProductFunc.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox_ProductFunc.FormattingEnabled = True
        Me.ComboBox_ProductFunc.Location = New System.Drawing.Point(485, 30)
        Me.ComboBox_ProductFunc.Name = "ComboBox_ProductFunc"
        Me.ComboBox_ProductFunc.Size = New System.Drawing.Size(226, 20)
        Me.ComboBox_ProductFunc.TabIndex = 0
        '
        'ComboBox_Housing_MASK_EC
        '
        Me.ComboBox_Housing_MASK_EC.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Housing_MASK_EC.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ComboBox_Housing_MASK_EC.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox_Housing_MASK_EC.FormattingEnabled = True
        Me.ComboBox_Housing_MASK_EC.Location = New System.Drawing.Point(260, 140)
        Me.ComboBox_Housing_MASK_EC.Name = "ComboBox_Housing_MASK_EC"
        Me.ComboBox_Housing_MASK_EC.Size = New System.Drawing.Size(253, 20)
        Me.ComboBox_Housing_MASK_EC.TabIndex = 0
        '
        'ComboBox_Mask_Housing
        '
        Me.ComboBox_Mask_Housing.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Mask_Housing.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ComboBox_Mask_Housing.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox_Mask_Housing.FormattingEnabled = True
        Me.ComboBox_Mask_Housing.Location = New System.Drawing.Point(11, 203)
        Me.ComboBox_Mask_Housing.Name = "ComboBox_Mask_Housing"
        Me.ComboBox_Mask_Housing.Size = New System.Drawing.Size(247, 20)
        Me.ComboBox_Mask_Housing.TabIndex = 0
        '
        'Label_Mask_Housing
        '
        Me.Label_Mask_Housing.AutoSize = True
        Me.Label_Mask_Housing.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_Mask_Housing.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label_Mask_Housing.Location = New System.Drawing.Point(9, 188)
        Me.Label_Mask_Housing.Name = "Label_Mask_Housing"
        Me.Label_Mask_Housing.Size = New System.Drawing.Size(107, 12)
        Me.Label_Mask_Housing.TabIndex = 1
        Me.Label_Mask_Housing.Text = "网罩类型/外壳类型"
        '
        'TextBox_OutletSize
        '
        Me.TextBox_OutletSize.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_OutletSize.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox_OutletSize.Location = New System.Drawing.Point(268, 86)
        Me.TextBox_OutletSize.MaxLength = 3
        Me.TextBox_OutletSize.Name = "TextBox_OutletSize"
        Me.TextBox_OutletSize.Size = New System.Drawing.Size(87, 21)
        Me.TextBox_OutletSize.TabIndex = 2
        '
        'Label_OutletSize
        '
        Me.Label_OutletSize.AutoSize = True
        Me.Label_OutletSize.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_OutletSize.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label_OutletSize.Location = New System.Drawing.Point(266, 69)
        Me.Label_OutletSize.Name = "Label_OutletSize"
        Me.Label_OutletSize.Size = New System.Drawing.Size(89, 12)
        Me.Label_OutletSize.TabIndex = 1
        Me.Label_OutletSize.Text = "出风口直径(mm)"
        '
        'Label_Housing_Mask_EC
        '
        Me.Label_Housing_Mask_EC.AutoSize = True
        Me.Label_Housing_Mask_EC.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_Housing_Mask_EC.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label_Housing_Mask_EC.Location = New System.Drawing.Point(258, 125)
        Me.Label_Housing_Mask_EC.Name = "Label_Housing_Mask_EC"
        Me.Label_Housing_Mask_EC.Size = New System.Drawing.Size(89, 12)
        Me.Label_Housing_Mask_EC.TabIndex = 1
        Me.Label_Housing_Mask_EC.Text = "外壳、网罩特征"
        '
        'Label_Func_EC
        '
        Me.Label_Func_EC.AutoSize = True
        Me.Label_Func_EC.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_Func_EC.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label_Func_EC.Location = New System.Drawing.Point(490, 13)
        Me.Label_Func_EC.Name = "Label_Func_EC"
        Me.Label_Func_EC.Size = New System.Drawing.Size(53, 12)
        Me.Label_Func_EC.TabIndex = 1
        Me.Label_Func_EC.Text = "风机用途"
        '
        'TextBox_DesignCode_AC
        '
        Me.TextBox_DesignCode_AC.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_DesignCode_AC.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox_DesignCode_AC.Location = New System.Drawing.Point(71, 288)
        Me.TextBox_DesignCode_AC.MaxLength = 3
        Me.TextBox_DesignCode_AC.Name = "TextBox_DesignCode_AC"
        Me.TextBox_DesignCode_AC.Size = New System.Drawing.Size(53, 21)
        Me.TextBox_DesignCode_AC.TabIndex = 2
        '
        'Label_DisignCode_AC
        '
        Me.Label_DisignCode_AC.AutoSize = True
        Me.Label_DisignCode_AC.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_DisignCode_AC.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label_DisignCode_AC.Location = New System.Drawing.Point(12, 291)
        Me.Label_DisignCode_AC.Name = "Label_DisignCode_AC"
        Me.Label_DisignCode_AC.Size = New System.Drawing.Size(53, 12)
        Me.Label_DisignCode_AC.TabIndex = 1
        Me.Label_DisignCode_AC.Text = "设计代码"
        '
        'CheckBox_Auto_AC
        '
        Me.CheckBox_Auto_AC.AutoSize = True
        Me.CheckBox_Auto_AC.Location = New System.Drawing.Point(131, 289)
        Me.CheckBox_Auto_AC.Name = "CheckBox_Auto_AC"
        Me.CheckBox_Auto_AC.Size = New System.Drawing.Size(180, 16)
        Me.CheckBox_Auto_AC.TabIndex = 4
        Me.CheckBox_Auto_AC.Text = "自动生成(需连接完整产品库)"
        Me.CheckBox_Auto_AC.UseVisualStyleBackColor = True
        '
        'Button_generate
        '
        Me.Button_generate.Location = New System.Drawing.Point(9, 417)
        Me.Button_generate.Name = "Button_generate"
        Me.Button_generate.Size = New System.Drawing.Size(73, 25)
        Me.Button_generate.TabIndex = 5
        Me.Button_generate.Text = "生成型号"
        Me.Button_generate.UseVisualStyleBackColor = True
        '
        'TextBox_result
        '
        Me.TextBox_result.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_result.ForeColor = System.Drawing.Color.Red
        Me.TextBox_result.Location = New System.Drawing.Point(88, 416)
        Me.TextBox_result.Name = "TextBox_result"
        Me.TextBox_result.Size = New System.Drawing.Size(354, 26)
        Me.TextBox_result.TabIndex = 6
        '
        'Button_close
        '
        Me.Button_close.Location = New System.Drawing.Point(673, 448)
        Me.Button_close.Name = "Button_close"
        Me.Button_close.Size = New System.Drawing.Size(73, 25)
        Me.Button_close.TabIndex = 5
        Me.Button_close.Text = "关闭"
        Me.Button_close.UseVisualStyleBackColor = True
        '
        'PictureBox_Hint
        '
        Me.PictureBox_Hint.Image = My.Resources.Resources.NG
        Me.PictureBox_Hint.Location = New System.Drawing.Point(448, 416)
        Me.PictureBox_Hint.Name = "PictureBox_Hint"
        Me.PictureBox_Hint.Size = New System.Drawing.Size(28, 26)
        Me.PictureBox_Hint.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox_Hint.TabIndex = 8
        Me.PictureBox_Hint.TabStop = False
        '
        'Label_Hint
        '
        Me.Label_Hint.AutoSize = True
        Me.Label_Hint.Location = New System.Drawing.Point(481, 423)
        Me.Label_Hint.Name = "Label_Hint"
        Me.Label_Hint.Size = New System.Drawing.Size(65, 12)
        Me.Label_Hint.TabIndex = 9
        Me.Label_Hint.Text = "Label_hint"
        '
        'Button_AddProduct
        '
        Me.Button_AddProduct.Location = New System.Drawing.Point(9, 448)
        Me.Button_AddProduct.Name = "Button_AddProduct"
        Me.Button_AddProduct.Size = New System.Drawing.Size(104, 24)
        Me.Button_AddProduct.TabIndex = 10
        Me.Button_AddProduct.Text = "添加至产品库"
        Me.Button_AddProduct.UseVisualStyleBackColor = True
        '
        'TabControl_Name
        '
        Me.TabControl_Name.Controls.Add(Me.TabPage_AC)
        Me.TabControl_Name.Controls.Add(Me.TabPage_EC_DC)
        Me.TabControl_Name.Location = New System.Drawing.Point(12, 12)
        Me.TabControl_Name.Name = "TabControl_Name"
        Me.TabControl_Name.SelectedIndex = 0
        Me.TabControl_Name.Size = New System.Drawing.Size(738, 398)
        Me.TabControl_Name.TabIndex = 11
        '
        'TabPage_AC
        '
        Me.TabPage_AC.Controls.Add(Me.GroupBox1)
        Me.TabPage_AC.Controls.Add(Me.ComboBox_Poles)
        Me.TabPage_AC.Controls.Add(Me.Label_Wheel_Attach)
        Me.TabPage_AC.Controls.Add(Me.ComboBox_Mask_Housing)
        Me.TabPage_AC.Controls.Add(Me.Label_Mask_Housing)
        Me.TabPage_AC.Controls.Add(Me.ComboBox_Blades_Inlet)
        Me.TabPage_AC.Controls.Add(Me.Label_Blades_Inlet)
        Me.TabPage_AC.Controls.Add(Me.Label_FanType_AC)
        Me.TabPage_AC.Controls.Add(Me.CheckBox_Auto_AC)
        Me.TabPage_AC.Controls.Add(Me.Label_DisignCode_AC)
        Me.TabPage_AC.Controls.Add(Me.ComboBox_Wheel_Attach)
        Me.TabPage_AC.Controls.Add(Me.TextBox_DesignCode_AC)
        Me.TabPage_AC.Controls.Add(Me.TextBox_OutletSize)
        Me.TabPage_AC.Controls.Add(Me.ComboBox_Direction_Rotation)
        Me.TabPage_AC.Controls.Add(Me.ComboBox_ProductType)
        Me.TabPage_AC.Controls.Add(Me.Label_Direction_Rotation)
        Me.TabPage_AC.Controls.Add(Me.Label_OutletSize)
        Me.TabPage_AC.Controls.Add(Me.Label_Poles_AC)
        Me.TabPage_AC.Controls.Add(Me.ComboBox_SupplyType)
        Me.TabPage_AC.Controls.Add(Me.TextBox_Size)
        Me.TabPage_AC.Controls.Add(Me.Label_Supply_AC)
        Me.TabPage_AC.Controls.Add(Me.Label_Size_AC)
        Me.TabPage_AC.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_AC.Name = "TabPage_AC"
        Me.TabPage_AC.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_AC.Size = New System.Drawing.Size(730, 372)
        Me.TabPage_AC.TabIndex = 0
        Me.TabPage_AC.Text = "AC风机"
        Me.TabPage_AC.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioButton_Outer_AC)
        Me.GroupBox1.Controls.Add(Me.RadioButton_Inner_AC)
        Me.GroupBox1.Location = New System.Drawing.Point(11, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(152, 47)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "电机结构"
        '
        'RadioButton_Outer_AC
        '
        Me.RadioButton_Outer_AC.AutoSize = True
        Me.RadioButton_Outer_AC.Checked = True
        Me.RadioButton_Outer_AC.Location = New System.Drawing.Point(6, 20)
        Me.RadioButton_Outer_AC.Name = "RadioButton_Outer_AC"
        Me.RadioButton_Outer_AC.Size = New System.Drawing.Size(59, 16)
        Me.RadioButton_Outer_AC.TabIndex = 5
        Me.RadioButton_Outer_AC.TabStop = True
        Me.RadioButton_Outer_AC.Text = "外转子"
        Me.RadioButton_Outer_AC.UseVisualStyleBackColor = True
        '
        'RadioButton_Inner_AC
        '
        Me.RadioButton_Inner_AC.AutoSize = True
        Me.RadioButton_Inner_AC.Location = New System.Drawing.Point(87, 20)
        Me.RadioButton_Inner_AC.Name = "RadioButton_Inner_AC"
        Me.RadioButton_Inner_AC.Size = New System.Drawing.Size(59, 16)
        Me.RadioButton_Inner_AC.TabIndex = 5
        Me.RadioButton_Inner_AC.Text = "内转子"
        Me.RadioButton_Inner_AC.UseVisualStyleBackColor = True
        '
        'Label_Wheel_Attach
        '
        Me.Label_Wheel_Attach.AutoSize = True
        Me.Label_Wheel_Attach.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_Wheel_Attach.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label_Wheel_Attach.Location = New System.Drawing.Point(375, 71)
        Me.Label_Wheel_Attach.Name = "Label_Wheel_Attach"
        Me.Label_Wheel_Attach.Size = New System.Drawing.Size(107, 12)
        Me.Label_Wheel_Attach.TabIndex = 1
        Me.Label_Wheel_Attach.Text = "风机附件/风轮类型"
        '
        'ComboBox_Wheel_Attach
        '
        Me.ComboBox_Wheel_Attach.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Wheel_Attach.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ComboBox_Wheel_Attach.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox_Wheel_Attach.FormattingEnabled = True
        Me.ComboBox_Wheel_Attach.Items.AddRange(New Object() {"轴流风机", "离心风机", "混流风机"})
        Me.ComboBox_Wheel_Attach.Location = New System.Drawing.Point(375, 86)
        Me.ComboBox_Wheel_Attach.Name = "ComboBox_Wheel_Attach"
        Me.ComboBox_Wheel_Attach.Size = New System.Drawing.Size(250, 20)
        Me.ComboBox_Wheel_Attach.TabIndex = 0
        '
        'TabPage_EC_DC
        '
        Me.TabPage_EC_DC.Controls.Add(Me.GroupBox_ExtCode)
        Me.TabPage_EC_DC.Controls.Add(Me.TextBox_OutletSize_EC)
        Me.TabPage_EC_DC.Controls.Add(Me.Label_OutletSize_EC)
        Me.TabPage_EC_DC.Controls.Add(Me.CheckBox_Auto_EC)
        Me.TabPage_EC_DC.Controls.Add(Me.Label_DesignCode_EC)
        Me.TabPage_EC_DC.Controls.Add(Me.TextBox_DesignCode_EC)
        Me.TabPage_EC_DC.Controls.Add(Me.ComboBox_Direction_Rotation_EC)
        Me.TabPage_EC_DC.Controls.Add(Me.Label_Direction_Rotation_EC)
        Me.TabPage_EC_DC.Controls.Add(Me.ComboBox_Blades_Inlet_EC)
        Me.TabPage_EC_DC.Controls.Add(Me.Label_Blades_Inlet_EC)
        Me.TabPage_EC_DC.Controls.Add(Me.Label_Blade_Wheel_Housing)
        Me.TabPage_EC_DC.Controls.Add(Me.Label_FanType_EC)
        Me.TabPage_EC_DC.Controls.Add(Me.ComboBox_Blade_Wheel_Housing)
        Me.TabPage_EC_DC.Controls.Add(Me.ComboBox_ProductType_EC)
        Me.TabPage_EC_DC.Controls.Add(Me.ComboBox_Poles_EC)
        Me.TabPage_EC_DC.Controls.Add(Me.Label_Poles_EC)
        Me.TabPage_EC_DC.Controls.Add(Me.ComboBox_Supply_EC)
        Me.TabPage_EC_DC.Controls.Add(Me.TextBox_Size_EC)
        Me.TabPage_EC_DC.Controls.Add(Me.Label_Supply_EC)
        Me.TabPage_EC_DC.Controls.Add(Me.Label_Size_EC)
        Me.TabPage_EC_DC.Controls.Add(Me.GroupBox_Aircollector)
        Me.TabPage_EC_DC.Controls.Add(Me.GroupBox_control)
        Me.TabPage_EC_DC.Controls.Add(Me.GroupBox_FanTYpe)
        Me.TabPage_EC_DC.Controls.Add(Me.ComboBox_ProductFunc)
        Me.TabPage_EC_DC.Controls.Add(Me.ComboBox_Housing_MASK_EC)
        Me.TabPage_EC_DC.Controls.Add(Me.Label_Func_EC)
        Me.TabPage_EC_DC.Controls.Add(Me.Label_Housing_Mask_EC)
        Me.TabPage_EC_DC.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_EC_DC.Name = "TabPage_EC_DC"
        Me.TabPage_EC_DC.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_EC_DC.Size = New System.Drawing.Size(730, 372)
        Me.TabPage_EC_DC.TabIndex = 1
        Me.TabPage_EC_DC.Text = "EC/DC风机"
        Me.TabPage_EC_DC.UseVisualStyleBackColor = True
        '
        'GroupBox_ExtCode
        '
        Me.GroupBox_ExtCode.Controls.Add(Me.CheckBox_RelayOut)
        Me.GroupBox_ExtCode.Controls.Add(Me.CheckBox_InnerRotor)
        Me.GroupBox_ExtCode.Controls.Add(Me.CheckBox_RS485)
        Me.GroupBox_ExtCode.Controls.Add(Me.CheckBox_Define)
        Me.GroupBox_ExtCode.Controls.Add(Me.CheckBox_Fire)
        Me.GroupBox_ExtCode.Controls.Add(Me.CheckBox_FF)
        Me.GroupBox_ExtCode.Controls.Add(Me.CheckBox_Fault)
        Me.GroupBox_ExtCode.Controls.Add(Me.CheckBox_PFC)
        Me.GroupBox_ExtCode.Controls.Add(Me.TextBox_FuncExt_EC)
        Me.GroupBox_ExtCode.Location = New System.Drawing.Point(8, 229)
        Me.GroupBox_ExtCode.Name = "GroupBox_ExtCode"
        Me.GroupBox_ExtCode.Size = New System.Drawing.Size(703, 129)
        Me.GroupBox_ExtCode.TabIndex = 26
        Me.GroupBox_ExtCode.TabStop = False
        Me.GroupBox_ExtCode.Text = "扩展功能代码"
        '
        'CheckBox_RelayOut
        '
        Me.CheckBox_RelayOut.AutoSize = True
        Me.CheckBox_RelayOut.Location = New System.Drawing.Point(575, 20)
        Me.CheckBox_RelayOut.Name = "CheckBox_RelayOut"
        Me.CheckBox_RelayOut.Size = New System.Drawing.Size(120, 16)
        Me.CheckBox_RelayOut.TabIndex = 0
        Me.CheckBox_RelayOut.Text = "F:继电器故障报警"
        Me.CheckBox_RelayOut.UseVisualStyleBackColor = True
        '
        'CheckBox_InnerRotor
        '
        Me.CheckBox_InnerRotor.AutoSize = True
        Me.CheckBox_InnerRotor.Location = New System.Drawing.Point(394, 20)
        Me.CheckBox_InnerRotor.Name = "CheckBox_InnerRotor"
        Me.CheckBox_InnerRotor.Size = New System.Drawing.Size(120, 16)
        Me.CheckBox_InnerRotor.TabIndex = 0
        Me.CheckBox_InnerRotor.Text = "N:内转子电机结构"
        Me.CheckBox_InnerRotor.UseVisualStyleBackColor = True
        '
        'CheckBox_RS485
        '
        Me.CheckBox_RS485.AutoSize = True
        Me.CheckBox_RS485.Location = New System.Drawing.Point(195, 20)
        Me.CheckBox_RS485.Name = "CheckBox_RS485"
        Me.CheckBox_RS485.Size = New System.Drawing.Size(138, 16)
        Me.CheckBox_RS485.TabIndex = 0
        Me.CheckBox_RS485.Text = "R:控制器带RS485接口"
        Me.CheckBox_RS485.UseVisualStyleBackColor = True
        '
        'CheckBox_Define
        '
        Me.CheckBox_Define.AutoSize = True
        Me.CheckBox_Define.Location = New System.Drawing.Point(8, 86)
        Me.CheckBox_Define.Name = "CheckBox_Define"
        Me.CheckBox_Define.Size = New System.Drawing.Size(132, 16)
        Me.CheckBox_Define.TabIndex = 0
        Me.CheckBox_Define.Text = "自定义扩展功能代码"
        Me.CheckBox_Define.UseVisualStyleBackColor = True
        '
        'CheckBox_Fire
        '
        Me.CheckBox_Fire.AutoSize = True
        Me.CheckBox_Fire.Location = New System.Drawing.Point(394, 52)
        Me.CheckBox_Fire.Name = "CheckBox_Fire"
        Me.CheckBox_Fire.Size = New System.Drawing.Size(132, 16)
        Me.CheckBox_Fire.TabIndex = 0
        Me.CheckBox_Fire.Text = "H:控制器带火警功能"
        Me.CheckBox_Fire.UseVisualStyleBackColor = True
        '
        'CheckBox_FF
        '
        Me.CheckBox_FF.AutoSize = True
        Me.CheckBox_FF.Location = New System.Drawing.Point(195, 52)
        Me.CheckBox_FF.Name = "CheckBox_FF"
        Me.CheckBox_FF.Size = New System.Drawing.Size(84, 16)
        Me.CheckBox_FF.TabIndex = 0
        Me.CheckBox_FF.Text = "S:防腐设计"
        Me.CheckBox_FF.UseVisualStyleBackColor = True
        '
        'CheckBox_Fault
        '
        Me.CheckBox_Fault.AutoSize = True
        Me.CheckBox_Fault.Location = New System.Drawing.Point(8, 52)
        Me.CheckBox_Fault.Name = "CheckBox_Fault"
        Me.CheckBox_Fault.Size = New System.Drawing.Size(120, 16)
        Me.CheckBox_Fault.TabIndex = 0
        Me.CheckBox_Fault.Text = "T:控制器故障告警"
        Me.CheckBox_Fault.UseVisualStyleBackColor = True
        '
        'CheckBox_PFC
        '
        Me.CheckBox_PFC.AutoSize = True
        Me.CheckBox_PFC.Location = New System.Drawing.Point(8, 20)
        Me.CheckBox_PFC.Name = "CheckBox_PFC"
        Me.CheckBox_PFC.Size = New System.Drawing.Size(126, 16)
        Me.CheckBox_PFC.TabIndex = 0
        Me.CheckBox_PFC.Text = "P:控制器带PFC模块"
        Me.CheckBox_PFC.UseVisualStyleBackColor = True
        '
        'TextBox_FuncExt_EC
        '
        Me.TextBox_FuncExt_EC.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_FuncExt_EC.ForeColor = System.Drawing.Color.Blue
        Me.TextBox_FuncExt_EC.Location = New System.Drawing.Point(146, 84)
        Me.TextBox_FuncExt_EC.MaxLength = 5
        Me.TextBox_FuncExt_EC.Name = "TextBox_FuncExt_EC"
        Me.TextBox_FuncExt_EC.Size = New System.Drawing.Size(102, 21)
        Me.TextBox_FuncExt_EC.TabIndex = 22
        Me.TextBox_FuncExt_EC.Text = "[最多5个字母]"
        Me.TextBox_FuncExt_EC.Visible = False
        '
        'TextBox_OutletSize_EC
        '
        Me.TextBox_OutletSize_EC.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_OutletSize_EC.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox_OutletSize_EC.Location = New System.Drawing.Point(535, 140)
        Me.TextBox_OutletSize_EC.MaxLength = 3
        Me.TextBox_OutletSize_EC.Name = "TextBox_OutletSize_EC"
        Me.TextBox_OutletSize_EC.Size = New System.Drawing.Size(87, 21)
        Me.TextBox_OutletSize_EC.TabIndex = 24
        '
        'Label_OutletSize_EC
        '
        Me.Label_OutletSize_EC.AutoSize = True
        Me.Label_OutletSize_EC.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_OutletSize_EC.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label_OutletSize_EC.Location = New System.Drawing.Point(533, 123)
        Me.Label_OutletSize_EC.Name = "Label_OutletSize_EC"
        Me.Label_OutletSize_EC.Size = New System.Drawing.Size(89, 12)
        Me.Label_OutletSize_EC.TabIndex = 23
        Me.Label_OutletSize_EC.Text = "出风口直径(mm)"
        '
        'CheckBox_Auto_EC
        '
        Me.CheckBox_Auto_EC.AutoSize = True
        Me.CheckBox_Auto_EC.Location = New System.Drawing.Point(131, 185)
        Me.CheckBox_Auto_EC.Name = "CheckBox_Auto_EC"
        Me.CheckBox_Auto_EC.Size = New System.Drawing.Size(180, 16)
        Me.CheckBox_Auto_EC.TabIndex = 19
        Me.CheckBox_Auto_EC.Text = "自动生成(需连接完整产品库)"
        Me.CheckBox_Auto_EC.UseVisualStyleBackColor = True
        '
        'Label_DesignCode_EC
        '
        Me.Label_DesignCode_EC.AutoSize = True
        Me.Label_DesignCode_EC.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_DesignCode_EC.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label_DesignCode_EC.Location = New System.Drawing.Point(12, 187)
        Me.Label_DesignCode_EC.Name = "Label_DesignCode_EC"
        Me.Label_DesignCode_EC.Size = New System.Drawing.Size(53, 12)
        Me.Label_DesignCode_EC.TabIndex = 17
        Me.Label_DesignCode_EC.Text = "设计代码"
        '
        'TextBox_DesignCode_EC
        '
        Me.TextBox_DesignCode_EC.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_DesignCode_EC.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox_DesignCode_EC.Location = New System.Drawing.Point(71, 184)
        Me.TextBox_DesignCode_EC.MaxLength = 3
        Me.TextBox_DesignCode_EC.Name = "TextBox_DesignCode_EC"
        Me.TextBox_DesignCode_EC.Size = New System.Drawing.Size(53, 21)
        Me.TextBox_DesignCode_EC.TabIndex = 18
        '
        'ComboBox_Direction_Rotation_EC
        '
        Me.ComboBox_Direction_Rotation_EC.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Direction_Rotation_EC.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ComboBox_Direction_Rotation_EC.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox_Direction_Rotation_EC.FormattingEnabled = True
        Me.ComboBox_Direction_Rotation_EC.Location = New System.Drawing.Point(561, 87)
        Me.ComboBox_Direction_Rotation_EC.Name = "ComboBox_Direction_Rotation_EC"
        Me.ComboBox_Direction_Rotation_EC.Size = New System.Drawing.Size(169, 20)
        Me.ComboBox_Direction_Rotation_EC.TabIndex = 15
        '
        'Label_Direction_Rotation_EC
        '
        Me.Label_Direction_Rotation_EC.AutoSize = True
        Me.Label_Direction_Rotation_EC.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_Direction_Rotation_EC.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label_Direction_Rotation_EC.Location = New System.Drawing.Point(559, 69)
        Me.Label_Direction_Rotation_EC.Name = "Label_Direction_Rotation_EC"
        Me.Label_Direction_Rotation_EC.Size = New System.Drawing.Size(83, 12)
        Me.Label_Direction_Rotation_EC.TabIndex = 16
        Me.Label_Direction_Rotation_EC.Text = "风向/风轮旋向"
        '
        'ComboBox_Blades_Inlet_EC
        '
        Me.ComboBox_Blades_Inlet_EC.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Blades_Inlet_EC.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ComboBox_Blades_Inlet_EC.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox_Blades_Inlet_EC.FormattingEnabled = True
        Me.ComboBox_Blades_Inlet_EC.Location = New System.Drawing.Point(389, 87)
        Me.ComboBox_Blades_Inlet_EC.Name = "ComboBox_Blades_Inlet_EC"
        Me.ComboBox_Blades_Inlet_EC.Size = New System.Drawing.Size(165, 20)
        Me.ComboBox_Blades_Inlet_EC.TabIndex = 13
        '
        'Label_Blades_Inlet_EC
        '
        Me.Label_Blades_Inlet_EC.AutoSize = True
        Me.Label_Blades_Inlet_EC.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_Blades_Inlet_EC.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label_Blades_Inlet_EC.Location = New System.Drawing.Point(388, 69)
        Me.Label_Blades_Inlet_EC.Name = "Label_Blades_Inlet_EC"
        Me.Label_Blades_Inlet_EC.Size = New System.Drawing.Size(119, 12)
        Me.Label_Blades_Inlet_EC.TabIndex = 14
        Me.Label_Blades_Inlet_EC.Text = "叶片数/进风形式特征"
        '
        'Label_Blade_Wheel_Housing
        '
        Me.Label_Blade_Wheel_Housing.AutoSize = True
        Me.Label_Blade_Wheel_Housing.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_Blade_Wheel_Housing.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label_Blade_Wheel_Housing.Location = New System.Drawing.Point(212, 69)
        Me.Label_Blade_Wheel_Housing.Name = "Label_Blade_Wheel_Housing"
        Me.Label_Blade_Wheel_Housing.Size = New System.Drawing.Size(161, 12)
        Me.Label_Blade_Wheel_Housing.TabIndex = 11
        Me.Label_Blade_Wheel_Housing.Text = "风叶类型/风轮类型/外壳类型"
        '
        'Label_FanType_EC
        '
        Me.Label_FanType_EC.AutoSize = True
        Me.Label_FanType_EC.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_FanType_EC.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label_FanType_EC.Location = New System.Drawing.Point(10, 72)
        Me.Label_FanType_EC.Name = "Label_FanType_EC"
        Me.Label_FanType_EC.Size = New System.Drawing.Size(53, 12)
        Me.Label_FanType_EC.TabIndex = 12
        Me.Label_FanType_EC.Text = "风机类型"
        '
        'ComboBox_Blade_Wheel_Housing
        '
        Me.ComboBox_Blade_Wheel_Housing.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Blade_Wheel_Housing.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ComboBox_Blade_Wheel_Housing.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox_Blade_Wheel_Housing.FormattingEnabled = True
        Me.ComboBox_Blade_Wheel_Housing.Items.AddRange(New Object() {"轴流风机", "离心风机", "混流风机"})
        Me.ComboBox_Blade_Wheel_Housing.Location = New System.Drawing.Point(212, 87)
        Me.ComboBox_Blade_Wheel_Housing.Name = "ComboBox_Blade_Wheel_Housing"
        Me.ComboBox_Blade_Wheel_Housing.Size = New System.Drawing.Size(165, 20)
        Me.ComboBox_Blade_Wheel_Housing.TabIndex = 9
        '
        'ComboBox_ProductType_EC
        '
        Me.ComboBox_ProductType_EC.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_ProductType_EC.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ComboBox_ProductType_EC.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox_ProductType_EC.FormattingEnabled = True
        Me.ComboBox_ProductType_EC.Items.AddRange(New Object() {"轴流风机", "离心风机", "混流风机"})
        Me.ComboBox_ProductType_EC.Location = New System.Drawing.Point(10, 87)
        Me.ComboBox_ProductType_EC.Name = "ComboBox_ProductType_EC"
        Me.ComboBox_ProductType_EC.Size = New System.Drawing.Size(195, 20)
        Me.ComboBox_ProductType_EC.TabIndex = 10
        '
        'ComboBox_Poles_EC
        '
        Me.ComboBox_Poles_EC.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Poles_EC.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ComboBox_Poles_EC.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox_Poles_EC.FormattingEnabled = True
        Me.ComboBox_Poles_EC.Items.AddRange(New Object() {"2", "4", "6", "8", "10", "12"})
        Me.ComboBox_Poles_EC.Location = New System.Drawing.Point(152, 31)
        Me.ComboBox_Poles_EC.Name = "ComboBox_Poles_EC"
        Me.ComboBox_Poles_EC.Size = New System.Drawing.Size(89, 20)
        Me.ComboBox_Poles_EC.TabIndex = 4
        '
        'Label_Poles_EC
        '
        Me.Label_Poles_EC.AutoSize = True
        Me.Label_Poles_EC.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_Poles_EC.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label_Poles_EC.Location = New System.Drawing.Point(152, 14)
        Me.Label_Poles_EC.Name = "Label_Poles_EC"
        Me.Label_Poles_EC.Size = New System.Drawing.Size(53, 12)
        Me.Label_Poles_EC.TabIndex = 7
        Me.Label_Poles_EC.Text = "电机极数"
        '
        'ComboBox_Supply_EC
        '
        Me.ComboBox_Supply_EC.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Supply_EC.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ComboBox_Supply_EC.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox_Supply_EC.FormattingEnabled = True
        Me.ComboBox_Supply_EC.Items.AddRange(New Object() {"A：单相，100V", "B：单相，110~127V", "U：单相，190~208V", "E：单相，220~240V", "F：单相，100~270V", "C：三相，220~240V", "D：三相，380~440V", "H：三相，250~480V", "K：三相，460~500V", "M：三相，120/208V △/Y", "R：三相，200/346V △/Y", "J：三相，240/480V △/Y", "T：三相，(200~240)/(380~440)V △/Y", "G：三相，(380~440)/690V △/Y", "X：直流，12V", "Y：直流，24V", "Z：直流，48V"})
        Me.ComboBox_Supply_EC.Location = New System.Drawing.Point(260, 31)
        Me.ComboBox_Supply_EC.Name = "ComboBox_Supply_EC"
        Me.ComboBox_Supply_EC.Size = New System.Drawing.Size(102, 20)
        Me.ComboBox_Supply_EC.TabIndex = 3
        '
        'TextBox_Size_EC
        '
        Me.TextBox_Size_EC.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_Size_EC.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox_Size_EC.Location = New System.Drawing.Point(376, 33)
        Me.TextBox_Size_EC.MaxLength = 3
        Me.TextBox_Size_EC.Name = "TextBox_Size_EC"
        Me.TextBox_Size_EC.Size = New System.Drawing.Size(99, 21)
        Me.TextBox_Size_EC.TabIndex = 8
        '
        'Label_Supply_EC
        '
        Me.Label_Supply_EC.AutoSize = True
        Me.Label_Supply_EC.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_Supply_EC.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label_Supply_EC.Location = New System.Drawing.Point(258, 14)
        Me.Label_Supply_EC.Name = "Label_Supply_EC"
        Me.Label_Supply_EC.Size = New System.Drawing.Size(53, 12)
        Me.Label_Supply_EC.TabIndex = 5
        Me.Label_Supply_EC.Text = "电源类型"
        '
        'Label_Size_EC
        '
        Me.Label_Size_EC.AutoSize = True
        Me.Label_Size_EC.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_Size_EC.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label_Size_EC.Location = New System.Drawing.Point(374, 14)
        Me.Label_Size_EC.Name = "Label_Size_EC"
        Me.Label_Size_EC.Size = New System.Drawing.Size(101, 12)
        Me.Label_Size_EC.TabIndex = 6
        Me.Label_Size_EC.Text = "风机特征尺寸(mm)"
        '
        'GroupBox_Aircollector
        '
        Me.GroupBox_Aircollector.Controls.Add(Me.RadioButton_AirCollector_NO)
        Me.GroupBox_Aircollector.Controls.Add(Me.RadioButton_AirCollector_YES)
        Me.GroupBox_Aircollector.Location = New System.Drawing.Point(7, 121)
        Me.GroupBox_Aircollector.Name = "GroupBox_Aircollector"
        Me.GroupBox_Aircollector.Size = New System.Drawing.Size(94, 44)
        Me.GroupBox_Aircollector.TabIndex = 2
        Me.GroupBox_Aircollector.TabStop = False
        Me.GroupBox_Aircollector.Text = "集流器"
        '
        'RadioButton_AirCollector_NO
        '
        Me.RadioButton_AirCollector_NO.AutoSize = True
        Me.RadioButton_AirCollector_NO.Location = New System.Drawing.Point(50, 21)
        Me.RadioButton_AirCollector_NO.Name = "RadioButton_AirCollector_NO"
        Me.RadioButton_AirCollector_NO.Size = New System.Drawing.Size(35, 16)
        Me.RadioButton_AirCollector_NO.TabIndex = 0
        Me.RadioButton_AirCollector_NO.Text = "无"
        Me.RadioButton_AirCollector_NO.UseVisualStyleBackColor = True
        '
        'RadioButton_AirCollector_YES
        '
        Me.RadioButton_AirCollector_YES.AutoSize = True
        Me.RadioButton_AirCollector_YES.Checked = True
        Me.RadioButton_AirCollector_YES.Location = New System.Drawing.Point(9, 21)
        Me.RadioButton_AirCollector_YES.Name = "RadioButton_AirCollector_YES"
        Me.RadioButton_AirCollector_YES.Size = New System.Drawing.Size(35, 16)
        Me.RadioButton_AirCollector_YES.TabIndex = 0
        Me.RadioButton_AirCollector_YES.TabStop = True
        Me.RadioButton_AirCollector_YES.Text = "有"
        Me.RadioButton_AirCollector_YES.UseVisualStyleBackColor = True
        '
        'GroupBox_control
        '
        Me.GroupBox_control.Controls.Add(Me.RadioButton_Seperate)
        Me.GroupBox_control.Controls.Add(Me.RadioButton_Integrated)
        Me.GroupBox_control.Location = New System.Drawing.Point(107, 121)
        Me.GroupBox_control.Name = "GroupBox_control"
        Me.GroupBox_control.Size = New System.Drawing.Size(140, 44)
        Me.GroupBox_control.TabIndex = 2
        Me.GroupBox_control.TabStop = False
        Me.GroupBox_control.Text = "控制器形式"
        '
        'RadioButton_Seperate
        '
        Me.RadioButton_Seperate.AutoSize = True
        Me.RadioButton_Seperate.Location = New System.Drawing.Point(74, 20)
        Me.RadioButton_Seperate.Name = "RadioButton_Seperate"
        Me.RadioButton_Seperate.Size = New System.Drawing.Size(59, 16)
        Me.RadioButton_Seperate.TabIndex = 0
        Me.RadioButton_Seperate.Text = "分体式"
        Me.RadioButton_Seperate.UseVisualStyleBackColor = True
        '
        'RadioButton_Integrated
        '
        Me.RadioButton_Integrated.AutoSize = True
        Me.RadioButton_Integrated.Checked = True
        Me.RadioButton_Integrated.Location = New System.Drawing.Point(9, 21)
        Me.RadioButton_Integrated.Name = "RadioButton_Integrated"
        Me.RadioButton_Integrated.Size = New System.Drawing.Size(59, 16)
        Me.RadioButton_Integrated.TabIndex = 0
        Me.RadioButton_Integrated.TabStop = True
        Me.RadioButton_Integrated.Text = "一体式"
        Me.RadioButton_Integrated.UseVisualStyleBackColor = True
        '
        'GroupBox_FanTYpe
        '
        Me.GroupBox_FanTYpe.Controls.Add(Me.RadioButton_DC)
        Me.GroupBox_FanTYpe.Controls.Add(Me.RadioButton_EC)
        Me.GroupBox_FanTYpe.Location = New System.Drawing.Point(6, 14)
        Me.GroupBox_FanTYpe.Name = "GroupBox_FanTYpe"
        Me.GroupBox_FanTYpe.Size = New System.Drawing.Size(140, 44)
        Me.GroupBox_FanTYpe.TabIndex = 2
        Me.GroupBox_FanTYpe.TabStop = False
        Me.GroupBox_FanTYpe.Text = "风机类型"
        '
        'RadioButton_DC
        '
        Me.RadioButton_DC.AutoSize = True
        Me.RadioButton_DC.Location = New System.Drawing.Point(74, 20)
        Me.RadioButton_DC.Name = "RadioButton_DC"
        Me.RadioButton_DC.Size = New System.Drawing.Size(59, 16)
        Me.RadioButton_DC.TabIndex = 0
        Me.RadioButton_DC.Text = "DC风机"
        Me.RadioButton_DC.UseVisualStyleBackColor = True
        '
        'RadioButton_EC
        '
        Me.RadioButton_EC.AutoSize = True
        Me.RadioButton_EC.Checked = True
        Me.RadioButton_EC.Location = New System.Drawing.Point(9, 21)
        Me.RadioButton_EC.Name = "RadioButton_EC"
        Me.RadioButton_EC.Size = New System.Drawing.Size(59, 16)
        Me.RadioButton_EC.TabIndex = 0
        Me.RadioButton_EC.TabStop = True
        Me.RadioButton_EC.Text = "EC风机"
        Me.RadioButton_EC.UseVisualStyleBackColor = True
        '
        'Button_ViewRuler
        '
        Me.Button_ViewRuler.Location = New System.Drawing.Point(562, 448)
        Me.Button_ViewRuler.Name = "Button_ViewRuler"
        Me.Button_ViewRuler.Size = New System.Drawing.Size(106, 24)
        Me.Button_ViewRuler.TabIndex = 12
        Me.Button_ViewRuler.Text = "查看命名规则"
        Me.Button_ViewRuler.UseVisualStyleBackColor = True
        '
        'Form_ProductName_Generate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(762, 482)
        Me.Controls.Add(Me.Button_ViewRuler)
        Me.Controls.Add(Me.TabControl_Name)
        Me.Controls.Add(Me.Button_AddProduct)
        Me.Controls.Add(Me.Label_Hint)
        Me.Controls.Add(Me.PictureBox_Hint)
        Me.Controls.Add(Me.TextBox_result)
        Me.Controls.Add(Me.Button_close)
        Me.Controls.Add(Me.Button_generate)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_ProductName_Generate"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "风机产品型号辅助生成工具"
        CType(Me.PictureBox_Hint, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl_Name.ResumeLayout(False)
        Me.TabPage_AC.ResumeLayout(False)
        Me.TabPage_AC.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage_EC_DC.ResumeLayout(False)
        Me.TabPage_EC_DC.PerformLayout()
        Me.GroupBox_ExtCode.ResumeLayout(False)
        Me.GroupBox_ExtCode.PerformLayout()
        Me.GroupBox_Aircollector.ResumeLayout(False)
        Me.GroupBox_Aircollector.PerformLayout()
        Me.GroupBox_control.ResumeLayout(False)
        Me.GroupBox_control.PerformLayout()
        Me.GroupBox_FanTYpe.ResumeLayout(False)
        Me.GroupBox_FanTYpe.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
