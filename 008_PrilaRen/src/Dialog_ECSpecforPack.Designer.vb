<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dialog_ECSpecforPack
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TextBox_ControlBox_CH = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TextBox_ControlBox_EN = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TextBox_MotorType_CH = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TextBox_MotorType_EN = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TextBox_ControlLine_CH = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TextBox_ControlBlue_CH = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TextBox_ControlYellow_CH = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TextBox_ControlRed_CH = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TextBox_ControlLine_EN = New System.Windows.Forms.TextBox()
        Me.TextBox_ControlWhite_EN = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.TextBox_SpeedSet_CH = New System.Windows.Forms.TextBox()
        Me.TextBox_SpeedFeed_CH = New System.Windows.Forms.TextBox()
        Me.TextBox_SpeedFeed_EN = New System.Windows.Forms.TextBox()
        Me.TextBox_ControlWhite_CH = New System.Windows.Forms.TextBox()
        Me.TextBox_SupplyLine_EN = New System.Windows.Forms.TextBox()
        Me.TextBox_SupplyLine_CH = New System.Windows.Forms.TextBox()
        Me.TextBox_SupplyYGreen_EN = New System.Windows.Forms.TextBox()
        Me.TextBox_SupplyYGreen_CH = New System.Windows.Forms.TextBox()
        Me.TextBox_SupplyBrown_CH = New System.Windows.Forms.TextBox()
        Me.TextBox_SupplyBlue_CH = New System.Windows.Forms.TextBox()
        Me.TextBox_SupplyBlack_CH = New System.Windows.Forms.TextBox()
        Me.TextBox_ControlRed_EN = New System.Windows.Forms.TextBox()
        Me.TextBox_ControlYellow_EN = New System.Windows.Forms.TextBox()
        Me.TextBox_ControlBlue_EN = New System.Windows.Forms.TextBox()
        Me.TabControl_Set = New System.Windows.Forms.TabControl()
        Me.TabPage_TechData = New System.Windows.Forms.TabPage()
        Me.TextBox_Nspeed = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.TextBox_Nvoltage = New System.Windows.Forms.TextBox()
        Me.TextBox_Ncurrent = New System.Windows.Forms.TextBox()
        Me.TextBox_Npower = New System.Windows.Forms.TextBox()
        Me.PictureBox_NamePlate = New System.Windows.Forms.PictureBox()
        Me.Button_ImportNamePlate = New System.Windows.Forms.Button()
        Me.TextBox_NamePlate = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox_SupplyVoltage = New System.Windows.Forms.TextBox()
        Me.TextBox_MaxSpeed = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextBox_MaxPower = New System.Windows.Forms.TextBox()
        Me.TextBox_MaxCurrent = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TabPage_Material = New System.Windows.Forms.TabPage()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TabPage_ControlLine = New System.Windows.Forms.TabPage()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.TextBox_Ext5_Desc_EN = New System.Windows.Forms.TextBox()
        Me.TextBox_Ext4_Desc_EN = New System.Windows.Forms.TextBox()
        Me.TextBox_Ext3_Desc_EN = New System.Windows.Forms.TextBox()
        Me.TextBox_Ext2_Desc_EN = New System.Windows.Forms.TextBox()
        Me.TextBox_Ext1_Desc_EN = New System.Windows.Forms.TextBox()
        Me.TextBox_Ext5_Desc_CH = New System.Windows.Forms.TextBox()
        Me.TextBox_Ext4_Desc_CH = New System.Windows.Forms.TextBox()
        Me.TextBox_Ext3_Desc_CH = New System.Windows.Forms.TextBox()
        Me.TextBox_Ext2_Desc_CH = New System.Windows.Forms.TextBox()
        Me.TextBox_Ext1_Desc_CH = New System.Windows.Forms.TextBox()
        Me.TextBox_Ext5_Title_EN = New System.Windows.Forms.TextBox()
        Me.TextBox_Ext4_Title_EN = New System.Windows.Forms.TextBox()
        Me.TextBox_Ext3_Title_EN = New System.Windows.Forms.TextBox()
        Me.TextBox_Ext2_Title_EN = New System.Windows.Forms.TextBox()
        Me.TextBox_Ext1_Title_EN = New System.Windows.Forms.TextBox()
        Me.TextBox_Ext5_Title_CH = New System.Windows.Forms.TextBox()
        Me.TextBox_Ext4_Title_CH = New System.Windows.Forms.TextBox()
        Me.TextBox_Ext3_Title_CH = New System.Windows.Forms.TextBox()
        Me.TextBox_Ext2_Title_CH = New System.Windows.Forms.TextBox()
        Me.TextBox_Ext1_Title_CH = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.TabPage_PowerLine = New System.Windows.Forms.TabPage()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.TabPage_Legend = New System.Windows.Forms.TabPage()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBox_Ratio = New System.Windows.Forms.TextBox()
        Me.TextBox_Count = New System.Windows.Forms.TextBox()
        Me.TextBox_MaterialNo = New System.Windows.Forms.TextBox()
        Me.TextBox_Mass = New System.Windows.Forms.TextBox()
        Me.TextBox_FigureNo = New System.Windows.Forms.TextBox()
        Me.TextBox_Edition = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TabControl_Set.SuspendLayout()
        Me.TabPage_TechData.SuspendLayout()
        CType(Me.PictureBox_NamePlate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage_Material.SuspendLayout()
        Me.TabPage_ControlLine.SuspendLayout()
        Me.TabPage_PowerLine.SuspendLayout()
        Me.TabPage_Legend.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(759, 533)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 27)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 21)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "确定"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 21)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "取消"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(13, 36)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 12)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "控制盒"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(13, 63)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 12)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "电机类型"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(13, 92)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(29, 12)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "调速"
        '
        'TextBox_ControlBox_CH
        '
        Me.TextBox_ControlBox_CH.Location = New System.Drawing.Point(73, 33)
        Me.TextBox_ControlBox_CH.Name = "TextBox_ControlBox_CH"
        Me.TextBox_ControlBox_CH.Size = New System.Drawing.Size(384, 21)
        Me.TextBox_ControlBox_CH.TabIndex = 4
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(13, 119)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(53, 12)
        Me.Label12.TabIndex = 1
        Me.Label12.Text = "速度反馈"
        '
        'TextBox_ControlBox_EN
        '
        Me.TextBox_ControlBox_EN.Location = New System.Drawing.Point(463, 33)
        Me.TextBox_ControlBox_EN.Name = "TextBox_ControlBox_EN"
        Me.TextBox_ControlBox_EN.Size = New System.Drawing.Size(384, 21)
        Me.TextBox_ControlBox_EN.TabIndex = 5
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.Fuchsia
        Me.Label13.Location = New System.Drawing.Point(19, 13)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(149, 12)
        Me.Label13.TabIndex = 1
        Me.Label13.Text = "控制线缆规格以及颜色标识"
        '
        'TextBox_MotorType_CH
        '
        Me.TextBox_MotorType_CH.Location = New System.Drawing.Point(73, 60)
        Me.TextBox_MotorType_CH.Name = "TextBox_MotorType_CH"
        Me.TextBox_MotorType_CH.Size = New System.Drawing.Size(384, 21)
        Me.TextBox_MotorType_CH.TabIndex = 6
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(19, 165)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(29, 12)
        Me.Label14.TabIndex = 1
        Me.Label14.Text = "白色"
        '
        'TextBox_MotorType_EN
        '
        Me.TextBox_MotorType_EN.Location = New System.Drawing.Point(463, 60)
        Me.TextBox_MotorType_EN.Name = "TextBox_MotorType_EN"
        Me.TextBox_MotorType_EN.Size = New System.Drawing.Size(384, 21)
        Me.TextBox_MotorType_EN.TabIndex = 7
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(19, 57)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(53, 12)
        Me.Label15.TabIndex = 1
        Me.Label15.Text = "控制线缆"
        '
        'TextBox_ControlLine_CH
        '
        Me.TextBox_ControlLine_CH.Location = New System.Drawing.Point(78, 54)
        Me.TextBox_ControlLine_CH.Name = "TextBox_ControlLine_CH"
        Me.TextBox_ControlLine_CH.Size = New System.Drawing.Size(377, 21)
        Me.TextBox_ControlLine_CH.TabIndex = 12
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(19, 84)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(29, 12)
        Me.Label16.TabIndex = 1
        Me.Label16.Text = "蓝色"
        '
        'TextBox_ControlBlue_CH
        '
        Me.TextBox_ControlBlue_CH.Location = New System.Drawing.Point(78, 81)
        Me.TextBox_ControlBlue_CH.Name = "TextBox_ControlBlue_CH"
        Me.TextBox_ControlBlue_CH.Size = New System.Drawing.Size(377, 21)
        Me.TextBox_ControlBlue_CH.TabIndex = 14
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(19, 111)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(29, 12)
        Me.Label17.TabIndex = 1
        Me.Label17.Text = "黄色"
        '
        'TextBox_ControlYellow_CH
        '
        Me.TextBox_ControlYellow_CH.Location = New System.Drawing.Point(78, 108)
        Me.TextBox_ControlYellow_CH.Name = "TextBox_ControlYellow_CH"
        Me.TextBox_ControlYellow_CH.Size = New System.Drawing.Size(377, 21)
        Me.TextBox_ControlYellow_CH.TabIndex = 16
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(19, 138)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(29, 12)
        Me.Label18.TabIndex = 1
        Me.Label18.Text = "红色"
        '
        'TextBox_ControlRed_CH
        '
        Me.TextBox_ControlRed_CH.Location = New System.Drawing.Point(78, 135)
        Me.TextBox_ControlRed_CH.Name = "TextBox_ControlRed_CH"
        Me.TextBox_ControlRed_CH.Size = New System.Drawing.Size(377, 21)
        Me.TextBox_ControlRed_CH.TabIndex = 18
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(10, 89)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(29, 12)
        Me.Label19.TabIndex = 1
        Me.Label19.Text = "棕色"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(10, 60)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(53, 12)
        Me.Label20.TabIndex = 1
        Me.Label20.Text = "电源线缆"
        '
        'TextBox_ControlLine_EN
        '
        Me.TextBox_ControlLine_EN.Location = New System.Drawing.Point(465, 54)
        Me.TextBox_ControlLine_EN.Name = "TextBox_ControlLine_EN"
        Me.TextBox_ControlLine_EN.Size = New System.Drawing.Size(377, 21)
        Me.TextBox_ControlLine_EN.TabIndex = 13
        '
        'TextBox_ControlWhite_EN
        '
        Me.TextBox_ControlWhite_EN.Location = New System.Drawing.Point(465, 162)
        Me.TextBox_ControlWhite_EN.Name = "TextBox_ControlWhite_EN"
        Me.TextBox_ControlWhite_EN.Size = New System.Drawing.Size(377, 21)
        Me.TextBox_ControlWhite_EN.TabIndex = 21
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(10, 116)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(29, 12)
        Me.Label22.TabIndex = 1
        Me.Label22.Text = "蓝色"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(10, 143)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(29, 12)
        Me.Label23.TabIndex = 1
        Me.Label23.Text = "黑色"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(10, 170)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(41, 12)
        Me.Label24.TabIndex = 1
        Me.Label24.Text = "黄绿色"
        '
        'TextBox_SpeedSet_CH
        '
        Me.TextBox_SpeedSet_CH.Location = New System.Drawing.Point(73, 86)
        Me.TextBox_SpeedSet_CH.Name = "TextBox_SpeedSet_CH"
        Me.TextBox_SpeedSet_CH.Size = New System.Drawing.Size(384, 21)
        Me.TextBox_SpeedSet_CH.TabIndex = 8
        '
        'TextBox_SpeedFeed_CH
        '
        Me.TextBox_SpeedFeed_CH.Location = New System.Drawing.Point(73, 113)
        Me.TextBox_SpeedFeed_CH.Name = "TextBox_SpeedFeed_CH"
        Me.TextBox_SpeedFeed_CH.Size = New System.Drawing.Size(384, 21)
        Me.TextBox_SpeedFeed_CH.TabIndex = 10
        '
        'TextBox_SpeedFeed_EN
        '
        Me.TextBox_SpeedFeed_EN.Location = New System.Drawing.Point(463, 113)
        Me.TextBox_SpeedFeed_EN.Name = "TextBox_SpeedFeed_EN"
        Me.TextBox_SpeedFeed_EN.Size = New System.Drawing.Size(384, 21)
        Me.TextBox_SpeedFeed_EN.TabIndex = 11
        '
        'TextBox_ControlWhite_CH
        '
        Me.TextBox_ControlWhite_CH.Location = New System.Drawing.Point(78, 162)
        Me.TextBox_ControlWhite_CH.Name = "TextBox_ControlWhite_CH"
        Me.TextBox_ControlWhite_CH.Size = New System.Drawing.Size(377, 21)
        Me.TextBox_ControlWhite_CH.TabIndex = 20
        '
        'TextBox_SupplyLine_EN
        '
        Me.TextBox_SupplyLine_EN.Location = New System.Drawing.Point(460, 59)
        Me.TextBox_SupplyLine_EN.Name = "TextBox_SupplyLine_EN"
        Me.TextBox_SupplyLine_EN.Size = New System.Drawing.Size(384, 21)
        Me.TextBox_SupplyLine_EN.TabIndex = 23
        '
        'TextBox_SupplyLine_CH
        '
        Me.TextBox_SupplyLine_CH.Location = New System.Drawing.Point(69, 59)
        Me.TextBox_SupplyLine_CH.Name = "TextBox_SupplyLine_CH"
        Me.TextBox_SupplyLine_CH.Size = New System.Drawing.Size(384, 21)
        Me.TextBox_SupplyLine_CH.TabIndex = 22
        '
        'TextBox_SupplyYGreen_EN
        '
        Me.TextBox_SupplyYGreen_EN.Location = New System.Drawing.Point(460, 167)
        Me.TextBox_SupplyYGreen_EN.Name = "TextBox_SupplyYGreen_EN"
        Me.TextBox_SupplyYGreen_EN.Size = New System.Drawing.Size(384, 21)
        Me.TextBox_SupplyYGreen_EN.TabIndex = 31
        '
        'TextBox_SupplyYGreen_CH
        '
        Me.TextBox_SupplyYGreen_CH.Location = New System.Drawing.Point(69, 167)
        Me.TextBox_SupplyYGreen_CH.Name = "TextBox_SupplyYGreen_CH"
        Me.TextBox_SupplyYGreen_CH.Size = New System.Drawing.Size(384, 21)
        Me.TextBox_SupplyYGreen_CH.TabIndex = 30
        '
        'TextBox_SupplyBrown_CH
        '
        Me.TextBox_SupplyBrown_CH.Location = New System.Drawing.Point(69, 86)
        Me.TextBox_SupplyBrown_CH.Name = "TextBox_SupplyBrown_CH"
        Me.TextBox_SupplyBrown_CH.Size = New System.Drawing.Size(384, 21)
        Me.TextBox_SupplyBrown_CH.TabIndex = 24
        '
        'TextBox_SupplyBlue_CH
        '
        Me.TextBox_SupplyBlue_CH.Location = New System.Drawing.Point(69, 113)
        Me.TextBox_SupplyBlue_CH.Name = "TextBox_SupplyBlue_CH"
        Me.TextBox_SupplyBlue_CH.Size = New System.Drawing.Size(384, 21)
        Me.TextBox_SupplyBlue_CH.TabIndex = 26
        '
        'TextBox_SupplyBlack_CH
        '
        Me.TextBox_SupplyBlack_CH.Location = New System.Drawing.Point(69, 140)
        Me.TextBox_SupplyBlack_CH.Name = "TextBox_SupplyBlack_CH"
        Me.TextBox_SupplyBlack_CH.Size = New System.Drawing.Size(384, 21)
        Me.TextBox_SupplyBlack_CH.TabIndex = 28
        '
        'TextBox_ControlRed_EN
        '
        Me.TextBox_ControlRed_EN.Location = New System.Drawing.Point(465, 135)
        Me.TextBox_ControlRed_EN.Name = "TextBox_ControlRed_EN"
        Me.TextBox_ControlRed_EN.Size = New System.Drawing.Size(377, 21)
        Me.TextBox_ControlRed_EN.TabIndex = 19
        '
        'TextBox_ControlYellow_EN
        '
        Me.TextBox_ControlYellow_EN.Location = New System.Drawing.Point(465, 108)
        Me.TextBox_ControlYellow_EN.Name = "TextBox_ControlYellow_EN"
        Me.TextBox_ControlYellow_EN.Size = New System.Drawing.Size(377, 21)
        Me.TextBox_ControlYellow_EN.TabIndex = 17
        '
        'TextBox_ControlBlue_EN
        '
        Me.TextBox_ControlBlue_EN.Location = New System.Drawing.Point(465, 81)
        Me.TextBox_ControlBlue_EN.Name = "TextBox_ControlBlue_EN"
        Me.TextBox_ControlBlue_EN.Size = New System.Drawing.Size(377, 21)
        Me.TextBox_ControlBlue_EN.TabIndex = 15
        '
        'TabControl_Set
        '
        Me.TabControl_Set.Controls.Add(Me.TabPage_TechData)
        Me.TabControl_Set.Controls.Add(Me.TabPage_Material)
        Me.TabControl_Set.Controls.Add(Me.TabPage_ControlLine)
        Me.TabControl_Set.Controls.Add(Me.TabPage_PowerLine)
        Me.TabControl_Set.Controls.Add(Me.TabPage_Legend)
        Me.TabControl_Set.Location = New System.Drawing.Point(12, 12)
        Me.TabControl_Set.Name = "TabControl_Set"
        Me.TabControl_Set.SelectedIndex = 0
        Me.TabControl_Set.Size = New System.Drawing.Size(893, 515)
        Me.TabControl_Set.TabIndex = 33
        '
        'TabPage_TechData
        '
        Me.TabPage_TechData.Controls.Add(Me.TextBox_Nspeed)
        Me.TabPage_TechData.Controls.Add(Me.Label29)
        Me.TabPage_TechData.Controls.Add(Me.Label30)
        Me.TabPage_TechData.Controls.Add(Me.Label31)
        Me.TabPage_TechData.Controls.Add(Me.Label32)
        Me.TabPage_TechData.Controls.Add(Me.TextBox_Nvoltage)
        Me.TabPage_TechData.Controls.Add(Me.TextBox_Ncurrent)
        Me.TabPage_TechData.Controls.Add(Me.TextBox_Npower)
        Me.TabPage_TechData.Controls.Add(Me.PictureBox_NamePlate)
        Me.TabPage_TechData.Controls.Add(Me.Button_ImportNamePlate)
        Me.TabPage_TechData.Controls.Add(Me.TextBox_NamePlate)
        Me.TabPage_TechData.Controls.Add(Me.Label1)
        Me.TabPage_TechData.Controls.Add(Me.TextBox_SupplyVoltage)
        Me.TabPage_TechData.Controls.Add(Me.TextBox_MaxSpeed)
        Me.TabPage_TechData.Controls.Add(Me.Label2)
        Me.TabPage_TechData.Controls.Add(Me.Label6)
        Me.TabPage_TechData.Controls.Add(Me.TextBox_MaxPower)
        Me.TabPage_TechData.Controls.Add(Me.TextBox_MaxCurrent)
        Me.TabPage_TechData.Controls.Add(Me.Label5)
        Me.TabPage_TechData.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_TechData.Name = "TabPage_TechData"
        Me.TabPage_TechData.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_TechData.Size = New System.Drawing.Size(885, 489)
        Me.TabPage_TechData.TabIndex = 0
        Me.TabPage_TechData.Text = "技术参数&铭牌"
        Me.TabPage_TechData.UseVisualStyleBackColor = True
        '
        'TextBox_Nspeed
        '
        Me.TextBox_Nspeed.Location = New System.Drawing.Point(759, 432)
        Me.TextBox_Nspeed.Name = "TextBox_Nspeed"
        Me.TextBox_Nspeed.Size = New System.Drawing.Size(120, 21)
        Me.TextBox_Nspeed.TabIndex = 39
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(700, 354)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(53, 12)
        Me.Label29.TabIndex = 41
        Me.Label29.Text = "铭牌电压"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(700, 381)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(53, 12)
        Me.Label30.TabIndex = 42
        Me.Label30.Text = "铭牌电流"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(700, 408)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(53, 12)
        Me.Label31.TabIndex = 40
        Me.Label31.Text = "铭牌功率"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(700, 435)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(53, 12)
        Me.Label32.TabIndex = 43
        Me.Label32.Text = "铭牌转速"
        '
        'TextBox_Nvoltage
        '
        Me.TextBox_Nvoltage.Location = New System.Drawing.Point(759, 351)
        Me.TextBox_Nvoltage.Name = "TextBox_Nvoltage"
        Me.TextBox_Nvoltage.Size = New System.Drawing.Size(120, 21)
        Me.TextBox_Nvoltage.TabIndex = 37
        '
        'TextBox_Ncurrent
        '
        Me.TextBox_Ncurrent.Location = New System.Drawing.Point(759, 378)
        Me.TextBox_Ncurrent.Name = "TextBox_Ncurrent"
        Me.TextBox_Ncurrent.Size = New System.Drawing.Size(120, 21)
        Me.TextBox_Ncurrent.TabIndex = 38
        '
        'TextBox_Npower
        '
        Me.TextBox_Npower.Location = New System.Drawing.Point(759, 405)
        Me.TextBox_Npower.Name = "TextBox_Npower"
        Me.TextBox_Npower.Size = New System.Drawing.Size(120, 21)
        Me.TextBox_Npower.TabIndex = 36
        '
        'PictureBox_NamePlate
        '
        Me.PictureBox_NamePlate.Image = My.Resources.Resources.None
        Me.PictureBox_NamePlate.InitialImage = My.Resources.Resources.None
        Me.PictureBox_NamePlate.Location = New System.Drawing.Point(6, 6)
        Me.PictureBox_NamePlate.Name = "PictureBox_NamePlate"
        Me.PictureBox_NamePlate.Size = New System.Drawing.Size(688, 449)
        Me.PictureBox_NamePlate.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox_NamePlate.TabIndex = 33
        Me.PictureBox_NamePlate.TabStop = False
        '
        'Button_ImportNamePlate
        '
        Me.Button_ImportNamePlate.Location = New System.Drawing.Point(6, 461)
        Me.Button_ImportNamePlate.Name = "Button_ImportNamePlate"
        Me.Button_ImportNamePlate.Size = New System.Drawing.Size(86, 22)
        Me.Button_ImportNamePlate.TabIndex = 35
        Me.Button_ImportNamePlate.Text = "导入铭牌图"
        Me.Button_ImportNamePlate.UseVisualStyleBackColor = True
        '
        'TextBox_NamePlate
        '
        Me.TextBox_NamePlate.Location = New System.Drawing.Point(98, 461)
        Me.TextBox_NamePlate.Name = "TextBox_NamePlate"
        Me.TextBox_NamePlate.ReadOnly = True
        Me.TextBox_NamePlate.Size = New System.Drawing.Size(596, 21)
        Me.TextBox_NamePlate.TabIndex = 34
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(700, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "工作电压"
        '
        'TextBox_SupplyVoltage
        '
        Me.TextBox_SupplyVoltage.Location = New System.Drawing.Point(702, 24)
        Me.TextBox_SupplyVoltage.Name = "TextBox_SupplyVoltage"
        Me.TextBox_SupplyVoltage.Size = New System.Drawing.Size(177, 21)
        Me.TextBox_SupplyVoltage.TabIndex = 4
        '
        'TextBox_MaxSpeed
        '
        Me.TextBox_MaxSpeed.Location = New System.Drawing.Point(702, 176)
        Me.TextBox_MaxSpeed.Name = "TextBox_MaxSpeed"
        Me.TextBox_MaxSpeed.Size = New System.Drawing.Size(177, 21)
        Me.TextBox_MaxSpeed.TabIndex = 11
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(700, 106)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 12)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "最大功率"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(700, 160)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 12)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "最大转速"
        '
        'TextBox_MaxPower
        '
        Me.TextBox_MaxPower.Location = New System.Drawing.Point(702, 130)
        Me.TextBox_MaxPower.Name = "TextBox_MaxPower"
        Me.TextBox_MaxPower.Size = New System.Drawing.Size(177, 21)
        Me.TextBox_MaxPower.TabIndex = 10
        '
        'TextBox_MaxCurrent
        '
        Me.TextBox_MaxCurrent.Location = New System.Drawing.Point(702, 76)
        Me.TextBox_MaxCurrent.Name = "TextBox_MaxCurrent"
        Me.TextBox_MaxCurrent.Size = New System.Drawing.Size(177, 21)
        Me.TextBox_MaxCurrent.TabIndex = 6
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(700, 58)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 12)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "最大电流"
        '
        'TabPage_Material
        '
        Me.TabPage_Material.Controls.Add(Me.TextBox_ControlBox_CH)
        Me.TabPage_Material.Controls.Add(Me.Label10)
        Me.TabPage_Material.Controls.Add(Me.TextBox1)
        Me.TabPage_Material.Controls.Add(Me.TextBox_SpeedSet_CH)
        Me.TabPage_Material.Controls.Add(Me.Label12)
        Me.TabPage_Material.Controls.Add(Me.TextBox_ControlBox_EN)
        Me.TabPage_Material.Controls.Add(Me.Label11)
        Me.TabPage_Material.Controls.Add(Me.Label9)
        Me.TabPage_Material.Controls.Add(Me.Label3)
        Me.TabPage_Material.Controls.Add(Me.TextBox_SpeedFeed_EN)
        Me.TabPage_Material.Controls.Add(Me.TextBox_MotorType_CH)
        Me.TabPage_Material.Controls.Add(Me.TextBox_MotorType_EN)
        Me.TabPage_Material.Controls.Add(Me.Label4)
        Me.TabPage_Material.Controls.Add(Me.TextBox_SpeedFeed_CH)
        Me.TabPage_Material.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Material.Name = "TabPage_Material"
        Me.TabPage_Material.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Material.Size = New System.Drawing.Size(885, 489)
        Me.TabPage_Material.TabIndex = 1
        Me.TabPage_Material.Text = "材料说明"
        Me.TabPage_Material.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(463, 86)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(384, 21)
        Me.TextBox1.TabIndex = 8
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(463, 18)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(29, 12)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "英文"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(71, 18)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(29, 12)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "中文"
        '
        'TabPage_ControlLine
        '
        Me.TabPage_ControlLine.Controls.Add(Me.TextBox_ControlBlue_CH)
        Me.TabPage_ControlLine.Controls.Add(Me.Label34)
        Me.TabPage_ControlLine.Controls.Add(Me.Label33)
        Me.TabPage_ControlLine.Controls.Add(Me.Label42)
        Me.TabPage_ControlLine.Controls.Add(Me.Label41)
        Me.TabPage_ControlLine.Controls.Add(Me.Label40)
        Me.TabPage_ControlLine.Controls.Add(Me.Label39)
        Me.TabPage_ControlLine.Controls.Add(Me.Label46)
        Me.TabPage_ControlLine.Controls.Add(Me.Label45)
        Me.TabPage_ControlLine.Controls.Add(Me.Label44)
        Me.TabPage_ControlLine.Controls.Add(Me.Label43)
        Me.TabPage_ControlLine.Controls.Add(Me.Label38)
        Me.TabPage_ControlLine.Controls.Add(Me.Label15)
        Me.TabPage_ControlLine.Controls.Add(Me.TextBox_Ext5_Desc_EN)
        Me.TabPage_ControlLine.Controls.Add(Me.TextBox_Ext4_Desc_EN)
        Me.TabPage_ControlLine.Controls.Add(Me.TextBox_Ext3_Desc_EN)
        Me.TabPage_ControlLine.Controls.Add(Me.TextBox_Ext2_Desc_EN)
        Me.TabPage_ControlLine.Controls.Add(Me.TextBox_Ext1_Desc_EN)
        Me.TabPage_ControlLine.Controls.Add(Me.TextBox_Ext5_Desc_CH)
        Me.TabPage_ControlLine.Controls.Add(Me.TextBox_Ext4_Desc_CH)
        Me.TabPage_ControlLine.Controls.Add(Me.TextBox_Ext3_Desc_CH)
        Me.TabPage_ControlLine.Controls.Add(Me.TextBox_Ext2_Desc_CH)
        Me.TabPage_ControlLine.Controls.Add(Me.TextBox_Ext1_Desc_CH)
        Me.TabPage_ControlLine.Controls.Add(Me.TextBox_Ext5_Title_EN)
        Me.TabPage_ControlLine.Controls.Add(Me.TextBox_Ext4_Title_EN)
        Me.TabPage_ControlLine.Controls.Add(Me.TextBox_Ext3_Title_EN)
        Me.TabPage_ControlLine.Controls.Add(Me.TextBox_Ext2_Title_EN)
        Me.TabPage_ControlLine.Controls.Add(Me.TextBox_Ext1_Title_EN)
        Me.TabPage_ControlLine.Controls.Add(Me.TextBox_Ext5_Title_CH)
        Me.TabPage_ControlLine.Controls.Add(Me.TextBox_Ext4_Title_CH)
        Me.TabPage_ControlLine.Controls.Add(Me.TextBox_Ext3_Title_CH)
        Me.TabPage_ControlLine.Controls.Add(Me.TextBox_Ext2_Title_CH)
        Me.TabPage_ControlLine.Controls.Add(Me.TextBox_Ext1_Title_CH)
        Me.TabPage_ControlLine.Controls.Add(Me.TextBox_ControlLine_CH)
        Me.TabPage_ControlLine.Controls.Add(Me.TextBox_ControlWhite_CH)
        Me.TabPage_ControlLine.Controls.Add(Me.TextBox_ControlRed_EN)
        Me.TabPage_ControlLine.Controls.Add(Me.TextBox_ControlRed_CH)
        Me.TabPage_ControlLine.Controls.Add(Me.Label16)
        Me.TabPage_ControlLine.Controls.Add(Me.Label37)
        Me.TabPage_ControlLine.Controls.Add(Me.Label13)
        Me.TabPage_ControlLine.Controls.Add(Me.TextBox_ControlYellow_EN)
        Me.TabPage_ControlLine.Controls.Add(Me.Label18)
        Me.TabPage_ControlLine.Controls.Add(Me.Label17)
        Me.TabPage_ControlLine.Controls.Add(Me.TextBox_ControlYellow_CH)
        Me.TabPage_ControlLine.Controls.Add(Me.TextBox_ControlBlue_EN)
        Me.TabPage_ControlLine.Controls.Add(Me.Label14)
        Me.TabPage_ControlLine.Controls.Add(Me.TextBox_ControlLine_EN)
        Me.TabPage_ControlLine.Controls.Add(Me.TextBox_ControlWhite_EN)
        Me.TabPage_ControlLine.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_ControlLine.Name = "TabPage_ControlLine"
        Me.TabPage_ControlLine.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_ControlLine.Size = New System.Drawing.Size(885, 489)
        Me.TabPage_ControlLine.TabIndex = 2
        Me.TabPage_ControlLine.Text = "控制线缆规格"
        Me.TabPage_ControlLine.UseVisualStyleBackColor = True
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(463, 39)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(29, 12)
        Me.Label34.TabIndex = 1
        Me.Label34.Text = "英文"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(76, 39)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(29, 12)
        Me.Label33.TabIndex = 1
        Me.Label33.Text = "中文"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(616, 233)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(65, 12)
        Me.Label42.TabIndex = 1
        Me.Label42.Text = "列内容英文"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(367, 233)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(65, 12)
        Me.Label41.TabIndex = 1
        Me.Label41.Text = "列内容中文"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(213, 231)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(65, 12)
        Me.Label40.TabIndex = 1
        Me.Label40.Text = "列标题英文"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(59, 231)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(65, 12)
        Me.Label39.TabIndex = 1
        Me.Label39.Text = "列标题中文"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(19, 356)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(35, 12)
        Me.Label46.TabIndex = 1
        Me.Label46.Text = "扩展5"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(19, 329)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(35, 12)
        Me.Label45.TabIndex = 1
        Me.Label45.Text = "扩展4"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(19, 302)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(35, 12)
        Me.Label44.TabIndex = 1
        Me.Label44.Text = "扩展3"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(19, 275)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(35, 12)
        Me.Label43.TabIndex = 1
        Me.Label43.Text = "扩展2"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(19, 248)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(35, 12)
        Me.Label38.TabIndex = 1
        Me.Label38.Text = "扩展1"
        '
        'TextBox_Ext5_Desc_EN
        '
        Me.TextBox_Ext5_Desc_EN.Location = New System.Drawing.Point(616, 356)
        Me.TextBox_Ext5_Desc_EN.Name = "TextBox_Ext5_Desc_EN"
        Me.TextBox_Ext5_Desc_EN.Size = New System.Drawing.Size(241, 21)
        Me.TextBox_Ext5_Desc_EN.TabIndex = 12
        '
        'TextBox_Ext4_Desc_EN
        '
        Me.TextBox_Ext4_Desc_EN.Location = New System.Drawing.Point(616, 329)
        Me.TextBox_Ext4_Desc_EN.Name = "TextBox_Ext4_Desc_EN"
        Me.TextBox_Ext4_Desc_EN.Size = New System.Drawing.Size(241, 21)
        Me.TextBox_Ext4_Desc_EN.TabIndex = 12
        '
        'TextBox_Ext3_Desc_EN
        '
        Me.TextBox_Ext3_Desc_EN.Location = New System.Drawing.Point(616, 302)
        Me.TextBox_Ext3_Desc_EN.Name = "TextBox_Ext3_Desc_EN"
        Me.TextBox_Ext3_Desc_EN.Size = New System.Drawing.Size(241, 21)
        Me.TextBox_Ext3_Desc_EN.TabIndex = 12
        '
        'TextBox_Ext2_Desc_EN
        '
        Me.TextBox_Ext2_Desc_EN.Location = New System.Drawing.Point(616, 275)
        Me.TextBox_Ext2_Desc_EN.Name = "TextBox_Ext2_Desc_EN"
        Me.TextBox_Ext2_Desc_EN.Size = New System.Drawing.Size(241, 21)
        Me.TextBox_Ext2_Desc_EN.TabIndex = 12
        '
        'TextBox_Ext1_Desc_EN
        '
        Me.TextBox_Ext1_Desc_EN.Location = New System.Drawing.Point(616, 248)
        Me.TextBox_Ext1_Desc_EN.Name = "TextBox_Ext1_Desc_EN"
        Me.TextBox_Ext1_Desc_EN.Size = New System.Drawing.Size(241, 21)
        Me.TextBox_Ext1_Desc_EN.TabIndex = 12
        '
        'TextBox_Ext5_Desc_CH
        '
        Me.TextBox_Ext5_Desc_CH.Location = New System.Drawing.Point(369, 356)
        Me.TextBox_Ext5_Desc_CH.Name = "TextBox_Ext5_Desc_CH"
        Me.TextBox_Ext5_Desc_CH.Size = New System.Drawing.Size(241, 21)
        Me.TextBox_Ext5_Desc_CH.TabIndex = 12
        '
        'TextBox_Ext4_Desc_CH
        '
        Me.TextBox_Ext4_Desc_CH.Location = New System.Drawing.Point(369, 329)
        Me.TextBox_Ext4_Desc_CH.Name = "TextBox_Ext4_Desc_CH"
        Me.TextBox_Ext4_Desc_CH.Size = New System.Drawing.Size(241, 21)
        Me.TextBox_Ext4_Desc_CH.TabIndex = 12
        '
        'TextBox_Ext3_Desc_CH
        '
        Me.TextBox_Ext3_Desc_CH.Location = New System.Drawing.Point(369, 302)
        Me.TextBox_Ext3_Desc_CH.Name = "TextBox_Ext3_Desc_CH"
        Me.TextBox_Ext3_Desc_CH.Size = New System.Drawing.Size(241, 21)
        Me.TextBox_Ext3_Desc_CH.TabIndex = 12
        '
        'TextBox_Ext2_Desc_CH
        '
        Me.TextBox_Ext2_Desc_CH.Location = New System.Drawing.Point(369, 275)
        Me.TextBox_Ext2_Desc_CH.Name = "TextBox_Ext2_Desc_CH"
        Me.TextBox_Ext2_Desc_CH.Size = New System.Drawing.Size(241, 21)
        Me.TextBox_Ext2_Desc_CH.TabIndex = 12
        '
        'TextBox_Ext1_Desc_CH
        '
        Me.TextBox_Ext1_Desc_CH.Location = New System.Drawing.Point(369, 248)
        Me.TextBox_Ext1_Desc_CH.Name = "TextBox_Ext1_Desc_CH"
        Me.TextBox_Ext1_Desc_CH.Size = New System.Drawing.Size(241, 21)
        Me.TextBox_Ext1_Desc_CH.TabIndex = 12
        '
        'TextBox_Ext5_Title_EN
        '
        Me.TextBox_Ext5_Title_EN.Location = New System.Drawing.Point(215, 356)
        Me.TextBox_Ext5_Title_EN.Name = "TextBox_Ext5_Title_EN"
        Me.TextBox_Ext5_Title_EN.Size = New System.Drawing.Size(148, 21)
        Me.TextBox_Ext5_Title_EN.TabIndex = 12
        '
        'TextBox_Ext4_Title_EN
        '
        Me.TextBox_Ext4_Title_EN.Location = New System.Drawing.Point(215, 329)
        Me.TextBox_Ext4_Title_EN.Name = "TextBox_Ext4_Title_EN"
        Me.TextBox_Ext4_Title_EN.Size = New System.Drawing.Size(148, 21)
        Me.TextBox_Ext4_Title_EN.TabIndex = 12
        '
        'TextBox_Ext3_Title_EN
        '
        Me.TextBox_Ext3_Title_EN.Location = New System.Drawing.Point(215, 302)
        Me.TextBox_Ext3_Title_EN.Name = "TextBox_Ext3_Title_EN"
        Me.TextBox_Ext3_Title_EN.Size = New System.Drawing.Size(148, 21)
        Me.TextBox_Ext3_Title_EN.TabIndex = 12
        '
        'TextBox_Ext2_Title_EN
        '
        Me.TextBox_Ext2_Title_EN.Location = New System.Drawing.Point(215, 275)
        Me.TextBox_Ext2_Title_EN.Name = "TextBox_Ext2_Title_EN"
        Me.TextBox_Ext2_Title_EN.Size = New System.Drawing.Size(148, 21)
        Me.TextBox_Ext2_Title_EN.TabIndex = 12
        '
        'TextBox_Ext1_Title_EN
        '
        Me.TextBox_Ext1_Title_EN.Location = New System.Drawing.Point(215, 248)
        Me.TextBox_Ext1_Title_EN.Name = "TextBox_Ext1_Title_EN"
        Me.TextBox_Ext1_Title_EN.Size = New System.Drawing.Size(148, 21)
        Me.TextBox_Ext1_Title_EN.TabIndex = 12
        '
        'TextBox_Ext5_Title_CH
        '
        Me.TextBox_Ext5_Title_CH.Location = New System.Drawing.Point(61, 356)
        Me.TextBox_Ext5_Title_CH.Name = "TextBox_Ext5_Title_CH"
        Me.TextBox_Ext5_Title_CH.Size = New System.Drawing.Size(148, 21)
        Me.TextBox_Ext5_Title_CH.TabIndex = 12
        '
        'TextBox_Ext4_Title_CH
        '
        Me.TextBox_Ext4_Title_CH.Location = New System.Drawing.Point(61, 329)
        Me.TextBox_Ext4_Title_CH.Name = "TextBox_Ext4_Title_CH"
        Me.TextBox_Ext4_Title_CH.Size = New System.Drawing.Size(148, 21)
        Me.TextBox_Ext4_Title_CH.TabIndex = 12
        '
        'TextBox_Ext3_Title_CH
        '
        Me.TextBox_Ext3_Title_CH.Location = New System.Drawing.Point(61, 302)
        Me.TextBox_Ext3_Title_CH.Name = "TextBox_Ext3_Title_CH"
        Me.TextBox_Ext3_Title_CH.Size = New System.Drawing.Size(148, 21)
        Me.TextBox_Ext3_Title_CH.TabIndex = 12
        '
        'TextBox_Ext2_Title_CH
        '
        Me.TextBox_Ext2_Title_CH.Location = New System.Drawing.Point(61, 275)
        Me.TextBox_Ext2_Title_CH.Name = "TextBox_Ext2_Title_CH"
        Me.TextBox_Ext2_Title_CH.Size = New System.Drawing.Size(148, 21)
        Me.TextBox_Ext2_Title_CH.TabIndex = 12
        '
        'TextBox_Ext1_Title_CH
        '
        Me.TextBox_Ext1_Title_CH.Location = New System.Drawing.Point(61, 248)
        Me.TextBox_Ext1_Title_CH.Name = "TextBox_Ext1_Title_CH"
        Me.TextBox_Ext1_Title_CH.Size = New System.Drawing.Size(148, 21)
        Me.TextBox_Ext1_Title_CH.TabIndex = 12
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.ForeColor = System.Drawing.Color.Fuchsia
        Me.Label37.Location = New System.Drawing.Point(19, 210)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(185, 12)
        Me.Label37.TabIndex = 1
        Me.Label37.Text = "扩展列(如果不需要，请不要填写)"
        '
        'TabPage_PowerLine
        '
        Me.TabPage_PowerLine.Controls.Add(Me.Label21)
        Me.TabPage_PowerLine.Controls.Add(Me.Label35)
        Me.TabPage_PowerLine.Controls.Add(Me.Label36)
        Me.TabPage_PowerLine.Controls.Add(Me.TextBox_SupplyBlue_CH)
        Me.TabPage_PowerLine.Controls.Add(Me.Label19)
        Me.TabPage_PowerLine.Controls.Add(Me.Label20)
        Me.TabPage_PowerLine.Controls.Add(Me.TextBox_SupplyBlack_CH)
        Me.TabPage_PowerLine.Controls.Add(Me.TextBox_SupplyLine_EN)
        Me.TabPage_PowerLine.Controls.Add(Me.Label24)
        Me.TabPage_PowerLine.Controls.Add(Me.TextBox_SupplyLine_CH)
        Me.TabPage_PowerLine.Controls.Add(Me.TextBox_SupplyYGreen_EN)
        Me.TabPage_PowerLine.Controls.Add(Me.Label23)
        Me.TabPage_PowerLine.Controls.Add(Me.TextBox_SupplyYGreen_CH)
        Me.TabPage_PowerLine.Controls.Add(Me.TextBox_SupplyBrown_CH)
        Me.TabPage_PowerLine.Controls.Add(Me.Label22)
        Me.TabPage_PowerLine.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_PowerLine.Name = "TabPage_PowerLine"
        Me.TabPage_PowerLine.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_PowerLine.Size = New System.Drawing.Size(885, 489)
        Me.TabPage_PowerLine.TabIndex = 3
        Me.TabPage_PowerLine.Text = "电源线缆规格"
        Me.TabPage_PowerLine.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(459, 44)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(29, 12)
        Me.Label21.TabIndex = 34
        Me.Label21.Text = "英文"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(67, 44)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(29, 12)
        Me.Label35.TabIndex = 33
        Me.Label35.Text = "中文"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.ForeColor = System.Drawing.Color.Fuchsia
        Me.Label36.Location = New System.Drawing.Point(6, 13)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(149, 12)
        Me.Label36.TabIndex = 32
        Me.Label36.Text = "控制线缆规格以及颜色标识"
        '
        'TabPage_Legend
        '
        Me.TabPage_Legend.Controls.Add(Me.Label28)
        Me.TabPage_Legend.Controls.Add(Me.Label25)
        Me.TabPage_Legend.Controls.Add(Me.Label27)
        Me.TabPage_Legend.Controls.Add(Me.Label8)
        Me.TabPage_Legend.Controls.Add(Me.Label26)
        Me.TabPage_Legend.Controls.Add(Me.Label7)
        Me.TabPage_Legend.Controls.Add(Me.TextBox_Ratio)
        Me.TabPage_Legend.Controls.Add(Me.TextBox_Count)
        Me.TabPage_Legend.Controls.Add(Me.TextBox_MaterialNo)
        Me.TabPage_Legend.Controls.Add(Me.TextBox_Mass)
        Me.TabPage_Legend.Controls.Add(Me.TextBox_FigureNo)
        Me.TabPage_Legend.Controls.Add(Me.TextBox_Edition)
        Me.TabPage_Legend.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Legend.Name = "TabPage_Legend"
        Me.TabPage_Legend.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Legend.Size = New System.Drawing.Size(885, 489)
        Me.TabPage_Legend.TabIndex = 4
        Me.TabPage_Legend.Text = "图框信息"
        Me.TabPage_Legend.UseVisualStyleBackColor = True
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(383, 45)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(29, 12)
        Me.Label28.TabIndex = 8
        Me.Label28.Text = "比例"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(367, 18)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(53, 12)
        Me.Label25.TabIndex = 10
        Me.Label25.Text = "物料编号"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(179, 45)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(29, 12)
        Me.Label27.TabIndex = 9
        Me.Label27.Text = "数量"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(179, 18)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(29, 12)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "图号"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(24, 45)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(29, 12)
        Me.Label26.TabIndex = 13
        Me.Label26.Text = "重量"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 18)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(41, 12)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "版本号"
        '
        'TextBox_Ratio
        '
        Me.TextBox_Ratio.Location = New System.Drawing.Point(425, 40)
        Me.TextBox_Ratio.Name = "TextBox_Ratio"
        Me.TextBox_Ratio.Size = New System.Drawing.Size(144, 21)
        Me.TextBox_Ratio.TabIndex = 4
        '
        'TextBox_Count
        '
        Me.TextBox_Count.Location = New System.Drawing.Point(214, 40)
        Me.TextBox_Count.Name = "TextBox_Count"
        Me.TextBox_Count.Size = New System.Drawing.Size(144, 21)
        Me.TextBox_Count.TabIndex = 3
        '
        'TextBox_MaterialNo
        '
        Me.TextBox_MaterialNo.Location = New System.Drawing.Point(425, 13)
        Me.TextBox_MaterialNo.Name = "TextBox_MaterialNo"
        Me.TextBox_MaterialNo.Size = New System.Drawing.Size(144, 21)
        Me.TextBox_MaterialNo.TabIndex = 2
        '
        'TextBox_Mass
        '
        Me.TextBox_Mass.Location = New System.Drawing.Point(59, 40)
        Me.TextBox_Mass.Name = "TextBox_Mass"
        Me.TextBox_Mass.Size = New System.Drawing.Size(99, 21)
        Me.TextBox_Mass.TabIndex = 5
        '
        'TextBox_FigureNo
        '
        Me.TextBox_FigureNo.Location = New System.Drawing.Point(214, 13)
        Me.TextBox_FigureNo.Name = "TextBox_FigureNo"
        Me.TextBox_FigureNo.Size = New System.Drawing.Size(144, 21)
        Me.TextBox_FigureNo.TabIndex = 7
        '
        'TextBox_Edition
        '
        Me.TextBox_Edition.Location = New System.Drawing.Point(59, 13)
        Me.TextBox_Edition.Name = "TextBox_Edition"
        Me.TextBox_Edition.Size = New System.Drawing.Size(99, 21)
        Me.TextBox_Edition.TabIndex = 6
        '
        'Dialog_ECSpecforPack
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(917, 571)
        Me.Controls.Add(Me.TabControl_Set)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Dialog_ECSpecforPack"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "EC装箱用规格书内容确认"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TabControl_Set.ResumeLayout(False)
        Me.TabPage_TechData.ResumeLayout(False)
        Me.TabPage_TechData.PerformLayout()
        CType(Me.PictureBox_NamePlate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage_Material.ResumeLayout(False)
        Me.TabPage_Material.PerformLayout()
        Me.TabPage_ControlLine.ResumeLayout(False)
        Me.TabPage_ControlLine.PerformLayout()
        Me.TabPage_PowerLine.ResumeLayout(False)
        Me.TabPage_PowerLine.PerformLayout()
        Me.TabPage_Legend.ResumeLayout(False)
        Me.TabPage_Legend.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TextBox_ControlBox_CH As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TextBox_ControlBox_EN As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TextBox_MotorType_CH As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TextBox_MotorType_EN As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TextBox_ControlLine_CH As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TextBox_ControlBlue_CH As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TextBox_ControlYellow_CH As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TextBox_ControlRed_CH As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents TextBox_ControlLine_EN As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_ControlWhite_EN As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents TextBox_SpeedSet_CH As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_SpeedFeed_CH As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_SpeedFeed_EN As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_ControlWhite_CH As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_SupplyLine_EN As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_SupplyLine_CH As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_SupplyYGreen_EN As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_SupplyYGreen_CH As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_SupplyBrown_CH As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_SupplyBlue_CH As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_SupplyBlack_CH As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_ControlRed_EN As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_ControlYellow_EN As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_ControlBlue_EN As System.Windows.Forms.TextBox
    Friend WithEvents TabControl_Set As System.Windows.Forms.TabControl
    Friend WithEvents TabPage_TechData As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox_SupplyVoltage As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_MaxSpeed As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TextBox_MaxPower As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_MaxCurrent As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TabPage_Material As System.Windows.Forms.TabPage
    Friend WithEvents TabPage_ControlLine As System.Windows.Forms.TabPage
    Friend WithEvents TabPage_PowerLine As System.Windows.Forms.TabPage
    Friend WithEvents TextBox_Nspeed As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Nvoltage As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Ncurrent As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Npower As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox_NamePlate As System.Windows.Forms.PictureBox
    Friend WithEvents Button_ImportNamePlate As System.Windows.Forms.Button
    Friend WithEvents TextBox_NamePlate As System.Windows.Forms.TextBox
    Friend WithEvents TabPage_Legend As System.Windows.Forms.TabPage
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Ratio As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Count As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_MaterialNo As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Mass As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_FigureNo As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Edition As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Ext5_Desc_EN As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Ext4_Desc_EN As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Ext3_Desc_EN As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Ext2_Desc_EN As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Ext1_Desc_EN As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Ext5_Desc_CH As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Ext4_Desc_CH As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Ext3_Desc_CH As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Ext2_Desc_CH As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Ext1_Desc_CH As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Ext5_Title_EN As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Ext4_Title_EN As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Ext3_Title_EN As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Ext2_Title_EN As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Ext1_Title_EN As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Ext5_Title_CH As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Ext4_Title_CH As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Ext3_Title_CH As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Ext2_Title_CH As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Ext1_Title_CH As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label

End Class
