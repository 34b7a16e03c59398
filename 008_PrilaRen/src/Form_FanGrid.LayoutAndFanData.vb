' Draws the installation layout preview for a chosen result and supplies the fan data and
' fan-count estimate behind the grid selection. ShowInstallLayout turns a result's row layout into
' a panel of scaled PictureBoxes with the same aspect ratio as the overall size. ShowAboutDP
' rebuilds each test curve of the fan at m_CurrentShowIndex, flattens it through ConvertTestData,
' asks DPCalcByNearCurve for the performance at a clicked point, then appends that to
' ListView_DPPara and to the m_Airflow_DPClick series. GetAllECPlugFans loads candidate EC fans
' from the database, TestDataUpdateAsDensity rescales test data to a required density, and
' CalcTypeNumber sizes a fan count from GetMaxAirflow. GetMaxAirflow reorders the curve array it
' is given, and the caller sees that new order.
Partial Public Class Form_FanGrid
    Inherits System.Windows.Forms.Form

#Region "單機變數定義"
    '定義曲線

    '曲線相關資料
#End Region

#Region "SubRoutine展示單機安裝排布圖"
    '功能：展示單機安裝排布圖
    '輸入：Index 解決方案中所選結果index
    '輸出：None
    Private Sub ShowInstallLayout(ByVal Index As Integer)
        ' Children are disposed from the last index down, because disposing a control takes it out
        ' of the collection and a forward loop would skip every other one.
        For k As Integer = Panel_Illust.Controls.Count - 1 To 0 Step -1
            Panel_Illust.Controls(k).Dispose()
        Next
        Panel_Illust.Controls.Clear()
        Dim i, j, Rownumber As Integer
        ' Slots are filled by the running Rownumber across all rows, so FanCount must be at least
        ' the sum of the FanRows entries.
        Dim OutPicItem() As PictureBox = New PictureBox(m_ResultFans(Index).FanCount - 1) {}
        Dim ItmeNumber, Width_Item, Height_Item, Width_Grid, Height_Grid, width_R, Height_R As Integer
        Dim TotalWidth As Integer
        Dim TotalHeight As Integer

        ' With no space limit, the size boxes show the layout's own size. Width is the unit width
        ' times the count in the first row, and height is the unit height times the number of
        ' rows. For example, SizeW 600, SizeH 500 and FanRows {3,3} give 1800 × 1000.
        If CheckBox_SpaceLimit.Checked = False Then     '未限制空間尺寸
            TextBox_Width.Text = m_ResultFans(Index).LayOut.SizeW * m_ResultFans(Index).LayOut.FanRows(0)
            TextBox_Height.Text = m_ResultFans(Index).LayOut.SizeH * m_ResultFans(Index).LayOut.FanRows.Length

        End If


        ' Val reads only a leading number, so a blank or non-numeric box gives 0 and ends the
        ' method at the zero check below.
        TotalWidth = Val(TextBox_Width.Text)
        TotalHeight = Val(TextBox_Height.Text)

        Label_Illust.Text = Class_LanguageString.LangConv("Form_FanGrid", "2466", "") & "(" & TotalWidth & "×" & TotalHeight & ") mm"

        ' The panel starts as the full free area and then one side is shrunk to keep
        ' TotalWidth:TotalHeight. If the derived side overflows, that side is clamped and the
        ' other is recomputed. For example, a free area of 800×400 with a total of 1800×1000 gives
        ' a height of 444, which is over 400, so the height becomes 400 and the width 400×1.8 =
        ' 720.
        Panel_Illust.Width = SplitContainer1.Panel2.Width - 5
        Panel_Illust.Height = SplitContainer1.Panel2.Height - 15
        ' This return comes before any division by a total. The old pictures are already gone, so
        ' the panel is left empty at full size.
        If TotalWidth = 0 OrElse TotalHeight = 0 Then Return
        If Panel_Illust.Width >= Panel_Illust.Height Then
            If TotalWidth >= TotalHeight Then
                Panel_Illust.Height = Panel_Illust.Width * (TotalHeight / TotalWidth)
                If Panel_Illust.Height > SplitContainer1.Panel2.Height - 15 Then
                    Panel_Illust.Height = SplitContainer1.Panel2.Height - 15
                    Panel_Illust.Width = Panel_Illust.Height * (TotalWidth / TotalHeight)
                End If
            Else
                Panel_Illust.Width = Panel_Illust.Height * (TotalWidth / TotalHeight)
                If Panel_Illust.Width > SplitContainer1.Panel2.Width - 5 Then
                    Panel_Illust.Width = SplitContainer1.Panel2.Width - 5
                    Panel_Illust.Height = Panel_Illust.Width * (TotalHeight / TotalWidth)
                End If
            End If
        Else
            If TotalWidth >= TotalHeight Then
                Panel_Illust.Width = Panel_Illust.Height * (TotalWidth / TotalHeight)
                If Panel_Illust.Width > SplitContainer1.Panel2.Width - 5 Then
                    Panel_Illust.Width = SplitContainer1.Panel2.Width - 5
                    Panel_Illust.Height = Panel_Illust.Width * (TotalHeight / TotalWidth)
                End If
            Else
                Panel_Illust.Height = Panel_Illust.Width * (TotalHeight / TotalWidth)
                If Panel_Illust.Height > SplitContainer1.Panel2.Height - 15 Then
                    Panel_Illust.Height = SplitContainer1.Panel2.Height - 15
                    Panel_Illust.Width = Panel_Illust.Height * (TotalWidth / TotalHeight)
                End If
            End If
        End If

        ItmeNumber = m_ResultFans(Index).LayOut.FanRows.Length

        Rownumber = 0 '索引计数
        For i = 0 To ItmeNumber - 1
            For j = 0 To m_ResultFans(Index).LayOut.FanRows(i) - 1
                ' A cell's width depends on its own row's fan count, so a row with fewer fans gets
                ' wider cells. Every row gets the same height, and the integer assignment rounds.
                Width_Item = Panel_Illust.Width / (m_ResultFans(Index).LayOut.FanRows(i))
                Height_Item = Panel_Illust.Height / (m_ResultFans(Index).LayOut.FanRows.Length)

                ' Each picture is the cell size divided by 1.2 and is offset by a tenth of its own
                ' size, which centres it. For example, a 240 cell gives a 200 picture that spans
                ' 20 to 220.
                Width_Grid = Width_Item / 1.2
                Height_Grid = Height_Item / 1.2

                OutPicItem(Rownumber) = New PictureBox
                With OutPicItem(Rownumber)
                    .Name = "Grid_" & Rownumber
                    .Location = New System.Drawing.Point(j * Width_Item + 0.1 * Width_Grid, i * Height_Item + 0.1 * Height_Grid)
                    .Width = Width_Grid: .Height = Height_Grid
                    .SizeMode = PictureBoxSizeMode.Zoom
                    .Image = My.Resources.Product051       'VB方式不同於C#，取Pic最簡單用法
                    .Show()
                End With
                '此处为添加控件的语句

                Panel_Illust.Controls.Add(OutPicItem(Rownumber))
                ' The counter runs across rows, so names Grid_0, Grid_1 and so on follow row-major
                ' order and stay unique.
                Rownumber = Rownumber + 1
            Next
        Next

    End Sub
#End Region


#Region "FanTestData类型转换?????"
    ''' <summary>
    ''' Flattens the list of point records into parallel arrays, one per quantity, each as long as
    ''' the point count. GetUpperBound(0) and Length - 1 give the same bound. An empty TestData
    ''' gives zero-length arrays and no loop passes, and ByRef hands the new arrays to the caller's
    ''' structure.
    ''' </summary>
    Private Sub ConvertTestData(ByVal TestInfoData As Class_MZProduct.TestInfoData, ByRef FanTestData As Form_Curve.FanTestData)
        ReDim FanTestData.Airflow(TestInfoData.TestData.GetUpperBound(0))
        ReDim FanTestData.StPressure(TestInfoData.TestData.GetUpperBound(0))
        ReDim FanTestData.DynamicPressure(TestInfoData.TestData.GetUpperBound(0))
        ReDim FanTestData.TotalPressure(TestInfoData.TestData.Length - 1)
        ReDim FanTestData.Speed(TestInfoData.TestData.Length - 1)
        ReDim FanTestData.PowerInput(TestInfoData.TestData.Length - 1)
        ReDim FanTestData.Current(TestInfoData.TestData.Length - 1)
        ReDim FanTestData.Eff_S(TestInfoData.TestData.Length - 1)
        ReDim FanTestData.Eff_T(TestInfoData.TestData.Length - 1)
        ReDim FanTestData.Lp63_In(TestInfoData.TestData.Length - 1)
        ReDim FanTestData.Lp125_In(TestInfoData.TestData.Length - 1)
        ReDim FanTestData.Lp250_In(TestInfoData.TestData.Length - 1)
        ReDim FanTestData.Lp500_In(TestInfoData.TestData.Length - 1)
        ReDim FanTestData.Lp1000_In(TestInfoData.TestData.Length - 1)
        ReDim FanTestData.Lp2000_In(TestInfoData.TestData.Length - 1)
        ReDim FanTestData.Lp4000_In(TestInfoData.TestData.Length - 1)
        ReDim FanTestData.Lp8000_In(TestInfoData.TestData.Length - 1)
        ReDim FanTestData.LpA_In(TestInfoData.TestData.Length - 1)
        ReDim FanTestData.Lw63_In(TestInfoData.TestData.Length - 1)
        ReDim FanTestData.Lw125_In(TestInfoData.TestData.Length - 1)
        ReDim FanTestData.Lw250_In(TestInfoData.TestData.Length - 1)
        ReDim FanTestData.Lw500_In(TestInfoData.TestData.Length - 1)
        ReDim FanTestData.Lw1000_In(TestInfoData.TestData.Length - 1)
        ReDim FanTestData.Lw2000_In(TestInfoData.TestData.Length - 1)
        ReDim FanTestData.Lw4000_In(TestInfoData.TestData.Length - 1)
        ReDim FanTestData.Lw8000_In(TestInfoData.TestData.Length - 1)
        ReDim FanTestData.LwA_In(TestInfoData.TestData.Length - 1)
        ReDim FanTestData.Lp63_Out(TestInfoData.TestData.Length - 1)
        ReDim FanTestData.Lp125_Out(TestInfoData.TestData.Length - 1)
        ReDim FanTestData.Lp250_Out(TestInfoData.TestData.Length - 1)
        ReDim FanTestData.Lp500_Out(TestInfoData.TestData.Length - 1)
        ReDim FanTestData.Lp1000_Out(TestInfoData.TestData.Length - 1)
        ReDim FanTestData.Lp2000_Out(TestInfoData.TestData.Length - 1)
        ReDim FanTestData.Lp4000_Out(TestInfoData.TestData.Length - 1)
        ReDim FanTestData.Lp8000_Out(TestInfoData.TestData.Length - 1)
        ReDim FanTestData.LpA_Out(TestInfoData.TestData.Length - 1)
        ReDim FanTestData.Lw63_Out(TestInfoData.TestData.Length - 1)
        ReDim FanTestData.Lw125_Out(TestInfoData.TestData.Length - 1)
        ReDim FanTestData.Lw250_Out(TestInfoData.TestData.Length - 1)
        ReDim FanTestData.Lw500_Out(TestInfoData.TestData.Length - 1)
        ReDim FanTestData.Lw1000_Out(TestInfoData.TestData.Length - 1)
        ReDim FanTestData.Lw2000_Out(TestInfoData.TestData.Length - 1)
        ReDim FanTestData.Lw4000_Out(TestInfoData.TestData.Length - 1)
        ReDim FanTestData.Lw8000_Out(TestInfoData.TestData.Length - 1)
        ReDim FanTestData.LwA_Out(TestInfoData.TestData.Length - 1)

        'Paraneter
        For ii = 0 To TestInfoData.TestData.GetUpperBound(0)

            FanTestData.Airflow(ii) = TestInfoData.TestData(ii).AirFlow
            FanTestData.StPressure(ii) = TestInfoData.TestData(ii).StPressure
            FanTestData.DynamicPressure(ii) = TestInfoData.TestData(ii).DnPressure
            FanTestData.TotalPressure(ii) = TestInfoData.TestData(ii).TotalPressure
            FanTestData.Speed(ii) = TestInfoData.TestData(ii).Speed
            FanTestData.PowerInput(ii) = TestInfoData.TestData(ii).Power
            FanTestData.Current(ii) = TestInfoData.TestData(ii).Current
            ' Efficiencies are not copied from the record but computed by FanEffCalc from airflow,
            ' power and the matching pressure: static pressure for Eff_S and total pressure for
            ' Eff_T.
            FanTestData.Eff_S(ii) = Class_Function.FanEffCalc(TestInfoData.TestData(ii).AirFlow, _
                                               TestInfoData.TestData(ii).StPressure, _
                                               TestInfoData.TestData(ii).Power)
            FanTestData.Eff_T(ii) = Class_Function.FanEffCalc(TestInfoData.TestData(ii).AirFlow, _
                                               TestInfoData.TestData(ii).TotalPressure, _
                                               TestInfoData.TestData(ii).Power)

            ' Each of the four level groups (Lp_In, Lw_In, Lp_Out, Lw_Out) copies its eight octave
            ' fields, F63 to F8000, plus LA into same-named arrays.
            FanTestData.Lp63_In(ii) = TestInfoData.TestData(ii).Lp_In.L_Octave.F63
            FanTestData.Lp125_In(ii) = TestInfoData.TestData(ii).Lp_In.L_Octave.F125
            FanTestData.Lp250_In(ii) = TestInfoData.TestData(ii).Lp_In.L_Octave.F250
            FanTestData.Lp500_In(ii) = TestInfoData.TestData(ii).Lp_In.L_Octave.F500
            FanTestData.Lp1000_In(ii) = TestInfoData.TestData(ii).Lp_In.L_Octave.F1000
            FanTestData.Lp2000_In(ii) = TestInfoData.TestData(ii).Lp_In.L_Octave.F2000
            FanTestData.Lp4000_In(ii) = TestInfoData.TestData(ii).Lp_In.L_Octave.F4000
            FanTestData.Lp8000_In(ii) = TestInfoData.TestData(ii).Lp_In.L_Octave.F8000
            FanTestData.LpA_In(ii) = TestInfoData.TestData(ii).Lp_In.LA


            FanTestData.Lw63_In(ii) = TestInfoData.TestData(ii).Lw_In.L_Octave.F63
            FanTestData.Lw125_In(ii) = TestInfoData.TestData(ii).Lw_In.L_Octave.F125
            FanTestData.Lw250_In(ii) = TestInfoData.TestData(ii).Lw_In.L_Octave.F250
            FanTestData.Lw500_In(ii) = TestInfoData.TestData(ii).Lw_In.L_Octave.F500
            FanTestData.Lw1000_In(ii) = TestInfoData.TestData(ii).Lw_In.L_Octave.F1000
            FanTestData.Lw2000_In(ii) = TestInfoData.TestData(ii).Lw_In.L_Octave.F2000
            FanTestData.Lw4000_In(ii) = TestInfoData.TestData(ii).Lw_In.L_Octave.F4000
            FanTestData.Lw8000_In(ii) = TestInfoData.TestData(ii).Lw_In.L_Octave.F8000
            FanTestData.LwA_In(ii) = TestInfoData.TestData(ii).Lw_In.LA

            FanTestData.Lp63_Out(ii) = TestInfoData.TestData(ii).Lp_Out.L_Octave.F63
            FanTestData.Lp125_Out(ii) = TestInfoData.TestData(ii).Lp_Out.L_Octave.F125
            FanTestData.Lp250_Out(ii) = TestInfoData.TestData(ii).Lp_Out.L_Octave.F250
            FanTestData.Lp500_Out(ii) = TestInfoData.TestData(ii).Lp_Out.L_Octave.F500
            FanTestData.Lp1000_Out(ii) = TestInfoData.TestData(ii).Lp_Out.L_Octave.F1000
            FanTestData.Lp2000_Out(ii) = TestInfoData.TestData(ii).Lp_Out.L_Octave.F2000
            FanTestData.Lp4000_Out(ii) = TestInfoData.TestData(ii).Lp_Out.L_Octave.F4000
            FanTestData.Lp8000_Out(ii) = TestInfoData.TestData(ii).Lp_Out.L_Octave.F8000
            FanTestData.LpA_Out(ii) = TestInfoData.TestData(ii).Lp_Out.LA

            FanTestData.Lw63_Out(ii) = TestInfoData.TestData(ii).Lw_Out.L_Octave.F63
            FanTestData.Lw125_Out(ii) = TestInfoData.TestData(ii).Lw_Out.L_Octave.F125
            FanTestData.Lw250_Out(ii) = TestInfoData.TestData(ii).Lw_Out.L_Octave.F250
            FanTestData.Lw500_Out(ii) = TestInfoData.TestData(ii).Lw_Out.L_Octave.F500
            FanTestData.Lw1000_Out(ii) = TestInfoData.TestData(ii).Lw_Out.L_Octave.F1000
            FanTestData.Lw2000_Out(ii) = TestInfoData.TestData(ii).Lw_Out.L_Octave.F2000
            FanTestData.Lw4000_Out(ii) = TestInfoData.TestData(ii).Lw_Out.L_Octave.F4000
            FanTestData.Lw8000_Out(ii) = TestInfoData.TestData(ii).Lw_Out.L_Octave.F8000
            FanTestData.LwA_Out(ii) = TestInfoData.TestData(ii).Lw_Out.LA
        Next

        ' The Connection text is read numerically and rounded to one decimal, and a non-numeric
        ' value gives 0. GetMaxAirflow orders curves by the same numeric reading.
        FanTestData.CtrlVoltage = Math.Round(Val(TestInfoData.TestInfo.Connection), 1)

    End Sub
#End Region

#Region "SubRoutine测试数据更新"
    '功能：测试数据密度更新
    '输入：TestInfoData_Src 原测试数据，未经过密度校正的
    '输入：density 用户需求密度
    '输出：TestInfoData_Density 校正后的测试数据
    Private Sub TestDataUpdateAsDensity(ByVal TestInfoData_Src() As Class_MZProduct.TestInfoData, ByRef TestInfoData_Density() As Class_MZProduct.TestInfoData, ByVal density As Double)
        ' Each record is copied first, and then its pressures, power and current are multiplied by
        ' density/1.2, while airflow and speed stay as measured. For example, density 1.0 gives a
        ' factor of 0.8333, so 600 Pa becomes 500 Pa.
        Dim j, i As Integer
        ' The output array is replaced as a whole, and an empty source gives an empty output.
        ReDim TestInfoData_Density(TestInfoData_Src.Length - 1)

        For i = 0 To TestInfoData_Src.Length - 1
            Class_Function.TestInfoDataCopy(TestInfoData_Src(i), TestInfoData_Density(i))

            For j = 0 To TestInfoData_Src(i).TestData.Length - 1  '对测试数据按照密度进行转化
                TestInfoData_Density(i).TestData(j).StPressure = TestInfoData_Density(i).TestData(j).StPressure * (density / 1.2)
                TestInfoData_Density(i).TestData(j).DnPressure = TestInfoData_Src(i).TestData(j).DnPressure * (density / 1.2)
                TestInfoData_Density(i).TestData(j).TotalPressure = TestInfoData_Src(i).TestData(j).TotalPressure * (density / 1.2)
                TestInfoData_Density(i).TestData(j).Power = TestInfoData_Src(i).TestData(j).Power * (density / 1.2)
                TestInfoData_Density(i).TestData(j).Current = TestInfoData_Src(i).TestData(j).Current * (density / 1.2)
            Next
        Next

    End Sub
#End Region

#Region "SubRoutine展示风机同静压点的性能参数"
    '功能：展示风机同静压点的性能参数
    '输入：Airflow 用户选点风量
    '输入：StPressure 用户选点静压
    '输出：None
    Private Sub ShowAboutDP(ByVal Airflow As Double, ByVal StPressure As Double)
        Dim TestNum, i As Integer       '测试数据数量
        Dim ReasultTechParas, TechParas As Class_Function.TechParas
        Dim IsResultOK As Integer
        Dim NearestCurve As Integer
        Dim TestInfoData() As Class_MZProduct.TestInfoData
        Dim FanTestData() As Form_Curve.FanTestData
        Dim ResultDP As GridDPParas '用户所选点对应的同风机信息
        Dim ItemData As ListViewItem

        ' m_FanList and m_ResultFans are read at the same m_CurrentShowIndex, so the two lists
        ' must stay aligned. Each curve is rebuilt through CalcPerformanceData with the result's
        ' fan count and then flattened for the lookup.
        TestNum = m_FanList(m_CurrentShowIndex).TestInfoData.Length
        ReDim TestInfoData(TestNum - 1)
        ReDim FanTestData(TestNum - 1)
        For i = 0 To TestNum - 1
            TestInfoData(i).TestInfo = m_FanList(m_CurrentShowIndex).TestInfoData(i).TestInfo
            TestInfoData(i).TestData = CalcPerformanceData(m_FanList(m_CurrentShowIndex).TestInfoData(i).TestData, m_ResultFans(m_CurrentShowIndex).FanCount)
            ConvertTestData(TestInfoData(i), FanTestData(i))

        Next

        ' The lookup gets both the rebuilt curves and the original m_FanList test data, and
        ' returns its values through TechParas. A negative return is a failure code.
        IsResultOK = Class_Function.DPCalcByNearCurve(Airflow, StPressure, _
                                     FanTestData, m_FanList(m_CurrentShowIndex).TestInfoData, _
                                     ReasultTechParas, TechParas, NearestCurve, _
                                     m_CurrentFanData.ProductInfo.BaseInfo.ProductType)    '计算最接近曲线的参数

        ' Only -1 and -2 set a hint. Any other negative code leaves the hint, the table and the
        ' chart as they were.
        If IsResultOK < 0 Then
            If IsResultOK = -1 Then
                Label_Hint.Text = Class_LanguageString.LangConv("Form_Curve", "1152", "")
                Return
            ElseIf IsResultOK = -2 Then
                Label_Hint.Text = Class_LanguageString.LangConv("Form_Curve", "1154", "")
                Return
            End If
        Else
            '对结构进行赋值
            ResultDP.AirFlow = TechParas.AirFlow
            ResultDP.CtrlVoltage = TechParas.CtrlVoltage
            ResultDP.Current = TechParas.Current
            ' Energy consumption and hours are fixed at 0 here, and Number records the count of
            ' test curves.
            ResultDP.EConsumption = 0
            ResultDP.Eff_S = TechParas.Eff_S
            ResultDP.Eff_T = TechParas.Eff_T
            ResultDP.Hours = 0
            ResultDP.Octave_Lp_In = TechParas.Octave_Lp_In
            ResultDP.Octave_Lw_In = TechParas.Octave_Lw_In
            ResultDP.Octave_Lp_Out = TechParas.Octave_Lp_Out
            ResultDP.Octave_Lw_Out = TechParas.Octave_Lw_Out
            ResultDP.Number = TestNum
            ResultDP.PowerInput = TechParas.PowerInput
            ResultDP.SFP = TechParas.SFP
            ResultDP.Speed = TechParas.Speed
            ResultDP.StPressure = TechParas.StPressure
            ' The table holds the m_DPSet demand rows plus one "Select" row. When a row already
            ' exists past that count, it is removed before the new one is added, so repeated
            ' clicks replace the row rather than stack up.
            If ListView_DPPara.Items.Count > m_DPSet.Length Then '如果超出默认行数，把最后一行删除掉，赋值后listview会自动转行
                ListView_DPPara.Items(ListView_DPPara.Items.Count - 1).Remove()
            End If
            ItemData = ListView_DPPara.Items.Add("Select")
            ItemData.SubItems.Add(ResultDP.AirFlow)
            ItemData.SubItems.Add(ResultDP.StPressure)
            ' Subitems must follow the ListView column order, and "N/A" fills the columns this
            ' lookup does not compute.
            ItemData.SubItems.Add("N/A")
            ItemData.SubItems.Add(ResultDP.PowerInput)
            ItemData.SubItems.Add(ResultDP.Eff_S)
            ItemData.SubItems.Add(ResultDP.Eff_T)
            ItemData.SubItems.Add(ResultDP.Speed)
            ItemData.SubItems.Add(ResultDP.Current)

            ' The SFP value is shown with the class from SFPClassConv in brackets, and the noise
            ' column uses the inlet LA value.
            ItemData.SubItems.Add(ResultDP.SFP & "[" & Class_Function.SFPClassConv(ResultDP.SFP) & "]")
            ItemData.SubItems.Add(ResultDP.Octave_Lw_In.LA)
            ItemData.SubItems.Add(ResultDP.CtrlVoltage)
            ItemData.SubItems.Add("N/A")
            ListView_DPPara.AutoResizeColumns(ColumnHeaderAutoResizeStyle.HeaderSize)

            ' The click series keeps exactly one point, which is cleared and re-added on each
            ' lookup.
            m_Airflow_DPClick.Points.Clear()
            m_Airflow_DPClick.Points.AddXY(ResultDP.AirFlow, ResultDP.StPressure)
            m_Airflow_DPClick.Enabled = True

        End If

    End Sub
#End Region

#Region "Function获取所有EC风机"
    '功能：获取系列iCF+EC已测试风机名称列表
    '输入：None
    '输出：Function返回值=数量
    '输出：FanData=已测试EC风机名称列表，维度为返回值（不重复）
    '说明： (1)iCF加入排序
    '       (2)加入IsChecked属性限制
    '       (3)支持已测试的型号放入及显示（当前产品不考虑显示，暂不做测试）
    Private Function GetAllECPlugFans(ByRef FanData() As Class_MZProduct.ProductBaseData) As Integer   '用于搜索已测试的产品名称列表
        ' EXEC_CMD returns the row count and writes the product names, joined by ";", into
        ' ReturnTextLen. The 80000 capacity is the room given for that list.
        Dim Outbuffer() As String
        Dim ReturnText, sql As String
        Dim ReturnTextLen As New System.Text.StringBuilder(80000)
        Dim ReturnInt As New System.Text.StringBuilder(4000)
        Dim ReturnValue As Integer = 0
        sql = ""    '超长SQL语句（排除重复）
        ReturnText = ""

        ' The Admin query lists every EC fan of product type 6 that has TestInfo rows or a
        ' FanExtInfo with a non-empty BaseType, sorted by Size. The other query adds the
        ' IsChecked=1 condition and has no ORDER BY, so its order is left to the database.
        If MyGlobal.g_VerType = "Admin" Then
            sql = "select Productname from Faninfo where Producttype=6 and MotorType='EC' and ((ProductName in (select ProductName from TestInfo)" _
                & ") or (ProductName in (select ProductName from FanExtInfo where BaseType <> ''))) ORDER BY Size ASC"
        Else
            sql = "select Productname from Faninfo where Producttype=6 and MotorType='EC' and (Productname in (select productname from FanExtInfo where IsChecked=1))" _
                & " and ((ProductName in (select ProductName from TestInfo)) or (ProductName in (select ProductName from FanExtInfo where BaseType <> '')))"
        End If

        ReturnValue = Class_MZProduct.EXEC_CMD(GetData, sql, ReturnTextLen, ReturnInt)
        ' A zero or negative count is passed straight back, and FanData is left as it was.
        If ReturnValue <= 0 Then
            Return ReturnValue
        End If
        '将输出值传入数组
        Outbuffer = Split(ReturnTextLen.ToString, ";")
        ' For each name, base info and test data are loaded into the same FanData slot, so the
        ' array order follows the query's row order.
        ReDim FanData(ReturnValue - 1)
        For i = 0 To ReturnValue - 1
            MyGlobal.g_MZFan.GetProductBaseInfoByName(Outbuffer(i), FanData(i).ProductInfo, ReturnText)
            MyGlobal.g_MZFan.GetProductTestInfoData(Outbuffer(i), FanData(i).ProductInfo.ProductType, FanData(i).TestInfoData, ReturnText)
        Next

        Return ReturnValue

    End Function
#End Region

#Region "Function获取当前静压下的最大风量"
    '功能：获取当前静压下的最大风量
    '输入：Data 测试数据
    '输入：StPressure 静压
    '输出：最大风量
    Private Function GetMaxAirflow(ByVal StPressure As Double, ByVal Data() As Class_MZProduct.TestInfoData) As Double
        Dim Airflow() As Double
        Dim StPressureArr() As Double
        Dim SwapCurve As Class_MZProduct.TestInfoData
        Dim SwapPoint As Class_MZProduct.TestData
        Dim MaxAirflow As Double
        Dim Swapped As Boolean
        Dim i, j As Integer

        ' Curves are bubble-sorted by numeric Connection, largest first, with an early exit once a
        ' pass makes no swap. Data(0) becomes the highest-voltage curve, and because the array is
        ' shared, the caller sees this order.
        For i = 1 To Data.GetUpperBound(0)  '按照控制电压由大到小排列Data
            Swapped = False
            For j = 0 To Data.GetUpperBound(0) - i
                If Val(Data(j).TestInfo.Connection) < Val(Data(j + 1).TestInfo.Connection) Then
                    SwapCurve = Data(j)
                    Data(j) = Data(j + 1)
                    Data(j + 1) = SwapCurve
                    Swapped = True
                End If
            Next
            If Swapped = False Then Exit For
        Next

        ' The points of the first curve are sorted by rising static pressure. Both the range check
        ' and the interpolation read the ends of the arrays as the minimum and maximum.
        For i = 1 To Data(0).TestData.GetUpperBound(0) '按照传入静压大小顺序排列Data.TestData
            Swapped = False
            For j = 0 To Data(0).TestData.GetUpperBound(0) - i
                If Data(0).TestData(j).StPressure > Data(0).TestData(j + 1).StPressure Then
                    SwapPoint = Data(0).TestData(j)
                    Data(0).TestData(j) = Data(0).TestData(j + 1)
                    Data(0).TestData(j + 1) = SwapPoint
                    Swapped = True
                End If
            Next
            If Swapped = False Then Exit For
        Next

        ReDim Airflow(Data(0).TestData.Length - 1), StPressureArr(Data(0).TestData.Length - 1)
        For i = 0 To Data(0).TestData.Length - 1    '初始化静压数组以及风量数组
            Airflow(i) = Data(0).TestData(i).AirFlow
            StPressureArr(i) = Data(0).TestData(i).StPressure
        Next i
        ' A pressure outside the measured span gives -1. For example, points from 0 to 800 Pa and
        ' a query at 900 return -1, which CalcTypeNumber treats as failure.
        If StPressure > StPressureArr(Data(0).TestData.Length - 1) Or StPressure < StPressureArr(0) Then
            Return -1
        End If
        ' Airflow is interpolated against static pressure at the requested pressure, using the
        ' last index as the point count argument.
        MaxAirflow = Interpolation.INLagrn3(Data(0).TestData.Length - 1, StPressureArr, Airflow, StPressure)     '计算最大风量
        ' The points are re-sorted by falling pressure, so the first curve leaves in descending
        ' pressure order, whatever order it came in.
        For i = 1 To Data(0).TestData.GetUpperBound(0)     '按照传入静压大小顺序排列Data.TestData
            Swapped = False
            For j = 0 To Data(0).TestData.GetUpperBound(0) - i
                If Data(0).TestData(j).StPressure < Data(0).TestData(j + 1).StPressure Then
                    SwapPoint = Data(0).TestData(j)
                    Data(0).TestData(j) = Data(0).TestData(j + 1)
                    Data(0).TestData(j + 1) = SwapPoint
                    Swapped = True
                End If
            Next
            If Swapped = False Then Exit For
        Next

        Return MaxAirflow

    End Function
#End Region

#Region "Function组合数量计算"
    '功能：组合数量计算
    '输入：DPSet 需求点
    '输入：FanTestInfoData 测试数据
    '输入：redundant 冗余数量
    '输出：组合数量
    Private Function CalcTypeNumber(ByVal DPSet() As DPSet, ByVal FanTestInfoData() As Class_MZProduct.TestInfoData, ByVal redundant As Integer) As Integer
        ' For each demand point, the fan count is the whole part of demand airflow over the
        ' one-fan maximum, plus 1. The largest count is kept and redundant is added. For example,
        ' 10000 against 3000 gives 4, and 9000 against 3000 also gives Int(3)+1 = 4. An empty
        ' DPSet skips the loop and returns just redundant.
        Dim CalcNumber(DPSet.GetUpperBound(0)) As Integer
        Dim MaxNumber As Integer = 0
        Dim MaxAirflow As Double
        Dim i As Integer = 0

        Do While (i <= DPSet.GetUpperBound(0))
            '计算当前点下的Max_Airflow
            MaxAirflow = GetMaxAirflow(DPSet(i).StPressure, FanTestInfoData)
            ' A single demand point outside the curve's pressure range makes the whole result 0,
            ' rather than that point being skipped.
            If MaxAirflow <= 0 Then
                Return 0
            End If

            CalcNumber(i) = Int(DPSet(i).AirFlow / MaxAirflow) + 1
            If CalcNumber(i) > MaxNumber Then MaxNumber = CalcNumber(i)
            i += 1
        Loop
        Return MaxNumber + redundant
    End Function
#End Region

End Class
