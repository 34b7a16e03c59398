' Writes and removes fan test records in the database: test sessions in TestInfo, their measured
' points in TestData, and product rows in FanInfo and FanExtInfo. It also looks up whether a
' product exists, type descriptions and a checked flag. The methods build one SQL text by
' concatenation, doubling single quotes in quoted string values, and pass it to EXEC_CMD, which
' fills a result and an error StringBuilder. Mode 1 is used for writes and GetData for reads. The
' update methods first probe for the row and fall back to the matching Add method when it is not
' found. Deletes remove child TestData rows before TestInfo rows, because TestData is selected by
' TestID.
Imports System.Text
Partial Public Class Class_MZProduct
#Region "Add function For Test"

    ''' <summary>
    ''' Removes the product's rows from both FanInfo and FanExtInfo, sending the two deletes as one
    ''' command text joined by a semicolon. It does not touch TestInfo or TestData;
    ''' DelTestDataByName handles those. Returns True and ResultInfo "OK" only when EXEC_CMD returns
    ''' 0; otherwise ResultInfo carries the error text.
    ''' </summary>
    Public Function DelProductInfoByName(ByVal ProductName As String, ByRef ResultInfo As String) As Boolean
        ' Logs the running method's name, taken by reflection.
        WriteLog(System.Reflection.MethodBase.GetCurrentMethod().Name)

        Dim ExecCMD As String
        ' EXEC_CMD fills these buffers; 4000 is only the initial capacity, and StringBuilder grows
        ' past it as needed.
        Dim Result As New StringBuilder(4000)
        Dim ErrInfo As New StringBuilder(4000)

        ' Doubling each single quote keeps the name inside its SQL literal, e.g. A'B is sent as
        ' 'A''B'.
        ExecCMD = "Delete From FanInfo where [ProductName]= '" & Replace(ProductName, "'", "''") & "';" & _
                    "Delete From FanExtInfo where [ProductName]= '" & Replace(ProductName, "'", "''") & "'"
        ' For mode 1 the code treats a return of 0 as success and anything else as failure.
        If EXEC_CMD(1, ExecCMD, Result, ErrInfo) = 0 Then
            WriteDBLog("成功删除产品型号信息-->" & ProductName)
            ResultInfo = "OK"
            DelProductInfoByName = True
        Else
            ResultInfo = ErrInfo.ToString
            DelProductInfoByName = False
        End If
    End Function
    ''' <summary>
    ''' Inserts one test session row. The values are positional, so their order must match the
    ''' column list held in m_TestInfoField. Connection comes right after Memo here, before the Lw_B
    ''' and Lp_B values.
    ''' </summary>
    Public Function AddTestInfo(ByVal TestInfo As TestInfo, ByRef ResultInfo As String) As Boolean
        WriteLog(System.Reflection.MethodBase.GetCurrentMethod().Name)

        Dim ExecCMD As String
        Dim Result As New StringBuilder(4000)
        Dim ErrInfo As New StringBuilder(4000)
        ExecCMD = "insert into TestInfo" & m_TestInfoField & " values("
        ExecCMD = ExecCMD & "'" & Replace(TestInfo.TestID, "'", "''") & "',"
        ExecCMD = ExecCMD & "'" & Replace(TestInfo.ProductName, "'", "''") & "',"
        ' The date and numeric fields go through CType, which formats with the current culture.
        ' The date is quoted, while numbers are written unquoted.
        ExecCMD = ExecCMD & "'" & CType(TestInfo.TestDate, String) & "',"
        ExecCMD = ExecCMD & "'" & Replace(TestInfo.Tester, "'", "''") & "',"
        ExecCMD = ExecCMD & CType(TestInfo.Voltage, String) & ","
        ExecCMD = ExecCMD & CType(TestInfo.Frequency, String) & ","
        ExecCMD = ExecCMD & CType(TestInfo.Capacitor, String) & ","
        ExecCMD = ExecCMD & CType(TestInfo.OutletSize, String) & ","
        ExecCMD = ExecCMD & CType(TestInfo.OutletArea, String) & ","
        ExecCMD = ExecCMD & CType(TestInfo.Temperature, String) & ","
        ExecCMD = ExecCMD & CType(TestInfo.Humidity, String) & ","
        ExecCMD = ExecCMD & CType(TestInfo.BaroPressure, String) & ","
        ExecCMD = ExecCMD & CType(TestInfo.Density, String) & ","
        ExecCMD = ExecCMD & "'" & Replace(TestInfo.Memo, "'", "''") & "',"
        ExecCMD = ExecCMD & "'" & Replace(TestInfo.Connection, "'", "''") & "',"
        ' Nine Lw_B values follow: the eight octave bands F63 to F8000, then LA. Lp_B follows in
        ' the same order, and its LA closes the values list.
        ExecCMD = ExecCMD & CType(TestInfo.Lw_B.L_Octave.F63, String) & ","
        ExecCMD = ExecCMD & CType(TestInfo.Lw_B.L_Octave.F125, String) & ","
        ExecCMD = ExecCMD & CType(TestInfo.Lw_B.L_Octave.F250, String) & ","
        ExecCMD = ExecCMD & CType(TestInfo.Lw_B.L_Octave.F500, String) & ","
        ExecCMD = ExecCMD & CType(TestInfo.Lw_B.L_Octave.F1000, String) & ","
        ExecCMD = ExecCMD & CType(TestInfo.Lw_B.L_Octave.F2000, String) & ","
        ExecCMD = ExecCMD & CType(TestInfo.Lw_B.L_Octave.F4000, String) & ","
        ExecCMD = ExecCMD & CType(TestInfo.Lw_B.L_Octave.F8000, String) & ","
        ExecCMD = ExecCMD & CType(TestInfo.Lw_B.LA, String) & ","
        ExecCMD = ExecCMD & CType(TestInfo.Lp_B.L_Octave.F63, String) & ","
        ExecCMD = ExecCMD & CType(TestInfo.Lp_B.L_Octave.F125, String) & ","
        ExecCMD = ExecCMD & CType(TestInfo.Lp_B.L_Octave.F250, String) & ","
        ExecCMD = ExecCMD & CType(TestInfo.Lp_B.L_Octave.F500, String) & ","
        ExecCMD = ExecCMD & CType(TestInfo.Lp_B.L_Octave.F1000, String) & ","
        ExecCMD = ExecCMD & CType(TestInfo.Lp_B.L_Octave.F2000, String) & ","
        ExecCMD = ExecCMD & CType(TestInfo.Lp_B.L_Octave.F4000, String) & ","
        ExecCMD = ExecCMD & CType(TestInfo.Lp_B.L_Octave.F8000, String) & ","
        ExecCMD = ExecCMD & CType(TestInfo.Lp_B.LA, String) & ")"
        ' On success a database log entry records the product name and the test ID.
        If EXEC_CMD(1, ExecCMD, Result, ErrInfo) = 0 Then
            WriteDBLog("成功添加测试信息，产品名称=" & TestInfo.ProductName & " 测试编号=" & TestInfo.TestID)
            ResultInfo = "OK"
            AddTestInfo = True
        Else
            ResultInfo = ErrInfo.ToString
            AddTestInfo = False
        End If
    End Function
    ''' <summary>
    ''' Upserts a session: if GetTestInfoByID returns False, the record is inserted through
    ''' AddTestInfo and that result is returned; otherwise every column is overwritten. The TestID
    ''' argument selects the existing row while TestInfo.TestID is written into it, so a different
    ''' value renames the row. This method does not change TestData rows that refer to the old ID.
    ''' </summary>
    Public Function UpdateTestInfoByTestID(ByVal TestID As String, ByVal TestInfo As TestInfo, ByRef ResultInfo As String) As Boolean
        WriteLog(System.Reflection.MethodBase.GetCurrentMethod().Name)

        Dim ExecCMD As String
        Dim ErrInfo As New StringBuilder(4000)
        Dim Result As New StringBuilder(4000)
        ' Serves only as the output target of the existence check; its contents are not used
        ' afterwards.
        Dim TestInfoRead As New TestInfo
        ' Any False from the lookup, not just a missing row, leads to an insert, and AddTestInfo
        ' then sets ResultInfo.
        If GetTestInfoByID(TestID, TestInfoRead, ResultInfo) = False Then Return AddTestInfo(TestInfo, ResultInfo)

        'Update
        ExecCMD = "update TestInfo set "
        ExecCMD = ExecCMD & "[TestID]='" & Replace(TestInfo.TestID, "'", "''") & "',"
        ExecCMD = ExecCMD & "[ProductName]='" & Replace(TestInfo.ProductName, "'", "''") & "',"
        ExecCMD = ExecCMD & "[TestDate]='" & CType(TestInfo.TestDate, String) & "',"
        ExecCMD = ExecCMD & "[Tester]='" & Replace(TestInfo.Tester, "'", "''") & "',"
        ExecCMD = ExecCMD & "[Voltage]=" & CType(TestInfo.Voltage, String) & ","
        ExecCMD = ExecCMD & "[Frequency]=" & CType(TestInfo.Frequency, String) & ","
        ExecCMD = ExecCMD & "[Capacitor]=" & CType(TestInfo.Capacitor, String) & ","
        ExecCMD = ExecCMD & "[OutletSize]=" & CType(TestInfo.OutletSize, String) & ","
        ExecCMD = ExecCMD & "[OutletArea]=" & CType(TestInfo.OutletArea, String) & ","
        ExecCMD = ExecCMD & "[Temperature]=" & CType(TestInfo.Temperature, String) & ","
        ExecCMD = ExecCMD & "[Humidity]=" & CType(TestInfo.Humidity, String) & ","
        ExecCMD = ExecCMD & "[BaroPressure]=" & CType(TestInfo.BaroPressure, String) & ","
        ExecCMD = ExecCMD & "[Density]=" & CType(TestInfo.Density, String) & ","
        ExecCMD = ExecCMD & "[Memo]='" & Replace(TestInfo.Memo, "'", "''") & "',"
        ' Column names are given explicitly here, so the order of the SET pairs does not matter,
        ' unlike in the positional insert.
        ExecCMD = ExecCMD & "[Lw63_B]=" & CType(TestInfo.Lw_B.L_Octave.F63, String) & ","
        ExecCMD = ExecCMD & "[Lw125_B]=" & CType(TestInfo.Lw_B.L_Octave.F125, String) & ","
        ExecCMD = ExecCMD & "[Lw250_B]=" & CType(TestInfo.Lw_B.L_Octave.F250, String) & ","
        ExecCMD = ExecCMD & "[Lw500_B]=" & CType(TestInfo.Lw_B.L_Octave.F500, String) & ","
        ExecCMD = ExecCMD & "[Lw1000_B]=" & CType(TestInfo.Lw_B.L_Octave.F1000, String) & ","
        ExecCMD = ExecCMD & "[Lw2000_B]=" & CType(TestInfo.Lw_B.L_Octave.F2000, String) & ","
        ExecCMD = ExecCMD & "[Lw4000_B]=" & CType(TestInfo.Lw_B.L_Octave.F4000, String) & ","
        ExecCMD = ExecCMD & "[Lw8000_B]=" & CType(TestInfo.Lw_B.L_Octave.F8000, String) & ","
        ExecCMD = ExecCMD & "[LwA_B]=" & CType(TestInfo.Lw_B.LA, String) & ","
        ExecCMD = ExecCMD & "[Lp63_B]=" & CType(TestInfo.Lp_B.L_Octave.F63, String) & ","
        ExecCMD = ExecCMD & "[Lp125_B]=" & CType(TestInfo.Lp_B.L_Octave.F125, String) & ","
        ExecCMD = ExecCMD & "[Lp250_B]=" & CType(TestInfo.Lp_B.L_Octave.F250, String) & ","
        ExecCMD = ExecCMD & "[Lp500_B]=" & CType(TestInfo.Lp_B.L_Octave.F500, String) & ","
        ExecCMD = ExecCMD & "[Lp1000_B]=" & CType(TestInfo.Lp_B.L_Octave.F1000, String) & ","
        ExecCMD = ExecCMD & "[Lp2000_B]=" & CType(TestInfo.Lp_B.L_Octave.F2000, String) & ","
        ExecCMD = ExecCMD & "[Lp4000_B]=" & CType(TestInfo.Lp_B.L_Octave.F4000, String) & ","
        ExecCMD = ExecCMD & "[Lp8000_B]=" & CType(TestInfo.Lp_B.L_Octave.F8000, String) & ","
        ExecCMD = ExecCMD & "[LpA_B]=" & CType(TestInfo.Lp_B.LA, String) & ","
        ' The WHERE clause uses the TestID argument, not TestInfo.TestID.
        ExecCMD = ExecCMD & "[Connection]='" & Replace(TestInfo.Connection, "'", "''") & "' where [TestID]='" & Replace(TestID, "'", "''") & "'"
        If EXEC_CMD(1, ExecCMD, Result, ErrInfo) = 0 Then
            WriteDBLog("成功更新测试信息，ID=" & TestID)
            ResultInfo = "OK"
            UpdateTestInfoByTestID = True
        Else
            ResultInfo = ErrInfo.ToString
            UpdateTestInfoByTestID = False
        End If

    End Function
    ''' <summary>
    ''' Deletes a session and its measured points. Returns 0 on success, -1 if deleting from
    ''' TestData failed, -2 if deleting from TestInfo failed and -3 if an exception was thrown.
    ''' ResultInfo holds "OK" or the error text.
    ''' </summary>
    Public Function DelTestInfoByID(ByVal TestID As String, ByRef ResultInfo As String) As Integer
        WriteLog(System.Reflection.MethodBase.GetCurrentMethod().Name)

        Dim ExecCMD As String
        Dim Result As New StringBuilder(4000)
        Dim ErrInfo As New StringBuilder(4000)
        Try
            ' TestData goes first; if the second delete then fails, these rows have already been
            ' deleted and stay deleted.
            ExecCMD = "Delete From TestData where [TestID]= '" & Replace(TestID, "'", "''") & "'"
            If EXEC_CMD(1, ExecCMD, Result, ErrInfo) <> 0 Then
                ResultInfo = ErrInfo.ToString
                DelTestInfoByID = -1
                Exit Function
            End If
            ExecCMD = "Delete From TestInfo where [TestID]= '" & Replace(TestID, "'", "''") & "'"
            If EXEC_CMD(1, ExecCMD, Result, ErrInfo) <> 0 Then
                ResultInfo = ErrInfo.ToString
                DelTestInfoByID = -2
                Exit Function
            End If
        Catch ex As Exception
            ' Shows the exception in a message box, then also returns its text through ResultInfo.
            MsgBox(ex.Message)
            ResultInfo = ex.Message
            Return -3
        End Try
        WriteDBLog("成功删除测试编号为" & TestID & "对应的测试信息及数据")
        ResultInfo = "OK"
        Return 0
    End Function


    'TestData Functions:
    ''' <summary>
    ''' Inserts one measured point. No database log entry is written on success, unlike the session
    ''' methods.
    ''' </summary>
    Public Function AddTestData(ByVal TestData As TestData, ByRef ResultInfo As String) As Boolean
        WriteLog(System.Reflection.MethodBase.GetCurrentMethod().Name)

        Dim ExecCMD As String
        Dim Result As New StringBuilder(4000)
        Dim ErrInfo As New StringBuilder(4000)
        ' Positional insert: the values must follow the column order in m_TestDataField, which
        ' here places AuxFan between the Lw_In block and the Lp_In block.
        ExecCMD = "insert into TestData" & m_TestDataField & " values("
        ExecCMD = ExecCMD & "'" & Replace(TestData.TestDataID, "'", "''") & "',"
        ExecCMD = ExecCMD & "'" & Replace(TestData.TestID, "'", "''") & "',"
        ' Numeric fields are unquoted; CType formats them with the current culture.
        ExecCMD = ExecCMD & CType(TestData.Current, String) & ","
        ExecCMD = ExecCMD & CType(TestData.Power, String) & ","
        ExecCMD = ExecCMD & CType(TestData.Speed, String) & ","
        ExecCMD = ExecCMD & CType(TestData.AirFlow, String) & ","
        ExecCMD = ExecCMD & CType(TestData.StPressure, String) & ","
        ExecCMD = ExecCMD & CType(TestData.DnPressure, String) & ","
        ExecCMD = ExecCMD & CType(TestData.TotalPressure, String) & ","
        ExecCMD = ExecCMD & CType(TestData.PressureDifference, String) & ","
        ' NozzleSize is the only quoted text field besides the two IDs.
        ExecCMD = ExecCMD & "'" & Replace(TestData.NozzleSize, "'", "''") & "',"
        ExecCMD = ExecCMD & CType(TestData.Voltage, String) & ","
        ExecCMD = ExecCMD & CType(TestData.Frequency, String) & ","
        ExecCMD = ExecCMD & CType(TestData.Lw_In.L_Octave.F63, String) & ","
        ExecCMD = ExecCMD & CType(TestData.Lw_In.L_Octave.F125, String) & ","
        ExecCMD = ExecCMD & CType(TestData.Lw_In.L_Octave.F250, String) & ","
        ExecCMD = ExecCMD & CType(TestData.Lw_In.L_Octave.F500, String) & ","
        ExecCMD = ExecCMD & CType(TestData.Lw_In.L_Octave.F1000, String) & ","
        ExecCMD = ExecCMD & CType(TestData.Lw_In.L_Octave.F2000, String) & ","
        ExecCMD = ExecCMD & CType(TestData.Lw_In.L_Octave.F4000, String) & ","
        ExecCMD = ExecCMD & CType(TestData.Lw_In.L_Octave.F8000, String) & ","
        ExecCMD = ExecCMD & CType(TestData.Lw_In.LA, String) & ","
        ExecCMD = ExecCMD & CType(TestData.AuxFan, String) & ","

        ExecCMD = ExecCMD & CType(TestData.Lp_In.L_Octave.F63, String) & ","
        ExecCMD = ExecCMD & CType(TestData.Lp_In.L_Octave.F125, String) & ","
        ExecCMD = ExecCMD & CType(TestData.Lp_In.L_Octave.F250, String) & ","
        ExecCMD = ExecCMD & CType(TestData.Lp_In.L_Octave.F500, String) & ","
        ExecCMD = ExecCMD & CType(TestData.Lp_In.L_Octave.F1000, String) & ","
        ExecCMD = ExecCMD & CType(TestData.Lp_In.L_Octave.F2000, String) & ","
        ExecCMD = ExecCMD & CType(TestData.Lp_In.L_Octave.F4000, String) & ","
        ExecCMD = ExecCMD & CType(TestData.Lp_In.L_Octave.F8000, String) & ","
        ExecCMD = ExecCMD & CType(TestData.Lp_In.LA, String) & ","

        ' Lp_In above and Lp_Out here each add eight octave bands and LA; the final LA closes the
        ' values list.
        ExecCMD = ExecCMD & CType(TestData.Lp_Out.L_Octave.F63, String) & ","
        ExecCMD = ExecCMD & CType(TestData.Lp_Out.L_Octave.F125, String) & ","
        ExecCMD = ExecCMD & CType(TestData.Lp_Out.L_Octave.F250, String) & ","
        ExecCMD = ExecCMD & CType(TestData.Lp_Out.L_Octave.F500, String) & ","
        ExecCMD = ExecCMD & CType(TestData.Lp_Out.L_Octave.F1000, String) & ","
        ExecCMD = ExecCMD & CType(TestData.Lp_Out.L_Octave.F2000, String) & ","
        ExecCMD = ExecCMD & CType(TestData.Lp_Out.L_Octave.F4000, String) & ","
        ExecCMD = ExecCMD & CType(TestData.Lp_Out.L_Octave.F8000, String) & ","
        ExecCMD = ExecCMD & CType(TestData.Lp_Out.LA, String) & ")"
        If EXEC_CMD(1, ExecCMD, Result, ErrInfo) = 0 Then
            ResultInfo = "OK"
            AddTestData = True
        Else
            ResultInfo = ErrInfo.ToString
            AddTestData = False
        End If
    End Function


    ''' <summary>
    ''' Upserts one measured point: a select on TestDataID decides whether to update all columns or
    ''' to delegate to AddTestData. TestData.TestDataID is written into the row while the TestDataID
    ''' argument picks it, so the row can be given a new ID.
    ''' </summary>
    Public Function UpdateTestDataByID(ByVal TestDataID As String, ByVal TestData As TestData, ByRef ResultInfo As String) As Boolean
        WriteLog(System.Reflection.MethodBase.GetCurrentMethod().Name)

        Dim ExecCMD As String

        Dim ErrInfo As New StringBuilder(4000)
        Dim Result As New StringBuilder(4000)
        'Determin if the [TestDataID] is exist?
        ExecCMD = "select [TestDataID] from TestData where [TestDataID]='" & Replace(TestDataID, "'", "''") & "'"
        ' For GetData the code treats a positive return as a row found. Zero (no row) and a
        ' negative code (error) both fall through to the insert.
        If EXEC_CMD(GetData, ExecCMD, Result, ErrInfo) > 0 Then 'Must exist, then update it
            ExecCMD = "update TestData set "
            ExecCMD = ExecCMD & "[TestDataID]='" & Replace(TestData.TestDataID, "'", "''") & "',"
            ExecCMD = ExecCMD & "[TestID]='" & Replace(TestData.TestID, "'", "''") & "',"
            ExecCMD = ExecCMD & "[Current]=" & CType(TestData.Current, String) & ","
            ExecCMD = ExecCMD & "[Power]=" & CType(TestData.Power, String) & ","
            ExecCMD = ExecCMD & "[Speed]=" & CType(TestData.Speed, String) & ","
            ExecCMD = ExecCMD & "[AirFlow]=" & CType(TestData.AirFlow, String) & ","
            ' Table column names differ from the property names here: StPressure maps to
            ' StaticPressure and DnPressure to DynamicPressure.
            ExecCMD = ExecCMD & "[StaticPressure]=" & CType(TestData.StPressure, String) & ","
            ExecCMD = ExecCMD & "[DynamicPressure]=" & CType(TestData.DnPressure, String) & ","
            ExecCMD = ExecCMD & "[TotalPressure]=" & CType(TestData.TotalPressure, String) & ","
            ExecCMD = ExecCMD & "[PressureDifference]=" & CType(TestData.PressureDifference, String) & ","
            ExecCMD = ExecCMD & "[NozzleSize]='" & Replace(TestData.NozzleSize, "'", "''") & "',"
            ExecCMD = ExecCMD & "[Voltage]=" & CType(TestData.Voltage, String) & ","
            ExecCMD = ExecCMD & "[Frequency]=" & CType(TestData.Frequency, String) & ","
            ExecCMD = ExecCMD & "[Lw63_In]=" & CType(TestData.Lw_In.L_Octave.F63, String) & ","
            ExecCMD = ExecCMD & "[Lw125_In]=" & CType(TestData.Lw_In.L_Octave.F125, String) & ","
            ExecCMD = ExecCMD & "[Lw250_In]=" & CType(TestData.Lw_In.L_Octave.F250, String) & ","
            ExecCMD = ExecCMD & "[Lw500_In]=" & CType(TestData.Lw_In.L_Octave.F500, String) & ","
            ExecCMD = ExecCMD & "[Lw1000_In]=" & CType(TestData.Lw_In.L_Octave.F1000, String) & ","
            ExecCMD = ExecCMD & "[Lw2000_In]=" & CType(TestData.Lw_In.L_Octave.F2000, String) & ","
            ExecCMD = ExecCMD & "[Lw4000_In]=" & CType(TestData.Lw_In.L_Octave.F4000, String) & ","
            ExecCMD = ExecCMD & "[Lw8000_In]=" & CType(TestData.Lw_In.L_Octave.F8000, String) & ","
            ExecCMD = ExecCMD & "[LwA_In]=" & CType(TestData.Lw_In.LA, String) & ","

            ExecCMD = ExecCMD & "[Lp63_In]=" & CType(TestData.Lp_In.L_Octave.F63, String) & ","
            ExecCMD = ExecCMD & "[Lp125_In]=" & CType(TestData.Lp_In.L_Octave.F125, String) & ","
            ExecCMD = ExecCMD & "[Lp250_In]=" & CType(TestData.Lp_In.L_Octave.F250, String) & ","
            ExecCMD = ExecCMD & "[Lp500_In]=" & CType(TestData.Lp_In.L_Octave.F500, String) & ","
            ExecCMD = ExecCMD & "[Lp1000_In]=" & CType(TestData.Lp_In.L_Octave.F1000, String) & ","
            ExecCMD = ExecCMD & "[Lp2000_In]=" & CType(TestData.Lp_In.L_Octave.F2000, String) & ","
            ExecCMD = ExecCMD & "[Lp4000_In]=" & CType(TestData.Lp_In.L_Octave.F4000, String) & ","
            ExecCMD = ExecCMD & "[Lp8000_In]=" & CType(TestData.Lp_In.L_Octave.F8000, String) & ","
            ExecCMD = ExecCMD & "[LpA_In]=" & CType(TestData.Lp_In.LA, String) & ","

            ExecCMD = ExecCMD & "[Lp63_Out]=" & CType(TestData.Lp_Out.L_Octave.F63, String) & ","
            ExecCMD = ExecCMD & "[Lp125_Out]=" & CType(TestData.Lp_Out.L_Octave.F125, String) & ","
            ExecCMD = ExecCMD & "[Lp250_Out]=" & CType(TestData.Lp_Out.L_Octave.F250, String) & ","
            ExecCMD = ExecCMD & "[Lp500_Out]=" & CType(TestData.Lp_Out.L_Octave.F500, String) & ","
            ExecCMD = ExecCMD & "[Lp1000_Out]=" & CType(TestData.Lp_Out.L_Octave.F1000, String) & ","
            ExecCMD = ExecCMD & "[Lp2000_Out]=" & CType(TestData.Lp_Out.L_Octave.F2000, String) & ","
            ExecCMD = ExecCMD & "[Lp4000_Out]=" & CType(TestData.Lp_Out.L_Octave.F4000, String) & ","
            ExecCMD = ExecCMD & "[Lp8000_Out]=" & CType(TestData.Lp_Out.L_Octave.F8000, String) & ","
            ExecCMD = ExecCMD & "[LpA_Out]=" & CType(TestData.Lp_Out.LA, String) & ","

            ExecCMD = ExecCMD & "[AuxFan]=" & CType(TestData.AuxFan, String) & " where [TestDataID]='" & Replace(TestDataID, "'", "''") & "'"
        Else
            ' Returns AddTestData's result directly, so the insert path writes no database log
            ' entry.
            Return AddTestData(TestData, ResultInfo)
        End If

        ' Only the update path reaches this point, with the UPDATE built above.
        If EXEC_CMD(1, ExecCMD, Result, ErrInfo) = 0 Then
            WriteDBLog("成功更新测试数据，ID=" & TestData.TestID)
            ResultInfo = "OK"
            UpdateTestDataByID = True
        Else
            ResultInfo = ErrInfo.ToString
            UpdateTestDataByID = False
        End If

    End Function


    ''' <summary>
    ''' Deletes all sessions of a product and their measured points, leaving FanInfo and FanExtInfo
    ''' alone. Returns the last EXEC_CMD code: a negative code from either delete, or the second
    ''' delete's code on success. An exception returns -1.
    ''' </summary>
    Public Function DelTestDataByName(ByVal ProductName As String, ByRef ResultInfo As String) As Integer
        WriteLog(System.Reflection.MethodBase.GetCurrentMethod().Name)

        Dim ExecCMD As String
        Dim Result As New StringBuilder(4000)
        Dim ErrInfo As New StringBuilder(4000)
        Dim ExecResult As Integer
        Try
            '先删除TestData
            ExecCMD = "Delete From TestData where [TestID] in (Select [TestID] From TestInfo where [ProductName]= '" & Replace(ProductName, "'", "''") & "')"
            ExecResult = EXEC_CMD(1, ExecCMD, Result, ErrInfo)
            ' Only negative codes count as failure here, unlike the other methods, which treat any
            ' nonzero code as failure.
            If ExecResult < 0 Then
                ResultInfo = ErrInfo.ToString
                DelTestDataByName = ExecResult
                Exit Function
            End If
            '再删除TestInfo
            ExecCMD = "Delete From TestInfo where [ProductName]= '" & Replace(ProductName, "'", "''") & "'"
            ExecResult = EXEC_CMD(1, ExecCMD, Result, ErrInfo)
            If ExecResult < 0 Then
                ResultInfo = ErrInfo.ToString
                ' Leaves the Try with ExecResult still negative, so the final Return passes that
                ' code on and the success log is skipped.
                Exit Try
            End If
            WriteDBLog("成功删除产品型号" & ProductName & "关联的测试信息及数据")
            ResultInfo = "OK"
        Catch ex As Exception
            MsgBox(ex.Message)
            ResultInfo = ex.Message
            Return -1
        End Try
        Return ExecResult
    End Function

    ''' <summary>
    ''' Returns the FanInfo Rowid for the product, or 0 when no row was found or the query failed. A
    ''' Rowid of 0 therefore cannot be told apart from absence.
    ''' </summary>
    Public Function IsProductExist(ByVal ProductName As String, ByRef ResultInfo As String) As Integer
        WriteLog(System.Reflection.MethodBase.GetCurrentMethod().Name)

        Dim ExecCMD As String
        Dim Result As New StringBuilder(4000)
        Dim ErrInfo As New StringBuilder(4000)
        Dim ProductRowId As Integer
        'Determin if the ProductRod is exist?
        ExecCMD = "select [Rowid] from FanInfo where [ProductName]='" & Replace(ProductName, "'", "''") & "'"
        If EXEC_CMD(GetData, ExecCMD, Result, ErrInfo) <= 0 Then
            ResultInfo = ErrInfo.ToString
            Return 0
        End If

        ' CType throws InvalidCastException if the returned text is not an integer, and that
        ' exception is not caught here.
        ProductRowId = CType(Result.ToString, Integer)
        ResultInfo = "OK"
        Return ProductRowId

    End Function

    ''' <summary>
    ''' Returns the description of a type ID from the given table in the chosen language. Failures
    ''' come back through the same string: the error text, or "Undefined TypeID!" when no row
    ''' matched. ResultInfo is never assigned.
    ''' </summary>
    Public Function GetTypeName_ByID(ByVal TableName As String, ByVal TypeID As Integer, ByVal Language As String, Optional ByRef ResultInfo As String = "") As String
        WriteLog(System.Reflection.MethodBase.GetCurrentMethod().Name)
        Dim ExecCMD As String
        Dim Result As New StringBuilder(4000)
        Dim ErrInfo As New StringBuilder(4000)
        Dim myFiled As String = ""
        Dim myLanguage As String
        Dim iRetCode As Integer
        myLanguage = ""
        ' Normalizes the language: "CH" and "EN" pass through, an empty string takes g_language,
        ' and anything else falls back to English. E.g. Language "" with g_language "CH" reads
        ' descript_CH, while "fr" reads descript_EN.
        If Language = "CH" Then
            myLanguage = "CH"
        ElseIf Language = "EN" Then
            myLanguage = "EN"
        ElseIf Language = "" Then
            myLanguage = g_language
        Else
            myLanguage = "EN"
        End If

        Select Case myLanguage
            Case "CH"
                myFiled = "descript_CH"
            Case "EN"
                myFiled = "descript_EN"
            ' Also covers a g_language value other than CH or EN.
            Case Else
                myFiled = "descript_EN"
        End Select
        ' TableName goes into the SQL unquoted and unescaped, so callers must pass an actual table
        ' name. TypeID is an Integer and needs no quoting.
        ExecCMD = "select [" & myFiled & "] from " & TableName & " where [TypeID]=" & CType(TypeID, String)

        iRetCode = EXEC_CMD(GetData, ExecCMD, Result, ErrInfo)

        If iRetCode > 0 Then
            Return Result.ToString
        ElseIf iRetCode = 0 Then
            Return "Undefined TypeID!"
        Else
            Return ErrInfo.ToString
        End If
    End Function

    ''' <summary>
    ''' True only when FanExtInfo has a row for the product and its IsChecked text is not "0". For
    ''' example, "1" gives True, while "0", no row or a query error give False. Errors are not
    ''' reported to the caller.
    ''' </summary>
    Public Function GetProductInfoChecked(ByVal ProductName As String) As Boolean
        WriteLog(System.Reflection.MethodBase.GetCurrentMethod().Name)

        Dim ExecCMD As String
        Dim Result As New StringBuilder(4000)
        Dim ErrInfo As New StringBuilder(4000)


        ExecCMD = ""
        ExecCMD = "select [IsChecked] from FanExtInfo where ProductName='" & Replace(ProductName, "'", "''") & "'"
        If EXEC_CMD(GetData, ExecCMD, Result, ErrInfo) > 0 AndAlso Result.ToString <> "0" Then
            Return True
        Else
            Return False
        End If
    End Function
#End Region

End Class
