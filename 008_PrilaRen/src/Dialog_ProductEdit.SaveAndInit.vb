' Runs a product edit form in two modes, chosen once in the constructor: "Add" when the passed
' product has no name and "Edit" otherwise. Save reads the controls into a new ProductExtendInfo,
' stores it in m_NewProductInfo, and compares it with m_OldProductInfo. Only when they differ does
' it call SaveInfoToDB, which picks insert, update or rename by m_Action. Save As asks
' Dialog_SaveAs for a new name and sets m_Action to "SaveAs"; the database write for that name
' happens on the next Save. After any successful save, m_NewProductInfo becomes the new baseline
' and the mode returns to "Edit", so later saves are compared with the last saved state.
Imports System.Text

Partial Public Class Dialog_ProductEdit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Field initializers run before the constructor body, so this localized text is looked up once
    ''' for each form instance.
    ''' </summary>
    Dim NotSet As String = Class_LanguageString.LangConv("Dialog_ProductEdit", "0521", "") '缺省

    ''' <summary>
    ''' ControlInit runs before either fill routine, so every combo box already has its item list
    ''' and default selection when the fill step runs. In Add mode the passed TestInfoData is not
    ''' kept and m_OldProductInfo is not set here.
    ''' </summary>
    Public Sub New(ByVal ProductInfo As Class_MZProduct.ProductExtendInfo, ByVal TestInfoData() As Class_MZProduct.TestInfoData)
        InitializeComponent()
        SetLanStr()
        ControlInit()

        ' Comparing a String with Nothing in VB treats Nothing as "", so an empty product name
        ' also opens the form in Add mode.
        If ProductInfo.BaseInfo.ProductName = Nothing Then '添加新产品
            m_Action = "Add"
            Me.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0532", "")
            Button_Save.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0533", "")
            FillData_Add()
        Else '修改已有产品
            m_Action = "Edit"
            m_OldProductInfo = ProductInfo
            m_TestInfoData = TestInfoData
            Me.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0534", "") + m_OldProductInfo.BaseInfo.ProductName
            FillData_Edit()
        End If
    End Sub

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a '...' SQL literal; for example A'B
    ''' becomes A''B.
    ''' </summary>
    Private Function SqlText(ByVal Value As String) As String
        Return Replace(Value, "'", "''")
    End Function

    ''' <summary>
    ''' Returns the positive result of the last g_MZFan write on success; on failure it returns 0
    ''' with the message in InfoStr. The Add path uses the ProductInfo parameter, but the Edit and
    ''' SaveAs paths read the m_NewProductInfo and m_OldProductInfo fields, so the caller must set
    ''' m_NewProductInfo first.
    ''' </summary>
    Private Function SaveInfoToDB(ByRef ProductInfo As Class_MZProduct.ProductExtendInfo, ByRef InfoStr As String) As Integer
        Dim SqlString As String = ""
        Dim ReturnVal As Integer                'SQL操作返回的ID
        Dim ErrorStr As String = "OK"           'SQL操作返回信息
        Dim rCount As Integer                   '受影响的记录行数
        Dim Errmsg As New StringBuilder(4000)   'SQL操作返回信息
        Dim CmdString As New StringBuilder(4000)    'SQL操作返回信息
        Dim NewInfoStr As String = ""

        If IsNothing(ProductInfo) = True Then
            InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0522", "") '错误提示：错误的产品代码
            Return 0
        Else
            Select Case m_Action
                Case "Add" '添加新产品
                    ' Any result above 0 means the name is already taken, and the insert is never
                    ' attempted.
                    ReturnVal = g_MZFan.IsProductExist(ProductInfo.BaseInfo.ProductName, ErrorStr)
                    If ReturnVal > 0 Then '该型号在数据库已存在
                        InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0523", "") + ProductInfo.BaseInfo.ProductName '产品代码已存在
                        Return 0
                    End If
                    ReturnVal = g_MZFan.AddProductInfo(ProductInfo, ErrorStr)
                    If ReturnVal > 0 Then
                        InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0524", "") '产品信息添加成功
                    Else
                        InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0525", "") + ErrorStr '添加产品信息时出现数据库错误
                        Return 0
                    End If
                ' Both modes write under m_NewProductInfo's name and find the existing row by
                ' m_OldProductInfo's name, so a changed name is handled as a rename.
                Case "Edit", "SaveAs" '修改已有产品相关信息，或另存为新型号
                    If m_NewProductInfo.BaseInfo.ProductName <> m_OldProductInfo.BaseInfo.ProductName Then   '型号有改变
                        ' A rename is refused when the target name already exists, which keeps two
                        ' products from sharing a name after the row below is renamed.
                        ReturnVal = g_MZFan.IsProductExist(m_NewProductInfo.BaseInfo.ProductName, ErrorStr)
                        If ReturnVal > 0 Then '该型号在数据库已存在
                            InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0523", "") + m_NewProductInfo.BaseInfo.ProductName
                            Return 0
                        Else
                            ' The product row is updated first, by its old name. The name in the
                            ' dependent tables is rewritten only if this update returns a positive
                            ' value.
                            ReturnVal = g_MZFan.UpdateProductInfoByName(m_OldProductInfo.BaseInfo.ProductName, m_NewProductInfo, ErrorStr)
                            If ReturnVal > 0 Then
                                '更新其他相关表中的产品代码
                                SqlString = "update TestInfo set [ProductName]= '" + SqlText(m_NewProductInfo.BaseInfo.ProductName) + "' where [ProductName]='" + SqlText(m_OldProductInfo.BaseInfo.ProductName) + "'"
                                ' Only this TestInfo update sets the message, and an EXEC_CMD
                                ' result of 0 counts as success. The four updates after it don't
                                ' change InfoStr or ReturnVal, so the method still returns the
                                ' positive value from the product update.
                                If Class_MZProduct.EXEC_CMD(1, SqlString, Errmsg, CmdString) = 0 Then
                                    InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0526", "") '产品代码改变时所对应试验结果文件名已成功更新
                                Else
                                    InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0527", "")
                                End If

                                SqlString = "update ECPackSpec set [ProductName]= '" + SqlText(m_NewProductInfo.BaseInfo.ProductName) + "' where [ProductName]='" + SqlText(m_OldProductInfo.BaseInfo.ProductName) + "'"
                                Class_MZProduct.EXEC_CMD(1, SqlString, Errmsg, CmdString)

                                SqlString = "update FanExtInfo set [ProductName]= '" + SqlText(m_NewProductInfo.BaseInfo.ProductName) + "' where [ProductName]='" + SqlText(m_OldProductInfo.BaseInfo.ProductName) + "'"
                                Class_MZProduct.EXEC_CMD(1, SqlString, Errmsg, CmdString)

                                ' Besides the FanExtInfo row keyed by ProductName, any row whose
                                ' BaseType holds the old name is also set to the new name.
                                SqlString = "update FanExtInfo set [BaseType]= '" + SqlText(m_NewProductInfo.BaseInfo.ProductName) + "' where [BaseType]='" + SqlText(m_OldProductInfo.BaseInfo.ProductName) + "'"
                                Class_MZProduct.EXEC_CMD(1, SqlString, Errmsg, CmdString)

                                SqlString = "update FanSoundPower set [ProductName]= '" + SqlText(m_NewProductInfo.BaseInfo.ProductName) + "' where [ProductName]='" + SqlText(m_OldProductInfo.BaseInfo.ProductName) + "'"
                                Class_MZProduct.EXEC_CMD(1, SqlString, Errmsg, CmdString)
                            Else
                                InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0528", "") + ErrorStr.ToString() '修改时出错：
                                Return 0
                            End If
                        End If
                    Else '型号没有改变
                        ' With the name unchanged there is no existence check and no rename in
                        ' other tables; only the product row is updated.
                        ReturnVal = g_MZFan.UpdateProductInfoByName(m_OldProductInfo.BaseInfo.ProductName, m_NewProductInfo, ErrorStr)
                        If ReturnVal > 0 Then
                            InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0527", "")
                        Else
                            InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0528", "") + ErrorStr.ToString() '修改时出错
                            Return 0
                        End If
                    End If
            End Select

            ' Re-reads the saved product by its new name into m_NewProductInfo, so the creation
            ' time, last-modified time and change log shown below come from the database. The
            ' result of this read is not checked.
            Call g_MZFan.GetProductInfoByName(m_NewProductInfo.BaseInfo.ProductName, m_NewProductInfo, ErrorStr)
            ' Chr(13) + Chr(10) is a CR LF pair, which puts each part on its own line in the
            ' RichTextBox.
            RichTextBox_ChangeLog.Text = "创建时间：" + m_NewProductInfo.BaseInfo.CreateDate + Chr(13) + Chr(10) +
                                        "最近修改时间：" + m_NewProductInfo.BaseInfo.LastModified + Chr(13) + Chr(10) +
                                        "变更履历：" + Chr(13) + Chr(10) + m_NewProductInfo.BaseInfo.ChangeLog
        End If

        ' Here ReturnVal still holds the positive result of the last successful g_MZFan write.
        Return ReturnVal
    End Function

    ''' <summary>
    ''' The flow is: validate the controls, keep the result as m_NewProductInfo, skip the save when
    ''' nothing changed, otherwise write and make this save the new baseline.
    ''' </summary>
    Private Sub Button_Save_Click(sender As Object, e As EventArgs) Handles Button_Save.Click
        Dim NewProductInfo As New Class_MZProduct.ProductExtendInfo
        Dim ErrorStr As String = ""
        Dim ReturnVal As Integer

        ' ProductInfoVerify_Set fills NewProductInfo from the controls; if it returns False, its
        ' message is shown in the hint label and nothing is saved.
        If ProductInfoVerify_Set(NewProductInfo, ErrorStr) = False Then
            Label_Hint.Text = ErrorStr
            Label_Hint.Visible = True
            Exit Sub
        Else
            Label_Hint.Visible = False
        End If

        ' Must be set before IsProductInfoChanged and SaveInfoToDB run, because SaveInfoToDB's
        ' edit paths read this field, not the parameter.
        m_NewProductInfo = NewProductInfo

        If IsProductInfoChanged() = True Then '产品相关信息发生改变，需要更新
            ReturnVal = SaveInfoToDB(NewProductInfo, ErrorStr)
            If ReturnVal > 0 Then
                Me.Label_ProductIDNo.Text = NewProductInfo.BaseInfo.ProductID

                ' Only in Edit mode is the selected row of the main window's result list
                ' refreshed. SelectedItems(0) throws when no row is selected; the exception is
                ' shown in a message box, and the database save has already happened by then.
                If m_Action = "Edit" Then
                    Try
                        g_MainWin.UpdateResultListItem(g_MainWin.ListView_result.SelectedItems(0).Index, m_NewProductInfo)
                        TextBox_ProductName.Enabled = False
                    Catch ex As Exception
                        MsgBox(ex.Message)
                    End Try
                End If

                MsgBox(Class_LanguageString.LangConv("Dialog_ProductEdit", "0529", "")) '已成功更新测试数据库
                Button_Rename.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0530", "") '已更新

                ' Making the saved record the baseline means the next Save compares against it.
                ' Resetting to "Edit" means a product just added is later updated, not inserted
                ' again.
                m_OldProductInfo = m_NewProductInfo '保存修改记录，以便后面修改
                m_Action = "Edit"   '修改后，操作再次变为修改操作
                Me.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0534", "") + m_NewProductInfo.BaseInfo.ProductName

            Else
                MsgBox(ErrorStr)
            End If
        Else
            ' When IsProductInfoChanged returns False, no database write happens at all.
            MsgBox(Class_LanguageString.LangConv("Dialog_ProductEdit", "0531", "")) '产品相关信息无变化，不需要保存
        End If
    End Sub

    ''' <summary>
    ''' Validates the controls the same way Save does, then passes the current record and name to
    ''' Dialog_SaveAs. Cancelling leaves m_Action and the baseline as they were, though
    ''' m_NewProductInfo has already been replaced.
    ''' </summary>
    Private Sub Button_SaveAs_Click(sender As Object, e As EventArgs) Handles Button_SaveAs.Click
        Dim SaveAsDialog As New Dialog_SaveAs
        Dim NewProductInfo As New Class_MZProduct.ProductExtendInfo
        Dim ErrorStr As String = ""

        If ProductInfoVerify_Set(NewProductInfo, ErrorStr) = False Then
            Label_Hint.Text = ErrorStr
            Label_Hint.Visible = True
            Exit Sub
        Else
            Label_Hint.Visible = False
        End If

        m_NewProductInfo = NewProductInfo

        SaveAsDialog.m_OldName = m_NewProductInfo.BaseInfo.ProductName
        SaveAsDialog.m_ProductInfo = m_NewProductInfo

        If SaveAsDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            '将m_NewProductInfo保存到另一型号
            m_Action = "SaveAs"
            m_NewProductInfo.BaseInfo.ProductName = SaveAsDialog.m_NewName

            ' The log line is written before m_OldProductInfo is replaced, so it records the name
            ' the form was editing.
            g_MZFan.WriteDBLog("型号" + m_OldProductInfo.BaseInfo.ProductName + "另存为->" + m_NewProductInfo.BaseInfo.ProductName)
            Me.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0534", "") + m_NewProductInfo.BaseInfo.ProductName
            ' The baseline for the next change check and rename now comes from the dialog's
            ' m_ProductInfo, and the controls are refilled from the edit state.
            m_OldProductInfo = SaveAsDialog.m_ProductInfo
            FillData_Edit()
        End If
    End Sub

    Private Sub Close_Button_Click(sender As Object, e As EventArgs) Handles Button_Close.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Clears the box and adds one "TypeID:description" item per array element, using Descript_CH
    ''' when g_language is "CH" and Descript_EN otherwise. For example, TypeID 2 with English text X
    ''' gives "2:X". An array with no elements has an upper bound of -1 and leaves the box empty,
    ''' yet callers then set SelectedIndex to 0, which needs at least one item.
    ''' </summary>
    Private Sub SetTypeToComboBox(ByVal [Type]() As Class_MZProduct.TypeDsc, ByRef Control As ComboBox)
        Dim i As Integer

        Control.Items.Clear()

        For i = 0 To [Type].GetUpperBound(0)
            If g_language = "CH" Then
                Control.Items.Add([Type](i).TypeID & ":" & [Type](i).Descript_CH)
            Else
                Control.Items.Add([Type](i).TypeID & ":" & [Type](i).Descript_EN)
            End If
        Next
    End Sub


    ' 控件数据加载
    Private Sub ControlInit()
        ' The rename and checked controls start hidden; Button_Rename is only relabelled after a
        ' successful save.
        Button_Rename.Visible = False
        Button_Checked.Visible = False
        Label_IsChecked.Visible = False

        ' The rotation list is left empty and disabled here, before the first product type fills it.
        Me.ComboBox_Rotation.Items.Clear()
        Me.ComboBox_Rotation.Enabled = False
        ' The product type list comes from the global g_ProductType table, and the first entry is
        ' selected by default.
        SetTypeToComboBox(g_ProductType, Me.ComboBox_ProductType)
        Me.ComboBox_ProductType.SelectedIndex = 0

        Me.ComboBox_AppType.Items.Clear()
        SetTypeToComboBox(g_AppType, Me.ComboBox_AppType)
        Me.ComboBox_AppType.SelectedIndex = 0

        Me.ComboBox_MotorType.Items.Clear()
        Me.ComboBox_MotorType.Items.AddRange(New Object() {"AC", "EC", "DC"})
        Me.ComboBox_MotorType.SelectedIndex = 0

        Me.ComboBox_MotorStruct.Items.Clear()
        ' Items are fixed IDs 0 to 2, each followed by the name TypeID2Name returns for the
        ' "MotorStruct" category, so the list index equals the ID.
        Me.ComboBox_MotorStruct.Items.AddRange(New Object() {"0:" + Class_Function.TypeID2Name(0, "MotorStruct", ""),
                                                            "1:" + Class_Function.TypeID2Name(1, "MotorStruct", ""),
                                                            "2:" + Class_Function.TypeID2Name(2, "MotorStruct", "")})
        Me.ComboBox_MotorStruct.SelectedIndex = 0

        SetTypeToComboBox(g_SupplyType, ComboBox_Phase)
        Me.ComboBox_Phase.SelectedIndex = 0
        Me.ComboBox_Phase.SelectedIndex = 0

        Me.ComboBox_Frequency.Items.Clear()
        Me.ComboBox_Frequency.Items.AddRange(New Object() {"50", "60", "50/60", "N/A"})
        Me.ComboBox_Frequency.SelectedIndex = 0

        Me.ComboBox_Connection.Items.Clear()
        Me.ComboBox_Connection.Items.AddRange(New Object() {"Y", "△", "△/Y", "N/A"})
        Me.ComboBox_Connection.SelectedIndex = 0

        Me.ComboBox_Insulation.Items.Clear()
        Me.ComboBox_Insulation.Items.AddRange(New Object() {"A", "B", "C", "E", "F", "H", "Y"})
        ' Index 4 selects "F" from A, B, C, E, F, H, Y.
        Me.ComboBox_Insulation.SelectedIndex = 4

        Me.ComboBox_ProtectionLevel.Items.Clear()
        Me.ComboBox_ProtectionLevel.Items.AddRange(New Object() {"IP23", "IP44", "IP54", "IP55", "IP56", "IP65"})
        ' Index 2 selects "IP54".
        Me.ComboBox_ProtectionLevel.SelectedIndex = 2

        Me.ComboBox_OperationMode.Items.Clear()
        ' There is only one operation mode: "S1" followed by a localized suffix.
        Me.ComboBox_OperationMode.Items.AddRange(New Object() {"S1" + Class_LanguageString.LangConv("Dialog_ProductEdit", "0535", "")})
        Me.ComboBox_OperationMode.SelectedIndex = 0

        Me.ComboBox_Control.Items.Clear()
        Me.ComboBox_Control.Items.AddRange(New Object() {"0:" + Class_Function.TypeID2Name(0, "Controler", ""),
                                                         "1:" + Class_Function.TypeID2Name(1, "Controler", ""),
                                                         "2:" + Class_Function.TypeID2Name(2, "Controler", "")})
        Me.ComboBox_Control.SelectedIndex = 0

        Me.ComboBox_CableExit.Items.Clear()
        Me.ComboBox_CableExit.Items.AddRange(New Object() {"0:" + Class_Function.TypeID2Name(0, "CableExit", ""),
                                                           "1:" + Class_Function.TypeID2Name(1, "CableExit", ""),
                                                           "2:" + Class_Function.TypeID2Name(2, "CableExit", "")})
        Me.ComboBox_CableExit.SelectedIndex = 0

        ' Column layout for the test info and test data lists is set here, before any fill routine
        ' adds rows.
        SetTestInfoColumns()

        SetTestDataColumns()

        SetTypeToComboBox(g_BladeType, Me.ComboBox_BladeType)
        Me.ComboBox_BladeType.SelectedIndex = 0

        SetTypeToComboBox(g_WheelType, Me.ComboBox_WheelType)
        Me.ComboBox_WheelType.SelectedIndex = 0

        SetTypeToComboBox(g_InletType, Me.ComboBox_InletType)
        Me.ComboBox_InletType.SelectedIndex = 0

        SetTypeToComboBox(g_ImpellerMaterialType, Me.ComboBox_Material)
        Me.ComboBox_Material.SelectedIndex = 0

        SetTypeToComboBox(g_MaskType, Me.ComboBox_Mask)
        Me.ComboBox_Mask.SelectedIndex = 0

        Me.ComboBox_Square.Items.Clear()
        ' These lists use IDs 0, 1 and 99, so the list index and the ID differ for the third item:
        ' index 2 holds ID 99.
        Me.ComboBox_Square.Items.AddRange(New Object() {"0:" + Class_Function.TypeID2Name(0, "SquarePlate", ""),
                                                        "1:" + Class_Function.TypeID2Name(1, "SquarePlate", ""),
                                                        "99:" + Class_Function.TypeID2Name(99, "SquarePlate", "")})
        Me.ComboBox_Square.SelectedIndex = 0

        Me.ComboBox_Round.Items.Clear()
        Me.ComboBox_Round.Items.AddRange(New Object() {"0:" + Class_Function.TypeID2Name(0, "RoundNozzle", ""),
                                                        "1:" + Class_Function.TypeID2Name(1, "RoundNozzle", ""),
                                                        "99:" + Class_Function.TypeID2Name(99, "RoundNozzle", "")})
        Me.ComboBox_Round.SelectedIndex = 0

        Me.ComboBox_Volute.Items.Clear()
        Me.ComboBox_Volute.Items.AddRange(New Object() {"0:" + Class_Function.TypeID2Name(0, "Volute", ""),
                                                        "1:" + Class_Function.TypeID2Name(1, "Volute", ""),
                                                        "99:" + Class_Function.TypeID2Name(99, "Volute", "")})
        Me.ComboBox_Volute.SelectedIndex = 0

        Me.ComboBox_Collector.Items.Clear()
        Me.ComboBox_Collector.Items.AddRange(New Object() {"0:" + Class_Function.TypeID2Name(0, "AirCollector", ""),
                                                           "1:" + Class_Function.TypeID2Name(1, "AirCollector", ""),
                                                           "99:" + Class_Function.TypeID2Name(99, "AirCollector", "")})
        Me.ComboBox_Collector.SelectedIndex = 0

        Me.ComboBox_Chassis.Items.Clear()
        Me.ComboBox_Chassis.Items.AddRange(New Object() {"0:" + Class_Function.TypeID2Name(0, "Chassis", ""),
                                                           "1:" + Class_Function.TypeID2Name(1, "Chassis", ""),
                                                           "99:" + Class_Function.TypeID2Name(99, "Chassis", "")})
        Me.ComboBox_Chassis.SelectedIndex = 0

        Me.ComboBox_Bracket.Items.Clear()
        Me.ComboBox_Bracket.Items.AddRange(New Object() {"0:" + Class_Function.TypeID2Name(0, "Bracket", ""),
                                                         "1:" + Class_Function.TypeID2Name(1, "Bracket", ""),
                                                         "99:" + Class_Function.TypeID2Name(99, "Bracket", "")})
        Me.ComboBox_Bracket.SelectedIndex = 0

        Me.ComboBox_Panel.Items.Clear()
        Me.ComboBox_Panel.Items.AddRange(New Object() {"0:" + Class_Function.TypeID2Name(0, "Panel", ""),
                                                       "1:" + Class_Function.TypeID2Name(1, "Panel", ""),
                                                       "99:" + Class_Function.TypeID2Name(99, "Panel", "")})
        Me.ComboBox_Panel.SelectedIndex = 0

        ' Each picture box starts with the None resource image. Zoom affects only the background
        ' image, which the two wiring boxes also clear.
        Me.PictureBox_Photo.Image = My.Resources.None
        Me.PictureBox_Photo.BackgroundImageLayout = ImageLayout.Zoom

        Me.PictureBox_Drawing.Image = My.Resources.None
        Me.PictureBox_Drawing.BackgroundImageLayout = ImageLayout.Zoom

        Me.PictureBox_WiringCH.Image = My.Resources.None
        Me.PictureBox_WiringCH.BackgroundImageLayout = ImageLayout.Zoom
        Me.PictureBox_WiringCH.BackgroundImage = Nothing

        Me.PictureBox_WiringEN.Image = My.Resources.None
        Me.PictureBox_WiringEN.BackgroundImageLayout = ImageLayout.Zoom
        Me.PictureBox_WiringEN.BackgroundImage = Nothing

        Me.PictureBox_Schematic.Image = My.Resources.None
        Me.PictureBox_Schematic.BackgroundImageLayout = ImageLayout.Zoom

        Me.PictureBox_NamePlate.Image = My.Resources.None
        Me.PictureBox_NamePlate.BackgroundImageLayout = ImageLayout.Zoom

        ' Checks the wiring checkbox for the UI language: Chinese when g_language is "CH", English
        ' for any other value.
        If g_language = "CH" Then
            Me.CheckBox_WiringCH.Checked = True
        Else
            Me.CheckBox_WiringEN.Checked = True
        End If
    End Sub

End Class
