<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInterestPoints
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
        Me.lblRPM = New DevExpress.XtraEditors.LabelControl()
        Me.cmbPowerUnit = New DevExpress.XtraEditors.LookUpEdit()
        Me.cmbPressureUnit = New DevExpress.XtraEditors.LookUpEdit()
        Me.cmbVolumeUnit = New DevExpress.XtraEditors.LookUpEdit()
        Me.lblQ = New DevExpress.XtraEditors.LabelControl()
        Me.lblPs = New DevExpress.XtraEditors.LabelControl()
        Me.lblPr = New DevExpress.XtraEditors.LabelControl()
        Me.txtSpeed = New DevExpress.XtraEditors.TextEdit()
        Me.lblN = New DevExpress.XtraEditors.LabelControl()
        Me.txtPower = New DevExpress.XtraEditors.TextEdit()
        Me.txtVolume = New DevExpress.XtraEditors.TextEdit()
        Me.txtPressure = New DevExpress.XtraEditors.TextEdit()
        Me.lblPleaseSpecifyCriteria = New DevExpress.XtraEditors.LabelControl()
        Me.btnApply = New DevExpress.XtraEditors.SimpleButton()
        Me.btnClose = New DevExpress.XtraEditors.SimpleButton()
        Me.lokSpeed = New DevExpress.XtraEditors.CheckEdit()
        Me.lokPressure = New DevExpress.XtraEditors.CheckEdit()
        Me.lokVolume = New DevExpress.XtraEditors.CheckEdit()
        Me.lblRejectionText = New DevExpress.XtraEditors.LabelControl()
        Me.lblStaticEfficiency = New DevExpress.XtraEditors.LabelControl()
        Me.txtStaticEfficiency = New DevExpress.XtraEditors.TextEdit()
        Me.lblStaticEfficiencyUnit = New DevExpress.XtraEditors.LabelControl()
        Me.lokSystemConstant = New DevExpress.XtraEditors.CheckEdit()
        Me.lblSystemConstant = New DevExpress.XtraEditors.LabelControl()
        Me.txtSystemConstant = New DevExpress.XtraEditors.TextEdit()
        CType(Me.cmbPowerUnit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbPressureUnit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbVolumeUnit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSpeed.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPower.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtVolume.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPressure.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lokSpeed.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lokPressure.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lokVolume.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtStaticEfficiency.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lokSystemConstant.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSystemConstant.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblRPM
        '
        Me.lblRPM.Location = New System.Drawing.Point(171, 119)
        Me.lblRPM.Name = "lblRPM"
        Me.lblRPM.Size = New System.Drawing.Size(18, 13)
        Me.lblRPM.TabIndex = 33
        Me.lblRPM.Text = "rpm"
        '
        'cmbPowerUnit
        '
        Me.cmbPowerUnit.Enabled = False
        Me.cmbPowerUnit.Location = New System.Drawing.Point(166, 90)
        Me.cmbPowerUnit.Name = "cmbPowerUnit"
        Me.cmbPowerUnit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbPowerUnit.Size = New System.Drawing.Size(60, 20)
        Me.cmbPowerUnit.TabIndex = 32
        '
        'cmbPressureUnit
        '
        Me.cmbPressureUnit.Enabled = False
        Me.cmbPressureUnit.Location = New System.Drawing.Point(166, 64)
        Me.cmbPressureUnit.Name = "cmbPressureUnit"
        Me.cmbPressureUnit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbPressureUnit.Size = New System.Drawing.Size(60, 20)
        Me.cmbPressureUnit.TabIndex = 31
        '
        'cmbVolumeUnit
        '
        Me.cmbVolumeUnit.Enabled = False
        Me.cmbVolumeUnit.Location = New System.Drawing.Point(166, 38)
        Me.cmbVolumeUnit.Name = "cmbVolumeUnit"
        Me.cmbVolumeUnit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbVolumeUnit.Size = New System.Drawing.Size(60, 20)
        Me.cmbVolumeUnit.TabIndex = 30
        '
        'lblQ
        '
        Me.lblQ.Location = New System.Drawing.Point(16, 41)
        Me.lblQ.Name = "lblQ"
        Me.lblQ.Size = New System.Drawing.Size(8, 13)
        Me.lblQ.TabIndex = 22
        Me.lblQ.Text = "Q"
        '
        'lblPs
        '
        Me.lblPs.Location = New System.Drawing.Point(16, 67)
        Me.lblPs.Name = "lblPs"
        Me.lblPs.Size = New System.Drawing.Size(11, 13)
        Me.lblPs.TabIndex = 23
        Me.lblPs.Text = "Ps"
        '
        'lblPr
        '
        Me.lblPr.Location = New System.Drawing.Point(16, 93)
        Me.lblPr.Name = "lblPr"
        Me.lblPr.Size = New System.Drawing.Size(10, 13)
        Me.lblPr.TabIndex = 24
        Me.lblPr.Text = "Pr"
        '
        'txtSpeed
        '
        Me.txtSpeed.Location = New System.Drawing.Point(92, 116)
        Me.txtSpeed.Name = "txtSpeed"
        Me.txtSpeed.Properties.DisplayFormat.FormatString = "F0"
        Me.txtSpeed.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtSpeed.Properties.EditFormat.FormatString = "F0"
        Me.txtSpeed.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtSpeed.Size = New System.Drawing.Size(68, 20)
        Me.txtSpeed.TabIndex = 29
        '
        'lblN
        '
        Me.lblN.Location = New System.Drawing.Point(16, 119)
        Me.lblN.Name = "lblN"
        Me.lblN.Size = New System.Drawing.Size(7, 13)
        Me.lblN.TabIndex = 25
        Me.lblN.Text = "N"
        '
        'txtPower
        '
        Me.txtPower.Location = New System.Drawing.Point(92, 90)
        Me.txtPower.Name = "txtPower"
        Me.txtPower.Properties.DisplayFormat.FormatString = "F3"
        Me.txtPower.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtPower.Properties.EditFormat.FormatString = "F3"
        Me.txtPower.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtPower.Properties.ReadOnly = True
        Me.txtPower.Size = New System.Drawing.Size(68, 20)
        Me.txtPower.TabIndex = 28
        '
        'txtVolume
        '
        Me.txtVolume.Location = New System.Drawing.Point(92, 38)
        Me.txtVolume.Name = "txtVolume"
        Me.txtVolume.Properties.DisplayFormat.FormatString = "F2"
        Me.txtVolume.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtVolume.Properties.EditFormat.FormatString = "F2"
        Me.txtVolume.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtVolume.Size = New System.Drawing.Size(68, 20)
        Me.txtVolume.TabIndex = 26
        '
        'txtPressure
        '
        Me.txtPressure.Location = New System.Drawing.Point(92, 64)
        Me.txtPressure.Name = "txtPressure"
        Me.txtPressure.Properties.DisplayFormat.FormatString = "F0"
        Me.txtPressure.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtPressure.Properties.EditFormat.FormatString = "F0"
        Me.txtPressure.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtPressure.Size = New System.Drawing.Size(68, 20)
        Me.txtPressure.TabIndex = 27
        '
        'lblPleaseSpecifyCriteria
        '
        Me.lblPleaseSpecifyCriteria.Location = New System.Drawing.Point(10, 12)
        Me.lblPleaseSpecifyCriteria.Name = "lblPleaseSpecifyCriteria"
        Me.lblPleaseSpecifyCriteria.Size = New System.Drawing.Size(169, 13)
        Me.lblPleaseSpecifyCriteria.TabIndex = 34
        Me.lblPleaseSpecifyCriteria.Text = "Please Specify the following criteria"
        '
        'btnApply
        '
        Me.btnApply.Location = New System.Drawing.Point(69, 230)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(75, 23)
        Me.btnApply.TabIndex = 35
        Me.btnApply.Text = "Apply"
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(153, 230)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 36
        Me.btnClose.Text = "Close"
        '
        'lokSpeed
        '
        Me.lokSpeed.Location = New System.Drawing.Point(67, 115)
        Me.lokSpeed.Name = "lokSpeed"
        Me.lokSpeed.Properties.Caption = ""
        Me.lokSpeed.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.UserDefined
        Me.lokSpeed.Properties.PictureChecked = My.Resources.Resources.lock
        Me.lokSpeed.Properties.PictureGrayed = My.Resources.Resources.lock_open
        Me.lokSpeed.Properties.PictureUnchecked = My.Resources.Resources.lock_open
        Me.lokSpeed.Size = New System.Drawing.Size(19, 20)
        Me.lokSpeed.TabIndex = 39
        '
        'lokPressure
        '
        Me.lokPressure.Location = New System.Drawing.Point(67, 63)
        Me.lokPressure.Name = "lokPressure"
        Me.lokPressure.Properties.Caption = ""
        Me.lokPressure.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.UserDefined
        Me.lokPressure.Properties.PictureChecked = My.Resources.Resources.lock
        Me.lokPressure.Properties.PictureGrayed = My.Resources.Resources.lock_open
        Me.lokPressure.Properties.PictureUnchecked = My.Resources.Resources.lock_open
        Me.lokPressure.Size = New System.Drawing.Size(19, 20)
        Me.lokPressure.TabIndex = 38
        '
        'lokVolume
        '
        Me.lokVolume.Location = New System.Drawing.Point(67, 37)
        Me.lokVolume.Name = "lokVolume"
        Me.lokVolume.Properties.Caption = ""
        Me.lokVolume.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.UserDefined
        Me.lokVolume.Properties.PictureChecked = My.Resources.Resources.lock
        Me.lokVolume.Properties.PictureGrayed = My.Resources.Resources.lock_open
        Me.lokVolume.Properties.PictureUnchecked = My.Resources.Resources.lock_open
        Me.lokVolume.Size = New System.Drawing.Size(19, 20)
        Me.lokVolume.TabIndex = 37
        '
        'lblRejectionText
        '
        Me.lblRejectionText.Appearance.ForeColor = System.Drawing.Color.Red
        Me.lblRejectionText.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.lblRejectionText.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.lblRejectionText.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblRejectionText.Location = New System.Drawing.Point(16, 194)
        Me.lblRejectionText.Name = "lblRejectionText"
        Me.lblRejectionText.Size = New System.Drawing.Size(210, 30)
        Me.lblRejectionText.TabIndex = 40
        '
        'lblStaticEfficiency
        '
        Me.lblStaticEfficiency.Location = New System.Drawing.Point(16, 145)
        Me.lblStaticEfficiency.Name = "lblStaticEfficiency"
        Me.lblStaticEfficiency.Size = New System.Drawing.Size(27, 13)
        Me.lblStaticEfficiency.TabIndex = 41
        Me.lblStaticEfficiency.Text = "S. Eff"
        '
        'txtStaticEfficiency
        '
        Me.txtStaticEfficiency.Location = New System.Drawing.Point(92, 142)
        Me.txtStaticEfficiency.Name = "txtStaticEfficiency"
        Me.txtStaticEfficiency.Properties.DisplayFormat.FormatString = "F1"
        Me.txtStaticEfficiency.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtStaticEfficiency.Properties.EditFormat.FormatString = "F1"
        Me.txtStaticEfficiency.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtStaticEfficiency.Properties.ReadOnly = True
        Me.txtStaticEfficiency.Size = New System.Drawing.Size(68, 20)
        Me.txtStaticEfficiency.TabIndex = 42
        '
        'lblStaticEfficiencyUnit
        '
        Me.lblStaticEfficiencyUnit.Location = New System.Drawing.Point(171, 145)
        Me.lblStaticEfficiencyUnit.Name = "lblStaticEfficiencyUnit"
        Me.lblStaticEfficiencyUnit.Size = New System.Drawing.Size(11, 13)
        Me.lblStaticEfficiencyUnit.TabIndex = 43
        Me.lblStaticEfficiencyUnit.Text = "%"
        '
        'lokSystemConstant
        '
        Me.lokSystemConstant.Location = New System.Drawing.Point(67, 166)
        Me.lokSystemConstant.Name = "lokSystemConstant"
        Me.lokSystemConstant.Properties.Caption = ""
        Me.lokSystemConstant.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.UserDefined
        Me.lokSystemConstant.Properties.PictureChecked = My.Resources.Resources.lock
        Me.lokSystemConstant.Properties.PictureGrayed = My.Resources.Resources.lock_open
        Me.lokSystemConstant.Properties.PictureUnchecked = My.Resources.Resources.lock_open
        Me.lokSystemConstant.Size = New System.Drawing.Size(19, 20)
        Me.lokSystemConstant.TabIndex = 46
        '
        'lblSystemConstant
        '
        Me.lblSystemConstant.Location = New System.Drawing.Point(16, 171)
        Me.lblSystemConstant.Name = "lblSystemConstant"
        Me.lblSystemConstant.Size = New System.Drawing.Size(17, 13)
        Me.lblSystemConstant.TabIndex = 44
        Me.lblSystemConstant.Text = "Sys"
        '
        'txtSystemConstant
        '
        Me.txtSystemConstant.Location = New System.Drawing.Point(92, 168)
        Me.txtSystemConstant.Name = "txtSystemConstant"
        Me.txtSystemConstant.Properties.DisplayFormat.FormatString = "F0"
        Me.txtSystemConstant.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtSystemConstant.Properties.EditFormat.FormatString = "F1"
        Me.txtSystemConstant.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtSystemConstant.Properties.ReadOnly = True
        Me.txtSystemConstant.Size = New System.Drawing.Size(68, 20)
        Me.txtSystemConstant.TabIndex = 45
        '
        'frmInterestPoints
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(240, 262)
        Me.Controls.Add(Me.lokSystemConstant)
        Me.Controls.Add(Me.lblSystemConstant)
        Me.Controls.Add(Me.txtSystemConstant)
        Me.Controls.Add(Me.lblStaticEfficiencyUnit)
        Me.Controls.Add(Me.lblStaticEfficiency)
        Me.Controls.Add(Me.txtStaticEfficiency)
        Me.Controls.Add(Me.lblRejectionText)
        Me.Controls.Add(Me.lokSpeed)
        Me.Controls.Add(Me.lokPressure)
        Me.Controls.Add(Me.lokVolume)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnApply)
        Me.Controls.Add(Me.lblPleaseSpecifyCriteria)
        Me.Controls.Add(Me.lblRPM)
        Me.Controls.Add(Me.cmbPowerUnit)
        Me.Controls.Add(Me.cmbPressureUnit)
        Me.Controls.Add(Me.cmbVolumeUnit)
        Me.Controls.Add(Me.lblQ)
        Me.Controls.Add(Me.lblPs)
        Me.Controls.Add(Me.lblPr)
        Me.Controls.Add(Me.txtSpeed)
        Me.Controls.Add(Me.lblN)
        Me.Controls.Add(Me.txtPower)
        Me.Controls.Add(Me.txtVolume)
        Me.Controls.Add(Me.txtPressure)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmInterestPoints"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Interest Point Properties"
        Me.TopMost = True
        CType(Me.cmbPowerUnit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbPressureUnit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbVolumeUnit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSpeed.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPower.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtVolume.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPressure.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lokSpeed.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lokPressure.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lokVolume.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtStaticEfficiency.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lokSystemConstant.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSystemConstant.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblRPM As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmbPowerUnit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents cmbPressureUnit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents cmbVolumeUnit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblQ As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblPs As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblPr As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtSpeed As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblN As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtPower As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtVolume As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtPressure As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblPleaseSpecifyCriteria As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btnApply As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnClose As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lokSpeed As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents lokPressure As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents lokVolume As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents lblRejectionText As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblStaticEfficiency As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtStaticEfficiency As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblStaticEfficiencyUnit As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lokSystemConstant As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents lblSystemConstant As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtSystemConstant As DevExpress.XtraEditors.TextEdit
End Class
