<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_SQLEXEC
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
        Me.RichTextBox_SQLCMD = New System.Windows.Forms.RichTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RadioButton_normal = New System.Windows.Forms.RadioButton()
        Me.RadioButton_GetMemo = New System.Windows.Forms.RadioButton()
        Me.RadioButton_GetBlob = New System.Windows.Forms.RadioButton()
        Me.RadioButton_SetBlob = New System.Windows.Forms.RadioButton()
        Me.RadioButton_Select = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.RichTextBox_Result = New System.Windows.Forms.RichTextBox()
        Me.Button_Close = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox_Return = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Button_EXEC = New System.Windows.Forms.Button()
        Me.TextBox_ErrInfo = New System.Windows.Forms.TextBox()
        Me.RichTextBox_Hint = New System.Windows.Forms.RichTextBox()
        Me.BackgroundWorker_SQLEXEC = New System.ComponentModel.BackgroundWorker()
        Me.Label_Hint = New System.Windows.Forms.Label()
        Me.Label_Time = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'RichTextBox_SQLCMD
        '
        Me.RichTextBox_SQLCMD.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_SQLCMD.Font = New System.Drawing.Font("微软雅黑", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_SQLCMD.ForeColor = System.Drawing.Color.Blue
        Me.RichTextBox_SQLCMD.Location = New System.Drawing.Point(14, 170)
        Me.RichTextBox_SQLCMD.Name = "RichTextBox_SQLCMD"
        Me.RichTextBox_SQLCMD.Size = New System.Drawing.Size(754, 64)
        Me.RichTextBox_SQLCMD.TabIndex = 0
        Me.RichTextBox_SQLCMD.Text = ""
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 155)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "SQL命令"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioButton_normal)
        Me.GroupBox1.Controls.Add(Me.RadioButton_GetMemo)
        Me.GroupBox1.Controls.Add(Me.RadioButton_GetBlob)
        Me.GroupBox1.Controls.Add(Me.RadioButton_SetBlob)
        Me.GroupBox1.Controls.Add(Me.RadioButton_Select)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(347, 140)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "SQL命令类型"
        '
        'RadioButton_normal
        '
        Me.RadioButton_normal.AutoSize = True
        Me.RadioButton_normal.Checked = True
        Me.RadioButton_normal.Location = New System.Drawing.Point(16, 45)
        Me.RadioButton_normal.Name = "RadioButton_normal"
        Me.RadioButton_normal.Size = New System.Drawing.Size(323, 16)
        Me.RadioButton_normal.TabIndex = 1
        Me.RadioButton_normal.TabStop = True
        Me.RadioButton_normal.Text = "数据增加、删除、更新及其他维护命令（无返回数据集）"
        Me.RadioButton_normal.UseVisualStyleBackColor = True
        '
        'RadioButton_GetMemo
        '
        Me.RadioButton_GetMemo.AutoSize = True
        Me.RadioButton_GetMemo.Location = New System.Drawing.Point(16, 105)
        Me.RadioButton_GetMemo.Name = "RadioButton_GetMemo"
        Me.RadioButton_GetMemo.Size = New System.Drawing.Size(95, 16)
        Me.RadioButton_GetMemo.TabIndex = 4
        Me.RadioButton_GetMemo.TabStop = True
        Me.RadioButton_GetMemo.Text = "读取备注字段"
        Me.RadioButton_GetMemo.UseVisualStyleBackColor = True
        '
        'RadioButton_GetBlob
        '
        Me.RadioButton_GetBlob.AutoSize = True
        Me.RadioButton_GetBlob.Location = New System.Drawing.Point(16, 65)
        Me.RadioButton_GetBlob.Name = "RadioButton_GetBlob"
        Me.RadioButton_GetBlob.Size = New System.Drawing.Size(167, 16)
        Me.RadioButton_GetBlob.TabIndex = 3
        Me.RadioButton_GetBlob.TabStop = True
        Me.RadioButton_GetBlob.Text = "blob类型（读取图形数据）"
        Me.RadioButton_GetBlob.UseVisualStyleBackColor = True
        '
        'RadioButton_SetBlob
        '
        Me.RadioButton_SetBlob.AutoSize = True
        Me.RadioButton_SetBlob.Location = New System.Drawing.Point(16, 85)
        Me.RadioButton_SetBlob.Name = "RadioButton_SetBlob"
        Me.RadioButton_SetBlob.Size = New System.Drawing.Size(167, 16)
        Me.RadioButton_SetBlob.TabIndex = 2
        Me.RadioButton_SetBlob.TabStop = True
        Me.RadioButton_SetBlob.Text = "blob类型（设置图形数据）"
        Me.RadioButton_SetBlob.UseVisualStyleBackColor = True
        '
        'RadioButton_Select
        '
        Me.RadioButton_Select.AutoSize = True
        Me.RadioButton_Select.Location = New System.Drawing.Point(16, 25)
        Me.RadioButton_Select.Name = "RadioButton_Select"
        Me.RadioButton_Select.Size = New System.Drawing.Size(245, 16)
        Me.RadioButton_Select.TabIndex = 0
        Me.RadioButton_Select.TabStop = True
        Me.RadioButton_Select.Text = "查询命令（有返回结果,最大限制2000条）"
        Me.RadioButton_Select.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 237)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(221, 12)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "返回数据集（blob数据操作时兼作输入）"
        '
        'RichTextBox_Result
        '
        Me.RichTextBox_Result.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_Result.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_Result.ForeColor = System.Drawing.Color.Magenta
        Me.RichTextBox_Result.Location = New System.Drawing.Point(14, 252)
        Me.RichTextBox_Result.Name = "RichTextBox_Result"
        Me.RichTextBox_Result.Size = New System.Drawing.Size(754, 115)
        Me.RichTextBox_Result.TabIndex = 0
        Me.RichTextBox_Result.Text = ""
        '
        'Button_Close
        '
        Me.Button_Close.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Close.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button_Close.Location = New System.Drawing.Point(691, 434)
        Me.Button_Close.Name = "Button_Close"
        Me.Button_Close.Size = New System.Drawing.Size(84, 31)
        Me.Button_Close.TabIndex = 7
        Me.Button_Close.Text = "关闭"
        Me.Button_Close.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 381)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 12)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "返回值"
        '
        'TextBox_Return
        '
        Me.TextBox_Return.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Return.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_Return.Location = New System.Drawing.Point(12, 396)
        Me.TextBox_Return.Name = "TextBox_Return"
        Me.TextBox_Return.ReadOnly = True
        Me.TextBox_Return.Size = New System.Drawing.Size(53, 23)
        Me.TextBox_Return.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(82, 381)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(149, 12)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "执行失败时的错误提示信息"
        '
        'Button_EXEC
        '
        Me.Button_EXEC.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_EXEC.Location = New System.Drawing.Point(14, 434)
        Me.Button_EXEC.Name = "Button_EXEC"
        Me.Button_EXEC.Size = New System.Drawing.Size(84, 31)
        Me.Button_EXEC.TabIndex = 6
        Me.Button_EXEC.Text = "执行"
        Me.Button_EXEC.UseVisualStyleBackColor = True
        '
        'TextBox_ErrInfo
        '
        Me.TextBox_ErrInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_ErrInfo.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_ErrInfo.ForeColor = System.Drawing.Color.Red
        Me.TextBox_ErrInfo.Location = New System.Drawing.Point(84, 396)
        Me.TextBox_ErrInfo.Name = "TextBox_ErrInfo"
        Me.TextBox_ErrInfo.Size = New System.Drawing.Size(691, 23)
        Me.TextBox_ErrInfo.TabIndex = 5
        '
        'RichTextBox_Hint
        '
        Me.RichTextBox_Hint.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_Hint.ForeColor = System.Drawing.Color.Blue
        Me.RichTextBox_Hint.Location = New System.Drawing.Point(365, 12)
        Me.RichTextBox_Hint.Name = "RichTextBox_Hint"
        Me.RichTextBox_Hint.Size = New System.Drawing.Size(409, 140)
        Me.RichTextBox_Hint.TabIndex = 8
        Me.RichTextBox_Hint.Text = ""
        '
        'BackgroundWorker_SQLEXEC
        '
        '
        'Label_Hint
        '
        Me.Label_Hint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_Hint.AutoSize = True
        Me.Label_Hint.ForeColor = System.Drawing.Color.Blue
        Me.Label_Hint.Location = New System.Drawing.Point(154, 427)
        Me.Label_Hint.Name = "Label_Hint"
        Me.Label_Hint.Size = New System.Drawing.Size(101, 12)
        Me.Label_Hint.TabIndex = 9
        Me.Label_Hint.Text = "SQL命令执行中..."
        Me.Label_Hint.Visible = False
        '
        'Label_Time
        '
        Me.Label_Time.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_Time.AutoSize = True
        Me.Label_Time.ForeColor = System.Drawing.Color.Red
        Me.Label_Time.Location = New System.Drawing.Point(154, 448)
        Me.Label_Time.Name = "Label_Time"
        Me.Label_Time.Size = New System.Drawing.Size(41, 12)
        Me.Label_Time.TabIndex = 9
        Me.Label_Time.Text = "耗时："
        Me.Label_Time.Visible = False
        '
        'Timer1
        '
        '
        'Form_SQLEXEC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button_Close
        Me.ClientSize = New System.Drawing.Size(780, 472)
        Me.Controls.Add(Me.Label_Time)
        Me.Controls.Add(Me.Label_Hint)
        Me.Controls.Add(Me.RichTextBox_Hint)
        Me.Controls.Add(Me.TextBox_ErrInfo)
        Me.Controls.Add(Me.TextBox_Return)
        Me.Controls.Add(Me.Button_EXEC)
        Me.Controls.Add(Me.Button_Close)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.RichTextBox_Result)
        Me.Controls.Add(Me.RichTextBox_SQLCMD)
        Me.Name = "Form_SQLEXEC"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "执行SQL语句"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RichTextBox_SQLCMD As System.Windows.Forms.RichTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton_normal As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_Select As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_SetBlob As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_GetBlob As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_GetMemo As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents RichTextBox_Result As System.Windows.Forms.RichTextBox
    Friend WithEvents Button_Close As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Return As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Button_EXEC As System.Windows.Forms.Button
    Friend WithEvents TextBox_ErrInfo As System.Windows.Forms.TextBox
    Friend WithEvents RichTextBox_Hint As System.Windows.Forms.RichTextBox
    Friend WithEvents BackgroundWorker_SQLEXEC As System.ComponentModel.BackgroundWorker
    Friend WithEvents Label_Hint As System.Windows.Forms.Label
    Friend WithEvents Label_Time As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
