' Predicts a fan's inlet or outlet sound spectrum at a requested duty point from measured test
' data, and bundles general helpers: SFP class labels, machine identifiers read through WMI and
' the volume API, Base64 and DES string transforms, embedded resource extraction, cursor loading,
' UTF-8 file handling, panel snapshots and random strings. For prediction, DPLwCalc uses
' FindNearDP to pick the measured point whose speed is nearest the target, and GetMaxEffDP to get
' a reference power and speed. CalcKwFromTestData turns that point into a base spectrum,
' LwPredictionCalc scales it to the target flow and pressure, and LW2LP converts the result to
' pressure levels. The product lookup goes through the shared g_MZFan object, and
' Class_LanguageString reads the shared g_language, g_LanCH and g_LanEN settings.
Imports System.Reflection
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text
Imports System.Runtime.InteropServices.Marshal
Imports System.Management
Imports System.Data.OleDb
Imports System.ComponentModel
Imports System.Math
Imports System.Security.AccessControl
Imports System.Windows.Forms
Imports PrilaRen.Class_MZProduct

Imports Microsoft.Win32

Partial Public Class Class_Function
    ''' <summary>
    ''' Eight octave-band levels, centred from 63 Hz to 8 kHz, kept in dB.
    ''' </summary>
    Public Structure OctaveBand
        Dim F63 As Double
        Dim F125 As Double
        Dim F250 As Double
        Dim F500 As Double
        Dim F1000 As Double
        Dim F2000 As Double
        Dim F4000 As Double
        Dim F8000 As Double
    End Structure
    ''' <summary>
    ''' A band spectrum together with its overall A-weighted level, which AWeighedCalc works out
    ''' from the bands.
    ''' </summary>
    Public Structure OctaveBand_A
        Dim L_Octave As OctaveBand
        Dim LA As Double
    End Structure
    ''' <summary>
    ''' Groups one duty point's aerodynamic and electrical values with four spectra: inlet and
    ''' outlet pressure levels (Lp) and inlet and outlet power levels (Lw).
    ''' </summary>
    Structure TechParas
        Dim AirFlow As Double
        Dim StPressure As Double

        '动压
        Dim DynamicPressure As Double
        '全压
        Dim TotalPressure As Double

        Dim PowerInput As Double
        Dim Eff_S As Double
        Dim Eff_T As Double
        Dim SFP As Double
        Dim Speed As Double
        Dim Current As Double
        Dim Octave_Lp_In As OctaveBand_A
        Dim Octave_Lp_Out As OctaveBand_A
        Dim Octave_Lw_In As OctaveBand_A
        Dim Octave_Lw_Out As OctaveBand_A
        Dim CtrlVoltage As Double
    End Structure

    ''' <summary>
    ''' Shifts every band of the base spectrum Kw by one offset, DeltaLw = 10·log10(CFM) +
    ''' 20·log10(inH2O) + Kc, where Kc grows as the estimated efficiency falls. For example, 1000
    ''' CFM at 1 inH2O with efficiency 0.5 gives 30 + 0 + 17.4 = 47.4 dB. Npower and NSpeed are the
    ''' reference power and speed.
    ''' </summary>
    Public Shared Function LwPredictionCalc(ByVal Kw As OctaveBand, ByVal DPParas As TestData, ByVal Npower As Double, ByVal NSpeed As Integer, FanType As Integer, BladeCount As Integer) As OctaveBand_A
        Dim DeltaLw As Double
        ' Zero flow or pressure is replaced by 1 so that the later Log10 calls get a positive
        ' argument, and log10 of the converted value stays finite.
        If DPParas.AirFlow = 0 Then DPParas.AirFlow = 1
        If DPParas.TotalPressure = 0 Then DPParas.TotalPressure = 1
        ' A blade count of 0 falls back to a default for the known fan types. Other types pass 0
        ' on to BFICorrection.
        If BladeCount = 0 Then
            Select Case FanType
                Case 2, 6, 7
                    BladeCount = 7
                Case 4, 5
                    BladeCount = 40
                Case 8
                    BladeCount = 5
            End Select
        End If
        Dim FlowRate_CFM As Double = M3HtoCFM(DPParas.AirFlow)
        Dim TotalPressure_InchH2O As Double = PAtoInchH2O(DPParas.TotalPressure)

        Dim Efficiency As Double

        Dim Kc As Double
        Dim TimeToNoise As Double
        Dim SBLFanCoeff_Kc As Double = 6350
        ' The reference power is scaled by the cube of the speed ratio (fan law) to the target
        ' speed, so the estimate is air power over scaled shaft power.
        Efficiency = (FlowRate_CFM * TotalPressure_InchH2O) / (SBLFanCoeff_Kc * Npower * (CDbl(DPParas.Speed) / NSpeed) ^ 3 / 735.5)

        ' Clamping to 0.01–0.99 keeps both Efficiency^2.7 and 1 − Efficiency^2.7 positive, so the
        ' Log10 below cannot fail. At 0.5, 0.5^2.7 ≈ 0.154 and (1 − 0.154)/0.154 ≈ 5.50, which
        ' gives Kc ≈ 10 + 7.4 = 17.4.
        If Efficiency < 0.01 Then Efficiency = 0.01
        If Efficiency > 0.99 Then Efficiency = 0.99
        Kc = 10 + 10 * Log10((1 - Efficiency ^ 2.7) / (Efficiency ^ 2.7))
        TimeToNoise = 10 * Log10(FlowRate_CFM) + 20 * Log10(TotalPressure_InchH2O) + Kc
        DeltaLw = TimeToNoise

        'Calculate Octave Data Amplitude
        Dim OctaveBase As OctaveBand_A
        ' Each band is rounded to 0.1 dB before the blade-frequency correction.
        OctaveBase.L_Octave.F63 = Round(Kw.F63 + DeltaLw, 1)
        OctaveBase.L_Octave.F125 = Round(Kw.F125 + DeltaLw, 1)
        OctaveBase.L_Octave.F250 = Round(Kw.F250 + DeltaLw, 1)
        OctaveBase.L_Octave.F500 = Round(Kw.F500 + DeltaLw, 1)
        OctaveBase.L_Octave.F1000 = Round(Kw.F1000 + DeltaLw, 1)
        OctaveBase.L_Octave.F2000 = Round(Kw.F2000 + DeltaLw, 1)
        OctaveBase.L_Octave.F4000 = Round(Kw.F4000 + DeltaLw, 1)
        OctaveBase.L_Octave.F8000 = Round(Kw.F8000 + DeltaLw, 1)


        ' The correction runs before the A-weighted total, so LA includes whatever adjustment it
        ' makes to the bands.
        BFICorrection(OctaveBase.L_Octave, FanType, DPParas.Speed, BladeCount)
        OctaveBase.LA = Round(AWeighedCalc(OctaveBase), 1)
        Return OctaveBase
    End Function

    ''' <summary>
    ''' Returns the index of the first test point that has a positive inlet LA (InOut = 1) or outlet
    ''' LA (any other value), or −1 if none does. An empty TestData array skips the loop.
    ''' </summary>
    Public Shared Function CheckTestInfoDataForAcoustic(ByVal Data As TestInfoData, ByVal InOut As Integer) As Integer
        'Return Index when there is Lp_In Data;
        Dim Index As Integer = -1
        For Index = 0 To Data.TestData.GetUpperBound(0)
            If InOut = 1 Then
                If Data.TestData(Index).Lp_In.LA > 0 Then
                    Return Index
                End If
            Else
                If Data.TestData(Index).Lp_Out.LA > 0 Then
                    Return Index
                End If
            End If
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Searches across records and returns the record index, not the point index, of the first
    ''' record that holds any point with positive LA on the chosen side. It returns −1 when no
    ''' record qualifies.
    ''' </summary>
    Public Shared Function CheckTestInfoDataForAcoustic(ByVal Data() As TestInfoData, ByVal InOut As Integer) As Integer
        'Return Index when there is Lp_In Data;
        Dim Index As Integer = -1
        Dim Index1 As Integer
        For Index = 0 To Data.GetUpperBound(0)
            For Index1 = 0 To Data(Index).TestData.GetUpperBound(0)
                If InOut = 1 Then
                    If Data(Index).TestData(Index1).Lp_In.LA > 0 Then
                        Return Index
                    End If
                Else

                    If Data(Index).TestData(Index1).Lp_Out.LA > 0 Then
                        Return Index
                    End If

                End If
            Next
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Straight-line distance between two points, computed as the square root of the summed squared
    ''' X and Y differences.
    ''' </summary>
    Public Shared Function DistanceXY(ByVal P1 As Point, ByVal P2 As Point) As Double
        Return Math.Sqrt((P1.X - P2.X) ^ 2 + (P1.Y - P2.Y) ^ 2)
    End Function

    ''' <summary>
    ''' Among points with an inlet (InOut 1) or outlet LA above 0, this keeps the one whose speed is closest to
    ''' DPPoint.Speed. Because the comparison is strict, the first point wins a tie. X is the record
    ''' index and Y is the test point index.
    ''' </summary>
    Public Shared Function FindNearDP(ByVal Data() As TestInfoData, ByVal DPPoint As TestData, ByVal InOut As Integer) As Point
        Dim Distance As Double
        Dim Index As Integer
        Dim Index1 As Integer
        Dim d As Double
        Dim P1 As Point = New Point(0, 0)
        Dim P2 As Point = New Point(0, 0)
        Dim P3 As Point = New Point(0, 0)
        Dim SpeedTemp As Integer
        d = 100000

        For Index = 0 To Data.GetUpperBound(0)
            For Index1 = 0 To Data(Index).TestData.Length - 1
                If (InOut = 1 AndAlso Data(Index).TestData(Index1).Lp_In.LA > 0) OrElse (InOut <> 1 AndAlso Data(Index).TestData(Index1).Lp_Out.LA > 0) Then
                    If Math.Abs(DPPoint.Speed - Data(Index).TestData(Index1).Speed) < Math.Abs(DPPoint.Speed - SpeedTemp) Then
                        d = Distance
                        P3.X = Index
                        P3.Y = Index1
                        SpeedTemp = Data(Index).TestData(Index1).Speed
                    End If

                End If
            Next
        Next
        If d = 100000 And Index > Data.GetUpperBound(0) Then
            Return Nothing
        End If
        ' Because Point is a structure, the Return Nothing above yields (0,0), the same value as
        ' record 0, point 0.
        Return P3


    End Function

    ''' <summary>
    ''' Fills the target point's Lw and Lp for one side in place, through the ByRef argument. It
    ''' returns 0 on success, −1 for a missing target, −2 for a non-positive speed, −3 when no
    ''' measured point has acoustic data, and −5 when the product lookup fails.
    ''' </summary>
    Public Shared Function DPLwCalc(ByVal DPDataMeasure() As TestInfoData, ByRef DPDataCalc As TestData, ByVal InOut As Integer) As Integer
        Dim Blades_Count As Integer
        Dim FanProductInfo As ProductBaseInfo = New ProductBaseInfo
        Dim RtnStr As String = ""

        Dim LaCalcTemp As OctaveBand_A
        Dim LaCalcTemp1 As OctaveBand_A
        Dim d As Double
        Dim Calc_DPDataMeasure As TestData = New TestData
        Dim d2 As Double
        Dim FanType As Integer
        Dim NSpeed As Integer
        Dim MicNumber As Integer

        If IsNothing(DPDataCalc) Then Return -1
        If DPDataCalc.Speed <= 0 Then Return -2

        Dim DPPoint As Point
        DPPoint = FindNearDP(DPDataMeasure, DPDataCalc, InOut)

        If CheckTestInfoDataForAcoustic(DPDataMeasure, InOut) < 0 Then Return -3
        ' Product type and blade count come from the first record's product name, so all records
        ' are treated as the same product.
        If g_MZFan.GetProductBaseInfoByName(DPDataMeasure(0).TestInfo.ProductName, FanProductInfo, RtnStr) <= 0 Then Return -5

        Blades_Count = FanProductInfo.BladesCount
        FanType = FanProductInfo.ProductType

        MicNumber = 1

        ' Sets the microphone count passed to LW2LP: 4 for types 4 and 5, and 2 for every other
        ' type.
        Select Case FanType
            Case 2, 6, 7
                MicNumber = 2
            Case 4, 5
                MicNumber = 4
            Case 8
                MicNumber = 2
            Case Else
                MicNumber = 2
        End Select

        ' GetMaxEffDP fills Calc_DPDataMeasure from the selected record's points. Its Power and
        ' Speed become the reference values for the fan-law scaling inside LwPredictionCalc.
        d2 = GetMaxEffDP(DPDataMeasure(DPPoint.X).TestData, 1, Calc_DPDataMeasure)
        d = Calc_DPDataMeasure.Power
        NSpeed = Calc_DPDataMeasure.Speed


        ' The base spectrum is derived from the measured point nearest in speed, using the same
        ' reference power and speed that the prediction uses afterwards.
        LaCalcTemp.L_Octave = CalcKwFromTestData(DPDataMeasure(DPPoint.X).TestData(DPPoint.Y), d, FanType, NSpeed, Blades_Count, InOut)

        LaCalcTemp.LA = AWeighedCalc(LaCalcTemp)


        ' Lp is always derived from the freshly predicted Lw, so the two stay consistent for the
        ' side being computed.
        If InOut = 1 Then
            DPDataCalc.Lw_In = LwPredictionCalc(LaCalcTemp.L_Octave, DPDataCalc, d, NSpeed, FanType, Blades_Count)
            DPDataCalc.Lp_In = LW2LP(DPDataCalc.Lw_In, 1, MicNumber)
        Else
            DPDataCalc.Lw_Out = LwPredictionCalc(LaCalcTemp.L_Octave, DPDataCalc, d, NSpeed, FanType, Blades_Count)
            DPDataCalc.Lp_Out = LW2LP(DPDataCalc.Lw_Out, 1, MicNumber)
        End If

        Return 0

    End Function
    ''' <summary>
    ''' Encodes the string's bytes in the system default code page as Base64. StrDecrypt reverses
    ''' this, and only characters that code page can represent survive the round trip.
    ''' </summary>
    Public Shared Function StrEncrypt(ByVal str As String) As String

        Return Convert.ToBase64String(System.Text.Encoding.Default.GetBytes(str))

    End Function
    Public Shared Function StrDecrypt(ByVal str As String) As String

        Return System.Text.Encoding.Default.GetString(Convert.FromBase64String(str))
    End Function

    ''' <summary>
    ''' The input is multiplied by 1000 and placed in bands whose lower bound is inclusive. For
    ''' example, 0.8 becomes 800, which gives "SFP 3", and 0.75 gives exactly 750, which is also
    ''' "SFP 3". A NaN input fails every comparison and returns "Unknown".
    ''' </summary>
    Public Shared Function SFPClassConv(ByVal SFPValue As Double) As String
        'UC Description
        '  Convert SFP value to SFP Class Code
        Dim a As Double
        a = SFPValue * 1000
        If a < 500 Then
            Return "SFP 1"
        ElseIf a >= 500 And a < 750 Then
            Return "SFP 2"
        ElseIf a >= 750 And a < 1250 Then
            Return "SFP 3"
        ElseIf a >= 1250 And a < 2000 Then
            Return "SFP 4"
        ElseIf a >= 2000 And a < 3000 Then
            Return "SFP 5"
        ElseIf a >= 3000 And a < 4500 Then
            Return "SFP 6"
        ElseIf a >= 4500 Then
            Return "SFP 7"
        End If
        Return "Unknown"
    End Function
    ''' <summary>
    ''' Queries WMI Win32_Processor and returns the ProcessorId of the last processor enumerated, or
    ''' "" when there are none.
    ''' </summary>
    Public Shared Function GetCPUID() As String

        Dim strCPU As String
        Dim oMC As New ManagementObjectSearcher("SELECT * FROM Win32_Processor")
        strCPU = ""
        For Each oMO As ManagementObject In oMC.Get()
            strCPU = oMO("ProcessorId")
        Next
        Return strCPU
    End Function
    ''' <summary>
    ''' Builds a root path such as "C:\" from a drive letter and asks GetVolumeInformation for the
    ''' volume serial number. SerNumber stays 0 if the call does not set it.
    ''' </summary>
    Public Shared Function GetDiskSerialNumber(ByRef Drive As String) As Integer


        Dim SerNumber As Integer
        Dim str1 As String
        Dim s1 As String
        Dim l1 As Integer
        Dim l11 As Integer
        Dim l12 As Integer

        str1 = New String(" "c, 256)
        s1 = Drive & Chr(58) & Chr(92)
        l1 = 256

        l11 = 0
        l12 = 0

        GetVolumeInformation(s1, str1, l1, SerNumber, l11, l12, str1, 256)

        Return SerNumber


    End Function
    ''' <summary>
    ''' Enumerates WMI Win32_DiskDrive and returns the signature, as text, of the first disk whose
    ''' signature text is longer than 10 characters. Otherwise it returns the last disk's signature.
    ''' A null signature converts to "".
    ''' </summary>
    Public Shared Function GetDiskSerialNumber() As String

        Dim oMC As New ManagementObjectSearcher("SELECT * FROM Win32_DiskDrive")
        Dim strDisk As String
        Dim strDiskSerial As String
        strDisk = ""
        strDiskSerial = ""
        Dim strModel As String
        strModel = ""
        For Each de As ManagementObject In oMC.Get()
            strDisk = Convert.ToString(de("signature"))
            strDiskSerial = de("serialnumber")
            strModel = de("Model")
            If strDisk.Length > 10 Then
                Exit For
            End If
        Next
        Return strDisk

    End Function
    ''' <summary>
    ''' Key and IV are cut or padded to DES length (8), for example "abc" becomes "abcDDDDD". Any
    ''' failure, including a non-ASCII key whose UTF-8 bytes exceed 8, is thrown to the caller.
    ''' </summary>
    Public Shared Function EncryptDes(ByVal SourceStr As String, ByVal myKey As String, ByVal myIV As String) As String
        'UC Description
        '  采用DES加密方法
        '  myKey：密钥（只取其中8个字符）
        '  myIV：密钥偏移量（只取其中8个字符）
        Try
            Dim des As New Security.Cryptography.DESCryptoServiceProvider

            '将字符串转换为byte数组
            Dim inputByteArray As Byte()
            '把密钥转换为8字节长度
            Dim temp As Integer = des.Key.Length
            If myKey.Length > temp Then
                myKey = myKey.Substring(0, temp)
            ElseIf myKey.Length < temp Then
                myKey = myKey.PadRight(temp, "D")
            End If
            '把密钥偏移量转换为8字节长度
            temp = des.IV.Length
            If myIV.Length > temp Then
                myIV = myIV.Substring(0, temp)
            ElseIf myIV.Length < temp Then
                myIV = myIV.PadRight(temp, "T")
            End If
            inputByteArray = Encoding.UTF8.GetBytes(SourceStr)
            des.Key = Encoding.UTF8.GetBytes(myKey)
            des.IV = Encoding.UTF8.GetBytes(myIV)
            Dim Mst As New MemoryStream
            '把加密后的数据写入内存
            Dim cst As New CryptoStream(Mst, des.CreateEncryptor(), CryptoStreamMode.Write)
            Dim sw As New StreamWriter(cst)
            sw.Write(SourceStr)
            sw.Flush()
            ' FlushFinalBlock writes the last padded DES block. Without it, the output would be
            ' cut short and could not be decrypted.
            cst.FlushFinalBlock()
            Mst.Flush()
            ' GetBuffer can return a buffer larger than the data written, so only the first
            ' Mst.Length bytes are encoded.
            Return Convert.ToBase64String(Mst.GetBuffer(), 0, Convert.ToInt32(Mst.Length))
        Catch
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Mirrors EncryptDes. The same 'D' and 'T' padding must be applied here, or a short key or IV
    ''' becomes different bytes and decryption fails.
    ''' </summary>
    Public Shared Function DecryptDes(ByVal SourceStr As String, ByVal myKey As String, ByVal myIV As String) As String
        'UC Description
        '  采用DES解密方法
        Try
            Dim des As New Security.Cryptography.DESCryptoServiceProvider
            Dim inputByteArray As Byte()
            '把密钥转换为8字节长度
            Dim temp As Integer = des.Key.Length
            If myKey.Length > temp Then
                myKey = myKey.Substring(0, temp)
            ElseIf myKey.Length < temp Then
                myKey = myKey.PadRight(temp, "D")
            End If
            '把密钥偏移量转换为8字节长度
            temp = des.IV.Length
            If myIV.Length > temp Then
                myIV = myIV.Substring(0, temp)
            ElseIf myIV.Length < temp Then
                myIV = myIV.PadRight(temp, "T")
            End If

            des.Key = Encoding.UTF8.GetBytes(myKey)
            des.IV = Encoding.UTF8.GetBytes(myIV)
            inputByteArray = Convert.FromBase64String(SourceStr)
            Dim Mst As New MemoryStream(inputByteArray)
            Dim cst As New CryptoStream(Mst, des.CreateDecryptor(), CryptoStreamMode.Read)
            Dim sr As New StreamReader(cst)
            Return sr.ReadToEnd()
        Catch
            ' Any failure, such as bad Base64, a wrong key or bad padding, returns a single tab
            ' character instead of throwing. Callers need to check for Chr(9).
            Return Chr(9)
        End Try
    End Function

    ''' <summary>
    ''' Returns Nothing when no manifest resource has that exact name.
    ''' </summary>
    Public Shared Function GetEmbeddedResource(ByVal strname As String) As stream
        Return Assembly.GetExecutingAssembly().GetManifestResourceStream(strname)
    End Function
    ''' <summary>
    ''' Reads the whole resource into memory, then creates or overwrites Filepath with it. It
    ''' returns True on every normal exit, so failures reach the caller only as exceptions. A
    ''' missing resource makes the BinaryReader constructor throw.
    ''' </summary>
    Public Shared Function WriteEmbeddedResourceToFile(ByVal resourcePath As String, ByVal Filepath As String) As Boolean
        Dim Bytes() As Byte
        ' Write resource to disk.
        Dim ResourceStream As Stream = GetEmbeddedResource(resourcePath)
        Dim Reader As New BinaryReader(ResourceStream)

        Bytes = Reader.ReadBytes(ResourceStream.Length)
        ResourceStream.Close()
        ResourceStream.Dispose()
        Reader.Close()
        Reader.Dispose()
        ' Write bytes to file.
        Dim OutFile As New FileStream(Filepath, FileMode.Create)
        Dim Writer As New BinaryWriter(OutFile)
        Writer.Write(Bytes)
        Writer.Flush()
        Writer.Close()
        Writer.Dispose()
        OutFile.Close()
        OutFile.Dispose()

        Return True
    End Function
    ''' <summary>
    ''' Wraps the current cursor handle in a new Cursor, then uses reflection to replace that
    ''' object's "handle" field with the handle returned for the file. This lets animated cursor
    ''' files be shown through the managed Cursor type.
    ''' </summary>
    Public Shared Function LoadAniCursor(ByVal CursorFile As String) As Cursor
        Dim CursTemp As New Cursor(Cursor.Current.Handle)
        ' 设置默认游标为自定义游标
        Dim hcur As IntPtr
        hcur = Class_Function.LoadCursorFromFile(CursorFile)
        ' 加载游标文件
        CursTemp.GetType().InvokeMember("handle", BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.SetField, Nothing, CursTemp, New Object() {hcur})
        Return CursTemp
    End Function
    ''' <summary>
    ''' Percent-encodes each byte of the default code page encoding, so "A" becomes "%41". An empty
    ''' input leaves the loop unrun and returns Nothing. On Error Resume Next makes a failure return
    ''' whatever was built so far.
    ''' </summary>
    Private Function toAscii(ByVal sIn As String) As String
        Dim bs() As Byte
        Dim i As Integer
        Dim Encoded As String = Nothing
        On Error Resume Next
        bs = System.Text.Encoding.Default.GetBytes(sIn)
        For i = LBound(bs) To UBound(bs)
            Encoded = Encoded & "%" & Right("00" & Hex(bs(i)), 2)
        Next
        Return Encoded
    End Function
    ''' <summary>
    ''' Reads the whole file as UTF-8 text through a late-bound ADODB.Stream in text mode.
    ''' </summary>
    Public Shared Function ReadUTF8(ByVal sUTF8File As String) As String
        Dim oUTF8 As Object
        Dim sStr As String = Nothing '// 把程序中变量先初始化一下，便于出错时返回
        ' Dir returns "" for a missing file, which compares equal to Nothing. An empty or missing
        ' path therefore returns Nothing.
        If Len(sUTF8File) = 0 Or Dir(sUTF8File) = Nothing Then Exit Function

        oUTF8 = CreateObject("adodb.stream")
        With oUTF8
            .Charset = "utf-8"
            .Type = 2 ' // adTypeText
            .Open()
            .LoadFromFile(sUTF8File)
            sStr = .ReadText
            .Close()
        End With
        oUTF8 = Nothing

        Return sStr

    End Function
    '---------------------------------------------------------
    '-- 函 数 名：UTF8_ANSI()
    '-- 函数作用：UTF8 编码转换成 ANSI
    '-- 参数说明：sUTF8File , Utf8编代码文件名
    '            sANSIFile , 定义ANSI编码代码文件名
    '-- 返 回 值：  是否成功    
    '-- 引 用：microsoft activex data objects 2.x library (adodb)   
    '--         microsoft scripting runtime (Scripting) 
    '-- 调用实例：UTF8_ANSI "d:\utf8.txt","d:\ansi.txt"
    '---------------------------------------------------------
    Public Shared Function UTF8_ANSI(ByVal sUTF8File As String, ByVal sANSIFile As String) As Boolean
        ' Every error jumps to ErrHandler, which shows the message and closes whatever objects
        ' exist before returning False.
        On Error GoTo ErrHandler
        Dim oUTF8, oFSO, oAns As Object
        Dim bSuc As Boolean = False '// 把程序中变量先初始化一下，便于出错时返回函数值

        If Len(sUTF8File) = 0 Or Dir(sUTF8File) = Nothing Then Exit Function


        oUTF8 = CreateObject("adodb.stream")
        oFSO = CreateObject("Scripting.FileSystemObject")

        ' Passing True overwrites an existing output file. The text ADODB reads as UTF-8 is
        ' written out through the FileSystemObject text file.
        oAns = oFSO.CreateTextFile(sANSIFile, True)
        '-- ADODB.Stream 读取 Utf-8 将转换为 ANSI 后保存
        With oUTF8
            .Charset = "utf-8"
            .Type = 2 '// adTypeText
            .Open()
            .LoadFromFile(sUTF8File)
            oAns.Write(.ReadText)
        End With
        oAns.Close()
        oUTF8.Close()
        oUTF8 = Nothing

        bSuc = True

' The success path also falls through this label. Err.Number is 0 there, so no message appears and
' bSuc stays True.
ErrHandler:
        If Err.Number Then
            MsgBox(Err.Description, vbInformation, "UTF8_ANSI")
            CloseQuietly(oAns)
            CloseQuietly(oUTF8)

        End If
        UTF8_ANSI = bSuc

    End Function
    ''' <summary>
    ''' Closes a late-bound object and ignores any error, so cleanup inside the error handler cannot
    ''' raise a second error.
    ''' </summary>
    Private Shared Sub CloseQuietly(ByVal o As Object)
        Try
            If o IsNot Nothing Then o.Close()
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' 将容器转换为图片，并将图片保存到文件
    ''' </summary>
    ''' <param name="Panel">容器名 </param>
    ''' <param name="PicFile">字符串型，文件名，如ABC.bmp</param>
    Public Shared Sub SavePanelAsPic(ByVal Panel As Panel, ByVal PicFile As String)
        ' The image is the panel's full Width × Height and is always saved as PNG, whatever
        ' extension PicFile has.
        Dim bitmap As Bitmap = New Bitmap(Panel.Width, Panel.Height)
        Panel.DrawToBitmap(bitmap, New Rectangle(0, 0, Panel.Width, Panel.Height))
        bitmap.Save(PicFile, System.Drawing.Imaging.ImageFormat.Png)
        bitmap.Dispose()

    End Sub
    ''' <summary>
    ''' 随机生成字符串
    ''' </summary>
    ''' <param name="Count"></param>
    ''' <returns>返回指定字符数的字符串</returns>
    Public Shared Function RandomStr(ByVal Count As Integer) As String
        ' Draws Count characters from a 62-character alphabet. A Count of 0 or less returns "". A
        ' new clock-seeded Random is made on each call, so calls in quick succession can return
        ' the same string.
        Dim r As Random = New Random()
        Dim c As Char
        Dim sb As StringBuilder = New StringBuilder()
        Dim s As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz1234567890"

        For i As Integer = 1 To Count
            ' Random.Next excludes its upper bound, so the index stays within 0–61.
            c = s.Substring(r.Next(0, s.Length), 1)
            sb.Append(c)
        Next

        Return sb.ToString()

    End Function


End Class

''' <summary>
''' Looks up UI text by string ID in the language file chosen by the current or a given language
''' code.
''' </summary>
Public Class Class_LanguageString
    'Language String Name, need consider Language
    'Language String Name is ID, not file name.
    'File Name is abbreviation.

    Public Shared Function LangConv(ByVal SectionName As String, ByVal StrID As String, Optional ByVal language As String = "") As String
        ' A blank language falls back to g_language. "CH" reads from g_LanCH, and every other
        ' code, including "EN", reads from g_LanEN.
        Dim lan As String = ""
        Dim Lan1 As String = ""

        If language = "" Then
            Lan1 = g_language
        Else
            Lan1 = language
        End If

        Select Case Lan1
            Case "CH"
                lan = Class_Function.GetSettingStr(g_LanCH, StrID)

            Case "EN"
                lan = Class_Function.GetSettingStr(g_LanEN, StrID)
            Case Else
                lan = Class_Function.GetSettingStr(g_LanEN, StrID)
        End Select

        Return lan
    End Function

    ''' <summary>
    ''' Always returns "", whatever the arguments.
    ''' </summary>
    Public Shared Function LangConv_SL(ByVal SectionName As String, ByVal StrID As String, Optional ByVal language As String = "") As String
        Return ""
    End Function

    ''' <summary>
    ''' Chooses the UI font from g_language: Arial for EN, Arimo for RU and DE, and 宋体 for CH, JP
    ''' and any other code.
    ''' </summary>
    Public Shared Function GetFontName() As String
        Dim fn As String
        Select Case g_language
            Case "CH"
                fn = "宋体"
            Case "EN"
                fn = "Arial"
            Case "RU"
                fn = "Arimo"
            Case "DE"
                fn = "Arimo"
            Case "JP"
                fn = "宋体"
            Case Else
                fn = "宋体"
        End Select
        Return fn

    End Function

End Class
