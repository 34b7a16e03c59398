' Sets up the fan model-number generator form: keystroke filters for the size and design-code
' boxes, Chinese captions, the starting contents of the AC and EC/DC combo boxes, default product
' values, and the AC fan-type cascade. On Load the AC tab is reset first, then the EC/DC tab, then
' the shared controls. The dependent AC combo boxes start disabled and empty and are filled only
' when ComboBox_ProductType_SelectedIndexChanged matches the selected type text. That handler
' relies on the exact strings added in ControlInit_AC, so the two must be edited together.
' SetDefaultFanInfo fills a caller-owned product record in place.
Partial Public Class Form_ProductName_Generate
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Accepts only digits plus Backspace and Delete (ChrW(127)) in the two size boxes; setting
    ''' e.Handled to True discards any other keystroke before it reaches the text box. Char.IsDigit
    ''' also accepts decimal digits from other scripts, not only 0 to 9.
    ''' </summary>
    Private Sub TextBox_InputLimit_Integer(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_Size.KeyPress, TextBox_OutletSize.KeyPress
        If Char.IsDigit(e.KeyChar) Or e.KeyChar = ControlChars.Back Or e.KeyChar = ChrW(127) Then '数字、退格、删除键 可输入
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same filter for the AC and EC design-code boxes, widened to letters and digits;
    ''' Char.IsLetterOrDigit is Unicode-aware, so non-Latin letters such as Chinese characters also
    ''' pass.
    ''' </summary>
    Private Sub TextBox_InputLimit_Integer_Alphabet(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_DesignCode_AC.KeyPress, TextBox_DesignCode_EC.KeyPress
        If Char.IsLetterOrDigit(e.KeyChar) Or e.KeyChar = ControlChars.Back Or e.KeyChar = ChrW(127) Then '数字、字母、退格、删除键 可输入
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Letters-only filter for the EC function-extension box; a typed digit is swallowed because
    ''' e.Handled becomes True.
    ''' </summary>
    Private Sub TextBox_InputLimit_Alphabet(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_FuncExt_EC.KeyPress
        If Char.IsLetter(e.KeyChar) Or e.KeyChar = ControlChars.Back Or e.KeyChar = ChrW(127) Then '字母、退格、删除键 可输入
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Assigns the Chinese caption of the labels, buttons, tabs, group boxes and radio buttons.
    ''' ControlInit_AC, ControlInit_EC_DC and the type-change handler overwrite several of these
    ''' label captions, so the text on screen is whichever ran last. For instance,
    ''' Label_Direction_Rotation reads 风向/风轮旋向 here but 风向/风轮特征 after ControlInit_AC.
    ''' </summary>
    Private Sub SetLanStr()
        Me.Text = "风机产品型号辅助生成工具"
        Label_DisignCode_AC.Text = "设计代码"
        CheckBox_Auto_AC.Text = "自动生成(需连接完整产品库)"
        Button_generate.Text = "生成型号"
        Button_AddProduct.Text = "添加至产品库"
        Button_close.Text = "关闭"
        TabPage_AC.Text = "AC风机"
        Label_Poles_AC.Text = "电机极数"
        Label_Supply_AC.Text = "电源类型"
        Label_Size_AC.Text = "风机特征尺寸(mm)"
        Label_FanType_AC.Text = "风机类型"
        Label_OutletSize.Text = "出风口直径"
        Label_Wheel_Attach.Text = "风机附件/风轮类型"
        Label_Direction_Rotation.Text = "风向/风轮旋向"
        Label_Blades_Inlet.Text = "叶片数/进风形式"
        Label_Mask_Housing.Text = "网罩/外壳特征"
        TabPage_EC_DC.Text = "EC/DC风机"
        GroupBox_FanTYpe.Text = "风机类型"
        RadioButton_EC.Text = "EC风机"
        RadioButton_DC.Text = "DC风机"
        Label_Poles_EC.Text = "电机极数"
        Label_Supply_EC.Text = "电源类型"
        Label_Size_EC.Text = "风机特征尺寸(mm)"
        Label_Func_EC.Text = "风机用途"
        Label_FanType_EC.Text = "风机类型"
        Label_Blade_Wheel_Housing.Text = "风叶/风轮/外壳类型"
        Label_Blades_Inlet_EC.Text = "风叶数量/进风形式"
        Label_Direction_Rotation_EC.Text = "风向/风轮旋向"
        GroupBox_Aircollector.Text = "集流器"
        RadioButton_AirCollector_YES.Text = "有"
        RadioButton_AirCollector_NO.Text = "无"
        GroupBox_control.Text = "控制形式"
        RadioButton_Integrated.Text = "一体式"
        RadioButton_Seperate.Text = "分体式"
        Label_Housing_Mask_EC.Text = "网罩/外壳类型"
        Label_OutletSize_EC.Text = "出风口直径"
    End Sub

    ''' <summary>
    ''' Resets both tabs and then the shared controls each time the form loads. Each init routine
    ''' clears its lists before filling them, so running them again does not duplicate entries.
    ''' </summary>
    Private Sub Form_ProductName_Generate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ControlInit_AC()
        ControlInit_EC_DC()
        ControlInit_Other()
    End Sub


    ''' <summary>
    ''' Starts with automatic generation unticked, the hint picture and text hidden, and the
    ''' add-to-library button disabled. The button is shown only when the global g_VerType equals
    ''' "Admin"; for any other value it stays hidden.
    ''' </summary>
    Private Sub ControlInit_Other()
        CheckBox_Auto_AC.Checked = False '自动生成选择框设为false
        PictureBox_Hint.Visible = False
        Label_Hint.Visible = False
        Button_AddProduct.Enabled = False
        If g_VerType = "Admin" Then
            Button_AddProduct.Visible = True
        Else
            Button_AddProduct.Visible = False
        End If
    End Sub

    ''' <summary>
    '''  初始化AC风机
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ControlInit_AC()
        '电机极数
        ComboBox_Poles.Items.Clear()
        ' Pole counts are the even numbers from 2 to 12, stored as strings.
        ComboBox_Poles.Items.AddRange(New Object() {"2", "4", "6", "8", "10", "12"})
        '电源类型
        ComboBox_SupplyType.Enabled = True
        ' Each supply entry has the form "code:description", with a single code letter before the
        ' colon.
        ComboBox_SupplyType.Items.Clear()
        ComboBox_SupplyType.Items.Add("A:单相，100V")
        ComboBox_SupplyType.Items.Add("B:单相，110~127V")
        ComboBox_SupplyType.Items.Add("U:单相，190~208V")
        ComboBox_SupplyType.Items.Add("E:单相，220~240V")
        ComboBox_SupplyType.Items.Add("C:三相，220~240V")
        ComboBox_SupplyType.Items.Add("D:三相，380~440V")
        ComboBox_SupplyType.Items.Add("K:三相，460~500V")
        ComboBox_SupplyType.Items.Add("M:三相，120/208V △/Y")
        ComboBox_SupplyType.Items.Add("R:三相，200/346V △/Y")
        ComboBox_SupplyType.Items.Add("J:三相，240/480V △/Y")
        ComboBox_SupplyType.Items.Add("T:三相，(200~240)/(380~440)V △/Y")
        ComboBox_SupplyType.Items.Add("G:三相，(380~440)/690V △/Y")
        '风叶类型
        ComboBox_ProductType.Items.Clear()
        ' The first three type entries carry a code letter, but 圆形管道风机 has none. The type-change
        ' handler matches these exact strings, so any edit here must be repeated in its Case
        ' labels.
        ComboBox_ProductType.Enabled = True
        ComboBox_ProductType.Items.Add("Z:轴流风机")
        ComboBox_ProductType.Items.Add("H:混流风机")
        ComboBox_ProductType.Items.Add("G:离心风机")
        ComboBox_ProductType.Items.Add("圆形管道风机")

        '出风口直径
        Label_OutletSize.Visible = False
        ' The outlet diameter input stays hidden until the round-duct type is chosen.
        TextBox_OutletSize.Visible = False

        '风机附件/风轮类型
        Label_Wheel_Attach.Text = "风机附件/风轮类型"
        ComboBox_Wheel_Attach.Items.Clear()
        ' The four dependent lists below stay empty and disabled until a fan type is picked,
        ' because their contents and captions differ by type.
        ComboBox_Wheel_Attach.Enabled = False

        '风向/风轮特征
        Label_Direction_Rotation.Text = "风向/风轮特征"
        ComboBox_Direction_Rotation.Enabled = False
        ComboBox_Direction_Rotation.Items.Clear()

        '风叶数量/进风形式
        Label_Blades_Inlet.Text = "风叶数量/进风形式"
        ComboBox_Blades_Inlet.Enabled = False
        ComboBox_Blades_Inlet.Items.Clear()

        '网罩/外壳类型
        Label_Mask_Housing.Text = "网罩/外壳类型"
        ComboBox_Mask_Housing.Enabled = False
        ComboBox_Mask_Housing.Items.Clear()

    End Sub


    ''' <summary>
    ''' 初始化EC/DC风机
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ControlInit_EC_DC()
        ' EC is the default selection on the EC/DC tab.
        RadioButton_EC.Checked = True
        '电机极数
        ComboBox_Poles_EC.Items.Clear()
        ComboBox_Poles_EC.Items.AddRange(New Object() {"2", "4", "6", "8", "10", "12"})
        '电源类型
        ComboBox_Supply_EC.Enabled = True
        ComboBox_Supply_EC.Items.Clear()
        ' Unlike the AC tab, the EC/DC supply list offers only single-phase and three-phase AC,
        ' with no voltage ranges.
        ComboBox_Supply_EC.Items.Add("E:单相交流")
        ComboBox_Supply_EC.Items.Add("D:三相交流")
        '风机用途
        ComboBox_ProductFunc.Items.Clear()
        ComboBox_ProductFunc.Items.Add("P:一般通用型风机")
        ComboBox_ProductFunc.Items.Add("S:隧道风机")
        ComboBox_ProductFunc.Items.Add("G:锅炉风机")
        ComboBox_ProductFunc.Items.Add("H:水平出风式屋顶风机")
        ComboBox_ProductFunc.Items.Add("V:垂直出风式屋顶风机")
        '风机类型
        ComboBox_ProductType_EC.Items.Clear()
        ComboBox_ProductType_EC.Enabled = True
        ComboBox_ProductType_EC.Items.Add("Z:轴流风机")
        ComboBox_ProductType_EC.Items.Add("L:离心风机")
        ComboBox_ProductType_EC.Items.Add("F:带方盘轴流风机")
        ComboBox_ProductType_EC.Items.Add("T:带圆筒轴流风机")
        ComboBox_ProductType_EC.Items.Add("H:混流风机")
        ComboBox_ProductType_EC.Items.Add("J:带方盘混流风机")
        ComboBox_ProductType_EC.Items.Add("K:带圆筒混流风机")
        ' The EC/DC type list is flatter than the AC one. Square-plate and round-cylinder variants
        ' are separate types here (F, T, J, K), whereas on the AC tab they are attachment choices.
        ComboBox_ProductType_EC.Items.Add("G:管道风机(离心风机+外壳)")
        '风叶/风轮/外壳类型
        Label_Blade_Wheel_Housing.Text = "风叶/风轮/外壳类型"
        ComboBox_Blade_Wheel_Housing.Items.Clear()
        ' As on the AC tab, these dependent lists start empty and disabled.
        ComboBox_Blade_Wheel_Housing.Enabled = False
        '风叶数量/进风形式
        Label_Blades_Inlet_EC.Text = "风叶数量/进风形式"
        ComboBox_Blades_Inlet_EC.Enabled = False
        ComboBox_Blades_Inlet_EC.Items.Clear()
        '风向/风轮旋向
        Label_Direction_Rotation_EC.Text = "风向/风轮旋向"
        ComboBox_Direction_Rotation_EC.Enabled = False
        ComboBox_Direction_Rotation_EC.Items.Clear()
        '集流器
        GroupBox_Aircollector.Enabled = False
        '网罩/外壳类型
        Label_Housing_Mask_EC.Text = "网罩/外壳类型"
        ComboBox_Housing_MASK_EC.Enabled = False
        ComboBox_Housing_MASK_EC.Items.Clear()
        '出风口直径
        Label_OutletSize_EC.Visible = False
        ' The outlet diameter on the EC/DC tab is hidden at start, matching the AC tab.
        TextBox_OutletSize_EC.Visible = False
    End Sub

    ''' <summary>
    ''' 设置默认值
    ''' </summary>
    ''' <param name="FanInfo"></param>
    ''' <remarks></remarks>
    Private Sub SetDefaultFanInfo(ByRef FanInfo As Class_MZProduct.ProductExtendInfo)
        ' Passed ByRef so the caller's own variable receives the defaults even if
        ' ProductExtendInfo is a value type. Numeric measurements and IDs start at zero, frequency
        ' is the string "50", the ambient range is -40 to 50, insulation is F, protection is IP54,
        ' duty is S1 and MotorStruct is 1.
        With FanInfo.BaseInfo
            .Voltage = 0
            .Frequency = "50"
            .Power = 0
            .Current = 0
            .AirFlow = 0
            .Speed = 0
            .Capacitor = 0
            .Noise = 0
            .AmbTempMin = -40
            .AmbTempMax = 50
            .Weight = 0
            .Insulation = "F"
            .ProtectionLevel = "IP54"
            .OperationMode = "S1"
            .ErP = "N/A"
            .Wheeltype = 0
            .InletType = 0
            .BladeType = 0
            .BladesCount = 0
            .MaskType = 0
            .SquarePlate = 0
            .RoundNozzle = 0
            .Rotation = 0
            .Volute = 0
            .AirCollector = 0
            .Chassis = 0
            .Bracket = 0
            .Panel = 0
            .Controler = 0
            .ImpellerMaterial = 0
            .Price = 0
            .Memo = ""
            .PhotoID = 0
            .WiringID = 0
            .DrawingID = 0
            .SchematicID = 0
            .NamePlateID = 0
            .FanHeight = 0
            .FanWidth = 0
            .FanDeepth = 0
            .MotorName = "-"
            .MotorStruct = 1
        End With
        ' Fields outside BaseInfo: connection defaults to Y, the photo, wiring, drawing, schematic
        ' and nameplate references to empty strings, and the record starts unchecked with an empty
        ' base type.
        FanInfo.Connection = "Y"
        FanInfo.Photo = ""
        FanInfo.Wiring = ""
        FanInfo.Drawing = ""
        FanInfo.Schematic = ""
        FanInfo.NamePlate = ""
        FanInfo.IsChecked = False
        FanInfo.BaseType = ""
    End Sub

    Private Sub Button_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_close.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Rebuilds the four dependent AC lists and their captions from the chosen type. Each branch
    ''' clears a list before refilling it, so earlier choices in those lists are dropped when the
    ''' type changes. Matching uses the item's full display text, and a type with no matching Case
    ''' leaves the dependent controls unchanged. For example, choosing G:离心风机 relabels the first
    ''' list 风轮类型 and offers Q or H wheels, while choosing Z:轴流风机 turns the same combo box into 附件特征
    ''' with F, T or X.
    ''' </summary>
    Private Sub ComboBox_ProductType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_ProductType.SelectedIndexChanged
        Select Case ComboBox_ProductType.SelectedItem.ToString
            Case "Z:轴流风机", "H:混流风机" '轴流 混流风机
                '风叶数量
                Label_Blades_Inlet.Text = "风叶数量"
                ComboBox_Blades_Inlet.Enabled = True
                ComboBox_Blades_Inlet.Items.Clear()
                ' Axial and mixed-flow fans share one branch: the blade count runs from 2 to 9,
                ' and the blades/inlet combo box becomes a blade-count list.
                ComboBox_Blades_Inlet.Items.AddRange(New Object() {"2", "3", "4", "5", "6", "7", "8", "9"})
                '风机附件特征
                Label_Wheel_Attach.Text = "附件特征"
                ComboBox_Wheel_Attach.Enabled = True
                ComboBox_Wheel_Attach.Items.Clear()
                ComboBox_Wheel_Attach.Items.Add("F:带方盘")
                ComboBox_Wheel_Attach.Items.Add("T:带圆筒")
                ComboBox_Wheel_Attach.Items.Add("X:网罩或者其他形式附件")
                '风向特征
                Label_Direction_Rotation.Text = "风向特征"
                ComboBox_Direction_Rotation.Enabled = True
                ComboBox_Direction_Rotation.Items.Clear()
                ComboBox_Direction_Rotation.Items.AddRange(New Object() {"B:吹风", "S:吸风"})
                '网罩及附件类型
                Label_Mask_Housing.Text = "网罩及附件类型"
                ComboBox_Mask_Housing.Enabled = True
                ComboBox_Mask_Housing.Items.Clear()
                ComboBox_Mask_Housing.Items.Add("A:高凹网罩")
                ComboBox_Mask_Housing.Items.Add("B:低凹网罩")
                ComboBox_Mask_Housing.Items.Add("C:平凹网罩")
                ComboBox_Mask_Housing.Items.Add("D:纯平网罩")
                ComboBox_Mask_Housing.Items.Add("E:低凹加大网罩")
                ComboBox_Mask_Housing.Items.Add("F:纯平宽间隙网罩")
                ComboBox_Mask_Housing.Items.Add("G:高平网罩")
                ComboBox_Mask_Housing.Items.Add("H:低平网罩")
                ComboBox_Mask_Housing.Items.Add("I:反装网罩")
                ComboBox_Mask_Housing.Items.Add(":无网罩")
                ComboBox_Mask_Housing.Items.Add("X:水平出风屋顶风机外壳")
                ComboBox_Mask_Housing.Items.Add("Y:垂直出风屋顶风机外壳")

                ' Hides the outlet diameter again in case a round-duct type was chosen earlier.
                Label_OutletSize.Visible = False
                TextBox_OutletSize.Visible = False

            ' Centrifugal fans reuse the same four combo boxes for wheel type, rotation (L
            ' anticlockwise, R clockwise), inlet form and housing.
            Case "G:离心风机" '离心风机
                '风轮类型
                Label_Wheel_Attach.Text = "风轮类型"
                ComboBox_Wheel_Attach.Enabled = True
                ComboBox_Wheel_Attach.Items.Clear()
                ComboBox_Wheel_Attach.Items.AddRange(New Object() {"Q:前倾风轮", "H:后倾风轮"})
                '风轮旋向
                Label_Direction_Rotation.Text = "风轮旋向"
                ComboBox_Direction_Rotation.Enabled = True
                ComboBox_Direction_Rotation.Items.Clear()
                ComboBox_Direction_Rotation.Items.AddRange(New Object() {"L:逆时针", "R:顺时针"})
                '进风形式
                Label_Blades_Inlet.Text = "进风形式"
                ComboBox_Blades_Inlet.Enabled = True
                ComboBox_Blades_Inlet.Items.Clear()
                ComboBox_Blades_Inlet.Items.Add("D:单进风")
                ComboBox_Blades_Inlet.Items.Add("S:双进风")
                ComboBox_Blades_Inlet.Items.Add("M:多进风")
                '外壳特征
                Label_Mask_Housing.Text = "外壳特征"
                ComboBox_Mask_Housing.Enabled = True
                ComboBox_Mask_Housing.Items.Clear()
                ComboBox_Mask_Housing.Items.Add("R:带蜗壳")
                ComboBox_Mask_Housing.Items.Add("S:带支撑脚蜗壳")
                ComboBox_Mask_Housing.Items.Add("U:方形管道")
                ComboBox_Mask_Housing.Items.Add("W:无蜗壳带托架面板")
                ComboBox_Mask_Housing.Items.Add(":无外壳")
                ComboBox_Mask_Housing.Items.Add("X:水平出风屋顶风机外壳")
                ComboBox_Mask_Housing.Items.Add("Y:垂直出风屋顶风机外壳")

                Label_OutletSize.Visible = False
                TextBox_OutletSize.Visible = False
            ' Round duct fans share the centrifugal wheel, rotation and inlet lists but have
            ' exactly one housing option, which is preselected. They are the only AC type that
            ' shows the outlet diameter box, whose caption is changed to state millimetres.
            Case "圆形管道风机"
                '风轮类型
                Label_Wheel_Attach.Text = "风轮类型"
                ComboBox_Wheel_Attach.Enabled = True
                ComboBox_Wheel_Attach.Items.Clear()
                ComboBox_Wheel_Attach.Items.AddRange(New Object() {"Q:前倾风轮", "H:后倾风轮"})
                '风轮旋向
                Label_Direction_Rotation.Text = "风轮旋向"
                ComboBox_Direction_Rotation.Enabled = True
                ComboBox_Direction_Rotation.Items.Clear()
                ComboBox_Direction_Rotation.Items.AddRange(New Object() {"L:逆时针", "R:顺时针"})
                '进风形式
                Label_Blades_Inlet.Text = "进风形式"
                ComboBox_Blades_Inlet.Enabled = True
                ComboBox_Blades_Inlet.Items.Clear()
                ComboBox_Blades_Inlet.Items.Add("D:单进风")
                ComboBox_Blades_Inlet.Items.Add("S:双进风")
                ComboBox_Blades_Inlet.Items.Add("M:多进风")
                '外壳特征
                Label_Mask_Housing.Text = "外壳特征"
                ComboBox_Mask_Housing.Enabled = True
                ComboBox_Mask_Housing.Items.Clear()
                ComboBox_Mask_Housing.Items.Add("T:圆形管道")
                ComboBox_Mask_Housing.SelectedItem = "T:圆形管道"
                Label_OutletSize.Visible = True
                Label_OutletSize.Text = "出风口直径(mm)"
                TextBox_OutletSize.Visible = True
        End Select

        ' StatusClear runs after every selection change, including one that matched no Case.
        StatusClear()
    End Sub

End Class
