Partial Public Class frmTechnical
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTechnical))
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
        Me.lbl250.TabIndex = 17
        Me.lbl250.Text = "250"
        Me.btnNRNoiseInfo.Image = My.Resources.Resources.book_open
        Me.btnNRNoiseInfo.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnNRNoiseInfo.Location = New System.Drawing.Point(267, 70)
        Me.btnNRNoiseInfo.Name = "btnNRNoiseInfo"
        Me.btnNRNoiseInfo.Size = New System.Drawing.Size(27, 21)
        Me.btnNRNoiseInfo.TabIndex = 36
        Me.btnNRNoiseInfo.Text = "Up"
        Me.lbl125.Location = New System.Drawing.Point(224, 25)
        Me.lbl125.Name = "lbl125"
        Me.lbl125.Size = New System.Drawing.Size(18, 13)
        Me.lbl125.TabIndex = 16
        Me.lbl125.Text = "125"
        Me.lbl63.Location = New System.Drawing.Point(168, 25)
        Me.lbl63.Name = "lbl63"
        Me.lbl63.Size = New System.Drawing.Size(12, 13)
        Me.lbl63.TabIndex = 15
        Me.lbl63.Text = "63"
        Me.lblRequirements.Location = New System.Drawing.Point(14, 76)
        Me.lblRequirements.Name = "lblRequirements"
        Me.lblRequirements.Size = New System.Drawing.Size(66, 13)
        Me.lblRequirements.TabIndex = 37
        Me.lblRequirements.Text = "Requirements"
        Me.grpDirectivity.Controls.Add(Me.ddlOutletType)
        Me.grpDirectivity.Controls.Add(Me.txtDistanceToListener)
        Me.grpDirectivity.Controls.Add(Me.txtSoundReachingOutlet)
        Me.grpDirectivity.Controls.Add(Me.lblOutletType)
        Me.grpDirectivity.Controls.Add(Me.btnOutletTypeInfo)
        Me.grpDirectivity.Controls.Add(Me.lblDistanceToListenerUnit)
        Me.grpDirectivity.Controls.Add(Me.lblDistanceToListener)
        Me.grpDirectivity.Controls.Add(Me.lblSoundReachingOutletPC)
        Me.grpDirectivity.Controls.Add(Me.lblSoundReachingOutlet)
        Me.grpDirectivity.Location = New System.Drawing.Point(2, 329)
        Me.grpDirectivity.Name = "grpDirectivity"
        Me.grpDirectivity.Size = New System.Drawing.Size(286, 111)
        Me.grpDirectivity.TabIndex = 3
        Me.grpDirectivity.Text = "Directivity"
        Me.ddlOutletType.Location = New System.Drawing.Point(75, 79)
        Me.ddlOutletType.MenuManager = Me.BarManager1
        Me.ddlOutletType.Name = "ddlOutletType"
        Me.ddlOutletType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddlOutletType.Size = New System.Drawing.Size(134, 20)
        Me.ddlOutletType.TabIndex = 2
        Me.txtDistanceToListener.EnterMoveNextControl = True
        Me.txtDistanceToListener.Location = New System.Drawing.Point(139, 51)
        Me.txtDistanceToListener.MenuManager = Me.BarManager1
        Me.txtDistanceToListener.Name = "txtDistanceToListener"
        Me.txtDistanceToListener.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("txtDistanceToListener.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, "", Nothing, Nothing, True)})
        Me.txtDistanceToListener.Size = New System.Drawing.Size(53, 22)
        Me.txtDistanceToListener.TabIndex = 1
        Me.txtSoundReachingOutlet.EnterMoveNextControl = True
        Me.txtSoundReachingOutlet.Location = New System.Drawing.Point(139, 23)
        Me.txtSoundReachingOutlet.MenuManager = Me.BarManager1
        Me.txtSoundReachingOutlet.Name = "txtSoundReachingOutlet"
        Me.txtSoundReachingOutlet.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("txtSoundReachingOutlet.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject2, "", Nothing, Nothing, True)})
        Me.txtSoundReachingOutlet.Size = New System.Drawing.Size(53, 22)
        Me.txtSoundReachingOutlet.TabIndex = 0
        Me.lblOutletType.Location = New System.Drawing.Point(12, 82)
        Me.lblOutletType.Name = "lblOutletType"
        Me.lblOutletType.Size = New System.Drawing.Size(57, 13)
        Me.lblOutletType.TabIndex = 35
        Me.lblOutletType.Text = "Outlet Type"
        Me.btnOutletTypeInfo.Image = My.Resources.Resources.book_open
        Me.btnOutletTypeInfo.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnOutletTypeInfo.Location = New System.Drawing.Point(229, 68)
        Me.btnOutletTypeInfo.Name = "btnOutletTypeInfo"
        Me.btnOutletTypeInfo.Size = New System.Drawing.Size(47, 32)
        Me.btnOutletTypeInfo.TabIndex = 3
        Me.btnOutletTypeInfo.Text = "Up"
        Me.lblDistanceToListenerUnit.Location = New System.Drawing.Point(197, 55)
        Me.lblDistanceToListenerUnit.Name = "lblDistanceToListenerUnit"
        Me.lblDistanceToListenerUnit.Size = New System.Drawing.Size(8, 13)
        Me.lblDistanceToListenerUnit.TabIndex = 34
        Me.lblDistanceToListenerUnit.Text = "m"
        Me.lblDistanceToListener.Location = New System.Drawing.Point(12, 55)
        Me.lblDistanceToListener.Name = "lblDistanceToListener"
        Me.lblDistanceToListener.Size = New System.Drawing.Size(92, 13)
        Me.lblDistanceToListener.TabIndex = 32
        Me.lblDistanceToListener.Text = "Distance to listener"
        Me.lblSoundReachingOutletPC.Location = New System.Drawing.Point(196, 27)
        Me.lblSoundReachingOutletPC.Name = "lblSoundReachingOutletPC"
        Me.lblSoundReachingOutletPC.Size = New System.Drawing.Size(11, 13)
        Me.lblSoundReachingOutletPC.TabIndex = 31
        Me.lblSoundReachingOutletPC.Text = "%"
        Me.lblSoundReachingOutlet.Location = New System.Drawing.Point(12, 27)
        Me.lblSoundReachingOutlet.Name = "lblSoundReachingOutlet"
        Me.lblSoundReachingOutlet.Size = New System.Drawing.Size(105, 13)
        Me.lblSoundReachingOutlet.TabIndex = 28
        Me.lblSoundReachingOutlet.Text = "Sound reaching outlet"
        Me.LayoutControlGroup4.CustomizationFormText = "LayoutControlGroup4"
        Me.LayoutControlGroup4.GroupBordersVisible = False
        Me.LayoutControlGroup4.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem7, Me.LayoutControlItem8, Me.LayoutControlItem9, Me.LayoutControlItem10, Me.LayoutControlItem11, Me.LayoutControlItem13, Me.LayoutControlItem5})
        Me.LayoutControlGroup4.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup4.Name = "Root"
        Me.LayoutControlGroup4.OptionsItemText.TextToControlDistance = 2
        Me.LayoutControlGroup4.Size = New System.Drawing.Size(978, 643)
        Me.LayoutControlGroup4.Text = "Root"
        Me.LayoutControlGroup4.TextVisible = False
        Me.LayoutControlItem7.Control = Me.grpDuctwork
        Me.LayoutControlItem7.CustomizationFormText = "LayoutControlItem7"
        Me.LayoutControlItem7.FillControlToClientArea = False
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem7.MaxSize = New System.Drawing.Size(290, 166)
        Me.LayoutControlItem7.MinSize = New System.Drawing.Size(290, 166)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(290, 166)
        Me.LayoutControlItem7.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem7.Text = "LayoutControlItem7"
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextToControlDistance = 0
        Me.LayoutControlItem7.TextVisible = False
        Me.LayoutControlItem8.Control = Me.PanelControl1
        Me.LayoutControlItem8.CustomizationFormText = "LayoutControlItem8"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 166)
        Me.LayoutControlItem8.MaxSize = New System.Drawing.Size(290, 50)
        Me.LayoutControlItem8.MinSize = New System.Drawing.Size(290, 50)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(290, 50)
        Me.LayoutControlItem8.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem8.Text = "LayoutControlItem8"
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextToControlDistance = 0
        Me.LayoutControlItem8.TextVisible = False
        Me.LayoutControlItem9.Control = Me.grpReverberation
        Me.LayoutControlItem9.CustomizationFormText = "LayoutControlItem9"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 216)
        Me.LayoutControlItem9.MaxSize = New System.Drawing.Size(290, 111)
        Me.LayoutControlItem9.MinSize = New System.Drawing.Size(290, 111)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(290, 111)
        Me.LayoutControlItem9.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem9.Text = "LayoutControlItem9"
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem9.TextToControlDistance = 0
        Me.LayoutControlItem9.TextVisible = False
        Me.LayoutControlItem10.Control = Me.grpDirectivity
        Me.LayoutControlItem10.CustomizationFormText = "LayoutControlItem10"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 327)
        Me.LayoutControlItem10.MaxSize = New System.Drawing.Size(290, 115)
        Me.LayoutControlItem10.MinSize = New System.Drawing.Size(290, 115)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(290, 316)
        Me.LayoutControlItem10.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem10.Text = "LayoutControlItem10"
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem10.TextToControlDistance = 0
        Me.LayoutControlItem10.TextVisible = False
        Me.LayoutControlItem11.Control = Me.grpSoundRequirements
        Me.LayoutControlItem11.CustomizationFormText = "LayoutControlItem11"
        Me.LayoutControlItem11.Location = New System.Drawing.Point(290, 161)
        Me.LayoutControlItem11.MaxSize = New System.Drawing.Size(0, 285)
        Me.LayoutControlItem11.MinSize = New System.Drawing.Size(1, 1)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(688, 283)
        Me.LayoutControlItem11.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem11.Text = "LayoutControlItem11"
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem11.TextToControlDistance = 0
        Me.LayoutControlItem11.TextVisible = False
        Me.LayoutControlItem13.Control = Me.grpDuctWorkSystem
        Me.LayoutControlItem13.CustomizationFormText = "LayoutControlItem13"
        Me.LayoutControlItem13.Location = New System.Drawing.Point(290, 0)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(688, 161)
        Me.LayoutControlItem13.Text = "LayoutControlItem13"
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem13.TextToControlDistance = 0
        Me.LayoutControlItem13.TextVisible = False
        Me.LayoutControlItem5.Control = Me.grpAttenuatorResults
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(290, 444)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(688, 199)
        Me.LayoutControlItem5.Text = "LayoutControlItem5"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextToControlDistance = 0
        Me.LayoutControlItem5.TextVisible = False
        Me.tpIsolator.Controls.Add(Me.LayoutControl5)
        Me.tpIsolator.Name = "tpIsolator"
        Me.tpIsolator.Size = New System.Drawing.Size(978, 643)
        Me.tpIsolator.Text = "Isolator"
        Me.LayoutControl5.AllowCustomizationMenu = False
        Me.LayoutControl5.Controls.Add(Me.PanelControl2)
        Me.LayoutControl5.Controls.Add(Me.PanelControl7)
        Me.LayoutControl5.Controls.Add(Me.PanelControl3)
        Me.LayoutControl5.Controls.Add(Me.grpOpFreeHtRatedDef)
        Me.LayoutControl5.Controls.Add(Me.PanelControl5)
        Me.LayoutControl5.Controls.Add(Me.PanelControl4)
        Me.LayoutControl5.Controls.Add(Me.grpInclude)
        Me.LayoutControl5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl5.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl5.Name = "LayoutControl5"
        Me.LayoutControl5.Root = Me.LayoutControlGroup5
        Me.LayoutControl5.Size = New System.Drawing.Size(978, 643)
        Me.LayoutControl5.TabIndex = 14
        Me.LayoutControl5.Text = "LayoutControl5"
        Me.PanelControl2.Controls.Add(Me.gcPoints)
        Me.PanelControl2.Location = New System.Drawing.Point(12, 231)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(634, 205)
        Me.PanelControl2.TabIndex = 7
        Me.gcPoints.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcPoints.Location = New System.Drawing.Point(2, 2)
        Me.gcPoints.MainView = Me.gvPoints
        Me.gcPoints.MenuManager = Me.BarManager1
        Me.gcPoints.Name = "gcPoints"
        Me.gcPoints.Size = New System.Drawing.Size(630, 201)
        Me.gcPoints.TabIndex = 0
        Me.gcPoints.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvPoints})
        Me.gvPoints.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colPoint, Me.colPtA, Me.colPtB, Me.colPtC, Me.colPtD, Me.colUnits})
        Me.gvPoints.GridControl = Me.gcPoints
        Me.gvPoints.Name = "gvPoints"
        Me.gvPoints.OptionsView.ShowGroupPanel = False
        Me.gvPoints.OptionsView.ShowIndicator = False
        Me.colPoint.Caption = "Point"
        Me.colPoint.FieldName = "IsolatorText"
        Me.colPoint.Name = "colPoint"
        Me.colPoint.OptionsColumn.AllowEdit = False
        Me.colPoint.Visible = True
        Me.colPoint.VisibleIndex = 0
        Me.colPtA.Caption = "Pt A"
        Me.colPtA.FieldName = "PtA"
        Me.colPtA.Name = "colPtA"
        Me.colPtA.OptionsColumn.AllowEdit = False
        Me.colPtA.UnboundType = DevExpress.Data.UnboundColumnType.[Decimal]
        Me.colPtA.Visible = True
        Me.colPtA.VisibleIndex = 1
        Me.colPtB.Caption = "Pt B"
        Me.colPtB.FieldName = "PtB"
        Me.colPtB.Name = "colPtB"
        Me.colPtB.OptionsColumn.AllowEdit = False
        Me.colPtB.UnboundType = DevExpress.Data.UnboundColumnType.[Decimal]
        Me.colPtB.Visible = True
        Me.colPtB.VisibleIndex = 2
        Me.colPtC.Caption = "Pt C"
        Me.colPtC.FieldName = "PtC"
        Me.colPtC.Name = "colPtC"
        Me.colPtC.OptionsColumn.AllowEdit = False
        Me.colPtC.UnboundType = DevExpress.Data.UnboundColumnType.[Decimal]
        Me.colPtC.Visible = True
        Me.colPtC.VisibleIndex = 3
        Me.colPtD.Caption = "Pt D"
        Me.colPtD.FieldName = "PtD"
        Me.colPtD.Name = "colPtD"
        Me.colPtD.OptionsColumn.AllowEdit = False
        Me.colPtD.UnboundType = DevExpress.Data.UnboundColumnType.[Decimal]
        Me.colPtD.Visible = True
        Me.colPtD.VisibleIndex = 4
        Me.colUnits.Caption = "Units"
        Me.colUnits.FieldName = "IsolatorUnits"
        Me.colUnits.Name = "colUnits"
        Me.colUnits.OptionsColumn.AllowEdit = False
        Me.colUnits.Visible = True
        Me.colUnits.VisibleIndex = 5
        Me.PanelControl7.Controls.Add(Me.imgIsolator)
        Me.PanelControl7.Controls.Add(Me.btnExport)
        Me.PanelControl7.Controls.Add(Me.btnSelect)
        Me.PanelControl7.Location = New System.Drawing.Point(12, 12)
        Me.PanelControl7.Name = "PanelControl7"
        Me.PanelControl7.Size = New System.Drawing.Size(329, 215)
        Me.PanelControl7.TabIndex = 13
        Me.imgIsolator.BackColor = System.Drawing.Color.White
        Me.imgIsolator.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.imgIsolator.Image = My.Resources.Resources.isolator
        Me.imgIsolator.Location = New System.Drawing.Point(2, 38)
        Me.imgIsolator.Name = "imgIsolator"
        Me.imgIsolator.Size = New System.Drawing.Size(325, 175)
        Me.imgIsolator.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imgIsolator.TabIndex = 6
        Me.imgIsolator.TabStop = False
        Me.btnExport.Enabled = False
        Me.btnExport.Image = My.Resources.Resources.page_white_acrobat
        Me.btnExport.Location = New System.Drawing.Point(101, 5)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(90, 27)
        Me.btnExport.TabIndex = 4
        Me.btnExport.Text = "Export"
        Me.btnSelect.Image = My.Resources.Resources.magnifier
        Me.btnSelect.Location = New System.Drawing.Point(5, 5)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Size = New System.Drawing.Size(90, 27)
        Me.btnSelect.TabIndex = 5
        Me.btnSelect.Text = "Select"
        Me.PanelControl3.Controls.Add(Me.gcIsolator)
        Me.PanelControl3.Location = New System.Drawing.Point(12, 445)
        Me.PanelControl3.Name = "PanelControl3"
        Me.PanelControl3.Size = New System.Drawing.Size(634, 186)
        Me.PanelControl3.TabIndex = 8
        Me.gcIsolator.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcIsolator.Location = New System.Drawing.Point(2, 2)
        Me.gcIsolator.MainView = Me.gvIsolator
        Me.gcIsolator.MenuManager = Me.BarManager1
        Me.gcIsolator.Name = "gcIsolator"
        Me.gcIsolator.Size = New System.Drawing.Size(630, 182)
        Me.gcIsolator.TabIndex = 1
        Me.gcIsolator.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvIsolator})
        Me.gvIsolator.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colIsolatorSelected, Me.colIsolatorPtA, Me.colIsolatorPtB, Me.colIsolatorPtC, Me.colIsolatorPtD, Me.colIsolatorUnits})
        Me.gvIsolator.GridControl = Me.gcIsolator
        Me.gvIsolator.Name = "gvIsolator"
        Me.gvIsolator.OptionsView.ShowGroupPanel = False
        Me.gvIsolator.OptionsView.ShowIndicator = False
        Me.colIsolatorSelected.Caption = "Isolator Selected"
        Me.colIsolatorSelected.FieldName = "IsolatorText"
        Me.colIsolatorSelected.Name = "colIsolatorSelected"
        Me.colIsolatorSelected.OptionsColumn.AllowEdit = False
        Me.colIsolatorSelected.Visible = True
        Me.colIsolatorSelected.VisibleIndex = 0
        Me.colIsolatorPtA.Caption = "Pt A"
        Me.colIsolatorPtA.FieldName = "PtA"
        Me.colIsolatorPtA.Name = "colIsolatorPtA"
        Me.colIsolatorPtA.OptionsColumn.AllowEdit = False
        Me.colIsolatorPtA.UnboundType = DevExpress.Data.UnboundColumnType.[Decimal]
        Me.colIsolatorPtA.Visible = True
        Me.colIsolatorPtA.VisibleIndex = 1
        Me.colIsolatorPtB.Caption = "Pt B"
        Me.colIsolatorPtB.FieldName = "PtB"
        Me.colIsolatorPtB.Name = "colIsolatorPtB"
        Me.colIsolatorPtB.OptionsColumn.AllowEdit = False
        Me.colIsolatorPtB.UnboundType = DevExpress.Data.UnboundColumnType.[Decimal]
        Me.colIsolatorPtB.Visible = True
        Me.colIsolatorPtB.VisibleIndex = 2
        Me.colIsolatorPtC.Caption = "Pt C"
        Me.colIsolatorPtC.FieldName = "PtC"
        Me.colIsolatorPtC.Name = "colIsolatorPtC"
        Me.colIsolatorPtC.OptionsColumn.AllowEdit = False
        Me.colIsolatorPtC.UnboundType = DevExpress.Data.UnboundColumnType.[Decimal]
        Me.colIsolatorPtC.Visible = True
        Me.colIsolatorPtC.VisibleIndex = 3
        Me.colIsolatorPtD.Caption = "Pt D"
        Me.colIsolatorPtD.FieldName = "PtD"
        Me.colIsolatorPtD.Name = "colIsolatorPtD"
        Me.colIsolatorPtD.OptionsColumn.AllowEdit = False
        Me.colIsolatorPtD.UnboundType = DevExpress.Data.UnboundColumnType.[Decimal]
        Me.colIsolatorPtD.Visible = True
        Me.colIsolatorPtD.VisibleIndex = 4
        Me.colIsolatorUnits.Caption = "Units"
        Me.colIsolatorUnits.FieldName = "IsolatorUnits"
        Me.colIsolatorUnits.Name = "colIsolatorUnits"
        Me.colIsolatorUnits.OptionsColumn.AllowEdit = False
        Me.colIsolatorUnits.Visible = True
        Me.colIsolatorUnits.VisibleIndex = 5
        Me.grpOpFreeHtRatedDef.Controls.Add(Me.chk155)
        Me.grpOpFreeHtRatedDef.Controls.Add(Me.chk145)
        Me.grpOpFreeHtRatedDef.Controls.Add(Me.chk120)
        Me.grpOpFreeHtRatedDef.Controls.Add(Me.chk95)
        Me.grpOpFreeHtRatedDef.Location = New System.Drawing.Point(345, 12)
        Me.grpOpFreeHtRatedDef.Name = "grpOpFreeHtRatedDef"
        Me.grpOpFreeHtRatedDef.Size = New System.Drawing.Size(301, 215)
        Me.grpOpFreeHtRatedDef.TabIndex = 9
        Me.grpOpFreeHtRatedDef.Text = "Op. Free Ht . Rated Defl."
        Me.chk155.Location = New System.Drawing.Point(21, 103)
        Me.chk155.MenuManager = Me.BarManager1
        Me.chk155.Name = "chk155"
        Me.chk155.Properties.Caption = "155 / 50 mm"
        Me.chk155.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Default
        Me.chk155.Properties.RadioGroupIndex = 1
        Me.chk155.Size = New System.Drawing.Size(89, 19)
        Me.chk155.TabIndex = 3
        Me.chk155.TabStop = False
        Me.chk145.Location = New System.Drawing.Point(21, 79)
        Me.chk145.MenuManager = Me.BarManager1
        Me.chk145.Name = "chk145"
        Me.chk145.Properties.Caption = "145 / 25 mm"
        Me.chk145.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Default
        Me.chk145.Properties.RadioGroupIndex = 1
        Me.chk145.Size = New System.Drawing.Size(101, 19)
        Me.chk145.TabIndex = 2
        Me.chk145.TabStop = False
        Me.chk120.Location = New System.Drawing.Point(21, 55)
        Me.chk120.MenuManager = Me.BarManager1
        Me.chk120.Name = "chk120"
        Me.chk120.Properties.Caption = "120 / 50 mm"
        Me.chk120.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Default
        Me.chk120.Properties.RadioGroupIndex = 1
        Me.chk120.Size = New System.Drawing.Size(93, 19)
        Me.chk120.TabIndex = 1
        Me.chk120.TabStop = False
        Me.chk95.EditValue = True
        Me.chk95.Location = New System.Drawing.Point(21, 31)
        Me.chk95.MenuManager = Me.BarManager1
        Me.chk95.Name = "chk95"
        Me.chk95.Properties.Caption = "95 / 25 mm"
        Me.chk95.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Default
        Me.chk95.Properties.RadioGroupIndex = 1
        Me.chk95.Size = New System.Drawing.Size(75, 19)
        Me.chk95.TabIndex = 0
        Me.PanelControl5.Controls.Add(Me.lblTotalWeightUnit)
        Me.PanelControl5.Controls.Add(Me.lblWeightOtherUnit)
        Me.PanelControl5.Controls.Add(Me.lblWeightMotorPulleyUnit)
        Me.PanelControl5.Controls.Add(Me.lblWeightFanPulleyUnit)
        Me.PanelControl5.Controls.Add(Me.lblWeightFanBaseUnit)
        Me.PanelControl5.Controls.Add(Me.lblWeightMotorUnit)
        Me.PanelControl5.Controls.Add(Me.lblWeightBareFanUnit)
        Me.PanelControl5.Controls.Add(Me.lblMotorSpeedUnit)
        Me.PanelControl5.Controls.Add(Me.lblFanSpeedUnit)
        Me.PanelControl5.Controls.Add(Me.lblMinimumDeflectionUnit)
        Me.PanelControl5.Controls.Add(Me.lblDistributingFrequencyUnit)
        Me.PanelControl5.Controls.Add(Me.lblDaaUnit)
        Me.PanelControl5.Controls.Add(Me.lblBaseLengthUnit)
        Me.PanelControl5.Controls.Add(Me.lblTotalWeight)
        Me.PanelControl5.Controls.Add(Me.lblWeightOthers)
        Me.PanelControl5.Controls.Add(Me.lblWeightMotorPulley)
        Me.PanelControl5.Controls.Add(Me.lblWeightFanPulley)
        Me.PanelControl5.Controls.Add(Me.lblWeightFanBase)
        Me.PanelControl5.Controls.Add(Me.lblWeightMotor)
        Me.PanelControl5.Controls.Add(Me.lblWeightBareFan)
        Me.PanelControl5.Controls.Add(Me.lblMotorFrame)
        Me.PanelControl5.Controls.Add(Me.lblMotorSpeed2)
        Me.PanelControl5.Controls.Add(Me.lblFanSpeed2)
        Me.PanelControl5.Controls.Add(Me.lblMinimumDeflection)
        Me.PanelControl5.Controls.Add(Me.lblDistributingFrequency)
        Me.PanelControl5.Controls.Add(Me.lblDaa)
        Me.PanelControl5.Controls.Add(Me.txtTotalWeight)
        Me.PanelControl5.Controls.Add(Me.txtWeightOthers)
        Me.PanelControl5.Controls.Add(Me.txtWeightMotorPulley)
        Me.PanelControl5.Controls.Add(Me.txtWeightFanPulley)
        Me.PanelControl5.Controls.Add(Me.txtWeightFanBase)
        Me.PanelControl5.Controls.Add(Me.txtWeightMotor)
        Me.PanelControl5.Controls.Add(Me.txtWeightBareFan)
        Me.PanelControl5.Controls.Add(Me.txtIsolatorMotorFrame)
        Me.PanelControl5.Controls.Add(Me.txtIsolatorMotorSpeed)
        Me.PanelControl5.Controls.Add(Me.txtIsolatorFanSpeed)
        Me.PanelControl5.Controls.Add(Me.txtMinDeflection)
        Me.PanelControl5.Controls.Add(Me.txtDisturbingFreq)
        Me.PanelControl5.Controls.Add(Me.txtDaa)
        Me.PanelControl5.Controls.Add(Me.txtBaseLength)
        Me.PanelControl5.Controls.Add(Me.lblBaseLength)
        Me.PanelControl5.Controls.Add(Me.chkUseIsolatedPositions)
        Me.PanelControl5.Controls.Add(Me.chkMakeUserChanges)
        Me.PanelControl5.Location = New System.Drawing.Point(650, 63)
        Me.PanelControl5.Name = "PanelControl5"
        Me.PanelControl5.Size = New System.Drawing.Size(267, 427)
        Me.PanelControl5.TabIndex = 12
        Me.lblTotalWeightUnit.Location = New System.Drawing.Point(232, 346)
        Me.lblTotalWeightUnit.Name = "lblTotalWeightUnit"
        Me.lblTotalWeightUnit.Size = New System.Drawing.Size(11, 13)
        Me.lblTotalWeightUnit.TabIndex = 50
        Me.lblTotalWeightUnit.Text = "kg"
        Me.lblWeightOtherUnit.Location = New System.Drawing.Point(232, 320)
        Me.lblWeightOtherUnit.Name = "lblWeightOtherUnit"
        Me.lblWeightOtherUnit.Size = New System.Drawing.Size(11, 13)
        Me.lblWeightOtherUnit.TabIndex = 49
        Me.lblWeightOtherUnit.Text = "kg"
        Me.lblWeightMotorPulleyUnit.Location = New System.Drawing.Point(232, 294)
        Me.lblWeightMotorPulleyUnit.Name = "lblWeightMotorPulleyUnit"
        Me.lblWeightMotorPulleyUnit.Size = New System.Drawing.Size(11, 13)
        Me.lblWeightMotorPulleyUnit.TabIndex = 48
        Me.lblWeightMotorPulleyUnit.Text = "kg"
        Me.lblWeightFanPulleyUnit.Location = New System.Drawing.Point(232, 268)
        Me.lblWeightFanPulleyUnit.Name = "lblWeightFanPulleyUnit"
        Me.lblWeightFanPulleyUnit.Size = New System.Drawing.Size(11, 13)
        Me.lblWeightFanPulleyUnit.TabIndex = 47
        Me.lblWeightFanPulleyUnit.Text = "kg"
        Me.lblWeightFanBaseUnit.Location = New System.Drawing.Point(232, 242)
        Me.lblWeightFanBaseUnit.Name = "lblWeightFanBaseUnit"
        Me.lblWeightFanBaseUnit.Size = New System.Drawing.Size(11, 13)
        Me.lblWeightFanBaseUnit.TabIndex = 46
        Me.lblWeightFanBaseUnit.Text = "kg"
        Me.lblWeightMotorUnit.Location = New System.Drawing.Point(232, 216)
        Me.lblWeightMotorUnit.Name = "lblWeightMotorUnit"
        Me.lblWeightMotorUnit.Size = New System.Drawing.Size(11, 13)
        Me.lblWeightMotorUnit.TabIndex = 45
        Me.lblWeightMotorUnit.Text = "kg"
        Me.lblWeightBareFanUnit.Location = New System.Drawing.Point(232, 190)
        Me.lblWeightBareFanUnit.Name = "lblWeightBareFanUnit"
        Me.lblWeightBareFanUnit.Size = New System.Drawing.Size(11, 13)
        Me.lblWeightBareFanUnit.TabIndex = 44
        Me.lblWeightBareFanUnit.Text = "kg"
        Me.lblMotorSpeedUnit.Location = New System.Drawing.Point(232, 138)
        Me.lblMotorSpeedUnit.Name = "lblMotorSpeedUnit"
        Me.lblMotorSpeedUnit.Size = New System.Drawing.Size(18, 13)
        Me.lblMotorSpeedUnit.TabIndex = 42
        Me.lblMotorSpeedUnit.Text = "rpm"
        Me.lblFanSpeedUnit.Location = New System.Drawing.Point(232, 112)
        Me.lblFanSpeedUnit.Name = "lblFanSpeedUnit"
        Me.lblFanSpeedUnit.Size = New System.Drawing.Size(18, 13)
        Me.lblFanSpeedUnit.TabIndex = 41
        Me.lblFanSpeedUnit.Text = "rpm"
        Me.lblMinimumDeflectionUnit.Location = New System.Drawing.Point(232, 86)
        Me.lblMinimumDeflectionUnit.Name = "lblMinimumDeflectionUnit"
        Me.lblMinimumDeflectionUnit.Size = New System.Drawing.Size(16, 13)
        Me.lblMinimumDeflectionUnit.TabIndex = 40
        Me.lblMinimumDeflectionUnit.Text = "mm"
        Me.lblDistributingFrequencyUnit.Location = New System.Drawing.Point(232, 60)
        Me.lblDistributingFrequencyUnit.Name = "lblDistributingFrequencyUnit"
        Me.lblDistributingFrequencyUnit.Size = New System.Drawing.Size(12, 13)
        Me.lblDistributingFrequencyUnit.TabIndex = 39
        Me.lblDistributingFrequencyUnit.Text = "Hz"
        Me.lblDaaUnit.Location = New System.Drawing.Point(232, 34)
        Me.lblDaaUnit.Name = "lblDaaUnit"
        Me.lblDaaUnit.Size = New System.Drawing.Size(16, 13)
        Me.lblDaaUnit.TabIndex = 38
        Me.lblDaaUnit.Text = "mm"
        Me.lblBaseLengthUnit.Location = New System.Drawing.Point(232, 8)
        Me.lblBaseLengthUnit.Name = "lblBaseLengthUnit"
        Me.lblBaseLengthUnit.Size = New System.Drawing.Size(16, 13)
        Me.lblBaseLengthUnit.TabIndex = 3
        Me.lblBaseLengthUnit.Text = "mm"
        Me.lblTotalWeight.Location = New System.Drawing.Point(12, 346)
        Me.lblTotalWeight.Name = "lblTotalWeight"
        Me.lblTotalWeight.Size = New System.Drawing.Size(61, 13)
        Me.lblTotalWeight.TabIndex = 37
        Me.lblTotalWeight.Text = "Total Weight"
        Me.lblWeightOthers.Location = New System.Drawing.Point(12, 320)
        Me.lblWeightOthers.Name = "lblWeightOthers"
        Me.lblWeightOthers.Size = New System.Drawing.Size(77, 13)
        Me.lblWeightOthers.TabIndex = 36
        Me.lblWeightOthers.Text = "Weight - Others"
        Me.lblWeightMotorPulley.Location = New System.Drawing.Point(12, 294)
        Me.lblWeightMotorPulley.Name = "lblWeightMotorPulley"
        Me.lblWeightMotorPulley.Size = New System.Drawing.Size(103, 13)
        Me.lblWeightMotorPulley.TabIndex = 35
        Me.lblWeightMotorPulley.Text = "Weight - Motor Pulley"
        Me.lblWeightFanPulley.Location = New System.Drawing.Point(12, 268)
        Me.lblWeightFanPulley.Name = "lblWeightFanPulley"
        Me.lblWeightFanPulley.Size = New System.Drawing.Size(93, 13)
        Me.lblWeightFanPulley.TabIndex = 34
        Me.lblWeightFanPulley.Text = "Weight - Fan Pulley"
        Me.lblWeightFanBase.Location = New System.Drawing.Point(12, 242)
        Me.lblWeightFanBase.Name = "lblWeightFanBase"
        Me.lblWeightFanBase.Size = New System.Drawing.Size(88, 13)
        Me.lblWeightFanBase.TabIndex = 33
        Me.lblWeightFanBase.Text = "Weight - Fan Base"
        Me.lblWeightMotor.Location = New System.Drawing.Point(12, 216)
        Me.lblWeightMotor.Name = "lblWeightMotor"
        Me.lblWeightMotor.Size = New System.Drawing.Size(72, 13)
        Me.lblWeightMotor.TabIndex = 32
        Me.lblWeightMotor.Text = "Weight - Motor"
        Me.lblWeightBareFan.Location = New System.Drawing.Point(12, 190)
        Me.lblWeightBareFan.Name = "lblWeightBareFan"
        Me.lblWeightBareFan.Size = New System.Drawing.Size(87, 13)
        Me.lblWeightBareFan.TabIndex = 31
        Me.lblWeightBareFan.Text = "Weight - Bare Fan"
        Me.lblMotorFrame.Location = New System.Drawing.Point(12, 164)
        Me.lblMotorFrame.Name = "lblMotorFrame"
        Me.lblMotorFrame.Size = New System.Drawing.Size(61, 13)
        Me.lblMotorFrame.TabIndex = 30
        Me.lblMotorFrame.Text = "Motor Frame"
        Me.lblMotorSpeed2.Location = New System.Drawing.Point(12, 138)
        Me.lblMotorSpeed2.Name = "lblMotorSpeed2"
        Me.lblMotorSpeed2.Size = New System.Drawing.Size(61, 13)
        Me.lblMotorSpeed2.TabIndex = 29
        Me.lblMotorSpeed2.Text = "Motor Speed"
        Me.lblFanSpeed2.Location = New System.Drawing.Point(12, 112)
        Me.lblFanSpeed2.Name = "lblFanSpeed2"
        Me.lblFanSpeed2.Size = New System.Drawing.Size(51, 13)
        Me.lblFanSpeed2.TabIndex = 28
        Me.lblFanSpeed2.Text = "Fan Speed"
        Me.lblMinimumDeflection.Location = New System.Drawing.Point(12, 86)
        Me.lblMinimumDeflection.Name = "lblMinimumDeflection"
        Me.lblMinimumDeflection.Size = New System.Drawing.Size(101, 13)
        Me.lblMinimumDeflection.TabIndex = 27
        Me.lblMinimumDeflection.Text = "Minimum Deflection D"
        Me.lblDistributingFrequency.Location = New System.Drawing.Point(12, 60)
        Me.lblDistributingFrequency.Name = "lblDistributingFrequency"
        Me.lblDistributingFrequency.Size = New System.Drawing.Size(108, 13)
        Me.lblDistributingFrequency.TabIndex = 26
        Me.lblDistributingFrequency.Text = "Distributing Frequency"
        Me.lblDaa.Location = New System.Drawing.Point(12, 34)
        Me.lblDaa.Name = "lblDaa"
        Me.lblDaa.Size = New System.Drawing.Size(19, 13)
        Me.lblDaa.TabIndex = 25
        Me.lblDaa.Text = "Daa"
        Me.txtTotalWeight.Enabled = False
        Me.txtTotalWeight.Location = New System.Drawing.Point(149, 343)
        Me.txtTotalWeight.MenuManager = Me.BarManager1
        Me.txtTotalWeight.Name = "txtTotalWeight"
        Me.txtTotalWeight.Size = New System.Drawing.Size(77, 20)
        Me.txtTotalWeight.TabIndex = 24
        Me.txtWeightOthers.Enabled = False
        Me.txtWeightOthers.Location = New System.Drawing.Point(149, 317)
        Me.txtWeightOthers.MenuManager = Me.BarManager1
        Me.txtWeightOthers.Name = "txtWeightOthers"
        Me.txtWeightOthers.Size = New System.Drawing.Size(77, 20)
        Me.txtWeightOthers.TabIndex = 23
        Me.txtWeightMotorPulley.Enabled = False
        Me.txtWeightMotorPulley.Location = New System.Drawing.Point(149, 291)
        Me.txtWeightMotorPulley.MenuManager = Me.BarManager1
        Me.txtWeightMotorPulley.Name = "txtWeightMotorPulley"
        Me.txtWeightMotorPulley.Size = New System.Drawing.Size(77, 20)
        Me.txtWeightMotorPulley.TabIndex = 22
        Me.txtWeightFanPulley.Enabled = False
        Me.txtWeightFanPulley.Location = New System.Drawing.Point(149, 265)
        Me.txtWeightFanPulley.MenuManager = Me.BarManager1
        Me.txtWeightFanPulley.Name = "txtWeightFanPulley"
        Me.txtWeightFanPulley.Size = New System.Drawing.Size(77, 20)
        Me.txtWeightFanPulley.TabIndex = 21
        Me.txtWeightFanBase.Enabled = False
        Me.txtWeightFanBase.Location = New System.Drawing.Point(149, 239)
        Me.txtWeightFanBase.MenuManager = Me.BarManager1
        Me.txtWeightFanBase.Name = "txtWeightFanBase"
        Me.txtWeightFanBase.Size = New System.Drawing.Size(77, 20)
        Me.txtWeightFanBase.TabIndex = 20
        Me.txtWeightMotor.Enabled = False
        Me.txtWeightMotor.Location = New System.Drawing.Point(149, 213)
        Me.txtWeightMotor.MenuManager = Me.BarManager1
        Me.txtWeightMotor.Name = "txtWeightMotor"
        Me.txtWeightMotor.Size = New System.Drawing.Size(77, 20)
        Me.txtWeightMotor.TabIndex = 19
        Me.txtWeightBareFan.Enabled = False
        Me.txtWeightBareFan.Location = New System.Drawing.Point(149, 187)
        Me.txtWeightBareFan.MenuManager = Me.BarManager1
        Me.txtWeightBareFan.Name = "txtWeightBareFan"
        Me.txtWeightBareFan.Size = New System.Drawing.Size(77, 20)
        Me.txtWeightBareFan.TabIndex = 18
        Me.txtIsolatorMotorFrame.Enabled = False
        Me.txtIsolatorMotorFrame.Location = New System.Drawing.Point(149, 161)
        Me.txtIsolatorMotorFrame.MenuManager = Me.BarManager1
        Me.txtIsolatorMotorFrame.Name = "txtIsolatorMotorFrame"
        Me.txtIsolatorMotorFrame.Size = New System.Drawing.Size(77, 20)
        Me.txtIsolatorMotorFrame.TabIndex = 17
        Me.txtIsolatorMotorSpeed.Enabled = False
        Me.txtIsolatorMotorSpeed.Location = New System.Drawing.Point(149, 135)
        Me.txtIsolatorMotorSpeed.MenuManager = Me.BarManager1
        Me.txtIsolatorMotorSpeed.Name = "txtIsolatorMotorSpeed"
        Me.txtIsolatorMotorSpeed.Size = New System.Drawing.Size(77, 20)
        Me.txtIsolatorMotorSpeed.TabIndex = 16
        Me.txtIsolatorFanSpeed.Enabled = False
        Me.txtIsolatorFanSpeed.Location = New System.Drawing.Point(149, 109)
        Me.txtIsolatorFanSpeed.MenuManager = Me.BarManager1
        Me.txtIsolatorFanSpeed.Name = "txtIsolatorFanSpeed"
        Me.txtIsolatorFanSpeed.Size = New System.Drawing.Size(77, 20)
        Me.txtIsolatorFanSpeed.TabIndex = 15
        Me.txtMinDeflection.Enabled = False
        Me.txtMinDeflection.Location = New System.Drawing.Point(149, 83)
        Me.txtMinDeflection.MenuManager = Me.BarManager1
        Me.txtMinDeflection.Name = "txtMinDeflection"
        Me.txtMinDeflection.Size = New System.Drawing.Size(77, 20)
        Me.txtMinDeflection.TabIndex = 14
        Me.txtDisturbingFreq.Enabled = False
        Me.txtDisturbingFreq.Location = New System.Drawing.Point(149, 57)
        Me.txtDisturbingFreq.MenuManager = Me.BarManager1
        Me.txtDisturbingFreq.Name = "txtDisturbingFreq"
        Me.txtDisturbingFreq.Size = New System.Drawing.Size(77, 20)
        Me.txtDisturbingFreq.TabIndex = 13
        Me.txtDaa.Enabled = False
        Me.txtDaa.Location = New System.Drawing.Point(149, 31)
        Me.txtDaa.MenuManager = Me.BarManager1
        Me.txtDaa.Name = "txtDaa"
        Me.txtDaa.Size = New System.Drawing.Size(77, 20)
        Me.txtDaa.TabIndex = 12
        Me.txtBaseLength.Enabled = False
        Me.txtBaseLength.Location = New System.Drawing.Point(149, 5)
        Me.txtBaseLength.MenuManager = Me.BarManager1
        Me.txtBaseLength.Name = "txtBaseLength"
        Me.txtBaseLength.Size = New System.Drawing.Size(77, 20)
        Me.txtBaseLength.TabIndex = 11
        Me.lblBaseLength.Location = New System.Drawing.Point(12, 8)
        Me.lblBaseLength.Name = "lblBaseLength"
        Me.lblBaseLength.Size = New System.Drawing.Size(71, 13)
        Me.lblBaseLength.TabIndex = 10
        Me.lblBaseLength.Text = "Base Length Lf"
        Me.chkUseIsolatedPositions.EditValue = True
        Me.chkUseIsolatedPositions.Location = New System.Drawing.Point(11, 395)
        Me.chkUseIsolatedPositions.MenuManager = Me.BarManager1
        Me.chkUseIsolatedPositions.Name = "chkUseIsolatedPositions"
        Me.chkUseIsolatedPositions.Properties.Caption = "Use standard Isolator Positions"
        Me.chkUseIsolatedPositions.Size = New System.Drawing.Size(256, 19)
        Me.chkUseIsolatedPositions.TabIndex = 9
        Me.chkMakeUserChanges.Location = New System.Drawing.Point(10, 371)
        Me.chkMakeUserChanges.MenuManager = Me.BarManager1
        Me.chkMakeUserChanges.Name = "chkMakeUserChanges"
        Me.chkMakeUserChanges.Properties.Caption = "Make User Defined Changes"
    End Sub
End Class
