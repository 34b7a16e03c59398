<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintOptions
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.CustomPanel2 = New CustomPanel.CustomPanel()
        Me.lblPleaseSelectYourPrintingOptions = New DevExpress.XtraEditors.LabelControl()
        Me.CustomPanel1 = New CustomPanel.CustomPanel()
        Me.btnContinue = New DevExpress.XtraEditors.SimpleButton()
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.chkPrintTechnical = New DevExpress.XtraEditors.CheckEdit()
        Me.chkSoundDesign = New DevExpress.XtraEditors.CheckEdit()
        Me.chkSummary = New DevExpress.XtraEditors.CheckEdit()
        Me.CustomPanel3 = New CustomPanel.CustomPanel()
        Me.CustomPanel4 = New CustomPanel.CustomPanel()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.chkIsolator = New DevExpress.XtraEditors.CheckEdit()
        Me.CustomPanel5 = New CustomPanel.CustomPanel()
        Me.chkPrintDrawing = New DevExpress.XtraEditors.CheckEdit()
        Me.chkPrintChart = New DevExpress.XtraEditors.CheckEdit()
        Me.CustomPanel2.SuspendLayout()
        CType(Me.chkPrintTechnical.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkSoundDesign.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkSummary.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CustomPanel4.SuspendLayout()
        CType(Me.chkIsolator.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkPrintDrawing.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkPrintChart.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CustomPanel2
        '
        Me.CustomPanel2.BackColor = System.Drawing.Color.White
        Me.CustomPanel2.BackColor2 = System.Drawing.Color.White
        Me.CustomPanel2.Controls.Add(Me.lblPleaseSelectYourPrintingOptions)
        Me.CustomPanel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.CustomPanel2.GradientMode = CustomPanel.LinearGradientMode.Vertical
        Me.CustomPanel2.Location = New System.Drawing.Point(0, 0)
        Me.CustomPanel2.Name = "CustomPanel2"
        Me.CustomPanel2.Size = New System.Drawing.Size(478, 52)
        Me.CustomPanel2.TabIndex = 43
        '
        'lblPleaseSelectYourPrintingOptions
        '
        Me.lblPleaseSelectYourPrintingOptions.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPleaseSelectYourPrintingOptions.Location = New System.Drawing.Point(19, 19)
        Me.lblPleaseSelectYourPrintingOptions.Name = "lblPleaseSelectYourPrintingOptions"
        Me.lblPleaseSelectYourPrintingOptions.Size = New System.Drawing.Size(195, 13)
        Me.lblPleaseSelectYourPrintingOptions.TabIndex = 0
        Me.lblPleaseSelectYourPrintingOptions.Text = "Please select your printing options"
        '
        'CustomPanel1
        '
        Me.CustomPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.CustomPanel1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.CustomPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CustomPanel1.GradientMode = CustomPanel.LinearGradientMode.Vertical
        Me.CustomPanel1.Location = New System.Drawing.Point(0, 52)
        Me.CustomPanel1.Name = "CustomPanel1"
        Me.CustomPanel1.Size = New System.Drawing.Size(478, 1)
        Me.CustomPanel1.TabIndex = 44
        '
        'btnContinue
        '
        Me.btnContinue.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnContinue.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnContinue.Location = New System.Drawing.Point(149, 180)
        Me.btnContinue.Name = "btnContinue"
        Me.btnContinue.Size = New System.Drawing.Size(81, 28)
        Me.btnContinue.TabIndex = 0
        Me.btnContinue.Text = "Continue"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(236, 180)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(81, 28)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "Cancel"
        '
        'chkPrintTechnical
        '
        Me.chkPrintTechnical.EditValue = True
        Me.chkPrintTechnical.Location = New System.Drawing.Point(27, 28)
        Me.chkPrintTechnical.Name = "chkPrintTechnical"
        Me.chkPrintTechnical.Properties.Caption = "Technical Datasheet"
        Me.chkPrintTechnical.Size = New System.Drawing.Size(155, 19)
        Me.chkPrintTechnical.TabIndex = 45
        '
        'chkSoundDesign
        '
        Me.chkSoundDesign.EditValue = True
        Me.chkSoundDesign.Location = New System.Drawing.Point(265, 28)
        Me.chkSoundDesign.Name = "chkSoundDesign"
        Me.chkSoundDesign.Properties.Caption = "Sound Design Datasheet"
        Me.chkSoundDesign.Size = New System.Drawing.Size(155, 19)
        Me.chkSoundDesign.TabIndex = 46
        Me.chkSoundDesign.Visible = False
        '
        'chkSummary
        '
        Me.chkSummary.EditValue = True
        Me.chkSummary.Location = New System.Drawing.Point(27, 132)
        Me.chkSummary.Name = "chkSummary"
        Me.chkSummary.Properties.Caption = "Summary Datasheet"
        Me.chkSummary.Size = New System.Drawing.Size(155, 19)
        Me.chkSummary.TabIndex = 47
        '
        'CustomPanel3
        '
        Me.CustomPanel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.CustomPanel3.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.CustomPanel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.CustomPanel3.GradientMode = CustomPanel.LinearGradientMode.Vertical
        Me.CustomPanel3.Location = New System.Drawing.Point(0, 53)
        Me.CustomPanel3.Name = "CustomPanel3"
        Me.CustomPanel3.Size = New System.Drawing.Size(478, 18)
        Me.CustomPanel3.TabIndex = 48
        '
        'CustomPanel4
        '
        Me.CustomPanel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.CustomPanel4.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.CustomPanel4.Controls.Add(Me.LabelControl2)
        Me.CustomPanel4.Controls.Add(Me.LabelControl1)
        Me.CustomPanel4.Controls.Add(Me.chkIsolator)
        Me.CustomPanel4.Controls.Add(Me.CustomPanel5)
        Me.CustomPanel4.Controls.Add(Me.chkPrintDrawing)
        Me.CustomPanel4.Controls.Add(Me.chkPrintChart)
        Me.CustomPanel4.Controls.Add(Me.chkPrintTechnical)
        Me.CustomPanel4.Controls.Add(Me.chkSummary)
        Me.CustomPanel4.Controls.Add(Me.btnCancel)
        Me.CustomPanel4.Controls.Add(Me.chkSoundDesign)
        Me.CustomPanel4.Controls.Add(Me.btnContinue)
        Me.CustomPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CustomPanel4.GradientMode = CustomPanel.LinearGradientMode.Vertical
        Me.CustomPanel4.Location = New System.Drawing.Point(0, 71)
        Me.CustomPanel4.Name = "CustomPanel4"
        Me.CustomPanel4.Size = New System.Drawing.Size(478, 217)
        Me.CustomPanel4.TabIndex = 49
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Location = New System.Drawing.Point(29, 110)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(41, 13)
        Me.LabelControl2.TabIndex = 0
        Me.LabelControl2.Text = "Project"
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Location = New System.Drawing.Point(29, 6)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(75, 13)
        Me.LabelControl1.TabIndex = 0
        Me.LabelControl1.Text = "Fan Selection"
        '
        'chkIsolator
        '
        Me.chkIsolator.EditValue = True
        Me.chkIsolator.Location = New System.Drawing.Point(265, 53)
        Me.chkIsolator.Name = "chkIsolator"
        Me.chkIsolator.Properties.Caption = "Isolator Datasheet"
        Me.chkIsolator.Size = New System.Drawing.Size(155, 19)
        Me.chkIsolator.TabIndex = 50
        Me.chkIsolator.Visible = False
        '
        'CustomPanel5
        '
        Me.CustomPanel5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CustomPanel5.BackColor = System.Drawing.Color.Gray
        Me.CustomPanel5.BackColor2 = System.Drawing.Color.Gray
        Me.CustomPanel5.GradientMode = CustomPanel.LinearGradientMode.Vertical
        Me.CustomPanel5.Location = New System.Drawing.Point(0, 171)
        Me.CustomPanel5.Name = "CustomPanel5"
        Me.CustomPanel5.Size = New System.Drawing.Size(478, 1)
        Me.CustomPanel5.TabIndex = 48
        '
        'chkPrintDrawing
        '
        Me.chkPrintDrawing.EditValue = True
        Me.chkPrintDrawing.Location = New System.Drawing.Point(27, 78)
        Me.chkPrintDrawing.Name = "chkPrintDrawing"
        Me.chkPrintDrawing.Properties.Caption = "Drawing Datasheet"
        Me.chkPrintDrawing.Size = New System.Drawing.Size(155, 19)
        Me.chkPrintDrawing.TabIndex = 45
        '
        'chkPrintChart
        '
        Me.chkPrintChart.EditValue = True
        Me.chkPrintChart.Location = New System.Drawing.Point(27, 53)
        Me.chkPrintChart.Name = "chkPrintChart"
        Me.chkPrintChart.Properties.Caption = "Chart Datasheet"
        Me.chkPrintChart.Size = New System.Drawing.Size(155, 19)
        Me.chkPrintChart.TabIndex = 45
        '
        'frmPrintOptions
        '
        Me.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Appearance.Options.UseBackColor = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(478, 288)
        Me.Controls.Add(Me.CustomPanel4)
        Me.Controls.Add(Me.CustomPanel3)
        Me.Controls.Add(Me.CustomPanel1)
        Me.Controls.Add(Me.CustomPanel2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPrintOptions"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Print Options"
        Me.CustomPanel2.ResumeLayout(False)
        Me.CustomPanel2.PerformLayout()
        CType(Me.chkPrintTechnical.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkSoundDesign.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkSummary.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CustomPanel4.ResumeLayout(False)
        Me.CustomPanel4.PerformLayout()
        CType(Me.chkIsolator.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkPrintDrawing.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkPrintChart.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CustomPanel2 As CustomPanel.CustomPanel
    Friend WithEvents CustomPanel1 As CustomPanel.CustomPanel
    Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnContinue As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents chkPrintTechnical As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkSoundDesign As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkSummary As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CustomPanel3 As CustomPanel.CustomPanel
    Friend WithEvents CustomPanel4 As CustomPanel.CustomPanel
    Friend WithEvents CustomPanel5 As CustomPanel.CustomPanel
    Friend WithEvents lblPleaseSelectYourPrintingOptions As DevExpress.XtraEditors.LabelControl
    Friend WithEvents chkIsolator As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents chkPrintDrawing As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkPrintChart As DevExpress.XtraEditors.CheckEdit
End Class
