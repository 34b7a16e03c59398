''' <summary>
''' Saves a copy of a product under a new name. The caller sets m_ProductInfo and m_OldName before
''' showing the dialog and, after an OK result, reads m_NewName and the new ProductID from
''' m_ProductInfo. OK refuses a name that already exists, records a change-log entry naming the
''' source product and adds the record. A returned ID of 0 counts as failure, and the dialog stays
''' open with a hint. m_ProductInfo's ProductName is overwritten before those checks, so it holds
''' the typed name even when saving fails or the dialog is then cancelled.
''' </summary>
Public Class Dialog_SaveAs
    Public m_ProductInfo As Class_MZProduct.ProductExtendInfo
    Public m_OldName As String
    Public m_NewName As String

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim productObj As New Class_MZProduct
        Dim extProdID As String = ""

        m_NewName = TextBox_ProductName.Text
        m_ProductInfo.BaseInfo.ProductName = m_NewName

        If productObj.IsProductExist(m_NewName, extProdID) > 0 Then
            Label_Hint.Text = "保存失败，指定的型号已经存在！"
            Exit Sub
        End If

        m_ProductInfo.BaseInfo.ChangeLog = Class_Function.MakeChangeLog("Created from " & m_OldName)
        m_ProductInfo.BaseInfo.ProductID = productObj.AddProductInfo(m_ProductInfo, extProdID)
        If m_ProductInfo.BaseInfo.ProductID = 0 Then
            Label_Hint.Text = Class_LanguageString.LangConv("Dialog_SaveAs", "1003", "")
            Exit Sub
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Dialog_SaveAs_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = Class_LanguageString.LangConv("Dialog_SaveAs", "1004", "")
        Label_SaveAs.Text = Class_LanguageString.LangConv("Dialog_SaveAs", "1005", "")
        OK_Button.Text = Class_LanguageString.LangConv("Dialog_SaveAs", "1006", "")
        Cancel_Button.Text = Class_LanguageString.LangConv("Dialog_SaveAs", "1007", "")

        TextBox_ProductName.Text = m_OldName
    End Sub
End Class
