<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_import
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As System.Boolean)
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
        Me.ListView_TestData = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label_Data = New System.Windows.Forms.Label()
        Me.Button_Import = New System.Windows.Forms.Button()
        Me.Button_Save = New System.Windows.Forms.Button()
        Me.Button_Close = New System.Windows.Forms.Button()
        Me.GroupBox_TestInfo = New System.Windows.Forms.GroupBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TextBox_LpA = New System.Windows.Forms.TextBox()
        Me.TextBox_Lp8000 = New System.Windows.Forms.TextBox()
        Me.TextBox_Lp4000 = New System.Windows.Forms.TextBox()
        Me.TextBox_Lp2000 = New System.Windows.Forms.TextBox()
        Me.TextBox_Lp1000 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TextBox_Lp500 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBox_Lp250 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox_Lp125 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox_Lp63 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboBox_Connection = New System.Windows.Forms.ComboBox()
        Me.TextBox_Humidity = New System.Windows.Forms.TextBox()
        Me.TextBox_Pressure = New System.Windows.Forms.TextBox()
        Me.TextBox_Density = New System.Windows.Forms.TextBox()
        Me.TextBox_Temperature = New System.Windows.Forms.TextBox()
        Me.TextBox_OutletArea = New System.Windows.Forms.TextBox()
        Me.TextBox_ControlVoltage = New System.Windows.Forms.TextBox()
        Me.TextBox_Voltage = New System.Windows.Forms.TextBox()
        Me.TextBox_ProductName = New System.Windows.Forms.TextBox()
        Me.TextBox_Frequency = New System.Windows.Forms.TextBox()
        Me.TextBox_TestDate = New System.Windows.Forms.TextBox()
        Me.RichTextBox_Memo = New System.Windows.Forms.TextBox()
        Me.TextBox_OutletSize = New System.Windows.Forms.TextBox()
        Me.TextBox_Capacitor = New System.Windows.Forms.TextBox()
        Me.TextBox_Tester = New System.Windows.Forms.TextBox()
        Me.TextBox_TestID = New System.Windows.Forms.TextBox()
        Me.Label_Date = New System.Windows.Forms.Label()
        Me.Label_humidity = New System.Windows.Forms.Label()
        Me.Label_BaroPressure = New System.Windows.Forms.Label()
        Me.Label_Density = New System.Windows.Forms.Label()
        Me.Label_Frequency = New System.Windows.Forms.Label()
        Me.Label_ControlVoltage = New System.Windows.Forms.Label()
        Me.Label_Temperature = New System.Windows.Forms.Label()
        Me.Label_Voltage = New System.Windows.Forms.Label()
        Me.Label_OutletArea = New System.Windows.Forms.Label()
        Me.Label_OutletSize = New System.Windows.Forms.Label()
        Me.Label_ProductName = New System.Windows.Forms.Label()
        Me.Label_Capacitor = New System.Windows.Forms.Label()
        Me.Label_Connection = New System.Windows.Forms.Label()
        Me.Label_TestMemo = New System.Windows.Forms.Label()
        Me.Label_Tester = New System.Windows.Forms.Label()
        Me.Label_TestID = New System.Windows.Forms.Label()
        Me.GroupBox_TestInfo.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListView_TestData
        '
        Me.ListView_TestData.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView_TestData.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader10})
        Me.ListView_TestData.FullRowSelect = True
        Me.ListView_TestData.GridLines = True
        Me.ListView_TestData.HideSelection = False
        Me.ListView_TestData.Location = New System.Drawing.Point(12, 358)
        Me.ListView_TestData.MultiSelect = False
        Me.ListView_TestData.Name = "ListView_TestData"
        Me.ListView_TestData.Size = New System.Drawing.Size(846, 214)
        Me.ListView_TestData.TabIndex = 1
        Me.ListView_TestData.UseCompatibleStateImageBehavior = False
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "序号"
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "电流"
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "输入功率"
        '
        'Label_Data
        '
        Me.Label_Data.AutoSize = True
        Me.Label_Data.Location = New System.Drawing.Point(12, 343)
        Me.Label_Data.Name = "Label_Data"
        Me.Label_Data.Size = New System.Drawing.Size(77, 12)
        Me.Label_Data.TabIndex = 12
        Me.Label_Data.Text = "测试数据表："
        '
        'Button_Import
        '
        Me.Button_Import.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_Import.Location = New System.Drawing.Point(14, 578)
        Me.Button_Import.Name = "Button_Import"
        Me.Button_Import.Size = New System.Drawing.Size(181, 25)
        Me.Button_Import.TabIndex = 2
        Me.Button_Import.Text = "从文件导入"
        Me.Button_Import.UseVisualStyleBackColor = True
        '
        'Button_Save
        '
        Me.Button_Save.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_Save.Location = New System.Drawing.Point(201, 578)
        Me.Button_Save.Name = "Button_Save"
        Me.Button_Save.Size = New System.Drawing.Size(106, 25)
        Me.Button_Save.TabIndex = 3
        Me.Button_Save.Text = "保存数据"
        Me.Button_Save.UseVisualStyleBackColor = True
        '
        'Button_Close
        '
        Me.Button_Close.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Close.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button_Close.Location = New System.Drawing.Point(791, 578)
        Me.Button_Close.Name = "Button_Close"
        Me.Button_Close.Size = New System.Drawing.Size(67, 25)
        Me.Button_Close.TabIndex = 4
        Me.Button_Close.Text = "关闭"
        Me.Button_Close.UseVisualStyleBackColor = True
        '
        'GroupBox_TestInfo
        '
        Me.GroupBox_TestInfo.Controls.Add(Me.GroupBox1)
        Me.GroupBox_TestInfo.Controls.Add(Me.ComboBox_Connection)
        Me.GroupBox_TestInfo.Controls.Add(Me.TextBox_Humidity)
        Me.GroupBox_TestInfo.Controls.Add(Me.TextBox_Pressure)
        Me.GroupBox_TestInfo.Controls.Add(Me.TextBox_Density)
        Me.GroupBox_TestInfo.Controls.Add(Me.TextBox_Temperature)
        Me.GroupBox_TestInfo.Controls.Add(Me.TextBox_OutletArea)
        Me.GroupBox_TestInfo.Controls.Add(Me.TextBox_ControlVoltage)
        Me.GroupBox_TestInfo.Controls.Add(Me.TextBox_Voltage)
        Me.GroupBox_TestInfo.Controls.Add(Me.TextBox_ProductName)
        Me.GroupBox_TestInfo.Controls.Add(Me.TextBox_Frequency)
        Me.GroupBox_TestInfo.Controls.Add(Me.TextBox_TestDate)
        Me.GroupBox_TestInfo.Controls.Add(Me.RichTextBox_Memo)
        Me.GroupBox_TestInfo.Controls.Add(Me.TextBox_OutletSize)
        Me.GroupBox_TestInfo.Controls.Add(Me.TextBox_Capacitor)
        Me.GroupBox_TestInfo.Controls.Add(Me.TextBox_Tester)
        Me.GroupBox_TestInfo.Controls.Add(Me.TextBox_TestID)
        Me.GroupBox_TestInfo.Controls.Add(Me.Label_Date)
        Me.GroupBox_TestInfo.Controls.Add(Me.Label_humidity)
        Me.GroupBox_TestInfo.Controls.Add(Me.Label_BaroPressure)
        Me.GroupBox_TestInfo.Controls.Add(Me.Label_Density)
        Me.GroupBox_TestInfo.Controls.Add(Me.Label_Frequency)
        Me.GroupBox_TestInfo.Controls.Add(Me.Label_ControlVoltage)
        Me.GroupBox_TestInfo.Controls.Add(Me.Label_Temperature)
        Me.GroupBox_TestInfo.Controls.Add(Me.Label_Voltage)
        Me.GroupBox_TestInfo.Controls.Add(Me.Label_OutletArea)
        Me.GroupBox_TestInfo.Controls.Add(Me.Label_OutletSize)
        Me.GroupBox_TestInfo.Controls.Add(Me.Label_ProductName)
        Me.GroupBox_TestInfo.Controls.Add(Me.Label_Capacitor)
        Me.GroupBox_TestInfo.Controls.Add(Me.Label_Connection)
        Me.GroupBox_TestInfo.Controls.Add(Me.Label_TestMemo)
        Me.GroupBox_TestInfo.Controls.Add(Me.Label_Tester)
        Me.GroupBox_TestInfo.Controls.Add(Me.Label_TestID)
        Me.GroupBox_TestInfo.Location = New System.Drawing.Point(12, 15)
        Me.GroupBox_TestInfo.Name = "GroupBox_TestInfo"
        Me.GroupBox_TestInfo.Size = New System.Drawing.Size(846, 325)
        Me.GroupBox_TestInfo.TabIndex = 6
        Me.GroupBox_TestInfo.TabStop = False
        Me.GroupBox_TestInfo.Text = "测试关联信息"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TextBox_LpA)
        Me.GroupBox1.Controls.Add(Me.TextBox_Lp8000)
        Me.GroupBox1.Controls.Add(Me.TextBox_Lp4000)
        Me.GroupBox1.Controls.Add(Me.TextBox_Lp2000)
        Me.GroupBox1.Controls.Add(Me.TextBox_Lp1000)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.TextBox_Lp500)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.TextBox_Lp250)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.TextBox_Lp125)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.TextBox_Lp63)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(18, 151)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(819, 80)
        Me.GroupBox1.TabIndex = 15
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "背景噪声声压级倍频程频谱值（dB）"
        '
        'TextBox_LpA
        '
        Me.TextBox_LpA.Location = New System.Drawing.Point(567, 44)
        Me.TextBox_LpA.Name = "TextBox_LpA"
        Me.TextBox_LpA.Size = New System.Drawing.Size(46, 21)
        Me.TextBox_LpA.TabIndex = 7
        Me.TextBox_LpA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_Lp8000
        '
        Me.TextBox_Lp8000.Location = New System.Drawing.Point(479, 44)
        Me.TextBox_Lp8000.Name = "TextBox_Lp8000"
        Me.TextBox_Lp8000.Size = New System.Drawing.Size(46, 21)
        Me.TextBox_Lp8000.TabIndex = 7
        Me.TextBox_Lp8000.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_Lp4000
        '
        Me.TextBox_Lp4000.Location = New System.Drawing.Point(413, 44)
        Me.TextBox_Lp4000.Name = "TextBox_Lp4000"
        Me.TextBox_Lp4000.Size = New System.Drawing.Size(46, 21)
        Me.TextBox_Lp4000.TabIndex = 7
        Me.TextBox_Lp4000.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_Lp2000
        '
        Me.TextBox_Lp2000.Location = New System.Drawing.Point(347, 44)
        Me.TextBox_Lp2000.Name = "TextBox_Lp2000"
        Me.TextBox_Lp2000.Size = New System.Drawing.Size(46, 21)
        Me.TextBox_Lp2000.TabIndex = 7
        Me.TextBox_Lp2000.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_Lp1000
        '
        Me.TextBox_Lp1000.Location = New System.Drawing.Point(281, 44)
        Me.TextBox_Lp1000.Name = "TextBox_Lp1000"
        Me.TextBox_Lp1000.Size = New System.Drawing.Size(46, 21)
        Me.TextBox_Lp1000.TabIndex = 7
        Me.TextBox_Lp1000.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(577, 29)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(23, 12)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "LpA"
        '
        'TextBox_Lp500
        '
        Me.TextBox_Lp500.Location = New System.Drawing.Point(215, 44)
        Me.TextBox_Lp500.Name = "TextBox_Lp500"
        Me.TextBox_Lp500.Size = New System.Drawing.Size(46, 21)
        Me.TextBox_Lp500.TabIndex = 7
        Me.TextBox_Lp500.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(482, 29)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(41, 12)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "8000Hz"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(414, 29)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(41, 12)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "4000Hz"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(351, 29)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(41, 12)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "2000Hz"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(284, 29)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 12)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "1000Hz"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(221, 29)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 12)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "500Hz"
        '
        'TextBox_Lp250
        '
        Me.TextBox_Lp250.Location = New System.Drawing.Point(149, 44)
        Me.TextBox_Lp250.Name = "TextBox_Lp250"
        Me.TextBox_Lp250.Size = New System.Drawing.Size(46, 21)
        Me.TextBox_Lp250.TabIndex = 5
        Me.TextBox_Lp250.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(155, 29)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(35, 12)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "250Hz"
        '
        'TextBox_Lp125
        '
        Me.TextBox_Lp125.Location = New System.Drawing.Point(83, 44)
        Me.TextBox_Lp125.Name = "TextBox_Lp125"
        Me.TextBox_Lp125.Size = New System.Drawing.Size(46, 21)
        Me.TextBox_Lp125.TabIndex = 3
        Me.TextBox_Lp125.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(88, 29)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 12)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "125Hz"
        '
        'TextBox_Lp63
        '
        Me.TextBox_Lp63.Location = New System.Drawing.Point(17, 44)
        Me.TextBox_Lp63.Name = "TextBox_Lp63"
        Me.TextBox_Lp63.Size = New System.Drawing.Size(46, 21)
        Me.TextBox_Lp63.TabIndex = 1
        Me.TextBox_Lp63.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(27, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "63Hz"
        '
        'ComboBox_Connection
        '
        Me.ComboBox_Connection.FormattingEnabled = True
        Me.ComboBox_Connection.Items.AddRange(New Object() {"D", "Y", "N/A"})
        Me.ComboBox_Connection.Location = New System.Drawing.Point(413, 83)
        Me.ComboBox_Connection.Name = "ComboBox_Connection"
        Me.ComboBox_Connection.Size = New System.Drawing.Size(113, 20)
        Me.ComboBox_Connection.TabIndex = 14
        Me.ComboBox_Connection.Visible = False
        '
        'TextBox_Humidity
        '
        Me.TextBox_Humidity.Location = New System.Drawing.Point(413, 124)
        Me.TextBox_Humidity.MaxLength = 5
        Me.TextBox_Humidity.Name = "TextBox_Humidity"
        Me.TextBox_Humidity.Size = New System.Drawing.Size(113, 21)
        Me.TextBox_Humidity.TabIndex = 11
        '
        'TextBox_Pressure
        '
        Me.TextBox_Pressure.Location = New System.Drawing.Point(691, 124)
        Me.TextBox_Pressure.MaxLength = 5
        Me.TextBox_Pressure.Name = "TextBox_Pressure"
        Me.TextBox_Pressure.Size = New System.Drawing.Size(146, 21)
        Me.TextBox_Pressure.TabIndex = 12
        '
        'TextBox_Density
        '
        Me.TextBox_Density.Location = New System.Drawing.Point(547, 124)
        Me.TextBox_Density.MaxLength = 5
        Me.TextBox_Density.Name = "TextBox_Density"
        Me.TextBox_Density.Size = New System.Drawing.Size(129, 21)
        Me.TextBox_Density.TabIndex = 7
        '
        'TextBox_Temperature
        '
        Me.TextBox_Temperature.Location = New System.Drawing.Point(304, 124)
        Me.TextBox_Temperature.MaxLength = 5
        Me.TextBox_Temperature.Name = "TextBox_Temperature"
        Me.TextBox_Temperature.Size = New System.Drawing.Size(96, 21)
        Me.TextBox_Temperature.TabIndex = 10
        '
        'TextBox_OutletArea
        '
        Me.TextBox_OutletArea.Location = New System.Drawing.Point(185, 124)
        Me.TextBox_OutletArea.MaxLength = 5
        Me.TextBox_OutletArea.Name = "TextBox_OutletArea"
        Me.TextBox_OutletArea.Size = New System.Drawing.Size(104, 21)
        Me.TextBox_OutletArea.TabIndex = 9
        '
        'TextBox_ControlVoltage
        '
        Me.TextBox_ControlVoltage.Location = New System.Drawing.Point(550, 82)
        Me.TextBox_ControlVoltage.MaxLength = 3
        Me.TextBox_ControlVoltage.Name = "TextBox_ControlVoltage"
        Me.TextBox_ControlVoltage.Size = New System.Drawing.Size(126, 21)
        Me.TextBox_ControlVoltage.TabIndex = 4
        Me.TextBox_ControlVoltage.Visible = False
        '
        'TextBox_Voltage
        '
        Me.TextBox_Voltage.Location = New System.Drawing.Point(18, 82)
        Me.TextBox_Voltage.MaxLength = 3
        Me.TextBox_Voltage.Name = "TextBox_Voltage"
        Me.TextBox_Voltage.Size = New System.Drawing.Size(146, 21)
        Me.TextBox_Voltage.TabIndex = 4
        '
        'TextBox_ProductName
        '
        Me.TextBox_ProductName.Location = New System.Drawing.Point(185, 41)
        Me.TextBox_ProductName.MaxLength = 30
        Me.TextBox_ProductName.Name = "TextBox_ProductName"
        Me.TextBox_ProductName.Size = New System.Drawing.Size(215, 21)
        Me.TextBox_ProductName.TabIndex = 1
        '
        'TextBox_Frequency
        '
        Me.TextBox_Frequency.Location = New System.Drawing.Point(185, 82)
        Me.TextBox_Frequency.MaxLength = 2
        Me.TextBox_Frequency.Name = "TextBox_Frequency"
        Me.TextBox_Frequency.Size = New System.Drawing.Size(104, 21)
        Me.TextBox_Frequency.TabIndex = 5
        '
        'TextBox_TestDate
        '
        Me.TextBox_TestDate.Location = New System.Drawing.Point(413, 41)
        Me.TextBox_TestDate.MaxLength = 10
        Me.TextBox_TestDate.Name = "TextBox_TestDate"
        Me.TextBox_TestDate.Size = New System.Drawing.Size(113, 21)
        Me.TextBox_TestDate.TabIndex = 2
        '
        'RichTextBox_Memo
        '
        Me.RichTextBox_Memo.Location = New System.Drawing.Point(6, 249)
        Me.RichTextBox_Memo.MaxLength = 255
        Me.RichTextBox_Memo.Multiline = True
        Me.RichTextBox_Memo.Name = "RichTextBox_Memo"
        Me.RichTextBox_Memo.Size = New System.Drawing.Size(834, 64)
        Me.RichTextBox_Memo.TabIndex = 13
        '
        'TextBox_OutletSize
        '
        Me.TextBox_OutletSize.Location = New System.Drawing.Point(18, 124)
        Me.TextBox_OutletSize.MaxLength = 5
        Me.TextBox_OutletSize.Name = "TextBox_OutletSize"
        Me.TextBox_OutletSize.Size = New System.Drawing.Size(146, 21)
        Me.TextBox_OutletSize.TabIndex = 8
        '
        'TextBox_Capacitor
        '
        Me.TextBox_Capacitor.Location = New System.Drawing.Point(304, 82)
        Me.TextBox_Capacitor.MaxLength = 3
        Me.TextBox_Capacitor.Name = "TextBox_Capacitor"
        Me.TextBox_Capacitor.Size = New System.Drawing.Size(96, 21)
        Me.TextBox_Capacitor.TabIndex = 6
        '
        'TextBox_Tester
        '
        Me.TextBox_Tester.Location = New System.Drawing.Point(550, 41)
        Me.TextBox_Tester.MaxLength = 10
        Me.TextBox_Tester.Name = "TextBox_Tester"
        Me.TextBox_Tester.Size = New System.Drawing.Size(287, 21)
        Me.TextBox_Tester.TabIndex = 3
        '
        'TextBox_TestID
        '
        Me.TextBox_TestID.Location = New System.Drawing.Point(18, 41)
        Me.TextBox_TestID.MaxLength = 10
        Me.TextBox_TestID.Name = "TextBox_TestID"
        Me.TextBox_TestID.Size = New System.Drawing.Size(146, 21)
        Me.TextBox_TestID.TabIndex = 0
        '
        'Label_Date
        '
        Me.Label_Date.AutoSize = True
        Me.Label_Date.Location = New System.Drawing.Point(411, 26)
        Me.Label_Date.Name = "Label_Date"
        Me.Label_Date.Size = New System.Drawing.Size(65, 12)
        Me.Label_Date.TabIndex = 12
        Me.Label_Date.Text = "试验日期："
        '
        'Label_humidity
        '
        Me.Label_humidity.AutoSize = True
        Me.Label_humidity.Location = New System.Drawing.Point(411, 109)
        Me.Label_humidity.Name = "Label_humidity"
        Me.Label_humidity.Size = New System.Drawing.Size(83, 12)
        Me.Label_humidity.TabIndex = 12
        Me.Label_humidity.Text = "相对湿度(%)："
        '
        'Label_BaroPressure
        '
        Me.Label_BaroPressure.AutoSize = True
        Me.Label_BaroPressure.Location = New System.Drawing.Point(689, 109)
        Me.Label_BaroPressure.Name = "Label_BaroPressure"
        Me.Label_BaroPressure.Size = New System.Drawing.Size(95, 12)
        Me.Label_BaroPressure.TabIndex = 12
        Me.Label_BaroPressure.Text = "大气压力(kPa)："
        '
        'Label_Density
        '
        Me.Label_Density.AutoSize = True
        Me.Label_Density.Location = New System.Drawing.Point(545, 109)
        Me.Label_Density.Name = "Label_Density"
        Me.Label_Density.Size = New System.Drawing.Size(107, 12)
        Me.Label_Density.TabIndex = 12
        Me.Label_Density.Text = "空气密度(kg/m³)："
        '
        'Label_Frequency
        '
        Me.Label_Frequency.AutoSize = True
        Me.Label_Frequency.Location = New System.Drawing.Point(183, 67)
        Me.Label_Frequency.Name = "Label_Frequency"
        Me.Label_Frequency.Size = New System.Drawing.Size(65, 12)
        Me.Label_Frequency.TabIndex = 12
        Me.Label_Frequency.Text = "工频(Hz)："
        '
        'Label_ControlVoltage
        '
        Me.Label_ControlVoltage.AutoSize = True
        Me.Label_ControlVoltage.Location = New System.Drawing.Point(548, 67)
        Me.Label_ControlVoltage.Name = "Label_ControlVoltage"
        Me.Label_ControlVoltage.Size = New System.Drawing.Size(83, 12)
        Me.Label_ControlVoltage.TabIndex = 12
        Me.Label_ControlVoltage.Text = "控制电压(V)："
        Me.Label_ControlVoltage.Visible = False
        '
        'Label_Temperature
        '
        Me.Label_Temperature.AutoSize = True
        Me.Label_Temperature.Location = New System.Drawing.Point(302, 109)
        Me.Label_Temperature.Name = "Label_Temperature"
        Me.Label_Temperature.Size = New System.Drawing.Size(89, 12)
        Me.Label_Temperature.TabIndex = 12
        Me.Label_Temperature.Text = "进风温度(℃)："
        '
        'Label_Voltage
        '
        Me.Label_Voltage.AutoSize = True
        Me.Label_Voltage.Location = New System.Drawing.Point(16, 67)
        Me.Label_Voltage.Name = "Label_Voltage"
        Me.Label_Voltage.Size = New System.Drawing.Size(95, 12)
        Me.Label_Voltage.TabIndex = 12
        Me.Label_Voltage.Text = "测试电压(VAC)："
        '
        'Label_OutletArea
        '
        Me.Label_OutletArea.AutoSize = True
        Me.Label_OutletArea.Location = New System.Drawing.Point(183, 109)
        Me.Label_OutletArea.Name = "Label_OutletArea"
        Me.Label_OutletArea.Size = New System.Drawing.Size(89, 12)
        Me.Label_OutletArea.TabIndex = 12
        Me.Label_OutletArea.Text = "出风面积(㎡)："
        '
        'Label_OutletSize
        '
        Me.Label_OutletSize.AutoSize = True
        Me.Label_OutletSize.Location = New System.Drawing.Point(16, 109)
        Me.Label_OutletSize.Name = "Label_OutletSize"
        Me.Label_OutletSize.Size = New System.Drawing.Size(89, 12)
        Me.Label_OutletSize.TabIndex = 12
        Me.Label_OutletSize.Text = "出口尺寸(mm)："
        '
        'Label_ProductName
        '
        Me.Label_ProductName.AutoSize = True
        Me.Label_ProductName.Location = New System.Drawing.Point(187, 26)
        Me.Label_ProductName.Name = "Label_ProductName"
        Me.Label_ProductName.Size = New System.Drawing.Size(65, 12)
        Me.Label_ProductName.TabIndex = 12
        Me.Label_ProductName.Text = "产品名称："
        '
        'Label_Capacitor
        '
        Me.Label_Capacitor.AutoSize = True
        Me.Label_Capacitor.Location = New System.Drawing.Point(302, 67)
        Me.Label_Capacitor.Name = "Label_Capacitor"
        Me.Label_Capacitor.Size = New System.Drawing.Size(65, 12)
        Me.Label_Capacitor.TabIndex = 12
        Me.Label_Capacitor.Text = "电容(uF)："
        '
        'Label_Connection
        '
        Me.Label_Connection.AutoSize = True
        Me.Label_Connection.Location = New System.Drawing.Point(411, 67)
        Me.Label_Connection.Name = "Label_Connection"
        Me.Label_Connection.Size = New System.Drawing.Size(65, 12)
        Me.Label_Connection.TabIndex = 12
        Me.Label_Connection.Text = "连接方式："
        Me.Label_Connection.Visible = False
        '
        'Label_TestMemo
        '
        Me.Label_TestMemo.AutoSize = True
        Me.Label_TestMemo.Location = New System.Drawing.Point(6, 234)
        Me.Label_TestMemo.Name = "Label_TestMemo"
        Me.Label_TestMemo.Size = New System.Drawing.Size(65, 12)
        Me.Label_TestMemo.TabIndex = 12
        Me.Label_TestMemo.Text = "测试备注："
        '
        'Label_Tester
        '
        Me.Label_Tester.AutoSize = True
        Me.Label_Tester.Location = New System.Drawing.Point(548, 26)
        Me.Label_Tester.Name = "Label_Tester"
        Me.Label_Tester.Size = New System.Drawing.Size(53, 12)
        Me.Label_Tester.TabIndex = 12
        Me.Label_Tester.Text = "测试员："
        '
        'Label_TestID
        '
        Me.Label_TestID.AutoSize = True
        Me.Label_TestID.Location = New System.Drawing.Point(16, 26)
        Me.Label_TestID.Name = "Label_TestID"
        Me.Label_TestID.Size = New System.Drawing.Size(65, 12)
        Me.Label_TestID.TabIndex = 12
        Me.Label_TestID.Text = "试验编号："
        '
        'Form_import
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button_Close
        Me.ClientSize = New System.Drawing.Size(870, 607)
        Me.Controls.Add(Me.GroupBox_TestInfo)
        Me.Controls.Add(Me.Button_Close)
        Me.Controls.Add(Me.Button_Save)
        Me.Controls.Add(Me.Button_Import)
        Me.Controls.Add(Me.Label_Data)
        Me.Controls.Add(Me.ListView_TestData)
        Me.MinimizeBox = False
        Me.Name = "Form_import"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "风量测试数据导入"
        Me.GroupBox_TestInfo.ResumeLayout(False)
        Me.GroupBox_TestInfo.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ListView_TestData As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label_Data As System.Windows.Forms.Label
    Friend WithEvents Button_Import As System.Windows.Forms.Button
    Friend WithEvents Button_Save As System.Windows.Forms.Button
    Friend WithEvents Button_Close As System.Windows.Forms.Button
    Friend WithEvents GroupBox_TestInfo As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox_Voltage As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_ProductName As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Frequency As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_TestDate As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Tester As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_TestID As System.Windows.Forms.TextBox
    Friend WithEvents Label_Date As System.Windows.Forms.Label
    Friend WithEvents Label_Frequency As System.Windows.Forms.Label
    Friend WithEvents Label_Voltage As System.Windows.Forms.Label
    Friend WithEvents Label_ProductName As System.Windows.Forms.Label
    Friend WithEvents Label_Capacitor As System.Windows.Forms.Label
    Friend WithEvents Label_Tester As System.Windows.Forms.Label
    Friend WithEvents Label_TestID As System.Windows.Forms.Label
    Friend WithEvents TextBox_Temperature As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_OutletArea As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_OutletSize As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Capacitor As System.Windows.Forms.TextBox
    Friend WithEvents Label_Temperature As System.Windows.Forms.Label
    Friend WithEvents Label_OutletArea As System.Windows.Forms.Label
    Friend WithEvents Label_OutletSize As System.Windows.Forms.Label
    Friend WithEvents TextBox_Humidity As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Density As System.Windows.Forms.TextBox
    Friend WithEvents RichTextBox_Memo As System.Windows.Forms.TextBox
    Friend WithEvents Label_humidity As System.Windows.Forms.Label
    Friend WithEvents Label_Density As System.Windows.Forms.Label
    Friend WithEvents Label_TestMemo As System.Windows.Forms.Label
    Friend WithEvents TextBox_Pressure As System.Windows.Forms.TextBox
    Friend WithEvents Label_BaroPressure As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Connection As System.Windows.Forms.ComboBox
    Friend WithEvents Label_Connection As System.Windows.Forms.Label
    Friend WithEvents TextBox_ControlVoltage As System.Windows.Forms.TextBox
    Friend WithEvents Label_ControlVoltage As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox_LpA As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Lp8000 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Lp4000 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Lp2000 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Lp1000 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Lp500 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Lp250 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Lp125 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Lp63 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
