' Imports a set of fan test results from an Excel or CSV file, shows them for editing, and saves
' them to the database. ReadExcel fills m_TestInfoData, and the import handler copies it into
' header text boxes and a ListView with one row per test point. Save does not reuse that
' structure. It builds a new TestInfoData from the controls, checks it in DataVerify, then writes
' it in SaveData through g_MZFan. The ListView column order therefore ties import and save
' together. An optional product name passed to the constructor limits saving to that one model,
' and m_ImportedOK tells the caller whether a save succeeded.
Imports Microsoft.Office.Interop
Public Class Form_import
    ''' <summary>
    ''' Set to True only at the end of a successful SaveData, and nothing in this class sets it back
    ''' to False, so after one successful save it stays True for this form instance; it is public so
    ''' the caller can read it after the form closes.
    ''' </summary>
    Public m_ImportedOK As Boolean      '是否导入并保存成功标志
    ''' <summary>
    ''' Filled by ReadExcel and used only to populate the controls; after a successful save it is
    ''' replaced by the structure that was built from the controls and saved.
    ''' </summary>
    Private m_TestInfoData As Class_MZProduct.TestInfoData = Nothing    '测试信息全局变量
    ''' <summary>
    ''' Set from the constructor; when empty or Nothing the product name check in DataVerify is
    ''' skipped, since Visual Basic string comparison treats Nothing as equal to "".
    ''' </summary>
    Private m_SpecifiedModel As String = Nothing            '指定型号作为查看入口，为空时不指定

    '窗体语言
    Private Sub SetLanStr()
        ' Called from the constructor after InitializeComponent, because the labels and buttons
        ' must exist before their Text can be set; each caption is looked up by form name and key,
        ' and the window title set here is replaced with a prefix plus the file path on import.
        Text = LangConv("Form_import", "1580", "")                          '风量测试数据导入
        GroupBox_TestInfo.Text = LangConv("Form_import", "1581", "")        '测试关联信息
        Label_TestID.Text = LangConv("Form_import", "1582", "")             '试验编号
        Label_ProductName.Text = LangConv("Form_import", "1583", "")        '产品名称
        Label_Date.Text = LangConv("Form_import", "1584", "")               '试验日期
        Label_Tester.Text = LangConv("Form_import", "1585", "")             '测试员
        Label_Voltage.Text = LangConv("Form_import", "1586", "")            '测试电压
        Label_Frequency.Text = LangConv("Form_import", "1587", "")         '工频
        Label_Capacitor.Text = LangConv("Form_import", "1588", "")          '电容
        Label_Connection.Text = LangConv("Form_import", "1589", "")         '连接方式
        Label_ControlVoltage.Text = LangConv("Form_import", "1590", "")     '控制电压
        Label_OutletSize.Text = LangConv("Form_import", "1591", "")         '出口尺寸
        Label_OutletArea.Text = LangConv("Form_import", "1592", "")         '出风面积
        Label_Temperature.Text = LangConv("Form_import", "1593", "")       '进风温度
        Label_humidity.Text = LangConv("Form_import", "1594", "")          '相对湿度
        Label_Density.Text = LangConv("Form_import", "1595", "")            '空气密度
        Label_BaroPressure.Text = LangConv("Form_import", "1596", "")       '大气压力
        Label_TestMemo.Text = LangConv("Form_import", "1597", "")           '测试备注
        Label_Data.Text = LangConv("Form_import", "1598", "")               '测试数据表
        Button_Import.Text = LangConv("Form_import", "1623", "")            '从文件导入
        Button_Save.Text = LangConv("Form_import", "1624", "")              '保存数据
        Button_Close.Text = LangConv("Form_import", "1625", "")             '关闭
    End Sub

    ' *****************************************************************************************************
    ' 描述　: 窗体加载事件
    ' 参数　: 
    ' 返回　: 
    ' *****************************************************************************************************
    Private Sub Form_import_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' A fixed list of six connection options; a non-numeric connection value read from a file
        ' is shown by selecting the matching entry here.
        ComboBox_Connection.Items.Clear()
        ComboBox_Connection.Items.AddRange(New Object() {"Y", "D", "N/A", "H-Speed", "M-Speed", "L-Speed"})
        ' Columns are built once on load, before any import adds rows.
        SetTestDataColumns()
    End Sub


    ' *****************************************************************************************************
    ' 描述　: 初始化测试数据表表格
    ' 参数　: 
    ' 返回　: 
    ' *****************************************************************************************************
    Private Sub SetTestDataColumns()
        With Me.ListView_TestData
            .View = View.Details
            .GridLines = True
            .Columns.Clear()
            ' Column order is the contract between import and save: column 0 is the row number
            ' (the item text), and columns 1 to 30 are read back in DataVerify as SubItems(1) to
            ' SubItems(30), so adding or moving a column means changing the SubItems.Add order on
            ' import and the indices in DataVerify together.
            .Columns.Add(LangConv("Form_import", "1601", ""), 40, HorizontalAlignment.Center) '序号
            .Columns.Add(LangConv("Form_import", "1602", ""), 40, HorizontalAlignment.Center) '电压
            .Columns.Add(LangConv("Form_import", "1603", ""), 40, HorizontalAlignment.Center) '工频
            .Columns.Add(LangConv("Form_import", "1604", ""), 40, HorizontalAlignment.Center) '电流I
            .Columns.Add(LangConv("Form_import", "1605", ""), 40, HorizontalAlignment.Center)  '输入功率P
            .Columns.Add(LangConv("Form_import", "1606", ""), 40, HorizontalAlignment.Center) '转速N
            .Columns.Add(LangConv("Form_import", "1607", ""), 40, HorizontalAlignment.Center) '风量Q
            .Columns.Add(LangConv("Form_import", "1608", ""), 40, HorizontalAlignment.Center) '静压Pf
            .Columns.Add(LangConv("Form_import", "1609", ""), 40, HorizontalAlignment.Center) '动压Pd
            .Columns.Add(LangConv("Form_import", "1610", ""), 40, HorizontalAlignment.Center) '全压
            .Columns.Add(LangConv("Form_import", "1611", ""), 40, HorizontalAlignment.Center) '压差
            .Columns.Add(LangConv("Form_import", "1612", ""), 40, HorizontalAlignment.Center) '喷嘴尺寸D
            .Columns.Add("F63_In", 40, HorizontalAlignment.Center)
            .Columns.Add("F125_In", 40, HorizontalAlignment.Center)
            .Columns.Add("F250_In", 40, HorizontalAlignment.Center)
            .Columns.Add("F500_In", 40, HorizontalAlignment.Center)
            .Columns.Add("F1000_In", 40, HorizontalAlignment.Center)
            .Columns.Add("F2000_In", 40, HorizontalAlignment.Center)
            .Columns.Add("F4000_In", 40, HorizontalAlignment.Center)
            .Columns.Add("F8000_In", 40, HorizontalAlignment.Center)
            .Columns.Add("LpA_In(dBA)", 40, HorizontalAlignment.Center)
            .Columns.Add("F63_Out", 40, HorizontalAlignment.Center)
            .Columns.Add("F125_Out", 40, HorizontalAlignment.Center)
            .Columns.Add("F250_Out", 40, HorizontalAlignment.Center)
            .Columns.Add("F500_Out", 40, HorizontalAlignment.Center)
            .Columns.Add("F1000_Out", 40, HorizontalAlignment.Center)
            .Columns.Add("F2000_Out", 40, HorizontalAlignment.Center)
            .Columns.Add("F4000_Out", 40, HorizontalAlignment.Center)
            .Columns.Add("F8000_Out", 40, HorizontalAlignment.Center)
            .Columns.Add("LpA_Out(dBA)", 40, HorizontalAlignment.Center)
            .Columns.Add("辅助风机", 40, HorizontalAlignment.Center)
            ' The width of 40 is only a starting value; HeaderSize then fits each column to its
            ' header text.
            .AutoResizeColumns(ColumnHeaderAutoResizeStyle.HeaderSize)
            .Refresh()
        End With
    End Sub

    ' *****************************************************************************************************
    ' 描述　: 导入事件
    ' 参数　: 
    ' 返回　: 
    ' *****************************************************************************************************
    Private Sub Button_Import_Click(sender As Object, e As EventArgs) Handles Button_Import.Click
        Dim FileName As String = ""
        Dim objFileDlg As New OpenFileDialog
        ' FilterIndex 1 preselects the .xls entry, followed by .xlsx and then .csv.
        objFileDlg.Filter = "Excel File（*.xls）|*.xls|Excel File（*.xlsx）|*.xlsx|Excel File（*.csv）|*.csv"
        objFileDlg.FilterIndex = 1
        If objFileDlg.ShowDialog() = DialogResult.OK Then
            FileName = objFileDlg.FileName
            ' The title is changed before reading, so it shows the chosen path even when the read
            ' then fails.
            Me.Text = LangConv("Form_import", "1613", "") + FileName    '风量测试数据导入--》
            Me.Cursor = g_WaitCursor
            ' A result of -1 shows the format error message, a result of -2 returns silently, and
            ' any other value carries on to display m_TestInfoData; the cursor is restored before
            ' the result is checked.
            Dim nResult As Integer = ReadExcel(FileName, m_TestInfoData)
            Me.Cursor = Cursors.Default
            If nResult = -1 Then
                MsgBox(LangConv("Form_import", "1614", ""))                 '测试数据表格式不正确，无法导入！
                Exit Sub
            ElseIf nResult = -2 Then
                Exit Sub
            End If
            'TestInfoData           'I Excel文件导入的一组测试数据
            '测试数据了与控件绑定
            Me.TextBox_TestID.Text = m_TestInfoData.TestInfo.TestID
            Me.TextBox_ProductName.Text = m_TestInfoData.TestInfo.ProductName
            Me.TextBox_Voltage.Text = CStr(m_TestInfoData.TestInfo.Voltage)
            Me.TextBox_Capacitor.Text = CStr(m_TestInfoData.TestInfo.Capacitor)
            Me.TextBox_Frequency.Text = CStr(m_TestInfoData.TestInfo.Frequency)
            Me.TextBox_OutletSize.Text = CStr(m_TestInfoData.TestInfo.OutletSize)
            Me.TextBox_TestDate.Text = CStr(m_TestInfoData.TestInfo.TestDate)
            Me.TextBox_OutletArea.Text = CStr(m_TestInfoData.TestInfo.OutletArea)
            Me.TextBox_Temperature.Text = CStr(m_TestInfoData.TestInfo.Temperature)
            Me.TextBox_Tester.Text = m_TestInfoData.TestInfo.Tester
            Me.TextBox_Humidity.Text = CStr(m_TestInfoData.TestInfo.Humidity)
            Me.TextBox_Pressure.Text = CStr(m_TestInfoData.TestInfo.BaroPressure)
            Me.TextBox_Density.Text = CStr(m_TestInfoData.TestInfo.Density)
            '对应unijet，新增一项：从该unijet电机控制阀值算的输入电压(控制电压)，并且入库对应新数据表字段ControlVoltage
            If IsNumeric(m_TestInfoData.TestInfo.Connection) Then
                Me.TextBox_ControlVoltage.Visible = True
                Me.Label_ControlVoltage.Visible = True
                Me.ComboBox_Connection.Visible = False
                Me.Label_Connection.Visible = False
                Me.TextBox_ControlVoltage.Text = m_TestInfoData.TestInfo.Connection
            Else
                Me.TextBox_ControlVoltage.Visible = False
                Me.Label_ControlVoltage.Visible = False
                Me.ComboBox_Connection.Visible = True
                Me.Label_Connection.Visible = True
                Me.ComboBox_Connection.SelectedItem = m_TestInfoData.TestInfo.Connection
            End If
            ' Background noise for the 63 to 8000 Hz octave bands plus the A-weighted total; on
            ' save these boxes are read with Val and not validated.
            Me.TextBox_Lp63.Text = CStr(m_TestInfoData.TestInfo.Lp_B.L_Octave.F63)
            Me.TextBox_Lp125.Text = CStr(m_TestInfoData.TestInfo.Lp_B.L_Octave.F125)
            Me.TextBox_Lp250.Text = CStr(m_TestInfoData.TestInfo.Lp_B.L_Octave.F250)
            Me.TextBox_Lp500.Text = CStr(m_TestInfoData.TestInfo.Lp_B.L_Octave.F500)
            Me.TextBox_Lp1000.Text = CStr(m_TestInfoData.TestInfo.Lp_B.L_Octave.F1000)
            Me.TextBox_Lp2000.Text = CStr(m_TestInfoData.TestInfo.Lp_B.L_Octave.F2000)
            Me.TextBox_Lp4000.Text = CStr(m_TestInfoData.TestInfo.Lp_B.L_Octave.F4000)
            Me.TextBox_Lp8000.Text = CStr(m_TestInfoData.TestInfo.Lp_B.L_Octave.F8000)
            Me.TextBox_LpA.Text = CStr(m_TestInfoData.TestInfo.Lp_B.LA)
            Me.RichTextBox_Memo.Text = m_TestInfoData.TestInfo.Memo
            ' Clearing first makes a second import replace the rows rather than append to them;
            ' the row count later sets the size of the TestData array on save.
            Me.ListView_TestData.Items.Clear()
            For i As Integer = 0 To m_TestInfoData.TestData.GetUpperBound(0)
                ' The item text is a 1-based sequence number, so index 0 shows "1"; it is never
                ' read back, because DataVerify rebuilds TestDataID from the row position.
                Dim ListViewItem As ListViewItem = Me.ListView_TestData.Items.Add(CStr(i + 1))

                ' The values are added in column order: voltage at sub-item 1, nozzle size at 11,
                ' inlet bands and total at 12 to 20, outlet bands and total at 21 to 29, and the
                ' auxiliary fan at 30.
                ListViewItem.SubItems.Add(CStr(m_TestInfoData.TestData(i).Voltage))
                ListViewItem.SubItems.Add(CStr(m_TestInfoData.TestData(i).Frequency))
                ListViewItem.SubItems.Add(CStr(m_TestInfoData.TestData(i).Current))
                ListViewItem.SubItems.Add(CStr(m_TestInfoData.TestData(i).Power))
                ListViewItem.SubItems.Add(CStr(m_TestInfoData.TestData(i).Speed))
                ListViewItem.SubItems.Add(CStr(m_TestInfoData.TestData(i).AirFlow))
                ListViewItem.SubItems.Add(CStr(m_TestInfoData.TestData(i).StPressure))
                ListViewItem.SubItems.Add(CStr(m_TestInfoData.TestData(i).DnPressure))
                ListViewItem.SubItems.Add(CStr(m_TestInfoData.TestData(i).TotalPressure))
                ListViewItem.SubItems.Add(CStr(m_TestInfoData.TestData(i).PressureDifference))
                ListViewItem.SubItems.Add(m_TestInfoData.TestData(i).NozzleSize)

                ListViewItem.SubItems.Add(CStr(m_TestInfoData.TestData(i).Lp_In.L_Octave.F63))
                ListViewItem.SubItems.Add(CStr(m_TestInfoData.TestData(i).Lp_In.L_Octave.F125))
                ListViewItem.SubItems.Add(CStr(m_TestInfoData.TestData(i).Lp_In.L_Octave.F250))
                ListViewItem.SubItems.Add(CStr(m_TestInfoData.TestData(i).Lp_In.L_Octave.F500))
                ListViewItem.SubItems.Add(CStr(m_TestInfoData.TestData(i).Lp_In.L_Octave.F1000))
                ListViewItem.SubItems.Add(CStr(m_TestInfoData.TestData(i).Lp_In.L_Octave.F2000))
                ListViewItem.SubItems.Add(CStr(m_TestInfoData.TestData(i).Lp_In.L_Octave.F4000))
                ListViewItem.SubItems.Add(CStr(m_TestInfoData.TestData(i).Lp_In.L_Octave.F8000))
                ListViewItem.SubItems.Add(CStr(m_TestInfoData.TestData(i).Lp_In.LA))

                ListViewItem.SubItems.Add(CStr(m_TestInfoData.TestData(i).Lp_Out.L_Octave.F63))
                ListViewItem.SubItems.Add(CStr(m_TestInfoData.TestData(i).Lp_Out.L_Octave.F125))
                ListViewItem.SubItems.Add(CStr(m_TestInfoData.TestData(i).Lp_Out.L_Octave.F250))
                ListViewItem.SubItems.Add(CStr(m_TestInfoData.TestData(i).Lp_Out.L_Octave.F500))
                ListViewItem.SubItems.Add(CStr(m_TestInfoData.TestData(i).Lp_Out.L_Octave.F1000))
                ListViewItem.SubItems.Add(CStr(m_TestInfoData.TestData(i).Lp_Out.L_Octave.F2000))
                ListViewItem.SubItems.Add(CStr(m_TestInfoData.TestData(i).Lp_Out.L_Octave.F4000))
                ListViewItem.SubItems.Add(CStr(m_TestInfoData.TestData(i).Lp_Out.L_Octave.F8000))
                ListViewItem.SubItems.Add(CStr(m_TestInfoData.TestData(i).Lp_Out.LA))
                ListViewItem.SubItems.Add(CStr(m_TestInfoData.TestData(i).AuxFan))
            Next
            ' Resized again after filling; HeaderSize fits the header text, not the cell values.
            Me.ListView_TestData.AutoResizeColumns(ColumnHeaderAutoResizeStyle.HeaderSize)
            Me.ListView_TestData.Refresh()
        End If
    End Sub

    ' *****************************************************************************************************
    ' 描述　: 保存事件
    ' 参数　: 
    ' 返回　: 
    ' *****************************************************************************************************
    Private Sub Button_Save_Click(sender As Object, e As EventArgs) Handles Button_Save.Click
        ' A new structure is filled from the controls rather than from m_TestInfoData, so values
        ' typed into the form after import are the ones saved.
        Dim TestInfoData As New Class_MZProduct.TestInfoData

        'TestInfo作为表头对象，其中Product用于判断当前待保存的数据所属产品是否已存在？如果不存在，则需要提前导入产品型号，否则不允许入库
        '          TestID可与之前已存在的测试信息关联则被强制覆盖，否则新增。因此，需要提示用户，当前产品型号已有测试信息，是否已存在的覆盖，
        '          或用户可以另行修改TestID（新测试信息）作为新测试信息入库。

        'TestData作为测试数据对象，可能有多条，但其中TextID需要与TextInfo的TextID相同，否则不成功入库

        'TestInfoData由两部分组成，TestInfo和TestData，其中TestInfo中的TestID与TestData的TestDataID是唯一联键


        Me.Cursor = g_WaitCursor
        ' Exceptions from either step end up here as a message box; for example, a voltage of
        ' "99999999999" passes IsNumeric but overflows CInt. Because the exception is caught, the
        ' cursor reset after the Try runs on every path.
        Try
            If DataVerify(TestInfoData) Then
                ' SaveData runs only when every header check passed; m_TestInfoData is replaced
                ' only when the save returns True.
                If SaveData(TestInfoData) Then
                    '备份
                    m_TestInfoData = TestInfoData
                    MsgBox(LangConv("Form_import", "1615", ""))                 '测试数据导入成功！
                End If
            End If
        Catch ex As System.Exception
            MsgBox(ex.Message)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ' *****************************************************************************************************
    ' 描述　: 数据完整性验证
    ' 参数　: B TestInfoData 
    ' 返回　: 验证成功返回True，否则返回False
    ' *****************************************************************************************************
    Private Function DataVerify(ByRef TestInfoData As Class_MZProduct.TestInfoData) As Boolean
        '首先判定必填项

        '****************************测试信息*********************
        TestInfoData.TestInfo.TestID = Me.TextBox_TestID.Text
        ' DataVerify fills the caller's structure through ByRef as it checks each field. At the
        ' first invalid field it shows a message, focuses and selects that box, and returns False,
        ' and the caller then drops the partly filled structure. TestID is taken as typed, while
        ' Tester and ProductName are trimmed.
        TestInfoData.TestInfo.Tester = Me.TextBox_Tester.Text.Trim
        TestInfoData.TestInfo.ProductName = Me.TextBox_ProductName.Text.Trim
        ' With the form opened for model "ABC", a file whose product name is "ABD" is refused
        ' here; with no model given, the first comparison is False and any product passes.
        If m_SpecifiedModel <> "" And TestInfoData.TestInfo.ProductName <> m_SpecifiedModel Then
            '如指定的型号非空，但显示的测试信息不符合，则不允许导入，因为只有一个指定的产品唯一对应母表多条测试数据
            MsgBox(LangConv("Form_import", "1626", ""))                                         '请选择产品型号相符的数据文件导入！
            Return False
        End If

        '试验日期
        If Not IsDate(Me.TextBox_TestDate.Text.Trim) Then
            MsgBox(LangConv("Form_import", "1616", ""))                                         '请输入有效数值！
            Me.TextBox_TestDate.Focus()
            Me.TextBox_TestDate.SelectAll()
            Return False
        End If
        ' IsDate has already accepted the text, so CDate converts it using the current culture's
        ' date format.
        TestInfoData.TestInfo.TestDate = CDate(Me.TextBox_TestDate.Text.Trim)
        If Not IsNumeric(Me.TextBox_Voltage.Text.Trim) Then
            MsgBox(LangConv("Form_import", "1616", ""))                                         '请输入有效数值！
            Me.TextBox_Voltage.Focus()
            Me.TextBox_Voltage.SelectAll()
            Return False
        End If
        ' CInt rounds to a whole number, so "220.6" is stored as 221; a value outside the Integer
        ' range throws, and the save click handler reports it.
        TestInfoData.TestInfo.Voltage = CInt(Me.TextBox_Voltage.Text.Trim)      '测试电压

        If Not IsNumeric(Me.TextBox_Frequency.Text.Trim) Then
            MsgBox(LangConv("Form_import", "1616", ""))                                         '请输入有效数值！
            Me.TextBox_Frequency.Focus()
            Me.TextBox_Frequency.SelectAll()
            Return False
        End If
        TestInfoData.TestInfo.Frequency = CInt(Me.TextBox_Frequency.Text.Trim)  '工频

        If Not IsNumeric(Me.TextBox_Capacitor.Text.Trim) Then
            ' A single "/" is accepted as "no capacitor" and stores Nothing, which is the field's
            ' default value; any other non-numeric text is rejected.
            If Me.TextBox_Capacitor.Text.Trim <> "/" Then
                MsgBox(LangConv("Form_import", "1616", "")) '请输入有效数值！
                Me.TextBox_Capacitor.Focus()
                Me.TextBox_Capacitor.SelectAll()
                Return False
            Else
                TestInfoData.TestInfo.Capacitor = Nothing   '电容
            End If
        Else
            ' Val reads the leading number using a period as the decimal point, so "2.5" gives
            ' 2.5.
            TestInfoData.TestInfo.Capacitor = Val(Me.TextBox_Capacitor.Text.Trim)   '电容
        End If

        If Not IsNumeric(Me.TextBox_Density.Text.Trim) Then
            MsgBox(LangConv("Form_import", "1616", ""))                                         '请输入有效数值！
            Me.TextBox_Density.Focus()
            Me.TextBox_Density.SelectAll()
            Return False
        End If
        TestInfoData.TestInfo.Density = Val(Me.TextBox_Density.Text.Trim)       '空气密度

        If Not IsNumeric(Me.TextBox_OutletSize.Text.Trim) Then
            MsgBox(LangConv("Form_import", "1616", ""))                                         '请输入有效数值！
            Me.TextBox_OutletSize.Focus()
            Me.TextBox_OutletSize.SelectAll()
            Return False
        End If
        TestInfoData.TestInfo.OutletSize = Val(Me.TextBox_OutletSize.Text.Trim) '出口尺寸

        If Not IsNumeric(Me.TextBox_OutletArea.Text.Trim) Then
            MsgBox(LangConv("Form_import", "1616", ""))                                         '请输入有效数值！
            Me.TextBox_OutletArea.Focus()
            Me.TextBox_OutletArea.SelectAll()
            Return False
        End If
        TestInfoData.TestInfo.OutletArea = Val(Me.TextBox_OutletArea.Text.Trim) '出口面积

        If Not IsNumeric(Me.TextBox_Temperature.Text.Trim) Then
            MsgBox(LangConv("Form_import", "1616", ""))                                         '请输入有效数值！
            Me.TextBox_Temperature.Focus()
            Me.TextBox_Temperature.SelectAll()
            Return False
        End If
        ' Temperature and humidity go through CInt, so "23.4" is stored as 23, while density,
        ' outlet size, outlet area and pressure use Val and keep their decimals.
        TestInfoData.TestInfo.Temperature = CInt(Me.TextBox_Temperature.Text.Trim)  '温度

        If Not IsNumeric(Me.TextBox_Humidity.Text.Trim) Then
            MsgBox(LangConv("Form_import", "1616", ""))                                         '请输入有效数值！
            Me.TextBox_Humidity.Focus()
            Me.TextBox_Humidity.SelectAll()
            Return False
        End If
        TestInfoData.TestInfo.Humidity = CInt(Me.TextBox_Humidity.Text.Trim)        '湿度

        If Not IsNumeric(Me.TextBox_Pressure.Text.Trim) Then
            MsgBox(LangConv("Form_import", "1616", ""))                                         '请输入有效数值！
            Me.TextBox_Pressure.Focus()
            Me.TextBox_Pressure.SelectAll()
            Return False
        End If
        TestInfoData.TestInfo.BaroPressure = Val(Me.TextBox_Pressure.Text.Trim)     '气压
        '****************************背景噪声*********************
        TestInfoData.TestInfo.Lp_B.L_Octave.F63 = Val(Me.TextBox_Lp63.Text.Trim)
        ' None of these bands are checked: Val returns 0 for blank or non-numeric text and reads
        ' "45dB" as 45, so an empty box is saved as 0.
        TestInfoData.TestInfo.Lp_B.L_Octave.F125 = Val(Me.TextBox_Lp125.Text.Trim)
        TestInfoData.TestInfo.Lp_B.L_Octave.F250 = Val(Me.TextBox_Lp250.Text.Trim)
        TestInfoData.TestInfo.Lp_B.L_Octave.F500 = Val(Me.TextBox_Lp500.Text.Trim)
        TestInfoData.TestInfo.Lp_B.L_Octave.F1000 = Val(Me.TextBox_Lp1000.Text.Trim)
        TestInfoData.TestInfo.Lp_B.L_Octave.F2000 = Val(Me.TextBox_Lp2000.Text.Trim)
        TestInfoData.TestInfo.Lp_B.L_Octave.F4000 = Val(Me.TextBox_Lp4000.Text.Trim)
        TestInfoData.TestInfo.Lp_B.L_Octave.F8000 = Val(Me.TextBox_Lp8000.Text.Trim)
        TestInfoData.TestInfo.Lp_B.LA = Val(Me.TextBox_LpA.Text.Trim)
        '****************************备注*********************
        '限定最长输入255个字符
        TestInfoData.TestInfo.Memo = Mid(Me.RichTextBox_Memo.Text.Trim, 1, 255)

        ' The memo above keeps the first 255 characters of the trimmed text. For connection, the
        ' combo's Text is stored when the last import showed the combo, and otherwise the control
        ' voltage text is stored without validation.
        If Me.ComboBox_Connection.Visible Then
            '电机能确定连接方式的，则使用下拉列表选择连接方式,该方式共用分两级转速，相应地分两组测试数据
            TestInfoData.TestInfo.Connection = Me.ComboBox_Connection.Text
        Else
            '电机联控的使用文本填写对应的控制电压
            TestInfoData.TestInfo.Connection = Me.TextBox_ControlVoltage.Text
        End If

        '****************************测试数据表*********************
        ReDim TestInfoData.TestData(0 To Me.ListView_TestData.Items.Count - 1)
        ' The array is sized to the row count; with zero rows it becomes an empty array, this loop
        ' does not run, and SaveData writes only the header.
        For i As Integer = 0 To Me.ListView_TestData.Items.Count - 1
            ' The row ID is the TestID followed by a row number padded to at least two digits:
            ' TestID "T01" gives "T0101" for index 0 and "T0110" for index 9, and row 100 adds
            ' three digits, so every row ID changes if the TestID is edited.
            TestInfoData.TestData(i).TestDataID = TestInfoData.TestInfo.TestID + Format(i + 1, "00")
            TestInfoData.TestData(i).TestID = TestInfoData.TestInfo.TestID
            ' Each SubItems index here must match the column order built in SetTestDataColumns;
            ' the row cells are not checked in this method and are converted by the DataToDbl,
            ' DataToInt and DataToString helpers.
            TestInfoData.TestData(i).Voltage = DataToDbl(Me.ListView_TestData.Items(i).SubItems(1).Text)
            TestInfoData.TestData(i).Frequency = DataToInt(Me.ListView_TestData.Items(i).SubItems(2).Text)
            TestInfoData.TestData(i).Current = DataToDbl(Me.ListView_TestData.Items(i).SubItems(3).Text)
            TestInfoData.TestData(i).Power = DataToInt(Me.ListView_TestData.Items(i).SubItems(4).Text)
            '缺少了功率因数，Excel中功率因数来自电机性能曲线，查表时可通过电机型号+电机电压+电机工频+负载系数查到
            TestInfoData.TestData(i).Speed = DataToInt(Me.ListView_TestData.Items(i).SubItems(5).Text)
            TestInfoData.TestData(i).AirFlow = DataToInt(Me.ListView_TestData.Items(i).SubItems(6).Text)
            TestInfoData.TestData(i).StPressure = DataToInt(Me.ListView_TestData.Items(i).SubItems(7).Text)
            TestInfoData.TestData(i).DnPressure = DataToInt(Me.ListView_TestData.Items(i).SubItems(8).Text)
            TestInfoData.TestData(i).TotalPressure = DataToInt(Me.ListView_TestData.Items(i).SubItems(9).Text)
            TestInfoData.TestData(i).PressureDifference = DataToInt(Me.ListView_TestData.Items(i).SubItems(10).Text)
            TestInfoData.TestData(i).NozzleSize = DataToString(Me.ListView_TestData.Items(i).SubItems(11).Text)
            TestInfoData.TestData(i).Lp_In.L_Octave.F63 = DataToDbl(Me.ListView_TestData.Items(i).SubItems(12).Text)
            TestInfoData.TestData(i).Lp_In.L_Octave.F125 = DataToDbl(Me.ListView_TestData.Items(i).SubItems(13).Text)
            TestInfoData.TestData(i).Lp_In.L_Octave.F250 = DataToDbl(Me.ListView_TestData.Items(i).SubItems(14).Text)
            TestInfoData.TestData(i).Lp_In.L_Octave.F500 = DataToDbl(Me.ListView_TestData.Items(i).SubItems(15).Text)
            TestInfoData.TestData(i).Lp_In.L_Octave.F1000 = DataToDbl(Me.ListView_TestData.Items(i).SubItems(16).Text)
            TestInfoData.TestData(i).Lp_In.L_Octave.F2000 = DataToDbl(Me.ListView_TestData.Items(i).SubItems(17).Text)
            TestInfoData.TestData(i).Lp_In.L_Octave.F4000 = DataToDbl(Me.ListView_TestData.Items(i).SubItems(18).Text)
            TestInfoData.TestData(i).Lp_In.L_Octave.F8000 = DataToDbl(Me.ListView_TestData.Items(i).SubItems(19).Text)
            TestInfoData.TestData(i).Lp_In.LA = DataToDbl(Me.ListView_TestData.Items(i).SubItems(20).Text)
            TestInfoData.TestData(i).Lp_Out.L_Octave.F63 = DataToDbl(Me.ListView_TestData.Items(i).SubItems(21).Text)
            TestInfoData.TestData(i).Lp_Out.L_Octave.F125 = DataToDbl(Me.ListView_TestData.Items(i).SubItems(22).Text)
            TestInfoData.TestData(i).Lp_Out.L_Octave.F250 = DataToDbl(Me.ListView_TestData.Items(i).SubItems(23).Text)
            TestInfoData.TestData(i).Lp_Out.L_Octave.F500 = DataToDbl(Me.ListView_TestData.Items(i).SubItems(24).Text)
            TestInfoData.TestData(i).Lp_Out.L_Octave.F1000 = DataToDbl(Me.ListView_TestData.Items(i).SubItems(25).Text)
            TestInfoData.TestData(i).Lp_Out.L_Octave.F2000 = DataToDbl(Me.ListView_TestData.Items(i).SubItems(26).Text)
            TestInfoData.TestData(i).Lp_Out.L_Octave.F4000 = DataToDbl(Me.ListView_TestData.Items(i).SubItems(27).Text)
            TestInfoData.TestData(i).Lp_Out.L_Octave.F8000 = DataToDbl(Me.ListView_TestData.Items(i).SubItems(28).Text)
            TestInfoData.TestData(i).Lp_Out.LA = DataToDbl(Me.ListView_TestData.Items(i).SubItems(29).Text)
            TestInfoData.TestData(i).AuxFan = DataToInt(Me.ListView_TestData.Items(i).SubItems(30).Text)
        Next
        ' True means every header field passed its check and every row has been copied into the
        ' structure.
        Return True
    End Function

    ' *****************************************************************************************************
    ' 描述　: 保存数据到数据库
    ' 参数　: B TestInfoData 
    ' 返回　: 保存数据库成功返回True，否则返回False
    ' *****************************************************************************************************
    Private Function SaveData(ByVal TestInfoData As Class_MZProduct.TestInfoData) As Boolean
        '测试信息和测试数据入库原则：
        '先删除产品后，一次清空测试信息和测试数据两个数据表中的本产品的信息和数据
        '再执行入库，如果数据有原有，则直接继续入库，没有则无须删除直接入库

        Dim ProductBaseInfo(0 To 0) As Class_MZProduct.ProductBaseInfo
        Dim ErrMsg As String
        Dim TestInfo As New Class_MZProduct.TestInfo

        ' ErrMsg starts as "OK" and is passed by each g_MZFan call; the failure messages below
        ' show whatever text it holds at that point.
        ErrMsg = "OK"
        ' A result of 0 means the product is not registered, so the save is refused with a
        ' warning; any other result continues.
        If g_MZFan.IsProductExist(TestInfoData.TestInfo.ProductName, ErrMsg) = 0 Then
            MsgBox(TestInfoData.TestInfo.ProductName + LangConv("Form_import", "1617", "") + vbLf + LangConv("Form_import", "1618", ""), MsgBoxStyle.Exclamation)   '该产品尚未注册，如需继续，请先注册该产品信息！
            Return False
        End If
        ' If the TestID already exists, the save is refused when it belongs to another product,
        ' and for the same product the user must confirm the overwrite; answering No returns
        ' before anything is deleted or written.
        If g_MZFan.GetTestInfoByID(TestInfoData.TestInfo.TestID, TestInfo, ErrMsg) Then
            If TestInfoData.TestInfo.ProductName <> TestInfo.ProductName Then
                MsgBox(LangConv("Form_import", "1619", "") + TestInfo.ProductName + vbLf + LangConv("Form_import", "1620", ""), MsgBoxStyle.Critical)   '该试验编号已被其他产品占用：,请更换新的试验编号
                Return False
            End If
            If MsgBox(TestInfoData.TestInfo.TestID + LangConv("Form_import", "1621", ""), vbYesNo) = MsgBoxResult.No Then  '已存在相同编号的测试数据，是否覆盖原有数据？
                Return False
            End If
        End If
        Try
            '如果有则先删除再添加
            g_MZFan.DelTestInfoByID(TestInfoData.TestInfo.TestID, ErrMsg)
            ' The header is written first because each row carries its TestID; if the header
            ' fails, the message is shown and no rows are written.
            If g_MZFan.AddTestInfo(TestInfoData.TestInfo, ErrMsg) Then
                For i As Integer = 0 To TestInfoData.TestData.GetUpperBound(0)
                    ' This returns at the first row that fails. Rows already added and the new
                    ' TestInfo are removed here, and m_ImportedOK stays False.
                    If Not g_MZFan.AddTestData(TestInfoData.TestData(i), ErrMsg) Then
                        MsgBox(ErrMsg.ToString)
                        g_MZFan.DelTestInfoByID(TestInfoData.TestInfo.TestID, ErrMsg)
                        Return False
                    End If
                Next
            Else
                MsgBox(LangConv("Form_import", "1622", "") + ErrMsg.ToString) '标题头部信息导入数据库失败
                Return False
            End If

        Catch ex As System.Exception
            ' Any exception from the deletes or inserts is shown here and the method returns
            ' False, leaving m_ImportedOK unchanged.
            MsgBox(ex.Message)
            Return False
        End Try

        ' The log entry and the success flag are reached only after the header and every row were
        ' added.
        g_MZFan.WriteDBLog("执行导入单个产品测试数据：" + TestInfoData.TestInfo.ProductName)
        m_ImportedOK = True
        Return True
    End Function

    Private Sub Button_Close_Click(sender As Object, e As EventArgs) Handles Button_Close.Click
        ' Closing does not reset m_ImportedOK, so the caller can still read the result afterwards.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Leaving ProductName empty puts no limit on the product; a non-empty name means only data
    ''' whose product name matches it can be saved. SetLanStr must follow InitializeComponent,
    ''' because that call creates the controls whose text it sets.
    ''' </summary>
    Public Sub New(Optional ProductName As String = "")
        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        m_SpecifiedModel = ProductName

        SetLanStr()
    End Sub

End Class
