' Holds the program's shared state as module-level fields. It covers singleton forms and a product
' object, file paths, options read from the CFG file, FTP URLs built from those options,
' per-category image caches and lookup tables of type descriptions. Module fields initialize in
' declaration order the first time any member is touched, so g_CFGFile must stay above every
' GetSettingStr call, and the server name and ID/pass fields must stay above the URLs that join
' them. LoadAllTypes fills the lookup arrays from database queries through
' Class_MZProduct.EXEC_CMD. GraphPreloadClear empties one image category's cache so that it can be
' filled again.
Imports System.Text
Imports System.IO

Module MyGlobal

    ''' <summary>
    ''' One image entry in a graph cache, holding its ID, its description text and its file name.
    ''' </summary>
    Public Structure GraphCollection
        Public GraphID As String
        Public GraphDesc As String
        Public GraphFile As String
    End Structure

    ''' <summary>
    ''' These instances are created during module initialization, so the first access to any
    ''' MyGlobal member also constructs both forms.
    ''' </summary>
    Public g_MainWin As Main = New Main
    Public g_FanGrid As Form_FanGrid = New Form_FanGrid

    Public g_MZFan As Class_MZProduct = New Class_MZProduct
    Public Const gc_AdminPass As String = "ADMIN_PASSWORD"
    ''' <summary>
    ''' Declared without As, so it is typed Object and starts as Boolean False.
    ''' </summary>
    Public g_AdminConfirmed = False

    Public g_SystemDefaultDB As String = Path.Combine(Application.StartupPath, "data\MZFan.db")
    Public g_LanDBPath As String = Path.Combine(Application.StartupPath, "Language\Language.SL3")
    Public g_CurrentDBName As String
    Public g_Password As String
    Public g_VerTypeStr As String

    Public g_UpdateFrom As Integer = 0
    Public g_TotalProducts As Integer = 0
    Public g_DBSerialNo As String = ""

    ''' <summary>
    ''' Every GetSettingStr call below reads this path while the module initializes; declared later,
    ''' it would still be Nothing at that point.
    ''' </summary>
    Public g_CFGFile As String = Application.StartupPath + "\PrilaRen.CFG"

    ''' <summary>
    ''' The setting text is converted to Integer on assignment, so a non-numeric entry in the CFG
    ''' file makes the conversion throw during module initialization.
    ''' </summary>
    Public g_MaxDBLogCount As Integer = GetSettingStr("OPTIONS", "MaxDBLogCount", "500", g_CFGFile)

    Public g_LocalServer As String = GetSettingStr("OPTIONS", "LocalServer", "10.19.0.200", g_CFGFile)
    Public g_RemoteServer As String = GetSettingStr("OPTIONS", "RemoteServer", "203.0.113.10", g_CFGFile)
    ''' <summary>
    ''' The stored value goes through StrDecrypt, and the default goes through StrEncrypt first, so
    ''' both paths decrypt the same way into a "user:pass" text that the URLs below insert before
    ''' the "@".
    ''' </summary>
    Public g_LocalServer_IDPass = StrDecrypt(GetSettingStr("OPTIONS", "LIDP", StrEncrypt("LOCAL_FTP_USER:LOCAL_FTP_PASSWORD"), g_CFGFile))
    Public g_RemoteServer_IDPass = StrDecrypt(GetSettingStr("OPTIONS", "RIDP", StrEncrypt("REMOTE_FTP_USER:REMOTE_FTP_PASSWORD"), g_CFGFile))

    ''' <summary>
    ''' Built once from the already-initialized server and ID/pass fields; later changes to those
    ''' fields do not rebuild these strings.
    ''' </summary>
    Public g_LocalServer_DBFile As String = "FTP://" & g_LocalServer_IDPass & "@" & g_LocalServer & "/AlronoFanData/AlronoFan.db"
    Public g_RemoteServer_DBFile As String = "FTP://" & g_RemoteServer_IDPass & "@" & g_RemoteServer & "/Data/MZFanData/MZFan.db"

    ''' <summary>
    ''' Admin and Customer folder URLs exist for both the local and the remote server, giving four
    ''' base paths that differ only in server, credentials and folder.
    ''' </summary>
    Public g_LocalServerURL_Admin As String = "FTP://" & g_LocalServer_IDPass & "@" & g_LocalServer & "/MZFanSel/Admin/"
    Public g_RemoteServerURL_Admin As String = "FTP://" & g_RemoteServer_IDPass & "@" & g_RemoteServer & "/Data/MZFanSel/Admin/"
    Public g_LocalServerURL_Customer As String = "FTP://" & g_LocalServer_IDPass & "@" & g_LocalServer & "/MZFanSel/Customer/"
    Public g_RemoteServerURL_Customer As String = "FTP://" & g_RemoteServer_IDPass & "@" & g_RemoteServer & "/Data/MZFanSel/Customer/"



    ''' <summary>
    ''' Both start False and are changed only by code outside this module.
    ''' </summary>
    Public g_LocalNetwork As Boolean = False
    Public g_RemoteNetwork As Boolean = False

    ''' <summary>
    ''' "NotSet" is the default returned when the CFG file has no language entry yet.
    ''' </summary>
    Public g_language As String = GetSettingStr("OPTIONS", "Language", "NotSet", g_CFGFile)

    ''' <summary>
    ''' These switches stay as the strings "True" or "False" rather than Booleans, so callers must
    ''' compare or convert the text.
    ''' </summary>
    Public g_LoadLastSet As String = GetSettingStr("OPTIONS", "LoadLastSet", "True", g_CFGFile)
    Public g_AutoSaveSet As String = GetSettingStr("OPTIONS", "AutoSaveSet", "True", g_CFGFile)
    Public g_MaxDSPCount As Integer = GetSettingStr("OPTIONS", "MaxDSPCount", "100", g_CFGFile)
    ''' <summary>
    ''' Falls back to the same path as g_SystemDefaultDB when the CFG file names no database.
    ''' </summary>
    Public g_UserDefaultDB As String = GetSettingStr("OPTIONS", "DefaultDB", Path.Combine(Application.StartupPath, "data\MZFan.db"), g_CFGFile)
    Public g_AutoCheckUpdate As String = GetSettingStr("OPTIONS", "CheckUpdate", "True", g_CFGFile)
    Public g_ListFontName As String = GetSettingStr("OPTIONS", "ListFontName", "Arial", g_CFGFile)
    Public g_ListFontSize As String = GetSettingStr("OPTIONS", "ListFontSize", "12", g_CFGFile)
    ''' <summary>
    ''' The three components form the list background color, 0 to 255 each, and default to (255,
    ''' 255, 225).
    ''' </summary>
    Public g_ListBackColorR As Integer = GetSettingStr("OPTIONS", "ListBackColorR", "255", g_CFGFile)
    Public g_ListBackColorG As Integer = GetSettingStr("OPTIONS", "ListBackColorG", "255", g_CFGFile)
    Public g_ListBackColorB As Integer = GetSettingStr("OPTIONS", "ListBackColorB", "225", g_CFGFile)

    ''' <summary>
    ''' Each image category keeps four fields together: the entry array, per-page loaded flags and
    ''' the page and picture counts. GraphPreloadClear resets all four as a group.
    ''' </summary>
    Public g_Graph_Photo() As GraphCollection = Nothing
    Public g_Graph_Photo_PageLoad() As Boolean = Nothing
    Public g_Graph_Photo_TotalPage As Integer = 0
    Public g_Graph_Photo_TotalPic As Integer = 0

    Public g_Graph_Wiring() As GraphCollection = Nothing
    Public g_Graph_Wiring_PageLoad() As Boolean = Nothing
    Public g_Graph_Wiring_TotalPage As Integer = 0
    Public g_Graph_Wiring_TotalPic As Integer = 0

    Public g_Graph_Drawing() As GraphCollection = Nothing
    Public g_Graph_Drawing_PageLoad() As Boolean = Nothing
    Public g_Graph_Drawing_TotalPage As Integer = 0
    Public g_Graph_Drawing_TotalPic As Integer = 0

    Public g_Graph_Schematic() As GraphCollection = Nothing
    Public g_Graph_Schematic_PageLoad() As Boolean = Nothing
    Public g_Graph_Schematic_TotalPage As Integer = 0
    Public g_Graph_Schematic_TotalPic As Integer = 0

    Public g_Graph_NamePlate() As GraphCollection = Nothing
    Public g_Graph_NamePlate_PageLoad() As Boolean = Nothing
    Public g_Graph_NamePlate_TotalPage As Integer = 0
    Public g_Graph_NamePlate_TotalPic As Integer = 0

    Public g_WaitCursor As Cursor

    ''' <summary>
    ''' GraphType selects the category: 1 photo, 2 wiring, 3 drawing, 4 schematic, 5 nameplate. For
    ''' example, GraphPreloadClear(3) drops the drawing arrays and zeroes its counts, and any other
    ''' number changes nothing.
    ''' </summary>
    Public Sub GraphPreloadClear(ByVal GraphType As Integer)
        Select Case GraphType
            Case 1
                g_Graph_Photo = Nothing
                g_Graph_Photo_PageLoad = Nothing
                g_Graph_Photo_TotalPage = 0
                g_Graph_Photo_TotalPic = 0
            Case 2
                g_Graph_Wiring = Nothing
                g_Graph_Wiring_PageLoad = Nothing
                g_Graph_Wiring_TotalPage = 0
                g_Graph_Wiring_TotalPic = 0
            Case 3
                g_Graph_Drawing = Nothing
                g_Graph_Drawing_PageLoad = Nothing
                g_Graph_Drawing_TotalPage = 0
                g_Graph_Drawing_TotalPic = 0
            Case 4
                g_Graph_Schematic = Nothing
                g_Graph_Schematic_PageLoad = Nothing
                g_Graph_Schematic_TotalPage = 0
                g_Graph_Schematic_TotalPic = 0
            Case 5
                g_Graph_NamePlate = Nothing
                g_Graph_NamePlate_PageLoad = Nothing
                g_Graph_NamePlate_TotalPage = 0
                g_Graph_NamePlate_TotalPic = 0
        End Select
    End Sub

    ''' <summary>
    ''' Untyped, so it holds an Object. IsAdminVer and IsCustomerVer test it for exactly "Admin" and
    ''' "Customer", and any other value makes both return False.
    ''' </summary>
    Public g_VerType = "Customer"

    Public Function IsAdminVer() As Boolean
        If g_VerType = "Admin" Then
            Return True
        End If
        Return False
    End Function

    Public Function IsCustomerVer() As Boolean
        If g_VerType = "Customer" Then
            Return True
        End If
        Return False
    End Function


    ''' <summary>
    ''' Runs eight queries in turn through EXEC_CMD, reusing buf and messages for each. The reply
    ''' text holds records split by ";" with fields split by "#". A table is parsed only when R &gt;
    ''' 0, otherwise its array keeps its previous contents. One Try covers every query, so an
    ''' exception in one table skips all the tables after it, while the arrays already filled stay
    ''' as they are.
    ''' </summary>
    Public Sub LoadAllTypes()

        Dim i, R As Integer
        Const Width = 400000
        ' The same builder receives every query's output, and its capacity is set to 400000
        ' characters up front.
        Dim buf As New StringBuilder(Width)
        Dim messages As New StringBuilder(4000)
        Dim strCmd As String = ""
        Dim strList() As String
        Dim strRec() As String

        Try

            strCmd = "select * from BladeType"
            R = Class_MZProduct.EXEC_CMD(GetData, strCmd, buf, messages)
            'select * from BladeType
            If R > 0 Then
                ' For example, "1#A#B;2#C#D" splits into two records, upper bound 1, and ReDim(1)
                ' gives two slots. ReDim without Preserve discards the old array. Each record
                ' needs three fields with a numeric first one, or CInt or the index throws.
                strList = Split(buf.ToString(), ";")
                ReDim MyGlobal.g_BladeType(strList.GetUpperBound(0))
                For i = 0 To strList.GetUpperBound(0)
                    strRec = Split(strList(i), "#")
                    MyGlobal.g_BladeType(i).TypeID = CInt(strRec(0))
                    MyGlobal.g_BladeType(i).Descript_CH = strRec(1)
                    MyGlobal.g_BladeType(i).Descript_EN = strRec(2)
                Next
            End If

            strCmd = "select * from InletType"
            R = Class_MZProduct.EXEC_CMD(GetData, strCmd, buf, messages)
            'select * from InletType
            If R > 0 Then
                strList = Split(buf.ToString(), ";")
                ReDim MyGlobal.g_InletType(strList.GetUpperBound(0))
                For i = 0 To strList.GetUpperBound(0)
                    strRec = Split(strList(i), "#")
                    MyGlobal.g_InletType(i).TypeID = CInt(strRec(0))
                    MyGlobal.g_InletType(i).Descript_CH = strRec(1)
                    MyGlobal.g_InletType(i).Descript_EN = strRec(2)
                Next
            End If

            strCmd = "select * from MaskType"
            R = Class_MZProduct.EXEC_CMD(GetData, strCmd, buf, messages)
            'select * from MaskType
            If R > 0 Then
                strList = Split(buf.ToString(), ";")
                ReDim MyGlobal.g_MaskType(strList.GetUpperBound(0))
                For i = 0 To strList.GetUpperBound(0)
                    strRec = Split(strList(i), "#")
                    MyGlobal.g_MaskType(i).TypeID = CInt(strRec(0))
                    MyGlobal.g_MaskType(i).Descript_CH = strRec(1)
                    MyGlobal.g_MaskType(i).Descript_EN = strRec(2)
                Next
            End If

            strCmd = "select * from ProductType"
            R = Class_MZProduct.EXEC_CMD(GetData, strCmd, buf, messages)
            'select * from ProductType
            If R > 0 Then
                strList = Split(buf.ToString(), ";")
                ReDim MyGlobal.g_ProductType(strList.GetUpperBound(0))
                For i = 0 To strList.GetUpperBound(0)
                    strRec = Split(strList(i), "#")
                    MyGlobal.g_ProductType(i).TypeID = CInt(strRec(0))
                    MyGlobal.g_ProductType(i).Descript_CH = strRec(1)
                    MyGlobal.g_ProductType(i).Descript_EN = strRec(2)
                Next
            End If

            ' Rows of the WheelMaterial table are stored in g_ImpellerMaterialType.
            strCmd = "select * from WheelMaterial"
            R = Class_MZProduct.EXEC_CMD(GetData, strCmd, buf, messages)
            'select * from WheelMaterial
            If R > 0 Then
                strList = Split(buf.ToString(), ";")
                ReDim MyGlobal.g_ImpellerMaterialType(strList.GetUpperBound(0))
                For i = 0 To strList.GetUpperBound(0)
                    strRec = Split(strList(i), "#")
                    MyGlobal.g_ImpellerMaterialType(i).TypeID = CInt(strRec(0))
                    MyGlobal.g_ImpellerMaterialType(i).Descript_CH = strRec(1)
                    MyGlobal.g_ImpellerMaterialType(i).Descript_EN = strRec(2)
                Next
            End If
            strCmd = "select * from WheelType"
            R = Class_MZProduct.EXEC_CMD(GetData, strCmd, buf, messages)
            'select * from WheelType
            If R > 0 Then
                strList = Split(buf.ToString(), ";")
                ReDim MyGlobal.g_WheelType(strList.GetUpperBound(0))
                For i = 0 To strList.GetUpperBound(0)
                    strRec = Split(strList(i), "#")
                    MyGlobal.g_WheelType(i).TypeID = CInt(strRec(0))
                    MyGlobal.g_WheelType(i).Descript_CH = strRec(1)
                    MyGlobal.g_WheelType(i).Descript_EN = strRec(2)
                Next
            End If

            ' Records here have six fields: ID, phase, minimum voltage, maximum voltage, then the
            ' two descriptions. Val takes the leading number and gives 0 for non-numeric text, so
            ' "220V" becomes 220 rather than throwing. Both arrays are sized and filled with the
            ' same index, so g_SupplyType(i) and g_SupplyTypeEx(i) describe the same record.
            strCmd = "select * from PowerSupplyType"
            R = Class_MZProduct.EXEC_CMD(GetData, strCmd, buf, messages)
            'select * from PowerSupplyType
            If R > 0 Then
                strList = Split(buf.ToString(), ";")
                ReDim MyGlobal.g_SupplyType(strList.GetUpperBound(0))
                ReDim MyGlobal.g_SupplyTypeEx(strList.GetUpperBound(0))
                For i = 0 To strList.GetUpperBound(0)
                    strRec = Split(strList(i), "#")
                    MyGlobal.g_SupplyType(i).TypeID = CInt(Val(strRec(0)))
                    MyGlobal.g_SupplyTypeEx(i).TypeID = CInt(Val(strRec(0)))
                    MyGlobal.g_SupplyTypeEx(i).Phase = CInt(Val(strRec(1)))
                    MyGlobal.g_SupplyTypeEx(i).MinVoltage = CInt(Val(strRec(2)))
                    MyGlobal.g_SupplyTypeEx(i).MaxVoltage = CInt(Val(strRec(3)))
                    MyGlobal.g_SupplyType(i).Descript_CH = strRec(4)
                    MyGlobal.g_SupplyTypeEx(i).Descript_CH = strRec(4)
                    MyGlobal.g_SupplyType(i).Descript_EN = strRec(5)
                    MyGlobal.g_SupplyTypeEx(i).Descript_EN = strRec(5)
                Next
            End If
            strCmd = "select * from AppType"
            R = Class_MZProduct.EXEC_CMD(GetData, strCmd, buf, messages)
            'select * from AppType
            If R > 0 Then
                strList = Split(buf.ToString(), ";")
                ReDim MyGlobal.g_AppType(strList.GetUpperBound(0))
                For i = 0 To strList.GetUpperBound(0)
                    strRec = Split(strList(i), "#")
                    MyGlobal.g_AppType(i).TypeID = CInt(strRec(0))
                    MyGlobal.g_AppType(i).Descript_CH = strRec(1)
                    MyGlobal.g_AppType(i).Descript_EN = strRec(2)
                Next
            End If

        Catch ex As Exception
            ' Shows only the exception text, and the method then returns normally.
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' These arrays stay Nothing until LoadAllTypes fills them, so callers that index them before
    ''' that point fail.
    ''' </summary>
    Public g_ProductType() As Class_MZProduct.TypeDsc
    Public g_AppType() As Class_MZProduct.TypeDsc
    Public g_BladeType() As Class_MZProduct.TypeDsc
    Public g_InletType() As Class_MZProduct.TypeDsc
    Public g_MaskType() As Class_MZProduct.TypeDsc
    Public g_SupplyType() As Class_MZProduct.TypeDsc
    Public g_SupplyTypeEx() As Class_MZProduct.PowerSupply
    Public g_ImpellerMaterialType() As Class_MZProduct.TypeDsc
    Public g_WheelType() As Class_MZProduct.TypeDsc

    ''' <summary>
    ''' Declared without As, so the type comes from the literal, which here is Double.
    ''' </summary>
    Public Const gc_SpeedTolerance = 0.02
    Public Const gc_SpeedTolerance_Noise = 0.2
    Public Const gc_ECMinControlVoltage As Double = 1.1
    Public Const gc_ECMaxControlVoltage = 9.5
End Module
