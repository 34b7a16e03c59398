''' <summary>
''' Shows a product's memo (FanInfo.Memo) and saves a changed memo back.
''' </summary>
Public Class Form_ViewMemo
    Private m_ProductName As String
    ''' <summary>
    ''' Filled on load and changed in place on save, so the update sends the whole loaded record
    ''' with only Memo replaced.
    ''' </summary>
    Private m_ProductInfo As Class_MZProduct.ProductExtendInfo

    Public Sub New(ByVal ProductName As String)
        InitializeComponent()
        m_ProductName = ProductName
    End Sub

    Private Sub Form_ViewMemo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ResultInfo As String = ""
        Me.Text = Class_LanguageString.LangConv("Form_ViewMemo", "1801", "") & " - " & m_ProductName
        Me.Button_Save.Text = Class_LanguageString.LangConv("Form_ViewMemo", "1802", "")
        Me.Button_Close.Text = Class_LanguageString.LangConv("Form_ViewMemo", "1803", "")

        ' On failure the error text is shown read-only, and save stays disabled because
        ' TextChanged enables it only for an editable box.
        If g_MZFan.GetProductInfoByName(m_ProductName, m_ProductInfo, ResultInfo) > 0 Then
            RichTextBox_Memo.Text = m_ProductInfo.BaseInfo.Memo
        Else
            RichTextBox_Memo.Text = ResultInfo
            RichTextBox_Memo.ReadOnly = True
            Button_Save.Enabled = False
        End If
        ' Setting Text above raises TextChanged, which enables save, so this turns it off again
        ' and save waits for a real edit.
        Button_Save.Enabled = False
    End Sub

    Private Sub RichTextBox_Memo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RichTextBox_Memo.TextChanged
        Button_Save.Enabled = Not RichTextBox_Memo.ReadOnly
    End Sub

    Private Sub Button_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Save.Click
        Dim ResultInfo As String = ""
        m_ProductInfo.BaseInfo.Memo = RichTextBox_Memo.Text
        If g_MZFan.UpdateProductInfoByName(m_ProductName, m_ProductInfo, ResultInfo) > 0 Then
            ' After a failed update save stays enabled, so the user can retry without editing
            ' again.
            Button_Save.Enabled = False
        Else
            MsgBox(ResultInfo)
        End If
    End Sub

    Private Sub Button_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Close.Click
        Me.Close()
    End Sub
End Class
