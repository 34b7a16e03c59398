-- Schema of a fan collection file (the tables and columns the program reads and writes).
CREATE TABLE FanInfo (ProductName TEXT NOT NULL UNIQUE, MotorType TEXT, ProductType INTEGER, Size INTEGER, Phase INTEGER, Pole INTEGER,
  Voltage TEXT, Frequency TEXT, Power REAL, Current REAL, AirFlow INTEGER, Speed INTEGER, Capacitor REAL, Noise REAL,
  AmbTempMin INTEGER, AmbTempMax INTEGER, Weight REAL, Insulation TEXT, ProtectionLevel TEXT, OperationMode TEXT, ErP TEXT,
  WheelType INTEGER, BladeType INTEGER, Inlet INTEGER, BladesCount INTEGER, MaskType INTEGER, SquarePlate INTEGER, RoundNozzle INTEGER,
  Rotation INTEGER, Volute INTEGER, AirCollector INTEGER, Chassis INTEGER, Bracket INTEGER, Panel INTEGER, Controler INTEGER,
  WheelMaterial INTEGER, Price REAL, Memo TEXT, PhotoID INTEGER, WiringID INTEGER, DrawingID INTEGER, SchematicID INTEGER,
  NamePlateID INTEGER, FanHeight INTEGER, FanWidth INTEGER, FanDeepth INTEGER, MotorStruct INTEGER, MotorName TEXT,
  CreateDate TEXT, LastModified TEXT, ChangeLog TEXT, WiringID_EN INTEGER, ImpellerDiameter INTEGER, KValue REAL, SFPClass TEXT,
  Application INTEGER);
CREATE TABLE FanExtInfo (ProductName TEXT NOT NULL UNIQUE, IsChecked INTEGER, ShaftPower REAL, PowerFactor REAL, BaseType TEXT,
  Connection TEXT, CableExit TEXT);
CREATE TABLE TestInfo (TestID TEXT PRIMARY KEY, ProductName TEXT, TestDate TEXT, Tester TEXT, Voltage INTEGER, Frequency INTEGER,
  Capacitor REAL, OutletSize REAL, OutletArea REAL, Temperature INTEGER, Humidity INTEGER, BaroPressure REAL, Density REAL, Memo TEXT,
  Connection TEXT, Lw63_B REAL, Lw125_B REAL, Lw250_B REAL, Lw500_B REAL, Lw1000_B REAL, Lw2000_B REAL, Lw4000_B REAL, Lw8000_B REAL,
  LwA_B REAL, Lp63_B REAL, Lp125_B REAL, Lp250_B REAL, Lp500_B REAL, Lp1000_B REAL, Lp2000_B REAL, Lp4000_B REAL, Lp8000_B REAL, LpA_B REAL);
CREATE TABLE TestData (TestDataID TEXT PRIMARY KEY, TestID TEXT, Current REAL, Power INTEGER, Speed INTEGER, AirFlow INTEGER,
  StaticPressure INTEGER, DynamicPressure INTEGER, TotalPressure INTEGER, PressureDifference INTEGER, NozzleSize TEXT, Voltage REAL,
  Frequency INTEGER, Lw63_In REAL, Lw125_In REAL, Lw250_In REAL, Lw500_In REAL, Lw1000_In REAL, Lw2000_In REAL, Lw4000_In REAL,
  Lw8000_In REAL, LwA_In REAL, AuxFan INTEGER, Lp63_In REAL, Lp125_In REAL, Lp250_In REAL, Lp500_In REAL, Lp1000_In REAL,
  Lp2000_In REAL, Lp4000_In REAL, Lp8000_In REAL, LpA_In REAL, Lp63_Out REAL, Lp125_Out REAL, Lp250_Out REAL, Lp500_Out REAL,
  Lp1000_Out REAL, Lp2000_Out REAL, Lp4000_Out REAL, Lp8000_Out REAL, LpA_Out REAL);
CREATE TABLE ProductType (TypeID INTEGER PRIMARY KEY, descript_CH TEXT, descript_EN TEXT);
CREATE TABLE AppType (TypeID INTEGER PRIMARY KEY, descript_CH TEXT, descript_EN TEXT);
CREATE TABLE BladeType (TypeID INTEGER PRIMARY KEY, descript_CH TEXT, descript_EN TEXT);
CREATE TABLE InletType (TypeID INTEGER PRIMARY KEY, descript_CH TEXT, descript_EN TEXT);
CREATE TABLE MaskType (TypeID INTEGER PRIMARY KEY, descript_CH TEXT, descript_EN TEXT);
CREATE TABLE WheelType (TypeID INTEGER PRIMARY KEY, descript_CH TEXT, descript_EN TEXT);
CREATE TABLE WheelMaterial (TypeID INTEGER PRIMARY KEY, descript_CH TEXT, descript_EN TEXT);
CREATE TABLE PowerSupplyType (TypeID INTEGER PRIMARY KEY, Phase INTEGER, MinVoltage INTEGER, MaxVoltage INTEGER, descript_CH TEXT, descript_EN TEXT);
CREATE TABLE DBINFO (NAME TEXT PRIMARY KEY, VALUE TEXT);
CREATE TABLE DBChangeLog (ChangeID INTEGER PRIMARY KEY, Operator TEXT, description TEXT);
CREATE TABLE FanPhotoLib (PhotoID INTEGER PRIMARY KEY, PhotoDesc TEXT, PhotoData BLOB);
CREATE TABLE WiringLib (WiringID INTEGER PRIMARY KEY, WiringDesc TEXT, WiringData BLOB);
CREATE TABLE FanDrawingLib (DrawingID INTEGER PRIMARY KEY, DrawingDesc TEXT, DrawingData BLOB);
CREATE TABLE SchematicLib (SchematicID INTEGER PRIMARY KEY, SchematicDesc TEXT, SchematicData BLOB);
CREATE TABLE NamePlateLib (NamePlateID INTEGER PRIMARY KEY, NamePlateDesc TEXT, NamePlateData BLOB);
CREATE TABLE FanSoundPower (ProductName TEXT, LwA REAL, LW_IN_63 REAL, LW_IN_125 REAL, LW_IN_250 REAL, LW_IN_500 REAL, LW_IN_1000 REAL,
  LW_IN_2000 REAL, LW_IN_4000 REAL, LW_IN_8000 REAL, LWA_OUT REAL, LW_OUT_63 REAL, LW_OUT_125 REAL, LW_OUT_250 REAL, LW_OUT_500 REAL,
  LW_OUT_1000 REAL, LW_OUT_2000 REAL, LW_OUT_4000 REAL, LW_OUT_8000 REAL);
CREATE TABLE FanDimensions (ProductName TEXT, Dimension_A REAL, Dimension_B REAL, Dimension_C REAL, Dimension_D REAL, Dimension_E REAL,
  Dimension_F REAL, Dimension_G REAL, Dimension_H REAL, Dimension_I REAL, Dimension_J REAL, Dimension_K REAL, Dimension_L REAL,
  Dimension_M REAL, Dimension_N REAL, Dimension_O REAL, Dimension_P REAL, Dimension_Q REAL, Dimension_R REAL, Dimension_S REAL,
  Dimension_T REAL, Dimension_U REAL, Dimension_V REAL, Dimension_W REAL, Dimension_X REAL, Dimension_Y REAL, Dimension_Z REAL);
CREATE TABLE ECPackSpec (ProductName TEXT, MaxCurrent REAL, MaxPower REAL, MaxSpeed INTEGER, ControlBox_CH TEXT, ControlBox_En TEXT,
  MotorDesc_Ch TEXT, MotorDesc_En TEXT, SpeedSet_Ch TEXT, SpeedSet_En TEXT, SpeedFeed_Ch TEXT, SpeedFeed_En TEXT,
  CLineSpec_Ch TEXT, CLineSpec_En TEXT, ClineBlue_Ch TEXT, ClineBlue_En TEXT, CLineYellow_Ch TEXT, CLineYellow_En TEXT, CLineRed_Ch TEXT,
  CLineRed_En TEXT, CLineWhite_Ch TEXT, CLineWhite_En TEXT, PLineSpec_Ch TEXT, PLineSpec_En TEXT, PLineBrown_Ch TEXT, PLineBrown_En TEXT,
  PLineBlue_Ch TEXT, PLineBlue_En TEXT, PLineBlack_Ch TEXT, PLineBlack_En TEXT, PLineYGreen_Ch TEXT, PLineYGreen_En TEXT,
  Edition TEXT, FigureNo TEXT, MaterialNo TEXT, Weight REAL, Number INTEGER, Ratio TEXT, NamePlateID INTEGER,
  Ext1_Title_CH TEXT, Ext1_Title_EN TEXT, Ext1_Desc_CH TEXT, Ext1_Desc_EN TEXT, Ext2_Title_CH TEXT, Ext2_Title_EN TEXT, Ext2_Desc_CH TEXT,
  Ext2_Desc_EN TEXT, Ext3_Title_CH TEXT, Ext3_Title_EN TEXT, Ext3_Desc_CH TEXT, Ext3_Desc_EN TEXT, Ext4_Title_CH TEXT, Ext4_Title_EN TEXT,
  Ext4_Desc_CH TEXT, Ext4_Desc_EN TEXT, Ext5_Title_CH TEXT, Ext5_Title_EN TEXT, Ext5_Desc_CH TEXT, Ext5_Desc_EN TEXT);
