' Moves data between the product-edit form's controls and in-memory records. One routine fills the
' bound-test-data list from the m_TestInfoData array. The other copies every editor field into a
' product record. LoadTestData is keyed by a test ID string and rebuilds the list from scratch on
' each call, so repeated calls never accumulate rows. GetProductInfoFromUI writes into the
' caller's record through ByRef and expects combo box items shaped as code:name, keeping the code
' and, for some fields, the name; numeric fields go through either Val, which tolerates bad text,
' or CInt, which throws on it.
Partial Public Class Dialog_ProductEdit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Load test data from specific test data id
    ''' </summary>
    ''' <param name="TestID">id of test data</param>
    Private Sub LoadTestData(ByVal TestID As String)

        Dim TmpListViewItem As ListViewItem
        ' Clearing first drops rows from a previously bound test, so the list only ever shows the
        ' test matched by this call.
        ListView_TestData.Items.Clear()

        '-- Change title of "Bind test data"
        Label_TestData.Text = LangConv("Dialog_ProductEdit", "0571", "") & "(ID=" & TestID & ")"
        ' The label is updated before the search, so the requested ID is shown even when no test
        ' matches and the list stays empty.
        Label_TestData.ForeColor = Color.HotPink

        '-- If we found the bind TestData
        For i1 As Integer = 0 To m_TestInfoData.Length - 1
            ' Only the first entry whose TestID equals the given ID is used, because Exit For
            ' below skips any later duplicates. An empty m_TestInfoData array makes this loop run
            ' zero times.
            If m_TestInfoData(i1).TestInfo.TestID = TestID Then
                '-- Load relative test data
                '-- Load test data
                For i As Integer = 0 To m_TestInfoData(i1).TestData.Length - 1
                    ' Each test record becomes one row of 31 columns: the ID as item text, then 11
                    ' operating values, 9 inlet levels, 9 outlet levels and AuxFan last. The
                    ' ListView's column headers must follow this order.
                    TmpListViewItem = ListView_TestData.Items.Add(m_TestInfoData(i1).TestData(i).TestDataID)
                    TmpListViewItem.SubItems.Add(m_TestInfoData(i1).TestData(i).Voltage)
                    TmpListViewItem.SubItems.Add(m_TestInfoData(i1).TestData(i).Frequency)
                    TmpListViewItem.SubItems.Add(m_TestInfoData(i1).TestData(i).Current)
                    TmpListViewItem.SubItems.Add(m_TestInfoData(i1).TestData(i).Power)
                    TmpListViewItem.SubItems.Add(m_TestInfoData(i1).TestData(i).Speed)
                    TmpListViewItem.SubItems.Add(m_TestInfoData(i1).TestData(i).AirFlow)
                    TmpListViewItem.SubItems.Add(m_TestInfoData(i1).TestData(i).StPressure)
                    TmpListViewItem.SubItems.Add(m_TestInfoData(i1).TestData(i).DnPressure)
                    TmpListViewItem.SubItems.Add(m_TestInfoData(i1).TestData(i).TotalPressure)
                    TmpListViewItem.SubItems.Add(m_TestInfoData(i1).TestData(i).PressureDifference)
                    TmpListViewItem.SubItems.Add(m_TestInfoData(i1).TestData(i).NozzleSize)
                    '-- In
                    TmpListViewItem.SubItems.Add(m_TestInfoData(i1).TestData(i).Lp_In.L_Octave.F63)
                    TmpListViewItem.SubItems.Add(m_TestInfoData(i1).TestData(i).Lp_In.L_Octave.F125)
                    TmpListViewItem.SubItems.Add(m_TestInfoData(i1).TestData(i).Lp_In.L_Octave.F250)
                    TmpListViewItem.SubItems.Add(m_TestInfoData(i1).TestData(i).Lp_In.L_Octave.F500)
                    TmpListViewItem.SubItems.Add(m_TestInfoData(i1).TestData(i).Lp_In.L_Octave.F1000)
                    TmpListViewItem.SubItems.Add(m_TestInfoData(i1).TestData(i).Lp_In.L_Octave.F2000)
                    TmpListViewItem.SubItems.Add(m_TestInfoData(i1).TestData(i).Lp_In.L_Octave.F4000)
                    TmpListViewItem.SubItems.Add(m_TestInfoData(i1).TestData(i).Lp_In.L_Octave.F8000)
                    TmpListViewItem.SubItems.Add(m_TestInfoData(i1).TestData(i).Lp_In.LA)
                    '-- Out
                    TmpListViewItem.SubItems.Add(m_TestInfoData(i1).TestData(i).Lp_Out.L_Octave.F63)
                    TmpListViewItem.SubItems.Add(m_TestInfoData(i1).TestData(i).Lp_Out.L_Octave.F125)
                    TmpListViewItem.SubItems.Add(m_TestInfoData(i1).TestData(i).Lp_Out.L_Octave.F250)
                    TmpListViewItem.SubItems.Add(m_TestInfoData(i1).TestData(i).Lp_Out.L_Octave.F500)
                    TmpListViewItem.SubItems.Add(m_TestInfoData(i1).TestData(i).Lp_Out.L_Octave.F1000)
                    TmpListViewItem.SubItems.Add(m_TestInfoData(i1).TestData(i).Lp_Out.L_Octave.F2000)
                    TmpListViewItem.SubItems.Add(m_TestInfoData(i1).TestData(i).Lp_Out.L_Octave.F4000)
                    TmpListViewItem.SubItems.Add(m_TestInfoData(i1).TestData(i).Lp_Out.L_Octave.F8000)
                    TmpListViewItem.SubItems.Add(m_TestInfoData(i1).TestData(i).Lp_Out.LA)
                    TmpListViewItem.SubItems.Add(m_TestInfoData(i1).TestData(i).AuxFan)
                Next
                Exit For
            End If
        Next

        ' Widths are sized by header text, not cell contents, so they stay the same whether the
        ' list is empty or full.
        ListView_TestData.AutoResizeColumns(ColumnHeaderAutoResizeStyle.HeaderSize)
        ListView_TestData.Refresh()

    End Sub

    ''' <summary>
    ''' Get data from UI
    ''' </summary>
    ''' <param name="ProductInfo">Product extend information</param>
    Private Sub GetProductInfoFromUI(ByRef ProductInfo As Class_MZProduct.ProductExtendInfo)

        '----------------------------------------
        '-- Base info
        '----------------------------------------

        ProductInfo.BaseInfo.ProductName = TextBox_ProductName.Text.Trim
        ' Combo items are expected as code:name, with element 0 stored as the code and element 1
        ' as the display name. For example, an item "4:Name" gives ProductType "4" and
        ' ProductTypeName "Name". An item without a colon makes index 1 throw
        ' IndexOutOfRangeException.
        ProductInfo.BaseInfo.ProductType = Split(GetComboboxSelectedItem(ComboBox_ProductType), ":")(0)
        ProductInfo.ProductTypeName = Split(GetComboboxSelectedItem(ComboBox_ProductType), ":")(1)
        ProductInfo.BaseInfo.Application = Split(GetComboboxSelectedItem(ComboBox_AppType), ":")(0)

        ' ErP is stored as text, and when neither radio button is checked it falls back to "N/A".
        If RadioButton_ErP_2015.Checked = True Then
            ProductInfo.BaseInfo.ErP = "2015"
        ElseIf RadioButton_ErP_2020.Checked = True Then
            ProductInfo.BaseInfo.ErP = "2020"
        Else
            ProductInfo.BaseInfo.ErP = "N/A"
        End If

        ' CInt throws InvalidCastException on empty or non-numeric text and rounds halves to even,
        ' so "12.5" becomes 12 and "13.5" becomes 14. Val, used just below, never throws: "7.5kg"
        ' gives 7.5 and "abc" gives 0.
        ProductInfo.BaseInfo.ProductSize = CInt(TextBox_Size.Text.Trim)
        ProductInfo.BaseInfo.Weight = Val(TextBox_Weight.Text.Trim)
        ProductInfo.BaseInfo.Price = Val(TextBox_Price.Text.Trim)
        ' Blank text and the NotSet placeholder both map to 0, the same result Val gives for
        ' non-numeric text. The same pattern repeats for width, depth, impeller diameter and K
        ' factor.
        If TextBox_Height.Text.Trim = "" Or TextBox_Height.Text.Trim = NotSet Then
            ProductInfo.BaseInfo.FanHeight = 0
        Else
            ProductInfo.BaseInfo.FanHeight = Val(TextBox_Height.Text.Trim)
        End If
        If TextBox_Width.Text.Trim = "" Or TextBox_Width.Text.Trim = NotSet Then
            ProductInfo.BaseInfo.FanWidth = 0
        Else
            ProductInfo.BaseInfo.FanWidth = Val(TextBox_Width.Text.Trim)
        End If
        If TextBox_Deepth.Text.Trim = "" Or TextBox_Deepth.Text.Trim = NotSet Then
            ProductInfo.BaseInfo.FanDeepth = 0
        Else
            ProductInfo.BaseInfo.FanDeepth = Val(TextBox_Deepth.Text.Trim)
        End If
        If TextBox_ImpellerDiameter.Text.Trim = "" Or TextBox_ImpellerDiameter.Text.Trim = NotSet Then
            ProductInfo.BaseInfo.ImpellerDiameter = 0
        Else
            ProductInfo.BaseInfo.ImpellerDiameter = Val(TextBox_ImpellerDiameter.Text.Trim)
        End If
        If TextBox_KFactor.Text.Trim = "" Or TextBox_KFactor.Text.Trim = NotSet Then
            ProductInfo.BaseInfo.KValue = 0
        Else
            ProductInfo.BaseInfo.KValue = Val(TextBox_KFactor.Text.Trim)
        End If
        ' The emptiness test uses trimmed text, but the stored memo keeps the untrimmed original,
        ' including leading and trailing whitespace and line breaks.
        If RichTextBox_Memo.Text.Trim = "" Or RichTextBox_Memo.Text.Trim = NotSet Then
            ProductInfo.BaseInfo.Memo = ""
        Else
            ProductInfo.BaseInfo.Memo = RichTextBox_Memo.Text
        End If
        '----------------------------------------
        '-- Motor info.
        '----------------------------------------

        ProductInfo.BaseInfo.Motortype = GetComboboxSelectedItem(ComboBox_MotorType)
        ' Pole count goes through CInt, so this box must hold a number or the whole read fails.
        ProductInfo.BaseInfo.Pole = CInt(TextBox_Pole.Text.Trim)
        ProductInfo.BaseInfo.MotorStruct = Split(GetComboboxSelectedItem(ComboBox_MotorStruct), ":")(0)
        ProductInfo.BaseInfo.MotorName = TextBox_MotorName.Text.Trim
        ' Phase keeps both parts of its code:name item, like the product type does.
        ProductInfo.BaseInfo.Phase = Split(GetComboboxSelectedItem(ComboBox_Phase), ":")(0)
        ProductInfo.PhaseName = Split(GetComboboxSelectedItem(ComboBox_Phase), ":")(1)
        ProductInfo.BaseInfo.Capacitor = Val(TextBox_Capacitor.Text.Trim)
        ' Frequency and connection store the whole combo text with no split on the colon.
        ProductInfo.BaseInfo.Frequency = GetComboboxSelectedItem(ComboBox_Frequency)
        ProductInfo.Connection = GetComboboxSelectedItem(ComboBox_Connection)
        ' Rated electrical values are kept as trimmed strings and not parsed, so any text is
        ' accepted here.
        ProductInfo.BaseInfo.Voltage = TextBox_Voltage.Text.Trim
        ProductInfo.BaseInfo.Power = TextBox_Power.Text.Trim
        ProductInfo.BaseInfo.Current = TextBox_Current.Text.Trim
        ProductInfo.BaseInfo.Speed = TextBox_Speed.Text.Trim
        ProductInfo.BaseInfo.Insulation = GetComboboxSelectedItem(ComboBox_Insulation)
        ProductInfo.BaseInfo.ProtectionLevel = GetComboboxSelectedItem(ComboBox_ProtectionLevel)
        ProductInfo.BaseInfo.OperationMode = Split(GetComboboxSelectedItem(ComboBox_OperationMode), ":")(0)
        ProductInfo.BaseInfo.Controler = Split(GetComboboxSelectedItem(ComboBox_Control), ":")(0)
        ProductInfo.CableExit = Split(GetComboboxSelectedItem(ComboBox_CableExit), ":")(0)

        '----------------------------------------
        '-- Operation.
        '----------------------------------------

        ProductInfo.BaseInfo.AirFlow = TextBox_AirFlow.Text.Trim
        ProductInfo.BaseInfo.Noise = TextBox_Noise.Text.Trim
        ' Ambient temperature limits go through CInt and must therefore be text CInt accepts.
        ProductInfo.BaseInfo.AmbTempMin = CInt(TextBox_AmbTempMin.Text.Trim)
        ProductInfo.BaseInfo.AmbTempMax = CInt(TextBox_AmbTempMax.Text.Trim)

        '----------------------------------------
        '-- Impeller.
        '----------------------------------------

        ProductInfo.BaseInfo.BladeType = CInt(Split(GetComboboxSelectedItem(ComboBox_BladeType), ":")(0))
        ProductInfo.BaseInfo.BladesCount = CInt(TextBox_BladesCount.Text.Trim)
        ProductInfo.BaseInfo.Wheeltype = CInt(Split(GetComboboxSelectedItem(ComboBox_WheelType), ":")(0))
        ProductInfo.BaseInfo.InletType = CInt(Split(GetComboboxSelectedItem(ComboBox_InletType), ":")(0))
        ProductInfo.BaseInfo.ImpellerMaterial = CInt(Split(GetComboboxSelectedItem(ComboBox_Material), ":")(0))

        '----------------------------------------
        '-- Fan.
        '----------------------------------------

        ProductInfo.BaseInfo.MaskType = CInt(Split(GetComboboxSelectedItem(ComboBox_Mask), ":")(0))
        ProductInfo.BaseInfo.SquarePlate = CInt(Split(GetComboboxSelectedItem(ComboBox_Square), ":")(0))
        ProductInfo.BaseInfo.RoundNozzle = CInt(Split(GetComboboxSelectedItem(ComboBox_Round), ":")(0))
        ProductInfo.BaseInfo.Rotation = CInt(Split(GetComboboxSelectedItem(ComboBox_Rotation), ":")(0))
        ProductInfo.BaseInfo.Volute = CInt(Split(GetComboboxSelectedItem(ComboBox_Volute), ":")(0))
        ProductInfo.BaseInfo.AirCollector = CInt(Split(GetComboboxSelectedItem(ComboBox_Collector), ":")(0))
        ProductInfo.BaseInfo.Chassis = CInt(Split(GetComboboxSelectedItem(ComboBox_Chassis), ":")(0))
        ProductInfo.BaseInfo.Bracket = CInt(Split(GetComboboxSelectedItem(ComboBox_Bracket), ":")(0))
        ProductInfo.BaseInfo.Panel = CInt(Split(GetComboboxSelectedItem(ComboBox_Panel), ":")(0))
        ' Photo, drawing, wiring, schematic and nameplate IDs are copied untrimmed, unlike most
        ' other text fields.
        ProductInfo.BaseInfo.PhotoID = TextBox_PhotoID.Text
        ProductInfo.BaseInfo.DrawingID = TextBox_DrawingID.Text
        ProductInfo.BaseInfo.WiringID = TextBox_WiringIDCH.Text
        ProductInfo.BaseInfo.WiringID_EN = TextBox_WiringIDEN.Text
        ProductInfo.BaseInfo.SchematicID = TextBox_SchematicID.Text
        ProductInfo.BaseInfo.NamePlateID = TextBox_NamePlateID.Text
    End Sub

End Class
