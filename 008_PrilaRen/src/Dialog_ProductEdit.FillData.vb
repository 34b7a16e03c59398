' Fills the product edit dialog's controls, either with red placeholders for a new product or from
' the stored record in m_OldProductInfo. FillData_Add puts NotSet into most text boxes and blank
' images into the picture boxes. FillData_Edit copies base, motor, impeller and attachment data
' into the controls, then calls LoadTestInfo to list the records held in m_TestInfoData. Combo
' boxes whose items look like "code:text" are selected by matching the code through GetIDInComBox.
' The two column builders set the list view headers, and the test-info header order lines up
' one-to-one with the subitems LoadTestInfo adds.
Imports System.Data.OleDb
Imports Microsoft.Office.Interop

Partial Public Class Dialog_ProductEdit
    Inherits System.Windows.Forms.Form

#Region "Function"

    ''' <summary>
    ''' Used when adding a product: fields get the NotSet text in red so unfilled values stand out,
    ''' and the checked label is hidden because a new product has no check state yet.
    ''' TextBox_KFactor and TextBox_MotorName are not reset here, so they keep whatever the designer
    ''' or an earlier fill left in them.
    ''' </summary>
    Private Sub FillData_Add() '添加
        '基本信息
        TextBox_ProductName.Text = NotSet
        TextBox_ProductName.ForeColor = Color.Red
        Label_IsChecked.Visible = False
        TextBox_Size.Text = NotSet
        TextBox_Size.ForeColor = Color.Red
        TextBox_Weight.Text = NotSet
        TextBox_Weight.ForeColor = Color.Red
        TextBox_Price.Text = NotSet
        TextBox_Price.ForeColor = Color.Red
        TextBox_ImpellerDiameter.Text = NotSet
        TextBox_ImpellerDiameter.ForeColor = Color.Red
        TextBox_Height.Text = NotSet
        TextBox_Height.ForeColor = Color.Red
        TextBox_Width.Text = NotSet
        TextBox_Width.ForeColor = Color.Red
        TextBox_Deepth.Text = NotSet
        TextBox_Deepth.ForeColor = Color.Red
        RichTextBox_Memo.Text = NotSet
        RichTextBox_Memo.ForeColor = Color.Red
        ' N is also the fallback FillData_Edit picks for an unrecognised ErP value, so new and
        ' unknown products start the same way.
        RadioButton_ErP_N.Checked = True
        TextBox_Pole.Text = NotSet
        TextBox_Pole.ForeColor = Color.Red
        TextBox_Capacitor.Text = NotSet
        TextBox_Capacitor.ForeColor = Color.Red
        TextBox_Voltage.Text = NotSet
        TextBox_Voltage.ForeColor = Color.Red
        TextBox_Power.Text = NotSet
        TextBox_Power.ForeColor = Color.Red
        TextBox_Current.Text = NotSet
        TextBox_Current.ForeColor = Color.Red
        TextBox_Speed.Text = NotSet
        TextBox_Speed.ForeColor = Color.Red
        TextBox_AirFlow.Text = NotSet
        TextBox_AirFlow.ForeColor = Color.Red
        TextBox_Noise.Text = NotSet
        TextBox_Noise.ForeColor = Color.Red
        TextBox_AmbTempMax.Text = NotSet
        TextBox_AmbTempMax.ForeColor = Color.Red
        TextBox_AmbTempMin.Text = NotSet
        TextBox_AmbTempMin.ForeColor = Color.Red
        '风轮参数
        TextBox_BladesCount.Text = NotSet
        TextBox_BladesCount.ForeColor = Color.Red
        PictureBox_Photo.Image = My.Resources.None
        ' Each picture box pairs with an ID text box; the image goes back to the None resource and
        ' its ID box to "0".
        TextBox_PhotoID.Text = "0"
        PictureBox_Drawing.Image = My.Resources.None
        TextBox_DrawingID.Text = "0"
        PictureBox_WiringCH.Image = My.Resources.None
        TextBox_WiringIDCH.Text = "0"
        PictureBox_WiringEN.Image = My.Resources.None
        TextBox_WiringIDEN.Text = "0"
        PictureBox_Schematic.Image = My.Resources.None
        TextBox_SchematicID.Text = "0"
        PictureBox_NamePlate.Image = My.Resources.None
        TextBox_NamePlateID.Text = "0"
    End Sub

    ''' <summary>
    ''' Used when editing: m_OldProductInfo must already be loaded before this runs. The name box is
    ''' locked, and only Button_Rename can unlock it. The rename and check buttons and the check
    ''' label are made visible here, because FillData_Add hides or leaves them unset.
    ''' </summary>
    Private Sub FillData_Edit() '编辑,填充win用信息
        Dim TestDate() As String = New String(1) {}
        TextBox_ProductName.Text = m_OldProductInfo.BaseInfo.ProductName
        TextBox_ProductName.Enabled = False
        Button_Rename.Visible = True
        Button_Checked.Visible = True
        Label_IsChecked.Visible = True
        Label_ProductIDNo.Text = m_OldProductInfo.BaseInfo.ProductID
        ' The stored check flag picks both the label text and colour (green when checked, red when
        ' not) and the caption of Button_Checked.
        If m_OldProductInfo.IsChecked = True Then
            Label_IsChecked.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0536", "")
            Label_IsChecked.ForeColor = Color.Green
            Button_Checked.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0537", "")
        Else
            Label_IsChecked.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0538", "")
            Label_IsChecked.ForeColor = Color.Red
            Button_Checked.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0539", "")
        End If
        '基本信息
        ComboBox_ProductType.SelectedIndex = GetIDInComBox(m_OldProductInfo.BaseInfo.ProductType, ComboBox_ProductType)
        ' GetIDInComBox returns -1 when the stored code matches no item, and setting SelectedIndex
        ' to -1 leaves the combo box with nothing selected instead of raising an error.
        ComboBox_AppType.SelectedIndex = GetIDInComBox(m_OldProductInfo.BaseInfo.Application, ComboBox_AppType)
        TextBox_Size.Text = m_OldProductInfo.BaseInfo.ProductSize
        TextBox_Height.Text = m_OldProductInfo.BaseInfo.FanHeight
        TextBox_Width.Text = m_OldProductInfo.BaseInfo.FanWidth
        TextBox_Deepth.Text = m_OldProductInfo.BaseInfo.FanDeepth
        TextBox_Weight.Text = m_OldProductInfo.BaseInfo.Weight
        TextBox_Price.Text = m_OldProductInfo.BaseInfo.Price
        TextBox_ImpellerDiameter.Text = m_OldProductInfo.BaseInfo.ImpellerDiameter

        ' Only the exact strings "N/A", "2015" and "2020" select a specific button; any other
        ' value, including an empty one, falls back to the N button.
        Select Case m_OldProductInfo.BaseInfo.ErP
            Case "N/A"
                RadioButton_ErP_N.Checked = True
            Case "2015"
                RadioButton_ErP_2015.Checked = True
            Case "2020"
                RadioButton_ErP_2020.Checked = True
            Case Else
                RadioButton_ErP_N.Checked = True
        End Select

        TextBox_KFactor.Text = m_OldProductInfo.BaseInfo.KValue
        RichTextBox_Memo.Text = m_OldProductInfo.BaseInfo.Memo
        ' The change log box is rebuilt from three stored values: creation time, last modified
        ' time and the change history. Each has a Chinese label, and the history starts on its own
        ' line.
        RichTextBox_ChangeLog.Text = "创建时间：" & m_OldProductInfo.BaseInfo.CreateDate & vbCrLf & "最近修改时间：" & m_OldProductInfo.BaseInfo.LastModified & vbCrLf & "变更履历：" & vbCrLf & m_OldProductInfo.BaseInfo.ChangeLog

        '电机信息
        ComboBox_MotorType.SelectedItem = m_OldProductInfo.BaseInfo.Motortype
        TextBox_Pole.Text = m_OldProductInfo.BaseInfo.Pole
        TextBox_Capacitor.Text = m_OldProductInfo.BaseInfo.Capacitor
        ComboBox_MotorStruct.SelectedIndex = GetIDInComBox(m_OldProductInfo.BaseInfo.MotorStruct, ComboBox_MotorStruct)
        TextBox_MotorName.Text = m_OldProductInfo.BaseInfo.MotorName
        ComboBox_Control.SelectedIndex = GetIDInComBox(m_OldProductInfo.BaseInfo.Controler, ComboBox_Control)
        ComboBox_Phase.SelectedIndex = GetIDInComBox(m_OldProductInfo.BaseInfo.Phase, ComboBox_Phase)
        ' Frequency, motor type and insulation are selected with SelectedItem, so the stored value
        ' must equal a whole item, unlike the code-before-colon match GetIDInComBox does.
        ComboBox_Frequency.SelectedItem = m_OldProductInfo.BaseInfo.Frequency
        ' Connection and CableExit come straight from m_OldProductInfo rather than from BaseInfo.
        ComboBox_Connection.SelectedItem = m_OldProductInfo.Connection
        TextBox_Voltage.Text = m_OldProductInfo.BaseInfo.Voltage
        TextBox_Power.Text = m_OldProductInfo.BaseInfo.Power
        TextBox_Current.Text = m_OldProductInfo.BaseInfo.Current
        TextBox_Speed.Text = m_OldProductInfo.BaseInfo.Speed
        ComboBox_Insulation.SelectedItem = m_OldProductInfo.BaseInfo.Insulation
        ' Protection level is set through Text rather than by looking up an index.
        ComboBox_ProtectionLevel.Text = m_OldProductInfo.BaseInfo.ProtectionLevel
        ComboBox_OperationMode.SelectedIndex = GetIDInComBox(m_OldProductInfo.BaseInfo.OperationMode, ComboBox_OperationMode)
        ComboBox_CableExit.SelectedIndex = GetIDInComBox(m_OldProductInfo.CableExit, ComboBox_CableExit)
        TextBox_AirFlow.Text = m_OldProductInfo.BaseInfo.AirFlow
        TextBox_Noise.Text = m_OldProductInfo.BaseInfo.Noise
        TextBox_AmbTempMax.Text = m_OldProductInfo.BaseInfo.AmbTempMax
        TextBox_AmbTempMin.Text = m_OldProductInfo.BaseInfo.AmbTempMin

        '测试信息
        LoadTestInfo()

        '风轮参数
        ComboBox_BladeType.SelectedIndex = GetIDInComBox(m_OldProductInfo.BaseInfo.BladeType, ComboBox_BladeType)
        TextBox_BladesCount.Text = m_OldProductInfo.BaseInfo.BladesCount
        ComboBox_WheelType.SelectedIndex = GetIDInComBox(m_OldProductInfo.BaseInfo.Wheeltype, ComboBox_WheelType)
        ComboBox_InletType.SelectedIndex = GetIDInComBox(m_OldProductInfo.BaseInfo.InletType, ComboBox_InletType)
        ComboBox_Material.SelectedIndex = GetIDInComBox(m_OldProductInfo.BaseInfo.ImpellerMaterial, ComboBox_Material)
        ComboBox_Mask.SelectedIndex = GetIDInComBox(m_OldProductInfo.BaseInfo.MaskType, ComboBox_Mask)
        ComboBox_Square.SelectedIndex = GetIDInComBox(m_OldProductInfo.BaseInfo.SquarePlate, ComboBox_Square)
        ComboBox_Round.SelectedIndex = GetIDInComBox(m_OldProductInfo.BaseInfo.RoundNozzle, ComboBox_Round)
        ' The rotation label depends on product type: types 8 and 9 take string 0643, and any
        ' other type, e.g. 3, takes 0645. The combo selection below is the same in both cases.
        If m_OldProductInfo.BaseInfo.ProductType = 8 Or m_OldProductInfo.BaseInfo.ProductType = 9 Then
            Label_Rotation.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0643", "")
        Else
            Label_Rotation.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0645", "")
        End If
        ComboBox_Rotation.SelectedIndex = GetIDInComBox(m_OldProductInfo.BaseInfo.Rotation, ComboBox_Rotation)
        ComboBox_Volute.SelectedIndex = GetIDInComBox(m_OldProductInfo.BaseInfo.Volute, ComboBox_Volute)
        ComboBox_Collector.SelectedIndex = GetIDInComBox(m_OldProductInfo.BaseInfo.AirCollector, ComboBox_Collector)
        ComboBox_Chassis.SelectedIndex = GetIDInComBox(m_OldProductInfo.BaseInfo.Chassis, ComboBox_Chassis)
        ComboBox_Bracket.SelectedIndex = GetIDInComBox(m_OldProductInfo.BaseInfo.Bracket, ComboBox_Bracket)
        ComboBox_Panel.SelectedIndex = GetIDInComBox(m_OldProductInfo.BaseInfo.Panel, ComboBox_Panel)

        ''风轮附件情况
        TextBox_PhotoID.Text = m_OldProductInfo.BaseInfo.PhotoID
        ' Each attachment shows its ID in a text box and its image through Class_Function.SetImg;
        ' the same pattern repeats for drawing, wiring, schematic and nameplate.
        Class_Function.SetImg(PictureBox_Photo, m_OldProductInfo.Photo)

        TextBox_DrawingID.Text = m_OldProductInfo.BaseInfo.DrawingID
        Class_Function.SetImg(PictureBox_Drawing, m_OldProductInfo.Drawing)

        ' The interface language only decides which wiring check box is ticked: "CH" ticks the
        ' Chinese one, anything else the English one. Both wiring images and IDs are still loaded
        ' below.
        If g_language = "CH" Then
            CheckBox_WiringCH.Checked = True : CheckBox_WiringEN.Checked = False
        Else
            CheckBox_WiringCH.Checked = False : CheckBox_WiringEN.Checked = True
        End If
        TextBox_WiringIDCH.Text = m_OldProductInfo.BaseInfo.WiringID
        Class_Function.SetImg(PictureBox_WiringCH, m_OldProductInfo.Wiring)
        TextBox_WiringIDEN.Text = m_OldProductInfo.BaseInfo.WiringID_EN
        Class_Function.SetImg(PictureBox_WiringEN, m_OldProductInfo.Wiring_EN)

        TextBox_SchematicID.Text = m_OldProductInfo.BaseInfo.SchematicID
        Class_Function.SetImg(PictureBox_Schematic, m_OldProductInfo.Schematic)

        TextBox_NamePlateID.Text = m_OldProductInfo.BaseInfo.NamePlateID
        Class_Function.SetImg(PictureBox_NamePlate, m_OldProductInfo.NamePlate)
    End Sub

    ''' <summary>
    ''' Returns the index of the first item whose text before the first colon equals TypeID. For
    ''' items "0:A" and "1:B" with TypeID "1", Split gives "1" for the second item and the result is
    ''' 1. An item with no colon is compared whole, duplicates resolve to the lowest index, and -1
    ''' means no match.
    ''' </summary>
    Private Function GetIDInComBox(ByVal TypeID As String, ByVal ComBox As ComboBox) As Integer
        Dim i As Integer
        For i = 0 To ComBox.Items.Count - 1
            If Split(ComBox.Items.Item(i).ToString, ":")(0) = TypeID Then
                Return i
            End If
        Next
        Return -1
    End Function

#End Region


    ''' <summary>
    ''' The handler works as a toggle keyed on the button caption. When the caption is string 0530,
    ''' the user confirms and the name box is unlocked, with the caption switched to 0542. Any other
    ''' caption means rename mode is active; the click then restores the stored name, locks the box
    ''' again and sets the caption back. The comparison only works while both captions come from the
    ''' same LangConv strings.
    ''' </summary>
    Private Sub Button_Rename_Click(sender As System.Object, e As System.EventArgs) Handles Button_Rename.Click
        If Button_Rename.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0530", "") Then
            ' Cancelling the confirmation leaves the box locked and the caption unchanged.
            If MsgBox(Class_LanguageString.LangConv("Dialog_ProductEdit", "0540", ""), MsgBoxStyle.OkCancel + MsgBoxStyle.Question, Class_LanguageString.LangConv("Dialog_ProductEdit", "0541", "")) = MsgBoxResult.Ok Then
                TextBox_ProductName.Enabled = True
                Button_Rename.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0542", "")
            End If
        Else
            TextBox_ProductName.Text = m_OldProductInfo.BaseInfo.ProductName
            TextBox_ProductName.Enabled = False
            Button_Rename.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0530", "")
        End If
    End Sub

    ''' <summary>
    ''' Columns.Clear runs first so calling this again does not add duplicate headers. The 23
    ''' columns are, in order: 13 localized fields, eight octave bands from 63Hz to 8000Hz, LpA, and
    ''' a last localized column. LoadTestInfo fills them in exactly that order.
    ''' </summary>
    Private Sub SetTestInfoColumns()
        ListView_TestInfo.View = View.Details
        ListView_TestInfo.GridLines = True
        ListView_TestInfo.Columns.Clear()
        ListView_TestInfo.Columns.Add(Class_LanguageString.LangConv("Dialog_ProductEdit", "0543", ""), 40, HorizontalAlignment.Center)
        ListView_TestInfo.Columns.Add(Class_LanguageString.LangConv("Dialog_ProductEdit", "0544", ""), 40, HorizontalAlignment.Center)
        ListView_TestInfo.Columns.Add(Class_LanguageString.LangConv("Dialog_ProductEdit", "0545", ""), 40, HorizontalAlignment.Center)
        ListView_TestInfo.Columns.Add(Class_LanguageString.LangConv("Dialog_ProductEdit", "0546", ""), 40, HorizontalAlignment.Center)
        ListView_TestInfo.Columns.Add(Class_LanguageString.LangConv("Dialog_ProductEdit", "0547", ""), 40, HorizontalAlignment.Center)
        ListView_TestInfo.Columns.Add(Class_LanguageString.LangConv("Dialog_ProductEdit", "0548", ""), 40, HorizontalAlignment.Center)
        ListView_TestInfo.Columns.Add(Class_LanguageString.LangConv("Dialog_ProductEdit", "0549", ""), 40, HorizontalAlignment.Center)
        ListView_TestInfo.Columns.Add(Class_LanguageString.LangConv("Dialog_ProductEdit", "0550", ""), 40, HorizontalAlignment.Center)
        ListView_TestInfo.Columns.Add(Class_LanguageString.LangConv("Dialog_ProductEdit", "0551", ""), 40, HorizontalAlignment.Center)
        ListView_TestInfo.Columns.Add(Class_LanguageString.LangConv("Dialog_ProductEdit", "0552", ""), 40, HorizontalAlignment.Center)
        ListView_TestInfo.Columns.Add(Class_LanguageString.LangConv("Dialog_ProductEdit", "0553", ""), 40, HorizontalAlignment.Center)
        ListView_TestInfo.Columns.Add(Class_LanguageString.LangConv("Dialog_ProductEdit", "0554", ""), 40, HorizontalAlignment.Center)
        ListView_TestInfo.Columns.Add(Class_LanguageString.LangConv("Dialog_ProductEdit", "0555", ""), 40, HorizontalAlignment.Center)
        ListView_TestInfo.Columns.Add("63Hz", 40, HorizontalAlignment.Center)
        ListView_TestInfo.Columns.Add("125Hz", 40, HorizontalAlignment.Center)
        ListView_TestInfo.Columns.Add("250Hz", 40, HorizontalAlignment.Center)
        ListView_TestInfo.Columns.Add("500Hz", 40, HorizontalAlignment.Center)
        ListView_TestInfo.Columns.Add("1000Hz", 40, HorizontalAlignment.Center)
        ListView_TestInfo.Columns.Add("2000Hz", 40, HorizontalAlignment.Center)
        ListView_TestInfo.Columns.Add("4000Hz", 40, HorizontalAlignment.Center)
        ListView_TestInfo.Columns.Add("8000Hz", 40, HorizontalAlignment.Center)
        ListView_TestInfo.Columns.Add("LpA", 40, HorizontalAlignment.Center)
        ListView_TestInfo.Columns.Add(Class_LanguageString.LangConv("Dialog_ProductEdit", "0556", ""), 40, HorizontalAlignment.Center)

        ' Widths are fitted to the header text only, replacing the 40-pixel starting width; longer
        ' cell values can still be cut off.
        ListView_TestInfo.AutoResizeColumns(ColumnHeaderAutoResizeStyle.HeaderSize)
        ListView_TestInfo.Refresh()
    End Sub

    ''' <summary>
    ''' This builds 31 columns: 12 localized fields, then inlet octave bands 63 to 8000 plus LpA_In,
    ''' the same nine for the outlet, and the auxiliary fan column. LoadTestInfo only clears this
    ''' list and adds no rows to it.
    ''' </summary>
    Private Sub SetTestDataColumns()

        ListView_TestData.View = View.Details
        ListView_TestData.GridLines = True
        ListView_TestData.Columns.Clear()
        ListView_TestData.Columns.Add(Class_LanguageString.LangConv("Dialog_ProductEdit", "0557", ""), 40, HorizontalAlignment.Center)
        ListView_TestData.Columns.Add(Class_LanguageString.LangConv("Dialog_ProductEdit", "0558", ""), 40, HorizontalAlignment.Center)
        ListView_TestData.Columns.Add(Class_LanguageString.LangConv("Dialog_ProductEdit", "0559", ""), 40, HorizontalAlignment.Center)
        ListView_TestData.Columns.Add(Class_LanguageString.LangConv("Dialog_ProductEdit", "0560", ""), 40, HorizontalAlignment.Center)
        ListView_TestData.Columns.Add(Class_LanguageString.LangConv("Dialog_ProductEdit", "0561", ""), 40, HorizontalAlignment.Center)
        ListView_TestData.Columns.Add(Class_LanguageString.LangConv("Dialog_ProductEdit", "0562", ""), 40, HorizontalAlignment.Center)
        ListView_TestData.Columns.Add(Class_LanguageString.LangConv("Dialog_ProductEdit", "0563", ""), 40, HorizontalAlignment.Center)
        ListView_TestData.Columns.Add(Class_LanguageString.LangConv("Dialog_ProductEdit", "0564", ""), 40, HorizontalAlignment.Center)
        ListView_TestData.Columns.Add(Class_LanguageString.LangConv("Dialog_ProductEdit", "0565", ""), 40, HorizontalAlignment.Center)
        ListView_TestData.Columns.Add(Class_LanguageString.LangConv("Dialog_ProductEdit", "0566", ""), 40, HorizontalAlignment.Center)
        ListView_TestData.Columns.Add(Class_LanguageString.LangConv("Dialog_ProductEdit", "0567", ""), 40, HorizontalAlignment.Center)
        ListView_TestData.Columns.Add(Class_LanguageString.LangConv("Dialog_ProductEdit", "0568", ""), 40, HorizontalAlignment.Center)
        ListView_TestData.Columns.Add("In_63", 40, HorizontalAlignment.Center)
        ListView_TestData.Columns.Add("In_125", 40, HorizontalAlignment.Center)
        ListView_TestData.Columns.Add("In_250", 40, HorizontalAlignment.Center)
        ListView_TestData.Columns.Add("In_500", 40, HorizontalAlignment.Center)
        ListView_TestData.Columns.Add("In_1000", 40, HorizontalAlignment.Center)
        ListView_TestData.Columns.Add("In_2000", 40, HorizontalAlignment.Center)
        ListView_TestData.Columns.Add("In_4000", 40, HorizontalAlignment.Center)
        ListView_TestData.Columns.Add("In_8000", 40, HorizontalAlignment.Center)
        ListView_TestData.Columns.Add("LpA_In", 40, HorizontalAlignment.Center)
        ListView_TestData.Columns.Add("Out_63", 40, HorizontalAlignment.Center)
        ListView_TestData.Columns.Add("Out_125", 40, HorizontalAlignment.Center)
        ListView_TestData.Columns.Add("Out_250", 40, HorizontalAlignment.Center)
        ListView_TestData.Columns.Add("Out_500", 40, HorizontalAlignment.Center)
        ListView_TestData.Columns.Add("Out_1000", 40, HorizontalAlignment.Center)
        ListView_TestData.Columns.Add("Out_2000", 40, HorizontalAlignment.Center)
        ListView_TestData.Columns.Add("Out_4000", 40, HorizontalAlignment.Center)
        ListView_TestData.Columns.Add("Out_8000", 40, HorizontalAlignment.Center)
        ListView_TestData.Columns.Add("LpA_Out", 40, HorizontalAlignment.Center)
        ListView_TestData.Columns.Add("辅助风机", 40, HorizontalAlignment.Center)

        ListView_TestData.AutoResizeColumns(ColumnHeaderAutoResizeStyle.HeaderSize)
        ListView_TestData.Refresh()
    End Sub

    ''' <summary>
    ''' Shows the base type in its text box, rebuilds ListView_TestInfo from m_TestInfoData, and
    ''' sets the test label and Button_SetBase from whether that array exists. Column headers must
    ''' already exist (SetTestInfoColumns), or the subitems have no columns to appear under.
    ''' </summary>
    Private Sub LoadTestInfo()
        Dim LvItem As New ListViewItem, result1 As String = "OK"

        Dim strSQL1 As New Text.StringBuilder(4000)
        Dim strSQL As New Text.StringBuilder(4000)
        TextBox_BaseType.Text = m_OldProductInfo.BaseType '指定其他机型
        ListView_TestInfo.Items.Clear()
        ' Only Nothing takes the red "no data" branch; a zero-length array takes this branch and
        ' simply adds no rows.
        If Not IsNothing(m_TestInfoData) Then
            Label_TestInfo.ForeColor = Color.HotPink
            Label_TestInfo.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0569", "")
            For i = 0 To m_TestInfoData.Length - 1
                ' The test ID becomes the row's first cell, and every later SubItems.Add fills the
                ' next column in header order.
                LvItem = ListView_TestInfo.Items.Add(m_TestInfoData(i).TestInfo.TestID)
                ' Format turns the test date into a text such as 2019-03-05 for the year 2019,
                ' month 3, day 5.
                LvItem.SubItems.Add(Format(m_TestInfoData(i).TestInfo.TestDate, "yyyy-MM-dd"))
                LvItem.SubItems.Add(m_TestInfoData(i).TestInfo.Tester)
                LvItem.SubItems.Add(m_TestInfoData(i).TestInfo.Connection)
                LvItem.SubItems.Add(m_TestInfoData(i).TestInfo.Voltage)
                LvItem.SubItems.Add(m_TestInfoData(i).TestInfo.Frequency)
                LvItem.SubItems.Add(m_TestInfoData(i).TestInfo.Capacitor)
                LvItem.SubItems.Add(m_TestInfoData(i).TestInfo.OutletSize)
                LvItem.SubItems.Add(m_TestInfoData(i).TestInfo.OutletArea)
                LvItem.SubItems.Add(m_TestInfoData(i).TestInfo.Temperature)
                LvItem.SubItems.Add(m_TestInfoData(i).TestInfo.Humidity)
                LvItem.SubItems.Add(m_TestInfoData(i).TestInfo.BaroPressure)
                LvItem.SubItems.Add(m_TestInfoData(i).TestInfo.Density)
                ' The octave band levels, from 63 Hz to 8000 Hz, then the A-weighted total, fill
                ' the 63Hz to LpA columns.
                LvItem.SubItems.Add(m_TestInfoData(i).TestInfo.Lp_B.L_Octave.F63)
                LvItem.SubItems.Add(m_TestInfoData(i).TestInfo.Lp_B.L_Octave.F125)
                LvItem.SubItems.Add(m_TestInfoData(i).TestInfo.Lp_B.L_Octave.F250)
                LvItem.SubItems.Add(m_TestInfoData(i).TestInfo.Lp_B.L_Octave.F500)
                LvItem.SubItems.Add(m_TestInfoData(i).TestInfo.Lp_B.L_Octave.F1000)
                LvItem.SubItems.Add(m_TestInfoData(i).TestInfo.Lp_B.L_Octave.F2000)
                LvItem.SubItems.Add(m_TestInfoData(i).TestInfo.Lp_B.L_Octave.F4000)
                LvItem.SubItems.Add(m_TestInfoData(i).TestInfo.Lp_B.L_Octave.F8000)
                LvItem.SubItems.Add(m_TestInfoData(i).TestInfo.Lp_B.LA)
                LvItem.SubItems.Add(m_TestInfoData(i).TestInfo.Memo)
            Next
            ' The resize runs again after the rows are added, but it still fits to header text,
            ' not to cell contents.
            ListView_TestInfo.AutoResizeColumns(ColumnHeaderAutoResizeStyle.HeaderSize)
            ListView_TestInfo.Refresh()
            ' When test data exists, the set-base button is enabled only if a base type is already
            ' stored. In VB, a Nothing BaseType also compares equal to "" here, so it disables the
            ' button too.
            If m_OldProductInfo.BaseType = "" Then
                Button_SetBase.Enabled = False
            Else
                Button_SetBase.Enabled = True
            End If
        Else
            Label_TestInfo.ForeColor = Color.Red
            Label_TestInfo.Text = Class_LanguageString.LangConv("Dialog_ProductEdit", "0570", "")
            ' Without test data the button is always enabled, whatever BaseType holds.
            Button_SetBase.Enabled = True
        End If
        ' The detail list is emptied on every load, so rows from an earlier product never stay on
        ' screen.
        ListView_TestData.Items.Clear()

    End Sub

End Class
