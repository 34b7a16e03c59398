<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_PicSelect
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_PicSelect))
        Me.ListView_Pic = New System.Windows.Forms.ListView()
        Me.ContextMenuStrip_PopUp = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem_del = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_change = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_ChangeID = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_ViewDesc = New System.Windows.Forms.ToolStripMenuItem()
        Me.Button_YES = New System.Windows.Forms.Button()
        Me.Button_Cancel = New System.Windows.Forms.Button()
        Me.Button_ZoomOut = New System.Windows.Forms.Button()
        Me.Button_ZoomIn = New System.Windows.Forms.Button()
        Me.Button_LastPage = New System.Windows.Forms.Button()
        Me.Button_nextpage = New System.Windows.Forms.Button()
        Me.TextBox_page = New System.Windows.Forms.TextBox()
        Me.Button_goto = New System.Windows.Forms.Button()
        Me.Label_pageinfo = New System.Windows.Forms.Label()
        Me.Button_DelAll = New System.Windows.Forms.Button()
        Me.Label_Count = New System.Windows.Forms.Label()
        Me.ContextMenuStrip_PopUp.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListView_Pic
        '
        Me.ListView_Pic.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView_Pic.ContextMenuStrip = Me.ContextMenuStrip_PopUp
        Me.ListView_Pic.Location = New System.Drawing.Point(12, 12)
        Me.ListView_Pic.MultiSelect = False
        Me.ListView_Pic.Name = "ListView_Pic"
        Me.ListView_Pic.ShowItemToolTips = True
        Me.ListView_Pic.Size = New System.Drawing.Size(860, 601)
        Me.ListView_Pic.TabIndex = 0
        Me.ListView_Pic.UseCompatibleStateImageBehavior = False
        '
        'ContextMenuStrip_PopUp
        '
        Me.ContextMenuStrip_PopUp.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_del, Me.ToolStripMenuItem_change, Me.ToolStripMenuItem_ChangeID, Me.ToolStripMenuItem_ViewDesc})
        Me.ContextMenuStrip_PopUp.Name = "ContextMenuStrip_PopUp"
        Me.ContextMenuStrip_PopUp.Size = New System.Drawing.Size(125, 92)
        '
        'ToolStripMenuItem_del
        '
        Me.ToolStripMenuItem_del.Name = "ToolStripMenuItem_del"
        Me.ToolStripMenuItem_del.Size = New System.Drawing.Size(124, 22)
        Me.ToolStripMenuItem_del.Text = "删除图片"
        '
        'ToolStripMenuItem_change
        '
        Me.ToolStripMenuItem_change.Name = "ToolStripMenuItem_change"
        Me.ToolStripMenuItem_change.Size = New System.Drawing.Size(124, 22)
        Me.ToolStripMenuItem_change.Text = "更改图片"
        '
        'ToolStripMenuItem_ChangeID
        '
        Me.ToolStripMenuItem_ChangeID.Name = "ToolStripMenuItem_ChangeID"
        Me.ToolStripMenuItem_ChangeID.Size = New System.Drawing.Size(124, 22)
        Me.ToolStripMenuItem_ChangeID.Text = "更改ID"
        '
        'ToolStripMenuItem_ViewDesc
        '
        Me.ToolStripMenuItem_ViewDesc.Name = "ToolStripMenuItem_ViewDesc"
        Me.ToolStripMenuItem_ViewDesc.Size = New System.Drawing.Size(124, 22)
        Me.ToolStripMenuItem_ViewDesc.Text = "查看大图"
        '
        'Button_YES
        '
        Me.Button_YES.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_YES.Enabled = False
        Me.Button_YES.Location = New System.Drawing.Point(734, 619)
        Me.Button_YES.Name = "Button_YES"
        Me.Button_YES.Size = New System.Drawing.Size(66, 38)
        Me.Button_YES.TabIndex = 7
        Me.Button_YES.Text = "确定"
        Me.Button_YES.UseVisualStyleBackColor = True
        '
        'Button_Cancel
        '
        Me.Button_Cancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button_Cancel.Location = New System.Drawing.Point(806, 619)
        Me.Button_Cancel.Name = "Button_Cancel"
        Me.Button_Cancel.Size = New System.Drawing.Size(66, 38)
        Me.Button_Cancel.TabIndex = 8
        Me.Button_Cancel.Text = "取消"
        Me.Button_Cancel.UseVisualStyleBackColor = True
        '
        'Button_ZoomOut
        '
        Me.Button_ZoomOut.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_ZoomOut.Image = My.Resources.Resources.ZoomOut
        Me.Button_ZoomOut.Location = New System.Drawing.Point(12, 619)
        Me.Button_ZoomOut.Name = "Button_ZoomOut"
        Me.Button_ZoomOut.Size = New System.Drawing.Size(46, 38)
        Me.Button_ZoomOut.TabIndex = 0
        Me.Button_ZoomOut.UseVisualStyleBackColor = True
        '
        'Button_ZoomIn
        '
        Me.Button_ZoomIn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_ZoomIn.Image = My.Resources.Resources.ZoomIn
        Me.Button_ZoomIn.Location = New System.Drawing.Point(64, 619)
        Me.Button_ZoomIn.Name = "Button_ZoomIn"
        Me.Button_ZoomIn.Size = New System.Drawing.Size(46, 38)
        Me.Button_ZoomIn.TabIndex = 1
        Me.Button_ZoomIn.UseVisualStyleBackColor = True
        '
        'Button_LastPage
        '
        Me.Button_LastPage.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_LastPage.Enabled = False
        Me.Button_LastPage.Location = New System.Drawing.Point(116, 619)
        Me.Button_LastPage.Name = "Button_LastPage"
        Me.Button_LastPage.Size = New System.Drawing.Size(86, 38)
        Me.Button_LastPage.TabIndex = 2
        Me.Button_LastPage.Text = "上一页"
        Me.Button_LastPage.UseVisualStyleBackColor = True
        '
        'Button_nextpage
        '
        Me.Button_nextpage.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_nextpage.Location = New System.Drawing.Point(208, 619)
        Me.Button_nextpage.Name = "Button_nextpage"
        Me.Button_nextpage.Size = New System.Drawing.Size(86, 38)
        Me.Button_nextpage.TabIndex = 3
        Me.Button_nextpage.Text = "下一页"
        Me.Button_nextpage.UseVisualStyleBackColor = True
        '
        'TextBox_page
        '
        Me.TextBox_page.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBox_page.Location = New System.Drawing.Point(392, 629)
        Me.TextBox_page.MaxLength = 2
        Me.TextBox_page.Name = "TextBox_page"
        Me.TextBox_page.Size = New System.Drawing.Size(44, 21)
        Me.TextBox_page.TabIndex = 5
        '
        'Button_goto
        '
        Me.Button_goto.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_goto.Location = New System.Drawing.Point(300, 619)
        Me.Button_goto.Name = "Button_goto"
        Me.Button_goto.Size = New System.Drawing.Size(86, 38)
        Me.Button_goto.TabIndex = 6
        Me.Button_goto.Text = "转向"
        Me.Button_goto.UseVisualStyleBackColor = True
        '
        'Label_pageinfo
        '
        Me.Label_pageinfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_pageinfo.AutoSize = True
        Me.Label_pageinfo.Location = New System.Drawing.Point(442, 619)
        Me.Label_pageinfo.Name = "Label_pageinfo"
        Me.Label_pageinfo.Size = New System.Drawing.Size(53, 12)
        Me.Label_pageinfo.TabIndex = 4
        Me.Label_pageinfo.Text = "PageInfo"
        '
        'Button_DelAll
        '
        Me.Button_DelAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_DelAll.ForeColor = System.Drawing.Color.Red
        Me.Button_DelAll.Location = New System.Drawing.Point(606, 619)
        Me.Button_DelAll.Name = "Button_DelAll"
        Me.Button_DelAll.Size = New System.Drawing.Size(122, 38)
        Me.Button_DelAll.TabIndex = 9
        Me.Button_DelAll.Text = "删除全部未使用图片"
        Me.Button_DelAll.UseVisualStyleBackColor = True
        '
        'Label_Count
        '
        Me.Label_Count.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_Count.AutoSize = True
        Me.Label_Count.Location = New System.Drawing.Point(452, 638)
        Me.Label_Count.Name = "Label_Count"
        Me.Label_Count.Size = New System.Drawing.Size(35, 12)
        Me.Label_Count.TabIndex = 4
        Me.Label_Count.Text = "Count"
        '
        'Form_PicSelect
        '
        Me.AcceptButton = Me.Button_nextpage
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button_Cancel
        Me.ClientSize = New System.Drawing.Size(884, 662)
        Me.Controls.Add(Me.Button_DelAll)
        Me.Controls.Add(Me.Label_Count)
        Me.Controls.Add(Me.Label_pageinfo)
        Me.Controls.Add(Me.TextBox_page)
        Me.Controls.Add(Me.Button_ZoomIn)
        Me.Controls.Add(Me.Button_ZoomOut)
        Me.Controls.Add(Me.Button_Cancel)
        Me.Controls.Add(Me.Button_goto)
        Me.Controls.Add(Me.Button_nextpage)
        Me.Controls.Add(Me.Button_LastPage)
        Me.Controls.Add(Me.Button_YES)
        Me.Controls.Add(Me.ListView_Pic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form_PicSelect"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "图形选择"
        Me.ContextMenuStrip_PopUp.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ListView_Pic As System.Windows.Forms.ListView
    Friend WithEvents Button_YES As System.Windows.Forms.Button
    Friend WithEvents Button_Cancel As System.Windows.Forms.Button
    Friend WithEvents Button_ZoomOut As System.Windows.Forms.Button
    Friend WithEvents Button_ZoomIn As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip_PopUp As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem_del As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_change As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_ViewDesc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_ChangeID As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button_LastPage As System.Windows.Forms.Button
    Friend WithEvents Button_nextpage As System.Windows.Forms.Button
    Friend WithEvents TextBox_page As System.Windows.Forms.TextBox
    Friend WithEvents Button_goto As System.Windows.Forms.Button
    Friend WithEvents Label_pageinfo As System.Windows.Forms.Label
    Friend WithEvents Button_DelAll As System.Windows.Forms.Button
    Friend WithEvents Label_Count As System.Windows.Forms.Label
End Class
