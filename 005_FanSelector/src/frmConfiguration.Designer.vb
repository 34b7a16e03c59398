Partial Class frmConfiguration
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConfiguration))
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
        Dim SerializableAppearanceObject5 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar
        Me.btnClose = New DevExpress.XtraBars.BarButtonItem
        Me.btnSave = New DevExpress.XtraBars.BarButtonItem
        Me.StandaloneBarDockControl1 = New DevExpress.XtraBars.StandaloneBarDockControl
        Me.BarAndDockingController1 = New DevExpress.XtraBars.BarAndDockingController(Me.components)
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl
        Me.btnBack = New DevExpress.XtraBars.BarButtonItem
        Me.grpAddress = New DevExpress.XtraEditors.GroupControl
        Me.txtEmail = New DevExpress.XtraEditors.TextEdit
        Me.lblEmail = New DevExpress.XtraEditors.LabelControl
        Me.txtFax = New DevExpress.XtraEditors.TextEdit
        Me.lblFax = New DevExpress.XtraEditors.LabelControl
        Me.txtTelephone = New DevExpress.XtraEditors.TextEdit
        Me.lblTelephone = New DevExpress.XtraEditors.LabelControl
        Me.txtAddress4 = New DevExpress.XtraEditors.TextEdit
        Me.txtAddress3 = New DevExpress.XtraEditors.TextEdit
        Me.txtAddress2 = New DevExpress.XtraEditors.TextEdit
        Me.txtAddress1 = New DevExpress.XtraEditors.TextEdit
        Me.lblAddressDetails = New DevExpress.XtraEditors.LabelControl
        Me.grdOptions = New DevExpress.XtraEditors.GroupControl
        Me.chkCopyHeadingsToClipboard = New DevExpress.XtraEditors.CheckEdit
        Me.chkSelectedOnly = New DevExpress.XtraEditors.CheckEdit
        Me.btnDelete = New DevExpress.XtraEditors.SimpleButton
        Me.btnAdd = New DevExpress.XtraEditors.SimpleButton
        Me.btnMoveDown = New DevExpress.XtraEditors.SimpleButton
        Me.btnMoveUp = New DevExpress.XtraEditors.SimpleButton
        Me.lstClipboard = New DevExpress.XtraEditors.CheckedListBoxControl
        Me.grdLanguage = New DevExpress.XtraEditors.GroupControl
        Me.cmbLanguage = New DevExpress.XtraEditors.ImageComboBoxEdit
        Me.grpLicenceKey = New DevExpress.XtraEditors.GroupControl
        Me.lblLicenceClass = New System.Windows.Forms.Label
        Me.btnChangeLicence = New DevExpress.XtraEditors.SimpleButton
        Me.lblLicenceClassLabel = New System.Windows.Forms.Label
        Me.lblLicenceStatusLabel = New System.Windows.Forms.Label
        Me.lblLicenceStatus = New DevExpress.XtraEditors.LabelControl
        Me.grpUnitDefault = New DevExpress.XtraEditors.GroupControl
        Me.cmbVelocityUnit = New DevExpress.XtraEditors.LookUpEdit
        Me.lblVelocityUnit = New DevExpress.XtraEditors.LabelControl
        Me.cmbPowerUnit = New DevExpress.XtraEditors.LookUpEdit
        Me.lblPowerUnit = New DevExpress.XtraEditors.LabelControl
        Me.lblPressureType = New DevExpress.XtraEditors.LabelControl
        Me.cmbPressureType = New DevExpress.XtraEditors.ComboBoxEdit
        Me.cmbDistanceUnit = New DevExpress.XtraEditors.ComboBoxEdit
        Me.cmbPressureUnit = New DevExpress.XtraEditors.LookUpEdit
        Me.cmbTemperatureUnit = New DevExpress.XtraEditors.ComboBoxEdit
        Me.cmbUnitPreset = New DevExpress.XtraEditors.ComboBoxEdit
        Me.cmbVolumeUnit = New DevExpress.XtraEditors.LookUpEdit
        Me.lblDistance = New DevExpress.XtraEditors.LabelControl
        Me.lblPreset = New DevExpress.XtraEditors.LabelControl
        Me.lblTempUnit = New DevExpress.XtraEditors.LabelControl
        Me.lblVolumeUnit = New DevExpress.XtraEditors.LabelControl
        Me.lblPressureUnit = New DevExpress.XtraEditors.LabelControl
        Me.cmbChartType = New DevExpress.XtraEditors.ComboBoxEdit
        Me.lblChartType = New DevExpress.XtraEditors.LabelControl
        Me.grpSound = New DevExpress.XtraEditors.GroupControl
        Me.cmbSoundPropergation = New DevExpress.XtraEditors.ComboBoxEdit
        Me.lblPropergation = New DevExpress.XtraEditors.LabelControl
        Me.lblSoundDistanceUnit = New DevExpress.XtraEditors.LabelControl
        Me.calSoundDistance = New DevExpress.XtraEditors.CalcEdit
        Me.lblSoundDistance = New DevExpress.XtraEditors.LabelControl
        Me.calMotorServiceFactor = New DevExpress.XtraEditors.CalcEdit
        Me.lblMotorServiceFactor = New DevExpress.XtraEditors.LabelControl
        Me.lblPercent = New DevExpress.XtraEditors.LabelControl
        Me.chk8Pole = New DevExpress.XtraEditors.CheckEdit
        Me.cmbMotorHz = New DevExpress.XtraEditors.ComboBoxEdit
        Me.chk6Pole = New DevExpress.XtraEditors.CheckEdit
        Me.chk4Pole = New DevExpress.XtraEditors.CheckEdit
        Me.chk2Pole = New DevExpress.XtraEditors.CheckEdit
        Me.cmbMotorBrand = New DevExpress.XtraEditors.LookUpEdit
        Me.grpMotorSelection = New DevExpress.XtraEditors.GroupControl
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl
        Me.lblHz = New DevExpress.XtraEditors.LabelControl
        Me.lblMotorBrand = New DevExpress.XtraEditors.LabelControl
        Me.grpFanSelection = New DevExpress.XtraEditors.GroupControl
        Me.lblPitchMode = New DevExpress.XtraEditors.LabelControl
        Me.cmbPitchMode = New DevExpress.XtraEditors.ComboBoxEdit
        Me.lblMaximumTipSpeedUnit = New DevExpress.XtraEditors.LabelControl
        Me.lblMaxDutyUnit = New DevExpress.XtraEditors.LabelControl
        Me.calMaximumTipSpeed = New DevExpress.XtraEditors.CalcEdit
        Me.calMaxDuty = New DevExpress.XtraEditors.CalcEdit
        Me.chkMaximumTipSpeed = New DevExpress.XtraEditors.CheckEdit
        Me.lblMaxDuty = New DevExpress.XtraEditors.LabelControl
        Me.lblMinDutyUnit = New DevExpress.XtraEditors.LabelControl
        Me.calMinDuty = New DevExpress.XtraEditors.CalcEdit
        Me.lblMinDuty = New DevExpress.XtraEditors.LabelControl
        Me.chkShowDebug = New DevExpress.XtraEditors.CheckEdit
        Me.chkNonStandard = New DevExpress.XtraEditors.CheckEdit
        Me.cmbChartScaleType = New DevExpress.XtraEditors.ComboBoxEdit
        Me.lblChartScaleType = New DevExpress.XtraEditors.LabelControl
        Me.grpOutputOptions = New DevExpress.XtraEditors.GroupControl
        Me.CustomPanel4 = New CustomPanel.CustomPanel
        Me.CustomPanel1 = New CustomPanel.CustomPanel
        Me.lblConfiguration = New DevExpress.XtraEditors.LabelControl
        Me.grpProgramUpdates = New DevExpress.XtraEditors.GroupControl
        Me.cmbUpdateMode = New DevExpress.XtraEditors.ComboBoxEdit
        Me.lblUpdateMode = New DevExpress.XtraEditors.LabelControl
        Me.grpDebug = New DevExpress.XtraEditors.GroupControl
        Me.btnImportLanguage = New DevExpress.XtraEditors.SimpleButton
        Me.btnExportLanguages = New DevExpress.XtraEditors.SimpleButton
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarAndDockingController1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpAddress.SuspendLayout()
        CType(Me.txtEmail.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFax.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTelephone.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAddress4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAddress3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAddress2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAddress1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdOptions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grdOptions.SuspendLayout()
        CType(Me.chkCopyHeadingsToClipboard.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkSelectedOnly.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lstClipboard, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdLanguage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grdLanguage.SuspendLayout()
        CType(Me.cmbLanguage.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpLicenceKey, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpLicenceKey.SuspendLayout()
        CType(Me.grpUnitDefault, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpUnitDefault.SuspendLayout()
        CType(Me.cmbVelocityUnit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbPowerUnit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbPressureType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbDistanceUnit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbPressureUnit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbTemperatureUnit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbUnitPreset.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbVolumeUnit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbChartType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpSound, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpSound.SuspendLayout()
        CType(Me.cmbSoundPropergation.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.calSoundDistance.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.calMotorServiceFactor.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chk8Pole.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbMotorHz.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chk6Pole.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chk4Pole.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chk2Pole.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbMotorBrand.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpMotorSelection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpMotorSelection.SuspendLayout()
        CType(Me.grpFanSelection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpFanSelection.SuspendLayout()
        CType(Me.cmbPitchMode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.calMaximumTipSpeed.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.calMaxDuty.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkMaximumTipSpeed.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.calMinDuty.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkShowDebug.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkNonStandard.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbChartScaleType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpOutputOptions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpOutputOptions.SuspendLayout()
        Me.CustomPanel1.SuspendLayout()
        CType(Me.grpProgramUpdates, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpProgramUpdates.SuspendLayout()
        CType(Me.cmbUpdateMode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpDebug, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpDebug.SuspendLayout()
        Me.SuspendLayout()
        '
        'BarManager1
        '
        Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1})
        Me.BarManager1.Controller = Me.BarAndDockingController1
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.DockControls.Add(Me.StandaloneBarDockControl1)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.btnBack, Me.btnClose, Me.btnSave})
        Me.BarManager1.MaxItemId = 3
        '
        'Bar1
        '
        Me.Bar1.BarItemVertIndent = 0
        Me.Bar1.BarName = "Custom 3"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Standalone
        Me.Bar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnClose, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnSave, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph)})
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.DisableClose = True
        Me.Bar1.OptionsBar.DisableCustomization = True
        Me.Bar1.OptionsBar.DrawDragBorder = False
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.StandaloneBarDockControl = Me.StandaloneBarDockControl1
        Me.Bar1.Text = "Custom 3"
        '
        'btnClose
        '
        Me.btnClose.Caption = "Close"
        Me.btnClose.Glyph = My.Resources.Resources.arrow_180_small
        Me.btnClose.Id = 1
        Me.btnClose.Name = "btnClose"
        '
        'btnSave
        '
        Me.btnSave.Caption = "Save"
        Me.btnSave.Glyph = CType(resources.GetObject("btnSave.Glyph"), System.Drawing.Image)
        Me.btnSave.Id = 2
        Me.btnSave.Name = "btnSave"
        '
        'StandaloneBarDockControl1
        '
        Me.StandaloneBarDockControl1.CausesValidation = False
        Me.StandaloneBarDockControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.StandaloneBarDockControl1.Location = New System.Drawing.Point(0, 31)
        Me.StandaloneBarDockControl1.Name = "StandaloneBarDockControl1"
        Me.StandaloneBarDockControl1.Size = New System.Drawing.Size(1085, 25)
        Me.StandaloneBarDockControl1.Text = "StandaloneBarDockControl1"
        '
        'BarAndDockingController1
        '
        Me.BarAndDockingController1.PropertiesBar.AllowLinkLighting = False
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Size = New System.Drawing.Size(1085, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 704)
        Me.barDockControlBottom.Size = New System.Drawing.Size(1085, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 704)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1085, 0)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 704)
        '
        'btnBack
        '
        Me.btnBack.Caption = "Back"
        Me.btnBack.Id = 0
        Me.btnBack.Name = "btnBack"
        '
        'grpAddress
        '
        Me.grpAddress.Controls.Add(Me.txtEmail)
        Me.grpAddress.Controls.Add(Me.lblEmail)
        Me.grpAddress.Controls.Add(Me.txtFax)
        Me.grpAddress.Controls.Add(Me.lblFax)
        Me.grpAddress.Controls.Add(Me.txtTelephone)
        Me.grpAddress.Controls.Add(Me.lblTelephone)
        Me.grpAddress.Controls.Add(Me.txtAddress4)
        Me.grpAddress.Controls.Add(Me.txtAddress3)
        Me.grpAddress.Controls.Add(Me.txtAddress2)
        Me.grpAddress.Controls.Add(Me.txtAddress1)
        Me.grpAddress.Controls.Add(Me.lblAddressDetails)
        Me.grpAddress.Location = New System.Drawing.Point(3, 60)
        Me.grpAddress.Name = "grpAddress"
        Me.grpAddress.Size = New System.Drawing.Size(336, 249)
        Me.grpAddress.TabIndex = 4
        Me.grpAddress.Text = "Address Details"
        '
        'txtEmail
        '
        Me.txtEmail.Location = New System.Drawing.Point(121, 201)
        Me.txtEmail.MenuManager = Me.BarManager1
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(208, 20)
        Me.txtEmail.TabIndex = 18
        '
        'lblEmail
        '
        Me.lblEmail.Location = New System.Drawing.Point(12, 204)
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.Size = New System.Drawing.Size(28, 13)
        Me.lblEmail.TabIndex = 17
        Me.lblEmail.Text = "Email:"
        '
        'txtFax
        '
        Me.txtFax.Location = New System.Drawing.Point(121, 175)
        Me.txtFax.MenuManager = Me.BarManager1
        Me.txtFax.Name = "txtFax"
        Me.txtFax.Size = New System.Drawing.Size(208, 20)
        Me.txtFax.TabIndex = 16
        '
        'lblFax
        '
        Me.lblFax.Location = New System.Drawing.Point(12, 178)
        Me.lblFax.Name = "lblFax"
        Me.lblFax.Size = New System.Drawing.Size(22, 13)
        Me.lblFax.TabIndex = 15
        Me.lblFax.Text = "Fax:"
        '
        'txtTelephone
        '
        Me.txtTelephone.Location = New System.Drawing.Point(121, 149)
        Me.txtTelephone.MenuManager = Me.BarManager1
        Me.txtTelephone.Name = "txtTelephone"
        Me.txtTelephone.Size = New System.Drawing.Size(208, 20)
        Me.txtTelephone.TabIndex = 14
        '
        'lblTelephone
        '
        Me.lblTelephone.Location = New System.Drawing.Point(12, 152)
        Me.lblTelephone.Name = "lblTelephone"
        Me.lblTelephone.Size = New System.Drawing.Size(54, 13)
        Me.lblTelephone.TabIndex = 13
        Me.lblTelephone.Text = "Telephone:"
        '
        'txtAddress4
        '
        Me.txtAddress4.Location = New System.Drawing.Point(121, 116)
        Me.txtAddress4.MenuManager = Me.BarManager1
        Me.txtAddress4.Name = "txtAddress4"
        Me.txtAddress4.Size = New System.Drawing.Size(208, 20)
        Me.txtAddress4.TabIndex = 12
        '
        'txtAddress3
        '
        Me.txtAddress3.Location = New System.Drawing.Point(121, 90)
        Me.txtAddress3.MenuManager = Me.BarManager1
        Me.txtAddress3.Name = "txtAddress3"
        Me.txtAddress3.Size = New System.Drawing.Size(208, 20)
        Me.txtAddress3.TabIndex = 11
        '
        'txtAddress2
        '
        Me.txtAddress2.Location = New System.Drawing.Point(121, 64)
        Me.txtAddress2.MenuManager = Me.BarManager1
        Me.txtAddress2.Name = "txtAddress2"
        Me.txtAddress2.Size = New System.Drawing.Size(208, 20)
        Me.txtAddress2.TabIndex = 10
        '
        'txtAddress1
        '
        Me.txtAddress1.Location = New System.Drawing.Point(121, 38)
        Me.txtAddress1.MenuManager = Me.BarManager1
        Me.txtAddress1.Name = "txtAddress1"
        Me.txtAddress1.Size = New System.Drawing.Size(208, 20)
        Me.txtAddress1.TabIndex = 9
        '
        'lblAddressDetails
        '
        Me.lblAddressDetails.Location = New System.Drawing.Point(12, 41)
        Me.lblAddressDetails.Name = "lblAddressDetails"
        Me.lblAddressDetails.Size = New System.Drawing.Size(77, 13)
        Me.lblAddressDetails.TabIndex = 8
        Me.lblAddressDetails.Text = "Address details:"
        '
        'grdOptions
        '
        Me.grdOptions.Controls.Add(Me.chkCopyHeadingsToClipboard)
        Me.grdOptions.Controls.Add(Me.chkSelectedOnly)
        Me.grdOptions.Controls.Add(Me.btnDelete)
        Me.grdOptions.Controls.Add(Me.btnAdd)
        Me.grdOptions.Controls.Add(Me.btnMoveDown)
        Me.grdOptions.Controls.Add(Me.btnMoveUp)
        Me.grdOptions.Controls.Add(Me.lstClipboard)
        Me.grdOptions.Location = New System.Drawing.Point(679, 617)
        Me.grdOptions.Name = "grdOptions"
        Me.grdOptions.Size = New System.Drawing.Size(352, 286)
        Me.grdOptions.TabIndex = 5
        Me.grdOptions.Text = "Clipboard Options"
        Me.grdOptions.Visible = False
        '
        'chkCopyHeadingsToClipboard
        '
        Me.chkCopyHeadingsToClipboard.EditValue = True
        Me.chkCopyHeadingsToClipboard.Location = New System.Drawing.Point(174, 244)
        Me.chkCopyHeadingsToClipboard.MenuManager = Me.BarManager1
        Me.chkCopyHeadingsToClipboard.Name = "chkCopyHeadingsToClipboard"
        Me.chkCopyHeadingsToClipboard.Properties.Caption = "Copy Headings to Clipboard"
        Me.chkCopyHeadingsToClipboard.Size = New System.Drawing.Size(160, 19)
        Me.chkCopyHeadingsToClipboard.TabIndex = 12
        '
        'chkSelectedOnly
        '
        Me.chkSelectedOnly.EditValue = True
        Me.chkSelectedOnly.Location = New System.Drawing.Point(25, 244)
        Me.chkSelectedOnly.MenuManager = Me.BarManager1
        Me.chkSelectedOnly.Name = "chkSelectedOnly"
        Me.chkSelectedOnly.Properties.Caption = "Selected Items Only"
        Me.chkSelectedOnly.Size = New System.Drawing.Size(143, 19)
        Me.chkSelectedOnly.TabIndex = 11
        '
        'btnDelete
        '
        Me.btnDelete.Image = CType(resources.GetObject("btnDelete.Image"), System.Drawing.Image)
        Me.btnDelete.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnDelete.Location = New System.Drawing.Point(280, 186)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(47, 32)
        Me.btnDelete.TabIndex = 10
        Me.btnDelete.Text = "Up"
        '
        'btnAdd
        '
        Me.btnAdd.Image = CType(resources.GetObject("btnAdd.Image"), System.Drawing.Image)
        Me.btnAdd.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnAdd.Location = New System.Drawing.Point(280, 148)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(47, 32)
        Me.btnAdd.TabIndex = 9
        Me.btnAdd.Text = "Up"
        '
        'btnMoveDown
        '
        Me.btnMoveDown.Image = CType(resources.GetObject("btnMoveDown.Image"), System.Drawing.Image)
        Me.btnMoveDown.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnMoveDown.Location = New System.Drawing.Point(280, 84)
        Me.btnMoveDown.Name = "btnMoveDown"
        Me.btnMoveDown.Size = New System.Drawing.Size(47, 32)
        Me.btnMoveDown.TabIndex = 8
        Me.btnMoveDown.Text = "Up"
        '
        'btnMoveUp
        '
        Me.btnMoveUp.Image = CType(resources.GetObject("btnMoveUp.Image"), System.Drawing.Image)
        Me.btnMoveUp.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnMoveUp.Location = New System.Drawing.Point(280, 46)
        Me.btnMoveUp.Name = "btnMoveUp"
        Me.btnMoveUp.Size = New System.Drawing.Size(47, 32)
        Me.btnMoveUp.TabIndex = 7
        Me.btnMoveUp.Text = "Up"
        '
        'lstClipboard
        '
        Me.lstClipboard.Location = New System.Drawing.Point(27, 46)
        Me.lstClipboard.Name = "lstClipboard"
        Me.lstClipboard.Size = New System.Drawing.Size(237, 172)
        Me.lstClipboard.TabIndex = 0
        '
        'grdLanguage
        '
        Me.grdLanguage.Controls.Add(Me.cmbLanguage)
        Me.grdLanguage.Location = New System.Drawing.Point(565, 60)
        Me.grdLanguage.Name = "grdLanguage"
        Me.grdLanguage.Size = New System.Drawing.Size(200, 87)
        Me.grdLanguage.TabIndex = 5
        Me.grdLanguage.Text = "Language"
        '
        'cmbLanguage
        '
        Me.cmbLanguage.EditValue = 0
        Me.cmbLanguage.Location = New System.Drawing.Point(12, 29)
        Me.cmbLanguage.MenuManager = Me.BarManager1
        Me.cmbLanguage.Name = "cmbLanguage"
        Me.cmbLanguage.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbLanguage.Size = New System.Drawing.Size(178, 20)
        Me.cmbLanguage.TabIndex = 0
        '
        'grpLicenceKey
        '
        Me.grpLicenceKey.Controls.Add(Me.lblLicenceClass)
        Me.grpLicenceKey.Controls.Add(Me.btnChangeLicence)
        Me.grpLicenceKey.Controls.Add(Me.lblLicenceClassLabel)
        Me.grpLicenceKey.Controls.Add(Me.lblLicenceStatusLabel)
        Me.grpLicenceKey.Controls.Add(Me.lblLicenceStatus)
        Me.grpLicenceKey.Location = New System.Drawing.Point(565, 153)
        Me.grpLicenceKey.Name = "grpLicenceKey"
        Me.grpLicenceKey.Size = New System.Drawing.Size(200, 156)
        Me.grpLicenceKey.TabIndex = 6
        Me.grpLicenceKey.Text = "Licence Key"
        '
        'lblLicenceClass
        '
        Me.lblLicenceClass.AutoSize = True
        Me.lblLicenceClass.Location = New System.Drawing.Point(53, 80)
        Me.lblLicenceClass.Name = "lblLicenceClass"
        Me.lblLicenceClass.Size = New System.Drawing.Size(32, 13)
        Me.lblLicenceClass.TabIndex = 3
        Me.lblLicenceClass.Text = "Class"
        '
        'btnChangeLicence
        '
        Me.btnChangeLicence.Location = New System.Drawing.Point(12, 111)
        Me.btnChangeLicence.Name = "btnChangeLicence"
        Me.btnChangeLicence.Size = New System.Drawing.Size(178, 34)
        Me.btnChangeLicence.TabIndex = 58
        Me.btnChangeLicence.Text = "Change Licence"
        '
        'lblLicenceClassLabel
        '
        Me.lblLicenceClassLabel.AutoSize = True
        Me.lblLicenceClassLabel.Location = New System.Drawing.Point(12, 80)
        Me.lblLicenceClassLabel.Name = "lblLicenceClassLabel"
        Me.lblLicenceClassLabel.Size = New System.Drawing.Size(35, 13)
        Me.lblLicenceClassLabel.TabIndex = 2
        Me.lblLicenceClassLabel.Text = "Class:"
        '
        'lblLicenceStatusLabel
        '
        Me.lblLicenceStatusLabel.AutoSize = True
        Me.lblLicenceStatusLabel.Location = New System.Drawing.Point(12, 39)
        Me.lblLicenceStatusLabel.Name = "lblLicenceStatusLabel"
        Me.lblLicenceStatusLabel.Size = New System.Drawing.Size(40, 13)
        Me.lblLicenceStatusLabel.TabIndex = 1
        Me.lblLicenceStatusLabel.Text = "Status:"
        '
        'lblLicenceStatus
        '
        Me.lblLicenceStatus.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lblLicenceStatus.Location = New System.Drawing.Point(56, 39)
        Me.lblLicenceStatus.Name = "lblLicenceStatus"
        Me.lblLicenceStatus.Size = New System.Drawing.Size(139, 26)
        Me.lblLicenceStatus.TabIndex = 0
        Me.lblLicenceStatus.Text = "No licence key has been loaded"
        '
        'grpUnitDefault
        '
        Me.grpUnitDefault.Controls.Add(Me.cmbVelocityUnit)
        Me.grpUnitDefault.Controls.Add(Me.lblVelocityUnit)
        Me.grpUnitDefault.Controls.Add(Me.cmbPowerUnit)
        Me.grpUnitDefault.Controls.Add(Me.lblPowerUnit)
        Me.grpUnitDefault.Controls.Add(Me.lblPressureType)
        Me.grpUnitDefault.Controls.Add(Me.cmbPressureType)
        Me.grpUnitDefault.Controls.Add(Me.cmbDistanceUnit)
        Me.grpUnitDefault.Controls.Add(Me.cmbPressureUnit)
        Me.grpUnitDefault.Controls.Add(Me.cmbTemperatureUnit)
        Me.grpUnitDefault.Controls.Add(Me.cmbUnitPreset)
        Me.grpUnitDefault.Controls.Add(Me.cmbVolumeUnit)
        Me.grpUnitDefault.Controls.Add(Me.lblDistance)
        Me.grpUnitDefault.Controls.Add(Me.lblPreset)
        Me.grpUnitDefault.Controls.Add(Me.lblTempUnit)
        Me.grpUnitDefault.Controls.Add(Me.lblVolumeUnit)
        Me.grpUnitDefault.Controls.Add(Me.lblPressureUnit)
        Me.grpUnitDefault.Location = New System.Drawing.Point(345, 60)
        Me.grpUnitDefault.Name = "grpUnitDefault"
        Me.grpUnitDefault.Size = New System.Drawing.Size(214, 249)
        Me.grpUnitDefault.TabIndex = 11
        Me.grpUnitDefault.Text = "Unit of measure"
        '
        'cmbVelocityUnit
        '
        Me.cmbVelocityUnit.Location = New System.Drawing.Point(98, 166)
        Me.cmbVelocityUnit.MenuManager = Me.BarManager1
        Me.cmbVelocityUnit.Name = "cmbVelocityUnit"
        Me.cmbVelocityUnit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbVelocityUnit.Properties.LookAndFeel.SkinName = "Black"
        Me.cmbVelocityUnit.Size = New System.Drawing.Size(104, 20)
        Me.cmbVelocityUnit.TabIndex = 59
        '
        'lblVelocityUnit
        '
        Me.lblVelocityUnit.Location = New System.Drawing.Point(15, 169)
        Me.lblVelocityUnit.Name = "lblVelocityUnit"
        Me.lblVelocityUnit.Size = New System.Drawing.Size(41, 13)
        Me.lblVelocityUnit.TabIndex = 58
        Me.lblVelocityUnit.Text = "Velocity:"
        '
        'cmbPowerUnit
        '
        Me.cmbPowerUnit.Location = New System.Drawing.Point(98, 142)
        Me.cmbPowerUnit.MenuManager = Me.BarManager1
        Me.cmbPowerUnit.Name = "cmbPowerUnit"
        Me.cmbPowerUnit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbPowerUnit.Properties.LookAndFeel.SkinName = "Black"
        Me.cmbPowerUnit.Size = New System.Drawing.Size(104, 20)
        Me.cmbPowerUnit.TabIndex = 57
        '
        'lblPowerUnit
        '
        Me.lblPowerUnit.Location = New System.Drawing.Point(15, 145)
        Me.lblPowerUnit.Name = "lblPowerUnit"
        Me.lblPowerUnit.Size = New System.Drawing.Size(34, 13)
        Me.lblPowerUnit.TabIndex = 56
        Me.lblPowerUnit.Text = "Power:"
        '
        'lblPressureType
        '
        Me.lblPressureType.Location = New System.Drawing.Point(15, 119)
        Me.lblPressureType.Name = "lblPressureType"
        Me.lblPressureType.Size = New System.Drawing.Size(73, 13)
        Me.lblPressureType.TabIndex = 55
        Me.lblPressureType.Text = "Pressure Type:"
        '
        'cmbPressureType
        '
        Me.cmbPressureType.EditValue = "Static"
        Me.cmbPressureType.Location = New System.Drawing.Point(98, 116)
        Me.cmbPressureType.MenuManager = Me.BarManager1
        Me.cmbPressureType.Name = "cmbPressureType"
        Me.cmbPressureType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbPressureType.Properties.Items.AddRange(New Object() {"Static", "Total"})
        Me.cmbPressureType.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cmbPressureType.Size = New System.Drawing.Size(104, 20)
        Me.cmbPressureType.TabIndex = 54
        '
        'cmbDistanceUnit
        '
        Me.cmbDistanceUnit.EditValue = "m"
        Me.cmbDistanceUnit.Location = New System.Drawing.Point(98, 218)
        Me.cmbDistanceUnit.Name = "cmbDistanceUnit"
        Me.cmbDistanceUnit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbDistanceUnit.Properties.Items.AddRange(New Object() {"m", "ft"})
        Me.cmbDistanceUnit.Properties.LookAndFeel.SkinName = "Office 2007 Black"
        Me.cmbDistanceUnit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cmbDistanceUnit.Size = New System.Drawing.Size(104, 20)
        Me.cmbDistanceUnit.TabIndex = 39
        '
        'cmbPressureUnit
        '
        Me.cmbPressureUnit.Location = New System.Drawing.Point(98, 90)
        Me.cmbPressureUnit.MenuManager = Me.BarManager1
        Me.cmbPressureUnit.Name = "cmbPressureUnit"
        Me.cmbPressureUnit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbPressureUnit.Properties.LookAndFeel.SkinName = "Black"
        Me.cmbPressureUnit.Size = New System.Drawing.Size(104, 20)
        Me.cmbPressureUnit.TabIndex = 41
        '
        'cmbTemperatureUnit
        '
        Me.cmbTemperatureUnit.EditValue = "°C"
        Me.cmbTemperatureUnit.Location = New System.Drawing.Point(98, 192)
        Me.cmbTemperatureUnit.Name = "cmbTemperatureUnit"
        Me.cmbTemperatureUnit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbTemperatureUnit.Properties.Items.AddRange(New Object() {"°C", "°F"})
        Me.cmbTemperatureUnit.Properties.LookAndFeel.SkinName = "Office 2007 Black"
        Me.cmbTemperatureUnit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cmbTemperatureUnit.Size = New System.Drawing.Size(104, 20)
        Me.cmbTemperatureUnit.TabIndex = 38
        '
        'cmbUnitPreset
        '
        Me.cmbUnitPreset.EditValue = ""
        Me.cmbUnitPreset.Location = New System.Drawing.Point(98, 38)
        Me.cmbUnitPreset.Name = "cmbUnitPreset"
        Me.cmbUnitPreset.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbUnitPreset.Properties.Items.AddRange(New Object() {"Metric", "Imperial"})
        Me.cmbUnitPreset.Properties.LookAndFeel.SkinName = "Office 2007 Black"
        Me.cmbUnitPreset.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cmbUnitPreset.Size = New System.Drawing.Size(104, 20)
        Me.cmbUnitPreset.TabIndex = 42
        '
        'cmbVolumeUnit
        '
        Me.cmbVolumeUnit.Location = New System.Drawing.Point(98, 64)
        Me.cmbVolumeUnit.MenuManager = Me.BarManager1
        Me.cmbVolumeUnit.Name = "cmbVolumeUnit"
        Me.cmbVolumeUnit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbVolumeUnit.Properties.LookAndFeel.SkinName = "Black"
        Me.cmbVolumeUnit.Size = New System.Drawing.Size(104, 20)
        Me.cmbVolumeUnit.TabIndex = 40
        '
        'lblDistance
        '
        Me.lblDistance.Location = New System.Drawing.Point(15, 221)
        Me.lblDistance.Name = "lblDistance"
        Me.lblDistance.Size = New System.Drawing.Size(45, 13)
        Me.lblDistance.TabIndex = 24
        Me.lblDistance.Text = "Distance:"
        '
        'lblPreset
        '
        Me.lblPreset.Location = New System.Drawing.Point(15, 41)
        Me.lblPreset.Name = "lblPreset"
        Me.lblPreset.Size = New System.Drawing.Size(35, 13)
        Me.lblPreset.TabIndex = 19
        Me.lblPreset.Text = "Preset:"
        '
        'lblTempUnit
        '
        Me.lblTempUnit.Location = New System.Drawing.Point(15, 195)
        Me.lblTempUnit.Name = "lblTempUnit"
        Me.lblTempUnit.Size = New System.Drawing.Size(66, 13)
        Me.lblTempUnit.TabIndex = 23
        Me.lblTempUnit.Text = "Temperature:"
        '
        'lblVolumeUnit
        '
        Me.lblVolumeUnit.Location = New System.Drawing.Point(15, 67)
        Me.lblVolumeUnit.Name = "lblVolumeUnit"
        Me.lblVolumeUnit.Size = New System.Drawing.Size(38, 13)
        Me.lblVolumeUnit.TabIndex = 21
        Me.lblVolumeUnit.Text = "Volume:"
        '
        'lblPressureUnit
        '
        Me.lblPressureUnit.Location = New System.Drawing.Point(15, 93)
        Me.lblPressureUnit.Name = "lblPressureUnit"
        Me.lblPressureUnit.Size = New System.Drawing.Size(46, 13)
        Me.lblPressureUnit.TabIndex = 22
        Me.lblPressureUnit.Text = "Pressure:"
        '
        'cmbChartType
        '
        Me.cmbChartType.EditValue = "Seperate Charts"
        Me.cmbChartType.Location = New System.Drawing.Point(99, 28)
        Me.cmbChartType.MenuManager = Me.BarManager1
        Me.cmbChartType.Name = "cmbChartType"
        Me.cmbChartType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbChartType.Properties.Items.AddRange(New Object() {"Seperate Charts", "Combined Chart", "Multi Speed Chart"})
        Me.cmbChartType.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cmbChartType.Size = New System.Drawing.Size(107, 20)
        Me.cmbChartType.TabIndex = 45
        '
        'lblChartType
        '
        Me.lblChartType.Location = New System.Drawing.Point(17, 31)
        Me.lblChartType.Name = "lblChartType"
        Me.lblChartType.Size = New System.Drawing.Size(66, 13)
        Me.lblChartType.TabIndex = 44
        Me.lblChartType.Text = "Default Type:"
        '
        'grpSound
        '
        Me.grpSound.Controls.Add(Me.cmbSoundPropergation)
        Me.grpSound.Controls.Add(Me.lblPropergation)
        Me.grpSound.Controls.Add(Me.lblSoundDistanceUnit)
        Me.grpSound.Controls.Add(Me.calSoundDistance)
        Me.grpSound.Controls.Add(Me.lblSoundDistance)
        Me.grpSound.Location = New System.Drawing.Point(565, 315)
        Me.grpSound.Name = "grpSound"
        Me.grpSound.Size = New System.Drawing.Size(200, 162)
        Me.grpSound.TabIndex = 16
        Me.grpSound.Text = "Sound Selection"
        '
        'cmbSoundPropergation
        '
        Me.cmbSoundPropergation.EditValue = "Free Field"
        Me.cmbSoundPropergation.Location = New System.Drawing.Point(95, 56)
        Me.cmbSoundPropergation.Name = "cmbSoundPropergation"
        Me.cmbSoundPropergation.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbSoundPropergation.Properties.Items.AddRange(New Object() {"Free Field", "Room Conditions"})
        Me.cmbSoundPropergation.Properties.LookAndFeel.SkinName = "Office 2007 Black"
        Me.cmbSoundPropergation.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cmbSoundPropergation.Size = New System.Drawing.Size(95, 20)
        Me.cmbSoundPropergation.TabIndex = 48
        '
        'lblPropergation
        '
        Me.lblPropergation.Location = New System.Drawing.Point(12, 59)
        Me.lblPropergation.Name = "lblPropergation"
        Me.lblPropergation.Size = New System.Drawing.Size(66, 13)
        Me.lblPropergation.TabIndex = 47
        Me.lblPropergation.Text = "Propergation:"
        '
        'lblSoundDistanceUnit
        '
        Me.lblSoundDistanceUnit.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        Me.lblSoundDistanceUnit.Location = New System.Drawing.Point(181, 31)
        Me.lblSoundDistanceUnit.Name = "lblSoundDistanceUnit"
        Me.lblSoundDistanceUnit.Size = New System.Drawing.Size(10, 15)
        Me.lblSoundDistanceUnit.TabIndex = 46
        Me.lblSoundDistanceUnit.Text = "m"
        '
        'calSoundDistance
        '
        Me.calSoundDistance.Location = New System.Drawing.Point(96, 28)
        Me.calSoundDistance.MenuManager = Me.BarManager1
        Me.calSoundDistance.Name = "calSoundDistance"
        Me.calSoundDistance.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("calSoundDistance.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, "", Nothing, Nothing, True)})
        Me.calSoundDistance.Size = New System.Drawing.Size(79, 22)
        Me.calSoundDistance.TabIndex = 23
        '
        'lblSoundDistance
        '
        Me.lblSoundDistance.Location = New System.Drawing.Point(12, 32)
        Me.lblSoundDistance.Name = "lblSoundDistance"
        Me.lblSoundDistance.Size = New System.Drawing.Size(78, 13)
        Me.lblSoundDistance.TabIndex = 22
        Me.lblSoundDistance.Text = "Sound Distance:"
        '
        'calMotorServiceFactor
        '
        Me.calMotorServiceFactor.Location = New System.Drawing.Point(144, 82)
        Me.calMotorServiceFactor.MenuManager = Me.BarManager1
        Me.calMotorServiceFactor.Name = "calMotorServiceFactor"
        Me.calMotorServiceFactor.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("calMotorServiceFactor.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject2, "", Nothing, Nothing, True)})
        Me.calMotorServiceFactor.Size = New System.Drawing.Size(79, 22)
        Me.calMotorServiceFactor.TabIndex = 50
        '
        'lblMotorServiceFactor
        '
        Me.lblMotorServiceFactor.Location = New System.Drawing.Point(14, 86)
        Me.lblMotorServiceFactor.Name = "lblMotorServiceFactor"
        Me.lblMotorServiceFactor.Size = New System.Drawing.Size(104, 13)
        Me.lblMotorServiceFactor.TabIndex = 49
        Me.lblMotorServiceFactor.Text = "Motor Service Factor:"
        '
        'lblPercent
        '
        Me.lblPercent.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        Me.lblPercent.Location = New System.Drawing.Point(229, 90)
        Me.lblPercent.Name = "lblPercent"
        Me.lblPercent.Size = New System.Drawing.Size(13, 15)
        Me.lblPercent.TabIndex = 51
        Me.lblPercent.Text = "%"
        '
        'chk8Pole
        '
        Me.chk8Pole.Location = New System.Drawing.Point(218, 132)
        Me.chk8Pole.MenuManager = Me.BarManager1
        Me.chk8Pole.Name = "chk8Pole"
        Me.chk8Pole.Properties.Caption = "8 pole"
        Me.chk8Pole.Size = New System.Drawing.Size(60, 19)
        Me.chk8Pole.TabIndex = 32
        '
        'cmbMotorHz
        '
        Me.cmbMotorHz.EditValue = "50 Hz"
        Me.cmbMotorHz.Location = New System.Drawing.Point(144, 56)
        Me.cmbMotorHz.MenuManager = Me.BarManager1
        Me.cmbMotorHz.Name = "cmbMotorHz"
        Me.cmbMotorHz.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbMotorHz.Properties.Items.AddRange(New Object() {"50 Hz", "60 Hz"})
        Me.cmbMotorHz.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cmbMotorHz.Size = New System.Drawing.Size(79, 20)
        Me.cmbMotorHz.TabIndex = 28
        '
        'chk6Pole
        '
        Me.chk6Pole.Location = New System.Drawing.Point(218, 110)
        Me.chk6Pole.MenuManager = Me.BarManager1
        Me.chk6Pole.Name = "chk6Pole"
        Me.chk6Pole.Properties.Caption = "6 pole"
        Me.chk6Pole.Size = New System.Drawing.Size(60, 19)
        Me.chk6Pole.TabIndex = 31
        '
        'chk4Pole
        '
        Me.chk4Pole.Location = New System.Drawing.Point(142, 132)
        Me.chk4Pole.MenuManager = Me.BarManager1
        Me.chk4Pole.Name = "chk4Pole"
        Me.chk4Pole.Properties.Caption = "4 pole"
        Me.chk4Pole.Size = New System.Drawing.Size(60, 19)
        Me.chk4Pole.TabIndex = 30
        '
        'chk2Pole
        '
        Me.chk2Pole.EditValue = True
        Me.chk2Pole.Location = New System.Drawing.Point(142, 110)
        Me.chk2Pole.MenuManager = Me.BarManager1
        Me.chk2Pole.Name = "chk2Pole"
        Me.chk2Pole.Properties.Caption = "2 pole"
        Me.chk2Pole.Size = New System.Drawing.Size(60, 19)
        Me.chk2Pole.TabIndex = 29
        '
        'cmbMotorBrand
        '
        Me.cmbMotorBrand.EditValue = "Generic"
        Me.cmbMotorBrand.Location = New System.Drawing.Point(144, 30)
        Me.cmbMotorBrand.MenuManager = Me.BarManager1
        Me.cmbMotorBrand.Name = "cmbMotorBrand"
        Me.cmbMotorBrand.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbMotorBrand.Properties.NullText = ""
        Me.cmbMotorBrand.Properties.PopupSizeable = False
        Me.cmbMotorBrand.Size = New System.Drawing.Size(177, 20)
        Me.cmbMotorBrand.TabIndex = 27
        '
        'grpMotorSelection
        '
        Me.grpMotorSelection.Controls.Add(Me.LabelControl5)
        Me.grpMotorSelection.Controls.Add(Me.lblHz)
        Me.grpMotorSelection.Controls.Add(Me.lblMotorBrand)
        Me.grpMotorSelection.Controls.Add(Me.lblPercent)
        Me.grpMotorSelection.Controls.Add(Me.calMotorServiceFactor)
        Me.grpMotorSelection.Controls.Add(Me.chk8Pole)
        Me.grpMotorSelection.Controls.Add(Me.cmbMotorBrand)
        Me.grpMotorSelection.Controls.Add(Me.chk6Pole)
        Me.grpMotorSelection.Controls.Add(Me.cmbMotorHz)
        Me.grpMotorSelection.Controls.Add(Me.chk4Pole)
        Me.grpMotorSelection.Controls.Add(Me.lblMotorServiceFactor)
        Me.grpMotorSelection.Controls.Add(Me.chk2Pole)
        Me.grpMotorSelection.Location = New System.Drawing.Point(209, 315)
        Me.grpMotorSelection.Name = "grpMotorSelection"
        Me.grpMotorSelection.Size = New System.Drawing.Size(350, 162)
        Me.grpMotorSelection.TabIndex = 33
        Me.grpMotorSelection.Text = "Motor Selection"
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(14, 113)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(60, 13)
        Me.LabelControl5.TabIndex = 54
        Me.LabelControl5.Text = "Motor Poles:"
        '
        'lblHz
        '
        Me.lblHz.Location = New System.Drawing.Point(14, 57)
        Me.lblHz.Name = "lblHz"
        Me.lblHz.Size = New System.Drawing.Size(86, 13)
        Me.lblHz.TabIndex = 53
        Me.lblHz.Text = "Motor Frequency:"
        '
        'lblMotorBrand
        '
        Me.lblMotorBrand.Location = New System.Drawing.Point(14, 32)
        Me.lblMotorBrand.Name = "lblMotorBrand"
        Me.lblMotorBrand.Size = New System.Drawing.Size(63, 13)
        Me.lblMotorBrand.TabIndex = 52
        Me.lblMotorBrand.Text = "Motor Brand:"
        '
        'grpFanSelection
        '
        Me.grpFanSelection.Controls.Add(Me.lblPitchMode)
        Me.grpFanSelection.Controls.Add(Me.cmbPitchMode)
        Me.grpFanSelection.Controls.Add(Me.lblMaximumTipSpeedUnit)
        Me.grpFanSelection.Controls.Add(Me.lblMaxDutyUnit)
        Me.grpFanSelection.Controls.Add(Me.calMaximumTipSpeed)
        Me.grpFanSelection.Controls.Add(Me.calMaxDuty)
        Me.grpFanSelection.Controls.Add(Me.chkMaximumTipSpeed)
        Me.grpFanSelection.Controls.Add(Me.lblMaxDuty)
        Me.grpFanSelection.Controls.Add(Me.lblMinDutyUnit)
        Me.grpFanSelection.Controls.Add(Me.calMinDuty)
        Me.grpFanSelection.Controls.Add(Me.lblMinDuty)
        Me.grpFanSelection.Location = New System.Drawing.Point(3, 315)
        Me.grpFanSelection.Name = "grpFanSelection"
        Me.grpFanSelection.Size = New System.Drawing.Size(200, 162)
        Me.grpFanSelection.TabIndex = 34
        Me.grpFanSelection.Text = "Fan Selection"
        '
        'lblPitchMode
        '
        Me.lblPitchMode.Location = New System.Drawing.Point(12, 82)
        Me.lblPitchMode.Name = "lblPitchMode"
        Me.lblPitchMode.Size = New System.Drawing.Size(27, 13)
        Me.lblPitchMode.TabIndex = 56
        Me.lblPitchMode.Text = "Pitch:"
        '
        'cmbPitchMode
        '
        Me.cmbPitchMode.EditValue = "Above 100%"
        Me.cmbPitchMode.Location = New System.Drawing.Point(85, 79)
        Me.cmbPitchMode.MenuManager = Me.BarManager1
        Me.cmbPitchMode.Name = "cmbPitchMode"
        Me.cmbPitchMode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbPitchMode.Properties.Items.AddRange(New Object() {"Above 100%", "Below 100%"})
        Me.cmbPitchMode.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cmbPitchMode.Size = New System.Drawing.Size(98, 20)
        Me.cmbPitchMode.TabIndex = 55
        '
        'lblMaximumTipSpeedUnit
        '
        Me.lblMaximumTipSpeedUnit.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        Me.lblMaximumTipSpeedUnit.Location = New System.Drawing.Point(96, 131)
        Me.lblMaximumTipSpeedUnit.Name = "lblMaximumTipSpeedUnit"
        Me.lblMaximumTipSpeedUnit.Size = New System.Drawing.Size(19, 15)
        Me.lblMaximumTipSpeedUnit.TabIndex = 57
        Me.lblMaximumTipSpeedUnit.Text = "m/s"
        '
        'lblMaxDutyUnit
        '
        Me.lblMaxDutyUnit.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        Me.lblMaxDutyUnit.Location = New System.Drawing.Point(170, 56)
        Me.lblMaxDutyUnit.Name = "lblMaxDutyUnit"
        Me.lblMaxDutyUnit.Size = New System.Drawing.Size(13, 15)
        Me.lblMaxDutyUnit.TabIndex = 52
        Me.lblMaxDutyUnit.Text = "%"
        '
        'calMaximumTipSpeed
        '
        Me.calMaximumTipSpeed.Enabled = False
        Me.calMaximumTipSpeed.Location = New System.Drawing.Point(12, 127)
        Me.calMaximumTipSpeed.MenuManager = Me.BarManager1
        Me.calMaximumTipSpeed.Name = "calMaximumTipSpeed"
        Me.calMaximumTipSpeed.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("calMaximumTipSpeed.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject3, "", Nothing, Nothing, True)})
        Me.calMaximumTipSpeed.Size = New System.Drawing.Size(79, 22)
        Me.calMaximumTipSpeed.TabIndex = 56
        '
        'calMaxDuty
        '
        Me.calMaxDuty.Location = New System.Drawing.Point(85, 52)
        Me.calMaxDuty.MenuManager = Me.BarManager1
        Me.calMaxDuty.Name = "calMaxDuty"
        Me.calMaxDuty.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("calMaxDuty.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject4, "", Nothing, Nothing, True)})
        Me.calMaxDuty.Size = New System.Drawing.Size(79, 22)
        Me.calMaxDuty.TabIndex = 51
        '
        'chkMaximumTipSpeed
        '
        Me.chkMaximumTipSpeed.Location = New System.Drawing.Point(9, 102)
        Me.chkMaximumTipSpeed.MenuManager = Me.BarManager1
        Me.chkMaximumTipSpeed.Name = "chkMaximumTipSpeed"
        Me.chkMaximumTipSpeed.Properties.Caption = "Maximum Tip Speed"
        Me.chkMaximumTipSpeed.Size = New System.Drawing.Size(144, 19)
        Me.chkMaximumTipSpeed.TabIndex = 55
        '
        'lblMaxDuty
        '
        Me.lblMaxDuty.Location = New System.Drawing.Point(12, 57)
        Me.lblMaxDuty.Name = "lblMaxDuty"
        Me.lblMaxDuty.Size = New System.Drawing.Size(50, 13)
        Me.lblMaxDuty.TabIndex = 50
        Me.lblMaxDuty.Text = "Max Duty:"
        '
        'lblMinDutyUnit
        '
        Me.lblMinDutyUnit.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        Me.lblMinDutyUnit.Location = New System.Drawing.Point(170, 29)
        Me.lblMinDutyUnit.Name = "lblMinDutyUnit"
        Me.lblMinDutyUnit.Size = New System.Drawing.Size(13, 15)
        Me.lblMinDutyUnit.TabIndex = 49
        Me.lblMinDutyUnit.Text = "%"
        '
        'calMinDuty
        '
        Me.calMinDuty.Location = New System.Drawing.Point(85, 25)
        Me.calMinDuty.MenuManager = Me.BarManager1
        Me.calMinDuty.Name = "calMinDuty"
        Me.calMinDuty.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("calMinDuty.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, "", Nothing, Nothing, True)})
        Me.calMinDuty.Size = New System.Drawing.Size(79, 22)
        Me.calMinDuty.TabIndex = 48
        '
        'lblMinDuty
        '
        Me.lblMinDuty.Location = New System.Drawing.Point(12, 30)
        Me.lblMinDuty.Name = "lblMinDuty"
        Me.lblMinDuty.Size = New System.Drawing.Size(46, 13)
        Me.lblMinDuty.TabIndex = 47
        Me.lblMinDuty.Text = "Min Duty:"
        '
        'chkShowDebug
        '
        Me.chkShowDebug.Location = New System.Drawing.Point(10, 25)
        Me.chkShowDebug.MenuManager = Me.BarManager1
        Me.chkShowDebug.Name = "chkShowDebug"
        Me.chkShowDebug.Properties.Caption = "Show Selection Debug"
        Me.chkShowDebug.Size = New System.Drawing.Size(173, 19)
        Me.chkShowDebug.TabIndex = 54
        '
        'chkNonStandard
        '
        Me.chkNonStandard.Location = New System.Drawing.Point(10, 50)
        Me.chkNonStandard.MenuManager = Me.BarManager1
        Me.chkNonStandard.Name = "chkNonStandard"
        Me.chkNonStandard.Properties.Caption = "Show Non Standard Selections"
        Me.chkNonStandard.Size = New System.Drawing.Size(173, 19)
        Me.chkNonStandard.TabIndex = 53
        '
        'cmbChartScaleType
        '
        Me.cmbChartScaleType.EditValue = "Linear"
        Me.cmbChartScaleType.Location = New System.Drawing.Point(99, 54)
        Me.cmbChartScaleType.MenuManager = Me.BarManager1
        Me.cmbChartScaleType.Name = "cmbChartScaleType"
        Me.cmbChartScaleType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbChartScaleType.Properties.Items.AddRange(New Object() {"Linear", "Logarithmic"})
        Me.cmbChartScaleType.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cmbChartScaleType.Size = New System.Drawing.Size(107, 20)
        Me.cmbChartScaleType.TabIndex = 47
        '
        'lblChartScaleType
        '
        Me.lblChartScaleType.Location = New System.Drawing.Point(17, 58)
        Me.lblChartScaleType.Name = "lblChartScaleType"
        Me.lblChartScaleType.Size = New System.Drawing.Size(56, 13)
        Me.lblChartScaleType.TabIndex = 46
        Me.lblChartScaleType.Text = "Scale Type:"
        '
        'grpOutputOptions
        '
        Me.grpOutputOptions.Controls.Add(Me.cmbChartScaleType)
        Me.grpOutputOptions.Controls.Add(Me.lblChartScaleType)
        Me.grpOutputOptions.Controls.Add(Me.lblChartType)
        Me.grpOutputOptions.Controls.Add(Me.cmbChartType)
        Me.grpOutputOptions.Location = New System.Drawing.Point(771, 60)
        Me.grpOutputOptions.Name = "grpOutputOptions"
        Me.grpOutputOptions.Size = New System.Drawing.Size(215, 249)
        Me.grpOutputOptions.TabIndex = 39
        Me.grpOutputOptions.Text = "Output Options"
        '
        'CustomPanel4
        '
        Me.CustomPanel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CustomPanel4.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CustomPanel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.CustomPanel4.GradientMode = CustomPanel.LinearGradientMode.Horizontal
        Me.CustomPanel4.Location = New System.Drawing.Point(0, 30)
        Me.CustomPanel4.Name = "CustomPanel4"
        Me.CustomPanel4.Size = New System.Drawing.Size(1085, 1)
        Me.CustomPanel4.TabIndex = 57
        '
        'CustomPanel1
        '
        Me.CustomPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.CustomPanel1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.CustomPanel1.Controls.Add(Me.lblConfiguration)
        Me.CustomPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CustomPanel1.GradientMode = CustomPanel.LinearGradientMode.Horizontal
        Me.CustomPanel1.Location = New System.Drawing.Point(0, 0)
        Me.CustomPanel1.Name = "CustomPanel1"
        Me.CustomPanel1.Size = New System.Drawing.Size(1085, 30)
        Me.CustomPanel1.TabIndex = 56
        '
        'lblConfiguration
        '
        Me.lblConfiguration.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConfiguration.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblConfiguration.Location = New System.Drawing.Point(12, 7)
        Me.lblConfiguration.Name = "lblConfiguration"
        Me.lblConfiguration.Size = New System.Drawing.Size(76, 16)
        Me.lblConfiguration.TabIndex = 0
        Me.lblConfiguration.Text = "Configuration"
        '
        'grpProgramUpdates
        '
        Me.grpProgramUpdates.Controls.Add(Me.cmbUpdateMode)
        Me.grpProgramUpdates.Controls.Add(Me.lblUpdateMode)
        Me.grpProgramUpdates.Location = New System.Drawing.Point(771, 315)
        Me.grpProgramUpdates.Name = "grpProgramUpdates"
        Me.grpProgramUpdates.Size = New System.Drawing.Size(215, 162)
        Me.grpProgramUpdates.TabIndex = 62
        Me.grpProgramUpdates.Text = "Program Updates"
        '
        'cmbUpdateMode
        '
        Me.cmbUpdateMode.EditValue = ""
        Me.cmbUpdateMode.Location = New System.Drawing.Point(14, 54)
        Me.cmbUpdateMode.Name = "cmbUpdateMode"
        Me.cmbUpdateMode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbUpdateMode.Properties.Items.AddRange(New Object() {"Program Startup", "Once Per Day", "Once Per Week", "Once Per Month", "Manually"})
        Me.cmbUpdateMode.Properties.LookAndFeel.SkinName = "Office 2007 Black"
        Me.cmbUpdateMode.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cmbUpdateMode.Size = New System.Drawing.Size(192, 20)
        Me.cmbUpdateMode.TabIndex = 48
        '
        'lblUpdateMode
        '
        Me.lblUpdateMode.Location = New System.Drawing.Point(14, 32)
        Me.lblUpdateMode.Name = "lblUpdateMode"
        Me.lblUpdateMode.Size = New System.Drawing.Size(95, 13)
        Me.lblUpdateMode.TabIndex = 22
        Me.lblUpdateMode.Text = "Check For Updates:"
        '
        'grpDebug
        '
        Me.grpDebug.Controls.Add(Me.btnImportLanguage)
        Me.grpDebug.Controls.Add(Me.btnExportLanguages)
        Me.grpDebug.Controls.Add(Me.chkShowDebug)
        Me.grpDebug.Controls.Add(Me.chkNonStandard)
        Me.grpDebug.Location = New System.Drawing.Point(3, 483)
        Me.grpDebug.Name = "grpDebug"
        Me.grpDebug.Size = New System.Drawing.Size(983, 86)
        Me.grpDebug.TabIndex = 68
        Me.grpDebug.Text = "Debug Options"
        '
        'btnImportLanguage
        '
        Me.btnImportLanguage.Location = New System.Drawing.Point(813, 56)
        Me.btnImportLanguage.Name = "btnImportLanguage"
        Me.btnImportLanguage.Size = New System.Drawing.Size(161, 23)
        Me.btnImportLanguage.TabIndex = 60
        Me.btnImportLanguage.Text = "Import Language"
        '
        'btnExportLanguages
        '
        Me.btnExportLanguages.Location = New System.Drawing.Point(813, 27)
        Me.btnExportLanguages.Name = "btnExportLanguages"
        Me.btnExportLanguages.Size = New System.Drawing.Size(161, 23)
        Me.btnExportLanguages.TabIndex = 58
        Me.btnExportLanguages.Text = "Export Language"
        '
        'frmConfiguration
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1085, 704)
        Me.Controls.Add(Me.grpDebug)
        Me.Controls.Add(Me.grpProgramUpdates)
        Me.Controls.Add(Me.StandaloneBarDockControl1)
        Me.Controls.Add(Me.CustomPanel4)
        Me.Controls.Add(Me.CustomPanel1)
        Me.Controls.Add(Me.grpOutputOptions)
        Me.Controls.Add(Me.grpFanSelection)
        Me.Controls.Add(Me.grpMotorSelection)
        Me.Controls.Add(Me.grpSound)
        Me.Controls.Add(Me.grpUnitDefault)
        Me.Controls.Add(Me.grpLicenceKey)
        Me.Controls.Add(Me.grdLanguage)
        Me.Controls.Add(Me.grdOptions)
        Me.Controls.Add(Me.grpAddress)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Name = "frmConfiguration"
        Me.Text = "Configuration"
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarAndDockingController1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpAddress, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpAddress.ResumeLayout(False)
        Me.grpAddress.PerformLayout()
        CType(Me.txtEmail.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFax.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTelephone.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAddress4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAddress3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAddress2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAddress1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdOptions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grdOptions.ResumeLayout(False)
        CType(Me.chkCopyHeadingsToClipboard.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkSelectedOnly.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lstClipboard, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdLanguage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grdLanguage.ResumeLayout(False)
        CType(Me.cmbLanguage.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpLicenceKey, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpLicenceKey.ResumeLayout(False)
        Me.grpLicenceKey.PerformLayout()
        CType(Me.grpUnitDefault, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpUnitDefault.ResumeLayout(False)
        Me.grpUnitDefault.PerformLayout()
        CType(Me.cmbVelocityUnit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbPowerUnit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbPressureType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbDistanceUnit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbPressureUnit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbTemperatureUnit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbUnitPreset.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbVolumeUnit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbChartType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpSound, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpSound.ResumeLayout(False)
        Me.grpSound.PerformLayout()
        CType(Me.cmbSoundPropergation.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.calSoundDistance.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.calMotorServiceFactor.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chk8Pole.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbMotorHz.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chk6Pole.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chk4Pole.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chk2Pole.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbMotorBrand.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpMotorSelection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpMotorSelection.ResumeLayout(False)
        Me.grpMotorSelection.PerformLayout()
        CType(Me.grpFanSelection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpFanSelection.ResumeLayout(False)
        Me.grpFanSelection.PerformLayout()
        CType(Me.cmbPitchMode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.calMaximumTipSpeed.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.calMaxDuty.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkMaximumTipSpeed.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.calMinDuty.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkShowDebug.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkNonStandard.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbChartScaleType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpOutputOptions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpOutputOptions.ResumeLayout(False)
        Me.grpOutputOptions.PerformLayout()
        Me.CustomPanel1.ResumeLayout(False)
        Me.CustomPanel1.PerformLayout()
        CType(Me.grpProgramUpdates, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpProgramUpdates.ResumeLayout(False)
        Me.grpProgramUpdates.PerformLayout()
        CType(Me.cmbUpdateMode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpDebug, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDebug.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
