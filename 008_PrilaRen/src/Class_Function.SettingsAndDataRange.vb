' Shared helpers for the rest of the program: they export a ListView to an Excel workbook through
' late-bound COM, read and write settings from key=value text and INI files, map an index to a
' chart line colour or dash style, and scan TestData arrays for extreme values. The scanning
' functions are independent of one another and hand their results back through ByRef parameters,
' returning 0 or an index, and -1 for an unknown DataKind. Most of them only consider rows whose
' TestDataID contains row 0's TestID. Efficiency extremes are computed by passing each row's
' airflow, a pressure and the power to FanEffCalc.
Imports PrilaRen.Class_Predict
Imports PrilaRen.Class_MZProduct
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.IO
Imports System.Windows.Forms.DataVisualization
Partial Public Class Class_Function
    '根据LV绘制表格
    Public Shared Function ListViewtoExcel(ByVal LV As ListView, ByVal FileName As String) As Boolean
        ' Any failure while starting or driving Excel lands in the Catch, which shows a message
        ' box and returns False, so callers only see a Boolean.
        Try
            ' An empty ListView returns False before Excel is started, so no workbook is created
            ' or saved.
            If LV.Items.Count <= 0 Then Return False
            Dim xl As Object
            Dim i As Integer
            ' Late binding means this needs Excel installed, and every member call below is
            ' resolved at run time.
            xl = CreateObject("Excel.Application")
            Dim book As Object = xl.workbooks.add
            ' Excel cells are 1-based while ListView columns are 0-based, hence Columns.Item(i -
            ' 1) for header cell (1, i).
            For i = 1 To LV.Columns.Count
                book.worksheets(1).cells(1, i) = LV.Columns.Item(i - 1).Text.Trim
            Next
            ' The block is gathered into one 2-D array so that Excel receives it in a single Range
            ' assignment rather than one COM call per cell.
            Dim pasteData(LV.Items.Count - 1, LV.Columns.Count - 1)
            Dim m As Integer
            Dim n As Integer
            For m = 0 To LV.Items.Count - 1
                For n = 0 To LV.Columns.Count - 1
                    ' Items with fewer subitems than the ListView has columns are padded with
                    ' empty strings, keeping the array rectangular.
                    If n < LV.Items(m).SubItems.Count Then
                        pasteData(m, n) = LV.Items(m).SubItems(n).Text.Trim
                    Else
                        pasteData(m, n) = ""
                    End If
                Next
            Next
            ' For 3 items and 4 columns, A2 resized to 3 rows by 4 columns covers A2:D4, directly
            ' under the header row.
            book.worksheets(1).range("A2").Resize(LV.Items.Count, LV.Columns.Count).Value = pasteData
            book.worksheets(1).Cells.EntireColumn.AutoFit
            ' Excel is left visible and only the local references are dropped, so the workbook
            ' stays open for the user after saving.
            xl.visible = True
            book.SaveAs(FileName)
            book = Nothing
            xl = Nothing
            Return True
        Catch ex As Exception
            ' Err.Description carries the message of the exception just caught.
            MessageBox.Show(Err.Description.ToString(), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Finds the first occurrence of ID followed by "=" anywhere in LanStr, not only at a line
    ''' start, so ID "Name" also matches "FirstName=". The value is the text up to the next line
    ''' feed. Example: LanStr "A=1" &amp; vbLf &amp; "B=2" with ID "B" gives fpos 5, length 7,
    ''' Right(7 - 5 - 2 + 1 = 1) = "2".
    ''' </summary>
    Public Shared Function GetSettingStr(ByVal LanStr As String, ByVal ID As String) As String
        Dim fpos As Integer
        fpos = InStr(LanStr, ID & "=")
        ' A missing key returns "", which cannot be told apart from a key whose value is empty.
        If fpos <= 0 Then Return ""
        Dim sStr As String
        sStr = Right(LanStr, LanStr.Length - fpos - (ID & "=").Length + 1)
        Dim EndPos As Integer
        ' Only Chr(10) ends the value, so with CRLF line endings the carriage return stays on the
        ' returned text.
        EndPos = InStr(sStr, Chr(10))
        If EndPos = 0 Then
            GetSettingStr = sStr
        Else
            GetSettingStr = Left(sStr, EndPos - 1)
        End If
    End Function
    ''' <summary>
    ''' Returns the value of the first line whose trimmed text before "=" equals Key exactly. The
    ''' literal "Err！" is returned both when the file is missing and when no line matches.
    ''' </summary>
    Public Shared Function GetKeyString(ByVal FileName As String, ByVal Key As String) As String
        If File.Exists(FileName) = False Then Return "Err！"
        Dim IniReader As New IO.StreamReader(FileName)
        Dim strIDs As String, CMDs As Object
        strIDs = IniReader.ReadToEnd
        IniReader.Close()
        Dim bMachine As Boolean = False
        Dim strCMD As String = ""
        Dim i As Integer
        ' CMDs is late-bound, so indexof, split and trim on each element are resolved at run time.
        CMDs = strIDs.Split(vbCrLf)
        For i = 0 To UBound(CMDs)
            ' indexof("=") > 0 requires at least one character before the "=", so lines starting
            ' with "=" are skipped.
            If CMDs(i).indexof("=") > 0 Then
                If CMDs(i).split("=")(0).trim = Key Then
                    bMachine = True
                    ' Only the text between the first and second "=" is kept: "K = a=b" yields
                    ' "a".
                    strCMD = CMDs(i).split("=")(1).trim
                    Exit For
                End If
            End If
        Next
        If bMachine Then
            Return strCMD
        Else
            Return "Err！"
        End If
    End Function
    ''' <summary>
    ''' Reads through the Win32 INI API into a 512-character buffer padded by LSet. The API writes
    ''' the value followed by a null character, and Left cuts at that null. A zero return, meaning
    ''' nothing was copied, yields lpDefault. Longer values come back truncated to the buffer.
    ''' </summary>
    Public Shared Function GetSettingStr(ByVal Section As String, ByVal KeyName As String, ByVal lpDefault As String, ByVal FileName As String) As String
        Dim TempStr As String
        TempStr = ""
        TempStr = LSet(TempStr, 512)
        If GetPrivateProfileString(Section, KeyName, lpDefault, TempStr, Len(TempStr), FileName) > 0 Then
            GetSettingStr = Left(TempStr, InStr(TempStr, Chr(0)) - 1)
        Else
            GetSettingStr = lpDefault
        End If
    End Function
    ''' <summary>
    ''' Passes the Win32 result straight through: nonzero on success and zero on failure.
    ''' </summary>
    Public Shared Function SetSettingStr(ByVal Section As String, ByVal KeyName As String, ByVal Value As String, ByVal FileName As String) As Long
        SetSettingStr = WritePrivateProfileString(Section, KeyName, Value, FileName)
    End Function
    ''' <summary>
    ''' Choose is 1-based, so X runs 0 to 39 over the 40 listed colours: X = 0 gives Red, X = 6
    ''' gives Black. Anything outside that range also gives Black, so series indices past 39 do not
    ''' get distinct colours.
    ''' </summary>
    Public Shared Function LineColorSet(ByVal X As Integer) As Drawing.Color
        If X < 0 Or X > 39 Then Return Color.Black
        Return Choose(X + 1, Color.Red, Color.Blue, Color.Purple, Color.DarkGreen, _
        Color.Magenta, Color.Cyan, Color.Black, Color.Orange, Color.Gainsboro, _
        Color.Goldenrod, Color.Honeydew, Color.IndianRed, Color.Indigo, Color.Ivory, _
        Color.Khaki, Color.Lavender, Color.LawnGreen, Color.LightCoral, Color.Lime, _
        Color.Linen, Color.Maroon, Color.MediumOrchid, Color.MediumSlateBlue, Color.MediumTurquoise, _
        Color.MidnightBlue, Color.Olive, Color.Orchid, Color.PaleGreen, Color.PaleVioletRed, _
        Color.PeachPuff, Color.Peru, Color.Plum, Color.PowderBlue, Color.RosyBrown, _
        Color.Salmon, Color.SeaGreen, Color.Silver, Color.SlateBlue, Color.Teal, _
        Color.Violet)
    End Function
    ''' <summary>
    ''' Maps 0 to 4 to Solid, Dot, Dash, DashDotDot and DashDot as integers, which callers must cast
    ''' back to ChartDashStyle. The fallback 5 is the numeric value of ChartDashStyle.Solid.
    ''' </summary>
    Public Shared Function LineStyleSet(ByVal X As Integer) As Integer
        If X < 0 Or X > 4 Then Return 5
        Return Choose(X + 1, DataVisualization.Charting.ChartDashStyle.Solid, DataVisualization.Charting.ChartDashStyle.Dot, DataVisualization.Charting.ChartDashStyle.Dash, _
                     DataVisualization.Charting.ChartDashStyle.DashDotDot, DataVisualization.Charting.ChartDashStyle.DashDot)
    End Function
    ''' <summary>
    ''' Maximum airflow and maximum static pressure are tracked separately, so they may come from
    ''' different rows. Only rows whose TestDataID contains row 0's TestID (by substring test) take
    ''' part.
    ''' </summary>
    Public Shared Function GetDataMax_AirFlow(ByVal TestData() As TestData, ByRef MaxStPressure As Integer, ByRef MaxAirFlow As Integer) As Integer
        Dim varI As Integer
        Dim TestPoint As ArrayList = New ArrayList
        Dim strCurTestID As String
        Dim strTestDataID As String

        '获取试验结点··················································
        If IsDBNull(TestData) Then Return -1
        ' TestData must hold at least one row, because row 0 supplies both the TestID filter and
        ' the starting values.
        strCurTestID = TestData(0).TestID
        MaxAirFlow = TestData(0).AirFlow
        MaxStPressure = TestData(0).StPressure
        For varI = 0 To TestData.GetUpperBound(0)
            strTestDataID = TestData(varI).TestDataID
            If InStr(strTestDataID, strCurTestID) > 0 Then
                If MaxAirFlow < TestData(varI).AirFlow Then MaxAirFlow = TestData(varI).AirFlow
                If MaxStPressure < TestData(varI).StPressure Then MaxStPressure = TestData(varI).StPressure
            End If
        Next
        Return 0
    End Function
    ''' <summary>
    ''' Minimum counterpart of GetDataMax_AirFlow: both outputs start from row 0 and are lowered
    ''' independently over the matching rows.
    ''' </summary>
    Public Shared Function GetDataMin_AirFlow(ByVal TestData() As TestData, ByRef MinStPressure As Integer, ByRef MinAirFlow As Integer) As Integer
        Dim varI As Integer
        Dim TestPoint As ArrayList = New ArrayList
        Dim strCurTestID As String
        Dim strTestDataID As String

        '获取试验结点··················································
        If IsDBNull(TestData) Then Return -1
        strCurTestID = TestData(0).TestID
        MinAirFlow = TestData(0).AirFlow
        MinStPressure = TestData(0).StPressure
        For varI = 0 To TestData.GetUpperBound(0)
            strTestDataID = TestData(varI).TestDataID
            If InStr(strTestDataID, strCurTestID) > 0 Then
                If MinAirFlow > TestData(varI).AirFlow Then MinAirFlow = TestData(varI).AirFlow
                If MinStPressure > TestData(varI).StPressure Then MinStPressure = TestData(varI).StPressure
            End If
        Next
        Return 0
    End Function
    ''' <summary>
    ''' Same scan as GetDataMax_AirFlow, except that power takes the place of static pressure.
    ''' </summary>
    Public Shared Function GetDataMax_Power(ByVal TestData() As TestData, ByRef MaxPower As Integer, ByRef MaxAirFlow As Integer) As Integer
        Dim varI As Integer
        Dim TestPoint As ArrayList = New ArrayList
        Dim strCurTestID As String
        Dim strTestDataID As String

        '获取试验结点··················································
        If IsDBNull(TestData) Then Return -1
        strCurTestID = TestData(0).TestID
        MaxAirFlow = TestData(0).AirFlow
        MaxPower = TestData(0).Power
        For varI = 0 To TestData.GetUpperBound(0)
            strTestDataID = TestData(varI).TestDataID
            If InStr(strTestDataID, strCurTestID) > 0 Then
                If MaxAirFlow < TestData(varI).AirFlow Then MaxAirFlow = TestData(varI).AirFlow
                If MaxPower < TestData(varI).Power Then MaxPower = TestData(varI).Power
            End If
        Next
        Return 0
    End Function
    ''' <summary>
    ''' Minimum counterpart of GetDataMax_Power, with the same row filter and row 0 seeding.
    ''' </summary>
    Public Shared Function GetDataMin_Power(ByVal TestData() As TestData, ByRef MinPower As Integer, ByRef MinAirFlow As Integer) As Integer
        Dim varI As Integer
        Dim TestPoint As ArrayList = New ArrayList
        Dim strCurTestID As String
        Dim strTestDataID As String

        '获取试验结点··················································
        If IsDBNull(TestData) Then Return -1
        strCurTestID = TestData(0).TestID
        MinAirFlow = TestData(0).AirFlow
        MinPower = TestData(0).Power
        For varI = 0 To TestData.GetUpperBound(0)
            strTestDataID = TestData(varI).TestDataID
            If InStr(strTestDataID, strCurTestID) > 0 Then
                If MinAirFlow > TestData(varI).AirFlow Then MinAirFlow = TestData(varI).AirFlow
                If MinPower > TestData(varI).Power Then MinPower = TestData(varI).Power
            End If
        Next
        Return 0
    End Function
    ''' <summary>
    ''' Returns the highest static efficiency among matching rows together with that row's airflow
    ''' and static pressure. Because MaxEff starts at 0, only positive efficiencies update the
    ''' outputs. If none qualify, AirFlow keeps row 0's value and StPressure keeps whatever the
    ''' caller passed in.
    ''' </summary>
    Public Overloads Shared Function GetDataMax_StEff(ByVal TestData() As TestData, ByRef MaxEff As Double, ByRef AirFlow As Integer, ByRef StPressure As Double) As Integer
        Dim varI As Integer
        Dim TestPoint As ArrayList = New ArrayList
        Dim strCurTestID As String
        Dim strTestDataID As String

        '获取试验结点··················································
        If IsDBNull(TestData) Then Return -1
        strCurTestID = TestData(0).TestID
        AirFlow = TestData(0).AirFlow

        MaxEff = 0.0#
        For varI = 0 To TestData.GetUpperBound(0)
            strTestDataID = TestData(varI).TestDataID
            If InStr(strTestDataID, strCurTestID) > 0 Then
                ' The strict comparison keeps the earliest row when efficiencies tie.
                If MaxEff < FanEffCalc(TestData(varI).AirFlow, TestData(varI).StPressure, TestData(varI).Power) Then
                    MaxEff = FanEffCalc(TestData(varI).AirFlow, TestData(varI).StPressure, TestData(varI).Power)
                    AirFlow = TestData(varI).AirFlow
                    StPressure = TestData(varI).StPressure
                End If
            End If
        Next

        Return 0
    End Function
    ''' <summary>
    ''' This overload ignores TestID and scans every row, returning the index of the highest static
    ''' efficiency. Row 0 seeds the search, so a negative efficiency can still be the result, and
    ''' ties keep the earliest index.
    ''' </summary>
    Public Overloads Shared Function GetDataMax_StEff(ByVal TestData() As Class_MZProduct.TestData, ByRef MaxEff As Double) As Integer
        Dim i As Integer
        Dim varCurEff As Double
        Dim MaxIndex As Integer = -1
        Dim TestEffDataPoint As ArrayList = New ArrayList

        '获取效率最大值··················································
        If IsDBNull(TestData) Then Return -1
        MaxEff = FanEffCalc(TestData(0).AirFlow, TestData(0).StPressure, TestData(0).Power)
        MaxIndex = 0
        For i = 1 To TestData.GetUpperBound(0)
            varCurEff = FanEffCalc(TestData(i).AirFlow, TestData(i).StPressure, TestData(i).Power)
            If MaxEff < varCurEff Then
                MaxEff = varCurEff
                MaxIndex = i
            End If
        Next

        Return MaxIndex

    End Function
    ''' <summary>
    ''' Same as the static-efficiency overload but with TotalPressure passed to FanEffCalc. MaxIndex
    ''' starts at 0 so that row 0 is returned when no later row beats it.
    ''' </summary>
    Public Overloads Shared Function GetDataMax_TotalEff(ByVal TestData() As Class_MZProduct.TestData, ByRef MaxEff As Double) As Integer
        Dim TestEffDataPoint As ArrayList = New ArrayList
        Dim i As Integer
        Dim varCurEff As Double
        Dim MaxIndex As Integer = 0

        '获取效率最大值··················································
        If IsDBNull(TestData) Then Return -1
        MaxEff = FanEffCalc(TestData(0).AirFlow, TestData(0).TotalPressure, TestData(0).Power)
        For i = 1 To TestData.GetUpperBound(0)
            varCurEff = FanEffCalc(TestData(i).AirFlow, TestData(i).TotalPressure, TestData(i).Power)
            If MaxEff < varCurEff Then
                MaxEff = varCurEff
                MaxIndex = i
            End If
        Next

        Return MaxIndex
    End Function
    ''' <summary>
    ''' Mirrors the max version with a strict "greater than" test, reporting the lowest static
    ''' efficiency and that row's airflow and static pressure. StPressure is left unchanged if no
    ''' matching row falls below the seed.
    ''' </summary>
    Public Shared Function GetDataMin_StEff(ByVal TestData() As TestData, ByRef MinEff As Integer, ByRef AirFlow As Integer, ByRef StPressure As Double) As Integer
        Dim varI As Integer
        Dim TestPoint As ArrayList = New ArrayList
        Dim strCurTestID As String
        Dim strTestDataID As String

        '获取试验结点··················································
        If IsDBNull(TestData) Then Return -1
        strCurTestID = TestData(0).TestID
        AirFlow = TestData(0).AirFlow
        ' Seeding with 100 means only rows below 100 update the outputs. MinEff is stored through
        ' CInt, while later rows are compared against the unrounded minimum kept in dMinEff.
        MinEff = 100
        Dim dMinEff As Double = 100
        For varI = 0 To TestData.GetUpperBound(0)
            strTestDataID = TestData(varI).TestDataID
            If InStr(strTestDataID, strCurTestID) > 0 Then
                If dMinEff > FanEffCalc(TestData(varI).AirFlow, TestData(varI).StPressure, TestData(varI).Power) Then
                    dMinEff = FanEffCalc(TestData(varI).AirFlow, TestData(varI).StPressure, TestData(varI).Power)
                    MinEff = CInt(dMinEff)
                    AirFlow = TestData(varI).AirFlow
                    StPressure = TestData(varI).StPressure
                End If
            End If
        Next

        Return 0
    End Function
    ''' <summary>
    ''' Same as GetDataMin_StEff but evaluates efficiency on TotalPressure and returns that
    ''' pressure, with the same seeding at 100 and the same rounding of MinEff.
    ''' </summary>
    Public Shared Function GetDataMin_TotalEff(ByVal TestData() As TestData, ByRef MinEff As Integer, _
                                               ByRef AirFlow As Integer, ByRef TotalPressure As Double) As Integer
        Dim varI As Integer
        Dim TestPoint As ArrayList = New ArrayList
        Dim strCurTestID As String
        Dim strTestDataID As String

        '获取试验结点··················································
        If IsDBNull(TestData) Then Return -1
        strCurTestID = TestData(0).TestID
        AirFlow = TestData(0).AirFlow
        MinEff = 100
        Dim dMinEff As Double = 100
        For varI = 0 To TestData.GetUpperBound(0)
            strTestDataID = TestData(varI).TestDataID
            If InStr(strTestDataID, strCurTestID) > 0 Then
                If dMinEff > FanEffCalc(TestData(varI).AirFlow, TestData(varI).TotalPressure, TestData(varI).Power) Then
                    dMinEff = FanEffCalc(TestData(varI).AirFlow, TestData(varI).TotalPressure, TestData(varI).Power)
                    MinEff = CInt(dMinEff)
                    AirFlow = TestData(varI).AirFlow
                    TotalPressure = TestData(varI).TotalPressure
                End If
            End If
        Next
        Return 0
    End Function
    ''' <summary>
    ''' DataKind is matched case-insensitively. The function returns the index of the first row that
    ''' holds the largest value of that field, and puts the value in MaxData. An unrecognised kind
    ''' returns -1 after MaxData has already been set to 0.
    ''' </summary>
    Public Shared Function GetTestDataMax(ByVal TestData() As TestData, ByVal DataKind As String, ByRef MaxData As Object) As Integer
        Dim i As Integer
        Dim MaxIndex As Integer
        MaxIndex = -1
        If IsDBNull(TestData) Then Return -1

        ' Starting at 0 means that when every value is 0 or below, MaxIndex stays -1 and MaxData
        ' stays 0. MaxData is Object, so each comparison is late-bound and MaxData takes on the
        ' type of the field it last copied.
        MaxData = 0
        Select Case DataKind.ToLower
            Case "airflow"
                For i = 0 To TestData.GetUpperBound(0)
                    If MaxData < TestData(i).AirFlow Then
                        MaxData = TestData(i).AirFlow
                        MaxIndex = i
                    End If
                Next
            Case "stpressure"
                For i = 0 To TestData.GetUpperBound(0)
                    If MaxData < TestData(i).StPressure Then
                        MaxData = TestData(i).StPressure
                        MaxIndex = i
                    End If
                Next
            Case "totalpressure"
                For i = 0 To TestData.GetUpperBound(0)
                    If MaxData < TestData(i).TotalPressure Then
                        MaxData = TestData(i).TotalPressure
                        MaxIndex = i
                    End If
                Next
            Case "voltage"
                For i = 0 To TestData.GetUpperBound(0)
                    If MaxData < TestData(i).Voltage Then
                        MaxData = TestData(i).Voltage
                        MaxIndex = i
                    End If
                Next
            Case "power"
                For i = 0 To TestData.GetUpperBound(0)
                    If MaxData < TestData(i).Power Then
                        MaxData = TestData(i).Power
                        MaxIndex = i
                    End If
                Next
            Case "current"
                For i = 0 To TestData.GetUpperBound(0)
                    If MaxData < TestData(i).Current Then
                        MaxData = TestData(i).Current
                        MaxIndex = i
                    End If
                Next
            Case "speed"
                For i = 0 To TestData.GetUpperBound(0)
                    If MaxData < TestData(i).Speed Then
                        MaxData = TestData(i).Speed
                        MaxIndex = i
                    End If
                Next
            ' "lwa_in" compares the LA member of each row's Lw_In.
            Case "lwa_in"
                For i = 0 To TestData.GetUpperBound(0)
                    If MaxData < TestData(i).Lw_In.LA Then
                        MaxData = TestData(i).Lw_In.LA
                        MaxIndex = i
                    End If
                Next
            Case Else
                Return -1
        End Select

        Return MaxIndex
    End Function
End Class
