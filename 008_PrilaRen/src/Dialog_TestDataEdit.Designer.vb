<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dialog_TestDataEdit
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
        Me.TextBox_PressureDif = New System.Windows.Forms.TextBox()
        Me.TextBox_TotalPressure = New System.Windows.Forms.TextBox()
        Me.TextBox_NozzleSize = New System.Windows.Forms.TextBox()
        Me.TextBox_StPressure = New System.Windows.Forms.TextBox()
        Me.TextBox_DnPressure = New System.Windows.Forms.TextBox()
        Me.TextBox_Speed = New System.Windows.Forms.TextBox()
        Me.TextBox_Voltage = New System.Windows.Forms.TextBox()
        Me.TextBox_Frequency = New System.Windows.Forms.TextBox()
        Me.TextBox_Power = New System.Windows.Forms.TextBox()
        Me.TextBox_Airflow = New System.Windows.Forms.TextBox()
        Me.TextBox_Current = New System.Windows.Forms.TextBox()
        Me.TextBox_DataID = New System.Windows.Forms.TextBox()
        Me.Label_Power = New System.Windows.Forms.Label()
        Me.Label_PressureDif = New System.Windows.Forms.Label()
        Me.Label_TotalPressure = New System.Windows.Forms.Label()
        Me.Label_Nozzle = New System.Windows.Forms.Label()
        Me.Label_Frequency = New System.Windows.Forms.Label()
        Me.Label_DnPressure = New System.Windows.Forms.Label()
        Me.Label_Speed = New System.Windows.Forms.Label()
        Me.Label_StPressure = New System.Windows.Forms.Label()
        Me.Label_Airflow = New System.Windows.Forms.Label()
        Me.Label_Voltage = New System.Windows.Forms.Label()
        Me.Label_Current = New System.Windows.Forms.Label()
        Me.Label_DataID = New System.Windows.Forms.Label()
        Me.GroupBox_Inlet = New System.Windows.Forms.GroupBox()
        Me.TextBox_LpA_In = New System.Windows.Forms.TextBox()
        Me.TextBox_Lp8000_In = New System.Windows.Forms.TextBox()
        Me.TextBox_Lp4000_In = New System.Windows.Forms.TextBox()
        Me.TextBox_Lp2000_In = New System.Windows.Forms.TextBox()
        Me.TextBox_Lp1000_In = New System.Windows.Forms.TextBox()
        Me.TextBox_Lp500_In = New System.Windows.Forms.TextBox()
        Me.TextBox_Lp250_In = New System.Windows.Forms.TextBox()
        Me.TextBox_Lp125_In = New System.Windows.Forms.TextBox()
        Me.TextBox_Lp63_In = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TextBox_AuxFan = New System.Windows.Forms.TextBox()
        Me.GroupBox_Outlet = New System.Windows.Forms.GroupBox()
        Me.TextBox_LpA_Out = New System.Windows.Forms.TextBox()
        Me.TextBox_Lp8000_Out = New System.Windows.Forms.TextBox()
        Me.TextBox_Lp4000_Out = New System.Windows.Forms.TextBox()
        Me.TextBox_Lp2000_Out = New System.Windows.Forms.TextBox()
        Me.TextBox_Lp1000_Out = New System.Windows.Forms.TextBox()
        Me.TextBox_Lp500_Out = New System.Windows.Forms.TextBox()
        Me.TextBox_Lp250_Out = New System.Windows.Forms.TextBox()
        Me.TextBox_Lp125_Out = New System.Windows.Forms.TextBox()
        Me.TextBox_Lp63_Out = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox_Inlet.SuspendLayout()
        Me.GroupBox_Outlet.SuspendLayout()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(515, 352)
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
        'TextBox_PressureDif
        '
        Me.TextBox_PressureDif.Location = New System.Drawing.Point(342, 127)
        Me.TextBox_PressureDif.MaxLength = 10
        Me.TextBox_PressureDif.Name = "TextBox_PressureDif"
        Me.TextBox_PressureDif.Size = New System.Drawing.Size(89, 21)
        Me.TextBox_PressureDif.TabIndex = 10
        '
        'TextBox_TotalPressure
        '
        Me.TextBox_TotalPressure.Location = New System.Drawing.Point(232, 127)
        Me.TextBox_TotalPressure.MaxLength = 10
        Me.TextBox_TotalPressure.Name = "TextBox_TotalPressure"
        Me.TextBox_TotalPressure.Size = New System.Drawing.Size(89, 21)
        Me.TextBox_TotalPressure.TabIndex = 9
        '
        'TextBox_NozzleSize
        '
        Me.TextBox_NozzleSize.Location = New System.Drawing.Point(452, 128)
        Me.TextBox_NozzleSize.MaxLength = 20
        Me.TextBox_NozzleSize.Name = "TextBox_NozzleSize"
        Me.TextBox_NozzleSize.Size = New System.Drawing.Size(89, 21)
        Me.TextBox_NozzleSize.TabIndex = 11
        '
        'TextBox_StPressure
        '
        Me.TextBox_StPressure.Location = New System.Drawing.Point(12, 127)
        Me.TextBox_StPressure.MaxLength = 10
        Me.TextBox_StPressure.Name = "TextBox_StPressure"
        Me.TextBox_StPressure.Size = New System.Drawing.Size(89, 21)
        Me.TextBox_StPressure.TabIndex = 7
        '
        'TextBox_DnPressure
        '
        Me.TextBox_DnPressure.Location = New System.Drawing.Point(122, 127)
        Me.TextBox_DnPressure.MaxLength = 10
        Me.TextBox_DnPressure.Name = "TextBox_DnPressure"
        Me.TextBox_DnPressure.Size = New System.Drawing.Size(89, 21)
        Me.TextBox_DnPressure.TabIndex = 8
        '
        'TextBox_Speed
        '
        Me.TextBox_Speed.Location = New System.Drawing.Point(452, 75)
        Me.TextBox_Speed.MaxLength = 10
        Me.TextBox_Speed.Name = "TextBox_Speed"
        Me.TextBox_Speed.Size = New System.Drawing.Size(89, 21)
        Me.TextBox_Speed.TabIndex = 5
        '
        'TextBox_Voltage
        '
        Me.TextBox_Voltage.Location = New System.Drawing.Point(12, 75)
        Me.TextBox_Voltage.MaxLength = 10
        Me.TextBox_Voltage.Name = "TextBox_Voltage"
        Me.TextBox_Voltage.Size = New System.Drawing.Size(89, 21)
        Me.TextBox_Voltage.TabIndex = 1
        '
        'TextBox_Frequency
        '
        Me.TextBox_Frequency.Location = New System.Drawing.Point(122, 75)
        Me.TextBox_Frequency.MaxLength = 10
        Me.TextBox_Frequency.Name = "TextBox_Frequency"
        Me.TextBox_Frequency.Size = New System.Drawing.Size(89, 21)
        Me.TextBox_Frequency.TabIndex = 2
        '
        'TextBox_Power
        '
        Me.TextBox_Power.Location = New System.Drawing.Point(342, 75)
        Me.TextBox_Power.MaxLength = 10
        Me.TextBox_Power.Name = "TextBox_Power"
        Me.TextBox_Power.Size = New System.Drawing.Size(89, 21)
        Me.TextBox_Power.TabIndex = 4
        '
        'TextBox_Airflow
        '
        Me.TextBox_Airflow.Location = New System.Drawing.Point(567, 75)
        Me.TextBox_Airflow.MaxLength = 10
        Me.TextBox_Airflow.Name = "TextBox_Airflow"
        Me.TextBox_Airflow.Size = New System.Drawing.Size(89, 21)
        Me.TextBox_Airflow.TabIndex = 6
        '
        'TextBox_Current
        '
        Me.TextBox_Current.Location = New System.Drawing.Point(232, 75)
        Me.TextBox_Current.MaxLength = 10
        Me.TextBox_Current.Name = "TextBox_Current"
        Me.TextBox_Current.Size = New System.Drawing.Size(89, 21)
        Me.TextBox_Current.TabIndex = 3
        '
        'TextBox_DataID
        '
        Me.TextBox_DataID.Location = New System.Drawing.Point(14, 26)
        Me.TextBox_DataID.MaxLength = 10
        Me.TextBox_DataID.Name = "TextBox_DataID"
        Me.TextBox_DataID.ReadOnly = True
        Me.TextBox_DataID.Size = New System.Drawing.Size(197, 21)
        Me.TextBox_DataID.TabIndex = 0
        '
        'Label_Power
        '
        Me.Label_Power.AutoSize = True
        Me.Label_Power.Location = New System.Drawing.Point(346, 60)
        Me.Label_Power.Name = "Label_Power"
        Me.Label_Power.Size = New System.Drawing.Size(59, 12)
        Me.Label_Power.TabIndex = 67
        Me.Label_Power.Text = "功率(W)："
        '
        'Label_PressureDif
        '
        Me.Label_PressureDif.AutoSize = True
        Me.Label_PressureDif.Location = New System.Drawing.Point(346, 112)
        Me.Label_PressureDif.Name = "Label_PressureDif"
        Me.Label_PressureDif.Size = New System.Drawing.Size(65, 12)
        Me.Label_PressureDif.TabIndex = 68
        Me.Label_PressureDif.Text = "压差(Pa)："
        '
        'Label_TotalPressure
        '
        Me.Label_TotalPressure.AutoSize = True
        Me.Label_TotalPressure.Location = New System.Drawing.Point(236, 112)
        Me.Label_TotalPressure.Name = "Label_TotalPressure"
        Me.Label_TotalPressure.Size = New System.Drawing.Size(65, 12)
        Me.Label_TotalPressure.TabIndex = 72
        Me.Label_TotalPressure.Text = "全压(Pa)："
        '
        'Label_Nozzle
        '
        Me.Label_Nozzle.AutoSize = True
        Me.Label_Nozzle.Location = New System.Drawing.Point(455, 112)
        Me.Label_Nozzle.Name = "Label_Nozzle"
        Me.Label_Nozzle.Size = New System.Drawing.Size(89, 12)
        Me.Label_Nozzle.TabIndex = 73
        Me.Label_Nozzle.Text = "喷嘴组合(mm)："
        '
        'Label_Frequency
        '
        Me.Label_Frequency.AutoSize = True
        Me.Label_Frequency.Location = New System.Drawing.Point(126, 60)
        Me.Label_Frequency.Name = "Label_Frequency"
        Me.Label_Frequency.Size = New System.Drawing.Size(65, 12)
        Me.Label_Frequency.TabIndex = 71
        Me.Label_Frequency.Text = "工频(Hz)："
        '
        'Label_DnPressure
        '
        Me.Label_DnPressure.AutoSize = True
        Me.Label_DnPressure.Location = New System.Drawing.Point(126, 112)
        Me.Label_DnPressure.Name = "Label_DnPressure"
        Me.Label_DnPressure.Size = New System.Drawing.Size(65, 12)
        Me.Label_DnPressure.TabIndex = 62
        Me.Label_DnPressure.Text = "动压(Pa)："
        '
        'Label_Speed
        '
        Me.Label_Speed.AutoSize = True
        Me.Label_Speed.Location = New System.Drawing.Point(455, 60)
        Me.Label_Speed.Name = "Label_Speed"
        Me.Label_Speed.Size = New System.Drawing.Size(83, 12)
        Me.Label_Speed.TabIndex = 61
        Me.Label_Speed.Text = "转速(r/min)："
        '
        'Label_StPressure
        '
        Me.Label_StPressure.AutoSize = True
        Me.Label_StPressure.Location = New System.Drawing.Point(12, 112)
        Me.Label_StPressure.Name = "Label_StPressure"
        Me.Label_StPressure.Size = New System.Drawing.Size(65, 12)
        Me.Label_StPressure.TabIndex = 59
        Me.Label_StPressure.Text = "静压(Pa)："
        '
        'Label_Airflow
        '
        Me.Label_Airflow.AutoSize = True
        Me.Label_Airflow.Location = New System.Drawing.Point(567, 60)
        Me.Label_Airflow.Name = "Label_Airflow"
        Me.Label_Airflow.Size = New System.Drawing.Size(77, 12)
        Me.Label_Airflow.TabIndex = 60
        Me.Label_Airflow.Text = "风量(m³/h)："
        '
        'Label_Voltage
        '
        Me.Label_Voltage.AutoSize = True
        Me.Label_Voltage.Location = New System.Drawing.Point(12, 60)
        Me.Label_Voltage.Name = "Label_Voltage"
        Me.Label_Voltage.Size = New System.Drawing.Size(59, 12)
        Me.Label_Voltage.TabIndex = 63
        Me.Label_Voltage.Text = "电压(V)："
        '
        'Label_Current
        '
        Me.Label_Current.AutoSize = True
        Me.Label_Current.Location = New System.Drawing.Point(236, 60)
        Me.Label_Current.Name = "Label_Current"
        Me.Label_Current.Size = New System.Drawing.Size(59, 12)
        Me.Label_Current.TabIndex = 64
        Me.Label_Current.Text = "电流(A)："
        '
        'Label_DataID
        '
        Me.Label_DataID.AutoSize = True
        Me.Label_DataID.Location = New System.Drawing.Point(12, 11)
        Me.Label_DataID.Name = "Label_DataID"
        Me.Label_DataID.Size = New System.Drawing.Size(53, 12)
        Me.Label_DataID.TabIndex = 70
        Me.Label_DataID.Text = "数据ID："
        '
        'GroupBox_Inlet
        '
        Me.GroupBox_Inlet.Controls.Add(Me.TextBox_LpA_In)
        Me.GroupBox_Inlet.Controls.Add(Me.TextBox_Lp8000_In)
        Me.GroupBox_Inlet.Controls.Add(Me.TextBox_Lp4000_In)
        Me.GroupBox_Inlet.Controls.Add(Me.TextBox_Lp2000_In)
        Me.GroupBox_Inlet.Controls.Add(Me.TextBox_Lp1000_In)
        Me.GroupBox_Inlet.Controls.Add(Me.TextBox_Lp500_In)
        Me.GroupBox_Inlet.Controls.Add(Me.TextBox_Lp250_In)
        Me.GroupBox_Inlet.Controls.Add(Me.TextBox_Lp125_In)
        Me.GroupBox_Inlet.Controls.Add(Me.TextBox_Lp63_In)
        Me.GroupBox_Inlet.Controls.Add(Me.Label9)
        Me.GroupBox_Inlet.Controls.Add(Me.Label8)
        Me.GroupBox_Inlet.Controls.Add(Me.Label7)
        Me.GroupBox_Inlet.Controls.Add(Me.Label6)
        Me.GroupBox_Inlet.Controls.Add(Me.Label5)
        Me.GroupBox_Inlet.Controls.Add(Me.Label4)
        Me.GroupBox_Inlet.Controls.Add(Me.Label3)
        Me.GroupBox_Inlet.Controls.Add(Me.Label2)
        Me.GroupBox_Inlet.Controls.Add(Me.Label1)
        Me.GroupBox_Inlet.Location = New System.Drawing.Point(9, 158)
        Me.GroupBox_Inlet.Name = "GroupBox_Inlet"
        Me.GroupBox_Inlet.Size = New System.Drawing.Size(647, 87)
        Me.GroupBox_Inlet.TabIndex = 13
        Me.GroupBox_Inlet.TabStop = False
        Me.GroupBox_Inlet.Text = "进风侧噪声声压级频谱（dB）"
        '
        'TextBox_LpA_In
        '
        Me.TextBox_LpA_In.Location = New System.Drawing.Point(568, 43)
        Me.TextBox_LpA_In.Name = "TextBox_LpA_In"
        Me.TextBox_LpA_In.Size = New System.Drawing.Size(45, 21)
        Me.TextBox_LpA_In.TabIndex = 8
        Me.TextBox_LpA_In.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_Lp8000_In
        '
        Me.TextBox_Lp8000_In.Location = New System.Drawing.Point(499, 43)
        Me.TextBox_Lp8000_In.Name = "TextBox_Lp8000_In"
        Me.TextBox_Lp8000_In.Size = New System.Drawing.Size(45, 21)
        Me.TextBox_Lp8000_In.TabIndex = 7
        Me.TextBox_Lp8000_In.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_Lp4000_In
        '
        Me.TextBox_Lp4000_In.Location = New System.Drawing.Point(430, 43)
        Me.TextBox_Lp4000_In.Name = "TextBox_Lp4000_In"
        Me.TextBox_Lp4000_In.Size = New System.Drawing.Size(45, 21)
        Me.TextBox_Lp4000_In.TabIndex = 6
        Me.TextBox_Lp4000_In.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_Lp2000_In
        '
        Me.TextBox_Lp2000_In.Location = New System.Drawing.Point(361, 43)
        Me.TextBox_Lp2000_In.Name = "TextBox_Lp2000_In"
        Me.TextBox_Lp2000_In.Size = New System.Drawing.Size(45, 21)
        Me.TextBox_Lp2000_In.TabIndex = 5
        Me.TextBox_Lp2000_In.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_Lp1000_In
        '
        Me.TextBox_Lp1000_In.Location = New System.Drawing.Point(292, 43)
        Me.TextBox_Lp1000_In.Name = "TextBox_Lp1000_In"
        Me.TextBox_Lp1000_In.Size = New System.Drawing.Size(45, 21)
        Me.TextBox_Lp1000_In.TabIndex = 4
        Me.TextBox_Lp1000_In.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_Lp500_In
        '
        Me.TextBox_Lp500_In.Location = New System.Drawing.Point(223, 43)
        Me.TextBox_Lp500_In.Name = "TextBox_Lp500_In"
        Me.TextBox_Lp500_In.Size = New System.Drawing.Size(45, 21)
        Me.TextBox_Lp500_In.TabIndex = 3
        Me.TextBox_Lp500_In.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_Lp250_In
        '
        Me.TextBox_Lp250_In.Location = New System.Drawing.Point(154, 43)
        Me.TextBox_Lp250_In.Name = "TextBox_Lp250_In"
        Me.TextBox_Lp250_In.Size = New System.Drawing.Size(45, 21)
        Me.TextBox_Lp250_In.TabIndex = 2
        Me.TextBox_Lp250_In.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_Lp125_In
        '
        Me.TextBox_Lp125_In.Location = New System.Drawing.Point(85, 43)
        Me.TextBox_Lp125_In.Name = "TextBox_Lp125_In"
        Me.TextBox_Lp125_In.Size = New System.Drawing.Size(45, 21)
        Me.TextBox_Lp125_In.TabIndex = 1
        Me.TextBox_Lp125_In.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_Lp63_In
        '
        Me.TextBox_Lp63_In.Location = New System.Drawing.Point(16, 43)
        Me.TextBox_Lp63_In.Name = "TextBox_Lp63_In"
        Me.TextBox_Lp63_In.Size = New System.Drawing.Size(45, 21)
        Me.TextBox_Lp63_In.TabIndex = 0
        Me.TextBox_Lp63_In.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(579, 28)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(23, 12)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "LpA"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(500, 28)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(41, 12)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "8000Hz"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(431, 28)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(41, 12)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "4000Hz"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(362, 28)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(41, 12)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "2000Hz"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(296, 28)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 12)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "1000Hz"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(230, 28)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 12)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "500Hz"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(159, 28)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(35, 12)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "250Hz"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(89, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 12)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "125Hz"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(24, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "63Hz"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(567, 112)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(65, 12)
        Me.Label10.TabIndex = 73
        Me.Label10.Text = "辅助风机："
        '
        'TextBox_AuxFan
        '
        Me.TextBox_AuxFan.Location = New System.Drawing.Point(567, 128)
        Me.TextBox_AuxFan.MaxLength = 20
        Me.TextBox_AuxFan.Name = "TextBox_AuxFan"
        Me.TextBox_AuxFan.Size = New System.Drawing.Size(89, 21)
        Me.TextBox_AuxFan.TabIndex = 12
        '
        'GroupBox_Outlet
        '
        Me.GroupBox_Outlet.Controls.Add(Me.TextBox_LpA_Out)
        Me.GroupBox_Outlet.Controls.Add(Me.TextBox_Lp8000_Out)
        Me.GroupBox_Outlet.Controls.Add(Me.TextBox_Lp4000_Out)
        Me.GroupBox_Outlet.Controls.Add(Me.TextBox_Lp2000_Out)
        Me.GroupBox_Outlet.Controls.Add(Me.TextBox_Lp1000_Out)
        Me.GroupBox_Outlet.Controls.Add(Me.TextBox_Lp500_Out)
        Me.GroupBox_Outlet.Controls.Add(Me.TextBox_Lp250_Out)
        Me.GroupBox_Outlet.Controls.Add(Me.TextBox_Lp125_Out)
        Me.GroupBox_Outlet.Controls.Add(Me.TextBox_Lp63_Out)
        Me.GroupBox_Outlet.Controls.Add(Me.Label11)
        Me.GroupBox_Outlet.Controls.Add(Me.Label12)
        Me.GroupBox_Outlet.Controls.Add(Me.Label13)
        Me.GroupBox_Outlet.Controls.Add(Me.Label14)
        Me.GroupBox_Outlet.Controls.Add(Me.Label15)
        Me.GroupBox_Outlet.Controls.Add(Me.Label16)
        Me.GroupBox_Outlet.Controls.Add(Me.Label17)
        Me.GroupBox_Outlet.Controls.Add(Me.Label18)
        Me.GroupBox_Outlet.Controls.Add(Me.Label19)
        Me.GroupBox_Outlet.Location = New System.Drawing.Point(9, 251)
        Me.GroupBox_Outlet.Name = "GroupBox_Outlet"
        Me.GroupBox_Outlet.Size = New System.Drawing.Size(647, 87)
        Me.GroupBox_Outlet.TabIndex = 75
        Me.GroupBox_Outlet.TabStop = False
        Me.GroupBox_Outlet.Text = "出风侧噪声声压级频谱（dB）"
        '
        'TextBox_LpA_Out
        '
        Me.TextBox_LpA_Out.Location = New System.Drawing.Point(568, 43)
        Me.TextBox_LpA_Out.Name = "TextBox_LpA_Out"
        Me.TextBox_LpA_Out.Size = New System.Drawing.Size(45, 21)
        Me.TextBox_LpA_Out.TabIndex = 8
        Me.TextBox_LpA_Out.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_Lp8000_Out
        '
        Me.TextBox_Lp8000_Out.Location = New System.Drawing.Point(499, 43)
        Me.TextBox_Lp8000_Out.Name = "TextBox_Lp8000_Out"
        Me.TextBox_Lp8000_Out.Size = New System.Drawing.Size(45, 21)
        Me.TextBox_Lp8000_Out.TabIndex = 7
        Me.TextBox_Lp8000_Out.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_Lp4000_Out
        '
        Me.TextBox_Lp4000_Out.Location = New System.Drawing.Point(430, 43)
        Me.TextBox_Lp4000_Out.Name = "TextBox_Lp4000_Out"
        Me.TextBox_Lp4000_Out.Size = New System.Drawing.Size(45, 21)
        Me.TextBox_Lp4000_Out.TabIndex = 6
        Me.TextBox_Lp4000_Out.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_Lp2000_Out
        '
        Me.TextBox_Lp2000_Out.Location = New System.Drawing.Point(361, 43)
        Me.TextBox_Lp2000_Out.Name = "TextBox_Lp2000_Out"
        Me.TextBox_Lp2000_Out.Size = New System.Drawing.Size(45, 21)
        Me.TextBox_Lp2000_Out.TabIndex = 5
        Me.TextBox_Lp2000_Out.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_Lp1000_Out
        '
        Me.TextBox_Lp1000_Out.Location = New System.Drawing.Point(292, 43)
        Me.TextBox_Lp1000_Out.Name = "TextBox_Lp1000_Out"
        Me.TextBox_Lp1000_Out.Size = New System.Drawing.Size(45, 21)
        Me.TextBox_Lp1000_Out.TabIndex = 4
        Me.TextBox_Lp1000_Out.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_Lp500_Out
        '
        Me.TextBox_Lp500_Out.Location = New System.Drawing.Point(223, 43)
        Me.TextBox_Lp500_Out.Name = "TextBox_Lp500_Out"
        Me.TextBox_Lp500_Out.Size = New System.Drawing.Size(45, 21)
        Me.TextBox_Lp500_Out.TabIndex = 3
        Me.TextBox_Lp500_Out.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_Lp250_Out
        '
        Me.TextBox_Lp250_Out.Location = New System.Drawing.Point(154, 43)
        Me.TextBox_Lp250_Out.Name = "TextBox_Lp250_Out"
        Me.TextBox_Lp250_Out.Size = New System.Drawing.Size(45, 21)
        Me.TextBox_Lp250_Out.TabIndex = 2
        Me.TextBox_Lp250_Out.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_Lp125_Out
        '
        Me.TextBox_Lp125_Out.Location = New System.Drawing.Point(85, 43)
        Me.TextBox_Lp125_Out.Name = "TextBox_Lp125_Out"
        Me.TextBox_Lp125_Out.Size = New System.Drawing.Size(45, 21)
        Me.TextBox_Lp125_Out.TabIndex = 1
        Me.TextBox_Lp125_Out.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_Lp63_Out
        '
        Me.TextBox_Lp63_Out.Location = New System.Drawing.Point(16, 43)
        Me.TextBox_Lp63_Out.Name = "TextBox_Lp63_Out"
        Me.TextBox_Lp63_Out.Size = New System.Drawing.Size(45, 21)
        Me.TextBox_Lp63_Out.TabIndex = 0
        Me.TextBox_Lp63_Out.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(579, 28)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(23, 12)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "LpA"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(500, 28)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(41, 12)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "8000Hz"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(431, 28)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(41, 12)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "4000Hz"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(362, 28)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(41, 12)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "2000Hz"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(296, 28)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(41, 12)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "1000Hz"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(230, 28)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(35, 12)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "500Hz"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(159, 28)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(35, 12)
        Me.Label17.TabIndex = 0
        Me.Label17.Text = "250Hz"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(89, 28)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(35, 12)
        Me.Label18.TabIndex = 0
        Me.Label18.Text = "125Hz"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(24, 28)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(29, 12)
        Me.Label19.TabIndex = 0
        Me.Label19.Text = "63Hz"
        '
        'Dialog_TestDataEdit
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(673, 390)
        Me.Controls.Add(Me.GroupBox_Outlet)
        Me.Controls.Add(Me.GroupBox_Inlet)
        Me.Controls.Add(Me.TextBox_PressureDif)
        Me.Controls.Add(Me.TextBox_TotalPressure)
        Me.Controls.Add(Me.TextBox_AuxFan)
        Me.Controls.Add(Me.TextBox_NozzleSize)
        Me.Controls.Add(Me.TextBox_StPressure)
        Me.Controls.Add(Me.TextBox_DnPressure)
        Me.Controls.Add(Me.TextBox_Speed)
        Me.Controls.Add(Me.TextBox_Voltage)
        Me.Controls.Add(Me.TextBox_Frequency)
        Me.Controls.Add(Me.TextBox_Power)
        Me.Controls.Add(Me.TextBox_Airflow)
        Me.Controls.Add(Me.TextBox_Current)
        Me.Controls.Add(Me.TextBox_DataID)
        Me.Controls.Add(Me.Label_Power)
        Me.Controls.Add(Me.Label_PressureDif)
        Me.Controls.Add(Me.Label_TotalPressure)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label_Nozzle)
        Me.Controls.Add(Me.Label_Frequency)
        Me.Controls.Add(Me.Label_DnPressure)
        Me.Controls.Add(Me.Label_Speed)
        Me.Controls.Add(Me.Label_StPressure)
        Me.Controls.Add(Me.Label_Airflow)
        Me.Controls.Add(Me.Label_Voltage)
        Me.Controls.Add(Me.Label_Current)
        Me.Controls.Add(Me.Label_DataID)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Dialog_TestDataEdit"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "测试数据编辑"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox_Inlet.ResumeLayout(False)
        Me.GroupBox_Inlet.PerformLayout()
        Me.GroupBox_Outlet.ResumeLayout(False)
        Me.GroupBox_Outlet.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents TextBox_PressureDif As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_TotalPressure As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_NozzleSize As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_StPressure As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_DnPressure As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Speed As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Voltage As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Frequency As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Power As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Airflow As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Current As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_DataID As System.Windows.Forms.TextBox
    Friend WithEvents Label_Power As System.Windows.Forms.Label
    Friend WithEvents Label_PressureDif As System.Windows.Forms.Label
    Friend WithEvents Label_TotalPressure As System.Windows.Forms.Label
    Friend WithEvents Label_Nozzle As System.Windows.Forms.Label
    Friend WithEvents Label_Frequency As System.Windows.Forms.Label
    Friend WithEvents Label_DnPressure As System.Windows.Forms.Label
    Friend WithEvents Label_Speed As System.Windows.Forms.Label
    Friend WithEvents Label_StPressure As System.Windows.Forms.Label
    Friend WithEvents Label_Airflow As System.Windows.Forms.Label
    Friend WithEvents Label_Voltage As System.Windows.Forms.Label
    Friend WithEvents Label_Current As System.Windows.Forms.Label
    Friend WithEvents Label_DataID As System.Windows.Forms.Label
    Friend WithEvents GroupBox_Inlet As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox_LpA_In As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Lp8000_In As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Lp4000_In As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Lp2000_In As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Lp1000_In As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Lp500_In As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Lp250_In As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Lp125_In As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Lp63_In As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TextBox_AuxFan As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox_Outlet As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox_LpA_Out As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Lp8000_Out As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Lp4000_Out As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Lp2000_Out As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Lp1000_Out As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Lp500_Out As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Lp250_Out As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Lp125_Out As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Lp63_Out As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label

End Class
