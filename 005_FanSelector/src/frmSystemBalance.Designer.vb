<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSystemBalance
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
        Me.components = New System.ComponentModel.Container
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar
        Me.btnBack = New DevExpress.XtraBars.BarButtonItem
        Me.StandaloneBarDockControl1 = New DevExpress.XtraBars.StandaloneBarDockControl
        Me.BarAndDockingController1 = New DevExpress.XtraBars.BarAndDockingController(Me.components)
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl
        Me.lblFanStyle = New DevExpress.XtraEditors.LabelControl
        Me.btnApplySelection = New DevExpress.XtraEditors.SimpleButton
        Me.txtSpeed = New DevExpress.XtraEditors.TextEdit
        Me.txtPower = New DevExpress.XtraEditors.TextEdit
        Me.txtPressure = New DevExpress.XtraEditors.TextEdit
        Me.txtVolume = New DevExpress.XtraEditors.TextEdit
        Me.lblN = New DevExpress.XtraEditors.LabelControl
        Me.lblPr = New DevExpress.XtraEditors.LabelControl
        Me.lblPs = New DevExpress.XtraEditors.LabelControl
        Me.lblQ = New DevExpress.XtraEditors.LabelControl
        Me.lblRating = New DevExpress.XtraEditors.LabelControl
        Me.cmbRating = New DevExpress.XtraEditors.ComboBoxEdit
        Me.lblFanType = New DevExpress.XtraEditors.LabelControl
        Me.cmbFanType = New DevExpress.XtraEditors.ComboBoxEdit
        Me.lblFanSize = New DevExpress.XtraEditors.LabelControl
        Me.cmbSize = New DevExpress.XtraEditors.ComboBoxEdit
        Me.lblGroup = New DevExpress.XtraEditors.LabelControl
        Me.cmbFanGroup = New DevExpress.XtraEditors.ComboBoxEdit
        Me.grpChart = New DevExpress.XtraEditors.GroupControl
        Me.cmbChartScale = New DevExpress.XtraEditors.ComboBoxEdit
        Me.cmbChartType = New DevExpress.XtraEditors.ComboBoxEdit
        Me.lblRejectionText = New DevExpress.XtraEditors.LabelControl
        Me.chtSystemBalance = New ZedGraph.ZedGraphControl
        Me.grpReverberation = New DevExpress.XtraEditors.GroupControl
        Me.ddlFanStyle = New DevExpress.XtraEditors.LookUpEdit
        Me.grpSelection = New DevExpress.XtraEditors.GroupControl
        Me.lokSystemConstant = New DevExpress.XtraEditors.CheckEdit
        Me.lblSystemConstant = New DevExpress.XtraEditors.LabelControl
        Me.txtSystemConstant = New DevExpress.XtraEditors.TextEdit
        Me.txtDensity = New DevExpress.XtraEditors.TextEdit
        Me.lblAirDensity = New DevExpress.XtraEditors.LabelControl
        Me.btnDensity = New DevExpress.XtraEditors.SimpleButton
        Me.lblStaticEfficiencyUnit = New DevExpress.XtraEditors.LabelControl
        Me.lblStaticEfficiency = New DevExpress.XtraEditors.LabelControl
        Me.txtStaticEfficiency = New DevExpress.XtraEditors.TextEdit
        Me.lokSpeed = New DevExpress.XtraEditors.CheckEdit
        Me.lokPressure = New DevExpress.XtraEditors.CheckEdit
        Me.lokVolume = New DevExpress.XtraEditors.CheckEdit
        Me.lblRPM = New DevExpress.XtraEditors.LabelControl
        Me.cmbPowerUnit = New DevExpress.XtraEditors.LookUpEdit
        Me.cmbPressureUnit = New DevExpress.XtraEditors.LookUpEdit
        Me.cmbVolumeUnit = New DevExpress.XtraEditors.LookUpEdit
        Me.CustomPanel4 = New CustomPanel.CustomPanel
        Me.CustomPanel1 = New CustomPanel.CustomPanel
        Me.lblSystemBalance = New DevExpress.XtraEditors.LabelControl
        Me.grpInterestPoints = New DevExpress.XtraEditors.GroupControl
        Me.btnEditInterestPoint = New DevExpress.XtraEditors.SimpleButton
        Me.btnDeleteInterestPoint = New DevExpress.XtraEditors.SimpleButton
        Me.btnAddInterestPoint = New DevExpress.XtraEditors.SimpleButton
        Me.tlInterestPoints = New DevExpress.XtraTreeList.TreeList
        Me.colIndex = New DevExpress.XtraTreeList.Columns.TreeListColumn
        Me.colVolume = New DevExpress.XtraTreeList.Columns.TreeListColumn
        Me.colPressure = New DevExpress.XtraTreeList.Columns.TreeListColumn
        Me.colPower = New DevExpress.XtraTreeList.Columns.TreeListColumn
        Me.colSpeed = New DevExpress.XtraTreeList.Columns.TreeListColumn
        Me.colStaticEfficiency = New DevExpress.XtraTreeList.Columns.TreeListColumn
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarAndDockingController1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSpeed.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPower.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPressure.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtVolume.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbRating.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbFanType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbSize.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbFanGroup.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpChart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpChart.SuspendLayout()
        CType(Me.cmbChartScale.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbChartType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpReverberation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpReverberation.SuspendLayout()
        CType(Me.ddlFanStyle.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpSelection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpSelection.SuspendLayout()
        CType(Me.lokSystemConstant.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSystemConstant.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDensity.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtStaticEfficiency.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lokSpeed.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lokPressure.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lokVolume.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbPowerUnit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbPressureUnit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbVolumeUnit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CustomPanel1.SuspendLayout()
        CType(Me.grpInterestPoints, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpInterestPoints.SuspendLayout()
        CType(Me.tlInterestPoints, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.btnBack})
        Me.BarManager1.MaxItemId = 2
        '
        'Bar1
        '
        Me.Bar1.BarItemVertIndent = 0
        Me.Bar1.BarName = "Custom 3"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Standalone
        Me.Bar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnBack, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph)})
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.DisableClose = True
        Me.Bar1.OptionsBar.DisableCustomization = True
        Me.Bar1.OptionsBar.DrawDragBorder = False
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.StandaloneBarDockControl = Me.StandaloneBarDockControl1
        Me.Bar1.Text = "Custom 3"
        '
        'btnBack
        '
        Me.btnBack.Caption = "Back"
        Me.btnBack.Glyph = My.Resources.Resources.arrow_180_small
        Me.btnBack.Id = 1
        Me.btnBack.Name = "btnBack"
        '
        'StandaloneBarDockControl1
        '
        Me.StandaloneBarDockControl1.CausesValidation = False
        Me.StandaloneBarDockControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.StandaloneBarDockControl1.Location = New System.Drawing.Point(0, 31)
        Me.StandaloneBarDockControl1.Name = "StandaloneBarDockControl1"
        Me.StandaloneBarDockControl1.Size = New System.Drawing.Size(1002, 25)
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
        Me.barDockControlTop.Size = New System.Drawing.Size(1002, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 612)
        Me.barDockControlBottom.Size = New System.Drawing.Size(1002, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 612)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1002, 0)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 612)
        '
        'lblFanStyle
        '
        Me.lblFanStyle.Location = New System.Drawing.Point(12, 110)
        Me.lblFanStyle.Name = "lblFanStyle"
        Me.lblFanStyle.Size = New System.Drawing.Size(45, 13)
        Me.lblFanStyle.TabIndex = 22
        Me.lblFanStyle.Text = "Fan Style"
        '
        'btnApplySelection
        '
        Me.btnApplySelection.Location = New System.Drawing.Point(156, 185)
        Me.btnApplySelection.Name = "btnApplySelection"
        Me.btnApplySelection.Size = New System.Drawing.Size(70, 23)
        Me.btnApplySelection.TabIndex = 20
        Me.btnApplySelection.Text = "Apply"
        '
        'txtSpeed
        '
        Me.txtSpeed.Location = New System.Drawing.Point(77, 135)
        Me.txtSpeed.MenuManager = Me.BarManager1
        Me.txtSpeed.Name = "txtSpeed"
        Me.txtSpeed.Properties.DisplayFormat.FormatString = "F0"
        Me.txtSpeed.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtSpeed.Properties.EditFormat.FormatString = "F0"
        Me.txtSpeed.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtSpeed.Size = New System.Drawing.Size(73, 20)
        Me.txtSpeed.TabIndex = 15
        '
        'txtPower
        '
        Me.txtPower.Location = New System.Drawing.Point(77, 109)
        Me.txtPower.MenuManager = Me.BarManager1
        Me.txtPower.Name = "txtPower"
        Me.txtPower.Properties.DisplayFormat.FormatString = "F3"
        Me.txtPower.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtPower.Properties.EditFormat.FormatString = "F3"
        Me.txtPower.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtPower.Properties.ReadOnly = True
        Me.txtPower.Size = New System.Drawing.Size(73, 20)
        Me.txtPower.TabIndex = 14
        '
        'txtPressure
        '
        Me.txtPressure.Location = New System.Drawing.Point(77, 83)
        Me.txtPressure.MenuManager = Me.BarManager1
        Me.txtPressure.Name = "txtPressure"
        Me.txtPressure.Properties.DisplayFormat.FormatString = "F0"
        Me.txtPressure.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtPressure.Properties.EditFormat.FormatString = "F0"
        Me.txtPressure.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtPressure.Size = New System.Drawing.Size(73, 20)
        Me.txtPressure.TabIndex = 13
        '
        'txtVolume
        '
        Me.txtVolume.Location = New System.Drawing.Point(77, 57)
        Me.txtVolume.MenuManager = Me.BarManager1
        Me.txtVolume.Name = "txtVolume"
        Me.txtVolume.Properties.DisplayFormat.FormatString = "f2"
        Me.txtVolume.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtVolume.Properties.EditFormat.FormatString = "F2"
        Me.txtVolume.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtVolume.Size = New System.Drawing.Size(73, 20)
        Me.txtVolume.TabIndex = 12
        '
        'lblN
        '
        Me.lblN.Location = New System.Drawing.Point(9, 138)
        Me.lblN.Name = "lblN"
        Me.lblN.Size = New System.Drawing.Size(7, 13)
        Me.lblN.TabIndex = 11
        Me.lblN.Text = "N"
        '
        'lblPr
        '
        Me.lblPr.Location = New System.Drawing.Point(9, 112)
        Me.lblPr.Name = "lblPr"
        Me.lblPr.Size = New System.Drawing.Size(10, 13)
        Me.lblPr.TabIndex = 10
        Me.lblPr.Text = "Pr"
        '
        'lblPs
        '
        Me.lblPs.Location = New System.Drawing.Point(9, 86)
        Me.lblPs.Name = "lblPs"
        Me.lblPs.Size = New System.Drawing.Size(11, 13)
        Me.lblPs.TabIndex = 9
        Me.lblPs.Text = "Ps"
        '
        'lblQ
        '
        Me.lblQ.Location = New System.Drawing.Point(9, 60)
        Me.lblQ.Name = "lblQ"
        Me.lblQ.Size = New System.Drawing.Size(8, 13)
        Me.lblQ.TabIndex = 8
        Me.lblQ.Text = "Q"
        '
        'lblRating
        '
        Me.lblRating.Location = New System.Drawing.Point(12, 136)
        Me.lblRating.Name = "lblRating"
        Me.lblRating.Size = New System.Drawing.Size(31, 13)
        Me.lblRating.TabIndex = 7
        Me.lblRating.Text = "Rating"
        '
        'cmbRating
        '
        Me.cmbRating.Location = New System.Drawing.Point(80, 133)
        Me.cmbRating.MenuManager = Me.BarManager1
        Me.cmbRating.Name = "cmbRating"
        Me.cmbRating.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbRating.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cmbRating.Size = New System.Drawing.Size(149, 20)
        Me.cmbRating.TabIndex = 6
        '
        'lblFanType
        '
        Me.lblFanType.Location = New System.Drawing.Point(12, 32)
        Me.lblFanType.Name = "lblFanType"
        Me.lblFanType.Size = New System.Drawing.Size(45, 13)
        Me.lblFanType.TabIndex = 5
        Me.lblFanType.Text = "Fan Type"
        '
        'cmbFanType
        '
        Me.cmbFanType.EditValue = "Centrifugal"
        Me.cmbFanType.Enabled = False
        Me.cmbFanType.Location = New System.Drawing.Point(80, 29)
        Me.cmbFanType.MenuManager = Me.BarManager1
        Me.cmbFanType.Name = "cmbFanType"
        Me.cmbFanType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbFanType.Properties.Items.AddRange(New Object() {"Centrifugal", "Plenum", "Axial"})
        Me.cmbFanType.Size = New System.Drawing.Size(149, 20)
        Me.cmbFanType.TabIndex = 4
        '
        'lblFanSize
        '
        Me.lblFanSize.Location = New System.Drawing.Point(12, 84)
        Me.lblFanSize.Name = "lblFanSize"
        Me.lblFanSize.Size = New System.Drawing.Size(40, 13)
        Me.lblFanSize.TabIndex = 3
        Me.lblFanSize.Text = "Fan Size"
        '
        'cmbSize
        '
        Me.cmbSize.Location = New System.Drawing.Point(80, 81)
        Me.cmbSize.MenuManager = Me.BarManager1
        Me.cmbSize.Name = "cmbSize"
        Me.cmbSize.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbSize.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cmbSize.Size = New System.Drawing.Size(149, 20)
        Me.cmbSize.TabIndex = 2
        '
        'lblGroup
        '
        Me.lblGroup.Location = New System.Drawing.Point(12, 58)
        Me.lblGroup.Name = "lblGroup"
        Me.lblGroup.Size = New System.Drawing.Size(50, 13)
        Me.lblGroup.TabIndex = 1
        Me.lblGroup.Text = "Fan Group"
        '
        'cmbFanGroup
        '
        Me.cmbFanGroup.Location = New System.Drawing.Point(80, 55)
        Me.cmbFanGroup.MenuManager = Me.BarManager1
        Me.cmbFanGroup.Name = "cmbFanGroup"
        Me.cmbFanGroup.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbFanGroup.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cmbFanGroup.Size = New System.Drawing.Size(149, 20)
        Me.cmbFanGroup.TabIndex = 0
        '
        'grpChart
        '
        Me.grpChart.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpChart.Controls.Add(Me.cmbChartScale)
        Me.grpChart.Controls.Add(Me.cmbChartType)
        Me.grpChart.Controls.Add(Me.lblRejectionText)
        Me.grpChart.Controls.Add(Me.chtSystemBalance)
        Me.grpChart.Location = New System.Drawing.Point(243, 69)
        Me.grpChart.Name = "grpChart"
        Me.grpChart.Size = New System.Drawing.Size(759, 542)
        Me.grpChart.TabIndex = 54
        Me.grpChart.Text = "Performance Chart"
        '
        'cmbChartScale
        '
        Me.cmbChartScale.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbChartScale.EditValue = "Linear"
        Me.cmbChartScale.Location = New System.Drawing.Point(666, 1)
        Me.cmbChartScale.MenuManager = Me.BarManager1
        Me.cmbChartScale.Name = "cmbChartScale"
        Me.cmbChartScale.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbChartScale.Properties.Items.AddRange(New Object() {"Linear", "Logarithmic"})
        Me.cmbChartScale.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cmbChartScale.Size = New System.Drawing.Size(91, 20)
        Me.cmbChartScale.TabIndex = 45
        '
        'cmbChartType
        '
        Me.cmbChartType.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbChartType.EditValue = "Multi Speed Chart"
        Me.cmbChartType.Enabled = False
        Me.cmbChartType.Location = New System.Drawing.Point(546, 1)
        Me.cmbChartType.MenuManager = Me.BarManager1
        Me.cmbChartType.Name = "cmbChartType"
        Me.cmbChartType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbChartType.Properties.Items.AddRange(New Object() {"Seperate Charts", "Combined Chart", "Multi Speed Chart"})
        Me.cmbChartType.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cmbChartType.Size = New System.Drawing.Size(114, 20)
        Me.cmbChartType.TabIndex = 44
        '
        'lblRejectionText
        '
        Me.lblRejectionText.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRejectionText.Appearance.BackColor = System.Drawing.Color.White
        Me.lblRejectionText.Appearance.ForeColor = System.Drawing.Color.Red
        Me.lblRejectionText.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.lblRejectionText.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.lblRejectionText.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lblRejectionText.Location = New System.Drawing.Point(5, 512)
        Me.lblRejectionText.Name = "lblRejectionText"
        Me.lblRejectionText.Size = New System.Drawing.Size(286, 25)
        Me.lblRejectionText.TabIndex = 22
        '
        'chtSystemBalance
        '
        Me.chtSystemBalance.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chtSystemBalance.IsEnableHPan = False
        Me.chtSystemBalance.IsEnableHZoom = False
        Me.chtSystemBalance.IsEnableVPan = False
        Me.chtSystemBalance.IsEnableVZoom = False
        Me.chtSystemBalance.IsEnableWheelZoom = False
        Me.chtSystemBalance.Location = New System.Drawing.Point(2, 22)
        Me.chtSystemBalance.Name = "chtSystemBalance"
        Me.chtSystemBalance.ScrollGrace = 0
        Me.chtSystemBalance.ScrollMaxX = 0
        Me.chtSystemBalance.ScrollMaxY = 0
        Me.chtSystemBalance.ScrollMaxY2 = 0
        Me.chtSystemBalance.ScrollMinX = 0
        Me.chtSystemBalance.ScrollMinY = 0
        Me.chtSystemBalance.ScrollMinY2 = 0
        Me.chtSystemBalance.Size = New System.Drawing.Size(755, 518)
        Me.chtSystemBalance.TabIndex = 0
        '
        'grpReverberation
        '
        Me.grpReverberation.Controls.Add(Me.ddlFanStyle)
        Me.grpReverberation.Controls.Add(Me.lblFanStyle)
        Me.grpReverberation.Controls.Add(Me.cmbFanType)
        Me.grpReverberation.Controls.Add(Me.cmbFanGroup)
        Me.grpReverberation.Controls.Add(Me.lblGroup)
        Me.grpReverberation.Controls.Add(Me.cmbSize)
        Me.grpReverberation.Controls.Add(Me.lblFanSize)
        Me.grpReverberation.Controls.Add(Me.lblFanType)
        Me.grpReverberation.Controls.Add(Me.cmbRating)
        Me.grpReverberation.Controls.Add(Me.lblRating)
        Me.grpReverberation.Location = New System.Drawing.Point(5, 69)
        Me.grpReverberation.Name = "grpReverberation"
        Me.grpReverberation.Size = New System.Drawing.Size(234, 161)
        Me.grpReverberation.TabIndex = 23
        Me.grpReverberation.Text = "Fan Model"
        '
        'ddlFanStyle
        '
        Me.ddlFanStyle.EnterMoveNextControl = True
        Me.ddlFanStyle.Location = New System.Drawing.Point(80, 107)
        Me.ddlFanStyle.MenuManager = Me.BarManager1
        Me.ddlFanStyle.Name = "ddlFanStyle"
        Me.ddlFanStyle.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddlFanStyle.Size = New System.Drawing.Size(149, 20)
        Me.ddlFanStyle.TabIndex = 23
        '
        'grpSelection
        '
        Me.grpSelection.Controls.Add(Me.lokSystemConstant)
        Me.grpSelection.Controls.Add(Me.lblSystemConstant)
        Me.grpSelection.Controls.Add(Me.txtSystemConstant)
        Me.grpSelection.Controls.Add(Me.txtDensity)
        Me.grpSelection.Controls.Add(Me.lblAirDensity)
        Me.grpSelection.Controls.Add(Me.btnDensity)
        Me.grpSelection.Controls.Add(Me.lblStaticEfficiencyUnit)
        Me.grpSelection.Controls.Add(Me.lblStaticEfficiency)
        Me.grpSelection.Controls.Add(Me.txtStaticEfficiency)
        Me.grpSelection.Controls.Add(Me.lokSpeed)
        Me.grpSelection.Controls.Add(Me.lokPressure)
        Me.grpSelection.Controls.Add(Me.lokVolume)
        Me.grpSelection.Controls.Add(Me.lblRPM)
        Me.grpSelection.Controls.Add(Me.cmbPowerUnit)
        Me.grpSelection.Controls.Add(Me.btnApplySelection)
        Me.grpSelection.Controls.Add(Me.cmbPressureUnit)
        Me.grpSelection.Controls.Add(Me.cmbVolumeUnit)
        Me.grpSelection.Controls.Add(Me.lblQ)
        Me.grpSelection.Controls.Add(Me.lblPs)
        Me.grpSelection.Controls.Add(Me.lblPr)
        Me.grpSelection.Controls.Add(Me.txtSpeed)
        Me.grpSelection.Controls.Add(Me.lblN)
        Me.grpSelection.Controls.Add(Me.txtPower)
        Me.grpSelection.Controls.Add(Me.txtVolume)
        Me.grpSelection.Controls.Add(Me.txtPressure)
        Me.grpSelection.Location = New System.Drawing.Point(5, 236)
        Me.grpSelection.Name = "grpSelection"
        Me.grpSelection.Size = New System.Drawing.Size(234, 213)
        Me.grpSelection.TabIndex = 59
        Me.grpSelection.Text = "Original Selection"
        '
        'lokSystemConstant
        '
        Me.lokSystemConstant.Location = New System.Drawing.Point(52, 185)
        Me.lokSystemConstant.MenuManager = Me.BarManager1
        Me.lokSystemConstant.Name = "lokSystemConstant"
        Me.lokSystemConstant.Properties.Caption = ""
        Me.lokSystemConstant.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.UserDefined
        Me.lokSystemConstant.Properties.PictureChecked = My.Resources.Resources.lock
        Me.lokSystemConstant.Properties.PictureGrayed = My.Resources.Resources.lock_open
        Me.lokSystemConstant.Properties.PictureUnchecked = My.Resources.Resources.lock_open
        Me.lokSystemConstant.Size = New System.Drawing.Size(19, 20)
        Me.lokSystemConstant.TabIndex = 34
        '
        'lblSystemConstant
        '
        Me.lblSystemConstant.Location = New System.Drawing.Point(9, 190)
        Me.lblSystemConstant.Name = "lblSystemConstant"
        Me.lblSystemConstant.Size = New System.Drawing.Size(17, 13)
        Me.lblSystemConstant.TabIndex = 32
        Me.lblSystemConstant.Text = "Sys"
        '
        'txtSystemConstant
        '
        Me.txtSystemConstant.Location = New System.Drawing.Point(77, 187)
        Me.txtSystemConstant.MenuManager = Me.BarManager1
        Me.txtSystemConstant.Name = "txtSystemConstant"
        Me.txtSystemConstant.Properties.DisplayFormat.FormatString = "F0"
        Me.txtSystemConstant.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtSystemConstant.Properties.EditFormat.FormatString = "F1"
        Me.txtSystemConstant.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtSystemConstant.Properties.ReadOnly = True
        Me.txtSystemConstant.Size = New System.Drawing.Size(73, 20)
        Me.txtSystemConstant.TabIndex = 33
        '
        'txtDensity
        '
        Me.txtDensity.Location = New System.Drawing.Point(77, 32)
        Me.txtDensity.MenuManager = Me.BarManager1
        Me.txtDensity.Name = "txtDensity"
        Me.txtDensity.Properties.DisplayFormat.FormatString = "{0:F3} kg/m3"
        Me.txtDensity.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtDensity.Properties.EditFormat.FormatString = "{0:F3} kg/m3"
        Me.txtDensity.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtDensity.Properties.ReadOnly = True
        Me.txtDensity.Size = New System.Drawing.Size(73, 20)
        Me.txtDensity.TabIndex = 31
        '
        'lblAirDensity
        '
        Me.lblAirDensity.Location = New System.Drawing.Point(9, 35)
        Me.lblAirDensity.Name = "lblAirDensity"
        Me.lblAirDensity.Size = New System.Drawing.Size(52, 13)
        Me.lblAirDensity.TabIndex = 30
        Me.lblAirDensity.Text = "Air Density"
        '
        'btnDensity
        '
        Me.btnDensity.Location = New System.Drawing.Point(156, 32)
        Me.btnDensity.Name = "btnDensity"
        Me.btnDensity.Size = New System.Drawing.Size(70, 21)
        Me.btnDensity.TabIndex = 29
        Me.btnDensity.Text = "Change"
        '
        'lblStaticEfficiencyUnit
        '
        Me.lblStaticEfficiencyUnit.Location = New System.Drawing.Point(156, 164)
        Me.lblStaticEfficiencyUnit.Name = "lblStaticEfficiencyUnit"
        Me.lblStaticEfficiencyUnit.Size = New System.Drawing.Size(11, 13)
        Me.lblStaticEfficiencyUnit.TabIndex = 28
        Me.lblStaticEfficiencyUnit.Text = "%"
        '
        'lblStaticEfficiency
        '
        Me.lblStaticEfficiency.Location = New System.Drawing.Point(9, 164)
        Me.lblStaticEfficiency.Name = "lblStaticEfficiency"
        Me.lblStaticEfficiency.Size = New System.Drawing.Size(24, 13)
        Me.lblStaticEfficiency.TabIndex = 26
        Me.lblStaticEfficiency.Text = "S.Eff"
        '
        'txtStaticEfficiency
        '
        Me.txtStaticEfficiency.Location = New System.Drawing.Point(77, 161)
        Me.txtStaticEfficiency.MenuManager = Me.BarManager1
        Me.txtStaticEfficiency.Name = "txtStaticEfficiency"
        Me.txtStaticEfficiency.Properties.DisplayFormat.FormatString = "F1"
        Me.txtStaticEfficiency.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtStaticEfficiency.Properties.EditFormat.FormatString = "F1"
        Me.txtStaticEfficiency.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtStaticEfficiency.Properties.ReadOnly = True
        Me.txtStaticEfficiency.Size = New System.Drawing.Size(73, 20)
        Me.txtStaticEfficiency.TabIndex = 27
        '
        'lokSpeed
        '
        Me.lokSpeed.Location = New System.Drawing.Point(52, 134)
        Me.lokSpeed.MenuManager = Me.BarManager1
        Me.lokSpeed.Name = "lokSpeed"
        Me.lokSpeed.Properties.Caption = ""
        Me.lokSpeed.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.UserDefined
        Me.lokSpeed.Properties.PictureChecked = My.Resources.Resources.lock
        Me.lokSpeed.Properties.PictureGrayed = My.Resources.Resources.lock_open
        Me.lokSpeed.Properties.PictureUnchecked = My.Resources.Resources.lock_open
        Me.lokSpeed.Size = New System.Drawing.Size(19, 20)
        Me.lokSpeed.TabIndex = 25
        '
        'lokPressure
        '
        Me.lokPressure.Location = New System.Drawing.Point(52, 82)
        Me.lokPressure.MenuManager = Me.BarManager1
        Me.lokPressure.Name = "lokPressure"
        Me.lokPressure.Properties.Caption = ""
        Me.lokPressure.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.UserDefined
        Me.lokPressure.Properties.PictureChecked = My.Resources.Resources.lock
        Me.lokPressure.Properties.PictureGrayed = My.Resources.Resources.lock_open
        Me.lokPressure.Properties.PictureUnchecked = My.Resources.Resources.lock_open
        Me.lokPressure.Size = New System.Drawing.Size(19, 20)
        Me.lokPressure.TabIndex = 24
        '
        'lokVolume
        '
        Me.lokVolume.Location = New System.Drawing.Point(52, 56)
        Me.lokVolume.MenuManager = Me.BarManager1
        Me.lokVolume.Name = "lokVolume"
        Me.lokVolume.Properties.Caption = ""
        Me.lokVolume.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.UserDefined
        Me.lokVolume.Properties.PictureChecked = My.Resources.Resources.lock
        Me.lokVolume.Properties.PictureGrayed = My.Resources.Resources.lock_open
        Me.lokVolume.Properties.PictureUnchecked = My.Resources.Resources.lock_open
        Me.lokVolume.Size = New System.Drawing.Size(19, 20)
        Me.lokVolume.TabIndex = 23
        '
        'lblRPM
        '
        Me.lblRPM.Location = New System.Drawing.Point(156, 138)
        Me.lblRPM.Name = "lblRPM"
        Me.lblRPM.Size = New System.Drawing.Size(18, 13)
        Me.lblRPM.TabIndex = 21
        Me.lblRPM.Text = "rpm"
        '
        'cmbPowerUnit
        '
        Me.cmbPowerUnit.Enabled = False
        Me.cmbPowerUnit.Location = New System.Drawing.Point(156, 109)
        Me.cmbPowerUnit.MenuManager = Me.BarManager1
        Me.cmbPowerUnit.Name = "cmbPowerUnit"
        Me.cmbPowerUnit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbPowerUnit.Size = New System.Drawing.Size(70, 20)
        Me.cmbPowerUnit.TabIndex = 18
        '
        'cmbPressureUnit
        '
        Me.cmbPressureUnit.Enabled = False
        Me.cmbPressureUnit.Location = New System.Drawing.Point(156, 83)
        Me.cmbPressureUnit.MenuManager = Me.BarManager1
        Me.cmbPressureUnit.Name = "cmbPressureUnit"
        Me.cmbPressureUnit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbPressureUnit.Size = New System.Drawing.Size(70, 20)
        Me.cmbPressureUnit.TabIndex = 17
        '
        'cmbVolumeUnit
        '
        Me.cmbVolumeUnit.Enabled = False
        Me.cmbVolumeUnit.Location = New System.Drawing.Point(156, 57)
        Me.cmbVolumeUnit.MenuManager = Me.BarManager1
        Me.cmbVolumeUnit.Name = "cmbVolumeUnit"
        Me.cmbVolumeUnit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbVolumeUnit.Size = New System.Drawing.Size(70, 20)
        Me.cmbVolumeUnit.TabIndex = 16
        '
        'CustomPanel4
        '
        Me.CustomPanel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CustomPanel4.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CustomPanel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.CustomPanel4.GradientMode = CustomPanel.LinearGradientMode.Vertical
        Me.CustomPanel4.Location = New System.Drawing.Point(0, 30)
        Me.CustomPanel4.Name = "CustomPanel4"
        Me.CustomPanel4.Size = New System.Drawing.Size(1002, 1)
        Me.CustomPanel4.TabIndex = 67
        '
        'CustomPanel1
        '
        Me.CustomPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.CustomPanel1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.CustomPanel1.Controls.Add(Me.lblSystemBalance)
        Me.CustomPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CustomPanel1.GradientMode = CustomPanel.LinearGradientMode.Vertical
        Me.CustomPanel1.Location = New System.Drawing.Point(0, 0)
        Me.CustomPanel1.Name = "CustomPanel1"
        Me.CustomPanel1.Size = New System.Drawing.Size(1002, 30)
        Me.CustomPanel1.TabIndex = 66
        '
        'lblSystemBalance
        '
        Me.lblSystemBalance.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSystemBalance.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblSystemBalance.Location = New System.Drawing.Point(12, 7)
        Me.lblSystemBalance.Name = "lblSystemBalance"
        Me.lblSystemBalance.Size = New System.Drawing.Size(90, 16)
        Me.lblSystemBalance.TabIndex = 1
        Me.lblSystemBalance.Text = "System Balance"
        '
        'grpInterestPoints
        '
        Me.grpInterestPoints.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grpInterestPoints.Controls.Add(Me.btnEditInterestPoint)
        Me.grpInterestPoints.Controls.Add(Me.btnDeleteInterestPoint)
        Me.grpInterestPoints.Controls.Add(Me.btnAddInterestPoint)
        Me.grpInterestPoints.Controls.Add(Me.tlInterestPoints)
        Me.grpInterestPoints.Location = New System.Drawing.Point(5, 455)
        Me.grpInterestPoints.Name = "grpInterestPoints"
        Me.grpInterestPoints.Size = New System.Drawing.Size(234, 154)
        Me.grpInterestPoints.TabIndex = 72
        Me.grpInterestPoints.Text = "Interest Points"
        '
        'btnEditInterestPoint
        '
        Me.btnEditInterestPoint.Image = My.Resources.Resources.pencil
        Me.btnEditInterestPoint.Location = New System.Drawing.Point(211, 0)
        Me.btnEditInterestPoint.Name = "btnEditInterestPoint"
        Me.btnEditInterestPoint.Size = New System.Drawing.Size(23, 23)
        Me.btnEditInterestPoint.TabIndex = 4
        '
        'btnDeleteInterestPoint
        '
        Me.btnDeleteInterestPoint.Image = My.Resources.Resources.delete
        Me.btnDeleteInterestPoint.Location = New System.Drawing.Point(185, 0)
        Me.btnDeleteInterestPoint.Name = "btnDeleteInterestPoint"
        Me.btnDeleteInterestPoint.Size = New System.Drawing.Size(23, 23)
        Me.btnDeleteInterestPoint.TabIndex = 3
        '
        'btnAddInterestPoint
        '
        Me.btnAddInterestPoint.Image = My.Resources.Resources.add
        Me.btnAddInterestPoint.Location = New System.Drawing.Point(159, 0)
        Me.btnAddInterestPoint.Name = "btnAddInterestPoint"
        Me.btnAddInterestPoint.Size = New System.Drawing.Size(23, 23)
        Me.btnAddInterestPoint.TabIndex = 2
        '
        'tlInterestPoints
        '
        Me.tlInterestPoints.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(73, Byte), Integer), CType(CType(88, Byte), Integer))
        Me.tlInterestPoints.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.tlInterestPoints.Appearance.FocusedRow.Options.UseBackColor = True
        Me.tlInterestPoints.Appearance.FocusedRow.Options.UseForeColor = True
        Me.tlInterestPoints.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.tlInterestPoints.Columns.AddRange(New DevExpress.XtraTreeList.Columns.TreeListColumn() {Me.colIndex, Me.colVolume, Me.colPressure, Me.colPower, Me.colSpeed, Me.colStaticEfficiency})
        Me.tlInterestPoints.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlInterestPoints.Location = New System.Drawing.Point(2, 22)
        Me.tlInterestPoints.Name = "tlInterestPoints"
        Me.tlInterestPoints.OptionsBehavior.AutoFocusNewNode = True
        Me.tlInterestPoints.OptionsBehavior.Editable = False
        Me.tlInterestPoints.OptionsBehavior.PopulateServiceColumns = True
        Me.tlInterestPoints.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.tlInterestPoints.OptionsView.ShowFocusedFrame = False
        Me.tlInterestPoints.OptionsView.ShowIndicator = False
        Me.tlInterestPoints.Size = New System.Drawing.Size(230, 130)
        Me.tlInterestPoints.TabIndex = 1
        '
        'colIndex
        '
        Me.colIndex.Caption = " "
        Me.colIndex.FieldName = "colIndex"
        Me.colIndex.Name = "colIndex"
        Me.colIndex.SortOrder = System.Windows.Forms.SortOrder.Ascending
        Me.colIndex.Width = 31
        '
        'colVolume
        '
        Me.colVolume.Caption = "Q"
        Me.colVolume.FieldName = "colVolume"
        Me.colVolume.Name = "colVolume"
        Me.colVolume.Visible = True
        Me.colVolume.VisibleIndex = 0
        Me.colVolume.Width = 100
        '
        'colPressure
        '
        Me.colPressure.Caption = "Ps"
        Me.colPressure.FieldName = "colPressure"
        Me.colPressure.Name = "colPressure"
        Me.colPressure.Visible = True
        Me.colPressure.VisibleIndex = 1
        Me.colPressure.Width = 90
        '
        'colPower
        '
        Me.colPower.Caption = "Pr"
        Me.colPower.FieldName = "colPower"
        Me.colPower.Name = "colPower"
        Me.colPower.Visible = True
        Me.colPower.VisibleIndex = 2
        Me.colPower.Width = 90
        '
        'colSpeed
        '
        Me.colSpeed.Caption = "N"
        Me.colSpeed.FieldName = "colSpeed"
        Me.colSpeed.Name = "colSpeed"
        Me.colSpeed.Visible = True
        Me.colSpeed.VisibleIndex = 3
        Me.colSpeed.Width = 90
        '
        'colStaticEfficiency
        '
        Me.colStaticEfficiency.Caption = "S.Eff"
        Me.colStaticEfficiency.FieldName = "colStaticEfficiency"
        Me.colStaticEfficiency.Name = "colStaticEfficiency"
        Me.colStaticEfficiency.Visible = True
        Me.colStaticEfficiency.VisibleIndex = 4
        Me.colStaticEfficiency.Width = 90
        '
        'frmSystemBalance
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1002, 612)
        Me.Controls.Add(Me.grpInterestPoints)
        Me.Controls.Add(Me.StandaloneBarDockControl1)
        Me.Controls.Add(Me.CustomPanel4)
        Me.Controls.Add(Me.CustomPanel1)
        Me.Controls.Add(Me.grpSelection)
        Me.Controls.Add(Me.grpReverberation)
        Me.Controls.Add(Me.grpChart)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Name = "frmSystemBalance"
        Me.Text = "System Balance"
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarAndDockingController1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSpeed.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPower.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPressure.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtVolume.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbRating.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbFanType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbSize.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbFanGroup.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpChart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpChart.ResumeLayout(False)
        CType(Me.cmbChartScale.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbChartType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpReverberation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpReverberation.ResumeLayout(False)
        Me.grpReverberation.PerformLayout()
        CType(Me.ddlFanStyle.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpSelection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpSelection.ResumeLayout(False)
        Me.grpSelection.PerformLayout()
        CType(Me.lokSystemConstant.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSystemConstant.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDensity.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtStaticEfficiency.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lokSpeed.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lokPressure.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lokVolume.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbPowerUnit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbPressureUnit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbVolumeUnit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CustomPanel1.ResumeLayout(False)
        Me.CustomPanel1.PerformLayout()
        CType(Me.grpInterestPoints, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpInterestPoints.ResumeLayout(False)
        CType(Me.tlInterestPoints, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents btnBack As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents lblFanSize As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmbSize As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents lblGroup As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmbFanGroup As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents lblFanType As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmbFanType As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents lblRating As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmbRating As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents txtSpeed As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtPower As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtPressure As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtVolume As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblN As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblPr As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblPs As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblQ As DevExpress.XtraEditors.LabelControl
    Friend WithEvents grpChart As DevExpress.XtraEditors.GroupControl
    Friend WithEvents cmbChartScale As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents cmbChartType As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents chtSystemBalance As ZedGraph.ZedGraphControl
    Friend WithEvents btnApplySelection As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lblFanStyle As DevExpress.XtraEditors.LabelControl
    Friend WithEvents grpSelection As DevExpress.XtraEditors.GroupControl
    Friend WithEvents grpReverberation As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ddlFanStyle As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents cmbPowerUnit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents cmbPressureUnit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents cmbVolumeUnit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblRPM As DevExpress.XtraEditors.LabelControl
    Friend WithEvents StandaloneBarDockControl1 As DevExpress.XtraBars.StandaloneBarDockControl
    Friend WithEvents BarAndDockingController1 As DevExpress.XtraBars.BarAndDockingController
    Friend WithEvents CustomPanel4 As CustomPanel.CustomPanel
    Friend WithEvents CustomPanel1 As CustomPanel.CustomPanel
    Friend WithEvents lblSystemBalance As DevExpress.XtraEditors.LabelControl
    Friend WithEvents grpInterestPoints As DevExpress.XtraEditors.GroupControl
    Friend WithEvents tlInterestPoints As DevExpress.XtraTreeList.TreeList
    Friend WithEvents colIndex As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents colVolume As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents colPressure As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents colPower As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents colSpeed As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents btnDeleteInterestPoint As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnAddInterestPoint As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnEditInterestPoint As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lblRejectionText As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lokVolume As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents lokSpeed As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents lokPressure As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents lblStaticEfficiencyUnit As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblStaticEfficiency As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtStaticEfficiency As DevExpress.XtraEditors.TextEdit
    Friend WithEvents colStaticEfficiency As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents lblAirDensity As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btnDensity As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtDensity As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lokSystemConstant As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents lblSystemConstant As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtSystemConstant As DevExpress.XtraEditors.TextEdit
End Class
