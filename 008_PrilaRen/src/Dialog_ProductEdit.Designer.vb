Partial Class Dialog_ProductEdit
    Inherits System.Windows.Forms.Form

    Friend WithEvents Button_Save As System.Windows.Forms.Button
    Friend WithEvents Button_Close As System.Windows.Forms.Button
    Friend WithEvents Label_AirFlow As System.Windows.Forms.Label
    Friend WithEvents Label_Current As System.Windows.Forms.Label
    Friend WithEvents Label_Power As System.Windows.Forms.Label
    Friend WithEvents Label_Pole As System.Windows.Forms.Label
    Friend WithEvents Label_Frequency As System.Windows.Forms.Label
    Friend WithEvents Label_Size As System.Windows.Forms.Label
    Friend WithEvents Label_Voltage As System.Windows.Forms.Label
    Friend WithEvents Label_ProductType As System.Windows.Forms.Label
    Friend WithEvents Label_Phase As System.Windows.Forms.Label
    Friend WithEvents Label_ProductName As System.Windows.Forms.Label
    Friend WithEvents PictureBox_Photo As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox_Drawing As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox_WiringCH As System.Windows.Forms.PictureBox
    Friend WithEvents Label_Speed As System.Windows.Forms.Label
    Friend WithEvents Label_Noise As System.Windows.Forms.Label
    Friend WithEvents Label_Weight As System.Windows.Forms.Label
    Friend WithEvents Label_Capacitor As System.Windows.Forms.Label
    Friend WithEvents Label_OperationMode As System.Windows.Forms.Label
    Friend WithEvents Label_ProtectionLevel As System.Windows.Forms.Label
    Friend WithEvents Label_Insulation As System.Windows.Forms.Label
    Friend WithEvents Label_AmbTemp As System.Windows.Forms.Label
    Friend WithEvents TabControl_Product As System.Windows.Forms.TabControl
    Friend WithEvents TabPage_Base As System.Windows.Forms.TabPage
    Friend WithEvents TabPage_Motor As System.Windows.Forms.TabPage
    Friend WithEvents TabPage_AirFlow As System.Windows.Forms.TabPage
    Friend WithEvents TabPage_Structure As System.Windows.Forms.TabPage
    Friend WithEvents Label_Chassis As System.Windows.Forms.Label
    Friend WithEvents Label_BladeType As System.Windows.Forms.Label
    Friend WithEvents Label_Collector As System.Windows.Forms.Label
    Friend WithEvents Label_BladesCount As System.Windows.Forms.Label
    Friend WithEvents Label_Volute As System.Windows.Forms.Label
    Friend WithEvents Label_Mask As System.Windows.Forms.Label
    Friend WithEvents Label_Rotation As System.Windows.Forms.Label
    Friend WithEvents Label_Square As System.Windows.Forms.Label
    Friend WithEvents Label_Round As System.Windows.Forms.Label
    Friend WithEvents TabPage_Photo As System.Windows.Forms.TabPage
    Friend WithEvents TabPage_Drawing As System.Windows.Forms.TabPage
    Friend WithEvents TabPage_Wiring As System.Windows.Forms.TabPage
    Friend WithEvents ComboBox_ProductType As System.Windows.Forms.ComboBox
    Friend WithEvents Label_Memo As System.Windows.Forms.Label
    Friend WithEvents Label_Price As System.Windows.Forms.Label
    Friend WithEvents Label_Control As System.Windows.Forms.Label
    Friend WithEvents Label_Panel As System.Windows.Forms.Label
    Friend WithEvents Label_Bracket As System.Windows.Forms.Label
    Friend WithEvents Label_WheelMaterial As System.Windows.Forms.Label
    Friend WithEvents TextBox_ProductName As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox_MotorType As System.Windows.Forms.ComboBox
    Friend WithEvents Label_MotorType As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Frequency As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Control As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_ProtectionLevel As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_OperationMode As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Insulation As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Phase As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox_Power As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Speed As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Current As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Voltage As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Capacitor As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Pole As System.Windows.Forms.TextBox
    Friend WithEvents Label_PowerUnit As System.Windows.Forms.Label
    Friend WithEvents Label_VoltageUnit As System.Windows.Forms.Label
    Friend WithEvents Label_CurrentUnit As System.Windows.Forms.Label
    Friend WithEvents Label_FrequencyUnit As System.Windows.Forms.Label
    Friend WithEvents Label_SpeedUnit As System.Windows.Forms.Label
    Friend WithEvents Label_CapacitorUnit As System.Windows.Forms.Label
    Friend WithEvents TextBox_AmbTempMax As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_AmbTempMin As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Noise As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_AirFlow As System.Windows.Forms.TextBox
    Friend WithEvents Label_AmbTempMaxUnit As System.Windows.Forms.Label
    Friend WithEvents Label_NoiseUnit As System.Windows.Forms.Label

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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label_AirFlowUnit = New System.Windows.Forms.Label()
        Me.TextBox_Price = New System.Windows.Forms.TextBox()
        Me.TextBox_Weight = New System.Windows.Forms.TextBox()
        Me.TextBox_Size = New System.Windows.Forms.TextBox()
        Me.Label_PriceUnit = New System.Windows.Forms.Label()
        Me.Label_WeightUnit = New System.Windows.Forms.Label()
        Me.Label_SizeUnit = New System.Windows.Forms.Label()
        Me.TestDataIDDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TestIDDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CurrentDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PowerDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SpeedDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AirFlowDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StaticPressureDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DynamicPressureDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalPressureDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PressureDifferenceDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NozzleSizeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ListView_TestData = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader()
        Me.Label_TestInfo = New System.Windows.Forms.Label()
        Me.ListView_TestInfo = New System.Windows.Forms.ListView()
        Me.ColumnHeader11 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader12 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader13 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader14 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader15 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader16 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader17 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader18 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader19 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader20 = New System.Windows.Forms.ColumnHeader()
        Me.Label_TestData = New System.Windows.Forms.Label()
        Me.ComboBox_Panel = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Chassis = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Volute = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Round = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Mask = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Bracket = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Collector = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Rotation = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Square = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Material = New System.Windows.Forms.ComboBox()
        Me.ComboBox_BladeType = New System.Windows.Forms.ComboBox()
        Me.Button_ImportPhoto = New System.Windows.Forms.Button()
        Me.Button_ImportDrawing = New System.Windows.Forms.Button()
        Me.Button_ImportWiring = New System.Windows.Forms.Button()
        Me.Label_hint_motor = New System.Windows.Forms.Label()
        Me.Button_Rename = New System.Windows.Forms.Button()
        Me.Button_DelInfo = New System.Windows.Forms.Button()
        Me.ComboBox_InletType = New System.Windows.Forms.ComboBox()
        Me.ComboBox_WheelType = New System.Windows.Forms.ComboBox()
        Me.Label_WheelType = New System.Windows.Forms.Label()
        Me.Label_InletType = New System.Windows.Forms.Label()
        Me.TextBox_PhotoName = New System.Windows.Forms.TextBox()
        Me.TextBox_DrawingName = New System.Windows.Forms.TextBox()
        Me.TextBox_WiringName = New System.Windows.Forms.TextBox()
        Me.TextBox_BladesCount = New System.Windows.Forms.TextBox()
        Me.Label_Hint = New System.Windows.Forms.Label()
        Me.Button_ImportTestInfo = New System.Windows.Forms.Button()
        Me.Label_IsChecked = New System.Windows.Forms.Label()
        Me.Button_Checked = New System.Windows.Forms.Button()
        Me.TextBox_PhotoID = New System.Windows.Forms.TextBox()
        Me.Label_PhotoID = New System.Windows.Forms.Label()
        Me.Button_SelectPhoto = New System.Windows.Forms.Button()
        Me.TextBox_DrawingID = New System.Windows.Forms.TextBox()
        Me.Label_DrawingID = New System.Windows.Forms.Label()
        Me.Button_DrawingSelect = New System.Windows.Forms.Button()
        Me.TextBox_WiringIDCH = New System.Windows.Forms.TextBox()
        Me.Button_WiringSelect = New System.Windows.Forms.Button()
        Me.Label_AmbTempMinUnit = New System.Windows.Forms.Label()
        Me.Button_SaveAs = New System.Windows.Forms.Button()
        Me.Button_SetBase = New System.Windows.Forms.Button()
        Me.TextBox_BaseType = New System.Windows.Forms.TextBox()
        Me.Label_sharedata = New System.Windows.Forms.Label()
        Me.Button_UpdatePhoto = New System.Windows.Forms.Button()
        Me.Button_UpdateDrawing = New System.Windows.Forms.Button()
        Me.Button_ChangePhoto = New System.Windows.Forms.Button()
        Me.Button_ChangeDrawing = New System.Windows.Forms.Button()
        Me.ComboBox_Connection = New System.Windows.Forms.ComboBox()
        Me.ComboBox_CableExit = New System.Windows.Forms.ComboBox()
        Me.Label_CableExit = New System.Windows.Forms.Label()
        Me.Label_Connection = New System.Windows.Forms.Label()
        Me.Button_ChangeWiring = New System.Windows.Forms.Button()
        Me.Button_UpdateWiring = New System.Windows.Forms.Button()
        Me.RichTextBox_Memo = New System.Windows.Forms.RichTextBox()
        Me.TabPage_Schematic = New System.Windows.Forms.TabPage()
        Me.Button_ChangeSchematic = New System.Windows.Forms.Button()
        Me.Button_UpdateSchematic = New System.Windows.Forms.Button()
        Me.TextBox_SchematicID = New System.Windows.Forms.TextBox()
        Me.Label_ShematicID = New System.Windows.Forms.Label()
        Me.Button_SelectSchematic = New System.Windows.Forms.Button()
        Me.TextBox_SchematicPath = New System.Windows.Forms.TextBox()
        Me.Button_ImportSchematic = New System.Windows.Forms.Button()
        Me.PictureBox_Schematic = New System.Windows.Forms.PictureBox()
        Me.TabPage_NamePlate = New System.Windows.Forms.TabPage()
        Me.Button_ChangeNamePlate = New System.Windows.Forms.Button()
        Me.Button_UpdateNamePlate = New System.Windows.Forms.Button()
        Me.TextBox_NamePlateID = New System.Windows.Forms.TextBox()
        Me.Label_NamePlateID = New System.Windows.Forms.Label()
        Me.Button_SelectNamePlate = New System.Windows.Forms.Button()
        Me.TextBox_NamePlatePath = New System.Windows.Forms.TextBox()
        Me.Button_ImportNamePlate = New System.Windows.Forms.Button()
        Me.PictureBox_NamePlate = New System.Windows.Forms.PictureBox()
        Me.PictureBox_Dimensions = New System.Windows.Forms.PictureBox()
        Me.GroupBox_Dimensions = New System.Windows.Forms.GroupBox()
        Me.TextBox_Deepth = New System.Windows.Forms.TextBox()
        Me.TextBox_Width = New System.Windows.Forms.TextBox()
        Me.Label_Deepth = New System.Windows.Forms.Label()
        Me.Label_Width = New System.Windows.Forms.Label()
        Me.TextBox_Height = New System.Windows.Forms.TextBox()
        Me.Label_Height = New System.Windows.Forms.Label()
        Me.ComboBox_MotorStruct = New System.Windows.Forms.ComboBox()
        Me.Label_RotorStruct = New System.Windows.Forms.Label()
        Me.TextBox_MotorName = New System.Windows.Forms.TextBox()
        Me.Label_MotorName = New System.Windows.Forms.Label()
        Me.RichTextBox_ChangeLog = New System.Windows.Forms.RichTextBox()
        Me.Label_ChangeLog = New System.Windows.Forms.Label()
        Me.GroupBox_ErP = New System.Windows.Forms.GroupBox()
        Me.RadioButton_ErP_2020 = New System.Windows.Forms.RadioButton()
        Me.RadioButton_ErP_2015 = New System.Windows.Forms.RadioButton()
        Me.RadioButton_ErP_N = New System.Windows.Forms.RadioButton()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Button_Save = New System.Windows.Forms.Button()
        Me.Button_Close = New System.Windows.Forms.Button()
        Me.Label_AirFlow = New System.Windows.Forms.Label()
        Me.Label_Current = New System.Windows.Forms.Label()
        Me.Label_Power = New System.Windows.Forms.Label()
        Me.Label_Pole = New System.Windows.Forms.Label()
        Me.Label_Frequency = New System.Windows.Forms.Label()
        Me.Label_Size = New System.Windows.Forms.Label()
        Me.Label_Voltage = New System.Windows.Forms.Label()
        Me.Label_ProductType = New System.Windows.Forms.Label()
        Me.Label_Phase = New System.Windows.Forms.Label()
        Me.Label_ProductName = New System.Windows.Forms.Label()
        Me.PictureBox_Photo = New System.Windows.Forms.PictureBox()
        Me.PictureBox_Drawing = New System.Windows.Forms.PictureBox()
        Me.PictureBox_WiringCH = New System.Windows.Forms.PictureBox()
        Me.Label_Speed = New System.Windows.Forms.Label()
        Me.Label_Noise = New System.Windows.Forms.Label()
        Me.Label_Weight = New System.Windows.Forms.Label()
        Me.Label_Capacitor = New System.Windows.Forms.Label()
        Me.Label_OperationMode = New System.Windows.Forms.Label()
        Me.Label_ProtectionLevel = New System.Windows.Forms.Label()
        Me.Label_Insulation = New System.Windows.Forms.Label()
        Me.Label_AmbTemp = New System.Windows.Forms.Label()
        Me.TabControl_Product = New System.Windows.Forms.TabControl()
        Me.TabPage_Base = New System.Windows.Forms.TabPage()
        Me.TabPage_Motor = New System.Windows.Forms.TabPage()
        Me.TabPage_AirFlow = New System.Windows.Forms.TabPage()
        Me.TabPage_Structure = New System.Windows.Forms.TabPage()
        Me.Label_Chassis = New System.Windows.Forms.Label()
        Me.Label_BladeType = New System.Windows.Forms.Label()
        Me.Label_Collector = New System.Windows.Forms.Label()
        Me.Label_BladesCount = New System.Windows.Forms.Label()
        Me.Label_Volute = New System.Windows.Forms.Label()
        Me.Label_Mask = New System.Windows.Forms.Label()
        Me.Label_Rotation = New System.Windows.Forms.Label()
        Me.Label_Square = New System.Windows.Forms.Label()
        Me.Label_Round = New System.Windows.Forms.Label()
        Me.TabPage_Photo = New System.Windows.Forms.TabPage()
        Me.TabPage_Drawing = New System.Windows.Forms.TabPage()
        Me.TabPage_Wiring = New System.Windows.Forms.TabPage()
        Me.ComboBox_ProductType = New System.Windows.Forms.ComboBox()
        Me.Label_Memo = New System.Windows.Forms.Label()
        Me.Label_Price = New System.Windows.Forms.Label()
        Me.Label_Control = New System.Windows.Forms.Label()
        Me.Label_Panel = New System.Windows.Forms.Label()
        Me.Label_Bracket = New System.Windows.Forms.Label()
        Me.Label_WheelMaterial = New System.Windows.Forms.Label()
        Me.TextBox_ProductName = New System.Windows.Forms.TextBox()
        Me.ComboBox_MotorType = New System.Windows.Forms.ComboBox()
        Me.Label_MotorType = New System.Windows.Forms.Label()
        Me.ComboBox_Frequency = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Control = New System.Windows.Forms.ComboBox()
        Me.ComboBox_ProtectionLevel = New System.Windows.Forms.ComboBox()
        Me.ComboBox_OperationMode = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Insulation = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Phase = New System.Windows.Forms.ComboBox()
        Me.TextBox_Power = New System.Windows.Forms.TextBox()
        Me.TextBox_Speed = New System.Windows.Forms.TextBox()
        Me.TextBox_Current = New System.Windows.Forms.TextBox()
        Me.TextBox_Voltage = New System.Windows.Forms.TextBox()
        Me.TextBox_Capacitor = New System.Windows.Forms.TextBox()
        Me.TextBox_Pole = New System.Windows.Forms.TextBox()
        Me.Label_PowerUnit = New System.Windows.Forms.Label()
        Me.Label_VoltageUnit = New System.Windows.Forms.Label()
        Me.Label_CurrentUnit = New System.Windows.Forms.Label()
        Me.Label_FrequencyUnit = New System.Windows.Forms.Label()
        Me.Label_SpeedUnit = New System.Windows.Forms.Label()
        Me.Label_CapacitorUnit = New System.Windows.Forms.Label()
        Me.TextBox_AmbTempMax = New System.Windows.Forms.TextBox()
        Me.TextBox_AmbTempMin = New System.Windows.Forms.TextBox()
        Me.TextBox_Noise = New System.Windows.Forms.TextBox()
        Me.TextBox_AirFlow = New System.Windows.Forms.TextBox()
        Me.Label_AmbTempMaxUnit = New System.Windows.Forms.Label()
        Me.Label_NoiseUnit = New System.Windows.Forms.Label()
        Me.CheckBox_WiringCH = New System.Windows.Forms.CheckBox()
        Me.CheckBox_WiringEN = New System.Windows.Forms.CheckBox()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.PictureBox_WiringEN = New System.Windows.Forms.PictureBox()
        Me.TextBox_WiringIDEN = New System.Windows.Forms.TextBox()
        Me.TextBox_ImpellerDiameter = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label_ImpellerDiameter = New System.Windows.Forms.Label()
        Me.Label_ProductID = New System.Windows.Forms.Label()
        Me.Label_ProductIDNo = New System.Windows.Forms.Label()
        Me.ComboBox_AppType = New System.Windows.Forms.ComboBox()
        Me.Label_AppType = New System.Windows.Forms.Label()
        Me.TextBox_KFactor = New System.Windows.Forms.TextBox()
        Me.Label_KFactor = New System.Windows.Forms.Label()
        CType(Me.PictureBox_Schematic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_NamePlate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Dimensions, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Photo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Drawing, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_WiringCH, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_WiringEN, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl_Product.SuspendLayout()
        Me.TabPage_Base.SuspendLayout()
        Me.TabPage_Motor.SuspendLayout()
        Me.TabPage_AirFlow.SuspendLayout()
        Me.TabPage_Structure.SuspendLayout()
        Me.TabPage_Photo.SuspendLayout()
        Me.TabPage_Drawing.SuspendLayout()
        Me.TabPage_Wiring.SuspendLayout()
        Me.TabPage_Schematic.SuspendLayout()
        Me.TabPage_NamePlate.SuspendLayout()
        Me.GroupBox_ErP.SuspendLayout()
        Me.GroupBox_Dimensions.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label_ProductName
        '
        Me.Label_ProductName.Name = "Label_ProductName"
        Me.Label_ProductName.Location = New System.Drawing.Point(12, 12)
        Me.Label_ProductName.Size = New System.Drawing.Size(60, 21)
        Me.Label_ProductName.Text = "Model:"
        Me.Label_ProductName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_ProductName.TabIndex = 0
        '
        'TextBox_ProductName
        '
        Me.TextBox_ProductName.Name = "TextBox_ProductName"
        Me.TextBox_ProductName.Location = New System.Drawing.Point(78, 12)
        Me.TextBox_ProductName.Size = New System.Drawing.Size(220, 21)
        Me.TextBox_ProductName.TabIndex = 1
        '
        'Button_Rename
        '
        Me.Button_Rename.Name = "Button_Rename"
        Me.Button_Rename.Location = New System.Drawing.Point(304, 12)
        Me.Button_Rename.Size = New System.Drawing.Size(90, 23)
        Me.Button_Rename.Text = "Rename"
        Me.Button_Rename.TabIndex = 2
        '
        'Label_ProductID
        '
        Me.Label_ProductID.Name = "Label_ProductID"
        Me.Label_ProductID.Location = New System.Drawing.Point(400, 12)
        Me.Label_ProductID.Size = New System.Drawing.Size(30, 21)
        Me.Label_ProductID.Text = "ID:"
        Me.Label_ProductID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_ProductID.TabIndex = 3
        '
        'Label_ProductIDNo
        '
        Me.Label_ProductIDNo.Name = "Label_ProductIDNo"
        Me.Label_ProductIDNo.Location = New System.Drawing.Point(436, 12)
        Me.Label_ProductIDNo.Size = New System.Drawing.Size(60, 21)
        Me.Label_ProductIDNo.Text = "0"
        Me.Label_ProductIDNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_ProductIDNo.TabIndex = 4
        '
        'Label_IsChecked
        '
        Me.Label_IsChecked.Name = "Label_IsChecked"
        Me.Label_IsChecked.Location = New System.Drawing.Point(502, 12)
        Me.Label_IsChecked.Size = New System.Drawing.Size(230, 21)
        Me.Label_IsChecked.Text = ""
        Me.Label_IsChecked.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_IsChecked.TabIndex = 5
        '
        'Button_Checked
        '
        Me.Button_Checked.Name = "Button_Checked"
        Me.Button_Checked.Location = New System.Drawing.Point(738, 12)
        Me.Button_Checked.Size = New System.Drawing.Size(90, 23)
        Me.Button_Checked.Text = "Confirm"
        Me.Button_Checked.TabIndex = 6
        '
        'TabControl_Product
        '
        Me.TabControl_Product.Controls.Add(Me.TabPage_Base)
        Me.TabControl_Product.Controls.Add(Me.TabPage_Motor)
        Me.TabControl_Product.Controls.Add(Me.TabPage_AirFlow)
        Me.TabControl_Product.Controls.Add(Me.TabPage_Structure)
        Me.TabControl_Product.Controls.Add(Me.TabPage_Photo)
        Me.TabControl_Product.Controls.Add(Me.TabPage_Drawing)
        Me.TabControl_Product.Controls.Add(Me.TabPage_Wiring)
        Me.TabControl_Product.Controls.Add(Me.TabPage_Schematic)
        Me.TabControl_Product.Controls.Add(Me.TabPage_NamePlate)
        Me.TabControl_Product.Name = "TabControl_Product"
        Me.TabControl_Product.Location = New System.Drawing.Point(12, 44)
        Me.TabControl_Product.Size = New System.Drawing.Size(876, 520)
        Me.TabControl_Product.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TabControl_Product.TabIndex = 7
        '
        'Label_Hint
        '
        Me.Label_Hint.Name = "Label_Hint"
        Me.Label_Hint.Location = New System.Drawing.Point(12, 574)
        Me.Label_Hint.Size = New System.Drawing.Size(520, 23)
        Me.Label_Hint.Text = ""
        Me.Label_Hint.ForeColor = System.Drawing.Color.Red
        Me.Label_Hint.Visible = False
        Me.Label_Hint.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        Me.Label_Hint.TabIndex = 8
        '
        'Button_SaveAs
        '
        Me.Button_SaveAs.Name = "Button_SaveAs"
        Me.Button_SaveAs.Location = New System.Drawing.Point(540, 572)
        Me.Button_SaveAs.Size = New System.Drawing.Size(110, 27)
        Me.Button_SaveAs.Text = "Save as model"
        Me.Button_SaveAs.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Button_SaveAs.TabIndex = 9
        '
        'Button_Save
        '
        Me.Button_Save.Name = "Button_Save"
        Me.Button_Save.Location = New System.Drawing.Point(660, 572)
        Me.Button_Save.Size = New System.Drawing.Size(110, 27)
        Me.Button_Save.Text = "Save"
        Me.Button_Save.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Button_Save.TabIndex = 10
        '
        'Button_Close
        '
        Me.Button_Close.Name = "Button_Close"
        Me.Button_Close.Location = New System.Drawing.Point(780, 572)
        Me.Button_Close.Size = New System.Drawing.Size(108, 27)
        Me.Button_Close.Text = "Close"
        Me.Button_Close.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Button_Close.TabIndex = 11
        '
        'TabPage_Base
        '
        Me.TabPage_Base.Controls.Add(Me.Label_ProductType)
        Me.TabPage_Base.Controls.Add(Me.ComboBox_ProductType)
        Me.TabPage_Base.Controls.Add(Me.Label_AppType)
        Me.TabPage_Base.Controls.Add(Me.ComboBox_AppType)
        Me.TabPage_Base.Controls.Add(Me.Label_Size)
        Me.TabPage_Base.Controls.Add(Me.TextBox_Size)
        Me.TabPage_Base.Controls.Add(Me.Label_SizeUnit)
        Me.TabPage_Base.Controls.Add(Me.Label_ImpellerDiameter)
        Me.TabPage_Base.Controls.Add(Me.TextBox_ImpellerDiameter)
        Me.TabPage_Base.Controls.Add(Me.Label5)
        Me.TabPage_Base.Controls.Add(Me.Label_Weight)
        Me.TabPage_Base.Controls.Add(Me.TextBox_Weight)
        Me.TabPage_Base.Controls.Add(Me.Label_WeightUnit)
        Me.TabPage_Base.Controls.Add(Me.Label_Price)
        Me.TabPage_Base.Controls.Add(Me.TextBox_Price)
        Me.TabPage_Base.Controls.Add(Me.Label_PriceUnit)
        Me.TabPage_Base.Controls.Add(Me.Label_KFactor)
        Me.TabPage_Base.Controls.Add(Me.TextBox_KFactor)
        Me.TabPage_Base.Controls.Add(Me.GroupBox_ErP)
        Me.TabPage_Base.Controls.Add(Me.GroupBox_Dimensions)
        Me.TabPage_Base.Controls.Add(Me.Label_Memo)
        Me.TabPage_Base.Controls.Add(Me.RichTextBox_Memo)
        Me.TabPage_Base.Controls.Add(Me.Label_ChangeLog)
        Me.TabPage_Base.Controls.Add(Me.RichTextBox_ChangeLog)
        Me.TabPage_Base.Name = "TabPage_Base"
        Me.TabPage_Base.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Base.Size = New System.Drawing.Size(868, 494)
        Me.TabPage_Base.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Base.Text = "Base features set"
        Me.TabPage_Base.UseVisualStyleBackColor = True
        Me.TabPage_Base.TabIndex = 12
        '
        'TabPage_Motor
        '
        Me.TabPage_Motor.Controls.Add(Me.Label_MotorType)
        Me.TabPage_Motor.Controls.Add(Me.ComboBox_MotorType)
        Me.TabPage_Motor.Controls.Add(Me.Label_MotorName)
        Me.TabPage_Motor.Controls.Add(Me.TextBox_MotorName)
        Me.TabPage_Motor.Controls.Add(Me.Label_RotorStruct)
        Me.TabPage_Motor.Controls.Add(Me.ComboBox_MotorStruct)
        Me.TabPage_Motor.Controls.Add(Me.Label_Pole)
        Me.TabPage_Motor.Controls.Add(Me.TextBox_Pole)
        Me.TabPage_Motor.Controls.Add(Me.Label_Phase)
        Me.TabPage_Motor.Controls.Add(Me.ComboBox_Phase)
        Me.TabPage_Motor.Controls.Add(Me.Label_Capacitor)
        Me.TabPage_Motor.Controls.Add(Me.TextBox_Capacitor)
        Me.TabPage_Motor.Controls.Add(Me.Label_CapacitorUnit)
        Me.TabPage_Motor.Controls.Add(Me.Label_Frequency)
        Me.TabPage_Motor.Controls.Add(Me.ComboBox_Frequency)
        Me.TabPage_Motor.Controls.Add(Me.Label_FrequencyUnit)
        Me.TabPage_Motor.Controls.Add(Me.Label_Connection)
        Me.TabPage_Motor.Controls.Add(Me.ComboBox_Connection)
        Me.TabPage_Motor.Controls.Add(Me.Label_Voltage)
        Me.TabPage_Motor.Controls.Add(Me.TextBox_Voltage)
        Me.TabPage_Motor.Controls.Add(Me.Label_VoltageUnit)
        Me.TabPage_Motor.Controls.Add(Me.Label_Power)
        Me.TabPage_Motor.Controls.Add(Me.TextBox_Power)
        Me.TabPage_Motor.Controls.Add(Me.Label_PowerUnit)
        Me.TabPage_Motor.Controls.Add(Me.Label_Current)
        Me.TabPage_Motor.Controls.Add(Me.TextBox_Current)
        Me.TabPage_Motor.Controls.Add(Me.Label_CurrentUnit)
        Me.TabPage_Motor.Controls.Add(Me.Label_Speed)
        Me.TabPage_Motor.Controls.Add(Me.TextBox_Speed)
        Me.TabPage_Motor.Controls.Add(Me.Label_SpeedUnit)
        Me.TabPage_Motor.Controls.Add(Me.Label_Insulation)
        Me.TabPage_Motor.Controls.Add(Me.ComboBox_Insulation)
        Me.TabPage_Motor.Controls.Add(Me.Label_ProtectionLevel)
        Me.TabPage_Motor.Controls.Add(Me.ComboBox_ProtectionLevel)
        Me.TabPage_Motor.Controls.Add(Me.Label_OperationMode)
        Me.TabPage_Motor.Controls.Add(Me.ComboBox_OperationMode)
        Me.TabPage_Motor.Controls.Add(Me.Label_Control)
        Me.TabPage_Motor.Controls.Add(Me.ComboBox_Control)
        Me.TabPage_Motor.Controls.Add(Me.Label_CableExit)
        Me.TabPage_Motor.Controls.Add(Me.ComboBox_CableExit)
        Me.TabPage_Motor.Controls.Add(Me.Label_hint_motor)
        Me.TabPage_Motor.Name = "TabPage_Motor"
        Me.TabPage_Motor.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Motor.Size = New System.Drawing.Size(868, 494)
        Me.TabPage_Motor.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Motor.Text = "Motor features set"
        Me.TabPage_Motor.UseVisualStyleBackColor = True
        Me.TabPage_Motor.TabIndex = 13
        '
        'TabPage_AirFlow
        '
        Me.TabPage_AirFlow.Controls.Add(Me.Label_AirFlow)
        Me.TabPage_AirFlow.Controls.Add(Me.TextBox_AirFlow)
        Me.TabPage_AirFlow.Controls.Add(Me.Label_AirFlowUnit)
        Me.TabPage_AirFlow.Controls.Add(Me.Label_Noise)
        Me.TabPage_AirFlow.Controls.Add(Me.TextBox_Noise)
        Me.TabPage_AirFlow.Controls.Add(Me.Label_NoiseUnit)
        Me.TabPage_AirFlow.Controls.Add(Me.Label_AmbTemp)
        Me.TabPage_AirFlow.Controls.Add(Me.TextBox_AmbTempMin)
        Me.TabPage_AirFlow.Controls.Add(Me.Label_AmbTempMinUnit)
        Me.TabPage_AirFlow.Controls.Add(Me.TextBox_AmbTempMax)
        Me.TabPage_AirFlow.Controls.Add(Me.Label_AmbTempMaxUnit)
        Me.TabPage_AirFlow.Controls.Add(Me.Label_sharedata)
        Me.TabPage_AirFlow.Controls.Add(Me.TextBox_BaseType)
        Me.TabPage_AirFlow.Controls.Add(Me.Button_SetBase)
        Me.TabPage_AirFlow.Controls.Add(Me.SplitContainer1)
        Me.TabPage_AirFlow.Name = "TabPage_AirFlow"
        Me.TabPage_AirFlow.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_AirFlow.Size = New System.Drawing.Size(868, 494)
        Me.TabPage_AirFlow.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_AirFlow.Text = "Performance features set"
        Me.TabPage_AirFlow.UseVisualStyleBackColor = True
        Me.TabPage_AirFlow.TabIndex = 14
        '
        'TabPage_Structure
        '
        Me.TabPage_Structure.Controls.Add(Me.Label_BladeType)
        Me.TabPage_Structure.Controls.Add(Me.ComboBox_BladeType)
        Me.TabPage_Structure.Controls.Add(Me.Label_BladesCount)
        Me.TabPage_Structure.Controls.Add(Me.TextBox_BladesCount)
        Me.TabPage_Structure.Controls.Add(Me.Label_WheelType)
        Me.TabPage_Structure.Controls.Add(Me.ComboBox_WheelType)
        Me.TabPage_Structure.Controls.Add(Me.Label_InletType)
        Me.TabPage_Structure.Controls.Add(Me.ComboBox_InletType)
        Me.TabPage_Structure.Controls.Add(Me.Label_WheelMaterial)
        Me.TabPage_Structure.Controls.Add(Me.ComboBox_Material)
        Me.TabPage_Structure.Controls.Add(Me.Label_Mask)
        Me.TabPage_Structure.Controls.Add(Me.ComboBox_Mask)
        Me.TabPage_Structure.Controls.Add(Me.Label_Square)
        Me.TabPage_Structure.Controls.Add(Me.ComboBox_Square)
        Me.TabPage_Structure.Controls.Add(Me.Label_Round)
        Me.TabPage_Structure.Controls.Add(Me.ComboBox_Round)
        Me.TabPage_Structure.Controls.Add(Me.Label_Rotation)
        Me.TabPage_Structure.Controls.Add(Me.ComboBox_Rotation)
        Me.TabPage_Structure.Controls.Add(Me.Label_Volute)
        Me.TabPage_Structure.Controls.Add(Me.ComboBox_Volute)
        Me.TabPage_Structure.Controls.Add(Me.Label_Collector)
        Me.TabPage_Structure.Controls.Add(Me.ComboBox_Collector)
        Me.TabPage_Structure.Controls.Add(Me.Label_Chassis)
        Me.TabPage_Structure.Controls.Add(Me.ComboBox_Chassis)
        Me.TabPage_Structure.Controls.Add(Me.Label_Bracket)
        Me.TabPage_Structure.Controls.Add(Me.ComboBox_Bracket)
        Me.TabPage_Structure.Controls.Add(Me.Label_Panel)
        Me.TabPage_Structure.Controls.Add(Me.ComboBox_Panel)
        Me.TabPage_Structure.Name = "TabPage_Structure"
        Me.TabPage_Structure.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Structure.Size = New System.Drawing.Size(868, 494)
        Me.TabPage_Structure.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Structure.Text = "Structure features set"
        Me.TabPage_Structure.UseVisualStyleBackColor = True
        Me.TabPage_Structure.TabIndex = 15
        '
        'TabPage_Photo
        '
        Me.TabPage_Photo.Controls.Add(Me.Label_PhotoID)
        Me.TabPage_Photo.Controls.Add(Me.TextBox_PhotoID)
        Me.TabPage_Photo.Controls.Add(Me.Button_SelectPhoto)
        Me.TabPage_Photo.Controls.Add(Me.Button_ChangePhoto)
        Me.TabPage_Photo.Controls.Add(Me.Button_UpdatePhoto)
        Me.TabPage_Photo.Controls.Add(Me.TextBox_PhotoName)
        Me.TabPage_Photo.Controls.Add(Me.Button_ImportPhoto)
        Me.TabPage_Photo.Controls.Add(Me.PictureBox_Photo)
        Me.TabPage_Photo.Name = "TabPage_Photo"
        Me.TabPage_Photo.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Photo.Size = New System.Drawing.Size(868, 494)
        Me.TabPage_Photo.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Photo.Text = "Photo"
        Me.TabPage_Photo.UseVisualStyleBackColor = True
        Me.TabPage_Photo.TabIndex = 16
        '
        'TabPage_Drawing
        '
        Me.TabPage_Drawing.Controls.Add(Me.Label_DrawingID)
        Me.TabPage_Drawing.Controls.Add(Me.TextBox_DrawingID)
        Me.TabPage_Drawing.Controls.Add(Me.Button_DrawingSelect)
        Me.TabPage_Drawing.Controls.Add(Me.Button_ChangeDrawing)
        Me.TabPage_Drawing.Controls.Add(Me.Button_UpdateDrawing)
        Me.TabPage_Drawing.Controls.Add(Me.TextBox_DrawingName)
        Me.TabPage_Drawing.Controls.Add(Me.Button_ImportDrawing)
        Me.TabPage_Drawing.Controls.Add(Me.PictureBox_Drawing)
        Me.TabPage_Drawing.Name = "TabPage_Drawing"
        Me.TabPage_Drawing.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Drawing.Size = New System.Drawing.Size(868, 494)
        Me.TabPage_Drawing.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Drawing.Text = "Drawing"
        Me.TabPage_Drawing.UseVisualStyleBackColor = True
        Me.TabPage_Drawing.TabIndex = 17
        '
        'TabPage_Wiring
        '
        Me.TabPage_Wiring.Controls.Add(Me.CheckBox_WiringCH)
        Me.TabPage_Wiring.Controls.Add(Me.TextBox_WiringIDCH)
        Me.TabPage_Wiring.Controls.Add(Me.CheckBox_WiringEN)
        Me.TabPage_Wiring.Controls.Add(Me.TextBox_WiringIDEN)
        Me.TabPage_Wiring.Controls.Add(Me.Button_WiringSelect)
        Me.TabPage_Wiring.Controls.Add(Me.Button_ChangeWiring)
        Me.TabPage_Wiring.Controls.Add(Me.Button_UpdateWiring)
        Me.TabPage_Wiring.Controls.Add(Me.TextBox_WiringName)
        Me.TabPage_Wiring.Controls.Add(Me.Button_ImportWiring)
        Me.TabPage_Wiring.Controls.Add(Me.SplitContainer2)
        Me.TabPage_Wiring.Name = "TabPage_Wiring"
        Me.TabPage_Wiring.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Wiring.Size = New System.Drawing.Size(868, 494)
        Me.TabPage_Wiring.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Wiring.Text = "Wiring diagram"
        Me.TabPage_Wiring.UseVisualStyleBackColor = True
        Me.TabPage_Wiring.TabIndex = 18
        '
        'TabPage_Schematic
        '
        Me.TabPage_Schematic.Controls.Add(Me.Label_ShematicID)
        Me.TabPage_Schematic.Controls.Add(Me.TextBox_SchematicID)
        Me.TabPage_Schematic.Controls.Add(Me.Button_SelectSchematic)
        Me.TabPage_Schematic.Controls.Add(Me.Button_ChangeSchematic)
        Me.TabPage_Schematic.Controls.Add(Me.Button_UpdateSchematic)
        Me.TabPage_Schematic.Controls.Add(Me.TextBox_SchematicPath)
        Me.TabPage_Schematic.Controls.Add(Me.Button_ImportSchematic)
        Me.TabPage_Schematic.Controls.Add(Me.PictureBox_Schematic)
        Me.TabPage_Schematic.Name = "TabPage_Schematic"
        Me.TabPage_Schematic.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Schematic.Size = New System.Drawing.Size(868, 494)
        Me.TabPage_Schematic.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Schematic.Text = "Schematic"
        Me.TabPage_Schematic.UseVisualStyleBackColor = True
        Me.TabPage_Schematic.TabIndex = 19
        '
        'TabPage_NamePlate
        '
        Me.TabPage_NamePlate.Controls.Add(Me.Label_NamePlateID)
        Me.TabPage_NamePlate.Controls.Add(Me.TextBox_NamePlateID)
        Me.TabPage_NamePlate.Controls.Add(Me.Button_SelectNamePlate)
        Me.TabPage_NamePlate.Controls.Add(Me.Button_ChangeNamePlate)
        Me.TabPage_NamePlate.Controls.Add(Me.Button_UpdateNamePlate)
        Me.TabPage_NamePlate.Controls.Add(Me.TextBox_NamePlatePath)
        Me.TabPage_NamePlate.Controls.Add(Me.Button_ImportNamePlate)
        Me.TabPage_NamePlate.Controls.Add(Me.PictureBox_NamePlate)
        Me.TabPage_NamePlate.Name = "TabPage_NamePlate"
        Me.TabPage_NamePlate.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_NamePlate.Size = New System.Drawing.Size(868, 494)
        Me.TabPage_NamePlate.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_NamePlate.Text = "Name plate"
        Me.TabPage_NamePlate.UseVisualStyleBackColor = True
        Me.TabPage_NamePlate.TabIndex = 20
        '
        'Label_ProductType
        '
        Me.Label_ProductType.Name = "Label_ProductType"
        Me.Label_ProductType.Location = New System.Drawing.Point(12, 16)
        Me.Label_ProductType.Size = New System.Drawing.Size(120, 21)
        Me.Label_ProductType.Text = "Product type:"
        Me.Label_ProductType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_ProductType.TabIndex = 21
        '
        'ComboBox_ProductType
        '
        Me.ComboBox_ProductType.Name = "ComboBox_ProductType"
        Me.ComboBox_ProductType.Location = New System.Drawing.Point(138, 16)
        Me.ComboBox_ProductType.Size = New System.Drawing.Size(220, 21)
        Me.ComboBox_ProductType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_ProductType.TabIndex = 22
        '
        'Label_AppType
        '
        Me.Label_AppType.Name = "Label_AppType"
        Me.Label_AppType.Location = New System.Drawing.Point(12, 46)
        Me.Label_AppType.Size = New System.Drawing.Size(120, 21)
        Me.Label_AppType.Text = "Application:"
        Me.Label_AppType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_AppType.TabIndex = 23
        '
        'ComboBox_AppType
        '
        Me.ComboBox_AppType.Name = "ComboBox_AppType"
        Me.ComboBox_AppType.Location = New System.Drawing.Point(138, 46)
        Me.ComboBox_AppType.Size = New System.Drawing.Size(220, 21)
        Me.ComboBox_AppType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_AppType.TabIndex = 24
        '
        'Label_Size
        '
        Me.Label_Size.Name = "Label_Size"
        Me.Label_Size.Location = New System.Drawing.Point(12, 76)
        Me.Label_Size.Size = New System.Drawing.Size(120, 21)
        Me.Label_Size.Text = "Size:"
        Me.Label_Size.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_Size.TabIndex = 25
        '
        'TextBox_Size
        '
        Me.TextBox_Size.Name = "TextBox_Size"
        Me.TextBox_Size.Location = New System.Drawing.Point(138, 76)
        Me.TextBox_Size.Size = New System.Drawing.Size(100, 21)
        Me.TextBox_Size.TabIndex = 26
        '
        'Label_SizeUnit
        '
        Me.Label_SizeUnit.Name = "Label_SizeUnit"
        Me.Label_SizeUnit.Location = New System.Drawing.Point(244, 76)
        Me.Label_SizeUnit.Size = New System.Drawing.Size(40, 21)
        Me.Label_SizeUnit.Text = "mm"
        Me.Label_SizeUnit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_SizeUnit.TabIndex = 27
        '
        'Label_ImpellerDiameter
        '
        Me.Label_ImpellerDiameter.Name = "Label_ImpellerDiameter"
        Me.Label_ImpellerDiameter.Location = New System.Drawing.Point(12, 106)
        Me.Label_ImpellerDiameter.Size = New System.Drawing.Size(120, 21)
        Me.Label_ImpellerDiameter.Text = "Impeller diameter:"
        Me.Label_ImpellerDiameter.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_ImpellerDiameter.TabIndex = 28
        '
        'TextBox_ImpellerDiameter
        '
        Me.TextBox_ImpellerDiameter.Name = "TextBox_ImpellerDiameter"
        Me.TextBox_ImpellerDiameter.Location = New System.Drawing.Point(138, 106)
        Me.TextBox_ImpellerDiameter.Size = New System.Drawing.Size(100, 21)
        Me.TextBox_ImpellerDiameter.TabIndex = 29
        '
        'Label5
        '
        Me.Label5.Name = "Label5"
        Me.Label5.Location = New System.Drawing.Point(244, 106)
        Me.Label5.Size = New System.Drawing.Size(40, 21)
        Me.Label5.Text = "mm"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label5.TabIndex = 30
        '
        'Label_Weight
        '
        Me.Label_Weight.Name = "Label_Weight"
        Me.Label_Weight.Location = New System.Drawing.Point(12, 136)
        Me.Label_Weight.Size = New System.Drawing.Size(120, 21)
        Me.Label_Weight.Text = "Weight:"
        Me.Label_Weight.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_Weight.TabIndex = 31
        '
        'TextBox_Weight
        '
        Me.TextBox_Weight.Name = "TextBox_Weight"
        Me.TextBox_Weight.Location = New System.Drawing.Point(138, 136)
        Me.TextBox_Weight.Size = New System.Drawing.Size(100, 21)
        Me.TextBox_Weight.TabIndex = 32
        '
        'Label_WeightUnit
        '
        Me.Label_WeightUnit.Name = "Label_WeightUnit"
        Me.Label_WeightUnit.Location = New System.Drawing.Point(244, 136)
        Me.Label_WeightUnit.Size = New System.Drawing.Size(40, 21)
        Me.Label_WeightUnit.Text = "kg"
        Me.Label_WeightUnit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_WeightUnit.TabIndex = 33
        '
        'Label_Price
        '
        Me.Label_Price.Name = "Label_Price"
        Me.Label_Price.Location = New System.Drawing.Point(12, 166)
        Me.Label_Price.Size = New System.Drawing.Size(120, 21)
        Me.Label_Price.Text = "Price:"
        Me.Label_Price.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_Price.TabIndex = 34
        '
        'TextBox_Price
        '
        Me.TextBox_Price.Name = "TextBox_Price"
        Me.TextBox_Price.Location = New System.Drawing.Point(138, 166)
        Me.TextBox_Price.Size = New System.Drawing.Size(100, 21)
        Me.TextBox_Price.TabIndex = 35
        '
        'Label_PriceUnit
        '
        Me.Label_PriceUnit.Name = "Label_PriceUnit"
        Me.Label_PriceUnit.Location = New System.Drawing.Point(244, 166)
        Me.Label_PriceUnit.Size = New System.Drawing.Size(40, 21)
        Me.Label_PriceUnit.Text = "RMB"
        Me.Label_PriceUnit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_PriceUnit.TabIndex = 36
        '
        'Label_KFactor
        '
        Me.Label_KFactor.Name = "Label_KFactor"
        Me.Label_KFactor.Location = New System.Drawing.Point(12, 196)
        Me.Label_KFactor.Size = New System.Drawing.Size(120, 21)
        Me.Label_KFactor.Text = "K factor:"
        Me.Label_KFactor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_KFactor.TabIndex = 37
        '
        'TextBox_KFactor
        '
        Me.TextBox_KFactor.Name = "TextBox_KFactor"
        Me.TextBox_KFactor.Location = New System.Drawing.Point(138, 196)
        Me.TextBox_KFactor.Size = New System.Drawing.Size(100, 21)
        Me.TextBox_KFactor.TabIndex = 38
        '
        'GroupBox_ErP
        '
        Me.GroupBox_ErP.Controls.Add(Me.RadioButton_ErP_N)
        Me.GroupBox_ErP.Controls.Add(Me.RadioButton_ErP_2015)
        Me.GroupBox_ErP.Controls.Add(Me.RadioButton_ErP_2020)
        Me.GroupBox_ErP.Name = "GroupBox_ErP"
        Me.GroupBox_ErP.Location = New System.Drawing.Point(12, 228)
        Me.GroupBox_ErP.Size = New System.Drawing.Size(340, 50)
        Me.GroupBox_ErP.Text = "ErP"
        Me.GroupBox_ErP.TabIndex = 39
        '
        'RadioButton_ErP_N
        '
        Me.RadioButton_ErP_N.Name = "RadioButton_ErP_N"
        Me.RadioButton_ErP_N.Location = New System.Drawing.Point(10, 20)
        Me.RadioButton_ErP_N.Size = New System.Drawing.Size(100, 20)
        Me.RadioButton_ErP_N.Text = "N/A"
        Me.RadioButton_ErP_N.UseVisualStyleBackColor = True
        Me.RadioButton_ErP_N.TabIndex = 40
        '
        'RadioButton_ErP_2015
        '
        Me.RadioButton_ErP_2015.Name = "RadioButton_ErP_2015"
        Me.RadioButton_ErP_2015.Location = New System.Drawing.Point(120, 20)
        Me.RadioButton_ErP_2015.Size = New System.Drawing.Size(100, 20)
        Me.RadioButton_ErP_2015.Text = "ErP 2015"
        Me.RadioButton_ErP_2015.UseVisualStyleBackColor = True
        Me.RadioButton_ErP_2015.TabIndex = 41
        '
        'RadioButton_ErP_2020
        '
        Me.RadioButton_ErP_2020.Name = "RadioButton_ErP_2020"
        Me.RadioButton_ErP_2020.Location = New System.Drawing.Point(230, 20)
        Me.RadioButton_ErP_2020.Size = New System.Drawing.Size(100, 20)
        Me.RadioButton_ErP_2020.Text = "ErP 2020"
        Me.RadioButton_ErP_2020.UseVisualStyleBackColor = True
        Me.RadioButton_ErP_2020.TabIndex = 42
        '
        'GroupBox_Dimensions
        '
        Me.GroupBox_Dimensions.Controls.Add(Me.Label_Width)
        Me.GroupBox_Dimensions.Controls.Add(Me.TextBox_Width)
        Me.GroupBox_Dimensions.Controls.Add(Me.Label_Height)
        Me.GroupBox_Dimensions.Controls.Add(Me.TextBox_Height)
        Me.GroupBox_Dimensions.Controls.Add(Me.Label_Deepth)
        Me.GroupBox_Dimensions.Controls.Add(Me.TextBox_Deepth)
        Me.GroupBox_Dimensions.Controls.Add(Me.PictureBox_Dimensions)
        Me.GroupBox_Dimensions.Name = "GroupBox_Dimensions"
        Me.GroupBox_Dimensions.Location = New System.Drawing.Point(12, 288)
        Me.GroupBox_Dimensions.Size = New System.Drawing.Size(340, 190)
        Me.GroupBox_Dimensions.Text = "Dimensions"
        Me.GroupBox_Dimensions.TabIndex = 43
        '
        'Label_Width
        '
        Me.Label_Width.Name = "Label_Width"
        Me.Label_Width.Location = New System.Drawing.Point(10, 24)
        Me.Label_Width.Size = New System.Drawing.Size(60, 21)
        Me.Label_Width.Text = "Width:"
        Me.Label_Width.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_Width.TabIndex = 44
        '
        'TextBox_Width
        '
        Me.TextBox_Width.Name = "TextBox_Width"
        Me.TextBox_Width.Location = New System.Drawing.Point(76, 24)
        Me.TextBox_Width.Size = New System.Drawing.Size(70, 21)
        Me.TextBox_Width.TabIndex = 45
        '
        'Label_Height
        '
        Me.Label_Height.Name = "Label_Height"
        Me.Label_Height.Location = New System.Drawing.Point(10, 54)
        Me.Label_Height.Size = New System.Drawing.Size(60, 21)
        Me.Label_Height.Text = "Height:"
        Me.Label_Height.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_Height.TabIndex = 46
        '
        'TextBox_Height
        '
        Me.TextBox_Height.Name = "TextBox_Height"
        Me.TextBox_Height.Location = New System.Drawing.Point(76, 54)
        Me.TextBox_Height.Size = New System.Drawing.Size(70, 21)
        Me.TextBox_Height.TabIndex = 47
        '
        'Label_Deepth
        '
        Me.Label_Deepth.Name = "Label_Deepth"
        Me.Label_Deepth.Location = New System.Drawing.Point(10, 84)
        Me.Label_Deepth.Size = New System.Drawing.Size(60, 21)
        Me.Label_Deepth.Text = "Depth:"
        Me.Label_Deepth.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_Deepth.TabIndex = 48
        '
        'TextBox_Deepth
        '
        Me.TextBox_Deepth.Name = "TextBox_Deepth"
        Me.TextBox_Deepth.Location = New System.Drawing.Point(76, 84)
        Me.TextBox_Deepth.Size = New System.Drawing.Size(70, 21)
        Me.TextBox_Deepth.TabIndex = 49
        '
        'PictureBox_Dimensions
        '
        Me.PictureBox_Dimensions.Name = "PictureBox_Dimensions"
        Me.PictureBox_Dimensions.Location = New System.Drawing.Point(160, 18)
        Me.PictureBox_Dimensions.Size = New System.Drawing.Size(170, 160)
        Me.PictureBox_Dimensions.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox_Dimensions.TabIndex = 50
        '
        'Label_Memo
        '
        Me.Label_Memo.Name = "Label_Memo"
        Me.Label_Memo.Location = New System.Drawing.Point(370, 16)
        Me.Label_Memo.Size = New System.Drawing.Size(120, 21)
        Me.Label_Memo.Text = "Memo:"
        Me.Label_Memo.TabIndex = 51
        '
        'RichTextBox_Memo
        '
        Me.RichTextBox_Memo.Name = "RichTextBox_Memo"
        Me.RichTextBox_Memo.Location = New System.Drawing.Point(370, 40)
        Me.RichTextBox_Memo.Size = New System.Drawing.Size(486, 200)
        Me.RichTextBox_Memo.Text = ""
        Me.RichTextBox_Memo.TabIndex = 52
        '
        'Label_ChangeLog
        '
        Me.Label_ChangeLog.Name = "Label_ChangeLog"
        Me.Label_ChangeLog.Location = New System.Drawing.Point(370, 250)
        Me.Label_ChangeLog.Size = New System.Drawing.Size(120, 21)
        Me.Label_ChangeLog.Text = "Change log:"
        Me.Label_ChangeLog.TabIndex = 53
        '
        'RichTextBox_ChangeLog
        '
        Me.RichTextBox_ChangeLog.Name = "RichTextBox_ChangeLog"
        Me.RichTextBox_ChangeLog.Location = New System.Drawing.Point(370, 274)
        Me.RichTextBox_ChangeLog.Size = New System.Drawing.Size(486, 204)
        Me.RichTextBox_ChangeLog.Text = ""
        Me.RichTextBox_ChangeLog.TabIndex = 54
        '
        'Label_MotorType
        '
        Me.Label_MotorType.Name = "Label_MotorType"
        Me.Label_MotorType.Location = New System.Drawing.Point(12, 16)
        Me.Label_MotorType.Size = New System.Drawing.Size(120, 21)
        Me.Label_MotorType.Text = "Motor type:"
        Me.Label_MotorType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_MotorType.TabIndex = 55
        '
        'ComboBox_MotorType
        '
        Me.ComboBox_MotorType.Name = "ComboBox_MotorType"
        Me.ComboBox_MotorType.Location = New System.Drawing.Point(138, 16)
        Me.ComboBox_MotorType.Size = New System.Drawing.Size(120, 21)
        Me.ComboBox_MotorType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_MotorType.TabIndex = 56
        '
        'Label_MotorName
        '
        Me.Label_MotorName.Name = "Label_MotorName"
        Me.Label_MotorName.Location = New System.Drawing.Point(264, 16)
        Me.Label_MotorName.Size = New System.Drawing.Size(90, 21)
        Me.Label_MotorName.Text = "Motor name:"
        Me.Label_MotorName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_MotorName.TabIndex = 57
        '
        'TextBox_MotorName
        '
        Me.TextBox_MotorName.Name = "TextBox_MotorName"
        Me.TextBox_MotorName.Location = New System.Drawing.Point(360, 16)
        Me.TextBox_MotorName.Size = New System.Drawing.Size(200, 21)
        Me.TextBox_MotorName.TabIndex = 58
        '
        'Label_RotorStruct
        '
        Me.Label_RotorStruct.Name = "Label_RotorStruct"
        Me.Label_RotorStruct.Location = New System.Drawing.Point(12, 46)
        Me.Label_RotorStruct.Size = New System.Drawing.Size(120, 21)
        Me.Label_RotorStruct.Text = "Motor structure:"
        Me.Label_RotorStruct.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_RotorStruct.TabIndex = 59
        '
        'ComboBox_MotorStruct
        '
        Me.ComboBox_MotorStruct.Name = "ComboBox_MotorStruct"
        Me.ComboBox_MotorStruct.Location = New System.Drawing.Point(138, 46)
        Me.ComboBox_MotorStruct.Size = New System.Drawing.Size(200, 21)
        Me.ComboBox_MotorStruct.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_MotorStruct.TabIndex = 60
        '
        'Label_Pole
        '
        Me.Label_Pole.Name = "Label_Pole"
        Me.Label_Pole.Location = New System.Drawing.Point(12, 76)
        Me.Label_Pole.Size = New System.Drawing.Size(120, 21)
        Me.Label_Pole.Text = "Poles:"
        Me.Label_Pole.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_Pole.TabIndex = 61
        '
        'TextBox_Pole
        '
        Me.TextBox_Pole.Name = "TextBox_Pole"
        Me.TextBox_Pole.Location = New System.Drawing.Point(138, 76)
        Me.TextBox_Pole.Size = New System.Drawing.Size(120, 21)
        Me.TextBox_Pole.TabIndex = 62
        '
        'Label_Phase
        '
        Me.Label_Phase.Name = "Label_Phase"
        Me.Label_Phase.Location = New System.Drawing.Point(12, 106)
        Me.Label_Phase.Size = New System.Drawing.Size(120, 21)
        Me.Label_Phase.Text = "Supply type:"
        Me.Label_Phase.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_Phase.TabIndex = 63
        '
        'ComboBox_Phase
        '
        Me.ComboBox_Phase.Name = "ComboBox_Phase"
        Me.ComboBox_Phase.Location = New System.Drawing.Point(138, 106)
        Me.ComboBox_Phase.Size = New System.Drawing.Size(200, 21)
        Me.ComboBox_Phase.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Phase.TabIndex = 64
        '
        'Label_Capacitor
        '
        Me.Label_Capacitor.Name = "Label_Capacitor"
        Me.Label_Capacitor.Location = New System.Drawing.Point(12, 136)
        Me.Label_Capacitor.Size = New System.Drawing.Size(120, 21)
        Me.Label_Capacitor.Text = "Capacitor:"
        Me.Label_Capacitor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_Capacitor.TabIndex = 65
        '
        'TextBox_Capacitor
        '
        Me.TextBox_Capacitor.Name = "TextBox_Capacitor"
        Me.TextBox_Capacitor.Location = New System.Drawing.Point(138, 136)
        Me.TextBox_Capacitor.Size = New System.Drawing.Size(120, 21)
        Me.TextBox_Capacitor.TabIndex = 66
        '
        'Label_CapacitorUnit
        '
        Me.Label_CapacitorUnit.Name = "Label_CapacitorUnit"
        Me.Label_CapacitorUnit.Location = New System.Drawing.Point(264, 136)
        Me.Label_CapacitorUnit.Size = New System.Drawing.Size(40, 21)
        Me.Label_CapacitorUnit.Text = "uF"
        Me.Label_CapacitorUnit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_CapacitorUnit.TabIndex = 67
        '
        'Label_Frequency
        '
        Me.Label_Frequency.Name = "Label_Frequency"
        Me.Label_Frequency.Location = New System.Drawing.Point(12, 166)
        Me.Label_Frequency.Size = New System.Drawing.Size(120, 21)
        Me.Label_Frequency.Text = "Frequency:"
        Me.Label_Frequency.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_Frequency.TabIndex = 68
        '
        'ComboBox_Frequency
        '
        Me.ComboBox_Frequency.Name = "ComboBox_Frequency"
        Me.ComboBox_Frequency.Location = New System.Drawing.Point(138, 166)
        Me.ComboBox_Frequency.Size = New System.Drawing.Size(120, 21)
        Me.ComboBox_Frequency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Frequency.TabIndex = 69
        '
        'Label_FrequencyUnit
        '
        Me.Label_FrequencyUnit.Name = "Label_FrequencyUnit"
        Me.Label_FrequencyUnit.Location = New System.Drawing.Point(264, 166)
        Me.Label_FrequencyUnit.Size = New System.Drawing.Size(40, 21)
        Me.Label_FrequencyUnit.Text = "Hz"
        Me.Label_FrequencyUnit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_FrequencyUnit.TabIndex = 70
        '
        'Label_Connection
        '
        Me.Label_Connection.Name = "Label_Connection"
        Me.Label_Connection.Location = New System.Drawing.Point(12, 196)
        Me.Label_Connection.Size = New System.Drawing.Size(120, 21)
        Me.Label_Connection.Text = "Connection:"
        Me.Label_Connection.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_Connection.TabIndex = 71
        '
        'ComboBox_Connection
        '
        Me.ComboBox_Connection.Name = "ComboBox_Connection"
        Me.ComboBox_Connection.Location = New System.Drawing.Point(138, 196)
        Me.ComboBox_Connection.Size = New System.Drawing.Size(120, 21)
        Me.ComboBox_Connection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Connection.TabIndex = 72
        '
        'Label_Voltage
        '
        Me.Label_Voltage.Name = "Label_Voltage"
        Me.Label_Voltage.Location = New System.Drawing.Point(12, 226)
        Me.Label_Voltage.Size = New System.Drawing.Size(120, 21)
        Me.Label_Voltage.Text = "Rated voltage:"
        Me.Label_Voltage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_Voltage.TabIndex = 73
        '
        'TextBox_Voltage
        '
        Me.TextBox_Voltage.Name = "TextBox_Voltage"
        Me.TextBox_Voltage.Location = New System.Drawing.Point(138, 226)
        Me.TextBox_Voltage.Size = New System.Drawing.Size(120, 21)
        Me.TextBox_Voltage.TabIndex = 74
        '
        'Label_VoltageUnit
        '
        Me.Label_VoltageUnit.Name = "Label_VoltageUnit"
        Me.Label_VoltageUnit.Location = New System.Drawing.Point(264, 226)
        Me.Label_VoltageUnit.Size = New System.Drawing.Size(40, 21)
        Me.Label_VoltageUnit.Text = "V"
        Me.Label_VoltageUnit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_VoltageUnit.TabIndex = 75
        '
        'Label_Power
        '
        Me.Label_Power.Name = "Label_Power"
        Me.Label_Power.Location = New System.Drawing.Point(12, 256)
        Me.Label_Power.Size = New System.Drawing.Size(120, 21)
        Me.Label_Power.Text = "Power input:"
        Me.Label_Power.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_Power.TabIndex = 76
        '
        'TextBox_Power
        '
        Me.TextBox_Power.Name = "TextBox_Power"
        Me.TextBox_Power.Location = New System.Drawing.Point(138, 256)
        Me.TextBox_Power.Size = New System.Drawing.Size(120, 21)
        Me.TextBox_Power.TabIndex = 77
        '
        'Label_PowerUnit
        '
        Me.Label_PowerUnit.Name = "Label_PowerUnit"
        Me.Label_PowerUnit.Location = New System.Drawing.Point(264, 256)
        Me.Label_PowerUnit.Size = New System.Drawing.Size(40, 21)
        Me.Label_PowerUnit.Text = "W"
        Me.Label_PowerUnit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_PowerUnit.TabIndex = 78
        '
        'Label_Current
        '
        Me.Label_Current.Name = "Label_Current"
        Me.Label_Current.Location = New System.Drawing.Point(12, 286)
        Me.Label_Current.Size = New System.Drawing.Size(120, 21)
        Me.Label_Current.Text = "Current:"
        Me.Label_Current.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_Current.TabIndex = 79
        '
        'TextBox_Current
        '
        Me.TextBox_Current.Name = "TextBox_Current"
        Me.TextBox_Current.Location = New System.Drawing.Point(138, 286)
        Me.TextBox_Current.Size = New System.Drawing.Size(120, 21)
        Me.TextBox_Current.TabIndex = 80
        '
        'Label_CurrentUnit
        '
        Me.Label_CurrentUnit.Name = "Label_CurrentUnit"
        Me.Label_CurrentUnit.Location = New System.Drawing.Point(264, 286)
        Me.Label_CurrentUnit.Size = New System.Drawing.Size(40, 21)
        Me.Label_CurrentUnit.Text = "A"
        Me.Label_CurrentUnit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_CurrentUnit.TabIndex = 81
        '
        'Label_Speed
        '
        Me.Label_Speed.Name = "Label_Speed"
        Me.Label_Speed.Location = New System.Drawing.Point(12, 316)
        Me.Label_Speed.Size = New System.Drawing.Size(120, 21)
        Me.Label_Speed.Text = "Speed:"
        Me.Label_Speed.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_Speed.TabIndex = 82
        '
        'TextBox_Speed
        '
        Me.TextBox_Speed.Name = "TextBox_Speed"
        Me.TextBox_Speed.Location = New System.Drawing.Point(138, 316)
        Me.TextBox_Speed.Size = New System.Drawing.Size(120, 21)
        Me.TextBox_Speed.TabIndex = 83
        '
        'Label_SpeedUnit
        '
        Me.Label_SpeedUnit.Name = "Label_SpeedUnit"
        Me.Label_SpeedUnit.Location = New System.Drawing.Point(264, 316)
        Me.Label_SpeedUnit.Size = New System.Drawing.Size(40, 21)
        Me.Label_SpeedUnit.Text = "r/min"
        Me.Label_SpeedUnit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_SpeedUnit.TabIndex = 84
        '
        'Label_Insulation
        '
        Me.Label_Insulation.Name = "Label_Insulation"
        Me.Label_Insulation.Location = New System.Drawing.Point(440, 76)
        Me.Label_Insulation.Size = New System.Drawing.Size(120, 21)
        Me.Label_Insulation.Text = "Insulation class:"
        Me.Label_Insulation.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_Insulation.TabIndex = 85
        '
        'ComboBox_Insulation
        '
        Me.ComboBox_Insulation.Name = "ComboBox_Insulation"
        Me.ComboBox_Insulation.Location = New System.Drawing.Point(566, 76)
        Me.ComboBox_Insulation.Size = New System.Drawing.Size(120, 21)
        Me.ComboBox_Insulation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Insulation.TabIndex = 86
        '
        'Label_ProtectionLevel
        '
        Me.Label_ProtectionLevel.Name = "Label_ProtectionLevel"
        Me.Label_ProtectionLevel.Location = New System.Drawing.Point(440, 106)
        Me.Label_ProtectionLevel.Size = New System.Drawing.Size(120, 21)
        Me.Label_ProtectionLevel.Text = "Protection class:"
        Me.Label_ProtectionLevel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_ProtectionLevel.TabIndex = 87
        '
        'ComboBox_ProtectionLevel
        '
        Me.ComboBox_ProtectionLevel.Name = "ComboBox_ProtectionLevel"
        Me.ComboBox_ProtectionLevel.Location = New System.Drawing.Point(566, 106)
        Me.ComboBox_ProtectionLevel.Size = New System.Drawing.Size(120, 21)
        Me.ComboBox_ProtectionLevel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.ComboBox_ProtectionLevel.TabIndex = 88
        '
        'Label_OperationMode
        '
        Me.Label_OperationMode.Name = "Label_OperationMode"
        Me.Label_OperationMode.Location = New System.Drawing.Point(440, 136)
        Me.Label_OperationMode.Size = New System.Drawing.Size(120, 21)
        Me.Label_OperationMode.Text = "Mode of operation:"
        Me.Label_OperationMode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_OperationMode.TabIndex = 89
        '
        'ComboBox_OperationMode
        '
        Me.ComboBox_OperationMode.Name = "ComboBox_OperationMode"
        Me.ComboBox_OperationMode.Location = New System.Drawing.Point(566, 136)
        Me.ComboBox_OperationMode.Size = New System.Drawing.Size(200, 21)
        Me.ComboBox_OperationMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_OperationMode.TabIndex = 90
        '
        'Label_Control
        '
        Me.Label_Control.Name = "Label_Control"
        Me.Label_Control.Location = New System.Drawing.Point(440, 166)
        Me.Label_Control.Size = New System.Drawing.Size(120, 21)
        Me.Label_Control.Text = "Controller:"
        Me.Label_Control.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_Control.TabIndex = 91
        '
        'ComboBox_Control
        '
        Me.ComboBox_Control.Name = "ComboBox_Control"
        Me.ComboBox_Control.Location = New System.Drawing.Point(566, 166)
        Me.ComboBox_Control.Size = New System.Drawing.Size(200, 21)
        Me.ComboBox_Control.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Control.TabIndex = 92
        '
        'Label_CableExit
        '
        Me.Label_CableExit.Name = "Label_CableExit"
        Me.Label_CableExit.Location = New System.Drawing.Point(440, 196)
        Me.Label_CableExit.Size = New System.Drawing.Size(120, 21)
        Me.Label_CableExit.Text = "Cable exit:"
        Me.Label_CableExit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_CableExit.TabIndex = 93
        '
        'ComboBox_CableExit
        '
        Me.ComboBox_CableExit.Name = "ComboBox_CableExit"
        Me.ComboBox_CableExit.Location = New System.Drawing.Point(566, 196)
        Me.ComboBox_CableExit.Size = New System.Drawing.Size(200, 21)
        Me.ComboBox_CableExit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_CableExit.TabIndex = 94
        '
        'Label_hint_motor
        '
        Me.Label_hint_motor.Name = "Label_hint_motor"
        Me.Label_hint_motor.Location = New System.Drawing.Point(12, 356)
        Me.Label_hint_motor.Size = New System.Drawing.Size(840, 40)
        Me.Label_hint_motor.Text = "Note: AC fans support multi rated values, please seperate it with '/', For example:230/400"
        Me.Label_hint_motor.TabIndex = 95
        '
        'Label_AirFlow
        '
        Me.Label_AirFlow.Name = "Label_AirFlow"
        Me.Label_AirFlow.Location = New System.Drawing.Point(12, 12)
        Me.Label_AirFlow.Size = New System.Drawing.Size(330, 21)
        Me.Label_AirFlow.Text = "Max airflow(airflow@static pressure, 0 can be omitted)"
        Me.Label_AirFlow.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_AirFlow.TabIndex = 96
        '
        'TextBox_AirFlow
        '
        Me.TextBox_AirFlow.Name = "TextBox_AirFlow"
        Me.TextBox_AirFlow.Location = New System.Drawing.Point(348, 12)
        Me.TextBox_AirFlow.Size = New System.Drawing.Size(160, 21)
        Me.TextBox_AirFlow.TabIndex = 97
        '
        'Label_AirFlowUnit
        '
        Me.Label_AirFlowUnit.Name = "Label_AirFlowUnit"
        Me.Label_AirFlowUnit.Location = New System.Drawing.Point(514, 12)
        Me.Label_AirFlowUnit.Size = New System.Drawing.Size(50, 21)
        Me.Label_AirFlowUnit.Text = "m³/h"
        Me.Label_AirFlowUnit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_AirFlowUnit.TabIndex = 98
        '
        'Label_Noise
        '
        Me.Label_Noise.Name = "Label_Noise"
        Me.Label_Noise.Location = New System.Drawing.Point(12, 40)
        Me.Label_Noise.Size = New System.Drawing.Size(120, 21)
        Me.Label_Noise.Text = "Noise:"
        Me.Label_Noise.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_Noise.TabIndex = 99
        '
        'TextBox_Noise
        '
        Me.TextBox_Noise.Name = "TextBox_Noise"
        Me.TextBox_Noise.Location = New System.Drawing.Point(138, 40)
        Me.TextBox_Noise.Size = New System.Drawing.Size(80, 21)
        Me.TextBox_Noise.TabIndex = 100
        '
        'Label_NoiseUnit
        '
        Me.Label_NoiseUnit.Name = "Label_NoiseUnit"
        Me.Label_NoiseUnit.Location = New System.Drawing.Point(224, 40)
        Me.Label_NoiseUnit.Size = New System.Drawing.Size(50, 21)
        Me.Label_NoiseUnit.Text = "dB(A)"
        Me.Label_NoiseUnit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_NoiseUnit.TabIndex = 101
        '
        'Label_AmbTemp
        '
        Me.Label_AmbTemp.Name = "Label_AmbTemp"
        Me.Label_AmbTemp.Location = New System.Drawing.Point(280, 40)
        Me.Label_AmbTemp.Size = New System.Drawing.Size(120, 21)
        Me.Label_AmbTemp.Text = "Amb. temperature:"
        Me.Label_AmbTemp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_AmbTemp.TabIndex = 102
        '
        'TextBox_AmbTempMin
        '
        Me.TextBox_AmbTempMin.Name = "TextBox_AmbTempMin"
        Me.TextBox_AmbTempMin.Location = New System.Drawing.Point(406, 40)
        Me.TextBox_AmbTempMin.Size = New System.Drawing.Size(60, 21)
        Me.TextBox_AmbTempMin.TabIndex = 103
        '
        'Label_AmbTempMinUnit
        '
        Me.Label_AmbTempMinUnit.Name = "Label_AmbTempMinUnit"
        Me.Label_AmbTempMinUnit.Location = New System.Drawing.Point(472, 40)
        Me.Label_AmbTempMinUnit.Size = New System.Drawing.Size(30, 21)
        Me.Label_AmbTempMinUnit.Text = "℃ ~"
        Me.Label_AmbTempMinUnit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_AmbTempMinUnit.TabIndex = 104
        '
        'TextBox_AmbTempMax
        '
        Me.TextBox_AmbTempMax.Name = "TextBox_AmbTempMax"
        Me.TextBox_AmbTempMax.Location = New System.Drawing.Point(508, 40)
        Me.TextBox_AmbTempMax.Size = New System.Drawing.Size(60, 21)
        Me.TextBox_AmbTempMax.TabIndex = 105
        '
        'Label_AmbTempMaxUnit
        '
        Me.Label_AmbTempMaxUnit.Name = "Label_AmbTempMaxUnit"
        Me.Label_AmbTempMaxUnit.Location = New System.Drawing.Point(574, 40)
        Me.Label_AmbTempMaxUnit.Size = New System.Drawing.Size(30, 21)
        Me.Label_AmbTempMaxUnit.Text = "℃"
        Me.Label_AmbTempMaxUnit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_AmbTempMaxUnit.TabIndex = 106
        '
        'Label_sharedata
        '
        Me.Label_sharedata.Name = "Label_sharedata"
        Me.Label_sharedata.Location = New System.Drawing.Point(12, 68)
        Me.Label_sharedata.Size = New System.Drawing.Size(480, 21)
        Me.Label_sharedata.Text = "Enter the product name that you want to share test data from it"
        Me.Label_sharedata.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_sharedata.TabIndex = 107
        '
        'TextBox_BaseType
        '
        Me.TextBox_BaseType.Name = "TextBox_BaseType"
        Me.TextBox_BaseType.Location = New System.Drawing.Point(498, 68)
        Me.TextBox_BaseType.Size = New System.Drawing.Size(200, 21)
        Me.TextBox_BaseType.TabIndex = 108
        '
        'Button_SetBase
        '
        Me.Button_SetBase.Name = "Button_SetBase"
        Me.Button_SetBase.Location = New System.Drawing.Point(704, 68)
        Me.Button_SetBase.Size = New System.Drawing.Size(80, 23)
        Me.Button_SetBase.Text = "Set"
        Me.Button_SetBase.TabIndex = 109
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label_TestInfo)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Button_ImportTestInfo)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Button_DelInfo)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ListView_TestInfo)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_TestData)
        Me.SplitContainer1.Panel2.Controls.Add(Me.ListView_TestData)
        Me.SplitContainer1.SplitterDistance = 190
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Location = New System.Drawing.Point(6, 98)
        Me.SplitContainer1.Size = New System.Drawing.Size(856, 390)
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitContainer1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.TabIndex = 110
        '
        'Label_TestInfo
        '
        Me.Label_TestInfo.Name = "Label_TestInfo"
        Me.Label_TestInfo.Location = New System.Drawing.Point(4, 4)
        Me.Label_TestInfo.Size = New System.Drawing.Size(420, 21)
        Me.Label_TestInfo.Text = "Test info table"
        Me.Label_TestInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_TestInfo.TabIndex = 111
        '
        'Button_ImportTestInfo
        '
        Me.Button_ImportTestInfo.Name = "Button_ImportTestInfo"
        Me.Button_ImportTestInfo.Location = New System.Drawing.Point(430, 4)
        Me.Button_ImportTestInfo.Size = New System.Drawing.Size(160, 23)
        Me.Button_ImportTestInfo.Text = "Import data from file"
        Me.Button_ImportTestInfo.TabIndex = 112
        '
        'Button_DelInfo
        '
        Me.Button_DelInfo.Name = "Button_DelInfo"
        Me.Button_DelInfo.Location = New System.Drawing.Point(596, 4)
        Me.Button_DelInfo.Size = New System.Drawing.Size(120, 23)
        Me.Button_DelInfo.Text = "Delete test info"
        Me.Button_DelInfo.TabIndex = 113
        '
        'ListView_TestInfo
        '
        Me.ListView_TestInfo.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader11, Me.ColumnHeader12, Me.ColumnHeader13, Me.ColumnHeader14, Me.ColumnHeader15, Me.ColumnHeader16, Me.ColumnHeader17, Me.ColumnHeader18, Me.ColumnHeader19, Me.ColumnHeader20})
        Me.ListView_TestInfo.Name = "ListView_TestInfo"
        Me.ListView_TestInfo.Location = New System.Drawing.Point(4, 32)
        Me.ListView_TestInfo.Size = New System.Drawing.Size(846, 150)
        Me.ListView_TestInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ListView_TestInfo.FullRowSelect = True
        Me.ListView_TestInfo.HideSelection = False
        Me.ListView_TestInfo.MultiSelect = False
        Me.ListView_TestInfo.UseCompatibleStateImageBehavior = False
        Me.ListView_TestInfo.View = System.Windows.Forms.View.Details
        Me.ListView_TestInfo.TabIndex = 114
        '
        'Label_TestData
        '
        Me.Label_TestData.Name = "Label_TestData"
        Me.Label_TestData.Location = New System.Drawing.Point(4, 4)
        Me.Label_TestData.Size = New System.Drawing.Size(420, 21)
        Me.Label_TestData.Text = "Test data table"
        Me.Label_TestData.TabIndex = 115
        '
        'ListView_TestData
        '
        Me.ListView_TestData.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader10})
        Me.ListView_TestData.Name = "ListView_TestData"
        Me.ListView_TestData.Location = New System.Drawing.Point(4, 28)
        Me.ListView_TestData.Size = New System.Drawing.Size(846, 160)
        Me.ListView_TestData.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ListView_TestData.FullRowSelect = True
        Me.ListView_TestData.HideSelection = False
        Me.ListView_TestData.UseCompatibleStateImageBehavior = False
        Me.ListView_TestData.View = System.Windows.Forms.View.Details
        Me.ListView_TestData.TabIndex = 116
        '
        'Label_BladeType
        '
        Me.Label_BladeType.Name = "Label_BladeType"
        Me.Label_BladeType.Location = New System.Drawing.Point(12, 16)
        Me.Label_BladeType.Size = New System.Drawing.Size(120, 21)
        Me.Label_BladeType.Text = "Blade type:"
        Me.Label_BladeType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_BladeType.TabIndex = 117
        '
        'ComboBox_BladeType
        '
        Me.ComboBox_BladeType.Name = "ComboBox_BladeType"
        Me.ComboBox_BladeType.Location = New System.Drawing.Point(138, 16)
        Me.ComboBox_BladeType.Size = New System.Drawing.Size(240, 21)
        Me.ComboBox_BladeType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_BladeType.TabIndex = 118
        '
        'Label_BladesCount
        '
        Me.Label_BladesCount.Name = "Label_BladesCount"
        Me.Label_BladesCount.Location = New System.Drawing.Point(12, 46)
        Me.Label_BladesCount.Size = New System.Drawing.Size(120, 21)
        Me.Label_BladesCount.Text = "Blades count:"
        Me.Label_BladesCount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_BladesCount.TabIndex = 119
        '
        'TextBox_BladesCount
        '
        Me.TextBox_BladesCount.Name = "TextBox_BladesCount"
        Me.TextBox_BladesCount.Location = New System.Drawing.Point(138, 46)
        Me.TextBox_BladesCount.Size = New System.Drawing.Size(240, 21)
        Me.TextBox_BladesCount.TabIndex = 120
        '
        'Label_WheelType
        '
        Me.Label_WheelType.Name = "Label_WheelType"
        Me.Label_WheelType.Location = New System.Drawing.Point(12, 76)
        Me.Label_WheelType.Size = New System.Drawing.Size(120, 21)
        Me.Label_WheelType.Text = "Impeller type:"
        Me.Label_WheelType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_WheelType.TabIndex = 121
        '
        'ComboBox_WheelType
        '
        Me.ComboBox_WheelType.Name = "ComboBox_WheelType"
        Me.ComboBox_WheelType.Location = New System.Drawing.Point(138, 76)
        Me.ComboBox_WheelType.Size = New System.Drawing.Size(240, 21)
        Me.ComboBox_WheelType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_WheelType.TabIndex = 122
        '
        'Label_InletType
        '
        Me.Label_InletType.Name = "Label_InletType"
        Me.Label_InletType.Location = New System.Drawing.Point(12, 106)
        Me.Label_InletType.Size = New System.Drawing.Size(120, 21)
        Me.Label_InletType.Text = "Inlet type:"
        Me.Label_InletType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_InletType.TabIndex = 123
        '
        'ComboBox_InletType
        '
        Me.ComboBox_InletType.Name = "ComboBox_InletType"
        Me.ComboBox_InletType.Location = New System.Drawing.Point(138, 106)
        Me.ComboBox_InletType.Size = New System.Drawing.Size(240, 21)
        Me.ComboBox_InletType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_InletType.TabIndex = 124
        '
        'Label_WheelMaterial
        '
        Me.Label_WheelMaterial.Name = "Label_WheelMaterial"
        Me.Label_WheelMaterial.Location = New System.Drawing.Point(12, 136)
        Me.Label_WheelMaterial.Size = New System.Drawing.Size(120, 21)
        Me.Label_WheelMaterial.Text = "Impeller material:"
        Me.Label_WheelMaterial.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_WheelMaterial.TabIndex = 125
        '
        'ComboBox_Material
        '
        Me.ComboBox_Material.Name = "ComboBox_Material"
        Me.ComboBox_Material.Location = New System.Drawing.Point(138, 136)
        Me.ComboBox_Material.Size = New System.Drawing.Size(240, 21)
        Me.ComboBox_Material.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Material.TabIndex = 126
        '
        'Label_Mask
        '
        Me.Label_Mask.Name = "Label_Mask"
        Me.Label_Mask.Location = New System.Drawing.Point(12, 166)
        Me.Label_Mask.Size = New System.Drawing.Size(120, 21)
        Me.Label_Mask.Text = "Enclosure type:"
        Me.Label_Mask.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_Mask.TabIndex = 127
        '
        'ComboBox_Mask
        '
        Me.ComboBox_Mask.Name = "ComboBox_Mask"
        Me.ComboBox_Mask.Location = New System.Drawing.Point(138, 166)
        Me.ComboBox_Mask.Size = New System.Drawing.Size(240, 21)
        Me.ComboBox_Mask.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Mask.TabIndex = 128
        '
        'Label_Square
        '
        Me.Label_Square.Name = "Label_Square"
        Me.Label_Square.Location = New System.Drawing.Point(12, 196)
        Me.Label_Square.Size = New System.Drawing.Size(120, 21)
        Me.Label_Square.Text = "Square plate:"
        Me.Label_Square.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_Square.TabIndex = 129
        '
        'ComboBox_Square
        '
        Me.ComboBox_Square.Name = "ComboBox_Square"
        Me.ComboBox_Square.Location = New System.Drawing.Point(138, 196)
        Me.ComboBox_Square.Size = New System.Drawing.Size(240, 21)
        Me.ComboBox_Square.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Square.TabIndex = 130
        '
        'Label_Round
        '
        Me.Label_Round.Name = "Label_Round"
        Me.Label_Round.Location = New System.Drawing.Point(442, 16)
        Me.Label_Round.Size = New System.Drawing.Size(120, 21)
        Me.Label_Round.Text = "Wind tube:"
        Me.Label_Round.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_Round.TabIndex = 131
        '
        'ComboBox_Round
        '
        Me.ComboBox_Round.Name = "ComboBox_Round"
        Me.ComboBox_Round.Location = New System.Drawing.Point(568, 16)
        Me.ComboBox_Round.Size = New System.Drawing.Size(240, 21)
        Me.ComboBox_Round.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Round.TabIndex = 132
        '
        'Label_Rotation
        '
        Me.Label_Rotation.Name = "Label_Rotation"
        Me.Label_Rotation.Location = New System.Drawing.Point(442, 46)
        Me.Label_Rotation.Size = New System.Drawing.Size(120, 21)
        Me.Label_Rotation.Text = "Rotation:"
        Me.Label_Rotation.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_Rotation.TabIndex = 133
        '
        'ComboBox_Rotation
        '
        Me.ComboBox_Rotation.Name = "ComboBox_Rotation"
        Me.ComboBox_Rotation.Location = New System.Drawing.Point(568, 46)
        Me.ComboBox_Rotation.Size = New System.Drawing.Size(240, 21)
        Me.ComboBox_Rotation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Rotation.TabIndex = 134
        '
        'Label_Volute
        '
        Me.Label_Volute.Name = "Label_Volute"
        Me.Label_Volute.Location = New System.Drawing.Point(442, 76)
        Me.Label_Volute.Size = New System.Drawing.Size(120, 21)
        Me.Label_Volute.Text = "Volute:"
        Me.Label_Volute.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_Volute.TabIndex = 135
        '
        'ComboBox_Volute
        '
        Me.ComboBox_Volute.Name = "ComboBox_Volute"
        Me.ComboBox_Volute.Location = New System.Drawing.Point(568, 76)
        Me.ComboBox_Volute.Size = New System.Drawing.Size(240, 21)
        Me.ComboBox_Volute.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Volute.TabIndex = 136
        '
        'Label_Collector
        '
        Me.Label_Collector.Name = "Label_Collector"
        Me.Label_Collector.Location = New System.Drawing.Point(442, 106)
        Me.Label_Collector.Size = New System.Drawing.Size(120, 21)
        Me.Label_Collector.Text = "inlet ring:"
        Me.Label_Collector.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_Collector.TabIndex = 137
        '
        'ComboBox_Collector
        '
        Me.ComboBox_Collector.Name = "ComboBox_Collector"
        Me.ComboBox_Collector.Location = New System.Drawing.Point(568, 106)
        Me.ComboBox_Collector.Size = New System.Drawing.Size(240, 21)
        Me.ComboBox_Collector.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Collector.TabIndex = 138
        '
        'Label_Chassis
        '
        Me.Label_Chassis.Name = "Label_Chassis"
        Me.Label_Chassis.Location = New System.Drawing.Point(442, 136)
        Me.Label_Chassis.Size = New System.Drawing.Size(120, 21)
        Me.Label_Chassis.Text = "Support foot:"
        Me.Label_Chassis.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_Chassis.TabIndex = 139
        '
        'ComboBox_Chassis
        '
        Me.ComboBox_Chassis.Name = "ComboBox_Chassis"
        Me.ComboBox_Chassis.Location = New System.Drawing.Point(568, 136)
        Me.ComboBox_Chassis.Size = New System.Drawing.Size(240, 21)
        Me.ComboBox_Chassis.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Chassis.TabIndex = 140
        '
        'Label_Bracket
        '
        Me.Label_Bracket.Name = "Label_Bracket"
        Me.Label_Bracket.Location = New System.Drawing.Point(442, 166)
        Me.Label_Bracket.Size = New System.Drawing.Size(120, 21)
        Me.Label_Bracket.Text = "Bracket:"
        Me.Label_Bracket.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_Bracket.TabIndex = 141
        '
        'ComboBox_Bracket
        '
        Me.ComboBox_Bracket.Name = "ComboBox_Bracket"
        Me.ComboBox_Bracket.Location = New System.Drawing.Point(568, 166)
        Me.ComboBox_Bracket.Size = New System.Drawing.Size(240, 21)
        Me.ComboBox_Bracket.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Bracket.TabIndex = 142
        '
        'Label_Panel
        '
        Me.Label_Panel.Name = "Label_Panel"
        Me.Label_Panel.Location = New System.Drawing.Point(442, 196)
        Me.Label_Panel.Size = New System.Drawing.Size(120, 21)
        Me.Label_Panel.Text = "Panel:"
        Me.Label_Panel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_Panel.TabIndex = 143
        '
        'ComboBox_Panel
        '
        Me.ComboBox_Panel.Name = "ComboBox_Panel"
        Me.ComboBox_Panel.Location = New System.Drawing.Point(568, 196)
        Me.ComboBox_Panel.Size = New System.Drawing.Size(240, 21)
        Me.ComboBox_Panel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Panel.TabIndex = 144
        '
        'Label_PhotoID
        '
        Me.Label_PhotoID.Name = "Label_PhotoID"
        Me.Label_PhotoID.Location = New System.Drawing.Point(12, 12)
        Me.Label_PhotoID.Size = New System.Drawing.Size(70, 21)
        Me.Label_PhotoID.Text = "Image ID:"
        Me.Label_PhotoID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_PhotoID.TabIndex = 145
        '
        'TextBox_PhotoID
        '
        Me.TextBox_PhotoID.Name = "TextBox_PhotoID"
        Me.TextBox_PhotoID.Location = New System.Drawing.Point(88, 12)
        Me.TextBox_PhotoID.Size = New System.Drawing.Size(80, 21)
        Me.TextBox_PhotoID.TabIndex = 146
        '
        'Button_SelectPhoto
        '
        Me.Button_SelectPhoto.Name = "Button_SelectPhoto"
        Me.Button_SelectPhoto.Location = New System.Drawing.Point(174, 12)
        Me.Button_SelectPhoto.Size = New System.Drawing.Size(120, 23)
        Me.Button_SelectPhoto.Text = "Select from lib"
        Me.Button_SelectPhoto.TabIndex = 147
        '
        'Button_ChangePhoto
        '
        Me.Button_ChangePhoto.Name = "Button_ChangePhoto"
        Me.Button_ChangePhoto.Location = New System.Drawing.Point(300, 12)
        Me.Button_ChangePhoto.Size = New System.Drawing.Size(110, 23)
        Me.Button_ChangePhoto.Text = "Change graph"
        Me.Button_ChangePhoto.TabIndex = 148
        '
        'Button_UpdatePhoto
        '
        Me.Button_UpdatePhoto.Name = "Button_UpdatePhoto"
        Me.Button_UpdatePhoto.Location = New System.Drawing.Point(416, 12)
        Me.Button_UpdatePhoto.Size = New System.Drawing.Size(80, 23)
        Me.Button_UpdatePhoto.Text = "Update"
        Me.Button_UpdatePhoto.TabIndex = 149
        '
        'TextBox_PhotoName
        '
        Me.TextBox_PhotoName.Name = "TextBox_PhotoName"
        Me.TextBox_PhotoName.Location = New System.Drawing.Point(12, 42)
        Me.TextBox_PhotoName.Size = New System.Drawing.Size(600, 21)
        Me.TextBox_PhotoName.TabIndex = 150
        '
        'Button_ImportPhoto
        '
        Me.Button_ImportPhoto.Name = "Button_ImportPhoto"
        Me.Button_ImportPhoto.Location = New System.Drawing.Point(618, 42)
        Me.Button_ImportPhoto.Size = New System.Drawing.Size(150, 23)
        Me.Button_ImportPhoto.Text = "Import from file..."
        Me.Button_ImportPhoto.TabIndex = 151
        '
        'PictureBox_Photo
        '
        Me.PictureBox_Photo.Name = "PictureBox_Photo"
        Me.PictureBox_Photo.Location = New System.Drawing.Point(12, 72)
        Me.PictureBox_Photo.Size = New System.Drawing.Size(844, 410)
        Me.PictureBox_Photo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.PictureBox_Photo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox_Photo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox_Photo.TabIndex = 152
        '
        'Label_DrawingID
        '
        Me.Label_DrawingID.Name = "Label_DrawingID"
        Me.Label_DrawingID.Location = New System.Drawing.Point(12, 12)
        Me.Label_DrawingID.Size = New System.Drawing.Size(70, 21)
        Me.Label_DrawingID.Text = "Image ID:"
        Me.Label_DrawingID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_DrawingID.TabIndex = 153
        '
        'TextBox_DrawingID
        '
        Me.TextBox_DrawingID.Name = "TextBox_DrawingID"
        Me.TextBox_DrawingID.Location = New System.Drawing.Point(88, 12)
        Me.TextBox_DrawingID.Size = New System.Drawing.Size(80, 21)
        Me.TextBox_DrawingID.TabIndex = 154
        '
        'Button_DrawingSelect
        '
        Me.Button_DrawingSelect.Name = "Button_DrawingSelect"
        Me.Button_DrawingSelect.Location = New System.Drawing.Point(174, 12)
        Me.Button_DrawingSelect.Size = New System.Drawing.Size(120, 23)
        Me.Button_DrawingSelect.Text = "Select from lib"
        Me.Button_DrawingSelect.TabIndex = 155
        '
        'Button_ChangeDrawing
        '
        Me.Button_ChangeDrawing.Name = "Button_ChangeDrawing"
        Me.Button_ChangeDrawing.Location = New System.Drawing.Point(300, 12)
        Me.Button_ChangeDrawing.Size = New System.Drawing.Size(110, 23)
        Me.Button_ChangeDrawing.Text = "Change graph"
        Me.Button_ChangeDrawing.TabIndex = 156
        '
        'Button_UpdateDrawing
        '
        Me.Button_UpdateDrawing.Name = "Button_UpdateDrawing"
        Me.Button_UpdateDrawing.Location = New System.Drawing.Point(416, 12)
        Me.Button_UpdateDrawing.Size = New System.Drawing.Size(80, 23)
        Me.Button_UpdateDrawing.Text = "Update"
        Me.Button_UpdateDrawing.TabIndex = 157
        '
        'TextBox_DrawingName
        '
        Me.TextBox_DrawingName.Name = "TextBox_DrawingName"
        Me.TextBox_DrawingName.Location = New System.Drawing.Point(12, 42)
        Me.TextBox_DrawingName.Size = New System.Drawing.Size(600, 21)
        Me.TextBox_DrawingName.TabIndex = 158
        '
        'Button_ImportDrawing
        '
        Me.Button_ImportDrawing.Name = "Button_ImportDrawing"
        Me.Button_ImportDrawing.Location = New System.Drawing.Point(618, 42)
        Me.Button_ImportDrawing.Size = New System.Drawing.Size(150, 23)
        Me.Button_ImportDrawing.Text = "Import from file..."
        Me.Button_ImportDrawing.TabIndex = 159
        '
        'PictureBox_Drawing
        '
        Me.PictureBox_Drawing.Name = "PictureBox_Drawing"
        Me.PictureBox_Drawing.Location = New System.Drawing.Point(12, 72)
        Me.PictureBox_Drawing.Size = New System.Drawing.Size(844, 410)
        Me.PictureBox_Drawing.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.PictureBox_Drawing.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox_Drawing.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox_Drawing.TabIndex = 160
        '
        'Label_ShematicID
        '
        Me.Label_ShematicID.Name = "Label_ShematicID"
        Me.Label_ShematicID.Location = New System.Drawing.Point(12, 12)
        Me.Label_ShematicID.Size = New System.Drawing.Size(70, 21)
        Me.Label_ShematicID.Text = "Image ID:"
        Me.Label_ShematicID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_ShematicID.TabIndex = 161
        '
        'TextBox_SchematicID
        '
        Me.TextBox_SchematicID.Name = "TextBox_SchematicID"
        Me.TextBox_SchematicID.Location = New System.Drawing.Point(88, 12)
        Me.TextBox_SchematicID.Size = New System.Drawing.Size(80, 21)
        Me.TextBox_SchematicID.TabIndex = 162
        '
        'Button_SelectSchematic
        '
        Me.Button_SelectSchematic.Name = "Button_SelectSchematic"
        Me.Button_SelectSchematic.Location = New System.Drawing.Point(174, 12)
        Me.Button_SelectSchematic.Size = New System.Drawing.Size(120, 23)
        Me.Button_SelectSchematic.Text = "Select from lib"
        Me.Button_SelectSchematic.TabIndex = 163
        '
        'Button_ChangeSchematic
        '
        Me.Button_ChangeSchematic.Name = "Button_ChangeSchematic"
        Me.Button_ChangeSchematic.Location = New System.Drawing.Point(300, 12)
        Me.Button_ChangeSchematic.Size = New System.Drawing.Size(110, 23)
        Me.Button_ChangeSchematic.Text = "Change graph"
        Me.Button_ChangeSchematic.TabIndex = 164
        '
        'Button_UpdateSchematic
        '
        Me.Button_UpdateSchematic.Name = "Button_UpdateSchematic"
        Me.Button_UpdateSchematic.Location = New System.Drawing.Point(416, 12)
        Me.Button_UpdateSchematic.Size = New System.Drawing.Size(80, 23)
        Me.Button_UpdateSchematic.Text = "Update"
        Me.Button_UpdateSchematic.TabIndex = 165
        '
        'TextBox_SchematicPath
        '
        Me.TextBox_SchematicPath.Name = "TextBox_SchematicPath"
        Me.TextBox_SchematicPath.Location = New System.Drawing.Point(12, 42)
        Me.TextBox_SchematicPath.Size = New System.Drawing.Size(600, 21)
        Me.TextBox_SchematicPath.TabIndex = 166
        '
        'Button_ImportSchematic
        '
        Me.Button_ImportSchematic.Name = "Button_ImportSchematic"
        Me.Button_ImportSchematic.Location = New System.Drawing.Point(618, 42)
        Me.Button_ImportSchematic.Size = New System.Drawing.Size(150, 23)
        Me.Button_ImportSchematic.Text = "Import from file..."
        Me.Button_ImportSchematic.TabIndex = 167
        '
        'PictureBox_Schematic
        '
        Me.PictureBox_Schematic.Name = "PictureBox_Schematic"
        Me.PictureBox_Schematic.Location = New System.Drawing.Point(12, 72)
        Me.PictureBox_Schematic.Size = New System.Drawing.Size(844, 410)
        Me.PictureBox_Schematic.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.PictureBox_Schematic.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox_Schematic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox_Schematic.TabIndex = 168
        '
        'Label_NamePlateID
        '
        Me.Label_NamePlateID.Name = "Label_NamePlateID"
        Me.Label_NamePlateID.Location = New System.Drawing.Point(12, 12)
        Me.Label_NamePlateID.Size = New System.Drawing.Size(70, 21)
        Me.Label_NamePlateID.Text = "Image ID:"
        Me.Label_NamePlateID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_NamePlateID.TabIndex = 169
        '
        'TextBox_NamePlateID
        '
        Me.TextBox_NamePlateID.Name = "TextBox_NamePlateID"
        Me.TextBox_NamePlateID.Location = New System.Drawing.Point(88, 12)
        Me.TextBox_NamePlateID.Size = New System.Drawing.Size(80, 21)
        Me.TextBox_NamePlateID.TabIndex = 170
        '
        'Button_SelectNamePlate
        '
        Me.Button_SelectNamePlate.Name = "Button_SelectNamePlate"
        Me.Button_SelectNamePlate.Location = New System.Drawing.Point(174, 12)
        Me.Button_SelectNamePlate.Size = New System.Drawing.Size(120, 23)
        Me.Button_SelectNamePlate.Text = "Select from lib"
        Me.Button_SelectNamePlate.TabIndex = 171
        '
        'Button_ChangeNamePlate
        '
        Me.Button_ChangeNamePlate.Name = "Button_ChangeNamePlate"
        Me.Button_ChangeNamePlate.Location = New System.Drawing.Point(300, 12)
        Me.Button_ChangeNamePlate.Size = New System.Drawing.Size(110, 23)
        Me.Button_ChangeNamePlate.Text = "Change graph"
        Me.Button_ChangeNamePlate.TabIndex = 172
        '
        'Button_UpdateNamePlate
        '
        Me.Button_UpdateNamePlate.Name = "Button_UpdateNamePlate"
        Me.Button_UpdateNamePlate.Location = New System.Drawing.Point(416, 12)
        Me.Button_UpdateNamePlate.Size = New System.Drawing.Size(80, 23)
        Me.Button_UpdateNamePlate.Text = "Update"
        Me.Button_UpdateNamePlate.TabIndex = 173
        '
        'TextBox_NamePlatePath
        '
        Me.TextBox_NamePlatePath.Name = "TextBox_NamePlatePath"
        Me.TextBox_NamePlatePath.Location = New System.Drawing.Point(12, 42)
        Me.TextBox_NamePlatePath.Size = New System.Drawing.Size(600, 21)
        Me.TextBox_NamePlatePath.TabIndex = 174
        '
        'Button_ImportNamePlate
        '
        Me.Button_ImportNamePlate.Name = "Button_ImportNamePlate"
        Me.Button_ImportNamePlate.Location = New System.Drawing.Point(618, 42)
        Me.Button_ImportNamePlate.Size = New System.Drawing.Size(150, 23)
        Me.Button_ImportNamePlate.Text = "Import from file..."
        Me.Button_ImportNamePlate.TabIndex = 175
        '
        'PictureBox_NamePlate
        '
        Me.PictureBox_NamePlate.Name = "PictureBox_NamePlate"
        Me.PictureBox_NamePlate.Location = New System.Drawing.Point(12, 72)
        Me.PictureBox_NamePlate.Size = New System.Drawing.Size(844, 410)
        Me.PictureBox_NamePlate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.PictureBox_NamePlate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox_NamePlate.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox_NamePlate.TabIndex = 176
        '
        'CheckBox_WiringCH
        '
        Me.CheckBox_WiringCH.Name = "CheckBox_WiringCH"
        Me.CheckBox_WiringCH.Location = New System.Drawing.Point(12, 12)
        Me.CheckBox_WiringCH.Size = New System.Drawing.Size(90, 21)
        Me.CheckBox_WiringCH.Text = "Chinese"
        Me.CheckBox_WiringCH.UseVisualStyleBackColor = True
        Me.CheckBox_WiringCH.TabIndex = 177
        '
        'TextBox_WiringIDCH
        '
        Me.TextBox_WiringIDCH.Name = "TextBox_WiringIDCH"
        Me.TextBox_WiringIDCH.Location = New System.Drawing.Point(108, 12)
        Me.TextBox_WiringIDCH.Size = New System.Drawing.Size(70, 21)
        Me.TextBox_WiringIDCH.TabIndex = 178
        '
        'CheckBox_WiringEN
        '
        Me.CheckBox_WiringEN.Name = "CheckBox_WiringEN"
        Me.CheckBox_WiringEN.Location = New System.Drawing.Point(184, 12)
        Me.CheckBox_WiringEN.Size = New System.Drawing.Size(90, 21)
        Me.CheckBox_WiringEN.Text = "English"
        Me.CheckBox_WiringEN.UseVisualStyleBackColor = True
        Me.CheckBox_WiringEN.TabIndex = 179
        '
        'TextBox_WiringIDEN
        '
        Me.TextBox_WiringIDEN.Name = "TextBox_WiringIDEN"
        Me.TextBox_WiringIDEN.Location = New System.Drawing.Point(280, 12)
        Me.TextBox_WiringIDEN.Size = New System.Drawing.Size(70, 21)
        Me.TextBox_WiringIDEN.TabIndex = 180
        '
        'Button_WiringSelect
        '
        Me.Button_WiringSelect.Name = "Button_WiringSelect"
        Me.Button_WiringSelect.Location = New System.Drawing.Point(356, 12)
        Me.Button_WiringSelect.Size = New System.Drawing.Size(120, 23)
        Me.Button_WiringSelect.Text = "Select from lib"
        Me.Button_WiringSelect.TabIndex = 181
        '
        'Button_ChangeWiring
        '
        Me.Button_ChangeWiring.Name = "Button_ChangeWiring"
        Me.Button_ChangeWiring.Location = New System.Drawing.Point(482, 12)
        Me.Button_ChangeWiring.Size = New System.Drawing.Size(110, 23)
        Me.Button_ChangeWiring.Text = "Change graph"
        Me.Button_ChangeWiring.TabIndex = 182
        '
        'Button_UpdateWiring
        '
        Me.Button_UpdateWiring.Name = "Button_UpdateWiring"
        Me.Button_UpdateWiring.Location = New System.Drawing.Point(598, 12)
        Me.Button_UpdateWiring.Size = New System.Drawing.Size(80, 23)
        Me.Button_UpdateWiring.Text = "Update"
        Me.Button_UpdateWiring.TabIndex = 183
        '
        'TextBox_WiringName
        '
        Me.TextBox_WiringName.Name = "TextBox_WiringName"
        Me.TextBox_WiringName.Location = New System.Drawing.Point(12, 42)
        Me.TextBox_WiringName.Size = New System.Drawing.Size(600, 21)
        Me.TextBox_WiringName.TabIndex = 184
        '
        'Button_ImportWiring
        '
        Me.Button_ImportWiring.Name = "Button_ImportWiring"
        Me.Button_ImportWiring.Location = New System.Drawing.Point(618, 42)
        Me.Button_ImportWiring.Size = New System.Drawing.Size(150, 23)
        Me.Button_ImportWiring.Text = "Import from file..."
        Me.Button_ImportWiring.TabIndex = 185
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.PictureBox_WiringCH)
        Me.SplitContainer2.Panel2.Controls.Add(Me.PictureBox_WiringEN)
        Me.SplitContainer2.SplitterDistance = 420
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Location = New System.Drawing.Point(12, 72)
        Me.SplitContainer2.Size = New System.Drawing.Size(844, 410)
        Me.SplitContainer2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.SplitContainer2.TabIndex = 186
        '
        'PictureBox_WiringCH
        '
        Me.PictureBox_WiringCH.Name = "PictureBox_WiringCH"
        Me.PictureBox_WiringCH.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox_WiringCH.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox_WiringCH.TabIndex = 187
        '
        'PictureBox_WiringEN
        '
        Me.PictureBox_WiringEN.Name = "PictureBox_WiringEN"
        Me.PictureBox_WiringEN.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox_WiringEN.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox_WiringEN.TabIndex = 188
        Me.TestDataIDDataGridViewTextBoxColumn.HeaderText = "TestDataID"
        Me.TestDataIDDataGridViewTextBoxColumn.Name = "TestDataIDDataGridViewTextBoxColumn"
        Me.TestIDDataGridViewTextBoxColumn.HeaderText = "TestID"
        Me.TestIDDataGridViewTextBoxColumn.Name = "TestIDDataGridViewTextBoxColumn"
        Me.CurrentDataGridViewTextBoxColumn.HeaderText = "Current"
        Me.CurrentDataGridViewTextBoxColumn.Name = "CurrentDataGridViewTextBoxColumn"
        Me.PowerDataGridViewTextBoxColumn.HeaderText = "Power"
        Me.PowerDataGridViewTextBoxColumn.Name = "PowerDataGridViewTextBoxColumn"
        Me.SpeedDataGridViewTextBoxColumn.HeaderText = "Speed"
        Me.SpeedDataGridViewTextBoxColumn.Name = "SpeedDataGridViewTextBoxColumn"
        Me.AirFlowDataGridViewTextBoxColumn.HeaderText = "AirFlow"
        Me.AirFlowDataGridViewTextBoxColumn.Name = "AirFlowDataGridViewTextBoxColumn"
        Me.StaticPressureDataGridViewTextBoxColumn.HeaderText = "StaticPressure"
        Me.StaticPressureDataGridViewTextBoxColumn.Name = "StaticPressureDataGridViewTextBoxColumn"
        Me.DynamicPressureDataGridViewTextBoxColumn.HeaderText = "DynamicPressure"
        Me.DynamicPressureDataGridViewTextBoxColumn.Name = "DynamicPressureDataGridViewTextBoxColumn"
        Me.TotalPressureDataGridViewTextBoxColumn.HeaderText = "TotalPressure"
        Me.TotalPressureDataGridViewTextBoxColumn.Name = "TotalPressureDataGridViewTextBoxColumn"
        Me.PressureDifferenceDataGridViewTextBoxColumn.HeaderText = "PressureDifference"
        Me.PressureDifferenceDataGridViewTextBoxColumn.Name = "PressureDifferenceDataGridViewTextBoxColumn"
        Me.NozzleSizeDataGridViewTextBoxColumn.HeaderText = "NozzleSize"
        Me.NozzleSizeDataGridViewTextBoxColumn.Name = "NozzleSizeDataGridViewTextBoxColumn"
        '
        'Dialog_ProductEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 610)
        Me.Controls.Add(Me.Label_ProductName)
        Me.Controls.Add(Me.TextBox_ProductName)
        Me.Controls.Add(Me.Button_Rename)
        Me.Controls.Add(Me.Label_ProductID)
        Me.Controls.Add(Me.Label_ProductIDNo)
        Me.Controls.Add(Me.Label_IsChecked)
        Me.Controls.Add(Me.Button_Checked)
        Me.Controls.Add(Me.TabControl_Product)
        Me.Controls.Add(Me.Label_Hint)
        Me.Controls.Add(Me.Button_SaveAs)
        Me.Controls.Add(Me.Button_Save)
        Me.Controls.Add(Me.Button_Close)
        Me.MinimizeBox = False
        Me.Name = "Dialog_ProductEdit"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Product info edit"
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.GroupBox_Dimensions.ResumeLayout(False)
        Me.GroupBox_ErP.ResumeLayout(False)
        Me.TabPage_NamePlate.ResumeLayout(False)
        Me.TabPage_Schematic.ResumeLayout(False)
        Me.TabPage_Wiring.ResumeLayout(False)
        Me.TabPage_Drawing.ResumeLayout(False)
        Me.TabPage_Photo.ResumeLayout(False)
        Me.TabPage_Structure.ResumeLayout(False)
        Me.TabPage_AirFlow.ResumeLayout(False)
        Me.TabPage_Motor.ResumeLayout(False)
        Me.TabPage_Base.ResumeLayout(False)
        Me.TabControl_Product.ResumeLayout(False)
        CType(Me.PictureBox_Schematic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_NamePlate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Dimensions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Photo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Drawing, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_WiringCH, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_WiringEN, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub

End Class
