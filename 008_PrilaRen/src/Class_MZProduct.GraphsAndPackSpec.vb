' Reads and writes per-product records in a database through EXEC_CMD, covering three areas: the
' review flag with its change-log entry, five libraries of stored graphics, and a wide bilingual
' packing-specification row. Every SQL string is built by concatenation, with text passed through
' SqlStr and numbers through CStr. The EXEC_CMD result is read the same way throughout: above zero
' means rows came back, zero means none, and below zero means failure with the message left in the
' error builder. A graphic type number (1 to 5) picks the same table in AddGraph, ChangeGraph,
' GetGraphByID and GetGraphByName. GetPackSpecData_EC and UpdatePackSpecData_EC share one column
' order for the packing-spec row.
Imports System.Text

Partial Public Class Class_MZProduct
#Region "私有成员"
    '装箱信息表字段  ProductName,MaxCurrent,MaxPower,MaxSpeed,ControlBox_Ch,ControlBox_En,MotorDesc_Ch,MotorDesc_En,SpeedSet_Ch,SpeedSet_En,
    'SpeedFeed_Ch,SpeedFeed_En,CLineSpec_Ch,CLineSpec_En,ClineBlue_Ch,ClineBlue_En,CLineYellow_Ch,CLineYellow_En,CLineRed_Ch,CLineRed_En,
    'CLineWhite_Ch,CLineWhite_En,PLineSpec_Ch,PLineSpec_En,PLineBrown_Ch,PLineBrown_En,PLineBlue_Ch,PLineBlue_En,PLineBlack_Ch,PLineBlack_En,
    'PLineYGreen_Ch,PLineYGreen_En,Edition,FigureNo,MaterialNo,Weight,Number,Ratio,NamePlateID,
    'Ext1_Title_CH,Ext1_Title_EN,Ext1_Desc_CH,Ext1_Desc_EN,Ext2_Title_CH,Ext2_Title_EN,Ext2_Desc_CH,Ext2_Desc_EN,
    'Ext3_Title_CH,Ext3_Title_EN,Ext3_Desc_CH,Ext3_Desc_EN,Ext4_Title_CH,Ext4_Title_EN,Ext4_Desc_CH,Ext4_Desc_EN,Ext5_Title_CH,Ext5_Title_EN,Ext5_Desc_CH,Ext5_Desc_EN,Reserve

    '实物图表字段，PhotoID, PhotoDesc, PhotoData

    '外形图表字段，DrawingID, DrawingDesc, DrawingData

    '铭牌图片表字段，NamePlateID, NamePlateDesc, NamePlateData

    '原理图片表字段，SchematicID, SchematicDesc, SchematicData

    '接线图片表字段，WiringID, WiringDesc, WiringData

    Private Shared Function SqlStr(ByVal Value As String) As String
        ' Doubles each single quote so a value can sit inside a '...' SQL literal, so 5' cable
        ' becomes 5'' cable. Every text value this class splices into SQL goes through here.
        ' Integers are spliced with CStr and are not quoted.
        Return Replace(Value, "'", "''")
    End Function

#End Region

    ''' <summary>
    ''' Sets IsChecked for a product in FanExtInfo, then prepends an entry to the product's FanInfo
    ''' change log. The new log is returned through ChangeLog. Returns True only when both the flag
    ''' write and the log write report a result of zero or more.
    ''' </summary>
    Public Function SetProductInfoChecked(ByVal ProductName As String, ByVal CheckStatus As Integer, ByRef ChangeLog As String) As Boolean
        Class_Function.WriteLog(System.Reflection.MethodBase.GetCurrentMethod().Name)
        Dim strLog As String
        Dim sbErr As StringBuilder
        Dim sbResult As New StringBuilder(4000)
        sbErr = New StringBuilder(4000)
        Dim strSQL As String = ""
        strLog = ""
        ' The row count from this probe chooses the statement: any existing FanExtInfo row is
        ' updated, otherwise a new row is inserted with just ProductName and IsChecked. The status
        ' goes in as a bare number, for example 1 becomes IsChecked=1.
        strSQL = "select [IsChecked] from FanExtInfo where ProductName='" & SqlStr(ProductName) & "'"
        Dim sbChangeLog As StringBuilder
        If EXEC_CMD(GetData, strSQL, sbResult, sbErr) > 0 Then
            strSQL = "update FanExtInfo set IsChecked=" & CStr(CheckStatus) & " where ProductName='" & SqlStr(ProductName) & "'"
        Else
            strSQL = "Insert into FanExtInfo(ProductName, IsChecked) values('" & SqlStr(ProductName) & "'," & CStr(CheckStatus) & ")"
        End If
        ' The change log is touched only after the flag write succeeds. If this write fails, the
        ' method returns False and FanInfo is left alone.
        If EXEC_CMD(1, strSQL, sbResult, sbErr) >= 0 Then
            sbChangeLog = New StringBuilder(4000)
            ' The result code of this read is not checked. Whatever EXEC_CMD leaves in sbChangeLog
            ' becomes the tail of the new log.
            EXEC_CMD(GetData, "select [ChangeLog] from FanInfo where [Productname]='" & SqlStr(ProductName) & "'", sbChangeLog, sbErr)
            ' The new entry is placed in front of the old text with a vbCrLf between them, so the
            ' newest entry comes first. For a status other than 1 or 0, neither branch runs:
            ' ChangeLog keeps the value the caller passed in, and strLog stays empty.
            If CheckStatus = 1 Then
                ChangeLog = Class_Function.MakeChangeLog("Data confirmed.") & vbCrLf & sbChangeLog.ToString()
                strLog = ProductName & "-->审核通过"
            ElseIf CheckStatus = 0 Then
                ChangeLog = Class_Function.MakeChangeLog("Data confirmation cancelled.") & vbCrLf & sbChangeLog.ToString()
                strLog = ProductName & "-->审核被取消"
            End If
            ' The combined text goes through StrLimit with a limit of 1000 and vbCrLf as the
            ' separator before it is stored. The value returned through ChangeLog is this limited
            ' form, which matches what is written.
            ChangeLog = Class_Function.StrLimit(ChangeLog, 1000, vbCrLf)
            strSQL = "update FanInfo set [ChangeLog]='" & SqlStr(ChangeLog) & "' where [ProductName]='" & SqlStr(ProductName) & "'"
            If EXEC_CMD(1, strSQL, sbResult, sbErr) >= 0 Then
                ' The database log entry is written only after both the flag and the change log
                ' are stored.
                WriteDBLog(strLog)
            Else
                Return False
            End If
            Return True
        End If
        ' Reached only when the FanExtInfo update or insert failed.
        Return False
    End Function

    ''' <summary>
    ''' Stores a new graphic of the given type and returns its new ID. Returns -1 if the type is not
    ''' 1 to 5 or if the final data write fails.
    ''' </summary>
    Public Function AddGraph(ByVal GraphType As Integer, ByVal GraphFileName As String, ByVal GraphDesc As String) As Integer
        Class_Function.WriteLog(System.Reflection.MethodBase.GetCurrentMethod().Name)
        Dim sbErr As New StringBuilder(4000)
        Dim intID As Integer
        Dim sbResult As New StringBuilder(4000)
        Dim strSQL As String = ""
        intID = 0
        ' Type numbers: 1 FanPhotoLib, 2 WiringLib, 3 FanDrawingLib, 4 SchematicLib, 5
        ' NamePlateLib. Each case runs the same steps against its own table and ID column. This
        ' numbering differs from the order of the table list in the header comment, so use these
        ' cases as the reference.
        Select Case GraphType
            Case 1
                ' The new ID is one more than the current maximum. If the maximum read back is 41,
                ' the row gets 42. When the query finds nothing, or returns an empty string as on
                ' an empty table, the ID is 0.
                If EXEC_CMD(GetData, "select max(PhotoID) from FanPhotoLib", sbResult, sbErr) > 0 Then
                    If sbResult.ToString() <> "" Then
                        intID = CInt(sbResult.ToString()) + 1
                    Else
                        intID = 0
                    End If
                Else
                    intID = 0
                End If
                ' The row is created in two steps. First an insert writes the ID and escaped
                ' description with NULL data, using the column list in m_FanPhotoLibField. Then an
                ' update fills the data column through the ? parameter. The insert's own result is
                ' not checked, so only the second step decides what is returned.
                strSQL = "Insert into FanPhotoLib" & m_FanPhotoLibField & " values( " & CStr(intID) & ",'" & SqlStr(GraphDesc) & "',NULL)"
                EXEC_CMD(1, strSQL, sbResult, sbErr)
                strSQL = "Update FanPhotoLib set [PhotoData]=? where [PhotoID]=" & CStr(intID)
                ' The builder still holds text from the max query. It is cleared so that only the
                ' file name reaches the ? parameter.
                sbResult.Clear()
                sbResult.Append(GraphFileName)
                ' Mode 2 is the call that carries the builder's content for the ? placeholder. The
                ' ID comes back only if this write succeeds; if it fails, control falls out of the
                ' Select and returns -1.
                If EXEC_CMD(2, strSQL, sbResult, sbErr) >= 0 Then
                    WriteDBLog("添加实物图，ID=" & CStr(intID))
                    Return intID
                End If
            Case 2
                ' Same steps as case 1, against WiringLib with WiringID and WiringData.
                If EXEC_CMD(GetData, "select max(WiringID) from WiringLib", sbResult, sbErr) > 0 Then
                    If sbResult.ToString() <> "" Then
                        intID = CInt(sbResult.ToString()) + 1
                    Else
                        intID = 0
                    End If
                Else
                    intID = 0
                End If
                strSQL = "Insert into WiringLib" & m_WiringLibField & " values( " & CStr(intID) & ",'" & SqlStr(GraphDesc) & "',NULL)"
                EXEC_CMD(1, strSQL, sbResult, sbErr)
                strSQL = "Update WiringLib set [WiringData]=? where [WiringID]=" & CStr(intID)
                sbResult.Clear()
                sbResult.Append(GraphFileName)
                If EXEC_CMD(2, strSQL, sbResult, sbErr) >= 0 Then
                    WriteDBLog("添加接线图，ID=" & CStr(intID))
                    Return intID
                End If
            Case 3
                ' Same steps as case 1, against FanDrawingLib with DrawingID and DrawingData.
                If EXEC_CMD(GetData, "select max(DrawingID) from FanDrawingLib", sbResult, sbErr) > 0 Then
                    If sbResult.ToString() <> "" Then
                        intID = CInt(sbResult.ToString()) + 1
                    Else
                        intID = 0
                    End If
                Else
                    intID = 0
                End If
                strSQL = "Insert into FanDrawingLib" & m_FanDrawingLibField & " values( " & CStr(intID) & ",'" & SqlStr(GraphDesc) & "',NULL)"
                EXEC_CMD(1, strSQL, sbResult, sbErr)
                strSQL = "Update FanDrawingLib set [DrawingData]=? where [DrawingID]=" & CStr(intID)
                sbResult.Clear()
                sbResult.Append(GraphFileName)
                If EXEC_CMD(2, strSQL, sbResult, sbErr) >= 0 Then
                    WriteDBLog("添加外形图，ID=" & CStr(intID))
                    Return intID
                End If
            Case 4
                ' Same steps as case 1, against SchematicLib with SchematicID and SchematicData.
                If EXEC_CMD(GetData, "select max(SchematicID) from SchematicLib", sbResult, sbErr) > 0 Then
                    If sbResult.ToString() <> "" Then
                        intID = CInt(sbResult.ToString()) + 1
                    Else
                        intID = 0
                    End If
                Else
                    intID = 0
                End If
                strSQL = "Insert into SchematicLib" & m_SchematicLibField & " values( " & CStr(intID) & ",'" & SqlStr(GraphDesc) & "',NULL)"
                EXEC_CMD(1, strSQL, sbResult, sbErr)
                strSQL = "Update SchematicLib set [SchematicData]=? where [SchematicID]=" & CStr(intID)
                sbResult.Clear()
                sbResult.Append(GraphFileName)
                If EXEC_CMD(2, strSQL, sbResult, sbErr) >= 0 Then
                    WriteDBLog("添加接线原理图，ID=" & CStr(intID))
                    Return intID
                End If
            Case 5
                ' Same steps as case 1, against NamePlateLib with NamePlateID and NamePlateData.
                If EXEC_CMD(GetData, "select max(NamePlateID) from NamePlateLib", sbResult, sbErr) > 0 Then
                    If sbResult.ToString() <> "" Then
                        intID = CInt(sbResult.ToString()) + 1
                    Else
                        intID = 0
                    End If
                Else
                    intID = 0
                End If
                strSQL = "Insert into NamePlateLib" & m_NamePlateLibField & " values( " & CStr(intID) & ",'" & SqlStr(GraphDesc) & "',NULL)"
                EXEC_CMD(1, strSQL, sbResult, sbErr)
                strSQL = "Update NamePlateLib set [NamePlateData]=? where [NamePlateID]=" & CStr(intID)
                sbResult.Clear()
                sbResult.Append(GraphFileName)
                If EXEC_CMD(2, strSQL, sbResult, sbErr) >= 0 Then
                    WriteDBLog("添加铭牌图，ID=" & CStr(intID))
                    Return intID
                End If
        End Select
        ' Reached for any type outside 1 to 5, and for any case whose data write returned below
        ' zero.
        Return -1
    End Function

    ''' <summary>
    ''' Replaces the stored data of an existing graphic, using the same type numbering and mode-2
    ''' parameter write as AddGraph. The description and ID are left unchanged. Returns False for an
    ''' unknown type or a failed write.
    ''' </summary>
    Public Function ChangeGraph(ByVal GraphType As Integer, ByVal GraphID As Integer, ByVal GraphFileName As String) As Boolean
        Class_Function.WriteLog(System.Reflection.MethodBase.GetCurrentMethod().Name)
        Dim sbErr As New StringBuilder(4000)
        Dim sbData As New StringBuilder(4000)
        Dim strSQL As String = ""
        Select Case GraphType
            Case 1
                ' Only the data column is targeted. The row for this ID is expected to exist
                ' already, as created by AddGraph.
                strSQL = "Update FanPhotoLib set [PhotoData]=? where [PhotoID]=" & CStr(GraphID)
                sbData.Clear()
                sbData.Append(GraphFileName)
                If EXEC_CMD(2, strSQL, sbData, sbErr) >= 0 Then
                    WriteDBLog("更改实物图，ID=" & CStr(GraphID))
                    Return True
                End If
            Case 2
                strSQL = "Update WiringLib set [WiringData]=? where [WiringID]=" & CStr(GraphID)
                sbData.Clear()
                sbData.Append(GraphFileName)
                If EXEC_CMD(2, strSQL, sbData, sbErr) >= 0 Then
                    WriteDBLog("更改接线图，ID=" & CStr(GraphID))
                    Return True
                End If
            Case 3
                strSQL = "Update FanDrawingLib set [DrawingData]=? where [DrawingID]=" & CStr(GraphID)
                sbData.Clear()
                sbData.Append(GraphFileName)
                If EXEC_CMD(2, strSQL, sbData, sbErr) >= 0 Then
                    WriteDBLog("更改外形图，ID=" & CStr(GraphID))
                    Return True
                End If
            Case 4
                strSQL = "Update SchematicLib set [SchematicData]=? where [SchematicID]=" & CStr(GraphID)
                sbData.Clear()
                sbData.Append(GraphFileName)
                If EXEC_CMD(2, strSQL, sbData, sbErr) >= 0 Then
                    WriteDBLog("更改接线原理图，ID=" & CStr(GraphID))
                    Return True
                End If
            Case 5
                strSQL = "Update NamePlateLib set [NamePlateData]=? where [NamePlateID]=" & CStr(GraphID)
                sbData.Clear()
                sbData.Append(GraphFileName)
                If EXEC_CMD(2, strSQL, sbData, sbErr) >= 0 Then
                    WriteDBLog("更改铭牌图，ID=" & CStr(GraphID))
                    Return True
                End If
        End Select
        Return False
    End Function

    ''' <summary>
    ''' Reads a graphic through EXEC_CMD mode 4 and returns the text that EXEC_CMD leaves in sbData.
    ''' Returns an empty string when the call fails.
    ''' </summary>
    Public Function GetGraphByID(ByVal GraphType As Integer, ByVal GraphID As Integer) As String
        Class_Function.WriteLog(System.Reflection.MethodBase.GetCurrentMethod().Name)
        Dim strSQL As String
        Dim sbErr As StringBuilder
        Dim strResult As String = ""
        Dim sbData As New StringBuilder(4000)
        sbErr = New StringBuilder(4000)
        strSQL = ""
        sbData.Clear()
        ' This Select has no Case Else. For a type outside 1 to 5, EXEC_CMD is called with an
        ' empty command and an empty buffer.
        Select Case GraphType
            Case 1
                strSQL = "select [PhotoData] from FanPhotolib where [PhotoID]=" & CStr(GraphID)
                ' Before the call, the buffer is preloaded with a type prefix plus the ID, for
                ' example Photo7 for type 1 and ID 7. Mode 4 receives this text along with the
                ' query, and the method returns whatever the buffer holds afterwards.
                sbData.Append("Photo" & CStr(GraphID))
            Case 2
                strSQL = "select [WiringData] from WiringLib where [WiringID]=" & CStr(GraphID)
                sbData.Append("Wiring" & CStr(GraphID))
            Case 3
                strSQL = "select [DrawingData] from FanDrawinglib where [DrawingID]=" & CStr(GraphID)
                sbData.Append("Drawing" & CStr(GraphID))
            Case 4
                strSQL = "select [SchematicData] from Schematiclib where [SchematicID]=" & CStr(GraphID)
                sbData.Append("Schematic" & CStr(GraphID))
            Case 5
                strSQL = "select [NamePlateData] from NamePlatelib where [NamePlateID]=" & CStr(GraphID)
                sbData.Append("NamePlate" & CStr(GraphID))
        End Select
        ' Only a negative result discards the buffer. A result of zero still returns the buffer's
        ' content.
        If EXEC_CMD(4, strSQL, sbData, sbErr) >= 0 Then
            strResult = sbData.ToString()
        End If
        Return strResult
    End Function

    ''' <summary>
    ''' Looks up which graphic ID a product refers to, then delegates to GetGraphByID. For example,
    ''' type 3 reads DrawingID from the product's FanInfo row and fetches that drawing.
    ''' </summary>
    Public Function GetGraphByName(ByVal FanName As String, ByVal GraphType As Integer) As String
        Class_Function.WriteLog(System.Reflection.MethodBase.GetCurrentMethod().Name)
        Dim strSQL As String
        Dim sbErr As StringBuilder
        Dim intID As Integer
        Dim sbResult As New StringBuilder(4000)
        sbErr = New StringBuilder(4000)
        strSQL = ""
        intID = 0
        Select Case GraphType
            Case 1
                strSQL = "select [PhotoID] from FanInfo where [ProductName]='" & SqlStr(FanName) & "'"
            Case 2
                strSQL = "select [WiringID] from FanInfo where [ProductName]='" & SqlStr(FanName) & "'"
            Case 3
                strSQL = "select [DrawingID] from FanInfo where [ProductName]='" & SqlStr(FanName) & "'"
            Case 4
                strSQL = "select [SchematicID] from FanInfo where [ProductName]='" & SqlStr(FanName) & "'"
            Case 5
                strSQL = "select [NamePlateID] from FanInfo where [ProductName]='" & SqlStr(FanName) & "'"
            Case Else
                ' An unknown type returns an empty string before any query runs.
                Return ""
        End Select
        If EXEC_CMD(GetData, strSQL, sbResult, sbErr) > 0 Then
            ' The text read back is converted with CInt. This assumes the ID column holds an
            ' integer value for the product.
            intID = CInt(sbResult.ToString())
        Else
            ' Returns an empty string when the product has no FanInfo row or the read fails.
            Return ""
        End If
        Return GetGraphByID(GraphType, intID)
    End Function

    ''' <summary>
    ''' Loads one product's ECPackSpec row into ECSpecData. Returns OK on success, a fixed message
    ''' when the name is empty or no row is found, and otherwise the error text from EXEC_CMD. In
    ''' every case other than OK, ECSpecData is set to Nothing.
    ''' </summary>
    Public Function GetPackSpecData_EC(ByVal ProductName As String, ByRef ECSpecData As Class_MZProduct.PackSpecData_EC) As String
        Class_Function.WriteLog(System.Reflection.MethodBase.GetCurrentMethod().Name)
        Dim strSQL As String
        Dim sbErr As StringBuilder
        Dim strResult As String
        Dim sbResult As New StringBuilder(40000)
        sbErr = New StringBuilder(4000)
        Dim intRet As Integer
        Dim strItems() As String = Nothing
        strSQL = ""
        strResult = "OK"
        If ProductName = "" Then
            ECSpecData = Nothing
            Return "ProductName is NULL!"
        End If
        strSQL = "select * from ECPackSpec where [ProductName]='" & SqlStr(ProductName) & "'"
        ' The result code splits into three cases below: above zero, the row is mapped; zero, the
        ' row is missing; below zero, the query failed.
        intRet = EXEC_CMD(GetData, strSQL, sbResult, sbErr)
        If intRet > 0 Then
            ' The row comes back as one string with # between columns. Indices 0 to 58 follow the
            ' column order in the header comment. This relies on select * returning columns in
            ' that order and on no stored value containing #, which would shift every later field.
            strItems = Split(sbResult.ToString(), "#")
            ECSpecData.ProductName = strItems(0)
            ECSpecData.MaxCurrent = strItems(1)
            ECSpecData.MaxPower = strItems(2)
            ECSpecData.MaxSpeed = strItems(3)
            ECSpecData.ControlBox_Ch = strItems(4)
            ECSpecData.ControlBox_En = strItems(5)
            ECSpecData.MotorDesc_Ch = strItems(6)
            ECSpecData.MotorDesc_En = strItems(7)
            ECSpecData.SpeedSet_Ch = strItems(8)
            ECSpecData.SpeedSet_En = strItems(9)
            ECSpecData.SpeedFeed_Ch = strItems(10)
            ECSpecData.SpeedFeed_En = strItems(11)
            ECSpecData.CLineSpec_Ch = strItems(12)
            ECSpecData.CLineSpec_En = strItems(13)
            ECSpecData.ClineBlue_Ch = strItems(14)
            ECSpecData.ClineBlue_En = strItems(15)
            ECSpecData.CLineYellow_Ch = strItems(16)
            ECSpecData.CLineYellow_En = strItems(17)
            ECSpecData.CLineRed_Ch = strItems(18)
            ECSpecData.CLineRed_En = strItems(19)
            ECSpecData.CLineWhite_Ch = strItems(20)
            ECSpecData.CLineWhite_En = strItems(21)
            ECSpecData.PLineSpec_Ch = strItems(22)
            ECSpecData.PLineSpec_En = strItems(23)
            ECSpecData.PLineBrown_Ch = strItems(24)
            ECSpecData.PLineBrown_En = strItems(25)
            ECSpecData.PLineBlue_Ch = strItems(26)
            ECSpecData.PLineBlue_En = strItems(27)
            ECSpecData.PLineBlack_Ch = strItems(28)
            ECSpecData.PLineBlack_En = strItems(29)
            ECSpecData.PLineYGreen_Ch = strItems(30)
            ECSpecData.PLineYGreen_En = strItems(31)
            ECSpecData.Edition = strItems(32)
            ECSpecData.FigureNo = strItems(33)
            ECSpecData.MaterialNo = strItems(34)
            ECSpecData.Weight = strItems(35)
            ECSpecData.Number = strItems(36)
            ECSpecData.Ratio = strItems(37)
            ' NamePlateID is the one numeric field, so it is converted with CInt. Every other
            ' field is copied as text.
            ECSpecData.NamePlateID = CInt(strItems(38))
            ECSpecData.Ext1_Title_CH = strItems(39)
            ECSpecData.Ext1_Title_EN = strItems(40)
            ECSpecData.Ext1_Desc_CH = strItems(41)
            ECSpecData.Ext1_Desc_EN = strItems(42)
            ECSpecData.Ext2_Title_CH = strItems(43)
            ECSpecData.Ext2_Title_EN = strItems(44)
            ECSpecData.Ext2_Desc_CH = strItems(45)
            ECSpecData.Ext2_Desc_EN = strItems(46)
            ECSpecData.Ext3_Title_CH = strItems(47)
            ECSpecData.Ext3_Title_EN = strItems(48)
            ECSpecData.Ext3_Desc_CH = strItems(49)
            ECSpecData.Ext3_Desc_EN = strItems(50)
            ECSpecData.Ext4_Title_CH = strItems(51)
            ECSpecData.Ext4_Title_EN = strItems(52)
            ECSpecData.Ext4_Desc_CH = strItems(53)
            ECSpecData.Ext4_Desc_EN = strItems(54)
            ECSpecData.Ext5_Title_CH = strItems(55)
            ECSpecData.Ext5_Title_EN = strItems(56)
            ECSpecData.Ext5_Desc_CH = strItems(57)
            ' Index 58 is the last one read. The Reserve column that follows in the header list is
            ' not mapped.
            ECSpecData.Ext5_Desc_EN = strItems(58)
        ElseIf intRet = 0 Then
            strResult = "Data not found!"
            ' Both failure branches set the output to Nothing, so callers must test the returned
            ' string before using ECSpecData.
            ECSpecData = Nothing
        Else
            strResult = sbErr.ToString()
            ECSpecData = Nothing
        End If
        Return strResult
    End Function

    ''' <summary>
    ''' Saves a packing-spec record, updating the row if the product already has one and inserting
    ''' it otherwise. Returns OK on success or the error text from EXEC_CMD.
    ''' </summary>
    Public Function UpdatePackSpecData_EC(ByVal ECSpecData As Class_MZProduct.PackSpecData_EC) As String
        Class_Function.WriteLog(System.Reflection.MethodBase.GetCurrentMethod().Name)
        Dim strSQL As String = ""
        Dim strLog As String
        Dim sbErr As StringBuilder
        Dim sbResult As New StringBuilder(40000)
        sbErr = New StringBuilder(4000)
        strLog = ""
        strSQL = "select * from ECPackSpec where ProductName='" & SqlStr(ECSpecData.ProductName) & "'"
        ' A row count above zero selects the update. Zero or an error both lead to the insert.
        If EXEC_CMD(GetData, strSQL, sbResult, sbErr) > 0 Then
            ' The update writes every column except ProductName, which is used only in the where
            ' clause: 58 assignments in the same order as the read.
            strSQL = "update ECPackSpec set "
            strSQL = strSQL & "[MaxCurrent]='" & SqlStr(ECSpecData.MaxCurrent) & "',"
            strSQL = strSQL & "[MaxPower]='" & SqlStr(ECSpecData.MaxPower) & "',"
            strSQL = strSQL & "[MaxSpeed]='" & SqlStr(ECSpecData.MaxSpeed) & "',"
            strSQL = strSQL & "[ControlBox_Ch]='" & SqlStr(ECSpecData.ControlBox_Ch) & "',"
            strSQL = strSQL & "[ControlBox_En]='" & SqlStr(ECSpecData.ControlBox_En) & "',"
            strSQL = strSQL & "[MotorDesc_Ch]='" & SqlStr(ECSpecData.MotorDesc_Ch) & "',"
            strSQL = strSQL & "[MotorDesc_En]='" & SqlStr(ECSpecData.MotorDesc_En) & "',"
            strSQL = strSQL & "[SpeedSet_Ch]='" & SqlStr(ECSpecData.SpeedSet_Ch) & "',"
            strSQL = strSQL & "[SpeedSet_En]='" & SqlStr(ECSpecData.SpeedSet_En) & "',"
            strSQL = strSQL & "[SpeedFeed_Ch]='" & SqlStr(ECSpecData.SpeedFeed_Ch) & "',"
            strSQL = strSQL & "[SpeedFeed_En]='" & SqlStr(ECSpecData.SpeedFeed_En) & "',"
            strSQL = strSQL & "[CLineSpec_Ch]='" & SqlStr(ECSpecData.CLineSpec_Ch) & "',"
            strSQL = strSQL & "[CLineSpec_En]='" & SqlStr(ECSpecData.CLineSpec_En) & "',"
            strSQL = strSQL & "[ClineBlue_Ch]='" & SqlStr(ECSpecData.ClineBlue_Ch) & "',"
            strSQL = strSQL & "[ClineBlue_En]='" & SqlStr(ECSpecData.ClineBlue_En) & "',"
            strSQL = strSQL & "[CLineYellow_Ch]='" & SqlStr(ECSpecData.CLineYellow_Ch) & "',"
            strSQL = strSQL & "[CLineYellow_En]='" & SqlStr(ECSpecData.CLineYellow_En) & "',"
            strSQL = strSQL & "[CLineRed_Ch]='" & SqlStr(ECSpecData.CLineRed_Ch) & "',"
            strSQL = strSQL & "[CLineRed_En]='" & SqlStr(ECSpecData.CLineRed_En) & "',"
            strSQL = strSQL & "[CLineWhite_Ch]='" & SqlStr(ECSpecData.CLineWhite_Ch) & "',"
            strSQL = strSQL & "[CLineWhite_En]='" & SqlStr(ECSpecData.CLineWhite_En) & "',"
            strSQL = strSQL & "[PLineSpec_Ch]='" & SqlStr(ECSpecData.PLineSpec_Ch) & "',"
            strSQL = strSQL & "[PLineSpec_En]='" & SqlStr(ECSpecData.PLineSpec_En) & "',"
            strSQL = strSQL & "[PLineBrown_Ch]='" & SqlStr(ECSpecData.PLineBrown_Ch) & "',"
            strSQL = strSQL & "[PLineBrown_En]='" & SqlStr(ECSpecData.PLineBrown_En) & "',"
            strSQL = strSQL & "[PLineBlue_Ch]='" & SqlStr(ECSpecData.PLineBlue_Ch) & "',"
            strSQL = strSQL & "[PLineBlue_En]='" & SqlStr(ECSpecData.PLineBlue_En) & "',"
            strSQL = strSQL & "[PLineBlack_Ch]='" & SqlStr(ECSpecData.PLineBlack_Ch) & "',"
            strSQL = strSQL & "[PLineBlack_En]='" & SqlStr(ECSpecData.PLineBlack_En) & "',"
            strSQL = strSQL & "[PLineYGreen_Ch]='" & SqlStr(ECSpecData.PLineYGreen_Ch) & "',"
            strSQL = strSQL & "[PLineYGreen_En]='" & SqlStr(ECSpecData.PLineYGreen_En) & "',"
            strSQL = strSQL & "[Edition]='" & SqlStr(ECSpecData.Edition) & "',"
            strSQL = strSQL & "[FigureNo]='" & SqlStr(ECSpecData.FigureNo) & "',"
            strSQL = strSQL & "[MaterialNo]='" & SqlStr(ECSpecData.MaterialNo) & "',"
            strSQL = strSQL & "[Weight]='" & SqlStr(ECSpecData.Weight) & "',"
            strSQL = strSQL & "[Number]='" & SqlStr(ECSpecData.Number) & "',"
            strSQL = strSQL & "[Ratio]='" & SqlStr(ECSpecData.Ratio) & "',"
            ' NamePlateID is spliced as a bare integer with no quotes, unlike the text columns.
            strSQL = strSQL & "[NamePlateID]=" & CStr(ECSpecData.NamePlateID) & ","
            strSQL = strSQL & "[Ext1_Title_CH]='" & SqlStr(ECSpecData.Ext1_Title_CH) & "',"
            strSQL = strSQL & "[Ext1_Title_EN]='" & SqlStr(ECSpecData.Ext1_Title_EN) & "',"
            strSQL = strSQL & "[Ext1_Desc_CH]='" & SqlStr(ECSpecData.Ext1_Desc_CH) & "',"
            strSQL = strSQL & "[Ext1_Desc_EN]='" & SqlStr(ECSpecData.Ext1_Desc_EN) & "',"
            strSQL = strSQL & "[Ext2_Title_CH]='" & SqlStr(ECSpecData.Ext2_Title_CH) & "',"
            strSQL = strSQL & "[Ext2_Title_EN]='" & SqlStr(ECSpecData.Ext2_Title_EN) & "',"
            strSQL = strSQL & "[Ext2_Desc_CH]='" & SqlStr(ECSpecData.Ext2_Desc_CH) & "',"
            strSQL = strSQL & "[Ext2_Desc_EN]='" & SqlStr(ECSpecData.Ext2_Desc_EN) & "',"
            strSQL = strSQL & "[Ext3_Title_CH]='" & SqlStr(ECSpecData.Ext3_Title_CH) & "',"
            strSQL = strSQL & "[Ext3_Title_EN]='" & SqlStr(ECSpecData.Ext3_Title_EN) & "',"
            strSQL = strSQL & "[Ext3_Desc_CH]='" & SqlStr(ECSpecData.Ext3_Desc_CH) & "',"
            strSQL = strSQL & "[Ext3_Desc_EN]='" & SqlStr(ECSpecData.Ext3_Desc_EN) & "',"
            strSQL = strSQL & "[Ext4_Title_CH]='" & SqlStr(ECSpecData.Ext4_Title_CH) & "',"
            strSQL = strSQL & "[Ext4_Title_EN]='" & SqlStr(ECSpecData.Ext4_Title_EN) & "',"
            strSQL = strSQL & "[Ext4_Desc_CH]='" & SqlStr(ECSpecData.Ext4_Desc_CH) & "',"
            strSQL = strSQL & "[Ext4_Desc_EN]='" & SqlStr(ECSpecData.Ext4_Desc_EN) & "',"
            strSQL = strSQL & "[Ext5_Title_CH]='" & SqlStr(ECSpecData.Ext5_Title_CH) & "',"
            strSQL = strSQL & "[Ext5_Title_EN]='" & SqlStr(ECSpecData.Ext5_Title_EN) & "',"
            strSQL = strSQL & "[Ext5_Desc_CH]='" & SqlStr(ECSpecData.Ext5_Desc_CH) & "',"
            strSQL = strSQL & "[Ext5_Desc_EN]='" & SqlStr(ECSpecData.Ext5_Desc_EN) & "'"
            ' ProductName is the key, so a renamed product would insert a new row instead of
            ' updating the old one.
            strSQL = strSQL & " where [ProductName]='" & SqlStr(ECSpecData.ProductName) & "'"
            strLog = ECSpecData.ProductName & "-->成功更新装箱规格书数据."
        Else
            ' The insert supplies 59 values, ProductName through Ext5_Desc_EN, in header order.
            ' They must line up one-for-one with the column list in m_ECPackSpecField. Reserve
            ' gets no value here.
            strSQL = "insert into ECPackSpec" & m_ECPackSpecField & " values("
            strSQL = strSQL & "'" & SqlStr(ECSpecData.ProductName) & "',"
            strSQL = strSQL & "'" & SqlStr(ECSpecData.MaxCurrent) & "',"
            strSQL = strSQL & "'" & SqlStr(ECSpecData.MaxPower) & "',"
            strSQL = strSQL & "'" & SqlStr(ECSpecData.MaxSpeed) & "',"
            strSQL = strSQL & "'" & SqlStr(ECSpecData.ControlBox_Ch) & "',"
            strSQL = strSQL & "'" & SqlStr(ECSpecData.ControlBox_En) & "',"
            strSQL = strSQL & "'" & SqlStr(ECSpecData.MotorDesc_Ch) & "',"
            strSQL = strSQL & "'" & SqlStr(ECSpecData.MotorDesc_En) & "',"
            strSQL = strSQL & "'" & SqlStr(ECSpecData.SpeedSet_Ch) & "',"
            strSQL = strSQL & "'" & SqlStr(ECSpecData.SpeedSet_En) & "',"
            strSQL = strSQL & "'" & SqlStr(ECSpecData.SpeedFeed_Ch) & "',"
            strSQL = strSQL & "'" & SqlStr(ECSpecData.SpeedFeed_En) & "',"
            strSQL = strSQL & "'" & SqlStr(ECSpecData.CLineSpec_Ch) & "',"
            strSQL = strSQL & "'" & SqlStr(ECSpecData.CLineSpec_En) & "',"
            strSQL = strSQL & "'" & SqlStr(ECSpecData.ClineBlue_Ch) & "',"
            strSQL = strSQL & "'" & SqlStr(ECSpecData.ClineBlue_En) & "',"
            strSQL = strSQL & "'" & SqlStr(ECSpecData.CLineYellow_Ch) & "',"
            strSQL = strSQL & "'" & SqlStr(ECSpecData.CLineYellow_En) & "',"
            strSQL = strSQL & "'" & SqlStr(ECSpecData.CLineRed_Ch) & "',"
            strSQL = strSQL & "'" & SqlStr(ECSpecData.CLineRed_En) & "',"
            strSQL = strSQL & "'" & SqlStr(ECSpecData.CLineWhite_Ch) & "',"
            strSQL = strSQL & "'" & SqlStr(ECSpecData.CLineWhite_En) & "',"
            strSQL = strSQL & "'" & SqlStr(ECSpecData.PLineSpec_Ch) & "',"
            strSQL = strSQL & "'" & SqlStr(ECSpecData.PLineSpec_En) & "',"
            strSQL = strSQL & "'" & SqlStr(ECSpecData.PLineBrown_Ch) & "',"
            strSQL = strSQL & "'" & SqlStr(ECSpecData.PLineBrown_En) & "',"
            strSQL = strSQL & "'" & SqlStr(ECSpecData.PLineBlue_Ch) & "',"
            strSQL = strSQL & "'" & SqlStr(ECSpecData.PLineBlue_En) & "',"
            strSQL = strSQL & "'" & SqlStr(ECSpecData.PLineBlack_Ch) & "',"
            strSQL = strSQL & "'" & SqlStr(ECSpecData.PLineBlack_En) & "',"
            strSQL = strSQL & "'" & SqlStr(ECSpecData.PLineYGreen_Ch) & "',"
            strSQL = strSQL & "'" & SqlStr(ECSpecData.PLineYGreen_En) & "',"
            strSQL = strSQL & "'" & SqlStr(ECSpecData.Edition) & "',"
            strSQL = strSQL & "'" & SqlStr(ECSpecData.FigureNo) & "',"
            strSQL = strSQL & "'" & SqlStr(ECSpecData.MaterialNo) & "',"
            strSQL = strSQL & "'" & SqlStr(ECSpecData.Weight) & "',"
            strSQL = strSQL & "'" & SqlStr(ECSpecData.Number) & "',"
            strSQL = strSQL & "'" & SqlStr(ECSpecData.Ratio) & "',"
            ' As in the update, NamePlateID goes in as an unquoted number.
            strSQL = strSQL & CStr(ECSpecData.NamePlateID) & ","
            strSQL = strSQL & "'" & SqlStr(ECSpecData.Ext1_Title_CH) & "',"
            strSQL = strSQL & "'" & SqlStr(ECSpecData.Ext1_Title_EN) & "',"
            strSQL = strSQL & "'" & SqlStr(ECSpecData.Ext1_Desc_CH) & "',"
            strSQL = strSQL & "'" & SqlStr(ECSpecData.Ext1_Desc_EN) & "',"
            strSQL = strSQL & "'" & SqlStr(ECSpecData.Ext2_Title_CH) & "',"
            strSQL = strSQL & "'" & SqlStr(ECSpecData.Ext2_Title_EN) & "',"
            strSQL = strSQL & "'" & SqlStr(ECSpecData.Ext2_Desc_CH) & "',"
            strSQL = strSQL & "'" & SqlStr(ECSpecData.Ext2_Desc_EN) & "',"
            strSQL = strSQL & "'" & SqlStr(ECSpecData.Ext3_Title_CH) & "',"
            strSQL = strSQL & "'" & SqlStr(ECSpecData.Ext3_Title_EN) & "',"
            strSQL = strSQL & "'" & SqlStr(ECSpecData.Ext3_Desc_CH) & "',"
            strSQL = strSQL & "'" & SqlStr(ECSpecData.Ext3_Desc_EN) & "',"
            strSQL = strSQL & "'" & SqlStr(ECSpecData.Ext4_Title_CH) & "',"
            strSQL = strSQL & "'" & SqlStr(ECSpecData.Ext4_Title_EN) & "',"
            strSQL = strSQL & "'" & SqlStr(ECSpecData.Ext4_Desc_CH) & "',"
            strSQL = strSQL & "'" & SqlStr(ECSpecData.Ext4_Desc_EN) & "',"
            strSQL = strSQL & "'" & SqlStr(ECSpecData.Ext5_Title_CH) & "',"
            strSQL = strSQL & "'" & SqlStr(ECSpecData.Ext5_Title_EN) & "',"
            strSQL = strSQL & "'" & SqlStr(ECSpecData.Ext5_Desc_CH) & "',"
            strSQL = strSQL & "'" & SqlStr(ECSpecData.Ext5_Desc_EN) & "')"
            strLog = ECSpecData.ProductName & "-->成功添加装箱规格书数据."
        End If
        ' Whichever statement was built runs here, and the database log gets the matching update
        ' or insert message only when the result is zero or more.
        If EXEC_CMD(1, strSQL, sbResult, sbErr) >= 0 Then
            WriteDBLog(strLog)
            Return "OK"
        End If
        ' On failure, the caller receives whatever text EXEC_CMD placed in sbErr.
        Return sbErr.ToString()
    End Function

End Class
