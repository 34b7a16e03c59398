<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DBUpdate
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
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Button_OK = New System.Windows.Forms.Button()
        Me.Label_Info = New System.Windows.Forms.Label()
        Me.Label_Percent = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(12, 32)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(398, 27)
        Me.ProgressBar1.TabIndex = 0
        '
        'Button_OK
        '
        Me.Button_OK.Enabled = False
        Me.Button_OK.Location = New System.Drawing.Point(191, 65)
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.Size = New System.Drawing.Size(77, 30)
        Me.Button_OK.TabIndex = 1
        Me.Button_OK.Text = "OK"
        Me.Button_OK.UseVisualStyleBackColor = True
        '
        'Label_Info
        '
        Me.Label_Info.Location = New System.Drawing.Point(12, 9)
        Me.Label_Info.Name = "Label_Info"
        Me.Label_Info.Size = New System.Drawing.Size(439, 23)
        Me.Label_Info.TabIndex = 2
        Me.Label_Info.Text = "Progress"
        Me.Label_Info.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Percent
        '
        Me.Label_Percent.BackColor = System.Drawing.Color.Transparent
        Me.Label_Percent.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_Percent.ForeColor = System.Drawing.Color.Green
        Me.Label_Percent.Location = New System.Drawing.Point(416, 34)
        Me.Label_Percent.Name = "Label_Percent"
        Me.Label_Percent.Size = New System.Drawing.Size(41, 25)
        Me.Label_Percent.TabIndex = 3
        Me.Label_Percent.Text = "0%"
        Me.Label_Percent.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DBUpdate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(463, 102)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label_Percent)
        Me.Controls.Add(Me.Label_Info)
        Me.Controls.Add(Me.Button_OK)
        Me.Controls.Add(Me.ProgressBar1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DBUpdate"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "DBUpdate"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Button_OK As System.Windows.Forms.Button
    Friend WithEvents Label_Info As System.Windows.Forms.Label
    Friend WithEvents Label_Percent As System.Windows.Forms.Label
End Class
