Imports System.Globalization
Imports System.IO
Imports System.Text
Imports Mono.Data.Sqlite

''' <summary>
''' The collection file interface (the 22 entry points described in the [Form_DLLTEST] strings),
''' over an SQLite collection file. Every call returns a count or 0 on success and a negative
''' value with the message in ErrInfo on failure; lists come back with ';' between records and
''' '#' between fields.
''' </summary>
Partial Public Class Class_MZProduct

    Private Shared m_DBFile As String = Path.Combine(Application.StartupPath, "data", "MZFan.db")
    ' The collection's name as SET_DBPATHNAME was given it, which GET_CURRENT_DBNAME gives back.
    Private Shared m_DBName As String = m_DBFile

    ' GET_PRODUCT_INFO's attribute names that differ from the FanInfo column.
    Private Shared ReadOnly m_InfoAlias As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {
        {"IPClass", "ProtectionLevel"}, {"OpMode", "OperationMode"}, {"InletType", "Inlet"}, {"ProductID", "rowid"}}

    ' All attributes, in the documented order, for an empty FieldList.
    Private Const c_AllInfoFields As String = "[ProductName][MotorType][ProductType][Size][Phase][Pole][Voltage][Frequency][Power][Current][AirFlow][Speed][Capacitor][Noise][AmbTempMin][AmbTempMax][Weight][Insulation][IPClass][OpMode][ErP][WheelType][BladeType][InletType][BladesCount][MaskType][SquarePlate][RoundNozzle][Rotation][Volute][AirCollector][Chassis][Bracket][Panel][Controler][WheelMaterial][Price][FanHeight][FanWidth][FanDeepth][MotorStruct][MotorName][ImpellerDiameter][KValue]"

    Private Const c_TestInfoFields As String = "[TestID],[TestDate],[Tester],[Voltage],[Frequency],[Capacitor],[OutletSize],[OutletArea],[Temperature],[Humidity],[BaroPressure],[Density]," &
        "[Lw63_B],[Lw125_B],[Lw250_B],[Lw500_B],[Lw1000_B],[Lw2000_B],[Lw4000_B],[Lw8000_B],[LwA_B],[Lp63_B],[Lp125_B],[Lp250_B],[Lp500_B],[Lp1000_B],[Lp2000_B],[Lp4000_B],[Lp8000_B],[LpA_B]"

    Private Const c_TestDataFields As String = "[TestDataID],[Current],[Power],[Speed],[AirFlow],[StaticPressure],[DynamicPressure],[TotalPressure],[PressureDifference],[NozzleSize],[Voltage],[Frequency]," &
        "[Lw63_In],[Lw125_In],[Lw250_In],[Lw500_In],[Lw1000_In],[Lw2000_In],[Lw4000_In],[Lw8000_In],[LwA_In],[AuxFan]," &
        "[Lp63_In],[Lp125_In],[Lp250_In],[Lp500_In],[Lp1000_In],[Lp2000_In],[Lp4000_In],[Lp8000_In],[LpA_In]," &
        "[Lp63_Out],[Lp125_Out],[Lp250_Out],[Lp500_Out],[Lp1000_Out],[Lp2000_Out],[Lp4000_Out],[Lp8000_Out],[LpA_Out]"

    Public Shared Function GET_DLL_VERSION() As Integer
        Return 26121501
    End Function

    ''' <summary>
    ''' Makes DbPathName the collection file. A missing file is built from the SQL scripts beside
    ''' it with the same name (MZFan.schema.sql and MZFan.data.sql for MZFan.db) when they are there.
    ''' </summary>
    Public Shared Function SET_DBPATHNAME(ByVal DbPathName As String, ByVal ErrInfo As StringBuilder) As Integer
        ErrInfo.Clear()
        Dim f As String = LocalPath(DbPathName)
        Try
            If Not File.Exists(f) Then
                Dim stem As String = Path.Combine(Path.GetDirectoryName(f), Path.GetFileNameWithoutExtension(f))
                If Not File.Exists(stem & ".schema.sql") Then
                    ErrInfo.Append("Collection file not found: " & DbPathName)
                    Return -1
                End If
                Using cn As New SqliteConnection("Data Source=" & f & ";Version=3"), cmd As SqliteCommand = cn.CreateCommand()
                    cn.Open()
                    Using tr As SqliteTransaction = cn.BeginTransaction()
                        cmd.Transaction = tr
                        cmd.CommandText = File.ReadAllText(stem & ".schema.sql")
                        cmd.ExecuteNonQuery()
                        If File.Exists(stem & ".data.sql") Then
                            cmd.CommandText = File.ReadAllText(stem & ".data.sql")
                            cmd.ExecuteNonQuery()
                        End If
                        tr.Commit()
                    End Using
                End Using
            End If
            Using cn As New SqliteConnection("Data Source=" & f & ";Version=3;FailIfMissing=True"), cmd As SqliteCommand = cn.CreateCommand()
                cn.Open()
                cmd.CommandText = "select count(*) from FanInfo"
                cmd.ExecuteScalar()
            End Using
        Catch ex As Exception
            ErrInfo.Append(ex.Message)
            Return -1
        End Try
        m_DBFile = f
        m_DBName = DbPathName
        Return 0
    End Function

    Public Shared Function GET_CURRENT_DBNAME(ByVal DbName As StringBuilder, ByVal ErrInfo As StringBuilder) As Integer
        DbName.Clear()
        ErrInfo.Clear()
        DbName.Append(m_DBName)
        Return 0
    End Function

    Public Shared Function GET_PRODUCT_TYPE(ByVal rslt As StringBuilder, ByVal Errinfo As StringBuilder, Optional ByVal Language As Integer = 1) As Integer
        Return GetTypeList("ProductType", rslt, Errinfo, Language)
    End Function

    Public Shared Function GET_BLADE_TYPE(ByVal rslt As StringBuilder, ByVal Errinfo As StringBuilder, Optional ByVal Language As Integer = 1) As Integer
        Return GetTypeList("BladeType", rslt, Errinfo, Language)
    End Function

    Public Shared Function GET_INLET_TYPE(ByVal rslt As StringBuilder, ByVal Errinfo As StringBuilder, Optional ByVal Language As Integer = 1) As Integer
        Return GetTypeList("InletType", rslt, Errinfo, Language)
    End Function

    Public Shared Function GET_MASK_TYPE(ByVal rslt As StringBuilder, ByVal Errinfo As StringBuilder, Optional ByVal Language As Integer = 1) As Integer
        Return GetTypeList("MaskType", rslt, Errinfo, Language)
    End Function

    Public Shared Function GET_MATERIAL_TYPE(ByVal rslt As StringBuilder, ByVal Errinfo As StringBuilder, Optional ByVal Language As Integer = 1) As Integer
        Return GetTypeList("WheelMaterial", rslt, Errinfo, Language)
    End Function

    Public Shared Function GET_WHEEL_TYPE(ByVal rslt As StringBuilder, ByVal Errinfo As StringBuilder, Optional ByVal Language As Integer = 1) As Integer
        Return GetTypeList("WheelType", rslt, Errinfo, Language)
    End Function

    ''' <summary>
    ''' TypeID#Phase#MinVoltage#MaxVoltage#description per supply type.
    ''' </summary>
    Public Shared Function GET_PHASE_TYPE(ByVal rslt As StringBuilder, ByVal Errinfo As StringBuilder, Optional ByVal Language As Integer = 1) As Integer
        Return Fill(rslt, Errinfo, ";", "#", "select [TypeID],[Phase],[MinVoltage],[MaxVoltage]," & DescColumn(Language) & " from PowerSupplyType order by [TypeID]")
    End Function

    Public Shared Function GET_PRODUCTLIST(ByVal rslt As StringBuilder, ByVal Errinfo As StringBuilder) As Integer
        Return Fill(rslt, Errinfo, "#", "", "select [ProductName] from FanInfo order by [ProductName]")
    End Function

    ''' <summary>
    ''' Voltage#Frequency#Power#Current#Speed#AmbTempMin#AmbTempMax#Noise#Weight of one product.
    ''' </summary>
    Public Shared Function GET_TECHNICAL_DATA(ByVal ProductName As String, ByVal rslt As StringBuilder, ByVal Errinfo As StringBuilder) As Integer
        Return Fill(rslt, Errinfo, ";", "#", "select [Voltage],[Frequency],[Power],[Current],[Speed],[AmbTempMin],[AmbTempMax],[Noise],[Weight] from FanInfo where [ProductName]=?", ProductName)
    End Function

    ''' <summary>
    ''' The names of the products that meet every 'Key=Value' of RequestString ('#' between them),
    ''' joined by ';'. With AirFlow, a product stays only when one of its test curves (its own tests,
    ''' or its base type's) crosses the system curve through the duty point within the tolerance box
    ''' (ToleranceUp/ToleranceDown in percent of air flow and of pressure).
    ''' </summary>
    Public Shared Function SEARCH_PRODUCTS(ByVal RequestStr As String, ByVal ProductList As StringBuilder, ByVal Errinfo As StringBuilder) As Integer
        ProductList.Clear()
        Errinfo.Clear()
        Try
            Dim names As List(Of String) = SearchNames(RequestStr, Integer.MaxValue)
            ProductList.Append(String.Join(";", names))
            Return names.Count
        Catch ex As Exception
            Errinfo.Append(ex.Message)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' As SEARCH_PRODUCTS, at most MaxCount products, each with the FanInfo columns ProductName
    ''' to Price ('#' between them).
    ''' </summary>
    Public Shared Function SEARCH_PRODUCTS_ALL_LIMIT(ByVal RequestStr As String, ByVal Result As StringBuilder, ByVal MaxCount As Integer, ByVal Errinfo As StringBuilder) As Integer
        Result.Clear()
        Errinfo.Clear()
        Try
            Dim names As List(Of String) = SearchNames(RequestStr, If(MaxCount > 0, MaxCount, Integer.MaxValue))
            Dim rows As New List(Of String)
            For Each n As String In names
                rows.Add(String.Join("#", Query("select [ProductName],[MotorType],[ProductType],[Size],[Phase],[Pole],[Voltage],[Frequency],[Power],[Current],[AirFlow],[Speed],[Capacitor],[Noise],[AmbTempMin],[AmbTempMax],[Weight],[Insulation],[ProtectionLevel],[OperationMode],[ErP],[WheelType],[BladeType],[Inlet],[BladesCount],[MaskType],[SquarePlate],[RoundNozzle],[Rotation],[Volute],[AirCollector],[Chassis],[Bracket],[Panel],[Controler],[WheelMaterial],[Price] from FanInfo where [ProductName]=?", n)(0).Select(AddressOf ToText)))
            Next
            Result.Append(String.Join(";", rows))
            Return rows.Count
        Catch ex As Exception
            Errinfo.Append(ex.Message)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' The values of the bracketed attributes of FieldList (all of them when it is empty) for one
    ''' product, '#' between them. Returns 1, or 0 when the product is not in the collection.
    ''' </summary>
    Public Shared Function GET_PRODUCT_INFO(ByVal ProductName As String, ByVal FieldList As String, ByVal ProductInfo As StringBuilder, ByVal Errinfo As StringBuilder) As Integer
        Dim cols As New List(Of String)
        For Each f As String In If(String.IsNullOrEmpty(FieldList), c_AllInfoFields, FieldList).Split({"["c, "]"c}, StringSplitOptions.RemoveEmptyEntries)
            If f.Trim() = "" Then Continue For
            cols.Add(If(m_InfoAlias.ContainsKey(f), m_InfoAlias(f), "[" & f & "]"))
        Next
        Dim n As Integer = Fill(ProductInfo, Errinfo, ";", "#", "select " & String.Join(",", cols) & " from FanInfo where [ProductName]=?", ProductName)
        If n = 0 Then Errinfo.Append("Product not found: " & ProductName)
        Return n
    End Function

    ''' <summary>
    ''' The tests of a product or, when it has none, of its base type (FanExtInfo.BaseType).
    ''' </summary>
    Public Shared Function GET_PRODUCT_TESTINFO(ByVal ProductName As String, ByVal TestInfo As StringBuilder, ByVal Errinfo As StringBuilder) As Integer
        Try
            Return GET_PRODUCT_TESTINFO_NOBASE(TestProductName(ProductName), TestInfo, Errinfo)
        Catch ex As Exception
            Errinfo.Clear()
            Errinfo.Append(ex.Message)
            Return -1
        End Try
    End Function

    Public Shared Function GET_PRODUCT_TESTINFO_NOBASE(ByVal ProductName As String, ByVal TestInfo As StringBuilder, ByVal Errinfo As StringBuilder) As Integer
        Return Fill(TestInfo, Errinfo, ";", "#", "select " & c_TestInfoFields & " from TestInfo where [ProductName]=? order by [TestID]", ProductName)
    End Function

    ''' <summary>
    ''' Every TestInfo column but Memo, in table order, of one test.
    ''' </summary>
    Public Shared Function GET_TESTINFO_BYID(ByVal TestID As String, ByVal TestInfo As StringBuilder, ByVal Errinfo As StringBuilder) As Integer
        Return Fill(TestInfo, Errinfo, ";", "#", "select [TestID],[ProductName],[TestDate],[Tester],[Voltage],[Frequency],[Capacitor],[OutletSize],[OutletArea],[Temperature],[Humidity],[BaroPressure],[Density],[Connection]," &
                    c_TestInfoFields.Substring(c_TestInfoFields.IndexOf("[Lw63_B]")) & " from TestInfo where [TestID]=?", TestID)
    End Function

    ''' <summary>
    ''' The measured points of one test, by rising air flow: every TestData column but TestID.
    ''' </summary>
    Public Shared Function GET_PRODUCT_TESTDATA(ByVal TestID As String, ByVal TestData As StringBuilder, ByVal Errinfo As StringBuilder) As Integer
        Return Fill(TestData, Errinfo, ";", "#", "select " & c_TestDataFields & " from TestData where [TestID]=? order by [AirFlow]", TestID)
    End Function

    ''' <summary>
    ''' Writes the photo (1), drawing (2) or wiring diagram (3) of a product as a PNG file under
    ''' temp and returns its path.
    ''' </summary>
    Public Shared Function GET_GRAPH(ByVal ProductName As String, ByVal GraphType As Integer, ByVal GraphPathName As StringBuilder, ByVal Errinfo As StringBuilder) As Integer
        GraphPathName.Clear()
        Errinfo.Clear()
        Dim src As String() = Nothing
        Select Case GraphType
            Case 1 : src = {"PhotoID", "FanPhotoLib", "PhotoData"}
            Case 2 : src = {"DrawingID", "FanDrawingLib", "DrawingData"}
            Case 3 : src = {"WiringID", "WiringLib", "WiringData"}
        End Select
        Try
            If src Is Nothing Then Throw New ArgumentException("Unknown graph type: " & GraphType)
            Dim rows As List(Of Object()) = Query("select l.[" & src(2) & "] from FanInfo f join " & src(1) & " l on l.[" & src(0) & "]=f.[" & src(0) & "] where f.[ProductName]=?", ProductName)
            If rows.Count = 0 OrElse TypeOf rows(0)(0) IsNot Byte() Then Throw New InvalidDataException("No graph for " & ProductName)
            Dim f As String = Path.Combine(TempFolder(), ProductName & "_" & GraphType & ".png")
            Using ms As New MemoryStream(CType(rows(0)(0), Byte())), img As Image = Image.FromStream(ms)
                img.Save(f, Imaging.ImageFormat.Png)
            End Using
            GraphPathName.Append(f)
            Return 0
        Catch ex As Exception
            Errinfo.Append(ex.Message)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Sizes fan grids for the 29 ';'-separated request items of the [Form_DLLTEST] strings
    ''' 1407-1447 through the FanGrid screen's own calculation, on a Form_FanGrid of its own that
    ''' is never shown (the main window's g_FanGrid is left alone): the items go into that form's
    ''' inputs and Form_FanGrid.CalcGrid sizes, sorts and filters. Each grid comes back as
    ''' {attributes ';'-separated[OP1 parameters '#'-separated]...[OPm ...]}, numbers in the
    ''' invariant culture. Returns the number of grids, 0 when none fits (the screen's message in
    ''' Errinfo), -1 with the message on a wrong request.
    ''' </summary>
    Public Shared Function CALC_FANGRID(ByVal RequestStr As String, ByVal ResultStr As StringBuilder, ByVal Errinfo As StringBuilder) As Integer
        ResultStr.Clear()
        Errinfo.Clear()
        Dim v() As String = Split(RequestStr, ";")
        If v.Length < 29 Then
            Errinfo.Append("The request needs 29 items separated by ';', " & v.Length & " given.")
            Return -1
        End If
        Try
            Using g As New Form_FanGrid
                ' Duty points with air volume, static pressure and hours all set fill the rows in turn.
                Dim row As Integer = 0
                For i As Integer = 0 To 4
                    If Val(v(3 * i)) <> 0 And Val(v(3 * i + 1)) <> 0 And Val(v(3 * i + 2)) <> 0 Then
                        For c As Integer = 1 To 3
                            g.DGV_DPSet(c, row).Value = v(3 * i + c - 1).Trim
                        Next
                        row += 1
                    End If
                Next
                g.TextBox_Redundant.Text = v(15).Trim
                ' The screen limits both directions or neither: a 0 for either means no limit.
                g.CheckBox_SpaceLimit.Checked = Val(v(16)) <> 0 And Val(v(17)) <> 0
                If g.CheckBox_SpaceLimit.Checked Then
                    g.TextBox_Width.Text = v(16).Trim
                    g.TextBox_Height.Text = v(17).Trim
                End If
                ' v(18), backflow loss: the screen's sizing has none; its redundant fans only add units.
                g.TextBox_Fixed.Text = v(19).Trim
                g.TextBox_MinCount.Text = v(20).Trim
                g.TextBox_MaxCount.Text = If(Val(v(21)) = 0, "", v(21).Trim)
                g.TextBox_FanName.Text = If(v(22).Trim = "0", "", v(22).Trim)
                g.CheckBox_SizeGroup.Checked = (Val(v(23)) = 1)
                g.TextBox_MinCD.Text = v(24).Trim
                g.TextBox_Altitude.Text = v(26).Trim
                g.TextBox_suctionT.Text = v(27).Trim
                If Val(v(25)) = 0 Then
                    g.RadioButton_Altitude.Checked = True
                Else
                    g.RadioButton_SpecificDensity.Checked = True
                    g.TextBox_AirDensity.Text = v(25).Trim
                End If
                ' v(28), the acoustic option: the screen keeps one fan's suction-side sound power at
                ' each point, and that is what comes back either way.
                Dim msg As String = ""
                Dim grids() As Form_FanGrid.GridOutput = Nothing
                Dim fans() As ProductBaseData = Nothing
                Dim n As Integer = g.CalcGrid(msg, grids, fans)
                If n <= 0 Then
                    Errinfo.Append(msg)
                    Return n
                End If
                Dim inv = Function(x As Object) Convert.ToString(x, CultureInfo.InvariantCulture)
                For i As Integer = 0 To n - 1
                    With grids(i)
                        ' Total space W;H, one fan's W;H;D, one fan's cell W;H, impeller, rows, columns.
                        ResultStr.Append("{" & String.Join(";", {fans(i).ProductInfo.ProductID, .FanName, .FanCount, .TotalPower, .Supply, .Frequency, .Speed, .PowerInput, .Current,
                            .TotalSpace.Replace("×", ";"), .FanSize.Replace("×", ";"), .LayOut.SizeW, .LayOut.SizeH, .ImpellerSize, .LayOut.FanRows.Length, .LayOut.FanRows(0)}.Select(inv)))
                        For Each p As Form_FanGrid.GridDPParas In .GridDPParas
                            ' Working voltage and frequency are those of the fan's test.
                            ResultStr.Append("[" & String.Join("#", {p.AirFlow, p.StPressure, p.Hours, p.TotalPressure, fans(i).TestInfoData(0).TestInfo.Voltage, fans(i).TestInfoData(0).TestInfo.Frequency,
                                p.PowerInput, p.Speed, p.Current, p.Eff_S, p.Eff_T, p.SFP, p.CtrlVoltage,
                                p.Octave_Lw_In.L_Octave.F63, p.Octave_Lw_In.L_Octave.F125, p.Octave_Lw_In.L_Octave.F250, p.Octave_Lw_In.L_Octave.F500,
                                p.Octave_Lw_In.L_Octave.F1000, p.Octave_Lw_In.L_Octave.F2000, p.Octave_Lw_In.L_Octave.F4000, p.Octave_Lw_In.L_Octave.F8000, p.Octave_Lw_In.LA}.Select(inv)) & "]")
                        Next
                        ResultStr.Append("}")
                    End With
                Next
                Return n
            End Using
        Catch ex As Exception
            Errinfo.Append(ex.Message)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' CmdType 0: query, rows joined by ';' and fields by '#', returns the row count.
    ''' 1: statements without result, returns 0. 2: statement whose one '?' takes the bytes of the
    ''' file named in Result, returns 0. 3: the first field of the first row whole, returns the row
    ''' count. 4: the BLOB of the first row written to temp under the name given in Result (a new
    ''' name when none is given), whose full path comes back in Result; returns 1, or 0 when there
    ''' is none.
    ''' </summary>
    Public Shared Function EXEC_CMD(ByVal CmdType As Integer, ByVal CmdLine As String, ByVal Result As StringBuilder, ByVal Errinfo As StringBuilder) As Integer
        Dim given As String = Result.ToString()
        Result.Clear()
        Errinfo.Clear()
        Try
            Select Case CmdType
                Case 0
                    Return Fill(Result, Errinfo, ";", "#", CmdLine)
                Case 1
                    Execute(CmdLine)
                    Return 0
                Case 2
                    Execute(CmdLine, File.ReadAllBytes(LocalPath(given)))
                    Return 0
                Case 3
                    Dim rows As List(Of Object()) = Query(CmdLine)
                    If rows.Count > 0 Then Result.Append(ToText(rows(0)(0)))
                    Return rows.Count
                Case 4
                    Dim rows As List(Of Object()) = Query(CmdLine)
                    If rows.Count = 0 OrElse TypeOf rows(0)(0) IsNot Byte() Then Return 0
                    Dim f As String = Path.Combine(TempFolder(), If(given = "", Guid.NewGuid().ToString("N"), given))
                    File.WriteAllBytes(f, CType(rows(0)(0), Byte()))
                    Result.Append(f)
                    Return 1
                Case Else
                    Errinfo.Append("Unknown command type: " & CmdType)
                    Return -1
            End Select
        Catch ex As Exception
            Errinfo.Append(ex.Message)
            Return -1
        End Try
    End Function

#Region "collection file helpers"

    Private Shared Function LocalPath(ByVal p As String) As String
        If Path.DirectorySeparatorChar = "/"c Then Return p.Replace("\"c, "/"c)
        Return p
    End Function

    Private Shared Function TempFolder() As String
        Dim d As String = Path.Combine(Application.StartupPath, "temp")
        Directory.CreateDirectory(d)
        Return d
    End Function

    Private Shared Function Connect() As SqliteConnection
        Dim cn As New SqliteConnection("Data Source=" & m_DBFile & ";Version=3;FailIfMissing=True")
        cn.Open()
        Return cn
    End Function

    Private Shared Function NewCommand(ByVal cn As SqliteConnection, ByVal sql As String, ByVal args() As Object) As SqliteCommand
        Dim cmd As SqliteCommand = cn.CreateCommand()
        cmd.CommandText = sql
        For Each a As Object In args
            cmd.Parameters.Add(New SqliteParameter With {.Value = a})
        Next
        Return cmd
    End Function

    Private Shared Function Query(ByVal sql As String, ParamArray args() As Object) As List(Of Object())
        Dim rows As New List(Of Object())
        Using cn As SqliteConnection = Connect(), cmd As SqliteCommand = NewCommand(cn, sql, args), rd As SqliteDataReader = cmd.ExecuteReader()
            Do While rd.Read()
                Dim r(rd.FieldCount - 1) As Object
                rd.GetValues(r)
                rows.Add(r)
            Loop
        End Using
        Return rows
    End Function

    Private Shared Sub Execute(ByVal sql As String, ParamArray args() As Object)
        Using cn As SqliteConnection = Connect(), cmd As SqliteCommand = NewCommand(cn, sql, args)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Private Shared Function ToText(ByVal v As Object) As String
        If v Is Nothing OrElse IsDBNull(v) Then Return ""
        If TypeOf v Is Byte() Then Return ""
        Return Convert.ToString(v, CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Runs a query into Result: rows joined by RowSep and fields by FieldSep; returns the row
    ''' count, or -1 with the message in ErrInfo.
    ''' </summary>
    Private Shared Function Fill(ByVal Result As StringBuilder, ByVal ErrInfo As StringBuilder, ByVal RowSep As String, ByVal FieldSep As String, ByVal sql As String, ParamArray args() As Object) As Integer
        Result.Clear()
        ErrInfo.Clear()
        Try
            Dim rows As List(Of Object()) = Query(sql, args)
            Result.Append(String.Join(RowSep, rows.Select(Function(r) String.Join(FieldSep, r.Select(AddressOf ToText)))))
            Return rows.Count
        Catch ex As Exception
            ErrInfo.Append(ex.Message)
            Return -1
        End Try
    End Function

    Private Shared Function DescColumn(ByVal Language As Integer) As String
        Return If(Language = 2, "[descript_EN]", "[descript_CH]")
    End Function

    Private Shared Function GetTypeList(ByVal Table As String, ByVal rslt As StringBuilder, ByVal Errinfo As StringBuilder, ByVal Language As Integer) As Integer
        Return Fill(rslt, Errinfo, ";", ":", "select [TypeID]," & DescColumn(Language) & " from " & Table & " order by [TypeID]")
    End Function

    ''' <summary>
    ''' The product whose tests stand for ProductName: itself, or along FanExtInfo.BaseType the
    ''' first one that has tests.
    ''' </summary>
    Private Shared Function TestProductName(ByVal ProductName As String) As String
        Dim seen As New HashSet(Of String)
        Dim name As String = ProductName
        Do While seen.Add(name)
            If Query("select 1 from TestInfo where [ProductName]=? limit 1", name).Count > 0 Then Return name
            Dim b As List(Of Object()) = Query("select [BaseType] from FanExtInfo where [ProductName]=?", name)
            If b.Count = 0 OrElse ToText(b(0)(0)) = "" Then Exit Do
            name = ToText(b(0)(0))
        Loop
        Return ProductName
    End Function

    ' Search keys compared with a FanInfo column: key -> SQL condition on the value '?'.
    Private Shared ReadOnly m_SearchKeys As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {
        {"ProductName", "[ProductName] like '%' || ? || '%'"}, {"ProductID", "rowid=?"},
        {"MotorType", "[MotorType]=?"}, {"ProductType", "[ProductType]=?"}, {"Application", "[Application]=?"},
        {"MinSize", "[Size]>=?"}, {"MaxSize", "[Size]<=?"}, {"Phase", "[Phase]=?"}, {"Pole", "[Pole]=?"},
        {"Voltage", "[Voltage]=?"}, {"Frequency", "[Frequency]=?"}, {"MaxSpeed", "[Speed]<=?"}, {"MaxNoise", "[Noise]<=?"},
        {"AmbTempMin", "[AmbTempMin]<=?"}, {"AmbTempMax", "[AmbTempMax]>=?"}, {"MaxWeight", "[Weight]<=?"},
        {"Insulation", "[Insulation]=?"}, {"IPClass", "[ProtectionLevel]=?"}, {"ErP", "cast([ErP] as integer)>=?"},
        {"Rotation", "[Rotation]=?"}, {"Inlet", "[Inlet]=?"}, {"SquarePlate", "[SquarePlate]=?"}, {"RoundNozzle", "[RoundNozzle]=?"},
        {"Controler", "[Controler]=?"}, {"IsChecked", "[ProductName] in (select [ProductName] from FanExtInfo where [IsChecked]=?)"}}

    Private Shared Function SearchNames(ByVal RequestStr As String, ByVal MaxCount As Integer) As List(Of String)
        Dim conds As New List(Of String)
        Dim args As New List(Of Object)
        Dim duty As New Dictionary(Of String, Double)(StringComparer.OrdinalIgnoreCase)
        For Each item As String In RequestStr.Split("#"c)
            If item.Trim() = "" Then Continue For
            Dim p As Integer = item.IndexOf("="c)
            If p < 0 Then Throw New ArgumentException("Incorrect criterion: " & item)
            Dim key As String = item.Substring(0, p).Trim()
            Dim value As String = item.Substring(p + 1).Trim()
            If value = "" Then Continue For
            Select Case key.ToLowerInvariant()
                Case "airflow", "stpressure", "totalpressure", "toleranceup", "tolerancedown"
                    duty(key) = Double.Parse(value, CultureInfo.InvariantCulture)
                Case Else
                    If Not m_SearchKeys.ContainsKey(key) Then Throw New ArgumentException("Unknown attribute: " & key)
                    conds.Add(m_SearchKeys(key))
                    args.Add(value)
            End Select
        Next
        Dim sql As String = "select [ProductName] from FanInfo" & If(conds.Count > 0, " where " & String.Join(" and ", conds), "") & " order by [ProductType],[Size],[ProductName]"
        Dim names As New List(Of String)
        For Each r As Object() In Query(sql, args.ToArray())
            If names.Count >= MaxCount Then Exit For
            Dim n As String = ToText(r(0))
            If Not duty.ContainsKey("AirFlow") OrElse MeetsDutyPoint(n, duty) Then names.Add(n)
        Next
        Return names
    End Function

    Private Shared Function MeetsDutyPoint(ByVal ProductName As String, ByVal duty As Dictionary(Of String, Double)) As Boolean
        Dim q As Double = duty("AirFlow")
        Dim total As Boolean = duty.ContainsKey("TotalPressure")
        Dim pr As Double = If(total, duty("TotalPressure"), If(duty.ContainsKey("StPressure"), duty("StPressure"), 0))
        Dim up As Double = If(duty.ContainsKey("ToleranceUp"), duty("ToleranceUp"), 10) / 100
        Dim down As Double = If(duty.ContainsKey("ToleranceDown"), duty("ToleranceDown"), 10) / 100
        If q <= 0 Then Return True
        For Each t As Object() In Query("select [TestID] from TestInfo where [ProductName]=?", TestProductName(ProductName))
            Dim pts As List(Of Object()) = Query("select [AirFlow]," & If(total, "[TotalPressure]", "[StaticPressure]") & " from TestData where [TestID]=? order by [AirFlow]", t(0))
            If pts.Count < 2 Then Continue For
            Dim x() As Double = pts.Select(Function(r) Convert.ToDouble(r(0))).ToArray()
            Dim y() As Double = pts.Select(Function(r) Convert.ToDouble(r(1))).ToArray()
            Dim ix, iy As Double
            If Class_Function.GetIntersection(q, pr, x, y, ix, iy) >= 1 AndAlso
                ix >= q * (1 - down) AndAlso ix <= q * (1 + up) AndAlso iy >= pr * (1 - down) AndAlso iy <= pr * (1 + up) Then Return True
        Next
        Return False
    End Function

#End Region

End Class
