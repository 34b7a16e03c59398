''' <summary>
''' Sets the base model for the product in m_CurrentProduct and stores it in the FanExtInfo table.
''' The caller fills m_CurrentProduct and m_OldBaseType before showing the dialog, and reads
''' m_NewBaseType once the result is OK. Load translates the captions and pre-fills the text box. OK
''' validates the entry, then inserts or updates the row, and it closes with OK only when that write
''' succeeds.
''' </summary>
Public Class Dialog_SetBaseType

    Public m_OldBaseType As String       '原型号
    Public m_NewBaseType As String       '新型号
    Public m_CurrentProduct As String       '当前产品

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim SqlCmd As String
        Dim SqlRecord As New System.Text.StringBuilder(4000)
        Dim Record As New System.Text.StringBuilder(4000)
        Dim ret As Integer
        Dim ErrMsg As String = ""
        SqlCmd = ""
        m_NewBaseType = TextBox_BaseType.Text.Trim

        ' A product cannot be its own base. When both values are empty this check also stops with
        ' a hint.
        If m_NewBaseType = m_CurrentProduct Then
            Label_Hint.Text = Class_LanguageString.LangConv("Dialog_SetBaseType", "1017", "")
            Exit Sub
        End If


        ' An empty entry skips the existence checks, so the row is written with an empty BaseType.
        ' A non-empty base must exist and must return at least one test-info entry.
        If m_NewBaseType <> "" Then
            '检查设置的型号是否已存在于数据中
            ret = g_MZFan.IsProductExist(m_NewBaseType, ErrMsg)
            If ret > 0 Then
                '保证设置的产品型号已完整设置过
                Dim ProductInfo() As Class_MZProduct.TestInfo = Nothing
                ret = g_MZFan.GetProductTestInfoByName_NoBase(m_NewBaseType, ProductInfo, ErrMsg)
                If ret < 1 Then
                    Label_Hint.Text = Class_LanguageString.LangConv("Dialog_SetBaseType", "1018", "")
                    Exit Sub
                End If
            Else
                Label_Hint.Text = Class_LanguageString.LangConv("Dialog_SetBaseType", "1011", "")
                Exit Sub
            End If
        End If

        '检查当前产品是否已存在于数据中
        g_MZFan.EXEC_CMD(GetData, "select count(*) from FanExtInfo where ProductName='" & Replace(m_CurrentProduct, "'", "''") & "'", SqlRecord, Record)
        ' The count comes back as text in SqlRecord. Zero means the product has no row yet, so a
        ' full row is inserted. Otherwise only BaseType is updated.
        If SqlRecord.ToString = 0 Then
            '插入新的型号设置
            SqlCmd = "insert into FanExtInfo" & g_MZFan.m_FanExtInfoField & " values('" & Replace(m_CurrentProduct, "'", "''") & "',0,0,0,'" & Replace(m_NewBaseType, "'", "''") & "','N/A',0)"
        Else        '已存在记录
            SqlCmd = "update FanExtInfo set [BaseType]='" & Replace(m_NewBaseType, "'", "''") & "' where [ProductName]='" & Replace(m_CurrentProduct, "'", "''") & "'"
        End If

        ret = g_MZFan.EXEC_CMD(1, SqlCmd, SqlRecord, Record)
        ' A negative result means the write failed. The dialog stays open and shows the hint.
        If ret < 0 Then
            Label_Hint.Text = Class_LanguageString.LangConv("Dialog_SetBaseType", "1012", "")
        Else
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Dialog_SetBaseType_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = Class_LanguageString.LangConv("Dialog_SetBaseType", "1013", "")
        Label_title.Text = Class_LanguageString.LangConv("Dialog_SetBaseType", "1014", "")
        OK_Button.Text = Class_LanguageString.LangConv("Dialog_SetBaseType", "1015", "")
        Cancel_Button.Text = Class_LanguageString.LangConv("Dialog_SetBaseType", "1016", "")
    
        ' Len returns 0 for Nothing as well as for "", so either case pre-fills the current
        ' product name.
        If Len(m_OldBaseType) = 0 Then
            TextBox_BaseType.Text = m_CurrentProduct
        Else
            TextBox_BaseType.Text = m_OldBaseType
        End If
        
    End Sub
End Class
