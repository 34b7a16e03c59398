<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Maintain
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
        Me.components = New System.ComponentModel.Container()
        Me.Button_Close = New System.Windows.Forms.Button()
        Me.Button_ViewDBChangeLog = New System.Windows.Forms.Button()
        Me.Button_ClearUnloginData = New System.Windows.Forms.Button()
        Me.Button_ExportCollection = New System.Windows.Forms.Button()
        Me.Button_ClearUnUsedPicData = New System.Windows.Forms.Button()
        Me.Button_ImportTestData = New System.Windows.Forms.Button()
        Me.Button_BatchImport = New System.Windows.Forms.Button()
        Me.Button_Vacuum = New System.Windows.Forms.Button()
        Me.Button_SQLEXEC = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Label_hint = New System.Windows.Forms.Label()
        Me.Label_time = New System.Windows.Forms.Label()
        Me.BackgroundWorker_Vacuum = New System.ComponentModel.BackgroundWorker()
        Me.Label_DBFile = New System.Windows.Forms.Label()
        Me.Label_DBHint = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button_StartAdmin = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox_AdminPass = New System.Windows.Forms.TextBox()
        Me.Button_TypeMaintain = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Button_Close
        '
        Me.Button_Close.Font = New System.Drawing.Font("宋体", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button_Close.Location = New System.Drawing.Point(675, 428)
        Me.Button_Close.Name = "Button_Close"
        Me.Button_Close.Size = New System.Drawing.Size(90, 36)
        Me.Button_Close.TabIndex = 8
        Me.Button_Close.Text = "关闭"
        Me.Button_Close.UseVisualStyleBackColor = True
        '
        'Button_ViewDBChangeLog
        '
        Me.Button_ViewDBChangeLog.Font = New System.Drawing.Font("宋体", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button_ViewDBChangeLog.Location = New System.Drawing.Point(12, 292)
        Me.Button_ViewDBChangeLog.Name = "Button_ViewDBChangeLog"
        Me.Button_ViewDBChangeLog.Size = New System.Drawing.Size(366, 46)
        Me.Button_ViewDBChangeLog.TabIndex = 6
        Me.Button_ViewDBChangeLog.Text = "查看数据维护操作日志"
        Me.Button_ViewDBChangeLog.UseVisualStyleBackColor = True
        '
        'Button_ClearUnloginData
        '
        Me.Button_ClearUnloginData.Enabled = False
        Me.Button_ClearUnloginData.Font = New System.Drawing.Font("宋体", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button_ClearUnloginData.Location = New System.Drawing.Point(12, 112)
        Me.Button_ClearUnloginData.Name = "Button_ClearUnloginData"
        Me.Button_ClearUnloginData.Size = New System.Drawing.Size(366, 46)
        Me.Button_ClearUnloginData.TabIndex = 2
        Me.Button_ClearUnloginData.Text = "清除未登录产品测试信息及数据"
        Me.Button_ClearUnloginData.UseVisualStyleBackColor = True
        '
        'Button_ExportCollection
        '
        Me.Button_ExportCollection.Font = New System.Drawing.Font("宋体", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button_ExportCollection.Location = New System.Drawing.Point(12, 172)
        Me.Button_ExportCollection.Name = "Button_ExportCollection"
        Me.Button_ExportCollection.Size = New System.Drawing.Size(366, 46)
        Me.Button_ExportCollection.TabIndex = 4
        Me.Button_ExportCollection.Text = "分类产品库文件导出"
        Me.Button_ExportCollection.UseVisualStyleBackColor = True
        '
        'Button_ClearUnUsedPicData
        '
        Me.Button_ClearUnUsedPicData.Enabled = False
        Me.Button_ClearUnUsedPicData.Font = New System.Drawing.Font("宋体", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button_ClearUnUsedPicData.Location = New System.Drawing.Point(399, 112)
        Me.Button_ClearUnUsedPicData.Name = "Button_ClearUnUsedPicData"
        Me.Button_ClearUnUsedPicData.Size = New System.Drawing.Size(366, 46)
        Me.Button_ClearUnUsedPicData.TabIndex = 3
        Me.Button_ClearUnUsedPicData.Text = "清除未使用的导入图形数据"
        Me.Button_ClearUnUsedPicData.UseVisualStyleBackColor = True
        '
        'Button_ImportTestData
        '
        Me.Button_ImportTestData.Font = New System.Drawing.Font("宋体", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button_ImportTestData.Location = New System.Drawing.Point(12, 52)
        Me.Button_ImportTestData.Name = "Button_ImportTestData"
        Me.Button_ImportTestData.Size = New System.Drawing.Size(366, 46)
        Me.Button_ImportTestData.TabIndex = 0
        Me.Button_ImportTestData.Text = "导入单个型号产品测试数据"
        Me.Button_ImportTestData.UseVisualStyleBackColor = True
        '
        'Button_BatchImport
        '
        Me.Button_BatchImport.Enabled = False
        Me.Button_BatchImport.Font = New System.Drawing.Font("宋体", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button_BatchImport.Location = New System.Drawing.Point(399, 52)
        Me.Button_BatchImport.Name = "Button_BatchImport"
        Me.Button_BatchImport.Size = New System.Drawing.Size(366, 46)
        Me.Button_BatchImport.TabIndex = 1
        Me.Button_BatchImport.Text = "批量导入产品测试数据"
        Me.Button_BatchImport.UseVisualStyleBackColor = True
        '
        'Button_Vacuum
        '
        Me.Button_Vacuum.Enabled = False
        Me.Button_Vacuum.Font = New System.Drawing.Font("宋体", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button_Vacuum.Location = New System.Drawing.Point(399, 172)
        Me.Button_Vacuum.Name = "Button_Vacuum"
        Me.Button_Vacuum.Size = New System.Drawing.Size(366, 46)
        Me.Button_Vacuum.TabIndex = 5
        Me.Button_Vacuum.Text = "优化整理数据库空间"
        Me.Button_Vacuum.UseVisualStyleBackColor = True
        '
        'Button_SQLEXEC
        '
        Me.Button_SQLEXEC.Enabled = False
        Me.Button_SQLEXEC.Font = New System.Drawing.Font("宋体", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button_SQLEXEC.Location = New System.Drawing.Point(399, 295)
        Me.Button_SQLEXEC.Name = "Button_SQLEXEC"
        Me.Button_SQLEXEC.Size = New System.Drawing.Size(366, 46)
        Me.Button_SQLEXEC.TabIndex = 7
        Me.Button_SQLEXEC.Text = "执行SQL维护命令（测试版）"
        Me.Button_SQLEXEC.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        '
        'Label_hint
        '
        Me.Label_hint.AutoSize = True
        Me.Label_hint.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_hint.ForeColor = System.Drawing.Color.Blue
        Me.Label_hint.Location = New System.Drawing.Point(12, 428)
        Me.Label_hint.Name = "Label_hint"
        Me.Label_hint.Size = New System.Drawing.Size(143, 12)
        Me.Label_hint.TabIndex = 2
        Me.Label_hint.Text = "数据库文件优化整理中..."
        Me.Label_hint.Visible = False
        '
        'Label_time
        '
        Me.Label_time.AutoSize = True
        Me.Label_time.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_time.ForeColor = System.Drawing.Color.Red
        Me.Label_time.Location = New System.Drawing.Point(12, 455)
        Me.Label_time.Name = "Label_time"
        Me.Label_time.Size = New System.Drawing.Size(71, 12)
        Me.Label_time.TabIndex = 2
        Me.Label_time.Text = "耗时：0.1秒"
        Me.Label_time.Visible = False
        '
        'BackgroundWorker_Vacuum
        '
        '
        'Label_DBFile
        '
        Me.Label_DBFile.AutoSize = True
        Me.Label_DBFile.ForeColor = System.Drawing.Color.Fuchsia
        Me.Label_DBFile.Location = New System.Drawing.Point(12, 9)
        Me.Label_DBFile.Name = "Label_DBFile"
        Me.Label_DBFile.Size = New System.Drawing.Size(161, 12)
        Me.Label_DBFile.TabIndex = 3
        Me.Label_DBFile.Text = "当前维护操作的数据库文件："
        '
        'Label_DBHint
        '
        Me.Label_DBHint.AutoSize = True
        Me.Label_DBHint.ForeColor = System.Drawing.Color.Fuchsia
        Me.Label_DBHint.Location = New System.Drawing.Point(12, 30)
        Me.Label_DBHint.Name = "Label_DBHint"
        Me.Label_DBHint.Size = New System.Drawing.Size(353, 12)
        Me.Label_DBHint.TabIndex = 3
        Me.Label_DBHint.Text = "如要维护其他产品库，请通过主界面【打开产品库】菜单进行连接"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(397, 375)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(269, 12)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "注意：部分维护功能需要输入管理员密码方可开启"
        '
        'Button_StartAdmin
        '
        Me.Button_StartAdmin.Location = New System.Drawing.Point(655, 392)
        Me.Button_StartAdmin.Name = "Button_StartAdmin"
        Me.Button_StartAdmin.Size = New System.Drawing.Size(110, 27)
        Me.Button_StartAdmin.TabIndex = 10
        Me.Button_StartAdmin.Text = "开启维护功能"
        Me.Button_StartAdmin.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(400, 398)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 12)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "管理员密码："
        '
        'TextBox_AdminPass
        '
        Me.TextBox_AdminPass.Location = New System.Drawing.Point(485, 395)
        Me.TextBox_AdminPass.Name = "TextBox_AdminPass"
        Me.TextBox_AdminPass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBox_AdminPass.Size = New System.Drawing.Size(164, 21)
        Me.TextBox_AdminPass.TabIndex = 12
        '
        'Button_TypeMaintain
        '
        Me.Button_TypeMaintain.Font = New System.Drawing.Font("宋体", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button_TypeMaintain.Location = New System.Drawing.Point(12, 232)
        Me.Button_TypeMaintain.Name = "Button_TypeMaintain"
        Me.Button_TypeMaintain.Size = New System.Drawing.Size(366, 46)
        Me.Button_TypeMaintain.TabIndex = 4
        Me.Button_TypeMaintain.Text = "类型表维护"
        Me.Button_TypeMaintain.UseVisualStyleBackColor = True
        '
        'Form_Maintain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(780, 472)
        Me.Controls.Add(Me.TextBox_AdminPass)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Button_StartAdmin)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label_DBHint)
        Me.Controls.Add(Me.Label_DBFile)
        Me.Controls.Add(Me.Label_time)
        Me.Controls.Add(Me.Label_hint)
        Me.Controls.Add(Me.Button_BatchImport)
        Me.Controls.Add(Me.Button_ImportTestData)
        Me.Controls.Add(Me.Button_ClearUnUsedPicData)
        Me.Controls.Add(Me.Button_TypeMaintain)
        Me.Controls.Add(Me.Button_ExportCollection)
        Me.Controls.Add(Me.Button_ClearUnloginData)
        Me.Controls.Add(Me.Button_Vacuum)
        Me.Controls.Add(Me.Button_SQLEXEC)
        Me.Controls.Add(Me.Button_ViewDBChangeLog)
        Me.Controls.Add(Me.Button_Close)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_Maintain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "产品库维护"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button_Close As Button
    Friend WithEvents Button_ViewDBChangeLog As Button
    Friend WithEvents Button_ClearUnloginData As Button
    Friend WithEvents Button_ExportCollection As Button
    Friend WithEvents Button_ClearUnUsedPicData As Button
    Friend WithEvents Button_ImportTestData As Button
    Friend WithEvents Button_BatchImport As Button
    Friend WithEvents Button_Vacuum As Button
    Friend WithEvents Button_SQLEXEC As Button
    Friend WithEvents Timer1 As Timer
    Friend WithEvents Label_hint As Label
    Friend WithEvents Label_time As Label
    Friend WithEvents BackgroundWorker_Vacuum As System.ComponentModel.BackgroundWorker
    Friend WithEvents Label_DBFile As Label
    Friend WithEvents Label_DBHint As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Button_StartAdmin As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents TextBox_AdminPass As TextBox
    Friend WithEvents Button_TypeMaintain As Button
End Class
