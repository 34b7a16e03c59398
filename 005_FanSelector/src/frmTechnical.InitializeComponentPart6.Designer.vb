Partial Class frmTechnical
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTechnical))
        Me.chkMakeUserChanges.Size = New System.Drawing.Size(256, 19)
        Me.chkMakeUserChanges.TabIndex = 8
        '
        'PanelControl4
        '
        Me.PanelControl4.Controls.Add(Me.lblReqEfficiencyUnit)
        Me.PanelControl4.Controls.Add(Me.lblRequiredEfficiency)
        Me.PanelControl4.Controls.Add(Me.txtRequiredEfficiency)
        Me.PanelControl4.Location = New System.Drawing.Point(650, 12)
        Me.PanelControl4.Name = "PanelControl4"
        Me.PanelControl4.Size = New System.Drawing.Size(267, 47)
        Me.PanelControl4.TabIndex = 11
        '
        'lblReqEfficiencyUnit
        '
        Me.lblReqEfficiencyUnit.Location = New System.Drawing.Point(232, 18)
        Me.lblReqEfficiencyUnit.Name = "lblReqEfficiencyUnit"
        Me.lblReqEfficiencyUnit.Size = New System.Drawing.Size(11, 13)
        Me.lblReqEfficiencyUnit.TabIndex = 2
        Me.lblReqEfficiencyUnit.Text = "%"
        '
        'lblRequiredEfficiency
        '
        Me.lblRequiredEfficiency.Location = New System.Drawing.Point(12, 18)
        Me.lblRequiredEfficiency.Name = "lblRequiredEfficiency"
        Me.lblRequiredEfficiency.Size = New System.Drawing.Size(92, 13)
        Me.lblRequiredEfficiency.TabIndex = 1
        Me.lblRequiredEfficiency.Text = "Required Efficiency"
        '
        'txtRequiredEfficiency
        '
        Me.txtRequiredEfficiency.EditValue = "90"
        Me.txtRequiredEfficiency.Location = New System.Drawing.Point(149, 15)
        Me.txtRequiredEfficiency.MenuManager = Me.BarManager1
        Me.txtRequiredEfficiency.Name = "txtRequiredEfficiency"
        Me.txtRequiredEfficiency.Size = New System.Drawing.Size(77, 20)
        Me.txtRequiredEfficiency.TabIndex = 0
        '
        'grpInclude
        '
        Me.grpInclude.Controls.Add(Me.chkInletVaneControl)
        Me.grpInclude.Controls.Add(Me.chkInletProtectionNet)
        Me.grpInclude.Controls.Add(Me.chkOutletFlexibleDuct)
        Me.grpInclude.Controls.Add(Me.chkInletFlexibleDuct)
        Me.grpInclude.Controls.Add(Me.chkMotorCover)
        Me.grpInclude.Controls.Add(Me.chkOutletFlange)
        Me.grpInclude.Controls.Add(Me.chkInletFlange)
        Me.grpInclude.Controls.Add(Me.chkBeltGuard)
        Me.grpInclude.Location = New System.Drawing.Point(650, 494)
        Me.grpInclude.Name = "grpInclude"
        Me.grpInclude.Size = New System.Drawing.Size(267, 137)
        Me.grpInclude.TabIndex = 10
        Me.grpInclude.Text = "Include"
        Me.grpInclude.Visible = False
        '
        'chkInletVaneControl
        '
        Me.chkInletVaneControl.Location = New System.Drawing.Point(133, 103)
        Me.chkInletVaneControl.MenuManager = Me.BarManager1
        Me.chkInletVaneControl.Name = "chkInletVaneControl"
        Me.chkInletVaneControl.Properties.Caption = "Inlet Vane Control"
        Me.chkInletVaneControl.Size = New System.Drawing.Size(133, 19)
        Me.chkInletVaneControl.TabIndex = 7
        '
        'chkInletProtectionNet
        '
        Me.chkInletProtectionNet.Location = New System.Drawing.Point(133, 79)
        Me.chkInletProtectionNet.MenuManager = Me.BarManager1
        Me.chkInletProtectionNet.Name = "chkInletProtectionNet"
        Me.chkInletProtectionNet.Properties.Caption = "Inlet Protection Net"
        Me.chkInletProtectionNet.Size = New System.Drawing.Size(133, 19)
        Me.chkInletProtectionNet.TabIndex = 6
        '
        'chkOutletFlexibleDuct
        '
        Me.chkOutletFlexibleDuct.Location = New System.Drawing.Point(133, 55)
        Me.chkOutletFlexibleDuct.MenuManager = Me.BarManager1
        Me.chkOutletFlexibleDuct.Name = "chkOutletFlexibleDuct"
        Me.chkOutletFlexibleDuct.Properties.Caption = "Outlet Flexible Duct"
        Me.chkOutletFlexibleDuct.Size = New System.Drawing.Size(133, 19)
        Me.chkOutletFlexibleDuct.TabIndex = 5
        '
        'chkInletFlexibleDuct
        '
        Me.chkInletFlexibleDuct.Location = New System.Drawing.Point(133, 31)
        Me.chkInletFlexibleDuct.MenuManager = Me.BarManager1
        Me.chkInletFlexibleDuct.Name = "chkInletFlexibleDuct"
        Me.chkInletFlexibleDuct.Properties.Caption = "Inlet Flexible Duct"
        Me.chkInletFlexibleDuct.Size = New System.Drawing.Size(133, 19)
        Me.chkInletFlexibleDuct.TabIndex = 4
        '
        'chkMotorCover
        '
        Me.chkMotorCover.Location = New System.Drawing.Point(6, 103)
        Me.chkMotorCover.MenuManager = Me.BarManager1
        Me.chkMotorCover.Name = "chkMotorCover"
        Me.chkMotorCover.Properties.Caption = "Motor Cover"
        Me.chkMotorCover.Size = New System.Drawing.Size(112, 19)
        Me.chkMotorCover.TabIndex = 3
        '
        'chkOutletFlange
        '
        Me.chkOutletFlange.Location = New System.Drawing.Point(6, 79)
        Me.chkOutletFlange.MenuManager = Me.BarManager1
        Me.chkOutletFlange.Name = "chkOutletFlange"
        Me.chkOutletFlange.Properties.Caption = "Outlet Flange"
        Me.chkOutletFlange.Size = New System.Drawing.Size(112, 19)
        Me.chkOutletFlange.TabIndex = 2
        '
        'chkInletFlange
        '
        Me.chkInletFlange.Location = New System.Drawing.Point(6, 55)
        Me.chkInletFlange.MenuManager = Me.BarManager1
        Me.chkInletFlange.Name = "chkInletFlange"
        Me.chkInletFlange.Properties.Caption = "Inlet Flange"
        Me.chkInletFlange.Size = New System.Drawing.Size(112, 19)
        Me.chkInletFlange.TabIndex = 1
        '
        'chkBeltGuard
        '
        Me.chkBeltGuard.Location = New System.Drawing.Point(6, 31)
        Me.chkBeltGuard.MenuManager = Me.BarManager1
        Me.chkBeltGuard.Name = "chkBeltGuard"
        Me.chkBeltGuard.Properties.Caption = "Belt Guard"
        Me.chkBeltGuard.Size = New System.Drawing.Size(112, 19)
        Me.chkBeltGuard.TabIndex = 0
        '
        'LayoutControlGroup5
        '
        Me.LayoutControlGroup5.CustomizationFormText = "LayoutControlGroup5"
        Me.LayoutControlGroup5.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup5.GroupBordersVisible = False
        Me.LayoutControlGroup5.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem14, Me.LayoutControlItem15, Me.LayoutControlItem16, Me.LayoutControlItem17, Me.LayoutControlItem19, Me.LayoutControlItem21, Me.SplitterItem1, Me.LayoutControlItem4})
        Me.LayoutControlGroup5.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup5.Name = "Root"
        Me.LayoutControlGroup5.OptionsItemText.TextToControlDistance = 2
        Me.LayoutControlGroup5.Size = New System.Drawing.Size(978, 643)
        Me.LayoutControlGroup5.Text = "Root"
        Me.LayoutControlGroup5.TextVisible = False
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.PanelControl2
        Me.LayoutControlItem14.CustomizationFormText = "LayoutControlItem14"
        Me.LayoutControlItem14.Location = New System.Drawing.Point(0, 219)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(638, 209)
        Me.LayoutControlItem14.Text = "LayoutControlItem14"
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem14.TextToControlDistance = 0
        Me.LayoutControlItem14.TextVisible = False
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.Control = Me.PanelControl3
        Me.LayoutControlItem15.CustomizationFormText = "LayoutControlItem15"
        Me.LayoutControlItem15.Location = New System.Drawing.Point(0, 433)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(638, 190)
        Me.LayoutControlItem15.Text = "LayoutControlItem15"
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem15.TextToControlDistance = 0
        Me.LayoutControlItem15.TextVisible = False
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.Control = Me.PanelControl4
        Me.LayoutControlItem16.CustomizationFormText = "LayoutControlItem16"
        Me.LayoutControlItem16.Location = New System.Drawing.Point(638, 0)
        Me.LayoutControlItem16.MaxSize = New System.Drawing.Size(271, 51)
        Me.LayoutControlItem16.MinSize = New System.Drawing.Size(271, 51)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Size = New System.Drawing.Size(320, 51)
        Me.LayoutControlItem16.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem16.Text = "LayoutControlItem16"
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem16.TextToControlDistance = 0
        Me.LayoutControlItem16.TextVisible = False
        '
        'LayoutControlItem17
        '
        Me.LayoutControlItem17.Control = Me.PanelControl5
        Me.LayoutControlItem17.CustomizationFormText = "LayoutControlItem17"
        Me.LayoutControlItem17.Location = New System.Drawing.Point(638, 51)
        Me.LayoutControlItem17.MaxSize = New System.Drawing.Size(271, 431)
        Me.LayoutControlItem17.MinSize = New System.Drawing.Size(271, 431)
        Me.LayoutControlItem17.Name = "LayoutControlItem17"
        Me.LayoutControlItem17.Size = New System.Drawing.Size(320, 431)
        Me.LayoutControlItem17.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem17.Text = "LayoutControlItem17"
        Me.LayoutControlItem17.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem17.TextToControlDistance = 0
        Me.LayoutControlItem17.TextVisible = False
        '
        'LayoutControlItem19
        '
        Me.LayoutControlItem19.Control = Me.grpOpFreeHtRatedDef
        Me.LayoutControlItem19.CustomizationFormText = "LayoutControlItem19"
        Me.LayoutControlItem19.Location = New System.Drawing.Point(333, 0)
        Me.LayoutControlItem19.MaxSize = New System.Drawing.Size(305, 219)
        Me.LayoutControlItem19.MinSize = New System.Drawing.Size(305, 219)
        Me.LayoutControlItem19.Name = "LayoutControlItem19"
        Me.LayoutControlItem19.Size = New System.Drawing.Size(305, 219)
        Me.LayoutControlItem19.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem19.Text = "LayoutControlItem19"
        Me.LayoutControlItem19.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem19.TextToControlDistance = 0
        Me.LayoutControlItem19.TextVisible = False
        '
        'LayoutControlItem21
        '
        Me.LayoutControlItem21.Control = Me.PanelControl7
        Me.LayoutControlItem21.CustomizationFormText = "LayoutControlItem21"
        Me.LayoutControlItem21.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem21.MaxSize = New System.Drawing.Size(333, 219)
        Me.LayoutControlItem21.MinSize = New System.Drawing.Size(333, 219)
        Me.LayoutControlItem21.Name = "LayoutControlItem21"
        Me.LayoutControlItem21.Size = New System.Drawing.Size(333, 219)
        Me.LayoutControlItem21.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem21.Text = "LayoutControlItem21"
        Me.LayoutControlItem21.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem21.TextToControlDistance = 0
        Me.LayoutControlItem21.TextVisible = False
        '
        'SplitterItem1
        '
        Me.SplitterItem1.AllowHotTrack = True
        Me.SplitterItem1.CustomizationFormText = "SplitterItem1"
        Me.SplitterItem1.Location = New System.Drawing.Point(0, 428)
        Me.SplitterItem1.Name = "SplitterItem1"
        Me.SplitterItem1.Size = New System.Drawing.Size(638, 5)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.grpInclude
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(638, 482)
        Me.LayoutControlItem4.MaxSize = New System.Drawing.Size(271, 0)
        Me.LayoutControlItem4.MinSize = New System.Drawing.Size(271, 24)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(320, 141)
        Me.LayoutControlItem4.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem4.Text = "LayoutControlItem4"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextToControlDistance = 0
        Me.LayoutControlItem4.TextVisible = False
        Me.LayoutControlItem4.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'tpDrives
        '
        Me.tpDrives.Controls.Add(Me.LayoutControl6)
        Me.tpDrives.Name = "tpDrives"
        Me.tpDrives.Size = New System.Drawing.Size(978, 643)
        Me.tpDrives.Text = "Drives"
        '
        'LayoutControl6
        '
        Me.LayoutControl6.AllowCustomizationMenu = False
        Me.LayoutControl6.Controls.Add(Me.grpCentres)
        Me.LayoutControl6.Controls.Add(Me.grpOutletDetails)
        Me.LayoutControl6.Controls.Add(Me.grpLoad)
        Me.LayoutControl6.Controls.Add(Me.PanelControl6)
        Me.LayoutControl6.Controls.Add(Me.grpMotorStartingTimes)
        Me.LayoutControl6.Controls.Add(Me.grpDriveOptions)
        Me.LayoutControl6.Controls.Add(Me.grpBearingLife)
        Me.LayoutControl6.Controls.Add(Me.grpDistance)
        Me.LayoutControl6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl6.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl6.Name = "LayoutControl6"
        Me.LayoutControl6.Root = Me.LayoutControlGroup6
        Me.LayoutControl6.Size = New System.Drawing.Size(978, 643)
        Me.LayoutControl6.TabIndex = 13
        Me.LayoutControl6.Text = "LayoutControl6"
        '
        'grpCentres
        '
        Me.grpCentres.Controls.Add(Me.lblCentreDistance)
        Me.grpCentres.Controls.Add(Me.btnSelectDrives)
        Me.grpCentres.Controls.Add(Me.PictureEdit2)
        Me.grpCentres.Location = New System.Drawing.Point(12, 12)
        Me.grpCentres.Name = "grpCentres"
        Me.grpCentres.Size = New System.Drawing.Size(197, 133)
        Me.grpCentres.TabIndex = 0
        Me.grpCentres.Text = "Centres"
        '
        'lblCentreDistance
        '
        Me.lblCentreDistance.AutoSize = True
        Me.lblCentreDistance.Location = New System.Drawing.Point(61, 53)
        Me.lblCentreDistance.Name = "lblCentreDistance"
        Me.lblCentreDistance.Size = New System.Drawing.Size(49, 13)
        Me.lblCentreDistance.TabIndex = 7
        Me.lblCentreDistance.Text = "Distance"
        '
        'btnSelectDrives
        '
        Me.btnSelectDrives.Image = My.Resources.Resources.magnifier
        Me.btnSelectDrives.Location = New System.Drawing.Point(102, 24)
        Me.btnSelectDrives.Name = "btnSelectDrives"
        Me.btnSelectDrives.Size = New System.Drawing.Size(90, 24)
        Me.btnSelectDrives.TabIndex = 6
        Me.btnSelectDrives.Text = "Select"
        '
        'PictureEdit2
        '
        Me.PictureEdit2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureEdit2.EditValue = resources.GetObject("PictureEdit2.EditValue")
        Me.PictureEdit2.Location = New System.Drawing.Point(2, 22)
        Me.PictureEdit2.MenuManager = Me.BarManager1
        Me.PictureEdit2.Name = "PictureEdit2"
        Me.PictureEdit2.Properties.AllowFocused = False
        Me.PictureEdit2.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit2.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit2.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit2.Properties.PictureAlignment = System.Drawing.ContentAlignment.BottomCenter
        Me.PictureEdit2.Properties.ShowMenu = False
        Me.PictureEdit2.Size = New System.Drawing.Size(193, 109)
        Me.PictureEdit2.TabIndex = 0
        '
        'grpOutletDetails
        '
        Me.grpOutletDetails.Controls.Add(Me.lblDriveDimensionUnit)
        Me.grpOutletDetails.Controls.Add(Me.lblMotorStartTorqueUnit)
        Me.grpOutletDetails.Controls.Add(Me.lblFanStartTorqueUnit)
        Me.grpOutletDetails.Controls.Add(Me.lblMotorShaftUnit)
        Me.grpOutletDetails.Controls.Add(Me.lblFanShaftUnit)
        Me.grpOutletDetails.Controls.Add(Me.lblBeltSpeedUnit)
        Me.grpOutletDetails.Controls.Add(Me.lblStaticBeltTensionUnit)
        Me.grpOutletDetails.Controls.Add(Me.lblBeltDeflectionUnit)
        Me.grpOutletDetails.Controls.Add(Me.lblResultantSpeedUnit)
        Me.grpOutletDetails.Controls.Add(Me.lblFanSpeed3Unit)
        Me.grpOutletDetails.Controls.Add(Me.lblDimensions)
        Me.grpOutletDetails.Controls.Add(Me.lblActualPower)
        Me.grpOutletDetails.Controls.Add(Me.lblRequiredPower)
        Me.grpOutletDetails.Controls.Add(Me.lblActualDuty)
        Me.grpOutletDetails.Controls.Add(Me.lblRequiredDuty)
        Me.grpOutletDetails.Controls.Add(Me.lblMotorStartingTorque)
        Me.grpOutletDetails.Controls.Add(Me.lblFanStartingTorque)
        Me.grpOutletDetails.Controls.Add(Me.lblMotorBush)
        Me.grpOutletDetails.Controls.Add(Me.lblMotorShaft)
        Me.grpOutletDetails.Controls.Add(Me.lblFanBush)
        Me.grpOutletDetails.Controls.Add(Me.lblFanShaft)
        Me.grpOutletDetails.Controls.Add(Me.lblBeltSpeed2)
        Me.grpOutletDetails.Controls.Add(Me.lblStaticBeltTension2)
        Me.grpOutletDetails.Controls.Add(Me.lblBeltDeflection2)
        Me.grpOutletDetails.Controls.Add(Me.lblResultantSpeed)
        Me.grpOutletDetails.Controls.Add(Me.lblActualRatio)
        Me.grpOutletDetails.Controls.Add(Me.lblRequiredRatio)
        Me.grpOutletDetails.Controls.Add(Me.lblFanSpeed3)
        Me.grpOutletDetails.Controls.Add(Me.txtDimensions)
        Me.grpOutletDetails.Controls.Add(Me.txtActualPower)
        Me.grpOutletDetails.Controls.Add(Me.txtRequiredPower)
        Me.grpOutletDetails.Controls.Add(Me.txtActualDuty)
        Me.grpOutletDetails.Controls.Add(Me.txtRequiredDuty)
        Me.grpOutletDetails.Controls.Add(Me.txtMotorStartingTorque)
        Me.grpOutletDetails.Controls.Add(Me.txtFanStartingTorque)
        Me.grpOutletDetails.Controls.Add(Me.txtMotorBush)
        Me.grpOutletDetails.Controls.Add(Me.txtMotorShaft)
        Me.grpOutletDetails.Controls.Add(Me.txtFanBush)
        Me.grpOutletDetails.Controls.Add(Me.txtFanShaft)
        Me.grpOutletDetails.Controls.Add(Me.txtBeltSpeed)
        Me.grpOutletDetails.Controls.Add(Me.txtStaticBeltTension)
        Me.grpOutletDetails.Controls.Add(Me.txtBeltDeflection)
        Me.grpOutletDetails.Controls.Add(Me.txtResultantSpeed)
        Me.grpOutletDetails.Controls.Add(Me.txtActualRatio)
        Me.grpOutletDetails.Controls.Add(Me.txtRequiredRatio)
        Me.grpOutletDetails.Controls.Add(Me.txtFanSpeed)
        Me.grpOutletDetails.Location = New System.Drawing.Point(738, 12)
        Me.grpOutletDetails.Name = "grpOutletDetails"
        Me.grpOutletDetails.Size = New System.Drawing.Size(226, 504)
        Me.grpOutletDetails.TabIndex = 12
        Me.grpOutletDetails.Text = "Outlet Details"
        '
        'lblDriveDimensionUnit
        '
        Me.lblDriveDimensionUnit.Location = New System.Drawing.Point(197, 473)
        Me.lblDriveDimensionUnit.Name = "lblDriveDimensionUnit"
        Me.lblDriveDimensionUnit.Size = New System.Drawing.Size(16, 13)
        Me.lblDriveDimensionUnit.TabIndex = 69
        Me.lblDriveDimensionUnit.Text = "mm"
        '
        'lblMotorStartTorqueUnit
        '
        Me.lblMotorStartTorqueUnit.Location = New System.Drawing.Point(196, 343)
        Me.lblMotorStartTorqueUnit.Name = "lblMotorStartTorqueUnit"
        Me.lblMotorStartTorqueUnit.Size = New System.Drawing.Size(19, 13)
        Me.lblMotorStartTorqueUnit.TabIndex = 68
        Me.lblMotorStartTorqueUnit.Text = "kgm"
        '
        'lblFanStartTorqueUnit
        '
        Me.lblFanStartTorqueUnit.Location = New System.Drawing.Point(196, 317)
        Me.lblFanStartTorqueUnit.Name = "lblFanStartTorqueUnit"
        Me.lblFanStartTorqueUnit.Size = New System.Drawing.Size(19, 13)
        Me.lblFanStartTorqueUnit.TabIndex = 67
        Me.lblFanStartTorqueUnit.Text = "kgm"
        '
        'lblMotorShaftUnit
        '
        Me.lblMotorShaftUnit.Location = New System.Drawing.Point(197, 265)
        Me.lblMotorShaftUnit.Name = "lblMotorShaftUnit"
        Me.lblMotorShaftUnit.Size = New System.Drawing.Size(16, 13)
        Me.lblMotorShaftUnit.TabIndex = 66
        Me.lblMotorShaftUnit.Text = "mm"
        '
        'lblFanShaftUnit
        '
        Me.lblFanShaftUnit.Location = New System.Drawing.Point(196, 213)
        Me.lblFanShaftUnit.Name = "lblFanShaftUnit"
        Me.lblFanShaftUnit.Size = New System.Drawing.Size(16, 13)
        Me.lblFanShaftUnit.TabIndex = 65
        Me.lblFanShaftUnit.Text = "mm"
        '
        'lblBeltSpeedUnit
        '
        Me.lblBeltSpeedUnit.Location = New System.Drawing.Point(196, 187)
        Me.lblBeltSpeedUnit.Name = "lblBeltSpeedUnit"
        Me.lblBeltSpeedUnit.Size = New System.Drawing.Size(17, 13)
        Me.lblBeltSpeedUnit.TabIndex = 64
        Me.lblBeltSpeedUnit.Text = "m/s"
        '
        'lblStaticBeltTensionUnit
        '
        Me.lblStaticBeltTensionUnit.Location = New System.Drawing.Point(197, 161)
        Me.lblStaticBeltTensionUnit.Name = "lblStaticBeltTensionUnit"
        Me.lblStaticBeltTensionUnit.Size = New System.Drawing.Size(7, 13)
        Me.lblStaticBeltTensionUnit.TabIndex = 63
        Me.lblStaticBeltTensionUnit.Text = "N"
        '
        'lblBeltDeflectionUnit
        '
        Me.lblBeltDeflectionUnit.Location = New System.Drawing.Point(196, 135)
        Me.lblBeltDeflectionUnit.Name = "lblBeltDeflectionUnit"
        Me.lblBeltDeflectionUnit.Size = New System.Drawing.Size(16, 13)
        Me.lblBeltDeflectionUnit.TabIndex = 62
        Me.lblBeltDeflectionUnit.Text = "mm"
        '
        'lblResultantSpeedUnit
        '
        Me.lblResultantSpeedUnit.Location = New System.Drawing.Point(197, 109)
        Me.lblResultantSpeedUnit.Name = "lblResultantSpeedUnit"
        Me.lblResultantSpeedUnit.Size = New System.Drawing.Size(18, 13)
        Me.lblResultantSpeedUnit.TabIndex = 61
        Me.lblResultantSpeedUnit.Text = "rpm"
        '
        'lblFanSpeed3Unit
        '
        Me.lblFanSpeed3Unit.Location = New System.Drawing.Point(196, 32)
        Me.lblFanSpeed3Unit.Name = "lblFanSpeed3Unit"
        Me.lblFanSpeed3Unit.Size = New System.Drawing.Size(18, 13)
        Me.lblFanSpeed3Unit.TabIndex = 9
        Me.lblFanSpeed3Unit.Text = "rpm"
        '
        'lblDimensions
        '
        Me.lblDimensions.Location = New System.Drawing.Point(17, 473)
        Me.lblDimensions.Name = "lblDimensions"
        Me.lblDimensions.Size = New System.Drawing.Size(53, 13)
        Me.lblDimensions.TabIndex = 60
        Me.lblDimensions.Text = "Dimensions"
        '
        'lblActualPower
        '
        Me.lblActualPower.Location = New System.Drawing.Point(17, 447)
        Me.lblActualPower.Name = "lblActualPower"
        Me.lblActualPower.Size = New System.Drawing.Size(63, 13)
        Me.lblActualPower.TabIndex = 59
        Me.lblActualPower.Text = "Actual Power"
        '
        'lblRequiredPower
        '
        Me.lblRequiredPower.Location = New System.Drawing.Point(16, 421)
        Me.lblRequiredPower.Name = "lblRequiredPower"
        Me.lblRequiredPower.Size = New System.Drawing.Size(76, 13)
        Me.lblRequiredPower.TabIndex = 58
        Me.lblRequiredPower.Text = "Required Power"
        '
        'lblActualDuty
        '
        Me.lblActualDuty.Location = New System.Drawing.Point(16, 395)
        Me.lblActualDuty.Name = "lblActualDuty"
        Me.lblActualDuty.Size = New System.Drawing.Size(56, 13)
        Me.lblActualDuty.TabIndex = 57
        Me.lblActualDuty.Text = "Actual Duty"
        '
        'lblRequiredDuty
        '
        Me.lblRequiredDuty.Location = New System.Drawing.Point(17, 369)
        Me.lblRequiredDuty.Name = "lblRequiredDuty"
        Me.lblRequiredDuty.Size = New System.Drawing.Size(69, 13)
        Me.lblRequiredDuty.TabIndex = 56
        Me.lblRequiredDuty.Text = "Required Duty"
        '
        'lblMotorStartingTorque
        '
        Me.lblMotorStartingTorque.Location = New System.Drawing.Point(17, 343)
        Me.lblMotorStartingTorque.Name = "lblMotorStartingTorque"
        Me.lblMotorStartingTorque.Size = New System.Drawing.Size(106, 13)
        Me.lblMotorStartingTorque.TabIndex = 55
        Me.lblMotorStartingTorque.Text = "Motor Starting Torque"
        '
        'lblFanStartingTorque
        '
        Me.lblFanStartingTorque.Location = New System.Drawing.Point(17, 317)
        Me.lblFanStartingTorque.Name = "lblFanStartingTorque"
        Me.lblFanStartingTorque.Size = New System.Drawing.Size(96, 13)
        Me.lblFanStartingTorque.TabIndex = 54
        Me.lblFanStartingTorque.Text = "Fan Starting Torque"
        '
        'lblMotorBush
        '
        Me.lblMotorBush.Location = New System.Drawing.Point(16, 291)
        Me.lblMotorBush.Name = "lblMotorBush"
        Me.lblMotorBush.Size = New System.Drawing.Size(54, 13)
        Me.lblMotorBush.TabIndex = 53
        Me.lblMotorBush.Text = "Motor Bush"
        '
        'lblMotorShaft
        '
        Me.lblMotorShaft.Location = New System.Drawing.Point(16, 265)
        Me.lblMotorShaft.Name = "lblMotorShaft"
        Me.lblMotorShaft.Size = New System.Drawing.Size(57, 13)
        Me.lblMotorShaft.TabIndex = 52
        Me.lblMotorShaft.Text = "Motor Shaft"
        '
        'lblFanBush
        '
        Me.lblFanBush.Location = New System.Drawing.Point(17, 239)
        Me.lblFanBush.Name = "lblFanBush"
        Me.lblFanBush.Size = New System.Drawing.Size(44, 13)
        Me.lblFanBush.TabIndex = 51
        Me.lblFanBush.Text = "Fan Bush"
        '
        'lblFanShaft
        '
        Me.lblFanShaft.Location = New System.Drawing.Point(17, 213)
        Me.lblFanShaft.Name = "lblFanShaft"
        Me.lblFanShaft.Size = New System.Drawing.Size(47, 13)
        Me.lblFanShaft.TabIndex = 50
        Me.lblFanShaft.Text = "Fan Shaft"
        '
        'lblBeltSpeed2
        '
        Me.lblBeltSpeed2.Location = New System.Drawing.Point(17, 187)
        Me.lblBeltSpeed2.Name = "lblBeltSpeed2"
        Me.lblBeltSpeed2.Size = New System.Drawing.Size(51, 13)
        Me.lblBeltSpeed2.TabIndex = 49
        Me.lblBeltSpeed2.Text = "Belt Speed"
        '
        'lblStaticBeltTension2
        '
        Me.lblStaticBeltTension2.Location = New System.Drawing.Point(17, 161)
        Me.lblStaticBeltTension2.Name = "lblStaticBeltTension2"
        Me.lblStaticBeltTension2.Size = New System.Drawing.Size(88, 13)
        Me.lblStaticBeltTension2.TabIndex = 48
        Me.lblStaticBeltTension2.Text = "Static Belt Tension"
        '
        'lblBeltDeflection2
        '
        Me.lblBeltDeflection2.Location = New System.Drawing.Point(17, 135)
        Me.lblBeltDeflection2.Name = "lblBeltDeflection2"
        Me.lblBeltDeflection2.Size = New System.Drawing.Size(69, 13)
        Me.lblBeltDeflection2.TabIndex = 47
        Me.lblBeltDeflection2.Text = "Belt Deflection"
        '
        'lblResultantSpeed
        '
        Me.lblResultantSpeed.Location = New System.Drawing.Point(17, 109)
        Me.lblResultantSpeed.Name = "lblResultantSpeed"
        Me.lblResultantSpeed.Size = New System.Drawing.Size(79, 13)
        Me.lblResultantSpeed.TabIndex = 46
        Me.lblResultantSpeed.Text = "Resultant Speed"
        '
        'lblActualRatio
        '
        Me.lblActualRatio.Location = New System.Drawing.Point(17, 83)
        Me.lblActualRatio.Name = "lblActualRatio"
        Me.lblActualRatio.Size = New System.Drawing.Size(58, 13)
        Me.lblActualRatio.TabIndex = 45
        Me.lblActualRatio.Text = "Actual Ratio"
        '
        'lblRequiredRatio
        '
        Me.lblRequiredRatio.Location = New System.Drawing.Point(17, 57)
        Me.lblRequiredRatio.Name = "lblRequiredRatio"
        Me.lblRequiredRatio.Size = New System.Drawing.Size(71, 13)
        Me.lblRequiredRatio.TabIndex = 44
        Me.lblRequiredRatio.Text = "Required Ratio"
        '
        'lblFanSpeed3
        '
        Me.lblFanSpeed3.Location = New System.Drawing.Point(17, 31)
        Me.lblFanSpeed3.Name = "lblFanSpeed3"
        Me.lblFanSpeed3.Size = New System.Drawing.Size(51, 13)
        Me.lblFanSpeed3.TabIndex = 43
        Me.lblFanSpeed3.Text = "Fan Speed"
        '
        'txtDimensions
        '
        Me.txtDimensions.Location = New System.Drawing.Point(126, 471)
        Me.txtDimensions.MenuManager = Me.BarManager1
        Me.txtDimensions.Name = "txtDimensions"
        Me.txtDimensions.Properties.ReadOnly = True
        Me.txtDimensions.Size = New System.Drawing.Size(60, 20)
        Me.txtDimensions.TabIndex = 42
        '
        'txtActualPower
        '
        Me.txtActualPower.Location = New System.Drawing.Point(126, 445)
        Me.txtActualPower.MenuManager = Me.BarManager1
        Me.txtActualPower.Name = "txtActualPower"
        Me.txtActualPower.Properties.ReadOnly = True
        Me.txtActualPower.Size = New System.Drawing.Size(60, 20)
        Me.txtActualPower.TabIndex = 41
        '
        'txtRequiredPower
        '
        Me.txtRequiredPower.Location = New System.Drawing.Point(126, 419)
        Me.txtRequiredPower.MenuManager = Me.BarManager1
        Me.txtRequiredPower.Name = "txtRequiredPower"
        Me.txtRequiredPower.Properties.ReadOnly = True
        Me.txtRequiredPower.Size = New System.Drawing.Size(60, 20)
        Me.txtRequiredPower.TabIndex = 40
        '
        'txtActualDuty
        '
        Me.txtActualDuty.Location = New System.Drawing.Point(126, 393)
        Me.txtActualDuty.MenuManager = Me.BarManager1
        Me.txtActualDuty.Name = "txtActualDuty"
        Me.txtActualDuty.Properties.ReadOnly = True
        Me.txtActualDuty.Size = New System.Drawing.Size(60, 20)
        Me.txtActualDuty.TabIndex = 39
        '
        'txtRequiredDuty
        '
        Me.txtRequiredDuty.Location = New System.Drawing.Point(126, 367)
        Me.txtRequiredDuty.MenuManager = Me.BarManager1
        Me.txtRequiredDuty.Name = "txtRequiredDuty"
        Me.txtRequiredDuty.Properties.ReadOnly = True
        Me.txtRequiredDuty.Size = New System.Drawing.Size(60, 20)
        Me.txtRequiredDuty.TabIndex = 38
        '
        'txtMotorStartingTorque
        '
        Me.txtMotorStartingTorque.Location = New System.Drawing.Point(126, 341)
        Me.txtMotorStartingTorque.MenuManager = Me.BarManager1
        Me.txtMotorStartingTorque.Name = "txtMotorStartingTorque"
        Me.txtMotorStartingTorque.Properties.ReadOnly = True
        Me.txtMotorStartingTorque.Size = New System.Drawing.Size(60, 20)
        Me.txtMotorStartingTorque.TabIndex = 37
        '
        'txtFanStartingTorque
        '
        Me.txtFanStartingTorque.Location = New System.Drawing.Point(126, 315)
        Me.txtFanStartingTorque.MenuManager = Me.BarManager1
        Me.txtFanStartingTorque.Name = "txtFanStartingTorque"
        Me.txtFanStartingTorque.Properties.ReadOnly = True
        Me.txtFanStartingTorque.Size = New System.Drawing.Size(60, 20)
        Me.txtFanStartingTorque.TabIndex = 36
        '
        'txtMotorBush
        '
        Me.txtMotorBush.Location = New System.Drawing.Point(126, 289)
        Me.txtMotorBush.MenuManager = Me.BarManager1
        Me.txtMotorBush.Name = "txtMotorBush"
        Me.txtMotorBush.Properties.ReadOnly = True
        Me.txtMotorBush.Size = New System.Drawing.Size(60, 20)
        Me.txtMotorBush.TabIndex = 35
        '
        'txtMotorShaft
        '
        Me.txtMotorShaft.Location = New System.Drawing.Point(126, 263)
        Me.txtMotorShaft.MenuManager = Me.BarManager1
        Me.txtMotorShaft.Name = "txtMotorShaft"
        Me.txtMotorShaft.Properties.ReadOnly = True
        Me.txtMotorShaft.Size = New System.Drawing.Size(60, 20)
        Me.txtMotorShaft.TabIndex = 34
        '
        'txtFanBush
        '
        Me.txtFanBush.Location = New System.Drawing.Point(126, 237)
        Me.txtFanBush.MenuManager = Me.BarManager1
        Me.txtFanBush.Name = "txtFanBush"
        Me.txtFanBush.Properties.ReadOnly = True
        Me.txtFanBush.Size = New System.Drawing.Size(60, 20)
        Me.txtFanBush.TabIndex = 33
        '
        'txtFanShaft
        '
        Me.txtFanShaft.Location = New System.Drawing.Point(126, 211)
        Me.txtFanShaft.MenuManager = Me.BarManager1
        Me.txtFanShaft.Name = "txtFanShaft"
        Me.txtFanShaft.Properties.ReadOnly = True
        Me.txtFanShaft.Size = New System.Drawing.Size(60, 20)
        Me.txtFanShaft.TabIndex = 32
        '
        'txtBeltSpeed
        '
        Me.txtBeltSpeed.Location = New System.Drawing.Point(126, 185)
        Me.txtBeltSpeed.MenuManager = Me.BarManager1
        Me.txtBeltSpeed.Name = "txtBeltSpeed"
        Me.txtBeltSpeed.Properties.ReadOnly = True
        Me.txtBeltSpeed.Size = New System.Drawing.Size(60, 20)
        Me.txtBeltSpeed.TabIndex = 31
        '
        'txtStaticBeltTension
        '
        Me.txtStaticBeltTension.Location = New System.Drawing.Point(126, 159)
        Me.txtStaticBeltTension.MenuManager = Me.BarManager1
        Me.txtStaticBeltTension.Name = "txtStaticBeltTension"
        Me.txtStaticBeltTension.Properties.ReadOnly = True
        Me.txtStaticBeltTension.Size = New System.Drawing.Size(60, 20)
        Me.txtStaticBeltTension.TabIndex = 30
        '
        'txtBeltDeflection
        '
        Me.txtBeltDeflection.Location = New System.Drawing.Point(126, 133)
        Me.txtBeltDeflection.MenuManager = Me.BarManager1
        Me.txtBeltDeflection.Name = "txtBeltDeflection"
        Me.txtBeltDeflection.Properties.ReadOnly = True
        Me.txtBeltDeflection.Size = New System.Drawing.Size(60, 20)
        Me.txtBeltDeflection.TabIndex = 29
        '
        'txtResultantSpeed
        '
        Me.txtResultantSpeed.Location = New System.Drawing.Point(126, 107)
        Me.txtResultantSpeed.MenuManager = Me.BarManager1
        Me.txtResultantSpeed.Name = "txtResultantSpeed"
        Me.txtResultantSpeed.Properties.ReadOnly = True
        Me.txtResultantSpeed.Size = New System.Drawing.Size(60, 20)
        Me.txtResultantSpeed.TabIndex = 28
        '
        'txtActualRatio
        '
        Me.txtActualRatio.Location = New System.Drawing.Point(126, 81)
        Me.txtActualRatio.MenuManager = Me.BarManager1
        Me.txtActualRatio.Name = "txtActualRatio"
        Me.txtActualRatio.Properties.ReadOnly = True
        Me.txtActualRatio.Size = New System.Drawing.Size(60, 20)
        Me.txtActualRatio.TabIndex = 27
        '
        'txtRequiredRatio
        '
        Me.txtRequiredRatio.Location = New System.Drawing.Point(126, 55)
        Me.txtRequiredRatio.MenuManager = Me.BarManager1
        Me.txtRequiredRatio.Name = "txtRequiredRatio"
        Me.txtRequiredRatio.Properties.ReadOnly = True
        Me.txtRequiredRatio.Size = New System.Drawing.Size(60, 20)
        Me.txtRequiredRatio.TabIndex = 26
        '
        'txtFanSpeed
        '
        Me.txtFanSpeed.Location = New System.Drawing.Point(126, 29)
        Me.txtFanSpeed.MenuManager = Me.BarManager1
        Me.txtFanSpeed.Name = "txtFanSpeed"
        Me.txtFanSpeed.Properties.ReadOnly = True
        Me.txtFanSpeed.Size = New System.Drawing.Size(60, 20)
        Me.txtFanSpeed.TabIndex = 25
        '
        'grpLoad
        '
        Me.grpLoad.Controls.Add(Me.chkExtraHeavy)
        Me.grpLoad.Controls.Add(Me.chkHeavy)
        Me.grpLoad.Controls.Add(Me.chkMedium)
        Me.grpLoad.Controls.Add(Me.chkLight)
        Me.grpLoad.Location = New System.Drawing.Point(213, 12)
        Me.grpLoad.Name = "grpLoad"
        Me.grpLoad.Size = New System.Drawing.Size(112, 133)
        Me.grpLoad.TabIndex = 7
        Me.grpLoad.Text = "Load"
        '
        'chkExtraHeavy
        '
        Me.chkExtraHeavy.Enabled = False
        Me.chkExtraHeavy.Location = New System.Drawing.Point(14, 102)
        Me.chkExtraHeavy.MenuManager = Me.BarManager1
        Me.chkExtraHeavy.Name = "chkExtraHeavy"
        Me.chkExtraHeavy.Properties.Caption = "Extra Heavy"
        Me.chkExtraHeavy.Properties.CheckStyle = CType(-1, DevExpress.XtraEditors.Controls.CheckStyles)
        Me.chkExtraHeavy.Properties.RadioGroupIndex = 1
        Me.chkExtraHeavy.Size = New System.Drawing.Size(93, 19)
        Me.chkExtraHeavy.TabIndex = 5
        Me.chkExtraHeavy.TabStop = False
        '
        'chkHeavy
        '
        Me.chkHeavy.Enabled = False
        Me.chkHeavy.Location = New System.Drawing.Point(14, 78)
        Me.chkHeavy.MenuManager = Me.BarManager1
        Me.chkHeavy.Name = "chkHeavy"
        Me.chkHeavy.Properties.Caption = "Heavy"
        Me.chkHeavy.Properties.CheckStyle = CType(-1, DevExpress.XtraEditors.Controls.CheckStyles)
        Me.chkHeavy.Properties.RadioGroupIndex = 1
        Me.chkHeavy.Size = New System.Drawing.Size(75, 19)
        Me.chkHeavy.TabIndex = 4
        Me.chkHeavy.TabStop = False
        '
        'chkMedium
        '
        Me.chkMedium.EditValue = True
        Me.chkMedium.Location = New System.Drawing.Point(14, 54)
        Me.chkMedium.MenuManager = Me.BarManager1
        Me.chkMedium.Name = "chkMedium"
        Me.chkMedium.Properties.Caption = "Medium"
        Me.chkMedium.Properties.CheckStyle = CType(-1, DevExpress.XtraEditors.Controls.CheckStyles)
        Me.chkMedium.Properties.RadioGroupIndex = 1
        Me.chkMedium.Size = New System.Drawing.Size(93, 19)
        Me.chkMedium.TabIndex = 3
        '
        'chkLight
        '
        Me.chkLight.Location = New System.Drawing.Point(14, 30)
        Me.chkLight.MenuManager = Me.BarManager1
        Me.chkLight.Name = "chkLight"
        Me.chkLight.Properties.Caption = "Light"
        Me.chkLight.Properties.CheckStyle = CType(-1, DevExpress.XtraEditors.Controls.CheckStyles)
        Me.chkLight.Properties.RadioGroupIndex = 1
        Me.chkLight.Size = New System.Drawing.Size(75, 19)
        Me.chkLight.TabIndex = 2
        Me.chkLight.TabStop = False
        '
        'PanelControl6
        '
        Me.PanelControl6.Controls.Add(Me.gcDrives)
        Me.PanelControl6.Location = New System.Drawing.Point(12, 247)
        Me.PanelControl6.Name = "PanelControl6"
        Me.PanelControl6.Size = New System.Drawing.Size(722, 384)
        Me.PanelControl6.TabIndex = 11
        '
        'gcDrives
        '
        Me.gcDrives.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcDrives.Location = New System.Drawing.Point(2, 2)
        Me.gcDrives.MainView = Me.gvDrives
        Me.gcDrives.MenuManager = Me.BarManager1
        Me.gcDrives.Name = "gcDrives"
        Me.gcDrives.Size = New System.Drawing.Size(718, 380)
        Me.gcDrives.TabIndex = 0
        Me.gcDrives.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvDrives})
        '
        'gvDrives
        '
        Me.gvDrives.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colStyle, Me.colDeviation, Me.colMPulley, Me.colFPulley, Me.colLength, Me.colBelts, Me.colCentres, Me.colMotor, Me.colSpeed, Me.colMotorKW, Me.colBLife10, Me.colBLife50})
        Me.gvDrives.GridControl = Me.gcDrives
        Me.gvDrives.Name = "gvDrives"
        Me.gvDrives.OptionsView.ShowGroupPanel = False
        Me.gvDrives.OptionsView.ShowIndicator = False
        Me.gvDrives.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.colDeviation, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'colStyle
        '
        Me.colStyle.Caption = "Style"
        Me.colStyle.FieldName = "PulleyType"
        Me.colStyle.MaxWidth = 50
        Me.colStyle.MinWidth = 50
        Me.colStyle.Name = "colStyle"
        Me.colStyle.OptionsColumn.AllowEdit = False
        Me.colStyle.OptionsColumn.AllowFocus = False
        Me.colStyle.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.colStyle.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colStyle.OptionsColumn.AllowShowHide = False
        Me.colStyle.Visible = True
        Me.colStyle.VisibleIndex = 0
        Me.colStyle.Width = 50
        '
        'colDeviation
        '
        Me.colDeviation.Caption = "Dev%"
        Me.colDeviation.DisplayFormat.FormatString = "{0:F0}"
        Me.colDeviation.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colDeviation.FieldName = "Deviation"
        Me.colDeviation.MaxWidth = 50
        Me.colDeviation.MinWidth = 50
        Me.colDeviation.Name = "colDeviation"
        Me.colDeviation.Visible = True
        Me.colDeviation.VisibleIndex = 1
        Me.colDeviation.Width = 50
        '
        'colMPulley
        '
        Me.colMPulley.Caption = "M.Pulley"
        Me.colMPulley.FieldName = "MotorPulleySize"
        Me.colMPulley.MaxWidth = 60
        Me.colMPulley.MinWidth = 60
        Me.colMPulley.Name = "colMPulley"
        Me.colMPulley.OptionsColumn.AllowEdit = False
        Me.colMPulley.OptionsColumn.AllowFocus = False
        Me.colMPulley.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.colMPulley.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colMPulley.OptionsColumn.AllowShowHide = False
        Me.colMPulley.UnboundType = DevExpress.Data.UnboundColumnType.[Integer]
        Me.colMPulley.Visible = True
        Me.colMPulley.VisibleIndex = 2
        Me.colMPulley.Width = 60
        '
        'colFPulley
        '
        Me.colFPulley.Caption = "F.Pulley"
        Me.colFPulley.FieldName = "FanPulleySize"
        Me.colFPulley.MaxWidth = 60
        Me.colFPulley.MinWidth = 60
        Me.colFPulley.Name = "colFPulley"
        Me.colFPulley.OptionsColumn.AllowEdit = False
        Me.colFPulley.OptionsColumn.AllowFocus = False
        Me.colFPulley.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.colFPulley.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colFPulley.OptionsColumn.AllowShowHide = False
        Me.colFPulley.UnboundType = DevExpress.Data.UnboundColumnType.[Integer]
        Me.colFPulley.Visible = True
    End Sub
End Class
