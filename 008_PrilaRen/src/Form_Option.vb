''' <summary>
''' An options dialog for the result list's font and background colour, startup and closing flags,
''' the maximum number of displayed results, the default product database and the server addresses.
''' On load, values are copied from the globals, the main window's result list and the config file
''' into the controls. ListView_Sample works as the editable copy of the font and colour. OK copies
''' every control back into the globals and writes them to the OPTIONS section of g_CFGFile, while
''' Cancel closes without changing anything. The text "\\LocalDefault" stands for g_SystemDefaultDB
''' in the database box.
''' </summary>
Public Class Form_Option
    '设置语言
    Private Sub SetLanStr()
        Me.Text = LangConv("Form_Option", "1631", "")
        Label_font.Text = LangConv("Form_Option", "1632", "")
        ColumnHeader_Font.Text = LangConv("Form_Option", "1633", "")
        ColumnHeader_Size.Text = LangConv("Form_Option", "1634", "")
        Button_FontSet.Text = LangConv("Form_Option", "1635", "")
        Button_ColorSet.Text = LangConv("Form_Option", "1636", "")
        Label_Max.Text = LangConv("Form_Option", "1637", "")
        Label_MaxHint.Text = LangConv("Form_Option", "1638", "")
        CheckBox_SetLoad.Text = LangConv("Form_Option", "1639", "")
        CheckBox_SaveClose.Text = LangConv("Form_Option", "1640", "")
        Label_Default.Text = LangConv("Form_Option", "1641", "")
        Button_Browse.Text = LangConv("Form_Option", "1642", "")
        Button_OK.Text = LangConv("Form_Option", "1643", "")
        Button_Cancel.Text = LangConv("Form_Option", "1644", "")
        Button_RestoreDefault.Text = LangConv("Form_Option", "1647", "")
        CheckBox_CheckUpdate.Text = LangConv("Form_Option", "1648", "")
        Button_UseLocalDefault.Text = LangConv("Form_Option", "1649", "")
        Label_LocalServer.Text = LangConv("Form_Option", "1650", "")
        Label_RemoteServer.Text = LangConv("Form_Option", "1651", "")
        Label_Hint.Text = LangConv("Form_Option", "1652", "")
    End Sub

    Private Sub Form_Option_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        '设置语言
        SetLanStr()

        ' For non-Admin builds these fields are only hidden; they are still filled below and saved
        ' on OK, so their values pass through unchanged.
        If g_VerType <> "Admin" Then
            Label_AuxFan.Visible = False
            TextBox_AuxFan.Visible = False
            Label_LocalServer.Visible = False
            TextBox_LocalServer.Visible = False
        End If

        '加载选项参数
        TextBox_AuxFan.Text = GetSettingStr("OPTIONS", "AuxFan", "1", g_CFGFile)
        ' The sample takes the main list's current font and colour, because OK later reads both
        ' back from the sample rather than from the dialogs.
        ListView_Sample.Font = g_MainWin.ListView_result.Font
        ListView_Sample.Items(0).SubItems(0).Text = g_MainWin.ListView_result.Font.Name
        ' A 12-point font, for example, is shown as "12pt".
        ListView_Sample.Items(0).SubItems(1).Text = g_MainWin.ListView_result.Font.SizeInPoints & "pt"
        ListView_Sample.BackColor = g_MainWin.ListView_result.BackColor

        CheckBox_SaveClose.Checked = g_AutoSaveSet
        CheckBox_SetLoad.Checked = g_LoadLastSet
        CheckBox_CheckUpdate.Checked = g_AutoCheckUpdate
        TextBox_MaxDisplay.Text = g_MaxDSPCount
        If g_UserDefaultDB = g_SystemDefaultDB Then
            TextBox_DefaultDB.Text = "\\LocalDefault"
        Else
            TextBox_DefaultDB.Text = g_UserDefaultDB
        End If

        TextBox_LocalServer.Text = g_LocalServer
        TextBox_RemoteServer.Text = g_RemoteServer
    End Sub

    Private Sub Button_Cancel_Click(sender As System.Object, e As System.EventArgs) Handles Button_Cancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub


    Private Sub Button_OK_Click(sender As System.Object, e As System.EventArgs) Handles Button_OK.Click
        g_ListFontName = ListView_Sample.Font.Name
        g_ListFontSize = CStr(ListView_Sample.Font.Size)
        ' The colour is stored as separate R, G and B bytes, so any alpha value is not kept.
        g_ListBackColorR = ListView_Sample.BackColor.R
        g_ListBackColorG = ListView_Sample.BackColor.G
        g_ListBackColorB = ListView_Sample.BackColor.B
        g_AutoSaveSet = CheckBox_SaveClose.Checked
        g_LoadLastSet = CheckBox_SetLoad.Checked
        g_AutoCheckUpdate = CheckBox_CheckUpdate.Checked
        Dim _maxCount As Integer
        ' The KeyPress filter allows only digits, but a long entry such as "99999999999" overflows
        ' Integer, so TryParse fails and the fallback applies.
        If Integer.TryParse(TextBox_MaxDisplay.Text.Trim, _maxCount) Then
            g_MaxDSPCount = _maxCount
        Else
            ' An empty or non-numeric box falls back to 100 rather than failing the conversion.
            g_MaxDSPCount = 100         '最大显示结果数不能为空
        End If
        g_UserDefaultDB = TextBox_DefaultDB.Text.Trim
        ' The placeholder is mapped back, so the global always holds a real path.
        If TextBox_DefaultDB.Text.Trim = "\\LocalDefault" Then
            g_UserDefaultDB = g_SystemDefaultDB
        End If
        g_LocalServer = TextBox_LocalServer.Text.Trim
        g_RemoteServer = TextBox_RemoteServer.Text.Trim

        '保存设置
        SetSettingStr("OPTIONS", "ListFontName", g_ListFontName, g_CFGFile)
        SetSettingStr("OPTIONS", "ListFontSize", g_ListFontSize, g_CFGFile)
        SetSettingStr("OPTIONS", "ListBackColorR", g_ListBackColorR, g_CFGFile)
        SetSettingStr("OPTIONS", "ListBackColorG", g_ListBackColorG, g_CFGFile)
        SetSettingStr("OPTIONS", "ListBackColorB", g_ListBackColorB, g_CFGFile)
        SetSettingStr("OPTIONS", "AutoSaveSet", g_AutoSaveSet, g_CFGFile)
        SetSettingStr("OPTIONS", "LoadLastSet", g_LoadLastSet, g_CFGFile)
        SetSettingStr("OPTIONS", "CheckUpdate", g_AutoCheckUpdate, g_CFGFile)
        SetSettingStr("OPTIONS", "MaxDSPCount", g_MaxDSPCount, g_CFGFile)
        ' The trimmed box text is written here, so "\\LocalDefault" itself goes to the config file
        ' rather than the resolved system path.
        SetSettingStr("OPTIONS", "DefaultDB", TextBox_DefaultDB.Text.Trim, g_CFGFile)
        SetSettingStr("OPTIONS", "LocalServer", g_LocalServer, g_CFGFile)
        SetSettingStr("OPTIONS", "RemoteServer", g_RemoteServer, g_CFGFile)
        ' Val keeps the leading number, so "3abc" is saved as 3 and "abc" as 0.
        SetSettingStr("OPTIONS", "AuxFan", Val(TextBox_AuxFan.Text.Trim), g_CFGFile)

        ' The form does not edit these credentials, but it re-saves them through StrEncrypt on
        ' every OK.
        SetSettingStr("OPTIONS", "LIDP", StrEncrypt(g_LocalServer_IDPass), g_CFGFile)
        SetSettingStr("OPTIONS", "RIDP", StrEncrypt(g_RemoteServer_IDPass), g_CFGFile)

        ' The caller can check DialogResult to tell OK from Cancel before reapplying the globals.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Button_FontSet_Click(sender As System.Object, e As System.EventArgs) Handles Button_FontSet.Click
        ' A chosen font changes only the sample; nothing is stored until OK.
        If FontDialog_Option.ShowDialog() = DialogResult.OK Then
            ListView_Sample.Font = FontDialog_Option.Font
            ListView_Sample.Items(0).SubItems(0).Text = ListView_Sample.Font.Name
            ListView_Sample.Items(0).SubItems(1).Text = ListView_Sample.Font.SizeInPoints & "pt"
        End If
    End Sub

    Private Sub Button_ColorSet_Click(sender As System.Object, e As System.EventArgs) Handles Button_ColorSet.Click
        If ColorDialog_Option.ShowDialog() = DialogResult.OK Then
            ListView_Sample.BackColor = ColorDialog_Option.Color
        End If
    End Sub

    Private Sub Button_Default_Click(sender As System.Object, e As System.EventArgs) Handles Button_RestoreDefault.Click
        ' The defaults (Arial 12 and RGB 255,255,225) likewise change only the sample until OK is
        ' pressed.
        ListView_Sample.Font = New Font("Arial", 12.0!)
        ListView_Sample.Items(0).SubItems(0).Text = ListView_Sample.Font.Name
        ListView_Sample.Items(0).SubItems(1).Text = ListView_Sample.Font.SizeInPoints & "pt"
        ListView_Sample.BackColor = Color.FromArgb(&HFF, &HFF, &HE1)
    End Sub

    Private Sub TextBox_MaxDisplay_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_MaxDisplay.KeyPress
        ' Chr(8) is backspace and Chr(127) is delete; setting Handled to True discards every other
        ' key.
        If Char.IsDigit(e.KeyChar) Or e.KeyChar = Chr(8) Or e.KeyChar = Chr(127) Then  '仅允许输入数字、删除键、退格键
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    '浏览查找产品库
    Private Sub Button_Browse_Click(sender As System.Object, e As System.EventArgs) Handles Button_Browse.Click
        ' Using disposes of the dialog even if the user cancels.
        Using _OpenFileDB As New OpenFileDialog
        Dim _strFilePath As String
        ' The localized description is joined with the "*.db" pattern, so only .db files are
        ' listed.
        _OpenFileDB.Filter = LangConv("Form_Option", "1646", "") & "|*.db"
        If _OpenFileDB.ShowDialog() = Windows.Forms.DialogResult.OK Then
            _strFilePath = _OpenFileDB.FileName
            TextBox_DefaultDB.Text = _strFilePath
        End If
        End Using
    End Sub

    Private Sub Button_UseLocalDefault_Click(sender As System.Object, e As System.EventArgs) Handles Button_UseLocalDefault.Click
        ' This puts back the placeholder, which OK turns into g_SystemDefaultDB.
        TextBox_DefaultDB.Text = "\\LocalDefault"
    End Sub
End Class
