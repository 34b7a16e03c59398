''' <summary>
''' Modal dialog for editing an EC product's packing-box specification: nameplate ratings, supply
''' voltage, the bilingual text fields of a PackSpecData_EC record and a nameplate PNG picture. The
''' constructor stores the caller's values in m_SpecValues, and the Load handler copies them into
''' the text boxes. The OK handler validates, gathers the boxes into a copy with GetSet and asks
''' IsSpecChanged whether anything differs; only then does it replace m_SpecValues and call
''' SaveInfoToDB. TextBox_NamePlate starts empty and only the import button fills it, so a non-empty
''' value there marks a newly chosen picture. Saving goes through MyGlobal.g_MZFan.
''' </summary>
Public Class Dialog_ECSpecforPack
    ''' <summary>
    ''' Bundles the nameplate ratings and picture path, kept as plain strings, with the database
    ''' record the dialog edits. Because it is a structure, assigning it copies its fields, which
    ''' lets OK_Button_Click edit a copy while m_SpecValues still holds the loaded values.
    ''' </summary>
    Public Structure PackSpecForEC
        Public SupplyVoltage As String
        Public Nvoltage As String       ' 铭牌电压
        Public Ncurrent As String       ' 铭牌电流
        Public Npower As String         ' 铭牌功率
        Public Nspeed As String         ' 铭牌转速
        Public NamePlatePic As String   ' 铭牌图文件
        ''' <summary>
        ''' Its NamePlateID decides the save path: 0 means no picture is stored yet, so SaveInfoToDB
        ''' adds one instead of changing one.
        ''' </summary>
        Public ECPackSpecTable As Class_MZProduct.PackSpecData_EC
    End Structure

    ''' <summary>
    ''' Holds the values passed to the constructor until OK finds a change. It then holds the edited
    ''' values, including a NamePlateID that SaveInfoToDB may have just created. It is public, so it
    ''' can be read after the dialog closes.
    ''' </summary>
    Public m_SpecValues As PackSpecForEC

    ''' <summary>
    ''' Only stores the values. The controls are filled later by the Load handler, so the values
    ''' must be complete before the form is shown.
    ''' </summary>
    Public Sub New(ByVal Values As PackSpecForEC)

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        m_SpecValues = Values
    End Sub

    ''' <summary>
    ''' Each check switches to TabPage_TechData and exits without closing, so the user can fix the
    ''' field and press OK again. A save happens only when IsSpecChanged reports a difference.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        ' Passes if a picture was imported in this session or the record already has a stored
        ' picture; fails only when both are missing.
        If TextBox_NamePlate.Text = "" And m_SpecValues.ECPackSpecTable.NamePlateID = 0 Then
            MsgBox("铭牌图尚未导入！")
            TabControl_Set.SelectedTab = TabPage_TechData
            Exit Sub
        End If

        ' Matches the exact text "0 A", so "0", "0A" or an empty box all pass this check. The same
        ' holds for the power and speed checks below with "0 W" and "0 r/min".
        If TextBox_MaxCurrent.Text = "0 A" Then
            MsgBox("最大电流值尚未设置！")
            TabControl_Set.SelectedTab = TabPage_TechData
            TextBox_MaxCurrent.Focus()
            Exit Sub
        End If

        If TextBox_MaxPower.Text = "0 W" Then
            MsgBox("最大功率值尚未设置！")
            TabControl_Set.SelectedTab = TabPage_TechData
            TextBox_MaxPower.Focus()
            Exit Sub
        End If

        If TextBox_MaxSpeed.Text = "0 r/min" Then
            MsgBox("最大转速值尚未设置！")
            TabControl_Set.SelectedTab = TabPage_TechData
            TextBox_MaxSpeed.Focus()
            Exit Sub
        End If

        ' Works on a copy so that IsSpecChanged can still compare the text boxes against the
        ' unedited m_SpecValues.
        Dim NewValues As PackSpecForEC = m_SpecValues

        GetSet(NewValues)

        If IsSpecChanged(NewValues.ECPackSpecTable) Then
            m_SpecValues = NewValues
            SaveInfoToDB()
        End If

        ' Returns OK whether nothing changed, the save succeeded or SaveInfoToDB reported a
        ' failure message.
        Me.DialogResult = DialogResult.OK
        Me.Close()

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click

        Me.DialogResult = DialogResult.Cancel
        Me.Close()

    End Sub

    ''' <summary>
    ''' Copies every text box into the ByRef argument as raw text, unit suffixes included, e.g. "120
    ''' W" for MaxPower. It does not touch NamePlateID, which only SaveInfoToDB sets. SpeedSet and
    ''' the brown, blue and black supply-line fields are filled from Chinese boxes only.
    ''' </summary>
    Private Sub GetSet(ByRef NewSpecValues As PackSpecForEC)

        NewSpecValues.ECPackSpecTable.MaxCurrent = TextBox_MaxCurrent.Text
        NewSpecValues.ECPackSpecTable.MaxPower = TextBox_MaxPower.Text
        NewSpecValues.ECPackSpecTable.MaxSpeed = TextBox_MaxSpeed.Text

        NewSpecValues.ECPackSpecTable.ControlBox_Ch = TextBox_ControlBox_CH.Text
        NewSpecValues.ECPackSpecTable.ControlBox_En = TextBox_ControlBox_EN.Text
        NewSpecValues.ECPackSpecTable.MotorDesc_Ch = TextBox_MotorType_CH.Text
        NewSpecValues.ECPackSpecTable.MotorDesc_En = TextBox_MotorType_EN.Text
        NewSpecValues.ECPackSpecTable.SpeedSet_Ch = TextBox_SpeedSet_CH.Text
        NewSpecValues.ECPackSpecTable.SpeedFeed_Ch = TextBox_SpeedFeed_CH.Text
        NewSpecValues.ECPackSpecTable.SpeedFeed_En = TextBox_SpeedFeed_EN.Text

        NewSpecValues.ECPackSpecTable.CLineSpec_Ch = TextBox_ControlLine_CH.Text
        NewSpecValues.ECPackSpecTable.CLineSpec_En = TextBox_ControlLine_EN.Text
        NewSpecValues.ECPackSpecTable.ClineBlue_Ch = TextBox_ControlBlue_CH.Text
        NewSpecValues.ECPackSpecTable.ClineBlue_En = TextBox_ControlBlue_EN.Text
        NewSpecValues.ECPackSpecTable.CLineYellow_Ch = TextBox_ControlYellow_CH.Text
        NewSpecValues.ECPackSpecTable.CLineYellow_En = TextBox_ControlYellow_EN.Text
        NewSpecValues.ECPackSpecTable.CLineRed_Ch = TextBox_ControlRed_CH.Text
        NewSpecValues.ECPackSpecTable.CLineRed_En = TextBox_ControlRed_EN.Text
        NewSpecValues.ECPackSpecTable.CLineWhite_Ch = TextBox_ControlWhite_CH.Text
        NewSpecValues.ECPackSpecTable.CLineWhite_En = TextBox_ControlWhite_EN.Text

        ' 装箱用规格书内容－－扩展
        NewSpecValues.ECPackSpecTable.Ext1_Title_CH = TextBox_Ext1_Title_CH.Text
        NewSpecValues.ECPackSpecTable.Ext1_Title_EN = TextBox_Ext1_Title_EN.Text
        NewSpecValues.ECPackSpecTable.Ext1_Desc_CH = TextBox_Ext1_Desc_CH.Text
        NewSpecValues.ECPackSpecTable.Ext1_Desc_EN = TextBox_Ext1_Desc_EN.Text
        NewSpecValues.ECPackSpecTable.Ext2_Title_CH = TextBox_Ext2_Title_CH.Text
        NewSpecValues.ECPackSpecTable.Ext2_Title_EN = TextBox_Ext2_Title_EN.Text
        NewSpecValues.ECPackSpecTable.Ext2_Desc_CH = TextBox_Ext2_Desc_CH.Text
        NewSpecValues.ECPackSpecTable.Ext2_Desc_EN = TextBox_Ext2_Desc_EN.Text
        NewSpecValues.ECPackSpecTable.Ext3_Title_CH = TextBox_Ext3_Title_CH.Text
        NewSpecValues.ECPackSpecTable.Ext3_Title_EN = TextBox_Ext3_Title_EN.Text
        NewSpecValues.ECPackSpecTable.Ext3_Desc_CH = TextBox_Ext3_Desc_CH.Text
        NewSpecValues.ECPackSpecTable.Ext3_Desc_EN = TextBox_Ext3_Desc_EN.Text
        NewSpecValues.ECPackSpecTable.Ext4_Title_CH = TextBox_Ext4_Title_CH.Text
        NewSpecValues.ECPackSpecTable.Ext4_Title_EN = TextBox_Ext4_Title_EN.Text
        NewSpecValues.ECPackSpecTable.Ext4_Desc_CH = TextBox_Ext4_Desc_CH.Text
        NewSpecValues.ECPackSpecTable.Ext4_Desc_EN = TextBox_Ext4_Desc_EN.Text
        NewSpecValues.ECPackSpecTable.Ext5_Title_CH = TextBox_Ext5_Title_CH.Text
        NewSpecValues.ECPackSpecTable.Ext5_Title_EN = TextBox_Ext5_Title_EN.Text
        NewSpecValues.ECPackSpecTable.Ext5_Desc_CH = TextBox_Ext5_Desc_CH.Text
        NewSpecValues.ECPackSpecTable.Ext5_Desc_EN = TextBox_Ext5_Desc_EN.Text

        NewSpecValues.ECPackSpecTable.PLineSpec_Ch = TextBox_SupplyLine_CH.Text
        NewSpecValues.ECPackSpecTable.PLineSpec_En = TextBox_SupplyLine_EN.Text
        NewSpecValues.ECPackSpecTable.PLineBrown_Ch = TextBox_SupplyBrown_CH.Text
        NewSpecValues.ECPackSpecTable.PLineBlue_Ch = TextBox_SupplyBlue_CH.Text
        NewSpecValues.ECPackSpecTable.PLineBlack_Ch = TextBox_SupplyBlack_CH.Text
        NewSpecValues.ECPackSpecTable.PLineYGreen_Ch = TextBox_SupplyYGreen_CH.Text
        NewSpecValues.ECPackSpecTable.PLineYGreen_En = TextBox_SupplyYGreen_EN.Text

        NewSpecValues.ECPackSpecTable.Edition = TextBox_Edition.Text
        NewSpecValues.ECPackSpecTable.FigureNo = TextBox_FigureNo.Text
        NewSpecValues.ECPackSpecTable.MaterialNo = TextBox_MaterialNo.Text
        NewSpecValues.ECPackSpecTable.Weight = TextBox_Mass.Text
        NewSpecValues.ECPackSpecTable.Number = TextBox_Count.Text
        NewSpecValues.ECPackSpecTable.Ratio = TextBox_Ratio.Text

        NewSpecValues.SupplyVoltage = TextBox_SupplyVoltage.Text
        NewSpecValues.Nvoltage = TextBox_Nvoltage.Text
        NewSpecValues.Ncurrent = TextBox_Ncurrent.Text
        NewSpecValues.Npower = TextBox_Npower.Text
        NewSpecValues.Nspeed = TextBox_Nspeed.Text

        ' An empty box means no new import, so the previously stored picture path is kept rather
        ' than blanked.
        If TextBox_NamePlate.Text <> "" Then
            NewSpecValues.NamePlatePic = TextBox_NamePlate.Text
        End If

    End Sub

    ''' <summary>
    ''' Runs after m_SpecValues has been replaced with the edited values. It first stores the
    ''' picture and then writes the record, so a newly returned picture ID is saved in the same
    ''' update.
    ''' </summary>
    Private Sub SaveInfoToDB()

        If TextBox_NamePlate.Text <> "" Then
            ' A non-zero ID means a graph already exists for this record and is replaced in place.
            ' Otherwise AddGraph creates one and its returned ID is written into the record before
            ' the update below.
            If m_SpecValues.ECPackSpecTable.NamePlateID <> 0 Then
                MyGlobal.g_MZFan.ChangeGraph(GraphType.PackBoxSpec, m_SpecValues.ECPackSpecTable.NamePlateID, TextBox_NamePlate.Text)
            Else
                m_SpecValues.ECPackSpecTable.NamePlateID = MyGlobal.g_MZFan.AddGraph(GraphType.PackBoxSpec, TextBox_NamePlate.Text, "Add for " & m_SpecValues.ECPackSpecTable.ProductName)
            End If
            m_SpecValues.NamePlatePic = TextBox_NamePlate.Text
        End If

        ' The call returns the text "OK" on success; any other text is shown as the failure
        ' reason, and the dialog still closes with OK.
        Dim msg As String = MyGlobal.g_MZFan.UpdatePackSpecData_EC(m_SpecValues.ECPackSpecTable)
        If msg <> "OK" Then MsgBox("数据保存失败：" & msg)

    End Sub

    ''' <summary>
    ''' Returns True at the first difference found. The picture is checked first, then the supply
    ''' and nameplate strings against the boxes, then the whole record via Equals. Re-importing the
    ''' same file path as the stored picture does not count as a change by the first check.
    ''' </summary>
    Private Function IsSpecChanged(ByVal NewValues As Class_MZProduct.PackSpecData_EC) As Boolean

        If TextBox_NamePlate.Text <> "" And TextBox_NamePlate.Text <> m_SpecValues.NamePlatePic Then Return True

        If m_SpecValues.SupplyVoltage <> TextBox_SupplyVoltage.Text Then Return True

        ' The nameplate strings live outside ECPackSpecTable, so the Equals check below would not
        ' see edits to them.
        If m_SpecValues.Nvoltage <> TextBox_Nvoltage.Text Or m_SpecValues.Ncurrent <> TextBox_Ncurrent.Text Then Return True
        If m_SpecValues.Npower <> TextBox_Npower.Text Or m_SpecValues.Nspeed <> TextBox_Nspeed.Text Then Return True

        If Not m_SpecValues.ECPackSpecTable.Equals(NewValues) Then Return True

        Return False

    End Function

    ''' <summary>
    ''' The dialog filter only narrows the list. The detected format is checked again, and the path
    ''' is recorded in TextBox_NamePlate only after that check passes, so OK and SaveInfoToDB only
    ''' ever see an accepted PNG.
    ''' </summary>
    Private Sub Button_ImportNamePlate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ImportNamePlate.Click

        Dim ofd As New OpenFileDialog

        ofd.Filter = "PNG文件|*.png"
        If ofd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim imgfilename As String = ofd.FileName
            Dim ImgFormat As String = Class_Function.GetImgFormat(imgfilename)
            ' Rejects anything reported as other than "PNG" and names the reported format in the
            ' message, leaving the current picture and path unchanged.
            If ImgFormat <> "PNG" Then
                MsgBox("导入失败，导入图形文件格式必须为PNG，而当前指定的图片文件格式为：" & ImgFormat)
                Exit Sub
            End If

            Class_Function.SetImg(PictureBox_NamePlate, imgfilename)

            PictureBox_NamePlate.BackgroundImage = Nothing
            TextBox_NamePlate.Text = imgfilename
        End If

    End Sub

    ''' <summary>
    ''' Fills every box from m_SpecValues. TextBox_NamePlate is deliberately left empty, so it stays
    ''' the marker for a picture imported in this session. Max values that arrive as "0 A", "0 W" or
    ''' "0 r/min" must be changed before OK will accept them.
    ''' </summary>
    Private Sub Dialog_SingleSpec_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        TextBox_SupplyVoltage.Text = m_SpecValues.SupplyVoltage
        TextBox_MaxCurrent.Text = m_SpecValues.ECPackSpecTable.MaxCurrent
        TextBox_MaxPower.Text = m_SpecValues.ECPackSpecTable.MaxPower
        TextBox_MaxSpeed.Text = m_SpecValues.ECPackSpecTable.MaxSpeed

        TextBox_ControlBox_CH.Text = m_SpecValues.ECPackSpecTable.ControlBox_Ch
        TextBox_ControlBox_EN.Text = m_SpecValues.ECPackSpecTable.ControlBox_En
        TextBox_MotorType_CH.Text = m_SpecValues.ECPackSpecTable.MotorDesc_Ch
        TextBox_MotorType_EN.Text = m_SpecValues.ECPackSpecTable.MotorDesc_En
        TextBox_SpeedSet_CH.Text = m_SpecValues.ECPackSpecTable.SpeedSet_Ch
        TextBox_SpeedFeed_CH.Text = m_SpecValues.ECPackSpecTable.SpeedFeed_Ch
        TextBox_SpeedFeed_EN.Text = m_SpecValues.ECPackSpecTable.SpeedFeed_En

        TextBox_ControlLine_CH.Text = m_SpecValues.ECPackSpecTable.CLineSpec_Ch
        TextBox_ControlLine_EN.Text = m_SpecValues.ECPackSpecTable.CLineSpec_En
        TextBox_ControlBlue_CH.Text = m_SpecValues.ECPackSpecTable.ClineBlue_Ch
        TextBox_ControlBlue_EN.Text = m_SpecValues.ECPackSpecTable.ClineBlue_En
        TextBox_ControlYellow_CH.Text = m_SpecValues.ECPackSpecTable.CLineYellow_Ch
        TextBox_ControlYellow_EN.Text = m_SpecValues.ECPackSpecTable.CLineYellow_En
        TextBox_ControlRed_CH.Text = m_SpecValues.ECPackSpecTable.CLineRed_Ch
        TextBox_ControlRed_EN.Text = m_SpecValues.ECPackSpecTable.CLineRed_En
        TextBox_ControlWhite_CH.Text = m_SpecValues.ECPackSpecTable.CLineWhite_Ch
        TextBox_ControlWhite_EN.Text = m_SpecValues.ECPackSpecTable.CLineWhite_En

        ' 装箱用规格书内容－－扩展
        TextBox_Ext1_Title_CH.Text = m_SpecValues.ECPackSpecTable.Ext1_Title_CH
        TextBox_Ext1_Title_EN.Text = m_SpecValues.ECPackSpecTable.Ext1_Title_EN
        TextBox_Ext1_Desc_CH.Text = m_SpecValues.ECPackSpecTable.Ext1_Desc_CH
        TextBox_Ext1_Desc_EN.Text = m_SpecValues.ECPackSpecTable.Ext1_Desc_EN
        TextBox_Ext2_Title_CH.Text = m_SpecValues.ECPackSpecTable.Ext2_Title_CH
        TextBox_Ext2_Title_EN.Text = m_SpecValues.ECPackSpecTable.Ext2_Title_EN
        TextBox_Ext2_Desc_CH.Text = m_SpecValues.ECPackSpecTable.Ext2_Desc_CH
        TextBox_Ext2_Desc_EN.Text = m_SpecValues.ECPackSpecTable.Ext2_Desc_EN
        TextBox_Ext3_Title_CH.Text = m_SpecValues.ECPackSpecTable.Ext3_Title_CH
        TextBox_Ext3_Title_EN.Text = m_SpecValues.ECPackSpecTable.Ext3_Title_EN
        TextBox_Ext3_Desc_CH.Text = m_SpecValues.ECPackSpecTable.Ext3_Desc_CH
        TextBox_Ext3_Desc_EN.Text = m_SpecValues.ECPackSpecTable.Ext3_Desc_EN
        TextBox_Ext4_Title_CH.Text = m_SpecValues.ECPackSpecTable.Ext4_Title_CH
        TextBox_Ext4_Title_EN.Text = m_SpecValues.ECPackSpecTable.Ext4_Title_EN
        TextBox_Ext4_Desc_CH.Text = m_SpecValues.ECPackSpecTable.Ext4_Desc_CH
        TextBox_Ext4_Desc_EN.Text = m_SpecValues.ECPackSpecTable.Ext4_Desc_EN
        TextBox_Ext5_Title_CH.Text = m_SpecValues.ECPackSpecTable.Ext5_Title_CH
        TextBox_Ext5_Title_EN.Text = m_SpecValues.ECPackSpecTable.Ext5_Title_EN
        TextBox_Ext5_Desc_CH.Text = m_SpecValues.ECPackSpecTable.Ext5_Desc_CH
        TextBox_Ext5_Desc_EN.Text = m_SpecValues.ECPackSpecTable.Ext5_Desc_EN

        TextBox_SupplyLine_CH.Text = m_SpecValues.ECPackSpecTable.PLineSpec_Ch
        TextBox_SupplyLine_EN.Text = m_SpecValues.ECPackSpecTable.PLineSpec_En
        TextBox_SupplyBrown_CH.Text = m_SpecValues.ECPackSpecTable.PLineBrown_Ch
        TextBox_SupplyBlue_CH.Text = m_SpecValues.ECPackSpecTable.PLineBlue_Ch
        TextBox_SupplyBlack_CH.Text = m_SpecValues.ECPackSpecTable.PLineBlack_Ch
        TextBox_SupplyYGreen_CH.Text = m_SpecValues.ECPackSpecTable.PLineYGreen_Ch
        TextBox_SupplyYGreen_EN.Text = m_SpecValues.ECPackSpecTable.PLineYGreen_En
        TextBox_Edition.Text = m_SpecValues.ECPackSpecTable.Edition
        TextBox_FigureNo.Text = m_SpecValues.ECPackSpecTable.FigureNo
        TextBox_MaterialNo.Text = m_SpecValues.ECPackSpecTable.MaterialNo
        TextBox_Mass.Text = m_SpecValues.ECPackSpecTable.Weight
        TextBox_Count.Text = m_SpecValues.ECPackSpecTable.Number
        TextBox_Ratio.Text = m_SpecValues.ECPackSpecTable.Ratio

        TextBox_Nvoltage.Text = m_SpecValues.Nvoltage
        TextBox_Ncurrent.Text = m_SpecValues.Ncurrent
        TextBox_Npower.Text = m_SpecValues.Npower
        TextBox_Nspeed.Text = m_SpecValues.Nspeed

        ' Displays the stored picture only when a path is known; an empty path leaves the picture
        ' box as designed.
        If m_SpecValues.NamePlatePic <> "" Then
            Class_Function.SetImg(PictureBox_NamePlate, m_SpecValues.NamePlatePic)
            PictureBox_NamePlate.BackgroundImage = Nothing
        End If

    End Sub
End Class
