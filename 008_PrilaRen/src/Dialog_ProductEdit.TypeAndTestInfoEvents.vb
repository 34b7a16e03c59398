' Drives the product edit dialog's dependent inputs, image imports and test-record list. Product
' type, motor type and phase selections enable or disable related controls, and force disabled
' ones to their N/A entries. Photo, drawing and wiring imports check the file's real format, store
' the image through g_MZFan.AddGraph, show it, and append it to the matching global g_Graph_*
' array. Empty text inputs swap to and from the NotSet placeholder as focus moves. The test list
' loads, edits and deletes records through m_TestInfoData and g_MZFan, and IsProductInfoChanged
' compares the current UI against m_OldProductInfo.
Imports System.Data.OleDb
Imports System.Windows.Forms.DataVisualization.Charting
Imports Excel = Microsoft.Office.Interop.Excel

Partial Public Class Dialog_ProductEdit
    Inherits Form

    ''' <summary>
    ''' Reports whether the UI holds edits. NewInfo starts from m_OldProductInfo,
    ''' GetProductInfoFromUI fills it from the controls, and the fields are then compared one by
    ''' one, returning True at the first difference.
    ''' </summary>
    Private Function IsProductInfoChanged() As Boolean
        Dim NewInfo As Class_MZProduct.ProductExtendInfo

        ' In Add mode there is no stored product to compare against, so the dialog always counts
        ' as changed.
        If m_Action = "Add" Then Return True

        NewInfo = m_OldProductInfo
        GetProductInfoFromUI(NewInfo)

        With NewInfo
            If .BaseInfo.ProductName <> m_OldProductInfo.BaseInfo.ProductName Then Return True
            If .BaseInfo.Application <> m_OldProductInfo.BaseInfo.Application Then Return True
            If .BaseInfo.Motortype <> m_OldProductInfo.BaseInfo.Motortype Then Return True
            If .BaseInfo.ProductType <> m_OldProductInfo.BaseInfo.ProductType Then Return True
            If .BaseInfo.ProductSize <> m_OldProductInfo.BaseInfo.ProductSize Then Return True

            If .BaseInfo.Phase <> m_OldProductInfo.BaseInfo.Phase Then Return True
            If .BaseInfo.Pole <> m_OldProductInfo.BaseInfo.Pole Then Return True
            If .BaseInfo.Voltage <> m_OldProductInfo.BaseInfo.Voltage Then Return True
            If .BaseInfo.Frequency <> m_OldProductInfo.BaseInfo.Frequency Then Return True
            If .BaseInfo.Power <> m_OldProductInfo.BaseInfo.Power Then Return True
            If .BaseInfo.Current <> m_OldProductInfo.BaseInfo.Current Then Return True
            If .BaseInfo.AirFlow <> m_OldProductInfo.BaseInfo.AirFlow Then Return True
            If .BaseInfo.Speed <> m_OldProductInfo.BaseInfo.Speed Then Return True
            If .BaseInfo.Capacitor <> m_OldProductInfo.BaseInfo.Capacitor Then Return True
            If .BaseInfo.Noise <> m_OldProductInfo.BaseInfo.Noise Then Return True
            If .BaseInfo.AmbTempMin <> m_OldProductInfo.BaseInfo.AmbTempMin Then Return True
            If .BaseInfo.AmbTempMax <> m_OldProductInfo.BaseInfo.AmbTempMax Then Return True
            If .BaseInfo.Weight <> m_OldProductInfo.BaseInfo.Weight Then Return True
            If .BaseInfo.Insulation <> m_OldProductInfo.BaseInfo.Insulation Then Return True
            If .BaseInfo.ProtectionLevel <> m_OldProductInfo.BaseInfo.ProtectionLevel Then Return True
            If .BaseInfo.OperationMode <> m_OldProductInfo.BaseInfo.OperationMode Then Return True
            If .BaseInfo.ErP <> m_OldProductInfo.BaseInfo.ErP Then Return True
            If .BaseInfo.Wheeltype <> m_OldProductInfo.BaseInfo.Wheeltype Then Return True
            If .BaseInfo.BladeType <> m_OldProductInfo.BaseInfo.BladeType Then Return True
            If .BaseInfo.InletType <> m_OldProductInfo.BaseInfo.InletType Then Return True
            If .BaseInfo.BladesCount <> m_OldProductInfo.BaseInfo.BladesCount Then Return True
            If .BaseInfo.MaskType <> m_OldProductInfo.BaseInfo.MaskType Then Return True
            If .BaseInfo.SquarePlate <> m_OldProductInfo.BaseInfo.SquarePlate Then Return True
            If .BaseInfo.RoundNozzle <> m_OldProductInfo.BaseInfo.RoundNozzle Then Return True
            If .BaseInfo.Rotation <> m_OldProductInfo.BaseInfo.Rotation Then Return True
            If .BaseInfo.Volute <> m_OldProductInfo.BaseInfo.Volute Then Return True
            If .BaseInfo.AirCollector <> m_OldProductInfo.BaseInfo.AirCollector Then Return True
            If .BaseInfo.Chassis <> m_OldProductInfo.BaseInfo.Chassis Then Return True
            If .BaseInfo.Bracket <> m_OldProductInfo.BaseInfo.Bracket Then Return True
            If .BaseInfo.Panel <> m_OldProductInfo.BaseInfo.Panel Then Return True
            If .BaseInfo.Controler <> m_OldProductInfo.BaseInfo.Controler Then Return True
            If .BaseInfo.ImpellerMaterial <> m_OldProductInfo.BaseInfo.ImpellerMaterial Then Return True
            If .BaseInfo.Price <> m_OldProductInfo.BaseInfo.Price Then Return True

            ' Memo is compared after Trim, so "abc " against "abc" is not a change; only
            ' differences inside the text count.
            If .BaseInfo.Memo.Trim() <> m_OldProductInfo.BaseInfo.Memo.Trim() Then Return True

            If .BaseInfo.PhotoID <> m_OldProductInfo.BaseInfo.PhotoID Then Return True
            If .BaseInfo.WiringID <> m_OldProductInfo.BaseInfo.WiringID Then Return True
            If .BaseInfo.WiringID_EN <> m_OldProductInfo.BaseInfo.WiringID_EN Then Return True
            If .BaseInfo.DrawingID <> m_OldProductInfo.BaseInfo.DrawingID Then Return True
            If .BaseInfo.SchematicID <> m_OldProductInfo.BaseInfo.SchematicID Then Return True
            If .BaseInfo.NamePlateID <> m_OldProductInfo.BaseInfo.NamePlateID Then Return True

            If .BaseInfo.FanHeight <> m_OldProductInfo.BaseInfo.FanHeight Then Return True
            If .BaseInfo.FanWidth <> m_OldProductInfo.BaseInfo.FanWidth Then Return True
            If .BaseInfo.FanDeepth <> m_OldProductInfo.BaseInfo.FanDeepth Then Return True
            If .BaseInfo.ImpellerDiameter <> m_OldProductInfo.BaseInfo.ImpellerDiameter Then Return True
            If .BaseInfo.MotorStruct <> m_OldProductInfo.BaseInfo.MotorStruct Then Return True
            If .BaseInfo.MotorName <> m_OldProductInfo.BaseInfo.MotorName Then Return True
            If .BaseInfo.KValue <> m_OldProductInfo.BaseInfo.KValue Then Return True

            ' Connection and CableExit sit on the extended info itself rather than on BaseInfo, so
            ' they are checked separately.
            If .Connection <> m_OldProductInfo.Connection Then Return True
            If .CableExit <> m_OldProductInfo.CableExit Then Return True
        End With

        ' Reached only when every compared field matches the stored values.
        Return False
    End Function

    ''' <summary>
    ''' Items read "ID:Name", and only the ID before the colon picks the branch. IDs 8 and 9 get
    ''' blade, mask, plate and nozzle inputs and the "Rotation_A" names. All other IDs get wheel,
    ''' inlet and housing-part inputs and the "Rotation_C" names.
    ''' </summary>
    Private Sub ComboBox_ProductType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_ProductType.SelectedIndexChanged
        Dim Rotation As Integer

        ' Saved first because Items.Clear below drops the selection. Both rotation lists hold IDs
        ' 0 and 1, so restoring the index keeps the same ID under the new wording.
        Rotation = ComboBox_Rotation.SelectedIndex

        ' The split prefix is a string compared with a number, so an item "8:..." yields "8" and
        ' matches 8.
        If Split(ComboBox_ProductType.SelectedItem.ToString(), ":")(0) = 8 Or Split(ComboBox_ProductType.SelectedItem.ToString(), ":")(0) = 9 Then            '轴流风机
            Label_WheelMaterial.Text = LangConv("Dialog_ProductEdit", "0642", "")       '叶轮材质
            Label_Rotation.Text = LangConv("Dialog_ProductEdit", "0643", "")            '旋转方向

            ComboBox_Rotation.Enabled = True
            ComboBox_Rotation.Items.Clear()
            ComboBox_Rotation.Items.AddRange({"0:" & TypeID2Name(0, "Rotation_A", ""), "1:" & TypeID2Name(1, "Rotation_A", "")})
            ComboBox_Rotation.SelectedIndex = Rotation

            ComboBox_BladeType.Enabled = True
            TextBox_BladesCount.Enabled = True
            ComboBox_WheelType.Enabled = False
            ' Disabled lists are forced to their N/A item so hidden controls do not carry stale
            ' choices into the saved product. Wheel and inlet lists use ID 0 for N/A, while the
            ' housing-part lists use 99.
            ComboBox_WheelType.SelectedItem = "0:N/A"
            ComboBox_InletType.Enabled = False
            ComboBox_InletType.SelectedItem = "0:N/A"

            ComboBox_Mask.Enabled = True
            ComboBox_Square.Enabled = True
            ComboBox_Round.Enabled = True
            ComboBox_Volute.Enabled = False
            ComboBox_Volute.SelectedItem = "99:N/A"
            ComboBox_Collector.Enabled = False
            ComboBox_Collector.SelectedItem = "99:N/A"
            ComboBox_Chassis.Enabled = False
            ComboBox_Chassis.SelectedItem = "99:N/A"
            ComboBox_Bracket.Enabled = False
            ComboBox_Bracket.SelectedItem = "99:N/A"
            ComboBox_Panel.Enabled = False
            ComboBox_Panel.SelectedItem = "99:N/A"

            ' These types take no K value, so the box is locked and reset to 0.
            TextBox_KFactor.Enabled = False
            TextBox_KFactor.Text = 0
        Else
            ComboBox_BladeType.Enabled = False
            ComboBox_BladeType.SelectedItem = "0:N/A"
            ' Blade count stays editable here but is reset to "0" on every switch into this
            ' branch.
            TextBox_BladesCount.Enabled = True
            TextBox_BladesCount.Text = "0"
            ComboBox_WheelType.SelectedItem = "0:N/A"
            ComboBox_WheelType.Enabled = True
            ComboBox_InletType.Enabled = True
            Label_WheelMaterial.Text = LangConv("Dialog_ProductEdit", "0644", "")       '风道材质
            Label_Rotation.Text = LangConv("Dialog_ProductEdit", "0645", "")            '出风口方式

            ComboBox_Rotation.Enabled = True
            ComboBox_Rotation.Items.Clear()
            ComboBox_Rotation.Items.AddRange({"0:" & TypeID2Name(0, "Rotation_C", ""), "1:" & TypeID2Name(1, "Rotation_C", "")})
            ComboBox_Rotation.SelectedIndex = Rotation

            ComboBox_Mask.Enabled = False
            ComboBox_Mask.SelectedItem = "0:N/A"
            ComboBox_Square.Enabled = False
            ComboBox_Square.SelectedItem = "99:N/A"
            ComboBox_Round.Enabled = False
            ComboBox_Round.SelectedItem = "99:N/A"
            ComboBox_Volute.Enabled = True
            ComboBox_Collector.Enabled = True
            ComboBox_Chassis.Enabled = True
            ComboBox_Bracket.Enabled = True
            ComboBox_Panel.Enabled = True

            ' Within the non-axial branch, only IDs 6 and 2 may enter a K value. Every other ID
            ' gets it locked at 0.
            If Split(ComboBox_ProductType.SelectedItem.ToString(), ":")(0) = 6 Or Split(ComboBox_ProductType.SelectedItem.ToString(), ":")(0) = 2 Then      '暖通风机的K值可以输入
                TextBox_KFactor.Enabled = True
            Else
                TextBox_KFactor.Enabled = False
                TextBox_KFactor.Text = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the frequency list per motor type: AC offers 50, 60 and 50/60 with no preset
    ''' choice, EC offers only 50/60 preselected, and DC offers a disabled N/A. EC and DC also zero
    ''' the capacitor and force connection and cable exit to N/A. A motor type text other than these
    ''' three leaves the controls as they were.
    ''' </summary>
    Private Sub ComboBox_MotorType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_MotorType.SelectedIndexChanged
        Dim ErrMsg As String

        ErrMsg = ""

        ' In the AC branch, the capacitor is enabled only when a phase is selected and the
        ' selected phase's count is 1.
        If ComboBox_MotorType.SelectedItem.ToString() = "AC" Then
            If IsNothing(ComboBox_Phase.SelectedItem) = False Then
                Dim Phase As Integer

                ' The phase ID is the prefix of the selected item. It is passed as text to
                ' GetPowerPhase_ByID, whose result of 1 is what unlocks the capacitor.
                Phase = Split(ComboBox_Phase.SelectedItem.ToString(), ":")(0)

                If g_MZFan.GetPowerPhase_ByID(CStr(Phase), ErrMsg) = 1 Then
                    TextBox_Capacitor.Enabled = True
                End If
            End If

            ComboBox_Control.Enabled = False
            ComboBox_Control.SelectedItem = "0:N/A"
            ComboBox_Frequency.Enabled = True
            ComboBox_Frequency.Items.Clear()
            ComboBox_Frequency.Items.AddRange({"50", "60", "50/60"})

            ComboBox_Connection.Enabled = True
            ComboBox_CableExit.Enabled = True
        ElseIf ComboBox_MotorType.SelectedItem.ToString() = "EC" Then
            ComboBox_Control.Enabled = True
            TextBox_Capacitor.Enabled = False
            TextBox_Capacitor.Text = "0"
            ComboBox_Frequency.Enabled = True
            ComboBox_Frequency.Items.Clear()
            ComboBox_Frequency.Items.Add("50/60")
            ComboBox_Frequency.SelectedIndex = 0

            ComboBox_Connection.Enabled = False
            ComboBox_Connection.SelectedItem = "N/A"
            ComboBox_CableExit.Enabled = False
            ComboBox_CableExit.SelectedItem = "0:N/A"
        ElseIf ComboBox_MotorType.SelectedItem.ToString() = "DC" Then
            ComboBox_Control.Enabled = True
            TextBox_Capacitor.Enabled = False
            TextBox_Capacitor.Text = "0"
            ComboBox_Frequency.Enabled = False
            ComboBox_Frequency.Items.Clear()
            ComboBox_Frequency.Items.Add("N/A")
            ComboBox_Frequency.SelectedIndex = 0

            ComboBox_Connection.Enabled = False
            ComboBox_Connection.SelectedItem = "N/A"
            ComboBox_CableExit.Enabled = False
            ComboBox_CableExit.SelectedItem = "0:N/A"
        End If
    End Sub

    ''' <summary>
    ''' Resolves the phase count for the selected phase ID and sets the capacitor, cable exit and
    ''' connection inputs. It reads both the phase and motor type selections, so both combo boxes
    ''' need a selected item when this fires.
    ''' </summary>
    Private Sub ComboBox_Phase_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Phase.SelectedIndexChanged
        Dim Ret As Integer
        Dim PhaseID As Integer
        Dim ErrMsg As String

        ErrMsg = "OK"
        PhaseID = Split(ComboBox_Phase.SelectedItem.ToString(), ":")(0)

        Ret = g_MZFan.GetPowerPhase_ByID(CStr(PhaseID), ErrMsg)

        ' AC with a phase count of 1 needs a capacitor, so the capacitor is enabled, cable exit
        ' defaults to ID 1, and connection is fixed at N/A.
        If Ret = 1 And ComboBox_MotorType.SelectedItem.ToString() = "AC" Then
            TextBox_Capacitor.Enabled = True
            ComboBox_CableExit.Enabled = True
            ComboBox_CableExit.SelectedItem = "1:" & TypeID2Name(1, "CableExit", "")
            ComboBox_Connection.Enabled = False
            ComboBox_Connection.SelectedItem = "N/A"
        ElseIf ComboBox_MotorType.SelectedItem.ToString() = "EC" Or ComboBox_MotorType.SelectedItem.ToString() = "DC" Then
            ComboBox_CableExit.Enabled = False
            ComboBox_CableExit.SelectedItem = "0:N/A"
            ComboBox_Connection.Enabled = False
            ComboBox_Connection.SelectedItem = "N/A"
            TextBox_Capacitor.Enabled = False
            TextBox_Capacitor.Text = "0"
        Else
            ' Any other case, such as AC with a phase count other than 1, uses a connection type
            ' defaulting to "Y" and no capacitor.
            ComboBox_CableExit.Enabled = True
            ComboBox_CableExit.SelectedItem = "1:" & TypeID2Name(1, "CableExit", "")
            ComboBox_Connection.Enabled = True
            ComboBox_Connection.SelectedItem = "Y"
            TextBox_Capacitor.Enabled = False
            TextBox_Capacitor.Text = "0"
        End If
    End Sub

    ''' <summary>
    ''' The dialog filter only narrows the listed files by extension. GetImgFormat then checks the
    ''' chosen file's actual format, and anything other than PNG or EMF is refused before any UI or
    ''' database change.
    ''' </summary>
    Private Sub Button_ImportPhoto_Click(sender As Object, e As EventArgs) Handles Button_ImportPhoto.Click
        Dim openDialog As New OpenFileDialog()
        Dim PicFile As String
        Dim PhotoID As Integer
        Dim PhotoDesc As String
        Dim FileFormat As String

        'Display the Dialog
        openDialog.Filter = "Picture File|*.emf;*.png"
        If openDialog.ShowDialog() = DialogResult.OK Then

            PicFile = openDialog.FileName

            FileFormat = GetImgFormat(PicFile)
            If FileFormat <> "PNG" And FileFormat <> "EMF" Then
                MsgBox("导入失败，导入图形文件格式必须为PNG或者EMF，而当前指定的图片文件格式为：" & FileFormat)
                Exit Sub
            End If

            '将选定的图片导入到UI中显示
            SetImg(PictureBox_Photo, PicFile)
            ' Cleared so a background image set on the box does not remain behind the imported
            ' picture.
            PictureBox_Photo.BackgroundImage = Nothing
            TextBox_PhotoName.Text = PicFile

            '将选定的图片文件更新到数据库中，并记录对应的PhotoID
            PhotoDesc = "Add for " & TextBox_ProductName.Text & " on " & Now
            ' AddGraph returns the new graph ID, and a negative value means failure. On failure
            ' the handler stops before the global array is touched, although the preview above has
            ' already been updated.
            PhotoID = g_MZFan.AddGraph(EnumGraphType.Photo, PicFile, PhotoDesc)
            If PhotoID >= 0 Then
                TextBox_PhotoID.Text = CStr(PhotoID)
            Else
                MsgBox(LangConv("Dialog_ProductEdit", "0646", ""))     ' "图档操作失败." )
                Exit Sub
            End If

            '将选定的图片加入到全局变量数组 g_Graph_Photo 内
            If IsNothing(g_Graph_Photo) = False Then
                Dim i As Integer

                ' The array grows by one slot. For example, an upper bound of 4 (five entries)
                ' becomes 5, and the new photo is written at index 5 with its existing entries
                ' kept.
                i = g_Graph_Photo.GetUpperBound(0)
                ReDim Preserve g_Graph_Photo(i + 1)
                g_Graph_Photo(i + 1).GraphID = CStr(PhotoID)
                g_Graph_Photo(i + 1).GraphDesc = PhotoDesc
                g_Graph_Photo(i + 1).GraphFile = PicFile
            End If
        End If
    End Sub

    ''' <summary>
    ''' Follows the same check, preview, store and append sequence as the photo import, using the
    ''' Drawing graph type and the drawing controls.
    ''' </summary>
    Private Sub Button_ImportDrawing_Click(sender As Object, e As EventArgs) Handles Button_ImportDrawing.Click
        Dim openDialog As New OpenFileDialog()
        Dim PicFile As String
        Dim DrawingID As Integer
        Dim DrawingDesc As String
        Dim FileFormat As String

        'Display the Dialog
        openDialog.Filter = "Picture File|*.emf;*.png"
        If openDialog.ShowDialog() = DialogResult.OK Then

            PicFile = openDialog.FileName
            FileFormat = GetImgFormat(PicFile)
            If FileFormat <> "PNG" And FileFormat <> "EMF" Then
                MsgBox("导入失败，导入图形文件格式必须为PNG或者EMF，而当前指定的图片文件格式为：" & FileFormat)
                Exit Sub
            End If

            '将选定的图片导入到UI中显示
            SetImg(PictureBox_Drawing, PicFile)
            PictureBox_Drawing.BackgroundImage = Nothing
            TextBox_DrawingName.Text = PicFile

            '将选定的图片文件更新到数据库中，并记录对应的DrawingID
            DrawingDesc = "Add for " & TextBox_ProductName.Text & " on " & Now
            ' A negative ID signals failure and stops the import before g_Graph_Drawing is
            ' extended.
            DrawingID = g_MZFan.AddGraph(EnumGraphType.Drawing, PicFile, DrawingDesc)
            If DrawingID >= 0 Then
                TextBox_DrawingID.Text = CStr(DrawingID)
            Else
                MsgBox(LangConv("Dialog_ProductEdit", "0646", ""))          '"图档操作失败."
                Exit Sub
            End If

            '将选定的图片加入到全局变量数组 g_Graph_Drawing 内
            If IsNothing(g_Graph_Drawing) = False Then
                Dim i As Integer

                ' Extends g_Graph_Drawing by one slot, keeping its entries, and fills the new last
                ' index with this drawing.
                i = g_Graph_Drawing.GetUpperBound(0)
                ReDim Preserve g_Graph_Drawing(i + 1)
                g_Graph_Drawing(i + 1).GraphID = CStr(DrawingID)
                g_Graph_Drawing(i + 1).GraphDesc = DrawingDesc
                g_Graph_Drawing(i + 1).GraphFile = PicFile
            End If
        End If
    End Sub

    ''' <summary>
    ''' Differs from the photo and drawing imports in that the graph is stored first, and the
    ''' preview and ID fields are filled only after AddGraph succeeds.
    ''' </summary>
    Private Sub Button_ImportWiring_Click(sender As Object, e As EventArgs) Handles Button_ImportWiring.Click
        Dim openDialog As New OpenFileDialog()
        Dim PicFile As String
        Dim WiringID As Integer
        Dim WiringDesc As String
        Dim FileFormat As String

        'Display the Dialog
        openDialog.Filter = "Picture File|*.emf;*.png"
        If openDialog.ShowDialog() = DialogResult.OK Then

            PicFile = openDialog.FileName
            FileFormat = GetImgFormat(PicFile)
            If FileFormat <> "PNG" And FileFormat <> "EMF" Then
                MsgBox("导入失败，导入图形文件格式必须为PNG或者EMF，而当前指定的图片文件格式为：" & FileFormat)
                Exit Sub
            End If

            '将选定的图片文件更新到数据库中，并记录对应的WiringID
            WiringDesc = "Add for " & TextBox_ProductName.Text & " on " & Now
            ' Graph type is passed as the literal 2 rather than an EnumGraphType member.
            WiringID = g_MZFan.AddGraph(2, PicFile, WiringDesc)
            If WiringID >= 0 Then
                ' The checkbox decides which slot receives the new ID and preview: checked fills
                ' the Chinese wiring fields, unchecked the English ones. Both slots share one file
                ' name box, which shows the last import.
                If CheckBox_WiringCH.Checked = True Then
                    '将选定的图片导入到UI中（中文接线图片）显示
                    SetImg(PictureBox_WiringCH, PicFile)
                    TextBox_WiringIDCH.Text = CStr(WiringID)
                Else
                    '将选定的图片导入到UI中（英文接线图片）显示
                    SetImg(PictureBox_WiringEN, PicFile)
                    TextBox_WiringIDEN.Text = CStr(WiringID)
                End If
                TextBox_WiringName.Text = PicFile
            Else
                MsgBox(LangConv("Dialog_ProductEdit", "0646", ""))          '"图档操作失败."
                Exit Sub
            End If

            '将选定的图片加入到全局变量数组 g_Graph_Wiring内
            If IsNothing(g_Graph_Wiring) = False Then
                Dim i As Integer

                ' Appends this wiring entry at a new last index, so later lookups in
                ' g_Graph_Wiring can find the ID returned by AddGraph.
                i = g_Graph_Wiring.GetUpperBound(0)
                ReDim Preserve g_Graph_Wiring(i + 1)
                g_Graph_Wiring(i + 1).GraphID = CStr(WiringID)
                g_Graph_Wiring(i + 1).GraphDesc = WiringDesc
                g_Graph_Wiring(i + 1).GraphFile = PicFile
            End If
        End If
    End Sub

    ''' <summary>
    ''' Together with the LostFocus handler, this gives a placeholder cycle: on entering a box that
    ''' shows NotSet, the box is emptied and the text turns black for typing. sender is late-bound,
    ''' so the same code serves both TextBox and RichTextBox.
    ''' </summary>
    Private Sub Input_GotFocus(sender As Object, e As EventArgs) Handles _
        TextBox_ProductName.GotFocus, TextBox_Power.GotFocus, TextBox_Speed.GotFocus, TextBox_Current.GotFocus, TextBox_Voltage.GotFocus,
        TextBox_Capacitor.GotFocus, TextBox_Pole.GotFocus, TextBox_AmbTempMax.GotFocus, TextBox_AmbTempMin.GotFocus, TextBox_Noise.GotFocus,
        TextBox_AirFlow.GotFocus, TextBox_Price.GotFocus, TextBox_Weight.GotFocus, TextBox_Size.GotFocus, TextBox_BladesCount.GotFocus,
        TextBox_PhotoID.GotFocus, TextBox_DrawingID.GotFocus, TextBox_WiringIDCH.GotFocus, TextBox_BaseType.GotFocus, RichTextBox_Memo.GotFocus,
        TextBox_SchematicID.GotFocus, TextBox_NamePlateID.GotFocus, TextBox_Deepth.GotFocus, TextBox_Width.GotFocus, TextBox_Height.GotFocus,
        TextBox_MotorName.GotFocus, TextBox_WiringIDEN.GotFocus, TextBox_ImpellerDiameter.GotFocus, TextBox_KFactor.GotFocus

        If sender.Text = NotSet Then
            sender.Clear()
            sender.ForeColor = Color.Black
        End If

    End Sub

    Private Sub TextBox_ProductName_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        TextBox_ProductName.LostFocus, TextBox_Power.LostFocus, TextBox_Speed.LostFocus, TextBox_Current.LostFocus, TextBox_Voltage.LostFocus,
        TextBox_Capacitor.LostFocus, TextBox_Pole.LostFocus, TextBox_AmbTempMax.LostFocus, TextBox_AmbTempMin.LostFocus, TextBox_Noise.LostFocus,
        TextBox_AirFlow.LostFocus, TextBox_Price.LostFocus, TextBox_Weight.LostFocus, TextBox_Size.LostFocus, TextBox_BladesCount.LostFocus,
        TextBox_PhotoID.LostFocus, TextBox_DrawingID.LostFocus, TextBox_WiringIDCH.LostFocus, TextBox_BaseType.LostFocus, RichTextBox_Memo.LostFocus,
        TextBox_SchematicID.LostFocus, TextBox_NamePlateID.LostFocus, TextBox_Deepth.LostFocus, TextBox_Width.LostFocus, TextBox_Height.LostFocus,
        TextBox_MotorName.LostFocus, TextBox_WiringIDEN.LostFocus, TextBox_ImpellerDiameter.LostFocus, TextBox_KFactor.LostFocus

        ' A box left empty gets NotSet back in red, so other code reading these controls can see
        ' NotSet rather than an empty string. Whitespace-only text is not empty and stays as
        ' typed.
        If sender.Text = "" Then
            sender.Text = NotSet
            sender.ForeColor = Color.Red
        End If
    End Sub

    ''' <summary>
    ''' Loads the data for the test whose ID is in the first column of the first selected row. The
    ''' Try catches the case where a click lands with nothing selected, where SelectedItems(0)
    ''' throws, as well as any error from LoadTestData.
    ''' </summary>
    Private Sub ListView_TestInfo_Click(sender As Object, e As EventArgs) Handles ListView_TestInfo.Click
        Dim TestID As String

        Try
            TestID = ListView_TestInfo.SelectedItems(0).SubItems(0).Text()
            LoadTestData(TestID)
        Catch Ex As Exception
            MsgBox(Ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Finds the test record matching the selected row's ID in m_TestInfoData and edits it in a
    ''' modal dialog. Only an OK result writes the edited info back and redraws the list. The loop
    ''' scans every entry, so each record sharing that ID opens its own dialog.
    ''' </summary>
    Private Sub ListView_TestInfo_DoubleClick(sender As Object, e As EventArgs) Handles ListView_TestInfo.DoubleClick
        Dim ErrMsg As String = ""
        Dim TestID As String

        TestID = ListView_TestInfo.SelectedItems(0).SubItems(0).Text()

        For i As Integer = 0 To m_TestInfoData.Length - 1
            If m_TestInfoData(i).TestInfo.TestID = TestID Then
                Dim DialogTestInfoEdit As Dialog_TestInfoEdit

                DialogTestInfoEdit = New Dialog_TestInfoEdit(m_TestInfoData(i).TestInfo)
                If DialogTestInfoEdit.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    m_TestInfoData(i).TestInfo = DialogTestInfoEdit.m_TestInfo
                    LoadTestInfo()
                End If
            End If
        Next
    End Sub

    Private Sub ListView_TestInfo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListView_TestInfo.SelectedIndexChanged
        ' Deleting is allowed only with a row selected and TextBox_BaseType holding exactly empty
        ' text.
        If ListView_TestInfo.SelectedItems.Count > 0 And TextBox_BaseType.Text = "" Then
            Button_DelInfo.Enabled = True
        Else
            Button_DelInfo.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Deletes the selected test record after confirmation. DelTestInfoByID returns 0 on success;
    ''' any other value shows the returned ErrMsg and leaves the list untouched.
    ''' </summary>
    Private Sub Button_DelInfo_Click(sender As Object, e As EventArgs) Handles Button_DelInfo.Click
        Dim Ret As Integer
        Dim ErrMsg As String

        ErrMsg = "OK"

        If ListView_TestInfo.SelectedItems.Count > 0 Then
            If MsgBox(LangConv("Dialog_ProductEdit", "0647", ""), MsgBoxStyle.OkCancel, LangConv("Dialog_ProductEdit", "0648", "")) = MsgBoxResult.Ok Then      'Delete the selected Testinfo? ' Delete TestData Confirm
                Dim TestID As String
                TestID = ListView_TestInfo.SelectedItems(0).SubItems(0).Text()
                Ret = g_MZFan.DelTestInfoByID(TestID, ErrMsg)
                If Ret = 0 Then
                    ListView_TestInfo.Items.Clear()
                    ' Reloads m_TestInfoData from the database by the stored product name and
                    ' type, not the UI values, so a rename typed but not yet saved does not hide
                    ' the remaining records.
                    g_MZFan.GetProductTestInfoData(m_OldProductInfo.BaseInfo.ProductName, m_OldProductInfo.BaseInfo.ProductType, m_TestInfoData, ErrMsg)
                    MsgBox(LangConv("Dialog_ProductEdit", "0649", ""))  'Delete TestData Completed
                    LoadTestInfo()
                    ' The deleted record's data rows are cleared and the label is reset to a
                    ' prompt. The delete button is disabled because the rebuilt list has no
                    ' selection.
                    ListView_TestData.Items.Clear()
                    Label_TestData.Text = LangConv("Dialog_ProductEdit", "0650", "")        'Please select TestInfo first
                    Button_DelInfo.Enabled = False
                Else
                    MsgBox("Delete operation failed! -> " + ErrMsg)
                End If
            End If
        End If
    End Sub

End Class
