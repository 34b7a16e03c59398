''' <summary>
''' Runs a typed SQL command on a background worker and shows its return code, error text and result
''' without blocking the form. The Execute handler packs the command text, a type code taken from
''' the radio buttons and the current result-box text into a CMD. It then disables both buttons,
''' starts Timer1 and passes the CMD to the worker. DoWork calls Class_MZProduct.EXEC_CMD and wraps
''' the outcome in a RESPONSE. RunWorkerCompleted displays that outcome, re-enables the buttons,
''' stops the timer and zeroes m_ElapsedTime, which Timer1_Tick increases.
''' </summary>
Public Class Form_SQLEXEC
    ''' <summary>
    ''' CMDType is 0 for query, 1 for normal, 2 for set BLOB, 3 for get memo and 4 for get BLOB.
    ''' Given carries the result-box text into the worker, such as an image path.
    ''' </summary>
    Private Structure CMD
        Dim CMDStr As String
        Dim CMDType As Integer
        Dim Given As String
    End Structure

    ''' <summary>
    ''' A negative ReturnValue is treated as failure by the completion handler.
    ''' </summary>
    Private Structure RESPONSE
        Dim ReturnValue As Integer
        Dim result As String
        Dim Errinfo As String
    End Structure

    ''' <summary>
    ''' Milliseconds accumulated from timer ticks for the current run.
    ''' </summary>
    Private m_ElapsedTime As Long = 0

    Private Sub Button_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Close.Click
        Me.Close()
    End Sub

    Private Sub Button_EXEC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_EXEC.Click
        Dim _CMD As New CMD
        Dim res As Integer

        _CMD.CMDStr = RichTextBox_SQLCMD.Text.Trim
        ' A blank command returns before any controls change or the timer starts.
        If _CMD.CMDStr = "" Then Exit Sub
        '判断命令类型
        If RadioButton_Select.Checked Then
            _CMD.CMDType = 0
            ' Caps query rows, so "select a from t" becomes "select a from t limit 2000".
            _CMD.CMDStr &= " limit 2000"
        ElseIf RadioButton_normal.Checked Then
            _CMD.CMDType = 1
        ElseIf RadioButton_SetBlob.Checked Then
            _CMD.CMDType = 2
        ElseIf RadioButton_GetMemo.Checked Then
            _CMD.CMDType = 3
        ElseIf RadioButton_GetBlob.Checked Then
            ' If no option is checked, CMDType keeps its default of 0, but no limit is appended.
            _CMD.CMDType = 4
        End If

        ' Any asterisk, even a multiplication sign, triggers the prompt. Answering No aborts
        ' before any state changes.
        If InStr(_CMD.CMDStr, "*") > 0 Then
            res = MsgBox("警告，使用包含星号'*'的通配符进行查询可能导致内存溢出和运行异常，确定要继续吗？", MsgBoxStyle.Information Or MsgBoxStyle.YesNo, "注意注意")
            If res = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
        '启动计时器
        Timer1.Start()

        TextBox_ErrInfo.Text = ""
        TextBox_Return.Text = ""

        ' BackgroundWorker throws if RunWorkerAsync is called while it is busy, so both buttons
        ' stay off until completion.
        Button_EXEC.Enabled = False
        Button_Close.Enabled = False
        Label_Hint.Visible = True
        Label_Hint.Text = "SQL命令执行中..."
        Label_Time.Visible = True
        Label_Time.Text = ""
        ' The result box is the input of the BLOB commands (the image file to store).
        _CMD.Given = RichTextBox_Result.Text.Trim
        ' Cleared after reading Given, so the box can receive the output.
        RichTextBox_Result.Clear()
        BackgroundWorker_SQLEXEC.RunWorkerAsync(_CMD)

    End Sub

    Private Sub Form_SQLEXEC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        RichTextBox_Hint.Text = "1.数据查询操作时，列之间以#分隔，行之间以；分隔" & vbCrLf & _
            "2.设置图片数据时，需指定待存储图形文件的全路径。例：修改ID为20的实物图，Update FanPhotoLib set [PhotoData]=? where [PhotoID]=20 并在返回数据集中输入待替换图片的全路径名称。" & vbCrLf & _
            "3.获取图形数据时，输出结果集为取出并生成的图形文件的名称（全路径），例：获取ID为20的实物图片，select [PhotoData] from FanPhotolib where [PhotoID]=20 " & vbCrLf & _
            "4.返回值>=0时表示命令执行成功，如<0,则表示失败，可查看相关提示信息!" & vbCrLf & _
            "5.如使用通配符执行查询或者数据量过大时，可能引发软件内存溢出的异常，请谨慎操作！" & vbCrLf & _
            "6.读取备注字段内容时，需指定[memo]字段名，例：select [memo] from FanInfo where [ProductName]= 'YWF(K)2D200-Z'"
    End Sub

    Private Sub BackgroundWorker_SQLEXEC_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker_SQLEXEC.DoWork
        Dim _response As New RESPONSE
        ' One buffer, with a capacity of 20971520 characters, carries Given in and the result back
        ' out of EXEC_CMD.
        Dim resultStr As New Text.StringBuilder(CStr(e.Argument.Given), 20971520)
        Dim ErrInfoStr As New Text.StringBuilder(4000)

        Try
            _response.ReturnValue = Class_MZProduct.EXEC_CMD(e.Argument.CMDType, e.Argument.CMDStr, resultStr, ErrInfoStr)
        Catch exp As Exception
            ' An exception is turned into -1 so the completion handler reports failure.
            _response.ReturnValue = -1
            ErrInfoStr.Append(exp.Message)
            MsgBox(exp.Message)
        End Try

        _response.result = resultStr.ToString
        _response.Errinfo = ErrInfoStr.ToString
        e.Result = _response

    End Sub

    Private Sub BackgroundWorker_SQLEXEC_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker_SQLEXEC.RunWorkerCompleted
        If e.Result.returnvalue < 0 Then
            Label_Hint.Text = "SQL命令执行失败！"
        Else
            Label_Hint.Text = "SQL命令执行成功！"
        End If
        TextBox_ErrInfo.Text = e.Result.Errinfo
        ' The integer is converted implicitly to text.
        TextBox_Return.Text = e.Result.returnvalue
        RichTextBox_Result.Text = e.Result.result
        Button_EXEC.Enabled = True
        Button_Close.Enabled = True
        Timer1.Stop()
        '停止计时器
        '重置为0
        m_ElapsedTime = 0
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' With a 100 ms interval, 15 ticks give 1500, which the label shows as 1.5 seconds.
        m_ElapsedTime += Timer1.Interval
        Label_Time.Text = "耗时：" & Format(m_ElapsedTime / 1000, "0.0") & "秒"
    End Sub

End Class
