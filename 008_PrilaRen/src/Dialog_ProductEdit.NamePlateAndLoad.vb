' Handles the product editor's nameplate image and a few form-level events. Importing a nameplate
' checks that the chosen file is PNG or EMF, registers it through MyGlobal.g_MZFan.AddGraph, puts
' the returned ID in TextBox_NamePlateID and appends it to the shared MyGlobal.g_Graph_NamePlate
' cache. Update and Change read that ID back from the text box, so an import, or a loaded product,
' must fill it first. Change replaces the image stored under an existing ID, after warning when
' other products use the same ID, and patches the matching cache entry. The two wiring check boxes
' flip each other so that exactly one is left checked.
Partial Public Class Dialog_ProductEdit
    Inherits System.Windows.Forms.Form

    Private Sub Button_ImportNamePlate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_ImportNamePlate.Click
        Dim tabOpenFile As New OpenFileDialog
        tabOpenFile.Filter = "Picture File|*.emf;*.png"
        If tabOpenFile.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim imgLoc As String = tabOpenFile.FileName
            Dim iRtn As Integer
            Dim iUpper As Integer
            Dim imgformat As String = Class_Function.GetImgFormat(imgLoc)
            ' The format comes from Class_Function.GetImgFormat, not from the filter, so a file
            ' picked with "All files" or given a misleading extension is still rejected.
            If imgformat <> "PNG" And imgformat <> "EMF" Then
                MsgBox("导入失败，导入图形文件格式必须为PNG或者EMF，而当前指定的图片文件格式为：" & imgformat)
                Exit Sub
            End If

            Call Class_Function.SetImg(PictureBox_NamePlate, imgLoc)
            PictureBox_NamePlate.BackgroundImage = Nothing
            TextBox_NamePlatePath.Text = imgLoc

            Dim strDesc As String = "Add for " & TextBox_ProductName.Text & " on " & Now

            ' A negative return means the add failed; otherwise the value becomes the nameplate ID
            ' shown in the text box.
            iRtn = MyGlobal.g_MZFan.AddGraph(5, imgLoc, strDesc)
            If iRtn >= 0 Then
                TextBox_NamePlateID.Text = iRtn
            Else
                MsgBox(Class_LanguageString.LangConv("Dialog_ProductEdit", "0646", ""))
                Exit Sub
            End If

            ' The cache is only extended when it already exists; a Nothing array is left as is.
            If IsNothing(MyGlobal.g_Graph_NamePlate) = False Then
                ' The array grows by one and the new entry goes at the end, e.g. an upper bound of
                ' 4 becomes 5 and the entry is written at index 5.
                iUpper = MyGlobal.g_Graph_NamePlate.GetUpperBound(0)
                ReDim Preserve MyGlobal.g_Graph_NamePlate(iUpper + 1)

                MyGlobal.g_Graph_NamePlate(iUpper + 1).GraphID = iRtn
                MyGlobal.g_Graph_NamePlate(iUpper + 1).GraphDesc = strDesc
                MyGlobal.g_Graph_NamePlate(iUpper + 1).GraphFile = imgLoc
            End If
        End If
    End Sub

    Private Sub Button_UpdateNamePlate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_UpdateNamePlate.Click
        Dim sqlStr As String
        Dim imgLoc As New System.Text.StringBuilder(4000)
        Dim sErr As New System.Text.StringBuilder(4000)

        Dim plateID As Integer
        ' A blank or non-numeric ID ends the click quietly, without a message.
        If Not Integer.TryParse(TextBox_NamePlateID.Text.Trim, plateID) Then
            Exit Sub
        End If
        sqlStr = "select [NamePlateData] from NamePlateLib" + " where NamePlateID=" + CStr(plateID)
        ' The text written into imgLoc is used directly as the image path for the picture box;
        ' sErr is not checked.
        Call Class_MZProduct.EXEC_CMD(4, sqlStr, imgLoc, sErr)
        Dim strPath = imgLoc.ToString
        Call Class_Function.SetImg(PictureBox_NamePlate, strPath)
    End Sub

    Private Sub Button_ChangeNamePlate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_ChangeNamePlate.Click
        Dim sqlStr As String
        ' ID 0 can only be changed in a Debug build, and the blank check comes next, so each case
        ' gets its own message.
        If TextBox_NamePlateID.Text.Trim = "0" And MyGlobal.g_VerType <> "Debug" Then
            MsgBox(Class_LanguageString.LangConv("Dialog_ProductEdit", "0696", ""))
            Exit Sub
        End If
        If Len(TextBox_NamePlateID.Text.Trim) = 0 Then
            MsgBox(Class_LanguageString.LangConv("Dialog_ProductEdit", "0697", ""))
            Exit Sub
        End If
        Dim OldNameplateID As Integer
        Dim tabOpenFile As New OpenFileDialog

        Dim iRows As Integer
        Dim lPrdtNames As New System.Text.StringBuilder(400000)
        Dim sErr As New System.Text.StringBuilder(4000)

        If Not Integer.TryParse(TextBox_NamePlateID.Text.Trim(), OldNameplateID) Then
            Exit Sub
        End If
        ' Lists other products that share this nameplate ID, leaving out the product being edited;
        ' single quotes in its name are doubled for the SQL literal.
        sqlStr = "select [ProductName] from FanInfo where [NamePlateID]=" & OldNameplateID & " AND [ProductName]<>'" & Replace(m_OldProductInfo.BaseInfo.ProductName, "'", "''") & "'"
        iRows = Class_MZProduct.EXEC_CMD(GetData, sqlStr, lPrdtNames, sErr)
        If iRows > 0 Then
            ' Only the first 1000 characters of the name list are shown, and DefaultButton2 makes
            ' Cancel the default, so Enter aborts the change.
            If MsgBox(Class_LanguageString.LangConv("Dialog_ProductEdit", "0698", "") & vbLf & Mid(lPrdtNames.ToString, 1, 1000), MsgBoxStyle.OkCancel Or MsgBoxStyle.DefaultButton2) = MsgBoxResult.Cancel Then
                Exit Sub
            End If
        End If

        tabOpenFile.Filter = "Picture File|*.emf;*.png"
        If tabOpenFile.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim imgLoc As String = tabOpenFile.FileName
            Dim iRtn As Boolean
            Dim imgformat As String = Class_Function.GetImgFormat(imgLoc)
            If imgformat <> "PNG" And imgformat <> "EMF" Then
                MsgBox("导入失败，导入图形文件格式必须为PNG或者EMF，而当前指定的图片文件格式为：" & imgformat)
                Exit Sub
            End If

            ' The image is replaced under the old ID, so every product that uses this ID,
            ' including those listed above, gets the new image.
            iRtn = MyGlobal.g_MZFan.ChangeGraph(5, OldNameplateID, imgLoc)
            If iRtn Then
                Call Class_Function.SetImg(PictureBox_NamePlate, imgLoc)
            Else
                MsgBox(Class_LanguageString.LangConv("Dialog_ProductEdit", "0699", ""))
                Exit Sub
            End If

            If IsNothing(MyGlobal.g_Graph_NamePlate) = False Then
                Dim i As Integer
                ' Only the first cache entry with the old ID is updated, and the search stops
                ' there.
                For i = 0 To MyGlobal.g_Graph_NamePlate.GetUpperBound(0) Step 1
                    If MyGlobal.g_Graph_NamePlate(i).GraphID = OldNameplateID Then
                        MyGlobal.g_Graph_NamePlate(i).GraphFile = imgLoc
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub

    Private Sub Dialog_ProductEdit_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If IsProductInfoChanged() Then
            If MsgBox("尚未保存已变更的数据，确定要退出吗？", MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then
                ' Cancelling the event keeps the form open with its unsaved changes.
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub Dialog_ProductEdit_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim str0 = RichTextBox_Memo.Text
    End Sub

    Private Sub CheckBox_WiringCH_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_WiringCH.CheckedChanged
        If CheckBox_WiringCH.Checked Then
            PictureBox_WiringCH.BorderStyle = BorderStyle.Fixed3D
            ' Unchecking the other box raises its handler, which sets this one to True again; it
            ' is already True, so the toggling stops after one round and one box stays checked.
            CheckBox_WiringEN.Checked = False
        Else
            PictureBox_WiringCH.BorderStyle = BorderStyle.None
            CheckBox_WiringEN.Checked = True
        End If
    End Sub

    Private Sub CheckBox_WiringEN_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_WiringEN.CheckedChanged
        If CheckBox_WiringEN.Checked Then
            PictureBox_WiringEN.BorderStyle = BorderStyle.Fixed3D
            CheckBox_WiringCH.Checked = False
        Else
            PictureBox_WiringEN.BorderStyle = BorderStyle.None
            CheckBox_WiringCH.Checked = True
        End If
    End Sub
End Class
