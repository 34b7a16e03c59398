' Decodes a fan model name into the fields of a ProductExtendInfo record, choosing one of two
' parsing schemes by the name's prefix: an AC scheme for names starting with YWF(K) or YNF, and an
' EC/DC scheme for names starting with ECF(K) or DCF(K). Both schemes first slice the name into
' fixed-width code fields. They then translate each field through lookup branches into numeric
' codes on ProductInfo.BaseInfo. Defaults are applied before any slicing, so each branch only
' overwrites what the name encodes. Parsing stops at the first unrecognised field and returns a
' negative value, and the record keeps whatever had been written up to that point.
Partial Public Class Form_ProductName_Generate
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns 0 when every field was recognised and -1 with a message in ErrInfo when a field is
    ''' rejected. It returns -25 in one EC/DC case further down, where ErrInfo is not assigned.
    ''' ProductInfo is written in place as parsing proceeds, so on any non-zero return it holds a
    ''' mix of defaults and already decoded fields.
    ''' </summary>
    Public Function SetProductInfoByName(ByVal ProductName As String, ByRef ProductInfo As Class_MZProduct.ProductExtendInfo, ByRef ErrInfo As String) As Integer
        ' Slot 0 of each array holds the prefix. The AC scheme fills slots 0 to 9. The EC/DC
        ' scheme fills slots 0 to 11, where the last two hold the text before and after the dash
        ' that follows the structure code.
        Dim sName_list_AC(9) As String, sName_list_EC(11) As String
        '检查型号名称长度是否符合规定
        If ProductName.Length < 14 Or ProductName.Length > 30 Then
            ErrInfo = "型号名称无法解析"
            Return -1
        End If
        ' Defaults go in first and every assignment below overrides them, so a field that no
        ' branch touches keeps the value SetDefaultFanInfo gave it.
        SetDefaultFanInfo(ProductInfo)
        ProductInfo.BaseInfo.ProductName = ProductName
        ' The ambient temperature range is fixed rather than read from the name, and it applies to
        ' both schemes.
        ProductInfo.BaseInfo.AmbTempMin = -25
        ProductInfo.BaseInfo.AmbTempMax = 50
        ' The change-log entry is written on every call that passes the length check, including
        ' calls that fail later on an unrecognised field.
        ProductInfo.BaseInfo.ChangeLog = Class_Function.MakeChangeLog("Created from Name assist tool.")

        Dim inputStr As String
        Dim MatchLen As Integer, Point As Integer

        '电机类型
        inputStr = ProductName
        ' Left returns the whole string when it is shorter than the count, and Mid returns an
        ' empty string once its start passes the end. Because of this the slicing below does not
        ' throw on short names; missing trailing fields come out empty and are then rejected or
        ' defaulted by the lookups.
        If Microsoft.VisualBasic.Left(ProductName, 6) = "YWF(K)" Or Microsoft.VisualBasic.Left(ProductName, 3) = "YNF" Then
            ' The AC scheme clears these codes before decoding, so only the ones the name sets end
            ' up non-zero; BladeType, for one, stays 0 unless the fan type is Z or H.
            ProductInfo.BaseInfo.Motortype = "AC"     '风机类型
            ProductInfo.BaseInfo.BladeType = 0        '风叶类型
            ProductInfo.BaseInfo.BladesCount = 0      '风叶数量/进风形式
            ProductInfo.BaseInfo.Wheeltype = 0        '风轮类型
            ProductInfo.BaseInfo.InletType = 0        '进风形式
            ProductInfo.BaseInfo.MaskType = 0         '网罩类型
            ProductInfo.BaseInfo.ImpellerMaterial = 0 '叶轮材料
            ProductInfo.BaseInfo.Controler = 0        '控制器类型

            ' The AC scheme walks a 1-based cursor Point through the unchanged name, advancing it
            ' by each field's width MatchLen. An extra +1 skips a separator character wherever the
            ' layout has one.
            Point = 1
            If Microsoft.VisualBasic.Left(ProductName, 6) = "YWF(K)" Then '电机类型
                MatchLen = 6
                ProductInfo.BaseInfo.MotorStruct = 1
            Else
                MatchLen = 3
                ProductInfo.BaseInfo.MotorStruct = 2
            End If
            ' For YWF(K)4A300-ZF06-SD the prefix takes positions 1 to 6, the pole 7, the supply
            ' letter 8 and the size 9 to 11. Position 12 is skipped, Z sits at 13, F at 14 and 06
            ' at 15 to 16. The dash at 17 is skipped, S and D are read at 18 and 19, and the mask
            ' field comes out empty.
            sName_list_AC(0) = Microsoft.VisualBasic.Mid(inputStr, Point, MatchLen)
            Point = Point + MatchLen
            ' A two-character numeric read means a two-digit pole count such as 12. Otherwise a
            ' single digit is accepted, and a non-digit here ends parsing.
            If IsNumeric(Microsoft.VisualBasic.Mid(inputStr, Point, 2)) = True Then '电机极数 '两位数字
                MatchLen = 2
            ElseIf IsNumeric(Microsoft.VisualBasic.Mid(inputStr, Point, 1)) = True Then   '电机极数 '一位数字
                MatchLen = 1
            Else
                ErrInfo = "电机极数无法识别"
                Return -1
            End If
            sName_list_AC(1) = Microsoft.VisualBasic.Mid(inputStr, Point, MatchLen)
            Point = Point + MatchLen
            MatchLen = 1
            sName_list_AC(2) = Microsoft.VisualBasic.Mid(inputStr, Point, MatchLen) '电源类型
            Point = Point + MatchLen
            MatchLen = 3
            sName_list_AC(3) = Microsoft.VisualBasic.Mid(inputStr, Point, MatchLen) '特征尺寸
            ' The +1 steps over the separator after the three-character size field without storing
            ' it.
            Point = Point + MatchLen + 1
            ' A digit at this position marks a three-character numeric fan-type field, which is
            ' later decoded as ProductType 7. A letter such as Z, H or G is read as a single
            ' character.
            If IsNumeric(Microsoft.VisualBasic.Mid(inputStr, Point, 1)) = True Then
                MatchLen = 3
            Else
                MatchLen = 1
            End If
            sName_list_AC(4) = Microsoft.VisualBasic.Mid(inputStr, Point, MatchLen) '风机类型
            Point = Point + MatchLen
            MatchLen = 1
            sName_list_AC(5) = Microsoft.VisualBasic.Mid(inputStr, Point, MatchLen) '附件代码
            Point = Point + MatchLen
            MatchLen = 2
            sName_list_AC(6) = Microsoft.VisualBasic.Mid(inputStr, Point, MatchLen) '风叶数量
            ' When the two blade-count characters are not followed by a dash, the field is re-read
            ' as three characters starting one position later. The cursor then lands directly
            ' after those three, so no separator is skipped in that case.
            If Microsoft.VisualBasic.Mid(inputStr, Point + MatchLen, 1) <> "-" Then     '如果未跟连杠,则叶片数量为三位数
                MatchLen = 3
                sName_list_AC(6) = Microsoft.VisualBasic.Mid(inputStr, Point + 1, MatchLen)
            End If
            Point = Point + MatchLen + 1
            MatchLen = 1
            sName_list_AC(7) = Microsoft.VisualBasic.Mid(inputStr, Point, MatchLen) '风向/旋向
            Point = Point + MatchLen
            MatchLen = 1
            sName_list_AC(8) = Microsoft.VisualBasic.Mid(inputStr, Point, MatchLen) '进风形式代码
            Point = Point + MatchLen
            MatchLen = 1
            ' The mask letter is the last AC field, and nothing after it is read.
            sName_list_AC(9) = Microsoft.VisualBasic.Mid(inputStr, Point, MatchLen) '叶网罩类型


            If IsNumeric(sName_list_AC(1)) = True Then
                ProductInfo.BaseInfo.Pole = CInt(sName_list_AC(1))     '电机极数
            Else
                ErrInfo = "电机极数不是数字"
                Return -1
            End If
            ' Twelve supply letters map to Phase codes 1 to 12 in the order listed. Any other
            ' letter ends parsing, and so does an empty field from a name that is too short.
            Select Case sName_list_AC(2)
                Case "A"
                    ProductInfo.BaseInfo.Phase = 1
                Case "B"
                    ProductInfo.BaseInfo.Phase = 2
                Case "U"
                    ProductInfo.BaseInfo.Phase = 3
                Case "E"
                    ProductInfo.BaseInfo.Phase = 4
                Case "C"
                    ProductInfo.BaseInfo.Phase = 5
                Case "D"
                    ProductInfo.BaseInfo.Phase = 6
                Case "K"
                    ProductInfo.BaseInfo.Phase = 7
                Case "M"
                    ProductInfo.BaseInfo.Phase = 8
                Case "R"
                    ProductInfo.BaseInfo.Phase = 9
                Case "J"
                    ProductInfo.BaseInfo.Phase = 10
                Case "T"
                    ProductInfo.BaseInfo.Phase = 11
                Case "G"
                    ProductInfo.BaseInfo.Phase = 12
                Case Else
                    ErrInfo = "电源类型无法识别"
                    Return -1
            End Select     '电源类型
            ' Only the three size characters are converted, so a size field of 300 becomes
            ' ProductSize 300.
            If IsNumeric(sName_list_AC(3)) = True Then
                ProductInfo.BaseInfo.ProductSize = CInt(sName_list_AC(3))  '特征尺寸
            Else
                ErrInfo = "特征尺寸无法识别"
                Return -1
            End If

            ' Z and H take the axial-style structure settings with BladeType 1, and G takes the
            ' duct settings. A numeric field falls to the Case Else path, and any other value is
            ' rejected.
            Select Case sName_list_AC(4)       '风机类型
                Case "Z", "H"
                    If sName_list_AC(4) = "Z" Then
                        ProductInfo.BaseInfo.ProductType = 8
                    Else
                        ProductInfo.BaseInfo.ProductType = 9
                    End If
                    ProductInfo.BaseInfo.SquarePlate = 0
                    ProductInfo.BaseInfo.RoundNozzle = 0
                    ' Z and H put 99 into the five fields that G sets to 0 or 1. G in turn puts 99
                    ' into SquarePlate and RoundNozzle, which Z and H set to 0 or 1.
                    ProductInfo.BaseInfo.Volute = 99
                    ProductInfo.BaseInfo.AirCollector = 99
                    ProductInfo.BaseInfo.Chassis = 99
                    ProductInfo.BaseInfo.Bracket = 99
                    ProductInfo.BaseInfo.Panel = 99
                    ProductInfo.BaseInfo.BladeType = 1
                    '===========================================
                    Select Case sName_list_AC(5)
                        Case "T"
                            ProductInfo.BaseInfo.RoundNozzle = 1               '是否有圆网栅点
                        Case "F"
                            ProductInfo.BaseInfo.SquarePlate = 1               '是否有方形面板
                        Case "X"
                            ProductInfo.BaseInfo.SquarePlate = 0               '是否有方形面板
                            ProductInfo.BaseInfo.RoundNozzle = 0
                        Case Else
                            ErrInfo = "轴流风机附件代码无法识别"
                            Return -1
                    End Select
                    Select Case sName_list_AC(9)
                        Case ""
                            ProductInfo.BaseInfo.MaskType = 0  '网罩类型
                        Case "A"
                            ProductInfo.BaseInfo.MaskType = 7  '网罩类型-风筒护罩
                        Case "B"
                            ProductInfo.BaseInfo.MaskType = 3  '网罩类型-进口保护筛网
                        Case "C"
                            ProductInfo.BaseInfo.MaskType = 9  '网罩类型-进口有铰链旋转防虫筛网
                        Case "D"
                            ProductInfo.BaseInfo.MaskType = 1  '网罩类型-进出口活动防护筛网
                        Case "E"
                            ProductInfo.BaseInfo.MaskType = 4  '网罩类型-进出口防护筛罩
                        Case "F"
                            ProductInfo.BaseInfo.MaskType = 2  '网罩类型-进出口防护筛网
                        Case "G"
                            ProductInfo.BaseInfo.MaskType = 8  '网罩类型-进出口有铰链旋转防虫筛网
                        Case "H"
                            ProductInfo.BaseInfo.MaskType = 5  '网罩类型-有转轴防护铁网
                        Case "I"
                            ProductInfo.BaseInfo.MaskType = 6  '网罩类型-旋转护罩
                        Case Else
                            ErrInfo = "轴流风机网罩类型代码无法识别"
                            Return -1
                    End Select
                ' For G the accessory position holds the wheel type instead: Q gives Wheeltype 1
                ' and H gives Wheeltype 2.
                Case "G"  '管道风机（Q=轴流 H=离心 W=蜗壳）
                    ProductInfo.BaseInfo.SquarePlate = 99
                    ProductInfo.BaseInfo.RoundNozzle = 99
                    ProductInfo.BaseInfo.Volute = 0
                    ProductInfo.BaseInfo.AirCollector = 1
                    ProductInfo.BaseInfo.Chassis = 0
                    ProductInfo.BaseInfo.Bracket = 0
                    ProductInfo.BaseInfo.Panel = 0
                    '风轮类型=====================================
                    Select Case sName_list_AC(5)
                        Case "Q"
                            ProductInfo.BaseInfo.Wheeltype = 1
                        Case "H"
                            ProductInfo.BaseInfo.Wheeltype = 2
                        Case Else
                            ErrInfo = "管道风机风轮类型代码无法识别"
                            Return -1
                    End Select
                    ' With no suffix, ProductType follows the wheel type, with Q giving 4 and H
                    ' giving 2. R and S give 5 with a volute, and W gives 6 with bracket and
                    ' panel. Any other suffix letter is accepted with ProductType 0 rather than
                    ' rejected.
                    If sName_list_AC(9) = "" Then   '如果无后缀，则按风轮类型设定子产品
                        Select Case sName_list_AC(5)
                            Case "Q"
                                ProductInfo.BaseInfo.ProductType = 4
                            Case "H"
                                ProductInfo.BaseInfo.ProductType = 2
                            Case Else
                                ErrInfo = "风机类型无法识别"
                                Return -1
                        End Select
                    ElseIf sName_list_AC(9) = "R" Then '如果有蜗壳斜出风
                        ProductInfo.BaseInfo.ProductType = 5
                        ProductInfo.BaseInfo.Volute = 1
                    ElseIf sName_list_AC(9) = "S" Then '如果有蜗壳顶出风
                        ProductInfo.BaseInfo.ProductType = 5
                        ProductInfo.BaseInfo.Volute = 1
                    ElseIf sName_list_AC(9) = "W" Then '如果有矩形壳体
                        ProductInfo.BaseInfo.ProductType = 6  '子产品名称  矩形管道风机
                        ProductInfo.BaseInfo.Volute = 0  '是否有蜗壳
                        ProductInfo.BaseInfo.AirCollector = 1  '是否有集流器
                        ProductInfo.BaseInfo.Bracket = 1
                        ProductInfo.BaseInfo.Panel = 1
                    Else
                        ProductInfo.BaseInfo.ProductType = 0
                    End If
                Case Else
                    ' A numeric fan-type field, such as 100 read as three characters, gives
                    ' ProductType 7, with the wheel type taken from the following Q or H letter.
                    If IsNumeric(sName_list_AC(4)) = True Then
                        ProductInfo.BaseInfo.ProductType = 7
                        Select Case sName_list_AC(5)               '风轮类型 Q=轴流 H=离心
                            Case "Q"
                                ProductInfo.BaseInfo.Wheeltype = 1  '轴流
                            Case "H"
                                ProductInfo.BaseInfo.Wheeltype = 2  '离心
                            Case Else
                                ErrInfo = "圆形管道风机风轮类型无法识别"
                                Return -1
                        End Select
                    Else
                        ErrInfo = "风机类型无法识别"
                        Return -1
                    End If
            End Select

            ' B and L both give Rotation 0, and S and R both give 1.
            Select Case sName_list_AC(7)                                 '风向/旋向
                Case "B", "L"
                    ProductInfo.BaseInfo.Rotation = 0
                Case "S", "R"
                    ProductInfo.BaseInfo.Rotation = 1
                Case Else
                    ErrInfo = "风向/旋向无法识别"
                    Return -1
            End Select

            ' The field before the mask letter is overloaded: a digit is taken as the blade count
            ' and a letter as the inlet form (D 1, S 2, M 3). In the YWF(K)4A300-ZF06-SD example,
            ' D gives InletType 1 and BladesCount keeps its cleared 0.
            If IsNumeric(sName_list_AC(8)) = True Then
                ProductInfo.BaseInfo.BladesCount = CInt(sName_list_AC(8))  '叶片数量
            Else
                Select Case sName_list_AC(8)                '进风形式
                    Case "D"
                        ProductInfo.BaseInfo.InletType = 1  '单吸
                    Case "S"
                        ProductInfo.BaseInfo.InletType = 2  '双吸
                    Case "M"
                        ProductInfo.BaseInfo.InletType = 3  '内混流
                    Case Else
                        ErrInfo = "风叶数量/进风形式代码无法识别"
                        Return -1
                End Select
            End If
        ElseIf Microsoft.VisualBasic.Left(ProductName, 6) = "ECF(K)" Or Microsoft.VisualBasic.Left(ProductName, 6) = "DCF(K)" Then
            ' ErP and the supply frequency are fixed for every EC/DC name.
            ProductInfo.BaseInfo.ErP = "2015"
            ProductInfo.BaseInfo.BladesCount = 0      '风叶数量/进风形式
            ProductInfo.BaseInfo.Wheeltype = 0        '风轮类型
            ProductInfo.BaseInfo.InletType = 0        '进风形式
            ProductInfo.BaseInfo.MaskType = 0         '网罩类型
            ProductInfo.BaseInfo.ImpellerMaterial = 0 '叶轮材料
            ProductInfo.BaseInfo.Controler = 0        '控制器类型
            ProductInfo.BaseInfo.Frequency = "50/60"  '电源频率

            ' The EC/DC scheme keeps no cursor. After each field it cuts the consumed characters
            ' off the front of inputStr, so every read starts at position 1.
            inputStr = ProductName
            '电机类型
            MatchLen = 6
            ' For ECF(K)12E250-XZB5BA-N the slices are ECF(K), 12, E and 250, then X, Z, B, 5, B
            ' and A, and the remainder -N splits into an empty field 10 and N in field 11.
            ' Decoding gives Pole 12, Phase 13, ProductSize 250, ProductType 8, BladeType 1,
            ' BladesCount 5, Rotation 0, Controler 1, MaskType 0 and MotorStruct 2.
            sName_list_EC(0) = Microsoft.VisualBasic.Mid(inputStr, 1, MatchLen)
            inputStr = Microsoft.VisualBasic.Mid(inputStr, MatchLen + 1)
            '电机极数
            If IsNumeric(Microsoft.VisualBasic.Mid(inputStr, 1, 2)) = True Then
                MatchLen = 2
            Else
                MatchLen = 1
            End If
            sName_list_EC(1) = Microsoft.VisualBasic.Mid(inputStr, 1, MatchLen)
            inputStr = Microsoft.VisualBasic.Mid(inputStr, MatchLen + 1)

            MatchLen = 1
            sName_list_EC(2) = Microsoft.VisualBasic.Mid(inputStr, 1, MatchLen)   '电源类型
            inputStr = Microsoft.VisualBasic.Mid(inputStr, MatchLen + 1)
            MatchLen = 3
            ' A T in the fourth position widens the size field to seven characters, and only its
            ' first three characters later become ProductSize.
            If Microsoft.VisualBasic.Mid(inputStr, 4, 1) = "T" Then MatchLen = 7 '检查下面是否有T标记出来了，有的话延长匹配长度
            sName_list_EC(3) = Microsoft.VisualBasic.Mid(inputStr, 1, MatchLen)   '特征尺寸
            ' MatchLen + 2 drops the size field and the separator that follows it.
            inputStr = Microsoft.VisualBasic.Mid(inputStr, MatchLen + 2)

            MatchLen = 1
            sName_list_EC(4) = Microsoft.VisualBasic.Mid(inputStr, 1, MatchLen)
            inputStr = Microsoft.VisualBasic.Mid(inputStr, MatchLen + 1)
            MatchLen = 1
            sName_list_EC(5) = Microsoft.VisualBasic.Mid(inputStr, 1, MatchLen)   '风机类型代码
            inputStr = Microsoft.VisualBasic.Mid(inputStr, MatchLen + 1)

            MatchLen = 1
            sName_list_EC(6) = Microsoft.VisualBasic.Mid(inputStr, 1, MatchLen)   '风叶类型代码
            inputStr = Microsoft.VisualBasic.Mid(inputStr, MatchLen + 1)
            MatchLen = 1
            sName_list_EC(7) = Microsoft.VisualBasic.Mid(inputStr, 1, MatchLen)   '风叶数量/进风形式
            inputStr = Microsoft.VisualBasic.Mid(inputStr, MatchLen + 1)
            MatchLen = 1
            sName_list_EC(8) = Microsoft.VisualBasic.Mid(inputStr, 1, MatchLen)   '风向/旋向
            inputStr = Microsoft.VisualBasic.Mid(inputStr, MatchLen + 1)
            MatchLen = 1
            sName_list_EC(9) = Microsoft.VisualBasic.Mid(inputStr, 1, MatchLen)   '结构特征代码
            inputStr = Microsoft.VisualBasic.Mid(inputStr, MatchLen + 1)

            ' Whatever follows the structure code is split at its first dash. Without a dash, the
            ' whole remainder becomes field 10 and field 11 stays empty, so MotorStruct ends up 1.
            If InStr(inputStr, "-") > 0 Then '如果有横线，则分为两段
                ' When the dash comes first, as in -N, the length passed to Mid is 0 and field 10
                ' is empty.
                sName_list_EC(10) = Microsoft.VisualBasic.Mid(inputStr, 1, InStr(inputStr, "-") - 1)
                inputStr = Microsoft.VisualBasic.Mid(inputStr, InStr(inputStr, "-") + 1)
                sName_list_EC(11) = inputStr
            Else
                sName_list_EC(10) = inputStr
                sName_list_EC(11) = ""
            End If

            ' Motortype is the first two prefix characters, either EC or DC.
            ProductInfo.BaseInfo.Motortype = Microsoft.VisualBasic.Mid(sName_list_EC(0), 1, 2)  '风机类型
            If IsNumeric(sName_list_EC(1)) = True Then
                ProductInfo.BaseInfo.Pole = CInt(sName_list_EC(1))     '电机极数
            Else
                ErrInfo = "电机极数无法识别"
                Return -1
            End If

            ' EC names accept only E and D, giving Phase 13 and 14. DC names map A to F onto Phase
            ' 20 down to 15, so each later letter gives a lower code.
            If Microsoft.VisualBasic.Left(ProductName, 6) = "ECF(K)" Then
                Select Case sName_list_EC(2)
                    Case "E"
                        ProductInfo.BaseInfo.Phase = 13
                    Case "D"
                        ProductInfo.BaseInfo.Phase = 14
                    Case Else
                        ErrInfo = "EC电源类型无法识别"
                        Return -1
                End Select     '电源类型
            ElseIf Microsoft.VisualBasic.Left(ProductName, 6) = "DCF(K)" Then
                Select Case sName_list_EC(2)
                    Case "A"
                        ProductInfo.BaseInfo.Phase = 20
                    Case "B"
                        ProductInfo.BaseInfo.Phase = 19
                    Case "C"
                        ProductInfo.BaseInfo.Phase = 18
                    Case "D"
                        ProductInfo.BaseInfo.Phase = 17
                    Case "E"
                        ProductInfo.BaseInfo.Phase = 16
                    Case "F"
                        ProductInfo.BaseInfo.Phase = 15
                    Case Else
                        ErrInfo = "DC电源类型无法识别"
                        Return -1
                End Select     '电源类型
            End If

            ' Only the leading three characters are checked and converted, so a seven-character T
            ' size field still yields its three-digit size.
            If IsNumeric(Microsoft.VisualBasic.Left(sName_list_EC(3), 3)) = True Then
                ProductInfo.BaseInfo.ProductSize = CInt(Microsoft.VisualBasic.Left(sName_list_EC(3), 3))  '特征尺寸
            Else
                ErrInfo = "特征尺寸无法识别"
                Return -1
            End If
            ' The fan-type letter combines type and accessory: Z, F and T give ProductType 8, and
            ' H, J and K give 9. T and K add RoundNozzle, F and J add SquarePlate, and Z and H add
            ' neither.
            If sName_list_EC(5) = "Z" Or sName_list_EC(5) = "F" Or sName_list_EC(5) = "T" Or sName_list_EC(5) = "H" Or sName_list_EC(5) = "J" Or sName_list_EC(5) = "K" Then       '风机类型
                '轴流
                If sName_list_EC(5) = "Z" Or sName_list_EC(5) = "F" Or sName_list_EC(5) = "T" Then
                    ProductInfo.BaseInfo.ProductType = 8
                Else
                    ProductInfo.BaseInfo.ProductType = 9
                End If
                ProductInfo.BaseInfo.SquarePlate = 0
                ProductInfo.BaseInfo.RoundNozzle = 0
                ProductInfo.BaseInfo.Volute = 99
                ProductInfo.BaseInfo.AirCollector = 99
                ProductInfo.BaseInfo.Chassis = 99
                ProductInfo.BaseInfo.Bracket = 99
                ProductInfo.BaseInfo.Panel = 99
                ' The blade-type lookup just below replaces this value whenever parsing continues,
                ' since every letter not listed there returns.
                ProductInfo.BaseInfo.BladeType = 1
                If sName_list_EC(5) = "T" Or sName_list_EC(5) = "K" Then
                    ProductInfo.BaseInfo.RoundNozzle = 1               '是否有圆网栅点
                ElseIf sName_list_EC(5) = "F" Or sName_list_EC(5) = "J" Then
                    ProductInfo.BaseInfo.SquarePlate = 1               '是否有方形面板
                End If
                ' The six blade-type letters A to F map to BladeType 5, 1, 3, 4, 8 and 0
                ' respectively.
                Select Case sName_list_EC(6)                           '风叶类型
                    Case "A"
                        ProductInfo.BaseInfo.BladeType = 5
                    Case "B"
                        ProductInfo.BaseInfo.BladeType = 1
                    Case "C"
                        ProductInfo.BaseInfo.BladeType = 3
                    Case "D"
                        ProductInfo.BaseInfo.BladeType = 4
                    Case "E"
                        ProductInfo.BaseInfo.BladeType = 8
                    Case "F"
                        ProductInfo.BaseInfo.BladeType = 0
                    Case Else
                        ErrInfo = "风叶类型无法识别"
                        Return -1
                End Select
                ' A letter or an empty field is rejected before CInt runs.
                If IsNumeric(sName_list_EC(7)) = True Then
                    ProductInfo.BaseInfo.BladesCount = CInt(sName_list_EC(7))  '叶片数量
                Else
                    ErrInfo = "叶片数量无法识别"
                    Return -1
                End If
                ' Axial EC/DC rotation letters are B for 0 and S for 1, unlike the G and L
                ' branches below, which use A and B.
                Select Case sName_list_EC(8)                           '风向/旋向
                    Case "B"
                        ProductInfo.BaseInfo.Rotation = 0
                    Case "S"
                        ProductInfo.BaseInfo.Rotation = 1
                    Case Else
                        ErrInfo = "风向/旋向无法识别"
                        Return -1
                End Select
                ' Letters A and C to L give controller 1, and M, N and P to X give controller 2.
                ' Each guard keeps its MaskType in both runs, as named in the guard list; the
                ' second run puts W (MaskType 10) after V. B and O are not accepted.
                Select Case sName_list_EC(9)                           '控制器/网罩类型
                    Case "A"
                        ProductInfo.BaseInfo.Controler = 1
                        ProductInfo.BaseInfo.MaskType = 0
                    Case "C"
                        ProductInfo.BaseInfo.Controler = 1
                        ProductInfo.BaseInfo.MaskType = 7
                    Case "D"
                        ProductInfo.BaseInfo.Controler = 1
                        ProductInfo.BaseInfo.MaskType = 3
                    Case "E"
                        ProductInfo.BaseInfo.Controler = 1
                        ProductInfo.BaseInfo.MaskType = 9
                    Case "F"
                        ProductInfo.BaseInfo.Controler = 1
                        ProductInfo.BaseInfo.MaskType = 4
                    Case "G"
                        ProductInfo.BaseInfo.Controler = 1
                        ProductInfo.BaseInfo.MaskType = 2
                    Case "H"
                        ProductInfo.BaseInfo.Controler = 1
                        ProductInfo.BaseInfo.MaskType = 10
                    Case "I"
                        ProductInfo.BaseInfo.Controler = 1
                        ProductInfo.BaseInfo.MaskType = 8
                    Case "J"
                        ProductInfo.BaseInfo.Controler = 1
                        ProductInfo.BaseInfo.MaskType = 5
                    Case "K"
                        ProductInfo.BaseInfo.Controler = 1
                        ProductInfo.BaseInfo.MaskType = 1
                    Case "L"
                        ProductInfo.BaseInfo.Controler = 1
                        ProductInfo.BaseInfo.MaskType = 6
                    Case "M"
                        ProductInfo.BaseInfo.Controler = 2
                        ProductInfo.BaseInfo.MaskType = 0
                    Case "N"
                        ProductInfo.BaseInfo.Controler = 2
                        ProductInfo.BaseInfo.MaskType = 7
                    Case "P"
                        ProductInfo.BaseInfo.Controler = 2
                        ProductInfo.BaseInfo.MaskType = 3
                    Case "Q"
                        ProductInfo.BaseInfo.Controler = 2
                        ProductInfo.BaseInfo.MaskType = 9
                    Case "R"
                        ProductInfo.BaseInfo.Controler = 2
                        ProductInfo.BaseInfo.MaskType = 4
                    Case "S"
                        ProductInfo.BaseInfo.Controler = 2
                        ProductInfo.BaseInfo.MaskType = 2
                    Case "T"
                        ProductInfo.BaseInfo.Controler = 2
                        ProductInfo.BaseInfo.MaskType = 8
                    Case "U"
                        ProductInfo.BaseInfo.Controler = 2
                        ProductInfo.BaseInfo.MaskType = 5
                    Case "V"
                        ProductInfo.BaseInfo.Controler = 2
                        ProductInfo.BaseInfo.MaskType = 1
                    Case "W"
                        ProductInfo.BaseInfo.Controler = 2
                        ProductInfo.BaseInfo.MaskType = 10
                    Case "X"
                        ProductInfo.BaseInfo.Controler = 2
                        ProductInfo.BaseInfo.MaskType = 6
                    Case Else
                        ErrInfo = "结构特征无法识别"
                        Return -1
                End Select
            Else

                ' G takes the duct-style structure settings, and the blade-type position then
                ' selects the housing. Y gives ProductType 7 with wheel type 2, and W gives
                ' ProductType 5 with a volute and wheel type 1.
                If sName_list_EC(5) = "G" Then
                    ProductInfo.BaseInfo.SquarePlate = 99
                    ProductInfo.BaseInfo.RoundNozzle = 99
                    ProductInfo.BaseInfo.Volute = 0
                    ProductInfo.BaseInfo.AirCollector = 1
                    ProductInfo.BaseInfo.Chassis = 0
                    ProductInfo.BaseInfo.Bracket = 0
                    ProductInfo.BaseInfo.Panel = 0
                    '管道
                    If sName_list_EC(6) = "Y" Then
                        ProductInfo.BaseInfo.ProductType = 7
                        ProductInfo.BaseInfo.Wheeltype = 2
                    ElseIf sName_list_EC(6) = "W" Then
                        ProductInfo.BaseInfo.ProductType = 5
                        ProductInfo.BaseInfo.Volute = 1
                        ProductInfo.BaseInfo.Wheeltype = 1
                    Else
                        ErrInfo = "外壳特征无法识别"
                        Return -1
                    End If
                    ' Here the blade-count position holds an inlet letter instead: D, S or M give
                    ' InletType 1, 2 or 3.
                    If sName_list_EC(7) = "D" Then '进风形式
                        ProductInfo.BaseInfo.InletType = 1
                    ElseIf sName_list_EC(7) = "S" Then
                        ProductInfo.BaseInfo.InletType = 2
                    ElseIf sName_list_EC(7) = "M" Then
                        ProductInfo.BaseInfo.InletType = 3
                    Else
                        ErrInfo = "进风形式无法识别"
                        Return -1
                    End If
                    If sName_list_EC(8) = "A" Then '风向/旋向
                        ProductInfo.BaseInfo.Rotation = 0
                    ElseIf sName_list_EC(8) = "B" Then
                        ProductInfo.BaseInfo.Rotation = 1
                    Else
                        ErrInfo = "风向/旋向无法识别"
                        Return -1
                    End If
                    ' Every accepted structure letter sets Controler to 1 or 2 and AirCollector to
                    ' 1. T and Z also add a volute and a chassis.
                    If sName_list_EC(9) = "C" Then '结构
                        ProductInfo.BaseInfo.Controler = 2
                        ProductInfo.BaseInfo.AirCollector = 1
                    ElseIf sName_list_EC(9) = "D" Then
                        ProductInfo.BaseInfo.Controler = 2
                        ProductInfo.BaseInfo.AirCollector = 1
                    ElseIf sName_list_EC(9) = "F" Then
                        ProductInfo.BaseInfo.Controler = 1
                        ProductInfo.BaseInfo.AirCollector = 1
                    ElseIf sName_list_EC(9) = "T" Then
                        ProductInfo.BaseInfo.Controler = 2
                        ProductInfo.BaseInfo.AirCollector = 1
                        ProductInfo.BaseInfo.Volute = 1
                        ProductInfo.BaseInfo.Chassis = 1
                    ElseIf sName_list_EC(9) = "V" Then
                        ProductInfo.BaseInfo.Controler = 2
                        ProductInfo.BaseInfo.AirCollector = 1
                    ElseIf sName_list_EC(9) = "W" Then
                        ProductInfo.BaseInfo.Controler = 1
                        ProductInfo.BaseInfo.AirCollector = 1
                    ElseIf sName_list_EC(9) = "Y" Then
                        ProductInfo.BaseInfo.Controler = 1
                        ProductInfo.BaseInfo.AirCollector = 1
                    ElseIf sName_list_EC(9) = "Z" Then
                        ProductInfo.BaseInfo.Controler = 1
                        ProductInfo.BaseInfo.AirCollector = 1
                        ProductInfo.BaseInfo.Volute = 1
                        ProductInfo.BaseInfo.Chassis = 1
                    Else
                        ErrInfo = "附件特征无法识别"
                        Return -1
                    End If
                ElseIf sName_list_EC(5) = "L" Then
                    If sName_list_EC(6) = "Q" Then
                        ProductInfo.BaseInfo.ProductType = 4
                        ProductInfo.BaseInfo.Wheeltype = 1
                        ' The Q structure letters come in pairs that share settings: B/E, V/C, J/F
                        ' and Y/H cover the four combinations of Controler 2 or 1 with
                        ' AirCollector 0 or 1.
                        Select Case sName_list_EC(9)
                            Case "B", "E"
                                ProductInfo.BaseInfo.Controler = 2
                                ProductInfo.BaseInfo.AirCollector = 0
                            Case "V", "C"
                                ProductInfo.BaseInfo.Controler = 2
                                ProductInfo.BaseInfo.AirCollector = 1
                            Case "J", "F"
                                ProductInfo.BaseInfo.Controler = 1
                                ProductInfo.BaseInfo.AirCollector = 1
                            Case "Y", "H"
                                ProductInfo.BaseInfo.Controler = 1
                                ProductInfo.BaseInfo.AirCollector = 0
                            Case Else
                                ErrInfo = "前倾风机结构特征无法识别"
                                Return -1
                        End Select
                    ElseIf sName_list_EC(6) = "H" Then
                        ProductInfo.BaseInfo.Wheeltype = 2
                        '子产品比较多，先判断小类型
                        Select Case sName_list_EC(9)
                            Case "B"
                                ProductInfo.BaseInfo.ProductType = 2
                                ProductInfo.BaseInfo.Controler = 2
                                ProductInfo.BaseInfo.AirCollector = 0
                            Case "V"
                                ProductInfo.BaseInfo.ProductType = 2
                                ProductInfo.BaseInfo.Controler = 2
                                ProductInfo.BaseInfo.AirCollector = 1
                            Case "K"
                                ProductInfo.BaseInfo.ProductType = 6
                                ProductInfo.BaseInfo.Controler = 2
                                ProductInfo.BaseInfo.AirCollector = 1
                                ProductInfo.BaseInfo.Bracket = 1
                                ProductInfo.BaseInfo.Panel = 0
                            Case "M"
                                ProductInfo.BaseInfo.ProductType = 6
                                ProductInfo.BaseInfo.Controler = 2
                                ProductInfo.BaseInfo.AirCollector = 1
                                ProductInfo.BaseInfo.Bracket = 1
                                ProductInfo.BaseInfo.Panel = 1
                            Case "N"
                                ProductInfo.BaseInfo.ProductType = 6
                                ProductInfo.BaseInfo.Controler = 2
                                ProductInfo.BaseInfo.AirCollector = 0
                                ProductInfo.BaseInfo.Bracket = 1
                                ProductInfo.BaseInfo.Panel = 0
                            Case "Q"
                                ProductInfo.BaseInfo.ProductType = 6
                                ProductInfo.BaseInfo.Controler = 2
                                ProductInfo.BaseInfo.AirCollector = 0
                                ProductInfo.BaseInfo.Bracket = 1
                                ProductInfo.BaseInfo.Panel = 1
                            Case "J"
                                ProductInfo.BaseInfo.ProductType = 6
                                ProductInfo.BaseInfo.Controler = 1
                                ProductInfo.BaseInfo.AirCollector = 1
                                ProductInfo.BaseInfo.Bracket = 0
                                ProductInfo.BaseInfo.Panel = 0
                            Case "Y"
                                ProductInfo.BaseInfo.ProductType = 6
                                ProductInfo.BaseInfo.Controler = 1
                                ProductInfo.BaseInfo.AirCollector = 0
                                ProductInfo.BaseInfo.Bracket = 0
                                ProductInfo.BaseInfo.Panel = 0
                            Case "L"
                                ProductInfo.BaseInfo.ProductType = 6
                                ProductInfo.BaseInfo.Controler = 1
                                ProductInfo.BaseInfo.AirCollector = 1
                                ProductInfo.BaseInfo.Bracket = 1
                                ProductInfo.BaseInfo.Panel = 1
                            Case "W"
                                ProductInfo.BaseInfo.ProductType = 6
                                ProductInfo.BaseInfo.Controler = 1
                                ProductInfo.BaseInfo.AirCollector = 1
                                ProductInfo.BaseInfo.Bracket = 1
                                ProductInfo.BaseInfo.Panel = 0
                            Case "R"
                                ProductInfo.BaseInfo.ProductType = 6
                                ProductInfo.BaseInfo.Controler = 1
                                ProductInfo.BaseInfo.AirCollector = 0
                                ProductInfo.BaseInfo.Bracket = 1
                                ProductInfo.BaseInfo.Panel = 1
                            Case "T"
                                ProductInfo.BaseInfo.ProductType = 6
                                ProductInfo.BaseInfo.Controler = 1
                                ProductInfo.BaseInfo.AirCollector = 0
                                ProductInfo.BaseInfo.Bracket = 1
                                ProductInfo.BaseInfo.Panel = 0

                            Case Else
                                ErrInfo = "后倾风机结构特征无法识别"
                                Return -1
                        End Select
                    Else
                        ' A wheel letter other than Q or H returns -25 and leaves ErrInfo as the
                        ' caller passed it.
                        Return -25
                    End If
                    ' Both L sub-branches share these inlet and rotation lookups, which use the
                    ' same letters as the G branch.
                    If sName_list_EC(7) = "D" Then '进风形式
                        ProductInfo.BaseInfo.InletType = 1
                    ElseIf sName_list_EC(7) = "S" Then
                        ProductInfo.BaseInfo.InletType = 2
                    ElseIf sName_list_EC(7) = "M" Then
                        ProductInfo.BaseInfo.InletType = 3
                    Else
                        ErrInfo = "进风形式无法识别"
                        Return -1
                    End If
                    If sName_list_EC(8) = "A" Then '风向/旋向
                        ProductInfo.BaseInfo.Rotation = 0
                    ElseIf sName_list_EC(8) = "B" Then
                        ProductInfo.BaseInfo.Rotation = 1
                    Else
                        ErrInfo = "风向/旋向无法识别"
                        Return -1
                    End If
                Else
                    ErrInfo = "风机类型代码无法识别"
                    Return -1
                End If
            End If

            '电机结构
            If InStr(sName_list_EC(11), "N") > 0 Then
                ProductInfo.BaseInfo.MotorStruct = 2
            Else
                ProductInfo.BaseInfo.MotorStruct = 1
            End If

        Else
            ' Any other prefix is rejected here, after the defaults, name, temperature range and
            ' change log have already been written.
            ErrInfo = "电机类型代码无法识别"
            Return -1
        End If

        ' Reaching this line means every field of the chosen scheme was decoded without a
        ' rejection.
        Return 0
    End Function
End Class
