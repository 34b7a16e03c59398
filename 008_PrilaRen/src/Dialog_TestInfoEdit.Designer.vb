<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dialog_TestInfoEdit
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
        Me.ComboBox_Connection = New System.Windows.Forms.ComboBox()
        Me.TextBox_Humidity = New System.Windows.Forms.TextBox()
        Me.TextBox_Pressure = New System.Windows.Forms.TextBox()
        Me.TextBox_Density = New System.Windows.Forms.TextBox()
        Me.TextBox_Temperature = New System.Windows.Forms.TextBox()
        Me.TextBox_OutletArea = New System.Windows.Forms.TextBox()
        Me.TextBox_Voltage = New System.Windows.Forms.TextBox()
        Me.TextBox_ProductName = New System.Windows.Forms.TextBox()
        Me.TextBox_Frequency = New System.Windows.Forms.TextBox()
        Me.TextBox_TestDate = New System.Windows.Forms.TextBox()
        Me.RichTextBox_Memo = New System.Windows.Forms.TextBox()
        Me.TextBox_OutletSize = New System.Windows.Forms.TextBox()
        Me.TextBox_Capacitor = New System.Windows.Forms.TextBox()
        Me.TextBox_Tester = New System.Windows.Forms.TextBox()
        Me.TextBox_TestID = New System.Windows.Forms.TextBox()
        Me.Label_date = New System.Windows.Forms.Label()
        Me.Label_humidity = New System.Windows.Forms.Label()
        Me.Label_BaroPressure = New System.Windows.Forms.Label()
        Me.Label_density = New System.Windows.Forms.Label()
        Me.Label_frequency = New System.Windows.Forms.Label()
        Me.Label_temperature = New System.Windows.Forms.Label()
        Me.Label_voltage = New System.Windows.Forms.Label()
        Me.Label_outletarea = New System.Windows.Forms.Label()
        Me.Label_outletsize = New System.Windows.Forms.Label()
        Me.Label_productname = New System.Windows.Forms.Label()
        Me.Label_capacitor = New System.Windows.Forms.Label()
        Me.Label_Connection = New System.Windows.Forms.Label()
        Me.Label_memo = New System.Windows.Forms.Label()
        Me.Label_tester = New System.Windows.Forms.Label()
        Me.Label_testID = New System.Windows.Forms.Label()
        Me.RichTextBox_Hint = New System.Windows.Forms.RichTextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TextBox_LpA = New System.Windows.Forms.TextBox()
        Me.TextBox_Lp8000 = New System.Windows.Forms.TextBox()
        Me.TextBox_Lp4000 = New System.Windows.Forms.TextBox()
        Me.TextBox_Lp2000 = New System.Windows.Forms.TextBox()
        Me.TextBox_Lp1000 = New System.Windows.Forms.TextBox()
        Me.TextBox_Lp500 = New System.Windows.Forms.TextBox()
        Me.TextBox_Lp250 = New System.Windows.Forms.TextBox()
        Me.TextBox_Lp125 = New System.Windows.Forms.TextBox()
        Me.TextBox_Lp63 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(545, 440)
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
        'ComboBox_Connection
        '
        Me.ComboBox_Connection.FormattingEnabled = True
        Me.ComboBox_Connection.Items.AddRange(New Object() {"D", "Y", "N/A"})
        Me.ComboBox_Connection.Location = New System.Drawing.Point(185, 159)
        Me.ComboBox_Connection.Name = "ComboBox_Connection"
        Me.ComboBox_Connection.Size = New System.Drawing.Size(154, 20)
        Me.ComboBox_Connection.TabIndex = 11
        '
        'TextBox_Humidity
        '
        Me.TextBox_Humidity.Location = New System.Drawing.Point(374, 113)
        Me.TextBox_Humidity.MaxLength = 10
        Me.TextBox_Humidity.Name = "TextBox_Humidity"
        Me.TextBox_Humidity.Size = New System.Drawing.Size(146, 21)
        Me.TextBox_Humidity.TabIndex = 8
        '
        'TextBox_Pressure
        '
        Me.TextBox_Pressure.Location = New System.Drawing.Point(185, 113)
        Me.TextBox_Pressure.MaxLength = 10
        Me.TextBox_Pressure.Name = "TextBox_Pressure"
        Me.TextBox_Pressure.Size = New System.Drawing.Size(154, 21)
        Me.TextBox_Pressure.TabIndex = 7
        '
        'TextBox_Density
        '
        Me.TextBox_Density.Location = New System.Drawing.Point(555, 113)
        Me.TextBox_Density.MaxLength = 10
        Me.TextBox_Density.Name = "TextBox_Density"
        Me.TextBox_Density.Size = New System.Drawing.Size(137, 21)
        Me.TextBox_Density.TabIndex = 9
        '
        'TextBox_Temperature
        '
        Me.TextBox_Temperature.Location = New System.Drawing.Point(13, 113)
        Me.TextBox_Temperature.MaxLength = 10
        Me.TextBox_Temperature.Name = "TextBox_Temperature"
        Me.TextBox_Temperature.Size = New System.Drawing.Size(137, 21)
        Me.TextBox_Temperature.TabIndex = 6
        '
        'TextBox_OutletArea
        '
        Me.TextBox_OutletArea.Location = New System.Drawing.Point(555, 69)
        Me.TextBox_OutletArea.MaxLength = 10
        Me.TextBox_OutletArea.Name = "TextBox_OutletArea"
        Me.TextBox_OutletArea.Size = New System.Drawing.Size(137, 21)
        Me.TextBox_OutletArea.TabIndex = 5
        '
        'TextBox_Voltage
        '
        Me.TextBox_Voltage.Location = New System.Drawing.Point(13, 69)
        Me.TextBox_Voltage.MaxLength = 10
        Me.TextBox_Voltage.Name = "TextBox_Voltage"
        Me.TextBox_Voltage.Size = New System.Drawing.Size(137, 21)
        Me.TextBox_Voltage.TabIndex = 2
        '
        'TextBox_ProductName
        '
        Me.TextBox_ProductName.Location = New System.Drawing.Point(185, 27)
        Me.TextBox_ProductName.MaxLength = 20
        Me.TextBox_ProductName.Name = "TextBox_ProductName"
        Me.TextBox_ProductName.ReadOnly = True
        Me.TextBox_ProductName.Size = New System.Drawing.Size(154, 21)
        Me.TextBox_ProductName.TabIndex = 1
        '
        'TextBox_Frequency
        '
        Me.TextBox_Frequency.Location = New System.Drawing.Point(185, 69)
        Me.TextBox_Frequency.MaxLength = 10
        Me.TextBox_Frequency.Name = "TextBox_Frequency"
        Me.TextBox_Frequency.Size = New System.Drawing.Size(154, 21)
        Me.TextBox_Frequency.TabIndex = 3
        '
        'TextBox_TestDate
        '
        Me.TextBox_TestDate.Location = New System.Drawing.Point(374, 27)
        Me.TextBox_TestDate.MaxLength = 20
        Me.TextBox_TestDate.Name = "TextBox_TestDate"
        Me.TextBox_TestDate.Size = New System.Drawing.Size(146, 21)
        Me.TextBox_TestDate.TabIndex = 0
        '
        'RichTextBox_Memo
        '
        Me.RichTextBox_Memo.Location = New System.Drawing.Point(8, 317)
        Me.RichTextBox_Memo.MaxLength = 255
        Me.RichTextBox_Memo.Multiline = True
        Me.RichTextBox_Memo.Name = "RichTextBox_Memo"
        Me.RichTextBox_Memo.Size = New System.Drawing.Size(684, 108)
        Me.RichTextBox_Memo.TabIndex = 12
        '
        'TextBox_OutletSize
        '
        Me.TextBox_OutletSize.Location = New System.Drawing.Point(374, 69)
        Me.TextBox_OutletSize.MaxLength = 10
        Me.TextBox_OutletSize.Name = "TextBox_OutletSize"
        Me.TextBox_OutletSize.Size = New System.Drawing.Size(146, 21)
        Me.TextBox_OutletSize.TabIndex = 4
        '
        'TextBox_Capacitor
        '
        Me.TextBox_Capacitor.Location = New System.Drawing.Point(13, 158)
        Me.TextBox_Capacitor.MaxLength = 10
        Me.TextBox_Capacitor.Name = "TextBox_Capacitor"
        Me.TextBox_Capacitor.Size = New System.Drawing.Size(137, 21)
        Me.TextBox_Capacitor.TabIndex = 10
        '
        'TextBox_Tester
        '
        Me.TextBox_Tester.Location = New System.Drawing.Point(555, 27)
        Me.TextBox_Tester.MaxLength = 20
        Me.TextBox_Tester.Name = "TextBox_Tester"
        Me.TextBox_Tester.Size = New System.Drawing.Size(137, 21)
        Me.TextBox_Tester.TabIndex = 1
        '
        'TextBox_TestID
        '
        Me.TextBox_TestID.Location = New System.Drawing.Point(13, 27)
        Me.TextBox_TestID.MaxLength = 10
        Me.TextBox_TestID.Name = "TextBox_TestID"
        Me.TextBox_TestID.ReadOnly = True
        Me.TextBox_TestID.Size = New System.Drawing.Size(137, 21)
        Me.TextBox_TestID.TabIndex = 0
        '
        'Label_date
        '
        Me.Label_date.AutoSize = True
        Me.Label_date.Location = New System.Drawing.Point(377, 12)
        Me.Label_date.Name = "Label_date"
        Me.Label_date.Size = New System.Drawing.Size(65, 12)
        Me.Label_date.TabIndex = 37
        Me.Label_date.Text = "试验日期："
        '
        'Label_humidity
        '
        Me.Label_humidity.AutoSize = True
        Me.Label_humidity.Location = New System.Drawing.Point(377, 98)
        Me.Label_humidity.Name = "Label_humidity"
        Me.Label_humidity.Size = New System.Drawing.Size(83, 12)
        Me.Label_humidity.TabIndex = 38
        Me.Label_humidity.Text = "相对湿度(%)："
        '
        'Label_BaroPressure
        '
        Me.Label_BaroPressure.AutoSize = True
        Me.Label_BaroPressure.Location = New System.Drawing.Point(188, 98)
        Me.Label_BaroPressure.Name = "Label_BaroPressure"
        Me.Label_BaroPressure.Size = New System.Drawing.Size(95, 12)
        Me.Label_BaroPressure.TabIndex = 43
        Me.Label_BaroPressure.Text = "大气压力(kPa)："
        '
        'Label_density
        '
        Me.Label_density.AutoSize = True
        Me.Label_density.Location = New System.Drawing.Point(558, 98)
        Me.Label_density.Name = "Label_density"
        Me.Label_density.Size = New System.Drawing.Size(107, 12)
        Me.Label_density.TabIndex = 44
        Me.Label_density.Text = "空气密度(kg/m³)："
        '
        'Label_frequency
        '
        Me.Label_frequency.AutoSize = True
        Me.Label_frequency.Location = New System.Drawing.Point(188, 54)
        Me.Label_frequency.Name = "Label_frequency"
        Me.Label_frequency.Size = New System.Drawing.Size(65, 12)
        Me.Label_frequency.TabIndex = 41
        Me.Label_frequency.Text = "工频(Hz)："
        '
        'Label_temperature
        '
        Me.Label_temperature.AutoSize = True
        Me.Label_temperature.Location = New System.Drawing.Point(12, 98)
        Me.Label_temperature.Name = "Label_temperature"
        Me.Label_temperature.Size = New System.Drawing.Size(89, 12)
        Me.Label_temperature.TabIndex = 31
        Me.Label_temperature.Text = "进风温度(℃)："
        '
        'Label_voltage
        '
        Me.Label_voltage.AutoSize = True
        Me.Label_voltage.Location = New System.Drawing.Point(12, 54)
        Me.Label_voltage.Name = "Label_voltage"
        Me.Label_voltage.Size = New System.Drawing.Size(95, 12)
        Me.Label_voltage.TabIndex = 30
        Me.Label_voltage.Text = "测试电压(VAC)："
        '
        'Label_outletarea
        '
        Me.Label_outletarea.AutoSize = True
        Me.Label_outletarea.Location = New System.Drawing.Point(552, 54)
        Me.Label_outletarea.Name = "Label_outletarea"
        Me.Label_outletarea.Size = New System.Drawing.Size(89, 12)
        Me.Label_outletarea.TabIndex = 28
        Me.Label_outletarea.Text = "出风面积(㎡)："
        '
        'Label_outletsize
        '
        Me.Label_outletsize.AutoSize = True
        Me.Label_outletsize.Location = New System.Drawing.Point(377, 54)
        Me.Label_outletsize.Name = "Label_outletsize"
        Me.Label_outletsize.Size = New System.Drawing.Size(89, 12)
        Me.Label_outletsize.TabIndex = 29
        Me.Label_outletsize.Text = "出口尺寸(mm)："
        '
        'Label_productname
        '
        Me.Label_productname.AutoSize = True
        Me.Label_productname.Location = New System.Drawing.Point(189, 12)
        Me.Label_productname.Name = "Label_productname"
        Me.Label_productname.Size = New System.Drawing.Size(65, 12)
        Me.Label_productname.TabIndex = 32
        Me.Label_productname.Text = "产品名称："
        '
        'Label_capacitor
        '
        Me.Label_capacitor.AutoSize = True
        Me.Label_capacitor.Location = New System.Drawing.Point(12, 143)
        Me.Label_capacitor.Name = "Label_capacitor"
        Me.Label_capacitor.Size = New System.Drawing.Size(65, 12)
        Me.Label_capacitor.TabIndex = 35
        Me.Label_capacitor.Text = "电容(uF)："
        '
        'Label_Connection
        '
        Me.Label_Connection.AutoSize = True
        Me.Label_Connection.Location = New System.Drawing.Point(189, 143)
        Me.Label_Connection.Name = "Label_Connection"
        Me.Label_Connection.Size = New System.Drawing.Size(137, 12)
        Me.Label_Connection.TabIndex = 36
        Me.Label_Connection.Text = "连接方式/控制电压(V)："
        '
        'Label_memo
        '
        Me.Label_memo.AutoSize = True
        Me.Label_memo.Location = New System.Drawing.Point(12, 302)
        Me.Label_memo.Name = "Label_memo"
        Me.Label_memo.Size = New System.Drawing.Size(65, 12)
        Me.Label_memo.TabIndex = 34
        Me.Label_memo.Text = "测试备注："
        '
        'Label_tester
        '
        Me.Label_tester.AutoSize = True
        Me.Label_tester.Location = New System.Drawing.Point(552, 12)
        Me.Label_tester.Name = "Label_tester"
        Me.Label_tester.Size = New System.Drawing.Size(53, 12)
        Me.Label_tester.TabIndex = 33
        Me.Label_tester.Text = "测试员："
        '
        'Label_testID
        '
        Me.Label_testID.AutoSize = True
        Me.Label_testID.Location = New System.Drawing.Point(11, 12)
        Me.Label_testID.Name = "Label_testID"
        Me.Label_testID.Size = New System.Drawing.Size(65, 12)
        Me.Label_testID.TabIndex = 40
        Me.Label_testID.Text = "试验编号："
        '
        'RichTextBox_Hint
        '
        Me.RichTextBox_Hint.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox_Hint.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.RichTextBox_Hint.Location = New System.Drawing.Point(347, 143)
        Me.RichTextBox_Hint.Name = "RichTextBox_Hint"
        Me.RichTextBox_Hint.ReadOnly = True
        Me.RichTextBox_Hint.Size = New System.Drawing.Size(173, 52)
        Me.RichTextBox_Hint.TabIndex = 45
        Me.RichTextBox_Hint.Text = ""
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TextBox_LpA)
        Me.GroupBox1.Controls.Add(Me.TextBox_Lp8000)
        Me.GroupBox1.Controls.Add(Me.TextBox_Lp4000)
        Me.GroupBox1.Controls.Add(Me.TextBox_Lp2000)
        Me.GroupBox1.Controls.Add(Me.TextBox_Lp1000)
        Me.GroupBox1.Controls.Add(Me.TextBox_Lp500)
        Me.GroupBox1.Controls.Add(Me.TextBox_Lp250)
        Me.GroupBox1.Controls.Add(Me.TextBox_Lp125)
        Me.GroupBox1.Controls.Add(Me.TextBox_Lp63)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(13, 201)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(678, 87)
        Me.GroupBox1.TabIndex = 46
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "测试环境背景噪声声压级频谱（dB）"
        '
        'TextBox_LpA
        '
        Me.TextBox_LpA.Location = New System.Drawing.Point(568, 43)
        Me.TextBox_LpA.Name = "TextBox_LpA"
        Me.TextBox_LpA.Size = New System.Drawing.Size(45, 21)
        Me.TextBox_LpA.TabIndex = 8
        Me.TextBox_LpA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_Lp8000
        '
        Me.TextBox_Lp8000.Location = New System.Drawing.Point(499, 43)
        Me.TextBox_Lp8000.Name = "TextBox_Lp8000"
        Me.TextBox_Lp8000.Size = New System.Drawing.Size(45, 21)
        Me.TextBox_Lp8000.TabIndex = 7
        Me.TextBox_Lp8000.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_Lp4000
        '
        Me.TextBox_Lp4000.Location = New System.Drawing.Point(430, 43)
        Me.TextBox_Lp4000.Name = "TextBox_Lp4000"
        Me.TextBox_Lp4000.Size = New System.Drawing.Size(45, 21)
        Me.TextBox_Lp4000.TabIndex = 6
        Me.TextBox_Lp4000.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_Lp2000
        '
        Me.TextBox_Lp2000.Location = New System.Drawing.Point(361, 43)
        Me.TextBox_Lp2000.Name = "TextBox_Lp2000"
        Me.TextBox_Lp2000.Size = New System.Drawing.Size(45, 21)
        Me.TextBox_Lp2000.TabIndex = 5
        Me.TextBox_Lp2000.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_Lp1000
        '
        Me.TextBox_Lp1000.Location = New System.Drawing.Point(292, 43)
        Me.TextBox_Lp1000.Name = "TextBox_Lp1000"
        Me.TextBox_Lp1000.Size = New System.Drawing.Size(45, 21)
        Me.TextBox_Lp1000.TabIndex = 4
        Me.TextBox_Lp1000.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_Lp500
        '
        Me.TextBox_Lp500.Location = New System.Drawing.Point(223, 43)
        Me.TextBox_Lp500.Name = "TextBox_Lp500"
        Me.TextBox_Lp500.Size = New System.Drawing.Size(45, 21)
        Me.TextBox_Lp500.TabIndex = 3
        Me.TextBox_Lp500.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_Lp250
        '
        Me.TextBox_Lp250.Location = New System.Drawing.Point(154, 43)
        Me.TextBox_Lp250.Name = "TextBox_Lp250"
        Me.TextBox_Lp250.Size = New System.Drawing.Size(45, 21)
        Me.TextBox_Lp250.TabIndex = 2
        Me.TextBox_Lp250.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_Lp125
        '
        Me.TextBox_Lp125.Location = New System.Drawing.Point(85, 43)
        Me.TextBox_Lp125.Name = "TextBox_Lp125"
        Me.TextBox_Lp125.Size = New System.Drawing.Size(45, 21)
        Me.TextBox_Lp125.TabIndex = 1
        Me.TextBox_Lp125.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_Lp63
        '
        Me.TextBox_Lp63.Location = New System.Drawing.Point(16, 43)
        Me.TextBox_Lp63.Name = "TextBox_Lp63"
        Me.TextBox_Lp63.Size = New System.Drawing.Size(45, 21)
        Me.TextBox_Lp63.TabIndex = 0
        Me.TextBox_Lp63.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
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
        'Dialog_TestInfoEdit
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(703, 478)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.RichTextBox_Hint)
        Me.Controls.Add(Me.ComboBox_Connection)
        Me.Controls.Add(Me.TextBox_Humidity)
        Me.Controls.Add(Me.TextBox_Pressure)
        Me.Controls.Add(Me.TextBox_Density)
        Me.Controls.Add(Me.TextBox_Temperature)
        Me.Controls.Add(Me.TextBox_OutletArea)
        Me.Controls.Add(Me.TextBox_Voltage)
        Me.Controls.Add(Me.TextBox_ProductName)
        Me.Controls.Add(Me.TextBox_Frequency)
        Me.Controls.Add(Me.TextBox_TestDate)
        Me.Controls.Add(Me.RichTextBox_Memo)
        Me.Controls.Add(Me.TextBox_OutletSize)
        Me.Controls.Add(Me.TextBox_Capacitor)
        Me.Controls.Add(Me.TextBox_Tester)
        Me.Controls.Add(Me.TextBox_TestID)
        Me.Controls.Add(Me.Label_date)
        Me.Controls.Add(Me.Label_humidity)
        Me.Controls.Add(Me.Label_BaroPressure)
        Me.Controls.Add(Me.Label_density)
        Me.Controls.Add(Me.Label_frequency)
        Me.Controls.Add(Me.Label_temperature)
        Me.Controls.Add(Me.Label_voltage)
        Me.Controls.Add(Me.Label_outletarea)
        Me.Controls.Add(Me.Label_outletsize)
        Me.Controls.Add(Me.Label_productname)
        Me.Controls.Add(Me.Label_capacitor)
        Me.Controls.Add(Me.Label_Connection)
        Me.Controls.Add(Me.Label_memo)
        Me.Controls.Add(Me.Label_tester)
        Me.Controls.Add(Me.Label_testID)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Dialog_TestInfoEdit"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "测试信息数据编辑"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents ComboBox_Connection As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox_Humidity As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Pressure As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Density As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Temperature As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_OutletArea As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Voltage As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_ProductName As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Frequency As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_TestDate As System.Windows.Forms.TextBox
    Friend WithEvents RichTextBox_Memo As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_OutletSize As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Capacitor As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Tester As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_TestID As System.Windows.Forms.TextBox
    Friend WithEvents Label_date As System.Windows.Forms.Label
    Friend WithEvents Label_humidity As System.Windows.Forms.Label
    Friend WithEvents Label_BaroPressure As System.Windows.Forms.Label
    Friend WithEvents Label_density As System.Windows.Forms.Label
    Friend WithEvents Label_frequency As System.Windows.Forms.Label
    Friend WithEvents Label_temperature As System.Windows.Forms.Label
    Friend WithEvents Label_voltage As System.Windows.Forms.Label
    Friend WithEvents Label_outletarea As System.Windows.Forms.Label
    Friend WithEvents Label_outletsize As System.Windows.Forms.Label
    Friend WithEvents Label_productname As System.Windows.Forms.Label
    Friend WithEvents Label_capacitor As System.Windows.Forms.Label
    Friend WithEvents Label_Connection As System.Windows.Forms.Label
    Friend WithEvents Label_memo As System.Windows.Forms.Label
    Friend WithEvents Label_tester As System.Windows.Forms.Label
    Friend WithEvents Label_testID As System.Windows.Forms.Label
    Friend WithEvents RichTextBox_Hint As System.Windows.Forms.RichTextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox_LpA As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Lp8000 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Lp4000 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Lp2000 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Lp1000 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Lp500 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Lp250 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Lp125 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Lp63 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
