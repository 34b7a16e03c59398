Partial Public Class frmTechnical
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()

        '
        'btnCopyToClipboard
        '
        Me.btnCopyToClipboard.Glyph = Global.FanSelector.My.Resources.Resources.clipboard
        Me.btnCopyToClipboard.Id = 9
        Me.btnCopyToClipboard.Name = "btnCopyToClipboard"
        '
        'popCopyToClipboard
        '
        Me.popCopyToClipboard.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.btnCopyTechnical), New DevExpress.XtraBars.LinkPersistInfo(Me.btnCopyChart), New DevExpress.XtraBars.LinkPersistInfo(Me.btnCopyDrawing), New DevExpress.XtraBars.LinkPersistInfo(Me.btnCopyDimensions), New DevExpress.XtraBars.LinkPersistInfo(Me.btnCopyPerformancePoints), New DevExpress.XtraBars.LinkPersistInfo(Me.btnCopySpectrum)})
        Me.popCopyToClipboard.Manager = Me.BarManager1
        Me.popCopyToClipboard.Name = "popCopyToClipboard"
        '
        'btnCopyTechnical
        '
        Me.btnCopyTechnical.Caption = "Technical Information"
        Me.btnCopyTechnical.Id = 10
        Me.btnCopyTechnical.Name = "btnCopyTechnical"
        '
        'btnCopyChart
        '
        Me.btnCopyChart.Caption = "Chart (Image)"
        Me.btnCopyChart.Id = 11
        Me.btnCopyChart.Name = "btnCopyChart"
        '
        'btnCopyDrawing
        '
        Me.btnCopyDrawing.Caption = "Drawing (Image)"
        Me.btnCopyDrawing.Id = 12
        Me.btnCopyDrawing.Name = "btnCopyDrawing"
        '
        'btnCopyDimensions
        '
        Me.btnCopyDimensions.Caption = "Dimensions"
        Me.btnCopyDimensions.Id = 14
        Me.btnCopyDimensions.Name = "btnCopyDimensions"
        '
        'btnCopyPerformancePoints
        '
        Me.btnCopyPerformancePoints.Caption = "Performance Points"
        Me.btnCopyPerformancePoints.Id = 13
        Me.btnCopyPerformancePoints.Name = "btnCopyPerformancePoints"
        '
        'btnCopySpectrum
        '
        Me.btnCopySpectrum.Caption = "Sound Spectrum"
        Me.btnCopySpectrum.Id = 15
        Me.btnCopySpectrum.Name = "btnCopySpectrum"
        '
        'btnErPCalculation
        '
        Me.btnErPCalculation.Caption = "ErP Calculation"
        Me.btnErPCalculation.Id = 16
        Me.btnErPCalculation.Name = "btnErPCalculation"
        '
        'btnTechnical
        '
        Me.btnTechnical.Caption = "Technical"
        Me.btnTechnical.Glyph = Global.FanSelector.My.Resources.Resources.chart_curve
        Me.btnTechnical.Id = 3
        Me.btnTechnical.Name = "btnTechnical"
        '
        'btnDrawing
        '
        Me.btnDrawing.Caption = "Drawing"
        Me.btnDrawing.Glyph = Global.FanSelector.My.Resources.Resources.pencil
        Me.btnDrawing.Id = 8
        Me.btnDrawing.Name = "btnDrawing"
        '
        'btnSpecification
        '
        Me.btnSpecification.Caption = "Specification"
        Me.btnSpecification.Glyph = Global.FanSelector.My.Resources.Resources.application_view_list
        Me.btnSpecification.Id = 7
        Me.btnSpecification.Name = "btnSpecification"
        '
        'btnDrives
        '
        Me.btnDrives.Caption = "Drives"
        Me.btnDrives.Glyph = Global.FanSelector.My.Resources.Resources.link_go
        Me.btnDrives.Id = 6
        Me.btnDrives.Name = "btnDrives"
        Me.btnDrives.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'btnIsolator
        '
        Me.btnIsolator.Caption = "Isolator"
        Me.btnIsolator.Glyph = Global.FanSelector.My.Resources.Resources.box
        Me.btnIsolator.Id = 5
        Me.btnIsolator.Name = "btnIsolator"
        Me.btnIsolator.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'btnSound
        '
        Me.btnSound.Caption = "Sound"
        Me.btnSound.Glyph = Global.FanSelector.My.Resources.Resources.sound
        Me.btnSound.Id = 4
        Me.btnSound.Name = "btnSound"
        Me.btnSound.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Size = New System.Drawing.Size(1004, 31)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 680)
        Me.barDockControlBottom.Size = New System.Drawing.Size(1004, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 31)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 649)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1004, 31)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 649)
        '
        'tcTechScreen
        '
        Me.tcTechScreen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tcTechScreen.HeaderLocation = DevExpress.XtraTab.TabHeaderLocation.Left
        Me.tcTechScreen.Location = New System.Drawing.Point(0, 31)
        Me.tcTechScreen.Name = "tcTechScreen"
        Me.tcTechScreen.SelectedTabPage = Me.tpTechInfo
        Me.tcTechScreen.ShowHeaderFocus = DevExpress.Utils.DefaultBoolean.[False]
        Me.tcTechScreen.Size = New System.Drawing.Size(1004, 649)
        Me.tcTechScreen.TabIndex = 4
        Me.tcTechScreen.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tpTechInfo, Me.tpSound, Me.tpIsolator, Me.tpDrives, Me.tpSpecification, Me.tpDrawing})
        '
        'tpTechInfo
        '
        Me.tpTechInfo.Controls.Add(Me.LayoutControl1)
        Me.tpTechInfo.Name = "tpTechInfo"
        Me.tpTechInfo.Size = New System.Drawing.Size(978, 643)
        Me.tpTechInfo.Text = "Technical Information"
        '
        'LayoutControl1
        '
        Me.LayoutControl1.AllowCustomizationMenu = False
        Me.LayoutControl1.Controls.Add(Me.grpTechInfo)
        Me.LayoutControl1.Controls.Add(Me.grpPerformanceChart)
        Me.LayoutControl1.Controls.Add(Me.grpSoundInfo)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Nullable(Of System.Drawing.Rectangle)(New System.Drawing.Rectangle(1290, 436, 250, 350))
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(978, 643)
        Me.LayoutControl1.TabIndex = 6
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'grpTechInfo
        '
        Me.grpTechInfo.Controls.Add(Me.XtraScrollableControl1)
        Me.grpTechInfo.Location = New System.Drawing.Point(4, 4)
        Me.grpTechInfo.Name = "grpTechInfo"
        Me.grpTechInfo.Size = New System.Drawing.Size(371, 535)
        Me.grpTechInfo.TabIndex = 4
        Me.grpTechInfo.Text = "Technical Information"
        '
        'XtraScrollableControl1
        '
        Me.XtraScrollableControl1.Controls.Add(Me.tblTechInfo)
        Me.XtraScrollableControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraScrollableControl1.Location = New System.Drawing.Point(2, 22)
        Me.XtraScrollableControl1.Name = "XtraScrollableControl1"
        Me.XtraScrollableControl1.Size = New System.Drawing.Size(367, 511)
        Me.XtraScrollableControl1.TabIndex = 1
        '
        'tblTechInfo
        '
        Me.tblTechInfo.AutoSize = True
        Me.tblTechInfo.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.tblTechInfo.ColumnCount = 2
        Me.tblTechInfo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 47.94521!))
        Me.tblTechInfo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 52.05479!))
        Me.tblTechInfo.Controls.Add(Me.lblErPCompliance, 0, 18)
        Me.tblTechInfo.Controls.Add(Me.lblFanMotorEfficiency, 0, 24)
        Me.tblTechInfo.Controls.Add(Me.lblFanMotorEfficiencyValue, 1, 24)
        Me.tblTechInfo.Controls.Add(Me.lblFanSelection, 0, 0)
        Me.tblTechInfo.Controls.Add(Me.lblFanType, 0, 1)
        Me.tblTechInfo.Controls.Add(Me.lblFanTypeValue, 1, 1)
        Me.tblTechInfo.Controls.Add(Me.lblUnit, 0, 2)
        Me.tblTechInfo.Controls.Add(Me.lblUnitValue, 1, 2)
        Me.tblTechInfo.Controls.Add(Me.lblOperatingConditions, 0, 3)
        Me.tblTechInfo.Controls.Add(Me.lblOperatingConditionsValue, 1, 3)
        Me.tblTechInfo.Controls.Add(Me.lblAirVolume, 0, 6)
        Me.tblTechInfo.Controls.Add(Me.lblAirVolumeValue, 1, 6)
        Me.tblTechInfo.Controls.Add(Me.lblStaticPressure, 0, 7)
        Me.tblTechInfo.Controls.Add(Me.lblVelocityPressure, 0, 8)
        Me.tblTechInfo.Controls.Add(Me.lblTotalPressure, 0, 9)
        Me.tblTechInfo.Controls.Add(Me.lblFanTotalEfficiency, 0, 12)
        Me.tblTechInfo.Controls.Add(Me.lblFanStaticEfficiency, 0, 13)
        Me.tblTechInfo.Controls.Add(Me.lblFanSpeed, 0, 14)
        Me.tblTechInfo.Controls.Add(Me.lblAirTemperature, 0, 15)
        Me.tblTechInfo.Controls.Add(Me.lblAltitude, 0, 16)
        Me.tblTechInfo.Controls.Add(Me.lblFanAbsorbedPower, 0, 17)
        Me.tblTechInfo.Controls.Add(Me.lblStaticPressureValue, 1, 7)
        Me.tblTechInfo.Controls.Add(Me.lblVelocityPressureValue, 1, 8)
        Me.tblTechInfo.Controls.Add(Me.lblTotalPressureValue, 1, 9)
        Me.tblTechInfo.Controls.Add(Me.lblFanTotalEfficiencyValue, 1, 12)
        Me.tblTechInfo.Controls.Add(Me.lblFanStaticEfficiencyValue, 1, 13)
        Me.tblTechInfo.Controls.Add(Me.lblFanSpeedValue, 1, 14)
        Me.tblTechInfo.Controls.Add(Me.lblAirTemperatureValue, 1, 15)
        Me.tblTechInfo.Controls.Add(Me.lblAltitudeValue, 1, 16)
        Me.tblTechInfo.Controls.Add(Me.lblFanAbsorbedPowerValue, 1, 17)
        Me.tblTechInfo.Controls.Add(Me.lblMotorSelection, 0, 20)
        Me.tblTechInfo.Controls.Add(Me.lblRecommendedMotor, 0, 21)
        Me.tblTechInfo.Controls.Add(Me.lblRecommendedMotorValue, 1, 21)
        Me.tblTechInfo.Controls.Add(Me.lblMotorSpeed, 0, 22)
        Me.tblTechInfo.Controls.Add(Me.lblMotorSpeedValue, 1, 22)
        Me.tblTechInfo.Controls.Add(Me.lblServiceFactor, 0, 23)
        Me.tblTechInfo.Controls.Add(Me.lblServiceFactorValue, 1, 23)
        Me.tblTechInfo.Controls.Add(Me.lblPlenumSize, 0, 26)
        Me.tblTechInfo.Controls.Add(Me.lblPlenumSizeValue, 1, 26)
        Me.tblTechInfo.Controls.Add(Me.lblOutletSize, 0, 27)
        Me.tblTechInfo.Controls.Add(Me.lblOutletSizeValue, 1, 27)
        Me.tblTechInfo.Controls.Add(Me.lblBeltSelection, 0, 28)
        Me.tblTechInfo.Controls.Add(Me.lblRecAirflowVariation, 0, 29)
        Me.tblTechInfo.Controls.Add(Me.lblRecAirflowVariationValue, 1, 29)
        Me.tblTechInfo.Controls.Add(Me.lblFanPully, 0, 30)
        Me.tblTechInfo.Controls.Add(Me.lblFanPulleyValue, 1, 30)
        Me.tblTechInfo.Controls.Add(Me.lblMotorPulley, 0, 31)
        Me.tblTechInfo.Controls.Add(Me.lblBeltLength, 0, 32)
        Me.tblTechInfo.Controls.Add(Me.lblNumberOfBelts, 0, 33)
        Me.tblTechInfo.Controls.Add(Me.lblStaticBeltTension, 0, 34)
        Me.tblTechInfo.Controls.Add(Me.lblBeltDeflection, 0, 35)
        Me.tblTechInfo.Controls.Add(Me.lblBeltSpeed, 0, 36)
        Me.tblTechInfo.Controls.Add(Me.lblBearingLife, 0, 37)
        Me.tblTechInfo.Controls.Add(Me.lblStartingTorque, 0, 38)
        Me.tblTechInfo.Controls.Add(Me.lblMotorPulleyValue, 1, 31)
        Me.tblTechInfo.Controls.Add(Me.lblBeltLengthValue, 1, 32)
        Me.tblTechInfo.Controls.Add(Me.lblNumberOfBeltsValue, 1, 33)
        Me.tblTechInfo.Controls.Add(Me.lblStaticBeltTensionValue, 1, 34)
        Me.tblTechInfo.Controls.Add(Me.lblBeltDeflectionValue, 1, 35)
        Me.tblTechInfo.Controls.Add(Me.lblBeltSpeedValue, 1, 36)
        Me.tblTechInfo.Controls.Add(Me.lblBearingLifeValue, 1, 37)
        Me.tblTechInfo.Controls.Add(Me.lblStartingTorqueValue, 1, 38)
        Me.tblTechInfo.Controls.Add(Me.lblOperatingLimits, 0, 39)
        Me.tblTechInfo.Controls.Add(Me.lblMaxAbsorbedPower, 0, 40)
        Me.tblTechInfo.Controls.Add(Me.lblMaxFanSpeed, 0, 41)
        Me.tblTechInfo.Controls.Add(Me.lblTemperatureLimits, 0, 42)
        Me.tblTechInfo.Controls.Add(Me.lblMaxAbsorbedPowerValue, 1, 40)
        Me.tblTechInfo.Controls.Add(Me.lblMaxFanSpeedValue, 1, 41)
        Me.tblTechInfo.Controls.Add(Me.lblTemperatureLimitsValue, 1, 42)
        Me.tblTechInfo.Controls.Add(Me.lblOutletVelocityValue, 1, 10)
        Me.tblTechInfo.Controls.Add(Me.lblOutletVelocity, 0, 10)
        Me.tblTechInfo.Controls.Add(Me.lblPeakTotalEfficiency, 0, 11)
        Me.tblTechInfo.Controls.Add(Me.lblPeakTotalEfficiencyValue, 1, 11)
        Me.tblTechInfo.Controls.Add(Me.lblRequiredAirVolume, 0, 4)
        Me.tblTechInfo.Controls.Add(Me.lblRequiredPressure, 0, 5)
        Me.tblTechInfo.Controls.Add(Me.lblRequiredAirVolumeValue, 1, 4)
        Me.tblTechInfo.Controls.Add(Me.lblRequiredPressureValue, 1, 5)
        Me.tblTechInfo.Controls.Add(Me.lblPlenumSelection, 0, 25)
        Me.tblTechInfo.Controls.Add(Me.pnlErP, 0, 19)
        Me.tblTechInfo.Dock = System.Windows.Forms.DockStyle.Top
        Me.tblTechInfo.Location = New System.Drawing.Point(0, 0)
        Me.tblTechInfo.Name = "tblTechInfo"
        Me.tblTechInfo.RowCount = 43
        Me.tblTechInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.tblTechInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.tblTechInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.tblTechInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.tblTechInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.tblTechInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.tblTechInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.tblTechInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.tblTechInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.tblTechInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.tblTechInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.tblTechInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.tblTechInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.tblTechInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.tblTechInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.tblTechInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.tblTechInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.tblTechInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.tblTechInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tblTechInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.tblTechInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.tblTechInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.tblTechInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.tblTechInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.tblTechInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.tblTechInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.tblTechInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.tblTechInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.tblTechInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.tblTechInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.tblTechInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.tblTechInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.tblTechInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.tblTechInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.tblTechInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.tblTechInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.tblTechInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.tblTechInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.tblTechInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.tblTechInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.tblTechInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.tblTechInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.tblTechInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.tblTechInfo.Size = New System.Drawing.Size(350, 972)
        Me.tblTechInfo.TabIndex = 0
        '
        'lblErPCompliance
        '
        Me.lblErPCompliance.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblErPCompliance.Location = New System.Drawing.Point(3, 399)
        Me.lblErPCompliance.Name = "lblErPCompliance"
        Me.lblErPCompliance.Size = New System.Drawing.Size(86, 13)
        Me.lblErPCompliance.TabIndex = 80
        Me.lblErPCompliance.Text = "ErP Compliance"
        '
        'lblFanMotorEfficiency
        '
        Me.lblFanMotorEfficiency.Location = New System.Drawing.Point(3, 557)
        Me.lblFanMotorEfficiency.Name = "lblFanMotorEfficiency"
        Me.lblFanMotorEfficiency.Size = New System.Drawing.Size(108, 13)
        Me.lblFanMotorEfficiency.TabIndex = 79
        Me.lblFanMotorEfficiency.Text = "Fan && Motor Efficiency"
        '
        'lblFanMotorEfficiencyValue
        '
        Me.lblFanMotorEfficiencyValue.Location = New System.Drawing.Point(170, 557)
        Me.lblFanMotorEfficiencyValue.Name = "lblFanMotorEfficiencyValue"
        Me.lblFanMotorEfficiencyValue.Size = New System.Drawing.Size(128, 13)
        Me.lblFanMotorEfficiencyValue.TabIndex = 78
        Me.lblFanMotorEfficiencyValue.Text = "lblFanMotorEfficiencyValue"
        '
        'lblFanSelection
        '
        Me.lblFanSelection.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblFanSelection.Location = New System.Drawing.Point(3, 3)
        Me.lblFanSelection.Name = "lblFanSelection"
        Me.lblFanSelection.Size = New System.Drawing.Size(75, 13)
        Me.lblFanSelection.TabIndex = 0
        Me.lblFanSelection.Text = "Fan Selection"
        '
        'lblFanType
        '
        Me.lblFanType.Location = New System.Drawing.Point(3, 25)
        Me.lblFanType.Name = "lblFanType"
        Me.lblFanType.Size = New System.Drawing.Size(45, 13)
        Me.lblFanType.TabIndex = 1
        Me.lblFanType.Text = "Fan Type"
        '
        'lblFanTypeValue
        '
        Me.lblFanTypeValue.Location = New System.Drawing.Point(170, 25)
        Me.lblFanTypeValue.Name = "lblFanTypeValue"
        Me.lblFanTypeValue.Size = New System.Drawing.Size(78, 13)
        Me.lblFanTypeValue.TabIndex = 2
        Me.lblFanTypeValue.Text = "lblFanTypeValue"
        '
        'lblUnit
        '
        Me.lblUnit.Location = New System.Drawing.Point(3, 47)
        Me.lblUnit.Name = "lblUnit"
        Me.lblUnit.Size = New System.Drawing.Size(19, 13)
        Me.lblUnit.TabIndex = 3
        Me.lblUnit.Text = "Unit"
        '
        'lblUnitValue
        '
        Me.lblUnitValue.Location = New System.Drawing.Point(170, 47)
        Me.lblUnitValue.Name = "lblUnitValue"
        Me.lblUnitValue.Size = New System.Drawing.Size(55, 13)
        Me.lblUnitValue.TabIndex = 4
        Me.lblUnitValue.Text = "lblUnitValue"
        '
        'lblOperatingConditions
        '
        Me.lblOperatingConditions.Location = New System.Drawing.Point(3, 69)
        Me.lblOperatingConditions.Name = "lblOperatingConditions"
        Me.lblOperatingConditions.Size = New System.Drawing.Size(101, 13)
        Me.lblOperatingConditions.TabIndex = 5
        Me.lblOperatingConditions.Text = "Operating Conditions"
        '
        'lblOperatingConditionsValue
        '
        Me.lblOperatingConditionsValue.Location = New System.Drawing.Point(170, 69)
        Me.lblOperatingConditionsValue.Name = "lblOperatingConditionsValue"
        Me.lblOperatingConditionsValue.Size = New System.Drawing.Size(134, 13)
        Me.lblOperatingConditionsValue.TabIndex = 6
        Me.lblOperatingConditionsValue.Text = "lblOperatingConditionsValue"
        '
        'lblAirVolume
        '
        Me.lblAirVolume.Location = New System.Drawing.Point(3, 135)
        Me.lblAirVolume.Name = "lblAirVolume"
        Me.lblAirVolume.Size = New System.Drawing.Size(50, 13)
        Me.lblAirVolume.TabIndex = 7
        Me.lblAirVolume.Text = "Air Volume"
        '
        'lblAirVolumeValue
        '
        Me.lblAirVolumeValue.Location = New System.Drawing.Point(170, 135)
        Me.lblAirVolumeValue.Name = "lblAirVolumeValue"
        Me.lblAirVolumeValue.Size = New System.Drawing.Size(83, 13)
        Me.lblAirVolumeValue.TabIndex = 8
        Me.lblAirVolumeValue.Text = "lblAirVolumeValue"
        '
        'lblStaticPressure
        '
        Me.lblStaticPressure.Location = New System.Drawing.Point(3, 157)
        Me.lblStaticPressure.Name = "lblStaticPressure"
        Me.lblStaticPressure.Size = New System.Drawing.Size(72, 13)
        Me.lblStaticPressure.TabIndex = 9
        Me.lblStaticPressure.Text = "Static Pressure"
        '
        'lblVelocityPressure
        '
        Me.lblVelocityPressure.Location = New System.Drawing.Point(3, 179)
        Me.lblVelocityPressure.Name = "lblVelocityPressure"
        Me.lblVelocityPressure.Size = New System.Drawing.Size(82, 13)
        Me.lblVelocityPressure.TabIndex = 10
        Me.lblVelocityPressure.Text = "Velocity Pressure"
        '
        'lblTotalPressure
        '
        Me.lblTotalPressure.Location = New System.Drawing.Point(3, 201)
        Me.lblTotalPressure.Name = "lblTotalPressure"
        Me.lblTotalPressure.Size = New System.Drawing.Size(69, 13)
        Me.lblTotalPressure.TabIndex = 11
        Me.lblTotalPressure.Text = "Total Pressure"
        '
        'lblFanTotalEfficiency
        '
        Me.lblFanTotalEfficiency.Location = New System.Drawing.Point(3, 267)
        Me.lblFanTotalEfficiency.Name = "lblFanTotalEfficiency"
        Me.lblFanTotalEfficiency.Size = New System.Drawing.Size(94, 13)
        Me.lblFanTotalEfficiency.TabIndex = 12
        Me.lblFanTotalEfficiency.Text = "Fan Total Efficiency"
        '
        'lblFanStaticEfficiency
        '
        Me.lblFanStaticEfficiency.Location = New System.Drawing.Point(3, 289)
        Me.lblFanStaticEfficiency.Name = "lblFanStaticEfficiency"
        Me.lblFanStaticEfficiency.Size = New System.Drawing.Size(97, 13)
        Me.lblFanStaticEfficiency.TabIndex = 13
        Me.lblFanStaticEfficiency.Text = "Fan Static Efficiency"
        '
        'lblFanSpeed
        '
        Me.lblFanSpeed.Location = New System.Drawing.Point(3, 311)
        Me.lblFanSpeed.Name = "lblFanSpeed"
        Me.lblFanSpeed.Size = New System.Drawing.Size(51, 13)
        Me.lblFanSpeed.TabIndex = 14
        Me.lblFanSpeed.Text = "Fan Speed"
        '
        'lblAirTemperature
        '
        Me.lblAirTemperature.Location = New System.Drawing.Point(3, 333)
        Me.lblAirTemperature.Name = "lblAirTemperature"
        Me.lblAirTemperature.Size = New System.Drawing.Size(78, 13)
        Me.lblAirTemperature.TabIndex = 15
        Me.lblAirTemperature.Text = "Air Temperature"
        '
        'lblAltitude
        '
        Me.lblAltitude.Location = New System.Drawing.Point(3, 355)
        Me.lblAltitude.Name = "lblAltitude"
        Me.lblAltitude.Size = New System.Drawing.Size(37, 13)
        Me.lblAltitude.TabIndex = 16
        Me.lblAltitude.Text = "Altitude"
        '
        'lblFanAbsorbedPower
        '
        Me.lblFanAbsorbedPower.Location = New System.Drawing.Point(3, 377)
        Me.lblFanAbsorbedPower.Name = "lblFanAbsorbedPower"
        Me.lblFanAbsorbedPower.Size = New System.Drawing.Size(100, 13)
        Me.lblFanAbsorbedPower.TabIndex = 17
        Me.lblFanAbsorbedPower.Text = "Fan Absorbed Power"
        '
        'lblStaticPressureValue
        '
        Me.lblStaticPressureValue.Location = New System.Drawing.Point(170, 157)
        Me.lblStaticPressureValue.Name = "lblStaticPressureValue"
        Me.lblStaticPressureValue.Size = New System.Drawing.Size(105, 13)
        Me.lblStaticPressureValue.TabIndex = 19
        Me.lblStaticPressureValue.Text = "lblStaticPressureValue"
        '
        'lblVelocityPressureValue
        '
        Me.lblVelocityPressureValue.Location = New System.Drawing.Point(170, 179)
        Me.lblVelocityPressureValue.Name = "lblVelocityPressureValue"
        Me.lblVelocityPressureValue.Size = New System.Drawing.Size(115, 13)
        Me.lblVelocityPressureValue.TabIndex = 20
        Me.lblVelocityPressureValue.Text = "lblVelocityPressureValue"
        '
        'lblTotalPressureValue
        '
        Me.lblTotalPressureValue.Location = New System.Drawing.Point(170, 201)
        Me.lblTotalPressureValue.Name = "lblTotalPressureValue"
        Me.lblTotalPressureValue.Size = New System.Drawing.Size(102, 13)
        Me.lblTotalPressureValue.TabIndex = 21
        Me.lblTotalPressureValue.Text = "lblTotalPressureValue"
        '
        'lblFanTotalEfficiencyValue
        '
        Me.lblFanTotalEfficiencyValue.Location = New System.Drawing.Point(170, 267)
        Me.lblFanTotalEfficiencyValue.Name = "lblFanTotalEfficiencyValue"
        Me.lblFanTotalEfficiencyValue.Size = New System.Drawing.Size(124, 13)
        Me.lblFanTotalEfficiencyValue.TabIndex = 22
        Me.lblFanTotalEfficiencyValue.Text = "lblFanTotalEfficiencyValue"
        '
        'lblFanStaticEfficiencyValue
        '
        Me.lblFanStaticEfficiencyValue.Location = New System.Drawing.Point(170, 289)
        Me.lblFanStaticEfficiencyValue.Name = "lblFanStaticEfficiencyValue"
        Me.lblFanStaticEfficiencyValue.Size = New System.Drawing.Size(127, 13)
        Me.lblFanStaticEfficiencyValue.TabIndex = 23
        Me.lblFanStaticEfficiencyValue.Text = "lblFanStaticEfficiencyValue"
        '
        'lblFanSpeedValue
        '
        Me.lblFanSpeedValue.Location = New System.Drawing.Point(170, 311)
        Me.lblFanSpeedValue.Name = "lblFanSpeedValue"
        Me.lblFanSpeedValue.Size = New System.Drawing.Size(84, 13)
        Me.lblFanSpeedValue.TabIndex = 24
        Me.lblFanSpeedValue.Text = "lblFanSpeedValue"
        '
        'lblAirTemperatureValue
        '
        Me.lblAirTemperatureValue.Location = New System.Drawing.Point(170, 333)
        Me.lblAirTemperatureValue.Name = "lblAirTemperatureValue"
        Me.lblAirTemperatureValue.Size = New System.Drawing.Size(111, 13)
        Me.lblAirTemperatureValue.TabIndex = 25
        Me.lblAirTemperatureValue.Text = "lblAirTemperatureValue"
        '
        'lblAltitudeValue
        '
        Me.lblAltitudeValue.Location = New System.Drawing.Point(170, 355)
        Me.lblAltitudeValue.Name = "lblAltitudeValue"
        Me.lblAltitudeValue.Size = New System.Drawing.Size(73, 13)
        Me.lblAltitudeValue.TabIndex = 26
        Me.lblAltitudeValue.Text = "lblAltitudeValue"
        '
        'lblFanAbsorbedPowerValue
        '
        Me.lblFanAbsorbedPowerValue.Location = New System.Drawing.Point(170, 377)
        Me.lblFanAbsorbedPowerValue.Name = "lblFanAbsorbedPowerValue"
        Me.lblFanAbsorbedPowerValue.Size = New System.Drawing.Size(130, 13)
        Me.lblFanAbsorbedPowerValue.TabIndex = 27
        Me.lblFanAbsorbedPowerValue.Text = "lblFanAbsorbedPowerValue"
        '
        'lblMotorSelection
        '
        Me.lblMotorSelection.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblMotorSelection.Location = New System.Drawing.Point(3, 469)
        Me.lblMotorSelection.Name = "lblMotorSelection"
        Me.lblMotorSelection.Size = New System.Drawing.Size(89, 13)
        Me.lblMotorSelection.TabIndex = 29
        Me.lblMotorSelection.Text = "Motor Selection"
        '
        'lblRecommendedMotor
        '
        Me.lblRecommendedMotor.Location = New System.Drawing.Point(3, 491)
        Me.lblRecommendedMotor.Name = "lblRecommendedMotor"
        Me.lblRecommendedMotor.Size = New System.Drawing.Size(101, 13)
        Me.lblRecommendedMotor.TabIndex = 30
        Me.lblRecommendedMotor.Text = "Recommended Motor"
        '
        'lblRecommendedMotorValue
        '
        Me.lblRecommendedMotorValue.Location = New System.Drawing.Point(170, 491)
        Me.lblRecommendedMotorValue.Name = "lblRecommendedMotorValue"
        Me.lblRecommendedMotorValue.Size = New System.Drawing.Size(134, 13)
        Me.lblRecommendedMotorValue.TabIndex = 31
        Me.lblRecommendedMotorValue.Text = "lblRecommendedMotorValue"
        '
        'lblMotorSpeed
        '
        Me.lblMotorSpeed.Location = New System.Drawing.Point(3, 513)
        Me.lblMotorSpeed.Name = "lblMotorSpeed"
        Me.lblMotorSpeed.Size = New System.Drawing.Size(61, 13)
        Me.lblMotorSpeed.TabIndex = 32
        Me.lblMotorSpeed.Text = "Motor Speed"
        '
        'lblMotorSpeedValue
        '
        Me.lblMotorSpeedValue.Location = New System.Drawing.Point(170, 513)
        Me.lblMotorSpeedValue.Name = "lblMotorSpeedValue"
        Me.lblMotorSpeedValue.Size = New System.Drawing.Size(94, 13)
        Me.lblMotorSpeedValue.TabIndex = 33
        Me.lblMotorSpeedValue.Text = "lblMotorSpeedValue"
        '
        'lblServiceFactor
        '
        Me.lblServiceFactor.Location = New System.Drawing.Point(3, 535)
        Me.lblServiceFactor.Name = "lblServiceFactor"
        Me.lblServiceFactor.Size = New System.Drawing.Size(69, 13)
        Me.lblServiceFactor.TabIndex = 34
        Me.lblServiceFactor.Text = "Service Factor"
        '
        'lblServiceFactorValue
        '
        Me.lblServiceFactorValue.Location = New System.Drawing.Point(170, 535)
        Me.lblServiceFactorValue.Name = "lblServiceFactorValue"
        Me.lblServiceFactorValue.Size = New System.Drawing.Size(102, 13)
        Me.lblServiceFactorValue.TabIndex = 35
        Me.lblServiceFactorValue.Text = "lblServiceFactorValue"
        '
        'lblPlenumSize
        '
        Me.lblPlenumSize.Location = New System.Drawing.Point(3, 601)
        Me.lblPlenumSize.Name = "lblPlenumSize"
        Me.lblPlenumSize.Size = New System.Drawing.Size(56, 13)
        Me.lblPlenumSize.TabIndex = 37
        Me.lblPlenumSize.Text = "Plenum Size"
        '
        'lblPlenumSizeValue
        '
        Me.lblPlenumSizeValue.Location = New System.Drawing.Point(170, 601)
        Me.lblPlenumSizeValue.Name = "lblPlenumSizeValue"
        Me.lblPlenumSizeValue.Size = New System.Drawing.Size(89, 13)
        Me.lblPlenumSizeValue.TabIndex = 38
        Me.lblPlenumSizeValue.Text = "lblPlenumSizeValue"
        '
        'lblOutletSize
        '
        Me.lblOutletSize.Location = New System.Drawing.Point(3, 623)
        Me.lblOutletSize.Name = "lblOutletSize"
        Me.lblOutletSize.Size = New System.Drawing.Size(52, 13)
        Me.lblOutletSize.TabIndex = 39
        Me.lblOutletSize.Text = "Outlet Size"
        '
        'lblOutletSizeValue
        '
        Me.lblOutletSizeValue.Location = New System.Drawing.Point(170, 623)
        Me.lblOutletSizeValue.Name = "lblOutletSizeValue"
        Me.lblOutletSizeValue.Size = New System.Drawing.Size(85, 13)
        Me.lblOutletSizeValue.TabIndex = 40
        Me.lblOutletSizeValue.Text = "lblOutletSizeValue"
        '
        'lblBeltSelection
        '
        Me.lblBeltSelection.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblBeltSelection.Location = New System.Drawing.Point(3, 645)
        Me.lblBeltSelection.Name = "lblBeltSelection"
        Me.lblBeltSelection.Size = New System.Drawing.Size(77, 13)
        Me.lblBeltSelection.TabIndex = 41
        Me.lblBeltSelection.Text = "Belt Selection"
        '
        'lblRecAirflowVariation
        '
        Me.lblRecAirflowVariation.Location = New System.Drawing.Point(3, 667)
        Me.lblRecAirflowVariation.Name = "lblRecAirflowVariation"
        Me.lblRecAirflowVariation.Size = New System.Drawing.Size(103, 13)
        Me.lblRecAirflowVariation.TabIndex = 42
        Me.lblRecAirflowVariation.Text = "Rec. Airflow Variation"
        '
        'lblRecAirflowVariationValue
        '
        Me.lblRecAirflowVariationValue.Location = New System.Drawing.Point(170, 667)
        Me.lblRecAirflowVariationValue.Name = "lblRecAirflowVariationValue"
        Me.lblRecAirflowVariationValue.Size = New System.Drawing.Size(4, 13)
        Me.lblRecAirflowVariationValue.TabIndex = 43
        Me.lblRecAirflowVariationValue.Text = "-"
        '
        'lblFanPully
        '
        Me.lblFanPully.Location = New System.Drawing.Point(3, 689)
        Me.lblFanPully.Name = "lblFanPully"
        Me.lblFanPully.Size = New System.Drawing.Size(118, 13)
        Me.lblFanPully.TabIndex = 44
        Me.lblFanPully.Text = "Fan Pulley / Bush / Shaft"
        '
        'lblFanPulleyValue
        '
        Me.lblFanPulleyValue.Location = New System.Drawing.Point(170, 689)
        Me.lblFanPulleyValue.Name = "lblFanPulleyValue"
        Me.lblFanPulleyValue.Size = New System.Drawing.Size(4, 13)
        Me.lblFanPulleyValue.TabIndex = 45
        Me.lblFanPulleyValue.Text = "-"
        '
        'lblMotorPulley
        '
        Me.lblMotorPulley.Location = New System.Drawing.Point(3, 711)
        Me.lblMotorPulley.Name = "lblMotorPulley"
        Me.lblMotorPulley.Size = New System.Drawing.Size(128, 13)
        Me.lblMotorPulley.TabIndex = 46
        Me.lblMotorPulley.Text = "Motor Pulley / Bush / Shaft"
        '
        'lblBeltLength
        '
        Me.lblBeltLength.Location = New System.Drawing.Point(3, 733)
        Me.lblBeltLength.Name = "lblBeltLength"
        Me.lblBeltLength.Size = New System.Drawing.Size(54, 13)
        Me.lblBeltLength.TabIndex = 47
        Me.lblBeltLength.Text = "Belt Length"
        '
        'lblNumberOfBelts
        '
        Me.lblNumberOfBelts.Location = New System.Drawing.Point(3, 755)
        Me.lblNumberOfBelts.Name = "lblNumberOfBelts"
        Me.lblNumberOfBelts.Size = New System.Drawing.Size(90, 13)
        Me.lblNumberOfBelts.TabIndex = 48
        Me.lblNumberOfBelts.Text = "Number of Belts / f"
        '
        'lblStaticBeltTension
        '
        Me.lblStaticBeltTension.Location = New System.Drawing.Point(3, 777)
        Me.lblStaticBeltTension.Name = "lblStaticBeltTension"
        Me.lblStaticBeltTension.Size = New System.Drawing.Size(116, 13)
        Me.lblStaticBeltTension.TabIndex = 49
        Me.lblStaticBeltTension.Text = "Static Belt Tension / Belt"
        '
        'lblBeltDeflection
        '
        Me.lblBeltDeflection.Location = New System.Drawing.Point(3, 799)
        Me.lblBeltDeflection.Name = "lblBeltDeflection"
        Me.lblBeltDeflection.Size = New System.Drawing.Size(69, 13)
        Me.lblBeltDeflection.TabIndex = 50
        Me.lblBeltDeflection.Text = "Belt Deflection"
        '
        'lblBeltSpeed
        '
        Me.lblBeltSpeed.Location = New System.Drawing.Point(3, 821)
        Me.lblBeltSpeed.Name = "lblBeltSpeed"
        Me.lblBeltSpeed.Size = New System.Drawing.Size(102, 13)
        Me.lblBeltSpeed.TabIndex = 51
        Me.lblBeltSpeed.Text = "Belt Speed (<40 m/s)"
        '
        'lblBearingLife
        '
        Me.lblBearingLife.Location = New System.Drawing.Point(3, 843)
        Me.lblBearingLife.Name = "lblBearingLife"
        Me.lblBearingLife.Size = New System.Drawing.Size(111, 13)
        Me.lblBearingLife.TabIndex = 52
        Me.lblBearingLife.Text = "Bearing Life (L10 / L50)"
        '
        'lblStartingTorque
        '
        Me.lblStartingTorque.Location = New System.Drawing.Point(3, 865)
        Me.lblStartingTorque.Name = "lblStartingTorque"
        Me.lblStartingTorque.Size = New System.Drawing.Size(75, 13)
        Me.lblStartingTorque.TabIndex = 53
        Me.lblStartingTorque.Text = "Starting Torque"
        '
        'lblMotorPulleyValue
        '
        Me.lblMotorPulleyValue.Location = New System.Drawing.Point(170, 711)
        Me.lblMotorPulleyValue.Name = "lblMotorPulleyValue"
        Me.lblMotorPulleyValue.Size = New System.Drawing.Size(4, 13)
        Me.lblMotorPulleyValue.TabIndex = 54
        Me.lblMotorPulleyValue.Text = "-"
        '
        'lblBeltLengthValue
        '
        Me.lblBeltLengthValue.Location = New System.Drawing.Point(170, 733)
        Me.lblBeltLengthValue.Name = "lblBeltLengthValue"
        Me.lblBeltLengthValue.Size = New System.Drawing.Size(4, 13)
        Me.lblBeltLengthValue.TabIndex = 55
        Me.lblBeltLengthValue.Text = "-"
        '
        'lblNumberOfBeltsValue
        '
        Me.lblNumberOfBeltsValue.Location = New System.Drawing.Point(170, 755)
        Me.lblNumberOfBeltsValue.Name = "lblNumberOfBeltsValue"
        Me.lblNumberOfBeltsValue.Size = New System.Drawing.Size(4, 13)
        Me.lblNumberOfBeltsValue.TabIndex = 56
        Me.lblNumberOfBeltsValue.Text = "-"
        '
        'lblStaticBeltTensionValue
        '
        Me.lblStaticBeltTensionValue.Location = New System.Drawing.Point(170, 777)
        Me.lblStaticBeltTensionValue.Name = "lblStaticBeltTensionValue"
        Me.lblStaticBeltTensionValue.Size = New System.Drawing.Size(4, 13)
        Me.lblStaticBeltTensionValue.TabIndex = 57
        Me.lblStaticBeltTensionValue.Text = "-"
        '
        'lblBeltDeflectionValue
        '
        Me.lblBeltDeflectionValue.Location = New System.Drawing.Point(170, 799)
        Me.lblBeltDeflectionValue.Name = "lblBeltDeflectionValue"
        Me.lblBeltDeflectionValue.Size = New System.Drawing.Size(4, 13)
        Me.lblBeltDeflectionValue.TabIndex = 58
        Me.lblBeltDeflectionValue.Text = "-"
        '
        'lblBeltSpeedValue
        '
        Me.lblBeltSpeedValue.Location = New System.Drawing.Point(170, 821)
        Me.lblBeltSpeedValue.Name = "lblBeltSpeedValue"
        Me.lblBeltSpeedValue.Size = New System.Drawing.Size(4, 13)
        Me.lblBeltSpeedValue.TabIndex = 59
        Me.lblBeltSpeedValue.Text = "-"
        '
        'lblBearingLifeValue
        '
        Me.lblBearingLifeValue.Location = New System.Drawing.Point(170, 843)
        Me.lblBearingLifeValue.Name = "lblBearingLifeValue"
        Me.lblBearingLifeValue.Size = New System.Drawing.Size(4, 13)
        Me.lblBearingLifeValue.TabIndex = 60
        Me.lblBearingLifeValue.Text = "-"
        '
        'lblStartingTorqueValue
        '
        Me.lblStartingTorqueValue.Location = New System.Drawing.Point(170, 865)
        Me.lblStartingTorqueValue.Name = "lblStartingTorqueValue"
        Me.lblStartingTorqueValue.Size = New System.Drawing.Size(4, 13)
        Me.lblStartingTorqueValue.TabIndex = 61
        Me.lblStartingTorqueValue.Text = "-"
        '
        'lblOperatingLimits
        '
        Me.lblOperatingLimits.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblOperatingLimits.Location = New System.Drawing.Point(3, 887)
        Me.lblOperatingLimits.Name = "lblOperatingLimits"
        Me.lblOperatingLimits.Size = New System.Drawing.Size(93, 13)
        Me.lblOperatingLimits.TabIndex = 62
        Me.lblOperatingLimits.Text = "Operating Limits"
        '
        'lblMaxAbsorbedPower
        '
        Me.lblMaxAbsorbedPower.Location = New System.Drawing.Point(3, 909)
        Me.lblMaxAbsorbedPower.Name = "lblMaxAbsorbedPower"
        Me.lblMaxAbsorbedPower.Size = New System.Drawing.Size(106, 13)
        Me.lblMaxAbsorbedPower.TabIndex = 63
        Me.lblMaxAbsorbedPower.Text = "Max. Absorbed Power"
        '
        'lblMaxFanSpeed
        '
        Me.lblMaxFanSpeed.Location = New System.Drawing.Point(3, 931)
        Me.lblMaxFanSpeed.Name = "lblMaxFanSpeed"
        Me.lblMaxFanSpeed.Size = New System.Drawing.Size(78, 13)
        Me.lblMaxFanSpeed.TabIndex = 64
        Me.lblMaxFanSpeed.Text = "Max. Fan Speed"
        '
        'lblTemperatureLimits
        '
        Me.lblTemperatureLimits.Location = New System.Drawing.Point(3, 953)
        Me.lblTemperatureLimits.Name = "lblTemperatureLimits"
        Me.lblTemperatureLimits.Size = New System.Drawing.Size(119, 13)
        Me.lblTemperatureLimits.TabIndex = 65
        Me.lblTemperatureLimits.Text = "Temperature (Min - Max)"
        '
        'lblMaxAbsorbedPowerValue
        '
        Me.lblMaxAbsorbedPowerValue.Location = New System.Drawing.Point(170, 909)
        Me.lblMaxAbsorbedPowerValue.Name = "lblMaxAbsorbedPowerValue"
        Me.lblMaxAbsorbedPowerValue.Size = New System.Drawing.Size(4, 13)
        Me.lblMaxAbsorbedPowerValue.TabIndex = 66
        Me.lblMaxAbsorbedPowerValue.Text = "-"
        '
        'lblMaxFanSpeedValue
        '
        Me.lblMaxFanSpeedValue.Location = New System.Drawing.Point(170, 931)
        Me.lblMaxFanSpeedValue.Name = "lblMaxFanSpeedValue"
        Me.lblMaxFanSpeedValue.Size = New System.Drawing.Size(4, 13)
        Me.lblMaxFanSpeedValue.TabIndex = 67
        Me.lblMaxFanSpeedValue.Text = "-"
        '
        'lblTemperatureLimitsValue
        '
        Me.lblTemperatureLimitsValue.Location = New System.Drawing.Point(170, 953)
        Me.lblTemperatureLimitsValue.Name = "lblTemperatureLimitsValue"
        Me.lblTemperatureLimitsValue.Size = New System.Drawing.Size(4, 13)
        Me.lblTemperatureLimitsValue.TabIndex = 68
        Me.lblTemperatureLimitsValue.Text = "-"
        '
        'lblOutletVelocityValue
        '
        Me.lblOutletVelocityValue.Location = New System.Drawing.Point(170, 223)
        Me.lblOutletVelocityValue.Name = "lblOutletVelocityValue"
        Me.lblOutletVelocityValue.Size = New System.Drawing.Size(103, 13)
        Me.lblOutletVelocityValue.TabIndex = 70
        Me.lblOutletVelocityValue.Text = "lblOutletVelocityValue"
        '
        'lblOutletVelocity
        '
        Me.lblOutletVelocity.Location = New System.Drawing.Point(3, 223)
        Me.lblOutletVelocity.Name = "lblOutletVelocity"
        Me.lblOutletVelocity.Size = New System.Drawing.Size(70, 13)
        Me.lblOutletVelocity.TabIndex = 69
        Me.lblOutletVelocity.Text = "Outlet Velocity"
        '
        'lblPeakTotalEfficiency
        '
        Me.lblPeakTotalEfficiency.Location = New System.Drawing.Point(3, 245)
        Me.lblPeakTotalEfficiency.Name = "lblPeakTotalEfficiency"
        Me.lblPeakTotalEfficiency.Size = New System.Drawing.Size(99, 13)
        Me.lblPeakTotalEfficiency.TabIndex = 72
        Me.lblPeakTotalEfficiency.Text = "Peak Total Efficiency"
        '
        'lblPeakTotalEfficiencyValue
        '
        Me.lblPeakTotalEfficiencyValue.Location = New System.Drawing.Point(170, 245)
        Me.lblPeakTotalEfficiencyValue.Name = "lblPeakTotalEfficiencyValue"
        Me.lblPeakTotalEfficiencyValue.Size = New System.Drawing.Size(129, 13)
        Me.lblPeakTotalEfficiencyValue.TabIndex = 73
        Me.lblPeakTotalEfficiencyValue.Text = "lblPeakTotalEfficiencyValue"
        '
        'lblRequiredAirVolume
        '
        Me.lblRequiredAirVolume.Location = New System.Drawing.Point(3, 91)
        Me.lblRequiredAirVolume.Name = "lblRequiredAirVolume"
        Me.lblRequiredAirVolume.Size = New System.Drawing.Size(96, 13)
        Me.lblRequiredAirVolume.TabIndex = 74
        Me.lblRequiredAirVolume.Text = "Required Air Volume"
        '
        'lblRequiredPressure
        '
        Me.lblRequiredPressure.Location = New System.Drawing.Point(3, 113)
        Me.lblRequiredPressure.Name = "lblRequiredPressure"
        Me.lblRequiredPressure.Size = New System.Drawing.Size(88, 13)
        Me.lblRequiredPressure.TabIndex = 75
        Me.lblRequiredPressure.Text = "Required Pressure"
        '
        'lblRequiredAirVolumeValue
        '
        Me.lblRequiredAirVolumeValue.Location = New System.Drawing.Point(170, 91)
        Me.lblRequiredAirVolumeValue.Name = "lblRequiredAirVolumeValue"
        Me.lblRequiredAirVolumeValue.Size = New System.Drawing.Size(126, 13)
        Me.lblRequiredAirVolumeValue.TabIndex = 76
        Me.lblRequiredAirVolumeValue.Text = "lblRequiredAirVolumeValue"
        '
        'lblRequiredPressureValue
        '
        Me.lblRequiredPressureValue.Location = New System.Drawing.Point(170, 113)
        Me.lblRequiredPressureValue.Name = "lblRequiredPressureValue"
        Me.lblRequiredPressureValue.Size = New System.Drawing.Size(121, 13)
        Me.lblRequiredPressureValue.TabIndex = 77
        Me.lblRequiredPressureValue.Text = "lblRequiredPressureValue"
        '
        'lblPlenumSelection
        '
        Me.lblPlenumSelection.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblPlenumSelection.Location = New System.Drawing.Point(3, 579)
        Me.lblPlenumSelection.Name = "lblPlenumSelection"
        Me.lblPlenumSelection.Size = New System.Drawing.Size(97, 13)
        Me.lblPlenumSelection.TabIndex = 36
        Me.lblPlenumSelection.Text = "Plenum Selection"
        '
        'pnlErP
        '
        Me.tblTechInfo.SetColumnSpan(Me.pnlErP, 2)
        Me.pnlErP.Controls.Add(Me.lblERPSRValue)
        Me.pnlErP.Controls.Add(Me.lblERPRPMValue)
        Me.pnlErP.Controls.Add(Me.lblERPPaValue)
        Me.pnlErP.Controls.Add(Me.lblERPm3hValue)
        Me.pnlErP.Controls.Add(Me.lblERPkWValue)
        Me.pnlErP.Controls.Add(Me.lblERPREFValue)
        Me.pnlErP.Controls.Add(Me.lblERPMarcaValue)
        Me.pnlErP.Controls.Add(Me.lblErPVSDValue)
        Me.pnlErP.Controls.Add(Me.lblErPNValue)
        Me.pnlErP.Controls.Add(Me.lblErPECValue)
        Me.pnlErP.Controls.Add(Me.lblErPMCValue)
        Me.pnlErP.Controls.Add(Me.lblErPnpcValue)
        Me.pnlErP.Controls.Add(Me.lblERPSR)
        Me.pnlErP.Controls.Add(Me.lblERPRPM)
        Me.pnlErP.Controls.Add(Me.lblERPPa)
        Me.pnlErP.Controls.Add(Me.lblERPm3h)
        Me.pnlErP.Controls.Add(Me.lblERPkW)
        Me.pnlErP.Controls.Add(Me.lblERPREF)
    End Sub

End Class
