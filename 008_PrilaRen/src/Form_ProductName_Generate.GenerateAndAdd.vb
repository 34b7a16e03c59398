' Builds housing options for EC model names and turns a generated name into a new product record,
' as part of the name-generator form. DecideHousingType_EC refills the housing/mask combo from the
' selected EC product type, the blade-wheel housing and the integrated/separate and air-collector
' radio buttons, and it reruns whenever one of those structure controls changes. Generate builds a
' name from whichever tab is active and shows it in TextBox_result. Add reads that text box, so a
' name must be generated first. The name is parsed into the shared m_ProductInfo and saved, and
' the new ID is written back before the edit dialog opens.
Partial Public Class Form_ProductName_Generate
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Rebuilds the housing/mask choices for the chosen EC product type. Every entry is
    ''' "code:description", and the code letter alone tells integrated from separate, so the same
    ''' housing gets a different letter in each mode (for the first group of types, integrated uses
    ''' A to L and separate uses M to X). Product types not listed below leave the combo untouched
    ''' and only hide the outlet-size inputs.
    ''' </summary>
    Private Sub DecideHousingType_EC()
        Dim strTemp As String()

        ' With no product type selected nothing changes, not even whether the outlet-size inputs
        ' are visible.
        If ComboBox_ProductType_EC.SelectedIndex < 0 Then Return

        ' Only the code before the first colon is compared, e.g. the item "L:后向轴流" yields "L".
        strTemp = Split(ComboBox_ProductType_EC.SelectedItem.ToString, ":")
        Select Case strTemp(0)
            Case "Z", "F", "T", "H", "J", "K"
                '轮毂,出口一体式
                ComboBox_Housing_MASK_EC.Enabled = True
                ' Clearing first makes repeated calls from the change handlers rebuild the list
                ' instead of appending duplicates.
                ComboBox_Housing_MASK_EC.Items.Clear()

                If RadioButton_Integrated.Checked = True Then
                    '无壳体电机刀轮
                    ComboBox_Housing_MASK_EC.Items.Add("A:无网罩")
                    ComboBox_Housing_MASK_EC.Items.Add("C:高凹网罩")
                    ComboBox_Housing_MASK_EC.Items.Add("D:低凹网罩")
                    ComboBox_Housing_MASK_EC.Items.Add("E:平凹网罩")
                    ComboBox_Housing_MASK_EC.Items.Add("F:低凹加大网罩")
                    ComboBox_Housing_MASK_EC.Items.Add("G:纯平宽间隙网罩")
                    ComboBox_Housing_MASK_EC.Items.Add("H:正装网罩")
                    ComboBox_Housing_MASK_EC.Items.Add("I:高平网罩")
                    ComboBox_Housing_MASK_EC.Items.Add("J:低平网罩")
                    ComboBox_Housing_MASK_EC.Items.Add("K:纯平网罩")
                    ComboBox_Housing_MASK_EC.Items.Add("L:反装网罩")
                Else
                    '分体式无壳体电机刀轮
                    ComboBox_Housing_MASK_EC.Items.Add("M:无网罩")
                    ComboBox_Housing_MASK_EC.Items.Add("N:高凹网罩")
                    ComboBox_Housing_MASK_EC.Items.Add("P:低凹网罩")
                    ComboBox_Housing_MASK_EC.Items.Add("Q:平凹网罩")
                    ComboBox_Housing_MASK_EC.Items.Add("R:低凹加大网罩")
                    ComboBox_Housing_MASK_EC.Items.Add("S:纯平宽间隙网罩")
                    ComboBox_Housing_MASK_EC.Items.Add("T:高平网罩")
                    ComboBox_Housing_MASK_EC.Items.Add("U:低平网罩")
                    ComboBox_Housing_MASK_EC.Items.Add("V:纯平网罩")
                    ComboBox_Housing_MASK_EC.Items.Add("W:正装网罩")
                    ComboBox_Housing_MASK_EC.Items.Add("X:反装网罩")
                End If

            Case "L"
                '后向轴流
                ComboBox_Housing_MASK_EC.Enabled = True
                ComboBox_Housing_MASK_EC.Items.Clear()

                ' Without a blade-wheel housing choice the combo is left enabled but empty, and
                ' control falls through to hiding the outlet-size inputs.
                If ComboBox_Blade_Wheel_Housing.SelectedItem Is Nothing Then Exit Select
                strTemp = Split(ComboBox_Blade_Wheel_Housing.SelectedItem.ToString, ":")

                ' The options depend on three switches. For example, housing code "H", integrated
                ' and with air collector gives J, L and W, while the same housing in separate mode
                ' without air collector gives B, Q and N. Housing codes other than H and Q leave
                ' the list empty.
                If strTemp(0) = "H" Then
                    '方壳方出
                    If RadioButton_Integrated.Checked = True Then
                        '一体式
                        If RadioButton_AirCollector_YES.Checked = True Then
                            '有集风器
                            ComboBox_Housing_MASK_EC.Items.Add("J:无外壳组件")
                            ComboBox_Housing_MASK_EC.Items.Add("L:带托架和面板")
                            ComboBox_Housing_MASK_EC.Items.Add("W:带托架无面板")
                        Else
                            '无集风器
                            ComboBox_Housing_MASK_EC.Items.Add("Y:无外壳组件")
                            ComboBox_Housing_MASK_EC.Items.Add("R:带托架和面板")
                            ComboBox_Housing_MASK_EC.Items.Add("T:带托架无面板")
                        End If
                    Else
                        '分体式
                        If RadioButton_AirCollector_YES.Checked = True Then
                            '有集风器
                            ComboBox_Housing_MASK_EC.Items.Add("V:无外壳组件")
                            ComboBox_Housing_MASK_EC.Items.Add("M:带托架和面板")
                            ComboBox_Housing_MASK_EC.Items.Add("K:带托架无面板")
                        Else
                            '无集风器
                            ComboBox_Housing_MASK_EC.Items.Add("B:无外壳组件")
                            ComboBox_Housing_MASK_EC.Items.Add("Q:带托架和面板")
                            ComboBox_Housing_MASK_EC.Items.Add("N:带托架无面板")
                        End If
                    End If

                ElseIf strTemp(0) = "Q" Then
                    '方壳圆出
                    If RadioButton_Integrated.Checked = True Then
                        '一体式
                        If RadioButton_AirCollector_YES.Checked = True Then
                            '有集风器, 无安装底盘则出口变径，以简化集风器安装工艺
                            ComboBox_Housing_MASK_EC.Items.Add("J:带安装底盘")
                            ComboBox_Housing_MASK_EC.Items.Add("F:无安装底盘")
                        Else
                            '无集风器
                            ComboBox_Housing_MASK_EC.Items.Add("Y:带安装底盘")
                            ComboBox_Housing_MASK_EC.Items.Add("H:无安装底盘")
                        End If
                    Else
                        '分体式
                        If RadioButton_AirCollector_YES.Checked = True Then
                            '有集风器
                            ComboBox_Housing_MASK_EC.Items.Add("V:带安装底盘")
                            ComboBox_Housing_MASK_EC.Items.Add("C:无安装底盘")
                        Else
                            '无集风器
                            ComboBox_Housing_MASK_EC.Items.Add("B:带安装底盘")
                            ComboBox_Housing_MASK_EC.Items.Add("E:无安装底盘")
                        End If
                    End If
                End If

            Case "G"
                '低噪声离心
                Label_Housing_Mask_EC.Text = "外壳组件特征"
                ComboBox_Housing_MASK_EC.Enabled = True
                ComboBox_Housing_MASK_EC.Items.Clear()

                ' Here SelectedItem is compared to whole item strings rather than to the split
                ' code, so the housing combo's entries must match these texts exactly.
                If ComboBox_Blade_Wheel_Housing.SelectedItem = "Y:圆形管道" Then
                    '圆出
                    Label_OutletSize_EC.Visible = True
                    TextBox_OutletSize_EC.Visible = True

                    If RadioButton_Integrated.Checked = True Then
                        ComboBox_Housing_MASK_EC.Items.Add("Y:圆形管道")
                    Else
                        ComboBox_Housing_MASK_EC.Items.Add("C:圆形管道")
                    End If
                    ' Returning early skips the hiding at the end, so round-duct outlets are the
                    ' only case that leaves the outlet-size inputs visible.
                    Return

                ElseIf ComboBox_Blade_Wheel_Housing.SelectedItem = "W:蜗壳" Then
                    '蜗壳
                    If RadioButton_Integrated.Checked = True Then
                        ComboBox_Housing_MASK_EC.Items.Add("W:蜗壳")
                        ComboBox_Housing_MASK_EC.Items.Add("Z:蜗壳带支撑脚")
                    Else
                        ComboBox_Housing_MASK_EC.Items.Add("V:蜗壳")
                        ComboBox_Housing_MASK_EC.Items.Add("T:蜗壳带支撑脚")
                    End If

                ElseIf ComboBox_Blade_Wheel_Housing.SelectedItem = "F:方形管道" Then
                    '方出
                    If RadioButton_Integrated.Checked = True Then
                        ComboBox_Housing_MASK_EC.Items.Add("F:方形管道")
                    Else
                        ComboBox_Housing_MASK_EC.Items.Add("D:方形管道")
                    End If
                End If
        End Select

        ' Every path except the round-duct return reaches this point, so outlet size is hidden for
        ' all other selections.
        Label_OutletSize_EC.Visible = False
        TextBox_OutletSize_EC.Visible = False
    End Sub

    ''' <summary>
    ''' One handler serves all the structure inputs, so any change to housing, air collector or
    ''' integrated/separate mode rebuilds the mask list and then resets the status.
    ''' </summary>
    Private Sub EC_Structure_SelectedIndexChanged(sender As Object, e As EventArgs) Handles _
        ComboBox_Blade_Wheel_Housing.SelectedIndexChanged, RadioButton_AirCollector_NO.CheckedChanged,
        RadioButton_AirCollector_YES.CheckedChanged, RadioButton_Seperate.CheckedChanged,
        RadioButton_Integrated.CheckedChanged
        DecideHousingType_EC()
        StatusClear()     'Form_ProductName_Generate.vb
    End Sub

    Private Sub Button_generate_Click(sender As Object, e As EventArgs) Handles Button_generate.Click
        Dim strName As String = ""

        ' The box is cleared first so a failed build leaves no stale name for Add to pick up.
        TextBox_result.Clear()

        ' The AC tab is recognised by its page name; any other tab goes to the EC/DC builder.
        If TabControl_Name.SelectedTab.Name = "TabPage_AC" Then
            strName = MakeName_AC()
        Else
            strName = MakeName_EC_DC()
        End If

        ' An empty name from either builder means generation failed, so the result box stays empty
        ' and verification is skipped.
        If strName = "" Then Return

        TextBox_result.Text = strName

        ProductName_Verify()     'Form_ProductName_Generate.vb
    End Sub

    Private Sub Button_AddProduct_Click(sender As Object, e As EventArgs) Handles Button_AddProduct.Click

        Dim oMZProduct As New Class_MZProduct
        Dim iResult As Integer
        Dim strProductName As String = ""
        Dim strResultDescription As String = ""

        ' The name is taken from the text box as it stands now, trimmed, so the parse below, not
        ' the generate step, is what checks it.
        strProductName = TextBox_result.Text.Trim

        If strProductName = "" Then
            MsgBox("请先生成型号名称！")
            Return
        End If

        ' Any positive count of existing records with this name blocks the insert.
        Dim iCount As Integer = oMZProduct.IsProductExist(strProductName, strResultDescription)
        If iCount > 0 Then
            MsgBox("该产品型号名称已经存在，无法添加！")
            Return
        End If

        Dim strError As String = ""
        ' Parsing fills the shared m_ProductInfo. A negative result stops here with the parser's
        ' error text, before anything is written.
        If (SetProductInfoByName(strProductName, m_ProductInfo, strError) < 0) Then
            MsgBox("型号名称解析失败：" & strError)
            Return
        End If

        ' A positive return is taken as the new product's ID. Zero or less means failure, and
        ' strResultDescription carries the reason.
        iResult = oMZProduct.AddProductInfo(m_ProductInfo, strResultDescription)

        If iResult > 0 Then
            ' Storing the ID before opening the dialog lets the editor work on the record just
            ' inserted.
            m_ProductInfo.BaseInfo.ProductID = iResult

            If MsgBox("产品型号已添加至产品库，你想要马上编辑产品信息吗？" & vbNewLine &
                      "(新增产品ID=" & iResult & ")", MsgBoxStyle.YesNo) = vbYes Then

                ' Using disposes the modal dialog once it closes; the dialog receives the same
                ' m_ProductInfo instance that was just saved.
                Using oDialog As New Dialog_ProductEdit(m_ProductInfo, Nothing)
                    oDialog.ShowDialog()
                End Using
            End If

        Else
            MsgBox("产品信息添加失败：" & strResultDescription)
            Return
        End If

    End Sub

End Class
