' Reads one fan product by name and turns the delimited replies into structures.
' GetProductBaseInfoByName asks GET_PRODUCT_INFO for a fixed list of bracketed fields, splits the
' reply on ';' and then '#', and copies values by position into a ProductBaseInfo, then reads the
' memo with a separate EXEC_CMD query. GetProductInfoByName repeats that parse into the BaseInfo
' of a ProductExtendInfo and then adds phase count, connection and cable-exit data, graphics from
' GetGraphByID and display names from Class_Function.TypeID2Name. GetProductTestInfoByName reads
' each ';'-separated test record of the product into one array element. Each method logs its own
' name first and reports its status through the ByRef ResultInfo.
Imports System.Text

Partial Public Class Class_MZProduct

  ''' <summary>
  ''' Returns the count that GET_PRODUCT_INFO reports, or 0 if parsing throws. A positive count
  ''' means ResultProduct was filled from the first record. Otherwise ResultProduct is set to
  ''' Nothing and ResultInfo holds the error text.
  ''' </summary>
  Public Function GetProductBaseInfoByName(ByVal ProductName As String, ByRef ResultProduct As ProductBaseInfo, ByRef ResultInfo As String) As Integer
    '------------------2016-06-20 追加------------------------------

    Dim i As Integer
    Dim n As Integer
    ' Reflection supplies the method name, so the log entry stays correct if the method is
    ' renamed.
    Class_Function.WriteLog(System.Reflection.MethodBase.GetCurrentMethod().Name)

    Dim strMsg As String '存放错误信息
    Dim Answer As StringBuilder
    Dim MemoText As StringBuilder
    Dim ProgInfo As StringBuilder
    Dim ErrMsg As StringBuilder
    Dim SQLstring As String
    Dim SearchFields As String
    Dim ByRefStrArray() As String
    '返回值判断
    Dim Ret As Integer


    Answer = New StringBuilder(10000)
    MemoText = New StringBuilder(4000)
    ErrMsg = New StringBuilder(4000)
    ProgInfo = New StringBuilder(4000)
    SQLstring = ""
    strMsg = ""
    ' ResultInfo is only overwritten on a failure path, so it still reads "OK" after a full
    ' success.
    ResultInfo = "OK"

    ' The parse below reads by position in this order: ProductName is index 0, Size is 3, IPClass
    ' is 18, WheelMaterial is 35, WiringID_EN is 50 and ProductID is 55, for 56 fields. A new
    ' field must be added at the same position here and in the assignments, or every later field
    ' shifts by one.
    SearchFields = "[ProductName][MotorType][ProductType][Size][Phase][Pole][Voltage][Frequency][Power][Current][AirFlow][Speed]" _
    & "[Capacitor][Noise][AmbTempMin][AmbTempMax][Weight][Insulation][IPClass][OpMode][ErP][WheelType][BladeType]" _
    & "[InletType][BladesCount][MaskType][SquarePlate][RoundNozzle][Rotation][Volute][AirCollector][Chassis][Bracket]" _
    & "[Panel][Controler][WheelMaterial][Price][PhotoID][WiringID][DrawingID][SchematicID][NamePlateID][FanHeight][FanWidth][FanDeepth]" _
    & "[MotorStruct][MotorName][CreateDate][LastModified][ChangeLog][WiringID_EN][ImpellerDiameter][KValue][SFPClass][Application][ProductID]"
    Try
      '查询be 返回风机的基本和拓展信息
      Ret = GET_PRODUCT_INFO(ProductName, SearchFields, Answer, ErrMsg)

      n = Ret
      ' Zero or a negative result means there is no usable record, and ErrMsg then carries the
      ' reason.
      If Ret > 0 Then
        ' Only the first ';' record is parsed. Any further records in the reply are ignored.
        ByRefStrArray = Split(Answer.ToString, ";")
        ' i is the field cursor and also appears in the exception message box, so a failed parse
        ' reports the index where it stopped.
        i = 0
        Dim tmpstr() As String
        tmpstr = Split(ByRefStrArray(0), "#")
        ResultProduct.ProductName = tmpstr(0)

        i = i + 1
        ResultProduct.Motortype = tmpstr(i)

        i = i + 1
        ' Val reads the leading number and gives 0 for empty or non-numeric text. For example,
        ' Val("12abc") is 12 and Val("") is 0, so bad numeric fields become 0 instead of throwing.
        ResultProduct.ProductType = Val(tmpstr(i))
        i = i + 1
        ResultProduct.ProductSize = Val(tmpstr(i))
        i = i + 1
        ResultProduct.Phase = Val(tmpstr(i))
        i = i + 1
        ResultProduct.Pole = Val(tmpstr(i))
        i = i + 1
        ' Voltage, Frequency, Power, Current, AirFlow, Speed and Noise are copied as raw text with
        ' no numeric conversion.
        ResultProduct.Voltage = tmpstr(i)
        i = i + 1
        ResultProduct.Frequency = tmpstr(i)

        i = i + 1
        ResultProduct.Power = tmpstr(i)
        i = i + 1
        ResultProduct.Current = tmpstr(i)
        i = i + 1
        ResultProduct.AirFlow = tmpstr(i)
        i = i + 1
        ResultProduct.Speed = tmpstr(i)
        i = i + 1
        ResultProduct.Capacitor = Val(tmpstr(i))

        i = i + 1
        ResultProduct.Noise = tmpstr(i)
        i = i + 1
        ResultProduct.AmbTempMin = Val(tmpstr(i))
        i = i + 1
        ResultProduct.AmbTempMax = Val(tmpstr(i))
        i = i + 1
        ResultProduct.Weight = Val(tmpstr(i))
        i = i + 1
        ResultProduct.Insulation = tmpstr(i)
        i = i + 1
        ResultProduct.ProtectionLevel = tmpstr(i)
        i = i + 1
        ResultProduct.OperationMode = tmpstr(i)
        i = i + 1
        ResultProduct.ErP = tmpstr(i)

        i = i + 1
        ResultProduct.Wheeltype = Val(tmpstr(i))
        i = i + 1
        ResultProduct.BladeType = Val(tmpstr(i))
        i = i + 1
        ResultProduct.InletType = Val(tmpstr(i))
        i = i + 1
        ResultProduct.BladesCount = Val(tmpstr(i))
        i = i + 1
        ResultProduct.MaskType = Val(tmpstr(i))
        'Optimize 2016-06-20
        i = i + 1
        ResultProduct.SquarePlate = Val(tmpstr(i))
        i = i + 1
        ResultProduct.RoundNozzle = Val(tmpstr(i))
        i = i + 1
        ResultProduct.Rotation = Val(tmpstr(i))
        i = i + 1
        ResultProduct.Volute = Val(tmpstr(i))
        i = i + 1
        ResultProduct.AirCollector = Val(tmpstr(i))


        i = i + 1
        ResultProduct.Chassis = Val(tmpstr(i))
        i = i + 1
        ResultProduct.Bracket = Val(tmpstr(i))
        i = i + 1
        ResultProduct.Panel = Val(tmpstr(i))
        i = i + 1
        ResultProduct.Controler = Val(tmpstr(i))
        i = i + 1
        ResultProduct.ImpellerMaterial = Val(tmpstr(i))

        i = i + 1
        ResultProduct.Price = Val(tmpstr(i))

        i = i + 1
        ResultProduct.PhotoID = Val(tmpstr(i))
        i = i + 1
        ResultProduct.WiringID = Val(tmpstr(i))
        i = i + 1
        ResultProduct.DrawingID = Val(tmpstr(i))
        i = i + 1
        ResultProduct.SchematicID = Val(tmpstr(i))
        i = i + 1
        ResultProduct.NamePlateID = Val(tmpstr(i))

        i = i + 1
        ResultProduct.FanHeight = Val(tmpstr(i))
        i = i + 1
        ResultProduct.FanWidth = Val(tmpstr(i))
        i = i + 1
        ResultProduct.FanDeepth = Val(tmpstr(i))
        i = i + 1
        ResultProduct.MotorStruct = Val(tmpstr(i))
        i = i + 1
        ResultProduct.MotorName = tmpstr(i)
        i = i + 1
        ResultProduct.CreateDate = tmpstr(i)
        i = i + 1
        ResultProduct.LastModified = tmpstr(i)
        i = i + 1
        ResultProduct.ChangeLog = tmpstr(i)
        i = i + 1
        ResultProduct.WiringID_EN = tmpstr(i)
        'Optimize 2016-06-20
        i = i + 1
        ResultProduct.ImpellerDiameter = Val(tmpstr(i))
        i = i + 1
        ResultProduct.KValue = Val(tmpstr(i))
        i = i + 1
        ResultProduct.SFPClass = Val(tmpstr(i))
        i = i + 1
        ResultProduct.Application = Val(tmpstr(i))
        i = i + 1
        ResultProduct.ProductID = Val(tmpstr(i))

        ' The memo comes from a second query through EXEC_CMD with command 3. Single quotes in the
        ' name are doubled, so A'B is sent as 'A''B' and stays inside the literal.
        Ret = EXEC_CMD(3, "select [memo] from FanInfo where [ProductName]='" & Replace(ProductName, "'", "''") & "'", MemoText, ErrMsg)
        If Ret >= 0 Then '有可能成功返回空值，所以返回值0也是正常的
          ResultProduct.Memo = MemoText.ToString
        Else
          ' The return value stays the positive count here while ResultInfo now holds the memo
          ' error, so callers must check both to see this case.
          ResultInfo = ErrMsg.ToString
          ResultProduct.Memo = ""
        End If
      Else
        ' ErrMsg is filled by GET_PRODUCT_INFO when it reports no record.
        ResultInfo = ErrMsg.ToString
        ResultProduct = Nothing
      End If
    Catch ex As Exception
      ' A short record throws an index error that is caught here. ResultProduct is then cleared,
      ' ResultInfo holds the error and 0 is returned.
      MsgBox(ex.Message + "--" & i)
      ResultInfo = ex.Message
      ResultProduct = Nothing
      n = 0
    End Try

    ' n keeps GET_PRODUCT_INFO's count because Ret is reused for the memo query. The catch path
    ' sets it to 0.
    Return n

  End Function

  ''' <summary>
  ''' This fills the same base fields as GetProductBaseInfoByName and then adds the phase count,
  ''' cabling, pictures and type names. It returns GET_PRODUCT_INFO's count, or 0 when an exception
  ''' is raised while parsing or during the later lookups.
  ''' </summary>
  Public Function GetProductInfoByName(ByVal ProductName As String, ByRef ResultProduct As ProductExtendInfo, ByRef ResultInfo As String) As Integer
    '------------------2016-06-20 追加------------------------------

    Dim i As Integer
    Dim n As Integer
    ' The opening of this method, through the memo read, mirrors GetProductBaseInfoByName but
    ' writes into ResultProduct.BaseInfo.
    Class_Function.WriteLog(System.Reflection.MethodBase.GetCurrentMethod().Name)

    Dim strMsg As String '存放错误信息
    Dim Answer As StringBuilder
    Dim MemoText As StringBuilder
    Dim ProgInfo As StringBuilder
    Dim ErrMsg As StringBuilder
    Dim SQLstring As String
    Dim SearchFields As String
    Dim ByRefStrArray() As String
    '返回值判断
    Dim Ret As Integer


    Answer = New StringBuilder(10000)
    MemoText = New StringBuilder(4000)
    ErrMsg = New StringBuilder(4000)
    ProgInfo = New StringBuilder(4000)
    SQLstring = ""
    strMsg = ""
    ResultInfo = "OK"

    ' This list must stay in the same order as the positional assignments that follow, exactly as
    ' in GetProductBaseInfoByName.
    SearchFields = "[ProductName][MotorType][ProductType][Size][Phase][Pole][Voltage][Frequency][Power][Current][AirFlow][Speed]" _
    & "[Capacitor][Noise][AmbTempMin][AmbTempMax][Weight][Insulation][IPClass][OpMode][ErP][WheelType][BladeType]" _
    & "[InletType][BladesCount][MaskType][SquarePlate][RoundNozzle][Rotation][Volute][AirCollector][Chassis][Bracket]" _
    & "[Panel][Controler][WheelMaterial][Price][PhotoID][WiringID][DrawingID][SchematicID][NamePlateID][FanHeight][FanWidth][FanDeepth]" _
    & "[MotorStruct][MotorName][CreateDate][LastModified][ChangeLog][WiringID_EN][ImpellerDiameter][KValue][SFPClass][Application][ProductID]"
    Try
      '查询be 返回风机的基本和拓展信息
      Ret = GET_PRODUCT_INFO(ProductName, SearchFields, Answer, ErrMsg)

      n = Ret
      If Ret > 0 Then
        ByRefStrArray = Split(Answer.ToString, ";")
        i = 0
        Dim tmpstr() As String
        tmpstr = Split(ByRefStrArray(0), "#")
        ' The index mapping is identical to GetProductBaseInfoByName, so a change to one parse
        ' must be copied to the other.
        ResultProduct.BaseInfo.ProductName = tmpstr(0)

        i = i + 1
        ResultProduct.BaseInfo.Motortype = tmpstr(i)

        i = i + 1
        ResultProduct.BaseInfo.ProductType = Val(tmpstr(i))
        i = i + 1
        ResultProduct.BaseInfo.ProductSize = Val(tmpstr(i))
        i = i + 1
        ResultProduct.BaseInfo.Phase = Val(tmpstr(i))
        i = i + 1
        ResultProduct.BaseInfo.Pole = Val(tmpstr(i))
        i = i + 1
        ResultProduct.BaseInfo.Voltage = tmpstr(i)
        i = i + 1
        ResultProduct.BaseInfo.Frequency = tmpstr(i)

        i = i + 1
        ResultProduct.BaseInfo.Power = tmpstr(i)
        i = i + 1
        ResultProduct.BaseInfo.Current = tmpstr(i)
        i = i + 1
        ResultProduct.BaseInfo.AirFlow = tmpstr(i)
        i = i + 1
        ResultProduct.BaseInfo.Speed = tmpstr(i)
        i = i + 1
        ResultProduct.BaseInfo.Capacitor = Val(tmpstr(i))

        i = i + 1
        ResultProduct.BaseInfo.Noise = tmpstr(i)
        i = i + 1
        ResultProduct.BaseInfo.AmbTempMin = Val(tmpstr(i))
        i = i + 1
        ResultProduct.BaseInfo.AmbTempMax = Val(tmpstr(i))
        i = i + 1
        ResultProduct.BaseInfo.Weight = Val(tmpstr(i))
        i = i + 1
        ResultProduct.BaseInfo.Insulation = tmpstr(i)
        i = i + 1
        ResultProduct.BaseInfo.ProtectionLevel = tmpstr(i)
        i = i + 1
        ResultProduct.BaseInfo.OperationMode = tmpstr(i)
        i = i + 1
        ResultProduct.BaseInfo.ErP = tmpstr(i)

        i = i + 1
        ResultProduct.BaseInfo.Wheeltype = Val(tmpstr(i))
        i = i + 1
        ResultProduct.BaseInfo.BladeType = Val(tmpstr(i))
        i = i + 1
        ResultProduct.BaseInfo.InletType = Val(tmpstr(i))
        i = i + 1
        ResultProduct.BaseInfo.BladesCount = Val(tmpstr(i))
        i = i + 1
        ResultProduct.BaseInfo.MaskType = Val(tmpstr(i))
        'Optimize 2016-06-20
        i = i + 1
        ResultProduct.BaseInfo.SquarePlate = Val(tmpstr(i))
        i = i + 1
        ResultProduct.BaseInfo.RoundNozzle = Val(tmpstr(i))
        i = i + 1
        ResultProduct.BaseInfo.Rotation = Val(tmpstr(i))
        i = i + 1
        ResultProduct.BaseInfo.Volute = Val(tmpstr(i))
        i = i + 1
        ResultProduct.BaseInfo.AirCollector = Val(tmpstr(i))


        i = i + 1
        ResultProduct.BaseInfo.Chassis = Val(tmpstr(i))
        i = i + 1
        ResultProduct.BaseInfo.Bracket = Val(tmpstr(i))
        i = i + 1
        ResultProduct.BaseInfo.Panel = Val(tmpstr(i))
        i = i + 1
        ResultProduct.BaseInfo.Controler = Val(tmpstr(i))
        i = i + 1
        ResultProduct.BaseInfo.ImpellerMaterial = Val(tmpstr(i))

        i = i + 1
        ResultProduct.BaseInfo.Price = Val(tmpstr(i))

        i = i + 1
        ResultProduct.BaseInfo.PhotoID = Val(tmpstr(i))
        i = i + 1
        ResultProduct.BaseInfo.WiringID = Val(tmpstr(i))
        i = i + 1
        ResultProduct.BaseInfo.DrawingID = Val(tmpstr(i))
        i = i + 1
        ResultProduct.BaseInfo.SchematicID = Val(tmpstr(i))
        i = i + 1
        ResultProduct.BaseInfo.NamePlateID = Val(tmpstr(i))

        i = i + 1
        ResultProduct.BaseInfo.FanHeight = Val(tmpstr(i))
        i = i + 1
        ResultProduct.BaseInfo.FanWidth = Val(tmpstr(i))
        i = i + 1
        ResultProduct.BaseInfo.FanDeepth = Val(tmpstr(i))
        i = i + 1
        ResultProduct.BaseInfo.MotorStruct = Val(tmpstr(i))
        i = i + 1
        ResultProduct.BaseInfo.MotorName = tmpstr(i)
        i = i + 1
        ResultProduct.BaseInfo.CreateDate = tmpstr(i)
        i = i + 1
        ResultProduct.BaseInfo.LastModified = tmpstr(i)
        i = i + 1
        ResultProduct.BaseInfo.ChangeLog = tmpstr(i)
        i = i + 1
        ResultProduct.BaseInfo.WiringID_EN = tmpstr(i)
        'Optimize 2016-06-20
        i = i + 1
        ResultProduct.BaseInfo.ImpellerDiameter = Val(tmpstr(i))
        i = i + 1
        ResultProduct.BaseInfo.KValue = Val(tmpstr(i))
        i = i + 1
        ResultProduct.BaseInfo.SFPClass = Val(tmpstr(i))
        i = i + 1
        ResultProduct.BaseInfo.Application = Val(tmpstr(i))
        i = i + 1
        ResultProduct.BaseInfo.ProductID = Val(tmpstr(i))

        Ret = EXEC_CMD(3, "select [memo] from FanInfo where [ProductName]='" & Replace(ProductName, "'", "''") & "'", MemoText, ErrMsg)
        If Ret >= 0 Then '有可能成功返回空值，所以返回值0也是正常的
          ResultProduct.BaseInfo.Memo = MemoText.ToString
        Else
          ResultInfo = ErrMsg.ToString
          ResultProduct.BaseInfo.Memo = ""
        End If
      Else
        ResultInfo = ErrMsg.ToString
        ResultProduct = Nothing
        ' The jump skips every later lookup, since those read fields of the ResultProduct that was
        ' just cleared.
        GoTo CONT
      End If

      '取出其他信息
      EXEC_CMD(GetData, "select [Phase] from PowerSupplyType where [TypeID]='" & ResultProduct.BaseInfo.Phase & "'", Answer, ErrMsg)
      ' The PowerSupplyType row is found by using BaseInfo.Phase as its TypeID. The first ';'
      ' element of the reply becomes PhaseCount, which the AC default below compares with 3.
      ByRefStrArray = Split(Answer.ToString, ";")
      ResultProduct.PhaseCount = ByRefStrArray(0)


      ''查询接线方式  出线方式  是否匹配 
      '********************************************** v4.1
      SearchFields = "select [Connection],[CableExit],[IsChecked],[BaseType] from FanExtInfo where [ProductName]='" & Replace(ProductName, "'", "''") & "'"
      ' Ret now holds the FanExtInfo result only. n, the value returned, is not touched.
      Ret = EXEC_CMD(GetData, SearchFields, Answer, ErrMsg)

      '********************************************** v4.1

      If Ret > 0 Then
        ' The row must have at least four '#' columns in the order Connection, CableExit,
        ' IsChecked, BaseType. Fewer columns raise an index error, and the method then returns 0.
        ByRefStrArray = Split(Answer.ToString, "#")
        ResultProduct.Connection = ByRefStrArray(0)
        ResultProduct.CableExit = Val(ByRefStrArray(1))
        ResultProduct.IsChecked = Val(ByRefStrArray(2))
        ResultProduct.BaseType = ByRefStrArray(3)
      Else
        '首先处理可以从FanInfo可以读到的
        '如果通过查找FanExtInfo表 没有查到 则补充查询一个表部分没有的 根据当前Motortype 查找默认值
        If ResultProduct.BaseInfo.Motortype = "AC" Then '如果是AC电机则 默认返回Connection为Y 或者N/A 出线口默认为1
          ' With no FanExtInfo row, an AC motor gets CableExit 1, and Connection is "Y" only when
          ' PhaseCount is 3. For example, AC with PhaseCount 1 gives "N/A" and 1. Any other
          ' Motortype gets "N/A" and 0. BaseType is not set on this branch.
          ResultProduct.CableExit = 1 '交流电机是单线
          If ResultProduct.PhaseCount = 3 Then '交流电机根据相数情况返回N/A 和 Y
            ResultProduct.Connection = "Y"
          Else
            ResultProduct.Connection = "N/A"
          End If
        Else '如果是EC电机 如果主表没有的话 默认返回Connection N/A  出线口默认0
          ResultProduct.Connection = "N/A"
          ResultProduct.CableExit = 0
        End If
        ' IsChecked is forced to False whenever the defaults are used, for both motor types.
        ResultProduct.IsChecked = False
      End If

      '-------------------------老EC匿名图片库取值-----************
      If ResultProduct.BaseInfo.WiringID_EN = 0 Then
        ' A WiringID_EN of 0 falls back to WiringID. With WiringID 17 and WiringID_EN 0, for
        ' example, Wiring and Wiring_EN both load graphic 17.
        ResultProduct.BaseInfo.WiringID_EN = ResultProduct.BaseInfo.WiringID
      End If

      ' The first argument selects the kind of graphic. Photo and Drawing pass enum members, and
      ' the others pass bare codes. Wiring and Wiring_EN share code 2 and differ only by ID.
      ResultProduct.Photo = GetGraphByID(EnumGraphType.Photo, ResultProduct.BaseInfo.PhotoID)
      ResultProduct.Wiring = GetGraphByID(2, ResultProduct.BaseInfo.WiringID)
      ResultProduct.Wiring_EN = GetGraphByID(2, ResultProduct.BaseInfo.WiringID_EN)
      ResultProduct.Drawing = GetGraphByID(EnumGraphType.Drawing, ResultProduct.BaseInfo.DrawingID)
      ResultProduct.Schematic = GetGraphByID(4, ResultProduct.BaseInfo.SchematicID)
      '特殊处理 NamePlateID
      If (ResultProduct.BaseInfo.Motortype = "EC" Or ResultProduct.BaseInfo.Motortype = "DC") And ResultProduct.BaseInfo.NamePlateID = 0 Then
        SearchFields = "select [NamePlateID] from ECPackSpec where [ProductName]='" & Replace(ResultProduct.BaseInfo.ProductName, "'", "''") & "'"
        If EXEC_CMD(GetData, SearchFields, Answer, ErrMsg) > 0 Then
          ' If the ECPackSpec query finds nothing, NamePlateID stays 0.
          ResultProduct.BaseInfo.NamePlateID = Answer.ToString()
        End If
      End If
      ResultProduct.NamePlate = GetGraphByID(5, ResultProduct.BaseInfo.NamePlateID)

      ' Each stored type ID is turned into a display name from its own category. The third
      ' argument is always empty here.
      ResultProduct.ProductTypeName = Class_Function.TypeID2Name(ResultProduct.BaseInfo.ProductType, "ProductType", "")
      ResultProduct.PhaseName = Class_Function.TypeID2Name(ResultProduct.BaseInfo.Phase, "SupplyType", "")
      ResultProduct.WheelTypeName = Class_Function.TypeID2Name(ResultProduct.BaseInfo.Wheeltype, "WheelType", "")
      ResultProduct.BladeTypeName = Class_Function.TypeID2Name(ResultProduct.BaseInfo.BladeType, "BladeType", "")
      ResultProduct.InletTypeName = Class_Function.TypeID2Name(ResultProduct.BaseInfo.InletType, "InletType", "")
      ResultProduct.MaskTypeName = Class_Function.TypeID2Name(ResultProduct.BaseInfo.MaskType, "MaskType", "")
      ResultProduct.ImpellerMaterialName = Class_Function.TypeID2Name(ResultProduct.BaseInfo.ImpellerMaterial, "ImpellerMaterial", "")
' The success path and the jump for a missing record both land here, then leave the Try block
' normally.
CONT:
    Catch ex As Exception
      MsgBox(ex.Message + "--" & i)
      ResultInfo = ex.Message
      ResultProduct = Nothing
      n = 0
    End Try

    ' This returns GET_PRODUCT_INFO's count, or 0 from the catch. The later reuses of Ret do not
    ' change it.
    Return n

  End Function

  '''获得风机的测试数据 
  Public Function GetProductTestInfoByName(ByVal ProductName As String, ByRef TestInfo() As TestInfo, ByRef ResultInfo As String) As Integer

    ' Unlike the two readers above, this method has no Try block. A parse error here propagates to
    ' the caller instead of returning 0.
    Class_Function.WriteLog(System.Reflection.MethodBase.GetCurrentMethod().Name)

    Dim Answer As StringBuilder
    Dim ErrMsg As StringBuilder
    Dim TestDataArray() As String
    Dim SingleTestDataArray() As String
    Dim Ret As Integer
    Dim TestFieldList As StringBuilder
    Dim i As Integer

    Answer = New StringBuilder(10000)
    TestFieldList = New StringBuilder(4000)
    ErrMsg = New StringBuilder(4000)
    ' GET_PRODUCT_TESTINFO fills Answer with one ';'-separated record per test.
    Ret = GET_PRODUCT_TESTINFO(ProductName, Answer, ErrMsg)
    If Ret > 0 Then
      TestDataArray = Split(Answer.ToString, ";")

      ' The array is sized from the upper bound. Three records give an upper bound of 2, so ReDim
      ' TestInfo(2) creates three elements, one per record.
      ReDim TestInfo(TestDataArray.GetUpperBound(0))
      '对于该风机名称的所有测试ID
      For i = 0 To TestDataArray.GetUpperBound(0)
        '日期#测试员#测试电压#
        '频率#电容#排风直径#排风面积#温度#湿度#大气压#
        '空气密度#LW 63Hz... 8... LWA#LP 63Hz ... 8...LPA
        SingleTestDataArray = Split(TestDataArray(i), "#")
        TestInfo(i).ProductName = ProductName
        ' Field 0 holds the TestID. Date through density follow at indices 1 to 11, so the layout
        ' in the comment above starts at index 1.
        TestInfo(i).TestID = SingleTestDataArray(0)
        TestInfo(i).TestDate = SingleTestDataArray(1)
        TestInfo(i).Tester = SingleTestDataArray(2)
        TestInfo(i).Voltage = SingleTestDataArray(3)
        TestInfo(i).Frequency = SingleTestDataArray(4)
        TestInfo(i).Capacitor = Val(SingleTestDataArray(5))
        TestInfo(i).OutletSize = Val(SingleTestDataArray(6))
        TestInfo(i).OutletArea = Val(SingleTestDataArray(7))
        TestInfo(i).Temperature = SingleTestDataArray(8)
        TestInfo(i).Humidity = SingleTestDataArray(9)
        TestInfo(i).BaroPressure = Val(SingleTestDataArray(10))
        TestInfo(i).Density = Val(SingleTestDataArray(11))

        ' Indices 12 to 20 hold the eight Lw octave bands, F63 through F8000, followed by LA.
        ' Indices 21 to 29 hold the same layout for Lp, so each record needs at least 30 '#'
        ' fields.
        TestInfo(i).Lw_B.L_Octave.F63 = Val(SingleTestDataArray(12))
        TestInfo(i).Lw_B.L_Octave.F125 = Val(SingleTestDataArray(13))
        TestInfo(i).Lw_B.L_Octave.F250 = Val(SingleTestDataArray(14))
        TestInfo(i).Lw_B.L_Octave.F500 = Val(SingleTestDataArray(15))
        TestInfo(i).Lw_B.L_Octave.F1000 = Val(SingleTestDataArray(16))
        TestInfo(i).Lw_B.L_Octave.F2000 = Val(SingleTestDataArray(17))
        TestInfo(i).Lw_B.L_Octave.F4000 = Val(SingleTestDataArray(18))
        TestInfo(i).Lw_B.L_Octave.F8000 = Val(SingleTestDataArray(19))
        TestInfo(i).Lw_B.LA = Val(SingleTestDataArray(20))

        TestInfo(i).Lp_B.L_Octave.F63 = Val(SingleTestDataArray(21))
        TestInfo(i).Lp_B.L_Octave.F125 = Val(SingleTestDataArray(22))
        TestInfo(i).Lp_B.L_Octave.F250 = Val(SingleTestDataArray(23))
        TestInfo(i).Lp_B.L_Octave.F500 = Val(SingleTestDataArray(24))
        TestInfo(i).Lp_B.L_Octave.F1000 = Val(SingleTestDataArray(25))
        TestInfo(i).Lp_B.L_Octave.F2000 = Val(SingleTestDataArray(26))
        TestInfo(i).Lp_B.L_Octave.F4000 = Val(SingleTestDataArray(27))
        TestInfo(i).Lp_B.L_Octave.F8000 = Val(SingleTestDataArray(28))
        TestInfo(i).Lp_B.LA = Val(SingleTestDataArray(29))

        ' Each test's memo is read by TestID, with quotes doubled as in the product memo query.
        ' Here only a positive result counts as found, and zero or a negative result leaves Memo
        ' empty. TestFieldList is reused on every pass.
        If EXEC_CMD(3, "select [memo] from TestInfo where [TestID]='" & Replace(TestInfo(i).TestID, "'", "''") & "'", TestFieldList, ErrMsg) > 0 Then
          TestInfo(i).Memo = TestFieldList.ToString
        Else
          TestInfo(i).Memo = ""
        End If
      Next
      ' "OK" is set only after every record has been parsed.
      ResultInfo = "OK"
    Else
      ' On this path the TestInfo array is not resized or changed.
      ResultInfo = ErrMsg.ToString
    End If

    ' The raw count from GET_PRODUCT_TESTINFO is returned, which can be 0 or negative when
    ' ResultInfo holds the error.
    Return Ret

  End Function
End Class
