Imports System.Text

Partial Public Class Class_MZProduct

#Region "私有变量"
#End Region

#Region "公有方法"
    ''' <summary>
    ''' 写入数据库操作日志表
    ''' </summary>
    ''' <param name="LogContent">日志内容</param>
    ''' <returns>成功标志</returns>
    ''' <remarks></remarks>
    Public Function WriteDBLog(ByVal LogContent As String) As Boolean
        ' Writes one row to DBChangeLog and then trims the table to the newest
        ' MyGlobal.g_MaxDBLogCount rows. The insert runs first, so the new entry counts toward the
        ' limit. A False return can come from either step and does not prove the entry is missing.
        Dim SqlStr As String
        Dim MyString As New System.Text.StringBuilder(4000)
        Dim ErrString As New System.Text.StringBuilder(4000)

        Dim ChangeID As String = "123456789012345"
        Dim LogHost As String = ""

        ' ChangeID is the local time down to milliseconds as 17 fixed-width digits, so sorting it
        ' as text also sorts it by time. The trim step below depends on that order. Two calls
        ' within the same millisecond get the same ID.
        ChangeID = Format(Now, "yyyyMMddHHmmssfff")
        ' The host text is the machine name followed by its IP in parentheses. Single quotes in it
        ' and in LogContent are doubled in the insert so they stay inside the SQL string literals.
        ' m_DBChangeLogField is put into the statement as it is and must be the column list, in
        ' parentheses, for exactly these three values.
        LogHost = Class_Function.GetHostName() + "(" + Class_Function.GetHostIP() + ")"

        '插入操作日志
        SqlStr = "insert into DBChangeLog" + m_DBChangeLogField + " values('" + ChangeID + "','" + Replace(LogHost, "'", "''") + "','" + Replace(LogContent, "'", "''") + "')"

        ' A negative result from EXEC_CMD is taken as failure, and the trim is then skipped.
        If EXEC_CMD(1, SqlStr, MyString, ErrString) < 0 Then
            Return False
        End If

        '保持日志记录的行数不超过最大值
        SqlStr = "delete from DBChangeLog where (select count(ChangeID) from DBChangeLog)>" + CStr(MyGlobal.g_MaxDBLogCount) _
            + " and ChangeID in (select ChangeID from DBChangeLog order by ChangeID desc limit (select count(ChangeID)  from DBChangeLog) offset " _
            + CStr(MyGlobal.g_MaxDBLogCount) + " )  "

        ' The subquery sorts IDs newest first, skips the first g_MaxDBLogCount of them and selects
        ' the rest for deletion. The count guard makes the delete do nothing while the table is
        ' within the limit. For example, with a limit of 1000 and 1003 rows, the three oldest IDs
        ' are removed and 1000 remain. If this step fails, the new entry has already been written,
        ' yet the function still returns False.
        If EXEC_CMD(1, SqlStr, MyString, ErrString) < 0 Then
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' 删除所有未在产品数据表中用到的图片
    ''' </summary>
    ''' <param name="GraphType">图片类型</param>
    ''' <returns>删除的图片数量</returns>
    ''' <remarks></remarks>
    Public Function DelUnusedPic(ByVal GraphType As Integer) As Integer
        ' Removes the rows of one image library that no product refers to. GraphType picks the
        ' library by table: 1 FanPhotoLib, 2 WiringLib, 3 FanDrawingLib, 4 SchematicLib, 5
        ' NamePlateLib. The return value is what EXEC_CMD gives for the select, which is taken as
        ' the number of unused rows, or zero when the delete fails.
        Dim SqlStr1 As String       '筛选未用图片命令行
        Dim SqlStr2 As String       '删除未用图片命令行
        Dim MyString As New System.Text.StringBuilder(4000000)
        Dim ErrString As New System.Text.StringBuilder(4000)
        Dim PicCount As Integer
        Dim DBName As String

        ' These stay empty for a GraphType outside 1 to 5. Then EXEC_CMD receives an empty select,
        ' and nothing is deleted unless that call returns a positive number.
        SqlStr1 = ""
        SqlStr2 = ""

        DBName = ""

        ' In each case the select and the delete share the same condition. The counted rows are
        ' therefore the rows the delete removes, as long as the tables do not change between the
        ' two calls. Under standard SQL, NOT IN matches nothing when its subquery returns a NULL,
        ' so a NULL in a FanInfo reference column leaves that library untouched.
        Select Case GraphType
            Case 1

                SqlStr1 = "select [PhotoID] from FanPhotoLib where [PhotoID] NOT IN(select distinct [PhotoID] from FanInfo)"

                SqlStr2 = "delete from FanPhotoLib where [PhotoID] NOT IN(select distinct [PhotoID] from FanInfo)"

                DBName = "实物图库"

            Case 2
                ' A wiring image counts as used when either WiringID or the English WiringID_EN
                ' column of FanInfo refers to it. It is removed only when neither does.
                SqlStr1 = "select [WiringID] from WiringLib where ([WiringID] NOT IN(select distinct [WiringID] from FanInfo) AND [WiringID] NOT IN(select distinct [WiringID_EN] from FanInfo))"

                SqlStr2 = "delete from WiringLib where ([WiringID] NOT IN(select distinct [WiringID] from FanInfo) AND [WiringID] NOT IN(select distinct [WiringID_EN] from FanInfo))"

                DBName = "接线图库"

            Case 3

                SqlStr1 = "select [DrawingID] from FanDrawingLib where [DrawingID] NOT IN(select distinct [DrawingID] from FanInfo)"

                SqlStr2 = "delete from FanDrawingLib where [DrawingID] NOT IN(select distinct [DrawingID] from FanInfo)"

                DBName = "外形图库"

            Case 4
                SqlStr1 = "select [SchematicID] from SchematicLib where [SchematicID] NOT IN(select distinct [SchematicID] from FanInfo)"

                SqlStr2 = "delete from SchematicLib where [SchematicID] NOT IN(select distinct [SchematicID] from FanInfo)"

                DBName = "接线原理图库"

            Case 5

                ' Name plates are also referenced from ECPackSpec, so an image is kept while
                ' either FanInfo or ECPackSpec still uses it.
                SqlStr1 = "select [NamePlateID] from NamePlateLib where ([NamePlateID] NOT IN(select distinct [NamePlateID] from FanInfo)) AND ([NamePlateID] NOT IN(select distinct [NamePlateID] from ECPackSpec))"

                SqlStr2 = "delete from NamePlateLib where ([NamePlateID] NOT IN(select distinct [NamePlateID] from FanInfo)) AND ([NamePlateID] NOT IN(select distinct [NamePlateID] from ECPackSpec))"

                DBName = "铭牌图库"

        End Select

        '找出未使用图片的数量
        PicCount = EXEC_CMD(GetData, SqlStr1, MyString, ErrString)

        ' Deletion runs only when the select gives a positive number. Zero or a negative result
        ' skips it and is returned unchanged.
        If PicCount > 0 Then
            If EXEC_CMD(1, SqlStr2, MyString, ErrString) < 0 Then
                ' On failure the user sees the error text, and the function returns zero.
                MsgBox("操作失败：" + ErrString.ToString)
                PicCount = 0
            Else
                ' The log entry is written only after a successful delete, and its result is not
                ' checked.
                Call Me.WriteDBLog(DBName + "->成功删除" + CStr(PicCount) + "条未使用图片数据")
            End If
        End If

        Return PicCount

    End Function

#End Region

    ''' <summary>
    ''' 动力电源描述结构
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure PowerSupply
        ''' <summary>
        ''' 类别ID
        ''' </summary>
        ''' <remarks></remarks>
        Dim TypeID As Integer

        ''' <summary>
        ''' 相位
        ''' </summary>
        ''' <remarks></remarks>
        Dim Phase As Integer

        ''' <summary>
        ''' 最小电压
        ''' </summary>
        ''' <remarks></remarks>
        Dim MinVoltage As Integer

        ''' <summary>
        ''' 最大电压
        ''' </summary>
        ''' <remarks></remarks>
        Dim MaxVoltage As Integer

        ''' <summary>
        ''' 110V描述(中文)
        ''' </summary>
        ''' <remarks></remarks>
        Dim Descript_CH As String

        ''' <summary>
        ''' 110V描述(英文)
        ''' </summary>
        ''' <remarks></remarks>
        Dim Descript_EN As String


    End Structure

    ''' <summary>
    ''' 通用描述类
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure TypeDsc
        ''' <summary>
        ''' 类型ID
        ''' </summary>
        ''' <remarks></remarks>
        Dim TypeID As Integer

        ''' <summary>
        ''' 中文描述
        ''' </summary>
        ''' <remarks></remarks>
        Dim Descript_CH As String

        ''' <summary>
        ''' 英文描述
        ''' </summary>
        ''' <remarks></remarks>
        Dim Descript_EN As String

    End Structure


    ''' <summary>
    ''' 产品的扩展信息
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure ProductExtendInfo
        ''' <summary>
        ''' 产品基本信息
        ''' </summary>
        ''' <remarks></remarks>
        Dim BaseInfo As ProductBaseInfo

        ''' <summary>
        ''' 引出线数量
        ''' </summary>
        ''' <remarks></remarks>
        Dim CableExit As Integer

        ''' <summary>
        ''' 相线数量
        ''' </summary>
        ''' <remarks></remarks>
        Dim PhaseCount As Integer

        ''' <summary>
        ''' 是否被选中
        ''' </summary>
        ''' <remarks></remarks>
        Dim IsChecked As Boolean

        ''' <summary>
        ''' 数据库中原委字段(ProductBaseData结构中用实物图片PhotoID，而不是地址)
        ''' </summary>
        ''' <remarks></remarks>
        Dim Photo As String
        ''' <summary>
        ''' Wiring through NamePlate follow the same pattern as Photo. They are text fields here,
        ''' while ProductBaseInfo carries these images as the integer IDs WiringID, WiringID_EN,
        ''' DrawingID, SchematicID and NamePlateID.
        ''' </summary>
        Dim Wiring As String
        Dim Wiring_EN As String
        Dim Drawing As String
        Dim Schematic As String
        Dim NamePlate As String

        ''' <summary>
        ''' 接线方式
        ''' </summary>
        ''' <remarks></remarks>
        Dim Connection As String

        ''' <summary>
        ''' 机种类型名
        ''' </summary>
        ''' <remarks></remarks>
        Dim BaseType As String

        ''' <summary>
        ''' 产品类型名（轴流风扇、离心风机等）
        ''' </summary>
        ''' <remarks></remarks>
        Dim ProductTypeName As String

        ''' <summary>
        ''' 相位名（单相、三相等）
        ''' </summary>
        ''' <remarks></remarks>
        Dim PhaseName As String

        ''' <summary>
        ''' 扇轮类型名称（离心式单双进风等）
        ''' </summary>
        ''' <remarks></remarks>
        Dim WheelTypeName As String

        ''' <summary>
        ''' 叶片类型(前弯、后弯)
        ''' </summary>
        ''' <remarks></remarks>
        Dim BladeTypeName As String

        ''' <summary>
        ''' 进风口型式(锥形渐缩风口/大小头、弧型风洞等)
        ''' </summary>
        ''' <remarks></remarks>
        Dim InletTypeName As String

        ''' <summary>
        ''' 护罩类型(带护罩、不含护罩)
        ''' </summary>
        ''' <remarks></remarks>
        Dim MaskTypeName As String

        ''' <summary>
        ''' 叶轮材质名称(塑料、铝等)
        ''' </summary>
        ''' <remarks></remarks>
        Dim ImpellerMaterialName As String


    End Structure

    ''' <summary>
    ''' 产品的完整基本信息
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure ProductBaseInfo
        ''' <summary>
        ''' 产品ID
        ''' </summary>
        ''' <remarks></remarks>
        Dim ProductID As Integer

        ''' <summary>
        ''' 产品名称
        ''' </summary>
        ''' <remarks></remarks>
        Dim ProductName As String

        ''' <summary>
        ''' 机种类型
        ''' </summary>
        ''' <remarks></remarks>
        Dim [Motortype] As String

        ''' <summary>
        ''' 额定电压
        ''' </summary>
        ''' <remarks></remarks>
        Dim Voltage As String

        ''' <summary>
        ''' 工作频率
        ''' </summary>
        ''' <remarks></remarks>
        Dim Frequency As String

        ''' <summary>
        ''' 功率
        ''' </summary>
        ''' <remarks></remarks>
        Dim Power As String

        ''' <summary>
        ''' 额定电流
        ''' </summary>
        ''' <remarks></remarks>
        Dim Current As String

        ''' <summary>
        ''' 风量
        ''' </summary>
        ''' <remarks></remarks>
        Dim AirFlow As String

        ''' <summary>
        ''' 转速
        ''' </summary>
        ''' <remarks></remarks>
        Dim Speed As String

        ''' <summary>
        ''' 噪音
        ''' </summary>
        ''' <remarks></remarks>
        Dim Noise As String

        ''' <summary>
        ''' 绝缘等级
        ''' </summary>
        ''' <remarks></remarks>
        Dim Insulation As String
        ''' <summary>
        ''' 防护等级
        ''' </summary>
        ''' <remarks></remarks>
        Dim ProtectionLevel As String
        ''' <summary>
        ''' 运行方式
        ''' </summary>
        ''' <remarks></remarks>
        Dim OperationMode As String

        ''' <summary>
        ''' 欧盟生态设计法规能效等级（只用于标称产品的风机）
        ''' </summary>
        ''' <remarks></remarks>
        Dim ErP As String
        ''' <summary>
        ''' 备注信息
        ''' </summary>
        ''' <remarks></remarks>
        Dim Memo As String

        ''' <summary>
        ''' 电机型号
        ''' </summary>
        ''' <remarks></remarks>
        Dim MotorName As String
        ''' <summary>
        ''' 资料创建日期
        ''' </summary>
        ''' <remarks></remarks>
        Dim CreateDate As String

        ''' <summary>
        ''' 资料审核日期
        ''' </summary>
        ''' <remarks></remarks>
        Dim LastModified As String

        ''' <summary>
        ''' 更改日志
        ''' </summary>
        ''' <remarks></remarks>
        Dim ChangeLog As String

        ''' <summary>
        ''' 框号
        ''' </summary>
        ''' <remarks></remarks>
        Dim ProductSize As Integer

        ''' <summary>
        ''' 极数
        ''' </summary>
        ''' <remarks></remarks>
        Dim Pole As Integer

        ''' <summary>
        ''' 产品类型(轴流风扇、离心风机等)
        ''' </summary>
        ''' <remarks></remarks>
        Dim ProductType As Integer

        ''' <summary>
        ''' 相位(单相、三相等)
        ''' </summary>
        ''' <remarks></remarks>
        Dim Phase As Integer

        ''' <summary>
        ''' 环境温度下限
        ''' </summary>
        ''' <remarks></remarks>
        Dim AmbTempMin As Integer

        ''' <summary>
        ''' 环境温度上限
        ''' </summary>
        ''' <remarks></remarks>
        Dim AmbTempMax As Integer

        ''' <summary>
        ''' 扇轮类型(离心式单双进风等)
        ''' </summary>
        ''' <remarks></remarks>
        Dim Wheeltype As Integer

        ''' <summary>
        ''' 叶片类型(前弯、后弯)
        ''' </summary>
        ''' <remarks></remarks>
        Dim BladeType As Integer

        ''' <summary>
        ''' 进风口型式(锥形渐缩风口/大小头、弧型风洞等)
        ''' </summary>
        ''' <remarks></remarks>
        Dim InletType As Integer

        ''' <summary>
        ''' 叶片数量
        ''' </summary>
        ''' <remarks></remarks>
        Dim BladesCount As Integer

        ''' <summary>
        ''' 护罩型式
        ''' </summary>
        ''' <remarks></remarks>
        Dim MaskType As Integer

        ''' <summary>
        ''' 方孔板
        ''' </summary>
        ''' <remarks></remarks>
        Dim SquarePlate As Integer

        ''' <summary>
        ''' 圆形喷嘴
        ''' </summary>
        ''' <remarks></remarks>
        Dim RoundNozzle As Integer

        ''' <summary>
        ''' 主体旋转方向
        ''' </summary>
        ''' <remarks></remarks>
        Dim Rotation As Integer

        ''' <summary>
        ''' 蜗壳
        ''' </summary>
        ''' <remarks></remarks>
        Dim Volute As Integer

        ''' <summary>
        ''' 集风器
        ''' </summary>
        ''' <remarks></remarks>
        Dim AirCollector As Integer

        ''' <summary>
        ''' 机架
        ''' </summary>
        ''' <remarks></remarks>
        Dim Chassis As Integer

        ''' <summary>
        ''' 支架
        ''' </summary>
        ''' <remarks></remarks>
        Dim Bracket As Integer

        ''' <summary>
        ''' 面板
        ''' </summary>
        ''' <remarks></remarks>
        Dim Panel As Integer

        ''' <summary>
        ''' 控制器
        ''' </summary>
        ''' <remarks></remarks>
        Dim Controler As Integer

        ''' <summary>
        ''' 叶轮材质名称(塑料、铝等)
        ''' </summary>
        ''' <remarks></remarks>
        Dim ImpellerMaterial As Integer

        ''' <summary>
        ''' 实物图片
        ''' </summary>
        ''' <remarks></remarks>
        Dim PhotoID As Integer

        ''' <summary>
        ''' 接线图
        ''' </summary>
        ''' <remarks></remarks>
        Dim WiringID As Integer

        ''' <summary>
        ''' 英文接线图
        ''' </summary>
        ''' <remarks></remarks>
        Dim WiringID_EN As Integer


        ''' <summary>
        ''' 外形图
        ''' </summary>
        ''' <remarks></remarks>
        Dim DrawingID As Integer

        ''' <summary>
        ''' 接线原理图
        ''' </summary>
        ''' <remarks></remarks>
        Dim SchematicID As Integer

        ''' <summary>
        ''' 铭牌图片
        ''' </summary>
        ''' <remarks></remarks>
        Dim NamePlateID As Integer

        ''' <summary>
        ''' 扇轮高度
        ''' </summary>
        ''' <remarks></remarks>
        Dim FanHeight As Integer

        ''' <summary>
        ''' 扇轮宽度
        ''' </summary>
        ''' <remarks></remarks>
        Dim FanWidth As Integer

        ''' <summary>
        ''' 扇轮深度
        ''' </summary>
        ''' <remarks></remarks>
        Dim FanDeepth As Integer

        ''' <summary>
        ''' 电机结构（低型号/高型号）
        ''' </summary>
        ''' <remarks></remarks>
        Dim MotorStruct As Integer

        Dim SFPClass As Integer

        ''' <summary>
        ''' 应用
        ''' </summary>
        ''' <remarks></remarks>
        Dim Application As Integer

        ''' <summary>
        ''' 电容
        ''' </summary>
        ''' <remarks></remarks>
        Dim Capacitor As Double

        ''' <summary>
        ''' 重量
        ''' </summary>
        ''' <remarks></remarks>
        Dim Weight As Double

        ''' <summary>
        ''' 价格
        ''' </summary>
        ''' <remarks></remarks>
        Dim Price As Double

        ''' <summary>
        ''' 叶轮直径(单位：mm)
        ''' </summary>
        ''' <remarks></remarks>
        Dim ImpellerDiameter As Double

        ''' <summary>
        ''' K值(产品的特性参数)
        ''' </summary>
        ''' <remarks></remarks>
        Dim KValue As Double


    End Structure

    ''' <summary>
    ''' 产品搜索结果的基本信息
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure ProductInfoSearch
        ''' <summary>
        ''' 产品ID
        ''' </summary>
        ''' <remarks></remarks>
        Dim ProductID As Integer

        ''' <summary>
        ''' 产品名称
        ''' </summary>
        ''' <remarks></remarks>
        Dim ProductName As String

        ''' <summary>
        ''' 机种类别
        ''' </summary>
        ''' <remarks></remarks>
        Dim [Motortype] As String
        ''' <summary>
        ''' 电机型号
        ''' </summary>
        ''' <remarks></remarks>
        Dim MotorName As String
        ''' <summary>
        ''' 类型
        ''' </summary>
        ''' <remarks></remarks>
        Dim ProductTypeName As String

        ''' <summary>
        ''' 相位
        ''' </summary>
        ''' <remarks></remarks>
        Dim PhaseName As String

        ''' <summary>
        ''' These fields have the same names and types as in ProductBaseInfo, so each can be taken
        ''' over directly from a ProductBaseInfo value.
        ''' </summary>
        Dim Voltage As String
        Dim Frequency As String
        Dim Power As String
        Dim Current As String
        Dim AirFlow As String
        Dim Speed As String
        Dim Noise As String
        Dim Insulation As String
        Dim ProtectionLevel As String
        Dim ErP As String
        Dim ProductType As Integer
        Dim Phase As Integer
        Dim ProductSize As Integer
        Dim Pole As Integer
        Dim AmbTempMin As Integer
        Dim AmbTempMax As Integer
        Dim Rotation As Integer
        Dim Weight As Double

        ''' <summary>
        ''' 是否被选中
        ''' </summary>
        ''' <remarks></remarks>
        Dim isChecked As Boolean


    End Structure

    ''' <summary>
    ''' 产品的所有基本数据（包含测试信息数据）
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure ProductBaseData
        ''' <summary>
        ''' 产品的基本信息
        ''' </summary>
        ''' <remarks></remarks>
        Dim ProductInfo As ProductBaseInfo
        ''' <summary>
        ''' 测试信息数据
        ''' </summary>
        ''' <remarks></remarks>
        Dim TestInfoData() As TestInfoData

    End Structure


    ''' <summary>
    ''' Full product record. Unlike ProductBaseData, it holds ProductExtendInfo, which embeds
    ''' ProductBaseInfo as BaseInfo and adds display names. It also carries the EC package
    ''' specification.
    ''' </summary>
    Public Structure ProductAllData
        ''' <summary>
        ''' 产品的基本信息
        ''' </summary>
        ''' <remarks></remarks>
        Dim ProductInfo As ProductExtendInfo
        ''' <summary>
        ''' 测试信息数据
        ''' </summary>
        ''' <remarks></remarks>
        Dim TestInfoData() As TestInfoData

        Dim ECPackSpecData As PackSpecData_EC

    End Structure

    ''' <summary>
    ''' Package specification for EC products. Texts come in _Ch/_En pairs, one per language. The
    ''' current, power, speed, weight and count values are kept as strings.
    ''' </summary>
    Public Structure PackSpecData_EC
        Dim ProductName As String
        Dim MaxCurrent As String
        Dim MaxPower As String
        Dim MaxSpeed As String
        Dim ControlBox_Ch As String
        Dim ControlBox_En As String
        Dim MotorDesc_Ch As String
        Dim MotorDesc_En As String
        Dim SpeedSet_Ch As String
        Dim SpeedSet_En As String
        Dim SpeedFeed_Ch As String
        Dim SpeedFeed_En As String
        Dim CLineSpec_Ch As String
        Dim CLineSpec_En As String
        Dim ClineBlue_Ch As String
        Dim ClineBlue_En As String
        Dim CLineYellow_Ch As String
        Dim CLineYellow_En As String
        Dim CLineRed_Ch As String
        Dim CLineRed_En As String
        Dim CLineWhite_Ch As String
        Dim CLineWhite_En As String
        Dim PLineSpec_Ch As String
        Dim PLineSpec_En As String
        Dim PLineBrown_Ch As String
        Dim PLineBrown_En As String
        Dim PLineBlue_Ch As String
        Dim PLineBlue_En As String
        Dim PLineBlack_Ch As String
        Dim PLineBlack_En As String
        Dim PLineYGreen_Ch As String
        Dim PLineYGreen_En As String
        Dim Edition As String
        Dim FigureNo As String
        Dim MaterialNo As String
        Dim Weight As String
        Dim Number As String
        Dim Ratio As String


        ''' <summary>
        ''' DelUnusedPic keeps a name-plate image while the NamePlateID column of the ECPackSpec
        ''' table still refers to it.
        ''' </summary>
        Dim NamePlateID As Integer

        ''' <summary>
        ''' Five extra sections, each with a title and a description in both languages.
        ''' </summary>
        Dim Ext1_Title_CH As String
        Dim Ext1_Title_EN As String
        Dim Ext1_Desc_CH As String
        Dim Ext1_Desc_EN As String
        Dim Ext2_Title_CH As String
        Dim Ext2_Title_EN As String
        Dim Ext2_Desc_CH As String
        Dim Ext2_Desc_EN As String
        Dim Ext3_Title_CH As String
        Dim Ext3_Title_EN As String
        Dim Ext3_Desc_CH As String
        Dim Ext3_Desc_EN As String
        Dim Ext4_Title_CH As String
        Dim Ext4_Title_EN As String
        Dim Ext4_Desc_CH As String
        Dim Ext4_Desc_EN As String
        Dim Ext5_Title_CH As String
        Dim Ext5_Title_EN As String
        Dim Ext5_Desc_CH As String
        Dim Ext5_Desc_EN As String


    End Structure
    ''' <summary>
    ''' 测试信息
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure TestInfo
        ''' <summary>
        ''' 测试ID
        ''' </summary>
        ''' <remarks></remarks>
        Dim TestID As String

        ''' <summary>
        ''' 所属产品ID
        ''' </summary>
        ''' <remarks></remarks>
        Dim ProductName As String

        ''' <summary>
        ''' 测试人员
        ''' </summary>
        ''' <remarks></remarks>
        Dim Tester As String

        ''' <summary>
        ''' 备注
        ''' </summary>
        ''' <remarks></remarks>
        Dim Memo As String

        Dim Connection As String

        ''' <summary>
        ''' 测试时间
        ''' </summary>
        ''' <remarks></remarks>
        Dim TestDate As DateTime

        ''' <summary>
        ''' 测试电压
        ''' </summary>
        ''' <remarks></remarks>
        Dim Voltage As Integer

        ''' <summary>
        ''' 测试频率
        ''' </summary>
        ''' <remarks></remarks>
        Dim Frequency As Integer

        ''' <summary>
        ''' 环境温度
        ''' </summary>
        ''' <remarks></remarks>
        Dim Temperature As Integer

        ''' <summary>
        ''' 环境湿度
        ''' </summary>
        ''' <remarks></remarks>
        Dim Humidity As Integer

        ''' <summary>
        ''' 电容
        ''' </summary>
        ''' <remarks></remarks>
        Dim Capacitor As Double

        ''' <summary>
        ''' 测试出口尺寸
        ''' </summary>
        ''' <remarks></remarks>
        Dim OutletSize As Double

        ''' <summary>
        ''' 测试出口面积
        ''' </summary>
        ''' <remarks></remarks>
        Dim OutletArea As Double

        ''' <summary>
        ''' 大气压
        ''' </summary>
        ''' <remarks></remarks>
        Dim BaroPressure As Double

        ''' <summary>
        ''' 空气密度
        ''' </summary>
        ''' <remarks></remarks>
        Dim Density As Double

        ''' <summary>
        ''' 声压频谱_B类型
        ''' </summary>
        ''' <remarks></remarks>
        Dim Lp_B As Class_Function.OctaveBand_A

        ''' <summary>
        ''' 声功率频谱_B类型
        ''' </summary>
        ''' <remarks></remarks>
        Dim Lw_B As Class_Function.OctaveBand_A

    End Structure

    ''' <summary>
    ''' 测试数据
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure TestData
        ''' <summary>
        ''' 测试数据ID(系统分配, 一条测试信息对于多行测试数据)
        ''' </summary>
        ''' <remarks></remarks>
        Dim TestDataID As String

        ''' <summary>
        ''' 测试ID
        ''' </summary>
        ''' <remarks></remarks>
        Dim TestID As String

        ''' <summary>
        ''' 喷嘴口面积
        ''' </summary>
        ''' <remarks></remarks>
        Dim NozzleSize As String

        ''' <summary>
        ''' 功率
        ''' </summary>
        ''' <remarks></remarks>
        Dim Power As Integer

        ''' <summary>
        ''' 转速
        ''' </summary>
        ''' <remarks></remarks>
        Dim Speed As Integer

        ''' <summary>
        ''' 风量
        ''' </summary>
        ''' <remarks></remarks>
        Dim AirFlow As Integer

        ''' <summary>
        ''' 静压
        ''' </summary>
        ''' <remarks></remarks>
        Dim StPressure As Integer

        ''' <summary>
        ''' 动压
        ''' </summary>
        ''' <remarks></remarks>
        Dim DnPressure As Integer

        ''' <summary>
        ''' 全压
        ''' </summary>
        ''' <remarks></remarks>
        Dim TotalPressure As Integer

        ''' <summary>
        ''' 压差
        ''' </summary>
        ''' <remarks></remarks>
        Dim PressureDifference As Integer

        ''' <summary>
        ''' 电流
        ''' </summary>
        ''' <remarks></remarks>
        Dim Current As Double

        ''' <summary>
        ''' 电压
        ''' </summary>
        ''' <remarks></remarks>
        Dim Voltage As Double

        ''' <summary>
        ''' 频率
        ''' </summary>
        ''' <remarks></remarks>
        Dim Frequency As Integer

        ''' <summary>
        ''' 辅助风扇功率
        ''' </summary>
        ''' <remarks></remarks>
        Dim AuxFan As Integer


        ''' <summary>
        ''' 进风面声功率频谱_A类型
        ''' </summary>
        ''' <remarks></remarks>
        Dim Lw_In As Class_Function.OctaveBand_A

        ''' <summary>
        ''' 出风面声功率频谱_A类型
        ''' </summary>
        ''' <remarks></remarks>
        Dim Lw_Out As Class_Function.OctaveBand_A

        ''' <summary>
        ''' 进风面声压频谱_A类型
        ''' </summary>
        ''' <remarks></remarks>
        Dim Lp_In As Class_Function.OctaveBand_A

        ''' <summary>
        ''' 出风面声压频谱_A类型
        ''' </summary>
        ''' <remarks></remarks>
        Dim Lp_Out As Class_Function.OctaveBand_A


    End Structure

    ''' <summary>
    ''' 测试信息数据
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure TestInfoData
        ''' <summary>
        ''' 测试信息
        ''' </summary>
        ''' <remarks></remarks>
        Dim TestInfo As TestInfo

        ''' <summary>
        ''' 测试数据
        ''' </summary>
        ''' <remarks></remarks>
        Dim TestData() As TestData
    End Structure

End Class
