<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFanSelection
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFanSelection))
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
        Dim SerializableAppearanceObject5 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
        Me.BarManager = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar = New DevExpress.XtraBars.Bar
        Me.btnBack = New DevExpress.XtraBars.BarButtonItem
        Me.StandaloneBarDockControl1 = New DevExpress.XtraBars.StandaloneBarDockControl
        Me.BarAndDockingController = New DevExpress.XtraBars.BarAndDockingController(Me.components)
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl
        Me.CustomPanel1 = New CustomPanel.CustomPanel
        Me.grpCentrifugalFans = New DevExpress.XtraEditors.GroupControl
        Me.txtCentrifugalPressureRatio = New DevExpress.XtraEditors.TextEdit
        Me.lblCentrifugalPressureRatio = New DevExpress.XtraEditors.LabelControl
        Me.txtCentrifugalVolumeRatio = New DevExpress.XtraEditors.TextEdit
        Me.lblCentrifugalVolumeRatio = New DevExpress.XtraEditors.LabelControl
        Me.txtCentrifugalSpecificSpeed = New DevExpress.XtraEditors.TextEdit
        Me.lblCentrifugalSpecificSpeed = New DevExpress.XtraEditors.LabelControl
        Me.lblRPM4 = New DevExpress.XtraEditors.LabelControl
        Me.lblCentrifugalRequiredOperatingSpeed = New DevExpress.XtraEditors.LabelControl
        Me.calCentrifugalRequiredOperatingSpeed = New DevExpress.XtraEditors.CalcEdit
        Me.lblRPM3 = New DevExpress.XtraEditors.LabelControl
        Me.txtCentrifugalMaxOperatingSpeed = New DevExpress.XtraEditors.TextEdit
        Me.lblCentrifugalMaxOperatingSpeed = New DevExpress.XtraEditors.LabelControl
        Me.lblMM2 = New DevExpress.XtraEditors.LabelControl
        Me.txtCentrifugalFanSize = New DevExpress.XtraEditors.TextEdit
        Me.lblCentrifugalFanSize = New DevExpress.XtraEditors.LabelControl
        Me.grpAxialFans = New DevExpress.XtraEditors.GroupControl
        Me.txtAxialPressureRatio = New DevExpress.XtraEditors.TextEdit
        Me.lblAxialPressureRatio = New DevExpress.XtraEditors.LabelControl
        Me.txtAxialVolumeRatio = New DevExpress.XtraEditors.TextEdit
        Me.lblAxialVolumeRatio = New DevExpress.XtraEditors.LabelControl
        Me.txtAxialSpecificSpeed = New DevExpress.XtraEditors.TextEdit
        Me.lblAxialSpecificSpeed = New DevExpress.XtraEditors.LabelControl
        Me.lblRPM2 = New DevExpress.XtraEditors.LabelControl
        Me.lblAxialRequiredOperatingSpeed = New DevExpress.XtraEditors.LabelControl
        Me.calAxialRequiredOperatingSpeed = New DevExpress.XtraEditors.CalcEdit
        Me.lblRPM = New DevExpress.XtraEditors.LabelControl
        Me.txtAxialMaxOperatingSpeed = New DevExpress.XtraEditors.TextEdit
        Me.lblAxialMaxOperatingSpeed = New DevExpress.XtraEditors.LabelControl
        Me.lblMM = New DevExpress.XtraEditors.LabelControl
        Me.txtAxialFanSize = New DevExpress.XtraEditors.TextEdit
        Me.lblAxialFanSize = New DevExpress.XtraEditors.LabelControl
        Me.grpFanDuty = New DevExpress.XtraEditors.GroupControl
        Me.lblPressureUnit = New DevExpress.XtraEditors.LabelControl
        Me.txtVelocityPressure = New DevExpress.XtraEditors.TextEdit
        Me.lblVelocityUnit2 = New DevExpress.XtraEditors.LabelControl
        Me.lblDesignOutletVelocity = New DevExpress.XtraEditors.LabelControl
        Me.txtAdvisedVelocity = New DevExpress.XtraEditors.TextEdit
        Me.calDesignOutletVelocity = New DevExpress.XtraEditors.CalcEdit
        Me.lblAdvisedVelocity = New DevExpress.XtraEditors.LabelControl
        Me.txtPressure = New DevExpress.XtraEditors.CalcEdit
        Me.txtVolume = New DevExpress.XtraEditors.CalcEdit
        Me.lblVelocityUnit = New DevExpress.XtraEditors.LabelControl
        Me.lblAdvisedVelocityPressure = New DevExpress.XtraEditors.LabelControl
        Me.lblTotalPressure = New DevExpress.XtraEditors.LabelControl
        Me.lblVolume = New DevExpress.XtraEditors.LabelControl
        Me.cmbVolumeUnit = New DevExpress.XtraEditors.LookUpEdit
        Me.cmbPressureUnit = New DevExpress.XtraEditors.LookUpEdit
        Me.scrollResults = New DevExpress.XtraEditors.XtraScrollableControl
        Me.CustomPanel2 = New CustomPanel.CustomPanel
        Me.CustomPanel3 = New CustomPanel.CustomPanel
        Me.lblSpecificSpeedSelection = New DevExpress.XtraEditors.LabelControl
        Me.CustomPanel4 = New CustomPanel.CustomPanel
        CType(Me.BarManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarAndDockingController, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CustomPanel1.SuspendLayout()
        CType(Me.grpCentrifugalFans, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpCentrifugalFans.SuspendLayout()
        CType(Me.txtCentrifugalPressureRatio.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCentrifugalVolumeRatio.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCentrifugalSpecificSpeed.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.calCentrifugalRequiredOperatingSpeed.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCentrifugalMaxOperatingSpeed.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCentrifugalFanSize.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpAxialFans, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpAxialFans.SuspendLayout()
        CType(Me.txtAxialPressureRatio.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAxialVolumeRatio.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAxialSpecificSpeed.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.calAxialRequiredOperatingSpeed.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAxialMaxOperatingSpeed.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAxialFanSize.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpFanDuty, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpFanDuty.SuspendLayout()
        CType(Me.txtVelocityPressure.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAdvisedVelocity.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.calDesignOutletVelocity.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPressure.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtVolume.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbVolumeUnit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbPressureUnit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CustomPanel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'BarManager
        '
        Me.BarManager.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar})
        Me.BarManager.Controller = Me.BarAndDockingController
        Me.BarManager.DockControls.Add(Me.barDockControlTop)
        Me.BarManager.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager.DockControls.Add(Me.barDockControlRight)
        Me.BarManager.DockControls.Add(Me.StandaloneBarDockControl1)
        Me.BarManager.Form = Me
        Me.BarManager.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.btnBack})
        Me.BarManager.MaxItemId = 2
        '
        'Bar
        '
        Me.Bar.BarItemVertIndent = 0
        Me.Bar.BarName = "Custom 3"
        Me.Bar.DockCol = 0
        Me.Bar.DockRow = 0
        Me.Bar.DockStyle = DevExpress.XtraBars.BarDockStyle.Standalone
        Me.Bar.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnBack, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph)})
        Me.Bar.OptionsBar.AllowQuickCustomization = False
        Me.Bar.OptionsBar.DisableClose = True
        Me.Bar.OptionsBar.DisableCustomization = True
        Me.Bar.OptionsBar.DrawDragBorder = False
        Me.Bar.OptionsBar.UseWholeRow = True
        Me.Bar.StandaloneBarDockControl = Me.StandaloneBarDockControl1
        Me.Bar.Text = "Custom 3"
        '
        'btnBack
        '
        Me.btnBack.Caption = "Back"
        Me.btnBack.Glyph = Global.FanSelector.My.Resources.Resources.arrow_180_small
        Me.btnBack.Id = 1
        Me.btnBack.Name = "btnBack"
        '
        'StandaloneBarDockControl1
        '
        Me.StandaloneBarDockControl1.CausesValidation = False
        Me.StandaloneBarDockControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.StandaloneBarDockControl1.Location = New System.Drawing.Point(0, 31)
        Me.StandaloneBarDockControl1.Name = "StandaloneBarDockControl1"
        Me.StandaloneBarDockControl1.Size = New System.Drawing.Size(943, 25)
        Me.StandaloneBarDockControl1.Text = "StandaloneBarDockControl1"
        '
        'BarAndDockingController
        '
        Me.BarAndDockingController.PropertiesBar.AllowLinkLighting = False
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Size = New System.Drawing.Size(943, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 636)
        Me.barDockControlBottom.Size = New System.Drawing.Size(943, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 636)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(943, 0)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 636)
        '
        'CustomPanel1
        '
        Me.CustomPanel1.BackColor = System.Drawing.Color.White
        Me.CustomPanel1.BackColor2 = System.Drawing.Color.Gainsboro
        Me.CustomPanel1.Controls.Add(Me.grpCentrifugalFans)
        Me.CustomPanel1.Controls.Add(Me.grpAxialFans)
        Me.CustomPanel1.Controls.Add(Me.grpFanDuty)
        Me.CustomPanel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.CustomPanel1.GradientMode = CustomPanel.LinearGradientMode.Horizontal
        Me.CustomPanel1.Location = New System.Drawing.Point(0, 56)
        Me.CustomPanel1.Name = "CustomPanel1"
        Me.CustomPanel1.Size = New System.Drawing.Size(296, 580)
        Me.CustomPanel1.TabIndex = 40
        '
        'grpCentrifugalFans
        '
        Me.grpCentrifugalFans.Controls.Add(Me.txtCentrifugalPressureRatio)
        Me.grpCentrifugalFans.Controls.Add(Me.lblCentrifugalPressureRatio)
        Me.grpCentrifugalFans.Controls.Add(Me.txtCentrifugalVolumeRatio)
        Me.grpCentrifugalFans.Controls.Add(Me.lblCentrifugalVolumeRatio)
        Me.grpCentrifugalFans.Controls.Add(Me.txtCentrifugalSpecificSpeed)
        Me.grpCentrifugalFans.Controls.Add(Me.lblCentrifugalSpecificSpeed)
        Me.grpCentrifugalFans.Controls.Add(Me.lblRPM4)
        Me.grpCentrifugalFans.Controls.Add(Me.lblCentrifugalRequiredOperatingSpeed)
        Me.grpCentrifugalFans.Controls.Add(Me.calCentrifugalRequiredOperatingSpeed)
        Me.grpCentrifugalFans.Controls.Add(Me.lblRPM3)
        Me.grpCentrifugalFans.Controls.Add(Me.txtCentrifugalMaxOperatingSpeed)
        Me.grpCentrifugalFans.Controls.Add(Me.lblCentrifugalMaxOperatingSpeed)
        Me.grpCentrifugalFans.Controls.Add(Me.lblMM2)
        Me.grpCentrifugalFans.Controls.Add(Me.txtCentrifugalFanSize)
        Me.grpCentrifugalFans.Controls.Add(Me.lblCentrifugalFanSize)
        Me.grpCentrifugalFans.Location = New System.Drawing.Point(6, 330)
        Me.grpCentrifugalFans.Name = "grpCentrifugalFans"
        Me.grpCentrifugalFans.Size = New System.Drawing.Size(285, 168)
        Me.grpCentrifugalFans.TabIndex = 44
        Me.grpCentrifugalFans.Text = "DIDW Fans"
        '
        'txtCentrifugalPressureRatio
        '
        Me.txtCentrifugalPressureRatio.Location = New System.Drawing.Point(148, 143)
        Me.txtCentrifugalPressureRatio.MenuManager = Me.BarManager
        Me.txtCentrifugalPressureRatio.Name = "txtCentrifugalPressureRatio"
        Me.txtCentrifugalPressureRatio.Properties.Appearance.Options.UseTextOptions = True
        Me.txtCentrifugalPressureRatio.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtCentrifugalPressureRatio.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtCentrifugalPressureRatio.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtCentrifugalPressureRatio.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.txtCentrifugalPressureRatio.Properties.ReadOnly = True
        Me.txtCentrifugalPressureRatio.Size = New System.Drawing.Size(68, 20)
        Me.txtCentrifugalPressureRatio.TabIndex = 61
        '
        'lblCentrifugalPressureRatio
        '
        Me.lblCentrifugalPressureRatio.Location = New System.Drawing.Point(10, 146)
        Me.lblCentrifugalPressureRatio.Name = "lblCentrifugalPressureRatio"
        Me.lblCentrifugalPressureRatio.Size = New System.Drawing.Size(70, 13)
        Me.lblCentrifugalPressureRatio.TabIndex = 60
        Me.lblCentrifugalPressureRatio.Text = "Pressure Ratio"
        '
        'txtCentrifugalVolumeRatio
        '
        Me.txtCentrifugalVolumeRatio.Location = New System.Drawing.Point(148, 120)
        Me.txtCentrifugalVolumeRatio.MenuManager = Me.BarManager
        Me.txtCentrifugalVolumeRatio.Name = "txtCentrifugalVolumeRatio"
        Me.txtCentrifugalVolumeRatio.Properties.Appearance.Options.UseTextOptions = True
        Me.txtCentrifugalVolumeRatio.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtCentrifugalVolumeRatio.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtCentrifugalVolumeRatio.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtCentrifugalVolumeRatio.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.txtCentrifugalVolumeRatio.Properties.ReadOnly = True
        Me.txtCentrifugalVolumeRatio.Size = New System.Drawing.Size(68, 20)
        Me.txtCentrifugalVolumeRatio.TabIndex = 59
        '
        'lblCentrifugalVolumeRatio
        '
        Me.lblCentrifugalVolumeRatio.Location = New System.Drawing.Point(10, 123)
        Me.lblCentrifugalVolumeRatio.Name = "lblCentrifugalVolumeRatio"
        Me.lblCentrifugalVolumeRatio.Size = New System.Drawing.Size(62, 13)
        Me.lblCentrifugalVolumeRatio.TabIndex = 58
        Me.lblCentrifugalVolumeRatio.Text = "Volume Ratio"
        '
        'txtCentrifugalSpecificSpeed
        '
        Me.txtCentrifugalSpecificSpeed.Location = New System.Drawing.Point(148, 97)
        Me.txtCentrifugalSpecificSpeed.MenuManager = Me.BarManager
        Me.txtCentrifugalSpecificSpeed.Name = "txtCentrifugalSpecificSpeed"
        Me.txtCentrifugalSpecificSpeed.Properties.Appearance.Options.UseTextOptions = True
        Me.txtCentrifugalSpecificSpeed.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtCentrifugalSpecificSpeed.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtCentrifugalSpecificSpeed.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtCentrifugalSpecificSpeed.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.txtCentrifugalSpecificSpeed.Properties.ReadOnly = True
        Me.txtCentrifugalSpecificSpeed.Size = New System.Drawing.Size(68, 20)
        Me.txtCentrifugalSpecificSpeed.TabIndex = 57
        '
        'lblCentrifugalSpecificSpeed
        '
        Me.lblCentrifugalSpecificSpeed.Location = New System.Drawing.Point(10, 100)
        Me.lblCentrifugalSpecificSpeed.Name = "lblCentrifugalSpecificSpeed"
        Me.lblCentrifugalSpecificSpeed.Size = New System.Drawing.Size(69, 13)
        Me.lblCentrifugalSpecificSpeed.TabIndex = 56
        Me.lblCentrifugalSpecificSpeed.Text = "Specific Speed"
        '
        'lblRPM4
        '
        Me.lblRPM4.Location = New System.Drawing.Point(222, 76)
        Me.lblRPM4.Name = "lblRPM4"
        Me.lblRPM4.Size = New System.Drawing.Size(18, 13)
        Me.lblRPM4.TabIndex = 55
        Me.lblRPM4.Text = "rpm"
        '
        'lblCentrifugalRequiredOperatingSpeed
        '
        Me.lblCentrifugalRequiredOperatingSpeed.Location = New System.Drawing.Point(10, 76)
        Me.lblCentrifugalRequiredOperatingSpeed.Name = "lblCentrifugalRequiredOperatingSpeed"
        Me.lblCentrifugalRequiredOperatingSpeed.Size = New System.Drawing.Size(127, 13)
        Me.lblCentrifugalRequiredOperatingSpeed.TabIndex = 54
        Me.lblCentrifugalRequiredOperatingSpeed.Text = "Required Operating Speed"
        '
        'calCentrifugalRequiredOperatingSpeed
        '
        Me.calCentrifugalRequiredOperatingSpeed.Location = New System.Drawing.Point(148, 72)
        Me.calCentrifugalRequiredOperatingSpeed.MenuManager = Me.BarManager
        Me.calCentrifugalRequiredOperatingSpeed.Name = "calCentrifugalRequiredOperatingSpeed"
        Me.calCentrifugalRequiredOperatingSpeed.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("calCentrifugalRequiredOperatingSpeed.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, "", Nothing, Nothing, True)})
        Me.calCentrifugalRequiredOperatingSpeed.Properties.EditValueChangedDelay = 500
        Me.calCentrifugalRequiredOperatingSpeed.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Buffered
        Me.calCentrifugalRequiredOperatingSpeed.Properties.LookAndFeel.SkinName = "Seven Classic"
        Me.calCentrifugalRequiredOperatingSpeed.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
        Me.calCentrifugalRequiredOperatingSpeed.Size = New System.Drawing.Size(68, 22)
        Me.calCentrifugalRequiredOperatingSpeed.TabIndex = 53
        '
        'lblRPM3
        '
        Me.lblRPM3.Location = New System.Drawing.Point(222, 51)
        Me.lblRPM3.Name = "lblRPM3"
        Me.lblRPM3.Size = New System.Drawing.Size(18, 13)
        Me.lblRPM3.TabIndex = 52
        Me.lblRPM3.Text = "rpm"
        '
        'txtCentrifugalMaxOperatingSpeed
        '
        Me.txtCentrifugalMaxOperatingSpeed.Location = New System.Drawing.Point(148, 48)
        Me.txtCentrifugalMaxOperatingSpeed.MenuManager = Me.BarManager
        Me.txtCentrifugalMaxOperatingSpeed.Name = "txtCentrifugalMaxOperatingSpeed"
        Me.txtCentrifugalMaxOperatingSpeed.Properties.Appearance.Options.UseTextOptions = True
        Me.txtCentrifugalMaxOperatingSpeed.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtCentrifugalMaxOperatingSpeed.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtCentrifugalMaxOperatingSpeed.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtCentrifugalMaxOperatingSpeed.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.txtCentrifugalMaxOperatingSpeed.Properties.ReadOnly = True
        Me.txtCentrifugalMaxOperatingSpeed.Size = New System.Drawing.Size(68, 20)
        Me.txtCentrifugalMaxOperatingSpeed.TabIndex = 51
        '
        'lblCentrifugalMaxOperatingSpeed
        '
        Me.lblCentrifugalMaxOperatingSpeed.Location = New System.Drawing.Point(10, 51)
        Me.lblCentrifugalMaxOperatingSpeed.Name = "lblCentrifugalMaxOperatingSpeed"
        Me.lblCentrifugalMaxOperatingSpeed.Size = New System.Drawing.Size(104, 13)
        Me.lblCentrifugalMaxOperatingSpeed.TabIndex = 50
        Me.lblCentrifugalMaxOperatingSpeed.Text = "Max Operating Speed"
        '
        'lblMM2
        '
        Me.lblMM2.Location = New System.Drawing.Point(222, 28)
        Me.lblMM2.Name = "lblMM2"
        Me.lblMM2.Size = New System.Drawing.Size(16, 13)
        Me.lblMM2.TabIndex = 49
        Me.lblMM2.Text = "mm"
        '
        'txtCentrifugalFanSize
        '
        Me.txtCentrifugalFanSize.Location = New System.Drawing.Point(148, 25)
        Me.txtCentrifugalFanSize.MenuManager = Me.BarManager
        Me.txtCentrifugalFanSize.Name = "txtCentrifugalFanSize"
        Me.txtCentrifugalFanSize.Properties.Appearance.Options.UseTextOptions = True
        Me.txtCentrifugalFanSize.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtCentrifugalFanSize.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtCentrifugalFanSize.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtCentrifugalFanSize.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.txtCentrifugalFanSize.Properties.ReadOnly = True
        Me.txtCentrifugalFanSize.Size = New System.Drawing.Size(68, 20)
        Me.txtCentrifugalFanSize.TabIndex = 48
        '
        'lblCentrifugalFanSize
        '
        Me.lblCentrifugalFanSize.Location = New System.Drawing.Point(10, 28)
        Me.lblCentrifugalFanSize.Name = "lblCentrifugalFanSize"
        Me.lblCentrifugalFanSize.Size = New System.Drawing.Size(40, 13)
        Me.lblCentrifugalFanSize.TabIndex = 47
        Me.lblCentrifugalFanSize.Text = "Fan Size"
        '
        'grpAxialFans
        '
        Me.grpAxialFans.Controls.Add(Me.txtAxialPressureRatio)
        Me.grpAxialFans.Controls.Add(Me.lblAxialPressureRatio)
        Me.grpAxialFans.Controls.Add(Me.txtAxialVolumeRatio)
        Me.grpAxialFans.Controls.Add(Me.lblAxialVolumeRatio)
        Me.grpAxialFans.Controls.Add(Me.txtAxialSpecificSpeed)
        Me.grpAxialFans.Controls.Add(Me.lblAxialSpecificSpeed)
        Me.grpAxialFans.Controls.Add(Me.lblRPM2)
        Me.grpAxialFans.Controls.Add(Me.lblAxialRequiredOperatingSpeed)
        Me.grpAxialFans.Controls.Add(Me.calAxialRequiredOperatingSpeed)
        Me.grpAxialFans.Controls.Add(Me.lblRPM)
        Me.grpAxialFans.Controls.Add(Me.txtAxialMaxOperatingSpeed)
        Me.grpAxialFans.Controls.Add(Me.lblAxialMaxOperatingSpeed)
        Me.grpAxialFans.Controls.Add(Me.lblMM)
        Me.grpAxialFans.Controls.Add(Me.txtAxialFanSize)
        Me.grpAxialFans.Controls.Add(Me.lblAxialFanSize)
        Me.grpAxialFans.Location = New System.Drawing.Point(6, 158)
        Me.grpAxialFans.Name = "grpAxialFans"
        Me.grpAxialFans.Size = New System.Drawing.Size(285, 168)
        Me.grpAxialFans.TabIndex = 43
        Me.grpAxialFans.Text = "Axial / SISW Fans"
        '
        'txtAxialPressureRatio
        '
        Me.txtAxialPressureRatio.Location = New System.Drawing.Point(148, 143)
        Me.txtAxialPressureRatio.MenuManager = Me.BarManager
        Me.txtAxialPressureRatio.Name = "txtAxialPressureRatio"
        Me.txtAxialPressureRatio.Properties.Appearance.Options.UseTextOptions = True
        Me.txtAxialPressureRatio.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtAxialPressureRatio.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtAxialPressureRatio.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtAxialPressureRatio.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.txtAxialPressureRatio.Properties.ReadOnly = True
        Me.txtAxialPressureRatio.Size = New System.Drawing.Size(68, 20)
        Me.txtAxialPressureRatio.TabIndex = 61
        '
        'lblAxialPressureRatio
        '
        Me.lblAxialPressureRatio.Location = New System.Drawing.Point(10, 146)
        Me.lblAxialPressureRatio.Name = "lblAxialPressureRatio"
        Me.lblAxialPressureRatio.Size = New System.Drawing.Size(70, 13)
        Me.lblAxialPressureRatio.TabIndex = 60
        Me.lblAxialPressureRatio.Text = "Pressure Ratio"
        '
        'txtAxialVolumeRatio
        '
        Me.txtAxialVolumeRatio.Location = New System.Drawing.Point(148, 120)
        Me.txtAxialVolumeRatio.MenuManager = Me.BarManager
        Me.txtAxialVolumeRatio.Name = "txtAxialVolumeRatio"
        Me.txtAxialVolumeRatio.Properties.Appearance.Options.UseTextOptions = True
        Me.txtAxialVolumeRatio.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtAxialVolumeRatio.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtAxialVolumeRatio.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtAxialVolumeRatio.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.txtAxialVolumeRatio.Properties.ReadOnly = True
        Me.txtAxialVolumeRatio.Size = New System.Drawing.Size(68, 20)
        Me.txtAxialVolumeRatio.TabIndex = 59
        '
        'lblAxialVolumeRatio
        '
        Me.lblAxialVolumeRatio.Location = New System.Drawing.Point(10, 123)
        Me.lblAxialVolumeRatio.Name = "lblAxialVolumeRatio"
        Me.lblAxialVolumeRatio.Size = New System.Drawing.Size(62, 13)
        Me.lblAxialVolumeRatio.TabIndex = 58
        Me.lblAxialVolumeRatio.Text = "Volume Ratio"
        '
        'txtAxialSpecificSpeed
        '
        Me.txtAxialSpecificSpeed.Location = New System.Drawing.Point(148, 97)
        Me.txtAxialSpecificSpeed.MenuManager = Me.BarManager
        Me.txtAxialSpecificSpeed.Name = "txtAxialSpecificSpeed"
        Me.txtAxialSpecificSpeed.Properties.Appearance.Options.UseTextOptions = True
        Me.txtAxialSpecificSpeed.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtAxialSpecificSpeed.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtAxialSpecificSpeed.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtAxialSpecificSpeed.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.txtAxialSpecificSpeed.Properties.ReadOnly = True
        Me.txtAxialSpecificSpeed.Size = New System.Drawing.Size(68, 20)
        Me.txtAxialSpecificSpeed.TabIndex = 57
        '
        'lblAxialSpecificSpeed
        '
        Me.lblAxialSpecificSpeed.Location = New System.Drawing.Point(10, 100)
        Me.lblAxialSpecificSpeed.Name = "lblAxialSpecificSpeed"
        Me.lblAxialSpecificSpeed.Size = New System.Drawing.Size(69, 13)
        Me.lblAxialSpecificSpeed.TabIndex = 56
        Me.lblAxialSpecificSpeed.Text = "Specific Speed"
        '
        'lblRPM2
        '
        Me.lblRPM2.Location = New System.Drawing.Point(222, 76)
        Me.lblRPM2.Name = "lblRPM2"
        Me.lblRPM2.Size = New System.Drawing.Size(18, 13)
        Me.lblRPM2.TabIndex = 55
        Me.lblRPM2.Text = "rpm"
        '
        'lblAxialRequiredOperatingSpeed
        '
        Me.lblAxialRequiredOperatingSpeed.Location = New System.Drawing.Point(10, 76)
        Me.lblAxialRequiredOperatingSpeed.Name = "lblAxialRequiredOperatingSpeed"
        Me.lblAxialRequiredOperatingSpeed.Size = New System.Drawing.Size(127, 13)
        Me.lblAxialRequiredOperatingSpeed.TabIndex = 54
        Me.lblAxialRequiredOperatingSpeed.Text = "Required Operating Speed"
        '
        'calAxialRequiredOperatingSpeed
        '
        Me.calAxialRequiredOperatingSpeed.Location = New System.Drawing.Point(148, 72)
        Me.calAxialRequiredOperatingSpeed.MenuManager = Me.BarManager
        Me.calAxialRequiredOperatingSpeed.Name = "calAxialRequiredOperatingSpeed"
        Me.calAxialRequiredOperatingSpeed.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("calAxialRequiredOperatingSpeed.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject2, "", Nothing, Nothing, True)})
        Me.calAxialRequiredOperatingSpeed.Properties.EditValueChangedDelay = 500
        Me.calAxialRequiredOperatingSpeed.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Buffered
        Me.calAxialRequiredOperatingSpeed.Properties.LookAndFeel.SkinName = "Seven Classic"
        Me.calAxialRequiredOperatingSpeed.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
        Me.calAxialRequiredOperatingSpeed.Size = New System.Drawing.Size(68, 22)
        Me.calAxialRequiredOperatingSpeed.TabIndex = 53
        '
        'lblRPM
        '
        Me.lblRPM.Location = New System.Drawing.Point(222, 51)
        Me.lblRPM.Name = "lblRPM"
        Me.lblRPM.Size = New System.Drawing.Size(18, 13)
        Me.lblRPM.TabIndex = 52
        Me.lblRPM.Text = "rpm"
        '
        'txtAxialMaxOperatingSpeed
        '
        Me.txtAxialMaxOperatingSpeed.Location = New System.Drawing.Point(148, 48)
        Me.txtAxialMaxOperatingSpeed.MenuManager = Me.BarManager
        Me.txtAxialMaxOperatingSpeed.Name = "txtAxialMaxOperatingSpeed"
        Me.txtAxialMaxOperatingSpeed.Properties.Appearance.Options.UseTextOptions = True
        Me.txtAxialMaxOperatingSpeed.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtAxialMaxOperatingSpeed.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtAxialMaxOperatingSpeed.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtAxialMaxOperatingSpeed.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.txtAxialMaxOperatingSpeed.Properties.ReadOnly = True
        Me.txtAxialMaxOperatingSpeed.Size = New System.Drawing.Size(68, 20)
        Me.txtAxialMaxOperatingSpeed.TabIndex = 51
        '
        'lblAxialMaxOperatingSpeed
        '
        Me.lblAxialMaxOperatingSpeed.Location = New System.Drawing.Point(10, 51)
        Me.lblAxialMaxOperatingSpeed.Name = "lblAxialMaxOperatingSpeed"
        Me.lblAxialMaxOperatingSpeed.Size = New System.Drawing.Size(104, 13)
        Me.lblAxialMaxOperatingSpeed.TabIndex = 50
        Me.lblAxialMaxOperatingSpeed.Text = "Max Operating Speed"
        '
        'lblMM
        '
        Me.lblMM.Location = New System.Drawing.Point(222, 28)
        Me.lblMM.Name = "lblMM"
        Me.lblMM.Size = New System.Drawing.Size(16, 13)
        Me.lblMM.TabIndex = 49
        Me.lblMM.Text = "mm"
        '
        'txtAxialFanSize
        '
        Me.txtAxialFanSize.Location = New System.Drawing.Point(148, 25)
        Me.txtAxialFanSize.MenuManager = Me.BarManager
        Me.txtAxialFanSize.Name = "txtAxialFanSize"
        Me.txtAxialFanSize.Properties.Appearance.Options.UseTextOptions = True
        Me.txtAxialFanSize.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtAxialFanSize.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtAxialFanSize.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtAxialFanSize.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.txtAxialFanSize.Properties.ReadOnly = True
        Me.txtAxialFanSize.Size = New System.Drawing.Size(68, 20)
        Me.txtAxialFanSize.TabIndex = 48
        '
        'lblAxialFanSize
        '
        Me.lblAxialFanSize.Location = New System.Drawing.Point(10, 28)
        Me.lblAxialFanSize.Name = "lblAxialFanSize"
        Me.lblAxialFanSize.Size = New System.Drawing.Size(40, 13)
        Me.lblAxialFanSize.TabIndex = 47
        Me.lblAxialFanSize.Text = "Fan Size"
        '
        'grpFanDuty
        '
        Me.grpFanDuty.Controls.Add(Me.lblPressureUnit)
        Me.grpFanDuty.Controls.Add(Me.txtVelocityPressure)
        Me.grpFanDuty.Controls.Add(Me.lblVelocityUnit2)
        Me.grpFanDuty.Controls.Add(Me.lblDesignOutletVelocity)
        Me.grpFanDuty.Controls.Add(Me.txtAdvisedVelocity)
        Me.grpFanDuty.Controls.Add(Me.calDesignOutletVelocity)
        Me.grpFanDuty.Controls.Add(Me.lblAdvisedVelocity)
        Me.grpFanDuty.Controls.Add(Me.txtPressure)
        Me.grpFanDuty.Controls.Add(Me.txtVolume)
        Me.grpFanDuty.Controls.Add(Me.lblVelocityUnit)
        Me.grpFanDuty.Controls.Add(Me.lblAdvisedVelocityPressure)
        Me.grpFanDuty.Controls.Add(Me.lblTotalPressure)
        Me.grpFanDuty.Controls.Add(Me.lblVolume)
        Me.grpFanDuty.Controls.Add(Me.cmbVolumeUnit)
        Me.grpFanDuty.Controls.Add(Me.cmbPressureUnit)
        Me.grpFanDuty.Location = New System.Drawing.Point(6, 6)
        Me.grpFanDuty.Name = "grpFanDuty"
        Me.grpFanDuty.Size = New System.Drawing.Size(285, 148)
        Me.grpFanDuty.TabIndex = 42
        Me.grpFanDuty.Text = "Fan Duty"
        '
        'lblPressureUnit
        '
        Me.lblPressureUnit.Location = New System.Drawing.Point(222, 126)
        Me.lblPressureUnit.Name = "lblPressureUnit"
        Me.lblPressureUnit.Size = New System.Drawing.Size(12, 13)
        Me.lblPressureUnit.TabIndex = 46
        Me.lblPressureUnit.Text = "Pa"
        '
        'txtVelocityPressure
        '
        Me.txtVelocityPressure.Location = New System.Drawing.Point(148, 123)
        Me.txtVelocityPressure.MenuManager = Me.BarManager
        Me.txtVelocityPressure.Name = "txtVelocityPressure"
        Me.txtVelocityPressure.Properties.Appearance.Options.UseTextOptions = True
        Me.txtVelocityPressure.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtVelocityPressure.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtVelocityPressure.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtVelocityPressure.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.txtVelocityPressure.Properties.ReadOnly = True
        Me.txtVelocityPressure.Size = New System.Drawing.Size(68, 20)
        Me.txtVelocityPressure.TabIndex = 45
        '
        'lblVelocityUnit2
        '
        Me.lblVelocityUnit2.Location = New System.Drawing.Point(222, 102)
        Me.lblVelocityUnit2.Name = "lblVelocityUnit2"
        Me.lblVelocityUnit2.Size = New System.Drawing.Size(17, 13)
        Me.lblVelocityUnit2.TabIndex = 44
        Me.lblVelocityUnit2.Text = "m/s"
        '
        'lblDesignOutletVelocity
        '
        Me.lblDesignOutletVelocity.Location = New System.Drawing.Point(10, 102)
        Me.lblDesignOutletVelocity.Name = "lblDesignOutletVelocity"
        Me.lblDesignOutletVelocity.Size = New System.Drawing.Size(105, 13)
        Me.lblDesignOutletVelocity.TabIndex = 43
        Me.lblDesignOutletVelocity.Text = "Design Outlet Velocity"
        '
        'txtAdvisedVelocity
        '
        Me.txtAdvisedVelocity.Location = New System.Drawing.Point(148, 75)
        Me.txtAdvisedVelocity.MenuManager = Me.BarManager
        Me.txtAdvisedVelocity.Name = "txtAdvisedVelocity"
        Me.txtAdvisedVelocity.Properties.Appearance.Options.UseTextOptions = True
        Me.txtAdvisedVelocity.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtAdvisedVelocity.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtAdvisedVelocity.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtAdvisedVelocity.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.txtAdvisedVelocity.Properties.ReadOnly = True
        Me.txtAdvisedVelocity.Size = New System.Drawing.Size(68, 20)
        Me.txtAdvisedVelocity.TabIndex = 42
        '
        'calDesignOutletVelocity
        '
        Me.calDesignOutletVelocity.Location = New System.Drawing.Point(148, 98)
        Me.calDesignOutletVelocity.MenuManager = Me.BarManager
        Me.calDesignOutletVelocity.Name = "calDesignOutletVelocity"
        Me.calDesignOutletVelocity.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("calDesignOutletVelocity.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject3, "", Nothing, Nothing, True)})
        Me.calDesignOutletVelocity.Properties.EditValueChangedDelay = 500
        Me.calDesignOutletVelocity.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Buffered
        Me.calDesignOutletVelocity.Properties.LookAndFeel.SkinName = "Seven Classic"
        Me.calDesignOutletVelocity.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
        Me.calDesignOutletVelocity.Size = New System.Drawing.Size(68, 22)
        Me.calDesignOutletVelocity.TabIndex = 40
        '
        'lblAdvisedVelocity
        '
        Me.lblAdvisedVelocity.Location = New System.Drawing.Point(9, 78)
        Me.lblAdvisedVelocity.Name = "lblAdvisedVelocity"
        Me.lblAdvisedVelocity.Size = New System.Drawing.Size(78, 13)
        Me.lblAdvisedVelocity.TabIndex = 41
        Me.lblAdvisedVelocity.Text = "Advised Velocity"
        '
        'txtPressure
        '
        Me.txtPressure.Location = New System.Drawing.Point(148, 50)
        Me.txtPressure.MenuManager = Me.BarManager
        Me.txtPressure.Name = "txtPressure"
        Me.txtPressure.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("txtPressure.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject4, "", Nothing, Nothing, True)})
        Me.txtPressure.Properties.EditValueChangedDelay = 500
        Me.txtPressure.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Buffered
        Me.txtPressure.Properties.LookAndFeel.SkinName = "Seven Classic"
        Me.txtPressure.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
        Me.txtPressure.Size = New System.Drawing.Size(68, 22)
        Me.txtPressure.TabIndex = 2
        '
        'txtVolume
        '
        Me.txtVolume.EnterMoveNextControl = True
        Me.txtVolume.Location = New System.Drawing.Point(148, 25)
        Me.txtVolume.MenuManager = Me.BarManager
        Me.txtVolume.Name = "txtVolume"
        Me.txtVolume.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("txtVolume.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, "", Nothing, Nothing, True)})
        Me.txtVolume.Properties.EditValueChangedDelay = 500
        Me.txtVolume.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Buffered
        Me.txtVolume.Properties.LookAndFeel.SkinName = "Seven Classic"
        Me.txtVolume.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
        Me.txtVolume.Size = New System.Drawing.Size(68, 22)
        Me.txtVolume.TabIndex = 1
        '
        'lblVelocityUnit
        '
        Me.lblVelocityUnit.Location = New System.Drawing.Point(222, 76)
        Me.lblVelocityUnit.Name = "lblVelocityUnit"
        Me.lblVelocityUnit.Size = New System.Drawing.Size(17, 13)
        Me.lblVelocityUnit.TabIndex = 38
        Me.lblVelocityUnit.Text = "m/s"
        '
        'lblAdvisedVelocityPressure
        '
        Me.lblAdvisedVelocityPressure.Location = New System.Drawing.Point(10, 126)
        Me.lblAdvisedVelocityPressure.Name = "lblAdvisedVelocityPressure"
        Me.lblAdvisedVelocityPressure.Size = New System.Drawing.Size(123, 13)
        Me.lblAdvisedVelocityPressure.TabIndex = 37
        Me.lblAdvisedVelocityPressure.Text = "Advised Velocity Pressure"
        '
        'lblTotalPressure
        '
        Me.lblTotalPressure.Location = New System.Drawing.Point(9, 54)
        Me.lblTotalPressure.Name = "lblTotalPressure"
        Me.lblTotalPressure.Size = New System.Drawing.Size(69, 13)
        Me.lblTotalPressure.TabIndex = 31
        Me.lblTotalPressure.Text = "Total Pressure"
        '
        'lblVolume
        '
        Me.lblVolume.Location = New System.Drawing.Point(9, 31)
        Me.lblVolume.Name = "lblVolume"
        Me.lblVolume.Size = New System.Drawing.Size(34, 13)
        Me.lblVolume.TabIndex = 30
        Me.lblVolume.Text = "Volume"
        '
        'cmbVolumeUnit
        '
        Me.cmbVolumeUnit.EditValue = "M3/s"
        Me.cmbVolumeUnit.Location = New System.Drawing.Point(222, 26)
        Me.cmbVolumeUnit.MenuManager = Me.BarManager
        Me.cmbVolumeUnit.Name = "cmbVolumeUnit"
        Me.cmbVolumeUnit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph)})
        Me.cmbVolumeUnit.Properties.LookAndFeel.SkinName = "Seven Classic"
        Me.cmbVolumeUnit.Properties.NullText = ""
        Me.cmbVolumeUnit.Properties.PopupSizeable = False
        Me.cmbVolumeUnit.Size = New System.Drawing.Size(57, 20)
        Me.cmbVolumeUnit.TabIndex = 3
        '
        'cmbPressureUnit
        '
        Me.cmbPressureUnit.EditValue = "Pa"
        Me.cmbPressureUnit.Location = New System.Drawing.Point(222, 51)
        Me.cmbPressureUnit.MenuManager = Me.BarManager
        Me.cmbPressureUnit.Name = "cmbPressureUnit"
        Me.cmbPressureUnit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph)})
        Me.cmbPressureUnit.Properties.LookAndFeel.SkinName = "Seven Classic"
        Me.cmbPressureUnit.Properties.NullText = ""
        Me.cmbPressureUnit.Properties.PopupSizeable = False
        Me.cmbPressureUnit.Size = New System.Drawing.Size(57, 20)
        Me.cmbPressureUnit.TabIndex = 4
        '
        'scrollResults
        '
        Me.scrollResults.Appearance.BackColor = System.Drawing.Color.White
        Me.scrollResults.Appearance.Options.UseBackColor = True
        Me.scrollResults.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scrollResults.Location = New System.Drawing.Point(306, 56)
        Me.scrollResults.LookAndFeel.UseDefaultLookAndFeel = False
        Me.scrollResults.Name = "scrollResults"
        Me.scrollResults.Size = New System.Drawing.Size(637, 580)
        Me.scrollResults.TabIndex = 41
        '
        'CustomPanel2
        '
        Me.CustomPanel2.BackColor = System.Drawing.Color.LightGray
        Me.CustomPanel2.BackColor2 = System.Drawing.Color.White
        Me.CustomPanel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.CustomPanel2.GradientMode = CustomPanel.LinearGradientMode.Horizontal
        Me.CustomPanel2.Location = New System.Drawing.Point(296, 56)
        Me.CustomPanel2.Name = "CustomPanel2"
        Me.CustomPanel2.Size = New System.Drawing.Size(10, 580)
        Me.CustomPanel2.TabIndex = 41
        '
        'CustomPanel3
        '
        Me.CustomPanel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.CustomPanel3.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.CustomPanel3.Controls.Add(Me.lblSpecificSpeedSelection)
        Me.CustomPanel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.CustomPanel3.GradientMode = CustomPanel.LinearGradientMode.Vertical
        Me.CustomPanel3.Location = New System.Drawing.Point(0, 0)
        Me.CustomPanel3.Name = "CustomPanel3"
        Me.CustomPanel3.Size = New System.Drawing.Size(943, 30)
        Me.CustomPanel3.TabIndex = 46
        '
        'lblSpecificSpeedSelection
        '
        Me.lblSpecificSpeedSelection.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSpecificSpeedSelection.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblSpecificSpeedSelection.Location = New System.Drawing.Point(12, 7)
        Me.lblSpecificSpeedSelection.Name = "lblSpecificSpeedSelection"
        Me.lblSpecificSpeedSelection.Size = New System.Drawing.Size(140, 16)
        Me.lblSpecificSpeedSelection.TabIndex = 1
        Me.lblSpecificSpeedSelection.Text = "Specific Speed Selection"
        '
        'CustomPanel4
        '
        Me.CustomPanel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CustomPanel4.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CustomPanel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.CustomPanel4.GradientMode = CustomPanel.LinearGradientMode.Vertical
        Me.CustomPanel4.Location = New System.Drawing.Point(0, 30)
        Me.CustomPanel4.Name = "CustomPanel4"
        Me.CustomPanel4.Size = New System.Drawing.Size(943, 1)
        Me.CustomPanel4.TabIndex = 51
        '
        'frmFanSelection
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(943, 636)
        Me.Controls.Add(Me.scrollResults)
        Me.Controls.Add(Me.CustomPanel2)
        Me.Controls.Add(Me.CustomPanel1)
        Me.Controls.Add(Me.StandaloneBarDockControl1)
        Me.Controls.Add(Me.CustomPanel4)
        Me.Controls.Add(Me.CustomPanel3)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Name = "frmFanSelection"
        Me.Text = "Fan Selection"
        CType(Me.BarManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarAndDockingController, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CustomPanel1.ResumeLayout(False)
        CType(Me.grpCentrifugalFans, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpCentrifugalFans.ResumeLayout(False)
        Me.grpCentrifugalFans.PerformLayout()
        CType(Me.txtCentrifugalPressureRatio.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCentrifugalVolumeRatio.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCentrifugalSpecificSpeed.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.calCentrifugalRequiredOperatingSpeed.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCentrifugalMaxOperatingSpeed.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCentrifugalFanSize.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpAxialFans, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpAxialFans.ResumeLayout(False)
        Me.grpAxialFans.PerformLayout()
        CType(Me.txtAxialPressureRatio.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAxialVolumeRatio.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAxialSpecificSpeed.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.calAxialRequiredOperatingSpeed.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAxialMaxOperatingSpeed.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAxialFanSize.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpFanDuty, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpFanDuty.ResumeLayout(False)
        Me.grpFanDuty.PerformLayout()
        CType(Me.txtVelocityPressure.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAdvisedVelocity.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.calDesignOutletVelocity.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPressure.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtVolume.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbVolumeUnit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbPressureUnit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CustomPanel3.ResumeLayout(False)
        Me.CustomPanel3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BarManager As DevExpress.XtraBars.BarManager
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents Bar As DevExpress.XtraBars.Bar
    Friend WithEvents btnBack As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents CustomPanel1 As CustomPanel.CustomPanel
    Friend WithEvents scrollResults As DevExpress.XtraEditors.XtraScrollableControl
    Friend WithEvents CustomPanel2 As CustomPanel.CustomPanel
    Friend WithEvents CustomPanel3 As CustomPanel.CustomPanel
    Friend WithEvents CustomPanel4 As CustomPanel.CustomPanel
    Friend WithEvents StandaloneBarDockControl1 As DevExpress.XtraBars.StandaloneBarDockControl
    Friend WithEvents BarAndDockingController As DevExpress.XtraBars.BarAndDockingController
    Friend WithEvents lblSpecificSpeedSelection As DevExpress.XtraEditors.LabelControl
    Friend WithEvents grpFanDuty As DevExpress.XtraEditors.GroupControl
    Friend WithEvents txtPressure As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents txtVolume As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents lblVelocityUnit As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblAdvisedVelocityPressure As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblTotalPressure As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblVolume As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmbVolumeUnit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents cmbPressureUnit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblDesignOutletVelocity As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtAdvisedVelocity As DevExpress.XtraEditors.TextEdit
    Friend WithEvents calDesignOutletVelocity As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents lblAdvisedVelocity As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblPressureUnit As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtVelocityPressure As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblVelocityUnit2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents grpAxialFans As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lblRPM2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblAxialRequiredOperatingSpeed As DevExpress.XtraEditors.LabelControl
    Friend WithEvents calAxialRequiredOperatingSpeed As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents lblRPM As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtAxialMaxOperatingSpeed As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblAxialMaxOperatingSpeed As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblMM As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtAxialFanSize As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblAxialFanSize As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtAxialPressureRatio As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblAxialPressureRatio As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtAxialVolumeRatio As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblAxialVolumeRatio As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtAxialSpecificSpeed As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblAxialSpecificSpeed As DevExpress.XtraEditors.LabelControl
    Friend WithEvents grpCentrifugalFans As DevExpress.XtraEditors.GroupControl
    Friend WithEvents txtCentrifugalPressureRatio As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblCentrifugalPressureRatio As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtCentrifugalVolumeRatio As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblCentrifugalVolumeRatio As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtCentrifugalSpecificSpeed As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblCentrifugalSpecificSpeed As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblRPM4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblCentrifugalRequiredOperatingSpeed As DevExpress.XtraEditors.LabelControl
    Friend WithEvents calCentrifugalRequiredOperatingSpeed As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents lblRPM3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtCentrifugalMaxOperatingSpeed As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblCentrifugalMaxOperatingSpeed As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblMM2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtCentrifugalFanSize As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblCentrifugalFanSize As DevExpress.XtraEditors.LabelControl
End Class
