Partial Class Form_DLLTEST
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        '
        'RichTextBox_ErrInfo_GetBladeType
        '
        Me.RichTextBox_ErrInfo_GetBladeType.Size = New System.Drawing.Size(948, 28)
        Me.RichTextBox_ErrInfo_GetBladeType.TabIndex = 23
        Me.RichTextBox_ErrInfo_GetBladeType.Text = ""
        '
        'Label_RCode_BladeType
        '
        Me.Label_RCode_BladeType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_RCode_BladeType.AutoSize = True
        Me.Label_RCode_BladeType.Location = New System.Drawing.Point(2, 167)
        Me.Label_RCode_BladeType.Name = "Label_RCode_BladeType"
        Me.Label_RCode_BladeType.Size = New System.Drawing.Size(89, 12)
        Me.Label_RCode_BladeType.TabIndex = 17
        Me.Label_RCode_BladeType.Text = "返回结果代码："
        '
        'RichTextBox_TypeList_GetBladeTYpe
        '
        Me.RichTextBox_TypeList_GetBladeTYpe.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_TypeList_GetBladeTYpe.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_TypeList_GetBladeTYpe.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.RichTextBox_TypeList_GetBladeTYpe.Location = New System.Drawing.Point(5, 61)
        Me.RichTextBox_TypeList_GetBladeTYpe.Name = "RichTextBox_TypeList_GetBladeTYpe"
        Me.RichTextBox_TypeList_GetBladeTYpe.ReadOnly = True
        Me.RichTextBox_TypeList_GetBladeTYpe.Size = New System.Drawing.Size(949, 57)
        Me.RichTextBox_TypeList_GetBladeTYpe.TabIndex = 22
        Me.RichTextBox_TypeList_GetBladeTYpe.Text = ""
        '
        'RichTextBox_Return_GetBladeTYpe
        '
        Me.RichTextBox_Return_GetBladeTYpe.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_Return_GetBladeTYpe.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_Return_GetBladeTYpe.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.RichTextBox_Return_GetBladeTYpe.Location = New System.Drawing.Point(6, 182)
        Me.RichTextBox_Return_GetBladeTYpe.Multiline = False
        Me.RichTextBox_Return_GetBladeTYpe.Name = "RichTextBox_Return_GetBladeTYpe"
        Me.RichTextBox_Return_GetBladeTYpe.ReadOnly = True
        Me.RichTextBox_Return_GetBladeTYpe.Size = New System.Drawing.Size(948, 28)
        Me.RichTextBox_Return_GetBladeTYpe.TabIndex = 18
        Me.RichTextBox_Return_GetBladeTYpe.Text = ""
        '
        'Label_Out2_BladeType
        '
        Me.Label_Out2_BladeType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Out2_BladeType.AutoSize = True
        Me.Label_Out2_BladeType.Location = New System.Drawing.Point(4, 121)
        Me.Label_Out2_BladeType.Name = "Label_Out2_BladeType"
        Me.Label_Out2_BladeType.Size = New System.Drawing.Size(119, 12)
        Me.Label_Out2_BladeType.TabIndex = 20
        Me.Label_Out2_BladeType.Text = "输出参数(ErrInfo)："
        '
        'Label_Out1_BladeType
        '
        Me.Label_Out1_BladeType.AutoSize = True
        Me.Label_Out1_BladeType.Location = New System.Drawing.Point(3, 46)
        Me.Label_Out1_BladeType.Name = "Label_Out1_BladeType"
        Me.Label_Out1_BladeType.Size = New System.Drawing.Size(125, 12)
        Me.Label_Out1_BladeType.TabIndex = 19
        Me.Label_Out1_BladeType.Text = "输出参数(TypeList)："
        '
        'RichTextBox_Language_GetBladeType
        '
        Me.RichTextBox_Language_GetBladeType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_Language_GetBladeType.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_Language_GetBladeType.ForeColor = System.Drawing.Color.Green
        Me.RichTextBox_Language_GetBladeType.Location = New System.Drawing.Point(5, 15)
        Me.RichTextBox_Language_GetBladeType.Multiline = False
        Me.RichTextBox_Language_GetBladeType.Name = "RichTextBox_Language_GetBladeType"
        Me.RichTextBox_Language_GetBladeType.Size = New System.Drawing.Size(949, 28)
        Me.RichTextBox_Language_GetBladeType.TabIndex = 24
        Me.RichTextBox_Language_GetBladeType.Text = ""
        Me.RichTextBox_Language_GetBladeType.WordWrap = False
        '
        'Button_GetBladeType
        '
        Me.Button_GetBladeType.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_GetBladeType.Location = New System.Drawing.Point(100, 524)
        Me.Button_GetBladeType.Name = "Button_GetBladeType"
        Me.Button_GetBladeType.Size = New System.Drawing.Size(123, 31)
        Me.Button_GetBladeType.TabIndex = 6
        Me.Button_GetBladeType.Text = "GET_BLADE_TYPE"
        Me.Button_GetBladeType.UseVisualStyleBackColor = True
        '
        'Label_EXE_BladeType
        '
        Me.Label_EXE_BladeType.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_EXE_BladeType.AutoSize = True
        Me.Label_EXE_BladeType.Location = New System.Drawing.Point(10, 533)
        Me.Label_EXE_BladeType.Name = "Label_EXE_BladeType"
        Me.Label_EXE_BladeType.Size = New System.Drawing.Size(65, 12)
        Me.Label_EXE_BladeType.TabIndex = 4
        Me.Label_EXE_BladeType.Text = "执行测试："
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.SplitContainer5)
        Me.TabPage5.Controls.Add(Me.Button_GetInletType)
        Me.TabPage5.Controls.Add(Me.Label_EXE_Inlet)
        Me.TabPage5.Location = New System.Drawing.Point(4, 40)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(969, 561)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "GET_INLET_TYPE"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'SplitContainer5
        '
        Me.SplitContainer5.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer5.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer5.Name = "SplitContainer5"
        Me.SplitContainer5.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer5.Panel1
        '
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label_IF_Inlet)
        Me.SplitContainer5.Panel1.Controls.Add(Me.RichTextBox_IFDESC_GetInletType)
        '
        'SplitContainer5.Panel2
        '
        Me.SplitContainer5.Panel2.Controls.Add(Me.Label_In_Inlet)
        Me.SplitContainer5.Panel2.Controls.Add(Me.RichTextBox_Errinfo_GetInletType)
        Me.SplitContainer5.Panel2.Controls.Add(Me.Label_RCode_Inlet)
        Me.SplitContainer5.Panel2.Controls.Add(Me.RichTextBox_TypeList_GetInletType)
        Me.SplitContainer5.Panel2.Controls.Add(Me.RichTextBox_Return_GetInletType)
        Me.SplitContainer5.Panel2.Controls.Add(Me.Label_Out2_Inlet)
        Me.SplitContainer5.Panel2.Controls.Add(Me.Label_Out1_Inlet)
        Me.SplitContainer5.Panel2.Controls.Add(Me.RichTextBox_Language_GetInletType)
        Me.SplitContainer5.Size = New System.Drawing.Size(960, 515)
        Me.SplitContainer5.SplitterDistance = 315
        Me.SplitContainer5.TabIndex = 33
        '
        'Label_IF_Inlet
        '
        Me.Label_IF_Inlet.AutoSize = True
        Me.Label_IF_Inlet.Location = New System.Drawing.Point(3, 0)
        Me.Label_IF_Inlet.Name = "Label_IF_Inlet"
        Me.Label_IF_Inlet.Size = New System.Drawing.Size(65, 12)
        Me.Label_IF_Inlet.TabIndex = 3
        Me.Label_IF_Inlet.Text = "接口说明："
        '
        'RichTextBox_IFDESC_GetInletType
        '
        Me.RichTextBox_IFDESC_GetInletType.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_IFDESC_GetInletType.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_IFDESC_GetInletType.ForeColor = System.Drawing.Color.Blue
        Me.RichTextBox_IFDESC_GetInletType.Location = New System.Drawing.Point(5, 15)
        Me.RichTextBox_IFDESC_GetInletType.Name = "RichTextBox_IFDESC_GetInletType"
        Me.RichTextBox_IFDESC_GetInletType.ReadOnly = True
        Me.RichTextBox_IFDESC_GetInletType.Size = New System.Drawing.Size(952, 297)
        Me.RichTextBox_IFDESC_GetInletType.TabIndex = 7
        Me.RichTextBox_IFDESC_GetInletType.Text = ""
        '
        'Label_In_Inlet
        '
        Me.Label_In_Inlet.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_In_Inlet.AutoSize = True
        Me.Label_In_Inlet.Location = New System.Drawing.Point(3, 0)
        Me.Label_In_Inlet.Name = "Label_In_Inlet"
        Me.Label_In_Inlet.Size = New System.Drawing.Size(125, 12)
        Me.Label_In_Inlet.TabIndex = 29
        Me.Label_In_Inlet.Text = "输入参数(Language)："
        '
        'RichTextBox_Errinfo_GetInletType
        '
        Me.RichTextBox_Errinfo_GetInletType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_Errinfo_GetInletType.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_Errinfo_GetInletType.ForeColor = System.Drawing.Color.Red
        Me.RichTextBox_Errinfo_GetInletType.Location = New System.Drawing.Point(136, 163)
        Me.RichTextBox_Errinfo_GetInletType.Multiline = False
        Me.RichTextBox_Errinfo_GetInletType.Name = "RichTextBox_Errinfo_GetInletType"
        Me.RichTextBox_Errinfo_GetInletType.ReadOnly = True
        Me.RichTextBox_Errinfo_GetInletType.Size = New System.Drawing.Size(821, 28)
        Me.RichTextBox_Errinfo_GetInletType.TabIndex = 31
        Me.RichTextBox_Errinfo_GetInletType.Text = ""
        '
        'Label_RCode_Inlet
        '
        Me.Label_RCode_Inlet.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_RCode_Inlet.AutoSize = True
        Me.Label_RCode_Inlet.Location = New System.Drawing.Point(3, 148)
        Me.Label_RCode_Inlet.Name = "Label_RCode_Inlet"
        Me.Label_RCode_Inlet.Size = New System.Drawing.Size(89, 12)
        Me.Label_RCode_Inlet.TabIndex = 25
        Me.Label_RCode_Inlet.Text = "返回结果代码："
        '
        'RichTextBox_TypeList_GetInletType
        '
        Me.RichTextBox_TypeList_GetInletType.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_TypeList_GetInletType.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_TypeList_GetInletType.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.RichTextBox_TypeList_GetInletType.Location = New System.Drawing.Point(3, 61)
        Me.RichTextBox_TypeList_GetInletType.Name = "RichTextBox_TypeList_GetInletType"
        Me.RichTextBox_TypeList_GetInletType.ReadOnly = True
        Me.RichTextBox_TypeList_GetInletType.Size = New System.Drawing.Size(954, 84)
        Me.RichTextBox_TypeList_GetInletType.TabIndex = 30
        Me.RichTextBox_TypeList_GetInletType.Text = ""
        '
        'RichTextBox_Return_GetInletType
        '
        Me.RichTextBox_Return_GetInletType.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_Return_GetInletType.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_Return_GetInletType.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.RichTextBox_Return_GetInletType.Location = New System.Drawing.Point(3, 163)
        Me.RichTextBox_Return_GetInletType.Multiline = False
        Me.RichTextBox_Return_GetInletType.Name = "RichTextBox_Return_GetInletType"
        Me.RichTextBox_Return_GetInletType.ReadOnly = True
        Me.RichTextBox_Return_GetInletType.Size = New System.Drawing.Size(125, 28)
        Me.RichTextBox_Return_GetInletType.TabIndex = 26
        Me.RichTextBox_Return_GetInletType.Text = ""
        '
        'Label_Out2_Inlet
        '
        Me.Label_Out2_Inlet.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Out2_Inlet.AutoSize = True
        Me.Label_Out2_Inlet.Location = New System.Drawing.Point(136, 148)
        Me.Label_Out2_Inlet.Name = "Label_Out2_Inlet"
        Me.Label_Out2_Inlet.Size = New System.Drawing.Size(119, 12)
        Me.Label_Out2_Inlet.TabIndex = 28
        Me.Label_Out2_Inlet.Text = "输出参数(ErrInfo)："
        '
        'Label_Out1_Inlet
        '
        Me.Label_Out1_Inlet.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Out1_Inlet.AutoSize = True
        Me.Label_Out1_Inlet.Location = New System.Drawing.Point(3, 46)
        Me.Label_Out1_Inlet.Name = "Label_Out1_Inlet"
        Me.Label_Out1_Inlet.Size = New System.Drawing.Size(125, 12)
        Me.Label_Out1_Inlet.TabIndex = 27
        Me.Label_Out1_Inlet.Text = "输出参数(TypeList)："
        '
        'RichTextBox_Language_GetInletType
        '
        Me.RichTextBox_Language_GetInletType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_Language_GetInletType.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_Language_GetInletType.ForeColor = System.Drawing.Color.Green
        Me.RichTextBox_Language_GetInletType.Location = New System.Drawing.Point(3, 15)
        Me.RichTextBox_Language_GetInletType.Multiline = False
        Me.RichTextBox_Language_GetInletType.Name = "RichTextBox_Language_GetInletType"
        Me.RichTextBox_Language_GetInletType.Size = New System.Drawing.Size(954, 28)
        Me.RichTextBox_Language_GetInletType.TabIndex = 32
        Me.RichTextBox_Language_GetInletType.Text = ""
        Me.RichTextBox_Language_GetInletType.WordWrap = False
        '
        'Button_GetInletType
        '
        Me.Button_GetInletType.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_GetInletType.Location = New System.Drawing.Point(100, 524)
        Me.Button_GetInletType.Name = "Button_GetInletType"
        Me.Button_GetInletType.Size = New System.Drawing.Size(123, 31)
        Me.Button_GetInletType.TabIndex = 6
        Me.Button_GetInletType.Text = "GET_INLET_TYPE"
        Me.Button_GetInletType.UseVisualStyleBackColor = True
        '
        'Label_EXE_Inlet
        '
        Me.Label_EXE_Inlet.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_EXE_Inlet.AutoSize = True
        Me.Label_EXE_Inlet.Location = New System.Drawing.Point(10, 533)
        Me.Label_EXE_Inlet.Name = "Label_EXE_Inlet"
        Me.Label_EXE_Inlet.Size = New System.Drawing.Size(65, 12)
        Me.Label_EXE_Inlet.TabIndex = 4
        Me.Label_EXE_Inlet.Text = "执行测试："
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.SplitContainer6)
        Me.TabPage6.Controls.Add(Me.Button_GetMaskType)
        Me.TabPage6.Controls.Add(Me.Label_EXE_Mask)
        Me.TabPage6.Location = New System.Drawing.Point(4, 40)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(969, 561)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "GET_MASK_TYPE"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'SplitContainer6
        '
        Me.SplitContainer6.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer6.Location = New System.Drawing.Point(6, 6)
        Me.SplitContainer6.Name = "SplitContainer6"
        Me.SplitContainer6.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer6.Panel1
        '
        Me.SplitContainer6.Panel1.Controls.Add(Me.Label_IF_Mask)
        Me.SplitContainer6.Panel1.Controls.Add(Me.RichTextBox_IFDESC_GetMaskType)
        '
        'SplitContainer6.Panel2
        '
        Me.SplitContainer6.Panel2.Controls.Add(Me.Label_In_Mask)
        Me.SplitContainer6.Panel2.Controls.Add(Me.RichTextBox_ErrInfo_GetMaskType)
        Me.SplitContainer6.Panel2.Controls.Add(Me.Label_RCode_Mask)
        Me.SplitContainer6.Panel2.Controls.Add(Me.RichTextBox_TypeList_GetMaskType)
        Me.SplitContainer6.Panel2.Controls.Add(Me.RichTextBox_Return_GetMaskType)
        Me.SplitContainer6.Panel2.Controls.Add(Me.Label_Out2_Mask)
        Me.SplitContainer6.Panel2.Controls.Add(Me.Label_Out1_Mask)
        Me.SplitContainer6.Panel2.Controls.Add(Me.RichTextBox_Language_GetMaskType)
        Me.SplitContainer6.Size = New System.Drawing.Size(957, 512)
        Me.SplitContainer6.SplitterDistance = 317
        Me.SplitContainer6.TabIndex = 41
        '
        'Label_IF_Mask
        '
        Me.Label_IF_Mask.AutoSize = True
        Me.Label_IF_Mask.Location = New System.Drawing.Point(3, 0)
        Me.Label_IF_Mask.Name = "Label_IF_Mask"
        Me.Label_IF_Mask.Size = New System.Drawing.Size(65, 12)
        Me.Label_IF_Mask.TabIndex = 3
        Me.Label_IF_Mask.Text = "接口说明："
        '
        'RichTextBox_IFDESC_GetMaskType
        '
        Me.RichTextBox_IFDESC_GetMaskType.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_IFDESC_GetMaskType.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_IFDESC_GetMaskType.ForeColor = System.Drawing.Color.Blue
        Me.RichTextBox_IFDESC_GetMaskType.Location = New System.Drawing.Point(5, 15)
        Me.RichTextBox_IFDESC_GetMaskType.Name = "RichTextBox_IFDESC_GetMaskType"
        Me.RichTextBox_IFDESC_GetMaskType.ReadOnly = True
        Me.RichTextBox_IFDESC_GetMaskType.Size = New System.Drawing.Size(949, 299)
        Me.RichTextBox_IFDESC_GetMaskType.TabIndex = 7
        Me.RichTextBox_IFDESC_GetMaskType.Text = ""
        '
        'Label_In_Mask
        '
        Me.Label_In_Mask.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_In_Mask.AutoSize = True
        Me.Label_In_Mask.Location = New System.Drawing.Point(3, 0)
        Me.Label_In_Mask.Name = "Label_In_Mask"
        Me.Label_In_Mask.Size = New System.Drawing.Size(125, 12)
        Me.Label_In_Mask.TabIndex = 37
        Me.Label_In_Mask.Text = "输入参数(Language)："
        '
        'RichTextBox_ErrInfo_GetMaskType
        '
        Me.RichTextBox_ErrInfo_GetMaskType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_ErrInfo_GetMaskType.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_ErrInfo_GetMaskType.ForeColor = System.Drawing.Color.Red
        Me.RichTextBox_ErrInfo_GetMaskType.Location = New System.Drawing.Point(139, 158)
        Me.RichTextBox_ErrInfo_GetMaskType.Multiline = False
        Me.RichTextBox_ErrInfo_GetMaskType.Name = "RichTextBox_ErrInfo_GetMaskType"
        Me.RichTextBox_ErrInfo_GetMaskType.ReadOnly = True
        Me.RichTextBox_ErrInfo_GetMaskType.Size = New System.Drawing.Size(815, 28)
        Me.RichTextBox_ErrInfo_GetMaskType.TabIndex = 39
        Me.RichTextBox_ErrInfo_GetMaskType.Text = ""
        '
        'Label_RCode_Mask
        '
        Me.Label_RCode_Mask.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_RCode_Mask.AutoSize = True
        Me.Label_RCode_Mask.Location = New System.Drawing.Point(3, 143)
        Me.Label_RCode_Mask.Name = "Label_RCode_Mask"
        Me.Label_RCode_Mask.Size = New System.Drawing.Size(89, 12)
        Me.Label_RCode_Mask.TabIndex = 33
        Me.Label_RCode_Mask.Text = "返回结果代码："
        '
        'RichTextBox_TypeList_GetMaskType
        '
        Me.RichTextBox_TypeList_GetMaskType.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_TypeList_GetMaskType.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_TypeList_GetMaskType.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.RichTextBox_TypeList_GetMaskType.Location = New System.Drawing.Point(5, 61)
        Me.RichTextBox_TypeList_GetMaskType.Name = "RichTextBox_TypeList_GetMaskType"
        Me.RichTextBox_TypeList_GetMaskType.ReadOnly = True
        Me.RichTextBox_TypeList_GetMaskType.Size = New System.Drawing.Size(949, 79)
        Me.RichTextBox_TypeList_GetMaskType.TabIndex = 38
        Me.RichTextBox_TypeList_GetMaskType.Text = ""
        '
        'RichTextBox_Return_GetMaskType
        '
        Me.RichTextBox_Return_GetMaskType.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_Return_GetMaskType.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_Return_GetMaskType.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.RichTextBox_Return_GetMaskType.Location = New System.Drawing.Point(5, 158)
        Me.RichTextBox_Return_GetMaskType.Multiline = False
        Me.RichTextBox_Return_GetMaskType.Name = "RichTextBox_Return_GetMaskType"
        Me.RichTextBox_Return_GetMaskType.ReadOnly = True
        Me.RichTextBox_Return_GetMaskType.Size = New System.Drawing.Size(128, 28)
        Me.RichTextBox_Return_GetMaskType.TabIndex = 34
        Me.RichTextBox_Return_GetMaskType.Text = ""
        '
        'Label_Out2_Mask
        '
        Me.Label_Out2_Mask.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_Out2_Mask.AutoSize = True
        Me.Label_Out2_Mask.Location = New System.Drawing.Point(137, 143)
        Me.Label_Out2_Mask.Name = "Label_Out2_Mask"
        Me.Label_Out2_Mask.Size = New System.Drawing.Size(119, 12)
        Me.Label_Out2_Mask.TabIndex = 36
        Me.Label_Out2_Mask.Text = "输出参数(ErrInfo)："
        '
        'Label_Out1_Mask
        '
        Me.Label_Out1_Mask.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Out1_Mask.AutoSize = True
        Me.Label_Out1_Mask.Location = New System.Drawing.Point(1, 46)
        Me.Label_Out1_Mask.Name = "Label_Out1_Mask"
        Me.Label_Out1_Mask.Size = New System.Drawing.Size(125, 12)
        Me.Label_Out1_Mask.TabIndex = 35
        Me.Label_Out1_Mask.Text = "输出参数(TypeList)："
        '
        'RichTextBox_Language_GetMaskType
        '
        Me.RichTextBox_Language_GetMaskType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_Language_GetMaskType.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_Language_GetMaskType.ForeColor = System.Drawing.Color.Green
        Me.RichTextBox_Language_GetMaskType.Location = New System.Drawing.Point(5, 15)
        Me.RichTextBox_Language_GetMaskType.Multiline = False
        Me.RichTextBox_Language_GetMaskType.Name = "RichTextBox_Language_GetMaskType"
        Me.RichTextBox_Language_GetMaskType.Size = New System.Drawing.Size(949, 28)
        Me.RichTextBox_Language_GetMaskType.TabIndex = 40
        Me.RichTextBox_Language_GetMaskType.Text = ""
        Me.RichTextBox_Language_GetMaskType.WordWrap = False
        '
        'Button_GetMaskType
        '
        Me.Button_GetMaskType.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_GetMaskType.Location = New System.Drawing.Point(100, 524)
        Me.Button_GetMaskType.Name = "Button_GetMaskType"
        Me.Button_GetMaskType.Size = New System.Drawing.Size(123, 31)
        Me.Button_GetMaskType.TabIndex = 6
        Me.Button_GetMaskType.Text = "GET_MASK_TYPE"
        Me.Button_GetMaskType.UseVisualStyleBackColor = True
        '
        'Label_EXE_Mask
        '
        Me.Label_EXE_Mask.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_EXE_Mask.AutoSize = True
        Me.Label_EXE_Mask.Location = New System.Drawing.Point(10, 533)
        Me.Label_EXE_Mask.Name = "Label_EXE_Mask"
        Me.Label_EXE_Mask.Size = New System.Drawing.Size(65, 12)
        Me.Label_EXE_Mask.TabIndex = 4
        Me.Label_EXE_Mask.Text = "执行测试："
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.SplitContainer7)
        Me.TabPage7.Controls.Add(Me.Button_GetPhaseType)
        Me.TabPage7.Controls.Add(Me.Label_EXE_Phase)
        Me.TabPage7.Location = New System.Drawing.Point(4, 40)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(969, 561)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "GET_PHASE_TYPE"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'SplitContainer7
        '
        Me.SplitContainer7.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer7.Location = New System.Drawing.Point(6, 6)
        Me.SplitContainer7.Name = "SplitContainer7"
        Me.SplitContainer7.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer7.Panel1
        '
        Me.SplitContainer7.Panel1.Controls.Add(Me.Label_IF_Phase)
        Me.SplitContainer7.Panel1.Controls.Add(Me.RichTextBox_IFDESC_GetPhaseType)
        '
        'SplitContainer7.Panel2
        '
        Me.SplitContainer7.Panel2.Controls.Add(Me.Label_In_Phase)
        Me.SplitContainer7.Panel2.Controls.Add(Me.RichTextBox_ErrInfo_GetPhaseType)
        Me.SplitContainer7.Panel2.Controls.Add(Me.Label_RCode_Phase)
        Me.SplitContainer7.Panel2.Controls.Add(Me.RichTextBox_TypeList_GetPhaseType)
        Me.SplitContainer7.Panel2.Controls.Add(Me.RichTextBox_Return_GetPhaseType)
        Me.SplitContainer7.Panel2.Controls.Add(Me.Label_Out2_Phase)
        Me.SplitContainer7.Panel2.Controls.Add(Me.Label_Out1_Phase)
        Me.SplitContainer7.Panel2.Controls.Add(Me.RichTextBox_Language_GetPhaseType)
        Me.SplitContainer7.Size = New System.Drawing.Size(960, 512)
        Me.SplitContainer7.SplitterDistance = 302
        Me.SplitContainer7.TabIndex = 49
        '
        'Label_IF_Phase
        '
        Me.Label_IF_Phase.AutoSize = True
        Me.Label_IF_Phase.Location = New System.Drawing.Point(3, 0)
        Me.Label_IF_Phase.Name = "Label_IF_Phase"
        Me.Label_IF_Phase.Size = New System.Drawing.Size(65, 12)
        Me.Label_IF_Phase.TabIndex = 3
        Me.Label_IF_Phase.Text = "接口说明："
        '
        'RichTextBox_IFDESC_GetPhaseType
        '
        Me.RichTextBox_IFDESC_GetPhaseType.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_IFDESC_GetPhaseType.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_IFDESC_GetPhaseType.ForeColor = System.Drawing.Color.Blue
        Me.RichTextBox_IFDESC_GetPhaseType.Location = New System.Drawing.Point(5, 15)
        Me.RichTextBox_IFDESC_GetPhaseType.Name = "RichTextBox_IFDESC_GetPhaseType"
        Me.RichTextBox_IFDESC_GetPhaseType.ReadOnly = True
        Me.RichTextBox_IFDESC_GetPhaseType.Size = New System.Drawing.Size(952, 284)
        Me.RichTextBox_IFDESC_GetPhaseType.TabIndex = 7
        Me.RichTextBox_IFDESC_GetPhaseType.Text = ""
        '
        'Label_In_Phase
        '
        Me.Label_In_Phase.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_In_Phase.AutoSize = True
        Me.Label_In_Phase.Location = New System.Drawing.Point(3, 0)
        Me.Label_In_Phase.Name = "Label_In_Phase"
        Me.Label_In_Phase.Size = New System.Drawing.Size(125, 12)
        Me.Label_In_Phase.TabIndex = 45
        Me.Label_In_Phase.Text = "输入参数(Language)："
        '
        'RichTextBox_ErrInfo_GetPhaseType
        '
        Me.RichTextBox_ErrInfo_GetPhaseType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_ErrInfo_GetPhaseType.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_ErrInfo_GetPhaseType.ForeColor = System.Drawing.Color.Red
        Me.RichTextBox_ErrInfo_GetPhaseType.Location = New System.Drawing.Point(138, 172)
        Me.RichTextBox_ErrInfo_GetPhaseType.Multiline = False
        Me.RichTextBox_ErrInfo_GetPhaseType.Name = "RichTextBox_ErrInfo_GetPhaseType"
        Me.RichTextBox_ErrInfo_GetPhaseType.ReadOnly = True
        Me.RichTextBox_ErrInfo_GetPhaseType.Size = New System.Drawing.Size(819, 28)
        Me.RichTextBox_ErrInfo_GetPhaseType.TabIndex = 47
        Me.RichTextBox_ErrInfo_GetPhaseType.Text = ""
        '
        'Label_RCode_Phase
        '
        Me.Label_RCode_Phase.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_RCode_Phase.AutoSize = True
        Me.Label_RCode_Phase.Location = New System.Drawing.Point(3, 157)
        Me.Label_RCode_Phase.Name = "Label_RCode_Phase"
        Me.Label_RCode_Phase.Size = New System.Drawing.Size(89, 12)
        Me.Label_RCode_Phase.TabIndex = 41
        Me.Label_RCode_Phase.Text = "返回结果代码："
        '
        'RichTextBox_TypeList_GetPhaseType
        '
        Me.RichTextBox_TypeList_GetPhaseType.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_TypeList_GetPhaseType.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_TypeList_GetPhaseType.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.RichTextBox_TypeList_GetPhaseType.Location = New System.Drawing.Point(3, 59)
        Me.RichTextBox_TypeList_GetPhaseType.Name = "RichTextBox_TypeList_GetPhaseType"
        Me.RichTextBox_TypeList_GetPhaseType.ReadOnly = True
        Me.RichTextBox_TypeList_GetPhaseType.Size = New System.Drawing.Size(954, 95)
        Me.RichTextBox_TypeList_GetPhaseType.TabIndex = 46
        Me.RichTextBox_TypeList_GetPhaseType.Text = ""
        '
        'RichTextBox_Return_GetPhaseType
        '
        Me.RichTextBox_Return_GetPhaseType.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_Return_GetPhaseType.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_Return_GetPhaseType.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.RichTextBox_Return_GetPhaseType.Location = New System.Drawing.Point(7, 172)
        Me.RichTextBox_Return_GetPhaseType.Multiline = False
        Me.RichTextBox_Return_GetPhaseType.Name = "RichTextBox_Return_GetPhaseType"
        Me.RichTextBox_Return_GetPhaseType.ReadOnly = True
        Me.RichTextBox_Return_GetPhaseType.Size = New System.Drawing.Size(125, 28)
        Me.RichTextBox_Return_GetPhaseType.TabIndex = 42
        Me.RichTextBox_Return_GetPhaseType.Text = ""
        '
        'Label_Out2_Phase
        '
        Me.Label_Out2_Phase.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Out2_Phase.AutoSize = True
        Me.Label_Out2_Phase.Location = New System.Drawing.Point(136, 157)
        Me.Label_Out2_Phase.Name = "Label_Out2_Phase"
        Me.Label_Out2_Phase.Size = New System.Drawing.Size(119, 12)
        Me.Label_Out2_Phase.TabIndex = 44
        Me.Label_Out2_Phase.Text = "输出参数(ErrInfo)："
        '
        'Label_Out1_Phase
        '
        Me.Label_Out1_Phase.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Out1_Phase.AutoSize = True
        Me.Label_Out1_Phase.Location = New System.Drawing.Point(3, 46)
        Me.Label_Out1_Phase.Name = "Label_Out1_Phase"
        Me.Label_Out1_Phase.Size = New System.Drawing.Size(125, 12)
        Me.Label_Out1_Phase.TabIndex = 43
        Me.Label_Out1_Phase.Text = "输出参数(TypeList)："
        '
        'RichTextBox_Language_GetPhaseType
        '
        Me.RichTextBox_Language_GetPhaseType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_Language_GetPhaseType.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_Language_GetPhaseType.ForeColor = System.Drawing.Color.Green
        Me.RichTextBox_Language_GetPhaseType.Location = New System.Drawing.Point(3, 15)
        Me.RichTextBox_Language_GetPhaseType.Multiline = False
        Me.RichTextBox_Language_GetPhaseType.Name = "RichTextBox_Language_GetPhaseType"
        Me.RichTextBox_Language_GetPhaseType.Size = New System.Drawing.Size(954, 28)
        Me.RichTextBox_Language_GetPhaseType.TabIndex = 48
        Me.RichTextBox_Language_GetPhaseType.Text = ""
        Me.RichTextBox_Language_GetPhaseType.WordWrap = False
        '
        'Button_GetPhaseType
        '
        Me.Button_GetPhaseType.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_GetPhaseType.Location = New System.Drawing.Point(100, 524)
        Me.Button_GetPhaseType.Name = "Button_GetPhaseType"
        Me.Button_GetPhaseType.Size = New System.Drawing.Size(123, 31)
        Me.Button_GetPhaseType.TabIndex = 6
        Me.Button_GetPhaseType.Text = "GET_PHASE_TYPE"
        Me.Button_GetPhaseType.UseVisualStyleBackColor = True
        '
        'Label_EXE_Phase
        '
        Me.Label_EXE_Phase.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_EXE_Phase.AutoSize = True
        Me.Label_EXE_Phase.Location = New System.Drawing.Point(10, 533)
        Me.Label_EXE_Phase.Name = "Label_EXE_Phase"
        Me.Label_EXE_Phase.Size = New System.Drawing.Size(65, 12)
        Me.Label_EXE_Phase.TabIndex = 4
        Me.Label_EXE_Phase.Text = "执行测试："
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.SplitContainer8)
        Me.TabPage8.Controls.Add(Me.Button_GetMaterialType)
        Me.TabPage8.Controls.Add(Me.Label_EXE_Material)
        Me.TabPage8.Location = New System.Drawing.Point(4, 40)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage8.Size = New System.Drawing.Size(969, 561)
        Me.TabPage8.TabIndex = 7
        Me.TabPage8.Text = "GET_MATERIAL_TYPE"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'SplitContainer8
        '
        Me.SplitContainer8.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer8.Location = New System.Drawing.Point(6, 6)
        Me.SplitContainer8.Name = "SplitContainer8"
        Me.SplitContainer8.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer8.Panel1
        '
        Me.SplitContainer8.Panel1.Controls.Add(Me.Label_IF_Material)
        Me.SplitContainer8.Panel1.Controls.Add(Me.RichTextBox_IFDESC_GetMaterialType)
        '
        'SplitContainer8.Panel2
        '
        Me.SplitContainer8.Panel2.Controls.Add(Me.Label_In_Material)
        Me.SplitContainer8.Panel2.Controls.Add(Me.RichTextBox_ErrInfo_GetMaterialType)
        Me.SplitContainer8.Panel2.Controls.Add(Me.Label_RCode_Material)
        Me.SplitContainer8.Panel2.Controls.Add(Me.RichTextBox_Typelist_GetMaterialType)
        Me.SplitContainer8.Panel2.Controls.Add(Me.RichTextBox_Return_GetMaterialType)
        Me.SplitContainer8.Panel2.Controls.Add(Me.Label_Out2_Material)
        Me.SplitContainer8.Panel2.Controls.Add(Me.Label_Out1_Material)
        Me.SplitContainer8.Panel2.Controls.Add(Me.RichTextBox_Language_GetMaterialType)
        Me.SplitContainer8.Size = New System.Drawing.Size(957, 512)
        Me.SplitContainer8.SplitterDistance = 311
        Me.SplitContainer8.TabIndex = 57
        '
        'Label_IF_Material
        '
        Me.Label_IF_Material.AutoSize = True
        Me.Label_IF_Material.Location = New System.Drawing.Point(3, 0)
        Me.Label_IF_Material.Name = "Label_IF_Material"
        Me.Label_IF_Material.Size = New System.Drawing.Size(65, 12)
        Me.Label_IF_Material.TabIndex = 3
        Me.Label_IF_Material.Text = "接口说明："
        '
        'RichTextBox_IFDESC_GetMaterialType
        '
        Me.RichTextBox_IFDESC_GetMaterialType.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_IFDESC_GetMaterialType.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_IFDESC_GetMaterialType.ForeColor = System.Drawing.Color.Blue
        Me.RichTextBox_IFDESC_GetMaterialType.Location = New System.Drawing.Point(3, 15)
        Me.RichTextBox_IFDESC_GetMaterialType.Name = "RichTextBox_IFDESC_GetMaterialType"
        Me.RichTextBox_IFDESC_GetMaterialType.ReadOnly = True
        Me.RichTextBox_IFDESC_GetMaterialType.Size = New System.Drawing.Size(951, 293)
        Me.RichTextBox_IFDESC_GetMaterialType.TabIndex = 7
        Me.RichTextBox_IFDESC_GetMaterialType.Text = ""
        '
        'Label_In_Material
        '
        Me.Label_In_Material.AutoSize = True
        Me.Label_In_Material.Location = New System.Drawing.Point(3, 0)
        Me.Label_In_Material.Name = "Label_In_Material"
        Me.Label_In_Material.Size = New System.Drawing.Size(125, 12)
        Me.Label_In_Material.TabIndex = 53
        Me.Label_In_Material.Text = "输入参数(Language)："
        '
        'RichTextBox_ErrInfo_GetMaterialType
        '
        Me.RichTextBox_ErrInfo_GetMaterialType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_ErrInfo_GetMaterialType.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_ErrInfo_GetMaterialType.ForeColor = System.Drawing.Color.Red
        Me.RichTextBox_ErrInfo_GetMaterialType.Location = New System.Drawing.Point(136, 166)
        Me.RichTextBox_ErrInfo_GetMaterialType.Multiline = False
        Me.RichTextBox_ErrInfo_GetMaterialType.Name = "RichTextBox_ErrInfo_GetMaterialType"
        Me.RichTextBox_ErrInfo_GetMaterialType.ReadOnly = True
        Me.RichTextBox_ErrInfo_GetMaterialType.Size = New System.Drawing.Size(818, 28)
        Me.RichTextBox_ErrInfo_GetMaterialType.TabIndex = 55
        Me.RichTextBox_ErrInfo_GetMaterialType.Text = ""
        '
        'Label_RCode_Material
        '
        Me.Label_RCode_Material.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_RCode_Material.AutoSize = True
        Me.Label_RCode_Material.Location = New System.Drawing.Point(5, 153)
        Me.Label_RCode_Material.Name = "Label_RCode_Material"
        Me.Label_RCode_Material.Size = New System.Drawing.Size(89, 12)
        Me.Label_RCode_Material.TabIndex = 49
        Me.Label_RCode_Material.Text = "返回结果代码："
        '
        'RichTextBox_Typelist_GetMaterialType
        '
        Me.RichTextBox_Typelist_GetMaterialType.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_Typelist_GetMaterialType.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_Typelist_GetMaterialType.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.RichTextBox_Typelist_GetMaterialType.Location = New System.Drawing.Point(3, 61)
        Me.RichTextBox_Typelist_GetMaterialType.Name = "RichTextBox_Typelist_GetMaterialType"
        Me.RichTextBox_Typelist_GetMaterialType.ReadOnly = True
        Me.RichTextBox_Typelist_GetMaterialType.Size = New System.Drawing.Size(951, 87)
        Me.RichTextBox_Typelist_GetMaterialType.TabIndex = 54
        Me.RichTextBox_Typelist_GetMaterialType.Text = ""
        '
        'RichTextBox_Return_GetMaterialType
        '
        Me.RichTextBox_Return_GetMaterialType.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_Return_GetMaterialType.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_Return_GetMaterialType.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.RichTextBox_Return_GetMaterialType.Location = New System.Drawing.Point(5, 166)
        Me.RichTextBox_Return_GetMaterialType.Multiline = False
        Me.RichTextBox_Return_GetMaterialType.Name = "RichTextBox_Return_GetMaterialType"
        Me.RichTextBox_Return_GetMaterialType.ReadOnly = True
        Me.RichTextBox_Return_GetMaterialType.Size = New System.Drawing.Size(125, 28)
        Me.RichTextBox_Return_GetMaterialType.TabIndex = 50
        Me.RichTextBox_Return_GetMaterialType.Text = ""
        '
        'Label_Out2_Material
        '
        Me.Label_Out2_Material.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.Label_Out2_Material.AutoSize = True
        Me.Label_Out2_Material.Location = New System.Drawing.Point(136, 151)
        Me.Label_Out2_Material.Name = "Label_Out2_Material"
        Me.Label_Out2_Material.Size = New System.Drawing.Size(119, 12)
        Me.Label_Out2_Material.TabIndex = 52
        Me.Label_Out2_Material.Text = "输出参数(ErrInfo)："
        '
        'Label_Out1_Material
        '
        Me.Label_Out1_Material.AutoSize = True
        Me.Label_Out1_Material.Location = New System.Drawing.Point(3, 46)
        Me.Label_Out1_Material.Name = "Label_Out1_Material"
        Me.Label_Out1_Material.Size = New System.Drawing.Size(125, 12)
        Me.Label_Out1_Material.TabIndex = 51
        Me.Label_Out1_Material.Text = "输出参数(TypeList)："
        '
        'RichTextBox_Language_GetMaterialType
        '
        Me.RichTextBox_Language_GetMaterialType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_Language_GetMaterialType.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_Language_GetMaterialType.ForeColor = System.Drawing.Color.Green
        Me.RichTextBox_Language_GetMaterialType.Location = New System.Drawing.Point(3, 15)
        Me.RichTextBox_Language_GetMaterialType.Multiline = False
        Me.RichTextBox_Language_GetMaterialType.Name = "RichTextBox_Language_GetMaterialType"
        Me.RichTextBox_Language_GetMaterialType.Size = New System.Drawing.Size(951, 28)
        Me.RichTextBox_Language_GetMaterialType.TabIndex = 56
        Me.RichTextBox_Language_GetMaterialType.Text = ""
        Me.RichTextBox_Language_GetMaterialType.WordWrap = False
        '
        'Button_GetMaterialType
        '
        Me.Button_GetMaterialType.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_GetMaterialType.Location = New System.Drawing.Point(100, 524)
        Me.Button_GetMaterialType.Name = "Button_GetMaterialType"
        Me.Button_GetMaterialType.Size = New System.Drawing.Size(123, 31)
        Me.Button_GetMaterialType.TabIndex = 6
        Me.Button_GetMaterialType.Text = "GET_MATERIAL_TYPE"
        Me.Button_GetMaterialType.UseVisualStyleBackColor = True
        '
        'Label_EXE_Material
        '
        Me.Label_EXE_Material.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_EXE_Material.AutoSize = True
        Me.Label_EXE_Material.Location = New System.Drawing.Point(10, 533)
        Me.Label_EXE_Material.Name = "Label_EXE_Material"
        Me.Label_EXE_Material.Size = New System.Drawing.Size(65, 12)
        Me.Label_EXE_Material.TabIndex = 4
        Me.Label_EXE_Material.Text = "执行测试："
        '
        'TabPage9
        '
        Me.TabPage9.Controls.Add(Me.SplitContainer9)
        Me.TabPage9.Controls.Add(Me.Button_GetWheelType)
        Me.TabPage9.Controls.Add(Me.Label_EXE_Wheel)
        Me.TabPage9.Location = New System.Drawing.Point(4, 40)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage9.Size = New System.Drawing.Size(969, 561)
        Me.TabPage9.TabIndex = 8
        Me.TabPage9.Text = "GET_WHEEL_TYPE"
        Me.TabPage9.UseVisualStyleBackColor = True
        '
        'SplitContainer9
        '
        Me.SplitContainer9.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer9.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer9.Name = "SplitContainer9"
        Me.SplitContainer9.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer9.Panel1
        '
        Me.SplitContainer9.Panel1.Controls.Add(Me.Label_IF_Wheel)
        Me.SplitContainer9.Panel1.Controls.Add(Me.RichTextBox_IFDESC_GetWheelType)
        '
        'SplitContainer9.Panel2
        '
        Me.SplitContainer9.Panel2.Controls.Add(Me.Label_In_Wheel)
        Me.SplitContainer9.Panel2.Controls.Add(Me.RichTextBox_ErrInfo_GetWheelType)
        Me.SplitContainer9.Panel2.Controls.Add(Me.Label_RCode_Wheel)
        Me.SplitContainer9.Panel2.Controls.Add(Me.RichTextBox_TypeList_GetWheelType)
        Me.SplitContainer9.Panel2.Controls.Add(Me.RichTextBox_Return_GetWheelType)
        Me.SplitContainer9.Panel2.Controls.Add(Me.Label_Out2_Wheel)
        Me.SplitContainer9.Panel2.Controls.Add(Me.Label_Out1_Wheel)
        Me.SplitContainer9.Panel2.Controls.Add(Me.RichTextBox_Language_GetWheelType)
        Me.SplitContainer9.Size = New System.Drawing.Size(960, 515)
        Me.SplitContainer9.SplitterDistance = 310
        Me.SplitContainer9.TabIndex = 65
        '
        'Label_IF_Wheel
        '
        Me.Label_IF_Wheel.AutoSize = True
        Me.Label_IF_Wheel.Location = New System.Drawing.Point(3, 0)
        Me.Label_IF_Wheel.Name = "Label_IF_Wheel"
        Me.Label_IF_Wheel.Size = New System.Drawing.Size(65, 12)
        Me.Label_IF_Wheel.TabIndex = 3
        Me.Label_IF_Wheel.Text = "接口说明："
        '
        'RichTextBox_IFDESC_GetWheelType
        '
        Me.RichTextBox_IFDESC_GetWheelType.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_IFDESC_GetWheelType.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_IFDESC_GetWheelType.ForeColor = System.Drawing.Color.Blue
        Me.RichTextBox_IFDESC_GetWheelType.Location = New System.Drawing.Point(5, 15)
        Me.RichTextBox_IFDESC_GetWheelType.Name = "RichTextBox_IFDESC_GetWheelType"
        Me.RichTextBox_IFDESC_GetWheelType.ReadOnly = True
        Me.RichTextBox_IFDESC_GetWheelType.Size = New System.Drawing.Size(952, 292)
        Me.RichTextBox_IFDESC_GetWheelType.TabIndex = 7
        Me.RichTextBox_IFDESC_GetWheelType.Text = ""
        '
        'Label_In_Wheel
        '
        Me.Label_In_Wheel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_In_Wheel.AutoSize = True
        Me.Label_In_Wheel.Location = New System.Drawing.Point(3, 0)
        Me.Label_In_Wheel.Name = "Label_In_Wheel"
        Me.Label_In_Wheel.Size = New System.Drawing.Size(125, 12)
        Me.Label_In_Wheel.TabIndex = 61
        Me.Label_In_Wheel.Text = "输入参数(Language)："
        '
        'RichTextBox_ErrInfo_GetWheelType
        '
        Me.RichTextBox_ErrInfo_GetWheelType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_ErrInfo_GetWheelType.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_ErrInfo_GetWheelType.ForeColor = System.Drawing.Color.Red
        Me.RichTextBox_ErrInfo_GetWheelType.Location = New System.Drawing.Point(139, 169)
        Me.RichTextBox_ErrInfo_GetWheelType.Multiline = False
        Me.RichTextBox_ErrInfo_GetWheelType.Name = "RichTextBox_ErrInfo_GetWheelType"
        Me.RichTextBox_ErrInfo_GetWheelType.ReadOnly = True
        Me.RichTextBox_ErrInfo_GetWheelType.Size = New System.Drawing.Size(818, 28)
        Me.RichTextBox_ErrInfo_GetWheelType.TabIndex = 63
        Me.RichTextBox_ErrInfo_GetWheelType.Text = ""
    End Sub
End Class
