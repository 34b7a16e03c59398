' Shared helpers for fan test data and small UI and file tasks. The three copy routines clone test
' records field by field, with TestInfoDataCopy combining TestInfoCopy and TestDataCopy to copy a
' header plus its array of test points. TestData2TechPara turns one test point into a TechParas,
' computing efficiencies and SFP through FanEffCalc and FanSFPCalc. TypeID2Name maps numeric IDs
' to display text, either by searching the type tables held in MyGlobal or through
' Class_LanguageString.LangConv. The rest covers array min/max, combobox text, image and
' byte-array conversion, byte comparison, recursive collection of .xls paths and loading a picture
' file into a PictureBox.
Partial Public Class Class_Function
    Public Const MAX_FILENAME_LEN As Short = 256
    '加载光标, 读INI文件函数, 写INI文件函数: Class_Function.Profile.vb

    '获取卷标
    Private Declare Function GetVolumeInformation Lib "kernel32" Alias "GetVolumeInformationA" (ByVal lpRootPathName As String, ByVal pVolumeNameBuffer As String, ByVal nVolumeNameSize As Integer, ByRef lpVolumeSerialNumber As Integer, ByRef lpMaximumComponentLength As Integer, ByRef lpFileSystemFlags As Integer, ByVal lpFileSystemNameBuffer As String, ByVal nFileSystemNameSize As Integer) As Integer
    '复制对象
    Public Declare Function BitBlt Lib "gdi32.dll" (ByVal hdcDest As IntPtr, ByVal nXDest As Integer, ByVal nYDest As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, _
                                                   ByVal hdcSrc As IntPtr, ByVal nXSrc As Integer, ByVal nYSrc As Integer, ByVal dwRop As Integer) As Long

    ''' <summary>
    ''' Copies every listed field of a TestInfo, including each octave band and the LA value of the
    ''' Lw_B and Lp_B level sets, into TargetData. TargetData is ByRef, so the caller's variable is
    ''' the one written. If TestInfo is a reference type, the target must already exist. A member
    ''' added to TestInfo is not copied until a line is added here.
    ''' </summary>
    Public Shared Sub TestInfoCopy(ByVal SourceData As Class_MZProduct.TestInfo, ByRef TargetData As Class_MZProduct.TestInfo)

        TargetData.BaroPressure = SourceData.BaroPressure
        TargetData.Capacitor = SourceData.Capacitor
        TargetData.Connection = SourceData.Connection
        TargetData.Density = SourceData.Density
        TargetData.Frequency = SourceData.Frequency
        TargetData.Humidity = SourceData.Humidity
        ' Each band is assigned on its own rather than by assigning L_Octave or Lw_B whole. The
        ' target therefore keeps its own level-set instance and never shares the source's.
        TargetData.Lw_B.L_Octave.F63 = SourceData.Lw_B.L_Octave.F63
        TargetData.Lw_B.L_Octave.F125 = SourceData.Lw_B.L_Octave.F125
        TargetData.Lw_B.L_Octave.F250 = SourceData.Lw_B.L_Octave.F250
        TargetData.Lw_B.L_Octave.F500 = SourceData.Lw_B.L_Octave.F500
        TargetData.Lw_B.L_Octave.F1000 = SourceData.Lw_B.L_Octave.F1000
        TargetData.Lw_B.L_Octave.F2000 = SourceData.Lw_B.L_Octave.F2000
        TargetData.Lw_B.L_Octave.F4000 = SourceData.Lw_B.L_Octave.F4000
        TargetData.Lw_B.L_Octave.F8000 = SourceData.Lw_B.L_Octave.F8000
        TargetData.Lw_B.LA = SourceData.Lw_B.LA
        TargetData.Lp_B.L_Octave.F63 = SourceData.Lp_B.L_Octave.F63
        TargetData.Lp_B.L_Octave.F125 = SourceData.Lp_B.L_Octave.F125
        TargetData.Lp_B.L_Octave.F250 = SourceData.Lp_B.L_Octave.F250
        TargetData.Lp_B.L_Octave.F500 = SourceData.Lp_B.L_Octave.F500
        TargetData.Lp_B.L_Octave.F1000 = SourceData.Lp_B.L_Octave.F1000
        TargetData.Lp_B.L_Octave.F2000 = SourceData.Lp_B.L_Octave.F2000
        TargetData.Lp_B.L_Octave.F4000 = SourceData.Lp_B.L_Octave.F4000
        TargetData.Lp_B.L_Octave.F8000 = SourceData.Lp_B.L_Octave.F8000
        TargetData.Lp_B.LA = SourceData.Lp_B.LA
        TargetData.Memo = SourceData.Memo
        TargetData.OutletArea = SourceData.OutletArea
        TargetData.OutletSize = SourceData.OutletSize
        TargetData.ProductName = SourceData.ProductName
        TargetData.Temperature = SourceData.Temperature

        ' These four header fields finish the copy. A field of TestInfo not named in this method
        ' keeps whatever value the target already had.
        TargetData.TestDate = SourceData.TestDate
        TargetData.Tester = SourceData.Tester
        TargetData.TestID = SourceData.TestID
        TargetData.Voltage = SourceData.Voltage

    End Sub

    ''' <summary>
    ''' Same pattern as TestInfoCopy for one test point. The scalar readings are copied, then the
    ''' four level sets Lp_In, Lp_Out, Lw_In and Lw_Out, each with eight bands from 63 to 8000 plus
    ''' LA.
    ''' </summary>
    Public Shared Sub TestDataCopy(ByVal SourceData As Class_MZProduct.TestData, ByRef TargetData As Class_MZProduct.TestData)

        TargetData.AirFlow = SourceData.AirFlow
        TargetData.AuxFan = SourceData.AuxFan
        TargetData.Current = SourceData.Current
        TargetData.DnPressure = SourceData.DnPressure
        TargetData.Frequency = SourceData.Frequency
        TargetData.Lp_In.L_Octave.F63 = SourceData.Lp_In.L_Octave.F63
        TargetData.Lp_In.L_Octave.F125 = SourceData.Lp_In.L_Octave.F125
        TargetData.Lp_In.L_Octave.F250 = SourceData.Lp_In.L_Octave.F250
        TargetData.Lp_In.L_Octave.F500 = SourceData.Lp_In.L_Octave.F500
        TargetData.Lp_In.L_Octave.F1000 = SourceData.Lp_In.L_Octave.F1000
        TargetData.Lp_In.L_Octave.F2000 = SourceData.Lp_In.L_Octave.F2000
        TargetData.Lp_In.L_Octave.F4000 = SourceData.Lp_In.L_Octave.F4000
        TargetData.Lp_In.L_Octave.F8000 = SourceData.Lp_In.L_Octave.F8000
        TargetData.Lp_In.LA = SourceData.Lp_In.LA
        TargetData.Lp_Out.L_Octave.F63 = SourceData.Lp_Out.L_Octave.F63
        TargetData.Lp_Out.L_Octave.F125 = SourceData.Lp_Out.L_Octave.F125
        TargetData.Lp_Out.L_Octave.F250 = SourceData.Lp_Out.L_Octave.F250
        TargetData.Lp_Out.L_Octave.F500 = SourceData.Lp_Out.L_Octave.F500
        TargetData.Lp_Out.L_Octave.F1000 = SourceData.Lp_Out.L_Octave.F1000
        TargetData.Lp_Out.L_Octave.F2000 = SourceData.Lp_Out.L_Octave.F2000
        TargetData.Lp_Out.L_Octave.F4000 = SourceData.Lp_Out.L_Octave.F4000
        TargetData.Lp_Out.L_Octave.F8000 = SourceData.Lp_Out.L_Octave.F8000
        TargetData.Lp_Out.LA = SourceData.Lp_Out.LA
        TargetData.Lw_In.L_Octave.F63 = SourceData.Lw_In.L_Octave.F63
        TargetData.Lw_In.L_Octave.F125 = SourceData.Lw_In.L_Octave.F125
        TargetData.Lw_In.L_Octave.F250 = SourceData.Lw_In.L_Octave.F250
        TargetData.Lw_In.L_Octave.F500 = SourceData.Lw_In.L_Octave.F500
        TargetData.Lw_In.L_Octave.F1000 = SourceData.Lw_In.L_Octave.F1000
        TargetData.Lw_In.L_Octave.F2000 = SourceData.Lw_In.L_Octave.F2000
        TargetData.Lw_In.L_Octave.F4000 = SourceData.Lw_In.L_Octave.F4000
        TargetData.Lw_In.L_Octave.F8000 = SourceData.Lw_In.L_Octave.F8000
        TargetData.Lw_In.LA = SourceData.Lw_In.LA
        TargetData.Lw_Out.L_Octave.F63 = SourceData.Lw_Out.L_Octave.F63
        TargetData.Lw_Out.L_Octave.F125 = SourceData.Lw_Out.L_Octave.F125
        TargetData.Lw_Out.L_Octave.F250 = SourceData.Lw_Out.L_Octave.F250
        TargetData.Lw_Out.L_Octave.F500 = SourceData.Lw_Out.L_Octave.F500
        TargetData.Lw_Out.L_Octave.F1000 = SourceData.Lw_Out.L_Octave.F1000
        TargetData.Lw_Out.L_Octave.F2000 = SourceData.Lw_Out.L_Octave.F2000
        TargetData.Lw_Out.L_Octave.F4000 = SourceData.Lw_Out.L_Octave.F4000
        TargetData.Lw_Out.L_Octave.F8000 = SourceData.Lw_Out.L_Octave.F8000
        TargetData.Lw_Out.LA = SourceData.Lw_Out.LA
        TargetData.NozzleSize = SourceData.NozzleSize
        TargetData.Power = SourceData.Power
        TargetData.PressureDifference = SourceData.PressureDifference
        TargetData.Speed = SourceData.Speed
        TargetData.StPressure = SourceData.StPressure
        TargetData.TestDataID = SourceData.TestDataID
        TargetData.TestID = SourceData.TestID
        TargetData.TotalPressure = SourceData.TotalPressure
        TargetData.Voltage = SourceData.Voltage


    End Sub

    ''' <summary>
    ''' Deep-copies a header with all its test points. The header goes through TestInfoCopy, then
    ''' the target point array is rebuilt to match the source's size and each point goes through
    ''' TestDataCopy. For example, a source holding 3 points (upper bound 2) leaves the target with
    ''' exactly 3 points at indices 0 to 2.
    ''' </summary>
    Public Shared Sub TestInfoDataCopy(ByVal SourceData As Class_MZProduct.TestInfoData, ByRef TargetData As Class_MZProduct.TestInfoData)

        TestInfoCopy(SourceData.TestInfo, TargetData.TestInfo)
        ' ReDim without Preserve replaces the target array, so any points it held before are
        ' dropped rather than merged. A source with zero points gives ReDim to -1, an empty array,
        ' and the loop below does not run. SourceData.TestData must not be Nothing.
        ReDim TargetData.TestData(SourceData.TestData.GetUpperBound(0))
        For i = 0 To SourceData.TestData.GetUpperBound(0)
            ' The array element is passed ByRef, so TestDataCopy writes into the slot of
            ' TargetData.TestData itself.
            TestDataCopy(SourceData.TestData(i), TargetData.TestData(i))
        Next


    End Sub


    ''' <summary>
    ''' 从试验点数据结构体中获取关键参数
    ''' </summary>
    ''' <param name="Testdata"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function TestData2TechPara(ByVal Testdata As Class_MZProduct.TestData) As TechParas
        ' Builds the key-parameter record for one test point. Measured values are copied over, the
        ' octave sets are renamed with an Octave_ prefix, and the efficiencies and SFP are derived
        ' from airflow, pressure and power. Nothing is written back to Testdata.
        Dim result As New TechParas

        With result

            .AirFlow = Testdata.AirFlow
            ' The test point supplies no control voltage here, so every TechParas produced by this
            ' method has CtrlVoltage 0.0.
            .CtrlVoltage = 0.0
            .Current = Testdata.Current
            ' The two efficiencies use the same airflow and power and differ only in the pressure
            ' passed: static pressure for Eff_S, total pressure for Eff_T.
            .Eff_S = FanEffCalc(Testdata.AirFlow, Testdata.StPressure, Testdata.Power)
            .Eff_T = FanEffCalc(Testdata.AirFlow, Testdata.TotalPressure, Testdata.Power)
            ' The In and Out sets of both Lp and Lw are copied band by band into the matching
            ' Octave_ members, so the result does not share level-set instances with Testdata.
            .Octave_Lp_In.L_Octave.F63 = Testdata.Lp_In.L_Octave.F63
            .Octave_Lp_In.L_Octave.F125 = Testdata.Lp_In.L_Octave.F125
            .Octave_Lp_In.L_Octave.F250 = Testdata.Lp_In.L_Octave.F250
            .Octave_Lp_In.L_Octave.F500 = Testdata.Lp_In.L_Octave.F500
            .Octave_Lp_In.L_Octave.F1000 = Testdata.Lp_In.L_Octave.F1000
            .Octave_Lp_In.L_Octave.F2000 = Testdata.Lp_In.L_Octave.F2000
            .Octave_Lp_In.L_Octave.F4000 = Testdata.Lp_In.L_Octave.F4000
            .Octave_Lp_In.L_Octave.F8000 = Testdata.Lp_In.L_Octave.F8000
            .Octave_Lp_In.LA = Testdata.Lp_In.LA
            .Octave_Lw_In.L_Octave.F63 = Testdata.Lw_In.L_Octave.F63
            .Octave_Lw_In.L_Octave.F125 = Testdata.Lw_In.L_Octave.F125
            .Octave_Lw_In.L_Octave.F250 = Testdata.Lw_In.L_Octave.F250
            .Octave_Lw_In.L_Octave.F500 = Testdata.Lw_In.L_Octave.F500
            .Octave_Lw_In.L_Octave.F1000 = Testdata.Lw_In.L_Octave.F1000
            .Octave_Lw_In.L_Octave.F2000 = Testdata.Lw_In.L_Octave.F2000
            .Octave_Lw_In.L_Octave.F4000 = Testdata.Lw_In.L_Octave.F4000
            .Octave_Lw_In.L_Octave.F8000 = Testdata.Lw_In.L_Octave.F8000
            .Octave_Lw_In.LA = Testdata.Lw_In.LA
            .Octave_Lp_Out.L_Octave.F63 = Testdata.Lp_Out.L_Octave.F63
            .Octave_Lp_Out.L_Octave.F125 = Testdata.Lp_Out.L_Octave.F125
            .Octave_Lp_Out.L_Octave.F250 = Testdata.Lp_Out.L_Octave.F250
            .Octave_Lp_Out.L_Octave.F500 = Testdata.Lp_Out.L_Octave.F500
            .Octave_Lp_Out.L_Octave.F1000 = Testdata.Lp_Out.L_Octave.F1000
            .Octave_Lp_Out.L_Octave.F2000 = Testdata.Lp_Out.L_Octave.F2000
            .Octave_Lp_Out.L_Octave.F4000 = Testdata.Lp_Out.L_Octave.F4000
            .Octave_Lp_Out.L_Octave.F8000 = Testdata.Lp_Out.L_Octave.F8000
            .Octave_Lp_Out.LA = Testdata.Lp_Out.LA
            .Octave_Lw_Out.L_Octave.F63 = Testdata.Lw_Out.L_Octave.F63
            .Octave_Lw_Out.L_Octave.F125 = Testdata.Lw_Out.L_Octave.F125
            .Octave_Lw_Out.L_Octave.F250 = Testdata.Lw_Out.L_Octave.F250
            .Octave_Lw_Out.L_Octave.F500 = Testdata.Lw_Out.L_Octave.F500
            .Octave_Lw_Out.L_Octave.F1000 = Testdata.Lw_Out.L_Octave.F1000
            .Octave_Lw_Out.L_Octave.F2000 = Testdata.Lw_Out.L_Octave.F2000
            .Octave_Lw_Out.L_Octave.F4000 = Testdata.Lw_Out.L_Octave.F4000
            .Octave_Lw_Out.L_Octave.F8000 = Testdata.Lw_Out.L_Octave.F8000
            .Octave_Lw_Out.LA = Testdata.Lw_Out.LA

            ' Power is stored as PowerInput. Note that FanSFPCalc takes power first and airflow
            ' second, the reverse of the order FanEffCalc uses for its airflow and power
            ' arguments.
            .PowerInput = Testdata.Power
            .SFP = FanSFPCalc(Testdata.Power, Testdata.AirFlow)
            .Speed = Testdata.Speed
            .StPressure = Testdata.StPressure
            .TotalPressure = Testdata.TotalPressure
        End With
        Return result


    End Function

    ''' <summary>
    ''' Linear scan that starts from element 0 and replaces Max only on a strictly larger value. For
    ''' {3, 7, 5}: Max starts at 3, becomes 7 at i=1, and stays 7 at i=2. The array must hold at
    ''' least one element, or Array(0) throws. If element 0 is NaN, every comparison is false and
    ''' NaN is returned.
    ''' </summary>
    Public Shared Function GetMaxInArray(ByVal Array() As Double) As Double
        Dim Max As Double = Array(0)

        For i = 1 To Array.GetUpperBound(0)
            If Max < Array(i) Then Max = Array(i)
        Next
        Return Max
    End Function

    ''' <summary>
    ''' Mirror of GetMaxInArray with the comparison reversed. For {3, 7, -1} the result goes 3, 3,
    ''' -1. An empty array throws at Array(0), and among equal values the first one is kept.
    ''' </summary>
    Public Shared Function GetMinInArray(ByVal Array() As Double) As Double
        Dim Min As Double = Array(0)
        For i = 1 To Array.GetUpperBound(0)
            If Min > Array(i) Then Min = Array(i)
        Next
        Return Min
    End Function

    ''' <summary>
    ''' Returns Nothing both when no control is passed and when nothing is selected (SelectedIndex
    ''' -1). Otherwise it returns the selected item's ToString text, so callers must handle Nothing
    ''' before using the string.
    ''' </summary>
    Public Shared Function GetComboboxSelectedItem(ByVal ComboboxName As ComboBox) As String
        If IsNothing(ComboboxName) OrElse ComboboxName.SelectedIndex < 0 Then Return Nothing
        Return ComboboxName.SelectedItem.ToString
    End Function

    ''' <summary>
    ''' Decodes the bytes with Image.FromStream, then copies the picture into a new Bitmap. The
    ''' returned image therefore does not depend on the memory stream, which GDI+ would otherwise
    ''' need to keep open for the image's lifetime. Undecodable bytes make FromStream throw, and no
    ''' error is caught here.
    ''' </summary>
    Public Function ByteToImage(ByVal MyByte() As Byte) As Image  '将byte数组转换为image  

        Dim MyMemoryStream As New System.IO.MemoryStream(MyByte)
        Using TempImage As Image = Image.FromStream(MyMemoryStream)
            ' The Bitmap copy outlives the Using block, which disposes only the temporary decoded
            ' image.
            ByteToImage = New Bitmap(TempImage)
        End Using
        MyMemoryStream.Position = 0
        MyMemoryStream.Close()
    End Function

    ''' <summary>
    ''' Encodes the image in the given format into memory and returns the stream's bytes. On any
    ''' exception it shows the message in a message box and returns Nothing, so callers must test
    ''' the result before use.
    ''' </summary>
    Public Function ImageToByte(ByVal MyImage As Image, ByVal ImageFormat As System.Drawing.Imaging.ImageFormat) As Byte()
        Dim MyMemoryStream As New System.IO.MemoryStream
        Try
            MyImage.Save(MyMemoryStream, ImageFormat)
            ImageToByte = MyMemoryStream.ToArray
            MyMemoryStream.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
            ImageToByte = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns False if either array is Nothing, even when both are, and False when the lengths
    ''' differ. Otherwise it returns False at the first differing byte. Two empty arrays compare as
    ''' True.
    ''' </summary>
    Public Function ByteArrayCompare(ByVal byte1() As Byte, ByVal byte2() As Byte) As Boolean
        If IsNothing(byte1) Or IsNothing(byte2) Then Return False
        If byte1.GetLength(0) <> byte2.GetLength(0) Then Return False
        For i = 0 To byte1.GetUpperBound(0)
            If byte1(i) <> byte2(i) Then Return False
        Next
        Return True
    End Function

    '--获取目录下所有excel文件,其中子目录含结果文件时 
    Function GetAllFiles(ByVal strDirect As String, ByRef Result() As String) As Integer

        '--先提取跟目录下所有 *.xls的文件 
        Dim dirInfo As New System.IO.DirectoryInfo(strDirect)
        Dim file As System.IO.FileInfo
        Dim FileCount As Integer = 0
        If strDirect Is Nothing Then Return 0

        ' Result must already be allocated, because Result(0) is read here. Nothing in slot 0
        ' means the list is empty; otherwise new paths are appended after the existing entries.
        ' For example, a caller passing Dim r(0) As String gets the first file in r(0) and the
        ' second in r(1).
        If IsNothing(Result(0)) Then
            FileCount = 0
        Else
            FileCount = Result.Length
        End If
        Try
            ' Only the directory given is searched by this GetFiles call; subdirectories are
            ' handled by the recursion below.
            For Each file In dirInfo.GetFiles("*.xls")
                ' Grows the array by exactly one slot per file while keeping earlier entries, so
                ' FileCount always equals the number of filled slots.
                ReDim Preserve Result(FileCount)
                Result(FileCount) = file.FullName
                FileCount = FileCount + 1
            Next

            '--再遍历所有子目录的文件 

            Dim dir As System.IO.DirectoryInfo
            ' Subdirectories are visited depth first after the files of the current directory.
            ' Because Result is passed ByRef and each call recomputes its start from
            ' Result.Length, nested results append in place. The count returned by the recursive
            ' call is not needed.
            For Each dir In dirInfo.GetDirectories()
                GetAllFiles(dir.FullName, Result)
            Next

        Catch ex As System.IO.DirectoryNotFoundException
            FileCount = 0
            Return 0
        End Try

        ' The count returned covers every entry in Result, including entries present before the
        ' call. For example, a Result holding 2 paths plus 3 new files here returns 5, and an
        ' empty result returns 0.
        If Not IsNothing(Result(0)) Then
            Return Result.GetUpperBound(0) + 1
        Else
            Return 0
        End If

    End Function

    ''' <summary>
    ''' Maps a numeric ID to display text. IDKind is matched without regard to case, because both it
    ''' and every Case label are lowercased; IDKind must not be Nothing. The table-backed kinds
    ''' search MyGlobal arrays, and an empty Language falls back to MyGlobal.g_language.
    ''' </summary>
    Public Shared Function TypeID2Name(ByVal TypeID As Integer, ByVal IDKind As String, Optional ByVal Language As String = "") As String
        Dim result As String = "UnKnown"
        Dim kind As String = IDKind.ToLower
        Dim index As Integer = 0
        Dim lang As String = ""

        If Language = "" Then
            lang = MyGlobal.g_language
        Else
            lang = Language
        End If

        Select Case kind
            Case "ProductType".ToLower
                ' The first entry whose TypeID matches wins, so later duplicates are never
                ' reached. With no match the loop ends and the method returns "UnKnown".
                For i As Integer = 0 To MyGlobal.g_ProductType.GetUpperBound(0)
                    If MyGlobal.g_ProductType(i).TypeID = TypeID Then
                        ' The comparison is exact and case-sensitive. Only "CH" selects
                        ' Descript_CH; any other value, including "ch", returns the English text.
                        If lang = "CH" Then
                            Return MyGlobal.g_ProductType(i).Descript_CH
                        Else
                            Return MyGlobal.g_ProductType(i).Descript_EN
                        End If
                    End If
                Next
            Case "AppType".ToLower
                For i As Integer = 0 To MyGlobal.g_AppType.GetUpperBound(0)
                    If MyGlobal.g_AppType(i).TypeID = TypeID Then
                        If lang = "CH" Then
                            Return MyGlobal.g_AppType(i).Descript_CH
                        Else
                            Return MyGlobal.g_AppType(i).Descript_EN
                        End If
                    End If
                Next
            Case "BladeType".ToLower
                For i As Integer = 0 To MyGlobal.g_BladeType.GetUpperBound(0)
                    If MyGlobal.g_BladeType(i).TypeID = TypeID Then
                        If lang = "CH" Then
                            Return MyGlobal.g_BladeType(i).Descript_CH
                        Else
                            Return MyGlobal.g_BladeType(i).Descript_EN
                        End If
                    End If
                Next
            Case "InletType".ToLower
                For i As Integer = 0 To MyGlobal.g_InletType.GetUpperBound(0)
                    If MyGlobal.g_InletType(i).TypeID = TypeID Then
                        If lang = "CH" Then
                            Return MyGlobal.g_InletType(i).Descript_CH
                        Else
                            Return MyGlobal.g_InletType(i).Descript_EN
                        End If
                    End If
                Next
            Case "SupplyType".ToLower
                For i As Integer = 0 To MyGlobal.g_SupplyType.GetUpperBound(0)
                    If MyGlobal.g_SupplyType(i).TypeID = TypeID Then
                        If lang = "CH" Then
                            Return MyGlobal.g_SupplyType(i).Descript_CH
                        Else
                            Return MyGlobal.g_SupplyType(i).Descript_EN
                        End If
                    End If
                Next
            Case "WheelType".ToLower
                For i As Integer = 0 To MyGlobal.g_WheelType.GetUpperBound(0)
                    If MyGlobal.g_WheelType(i).TypeID = TypeID Then
                        If lang = "CH" Then
                            Return MyGlobal.g_WheelType(i).Descript_CH
                        Else
                            Return MyGlobal.g_WheelType(i).Descript_EN
                        End If
                    End If
                Next
            Case "ImpellerMaterial".ToLower
                For i As Integer = 0 To MyGlobal.g_ImpellerMaterialType.GetUpperBound(0)
                    If MyGlobal.g_ImpellerMaterialType(i).TypeID = TypeID Then
                        If lang = "CH" Then
                            Return MyGlobal.g_ImpellerMaterialType(i).Descript_CH
                        Else
                            Return MyGlobal.g_ImpellerMaterialType(i).Descript_EN
                        End If
                    End If
                Next
            Case "MaskType".ToLower
                For i As Integer = 0 To MyGlobal.g_MaskType.GetUpperBound(0)
                    If MyGlobal.g_MaskType(i).TypeID = TypeID Then
                        If lang = "CH" Then
                            Return MyGlobal.g_MaskType(i).Descript_CH
                        Else
                            Return MyGlobal.g_MaskType(i).Descript_EN
                        End If
                    End If
                Next
            ' Seven component kinds share one mapping: 0 and 1 go to language strings, 99 gives
            ' "N/A", and any other ID gives an empty string. These branches pass Language as
            ' received to LangConv rather than the resolved lang. For example, (1, "Panel") calls
            ' LangConv with key "0222".
            Case "SquarePlate".ToLower, "RoundNozzle".ToLower, "Volute".ToLower, "AirCollector".ToLower, "Chassis".ToLower, "Bracket".ToLower, "Panel".ToLower
                Select Case TypeID
                    Case 0
                        result = Class_LanguageString.LangConv("Class_Function", "0221", Language)
                    Case 1
                        result = Class_LanguageString.LangConv("Class_Function", "0222", Language)
                    Case 99
                        result = "N/A"
                    Case Else
                        result = ""
                End Select
            ' Unlike the Select-based branches, these If chains have no else case. An ID other
            ' than 0 or 1 leaves result at its initial "UnKnown", so (5, "rotation_a") returns
            ' "UnKnown".
            Case "Rotation_A".ToLower
                If TypeID = 0 Then
                    result = Class_LanguageString.LangConv("Class_Function", "0223", Language)
                ElseIf TypeID = 1 Then
                    result = Class_LanguageString.LangConv("Class_Function", "0224", Language)
                End If
            Case "Rotation_C".ToLower
                If TypeID = 0 Then
                    result = Class_LanguageString.LangConv("Class_Function", "0225", Language)
                ElseIf TypeID = 1 Then
                    result = Class_LanguageString.LangConv("Class_Function", "0226", Language)
                End If
            ' ID 0 gives "N/A" and IDs 1 and 2 are translated. Any other ID falls through to
            ' "UnKnown".
            Case "Controler".ToLower
                If TypeID = 0 Then
                    result = "N/A"
                ElseIf TypeID = 1 Then
                    result = Class_LanguageString.LangConv("Class_Function", "0227", Language)
                ElseIf TypeID = 2 Then
                    result = Class_LanguageString.LangConv("Class_Function", "0228", Language)
                End If
            Case "CableExit".ToLower
                Select Case TypeID
                    Case 0
                        result = "N/A"
                    Case 1
                        result = Class_LanguageString.LangConv("Class_Function", "0229", Language)
                    Case 2
                        result = Class_LanguageString.LangConv("Class_Function", "0230", Language)
                    Case Else
                        result = ""
                End Select
            ' ID 0 gives the literal "Unknown", which is not translated. Unmapped IDs give an
            ' empty string.
            Case "MotorStruct".ToLower
                Select Case TypeID
                    Case 0
                        result = "Unknown"
                    Case 1
                        result = Class_LanguageString.LangConv("Class_Function", "0231", Language)
                    Case 2
                        result = Class_LanguageString.LangConv("Class_Function", "0232", Language)
                    Case Else
                        result = ""
                End Select
            ' An unrecognised kind returns "Unknown", spelled differently from the initial
            ' "UnKnown" default, so callers comparing these strings must allow for both.
            Case Else
                result = "Unknown"
        End Select

        Return result
    End Function

    ''' <summary>
    ''' An empty path, or Nothing (Len gives 0), loads nothing and still returns True. Otherwise the
    ''' file is opened read-only and decoded into the control. Any failure, such as a missing file
    ''' or undecodable data, shows a message box and returns False; if decoding fails, the
    ''' PictureBox keeps its previous image.
    ''' </summary>
    Public Shared Function SetImg(ByVal PicControl As PictureBox, ByVal PicFile As String) As Boolean
        If Len(PicFile) > 0 Then
            Try
                Using PicStream As New System.IO.FileStream(PicFile, System.IO.FileMode.Open, System.IO.FileAccess.Read)
                    PicControl.Image = Image.FromStream(PicStream)
                    PicStream.Close()
                    PicStream.Dispose()
                End Using
            Catch ex As Exception
                MsgBox(ex.Message)
                Return False
            End Try
        End If
        Return True
    End Function

End Class
