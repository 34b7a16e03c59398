<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLicenceKey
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLicenceKey))
        Me.lblCancel = New System.Windows.Forms.Button()
        Me.btnMachineIDCopy = New System.Windows.Forms.Button()
        Me.btnLicence = New System.Windows.Forms.Button()
        Me.lblLicenceNote = New System.Windows.Forms.Label()
        Me.lblYourUniqueKey = New System.Windows.Forms.Label()
        Me.txtMachineID = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'lblCancel
        '
        Me.lblCancel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.lblCancel.Location = New System.Drawing.Point(356, 251)
        Me.lblCancel.Name = "lblCancel"
        Me.lblCancel.Size = New System.Drawing.Size(67, 23)
        Me.lblCancel.TabIndex = 1
        Me.lblCancel.Text = "Cancel"
        '
        'btnMachineIDCopy
        '
        Me.btnMachineIDCopy.Location = New System.Drawing.Point(113, 159)
        Me.btnMachineIDCopy.Name = "btnMachineIDCopy"
        Me.btnMachineIDCopy.Size = New System.Drawing.Size(208, 29)
        Me.btnMachineIDCopy.TabIndex = 25
        Me.btnMachineIDCopy.Text = "Copy to clipboard"
        Me.btnMachineIDCopy.UseVisualStyleBackColor = True
        '
        'btnLicence
        '
        Me.btnLicence.Location = New System.Drawing.Point(113, 194)
        Me.btnLicence.Name = "btnLicence"
        Me.btnLicence.Size = New System.Drawing.Size(208, 29)
        Me.btnLicence.TabIndex = 26
        Me.btnLicence.Text = "Import Licence File"
        Me.btnLicence.UseVisualStyleBackColor = True
        '
        'lblLicenceNote
        '
        Me.lblLicenceNote.Location = New System.Drawing.Point(12, 9)
        Me.lblLicenceNote.Name = "lblLicenceNote"
        Me.lblLicenceNote.Size = New System.Drawing.Size(408, 73)
        Me.lblLicenceNote.TabIndex = 27
        Me.lblLicenceNote.Text = resources.GetString("lblLicenceNote.Text")
        '
        'lblYourUniqueKey
        '
        Me.lblYourUniqueKey.AutoSize = True
        Me.lblYourUniqueKey.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblYourUniqueKey.Location = New System.Drawing.Point(158, 82)
        Me.lblYourUniqueKey.Name = "lblYourUniqueKey"
        Me.lblYourUniqueKey.Size = New System.Drawing.Size(118, 18)
        Me.lblYourUniqueKey.TabIndex = 28
        Me.lblYourUniqueKey.Text = "Your Unique Key"
        '
        'txtMachineID
        '
        Me.txtMachineID.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMachineID.ForeColor = System.Drawing.Color.Red
        Me.txtMachineID.Location = New System.Drawing.Point(113, 119)
        Me.txtMachineID.Name = "txtMachineID"
        Me.txtMachineID.ReadOnly = True
        Me.txtMachineID.Size = New System.Drawing.Size(208, 29)
        Me.txtMachineID.TabIndex = 29
        Me.txtMachineID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'frmLicenceKey
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.lblCancel
        Me.ClientSize = New System.Drawing.Size(435, 284)
        Me.Controls.Add(Me.lblCancel)
        Me.Controls.Add(Me.txtMachineID)
        Me.Controls.Add(Me.lblYourUniqueKey)
        Me.Controls.Add(Me.lblLicenceNote)
        Me.Controls.Add(Me.btnLicence)
        Me.Controls.Add(Me.btnMachineIDCopy)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLicenceKey"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Software Authentication"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblCancel As System.Windows.Forms.Button
    Friend WithEvents btnMachineIDCopy As System.Windows.Forms.Button
    Friend WithEvents btnLicence As System.Windows.Forms.Button
    Friend WithEvents lblLicenceNote As System.Windows.Forms.Label
    Friend WithEvents lblYourUniqueKey As System.Windows.Forms.Label
    Friend WithEvents txtMachineID As System.Windows.Forms.TextBox
End Class
