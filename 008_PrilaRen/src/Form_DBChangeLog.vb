Imports System.Text

Public Class Form_DBChangeLog

    Private Sub Button_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Close.Click
        Me.Close()
    End Sub

    Private Sub Form_DBChangeLog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ''当前产品库路径文件名
        Dim DBPathName, DBFileName As New StringBuilder(4000)
        ' GET_CURRENT_DBNAME fills the two StringBuilders passed in, and only the path-and-file
        ' name is shown on the label.
        GET_CURRENT_DBNAME(DBPathName, DBFileName)
        Label_DBPathName.Text = "当前产品库路径文件名：" & DBPathName.ToString

        NumericUpDown_MaxLogCount.Value = g_MaxDBLogCount

        LoadLogData()
    End Sub

    Private Sub Button_Apply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Apply.Click
        Dim cmd As String
        Dim res, errstr As New StringBuilder(4000)

        ' The new limit is stored both in the global setting and in the OPTIONS section of the
        ' config file, so it persists.
        g_MaxDBLogCount = NumericUpDown_MaxLogCount.Value
        SetSettingStr("OPTIONS", "MaxDBLogCount", g_MaxDBLogCount, g_CFGFile)

        '如果目前保留日志数量大于设置后的最大数,则删除多余的日志
        If g_MaxDBLogCount < ListView_ChangeLog.Items.Count Then

            ' Sorting by ChangeID descending and skipping the newest g_MaxDBLogCount rows selects
            ' every older row for deletion. For example, with 10 rows and a limit of 7, offset 7
            ' returns the 3 oldest IDs.
            cmd = "delete from DBChangeLog where (select count(ChangeID) from DBChangeLog)>" & g_MaxDBLogCount & " and ChangeID in (select ChangeID from DBChangeLog order by ChangeID desc limit (select count(ChangeID)  from DBChangeLog) offset " & g_MaxDBLogCount & " )  "

            If EXEC_CMD(1, cmd, res, errstr) < 0 Then
                MsgBox(errstr.ToString)
                Exit Sub
            End If
            ' The list is reloaded only after a successful delete, so it reflects the trimmed
            ' table.
            LoadLogData()
        End If

    End Sub

    Private Sub NumericUpDown_MaxLogCount_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumericUpDown_MaxLogCount.ValueChanged
        ' Apply is enabled only while the spinner differs from the stored limit.
        If NumericUpDown_MaxLogCount.Value <> g_MaxDBLogCount Then
            Button_Apply.Enabled = True
        Else
            Button_Apply.Enabled = False
        End If

    End Sub

    Private Sub LoadLogData()
        Dim nRet As Integer = 0
        Dim sql As String
        Dim res As New StringBuilder(600000)
        Dim ErrInfo As New StringBuilder(4000)

        ListView_ChangeLog.Items.Clear()

        sql = "select * from DBChangeLog order by ChangeID Desc"
        nRet = EXEC_CMD(GetData, sql, res, ErrInfo)
        If nRet > 0 Then
            '#分割
            Dim lines() As String = Split(res.ToString, ";")
            Dim changeId, Ts, op As String
            ' The loop runs from 1, so i is also the display number, for example 5 becomes "005".
            For i As Integer = 1 To lines.Length
                changeId = Split(lines(i - 1), "#")(0)
                Ts = Split(lines(i - 1), "#")(1)
                op = Split(lines(i - 1), "#")(2)
                Dim lv As ListViewItem = ListView_ChangeLog.Items.Add(Format(i, "000"))
                lv.SubItems.Add(changeId)
                lv.SubItems.Add(Ts)
                lv.SubItems.Add(op)
            Next
        End If
    End Sub


End Class
