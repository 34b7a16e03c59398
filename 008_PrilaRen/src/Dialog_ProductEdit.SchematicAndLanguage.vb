' Handles the graph buttons of the product editor, editing of test data, translated captions and
' the Enter key in the memo boxes. The four Change handlers for photo, drawing, wiring and
' schematic all follow one path. Each checks the ID text, then lists any other FanInfo products
' that use the same ID and asks for confirmation. It then takes a PNG or EMF file, stores it
' through g_MZFan.ChangeGraph, and refreshes the picture box and the matching MyGlobal graph
' cache. The Select and Import handlers fill the ID text box instead; Import adds a new graph and
' appends it to the cache. Each MyGlobal cache array is changed only after the store call reports
' success, so a failed store leaves the cache as it was.
Partial Public Class Dialog_ProductEdit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Replaces the file stored behind the typed photo ID, so every product that uses that ID will
    ''' show the new picture. The ID itself is not changed.
    ''' </summary>
    Private Sub Button_ChangePhoto_Click(sender As System.Object, e As System.EventArgs) Handles Button_ChangePhoto.Click
        Dim OpenFileDialog1 As New System.Windows.Forms.OpenFileDialog()
        Dim myGraphFile As String
        Dim myPhotoID As Integer
        Dim strMySQL As String
        Dim i As Integer
        Dim myStringBuilder As New System.Text.StringBuilder(40000)
        Dim myError As New System.Text.StringBuilder(4000)
        Dim result As MsgBoxResult
        Dim myFormat As String

        ' "0" is refused before the empty check and before the conversion, so an ID of zero is
        ' never replaced; non-numeric text and a number beyond the Integer range are refused too.
        If TextBox_PhotoID.Text.Trim = "0" Then
            MsgBox(Class_LanguageString.LangConv("Dialog_ProductEdit", "0696", ""))
            Exit Sub
        End If
        If Len(TextBox_PhotoID.Text.Trim) = 0 Then
            MsgBox(Class_LanguageString.LangConv("Dialog_ProductEdit", "0697", ""))
            Exit Sub

        End If

        If Not Integer.TryParse(TextBox_PhotoID.Text.Trim, myPhotoID) Then
            MsgBox(Class_LanguageString.LangConv("Dialog_ProductEdit", "0697", ""))
            Exit Sub
        End If

        '检查该图片是否已经被其他的产品使用，如果是，显示出使用这些图片的产品
        strMySQL = "select [ProductName] from FanInfo where [PhotoID]=" & myPhotoID & " AND [ProductName]<>'" & Replace(Me.m_OldProductInfo.BaseInfo.ProductName, "'", "''") & "'"
        ' A positive return means at least one other product uses this photo ID. Their names,
        ' collected in myStringBuilder, are shown so the user sees who else the change affects.
        ' The product being edited is left out by comparing against its original name, and its
        ' quotes are doubled so the name stays inside the SQL string literal, e.g. O'Neil becomes
        ' O''Neil.
        If Class_MZProduct.EXEC_CMD(GetData, strMySQL, myStringBuilder, myError) > 0 Then
            ' DefaultButton2 makes Cancel the default, so pressing Enter by reflex aborts the
            ' change instead of overwriting a shared picture.
            result = MsgBox(Class_LanguageString.LangConv("Dialog_ProductEdit", "0698", "") + vbLf + myStringBuilder.ToString, MsgBoxStyle.OkCancel + MsgBoxStyle.DefaultButton2)
            If result = MsgBoxResult.Cancel Then
                Exit Sub
            End If
        End If

        ' The filter only limits which extensions the dialog lists. The format string returned by
        ' GetImgFormat is checked separately below.
        OpenFileDialog1.Filter = "Picture File|*.emf;*.png"
        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            '确定为新导入的文件
            myGraphFile = OpenFileDialog1.FileName
            '检查一下文件的类型是否为PNG或者EMF
            myFormat = Class_Function.GetImgFormat(myGraphFile)
            ' A file passes only when the format is exactly "PNG" or "EMF". For example, "JPEG"
            ' differs from both, so both tests are true and the import is refused.
            If (myFormat <> "PNG") And (myFormat <> "EMF") Then
                MsgBox("导入失败，导入图形文件格式必须为PNG或者EMF，而当前指定的图片文件格式为：" + myFormat)
                Exit Sub
            End If

            '更新界面
            If MyGlobal.g_MZFan.ChangeGraph(EnumGraphType.Photo, myPhotoID, myGraphFile) Then
                ' 改变成功，重新选中，显示
                Class_Function.SetImg(PictureBox_Photo, myGraphFile)
            Else
                ' On failure the method exits before the cache loop, so g_Graph_Photo keeps the
                ' old file path and the store and the cache do not disagree.
                MsgBox(Class_LanguageString.LangConv("Dialog_ProductEdit", "0699", ""))
                Exit Sub
            End If

            ' Updates only the first cache entry whose GraphID matches. If no entry matches, or
            ' the array is Nothing, nothing is added here, unlike the append in the schematic
            ' import.
            If Not IsNothing(MyGlobal.g_Graph_Photo) Then
                For i = 0 To MyGlobal.g_Graph_Photo.GetUpperBound(0)
                    If MyGlobal.g_Graph_Photo(i).GraphID = myPhotoID Then
                        MyGlobal.g_Graph_Photo(i).GraphFile = myGraphFile
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the photo change, applied to the drawing ID, PictureBox_Drawing and the
    ''' g_Graph_Drawing cache.
    ''' </summary>
    Private Sub Button_ChangeDrawing_Click(sender As System.Object, e As System.EventArgs) Handles Button_ChangeDrawing.Click

        Dim OpenFileDialog1 As New System.Windows.Forms.OpenFileDialog()
        Dim myGraphFile As String
        Dim myDrawingID As Integer
        Dim strMySQL As String
        Dim i As Integer
        Dim myStringBuilder As New System.Text.StringBuilder(40000)
        Dim myError As New System.Text.StringBuilder(4000)
        Dim result As MsgBoxResult
        Dim myFormat As String

        ' Zero is refused first, then empty text, then text that Integer.TryParse rejects, each
        ' with its own message key.
        If TextBox_DrawingID.Text.Trim = "0" Then
            MsgBox(Class_LanguageString.LangConv("Dialog_ProductEdit", "0696", ""))
            Exit Sub
        End If
        If Len(TextBox_DrawingID.Text.Trim) = 0 Then
            MsgBox(Class_LanguageString.LangConv("Dialog_ProductEdit", "0697", ""))
            Exit Sub

        End If

        If Not Integer.TryParse(TextBox_DrawingID.Text.Trim, myDrawingID) Then
            MsgBox(Class_LanguageString.LangConv("Dialog_ProductEdit", "0697", ""))
            Exit Sub
        End If

        '检查该图片是否已经被其他的产品使用，如果是，显示出使用这些图片的产品
        strMySQL = "select [ProductName] from FanInfo where [DrawingID]=" & myDrawingID & " AND [ProductName]<>'" & Replace(Me.m_OldProductInfo.BaseInfo.ProductName, "'", "''") & "'"
        If Class_MZProduct.EXEC_CMD(GetData, strMySQL, myStringBuilder, myError) > 0 Then
            result = MsgBox(Class_LanguageString.LangConv("Dialog_ProductEdit", "0698", "") + vbLf + myStringBuilder.ToString, MsgBoxStyle.OkCancel + MsgBoxStyle.DefaultButton2)
            If result = MsgBoxResult.Cancel Then
                Exit Sub
            End If
        End If


        OpenFileDialog1.Filter = "Picture File|*.emf;*.png"
        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            '确定为新导入的文件
            myGraphFile = OpenFileDialog1.FileName
            '检查一下文件的类型是否为PNG或者EMF
            myFormat = Class_Function.GetImgFormat(myGraphFile)
            If (myFormat <> "PNG") And (myFormat <> "EMF") Then
                MsgBox("导入失败，导入图形文件格式必须为PNG或者EMF，而当前指定的图片文件格式为：" + myFormat)
                Exit Sub
            End If

            '更新界面
            If MyGlobal.g_MZFan.ChangeGraph(EnumGraphType.Drawing, myDrawingID, myGraphFile) Then
                ' 改变成功，重新选中，显示
                Class_Function.SetImg(PictureBox_Drawing, myGraphFile)
            Else
                MsgBox(Class_LanguageString.LangConv("Dialog_ProductEdit", "0699", ""))
                Exit Sub
            End If

            ' Only the matching drawing entry's file path is rewritten. Its ID and description
            ' stay as they were.
            If Not IsNothing(MyGlobal.g_Graph_Drawing) Then
                For i = 0 To MyGlobal.g_Graph_Drawing.GetUpperBound(0)
                    If MyGlobal.g_Graph_Drawing(i).GraphID = myDrawingID Then
                        MyGlobal.g_Graph_Drawing(i).GraphFile = myGraphFile
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the photo change. The wiring check box decides whether the Chinese or the
    ''' English ID box and picture box are used. Both variants write to the same g_Graph_Wiring
    ''' cache.
    ''' </summary>
    Private Sub Button_ChangeWiring_Click(sender As System.Object, e As System.EventArgs) Handles Button_ChangeWiring.Click
        Dim OpenFileDialog1 As New System.Windows.Forms.OpenFileDialog()
        Dim myGraphFile As String
        Dim myWiringID As Integer
        Dim myWiringIDstr As String
        Dim myPictureBox As PictureBox

        Dim strMySQL As String
        Dim i As Integer
        ' Gives a larger starting capacity than the photo and drawing handlers for the list of
        ' other products' names. A StringBuilder still grows past this if needed.
        Dim myStringBuilder As New System.Text.StringBuilder(400000)
        Dim myError As New System.Text.StringBuilder(4000)
        Dim result As MsgBoxResult
        Dim myFormat As String

        If Me.CheckBox_WiringCH.Checked = True Then
            myWiringIDstr = Me.TextBox_WiringIDCH.Text.Trim
            myPictureBox = Me.PictureBox_WiringCH
        Else
            myWiringIDstr = Me.TextBox_WiringIDEN.Text.Trim
            myPictureBox = Me.PictureBox_WiringEN
        End If

        If myWiringIDstr = "0" Then
            MsgBox(Class_LanguageString.LangConv("Dialog_ProductEdit", "0696", ""))
            Exit Sub
        End If
        If Len(myWiringIDstr) = 0 Then
            MsgBox(Class_LanguageString.LangConv("Dialog_ProductEdit", "0697", ""))
            Exit Sub

        End If

        If Not Integer.TryParse(myWiringIDstr, myWiringID) Then
            MsgBox(Class_LanguageString.LangConv("Dialog_ProductEdit", "0697", ""))
            Exit Sub
        End If


        '检查该图片是否已经被其他的产品使用，如果是，显示出使用这些图片的产品
        strMySQL = "select [ProductName] from FanInfo where [WiringID]=" & myWiringID & " AND [ProductName]<>'" & Replace(Me.m_OldProductInfo.BaseInfo.ProductName, "'", "''") & "'"
        If Class_MZProduct.EXEC_CMD(GetData, strMySQL, myStringBuilder, myError) > 0 Then
            result = MsgBox(Class_LanguageString.LangConv("Dialog_ProductEdit", "0698", "") + vbLf + myStringBuilder.ToString, MsgBoxStyle.OkCancel + MsgBoxStyle.DefaultButton2)
            If result = MsgBoxResult.Cancel Then
                Exit Sub
            End If
        End If

        OpenFileDialog1.Filter = "Picture File|*.emf;*.png"
        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            '确定为新导入的文件
            myGraphFile = OpenFileDialog1.FileName
            '检查一下文件的类型是否为PNG或者EMF
            myFormat = Class_Function.GetImgFormat(myGraphFile)
            If (myFormat <> "PNG") And (myFormat <> "EMF") Then
                MsgBox("导入失败，导入图形文件格式必须为PNG或者EMF，而当前指定的图片文件格式为：" + myFormat)
                Exit Sub
            End If

            '更新界面
            If MyGlobal.g_MZFan.ChangeGraph(2, myWiringID, myGraphFile) Then
                ' 改变成功，重新选中，显示
                Class_Function.SetImg(myPictureBox, myGraphFile)
            Else
                MsgBox(Class_LanguageString.LangConv("Dialog_ProductEdit", "0699", ""))
                Exit Sub
            End If

            If Not IsNothing(MyGlobal.g_Graph_Wiring) Then
                For i = 0 To MyGlobal.g_Graph_Wiring.GetUpperBound(0)
                    If MyGlobal.g_Graph_Wiring(i).GraphID = myWiringID Then
                        MyGlobal.g_Graph_Wiring(i).GraphFile = myGraphFile
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the edit dialog for the test-data row that was double-clicked. The ID in its first
    ''' column is matched against every TestData entry of every m_TestInfoData item.
    ''' </summary>
    Private Sub ListView_TestData_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView_TestData.DoubleClick
        Dim myTestDataId As String = ListView_TestData.SelectedItems(0).SubItems(0).Text
        Dim Found As Boolean = False
        Dim myTestData As Class_MZProduct.TestData
        Dim tempstr As String = ""
        Dim i As Integer
        Dim j As Integer

        ' Exit For inside the inner loop leaves only that loop, so Found stops the outer loop once
        ' the entry has been found.
        For i = 0 To Me.m_TestInfoData.GetUpperBound(0)
            If Found = True Then
                Exit For
            End If

            For j = 0 To Me.m_TestInfoData(i).TestData.GetUpperBound(0)
                If Me.m_TestInfoData(i).TestData(j).TestDataID = myTestDataId Then
                    myTestData = Me.m_TestInfoData(i).TestData(j)
                    Found = True

                    Dim myDialog_TestDataEdit As New Dialog_TestDataEdit(myTestData)

                    ' Any result other than OK returns at once, leaving m_TestInfoData unchanged
                    ' even though Found is already set.
                    If myDialog_TestDataEdit.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                        Exit Sub
                    End If

                    ' Writes the edited copy back into the same slot (i, j). The dialog's
                    ' m_TestData replaces the old entry as a whole.
                    Me.m_TestInfoData(i).TestData(j) = myDialog_TestDataEdit.m_TestData

                    ' Reloads the list using the TestID read before the edit, so the view shows
                    ' the group that was just changed.
                    LoadTestData(myTestData.TestID)

                    Exit For
                End If
            Next j
        Next i
    End Sub

    ''' <summary>
    ''' Sets every caption through LangConv using the form name and a text key. The Photo, Drawing
    ''' and Wiring groups share keys 0758 to 0762, so their ID labels and buttons read the same.
    ''' </summary>
    Private Sub SetLanStr()
        Me.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0700", "")
        Me.Label_ProductName.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0763", "")
        Me.Button_Rename.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0530", "")

        Me.TabPage_Base.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0701", "")
        Me.TabPage_Motor.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0702", "")
        Me.TabPage_AirFlow.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0703", "")
        Me.TabPage_Structure.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0704", "")
        Me.TabPage_Photo.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0705", "")
        Me.TabPage_Drawing.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0706", "")
        Me.TabPage_Wiring.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0707", "")
        Me.Button_SaveAs.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0708", "")
        Me.Button_Save.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0709", "")
        Me.Button_Close.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0710", "")

        Me.Label_ProductType.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0711", "")
        Me.Label_Size.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0713", "")
        Me.Label_Weight.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0714", "")
        Me.Label_Price.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0715", "")
        Me.Label_Memo.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0716", "")

        Me.Label_MotorType.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0717", "")
        Me.Label_Pole.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0718", "")
        Me.Label_Phase.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0719", "")
        Me.Label_Capacitor.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0720", "")
        Me.Label_Frequency.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0721", "")
        Me.Label_Connection.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0722", "")
        Me.Label_Voltage.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0723", "")
        Me.Label_Power.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0724", "")
        Me.Label_Current.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0725", "")
        Me.Label_Speed.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0726", "")
        Me.Label_Insulation.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0727", "")
        Me.Label_ProtectionLevel.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0728", "")
        Me.Label_OperationMode.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0729", "")
        Me.Label_Control.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0730", "")
        Me.Label_CableExit.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0731", "")
        Me.Label_hint_motor.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0732", "")
        Me.Label_AirFlow.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0734", "")
        Me.Label_Noise.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0735", "")
        Me.Label_AmbTemp.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0736", "")
        Me.Label_TestInfo.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0737", "")
        Me.Button_ImportTestInfo.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0738", "")
        Me.Button_DelInfo.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0739", "")
        Me.Label_TestData.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0740", "")
        Me.Label_sharedata.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0742", "")
        Me.Button_SetBase.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0743", "")

        Me.Label_BladeType.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0744", "")
        Me.Label_BladesCount.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0745", "")
        Me.Label_WheelType.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0746", "")
        Me.Label_InletType.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0747", "")
        Me.Label_WheelMaterial.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0748", "")
        Me.Label_Mask.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0749", "")
        Me.Label_Square.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0750", "")
        Me.Label_Round.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0751", "")
        Me.Label_Rotation.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0752", "")
        Me.Label_Volute.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0753", "")
        Me.Label_Collector.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0754", "")
        Me.Label_Chassis.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0755", "")
        Me.Label_Bracket.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0756", "")
        Me.Label_Panel.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0757", "")

        Me.Label_PhotoID.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0758", "")
        Me.Button_UpdatePhoto.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0759", "")
        Me.Button_ChangePhoto.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0760", "")
        Me.Button_SelectPhoto.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0761", "")
        Me.Button_ImportPhoto.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0762", "")

        Me.Label_DrawingID.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0758", "")
        Me.Button_UpdateDrawing.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0759", "")
        Me.Button_ChangeDrawing.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0760", "")
        Me.Button_DrawingSelect.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0761", "")
        Me.Button_ImportDrawing.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0762", "")

        Me.Button_UpdateWiring.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0759", "")
        Me.Button_ChangeWiring.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0760", "")
        Me.Button_WiringSelect.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0761", "")
        Me.Button_ImportWiring.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0762", "")

    End Sub

    ''' <summary>
    ''' While the memo or change-log box has focus, AcceptButton is cleared, so Enter adds a new
    ''' line instead of pressing Save. The same handler serves both boxes.
    ''' </summary>
    Private Sub RichTextBox_Memo_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RichTextBox_Memo.GotFocus, RichTextBox_ChangeLog.GotFocus
        '取消保存的快捷键
        Me.AcceptButton = Nothing
    End Sub
    ''' <summary>
    ''' Restores Button_Save as the AcceptButton when either rich text box loses focus.
    ''' </summary>
    Private Sub RichTextBox_Memo_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RichTextBox_Memo.LostFocus, RichTextBox_ChangeLog.LostFocus
        '恢复保存的快捷键
        Me.AcceptButton = Me.Button_Save
    End Sub

    ''' <summary>
    ''' Opens the picture selector with type 4 and a 100 by 100 size. On OK it copies the chosen ID
    ''' and file into the schematic controls. The wait cursor and the disabled button cover the time
    ''' the selector takes to open, and both are restored after any dialog result.
    ''' </summary>
    Private Sub Button_SelectSchematic_Click(sender As System.Object, e As System.EventArgs) Handles Button_SelectSchematic.Click
        Dim myGraph_Type As Integer
        Dim maxImageSize As New System.Drawing.Size(100, 100)
        Dim PicSelectForm As Form_PicSelect
        Me.Cursor = MyGlobal.g_WaitCursor
        Me.Button_SelectSchematic.Enabled = False

        myGraph_Type = 4

        PicSelectForm = New Form_PicSelect(myGraph_Type, maxImageSize)

        If PicSelectForm.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Me.TextBox_SchematicID.Text = PicSelectForm.m_SelectedPicID
            Class_Function.SetImg(Me.PictureBox_Schematic, PicSelectForm.m_SelectedPicFile)
        End If
        Me.Button_SelectSchematic.Enabled = True
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Imports a new schematic file, shows it, adds it to the store as type 4 and puts the new ID
    ''' in the text box. The preview and the path box are updated before AddGraph, so they already
    ''' show the file if the store call fails.
    ''' </summary>
    Private Sub Button_ImportSchematic_Click(sender As System.Object, e As System.EventArgs) Handles Button_ImportSchematic.Click
        Dim Openfile As New System.Windows.Forms.OpenFileDialog()
        Dim myGraphFile As String
        Dim myGraphID As Integer
        Dim myGraphType As Integer = 4
        Dim myGraphDesc As String
        Dim myGraphFormat As String

        Openfile.Filter = "Picture File|*.emf;*.png"
        If Openfile.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            '确定为新导入的文件
            myGraphFile = Openfile.FileName
            '检查一下文件的类型是否为PNG或者EMF。其他都扔掉。
            myGraphFormat = Class_Function.GetImgFormat(myGraphFile)
            If (myGraphFormat <> "PNG") And (myGraphFormat <> "EMF") Then
                MsgBox("导入失败，导入图形文件格式必须为PNG或者EMF，而当前指定的图片文件格式为：" + myGraphFormat)
                Exit Sub
            End If
            Class_Function.SetImg(PictureBox_Schematic, myGraphFile)
            ' Clears the background image so only the newly set image is visible.
            PictureBox_Schematic.BackgroundImage = Nothing
            TextBox_SchematicPath.Text = myGraphFile

            '更新数据库
            myGraphDesc = "Add for " & Me.TextBox_ProductName.Text & " on " & Now()

            myGraphID = MyGlobal.g_MZFan.AddGraph(myGraphType, myGraphFile, myGraphDesc)

            ' Zero or more counts as a valid new ID, and a negative value as failure. Note that
            ' the Change handlers refuse an ID of 0.
            If myGraphID >= 0 Then
                Me.TextBox_SchematicID.Text = myGraphID
            Else
                MsgBox(Class_LanguageString.LangConv("Dialog_ProductEdit", "0646", ""))
                Exit Sub
            End If

            '更新g_Graph_Schematic
            If Not IsNothing(MyGlobal.g_Graph_Schematic) Then
                ' Grows the cache by one and fills the new last slot. For example, an upper bound
                ' of 9 (10 entries) becomes 10, and the new graph goes to index 10. If the cache
                ' is Nothing, it is not created here.
                Dim upper As Integer = MyGlobal.g_Graph_Schematic.GetUpperBound(0)
                ReDim Preserve MyGlobal.g_Graph_Schematic(upper + 1)
                MyGlobal.g_Graph_Schematic(upper + 1).GraphID = myGraphID
                MyGlobal.g_Graph_Schematic(upper + 1).GraphDesc = myGraphDesc
                MyGlobal.g_Graph_Schematic(upper + 1).GraphFile = myGraphFile
            End If

        End If
    End Sub

    ''' <summary>
    ''' Reads SchematicData for the typed ID and shows it as a file path. Val turns text such as
    ''' "12ab" into 12, and text with no leading digits into 0.
    ''' </summary>
    Private Sub Button_UpdateSchematic_Click(sender As System.Object, e As System.EventArgs) Handles Button_UpdateSchematic.Click
        Dim myFileName As String
        Dim myStringBufferData As New System.Text.StringBuilder(4000)
        Dim myStringBufferErr As New System.Text.StringBuilder(4000)

        Class_MZProduct.EXEC_CMD(4, "select [SchematicData] from SchematicLib where SchematicID=" & Val(Me.TextBox_SchematicID.Text), myStringBufferData, myStringBufferErr)
        myFileName = myStringBufferData.ToString
        Class_Function.SetImg(Me.PictureBox_Schematic, myFileName)
    End Sub

    ''' <summary>
    ''' Same flow as the photo change, applied to the schematic ID, with graph type 4 and the
    ''' g_Graph_Schematic cache.
    ''' </summary>
    Private Sub Button_ChangeSchematic_Click(sender As System.Object, e As System.EventArgs) Handles Button_ChangeSchematic.Click
        Dim OpenFileDialog1 As New System.Windows.Forms.OpenFileDialog()
        Dim myGraphFile As String
        Dim mySchematicID As Integer
        Dim strMySQL As String
        Dim i As Integer
        Dim myStringBuilder As New System.Text.StringBuilder(400000)
        Dim myError As New System.Text.StringBuilder(4000)
        Dim result As MsgBoxResult
        Dim myFormat As String

        ' An ID of "0" is refused only when g_VerType is not "Debug". In a Debug build it goes on
        ' to parse as 0 and is passed to ChangeGraph.
        If (Me.TextBox_SchematicID.Text.Trim = "0") And (MyGlobal.g_VerType <> "Debug") Then
            MsgBox(Class_LanguageString.LangConv("Dialog_ProductEdit", "0696", ""))
            Exit Sub
        End If
        If Len(Me.TextBox_SchematicID.Text.Trim) = 0 Then
            MsgBox(Class_LanguageString.LangConv("Dialog_ProductEdit", "0697", ""))
            Exit Sub

        End If

        If Not Integer.TryParse(Me.TextBox_SchematicID.Text.Trim, mySchematicID) Then
            MsgBox(Class_LanguageString.LangConv("Dialog_ProductEdit", "0697", ""))
            Exit Sub
        End If

        '检查该图片是否已经被其他的产品使用，如果是，显示出使用这些图片的产品
        strMySQL = "select [ProductName] from FanInfo where [SchematicID]=" & mySchematicID & " AND [ProductName]<>'" & Replace(Me.m_OldProductInfo.BaseInfo.ProductName, "'", "''") & "'"
        If Class_MZProduct.EXEC_CMD(GetData, strMySQL, myStringBuilder, myError) > 0 Then
            ' Only the first 1000 characters of the product list are shown, which keeps the
            ' message box to a usable size when many products share the schematic.
            result = MsgBox(Class_LanguageString.LangConv("Dialog_ProductEdit", "0698", "") + vbLf + Mid(myStringBuilder.ToString, 1, 1000), MsgBoxStyle.OkCancel + MsgBoxStyle.DefaultButton2)
            If result = MsgBoxResult.Cancel Then
                Exit Sub
            End If
        End If

        OpenFileDialog1.Filter = "Picture File|*.emf;*.png"
        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            '确定为新导入的文件

            myGraphFile = OpenFileDialog1.FileName

            '检查一下文件的类型是否为PNG或者EMF
            myFormat = Class_Function.GetImgFormat(myGraphFile)
            If (myFormat <> "PNG") And (myFormat <> "EMF") Then
                MsgBox("导入失败，导入图形文件格式必须为PNG或者EMF，而当前指定的图片文件格式为：" + myFormat)
                Exit Sub
            End If

            '更新界面
            If MyGlobal.g_MZFan.ChangeGraph(4, mySchematicID, myGraphFile) Then
                ' 改变成功，重新选中，显示
                Class_Function.SetImg(Me.PictureBox_Schematic, myGraphFile)
            Else
                MsgBox(Class_LanguageString.LangConv("Dialog_ProductEdit", "0699", ""))
                Exit Sub
            End If

            If Not IsNothing(MyGlobal.g_Graph_Schematic) Then
                For i = 0 To MyGlobal.g_Graph_Schematic.GetUpperBound(0)
                    If MyGlobal.g_Graph_Schematic(i).GraphID = mySchematicID Then
                        MyGlobal.g_Graph_Schematic(i).GraphFile = myGraphFile
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the schematic selector, but with type 5, filling TextBox_NamePlateID and
    ''' PictureBox_NamePlate.
    ''' </summary>
    Private Sub Button_NamePlateSelect_Click(sender As System.Object, e As System.EventArgs) Handles Button_SelectNamePlate.Click
        Dim myGraph_Type As Integer
        Dim maxImageSize As New System.Drawing.Size(100, 100)
        Dim PicSelectForm As Form_PicSelect
        Me.Cursor = MyGlobal.g_WaitCursor
        Me.Button_SelectNamePlate.Enabled = False

        myGraph_Type = 5

        PicSelectForm = New Form_PicSelect(myGraph_Type, maxImageSize)

        If PicSelectForm.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Me.TextBox_NamePlateID.Text = PicSelectForm.m_SelectedPicID
            Class_Function.SetImg(Me.PictureBox_NamePlate, PicSelectForm.m_SelectedPicFile)
        End If
        Me.Button_SelectNamePlate.Enabled = True
        Me.Cursor = Cursors.Default
    End Sub
End Class
