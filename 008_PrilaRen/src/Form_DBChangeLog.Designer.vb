<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_DBChangeLog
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
        Me.Button_Close = New System.Windows.Forms.Button()
        Me.ListView_ChangeLog = New System.Windows.Forms.ListView()
        Me.ID = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TimeStamp = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Desc = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label_DBPathName = New System.Windows.Forms.Label()
        Me.NumericUpDown_MaxLogCount = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button_Apply = New System.Windows.Forms.Button()
        Me.op = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        CType(Me.NumericUpDown_MaxLogCount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button_Close
        '
        Me.Button_Close.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Close.Location = New System.Drawing.Point(596, 394)
        Me.Button_Close.Name = "Button_Close"
        Me.Button_Close.Size = New System.Drawing.Size(93, 33)
        Me.Button_Close.TabIndex = 1
        Me.Button_Close.Text = "关闭"
        Me.Button_Close.UseVisualStyleBackColor = True
        '
        'ListView_ChangeLog
        '
        Me.ListView_ChangeLog.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView_ChangeLog.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ID, Me.TimeStamp, Me.op, Me.Desc})
        Me.ListView_ChangeLog.FullRowSelect = True
        Me.ListView_ChangeLog.GridLines = True
        Me.ListView_ChangeLog.Location = New System.Drawing.Point(12, 40)
        Me.ListView_ChangeLog.Name = "ListView_ChangeLog"
        Me.ListView_ChangeLog.Size = New System.Drawing.Size(677, 348)
        Me.ListView_ChangeLog.TabIndex = 2
        Me.ListView_ChangeLog.UseCompatibleStateImageBehavior = False
        Me.ListView_ChangeLog.View = System.Windows.Forms.View.Details
        '
        'ID
        '
        Me.ID.Text = "序号"
        Me.ID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ID.Width = 40
        '
        'TimeStamp
        '
        Me.TimeStamp.Text = "流水号"
        Me.TimeStamp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TimeStamp.Width = 120
        '
        'Desc
        '
        Me.Desc.Text = "操作描述"
        Me.Desc.Width = 510
        '
        'Label_DBPathName
        '
        Me.Label_DBPathName.AutoSize = True
        Me.Label_DBPathName.Location = New System.Drawing.Point(12, 14)
        Me.Label_DBPathName.Name = "Label_DBPathName"
        Me.Label_DBPathName.Size = New System.Drawing.Size(113, 12)
        Me.Label_DBPathName.TabIndex = 3
        Me.Label_DBPathName.Text = "产品库路径文件名："
        '
        'NumericUpDown_MaxLogCount
        '
        Me.NumericUpDown_MaxLogCount.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.NumericUpDown_MaxLogCount.Location = New System.Drawing.Point(131, 402)
        Me.NumericUpDown_MaxLogCount.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.NumericUpDown_MaxLogCount.Name = "NumericUpDown_MaxLogCount"
        Me.NumericUpDown_MaxLogCount.Size = New System.Drawing.Size(51, 21)
        Me.NumericUpDown_MaxLogCount.TabIndex = 4
        Me.NumericUpDown_MaxLogCount.Value = New Decimal(New Integer() {999, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 404)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(113, 12)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "最大保留日志数量："
        '
        'Button_Apply
        '
        Me.Button_Apply.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_Apply.Enabled = False
        Me.Button_Apply.Location = New System.Drawing.Point(193, 398)
        Me.Button_Apply.Name = "Button_Apply"
        Me.Button_Apply.Size = New System.Drawing.Size(93, 31)
        Me.Button_Apply.TabIndex = 1
        Me.Button_Apply.Text = "应用"
        Me.Button_Apply.UseVisualStyleBackColor = True
        '
        'op
        '
        Me.op.Text = "操作员"
        Me.op.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.op.Width = 150
        '
        'Form_DBChangeLog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(701, 437)
        Me.Controls.Add(Me.NumericUpDown_MaxLogCount)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label_DBPathName)
        Me.Controls.Add(Me.ListView_ChangeLog)
        Me.Controls.Add(Me.Button_Apply)
        Me.Controls.Add(Me.Button_Close)
        Me.Name = "Form_DBChangeLog"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "产品库操作维护日志"
        CType(Me.NumericUpDown_MaxLogCount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button_Close As System.Windows.Forms.Button
    Friend WithEvents ListView_ChangeLog As System.Windows.Forms.ListView
    Friend WithEvents Label_DBPathName As System.Windows.Forms.Label
    Friend WithEvents Desc As System.Windows.Forms.ColumnHeader
    Friend WithEvents NumericUpDown_MaxLogCount As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button_Apply As System.Windows.Forms.Button
    Friend WithEvents ID As System.Windows.Forms.ColumnHeader
    Friend WithEvents TimeStamp As System.Windows.Forms.ColumnHeader
    Friend WithEvents op As System.Windows.Forms.ColumnHeader
End Class
