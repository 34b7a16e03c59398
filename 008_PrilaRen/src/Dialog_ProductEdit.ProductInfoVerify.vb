Partial Public Class Dialog_ProductEdit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' 数据校验函数:将数据填入结构体中
    ''' </summary>
    Private Function ProductInfoVerify_Set(ByRef ProductInfo As Class_MZProduct.ProductExtendInfo, ByRef InfoStr As String) As Boolean

        'ID号
        ProductInfo.BaseInfo.ProductID = CInt(Label_ProductIDNo.Text)

        '产品名称
        If TextBox_ProductName.Text.Trim = "" Or TextBox_ProductName.Text.Trim = NotSet Then
            ' Checks run in a fixed order and stop at the first failing field. InfoStr carries the
            ' message and that field gets focus. ProductInfo is ByRef, so fields set before the
            ' failure stay changed in the caller's record. On success InfoStr is "OK".
            InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0573", "")
            ' Focus and SelectAll put the whole rejected name under the cursor, so the next
            ' keystroke replaces it. The empty check and the NotSet check share this one message,
            ' 0573.
            TextBox_ProductName.Focus()
            TextBox_ProductName.SelectAll()
            Return False
        End If
        ' A name containing '#' or ';' is rejected. The name is stored trimmed.
        If InStr(TextBox_ProductName.Text.Trim, "#") > 0 Or InStr(TextBox_ProductName.Text.Trim, ";") > 0 Then
            ' InStr returns the 1-based position of the character, or 0 when it is absent, so any
            ' '#' or ';' anywhere in the trimmed name gives a value above 0. For "Fan#1", InStr
            ' returns 4 and the name is refused with message 0574.
            InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0574", "")
            TextBox_ProductName.Focus()
            TextBox_ProductName.SelectAll()
            Return False
        End If
        ProductInfo.BaseInfo.ProductName = TextBox_ProductName.Text.Trim

        '产品类型
        If ComboBox_ProductType.SelectedIndex < 0 Then
            ' SelectedIndex is -1 when no item is chosen, and that is the case the < 0 test
            ' catches. One message key serves every product type.
            InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0575", "")
            ' The tab is selected before Focus, because a control on a hidden tab page cannot take
            ' focus.
            TabControl_Product.SelectTab(TabPage_Base)
            ' DroppedDown opens the list so the missing choice is shown at once.
            ComboBox_ProductType.DroppedDown = True
            ComboBox_ProductType.Focus()
            Return False
        End If
        ' Items are "code:label" text, and the part before the first ':' is stored as the integer
        ' code, so "3:Axial" stores 3. An item without a numeric prefix makes CInt throw.
        ProductInfo.BaseInfo.ProductType = CInt(Split(ComboBox_ProductType.SelectedItem.ToString, ":")(0))

        '应用场合
        If ComboBox_AppType.SelectedIndex < 0 Then
            ' This message is fixed English text, not a LangConv lookup, so it reads the same
            ' whatever language table is in use.
            InfoStr = "Please set product application!"
            TabControl_Product.SelectTab(TabPage_Base)
            ComboBox_AppType.DroppedDown = True
            ComboBox_AppType.Focus()
            Return False
        End If
        ' The application uses the same "code:label" parsing as the product type. Split at ':'
        ' yields the code as item 0, so an item beginning "2:" stores 2.
        ProductInfo.BaseInfo.Application = CInt(Split(ComboBox_AppType.SelectedItem.ToString, ":")(0))

        'ErP
        If RadioButton_ErP_2015.Checked Then
            ' The radio buttons are read in order, 2015 first and then 2020, so the first checked
            ' one decides. ErP is kept as text, not as a number.
            ProductInfo.BaseInfo.ErP = "2015"
        ElseIf RadioButton_ErP_2020.Checked Then
            ProductInfo.BaseInfo.ErP = "2020"
        Else
            ' With neither radio button checked, ErP is stored as the text "N/A".
            ProductInfo.BaseInfo.ErP = "N/A"
        End If

        '产品型号
        If TextBox_Size.Text.Trim = "" Or TextBox_Size.Text.Trim = NotSet Then
            ' The size is required. Empty text or the NotSet marker fails with 0576 before any
            ' number check is tried.
            InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0576", "")
            TabControl_Product.SelectTab(TabPage_Base)
            TextBox_Size.SelectAll()
            TextBox_Size.Focus()
            Return False
        End If
        ' IsNumeric guards the Val calls below. Val alone would read the leading digits of text
        ' such as "12a" as 12, so without this check that text would pass as a size.
        If IsNumeric(TextBox_Size.Text.Trim) = False Then
            InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0577", "")
            TabControl_Product.SelectTab(TabPage_Base)
            TextBox_Size.SelectAll()
            TextBox_Size.Focus()
            Return False
        End If
        ' Val reads the number and Fix drops any fraction, so the two differ only when there is a
        ' fraction. "12" passes and "12.5" is rejected. A number beyond the Integer range is
        ' rejected with the same message.
        If Fix(Val(TextBox_Size.Text.Trim)) <> Val(TextBox_Size.Text.Trim) OrElse Val(TextBox_Size.Text.Trim) > Integer.MaxValue OrElse Val(TextBox_Size.Text.Trim) < Integer.MinValue Then
            ' One message, 0578, covers both a fraction and a value outside the Integer range. For
            ' "3000000000", Fix and Val agree, but the value exceeds Integer.MaxValue, so it still
            ' fails here.
            InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0578", "")
            TabControl_Product.SelectTab(TabPage_Base)
            TextBox_Size.SelectAll()
            TextBox_Size.Focus()
            Return False
        End If
        ' The checks above guarantee a whole number in Integer range, so this CInt does not round.
        ProductInfo.BaseInfo.ProductSize = CInt(TextBox_Size.Text.Trim)

        ' The impeller diameter is required, and its two messages are fixed Chinese text rather
        ' than LangConv keys.
        If TextBox_ImpellerDiameter.Text.Trim = "" Or TextBox_ImpellerDiameter.Text.Trim = NotSet Then
            InfoStr = "叶轮实际直径未设定"
            TabControl_Product.SelectTab(TabPage_Base)
            TextBox_ImpellerDiameter.SelectAll()
            TextBox_ImpellerDiameter.Focus()
            Return False
        End If
        If IsNumeric(TextBox_ImpellerDiameter.Text.Trim) = False Then
            ' IsNumeric rejects text such as "315mm", which Val would otherwise read as 315.
            InfoStr = "叶轮实际直径需输入数值"
            TabControl_Product.SelectTab(TabPage_Base)
            TextBox_ImpellerDiameter.SelectAll()
            TextBox_ImpellerDiameter.Focus()
            Return False
        End If
        ' Unlike the size, the diameter keeps its fraction, so "315.5" is stored as 315.5.
        ProductInfo.BaseInfo.ImpellerDiameter = Val(TextBox_ImpellerDiameter.Text.Trim)

        '重量
        If TextBox_Weight.Text.Trim = "" Or TextBox_Weight.Text.Trim = NotSet Then
            ' Weight goes through the same empty, NotSet and numeric checks as the diameter, but
            ' its messages 0579 and 0580 come from the language table.
            InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0579", "")
            TabControl_Product.SelectTab(TabPage_Base)
            TextBox_Weight.SelectAll()
            TextBox_Weight.Focus()
            Return False
        End If
        If IsNumeric(TextBox_Weight.Text.Trim) = False Then
            InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0580", "")
            TabControl_Product.SelectTab(TabPage_Base)
            TextBox_Weight.SelectAll()
            TextBox_Weight.Focus()
            Return False
        End If
        ' Weight keeps its fraction, so Val of "12.75" stores 12.75.
        ProductInfo.BaseInfo.Weight = Val(TextBox_Weight.Text.Trim)

        '价格
        If IsNumeric(TextBox_Price.Text.Trim) = False Then
            ' Price has no separate empty check. IsNumeric of an empty string is False, so an
            ' empty price is refused with this same message, 0581.
            InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0581", "")
            TabControl_Product.SelectTab(TabPage_Base)
            TextBox_Price.SelectAll()
            TextBox_Price.Focus()
            Return False
        End If
        ' Val reads the price as a Double, keeping any fraction, so "99.90" gives 99.9.
        ProductInfo.BaseInfo.Price = Val(TextBox_Price.Text.Trim)

        '风机外框高度
        If TextBox_Height.Text.Trim = "" Or TextBox_Height.Text.Trim = NotSet Then
            ' Height, width and depth are optional, and empty or NotSet stores 0. Other text is
            ' not checked. Val reads the leading number, so "120mm" stores 120 and "abc" stores 0.
            ' CInt rounds half to even, so "12.5" stores 12.
            ProductInfo.BaseInfo.FanHeight = 0
        Else
            ProductInfo.BaseInfo.FanHeight = CInt(Val(TextBox_Height.Text.Trim))
        End If

        '风机外框宽度
        If TextBox_Width.Text.Trim = "" Or TextBox_Width.Text.Trim = NotSet Then
            ProductInfo.BaseInfo.FanWidth = 0
        Else
            ' Width follows the same rule as height. For "250.5", Val gives 250.5 and CInt rounds
            ' half to even to 250, while "251.5" rounds to 252.
            ProductInfo.BaseInfo.FanWidth = CInt(Val(TextBox_Width.Text.Trim))
        End If

        '风机外框厚度
        If TextBox_Deepth.Text.Trim = "" Or TextBox_Deepth.Text.Trim = NotSet Then
            ProductInfo.BaseInfo.FanDeepth = 0
        Else
            ProductInfo.BaseInfo.FanDeepth = CInt(Val(TextBox_Deepth.Text.Trim))
        End If

        'K值
        If TextBox_KFactor.Text.Trim = "" Or TextBox_KFactor.Text.Trim = NotSet Then
            ' An empty K value is stored as 0, so afterwards it cannot be told apart from a K
            ' value actually typed as 0.
            ProductInfo.BaseInfo.KValue = 0
        Else
            ' The K value is optional like the frame sizes, but it keeps its fraction.
            ProductInfo.BaseInfo.KValue = Val(TextBox_KFactor.Text.Trim)
        End If

        'Memo
        If RichTextBox_Memo.Text.Trim = "" Or RichTextBox_Memo.Text.Trim = NotSet Then
            ' An empty or NotSet memo is stored as empty text, so the NotSet marker itself is
            ' never saved as a memo.
            ProductInfo.BaseInfo.Memo = ""
        Else
            ' The memo is stored untrimmed, while emptiness is judged on the trimmed text.
            ProductInfo.BaseInfo.Memo = RichTextBox_Memo.Text
            ' The length check comes after the memo is written into ProductInfo, so on failure the
            ' over-long text is already in the caller's record. The limit counts characters of the
            ' untrimmed text, spaces included: 1000 passes and 1001 fails.
            If Len(RichTextBox_Memo.Text) > 1000 Then
                ' No tab is selected and no control gets focus for this failure, so only the
                ' message tells the user which field is at fault.
                InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0582", "")
                Return False
            End If
        End If

        '日志记录
        ProductInfo.BaseInfo.ChangeLog = m_OldProductInfo.BaseInfo.ChangeLog

        '电机类型
        If ComboBox_MotorType.SelectedIndex < 0 Then
            ' The motor fields start here and send the user to TabPage_Motor. The motor type must
            ' be stored before the control and cable exit rules further down, because those read
            ' it back from ProductInfo.
            InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0583", "")
            TabControl_Product.SelectTab(TabPage_Motor)
            ComboBox_MotorType.DroppedDown = True
            ComboBox_MotorType.Focus()
            Return False
        End If
        ' Motortype stores the whole item text, not a code. The control and cable exit rules below
        ' compare it with "AC".
        ProductInfo.BaseInfo.Motortype = ComboBox_MotorType.SelectedItem.ToString

        '极数
        If IsNumeric(TextBox_Pole.Text.Trim) = False Then
            ' IsNumeric of empty text is False, so an empty pole count fails here with 0584. There
            ' is no separate empty check for it.
            InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0584", "")
            TabControl_Product.SelectTab(TabPage_Motor)
            TextBox_Pole.SelectAll()
            TextBox_Pole.Focus()
            Return False
        End If
        ' CInt rounds half to even, so this comparison catches any fraction. "4.5" gives CInt 4
        ' against Val 4.5 and fails, while "4.0" gives 4 against 4 and passes.
        If CInt(Val(TextBox_Pole.Text.Trim)) <> Val(TextBox_Pole.Text.Trim) Then
            InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0585", "")
            TabControl_Product.SelectTab(TabPage_Motor)
            TextBox_Pole.SelectAll()
            TextBox_Pole.Focus()
            Return False
        End If
        ' This runs after the whole-number check, so Mod 2 only sees integers: 4 passes and 3 is
        ' rejected. Zero and negative even numbers pass.
        If Val(TextBox_Pole.Text.Trim) Mod 2 <> 0 Then
            InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0586", "")
            TabControl_Product.SelectTab(TabPage_Motor)
            TextBox_Pole.SelectAll()
            TextBox_Pole.Focus()
            Return False
        End If
        ' CInt converts the trimmed text itself, so "4.0" is stored as 4.
        ProductInfo.BaseInfo.Pole = CInt(TextBox_Pole.Text.Trim)

        '转子结构
        If ComboBox_MotorStruct.SelectedIndex < 0 Then
            ' The rotor structure message is fixed Chinese text, not a LangConv key.
            InfoStr = "转子结构未设置"
            TabControl_Product.SelectTab(TabPage_Motor)
            ComboBox_MotorStruct.DroppedDown = True
            ComboBox_MotorStruct.Focus()
            Return False
        End If
        ' The rotor structure is stored as the integer code before ':', like the product type.
        ProductInfo.BaseInfo.MotorStruct = CInt(Split(ComboBox_MotorStruct.SelectedItem.ToString, ":")(0))

        '电机型号
        If TextBox_MotorName.Text <> NotSet Then
            ' The motor name is optional. The NotSet test uses the untrimmed text, while the
            ' stored value is trimmed, and empty text is stored as empty.
            ProductInfo.BaseInfo.MotorName = TextBox_MotorName.Text.Trim
        Else
            ProductInfo.BaseInfo.MotorName = ""
        End If

        '相数
        If ComboBox_Phase.SelectedIndex < 0 Then
            ' Phase is required and, once chosen, is stored as its leading integer code.
            InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0587", "")
            TabControl_Product.SelectTab(TabPage_Motor)
            ComboBox_Phase.DroppedDown = True
            ComboBox_Phase.Focus()
            Return False
        End If
        ProductInfo.BaseInfo.Phase = CInt(Split(ComboBox_Phase.SelectedItem.ToString, ":")(0))

        '电容
        If TextBox_Capacitor.Enabled = True Then
            ' The capacitor is checked only while its box is enabled. Empty text fails IsNumeric,
            ' so an enabled box must hold a number.
            If IsNumeric(TextBox_Capacitor.Text.Trim) = False Then
                InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0588", "")
                TabControl_Product.SelectTab(TabPage_Motor)
                TextBox_Capacitor.SelectAll()
                TextBox_Capacitor.Focus()
                Return False
            End If
            ProductInfo.BaseInfo.Capacitor = Val(TextBox_Capacitor.Text.Trim)
        Else
            ' A disabled capacitor box stores 0, whatever text it holds.
            ProductInfo.BaseInfo.Capacitor = 0
        End If

        '频率
        If ComboBox_Frequency.SelectedIndex < 0 Then
            InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0589", "")
            TabControl_Product.SelectTab(TabPage_Motor)
            ComboBox_Frequency.DroppedDown = True
            ComboBox_Frequency.Focus()
            Return False
        End If
        ' Frequency, insulation and motor type keep the item text, while the coded combo boxes
        ' store the number before ':'.
        ProductInfo.BaseInfo.Frequency = ComboBox_Frequency.SelectedItem.ToString

        '接法
        If ComboBox_Connection.SelectedIndex < 0 Then
            InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0590", "")
            TabControl_Product.SelectTab(TabPage_Motor)
            ComboBox_Connection.DroppedDown = True
            ComboBox_Connection.Focus()
            Return False
        End If
        ' Connection and CableExit are set on ProductInfo itself, not on BaseInfo.
        ProductInfo.Connection = ComboBox_Connection.SelectedItem.ToString

        '电压
        If TextBox_Voltage.Text.Trim = "" Or TextBox_Voltage.Text.Trim = NotSet Then
            ' Voltage, power, current and speed share one pattern: the field is required, the text
            ' is split at '/', each part is checked, and the trimmed text is stored.
            InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0591", "")
            TabControl_Product.SelectTab(TabPage_Motor)
            TextBox_Voltage.SelectAll()
            TextBox_Voltage.Focus()
            Return False
        End If
        Dim MotorParts() As String
        ' Voltage may hold several values split by '/', as in "230/400". Each part must be
        ' numeric, and decimals are allowed. An empty part, as in "230/", fails. The trimmed text
        ' is stored, not the parsed numbers.
        MotorParts = Split(TextBox_Voltage.Text.Trim, "/")
        Dim i As Integer
        ' GetUpperBound(0) is the last index, so the loop covers every part. Text without '/'
        ' splits into a single part, so "230" is checked once.
        For i = 0 To MotorParts.GetUpperBound(0)
            If Not IsNumeric(MotorParts(i)) Then
                InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0592", "")
                TabControl_Product.SelectTab(TabPage_Motor)
                TextBox_Voltage.SelectAll()
                TextBox_Voltage.Focus()
                Return False
            End If
        Next
        ProductInfo.BaseInfo.Voltage = TextBox_Voltage.Text.Trim

        '功率
        If TextBox_Power.Text.Trim = "" Or TextBox_Power.Text.Trim = NotSet Then
            InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0594", "")
            TabControl_Product.SelectTab(TabPage_Motor)
            TextBox_Power.SelectAll()
            TextBox_Power.Focus()
            Return False
        End If
        ' MotorParts is reused here, but Split returns a fresh array, so parts left from the
        ' voltage check do not carry over. "0.55/0.75" passes as two decimal parts.
        MotorParts = Split(TextBox_Power.Text.Trim, "/")
        Dim k As Integer
        For k = 0 To MotorParts.GetUpperBound(0)
            If Not IsNumeric(MotorParts(k)) Then
                InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0595", "")
                TabControl_Product.SelectTab(TabPage_Motor)
                TextBox_Power.SelectAll()
                TextBox_Power.Focus()
                Return False
            End If
        Next
        ProductInfo.BaseInfo.Power = TextBox_Power.Text.Trim

        '电流
        If TextBox_Current.Text.Trim = "" Or TextBox_Current.Text.Trim = NotSet Then
            InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0597", "")
            TabControl_Product.SelectTab(TabPage_Motor)
            TextBox_Current.SelectAll()
            TextBox_Current.Focus()
            Return False
        End If
        ' Current parts may be decimals, as in "1.2/2.4". Any failing part gives message 0598.
        MotorParts = Split(TextBox_Current.Text.Trim, "/")
        Dim j As Integer
        For j = 0 To MotorParts.GetUpperBound(0)
            If Not IsNumeric(MotorParts(j)) Then
                InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0598", "")
                TabControl_Product.SelectTab(TabPage_Motor)
                TextBox_Current.SelectAll()
                TextBox_Current.Focus()
                Return False
            End If
        Next
        ProductInfo.BaseInfo.Current = TextBox_Current.Text.Trim

        '转速
        If TextBox_Speed.Text.Trim = "" Or TextBox_Speed.Text.Trim = NotSet Then
            InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0599", "")
            TabControl_Product.SelectTab(TabPage_Motor)
            TextBox_Speed.SelectAll()
            TextBox_Speed.Focus()
            Return False
        End If
        ' Each speed part is tested first for being numeric (0600) and then for being whole
        ' (0601). So "1450x" reports 0600 and "1450.5" reports 0601.
        MotorParts = Split(TextBox_Speed.Text.Trim, "/")
        Dim L As Integer
        For L = 0 To MotorParts.GetUpperBound(0)
            If Not IsNumeric(MotorParts(L)) Then
                InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0600", "")
                TabControl_Product.SelectTab(TabPage_Motor)
                TextBox_Speed.SelectAll()
                TextBox_Speed.Focus()
                Return False
            End If
            ' Speed parts must also be whole numbers. "1450/2800" passes and "1450.5" fails.
            If CInt(Val(MotorParts(L))) <> Val(MotorParts(L)) Then
                InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0601", "")
                TabControl_Product.SelectTab(TabPage_Motor)
                TextBox_Speed.SelectAll()
                TextBox_Speed.Focus()
                Return False
            End If
        Next
        ProductInfo.BaseInfo.Speed = TextBox_Speed.Text.Trim

        '绝缘等级
        If ComboBox_Insulation.SelectedIndex < 0 Then
            InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0602", "")
            TabControl_Product.SelectTab(TabPage_Motor)
            ComboBox_Insulation.DroppedDown = True
            ComboBox_Insulation.Focus()
            Return False
        End If
        ProductInfo.BaseInfo.Insulation = ComboBox_Insulation.SelectedItem.ToString

        '防护等级
        If ComboBox_ProtectionLevel.SelectedIndex < 0 And ComboBox_ProtectionLevel.Text = "" Then
            ' Protection level fails only when no item is selected and the text is empty. A typed
            ' value that matches no list item passes.
            InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0603", "")
            TabControl_Product.SelectTab(TabPage_Motor)
            ComboBox_ProtectionLevel.DroppedDown = True
            ComboBox_ProtectionLevel.Focus()
            Return False
        End If
        ' Text is stored rather than SelectedItem, so a typed value is saved exactly as typed.
        ProductInfo.BaseInfo.ProtectionLevel = ComboBox_ProtectionLevel.Text

        '运转方式
        If ComboBox_OperationMode.SelectedIndex < 0 Then
            InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0604", "")
            TabControl_Product.SelectTab(TabPage_Motor)
            ComboBox_OperationMode.DroppedDown = True
            ComboBox_OperationMode.Focus()
            Return False
        End If
        ' Operation mode keeps only the code before ':', but as a string, without CInt.
        ProductInfo.BaseInfo.OperationMode = Split(ComboBox_OperationMode.SelectedItem.ToString, ":")(0)

        '控制方式
        If ProductInfo.BaseInfo.Motortype <> "AC" Then
            ' The controller is required only when Motortype is any item text other than "AC".
            ' Motortype was stored from the motor type combo box earlier in this call.
            If ComboBox_Control.SelectedIndex < 0 Then
                InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0605", "")
                TabControl_Product.SelectTab(TabPage_Motor)
                ComboBox_Control.DroppedDown = True
                ComboBox_Control.Focus()
                Return False
            End If
            ProductInfo.BaseInfo.Controler = CInt(Split(ComboBox_Control.SelectedItem.ToString, ":")(0))
        Else
            ' An AC motor stores controller code 0, whatever the control combo box shows.
            ProductInfo.BaseInfo.Controler = 0
        End If

        '出线位置
        If ProductInfo.BaseInfo.Motortype = "AC" Then
            ' Cable exit follows the reverse rule: it is required only for an AC motor.
            If ComboBox_CableExit.SelectedIndex < 0 Then
                InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0606", "")
                TabControl_Product.SelectTab(TabPage_Motor)
                ComboBox_CableExit.DroppedDown = True
                ComboBox_CableExit.Focus()
                Return False
            End If
            ProductInfo.CableExit = CInt(Split(ComboBox_CableExit.SelectedItem.ToString, ":")(0))
        Else
            ' Motors other than AC store cable exit 0.
            ProductInfo.CableExit = 0
        End If

        '风量参数
        If TextBox_AirFlow.Text.Trim = "" Or TextBox_AirFlow.Text.Trim = NotSet Then
            ' The air flow fields send the user to TabPage_AirFlow when they fail.
            InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0607", "")
            TabControl_Product.SelectTab(TabPage_AirFlow)
            TextBox_AirFlow.SelectAll()
            TextBox_AirFlow.Focus()
            Return False
        End If
        Dim AirFlowParts() As String
        Dim AirFlowText As String
        Dim StPressureText As String
        ' Each part between '/' is either a whole number or two whole numbers joined by '@'. In
        ' "1200@50/980", "1200@50" is checked as 1200 and 50, then "980" is checked alone. An
        ' empty part, as in "1200/", fails IsNumeric. The trimmed text is stored as typed, not the
        ' numbers.
        AirFlowParts = Split(TextBox_AirFlow.Text.Trim, "/")
        Dim m As Integer
        For m = 0 To AirFlowParts.GetUpperBound(0)
            ' A part without '@' gives InStr 0 and takes the Else branch, where it is checked as a
            ' single number.
            If InStr(AirFlowParts(m), "@") > 0 Then
                ' The part is split at the first '@'. For "1@2@3" the right side is "2@3", which
                ' fails the numeric check. A leading '@' leaves the left side empty, and that
                ' fails too.
                AirFlowText = Mid(AirFlowParts(m), 1, InStr(AirFlowParts(m), "@") - 1)
                StPressureText = Mid(AirFlowParts(m), InStr(AirFlowParts(m), "@") + 1)
                ' Each side has its own pair of messages: 0608 and 0609 for the flow, and 0610 and
                ' 0611 for the pressure. The message therefore shows which side failed and which
                ' rule it broke.
                If Not IsNumeric(AirFlowText) Then
                    InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0608", "")
                    TabControl_Product.SelectTab(TabPage_AirFlow)
                    TextBox_AirFlow.SelectAll()
                    TextBox_AirFlow.Focus()
                    Return False
                End If
                ' "1200.5@50" fails here, because CInt(1200.5) is 1200 under half-to-even rounding
                ' and differs from Val's 1200.5.
                If CInt(Val(AirFlowText)) <> Val(AirFlowText) Then
                    InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0609", "")
                    TabControl_Product.SelectTab(TabPage_AirFlow)
                    TextBox_AirFlow.SelectAll()
                    TextBox_AirFlow.Focus()
                    Return False
                End If
                If Not IsNumeric(StPressureText) Then
                    InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0610", "")
                    TabControl_Product.SelectTab(TabPage_AirFlow)
                    TextBox_AirFlow.SelectAll()
                    TextBox_AirFlow.Focus()
                    Return False
                End If
                If CInt(Val(StPressureText)) <> Val(StPressureText) Then
                    InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0611", "")
                    TabControl_Product.SelectTab(TabPage_AirFlow)
                    TextBox_AirFlow.SelectAll()
                    TextBox_AirFlow.Focus()
                    Return False
                End If
            Else
                ' A part without '@' uses messages 0612 and 0613. For "980.0", CInt and Val both
                ' give 980, so the part passes.
                If Not IsNumeric(AirFlowParts(m)) Then
                    InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0612", "")
                    TabControl_Product.SelectTab(TabPage_AirFlow)
                    TextBox_AirFlow.SelectAll()
                    TextBox_AirFlow.Focus()
                    Return False
                End If
                If CInt(Val(AirFlowParts(m))) <> Val(AirFlowParts(m)) Then
                    InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0613", "")
                    TabControl_Product.SelectTab(TabPage_AirFlow)
                    TextBox_AirFlow.SelectAll()
                    TextBox_AirFlow.Focus()
                    Return False
                End If
            End If
        Next
        ProductInfo.BaseInfo.AirFlow = TextBox_AirFlow.Text.Trim

        '噪声
        If TextBox_Noise.Text.Trim = "" Or TextBox_Noise.Text.Trim = NotSet Then
            InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0614", "")
            TabControl_Product.SelectTab(TabPage_AirFlow)
            TextBox_Noise.SelectAll()
            TextBox_Noise.Focus()
            Return False
        End If
        ' AirFlowParts is reused for the noise parts. Unlike air flow, nothing is split at '@'
        ' here, so "45@50" fails IsNumeric.
        AirFlowParts = Split(TextBox_Noise.Text.Trim, "/")
        Dim n As Integer
        For n = 0 To AirFlowParts.GetUpperBound(0)
            ' Noise parts may be fractions, as in "45.5/52".
            If Not IsNumeric(AirFlowParts(n)) Then
                InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0615", "")
                TabControl_Product.SelectTab(TabPage_AirFlow)
                TextBox_Noise.SelectAll()
                TextBox_Noise.Focus()
                Return False
            End If
        Next
        ProductInfo.BaseInfo.Noise = TextBox_Noise.Text.Trim

        '温度范围
        If TextBox_AmbTempMin.Text.Trim = "" Or TextBox_AmbTempMin.Text.Trim = NotSet Then
            InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0617", "")
            TabControl_Product.SelectTab(TabPage_AirFlow)
            TextBox_AmbTempMin.SelectAll()
            TextBox_AmbTempMin.Focus()
            Return False
        End If
        If IsNumeric(TextBox_AmbTempMin.Text.Trim) = False Then
            InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0618", "")
            TabControl_Product.SelectTab(TabPage_AirFlow)
            TextBox_AmbTempMin.SelectAll()
            TextBox_AmbTempMin.Focus()
            Return False
        End If
        ' Both temperature bounds must be whole numbers, and negatives such as "-20" are allowed.
        If CInt(Val(TextBox_AmbTempMin.Text.Trim)) <> Val(TextBox_AmbTempMin.Text.Trim) Then
            InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0619", "")
            TabControl_Product.SelectTab(TabPage_AirFlow)
            TextBox_AmbTempMin.SelectAll()
            TextBox_AmbTempMin.Focus()
            Return False
        End If
        ' CInt converts the trimmed text after the whole-number check, so "-20" stores -20 and
        ' "40.0" stores 40.
        ProductInfo.BaseInfo.AmbTempMin = CInt(TextBox_AmbTempMin.Text.Trim)

        '环境最高温度
        If TextBox_AmbTempMax.Text.Trim = "" Or TextBox_AmbTempMax.Text.Trim = NotSet Then
            ' The maximum goes through the same three checks as the minimum, with messages 0620,
            ' 0621 and 0622. The two bounds are checked independently of each other.
            InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0620", "")
            TabControl_Product.SelectTab(TabPage_AirFlow)
            TextBox_AmbTempMax.SelectAll()
            TextBox_AmbTempMax.Focus()
            Return False
        End If
        If IsNumeric(TextBox_AmbTempMax.Text.Trim) = False Then
            InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0621", "")
            TabControl_Product.SelectTab(TabPage_AirFlow)
            TextBox_AmbTempMax.SelectAll()
            TextBox_AmbTempMax.Focus()
            Return False
        End If
        If CInt(Val(TextBox_AmbTempMax.Text.Trim)) <> Val(TextBox_AmbTempMax.Text.Trim) Then
            InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0622", "")
            TabControl_Product.SelectTab(TabPage_AirFlow)
            TextBox_AmbTempMax.SelectAll()
            TextBox_AmbTempMax.Focus()
            Return False
        End If
        ProductInfo.BaseInfo.AmbTempMax = CInt(TextBox_AmbTempMax.Text.Trim)

        '叶片结构
        If ComboBox_BladeType.SelectedIndex < 0 Then
            ' The structure fields send the user to TabPage_Structure when they fail.
            InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0623", "")
            TabControl_Product.SelectTab(TabPage_Structure)
            ComboBox_BladeType.DroppedDown = True
            ComboBox_BladeType.Focus()
            Return False
        End If
        ProductInfo.BaseInfo.BladeType = CInt(Split(ComboBox_BladeType.SelectedItem.ToString, ":")(0))

        '叶片数量
        If TextBox_BladesCount.Enabled = True Then
            ' When the box is enabled, NotSet, empty or non-numeric text fails. There is no
            ' whole-number check, so CInt rounds "3.5" to 4 and "2.5" to 2.
            If TextBox_BladesCount.Text = NotSet Or TextBox_BladesCount.Text.Length = 0 Or IsNumeric(TextBox_BladesCount.Text.Trim) = False Then
                ' This reads the ProductType stored earlier in this call, so it relies on the
                ' product type block having already run.
                If ProductInfo.BaseInfo.ProductType = 8 Or ProductInfo.BaseInfo.ProductType = 9 Then
                    InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0624", "")
                End If
                ' When both messages apply, this one replaces the message set for types 8 and 9.
                If IsNumeric(TextBox_BladesCount.Text.Trim) = False Then
                    InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0625", "")
                End If
                ' The tab switch and focus happen whichever message was chosen.
                TabControl_Product.SelectTab(TabPage_Structure)
                TextBox_BladesCount.SelectAll()
                TextBox_BladesCount.Focus()
                Return False
            End If
            ProductInfo.BaseInfo.BladesCount = CInt(TextBox_BladesCount.Text.Trim)
        Else
            ' A disabled blade count stores 0.
            ProductInfo.BaseInfo.BladesCount = 0
        End If

        '轮毂结构
        If ComboBox_WheelType.SelectedIndex < 0 Then
            InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0626", "")
            TabControl_Product.SelectTab(TabPage_Structure)
            ComboBox_WheelType.DroppedDown = True
            ComboBox_WheelType.Focus()
            Return False
        End If
        ProductInfo.BaseInfo.Wheeltype = CInt(Split(ComboBox_WheelType.SelectedItem.ToString, ":")(0))

        '进风方式
        If ComboBox_InletType.SelectedIndex < 0 Then
            If ProductInfo.BaseInfo.ProductType <> 8 Then
                InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0627", "")
            Else
                InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0627", "")
            End If
            TabControl_Product.SelectTab(TabPage_Structure)
            ComboBox_InletType.DroppedDown = True
            ComboBox_InletType.Focus()
            Return False
        End If
        ' Inlet type is stored as its leading integer code, like the other coded lists.
        ProductInfo.BaseInfo.InletType = CInt(Split(ComboBox_InletType.SelectedItem.ToString, ":")(0))

        '叶轮材质
        If ComboBox_Material.SelectedIndex < 0 Then
            InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0628", "")
            TabControl_Product.SelectTab(TabPage_Structure)
            ComboBox_Material.DroppedDown = True
            ComboBox_Material.Focus()
            Return False
        End If
        ProductInfo.BaseInfo.ImpellerMaterial = CInt(Split(ComboBox_Material.SelectedItem.ToString, ":")(0))

        '风机罩壳
        If ComboBox_Mask.Enabled = True Then
            ' The Enabled state alone decides whether the mask is required. A disabled combo box
            ' is skipped even if it has a selection.
            If ComboBox_Mask.SelectedIndex < 0 Then
                InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0629", "")
                TabControl_Product.SelectTab(TabPage_Structure)
                ComboBox_Mask.DroppedDown = True
                ComboBox_Mask.Focus()
                Return False
            End If
            ProductInfo.BaseInfo.MaskType = CInt(Split(ComboBox_Mask.SelectedItem.ToString, ":")(0))
        Else
            ' A disabled mask stores 0, but the disabled options below store 99. Keep each default
            ' as it is.
            ProductInfo.BaseInfo.MaskType = 0
        End If

        '方板保护网
        If ComboBox_Square.Enabled = True Then
            If ComboBox_Square.SelectedIndex < 0 Then
                InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0630", "")
                TabControl_Product.SelectTab(TabPage_Structure)
                ComboBox_Square.DroppedDown = True
                ComboBox_Square.Focus()
                Return False
            End If
            ProductInfo.BaseInfo.SquarePlate = CInt(Split(ComboBox_Square.SelectedItem.ToString, ":")(0))
        Else
            ' The same 99 default is used for the round guard, volute, collector, chassis, bracket
            ' and panel.
            ProductInfo.BaseInfo.SquarePlate = 99
        End If

        '圆筒保护网
        If ComboBox_Round.Enabled = True Then
            If ComboBox_Round.SelectedIndex < 0 Then
                InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0631", "")
                TabControl_Product.SelectTab(TabPage_Structure)
                ComboBox_Round.DroppedDown = True
                ComboBox_Round.Focus()
                Return False
            End If
            ProductInfo.BaseInfo.RoundNozzle = CInt(Split(ComboBox_Round.SelectedItem.ToString, ":")(0))
        Else
            ProductInfo.BaseInfo.RoundNozzle = 99
        End If

        '旋转方向
        If ComboBox_Rotation.SelectedIndex < 0 Then
            ' The field is required for every type, and only the message differs for type 8.
            If ProductInfo.BaseInfo.ProductType <> 8 Then
                InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0632", "")
            Else
                ' Only product type 8 gets message 0633; every other type gets 0632.
                InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0633", "")
            End If
            TabControl_Product.SelectTab(TabPage_Structure)
            ComboBox_Rotation.DroppedDown = True
            ComboBox_Rotation.Focus()
            Return False
        End If
        ProductInfo.BaseInfo.Rotation = CInt(Split(ComboBox_Rotation.SelectedItem.ToString, ":")(0))

        '蜗壳
        If ComboBox_Volute.Enabled = True Then
            If ComboBox_Volute.SelectedIndex < 0 Then
                InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0634", "")
                TabControl_Product.SelectTab(TabPage_Structure)
                ComboBox_Volute.DroppedDown = True
                ComboBox_Volute.Focus()
                Return False
            End If
            ProductInfo.BaseInfo.Volute = CInt(Split(ComboBox_Volute.SelectedItem.ToString, ":")(0))
        Else
            ProductInfo.BaseInfo.Volute = 99
        End If

        '集风器
        If ComboBox_Collector.Enabled = True Then
            If ComboBox_Collector.SelectedIndex < 0 Then
                InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0635", "")
                TabControl_Product.SelectTab(TabPage_Structure)
                ComboBox_Collector.DroppedDown = True
                ComboBox_Collector.Focus()
                Return False
            End If
            ProductInfo.BaseInfo.AirCollector = CInt(Split(ComboBox_Collector.SelectedItem.ToString, ":")(0))
        Else
            ProductInfo.BaseInfo.AirCollector = 99
        End If

        '底座
        If ComboBox_Chassis.Enabled = True Then
            If ComboBox_Chassis.SelectedIndex < 0 Then
                InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0636", "")
                TabControl_Product.SelectTab(TabPage_Structure)
                ComboBox_Chassis.DroppedDown = True
                ComboBox_Chassis.Focus()
                Return False
            End If
            ProductInfo.BaseInfo.Chassis = CInt(Split(ComboBox_Chassis.SelectedItem.ToString, ":")(0))
        Else
            ProductInfo.BaseInfo.Chassis = 99
        End If

        '调节支架
        If ComboBox_Bracket.Enabled = True Then
            If ComboBox_Bracket.SelectedIndex < 0 Then
                InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0637", "")
                TabControl_Product.SelectTab(TabPage_Structure)
                ComboBox_Bracket.DroppedDown = True
                ComboBox_Bracket.Focus()
                Return False
            End If
            ProductInfo.BaseInfo.Bracket = CInt(Split(ComboBox_Bracket.SelectedItem.ToString, ":")(0))
        Else
            ProductInfo.BaseInfo.Bracket = 99
        End If

        '遮板
        If ComboBox_Panel.Enabled = True Then
            If ComboBox_Panel.SelectedIndex < 0 Then
                InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0638", "")
                TabControl_Product.SelectTab(TabPage_Structure)
                ComboBox_Panel.DroppedDown = True
                ComboBox_Panel.Focus()
                Return False
            End If
            ProductInfo.BaseInfo.Panel = CInt(Split(ComboBox_Panel.SelectedItem.ToString, ":")(0))
        Else
            ProductInfo.BaseInfo.Panel = 99
        End If

        '图片ID
        If TextBox_PhotoID.Text = "" Then
            ' The user is sent to the import button on the photo tab, not to a text box. The ID
            ' text is checked only for empty before CInt.
            InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0639", "")
            TabControl_Product.SelectTab(TabPage_Photo)
            Button_ImportPhoto.Focus()
            Return False
        Else
            ProductInfo.BaseInfo.PhotoID = CInt(TextBox_PhotoID.Text)
        End If

        '图纸ID
        If TextBox_DrawingID.Text = "" Then
            ' The drawing ID is checked like the photo ID, only for empty text before CInt, and
            ' the user is sent to the drawing import button.
            InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0640", "")
            TabControl_Product.SelectTab(TabPage_Drawing)
            Button_ImportDrawing.Focus()
            Return False
        Else
            ProductInfo.BaseInfo.DrawingID = CInt(TextBox_DrawingID.Text)
        End If

        '接线图ID(中文)
        If TextBox_WiringIDCH.Text = "" Then
            ' The Chinese wiring ID is checked before the English one, so when both are empty this
            ' check is the one that reports.
            InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0641", "")
            TabControl_Product.SelectTab(TabPage_Wiring)
            Button_ImportWiring.Focus()
            Return False
        Else
            ProductInfo.BaseInfo.WiringID = CInt(TextBox_WiringIDCH.Text)
        End If
        '接线图ID
        If TextBox_WiringIDEN.Text = "" Then
            ' This shares message 0641 with the Chinese wiring ID, so the message does not tell
            ' the two apart.
            InfoStr = Class_LanguageString.LangConv("Dialog_ProductEdit", "0641", "")
            TabControl_Product.SelectTab(TabPage_Wiring)
            Button_ImportWiring.Focus()
            Return False
        Else
            ' WiringID_EN is set only after every earlier check has passed, because each failure
            ' above has already returned.
            ProductInfo.BaseInfo.WiringID_EN = CInt(TextBox_WiringIDEN.Text)
        End If

        '原理图ID
        ProductInfo.BaseInfo.SchematicID = CInt(TextBox_SchematicID.Text)

        '铭牌
        ProductInfo.BaseInfo.NamePlateID = CInt(TextBox_NamePlateID.Text)

        ' m_NewProductInfo is set only here, after every check has passed. A failed call leaves it
        ' as it was.
        InfoStr = "OK"
        m_NewProductInfo = ProductInfo
        Return True

    End Function

End Class
