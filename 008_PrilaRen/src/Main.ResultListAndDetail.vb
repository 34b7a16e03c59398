' Builds and fills the product search screen of the main form. SetResultListColumns lays out the
' result list, SetResultListRows fills it from a search result array, and UpdateResultListItem
' rewrites one existing row after a product changes. All three must keep the same column order,
' and each adds one extra column after the third when g_VerType is "Admin". QueryConditionsPreSet
' resets every filter control and fills the filter combo boxes from distinct database values. The
' fan type handler then rebuilds the direction or inlet combo for the chosen type, and
' ShowProductDetail passes the selected row to the BGW_ReadData background worker.
Imports System.Data.OleDb
Imports PrilaRen.Class_MZProduct
Imports PrilaRen.Class_Function
Imports PrilaRen.Class_LanguageString
Imports PrilaRen.MyGlobal

Partial Public Class Main
	Inherits System.Windows.Forms.Form

#Region "检索用代码"

	''' <summary>
	''' Rebuilds the headers from scratch, with captions from LangConv by key. The header order here
	''' must match the order of sub-items added in SetResultListRows and the offsets used in
	''' UpdateResultListItem, or values appear under the wrong captions.
	''' </summary>
	Private Sub SetResultListColumns()
		With ListView_result
			.View = View.Details
			.GridLines = True
			.Columns.Clear()
			.Columns.Add(LangConv("Main", "0106", ""), 60, HorizontalAlignment.Center)                      '产品编号
			.Columns.Add(LangConv("Main", "0107", ""), 140, HorizontalAlignment.Center)                     '大图及名称
			.Columns.Add(LangConv("Main", "0108", ""), 60, HorizontalAlignment.Center)                      '系列
			' Admin builds get one extra column here, so every later column moves one place to the
			' right.
			If g_VerType = "Admin" Then
				.Columns.Add(LangConv("Main", "0108A", ""), 60, HorizontalAlignment.Center)                      '电机系列
			End If
			.Columns.Add(LangConv("Main", "0109", ""), 100, HorizontalAlignment.Center)                     '类型
			.Columns.Add(LangConv("Main", "0110", ""), 90, HorizontalAlignment.Center)                      '机号
			.Columns.Add(LangConv("Main", "0111", ""), 60, HorizontalAlignment.Center)                      '相位
			.Columns.Add(LangConv("Main", "0112", ""), 60, HorizontalAlignment.Center)                      '极数
			.Columns.Add(LangConv("Main", "0113", ""), 70, HorizontalAlignment.Center)                      '电压
			.Columns.Add(LangConv("Main", "0114", ""), 70, HorizontalAlignment.Center)                      '频率
			.Columns.Add(LangConv("Main", "0115", ""), 80, HorizontalAlignment.Center)                     '功率
			.Columns.Add(LangConv("Main", "0116", ""), 70, HorizontalAlignment.Center)                      '电流
			.Columns.Add(LangConv("Main", "0117", ""), 90, HorizontalAlignment.Center)                      '风量
			.Columns.Add(LangConv("Main", "0118", ""), 70, HorizontalAlignment.Center)                     '转速
			.Columns.Add(LangConv("Main", "0119", ""), 70, HorizontalAlignment.Center)                     '噪声
			.Columns.Add(LangConv("Main", "0120", ""), 120, HorizontalAlignment.Center)                     '环境要求
			' These four headers line up with the weight, insulation, protection level and ErP
			' sub-items that the row code adds after the ambient range.
			.Columns.Add(LangConv("Main", "0121", ""), 70, HorizontalAlignment.Center)
			.Columns.Add(LangConv("Main", "0122", ""), 60, HorizontalAlignment.Center)
			.Columns.Add(LangConv("Main", "0123", ""), 60, HorizontalAlignment.Center)
			.Columns.Add(LangConv("Main", "0124", ""), 60, HorizontalAlignment.Center)
			.Columns.Add(LangConv("Main", "0125", ""), 70, HorizontalAlignment.Center)                     '旋向
			' Resizing to header size replaces the fixed widths given above, so each column ends
			' up sized to its caption.
			.AutoResizeColumns(ColumnHeaderAutoResizeStyle.HeaderSize)
			.Refresh()
		End With
	End Sub

	''' <summary>
	''' Clears the list and adds one row per array element, in array order. A Nothing array leaves
	''' the list empty. Sorting is turned off so row index i stays equal to array index i, which the
	''' colouring loop below relies on.
	''' </summary>
	Private Sub SetResultListRows(ByVal ResultInfo() As ProductInfoSearch)
		WriteLog(System.Reflection.MethodBase.GetCurrentMethod.Name)
		Dim wsDataIO = New Class_MZProduct()
		Dim strProductID As String
		Dim ErrMessage As String = "OK"
		Dim i As Integer
		ListView_result.Items.Clear()
		ListView_result.Sorting = SortOrder.None
		If ResultInfo Is Nothing Then Exit Sub
		' The count is the upper bound plus one, so an empty array (upper bound -1) adds no rows.
		Dim Howmany As Integer = ResultInfo.GetUpperBound(0) + 1
		' BeginUpdate holds off repainting until EndUpdate at the end, so the list is not redrawn
		' once per added row.
		ListView_result.BeginUpdate()
		For i = 0 To Howmany - 1
			' The ID is zero-padded to six digits, so 42 shows as "000042". Longer IDs keep all
			' their digits.
			strProductID = Format(ResultInfo(i).ProductID, "000000")
			Dim ListViewItem_result = ListView_result.Items.Add(strProductID)
			With ListViewItem_result
				.SubItems.Add(ResultInfo(i).ProductName)
				.SubItems.Add(ResultInfo(i).Motortype)
				' Motor name goes in only for Admin, matching the extra header that
				' SetResultListColumns adds.
				If g_VerType = "Admin" Then
					.SubItems.Add(ResultInfo(i).MotorName)
				End If
				.SubItems.Add(ResultInfo(i).ProductTypeName)
				.SubItems.Add(CStr(ResultInfo(i).ProductSize))
				.SubItems.Add(ResultInfo(i).PhaseName)
				.SubItems.Add(CStr(ResultInfo(i).Pole))
				.SubItems.Add(ResultInfo(i).Voltage)
				.SubItems.Add(ResultInfo(i).Frequency)
				.SubItems.Add(ResultInfo(i).Power)
				.SubItems.Add(ResultInfo(i).Current)
				.SubItems.Add(ResultInfo(i).AirFlow)
				.SubItems.Add(ResultInfo(i).Speed)
				.SubItems.Add(ResultInfo(i).Noise)
				' The ambient range is shown as minimum, "~+" and maximum, so -25 and 40 give
				' "-25~+40".
				.SubItems.Add(ResultInfo(i).AmbTempMin & "~+" & ResultInfo(i).AmbTempMax)
				.SubItems.Add(CStr(ResultInfo(i).Weight))
				.SubItems.Add(ResultInfo(i).Insulation)
				.SubItems.Add(ResultInfo(i).ProtectionLevel)
				.SubItems.Add(ResultInfo(i).ErP)
				Dim strRotation As String
				' Product types 8 and 9 take their rotation names from the Rotation_A table, and
				' all other types use Rotation_C. UpdateResultListItem applies the same rule.
				If ResultInfo(i).ProductType = 8 Or ResultInfo(i).ProductType = 9 Then
					strRotation = TypeID2Name(ResultInfo(i).Rotation, "Rotation_A", "")
				Else
					strRotation = TypeID2Name(ResultInfo(i).Rotation, "Rotation_C", "")
				End If
				.SubItems.Add(strRotation)
			End With
		Next

		' A second pass paints rows red when their isChecked flag is False. It finds each row by
		' the array index.
		For i = 0 To Howmany - 1
			If ResultInfo(i).isChecked = False Then
				Me.ListView_result.Items(i).ForeColor = Color.Red
			End If
		Next
		' Resizing again after the rows are in keeps the headers sized while updates are still
		' suspended.
		ListView_result.AutoResizeColumns(ColumnHeaderAutoResizeStyle.HeaderSize)
		ListView_result.EndUpdate()
	End Sub

	''' <summary>
	''' Rewrites the sub-item texts of an existing row in place. Sub-item 0, the formatted ID, is
	''' left as it is, and so is the row colour. RowNumber must be a valid row index. colN is an
	''' offset that moves every column after the series by one in Admin builds, so ProductTypeName
	''' lands in sub-item 4 for Admin and in sub-item 3 otherwise.
	''' </summary>
	Public Sub UpdateResultListItem(ByVal RowNumber As Integer,
									ByVal ProductInfo As ProductExtendInfo)
		Dim colN As Integer
		Dim wsDataIO = New Class_MZProduct()
		Dim ErrMessage As String = "OK"
		colN = 0
		ListView_result.Items(RowNumber).SubItems(colN + 1).Text = ProductInfo.BaseInfo.ProductName
		ListView_result.Items(RowNumber).SubItems(colN + 2).Text = ProductInfo.BaseInfo.Motortype
		If g_VerType = "Admin" Then
			' The offset is raised before writing the motor name, so the name goes to sub-item 3
			' and every later write moves one place right.
			colN = colN + 1
			ListView_result.Items(RowNumber).SubItems(colN + 2).Text = ProductInfo.BaseInfo.MotorName
		End If
		ListView_result.Items(RowNumber).SubItems(colN + 3).Text = ProductInfo.ProductTypeName
		ListView_result.Items(RowNumber).SubItems(colN + 4).Text = CStr(ProductInfo.BaseInfo.ProductSize)
		ListView_result.Items(RowNumber).SubItems(colN + 5).Text = ProductInfo.PhaseName
		ListView_result.Items(RowNumber).SubItems(colN + 6).Text = CStr(ProductInfo.BaseInfo.Pole)
		ListView_result.Items(RowNumber).SubItems(colN + 7).Text = ProductInfo.BaseInfo.Voltage
		ListView_result.Items(RowNumber).SubItems(colN + 8).Text = ProductInfo.BaseInfo.Frequency
		ListView_result.Items(RowNumber).SubItems(colN + 9).Text = ProductInfo.BaseInfo.Power
		ListView_result.Items(RowNumber).SubItems(colN + 10).Text = ProductInfo.BaseInfo.Current
		ListView_result.Items(RowNumber).SubItems(colN + 11).Text = ProductInfo.BaseInfo.AirFlow
		ListView_result.Items(RowNumber).SubItems(colN + 12).Text = ProductInfo.BaseInfo.Speed
		ListView_result.Items(RowNumber).SubItems(colN + 13).Text = ProductInfo.BaseInfo.Noise
		ListView_result.Items(RowNumber).SubItems(colN + 14).Text = ProductInfo.BaseInfo.AmbTempMin & "~+" & ProductInfo.BaseInfo.AmbTempMax
		ListView_result.Items(RowNumber).SubItems(colN + 15).Text = CStr(ProductInfo.BaseInfo.Weight)
		ListView_result.Items(RowNumber).SubItems(colN + 16).Text = ProductInfo.BaseInfo.Insulation
		ListView_result.Items(RowNumber).SubItems(colN + 17).Text = ProductInfo.BaseInfo.ProtectionLevel
		ListView_result.Items(RowNumber).SubItems(colN + 18).Text = ProductInfo.BaseInfo.ErP
		Dim strRotation As String
		' Same rotation table choice as in SetResultListRows: Rotation_A for types 8 and 9,
		' Rotation_C for all others.
		If ProductInfo.BaseInfo.ProductType = 8 Or ProductInfo.BaseInfo.ProductType = 9 Then
			strRotation = TypeID2Name(ProductInfo.BaseInfo.Rotation, "Rotation_A", "")
		Else
			strRotation = TypeID2Name(ProductInfo.BaseInfo.Rotation, "Rotation_C", "")
		End If
		ListView_result.Items(RowNumber).SubItems(colN + 19).Text = strRotation
	End Sub

	''' <summary>
	''' Shows the wait cursor and hands the detail load to BGW_ReadData. The argument is
	''' "ShowDetail:" followed by sub-item 1 of the first selected row, which is the product name
	''' column. At least one row must be selected, and RunWorkerAsync throws if the worker is still
	''' busy.
	''' </summary>
	Private Sub ShowProductDetail()
		Dim ErrMessage As String = ""
		Dim TestDataSet(0) As TestInfoData
		Dim PackData As PackSpecData_EC
		Dim ProductDetail As ProductExtendInfo
		Me.Cursor = g_WaitCursor
		BGW_ReadData.RunWorkerAsync("ShowDetail:" & ListView_result.SelectedItems(0).SubItems(1).Text)
	End Sub

	''' <summary>
	''' Resets every search filter to its default. Each GetDBDistinct call takes a column name,
	''' fills strName and returns a count, and the loops read strName from 0 to count minus 1. The
	''' first entry of each combo is the LangConv "0126" option, selected by index 0.
	''' </summary>
	Public Sub QueryConditionsPreSet()
		Dim ErrMessage As String = "OK"
		Dim ListViewItem_result As New ListViewItem
		Dim wsDataIO = New Class_MZProduct()
		Dim strName(1) As String
		Dim intDistinctNum As Integer
		Dim strFanModel As String = ""
		intDistinctNum = wsDataIO.GetDBDistinct("Rotation", strName, ErrMessage)
		With Me.ComboBox_Direction_Inlet
			.Items.Clear()
			.Text = LangConv("Main", "0126", "")
			.Items.Add(LangConv("Main", "0126", ""))
			For i = 0 To intDistinctNum - 1
				' Coded values are listed as "id:name" so the ID can be split back off the text
				' later. The fan type handler depends on this format.
				.Items.Add(strName(i) & ":" & TypeID2Name(CInt(strName(i)), "Rotation_A", ""))
			Next
			.SelectedIndex = 0
		End With
		With Me.ComboBox_Housing
			.Items.Clear()
			.Text = LangConv("Main", "0126", "")
			.Items.Add(LangConv("Main", "0126", ""))
			.Items.Add(LangConv("Main", "0151", ""))
			.Items.Add(LangConv("Main", "0152", ""))
			.SelectedIndex = 0
		End With
		' Range and threshold inputs start disabled with their default values filled in. The
		' defaults are size 0 to 910, temperature -25 to 40, air flow 2500, pressure 50, noise 80
		' and maximum speed 3000.
		Me.TextBox_MinSize.Enabled = False
		Me.TextBox_MinSize.Text = "0"
		Me.TextBox_MaxSize.Enabled = False
		Me.TextBox_MaxSize.Text = "910"
		Me.CheckBox_Size.Checked = False
		Me.NumericUpDown_MinTemp.Enabled = False
		Me.NumericUpDown_MinTemp.Text = "-25"
		Me.NumericUpDown_MaxTemp.Enabled = False
		Me.NumericUpDown_MaxTemp.Text = "40"
		Me.CheckBox_Temperature.Checked = False
		Me.CheckBox_AirFlow.Checked = False
		Me.TextBox_AirFlow.Enabled = False
		Me.TextBox_AirFlow.Text = "2500"
		Me.ComboBox_AirflowUnit.SelectedIndex = 0
		Me.TextBox_Pressure.Enabled = False
		Me.TextBox_Pressure.Text = "50"
		Me.ComboBox_PressureUnit.SelectedIndex = 0
		Me.NumericUpDown_ToleranceUp.Enabled = False
		Me.NumericUpDown_ToleranceDown.Enabled = False
		' Upper and lower tolerances both start at 10.
		Me.NumericUpDown_ToleranceUp.Value = 10
		Me.NumericUpDown_ToleranceDown.Value = 10
		Me.CheckBox_Noise.Checked = False
		Me.TextBox_Noise.Enabled = False
		Me.TextBox_Noise.Text = "80"
		Me.CheckBox_MaxSpeed.Checked = False
		Me.TextBox_MaxSpeed.Enabled = False
		Me.TextBox_MaxSpeed.Text = "3000"
		Me.RadioButton_ErPNA.Checked = True

		' Only the first element is cleared before the array is reused for the next column's
		' query.
		strName(0) = ""
		intDistinctNum = wsDataIO.GetDBDistinct("ProductType", strName, ErrMessage)
		With Me.ComboBox_FanType
			.Items.Clear()
			.Items.Add(LangConv("Main", "0126", ""))
			For i = 0 To intDistinctNum - 1
				.Items.Add(strName(i) & ":" & TypeID2Name(CInt(strName(i)), "ProductType", ""))
			Next
			.SelectedIndex = 0
		End With

		intDistinctNum = wsDataIO.GetDBDistinct("Application", strName, ErrMessage)
		With Me.ComboBox_Application
			.Items.Clear()
			.Items.Add(LangConv("Main", "0126", ""))
			For i = 0 To intDistinctNum - 1
				.Items.Add(strName(i) & ":" & TypeID2Name(CInt(strName(i)), "AppType", ""))
			Next
			.SelectedIndex = 0
		End With

		' Motor type, pole, voltage, frequency, insulation and protection level are listed as raw
		' values without an "id:" prefix or a name lookup.
		intDistinctNum = wsDataIO.GetDBDistinct("MotorType", strName, ErrMessage)
		With Me.ComboBox_MotorType
			.Items.Clear()
			.Text = LangConv("Main", "0126", "")
			.Items.Add(LangConv("Main", "0126", ""))
			For i = 0 To intDistinctNum - 1
				.Items.Add(strName(i))
			Next
			.SelectedIndex = 0
		End With

		intDistinctNum = wsDataIO.GetDBDistinct("Pole", strName, ErrMessage)
		With Me.ComboBox_Pole
			.Items.Clear()
			.Text = LangConv("Main", "0126", "")
			.Items.Add(LangConv("Main", "0126", ""))
			For i = 0 To intDistinctNum - 1
				.Items.Add(strName(i))
			Next
			.SelectedIndex = 0
		End With
		intDistinctNum = wsDataIO.GetDBDistinct("Phase", strName, ErrMessage)
		With Me.ComboBox_supply
			.Items.Clear()
			.Items.Add(LangConv("Main", "0126", ""))
			For i = 0 To intDistinctNum - 1
				.Items.Add(strName(i) & ":" & TypeID2Name(CInt(strName(i)), "SupplyType", ""))
			Next
			.SelectedIndex = 0
		End With
		intDistinctNum = wsDataIO.GetDBDistinct("Voltage", strName, ErrMessage)
		With Me.ComboBox_Voltage
			.Items.Clear()
			.Text = LangConv("Main", "0126", "")
			.Items.Add(LangConv("Main", "0126", ""))
			For i = 0 To intDistinctNum - 1
				.Items.Add(strName(i))
			Next
			.SelectedIndex = 0
		End With
		intDistinctNum = wsDataIO.GetDBDistinct("Frequency", strName, ErrMessage)
		With Me.ComboBox_Frequency
			.Items.Clear()
			.Text = LangConv("Main", "0126", "")
			.Items.Add(LangConv("Main", "0126", ""))
			For i = 0 To intDistinctNum - 1
				.Items.Add(strName(i))
			Next
			.SelectedIndex = 0
		End With

		intDistinctNum = wsDataIO.GetDBDistinct("Controler", strName, ErrMessage)
		With Me.ComboBox_control
			.Items.Clear()
			.Text = LangConv("Main", "0126", "")
			.Items.Add(LangConv("Main", "0126", ""))
			For i = 0 To intDistinctNum - 1
				.Items.Add(strName(i) & ":" & TypeID2Name(CInt(strName(i)), "Controler", ""))
			Next
			.SelectedIndex = 0
		End With

		intDistinctNum = wsDataIO.GetDBDistinct("Insulation", strName, ErrMessage)
		With Me.ComboBox_Insulation
			.Items.Clear()
			.Text = LangConv("Main", "0126", "")
			.Items.Add(LangConv("Main", "0126", ""))
			For i = 0 To intDistinctNum - 1
				.Items.Add(strName(i))
			Next
			.SelectedIndex = 0
		End With

		intDistinctNum = wsDataIO.GetDBDistinct("ProtectionLevel", strName, ErrMessage)
		With Me.ComboBox_ProtectionLevel
			.Items.Clear()
			.Text = LangConv("Main", "0126", "")
			.Items.Add(LangConv("Main", "0126", ""))
			For i = 0 To intDistinctNum - 1
				.Items.Add(strName(i))
			Next
			.SelectedIndex = 0
		End With

	End Sub

	''' <summary>
	''' Rebuilds the direction/inlet combo whenever the fan type changes. Index 0, the all option,
	''' hides both the direction/inlet controls and the housing controls.
	''' </summary>
	Private Sub ComboBox_FanType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
		Handles ComboBox_FanType.SelectedIndexChanged
		Dim strType As String
		Dim wsDataIO = New Class_MZProduct()
		Dim ErrMessage As String = "OK"
		If Me.ComboBox_FanType.SelectedIndex = 0 Then
			Me.Label_Direction_Inlet.Visible = False
			Me.ComboBox_Direction_Inlet.Visible = False
			Me.Label_Housing.Visible = False
			Me.ComboBox_Housing.Visible = False
			Exit Sub
		End If
		' The type ID is the text before the first ":", so an item "8:..." gives "8".
		strType = Split(Me.ComboBox_FanType.SelectedItem.ToString, ":")(0)
		' Types 8 and 9 get the rotation choices 0 and 1 and show the housing filter. Every other
		' type gets the inlet choices 1 and 2 and hides the housing filter.
		If strType = "8" Or strType = "9" Then
			Me.Label_Direction_Inlet.Text = LangConv("Main", "0144", "")
			With Me.ComboBox_Direction_Inlet
				.Items.Clear()
				.Text = LangConv("Main", "0126", "")
				.Items.Add(LangConv("Main", "0126", ""))
				.Items.Add("0" & ":" & TypeID2Name(0, "Rotation_A", ""))
				.Items.Add("1" & ":" & TypeID2Name(1, "Rotation_A", ""))
				.SelectedIndex = 0
			End With
			Me.Label_Direction_Inlet.Visible = True
			Me.ComboBox_Direction_Inlet.Visible = True
			Me.Label_Housing.Visible = True
			Me.ComboBox_Housing.Visible = True
		Else
			Me.Label_Direction_Inlet.Text = LangConv("Main", "0147", "")
			With Me.ComboBox_Direction_Inlet
				.Items.Clear()
				.Text = LangConv("Main", "0126", "")
				.Items.Add(LangConv("Main", "0126", ""))
				.Items.Add("1" & ":" & TypeID2Name(1, "InletType", ""))
				.Items.Add("2" & ":" & TypeID2Name(2, "InletType", ""))
				.SelectedIndex = 0
			End With
			Me.Label_Direction_Inlet.Visible = True
			Me.ComboBox_Direction_Inlet.Visible = True
			Me.Label_Housing.Visible = False
			Me.ComboBox_Housing.Visible = False
		End If
	End Sub
#End Region

End Class
