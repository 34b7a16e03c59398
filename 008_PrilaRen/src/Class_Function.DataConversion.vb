' Helper routines for image-format detection, non-repeating random draws, host name and IPv4
' lookup, fan efficiency and SFP arithmetic, directory checks, and null-tolerant conversion of
' database values. The largest routine, ReadExcel, opens a workbook through Excel COM automation
' and fills a Class_MZProduct.TestInfoData from fixed cell positions on the first sheet. It uses
' the DataToInt and DataToDbl converters for numeric cells, which turn blank or non-numeric text
' into 0. It also looks up the product through g_MZFan to pick a connection code and derives sound
' power values through LP2LW.
Imports System.Drawing.Imaging
Imports System.IO
Imports Microsoft.Office.Interop
Imports System.Management
Imports System.Net
Imports Microsoft.Office.Interop.Excel

Partial Public Class Class_Function
    ''' <summary>
    ''' Loads the whole file as an image and compares its RawFormat against each known ImageFormat
    ''' in turn, returning a short upper-case tag such as "PNG" or "TIFF".
    ''' </summary>
    Public Shared Function GetImgFormat(ByVal FileName As String) As String
        ' Image.FromFile throws if the file is missing or cannot be read as an image, so such
        ' files raise an exception instead of returning an empty string. The Using block releases
        ' the file handle on every Return.
        Using Org_Img As Image = Image.FromFile(FileName)
        If Org_Img.RawFormat.Equals(Imaging.ImageFormat.Png) Then
            Return "PNG"
        ElseIf Org_Img.RawFormat.Equals(Imaging.ImageFormat.Jpeg) Then
            Return "JPG"
        ElseIf Org_Img.RawFormat.Equals(Imaging.ImageFormat.Bmp) Then
            Return "BMP"
        ElseIf Org_Img.RawFormat.Equals(Imaging.ImageFormat.Emf) Then
            Return "EMF"
        ElseIf Org_Img.RawFormat.Equals(Imaging.ImageFormat.Exif) Then
            Return "EXIF"
        ElseIf Org_Img.RawFormat.Equals(Imaging.ImageFormat.Gif) Then
            Return "GIF"
        ElseIf Org_Img.RawFormat.Equals(Imaging.ImageFormat.Icon) Then
            Return "ICO"
        ElseIf Org_Img.RawFormat.Equals(Imaging.ImageFormat.Tiff) Then
            Return "TIFF"
        ElseIf Org_Img.RawFormat.Equals(Imaging.ImageFormat.Wmf) Then
            Return "WMF"
        Else
            Return ""
        End If
        End Using
    End Function

    ''' <summary>
    ''' Random Function
    ''' </summary>
    ''' <param name="NumMin">Min Value</param>
    ''' <param name="NumMax">Max Value</param>
    ''' <param name="n">Number of Value</param>
    ''' <returns>Integer Array</returns>
    Public Shared Function GetRndNotRepeat(ByVal NumMin As Integer, _
                                           ByVal NumMax As Integer, _
                                           ByVal n As Integer) As Integer()
        Dim j, i As Integer
        ' Returns n distinct integers from NumMin to NumMax inclusive, drawn by rejection: each
        ' candidate is compared with every value already kept and redrawn on a match. For n = 0
        ' the array is empty and the loop never runs.
        Dim result(n - 1) As Integer
        Dim RandomClass As New Random()
        Dim IsDrawnBefore As Boolean = False
        Dim iResult As Integer

        For j = 0 To n - 1
            result(j) = 0
        Next

        ' If more values are requested than the range holds, distinct draws are impossible and the
        ' caller receives a one-element array holding 0. For example, NumMin = 1, NumMax = 3 and n
        ' = 5 gives 5 > 3.
        If n > NumMax - NumMin + 1 Then
            ReDim result(0)
            result(0) = 0
        Else
            i = 0
            Do While i <= n - 1
                ' Random.Next excludes its upper bound, so NumMax + 1 makes NumMax itself
                ' drawable.
                iResult = RandomClass.Next(NumMin, NumMax + 1)
                IsDrawnBefore = False
                ' Only the first i slots hold accepted values, so the duplicate scan stops before
                ' slot i. The zero-filled tail is never compared, which lets 0 be drawn when it is
                ' in range.
                For j = 0 To i - 1
                    If result(j) = iResult Then
                        IsDrawnBefore = True
                        Exit For
                    End If
                Next
                ' On a duplicate, Continue Do skips the increment of i, so the same slot is filled
                ' again on the next draw.
                If IsDrawnBefore = True Then
                    Continue Do
                Else
                    result(i) = iResult
                End If
                i = i + 1
            Loop
        End If

        Return result
    End Function


    Public Shared Function GetHostName() As String
        Return Dns.GetHostName
    End Function

    ''' <summary>
    ''' Resolves the local host name to its address list and returns the first IPv4 address in text
    ''' form. An empty string means no IPv4 address was found.
    ''' </summary>
    Public Shared Function GetHostIP() As String
        Dim localAddr() As IPAddress
        Dim i As Integer

        localAddr = Dns.GetHostEntry(Dns.GetHostName).AddressList

        For i = 0 To localAddr.GetUpperBound(0)

            ' The InterNetwork address family is IPv4, so IPv6 entries such as InterNetworkV6 are
            ' skipped.
            If localAddr(i).AddressFamily.ToString = "InterNetwork" Then
                Return localAddr(i).ToString
            End If

        Next
        Return ""
    End Function

    ''' <summary>
    ''' Computes airflow divided by 3600, times pressure, divided by power, and returns it as a
    ''' percentage rounded to two decimals. A zero power returns 0 instead of dividing by zero.
    ''' </summary>
    Public Shared Function FanEffCalc(ByVal Airflow As Double, ByVal Pressure As Double, ByVal Power As Double) As Double
        Dim Ret As Double
        If Power = 0 Then
            Return 0
        End If
        Ret = Airflow / 3600 * Pressure / Power
        ' Worked example: Airflow 3600, Pressure 500, Power 1000 gives 1 * 500 / 1000 = 0.5, which
        ' is returned as 50.
        Return Math.Round(Ret * 100, 2)
    End Function

    ''' <summary>
    ''' Divides power by 1000 and then by airflow/3600, rounded to three decimals. A zero airflow
    ''' returns 0.
    ''' </summary>
    Public Shared Function FanSFPCalc(ByVal Power As Double, ByVal Airflow As Double) As Double
        Dim Ret As Double
        If Airflow = 0 Then
            Return 0
        End If
        ' Worked example: Power 1500 and Airflow 7200 give 1.5 / 2 = 0.75.
        Ret = Power / 1000 / (Airflow / 3600)
        Return Math.Round(Ret, 3)
    End Function

    ''' <summary>
    ''' Normalises the path before asking Directory.Exists. It splits on backslashes, drops empty
    ''' segments and rejoins them with a trailing backslash, so "C:\data\\x" is tested as
    ''' "C:\data\x\".
    ''' </summary>
    Public Shared Function isDirExist(ByVal strPath As String) As Boolean
        Dim PathParts() As String
        Dim i As Integer
        ' Because empty segments are dropped, leading backslashes are removed too, so a path
        ' beginning with "\\" is tested without them.
        PathParts = strPath.Split("\")
        strPath = String.Empty
        For i = 0 To PathParts.Length - 1
            If PathParts(i) <> "" Then
                strPath = strPath & PathParts(i) & "\"
            End If
        Next
        isDirExist = Directory.Exists(strPath)
    End Function

    ''' <summary>
    ''' DBNull becomes an empty string. Any other value is converted to String by the implicit
    ''' Visual Basic conversion on return.
    ''' </summary>
    Public Shared Function DataToString(ByVal Data As Object) As String
        If IsDBNull(Data) Then
            Return ""
        Else
            Return Data
        End If
    End Function

    ''' <summary>
    ''' DBNull and any value that IsNumeric rejects, such as blank or text cells, give 0. Numeric
    ''' values are converted implicitly to Integer, which rounds fractions half to even, so "2.5"
    ''' becomes 2 and "3.5" becomes 4.
    ''' </summary>
    Public Shared Function DataToInt(ByVal Data As Object) As Integer
        If IsDBNull(Data) Or Not IsNumeric(Data) Then
            Return 0
        Else
            Return Data
        End If
    End Function

    ''' <summary>
    ''' Same rule as DataToInt, but the numeric value keeps its fraction as a Double.
    ''' </summary>
    Public Shared Function DataToDbl(ByVal Data As Object) As Double
        If IsDBNull(Data) Or Not IsNumeric(Data) Then
            Return 0
        Else
            Return Data
        End If
    End Function

    ''' <summary>
    ''' Returns the value only when it is actually a Byte array. DBNull and every other type give
    ''' Nothing, so callers must check for Nothing.
    ''' </summary>
    Public Shared Function DataToBytes(ByVal Data As Object) As Byte()
        If IsDBNull(Data) OrElse Not TypeOf Data Is Byte() Then
            Return Nothing
        Else
            Return Data
        End If
    End Function

    ''' <summary>
    ''' Returns -1 when the test-ID cell or the product name fails validation, and -2 when any
    ''' exception occurs, after showing its message. On success it returns the zero-based index of
    ''' the last data row read. A sheet with one data row and a sheet with none both return 0, so
    ''' callers need TestData itself to tell them apart.
    ''' </summary>
    Public Shared Function ReadExcel(ByVal ExcelFile As String, _
                                        ByRef TestInfoData As Class_MZProduct.TestInfoData) As Integer
        Dim XLApp As Excel.Application = Nothing
        Dim XLBook As Excel.Workbook = Nothing
        Dim XLSheet As Excel.Worksheet = Nothing
        Dim XLusedRange As Excel.Range = Nothing
        Dim XLSheetColumns As Integer
        Dim XLsheetRows As Integer
        Dim RowIndex As Integer
        Dim TestTime() As String
        Dim CurComStr As String
        Dim CurValStr As String
        Dim SuitMotorInfo As Class_MZProduct.ProductExtendInfo
        Dim TmpRowIDStr As String
        Dim TmpRowID As Integer
        Dim ErrorInfo As Exception
        Dim Result As Integer

        Result = 0

        Try
            ' Excel is started through late-bound COM, and the workbook is read from its first
            ' worksheet only.
            XLApp = CreateObject("Excel.Application")
            XLBook = XLApp.Workbooks.Open(ExcelFile)
            XLApp.Visible = False
            XLSheet = XLBook.Worksheets(1)
            XLsheetRows = XLSheet.UsedRange.Rows.Count
            XLSheetColumns = XLSheet.UsedRange.Columns.Count
            XLusedRange = XLSheet.Range("A1:X" & XLsheetRows)

            '*Set TestID
            CurComStr = XLSheet.Cells(7, 4).Text.ToString
            ' D7 must hold exactly four dash-separated numeric parts. GetUpperBound of 3 means
            ' four elements, and any other shape closes Excel and returns -1.
            TestTime = CurComStr.Split("-")
            If TestTime.GetUpperBound(0) <> 3 Then
                XLBook.Close(False)
                XLApp.Quit()
                XLApp = Nothing
                Return -1
            End If
            If IsNumeric(TestTime(0)) And IsNumeric(TestTime(1)) And _
                IsNumeric(TestTime(2)) And IsNumeric(TestTime(3)) Then
                ' Each part is zero-padded and concatenated into the test ID. For example,
                ' "12-3-4-5" becomes "0012030405". This ID later prefixes every data-row ID.
                TestInfoData.TestInfo.TestID = _
                    Format(CInt(TestTime(0)), "0000") & _
                    Format(CInt(TestTime(1)), "00") & _
                    Format(CInt(TestTime(2)), "00") & _
                    Format(CInt(TestTime(3)), "00")
            Else
                XLBook.Close(False)
                XLApp.Quit()
                XLApp = Nothing
                Return -1
            End If
            TestInfoData.TestInfo.ProductName = XLSheet.Cells(2, 4).Text.ToString
            ' A product name in D2 that contains "#" or ";" is rejected with -1 before any other
            ' field is read.
            If InStr(TestInfoData.TestInfo.ProductName, "#") > 0 Or _
                InStr(TestInfoData.TestInfo.ProductName, ";") > 0 Then
                XLBook.Close(False)
                XLApp.Quit()
                XLApp = Nothing
                Return -1
            End If
            TestInfoData.TestInfo.Voltage = _
                DataToInt(XLSheet.Cells(2, 15).Text.ToString)
            TestInfoData.TestInfo.Capacitor = _
                DataToDbl(XLSheet.Cells(2, 22).Text.ToString)
            TestInfoData.TestInfo.Frequency = _
                DataToInt(XLSheet.Cells(3, 15).Text.ToString)
            TestInfoData.TestInfo.OutletSize = _
                DataToDbl(XLSheet.Cells(3, 22).Text.ToString)
            TestInfoData.TestInfo.TestDate = XLSheet.Cells(4, 4).Text.ToString
            TestInfoData.TestInfo.OutletArea = _
                DataToDbl(XLSheet.Cells(4, 22).Text.ToString)
            TestInfoData.TestInfo.Temperature = _
                DataToInt(XLSheet.Cells(5, 22).Text.ToString)
            TestInfoData.TestInfo.Tester = XLSheet.Cells(6, 4).Text.ToString
            TestInfoData.TestInfo.Humidity = _
                DataToInt(XLSheet.Cells(6, 22).Text.ToString)
            TestInfoData.TestInfo.BaroPressure = _
                DataToDbl(XLSheet.Cells(7, 22).Text.ToString)
            ' Density and Connection are not read from the sheet. Density is fixed at 1.2, and
            ' Connection stays "N/A" unless the product lookup below changes it.
            TestInfoData.TestInfo.Density = 1.2
            TestInfoData.TestInfo.Connection = "N/A"
            SuitMotorInfo = New Class_MZProduct.ProductExtendInfo()
            g_MZFan.GetProductInfoByName(TestInfoData.TestInfo.ProductName, _
                                         SuitMotorInfo, CurComStr)
            ' An AC motor with three phases gives connection "Y", and an EC or DC motor gives
            ' "10". Every other motor type keeps "N/A".
            If Not IsNothing(SuitMotorInfo) Then
                If SuitMotorInfo.BaseInfo.Motortype = "AC" And _
                    SuitMotorInfo.PhaseCount = 3 Then
                    TestInfoData.TestInfo.Connection = "Y"
                ElseIf SuitMotorInfo.BaseInfo.Motortype = "EC" Or _
                SuitMotorInfo.BaseInfo.Motortype = "DC" Then
                    TestInfoData.TestInfo.Connection = "10"
                End If
            End If
            ' Row 4, columns 25 to 32 hold the eight octave-band levels from 63 to 8000, and
            ' column 33 holds the LA value.
            TestInfoData.TestInfo.Lp_B.L_Octave.F63 = _
                DataToDbl(XLSheet.Cells(4, 25).Text.ToString)
            TestInfoData.TestInfo.Lp_B.L_Octave.F125 = _
                DataToDbl(XLSheet.Cells(4, 26).Text.ToString)
            TestInfoData.TestInfo.Lp_B.L_Octave.F250 = _
                DataToDbl(XLSheet.Cells(4, 27).Text.ToString)
            TestInfoData.TestInfo.Lp_B.L_Octave.F500 = _
                DataToDbl(XLSheet.Cells(4, 28).Text.ToString)
            TestInfoData.TestInfo.Lp_B.L_Octave.F1000 = _
                DataToDbl(XLSheet.Cells(4, 29).Text.ToString)
            TestInfoData.TestInfo.Lp_B.L_Octave.F2000 = _
                DataToDbl(XLSheet.Cells(4, 30).Text.ToString)
            TestInfoData.TestInfo.Lp_B.L_Octave.F4000 = _
                DataToDbl(XLSheet.Cells(4, 31).Text.ToString)
            TestInfoData.TestInfo.Lp_B.L_Octave.F8000 = _
                DataToDbl(XLSheet.Cells(4, 32).Text.ToString)
            TestInfoData.TestInfo.Lp_B.LA = _
                DataToDbl(XLSheet.Cells(4, 33).Text.ToString)

            ' Each Lw_B value is derived from the matching Lp_B value through LP2LW, always with
            ' the same arguments 1 and 1. Lp_B therefore has to be filled first.
            TestInfoData.TestInfo.Lw_B.L_Octave.F63 = _
                LP2LW(TestInfoData.TestInfo.Lp_B.L_Octave.F63, 1, 1)
            TestInfoData.TestInfo.Lw_B.L_Octave.F125 = _
                LP2LW(TestInfoData.TestInfo.Lp_B.L_Octave.F125, 1, 1)
            TestInfoData.TestInfo.Lw_B.L_Octave.F250 = _
                LP2LW(TestInfoData.TestInfo.Lp_B.L_Octave.F250, 1, 1)
            TestInfoData.TestInfo.Lw_B.L_Octave.F500 = _
                LP2LW(TestInfoData.TestInfo.Lp_B.L_Octave.F500, 1, 1)
            TestInfoData.TestInfo.Lw_B.L_Octave.F1000 = _
                LP2LW(TestInfoData.TestInfo.Lp_B.L_Octave.F1000, 1, 1)
            TestInfoData.TestInfo.Lw_B.L_Octave.F2000 = _
                LP2LW(TestInfoData.TestInfo.Lp_B.L_Octave.F2000, 1, 1)
            TestInfoData.TestInfo.Lw_B.L_Octave.F4000 = _
                LP2LW(TestInfoData.TestInfo.Lp_B.L_Octave.F4000, 1, 1)
            TestInfoData.TestInfo.Lw_B.L_Octave.F8000 = _
                LP2LW(TestInfoData.TestInfo.Lp_B.L_Octave.F8000, 1, 1)
            TestInfoData.TestInfo.Lw_B.LA = _
                LP2LW(TestInfoData.TestInfo.Lp_B.LA, 1, 1)

            TmpRowIDStr = ""
            ' Memo text is taken from the first non-empty cell in column 16 between rows 32 and
            ' 50. If all are empty, the memo starts with an empty string followed by the line
            ' break.
            For TmpRowID = 32 To 50
                TmpRowIDStr = XLSheet.Cells(TmpRowID, 16).Text.ToString
                If TmpRowIDStr <> "" Then
                    Exit For
                End If
            Next
            TestInfoData.TestInfo.Memo = TmpRowIDStr & vbCrLf & _
                                         XLSheet.Cells(53, 1).Text.ToString
            ' Data rows run from row 11 to row 30, at most 20 rows. Reading stops at the first row
            ' whose current cell in column 7 is blank, so anything below a gap is ignored.
            For RowIndex = 11 To 30
                CurValStr = XLSheet.Cells(RowIndex, 7).Text.ToString
                If CurValStr = "" Then
                    Exit For
                Else
                    ' The array grows by one element per row with Preserve, keeping earlier rows.
                    ' Element k always corresponds to sheet row k + 11.
                    ReDim Preserve TestInfoData.TestData(RowIndex - 11)
                    ' The row ID is the test ID plus a two-digit row index, so the third data row
                    ' of test "0012030405" gets "001203040502".
                    TestInfoData.TestData(RowIndex - 11).TestDataID = _
                        TestInfoData.TestInfo.TestID & _
                        Format(RowIndex - 11, "00")
                    TestInfoData.TestData(RowIndex - 11).TestID = _
                        TestInfoData.TestInfo.TestID
                    TestInfoData.TestData(RowIndex - 11).Voltage = _
                        DataToDbl(XLSheet.Cells(RowIndex, 3).Text.ToString)
                    TestInfoData.TestData(RowIndex - 11).Frequency = _
                        DataToInt(XLSheet.Cells(RowIndex, 5).Text.ToString)
                    TestInfoData.TestData(RowIndex - 11).Current = _
                        DataToDbl(XLSheet.Cells(RowIndex, 7).Text.ToString)
                    ' Power, speed, airflow and the pressure columns go through DataToInt, so
                    ' fractional cell text is rounded to whole numbers. Voltage and current keep
                    ' their decimals.
                    TestInfoData.TestData(RowIndex - 11).Power = _
                        DataToInt(XLSheet.Cells(RowIndex, 9).Text.ToString)
                    TestInfoData.TestData(RowIndex - 11).Speed = _
                        DataToInt(XLSheet.Cells(RowIndex, 11).Text.ToString)
                    TestInfoData.TestData(RowIndex - 11).AirFlow = _
                        DataToInt(XLSheet.Cells(RowIndex, 13).Text.ToString)
                    TestInfoData.TestData(RowIndex - 11).StPressure = _
                        DataToInt(XLSheet.Cells(RowIndex, 15).Text.ToString)
                    TestInfoData.TestData(RowIndex - 11).DnPressure = _
                        DataToInt(XLSheet.Cells(RowIndex, 17).Text.ToString)
                    TestInfoData.TestData(RowIndex - 11).TotalPressure = _
                        DataToInt(XLSheet.Cells(RowIndex, 19).Text.ToString)
                    TestInfoData.TestData(RowIndex - 11).PressureDifference = _
                        DataToInt(XLSheet.Cells(RowIndex, 21).Text.ToString)
                    TestInfoData.TestData(RowIndex - 11).NozzleSize = _
                        XLSheet.Cells(RowIndex, 23).Text.ToString
                    TestInfoData.TestData(RowIndex - 11).Lp_In.L_Octave.F63 = _
                        DataToDbl(XLSheet.Cells(RowIndex, 25).Text.ToString)
                    TestInfoData.TestData(RowIndex - 11).Lp_In.L_Octave.F125 = _
                        DataToDbl(XLSheet.Cells(RowIndex, 26).Text.ToString)
                    TestInfoData.TestData(RowIndex - 11).Lp_In.L_Octave.F250 = _
                        DataToDbl(XLSheet.Cells(RowIndex, 27).Text.ToString)
                    TestInfoData.TestData(RowIndex - 11).Lp_In.L_Octave.F500 = _
                        DataToDbl(XLSheet.Cells(RowIndex, 28).Text.ToString)
                    TestInfoData.TestData(RowIndex - 11).Lp_In.L_Octave.F1000 = _
                        DataToDbl(XLSheet.Cells(RowIndex, 29).Text.ToString)
                    TestInfoData.TestData(RowIndex - 11).Lp_In.L_Octave.F2000 = _
                        DataToDbl(XLSheet.Cells(RowIndex, 30).Text.ToString)
                    TestInfoData.TestData(RowIndex - 11).Lp_In.L_Octave.F4000 = _
                        DataToDbl(XLSheet.Cells(RowIndex, 31).Text.ToString)
                    TestInfoData.TestData(RowIndex - 11).Lp_In.L_Octave.F8000 = _
                        DataToDbl(XLSheet.Cells(RowIndex, 32).Text.ToString)
                    TestInfoData.TestData(RowIndex - 11).Lp_In.LA = _
                        DataToDbl(XLSheet.Cells(RowIndex, 33).Text.ToString)
                    TestInfoData.TestData(RowIndex - 11).Lp_Out.L_Octave.F63 = _
                        DataToDbl(XLSheet.Cells(RowIndex, 34).Text.ToString)
                    TestInfoData.TestData(RowIndex - 11).Lp_Out.L_Octave.F125 = _
                        DataToDbl(XLSheet.Cells(RowIndex, 35).Text.ToString)
                    TestInfoData.TestData(RowIndex - 11).Lp_Out.L_Octave.F250 = _
                        DataToDbl(XLSheet.Cells(RowIndex, 36).Text.ToString)
                    TestInfoData.TestData(RowIndex - 11).Lp_Out.L_Octave.F500 = _
                        DataToDbl(XLSheet.Cells(RowIndex, 37).Text.ToString)
                    TestInfoData.TestData(RowIndex - 11).Lp_Out.L_Octave.F1000 = _
                        DataToDbl(XLSheet.Cells(RowIndex, 38).Text.ToString)
                    TestInfoData.TestData(RowIndex - 11).Lp_Out.L_Octave.F2000 = _
                        DataToDbl(XLSheet.Cells(RowIndex, 39).Text.ToString)
                    TestInfoData.TestData(RowIndex - 11).Lp_Out.L_Octave.F4000 = _
                        DataToDbl(XLSheet.Cells(RowIndex, 40).Text.ToString)
                    TestInfoData.TestData(RowIndex - 11).Lp_Out.L_Octave.F8000 = _
                        DataToDbl(XLSheet.Cells(RowIndex, 41).Text.ToString)
                    TestInfoData.TestData(RowIndex - 11).Lp_Out.LA = _
                        DataToDbl(XLSheet.Cells(RowIndex, 42).Text.ToString)
                    TestInfoData.TestData(RowIndex - 11).AuxFan = _
                        DataToInt(XLSheet.Cells(RowIndex, 43).Text.ToString)
                    ' The inlet sound power values are not read from the sheet. They are set to 0
                    ' for every row.
                    TestInfoData.TestData(RowIndex - 11).Lw_In.L_Octave.F63 = _
                        0
                    TestInfoData.TestData(RowIndex - 11).Lw_In.L_Octave.F125 = _
                        0
                    TestInfoData.TestData(RowIndex - 11).Lw_In.L_Octave.F250 = _
                        0
                    TestInfoData.TestData(RowIndex - 11).Lw_In.L_Octave.F500 = _
                        0
                    TestInfoData.TestData(RowIndex - 11).Lw_In.L_Octave.F1000 = _
                        0
                    TestInfoData.TestData(RowIndex - 11).Lw_In.L_Octave.F2000 = _
                        0
                    TestInfoData.TestData(RowIndex - 11).Lw_In.L_Octave.F4000 = _
                        0
                    TestInfoData.TestData(RowIndex - 11).Lw_In.L_Octave.F8000 = _
                        0
                    TestInfoData.TestData(RowIndex - 11).Lw_In.LA = _
                        0
                    Result = RowIndex - 11
                End If
            Next
        Catch ex As Exception
            ' Any failure, including COM errors while opening or reading, shows the message,
            ' closes the workbook without saving and quits Excel before returning -2.
            ErrorInfo = ex
            MsgBox(ErrorInfo.Message)
            If XLBook IsNot Nothing Then XLBook.Close(False)
            If XLApp IsNot Nothing Then XLApp.Quit()
            XLApp = Nothing
            Return -2
        End Try
        ' On success and on the -1 paths, the workbook is also closed without saving and Excel is
        ' quit. This keeps the hidden Excel instance from staying open after the call.
        XLBook.Close(False)
        XLApp.Quit()
        XLApp = Nothing
        Return Result
    End Function

End Class
