Partial Public Class frmTechnical
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTechnical))
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
        Dim SerializableAppearanceObject5 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
        Dim SerializableAppearanceObject6 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
        Dim SerializableAppearanceObject7 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
        Dim SerializableAppearanceObject8 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
        Dim SerializableAppearanceObject9 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
        Me.pnlErP.Controls.Add(Me.lblERPMarca)
        Me.pnlErP.Controls.Add(Me.lblErPVSD)
        Me.pnlErP.Controls.Add(Me.lblErPN)
        Me.pnlErP.Controls.Add(Me.lblErPEC)
        Me.pnlErP.Controls.Add(Me.lblErPMC)
        Me.pnlErP.Controls.Add(Me.lblErPnpc)
        Me.pnlErP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlErP.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlErP.Location = New System.Drawing.Point(3, 419)
        Me.pnlErP.Name = "pnlErP"
        Me.pnlErP.Size = New System.Drawing.Size(344, 44)
        Me.pnlErP.TabIndex = 83
        '
        'lblERPSRValue
        '
        Me.lblERPSRValue.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblERPSRValue.Location = New System.Drawing.Point(317, 25)
        Me.lblERPSRValue.Name = "lblERPSRValue"
        Me.lblERPSRValue.Size = New System.Drawing.Size(21, 13)
        Me.lblERPSRValue.TabIndex = 23
        Me.lblERPSRValue.Text = "SR"
        Me.lblERPSRValue.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblERPRPMValue
        '
        Me.lblERPRPMValue.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblERPRPMValue.Location = New System.Drawing.Point(285, 25)
        Me.lblERPRPMValue.Name = "lblERPRPMValue"
        Me.lblERPRPMValue.Size = New System.Drawing.Size(30, 13)
        Me.lblERPRPMValue.TabIndex = 22
        Me.lblERPRPMValue.Text = "RPM"
        Me.lblERPRPMValue.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblERPPaValue
        '
        Me.lblERPPaValue.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblERPPaValue.Location = New System.Drawing.Point(258, 25)
        Me.lblERPPaValue.Name = "lblERPPaValue"
        Me.lblERPPaValue.Size = New System.Drawing.Size(26, 13)
        Me.lblERPPaValue.TabIndex = 21
        Me.lblERPPaValue.Text = "[Pa]"
        Me.lblERPPaValue.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblERPm3hValue
        '
        Me.lblERPm3hValue.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblERPm3hValue.Location = New System.Drawing.Point(220, 25)
        Me.lblERPm3hValue.Name = "lblERPm3hValue"
        Me.lblERPm3hValue.Size = New System.Drawing.Size(36, 13)
        Me.lblERPm3hValue.TabIndex = 20
        Me.lblERPm3hValue.Text = "[m3/h]"
        Me.lblERPm3hValue.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblERPkWValue
        '
        Me.lblERPkWValue.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblERPkWValue.Location = New System.Drawing.Point(188, 25)
        Me.lblERPkWValue.Name = "lblERPkWValue"
        Me.lblERPkWValue.Size = New System.Drawing.Size(27, 13)
        Me.lblERPkWValue.TabIndex = 19
        Me.lblERPkWValue.Text = "[kW]"
        Me.lblERPkWValue.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblERPREFValue
        '
        Me.lblERPREFValue.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblERPREFValue.Location = New System.Drawing.Point(159, 25)
        Me.lblERPREFValue.Name = "lblERPREFValue"
        Me.lblERPREFValue.Size = New System.Drawing.Size(27, 13)
        Me.lblERPREFValue.TabIndex = 18
        Me.lblERPREFValue.Text = "REF"
        Me.lblERPREFValue.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblERPMarcaValue
        '
        Me.lblERPMarcaValue.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblERPMarcaValue.Location = New System.Drawing.Point(121, 25)
        Me.lblERPMarcaValue.Name = "lblERPMarcaValue"
        Me.lblERPMarcaValue.Size = New System.Drawing.Size(36, 13)
        Me.lblERPMarcaValue.TabIndex = 17
        Me.lblERPMarcaValue.Text = "Marca"
        Me.lblERPMarcaValue.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblErPVSDValue
        '
        Me.lblErPVSDValue.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblErPVSDValue.Location = New System.Drawing.Point(91, 25)
        Me.lblErPVSDValue.Name = "lblErPVSDValue"
        Me.lblErPVSDValue.Size = New System.Drawing.Size(29, 13)
        Me.lblErPVSDValue.TabIndex = 16
        Me.lblErPVSDValue.Text = "VSD"
        Me.lblErPVSDValue.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblErPNValue
        '
        Me.lblErPNValue.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblErPNValue.Location = New System.Drawing.Point(71, 25)
        Me.lblErPNValue.Name = "lblErPNValue"
        Me.lblErPNValue.Size = New System.Drawing.Size(22, 13)
        Me.lblErPNValue.TabIndex = 15
        Me.lblErPNValue.Text = "N"
        Me.lblErPNValue.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblErPECValue
        '
        Me.lblErPECValue.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblErPECValue.Location = New System.Drawing.Point(53, 25)
        Me.lblErPECValue.Name = "lblErPECValue"
        Me.lblErPECValue.Size = New System.Drawing.Size(21, 13)
        Me.lblErPECValue.TabIndex = 14
        Me.lblErPECValue.Text = "EC"
        Me.lblErPECValue.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblErPMCValue
        '
        Me.lblErPMCValue.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblErPMCValue.Location = New System.Drawing.Point(29, 25)
        Me.lblErPMCValue.Name = "lblErPMCValue"
        Me.lblErPMCValue.Size = New System.Drawing.Size(23, 13)
        Me.lblErPMCValue.TabIndex = 13
        Me.lblErPMCValue.Text = "MC"
        Me.lblErPMCValue.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblErPnpcValue
        '
        Me.lblErPnpcValue.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblErPnpcValue.Location = New System.Drawing.Point(3, 25)
        Me.lblErPnpcValue.Name = "lblErPnpcValue"
        Me.lblErPnpcValue.Size = New System.Drawing.Size(26, 13)
        Me.lblErPnpcValue.TabIndex = 12
        Me.lblErPnpcValue.Text = "ᶯ[%]"
        Me.lblErPnpcValue.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblERPSR
        '
        Me.lblERPSR.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblERPSR.Location = New System.Drawing.Point(317, 6)
        Me.lblERPSR.Name = "lblERPSR"
        Me.lblERPSR.Size = New System.Drawing.Size(21, 13)
        Me.lblERPSR.TabIndex = 11
        Me.lblERPSR.Text = "SR"
        Me.lblERPSR.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblERPRPM
        '
        Me.lblERPRPM.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblERPRPM.Location = New System.Drawing.Point(285, 6)
        Me.lblERPRPM.Name = "lblERPRPM"
        Me.lblERPRPM.Size = New System.Drawing.Size(30, 13)
        Me.lblERPRPM.TabIndex = 10
        Me.lblERPRPM.Text = "RPM"
        Me.lblERPRPM.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblERPPa
        '
        Me.lblERPPa.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblERPPa.Location = New System.Drawing.Point(257, 6)
        Me.lblERPPa.Name = "lblERPPa"
        Me.lblERPPa.Size = New System.Drawing.Size(28, 13)
        Me.lblERPPa.TabIndex = 9
        Me.lblERPPa.Text = "[Pa]"
        Me.lblERPPa.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblERPm3h
        '
        Me.lblERPm3h.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblERPm3h.Location = New System.Drawing.Point(217, 6)
        Me.lblERPm3h.Name = "lblERPm3h"
        Me.lblERPm3h.Size = New System.Drawing.Size(42, 13)
        Me.lblERPm3h.TabIndex = 8
        Me.lblERPm3h.Text = "[m3/h]"
        Me.lblERPm3h.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblERPkW
        '
        Me.lblERPkW.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblERPkW.Location = New System.Drawing.Point(186, 6)
        Me.lblERPkW.Name = "lblERPkW"
        Me.lblERPkW.Size = New System.Drawing.Size(30, 13)
        Me.lblERPkW.TabIndex = 7
        Me.lblERPkW.Text = "[kW]"
        Me.lblERPkW.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblERPREF
        '
        Me.lblERPREF.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblERPREF.Location = New System.Drawing.Point(159, 6)
        Me.lblERPREF.Name = "lblERPREF"
        Me.lblERPREF.Size = New System.Drawing.Size(27, 13)
        Me.lblERPREF.TabIndex = 6
        Me.lblERPREF.Text = "REF"
        Me.lblERPREF.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblERPMarca
        '
        Me.lblERPMarca.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblERPMarca.Location = New System.Drawing.Point(121, 6)
        Me.lblERPMarca.Name = "lblERPMarca"
        Me.lblERPMarca.Size = New System.Drawing.Size(36, 13)
        Me.lblERPMarca.TabIndex = 5
        Me.lblERPMarca.Text = "Marca"
        Me.lblERPMarca.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblErPVSD
        '
        Me.lblErPVSD.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblErPVSD.Location = New System.Drawing.Point(91, 6)
        Me.lblErPVSD.Name = "lblErPVSD"
        Me.lblErPVSD.Size = New System.Drawing.Size(29, 13)
        Me.lblErPVSD.TabIndex = 4
        Me.lblErPVSD.Text = "VSD"
        Me.lblErPVSD.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblErPN
        '
        Me.lblErPN.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblErPN.Location = New System.Drawing.Point(75, 6)
        Me.lblErPN.Name = "lblErPN"
        Me.lblErPN.Size = New System.Drawing.Size(14, 13)
        Me.lblErPN.TabIndex = 3
        Me.lblErPN.Text = "N"
        Me.lblErPN.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblErPEC
        '
        Me.lblErPEC.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblErPEC.Location = New System.Drawing.Point(53, 6)
        Me.lblErPEC.Name = "lblErPEC"
        Me.lblErPEC.Size = New System.Drawing.Size(21, 13)
        Me.lblErPEC.TabIndex = 2
        Me.lblErPEC.Text = "EC"
        Me.lblErPEC.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblErPMC
        '
        Me.lblErPMC.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblErPMC.Location = New System.Drawing.Point(29, 6)
        Me.lblErPMC.Name = "lblErPMC"
        Me.lblErPMC.Size = New System.Drawing.Size(23, 13)
        Me.lblErPMC.TabIndex = 1
        Me.lblErPMC.Text = "MC"
        Me.lblErPMC.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblErPnpc
        '
        Me.lblErPnpc.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblErPnpc.Location = New System.Drawing.Point(1, 6)
        Me.lblErPnpc.Name = "lblErPnpc"
        Me.lblErPnpc.Size = New System.Drawing.Size(31, 13)
        Me.lblErPnpc.TabIndex = 0
        Me.lblErPnpc.Text = "ᶯ[%]"
        Me.lblErPnpc.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'grpPerformanceChart
        '
        Me.grpPerformanceChart.Controls.Add(Me.chkShowSelectedPitchangleOnly)
        Me.grpPerformanceChart.Controls.Add(Me.cmbChartScale)
        Me.grpPerformanceChart.Controls.Add(Me.cmbChartType)
        Me.grpPerformanceChart.Controls.Add(Me.chtPerformance)
        Me.grpPerformanceChart.Location = New System.Drawing.Point(379, 4)
        Me.grpPerformanceChart.Name = "grpPerformanceChart"
        Me.grpPerformanceChart.Size = New System.Drawing.Size(595, 635)
        Me.grpPerformanceChart.TabIndex = 4
        Me.grpPerformanceChart.Text = "Performance Chart"
        '
        'chkShowSelectedPitchangleOnly
        '
        Me.chkShowSelectedPitchangleOnly.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkShowSelectedPitchangleOnly.BackColor = System.Drawing.Color.Transparent
        Me.chkShowSelectedPitchangleOnly.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkShowSelectedPitchangleOnly.Location = New System.Drawing.Point(417, 3)
        Me.chkShowSelectedPitchangleOnly.Name = "chkShowSelectedPitchangleOnly"
        Me.chkShowSelectedPitchangleOnly.Size = New System.Drawing.Size(173, 17)
        Me.chkShowSelectedPitchangleOnly.TabIndex = 46
        Me.chkShowSelectedPitchangleOnly.Text = "Show Selected Pitchangle Only"
        Me.chkShowSelectedPitchangleOnly.UseVisualStyleBackColor = False
        '
        'cmbChartScale
        '
        Me.cmbChartScale.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbChartScale.EditValue = "Linear"
        Me.cmbChartScale.Location = New System.Drawing.Point(502, 0)
        Me.cmbChartScale.MenuManager = Me.BarManager1
        Me.cmbChartScale.Name = "cmbChartScale"
        Me.cmbChartScale.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbChartScale.Properties.Items.AddRange(New Object() {"Linear", "Logarithmic"})
        Me.cmbChartScale.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cmbChartScale.Size = New System.Drawing.Size(91, 20)
        Me.cmbChartScale.TabIndex = 45
        Me.cmbChartScale.Visible = False
        '
        'cmbChartType
        '
        Me.cmbChartType.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbChartType.EditValue = "Seperate Charts"
        Me.cmbChartType.Location = New System.Drawing.Point(346, 0)
        Me.cmbChartType.MenuManager = Me.BarManager1
        Me.cmbChartType.Name = "cmbChartType"
        Me.cmbChartType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbChartType.Properties.Items.AddRange(New Object() {"Seperate Charts", "Combined Chart", "Multi Speed Chart"})
        Me.cmbChartType.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cmbChartType.Size = New System.Drawing.Size(150, 20)
        Me.cmbChartType.TabIndex = 44
        Me.cmbChartType.Visible = False
        '
        'chtPerformance
        '
        Me.chtPerformance.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chtPerformance.IsEnableHPan = False
        Me.chtPerformance.IsEnableHZoom = False
        Me.chtPerformance.IsEnableVPan = False
        Me.chtPerformance.IsEnableVZoom = False
        Me.chtPerformance.IsEnableWheelZoom = False
        Me.chtPerformance.Location = New System.Drawing.Point(2, 22)
        Me.chtPerformance.Name = "chtPerformance"
        Me.chtPerformance.ScrollGrace = 0
        Me.chtPerformance.ScrollMaxX = 0
        Me.chtPerformance.ScrollMaxY = 0
        Me.chtPerformance.ScrollMaxY2 = 0
        Me.chtPerformance.ScrollMinX = 0
        Me.chtPerformance.ScrollMinY = 0
        Me.chtPerformance.ScrollMinY2 = 0
        Me.chtPerformance.Size = New System.Drawing.Size(591, 611)
        Me.chtPerformance.TabIndex = 0
        '
        'grpSoundInfo
        '
        Me.grpSoundInfo.Controls.Add(Me.tblSoundInfo)
        Me.grpSoundInfo.Location = New System.Drawing.Point(4, 543)
        Me.grpSoundInfo.Name = "grpSoundInfo"
        Me.grpSoundInfo.Size = New System.Drawing.Size(371, 96)
        Me.grpSoundInfo.TabIndex = 5
        Me.grpSoundInfo.Text = "Sound Information"
        '
        'tblSoundInfo
        '
        Me.tblSoundInfo.ColumnCount = 11
        Me.tblSoundInfo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 9.0!))
        Me.tblSoundInfo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 9.0!))
        Me.tblSoundInfo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 9.0!))
        Me.tblSoundInfo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 9.0!))
        Me.tblSoundInfo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 9.0!))
        Me.tblSoundInfo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 9.0!))
        Me.tblSoundInfo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 9.0!))
        Me.tblSoundInfo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 9.0!))
        Me.tblSoundInfo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 9.0!))
        Me.tblSoundInfo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 9.0!))
        Me.tblSoundInfo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tblSoundInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblSoundInfo.Location = New System.Drawing.Point(2, 22)
        Me.tblSoundInfo.Name = "tblSoundInfo"
        Me.tblSoundInfo.RowCount = 1
        Me.tblSoundInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 72.0!))
        Me.tblSoundInfo.Size = New System.Drawing.Size(367, 72)
        Me.tblSoundInfo.TabIndex = 0
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem2, Me.laySoundInfo})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.OptionsItemText.TextToControlDistance = 2
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(978, 643)
        Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.grpTechInfo
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.MaxSize = New System.Drawing.Size(375, 0)
        Me.LayoutControlItem1.MinSize = New System.Drawing.Size(375, 24)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(375, 539)
        Me.LayoutControlItem1.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem1.Text = "LayoutControlItem1"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.grpPerformanceChart
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(375, 0)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(599, 639)
        Me.LayoutControlItem2.Text = "LayoutControlItem2"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        '
        'laySoundInfo
        '
        Me.laySoundInfo.Control = Me.grpSoundInfo
        Me.laySoundInfo.CustomizationFormText = "LayoutControlItem3"
        Me.laySoundInfo.Location = New System.Drawing.Point(0, 539)
        Me.laySoundInfo.MaxSize = New System.Drawing.Size(0, 100)
        Me.laySoundInfo.MinSize = New System.Drawing.Size(104, 100)
        Me.laySoundInfo.Name = "laySoundInfo"
        Me.laySoundInfo.Size = New System.Drawing.Size(375, 100)
        Me.laySoundInfo.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.laySoundInfo.Text = "laySoundInfo"
        Me.laySoundInfo.TextSize = New System.Drawing.Size(0, 0)
        Me.laySoundInfo.TextToControlDistance = 0
        Me.laySoundInfo.TextVisible = False
        '
        'tpSound
        '
        Me.tpSound.Controls.Add(Me.LayoutControl4)
        Me.tpSound.Name = "tpSound"
        Me.tpSound.Size = New System.Drawing.Size(978, 643)
        Me.tpSound.Text = "Sound"
        '
        'LayoutControl4
        '
        Me.LayoutControl4.AllowCustomizationMenu = False
        Me.LayoutControl4.Controls.Add(Me.grpDuctwork)
        Me.LayoutControl4.Controls.Add(Me.grpAttenuatorResults)
        Me.LayoutControl4.Controls.Add(Me.PanelControl1)
        Me.LayoutControl4.Controls.Add(Me.grpReverberation)
        Me.LayoutControl4.Controls.Add(Me.grpDuctWorkSystem)
        Me.LayoutControl4.Controls.Add(Me.grpSoundRequirements)
        Me.LayoutControl4.Controls.Add(Me.grpDirectivity)
        Me.LayoutControl4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl4.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl4.Name = "LayoutControl4"
        Me.LayoutControl4.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Nullable(Of System.Drawing.Rectangle)(New System.Drawing.Rectangle(1529, 281, 250, 350))
        Me.LayoutControl4.OptionsFocus.EnableAutoTabOrder = False
        Me.LayoutControl4.Root = Me.LayoutControlGroup4
        Me.LayoutControl4.Size = New System.Drawing.Size(978, 643)
        Me.LayoutControl4.TabIndex = 4
        Me.LayoutControl4.Text = "LayoutControl4"
        '
        'grpDuctwork
        '
        Me.grpDuctwork.Controls.Add(Me.LabelControl1)
        Me.grpDuctwork.Controls.Add(Me.ddlSubDuctType)
        Me.grpDuctwork.Controls.Add(Me.ddlDuctType)
        Me.grpDuctwork.Controls.Add(Me.txtDuctLength)
        Me.grpDuctwork.Controls.Add(Me.txtDuctHeight)
        Me.grpDuctwork.Controls.Add(Me.txtDuctWidth)
        Me.grpDuctwork.Controls.Add(Me.btnDeleteDuct)
        Me.grpDuctwork.Controls.Add(Me.btnAddDuct)
        Me.grpDuctwork.Controls.Add(Me.lblDuctLengthUnit)
        Me.grpDuctwork.Controls.Add(Me.lblDuctHeightUnit)
        Me.grpDuctwork.Controls.Add(Me.lblDuctLength)
        Me.grpDuctwork.Controls.Add(Me.lblDuctHeight)
        Me.grpDuctwork.Controls.Add(Me.lblDuctWidth)
        Me.grpDuctwork.Controls.Add(Me.lblDescription)
        Me.grpDuctwork.Controls.Add(Me.lblDuctType)
        Me.grpDuctwork.Location = New System.Drawing.Point(2, 2)
        Me.grpDuctwork.Name = "grpDuctwork"
        Me.grpDuctwork.Size = New System.Drawing.Size(286, 162)
        Me.grpDuctwork.TabIndex = 0
        Me.grpDuctwork.Text = "Ductwork"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(169, 84)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(16, 13)
        Me.LabelControl1.TabIndex = 27
        Me.LabelControl1.Text = "mm"
        '
        'ddlSubDuctType
        '
        Me.ddlSubDuctType.EnterMoveNextControl = True
        Me.ddlSubDuctType.Location = New System.Drawing.Point(91, 56)
        Me.ddlSubDuctType.MenuManager = Me.BarManager1
        Me.ddlSubDuctType.Name = "ddlSubDuctType"
        Me.ddlSubDuctType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddlSubDuctType.Size = New System.Drawing.Size(185, 20)
        Me.ddlSubDuctType.TabIndex = 1
        '
        'ddlDuctType
        '
        Me.ddlDuctType.EnterMoveNextControl = True
        Me.ddlDuctType.Location = New System.Drawing.Point(91, 30)
        Me.ddlDuctType.MenuManager = Me.BarManager1
        Me.ddlDuctType.Name = "ddlDuctType"
        Me.ddlDuctType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddlDuctType.Size = New System.Drawing.Size(185, 20)
        Me.ddlDuctType.TabIndex = 0
        '
        'txtDuctLength
        '
        Me.txtDuctLength.Location = New System.Drawing.Point(91, 134)
        Me.txtDuctLength.MenuManager = Me.BarManager1
        Me.txtDuctLength.Name = "txtDuctLength"
        Me.txtDuctLength.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("txtDuctLength.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, "", Nothing, Nothing, True)})
        Me.txtDuctLength.Size = New System.Drawing.Size(70, 22)
        Me.txtDuctLength.TabIndex = 4
        '
        'txtDuctHeight
        '
        Me.txtDuctHeight.EnterMoveNextControl = True
        Me.txtDuctHeight.Location = New System.Drawing.Point(91, 107)
        Me.txtDuctHeight.MenuManager = Me.BarManager1
        Me.txtDuctHeight.Name = "txtDuctHeight"
        Me.txtDuctHeight.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("txtDuctHeight.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject2, "", Nothing, Nothing, True)})
        Me.txtDuctHeight.Size = New System.Drawing.Size(70, 22)
        Me.txtDuctHeight.TabIndex = 3
        '
        'txtDuctWidth
        '
        Me.txtDuctWidth.EnterMoveNextControl = True
        Me.txtDuctWidth.Location = New System.Drawing.Point(91, 80)
        Me.txtDuctWidth.MenuManager = Me.BarManager1
        Me.txtDuctWidth.Name = "txtDuctWidth"
        Me.txtDuctWidth.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("txtDuctWidth.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject3, "", Nothing, Nothing, True)})
        Me.txtDuctWidth.Size = New System.Drawing.Size(70, 22)
        Me.txtDuctWidth.TabIndex = 2
        '
        'btnDeleteDuct
        '
        Me.btnDeleteDuct.Image = CType(resources.GetObject("btnDeleteDuct.Image"), System.Drawing.Image)
        Me.btnDeleteDuct.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnDeleteDuct.Location = New System.Drawing.Point(230, 121)
        Me.btnDeleteDuct.Name = "btnDeleteDuct"
        Me.btnDeleteDuct.Size = New System.Drawing.Size(47, 32)
        Me.btnDeleteDuct.TabIndex = 6
        Me.btnDeleteDuct.Text = "Up"
        '
        'btnAddDuct
        '
        Me.btnAddDuct.Image = CType(resources.GetObject("btnAddDuct.Image"), System.Drawing.Image)
        Me.btnAddDuct.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnAddDuct.Location = New System.Drawing.Point(230, 83)
        Me.btnAddDuct.Name = "btnAddDuct"
        Me.btnAddDuct.Size = New System.Drawing.Size(47, 32)
        Me.btnAddDuct.TabIndex = 5
        Me.btnAddDuct.Text = "Up"
        '
        'lblDuctLengthUnit
        '
        Me.lblDuctLengthUnit.Location = New System.Drawing.Point(169, 138)
        Me.lblDuctLengthUnit.Name = "lblDuctLengthUnit"
        Me.lblDuctLengthUnit.Size = New System.Drawing.Size(8, 13)
        Me.lblDuctLengthUnit.TabIndex = 11
        Me.lblDuctLengthUnit.Text = "m"
        '
        'lblDuctHeightUnit
        '
        Me.lblDuctHeightUnit.Location = New System.Drawing.Point(169, 111)
        Me.lblDuctHeightUnit.Name = "lblDuctHeightUnit"
        Me.lblDuctHeightUnit.Size = New System.Drawing.Size(16, 13)
        Me.lblDuctHeightUnit.TabIndex = 10
        Me.lblDuctHeightUnit.Text = "mm"
        '
        'lblDuctLength
        '
        Me.lblDuctLength.Location = New System.Drawing.Point(12, 138)
        Me.lblDuctLength.Name = "lblDuctLength"
        Me.lblDuctLength.Size = New System.Drawing.Size(55, 13)
        Me.lblDuctLength.TabIndex = 5
        Me.lblDuctLength.Text = "Duct length"
        '
        'lblDuctHeight
        '
        Me.lblDuctHeight.Location = New System.Drawing.Point(12, 111)
        Me.lblDuctHeight.Name = "lblDuctHeight"
        Me.lblDuctHeight.Size = New System.Drawing.Size(55, 13)
        Me.lblDuctHeight.TabIndex = 4
        Me.lblDuctHeight.Text = "Duct height"
        '
        'lblDuctWidth
        '
        Me.lblDuctWidth.Location = New System.Drawing.Point(12, 84)
        Me.lblDuctWidth.Name = "lblDuctWidth"
        Me.lblDuctWidth.Size = New System.Drawing.Size(51, 13)
        Me.lblDuctWidth.TabIndex = 3
        Me.lblDuctWidth.Text = "Duct width"
        '
        'lblDescription
        '
        Me.lblDescription.Location = New System.Drawing.Point(12, 59)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(53, 13)
        Me.lblDescription.TabIndex = 2
        Me.lblDescription.Text = "Description"
        '
        'lblDuctType
        '
        Me.lblDuctType.Location = New System.Drawing.Point(12, 33)
        Me.lblDuctType.Name = "lblDuctType"
        Me.lblDuctType.Size = New System.Drawing.Size(47, 13)
        Me.lblDuctType.TabIndex = 1
        Me.lblDuctType.Text = "Duct type"
        '
        'grpAttenuatorResults
        '
        Me.grpAttenuatorResults.Controls.Add(Me.tlAttenuators)
        Me.grpAttenuatorResults.Location = New System.Drawing.Point(292, 446)
        Me.grpAttenuatorResults.Name = "grpAttenuatorResults"
        Me.grpAttenuatorResults.Size = New System.Drawing.Size(684, 195)
        Me.grpAttenuatorResults.TabIndex = 9
        Me.grpAttenuatorResults.Text = "Attenuator Results"
        '
        'tlAttenuators
        '
        Me.tlAttenuators.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(73, Byte), Integer), CType(CType(88, Byte), Integer))
        Me.tlAttenuators.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.tlAttenuators.Appearance.FocusedRow.Options.UseBackColor = True
        Me.tlAttenuators.Appearance.FocusedRow.Options.UseForeColor = True
        Me.tlAttenuators.Columns.AddRange(New DevExpress.XtraTreeList.Columns.TreeListColumn() {Me.colAttenuatorModule, Me.colAttenuatorType, Me.colAttenuatorLength, Me.colAttenuatorWidth, Me.colAttenuatorHeight, Me.colAttenuatorVelocity, Me.colAttenuatorPressureLoss, Me.colAttenuator63, Me.colAttenuator125, Me.colAttenuator250, Me.colAttenuator500, Me.colAttenuator1000, Me.colAttenuator2000, Me.colAttenuator4000, Me.colAttenuator8000})
        Me.tlAttenuators.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlAttenuators.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.tlAttenuators.Location = New System.Drawing.Point(2, 22)
        Me.tlAttenuators.Name = "tlAttenuators"
        Me.tlAttenuators.OptionsBehavior.Editable = False
        Me.tlAttenuators.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.tlAttenuators.OptionsView.ShowFocusedFrame = False
        Me.tlAttenuators.Size = New System.Drawing.Size(680, 171)
        Me.tlAttenuators.TabIndex = 1
        '
        'colAttenuatorModule
        '
        Me.colAttenuatorModule.Caption = "Module"
        Me.colAttenuatorModule.FieldName = "colAttenuatorModule"
        Me.colAttenuatorModule.Name = "colAttenuatorModule"
        Me.colAttenuatorModule.Visible = True
        Me.colAttenuatorModule.VisibleIndex = 0
        Me.colAttenuatorModule.Width = 125
        '
        'colAttenuatorType
        '
        Me.colAttenuatorType.Caption = "Type"
        Me.colAttenuatorType.FieldName = "colAttenuatorType"
        Me.colAttenuatorType.Name = "colAttenuatorType"
        Me.colAttenuatorType.Visible = True
        Me.colAttenuatorType.VisibleIndex = 1
        Me.colAttenuatorType.Width = 125
        '
        'colAttenuatorLength
        '
        Me.colAttenuatorLength.Caption = "Length"
        Me.colAttenuatorLength.FieldName = "colAttenuatorLength"
        Me.colAttenuatorLength.Name = "colAttenuatorLength"
        Me.colAttenuatorLength.Visible = True
        Me.colAttenuatorLength.VisibleIndex = 2
        Me.colAttenuatorLength.Width = 100
        '
        'colAttenuatorWidth
        '
        Me.colAttenuatorWidth.Caption = "Width"
        Me.colAttenuatorWidth.FieldName = "colAttenuatorWidth"
        Me.colAttenuatorWidth.Name = "colAttenuatorWidth"
        Me.colAttenuatorWidth.Visible = True
        Me.colAttenuatorWidth.VisibleIndex = 3
        Me.colAttenuatorWidth.Width = 100
        '
        'colAttenuatorHeight
        '
        Me.colAttenuatorHeight.Caption = "Height"
        Me.colAttenuatorHeight.FieldName = "colAttenuatorHeight"
        Me.colAttenuatorHeight.Name = "colAttenuatorHeight"
        Me.colAttenuatorHeight.Visible = True
        Me.colAttenuatorHeight.VisibleIndex = 4
        Me.colAttenuatorHeight.Width = 100
        '
        'colAttenuatorVelocity
        '
        Me.colAttenuatorVelocity.Caption = "Velocity"
        Me.colAttenuatorVelocity.FieldName = "colAttenuatorVelocity"
        Me.colAttenuatorVelocity.Name = "colAttenuatorVelocity"
        Me.colAttenuatorVelocity.Visible = True
        Me.colAttenuatorVelocity.VisibleIndex = 5
        Me.colAttenuatorVelocity.Width = 100
        '
        'colAttenuatorPressureLoss
        '
        Me.colAttenuatorPressureLoss.Caption = "Loss"
        Me.colAttenuatorPressureLoss.FieldName = "colAttenuatorPressureLoss"
        Me.colAttenuatorPressureLoss.Name = "colAttenuatorPressureLoss"
        Me.colAttenuatorPressureLoss.Visible = True
        Me.colAttenuatorPressureLoss.VisibleIndex = 6
        Me.colAttenuatorPressureLoss.Width = 100
        '
        'colAttenuator63
        '
        Me.colAttenuator63.Caption = "63"
        Me.colAttenuator63.FieldName = "colAttenuator63"
        Me.colAttenuator63.Name = "colAttenuator63"
        Me.colAttenuator63.Visible = True
        Me.colAttenuator63.VisibleIndex = 7
        '
        'colAttenuator125
        '
        Me.colAttenuator125.Caption = "125"
        Me.colAttenuator125.FieldName = "colAttenuator125"
        Me.colAttenuator125.Name = "colAttenuator125"
        Me.colAttenuator125.Visible = True
        Me.colAttenuator125.VisibleIndex = 8
        '
        'colAttenuator250
        '
        Me.colAttenuator250.Caption = "250"
        Me.colAttenuator250.FieldName = "colAttenuator250"
        Me.colAttenuator250.Name = "colAttenuator250"
        Me.colAttenuator250.Visible = True
        Me.colAttenuator250.VisibleIndex = 9
        '
        'colAttenuator500
        '
        Me.colAttenuator500.Caption = "500"
        Me.colAttenuator500.FieldName = "colAttenuator500"
        Me.colAttenuator500.Name = "colAttenuator500"
        Me.colAttenuator500.Visible = True
        Me.colAttenuator500.VisibleIndex = 10
        '
        'colAttenuator1000
        '
        Me.colAttenuator1000.Caption = "1k"
        Me.colAttenuator1000.FieldName = "colAttenuator1000"
        Me.colAttenuator1000.Name = "colAttenuator1000"
        Me.colAttenuator1000.Visible = True
        Me.colAttenuator1000.VisibleIndex = 11
        '
        'colAttenuator2000
        '
        Me.colAttenuator2000.Caption = "2k"
        Me.colAttenuator2000.FieldName = "colAttenuator2000"
        Me.colAttenuator2000.Name = "colAttenuator2000"
        Me.colAttenuator2000.Visible = True
        Me.colAttenuator2000.VisibleIndex = 12
        '
        'colAttenuator4000
        '
        Me.colAttenuator4000.Caption = "4k"
        Me.colAttenuator4000.FieldName = "colAttenuator4000"
        Me.colAttenuator4000.Name = "colAttenuator4000"
        Me.colAttenuator4000.Visible = True
        Me.colAttenuator4000.VisibleIndex = 13
        '
        'colAttenuator8000
        '
        Me.colAttenuator8000.Caption = "8k"
        Me.colAttenuator8000.FieldName = "colAttenuator8000"
        Me.colAttenuator8000.Name = "colAttenuator8000"
        Me.colAttenuator8000.Visible = True
        Me.colAttenuator8000.VisibleIndex = 14
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.txtOutletHeight)
        Me.PanelControl1.Controls.Add(Me.txtOutletWidth)
        Me.PanelControl1.Controls.Add(Me.lblOutletSizeUnit)
        Me.PanelControl1.Controls.Add(Me.lblOutletSizeX)
        Me.PanelControl1.Controls.Add(Me.lblOutlet)
        Me.PanelControl1.Location = New System.Drawing.Point(2, 168)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(286, 46)
        Me.PanelControl1.TabIndex = 1
        '
        'txtOutletHeight
        '
        Me.txtOutletHeight.Location = New System.Drawing.Point(170, 12)
        Me.txtOutletHeight.MenuManager = Me.BarManager1
        Me.txtOutletHeight.Name = "txtOutletHeight"
        Me.txtOutletHeight.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("txtOutletHeight.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject4, "", Nothing, Nothing, True)})
        Me.txtOutletHeight.Size = New System.Drawing.Size(53, 22)
        Me.txtOutletHeight.TabIndex = 1
        '
        'txtOutletWidth
        '
        Me.txtOutletWidth.EnterMoveNextControl = True
        Me.txtOutletWidth.Location = New System.Drawing.Point(91, 12)
        Me.txtOutletWidth.MenuManager = Me.BarManager1
        Me.txtOutletWidth.Name = "txtOutletWidth"
        Me.txtOutletWidth.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("txtOutletWidth.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, "", Nothing, Nothing, True)})
        Me.txtOutletWidth.Size = New System.Drawing.Size(53, 22)
        Me.txtOutletWidth.TabIndex = 0
        '
        'lblOutletSizeUnit
        '
        Me.lblOutletSizeUnit.Location = New System.Drawing.Point(229, 16)
        Me.lblOutletSizeUnit.Name = "lblOutletSizeUnit"
        Me.lblOutletSizeUnit.Size = New System.Drawing.Size(16, 13)
        Me.lblOutletSizeUnit.TabIndex = 15
        Me.lblOutletSizeUnit.Text = "mm"
        '
        'lblOutletSizeX
        '
        Me.lblOutletSizeX.Location = New System.Drawing.Point(155, 16)
        Me.lblOutletSizeX.Name = "lblOutletSizeX"
        Me.lblOutletSizeX.Size = New System.Drawing.Size(6, 13)
        Me.lblOutletSizeX.TabIndex = 17
        Me.lblOutletSizeX.Text = "x"
        '
        'lblOutlet
        '
        Me.lblOutlet.Location = New System.Drawing.Point(13, 16)
        Me.lblOutlet.Name = "lblOutlet"
        Me.lblOutlet.Size = New System.Drawing.Size(52, 13)
        Me.lblOutlet.TabIndex = 15
        Me.lblOutlet.Text = "Outlet Size"
        '
        'grpReverberation
        '
        Me.grpReverberation.Controls.Add(Me.lblSeconds)
        Me.grpReverberation.Controls.Add(Me.txtReverberationTime)
        Me.grpReverberation.Controls.Add(Me.txtSoundReachingRoom)
        Me.grpReverberation.Controls.Add(Me.txtRoomSizeLength)
        Me.grpReverberation.Controls.Add(Me.txtRoomSizeHeight)
        Me.grpReverberation.Controls.Add(Me.btnReverberationInfo)
        Me.grpReverberation.Controls.Add(Me.LabelControl26)
        Me.grpReverberation.Controls.Add(Me.lblReverberationTime)
        Me.grpReverberation.Controls.Add(Me.lblSoundReachingRoomPC)
        Me.grpReverberation.Controls.Add(Me.lblRoomSizeUnit)
        Me.grpReverberation.Controls.Add(Me.lblSoundReachingRoom)
        Me.grpReverberation.Controls.Add(Me.lblRoomSizeX2)
        Me.grpReverberation.Controls.Add(Me.lblRoomSize)
        Me.grpReverberation.Controls.Add(Me.txtRoomSizeWidth)
        Me.grpReverberation.Controls.Add(Me.lblRoomSizeX)
        Me.grpReverberation.Location = New System.Drawing.Point(2, 218)
        Me.grpReverberation.Name = "grpReverberation"
        Me.grpReverberation.Size = New System.Drawing.Size(286, 107)
        Me.grpReverberation.TabIndex = 2
        Me.grpReverberation.Text = "Reverberation"
        '
        'lblSeconds
        '
        Me.lblSeconds.Location = New System.Drawing.Point(197, 83)
        Me.lblSeconds.Name = "lblSeconds"
        Me.lblSeconds.Size = New System.Drawing.Size(5, 13)
        Me.lblSeconds.TabIndex = 32
        Me.lblSeconds.Text = "s"
        '
        'txtReverberationTime
        '
        Me.txtReverberationTime.Location = New System.Drawing.Point(139, 79)
        Me.txtReverberationTime.MenuManager = Me.BarManager1
        Me.txtReverberationTime.Name = "txtReverberationTime"
        Me.txtReverberationTime.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("txtReverberationTime.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject6, "", Nothing, Nothing, True)})
        Me.txtReverberationTime.Size = New System.Drawing.Size(53, 22)
        Me.txtReverberationTime.TabIndex = 4
        '
        'txtSoundReachingRoom
        '
        Me.txtSoundReachingRoom.EnterMoveNextControl = True
        Me.txtSoundReachingRoom.Location = New System.Drawing.Point(139, 53)
        Me.txtSoundReachingRoom.MenuManager = Me.BarManager1
        Me.txtSoundReachingRoom.Name = "txtSoundReachingRoom"
        Me.txtSoundReachingRoom.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("txtSoundReachingRoom.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject7, "", Nothing, Nothing, True)})
        Me.txtSoundReachingRoom.Size = New System.Drawing.Size(53, 22)
        Me.txtSoundReachingRoom.TabIndex = 3
        '
        'txtRoomSizeLength
        '
        Me.txtRoomSizeLength.EnterMoveNextControl = True
        Me.txtRoomSizeLength.Location = New System.Drawing.Point(210, 27)
        Me.txtRoomSizeLength.MenuManager = Me.BarManager1
        Me.txtRoomSizeLength.Name = "txtRoomSizeLength"
        Me.txtRoomSizeLength.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("txtRoomSizeLength.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject8, "", Nothing, Nothing, True)})
        Me.txtRoomSizeLength.Size = New System.Drawing.Size(53, 22)
        Me.txtRoomSizeLength.TabIndex = 2
        '
        'txtRoomSizeHeight
        '
        Me.txtRoomSizeHeight.EnterMoveNextControl = True
        Me.txtRoomSizeHeight.Location = New System.Drawing.Point(139, 27)
        Me.txtRoomSizeHeight.MenuManager = Me.BarManager1
        Me.txtRoomSizeHeight.Name = "txtRoomSizeHeight"
        Me.txtRoomSizeHeight.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("txtRoomSizeHeight.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject9, "", Nothing, Nothing, True)})
        Me.txtRoomSizeHeight.Size = New System.Drawing.Size(53, 22)
        Me.txtRoomSizeHeight.TabIndex = 1
        '
        'btnReverberationInfo
        '
        Me.btnReverberationInfo.Image = My.Resources.Resources.book_open
        Me.btnReverberationInfo.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnReverberationInfo.Location = New System.Drawing.Point(230, 67)
        Me.btnReverberationInfo.Name = "btnReverberationInfo"
        Me.btnReverberationInfo.Size = New System.Drawing.Size(47, 32)
        Me.btnReverberationInfo.TabIndex = 5
        Me.btnReverberationInfo.Text = "Up"
        '
        'LabelControl26
        '
        Me.LabelControl26.Location = New System.Drawing.Point(198, 113)
        Me.LabelControl26.Name = "LabelControl26"
        Me.LabelControl26.Size = New System.Drawing.Size(5, 13)
        Me.LabelControl26.TabIndex = 27
        Me.LabelControl26.Text = "s"
        '
        'lblReverberationTime
        '
        Me.lblReverberationTime.Location = New System.Drawing.Point(13, 83)
        Me.lblReverberationTime.Name = "lblReverberationTime"
        Me.lblReverberationTime.Size = New System.Drawing.Size(94, 13)
        Me.lblReverberationTime.TabIndex = 25
        Me.lblReverberationTime.Text = "Reverberation Time"
        '
        'lblSoundReachingRoomPC
        '
        Me.lblSoundReachingRoomPC.Location = New System.Drawing.Point(195, 57)
        Me.lblSoundReachingRoomPC.Name = "lblSoundReachingRoomPC"
        Me.lblSoundReachingRoomPC.Size = New System.Drawing.Size(11, 13)
        Me.lblSoundReachingRoomPC.TabIndex = 17
        Me.lblSoundReachingRoomPC.Text = "%"
        '
        'lblRoomSizeUnit
        '
        Me.lblRoomSizeUnit.Location = New System.Drawing.Point(269, 31)
        Me.lblRoomSizeUnit.Name = "lblRoomSizeUnit"
        Me.lblRoomSizeUnit.Size = New System.Drawing.Size(8, 13)
        Me.lblRoomSizeUnit.TabIndex = 15
        Me.lblRoomSizeUnit.Text = "m"
        '
        'lblSoundReachingRoom
        '
        Me.lblSoundReachingRoom.Location = New System.Drawing.Point(12, 57)

    End Sub 'InitializeComponentPart3

End Class 'frmTechnical
