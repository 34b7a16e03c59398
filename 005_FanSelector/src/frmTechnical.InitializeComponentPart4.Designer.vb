Partial Class frmTechnical
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTechnical))
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject5 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject6 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject7 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject8 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject9 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject10 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject11 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject12 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject13 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject14 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject15 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject16 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject17 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject18 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject19 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject20 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject21 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject22 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject23 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject24 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject25 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject26 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject27 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject28 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject29 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.lblSoundReachingRoom.Name = "lblSoundReachingRoom"
        Me.lblSoundReachingRoom.Size = New System.Drawing.Size(101, 13)
        Me.lblSoundReachingRoom.TabIndex = 15
        Me.lblSoundReachingRoom.Text = "Sound reaching room"
        '
        'lblRoomSizeX2
        '
        Me.lblRoomSizeX2.Location = New System.Drawing.Point(197, 31)
        Me.lblRoomSizeX2.Name = "lblRoomSizeX2"
        Me.lblRoomSizeX2.Size = New System.Drawing.Size(6, 13)
        Me.lblRoomSizeX2.TabIndex = 20
        Me.lblRoomSizeX2.Text = "x"
        '
        'lblRoomSize
        '
        Me.lblRoomSize.Location = New System.Drawing.Point(12, 31)
        Me.lblRoomSize.Name = "lblRoomSize"
        Me.lblRoomSize.Size = New System.Drawing.Size(49, 13)
        Me.lblRoomSize.TabIndex = 19
        Me.lblRoomSize.Text = "Room Size"
        '
        'txtRoomSizeWidth
        '
        Me.txtRoomSizeWidth.EnterMoveNextControl = True
        Me.txtRoomSizeWidth.Location = New System.Drawing.Point(68, 27)
        Me.txtRoomSizeWidth.MenuManager = Me.BarManager1
        Me.txtRoomSizeWidth.Name = "txtRoomSizeWidth"
        Me.txtRoomSizeWidth.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("txtRoomSizeWidth.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, "", Nothing, Nothing, True)})
        Me.txtRoomSizeWidth.Size = New System.Drawing.Size(53, 22)
        Me.txtRoomSizeWidth.TabIndex = 0
        '
        'lblRoomSizeX
        '
        Me.lblRoomSizeX.Location = New System.Drawing.Point(127, 31)
        Me.lblRoomSizeX.Name = "lblRoomSizeX"
        Me.lblRoomSizeX.Size = New System.Drawing.Size(6, 13)
        Me.lblRoomSizeX.TabIndex = 22
        Me.lblRoomSizeX.Text = "x"
        '
        'grpDuctWorkSystem
        '
        Me.grpDuctWorkSystem.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grpDuctWorkSystem.Controls.Add(Me.tlDuctworkSystem)
        Me.grpDuctWorkSystem.Location = New System.Drawing.Point(292, 2)
        Me.grpDuctWorkSystem.Name = "grpDuctWorkSystem"
        Me.grpDuctWorkSystem.Size = New System.Drawing.Size(684, 157)
        Me.grpDuctWorkSystem.TabIndex = 6
        Me.grpDuctWorkSystem.Text = "Ductwork System"
        '
        'tlDuctworkSystem
        '
        Me.tlDuctworkSystem.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(73, Byte), Integer), CType(CType(88, Byte), Integer))
        Me.tlDuctworkSystem.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.tlDuctworkSystem.Appearance.FocusedRow.Options.UseBackColor = True
        Me.tlDuctworkSystem.Appearance.FocusedRow.Options.UseForeColor = True
        Me.tlDuctworkSystem.Columns.AddRange(New DevExpress.XtraTreeList.Columns.TreeListColumn() {Me.colDuctType, Me.colDuctDescription, Me.colDuctWidth, Me.colDuctHeight, Me.colDuctLength})
        Me.tlDuctworkSystem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlDuctworkSystem.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.tlDuctworkSystem.Location = New System.Drawing.Point(2, 22)
        Me.tlDuctworkSystem.Name = "tlDuctworkSystem"
        Me.tlDuctworkSystem.OptionsBehavior.Editable = False
        Me.tlDuctworkSystem.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.tlDuctworkSystem.OptionsView.ShowFocusedFrame = False
        Me.tlDuctworkSystem.Size = New System.Drawing.Size(680, 133)
        Me.tlDuctworkSystem.TabIndex = 0
        '
        'colDuctType
        '
        Me.colDuctType.Caption = "Duct Type"
        Me.colDuctType.FieldName = "colDuctType"
        Me.colDuctType.Name = "colDuctType"
        Me.colDuctType.Visible = True
        Me.colDuctType.VisibleIndex = 0
        Me.colDuctType.Width = 150
        '
        'colDuctDescription
        '
        Me.colDuctDescription.Caption = "Description"
        Me.colDuctDescription.FieldName = "colDuctDescription"
        Me.colDuctDescription.Name = "colDuctDescription"
        Me.colDuctDescription.Visible = True
        Me.colDuctDescription.VisibleIndex = 1
        Me.colDuctDescription.Width = 150
        '
        'colDuctWidth
        '
        Me.colDuctWidth.Caption = "Width"
        Me.colDuctWidth.FieldName = "colDuctWidth"
        Me.colDuctWidth.Name = "colDuctWidth"
        Me.colDuctWidth.Visible = True
        Me.colDuctWidth.VisibleIndex = 2
        Me.colDuctWidth.Width = 123
        '
        'colDuctHeight
        '
        Me.colDuctHeight.Caption = "Height"
        Me.colDuctHeight.FieldName = "colDuctHeight"
        Me.colDuctHeight.Name = "colDuctHeight"
        Me.colDuctHeight.Visible = True
        Me.colDuctHeight.VisibleIndex = 3
        Me.colDuctHeight.Width = 123
        '
        'colDuctLength
        '
        Me.colDuctLength.Caption = "Length"
        Me.colDuctLength.FieldName = "colDuctLength"
        Me.colDuctLength.Name = "colDuctLength"
        Me.colDuctLength.Visible = True
        Me.colDuctLength.VisibleIndex = 4
        Me.colDuctLength.Width = 124
        '
        'grpSoundRequirements
        '
        Me.grpSoundRequirements.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpSoundRequirements.Controls.Add(Me.btnSetActiveAttenuator)
        Me.grpSoundRequirements.Controls.Add(Me.btnSoundCalculation)
        Me.grpSoundRequirements.Controls.Add(Me.lblPressureUnit)
        Me.grpSoundRequirements.Controls.Add(Me.lblVolumeUnit)
        Me.grpSoundRequirements.Controls.Add(Me.txtPressure)
        Me.grpSoundRequirements.Controls.Add(Me.txtVolume)
        Me.grpSoundRequirements.Controls.Add(Me.lblPressure)
        Me.grpSoundRequirements.Controls.Add(Me.lblVolume)
        Me.grpSoundRequirements.Controls.Add(Me.txtAttenuatorHeight)
        Me.grpSoundRequirements.Controls.Add(Me.lblAttenuatorHeightUnit)
        Me.grpSoundRequirements.Controls.Add(Me.lblAttenuatorHeight)
        Me.grpSoundRequirements.Controls.Add(Me.txtAttenuatorWidthOrDiameter)
        Me.grpSoundRequirements.Controls.Add(Me.lblAttenuatorWidthOrDiameterUnit)
        Me.grpSoundRequirements.Controls.Add(Me.lblAttenuatorWidthOrDiameter)
        Me.grpSoundRequirements.Controls.Add(Me.radCircular)
        Me.grpSoundRequirements.Controls.Add(Me.radRectangular)
        Me.grpSoundRequirements.Controls.Add(Me.lblAttenuatorType)
        Me.grpSoundRequirements.Controls.Add(Me.lblTreatmentRequired)
        Me.grpSoundRequirements.Controls.Add(Me.txtReq8000)
        Me.grpSoundRequirements.Controls.Add(Me.txtReq4000)
        Me.grpSoundRequirements.Controls.Add(Me.txtReq2000)
        Me.grpSoundRequirements.Controls.Add(Me.txtReq1000)
        Me.grpSoundRequirements.Controls.Add(Me.txtReq500)
        Me.grpSoundRequirements.Controls.Add(Me.txtReq250)
        Me.grpSoundRequirements.Controls.Add(Me.txtReq125)
        Me.grpSoundRequirements.Controls.Add(Me.txtReq63)
        Me.grpSoundRequirements.Controls.Add(Me.btnSelection)
        Me.grpSoundRequirements.Controls.Add(Me.LabelControl3)
        Me.grpSoundRequirements.Controls.Add(Me.txtNC4000)
        Me.grpSoundRequirements.Controls.Add(Me.ddlNoiseRatingCriterion)
        Me.grpSoundRequirements.Controls.Add(Me.txtNC125)
        Me.grpSoundRequirements.Controls.Add(Me.txtSWL8000)
        Me.grpSoundRequirements.Controls.Add(Me.txtNC8000)
        Me.grpSoundRequirements.Controls.Add(Me.txtSWL4000)
        Me.grpSoundRequirements.Controls.Add(Me.txtNC2000)
        Me.grpSoundRequirements.Controls.Add(Me.txtSWL2000)
        Me.grpSoundRequirements.Controls.Add(Me.txtNC1000)
        Me.grpSoundRequirements.Controls.Add(Me.txtSWL1000)
        Me.grpSoundRequirements.Controls.Add(Me.txtNC500)
        Me.grpSoundRequirements.Controls.Add(Me.txtNC63)
        Me.grpSoundRequirements.Controls.Add(Me.txtSWL500)
        Me.grpSoundRequirements.Controls.Add(Me.txtSWL250)
        Me.grpSoundRequirements.Controls.Add(Me.txtSWL125)
        Me.grpSoundRequirements.Controls.Add(Me.txtSWL63)
        Me.grpSoundRequirements.Controls.Add(Me.lbl8K)
        Me.grpSoundRequirements.Controls.Add(Me.lbl4K)
        Me.grpSoundRequirements.Controls.Add(Me.lbl2K)
        Me.grpSoundRequirements.Controls.Add(Me.lbl1K)
        Me.grpSoundRequirements.Controls.Add(Me.lbl500)
        Me.grpSoundRequirements.Controls.Add(Me.txtNC250)
        Me.grpSoundRequirements.Controls.Add(Me.lbl250)
        Me.grpSoundRequirements.Controls.Add(Me.btnNRNoiseInfo)
        Me.grpSoundRequirements.Controls.Add(Me.lbl125)
        Me.grpSoundRequirements.Controls.Add(Me.lbl63)
        Me.grpSoundRequirements.Controls.Add(Me.lblRequirements)
        Me.grpSoundRequirements.Location = New System.Drawing.Point(292, 163)
        Me.grpSoundRequirements.Name = "grpSoundRequirements"
        Me.grpSoundRequirements.Size = New System.Drawing.Size(684, 279)
        Me.grpSoundRequirements.TabIndex = 4
        Me.grpSoundRequirements.Text = "Requirements"
        '
        'btnSetActiveAttenuator
        '
        Me.btnSetActiveAttenuator.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSetActiveAttenuator.Enabled = False
        Me.btnSetActiveAttenuator.Location = New System.Drawing.Point(131, 251)
        Me.btnSetActiveAttenuator.Name = "btnSetActiveAttenuator"
        Me.btnSetActiveAttenuator.Size = New System.Drawing.Size(130, 24)
        Me.btnSetActiveAttenuator.TabIndex = 79
        Me.btnSetActiveAttenuator.Text = "Set Active Attenuator"
        '
        'btnSoundCalculation
        '
        Me.btnSoundCalculation.Location = New System.Drawing.Point(620, 122)
        Me.btnSoundCalculation.Name = "btnSoundCalculation"
        Me.btnSoundCalculation.Size = New System.Drawing.Size(74, 22)
        Me.btnSoundCalculation.TabIndex = 78
        Me.btnSoundCalculation.Text = "Calculation"
        '
        'lblPressureUnit
        '
        Me.lblPressureUnit.Location = New System.Drawing.Point(667, 229)
        Me.lblPressureUnit.Name = "lblPressureUnit"
        Me.lblPressureUnit.Size = New System.Drawing.Size(12, 13)
        Me.lblPressureUnit.TabIndex = 77
        Me.lblPressureUnit.Text = "Pa"
        '
        'lblVolumeUnit
        '
        Me.lblVolumeUnit.Location = New System.Drawing.Point(667, 201)
        Me.lblVolumeUnit.Name = "lblVolumeUnit"
        Me.lblVolumeUnit.Size = New System.Drawing.Size(23, 13)
        Me.lblVolumeUnit.TabIndex = 76
        Me.lblVolumeUnit.Text = "m3/s"
        '
        'txtPressure
        '
        Me.txtPressure.Location = New System.Drawing.Point(598, 225)
        Me.txtPressure.MenuManager = Me.BarManager1
        Me.txtPressure.Name = "txtPressure"
        Me.txtPressure.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("txtPressure.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject2, "", Nothing, Nothing, True)})
        Me.txtPressure.Properties.LookAndFeel.SkinName = "Seven Classic"
        Me.txtPressure.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
        Me.txtPressure.Size = New System.Drawing.Size(63, 22)
        Me.txtPressure.TabIndex = 73
        '
        'txtVolume
        '
        Me.txtVolume.EnterMoveNextControl = True
        Me.txtVolume.Location = New System.Drawing.Point(598, 197)
        Me.txtVolume.MenuManager = Me.BarManager1
        Me.txtVolume.Name = "txtVolume"
        Me.txtVolume.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("txtVolume.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject3, "", Nothing, Nothing, True)})
        Me.txtVolume.Properties.LookAndFeel.SkinName = "Seven Classic"
        Me.txtVolume.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
        Me.txtVolume.Size = New System.Drawing.Size(63, 22)
        Me.txtVolume.TabIndex = 72
        '
        'lblPressure
        '
        Me.lblPressure.Location = New System.Drawing.Point(531, 229)
        Me.lblPressure.Name = "lblPressure"
        Me.lblPressure.Size = New System.Drawing.Size(42, 13)
        Me.lblPressure.TabIndex = 75
        Me.lblPressure.Text = "Pressure"
        '
        'lblVolume
        '
        Me.lblVolume.Location = New System.Drawing.Point(538, 201)
        Me.lblVolume.Name = "lblVolume"
        Me.lblVolume.Size = New System.Drawing.Size(34, 13)
        Me.lblVolume.TabIndex = 74
        Me.lblVolume.Text = "Volume"
        '
        'txtAttenuatorHeight
        '
        Me.txtAttenuatorHeight.Location = New System.Drawing.Point(422, 225)
        Me.txtAttenuatorHeight.MenuManager = Me.BarManager1
        Me.txtAttenuatorHeight.Name = "txtAttenuatorHeight"
        Me.txtAttenuatorHeight.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("txtAttenuatorHeight.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject4, "", Nothing, Nothing, True)})
        Me.txtAttenuatorHeight.Size = New System.Drawing.Size(53, 22)
        Me.txtAttenuatorHeight.TabIndex = 70
        '
        'lblAttenuatorHeightUnit
        '
        Me.lblAttenuatorHeightUnit.Location = New System.Drawing.Point(481, 229)
        Me.lblAttenuatorHeightUnit.Name = "lblAttenuatorHeightUnit"
        Me.lblAttenuatorHeightUnit.Size = New System.Drawing.Size(16, 13)
        Me.lblAttenuatorHeightUnit.TabIndex = 71
        Me.lblAttenuatorHeightUnit.Text = "mm"
        '
        'lblAttenuatorHeight
        '
        Me.lblAttenuatorHeight.Location = New System.Drawing.Point(284, 229)
        Me.lblAttenuatorHeight.Name = "lblAttenuatorHeight"
        Me.lblAttenuatorHeight.Size = New System.Drawing.Size(125, 13)
        Me.lblAttenuatorHeight.TabIndex = 69
        Me.lblAttenuatorHeight.Text = "Duct Height at Attenuator"
        '
        'txtAttenuatorWidthOrDiameter
        '
        Me.txtAttenuatorWidthOrDiameter.Location = New System.Drawing.Point(422, 197)
        Me.txtAttenuatorWidthOrDiameter.MenuManager = Me.BarManager1
        Me.txtAttenuatorWidthOrDiameter.Name = "txtAttenuatorWidthOrDiameter"
        Me.txtAttenuatorWidthOrDiameter.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("txtAttenuatorWidthOrDiameter.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, "", Nothing, Nothing, True)})
        Me.txtAttenuatorWidthOrDiameter.Size = New System.Drawing.Size(53, 22)
        Me.txtAttenuatorWidthOrDiameter.TabIndex = 67
        '
        'lblAttenuatorWidthOrDiameterUnit
        '
        Me.lblAttenuatorWidthOrDiameterUnit.Location = New System.Drawing.Point(481, 201)
        Me.lblAttenuatorWidthOrDiameterUnit.Name = "lblAttenuatorWidthOrDiameterUnit"
        Me.lblAttenuatorWidthOrDiameterUnit.Size = New System.Drawing.Size(16, 13)
        Me.lblAttenuatorWidthOrDiameterUnit.TabIndex = 68
        Me.lblAttenuatorWidthOrDiameterUnit.Text = "mm"
        '
        'lblAttenuatorWidthOrDiameter
        '
        Me.lblAttenuatorWidthOrDiameter.Location = New System.Drawing.Point(284, 201)
        Me.lblAttenuatorWidthOrDiameter.Name = "lblAttenuatorWidthOrDiameter"
        Me.lblAttenuatorWidthOrDiameter.Size = New System.Drawing.Size(122, 13)
        Me.lblAttenuatorWidthOrDiameter.TabIndex = 66
        Me.lblAttenuatorWidthOrDiameter.Text = "Duct Width at Attenuator"
        '
        'radCircular
        '
        Me.radCircular.Location = New System.Drawing.Point(277, 172)
        Me.radCircular.MenuManager = Me.BarManager1
        Me.radCircular.Name = "radCircular"
        Me.radCircular.Properties.Caption = "Circular"
        Me.radCircular.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Radio
        Me.radCircular.Properties.RadioGroupIndex = 0
        Me.radCircular.Size = New System.Drawing.Size(102, 19)
        Me.radCircular.TabIndex = 65
        Me.radCircular.TabStop = False
        '
        'radRectangular
        '
        Me.radRectangular.EditValue = True
        Me.radRectangular.Location = New System.Drawing.Point(147, 172)
        Me.radRectangular.MenuManager = Me.BarManager1
        Me.radRectangular.Name = "radRectangular"
        Me.radRectangular.Properties.Caption = "Rectangular"
        Me.radRectangular.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Radio
        Me.radRectangular.Properties.RadioGroupIndex = 0
        Me.radRectangular.Size = New System.Drawing.Size(102, 19)
        Me.radRectangular.TabIndex = 64
        '
        'lblAttenuatorType
        '
        Me.lblAttenuatorType.Location = New System.Drawing.Point(14, 175)
        Me.lblAttenuatorType.Name = "lblAttenuatorType"
        Me.lblAttenuatorType.Size = New System.Drawing.Size(93, 13)
        Me.lblAttenuatorType.TabIndex = 63
        Me.lblAttenuatorType.Text = "Type of Attenuator"
        '
        'lblTreatmentRequired
        '
        Me.lblTreatmentRequired.Location = New System.Drawing.Point(14, 126)
        Me.lblTreatmentRequired.Name = "lblTreatmentRequired"
        Me.lblTreatmentRequired.Size = New System.Drawing.Size(96, 13)
        Me.lblTreatmentRequired.TabIndex = 62
        Me.lblTreatmentRequired.Text = "Treatment Required"
        '
        'txtReq8000
        '
        Me.txtReq8000.Location = New System.Drawing.Point(562, 122)
        Me.txtReq8000.MenuManager = Me.BarManager1
        Me.txtReq8000.Name = "txtReq8000"
        Me.txtReq8000.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("txtReq8000.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject6, "", Nothing, Nothing, True)})
        Me.txtReq8000.Properties.ReadOnly = True
        Me.txtReq8000.Size = New System.Drawing.Size(53, 22)
        Me.txtReq8000.TabIndex = 53
        '
        'txtReq4000
        '
        Me.txtReq4000.EnterMoveNextControl = True
        Me.txtReq4000.Location = New System.Drawing.Point(503, 122)
        Me.txtReq4000.MenuManager = Me.BarManager1
        Me.txtReq4000.Name = "txtReq4000"
        Me.txtReq4000.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("txtReq4000.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject7, "", Nothing, Nothing, True)})
        Me.txtReq4000.Properties.ReadOnly = True
        Me.txtReq4000.Size = New System.Drawing.Size(53, 22)
        Me.txtReq4000.TabIndex = 52
        '
        'txtReq2000
        '
        Me.txtReq2000.EnterMoveNextControl = True
        Me.txtReq2000.Location = New System.Drawing.Point(444, 122)
        Me.txtReq2000.MenuManager = Me.BarManager1
        Me.txtReq2000.Name = "txtReq2000"
        Me.txtReq2000.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("txtReq2000.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject8, "", Nothing, Nothing, True)})
        Me.txtReq2000.Properties.ReadOnly = True
        Me.txtReq2000.Size = New System.Drawing.Size(53, 22)
        Me.txtReq2000.TabIndex = 51
        '
        'txtReq1000
        '
        Me.txtReq1000.EnterMoveNextControl = True
        Me.txtReq1000.Location = New System.Drawing.Point(385, 122)
        Me.txtReq1000.MenuManager = Me.BarManager1
        Me.txtReq1000.Name = "txtReq1000"
        Me.txtReq1000.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("txtReq1000.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject9, "", Nothing, Nothing, True)})
        Me.txtReq1000.Properties.ReadOnly = True
        Me.txtReq1000.Size = New System.Drawing.Size(53, 22)
        Me.txtReq1000.TabIndex = 50
        '
        'txtReq500
        '
        Me.txtReq500.EnterMoveNextControl = True
        Me.txtReq500.Location = New System.Drawing.Point(326, 122)
        Me.txtReq500.MenuManager = Me.BarManager1
        Me.txtReq500.Name = "txtReq500"
        Me.txtReq500.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("txtReq500.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject10, "", Nothing, Nothing, True)})
        Me.txtReq500.Properties.ReadOnly = True
        Me.txtReq500.Size = New System.Drawing.Size(53, 22)
        Me.txtReq500.TabIndex = 49
        '
        'txtReq250
        '
        Me.txtReq250.EnterMoveNextControl = True
        Me.txtReq250.Location = New System.Drawing.Point(267, 122)
        Me.txtReq250.MenuManager = Me.BarManager1
        Me.txtReq250.Name = "txtReq250"
        Me.txtReq250.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("txtReq250.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject11, "", Nothing, Nothing, True)})
        Me.txtReq250.Properties.ReadOnly = True
        Me.txtReq250.Size = New System.Drawing.Size(53, 22)
        Me.txtReq250.TabIndex = 48
        '
        'txtReq125
        '
        Me.txtReq125.EnterMoveNextControl = True
        Me.txtReq125.Location = New System.Drawing.Point(208, 122)
        Me.txtReq125.MenuManager = Me.BarManager1
        Me.txtReq125.Name = "txtReq125"
        Me.txtReq125.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("txtReq125.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject12, "", Nothing, Nothing, True)})
        Me.txtReq125.Properties.ReadOnly = True
        Me.txtReq125.Size = New System.Drawing.Size(53, 22)
        Me.txtReq125.TabIndex = 47
        '
        'txtReq63
        '
        Me.txtReq63.EnterMoveNextControl = True
        Me.txtReq63.Location = New System.Drawing.Point(149, 122)
        Me.txtReq63.MenuManager = Me.BarManager1
        Me.txtReq63.Name = "txtReq63"
        Me.txtReq63.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("txtReq63.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject13, "", Nothing, Nothing, True)})
        Me.txtReq63.Properties.ReadOnly = True
        Me.txtReq63.Size = New System.Drawing.Size(53, 22)
        Me.txtReq63.TabIndex = 46
        '
        'btnSelection
        '
        Me.btnSelection.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSelection.Location = New System.Drawing.Point(4, 251)
        Me.btnSelection.Name = "btnSelection"
        Me.btnSelection.Size = New System.Drawing.Size(118, 24)
        Me.btnSelection.TabIndex = 9
        Me.btnSelection.Text = "Select Attenuators"
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(14, 48)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(76, 13)
        Me.LabelControl3.TabIndex = 23
        Me.LabelControl3.Text = "SWL at fan (dB)"
        '
        'txtNC4000
        '
        Me.txtNC4000.EnterMoveNextControl = True
        Me.txtNC4000.Location = New System.Drawing.Point(503, 94)
        Me.txtNC4000.MenuManager = Me.BarManager1
        Me.txtNC4000.Name = "txtNC4000"
        Me.txtNC4000.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("txtNC4000.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject14, "", Nothing, Nothing, True)})
        Me.txtNC4000.Size = New System.Drawing.Size(53, 22)
        Me.txtNC4000.TabIndex = 7
        '
        'ddlNoiseRatingCriterion
        '
        Me.ddlNoiseRatingCriterion.EnterMoveNextControl = True
        Me.ddlNoiseRatingCriterion.Location = New System.Drawing.Point(149, 71)
        Me.ddlNoiseRatingCriterion.MenuManager = Me.BarManager1
        Me.ddlNoiseRatingCriterion.Name = "ddlNoiseRatingCriterion"
        Me.ddlNoiseRatingCriterion.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddlNoiseRatingCriterion.Size = New System.Drawing.Size(112, 20)
        Me.ddlNoiseRatingCriterion.TabIndex = 0
        '
        'txtNC125
        '
        Me.txtNC125.EnterMoveNextControl = True
        Me.txtNC125.Location = New System.Drawing.Point(208, 94)
        Me.txtNC125.MenuManager = Me.BarManager1
        Me.txtNC125.Name = "txtNC125"
        Me.txtNC125.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("txtNC125.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject15, "", Nothing, Nothing, True)})
        Me.txtNC125.Size = New System.Drawing.Size(53, 22)
        Me.txtNC125.TabIndex = 2
        '
        'txtSWL8000
        '
        Me.txtSWL8000.Location = New System.Drawing.Point(562, 44)
        Me.txtSWL8000.MenuManager = Me.BarManager1
        Me.txtSWL8000.Name = "txtSWL8000"
        Me.txtSWL8000.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("txtSWL8000.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject16, "", Nothing, Nothing, True)})
        Me.txtSWL8000.Size = New System.Drawing.Size(53, 22)
        Me.txtSWL8000.TabIndex = 7
        '
        'txtNC8000
        '
        Me.txtNC8000.Location = New System.Drawing.Point(562, 94)
        Me.txtNC8000.MenuManager = Me.BarManager1
        Me.txtNC8000.Name = "txtNC8000"
        Me.txtNC8000.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("txtNC8000.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject17, "", Nothing, Nothing, True)})
        Me.txtNC8000.Size = New System.Drawing.Size(53, 22)
        Me.txtNC8000.TabIndex = 8
        '
        'txtSWL4000
        '
        Me.txtSWL4000.EnterMoveNextControl = True
        Me.txtSWL4000.Location = New System.Drawing.Point(503, 44)
        Me.txtSWL4000.MenuManager = Me.BarManager1
        Me.txtSWL4000.Name = "txtSWL4000"
        Me.txtSWL4000.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("txtSWL4000.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject18, "", Nothing, Nothing, True)})
        Me.txtSWL4000.Size = New System.Drawing.Size(53, 22)
        Me.txtSWL4000.TabIndex = 6
        '
        'txtNC2000
        '
        Me.txtNC2000.EnterMoveNextControl = True
        Me.txtNC2000.Location = New System.Drawing.Point(444, 94)
        Me.txtNC2000.MenuManager = Me.BarManager1
        Me.txtNC2000.Name = "txtNC2000"
        Me.txtNC2000.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("txtNC2000.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject19, "", Nothing, Nothing, True)})
        Me.txtNC2000.Size = New System.Drawing.Size(53, 22)
        Me.txtNC2000.TabIndex = 6
        '
        'txtSWL2000
        '
        Me.txtSWL2000.EnterMoveNextControl = True
        Me.txtSWL2000.Location = New System.Drawing.Point(444, 44)
        Me.txtSWL2000.MenuManager = Me.BarManager1
        Me.txtSWL2000.Name = "txtSWL2000"
        Me.txtSWL2000.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("txtSWL2000.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject20, "", Nothing, Nothing, True)})
        Me.txtSWL2000.Size = New System.Drawing.Size(53, 22)
        Me.txtSWL2000.TabIndex = 5
        '
        'txtNC1000
        '
        Me.txtNC1000.EnterMoveNextControl = True
        Me.txtNC1000.Location = New System.Drawing.Point(385, 94)
        Me.txtNC1000.MenuManager = Me.BarManager1
        Me.txtNC1000.Name = "txtNC1000"
        Me.txtNC1000.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("txtNC1000.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject21, "", Nothing, Nothing, True)})
        Me.txtNC1000.Size = New System.Drawing.Size(53, 22)
        Me.txtNC1000.TabIndex = 5
        '
        'txtSWL1000
        '
        Me.txtSWL1000.EnterMoveNextControl = True
        Me.txtSWL1000.Location = New System.Drawing.Point(385, 44)
        Me.txtSWL1000.MenuManager = Me.BarManager1
        Me.txtSWL1000.Name = "txtSWL1000"
        Me.txtSWL1000.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("txtSWL1000.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject22, "", Nothing, Nothing, True)})
        Me.txtSWL1000.Size = New System.Drawing.Size(53, 22)
        Me.txtSWL1000.TabIndex = 4
        '
        'txtNC500
        '
        Me.txtNC500.EnterMoveNextControl = True
        Me.txtNC500.Location = New System.Drawing.Point(326, 94)
        Me.txtNC500.MenuManager = Me.BarManager1
        Me.txtNC500.Name = "txtNC500"
        Me.txtNC500.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("txtNC500.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject23, "", Nothing, Nothing, True)})
        Me.txtNC500.Size = New System.Drawing.Size(53, 22)
        Me.txtNC500.TabIndex = 4
        '
        'txtNC63
        '
        Me.txtNC63.EnterMoveNextControl = True
        Me.txtNC63.Location = New System.Drawing.Point(149, 94)
        Me.txtNC63.MenuManager = Me.BarManager1
        Me.txtNC63.Name = "txtNC63"
        Me.txtNC63.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("txtNC63.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject24, "", Nothing, Nothing, True)})
        Me.txtNC63.Size = New System.Drawing.Size(53, 22)
        Me.txtNC63.TabIndex = 1
        '
        'txtSWL500
        '
        Me.txtSWL500.EnterMoveNextControl = True
        Me.txtSWL500.Location = New System.Drawing.Point(326, 44)
        Me.txtSWL500.MenuManager = Me.BarManager1
        Me.txtSWL500.Name = "txtSWL500"
        Me.txtSWL500.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("txtSWL500.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject25, "", Nothing, Nothing, True)})
        Me.txtSWL500.Size = New System.Drawing.Size(53, 22)
        Me.txtSWL500.TabIndex = 3
        '
        'txtSWL250
        '
        Me.txtSWL250.EnterMoveNextControl = True
        Me.txtSWL250.Location = New System.Drawing.Point(267, 44)
        Me.txtSWL250.MenuManager = Me.BarManager1
        Me.txtSWL250.Name = "txtSWL250"
        Me.txtSWL250.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("txtSWL250.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject26, "", Nothing, Nothing, True)})
        Me.txtSWL250.Size = New System.Drawing.Size(53, 22)
        Me.txtSWL250.TabIndex = 2
        '
        'txtSWL125
        '
        Me.txtSWL125.EnterMoveNextControl = True
        Me.txtSWL125.Location = New System.Drawing.Point(208, 44)
        Me.txtSWL125.MenuManager = Me.BarManager1
        Me.txtSWL125.Name = "txtSWL125"
        Me.txtSWL125.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("txtSWL125.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject27, "", Nothing, Nothing, True)})
        Me.txtSWL125.Size = New System.Drawing.Size(53, 22)
        Me.txtSWL125.TabIndex = 1
        '
        'txtSWL63
        '
        Me.txtSWL63.EnterMoveNextControl = True
        Me.txtSWL63.Location = New System.Drawing.Point(149, 44)
        Me.txtSWL63.MenuManager = Me.BarManager1
        Me.txtSWL63.Name = "txtSWL63"
        Me.txtSWL63.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("txtSWL63.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject28, "", Nothing, Nothing, True)})
        Me.txtSWL63.Size = New System.Drawing.Size(53, 22)
        Me.txtSWL63.TabIndex = 0
        '
        'lbl8K
        '
        Me.lbl8K.Location = New System.Drawing.Point(581, 25)
        Me.lbl8K.Name = "lbl8K"
        Me.lbl8K.Size = New System.Drawing.Size(11, 13)
        Me.lbl8K.TabIndex = 22
        Me.lbl8K.Text = "8k"
        '
        'lbl4K
        '
        Me.lbl4K.Location = New System.Drawing.Point(520, 25)
        Me.lbl4K.Name = "lbl4K"
        Me.lbl4K.Size = New System.Drawing.Size(11, 13)
        Me.lbl4K.TabIndex = 21
        Me.lbl4K.Text = "4k"
        '
        'lbl2K
        '
        Me.lbl2K.Location = New System.Drawing.Point(461, 25)
        Me.lbl2K.Name = "lbl2K"
        Me.lbl2K.Size = New System.Drawing.Size(11, 13)
        Me.lbl2K.TabIndex = 20
        Me.lbl2K.Text = "2k"
        '
        'lbl1K
        '
        Me.lbl1K.Location = New System.Drawing.Point(404, 25)
        Me.lbl1K.Name = "lbl1K"
        Me.lbl1K.Size = New System.Drawing.Size(11, 13)
        Me.lbl1K.TabIndex = 19
        Me.lbl1K.Text = "1k"
        '
        'lbl500
        '
        Me.lbl500.Location = New System.Drawing.Point(344, 25)
        Me.lbl500.Name = "lbl500"
        Me.lbl500.Size = New System.Drawing.Size(18, 13)
        Me.lbl500.TabIndex = 18
        Me.lbl500.Text = "500"
        '
        'txtNC250
        '
        Me.txtNC250.EnterMoveNextControl = True
        Me.txtNC250.Location = New System.Drawing.Point(267, 94)
        Me.txtNC250.MenuManager = Me.BarManager1
        Me.txtNC250.Name = "txtNC250"
        Me.txtNC250.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("txtNC250.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject29, "", Nothing, Nothing, True)})
        Me.txtNC250.Size = New System.Drawing.Size(53, 22)
        Me.txtNC250.TabIndex = 3
        '
        'lbl250
        '
        Me.lbl250.Location = New System.Drawing.Point(285, 25)
        Me.lbl250.Name = "lbl250"
        Me.lbl250.Size = New System.Drawing.Size(18, 13)

    End Sub

End Class
