' Handles searching, the result list and the product actions of the Main form. The query, name and
' memo search buttons each clear and re-create the result columns, put a hint in the FanSelMain
' status bar and disable the action buttons. Each then hands a prefixed command string such as
' "Search:", "NameSearch:" or "MemoSearch:" to the BGW_ReadData background worker, which also
' receives "ShowCurve:" and "EditProduct:" commands from the action paths. Most worker-starting
' paths check IsBusy first, since RunWorkerAsync throws while the worker is still running. Product
' actions take the product name from sub-item 1 of the first selected result row, and AddCompare
' copies that row into ListView_CompareSelect and m_CompareList.
Option Explicit On

Imports Microsoft.Office.Interop

Partial Public Class Main
    Inherits System.Windows.Forms.Form

#Region "TreeView_ProductType Event"
    ''' <summary>
    ''' A double-click is ignored while the worker is busy. Otherwise Admin and Debug versions open
    ''' the editor for a product whose info is not yet checked, and every other case shows the
    ''' detail view.
    ''' </summary>
    Private Sub ListView_result_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView_result.DoubleClick

        If BGW_ReadData.IsBusy <> True Then
            Dim sProductName As String
            sProductName = ListView_result.SelectedItems(0).SubItems(1).Text

            ' Because VB's And and Or do not short-circuit, GetProductInfoChecked is called for
            ' every version type, not only Admin and Debug.
            If (g_VerType = "Admin" Or g_VerType = "Debug") And Not g_MZFan.GetProductInfoChecked(sProductName) Then
                EditProductInfo()
            Else
                ShowProductDetail()
            End If
        End If
    End Sub
#End Region


#Region "菜单事件"
    ''' <summary>
    ''' Starts the multi-condition query. QuerySet produces a hint string, or "Error" to abort, and
    ''' strSQL is passed to it and then appended to the worker command. Whatever strSQL holds after
    ''' QuerySet is therefore what the worker receives.
    ''' </summary>
    Private Sub Button_Query_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Query.Click

        Dim res As String
        Dim LeftDotsCount As Integer

        Dim strSQL As String

        Dim MsgString As String = "OK"

        res = ""

        strSQL = ""

        If BGW_ReadData.IsBusy <> True Then
            ''Set result list
            ListView_result.Clear()
            SetResultListColumns()
            ''Set End

            res = QuerySet(strSQL)

            ' The result list has already been cleared at this point, so an aborted query leaves
            ' an empty list with fresh headers.
            If res = "Error" Then
                Return
            End If

            ' Gives a rough count of characters that fit in the status hint: form width divided by
            ' font size, less 15. For example, a width of 900 with a 9-point font gives 100 - 15 =
            ' 85, so a 120-character hint is cut to its first 85 characters plus "...".
            LeftDotsCount = CInt(Me.Width / My.Forms.FanSelMain.BottomTip_Hint.Font.Size - 15)

            If res.Length > LeftDotsCount Then
                My.Forms.FanSelMain.BottomTip_Hint.Text = Class_LanguageString.LangConv("Main", "0081", "") & Mid(res, 1, LeftDotsCount) & "..."
            Else
                My.Forms.FanSelMain.BottomTip_Hint.Text = Class_LanguageString.LangConv("Main", "0081", "") & res
            End If

            ' Refresh repaints the status form now, so the hint is visible before the worker
            ' starts.
            My.Forms.FanSelMain.Refresh()

            Label_ResultInfo.Text = Class_LanguageString.LangConv("Main", "0082", "")

            ' The action buttons are turned off while the result list is being refilled, so no
            ' detail, photo, drawing or curve request can read a half-built list.
            Button_Query.Enabled = False
            Button_NameSearch.Enabled = False
            Button_Detail.Enabled = False
            Button_Photo.Enabled = False
            Button_Drawing.Enabled = False
            Button_Curve.Enabled = False

            My.Forms.FanSelMain.BottomTip_Select.Text = "Selected Product: Nothing"

            Label_ResultInfo.Refresh()

            ' Ascending sorting is set before the worker fills the list, so rows are ordered as
            ' they are added.
            ListView_result.Sorting = SortOrder.Ascending
            ' The wait cursor is set just before the asynchronous start, and this handler does not
            ' restore it.
            Cursor = g_WaitCursor
            '多线程查询开始
            BGW_ReadData.RunWorkerAsync("Search:" & strSQL)
        End If

    End Sub

    ''' <summary>
    ''' Starts a search by product name. m_SelectingMode = 2 marks this mode. The hint quotes the
    ''' text exactly as typed, while the worker command carries the trimmed text.
    ''' </summary>
    Private Sub Button_NameSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_NameSearch.Click
        Dim sb As New System.Text.StringBuilder(4000)
        Dim sResult As New System.Text.StringBuilder(4000)

        Dim MsgString As String = "OK"
        Dim HintText As String

        If BGW_ReadData.IsBusy <> True Then

            m_SelectingMode = 2

            HintText = Class_LanguageString.LangConv("Main", "0086", "") & """" & TextBox_ProductName.Text & """"

            ''Set result list
            ListView_result.Clear()
            SetResultListColumns()
            ''Set End

            My.Forms.FanSelMain.BottomTip_Hint.Text = HintText

            Label_ResultInfo.Text = Class_LanguageString.LangConv("Main", "0082", "")

            Button_Query.Enabled = False
            Button_NameSearch.Enabled = False
            Button_Detail.Enabled = False
            Button_Photo.Enabled = False
            Button_Drawing.Enabled = False
            Button_Curve.Enabled = False

            My.Forms.FanSelMain.BottomTip_Select.Text = "Selected Product: Nothing"

            Label_ResultInfo.Refresh()

            ListView_result.Sorting = SortOrder.Ascending

            Cursor = g_WaitCursor
            BGW_ReadData.RunWorkerAsync("NameSearch:" & TextBox_ProductName.Text.Trim)

        End If

    End Sub

    ''' <summary>
    ''' Starts a search in the memo text, with m_SelectingMode set to 3. It follows the same reset
    ''' sequence as the name search, but uses a fixed hint prefix rather than a LangConv lookup.
    ''' </summary>
    Private Sub Button_SearchInMemo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_SearchInMemo.Click

        Dim sb As New System.Text.StringBuilder(4000)
        Dim sResult As New System.Text.StringBuilder(4000)

        Dim MsgString As String = "OK"

        Dim HintText As String

        If BGW_ReadData.IsBusy <> True Then

            m_SelectingMode = 3

            HintText = "在备注中搜索:" & """" & TextBox_SearchInMemo.Text & """"

            ''Set result list
            ListView_result.Clear()
            SetResultListColumns()
            ''Set End

            My.Forms.FanSelMain.BottomTip_Hint.Text = HintText

            Label_ResultInfo.Text = Class_LanguageString.LangConv("Main", "0082", "")

            Button_Query.Enabled = False
            Button_NameSearch.Enabled = False
            Button_Detail.Enabled = False
            Button_Photo.Enabled = False
            Button_Drawing.Enabled = False
            Button_Curve.Enabled = False

            My.Forms.FanSelMain.BottomTip_Select.Text = "Selected Product: Nothing"

            Label_ResultInfo.Refresh()

            ListView_result.Sorting = SortOrder.Ascending

            Cursor = g_WaitCursor
            BGW_ReadData.RunWorkerAsync("MemoSearch:" & TextBox_SearchInMemo.Text.Trim)
        End If

    End Sub

#End Region

#Region "多条件检索控制"
    ''' <summary>
    ''' The enabled state of each condition's inputs follows its check box, so only checked
    ''' conditions can be edited. The same pattern holds for the air-flow, temperature, speed and
    ''' noise boxes below.
    ''' </summary>
    Private Sub CheckBox_Size_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_Size.CheckedChanged
        If CheckBox_Size.Checked Then
            TextBox_MinSize.Enabled = True
            TextBox_MaxSize.Enabled = True
        Else
            TextBox_MinSize.Enabled = False
            TextBox_MaxSize.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Air flow, pressure and both tolerance spinners are switched together, because they form one
    ''' condition.
    ''' </summary>
    Private Sub CheckBox_AirFlow_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_AirFlow.CheckedChanged
        If CheckBox_AirFlow.Checked Then
            TextBox_AirFlow.Enabled = True
            TextBox_Pressure.Enabled = True
            NumericUpDown_ToleranceUp.Enabled = True
            NumericUpDown_ToleranceDown.Enabled = True
        Else
            TextBox_AirFlow.Enabled = False
            TextBox_Pressure.Enabled = False
            NumericUpDown_ToleranceUp.Enabled = False
            NumericUpDown_ToleranceDown.Enabled = False
        End If
    End Sub

    Private Sub CheckBox_Temperature_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_Temperature.CheckedChanged
        If CheckBox_Temperature.Checked Then
            NumericUpDown_MinTemp.Enabled = True
            NumericUpDown_MaxTemp.Enabled = True
        Else
            NumericUpDown_MinTemp.Enabled = False
            NumericUpDown_MaxTemp.Enabled = False
        End If
    End Sub

    Private Sub CheckBox_MaxSpeed_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_MaxSpeed.CheckedChanged
        If CheckBox_MaxSpeed.Checked Then
            TextBox_MaxSpeed.Enabled = True
        Else
            TextBox_MaxSpeed.Enabled = False
        End If
    End Sub

    Private Sub CheckBox_Noise_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_Noise.CheckedChanged
        If CheckBox_Noise.Checked Then
            TextBox_Noise.Enabled = True
        Else
            TextBox_Noise.Enabled = False
        End If
    End Sub

#End Region


#Region "左下角结论列表"
    ''' <summary>
    ''' Returns True only for the exact "Admin" version type, so "Debug" does not count here, unlike
    ''' in the double-click check.
    ''' </summary>
    Private Function IsAdmin() As Boolean
        If g_VerType = "Admin" Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' On a right-click, GetItemAt hit-tests the pointer position. Over empty space only Add is
    ''' offered, because every other menu action works on a selected row. Over a row, all five items
    ''' are enabled.
    ''' </summary>
    Private Sub ListView_result_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView_result.MouseUp

        If e.Button = Windows.Forms.MouseButtons.Right Then

            ListView_result.ContextMenuStrip = ContextMenuStrip_ListViewResult
            If IsNothing(ListView_result.GetItemAt(e.X, e.Y)) Then
                ToolStripMenuItem_Add.Enabled = True
                ToolStripMenuItem_Edit.Enabled = False
                ToolStripMenuItem_Del.Enabled = False
                ToolStripMenuItem_ViewMemo.Enabled = False
                ToolStripMenuItem_Compare.Enabled = False
            Else
                ToolStripMenuItem_Add.Enabled = True
                ToolStripMenuItem_Edit.Enabled = True
                ToolStripMenuItem_Del.Enabled = True
                ToolStripMenuItem_ViewMemo.Enabled = True
                ToolStripMenuItem_Compare.Enabled = True
            End If

            ContextMenuStrip_ListViewResult.Show()
        End If
    End Sub

    ''' <summary>
    ''' The busy check is made here because EditProductInfo starts the worker without checking it
    ''' itself.
    ''' </summary>
    Private Sub ToolStripMenuItem_Edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_Edit.Click
        If BGW_ReadData.IsBusy <> True Then
            EditProductInfo()
        End If

    End Sub

    Private Sub ToolStripMenuItem_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_Add.Click
        AddProductInfo()
    End Sub

    Private Sub ToolStripMenuItem_Del_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_Del.Click
        DelProductInfo()
    End Sub

    Private Sub ToolStripMenuItem_ViewMemo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_ViewMemo.Click
        ViewMemo()
    End Sub

    Private Sub ToolStripMenuItem_Compare_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_Compare.Click
        AddCompare()
    End Sub

#End Region

#Region "名称检索"

    ''' <summary>
    ''' Clears the placeholder text m_HintStr on entry and makes Enter trigger the name search while
    ''' this box has focus.
    ''' </summary>
    Private Sub TextBox_ProductName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_ProductName.GotFocus
        If TextBox_ProductName.Text = m_HintStr Then
            TextBox_ProductName.Clear()
        End If
        Me.AcceptButton = Button_NameSearch
    End Sub

    ''' <summary>
    ''' Restores the placeholder when the box is left empty and returns Enter to the query button.
    ''' Setting the placeholder also raises TextChanged, which keeps the search button disabled.
    ''' </summary>
    Private Sub TextBox_ProductName_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_ProductName.LostFocus
        If TextBox_ProductName.Text = "" Then
            TextBox_ProductName.Text = m_HintStr
            Button_NameSearch.Enabled = False
        End If
        Me.AcceptButton = Button_Query
    End Sub

    ''' <summary>
    ''' Name search is allowed only when the trimmed text is non-empty and is not the placeholder,
    ''' so " " or m_HintStr both leave the button disabled.
    ''' </summary>
    Private Sub TextBox_ProductName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_ProductName.TextChanged
        If (TextBox_ProductName.Text.Trim <> "") And (TextBox_ProductName.Text.Trim <> m_HintStr) Then
            Button_NameSearch.Enabled = True
        Else
            Button_NameSearch.Enabled = False
        End If
    End Sub

#End Region

#Region "备注检索"

    ''' <summary>
    ''' While the memo box has focus, Enter runs the memo search.
    ''' </summary>
    Private Sub TextBox_SearchInMemo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_SearchInMemo.GotFocus
        Me.AcceptButton = Button_SearchInMemo
    End Sub

    Private Sub TextBox_SearchInMemo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_SearchInMemo.LostFocus
        Me.AcceptButton = Button_Query
    End Sub

    ''' <summary>
    ''' The memo search button follows the same rule as the name search: trimmed text must be
    ''' non-empty and differ from m_HintStr.
    ''' </summary>
    Private Sub TextBox_SearchInMemo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_SearchInMemo.TextChanged
        If (TextBox_SearchInMemo.Text.Trim <> "") And (TextBox_SearchInMemo.Text.Trim <> m_HintStr) Then
            Button_SearchInMemo.Enabled = True
        Else
            Button_SearchInMemo.Enabled = False
        End If
    End Sub
#End Region

#Region "结果对比页控件事件"

    ''' <summary>
    ''' Any exception from ShowProductDetail is shown in a message box, so the form keeps running.
    ''' </summary>
    Private Sub Button_Detail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Detail.Click

        If BGW_ReadData.IsBusy <> True Then
            Try
                ShowProductDetail()
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Opens the selected product's photo in a new Form_Photo window. With no row selected,
    ''' SelectedItems(0) throws, and the error is shown by the Catch.
    ''' </summary>
    Private Sub Button_Photo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Photo.Click

        Dim MsgString As String = "OK"

        Dim PicPathName As String = ""
        Dim sProductName As String
        Dim OrthoWnd As Form_Photo

        Cursor = g_WaitCursor

        Try
            sProductName = ListView_result.SelectedItems(0).SubItems(1).Text
            ' An empty path from GetGraphByName means no photo is on record. Exit Try then skips
            ' the window but still reaches the cursor reset after End Try.
            PicPathName = g_MZFan.GetGraphByName(sProductName, EnumGraphType.Photo)

            If PicPathName = "" Then
                MsgBox(sProductName & " " & Class_LanguageString.LangConv("Main", "0101", ""), MsgBoxStyle.Information)
                Exit Try
            End If

            OrthoWnd = New Form_Photo
            OrthoWnd.Text = Class_LanguageString.LangConv("Main", "0102", "") & sProductName
            ' Image.FromFile keeps the file open for as long as the image is in use.
            OrthoWnd.PictureBox_Photo.Image = Image.FromFile(PicPathName)
            OrthoWnd.Show()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Does the same as the photo handler, but asks for EnumGraphType.Drawing and uses an If/Else
    ''' instead of Exit Try for the no-file case.
    ''' </summary>
    Private Sub Button_Drawing_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Drawing.Click

        Dim MsgString As String = "OK"

        Dim PicPathName As String = ""
        Dim sProductName As String
        Dim OrthoWnd As Form_Photo

        Try
            Cursor = g_WaitCursor
            sProductName = ListView_result.SelectedItems(0).SubItems(1).Text
            PicPathName = g_MZFan.GetGraphByName(sProductName, EnumGraphType.Drawing)

            If PicPathName = "" Then
                MsgBox(sProductName & " " & Class_LanguageString.LangConv("Main", "0103", ""), MsgBoxStyle.Information)
            Else
                OrthoWnd = New Form_Photo
                OrthoWnd.Text = Class_LanguageString.LangConv("Main", "0104", "") & sProductName
                OrthoWnd.PictureBox_Photo.Image = Image.FromFile(PicPathName)
                OrthoWnd.Show()
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Handles Button_Curve. It sends "ShowCurve:" plus the selected product name to the worker,
    ''' but only when the worker is idle.
    ''' </summary>
    Private Sub Button_AirFlow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Curve.Click

        If BGW_ReadData.IsBusy <> True Then

            Dim sProduct As String

            Try
                Cursor = g_WaitCursor
                sProduct = ListView_result.SelectedItems(0).SubItems(1).Text
                BGW_ReadData.RunWorkerAsync("ShowCurve:" & sProduct)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Opens the logo's web address with the system's default handler.
    ''' </summary>
    Private Sub PictureBoxlogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox_logo.Click
        System.Diagnostics.Process.Start("http://www.fan-products.example")
    End Sub

#End Region

#Region "导出控件"
    ''' <summary>
    ''' Export stops with a notice when the result list has no rows. Otherwise it asks for a target
    ''' file, offering an .xls filter and a default name, and passes the list and chosen path to
    ''' ListViewtoExcel.
    ''' </summary>
    Private Sub Button_Export_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Export.Click

        If ListView_result.Items.Count <= 0 Then
            MessageBox.Show(Class_LanguageString.LangConv("Main", "0135", ""), Class_LanguageString.LangConv("Main", "0136", ""), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Dim myFileDlg As New SaveFileDialog
        Dim sFilePathName As String = ""

        myFileDlg.Filter = "Excel files|*.xls"
        myFileDlg.FileName = "PrilaRen_Result.xls"

        ' Cancelling the dialog exports nothing.
        If myFileDlg.ShowDialog() = DialogResult.OK Then
            sFilePathName = myFileDlg.FileName
            Class_Function.ListViewtoExcel(ListView_result, sFilePathName)
        End If

    End Sub
#End Region

#Region "菜单数据修改函数"
    ''' <summary>
    ''' Opens the product editor modally, passing o_pd in its default, never-assigned state and
    ''' Nothing as the second argument.
    ''' </summary>
    Public Sub AddProductInfo()
        Dim o_pd As Class_MZProduct.ProductExtendInfo
        Dim edform As Dialog_ProductEdit

        edform = New Dialog_ProductEdit(o_pd, Nothing)
        edform.ShowDialog()

    End Sub

    ''' <summary>
    ''' Sends "EditProduct:" plus the selected name to the worker. It does not check IsBusy itself,
    ''' so every caller must check first.
    ''' </summary>
    Public Sub EditProductInfo()
        Dim sProductName As String

        Dim MsgString As String = ""

        sProductName = ListView_result.SelectedItems(0).SubItems(1).Text

        Cursor = g_WaitCursor
        BGW_ReadData.RunWorkerAsync("EditProduct:" & sProductName)

    End Sub

    ''' <summary>
    ''' Deletes the selected product. A product whose info is checked is refused. The first
    ''' confirmation defaults to No. Test info and test data are then counted, and if any exist a
    ''' second confirmation decides whether to delete the test data. The product record is deleted
    ''' either way once the first confirmation is accepted.
    ''' </summary>
    Public Sub DelProductInfo()
        Dim sProductName As String = ""
        Dim TestDataCount, ProdInfoCount As Integer
        Dim sTestCount As String = ""

        Dim aryTestData() As Class_MZProduct.TestData

        ' Each array starts with one element, so the lookups below receive arrays they can fill.
        Dim aryTestInfo(0) As Class_MZProduct.TestInfo
        ReDim aryTestData(0)

        Dim MsgString As String = "OK"

        If ListView_result.SelectedItems.Count > 0 Then
            sProductName = ListView_result.SelectedItems(0).SubItems(1).Text
            If g_MZFan.GetProductInfoChecked(sProductName) Then
                MsgBox(Class_LanguageString.LangConv("Main", "0089", ""))
                Exit Sub
            End If

            ' Yes, No and DefaultButton2 make No the default, so pressing Enter keeps the product.
            If MsgBox(Class_LanguageString.LangConv("Main", "0090", "") & sProductName & vbLf & Class_LanguageString.LangConv("Main", "0091", ""), _
                      MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Class_LanguageString.LangConv("Main", "0092", "")) = MsgBoxResult.No Then
                Exit Sub
            End If

            ''删除测试曲线
            ProdInfoCount = g_MZFan.GetProductTestInfoByName_NoBase(sProductName, aryTestInfo, MsgString)
            If ProdInfoCount > 0 Then
                ''删除测试数据
                sTestCount = Class_LanguageString.LangConv("Main", "0093", "") & CStr(ProdInfoCount)
            End If

            ' The 0 passed here is forwarded unchanged to GetProductTestDataByName.
            TestDataCount = g_MZFan.GetProductTestDataByName(sProductName, 0, aryTestData, MsgString)
            If TestDataCount > 0 Then
                sTestCount = sTestCount & vbLf & Class_LanguageString.LangConv("Main", "0094", "") & CStr(TestDataCount)
            End If

            ' Holds one line per kind of test record found. For example, 2 infos and 5 data give
            ' "<0093 text>2", a line feed, then "<0094 text>5". When only test data exists, the
            ' text starts with the line feed.
            If sTestCount <> "" Then
                If MsgBox(sTestCount & vbLf & Class_LanguageString.LangConv("Main", "0095", ""), _
                          MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Class_LanguageString.LangConv("Main", "0096", "")) = MsgBoxResult.Yes Then
                    If g_MZFan.DelTestDataByName(sProductName, MsgString) > 0 Then
                        MsgBox(Class_LanguageString.LangConv("Main", "0097", ""))
                    End If
                End If
            End If
            ' Runs even if the user declined to delete the test data. MsgString goes to each
            ' g_MZFan call in turn, so the failure message shows whatever it holds after
            ' DelProductInfoByName.
            If g_MZFan.DelProductInfoByName(sProductName, MsgString) Then
                ' The row is removed only after a successful delete, so the list matches the
                ' stored data.
                ListView_result.Items.RemoveAt(ListView_result.SelectedItems(0).Index)
                MsgBox(Class_LanguageString.LangConv("Main", "0098", ""))
            Else
                MsgBox(Class_LanguageString.LangConv("Main", "0099", "") & MsgString.ToString())
            End If

        Else
            MsgBox(Class_LanguageString.LangConv("Main", "0100", ""))

            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Opens the memo viewer modally for the selected product, or shows a notice when no row is
    ''' selected.
    ''' </summary>
    Public Sub ViewMemo()
        Dim ProductName As String = ""
        Dim sbMemoBefore As New System.Text.StringBuilder(4000)
        Dim sbMemoAfter As New System.Text.StringBuilder(4000)
        Dim sbMemoResult As New System.Text.StringBuilder(4000)

        Try
            If ListView_result.SelectedItems.Count > 0 Then
                ProductName = ListView_result.SelectedItems(0).SubItems(1).Text

                Dim fmMemo As New Form_ViewMemo(ProductName)
                fmMemo.ShowDialog()
            Else
                MsgBox(Class_LanguageString.LangConv("Main", "0100", ""))
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Adds the selected product to the comparison. The scan returns at once if the name is already
    ''' in m_CompareList and stores it in the first empty slot otherwise. If index m_MaxCompare - 1
    ''' is passed without placing it, the limit message is shown and nothing is added.
    ''' </summary>
    Public Sub AddCompare()
        Dim i As Integer
        Dim sProduct As String = ""
        Dim LVI_Bali As ListViewItem
        Dim Bali As Integer

        sProduct = ListView_result.SelectedItems(0).SubItems(1).Text

        For i = 0 To m_CompareList.GetUpperBound(0)
            If m_CompareList(i) = sProduct Then
                Exit Sub
            Else
                If IsNothing(m_CompareList(i)) Then
                    m_CompareList(i) = sProduct
                    Exit For
                End If
            End If
            ' This check runs only when the current slot was neither a match nor free, because a
            ' placement leaves the loop first through Exit For.
            If i = m_MaxCompare - 1 Then
                MsgBox(Class_LanguageString.LangConv("Form_FanCompare", "2103", "") & " " & CStr(m_MaxCompare), MsgBoxStyle.Critical)
                Exit Sub
            End If
        Next i

        ' The Admin result list has one more leading column, so every copied sub-item index shifts
        ' by one. A non-Admin list copies sub-items 7 to 15, and an Admin list copies 8 to 16.
        If g_VerType = "Admin" Then
            Bali = 1
        Else
            Bali = 0
        End If

        ' The name plus nine copied sub-items fill exactly the ten columns built by
        ' SetCompareListColumns.
        LVI_Bali = ListView_CompareSelect.Items.Add(sProduct)
        LVI_Bali.SubItems.Add(ListView_result.SelectedItems(0).SubItems(Bali + 7).Text)
        LVI_Bali.SubItems.Add(ListView_result.SelectedItems(0).SubItems(Bali + 8).Text)
        LVI_Bali.SubItems.Add(ListView_result.SelectedItems(0).SubItems(Bali + 9).Text)
        LVI_Bali.SubItems.Add(ListView_result.SelectedItems(0).SubItems(Bali + 10).Text)
        LVI_Bali.SubItems.Add(ListView_result.SelectedItems(0).SubItems(Bali + 11).Text)
        LVI_Bali.SubItems.Add(ListView_result.SelectedItems(0).SubItems(Bali + 12).Text)
        LVI_Bali.SubItems.Add(ListView_result.SelectedItems(0).SubItems(Bali + 13).Text)
        LVI_Bali.SubItems.Add(ListView_result.SelectedItems(0).SubItems(Bali + 14).Text)
        LVI_Bali.SubItems.Add(ListView_result.SelectedItems(0).SubItems(Bali + 15).Text)
        LVI_Bali.Checked = True

        ListView_CompareSelect.AutoResizeColumns(ColumnHeaderAutoResizeStyle.HeaderSize)
        ListView_CompareSelect.Show()

        ' Switches to the comparison tab so the new row is visible right away.
        Me.TabControl_Condition.SelectTab(Me.TabPage_Compare)
    End Sub

    ''' <summary>
    ''' Picks three product images on each timer tick. The array is rebuilt every tick, with slots 0
    ''' to 57 filled and slot 58 left as Nothing.
    ''' </summary>
    Private Sub Timer_ProductShow_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_ProductShow.Tick
        Dim ImageArray(58) As Image
        ImageArray(0) = My.Resources.Product001
        ImageArray(1) = My.Resources.Product002
        ImageArray(2) = My.Resources.Product003
        ImageArray(3) = My.Resources.Product004
        ImageArray(4) = My.Resources.Product005
        ImageArray(5) = My.Resources.Product006
        ImageArray(6) = My.Resources.Product007
        ImageArray(7) = My.Resources.Product008
        ImageArray(8) = My.Resources.Product009
        ImageArray(9) = My.Resources.Product010
        ImageArray(10) = My.Resources.Product011
        ImageArray(11) = My.Resources.Product012
        ImageArray(12) = My.Resources.Product013
        ImageArray(13) = My.Resources.Product014
        ImageArray(14) = My.Resources.Product015
        ImageArray(15) = My.Resources.Product016
        ImageArray(16) = My.Resources.Product017
        ImageArray(17) = My.Resources.Product018
        ImageArray(18) = My.Resources.Product019
        ImageArray(19) = My.Resources.Product020
        ImageArray(20) = My.Resources.Product021
        ImageArray(21) = My.Resources.Product022
        ImageArray(22) = My.Resources.Product023
        ImageArray(23) = My.Resources.Product024
        ImageArray(24) = My.Resources.Product025
        ImageArray(25) = My.Resources.Product026
        ImageArray(26) = My.Resources.Product027
        ImageArray(27) = My.Resources.Product028
        ImageArray(28) = My.Resources.Product029
        ImageArray(29) = My.Resources.Product030
        ImageArray(30) = My.Resources.Product031
        ImageArray(31) = My.Resources.Product032
        ImageArray(32) = My.Resources.Product033
        ImageArray(33) = My.Resources.Product034
        ImageArray(34) = My.Resources.Product035
        ImageArray(35) = My.Resources.Product036
        ImageArray(36) = My.Resources.Product037
        ImageArray(37) = My.Resources.Product038
        ImageArray(38) = My.Resources.Product039
        ImageArray(39) = My.Resources.Product040
        ImageArray(40) = My.Resources.Product041
        ImageArray(41) = My.Resources.Product042
        ImageArray(42) = My.Resources.Product043
        ImageArray(43) = My.Resources.Product044
        ImageArray(44) = My.Resources.Product045
        ImageArray(45) = My.Resources.Product046
        ImageArray(46) = My.Resources.Product047
        ImageArray(47) = My.Resources.Product048
        ImageArray(48) = My.Resources.Product049
        ImageArray(49) = My.Resources.Product050
        ImageArray(50) = My.Resources.Product051
        ImageArray(51) = My.Resources.Product052
        ImageArray(52) = My.Resources.Product053
        ImageArray(53) = My.Resources.Product054
        ImageArray(54) = My.Resources.Product055
        ImageArray(55) = My.Resources.Product056
        ImageArray(56) = My.Resources.Product057
        ImageArray(57) = My.Resources.Product058

        Dim RndArray() As Integer
        ' GetRndNotRepeat receives the range 0 to 57 and a count of 3, which covers the filled
        ' slots, and its three results feed the three picture boxes.
        RndArray = Class_Function.GetRndNotRepeat(0, 57, 3)

        PictureBox_Product1.Image = ImageArray(RndArray(0))
        PictureBox_Product2.Image = ImageArray(RndArray(1))
        PictureBox_Product3.Image = ImageArray(RndArray(2))
    End Sub

#Region "List View Init"
    ''' <summary>
    ''' Builds the ten comparison columns in the order that AddCompare fills them: name first, then
    ''' nine value columns.
    ''' </summary>
    Private Sub SetCompareListColumns()

        ListView_CompareSelect.View = View.Details
        ListView_CompareSelect.GridLines = True

        ListView_CompareSelect.Columns.Clear()

        ListView_CompareSelect.Columns.Add(Class_LanguageString.LangConv("Main", "0107", ""), 140, HorizontalAlignment.Center)
        ListView_CompareSelect.Columns.Add(Class_LanguageString.LangConv("Main", "0113", ""), 70, HorizontalAlignment.Center)
        ListView_CompareSelect.Columns.Add(Class_LanguageString.LangConv("Main", "0114", ""), 70, HorizontalAlignment.Center)
        ListView_CompareSelect.Columns.Add(Class_LanguageString.LangConv("Main", "0115", ""), 80, HorizontalAlignment.Center)
        ListView_CompareSelect.Columns.Add(Class_LanguageString.LangConv("Main", "0116", ""), 70, HorizontalAlignment.Center)
        ListView_CompareSelect.Columns.Add(Class_LanguageString.LangConv("Main", "0117", ""), 90, HorizontalAlignment.Center)
        ListView_CompareSelect.Columns.Add(Class_LanguageString.LangConv("Main", "0118", ""), 70, HorizontalAlignment.Center)
        ListView_CompareSelect.Columns.Add(Class_LanguageString.LangConv("Main", "0119", ""), 70, HorizontalAlignment.Center)
        ListView_CompareSelect.Columns.Add(Class_LanguageString.LangConv("Main", "0120", ""), 120, HorizontalAlignment.Center)
        ListView_CompareSelect.Columns.Add(Class_LanguageString.LangConv("Main", "0121", ""), 70, HorizontalAlignment.Center)

        ' Resizing to header size replaces the fixed widths given above with widths fitted to the
        ' header text.
        ListView_CompareSelect.AutoResizeColumns(ColumnHeaderAutoResizeStyle.HeaderSize)
        ListView_CompareSelect.Refresh()

    End Sub

#End Region

End Class
