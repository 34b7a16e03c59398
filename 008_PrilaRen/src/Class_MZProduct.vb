' Wraps read-only queries against a fan and motor product database, and the read-only fields hold
' the parenthesised column lists of its tables. Each method hands EXEC_CMD, Fill or one of the
' GET_*_TYPE calls a result StringBuilder and an info StringBuilder, then parses the delimited
' text that comes back. Most methods return a count and set ResultInfo to "OK" when it is
' positive, or to the info buffer's text otherwise. The shared g_language setting decides which
' description language code GetTypes passes on.
Option Strict Off
Option Explicit On

Imports System.Text
Imports System.Runtime.InteropServices

Imports PrilaRen.MyGlobal


Partial Public Class Class_MZProduct

#Region "Public Constant Defination"
    '====================================================================
    '电机信息表
    Public ReadOnly m_FanInfoField As String = "(ProductName,MotorType,ProductType,Size,Phase,Pole,Voltage,Frequency,Power,Current,AirFlow,Speed,Capacitor,Noise,AmbTempMin,AmbTempMax,Weight,Insulation,ProtectionLevel,OperationMode,ErP,WheelType,BladeType,Inlet,BladesCount,MaskType,SquarePlate,RoundNozzle,Rotation,Volute,AirCollector,Chassis,Bracket,Panel,Controler,WheelMaterial,Price,Memo,PhotoID,WiringID,DrawingID,SchematicID,NamePlateID,FanHeight,FanWidth,FanDeepth,MotorStruct,MotorName,CreateDate,LastModified,ChangeLog,WiringID_EN,ImpellerDiameter,KValue,SFPClass,Application)"

    '电机扩展信息表
    Public ReadOnly m_FanExtInfoField As String = "(ProductName,IsChecked,ShaftPower,PowerFactor,BaseType,Connection,CableExit)"

    '叶轮类型表
    Public ReadOnly m_BladeTypeField As String = "(TypeID,descript_CH,descript_EN)"

    '数据库信息表
    Public ReadOnly m_DBINFOField As String = "(NAME,VALUE)"

    '电子控制PACK铭牌规格
    Public ReadOnly m_ECPackSpecField As String = "(ProductName,MaxCurrent,MaxPower,MaxSpeed,ControlBox_CH,ControlBox_En," & _
                                                   "MotorDesc_Ch,MotorDesc_En,SpeedSet_Ch,SpeedSet_En,SpeedFeed_Ch,SpeedFeed_En," & _
                                                   "CLineSpec_Ch,CLineSpec_En,ClineBlue_Ch,ClineBlue_En,CLineYellow_Ch,CLineYellow_En,CLineRed_Ch,CLineRed_En,CLineWhite_Ch,CLineWhite_En," & _
                                                   "PLineSpec_Ch,PLineSpec_En,PLineBrown_Ch,PLineBrown_En,PLineBlue_Ch,PLineBlue_En,PLineBlack_Ch,PLineBlack_En,PLineYGreen_Ch,PLineYGreen_En," & _
                                                   "Edition,FigureNo,MaterialNo,Weight,Number,Ratio,NamePlateID," & _
                                                   "Ext1_Title_CH,Ext1_Title_EN,Ext1_Desc_CH,Ext1_Desc_EN,Ext2_Title_CH,Ext2_Title_EN,Ext2_Desc_CH,Ext2_Desc_EN,Ext3_Title_CH,Ext3_Title_EN,Ext3_Desc_CH,Ext3_Desc_EN,Ext4_Title_CH,Ext4_Title_EN,Ext4_Desc_CH,Ext4_Desc_EN,Ext5_Title_CH,Ext5_Title_EN,Ext5_Desc_CH,Ext5_Desc_EN)"

    '接线图库表
    Public ReadOnly m_WiringLibField As String = "(WiringID,WiringDesc,WiringData)"

    '电机外形尺寸表字段
    Public ReadOnly m_FanDimensionsField As String = "(ProductName,Dimension_A,Dimension_B,Dimension_C,Dimension_D,Dimension_E,Dimension_F,Dimension_G,Dimension_H,Dimension_I,Dimension_J,Dimension_K,Dimension_L,Dimension_M,Dimension_N,Dimension_O,Dimension_P,Dimension_Q,Dimension_R,Dimension_S,Dimension_T,Dimension_U,Dimension_V,Dimension_W,Dimension_X,Dimension_Y,Dimension_Z)"

    '电机图纸库表
    Public ReadOnly m_FanDrawingLibField As String = "(DrawingID,DrawingDesc,DrawingData)"

    '电机外观图库
    Public ReadOnly m_FanPhotoLibField As String = "(PhotoID,PhotoDesc,PhotoData)"

    '电机噪声表
    Public ReadOnly m_FanSoundPowerField As String = "(ProductName,LwA,LW_IN_63,LW_IN_125,LW_IN_250,LW_IN_500,LW_IN_1000,LW_IN_2000,LW_IN_4000,LW_IN_8000,LWA_OUT,LW_OUT_63,LW_OUT_125,LW_OUT_250,LW_OUT_500,LW_OUT_1000,LW_OUT_2000,LW_OUT_4000,LW_OUT_8000)"

    '进风口类型表
    Public ReadOnly m_InletTypeField As String = "(TypeID,descript_CH,descript_EN)"

    '电机防护类型表
    Public ReadOnly m_MaskTypeField As String = "(TypeID,descript_CH,descript_EN)"

    '铭牌库表
    Public ReadOnly m_NamePlateLibField As String = "(NamePlateID,NamePlateDesc,NamePlateData)"

    '供电电源表
    Public ReadOnly m_PowerSupplyTypeField As String = "(TypeID,Phase,MinVoltage,MaxVoltage,descript_CH,descript_EN)"

    '产品类型表
    Public ReadOnly m_ProductTypeField As String = "(TypeID,descript_CH,descript_EN)"

    '原理图图库表
    Public ReadOnly m_SchematicLibField As String = "(SchematicID,SchematicDesc,SchematicData)"

    '产品测试数据表
    Public ReadOnly m_TestDataField As String = "(TestDataID,TestID,Current,Power,Speed,AirFlow,StaticPressure,DynamicPressure,TotalPressure,PressureDifference,NozzleSize,Voltage,Frequency,Lw63_In,Lw125_In,Lw250_In,Lw500_In,Lw1000_In,Lw2000_In,Lw4000_In,Lw8000_In,LwA_In,AuxFan,Lp63_In,Lp125_In,Lp250_In,Lp500_In,Lp1000_In,Lp2000_In,Lp4000_In,Lp8000_In,LpA_In,Lp63_Out,Lp125_Out,Lp250_Out,Lp500_Out,Lp1000_Out,Lp2000_Out,Lp4000_Out,Lp8000_Out,LpA_Out)"

    '测试信息表
    Public ReadOnly m_TestInfoField As String = "(TestID,ProductName,TestDate,Tester,Voltage,Frequency,Capacitor,OutletSize,OutletArea,Temperature,Humidity,BaroPressure,Density,Memo,Connection,Lw63_B,Lw125_B,Lw250_B,Lw500_B,Lw1000_B,Lw2000_B,Lw4000_B,Lw8000_B,LwA_B,Lp63_B,Lp125_B,Lp250_B,Lp500_B,Lp1000_B,Lp2000_B,Lp4000_B,Lp8000_B,LpA_B)"

    '叶轮材料表
    Public ReadOnly m_WheelMaterialField As String = "(TypeID,descript_CH,descript_EN)"

    '叶轮类型表
    Public ReadOnly m_WheelTypeField As String = "(TypeID,descript_CH,descript_EN)"

    '数据库变更日志表
    Public ReadOnly m_DBChangeLogField As String = "(ChangeID,Operator,description)"

    'searchproduct返回结果
    Public ReadOnly m_SearchResultField As String = "[MotorType][ProductType][Size][Phase][Pole][Voltage][Frequency][Power][Current][AirFlow][Speed][Noise][AmbTempMin][AmbTempMax][Weight][Insulation][IPClass][ErP][Rotation][MotorName][ProductID]"

#End Region

#Region "DLL接口"
    ' The 22 entry points of the collection file: Class_MZProduct.Sqlite.vb.
#End Region

#Region "不带事务的通用接口"

    ''' <summary>
    ''' 查询数据库中的产品数量
    ''' </summary>
    ''' <param name="IsChecked"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetProductsCount(ByVal IsChecked As Boolean) As Integer
        '====================================================================
        '查询正样产品型号列表，正样时，IsChecked=1
        '返回：整数，代表数目
        '====================================================================
        Dim CMDSTR As String
        ' Stays 0 unless the query reports a result, and is set to -1 when it does not.
        Dim ProductsCount As Integer = 0
        ' Both buffers are filled by EXEC_CMD: strrslt receives the ';'-separated result text, and
        ' strinfo receives any message text.
        Dim strinfo As New StringBuilder(4000)
        Dim strrslt As New StringBuilder(4000)

        CMDSTR = ""

        ' IsChecked=True counts only products whose FanExtInfo row has isChecked=1. False counts
        ' every FanInfo row, checked or not.
        If (IsChecked = True) Then
            ' The IN subquery makes a product count once, even if it has several checked
            ' FanExtInfo rows.
            CMDSTR = "select count(*) from FanInfo where ProductName IN (select ProductName from FanExtInfo where isChecked=1)"
        Else
            CMDSTR = "select count(*) from FanInfo"
        End If

        ' A return value of 0 or less from EXEC_CMD is taken as no result.
        If (EXEC_CMD(GetData, CMDSTR, strrslt, strinfo) > 0) Then

            ' The count is the first ';'-separated item, so a buffer of "42;" gives 42. CInt
            ' throws if that item is not numeric.
            ProductsCount = CInt(Split(strrslt.ToString, ";")(0))
        Else
            ' -1 keeps a failed query apart from a real count of 0.
            ProductsCount = -1
        End If

        Return ProductsCount

    End Function

    ''' <summary>
    ''' 获得数据库系列号
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetDBSerialNo() As String
        '====================================================================
        '获得数据库系列号
        '====================================================================

        Dim strrslt As New StringBuilder(4000)
        ' The info text is not passed back, so a caller of this method never sees it.
        Dim strinfo As New StringBuilder(4000)

        ' The count returned by EXEC_CMD is ignored here. If no DB_ID row exists, the method
        ' returns whatever the result buffer holds, and the buffer starts out empty.
        EXEC_CMD(GetData, "select [value] from DBINFO where NAME='DB_ID'", strrslt, strinfo)

        ' Whatever delimiter EXEC_CMD puts into the buffer is returned along with the value,
        ' because the text is not split.
        Return strrslt.ToString()

    End Function


#Region "公共信息类接口"

    ''' <summary>
    ''' 查询类型表
    ''' </summary>
    ''' <param name="TableName"></param>
    ''' <param name="ResultType"></param>
    ''' <param name="ResultInfo"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetTypes(ByVal TableName As String, ByRef ResultType() As String, ByRef ResultInfo As String) As Integer
        '====================================================================
        '获得X类型表，get表
        '====================================================================

        Class_Function.WriteLog(System.Reflection.MethodBase.GetCurrentMethod().Name)

        ' Stays 0 when the type query returns nothing. The Case Else branch returns -1 before this
        ' value is used.
        Dim count As Integer = 0
        Dim rslt As New StringBuilder(4000)
        Dim strinfo As New StringBuilder(4000)
        ' Language code passed to each type query: 1 when g_language is "CH", and 2 for any other
        ' value, including an empty one.
        Dim mylanguage As Integer

        If (g_language = "CH") Then
            mylanguage = 1
        Else
            mylanguage = 2
        End If

        ' TableName must match one of the seven table names exactly, because Select Case compares
        ' strings case-sensitively by default.
        Select Case TableName
            Case "BladeType" '叶轮型式表
                count = GET_BLADE_TYPE(rslt, strinfo, mylanguage)

                If (count > 0) Then
                    ' ResultType is replaced only when the count is positive, so on failure the
                    ' caller's array is left as it was. The result text is split on ';', and if
                    ' that text ends with ';' the array gets an empty last element.
                    ResultType = rslt.ToString.Split(";"c)
                End If

            Case "InletType"
                count = GET_INLET_TYPE(rslt, strinfo, mylanguage)

                If (count > 0) Then
                    ResultType = rslt.ToString.Split(";"c)
                End If

            Case "MaskType"
                count = GET_MASK_TYPE(rslt, strinfo, mylanguage)

                If (count > 0) Then
                    ResultType = rslt.ToString.Split(";"c)
                End If

            Case "PowerSupplyType"

                ' PowerSupplyType is read through GET_PHASE_TYPE, unlike the other tables, which
                ' have queries with matching names.
                count = GET_PHASE_TYPE(rslt, strinfo, mylanguage)

                If (count > 0) Then
                    ResultType = rslt.ToString.Split(";"c)
                End If


            Case "ProductType"
                count = GET_PRODUCT_TYPE(rslt, strinfo, mylanguage)

                If (count > 0) Then
                    ResultType = rslt.ToString.Split(";"c)
                End If

            Case "WheelMaterial"
                count = GET_MATERIAL_TYPE(rslt, strinfo, mylanguage)

                If (count > 0) Then
                    ResultType = rslt.ToString.Split(";"c)
                End If

            Case "WheelType"
                count = GET_WHEEL_TYPE(rslt, strinfo, mylanguage)

                If (count > 0) Then
                    ResultType = rslt.ToString.Split(";"c)
                End If

            ' An unrecognised name returns -1 straight away, without calling any query, so
            ' ResultType is not touched.
            Case Else
                ResultInfo = "Unknown TableName!"
                Return -1
        End Select

        ' The same count rule applies to every recognised table, so ResultInfo is "OK" only when
        ' at least one entry came back.
        If (count > 0) Then
            ResultInfo = "OK"
        Else
            ResultInfo = strinfo.ToString
        End If

        Return count

    End Function

    ''' <summary>
    ''' 获得供电电源信息
    ''' </summary>
    ''' <param name="TypeID"></param>
    ''' <param name="PowerSupplyInfo"></param>
    ''' <param name="ResultInfo"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetPowerSupply_ByID(ByVal TypeID As String, ByRef PowerSupplyInfo As PowerSupply, ByRef ResultInfo As String) As Integer
        '====================================================================
        '获得供电电源信息
        '====================================================================

        Class_Function.WriteLog(System.Reflection.MethodBase.GetCurrentMethod().Name)

        ' The number of rows that Fill reports. It is returned unchanged, so a caller can test it
        ' for a value greater than 0.
        Dim count As Integer = 0
        Dim rsltstring() As String
        Dim rslt As New StringBuilder(4000)
        Dim strinfo As New StringBuilder(4000)
        Dim mylanguage As Integer

        If (g_language = "CH") Then
            mylanguage = 1
        Else
            mylanguage = 2
        End If

        ' Reads only the PowerSupplyType row whose TypeID matches, with TypeID as a parameter.
        count = Fill(rslt, strinfo, ";", "#", "select [TypeID],[Phase],[MinVoltage],[MaxVoltage],[descript_CH],[descript_EN] from PowerSupplyType where [TypeID]=?", TypeID)

        If (count > 0) Then

            ' The one row's fields are '#'-separated. CInt on fields 0 to 3 throws if any of them
            ' is not numeric.
            rsltstring = rslt.ToString.Split("#"c)

            ' The row must hold at least six '#'-separated fields. With fewer, the indexing throws
            ' an IndexOutOfRangeException.
            PowerSupplyInfo.TypeID = CInt(rsltstring(0))
            PowerSupplyInfo.Phase = CInt(rsltstring(1))
            PowerSupplyInfo.MinVoltage = CInt(rsltstring(2))
            PowerSupplyInfo.MaxVoltage = CInt(rsltstring(3))
            ' Both descriptions are stored whatever g_language is, so the caller picks the
            ' language.
            PowerSupplyInfo.Descript_CH = CStr(rsltstring(4))
            PowerSupplyInfo.Descript_EN = CStr(rsltstring(5))

            ' PowerSupplyInfo is filled only on this branch. On failure the caller's structure
            ' keeps its earlier values.
            ResultInfo = "OK"
        Else
            ResultInfo = strinfo.ToString
        End If

        Return count

    End Function

    ''' <summary>
    ''' 获得供电电源相数
    ''' </summary>
    ''' <param name="TypeID"></param>
    ''' <param name="ResultInfo"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetPowerPhase_ByID(ByVal TypeID As String, Optional ByRef ResultInfo As String = "") As Integer
        '====================================================================
        '获得供电电源相数
        '====================================================================
        Class_Function.WriteLog(System.Reflection.MethodBase.GetCurrentMethod().Name)

        Dim CMDSTR As String
        ' This variable carries the phase number, not a row count. It stays 0 when the query
        ' fails, so 0 means no phase was found.
        Dim count As Integer = 0
        Dim rslt As New StringBuilder(4000)
        Dim strinfo As New StringBuilder(4000)

        ' Each single quote in TypeID is doubled before it is placed inside the quoted literal.
        ' For example, 3'A becomes '3''A'.
        CMDSTR = "select [Phase] from PowerSupplyType where [TypeID]='" & Replace(TypeID, "'", "''") & "'"

        If (EXEC_CMD(GetData, CMDSTR, rslt, strinfo) > 0) Then

            ' The phase is the first ';'-separated item of the result, so "3;" gives 3.
            count = CInt(Split(rslt.ToString, ";")(0))

            ' ResultInfo is Optional, so a caller that leaves it out still gets only the phase
            ' through the return value.
            ResultInfo = "OK"
        Else
            ResultInfo = strinfo.ToString
        End If

        Return count

    End Function

    ''' <summary>
    '''  查询数据库某个字段的唯一属性的取值
    ''' </summary>
    ''' <param name="FieldName">查询的字段名</param>
    ''' <param name="ResultStr">返回的结果</param>
    ''' <param name="ResultInfo">返回的信息</param>
    ''' <returns>返回的数目</returns>
    ''' <remarks></remarks>
    Public Function GetDBDistinct(ByVal FieldName As String, ByRef ResultStr() As String, ByRef ResultInfo As String) As Integer
        '====================================================================
        '查询数据库某个字段的唯一属性的取值
        '====================================================================
        Class_Function.WriteLog(System.Reflection.MethodBase.GetCurrentMethod().Name)

        Dim CMDSTR As String
        ' Held as UInteger, so CUInt throws an OverflowException if EXEC_CMD returns a negative
        ' value.
        Dim count As UInteger = 0
        ' This buffer starts far larger than the others because it holds every distinct value of
        ' the column, not one row.
        Dim rslt As New StringBuilder(100000)
        Dim strinfo As New StringBuilder(4000)

        ' FieldName is concatenated into the query as it stands and must be a valid FanInfo column
        ' expression.
        CMDSTR = "select distinct(" & FieldName & ") from FanInfo"

        count = CUInt(EXEC_CMD(GetData, CMDSTR, rslt, strinfo))

        ' ResultStr is assigned even when the query fails. Splitting an empty buffer gives a
        ' one-element array that holds an empty string, so callers should check the returned count
        ' rather than the array length.
        ResultStr = Split(rslt.ToString, ";")
        ResultInfo = strinfo.ToString

        ' The UInteger is converted back to Integer for the caller, so a successful call returns
        ' the number of distinct values that EXEC_CMD reported.
        Return CInt(count)

    End Function


#End Region


#End Region

End Class
