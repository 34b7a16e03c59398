<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_ExportDoc
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_ExportDoc))
        Me.GroupBox_ContentOption = New System.Windows.Forms.GroupBox()
        Me.Button_Preview_ChangeRecord = New System.Windows.Forms.Button()
        Me.Button_Preview_Life = New System.Windows.Forms.Button()
        Me.Button_Preview_Notice = New System.Windows.Forms.Button()
        Me.Button_Preview_NamePlate = New System.Windows.Forms.Button()
        Me.Button_Preview_Interface = New System.Windows.Forms.Button()
        Me.Button_Preview_Schema = New System.Windows.Forms.Button()
        Me.Button_Preview_connection = New System.Windows.Forms.Button()
        Me.Button_Preview_Drawing = New System.Windows.Forms.Button()
        Me.Button_Preview_Testdata = New System.Windows.Forms.Button()
        Me.Button_Preview_DPPara = New System.Windows.Forms.Button()
        Me.Button_Preview_TechPara = New System.Windows.Forms.Button()
        Me.Button_Preview_Structure = New System.Windows.Forms.Button()
        Me.Button_Preview_Tech = New System.Windows.Forms.Button()
        Me.Button_Preview_Approval = New System.Windows.Forms.Button()
        Me.Button_Preview_Env = New System.Windows.Forms.Button()
        Me.Button_Preview_Range = New System.Windows.Forms.Button()
        Me.Button_Preview_intro = New System.Windows.Forms.Button()
        Me.Button_Preview_Signature = New System.Windows.Forms.Button()
        Me.Button_Preview_Cover = New System.Windows.Forms.Button()
        Me.Button_Preview_manufacture = New System.Windows.Forms.Button()
        Me.Button_Preview_Photo = New System.Windows.Forms.Button()
        Me.CheckBox_Signature = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Performance = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TestData = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ChangeRecord = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Life = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Notice = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Interface = New System.Windows.Forms.CheckBox()
        Me.CheckBox_NamePlate = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Schema = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Connection = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Drawing = New System.Windows.Forms.CheckBox()
        Me.CheckBox_DPPara = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TechPara = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Structure = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Approval = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Tech = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Env = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Range = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Cover = New System.Windows.Forms.CheckBox()
        Me.CheckBox_intro = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Manufacture = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Photo = New System.Windows.Forms.CheckBox()
        Me.Button_Yes = New System.Windows.Forms.Button()
        Me.Button_Cancel = New System.Windows.Forms.Button()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.label_Preview = New System.Windows.Forms.Label()
        Me.RichTextBox_Preview = New System.Windows.Forms.RichTextBox()
        Me.Button_Save = New System.Windows.Forms.Button()
        Me.GroupBox_ContentOption.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox_ContentOption
        '
        Me.GroupBox_ContentOption.Controls.Add(Me.Button_Preview_ChangeRecord)
        Me.GroupBox_ContentOption.Controls.Add(Me.Button_Preview_Life)
        Me.GroupBox_ContentOption.Controls.Add(Me.Button_Preview_Notice)
        Me.GroupBox_ContentOption.Controls.Add(Me.Button_Preview_NamePlate)
        Me.GroupBox_ContentOption.Controls.Add(Me.Button_Preview_Interface)
        Me.GroupBox_ContentOption.Controls.Add(Me.Button_Preview_Schema)
        Me.GroupBox_ContentOption.Controls.Add(Me.Button_Preview_connection)
        Me.GroupBox_ContentOption.Controls.Add(Me.Button_Preview_Drawing)
        Me.GroupBox_ContentOption.Controls.Add(Me.Button_Preview_Testdata)
        Me.GroupBox_ContentOption.Controls.Add(Me.Button_Preview_DPPara)
        Me.GroupBox_ContentOption.Controls.Add(Me.Button_Preview_TechPara)
        Me.GroupBox_ContentOption.Controls.Add(Me.Button_Preview_Structure)
        Me.GroupBox_ContentOption.Controls.Add(Me.Button_Preview_Tech)
        Me.GroupBox_ContentOption.Controls.Add(Me.Button_Preview_Approval)
        Me.GroupBox_ContentOption.Controls.Add(Me.Button_Preview_Env)
        Me.GroupBox_ContentOption.Controls.Add(Me.Button_Preview_Range)
        Me.GroupBox_ContentOption.Controls.Add(Me.Button_Preview_intro)
        Me.GroupBox_ContentOption.Controls.Add(Me.Button_Preview_Signature)
        Me.GroupBox_ContentOption.Controls.Add(Me.Button_Preview_Cover)
        Me.GroupBox_ContentOption.Controls.Add(Me.Button_Preview_manufacture)
        Me.GroupBox_ContentOption.Controls.Add(Me.Button_Preview_Photo)
        Me.GroupBox_ContentOption.Controls.Add(Me.CheckBox_Signature)
        Me.GroupBox_ContentOption.Controls.Add(Me.CheckBox_Performance)
        Me.GroupBox_ContentOption.Controls.Add(Me.CheckBox_TestData)
        Me.GroupBox_ContentOption.Controls.Add(Me.CheckBox_ChangeRecord)
        Me.GroupBox_ContentOption.Controls.Add(Me.CheckBox_Life)
        Me.GroupBox_ContentOption.Controls.Add(Me.CheckBox_Notice)
        Me.GroupBox_ContentOption.Controls.Add(Me.CheckBox_Interface)
        Me.GroupBox_ContentOption.Controls.Add(Me.CheckBox_NamePlate)
        Me.GroupBox_ContentOption.Controls.Add(Me.CheckBox_Schema)
        Me.GroupBox_ContentOption.Controls.Add(Me.CheckBox_Connection)
        Me.GroupBox_ContentOption.Controls.Add(Me.CheckBox_Drawing)
        Me.GroupBox_ContentOption.Controls.Add(Me.CheckBox_DPPara)
        Me.GroupBox_ContentOption.Controls.Add(Me.CheckBox_TechPara)
        Me.GroupBox_ContentOption.Controls.Add(Me.CheckBox_Structure)
        Me.GroupBox_ContentOption.Controls.Add(Me.CheckBox_Approval)
        Me.GroupBox_ContentOption.Controls.Add(Me.CheckBox_Tech)
        Me.GroupBox_ContentOption.Controls.Add(Me.CheckBox_Env)
        Me.GroupBox_ContentOption.Controls.Add(Me.CheckBox_Range)
        Me.GroupBox_ContentOption.Controls.Add(Me.CheckBox_Cover)
        Me.GroupBox_ContentOption.Controls.Add(Me.CheckBox_intro)
        Me.GroupBox_ContentOption.Controls.Add(Me.CheckBox_Manufacture)
        Me.GroupBox_ContentOption.Controls.Add(Me.CheckBox_Photo)
        Me.GroupBox_ContentOption.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox_ContentOption.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox_ContentOption.Name = "GroupBox_ContentOption"
        Me.GroupBox_ContentOption.Size = New System.Drawing.Size(477, 642)
        Me.GroupBox_ContentOption.TabIndex = 0
        Me.GroupBox_ContentOption.TabStop = False
        Me.GroupBox_ContentOption.Text = "规格书内容选择"
        '
        'Button_Preview_ChangeRecord
        '
        Me.Button_Preview_ChangeRecord.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button_Preview_ChangeRecord.BackgroundImage = My.Resources.Resources.search
        Me.Button_Preview_ChangeRecord.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Preview_ChangeRecord.Location = New System.Drawing.Point(6, 601)
        Me.Button_Preview_ChangeRecord.Name = "Button_Preview_ChangeRecord"
        Me.Button_Preview_ChangeRecord.Size = New System.Drawing.Size(18, 18)
        Me.Button_Preview_ChangeRecord.TabIndex = 41
        Me.Button_Preview_ChangeRecord.UseVisualStyleBackColor = True
        Me.Button_Preview_ChangeRecord.Visible = False
        '
        'Button_Preview_Life
        '
        Me.Button_Preview_Life.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button_Preview_Life.BackgroundImage = My.Resources.Resources.search
        Me.Button_Preview_Life.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Preview_Life.Location = New System.Drawing.Point(5, 542)
        Me.Button_Preview_Life.Name = "Button_Preview_Life"
        Me.Button_Preview_Life.Size = New System.Drawing.Size(18, 18)
        Me.Button_Preview_Life.TabIndex = 35
        Me.Button_Preview_Life.UseVisualStyleBackColor = True
        '
        'Button_Preview_Notice
        '
        Me.Button_Preview_Notice.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button_Preview_Notice.BackgroundImage = My.Resources.Resources.search
        Me.Button_Preview_Notice.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Preview_Notice.Location = New System.Drawing.Point(5, 513)
        Me.Button_Preview_Notice.Name = "Button_Preview_Notice"
        Me.Button_Preview_Notice.Size = New System.Drawing.Size(18, 18)
        Me.Button_Preview_Notice.TabIndex = 33
        Me.Button_Preview_Notice.UseVisualStyleBackColor = True
        '
        'Button_Preview_NamePlate
        '
        Me.Button_Preview_NamePlate.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button_Preview_NamePlate.BackgroundImage = My.Resources.Resources.search
        Me.Button_Preview_NamePlate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Preview_NamePlate.Location = New System.Drawing.Point(5, 484)
        Me.Button_Preview_NamePlate.Name = "Button_Preview_NamePlate"
        Me.Button_Preview_NamePlate.Size = New System.Drawing.Size(18, 18)
        Me.Button_Preview_NamePlate.TabIndex = 31
        Me.Button_Preview_NamePlate.UseVisualStyleBackColor = True
        '
        'Button_Preview_Interface
        '
        Me.Button_Preview_Interface.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button_Preview_Interface.BackgroundImage = My.Resources.Resources.search
        Me.Button_Preview_Interface.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Preview_Interface.Location = New System.Drawing.Point(5, 455)
        Me.Button_Preview_Interface.Name = "Button_Preview_Interface"
        Me.Button_Preview_Interface.Size = New System.Drawing.Size(18, 18)
        Me.Button_Preview_Interface.TabIndex = 29
        Me.Button_Preview_Interface.UseVisualStyleBackColor = True
        '
        'Button_Preview_Schema
        '
        Me.Button_Preview_Schema.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button_Preview_Schema.BackgroundImage = My.Resources.Resources.search
        Me.Button_Preview_Schema.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Preview_Schema.Location = New System.Drawing.Point(5, 426)
        Me.Button_Preview_Schema.Name = "Button_Preview_Schema"
        Me.Button_Preview_Schema.Size = New System.Drawing.Size(18, 18)
        Me.Button_Preview_Schema.TabIndex = 27
        Me.Button_Preview_Schema.UseVisualStyleBackColor = True
        '
        'Button_Preview_connection
        '
        Me.Button_Preview_connection.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button_Preview_connection.BackgroundImage = My.Resources.Resources.search
        Me.Button_Preview_connection.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Preview_connection.Location = New System.Drawing.Point(5, 397)
        Me.Button_Preview_connection.Name = "Button_Preview_connection"
        Me.Button_Preview_connection.Size = New System.Drawing.Size(18, 18)
        Me.Button_Preview_connection.TabIndex = 25
        Me.Button_Preview_connection.UseVisualStyleBackColor = True
        '
        'Button_Preview_Drawing
        '
        Me.Button_Preview_Drawing.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button_Preview_Drawing.BackgroundImage = My.Resources.Resources.search
        Me.Button_Preview_Drawing.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Preview_Drawing.Location = New System.Drawing.Point(5, 368)
        Me.Button_Preview_Drawing.Name = "Button_Preview_Drawing"
        Me.Button_Preview_Drawing.Size = New System.Drawing.Size(18, 18)
        Me.Button_Preview_Drawing.TabIndex = 23
        Me.Button_Preview_Drawing.UseVisualStyleBackColor = True
        '
        'Button_Preview_Testdata
        '
        Me.Button_Preview_Testdata.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button_Preview_Testdata.BackgroundImage = My.Resources.Resources.search
        Me.Button_Preview_Testdata.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Preview_Testdata.Location = New System.Drawing.Point(5, 339)
        Me.Button_Preview_Testdata.Name = "Button_Preview_Testdata"
        Me.Button_Preview_Testdata.Size = New System.Drawing.Size(18, 18)
        Me.Button_Preview_Testdata.TabIndex = 21
        Me.Button_Preview_Testdata.UseVisualStyleBackColor = True
        '
        'Button_Preview_DPPara
        '
        Me.Button_Preview_DPPara.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button_Preview_DPPara.BackgroundImage = My.Resources.Resources.search
        Me.Button_Preview_DPPara.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Preview_DPPara.Location = New System.Drawing.Point(5, 281)
        Me.Button_Preview_DPPara.Name = "Button_Preview_DPPara"
        Me.Button_Preview_DPPara.Size = New System.Drawing.Size(18, 18)
        Me.Button_Preview_DPPara.TabIndex = 18
        Me.Button_Preview_DPPara.UseVisualStyleBackColor = True
        '
        'Button_Preview_TechPara
        '
        Me.Button_Preview_TechPara.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button_Preview_TechPara.BackgroundImage = My.Resources.Resources.search
        Me.Button_Preview_TechPara.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Preview_TechPara.Location = New System.Drawing.Point(5, 252)
        Me.Button_Preview_TechPara.Name = "Button_Preview_TechPara"
        Me.Button_Preview_TechPara.Size = New System.Drawing.Size(18, 18)
        Me.Button_Preview_TechPara.TabIndex = 16
        Me.Button_Preview_TechPara.UseVisualStyleBackColor = True
        '
        'Button_Preview_Structure
        '
        Me.Button_Preview_Structure.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button_Preview_Structure.BackgroundImage = My.Resources.Resources.search
        Me.Button_Preview_Structure.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Preview_Structure.Location = New System.Drawing.Point(5, 223)
        Me.Button_Preview_Structure.Name = "Button_Preview_Structure"
        Me.Button_Preview_Structure.Size = New System.Drawing.Size(18, 18)
        Me.Button_Preview_Structure.TabIndex = 14
        Me.Button_Preview_Structure.UseVisualStyleBackColor = True
        '
        'Button_Preview_Tech
        '
        Me.Button_Preview_Tech.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button_Preview_Tech.BackgroundImage = My.Resources.Resources.search
        Me.Button_Preview_Tech.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Preview_Tech.Location = New System.Drawing.Point(5, 194)
        Me.Button_Preview_Tech.Name = "Button_Preview_Tech"
        Me.Button_Preview_Tech.Size = New System.Drawing.Size(18, 18)
        Me.Button_Preview_Tech.TabIndex = 12
        Me.Button_Preview_Tech.UseVisualStyleBackColor = True
        '
        'Button_Preview_Approval
        '
        Me.Button_Preview_Approval.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button_Preview_Approval.BackgroundImage = My.Resources.Resources.search
        Me.Button_Preview_Approval.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Preview_Approval.Location = New System.Drawing.Point(5, 165)
        Me.Button_Preview_Approval.Name = "Button_Preview_Approval"
        Me.Button_Preview_Approval.Size = New System.Drawing.Size(18, 18)
        Me.Button_Preview_Approval.TabIndex = 10
        Me.Button_Preview_Approval.UseVisualStyleBackColor = True
        '
        'Button_Preview_Env
        '
        Me.Button_Preview_Env.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button_Preview_Env.BackgroundImage = My.Resources.Resources.search
        Me.Button_Preview_Env.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Preview_Env.Location = New System.Drawing.Point(5, 136)
        Me.Button_Preview_Env.Name = "Button_Preview_Env"
        Me.Button_Preview_Env.Size = New System.Drawing.Size(18, 18)
        Me.Button_Preview_Env.TabIndex = 8
        Me.Button_Preview_Env.UseVisualStyleBackColor = True
        '
        'Button_Preview_Range
        '
        Me.Button_Preview_Range.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button_Preview_Range.BackgroundImage = My.Resources.Resources.search
        Me.Button_Preview_Range.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Preview_Range.Location = New System.Drawing.Point(5, 107)
        Me.Button_Preview_Range.Name = "Button_Preview_Range"
        Me.Button_Preview_Range.Size = New System.Drawing.Size(18, 18)
        Me.Button_Preview_Range.TabIndex = 6
        Me.Button_Preview_Range.UseVisualStyleBackColor = True
        '
        'Button_Preview_intro
        '
        Me.Button_Preview_intro.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button_Preview_intro.BackgroundImage = My.Resources.Resources.search
        Me.Button_Preview_intro.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Preview_intro.Location = New System.Drawing.Point(5, 78)
        Me.Button_Preview_intro.Name = "Button_Preview_intro"
        Me.Button_Preview_intro.Size = New System.Drawing.Size(18, 18)
        Me.Button_Preview_intro.TabIndex = 4
        Me.Button_Preview_intro.UseVisualStyleBackColor = True
        '
        'Button_Preview_Signature
        '
        Me.Button_Preview_Signature.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button_Preview_Signature.BackgroundImage = My.Resources.Resources.search
        Me.Button_Preview_Signature.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Preview_Signature.Location = New System.Drawing.Point(324, 51)
        Me.Button_Preview_Signature.Name = "Button_Preview_Signature"
        Me.Button_Preview_Signature.Size = New System.Drawing.Size(18, 18)
        Me.Button_Preview_Signature.TabIndex = 39
        Me.Button_Preview_Signature.UseVisualStyleBackColor = True
        Me.Button_Preview_Signature.Visible = False
        '
        'Button_Preview_Cover
        '
        Me.Button_Preview_Cover.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button_Preview_Cover.BackgroundImage = My.Resources.Resources.search
        Me.Button_Preview_Cover.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Preview_Cover.Location = New System.Drawing.Point(6, 572)
        Me.Button_Preview_Cover.Name = "Button_Preview_Cover"
        Me.Button_Preview_Cover.Size = New System.Drawing.Size(18, 18)
        Me.Button_Preview_Cover.TabIndex = 37
        Me.Button_Preview_Cover.UseVisualStyleBackColor = True
        Me.Button_Preview_Cover.Visible = False
        '
        'Button_Preview_manufacture
        '
        Me.Button_Preview_manufacture.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button_Preview_manufacture.BackgroundImage = My.Resources.Resources.search
        Me.Button_Preview_manufacture.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Preview_manufacture.Location = New System.Drawing.Point(5, 49)
        Me.Button_Preview_manufacture.Name = "Button_Preview_manufacture"
        Me.Button_Preview_manufacture.Size = New System.Drawing.Size(18, 18)
        Me.Button_Preview_manufacture.TabIndex = 2
        Me.Button_Preview_manufacture.UseVisualStyleBackColor = True
        '
        'Button_Preview_Photo
        '
        Me.Button_Preview_Photo.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button_Preview_Photo.BackgroundImage = My.Resources.Resources.search
        Me.Button_Preview_Photo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Preview_Photo.Location = New System.Drawing.Point(6, 20)
        Me.Button_Preview_Photo.Name = "Button_Preview_Photo"
        Me.Button_Preview_Photo.Size = New System.Drawing.Size(18, 18)
        Me.Button_Preview_Photo.TabIndex = 0
        Me.Button_Preview_Photo.UseVisualStyleBackColor = True
        '
        'CheckBox_Signature
        '
        Me.CheckBox_Signature.AutoSize = True
        Me.CheckBox_Signature.Location = New System.Drawing.Point(348, 53)
        Me.CheckBox_Signature.Name = "CheckBox_Signature"
        Me.CheckBox_Signature.Size = New System.Drawing.Size(60, 16)
        Me.CheckBox_Signature.TabIndex = 40
        Me.CheckBox_Signature.Text = "签名档"
        Me.CheckBox_Signature.UseVisualStyleBackColor = True
        Me.CheckBox_Signature.Visible = False
        '
        'CheckBox_Performance
        '
        Me.CheckBox_Performance.AutoSize = True
        Me.CheckBox_Performance.Checked = True
        Me.CheckBox_Performance.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Performance.Location = New System.Drawing.Point(30, 312)
        Me.CheckBox_Performance.Name = "CheckBox_Performance"
        Me.CheckBox_Performance.Size = New System.Drawing.Size(72, 16)
        Me.CheckBox_Performance.TabIndex = 20
        Me.CheckBox_Performance.Text = "性能曲线"
        Me.CheckBox_Performance.UseVisualStyleBackColor = True
        '
        'CheckBox_TestData
        '
        Me.CheckBox_TestData.AutoSize = True
        Me.CheckBox_TestData.Checked = True
        Me.CheckBox_TestData.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_TestData.Location = New System.Drawing.Point(30, 341)
        Me.CheckBox_TestData.Name = "CheckBox_TestData"
        Me.CheckBox_TestData.Size = New System.Drawing.Size(72, 16)
        Me.CheckBox_TestData.TabIndex = 22
        Me.CheckBox_TestData.Text = "试验数据"
        Me.CheckBox_TestData.UseVisualStyleBackColor = True
        '
        'CheckBox_ChangeRecord
        '
        Me.CheckBox_ChangeRecord.AutoSize = True
        Me.CheckBox_ChangeRecord.Location = New System.Drawing.Point(31, 603)
        Me.CheckBox_ChangeRecord.Name = "CheckBox_ChangeRecord"
        Me.CheckBox_ChangeRecord.Size = New System.Drawing.Size(96, 16)
        Me.CheckBox_ChangeRecord.TabIndex = 42
        Me.CheckBox_ChangeRecord.Text = "版本变更记录"
        Me.CheckBox_ChangeRecord.UseVisualStyleBackColor = True
        Me.CheckBox_ChangeRecord.Visible = False
        '
        'CheckBox_Life
        '
        Me.CheckBox_Life.AutoSize = True
        Me.CheckBox_Life.Checked = True
        Me.CheckBox_Life.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Life.Location = New System.Drawing.Point(30, 544)
        Me.CheckBox_Life.Name = "CheckBox_Life"
        Me.CheckBox_Life.Size = New System.Drawing.Size(72, 16)
        Me.CheckBox_Life.TabIndex = 36
        Me.CheckBox_Life.Text = "寿命保修"
        Me.CheckBox_Life.UseVisualStyleBackColor = True
        '
        'CheckBox_Notice
        '
        Me.CheckBox_Notice.AutoSize = True
        Me.CheckBox_Notice.Checked = True
        Me.CheckBox_Notice.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Notice.Location = New System.Drawing.Point(30, 515)
        Me.CheckBox_Notice.Name = "CheckBox_Notice"
        Me.CheckBox_Notice.Size = New System.Drawing.Size(72, 16)
        Me.CheckBox_Notice.TabIndex = 34
        Me.CheckBox_Notice.Text = "注意事项"
        Me.CheckBox_Notice.UseVisualStyleBackColor = True
        '
        'CheckBox_Interface
        '
        Me.CheckBox_Interface.AutoSize = True
        Me.CheckBox_Interface.Checked = True
        Me.CheckBox_Interface.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Interface.Location = New System.Drawing.Point(30, 457)
        Me.CheckBox_Interface.Name = "CheckBox_Interface"
        Me.CheckBox_Interface.Size = New System.Drawing.Size(96, 16)
        Me.CheckBox_Interface.TabIndex = 30
        Me.CheckBox_Interface.Text = "接线标识说明"
        Me.CheckBox_Interface.UseVisualStyleBackColor = True
        '
        'CheckBox_NamePlate
        '
        Me.CheckBox_NamePlate.AutoSize = True
        Me.CheckBox_NamePlate.Checked = True
        Me.CheckBox_NamePlate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_NamePlate.Location = New System.Drawing.Point(30, 486)
        Me.CheckBox_NamePlate.Name = "CheckBox_NamePlate"
        Me.CheckBox_NamePlate.Size = New System.Drawing.Size(60, 16)
        Me.CheckBox_NamePlate.TabIndex = 32
        Me.CheckBox_NamePlate.Text = "铭牌图"
        Me.CheckBox_NamePlate.UseVisualStyleBackColor = True
        '
        'CheckBox_Schema
        '
        Me.CheckBox_Schema.AutoSize = True
        Me.CheckBox_Schema.Checked = True
        Me.CheckBox_Schema.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Schema.Location = New System.Drawing.Point(30, 428)
        Me.CheckBox_Schema.Name = "CheckBox_Schema"
        Me.CheckBox_Schema.Size = New System.Drawing.Size(84, 16)
        Me.CheckBox_Schema.TabIndex = 28
        Me.CheckBox_Schema.Text = "接线原理图"
        Me.CheckBox_Schema.UseVisualStyleBackColor = True
        '
        'CheckBox_Connection
        '
        Me.CheckBox_Connection.AutoSize = True
        Me.CheckBox_Connection.Checked = True
        Me.CheckBox_Connection.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Connection.Location = New System.Drawing.Point(30, 399)
        Me.CheckBox_Connection.Name = "CheckBox_Connection"
        Me.CheckBox_Connection.Size = New System.Drawing.Size(60, 16)
        Me.CheckBox_Connection.TabIndex = 26
        Me.CheckBox_Connection.Text = "接线图"
        Me.CheckBox_Connection.UseVisualStyleBackColor = True
        '
        'CheckBox_Drawing
        '
        Me.CheckBox_Drawing.AutoSize = True
        Me.CheckBox_Drawing.Checked = True
        Me.CheckBox_Drawing.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Drawing.Location = New System.Drawing.Point(30, 370)
        Me.CheckBox_Drawing.Name = "CheckBox_Drawing"
        Me.CheckBox_Drawing.Size = New System.Drawing.Size(84, 16)
        Me.CheckBox_Drawing.TabIndex = 24
        Me.CheckBox_Drawing.Text = "外形尺寸图"
        Me.CheckBox_Drawing.UseVisualStyleBackColor = True
        '
        'CheckBox_DPPara
        '
        Me.CheckBox_DPPara.AutoSize = True
        Me.CheckBox_DPPara.Location = New System.Drawing.Point(30, 283)
        Me.CheckBox_DPPara.Name = "CheckBox_DPPara"
        Me.CheckBox_DPPara.Size = New System.Drawing.Size(252, 16)
        Me.CheckBox_DPPara.TabIndex = 19
        Me.CheckBox_DPPara.Text = "选型工况点参数（仅当按工况选型时有效）"
        Me.CheckBox_DPPara.UseVisualStyleBackColor = True
        '
        'CheckBox_TechPara
        '
        Me.CheckBox_TechPara.AutoSize = True
        Me.CheckBox_TechPara.Checked = True
        Me.CheckBox_TechPara.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_TechPara.Location = New System.Drawing.Point(30, 254)
        Me.CheckBox_TechPara.Name = "CheckBox_TechPara"
        Me.CheckBox_TechPara.Size = New System.Drawing.Size(72, 16)
        Me.CheckBox_TechPara.TabIndex = 17
        Me.CheckBox_TechPara.Text = "技术参数"
        Me.CheckBox_TechPara.UseVisualStyleBackColor = True
        '
        'CheckBox_Structure
        '
        Me.CheckBox_Structure.AutoSize = True
        Me.CheckBox_Structure.Checked = True
        Me.CheckBox_Structure.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Structure.Location = New System.Drawing.Point(30, 225)
        Me.CheckBox_Structure.Name = "CheckBox_Structure"
        Me.CheckBox_Structure.Size = New System.Drawing.Size(96, 16)
        Me.CheckBox_Structure.TabIndex = 15
        Me.CheckBox_Structure.Text = "结构组件特征"
        Me.CheckBox_Structure.UseVisualStyleBackColor = True
        '
        'CheckBox_Approval
        '
        Me.CheckBox_Approval.AutoSize = True
        Me.CheckBox_Approval.Checked = True
        Me.CheckBox_Approval.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Approval.Location = New System.Drawing.Point(30, 167)
        Me.CheckBox_Approval.Name = "CheckBox_Approval"
        Me.CheckBox_Approval.Size = New System.Drawing.Size(180, 16)
        Me.CheckBox_Approval.TabIndex = 11
        Me.CheckBox_Approval.Text = "设计、制造、测试标准及认证"
        Me.CheckBox_Approval.UseVisualStyleBackColor = True
        '
        'CheckBox_Tech
        '
        Me.CheckBox_Tech.AutoSize = True
        Me.CheckBox_Tech.Checked = True
        Me.CheckBox_Tech.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Tech.Location = New System.Drawing.Point(30, 196)
        Me.CheckBox_Tech.Name = "CheckBox_Tech"
        Me.CheckBox_Tech.Size = New System.Drawing.Size(72, 16)
        Me.CheckBox_Tech.TabIndex = 13
        Me.CheckBox_Tech.Text = "技术特征"
        Me.CheckBox_Tech.UseVisualStyleBackColor = True
        '
        'CheckBox_Env
        '
        Me.CheckBox_Env.AutoSize = True
        Me.CheckBox_Env.Checked = True
        Me.CheckBox_Env.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Env.Location = New System.Drawing.Point(30, 138)
        Me.CheckBox_Env.Name = "CheckBox_Env"
        Me.CheckBox_Env.Size = New System.Drawing.Size(72, 16)
        Me.CheckBox_Env.TabIndex = 9
        Me.CheckBox_Env.Text = "环境要求"
        Me.CheckBox_Env.UseVisualStyleBackColor = True
        '
        'CheckBox_Range
        '
        Me.CheckBox_Range.AutoSize = True
        Me.CheckBox_Range.Checked = True
        Me.CheckBox_Range.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Range.Location = New System.Drawing.Point(30, 109)
        Me.CheckBox_Range.Name = "CheckBox_Range"
        Me.CheckBox_Range.Size = New System.Drawing.Size(72, 16)
        Me.CheckBox_Range.TabIndex = 7
        Me.CheckBox_Range.Text = "适用范围"
        Me.CheckBox_Range.UseVisualStyleBackColor = True
        '
        'CheckBox_Cover
        '
        Me.CheckBox_Cover.AutoSize = True
        Me.CheckBox_Cover.Location = New System.Drawing.Point(31, 574)
        Me.CheckBox_Cover.Name = "CheckBox_Cover"
        Me.CheckBox_Cover.Size = New System.Drawing.Size(48, 16)
        Me.CheckBox_Cover.TabIndex = 38
        Me.CheckBox_Cover.Text = "封面"
        Me.CheckBox_Cover.UseVisualStyleBackColor = True
        Me.CheckBox_Cover.Visible = False
        '
        'CheckBox_intro
        '
        Me.CheckBox_intro.AutoSize = True
        Me.CheckBox_intro.Checked = True
        Me.CheckBox_intro.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_intro.Location = New System.Drawing.Point(30, 80)
        Me.CheckBox_intro.Name = "CheckBox_intro"
        Me.CheckBox_intro.Size = New System.Drawing.Size(72, 16)
        Me.CheckBox_intro.TabIndex = 5
        Me.CheckBox_intro.Text = "产品简介"
        Me.CheckBox_intro.UseVisualStyleBackColor = True
        '
        'CheckBox_Manufacture
        '
        Me.CheckBox_Manufacture.AutoSize = True
        Me.CheckBox_Manufacture.Checked = True
        Me.CheckBox_Manufacture.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Manufacture.Location = New System.Drawing.Point(30, 51)
        Me.CheckBox_Manufacture.Name = "CheckBox_Manufacture"
        Me.CheckBox_Manufacture.Size = New System.Drawing.Size(96, 16)
        Me.CheckBox_Manufacture.TabIndex = 3
        Me.CheckBox_Manufacture.Text = "制造厂商信息"
        Me.CheckBox_Manufacture.UseVisualStyleBackColor = True
        '
        'CheckBox_Photo
        '
        Me.CheckBox_Photo.AutoSize = True
        Me.CheckBox_Photo.Checked = True
        Me.CheckBox_Photo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Photo.Location = New System.Drawing.Point(30, 22)
        Me.CheckBox_Photo.Name = "CheckBox_Photo"
        Me.CheckBox_Photo.Size = New System.Drawing.Size(84, 16)
        Me.CheckBox_Photo.TabIndex = 1
        Me.CheckBox_Photo.Text = "产品实物图"
        Me.CheckBox_Photo.UseVisualStyleBackColor = True
        '
        'Button_Yes
        '
        Me.Button_Yes.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Yes.Location = New System.Drawing.Point(798, 650)
        Me.Button_Yes.Name = "Button_Yes"
        Me.Button_Yes.Size = New System.Drawing.Size(119, 29)
        Me.Button_Yes.TabIndex = 1
        Me.Button_Yes.Text = "生成规格书"
        Me.Button_Yes.UseVisualStyleBackColor = True
        '
        'Button_Cancel
        '
        Me.Button_Cancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Cancel.Location = New System.Drawing.Point(923, 650)
        Me.Button_Cancel.Name = "Button_Cancel"
        Me.Button_Cancel.Size = New System.Drawing.Size(75, 29)
        Me.Button_Cancel.TabIndex = 1
        Me.Button_Cancel.Text = "取消"
        Me.Button_Cancel.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(12, 2)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox_ContentOption)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.label_Preview)
        Me.SplitContainer1.Panel2.Controls.Add(Me.RichTextBox_Preview)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Button_Save)
        Me.SplitContainer1.Size = New System.Drawing.Size(986, 642)
        Me.SplitContainer1.SplitterDistance = 477
        Me.SplitContainer1.TabIndex = 2
        '
        'label_Preview
        '
        Me.label_Preview.AutoSize = True
        Me.label_Preview.Location = New System.Drawing.Point(3, 12)
        Me.label_Preview.Name = "label_Preview"
        Me.label_Preview.Size = New System.Drawing.Size(41, 12)
        Me.label_Preview.TabIndex = 1
        Me.label_Preview.Text = "预览项"
        '
        'RichTextBox_Preview
        '
        Me.RichTextBox_Preview.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_Preview.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_Preview.Location = New System.Drawing.Point(5, 35)
        Me.RichTextBox_Preview.Name = "RichTextBox_Preview"
        Me.RichTextBox_Preview.ReadOnly = True
        Me.RichTextBox_Preview.Size = New System.Drawing.Size(497, 604)
        Me.RichTextBox_Preview.TabIndex = 0
        Me.RichTextBox_Preview.Text = ""
        Me.RichTextBox_Preview.WordWrap = False
        '
        'Button_Save
        '
        Me.Button_Save.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Save.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button_Save.BackgroundImage = CType(resources.GetObject("Button_Save.BackgroundImage"), System.Drawing.Image)
        Me.Button_Save.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Save.Location = New System.Drawing.Point(480, 7)
        Me.Button_Save.Name = "Button_Save"
        Me.Button_Save.Size = New System.Drawing.Size(22, 22)
        Me.Button_Save.TabIndex = 10
        Me.Button_Save.UseVisualStyleBackColor = True
        Me.Button_Save.Visible = False
        '
        'Form_ExportDoc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 682)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.Button_Cancel)
        Me.Controls.Add(Me.Button_Yes)
        Me.Name = "Form_ExportDoc"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "规格书导出选项"
        Me.GroupBox_ContentOption.ResumeLayout(False)
        Me.GroupBox_ContentOption.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox_ContentOption As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox_Signature As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Performance As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_TestData As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Interface As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Schema As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Connection As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Drawing As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_DPPara As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_TechPara As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Structure As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Tech As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Env As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Range As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_intro As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Manufacture As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Photo As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Life As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Notice As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_NamePlate As System.Windows.Forms.CheckBox
    Friend WithEvents Button_Yes As System.Windows.Forms.Button
    Friend WithEvents Button_Cancel As System.Windows.Forms.Button
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents label_Preview As System.Windows.Forms.Label
    Friend WithEvents RichTextBox_Preview As System.Windows.Forms.RichTextBox
    Friend WithEvents Button_Preview_Life As System.Windows.Forms.Button
    Friend WithEvents Button_Preview_Notice As System.Windows.Forms.Button
    Friend WithEvents Button_Preview_NamePlate As System.Windows.Forms.Button
    Friend WithEvents Button_Preview_Interface As System.Windows.Forms.Button
    Friend WithEvents Button_Preview_Schema As System.Windows.Forms.Button
    Friend WithEvents Button_Preview_connection As System.Windows.Forms.Button
    Friend WithEvents Button_Preview_Drawing As System.Windows.Forms.Button
    Friend WithEvents Button_Preview_Testdata As System.Windows.Forms.Button
    Friend WithEvents Button_Preview_DPPara As System.Windows.Forms.Button
    Friend WithEvents Button_Preview_TechPara As System.Windows.Forms.Button
    Friend WithEvents Button_Preview_Structure As System.Windows.Forms.Button
    Friend WithEvents Button_Preview_Tech As System.Windows.Forms.Button
    Friend WithEvents Button_Preview_Env As System.Windows.Forms.Button
    Friend WithEvents Button_Preview_Range As System.Windows.Forms.Button
    Friend WithEvents Button_Preview_intro As System.Windows.Forms.Button
    Friend WithEvents Button_Preview_manufacture As System.Windows.Forms.Button
    Friend WithEvents Button_Preview_Photo As System.Windows.Forms.Button
    Friend WithEvents Button_Save As System.Windows.Forms.Button
    Friend WithEvents Button_Preview_Approval As System.Windows.Forms.Button
    Friend WithEvents CheckBox_Approval As System.Windows.Forms.CheckBox
    Friend WithEvents Button_Preview_ChangeRecord As System.Windows.Forms.Button
    Friend WithEvents Button_Preview_Cover As System.Windows.Forms.Button
    Friend WithEvents CheckBox_ChangeRecord As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Cover As System.Windows.Forms.CheckBox
    Friend WithEvents Button_Preview_Signature As System.Windows.Forms.Button
End Class
