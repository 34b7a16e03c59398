' Imports a folder of test-result files into the product database through a small form, reporting
' each file's outcome in a list view. The user picks a folder, then the start handler reads every
' file found there, checks whether its product is registered and whether its test ID already
' exists, and then writes the test information followed by its data rows through the shared
' g_MZFan object. Four check boxes decide whether unregistered products are imported, whether
' duplicates are overwritten, whether errors show a message and whether the first error stops the
' run. Totals go to a status label and, when anything was imported, to the database log.
Imports PrilaRen.Class_MZProduct

Public Class Form_BatImport
    '浏览目录
    Private Sub Button_Path_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Path.Click
        Dim myFolder As FolderBrowserDialog
        myFolder = New FolderBrowserDialog
        myFolder.ShowNewFolderButton = False
        ' The dialog opens at the path already typed; on cancel the text box keeps its value.
        myFolder.SelectedPath = TextBox_Path.Text
        If (myFolder.ShowDialog(Me) = DialogResult.OK) Then
            TextBox_Path.Text = myFolder.SelectedPath
        End If
    End Sub

    '导入
    Private Sub Button_Start_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Start.Click
        Dim myFunction As New Class_Function
        Dim myFiles(0) As String
        Dim myCount As Integer
        Dim i As Integer
        Dim m_validCount As Integer
        ' One instance is reused for every file and is passed to ReadExcel to be filled.
        Dim myTestInfoData As TestInfoData = New TestInfoData
        Dim m_ProductName As String = ""
        Dim m_SN As Integer = 0
        Dim ProductInfo(0) As ProductBaseInfo
        Dim targetTestInfo As TestInfo = New TestInfo
        Dim tmpItem As ListViewItem
        Dim IntDiameter(0) As String
        Dim myTestData(,) As String
        Dim m_errStr As String = "OK"
        Dim tmpSn As Integer = 0
        Dim m_importCount As Integer = 0


        ' An empty path returns before the previous results and status are cleared.
        If TextBox_Path.Text = "" Then Return
        Label_Stat.Text = ""
        ListView_Result.Items.Clear()

        ' The returned count bounds the loop and sizes the progress bar.
        myCount = myFunction.GetAllFiles(TextBox_Path.Text, myFiles)
        If myCount > 0 Then
            Me.Cursor = g_WaitCursor
            ProgressBar_Import.Visible = True
            ' The bar runs from 0 to myCount - 1 to match the zero-based loop index; for 5 files
            ' the values are 0 to 4.
            ProgressBar_Import.Maximum = myCount - 1
            Label_Progress.Visible = True

            m_validCount = 0 '有效文件数
            m_importCount = 0 '导入数据数

            For i = 0 To myCount - 1 Step 1
                ' Lets the form repaint the progress bar and label between files.
                Application.DoEvents()
                ProgressBar_Import.Value = i
                Label_Progress.Text = (i + 1) & "/" & myCount

                ' A positive result marks the file as valid and leaves its test information and
                ' data rows in myTestInfoData.
                If Class_Function.ReadExcel(myFiles(i), myTestInfoData) > 0 Then
                    '文件有效
                    m_validCount = m_validCount + 1
                    tmpSn = ListView_Result.Items.Count + 1
                    tmpItem = ListView_Result.Items.Add(tmpSn)
                    tmpItem.SubItems.Add(myFiles(i))
                    tmpItem.SubItems.Add(myTestInfoData.TestInfo.ProductName)
                    ' Every earlier file added exactly one row, so index i is the row just added
                    ' for this file.
                    ListView_Result.Items(i).Selected = True

                    If g_MZFan.IsProductExist(myTestInfoData.TestInfo.ProductName, m_errStr) = 0 Then
                        '产品型号未登录
                        tmpItem.SubItems.Add("未登录")
                        If CheckBox_UnLogin.Checked = False Then
                            '设定不导入未登录产品数据
                            tmpItem.SubItems.Add("跳过")
                            tmpItem.SubItems.Add("已忽略")
                            ' A skipped unregistered product never reaches the duplicate check, so
                            ' its row has "跳过" in the duplicate column.
                            Continue For
                        End If
                    Else
                        '产品型号已登录
                        tmpItem.SubItems.Add("已登录")
                    End If

                    ' True means a record with this test ID already exists; the copy read into
                    ' targetTestInfo is not used further.
                    If g_MZFan.GetTestInfoByID(myTestInfoData.TestInfo.TestID, targetTestInfo, m_errStr) Then
                        '数据编号已经存在
                        tmpItem.SubItems.Add("编号重复(" & myTestInfoData.TestInfo.TestID & ")")
                        If CheckBox_Coverage.Checked = False Then
                            tmpItem.SubItems.Add("已忽略")
                            Continue For
                        End If
                    Else
                        tmpItem.SubItems.Add("OK")
                    End If

                    ' The delete runs for every file that gets this far, so when overwriting is
                    ' allowed the new record replaces the old one instead of clashing with it.
                    Try
                        '测试ID在导入文件与数据库冲突(已存在)，则先删除数据库中对应的记录
                        g_MZFan.DelTestInfoByID(myTestInfoData.TestInfo.TestID, m_errStr)

                        '向测试信息数据库添加信息
                        If g_MZFan.AddTestInfo(myTestInfoData.TestInfo, m_errStr) Then
                            '向测试数据库添加信息
                            For p = 0 To myTestInfoData.TestData.GetUpperBound(0)
                                ' A failed row adds its own failure column but does not end the
                                ' file; unless ErrStop is checked, the loop goes on with the next
                                ' row and the file is still counted as imported.
                                If g_MZFan.AddTestData(myTestInfoData.TestData(p), m_errStr) = False Then
                                    '出错
                                    tmpItem.SubItems.Add("测试数据导入失败")
                                    If CheckBox_ErrStop.Checked = True Then
                                        MsgBox("文件：" & myFiles(i) & vbCrLf & _
                                               "数据ID：" & myTestInfoData.TestData(p).TestID & vbCrLf & _
                                               "发生错误！-->" & m_errStr)
                                        ' GoTo leaves the file loop at once and goes on to the totals,
                                        ' the database log and the cursor and progress reset at the end.
                                        GoTo ImportEnd
                                    End If
                                    If CheckBox_ShowErrMsg.Checked Then
                                        MsgBox("文件：" & myFiles(i) & vbCrLf & _
                                               "数据ID：" & myTestInfoData.TestData(p).TestID & vbCrLf & _
                                               "发生错误！-->" & m_errStr)
                                    End If
                                End If
                            Next
                        Else
                            '出错
                            tmpItem.SubItems.Add("测试信息导入失败")
                            If CheckBox_ErrStop.Checked = True Then
                                MsgBox("文件：" & myFiles(i) & vbCrLf & _
                                       "导入测试信息时出错(" & m_errStr & ")")
                                ' Exit For leaves the file loop and goes on to the totals, the log and the UI reset.
                                Exit For
                            End If
                            If CheckBox_ShowErrMsg.Checked Then
                                MsgBox("文件：" & myFiles(i) & vbCrLf & _
                                       "导入测试信息时出错(" & m_errStr & ")")
                            End If
                            ' A file whose test information could not be added is skipped without
                            ' being counted.
                            Continue For
                        End If
                    Catch ex As Exception
                        ' After an exception, the file is skipped and not counted as imported.
                        tmpItem.SubItems.Add("发生异常" & ex.Message)
                        If CheckBox_ShowErrMsg.Checked Then
                            MsgBox(ex.Message)
                        End If
                        Continue For
                    End Try

                    '数据导入成功
                    tmpItem.SubItems.Add("导入成功")
                    ' Counts files, one per file however many data rows it had; three files of ten
                    ' rows each give 3.
                    m_importCount = m_importCount + 1
                Else
                    '无效文件
                    tmpSn = ListView_Result.Items.Count + 1
                    ' Invalid files still get a row, which keeps the list index in step with the
                    ' file index used above.
                    tmpItem = ListView_Result.Items.Add(tmpSn)
                    tmpItem.SubItems.Add(myFiles(i))
                    tmpItem.SubItems.Add("无效文件")
                    tmpItem.SubItems.Add("N/A")
                    tmpItem.SubItems.Add("N/A")
                    tmpItem.SubItems.Add("N/A")
                    tmpItem.SubItems.Add("已忽略")
                End If
            Next

ImportEnd:
            ' Reached after the normal end of the loop, after Exit For and through the ImportEnd
            ' label, e.g. 【总文件数：5】【有效文件数：4】【共导入数据数：3】.
            Label_Stat.Text = "【总文件数：" & myCount & "】【有效文件数：" & m_validCount & "】【共导入数据数：" & m_importCount & "】"
        Else
            Label_Stat.Text = "指定目录中未找到要求格式的文件！"
        End If

        ' The log entry is written only when at least one file was imported, including runs
        ' stopped early by an error.
        If m_importCount > 0 Then
            g_MZFan.WriteDBLog("执行批量测试数据导入操作，共导入数据" & m_importCount & "条")
        End If

        ' Runs on both branches, so the cursor and progress controls are reset even when no files
        ' were found.
        Me.Cursor = Cursors.Default
        ProgressBar_Import.Visible = False
        Label_Progress.Visible = False
    End Sub

    '关闭
    Private Sub Button_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Close.Click
        Me.Close()
    End Sub


    Private Sub Form_BatImport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The folder box starts at the program's own directory.
        TextBox_Path.Text = Application.StartupPath
        SetLanStr()
    End Sub

    Private Sub SetLanStr()
        ' Each caption is looked up by this form's name and a key, replacing the designer text in
        ' the current language.
        Me.Text = Class_LanguageString.LangConv("Form_BatImport", "1087", "")
        Button_Path.Text = Class_LanguageString.LangConv("Form_BatImport", "1088", "")
        GroupBox_Option.Text = Class_LanguageString.LangConv("Form_BatImport", "1089", "")
        CheckBox_UnLogin.Text = Class_LanguageString.LangConv("Form_BatImport", "1090", "")
        CheckBox_ShowErrMsg.Text = Class_LanguageString.LangConv("Form_BatImport", "1092", "")
        CheckBox_ErrStop.Text = Class_LanguageString.LangConv("Form_BatImport", "1093", "")
        CheckBox_Coverage.Text = Class_LanguageString.LangConv("Form_BatImport", "1094", "")
        Label_Result.Text = Class_LanguageString.LangConv("Form_BatImport", "1095", "")
        Button_Start.Text = Class_LanguageString.LangConv("Form_BatImport", "1096", "")
        Button_Close.Text = Class_LanguageString.LangConv("Form_BatImport", "1097", "")
    End Sub

End Class
