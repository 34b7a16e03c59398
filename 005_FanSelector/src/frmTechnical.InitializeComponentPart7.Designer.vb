Partial Public Class frmTechnical
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart7()
        '
        'colFPulley
        '
        colFPulley.VisibleIndex = 3
        colFPulley.Width = 60
        '
        'colLength
        '
        colLength.Caption = "Length"
        colLength.FieldName = "BeltLength"
        colLength.MaxWidth = 50
        colLength.MinWidth = 50
        colLength.Name = "colLength"
        colLength.OptionsColumn.AllowEdit = False
        colLength.OptionsColumn.AllowFocus = False
        colLength.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        colLength.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        colLength.OptionsColumn.AllowShowHide = False
        colLength.Visible = True
        colLength.VisibleIndex = 4
        colLength.Width = 50
        '
        'colBelts
        '
        colBelts.Caption = "Belts"
        colBelts.FieldName = "NumberBelts"
        colBelts.MaxWidth = 40
        colBelts.MinWidth = 40
        colBelts.Name = "colBelts"
        colBelts.OptionsColumn.AllowEdit = False
        colBelts.OptionsColumn.AllowFocus = False
        colBelts.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        colBelts.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        colBelts.OptionsColumn.AllowShowHide = False
        colBelts.UnboundType = DevExpress.Data.UnboundColumnType.[Integer]
        colBelts.Visible = True
        colBelts.VisibleIndex = 5
        colBelts.Width = 40
        '
        'colCentres
        '
        colCentres.Caption = "Centres"
        colCentres.FieldName = "ActualCentres"
        colCentres.MaxWidth = 55
        colCentres.MinWidth = 55
        colCentres.Name = "colCentres"
        colCentres.OptionsColumn.AllowEdit = False
        colCentres.OptionsColumn.AllowFocus = False
        colCentres.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        colCentres.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        colCentres.OptionsColumn.AllowShowHide = False
        colCentres.UnboundType = DevExpress.Data.UnboundColumnType.[Integer]
        colCentres.Visible = True
        colCentres.VisibleIndex = 6
        colCentres.Width = 55
        '
        'colMotor
        '
        colMotor.Caption = "Motor"
        colMotor.FieldName = "MotorFrame"
        colMotor.MaxWidth = 75
        colMotor.MinWidth = 75
        colMotor.Name = "colMotor"
        colMotor.OptionsColumn.AllowEdit = False
        colMotor.OptionsColumn.AllowFocus = False
        colMotor.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        colMotor.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        colMotor.OptionsColumn.AllowShowHide = False
        colMotor.Visible = True
        colMotor.VisibleIndex = 7
        '
        'colSpeed
        '
        colSpeed.Caption = "Speed"
        colSpeed.FieldName = "MotorSpeed"
        colSpeed.MaxWidth = 50
        colSpeed.MinWidth = 50
        colSpeed.Name = "colSpeed"
        colSpeed.OptionsColumn.AllowEdit = False
        colSpeed.OptionsColumn.AllowFocus = False
        colSpeed.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        colSpeed.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        colSpeed.OptionsColumn.AllowShowHide = False
        colSpeed.UnboundType = DevExpress.Data.UnboundColumnType.[Integer]
        colSpeed.Visible = True
        colSpeed.VisibleIndex = 8
        colSpeed.Width = 50
        '
        'colMotorKW
        '
        colMotorKW.Caption = "kW"
        colMotorKW.DisplayFormat.FormatString = "{0:F2}"
        colMotorKW.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        colMotorKW.FieldName = "MotorKW"
        colMotorKW.MaxWidth = 50
        colMotorKW.MinWidth = 50
        colMotorKW.Name = "colMotorKW"
        colMotorKW.OptionsColumn.AllowEdit = False
        colMotorKW.OptionsColumn.AllowFocus = False
        colMotorKW.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        colMotorKW.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        colMotorKW.OptionsColumn.AllowShowHide = False
        colMotorKW.UnboundType = DevExpress.Data.UnboundColumnType.[Decimal]
        colMotorKW.Visible = True
        colMotorKW.VisibleIndex = 9
        colMotorKW.Width = 50
        '
        'colBLife10
        '
        colBLife10.Caption = "Brg Life L10"
        colBLife10.DisplayFormat.FormatString = "{0:F0}"
        colBLife10.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        colBLife10.FieldName = "OperatingHoursL10"
        colBLife10.MaxWidth = 90
        colBLife10.MinWidth = 70
        colBLife10.Name = "colBLife10"
        colBLife10.OptionsColumn.AllowEdit = False
        colBLife10.OptionsColumn.AllowFocus = False
        colBLife10.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        colBLife10.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        colBLife10.OptionsColumn.AllowShowHide = False
        colBLife10.UnboundType = DevExpress.Data.UnboundColumnType.[Decimal]
        colBLife10.Visible = True
        colBLife10.VisibleIndex = 10
        colBLife10.Width = 90
        '
        'colBLife50
        '
        colBLife50.Caption = "Brg Life L50"
        colBLife50.DisplayFormat.FormatString = "{0:F0}"
        colBLife50.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        colBLife50.FieldName = "OperatingHoursL50"
        colBLife50.MaxWidth = 90
        colBLife50.MinWidth = 70
        colBLife50.Name = "colBLife50"
        colBLife50.OptionsColumn.AllowEdit = False
        colBLife50.OptionsColumn.AllowFocus = False
        colBLife50.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        colBLife50.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        colBLife50.OptionsColumn.AllowShowHide = False
        colBLife50.UnboundType = DevExpress.Data.UnboundColumnType.[Decimal]
        colBLife50.Visible = True
        colBLife50.VisibleIndex = 11
        '
        'grpMotorStartingTimes
        '
        grpMotorStartingTimes.Controls.Add(lblMotorStartTimeUnit)
        grpMotorStartingTimes.Controls.Add(chkUserMotorStarting)
        grpMotorStartingTimes.Controls.Add(chkStandardTimes)
        grpMotorStartingTimes.Controls.Add(txtUserMotorStarting)
        grpMotorStartingTimes.Location = New System.Drawing.Point(329, 12)
        grpMotorStartingTimes.Name = "grpMotorStartingTimes"
        grpMotorStartingTimes.Size = New System.Drawing.Size(205, 133)
        grpMotorStartingTimes.TabIndex = 8
        grpMotorStartingTimes.Text = "Motor Starting Times"
        '
        'lblMotorStartTimeUnit
        '
        lblMotorStartTimeUnit.Location = New System.Drawing.Point(178, 57)
        lblMotorStartTimeUnit.Name = "lblMotorStartTimeUnit"
        lblMotorStartTimeUnit.Size = New System.Drawing.Size(5, 13)
        lblMotorStartTimeUnit.TabIndex = 5
        lblMotorStartTimeUnit.Text = "s"
        '
        'chkUserMotorStarting
        '
        chkUserMotorStarting.Location = New System.Drawing.Point(14, 54)
        chkUserMotorStarting.MenuManager = BarManager1
        chkUserMotorStarting.Name = "chkUserMotorStarting"
        chkUserMotorStarting.Properties.Caption = "User Specify"
        chkUserMotorStarting.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Radio
        chkUserMotorStarting.Properties.RadioGroupIndex = 1
        chkUserMotorStarting.Size = New System.Drawing.Size(93, 19)
        chkUserMotorStarting.TabIndex = 3
        chkUserMotorStarting.TabStop = False
        '
        'chkStandardTimes
        '
        chkStandardTimes.EditValue = True
        chkStandardTimes.Location = New System.Drawing.Point(14, 30)
        chkStandardTimes.MenuManager = BarManager1
        chkStandardTimes.Name = "chkStandardTimes"
        chkStandardTimes.Properties.Caption = "Standard Times"
        chkStandardTimes.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Radio
        chkStandardTimes.Properties.RadioGroupIndex = 1
        chkStandardTimes.Size = New System.Drawing.Size(159, 19)
        chkStandardTimes.TabIndex = 2
        '
        'txtUserMotorStarting
        '
        txtUserMotorStarting.Location = New System.Drawing.Point(113, 54)
        txtUserMotorStarting.MenuManager = BarManager1
        txtUserMotorStarting.Name = "txtUserMotorStarting"
        txtUserMotorStarting.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        txtUserMotorStarting.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
        txtUserMotorStarting.Size = New System.Drawing.Size(59, 20)
        txtUserMotorStarting.TabIndex = 4
        '
        'grpDriveOptions
        '
        grpDriveOptions.Controls.Add(chk8Pole)
        grpDriveOptions.Controls.Add(chk6Pole)
        grpDriveOptions.Controls.Add(chk4Pole)
        grpDriveOptions.Controls.Add(chk2Pole)
        grpDriveOptions.Controls.Add(chkSPC)
        grpDriveOptions.Controls.Add(chkSPB)
        grpDriveOptions.Controls.Add(chkSPA)
        grpDriveOptions.Controls.Add(chkSPZ)
        grpDriveOptions.Location = New System.Drawing.Point(538, 12)
        grpDriveOptions.Name = "grpDriveOptions"
        grpDriveOptions.Size = New System.Drawing.Size(196, 231)
        grpDriveOptions.TabIndex = 9
        grpDriveOptions.Text = "Drive Options"
        '
        'chk8Pole
        '
        chk8Pole.Location = New System.Drawing.Point(100, 105)
        chk8Pole.MenuManager = BarManager1
        chk8Pole.Name = "chk8Pole"
        chk8Pole.Properties.Caption = "8 pole"
        chk8Pole.Size = New System.Drawing.Size(61, 19)
        chk8Pole.TabIndex = 15
        '
        'chk6Pole
        '
        chk6Pole.Location = New System.Drawing.Point(100, 81)
        chk6Pole.MenuManager = BarManager1
        chk6Pole.Name = "chk6Pole"
        chk6Pole.Properties.Caption = "6 pole"
        chk6Pole.Size = New System.Drawing.Size(61, 19)
        chk6Pole.TabIndex = 14
        '
        'chk4Pole
        '
        chk4Pole.Location = New System.Drawing.Point(100, 57)
        chk4Pole.MenuManager = BarManager1
        chk4Pole.Name = "chk4Pole"
        chk4Pole.Properties.Caption = "4 pole"
        chk4Pole.Size = New System.Drawing.Size(61, 19)
        chk4Pole.TabIndex = 13
        '
        'chk2Pole
        '
        chk2Pole.Location = New System.Drawing.Point(100, 33)
        chk2Pole.MenuManager = BarManager1
        chk2Pole.Name = "chk2Pole"
        chk2Pole.Properties.Caption = "2 pole"
        chk2Pole.Size = New System.Drawing.Size(61, 19)
        chk2Pole.TabIndex = 12
        '
        'chkSPC
        '
        chkSPC.Location = New System.Drawing.Point(15, 105)
        chkSPC.MenuManager = BarManager1
        chkSPC.Name = "chkSPC"
        chkSPC.Properties.Caption = "SPC"
        chkSPC.Size = New System.Drawing.Size(67, 19)
        chkSPC.TabIndex = 11
        '
        'chkSPB
        '
        chkSPB.Location = New System.Drawing.Point(15, 81)
        chkSPB.MenuManager = BarManager1
        chkSPB.Name = "chkSPB"
        chkSPB.Properties.Caption = "SPB"
        chkSPB.Size = New System.Drawing.Size(67, 19)
        chkSPB.TabIndex = 10
        '
        'chkSPA
        '
        chkSPA.Location = New System.Drawing.Point(15, 57)
        chkSPA.MenuManager = BarManager1
        chkSPA.Name = "chkSPA"
        chkSPA.Properties.Caption = "SPA"
        chkSPA.Size = New System.Drawing.Size(67, 19)
        chkSPA.TabIndex = 9
        '
        'chkSPZ
        '
        chkSPZ.Location = New System.Drawing.Point(15, 33)
        chkSPZ.MenuManager = BarManager1
        chkSPZ.Name = "chkSPZ"
        chkSPZ.Properties.Caption = "SPZ"
        chkSPZ.Size = New System.Drawing.Size(67, 19)
        chkSPZ.TabIndex = 8
        '
        'grpBearingLife
        '
        grpBearingLife.Controls.Add(lblHours)
        grpBearingLife.Controls.Add(calRecommendedLife)
        grpBearingLife.Controls.Add(lblRecommendedLife10)
        grpBearingLife.Controls.Add(lblRecommendedLife50)
        grpBearingLife.Controls.Add(lblHours2)
        grpBearingLife.Controls.Add(txtRecommendedLife)
        grpBearingLife.Location = New System.Drawing.Point(213, 149)
        grpBearingLife.Name = "grpBearingLife"
        grpBearingLife.Size = New System.Drawing.Size(321, 94)
        grpBearingLife.TabIndex = 9
        grpBearingLife.Text = "Bearling Life"
        '
        'lblHours
        '
        lblHours.Location = New System.Drawing.Point(261, 60)
        lblHours.Name = "lblHours"
        lblHours.Size = New System.Drawing.Size(28, 13)
        lblHours.TabIndex = 9
        lblHours.Text = "Hours"
        '
        'calRecommendedLife
        '
        calRecommendedLife.Location = New System.Drawing.Point(148, 31)
        calRecommendedLife.MenuManager = BarManager1
        calRecommendedLife.Name = "calRecommendedLife"
        calRecommendedLife.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        calRecommendedLife.Size = New System.Drawing.Size(100, 20)
        calRecommendedLife.TabIndex = 8
        '
        'lblRecommendedLife10
        '
        lblRecommendedLife10.Location = New System.Drawing.Point(16, 34)
        lblRecommendedLife10.Name = "lblRecommendedLife10"
        lblRecommendedLife10.Size = New System.Drawing.Size(115, 13)
        lblRecommendedLife10.TabIndex = 7
        lblRecommendedLife10.Text = "Recommended life (L10)"
        '
        'lblRecommendedLife50
        '
        lblRecommendedLife50.Location = New System.Drawing.Point(16, 60)
        lblRecommendedLife50.Name = "lblRecommendedLife50"
        lblRecommendedLife50.Size = New System.Drawing.Size(115, 13)
        lblRecommendedLife50.TabIndex = 6
        lblRecommendedLife50.Text = "Recommended life (L50)"
        '
        'lblHours2
        '
        lblHours2.Location = New System.Drawing.Point(261, 91)
        lblHours2.Name = "lblHours2"
        lblHours2.Size = New System.Drawing.Size(28, 13)
        lblHours2.TabIndex = 5
        lblHours2.Text = "Hours"
        '
        'txtRecommendedLife
        '
        txtRecommendedLife.Location = New System.Drawing.Point(148, 57)
        txtRecommendedLife.MenuManager = BarManager1
        txtRecommendedLife.Name = "txtRecommendedLife"
        txtRecommendedLife.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        txtRecommendedLife.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
        txtRecommendedLife.Size = New System.Drawing.Size(100, 20)
        txtRecommendedLife.TabIndex = 4
        '
        'grpDistance
        '
        grpDistance.Controls.Add(lblDriveDistanceUnit)
        grpDistance.Controls.Add(cboDistance)
        grpDistance.Controls.Add(chkUserSpecify)
        grpDistance.Controls.Add(chkDistance)
        grpDistance.Controls.Add(txtUserDistance)
        grpDistance.Location = New System.Drawing.Point(12, 149)
        grpDistance.Name = "grpDistance"
        grpDistance.Size = New System.Drawing.Size(197, 94)
        grpDistance.TabIndex = 10
        grpDistance.Text = "Distance"
        '
        'lblDriveDistanceUnit
        '
        lblDriveDistanceUnit.Location = New System.Drawing.Point(175, 63)
        lblDriveDistanceUnit.Name = "lblDriveDistanceUnit"
        lblDriveDistanceUnit.Size = New System.Drawing.Size(16, 13)
        lblDriveDistanceUnit.TabIndex = 8
        lblDriveDistanceUnit.Text = "mm"
        '
        'cboDistance
        '
        cboDistance.EditValue = "Standard"
        cboDistance.Enabled = False
        cboDistance.Location = New System.Drawing.Point(35, 31)
        cboDistance.MenuManager = BarManager1
        cboDistance.Name = "cboDistance"
        cboDistance.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        cboDistance.Properties.Items.AddRange(New Object() {"Standard"})
        cboDistance.Size = New System.Drawing.Size(134, 20)
        cboDistance.TabIndex = 6
        '
        'chkUserSpecify
        '
        chkUserSpecify.Location = New System.Drawing.Point(12, 60)
        chkUserSpecify.MenuManager = BarManager1
        chkUserSpecify.Name = "chkUserSpecify"
        chkUserSpecify.Properties.Caption = "User Specify"
        chkUserSpecify.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Radio
        chkUserSpecify.Properties.RadioGroupIndex = 1
        chkUserSpecify.Size = New System.Drawing.Size(83, 19)
        chkUserSpecify.TabIndex = 5
        chkUserSpecify.TabStop = False
        '
        'chkDistance
        '
        chkDistance.EditValue = True
        chkDistance.Location = New System.Drawing.Point(12, 32)
        chkDistance.MenuManager = BarManager1
        chkDistance.Name = "chkDistance"
        chkDistance.Properties.Caption = ""
        chkDistance.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Radio
        chkDistance.Properties.RadioGroupIndex = 1
        chkDistance.Size = New System.Drawing.Size(21, 19)
        chkDistance.TabIndex = 4
        '
        'txtUserDistance
        '
        txtUserDistance.Location = New System.Drawing.Point(113, 60)
        txtUserDistance.MenuManager = BarManager1
        txtUserDistance.Name = "txtUserDistance"
        txtUserDistance.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        txtUserDistance.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
        txtUserDistance.Size = New System.Drawing.Size(56, 20)
        txtUserDistance.TabIndex = 7
        '
        'LayoutControlGroup6
        '
        LayoutControlGroup6.CustomizationFormText = "LayoutControlGroup6"
        LayoutControlGroup6.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        LayoutControlGroup6.GroupBordersVisible = False
        LayoutControlGroup6.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {LayoutControlItem22, LayoutControlItem23, LayoutControlItem24, LayoutControlItem25, LayoutControlItem26, LayoutControlItem27, LayoutControlItem28, LayoutControlItem29})
        LayoutControlGroup6.Location = New System.Drawing.Point(0, 0)
        LayoutControlGroup6.Name = "LayoutControlGroup6"
        LayoutControlGroup6.OptionsItemText.TextToControlDistance = 2
        LayoutControlGroup6.Size = New System.Drawing.Size(978, 643)
        LayoutControlGroup6.Text = "LayoutControlGroup6"
        LayoutControlGroup6.TextVisible = False
        '
        'LayoutControlItem22
        '
        LayoutControlItem22.Control = grpCentres
        LayoutControlItem22.CustomizationFormText = "LayoutControlItem22"
        LayoutControlItem22.Location = New System.Drawing.Point(0, 0)
        LayoutControlItem22.MaxSize = New System.Drawing.Size(201, 137)
        LayoutControlItem22.MinSize = New System.Drawing.Size(201, 137)
        LayoutControlItem22.Name = "LayoutControlItem22"
        LayoutControlItem22.Size = New System.Drawing.Size(201, 137)
        LayoutControlItem22.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        LayoutControlItem22.Text = "LayoutControlItem22"
        LayoutControlItem22.TextSize = New System.Drawing.Size(0, 0)
        LayoutControlItem22.TextToControlDistance = 0
        LayoutControlItem22.TextVisible = False
        '
        'LayoutControlItem23
        '
        LayoutControlItem23.Control = grpLoad
        LayoutControlItem23.CustomizationFormText = "LayoutControlItem23"
        LayoutControlItem23.Location = New System.Drawing.Point(201, 0)
        LayoutControlItem23.MaxSize = New System.Drawing.Size(116, 137)
        LayoutControlItem23.MinSize = New System.Drawing.Size(116, 137)
        LayoutControlItem23.Name = "LayoutControlItem23"
        LayoutControlItem23.Size = New System.Drawing.Size(116, 137)
        LayoutControlItem23.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        LayoutControlItem23.Text = "LayoutControlItem23"
        LayoutControlItem23.TextSize = New System.Drawing.Size(0, 0)
        LayoutControlItem23.TextToControlDistance = 0
        LayoutControlItem23.TextVisible = False
        '
        'LayoutControlItem24
        '
        LayoutControlItem24.Control = grpMotorStartingTimes
        LayoutControlItem24.CustomizationFormText = "LayoutControlItem24"
        LayoutControlItem24.Location = New System.Drawing.Point(317, 0)
        LayoutControlItem24.MaxSize = New System.Drawing.Size(209, 137)
        LayoutControlItem24.MinSize = New System.Drawing.Size(209, 137)
        LayoutControlItem24.Name = "LayoutControlItem24"
        LayoutControlItem24.Size = New System.Drawing.Size(209, 137)
        LayoutControlItem24.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        LayoutControlItem24.Text = "LayoutControlItem24"
        LayoutControlItem24.TextSize = New System.Drawing.Size(0, 0)
        LayoutControlItem24.TextToControlDistance = 0
        LayoutControlItem24.TextVisible = False
        '
        'LayoutControlItem25
        '
        LayoutControlItem25.Control = grpDistance
        LayoutControlItem25.CustomizationFormText = "LayoutControlItem25"
        LayoutControlItem25.Location = New System.Drawing.Point(0, 137)
        LayoutControlItem25.MaxSize = New System.Drawing.Size(201, 98)
        LayoutControlItem25.MinSize = New System.Drawing.Size(201, 98)
        LayoutControlItem25.Name = "LayoutControlItem25"
        LayoutControlItem25.Size = New System.Drawing.Size(201, 98)
        LayoutControlItem25.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        LayoutControlItem25.Text = "LayoutControlItem25"
        LayoutControlItem25.TextSize = New System.Drawing.Size(0, 0)
        LayoutControlItem25.TextToControlDistance = 0
        LayoutControlItem25.TextVisible = False
        '
        'LayoutControlItem26
        '
        LayoutControlItem26.Control = grpBearingLife
        LayoutControlItem26.CustomizationFormText = "LayoutControlItem26"
        LayoutControlItem26.Location = New System.Drawing.Point(201, 137)
        LayoutControlItem26.MaxSize = New System.Drawing.Size(325, 98)
        LayoutControlItem26.MinSize = New System.Drawing.Size(325, 98)
        LayoutControlItem26.Name = "LayoutControlItem26"
        LayoutControlItem26.Size = New System.Drawing.Size(325, 98)
        LayoutControlItem26.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        LayoutControlItem26.Text = "LayoutControlItem26"
        LayoutControlItem26.TextSize = New System.Drawing.Size(0, 0)
        LayoutControlItem26.TextToControlDistance = 0
        LayoutControlItem26.TextVisible = False
        '
        'LayoutControlItem27
        '
        LayoutControlItem27.Control = grpDriveOptions
        LayoutControlItem27.CustomizationFormText = "LayoutControlItem27"
        LayoutControlItem27.Location = New System.Drawing.Point(526, 0)
        LayoutControlItem27.MaxSize = New System.Drawing.Size(200, 235)
        LayoutControlItem27.MinSize = New System.Drawing.Size(170, 235)
        LayoutControlItem27.Name = "LayoutControlItem27"
        LayoutControlItem27.Size = New System.Drawing.Size(200, 235)
        LayoutControlItem27.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        LayoutControlItem27.Text = "LayoutControlItem27"
        LayoutControlItem27.TextSize = New System.Drawing.Size(0, 0)
        LayoutControlItem27.TextToControlDistance = 0
        LayoutControlItem27.TextVisible = False
        '
        'LayoutControlItem28
        '
        LayoutControlItem28.Control = PanelControl6
        LayoutControlItem28.CustomizationFormText = "LayoutControlItem28"
        LayoutControlItem28.Location = New System.Drawing.Point(0, 235)
        LayoutControlItem28.Name = "LayoutControlItem28"
        LayoutControlItem28.Size = New System.Drawing.Size(726, 388)
        LayoutControlItem28.Text = "LayoutControlItem28"
        LayoutControlItem28.TextSize = New System.Drawing.Size(0, 0)
        LayoutControlItem28.TextToControlDistance = 0
        LayoutControlItem28.TextVisible = False
        '
        'LayoutControlItem29
        '
        LayoutControlItem29.Control = grpOutletDetails
        LayoutControlItem29.CustomizationFormText = "LayoutControlItem29"
        LayoutControlItem29.Location = New System.Drawing.Point(726, 0)
        LayoutControlItem29.MaxSize = New System.Drawing.Size(230, 508)
        LayoutControlItem29.MinSize = New System.Drawing.Size(230, 508)
        LayoutControlItem29.Name = "LayoutControlItem29"
        LayoutControlItem29.Size = New System.Drawing.Size(232, 623)
        LayoutControlItem29.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        LayoutControlItem29.Text = "LayoutControlItem29"
        LayoutControlItem29.TextSize = New System.Drawing.Size(0, 0)
        LayoutControlItem29.TextToControlDistance = 0
        LayoutControlItem29.TextVisible = False
        '
        'tpSpecification
        '
        tpSpecification.Controls.Add(webSpecification)
        tpSpecification.Name = "tpSpecification"
        tpSpecification.Size = New System.Drawing.Size(978, 643)
        tpSpecification.Text = "Specification"
        '
        'webSpecification
        '
        webSpecification.Dock = System.Windows.Forms.DockStyle.Fill
        webSpecification.Location = New System.Drawing.Point(0, 0)
        webSpecification.MinimumSize = New System.Drawing.Size(20, 20)
        webSpecification.Name = "webSpecification"
        webSpecification.Size = New System.Drawing.Size(978, 643)
        webSpecification.TabIndex = 0
        '
        'tpDrawing
        '
        tpDrawing.Controls.Add(lblDrawingDebug)
        tpDrawing.Controls.Add(imgDrawing)
        tpDrawing.Controls.Add(lstDimensions)
        tpDrawing.Name = "tpDrawing"
        tpDrawing.Size = New System.Drawing.Size(978, 643)
        tpDrawing.Text = "Drawing"
        '
        'imgDrawing
        '
        imgDrawing.Dock = System.Windows.Forms.DockStyle.Fill
        imgDrawing.Location = New System.Drawing.Point(0, 0)
        imgDrawing.Name = "imgDrawing"
        imgDrawing.Size = New System.Drawing.Size(978, 572)
        imgDrawing.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        imgDrawing.TabIndex = 0
        imgDrawing.TabStop = False
        '
        'lstDimensions
        '
        lstDimensions.Dock = System.Windows.Forms.DockStyle.Bottom
        lstDimensions.Location = New System.Drawing.Point(0, 572)
        lstDimensions.Name = "lstDimensions"
        lstDimensions.Size = New System.Drawing.Size(978, 71)
        lstDimensions.TabIndex = 1
        lstDimensions.UseCompatibleStateImageBehavior = False
        lstDimensions.View = System.Windows.Forms.View.Details
        '
        'lblDrawingDebug
        '
        lblDrawingDebug.AutoSize = True
        lblDrawingDebug.Location = New System.Drawing.Point(22, 18)
        lblDrawingDebug.Name = "lblDrawingDebug"
        lblDrawingDebug.Size = New System.Drawing.Size(49, 13)
        lblDrawingDebug.TabIndex = 2
        lblDrawingDebug.Text = "Filename"
        lblDrawingDebug.Visible = False
        '
        'frmTechnical
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1004, 680)
        Me.Controls.Add(Me.tcTechScreen)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Name = "frmTechnical"
        Me.Text = "frmTechnical"
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.popCopyToClipboard, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tcTechScreen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tcTechScreen.ResumeLayout(False)
        Me.tpTechInfo.ResumeLayout(False)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.grpTechInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpTechInfo.ResumeLayout(False)
        Me.XtraScrollableControl1.ResumeLayout(False)
        Me.XtraScrollableControl1.PerformLayout()
        Me.tblTechInfo.ResumeLayout(False)
        Me.tblTechInfo.PerformLayout()
        Me.pnlErP.ResumeLayout(False)
        CType(Me.grpPerformanceChart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpPerformanceChart.ResumeLayout(False)
        CType(Me.cmbChartScale.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbChartType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpSoundInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpSoundInfo.ResumeLayout(False)
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.laySoundInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpSound.ResumeLayout(False)
        CType(Me.LayoutControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl4.ResumeLayout(False)
        CType(Me.grpDuctwork, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDuctwork.ResumeLayout(False)
        Me.grpDuctwork.PerformLayout()
        CType(Me.ddlSubDuctType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddlDuctType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDuctLength.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDuctHeight.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDuctWidth.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpAttenuatorResults, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpAttenuatorResults.ResumeLayout(False)
        CType(Me.tlAttenuators, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        CType(Me.txtOutletHeight.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOutletWidth.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpReverberation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpReverberation.ResumeLayout(False)
        Me.grpReverberation.PerformLayout()
        CType(Me.txtReverberationTime.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSoundReachingRoom.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRoomSizeLength.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRoomSizeHeight.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRoomSizeWidth.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpDuctWorkSystem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDuctWorkSystem.ResumeLayout(False)
        CType(Me.tlDuctworkSystem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpSoundRequirements, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpSoundRequirements.ResumeLayout(False)
        Me.grpSoundRequirements.PerformLayout()
        CType(Me.txtPressure.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtVolume.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAttenuatorHeight.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAttenuatorWidthOrDiameter.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.radCircular.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.radRectangular.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtReq8000.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtReq4000.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtReq2000.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtReq1000.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtReq500.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtReq250.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtReq125.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtReq63.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNC4000.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddlNoiseRatingCriterion.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNC125.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSWL8000.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNC8000.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSWL4000.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNC2000.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSWL2000.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNC1000.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSWL1000.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNC500.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNC63.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSWL500.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSWL250.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSWL125.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSWL63.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNC250.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpDirectivity, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDirectivity.ResumeLayout(False)
        Me.grpDirectivity.PerformLayout()
        CType(Me.ddlOutletType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDistanceToListener.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSoundReachingOutlet.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpIsolator.ResumeLayout(False)
        CType(Me.LayoutControl5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl5.ResumeLayout(False)
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        CType(Me.gcPoints, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvPoints, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl7.ResumeLayout(False)
        CType(Me.imgIsolator, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl3.ResumeLayout(False)
        CType(Me.gcIsolator, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvIsolator, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpOpFreeHtRatedDef, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpOpFreeHtRatedDef.ResumeLayout(False)
        CType(Me.chk155.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chk145.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chk120.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chk95.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl5.ResumeLayout(False)
        Me.PanelControl5.PerformLayout()
        CType(Me.txtTotalWeight.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtWeightOthers.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtWeightMotorPulley.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtWeightFanPulley.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtWeightFanBase.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtWeightMotor.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtWeightBareFan.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtIsolatorMotorFrame.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtIsolatorMotorSpeed.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtIsolatorFanSpeed.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMinDeflection.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDisturbingFreq.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDaa.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBaseLength.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkUseIsolatedPositions.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkMakeUserChanges.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl4.ResumeLayout(False)
        Me.PanelControl4.PerformLayout()
        CType(Me.txtRequiredEfficiency.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpInclude, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpInclude.ResumeLayout(False)
        CType(Me.chkInletVaneControl.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkInletProtectionNet.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkOutletFlexibleDuct.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkInletFlexibleDuct.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkMotorCover.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkOutletFlange.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkInletFlange.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkBeltGuard.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitterItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpDrives.ResumeLayout(False)
        CType(Me.LayoutControl6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl6.ResumeLayout(False)
        CType(Me.grpCentres, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpCentres.ResumeLayout(False)
        Me.grpCentres.PerformLayout()
        CType(Me.PictureEdit2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpOutletDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpOutletDetails.ResumeLayout(False)
        Me.grpOutletDetails.PerformLayout()
        CType(Me.txtDimensions.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtActualPower.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRequiredPower.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtActualDuty.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRequiredDuty.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMotorStartingTorque.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFanStartingTorque.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMotorBush.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMotorShaft.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFanBush.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFanShaft.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBeltSpeed.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtStaticBeltTension.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBeltDeflection.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtResultantSpeed.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtActualRatio.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRequiredRatio.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFanSpeed.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpLoad, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpLoad.ResumeLayout(False)
        CType(Me.chkExtraHeavy.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkHeavy.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkMedium.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkLight.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl6.ResumeLayout(False)
        CType(Me.gcDrives, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvDrives, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpMotorStartingTimes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpMotorStartingTimes.ResumeLayout(False)
        Me.grpMotorStartingTimes.PerformLayout()
        CType(Me.chkUserMotorStarting.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkStandardTimes.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUserMotorStarting.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpDriveOptions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDriveOptions.ResumeLayout(False)
        CType(Me.chk8Pole.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chk6Pole.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chk4Pole.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chk2Pole.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkSPC.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkSPB.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkSPA.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkSPZ.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpBearingLife, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpBearingLife.ResumeLayout(False)
        Me.grpBearingLife.PerformLayout()
        CType(Me.calRecommendedLife.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRecommendedLife.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpDistance, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDistance.ResumeLayout(False)
        Me.grpDistance.PerformLayout()
        CType(Me.cboDistance.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkUserSpecify.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkDistance.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUserDistance.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem29, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpSpecification.ResumeLayout(False)
        Me.tpDrawing.ResumeLayout(False)
        Me.tpDrawing.PerformLayout()
        CType(Me.imgDrawing, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
