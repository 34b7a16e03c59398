<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_BatImport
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
        Me.ProgressBar_Import = New System.Windows.Forms.ProgressBar()
        Me.Button_Start = New System.Windows.Forms.Button()
        Me.Button_Close = New System.Windows.Forms.Button()
        Me.TextBox_Path = New System.Windows.Forms.TextBox()
        Me.Button_Path = New System.Windows.Forms.Button()
        Me.Label_Result = New System.Windows.Forms.Label()
        Me.GroupBox_Option = New System.Windows.Forms.GroupBox()
        Me.CheckBox_Coverage = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ErrStop = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ShowErrMsg = New System.Windows.Forms.CheckBox()
        Me.CheckBox_UnLogin = New System.Windows.Forms.CheckBox()
        Me.ListView_Result = New System.Windows.Forms.ListView()
        Me.ColumnHeader_No = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader_File = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader_Name = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader_NameStatus = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader_IDStatus = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader_Result = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label_Progress = New System.Windows.Forms.Label()
        Me.Label_Stat = New System.Windows.Forms.Label()
        Me.GroupBox_Option.SuspendLayout()
        Me.SuspendLayout()
        '
        'ProgressBar_Import
        '
        Me.ProgressBar_Import.Location = New System.Drawing.Point(135, 171)
        Me.ProgressBar_Import.Name = "ProgressBar_Import"
        Me.ProgressBar_Import.Size = New System.Drawing.Size(637, 20)
        Me.ProgressBar_Import.TabIndex = 0
        Me.ProgressBar_Import.Visible = False
        '
        'Button_Start
        '
        Me.Button_Start.Location = New System.Drawing.Point(572, 448)
        Me.Button_Start.Name = "Button_Start"
        Me.Button_Start.Size = New System.Drawing.Size(123, 32)
        Me.Button_Start.TabIndex = 1
        Me.Button_Start.Text = "开始导入"
        Me.Button_Start.UseVisualStyleBackColor = True
        '
        'Button_Close
        '
        Me.Button_Close.Location = New System.Drawing.Point(701, 448)
        Me.Button_Close.Name = "Button_Close"
        Me.Button_Close.Size = New System.Drawing.Size(75, 32)
        Me.Button_Close.TabIndex = 1
        Me.Button_Close.Text = "关闭"
        Me.Button_Close.UseVisualStyleBackColor = True
        '
        'TextBox_Path
        '
        Me.TextBox_Path.Location = New System.Drawing.Point(204, 12)
        Me.TextBox_Path.Name = "TextBox_Path"
        Me.TextBox_Path.ReadOnly = True
        Me.TextBox_Path.Size = New System.Drawing.Size(568, 21)
        Me.TextBox_Path.TabIndex = 3
        '
        'Button_Path
        '
        Me.Button_Path.Location = New System.Drawing.Point(12, 12)
        Me.Button_Path.Name = "Button_Path"
        Me.Button_Path.Size = New System.Drawing.Size(186, 21)
        Me.Button_Path.TabIndex = 4
        Me.Button_Path.Text = "数据文件路径设定"
        Me.Button_Path.UseVisualStyleBackColor = True
        '
        'Label_Result
        '
        Me.Label_Result.Location = New System.Drawing.Point(14, 175)
        Me.Label_Result.Name = "Label_Result"
        Me.Label_Result.Size = New System.Drawing.Size(115, 15)
        Me.Label_Result.TabIndex = 5
        Me.Label_Result.Text = "导入结果："
        Me.Label_Result.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox_Option
        '
        Me.GroupBox_Option.Controls.Add(Me.CheckBox_Coverage)
        Me.GroupBox_Option.Controls.Add(Me.CheckBox_ErrStop)
        Me.GroupBox_Option.Controls.Add(Me.CheckBox_ShowErrMsg)
        Me.GroupBox_Option.Controls.Add(Me.CheckBox_UnLogin)
        Me.GroupBox_Option.Location = New System.Drawing.Point(18, 40)
        Me.GroupBox_Option.Name = "GroupBox_Option"
        Me.GroupBox_Option.Size = New System.Drawing.Size(754, 122)
        Me.GroupBox_Option.TabIndex = 7
        Me.GroupBox_Option.TabStop = False
        Me.GroupBox_Option.Text = "数据导入选项"
        '
        'CheckBox_Coverage
        '
        Me.CheckBox_Coverage.AutoSize = True
        Me.CheckBox_Coverage.Location = New System.Drawing.Point(12, 91)
        Me.CheckBox_Coverage.Name = "CheckBox_Coverage"
        Me.CheckBox_Coverage.Size = New System.Drawing.Size(192, 16)
        Me.CheckBox_Coverage.TabIndex = 0
        Me.CheckBox_Coverage.Text = "测试ID已经存在时执行覆盖操作"
        Me.CheckBox_Coverage.UseVisualStyleBackColor = True
        '
        'CheckBox_ErrStop
        '
        Me.CheckBox_ErrStop.AutoSize = True
        Me.CheckBox_ErrStop.Location = New System.Drawing.Point(12, 69)
        Me.CheckBox_ErrStop.Name = "CheckBox_ErrStop"
        Me.CheckBox_ErrStop.Size = New System.Drawing.Size(180, 16)
        Me.CheckBox_ErrStop.TabIndex = 0
        Me.CheckBox_ErrStop.Text = "导入过程中一旦报错即刻中止"
        Me.CheckBox_ErrStop.UseVisualStyleBackColor = True
        '
        'CheckBox_ShowErrMsg
        '
        Me.CheckBox_ShowErrMsg.AutoSize = True
        Me.CheckBox_ShowErrMsg.Location = New System.Drawing.Point(12, 47)
        Me.CheckBox_ShowErrMsg.Name = "CheckBox_ShowErrMsg"
        Me.CheckBox_ShowErrMsg.Size = New System.Drawing.Size(192, 16)
        Me.CheckBox_ShowErrMsg.TabIndex = 0
        Me.CheckBox_ShowErrMsg.Text = "导入过程中出错时弹出提示窗口"
        Me.CheckBox_ShowErrMsg.UseVisualStyleBackColor = True
        '
        'CheckBox_UnLogin
        '
        Me.CheckBox_UnLogin.AutoSize = True
        Me.CheckBox_UnLogin.Location = New System.Drawing.Point(12, 25)
        Me.CheckBox_UnLogin.Name = "CheckBox_UnLogin"
        Me.CheckBox_UnLogin.Size = New System.Drawing.Size(420, 16)
        Me.CheckBox_UnLogin.TabIndex = 0
        Me.CheckBox_UnLogin.Text = "导入未登录的产品型号数据（警告！此选项可能会导致产生大量垃圾数据）"
        Me.CheckBox_UnLogin.UseVisualStyleBackColor = True
        '
        'ListView_Result
        '
        Me.ListView_Result.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader_No, Me.ColumnHeader_File, Me.ColumnHeader_Name, Me.ColumnHeader_NameStatus, Me.ColumnHeader_IDStatus, Me.ColumnHeader_Result})
        Me.ListView_Result.FullRowSelect = True
        Me.ListView_Result.GridLines = True
        Me.ListView_Result.Location = New System.Drawing.Point(16, 197)
        Me.ListView_Result.MultiSelect = False
        Me.ListView_Result.Name = "ListView_Result"
        Me.ListView_Result.Size = New System.Drawing.Size(760, 240)
        Me.ListView_Result.TabIndex = 9
        Me.ListView_Result.UseCompatibleStateImageBehavior = False
        Me.ListView_Result.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader_No
        '
        Me.ColumnHeader_No.Text = "序号"
        Me.ColumnHeader_No.Width = 40
        '
        'ColumnHeader_File
        '
        Me.ColumnHeader_File.Text = "导入文件名"
        Me.ColumnHeader_File.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader_File.Width = 240
        '
        'ColumnHeader_Name
        '
        Me.ColumnHeader_Name.Text = "产品型号"
        Me.ColumnHeader_Name.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader_Name.Width = 200
        '
        'ColumnHeader_NameStatus
        '
        Me.ColumnHeader_NameStatus.Text = "型号确认"
        Me.ColumnHeader_NameStatus.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader_NameStatus.Width = 80
        '
        'ColumnHeader_IDStatus
        '
        Me.ColumnHeader_IDStatus.Text = "测试ID确认"
        Me.ColumnHeader_IDStatus.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader_IDStatus.Width = 80
        '
        'ColumnHeader_Result
        '
        Me.ColumnHeader_Result.Text = "处理结果"
        Me.ColumnHeader_Result.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader_Result.Width = 100
        '
        'Label_Progress
        '
        Me.Label_Progress.AutoSize = True
        Me.Label_Progress.BackColor = System.Drawing.Color.Transparent
        Me.Label_Progress.Location = New System.Drawing.Point(432, 176)
        Me.Label_Progress.Name = "Label_Progress"
        Me.Label_Progress.Size = New System.Drawing.Size(0, 12)
        Me.Label_Progress.TabIndex = 10
        Me.Label_Progress.Visible = False
        '
        'Label_Stat
        '
        Me.Label_Stat.AutoSize = True
        Me.Label_Stat.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_Stat.ForeColor = System.Drawing.Color.Blue
        Me.Label_Stat.Location = New System.Drawing.Point(14, 448)
        Me.Label_Stat.Name = "Label_Stat"
        Me.Label_Stat.Size = New System.Drawing.Size(0, 19)
        Me.Label_Stat.TabIndex = 11
        '
        'Form_BatImport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 488)
        Me.Controls.Add(Me.Label_Stat)
        Me.Controls.Add(Me.Label_Progress)
        Me.Controls.Add(Me.ListView_Result)
        Me.Controls.Add(Me.GroupBox_Option)
        Me.Controls.Add(Me.Label_Result)
        Me.Controls.Add(Me.Button_Path)
        Me.Controls.Add(Me.TextBox_Path)
        Me.Controls.Add(Me.Button_Close)
        Me.Controls.Add(Me.Button_Start)
        Me.Controls.Add(Me.ProgressBar_Import)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_BatImport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "批量测试数据导入"
        Me.GroupBox_Option.ResumeLayout(False)
        Me.GroupBox_Option.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ProgressBar_Import As System.Windows.Forms.ProgressBar
    Friend WithEvents Button_Start As System.Windows.Forms.Button
    Friend WithEvents Button_Close As System.Windows.Forms.Button
    Friend WithEvents TextBox_Path As System.Windows.Forms.TextBox
    Friend WithEvents Button_Path As System.Windows.Forms.Button
    Friend WithEvents Label_Result As System.Windows.Forms.Label
    Friend WithEvents GroupBox_Option As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox_Coverage As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_ShowErrMsg As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_UnLogin As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_ErrStop As System.Windows.Forms.CheckBox
    Friend WithEvents ListView_Result As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader_No As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader_File As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader_NameStatus As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader_Result As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label_Progress As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader_Name As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label_Stat As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader_IDStatus As System.Windows.Forms.ColumnHeader
End Class
