' Builds fan model names from this form's choices, for AC motors and for EC or DC motors, and
' checks whether a name is taken. MakeName_AC and MakeName_EC_DC read the inputs in a fixed order
' and stop at the first missing one with a prompt. Otherwise they join each chosen item's leading
' code into a name, using either a typed design code or the first unused one found through
' Class_MZProduct.IsProductExist. On success they reset m_ProductInfo to defaults and fill in
' name, motor type, size and pole. Any input change runs StatusClear, which disables
' Button_AddProduct and replaces m_ProductInfo; ProductName_Verify re-enables the button when it
' finds the name free.
Partial Public Class Form_ProductName_Generate
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the AC model name built from the AC-side controls. It returns Nothing when an input
    ''' is missing or invalid, and "" when automatic numbering finds no free design code. The name
    ''' is family, pole, supply, size, "-", product type, wheel attach, design code, "-", rotation,
    ''' blades/inlet, housing mask.
    ''' </summary>
    Private Function MakeName_AC() As String

        Dim ACName As New Class_MZProduct
        Dim mname As String
        Dim timeID As String = ""
        Dim ProductTypeStr As String
        Dim DesignCodeStr As String

        Dim WheelAttachStr As String
        Dim PoleStr As String
        Dim DirectionOfRotationStr As String
        Dim SuppLyTypeStr As String
        Dim SizeStr As String
        Dim BladesInletStr As String
        Dim HousingMask As String
        Dim FamilyNameStr As String


        ' The family prefix is "YWF(K)" unless the inner radio button is checked, in which case it
        ' is "YNF".
        FamilyNameStr = "YWF(K)"

        If RadioButton_Inner_AC.Checked = True Then
            FamilyNameStr = "YNF"
        End If

        ' Each required input is checked in this order. The first missing one shows a prompt built
        ' from its label, focuses the control (opening the list for combo boxes) and returns
        ' Nothing, so no name is built and m_ProductInfo is left untouched.
        If ComboBox_Poles.SelectedIndex < 0 Then
            MsgBox("请选择" + Label_Poles_AC.Text, MsgBoxStyle.OkOnly)
            ComboBox_Poles.Focus()
            ComboBox_Poles.DroppedDown = True
            Return Nothing
        Else
            ' The pole item text is used whole, without splitting at ":", so it serves both as the
            ' name segment and, later, as the integer pole value.
            PoleStr = ComboBox_Poles.SelectedItem.ToString
        End If

        If ComboBox_SupplyType.SelectedIndex < 0 Then
            MsgBox("请选择" + Label_Supply_AC.Text, MsgBoxStyle.OkOnly)
            ComboBox_SupplyType.Focus()
            ComboBox_SupplyType.DroppedDown = True
            Return Nothing
        Else
            ' Only the code before the first ":" is kept, so an item like "E:..." yields "E". The
            ' Select Case then folds supply codes into two: A, B, U and E become "E"; C, D, K, M,
            ' R, J, T and G become "D"; any other code passes through unchanged.
            SuppLyTypeStr = Split(ComboBox_SupplyType.SelectedItem.ToString, ":")(0)
            Select Case SuppLyTypeStr
                Case "A", "B", "U", "E"
                    SuppLyTypeStr = "E"
                Case "C", "D", "K", "M", "R", "J", "T", "G"
                    SuppLyTypeStr = "D"
            End Select

        End If

        ' Size must be non-empty and numeric, which the later CType to Integer for ProductSize
        ' relies on.
        If Len(TextBox_Size.Text.Trim) = 0 OrElse Not IsNumeric(TextBox_Size.Text.Trim) Then
            MsgBox("请输入" + Label_Size_AC.Text, MsgBoxStyle.OkOnly)
            TextBox_Size.Focus()
            Return Nothing
        Else
            SizeStr = TextBox_Size.Text.Trim
        End If

        If ComboBox_ProductType.SelectedIndex < 0 Then
            MsgBox("请选择" + Label_FanType_AC.Text, MsgBoxStyle.OkOnly)
            ComboBox_ProductType.Focus()
            ComboBox_ProductType.DroppedDown = True
            Return Nothing
        Else
            ' When the selected item equals the fixed type text tested below, the product-type
            ' segment of the name is replaced by the outlet-size text, which then becomes
            ' required.
            ProductTypeStr = Split(ComboBox_ProductType.SelectedItem.ToString, ":")(0)
            If ComboBox_ProductType.SelectedItem = "圆形管道风机" Then
                If Len(TextBox_OutletSize.Text.Trim) = 0 Then
                    MsgBox("请输入" + Label_OutletSize.Text, MsgBoxStyle.OkOnly)
                    TextBox_OutletSize.Focus()
                    Return Nothing
                Else
                    ProductTypeStr = TextBox_OutletSize.Text.Trim
                End If
            End If
        End If

        If ComboBox_Wheel_Attach.SelectedIndex < 0 Then
            MsgBox("请选择" + Label_Wheel_Attach.Text, MsgBoxStyle.OkOnly)
            ComboBox_Wheel_Attach.Focus()
            ComboBox_Wheel_Attach.DroppedDown = True
            Return Nothing
        Else
            WheelAttachStr = Split(ComboBox_Wheel_Attach.SelectedItem.ToString, ":")(0)
        End If

        If ComboBox_Direction_Rotation.SelectedIndex < 0 Then
            MsgBox("请选择" + Label_Direction_Rotation.Text, MsgBoxStyle.OkOnly)
            ComboBox_Direction_Rotation.Focus()
            ComboBox_Direction_Rotation.DroppedDown = True
            Return Nothing
        Else
            DirectionOfRotationStr = Split(ComboBox_Direction_Rotation.SelectedItem.ToString, ":")(0)
        End If

        If ComboBox_Blades_Inlet.SelectedIndex < 0 Then
            MsgBox("请选择" + Label_Blades_Inlet.Text, MsgBoxStyle.OkOnly)
            ComboBox_Blades_Inlet.Focus()
            ComboBox_Blades_Inlet.DroppedDown = True
            Return Nothing
        Else
            BladesInletStr = Split(ComboBox_Blades_Inlet.SelectedItem.ToString, ":")(0)
        End If

        If ComboBox_Mask_Housing.SelectedIndex < 0 Then
            MsgBox("请选择" + Label_Mask_Housing.Text, MsgBoxStyle.OkOnly)
            ComboBox_Mask_Housing.Focus()
            ComboBox_Mask_Housing.DroppedDown = True
            Return Nothing
        Else
            HousingMask = Split(ComboBox_Mask_Housing.SelectedItem.ToString, ":")(0)
        End If

        ' mname stays "" unless a name is built, and the final block fills m_ProductInfo only for
        ' a non-empty name.
        mname = ""
        DesignCodeStr = ""
        ' With automatic numbering off, the design code comes from the text box; with it on, codes
        ' are searched for the first free one.
        If Not CheckBox_Auto_AC.Checked Then

            If TextBox_DesignCode_AC.Text.Trim() = "" Then
                MsgBox("请输入" + Label_DisignCode_AC.Text, MsgBoxStyle.OkOnly)
                TextBox_DesignCode_AC.Focus()
                Return Nothing
            Else
                ' A numeric design code is padded to two digits, e.g. "7" becomes "07", matching
                ' the codes the automatic search produces. Any other text is uppercased, e.g. "ab"
                ' becomes "AB".
                If IsNumeric(TextBox_DesignCode_AC.Text.Trim()) Then
                    DesignCodeStr = Format(CType(TextBox_DesignCode_AC.Text.Trim(), Integer), "00")
                Else
                    DesignCodeStr = TextBox_DesignCode_AC.Text.Trim().ToUpper
                End If

            End If
            ' Example: family "YWF(K)", pole "4", supply "E", size "250" and design code "07" give
            ' a name starting "YWF(K)4E250-". It continues with the type, wheel attach and "07",
            ' then "-" and the rotation, blades and housing codes.
            mname = FamilyNameStr + PoleStr + SuppLyTypeStr + SizeStr + "-" + ProductTypeStr + WheelAttachStr + DesignCodeStr _
                + "-" + DirectionOfRotationStr + BladesInletStr + HousingMask
        Else
            Dim I As Integer
            Dim tmpmName As String
            ' Design codes "01" to "99" are tried in order, and the first name that IsProductExist
            ' reports as 0 is kept. If all 99 are taken, mname stays "", the product info is not
            ' filled and "" is returned without a message.
            For I = 1 To 99
                DesignCodeStr = Format(I, "00")
                tmpmName = FamilyNameStr + PoleStr + SuppLyTypeStr + SizeStr + "-" + ProductTypeStr + WheelAttachStr + DesignCodeStr _
                            + "-" + DirectionOfRotationStr + BladesInletStr + HousingMask
                If ACName.IsProductExist(tmpmName, timeID) = 0 Then
                    mname = tmpmName
                    Exit For
                End If
            Next
        End If

        If Not mname = "" Then
            ' SetDefaultFanInfo runs first so the fields assigned after it take precedence over
            ' whatever it sets.
            SetDefaultFanInfo(m_ProductInfo)
            m_ProductInfo.BaseInfo.ProductName = mname
            m_ProductInfo.BaseInfo.Motortype = "AC"
            ' The size was validated as numeric above, so this conversion receives digits such as
            ' "250" and stores 250.
            m_ProductInfo.BaseInfo.ProductSize = CType(SizeStr, Integer)
            m_ProductInfo.BaseInfo.Pole = CType(PoleStr, Integer)

        End If
        Return mname
    End Function

    ''' <summary>
    ''' Returns the EC or DC model name, or "" when an input is missing or all automatic design
    ''' codes are taken. Unlike the AC name, it has one "-" after the size, puts inlet before
    ''' rotation, places the design code after the housing mask and may end with "-" plus function
    ''' letters.
    ''' </summary>
    Private Function MakeName_EC_DC() As String

        Dim ECDCName As String

        Dim DesignCodeStr As String
        Dim WheelAttachStr As String
        Dim PoleStr As String
        Dim DirectionOfRotationStr As String
        Dim SuppLyTypeStr As String
        Dim SizeStr As String
        Dim BladesInletStr As String
        Dim HousingMask As String
        Dim ProductFuncStr As String
        Dim FunctionStr As String
        Dim ProductTypeStr As String

        ' The prefix is "ECF(K)" when the EC radio button is checked, otherwise "DCF(K)"; the
        ' final block uses this prefix to choose motor type and frequency.
        If RadioButton_EC.Checked Then
            ECDCName = "ECF(K)"
        Else
            ECDCName = "DCF(K)"
        End If


        If ComboBox_Poles_EC.SelectedIndex < 0 Then
            MsgBox("请选择" + Label_Poles_EC.Text, MsgBoxStyle.OkOnly)
            ComboBox_Poles_EC.Focus()
            ComboBox_Poles_EC.DroppedDown = True
            Return ""
        Else
            PoleStr = ComboBox_Poles_EC.SelectedItem.ToString
        End If

        If ComboBox_Supply_EC.SelectedIndex < 0 Then
            MsgBox("请选择" + Label_Supply_EC.Text, MsgBoxStyle.OkOnly)
            ComboBox_Supply_EC.Focus()
            ComboBox_Supply_EC.DroppedDown = True
            Return ""
        Else
            ' The supply code is used as chosen, with no folding as on the AC side. The list holds
            ' E and D for EC or A to F for DC, as filled by RadioButton_EC_CheckedChanged.
            SuppLyTypeStr = Split(ComboBox_Supply_EC.SelectedItem.ToString, ":")(0)

        End If

        ' Only emptiness is checked here, not whether the size is numeric.
        If Len(TextBox_Size_EC.Text.Trim) = 0 Then
            MsgBox("请输入" + Label_Size_EC.Text, MsgBoxStyle.OkOnly)
            TextBox_Size_EC.Focus()
            Return ""
        Else
            SizeStr = TextBox_Size_EC.Text.Trim
        End If


        ' When the outlet-size box is shown, its text is appended after a "T", e.g. size "250" and
        ' outlet "100" give "250T100".
        If TextBox_OutletSize_EC.Visible Then
            If Len(TextBox_OutletSize_EC.Text.Trim) = 0 Then
                MsgBox("请输入" + Label_OutletSize_EC.Text, MsgBoxStyle.OkOnly)
                TextBox_OutletSize_EC.Focus()
                Return ""
            Else
                SizeStr = String.Concat(SizeStr, "T", TextBox_OutletSize_EC.Text.Trim)
            End If
        End If

        If ComboBox_ProductFunc.SelectedIndex < 0 Then
            MsgBox("请选择" + Label_Func_EC.Text, MsgBoxStyle.OkOnly)
            ComboBox_ProductFunc.Focus()
            ComboBox_ProductFunc.DroppedDown = True
            Return ""
        Else
            ProductFuncStr = Split(ComboBox_ProductFunc.SelectedItem.ToString, ":")(0)
        End If

        'ProductType
        If ComboBox_ProductType_EC.SelectedIndex < 0 Then
            MsgBox("请选择" + Label_FanType_EC.Text, MsgBoxStyle.OkOnly)
            ComboBox_ProductType_EC.Focus()
            ComboBox_ProductType_EC.DroppedDown = True
            Return ""
        Else
            ProductTypeStr = Split(ComboBox_ProductType_EC.SelectedItem.ToString, ":")(0)
        End If

        If ComboBox_Blade_Wheel_Housing.SelectedIndex < 0 Then
            MsgBox("请选择" + Label_Blade_Wheel_Housing.Text, MsgBoxStyle.OkOnly)
            ComboBox_Blade_Wheel_Housing.Focus()
            ComboBox_Blade_Wheel_Housing.DroppedDown = True
            Return ""
        Else
            WheelAttachStr = Split(ComboBox_Blade_Wheel_Housing.SelectedItem.ToString, ":")(0)
        End If

        If ComboBox_Blades_Inlet_EC.SelectedIndex < 0 Then
            MsgBox("请选择" + Label_Blades_Inlet_EC.Text, MsgBoxStyle.OkOnly)
            ComboBox_Blades_Inlet_EC.Focus()
            ComboBox_Blades_Inlet_EC.DroppedDown = True
            Return ""
        Else
            BladesInletStr = Split(ComboBox_Blades_Inlet_EC.SelectedItem.ToString, ":")(0)
        End If

        If ComboBox_Direction_Rotation_EC.SelectedIndex < 0 Then
            MsgBox("请选择" + Label_Direction_Rotation_EC.Text, MsgBoxStyle.OkOnly)
            ComboBox_Direction_Rotation_EC.Focus()
            ComboBox_Direction_Rotation_EC.DroppedDown = True
            Return ""
        Else
            DirectionOfRotationStr = Split(ComboBox_Direction_Rotation_EC.SelectedItem.ToString, ":")(0)
        End If

        If ComboBox_Housing_MASK_EC.SelectedIndex < 0 Then
            MsgBox("请选择" + Label_Housing_Mask_EC.Text, MsgBoxStyle.OkOnly)
            ComboBox_Housing_MASK_EC.Focus()
            ComboBox_Housing_MASK_EC.DroppedDown = True
            Return ""
        Else
            HousingMask = Split(ComboBox_Housing_MASK_EC.SelectedItem.ToString, ":")(0)
        End If


        ' Function letters are appended in this fixed order regardless of click order: PFC P,
        ' RS485 R, inner rotor N, relay F, fault T, FF S, fire H. For example, PFC and RS485
        ' checked give "PR".
        FunctionStr = ""
        If CheckBox_PFC.Checked Then
            FunctionStr = String.Concat(FunctionStr, "P")
        End If
        If CheckBox_RS485.Checked Then
            FunctionStr = String.Concat(FunctionStr, "R")
        End If
        If CheckBox_InnerRotor.Checked Then
            FunctionStr = String.Concat(FunctionStr, "N")
        End If
        If CheckBox_RelayOut.Checked Then
            FunctionStr = String.Concat(FunctionStr, "F")
        End If
        If CheckBox_Fault.Checked Then
            FunctionStr = String.Concat(FunctionStr, "T")
        End If
        If CheckBox_FF.Checked Then
            FunctionStr = String.Concat(FunctionStr, "S")
        End If
        If CheckBox_Fire.Checked Then
            FunctionStr = String.Concat(FunctionStr, "H")
        End If
        ' A non-empty custom text replaces all letters collected above rather than being added to
        ' them; empty custom text keeps the letters.
        If CheckBox_Define.Checked Then
            If Not TextBox_FuncExt_EC.Text.Trim = "" Then
                FunctionStr = TextBox_FuncExt_EC.Text.Trim.ToUpper
            End If
        End If

        ' A non-empty function string gets a leading "-", so "PR" ends the name as "-PR"; with no
        ' functions nothing is appended.
        If Not FunctionStr = "" Then
            FunctionStr = String.Concat("-", FunctionStr)
        End If

        Dim TotalName As String = ""
        DesignCodeStr = ""
        If Not CheckBox_Auto_EC.Checked Then
            If TextBox_DesignCode_EC.Text.Trim() = "" Then
                MsgBox("请输入" + Label_DesignCode_EC.Text, MsgBoxStyle.OkOnly)
                TextBox_DesignCode_EC.Focus()
                Return ""
            Else
                ' The manual EC design code is only trimmed and uppercased, with no two-digit
                ' padding, so "7" stays "7".
                DesignCodeStr = TextBox_DesignCode_EC.Text.Trim.ToUpper()
            End If
            TotalName = String.Concat(ECDCName, PoleStr, SuppLyTypeStr, SizeStr, "-", ProductFuncStr, ProductTypeStr, _
                   WheelAttachStr, BladesInletStr, DirectionOfRotationStr, HousingMask, DesignCodeStr, FunctionStr)

        Else
            Dim Dbrowser As New Class_MZProduct
            Dim timeID As String = ""
            Dim I As Integer
            Dim TotalName1 As String
            ' Automatic EC codes run from 0 to 99 without padding, so I = 5 gives "5", not "05".
            ' The first name that IsProductExist reports as 0 is used.
            For I = 0 To 99
                DesignCodeStr = CType(I, String)
                TotalName1 = String.Concat(ECDCName, PoleStr, SuppLyTypeStr, SizeStr, "-", ProductFuncStr, ProductTypeStr, _
                       WheelAttachStr, BladesInletStr, DirectionOfRotationStr, HousingMask, DesignCodeStr, FunctionStr)
                If Dbrowser.IsProductExist(TotalName1, timeID) = 0 Then
                    TotalName = TotalName1
                    Exit For
                End If
            Next


            ' TotalName is still "" only when all 100 codes are taken, which is reported before
            ' returning "".
            If TotalName = "" Then
                MsgBox("设计代码已全部被占用！！！", MsgBoxStyle.OkOnly)
                Return ""
            End If

        End If

        If Not TotalName = "" Then
            SetDefaultFanInfo(m_ProductInfo)
            m_ProductInfo.BaseInfo.ProductName = TotalName
            ' Motor type and frequency follow the prefix: "EC" with "50/60", otherwise "DC" with
            ' "N/A".
            If ECDCName = "ECF(K)" Then
                m_ProductInfo.BaseInfo.Motortype = "EC"
                m_ProductInfo.BaseInfo.Frequency = "50/60"
            Else
                m_ProductInfo.BaseInfo.Motortype = "DC"
                m_ProductInfo.BaseInfo.Frequency = "N/A"

            End If
            m_ProductInfo.BaseInfo.ProductType = 0

            ' A plain size converts directly; a size carrying an outlet part goes through the else
            ' branch.
            If IsNumeric(SizeStr) Then
                m_ProductInfo.BaseInfo.ProductSize = CType(SizeStr, Integer)
            Else
                ' A size with an outlet part, e.g. "250T100", is not numeric, so the product size
                ' is taken from the part before the "T": 250.
                m_ProductInfo.BaseInfo.ProductSize = CType(Split(SizeStr, "T")(0), Integer)
            End If
            m_ProductInfo.BaseInfo.Pole = CType(PoleStr, Integer)

            ' Ambient temperature range and ErP are set to the same fixed values for every EC and
            ' DC name.
            m_ProductInfo.BaseInfo.AmbTempMin = -25
            m_ProductInfo.BaseInfo.AmbTempMax = 50
            m_ProductInfo.BaseInfo.ErP = "2015"

        End If

        Return TotalName

    End Function

    ''' <summary>
    ''' Any change to a name input, on either the AC or EC side, clears the result and status. This
    ''' keeps a name verified for earlier inputs from being added after they change.
    ''' </summary>
    Private Sub SelectedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles ComboBox_Poles_EC.SelectedIndexChanged, ComboBox_Supply_EC.SelectedIndexChanged, _
            TextBox_Size_EC.TextChanged, ComboBox_Direction_Rotation_EC.SelectedIndexChanged, _
            TextBox_OutletSize_EC.TextChanged, ComboBox_Poles.SelectedIndexChanged, ComboBox_SupplyType.SelectedIndexChanged, _
            TextBox_Size.TextChanged, ComboBox_Blades_Inlet.SelectedIndexChanged, ComboBox_Direction_Rotation.SelectedIndexChanged, _
            ComboBox_ProductFunc.SelectedIndexChanged, ComboBox_Housing_MASK_EC.SelectedIndexChanged, ComboBox_Mask_Housing.SelectedIndexChanged, _
            TextBox_OutletSize.TextChanged, ComboBox_Wheel_Attach.SelectedIndexChanged, ComboBox_Blades_Inlet_EC.SelectedIndexChanged
        StatusClear()

    End Sub


    ''' <summary>
    ''' Toggling automatic numbering always clears the design code. The text box is disabled while
    ''' automatic numbering is on, since MakeName_AC then does not read it.
    ''' </summary>
    Private Sub CheckBox_Auto_AC_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_Auto_AC.CheckedChanged
        If CheckBox_Auto_AC.Checked Then
            TextBox_DesignCode_AC.Clear()
            TextBox_DesignCode_AC.Enabled = False
        Else
            TextBox_DesignCode_AC.Clear()
            TextBox_DesignCode_AC.Enabled = True
        End If
        StatusClear()
    End Sub
    ''' <summary>
    ''' Same for the EC side; MakeName_EC_DC does not read the text box while automatic numbering is
    ''' on.
    ''' </summary>
    Private Sub CheckBox_Auto_EC_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_Auto_EC.CheckedChanged
        If CheckBox_Auto_EC.Checked Then
            TextBox_DesignCode_EC.Clear()
            TextBox_DesignCode_EC.Enabled = False
        Else
            TextBox_DesignCode_EC.Clear()
            TextBox_DesignCode_EC.Enabled = True
        End If
        StatusClear()
    End Sub
    ''' <summary>
    ''' 验证产品名称是否已经被使用
    ''' </summary>
    Private Sub ProductName_Verify()
        ' Checks the name in TextBox_result: a count above 0 from IsProductExist marks it as used
        ' in red. Otherwise it is shown as available in green and Button_AddProduct is enabled.
        ' The used branch does not change the button's state.
        Dim DBBrowser As New Class_MZProduct
        Dim Productid As String = ""

        PictureBox_Hint.Visible = True
        Label_Hint.Visible = True
        If DBBrowser.IsProductExist(TextBox_result.Text, Productid) > 0 Then
            PictureBox_Hint.Image = My.Resources.NG
            Label_Hint.Text = "型号名称已被使用"
            Label_Hint.ForeColor = Color.Red
        Else
            PictureBox_Hint.Image = My.Resources.OK
            Label_Hint.Text = "该型号名称可用"
            Label_Hint.ForeColor = Color.Green
            Button_AddProduct.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Resets the result view, disables adding, and discards the product info filled by a previous
    ''' MakeName call by assigning a fresh ProductExtendInfo.
    ''' </summary>
    Private Sub StatusClear()
        TextBox_result.Clear()
        PictureBox_Hint.Visible = False
        Label_Hint.Visible = False
        Button_AddProduct.Enabled = False
        m_ProductInfo = New Class_MZProduct.ProductExtendInfo

    End Sub

    ''' <summary>
    ''' Runs on both checking and unchecking RadioButton_EC, refilling the supply list with the EC
    ''' codes or the DC codes. Clearing the list drops any previous selection, so the supply must be
    ''' chosen again. The same letter stands for different supplies in the two lists, e.g. "D".
    ''' </summary>
    Private Sub RadioButton_EC_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_EC.CheckedChanged
        If RadioButton_EC.Checked Then
            ComboBox_Supply_EC.Enabled = True
            ComboBox_Supply_EC.Items.Clear()
            ComboBox_Supply_EC.Items.Add("E:单相交流")
            ComboBox_Supply_EC.Items.Add("D:三相交流")
        Else
            ComboBox_Supply_EC.Enabled = True
            ComboBox_Supply_EC.Items.Clear()
            ComboBox_Supply_EC.Items.Add("A:直流 5V")
            ComboBox_Supply_EC.Items.Add("B:直流 12V")
            ComboBox_Supply_EC.Items.Add("C:直流 24V")
            ComboBox_Supply_EC.Items.Add("D:直流 48V")
            ComboBox_Supply_EC.Items.Add("E:直流 60V")
            ComboBox_Supply_EC.Items.Add("F:直流 110V")

        End If
        StatusClear()
    End Sub

    ''' <summary>
    ''' Rebuilds the labels and lists of the wheel/housing, blades/inlet and rotation boxes for the
    ''' chosen product-type code: Z, F, T, H, J and K share one set, while L and G each get their
    ''' own. Clearing a list also clears its selection, so those inputs must be picked again. For
    ''' any other code the three boxes keep their previous lists.
    ''' </summary>
    Private Sub ComboBox_ProductType_EC_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_ProductType_EC.SelectedIndexChanged
        Dim ProductTypeStr As String
        ProductTypeStr = Split(ComboBox_ProductType_EC.SelectedItem.ToString, ":")(0)
        If ProductTypeStr = "Z" Or ProductTypeStr = "F" Or ProductTypeStr = "T" Or ProductTypeStr = "H" Or _
            ProductTypeStr = "J" Or ProductTypeStr = "K" Then
            Label_Blade_Wheel_Housing.Text = "风叶类型"
            ComboBox_Blade_Wheel_Housing.Enabled = True
            ComboBox_Blade_Wheel_Housing.Items.Clear()

            ComboBox_Blade_Wheel_Housing.Items.Add("A:连体风叶")
            ComboBox_Blade_Wheel_Housing.Items.Add("B:常规焊接风叶")
            ComboBox_Blade_Wheel_Housing.Items.Add("C:带耳根风叶")
            ComboBox_Blade_Wheel_Housing.Items.Add("D:方形焊接风叶")
            ComboBox_Blade_Wheel_Housing.Items.Add("E:铆接风叶")
            ComboBox_Blade_Wheel_Housing.Items.Add("F:其他类型风叶")

            Label_Blades_Inlet_EC.Text = "叶片数量"

            ComboBox_Blades_Inlet_EC.Enabled = True
            ComboBox_Blades_Inlet_EC.Items.Clear()
            ComboBox_Blades_Inlet_EC.Items.AddRange(New Object() {"2", "3", "4", "5", "6", "7", "8", "9"})

            Label_Direction_Rotation_EC.Text = "风向特征"

            ComboBox_Direction_Rotation_EC.Enabled = True
            ComboBox_Direction_Rotation_EC.Items.Clear()
            ComboBox_Direction_Rotation_EC.Items.AddRange(New Object() {"B:吹风", "S:吸风"})

            ' For these types the air-collector group is hidden and disabled.
            GroupBox_Aircollector.Enabled = False
            GroupBox_Aircollector.Visible = False

            Label_Housing_Mask_EC.Text = "网罩及附件类型"


        ElseIf ProductTypeStr = "L" Then
            Label_Blade_Wheel_Housing.Text = "风轮类型"
            ComboBox_Blade_Wheel_Housing.Enabled = True
            ComboBox_Blade_Wheel_Housing.Items.Clear()
            ComboBox_Blade_Wheel_Housing.Items.Add("Q:前倾风轮")
            ComboBox_Blade_Wheel_Housing.Items.Add("H:后倾风轮")

            Label_Blades_Inlet_EC.Text = "进风形式"
            ComboBox_Blades_Inlet_EC.Enabled = True
            ComboBox_Blades_Inlet_EC.Items.Clear()
            ComboBox_Blades_Inlet_EC.Items.Add("D:单进风")
            ComboBox_Blades_Inlet_EC.Items.Add("S:双进风")
            ComboBox_Blades_Inlet_EC.Items.Add("M:多进风")

            Label_Direction_Rotation_EC.Text = "风轮旋向"
            ComboBox_Direction_Rotation_EC.Enabled = True
            ComboBox_Direction_Rotation_EC.Items.Clear()
            ComboBox_Direction_Rotation_EC.Items.AddRange(New Object() {"A:逆时针", "B:顺时针"})

            ' For type L the air-collector group is shown and enabled, leaving the choice to the
            ' user.
            GroupBox_Aircollector.Visible = True
            GroupBox_Aircollector.Enabled = True

            Label_Housing_Mask_EC.Text = "外壳组件特征"


        ElseIf ProductTypeStr = "G" Then

            Label_Blade_Wheel_Housing.Text = "外壳类型"

            ComboBox_Blade_Wheel_Housing.Enabled = True
            ComboBox_Blade_Wheel_Housing.Items.Clear()
            ComboBox_Blade_Wheel_Housing.Items.Add("Y:圆形管道")
            ComboBox_Blade_Wheel_Housing.Items.Add("W:蜗壳")
            ComboBox_Blade_Wheel_Housing.Items.Add("F:方形管道")



            Label_Blades_Inlet_EC.Text = "进风形式"
            ComboBox_Blades_Inlet_EC.Items.Clear()


            ComboBox_Blades_Inlet_EC.Enabled = True
            ComboBox_Blades_Inlet_EC.Items.Add("D:单进风")
            ComboBox_Blades_Inlet_EC.Items.Add("S:双进风")
            ComboBox_Blades_Inlet_EC.Items.Add("M:多进风")

            Label_Direction_Rotation_EC.Text = "风轮旋向"
            ComboBox_Direction_Rotation_EC.Enabled = True
            ComboBox_Direction_Rotation_EC.Items.Clear()
            ComboBox_Direction_Rotation_EC.Items.AddRange(New Object() {"A:逆时针", "B:顺时针"})

            ' For type G the group is shown but disabled, with the YES option forced on.
            GroupBox_Aircollector.Visible = True
            GroupBox_Aircollector.Enabled = False
            RadioButton_AirCollector_YES.Checked = True
            Label_Housing_Mask_EC.Text = "外壳组件特征"

        End If
        ' For every type the housing/mask list is emptied and disabled, so its SelectedIndex is
        ' -1. MakeName_EC_DC stops at the housing check while it stays empty.
        ComboBox_Housing_MASK_EC.Items.Clear()
        ComboBox_Housing_MASK_EC.Enabled = False
        StatusClear()
    End Sub

End Class
