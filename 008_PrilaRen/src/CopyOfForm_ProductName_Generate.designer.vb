<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CopyOfForm_ProductName_Generate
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
        Me.ComboBox_MotorType = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboBox_Poles = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComboBox_SupplyType = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboBox_ProductType = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBox_Size = New System.Windows.Forms.TextBox()
        Me.ComboBox_Blades_Inlet = New System.Windows.Forms.ComboBox()
        Me.Label_Rotation_Wheel = New System.Windows.Forms.Label()
        Me.ComboBox_Rotation = New System.Windows.Forms.ComboBox()
        Me.Label_Blades_Inlet = New System.Windows.Forms.Label()
        Me.GroupBox_Basic = New System.Windows.Forms.GroupBox()
        Me.ComboBox_control = New System.Windows.Forms.ComboBox()
        Me.Label_Control = New System.Windows.Forms.Label()
        Me.GroupBox_Attach = New System.Windows.Forms.GroupBox()
        Me.ComboBox_ProductFunc = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Structure = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Mask_Chasis = New System.Windows.Forms.ComboBox()
        Me.Label_Mask_Chasis = New System.Windows.Forms.Label()
        Me.TextBox_OutletSize = New System.Windows.Forms.TextBox()
        Me.Label_OutletSize = New System.Windows.Forms.Label()
        Me.Label_Structure = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TextBox_DesignCode = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.CheckBox_AutoGenerate = New System.Windows.Forms.CheckBox()
        Me.Button_generate = New System.Windows.Forms.Button()
        Me.TextBox_result = New System.Windows.Forms.TextBox()
        Me.Button_close = New System.Windows.Forms.Button()
        Me.CheckBox_Attach = New System.Windows.Forms.CheckBox()
        Me.PictureBox_Hint = New System.Windows.Forms.PictureBox()
        Me.Label_Hint = New System.Windows.Forms.Label()
        Me.Button_AddProduct = New System.Windows.Forms.Button()
        Me.GroupBox_Basic.SuspendLayout()
        Me.GroupBox_Attach.SuspendLayout()
        CType(Me.PictureBox_Hint, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ComboBox_MotorType
        '
        Me.ComboBox_MotorType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_MotorType.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ComboBox_MotorType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox_MotorType.FormattingEnabled = True
        Me.ComboBox_MotorType.Items.AddRange(New Object() {"AC", "EC", "DC"})
        Me.ComboBox_MotorType.Location = New System.Drawing.Point(18, 45)
        Me.ComboBox_MotorType.Name = "ComboBox_MotorType"
        Me.ComboBox_MotorType.Size = New System.Drawing.Size(224, 20)
        Me.ComboBox_MotorType.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.Location = New System.Drawing.Point(23, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "电机类型"
        '
        'ComboBox_Poles
        '
        Me.ComboBox_Poles.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Poles.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ComboBox_Poles.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox_Poles.FormattingEnabled = True
        Me.ComboBox_Poles.Items.AddRange(New Object() {"2", "4", "6", "8", "10", "12"})
        Me.ComboBox_Poles.Location = New System.Drawing.Point(18, 96)
        Me.ComboBox_Poles.Name = "ComboBox_Poles"
        Me.ComboBox_Poles.Size = New System.Drawing.Size(224, 20)
        Me.ComboBox_Poles.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label2.Location = New System.Drawing.Point(23, 79)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 12)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "电机极数"
        '
        'ComboBox_SupplyType
        '
        Me.ComboBox_SupplyType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_SupplyType.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ComboBox_SupplyType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox_SupplyType.FormattingEnabled = True
        Me.ComboBox_SupplyType.Items.AddRange(New Object() {"A：单相，100V", "B：单相，110~127V", "U：单相，190~208V", "E：单相，220~240V", "F：单相，100~270V", "C：三相，220~240V", "D：三相，380~440V", "H：三相，250~480V", "K：三相，460~500V", "M：三相，120/208V △/Y", "R：三相，200/346V △/Y", "J：三相，240/480V △/Y", "T：三相，(200~240)/(380~440)V △/Y", "G：三相，(380~440)/690V △/Y", "X：直流，12V", "Y：直流，24V", "Z：直流，48V"})
        Me.ComboBox_SupplyType.Location = New System.Drawing.Point(18, 146)
        Me.ComboBox_SupplyType.Name = "ComboBox_SupplyType"
        Me.ComboBox_SupplyType.Size = New System.Drawing.Size(224, 20)
        Me.ComboBox_SupplyType.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label3.Location = New System.Drawing.Point(23, 129)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 12)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "电源类型"
        '
        'ComboBox_ProductType
        '
        Me.ComboBox_ProductType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_ProductType.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ComboBox_ProductType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox_ProductType.FormattingEnabled = True
        Me.ComboBox_ProductType.Items.AddRange(New Object() {"轴流风机", "离心风机", "混流风机"})
        Me.ComboBox_ProductType.Location = New System.Drawing.Point(260, 45)
        Me.ComboBox_ProductType.Name = "ComboBox_ProductType"
        Me.ComboBox_ProductType.Size = New System.Drawing.Size(165, 20)
        Me.ComboBox_ProductType.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label4.Location = New System.Drawing.Point(260, 30)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 12)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "风机类型"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label5.Location = New System.Drawing.Point(258, 130)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(101, 12)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "风机特征尺寸(mm)"
        '
        'TextBox_Size
        '
        Me.TextBox_Size.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_Size.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox_Size.Location = New System.Drawing.Point(260, 149)
        Me.TextBox_Size.MaxLength = 3
        Me.TextBox_Size.Name = "TextBox_Size"
        Me.TextBox_Size.Size = New System.Drawing.Size(165, 21)
        Me.TextBox_Size.TabIndex = 2
        '
        'ComboBox_Blades_Inlet
        '
        Me.ComboBox_Blades_Inlet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Blades_Inlet.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ComboBox_Blades_Inlet.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox_Blades_Inlet.FormattingEnabled = True
        Me.ComboBox_Blades_Inlet.Location = New System.Drawing.Point(260, 96)
        Me.ComboBox_Blades_Inlet.Name = "ComboBox_Blades_Inlet"
        Me.ComboBox_Blades_Inlet.Size = New System.Drawing.Size(165, 20)
        Me.ComboBox_Blades_Inlet.TabIndex = 0
        '
        'Label_Rotation_Wheel
        '
        Me.Label_Rotation_Wheel.AutoSize = True
        Me.Label_Rotation_Wheel.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_Rotation_Wheel.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label_Rotation_Wheel.Location = New System.Drawing.Point(259, 180)
        Me.Label_Rotation_Wheel.Name = "Label_Rotation_Wheel"
        Me.Label_Rotation_Wheel.Size = New System.Drawing.Size(83, 12)
        Me.Label_Rotation_Wheel.TabIndex = 1
        Me.Label_Rotation_Wheel.Text = "风向/风轮特征"
        '
        'ComboBox_Rotation
        '
        Me.ComboBox_Rotation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Rotation.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ComboBox_Rotation.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox_Rotation.FormattingEnabled = True
        Me.ComboBox_Rotation.Location = New System.Drawing.Point(261, 197)
        Me.ComboBox_Rotation.Name = "ComboBox_Rotation"
        Me.ComboBox_Rotation.Size = New System.Drawing.Size(165, 20)
        Me.ComboBox_Rotation.TabIndex = 0
        '
        'Label_Blades_Inlet
        '
        Me.Label_Blades_Inlet.AutoSize = True
        Me.Label_Blades_Inlet.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_Blades_Inlet.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label_Blades_Inlet.Location = New System.Drawing.Point(259, 79)
        Me.Label_Blades_Inlet.Name = "Label_Blades_Inlet"
        Me.Label_Blades_Inlet.Size = New System.Drawing.Size(119, 12)
        Me.Label_Blades_Inlet.TabIndex = 1
        Me.Label_Blades_Inlet.Text = "叶片数/进风形式特征"
        '
        'GroupBox_Basic
        '
        Me.GroupBox_Basic.Controls.Add(Me.ComboBox_MotorType)
        Me.GroupBox_Basic.Controls.Add(Me.Label4)
        Me.GroupBox_Basic.Controls.Add(Me.ComboBox_ProductType)
        Me.GroupBox_Basic.Controls.Add(Me.TextBox_Size)
        Me.GroupBox_Basic.Controls.Add(Me.ComboBox_control)
        Me.GroupBox_Basic.Controls.Add(Me.ComboBox_Blades_Inlet)
        Me.GroupBox_Basic.Controls.Add(Me.ComboBox_Poles)
        Me.GroupBox_Basic.Controls.Add(Me.Label_Blades_Inlet)
        Me.GroupBox_Basic.Controls.Add(Me.ComboBox_SupplyType)
        Me.GroupBox_Basic.Controls.Add(Me.Label_Control)
        Me.GroupBox_Basic.Controls.Add(Me.Label3)
        Me.GroupBox_Basic.Controls.Add(Me.ComboBox_Rotation)
        Me.GroupBox_Basic.Controls.Add(Me.Label2)
        Me.GroupBox_Basic.Controls.Add(Me.Label1)
        Me.GroupBox_Basic.Controls.Add(Me.Label5)
        Me.GroupBox_Basic.Controls.Add(Me.Label_Rotation_Wheel)
        Me.GroupBox_Basic.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.GroupBox_Basic.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox_Basic.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox_Basic.Name = "GroupBox_Basic"
        Me.GroupBox_Basic.Size = New System.Drawing.Size(444, 233)
        Me.GroupBox_Basic.TabIndex = 3
        Me.GroupBox_Basic.TabStop = False
        Me.GroupBox_Basic.Text = "基本组件特征"
        '
        'ComboBox_control
        '
        Me.ComboBox_control.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_control.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ComboBox_control.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox_control.FormattingEnabled = True
        Me.ComboBox_control.Location = New System.Drawing.Point(18, 197)
        Me.ComboBox_control.Name = "ComboBox_control"
        Me.ComboBox_control.Size = New System.Drawing.Size(224, 20)
        Me.ComboBox_control.TabIndex = 0
        '
        'Label_Control
        '
        Me.Label_Control.AutoSize = True
        Me.Label_Control.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_Control.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label_Control.Location = New System.Drawing.Point(16, 180)
        Me.Label_Control.Name = "Label_Control"
        Me.Label_Control.Size = New System.Drawing.Size(107, 12)
        Me.Label_Control.TabIndex = 1
        Me.Label_Control.Text = "接线盒/控制器形式"
        '
        'GroupBox_Attach
        '
        Me.GroupBox_Attach.Controls.Add(Me.ComboBox_ProductFunc)
        Me.GroupBox_Attach.Controls.Add(Me.ComboBox_Structure)
        Me.GroupBox_Attach.Controls.Add(Me.ComboBox_Mask_Chasis)
        Me.GroupBox_Attach.Controls.Add(Me.Label_Mask_Chasis)
        Me.GroupBox_Attach.Controls.Add(Me.TextBox_OutletSize)
        Me.GroupBox_Attach.Controls.Add(Me.Label_OutletSize)
        Me.GroupBox_Attach.Controls.Add(Me.Label_Structure)
        Me.GroupBox_Attach.Controls.Add(Me.Label12)
        Me.GroupBox_Attach.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.GroupBox_Attach.ForeColor = System.Drawing.Color.Fuchsia
        Me.GroupBox_Attach.Location = New System.Drawing.Point(476, 12)
        Me.GroupBox_Attach.Name = "GroupBox_Attach"
        Me.GroupBox_Attach.Size = New System.Drawing.Size(189, 233)
        Me.GroupBox_Attach.TabIndex = 3
        Me.GroupBox_Attach.TabStop = False
        Me.GroupBox_Attach.Text = "附件/外壳结构特征"
        '
        'ComboBox_ProductFunc
        '
        Me.ComboBox_ProductFunc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_ProductFunc.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ComboBox_ProductFunc.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox_ProductFunc.FormattingEnabled = True
        Me.ComboBox_ProductFunc.Location = New System.Drawing.Point(6, 45)
        Me.ComboBox_ProductFunc.Name = "ComboBox_ProductFunc"
        Me.ComboBox_ProductFunc.Size = New System.Drawing.Size(165, 20)
        Me.ComboBox_ProductFunc.TabIndex = 0
        '
        'ComboBox_Structure
        '
        Me.ComboBox_Structure.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Structure.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ComboBox_Structure.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox_Structure.FormattingEnabled = True
        Me.ComboBox_Structure.Location = New System.Drawing.Point(6, 96)
        Me.ComboBox_Structure.Name = "ComboBox_Structure"
        Me.ComboBox_Structure.Size = New System.Drawing.Size(165, 20)
        Me.ComboBox_Structure.TabIndex = 0
        '
        'ComboBox_Mask_Chasis
        '
        Me.ComboBox_Mask_Chasis.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Mask_Chasis.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ComboBox_Mask_Chasis.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox_Mask_Chasis.FormattingEnabled = True
        Me.ComboBox_Mask_Chasis.Location = New System.Drawing.Point(6, 197)
        Me.ComboBox_Mask_Chasis.Name = "ComboBox_Mask_Chasis"
        Me.ComboBox_Mask_Chasis.Size = New System.Drawing.Size(165, 20)
        Me.ComboBox_Mask_Chasis.TabIndex = 0
        '
        'Label_Mask_Chasis
        '
        Me.Label_Mask_Chasis.AutoSize = True
        Me.Label_Mask_Chasis.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_Mask_Chasis.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label_Mask_Chasis.Location = New System.Drawing.Point(11, 180)
        Me.Label_Mask_Chasis.Name = "Label_Mask_Chasis"
        Me.Label_Mask_Chasis.Size = New System.Drawing.Size(107, 12)
        Me.Label_Mask_Chasis.TabIndex = 1
        Me.Label_Mask_Chasis.Text = "网罩类型/支架类型"
        '
        'TextBox_OutletSize
        '
        Me.TextBox_OutletSize.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_OutletSize.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox_OutletSize.Location = New System.Drawing.Point(13, 145)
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
        Me.Label_OutletSize.Location = New System.Drawing.Point(11, 128)
        Me.Label_OutletSize.Name = "Label_OutletSize"
        Me.Label_OutletSize.Size = New System.Drawing.Size(89, 12)
        Me.Label_OutletSize.TabIndex = 1
        Me.Label_OutletSize.Text = "出风口直径(mm)"
        '
        'Label_Structure
        '
        Me.Label_Structure.AutoSize = True
        Me.Label_Structure.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_Structure.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label_Structure.Location = New System.Drawing.Point(11, 79)
        Me.Label_Structure.Name = "Label_Structure"
        Me.Label_Structure.Size = New System.Drawing.Size(89, 12)
        Me.Label_Structure.TabIndex = 1
        Me.Label_Structure.Text = "外壳、结构特征"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label12.Location = New System.Drawing.Point(11, 28)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(53, 12)
        Me.Label12.TabIndex = 1
        Me.Label12.Text = "风机用途"
        '
        'TextBox_DesignCode
        '
        Me.TextBox_DesignCode.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_DesignCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox_DesignCode.Location = New System.Drawing.Point(85, 261)
        Me.TextBox_DesignCode.MaxLength = 2
        Me.TextBox_DesignCode.Name = "TextBox_DesignCode"
        Me.TextBox_DesignCode.Size = New System.Drawing.Size(53, 21)
        Me.TextBox_DesignCode.TabIndex = 2
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label13.Location = New System.Drawing.Point(26, 264)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(53, 12)
        Me.Label13.TabIndex = 1
        Me.Label13.Text = "设计代码"
        '
        'CheckBox_AutoGenerate
        '
        Me.CheckBox_AutoGenerate.AutoSize = True
        Me.CheckBox_AutoGenerate.Location = New System.Drawing.Point(145, 262)
        Me.CheckBox_AutoGenerate.Name = "CheckBox_AutoGenerate"
        Me.CheckBox_AutoGenerate.Size = New System.Drawing.Size(180, 16)
        Me.CheckBox_AutoGenerate.TabIndex = 4
        Me.CheckBox_AutoGenerate.Text = "自动生成(需连接完整产品库)"
        Me.CheckBox_AutoGenerate.UseVisualStyleBackColor = True
        '
        'Button_generate
        '
        Me.Button_generate.Location = New System.Drawing.Point(19, 318)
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
        Me.TextBox_result.Location = New System.Drawing.Point(98, 317)
        Me.TextBox_result.Name = "TextBox_result"
        Me.TextBox_result.Size = New System.Drawing.Size(208, 26)
        Me.TextBox_result.TabIndex = 6
        '
        'Button_close
        '
        Me.Button_close.Location = New System.Drawing.Point(592, 358)
        Me.Button_close.Name = "Button_close"
        Me.Button_close.Size = New System.Drawing.Size(73, 25)
        Me.Button_close.TabIndex = 5
        Me.Button_close.Text = "关闭"
        Me.Button_close.UseVisualStyleBackColor = True
        '
        'CheckBox_Attach
        '
        Me.CheckBox_Attach.AutoSize = True
        Me.CheckBox_Attach.Location = New System.Drawing.Point(476, 251)
        Me.CheckBox_Attach.Name = "CheckBox_Attach"
        Me.CheckBox_Attach.Size = New System.Drawing.Size(90, 16)
        Me.CheckBox_Attach.TabIndex = 7
        Me.CheckBox_Attach.Text = "无附件/外壳"
        Me.CheckBox_Attach.UseVisualStyleBackColor = True
        '
        'PictureBox_Hint
        '
        Me.PictureBox_Hint.Image = Global.PrilaRen.My.Resources.Resources.NG
        Me.PictureBox_Hint.Location = New System.Drawing.Point(307, 317)
        Me.PictureBox_Hint.Name = "PictureBox_Hint"
        Me.PictureBox_Hint.Size = New System.Drawing.Size(28, 26)
        Me.PictureBox_Hint.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox_Hint.TabIndex = 8
        Me.PictureBox_Hint.TabStop = False
        '
        'Label_Hint
        '
        Me.Label_Hint.AutoSize = True
        Me.Label_Hint.Location = New System.Drawing.Point(340, 324)
        Me.Label_Hint.Name = "Label_Hint"
        Me.Label_Hint.Size = New System.Drawing.Size(65, 12)
        Me.Label_Hint.TabIndex = 9
        Me.Label_Hint.Text = "Label_hint"
        '
        'Button_AddProduct
        '
        Me.Button_AddProduct.Location = New System.Drawing.Point(19, 349)
        Me.Button_AddProduct.Name = "Button_AddProduct"
        Me.Button_AddProduct.Size = New System.Drawing.Size(104, 24)
        Me.Button_AddProduct.TabIndex = 10
        Me.Button_AddProduct.Text = "添加至产品库"
        Me.Button_AddProduct.UseVisualStyleBackColor = True
        '
        'CopyOfForm_ProductName_Generate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(674, 395)
        Me.Controls.Add(Me.Button_AddProduct)
        Me.Controls.Add(Me.Label_Hint)
        Me.Controls.Add(Me.PictureBox_Hint)
        Me.Controls.Add(Me.CheckBox_Attach)
        Me.Controls.Add(Me.TextBox_result)
        Me.Controls.Add(Me.Button_close)
        Me.Controls.Add(Me.Button_generate)
        Me.Controls.Add(Me.CheckBox_AutoGenerate)
        Me.Controls.Add(Me.GroupBox_Attach)
        Me.Controls.Add(Me.TextBox_DesignCode)
        Me.Controls.Add(Me.GroupBox_Basic)
        Me.Controls.Add(Me.Label13)
        Me.Name = "CopyOfForm_ProductName_Generate"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "风机产品型号辅助生成工具"
        Me.GroupBox_Basic.ResumeLayout(False)
        Me.GroupBox_Basic.PerformLayout()
        Me.GroupBox_Attach.ResumeLayout(False)
        Me.GroupBox_Attach.PerformLayout()
        CType(Me.PictureBox_Hint, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ComboBox_MotorType As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Poles As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_SupplyType As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_ProductType As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Size As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox_Blades_Inlet As System.Windows.Forms.ComboBox
    Friend WithEvents Label_Rotation_Wheel As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Rotation As System.Windows.Forms.ComboBox
    Friend WithEvents Label_Blades_Inlet As System.Windows.Forms.Label
    Friend WithEvents GroupBox_Basic As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox_Attach As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBox_ProductFunc As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox_DesignCode As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox_Structure As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Mask_Chasis As System.Windows.Forms.ComboBox
    Friend WithEvents Label_Mask_Chasis As System.Windows.Forms.Label
    Friend WithEvents ComboBox_control As System.Windows.Forms.ComboBox
    Friend WithEvents Label_Structure As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label_Control As System.Windows.Forms.Label
    Friend WithEvents CheckBox_AutoGenerate As System.Windows.Forms.CheckBox
    Friend WithEvents Button_generate As System.Windows.Forms.Button
    Friend WithEvents TextBox_result As System.Windows.Forms.TextBox
    Friend WithEvents Button_close As System.Windows.Forms.Button
    Friend WithEvents TextBox_OutletSize As System.Windows.Forms.TextBox
    Friend WithEvents Label_OutletSize As System.Windows.Forms.Label
    Friend WithEvents CheckBox_Attach As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox_Hint As System.Windows.Forms.PictureBox
    Friend WithEvents Label_Hint As System.Windows.Forms.Label
    Friend WithEvents Button_AddProduct As System.Windows.Forms.Button
End Class
