Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbModality = New System.Windows.Forms.ComboBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbGeometry = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbTubeMaterial = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbFinMaterial = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtTubeThickness = New System.Windows.Forms.MaskedTextBox()
        Me.txtFinThickness = New System.Windows.Forms.MaskedTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtCoilHeight = New System.Windows.Forms.MaskedTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtCoilLength = New System.Windows.Forms.MaskedTextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtNrOfSkippedTubes = New System.Windows.Forms.MaskedTextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtNrOfCircuits = New System.Windows.Forms.MaskedTextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtNrOfRows = New System.Windows.Forms.MaskedTextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtFinPitch = New System.Windows.Forms.MaskedTextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtAltitude = New System.Windows.Forms.MaskedTextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtAirFlow = New System.Windows.Forms.MaskedTextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtOutletAirDB = New System.Windows.Forms.MaskedTextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtInletAirRH = New System.Windows.Forms.MaskedTextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtInletAirWB = New System.Windows.Forms.MaskedTextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtInletAirDB = New System.Windows.Forms.MaskedTextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtTotalCapacity = New System.Windows.Forms.MaskedTextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.tabModality = New System.Windows.Forms.TabControl()
        Me.tabHeatingCooling = New System.Windows.Forms.TabPage()
        Me.txtFluidConcentration = New System.Windows.Forms.MaskedTextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.cmbFluid = New System.Windows.Forms.ComboBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtFluidFlow = New System.Windows.Forms.MaskedTextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtFluidOutlet = New System.Windows.Forms.MaskedTextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtFluidInlet = New System.Windows.Forms.MaskedTextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.cmbFluidType = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.tabDxCondPump = New System.Windows.Forms.TabPage()
        Me.txtNrRecirculations = New System.Windows.Forms.MaskedTextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtSubcooling = New System.Windows.Forms.MaskedTextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.cmbRefrigerants = New System.Windows.Forms.ComboBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtOverheating = New System.Windows.Forms.MaskedTextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtCondTemp = New System.Windows.Forms.MaskedTextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtEvapTemp = New System.Windows.Forms.MaskedTextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.tabSteam = New System.Windows.Forms.TabPage()
        Me.txtSteamSubcooling = New System.Windows.Forms.MaskedTextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtSteamOverheating = New System.Windows.Forms.MaskedTextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txtSaturationTemp = New System.Windows.Forms.MaskedTextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.txtSaturationPress = New System.Windows.Forms.MaskedTextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.cmbOutletManifold = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cmbInletManifold = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.grdResults = New System.Windows.Forms.DataGridView()
        Me.colID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colUnits = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMeaning = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grdWarnings = New System.Windows.Forms.DataGridView()
        Me.colWarning = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMessage = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tabVerifyDesign = New System.Windows.Forms.TabControl()
        Me.tabVerify = New System.Windows.Forms.TabPage()
        Me.tabDesign = New System.Windows.Forms.TabPage()
        Me.grdDesignOutput = New System.Windows.Forms.DataGridView()
        Me.colRows = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFinPitch = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCircuits = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPower = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDiff = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colOutAirTemp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAirPrDp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFluidPrDp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSkpTub = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPrDpDeg = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFluidVel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.cmbManifoldPos = New System.Windows.Forms.ComboBox()
        Me.sldMaxPrDpFldPosTol = New System.Windows.Forms.TrackBar()
        Me.sldMaxPrDpAirPosTol = New System.Windows.Forms.TrackBar()
        Me.sldPowerReqNegTol = New System.Windows.Forms.TrackBar()
        Me.sldPowerReqPosTol = New System.Windows.Forms.TrackBar()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.txtMinRows = New System.Windows.Forms.MaskedTextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.txtMaxRows = New System.Windows.Forms.MaskedTextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.txtPowerReq = New System.Windows.Forms.MaskedTextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.txtMaxPrDpAir = New System.Windows.Forms.MaskedTextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.txtMaxPrDpFluid = New System.Windows.Forms.MaskedTextBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Fullname_C8DLL_AutoTest = New System.Windows.Forms.TextBox()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.prgCalculation = New System.Windows.Forms.ProgressBar()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.ViewInput = New System.Windows.Forms.DataGridView()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.ViewOutput = New System.Windows.Forms.DataGridView()
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.tabModality.SuspendLayout()
        Me.tabHeatingCooling.SuspendLayout()
        Me.tabDxCondPump.SuspendLayout()
        Me.tabSteam.SuspendLayout()
        CType(Me.grdResults, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdWarnings, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabVerifyDesign.SuspendLayout()
        Me.tabVerify.SuspendLayout()
        Me.tabDesign.SuspendLayout()
        CType(Me.grdDesignOutput, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.sldMaxPrDpFldPosTol, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sldMaxPrDpAirPosTol, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sldPowerReqNegTol, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sldPowerReqPosTol, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.ViewInput, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        CType(Me.ViewOutput, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(187, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(102, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Calculation modality"
        '
        'cmbModality
        '
        Me.cmbModality.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbModality.FormattingEnabled = True
        Me.cmbModality.Location = New System.Drawing.Point(307, 11)
        Me.cmbModality.Name = "cmbModality"
        Me.cmbModality.Size = New System.Drawing.Size(302, 21)
        Me.cmbModality.TabIndex = 1
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(1142, 8)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(110, 31)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "Initialize DLL"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(1142, 40)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(110, 31)
        Me.Button2.TabIndex = 3
        Me.Button2.Text = "Unload DLL"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(624, 11)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(110, 31)
        Me.Button3.TabIndex = 4
        Me.Button3.Text = "Verify"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(54, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Geometry"
        '
        'cmbGeometry
        '
        Me.cmbGeometry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGeometry.FormattingEnabled = True
        Me.cmbGeometry.Location = New System.Drawing.Point(160, 17)
        Me.cmbGeometry.Name = "cmbGeometry"
        Me.cmbGeometry.Size = New System.Drawing.Size(121, 21)
        Me.cmbGeometry.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(7, 47)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Tube Material"
        '
        'cmbTubeMaterial
        '
        Me.cmbTubeMaterial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTubeMaterial.FormattingEnabled = True
        Me.cmbTubeMaterial.Location = New System.Drawing.Point(160, 44)
        Me.cmbTubeMaterial.Name = "cmbTubeMaterial"
        Me.cmbTubeMaterial.Size = New System.Drawing.Size(121, 21)
        Me.cmbTubeMaterial.TabIndex = 8
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(7, 75)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(62, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Fin Material"
        '
        'cmbFinMaterial
        '
        Me.cmbFinMaterial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFinMaterial.FormattingEnabled = True
        Me.cmbFinMaterial.Location = New System.Drawing.Point(160, 72)
        Me.cmbFinMaterial.Name = "cmbFinMaterial"
        Me.cmbFinMaterial.Size = New System.Drawing.Size(121, 21)
        Me.cmbFinMaterial.TabIndex = 10
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(7, 103)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(107, 13)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Tube Thickness [mm]"
        '
        'txtTubeThickness
        '
        Me.txtTubeThickness.Location = New System.Drawing.Point(160, 100)
        Me.txtTubeThickness.Name = "txtTubeThickness"
        Me.txtTubeThickness.Size = New System.Drawing.Size(121, 21)
        Me.txtTubeThickness.TabIndex = 12
        '
        'txtFinThickness
        '
        Me.txtFinThickness.Location = New System.Drawing.Point(160, 126)
        Me.txtFinThickness.Name = "txtFinThickness"
        Me.txtFinThickness.Size = New System.Drawing.Size(121, 21)
        Me.txtFinThickness.TabIndex = 14
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(7, 129)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(97, 13)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Fin Thickness [mm]"
        '
        'txtCoilHeight
        '
        Me.txtCoilHeight.Location = New System.Drawing.Point(160, 178)
        Me.txtCoilHeight.Name = "txtCoilHeight"
        Me.txtCoilHeight.Size = New System.Drawing.Size(121, 21)
        Me.txtCoilHeight.TabIndex = 18
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(7, 181)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(85, 13)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "Coil Height [mm]"
        '
        'txtCoilLength
        '
        Me.txtCoilLength.Location = New System.Drawing.Point(160, 152)
        Me.txtCoilLength.Name = "txtCoilLength"
        Me.txtCoilLength.Size = New System.Drawing.Size(121, 21)
        Me.txtCoilLength.TabIndex = 16
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(7, 155)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(87, 13)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "Coil Length [mm]"
        '
        'txtNrOfSkippedTubes
        '
        Me.txtNrOfSkippedTubes.Location = New System.Drawing.Point(160, 282)
        Me.txtNrOfSkippedTubes.Name = "txtNrOfSkippedTubes"
        Me.txtNrOfSkippedTubes.Size = New System.Drawing.Size(121, 21)
        Me.txtNrOfSkippedTubes.TabIndex = 26
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(7, 285)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(103, 13)
        Me.Label9.TabIndex = 25
        Me.Label9.Text = "Nr of Skipped Tubes"
        '
        'txtNrOfCircuits
        '
        Me.txtNrOfCircuits.Location = New System.Drawing.Point(160, 256)
        Me.txtNrOfCircuits.Name = "txtNrOfCircuits"
        Me.txtNrOfCircuits.Size = New System.Drawing.Size(121, 21)
        Me.txtNrOfCircuits.TabIndex = 24
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(7, 259)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(95, 13)
        Me.Label10.TabIndex = 23
        Me.Label10.Text = "Number of Circuits"
        '
        'txtNrOfRows
        '
        Me.txtNrOfRows.Location = New System.Drawing.Point(160, 230)
        Me.txtNrOfRows.Name = "txtNrOfRows"
        Me.txtNrOfRows.Size = New System.Drawing.Size(121, 21)
        Me.txtNrOfRows.TabIndex = 22
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(7, 233)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(86, 13)
        Me.Label11.TabIndex = 21
        Me.Label11.Text = "Number of Rows"
        '
        'txtFinPitch
        '
        Me.txtFinPitch.Location = New System.Drawing.Point(160, 204)
        Me.txtFinPitch.Name = "txtFinPitch"
        Me.txtFinPitch.Size = New System.Drawing.Size(121, 21)
        Me.txtFinPitch.TabIndex = 20
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(7, 207)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(74, 13)
        Me.Label12.TabIndex = 19
        Me.Label12.Text = "Fin Pitch [mm]"
        '
        'txtAltitude
        '
        Me.txtAltitude.Location = New System.Drawing.Point(160, 464)
        Me.txtAltitude.Name = "txtAltitude"
        Me.txtAltitude.Size = New System.Drawing.Size(121, 21)
        Me.txtAltitude.TabIndex = 40
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(7, 467)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(63, 13)
        Me.Label14.TabIndex = 39
        Me.Label14.Text = "Altitude [m]"
        '
        'txtAirFlow
        '
        Me.txtAirFlow.Location = New System.Drawing.Point(160, 438)
        Me.txtAirFlow.Name = "txtAirFlow"
        Me.txtAirFlow.Size = New System.Drawing.Size(121, 21)
        Me.txtAirFlow.TabIndex = 38
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(7, 441)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(79, 13)
        Me.Label15.TabIndex = 37
        Me.Label15.Text = "Air Flow [m³/h]"
        '
        'txtOutletAirDB
        '
        Me.txtOutletAirDB.Location = New System.Drawing.Point(160, 412)
        Me.txtOutletAirDB.Name = "txtOutletAirDB"
        Me.txtOutletAirDB.Size = New System.Drawing.Size(121, 21)
        Me.txtOutletAirDB.TabIndex = 36
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(7, 415)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(157, 13)
        Me.Label16.TabIndex = 35
        Me.Label16.Text = "Outlet Air Temperature DB [°C]"
        '
        'txtInletAirRH
        '
        Me.txtInletAirRH.Location = New System.Drawing.Point(160, 386)
        Me.txtInletAirRH.Name = "txtInletAirRH"
        Me.txtInletAirRH.Size = New System.Drawing.Size(121, 21)
        Me.txtInletAirRH.TabIndex = 34
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(7, 389)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(153, 13)
        Me.Label17.TabIndex = 33
        Me.Label17.Text = "Inlet Air Relative Humidity [%]"
        '
        'txtInletAirWB
        '
        Me.txtInletAirWB.Location = New System.Drawing.Point(160, 360)
        Me.txtInletAirWB.Name = "txtInletAirWB"
        Me.txtInletAirWB.Size = New System.Drawing.Size(121, 21)
        Me.txtInletAirWB.TabIndex = 32
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(7, 363)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(147, 13)
        Me.Label18.TabIndex = 31
        Me.Label18.Text = "Inlet Air Temp. Wet Bulb [°C]"
        '
        'txtInletAirDB
        '
        Me.txtInletAirDB.Location = New System.Drawing.Point(160, 334)
        Me.txtInletAirDB.Name = "txtInletAirDB"
        Me.txtInletAirDB.Size = New System.Drawing.Size(121, 21)
        Me.txtInletAirDB.TabIndex = 30
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(7, 337)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(144, 13)
        Me.Label19.TabIndex = 29
        Me.Label19.Text = "Inlet Air Temp. Dry Bulb [°C]"
        '
        'txtTotalCapacity
        '
        Me.txtTotalCapacity.Location = New System.Drawing.Point(160, 308)
        Me.txtTotalCapacity.Name = "txtTotalCapacity"
        Me.txtTotalCapacity.Size = New System.Drawing.Size(121, 21)
        Me.txtTotalCapacity.TabIndex = 28
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(7, 311)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(102, 13)
        Me.Label20.TabIndex = 27
        Me.Label20.Text = "Total Capacity [kW]"
        '
        'tabModality
        '
        Me.tabModality.Controls.Add(Me.tabHeatingCooling)
        Me.tabModality.Controls.Add(Me.tabDxCondPump)
        Me.tabModality.Controls.Add(Me.tabSteam)
        Me.tabModality.Location = New System.Drawing.Point(301, 9)
        Me.tabModality.Name = "tabModality"
        Me.tabModality.SelectedIndex = 0
        Me.tabModality.Size = New System.Drawing.Size(294, 241)
        Me.tabModality.TabIndex = 43
        '
        'tabHeatingCooling
        '
        Me.tabHeatingCooling.Controls.Add(Me.txtFluidConcentration)
        Me.tabHeatingCooling.Controls.Add(Me.Label27)
        Me.tabHeatingCooling.Controls.Add(Me.cmbFluid)
        Me.tabHeatingCooling.Controls.Add(Me.Label26)
        Me.tabHeatingCooling.Controls.Add(Me.txtFluidFlow)
        Me.tabHeatingCooling.Controls.Add(Me.Label23)
        Me.tabHeatingCooling.Controls.Add(Me.txtFluidOutlet)
        Me.tabHeatingCooling.Controls.Add(Me.Label24)
        Me.tabHeatingCooling.Controls.Add(Me.txtFluidInlet)
        Me.tabHeatingCooling.Controls.Add(Me.Label25)
        Me.tabHeatingCooling.Controls.Add(Me.cmbFluidType)
        Me.tabHeatingCooling.Controls.Add(Me.Label22)
        Me.tabHeatingCooling.Location = New System.Drawing.Point(4, 22)
        Me.tabHeatingCooling.Name = "tabHeatingCooling"
        Me.tabHeatingCooling.Padding = New System.Windows.Forms.Padding(3)
        Me.tabHeatingCooling.Size = New System.Drawing.Size(286, 215)
        Me.tabHeatingCooling.TabIndex = 0
        Me.tabHeatingCooling.Text = "Monophase Fluid"
        Me.tabHeatingCooling.UseVisualStyleBackColor = True
        '
        'txtFluidConcentration
        '
        Me.txtFluidConcentration.Location = New System.Drawing.Point(158, 69)
        Me.txtFluidConcentration.Name = "txtFluidConcentration"
        Me.txtFluidConcentration.Size = New System.Drawing.Size(121, 21)
        Me.txtFluidConcentration.TabIndex = 48
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(5, 72)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(122, 13)
        Me.Label27.TabIndex = 47
        Me.Label27.Text = "Fluid Concentration [%]"
        '
        'cmbFluid
        '
        Me.cmbFluid.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFluid.FormattingEnabled = True
        Me.cmbFluid.Location = New System.Drawing.Point(158, 41)
        Me.cmbFluid.Name = "cmbFluid"
        Me.cmbFluid.Size = New System.Drawing.Size(121, 21)
        Me.cmbFluid.TabIndex = 46
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(5, 44)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(29, 13)
        Me.Label26.TabIndex = 45
        Me.Label26.Text = "Fluid"
        '
        'txtFluidFlow
        '
        Me.txtFluidFlow.Location = New System.Drawing.Point(158, 147)
        Me.txtFluidFlow.Name = "txtFluidFlow"
        Me.txtFluidFlow.Size = New System.Drawing.Size(121, 21)
        Me.txtFluidFlow.TabIndex = 44
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(5, 150)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(88, 13)
        Me.Label23.TabIndex = 43
        Me.Label23.Text = "Fluid Flow [m³/h]"
        '
        'txtFluidOutlet
        '
        Me.txtFluidOutlet.Location = New System.Drawing.Point(158, 121)
        Me.txtFluidOutlet.Name = "txtFluidOutlet"
        Me.txtFluidOutlet.Size = New System.Drawing.Size(121, 21)
        Me.txtFluidOutlet.TabIndex = 42
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(5, 124)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(118, 13)
        Me.Label24.TabIndex = 41
        Me.Label24.Text = "Outlet Fluid Temp. [°C]"
        '
        'txtFluidInlet
        '
        Me.txtFluidInlet.Location = New System.Drawing.Point(158, 95)
        Me.txtFluidInlet.Name = "txtFluidInlet"
        Me.txtFluidInlet.Size = New System.Drawing.Size(121, 21)
        Me.txtFluidInlet.TabIndex = 40
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(5, 98)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(110, 13)
        Me.Label25.TabIndex = 39
        Me.Label25.Text = "Inlet Fluid Temp. [°C]"
        '
        'cmbFluidType
        '
        Me.cmbFluidType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFluidType.FormattingEnabled = True
        Me.cmbFluidType.Location = New System.Drawing.Point(158, 13)
        Me.cmbFluidType.Name = "cmbFluidType"
        Me.cmbFluidType.Size = New System.Drawing.Size(121, 21)
        Me.cmbFluidType.TabIndex = 12
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(5, 16)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(56, 13)
        Me.Label22.TabIndex = 11
        Me.Label22.Text = "Fluid Type"
        '
        'tabDxCondPump
        '
        Me.tabDxCondPump.Controls.Add(Me.txtNrRecirculations)
        Me.tabDxCondPump.Controls.Add(Me.Label32)
        Me.tabDxCondPump.Controls.Add(Me.txtSubcooling)
        Me.tabDxCondPump.Controls.Add(Me.Label33)
        Me.tabDxCondPump.Controls.Add(Me.cmbRefrigerants)
        Me.tabDxCondPump.Controls.Add(Me.Label28)
        Me.tabDxCondPump.Controls.Add(Me.txtOverheating)
        Me.tabDxCondPump.Controls.Add(Me.Label29)
        Me.tabDxCondPump.Controls.Add(Me.txtCondTemp)
        Me.tabDxCondPump.Controls.Add(Me.Label30)
        Me.tabDxCondPump.Controls.Add(Me.txtEvapTemp)
        Me.tabDxCondPump.Controls.Add(Me.Label31)
        Me.tabDxCondPump.Location = New System.Drawing.Point(4, 22)
        Me.tabDxCondPump.Name = "tabDxCondPump"
        Me.tabDxCondPump.Padding = New System.Windows.Forms.Padding(3)
        Me.tabDxCondPump.Size = New System.Drawing.Size(286, 215)
        Me.tabDxCondPump.TabIndex = 1
        Me.tabDxCondPump.Text = "Refrigerants"
        Me.tabDxCondPump.UseVisualStyleBackColor = True
        '
        'txtNrRecirculations
        '
        Me.txtNrRecirculations.Location = New System.Drawing.Point(158, 173)
        Me.txtNrRecirculations.Name = "txtNrRecirculations"
        Me.txtNrRecirculations.Size = New System.Drawing.Size(121, 21)
        Me.txtNrRecirculations.TabIndex = 60
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(5, 176)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(82, 13)
        Me.Label32.TabIndex = 59
        Me.Label32.Text = "Recirculation Nr"
        '
        'txtSubcooling
        '
        Me.txtSubcooling.Location = New System.Drawing.Point(158, 147)
        Me.txtSubcooling.Name = "txtSubcooling"
        Me.txtSubcooling.Size = New System.Drawing.Size(121, 21)
        Me.txtSubcooling.TabIndex = 58
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(5, 150)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(81, 13)
        Me.Label33.TabIndex = 57
        Me.Label33.Text = "Subcooling [°C]"
        '
        'cmbRefrigerants
        '
        Me.cmbRefrigerants.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRefrigerants.FormattingEnabled = True
        Me.cmbRefrigerants.Location = New System.Drawing.Point(158, 13)
        Me.cmbRefrigerants.Name = "cmbRefrigerants"
        Me.cmbRefrigerants.Size = New System.Drawing.Size(121, 21)
        Me.cmbRefrigerants.TabIndex = 56
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(5, 16)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(29, 13)
        Me.Label28.TabIndex = 55
        Me.Label28.Text = "Fluid"
        '
        'txtOverheating
        '
        Me.txtOverheating.Location = New System.Drawing.Point(158, 121)
        Me.txtOverheating.Name = "txtOverheating"
        Me.txtOverheating.Size = New System.Drawing.Size(121, 21)
        Me.txtOverheating.TabIndex = 54
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(5, 124)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(90, 13)
        Me.Label29.TabIndex = 53
        Me.Label29.Text = "Overheating [°C]"
        '
        'txtCondTemp
        '
        Me.txtCondTemp.Location = New System.Drawing.Point(158, 95)
        Me.txtCondTemp.Name = "txtCondTemp"
        Me.txtCondTemp.Size = New System.Drawing.Size(121, 21)
        Me.txtCondTemp.TabIndex = 52
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(5, 98)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(119, 13)
        Me.Label30.TabIndex = 51
        Me.Label30.Text = "Condensing Temp. [°C]"
        '
        'txtEvapTemp
        '
        Me.txtEvapTemp.Location = New System.Drawing.Point(158, 69)
        Me.txtEvapTemp.Name = "txtEvapTemp"
        Me.txtEvapTemp.Size = New System.Drawing.Size(121, 21)
        Me.txtEvapTemp.TabIndex = 50
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(5, 72)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(121, 13)
        Me.Label31.TabIndex = 49
        Me.Label31.Text = "Evaporating Temp. [°C]"
        '
        'tabSteam
        '
        Me.tabSteam.Controls.Add(Me.txtSteamSubcooling)
        Me.tabSteam.Controls.Add(Me.Label34)
        Me.tabSteam.Controls.Add(Me.txtSteamOverheating)
        Me.tabSteam.Controls.Add(Me.Label35)
        Me.tabSteam.Controls.Add(Me.txtSaturationTemp)
        Me.tabSteam.Controls.Add(Me.Label36)
        Me.tabSteam.Controls.Add(Me.txtSaturationPress)
        Me.tabSteam.Controls.Add(Me.Label37)
        Me.tabSteam.Location = New System.Drawing.Point(4, 22)
        Me.tabSteam.Name = "tabSteam"
        Me.tabSteam.Size = New System.Drawing.Size(286, 215)
        Me.tabSteam.TabIndex = 2
        Me.tabSteam.Text = "Steam"
        Me.tabSteam.UseVisualStyleBackColor = True
        '
        'txtSteamSubcooling
        '
        Me.txtSteamSubcooling.Location = New System.Drawing.Point(158, 91)
        Me.txtSteamSubcooling.Name = "txtSteamSubcooling"
        Me.txtSteamSubcooling.Size = New System.Drawing.Size(121, 21)
        Me.txtSteamSubcooling.TabIndex = 66
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(5, 94)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(81, 13)
        Me.Label34.TabIndex = 65
        Me.Label34.Text = "Subcooling [°C]"
        '
        'txtSteamOverheating
        '
        Me.txtSteamOverheating.Location = New System.Drawing.Point(158, 65)
        Me.txtSteamOverheating.Name = "txtSteamOverheating"
        Me.txtSteamOverheating.Size = New System.Drawing.Size(121, 21)
        Me.txtSteamOverheating.TabIndex = 64
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(5, 68)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(90, 13)
        Me.Label35.TabIndex = 63
        Me.Label35.Text = "Overheating [°C]"
        '
        'txtSaturationTemp
        '
        Me.txtSaturationTemp.Location = New System.Drawing.Point(158, 39)
        Me.txtSaturationTemp.Name = "txtSaturationTemp"
        Me.txtSaturationTemp.Size = New System.Drawing.Size(121, 21)
        Me.txtSaturationTemp.TabIndex = 62
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(5, 42)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(113, 13)
        Me.Label36.TabIndex = 61
        Me.Label36.Text = "Saturation Temp. [°C]"
        '
        'txtSaturationPress
        '
        Me.txtSaturationPress.Location = New System.Drawing.Point(158, 13)
        Me.txtSaturationPress.Name = "txtSaturationPress"
        Me.txtSaturationPress.Size = New System.Drawing.Size(121, 21)
        Me.txtSaturationPress.TabIndex = 60
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(5, 16)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(139, 13)
        Me.Label37.TabIndex = 59
        Me.Label37.Text = "Saturation Pressure [bar A]"
        '
        'cmbOutletManifold
        '
        Me.cmbOutletManifold.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOutletManifold.FormattingEnabled = True
        Me.cmbOutletManifold.Location = New System.Drawing.Point(463, 283)
        Me.cmbOutletManifold.Name = "cmbOutletManifold"
        Me.cmbOutletManifold.Size = New System.Drawing.Size(121, 21)
        Me.cmbOutletManifold.TabIndex = 47
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(310, 286)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(80, 13)
        Me.Label13.TabIndex = 46
        Me.Label13.Text = "Outlet Manifold"
        '
        'cmbInletManifold
        '
        Me.cmbInletManifold.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbInletManifold.FormattingEnabled = True
        Me.cmbInletManifold.Location = New System.Drawing.Point(463, 256)
        Me.cmbInletManifold.Name = "cmbInletManifold"
        Me.cmbInletManifold.Size = New System.Drawing.Size(121, 21)
        Me.cmbInletManifold.TabIndex = 45
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(310, 259)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(72, 13)
        Me.Label21.TabIndex = 44
        Me.Label21.Text = "Inlet Manifold"
        '
        'grdResults
        '
        Me.grdResults.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdResults.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colID, Me.colValue, Me.colUnits, Me.colMeaning})
        Me.grdResults.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdResults.Location = New System.Drawing.Point(3, 3)
        Me.grdResults.Name = "grdResults"
        Me.grdResults.RowHeadersVisible = False
        Me.grdResults.Size = New System.Drawing.Size(624, 613)
        Me.grdResults.TabIndex = 48
        '
        'colID
        '
        Me.colID.HeaderText = "ID"
        Me.colID.Name = "colID"
        Me.colID.ReadOnly = True
        Me.colID.Width = 30
        '
        'colValue
        '
        Me.colValue.HeaderText = "Value"
        Me.colValue.Name = "colValue"
        Me.colValue.ReadOnly = True
        Me.colValue.Width = 120
        '
        'colUnits
        '
        Me.colUnits.HeaderText = "Units"
        Me.colUnits.Name = "colUnits"
        Me.colUnits.ReadOnly = True
        Me.colUnits.Width = 80
        '
        'colMeaning
        '
        Me.colMeaning.HeaderText = "Meaning"
        Me.colMeaning.Name = "colMeaning"
        Me.colMeaning.ReadOnly = True
        Me.colMeaning.Width = 360
        '
        'grdWarnings
        '
        Me.grdWarnings.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdWarnings.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colWarning, Me.colMessage})
        Me.grdWarnings.Location = New System.Drawing.Point(301, 329)
        Me.grdWarnings.Name = "grdWarnings"
        Me.grdWarnings.RowHeadersVisible = False
        Me.grdWarnings.Size = New System.Drawing.Size(294, 155)
        Me.grdWarnings.TabIndex = 49
        '
        'colWarning
        '
        Me.colWarning.HeaderText = "Warning"
        Me.colWarning.MinimumWidth = 100
        Me.colWarning.Name = "colWarning"
        '
        'colMessage
        '
        Me.colMessage.HeaderText = "Message"
        Me.colMessage.MinimumWidth = 160
        Me.colMessage.Name = "colMessage"
        Me.colMessage.Width = 160
        '
        'tabVerifyDesign
        '
        Me.tabVerifyDesign.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabVerifyDesign.Controls.Add(Me.tabVerify)
        Me.tabVerifyDesign.Controls.Add(Me.tabDesign)
        Me.tabVerifyDesign.Location = New System.Drawing.Point(624, 77)
        Me.tabVerifyDesign.Name = "tabVerifyDesign"
        Me.tabVerifyDesign.SelectedIndex = 0
        Me.tabVerifyDesign.Size = New System.Drawing.Size(638, 645)
        Me.tabVerifyDesign.TabIndex = 50
        '
        'tabVerify
        '
        Me.tabVerify.Controls.Add(Me.grdResults)
        Me.tabVerify.Location = New System.Drawing.Point(4, 22)
        Me.tabVerify.Name = "tabVerify"
        Me.tabVerify.Padding = New System.Windows.Forms.Padding(3)
        Me.tabVerify.Size = New System.Drawing.Size(630, 619)
        Me.tabVerify.TabIndex = 0
        Me.tabVerify.Text = "Verify"
        Me.tabVerify.UseVisualStyleBackColor = True
        '
        'tabDesign
        '
        Me.tabDesign.Controls.Add(Me.grdDesignOutput)
        Me.tabDesign.Location = New System.Drawing.Point(4, 22)
        Me.tabDesign.Name = "tabDesign"
        Me.tabDesign.Padding = New System.Windows.Forms.Padding(3)
        Me.tabDesign.Size = New System.Drawing.Size(630, 619)
        Me.tabDesign.TabIndex = 1
        Me.tabDesign.Text = "Design"
        Me.tabDesign.UseVisualStyleBackColor = True
        '
        'grdDesignOutput
        '
        Me.grdDesignOutput.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdDesignOutput.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colRows, Me.colFinPitch, Me.colCircuits, Me.colPower, Me.colDiff, Me.colOutAirTemp, Me.colAirPrDp, Me.colFluidPrDp, Me.colSkpTub, Me.colPrDpDeg, Me.colFluidVel})
        Me.grdDesignOutput.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdDesignOutput.Location = New System.Drawing.Point(3, 3)
        Me.grdDesignOutput.Name = "grdDesignOutput"
        Me.grdDesignOutput.RowHeadersVisible = False
        Me.grdDesignOutput.Size = New System.Drawing.Size(624, 613)
        Me.grdDesignOutput.TabIndex = 49
        '
        'colRows
        '
        Me.colRows.HeaderText = "Rows [nr]"
        Me.colRows.Name = "colRows"
        Me.colRows.Width = 40
        '
        'colFinPitch
        '
        Me.colFinPitch.HeaderText = "Fin Pitch [mm]"
        Me.colFinPitch.Name = "colFinPitch"
        Me.colFinPitch.Width = 70
        '
        'colCircuits
        '
        Me.colCircuits.HeaderText = "Circuits [nr]"
        Me.colCircuits.Name = "colCircuits"
        Me.colCircuits.Width = 60
        '
        'colPower
        '
        Me.colPower.HeaderText = "Capacity [kW]"
        Me.colPower.Name = "colPower"
        Me.colPower.Width = 60
        '
        'colDiff
        '
        Me.colDiff.HeaderText = "Diff [%]"
        Me.colDiff.Name = "colDiff"
        Me.colDiff.Width = 50
        '
        'colOutAirTemp
        '
        Me.colOutAirTemp.HeaderText = "Out Air Temp [°C]"
        Me.colOutAirTemp.Name = "colOutAirTemp"
        Me.colOutAirTemp.Width = 80
        '
        'colAirPrDp
        '
        Me.colAirPrDp.HeaderText = "Air Pr Dp [Pa]"
        Me.colAirPrDp.Name = "colAirPrDp"
        Me.colAirPrDp.Width = 70
        '
        'colFluidPrDp
        '
        Me.colFluidPrDp.HeaderText = "Fld Pr Dp [kPa]"
        Me.colFluidPrDp.Name = "colFluidPrDp"
        Me.colFluidPrDp.Width = 75
        '
        'colSkpTub
        '
        Me.colSkpTub.HeaderText = "Skpd Tbs [nr]"
        Me.colSkpTub.Name = "colSkpTub"
        Me.colSkpTub.Width = 50
        '
        'colPrDpDeg
        '
        Me.colPrDpDeg.HeaderText = "PrDp Deg [K]"
        Me.colPrDpDeg.Name = "colPrDpDeg"
        Me.colPrDpDeg.Width = 75
        '
        'colFluidVel
        '
        Me.colFluidVel.HeaderText = "Fluid Vel [m/s]"
        Me.colFluidVel.Name = "colFluidVel"
        Me.colFluidVel.Width = 75
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.grdWarnings)
        Me.Panel1.Controls.Add(Me.cmbGeometry)
        Me.Panel1.Controls.Add(Me.cmbOutletManifold)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.cmbTubeMaterial)
        Me.Panel1.Controls.Add(Me.cmbInletManifold)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label21)
        Me.Panel1.Controls.Add(Me.cmbFinMaterial)
        Me.Panel1.Controls.Add(Me.tabModality)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.txtAltitude)
        Me.Panel1.Controls.Add(Me.txtTubeThickness)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.txtAirFlow)
        Me.Panel1.Controls.Add(Me.txtFinThickness)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.txtOutletAirDB)
        Me.Panel1.Controls.Add(Me.txtCoilLength)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.txtInletAirRH)
        Me.Panel1.Controls.Add(Me.txtCoilHeight)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.txtInletAirWB)
        Me.Panel1.Controls.Add(Me.txtFinPitch)
        Me.Panel1.Controls.Add(Me.Label18)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.txtInletAirDB)
        Me.Panel1.Controls.Add(Me.txtNrOfRows)
        Me.Panel1.Controls.Add(Me.Label19)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.txtTotalCapacity)
        Me.Panel1.Controls.Add(Me.txtNrOfCircuits)
        Me.Panel1.Controls.Add(Me.Label20)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.txtNrOfSkippedTubes)
        Me.Panel1.Location = New System.Drawing.Point(6, 38)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(603, 492)
        Me.Panel1.TabIndex = 0
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(6, 13)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(81, 14)
        Me.Label38.TabIndex = 49
        Me.Label38.Text = "INPUT DATA"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Panel2.Controls.Add(Me.Label45)
        Me.Panel2.Controls.Add(Me.cmbManifoldPos)
        Me.Panel2.Controls.Add(Me.sldMaxPrDpFldPosTol)
        Me.Panel2.Controls.Add(Me.sldMaxPrDpAirPosTol)
        Me.Panel2.Controls.Add(Me.sldPowerReqNegTol)
        Me.Panel2.Controls.Add(Me.sldPowerReqPosTol)
        Me.Panel2.Controls.Add(Me.Label42)
        Me.Panel2.Controls.Add(Me.txtMinRows)
        Me.Panel2.Controls.Add(Me.Label43)
        Me.Panel2.Controls.Add(Me.txtMaxRows)
        Me.Panel2.Controls.Add(Me.Label39)
        Me.Panel2.Controls.Add(Me.txtPowerReq)
        Me.Panel2.Controls.Add(Me.Label40)
        Me.Panel2.Controls.Add(Me.txtMaxPrDpAir)
        Me.Panel2.Controls.Add(Me.Label41)
        Me.Panel2.Controls.Add(Me.txtMaxPrDpFluid)
        Me.Panel2.Location = New System.Drawing.Point(6, 568)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(603, 154)
        Me.Panel2.TabIndex = 51
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(302, 101)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(87, 13)
        Me.Label45.TabIndex = 34
        Me.Label45.Text = "Manifold position"
        '
        'cmbManifoldPos
        '
        Me.cmbManifoldPos.FormattingEnabled = True
        Me.cmbManifoldPos.Location = New System.Drawing.Point(305, 117)
        Me.cmbManifoldPos.Name = "cmbManifoldPos"
        Me.cmbManifoldPos.Size = New System.Drawing.Size(198, 21)
        Me.cmbManifoldPos.TabIndex = 33
        '
        'sldMaxPrDpFldPosTol
        '
        Me.sldMaxPrDpFldPosTol.AutoSize = False
        Me.sldMaxPrDpFldPosTol.LargeChange = 20
        Me.sldMaxPrDpFldPosTol.Location = New System.Drawing.Point(305, 64)
        Me.sldMaxPrDpFldPosTol.Maximum = 100
        Me.sldMaxPrDpFldPosTol.Name = "sldMaxPrDpFldPosTol"
        Me.sldMaxPrDpFldPosTol.Size = New System.Drawing.Size(130, 21)
        Me.sldMaxPrDpFldPosTol.SmallChange = 5
        Me.sldMaxPrDpFldPosTol.TabIndex = 31
        Me.sldMaxPrDpFldPosTol.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'sldMaxPrDpAirPosTol
        '
        Me.sldMaxPrDpAirPosTol.AutoSize = False
        Me.sldMaxPrDpAirPosTol.LargeChange = 20
        Me.sldMaxPrDpAirPosTol.Location = New System.Drawing.Point(305, 38)
        Me.sldMaxPrDpAirPosTol.Maximum = 100
        Me.sldMaxPrDpAirPosTol.Name = "sldMaxPrDpAirPosTol"
        Me.sldMaxPrDpAirPosTol.Size = New System.Drawing.Size(130, 21)
        Me.sldMaxPrDpAirPosTol.SmallChange = 5
        Me.sldMaxPrDpAirPosTol.TabIndex = 29
        Me.sldMaxPrDpAirPosTol.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'sldPowerReqNegTol
        '
        Me.sldPowerReqNegTol.AutoSize = False
        Me.sldPowerReqNegTol.LargeChange = 20
        Me.sldPowerReqNegTol.Location = New System.Drawing.Point(441, 12)
        Me.sldPowerReqNegTol.Maximum = 100
        Me.sldPowerReqNegTol.Name = "sldPowerReqNegTol"
        Me.sldPowerReqNegTol.Size = New System.Drawing.Size(130, 21)
        Me.sldPowerReqNegTol.SmallChange = 5
        Me.sldPowerReqNegTol.TabIndex = 28
        Me.sldPowerReqNegTol.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'sldPowerReqPosTol
        '
        Me.sldPowerReqPosTol.AutoSize = False
        Me.sldPowerReqPosTol.LargeChange = 20
        Me.sldPowerReqPosTol.Location = New System.Drawing.Point(305, 12)
        Me.sldPowerReqPosTol.Maximum = 100
        Me.sldPowerReqPosTol.Name = "sldPowerReqPosTol"
        Me.sldPowerReqPosTol.Size = New System.Drawing.Size(130, 21)
        Me.sldPowerReqPosTol.SmallChange = 5
        Me.sldPowerReqPosTol.TabIndex = 27
        Me.sldPowerReqPosTol.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(7, 94)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(66, 13)
        Me.Label42.TabIndex = 23
        Me.Label42.Text = "Min Rows Nr"
        '
        'txtMinRows
        '
        Me.txtMinRows.Location = New System.Drawing.Point(160, 91)
        Me.txtMinRows.Name = "txtMinRows"
        Me.txtMinRows.Size = New System.Drawing.Size(121, 21)
        Me.txtMinRows.TabIndex = 24
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(7, 120)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(70, 13)
        Me.Label43.TabIndex = 25
        Me.Label43.Text = "Max Rows Nr"
        '
        'txtMaxRows
        '
        Me.txtMaxRows.Location = New System.Drawing.Point(160, 117)
        Me.txtMaxRows.Name = "txtMaxRows"
        Me.txtMaxRows.Size = New System.Drawing.Size(121, 21)
        Me.txtMaxRows.TabIndex = 26
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(7, 15)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(118, 13)
        Me.Label39.TabIndex = 17
        Me.Label39.Text = "Requested Power [kW]"
        '
        'txtPowerReq
        '
        Me.txtPowerReq.Location = New System.Drawing.Point(160, 12)
        Me.txtPowerReq.Name = "txtPowerReq"
        Me.txtPowerReq.Size = New System.Drawing.Size(121, 21)
        Me.txtPowerReq.TabIndex = 18
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(7, 41)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(126, 13)
        Me.Label40.TabIndex = 19
        Me.Label40.Text = "Max Pr. Dp. Air Side [Pa]"
        '
        'txtMaxPrDpAir
        '
        Me.txtMaxPrDpAir.Location = New System.Drawing.Point(160, 38)
        Me.txtMaxPrDpAir.Name = "txtMaxPrDpAir"
        Me.txtMaxPrDpAir.Size = New System.Drawing.Size(121, 21)
        Me.txtMaxPrDpAir.TabIndex = 20
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(7, 67)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(140, 13)
        Me.Label41.TabIndex = 21
        Me.Label41.Text = "Max Pr. Dp. Fluid Side [kPa]"
        '
        'txtMaxPrDpFluid
        '
        Me.txtMaxPrDpFluid.Location = New System.Drawing.Point(160, 64)
        Me.txtMaxPrDpFluid.Name = "txtMaxPrDpFluid"
        Me.txtMaxPrDpFluid.Size = New System.Drawing.Size(121, 21)
        Me.txtMaxPrDpFluid.TabIndex = 22
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(740, 11)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(110, 31)
        Me.Button4.TabIndex = 52
        Me.Button4.Text = "Design"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(3, 551)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(568, 14)
        Me.Label44.TabIndex = 53
        Me.Label44.Text = "DESIGN PARAMS                                              Tolerance:          + pos                          - neg"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1280, 754)
        Me.TabControl1.TabIndex = 54
        '
        'TabPage1
        '
        Me.TabPage1.AutoScroll = True
        Me.TabPage1.Controls.Add(Me.Button10)
        Me.TabPage1.Controls.Add(Me.Label38)
        Me.TabPage1.Controls.Add(Me.Label44)
        Me.TabPage1.Controls.Add(Me.Panel1)
        Me.TabPage1.Controls.Add(Me.Button4)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.Panel2)
        Me.TabPage1.Controls.Add(Me.cmbModality)
        Me.TabPage1.Controls.Add(Me.Button1)
        Me.TabPage1.Controls.Add(Me.tabVerifyDesign)
        Me.TabPage1.Controls.Add(Me.Button2)
        Me.TabPage1.Controls.Add(Me.Button3)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1272, 728)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Calculation"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(938, 8)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(82, 63)
        Me.Button10.TabIndex = 56
        Me.Button10.Text = "Set Culture ""en-US"""
        Me.Button10.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1272, 728)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "AutoTest"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel3, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.prgCalculation, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TabControl2, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1266, 722)
        Me.TableLayoutPanel1.TabIndex = 5
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Button9)
        Me.Panel3.Controls.Add(Me.Fullname_C8DLL_AutoTest)
        Me.Panel3.Controls.Add(Me.Button5)
        Me.Panel3.Controls.Add(Me.Label46)
        Me.Panel3.Controls.Add(Me.Button7)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(3, 3)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1260, 144)
        Me.Panel3.TabIndex = 0
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(173, 78)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(153, 50)
        Me.Button9.TabIndex = 4
        Me.Button9.Text = "Run AutoTest"
        Me.Button9.UseVisualStyleBackColor = True
        Me.Button9.Visible = False
        '
        'Fullname_C8DLL_AutoTest
        '
        Me.Fullname_C8DLL_AutoTest.Location = New System.Drawing.Point(173, 35)
        Me.Fullname_C8DLL_AutoTest.Name = "Fullname_C8DLL_AutoTest"
        Me.Fullname_C8DLL_AutoTest.Size = New System.Drawing.Size(446, 21)
        Me.Fullname_C8DLL_AutoTest.TabIndex = 1
        Me.Fullname_C8DLL_AutoTest.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(14, 18)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(153, 54)
        Me.Button5.TabIndex = 0
        Me.Button5.Text = "Load an Excel Autotest"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(170, 18)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(133, 13)
        Me.Label46.TabIndex = 2
        Me.Label46.Text = "Full name of the Excel file:"
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(14, 78)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(153, 50)
        Me.Button7.TabIndex = 3
        Me.Button7.Text = "Run AutoTest"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'prgCalculation
        '
        Me.prgCalculation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.prgCalculation.Location = New System.Drawing.Point(3, 675)
        Me.prgCalculation.Name = "prgCalculation"
        Me.prgCalculation.Size = New System.Drawing.Size(1260, 44)
        Me.prgCalculation.TabIndex = 1
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage3)
        Me.TabControl2.Controls.Add(Me.TabPage4)
        Me.TabControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl2.Location = New System.Drawing.Point(3, 153)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(1260, 516)
        Me.TabControl2.TabIndex = 4
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.ViewInput)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(1252, 490)
        Me.TabPage3.TabIndex = 0
        Me.TabPage3.Text = "Input"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'ViewInput
        '
        Me.ViewInput.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ViewInput.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ViewInput.Location = New System.Drawing.Point(3, 3)
        Me.ViewInput.Name = "ViewInput"
        Me.ViewInput.Size = New System.Drawing.Size(1246, 484)
        Me.ViewInput.TabIndex = 0
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.ViewOutput)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(1252, 490)
        Me.TabPage4.TabIndex = 1
        Me.TabPage4.Text = "Output"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'ViewOutput
        '
        Me.ViewOutput.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ViewOutput.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ViewOutput.Location = New System.Drawing.Point(3, 3)
        Me.ViewOutput.Name = "ViewOutput"
        Me.ViewOutput.Size = New System.Drawing.Size(1246, 484)
        Me.ViewOutput.TabIndex = 0
        '
        'OpenFileDialog
        '
        Me.OpenFileDialog.FileName = "C8DLL_AutoTest"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1280, 754)
        Me.Controls.Add(Me.TabControl1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form1"
        Me.tabModality.ResumeLayout(False)
        Me.tabHeatingCooling.ResumeLayout(False)
        Me.tabHeatingCooling.PerformLayout()
        Me.tabDxCondPump.ResumeLayout(False)
        Me.tabDxCondPump.PerformLayout()
        Me.tabSteam.ResumeLayout(False)
        Me.tabSteam.PerformLayout()
        CType(Me.grdResults, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdWarnings, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabVerifyDesign.ResumeLayout(False)
        Me.tabVerify.ResumeLayout(False)
        Me.tabDesign.ResumeLayout(False)
        CType(Me.grdDesignOutput, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.sldMaxPrDpFldPosTol, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sldMaxPrDpAirPosTol, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sldPowerReqNegTol, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sldPowerReqPosTol, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        CType(Me.ViewInput, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        CType(Me.ViewOutput, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
