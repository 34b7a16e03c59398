' Two PDF-building jobs that share the class fields QP, _m_fandata and m_Values_PackSpec_EC.
' TestReport_AddTestData loads every test of the current product through Class_MZProduct and
' checks that each has data points. Only then does it draw, per test, a header row, an environment
' block and a grid of measured points, breaking pages at a y of 800. PackSpecEC_Generate must run
' its steps in order: start an A4 document, preset the spec values from product data, let the user
' edit them in a dialog, then lay out the landscape page and save it. It returns the saved path,
' or an empty string on cancel or failure.
Option Strict Off
Option Explicit On

Imports System.IO
Imports PrilaRen.PDFLIB
Imports PrilaRen.CLASS_MZProduct

Partial Public Class Class_SPecPDF



#Region "ECFAN包装技术规格"
    ''' <summary>
    ''' XPos and YPos are ByRef, and on return YPos holds the y just below the last drawn row, so
    ''' the caller can keep drawing there. Every row's right edge is 600 - XPos. With XPos = 20, the
    ''' last data column starts at 20 + 410 = 430 and is 600 - 40 - 410 = 150 wide, so it ends at
    ''' 580.
    ''' </summary>
    Private Sub TestReport_AddTestData(ByRef XPos As Double, ByRef YPos As Double)

        Dim i, j, k As Integer
        Dim ResultInfo As String = ""
        Dim mClass_MZProduct As Class_MZProduct = New Class_MZProduct
        Dim TestIDs(0) As String
        Dim tmpData()() As TestData
        Dim _cellheight As Integer = 15
        Dim DataCount() As Integer
        Dim TestNum As Integer
        Dim TestInfos() As TestInfo
        Dim TitleStr As String = ""
        Dim DataStr As String = ""
        ' TestIDs starts with one slot, but entries up to TestNum - 1 are read below, so this call
        ' has to fill it for that many tests.
        TestNum = mClass_MZProduct.GetTestIDByName_SortBySpeed(_m_fandata.ProductInfo.BaseInfo.ProductName, TestIDs, ResultInfo)
        ' With no tests, a message is shown and nothing is drawn, so XPos and YPos come back
        ' unchanged.
        If TestNum <= 0 Then
            MsgBox(LangConv("Class_SPecPDF", "0362", "")) '"还没有输入测试数据！")
            Exit Sub
        End If

        ' These three arrays are parallel, and index i refers to the same test in each.
        ReDim TestInfos(TestNum - 1)
        ReDim tmpData(TestNum - 1)
        ReDim DataCount(TestNum - 1)

        For i = 0 To TestNum - 1
            mClass_MZProduct.GetTestInfoByID(TestIDs(i), TestInfos(i), ResultInfo)
            ' The returned count is the number of data points for the test and bounds the row loop
            ' further down.
            DataCount(i) = mClass_MZProduct.GetTestDataByTestID(TestInfos(i).TestID, _m_fandata.ProductInfo.BaseInfo.ProductType, tmpData(i), ResultInfo)

            ' All tests are checked here, before anything is drawn. One test without data aborts
            ' the whole report and leaves the page untouched.
            If DataCount(i) <= 0 Then
                MsgBox(LangConv("Class_SPecPDF", "0363", "") & TestInfos(i).TestID) '"没有找到测试数据，测试_id= ")
                Exit Sub
            End If
        Next

        ' Alignment and text size are set once and apply to every cell drawn below.
        QP.SetTextAlign(1)
        QP.SetTextSize(12)


        For i = 0 To TestInfos.GetUpperBound(0)
            ' The block needs about 7 cell heights plus 15 points of space. With _cellheight = 15
            ' that is 120, so a test starting below y = 680 moves to a new page, where drawing
            ' resumes at 120 after TestReport_AddCommon runs.
            If YPos + _cellheight * 7 + 15 > 800 Then

                YPos = 120
                QP.NewPage()
                TestReport_AddCommon()

            End If

            ' Cells in a row follow each other with a one-point gap. This title is 100 wide, so
            ' its value cell starts at XPos + 101.
            SetTitleCell(LangConv("Class_SPecPDF", "0364", ""), 12, XPos, YPos, 100, _cellheight) '测试ID
            DataStr = TestInfos(i).TestID
            '设置颜色
            QP.SetTextColor(LineColorSet(i).R / 255, LineColorSet(i).G / 255, LineColorSet(i).B / 255)
            ' The motor type picks the second field of the row. If it is neither AC nor EC/DC, no
            ' value cell for the test ID is drawn at all.
            If _m_fandata.ProductInfo.BaseInfo.Motortype = "AC" Then
                If _m_fandata.ProductInfo.PhaseCount = 1 Then
                    ' A zero capacitor hides the capacitor pair. The ID cell then widens to 499 -
                    ' 2 * XPos, ending at XPos + 101 + 499 - 2 * XPos = 600 - XPos.
                    If TestInfos(i).Capacitor <> 0 Then
                        SetValueCell(DataStr, 12, XPos + 101, YPos, 200, _cellheight)
                        QP.SetTextColor(0, 0, 0)
                        TitleStr = LangConv("Class_SPecPDF", "0427", "")
                        SetTitleCell(TitleStr, 12, XPos + 302, YPos, 100, _cellheight) ''电容
                        DataStr = TestInfos(i).Capacitor & " uF"
                        ' XPos + 403 + (197 - 2 * XPos) also ends at 600 - XPos, so both layouts
                        ' share the same right edge.
                        SetValueCell(DataStr, 12, XPos + 403, YPos, 197 - 2 * XPos, _cellheight)
                    Else
                        SetValueCell(DataStr, 12, XPos + 101, YPos, 499 - 2 * XPos, _cellheight)
                    End If

                Else
                    ' For AC motors that are not single-phase, the literal "N/A" in Connection
                    ' hides the connection pair.
                    If TestInfos(i).Connection <> "N/A" Then
                        SetValueCell(DataStr, 12, XPos + 101, YPos, 200, _cellheight)
                        QP.SetTextColor(0, 0, 0)
                        TitleStr = LangConv("Class_SPecPDF", "0428", "")
                        SetTitleCell(TitleStr, 12, XPos + 302, YPos, 100, _cellheight) '接线方式
                        DataStr = TestInfos(i).Connection
                        SetValueCell(DataStr, 12, XPos + 403, YPos, 197 - 2 * XPos, _cellheight)
                    Else
                        SetValueCell(DataStr, 12, XPos + 101, YPos, 499 - 2 * XPos, _cellheight)
                    End If


                End If

            ElseIf _m_fandata.ProductInfo.BaseInfo.Motortype = "EC" Or _m_fandata.ProductInfo.BaseInfo.Motortype = "DC" Then
                ' For EC/DC motors the Connection field holds the supply voltage. It is shown with
                ' " VDC" only when it parses as a number; otherwise the ID cell fills the row.
                If IsNumeric(TestInfos(i).Connection) Then
                    SetValueCell(DataStr, 12, XPos + 101, YPos, 200, _cellheight)
                    QP.SetTextColor(0, 0, 0)
                    TitleStr = LangConv("Class_SPecPDF", "0429", "")
                    SetTitleCell(TitleStr, 12, XPos + 302, YPos, 100, _cellheight) '电压
                    DataStr = TestInfos(i).Connection & " VDC"
                    SetValueCell(DataStr, 12, XPos + 403, YPos, 197 - 2 * XPos, _cellheight)
                Else
                    SetValueCell(DataStr, 12, XPos + 101, YPos, 499 - 2 * XPos, _cellheight)
                End If


            End If
            ' Black is restored here because the branches without a second field never reset the
            ' colour.
            QP.SetTextColor(0, 0, 0)
            TitleStr = LangConv("Class_SPecPDF", "0365", "") '测试环境
            ' This title spans two rows: 2 * 15 + 1 = 31 high, covering rows at YPos + 17 and YPos
            ' + 33 when _cellheight is 15.
            SetTitleCell(TitleStr, 12, XPos, YPos + _cellheight + 2, 100, _cellheight * 2 + 1)
            TitleStr = LangConv("Class_SPecPDF", "0366", "") '出风口直径
            SetTitleCell(TitleStr, 12, XPos + 101, YPos + _cellheight + 2, 65, _cellheight)
            DataStr = TestInfos(i).OutletSize & " mm"
            SetValueCell(DataStr, 12, XPos + 167, YPos + _cellheight + 2, 60, _cellheight)
            TitleStr = LangConv("Class_SPecPDF", "0367", "") '出风口面积
            SetTitleCell(TitleStr, 12, XPos + 101, YPos + _cellheight * 2 + 3, 65, _cellheight)
            DataStr = TestInfos(i).OutletArea & " ㎡"
            SetValueCell(DataStr, 12, XPos + 167, YPos + _cellheight * 2 + 3, 60, _cellheight)
            TitleStr = LangConv("Class_SPecPDF", "0368", "") '温度
            SetTitleCell(TitleStr, 12, XPos + 228, YPos + _cellheight + 2, 65, _cellheight)
            DataStr = TestInfos(i).Temperature & " ℃"
            SetValueCell(DataStr, 12, XPos + 294, YPos + _cellheight + 2, 40, _cellheight)
            TitleStr = LangConv("Class_SPecPDF", "0369", "") '湿度
            SetTitleCell(TitleStr, 12, XPos + 228, YPos + _cellheight * 2 + 3, 65, _cellheight)
            DataStr = TestInfos(i).Humidity & " ％"
            SetValueCell(DataStr, 12, XPos + 294, YPos + _cellheight * 2 + 3, 40, _cellheight)
            TitleStr = LangConv("Class_SPecPDF", "0370", "") '大气压
            SetTitleCell(TitleStr, 12, XPos + 335, YPos + _cellheight + 2, 65, _cellheight)
            DataStr = TestInfos(i).BaroPressure & " kPa"
            ' The right-hand value cells end at XPos + 401 + (600 - 2 * XPos - 401) = 600 - XPos.
            SetValueCell(DataStr, 12, XPos + 401, YPos + _cellheight + 2, 600 - 2 * XPos - 401, _cellheight)
            TitleStr = LangConv("Class_SPecPDF", "0371", "") '空气密度
            SetTitleCell(TitleStr, 12, XPos + 335, YPos + _cellheight * 2 + 3, 65, _cellheight)
            DataStr = TestInfos(i).Density & " kg/m³"
            SetValueCell(DataStr, 12, XPos + 401, YPos + _cellheight * 2 + 3, 600 - 2 * XPos - 401, _cellheight)
            TitleStr = LangConv("Class_SPecPDF", "0372", "") '"测量数据"
            ' This row sits 5 points lower than the one-point gaps elsewhere. With _cellheight 15
            ' the rows sit at offsets 0, 17, 33, 53, 70, 85 and 101 from YPos.
            SetTitleCell(TitleStr, 12, XPos, YPos + _cellheight * 3 + 8, 600 - 2 * XPos, _cellheight)

            TitleStr = LangConv("Class_SPecPDF", "0373", "") '"电压"
            ' The grid has 11 columns at x offsets 0, 41, …, 410. Each is 40 wide with a one-point
            ' gap, and the last stretches to the right edge. The first header row holds the
            ' translated name and the second the unit.
            SetTitleCell(TitleStr, 12, XPos + 0, YPos + _cellheight * 4 + 10, 40, _cellheight)
            TitleStr = "V"
            SetTitleCell(TitleStr, 12, XPos + 0, YPos + _cellheight * 5 + 10, 40, _cellheight)
            TitleStr = LangConv("Class_SPecPDF", "0374", "") '"频率"
            SetTitleCell(TitleStr, 12, XPos + 41, YPos + _cellheight * 4 + 10, 40, _cellheight)
            TitleStr = "Hz"
            SetTitleCell(TitleStr, 12, XPos + 41, YPos + _cellheight * 5 + 10, 40, _cellheight)
            TitleStr = LangConv("Class_SPecPDF", "0375", "") '"转速"
            SetTitleCell(TitleStr, 12, XPos + 82, YPos + _cellheight * 4 + 10, 40, _cellheight)
            TitleStr = "r/min"
            SetTitleCell(TitleStr, 12, XPos + 82, YPos + _cellheight * 5 + 10, 40, _cellheight)
            TitleStr = LangConv("Class_SPecPDF", "0376", "") '"功率"
            SetTitleCell(TitleStr, 12, XPos + 123, YPos + _cellheight * 4 + 10, 40, _cellheight)
            TitleStr = "W"
            SetTitleCell(TitleStr, 12, XPos + 123, YPos + _cellheight * 5 + 10, 40, _cellheight)
            TitleStr = LangConv("Class_SPecPDF", "0377", "") '"电流"
            SetTitleCell(TitleStr, 12, XPos + 164, YPos + _cellheight * 4 + 10, 40, _cellheight)
            TitleStr = "A"
            SetTitleCell(TitleStr, 12, XPos + 164, YPos + _cellheight * 5 + 10, 40, _cellheight)
            TitleStr = LangConv("Class_SPecPDF", "0378", "") '"风量"
            SetTitleCell(TitleStr, 12, XPos + 205, YPos + _cellheight * 4 + 10, 40, _cellheight)
            TitleStr = "m³/h"
            SetTitleCell(TitleStr, 12, XPos + 205, YPos + _cellheight * 5 + 10, 40, _cellheight)
            TitleStr = LangConv("Class_SPecPDF", "0379", "") '"静压"
            SetTitleCell(TitleStr, 12, XPos + 246, YPos + _cellheight * 4 + 10, 40, _cellheight)
            TitleStr = "Pa"
            SetTitleCell(TitleStr, 12, XPos + 246, YPos + _cellheight * 5 + 10, 40, _cellheight)
            TitleStr = LangConv("Class_SPecPDF", "0380", "") '"动压"
            SetTitleCell(TitleStr, 12, XPos + 287, YPos + _cellheight * 4 + 10, 40, _cellheight)
            TitleStr = "Pa"
            SetTitleCell(TitleStr, 12, XPos + 287, YPos + _cellheight * 5 + 10, 40, _cellheight)
            TitleStr = LangConv("Class_SPecPDF", "0381", "") '总压
            SetTitleCell(TitleStr, 12, XPos + 328, YPos + _cellheight * 4 + 10, 40, _cellheight)
            TitleStr = "Pa"
            SetTitleCell(TitleStr, 12, XPos + 328, YPos + _cellheight * 5 + 10, 40, _cellheight)
            TitleStr = LangConv("Class_SPecPDF", "0382", "") '"静风压差"
            SetTitleCell(TitleStr, 12, XPos + 369, YPos + _cellheight * 4 + 10, 40, _cellheight)
            TitleStr = "Pa"
            SetTitleCell(TitleStr, 12, XPos + 369, YPos + _cellheight * 5 + 10, 40, _cellheight)
            TitleStr = LangConv("Class_SPecPDF", "0383", "")
            SetTitleCell(TitleStr, 12, XPos + 410, YPos + _cellheight * 4 + 10, 600 - 2 * XPos - 410, _cellheight)
            TitleStr = "mm"
            SetTitleCell(TitleStr, 12, XPos + 410, YPos + _cellheight * 5 + 10, 600 - 2 * XPos - 410, _cellheight)
            ' j is an Integer, so under Option Strict Off the Double row position is rounded here.
            j = YPos + _cellheight * 6 + 11

            ' A row that would cross y = 800 starts a new page at 120. The continuation page gets
            ' only data rows; the environment block and column headers are not repeated.
            For k = 0 To DataCount(i) - 1
                If j + _cellheight > 800 Then
                    QP.NewPage()
                    j = 120
                    YPos = 120
                    QP.SetFillColor(0.9, 0.9, 0.9)
                End If

                ' Voltage and frequency come from the test itself and repeat on every row. The
                ' other columns come from each data point.
                DataStr = TestInfos(i).Voltage
                SetValueCell(DataStr, 12, XPos, j, 40, _cellheight)

                DataStr = TestInfos(i).Frequency
                SetValueCell(DataStr, 12, XPos + 41, j, 40, _cellheight)

                DataStr = tmpData(i)(k).Speed
                SetValueCell(DataStr, 12, XPos + 82, j, 40, _cellheight)

                DataStr = tmpData(i)(k).Power
                SetValueCell(DataStr, 12, XPos + 123, j, 40, _cellheight)

                DataStr = tmpData(i)(k).Current
                SetValueCell(DataStr, 12, XPos + 164, j, 40, _cellheight)

                DataStr = tmpData(i)(k).AirFlow
                SetValueCell(DataStr, 12, XPos + 205, j, 40, _cellheight)

                DataStr = tmpData(i)(k).StPressure
                SetValueCell(DataStr, 12, XPos + 246, j, 40, _cellheight)

                DataStr = tmpData(i)(k).DnPressure
                SetValueCell(DataStr, 12, XPos + 287, j, 40, _cellheight)

                DataStr = tmpData(i)(k).TotalPressure
                SetValueCell(DataStr, 12, XPos + 328, j, 40, _cellheight)

                DataStr = tmpData(i)(k).PressureDifference
                SetValueCell(DataStr, 12, XPos + 369, j, 40, _cellheight)

                DataStr = tmpData(i)(k).NozzleSize
                SetValueCell(DataStr, 12, XPos + 410, j, 600 - 2 * XPos - 410, _cellheight)
                ' Each row advances 16 points: the cell height plus a one-point gap.
                j = j + _cellheight + 1

            Next


            ' A 10-point gap separates one test block from the next.
            YPos = j + 10

        Next

        ' This removes the gap added after the last test, so YPos ends at j, directly below the
        ' last row.
        YPos = YPos - 10
        '最后
    End Sub
    ''' <summary>
    ''' 生成ECFAN包装技术规格
    ''' </summary>
    ''' <param name="Data">技术规格具体数据</param>
    ''' <returns>文件名</returns>
    ''' <remarks></remarks>
    Public Function PackSpecEC_Generate(ByVal AirFlowFile As String, ByRef Data As PackSpecData_EC) As String

        ' The result stays empty unless saving succeeds. Cancel, a failed save and any exception
        ' all return an empty string.
        Dim mFileName As String = ""
        '建立新PDF文档


        QP.NewDocument()

        '设置坐标系,原点在左上角
        QP.SetOrigin(1)

        '设定画布大小
        QP.SetPageSize("A4")
        ' The file name is stored before the Try, so it is kept even when the dialog is cancelled.
        _m_AirFlowFile = AirFlowFile

        ' The dialog is declared outside the Try so Finally can dispose it. The Nothing check
        ' covers a failure in the preset or in the constructor.
        Dim NewForm As Dialog_ECSpecforPack = Nothing
        Try

            '根据数据库赋初值
            PackSpecEC_ValuesPreset(_m_fandata.ProductInfo.BaseInfo.ProductName)

            ' The dialog receives the preset values. Edits come back only through m_SpecValues,
            ' and only on OK.
            NewForm = New Dialog_ECSpecforPack(m_Values_PackSpec_EC)

            '显示并等待
            If NewForm.ShowDialog <> DialogResult.OK Then
                ' Returning from inside the Try still runs Finally, so the dialog is disposed on
                ' cancel too.
                Return ""
            End If
            m_Values_PackSpec_EC = NewForm.m_SpecValues

            '添加数据
            PackSpecEC_AddContent()

            ' For example, product "F100" with g_language "CN" gives
            ' StartupPath\SPecPDF\F100_ECPackSpec_CN.pdf. Saving again for the same product and
            ' language overwrites the file.
            mFileName = Application.StartupPath & "\SPecPDF\" & _m_fandata.ProductInfo.BaseInfo.ProductName & "_ECPackSpec_" & g_language & ".pdf"
            ' CreateDirectory does nothing if the folder exists, and File.Delete ignores a missing
            ' file. A file held open elsewhere makes Delete throw, which the Catch reports.
            IO.Directory.CreateDirectory(Application.StartupPath & "\SPecPDF\")
            IO.File.Delete(mFileName)
            ' Only a return value of 1 counts as success. Any other value shows the message and
            ' returns an empty string.
            If QP.SaveToFile(mFileName) = 1 Then
            Else
                MsgBox(LangConv("Class_SPecPDF", "0400", "")) '"打开PDF文档失败，请关闭文档后");
                Return ""
            End If
        Catch ex As Exception
            ' Any exception from the preset, the dialog, the layout or the file calls ends here.
            ' Its message is shown and an empty string is returned.
            MsgBox(ex.Message)
            Return ""
        Finally
            If NewForm IsNot Nothing Then
                NewForm.Dispose()
            End If
        End Try
        Return (mFileName)
    End Function
    ''' <summary>
    ''' 包装技术规格值预填充
    ''' </summary>
    ''' <param name="ProductName">产品型号</param>
    ''' <remarks></remarks>
    Private Sub PackSpecEC_ValuesPreset(ByVal ProductName As String)

        ' Rated values are copied from product base info with units appended. For example, Voltage
        ' 230 becomes "230 VAC" and Speed 2800 becomes "2800 r/min".
        m_Values_PackSpec_EC.ECPackSpecTable.ProductName = ProductName
        m_Values_PackSpec_EC.SupplyVoltage = _m_fandata.ProductInfo.PhaseName & "AC"
        m_Values_PackSpec_EC.Nvoltage = _m_fandata.ProductInfo.BaseInfo.Voltage & " VAC"
        m_Values_PackSpec_EC.Ncurrent = _m_fandata.ProductInfo.BaseInfo.Current & " A"
        m_Values_PackSpec_EC.Npower = _m_fandata.ProductInfo.BaseInfo.Power & " W"
        m_Values_PackSpec_EC.Nspeed = _m_fandata.ProductInfo.BaseInfo.Speed & " r/min"
        '2020-1-16 增加铭牌号
        m_Values_PackSpec_EC.ECPackSpecTable.NamePlateID = _m_fandata.ProductInfo.BaseInfo.NamePlateID
        m_Values_PackSpec_EC.NamePlatePic = _m_fandata.ProductInfo.NamePlate
        ' In VB, comparing a String with Nothing also treats "" as Nothing, so an empty stored
        ' name counts as no saved record. When a record exists, it replaces the whole table,
        ' including the ProductName and NamePlateID assigned just above.
        If _m_fandata.ECPackSpecData.ProductName <> Nothing Then
            m_Values_PackSpec_EC.ECPackSpecTable = _m_fandata.ECPackSpecData
        Else

            ' Without a saved record, the table gets fixed bilingual defaults. Maximum values are
            ' placeholders of zero with units, for the user to edit in the dialog.
            m_Values_PackSpec_EC.SupplyVoltage = _m_fandata.ProductInfo.PhaseName & "AC"
            m_Values_PackSpec_EC.ECPackSpecTable.MaxCurrent = "0" & " A"

            m_Values_PackSpec_EC.ECPackSpecTable.MaxPower = "0" & " W"

            m_Values_PackSpec_EC.ECPackSpecTable.MaxSpeed = "0" & " r/min"

            m_Values_PackSpec_EC.ECPackSpecTable.ControlBox_Ch = "压铸铝"
            m_Values_PackSpec_EC.ECPackSpecTable.ControlBox_En = "Die-cast aluminium"

            m_Values_PackSpec_EC.ECPackSpecTable.MotorDesc_Ch = "EC外转子电机 带堵转和缺相保护"
            m_Values_PackSpec_EC.ECPackSpecTable.MotorDesc_En = "EC external rotor with locked-rotor and mispolarity protection"

            m_Values_PackSpec_EC.ECPackSpecTable.SpeedSet_Ch = "0~10V(max. = 10 mA)  PWM VSP"
            m_Values_PackSpec_EC.ECPackSpecTable.SpeedFeed_Ch = "每转反馈脉冲数量可按需求设定"
            m_Values_PackSpec_EC.ECPackSpecTable.SpeedFeed_En = "Pulse count per revolution can be set as requirements"

            m_Values_PackSpec_EC.ECPackSpecTable.CLineSpec_Ch = "4芯线缆,长度根据客户需求定制"
            m_Values_PackSpec_EC.ECPackSpecTable.CLineSpec_En = "4-cores cable,length according to customer requirements"

            m_Values_PackSpec_EC.ECPackSpecTable.ClineBlue_Ch = "信号地"
            m_Values_PackSpec_EC.ECPackSpecTable.ClineBlue_En = "GND"

            m_Values_PackSpec_EC.ECPackSpecTable.CLineYellow_Ch = "控制信号输入"
            m_Values_PackSpec_EC.ECPackSpecTable.CLineYellow_En = "Control signal input"

            m_Values_PackSpec_EC.ECPackSpecTable.CLineRed_Ch = "+10V 电压输出"
            m_Values_PackSpec_EC.ECPackSpecTable.CLineRed_En = "Voltage output"

            m_Values_PackSpec_EC.ECPackSpecTable.CLineWhite_Ch = "转速信号:每转输出2个脉冲"
            m_Values_PackSpec_EC.ECPackSpecTable.CLineWhite_En = "Tach output:Two pulses per revolution"

            ' The power-cable texts depend on phase count. Only 3 and 1 are handled, and any other
            ' count leaves these fields as they were. The single-phase branch sets no brown-wire
            ' text.
            If _m_fandata.ProductInfo.PhaseCount = 3 Then
                m_Values_PackSpec_EC.ECPackSpecTable.PLineSpec_Ch = "4芯线缆,长度根据客户需求定制"
                m_Values_PackSpec_EC.ECPackSpecTable.PLineSpec_En = "4-cores cable(L1/L2/L3/PE),length according to customer requirements"

                m_Values_PackSpec_EC.ECPackSpecTable.PLineBrown_Ch = "L1"
                m_Values_PackSpec_EC.ECPackSpecTable.PLineBlue_Ch = "L2"
                m_Values_PackSpec_EC.ECPackSpecTable.PLineBlack_Ch = "L3"

                m_Values_PackSpec_EC.ECPackSpecTable.PLineYGreen_Ch = "接地保护线"
                m_Values_PackSpec_EC.ECPackSpecTable.PLineYGreen_En = "Protective earth"
                '电源单相的时候
            ElseIf _m_fandata.ProductInfo.PhaseCount = 1 Then
                m_Values_PackSpec_EC.ECPackSpecTable.PLineSpec_Ch = "3芯线缆,长度根据客户需求定制"
                m_Values_PackSpec_EC.ECPackSpecTable.PLineSpec_En = "3-cores(L/N/PE),length according to customer requirements"



                m_Values_PackSpec_EC.ECPackSpecTable.PLineBlue_Ch = "N"
                m_Values_PackSpec_EC.ECPackSpecTable.PLineBlack_Ch = "L"

                m_Values_PackSpec_EC.ECPackSpecTable.PLineYGreen_Ch = "接地保护线"
                m_Values_PackSpec_EC.ECPackSpecTable.PLineYGreen_En = "Protective earth"
            End If


            ' The edition starts at "A" and the other identifiers are cleared. The five extension
            ' titles are emptied, so AddContent adds no extra rows for them.
            m_Values_PackSpec_EC.ECPackSpecTable.Edition = "A"
            m_Values_PackSpec_EC.ECPackSpecTable.FigureNo = ""
            m_Values_PackSpec_EC.ECPackSpecTable.MaterialNo = ""
            m_Values_PackSpec_EC.ECPackSpecTable.Weight = ""
            m_Values_PackSpec_EC.ECPackSpecTable.Number = ""
            m_Values_PackSpec_EC.ECPackSpecTable.Ratio = ""

            m_Values_PackSpec_EC.ECPackSpecTable.Ext1_Title_CH = ""
            m_Values_PackSpec_EC.ECPackSpecTable.Ext1_Title_EN = ""
            m_Values_PackSpec_EC.ECPackSpecTable.Ext1_Desc_CH = ""
            m_Values_PackSpec_EC.ECPackSpecTable.Ext1_Desc_EN = ""

            m_Values_PackSpec_EC.ECPackSpecTable.Ext2_Title_CH = ""
            m_Values_PackSpec_EC.ECPackSpecTable.Ext2_Title_EN = ""
            m_Values_PackSpec_EC.ECPackSpecTable.Ext2_Desc_CH = ""
            m_Values_PackSpec_EC.ECPackSpecTable.Ext2_Desc_EN = ""

            m_Values_PackSpec_EC.ECPackSpecTable.Ext3_Title_CH = ""
            m_Values_PackSpec_EC.ECPackSpecTable.Ext3_Title_EN = ""
            m_Values_PackSpec_EC.ECPackSpecTable.Ext3_Desc_CH = ""
            m_Values_PackSpec_EC.ECPackSpecTable.Ext3_Desc_EN = ""

            m_Values_PackSpec_EC.ECPackSpecTable.Ext4_Title_CH = ""
            m_Values_PackSpec_EC.ECPackSpecTable.Ext4_Title_EN = ""
            m_Values_PackSpec_EC.ECPackSpecTable.Ext4_Desc_CH = ""
            m_Values_PackSpec_EC.ECPackSpecTable.Ext4_Desc_EN = ""

            m_Values_PackSpec_EC.ECPackSpecTable.Ext5_Title_CH = ""
            m_Values_PackSpec_EC.ECPackSpecTable.Ext5_Title_EN = ""
            m_Values_PackSpec_EC.ECPackSpecTable.Ext5_Desc_CH = ""
            m_Values_PackSpec_EC.ECPackSpecTable.Ext5_Desc_EN = ""


        End If


    End Sub
    ''' <summary>
    ''' 生成ECFAN包装技术规格内容
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub PackSpecEC_AddContent()
        Dim PageHeight, PageWidth, PosX, PosY As Double
        Dim RowHeight As Double
        Dim Rows As Integer
        Dim PosX3 As Double
        Dim PosY3 As Integer

        '页面大小，12pt,A4,纸张高度840，宽度595
        QP.SetPageSize("A4 Landscape")

        '页面大小
        PageHeight = QP.PageHeight()
        ' Both dimensions are read after the switch to landscape, so all layout below uses the
        ' rotated page.
        PageWidth = QP.PageWidth()

        ' The border sits 19 points from every edge, so its width and height are the page size
        ' minus 2 * 19 = 38.
        PosX = 19
        PosY = 19
        QP.DrawBox(PosX, PosY, PageWidth - 38, PageHeight - 38, 0)

        ' The row width lives in a class field rather than a parameter. It is set here, before any
        ' section method runs.
        m_PackSpec_RowWidth = 310

        '储存行数
        Rows = 25
        '2020-1-14 增加来自商品的行数
        If m_Values_PackSpec_EC.ECPackSpecTable.Ext1_Title_CH.Length > 0 Then
            ' Extension rows count only while the titles are filled in sequence. With Ext1 and
            ' Ext3 set but Ext2 empty, Rows is 26, and Ext3 adds no row.
            Rows += 1
            If m_Values_PackSpec_EC.ECPackSpecTable.Ext2_Title_CH.Length > 0 Then
                Rows += 1
                If m_Values_PackSpec_EC.ECPackSpecTable.Ext3_Title_CH.Length > 0 Then
                    Rows += 1
                    If m_Values_PackSpec_EC.ECPackSpecTable.Ext4_Title_CH.Length > 0 Then
                        Rows += 1
                        If m_Values_PackSpec_EC.ECPackSpecTable.Ext5_Title_CH.Length > 0 Then
                            Rows += 1
                        End If
                    End If
                End If
            End If
        End If
        '每行高度
        RowHeight = (PageHeight - 40) / Rows - 1
        ' RowHeight divides the height inside the margins by the row count, less one point. A
        ' landscape A4 height of about 595 with 25 rows gives (595 - 40) / 25 - 1 = 21.2.
        PosY = PosY + 1
        '添加基本信息
        Call PackSpecEC_AddTechData(PosY, RowHeight)

        PosY = PosY + 1

        '添加材料信息
        Call PackSpecEC_AddMaterial(PosY, RowHeight)

        PosY = PosY + 1

        '添加电机信息
        Call PackSpecEC_AddMotorInfo(PosY, RowHeight)
        PosY = PosY + 1
        '添加信号线
        PackSpecEC_AddControlCableInfo(PosY, RowHeight)
        PosY = PosY + 1
        PackSpecEC_AddSupplyCableInfo(PosY, RowHeight)
        PosY = PosY + 1

        '添加额定信息
        PackSpecEC_AddPlateInfo(PosY, RowHeight)

        ' The legend and image go in a second column at x = 350. PosY3 starts at the border's
        ' bottom edge and, being an Integer, holds a rounded value.
        PosX3 = 350
        PosY3 = QP.PageHeight() - 19
        Call PackSpecEC_AddLegendInfo(PosX3, PosY3)

        ' PosX3 is set to 350 again so the image starts in the same column whatever the legend
        ' call left in it. PosY3 is not reset.
        PosX3 = 350
        Call PackSpecEC_AddImageInfo(PosX3, PosY3)
        '设置属性
        Call CompactSpec_SetPDFInfo()

    End Sub

#End Region

End Class
