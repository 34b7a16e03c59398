<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Option
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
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

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim ListViewItem1 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"字体", "大小"}, -1)
        Me.Button_OK = New System.Windows.Forms.Button()
        Me.FontDialog_Option = New System.Windows.Forms.FontDialog()
        Me.ColorDialog_Option = New System.Windows.Forms.ColorDialog()
        Me.Label_font = New System.Windows.Forms.Label()
        Me.Button_FontSet = New System.Windows.Forms.Button()
        Me.Button_ColorSet = New System.Windows.Forms.Button()
        Me.CheckBox_SetLoad = New System.Windows.Forms.CheckBox()
        Me.CheckBox_SaveClose = New System.Windows.Forms.CheckBox()
        Me.Button_Cancel = New System.Windows.Forms.Button()
        Me.ListView_Sample = New System.Windows.Forms.ListView()
        Me.ColumnHeader_Font = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader_Size = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.Label_Max = New System.Windows.Forms.Label()
        Me.TextBox_MaxDisplay = New System.Windows.Forms.TextBox()
        Me.Label_MaxHint = New System.Windows.Forms.Label()
        Me.Label_Default = New System.Windows.Forms.Label()
        Me.TextBox_DefaultDB = New System.Windows.Forms.TextBox()
        Me.Button_Browse = New System.Windows.Forms.Button()
        Me.Button_RestoreDefault = New System.Windows.Forms.Button()
        Me.CheckBox_CheckUpdate = New System.Windows.Forms.CheckBox()
        Me.Button_UseLocalDefault = New System.Windows.Forms.Button()
        Me.TextBox_LocalServer = New System.Windows.Forms.TextBox()
        Me.Label_LocalServer = New System.Windows.Forms.Label()
        Me.Label_RemoteServer = New System.Windows.Forms.Label()
        Me.TextBox_RemoteServer = New System.Windows.Forms.TextBox()
        Me.Label_Hint = New System.Windows.Forms.Label()
        Me.Label_AuxFan = New System.Windows.Forms.Label()
        Me.TextBox_AuxFan = New System.Windows.Forms.TextBox()
        Me.SuspendLayout
        '
        'Button_OK
        '
        Me.Button_OK.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button_OK.Location = New System.Drawing.Point(452, 368)
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.Size = New System.Drawing.Size(62, 31)
        Me.Button_OK.TabIndex = 7
        Me.Button_OK.Text = "确定"
        Me.Button_OK.UseVisualStyleBackColor = true
        '
        'FontDialog_Option
        '
        '
        'ColorDialog_Option
        '
        Me.ColorDialog_Option.AnyColor = true
        Me.ColorDialog_Option.Color = System.Drawing.SystemColors.Info
        Me.ColorDialog_Option.ShowHelp = true
        '
        'Label_font
        '
        Me.Label_font.AutoSize = true
        Me.Label_font.Location = New System.Drawing.Point(253, 9)
        Me.Label_font.Name = "Label_font"
        Me.Label_font.Size = New System.Drawing.Size(113, 12)
        Me.Label_font.TabIndex = 1
        Me.Label_font.Text = "搜索结果列表示例："
        '
        'Button_FontSet
        '
        Me.Button_FontSet.Location = New System.Drawing.Point(12, 24)
        Me.Button_FontSet.Name = "Button_FontSet"
        Me.Button_FontSet.Size = New System.Drawing.Size(237, 27)
        Me.Button_FontSet.TabIndex = 0
        Me.Button_FontSet.Text = "设置结果列表字体"
        Me.Button_FontSet.UseVisualStyleBackColor = true
        '
        'Button_ColorSet
        '
        Me.Button_ColorSet.Location = New System.Drawing.Point(12, 57)
        Me.Button_ColorSet.Name = "Button_ColorSet"
        Me.Button_ColorSet.Size = New System.Drawing.Size(237, 27)
        Me.Button_ColorSet.TabIndex = 1
        Me.Button_ColorSet.Text = "设置列表背景色"
        Me.Button_ColorSet.UseVisualStyleBackColor = true
        '
        'CheckBox_SetLoad
        '
        Me.CheckBox_SetLoad.AutoSize = true
        Me.CheckBox_SetLoad.Checked = true
        Me.CheckBox_SetLoad.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_SetLoad.Location = New System.Drawing.Point(17, 176)
        Me.CheckBox_SetLoad.Name = "CheckBox_SetLoad"
        Me.CheckBox_SetLoad.Size = New System.Drawing.Size(192, 16)
        Me.CheckBox_SetLoad.TabIndex = 4
        Me.CheckBox_SetLoad.Text = "启动时自动加载上一次选型参数"
        Me.CheckBox_SetLoad.UseVisualStyleBackColor = true
        '
        'CheckBox_SaveClose
        '
        Me.CheckBox_SaveClose.AutoSize = true
        Me.CheckBox_SaveClose.Checked = true
        Me.CheckBox_SaveClose.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_SaveClose.Location = New System.Drawing.Point(17, 198)
        Me.CheckBox_SaveClose.Name = "CheckBox_SaveClose"
        Me.CheckBox_SaveClose.Size = New System.Drawing.Size(180, 16)
        Me.CheckBox_SaveClose.TabIndex = 5
        Me.CheckBox_SaveClose.Text = "关闭时自动保存本次选型参数"
        Me.CheckBox_SaveClose.UseVisualStyleBackColor = true
        '
        'Button_Cancel
        '
        Me.Button_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button_Cancel.Location = New System.Drawing.Point(520, 368)
        Me.Button_Cancel.Name = "Button_Cancel"
        Me.Button_Cancel.Size = New System.Drawing.Size(62, 31)
        Me.Button_Cancel.TabIndex = 8
        Me.Button_Cancel.Text = "取消"
        Me.Button_Cancel.UseVisualStyleBackColor = true
        '
        'ListView_Sample
        '
        Me.ListView_Sample.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader_Font, Me.ColumnHeader_Size})
        ListViewItem1.ToolTipText = "这是当前设置的搜索结果列表示例效果"
        Me.ListView_Sample.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem1})
        Me.ListView_Sample.Location = New System.Drawing.Point(255, 24)
        Me.ListView_Sample.Name = "ListView_Sample"
        Me.ListView_Sample.Size = New System.Drawing.Size(328, 93)
        Me.ListView_Sample.TabIndex = 4
        Me.ListView_Sample.UseCompatibleStateImageBehavior = false
        Me.ListView_Sample.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader_Font
        '
        Me.ColumnHeader_Font.Text = "字体"
        Me.ColumnHeader_Font.Width = 114
        '
        'ColumnHeader_Size
        '
        Me.ColumnHeader_Size.Text = "大小"
        Me.ColumnHeader_Size.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader_Size.Width = 100
        '
        'Label_Max
        '
        Me.Label_Max.AutoSize = true
        Me.Label_Max.Location = New System.Drawing.Point(15, 134)
        Me.Label_Max.Name = "Label_Max"
        Me.Label_Max.Size = New System.Drawing.Size(101, 12)
        Me.Label_Max.TabIndex = 1
        Me.Label_Max.Text = "最大显示结果数："
        '
        'TextBox_MaxDisplay
        '
        Me.TextBox_MaxDisplay.Location = New System.Drawing.Point(17, 149)
        Me.TextBox_MaxDisplay.MaxLength = 4
        Me.TextBox_MaxDisplay.Name = "TextBox_MaxDisplay"
        Me.TextBox_MaxDisplay.Size = New System.Drawing.Size(46, 21)
        Me.TextBox_MaxDisplay.TabIndex = 3
        Me.TextBox_MaxDisplay.Text = "100"
        '
        'Label_MaxHint
        '
        Me.Label_MaxHint.AutoSize = true
        Me.Label_MaxHint.Location = New System.Drawing.Point(69, 152)
        Me.Label_MaxHint.Name = "Label_MaxHint"
        Me.Label_MaxHint.Size = New System.Drawing.Size(107, 12)
        Me.Label_MaxHint.TabIndex = 1
        Me.Label_MaxHint.Text = "（""0""表示无限制）"
        '
        'Label_Default
        '
        Me.Label_Default.AutoSize = true
        Me.Label_Default.Location = New System.Drawing.Point(15, 301)
        Me.Label_Default.Name = "Label_Default"
        Me.Label_Default.Size = New System.Drawing.Size(89, 12)
        Me.Label_Default.TabIndex = 6
        Me.Label_Default.Text = "默认产品库设置"
        '
        'TextBox_DefaultDB
        '
        Me.TextBox_DefaultDB.Location = New System.Drawing.Point(17, 316)
        Me.TextBox_DefaultDB.Name = "TextBox_DefaultDB"
        Me.TextBox_DefaultDB.ReadOnly = true
        Me.TextBox_DefaultDB.Size = New System.Drawing.Size(565, 21)
        Me.TextBox_DefaultDB.TabIndex = 7
        '
        'Button_Browse
        '
        Me.Button_Browse.Font = New System.Drawing.Font("宋体", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134,Byte))
        Me.Button_Browse.Location = New System.Drawing.Point(17, 343)
        Me.Button_Browse.Name = "Button_Browse"
        Me.Button_Browse.Size = New System.Drawing.Size(111, 28)
        Me.Button_Browse.TabIndex = 6
        Me.Button_Browse.Text = "浏览"
        Me.Button_Browse.UseVisualStyleBackColor = true
        '
        'Button_RestoreDefault
        '
        Me.Button_RestoreDefault.Location = New System.Drawing.Point(12, 90)
        Me.Button_RestoreDefault.Name = "Button_RestoreDefault"
        Me.Button_RestoreDefault.Size = New System.Drawing.Size(237, 27)
        Me.Button_RestoreDefault.TabIndex = 2
        Me.Button_RestoreDefault.Text = "恢复默认"
        Me.Button_RestoreDefault.UseVisualStyleBackColor = true
        '
        'CheckBox_CheckUpdate
        '
        Me.CheckBox_CheckUpdate.AutoSize = true
        Me.CheckBox_CheckUpdate.Checked = true
        Me.CheckBox_CheckUpdate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_CheckUpdate.Location = New System.Drawing.Point(333, 130)
        Me.CheckBox_CheckUpdate.Name = "CheckBox_CheckUpdate"
        Me.CheckBox_CheckUpdate.Size = New System.Drawing.Size(156, 16)
        Me.CheckBox_CheckUpdate.TabIndex = 9
        Me.CheckBox_CheckUpdate.Text = "软件启动时自动检查更新"
        Me.CheckBox_CheckUpdate.UseVisualStyleBackColor = true
        '
        'Button_UseLocalDefault
        '
        Me.Button_UseLocalDefault.Font = New System.Drawing.Font("宋体", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134,Byte))
        Me.Button_UseLocalDefault.Location = New System.Drawing.Point(134, 343)
        Me.Button_UseLocalDefault.Name = "Button_UseLocalDefault"
        Me.Button_UseLocalDefault.Size = New System.Drawing.Size(199, 28)
        Me.Button_UseLocalDefault.TabIndex = 6
        Me.Button_UseLocalDefault.Text = "使用本地默认产品库"
        Me.Button_UseLocalDefault.UseVisualStyleBackColor = true
        '
        'TextBox_LocalServer
        '
        Me.TextBox_LocalServer.Location = New System.Drawing.Point(333, 167)
        Me.TextBox_LocalServer.Name = "TextBox_LocalServer"
        Me.TextBox_LocalServer.Size = New System.Drawing.Size(245, 21)
        Me.TextBox_LocalServer.TabIndex = 10
        '
        'Label_LocalServer
        '
        Me.Label_LocalServer.AutoSize = true
        Me.Label_LocalServer.Location = New System.Drawing.Point(331, 152)
        Me.Label_LocalServer.Name = "Label_LocalServer"
        Me.Label_LocalServer.Size = New System.Drawing.Size(161, 12)
        Me.Label_LocalServer.TabIndex = 1
        Me.Label_LocalServer.Text = "本地更新服务器(IP或主机名)"
        '
        'Label_RemoteServer
        '
        Me.Label_RemoteServer.AutoSize = true
        Me.Label_RemoteServer.Location = New System.Drawing.Point(331, 193)
        Me.Label_RemoteServer.Name = "Label_RemoteServer"
        Me.Label_RemoteServer.Size = New System.Drawing.Size(149, 12)
        Me.Label_RemoteServer.TabIndex = 1
        Me.Label_RemoteServer.Text = "远程更新服务器(IP或域名)"
        '
        'TextBox_RemoteServer
        '
        Me.TextBox_RemoteServer.Location = New System.Drawing.Point(333, 208)
        Me.TextBox_RemoteServer.Name = "TextBox_RemoteServer"
        Me.TextBox_RemoteServer.Size = New System.Drawing.Size(245, 21)
        Me.TextBox_RemoteServer.TabIndex = 10
        '
        'Label_Hint
        '
        Me.Label_Hint.AutoSize = true
        Me.Label_Hint.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134,Byte))
        Me.Label_Hint.ForeColor = System.Drawing.Color.Blue
        Me.Label_Hint.Location = New System.Drawing.Point(12, 382)
        Me.Label_Hint.Name = "Label_Hint"
        Me.Label_Hint.Size = New System.Drawing.Size(232, 14)
        Me.Label_Hint.TabIndex = 1
        Me.Label_Hint.Text = "部分配置参数需重启软件才能生效"
        '
        'Label_AuxFan
        '
        Me.Label_AuxFan.AutoSize = true
        Me.Label_AuxFan.Location = New System.Drawing.Point(17, 224)
        Me.Label_AuxFan.Name = "Label_AuxFan"
        Me.Label_AuxFan.Size = New System.Drawing.Size(209, 12)
        Me.Label_AuxFan.TabIndex = 11
        Me.Label_AuxFan.Text = "辅助风机开启时的噪声修正值（dB）："
        '
        'TextBox_AuxFan
        '
        Me.TextBox_AuxFan.Location = New System.Drawing.Point(19, 239)
        Me.TextBox_AuxFan.Name = "TextBox_AuxFan"
        Me.TextBox_AuxFan.Size = New System.Drawing.Size(109, 21)
        Me.TextBox_AuxFan.TabIndex = 12
        '
        'Form_Option
        '
        Me.AcceptButton = Me.Button_OK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 12!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button_Cancel
        Me.ClientSize = New System.Drawing.Size(590, 410)
        Me.Controls.Add(Me.TextBox_AuxFan)
        Me.Controls.Add(Me.Label_AuxFan)
        Me.Controls.Add(Me.TextBox_RemoteServer)
        Me.Controls.Add(Me.TextBox_LocalServer)
        Me.Controls.Add(Me.CheckBox_CheckUpdate)
        Me.Controls.Add(Me.Button_UseLocalDefault)
        Me.Controls.Add(Me.Button_Browse)
        Me.Controls.Add(Me.TextBox_DefaultDB)
        Me.Controls.Add(Me.Label_Default)
        Me.Controls.Add(Me.TextBox_MaxDisplay)
        Me.Controls.Add(Me.ListView_Sample)
        Me.Controls.Add(Me.CheckBox_SaveClose)
        Me.Controls.Add(Me.CheckBox_SetLoad)
        Me.Controls.Add(Me.Button_RestoreDefault)
        Me.Controls.Add(Me.Button_ColorSet)
        Me.Controls.Add(Me.Button_FontSet)
        Me.Controls.Add(Me.Label_MaxHint)
        Me.Controls.Add(Me.Label_RemoteServer)
        Me.Controls.Add(Me.Label_LocalServer)
        Me.Controls.Add(Me.Label_Hint)
        Me.Controls.Add(Me.Label_Max)
        Me.Controls.Add(Me.Label_font)
        Me.Controls.Add(Me.Button_Cancel)
        Me.Controls.Add(Me.Button_OK)
        Me.MaximizeBox = false
        Me.MinimizeBox = false
        Me.Name = "Form_Option"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "选项"
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents Button_OK As System.Windows.Forms.Button
    Friend WithEvents FontDialog_Option As System.Windows.Forms.FontDialog
    Friend WithEvents ColorDialog_Option As System.Windows.Forms.ColorDialog
    Friend WithEvents Label_font As System.Windows.Forms.Label
    Friend WithEvents Button_FontSet As System.Windows.Forms.Button
    Friend WithEvents Button_ColorSet As System.Windows.Forms.Button
    Friend WithEvents CheckBox_SetLoad As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_SaveClose As System.Windows.Forms.CheckBox
    Friend WithEvents Button_Cancel As System.Windows.Forms.Button
    Friend WithEvents ListView_Sample As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader_Font As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader_Size As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label_Max As System.Windows.Forms.Label
    Friend WithEvents TextBox_MaxDisplay As System.Windows.Forms.TextBox
    Friend WithEvents Label_MaxHint As System.Windows.Forms.Label
    Friend WithEvents Label_Default As System.Windows.Forms.Label
    Friend WithEvents TextBox_DefaultDB As System.Windows.Forms.TextBox
    Friend WithEvents Button_Browse As System.Windows.Forms.Button
    Friend WithEvents Button_RestoreDefault As System.Windows.Forms.Button
    Friend WithEvents CheckBox_CheckUpdate As System.Windows.Forms.CheckBox
    Friend WithEvents Button_UseLocalDefault As System.Windows.Forms.Button
    Friend WithEvents TextBox_LocalServer As System.Windows.Forms.TextBox
    Friend WithEvents Label_LocalServer As System.Windows.Forms.Label
    Friend WithEvents Label_RemoteServer As System.Windows.Forms.Label
    Friend WithEvents TextBox_RemoteServer As System.Windows.Forms.TextBox
    Friend WithEvents Label_Hint As System.Windows.Forms.Label
    Friend WithEvents Label_AuxFan As System.Windows.Forms.Label
    Friend WithEvents TextBox_AuxFan As System.Windows.Forms.TextBox
End Class
