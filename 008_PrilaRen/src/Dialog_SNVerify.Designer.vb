<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dialog_SNVerify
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Dialog_SNVerify))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox_MachineCode = New System.Windows.Forms.TextBox()
        Me.TextBox_SN = New System.Windows.Forms.TextBox()
        Me.Label_Hint = New System.Windows.Forms.Label()
        Me.CheckBox_NotDisplay = New System.Windows.Forms.CheckBox()
        Me.Label_ErrorHint = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(207, 204)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(162, 27)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(7, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 21)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "确定"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(84, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(75, 21)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "以后再说"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(28, 99)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "机器码："
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(28, 136)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 12)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "注册码："
        '
        'TextBox_MachineCode
        '
        Me.TextBox_MachineCode.Location = New System.Drawing.Point(97, 94)
        Me.TextBox_MachineCode.Name = "TextBox_MachineCode"
        Me.TextBox_MachineCode.ReadOnly = True
        Me.TextBox_MachineCode.Size = New System.Drawing.Size(256, 21)
        Me.TextBox_MachineCode.TabIndex = 2
        '
        'TextBox_SN
        '
        Me.TextBox_SN.Location = New System.Drawing.Point(97, 133)
        Me.TextBox_SN.Name = "TextBox_SN"
        Me.TextBox_SN.Size = New System.Drawing.Size(256, 21)
        Me.TextBox_SN.TabIndex = 2
        '
        'Label_Hint
        '
        Me.Label_Hint.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_Hint.ForeColor = System.Drawing.Color.Blue
        Me.Label_Hint.Location = New System.Drawing.Point(14, 8)
        Me.Label_Hint.Name = "Label_Hint"
        Me.Label_Hint.Size = New System.Drawing.Size(351, 83)
        Me.Label_Hint.TabIndex = 3
        Me.Label_Hint.Text = "您正在使用维护版选型软件，初次使用需要进行授权验证，请发送机器码到管理员处获取注册码，无有效注册码将只能使用客户版功能。"
        '
        'CheckBox_NotDisplay
        '
        Me.CheckBox_NotDisplay.AutoSize = True
        Me.CheckBox_NotDisplay.Location = New System.Drawing.Point(35, 170)
        Me.CheckBox_NotDisplay.Name = "CheckBox_NotDisplay"
        Me.CheckBox_NotDisplay.Size = New System.Drawing.Size(228, 16)
        Me.CheckBox_NotDisplay.TabIndex = 4
        Me.CheckBox_NotDisplay.Text = "以后不再提示注册，按客户版运行即可"
        Me.CheckBox_NotDisplay.UseVisualStyleBackColor = True
        '
        'Label_ErrorHint
        '
        Me.Label_ErrorHint.AutoSize = True
        Me.Label_ErrorHint.ForeColor = System.Drawing.Color.Red
        Me.Label_ErrorHint.Location = New System.Drawing.Point(15, 207)
        Me.Label_ErrorHint.Name = "Label_ErrorHint"
        Me.Label_ErrorHint.Size = New System.Drawing.Size(53, 12)
        Me.Label_ErrorHint.TabIndex = 5
        Me.Label_ErrorHint.Text = "验证结果"
        Me.Label_ErrorHint.Visible = False
        '
        'Dialog_SNVerify
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(381, 242)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label_ErrorHint)
        Me.Controls.Add(Me.CheckBox_NotDisplay)
        Me.Controls.Add(Me.Label_Hint)
        Me.Controls.Add(Me.TextBox_SN)
        Me.Controls.Add(Me.TextBox_MachineCode)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Dialog_SNVerify"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "维护版使用授权验证"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox_MachineCode As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_SN As System.Windows.Forms.TextBox
    Friend WithEvents Label_Hint As System.Windows.Forms.Label
    Friend WithEvents CheckBox_NotDisplay As System.Windows.Forms.CheckBox
    Friend WithEvents Label_ErrorHint As System.Windows.Forms.Label

End Class
