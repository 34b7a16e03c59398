' Sets up the main selection window and handles its result list. On load it maximizes the form,
' applies the g_VerType permissions, loads localized captions, styles the result list, disables
' the product buttons, presets the query conditions and builds the list columns. It then starts
' the photo timer and, when g_LoadLastSet allows, restores the last selection from g_CFGFile. On
' close the selection is written back to the same file when g_AutoSaveSet allows. Keypress filters
' guard the numeric boxes. Column clicks toggle sorting and header arrows, and a selection change
' switches the product buttons and the parent window's edit/delete menu items.
Imports PrilaRen.MyGlobal
Partial Public Class Main
    Inherits System.Windows.Forms.Form

#Region "初始化界面"
    ''' <summary>
    ''' Every caption is looked up through LangConv with the section "Main" and a four-digit code,
    ''' always with an empty third argument; a new control needs its own code added here in the same
    ''' way.
    ''' </summary>
    Private Sub SetUI()
        '设定窗体的语言
        Me.Text = LangConv("Main", "0080", "")
        '设定基本参数选项卡的语言
        Me.TabPage_Base.Text = LangConv("Main", "0050", "")
        Me.Label_FanType.Text = LangConv("Main", "0051", "")
        Me.Label_Application.Text = LangConv("Main", "0168", "")
        Me.Label_MotorType.Text = LangConv("Main", "0052", "")
        Me.CheckBox_Size.Text = LangConv("Main", "0053", "")
        Me.Label_Direction_Inlet.Text = LangConv("Main", "0144", "")
        Me.Label_Housing.Text = LangConv("Main", "0150", "")
        '设定电气参数选项卡的语言
        Me.TabPage_Electric.Text = LangConv("Main", "0054", "")
        Me.Label_Pole.Text = LangConv("Main", "0055", "")
        Me.Label_Supply.Text = LangConv("Main", "0056", "")
        Me.Label_Voltage.Text = LangConv("Main", "0057", "")
        Me.Label_Frequency.Text = LangConv("Main", "0058", "")
        '设定工况选项卡的语言
        Me.TabPage_Work.Text = LangConv("Main", "0059", "")
        Me.CheckBox_AirFlow.Text = LangConv("Main", "0060", "")
        Me.Label_tolerance.Text = LangConv("Main", "0061", "")
        Me.CheckBox_MaxSpeed.Text = LangConv("Main", "0062", "")
        Me.CheckBox_Noise.Text = LangConv("Main", "0063", "")
        Me.CheckBox_Temperature.Text = LangConv("Main", "0064", "")

        Me.Label_Airflow.Text = LangConv("Main", "0160", "")
        Me.GroupBox_Pressure.Text = LangConv("Main", "0161", "")
        Me.RadioButton_Static.Text = LangConv("Main", "0162", "")
        Me.RadioButton_Total.Text = LangConv("Main", "0163", "")
        Me.GroupBox_density.Text = LangConv("Main", "0164", "")
        Me.RadioButton_AirDensity.Text = LangConv("Main", "0165", "")
        Me.RadioButton_Altitude.Text = LangConv("Main", "0166", "")
        Me.RadioButton_StandardDensity.Text = LangConv("Main", "0167", "")
        '设定其他选项卡的语言
        Me.TabPage_other.Text = LangConv("Main", "0065", "")
        Me.Label_Controller.Text = LangConv("Main", "0066", "")
        Me.Label_Protection.Text = LangConv("Main", "0067", "")
        Me.Label_Insulation.Text = LangConv("Main", "0068", "")
        Me.GroupBox_ErPLevel.Text = LangConv("Main", "0069", "")
        '设定主界面其他控件的语言
        Me.Button_Query.Text = LangConv("Main", "0070", "")
        Me.Button_ClearQuery.Text = LangConv("Main", "0071", "")
        Me.Button_NameSearch.Text = LangConv("Main", "0072", "")
        ' The hint is kept in m_HintStr as well as written into the box, so the class has the same
        ' string available after the box text changes.
        m_HintStr = LangConv("Main", "0079", "")  '读取默认的查找语言为“输入产品名称”
        Me.TextBox_ProductName.Text = m_HintStr   '设置产品名查找的提示为查找产品
        ToolTip1.SetToolTip(Me.TextBox_ProductName, LangConv("Main", "0137", "")) '把提示加入控件
        Me.Button_Detail.Text = LangConv("Main", "0073", "")
        Me.Button_Photo.Text = LangConv("Main", "0074", "")
        Me.Button_Drawing.Text = LangConv("Main", "0075", "")
        Me.Button_Curve.Text = LangConv("Main", "0076", "")
        Me.Button_Export.Text = LangConv("Main", "0077", "")
        Me.Label_ResultInfo.Text = LangConv("Main", "0078", "")
        '设定其他选项卡的语言
        Me.TabPage_Compare.Text = LangConv("Main", "0154", "")
        Me.Label_Compare.Text = LangConv("Main", "0155", "")
        Me.Button_ClearList.Text = LangConv("Main", "0156", "")
        Me.Button_Compare.Text = LangConv("Main", "0157", "")
        '设定右键菜单的文字
        Me.ToolStripMenuItem_Add.Text = LangConv("Main", "0138", "")
        Me.ToolStripMenuItem_Edit.Text = LangConv("Main", "0139", "")
        Me.ToolStripMenuItem_Del.Text = LangConv("Main", "0140", "")
        Me.ToolStripMenuItem_ViewMemo.Text = LangConv("Main", "0143", "")
        Me.ToolStripMenuItem_Compare.Text = LangConv("Main", "0158", "")
        Me.ToolStripMenuItem_CompareDel.Text = LangConv("Main", "0159", "")

        '设定控件提示
        ToolTip1.SetToolTip(Me.PictureBox_logo, LangConv("Main", "0141", ""))
        '设定其他控件
        Me.CheckBox_PassedOnly.Text = LangConv("Main", "0142", "")
    End Sub
#End Region

#Region "设定操作限制"
    ''' <summary>
    ''' Only "Admin" or "Debug" show the editing menu items, the passed-only filter and memo search.
    ''' Any other value hides them and keeps only the compare item. The three separators are hidden
    ''' in the else branch but never made visible in the admin branch, so there they keep their
    ''' designer setting.
    ''' </summary>
    Private Sub OperationLimit()
        If g_VerType = "Admin" Or g_VerType = "Debug" Then
            Me.ToolStripMenuItem_Add.Visible = True
            Me.ToolStripMenuItem_Edit.Visible = True
            Me.ToolStripMenuItem_Del.Visible = True
            Me.ToolStripMenuItem_ViewMemo.Visible = True
            Me.ToolStripMenuItem_Compare.Visible = True
            Me.CheckBox_PassedOnly.Visible = True
            Me.Button_SearchInMemo.Visible = True
            Me.TextBox_SearchInMemo.Visible = True
        Else
            Me.ToolStripMenuItem_Add.Visible = False
            Me.ToolStripSeparator1.Visible = False
            Me.ToolStripMenuItem_Edit.Visible = False
            Me.ToolStripMenuItem_Del.Visible = False
            Me.ToolStripSeparator2.Visible = False
            Me.ToolStripMenuItem_ViewMemo.Visible = False
            Me.ToolStripSeparator3.Visible = False
            Me.ToolStripMenuItem_Compare.Visible = True   '普通用户对比清单还可以使用
            Me.CheckBox_PassedOnly.Visible = False
            Me.Button_SearchInMemo.Visible = False  '普通用户不能搜索NOTE
            Me.TextBox_SearchInMemo.Visible = False  '普通用户不能搜索NOTE
        End If
    End Sub
#End Region

    '窗体加载时设定界面的位置状况
    Private Sub Main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.WindowState = FormWindowState.Maximized
        ' Permissions are applied before captions and list setup, so the hidden items are already
        ' set when the form first appears.
        OperationLimit()
        '设定UI的语言
        SetUI()
        'listview的字体和背景颜色
        Me.ListView_result.Font = New Drawing.Font(g_ListFontName, g_ListFontSize)
        Me.ListView_result.BackColor = Color.FromArgb(g_ListBackColorR, g_ListBackColorG, g_ListBackColorB)
        '显示数据库结果的按钮状态设为禁用
        Me.Button_Detail.Enabled = False
        Me.Button_Curve.Enabled = False
        Me.Button_Drawing.Enabled = False
        Me.Button_Photo.Enabled = False
        ' These stay disabled until ListView_result_SelectedIndexChanged finds a selected row; the
        ' name search button starts disabled as well.
        Me.Button_NameSearch.Enabled = False
        '预置查询条件的界面
        QueryConditionsPreSet()
        '设置结果列表的标题
        SetResultListColumns()
        '设置对比清单的标题
        SetCompareListColumns()
        '设定定时器用来控制延时读取图片文件并显示
        Timer_ProductShow.Start()

        '如果设定中允许，就读取上一次的情况
        If g_LoadLastSet = "True" Then
            ' The flag is compared as the string "True", so any other spelling or casing leaves
            ' the last selection unloaded.
            LoadSelectingSet(g_CFGFile)
            '状态调整
            If RadioButton_Altitude.Checked Then
                ' In altitude mode the density box is recomputed from inlet temperature and
                ' altitude rather than taken as stored. Val reads only the leading number and
                ' gives 0 for empty or non-numeric text.
                Dim val_Altitude, val_Density As Double
                Dim standDensity = 1.2
                Dim inletTemp = CDbl(Val(Me.TextBox_suctionT.Text))

                val_Altitude = CDbl(Val(Me.TextBox_Altitude.Text))
                ' Density = 1.2 × 293.15/(273.15+T) × (1 − altitude/10000), rounded to two places
                ' (Math.Round defaults to round-half-to-even). Example: T=20, altitude 1000 gives
                ' 1.2 × 1 × 0.9 = 1.08. T=40, altitude 0 gives 1.2 × 0.9361 ≈ 1.12. An empty
                ' temperature box counts as 0 °C and gives 1.29. An altitude of 10000 or more
                ' gives 0 or a negative value.
                val_Density = CDbl(Math.Round((1.2 * ((293.15 / (273.15 + inletTemp))) * (1 - (val_Altitude / 10000))), 2))
                Me.TextBox_AirDensity.Text = Format(val_Density, "0.00")

            End If
        End If
    End Sub

#Region "窗口关闭时状态自动存储"
    Private Sub Main_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If g_AutoSaveSet = "True" Then
            ' Like the load flag, the save flag must be exactly the string "True".
            SaveSelectingSet(g_CFGFile) '保存设定到CFG文件
        End If

    End Sub
#End Region


#Region "输入只能是数字"
    ''' <summary>
    ''' Size, temperature and altitude boxes accept only digits, backspace (8) and "-". The minus
    ''' sign is accepted at any position and any number of times, so "5-3" can be typed; Val later
    ''' reads it as 5.
    ''' </summary>
    Private Sub TextBox_InputLimit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_MaxSize.KeyPress, TextBox_MinSize.KeyPress, TextBox_suctionT.KeyPress, TextBox_Altitude.KeyPress
        If Char.IsDigit(e.KeyChar) Or AscW(e.KeyChar) = 8 Or e.KeyChar = "-" Then '允许数字键，否则屏蔽该输入
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Pressure, airflow and density boxes accept digits, backspace (8), Del (127) and one decimal
    ''' point, but no minus sign, so negative values cannot be typed here.
    ''' </summary>
    Private Sub TextBox_InputLimit_Double(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles TextBox_Pressure.KeyPress, TextBox_AirFlow.KeyPress, TextBox_AirDensity.KeyPress
        If Char.IsDigit(e.KeyChar) Or AscW(e.KeyChar) = 8 Or AscW(e.KeyChar) = 127 Or e.KeyChar = "." Then
            '允许的数字键，退格键，Del键，小数点 
            If e.KeyChar = "." And InStr(sender.Text, ".") > 0 Then
                ' The check uses InStr over the box's whole text, not the selection. With "1.2" in
                ' the box, a second "." is rejected even if the existing point is selected and
                ' about to be replaced.
                e.Handled = True
            Else
                e.Handled = False
            End If
        Else
            '其它按键屏蔽
            e.Handled = True
        End If
    End Sub

#End Region

#Region "清除搜索条件按钮功能"
    Private Sub Button_ClearQuery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ClearQuery.Click
        QueryConditionsPreSet()

    End Sub

#End Region

#Region "点击列排序"
    Private Sub ListView_result_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView_result.ColumnClick
        ' bAscending records whether the list was ascending before this click, and the list's
        ' Sorting is then flipped. Example: starting from None or Descending, bAscending is False,
        ' Sorting becomes Ascending and the header gets " ▼". The next click reverses both.
        Dim LvColumnSorter As New Class_ColumnSort(e.Column)
        LvColumnSorter.bAscending = (ListView_result.Sorting = SortOrder.Ascending)
        If LvColumnSorter.bAscending Then
            ListView_result.Sorting = SortOrder.Descending
        Else
            ListView_result.Sorting = SortOrder.Ascending
        End If
        ' Assigning the sorter sorts the items at once by the clicked column. Clearing it straight
        ' after keeps this sorter from being reapplied on later item changes.
        ListView_result.ListViewItemSorter = LvColumnSorter
        ListView_result.ListViewItemSorter = Nothing
        '设定标题栏的排序符号
        For i As Integer = 0 To ListView_result.Columns.Count - 1
            ' Arrows are stripped from every header first, so only the clicked column carries one
            ' and repeated clicks do not pile up symbols.
            ListView_result.Columns(i).Text = ListView_result.Columns(i).Text.Replace(" ▼", "").Replace(" ▲", "")
        Next
        If LvColumnSorter.bAscending Then
            ListView_result.Columns(e.Column).Text = ListView_result.Columns(e.Column).Text + " ▲"
        Else
            ListView_result.Columns(e.Column).Text = ListView_result.Columns(e.Column).Text + " ▼"
        End If
        '设置列宽适应标题长度，必须放在后面，否则在标题升降序变化时，图标长出的宽度值取不到
        ListView_result.AutoResizeColumns(ColumnHeaderAutoResizeStyle.HeaderSize)
    End Sub
#End Region

#Region "如有选择产品使能顶层菜单和底部信息"
    '如在LISTVIEW有选中的产品，把顶层菜单栏里的产品管理里操作使能并显示选中产品型号，否则状态栏显示没有选中产品并禁用顶层菜单里的产品管理菜单
    Private Sub ListView_result_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView_result.SelectedIndexChanged
        ' Reads the first selected row only. Its text and its second column must exist, or
        ' SubItems(1) throws. Example: row text "A1" with "FAN-200" in the second column gives
        ' "Selected Product: FAN-200(A1)". The status text is a fixed English string rather than a
        ' LangConv lookup.
        If ListView_result.SelectedItems.Count > 0 Then
            FanSelMain.BottomTip_Select.Text = "Selected Product: " & _
                                               ListView_result.SelectedItems(0).SubItems(1).Text & _
                                               "(" & ListView_result.SelectedItems(0).Text & ")"
            FanSelMain.MenuItem_ProductEdit.Enabled = True
            FanSelMain.MenuItem_ProductDel.Enabled = True
            Me.Button_Detail.Enabled = True
            Me.Button_Curve.Enabled = True
            Me.Button_Drawing.Enabled = True
            Me.Button_Photo.Enabled = True
        Else
            FanSelMain.BottomTip_Select.Text = "Selected Product: Nothing"
            Me.Button_Detail.Enabled = False
            Me.Button_Curve.Enabled = False
            Me.Button_Drawing.Enabled = False
            Me.Button_Photo.Enabled = False
            ' m_MenuEnabled is cleared when nothing is selected, but this handler never sets it
            ' back to True on selection.
            m_MenuEnabled = False
            FanSelMain.MenuItem_ProductEdit.Enabled = False
            FanSelMain.MenuItem_ProductDel.Enabled = False
        End If
    End Sub
#End Region



End Class
