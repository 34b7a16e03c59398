' Loads fan test records and product search results from data-layer calls that write delimited
' text into StringBuilder buffers, then splits that text by position into result structures.
' GetTestInfoByID parses one test header and then fetches its memo. GetProductTestInfoData looks
' up the test IDs for a product name, reuses GetTestInfoByID for each header and parses each
' test's ';'-separated measurement rows. The two search methods turn a query into product names or
' rows and fill one entry per result, issuing an extra query per entry for a flag or memo. Every
' method sets the ByRef ResultInfo to "OK" or overwrites it with text from an error buffer, so the
' return value, not ResultInfo alone, tells the outcome.
Imports System.Text
Partial Public Class Class_MZProduct

    ''' <summary>
    ''' Returns True when GET_TESTINFO_BYID finds the record. The record is '#'-separated with fixed
    ''' positions: 0–13 are header values, 14–22 are the Lw_B bands F63 through F8000 plus LA, and
    ''' 23–31 repeat that layout for Lp_B. A failed memo query still returns True, leaving an empty
    ''' Memo and the error text in ResultInfo.
    ''' </summary>
    Public Function GetTestInfoByID(ByVal TestID As String, ByRef TestInfo As TestInfo, ByRef ResultInfo As String) As Boolean
        WriteLog(System.Reflection.MethodInfo.GetCurrentMethod().Name)
        Dim intRst As Integer, strArr As String()
        Dim sb_Rst As New StringBuilder(10000), sb_Err As New StringBuilder(4000), sb_Dta As New StringBuilder(4000)
        ResultInfo = "OK"
        ' A positive result means the whole record was written into sb_Rst as one string;
        ' otherwise sb_Err holds the reason.
        intRst = GET_TESTINFO_BYID(TestID, sb_Rst, sb_Err)
        If intRst > 0 Then
            ' Fields are read by index, so the record must contain at least 32 fields or indexing
            ' throws. A '#' inside a text value would shift every later field.
            strArr = Split(sb_Rst.ToString, "#")
            TestInfo.TestID = strArr(0)
            TestInfo.ProductName = strArr(1)
            TestInfo.TestDate = strArr(2)
            TestInfo.Tester = strArr(3)
            TestInfo.Voltage = strArr(4)
            TestInfo.Frequency = strArr(5)

            ' Val reads leading numeric characters with '.' as the decimal separator whatever the
            ' culture, and gives 0 for empty or non-numeric text. For example, "12.5x" becomes
            ' 12.5 and "" becomes 0.
            TestInfo.Capacitor = Val(strArr(6))
            TestInfo.OutletSize = Val(strArr(7))
            TestInfo.OutletArea = Val(strArr(8))


            ' Temperature and Humidity are copied as text, while the neighbouring pressure and
            ' density go through Val.
            TestInfo.Temperature = strArr(9)
            TestInfo.Humidity = strArr(10)
            TestInfo.BaroPressure = Val(strArr(11))
            TestInfo.Density = Val(strArr(12))
            TestInfo.Connection = strArr(13)

            TestInfo.Lw_B.L_Octave.F63 = Val(strArr(14))
            TestInfo.Lw_B.L_Octave.F125 = Val(strArr(15))
            TestInfo.Lw_B.L_Octave.F250 = Val(strArr(16))
            TestInfo.Lw_B.L_Octave.F500 = Val(strArr(17))
            TestInfo.Lw_B.L_Octave.F1000 = Val(strArr(18))
            TestInfo.Lw_B.L_Octave.F2000 = Val(strArr(19))
            TestInfo.Lw_B.L_Octave.F4000 = Val(strArr(20))
            TestInfo.Lw_B.L_Octave.F8000 = Val(strArr(21))
            TestInfo.Lw_B.LA = Val(strArr(22))

            TestInfo.Lp_B.L_Octave.F63 = Val(strArr(23))
            TestInfo.Lp_B.L_Octave.F125 = Val(strArr(24))
            TestInfo.Lp_B.L_Octave.F250 = Val(strArr(25))
            TestInfo.Lp_B.L_Octave.F500 = Val(strArr(26))
            TestInfo.Lp_B.L_Octave.F1000 = Val(strArr(27))
            TestInfo.Lp_B.L_Octave.F2000 = Val(strArr(28))
            TestInfo.Lp_B.L_Octave.F4000 = Val(strArr(29))
            TestInfo.Lp_B.L_Octave.F8000 = Val(strArr(30))
            TestInfo.Lp_B.LA = Val(strArr(31))
            'Get Comments
            intRst = EXEC_CMD(3, "select [memo] from TestInfo where [TestID]='" & Replace(TestID, "'", "''") & "'", sb_Dta, sb_Err)
            If intRst > 0 Then
                TestInfo.Memo = sb_Dta.ToString
            Else
                ResultInfo = sb_Err.ToString
                TestInfo.Memo = ""
            End If
            GetTestInfoByID = True
        Else
            ' Resets the caller's variable so values left from an earlier call cannot be mistaken
            ' for this lookup's result.
            TestInfo = Nothing
            ResultInfo = sb_Err.ToString
            GetTestInfoByID = False
        End If
    End Function
    ''' <summary>
    ''' Returns the number of test IDs on success, 0 when the name has no tests, -1 if a header
    ''' lookup fails, -2 if a test has no data rows, -3 on a data error and -4 when the ID lookup
    ''' itself fails.
    ''' </summary>
    Public Function GetProductTestInfoData(ByVal ProductName As String, ProductType As Integer, ByRef TestInfoData() As TestInfoData, ByRef ResultInfo As String) As Integer
        WriteLog(System.Reflection.MethodInfo.GetCurrentMethod().Name)
        Dim intCmp As Integer, intRst As Integer, intICmp As Integer, intDta As Integer
        Dim sb_Rst As New StringBuilder(40000), sb_Err As New StringBuilder(4000)
        Dim strArrDta() As String, strArrRow() As String
        ' Starts as a one-element placeholder that GetTestIDByName receives ByRef. That call's
        ' positive return is taken as the number of IDs it stored.
        Dim TestIDs(0) As String
        Dim intProType As Integer
        intRst = GetTestIDByName(ProductName, TestIDs, ResultInfo)
        If intRst > 0 Then
            ' The array is sized from the returned count, but the loop below runs to TestIDs'
            ' upper bound, so the two must agree.
            ReDim TestInfoData(intRst - 1)
            ' Collapses ProductType into the class code passed to LP2LW. For example, 5 gives 4,
            ' while 7 or any unlisted value such as 3 gives 2.
            Select Case ProductType
                Case 2, 6, 7, 8 'axial/inline /exaust/metal silencer  fan
                    intProType = 2
                Case 4, 5 'centrifugal metal/plastic fan
                    intProType = 4
                Case Else
                    intProType = 2
            End Select
            For intCmp = 0 To TestIDs.GetUpperBound(0)

                If Not GetTestInfoByID(TestIDs(intCmp), TestInfoData(intCmp).TestInfo, ResultInfo) Then
                    ' Returns without clearing TestInfoData, so entries filled for earlier IDs
                    ' stay in the caller's array.
                    GetProductTestInfoData = -1
                    Exit Function
                Else
                    'for upgrading .....  2014-09-30
                    If TestInfoData(intCmp).TestInfo.ProductName <> ProductName Then
                        ' Replaces a differing stored name with the searched name, so every
                        ' returned entry carries the name the caller asked for.
                        TestInfoData(intCmp).TestInfo.ProductName = ProductName
                    End If
                    'End for upgrading
                End If
                ' sb_Rst is reused for each test ID and holds that test's rows joined by ';'.
                intDta = GET_PRODUCT_TESTDATA(TestIDs(intCmp), sb_Rst, sb_Err)
                If intDta > 0 Then
                    ' Sized from the returned row count while the loop walks the split rows, so
                    ' both counts must match.
                    ReDim TestInfoData(intCmp).TestData(intDta - 1)
                    strArrDta = Split(sb_Rst.ToString, ";")
                    For intICmp = 0 To strArrDta.GetUpperBound(0)
                        ' Each row needs at least 40 '#' fields: 0 is the row ID, 1–11 are
                        ' measurements, 12–20 are Lw_In, 21 is AuxFan, 22–30 are Lp_In and 31–39
                        ' are Lp_Out.
                        strArrRow = Split(strArrDta(intICmp), "#")
                        TestInfoData(intCmp).TestData(intICmp).TestID = TestIDs(intCmp)
                        TestInfoData(intCmp).TestData(intICmp).TestDataID = strArrRow(0)
                        TestInfoData(intCmp).TestData(intICmp).Current = Val(strArrRow(1))
                        TestInfoData(intCmp).TestData(intICmp).Power = Val(strArrRow(2))
                        TestInfoData(intCmp).TestData(intICmp).Speed = Val(strArrRow(3))
                        TestInfoData(intCmp).TestData(intICmp).AirFlow = Val(strArrRow(4))
                        TestInfoData(intCmp).TestData(intICmp).StPressure = Val(strArrRow(5))
                        TestInfoData(intCmp).TestData(intICmp).DnPressure = Val(strArrRow(6))
                        TestInfoData(intCmp).TestData(intICmp).TotalPressure = Val(strArrRow(7))
                        TestInfoData(intCmp).TestData(intICmp).PressureDifference = Val(strArrRow(8))
                        TestInfoData(intCmp).TestData(intICmp).NozzleSize = strArrRow(9)
                        TestInfoData(intCmp).TestData(intICmp).Voltage = Val(strArrRow(10))
                        TestInfoData(intCmp).TestData(intICmp).Frequency = Val(strArrRow(11))
                        TestInfoData(intCmp).TestData(intICmp).Lw_In.L_Octave.F63 = Val(strArrRow(12))
                        TestInfoData(intCmp).TestData(intICmp).Lw_In.L_Octave.F125 = Val(strArrRow(13))
                        TestInfoData(intCmp).TestData(intICmp).Lw_In.L_Octave.F250 = Val(strArrRow(14))
                        TestInfoData(intCmp).TestData(intICmp).Lw_In.L_Octave.F500 = Val(strArrRow(15))
                        TestInfoData(intCmp).TestData(intICmp).Lw_In.L_Octave.F1000 = Val(strArrRow(16))
                        TestInfoData(intCmp).TestData(intICmp).Lw_In.L_Octave.F2000 = Val(strArrRow(17))
                        TestInfoData(intCmp).TestData(intICmp).Lw_In.L_Octave.F4000 = Val(strArrRow(18))
                        TestInfoData(intCmp).TestData(intICmp).Lw_In.L_Octave.F8000 = Val(strArrRow(19))
                        TestInfoData(intCmp).TestData(intICmp).Lw_In.LA = Val(strArrRow(20))
                        TestInfoData(intCmp).TestData(intICmp).AuxFan = strArrRow(21)
                        TestInfoData(intCmp).TestData(intICmp).Lp_In.L_Octave.F63 = Val(strArrRow(22))
                        TestInfoData(intCmp).TestData(intICmp).Lp_In.L_Octave.F125 = Val(strArrRow(23))
                        TestInfoData(intCmp).TestData(intICmp).Lp_In.L_Octave.F250 = Val(strArrRow(24))
                        TestInfoData(intCmp).TestData(intICmp).Lp_In.L_Octave.F500 = Val(strArrRow(25))
                        TestInfoData(intCmp).TestData(intICmp).Lp_In.L_Octave.F1000 = Val(strArrRow(26))
                        TestInfoData(intCmp).TestData(intICmp).Lp_In.L_Octave.F2000 = Val(strArrRow(27))
                        TestInfoData(intCmp).TestData(intICmp).Lp_In.L_Octave.F4000 = Val(strArrRow(28))
                        TestInfoData(intCmp).TestData(intICmp).Lp_In.L_Octave.F8000 = Val(strArrRow(29))
                        TestInfoData(intCmp).TestData(intICmp).Lp_In.LA = Val(strArrRow(30))
                        TestInfoData(intCmp).TestData(intICmp).Lp_Out.L_Octave.F63 = Val(strArrRow(31))
                        TestInfoData(intCmp).TestData(intICmp).Lp_Out.L_Octave.F125 = Val(strArrRow(32))
                        TestInfoData(intCmp).TestData(intICmp).Lp_Out.L_Octave.F250 = Val(strArrRow(33))
                        TestInfoData(intCmp).TestData(intICmp).Lp_Out.L_Octave.F500 = Val(strArrRow(34))
                        TestInfoData(intCmp).TestData(intICmp).Lp_Out.L_Octave.F1000 = Val(strArrRow(35))
                        TestInfoData(intCmp).TestData(intICmp).Lp_Out.L_Octave.F2000 = Val(strArrRow(36))
                        TestInfoData(intCmp).TestData(intICmp).Lp_Out.L_Octave.F4000 = Val(strArrRow(37))
                        TestInfoData(intCmp).TestData(intICmp).Lp_Out.L_Octave.F8000 = Val(strArrRow(38))
                        TestInfoData(intCmp).TestData(intICmp).Lp_Out.LA = Val(strArrRow(39))
                        ' The Lw_In values just read from fields 12–20 are overwritten here. Each
                        ' band and LA is recomputed by LP2LW from the matching Lp_In value with
                        ' 1.0 and intProType, so the stored Lw_In columns never reach the caller.
                        TestInfoData(intCmp).TestData(intICmp).Lw_In.L_Octave.F63 = LP2LW(TestInfoData(intCmp).TestData(intICmp).Lp_In.L_Octave.F63, 1.0, intProType)
                        TestInfoData(intCmp).TestData(intICmp).Lw_In.L_Octave.F125 = LP2LW(TestInfoData(intCmp).TestData(intICmp).Lp_In.L_Octave.F125, 1.0, intProType)
                        TestInfoData(intCmp).TestData(intICmp).Lw_In.L_Octave.F250 = LP2LW(TestInfoData(intCmp).TestData(intICmp).Lp_In.L_Octave.F250, 1.0, intProType)
                        TestInfoData(intCmp).TestData(intICmp).Lw_In.L_Octave.F500 = LP2LW(TestInfoData(intCmp).TestData(intICmp).Lp_In.L_Octave.F500, 1.0, intProType)
                        TestInfoData(intCmp).TestData(intICmp).Lw_In.L_Octave.F1000 = LP2LW(TestInfoData(intCmp).TestData(intICmp).Lp_In.L_Octave.F1000, 1.0, intProType)
                        TestInfoData(intCmp).TestData(intICmp).Lw_In.L_Octave.F2000 = LP2LW(TestInfoData(intCmp).TestData(intICmp).Lp_In.L_Octave.F2000, 1.0, intProType)
                        TestInfoData(intCmp).TestData(intICmp).Lw_In.L_Octave.F4000 = LP2LW(TestInfoData(intCmp).TestData(intICmp).Lp_In.L_Octave.F4000, 1.0, intProType)
                        TestInfoData(intCmp).TestData(intICmp).Lw_In.L_Octave.F8000 = LP2LW(TestInfoData(intCmp).TestData(intICmp).Lp_In.L_Octave.F8000, 1.0, intProType)
                        TestInfoData(intCmp).TestData(intICmp).Lw_In.LA = LP2LW(TestInfoData(intCmp).TestData(intICmp).Lp_In.LA, 1.0, intProType)
                    Next
                Else
                    ' A single test without rows ends the whole call and discards every entry
                    ' already built.
                    If intDta = 0 Then '  When code=0, FindNoData        2014-10-23
                        ResultInfo = "Data not found!->TestID=" & TestIDs(intCmp)
                        TestInfoData = Nothing
                        Return -2
                    Else '     Code=-1, error
                        ResultInfo = sb_Err.ToString
                        TestInfoData = Nothing
                        Return -3
                    End If

                End If
            Next
        Else
            ' Separates "no tests for this name" (0) from a failed lookup (-4), where ResultInfo
            ' keeps whatever GetTestIDByName wrote.
            If intRst = 0 Then       'No TestID found 
                ResultInfo = "No related TestInfo!"
                TestInfoData = Nothing
                Return 0
            End If
            TestInfoData = Nothing
            Return -4
        End If
        ' On success the count of test IDs is returned and any memo error text from the headers is
        ' replaced by "OK".
        ResultInfo = "OK"
        Return intRst
    End Function
    ''' <summary>
    ''' Returns how many names the search matched, which can exceed the number of entries filled
    ''' when the display cap applies.
    ''' </summary>
    Public Function ProductSearch(ByVal QueryString As String, ByRef ProductCollection() As ProductInfoSearch, ByRef ResultInfo As String) As Integer
        WriteLog(System.Reflection.MethodInfo.GetCurrentMethod().Name)
        Dim intRst As Integer, intCount As Integer, intCmp As Integer, intRst1 As Integer, intMaxRow As Integer
        Dim sb_Qry As New StringBuilder(4000000), sb_Rst As New StringBuilder(40000), sb_Err As New StringBuilder(4000), sb_Dta As New StringBuilder(4000)
        Dim strArr() As String, strArr1() As String
        Dim F As ProductBaseInfo
        F = Nothing
        ResultInfo = "OK"
        ' The filter text is appended directly to the caller's query with no separator, so the
        ' query string must already end in a form that accepts it.
        If g_VerType = "Customer" Or g_MainWin.CheckBox_PassedOnly.Checked Then
            QueryString &= "IsChecked=1"
        End If
        intRst = SEARCH_PRODUCTS(QueryString, sb_Qry, sb_Err)
        If intRst > 0 Then
            strArr = Split(sb_Qry.ToString, ";")

            ' intMaxRow stays 0 when the search fails, which is then returned.
            intMaxRow = strArr.GetUpperBound(0) + 1
            intCount = intMaxRow
            ' A g_MaxDSPCount of 0 means no cap. For example, 250 matches with a cap of 100 fill
            ' 100 entries, but the method still returns 250.
            If intMaxRow > g_MaxDSPCount And g_MaxDSPCount <> 0 Then
                intCount = g_MaxDSPCount
            End If

            ReDim ProductCollection(intCount - 1)
            For intCmp = 0 To intCount - 1
                ' Lets the window process pending messages between per-product lookups, so UI
                ' event handlers can run in the middle of this loop.
                Application.DoEvents()
                ' m_SearchResultField selects the detail columns. The loop reads positions 0–20 of
                ' the '#'-separated reply.
                intRst1 = GET_PRODUCT_INFO(strArr(intCmp), m_SearchResultField, sb_Rst, sb_Err)
                If intRst1 > 0 Then
                    strArr1 = Split(sb_Rst.ToString, "#")
                    ' The name comes from the search list, not from the detail reply.
                    ProductCollection(intCmp).ProductName = strArr(intCmp)
                    ProductCollection(intCmp).Motortype = strArr1(0)
                    ProductCollection(intCmp).ProductType = Val(strArr1(1)) ' Integer to Name
                    ' Stores the type both as its number and as the name TypeID2Name returns for
                    ' category "ProductType". Phase below is stored the same way with
                    ' "SupplyType".
                    ProductCollection(intCmp).ProductTypeName = TypeID2Name(Val(strArr1(1)), "ProductType", "")
                    ProductCollection(intCmp).ProductSize = Val(strArr1(2))
                    ProductCollection(intCmp).Phase = Val(strArr1(3)) ' Integer to Name
                    ProductCollection(intCmp).PhaseName = TypeID2Name(Val(strArr1(3)), "SupplyType", "")
                    ProductCollection(intCmp).Pole = Val(strArr1(4))
                    ProductCollection(intCmp).Voltage = strArr1(5)
                    ProductCollection(intCmp).Frequency = strArr1(6)
                    ProductCollection(intCmp).Power = strArr1(7)
                    ProductCollection(intCmp).Current = strArr1(8)
                    ProductCollection(intCmp).AirFlow = strArr1(9)
                    ProductCollection(intCmp).Speed = strArr1(10)
                    ProductCollection(intCmp).Noise = strArr1(11)
                    ProductCollection(intCmp).AmbTempMin = Val(strArr1(12))
                    ProductCollection(intCmp).AmbTempMax = Val(strArr1(13))
                    ProductCollection(intCmp).Weight = Val(strArr1(14))
                    ProductCollection(intCmp).Insulation = strArr1(15)
                    ProductCollection(intCmp).ProtectionLevel = strArr1(16)
                    ProductCollection(intCmp).ErP = strArr1(17)
                    ProductCollection(intCmp).Rotation = Val(strArr1(18))
                    ProductCollection(intCmp).MotorName = strArr1(19)
                    ProductCollection(intCmp).ProductID = strArr1(20)
                    ' The pass flag is read per product from FanExtInfo and converted with CBool.
                    ' A failed or empty query leaves the flag False.
                    If EXEC_CMD(GetData, "select [IsChecked] from FanExtInfo where [ProductName]='" & Replace(strArr(intCmp), "'", "''") & "'", sb_Dta, sb_Err) > 0 Then
                        ProductCollection(intCmp).isChecked = CBool(sb_Dta.ToString)
                    Else
                        ProductCollection(intCmp).isChecked = False : End If
                Else
                    ' A failed detail lookup leaves that entry at its default values and the loop
                    ' continues, so ResultInfo holds only the last error.
                    ResultInfo = sb_Err.ToString
                End If
            Next
        Else
            ResultInfo = sb_Err.ToString
        End If
        Return intMaxRow
    End Function


    ' <summary>
    ' <para lang="EN">Search Product or TestName by Given QueryString</para>
    ' <para lang="cht">依討產品(MotorPart)資料/Testname</para>
    ' </summary>
    ' <param name="QueryString" dataType="String">欲搜尋的Queryname </param>
    ' <param name="MaxCount" dataType="INT">欲返回数据的最大数目</param>
    ' <returns>回傳值Integer, 0=代表GetProductInfo 無資料, >0成功 </returns>
    Public Function ProductSearch_AllLimit(ByVal QueryString As String, ByVal MaxCount As Integer, ByRef ProductCollection() As ProductBaseInfo, ByRef ResultInfo As String) As Integer
        WriteLog(System.Reflection.MethodInfo.GetCurrentMethod().Name)
        Dim intRst As Integer, intCount As Integer, intCmp As Integer
        ' sb_Rst serves as the error buffer for both the search and the memo queries, and its text
        ' is what reaches ResultInfo.
        Dim sb_Qry As New StringBuilder(8000000), sb_Rst As New StringBuilder(4000), sb_Err As New StringBuilder(40000), sb_Dta As New StringBuilder(4000)
        Dim strArr() As String
        Dim F As ProductBaseInfo
        F = Nothing
        ResultInfo = "OK"
        ' Wider than in ProductSearch: any version other than "Admin" gets the passed-only filter,
        ' whatever the checkbox says.
        If g_VerType <> "Admin" Or g_MainWin.CheckBox_PassedOnly.Checked Then
            QueryString &= "IsChecked=1"
        End If
        ' MaxCount goes to the data layer, which returns the rows already joined, so no local cap
        ' is applied here.
        intRst = SEARCH_PRODUCTS_ALL_LIMIT(QueryString, sb_Qry, MaxCount, sb_Rst)
        If intRst > 0 Then
            strArr = Split(sb_Qry.ToString, ";")

            ' One entry is made per ';' row. Each row must hold at least 37 '#' fields, from 0
            ' (ProductName) to 36 (Price).
            ReDim ProductCollection(strArr.GetUpperBound(0))
            intCount = strArr.Length
            For intCmp = 0 To intCount - 1
                Application.DoEvents()
                ' Every field re-splits the same row. Adding or removing a column means shifting
                ' each later index by hand.
                ProductCollection(intCmp).ProductName = Split(strArr(intCmp), "#")(0)
                ProductCollection(intCmp).Motortype = Split(strArr(intCmp), "#")(1)
                ProductCollection(intCmp).ProductType = Split(strArr(intCmp), "#")(2) '' Integer to Name
                ProductCollection(intCmp).ProductSize = Split(strArr(intCmp), "#")(3)
                ProductCollection(intCmp).Phase = Split(strArr(intCmp), "#")(4) ' Integer to Name
                ProductCollection(intCmp).Pole = Split(strArr(intCmp), "#")(5)
                ProductCollection(intCmp).Voltage = Split(strArr(intCmp), "#")(6)
                ProductCollection(intCmp).Frequency = Split(strArr(intCmp), "#")(7)
                ProductCollection(intCmp).Power = Split(strArr(intCmp), "#")(8)
                ProductCollection(intCmp).Current = Split(strArr(intCmp), "#")(9)
                ProductCollection(intCmp).AirFlow = Split(strArr(intCmp), "#")(10)
                ProductCollection(intCmp).Speed = Split(strArr(intCmp), "#")(11)
                ProductCollection(intCmp).Capacitor = Val(Split(strArr(intCmp), "#")(12))
                ProductCollection(intCmp).Noise = Split(strArr(intCmp), "#")(13)
                ProductCollection(intCmp).AmbTempMin = Split(strArr(intCmp), "#")(14)
                ProductCollection(intCmp).AmbTempMax = Split(strArr(intCmp), "#")(15)
                ProductCollection(intCmp).Weight = Val(Split(strArr(intCmp), "#")(16))
                ProductCollection(intCmp).Insulation = Split(strArr(intCmp), "#")(17)
                ProductCollection(intCmp).ProtectionLevel = Split(strArr(intCmp), "#")(18)
                ProductCollection(intCmp).OperationMode = Split(strArr(intCmp), "#")(19)
                ProductCollection(intCmp).ErP = Split(strArr(intCmp), "#")(20)
                ProductCollection(intCmp).Wheeltype = Split(strArr(intCmp), "#")(21)
                ProductCollection(intCmp).BladeType = Split(strArr(intCmp), "#")(22)
                ProductCollection(intCmp).InletType = Split(strArr(intCmp), "#")(23)
                ProductCollection(intCmp).BladesCount = Split(strArr(intCmp), "#")(24)
                ProductCollection(intCmp).MaskType = Split(strArr(intCmp), "#")(25)
                ProductCollection(intCmp).SquarePlate = Split(strArr(intCmp), "#")(26)
                ProductCollection(intCmp).RoundNozzle = Split(strArr(intCmp), "#")(27)
                ProductCollection(intCmp).Rotation = Split(strArr(intCmp), "#")(28)
                ProductCollection(intCmp).Volute = Split(strArr(intCmp), "#")(29)
                ProductCollection(intCmp).AirCollector = Split(strArr(intCmp), "#")(30)
                ProductCollection(intCmp).Chassis = Split(strArr(intCmp), "#")(31)
                ProductCollection(intCmp).Bracket = Split(strArr(intCmp), "#")(32)
                ProductCollection(intCmp).Panel = Split(strArr(intCmp), "#")(33)
                ProductCollection(intCmp).Controler = Split(strArr(intCmp), "#")(34)
                ProductCollection(intCmp).ImpellerMaterial = Split(strArr(intCmp), "#")(35)
                ProductCollection(intCmp).Price = Val(Split(strArr(intCmp), "#")(36))
                ' The memo is read from FanInfo per entry. A failure keeps the entry with an empty
                ' Memo and overwrites ResultInfo with the error text.
                If EXEC_CMD(3, "select [memo] from FanInfo where [ProductName]='" & Replace(ProductCollection(intCmp).ProductName, "'", "''") & "'", sb_Dta, sb_Rst) > 0 Then
                    ProductCollection(intCmp).Memo = sb_Dta.ToString
                Else
                    ResultInfo = sb_Rst.ToString
                    ProductCollection(intCmp).Memo = ""
                End If
            Next
        Else
            ResultInfo = sb_Rst.ToString
        End If
        ' The row count from the search, or 0 when the search returned nothing, since intCount is
        ' never set on that path.
        Return intCount
    End Function
End Class
