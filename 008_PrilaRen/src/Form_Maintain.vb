' Maintenance dialog for the product database named in g_CurrentDBName. It opens the import,
' batch-import, change-log and SQL dialogs, deletes test records whose product is missing from
' faninfo, purges unused pictures, and compacts the file with VACUUM. The vacuum run is split
' across three handlers: the click records the file size, starts Timer1 and disables the form;
' DoWork runs the command and stores its result in m_VacuumResult; RunWorkerCompleted reports
' sizes, stops the timer and re-enables the form. Button_StartAdmin enables the five maintenance
' buttons only when the password matches.
Imports System.IO
Imports System.Text

Public Class Form_Maintain
    ''' <summary>
    ''' Instance used for logging and picture cleanup; EXEC_CMD is called on the class itself.
    ''' </summary>
    Private m_MzFan As New Class_MZProduct
    ''' <summary>
    ''' Written by DoWork on the worker thread and read in RunWorkerCompleted, where a negative
    ''' value means the vacuum failed.
    ''' </summary>
    Private m_VacuumResult As Integer
    Private m_OldSize As Long
    Private m_NewSize As Long
    ''' <summary>
    ''' Milliseconds since the vacuum started, advanced by Timer1.
    ''' </summary>
    Private m_ElapsedTime As Long

    Private Sub Form_Maintain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Label_DBFile.Text = "当前操作的数据库文件为：" & g_CurrentDBName
        Label_DBHint.Text = "如要维护其他数据库文件，请通过主界面菜单【打开产品库】连接其他产品库"
    End Sub

    Private Sub Button_ImportTestData_Click(sender As Object, e As EventArgs) Handles Button_ImportTestData.Click
        Dim Fm As New Form_import("")
        Fm.ShowDialog()
    End Sub

    Private Sub Button_BatchImport_Click(sender As Object, e As EventArgs) Handles Button_BatchImport.Click
        Form_BatImport.ShowDialog()
    End Sub

    Private Sub Button_ClearUnloginData_Click(sender As Object, e As EventArgs) Handles Button_ClearUnloginData.Click
        Dim SQL As String = ""
        Dim ret As Integer
        Dim DelRet As Integer
        Dim Answer As Text.StringBuilder = New Text.StringBuilder(4000000)
        Dim ErrInfo As Text.StringBuilder = New Text.StringBuilder(4000)
        Dim TestTable As String
        Dim LogText As String
        Dim TestID As String
        Dim TestIDList As String()
        Dim FanModel As String

        ' Picks test rows whose ProductName has no matching row in faninfo.
        SQL = "select [ProductName],[TestID] from TestInfo where [ProductName] Not in(select ProductName from faninfo)"
        ret = Class_MZProduct.EXEC_CMD(GetData, SQL, Answer, ErrInfo)
        If ret > 0 Then
            Cursor = g_WaitCursor
            TestTable = Answer.ToString
            ' The code expects rows joined by ";" and fields by "#", product name first, then
            ' TestID. For example, "A#1;B#2" gives two entries.
            TestIDList = Split(Answer.ToString, ";", -1)
            For i = 0 To TestIDList.GetUpperBound(0)
                ' Lets the form repaint between deletes in a long loop.
                Application.DoEvents()
                FanModel = Split(TestIDList(i), "#", -1)(0)
                TestID = Split(TestIDList(i), "#", -1)(1)
                ' Doubling single quotes keeps a name such as O'Neil a valid SQL literal. All
                ' TestInfo rows for the model go first, then the TestData for that TestID.
                SQL = "delete from TestInfo where [ProductName]='" & Replace(FanModel, "'", "''") & "'"
                DelRet = Class_MZProduct.EXEC_CMD(1, SQL, Answer, ErrInfo)

                SQL = "delete from TestData where [TestID]='" & Replace(TestID, "'", "''") & "'"
                DelRet = Class_MZProduct.EXEC_CMD(1, SQL, Answer, ErrInfo)
            Next
            ' The count shown is the value EXEC_CMD returned for the select.
            LogText = "成功清除未登录产品型号关联测试数据" & ret & "条"
            m_MzFan.WriteDBLog(LogText)
            Cursor = DefaultCursor
            MsgBox(LogText & vbCrLf & "(" & TestTable & ")")
        Else
            MsgBox("很干净，已经不需要再清理了！")
        End If
    End Sub

    Private Sub Button_ClearUnUsedPicData_Click(sender As Object, e As EventArgs) Handles Button_ClearUnUsedPicData.Click
        ' Answering No leaves every picture untouched.
        If MsgBox("本操作将会清除所有图形库中未使用到的图形数据，执行清除后数据是不可恢复的，你确定要继续操作吗？", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.Question) = vbNo Then Exit Sub
        Dim retCount As Integer = 0
        ' Picture categories 1 to 5 are each purged, and their counts are summed. For example, 3,
        ' 0, 2, 0 and 1 give 6.
        retCount += m_MzFan.DelUnusedPic(1)
        retCount += m_MzFan.DelUnusedPic(2)
        retCount += m_MzFan.DelUnusedPic(3)
        retCount += m_MzFan.DelUnusedPic(4)
        retCount += m_MzFan.DelUnusedPic(5)

        Label_hint.Visible = True
        Label_hint.Text = "执行未使用图片数据清理，共清理未使用图片数量：" & retCount
        Label_time.Text = ""
    End Sub

    Private Sub Button_ExportCollection_Click(sender As Object, e As EventArgs) Handles Button_ExportCollection.Click, Button_TypeMaintain.Click
        MsgBox("此功能暂未开发，敬请期待！！！")
    End Sub

    Private Sub Button_Vacuum_Click(sender As Object, e As EventArgs) Handles Button_Vacuum.Click
        If MsgBox("数据库空间经过优化整理后可以有效缩小数据文件尺寸并且提升数据访问的速度，你确定要进行优化吗？", MsgBoxStyle.Information Or MsgBoxStyle.YesNo) = vbNo Then Return
        ' The size before compaction is kept so the completion handler can show the before and
        ' after sizes.
        Dim TempFile As IO.FileInfo = New IO.FileInfo(g_CurrentDBName)
        m_OldSize = TempFile.Length

        Label_hint.Visible = True
        Label_time.Visible = True
        m_ElapsedTime = 0
        Timer1.Start()
        ' Disabling the whole form blocks other database actions until RunWorkerCompleted
        ' re-enables it.
        Me.Enabled = False
        Label_hint.Text = "正在后台执行数据库文件优化整理,请勿进行其他操作..."
        Label_time.Text = "消耗时间：0.1秒"
        BackgroundWorker_Vacuum.RunWorkerAsync()
    End Sub

    Private Sub Button_ViewDBChangeLog_Click(sender As Object, e As EventArgs) Handles Button_ViewDBChangeLog.Click
        Form_DBChangeLog.ShowDialog()
    End Sub

    Private Sub Button_Close_Click(sender As Object, e As EventArgs) Handles Button_Close.Click
        Me.Close()
    End Sub

    Private Sub Button_SQLEXEC_Click(sender As Object, e As EventArgs) Handles Button_SQLEXEC.Click
        Form_SQLEXEC.ShowDialog()
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Each tick adds Interval milliseconds. With an Interval of 100, fifteen ticks give 1500,
        ' which shows as "1.5".
        m_ElapsedTime += Timer1.Interval
        Label_time.Text = "消耗时间：" & Format(m_ElapsedTime / 1000, "0.0") & "秒"
    End Sub

    Private Sub BackgroundWorker_Vacuum_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker_Vacuum.DoWork
        Dim Answer As Text.StringBuilder = New Text.StringBuilder(4000)
        Dim ErrInfo As Text.StringBuilder = New Text.StringBuilder(4000)
        ' Only the result is stored here, because this runs off the UI thread. Labels are updated
        ' in RunWorkerCompleted.
        m_VacuumResult = Class_MZProduct.EXEC_CMD(1, "VACUUM", Answer, ErrInfo)
    End Sub

    Private Sub BackgroundWorker_Vacuum_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker_Vacuum.RunWorkerCompleted
        Dim NewSize As Long

        If m_VacuumResult < 0 Then
            Label_hint.Text = "优化失败！！！"
        Else
            ' The file is measured again after compaction.
            Dim TempFile As IO.FileInfo = New IO.FileInfo(g_CurrentDBName)
            NewSize = TempFile.Length
            Label_hint.Text = "数据文件优化结束，原数据文件大小：" & m_OldSize & "字节，优化后数据文件大小：" & NewSize & "字节"
            m_MzFan.WriteDBLog("成功执行了一次数据文件优化操作，" & m_OldSize & "字节 -> " & NewSize & "字节")
        End If

        ' Reached on both failure and success, so the timer always stops and the form is
        ' re-enabled.
        Timer1.Stop()
        Me.Enabled = True
    End Sub

    Private Sub Button_StartAdmin_Click(sender As Object, e As EventArgs) Handles Button_StartAdmin.Click
        ' The button caption doubles as the on/off state of maintenance mode.
        If Button_StartAdmin.Text = "开启维护功能" Then
            If TextBox_AdminPass.Text = "ADMIN_PASSWORD_PLACEHOLDER" Then
                Button_BatchImport.Enabled = True
                Button_ClearUnloginData.Enabled = True
                Button_ClearUnUsedPicData.Enabled = True
                Button_Vacuum.Enabled = True
                Button_SQLEXEC.Enabled = True
                Button_StartAdmin.Text = "关闭维护功能"
            Else
                MsgBox("请输入正确的管理员密码！！！")
                TextBox_AdminPass.Focus()
            End If
        Else
            ' Turning maintenance off disables the same five buttons again without asking for the
            ' password.
            Button_BatchImport.Enabled = False
            Button_ClearUnloginData.Enabled = False
            Button_ClearUnUsedPicData.Enabled = False
            Button_Vacuum.Enabled = False
            Button_SQLEXEC.Enabled = False
            Button_StartAdmin.Text = "开启维护功能"
        End If
    End Sub
End Class
