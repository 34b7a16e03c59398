' Sizes and filters fan-grid selections. CalcSpace takes a fan's outer dimensions and impeller
' diameter and checks whether a given number of fans fits the entered installation space. It then
' fills an InstallLayout with the fans per row and a cell size. CalcPerformanceData turns
' single-fan test points into group points for a fan count. GetDPSet loads the duty-point grid
' into the shared m_DPSet array. The UI routines toggle the input controls and clear results, and
' SizeGroupFilter reduces a GridOutput list to one entry per supply and impeller size.
Imports Microsoft.Office.Interop
Imports System.Runtime.InteropServices

Imports System.Drawing.Color
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Math
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class Form_FanGrid
    Inherits System.Windows.Forms.Form

#Region "Structure"

    ''' <summary>
    ''' One duty point entered by the user, filled by GetDPSet from columns 0 to 3 of the DGV_DPSet
    ''' grid.
    ''' </summary>
    Structure DPSet

        Public OPNo As Integer
        Public AirFlow As Double
        Public StPressure As Double
        Public Hours As Integer

    End Structure
    Structure GridDPParas
        Public Number As Integer
        Public AirFlow As Double
        Public StPressure As Double
        Public TotalPressure As Double
        Public Hours As Integer
        Public PowerInput As Integer
        Public Eff_S As Double
        Public Eff_T As Double
        Public Speed As Double
        Public Current As Double
        Public SFP As Double
        Public Octave_Lp_In As OctaveBand_A
        Public Octave_Lw_In As OctaveBand_A
        Public Octave_Lp_Out As OctaveBand_A
        Public Octave_Lw_Out As OctaveBand_A
        Public CtrlVoltage As Double
        Public EConsumption As Integer
    End Structure
    ''' <summary>
    ''' Result record for one fan-grid candidate; LayOut is the arrangement type CalcSpace fills,
    ''' and SizeGroupFilter groups these records by Supply and ImpellerSize and compares their
    ''' TotalPower.
    ''' </summary>
    Structure GridOutput
        Public FanName As String
        Public FanCount As Integer
        Public TotalPower As Integer
        Public Supply As String
        Public Frequency As String
        Public Speed As String
        Public PowerInput As String
        Public Current As String
        Public Temperature As String
        Public FanSize As String
        Public ImpellerSize As Integer
        Public LayOut As InstallLayout
        Public GridDPParas() As GridDPParas
        Public TotalInstallSpaceArea As Double
        Public TotalSpace As String
        Public KValue As Double
        Public ErP2015Data As String
        Public ErP2020Data As String
    End Structure
    ''' <summary>
    ''' FanRows holds the fan count of each row, so its length is the row count; SizeW and SizeH are
    ''' the cell size CalcSpace assigns.
    ''' </summary>
    Structure InstallLayout

        Public FanRows() As Integer
        Public SizeW As Integer
        Public SizeH As Integer

    End Structure
#End Region

#Region "Calculation"
    ''' <summary>
    ''' Returns -2 when the fan data are unusable, -1 when the fans cannot fit the entered space,
    ''' and 0 after filling Layout; MinCD is read from TextBox_MinCD on each call.
    ''' </summary>
    Private Function CalcSpace(ByVal FanNumber As Integer, ByVal Diameter As Double, ByVal FanWidth As Integer, ByVal FanHeight As Integer, ByVal SpaceWidth As Integer, ByVal SpaceHeight As Integer, ByRef Layout As InstallLayout) As Integer
        Dim Row1 As Integer
        Dim Row2 As Integer
        Dim i As Integer
        Dim a As Integer, b As Integer
        Dim MinCD As Double
        Dim TestRatio As Double
        MinCD = Val(TextBox_MinCD.Text)
        ' A zero dimension, or an outer size smaller than the impeller diameter, counts as invalid
        ' fan data and yields -2 before any space check.
        If FanWidth = 0 Or FanHeight = 0 Or Diameter = 0 Or (FanWidth < Diameter Or FanHeight < Diameter) Then
            Return -2
        End If
        Dim Width As Integer
        Dim Height As Integer
        ' The cell pitch is the fan's own outer size, or MinCD times the diameter if that is
        ' larger, rounded to an integer on assignment. For example, FanWidth 600, Diameter 500 and
        ' MinCD 1.4 give Width 700.
        If FanWidth > MinCD * Diameter Then
            Width = FanWidth
        Else
            Width = MinCD * Diameter
        End If
        If FanHeight > MinCD * Diameter Then
            Height = FanHeight
        Else
            Height = MinCD * Diameter
        End If
        If CheckBox_SpaceLimit.Checked = True Then         '限制空间
            If SpaceWidth < FanWidth Or SpaceHeight < FanHeight Then      '安装空间小于单台风机尺寸，直接排除风机
                Return -1
            Else
                Dim TestValue As Integer
                ' A quick area check runs before rows are counted: the total cell area of all fans
                ' is compared with the space area.
                TestValue = FanNumber * Width * Height
                If TestValue > SpaceWidth * SpaceHeight Then                '安装面积超过可用面积
                    Return -1
                Else
                    ' The first fan needs only its outer size and each further fan one pitch. For
                    ' example, SpaceWidth 2000, FanWidth 600 and Width 700 give Int(1400 / 700 +
                    ' 1) = 3 fans per row; Row2 counts rows the same way.
                    Row1 = Int((SpaceWidth - FanWidth) / Width + 1)      '结合参数表内风机外径(最大外径) 计算每行最大风机数
                    Row2 = Int((SpaceHeight - FanHeight) / Height + 1)   '结合参数表内风机外径(最大外径) 计算最大行数
                    If Row1 * Row2 < FanNumber Then
                        Return -1
                    End If
                End If
            End If
        Else
            ' Without a space limit the caps are set so high that the comparisons below never
            ' exceed them.
            Row1 = 99999
            Row2 = 99999
        End If
        ' The layout aims for a near-square grid of about Sqrt(FanNumber) rows. If that needs more
        ' fans per row than Row1 allows, rows are filled to Row1 instead. If it needs more rows
        ' than Row2, the row count is capped at Row2 and the fans per row are raised.
        TestRatio = Sqrt(FanNumber)      '接近正方形 则行列相互转换
        If TestRatio = Int(TestRatio) Then  '恰好满足正方形
            If TestRatio > Row1 Then       '行列排布同时满足限制,考虑风机尺寸尽可能不超过空间
                ' Example: FanNumber 9 with Row1 2 gives a = 5 rows of 2, and the middle row
                ' (index Int(5 / 2) = 2) takes the remainder 1, so FanRows is 2,2,1,2,2.
                a = Ceiling(FanNumber / Row1)
                ReDim Layout.FanRows(a - 1)
                b = Row1
                For i = 0 To a - 1
                    If i = Int(a / 2) And Not (FanNumber Mod b = 0) Then
                        Layout.FanRows(i) = FanNumber Mod b
                    Else
                        Layout.FanRows(i) = b
                    End If
                Next
            Else
                If TestRatio > Row2 Then
                    a = Row2
                    ReDim Layout.FanRows(a - 1)
                    b = Ceiling(FanNumber / a)
                    For i = 0 To a - 1
                        If i = Int(a / 2) And Not (FanNumber Mod b = 0) Then
                            Layout.FanRows(i) = FanNumber Mod b
                        Else
                            Layout.FanRows(i) = b
                        End If
                    Next
                Else
                    ' An exact square within both caps gives TestRatio rows of TestRatio fans
                    ' each.
                    a = Ceiling(TestRatio)
                    ReDim Layout.FanRows(a - 1)
                    b = Int(TestRatio)
                    For i = 0 To a - 1
                        Layout.FanRows(i) = b
                    Next
                End If
            End If
        Else
            ' Int(TestRatio) + 1 is the column count a near-square grid would need, and it is
            ' tested against the caps as in the square case.
            If Int(TestRatio) + 1 > Row1 Then
                a = Ceiling(FanNumber / Row1)
                ReDim Layout.FanRows(a - 1)
                b = Row1
                For i = 0 To a - 1
                    If i = Int(a / 2) And Not (FanNumber Mod b = 0) Then
                        Layout.FanRows(i) = FanNumber Mod b
                    Else
                        Layout.FanRows(i) = b
                    End If
                Next
            Else
                If Int(TestRatio) + 1 > Row2 Then
                    a = Row2
                    ReDim Layout.FanRows(a - 1)
                    b = Ceiling(FanNumber / a)
                    For i = 0 To a - 1
                        If i = Int(a / 2) And Not (FanNumber Mod b = 0) Then
                            Layout.FanRows(i) = FanNumber Mod b
                        Else
                            Layout.FanRows(i) = b
                        End If
                    Next
                Else
                    ' Example without caps: FanNumber 10 gives a = 4 rows and b = 3 per row, and
                    ' the middle row index 2 gets 10 Mod 3 = 1, so FanRows is 3,3,1,3.
                    a = Ceiling(TestRatio)
                    ReDim Layout.FanRows(a - 1)
                    b = Ceiling(FanNumber / a)
                    For i = 0 To a - 1
                        If i = Int(a / 2) And Not (FanNumber Mod b = 0) Then
                            Layout.FanRows(i) = FanNumber Mod b
                        Else
                            Layout.FanRows(i) = Ceiling(FanNumber / a)
                        End If
                    Next
                End If
            End If
        End If

        ' With a space limit, the cell size is the space divided by the first row's fan count and
        ' by the row count; for example, 2000 wide over 3 fans gives SizeW 667. Without a limit it
        ' is the pitch.
        If CheckBox_SpaceLimit.Checked = True Then '数值优先于判定
            Layout.SizeW = Round(SpaceWidth / (Layout.FanRows(0)), 0)
            Layout.SizeH = Round(SpaceHeight / (Layout.FanRows.Length), 0)
        Else
            Layout.SizeW = Width
            Layout.SizeH = Height
        End If
        Return 0
    End Function
    ''' <summary>
    ''' Builds group test points for FanCount identical fans. Air flow, current and power are
    ''' multiplied by FanCount, while pressures, speed, voltage, frequency, nozzle size and sound
    ''' levels are copied unchanged. Both IDs get the count as a prefix, e.g. count 4 and ID T12
    ''' give 4_T12.
    ''' </summary>
    Private Function CalcPerformanceData(ByVal TestData() As Class_MZProduct.TestData, ByVal FanCount As Integer) As Class_MZProduct.TestData()
        Dim GroupData() As Class_MZProduct.TestData
        Dim i As Integer

        ReDim GroupData(TestData.Length - 1)

        For i = 0 To TestData.Length - 1
            GroupData(i).AirFlow = FanCount * TestData(i).AirFlow
            GroupData(i).Current = FanCount * TestData(i).Current
            GroupData(i).DnPressure = TestData(i).DnPressure
            GroupData(i).Frequency = TestData(i).Frequency
            GroupData(i).NozzleSize = TestData(i).NozzleSize
            GroupData(i).Power = FanCount * TestData(i).Power
            GroupData(i).PressureDifference = TestData(i).PressureDifference
            GroupData(i).Speed = TestData(i).Speed
            GroupData(i).StPressure = TestData(i).StPressure
            GroupData(i).TestDataID = FanCount & "_" & TestData(i).TestDataID
            GroupData(i).TestID = FanCount & "_" & TestData(i).TestID
            GroupData(i).TotalPressure = TestData(i).TotalPressure
            GroupData(i).Voltage = TestData(i).Voltage
            '2021.12.17
            GroupData(i).Lp_In = TestData(i).Lp_In
            GroupData(i).Lw_In = TestData(i).Lw_In
            GroupData(i).Lp_Out = TestData(i).Lp_Out
            GroupData(i).Lw_Out = TestData(i).Lw_Out
        Next
        Return GroupData
    End Function
    ''' <summary>
    ''' Reads the duty-point grid into m_DPSet, stopping at the first row with a blank air flow,
    ''' pressure or hours cell, and returns the number of rows read. A blank first row returns 0 and
    ''' any invalid value returns -1, both with a localized message in ErrInfo. On -1, m_DPSet is
    ''' left partly filled at full grid size, so callers must check the result first.
    ''' </summary>
    Private Function GetDPSet(ByRef ErrInfo As String) As Integer
        Dim OpNumber As Integer
        Dim TotalHour As Integer = 0
        ErrInfo = "OK"
        ReDim m_DPSet(DGV_DPSet.RowCount - 1)
        For OpNumber = 0 To DGV_DPSet.RowCount - 1
            If DGV_DPSet.Item(1, OpNumber).Value = "" Or DGV_DPSet.Item(2, OpNumber).Value = "" Or DGV_DPSet.Item(3, OpNumber).Value = "" Then
                If OpNumber = 0 Then
                    ErrInfo = LangConv("Form_FanGrid", "2469", "")                 '存在空行，请确认
                    Return 0
                Else
                    Exit For
                End If
            End If
            m_DPSet(OpNumber).OPNo = DGV_DPSet.Item(0, OpNumber).Value
            If IsNumeric(DGV_DPSet.Item(1, OpNumber).Value) = True Then '风量
                m_DPSet(OpNumber).AirFlow = Val(DGV_DPSet.Item(1, OpNumber).Value)
            Else
                ErrInfo = LangConv("Form_FanGrid", "2470", "")                 '参数不合法
                Return -1
            End If
            If IsNumeric(DGV_DPSet.Item(2, OpNumber).Value) = True Then '静压
                m_DPSet(OpNumber).StPressure = Val(DGV_DPSet.Item(2, OpNumber).Value)
            Else
                ErrInfo = LangConv("Form_FanGrid", "2470", "")                '参数不合法
                Return -1
            End If
            If IsNumeric(DGV_DPSet.Item(3, OpNumber).Value) = True Then '小时
                ' Hours must be positive, and their running total across rows may not pass 8760.
                If CInt(DGV_DPSet.Item(3, OpNumber).Value) > 0 Then
                    m_DPSet(OpNumber).Hours = Val(DGV_DPSet.Item(3, OpNumber).Value)
                    TotalHour = TotalHour + m_DPSet(OpNumber).Hours
                    If TotalHour > 8760 Then
                        ErrInfo = LangConv("Form_FanGrid", "2471", "")        '小时数之和超过8760
                        Return -1
                    End If
                Else
                    ErrInfo = LangConv("Form_FanGrid", "2470", "")             '参数不合法
                    Return -1
                End If
            Else
                ErrInfo = LangConv("Form_FanGrid", "2470", "")       '参数不合法
                Return -1
            End If
        Next
        ' After Exit For, OpNumber is the index of the blank row; after a full loop it equals
        ' RowCount. Either way it is the count of rows read, and the array is trimmed to it.
        ReDim Preserve m_DPSet(OpNumber - 1)
        Return OpNumber
    End Function
#End Region

#Region "UI Control"
    ''' <summary>
    ''' Enables or disables the duty-point inputs together. The width and height boxes follow Status
    ''' only while the space limit is checked, and the export button is set to the opposite of
    ''' Status.
    ''' </summary>
    Private Sub DPSetEnabled(ByVal Status As Boolean)
        DGV_DPSet.Enabled = Status
        TextBox_Redundant.Enabled = Status
        TextBox_Fixed.Enabled = Status
        Button_DPLoad.Enabled = Status
        TextBox_MinCD.Enabled = Status
        CheckBox_SpaceLimit.Enabled = Status
        If CheckBox_SpaceLimit.Checked = True Then
            TextBox_Width.Enabled = Status
            TextBox_Height.Enabled = Status
        Else
            TextBox_Width.Enabled = False
            TextBox_Height.Enabled = False
        End If
        GroupBox_density.Enabled = Status
        ComboBox_SortOption.Enabled = Status
        Button_Export.Enabled = Not Status
    End Sub
    Private Sub FilterSetEnabled(ByVal Status As Boolean)
        TextBox_FanName.Enabled = Status
        TextBox_MinCount.Enabled = Status
        TextBox_MaxCount.Enabled = Status
        CheckBox_SizeGroup.Enabled = Status
        Button_ApplyFilter.Enabled = Status
        Button_FilterReset.Enabled = Status
    End Sub
    ''' <summary>
    ''' Resets both result lists and the four charts. It then disposes the illustration controls
    ''' from last to first, because disposing a control removes it from the collection and a forward
    ''' loop would skip entries.
    ''' </summary>
    Public Sub UIClear()
        ListView_Result.Items.Clear()
        ListView_DPPara.Items.Clear()
        ChartInitial_AirFlow()
        ChartInitial_Power()
        ChartInitial_Efficiency_S()
        ChartInitial_Octave()
        For k As Integer = Panel_Illust.Controls.Count - 1 To 0 Step -1
            Panel_Illust.Controls(k).Dispose()
        Next
        Panel_Illust.Controls.Clear()
    End Sub
#End Region

#Region "Filter"
    ''' <summary>
    ''' Keeps one entry per Supply and ImpellerSize pair, the one with the lowest TotalPower.
    ''' Entries stay in the order their pair first appears, and on equal power the earlier one
    ''' stays.
    ''' </summary>
    Private Sub SizeGroupFilter(ByVal GridList() As GridOutput, ByRef NewList() As GridOutput)
        Dim i As Integer, j As Integer
        Dim k As Integer = 0
        Dim Found As Boolean
        For i = 0 To GridList.GetUpperBound(0)
            Found = False
            For j = 0 To k - 1
                ' Only the k entries already placed in NewList are compared.
                If GridList(i).Supply = NewList(j).Supply And GridList(i).ImpellerSize = NewList(j).ImpellerSize Then
                    Found = True
                    If GridList(i).TotalPower < NewList(j).TotalPower Then
                        NewList(j) = GridList(i)
                    End If
                End If
            Next
            If Not Found Then
                ' NewList grows by one slot per new pair; when GridList is empty, NewList is left
                ' as the caller passed it.
                ReDim Preserve NewList(k)
                NewList(k) = GridList(i)
                k = k + 1
            End If
        Next
    End Sub
#End Region
End Class
