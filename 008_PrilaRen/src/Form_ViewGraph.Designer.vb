<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_ViewGraph
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PictureBox_Graph = New System.Windows.Forms.PictureBox()
        Me.Label_Desc = New System.Windows.Forms.Label()
        Me.TextBox_Desc = New System.Windows.Forms.TextBox()
        Me.Button_OK = New System.Windows.Forms.Button()
        CType(Me.PictureBox_Graph, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox_Graph
        '
        Me.PictureBox_Graph.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_Graph.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox_Graph.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox_Graph.Name = "PictureBox_Graph"
        Me.PictureBox_Graph.Size = New System.Drawing.Size(560, 380)
        Me.PictureBox_Graph.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox_Graph.TabIndex = 0
        Me.PictureBox_Graph.TabStop = False
        '
        'Label_Desc
        '
        Me.Label_Desc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_Desc.AutoSize = True
        Me.Label_Desc.Location = New System.Drawing.Point(12, 400)
        Me.Label_Desc.Name = "Label_Desc"
        Me.Label_Desc.Size = New System.Drawing.Size(125, 12)
        Me.Label_Desc.TabIndex = 1
        Me.Label_Desc.Text = "Related information:"
        '
        'TextBox_Desc
        '
        Me.TextBox_Desc.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Desc.Location = New System.Drawing.Point(12, 418)
        Me.TextBox_Desc.Multiline = True
        Me.TextBox_Desc.Name = "TextBox_Desc"
        Me.TextBox_Desc.ReadOnly = True
        Me.TextBox_Desc.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox_Desc.Size = New System.Drawing.Size(460, 50)
        Me.TextBox_Desc.TabIndex = 2
        '
        'Button_OK
        '
        Me.Button_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_OK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Button_OK.Location = New System.Drawing.Point(482, 445)
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.Size = New System.Drawing.Size(90, 23)
        Me.Button_OK.TabIndex = 3
        Me.Button_OK.Text = "OK"
        Me.Button_OK.UseVisualStyleBackColor = True
        '
        'Form_ViewGraph
        '
        Me.AcceptButton = Me.Button_OK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(584, 480)
        Me.Controls.Add(Me.Button_OK)
        Me.Controls.Add(Me.TextBox_Desc)
        Me.Controls.Add(Me.Label_Desc)
        Me.Controls.Add(Me.PictureBox_Graph)
        Me.MinimizeBox = False
        Me.Name = "Form_ViewGraph"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "View graph"
        CType(Me.PictureBox_Graph, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents PictureBox_Graph As System.Windows.Forms.PictureBox
    Friend WithEvents Label_Desc As System.Windows.Forms.Label
    Friend WithEvents TextBox_Desc As System.Windows.Forms.TextBox
    Friend WithEvents Button_OK As System.Windows.Forms.Button
End Class
