' Fills the version dialog on load with localized captions, the product version, the library
' version from GET_DLL_VERSION, the current database name and the DB_ID value read from the DBINFO
' table, followed by the release notes; the OK button closes the form.
Imports System.Text

Public Class Form_History


    Private Sub Form_History_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Answer As New StringBuilder(4000)
        Dim ErrInfo As New StringBuilder(4000)
        Me.Text = LangConv("Form_History", "1501", "") '"版本信息"
        Button_OK.Text = LangConv("Form_History", "1502", "") '"确定"
        RichTextBox_History.AppendText(LangConv("Form_History", "1503", "") + vbLf) ' "版本信息："
        RichTextBox_History.AppendText(LangConv("Form_History", "1504", "") + Me.ProductVersion + vbLf) '"中文版本: "
        RichTextBox_History.AppendText(LangConv("Form_History", "1505", "") + CStr(GET_DLL_VERSION()) + vbLf + vbLf) ' "动态库版本: "
        ' Answer is passed again to EXEC_CMD below, so its content is read into the text before that
        ' call.
        GET_CURRENT_DBNAME(Answer, ErrInfo)
        RichTextBox_History.AppendText(LangConv("Form_History", "1506", "") + Answer.ToString + vbLf) '"数据库名称："
        EXEC_CMD(FanTableType.DBINFO, "select [value] from DBINFO where NAME='DB_ID'", Answer, ErrInfo)
        RichTextBox_History.AppendText(Space(8) + LangConv("Form_History", "1507", "") + Answer.ToString + vbLf + vbLf) '"数据库版本："
        RichTextBox_History.AppendText(LangConv("Form_History", "1508", "")) '"版本更新内容："
        RichTextBox_History.AppendText(vbLf + "V1.0.0.0：")
        RichTextBox_History.AppendText(vbLf + "■铭振风机选型，由原三木风机选型改版")
        ' The appends leave the caret at the end of the text, so it is moved back to the start.
        RichTextBox_History.SelectionStart = 0
    End Sub

    Private Sub Button_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_OK.Click
        Me.Close()
    End Sub
End Class
