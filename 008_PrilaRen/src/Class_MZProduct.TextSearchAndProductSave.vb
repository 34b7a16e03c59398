' Searches the FanInfo product table by name, row number or memo text and fills an array of result
' records. It also writes one product's data into FanInfo and its companion FanExtInfo table.
' Every statement is built as a string and run through EXEC_CMD; text values pass through SqlText
' so embedded single quotes are doubled, while numeric fields are concatenated unquoted. Both
' searches follow one flow: a first query returns semicolon-separated product names, then each
' name is looked up again through GET_PRODUCT_INFO and FanExtInfo to fill one entry. Saving writes
' FanInfo first and FanExtInfo second, keyed by product name, and the update path falls back to
' inserting when the name is not found.
Imports System.Text
Imports PrilaRen.MyGlobal
Imports PrilaRen.Class_Function

Partial Public Class Class_MZProduct

#Region "风机型号信息管理函数"

    ''' <summary>
    ''' 从数据库中搜索符合查询条件的产品信息
    ''' </summary>
    ''' <param name="NameMatch">产品型号模糊匹配字符</param>
    ''' <param name="ProductCollection">结果集合</param>
    ''' <param name="ResultInfo">执行结果消息</param>
    ''' <returns>≤0执行失败，>0:执行成功的记录数</returns>
    Public Function ProductSearch_MatchName(ByVal NameMatch As String, ByRef ProductCollection() As ProductInfoSearch, ByRef ResultInfo As String) As Integer
        WriteLog(System.Reflection.MethodBase.GetCurrentMethod.Name) 'dll日志。

        Dim i, SearchCount, ShownCount, InfoCount As Integer
        Dim Sql_Str As String
        ' Large enough to hold the whole semicolon-joined list of matching product names returned
        ' by the first query.
        Dim Ret_Str As New StringBuilder(4000000)
        Dim Err_Str As New StringBuilder(4000)

        Dim CheckedText As New StringBuilder(4000)
        Dim ProductBaseInfo_One As New StringBuilder(40000)

        Dim ProductBase As New ProductBaseInfo
        ResultInfo = "OK"

        ' Substring match through LIKE '%…%'. SqlText only doubles quotes, so any % or _ the user
        ' types still acts as a wildcard; for example, "a_1" also matches "ab1".
        Sql_Str = "select [ProductName] from FanInfo where ([ProductName] LIKE '%" & SqlText(NameMatch) & "%'"
        ' A whole number also matches the row number. "120" adds "or [RowID]=120", while "12.5"
        ' passes IsNumeric but Fix gives 12, which differs from 12.5, so only the name match is
        ' used.
        If IsNumeric(NameMatch) Then
            If Fix(NameMatch) = NameMatch Then
                Sql_Str &= " or [RowID]=" & Fix(NameMatch)
            End If
        End If
        ' This closing parenthesis groups the name and RowID alternatives, so the checked-only
        ' filter below applies to both.
        Sql_Str &= ")"
        ' Only checked products are listed unless the version is Admin and the PassedOnly box is
        ' cleared. VB's Or evaluates both sides, so g_MainWin must exist even when the version is
        ' not Admin.
        If g_VerType <> "Admin" Or g_MainWin.CheckBox_PassedOnly.Checked Then
            Sql_Str &= " AND [ProductName] in (select [ProductName] from FanExtInfo where [IsChecked]=1)"
        End If
        Sql_Str &= " ORDER BY [Size],[ProductType] ASC"
        ' On success, Ret_Str holds the matching product names joined by ";" in Size, ProductType
        ' order, and the return value is the row count.
        SearchCount = EXEC_CMD(GetData, Sql_Str, Ret_Str, Err_Str)

        If SearchCount > 0 Then
            Dim SplitInfo_Product() As String = Split(Ret_Str.ToString, ";")
            ' The array is sized from the split list, while the function still returns SearchCount
            ' from the database call.
            Dim SearchCount_New As Integer = SplitInfo_Product.GetUpperBound(0) + 1
            ShownCount = SearchCount_New
            ' A g_MaxDSPCount of 0 means no cap. With 250 matches and a cap of 100, only the first
            ' 100 names in sort order are loaded.
            If SearchCount_New > g_MaxDSPCount And g_MaxDSPCount <> 0 Then
                ShownCount = g_MaxDSPCount
            End If
            ' ReDim replaces the caller's array. An entry whose lookup fails below keeps default
            ' values, such as an empty ProductName.
            ReDim ProductCollection(ShownCount - 1)
            For i = 0 To ShownCount - 1
                ' Lets the window process messages between the per-product queries, so UI event
                ' handlers can run while the loop is still filling the array.
                Application.DoEvents()  'BUG-120425
                ' GET_PRODUCT_INFO returns the fields listed in m_SearchResultField joined by "#".
                ' The fixed indexes 0 to 20 below assume that order and at least 21 fields, so
                ' changing that field list means renumbering every index here.
                InfoCount = GET_PRODUCT_INFO(SplitInfo_Product(i), m_SearchResultField, ProductBaseInfo_One, Err_Str)
                If InfoCount > 0 Then
                    Dim ProductInfo() As String = Split(ProductBaseInfo_One.ToString, "#")
                    ProductCollection(i).ProductName = SplitInfo_Product(i)
                    ProductCollection(i).Motortype = ProductInfo(0)
                    ' Val turns non-numeric text into 0. Fields assigned without Val, such as
                    ' Voltage, keep the raw text, for example a range like "220-240".
                    ProductCollection(i).ProductType = Val(ProductInfo(1))
                    ' The numeric code is turned into a display name through the "ProductType"
                    ' lookup category. PhaseName below does the same with "SupplyType".
                    ProductCollection(i).ProductTypeName = TypeID2Name(Val(ProductInfo(1)), "ProductType", "")
                    ProductCollection(i).ProductSize = Val(ProductInfo(2))
                    ProductCollection(i).Phase = Val(ProductInfo(3))
                    ProductCollection(i).PhaseName = TypeID2Name(Val(ProductInfo(3)), "SupplyType", "")
                    ProductCollection(i).Pole = Val(ProductInfo(4))
                    ProductCollection(i).Voltage = ProductInfo(5)
                    ProductCollection(i).Frequency = ProductInfo(6)
                    ProductCollection(i).Power = ProductInfo(7)
                    ProductCollection(i).Current = ProductInfo(8)
                    ProductCollection(i).AirFlow = ProductInfo(9)
                    ProductCollection(i).Speed = ProductInfo(10)
                    ProductCollection(i).Noise = ProductInfo(11)
                    ProductCollection(i).AmbTempMin = Val(ProductInfo(12))
                    ProductCollection(i).AmbTempMax = Val(ProductInfo(13))
                    ProductCollection(i).Weight = Val(Val(ProductInfo(14)))
                    ProductCollection(i).Insulation = ProductInfo(15)
                    ProductCollection(i).ProtectionLevel = ProductInfo(16)
                    ProductCollection(i).ErP = ProductInfo(17)
                    ProductCollection(i).Rotation = Val(ProductInfo(18))
                    ProductCollection(i).MotorName = ProductInfo(19)
                    ' Unlike the Val conversions, CInt throws if the id field is empty or
                    ' non-numeric, which ends the whole search with an exception.
                    ProductCollection(i).ProductID = CInt(ProductInfo(20))

                    ' A product with no FanExtInfo row is shown as unchecked instead of failing.
                    ' CheckedText is reused for every row.
                    If EXEC_CMD(GetData, "select [IsChecked] from FanExtInfo where [ProductName]='" & SqlText(SplitInfo_Product(i)) & "'", CheckedText, Err_Str) > 0 Then
                        ' The stored IsChecked text is converted with CBool, so it must be a
                        ' Boolean or numeric string.
                        ProductCollection(i).isChecked = CBool(CheckedText.ToString)
                    Else
                        ProductCollection(i).isChecked = False
                    End If
                Else
                    ' The loop continues after a failed lookup. ResultInfo keeps only the last
                    ' failure message, and the function still returns a positive count.
                    ResultInfo = Err_Str.ToString
                End If
            Next
        Else
            ' With zero matches, ResultInfo becomes whatever Err_Str holds, which may be empty, so
            ' callers should test the return value rather than ResultInfo.
            ResultInfo = Err_Str.ToString
        End If
        ' This is the database match count, which can exceed the length of ProductCollection when
        ' the display cap applied.
        Return SearchCount
    End Function

    ''' <summary>
    ''' 从数据库搜索符合查询条件的产品信息
    ''' </summary>
    ''' <param name="MemoMatch">产品简要信息模糊匹配字符</param>
    ''' <param name="ProductCollection">结果集</param>
    ''' <param name="ResultInfo">执行结果消息</param>
    ''' <returns>≤0执行失败，>0:执行成功的记录数</returns>
    Public Function ProductSearch_MatchMemo(ByVal MemoMatch As String, ByRef ProductCollection() As ProductInfoSearch, ByRef ResultInfo As String) As Integer
        WriteLog(System.Reflection.MethodBase.GetCurrentMethod.Name) 'dll日志。

        Dim i, SearchCount, ShownCount, InfoCount As Integer
        Dim Sql_Str As String
        Dim Ret_Str As New StringBuilder(4000000)
        Dim Err_Str As New StringBuilder(4000)

        Dim CheckedText As New StringBuilder(4000)
        Dim ProductBaseInfo_One As New StringBuilder(40000)

        Dim ProductBase As New ProductBaseInfo
        ResultInfo = "OK"
        ' Same flow as the name search, but the substring match runs on the Memo column and there
        ' is no row-number alternative.
        Sql_Str = "select [ProductName] from FanInfo where [Memo] LIKE '%" & SqlText(MemoMatch) & "%'"
        If g_VerType <> "Admin" Or g_MainWin.CheckBox_PassedOnly.Checked Then
            Sql_Str &= " AND [ProductName] in (select [ProductName] from FanExtInfo where [IsChecked]=1)"
        End If
        Sql_Str &= " ORDER BY [Size],[ProductType] ASC"
        SearchCount = EXEC_CMD(GetData, Sql_Str, Ret_Str, Err_Str)

        If SearchCount > 0 Then
            Dim SplitInfo_Product() As String = Split(Ret_Str.ToString, ";")
            Dim SearchCount_New As Integer = SplitInfo_Product.GetUpperBound(0) + 1
            ShownCount = SearchCount_New
            ' Same display cap as the name search: a cap of 0 means unlimited.
            If SearchCount_New > g_MaxDSPCount And g_MaxDSPCount <> 0 Then
                ShownCount = g_MaxDSPCount
            End If
            ReDim ProductCollection(ShownCount - 1)
            For i = 0 To ShownCount - 1
                Application.DoEvents()  'BUG-120425
                InfoCount = GET_PRODUCT_INFO(SplitInfo_Product(i), m_SearchResultField, ProductBaseInfo_One, Err_Str)
                If InfoCount > 0 Then
                    Dim ProductInfo() As String = Split(ProductBaseInfo_One.ToString, "#")
                    ProductCollection(i).ProductName = SplitInfo_Product(i)
                    ProductCollection(i).Motortype = ProductInfo(0)
                    ProductCollection(i).ProductType = Val(ProductInfo(1))
                    ProductCollection(i).ProductTypeName = TypeID2Name(Val(ProductInfo(1)), "ProductType", "")
                    ProductCollection(i).ProductSize = Val(ProductInfo(2))
                    ProductCollection(i).Phase = Val(ProductInfo(3))
                    ProductCollection(i).PhaseName = TypeID2Name(Val(ProductInfo(3)), "SupplyType", "")
                    ProductCollection(i).Pole = Val(ProductInfo(4))
                    ProductCollection(i).Voltage = ProductInfo(5)
                    ProductCollection(i).Frequency = ProductInfo(6)
                    ProductCollection(i).Power = ProductInfo(7)
                    ProductCollection(i).Current = ProductInfo(8)
                    ProductCollection(i).AirFlow = ProductInfo(9)
                    ProductCollection(i).Speed = ProductInfo(10)
                    ProductCollection(i).Noise = ProductInfo(11)
                    ProductCollection(i).AmbTempMin = Val(ProductInfo(12))
                    ProductCollection(i).AmbTempMax = Val(ProductInfo(13))
                    ProductCollection(i).Weight = Val(Val(ProductInfo(14)))
                    ProductCollection(i).Insulation = ProductInfo(15)
                    ProductCollection(i).ProtectionLevel = ProductInfo(16)
                    ProductCollection(i).ErP = ProductInfo(17)
                    ProductCollection(i).Rotation = Val(ProductInfo(18))
                    ProductCollection(i).MotorName = ProductInfo(19)
                    ProductCollection(i).ProductID = CInt(ProductInfo(20))

                    ' As in the name search, CheckedText is reused for every row, and a missing
                    ' FanExtInfo row leaves the product unchecked.
                    If EXEC_CMD(GetData, "select [IsChecked] from FanExtInfo where [ProductName]='" & SqlText(SplitInfo_Product(i)) & "'", CheckedText, Err_Str) > 0 Then
                        ProductCollection(i).isChecked = CBool(CheckedText.ToString)
                    Else
                        ProductCollection(i).isChecked = False
                    End If
                Else
                    ResultInfo = Err_Str.ToString
                End If
            Next
        Else
            ResultInfo = Err_Str.ToString
        End If
        Return SearchCount
    End Function

    ''' <summary>
    ''' 添加新的产品信息
    ''' </summary>
    ''' <param name="ProductInfoEx">扩展的产品信息类</param>
    ''' <param name="ResultInfo">执行结果消息</param>
    ''' <returns>≤0执行失败，>0:执行成功的记录数</returns>
    Public Function AddProductInfo(ByRef ProductInfoEx As ProductExtendInfo, ByRef ResultInfo As String) As Integer
        WriteLog(System.Reflection.MethodBase.GetCurrentMethod.Name) 'dll日志。

        Dim Sql_Str As String
        Dim Ret_Str As New StringBuilder(4000)
        Dim Err_Str As New StringBuilder(4000)
        ' A ChangeLog supplied by the caller is kept. Only an empty one gets the "New created."
        ' entry.
        If ProductInfoEx.BaseInfo.ChangeLog = "" Then ProductInfoEx.BaseInfo.ChangeLog = MakeChangeLog("New created.")

        ' ProductInfoEx is ByRef, so the caller sees both timestamps, as well as ProductID set
        ' further down.
        ProductInfoEx.BaseInfo.CreateDate = Format(Now(), "yyyy-MM-dd HH:mm:ss")
        ProductInfoEx.BaseInfo.LastModified = Format(Now(), "yyyy-MM-dd HH:mm:ss")

        ' Values are positional against the column list in m_FanInfoField, so adding or reordering
        ' a column means changing both in step. Text fields are quoted and passed through SqlText;
        ' numeric fields go in unquoted.
        Sql_Str = "insert into FanInfo" & m_FanInfoField & " values("
        Sql_Str &= "'" & SqlText(ProductInfoEx.BaseInfo.ProductName) & "',"
        Sql_Str &= "'" & SqlText(ProductInfoEx.BaseInfo.Motortype) & "',"
        Sql_Str &= "" & ProductInfoEx.BaseInfo.ProductType & ","
        Sql_Str &= "" & ProductInfoEx.BaseInfo.ProductSize & ","
        Sql_Str &= "" & ProductInfoEx.BaseInfo.Phase & ","
        Sql_Str &= "" & ProductInfoEx.BaseInfo.Pole & ","
        Sql_Str &= "'" & SqlText(ProductInfoEx.BaseInfo.Voltage) & "',"
        Sql_Str &= "'" & SqlText(ProductInfoEx.BaseInfo.Frequency) & "',"
        Sql_Str &= "'" & SqlText(ProductInfoEx.BaseInfo.Power) & "',"
        Sql_Str &= "'" & SqlText(ProductInfoEx.BaseInfo.Current) & "',"
        Sql_Str &= "'" & SqlText(ProductInfoEx.BaseInfo.AirFlow) & "',"
        Sql_Str &= "'" & SqlText(ProductInfoEx.BaseInfo.Speed) & "',"
        Sql_Str &= "" & ProductInfoEx.BaseInfo.Capacitor & ","
        Sql_Str &= "'" & SqlText(ProductInfoEx.BaseInfo.Noise) & "',"
        Sql_Str &= "" & ProductInfoEx.BaseInfo.AmbTempMin & ","
        Sql_Str &= "" & ProductInfoEx.BaseInfo.AmbTempMax & ","
        Sql_Str &= "" & ProductInfoEx.BaseInfo.Weight & ","
        Sql_Str &= "'" & SqlText(ProductInfoEx.BaseInfo.Insulation) & "',"
        Sql_Str &= "'" & SqlText(ProductInfoEx.BaseInfo.ProtectionLevel) & "',"
        Sql_Str &= "'" & SqlText(ProductInfoEx.BaseInfo.OperationMode) & "',"
        Sql_Str &= "'" & SqlText(ProductInfoEx.BaseInfo.ErP) & "',"
        Sql_Str &= "" & ProductInfoEx.BaseInfo.Wheeltype & ","
        Sql_Str &= "" & ProductInfoEx.BaseInfo.BladeType & ","
        Sql_Str &= "" & ProductInfoEx.BaseInfo.InletType & ","
        Sql_Str &= "" & ProductInfoEx.BaseInfo.BladesCount & ","
        Sql_Str &= "" & ProductInfoEx.BaseInfo.MaskType & ","
        Sql_Str &= "" & ProductInfoEx.BaseInfo.SquarePlate & ","
        Sql_Str &= "" & ProductInfoEx.BaseInfo.RoundNozzle & ","
        Sql_Str &= "" & ProductInfoEx.BaseInfo.Rotation & ","
        Sql_Str &= "" & ProductInfoEx.BaseInfo.Volute & ","
        Sql_Str &= "" & ProductInfoEx.BaseInfo.AirCollector & ","
        Sql_Str &= "" & ProductInfoEx.BaseInfo.Chassis & ","
        Sql_Str &= "" & ProductInfoEx.BaseInfo.Bracket & ","
        Sql_Str &= "" & ProductInfoEx.BaseInfo.Panel & ","
        Sql_Str &= "" & ProductInfoEx.BaseInfo.Controler & ","
        Sql_Str &= "" & ProductInfoEx.BaseInfo.ImpellerMaterial & ","
        Sql_Str &= "" & ProductInfoEx.BaseInfo.Price & ","
        Sql_Str &= "'" & SqlText(ProductInfoEx.BaseInfo.Memo) & "',"
        Sql_Str &= "" & ProductInfoEx.BaseInfo.PhotoID & ","
        Sql_Str &= "" & ProductInfoEx.BaseInfo.WiringID & ","
        Sql_Str &= "" & ProductInfoEx.BaseInfo.DrawingID & ","
        Sql_Str &= "" & ProductInfoEx.BaseInfo.SchematicID & ","
        Sql_Str &= "" & ProductInfoEx.BaseInfo.NamePlateID & ","
        Sql_Str &= "" & ProductInfoEx.BaseInfo.FanHeight & ","
        Sql_Str &= "" & ProductInfoEx.BaseInfo.FanWidth & ","
        Sql_Str &= "" & ProductInfoEx.BaseInfo.FanDeepth & ","
        Sql_Str &= "" & ProductInfoEx.BaseInfo.MotorStruct & ","
        Sql_Str &= "'" & SqlText(ProductInfoEx.BaseInfo.MotorName) & "',"
        ' The dates are built by Format just above and contain no quotes, so they are inserted
        ' without SqlText.
        Sql_Str &= "'" & ProductInfoEx.BaseInfo.CreateDate & "',"
        Sql_Str &= "'" & ProductInfoEx.BaseInfo.LastModified & "',"
        Sql_Str &= "'" & SqlText(ProductInfoEx.BaseInfo.ChangeLog) & "',"
        Sql_Str &= "" & ProductInfoEx.BaseInfo.WiringID_EN & ","
        Sql_Str &= "" & ProductInfoEx.BaseInfo.ImpellerDiameter & ","
        Sql_Str &= "" & ProductInfoEx.BaseInfo.KValue & ","
        Sql_Str &= "" & ProductInfoEx.BaseInfo.SFPClass & ","
        Sql_Str &= "" & ProductInfoEx.BaseInfo.Application & ")"
        ' Only a negative result counts as failure here; a result of 0 still continues to the
        ' FanExtInfo insert.
        If EXEC_CMD(1, Sql_Str, Ret_Str, Err_Str) < 0 Then
            ResultInfo = Err_Str.ToString
            Return 0
        End If

        ' The companion row is keyed by the same product name. After the name and the caller's
        ' IsChecked, the fixed literals 0, 1 and '' fill the next three columns of
        ' m_FanExtInfoField in order, followed by Connection and CableExit.
        Sql_Str = "insert into FanExtInfo" & m_FanExtInfoField & " values("
        Sql_Str &= "'" & SqlText(ProductInfoEx.BaseInfo.ProductName) & "',"
        Sql_Str &= "" & CInt(ProductInfoEx.IsChecked) & ","
        Sql_Str &= "0,"
        Sql_Str &= "1,"
        Sql_Str &= "'',"
        Sql_Str &= "'" & SqlText(ProductInfoEx.Connection) & "',"
        Sql_Str &= "" & ProductInfoEx.CableExit & ")"
        If EXEC_CMD(1, Sql_Str, Ret_Str, Err_Str) < 0 Then
            ResultInfo = Err_Str.ToString
            Return 0
        End If

        ' Reads back the row number of the row just inserted by looking it up by name.
        If EXEC_CMD(GetData, "select [rowid] from faninfo where productname='" & SqlText(ProductInfoEx.BaseInfo.ProductName) & "'", Ret_Str, Err_Str) < 0 Then
            ResultInfo = Err_Str.ToString
            Return 0
        Else
            ' The new row number is stored in ProductID and is also what the function returns, so
            ' success yields a row id rather than a record count.
            ProductInfoEx.BaseInfo.ProductID = CInt(Ret_Str.ToString)
            ResultInfo = "OK"
            ' The database log entry is written only after all three statements have succeeded.
            WriteDBLog("新增产品型号-->" & ProductInfoEx.BaseInfo.ProductName)
            Return CInt(Ret_Str.ToString)
        End If

    End Function

    ''' <summary>
    ''' 更新一组产品信息(根据Name)
    ''' </summary>
    ''' <param name="ProductName">已存在的产品名称</param>
    ''' <param name="ProductInfoEx">扩展的产品信息</param>
    ''' <param name="ResultInfo">执行结果消息</param>
    ''' <returns>≤0执行失败，>0:执行成功的记录数</returns>
    Public Function UpdateProductInfoByName(ByVal ProductName As String, ByVal ProductInfoEx As ProductExtendInfo, ByRef ResultInfo As String) As Integer
        WriteLog(System.Reflection.MethodBase.GetCurrentMethod.Name) 'dll日志。
        Dim Sql_Str As String = ""
        Dim Ret_Str As New StringBuilder(40000)
        Dim Err_Str As New StringBuilder(4000)

        ' IsProductExist decides between updating and inserting, and also writes ResultInfo.
        Dim IsExist As Integer = IsProductExist(ProductName, ResultInfo)
        If IsExist > 0 Then


            ' The new entry is placed before the log text carried in BaseInfo.ChangeLog, so the
            ' caller must pass the existing log for the history to be kept.
            Dim New_ChangeLog As String = MakeChangeLog("Data Updated.") & vbNewLine & ProductInfoEx.BaseInfo.ChangeLog
            ' The combined log is passed through StrLimit with 1000 and vbNewLine before it is
            ' stored.
            New_ChangeLog = StrLimit(New_ChangeLog, 1000, vbNewLine)


            ' CreateDate is not part of the update, so the original creation time stays in the
            ' row.
            ProductInfoEx.BaseInfo.LastModified = Format(Now(), "yyyy-MM-dd HH:mm:ss")


            ' Most columns share the property name, but ProductSize maps to [Size], InletType to
            ' [Inlet] and ImpellerMaterial to [WheelMaterial].
            Sql_Str = "update FanInfo set "
            ' The new name comes from BaseInfo while the WHERE clause uses the ProductName
            ' argument, so a product can be renamed by passing its old name here.
            Sql_Str &= "[ProductName]='" & SqlText(ProductInfoEx.BaseInfo.ProductName) & "',"
            Sql_Str &= "[Motortype]='" & SqlText(ProductInfoEx.BaseInfo.Motortype) & "',"
            Sql_Str &= "[ProductType]=" & ProductInfoEx.BaseInfo.ProductType & ","
            Sql_Str &= "[Size]=" & ProductInfoEx.BaseInfo.ProductSize & ","
            Sql_Str &= "[Phase]=" & ProductInfoEx.BaseInfo.Phase & ","
            Sql_Str &= "[Pole]=" & ProductInfoEx.BaseInfo.Pole & ","
            Sql_Str &= "[Voltage]='" & SqlText(ProductInfoEx.BaseInfo.Voltage) & "',"
            Sql_Str &= "[Frequency]='" & SqlText(ProductInfoEx.BaseInfo.Frequency) & "',"
            Sql_Str &= "[Power]='" & SqlText(ProductInfoEx.BaseInfo.Power) & "',"
            Sql_Str &= "[Current]='" & SqlText(ProductInfoEx.BaseInfo.Current) & "',"
            Sql_Str &= "[AirFlow]='" & SqlText(ProductInfoEx.BaseInfo.AirFlow) & "',"
            Sql_Str &= "[Speed]='" & SqlText(ProductInfoEx.BaseInfo.Speed) & "',"
            Sql_Str &= "[Capacitor]=" & ProductInfoEx.BaseInfo.Capacitor & ","
            Sql_Str &= "[Noise]='" & SqlText(ProductInfoEx.BaseInfo.Noise) & "',"
            Sql_Str &= "[AmbTempMin]=" & ProductInfoEx.BaseInfo.AmbTempMin & ","
            Sql_Str &= "[AmbTempMax]=" & ProductInfoEx.BaseInfo.AmbTempMax & ","
            Sql_Str &= "[Weight]=" & ProductInfoEx.BaseInfo.Weight & ","
            Sql_Str &= "[Insulation]='" & SqlText(ProductInfoEx.BaseInfo.Insulation) & "',"
            Sql_Str &= "[ProtectionLevel]='" & SqlText(ProductInfoEx.BaseInfo.ProtectionLevel) & "',"
            Sql_Str &= "[OperationMode]='" & SqlText(ProductInfoEx.BaseInfo.OperationMode) & "',"
            Sql_Str &= "[ErP]='" & SqlText(ProductInfoEx.BaseInfo.ErP) & "',"
            Sql_Str &= "[Wheeltype]=" & ProductInfoEx.BaseInfo.Wheeltype & ","
            Sql_Str &= "[BladeType]=" & ProductInfoEx.BaseInfo.BladeType & ","
            Sql_Str &= "[Inlet]=" & ProductInfoEx.BaseInfo.InletType & ","
            Sql_Str &= "[BladesCount]=" & ProductInfoEx.BaseInfo.BladesCount & ","
            Sql_Str &= "[MaskType]=" & ProductInfoEx.BaseInfo.MaskType & ","
            Sql_Str &= "[SquarePlate]=" & ProductInfoEx.BaseInfo.SquarePlate & ","
            Sql_Str &= "[RoundNozzle]=" & ProductInfoEx.BaseInfo.RoundNozzle & ","
            Sql_Str &= "[Rotation]=" & ProductInfoEx.BaseInfo.Rotation & ","
            Sql_Str &= "[Volute]=" & ProductInfoEx.BaseInfo.Volute & ","
            Sql_Str &= "[AirCollector]=" & ProductInfoEx.BaseInfo.AirCollector & ","
            Sql_Str &= "[Chassis]=" & ProductInfoEx.BaseInfo.Chassis & ","
            Sql_Str &= "[Bracket]=" & ProductInfoEx.BaseInfo.Bracket & ","
            Sql_Str &= "[Panel]=" & ProductInfoEx.BaseInfo.Panel & ","
            Sql_Str &= "[Controler]=" & ProductInfoEx.BaseInfo.Controler & ","
            Sql_Str &= "[WheelMaterial]=" & ProductInfoEx.BaseInfo.ImpellerMaterial & ","
            Sql_Str &= "[Price]=" & ProductInfoEx.BaseInfo.Price & ","
            Sql_Str &= "[Memo]='" & SqlText(ProductInfoEx.BaseInfo.Memo) & "',"
            Sql_Str &= "[PhotoID]=" & ProductInfoEx.BaseInfo.PhotoID & ","
            Sql_Str &= "[WiringID]=" & ProductInfoEx.BaseInfo.WiringID & ","
            Sql_Str &= "[DrawingID]=" & ProductInfoEx.BaseInfo.DrawingID & ","
            Sql_Str &= "[SchematicID]=" & ProductInfoEx.BaseInfo.SchematicID & ","
            Sql_Str &= "[NamePlateID]=" & ProductInfoEx.BaseInfo.NamePlateID & ","
            Sql_Str &= "[FanHeight]=" & ProductInfoEx.BaseInfo.FanHeight & ","
            Sql_Str &= "[FanWidth]=" & ProductInfoEx.BaseInfo.FanWidth & ","
            Sql_Str &= "[FanDeepth]=" & ProductInfoEx.BaseInfo.FanDeepth & ","
            Sql_Str &= "[MotorStruct]=" & ProductInfoEx.BaseInfo.MotorStruct & ","
            Sql_Str &= "[MotorName]='" & SqlText(ProductInfoEx.BaseInfo.MotorName) & "',"
            Sql_Str &= "[LastModified]='" & ProductInfoEx.BaseInfo.LastModified & "',"
            Sql_Str &= "[ChangeLog]='" & SqlText(New_ChangeLog) & "',"
            Sql_Str &= "[WiringID_EN]=" & ProductInfoEx.BaseInfo.WiringID_EN & ","
            Sql_Str &= "[ImpellerDiameter]=" & ProductInfoEx.BaseInfo.ImpellerDiameter & ","
            Sql_Str &= "[KValue]=" & ProductInfoEx.BaseInfo.KValue & ","
            Sql_Str &= "[SFPClass]=" & ProductInfoEx.BaseInfo.SFPClass & ","
            Sql_Str &= "[Application]=" & ProductInfoEx.BaseInfo.Application
            ' Matches on the original name passed in, not the possibly changed
            ' BaseInfo.ProductName.
            Sql_Str &= " where [ProductName]='" & SqlText(ProductName) & "'"

            If EXEC_CMD(1, Sql_Str, Ret_Str, Err_Str) < 0 Then
                ResultInfo = Err_Str.ToString
                Return 0
            End If

            ' Checks for an existing FanExtInfo row under the original name to choose between
            ' updating and inserting it.
            Sql_Str = "select [ProductName] from FanExtInfo where [ProductName]='" & SqlText(ProductName) & "'"
            If EXEC_CMD(GetData, Sql_Str, Ret_Str, Err_Str) > 0 Then
                ' Only Connection and CableExit are changed; IsChecked and the other FanExtInfo
                ' columns keep their stored values.
                Sql_Str = "update FanExtInfo set "
                Sql_Str &= "[Connection]='" & SqlText(ProductInfoEx.Connection) & "',"
                Sql_Str &= "[CableExit]=" & ProductInfoEx.CableExit
                Sql_Str &= " where [ProductName]='" & SqlText(ProductName) & "'"
            Else
                ' The inserted companion row uses the new name and stores IsChecked as 0,
                ' regardless of ProductInfoEx.IsChecked.
                Sql_Str = "insert into FanExtInfo" & m_FanExtInfoField & " values("
                Sql_Str &= "'" & SqlText(ProductInfoEx.BaseInfo.ProductName) & "',"
                Sql_Str &= "0,"
                Sql_Str &= "0,"
                Sql_Str &= "1,"
                Sql_Str &= "'',"
                Sql_Str &= "'" & SqlText(ProductInfoEx.Connection) & "',"
                Sql_Str &= "" & ProductInfoEx.CableExit & ")"
            End If
            If EXEC_CMD(1, Sql_Str, Ret_Str, Err_Str) < 0 Then
                ResultInfo = Err_Str.ToString
                Return 0
            End If
        Else
            ' When the name is not found (any result from IsProductExist that is not positive),
            ' the product is inserted instead. The caller then gets AddProductInfo's row id and
            ' its ResultInfo, and the update log line is skipped.
            Return AddProductInfo(ProductInfoEx, ResultInfo)
        End If
        WriteDBLog("成功更新产品信息-->" & ProductInfoEx.BaseInfo.ProductName)
        ResultInfo = "OK"
        ' Returns the value from IsProductExist, not the number of rows the UPDATE changed.
        Return IsExist
    End Function

    ''' <summary>
    ''' SQL字符串常量转义（单引号加倍）
    ''' </summary>
    Private Shared Function SqlText(ByVal Value As String) As String
        ' Doubles every single quote so the value can sit inside a quoted SQL literal; for
        ' example, Fan's becomes Fan''s.
        Return Replace(Value, "'", "''")
    End Function
#End Region

End Class
