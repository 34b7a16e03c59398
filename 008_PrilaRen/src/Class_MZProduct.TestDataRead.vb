' Reads fan test headers and measurement rows from the database and turns them into TestInfo and
' TestData structures. EXEC_CMD and the GET_PRODUCT_* helpers return text in which records are
' split by ";" and fields by "#", and each method copies fields into structure members by
' position. Test IDs are looked up by product name; when a product has none, the lookup falls back
' to the BaseType recorded in FanExtInfo. The methods branch on the helper's return value: above
' zero means rows came back, and anything else is handled as none found or as an error whose text
' is put into ResultInfo. Loaders for measurement rows built from test IDs recompute the inlet
' sound power bands from the inlet pressure bands using a fan type derived from ProductType.
Imports System.Text

Partial Public Class Class_MZProduct

    ''' <summary>
    ''' Fills TestInfo with one entry per record from GET_PRODUCT_TESTINFO_NOBASE and then fetches
    ''' each entry's memo with its own query. Any return of zero or less leaves TestInfo untouched
    ''' and copies the error text into ResultInfo.
    ''' </summary>
    Public Function GetProductTestInfoByName_NoBase(ByVal ProductName As String, ByRef TestInfo() As TestInfo, ByRef ResultInfo As String) As Integer
        Class_Function.WriteLog(System.Reflection.MethodBase.GetCurrentMethod().Name)

        ' The sizes given here are only initial capacities, so longer replies still fit.
        Dim ReleaseInfo As StringBuilder = New StringBuilder(10000)
        Dim errInfo As StringBuilder
        Dim arrCurrTestInfo() As String
        Dim i As Integer

        Dim arrCurrLine() As String
        errInfo = New StringBuilder(4000)
        Dim MemoInfo As StringBuilder = New StringBuilder(4000)
        Dim sColumn As String = "[TestID],[TestDate],[Tester],[Voltage],[Frequency],[Capacitor],[OutletSize],[OutletArea], [Temperature], [Humidity], [BaroPressure], [Density]"

        GetProductTestInfoByName_NoBase = GET_PRODUCT_TESTINFO_NOBASE(ProductName, ReleaseInfo, errInfo)

        If GetProductTestInfoByName_NoBase > 0 Then
            ' The array's upper bound follows the number of ";" pieces, so the reply must not end
            ' with a trailing separator or an extra default entry appears.
            arrCurrTestInfo = Split(ReleaseInfo.ToString, ";")
            ReDim TestInfo(arrCurrTestInfo.GetUpperBound(0))

            For i = 0 To arrCurrTestInfo.GetUpperBound(0)
                ' Each record must hold at least 21 "#" fields. Indexes 0 to 11 are header values,
                ' 12 to 19 are the octave bands from 63 Hz to 8 kHz, and 20 is the A-weighted
                ' total. A shorter record throws an index error.
                arrCurrLine = Split(arrCurrTestInfo(i), "#")
                TestInfo(i).ProductName = ProductName
                TestInfo(i).TestID = arrCurrLine(0)
                ' CDate and CInt throw on text they cannot convert, while Val returns 0 for
                ' non-numeric text. A malformed date, voltage, frequency, temperature or humidity
                ' therefore aborts the whole call, but a bad value in a Val field only becomes 0.
                TestInfo(i).TestDate = CDate(arrCurrLine(1))
                TestInfo(i).Tester = arrCurrLine(2)
                TestInfo(i).Voltage = CInt(arrCurrLine(3))
                TestInfo(i).Frequency = CInt(arrCurrLine(4))
                TestInfo(i).Capacitor = Val(arrCurrLine(5))
                TestInfo(i).OutletSize = Val(arrCurrLine(6))
                TestInfo(i).OutletArea = Val(arrCurrLine(7))
                TestInfo(i).Temperature = CInt(arrCurrLine(8))
                TestInfo(i).Humidity = CInt(arrCurrLine(9))
                TestInfo(i).BaroPressure = Val(arrCurrLine(10))
                TestInfo(i).Density = Val(arrCurrLine(11))

                TestInfo(i).Lw_B.L_Octave.F63 = Val(arrCurrLine(12))
                TestInfo(i).Lw_B.L_Octave.F125 = Val(arrCurrLine(13))
                TestInfo(i).Lw_B.L_Octave.F250 = Val(arrCurrLine(14))
                TestInfo(i).Lw_B.L_Octave.F500 = Val(arrCurrLine(15))
                TestInfo(i).Lw_B.L_Octave.F1000 = Val(arrCurrLine(16))
                TestInfo(i).Lw_B.L_Octave.F2000 = Val(arrCurrLine(17))
                TestInfo(i).Lw_B.L_Octave.F4000 = Val(arrCurrLine(18))
                TestInfo(i).Lw_B.L_Octave.F8000 = Val(arrCurrLine(19))
                TestInfo(i).Lw_B.LA = Val(arrCurrLine(20))

                '读取备注信息
                GetProductTestInfoByName_NoBase = EXEC_CMD(3, "select [memo] from TestInfo where [TestID]='" & Replace(TestInfo(i).TestID, "'", "''") & "'", MemoInfo, errInfo)
                ' The memo query's result is assigned to the function name, so the value this
                ' method returns is that of the last entry's memo query, not the record count.
                ' When an entry has no memo, it gets an empty string instead of failing.
                If GetProductTestInfoByName_NoBase > 0 Then
                    TestInfo(i).Memo = MemoInfo.ToString
                Else
                    TestInfo(i).Memo = ""
                End If
            Next

            ' ResultInfo becomes "OK" once the header list was read, even when some memo lookups
            ' returned nothing.
            ResultInfo = "OK"
        Else
            ResultInfo = errInfo.ToString
        End If
    End Function

    ''' <summary>
    ''' Returns the test IDs for a product, ordered by the query that matches the product's motor
    ''' type. If the product has no tests of its own, the method calls itself with the product's
    ''' BaseType, so the IDs belong to the base product.
    ''' </summary>
    Public Function GetTestIDByName(ByVal ProductName As String, ByRef TestID() As String, ByRef ResultInfo As String) As Integer
        Class_Function.WriteLog(System.Reflection.MethodBase.GetCurrentMethod().Name)

        Dim sSQL As String
        Dim ReleaseInfo As StringBuilder = New StringBuilder(10000)
        Dim errInfo As StringBuilder
        ' Stays "AC" when the MotorType lookup finds nothing or fails, so such products get the
        ' voltage/frequency ordering.
        Dim sMotorType As String = "AC"

        errInfo = New StringBuilder(4000)

        ResultInfo = "OK"

        ' An empty name returns 0 with ResultInfo still "OK", without touching the database.
        If ProductName = "" Then
            GetTestIDByName = 0
            Exit Function
        End If

        ''确定下面的sSQL查询排序方向
        sSQL = "select [MotorType] from FanInfo where [ProductName]='" & Replace(ProductName, "'", "''") & "'"
        ' Single quotes in the name are doubled so the value stays inside its SQL string literal.
        ' The same treatment is used in every query in this class.
        GetTestIDByName = EXEC_CMD(GetData, sSQL, ReleaseInfo, errInfo)
        If GetTestIDByName > 0 Then
            sMotorType = ReleaseInfo.ToString
        End If
        If sMotorType = "AC" Then
            ' DESC applies only to [Frequency], so voltages sort ascending and, within one
            ' voltage, frequencies sort descending. For example, tests at 220/60, 220/50 and
            ' 380/50 come back in that order.
            sSQL = "select [TestID] from TestInfo where [ProductName]='" & Replace(ProductName, "'", "''") & "' ORDER BY [Voltage],[Frequency] DESC"
        Else
            ' Non-AC types are ordered by [Connection] read as a number, highest first. The CAST
            ' fails in the database if that column holds non-numeric text.
            sSQL = "select [TestID] from TestInfo where [ProductName]='" & Replace(ProductName, "'", "''") & "' ORDER BY CAST([Connection] as numeric) DESC"
        End If

        GetTestIDByName = EXEC_CMD(GetData, sSQL, ReleaseInfo, errInfo)

        If GetTestIDByName > 0 Then
            ' The ";"-separated ID list replaces whatever array the caller passed in.
            TestID = Split(ReleaseInfo.ToString, ";")
        ElseIf GetTestIDByName = 0 Then
            ' The base-type fallback runs only when the product's own query found nothing, not
            ' when it returned an error.
            sSQL = "select [BaseType] from FanExtInfo where [ProductName]='" & Replace(ProductName, "'", "''") & "'"

            If EXEC_CMD(GetData, sSQL, ReleaseInfo, errInfo) > 0 Then
                ' A product listed as its own base type returns 0 here instead of calling itself
                ' again with the same name.
                If ReleaseInfo.ToString = ProductName Then
                    GetTestIDByName = 0
                    Exit Function
                Else
                    ' The recursive call sets both TestID and ResultInfo, and its return value
                    ' becomes this call's result. If the BaseType lookup itself finds nothing, the
                    ' method returns 0 and TestID is left as passed.
                    GetTestIDByName = GetTestIDByName(ReleaseInfo.ToString, TestID, ResultInfo)
                End If
            End If
        Else
            ResultInfo = errInfo.ToString
        End If
    End Function

    ''' <summary>
    ''' Same contract as GetTestIDByName, but the product's own IDs come from tests that have
    ''' measurement rows, ordered by [Speed] descending. Products with no tests fall back to their
    ''' base type.
    ''' </summary>
    Public Function GetTestIDByName_SortBySpeed(ByVal ProductName As String, ByRef TestID() As String, ByRef ResultInfo As String) As Integer
        Class_Function.WriteLog(System.Reflection.MethodBase.GetCurrentMethod().Name)

        Dim sSQL As String
        Dim ReleaseInfo As StringBuilder = New StringBuilder(10000)
        Dim errInfo As StringBuilder

        errInfo = New StringBuilder(4000)

        ResultInfo = "OK"
        ' Only IDs that have at least one row in testdata qualify, so a test header without
        ' measurements is left out of this list.
        sSQL = "select distinct [TestID] from testdata where [TestID] in (select [TestID] from TestInfo where [ProductName]='" & Replace(ProductName, "'", "''") & "') ORDER BY [Speed] DESC"

        GetTestIDByName_SortBySpeed = EXEC_CMD(GetData, sSQL, ReleaseInfo, errInfo)

        If GetTestIDByName_SortBySpeed > 0 Then
            TestID = Split(ReleaseInfo.ToString, ";")
        ElseIf GetTestIDByName_SortBySpeed = 0 Then
            sSQL = "select [BaseType] from FanExtInfo where [ProductName]='" & Replace(ProductName, "'", "''") & "'"

            If EXEC_CMD(GetData, sSQL, ReleaseInfo, errInfo) > 0 Then
                ' The fallback calls GetTestIDByName rather than this method, so a base product's
                ' IDs are ordered by voltage/frequency or connection, not by speed.
                GetTestIDByName_SortBySpeed = GetTestIDByName(ReleaseInfo.ToString, TestID, ResultInfo)
            End If
        Else
            ResultInfo = errInfo.ToString
        End If

    End Function

    ''' <summary>
    ''' Collects the measurement rows of every test of a product, including tests inherited from its
    ''' base type through GetTestIDByName. Rows are appended test by test in the order the IDs came
    ''' back.
    ''' </summary>
    Public Function GetProductTestDataByName(ByVal ProductName As String, ByVal ProductType As Integer, ByRef TestData() As TestData, ByRef ResultInfo As String) As Integer
        Class_Function.WriteLog(System.Reflection.MethodBase.GetCurrentMethod().Name)

        Dim TestID(0) As String
        Dim ReleaseInfo As StringBuilder
        Dim errInfo As StringBuilder
        Dim arrCurrTestData() As String
        Dim arrCurrLine() As String
        Dim lngTestDataCount As Integer
        Dim lngCurrCount As Integer
        Dim lngTestID As Integer
        Dim lngCurrLine As Integer
        Dim lngRow As Integer
        ' Types 4 and 5 map to fan type 4, and every other value maps to 2. The fan type is passed
        ' to LP2LW for the sound power conversion.
        Dim lngFanType As Integer = 2
        lngTestDataCount = 0

        ReleaseInfo = New StringBuilder(40000)
        errInfo = New StringBuilder(4000)

        ' The value returned here is kept and later added to the row count, so the final result is
        ' this lookup's value plus the total rows.
        GetProductTestDataByName = GetTestIDByName(ProductName, TestID, ResultInfo)

        If GetProductTestDataByName > 0 Then
            Select Case ProductType
                Case 2, 6, 7, 8
                    lngFanType = 2
                Case 4, 5
                    lngFanType = 4
                Case Else
                    lngFanType = 2
            End Select
            For lngTestID = 0 To TestID.GetUpperBound(0)
                ' Each call reuses the same reply and error buffers. lngCurrCount is that test's
                ' row count and is added to the running total before the count is checked.
                lngCurrCount = GET_PRODUCT_TESTDATA(TestID(lngTestID), ReleaseInfo, errInfo)
                lngTestDataCount = lngTestDataCount + lngCurrCount
                If lngCurrCount > 0 Then
                    arrCurrTestData = Split(ReleaseInfo.ToString, ";")
                    ' TestData grows by each test's rows, which follow the rows of the tests before
                    ' it.
                    ReDim Preserve TestData(lngTestDataCount - 1)

                    For lngCurrLine = 0 To arrCurrTestData.GetUpperBound(0)
                        arrCurrLine = Split(arrCurrTestData(lngCurrLine), "#")
                        ' Only records with exactly 40 fields (upper bound 39) are copied. Any
                        ' other record leaves its slot at default values, but it still counts
                        ' toward the total and the array size.
                        If arrCurrLine.GetUpperBound(0) = 39 Then
                            ' Places the row after those of earlier tests. For example, if the
                            ' first test had 3 rows (slots 0 to 2) and the second has 2, the total
                            ' is 5 and the second test's lines go to 5 - 2 + 0 = 3 and 5 - 2 + 1 =
                            ' 4.
                            lngRow = lngTestDataCount - lngCurrCount + lngCurrLine
                            TestData(lngRow).TestID = TestID(lngTestID)
                            TestData(lngRow).TestDataID = arrCurrLine(0)
                            TestData(lngRow).Current = Val(arrCurrLine(1))
                            TestData(lngRow).Power = CInt(arrCurrLine(2))
                            TestData(lngRow).Speed = CInt(arrCurrLine(3))
                            TestData(lngRow).AirFlow = CInt(arrCurrLine(4))
                            TestData(lngRow).StPressure = CInt(arrCurrLine(5))
                            TestData(lngRow).DnPressure = CInt(arrCurrLine(6))
                            TestData(lngRow).TotalPressure = CInt(arrCurrLine(7))
                            TestData(lngRow).PressureDifference = CInt(arrCurrLine(8))
                            TestData(lngRow).NozzleSize = arrCurrLine(9)
                            TestData(lngRow).Voltage = Val(arrCurrLine(10))
                            TestData(lngRow).Frequency = CInt(arrCurrLine(11))

                            TestData(lngRow).Lw_In.L_Octave.F63 = Val(arrCurrLine(12))
                            TestData(lngRow).Lw_In.L_Octave.F125 = Val(arrCurrLine(13))
                            TestData(lngRow).Lw_In.L_Octave.F250 = Val(arrCurrLine(14))
                            TestData(lngRow).Lw_In.L_Octave.F500 = Val(arrCurrLine(15))
                            TestData(lngRow).Lw_In.L_Octave.F1000 = Val(arrCurrLine(16))
                            TestData(lngRow).Lw_In.L_Octave.F2000 = Val(arrCurrLine(17))
                            TestData(lngRow).Lw_In.L_Octave.F4000 = Val(arrCurrLine(18))
                            TestData(lngRow).Lw_In.L_Octave.F8000 = Val(arrCurrLine(19))
                            TestData(lngRow).Lw_In.LA = Val(arrCurrLine(20))
                            ' Val before CInt turns non-numeric text into 0 instead of throwing.
                            ' GetTestDataByTestID converts the same field with CInt alone.
                            TestData(lngRow).AuxFan = CInt(Val(arrCurrLine(21)))

                            TestData(lngRow).Lp_In.L_Octave.F63 = Val(arrCurrLine(22))
                            TestData(lngRow).Lp_In.L_Octave.F125 = Val(arrCurrLine(23))
                            TestData(lngRow).Lp_In.L_Octave.F250 = Val(arrCurrLine(24))
                            TestData(lngRow).Lp_In.L_Octave.F500 = Val(arrCurrLine(25))
                            TestData(lngRow).Lp_In.L_Octave.F1000 = Val(arrCurrLine(26))
                            TestData(lngRow).Lp_In.L_Octave.F2000 = Val(arrCurrLine(27))
                            TestData(lngRow).Lp_In.L_Octave.F4000 = Val(arrCurrLine(28))
                            TestData(lngRow).Lp_In.L_Octave.F8000 = Val(arrCurrLine(29))
                            TestData(lngRow).Lp_In.LA = Val(arrCurrLine(30))

                            TestData(lngRow).Lp_Out.L_Octave.F63 = Val(arrCurrLine(31))
                            TestData(lngRow).Lp_Out.L_Octave.F125 = Val(arrCurrLine(32))
                            TestData(lngRow).Lp_Out.L_Octave.F250 = Val(arrCurrLine(33))
                            TestData(lngRow).Lp_Out.L_Octave.F500 = Val(arrCurrLine(34))
                            TestData(lngRow).Lp_Out.L_Octave.F1000 = Val(arrCurrLine(35))
                            TestData(lngRow).Lp_Out.L_Octave.F2000 = Val(arrCurrLine(36))
                            TestData(lngRow).Lp_Out.L_Octave.F4000 = Val(arrCurrLine(37))
                            TestData(lngRow).Lp_Out.L_Octave.F8000 = Val(arrCurrLine(38))
                            TestData(lngRow).Lp_Out.LA = Val(arrCurrLine(39))

                            '20kw声源转换存储入库Lw_In.L_Octave.F63
                            TestData(lngRow).Lw_In.L_Octave.F63 = Class_Function.LP2LW(TestData(lngRow).Lp_In.L_Octave.F63, 1, lngFanType)
                            ' The inlet power bands read from fields 12 to 20 are overwritten
                            ' here. Each band and the A-weighted total are recomputed from the
                            ' matching inlet pressure value with LP2LW, using 1 and the fan type,
                            ' so the stored power values never reach the caller.
                            TestData(lngRow).Lw_In.L_Octave.F125 = Class_Function.LP2LW(TestData(lngRow).Lp_In.L_Octave.F125, 1, lngFanType)
                            TestData(lngRow).Lw_In.L_Octave.F250 = Class_Function.LP2LW(TestData(lngRow).Lp_In.L_Octave.F250, 1, lngFanType)
                            TestData(lngRow).Lw_In.L_Octave.F500 = Class_Function.LP2LW(TestData(lngRow).Lp_In.L_Octave.F500, 1, lngFanType)
                            TestData(lngRow).Lw_In.L_Octave.F1000 = Class_Function.LP2LW(TestData(lngRow).Lp_In.L_Octave.F1000, 1, lngFanType)
                            TestData(lngRow).Lw_In.L_Octave.F2000 = Class_Function.LP2LW(TestData(lngRow).Lp_In.L_Octave.F2000, 1, lngFanType)
                            TestData(lngRow).Lw_In.L_Octave.F4000 = Class_Function.LP2LW(TestData(lngRow).Lp_In.L_Octave.F4000, 1, lngFanType)
                            TestData(lngRow).Lw_In.L_Octave.F8000 = Class_Function.LP2LW(TestData(lngRow).Lp_In.L_Octave.F8000, 1, lngFanType)
                            TestData(lngRow).Lw_In.LA = Class_Function.LP2LW(TestData(lngRow).Lp_In.LA, 1, lngFanType)
                        End If
                    Next lngCurrLine
                ElseIf lngCurrCount = 0 Then
                    ' An empty test does not stop the loop. ResultInfo is overwritten to "OK" at
                    ' the end if any rows were found.
                    ResultInfo = "Data not found!->TestID=" & TestID(lngTestID)
                    TestData = Nothing
                Else
                    ' A negative per-test result aborts at once, clears TestData and returns that
                    ' value.
                    ResultInfo = errInfo.ToString
                    TestData = Nothing
                    GetProductTestDataByName = lngCurrCount
                    Exit Function
                End If
            Next lngTestID
        ElseIf GetProductTestDataByName = 0 Then
            ResultInfo = "No related TestInfo!"
            TestData = Nothing
            Exit Function
        Else
            ResultInfo = errInfo.ToString
            TestData = Nothing
            Exit Function
        End If

        ' A total of zero rows is reported as 0 with TestData cleared, even when test IDs were
        ' found.
        If lngTestDataCount > 0 Then
            ResultInfo = "OK"
            GetProductTestDataByName = GetProductTestDataByName + lngTestDataCount
        Else
            ResultInfo = "Can not find testdata!"
            TestData = Nothing
            GetProductTestDataByName = 0
        End If
    End Function

    ''' <summary>
    ''' Loads all measurement rows of one test and applies the same fan-type mapping and
    ''' pressure-to-power conversion as GetProductTestDataByName. It returns GET_PRODUCT_TESTDATA's
    ''' value unchanged.
    ''' </summary>
    Public Function GetTestDataByTestID(ByVal TestID As String, ByVal ProductType As Integer, ByRef TestData() As TestData, ByRef ResultInfo As String) As Integer
        Class_Function.WriteLog(System.Reflection.MethodBase.GetCurrentMethod().Name)

        Dim ReleaseInfo As StringBuilder
        Dim errInfo As StringBuilder
        Dim arrCurrTestData() As String
        Dim arrCurrLine() As String
        Dim lngCurrCount As Integer
        Dim lngFanType As Integer = 2
        ReleaseInfo = New StringBuilder(40000)
        errInfo = New StringBuilder(4000)

        ResultInfo = "OK"

        ' ResultInfo is preset to "OK" above, so only the zero and error branches change it.
        GetTestDataByTestID = GET_PRODUCT_TESTDATA(TestID, ReleaseInfo, errInfo)

        If GetTestDataByTestID > 0 Then
            arrCurrTestData = Split(ReleaseInfo.ToString, ";")
            ' The array has one slot per ";" record, and every record is parsed with no
            ' field-count check. A record with fewer than 40 fields throws, unlike the multi-test
            ' loader, which skips it.
            ReDim TestData(arrCurrTestData.GetUpperBound(0))

            Select Case ProductType
                Case 2, 6, 7, 8
                    lngFanType = 2
                Case 4, 5
                    lngFanType = 4
                Case Else
                    lngFanType = 2
            End Select

            For lngCurrCount = 0 To arrCurrTestData.GetUpperBound(0)
                ' Field positions match the 40-field layout used in GetProductTestDataByName: 0 to
                ' 11 for scalars, 12 to 20 for inlet power, 21 for the auxiliary fan, 22 to 30 for
                ' inlet pressure and 31 to 39 for outlet pressure.
                arrCurrLine = Split(arrCurrTestData(lngCurrCount), "#")
                TestData(lngCurrCount).TestID = TestID
                TestData(lngCurrCount).TestDataID = arrCurrLine(0)
                TestData(lngCurrCount).Current = Val(arrCurrLine(1))
                TestData(lngCurrCount).Power = CInt(arrCurrLine(2))
                TestData(lngCurrCount).Speed = CInt(arrCurrLine(3))
                TestData(lngCurrCount).AirFlow = CInt(arrCurrLine(4))
                TestData(lngCurrCount).StPressure = CInt(arrCurrLine(5))
                TestData(lngCurrCount).DnPressure = CInt(arrCurrLine(6))
                TestData(lngCurrCount).TotalPressure = CInt(arrCurrLine(7))
                TestData(lngCurrCount).PressureDifference = CInt(arrCurrLine(8))
                TestData(lngCurrCount).NozzleSize = arrCurrLine(9)
                TestData(lngCurrCount).Voltage = Val(arrCurrLine(10))
                TestData(lngCurrCount).Frequency = CInt(arrCurrLine(11))

                TestData(lngCurrCount).Lw_In.L_Octave.F63 = Val(arrCurrLine(12))
                TestData(lngCurrCount).Lw_In.L_Octave.F125 = Val(arrCurrLine(13))
                TestData(lngCurrCount).Lw_In.L_Octave.F250 = Val(arrCurrLine(14))
                TestData(lngCurrCount).Lw_In.L_Octave.F500 = Val(arrCurrLine(15))
                TestData(lngCurrCount).Lw_In.L_Octave.F1000 = Val(arrCurrLine(16))
                TestData(lngCurrCount).Lw_In.L_Octave.F2000 = Val(arrCurrLine(17))
                TestData(lngCurrCount).Lw_In.L_Octave.F4000 = Val(arrCurrLine(18))
                TestData(lngCurrCount).Lw_In.L_Octave.F8000 = Val(arrCurrLine(19))
                TestData(lngCurrCount).Lw_In.LA = Val(arrCurrLine(20))
                ' CInt throws if this field is not numeric text.
                TestData(lngCurrCount).AuxFan = CInt(arrCurrLine(21))

                TestData(lngCurrCount).Lp_In.L_Octave.F63 = Val(arrCurrLine(22))
                TestData(lngCurrCount).Lp_In.L_Octave.F125 = Val(arrCurrLine(23))
                TestData(lngCurrCount).Lp_In.L_Octave.F250 = Val(arrCurrLine(24))
                TestData(lngCurrCount).Lp_In.L_Octave.F500 = Val(arrCurrLine(25))
                TestData(lngCurrCount).Lp_In.L_Octave.F1000 = Val(arrCurrLine(26))
                TestData(lngCurrCount).Lp_In.L_Octave.F2000 = Val(arrCurrLine(27))
                TestData(lngCurrCount).Lp_In.L_Octave.F4000 = Val(arrCurrLine(28))
                TestData(lngCurrCount).Lp_In.L_Octave.F8000 = Val(arrCurrLine(29))
                TestData(lngCurrCount).Lp_In.LA = Val(arrCurrLine(30))

                TestData(lngCurrCount).Lp_Out.L_Octave.F63 = Val(arrCurrLine(31))
                TestData(lngCurrCount).Lp_Out.L_Octave.F125 = Val(arrCurrLine(32))
                TestData(lngCurrCount).Lp_Out.L_Octave.F250 = Val(arrCurrLine(33))
                TestData(lngCurrCount).Lp_Out.L_Octave.F500 = Val(arrCurrLine(34))
                TestData(lngCurrCount).Lp_Out.L_Octave.F1000 = Val(arrCurrLine(35))
                TestData(lngCurrCount).Lp_Out.L_Octave.F2000 = Val(arrCurrLine(36))
                TestData(lngCurrCount).Lp_Out.L_Octave.F4000 = Val(arrCurrLine(37))
                TestData(lngCurrCount).Lp_Out.L_Octave.F8000 = Val(arrCurrLine(38))
                TestData(lngCurrCount).Lp_Out.LA = Val(arrCurrLine(39))
                '20kw声源转换存储入库Lw_In.L_Octave.F63

                TestData(lngCurrCount).Lw_In.L_Octave.F63 = Class_Function.LP2LW(TestData(lngCurrCount).Lp_In.L_Octave.F63, 1, lngFanType)
                ' The inlet power bands from fields 12 to 20 are replaced with LP2LW values
                ' computed from the inlet pressure bands, as in the multi-test loader.
                TestData(lngCurrCount).Lw_In.L_Octave.F125 = Class_Function.LP2LW(TestData(lngCurrCount).Lp_In.L_Octave.F125, 1, lngFanType)
                TestData(lngCurrCount).Lw_In.L_Octave.F250 = Class_Function.LP2LW(TestData(lngCurrCount).Lp_In.L_Octave.F250, 1, lngFanType)
                TestData(lngCurrCount).Lw_In.L_Octave.F500 = Class_Function.LP2LW(TestData(lngCurrCount).Lp_In.L_Octave.F500, 1, lngFanType)
                TestData(lngCurrCount).Lw_In.L_Octave.F1000 = Class_Function.LP2LW(TestData(lngCurrCount).Lp_In.L_Octave.F1000, 1, lngFanType)
                TestData(lngCurrCount).Lw_In.L_Octave.F2000 = Class_Function.LP2LW(TestData(lngCurrCount).Lp_In.L_Octave.F2000, 1, lngFanType)
                TestData(lngCurrCount).Lw_In.L_Octave.F4000 = Class_Function.LP2LW(TestData(lngCurrCount).Lp_In.L_Octave.F4000, 1, lngFanType)
                TestData(lngCurrCount).Lw_In.L_Octave.F8000 = Class_Function.LP2LW(TestData(lngCurrCount).Lp_In.L_Octave.F8000, 1, lngFanType)
                TestData(lngCurrCount).Lw_In.LA = Class_Function.LP2LW(TestData(lngCurrCount).Lp_In.LA, 1, lngFanType)
            Next

        ElseIf GetTestDataByTestID = 0 Then
            ' Both failure branches clear TestData so the caller never sees rows from an earlier
            ' call.
            ResultInfo = "Data not found!"
            TestData = Nothing
            Exit Function
        Else
            ResultInfo = errInfo.ToString
            TestData = Nothing
            Exit Function
        End If

    End Function

    ''' <summary>
    ''' Reads one measurement row by its TestDataID with an explicit column list. It fills the
    ''' single TestData passed by reference and keeps the stored inlet power values, because no
    ''' LP2LW conversion is applied here.
    ''' </summary>
    Public Function GetTestDataRowByID(ByVal TestDataID As String, ByRef TestData As TestData, ByRef ResultInfo As String) As Integer
        Class_Function.WriteLog(System.Reflection.MethodBase.GetCurrentMethod().Name)

        Dim sSQL As String
        Dim ReleaseInfo As StringBuilder
        Dim errInfo As StringBuilder
        Dim arrCurrLine() As String = Nothing
        Dim TestID As String = ""

        ReleaseInfo = New StringBuilder(40000)
        errInfo = New StringBuilder(4000)
        sSQL = ""
        ResultInfo = "OK"

        ' The column order here differs from the GET_PRODUCT_TESTDATA layout: TestID is field 1,
        ' voltage and frequency come before current, and every later field sits one position
        ' further on, for 41 fields (0 to 40) in all.
        sSQL = "select [TestDataID],[TestID],[Voltage],[Frequency],[Current],[Power],[Speed],[AirFlow],[StaticPressure],[DynamicPressure],[TotalPressure],[PressureDifference],[NozzleSize]," & _
               "[Lw63_In],[Lw125_In],[Lw250_In],[Lw500_In],[Lw1000_In],[Lw2000_In],[Lw4000_In],[Lw8000_In],[LwA_In],[AuxFan]," & _
               "[Lp63_In],[Lp125_In],[Lp250_In],[Lp500_In],[Lp1000_In],[Lp2000_In],[Lp4000_In],[Lp8000_In],[LpA_In]," & _
               "[Lp63_Out],[Lp125_Out],[Lp250_Out],[Lp500_Out],[Lp1000_Out],[Lp2000_Out],[Lp4000_Out],[Lp8000_Out],[LpA_Out]" & _
               " from TestData where [TestDataID]='" & Replace(TestDataID, "'", "''") & "'"

        GetTestDataRowByID = EXEC_CMD(GetData, sSQL, ReleaseInfo, errInfo)

        If GetTestDataRowByID > 0 Then
            ' The whole reply is split on "#" alone, which assumes exactly one row. A second row
            ' would run its fields into the first row's last field through the ";" separator.
            arrCurrLine = Split(ReleaseInfo.ToString, "#")
            TestData.TestDataID = arrCurrLine(0)
            TestData.TestID = arrCurrLine(1)
            ' Voltage goes through Val and tolerates non-numeric text, while frequency, power,
            ' speed, airflow and the pressures go through CInt and throw on it.
            TestData.Voltage = Val(arrCurrLine(2))
            TestData.Frequency = CInt(arrCurrLine(3))
            TestData.Current = Val(arrCurrLine(4))
            TestData.Power = CInt(arrCurrLine(5))
            TestData.Speed = CInt(arrCurrLine(6))
            TestData.AirFlow = CInt(arrCurrLine(7))
            TestData.StPressure = CInt(arrCurrLine(8))
            TestData.DnPressure = CInt(arrCurrLine(9))
            TestData.TotalPressure = CInt(arrCurrLine(10))
            TestData.PressureDifference = CInt(arrCurrLine(11))
            TestData.NozzleSize = arrCurrLine(12)

            ' Fields 13 to 21 hold the inlet power bands from 63 Hz to 8 kHz and their A-weighted
            ' total, and field 22 holds the auxiliary fan value.
            TestData.Lw_In.L_Octave.F63 = Val(arrCurrLine(13))
            TestData.Lw_In.L_Octave.F125 = Val(arrCurrLine(14))
            TestData.Lw_In.L_Octave.F250 = Val(arrCurrLine(15))
            TestData.Lw_In.L_Octave.F500 = Val(arrCurrLine(16))
            TestData.Lw_In.L_Octave.F1000 = Val(arrCurrLine(17))
            TestData.Lw_In.L_Octave.F2000 = Val(arrCurrLine(18))
            TestData.Lw_In.L_Octave.F4000 = Val(arrCurrLine(19))
            TestData.Lw_In.L_Octave.F8000 = Val(arrCurrLine(20))
            TestData.Lw_In.LA = Val(arrCurrLine(21))
            TestData.AuxFan = CInt(arrCurrLine(22))

            TestData.Lp_In.L_Octave.F63 = Val(arrCurrLine(23))
            TestData.Lp_In.L_Octave.F125 = Val(arrCurrLine(24))
            TestData.Lp_In.L_Octave.F250 = Val(arrCurrLine(25))
            TestData.Lp_In.L_Octave.F500 = Val(arrCurrLine(26))
            TestData.Lp_In.L_Octave.F1000 = Val(arrCurrLine(27))
            TestData.Lp_In.L_Octave.F2000 = Val(arrCurrLine(28))
            TestData.Lp_In.L_Octave.F4000 = Val(arrCurrLine(29))
            TestData.Lp_In.L_Octave.F8000 = Val(arrCurrLine(30))
            TestData.Lp_In.LA = Val(arrCurrLine(31))

            TestData.Lp_Out.L_Octave.F63 = Val(arrCurrLine(32))
            TestData.Lp_Out.L_Octave.F125 = Val(arrCurrLine(33))
            TestData.Lp_Out.L_Octave.F250 = Val(arrCurrLine(34))
            TestData.Lp_Out.L_Octave.F500 = Val(arrCurrLine(35))
            TestData.Lp_Out.L_Octave.F1000 = Val(arrCurrLine(36))
            TestData.Lp_Out.L_Octave.F2000 = Val(arrCurrLine(37))
            TestData.Lp_Out.L_Octave.F4000 = Val(arrCurrLine(38))
            TestData.Lp_Out.L_Octave.F8000 = Val(arrCurrLine(39))
            TestData.Lp_Out.LA = Val(arrCurrLine(40))
        ElseIf GetTestDataRowByID = 0 Then
            ' Setting TestData to Nothing resets the caller's structure, so a lookup that finds no
            ' row leaves no stale values behind.
            ResultInfo = "Data not found!"
            TestData = Nothing
        Else
            ResultInfo = errInfo.ToString
            TestData = Nothing
            Exit Function
        End If
    End Function

End Class
