<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHome
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnProjectManager = New DevExpress.XtraEditors.SimpleButton()
        Me.btnUserConfiguration = New DevExpress.XtraEditors.SimpleButton()
        Me.btnDuctCalculation = New DevExpress.XtraEditors.SimpleButton()
        Me.btnSystemBalance = New DevExpress.XtraEditors.SimpleButton()
        Me.btnFanSizing = New DevExpress.XtraEditors.SimpleButton()
        Me.btnFanSelection = New DevExpress.XtraEditors.SimpleButton()
        Me.CustomPanel1 = New CustomPanel.CustomPanel()
        Me.PictureEdit1 = New DevExpress.XtraEditors.PictureEdit()
        Me.CustomPanel2 = New CustomPanel.CustomPanel()
        Me.CustomPanel1.SuspendLayout()
        CType(Me.PictureEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnProjectManager
        '
        Me.btnProjectManager.Location = New System.Drawing.Point(430, 347)
        Me.btnProjectManager.Name = "btnProjectManager"
        Me.btnProjectManager.Size = New System.Drawing.Size(199, 59)
        Me.btnProjectManager.TabIndex = 3
        Me.btnProjectManager.Text = "Project Manager"
        Me.btnProjectManager.Visible = False
        '
        'btnUserConfiguration
        '
        Me.btnUserConfiguration.Location = New System.Drawing.Point(430, 477)
        Me.btnUserConfiguration.Name = "btnUserConfiguration"
        Me.btnUserConfiguration.Size = New System.Drawing.Size(199, 59)
        Me.btnUserConfiguration.TabIndex = 4
        Me.btnUserConfiguration.Text = "User Configuration"
        Me.btnUserConfiguration.Visible = False
        '
        'btnDuctCalculation
        '
        Me.btnDuctCalculation.Location = New System.Drawing.Point(225, 347)
        Me.btnDuctCalculation.Name = "btnDuctCalculation"
        Me.btnDuctCalculation.Size = New System.Drawing.Size(199, 59)
        Me.btnDuctCalculation.TabIndex = 0
        Me.btnDuctCalculation.Text = "Duct Calculation"
        Me.btnDuctCalculation.Visible = False
        '
        'btnSystemBalance
        '
        Me.btnSystemBalance.Location = New System.Drawing.Point(430, 412)
        Me.btnSystemBalance.Name = "btnSystemBalance"
        Me.btnSystemBalance.Size = New System.Drawing.Size(199, 59)
        Me.btnSystemBalance.TabIndex = 6
        Me.btnSystemBalance.Text = "System Balance"
        Me.btnSystemBalance.Visible = False
        '
        'btnFanSizing
        '
        Me.btnFanSizing.Location = New System.Drawing.Point(225, 477)
        Me.btnFanSizing.Name = "btnFanSizing"
        Me.btnFanSizing.Size = New System.Drawing.Size(199, 59)
        Me.btnFanSizing.TabIndex = 2
        Me.btnFanSizing.Text = "Fan Sizing"
        Me.btnFanSizing.Visible = False
        '
        'btnFanSelection
        '
        Me.btnFanSelection.Location = New System.Drawing.Point(225, 412)
        Me.btnFanSelection.Name = "btnFanSelection"
        Me.btnFanSelection.Size = New System.Drawing.Size(199, 59)
        Me.btnFanSelection.TabIndex = 1
        Me.btnFanSelection.Text = "Fan Selection"
        Me.btnFanSelection.Visible = False
        '
        'CustomPanel1
        '
        Me.CustomPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(163, Byte), Integer), CType(CType(17, Byte), Integer), CType(CType(17, Byte), Integer))
        Me.CustomPanel1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(163, Byte), Integer), CType(CType(17, Byte), Integer), CType(CType(17, Byte), Integer))
        Me.CustomPanel1.Controls.Add(Me.PictureEdit1)
        Me.CustomPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CustomPanel1.GradientMode = CustomPanel.LinearGradientMode.Horizontal
        Me.CustomPanel1.Location = New System.Drawing.Point(0, 0)
        Me.CustomPanel1.Name = "CustomPanel1"
        Me.CustomPanel1.Size = New System.Drawing.Size(863, 105)
        Me.CustomPanel1.TabIndex = 10
        '
        'PictureEdit1
        '
        Me.PictureEdit1.Location = New System.Drawing.Point(1, 2)
        Me.PictureEdit1.Name = "PictureEdit1"
        Me.PictureEdit1.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit1.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit1.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit1.Properties.ReadOnly = True
        Me.PictureEdit1.Properties.ShowMenu = False
        Me.PictureEdit1.Size = New System.Drawing.Size(524, 102)
        Me.PictureEdit1.TabIndex = 0
        '
        'CustomPanel2
        '
        Me.CustomPanel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CustomPanel2.BackColor = System.Drawing.Color.Gray
        Me.CustomPanel2.BackColor2 = System.Drawing.Color.Gray
        Me.CustomPanel2.BorderColor = System.Drawing.Color.Transparent
        Me.CustomPanel2.BorderWidth = 0
        Me.CustomPanel2.Location = New System.Drawing.Point(1, 111)
        Me.CustomPanel2.Name = "CustomPanel2"
        Me.CustomPanel2.Size = New System.Drawing.Size(863, 35)
        Me.CustomPanel2.TabIndex = 11
        '
        'frmHome
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(863, 559)
        Me.Controls.Add(Me.CustomPanel2)
        Me.Controls.Add(Me.CustomPanel1)
        Me.Controls.Add(Me.btnSystemBalance)
        Me.Controls.Add(Me.btnUserConfiguration)
        Me.Controls.Add(Me.btnProjectManager)
        Me.Controls.Add(Me.btnFanSizing)
        Me.Controls.Add(Me.btnFanSelection)
        Me.Controls.Add(Me.btnDuctCalculation)
        Me.Name = "frmHome"
        Me.Text = "frmHome"
        Me.CustomPanel1.ResumeLayout(False)
        CType(Me.PictureEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnDuctCalculation As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnFanSelection As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnFanSizing As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnProjectManager As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnUserConfiguration As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnSystemBalance As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CustomPanel1 As CustomPanel.CustomPanel
    Friend WithEvents PictureEdit1 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents CustomPanel2 As CustomPanel.CustomPanel
End Class
