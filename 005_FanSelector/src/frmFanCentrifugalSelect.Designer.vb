Partial Class frmFanCentrifugalSelect
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFanCentrifugalSelect))
		Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
		Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
		Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
		Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
		Dim SerializableAppearanceObject5 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
		Dim SerializableAppearanceObject6 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
		Dim SerializableAppearanceObject7 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
		Dim SerializableAppearanceObject8 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
		Dim SerializableAppearanceObject9 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
		Dim SerializableAppearanceObject10 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
		Dim SerializableAppearanceObject11 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
		Dim SerializableAppearanceObject12 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
		Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
		Me.Bar = New DevExpress.XtraBars.Bar
		Me.btnBack = New DevExpress.XtraBars.BarButtonItem
		Me.btnSelect = New DevExpress.XtraBars.BarButtonItem
		Me.btnShowTech = New DevExpress.XtraBars.BarButtonItem
		Me.btnAddToProject = New DevExpress.XtraBars.BarButtonItem
		Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl
		Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl
		Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl
		Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl
		Me.TreeListColumn1 = New DevExpress.XtraTreeList.Columns.TreeListColumn
		Me.trResults = New DevExpress.XtraTreeList.TreeList
		Me.colModel = New DevExpress.XtraTreeList.Columns.TreeListColumn
		Me.colType = New DevExpress.XtraTreeList.Columns.TreeListColumn
		Me.colSize = New DevExpress.XtraTreeList.Columns.TreeListColumn
		Me.colStyle = New DevExpress.XtraTreeList.Columns.TreeListColumn
		Me.colClass = New DevExpress.XtraTreeList.Columns.TreeListColumn
		Me.colVelocity = New DevExpress.XtraTreeList.Columns.TreeListColumn
		Me.colPower = New DevExpress.XtraTreeList.Columns.TreeListColumn
		Me.colTotalEfficiency = New DevExpress.XtraTreeList.Columns.TreeListColumn
		Me.colStaticEfficiency = New DevExpress.XtraTreeList.Columns.TreeListColumn
		Me.colSoundLevel = New DevExpress.XtraTreeList.Columns.TreeListColumn
		Me.colSpeed = New DevExpress.XtraTreeList.Columns.TreeListColumn
		Me.colFrame = New DevExpress.XtraTreeList.Columns.TreeListColumn
		Me.colRating = New DevExpress.XtraTreeList.Columns.TreeListColumn
		Me.colSFP = New DevExpress.XtraTreeList.Columns.TreeListColumn
		Me.colWOV_Usage = New DevExpress.XtraTreeList.Columns.TreeListColumn
		Me.colHz = New DevExpress.XtraTreeList.Columns.TreeListColumn
		Me.colPoles = New DevExpress.XtraTreeList.Columns.TreeListColumn
		Me.colErP = New DevExpress.XtraTreeList.Columns.TreeListColumn
		Me.ContextMenuStripGrid = New System.Windows.Forms.ContextMenuStrip(Me.components)
		Me.ShowErPDebugToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
		Me.pnlSelectingCentrifugal = New DevExpress.XtraEditors.PanelControl
		Me.LoadingCircle1 = New MRG.Controls.UI.LoadingCircle
		Me.lblEscapeLabel = New DevExpress.XtraEditors.LabelControl
		Me.lblSearching = New DevExpress.XtraEditors.LabelControl
		Me.pnlInput = New System.Windows.Forms.Panel
		Me.grpOutletSize = New DevExpress.XtraEditors.GroupControl
		Me.lblOutletMM2 = New System.Windows.Forms.Label
		Me.lblOutletX = New DevExpress.XtraEditors.LabelControl
		Me.txtOutletWidth = New DevExpress.XtraEditors.CalcEdit
		Me.lblOutetLenghWidthNote = New System.Windows.Forms.Label
		Me.txtOutletLength = New DevExpress.XtraEditors.CalcEdit
		Me.chkOutletRectangular = New DevExpress.XtraEditors.CheckEdit
		Me.chkOutletRound = New DevExpress.XtraEditors.CheckEdit
		Me.lblOutletMM = New System.Windows.Forms.Label
		Me.txtOutletDiameter = New DevExpress.XtraEditors.CalcEdit
		Me.grpFanStyles = New DevExpress.XtraEditors.GroupControl
		Me.grpHanding = New DevExpress.XtraEditors.GroupControl
		Me.lbl360 = New DevExpress.XtraEditors.LabelControl
		Me.lbl270 = New DevExpress.XtraEditors.LabelControl
		Me.lbl180 = New DevExpress.XtraEditors.LabelControl
		Me.lbl90 = New DevExpress.XtraEditors.LabelControl
		Me.lblCCW = New DevExpress.XtraEditors.LabelControl
		Me.lblCW = New DevExpress.XtraEditors.LabelControl
		Me.btnCW180 = New DevExpress.XtraEditors.CheckButton
		Me.btnCCW90 = New DevExpress.XtraEditors.CheckButton
		Me.btnCCW180 = New DevExpress.XtraEditors.CheckButton
		Me.btnCW270 = New DevExpress.XtraEditors.CheckButton
		Me.btnCCW270 = New DevExpress.XtraEditors.CheckButton
		Me.btnCW360 = New DevExpress.XtraEditors.CheckButton
		Me.btnCCW360 = New DevExpress.XtraEditors.CheckButton
		Me.btnCW90 = New DevExpress.XtraEditors.CheckButton
		Me.grpPlenumSize = New DevExpress.XtraEditors.GroupControl
		Me.picPlenum = New System.Windows.Forms.PictureBox
		Me.lblPlenumMM3 = New System.Windows.Forms.Label
		Me.lblPlenumMM2 = New System.Windows.Forms.Label
		Me.lblPlenumMM1 = New System.Windows.Forms.Label
		Me.lblPlenumL = New System.Windows.Forms.Label
		Me.lblPlenumH = New System.Windows.Forms.Label
		Me.lblPlenumW = New System.Windows.Forms.Label
		Me.txtPlenumLength = New DevExpress.XtraEditors.CalcEdit
		Me.txtPlenumHeight = New DevExpress.XtraEditors.CalcEdit
		Me.txtPlenumWidth = New DevExpress.XtraEditors.CalcEdit
		Me.grpProducts = New DevExpress.XtraEditors.GroupControl
		Me.scrollProducts = New DevExpress.XtraEditors.XtraScrollableControl
		Me.grpDesign = New DevExpress.XtraEditors.GroupControl
		Me.tblDesign = New System.Windows.Forms.TableLayoutPanel
		Me.btnTriFrame = New DevExpress.XtraEditors.CheckButton
		Me.btnSingleScroll = New DevExpress.XtraEditors.CheckButton
		Me.btnTwinFrame = New DevExpress.XtraEditors.CheckButton
		Me.btnTwinScroll = New DevExpress.XtraEditors.CheckButton
		Me.btnSingleFrame = New DevExpress.XtraEditors.CheckButton
		Me.btnSingleSupport = New DevExpress.XtraEditors.CheckButton
		Me.btnSmokespill = New DevExpress.XtraEditors.CheckButton
		Me.grpMotor = New DevExpress.XtraEditors.GroupControl
		Me.txtServiceFactor = New DevExpress.XtraEditors.CalcEdit
		Me.cmbMotorBrand = New DevExpress.XtraEditors.LookUpEdit
		Me.cmbHz = New DevExpress.XtraEditors.ComboBoxEdit
		Me.lblServiceFactor = New DevExpress.XtraEditors.LabelControl
		Me.lblPercent = New DevExpress.XtraEditors.LabelControl
		Me.grpBearingLoad = New DevExpress.XtraEditors.GroupControl
		Me.radLight = New DevExpress.XtraEditors.CheckEdit
		Me.radExtra = New DevExpress.XtraEditors.CheckEdit
		Me.radMedium = New DevExpress.XtraEditors.CheckEdit
		Me.radHeavy = New DevExpress.XtraEditors.CheckEdit
		Me.grpDrive = New DevExpress.XtraEditors.GroupControl
		Me.radDirect = New DevExpress.XtraEditors.CheckEdit
		Me.radBelt = New DevExpress.XtraEditors.CheckEdit
		Me.radNone = New DevExpress.XtraEditors.CheckEdit
		Me.grpArrangement = New DevExpress.XtraEditors.GroupControl
		Me.btnPositionW = New DevExpress.XtraEditors.CheckButton
		Me.btnPositionZ = New DevExpress.XtraEditors.CheckButton
		Me.btnBareShaft = New DevExpress.XtraEditors.CheckButton
		Me.grpOptions = New DevExpress.XtraEditors.GroupControl
		Me.txtAltitude = New DevExpress.XtraEditors.CalcEdit
		Me.txtTemp = New DevExpress.XtraEditors.CalcEdit
		Me.lblAltitudeUnit = New DevExpress.XtraEditors.LabelControl
		Me.lblAltitude = New DevExpress.XtraEditors.LabelControl
		Me.lblTemperatureUnit = New DevExpress.XtraEditors.LabelControl
		Me.lblTemperature = New DevExpress.XtraEditors.LabelControl
		Me.grpFanDuty = New DevExpress.XtraEditors.GroupControl
		Me.btnSelectDefault = New System.Windows.Forms.Button
		Me.cmbPressureUnit = New DevExpress.XtraEditors.LookUpEdit
		Me.cmbVolumeUnit = New DevExpress.XtraEditors.LookUpEdit
		Me.lblVelocityPressureValue = New DevExpress.XtraEditors.LabelControl
		Me.lblVelocityValue = New DevExpress.XtraEditors.LabelControl
		Me.lblAdvisedVelocityPressure = New DevExpress.XtraEditors.LabelControl
		Me.lblAdvisedVelocity = New DevExpress.XtraEditors.LabelControl
		Me.lblPressure = New DevExpress.XtraEditors.LabelControl
		Me.lblVolume = New DevExpress.XtraEditors.LabelControl
		Me.txtVolume = New DevExpress.XtraEditors.CalcEdit
		Me.txtPressure = New DevExpress.XtraEditors.CalcEdit
		Me.grpMinClass = New DevExpress.XtraEditors.GroupControl
		Me.radClassIII = New DevExpress.XtraEditors.CheckEdit
		Me.radClassII = New DevExpress.XtraEditors.CheckEdit
		Me.radClassI = New DevExpress.XtraEditors.CheckEdit
		Me.grpPressure = New DevExpress.XtraEditors.GroupControl
		Me.radPressureType = New DevExpress.XtraEditors.RadioGroup
		Me.grpOutletBasis = New DevExpress.XtraEditors.GroupControl
		Me.radOutlet = New DevExpress.XtraEditors.RadioGroup
		Me.grpSoundCorrection = New DevExpress.XtraEditors.GroupControl
		Me.radPropergationType = New DevExpress.XtraEditors.RadioGroup
		Me.lblSoundDistanceUnit = New DevExpress.XtraEditors.LabelControl
		Me.lblDBA = New DevExpress.XtraEditors.LabelControl
		Me.txtSoundDistance = New DevExpress.XtraEditors.CalcEdit
		Me.lblOutsideOperatingRange = New DevExpress.XtraEditors.LabelControl
		CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.trResults, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.ContextMenuStripGrid.SuspendLayout()
		CType(Me.pnlSelectingCentrifugal, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.pnlSelectingCentrifugal.SuspendLayout()
		Me.pnlInput.SuspendLayout()
		CType(Me.grpOutletSize, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.grpOutletSize.SuspendLayout()
		CType(Me.txtOutletWidth.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtOutletLength.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.chkOutletRectangular.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.chkOutletRound.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtOutletDiameter.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.grpFanStyles, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.grpHanding, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.grpHanding.SuspendLayout()
		CType(Me.grpPlenumSize, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.grpPlenumSize.SuspendLayout()
		CType(Me.picPlenum, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtPlenumLength.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtPlenumHeight.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtPlenumWidth.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.grpProducts, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.grpProducts.SuspendLayout()
		CType(Me.grpDesign, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.grpDesign.SuspendLayout()
		Me.tblDesign.SuspendLayout()
		CType(Me.grpMotor, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.grpMotor.SuspendLayout()
		CType(Me.txtServiceFactor.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.cmbMotorBrand.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.cmbHz.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.grpBearingLoad, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.grpBearingLoad.SuspendLayout()
		CType(Me.radLight.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.radExtra.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.radMedium.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.radHeavy.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.grpDrive, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.grpDrive.SuspendLayout()
		CType(Me.radDirect.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.radBelt.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.radNone.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.grpArrangement, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.grpArrangement.SuspendLayout()
		CType(Me.grpOptions, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.grpOptions.SuspendLayout()
		CType(Me.txtAltitude.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtTemp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.grpFanDuty, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.grpFanDuty.SuspendLayout()
		CType(Me.cmbPressureUnit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.cmbVolumeUnit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtVolume.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtPressure.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.grpMinClass, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.grpMinClass.SuspendLayout()
		CType(Me.radClassIII.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.radClassII.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.radClassI.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.grpPressure, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.grpPressure.SuspendLayout()
		CType(Me.radPressureType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.grpOutletBasis, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.grpOutletBasis.SuspendLayout()
		CType(Me.radOutlet.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.grpSoundCorrection, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.grpSoundCorrection.SuspendLayout()
		CType(Me.radPropergationType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtSoundDistance.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'BarManager1
		'
		Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar})
		Me.BarManager1.DockControls.Add(Me.barDockControlTop)
		Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
		Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
		Me.BarManager1.DockControls.Add(Me.barDockControlRight)
		Me.BarManager1.Form = Me
		Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.btnBack, Me.btnSelect, Me.btnShowTech, Me.btnAddToProject})
		Me.BarManager1.MaxItemId = 8
		'
		'Bar
		'
		Me.Bar.BarItemVertIndent = 0
		Me.Bar.BarName = "Custom 3"
		Me.Bar.DockCol = 0
		Me.Bar.DockRow = 0
		Me.Bar.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
		Me.Bar.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnBack, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnSelect, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnShowTech, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnAddToProject, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph)})
		Me.Bar.OptionsBar.AllowQuickCustomization = False
		Me.Bar.OptionsBar.DisableClose = True
		Me.Bar.OptionsBar.DisableCustomization = True
		Me.Bar.OptionsBar.DrawDragBorder = False
		Me.Bar.OptionsBar.UseWholeRow = True
		Me.Bar.Text = "Custom 3"
		'
		'btnBack
		'
		Me.btnBack.Caption = "Back"
		Me.btnBack.Glyph = CType(resources.GetObject("btnBack.Glyph"), System.Drawing.Image)
		Me.btnBack.Id = 4
		Me.btnBack.Name = "btnBack"
		'
		'btnSelect
		'
		Me.btnSelect.Caption = "Select"
		Me.btnSelect.Glyph = CType(resources.GetObject("btnSelect.Glyph"), System.Drawing.Image)
		Me.btnSelect.Id = 5
		Me.btnSelect.Name = "btnSelect"
		'
		'btnShowTech
		'
		Me.btnShowTech.Caption = "Show Technical Information"
		Me.btnShowTech.Glyph = My.Resources.Resources.chart_curve
		Me.btnShowTech.Id = 6
		Me.btnShowTech.Name = "btnShowTech"
		'
		'btnAddToProject
		'
		Me.btnAddToProject.Caption = "Add to project"
		Me.btnAddToProject.Glyph = My.Resources.Resources.add
		Me.btnAddToProject.Id = 7
		Me.btnAddToProject.Name = "btnAddToProject"
		'
		'barDockControlTop
		'
		Me.barDockControlTop.CausesValidation = False
		Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
		Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
		Me.barDockControlTop.Size = New System.Drawing.Size(1277, 29)
		'
		'barDockControlBottom
		'
		Me.barDockControlBottom.CausesValidation = False
		Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
		Me.barDockControlBottom.Location = New System.Drawing.Point(0, 722)
		Me.barDockControlBottom.Size = New System.Drawing.Size(1277, 0)
		'
		'barDockControlLeft
		'
		Me.barDockControlLeft.CausesValidation = False
		Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
		Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
		Me.barDockControlLeft.Size = New System.Drawing.Size(0, 693)
		'
		'barDockControlRight
		'
		Me.barDockControlRight.CausesValidation = False
		Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
		Me.barDockControlRight.Location = New System.Drawing.Point(1277, 29)
		Me.barDockControlRight.Size = New System.Drawing.Size(0, 693)
		'
		'TreeListColumn1
		'
		Me.TreeListColumn1.Name = "TreeListColumn1"
		'
		'trResults
		'
		Me.trResults.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(73, Byte), Integer), CType(CType(88, Byte), Integer))
		Me.trResults.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
		Me.trResults.Appearance.FocusedRow.Options.UseBackColor = True
		Me.trResults.Appearance.FocusedRow.Options.UseForeColor = True
		Me.trResults.Columns.AddRange(New DevExpress.XtraTreeList.Columns.TreeListColumn() {Me.colModel, Me.colType, Me.colSize, Me.colStyle, Me.colClass, Me.colVelocity, Me.colPower, Me.colTotalEfficiency, Me.colStaticEfficiency, Me.colSoundLevel, Me.colSpeed, Me.colFrame, Me.colRating, Me.colSFP, Me.colWOV_Usage, Me.colHz, Me.colPoles, Me.colErP})
		Me.trResults.ContextMenuStrip = Me.ContextMenuStripGrid
		Me.trResults.Dock = System.Windows.Forms.DockStyle.Fill
		Me.trResults.Font = New System.Drawing.Font("Tahoma", 8.25!)
		Me.trResults.Location = New System.Drawing.Point(0, 339)
		Me.trResults.Name = "trResults"
		Me.trResults.OptionsBehavior.Editable = False
		Me.trResults.OptionsSelection.EnableAppearanceFocusedCell = False
		Me.trResults.OptionsView.ShowFocusedFrame = False
		Me.trResults.OptionsView.ShowSummaryFooter = True
		Me.trResults.Size = New System.Drawing.Size(1277, 383)
		Me.trResults.TabIndex = 33
		'
		'colModel
		'
		Me.colModel.Caption = "Model"
		Me.colModel.FieldName = "colModel"
		Me.colModel.Name = "colModel"
		Me.colModel.Visible = True
		Me.colModel.VisibleIndex = 0
		'
		'colType
		'
		Me.colType.Caption = "Type"
		Me.colType.FieldName = "colType"
		Me.colType.Name = "colType"
		Me.colType.Visible = True
		Me.colType.VisibleIndex = 1
		'
		'colSize
		'
		Me.colSize.Caption = "Size"
		Me.colSize.FieldName = "colSize"
		Me.colSize.Name = "colSize"
		Me.colSize.Visible = True
		Me.colSize.VisibleIndex = 2
		'
		'colStyle
		'
		Me.colStyle.Caption = "Style"
		Me.colStyle.FieldName = "colStyle"
		Me.colStyle.Name = "colStyle"
		Me.colStyle.Visible = True
		Me.colStyle.VisibleIndex = 3
		'
		'colClass
		'
		Me.colClass.Caption = "Class"
		Me.colClass.FieldName = "colClass"
		Me.colClass.Name = "colClass"
		Me.colClass.Visible = True
		Me.colClass.VisibleIndex = 4
		'
		'colVelocity
		'
		Me.colVelocity.Caption = "Velocity"
		Me.colVelocity.FieldName = "colVelocity"
		Me.colVelocity.Name = "colVelocity"
		Me.colVelocity.Visible = True
		Me.colVelocity.VisibleIndex = 5
		'
		'colPower
		'
		Me.colPower.Caption = "Power"
		Me.colPower.FieldName = "colPower"
		Me.colPower.Name = "colPower"
		Me.colPower.Visible = True
		Me.colPower.VisibleIndex = 6
		'
		'colTotalEfficiency
		'
		Me.colTotalEfficiency.Caption = "Total Eff"
		Me.colTotalEfficiency.FieldName = "colTotalEfficiency"
		Me.colTotalEfficiency.Name = "colTotalEfficiency"
		Me.colTotalEfficiency.Visible = True
		Me.colTotalEfficiency.VisibleIndex = 8
		Me.colTotalEfficiency.Width = 95
		'
		'colStaticEfficiency
		'
		Me.colStaticEfficiency.Caption = "Static Eff"
		Me.colStaticEfficiency.FieldName = "colStaticEfficiency"
		Me.colStaticEfficiency.Name = "colStaticEfficiency"
		Me.colStaticEfficiency.Visible = True
		Me.colStaticEfficiency.VisibleIndex = 9
		Me.colStaticEfficiency.Width = 95
		'
		'colSoundLevel
		'
		Me.colSoundLevel.Caption = "dB(A)"
		Me.colSoundLevel.FieldName = "colSoundLevel"
		Me.colSoundLevel.Name = "colSoundLevel"
		Me.colSoundLevel.Visible = True
		Me.colSoundLevel.VisibleIndex = 10
		'
		'colSpeed
		'
		Me.colSpeed.Caption = "Speed"
		Me.colSpeed.FieldName = "colSpeed"
		Me.colSpeed.Name = "colSpeed"
		Me.colSpeed.Visible = True
		Me.colSpeed.VisibleIndex = 11
		'
		'colFrame
		'
		Me.colFrame.Caption = "Frame"
		Me.colFrame.FieldName = "colFrame"
		Me.colFrame.Name = "colFrame"
		Me.colFrame.Visible = True
		Me.colFrame.VisibleIndex = 12
		'
		'colRating
		'
		Me.colRating.Caption = "Rating"
		Me.colRating.FieldName = "colRating"
		Me.colRating.Name = "colRating"
		Me.colRating.Visible = True
		Me.colRating.VisibleIndex = 13
		'
		'colSFP
		'
		Me.colSFP.Caption = "SFP"
		Me.colSFP.FieldName = "colSFP"
		Me.colSFP.Name = "colSFP"
		Me.colSFP.Visible = True
		Me.colSFP.VisibleIndex = 7
		'
		'colWOV_Usage
		'
		Me.colWOV_Usage.Caption = "Usage Factor (%)"
		Me.colWOV_Usage.FieldName = "colWOV_Usage"
		Me.colWOV_Usage.Name = "colWOV_Usage"
		Me.colWOV_Usage.Visible = True
		Me.colWOV_Usage.VisibleIndex = 16
		Me.colWOV_Usage.Width = 100
		'
		'colHz
		'
		Me.colHz.Caption = "Hz"
		Me.colHz.FieldName = "colHz"
		Me.colHz.Name = "colHz"
		Me.colHz.UnboundType = DevExpress.XtraTreeList.Data.UnboundColumnType.String
		Me.colHz.Visible = True
		Me.colHz.VisibleIndex = 15
		Me.colHz.Width = 50
		'
		'colPoles
		'
		Me.colPoles.Caption = "Pole"
		Me.colPoles.FieldName = "colPoles"
		Me.colPoles.Name = "colPoles"
		Me.colPoles.Visible = True
		Me.colPoles.VisibleIndex = 14
		'
		'colErP
		'
		Me.colErP.Caption = "ErP"
		Me.colErP.FieldName = "colErP"
		Me.colErP.Name = "colErP"
		Me.colErP.Visible = True
		Me.colErP.VisibleIndex = 17
		'
		'ContextMenuStripGrid
		'
		Me.ContextMenuStripGrid.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShowErPDebugToolStripMenuItem})
		Me.ContextMenuStripGrid.Name = "ContextMenuStripGrid"
		Me.ContextMenuStripGrid.Size = New System.Drawing.Size(162, 26)
		'
		'ShowErPDebugToolStripMenuItem
		'
		Me.ShowErPDebugToolStripMenuItem.Name = "ShowErPDebugToolStripMenuItem"
		Me.ShowErPDebugToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
		Me.ShowErPDebugToolStripMenuItem.Text = "Show ErP Debug"
		'
		'pnlSelectingCentrifugal
		'
		Me.pnlSelectingCentrifugal.Controls.Add(Me.LoadingCircle1)
		Me.pnlSelectingCentrifugal.Controls.Add(Me.lblEscapeLabel)
		Me.pnlSelectingCentrifugal.Controls.Add(Me.lblSearching)
		Me.pnlSelectingCentrifugal.Location = New System.Drawing.Point(18, 609)
		Me.pnlSelectingCentrifugal.Name = "pnlSelectingCentrifugal"
		Me.pnlSelectingCentrifugal.Size = New System.Drawing.Size(314, 78)
		Me.pnlSelectingCentrifugal.TabIndex = 40
		Me.pnlSelectingCentrifugal.Visible = False
		'
		'LoadingCircle1
		'
		Me.LoadingCircle1.Active = True
		Me.LoadingCircle1.Color = System.Drawing.Color.DarkGray
		Me.LoadingCircle1.InnerCircleRadius = 5
		Me.LoadingCircle1.Location = New System.Drawing.Point(120, 5)
		Me.LoadingCircle1.Name = "LoadingCircle1"
		Me.LoadingCircle1.NumberSpoke = 12
		Me.LoadingCircle1.OuterCircleRadius = 11
		Me.LoadingCircle1.RotationSpeed = 100
		Me.LoadingCircle1.Size = New System.Drawing.Size(75, 33)
		Me.LoadingCircle1.SpokeThickness = 2
		Me.LoadingCircle1.StylePreset = MRG.Controls.UI.LoadingCircle.StylePresets.MacOSX
		Me.LoadingCircle1.TabIndex = 3
		Me.LoadingCircle1.Text = "LoadingCircle1"
		'
		'lblEscapeLabel
		'
		Me.lblEscapeLabel.Location = New System.Drawing.Point(77, 57)
		Me.lblEscapeLabel.Name = "lblEscapeLabel"
		Me.lblEscapeLabel.Size = New System.Drawing.Size(159, 13)
		Me.lblEscapeLabel.TabIndex = 1
		Me.lblEscapeLabel.Text = "(Please press ""Escape"" to cancel)"
		Me.lblEscapeLabel.Visible = False
		'
		'lblSearching
		'
		Me.lblSearching.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
		Me.lblSearching.Location = New System.Drawing.Point(129, 38)
		Me.lblSearching.Name = "lblSearching"
		Me.lblSearching.Size = New System.Drawing.Size(56, 13)
		Me.lblSearching.TabIndex = 0
		Me.lblSearching.Text = "Searching"
		'
		'pnlInput
		'
		Me.pnlInput.Controls.Add(Me.grpOutletSize)
		Me.pnlInput.Controls.Add(Me.grpFanStyles)
		Me.pnlInput.Controls.Add(Me.grpHanding)
		Me.pnlInput.Controls.Add(Me.grpPlenumSize)
		Me.pnlInput.Controls.Add(Me.grpProducts)
		Me.pnlInput.Controls.Add(Me.grpDesign)
		Me.pnlInput.Controls.Add(Me.grpMotor)
		Me.pnlInput.Controls.Add(Me.grpBearingLoad)
		Me.pnlInput.Controls.Add(Me.grpDrive)
		Me.pnlInput.Controls.Add(Me.grpArrangement)
		Me.pnlInput.Controls.Add(Me.grpOptions)
		Me.pnlInput.Controls.Add(Me.grpFanDuty)
		Me.pnlInput.Controls.Add(Me.grpMinClass)
		Me.pnlInput.Controls.Add(Me.grpPressure)
		Me.pnlInput.Controls.Add(Me.grpOutletBasis)
		Me.pnlInput.Controls.Add(Me.grpSoundCorrection)
		Me.pnlInput.Dock = System.Windows.Forms.DockStyle.Top
		Me.pnlInput.Location = New System.Drawing.Point(0, 29)
		Me.pnlInput.Name = "pnlInput"
		Me.pnlInput.Size = New System.Drawing.Size(1277, 310)
		Me.pnlInput.TabIndex = 45
		'
		'grpOutletSize
		'
		Me.grpOutletSize.Controls.Add(Me.lblOutletMM2)
		Me.grpOutletSize.Controls.Add(Me.lblOutletX)
		Me.grpOutletSize.Controls.Add(Me.txtOutletWidth)
		Me.grpOutletSize.Controls.Add(Me.lblOutetLenghWidthNote)
		Me.grpOutletSize.Controls.Add(Me.txtOutletLength)
		Me.grpOutletSize.Controls.Add(Me.chkOutletRectangular)
		Me.grpOutletSize.Controls.Add(Me.chkOutletRound)
		Me.grpOutletSize.Controls.Add(Me.lblOutletMM)
		Me.grpOutletSize.Controls.Add(Me.txtOutletDiameter)
		Me.grpOutletSize.Location = New System.Drawing.Point(1009, 145)
		Me.grpOutletSize.Margin = New System.Windows.Forms.Padding(0)
		Me.grpOutletSize.Name = "grpOutletSize"
		Me.grpOutletSize.Size = New System.Drawing.Size(227, 161)
		Me.grpOutletSize.TabIndex = 61
		Me.grpOutletSize.Text = "Outlet Size"
		'
		'lblOutletMM2
		'
		Me.lblOutletMM2.AutoSize = True
		Me.lblOutletMM2.Location = New System.Drawing.Point(186, 126)
		Me.lblOutletMM2.Name = "lblOutletMM2"
		Me.lblOutletMM2.Size = New System.Drawing.Size(25, 13)
		Me.lblOutletMM2.TabIndex = 17
		Me.lblOutletMM2.Text = "mm"
		'
		'lblOutletX
		'
		Me.lblOutletX.Location = New System.Drawing.Point(103, 125)
		Me.lblOutletX.Name = "lblOutletX"
		Me.lblOutletX.Size = New System.Drawing.Size(6, 13)
		Me.lblOutletX.TabIndex = 16
		Me.lblOutletX.Text = "x"
		'
		'txtOutletWidth
		'
		Me.txtOutletWidth.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
		Me.txtOutletWidth.Enabled = False
		Me.txtOutletWidth.EnterMoveNextControl = True
		Me.txtOutletWidth.Location = New System.Drawing.Point(117, 122)
		Me.txtOutletWidth.MenuManager = Me.BarManager1
		Me.txtOutletWidth.Name = "txtOutletWidth"
		Me.txtOutletWidth.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("txtOutletWidth.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, "", Nothing, Nothing, True)})
		Me.txtOutletWidth.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
		Me.txtOutletWidth.Size = New System.Drawing.Size(66, 22)
		Me.txtOutletWidth.TabIndex = 15
		'
		'lblOutetLenghWidthNote
		'
		Me.lblOutetLenghWidthNote.AutoSize = True
		Me.lblOutetLenghWidthNote.Location = New System.Drawing.Point(26, 97)
		Me.lblOutetLenghWidthNote.Name = "lblOutetLenghWidthNote"
		Me.lblOutetLenghWidthNote.Size = New System.Drawing.Size(140, 13)
		Me.lblOutetLenghWidthNote.TabIndex = 14
		Me.lblOutetLenghWidthNote.Text = "Length (mm) x Width (mm)"
		'
		'txtOutletLength
		'
		Me.txtOutletLength.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
		Me.txtOutletLength.Enabled = False
		Me.txtOutletLength.EnterMoveNextControl = True
		Me.txtOutletLength.Location = New System.Drawing.Point(29, 122)
		Me.txtOutletLength.MenuManager = Me.BarManager1
		Me.txtOutletLength.Name = "txtOutletLength"
		Me.txtOutletLength.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("txtOutletLength.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject2, "", Nothing, Nothing, True)})
		Me.txtOutletLength.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
		Me.txtOutletLength.Size = New System.Drawing.Size(66, 22)
		Me.txtOutletLength.TabIndex = 13
		'
		'chkOutletRectangular
		'
		Me.chkOutletRectangular.Location = New System.Drawing.Point(9, 73)
		Me.chkOutletRectangular.MenuManager = Me.BarManager1
		Me.chkOutletRectangular.Name = "chkOutletRectangular"
		Me.chkOutletRectangular.Properties.Caption = "Rectangular"
		Me.chkOutletRectangular.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Radio
		Me.chkOutletRectangular.Properties.RadioGroupIndex = 0
		Me.chkOutletRectangular.Size = New System.Drawing.Size(82, 19)
		Me.chkOutletRectangular.TabIndex = 12
		Me.chkOutletRectangular.TabStop = False
		'
		'chkOutletRound
		'
		Me.chkOutletRound.EditValue = True
		Me.chkOutletRound.Location = New System.Drawing.Point(9, 36)
		Me.chkOutletRound.MenuManager = Me.BarManager1
		Me.chkOutletRound.Name = "chkOutletRound"
		Me.chkOutletRound.Properties.Caption = "Round"
		Me.chkOutletRound.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Radio
		Me.chkOutletRound.Properties.RadioGroupIndex = 0
		Me.chkOutletRound.Size = New System.Drawing.Size(82, 19)
		Me.chkOutletRound.TabIndex = 11
		'
		'lblOutletMM
		'
		Me.lblOutletMM.AutoSize = True
		Me.lblOutletMM.Location = New System.Drawing.Point(186, 39)
		Me.lblOutletMM.Name = "lblOutletMM"
		Me.lblOutletMM.Size = New System.Drawing.Size(25, 13)
		Me.lblOutletMM.TabIndex = 10
		Me.lblOutletMM.Text = "mm"
		'
		'txtOutletDiameter
		'
		Me.txtOutletDiameter.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
		Me.txtOutletDiameter.EnterMoveNextControl = True
		Me.txtOutletDiameter.Location = New System.Drawing.Point(117, 35)
		Me.txtOutletDiameter.MenuManager = Me.BarManager1
		Me.txtOutletDiameter.Name = "txtOutletDiameter"
		Me.txtOutletDiameter.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("txtOutletDiameter.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject3, "", Nothing, Nothing, True)})
		Me.txtOutletDiameter.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
		Me.txtOutletDiameter.Size = New System.Drawing.Size(66, 22)
		Me.txtOutletDiameter.TabIndex = 9
		'
		'grpFanStyles
		'
		Me.grpFanStyles.Location = New System.Drawing.Point(392, 144)
		Me.grpFanStyles.Name = "grpFanStyles"
		Me.grpFanStyles.Size = New System.Drawing.Size(87, 162)
		Me.grpFanStyles.TabIndex = 49
		Me.grpFanStyles.Text = "Min. Style"
		'
		'grpHanding
		'
		Me.grpHanding.Controls.Add(Me.lbl360)
		Me.grpHanding.Controls.Add(Me.lbl270)
		Me.grpHanding.Controls.Add(Me.lbl180)
		Me.grpHanding.Controls.Add(Me.lbl90)
		Me.grpHanding.Controls.Add(Me.lblCCW)
		Me.grpHanding.Controls.Add(Me.lblCW)
		Me.grpHanding.Controls.Add(Me.btnCW180)
		Me.grpHanding.Controls.Add(Me.btnCCW90)
		Me.grpHanding.Controls.Add(Me.btnCCW180)
		Me.grpHanding.Controls.Add(Me.btnCW270)
		Me.grpHanding.Controls.Add(Me.btnCCW270)
		Me.grpHanding.Controls.Add(Me.btnCW360)
		Me.grpHanding.Controls.Add(Me.btnCCW360)
		Me.grpHanding.Controls.Add(Me.btnCW90)
		Me.grpHanding.Location = New System.Drawing.Point(863, 3)
		Me.grpHanding.Margin = New System.Windows.Forms.Padding(0)
		Me.grpHanding.Name = "grpHanding"
		Me.grpHanding.Size = New System.Drawing.Size(143, 303)
		Me.grpHanding.TabIndex = 57
		Me.grpHanding.Text = "Handing"
		'
		'lbl360
		'
		Me.lbl360.Location = New System.Drawing.Point(5, 231)
		Me.lbl360.Name = "lbl360"
		Me.lbl360.Size = New System.Drawing.Size(23, 13)
		Me.lbl360.TabIndex = 17
		Me.lbl360.Text = "360°"
		'
		'lbl270
		'
		Me.lbl270.Location = New System.Drawing.Point(5, 177)
		Me.lbl270.Name = "lbl270"
		Me.lbl270.Size = New System.Drawing.Size(23, 13)
		Me.lbl270.TabIndex = 16
		Me.lbl270.Text = "270°"
		'
		'lbl180
		'
		Me.lbl180.Location = New System.Drawing.Point(5, 120)
		Me.lbl180.Name = "lbl180"
		Me.lbl180.Size = New System.Drawing.Size(23, 13)
		Me.lbl180.TabIndex = 15
		Me.lbl180.Text = "180°"
		'
		'lbl90
		'
		Me.lbl90.Location = New System.Drawing.Point(10, 65)
		Me.lbl90.Name = "lbl90"
		Me.lbl90.Size = New System.Drawing.Size(17, 13)
		Me.lbl90.TabIndex = 14
		Me.lbl90.Text = "90°"
		'
		'lblCCW
		'
		Me.lblCCW.Location = New System.Drawing.Point(101, 32)
		Me.lblCCW.Name = "lblCCW"
		Me.lblCCW.Size = New System.Drawing.Size(24, 13)
		Me.lblCCW.TabIndex = 13
		Me.lblCCW.Text = "CCW"
		'
		'lblCW
		'
		Me.lblCW.Location = New System.Drawing.Point(48, 32)
		Me.lblCW.Name = "lblCW"
		Me.lblCW.Size = New System.Drawing.Size(17, 13)
		Me.lblCW.TabIndex = 12
		Me.lblCW.Text = "CW"
		'
		'btnCW180
		'
		Me.btnCW180.GroupIndex = 3
		Me.btnCW180.Image = My.Resources.Resources.Bare_Shaft_CW_180
		Me.btnCW180.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
		Me.btnCW180.Location = New System.Drawing.Point(35, 101)
		Me.btnCW180.Name = "btnCW180"
		Me.btnCW180.Size = New System.Drawing.Size(45, 45)
		Me.btnCW180.TabIndex = 18
		Me.btnCW180.TabStop = False
		Me.btnCW180.Tag = "CW180"
		Me.btnCW180.Text = "CheckButton8"
		'
		'btnCCW90
		'
		Me.btnCCW90.GroupIndex = 3
		Me.btnCCW90.Image = My.Resources.Resources.Bare_Shaft_CCW_90
		Me.btnCCW90.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
		Me.btnCCW90.Location = New System.Drawing.Point(91, 45)
		Me.btnCCW90.Name = "btnCCW90"
		Me.btnCCW90.Size = New System.Drawing.Size(45, 45)
		Me.btnCCW90.TabIndex = 21
		Me.btnCCW90.TabStop = False
		Me.btnCCW90.Tag = "CCW90"
		Me.btnCCW90.Text = "CheckButton7"
		'
		'btnCCW180
		'
		Me.btnCCW180.GroupIndex = 3
		Me.btnCCW180.Image = My.Resources.Resources.Bare_Shaft_CCW_180
		Me.btnCCW180.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
		Me.btnCCW180.Location = New System.Drawing.Point(91, 101)
		Me.btnCCW180.Name = "btnCCW180"
		Me.btnCCW180.Size = New System.Drawing.Size(45, 45)
		Me.btnCCW180.TabIndex = 22
		Me.btnCCW180.TabStop = False
		Me.btnCCW180.Tag = "CCW180"
		Me.btnCCW180.Text = "CheckButton6"
		'
		'btnCW270
		'
		Me.btnCW270.GroupIndex = 3
		Me.btnCW270.Image = My.Resources.Resources.Bare_Shaft_CW_270
		Me.btnCW270.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
		Me.btnCW270.Location = New System.Drawing.Point(35, 157)
		Me.btnCW270.Name = "btnCW270"
		Me.btnCW270.Size = New System.Drawing.Size(45, 45)
		Me.btnCW270.TabIndex = 19
		Me.btnCW270.TabStop = False
		Me.btnCW270.Tag = "CW270"
		Me.btnCW270.Text = "CheckButton5"
		'
		'btnCCW270
		'
		Me.btnCCW270.GroupIndex = 3
		Me.btnCCW270.Image = My.Resources.Resources.Bare_Shaft_CCW_270
		Me.btnCCW270.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
		Me.btnCCW270.Location = New System.Drawing.Point(91, 157)
		Me.btnCCW270.Name = "btnCCW270"
		Me.btnCCW270.Size = New System.Drawing.Size(45, 45)
		Me.btnCCW270.TabIndex = 23
		Me.btnCCW270.TabStop = False
		Me.btnCCW270.Tag = "CCW270"
		Me.btnCCW270.Text = "CheckButton4"
		'
		'btnCW360
		'
		Me.btnCW360.GroupIndex = 3
		Me.btnCW360.Image = My.Resources.Resources.Bare_Shaft_CW_360
		Me.btnCW360.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
		Me.btnCW360.Location = New System.Drawing.Point(35, 213)
		Me.btnCW360.Name = "btnCW360"
		Me.btnCW360.Size = New System.Drawing.Size(45, 45)
		Me.btnCW360.TabIndex = 20
		Me.btnCW360.TabStop = False
		Me.btnCW360.Tag = "CW360"
		Me.btnCW360.Text = "CheckButton3"
		'
		'btnCCW360
		'
		Me.btnCCW360.GroupIndex = 3
		Me.btnCCW360.Image = My.Resources.Resources.Bare_Shaft_CCW_360
		Me.btnCCW360.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
		Me.btnCCW360.Location = New System.Drawing.Point(91, 213)
		Me.btnCCW360.Name = "btnCCW360"
		Me.btnCCW360.Size = New System.Drawing.Size(45, 45)
		Me.btnCCW360.TabIndex = 24
		Me.btnCCW360.TabStop = False
		Me.btnCCW360.Tag = "CCW360"
		Me.btnCCW360.Text = "CheckButton2"
		'
		'btnCW90
		'
		Me.btnCW90.Checked = True
		Me.btnCW90.GroupIndex = 3
		Me.btnCW90.Image = My.Resources.Resources.Bare_Shaft_CW_90
		Me.btnCW90.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
		Me.btnCW90.Location = New System.Drawing.Point(35, 45)
		Me.btnCW90.Name = "btnCW90"
		Me.btnCW90.Size = New System.Drawing.Size(45, 45)
		Me.btnCW90.TabIndex = 17
		Me.btnCW90.Tag = "CW90"
		Me.btnCW90.Text = "CheckButton1"
		'
		'grpPlenumSize
		'
		Me.grpPlenumSize.Controls.Add(Me.picPlenum)
		Me.grpPlenumSize.Controls.Add(Me.lblPlenumMM3)
		Me.grpPlenumSize.Controls.Add(Me.lblPlenumMM2)
		Me.grpPlenumSize.Controls.Add(Me.lblPlenumMM1)
		Me.grpPlenumSize.Controls.Add(Me.lblPlenumL)
		Me.grpPlenumSize.Controls.Add(Me.lblPlenumH)
		Me.grpPlenumSize.Controls.Add(Me.lblPlenumW)
		Me.grpPlenumSize.Controls.Add(Me.txtPlenumLength)
		Me.grpPlenumSize.Controls.Add(Me.txtPlenumHeight)
		Me.grpPlenumSize.Controls.Add(Me.txtPlenumWidth)
		Me.grpPlenumSize.Location = New System.Drawing.Point(1009, 3)
		Me.grpPlenumSize.Margin = New System.Windows.Forms.Padding(0)
		Me.grpPlenumSize.Name = "grpPlenumSize"
		Me.grpPlenumSize.Size = New System.Drawing.Size(227, 139)
		Me.grpPlenumSize.TabIndex = 60
		Me.grpPlenumSize.Text = "Plenum Size"
		'
		'picPlenum
		'
		Me.picPlenum.Image = My.Resources.Resources.plenum
		Me.picPlenum.Location = New System.Drawing.Point(152, 51)
		Me.picPlenum.Name = "picPlenum"
		Me.picPlenum.Size = New System.Drawing.Size(57, 57)
		Me.picPlenum.TabIndex = 11
		Me.picPlenum.TabStop = False
		'
		'lblPlenumMM3
		'
		Me.lblPlenumMM3.AutoSize = True
		Me.lblPlenumMM3.Location = New System.Drawing.Point(113, 90)
		Me.lblPlenumMM3.Name = "lblPlenumMM3"
		Me.lblPlenumMM3.Size = New System.Drawing.Size(25, 13)
		Me.lblPlenumMM3.TabIndex = 10
		Me.lblPlenumMM3.Text = "mm"
		'
		'lblPlenumMM2
		'
		Me.lblPlenumMM2.AutoSize = True
		Me.lblPlenumMM2.Location = New System.Drawing.Point(113, 64)
		Me.lblPlenumMM2.Name = "lblPlenumMM2"
		Me.lblPlenumMM2.Size = New System.Drawing.Size(25, 13)
		Me.lblPlenumMM2.TabIndex = 9
		Me.lblPlenumMM2.Text = "mm"
		'
		'lblPlenumMM1
		'
		Me.lblPlenumMM1.AutoSize = True
		Me.lblPlenumMM1.Location = New System.Drawing.Point(113, 38)
		Me.lblPlenumMM1.Name = "lblPlenumMM1"
		Me.lblPlenumMM1.Size = New System.Drawing.Size(25, 13)
		Me.lblPlenumMM1.TabIndex = 8
		Me.lblPlenumMM1.Text = "mm"
		'
		'lblPlenumL
		'
		Me.lblPlenumL.AutoSize = True
		Me.lblPlenumL.Location = New System.Drawing.Point(8, 90)
		Me.lblPlenumL.Name = "lblPlenumL"
		Me.lblPlenumL.Size = New System.Drawing.Size(12, 13)
		Me.lblPlenumL.TabIndex = 7
		Me.lblPlenumL.Text = "L"
		'
		'lblPlenumH
		'
		Me.lblPlenumH.AutoSize = True
		Me.lblPlenumH.Location = New System.Drawing.Point(8, 64)
		Me.lblPlenumH.Name = "lblPlenumH"
		Me.lblPlenumH.Size = New System.Drawing.Size(15, 13)
		Me.lblPlenumH.TabIndex = 6
		Me.lblPlenumH.Text = "H"
		'
		'lblPlenumW
		'
		Me.lblPlenumW.AutoSize = True
		Me.lblPlenumW.Location = New System.Drawing.Point(8, 38)
		Me.lblPlenumW.Name = "lblPlenumW"
		Me.lblPlenumW.Size = New System.Drawing.Size(18, 13)
		Me.lblPlenumW.TabIndex = 5
		Me.lblPlenumW.Text = "W"
		'
		'txtPlenumLength
		'
		Me.txtPlenumLength.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
		Me.txtPlenumLength.EnterMoveNextControl = True
		Me.txtPlenumLength.Location = New System.Drawing.Point(41, 87)
		Me.txtPlenumLength.MenuManager = Me.BarManager1
		Me.txtPlenumLength.Name = "txtPlenumLength"
		Me.txtPlenumLength.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("txtPlenumLength.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject4, "", Nothing, Nothing, True)})
		Me.txtPlenumLength.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
		Me.txtPlenumLength.Size = New System.Drawing.Size(66, 22)
		Me.txtPlenumLength.TabIndex = 4
		'
		'txtPlenumHeight
		'
		Me.txtPlenumHeight.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
		Me.txtPlenumHeight.EnterMoveNextControl = True
		Me.txtPlenumHeight.Location = New System.Drawing.Point(41, 60)
		Me.txtPlenumHeight.MenuManager = Me.BarManager1
		Me.txtPlenumHeight.Name = "txtPlenumHeight"
		Me.txtPlenumHeight.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("txtPlenumHeight.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, "", Nothing, Nothing, True)})
		Me.txtPlenumHeight.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
		Me.txtPlenumHeight.Size = New System.Drawing.Size(66, 22)
		Me.txtPlenumHeight.TabIndex = 3
		'
		'txtPlenumWidth
		'
		Me.txtPlenumWidth.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
		Me.txtPlenumWidth.EnterMoveNextControl = True
		Me.txtPlenumWidth.Location = New System.Drawing.Point(41, 34)
		Me.txtPlenumWidth.MenuManager = Me.BarManager1
		Me.txtPlenumWidth.Name = "txtPlenumWidth"
		Me.txtPlenumWidth.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("txtPlenumWidth.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject6, "", Nothing, Nothing, True)})
		Me.txtPlenumWidth.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
		Me.txtPlenumWidth.Size = New System.Drawing.Size(66, 22)
		Me.txtPlenumWidth.TabIndex = 2
		'
		'grpProducts
		'
		Me.grpProducts.Controls.Add(Me.scrollProducts)
		Me.grpProducts.Location = New System.Drawing.Point(4, 3)
		Me.grpProducts.Name = "grpProducts"
		Me.grpProducts.Size = New System.Drawing.Size(81, 139)
		Me.grpProducts.TabIndex = 50
		Me.grpProducts.Text = "Products"
		'
		'scrollProducts
		'
		Me.scrollProducts.Dock = System.Windows.Forms.DockStyle.Fill
		Me.scrollProducts.Location = New System.Drawing.Point(2, 22)
		Me.scrollProducts.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
		Me.scrollProducts.Name = "scrollProducts"
		Me.scrollProducts.Size = New System.Drawing.Size(77, 115)
		Me.scrollProducts.TabIndex = 0
		'
		'grpDesign
		'
		Me.grpDesign.Controls.Add(Me.tblDesign)
		Me.grpDesign.Location = New System.Drawing.Point(740, 3)
		Me.grpDesign.Name = "grpDesign"
		Me.grpDesign.Size = New System.Drawing.Size(120, 303)
		Me.grpDesign.TabIndex = 58
		Me.grpDesign.Text = "Design"
		'
		'tblDesign
		'
		Me.tblDesign.AutoSize = True
		Me.tblDesign.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.tblDesign.ColumnCount = 1
		Me.tblDesign.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
		Me.tblDesign.Controls.Add(Me.btnTriFrame, 0, 6)
		Me.tblDesign.Controls.Add(Me.btnSingleScroll, 0, 0)
		Me.tblDesign.Controls.Add(Me.btnTwinFrame, 0, 3)
		Me.tblDesign.Controls.Add(Me.btnTwinScroll, 0, 2)
		Me.tblDesign.Controls.Add(Me.btnSingleFrame, 0, 1)
		Me.tblDesign.Controls.Add(Me.btnSingleSupport, 0, 4)
		Me.tblDesign.Controls.Add(Me.btnSmokespill, 0, 5)
		Me.tblDesign.Location = New System.Drawing.Point(4, 22)
		Me.tblDesign.Margin = New System.Windows.Forms.Padding(2)
		Me.tblDesign.Name = "tblDesign"
		Me.tblDesign.RowCount = 7
		Me.tblDesign.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 54.0!))
		Me.tblDesign.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 54.0!))
		Me.tblDesign.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 54.0!))
		Me.tblDesign.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 54.0!))
		Me.tblDesign.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 54.0!))
		Me.tblDesign.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 54.0!))
		Me.tblDesign.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 54.0!))
		Me.tblDesign.Size = New System.Drawing.Size(112, 378)
		Me.tblDesign.TabIndex = 17
		'
		'btnTriFrame
		'
		Me.btnTriFrame.Dock = System.Windows.Forms.DockStyle.Fill
		Me.btnTriFrame.GroupIndex = 2
		Me.btnTriFrame.Image = My.Resources.Resources.bn_c3
		Me.btnTriFrame.ImageLocation = DevExpress.XtraEditors.ImageLocation.TopCenter
		Me.btnTriFrame.Location = New System.Drawing.Point(1, 325)
		Me.btnTriFrame.Margin = New System.Windows.Forms.Padding(1)
		Me.btnTriFrame.Name = "btnTriFrame"
		Me.btnTriFrame.Size = New System.Drawing.Size(110, 52)
		Me.btnTriFrame.TabIndex = 19
		Me.btnTriFrame.TabStop = False
		Me.btnTriFrame.Tag = "TriFrame"
		Me.btnTriFrame.Text = "Triple Frame"
		'
		'btnSingleScroll
		'
		Me.btnSingleScroll.Dock = System.Windows.Forms.DockStyle.Fill
		Me.btnSingleScroll.GroupIndex = 2
		Me.btnSingleScroll.Image = My.Resources.Resources.bn_s11
		Me.btnSingleScroll.ImageLocation = DevExpress.XtraEditors.ImageLocation.TopCenter
		Me.btnSingleScroll.Location = New System.Drawing.Point(1, 1)
		Me.btnSingleScroll.Margin = New System.Windows.Forms.Padding(1)
		Me.btnSingleScroll.Name = "btnSingleScroll"
		Me.btnSingleScroll.Size = New System.Drawing.Size(110, 52)
		Me.btnSingleScroll.TabIndex = 13
		Me.btnSingleScroll.TabStop = False
		Me.btnSingleScroll.Tag = "SingleScroll"
		Me.btnSingleScroll.Text = "Single Scroll"
		'
		'btnTwinFrame
		'
		Me.btnTwinFrame.Dock = System.Windows.Forms.DockStyle.Fill
		Me.btnTwinFrame.GroupIndex = 2
		Me.btnTwinFrame.Image = My.Resources.Resources.bn_c2
		Me.btnTwinFrame.ImageLocation = DevExpress.XtraEditors.ImageLocation.TopCenter
		Me.btnTwinFrame.Location = New System.Drawing.Point(1, 163)
		Me.btnTwinFrame.Margin = New System.Windows.Forms.Padding(1)
		Me.btnTwinFrame.Name = "btnTwinFrame"
		Me.btnTwinFrame.Size = New System.Drawing.Size(110, 52)
		Me.btnTwinFrame.TabIndex = 16
		Me.btnTwinFrame.TabStop = False
		Me.btnTwinFrame.Tag = "TwinFrame"
		Me.btnTwinFrame.Text = "Twin Frame"
		'
		'btnTwinScroll
		'
		Me.btnTwinScroll.Dock = System.Windows.Forms.DockStyle.Fill
		Me.btnTwinScroll.GroupIndex = 2
		Me.btnTwinScroll.Image = My.Resources.Resources.bn_s2
		Me.btnTwinScroll.ImageLocation = DevExpress.XtraEditors.ImageLocation.TopCenter
		Me.btnTwinScroll.Location = New System.Drawing.Point(1, 109)
		Me.btnTwinScroll.Margin = New System.Windows.Forms.Padding(1)
		Me.btnTwinScroll.Name = "btnTwinScroll"
		Me.btnTwinScroll.Size = New System.Drawing.Size(110, 52)
		Me.btnTwinScroll.TabIndex = 15
		Me.btnTwinScroll.TabStop = False
		Me.btnTwinScroll.Tag = "TwinScroll"
		Me.btnTwinScroll.Text = "Twin Scroll"
		'
		'btnSingleFrame
		'
		Me.btnSingleFrame.Checked = True
		Me.btnSingleFrame.Dock = System.Windows.Forms.DockStyle.Fill
		Me.btnSingleFrame.GroupIndex = 2
		Me.btnSingleFrame.Image = My.Resources.Resources.bn_c1
		Me.btnSingleFrame.ImageLocation = DevExpress.XtraEditors.ImageLocation.TopCenter
		Me.btnSingleFrame.Location = New System.Drawing.Point(1, 55)
		Me.btnSingleFrame.Margin = New System.Windows.Forms.Padding(1)
		Me.btnSingleFrame.Name = "btnSingleFrame"
		Me.btnSingleFrame.Size = New System.Drawing.Size(110, 52)
		Me.btnSingleFrame.TabIndex = 14
		Me.btnSingleFrame.Tag = "SingleFrame"
		Me.btnSingleFrame.Text = "Single Frame"
		'
		'btnSingleSupport
		'
		Me.btnSingleSupport.Dock = System.Windows.Forms.DockStyle.Fill
		Me.btnSingleSupport.GroupIndex = 2
		Me.btnSingleSupport.Image = My.Resources.Resources.bn_u3
		Me.btnSingleSupport.ImageLocation = DevExpress.XtraEditors.ImageLocation.TopCenter
		Me.btnSingleSupport.Location = New System.Drawing.Point(1, 217)
		Me.btnSingleSupport.Margin = New System.Windows.Forms.Padding(1)
		Me.btnSingleSupport.Name = "btnSingleSupport"
		Me.btnSingleSupport.Size = New System.Drawing.Size(110, 52)
		Me.btnSingleSupport.TabIndex = 17
		Me.btnSingleSupport.TabStop = False
		Me.btnSingleSupport.Tag = "SingleSupport"
		Me.btnSingleSupport.Text = "Single Support"
		'
		'btnSmokespill
		'
		Me.btnSmokespill.Dock = System.Windows.Forms.DockStyle.Fill
		Me.btnSmokespill.GroupIndex = 2
		Me.btnSmokespill.Image = My.Resources.Resources.bn_u3
		Me.btnSmokespill.ImageLocation = DevExpress.XtraEditors.ImageLocation.TopCenter
		Me.btnSmokespill.Location = New System.Drawing.Point(1, 271)
		Me.btnSmokespill.Margin = New System.Windows.Forms.Padding(1)
		Me.btnSmokespill.Name = "btnSmokespill"
		Me.btnSmokespill.Size = New System.Drawing.Size(110, 52)
		Me.btnSmokespill.TabIndex = 18
		Me.btnSmokespill.TabStop = False
		Me.btnSmokespill.Tag = "SingleUsmoke"
		Me.btnSmokespill.Text = "Smoke Spill"
		'
		'grpMotor
		'
		Me.grpMotor.Controls.Add(Me.txtServiceFactor)
		Me.grpMotor.Controls.Add(Me.cmbMotorBrand)
		Me.grpMotor.Controls.Add(Me.cmbHz)
		Me.grpMotor.Controls.Add(Me.lblServiceFactor)
		Me.grpMotor.Controls.Add(Me.lblPercent)
		Me.grpMotor.Location = New System.Drawing.Point(4, 144)
		Me.grpMotor.Name = "grpMotor"
		Me.grpMotor.Size = New System.Drawing.Size(308, 73)
		Me.grpMotor.TabIndex = 56
		Me.grpMotor.Text = "Motor "
		'
		'txtServiceFactor
		'
		Me.txtServiceFactor.Location = New System.Drawing.Point(238, 26)
		Me.txtServiceFactor.MenuManager = Me.BarManager1
		Me.txtServiceFactor.Name = "txtServiceFactor"
		Me.txtServiceFactor.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("txtServiceFactor.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject7, "", Nothing, Nothing, True)})
		Me.txtServiceFactor.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
		Me.txtServiceFactor.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
		Me.txtServiceFactor.Size = New System.Drawing.Size(53, 22)
		Me.txtServiceFactor.TabIndex = 45
		'
		'cmbMotorBrand
		'
		Me.cmbMotorBrand.Location = New System.Drawing.Point(5, 27)
		Me.cmbMotorBrand.MenuManager = Me.BarManager1
		Me.cmbMotorBrand.Name = "cmbMotorBrand"
		Me.cmbMotorBrand.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
		Me.cmbMotorBrand.Size = New System.Drawing.Size(133, 20)
		Me.cmbMotorBrand.TabIndex = 44
		'
		'cmbHz
		'
		Me.cmbHz.EditValue = "50 Hz"
		Me.cmbHz.Enabled = False
		Me.cmbHz.Location = New System.Drawing.Point(6, 49)
		Me.cmbHz.MenuManager = Me.BarManager1
		Me.cmbHz.Name = "cmbHz"
		Me.cmbHz.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
		Me.cmbHz.Properties.Items.AddRange(New Object() {"50 Hz", "60 Hz"})
		Me.cmbHz.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
		Me.cmbHz.Size = New System.Drawing.Size(58, 20)
		Me.cmbHz.TabIndex = 43
		Me.cmbHz.Visible = False
		'
		'lblServiceFactor
		'
		Me.lblServiceFactor.Location = New System.Drawing.Point(167, 30)
		Me.lblServiceFactor.Name = "lblServiceFactor"
		Me.lblServiceFactor.Size = New System.Drawing.Size(69, 13)
		Me.lblServiceFactor.TabIndex = 15
		Me.lblServiceFactor.Text = "Service Factor"
		'
		'lblPercent
		'
		Me.lblPercent.Location = New System.Drawing.Point(291, 30)
		Me.lblPercent.Name = "lblPercent"
		Me.lblPercent.Size = New System.Drawing.Size(11, 13)
		Me.lblPercent.TabIndex = 17
		Me.lblPercent.Text = "%"
		'
		'grpBearingLoad
		'
		Me.grpBearingLoad.Controls.Add(Me.radLight)
		Me.grpBearingLoad.Controls.Add(Me.radExtra)
		Me.grpBearingLoad.Controls.Add(Me.radMedium)
		Me.grpBearingLoad.Controls.Add(Me.radHeavy)
		Me.grpBearingLoad.Location = New System.Drawing.Point(644, 144)
		Me.grpBearingLoad.Name = "grpBearingLoad"
		Me.grpBearingLoad.Size = New System.Drawing.Size(95, 162)
		Me.grpBearingLoad.TabIndex = 53
		Me.grpBearingLoad.Text = "Bearing Load"
		'
		'radLight
		'
		Me.radLight.Location = New System.Drawing.Point(7, 132)
		Me.radLight.Name = "radLight"
		Me.radLight.Properties.Caption = "Light"
		Me.radLight.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Radio
		Me.radLight.Properties.RadioGroupIndex = 5
		Me.radLight.Size = New System.Drawing.Size(74, 19)
		Me.radLight.TabIndex = 25
		Me.radLight.TabStop = False
		Me.radLight.Visible = False
		'
		'radExtra
		'
		Me.radExtra.Location = New System.Drawing.Point(5, 54)
		Me.radExtra.Name = "radExtra"
		Me.radExtra.Properties.Caption = "Extra Heavy"
		Me.radExtra.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Radio
		Me.radExtra.Properties.RadioGroupIndex = 5
		Me.radExtra.Size = New System.Drawing.Size(85, 19)
		Me.radExtra.TabIndex = 28
		Me.radExtra.TabStop = False
		'
		'radMedium
		'
		Me.radMedium.EditValue = True
		Me.radMedium.Location = New System.Drawing.Point(5, 27)
		Me.radMedium.Name = "radMedium"
		Me.radMedium.Properties.Caption = "Medium"
		Me.radMedium.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Radio
		Me.radMedium.Properties.RadioGroupIndex = 5
		Me.radMedium.Size = New System.Drawing.Size(74, 19)
		Me.radMedium.TabIndex = 26
		'
		'radHeavy
		'
		Me.radHeavy.Location = New System.Drawing.Point(7, 107)
		Me.radHeavy.Name = "radHeavy"
		Me.radHeavy.Properties.Caption = "Heavy"
		Me.radHeavy.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Radio
		Me.radHeavy.Properties.RadioGroupIndex = 5
		Me.radHeavy.Size = New System.Drawing.Size(74, 19)
		Me.radHeavy.TabIndex = 27
		Me.radHeavy.TabStop = False
		Me.radHeavy.Visible = False
		'
		'grpDrive
		'
		Me.grpDrive.Controls.Add(Me.radDirect)
		Me.grpDrive.Controls.Add(Me.radBelt)
		Me.grpDrive.Controls.Add(Me.radNone)
		Me.grpDrive.Enabled = False
		Me.grpDrive.Location = New System.Drawing.Point(644, 3)
		Me.grpDrive.Name = "grpDrive"
		Me.grpDrive.Size = New System.Drawing.Size(95, 139)
		Me.grpDrive.TabIndex = 55
		Me.grpDrive.Text = "Drive"
		'
		'radDirect
		'
		Me.radDirect.Location = New System.Drawing.Point(6, 89)
		Me.radDirect.Name = "radDirect"
		Me.radDirect.Properties.Caption = "Direct"
		Me.radDirect.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Radio
		Me.radDirect.Properties.RadioGroupIndex = 1
		Me.radDirect.Size = New System.Drawing.Size(75, 19)
		Me.radDirect.TabIndex = 12
		Me.radDirect.TabStop = False
		'
		'radBelt
		'
		Me.radBelt.Location = New System.Drawing.Point(6, 58)
		Me.radBelt.Name = "radBelt"
		Me.radBelt.Properties.Caption = "Belt / VSD"
		Me.radBelt.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Radio
		Me.radBelt.Properties.RadioGroupIndex = 1
		Me.radBelt.Size = New System.Drawing.Size(75, 19)
		Me.radBelt.TabIndex = 11
		Me.radBelt.TabStop = False
		'
		'radNone
		'
		Me.radNone.EditValue = True
		Me.radNone.Enabled = False
		Me.radNone.Location = New System.Drawing.Point(6, 27)
		Me.radNone.Name = "radNone"
		Me.radNone.Properties.Caption = "None"
		Me.radNone.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Radio
		Me.radNone.Properties.RadioGroupIndex = 1
		Me.radNone.Size = New System.Drawing.Size(75, 19)
		Me.radNone.TabIndex = 10
		'
		'grpArrangement
		'
		Me.grpArrangement.Controls.Add(Me.btnPositionW)
		Me.grpArrangement.Controls.Add(Me.btnPositionZ)
		Me.grpArrangement.Controls.Add(Me.btnBareShaft)
		Me.grpArrangement.Location = New System.Drawing.Point(4, 219)
		Me.grpArrangement.Name = "grpArrangement"
		Me.grpArrangement.Size = New System.Drawing.Size(308, 87)
		Me.grpArrangement.TabIndex = 59
		Me.grpArrangement.Text = "Arrangement"
		'
		'btnPositionW
		'
		Me.btnPositionW.GroupIndex = 1
		Me.btnPositionW.Image = My.Resources.Resources.Position_W_CCW_90
		Me.btnPositionW.ImageLocation = DevExpress.XtraEditors.ImageLocation.TopCenter
		Me.btnPositionW.Location = New System.Drawing.Point(209, 26)
		Me.btnPositionW.Name = "btnPositionW"
		Me.btnPositionW.Size = New System.Drawing.Size(74, 55)
		Me.btnPositionW.TabIndex = 41
		Me.btnPositionW.TabStop = False
		Me.btnPositionW.Tag = "W"
		Me.btnPositionW.Text = "Position W"
		'
		'btnPositionZ
		'
		Me.btnPositionZ.GroupIndex = 1
		Me.btnPositionZ.Image = My.Resources.Resources.Position_Z_CCW_90
		Me.btnPositionZ.ImageLocation = DevExpress.XtraEditors.ImageLocation.TopCenter
		Me.btnPositionZ.Location = New System.Drawing.Point(113, 26)
		Me.btnPositionZ.Name = "btnPositionZ"
		Me.btnPositionZ.Size = New System.Drawing.Size(73, 55)
		Me.btnPositionZ.TabIndex = 40
		Me.btnPositionZ.TabStop = False
		Me.btnPositionZ.Tag = "Z"
		Me.btnPositionZ.Text = "Position Z"
		'
		'btnBareShaft
		'
		Me.btnBareShaft.Checked = True
		Me.btnBareShaft.GroupIndex = 1
		Me.btnBareShaft.Image = My.Resources.Resources.Bare_Shaft_CCW_90
		Me.btnBareShaft.ImageLocation = DevExpress.XtraEditors.ImageLocation.TopCenter
		Me.btnBareShaft.Location = New System.Drawing.Point(14, 26)
		Me.btnBareShaft.Name = "btnBareShaft"
		Me.btnBareShaft.Size = New System.Drawing.Size(74, 55)
		Me.btnBareShaft.TabIndex = 39
		Me.btnBareShaft.Tag = "BARE"
		Me.btnBareShaft.Text = "Bare Shaft"
		'
		'grpOptions
		'
		Me.grpOptions.Controls.Add(Me.txtAltitude)
		Me.grpOptions.Controls.Add(Me.txtTemp)
		Me.grpOptions.Controls.Add(Me.lblAltitudeUnit)
		Me.grpOptions.Controls.Add(Me.lblAltitude)
		Me.grpOptions.Controls.Add(Me.lblTemperatureUnit)
		Me.grpOptions.Controls.Add(Me.lblTemperature)
		Me.grpOptions.Location = New System.Drawing.Point(482, 3)
		Me.grpOptions.Name = "grpOptions"
		Me.grpOptions.Size = New System.Drawing.Size(160, 139)
		Me.grpOptions.TabIndex = 54
		Me.grpOptions.Text = "Options"
		'
		'txtAltitude
		'
		Me.txtAltitude.Location = New System.Drawing.Point(77, 64)
		Me.txtAltitude.MenuManager = Me.BarManager1
		Me.txtAltitude.Name = "txtAltitude"
		Me.txtAltitude.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("txtAltitude.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject8, "", Nothing, Nothing, True)})
		Me.txtAltitude.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
		Me.txtAltitude.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
		Me.txtAltitude.Size = New System.Drawing.Size(59, 22)
		Me.txtAltitude.TabIndex = 22
		'
		'txtTemp
		'
		Me.txtTemp.Location = New System.Drawing.Point(77, 36)
		Me.txtTemp.MenuManager = Me.BarManager1
		Me.txtTemp.Name = "txtTemp"
		Me.txtTemp.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
		Me.txtTemp.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("txtTemp.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject9, "", Nothing, Nothing, True)})
		Me.txtTemp.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
		Me.txtTemp.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
		Me.txtTemp.Size = New System.Drawing.Size(59, 22)
		Me.txtTemp.TabIndex = 21
		'
		'lblAltitudeUnit
		'
		Me.lblAltitudeUnit.Location = New System.Drawing.Point(141, 68)
		Me.lblAltitudeUnit.Name = "lblAltitudeUnit"
		Me.lblAltitudeUnit.Size = New System.Drawing.Size(8, 13)
		Me.lblAltitudeUnit.TabIndex = 26
		Me.lblAltitudeUnit.Text = "m"
		'
		'lblAltitude
		'
		Me.lblAltitude.Location = New System.Drawing.Point(9, 68)
		Me.lblAltitude.Name = "lblAltitude"
		Me.lblAltitude.Size = New System.Drawing.Size(37, 13)
		Me.lblAltitude.TabIndex = 25
		Me.lblAltitude.Text = "Altitude"
		'
		'lblTemperatureUnit
		'
		Me.lblTemperatureUnit.Location = New System.Drawing.Point(140, 41)
		Me.lblTemperatureUnit.Name = "lblTemperatureUnit"
		Me.lblTemperatureUnit.Size = New System.Drawing.Size(12, 13)
		Me.lblTemperatureUnit.TabIndex = 24
		Me.lblTemperatureUnit.Text = "°C"
		'
		'lblTemperature
		'
		Me.lblTemperature.Location = New System.Drawing.Point(9, 41)
		Me.lblTemperature.Name = "lblTemperature"
		Me.lblTemperature.Size = New System.Drawing.Size(62, 13)
		Me.lblTemperature.TabIndex = 23
		Me.lblTemperature.Text = "Temperature"
		'
		'grpFanDuty
		'
		Me.grpFanDuty.Controls.Add(Me.btnSelectDefault)
		Me.grpFanDuty.Controls.Add(Me.cmbPressureUnit)
		Me.grpFanDuty.Controls.Add(Me.cmbVolumeUnit)
		Me.grpFanDuty.Controls.Add(Me.lblVelocityPressureValue)
		Me.grpFanDuty.Controls.Add(Me.lblVelocityValue)
		Me.grpFanDuty.Controls.Add(Me.lblAdvisedVelocityPressure)
		Me.grpFanDuty.Controls.Add(Me.lblAdvisedVelocity)
		Me.grpFanDuty.Controls.Add(Me.lblPressure)
		Me.grpFanDuty.Controls.Add(Me.lblVolume)
		Me.grpFanDuty.Controls.Add(Me.txtVolume)
		Me.grpFanDuty.Controls.Add(Me.txtPressure)
		Me.grpFanDuty.Location = New System.Drawing.Point(88, 3)
		Me.grpFanDuty.Name = "grpFanDuty"
		Me.grpFanDuty.Size = New System.Drawing.Size(224, 139)
		Me.grpFanDuty.TabIndex = 46
		Me.grpFanDuty.Text = "Fan Duty"
		'
		'btnSelectDefault
		'
		Me.btnSelectDefault.Location = New System.Drawing.Point(183, 124)
		Me.btnSelectDefault.Name = "btnSelectDefault"
		Me.btnSelectDefault.Size = New System.Drawing.Size(0, 0)
		Me.btnSelectDefault.TabIndex = 32
		Me.btnSelectDefault.Text = "btnSelectDefault"
		Me.btnSelectDefault.UseVisualStyleBackColor = True
		'
		'cmbPressureUnit
		'
		Me.cmbPressureUnit.Location = New System.Drawing.Point(157, 51)
		Me.cmbPressureUnit.MenuManager = Me.BarManager1
		Me.cmbPressureUnit.Name = "cmbPressureUnit"
		Me.cmbPressureUnit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
		Me.cmbPressureUnit.Size = New System.Drawing.Size(60, 20)
		Me.cmbPressureUnit.TabIndex = 4
		'
		'cmbVolumeUnit
		'
		Me.cmbVolumeUnit.Location = New System.Drawing.Point(157, 25)
		Me.cmbVolumeUnit.MenuManager = Me.BarManager1
		Me.cmbVolumeUnit.Name = "cmbVolumeUnit"
		Me.cmbVolumeUnit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
		Me.cmbVolumeUnit.Size = New System.Drawing.Size(60, 20)
		Me.cmbVolumeUnit.TabIndex = 3
		'
		'lblVelocityPressureValue
		'
		Me.lblVelocityPressureValue.Enabled = False
		Me.lblVelocityPressureValue.Location = New System.Drawing.Point(157, 112)
		Me.lblVelocityPressureValue.Name = "lblVelocityPressureValue"
		Me.lblVelocityPressureValue.Size = New System.Drawing.Size(37, 13)
		Me.lblVelocityPressureValue.TabIndex = 29
		Me.lblVelocityPressureValue.Text = "0.00 Pa"
		'
		'lblVelocityValue
		'
		Me.lblVelocityValue.Enabled = False
		Me.lblVelocityValue.Location = New System.Drawing.Point(157, 90)
		Me.lblVelocityValue.Name = "lblVelocityValue"
		Me.lblVelocityValue.Size = New System.Drawing.Size(42, 13)
		Me.lblVelocityValue.TabIndex = 28
		Me.lblVelocityValue.Text = "0.00 m/s"
		'
		'lblAdvisedVelocityPressure
		'
		Me.lblAdvisedVelocityPressure.Enabled = False
		Me.lblAdvisedVelocityPressure.Location = New System.Drawing.Point(12, 112)
		Me.lblAdvisedVelocityPressure.Name = "lblAdvisedVelocityPressure"
		Me.lblAdvisedVelocityPressure.Size = New System.Drawing.Size(123, 13)
		Me.lblAdvisedVelocityPressure.TabIndex = 27
		Me.lblAdvisedVelocityPressure.Text = "Advised Velocity Pressure"
		'
		'lblAdvisedVelocity
		'
		Me.lblAdvisedVelocity.Enabled = False
		Me.lblAdvisedVelocity.Location = New System.Drawing.Point(12, 90)
		Me.lblAdvisedVelocity.Name = "lblAdvisedVelocity"
		Me.lblAdvisedVelocity.Size = New System.Drawing.Size(78, 13)
		Me.lblAdvisedVelocity.TabIndex = 26
		Me.lblAdvisedVelocity.Text = "Advised Velocity"
		'
		'lblPressure
		'
		Me.lblPressure.Location = New System.Drawing.Point(12, 56)
		Me.lblPressure.Name = "lblPressure"
		Me.lblPressure.Size = New System.Drawing.Size(42, 13)
		Me.lblPressure.TabIndex = 21
		Me.lblPressure.Text = "Pressure"
		'
		'lblVolume
		'
		Me.lblVolume.Location = New System.Drawing.Point(12, 29)
		Me.lblVolume.Name = "lblVolume"
		Me.lblVolume.Size = New System.Drawing.Size(34, 13)
		Me.lblVolume.TabIndex = 20
		Me.lblVolume.Text = "Volume"
		'
		'txtVolume
		'
		Me.txtVolume.EditValue = ""
		Me.txtVolume.EnterMoveNextControl = True
		Me.txtVolume.Location = New System.Drawing.Point(83, 25)
		Me.txtVolume.MenuManager = Me.BarManager1
		Me.txtVolume.Name = "txtVolume"
		Me.txtVolume.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("txtVolume.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject10, "", Nothing, Nothing, True)})
		Me.txtVolume.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
		Me.txtVolume.Size = New System.Drawing.Size(68, 22)
		Me.txtVolume.TabIndex = 1
		'
		'txtPressure
		'
		Me.txtPressure.EditValue = ""
		Me.txtPressure.Location = New System.Drawing.Point(83, 51)
		Me.txtPressure.MenuManager = Me.BarManager1
		Me.txtPressure.Name = "txtPressure"
		Me.txtPressure.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("txtPressure.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject11, "", Nothing, Nothing, True)})
		Me.txtPressure.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
		Me.txtPressure.Size = New System.Drawing.Size(68, 22)
		Me.txtPressure.TabIndex = 2
		'
		'grpMinClass
		'
		Me.grpMinClass.Controls.Add(Me.radClassIII)
		Me.grpMinClass.Controls.Add(Me.radClassII)
		Me.grpMinClass.Controls.Add(Me.radClassI)
		Me.grpMinClass.Location = New System.Drawing.Point(314, 144)
		Me.grpMinClass.Name = "grpMinClass"
		Me.grpMinClass.Size = New System.Drawing.Size(75, 162)
		Me.grpMinClass.TabIndex = 47
		Me.grpMinClass.Text = "Min. Class"
		'
		'radClassIII
		'
		Me.radClassIII.Location = New System.Drawing.Point(6, 80)
		Me.radClassIII.Name = "radClassIII"
		Me.radClassIII.Properties.Caption = "III"
		Me.radClassIII.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Radio
		Me.radClassIII.Properties.RadioGroupIndex = 2
		Me.radClassIII.Size = New System.Drawing.Size(65, 19)
		Me.radClassIII.TabIndex = 38
		Me.radClassIII.TabStop = False
		'
		'radClassII
		'
		Me.radClassII.Location = New System.Drawing.Point(6, 54)
		Me.radClassII.Name = "radClassII"
		Me.radClassII.Properties.Caption = "II"
		Me.radClassII.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Radio
		Me.radClassII.Properties.RadioGroupIndex = 2
		Me.radClassII.Size = New System.Drawing.Size(65, 19)
		Me.radClassII.TabIndex = 37
		Me.radClassII.TabStop = False
		'
		'radClassI
		'
		Me.radClassI.EditValue = True
		Me.radClassI.Location = New System.Drawing.Point(6, 28)
		Me.radClassI.Name = "radClassI"
		Me.radClassI.Properties.Caption = "I"
		Me.radClassI.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Radio
		Me.radClassI.Properties.RadioGroupIndex = 2
		Me.radClassI.Size = New System.Drawing.Size(65, 19)
		Me.radClassI.TabIndex = 36
		'
		'grpPressure
		'
		Me.grpPressure.Controls.Add(Me.radPressureType)
		Me.grpPressure.Location = New System.Drawing.Point(314, 3)
		Me.grpPressure.Name = "grpPressure"
		Me.grpPressure.Size = New System.Drawing.Size(75, 139)
		Me.grpPressure.TabIndex = 48
		Me.grpPressure.Text = "Pressure"
		'
		'radPressureType
		'
		Me.radPressureType.Dock = System.Windows.Forms.DockStyle.Fill
		Me.radPressureType.EditValue = CType(0, Short)
		Me.radPressureType.Location = New System.Drawing.Point(2, 22)
		Me.radPressureType.MenuManager = Me.BarManager1
		Me.radPressureType.Name = "radPressureType"
		Me.radPressureType.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
		Me.radPressureType.Properties.Appearance.Options.UseBackColor = True
		Me.radPressureType.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
		Me.radPressureType.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(0, Short), "Static"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(1, Short), "Total")})
		Me.radPressureType.Size = New System.Drawing.Size(71, 115)
		Me.radPressureType.TabIndex = 5
		'
		'grpOutletBasis
		'
		Me.grpOutletBasis.Controls.Add(Me.radOutlet)
		Me.grpOutletBasis.Location = New System.Drawing.Point(392, 3)
		Me.grpOutletBasis.Name = "grpOutletBasis"
		Me.grpOutletBasis.Size = New System.Drawing.Size(87, 139)
		Me.grpOutletBasis.TabIndex = 51
		Me.grpOutletBasis.Text = "Outlet"
		'
		'radOutlet
		'
		Me.radOutlet.Dock = System.Windows.Forms.DockStyle.Fill
		Me.radOutlet.Location = New System.Drawing.Point(2, 22)
		Me.radOutlet.MenuManager = Me.BarManager1
		Me.radOutlet.Name = "radOutlet"
		Me.radOutlet.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
		Me.radOutlet.Properties.Appearance.Options.UseBackColor = True
		Me.radOutlet.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
		Me.radOutlet.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "Ducted"), New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "Free")})
		Me.radOutlet.Size = New System.Drawing.Size(83, 115)
		Me.radOutlet.TabIndex = 6
		'
		'grpSoundCorrection
		'
		Me.grpSoundCorrection.Controls.Add(Me.radPropergationType)
		Me.grpSoundCorrection.Controls.Add(Me.lblSoundDistanceUnit)
		Me.grpSoundCorrection.Controls.Add(Me.lblDBA)
		Me.grpSoundCorrection.Controls.Add(Me.txtSoundDistance)
		Me.grpSoundCorrection.Location = New System.Drawing.Point(482, 144)
		Me.grpSoundCorrection.Name = "grpSoundCorrection"
		Me.grpSoundCorrection.Size = New System.Drawing.Size(160, 162)
		Me.grpSoundCorrection.TabIndex = 52
		Me.grpSoundCorrection.Text = "Sound Correction"
		'
		'radPropergationType
		'
		Me.radPropergationType.Location = New System.Drawing.Point(9, 68)
		Me.radPropergationType.MenuManager = Me.BarManager1
		Me.radPropergationType.Name = "radPropergationType"
		Me.radPropergationType.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
		Me.radPropergationType.Properties.Appearance.Options.UseBackColor = True
		Me.radPropergationType.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
		Me.radPropergationType.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(0, Short), "Free Field"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(1, Short), "Room Conditions")})
		Me.radPropergationType.Size = New System.Drawing.Size(139, 57)
		Me.radPropergationType.TabIndex = 30
		'
		'lblSoundDistanceUnit
		'
		Me.lblSoundDistanceUnit.Location = New System.Drawing.Point(141, 34)
		Me.lblSoundDistanceUnit.Name = "lblSoundDistanceUnit"
		Me.lblSoundDistanceUnit.Size = New System.Drawing.Size(8, 13)
		Me.lblSoundDistanceUnit.TabIndex = 14
		Me.lblSoundDistanceUnit.Text = "m"
		'
		'lblDBA
		'
		Me.lblDBA.Location = New System.Drawing.Point(9, 34)
		Me.lblDBA.Name = "lblDBA"
		Me.lblDBA.Size = New System.Drawing.Size(40, 13)
		Me.lblDBA.TabIndex = 11
		Me.lblDBA.Text = "dB(A) @"
		'
		'txtSoundDistance
		'
		Me.txtSoundDistance.EditValue = ""
		Me.txtSoundDistance.Location = New System.Drawing.Point(84, 30)
		Me.txtSoundDistance.MenuManager = Me.BarManager1
		Me.txtSoundDistance.Name = "txtSoundDistance"
		Me.txtSoundDistance.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("txtSoundDistance.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject12, "", Nothing, Nothing, True)})
		Me.txtSoundDistance.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
		Me.txtSoundDistance.Size = New System.Drawing.Size(50, 22)
		Me.txtSoundDistance.TabIndex = 29
		'
		'lblOutsideOperatingRange
		'
		Me.lblOutsideOperatingRange.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.lblOutsideOperatingRange.Appearance.ForeColor = System.Drawing.Color.Red
		Me.lblOutsideOperatingRange.Location = New System.Drawing.Point(10, 701)
		Me.lblOutsideOperatingRange.Name = "lblOutsideOperatingRange"
		Me.lblOutsideOperatingRange.Size = New System.Drawing.Size(278, 13)
		Me.lblOutsideOperatingRange.TabIndex = 50
		Me.lblOutsideOperatingRange.Text = "* Red colour - fan outside recommended operating range."
		'
		'frmFanCentrifugalSelect
		'
		Me.AcceptButton = Me.btnSelectDefault
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(1277, 722)
		Me.Controls.Add(Me.lblOutsideOperatingRange)
		Me.Controls.Add(Me.pnlSelectingCentrifugal)
		Me.Controls.Add(Me.trResults)
		Me.Controls.Add(Me.pnlInput)
		Me.Controls.Add(Me.barDockControlLeft)
		Me.Controls.Add(Me.barDockControlRight)
		Me.Controls.Add(Me.barDockControlBottom)
		Me.Controls.Add(Me.barDockControlTop)
		Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Name = "frmFanCentrifugalSelect"
		Me.Text = "Centrifugal Selection"
		CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.trResults, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ContextMenuStripGrid.ResumeLayout(False)
		CType(Me.pnlSelectingCentrifugal, System.ComponentModel.ISupportInitialize).EndInit()
		Me.pnlSelectingCentrifugal.ResumeLayout(False)
		Me.pnlSelectingCentrifugal.PerformLayout()
		Me.pnlInput.ResumeLayout(False)
		CType(Me.grpOutletSize, System.ComponentModel.ISupportInitialize).EndInit()
		Me.grpOutletSize.ResumeLayout(False)
		Me.grpOutletSize.PerformLayout()
		CType(Me.txtOutletWidth.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtOutletLength.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.chkOutletRectangular.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.chkOutletRound.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtOutletDiameter.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.grpFanStyles, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.grpHanding, System.ComponentModel.ISupportInitialize).EndInit()
		Me.grpHanding.ResumeLayout(False)
		Me.grpHanding.PerformLayout()
		CType(Me.grpPlenumSize, System.ComponentModel.ISupportInitialize).EndInit()
		Me.grpPlenumSize.ResumeLayout(False)
		Me.grpPlenumSize.PerformLayout()
		CType(Me.picPlenum, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtPlenumLength.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtPlenumHeight.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtPlenumWidth.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.grpProducts, System.ComponentModel.ISupportInitialize).EndInit()
		Me.grpProducts.ResumeLayout(False)
		CType(Me.grpDesign, System.ComponentModel.ISupportInitialize).EndInit()
		Me.grpDesign.ResumeLayout(False)
		Me.grpDesign.PerformLayout()
		Me.tblDesign.ResumeLayout(False)
		CType(Me.grpMotor, System.ComponentModel.ISupportInitialize).EndInit()
		Me.grpMotor.ResumeLayout(False)
		Me.grpMotor.PerformLayout()
		CType(Me.txtServiceFactor.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.cmbMotorBrand.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.cmbHz.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.grpBearingLoad, System.ComponentModel.ISupportInitialize).EndInit()
		Me.grpBearingLoad.ResumeLayout(False)
		CType(Me.radLight.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.radExtra.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.radMedium.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.radHeavy.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.grpDrive, System.ComponentModel.ISupportInitialize).EndInit()
		Me.grpDrive.ResumeLayout(False)
		CType(Me.radDirect.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.radBelt.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.radNone.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.grpArrangement, System.ComponentModel.ISupportInitialize).EndInit()
		Me.grpArrangement.ResumeLayout(False)
		CType(Me.grpOptions, System.ComponentModel.ISupportInitialize).EndInit()
		Me.grpOptions.ResumeLayout(False)
		Me.grpOptions.PerformLayout()
		CType(Me.txtAltitude.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtTemp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.grpFanDuty, System.ComponentModel.ISupportInitialize).EndInit()
		Me.grpFanDuty.ResumeLayout(False)
		Me.grpFanDuty.PerformLayout()
		CType(Me.cmbPressureUnit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.cmbVolumeUnit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtVolume.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtPressure.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.grpMinClass, System.ComponentModel.ISupportInitialize).EndInit()
		Me.grpMinClass.ResumeLayout(False)
		CType(Me.radClassIII.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.radClassII.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.radClassI.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.grpPressure, System.ComponentModel.ISupportInitialize).EndInit()
		Me.grpPressure.ResumeLayout(False)
		CType(Me.radPressureType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.grpOutletBasis, System.ComponentModel.ISupportInitialize).EndInit()
		Me.grpOutletBasis.ResumeLayout(False)
		CType(Me.radOutlet.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.grpSoundCorrection, System.ComponentModel.ISupportInitialize).EndInit()
		Me.grpSoundCorrection.ResumeLayout(False)
		Me.grpSoundCorrection.PerformLayout()
		CType(Me.radPropergationType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtSoundDistance.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
End Class
