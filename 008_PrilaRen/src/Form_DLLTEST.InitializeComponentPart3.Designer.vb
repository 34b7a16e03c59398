Partial Class Form_DLLTEST
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        '
        'Label_RCode_Wheel
        '
        Me.Label_RCode_Wheel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_RCode_Wheel.AutoSize = True
        Me.Label_RCode_Wheel.Location = New System.Drawing.Point(5, 156)
        Me.Label_RCode_Wheel.Name = "Label_RCode_Wheel"
        Me.Label_RCode_Wheel.Size = New System.Drawing.Size(89, 12)
        Me.Label_RCode_Wheel.TabIndex = 57
        Me.Label_RCode_Wheel.Text = "返回结果代码："
        '
        'RichTextBox_TypeList_GetWheelType
        '
        Me.RichTextBox_TypeList_GetWheelType.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_TypeList_GetWheelType.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_TypeList_GetWheelType.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.RichTextBox_TypeList_GetWheelType.Location = New System.Drawing.Point(5, 61)
        Me.RichTextBox_TypeList_GetWheelType.Name = "RichTextBox_TypeList_GetWheelType"
        Me.RichTextBox_TypeList_GetWheelType.ReadOnly = True
        Me.RichTextBox_TypeList_GetWheelType.Size = New System.Drawing.Size(952, 92)
        Me.RichTextBox_TypeList_GetWheelType.TabIndex = 62
        Me.RichTextBox_TypeList_GetWheelType.Text = ""
        '
        'RichTextBox_Return_GetWheelType
        '
        Me.RichTextBox_Return_GetWheelType.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_Return_GetWheelType.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_Return_GetWheelType.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.RichTextBox_Return_GetWheelType.Location = New System.Drawing.Point(5, 169)
        Me.RichTextBox_Return_GetWheelType.Multiline = False
        Me.RichTextBox_Return_GetWheelType.Name = "RichTextBox_Return_GetWheelType"
        Me.RichTextBox_Return_GetWheelType.ReadOnly = True
        Me.RichTextBox_Return_GetWheelType.Size = New System.Drawing.Size(125, 28)
        Me.RichTextBox_Return_GetWheelType.TabIndex = 58
        Me.RichTextBox_Return_GetWheelType.Text = ""
        '
        'Label_Out2_Wheel
        '
        Me.Label_Out2_Wheel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_Out2_Wheel.AutoSize = True
        Me.Label_Out2_Wheel.Location = New System.Drawing.Point(137, 156)
        Me.Label_Out2_Wheel.Name = "Label_Out2_Wheel"
        Me.Label_Out2_Wheel.Size = New System.Drawing.Size(119, 12)
        Me.Label_Out2_Wheel.TabIndex = 60
        Me.Label_Out2_Wheel.Text = "输出参数(ErrInfo)："
        '
        'Label_Out1_Wheel
        '
        Me.Label_Out1_Wheel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Out1_Wheel.AutoSize = True
        Me.Label_Out1_Wheel.Location = New System.Drawing.Point(5, 46)
        Me.Label_Out1_Wheel.Name = "Label_Out1_Wheel"
        Me.Label_Out1_Wheel.Size = New System.Drawing.Size(125, 12)
        Me.Label_Out1_Wheel.TabIndex = 59
        Me.Label_Out1_Wheel.Text = "输出参数(TypeList)："
        '
        'RichTextBox_Language_GetWheelType
        '
        Me.RichTextBox_Language_GetWheelType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_Language_GetWheelType.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_Language_GetWheelType.ForeColor = System.Drawing.Color.Green
        Me.RichTextBox_Language_GetWheelType.Location = New System.Drawing.Point(5, 15)
        Me.RichTextBox_Language_GetWheelType.Multiline = False
        Me.RichTextBox_Language_GetWheelType.Name = "RichTextBox_Language_GetWheelType"
        Me.RichTextBox_Language_GetWheelType.Size = New System.Drawing.Size(952, 28)
        Me.RichTextBox_Language_GetWheelType.TabIndex = 64
        Me.RichTextBox_Language_GetWheelType.Text = ""
        Me.RichTextBox_Language_GetWheelType.WordWrap = False
        '
        'Button_GetWheelType
        '
        Me.Button_GetWheelType.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_GetWheelType.Location = New System.Drawing.Point(100, 524)
        Me.Button_GetWheelType.Name = "Button_GetWheelType"
        Me.Button_GetWheelType.Size = New System.Drawing.Size(123, 31)
        Me.Button_GetWheelType.TabIndex = 6
        Me.Button_GetWheelType.Text = "GET_WHEEL_TYPE"
        Me.Button_GetWheelType.UseVisualStyleBackColor = True
        '
        'Label_EXE_Wheel
        '
        Me.Label_EXE_Wheel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_EXE_Wheel.AutoSize = True
        Me.Label_EXE_Wheel.Location = New System.Drawing.Point(10, 533)
        Me.Label_EXE_Wheel.Name = "Label_EXE_Wheel"
        Me.Label_EXE_Wheel.Size = New System.Drawing.Size(65, 12)
        Me.Label_EXE_Wheel.TabIndex = 4
        Me.Label_EXE_Wheel.Text = "执行测试："
        '
        'TabPage10
        '
        Me.TabPage10.Controls.Add(Me.SplitContainer10)
        Me.TabPage10.Controls.Add(Me.Button_GetProductList)
        Me.TabPage10.Controls.Add(Me.Label_EXE_GPList)
        Me.TabPage10.Location = New System.Drawing.Point(4, 40)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage10.Size = New System.Drawing.Size(969, 561)
        Me.TabPage10.TabIndex = 9
        Me.TabPage10.Text = "GET_PRODUCTLIST"
        Me.TabPage10.UseVisualStyleBackColor = True
        '
        'SplitContainer10
        '
        Me.SplitContainer10.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer10.Location = New System.Drawing.Point(6, 6)
        Me.SplitContainer10.Name = "SplitContainer10"
        Me.SplitContainer10.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer10.Panel1
        '
        Me.SplitContainer10.Panel1.Controls.Add(Me.Label_IF_GPList)
        Me.SplitContainer10.Panel1.Controls.Add(Me.RichTextBox_IFDESC_GetProductList)
        '
        'SplitContainer10.Panel2
        '
        Me.SplitContainer10.Panel2.Controls.Add(Me.Label_RCode_GPList)
        Me.SplitContainer10.Panel2.Controls.Add(Me.RichTextBox_ErrInfo_GetProductlist)
        Me.SplitContainer10.Panel2.Controls.Add(Me.RichTextBox_return_GetProductList)
        Me.SplitContainer10.Panel2.Controls.Add(Me.Label_Out2_GPList)
        Me.SplitContainer10.Panel2.Controls.Add(Me.RichTextBox_Result_GetProductlist)
        Me.SplitContainer10.Panel2.Controls.Add(Me.Label_Out1_GPList)
        Me.SplitContainer10.Size = New System.Drawing.Size(957, 512)
        Me.SplitContainer10.SplitterDistance = 285
        Me.SplitContainer10.TabIndex = 72
        '
        'Label_IF_GPList
        '
        Me.Label_IF_GPList.AutoSize = True
        Me.Label_IF_GPList.Location = New System.Drawing.Point(3, 0)
        Me.Label_IF_GPList.Name = "Label_IF_GPList"
        Me.Label_IF_GPList.Size = New System.Drawing.Size(65, 12)
        Me.Label_IF_GPList.TabIndex = 3
        Me.Label_IF_GPList.Text = "接口说明："
        '
        'RichTextBox_IFDESC_GetProductList
        '
        Me.RichTextBox_IFDESC_GetProductList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_IFDESC_GetProductList.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_IFDESC_GetProductList.ForeColor = System.Drawing.Color.Blue
        Me.RichTextBox_IFDESC_GetProductList.Location = New System.Drawing.Point(5, 15)
        Me.RichTextBox_IFDESC_GetProductList.Name = "RichTextBox_IFDESC_GetProductList"
        Me.RichTextBox_IFDESC_GetProductList.ReadOnly = True
        Me.RichTextBox_IFDESC_GetProductList.Size = New System.Drawing.Size(949, 267)
        Me.RichTextBox_IFDESC_GetProductList.TabIndex = 7
        Me.RichTextBox_IFDESC_GetProductList.Text = ""
        '
        'Label_RCode_GPList
        '
        Me.Label_RCode_GPList.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_RCode_GPList.AutoSize = True
        Me.Label_RCode_GPList.Location = New System.Drawing.Point(3, 173)
        Me.Label_RCode_GPList.Name = "Label_RCode_GPList"
        Me.Label_RCode_GPList.Size = New System.Drawing.Size(89, 12)
        Me.Label_RCode_GPList.TabIndex = 65
        Me.Label_RCode_GPList.Text = "返回结果代码："
        '
        'RichTextBox_ErrInfo_GetProductlist
        '
        Me.RichTextBox_ErrInfo_GetProductlist.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_ErrInfo_GetProductlist.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_ErrInfo_GetProductlist.ForeColor = System.Drawing.Color.Red
        Me.RichTextBox_ErrInfo_GetProductlist.Location = New System.Drawing.Point(122, 188)
        Me.RichTextBox_ErrInfo_GetProductlist.Name = "RichTextBox_ErrInfo_GetProductlist"
        Me.RichTextBox_ErrInfo_GetProductlist.ReadOnly = True
        Me.RichTextBox_ErrInfo_GetProductlist.Size = New System.Drawing.Size(832, 28)
        Me.RichTextBox_ErrInfo_GetProductlist.TabIndex = 71
        Me.RichTextBox_ErrInfo_GetProductlist.Text = ""
        '
        'RichTextBox_return_GetProductList
        '
        Me.RichTextBox_return_GetProductList.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_return_GetProductList.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_return_GetProductList.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.RichTextBox_return_GetProductList.Location = New System.Drawing.Point(5, 188)
        Me.RichTextBox_return_GetProductList.Name = "RichTextBox_return_GetProductList"
        Me.RichTextBox_return_GetProductList.ReadOnly = True
        Me.RichTextBox_return_GetProductList.Size = New System.Drawing.Size(111, 28)
        Me.RichTextBox_return_GetProductList.TabIndex = 66
        Me.RichTextBox_return_GetProductList.Text = ""
        '
        'Label_Out2_GPList
        '
        Me.Label_Out2_GPList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Out2_GPList.AutoSize = True
        Me.Label_Out2_GPList.Location = New System.Drawing.Point(120, 173)
        Me.Label_Out2_GPList.Name = "Label_Out2_GPList"
        Me.Label_Out2_GPList.Size = New System.Drawing.Size(119, 12)
        Me.Label_Out2_GPList.TabIndex = 68
        Me.Label_Out2_GPList.Text = "输出参数(ErrInfo)："
        '
        'RichTextBox_Result_GetProductlist
        '
        Me.RichTextBox_Result_GetProductlist.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_Result_GetProductlist.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_Result_GetProductlist.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.RichTextBox_Result_GetProductlist.Location = New System.Drawing.Point(7, 15)
        Me.RichTextBox_Result_GetProductlist.Name = "RichTextBox_Result_GetProductlist"
        Me.RichTextBox_Result_GetProductlist.ReadOnly = True
        Me.RichTextBox_Result_GetProductlist.Size = New System.Drawing.Size(947, 155)
        Me.RichTextBox_Result_GetProductlist.TabIndex = 70
        Me.RichTextBox_Result_GetProductlist.Text = ""
        '
        'Label_Out1_GPList
        '
        Me.Label_Out1_GPList.AutoSize = True
        Me.Label_Out1_GPList.Location = New System.Drawing.Point(3, 0)
        Me.Label_Out1_GPList.Name = "Label_Out1_GPList"
        Me.Label_Out1_GPList.Size = New System.Drawing.Size(113, 12)
        Me.Label_Out1_GPList.TabIndex = 67
        Me.Label_Out1_GPList.Text = "输出参数(Result)："
        '
        'Button_GetProductList
        '
        Me.Button_GetProductList.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_GetProductList.Location = New System.Drawing.Point(100, 524)
        Me.Button_GetProductList.Name = "Button_GetProductList"
        Me.Button_GetProductList.Size = New System.Drawing.Size(123, 31)
        Me.Button_GetProductList.TabIndex = 6
        Me.Button_GetProductList.Text = "GET_PRODUCTLIST"
        Me.Button_GetProductList.UseVisualStyleBackColor = True
        '
        'Label_EXE_GPList
        '
        Me.Label_EXE_GPList.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_EXE_GPList.AutoSize = True
        Me.Label_EXE_GPList.Location = New System.Drawing.Point(10, 533)
        Me.Label_EXE_GPList.Name = "Label_EXE_GPList"
        Me.Label_EXE_GPList.Size = New System.Drawing.Size(65, 12)
        Me.Label_EXE_GPList.TabIndex = 4
        Me.Label_EXE_GPList.Text = "执行测试："
        '
        'TabPage11
        '
        Me.TabPage11.Controls.Add(Me.SplitContainer11)
        Me.TabPage11.Controls.Add(Me.Button_GetProductInfo)
        Me.TabPage11.Controls.Add(Me.Label_EXE_GProductInfo)
        Me.TabPage11.Location = New System.Drawing.Point(4, 40)
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage11.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage11.Size = New System.Drawing.Size(969, 561)
        Me.TabPage11.TabIndex = 10
        Me.TabPage11.Text = "GET_PRODUCT_INFO"
        Me.TabPage11.UseVisualStyleBackColor = True
        '
        'SplitContainer11
        '
        Me.SplitContainer11.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer11.Location = New System.Drawing.Point(6, 6)
        Me.SplitContainer11.Name = "SplitContainer11"
        Me.SplitContainer11.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer11.Panel1
        '
        Me.SplitContainer11.Panel1.Controls.Add(Me.Label_IF_GProductInfo)
        Me.SplitContainer11.Panel1.Controls.Add(Me.RichTextBox_IFDESC_GetProductInfo)
        '
        'SplitContainer11.Panel2
        '
        Me.SplitContainer11.Panel2.Controls.Add(Me.Label_In1_GProductInfo)
        Me.SplitContainer11.Panel2.Controls.Add(Me.RichTextBox_Return_GetProductInfo)
        Me.SplitContainer11.Panel2.Controls.Add(Me.RichTextBox_ErrInfo_GetProductInfo)
        Me.SplitContainer11.Panel2.Controls.Add(Me.Label_In2_GProductInfo)
        Me.SplitContainer11.Panel2.Controls.Add(Me.RichTextBox_ProductInfo_GetProductInfo)
        Me.SplitContainer11.Panel2.Controls.Add(Me.RichTextBox_ProductName_GetProductInfo)
        Me.SplitContainer11.Panel2.Controls.Add(Me.Label_Out2_GProductInfo)
        Me.SplitContainer11.Panel2.Controls.Add(Me.RichTextBox_FieldList_GetProductInfo)
        Me.SplitContainer11.Panel2.Controls.Add(Me.Label_Out1_GProductInfo)
        Me.SplitContainer11.Panel2.Controls.Add(Me.Label_RCode_GProductInfo)
        Me.SplitContainer11.Size = New System.Drawing.Size(960, 512)
        Me.SplitContainer11.SplitterDistance = 229
        Me.SplitContainer11.TabIndex = 25
        '
        'Label_IF_GProductInfo
        '
        Me.Label_IF_GProductInfo.AutoSize = True
        Me.Label_IF_GProductInfo.Location = New System.Drawing.Point(3, 0)
        Me.Label_IF_GProductInfo.Name = "Label_IF_GProductInfo"
        Me.Label_IF_GProductInfo.Size = New System.Drawing.Size(65, 12)
        Me.Label_IF_GProductInfo.TabIndex = 3
        Me.Label_IF_GProductInfo.Text = "接口说明："
        '
        'RichTextBox_IFDESC_GetProductInfo
        '
        Me.RichTextBox_IFDESC_GetProductInfo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_IFDESC_GetProductInfo.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_IFDESC_GetProductInfo.ForeColor = System.Drawing.Color.Blue
        Me.RichTextBox_IFDESC_GetProductInfo.Location = New System.Drawing.Point(3, 15)
        Me.RichTextBox_IFDESC_GetProductInfo.Name = "RichTextBox_IFDESC_GetProductInfo"
        Me.RichTextBox_IFDESC_GetProductInfo.ReadOnly = True
        Me.RichTextBox_IFDESC_GetProductInfo.Size = New System.Drawing.Size(954, 211)
        Me.RichTextBox_IFDESC_GetProductInfo.TabIndex = 7
        Me.RichTextBox_IFDESC_GetProductInfo.Text = ""
        '
        'Label_In1_GProductInfo
        '
        Me.Label_In1_GProductInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_In1_GProductInfo.AutoSize = True
        Me.Label_In1_GProductInfo.Location = New System.Drawing.Point(3, 0)
        Me.Label_In1_GProductInfo.Name = "Label_In1_GProductInfo"
        Me.Label_In1_GProductInfo.Size = New System.Drawing.Size(143, 12)
        Me.Label_In1_GProductInfo.TabIndex = 21
        Me.Label_In1_GProductInfo.Text = "输入参数(ProductName)："
        '
        'RichTextBox_Return_GetProductInfo
        '
        Me.RichTextBox_Return_GetProductInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_Return_GetProductInfo.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_Return_GetProductInfo.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.RichTextBox_Return_GetProductInfo.Location = New System.Drawing.Point(3, 248)
        Me.RichTextBox_Return_GetProductInfo.Multiline = False
        Me.RichTextBox_Return_GetProductInfo.Name = "RichTextBox_Return_GetProductInfo"
        Me.RichTextBox_Return_GetProductInfo.ReadOnly = True
        Me.RichTextBox_Return_GetProductInfo.Size = New System.Drawing.Size(117, 28)
        Me.RichTextBox_Return_GetProductInfo.TabIndex = 18
        Me.RichTextBox_Return_GetProductInfo.Text = ""
        '
        'RichTextBox_ErrInfo_GetProductInfo
        '
        Me.RichTextBox_ErrInfo_GetProductInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_ErrInfo_GetProductInfo.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_ErrInfo_GetProductInfo.ForeColor = System.Drawing.Color.Red
        Me.RichTextBox_ErrInfo_GetProductInfo.Location = New System.Drawing.Point(126, 248)
        Me.RichTextBox_ErrInfo_GetProductInfo.Multiline = False
        Me.RichTextBox_ErrInfo_GetProductInfo.Name = "RichTextBox_ErrInfo_GetProductInfo"
        Me.RichTextBox_ErrInfo_GetProductInfo.ReadOnly = True
        Me.RichTextBox_ErrInfo_GetProductInfo.Size = New System.Drawing.Size(831, 28)
        Me.RichTextBox_ErrInfo_GetProductInfo.TabIndex = 23
        Me.RichTextBox_ErrInfo_GetProductInfo.Text = ""
        '
        'Label_In2_GProductInfo
        '
        Me.Label_In2_GProductInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_In2_GProductInfo.AutoSize = True
        Me.Label_In2_GProductInfo.Location = New System.Drawing.Point(3, 46)
        Me.Label_In2_GProductInfo.Name = "Label_In2_GProductInfo"
        Me.Label_In2_GProductInfo.Size = New System.Drawing.Size(131, 12)
        Me.Label_In2_GProductInfo.TabIndex = 21
        Me.Label_In2_GProductInfo.Text = "输入参数(FieldList)："
        '
        'RichTextBox_ProductInfo_GetProductInfo
        '
        Me.RichTextBox_ProductInfo_GetProductInfo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_ProductInfo_GetProductInfo.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_ProductInfo_GetProductInfo.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.RichTextBox_ProductInfo_GetProductInfo.Location = New System.Drawing.Point(3, 135)
        Me.RichTextBox_ProductInfo_GetProductInfo.Name = "RichTextBox_ProductInfo_GetProductInfo"
        Me.RichTextBox_ProductInfo_GetProductInfo.ReadOnly = True
        Me.RichTextBox_ProductInfo_GetProductInfo.Size = New System.Drawing.Size(954, 95)
        Me.RichTextBox_ProductInfo_GetProductInfo.TabIndex = 22
        Me.RichTextBox_ProductInfo_GetProductInfo.Text = ""
        '
        'RichTextBox_ProductName_GetProductInfo
        '
        Me.RichTextBox_ProductName_GetProductInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_ProductName_GetProductInfo.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_ProductName_GetProductInfo.ForeColor = System.Drawing.Color.Green
        Me.RichTextBox_ProductName_GetProductInfo.Location = New System.Drawing.Point(3, 15)
        Me.RichTextBox_ProductName_GetProductInfo.Multiline = False
        Me.RichTextBox_ProductName_GetProductInfo.Name = "RichTextBox_ProductName_GetProductInfo"
        Me.RichTextBox_ProductName_GetProductInfo.Size = New System.Drawing.Size(954, 28)
        Me.RichTextBox_ProductName_GetProductInfo.TabIndex = 24
        Me.RichTextBox_ProductName_GetProductInfo.Text = ""
        Me.RichTextBox_ProductName_GetProductInfo.WordWrap = False
        '
        'Label_Out2_GProductInfo
        '
        Me.Label_Out2_GProductInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Out2_GProductInfo.AutoSize = True
        Me.Label_Out2_GProductInfo.Location = New System.Drawing.Point(124, 233)
        Me.Label_Out2_GProductInfo.Name = "Label_Out2_GProductInfo"
        Me.Label_Out2_GProductInfo.Size = New System.Drawing.Size(119, 12)
        Me.Label_Out2_GProductInfo.TabIndex = 20
        Me.Label_Out2_GProductInfo.Text = "输出参数(ErrInfo)："
        '
        'RichTextBox_FieldList_GetProductInfo
        '
        Me.RichTextBox_FieldList_GetProductInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_FieldList_GetProductInfo.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_FieldList_GetProductInfo.ForeColor = System.Drawing.Color.Green
        Me.RichTextBox_FieldList_GetProductInfo.Location = New System.Drawing.Point(3, 61)
        Me.RichTextBox_FieldList_GetProductInfo.Name = "RichTextBox_FieldList_GetProductInfo"
        Me.RichTextBox_FieldList_GetProductInfo.Size = New System.Drawing.Size(954, 56)
        Me.RichTextBox_FieldList_GetProductInfo.TabIndex = 24
        Me.RichTextBox_FieldList_GetProductInfo.Text = ""
        '
        'Label_Out1_GProductInfo
        '
        Me.Label_Out1_GProductInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Out1_GProductInfo.AutoSize = True
        Me.Label_Out1_GProductInfo.Location = New System.Drawing.Point(4, 120)
        Me.Label_Out1_GProductInfo.Name = "Label_Out1_GProductInfo"
        Me.Label_Out1_GProductInfo.Size = New System.Drawing.Size(143, 12)
        Me.Label_Out1_GProductInfo.TabIndex = 19
        Me.Label_Out1_GProductInfo.Text = "输出参数(ProductInfo)："
        '
        'Label_RCode_GProductInfo
        '
        Me.Label_RCode_GProductInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_RCode_GProductInfo.AutoSize = True
        Me.Label_RCode_GProductInfo.Location = New System.Drawing.Point(4, 233)
        Me.Label_RCode_GProductInfo.Name = "Label_RCode_GProductInfo"
        Me.Label_RCode_GProductInfo.Size = New System.Drawing.Size(89, 12)
        Me.Label_RCode_GProductInfo.TabIndex = 17
        Me.Label_RCode_GProductInfo.Text = "返回结果代码："
        '
        'Button_GetProductInfo
        '
        Me.Button_GetProductInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_GetProductInfo.Location = New System.Drawing.Point(100, 524)
        Me.Button_GetProductInfo.Name = "Button_GetProductInfo"
        Me.Button_GetProductInfo.Size = New System.Drawing.Size(123, 31)
        Me.Button_GetProductInfo.TabIndex = 6
        Me.Button_GetProductInfo.Text = "GET_PRODUCT_INFO"
        Me.Button_GetProductInfo.UseVisualStyleBackColor = True
        '
        'Label_EXE_GProductInfo
        '
        Me.Label_EXE_GProductInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_EXE_GProductInfo.AutoSize = True
        Me.Label_EXE_GProductInfo.Location = New System.Drawing.Point(10, 533)
        Me.Label_EXE_GProductInfo.Name = "Label_EXE_GProductInfo"
        Me.Label_EXE_GProductInfo.Size = New System.Drawing.Size(65, 12)
        Me.Label_EXE_GProductInfo.TabIndex = 4
        Me.Label_EXE_GProductInfo.Text = "执行测试："
        '
        'TabPage12
        '
        Me.TabPage12.Controls.Add(Me.SplitContainer12)
        Me.TabPage12.Controls.Add(Me.Button_GetProductTestInfo)
        Me.TabPage12.Controls.Add(Me.Label_EXE_GTestInfo)
        Me.TabPage12.Location = New System.Drawing.Point(4, 40)
        Me.TabPage12.Name = "TabPage12"
        Me.TabPage12.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage12.Size = New System.Drawing.Size(969, 561)
        Me.TabPage12.TabIndex = 11
        Me.TabPage12.Text = "GET_PRODUCT_TESTINFO"
        Me.TabPage12.UseVisualStyleBackColor = True
        '
        'SplitContainer12
        '
        Me.SplitContainer12.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer12.Location = New System.Drawing.Point(6, 3)
        Me.SplitContainer12.Name = "SplitContainer12"
        Me.SplitContainer12.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer12.Panel1
        '
        Me.SplitContainer12.Panel1.Controls.Add(Me.Label_IF_GTestInfo)
        Me.SplitContainer12.Panel1.Controls.Add(Me.RichTextBox_IFDESC_GetProductTestInfo)
        '
        'SplitContainer12.Panel2
        '
        Me.SplitContainer12.Panel2.Controls.Add(Me.Label_In_GTestInfo)
        Me.SplitContainer12.Panel2.Controls.Add(Me.RichTextBox_ErrInfo_GetProductTestInfo)
        Me.SplitContainer12.Panel2.Controls.Add(Me.Label_RCode_GTestInfo)
        Me.SplitContainer12.Panel2.Controls.Add(Me.RichTextBox_TestInfo)
        Me.SplitContainer12.Panel2.Controls.Add(Me.RichTextBox_Return_GetProductTestInfo)
        Me.SplitContainer12.Panel2.Controls.Add(Me.Label_Out2_GTestInfo)
        Me.SplitContainer12.Panel2.Controls.Add(Me.Label_Out1_GTestInfo)
        Me.SplitContainer12.Panel2.Controls.Add(Me.RichTextBox_ProductName_GetProductTestInfo)
        Me.SplitContainer12.Size = New System.Drawing.Size(957, 515)
        Me.SplitContainer12.SplitterDistance = 294
        Me.SplitContainer12.TabIndex = 34
        '
        'Label_IF_GTestInfo
        '
        Me.Label_IF_GTestInfo.AutoSize = True
        Me.Label_IF_GTestInfo.Location = New System.Drawing.Point(3, 0)
        Me.Label_IF_GTestInfo.Name = "Label_IF_GTestInfo"
        Me.Label_IF_GTestInfo.Size = New System.Drawing.Size(65, 12)
        Me.Label_IF_GTestInfo.TabIndex = 3
        Me.Label_IF_GTestInfo.Text = "接口说明："
        '
        'RichTextBox_IFDESC_GetProductTestInfo
        '
        Me.RichTextBox_IFDESC_GetProductTestInfo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_IFDESC_GetProductTestInfo.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_IFDESC_GetProductTestInfo.ForeColor = System.Drawing.Color.Blue
        Me.RichTextBox_IFDESC_GetProductTestInfo.Location = New System.Drawing.Point(5, 15)
        Me.RichTextBox_IFDESC_GetProductTestInfo.Name = "RichTextBox_IFDESC_GetProductTestInfo"
        Me.RichTextBox_IFDESC_GetProductTestInfo.ReadOnly = True
        Me.RichTextBox_IFDESC_GetProductTestInfo.Size = New System.Drawing.Size(949, 276)
        Me.RichTextBox_IFDESC_GetProductTestInfo.TabIndex = 7
        Me.RichTextBox_IFDESC_GetProductTestInfo.Text = ""
        '
        'Label_In_GTestInfo
        '
        Me.Label_In_GTestInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_In_GTestInfo.AutoSize = True
        Me.Label_In_GTestInfo.Location = New System.Drawing.Point(3, 0)
        Me.Label_In_GTestInfo.Name = "Label_In_GTestInfo"
        Me.Label_In_GTestInfo.Size = New System.Drawing.Size(143, 12)
        Me.Label_In_GTestInfo.TabIndex = 29
        Me.Label_In_GTestInfo.Text = "输入参数(ProductName)："
        '
        'RichTextBox_ErrInfo_GetProductTestInfo
        '
        Me.RichTextBox_ErrInfo_GetProductTestInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_ErrInfo_GetProductTestInfo.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_ErrInfo_GetProductTestInfo.ForeColor = System.Drawing.Color.Red
        Me.RichTextBox_ErrInfo_GetProductTestInfo.Location = New System.Drawing.Point(137, 185)
        Me.RichTextBox_ErrInfo_GetProductTestInfo.Multiline = False
        Me.RichTextBox_ErrInfo_GetProductTestInfo.Name = "RichTextBox_ErrInfo_GetProductTestInfo"
        Me.RichTextBox_ErrInfo_GetProductTestInfo.ReadOnly = True
        Me.RichTextBox_ErrInfo_GetProductTestInfo.Size = New System.Drawing.Size(817, 28)
        Me.RichTextBox_ErrInfo_GetProductTestInfo.TabIndex = 32
        Me.RichTextBox_ErrInfo_GetProductTestInfo.Text = ""
        '
        'Label_RCode_GTestInfo
        '
        Me.Label_RCode_GTestInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_RCode_GTestInfo.AutoSize = True
        Me.Label_RCode_GTestInfo.Location = New System.Drawing.Point(5, 170)
        Me.Label_RCode_GTestInfo.Name = "Label_RCode_GTestInfo"
        Me.Label_RCode_GTestInfo.Size = New System.Drawing.Size(89, 12)
        Me.Label_RCode_GTestInfo.TabIndex = 25
        Me.Label_RCode_GTestInfo.Text = "返回结果代码："
        '
        'RichTextBox_TestInfo
        '
        Me.RichTextBox_TestInfo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_TestInfo.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_TestInfo.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.RichTextBox_TestInfo.Location = New System.Drawing.Point(5, 61)
        Me.RichTextBox_TestInfo.Name = "RichTextBox_TestInfo"
        Me.RichTextBox_TestInfo.ReadOnly = True
        Me.RichTextBox_TestInfo.Size = New System.Drawing.Size(949, 106)
        Me.RichTextBox_TestInfo.TabIndex = 31
        Me.RichTextBox_TestInfo.Text = ""
        '
        'RichTextBox_Return_GetProductTestInfo
        '
        Me.RichTextBox_Return_GetProductTestInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_Return_GetProductTestInfo.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_Return_GetProductTestInfo.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.RichTextBox_Return_GetProductTestInfo.Location = New System.Drawing.Point(7, 185)
        Me.RichTextBox_Return_GetProductTestInfo.Multiline = False
        Me.RichTextBox_Return_GetProductTestInfo.Name = "RichTextBox_Return_GetProductTestInfo"
        Me.RichTextBox_Return_GetProductTestInfo.ReadOnly = True
        Me.RichTextBox_Return_GetProductTestInfo.Size = New System.Drawing.Size(123, 28)
        Me.RichTextBox_Return_GetProductTestInfo.TabIndex = 26
        Me.RichTextBox_Return_GetProductTestInfo.Text = ""
        '
        'Label_Out2_GTestInfo
        '
        Me.Label_Out2_GTestInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Out2_GTestInfo.AutoSize = True
        Me.Label_Out2_GTestInfo.Location = New System.Drawing.Point(137, 170)
        Me.Label_Out2_GTestInfo.Name = "Label_Out2_GTestInfo"
        Me.Label_Out2_GTestInfo.Size = New System.Drawing.Size(119, 12)
        Me.Label_Out2_GTestInfo.TabIndex = 28
        Me.Label_Out2_GTestInfo.Text = "输出参数(ErrInfo)："
        '
        'Label_Out1_GTestInfo
        '
        Me.Label_Out1_GTestInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Out1_GTestInfo.AutoSize = True
        Me.Label_Out1_GTestInfo.Location = New System.Drawing.Point(5, 46)
        Me.Label_Out1_GTestInfo.Name = "Label_Out1_GTestInfo"
        Me.Label_Out1_GTestInfo.Size = New System.Drawing.Size(125, 12)
        Me.Label_Out1_GTestInfo.TabIndex = 27
        Me.Label_Out1_GTestInfo.Text = "输出参数(TestInfo)："
        '
        'RichTextBox_ProductName_GetProductTestInfo
        '
        Me.RichTextBox_ProductName_GetProductTestInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_ProductName_GetProductTestInfo.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_ProductName_GetProductTestInfo.ForeColor = System.Drawing.Color.Green
        Me.RichTextBox_ProductName_GetProductTestInfo.Location = New System.Drawing.Point(5, 15)
        Me.RichTextBox_ProductName_GetProductTestInfo.Multiline = False
        Me.RichTextBox_ProductName_GetProductTestInfo.Name = "RichTextBox_ProductName_GetProductTestInfo"
        Me.RichTextBox_ProductName_GetProductTestInfo.Size = New System.Drawing.Size(949, 28)
        Me.RichTextBox_ProductName_GetProductTestInfo.TabIndex = 33
        Me.RichTextBox_ProductName_GetProductTestInfo.Text = ""
        Me.RichTextBox_ProductName_GetProductTestInfo.WordWrap = False
        '
        'Button_GetProductTestInfo
        '
        Me.Button_GetProductTestInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_GetProductTestInfo.Location = New System.Drawing.Point(100, 524)
        Me.Button_GetProductTestInfo.Name = "Button_GetProductTestInfo"
        Me.Button_GetProductTestInfo.Size = New System.Drawing.Size(147, 31)
        Me.Button_GetProductTestInfo.TabIndex = 6
        Me.Button_GetProductTestInfo.Text = "GET_PRODUCT_TESTINFO"
        Me.Button_GetProductTestInfo.UseVisualStyleBackColor = True
        '
        'Label_EXE_GTestInfo
        '
        Me.Label_EXE_GTestInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_EXE_GTestInfo.AutoSize = True
        Me.Label_EXE_GTestInfo.Location = New System.Drawing.Point(10, 533)
        Me.Label_EXE_GTestInfo.Name = "Label_EXE_GTestInfo"
        Me.Label_EXE_GTestInfo.Size = New System.Drawing.Size(65, 12)
        Me.Label_EXE_GTestInfo.TabIndex = 4
        Me.Label_EXE_GTestInfo.Text = "执行测试："
        '
        'TabPage13
        '
        Me.TabPage13.Controls.Add(Me.SplitContainer13)
        Me.TabPage13.Controls.Add(Me.Button_GetTestInfoByID)
        Me.TabPage13.Controls.Add(Me.Label_EXE_GTestInfoByID)
        Me.TabPage13.Location = New System.Drawing.Point(4, 40)
        Me.TabPage13.Name = "TabPage13"
        Me.TabPage13.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage13.Size = New System.Drawing.Size(969, 561)
        Me.TabPage13.TabIndex = 12
        Me.TabPage13.Text = "GET_TESTINFO_BYID"
        Me.TabPage13.UseVisualStyleBackColor = True
        '
        'SplitContainer13
        '
        Me.SplitContainer13.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer13.Location = New System.Drawing.Point(6, 6)
        Me.SplitContainer13.Name = "SplitContainer13"
        Me.SplitContainer13.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer13.Panel1
        '
        Me.SplitContainer13.Panel1.Controls.Add(Me.Label_IF_GTestInfoByID)
        Me.SplitContainer13.Panel1.Controls.Add(Me.RichTextBox_IFDESC_GetTestInfoByID)
        '
        'SplitContainer13.Panel2
        '
        Me.SplitContainer13.Panel2.Controls.Add(Me.Label_In_GTestInfoByID)
        Me.SplitContainer13.Panel2.Controls.Add(Me.RichTextBox_TestInfo_GetTestInfoByID)
        Me.SplitContainer13.Panel2.Controls.Add(Me.RichTextBox_ErrInfo_GetTestInfoByID)
        Me.SplitContainer13.Panel2.Controls.Add(Me.Label_Out1_GTestInfoByID)
        Me.SplitContainer13.Panel2.Controls.Add(Me.RichTextBox_TestID_GetTestInfoByID)
        Me.SplitContainer13.Panel2.Controls.Add(Me.Label_Out2_GTestInfoByID)
        Me.SplitContainer13.Panel2.Controls.Add(Me.Label_RCode_GTestInfoByID)
        Me.SplitContainer13.Panel2.Controls.Add(Me.RichTextBox_Return_GetTestInfoByID)
        Me.SplitContainer13.Size = New System.Drawing.Size(957, 512)
        Me.SplitContainer13.SplitterDistance = 269
        Me.SplitContainer13.TabIndex = 42
        '
        'Label_IF_GTestInfoByID
        '
        Me.Label_IF_GTestInfoByID.AutoSize = True
        Me.Label_IF_GTestInfoByID.Location = New System.Drawing.Point(3, 0)
        Me.Label_IF_GTestInfoByID.Name = "Label_IF_GTestInfoByID"
        Me.Label_IF_GTestInfoByID.Size = New System.Drawing.Size(65, 12)
        Me.Label_IF_GTestInfoByID.TabIndex = 3
        Me.Label_IF_GTestInfoByID.Text = "接口说明："
        '
        'RichTextBox_IFDESC_GetTestInfoByID
        '
        Me.RichTextBox_IFDESC_GetTestInfoByID.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_IFDESC_GetTestInfoByID.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_IFDESC_GetTestInfoByID.ForeColor = System.Drawing.Color.Blue
        Me.RichTextBox_IFDESC_GetTestInfoByID.Location = New System.Drawing.Point(5, 15)
        Me.RichTextBox_IFDESC_GetTestInfoByID.Name = "RichTextBox_IFDESC_GetTestInfoByID"
        Me.RichTextBox_IFDESC_GetTestInfoByID.ReadOnly = True
        Me.RichTextBox_IFDESC_GetTestInfoByID.Size = New System.Drawing.Size(949, 251)
        Me.RichTextBox_IFDESC_GetTestInfoByID.TabIndex = 7
        Me.RichTextBox_IFDESC_GetTestInfoByID.Text = ""
        '
        'Label_In_GTestInfoByID
        '
        Me.Label_In_GTestInfoByID.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_In_GTestInfoByID.AutoSize = True
        Me.Label_In_GTestInfoByID.Location = New System.Drawing.Point(3, 0)
        Me.Label_In_GTestInfoByID.Name = "Label_In_GTestInfoByID"
        Me.Label_In_GTestInfoByID.Size = New System.Drawing.Size(113, 12)
        Me.Label_In_GTestInfoByID.TabIndex = 38
        Me.Label_In_GTestInfoByID.Text = "输入参数(TestID)："
        '
        'RichTextBox_TestInfo_GetTestInfoByID
        '
        Me.RichTextBox_TestInfo_GetTestInfoByID.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_TestInfo_GetTestInfoByID.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_TestInfo_GetTestInfoByID.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.RichTextBox_TestInfo_GetTestInfoByID.Location = New System.Drawing.Point(5, 61)
        Me.RichTextBox_TestInfo_GetTestInfoByID.Name = "RichTextBox_TestInfo_GetTestInfoByID"
        Me.RichTextBox_TestInfo_GetTestInfoByID.ReadOnly = True
        Me.RichTextBox_TestInfo_GetTestInfoByID.Size = New System.Drawing.Size(949, 127)
        Me.RichTextBox_TestInfo_GetTestInfoByID.TabIndex = 39
        Me.RichTextBox_TestInfo_GetTestInfoByID.Text = ""
        '
        'RichTextBox_ErrInfo_GetTestInfoByID
        '
        Me.RichTextBox_ErrInfo_GetTestInfoByID.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_ErrInfo_GetTestInfoByID.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_ErrInfo_GetTestInfoByID.ForeColor = System.Drawing.Color.Red
        Me.RichTextBox_ErrInfo_GetTestInfoByID.Location = New System.Drawing.Point(130, 206)
        Me.RichTextBox_ErrInfo_GetTestInfoByID.Multiline = False
        Me.RichTextBox_ErrInfo_GetTestInfoByID.Name = "RichTextBox_ErrInfo_GetTestInfoByID"
        Me.RichTextBox_ErrInfo_GetTestInfoByID.ReadOnly = True
        Me.RichTextBox_ErrInfo_GetTestInfoByID.Size = New System.Drawing.Size(824, 28)
        Me.RichTextBox_ErrInfo_GetTestInfoByID.TabIndex = 40
        Me.RichTextBox_ErrInfo_GetTestInfoByID.Text = ""
        '
        'Label_Out1_GTestInfoByID
        '
        Me.Label_Out1_GTestInfoByID.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Out1_GTestInfoByID.AutoSize = True
        Me.Label_Out1_GTestInfoByID.Location = New System.Drawing.Point(1, 46)
        Me.Label_Out1_GTestInfoByID.Name = "Label_Out1_GTestInfoByID"
        Me.Label_Out1_GTestInfoByID.Size = New System.Drawing.Size(125, 12)
        Me.Label_Out1_GTestInfoByID.TabIndex = 36
        Me.Label_Out1_GTestInfoByID.Text = "输出参数(TestInfo)："
        '
        'RichTextBox_TestID_GetTestInfoByID
        '
        Me.RichTextBox_TestID_GetTestInfoByID.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_TestID_GetTestInfoByID.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_TestID_GetTestInfoByID.ForeColor = System.Drawing.Color.Green
        Me.RichTextBox_TestID_GetTestInfoByID.Location = New System.Drawing.Point(3, 15)
        Me.RichTextBox_TestID_GetTestInfoByID.Multiline = False
        Me.RichTextBox_TestID_GetTestInfoByID.Name = "RichTextBox_TestID_GetTestInfoByID"
        Me.RichTextBox_TestID_GetTestInfoByID.Size = New System.Drawing.Size(951, 28)
        Me.RichTextBox_TestID_GetTestInfoByID.TabIndex = 41
        Me.RichTextBox_TestID_GetTestInfoByID.Text = ""
        Me.RichTextBox_TestID_GetTestInfoByID.WordWrap = False
        '
        'Label_Out2_GTestInfoByID
        '
        Me.Label_Out2_GTestInfoByID.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Out2_GTestInfoByID.AutoSize = True
        Me.Label_Out2_GTestInfoByID.Location = New System.Drawing.Point(130, 191)
        Me.Label_Out2_GTestInfoByID.Name = "Label_Out2_GTestInfoByID"
        Me.Label_Out2_GTestInfoByID.Size = New System.Drawing.Size(119, 12)
        Me.Label_Out2_GTestInfoByID.TabIndex = 37
        Me.Label_Out2_GTestInfoByID.Text = "输出参数(ErrInfo)："
        '
        'Label_RCode_GTestInfoByID
        '
        Me.Label_RCode_GTestInfoByID.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_RCode_GTestInfoByID.AutoSize = True
        Me.Label_RCode_GTestInfoByID.Location = New System.Drawing.Point(3, 191)
        Me.Label_RCode_GTestInfoByID.Name = "Label_RCode_GTestInfoByID"
        Me.Label_RCode_GTestInfoByID.Size = New System.Drawing.Size(89, 12)
        Me.Label_RCode_GTestInfoByID.TabIndex = 34
        Me.Label_RCode_GTestInfoByID.Text = "返回结果代码："
        '
        'RichTextBox_Return_GetTestInfoByID
        '
        Me.RichTextBox_Return_GetTestInfoByID.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_Return_GetTestInfoByID.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_Return_GetTestInfoByID.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.RichTextBox_Return_GetTestInfoByID.Location = New System.Drawing.Point(5, 206)
        Me.RichTextBox_Return_GetTestInfoByID.Multiline = False
        Me.RichTextBox_Return_GetTestInfoByID.Name = "RichTextBox_Return_GetTestInfoByID"
        Me.RichTextBox_Return_GetTestInfoByID.ReadOnly = True
        Me.RichTextBox_Return_GetTestInfoByID.Size = New System.Drawing.Size(121, 28)
        Me.RichTextBox_Return_GetTestInfoByID.TabIndex = 35
        Me.RichTextBox_Return_GetTestInfoByID.Text = ""
        '
        'Button_GetTestInfoByID
        '
        Me.Button_GetTestInfoByID.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_GetTestInfoByID.Location = New System.Drawing.Point(100, 524)
        Me.Button_GetTestInfoByID.Name = "Button_GetTestInfoByID"
        Me.Button_GetTestInfoByID.Size = New System.Drawing.Size(136, 31)
        Me.Button_GetTestInfoByID.TabIndex = 6
        Me.Button_GetTestInfoByID.Text = "GET_TESTINFO_BYID"
        Me.Button_GetTestInfoByID.UseVisualStyleBackColor = True
        '
        'Label_EXE_GTestInfoByID
        '
        Me.Label_EXE_GTestInfoByID.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_EXE_GTestInfoByID.AutoSize = True
        Me.Label_EXE_GTestInfoByID.Location = New System.Drawing.Point(10, 533)
        Me.Label_EXE_GTestInfoByID.Name = "Label_EXE_GTestInfoByID"
        Me.Label_EXE_GTestInfoByID.Size = New System.Drawing.Size(65, 12)
        Me.Label_EXE_GTestInfoByID.TabIndex = 4
        Me.Label_EXE_GTestInfoByID.Text = "执行测试："
        '
        'TabPage14
        '
        Me.TabPage14.Controls.Add(Me.SplitContainer14)
        Me.TabPage14.Controls.Add(Me.Button_GetProductTestData)
        Me.TabPage14.Controls.Add(Me.Label_EXE_GPTESTDATA)
        Me.TabPage14.Location = New System.Drawing.Point(4, 40)
        Me.TabPage14.Name = "TabPage14"
        Me.TabPage14.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage14.Size = New System.Drawing.Size(969, 561)
        Me.TabPage14.TabIndex = 13
        Me.TabPage14.Text = "GET_PRODUCT_TESTDATA"
        Me.TabPage14.UseVisualStyleBackColor = True
        '
        'SplitContainer14
        '
        Me.SplitContainer14.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer14.Location = New System.Drawing.Point(6, 6)
        Me.SplitContainer14.Name = "SplitContainer14"
        Me.SplitContainer14.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer14.Panel1
        '
        Me.SplitContainer14.Panel1.Controls.Add(Me.Label_IF_GPTESTDATA)
        Me.SplitContainer14.Panel1.Controls.Add(Me.RichTextBox_IFDESC_GetProductTestData)
        '
        'SplitContainer14.Panel2
        '
        Me.SplitContainer14.Panel2.Controls.Add(Me.Label_In_GPTESTDATA)
        Me.SplitContainer14.Panel2.Controls.Add(Me.RichTextBox_ErrInfo_GetProductTestData)
        Me.SplitContainer14.Panel2.Controls.Add(Me.Label_RCode_GPTESTDATA)
        Me.SplitContainer14.Panel2.Controls.Add(Me.RichTextBox_TestData_GetProductTestData)
        Me.SplitContainer14.Panel2.Controls.Add(Me.RichTextBox_Return_GetProductTestData)
        Me.SplitContainer14.Panel2.Controls.Add(Me.Label_Out2_GPTESTDATA)
        Me.SplitContainer14.Panel2.Controls.Add(Me.Label_Out1_GPTESTDATA)
        Me.SplitContainer14.Panel2.Controls.Add(Me.RichTextBox_TestID_GetProductTestData)
        Me.SplitContainer14.Size = New System.Drawing.Size(957, 512)
        Me.SplitContainer14.SplitterDistance = 233
        Me.SplitContainer14.TabIndex = 50
        '
        'Label_IF_GPTESTDATA
        '
        Me.Label_IF_GPTESTDATA.AutoSize = True
        Me.Label_IF_GPTESTDATA.Location = New System.Drawing.Point(3, 0)
        Me.Label_IF_GPTESTDATA.Name = "Label_IF_GPTESTDATA"
        Me.Label_IF_GPTESTDATA.Size = New System.Drawing.Size(65, 12)
        Me.Label_IF_GPTESTDATA.TabIndex = 3
        Me.Label_IF_GPTESTDATA.Text = "接口说明："
        '
        'RichTextBox_IFDESC_GetProductTestData
        '
        Me.RichTextBox_IFDESC_GetProductTestData.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_IFDESC_GetProductTestData.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_IFDESC_GetProductTestData.ForeColor = System.Drawing.Color.Blue
        Me.RichTextBox_IFDESC_GetProductTestData.Location = New System.Drawing.Point(5, 15)
        Me.RichTextBox_IFDESC_GetProductTestData.Name = "RichTextBox_IFDESC_GetProductTestData"
        Me.RichTextBox_IFDESC_GetProductTestData.ReadOnly = True
        Me.RichTextBox_IFDESC_GetProductTestData.Size = New System.Drawing.Size(949, 215)
        Me.RichTextBox_IFDESC_GetProductTestData.TabIndex = 7
        Me.RichTextBox_IFDESC_GetProductTestData.Text = ""
        '
        'Label_In_GPTESTDATA
        '
        Me.Label_In_GPTESTDATA.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)

    End Sub

End Class
