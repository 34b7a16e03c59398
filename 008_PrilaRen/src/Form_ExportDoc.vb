''' <summary>
''' Lets the user choose which sections go into an exported spec document, preview each section,
''' and, in the Admin version, edit a section's text before export. The constructor only stores the
''' product data, the three file names and DPParas. Load then builds a Class_SPecPDF from them and
''' keeps it, and the StdSpec info it returns, in shared members of Form_Spec. Every preview reads
''' from Form_Spec.m_StdSpec, Save writes edited text back into it, and Yes copies every checkbox
''' into its DSPOption and closes with OK. m_SelectedItem links the last preview to Save, so a
''' section must be previewed before it can be saved.
''' </summary>
Public Class Form_ExportDoc

    ''' <summary>
    ''' Product data from the constructor. Load uses it to build the spec, and uses its SchematicID,
    ''' NamePlateID and Motortype to decide which options can be chosen.
    ''' </summary>
    Private _m_Fandata As Class_MZProduct.ProductAllData
    ''' <summary>
    ''' This and the next two file names are only passed on to the Class_SPecPDF constructor in
    ''' Load.
    ''' </summary>
    Private _m_AirFlowFileName As String
    Private _m_PowerFileName As String
    Private _m_EffFileName As String
    ''' <summary>
    ''' Passed to StdSpec_GetInfo only when m_SelectingMode is 0. An AirFlow of 0 turns the DPPara
    ''' option off in every mode.
    ''' </summary>
    Private _m_DPParas As Class_Function.TechParas

    ''' <summary>
    ''' Name of the preview button clicked last, set by Button_Preview_Click and matched by
    ''' Button_Save_Click. While it is still empty, Save matches no case and writes nothing.
    ''' </summary>
    Public m_SelectedItem As String = ""
    ''' <summary>
    ''' Preview text as it was when the section was loaded or last saved. For an image preview it is
    ''' taken from the box's Text after the paste.
    ''' </summary>
    Public m_OrgContent As String = ""
    ''' <summary>
    ''' Each caption is looked up through Class_LanguageString.LangConv by this form's name and a
    ''' string code. Load calls this before it changes any visibility or enabled state.
    ''' </summary>
    Private Sub SetUI() '更新窗体的语言信息；
        Me.Text = Class_LanguageString.LangConv("Form_ExportDoc", "2600", "")
        GroupBox_ContentOption.Text = Class_LanguageString.LangConv("Form_ExportDoc", "2601", "")
        label_Preview.Text = Class_LanguageString.LangConv("Form_ExportDoc", "2602", "")
        Button_Yes.Text = Class_LanguageString.LangConv("Form_ExportDoc", "2603", "")
        Button_Cancel.Text = Class_LanguageString.LangConv("Form_ExportDoc", "2604", "")
        CheckBox_Cover.Text = Class_LanguageString.LangConv("Form_ExportDoc", "2605", "")
        CheckBox_Signature.Text = Class_LanguageString.LangConv("Form_ExportDoc", "2606", "") '签名档
        CheckBox_ChangeRecord.Text = Class_LanguageString.LangConv("Form_ExportDoc", "2607", "")
        CheckBox_Photo.Text = Class_LanguageString.LangConv("Form_ExportDoc", "2608", "") '实物图
        CheckBox_Manufacture.Text = Class_LanguageString.LangConv("Form_ExportDoc", "2609", "") '制造商信息
        CheckBox_intro.Text = Class_LanguageString.LangConv("Form_ExportDoc", "2610", "") '产品简介
        CheckBox_Range.Text = Class_LanguageString.LangConv("Form_ExportDoc", "2611", "") '适用范围
        CheckBox_Env.Text = Class_LanguageString.LangConv("Form_ExportDoc", "2612", "") '环境要求
        CheckBox_Approval.Text = Class_LanguageString.LangConv("Form_ExportDoc", "2613", "") '清单
        CheckBox_Tech.Text = Class_LanguageString.LangConv("Form_ExportDoc", "2614", "") '技术特征
        CheckBox_Structure.Text = Class_LanguageString.LangConv("Form_ExportDoc", "2615", "") '结构、组件特征
        CheckBox_TechPara.Text = Class_LanguageString.LangConv("Form_ExportDoc", "2616", "") ' 技术参数
        ' This caption joins the results of two lookups with no separator between them.
        CheckBox_DPPara.Text = Class_LanguageString.LangConv("Form_ExportDoc", "2617", "") & Class_LanguageString.LangConv("Form_ExportDoc", "2618", "") ' 选型工况点下的参数（按工况点选型时有效）
        CheckBox_Performance.Text = Class_LanguageString.LangConv("Form_ExportDoc", "2619", "") ' 曲线
        CheckBox_TestData.Text = Class_LanguageString.LangConv("Form_ExportDoc", "2620", "") '试验数据
        CheckBox_Drawing.Text = Class_LanguageString.LangConv("Form_ExportDoc", "2621", "") ' 外形尺寸图
        CheckBox_Connection.Text = Class_LanguageString.LangConv("Form_ExportDoc", "2622", "") '  接线图
        CheckBox_Schema.Text = Class_LanguageString.LangConv("Form_ExportDoc", "2623", "") ' 接线原理图
        CheckBox_Interface.Text = Class_LanguageString.LangConv("Form_ExportDoc", "2624", "") ' 接线标识说明
        CheckBox_NamePlate.Text = Class_LanguageString.LangConv("Form_ExportDoc", "2625", "") '铭牌图
        CheckBox_Notice.Text = Class_LanguageString.LangConv("Form_ExportDoc", "2626", "") ' 注意事项
        CheckBox_Life.Text = Class_LanguageString.LangConv("Form_ExportDoc", "2627", "") ' 寿命保修

    End Sub
    ''' <summary>
    ''' InitializeComponent must run first so the controls exist. Nothing else is built here: the
    ''' spec objects are created in Load.
    ''' </summary>
    Public Sub New(ByVal Fandata As Class_MZProduct.ProductAllData, ByVal AirFlowFileName As String, ByVal PowerFileName As String, ByVal EffFileName As String, ByVal DPParas As Class_Function.TechParas)
        InitializeComponent()
        _m_Fandata = Fandata
        _m_AirFlowFileName = AirFlowFileName
        _m_PowerFileName = PowerFileName
        _m_EffFileName = EffFileName
        _m_DPParas = DPParas
    End Sub

    Private Sub Form_ExportDoc_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SetUI()
        ' In the Admin version the cover, signature and change-record rows and Save are shown, and
        ' the preview can be edited. In any other version only the photo and manufacture boxes are
        ' disabled, which freezes them at their designer state.
        If MyGlobal.g_VerType = "Admin" Then
            Button_Preview_Cover.Visible = True
            CheckBox_Cover.Visible = True
            Button_Preview_Signature.Visible = True
            CheckBox_Signature.Visible = True
            Button_Preview_ChangeRecord.Visible = True
            CheckBox_ChangeRecord.Visible = True
            Button_Save.Visible = True
            RichTextBox_Preview.ReadOnly = False
        Else
            CheckBox_Photo.Enabled = False
            CheckBox_Manufacture.Enabled = False
        End If
        ' Stored in a shared Form_Spec member, so it replaces any spec object built earlier.
        ' Button_Yes_Click tests this member before it writes options.
        Form_Spec.m_SpecPDF = New Class_SPecPDF(_m_Fandata, _m_AirFlowFileName, _m_PowerFileName, _m_EffFileName)
        '主要是获得产品实物图
        Dim myTechParas As Class_Function.TechParas
        ' Mode 0 enables and checks DPPara and passes the caller's DPParas. Any other mode
        ' disables DPPara and passes the local myTechParas in place of _m_DPParas.
        If MyGlobal.g_MainWin.m_SelectingMode = 0 Then
            CheckBox_DPPara.Enabled = True
            CheckBox_DPPara.Checked = True
            Form_Spec.m_StdSpec = Form_Spec.m_SpecPDF.StdSpec_GetInfo(_m_Fandata, _m_DPParas)
        Else
            CheckBox_DPPara.Enabled = False
            Form_Spec.m_StdSpec = Form_Spec.m_SpecPDF.StdSpec_GetInfo(_m_Fandata, myTechParas)
        End If

        ' An ID of 0 means there is no schematic. The checkbox and its preview button are cleared
        ' and disabled, so Yes writes False for this option.
        If _m_Fandata.ProductInfo.BaseInfo.SchematicID = 0 Then
            Button_Preview_Schema.Enabled = False
            CheckBox_Schema.Checked = False
            CheckBox_Schema.Enabled = False
        End If

        ' Same rule for the nameplate: an ID of 0 unchecks and disables the option and its
        ' preview.
        If _m_Fandata.ProductInfo.BaseInfo.NamePlateID = 0 Then
            Button_Preview_NamePlate.Enabled = False
            CheckBox_NamePlate.Checked = False
            CheckBox_NamePlate.Enabled = False
        End If

        ' The interface option stays available only when Motortype equals "EC". Every other value,
        ' an empty one included, disables it.
        If _m_Fandata.ProductInfo.BaseInfo.Motortype <> "EC" Then
            Button_Preview_Interface.Enabled = False
            CheckBox_Interface.Checked = False
            CheckBox_Interface.Enabled = False
        End If
        ' This runs after the mode branch, so it can undo it. For example, mode 0 with AirFlow 0
        ' first checks DPPara, then ends with it unchecked and disabled.
        If _m_DPParas.AirFlow = 0 Then
            CheckBox_DPPara.Checked = False
            CheckBox_DPPara.Enabled = False
            Button_Preview_DPPara.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' One handler serves all preview buttons and tells them apart by control name. A button whose
    ''' name matches no case leaves the preview empty and keeps the new name in m_SelectedItem.
    ''' </summary>
    Private Sub Button_Preview_Click(sender As Object, e As EventArgs) Handles Button_Preview_Photo.Click, Button_Preview_Drawing.Click, Button_Preview_DPPara.Click, _
        Button_Preview_connection.Click, Button_Preview_intro.Click, Button_Preview_manufacture.Click, Button_Preview_Range.Click, Button_Preview_Env.Click _
            , Button_Preview_Structure.Click, Button_Preview_Testdata.Click, Button_Preview_TechPara.Click, Button_Preview_Interface.Click, _
            Button_Preview_Schema.Click, Button_Preview_NamePlate.Click, Button_Preview_Notice.Click, Button_Preview_Life.Click, Button_Preview_Approval.Click, _
            Button_Preview_Tech.Click, Button_Preview_ChangeRecord.Click, Button_Preview_Cover.Click, Button_Preview_Signature.Click
        ' Clearing first means an image paste replaces the old content instead of adding to it. It
        ' also fires TextChanged with length 0, which leaves the box writable.
        RichTextBox_Preview.Clear()
        Dim myImage As Image
        Dim myImage1 As Image

        ' Reading .name on an Object is late-bound, which only compiles with Option Strict Off.
        m_SelectedItem = sender.name
        Select Case m_SelectedItem
            ' Each text case shows one StdSpec field, sets word wrap for that section, records
            ' m_OrgContent and offers Save. The non-Admin check after the Select can still hide
            ' Save.
            Case "Button_Preview_Cover"
                label_Preview.Text = CheckBox_Cover.Text
                RichTextBox_Preview.Text = Form_Spec.m_StdSpec.Cover
                RichTextBox_Preview.WordWrap = False
                m_OrgContent = RichTextBox_Preview.Text
                Button_Save.Visible = True
            Case "Button_Preview_ChangeRecord"
                label_Preview.Text = CheckBox_ChangeRecord.Text
                RichTextBox_Preview.Text = Form_Spec.m_StdSpec.ChangeRecord_Content
                RichTextBox_Preview.WordWrap = False
                m_OrgContent = RichTextBox_Preview.Text
                Button_Save.Visible = True
            ' Each image case loads the file named by a StdSpec path field, puts it on the system
            ' clipboard and pastes it into the box. This replaces whatever the user had on the
            ' clipboard.
            Case "Button_Preview_Photo"
                label_Preview.Text = CheckBox_Photo.Text
                myImage = Image.FromFile(Form_Spec.m_StdSpec.Photo)
                Clipboard.SetImage(myImage)
                RichTextBox_Preview.Paste()
                ' The image is disposed only after Paste, when the box has already taken the
                ' clipboard data.
                myImage.Dispose()
                ' Save is hidden for images because Button_Save_Click has no case for image
                ' sections.
                Button_Save.Visible = False
            Case "Button_Preview_manufacture" '制造厂商
                label_Preview.Text = CheckBox_Manufacture.Text
                RichTextBox_Preview.Text = Form_Spec.m_StdSpec.Manufacture
                RichTextBox_Preview.WordWrap = False
                m_OrgContent = RichTextBox_Preview.Text
                Button_Save.Visible = True
            Case "Button_Preview_Signature" '签名档
                label_Preview.Text = CheckBox_Signature.Text
                RichTextBox_Preview.Text = Form_Spec.m_StdSpec.Signature
                RichTextBox_Preview.WordWrap = False
                m_OrgContent = RichTextBox_Preview.Text
                Button_Save.Visible = True
            Case "Button_Preview_intro"
                label_Preview.Text = CheckBox_intro.Text
                RichTextBox_Preview.Text = Form_Spec.m_StdSpec.Intro_Content
                RichTextBox_Preview.WordWrap = True
                m_OrgContent = RichTextBox_Preview.Text
                Button_Save.Visible = True
            Case "Button_Preview_Range"
                label_Preview.Text = CheckBox_Range.Text
                RichTextBox_Preview.Text = Form_Spec.m_StdSpec.Range_Content
                RichTextBox_Preview.WordWrap = True
                m_OrgContent = RichTextBox_Preview.Text
                Button_Save.Visible = True
            Case "Button_Preview_Env"
                label_Preview.Text = CheckBox_Env.Text
                RichTextBox_Preview.Text = Form_Spec.m_StdSpec.Env_Content
                RichTextBox_Preview.WordWrap = True
                m_OrgContent = RichTextBox_Preview.Text
                Button_Save.Visible = True
            Case "Button_Preview_Approval"
                label_Preview.Text = CheckBox_Approval.Text
                RichTextBox_Preview.Text = Form_Spec.m_StdSpec.Approval_Content
                RichTextBox_Preview.WordWrap = True
                m_OrgContent = RichTextBox_Preview.Text
                Button_Save.Visible = True
            Case "Button_Preview_Tech"
                label_Preview.Text = CheckBox_Tech.Text
                RichTextBox_Preview.Text = Form_Spec.m_StdSpec.Tech_Content
                RichTextBox_Preview.WordWrap = False
                m_OrgContent = RichTextBox_Preview.Text
                Button_Save.Visible = True
            Case "Button_Preview_Structure"
                label_Preview.Text = CheckBox_Structure.Text
                RichTextBox_Preview.Text = Form_Spec.m_StdSpec.Structure_Content
                RichTextBox_Preview.WordWrap = False
                m_OrgContent = RichTextBox_Preview.Text
                Button_Save.Visible = True
            Case "Button_Preview_TechPara"
                label_Preview.Text = CheckBox_TechPara.Text
                RichTextBox_Preview.Text = Form_Spec.m_StdSpec.TechPara_Content
                RichTextBox_Preview.WordWrap = False
                m_OrgContent = RichTextBox_Preview.Text
                Button_Save.Visible = True
            Case "Button_Preview_DPPara"
                label_Preview.Text = CheckBox_DPPara.Text
                RichTextBox_Preview.Text = Form_Spec.m_StdSpec.DPPara_Content
                RichTextBox_Preview.WordWrap = False
                m_OrgContent = RichTextBox_Preview.Text
                Button_Save.Visible = True
            ' Test data is text, but Save is hidden here and Button_Save_Click has no case for it,
            ' so it cannot be edited back.
            Case "Button_Preview_Testdata"
                label_Preview.Text = CheckBox_TestData.Text
                RichTextBox_Preview.Text = Form_Spec.m_StdSpec.TestData_Content
                RichTextBox_Preview.WordWrap = False
                m_OrgContent = RichTextBox_Preview.Text
                Button_Save.Visible = False
            Case "Button_Preview_Drawing"
                label_Preview.Text = CheckBox_Drawing.Text
                myImage = Image.FromFile(Form_Spec.m_StdSpec.Drawing_Pic)
                Clipboard.SetImage(myImage)
                RichTextBox_Preview.Paste()
                myImage.Dispose()
                m_OrgContent = RichTextBox_Preview.Text
                Button_Save.Visible = False
            Case "Button_Preview_connection"
                label_Preview.Text = CheckBox_Connection.Text
                myImage = Image.FromFile(Form_Spec.m_StdSpec.Connection_Pic)
                Clipboard.SetImage(myImage)
                RichTextBox_Preview.Paste()
                myImage.Dispose()
                m_OrgContent = RichTextBox_Preview.Text
                Button_Save.Visible = False
            Case "Button_Preview_Schema"
                label_Preview.Text = CheckBox_Schema.Text
                myImage1 = Image.FromFile(Form_Spec.m_StdSpec.Schema_Pic)
                Clipboard.SetImage(myImage1)
                RichTextBox_Preview.Paste()
                myImage1.Dispose()
                m_OrgContent = RichTextBox_Preview.Text
                Button_Save.Visible = False
            Case "Button_Preview_Interface"
                label_Preview.Text = CheckBox_Interface.Text
                RichTextBox_Preview.Text = Form_Spec.m_StdSpec.Interface_Content
                RichTextBox_Preview.WordWrap = False
                m_OrgContent = RichTextBox_Preview.Text
                Button_Save.Visible = True
            Case "Button_Preview_NamePlate"
                label_Preview.Text = CheckBox_NamePlate.Text
                myImage1 = Image.FromFile(Form_Spec.m_StdSpec.NamePlate_Pic)
                Clipboard.SetImage(myImage1)
                RichTextBox_Preview.Paste()
                myImage1.Dispose()
                m_OrgContent = RichTextBox_Preview.Text
                Button_Save.Visible = False
            Case "Button_Preview_Notice"
                label_Preview.Text = CheckBox_Notice.Text
                RichTextBox_Preview.Text = Form_Spec.m_StdSpec.Notice_Content
                RichTextBox_Preview.WordWrap = True
                m_OrgContent = RichTextBox_Preview.Text
                Button_Save.Visible = True
            Case "Button_Preview_Life"
                label_Preview.Text = CheckBox_Life.Text
                RichTextBox_Preview.Text = Form_Spec.m_StdSpec.Life_Content
                RichTextBox_Preview.WordWrap = True
                m_OrgContent = RichTextBox_Preview.Text
                Button_Save.Visible = True
        End Select
        ' Overrides every per-case setting, so outside the Admin version Save never shows after a
        ' preview.
        If MyGlobal.g_VerType <> "Admin" Then
            Button_Save.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Turns the checkbox states into the options of the shared spec and closes with OK for the
    ''' ShowDialog caller.
    ''' </summary>
    Private Sub Button_Yes_Click(sender As Object, e As EventArgs) Handles Button_Yes.Click
        ' If there is no spec object, this returns without closing and the dialog stays open.
        If IsNothing(Form_Spec.m_SpecPDF) Then Return
        Me.Cursor = MyGlobal.g_WaitCursor
        ' Every checkbox is copied, disabled ones too. Options that Load unchecked and disabled
        ' therefore arrive as False.
        Form_Spec.m_StdSpec.DSPOption.Cover = CheckBox_Cover.Checked
        Form_Spec.m_StdSpec.DSPOption.Photo = CheckBox_Photo.Checked
        Form_Spec.m_StdSpec.DSPOption.Manufacture = CheckBox_Manufacture.Checked
        Form_Spec.m_StdSpec.DSPOption.Signature = CheckBox_Signature.Checked
        Form_Spec.m_StdSpec.DSPOption.Intro = CheckBox_intro.Checked
        Form_Spec.m_StdSpec.DSPOption.Range = CheckBox_Range.Checked
        Form_Spec.m_StdSpec.DSPOption.Env = CheckBox_Env.Checked
        Form_Spec.m_StdSpec.DSPOption.Approval = CheckBox_Approval.Checked
        Form_Spec.m_StdSpec.DSPOption.Tech = CheckBox_Tech.Checked
        Form_Spec.m_StdSpec.DSPOption.Struct = CheckBox_Structure.Checked
        Form_Spec.m_StdSpec.DSPOption.TechPara = CheckBox_TechPara.Checked

        Form_Spec.m_StdSpec.DSPOption.DPPara = CheckBox_DPPara.Checked
        Form_Spec.m_StdSpec.DSPOption.Performance = CheckBox_Performance.Checked
        Form_Spec.m_StdSpec.DSPOption.TestData = CheckBox_TestData.Checked

        Form_Spec.m_StdSpec.DSPOption.Drawing = CheckBox_Drawing.Checked
        Form_Spec.m_StdSpec.DSPOption.Connection = CheckBox_Connection.Checked
        Form_Spec.m_StdSpec.DSPOption.Schema = CheckBox_Schema.Checked
        Form_Spec.m_StdSpec.DSPOption.Interface_ = CheckBox_Interface.Checked
        Form_Spec.m_StdSpec.DSPOption.NamePlate = CheckBox_NamePlate.Checked
        Form_Spec.m_StdSpec.DSPOption.Notice = CheckBox_Notice.Checked
        Form_Spec.m_StdSpec.DSPOption.Life = CheckBox_Life.Checked
        Form_Spec.m_StdSpec.DSPOption.ChangeRecord = CheckBox_ChangeRecord.Checked
        Me.Cursor = Cursors.Default
        ' Setting DialogResult before Close is what the ShowDialog caller receives.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closes with Cancel and leaves DSPOption unchanged. Text saved with Save stays in
    ''' Form_Spec.m_StdSpec anyway.
    ''' </summary>
    Private Sub Button_Cancel_Click(sender As Object, e As EventArgs) Handles Button_Cancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Cover and Signature exclude each other: checking one clears the other, and unchecking
    ''' changes nothing. Click fires after the box has toggled, so Checked holds the new state.
    ''' Setting Checked in code raises no Click, so the two handlers do not set each other off.
    ''' </summary>
    Private Sub CheckBox_Cover_Click(sender As Object, e As EventArgs) Handles CheckBox_Cover.Click
        If CheckBox_Cover.Checked Then
            CheckBox_Signature.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Mirror of CheckBox_Cover_Click: checking Signature clears Cover.
    ''' </summary>
    Private Sub CheckBox_Signature_Click(sender As Object, e As EventArgs) Handles CheckBox_Signature.Click
        If CheckBox_Signature.Checked Then
            CheckBox_Cover.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Writes the box text back to the StdSpec field of the section last previewed, so later
    ''' previews and anything else reading Form_Spec.m_StdSpec see the edit. m_OrgContent is updated
    ''' to the same text.
    ''' </summary>
    Private Sub Button_Save_Click(sender As Object, e As EventArgs) Handles Button_Save.Click
        Select Case m_SelectedItem
            Case "Button_Preview_Cover"
                Form_Spec.m_StdSpec.Cover = RichTextBox_Preview.Text
                m_OrgContent = RichTextBox_Preview.Text
            Case "Button_Preview_ChangeRecord"
                Form_Spec.m_StdSpec.ChangeRecord_Content = RichTextBox_Preview.Text
                m_OrgContent = RichTextBox_Preview.Text
            Case "Button_Preview_manufacture" '制造厂商
                Form_Spec.m_StdSpec.Manufacture = RichTextBox_Preview.Text
                m_OrgContent = RichTextBox_Preview.Text
            Case "Button_Preview_Signature" '签名档
                Form_Spec.m_StdSpec.Signature = RichTextBox_Preview.Text
                m_OrgContent = RichTextBox_Preview.Text
            Case "Button_Preview_intro"
                Form_Spec.m_StdSpec.Intro_Content = RichTextBox_Preview.Text
                m_OrgContent = RichTextBox_Preview.Text
            Case "Button_Preview_Range"
                Form_Spec.m_StdSpec.Range_Content = RichTextBox_Preview.Text
                m_OrgContent = RichTextBox_Preview.Text
            Case "Button_Preview_Env"
                Form_Spec.m_StdSpec.Env_Content = RichTextBox_Preview.Text
                m_OrgContent = RichTextBox_Preview.Text
            Case "Button_Preview_Approval"
                Form_Spec.m_StdSpec.Approval_Content = RichTextBox_Preview.Text
                m_OrgContent = RichTextBox_Preview.Text
            Case "Button_Preview_Tech"
                Form_Spec.m_StdSpec.Tech_Content = RichTextBox_Preview.Text
                m_OrgContent = RichTextBox_Preview.Text
            Case "Button_Preview_Structure"
                Form_Spec.m_StdSpec.Structure_Content = RichTextBox_Preview.Text
                m_OrgContent = RichTextBox_Preview.Text
            Case "Button_Preview_TechPara"
                Form_Spec.m_StdSpec.TechPara_Content = RichTextBox_Preview.Text
                m_OrgContent = RichTextBox_Preview.Text
            Case "Button_Preview_DPPara"
                Form_Spec.m_StdSpec.DPPara_Content = RichTextBox_Preview.Text
                m_OrgContent = RichTextBox_Preview.Text
            Case "Button_Preview_Interface"
                Form_Spec.m_StdSpec.Interface_Content = RichTextBox_Preview.Text
                m_OrgContent = RichTextBox_Preview.Text
            Case "Button_Preview_Notice"
                Form_Spec.m_StdSpec.Notice_Content = RichTextBox_Preview.Text
                m_OrgContent = RichTextBox_Preview.Text
            Case "Button_Preview_Life"
                Form_Spec.m_StdSpec.Life_Content = RichTextBox_Preview.Text
                m_OrgContent = RichTextBox_Preview.Text
        End Select
    End Sub

    ''' <summary>
    ''' Outside the Admin version the box becomes read-only as soon as it holds content and stays
    ''' writable while empty. For example, Clear gives length 0 and leaves it writable, then
    ''' assigning section text gives a length above 0 and locks it.
    ''' </summary>
    Private Sub RichTextBox_Preview_TextChanged(sender As Object, e As EventArgs) Handles RichTextBox_Preview.TextChanged
        If MyGlobal.g_VerType = "Admin" Or RichTextBox_Preview.TextLength = 0 Then
            RichTextBox_Preview.ReadOnly = False
        Else
            RichTextBox_Preview.ReadOnly = True
        End If
    End Sub

    ''' <summary>
    ''' Manufacture controls Signature: unchecking it disables and clears Signature, and checking it
    ''' enables Signature again. This runs only on user clicks, so at load Signature keeps its
    ''' designer enabled state.
    ''' </summary>
    Private Sub CheckBox_Manufacture_Click(sender As Object, e As EventArgs) Handles CheckBox_Manufacture.Click
        If CheckBox_Manufacture.Checked Then
            CheckBox_Signature.Enabled = True
        Else
            CheckBox_Signature.Enabled = False
            CheckBox_Signature.Checked = False
        End If
    End Sub

End Class
