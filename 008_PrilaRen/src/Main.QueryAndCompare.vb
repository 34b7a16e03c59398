' Turns the form's filter controls into a product search query, saves and restores those controls
' to a settings file, and manages the products picked for side-by-side comparison. QuerySet writes
' a "Key=Value#" query through its ByRef argument and returns a bracketed, readable summary of the
' same conditions, or the literal "Error" after a size check fails; it also sets m_SelectingMode.
' SaveSelectingSet and LoadSelectingSet share the SELECTINGS section and its key names, so a key
' changed in one must change in the other. The compare handlers keep m_CompareList in step with
' ListView_CompareSelect and hand the checked product codes to BGW_ReadData as one string.
Option Explicit On

Partial Public Class Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The query is returned through QueryString and the summary as the function result.
    ''' QueryString is reset here and grown step by step, so after an "Error" return it still holds
    ''' the pairs appended before the failing size check. Callers must test for the "Error" text
    ''' before using either value.
    ''' </summary>
    Public Function QuerySet(ByRef QueryString As String) As String
        Dim tmpFantypeCode As String
        Dim tmpApplicationCode As String
        Dim tmpVoltage As String
        Dim tmpFrequency As String
        Dim tmpMaxSizeLimit As Integer
        Dim tmpMinSizeLimit As Integer
        Dim tmpMotorType As String
        Dim tmpMaxSpeedLimit As String
        Dim tmpNoiseLimit As String
        Dim tmpMinTemp As Integer
        Dim tmpMaxTemp As Integer
        Dim tmpInsulation As String
        Dim tmpDirection_Inlet As String
        Dim tmpPole As String
        Dim tmpSupplyType As String
        Dim tmpIPClass As String
        Dim tmpController As String
        Dim tmpSquarePlate As Integer
        Dim tmpRoundNozzle As Integer
        Dim tmpRotation As String

        Const c_StrListSeparator = "#"

        ' Split(...)(0) keeps only the code before the first colon, so an item such as "8:..."
        ' yields "8". Text with no colon is kept whole, which lets the no-filter text returned by
        ' LangConv("Main", "0126") reach the comparisons unchanged.
        tmpFantypeCode = Split(ComboBox_FanType.Text, ":")(0)
        tmpApplicationCode = Split(ComboBox_Application.Text, ":")(0)
        tmpMotorType = ComboBox_MotorType.Text
        tmpSupplyType = Split(ComboBox_supply.Text, ":")(0)
        tmpPole = ComboBox_Pole.Text
        tmpVoltage = ComboBox_Voltage.Text
        tmpFrequency = ComboBox_Frequency.Text
        tmpMaxSpeedLimit = TextBox_MaxSpeed.Text
        tmpNoiseLimit = TextBox_Noise.Text
        tmpMinTemp = NumericUpDown_MinTemp.Value
        tmpMaxTemp = NumericUpDown_MaxTemp.Value
        tmpInsulation = ComboBox_Insulation.Text
        tmpIPClass = ComboBox_ProtectionLevel.Text

        QueryString = ""

        QuerySet = ""

        ' Each condition is skipped when its control shows the LangConv("Main", "0126") text.
        ' Every pair ends with "#", so the query keeps a trailing separator, e.g.
        ' "ProductType=8#Application=3#".
        If tmpFantypeCode <> LangConv("Main", "0126") Then
            QueryString = QueryString + "ProductType=" + tmpFantypeCode + c_StrListSeparator
            QuerySet += "【" & ComboBox_FanType.Text & "】"
        End If
        If tmpApplicationCode <> LangConv("Main", "0126") Then
            QueryString = QueryString + "Application=" + tmpApplicationCode + c_StrListSeparator
            QuerySet += "【" & ComboBox_Application.Text & "】"
        End If
        If tmpMotorType <> LangConv("Main", "0126") Then
            QueryString = QueryString + "MotorType=" + tmpMotorType + c_StrListSeparator
            QuerySet += "【" & tmpMotorType & "】"
        End If

        ' Fan type codes "8" and "9" reuse the same combo box for rotation and send it under the
        ' key "Rotation". Every other type sends it as "Inlet". A hidden box adds nothing.
        If ComboBox_Direction_Inlet.Visible = True Then
            If tmpFantypeCode = "8" Or tmpFantypeCode = "9" Then
                tmpRotation = Split(ComboBox_Direction_Inlet.Text, ":")(0)
                If tmpRotation <> LangConv("Main", "0126") Then
                    QueryString += "Rotation=" & tmpRotation & c_StrListSeparator
                    QuerySet += "【" & ComboBox_Direction_Inlet.Text & "】"
                End If
            Else
                tmpDirection_Inlet = Split(ComboBox_Direction_Inlet.Text, ":")(0)
                If tmpDirection_Inlet <> LangConv("Main", "0126") Then
                    QueryString += "Inlet=" & tmpDirection_Inlet & c_StrListSeparator
                    QuerySet += "【" & ComboBox_Direction_Inlet.Text & "】"
                End If
            End If
        End If

        If ComboBox_Housing.Visible = True Then
            ' Index 1 sends SquarePlate=1 and index 2 sends RoundNozzle=1. Index 0, and -1 when
            ' nothing is selected, add no housing condition.
            Select Case ComboBox_Housing.SelectedIndex
                Case 1
                    tmpSquarePlate = 1
                    QueryString += "SquarePlate=" & tmpSquarePlate & c_StrListSeparator
                    QuerySet += "【" & ComboBox_Housing.Text & "】"
                Case 2
                    tmpRoundNozzle = 1
                    QueryString += "RoundNozzle=" & tmpRoundNozzle & c_StrListSeparator
                    QuerySet += "【" & ComboBox_Housing.Text & "】"
            End Select
        End If

        If CheckBox_Size.Checked = True Then
            If IsNumeric(TextBox_MinSize.Text.Trim()) AndAlso CDbl(TextBox_MinSize.Text.Trim()) >= 0 Then
                ' IsNumeric also accepts text such as "-5" or "1.5". A negative value is treated
                ' as invalid input, and CUInt rounds the fractional one.
                tmpMinSizeLimit = CUInt(TextBox_MinSize.Text.Trim())
            Else
                MsgBox(LangConv("Main", "0127"))
                TextBox_MinSize.Focus()
                TextBox_MinSize.SelectAll()
                ' Callers recognise a failed validation only by this literal text. Focus and
                ' selection move to the faulty box first, so the user can retype at once.
                Return ("Error")
            End If

            If IsNumeric(TextBox_MaxSize.Text.Trim()) AndAlso CDbl(TextBox_MaxSize.Text.Trim()) >= 0 Then
                tmpMaxSizeLimit = CUInt(TextBox_MaxSize.Text.Trim())
            Else
                MsgBox(LangConv("Main", "0128"))
                TextBox_MaxSize.Focus()
                TextBox_MaxSize.SelectAll()
                Return ("Error")
            End If

            ' The check compares the values after CUInt rounding, so min "10.4" and max "10.2"
            ' both become 10 and pass.
            If tmpMinSizeLimit > tmpMaxSizeLimit Then
                MsgBox(LangConv("Main", "0129"))
                TextBox_MinSize.Focus()
                TextBox_MinSize.SelectAll()
                Return ("Error")
            End If

            ' For example, min 100 and max 250 add "MinSize=100#MaxSize=250#" to the query and
            ' "【100~250mm】" to the summary.
            QueryString += "MinSize=" & tmpMinSizeLimit & c_StrListSeparator & "MaxSize=" & tmpMaxSizeLimit & c_StrListSeparator
            QuerySet += "【" & tmpMinSizeLimit & "~" & tmpMaxSizeLimit & "mm】"
        End If
        If tmpPole <> LangConv("Main", "0126") Then
            QueryString += "Pole=" + tmpPole + c_StrListSeparator
            ' The readable summary puts the LangConv("Main", "0130") text before the pole value.
            ' The query carries only the raw value.
            QuerySet += "【" + LangConv("Main", "0130") + tmpPole + "】"
        End If
        If tmpSupplyType <> LangConv("Main", "0126") Then
            QueryString += "Phase=" + tmpSupplyType + c_StrListSeparator
            QuerySet += "【" + ComboBox_supply.Text + "】"
        End If

        If tmpVoltage <> LangConv("Main", "0126") Then
            QueryString += "Voltage=" & tmpVoltage & c_StrListSeparator
            QuerySet += "【" & tmpVoltage & "V】"
        End If
        If tmpFrequency <> LangConv("Main", "0126") Then
            QueryString += "Frequency=" & tmpFrequency & c_StrListSeparator
            QuerySet += "【" & tmpFrequency & "Hz】"
        End If
        If CheckBox_Temperature.Checked = True Then
            ' Max is written before Min, and both values follow "= " with a space, e.g.
            ' "AmbTempMax= 50#AmbTempMin= -25#". The integers come from the NumericUpDown Decimal
            ' values through implicit conversion.
            QueryString += "AmbTempMax= " & CStr(tmpMaxTemp) & c_StrListSeparator
            QueryString += "AmbTempMin= " & CStr(tmpMinTemp) & c_StrListSeparator
            QuerySet += "【" & tmpMinTemp & "~" & tmpMaxTemp & "℃】"
        End If

        ' Speed and noise limits go into the query as the text was typed. Their units appear only
        ' in the summary.
        If CheckBox_MaxSpeed.Checked = True Then
            QueryString += "MaxSpeed=" & tmpMaxSpeedLimit & c_StrListSeparator
            QuerySet += "【" & tmpMaxSpeedLimit & "r/min】"
        End If
        If CheckBox_Noise.Checked = True Then
            QueryString += "MaxNoise=" & tmpNoiseLimit & c_StrListSeparator
            QuerySet += "【" & tmpNoiseLimit & "dB(A)】"
        End If

        ' This box is compared as full text before splitting, unlike the others. The code before
        ' the colon is sent under the key exactly as written, "Controler".
        If ComboBox_control.Text <> LangConv("Main", "0126") Then
            tmpController = Split(ComboBox_control.Text, ":")(0)
            QueryString += "Controler=" + tmpController + c_StrListSeparator
            QuerySet += "【" + LangConv("Main", "0131") + ComboBox_control.Text + "】"
        End If

        ' Insulation is also skipped when the box is empty or whitespace, not only when it shows
        ' the no-filter text.
        If tmpInsulation <> LangConv("Main", "0126") And Len(tmpInsulation.Trim()) > 0 Then
            QueryString += "Insulation=" & tmpInsulation & c_StrListSeparator
            QuerySet += "【" + LangConv("Main", "0132") + tmpInsulation + "】"
        End If

        If tmpIPClass <> LangConv("Main", "0126") Then
            QueryString += "IPClass=" & tmpIPClass & c_StrListSeparator
            QuerySet += "【" + LangConv("Main", "0133") + tmpIPClass + "】"
        End If

        ' Only the 2015 and 2020 options add an ErP pair. Any other choice leaves ErP out of the
        ' query.
        If RadioButton_ErP2015.Checked = True Then
            QueryString += "ErP=2015" & c_StrListSeparator
            QuerySet += "【" + LangConv("Main", "0134") & "=2015】"
        ElseIf RadioButton_ErP2020.Checked = True Then
            QueryString += "ErP=2020" & c_StrListSeparator
            QuerySet += "【" + LangConv("Main", "0134") & "=2020】"
        End If

        ' The mode is set only after the size checks pass, so an "Error" return leaves
        ' m_SelectingMode at its previous value. It is 1 without a work point and 0 when the air
        ' flow condition is on.
        m_SelectingMode = 1
        If CheckBox_AirFlow.Checked = True Then
            m_SelectingMode = 0
            ' Val reads the leading number of the text and yields 0 for text that does not start
            ' with one. AirFlowToM3H then converts the value from the unit shown in
            ' ComboBox_AirflowUnit.
            Dim tmpAirFlow_m3h As String = AirFlowToM3H(Val(TextBox_AirFlow.Text.Trim()), ComboBox_AirflowUnit.Text)
            Dim tmpPressureType As String
            QuerySet += "【" & TextBox_AirFlow.Text.Trim() & " " & ComboBox_AirflowUnit.Text & "】"

            If RadioButton_Static.Checked = True Then
                tmpPressureType = "StPressure"
                QuerySet += "【" & RadioButton_Static.Text & ":" & TextBox_Pressure.Text.Trim() & ComboBox_PressureUnit.Text & "】"
            Else
                tmpPressureType = "TotalPressure"
                QuerySet += "【" & RadioButton_Total.Text & ":" & TextBox_Pressure.Text.Trim() & ComboBox_PressureUnit.Text & "】"
            End If

            ' The pressure is converted to Pa and rounded by CInt, then scaled by 1.2 divided by
            ' the entered density, so the result can be fractional. For example, 50 Pa at density
            ' 1.20 stays 50, while 50 Pa at density 1.0 becomes 60.
            Dim tmpPressure_pa As String = CInt((PressureToPa(Val(TextBox_Pressure.Text.Trim()), ComboBox_PressureUnit.Text))) * (1.2 / (Val(TextBox_AirDensity.Text)))

            Dim tmpToleranceUp As Double = NumericUpDown_ToleranceUp.Value
            Dim tmpToleranceDown As Double = NumericUpDown_ToleranceDown.Value
            ' Air flow, pressure and both tolerances are sent together only in this branch. The
            ' pressure key is "StPressure" or "TotalPressure", depending on the radio button.
            QueryString += "AirFlow=" & tmpAirFlow_m3h & c_StrListSeparator & tmpPressureType & "=" & tmpPressure_pa & c_StrListSeparator
            QueryString += "ToleranceUp=" & tmpToleranceUp & c_StrListSeparator & "ToleranceDown=" & tmpToleranceDown & c_StrListSeparator
            QuerySet += "【" & GroupBox_density.Text & ":" & TextBox_AirDensity.Text.Trim() & "kg/m³】"
        End If


        ' When no condition was added, the summary is the same LangConv("Main", "0126") text the
        ' combo boxes use for no filter.
        If QuerySet = "" Then QuerySet = LangConv("Main", "0126")

        Return QuerySet
    End Function
    ''' <summary>
    ''' Selections are saved to g_CFGFile before the lists and UI are rebuilt and reloaded last.
    ''' Whatever the rebuild calls put into the controls is then replaced by the saved values
    ''' wherever the rebuilt lists still contain them.
    ''' </summary>
    Public Sub UIRefresh()
        SaveSelectingSet(g_CFGFile)
        SetUI()

        ListView_result.Clear()
        SetResultListColumns()
        QueryConditionsPreSet()

        SetCompareListColumns()
        LoadSelectingSet(g_CFGFile)
    End Sub
    ''' <summary>
    ''' Each combo box written through SelectedItem.ToString() must have a selection, or the call
    ''' throws before the rest is saved. Boolean values are passed as they stand and convert to
    ''' "True" or "False", which LoadSelectingSet reads back with CBool.
    ''' </summary>
    Public Sub SaveSelectingSet(ByVal CFGFile As String)
        SetSettingStr("SELECTINGS", "ProductType", ComboBox_FanType.SelectedItem.ToString(), CFGFile)
        SetSettingStr("SELECTINGS", "Application", ComboBox_Application.SelectedItem.ToString(), CFGFile)
        SetSettingStr("SELECTINGS", "MotorType", ComboBox_MotorType.SelectedItem.ToString(), CFGFile)
        SetSettingStr("SELECTINGS", "SizeLimit", CheckBox_Size.Checked, CFGFile)
        SetSettingStr("SELECTINGS", "SizeMin", TextBox_MinSize.Text, CFGFile)
        SetSettingStr("SELECTINGS", "SizeMax", TextBox_MaxSize.Text, CFGFile)
        SetSettingStr("SELECTINGS", "Direction_Inlet", ComboBox_Direction_Inlet.SelectedItem.ToString(), CFGFile)
        SetSettingStr("SELECTINGS", "Housing", ComboBox_Housing.SelectedItem.ToString(), CFGFile)
        SetSettingStr("SELECTINGS", "Pole", ComboBox_Pole.SelectedItem.ToString(), CFGFile)
        SetSettingStr("SELECTINGS", "Supply", ComboBox_supply.SelectedItem.ToString(), CFGFile)
        SetSettingStr("SELECTINGS", "Voltage", ComboBox_Voltage.SelectedItem.ToString(), CFGFile)
        SetSettingStr("SELECTINGS", "Frequency", ComboBox_Frequency.SelectedItem.ToString(), CFGFile)

        SetSettingStr("SELECTINGS", "WorkPointLimit", CheckBox_AirFlow.Checked, CFGFile)
        SetSettingStr("SELECTINGS", "AirFlow", TextBox_AirFlow.Text, CFGFile)
        ' Both unit boxes are saved from Text rather than SelectedItem. LoadSelectingSet restores
        ' them the same way.
        SetSettingStr("SELECTINGS", "AirFlowUnit", ComboBox_AirflowUnit.Text, CFGFile)
        ' Only "Static" is tested on load, so any other stored value restores the Total option.
        If RadioButton_Static.Checked = True Then
            SetSettingStr("SELECTINGS", "PressureType", "Static", CFGFile)
        Else
            SetSettingStr("SELECTINGS", "PressureType", "Total", CFGFile)
        End If
        SetSettingStr("SELECTINGS", "Pressure", TextBox_Pressure.Text, CFGFile)
        SetSettingStr("SELECTINGS", "PressureUnit", ComboBox_PressureUnit.Text, CFGFile)
        SetSettingStr("SELECTINGS", "ToleranceUp", NumericUpDown_ToleranceUp.Value, CFGFile)
        SetSettingStr("SELECTINGS", "ToleranceDown", NumericUpDown_ToleranceDown.Value, CFGFile)
        SetSettingStr("SELECTINGS", "InputDensity", RadioButton_AirDensity.Checked, CFGFile)
        SetSettingStr("SELECTINGS", "Density", TextBox_AirDensity.Text, CFGFile)
        SetSettingStr("SELECTINGS", "InputAltitude", RadioButton_Altitude.Checked, CFGFile)
        SetSettingStr("SELECTINGS", "Altitude", TextBox_Altitude.Text, CFGFile)
        SetSettingStr("SELECTINGS", "Temperature", TextBox_suctionT.Text, CFGFile)

        SetSettingStr("SELECTINGS", "Controller", ComboBox_control.SelectedItem.ToString(), CFGFile)
        SetSettingStr("SELECTINGS", "IPClass", ComboBox_ProtectionLevel.SelectedItem.ToString(), CFGFile)
        SetSettingStr("SELECTINGS", "Insulation", ComboBox_Insulation.SelectedItem.ToString(), CFGFile)
        ' "N/A" is a placeholder. On load, any value other than "2015" or "2020" checks
        ' RadioButton_ErPNA.
        If RadioButton_ErP2015.Checked = True Then
            SetSettingStr("SELECTINGS", "ErPLevel", "2015", CFGFile)
        ElseIf RadioButton_ErP2020.Checked = True Then
            SetSettingStr("SELECTINGS", "ErPLevel", "2020", CFGFile)
        Else
            SetSettingStr("SELECTINGS", "ErPLevel", "N/A", CFGFile)
        End If
        SetSettingStr("SELECTINGS", "SpeedLimit", CheckBox_MaxSpeed.Checked, CFGFile)
        SetSettingStr("SELECTINGS", "MaxSpeed", TextBox_MaxSpeed.Text, CFGFile)
        SetSettingStr("SELECTINGS", "NoiseLimit", CheckBox_Noise.Checked, CFGFile)
        SetSettingStr("SELECTINGS", "MaxNoise", TextBox_Noise.Text, CFGFile)
        SetSettingStr("SELECTINGS", "TempLimit", CheckBox_Temperature.Checked, CFGFile)
        SetSettingStr("SELECTINGS", "AmbTempMin", NumericUpDown_MinTemp.Value, CFGFile)
        SetSettingStr("SELECTINGS", "AmbTempMax", NumericUpDown_MaxTemp.Value, CFGFile)

    End Sub
    ''' <summary>
    ''' Selects Value when the list holds it and otherwise keeps the selection, as the .NET ComboBox
    ''' does for SelectedItem; Mono's clears the selection instead.
    ''' </summary>
    Private Sub SelectItem(ByVal Box As ComboBox, ByVal Value As String)
        If Box.Items.Contains(Value) Then Box.SelectedItem = Value
    End Sub
    Public Sub LoadSelectingSet(ByVal CFGFile As String)
        ' Without a settings file, the controls keep their current values and none of the defaults
        ' below are applied.
        If IO.File.Exists(CFGFile) = False Then
            Exit Sub
        End If

        ' The combo default "0" only matters if a list holds that item. Otherwise SelectItem
        ' leaves the current selection in place.
        SelectItem(ComboBox_FanType, GetSettingStr("SELECTINGS", "ProductType", "0", CFGFile))
        SelectItem(ComboBox_Application, GetSettingStr("SELECTINGS", "Application", "0", CFGFile))
        SelectItem(ComboBox_MotorType, GetSettingStr("SELECTINGS", "MotorType", "0", CFGFile))
        ' Flag defaults of "0" convert to False through CBool, as do the stored "False" strings.
        CheckBox_Size.Checked = CBool(GetSettingStr("SELECTINGS", "SizeLimit", "0", CFGFile))
        TextBox_MinSize.Text = GetSettingStr("SELECTINGS", "SizeMin", "0", CFGFile)
        TextBox_MaxSize.Text = GetSettingStr("SELECTINGS", "SizeMax", "0", CFGFile)
        SelectItem(ComboBox_Direction_Inlet, GetSettingStr("SELECTINGS", "Direction_Inlet", "0", CFGFile))
        SelectItem(ComboBox_Housing, GetSettingStr("SELECTINGS", "Housing", "0", CFGFile))
        SelectItem(ComboBox_Pole, GetSettingStr("SELECTINGS", "Pole", "0", CFGFile))
        SelectItem(ComboBox_supply, GetSettingStr("SELECTINGS", "Supply", "0", CFGFile))
        SelectItem(ComboBox_Voltage, GetSettingStr("SELECTINGS", "Voltage", "0", CFGFile))
        SelectItem(ComboBox_Frequency, GetSettingStr("SELECTINGS", "Frequency", "0", CFGFile))
        CheckBox_AirFlow.Checked = CBool(GetSettingStr("SELECTINGS", "WorkPointLimit", "0", CFGFile))
        TextBox_AirFlow.Text = GetSettingStr("SELECTINGS", "AirFlow", "2500", CFGFile)
        ComboBox_AirflowUnit.Text = GetSettingStr("SELECTINGS", "AirFlowUnit", "m³/h", CFGFile)

        If GetSettingStr("SELECTINGS", "PressureType", "Static", CFGFile) = "Static" Then
            RadioButton_Static.Checked = True
        Else
            RadioButton_Total.Checked = True
        End If
        TextBox_Pressure.Text = GetSettingStr("SELECTINGS", "Pressure", "50", CFGFile)
        ComboBox_PressureUnit.Text = GetSettingStr("SELECTINGS", "PressureUnit", "Pa", CFGFile)
        ' The stored text is converted with CInt before assignment. A value outside the control's
        ' Minimum and Maximum makes the NumericUpDown setter throw ArgumentOutOfRangeException.
        NumericUpDown_ToleranceUp.Value = CInt(GetSettingStr("SELECTINGS", "ToleranceUp", "10", CFGFile))
        NumericUpDown_ToleranceDown.Value = CInt(GetSettingStr("SELECTINGS", "ToleranceDown", "0", CFGFile))
        ' Both option buttons are set from stored flags. Setting one to True unchecks the other in
        ' the same group, but setting both to False leaves whichever was checked before.
        RadioButton_AirDensity.Checked = CBool(GetSettingStr("SELECTINGS", "InputDensity", "0", CFGFile))
        TextBox_AirDensity.Text = GetSettingStr("SELECTINGS", "Density", "1.20", CFGFile)
        RadioButton_Altitude.Checked = CBool(GetSettingStr("SELECTINGS", "InputAltitude", "0", CFGFile))
        TextBox_Altitude.Text = GetSettingStr("SELECTINGS", "Altitude", "0", CFGFile)
        TextBox_suctionT.Text = GetSettingStr("SELECTINGS", "Temperature", "20", CFGFile)

        SelectItem(ComboBox_control, GetSettingStr("SELECTINGS", "Controller", "0", CFGFile))
        SelectItem(ComboBox_ProtectionLevel, GetSettingStr("SELECTINGS", "IPClass", "0", CFGFile))
        SelectItem(ComboBox_Insulation, GetSettingStr("SELECTINGS", "Insulation", "0", CFGFile))
        CheckBox_MaxSpeed.Checked = CBool(GetSettingStr("SELECTINGS", "SpeedLimit", "0", CFGFile))
        TextBox_MaxSpeed.Text = GetSettingStr("SELECTINGS", "MaxSpeed", "3000", CFGFile)
        CheckBox_Noise.Checked = CBool(GetSettingStr("SELECTINGS", "NoiseLimit", "0", CFGFile))
        TextBox_Noise.Text = GetSettingStr("SELECTINGS", "MaxNoise", "80", CFGFile)

        CheckBox_Temperature.Checked = CBool(GetSettingStr("SELECTINGS", "TempLimit", "0", CFGFile))
        NumericUpDown_MinTemp.Value = CInt(GetSettingStr("SELECTINGS", "AmbTempMin", "-25", CFGFile))
        NumericUpDown_MaxTemp.Value = CInt(GetSettingStr("SELECTINGS", "AmbTempMax", "50", CFGFile))
        ' The ErP key is read twice, once per comparison. Both reads return the same stored value.
        If GetSettingStr("SELECTINGS", "ErPLevel", "0", CFGFile) = "2015" Then
            RadioButton_ErP2015.Checked = True
        ElseIf GetSettingStr("SELECTINGS", "ErPLevel", "0", CFGFile) = "2020" Then
            RadioButton_ErP2020.Checked = True
        Else
            RadioButton_ErPNA.Checked = True
        End If

    End Sub

    Private Sub Button_ClearList_Click(sender As Object, e As EventArgs) Handles Button_ClearList.Click
        ListView_CompareSelect.Items.Clear()

        ' Array.Clear sets every slot to Nothing but keeps the array length, so later code can
        ' still fill m_CompareList by index.
        Array.Clear(m_CompareList, 0, m_CompareList.Length)
    End Sub

    Private Sub ToolStripMenuItem_CompareDel_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_CompareDel.Click
        ' Only the first selected row is removed. The MouseUp handler enables this menu item only
        ' when the right-click landed on a row.
        ListView_CompareSelect.Items.RemoveAt(ListView_CompareSelect.SelectedItems.Item(0).Index) 'Remove Item from Listview

        ' The array is cleared and refilled from the remaining rows in list order, so slot K
        ' always matches row K after a delete.
        Array.Clear(m_CompareList, 0, m_CompareList.Length)
        For K As Integer = 0 To m_CompareList.GetUpperBound(0)
            ' Copying stops at the last remaining row, and the later slots stay Nothing from the
            ' clear above. Rows beyond the array's upper bound are not copied.
            If (K > ListView_CompareSelect.Items.Count - 1) Then Return
            m_CompareList(K) = ListView_CompareSelect.Items(K).SubItems.Item(0).Text
        Next
    End Sub

    ''' <summary>
    ''' Only right clicks open the menu. The delete entry is enabled only when the click point is
    ''' over an item, which guarantees the selection that the delete handler reads.
    ''' </summary>
    Private Sub ListView_CompareSelect_MouseUp(sender As Object, e As MouseEventArgs) Handles ListView_CompareSelect.MouseUp
        If e.Button = MouseButtons.Right Then
            ListView_CompareSelect.ContextMenuStrip = ContextMenuStrip_ListviewCompare
            If IsNothing(ListView_CompareSelect.GetItemAt(e.X, e.Y)) Then
                ToolStripMenuItem_CompareDel.Enabled = False
            Else
                ToolStripMenuItem_CompareDel.Enabled = True
            End If

            ContextMenuStrip_ListviewCompare.Show()
        End If
    End Sub

    ''' <summary>
    ''' Nothing happens while BGW_ReadData is still busy. Otherwise the first-column text of each
    ''' checked row is joined with "#" and passed to the worker, e.g. "Compare:A#B".
    ''' </summary>
    Private Sub Button_Compare_Click(sender As Object, e As EventArgs) Handles Button_Compare.Click
        Dim tmpProduct() As Class_MZProduct.ProductAllData = Nothing
        Dim i As Integer
        Dim tmpCheckedCount As Integer = 0
        Dim tmpstr As String = ""

        Try
            If BGW_ReadData.IsBusy = False Then
                For i = 0 To ListView_CompareSelect.Items.Count - 1
                    If ListView_CompareSelect.Items(i).Checked = True Then
                        ' The "#" goes only between codes, so unlike the query string this list
                        ' has no trailing separator.
                        If Not tmpstr = "" Then
                            tmpstr += "#" & ListView_CompareSelect.Items(i).SubItems(0).Text
                        Else
                            tmpstr += ListView_CompareSelect.Items(i).SubItems(0).Text
                        End If

                        tmpCheckedCount += 1
                    End If
                Next

                ' At least two checked rows are needed. With fewer, a message is shown and the
                ' worker is not started.
                If tmpCheckedCount < 2 Then
                    MsgBox(LangConv("Main", "0153"), MsgBoxStyle.Information)
                    Exit Sub
                End If
                ' ReDim without Preserve discards earlier comparison data and sizes
                ' m_CompareFanData to exactly one slot per checked product.
                ReDim m_CompareFanData(tmpCheckedCount - 1)

                Me.Cursor = g_WaitCursor
                BGW_ReadData.RunWorkerAsync("Compare:" & tmpstr)
            End If

        Catch ex As Exception
            ' Any exception raised while gathering the rows or starting the worker is shown to the
            ' user as its message text.
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
