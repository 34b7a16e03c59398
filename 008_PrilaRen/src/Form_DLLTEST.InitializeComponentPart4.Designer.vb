Partial Class Form_DLLTEST
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()

        '
        'Label_In_GPTESTDATA
        '
        Label_In_GPTESTDATA.AutoSize = True
        Label_In_GPTESTDATA.Location = New System.Drawing.Point(3, 0)
        Label_In_GPTESTDATA.Name = "Label_In_GPTESTDATA"
        Label_In_GPTESTDATA.Size = New System.Drawing.Size(113, 12)
        Label_In_GPTESTDATA.TabIndex = 46
        Label_In_GPTESTDATA.Text = "输入参数(TestID)："
        '
        'RichTextBox_ErrInfo_GetProductTestData
        '
        RichTextBox_ErrInfo_GetProductTestData.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        RichTextBox_ErrInfo_GetProductTestData.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        RichTextBox_ErrInfo_GetProductTestData.ForeColor = System.Drawing.Color.Red
        RichTextBox_ErrInfo_GetProductTestData.Location = New System.Drawing.Point(132, 241)
        RichTextBox_ErrInfo_GetProductTestData.Multiline = False
        RichTextBox_ErrInfo_GetProductTestData.Name = "RichTextBox_ErrInfo_GetProductTestData"
        RichTextBox_ErrInfo_GetProductTestData.ReadOnly = True
        RichTextBox_ErrInfo_GetProductTestData.Size = New System.Drawing.Size(822, 28)
        RichTextBox_ErrInfo_GetProductTestData.TabIndex = 48
        RichTextBox_ErrInfo_GetProductTestData.Text = ""
        '
        'Label_RCode_GPTESTDATA
        '
        Label_RCode_GPTESTDATA.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Label_RCode_GPTESTDATA.AutoSize = True
        Label_RCode_GPTESTDATA.Location = New System.Drawing.Point(3, 226)
        Label_RCode_GPTESTDATA.Name = "Label_RCode_GPTESTDATA"
        Label_RCode_GPTESTDATA.Size = New System.Drawing.Size(89, 12)
        Label_RCode_GPTESTDATA.TabIndex = 42
        Label_RCode_GPTESTDATA.Text = "返回结果代码："
        '
        'RichTextBox_TestData_GetProductTestData
        '
        RichTextBox_TestData_GetProductTestData.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        RichTextBox_TestData_GetProductTestData.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        RichTextBox_TestData_GetProductTestData.ForeColor = System.Drawing.SystemColors.MenuHighlight
        RichTextBox_TestData_GetProductTestData.Location = New System.Drawing.Point(3, 61)
        RichTextBox_TestData_GetProductTestData.Name = "RichTextBox_TestData_GetProductTestData"
        RichTextBox_TestData_GetProductTestData.ReadOnly = True
        RichTextBox_TestData_GetProductTestData.Size = New System.Drawing.Size(951, 162)
        RichTextBox_TestData_GetProductTestData.TabIndex = 47
        RichTextBox_TestData_GetProductTestData.Text = ""
        '
        'RichTextBox_Return_GetProductTestData
        '
        RichTextBox_Return_GetProductTestData.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        RichTextBox_Return_GetProductTestData.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        RichTextBox_Return_GetProductTestData.ForeColor = System.Drawing.SystemColors.MenuHighlight
        RichTextBox_Return_GetProductTestData.Location = New System.Drawing.Point(5, 241)
        RichTextBox_Return_GetProductTestData.Multiline = False
        RichTextBox_Return_GetProductTestData.Name = "RichTextBox_Return_GetProductTestData"
        RichTextBox_Return_GetProductTestData.ReadOnly = True
        RichTextBox_Return_GetProductTestData.Size = New System.Drawing.Size(121, 28)
        RichTextBox_Return_GetProductTestData.TabIndex = 43
        RichTextBox_Return_GetProductTestData.Text = ""
        '
        'Label_Out2_GPTESTDATA
        '
        Label_Out2_GPTESTDATA.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Label_Out2_GPTESTDATA.AutoSize = True
        Label_Out2_GPTESTDATA.Location = New System.Drawing.Point(130, 226)
        Label_Out2_GPTESTDATA.Name = "Label_Out2_GPTESTDATA"
        Label_Out2_GPTESTDATA.Size = New System.Drawing.Size(119, 12)
        Label_Out2_GPTESTDATA.TabIndex = 45
        Label_Out2_GPTESTDATA.Text = "输出参数(ErrInfo)："
        '
        'Label_Out1_GPTESTDATA
        '
        Label_Out1_GPTESTDATA.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Label_Out1_GPTESTDATA.AutoSize = True
        Label_Out1_GPTESTDATA.Location = New System.Drawing.Point(1, 46)
        Label_Out1_GPTESTDATA.Name = "Label_Out1_GPTESTDATA"
        Label_Out1_GPTESTDATA.Size = New System.Drawing.Size(125, 12)
        Label_Out1_GPTESTDATA.TabIndex = 44
        Label_Out1_GPTESTDATA.Text = "输出参数(TestData)："
        '
        'RichTextBox_TestID_GetProductTestData
        '
        RichTextBox_TestID_GetProductTestData.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        RichTextBox_TestID_GetProductTestData.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        RichTextBox_TestID_GetProductTestData.ForeColor = System.Drawing.Color.Green
        RichTextBox_TestID_GetProductTestData.Location = New System.Drawing.Point(3, 15)
        RichTextBox_TestID_GetProductTestData.Multiline = False
        RichTextBox_TestID_GetProductTestData.Name = "RichTextBox_TestID_GetProductTestData"
        RichTextBox_TestID_GetProductTestData.Size = New System.Drawing.Size(951, 28)
        RichTextBox_TestID_GetProductTestData.TabIndex = 49
        RichTextBox_TestID_GetProductTestData.Text = ""
        RichTextBox_TestID_GetProductTestData.WordWrap = False
        '
        'Button_GetProductTestData
        '
        Button_GetProductTestData.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Button_GetProductTestData.Location = New System.Drawing.Point(100, 524)
        Button_GetProductTestData.Name = "Button_GetProductTestData"
        Button_GetProductTestData.Size = New System.Drawing.Size(153, 31)
        Button_GetProductTestData.TabIndex = 6
        Button_GetProductTestData.Text = "GET_PRODUCT_TESTDATA"
        Button_GetProductTestData.UseVisualStyleBackColor = True
        '
        'Label_EXE_GPTESTDATA
        '
        Label_EXE_GPTESTDATA.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Label_EXE_GPTESTDATA.AutoSize = True
        Label_EXE_GPTESTDATA.Location = New System.Drawing.Point(10, 533)
        Label_EXE_GPTESTDATA.Name = "Label_EXE_GPTESTDATA"
        Label_EXE_GPTESTDATA.Size = New System.Drawing.Size(65, 12)
        Label_EXE_GPTESTDATA.TabIndex = 4
        Label_EXE_GPTESTDATA.Text = "执行测试："
        '
        'TabPage15
        '
        TabPage15.Controls.Add(Me.SplitContainer15)
        TabPage15.Controls.Add(Me.Button_GetTechnicalData)
        TabPage15.Controls.Add(Me.Label_EXE_GTData)
        TabPage15.Location = New System.Drawing.Point(4, 40)
        TabPage15.Name = "TabPage15"
        TabPage15.Padding = New System.Windows.Forms.Padding(3)
        TabPage15.Size = New System.Drawing.Size(969, 561)
        TabPage15.TabIndex = 14
        TabPage15.Text = "GET_TECHNICAL_DATA"
        TabPage15.UseVisualStyleBackColor = True
        '
        'SplitContainer15
        '
        Me.SplitContainer15.Anchor = CType(((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer15.Location = New System.Drawing.Point(12, 6)
        Me.SplitContainer15.Name = "SplitContainer15"
        Me.SplitContainer15.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer15.Panel1
        '
        Me.SplitContainer15.Panel1.Controls.Add(Me.Label_IF_GTData)
        Me.SplitContainer15.Panel1.Controls.Add(Me.RichTextBox_IFDESC_GetTechnicalData)
        '
        'SplitContainer15.Panel2
        '
        Me.SplitContainer15.Panel2.Controls.Add(Me.Label_In_GTData)
        Me.SplitContainer15.Panel2.Controls.Add(Me.RichTextBox_ErrInfo_GetTechnicalData)
        Me.SplitContainer15.Panel2.Controls.Add(Me.Label_RCode_GTData)
        Me.SplitContainer15.Panel2.Controls.Add(Me.RichTextBox_Result_GetTechnicalData)
        Me.SplitContainer15.Panel2.Controls.Add(Me.RichTextBox_Return_GetTechnicalData)
        Me.SplitContainer15.Panel2.Controls.Add(Me.Label_Out2_GTData)
        Me.SplitContainer15.Panel2.Controls.Add(Me.Label_Out1_GTData)
        Me.SplitContainer15.Panel2.Controls.Add(Me.RichTextBox_ProductName_GetTechnicalData)
        Me.SplitContainer15.Size = New System.Drawing.Size(951, 512)
        Me.SplitContainer15.SplitterDistance = 292
        Me.SplitContainer15.TabIndex = 42
        '
        'Label_IF_GTData
        '
        Me.Label_IF_GTData.AutoSize = True
        Me.Label_IF_GTData.Location = New System.Drawing.Point(3, 0)
        Me.Label_IF_GTData.Name = "Label_IF_GTData"
        Me.Label_IF_GTData.Size = New System.Drawing.Size(65, 12)
        Me.Label_IF_GTData.TabIndex = 3
        Me.Label_IF_GTData.Text = "接口说明："
        '
        'RichTextBox_IFDESC_GetTechnicalData
        '
        Me.RichTextBox_IFDESC_GetTechnicalData.Anchor = CType(((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_IFDESC_GetTechnicalData.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_IFDESC_GetTechnicalData.ForeColor = System.Drawing.Color.Blue
        Me.RichTextBox_IFDESC_GetTechnicalData.Location = New System.Drawing.Point(5, 15)
        Me.RichTextBox_IFDESC_GetTechnicalData.Name = "RichTextBox_IFDESC_GetTechnicalData"
        Me.RichTextBox_IFDESC_GetTechnicalData.ReadOnly = True
        Me.RichTextBox_IFDESC_GetTechnicalData.Size = New System.Drawing.Size(943, 274)
        Me.RichTextBox_IFDESC_GetTechnicalData.TabIndex = 7
        Me.RichTextBox_IFDESC_GetTechnicalData.Text = ""
        '
        'Label_In_GTData
        '
        Me.Label_In_GTData.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_In_GTData.AutoSize = True
        Me.Label_In_GTData.Location = New System.Drawing.Point(3, 5)
        Me.Label_In_GTData.Name = "Label_In_GTData"
        Me.Label_In_GTData.Size = New System.Drawing.Size(143, 12)
        Me.Label_In_GTData.TabIndex = 38
        Me.Label_In_GTData.Text = "输入参数(ProductName)："
        '
        'RichTextBox_ErrInfo_GetTechnicalData
        '
        Me.RichTextBox_ErrInfo_GetTechnicalData.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_ErrInfo_GetTechnicalData.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_ErrInfo_GetTechnicalData.ForeColor = System.Drawing.Color.Red
        Me.RichTextBox_ErrInfo_GetTechnicalData.Location = New System.Drawing.Point(134, 182)
        Me.RichTextBox_ErrInfo_GetTechnicalData.Multiline = False
        Me.RichTextBox_ErrInfo_GetTechnicalData.Name = "RichTextBox_ErrInfo_GetTechnicalData"
        Me.RichTextBox_ErrInfo_GetTechnicalData.ReadOnly = True
        Me.RichTextBox_ErrInfo_GetTechnicalData.Size = New System.Drawing.Size(814, 28)
        Me.RichTextBox_ErrInfo_GetTechnicalData.TabIndex = 40
        Me.RichTextBox_ErrInfo_GetTechnicalData.Text = ""
        '
        'Label_RCode_GTData
        '
        Me.Label_RCode_GTData.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_RCode_GTData.AutoSize = True
        Me.Label_RCode_GTData.Location = New System.Drawing.Point(3, 167)
        Me.Label_RCode_GTData.Name = "Label_RCode_GTData"
        Me.Label_RCode_GTData.Size = New System.Drawing.Size(89, 12)
        Me.Label_RCode_GTData.TabIndex = 34
        Me.Label_RCode_GTData.Text = "返回结果代码："
        '
        'RichTextBox_Result_GetTechnicalData
        '
        Me.RichTextBox_Result_GetTechnicalData.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_Result_GetTechnicalData.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_Result_GetTechnicalData.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.RichTextBox_Result_GetTechnicalData.Location = New System.Drawing.Point(3, 66)
        Me.RichTextBox_Result_GetTechnicalData.Name = "RichTextBox_Result_GetTechnicalData"
        Me.RichTextBox_Result_GetTechnicalData.ReadOnly = True
        Me.RichTextBox_Result_GetTechnicalData.Size = New System.Drawing.Size(945, 98)
        Me.RichTextBox_Result_GetTechnicalData.TabIndex = 39
        Me.RichTextBox_Result_GetTechnicalData.Text = ""
        '
        'RichTextBox_Return_GetTechnicalData
        '
        Me.RichTextBox_Return_GetTechnicalData.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_Return_GetTechnicalData.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_Return_GetTechnicalData.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.RichTextBox_Return_GetTechnicalData.Location = New System.Drawing.Point(3, 182)
        Me.RichTextBox_Return_GetTechnicalData.Multiline = False
        Me.RichTextBox_Return_GetTechnicalData.Name = "RichTextBox_Return_GetTechnicalData"
        Me.RichTextBox_Return_GetTechnicalData.ReadOnly = True
        Me.RichTextBox_Return_GetTechnicalData.Size = New System.Drawing.Size(119, 28)
        Me.RichTextBox_Return_GetTechnicalData.TabIndex = 35
        Me.RichTextBox_Return_GetTechnicalData.Text = ""
        '
        'Label_Out2_GTData
        '
        Me.Label_Out2_GTData.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Out2_GTData.AutoSize = True
        Me.Label_Out2_GTData.Location = New System.Drawing.Point(134, 167)
        Me.Label_Out2_GTData.Name = "Label_Out2_GTData"
        Me.Label_Out2_GTData.Size = New System.Drawing.Size(119, 12)
        Me.Label_Out2_GTData.TabIndex = 37
        Me.Label_Out2_GTData.Text = "输出参数(ErrInfo)："
        '
        'Label_Out1_GTData
        '
        Me.Label_Out1_GTData.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Out1_GTData.AutoSize = True
        Me.Label_Out1_GTData.Location = New System.Drawing.Point(3, 51)
        Me.Label_Out1_GTData.Name = "Label_Out1_GTData"
        Me.Label_Out1_GTData.Size = New System.Drawing.Size(113, 12)
        Me.Label_Out1_GTData.TabIndex = 36
        Me.Label_Out1_GTData.Text = "输出参数(Result)："
        '
        'RichTextBox_ProductName_GetTechnicalData
        '
        Me.RichTextBox_ProductName_GetTechnicalData.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_ProductName_GetTechnicalData.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_ProductName_GetTechnicalData.ForeColor = System.Drawing.Color.Green
        Me.RichTextBox_ProductName_GetTechnicalData.Location = New System.Drawing.Point(3, 20)
        Me.RichTextBox_ProductName_GetTechnicalData.Multiline = False
        Me.RichTextBox_ProductName_GetTechnicalData.Name = "RichTextBox_ProductName_GetTechnicalData"
        Me.RichTextBox_ProductName_GetTechnicalData.Size = New System.Drawing.Size(945, 28)
        Me.RichTextBox_ProductName_GetTechnicalData.TabIndex = 41
        Me.RichTextBox_ProductName_GetTechnicalData.Text = ""
        Me.RichTextBox_ProductName_GetTechnicalData.WordWrap = False
        '
        'Button_GetTechnicalData
        '
        Me.Button_GetTechnicalData.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_GetTechnicalData.Location = New System.Drawing.Point(100, 524)
        Me.Button_GetTechnicalData.Name = "Button_GetTechnicalData"
        Me.Button_GetTechnicalData.Size = New System.Drawing.Size(150, 31)
        Me.Button_GetTechnicalData.TabIndex = 6
        Me.Button_GetTechnicalData.Text = "GET_TECHNICAL_DATA"
        Me.Button_GetTechnicalData.UseVisualStyleBackColor = True
        '
        'Label_EXE_GTData
        '
        Me.Label_EXE_GTData.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_EXE_GTData.AutoSize = True
        Me.Label_EXE_GTData.Location = New System.Drawing.Point(10, 533)
        Me.Label_EXE_GTData.Name = "Label_EXE_GTData"
        Me.Label_EXE_GTData.Size = New System.Drawing.Size(65, 12)
        Me.Label_EXE_GTData.TabIndex = 4
        Me.Label_EXE_GTData.Text = "执行测试："
        '
        'TabPage16
        '
        TabPage16.Controls.Add(Me.Button_SearchProducts)
        TabPage16.Controls.Add(Me.Label_EXE_SProduct)
        TabPage16.Controls.Add(Me.SplitContainer16)
        TabPage16.Location = New System.Drawing.Point(4, 40)
        TabPage16.Name = "TabPage16"
        TabPage16.Padding = New System.Windows.Forms.Padding(3)
        TabPage16.Size = New System.Drawing.Size(969, 561)
        TabPage16.TabIndex = 15
        TabPage16.Text = "SEARCH_PRODUCTS"
        TabPage16.UseVisualStyleBackColor = True
        '
        'Button_SearchProducts
        '
        Me.Button_SearchProducts.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_SearchProducts.Location = New System.Drawing.Point(100, 523)
        Me.Button_SearchProducts.Name = "Button_SearchProducts"
        Me.Button_SearchProducts.Size = New System.Drawing.Size(123, 31)
        Me.Button_SearchProducts.TabIndex = 6
        Me.Button_SearchProducts.Text = "SEARCH_PRODUCTS"
        Me.Button_SearchProducts.UseVisualStyleBackColor = True
        '
        'Label_EXE_SProduct
        '
        Me.Label_EXE_SProduct.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_EXE_SProduct.AutoSize = True
        Me.Label_EXE_SProduct.Location = New System.Drawing.Point(10, 532)
        Me.Label_EXE_SProduct.Name = "Label_EXE_SProduct"
        Me.Label_EXE_SProduct.Size = New System.Drawing.Size(65, 12)
        Me.Label_EXE_SProduct.TabIndex = 4
        Me.Label_EXE_SProduct.Text = "执行测试："
        '
        'SplitContainer16
        '
        Me.SplitContainer16.Anchor = CType(((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer16.Location = New System.Drawing.Point(6, 3)
        Me.SplitContainer16.Name = "SplitContainer16"
        Me.SplitContainer16.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer16.Panel1
        '
        Me.SplitContainer16.Panel1.Controls.Add(Me.Label_IF_SProduct)
        Me.SplitContainer16.Panel1.Controls.Add(Me.RichTextBox_IFDESC_SearchProducts)
        '
        'SplitContainer16.Panel2
        '
        Me.SplitContainer16.Panel2.Controls.Add(Me.Label_In_SProduct)
        Me.SplitContainer16.Panel2.Controls.Add(Me.RichTextBox_ErrInfo_SearchProducts)
        Me.SplitContainer16.Panel2.Controls.Add(Me.Label_RCode_SProduct)
        Me.SplitContainer16.Panel2.Controls.Add(Me.RichTextBox_ProductList_SearchProducts)
        Me.SplitContainer16.Panel2.Controls.Add(Me.RichTextBox_Return_SearchProducts)
        Me.SplitContainer16.Panel2.Controls.Add(Me.Label_Out2_SProduct)
        Me.SplitContainer16.Panel2.Controls.Add(Me.RichTextBox_ReqStr_SearchProducts)
        Me.SplitContainer16.Panel2.Controls.Add(Me.Label_Out1_SProduct)
        Me.SplitContainer16.Size = New System.Drawing.Size(957, 517)
        Me.SplitContainer16.SplitterDistance = 153
        Me.SplitContainer16.TabIndex = 50
        '
        'Label_IF_SProduct
        '
        Me.Label_IF_SProduct.AutoSize = True
        Me.Label_IF_SProduct.Location = New System.Drawing.Point(3, 0)
        Me.Label_IF_SProduct.Name = "Label_IF_SProduct"
        Me.Label_IF_SProduct.Size = New System.Drawing.Size(65, 12)
        Me.Label_IF_SProduct.TabIndex = 3
        Me.Label_IF_SProduct.Text = "接口说明："
        '
        'RichTextBox_IFDESC_SearchProducts
        '
        Me.RichTextBox_IFDESC_SearchProducts.Anchor = CType(((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_IFDESC_SearchProducts.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_IFDESC_SearchProducts.ForeColor = System.Drawing.Color.Blue
        Me.RichTextBox_IFDESC_SearchProducts.Location = New System.Drawing.Point(5, 15)
        Me.RichTextBox_IFDESC_SearchProducts.Name = "RichTextBox_IFDESC_SearchProducts"
        Me.RichTextBox_IFDESC_SearchProducts.ReadOnly = True
        Me.RichTextBox_IFDESC_SearchProducts.Size = New System.Drawing.Size(949, 135)
        Me.RichTextBox_IFDESC_SearchProducts.TabIndex = 7
        Me.RichTextBox_IFDESC_SearchProducts.Text = ""
        '
        'Label_In_SProduct
        '
        Me.Label_In_SProduct.AutoSize = True
        Me.Label_In_SProduct.Location = New System.Drawing.Point(3, 2)
        Me.Label_In_SProduct.Name = "Label_In_SProduct"
        Me.Label_In_SProduct.Size = New System.Drawing.Size(155, 12)
        Me.Label_In_SProduct.TabIndex = 46
        Me.Label_In_SProduct.Text = "输入参数(RequestString)："
        '
        'RichTextBox_ErrInfo_SearchProducts
        '
        Me.RichTextBox_ErrInfo_SearchProducts.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_ErrInfo_SearchProducts.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_ErrInfo_SearchProducts.ForeColor = System.Drawing.Color.Red
        Me.RichTextBox_ErrInfo_SearchProducts.Location = New System.Drawing.Point(147, 329)
        Me.RichTextBox_ErrInfo_SearchProducts.Multiline = False
        Me.RichTextBox_ErrInfo_SearchProducts.Name = "RichTextBox_ErrInfo_SearchProducts"
        Me.RichTextBox_ErrInfo_SearchProducts.ReadOnly = True
        Me.RichTextBox_ErrInfo_SearchProducts.Size = New System.Drawing.Size(804, 28)
        Me.RichTextBox_ErrInfo_SearchProducts.TabIndex = 48
        Me.RichTextBox_ErrInfo_SearchProducts.Text = ""
        '
        'Label_RCode_SProduct
        '
        Me.Label_RCode_SProduct.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_RCode_SProduct.AutoSize = True
        Me.Label_RCode_SProduct.Location = New System.Drawing.Point(0, 314)
        Me.Label_RCode_SProduct.Name = "Label_RCode_SProduct"
        Me.Label_RCode_SProduct.Size = New System.Drawing.Size(89, 12)
        Me.Label_RCode_SProduct.TabIndex = 42
        Me.Label_RCode_SProduct.Text = "返回结果代码："
        '
        'RichTextBox_ProductList_SearchProducts
        '
        Me.RichTextBox_ProductList_SearchProducts.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_ProductList_SearchProducts.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_ProductList_SearchProducts.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.RichTextBox_ProductList_SearchProducts.Location = New System.Drawing.Point(6, 104)
        Me.RichTextBox_ProductList_SearchProducts.Name = "RichTextBox_ProductList_SearchProducts"
        Me.RichTextBox_ProductList_SearchProducts.ReadOnly = True
        Me.RichTextBox_ProductList_SearchProducts.Size = New System.Drawing.Size(948, 207)
        Me.RichTextBox_ProductList_SearchProducts.TabIndex = 47
        Me.RichTextBox_ProductList_SearchProducts.Text = ""
        '
        'RichTextBox_Return_SearchProducts
        '
        Me.RichTextBox_Return_SearchProducts.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_Return_SearchProducts.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_Return_SearchProducts.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.RichTextBox_Return_SearchProducts.Location = New System.Drawing.Point(3, 329)
        Me.RichTextBox_Return_SearchProducts.Multiline = False
        Me.RichTextBox_Return_SearchProducts.Name = "RichTextBox_Return_SearchProducts"
        Me.RichTextBox_Return_SearchProducts.ReadOnly = True
        Me.RichTextBox_Return_SearchProducts.Size = New System.Drawing.Size(138, 28)
        Me.RichTextBox_Return_SearchProducts.TabIndex = 43
        Me.RichTextBox_Return_SearchProducts.Text = ""
        '
        'Label_Out2_SProduct
        '
        Me.Label_Out2_SProduct.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Out2_SProduct.AutoSize = True
        Me.Label_Out2_SProduct.Location = New System.Drawing.Point(145, 314)
        Me.Label_Out2_SProduct.Name = "Label_Out2_SProduct"
        Me.Label_Out2_SProduct.Size = New System.Drawing.Size(119, 12)
        Me.Label_Out2_SProduct.TabIndex = 45
        Me.Label_Out2_SProduct.Text = "输出参数(ErrInfo)："
        '
        'RichTextBox_ReqStr_SearchProducts
        '
        Me.RichTextBox_ReqStr_SearchProducts.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_ReqStr_SearchProducts.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_ReqStr_SearchProducts.ForeColor = System.Drawing.Color.Green
        Me.RichTextBox_ReqStr_SearchProducts.Location = New System.Drawing.Point(5, 17)
        Me.RichTextBox_ReqStr_SearchProducts.Name = "RichTextBox_ReqStr_SearchProducts"
        Me.RichTextBox_ReqStr_SearchProducts.Size = New System.Drawing.Size(949, 69)
        Me.RichTextBox_ReqStr_SearchProducts.TabIndex = 49
        Me.RichTextBox_ReqStr_SearchProducts.Text = ""
        '
        'Label_Out1_SProduct
        '
        Me.Label_Out1_SProduct.AutoSize = True
        Me.Label_Out1_SProduct.Location = New System.Drawing.Point(4, 89)
        Me.Label_Out1_SProduct.Name = "Label_Out1_SProduct"
        Me.Label_Out1_SProduct.Size = New System.Drawing.Size(143, 12)
        Me.Label_Out1_SProduct.TabIndex = 44
        Me.Label_Out1_SProduct.Text = "输出参数(ProductList)："
        '
        'TabPage17
        '
        TabPage17.Controls.Add(Me.SplitContainer17)
        TabPage17.Controls.Add(Me.Button_GetGraph)
        TabPage17.Controls.Add(Me.Label_EXE_Graph)
        TabPage17.Location = New System.Drawing.Point(4, 40)
        TabPage17.Name = "TabPage17"
        TabPage17.Padding = New System.Windows.Forms.Padding(3)
        TabPage17.Size = New System.Drawing.Size(969, 561)
        TabPage17.TabIndex = 16
        TabPage17.Text = "GET_GRAPH"
        TabPage17.UseVisualStyleBackColor = True
        '
        'SplitContainer17
        '
        Me.SplitContainer17.Anchor = CType(((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer17.Location = New System.Drawing.Point(6, 6)
        Me.SplitContainer17.Name = "SplitContainer17"
        Me.SplitContainer17.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer17.Panel1
        '
        Me.SplitContainer17.Panel1.Controls.Add(Me.RichTextBox_IFDESC_GetGraph)
        Me.SplitContainer17.Panel1.Controls.Add(Me.Label_IF_Graph)
        '
        'SplitContainer17.Panel2
        '
        Me.SplitContainer17.Panel2.Controls.Add(Me.Label_In1_Graph)
        Me.SplitContainer17.Panel2.Controls.Add(Me.PictureBox_GetGraph)
        Me.SplitContainer17.Panel2.Controls.Add(Me.Label_RCode_Graph)
        Me.SplitContainer17.Panel2.Controls.Add(Me.RichTextBox_GraphPathName_GetGraph)
        Me.SplitContainer17.Panel2.Controls.Add(Me.RichTextBox_Return_GetGraph)
        Me.SplitContainer17.Panel2.Controls.Add(Me.RichTextBox_ErrInfo_GetGraph)
        Me.SplitContainer17.Panel2.Controls.Add(Me.Label_In2_Graph)
        Me.SplitContainer17.Panel2.Controls.Add(Me.Label_Out2_Graph)
        Me.SplitContainer17.Panel2.Controls.Add(Me.Label_Out1_Graph)
        Me.SplitContainer17.Panel2.Controls.Add(Me.RichTextBox_GrahType_GetGraph)
        Me.SplitContainer17.Panel2.Controls.Add(Me.RichTextBox_ProductName_GetGraph)
        Me.SplitContainer17.Size = New System.Drawing.Size(957, 512)
        Me.SplitContainer17.SplitterDistance = 118
        Me.SplitContainer17.TabIndex = 51
        '
        'RichTextBox_IFDESC_GetGraph
        '
        Me.RichTextBox_IFDESC_GetGraph.Anchor = CType(((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_IFDESC_GetGraph.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_IFDESC_GetGraph.ForeColor = System.Drawing.Color.Blue
        Me.RichTextBox_IFDESC_GetGraph.Location = New System.Drawing.Point(3, 15)
        Me.RichTextBox_IFDESC_GetGraph.Name = "RichTextBox_IFDESC_GetGraph"
        Me.RichTextBox_IFDESC_GetGraph.ReadOnly = True
        Me.RichTextBox_IFDESC_GetGraph.Size = New System.Drawing.Size(951, 102)
        Me.RichTextBox_IFDESC_GetGraph.TabIndex = 7
        Me.RichTextBox_IFDESC_GetGraph.Text = ""
        '
        'Label_IF_Graph
        '
        Me.Label_IF_Graph.AutoSize = True
        Me.Label_IF_Graph.Location = New System.Drawing.Point(3, 0)
        Me.Label_IF_Graph.Name = "Label_IF_Graph"
        Me.Label_IF_Graph.Size = New System.Drawing.Size(65, 12)
        Me.Label_IF_Graph.TabIndex = 3
        Me.Label_IF_Graph.Text = "接口说明："
        '
        'Label_In1_Graph
        '
        Me.Label_In1_Graph.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_In1_Graph.AutoSize = True
        Me.Label_In1_Graph.Location = New System.Drawing.Point(3, 1)
        Me.Label_In1_Graph.Name = "Label_In1_Graph"
        Me.Label_In1_Graph.Size = New System.Drawing.Size(143, 12)
        Me.Label_In1_Graph.TabIndex = 46
        Me.Label_In1_Graph.Text = "输入参数(ProductName)："
        '
        'PictureBox_GetGraph
        '
        Me.PictureBox_GetGraph.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_GetGraph.InitialImage = Global.PrilaRen.My.Resources.Resources.MZLogo
        Me.PictureBox_GetGraph.Location = New System.Drawing.Point(425, 96)
        Me.PictureBox_GetGraph.Name = "PictureBox_GetGraph"
        Me.PictureBox_GetGraph.Size = New System.Drawing.Size(529, 291)
        Me.PictureBox_GetGraph.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox_GetGraph.TabIndex = 50
        Me.PictureBox_GetGraph.TabStop = False
        '
        'Label_RCode_Graph
        '
        Me.Label_RCode_Graph.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_RCode_Graph.AutoSize = True
        Me.Label_RCode_Graph.Location = New System.Drawing.Point(4, 341)
        Me.Label_RCode_Graph.Name = "Label_RCode_Graph"
        Me.Label_RCode_Graph.Size = New System.Drawing.Size(89, 12)
        Me.Label_RCode_Graph.TabIndex = 42
        Me.Label_RCode_Graph.Text = "返回结果代码："
        '
        'RichTextBox_GraphPathName_GetGraph
        '
        Me.RichTextBox_GraphPathName_GetGraph.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_GraphPathName_GetGraph.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_GraphPathName_GetGraph.ForeColor = System.Drawing.SystemColors.Highlight
        Me.RichTextBox_GraphPathName_GetGraph.Location = New System.Drawing.Point(4, 108)
        Me.RichTextBox_GraphPathName_GetGraph.Name = "RichTextBox_GraphPathName_GetGraph"
        Me.RichTextBox_GraphPathName_GetGraph.ReadOnly = True
        Me.RichTextBox_GraphPathName_GetGraph.Size = New System.Drawing.Size(413, 184)
        Me.RichTextBox_GraphPathName_GetGraph.TabIndex = 48
        Me.RichTextBox_GraphPathName_GetGraph.Text = ""
        '
        'RichTextBox_Return_GetGraph
        '
        Me.RichTextBox_Return_GetGraph.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_Return_GetGraph.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_Return_GetGraph.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.RichTextBox_Return_GetGraph.Location = New System.Drawing.Point(6, 356)
        Me.RichTextBox_Return_GetGraph.Multiline = False
        Me.RichTextBox_Return_GetGraph.Name = "RichTextBox_Return_GetGraph"
        Me.RichTextBox_Return_GetGraph.ReadOnly = True
        Me.RichTextBox_Return_GetGraph.Size = New System.Drawing.Size(413, 28)
        Me.RichTextBox_Return_GetGraph.TabIndex = 43
        Me.RichTextBox_Return_GetGraph.Text = ""
        '
        'RichTextBox_ErrInfo_GetGraph
        '
        Me.RichTextBox_ErrInfo_GetGraph.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_ErrInfo_GetGraph.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_ErrInfo_GetGraph.ForeColor = System.Drawing.Color.Red
        Me.RichTextBox_ErrInfo_GetGraph.Location = New System.Drawing.Point(6, 310)
        Me.RichTextBox_ErrInfo_GetGraph.Multiline = False
        Me.RichTextBox_ErrInfo_GetGraph.Name = "RichTextBox_ErrInfo_GetGraph"
        Me.RichTextBox_ErrInfo_GetGraph.ReadOnly = True
        Me.RichTextBox_ErrInfo_GetGraph.Size = New System.Drawing.Size(413, 28)
        Me.RichTextBox_ErrInfo_GetGraph.TabIndex = 48
        Me.RichTextBox_ErrInfo_GetGraph.Text = ""
        '
        'Label_In2_Graph
        '
        Me.Label_In2_Graph.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_In2_Graph.AutoSize = True
        Me.Label_In2_Graph.Location = New System.Drawing.Point(3, 47)
        Me.Label_In2_Graph.Name = "Label_In2_Graph"
        Me.Label_In2_Graph.Size = New System.Drawing.Size(131, 12)
        Me.Label_In2_Graph.TabIndex = 46
        Me.Label_In2_Graph.Text = "输入参数(GraphType)："
        '
        'Label_Out2_Graph
        '
        Me.Label_Out2_Graph.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_Out2_Graph.AutoSize = True
        Me.Label_Out2_Graph.Location = New System.Drawing.Point(4, 295)
        Me.Label_Out2_Graph.Name = "Label_Out2_Graph"
        Me.Label_Out2_Graph.Size = New System.Drawing.Size(119, 12)
        Me.Label_Out2_Graph.TabIndex = 45
        Me.Label_Out2_Graph.Text = "输出参数(ErrInfo)："
        '
        'Label_Out1_Graph
        '
        Me.Label_Out1_Graph.AutoSize = True
        Me.Label_Out1_Graph.Location = New System.Drawing.Point(3, 93)
        Me.Label_Out1_Graph.Name = "Label_Out1_Graph"
        Me.Label_Out1_Graph.Size = New System.Drawing.Size(155, 12)
        Me.Label_Out1_Graph.TabIndex = 44
        Me.Label_Out1_Graph.Text = "输出参数(GraphPathName)："
        '
        'RichTextBox_GrahType_GetGraph
        '
        Me.RichTextBox_GrahType_GetGraph.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_GrahType_GetGraph.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_GrahType_GetGraph.ForeColor = System.Drawing.Color.Green
        Me.RichTextBox_GrahType_GetGraph.Location = New System.Drawing.Point(5, 62)
        Me.RichTextBox_GrahType_GetGraph.Multiline = False
        Me.RichTextBox_GrahType_GetGraph.Name = "RichTextBox_GrahType_GetGraph"
        Me.RichTextBox_GrahType_GetGraph.Size = New System.Drawing.Size(949, 28)
        Me.RichTextBox_GrahType_GetGraph.TabIndex = 49
        Me.RichTextBox_GrahType_GetGraph.Text = ""
        Me.RichTextBox_GrahType_GetGraph.WordWrap = False
        '
        'RichTextBox_ProductName_GetGraph
        '
        Me.RichTextBox_ProductName_GetGraph.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_ProductName_GetGraph.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_ProductName_GetGraph.ForeColor = System.Drawing.Color.Green
        Me.RichTextBox_ProductName_GetGraph.Location = New System.Drawing.Point(5, 16)
        Me.RichTextBox_ProductName_GetGraph.Multiline = False
        Me.RichTextBox_ProductName_GetGraph.Name = "RichTextBox_ProductName_GetGraph"
        Me.RichTextBox_ProductName_GetGraph.Size = New System.Drawing.Size(949, 28)
        Me.RichTextBox_ProductName_GetGraph.TabIndex = 49
        Me.RichTextBox_ProductName_GetGraph.Text = ""
        Me.RichTextBox_ProductName_GetGraph.WordWrap = False
        '
        'Button_GetGraph
        '
        Me.Button_GetGraph.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_GetGraph.Location = New System.Drawing.Point(100, 524)
        Me.Button_GetGraph.Name = "Button_GetGraph"
        Me.Button_GetGraph.Size = New System.Drawing.Size(123, 31)
        Me.Button_GetGraph.TabIndex = 6
        Me.Button_GetGraph.Text = "GET_GRAPH"
        Me.Button_GetGraph.UseVisualStyleBackColor = True
        '
        'Label_EXE_Graph
        '
        Me.Label_EXE_Graph.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_EXE_Graph.AutoSize = True
        Me.Label_EXE_Graph.Location = New System.Drawing.Point(10, 533)
        Me.Label_EXE_Graph.Name = "Label_EXE_Graph"
        Me.Label_EXE_Graph.Size = New System.Drawing.Size(65, 12)
        Me.Label_EXE_Graph.TabIndex = 4
        Me.Label_EXE_Graph.Text = "执行测试："
        '
        'TabPage18
        '
        TabPage18.Controls.Add(Me.SplitContainer18)
        TabPage18.Controls.Add(Me.Button_CALC_FANGRID)
        TabPage18.Controls.Add(Me.Label_EXE_FanGrid)
        TabPage18.Location = New System.Drawing.Point(4, 40)
        TabPage18.Name = "TabPage18"
        TabPage18.Size = New System.Drawing.Size(969, 561)
        TabPage18.TabIndex = 17
        TabPage18.Text = "CALC_FANGRID"
        TabPage18.UseVisualStyleBackColor = True
        '
        'SplitContainer18
        '
        Me.SplitContainer18.Anchor = CType(((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer18.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer18.Name = "SplitContainer18"
        Me.SplitContainer18.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer18.Panel1
        '
        Me.SplitContainer18.Panel1.Controls.Add(Me.Label_IF_FanGrid)
        Me.SplitContainer18.Panel1.Controls.Add(Me.RichTextBox_IFDESC_FanGrid)
        '
        'SplitContainer18.Panel2
        '
        Me.SplitContainer18.Panel2.Controls.Add(Me.Label_IN1_FanGrid)
        Me.SplitContainer18.Panel2.Controls.Add(Me.RichTextBox_ERR_FanGrid)
        Me.SplitContainer18.Panel2.Controls.Add(Me.RichTextBox_INPUT_FanGrid)
        Me.SplitContainer18.Panel2.Controls.Add(Me.Label_Out2_FanGrid)
        Me.SplitContainer18.Panel2.Controls.Add(Me.RichTextBox_OUT1_FanGrid)
        Me.SplitContainer18.Panel2.Controls.Add(Me.RichTextBox_RCODE_FanGrid)
        Me.SplitContainer18.Panel2.Controls.Add(Me.Label_RCode_FanGrid)
        Me.SplitContainer18.Panel2.Controls.Add(Me.Label_OUT1_FanGrid)
        Me.SplitContainer18.Size = New System.Drawing.Size(963, 516)
        Me.SplitContainer18.SplitterDistance = 209
        Me.SplitContainer18.TabIndex = 62
        '
        'Label_IF_FanGrid
        '
        Me.Label_IF_FanGrid.AutoSize = True
        Me.Label_IF_FanGrid.Location = New System.Drawing.Point(3, 0)
        Me.Label_IF_FanGrid.Name = "Label_IF_FanGrid"
        Me.Label_IF_FanGrid.Size = New System.Drawing.Size(65, 12)
        Me.Label_IF_FanGrid.TabIndex = 50
        Me.Label_IF_FanGrid.Text = "接口说明："
        '
        'RichTextBox_IFDESC_FanGrid
        '
        Me.RichTextBox_IFDESC_FanGrid.Anchor = CType(((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_IFDESC_FanGrid.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_IFDESC_FanGrid.ForeColor = System.Drawing.Color.Blue
        Me.RichTextBox_IFDESC_FanGrid.Location = New System.Drawing.Point(5, 24)
        Me.RichTextBox_IFDESC_FanGrid.Name = "RichTextBox_IFDESC_FanGrid"
        Me.RichTextBox_IFDESC_FanGrid.ReadOnly = True
        Me.RichTextBox_IFDESC_FanGrid.Size = New System.Drawing.Size(955, 182)
        Me.RichTextBox_IFDESC_FanGrid.TabIndex = 53
        Me.RichTextBox_IFDESC_FanGrid.Text = ""
        '
        'Label_IN1_FanGrid
        '
        Me.Label_IN1_FanGrid.AutoSize = True
        Me.Label_IN1_FanGrid.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label_IN1_FanGrid.Location = New System.Drawing.Point(0, 0)
        Me.Label_IN1_FanGrid.Name = "Label_IN1_FanGrid"
        Me.Label_IN1_FanGrid.Size = New System.Drawing.Size(155, 12)
        Me.Label_IN1_FanGrid.TabIndex = 58
        Me.Label_IN1_FanGrid.Text = "输入参数(RequestString)："
        '
        'RichTextBox_ERR_FanGrid
        '
        Me.RichTextBox_ERR_FanGrid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_ERR_FanGrid.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_ERR_FanGrid.ForeColor = System.Drawing.Color.Red
        Me.RichTextBox_ERR_FanGrid.Location = New System.Drawing.Point(146, 272)
        Me.RichTextBox_ERR_FanGrid.Multiline = False
        Me.RichTextBox_ERR_FanGrid.Name = "RichTextBox_ERR_FanGrid"
        Me.RichTextBox_ERR_FanGrid.ReadOnly = True
        Me.RichTextBox_ERR_FanGrid.Size = New System.Drawing.Size(814, 28)
    End Sub
End Class
