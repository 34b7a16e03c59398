Partial Class Form_DLLTEST
    Inherits System.Windows.Forms.Form

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        '
        'RichTextBox_ERR_FanGrid
        '
        Me.RichTextBox_ERR_FanGrid.TabIndex = 60
        Me.RichTextBox_ERR_FanGrid.Text = ""
        '
        'RichTextBox_INPUT_FanGrid
        '
        Me.RichTextBox_INPUT_FanGrid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_INPUT_FanGrid.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_INPUT_FanGrid.ForeColor = System.Drawing.Color.Green
        Me.RichTextBox_INPUT_FanGrid.Location = New System.Drawing.Point(2, 15)
        Me.RichTextBox_INPUT_FanGrid.Name = "RichTextBox_INPUT_FanGrid"
        Me.RichTextBox_INPUT_FanGrid.Size = New System.Drawing.Size(958, 55)
        Me.RichTextBox_INPUT_FanGrid.TabIndex = 61
        Me.RichTextBox_INPUT_FanGrid.Text = ""
        '
        'Label_Out2_FanGrid
        '
        Me.Label_Out2_FanGrid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Out2_FanGrid.AutoSize = True
        Me.Label_Out2_FanGrid.Location = New System.Drawing.Point(144, 257)
        Me.Label_Out2_FanGrid.Name = "Label_Out2_FanGrid"
        Me.Label_Out2_FanGrid.Size = New System.Drawing.Size(119, 12)
        Me.Label_Out2_FanGrid.TabIndex = 57
        Me.Label_Out2_FanGrid.Text = "出错信息(ErrInfo)："
        '
        'RichTextBox_OUT1_FanGrid
        '
        Me.RichTextBox_OUT1_FanGrid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_OUT1_FanGrid.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_OUT1_FanGrid.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.RichTextBox_OUT1_FanGrid.Location = New System.Drawing.Point(5, 88)
        Me.RichTextBox_OUT1_FanGrid.Name = "RichTextBox_OUT1_FanGrid"
        Me.RichTextBox_OUT1_FanGrid.ReadOnly = True
        Me.RichTextBox_OUT1_FanGrid.Size = New System.Drawing.Size(955, 166)
        Me.RichTextBox_OUT1_FanGrid.TabIndex = 59
        Me.RichTextBox_OUT1_FanGrid.Text = ""
        '
        'RichTextBox_RCODE_FanGrid
        '
        Me.RichTextBox_RCODE_FanGrid.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_RCODE_FanGrid.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_RCODE_FanGrid.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.RichTextBox_RCODE_FanGrid.Location = New System.Drawing.Point(3, 272)
        Me.RichTextBox_RCODE_FanGrid.Multiline = False
        Me.RichTextBox_RCODE_FanGrid.Name = "RichTextBox_RCODE_FanGrid"
        Me.RichTextBox_RCODE_FanGrid.ReadOnly = True
        Me.RichTextBox_RCODE_FanGrid.Size = New System.Drawing.Size(133, 28)
        Me.RichTextBox_RCODE_FanGrid.TabIndex = 55
        Me.RichTextBox_RCODE_FanGrid.Text = ""
        '
        'Label_RCode_FanGrid
        '
        Me.Label_RCode_FanGrid.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_RCode_FanGrid.AutoSize = True
        Me.Label_RCode_FanGrid.Location = New System.Drawing.Point(3, 257)
        Me.Label_RCode_FanGrid.Name = "Label_RCode_FanGrid"
        Me.Label_RCode_FanGrid.Size = New System.Drawing.Size(89, 12)
        Me.Label_RCode_FanGrid.TabIndex = 54
        Me.Label_RCode_FanGrid.Text = "返回结果代码："
        '
        'Label_OUT1_FanGrid
        '
        Me.Label_OUT1_FanGrid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_OUT1_FanGrid.AutoSize = True
        Me.Label_OUT1_FanGrid.Location = New System.Drawing.Point(3, 73)
        Me.Label_OUT1_FanGrid.Name = "Label_OUT1_FanGrid"
        Me.Label_OUT1_FanGrid.Size = New System.Drawing.Size(149, 12)
        Me.Label_OUT1_FanGrid.TabIndex = 56
        Me.Label_OUT1_FanGrid.Text = "输出参数(ResultString)："
        '
        'Button_CALC_FANGRID
        '
        Me.Button_CALC_FANGRID.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_CALC_FANGRID.Location = New System.Drawing.Point(85, 525)
        Me.Button_CALC_FANGRID.Name = "Button_CALC_FANGRID"
        Me.Button_CALC_FANGRID.Size = New System.Drawing.Size(123, 31)
        Me.Button_CALC_FANGRID.TabIndex = 52
        Me.Button_CALC_FANGRID.Text = "CALC_FANGRID"
        Me.Button_CALC_FANGRID.UseVisualStyleBackColor = True
        '
        'Label_EXE_FanGrid
        '
        Me.Label_EXE_FanGrid.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_EXE_FanGrid.AutoSize = True
        Me.Label_EXE_FanGrid.Location = New System.Drawing.Point(14, 534)
        Me.Label_EXE_FanGrid.Name = "Label_EXE_FanGrid"
        Me.Label_EXE_FanGrid.Size = New System.Drawing.Size(65, 12)
        Me.Label_EXE_FanGrid.TabIndex = 51
        Me.Label_EXE_FanGrid.Text = "执行测试："
        '
        'Button_OK
        '
        Me.Button_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_OK.Location = New System.Drawing.Point(899, 628)
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.Size = New System.Drawing.Size(97, 27)
        Me.Button_OK.TabIndex = 10
        Me.Button_OK.Text = "关闭"
        Me.Button_OK.UseVisualStyleBackColor = True
        '
        'Form_DLLTEST
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 661)
        Me.Controls.Add(Me.Button_OK)
        Me.Controls.Add(Me.TabControl_DLLTest)
        Me.Name = "Form_DLLTEST"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "DLL接口辅助说明与测试"
        Me.TabControl_DLLTest.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.PerformLayout()
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.Panel2.PerformLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel1.PerformLayout()
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        Me.SplitContainer3.Panel2.PerformLayout()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.SplitContainer4.Panel1.ResumeLayout(False)
        Me.SplitContainer4.Panel1.PerformLayout()
        Me.SplitContainer4.Panel2.ResumeLayout(False)
        Me.SplitContainer4.Panel2.PerformLayout()
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer4.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.SplitContainer5.Panel1.ResumeLayout(False)
        Me.SplitContainer5.Panel1.PerformLayout()
        Me.SplitContainer5.Panel2.ResumeLayout(False)
        Me.SplitContainer5.Panel2.PerformLayout()
        CType(Me.SplitContainer5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer5.ResumeLayout(False)
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.SplitContainer6.Panel1.ResumeLayout(False)
        Me.SplitContainer6.Panel1.PerformLayout()
        Me.SplitContainer6.Panel2.ResumeLayout(False)
        Me.SplitContainer6.Panel2.PerformLayout()
        CType(Me.SplitContainer6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer6.ResumeLayout(False)
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        Me.SplitContainer7.Panel1.ResumeLayout(False)
        Me.SplitContainer7.Panel1.PerformLayout()
        Me.SplitContainer7.Panel2.ResumeLayout(False)
        Me.SplitContainer7.Panel2.PerformLayout()
        CType(Me.SplitContainer7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer7.ResumeLayout(False)
        Me.TabPage8.ResumeLayout(False)
        Me.TabPage8.PerformLayout()
        Me.SplitContainer8.Panel1.ResumeLayout(False)
        Me.SplitContainer8.Panel1.PerformLayout()
        Me.SplitContainer8.Panel2.ResumeLayout(False)
        Me.SplitContainer8.Panel2.PerformLayout()
        CType(Me.SplitContainer8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer8.ResumeLayout(False)
        Me.TabPage9.ResumeLayout(False)
        Me.TabPage9.PerformLayout()
        Me.SplitContainer9.Panel1.ResumeLayout(False)
        Me.SplitContainer9.Panel1.PerformLayout()
        Me.SplitContainer9.Panel2.ResumeLayout(False)
        Me.SplitContainer9.Panel2.PerformLayout()
        CType(Me.SplitContainer9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer9.ResumeLayout(False)
        Me.TabPage10.ResumeLayout(False)
        Me.TabPage10.PerformLayout()
        Me.SplitContainer10.Panel1.ResumeLayout(False)
        Me.SplitContainer10.Panel1.PerformLayout()
        Me.SplitContainer10.Panel2.ResumeLayout(False)
        Me.SplitContainer10.Panel2.PerformLayout()
        CType(Me.SplitContainer10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer10.ResumeLayout(False)
        Me.TabPage11.ResumeLayout(False)
        Me.TabPage11.PerformLayout()
        Me.SplitContainer11.Panel1.ResumeLayout(False)
        Me.SplitContainer11.Panel1.PerformLayout()
        Me.SplitContainer11.Panel2.ResumeLayout(False)
        Me.SplitContainer11.Panel2.PerformLayout()
        CType(Me.SplitContainer11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer11.ResumeLayout(False)
        Me.TabPage12.ResumeLayout(False)
        Me.TabPage12.PerformLayout()
        Me.SplitContainer12.Panel1.ResumeLayout(False)
        Me.SplitContainer12.Panel1.PerformLayout()
        Me.SplitContainer12.Panel2.ResumeLayout(False)
        Me.SplitContainer12.Panel2.PerformLayout()
        CType(Me.SplitContainer12, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer12.ResumeLayout(False)
        Me.TabPage13.ResumeLayout(False)
        Me.TabPage13.PerformLayout()
        Me.SplitContainer13.Panel1.ResumeLayout(False)
        Me.SplitContainer13.Panel1.PerformLayout()
        Me.SplitContainer13.Panel2.ResumeLayout(False)
        Me.SplitContainer13.Panel2.PerformLayout()
        CType(Me.SplitContainer13, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer13.ResumeLayout(False)
        Me.TabPage14.ResumeLayout(False)
        Me.TabPage14.PerformLayout()
        Me.SplitContainer14.Panel1.ResumeLayout(False)
        Me.SplitContainer14.Panel1.PerformLayout()
        Me.SplitContainer14.Panel2.ResumeLayout(False)
        Me.SplitContainer14.Panel2.PerformLayout()
        CType(Me.SplitContainer14, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer14.ResumeLayout(False)
        Me.TabPage15.ResumeLayout(False)
        Me.TabPage15.PerformLayout()
        Me.SplitContainer15.Panel1.ResumeLayout(False)
        Me.SplitContainer15.Panel1.PerformLayout()
        Me.SplitContainer15.Panel2.ResumeLayout(False)
        Me.SplitContainer15.Panel2.PerformLayout()
        CType(Me.SplitContainer15, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer15.ResumeLayout(False)
        Me.TabPage16.ResumeLayout(False)
        Me.TabPage16.PerformLayout()
        Me.SplitContainer16.Panel1.ResumeLayout(False)
        Me.SplitContainer16.Panel1.PerformLayout()
        Me.SplitContainer16.Panel2.ResumeLayout(False)
        Me.SplitContainer16.Panel2.PerformLayout()
        CType(Me.SplitContainer16, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer16.ResumeLayout(False)
        Me.TabPage17.ResumeLayout(False)
        Me.TabPage17.PerformLayout()
        Me.SplitContainer17.Panel1.ResumeLayout(False)
        Me.SplitContainer17.Panel1.PerformLayout()
        Me.SplitContainer17.Panel2.ResumeLayout(False)
        Me.SplitContainer17.Panel2.PerformLayout()
        CType(Me.SplitContainer17, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer17.ResumeLayout(False)
        CType(Me.PictureBox_GetGraph, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage18.ResumeLayout(False)
        Me.TabPage18.PerformLayout()
        Me.SplitContainer18.Panel1.ResumeLayout(False)
        Me.SplitContainer18.Panel1.PerformLayout()
        Me.SplitContainer18.Panel2.ResumeLayout(False)
        Me.SplitContainer18.Panel2.PerformLayout()
        CType(Me.SplitContainer18, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer18.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
