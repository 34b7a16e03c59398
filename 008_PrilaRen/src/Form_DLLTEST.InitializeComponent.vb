Partial Public Class Form_DLLTEST
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.TabControl_DLLTest = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label_EXE_Version = New System.Windows.Forms.Label()
        Me.Button_GetDllVersion = New System.Windows.Forms.Button()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.RichTextBox_IFDESC_GetDllVersion = New System.Windows.Forms.RichTextBox()
        Me.Label_IF_Version = New System.Windows.Forms.Label()
        Me.RichTextBox_Return_GetDllVersion = New System.Windows.Forms.RichTextBox()
        Me.Label_Rtn_Version = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.Label_IF_SetPath = New System.Windows.Forms.Label()
        Me.RichTextBox_IFDESC_SetDBPathName = New System.Windows.Forms.RichTextBox()
        Me.Label_IN_SetPath = New System.Windows.Forms.Label()
        Me.Label_Out_SetPath = New System.Windows.Forms.Label()
        Me.RichTextBox_ErrInfo_SetDBPathName = New System.Windows.Forms.RichTextBox()
        Me.Label_RCode_SetPath = New System.Windows.Forms.Label()
        Me.RichTextBox_DBPathName_SetDBPathName = New System.Windows.Forms.RichTextBox()
        Me.RichTextBox_Return_SetDBPathName = New System.Windows.Forms.RichTextBox()
        Me.Button_SET_DBPATHNAME = New System.Windows.Forms.Button()
        Me.Label_EXE_SetPath = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.Label_IF_ProductType = New System.Windows.Forms.Label()
        Me.RichTextBox_IFDESC_GetProductType = New System.Windows.Forms.RichTextBox()
        Me.Label_In_ProductType = New System.Windows.Forms.Label()
        Me.RichTextBox_ErrInfo_GetProductType = New System.Windows.Forms.RichTextBox()
        Me.Label_RCode_ProductType = New System.Windows.Forms.Label()
        Me.RichTextBox_TypeList_GetProductType = New System.Windows.Forms.RichTextBox()
        Me.RichTextBox_Return_GetProductType = New System.Windows.Forms.RichTextBox()
        Me.Label_Out2_ProductType = New System.Windows.Forms.Label()
        Me.Label_Out1_ProductType = New System.Windows.Forms.Label()
        Me.RichTextBox_Language_GetProductType = New System.Windows.Forms.RichTextBox()
        Me.Button_GetProductType = New System.Windows.Forms.Button()
        Me.Label_EXE_ProductType = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.SplitContainer4 = New System.Windows.Forms.SplitContainer()
        Me.Label_IF_BladeType = New System.Windows.Forms.Label()
        Me.RichTextBox_IFDESC_GetBladeType = New System.Windows.Forms.RichTextBox()
        Me.Label_In_BladeType = New System.Windows.Forms.Label()
        Me.RichTextBox_ErrInfo_GetBladeType = New System.Windows.Forms.RichTextBox()
        Me.Label_RCode_BladeType = New System.Windows.Forms.Label()
        Me.RichTextBox_TypeList_GetBladeTYpe = New System.Windows.Forms.RichTextBox()
        Me.RichTextBox_Return_GetBladeTYpe = New System.Windows.Forms.RichTextBox()
        Me.Label_Out2_BladeType = New System.Windows.Forms.Label()
        Me.Label_Out1_BladeType = New System.Windows.Forms.Label()
        Me.RichTextBox_Language_GetBladeType = New System.Windows.Forms.RichTextBox()
        Me.Button_GetBladeType = New System.Windows.Forms.Button()
        Me.Label_EXE_BladeType = New System.Windows.Forms.Label()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.SplitContainer5 = New System.Windows.Forms.SplitContainer()
        Me.Label_IF_Inlet = New System.Windows.Forms.Label()
        Me.RichTextBox_IFDESC_GetInletType = New System.Windows.Forms.RichTextBox()
        Me.Label_In_Inlet = New System.Windows.Forms.Label()
        Me.RichTextBox_Errinfo_GetInletType = New System.Windows.Forms.RichTextBox()
        Me.Label_RCode_Inlet = New System.Windows.Forms.Label()
        Me.RichTextBox_TypeList_GetInletType = New System.Windows.Forms.RichTextBox()
        Me.RichTextBox_Return_GetInletType = New System.Windows.Forms.RichTextBox()
        Me.Label_Out2_Inlet = New System.Windows.Forms.Label()
        Me.Label_Out1_Inlet = New System.Windows.Forms.Label()
        Me.RichTextBox_Language_GetInletType = New System.Windows.Forms.RichTextBox()
        Me.Button_GetInletType = New System.Windows.Forms.Button()
        Me.Label_EXE_Inlet = New System.Windows.Forms.Label()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.SplitContainer6 = New System.Windows.Forms.SplitContainer()
        Me.Label_IF_Mask = New System.Windows.Forms.Label()
        Me.RichTextBox_IFDESC_GetMaskType = New System.Windows.Forms.RichTextBox()
        Me.Label_In_Mask = New System.Windows.Forms.Label()
        Me.RichTextBox_ErrInfo_GetMaskType = New System.Windows.Forms.RichTextBox()
        Me.Label_RCode_Mask = New System.Windows.Forms.Label()
        Me.RichTextBox_TypeList_GetMaskType = New System.Windows.Forms.RichTextBox()
        Me.RichTextBox_Return_GetMaskType = New System.Windows.Forms.RichTextBox()
        Me.Label_Out2_Mask = New System.Windows.Forms.Label()
        Me.Label_Out1_Mask = New System.Windows.Forms.Label()
        Me.RichTextBox_Language_GetMaskType = New System.Windows.Forms.RichTextBox()
        Me.Button_GetMaskType = New System.Windows.Forms.Button()
        Me.Label_EXE_Mask = New System.Windows.Forms.Label()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.SplitContainer7 = New System.Windows.Forms.SplitContainer()
        Me.Label_IF_Phase = New System.Windows.Forms.Label()
        Me.RichTextBox_IFDESC_GetPhaseType = New System.Windows.Forms.RichTextBox()
        Me.Label_In_Phase = New System.Windows.Forms.Label()
        Me.RichTextBox_ErrInfo_GetPhaseType = New System.Windows.Forms.RichTextBox()
        Me.Label_RCode_Phase = New System.Windows.Forms.Label()
        Me.RichTextBox_TypeList_GetPhaseType = New System.Windows.Forms.RichTextBox()
        Me.RichTextBox_Return_GetPhaseType = New System.Windows.Forms.RichTextBox()
        Me.Label_Out2_Phase = New System.Windows.Forms.Label()
        Me.Label_Out1_Phase = New System.Windows.Forms.Label()
        Me.RichTextBox_Language_GetPhaseType = New System.Windows.Forms.RichTextBox()
        Me.Button_GetPhaseType = New System.Windows.Forms.Button()
        Me.Label_EXE_Phase = New System.Windows.Forms.Label()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.SplitContainer8 = New System.Windows.Forms.SplitContainer()
        Me.Label_IF_Material = New System.Windows.Forms.Label()
        Me.RichTextBox_IFDESC_GetMaterialType = New System.Windows.Forms.RichTextBox()
        Me.Label_In_Material = New System.Windows.Forms.Label()
        Me.RichTextBox_ErrInfo_GetMaterialType = New System.Windows.Forms.RichTextBox()
        Me.Label_RCode_Material = New System.Windows.Forms.Label()
        Me.RichTextBox_Typelist_GetMaterialType = New System.Windows.Forms.RichTextBox()
        Me.RichTextBox_Return_GetMaterialType = New System.Windows.Forms.RichTextBox()
        Me.Label_Out2_Material = New System.Windows.Forms.Label()
        Me.Label_Out1_Material = New System.Windows.Forms.Label()
        Me.RichTextBox_Language_GetMaterialType = New System.Windows.Forms.RichTextBox()
        Me.Button_GetMaterialType = New System.Windows.Forms.Button()
        Me.Label_EXE_Material = New System.Windows.Forms.Label()
        Me.TabPage9 = New System.Windows.Forms.TabPage()
        Me.SplitContainer9 = New System.Windows.Forms.SplitContainer()
        Me.Label_IF_Wheel = New System.Windows.Forms.Label()
        Me.RichTextBox_IFDESC_GetWheelType = New System.Windows.Forms.RichTextBox()
        Me.Label_In_Wheel = New System.Windows.Forms.Label()
        Me.RichTextBox_ErrInfo_GetWheelType = New System.Windows.Forms.RichTextBox()
        Me.Label_RCode_Wheel = New System.Windows.Forms.Label()
        Me.RichTextBox_TypeList_GetWheelType = New System.Windows.Forms.RichTextBox()
        Me.RichTextBox_Return_GetWheelType = New System.Windows.Forms.RichTextBox()
        Me.Label_Out2_Wheel = New System.Windows.Forms.Label()
        Me.Label_Out1_Wheel = New System.Windows.Forms.Label()
        Me.RichTextBox_Language_GetWheelType = New System.Windows.Forms.RichTextBox()
        Me.Button_GetWheelType = New System.Windows.Forms.Button()
        Me.Label_EXE_Wheel = New System.Windows.Forms.Label()
        Me.TabPage10 = New System.Windows.Forms.TabPage()
        Me.SplitContainer10 = New System.Windows.Forms.SplitContainer()
        Me.Label_IF_GPList = New System.Windows.Forms.Label()
        Me.RichTextBox_IFDESC_GetProductList = New System.Windows.Forms.RichTextBox()
        Me.Label_RCode_GPList = New System.Windows.Forms.Label()
        Me.RichTextBox_ErrInfo_GetProductlist = New System.Windows.Forms.RichTextBox()
        Me.RichTextBox_return_GetProductList = New System.Windows.Forms.RichTextBox()
        Me.Label_Out2_GPList = New System.Windows.Forms.Label()
        Me.RichTextBox_Result_GetProductlist = New System.Windows.Forms.RichTextBox()
        Me.Label_Out1_GPList = New System.Windows.Forms.Label()
        Me.Button_GetProductList = New System.Windows.Forms.Button()
        Me.Label_EXE_GPList = New System.Windows.Forms.Label()
        Me.TabPage11 = New System.Windows.Forms.TabPage()
        Me.SplitContainer11 = New System.Windows.Forms.SplitContainer()
        Me.Label_IF_GProductInfo = New System.Windows.Forms.Label()
        Me.RichTextBox_IFDESC_GetProductInfo = New System.Windows.Forms.RichTextBox()
        Me.Label_In1_GProductInfo = New System.Windows.Forms.Label()
        Me.RichTextBox_Return_GetProductInfo = New System.Windows.Forms.RichTextBox()
        Me.RichTextBox_ErrInfo_GetProductInfo = New System.Windows.Forms.RichTextBox()
        Me.Label_In2_GProductInfo = New System.Windows.Forms.Label()
        Me.RichTextBox_ProductInfo_GetProductInfo = New System.Windows.Forms.RichTextBox()
        Me.RichTextBox_ProductName_GetProductInfo = New System.Windows.Forms.RichTextBox()
        Me.Label_Out2_GProductInfo = New System.Windows.Forms.Label()
        Me.RichTextBox_FieldList_GetProductInfo = New System.Windows.Forms.RichTextBox()
        Me.Label_Out1_GProductInfo = New System.Windows.Forms.Label()
        Me.Label_RCode_GProductInfo = New System.Windows.Forms.Label()
        Me.Button_GetProductInfo = New System.Windows.Forms.Button()
        Me.Label_EXE_GProductInfo = New System.Windows.Forms.Label()
        Me.TabPage12 = New System.Windows.Forms.TabPage()
        Me.SplitContainer12 = New System.Windows.Forms.SplitContainer()
        Me.Label_IF_GTestInfo = New System.Windows.Forms.Label()
        Me.RichTextBox_IFDESC_GetProductTestInfo = New System.Windows.Forms.RichTextBox()
        Me.Label_In_GTestInfo = New System.Windows.Forms.Label()
        Me.RichTextBox_ErrInfo_GetProductTestInfo = New System.Windows.Forms.RichTextBox()
        Me.Label_RCode_GTestInfo = New System.Windows.Forms.Label()
        Me.RichTextBox_TestInfo = New System.Windows.Forms.RichTextBox()
        Me.RichTextBox_Return_GetProductTestInfo = New System.Windows.Forms.RichTextBox()
        Me.Label_Out2_GTestInfo = New System.Windows.Forms.Label()
        Me.Label_Out1_GTestInfo = New System.Windows.Forms.Label()
        Me.RichTextBox_ProductName_GetProductTestInfo = New System.Windows.Forms.RichTextBox()
        Me.Button_GetProductTestInfo = New System.Windows.Forms.Button()
        Me.Label_EXE_GTestInfo = New System.Windows.Forms.Label()
        Me.TabPage13 = New System.Windows.Forms.TabPage()
        Me.SplitContainer13 = New System.Windows.Forms.SplitContainer()
        Me.Label_IF_GTestInfoByID = New System.Windows.Forms.Label()
        Me.RichTextBox_IFDESC_GetTestInfoByID = New System.Windows.Forms.RichTextBox()
        Me.Label_In_GTestInfoByID = New System.Windows.Forms.Label()
        Me.RichTextBox_TestInfo_GetTestInfoByID = New System.Windows.Forms.RichTextBox()
        Me.RichTextBox_ErrInfo_GetTestInfoByID = New System.Windows.Forms.RichTextBox()
        Me.Label_Out1_GTestInfoByID = New System.Windows.Forms.Label()
        Me.RichTextBox_TestID_GetTestInfoByID = New System.Windows.Forms.RichTextBox()
        Me.Label_Out2_GTestInfoByID = New System.Windows.Forms.Label()
        Me.Label_RCode_GTestInfoByID = New System.Windows.Forms.Label()
        Me.RichTextBox_Return_GetTestInfoByID = New System.Windows.Forms.RichTextBox()
        Me.Button_GetTestInfoByID = New System.Windows.Forms.Button()
        Me.Label_EXE_GTestInfoByID = New System.Windows.Forms.Label()
        Me.TabPage14 = New System.Windows.Forms.TabPage()
        Me.SplitContainer14 = New System.Windows.Forms.SplitContainer()
        Me.Label_IF_GPTESTDATA = New System.Windows.Forms.Label()
        Me.RichTextBox_IFDESC_GetProductTestData = New System.Windows.Forms.RichTextBox()
        Me.Label_In_GPTESTDATA = New System.Windows.Forms.Label()
        Me.RichTextBox_ErrInfo_GetProductTestData = New System.Windows.Forms.RichTextBox()
        Me.Label_RCode_GPTESTDATA = New System.Windows.Forms.Label()
        Me.RichTextBox_TestData_GetProductTestData = New System.Windows.Forms.RichTextBox()
        Me.RichTextBox_Return_GetProductTestData = New System.Windows.Forms.RichTextBox()
        Me.Label_Out2_GPTESTDATA = New System.Windows.Forms.Label()
        Me.Label_Out1_GPTESTDATA = New System.Windows.Forms.Label()
        Me.RichTextBox_TestID_GetProductTestData = New System.Windows.Forms.RichTextBox()
        Me.Button_GetProductTestData = New System.Windows.Forms.Button()
        Me.Label_EXE_GPTESTDATA = New System.Windows.Forms.Label()
        Me.TabPage15 = New System.Windows.Forms.TabPage()
        Me.SplitContainer15 = New System.Windows.Forms.SplitContainer()
        Me.Label_IF_GTData = New System.Windows.Forms.Label()
        Me.RichTextBox_IFDESC_GetTechnicalData = New System.Windows.Forms.RichTextBox()
        Me.Label_In_GTData = New System.Windows.Forms.Label()
        Me.RichTextBox_ErrInfo_GetTechnicalData = New System.Windows.Forms.RichTextBox()
        Me.Label_RCode_GTData = New System.Windows.Forms.Label()
        Me.RichTextBox_Result_GetTechnicalData = New System.Windows.Forms.RichTextBox()
        Me.RichTextBox_Return_GetTechnicalData = New System.Windows.Forms.RichTextBox()
        Me.Label_Out2_GTData = New System.Windows.Forms.Label()
        Me.Label_Out1_GTData = New System.Windows.Forms.Label()
        Me.RichTextBox_ProductName_GetTechnicalData = New System.Windows.Forms.RichTextBox()
        Me.Button_GetTechnicalData = New System.Windows.Forms.Button()
        Me.Label_EXE_GTData = New System.Windows.Forms.Label()
        Me.TabPage16 = New System.Windows.Forms.TabPage()
        Me.Button_SearchProducts = New System.Windows.Forms.Button()
        Me.Label_EXE_SProduct = New System.Windows.Forms.Label()
        Me.SplitContainer16 = New System.Windows.Forms.SplitContainer()
        Me.Label_IF_SProduct = New System.Windows.Forms.Label()
        Me.RichTextBox_IFDESC_SearchProducts = New System.Windows.Forms.RichTextBox()
        Me.Label_In_SProduct = New System.Windows.Forms.Label()
        Me.RichTextBox_ErrInfo_SearchProducts = New System.Windows.Forms.RichTextBox()
        Me.Label_RCode_SProduct = New System.Windows.Forms.Label()
        Me.RichTextBox_ProductList_SearchProducts = New System.Windows.Forms.RichTextBox()
        Me.RichTextBox_Return_SearchProducts = New System.Windows.Forms.RichTextBox()
        Me.Label_Out2_SProduct = New System.Windows.Forms.Label()
        Me.RichTextBox_ReqStr_SearchProducts = New System.Windows.Forms.RichTextBox()
        Me.Label_Out1_SProduct = New System.Windows.Forms.Label()
        Me.TabPage17 = New System.Windows.Forms.TabPage()
        Me.SplitContainer17 = New System.Windows.Forms.SplitContainer()
        Me.RichTextBox_IFDESC_GetGraph = New System.Windows.Forms.RichTextBox()
        Me.Label_IF_Graph = New System.Windows.Forms.Label()
        Me.Label_In1_Graph = New System.Windows.Forms.Label()
        Me.PictureBox_GetGraph = New System.Windows.Forms.PictureBox()
        Me.Label_RCode_Graph = New System.Windows.Forms.Label()
        Me.RichTextBox_GraphPathName_GetGraph = New System.Windows.Forms.RichTextBox()
        Me.RichTextBox_Return_GetGraph = New System.Windows.Forms.RichTextBox()
        Me.RichTextBox_ErrInfo_GetGraph = New System.Windows.Forms.RichTextBox()
        Me.Label_In2_Graph = New System.Windows.Forms.Label()
        Me.Label_Out2_Graph = New System.Windows.Forms.Label()
        Me.Label_Out1_Graph = New System.Windows.Forms.Label()
        Me.RichTextBox_GrahType_GetGraph = New System.Windows.Forms.RichTextBox()
        Me.RichTextBox_ProductName_GetGraph = New System.Windows.Forms.RichTextBox()
        Me.Button_GetGraph = New System.Windows.Forms.Button()
        Me.Label_EXE_Graph = New System.Windows.Forms.Label()
        Me.TabPage18 = New System.Windows.Forms.TabPage()
        Me.SplitContainer18 = New System.Windows.Forms.SplitContainer()
        Me.Label_IF_FanGrid = New System.Windows.Forms.Label()
        Me.RichTextBox_IFDESC_FanGrid = New System.Windows.Forms.RichTextBox()
        Me.Label_IN1_FanGrid = New System.Windows.Forms.Label()
        Me.RichTextBox_ERR_FanGrid = New System.Windows.Forms.RichTextBox()
        Me.RichTextBox_INPUT_FanGrid = New System.Windows.Forms.RichTextBox()
        Me.Label_Out2_FanGrid = New System.Windows.Forms.Label()
        Me.RichTextBox_OUT1_FanGrid = New System.Windows.Forms.RichTextBox()
        Me.RichTextBox_RCODE_FanGrid = New System.Windows.Forms.RichTextBox()
        Me.Label_RCode_FanGrid = New System.Windows.Forms.Label()
        Me.Label_OUT1_FanGrid = New System.Windows.Forms.Label()
        Me.Button_CALC_FANGRID = New System.Windows.Forms.Button()
        Me.Label_EXE_FanGrid = New System.Windows.Forms.Label()
        Me.Button_OK = New System.Windows.Forms.Button()
        Me.TabControl_DLLTest.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer4.Panel1.SuspendLayout()
        Me.SplitContainer4.Panel2.SuspendLayout()
        Me.SplitContainer4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        CType(Me.SplitContainer5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer5.Panel1.SuspendLayout()
        Me.SplitContainer5.Panel2.SuspendLayout()
        Me.SplitContainer5.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        CType(Me.SplitContainer6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer6.Panel1.SuspendLayout()
        Me.SplitContainer6.Panel2.SuspendLayout()
        Me.SplitContainer6.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        CType(Me.SplitContainer7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer7.Panel1.SuspendLayout()
        Me.SplitContainer7.Panel2.SuspendLayout()
        Me.SplitContainer7.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        CType(Me.SplitContainer8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer8.Panel1.SuspendLayout()
        Me.SplitContainer8.Panel2.SuspendLayout()
        Me.SplitContainer8.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        CType(Me.SplitContainer9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer9.Panel1.SuspendLayout()
        Me.SplitContainer9.Panel2.SuspendLayout()
        Me.SplitContainer9.SuspendLayout()
        Me.TabPage10.SuspendLayout()
        CType(Me.SplitContainer10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer10.Panel1.SuspendLayout()
        Me.SplitContainer10.Panel2.SuspendLayout()
        Me.SplitContainer10.SuspendLayout()
        Me.TabPage11.SuspendLayout()
        CType(Me.SplitContainer11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer11.Panel1.SuspendLayout()
        Me.SplitContainer11.Panel2.SuspendLayout()
        Me.SplitContainer11.SuspendLayout()
        Me.TabPage12.SuspendLayout()
        CType(Me.SplitContainer12, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer12.Panel1.SuspendLayout()
        Me.SplitContainer12.Panel2.SuspendLayout()
        Me.SplitContainer12.SuspendLayout()
        Me.TabPage13.SuspendLayout()
        CType(Me.SplitContainer13, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer13.Panel1.SuspendLayout()
        Me.SplitContainer13.Panel2.SuspendLayout()
        Me.SplitContainer13.SuspendLayout()
        Me.TabPage14.SuspendLayout()
        CType(Me.SplitContainer14, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer14.Panel1.SuspendLayout()
        Me.SplitContainer14.Panel2.SuspendLayout()
        Me.SplitContainer14.SuspendLayout()
        Me.TabPage15.SuspendLayout()
        CType(Me.SplitContainer15, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer15.Panel1.SuspendLayout()
        Me.SplitContainer15.Panel2.SuspendLayout()
        Me.SplitContainer15.SuspendLayout()
        Me.TabPage16.SuspendLayout()
        CType(Me.SplitContainer16, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer16.Panel1.SuspendLayout()
        Me.SplitContainer16.Panel2.SuspendLayout()
        Me.SplitContainer16.SuspendLayout()
        Me.TabPage17.SuspendLayout()
        CType(Me.SplitContainer17, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer17.Panel1.SuspendLayout()
        Me.SplitContainer17.Panel2.SuspendLayout()
        Me.SplitContainer17.SuspendLayout()
        CType(Me.PictureBox_GetGraph, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage18.SuspendLayout()
        CType(Me.SplitContainer18, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer18.Panel1.SuspendLayout()
        Me.SplitContainer18.Panel2.SuspendLayout()
        Me.SplitContainer18.SuspendLayout()
        Me.SuspendLayout()
        'TabControl_DLLTest
        Me.TabControl_DLLTest.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TabControl_DLLTest.Controls.Add(Me.TabPage1)
        Me.TabControl_DLLTest.Controls.Add(Me.TabPage2)
        Me.TabControl_DLLTest.Controls.Add(Me.TabPage3)
        Me.TabControl_DLLTest.Controls.Add(Me.TabPage4)
        Me.TabControl_DLLTest.Controls.Add(Me.TabPage5)
        Me.TabControl_DLLTest.Controls.Add(Me.TabPage6)
        Me.TabControl_DLLTest.Controls.Add(Me.TabPage7)
        Me.TabControl_DLLTest.Controls.Add(Me.TabPage8)
        Me.TabControl_DLLTest.Controls.Add(Me.TabPage9)
        Me.TabControl_DLLTest.Controls.Add(Me.TabPage10)
        Me.TabControl_DLLTest.Controls.Add(Me.TabPage11)
        Me.TabControl_DLLTest.Controls.Add(Me.TabPage12)
        Me.TabControl_DLLTest.Controls.Add(Me.TabPage13)
        Me.TabControl_DLLTest.Controls.Add(Me.TabPage14)
        Me.TabControl_DLLTest.Controls.Add(Me.TabPage15)
        Me.TabControl_DLLTest.Controls.Add(Me.TabPage16)
        Me.TabControl_DLLTest.Controls.Add(Me.TabPage17)
        Me.TabControl_DLLTest.Controls.Add(Me.TabPage18)
        Me.TabControl_DLLTest.Location = New System.Drawing.Point(19, 21)
        Me.TabControl_DLLTest.Multiline = True
        Me.TabControl_DLLTest.Name = "TabControl_DLLTest"
        Me.TabControl_DLLTest.SelectedIndex = 0
        Me.TabControl_DLLTest.Size = New System.Drawing.Size(977, 605)
        Me.TabControl_DLLTest.TabIndex = 9
        'TabPage1
        Me.TabPage1.Controls.Add(Me.Label_EXE_Version)
        Me.TabPage1.Controls.Add(Me.Button_GetDllVersion)
        Me.TabPage1.Controls.Add(Me.SplitContainer1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 40)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(969, 561)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "GET_DLL_VERSION"
        Me.TabPage1.UseVisualStyleBackColor = True
        'Label_EXE_Version
        Me.Label_EXE_Version.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_EXE_Version.AutoSize = True
        Me.Label_EXE_Version.Location = New System.Drawing.Point(10, 533)
        Me.Label_EXE_Version.Name = "Label_EXE_Version"
        Me.Label_EXE_Version.Size = New System.Drawing.Size(65, 12)
        Me.Label_EXE_Version.TabIndex = 0
        Me.Label_EXE_Version.Text = "执行测试："
        'Button_GetDllVersion
        Me.Button_GetDllVersion.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_GetDllVersion.Location = New System.Drawing.Point(100, 524)
        Me.Button_GetDllVersion.Name = "Button_GetDllVersion"
        Me.Button_GetDllVersion.Size = New System.Drawing.Size(123, 31)
        Me.Button_GetDllVersion.TabIndex = 1
        Me.Button_GetDllVersion.Text = "GET_DLL_VERSION"
        Me.Button_GetDllVersion.UseVisualStyleBackColor = True
        'SplitContainer1
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(8, 11)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        'SplitContainer1.Panel1
        Me.SplitContainer1.Panel1.Controls.Add(Me.RichTextBox_IFDESC_GetDllVersion)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label_IF_Version)
        'SplitContainer1.Panel2
        Me.SplitContainer1.Panel2.Controls.Add(Me.RichTextBox_Return_GetDllVersion)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_Rtn_Version)
        Me.SplitContainer1.Size = New System.Drawing.Size(958, 507)
        Me.SplitContainer1.SplitterDistance = 335
        Me.SplitContainer1.TabIndex = 5
        'RichTextBox_IFDESC_GetDllVersion
        Me.RichTextBox_IFDESC_GetDllVersion.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_IFDESC_GetDllVersion.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_IFDESC_GetDllVersion.ForeColor = System.Drawing.Color.Blue
        Me.RichTextBox_IFDESC_GetDllVersion.Location = New System.Drawing.Point(3, 20)
        Me.RichTextBox_IFDESC_GetDllVersion.Name = "RichTextBox_IFDESC_GetDllVersion"
        Me.RichTextBox_IFDESC_GetDllVersion.ReadOnly = True
        Me.RichTextBox_IFDESC_GetDllVersion.Size = New System.Drawing.Size(952, 313)
        Me.RichTextBox_IFDESC_GetDllVersion.TabIndex = 3
        Me.RichTextBox_IFDESC_GetDllVersion.Text = ""
        'Label_IF_Version
        Me.Label_IF_Version.AutoSize = True
        Me.Label_IF_Version.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label_IF_Version.Location = New System.Drawing.Point(0, 0)
        Me.Label_IF_Version.Name = "Label_IF_Version"
        Me.Label_IF_Version.Size = New System.Drawing.Size(65, 12)
        Me.Label_IF_Version.TabIndex = 0
        Me.Label_IF_Version.Text = "接口说明："
        'RichTextBox_Return_GetDllVersion
        Me.RichTextBox_Return_GetDllVersion.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_Return_GetDllVersion.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_Return_GetDllVersion.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.RichTextBox_Return_GetDllVersion.Location = New System.Drawing.Point(3, 15)
        Me.RichTextBox_Return_GetDllVersion.Name = "RichTextBox_Return_GetDllVersion"
        Me.RichTextBox_Return_GetDllVersion.ReadOnly = True
        Me.RichTextBox_Return_GetDllVersion.Size = New System.Drawing.Size(952, 149)
        Me.RichTextBox_Return_GetDllVersion.TabIndex = 4
        Me.RichTextBox_Return_GetDllVersion.Text = ""
        'Label_Rtn_Version
        Me.Label_Rtn_Version.AutoSize = True
        Me.Label_Rtn_Version.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label_Rtn_Version.Location = New System.Drawing.Point(0, 0)
        Me.Label_Rtn_Version.Name = "Label_Rtn_Version"
        Me.Label_Rtn_Version.Size = New System.Drawing.Size(65, 12)
        Me.Label_Rtn_Version.TabIndex = 0
        Me.Label_Rtn_Version.Text = "返回结果："
        'TabPage2
        Me.TabPage2.Controls.Add(Me.SplitContainer2)
        Me.TabPage2.Controls.Add(Me.Button_SET_DBPATHNAME)
        Me.TabPage2.Controls.Add(Me.Label_EXE_SetPath)
        Me.TabPage2.Location = New System.Drawing.Point(4, 40)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(969, 561)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "SET_DBPATHNAME"
        Me.TabPage2.UseVisualStyleBackColor = True
        'SplitContainer2
        Me.SplitContainer2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer2.Location = New System.Drawing.Point(6, 6)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        'SplitContainer2.Panel1
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label_IF_SetPath)
        Me.SplitContainer2.Panel1.Controls.Add(Me.RichTextBox_IFDESC_SetDBPathName)
        'SplitContainer2.Panel2
        Me.SplitContainer2.Panel2.Controls.Add(Me.Label_IN_SetPath)
        Me.SplitContainer2.Panel2.Controls.Add(Me.Label_Out_SetPath)
        Me.SplitContainer2.Panel2.Controls.Add(Me.RichTextBox_ErrInfo_SetDBPathName)
        Me.SplitContainer2.Panel2.Controls.Add(Me.Label_RCode_SetPath)
        Me.SplitContainer2.Panel2.Controls.Add(Me.RichTextBox_DBPathName_SetDBPathName)
        Me.SplitContainer2.Panel2.Controls.Add(Me.RichTextBox_Return_SetDBPathName)
        Me.SplitContainer2.Size = New System.Drawing.Size(957, 515)
        Me.SplitContainer2.SplitterDistance = 344
        Me.SplitContainer2.TabIndex = 13
        'Label_IF_SetPath
        Me.Label_IF_SetPath.AutoSize = True
        Me.Label_IF_SetPath.Location = New System.Drawing.Point(3, 0)
        Me.Label_IF_SetPath.Name = "Label_IF_SetPath"
        Me.Label_IF_SetPath.Size = New System.Drawing.Size(65, 12)
        Me.Label_IF_SetPath.TabIndex = 3
        Me.Label_IF_SetPath.Text = "接口说明："
        'RichTextBox_IFDESC_SetDBPathName
        Me.RichTextBox_IFDESC_SetDBPathName.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_IFDESC_SetDBPathName.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_IFDESC_SetDBPathName.ForeColor = System.Drawing.Color.Blue
        Me.RichTextBox_IFDESC_SetDBPathName.Location = New System.Drawing.Point(3, 15)
        Me.RichTextBox_IFDESC_SetDBPathName.Name = "RichTextBox_IFDESC_SetDBPathName"
        Me.RichTextBox_IFDESC_SetDBPathName.ReadOnly = True
        Me.RichTextBox_IFDESC_SetDBPathName.Size = New System.Drawing.Size(951, 326)
        Me.RichTextBox_IFDESC_SetDBPathName.TabIndex = 7
        Me.RichTextBox_IFDESC_SetDBPathName.Text = ""
        'Label_IN_SetPath
        Me.Label_IN_SetPath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_IN_SetPath.AutoSize = True
        Me.Label_IN_SetPath.Location = New System.Drawing.Point(3, 0)
        Me.Label_IN_SetPath.Name = "Label_IN_SetPath"
        Me.Label_IN_SetPath.Size = New System.Drawing.Size(137, 12)
        Me.Label_IN_SetPath.TabIndex = 10
        Me.Label_IN_SetPath.Text = "输入参数(DBPathName)："
        'Label_Out_SetPath
        Me.Label_Out_SetPath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Out_SetPath.AutoSize = True
        Me.Label_Out_SetPath.Location = New System.Drawing.Point(3, 47)
        Me.Label_Out_SetPath.Name = "Label_Out_SetPath"
        Me.Label_Out_SetPath.Size = New System.Drawing.Size(119, 12)
        Me.Label_Out_SetPath.TabIndex = 9
        Me.Label_Out_SetPath.Text = "输出参数(ErrInfo)："
        'RichTextBox_ErrInfo_SetDBPathName
        Me.RichTextBox_ErrInfo_SetDBPathName.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_ErrInfo_SetDBPathName.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_ErrInfo_SetDBPathName.ForeColor = System.Drawing.Color.Red
        Me.RichTextBox_ErrInfo_SetDBPathName.Location = New System.Drawing.Point(5, 68)
        Me.RichTextBox_ErrInfo_SetDBPathName.Name = "RichTextBox_ErrInfo_SetDBPathName"
        Me.RichTextBox_ErrInfo_SetDBPathName.ReadOnly = True
        Me.RichTextBox_ErrInfo_SetDBPathName.Size = New System.Drawing.Size(949, 47)
        Me.RichTextBox_ErrInfo_SetDBPathName.TabIndex = 11
        Me.RichTextBox_ErrInfo_SetDBPathName.Text = ""
        'Label_RCode_SetPath
        Me.Label_RCode_SetPath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_RCode_SetPath.AutoSize = True
        Me.Label_RCode_SetPath.Location = New System.Drawing.Point(1, 118)
        Me.Label_RCode_SetPath.Name = "Label_RCode_SetPath"
        Me.Label_RCode_SetPath.Size = New System.Drawing.Size(89, 12)
        Me.Label_RCode_SetPath.TabIndex = 5
        Me.Label_RCode_SetPath.Text = "返回结果代码："
        'RichTextBox_DBPathName_SetDBPathName
        Me.RichTextBox_DBPathName_SetDBPathName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_DBPathName_SetDBPathName.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_DBPathName_SetDBPathName.ForeColor = System.Drawing.Color.Green
        Me.RichTextBox_DBPathName_SetDBPathName.Location = New System.Drawing.Point(5, 15)
        Me.RichTextBox_DBPathName_SetDBPathName.Multiline = False
        Me.RichTextBox_DBPathName_SetDBPathName.Name = "RichTextBox_DBPathName_SetDBPathName"
        Me.RichTextBox_DBPathName_SetDBPathName.Size = New System.Drawing.Size(949, 29)
        Me.RichTextBox_DBPathName_SetDBPathName.TabIndex = 12
        Me.RichTextBox_DBPathName_SetDBPathName.Text = ""
        Me.RichTextBox_DBPathName_SetDBPathName.WordWrap = False
        'RichTextBox_Return_SetDBPathName
        Me.RichTextBox_Return_SetDBPathName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_Return_SetDBPathName.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_Return_SetDBPathName.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.RichTextBox_Return_SetDBPathName.Location = New System.Drawing.Point(5, 133)
        Me.RichTextBox_Return_SetDBPathName.Name = "RichTextBox_Return_SetDBPathName"
        Me.RichTextBox_Return_SetDBPathName.ReadOnly = True
        Me.RichTextBox_Return_SetDBPathName.Size = New System.Drawing.Size(949, 31)
        Me.RichTextBox_Return_SetDBPathName.TabIndex = 8
        Me.RichTextBox_Return_SetDBPathName.Text = ""
        'Button_SET_DBPATHNAME
        Me.Button_SET_DBPATHNAME.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_SET_DBPATHNAME.Location = New System.Drawing.Point(100, 527)
        Me.Button_SET_DBPATHNAME.Name = "Button_SET_DBPATHNAME"
        Me.Button_SET_DBPATHNAME.Size = New System.Drawing.Size(123, 31)
        Me.Button_SET_DBPATHNAME.TabIndex = 6
        Me.Button_SET_DBPATHNAME.Text = "SET_DBPATHNAME"
        Me.Button_SET_DBPATHNAME.UseVisualStyleBackColor = True
        'Label_EXE_SetPath
        Me.Label_EXE_SetPath.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_EXE_SetPath.AutoSize = True
        Me.Label_EXE_SetPath.Location = New System.Drawing.Point(10, 535)
        Me.Label_EXE_SetPath.Name = "Label_EXE_SetPath"
        Me.Label_EXE_SetPath.Size = New System.Drawing.Size(65, 12)
        Me.Label_EXE_SetPath.TabIndex = 4
        Me.Label_EXE_SetPath.Text = "执行测试："
        'TabPage3
        Me.TabPage3.Controls.Add(Me.SplitContainer3)
        Me.TabPage3.Controls.Add(Me.Button_GetProductType)
        Me.TabPage3.Controls.Add(Me.Label_EXE_ProductType)
        Me.TabPage3.Location = New System.Drawing.Point(4, 40)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(969, 561)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "GET_PRODUCT_TYPE"
        Me.TabPage3.UseVisualStyleBackColor = True
        'SplitContainer3
        Me.SplitContainer3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer3.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer3.Name = "SplitContainer3"
        Me.SplitContainer3.Orientation = System.Windows.Forms.Orientation.Horizontal
        'SplitContainer3.Panel1
        Me.SplitContainer3.Panel1.Controls.Add(Me.Label_IF_ProductType)
        Me.SplitContainer3.Panel1.Controls.Add(Me.RichTextBox_IFDESC_GetProductType)
        'SplitContainer3.Panel2
        Me.SplitContainer3.Panel2.Controls.Add(Me.Label_In_ProductType)
        Me.SplitContainer3.Panel2.Controls.Add(Me.RichTextBox_ErrInfo_GetProductType)
        Me.SplitContainer3.Panel2.Controls.Add(Me.Label_RCode_ProductType)
        Me.SplitContainer3.Panel2.Controls.Add(Me.RichTextBox_TypeList_GetProductType)
        Me.SplitContainer3.Panel2.Controls.Add(Me.RichTextBox_Return_GetProductType)
        Me.SplitContainer3.Panel2.Controls.Add(Me.Label_Out2_ProductType)
        Me.SplitContainer3.Panel2.Controls.Add(Me.Label_Out1_ProductType)
        Me.SplitContainer3.Panel2.Controls.Add(Me.RichTextBox_Language_GetProductType)
        Me.SplitContainer3.Size = New System.Drawing.Size(963, 515)
        Me.SplitContainer3.SplitterDistance = 300
        Me.SplitContainer3.TabIndex = 17
        'Label_IF_ProductType
        Me.Label_IF_ProductType.AutoSize = True
        Me.Label_IF_ProductType.Location = New System.Drawing.Point(3, 0)
        Me.Label_IF_ProductType.Name = "Label_IF_ProductType"
        Me.Label_IF_ProductType.Size = New System.Drawing.Size(65, 12)
        Me.Label_IF_ProductType.TabIndex = 3
        Me.Label_IF_ProductType.Text = "接口说明："
        'RichTextBox_IFDESC_GetProductType
        Me.RichTextBox_IFDESC_GetProductType.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_IFDESC_GetProductType.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_IFDESC_GetProductType.ForeColor = System.Drawing.Color.Blue
        Me.RichTextBox_IFDESC_GetProductType.Location = New System.Drawing.Point(5, 15)
        Me.RichTextBox_IFDESC_GetProductType.Name = "RichTextBox_IFDESC_GetProductType"
        Me.RichTextBox_IFDESC_GetProductType.ReadOnly = True
        Me.RichTextBox_IFDESC_GetProductType.Size = New System.Drawing.Size(955, 282)
        Me.RichTextBox_IFDESC_GetProductType.TabIndex = 7
        Me.RichTextBox_IFDESC_GetProductType.Text = ""
        'Label_In_ProductType
        Me.Label_In_ProductType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_In_ProductType.AutoSize = True
        Me.Label_In_ProductType.Location = New System.Drawing.Point(3, 0)
        Me.Label_In_ProductType.Name = "Label_In_ProductType"
        Me.Label_In_ProductType.Size = New System.Drawing.Size(125, 12)
        Me.Label_In_ProductType.TabIndex = 14
        Me.Label_In_ProductType.Text = "输入参数(Language)："
        'RichTextBox_ErrInfo_GetProductType
        Me.RichTextBox_ErrInfo_GetProductType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_ErrInfo_GetProductType.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_ErrInfo_GetProductType.ForeColor = System.Drawing.Color.Red
        Me.RichTextBox_ErrInfo_GetProductType.Location = New System.Drawing.Point(3, 131)
        Me.RichTextBox_ErrInfo_GetProductType.Multiline = False
        Me.RichTextBox_ErrInfo_GetProductType.Name = "RichTextBox_ErrInfo_GetProductType"
        Me.RichTextBox_ErrInfo_GetProductType.ReadOnly = True
        Me.RichTextBox_ErrInfo_GetProductType.Size = New System.Drawing.Size(957, 28)
        Me.RichTextBox_ErrInfo_GetProductType.TabIndex = 15
        Me.RichTextBox_ErrInfo_GetProductType.Text = ""
        'Label_RCode_ProductType
        Me.Label_RCode_ProductType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_RCode_ProductType.AutoSize = True
        Me.Label_RCode_ProductType.Location = New System.Drawing.Point(3, 162)
        Me.Label_RCode_ProductType.Name = "Label_RCode_ProductType"
        Me.Label_RCode_ProductType.Size = New System.Drawing.Size(89, 12)
        Me.Label_RCode_ProductType.TabIndex = 5
        Me.Label_RCode_ProductType.Text = "返回结果代码："
        'RichTextBox_TypeList_GetProductType
        Me.RichTextBox_TypeList_GetProductType.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_TypeList_GetProductType.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_TypeList_GetProductType.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.RichTextBox_TypeList_GetProductType.Location = New System.Drawing.Point(3, 65)
        Me.RichTextBox_TypeList_GetProductType.Name = "RichTextBox_TypeList_GetProductType"
        Me.RichTextBox_TypeList_GetProductType.ReadOnly = True
        Me.RichTextBox_TypeList_GetProductType.Size = New System.Drawing.Size(957, 48)
        Me.RichTextBox_TypeList_GetProductType.TabIndex = 15
        Me.RichTextBox_TypeList_GetProductType.Text = ""
        'RichTextBox_Return_GetProductType
        Me.RichTextBox_Return_GetProductType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_Return_GetProductType.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_Return_GetProductType.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.RichTextBox_Return_GetProductType.Location = New System.Drawing.Point(3, 177)
        Me.RichTextBox_Return_GetProductType.Multiline = False
        Me.RichTextBox_Return_GetProductType.Name = "RichTextBox_Return_GetProductType"
        Me.RichTextBox_Return_GetProductType.ReadOnly = True
        Me.RichTextBox_Return_GetProductType.Size = New System.Drawing.Size(957, 28)
        Me.RichTextBox_Return_GetProductType.TabIndex = 8
        Me.RichTextBox_Return_GetProductType.Text = ""
        'Label_Out2_ProductType
        Me.Label_Out2_ProductType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Out2_ProductType.AutoSize = True
        Me.Label_Out2_ProductType.Location = New System.Drawing.Point(3, 116)
        Me.Label_Out2_ProductType.Name = "Label_Out2_ProductType"
        Me.Label_Out2_ProductType.Size = New System.Drawing.Size(119, 12)
        Me.Label_Out2_ProductType.TabIndex = 13
        Me.Label_Out2_ProductType.Text = "输出参数(ErrInfo)："
        'Label_Out1_ProductType
        Me.Label_Out1_ProductType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Out1_ProductType.AutoSize = True
        Me.Label_Out1_ProductType.Location = New System.Drawing.Point(3, 50)
        Me.Label_Out1_ProductType.Name = "Label_Out1_ProductType"
        Me.Label_Out1_ProductType.Size = New System.Drawing.Size(125, 12)
        Me.Label_Out1_ProductType.TabIndex = 13
        Me.Label_Out1_ProductType.Text = "输出参数(TypeList)："
        'RichTextBox_Language_GetProductType
        Me.RichTextBox_Language_GetProductType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_Language_GetProductType.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_Language_GetProductType.ForeColor = System.Drawing.Color.Green
        Me.RichTextBox_Language_GetProductType.Location = New System.Drawing.Point(3, 15)
        Me.RichTextBox_Language_GetProductType.Multiline = False
        Me.RichTextBox_Language_GetProductType.Name = "RichTextBox_Language_GetProductType"
        Me.RichTextBox_Language_GetProductType.Size = New System.Drawing.Size(957, 28)
        Me.RichTextBox_Language_GetProductType.TabIndex = 16
        Me.RichTextBox_Language_GetProductType.Text = ""
        Me.RichTextBox_Language_GetProductType.WordWrap = False
        'Button_GetProductType
        Me.Button_GetProductType.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_GetProductType.Location = New System.Drawing.Point(100, 524)
        Me.Button_GetProductType.Name = "Button_GetProductType"
        Me.Button_GetProductType.Size = New System.Drawing.Size(123, 31)
        Me.Button_GetProductType.TabIndex = 6
        Me.Button_GetProductType.Text = "GET_PRODUCT_TYPE"
        Me.Button_GetProductType.UseVisualStyleBackColor = True
        'Label_EXE_ProductType
        Me.Label_EXE_ProductType.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_EXE_ProductType.AutoSize = True
        Me.Label_EXE_ProductType.Location = New System.Drawing.Point(10, 533)
        Me.Label_EXE_ProductType.Name = "Label_EXE_ProductType"
        Me.Label_EXE_ProductType.Size = New System.Drawing.Size(65, 12)
        Me.Label_EXE_ProductType.TabIndex = 4
        Me.Label_EXE_ProductType.Text = "执行测试："
        'TabPage4
        Me.TabPage4.Controls.Add(Me.SplitContainer4)
        Me.TabPage4.Controls.Add(Me.Button_GetBladeType)
        Me.TabPage4.Controls.Add(Me.Label_EXE_BladeType)
        Me.TabPage4.Location = New System.Drawing.Point(4, 40)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(969, 561)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "GET_BLADE_TYPE"
        Me.TabPage4.UseVisualStyleBackColor = True
        'SplitContainer4
        Me.SplitContainer4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer4.Location = New System.Drawing.Point(6, 6)
        Me.SplitContainer4.Name = "SplitContainer4"
        Me.SplitContainer4.Orientation = System.Windows.Forms.Orientation.Horizontal
        'SplitContainer4.Panel1
        Me.SplitContainer4.Panel1.Controls.Add(Me.Label_IF_BladeType)
        Me.SplitContainer4.Panel1.Controls.Add(Me.RichTextBox_IFDESC_GetBladeType)
        'SplitContainer4.Panel2
        Me.SplitContainer4.Panel2.Controls.Add(Me.Label_In_BladeType)
        Me.SplitContainer4.Panel2.Controls.Add(Me.RichTextBox_ErrInfo_GetBladeType)
        Me.SplitContainer4.Panel2.Controls.Add(Me.Label_RCode_BladeType)
        Me.SplitContainer4.Panel2.Controls.Add(Me.RichTextBox_TypeList_GetBladeTYpe)
        Me.SplitContainer4.Panel2.Controls.Add(Me.RichTextBox_Return_GetBladeTYpe)
        Me.SplitContainer4.Panel2.Controls.Add(Me.Label_Out2_BladeType)
        Me.SplitContainer4.Panel2.Controls.Add(Me.Label_Out1_BladeType)
        Me.SplitContainer4.Panel2.Controls.Add(Me.RichTextBox_Language_GetBladeType)
        Me.SplitContainer4.Size = New System.Drawing.Size(957, 512)
        Me.SplitContainer4.SplitterDistance = 290
        Me.SplitContainer4.TabIndex = 25
        'Label_IF_BladeType
        Me.Label_IF_BladeType.AutoSize = True
        Me.Label_IF_BladeType.Location = New System.Drawing.Point(3, 0)
        Me.Label_IF_BladeType.Name = "Label_IF_BladeType"
        Me.Label_IF_BladeType.Size = New System.Drawing.Size(65, 12)
        Me.Label_IF_BladeType.TabIndex = 3
        Me.Label_IF_BladeType.Text = "接口说明："
        'RichTextBox_IFDESC_GetBladeType
        Me.RichTextBox_IFDESC_GetBladeType.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_IFDESC_GetBladeType.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_IFDESC_GetBladeType.ForeColor = System.Drawing.Color.Blue
        Me.RichTextBox_IFDESC_GetBladeType.Location = New System.Drawing.Point(3, 15)
        Me.RichTextBox_IFDESC_GetBladeType.Name = "RichTextBox_IFDESC_GetBladeType"
        Me.RichTextBox_IFDESC_GetBladeType.ReadOnly = True
        Me.RichTextBox_IFDESC_GetBladeType.Size = New System.Drawing.Size(951, 272)
        Me.RichTextBox_IFDESC_GetBladeType.TabIndex = 7
        Me.RichTextBox_IFDESC_GetBladeType.Text = ""
        'Label_In_BladeType
        Me.Label_In_BladeType.AutoSize = True
        Me.Label_In_BladeType.Location = New System.Drawing.Point(3, 0)
        Me.Label_In_BladeType.Name = "Label_In_BladeType"
        Me.Label_In_BladeType.Size = New System.Drawing.Size(125, 12)
        Me.Label_In_BladeType.TabIndex = 21
        Me.Label_In_BladeType.Text = "输入参数(Language)："
        'RichTextBox_ErrInfo_GetBladeType
        Me.RichTextBox_ErrInfo_GetBladeType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_ErrInfo_GetBladeType.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_ErrInfo_GetBladeType.ForeColor = System.Drawing.Color.Red
        Me.RichTextBox_ErrInfo_GetBladeType.Location = New System.Drawing.Point(6, 136)
        Me.RichTextBox_ErrInfo_GetBladeType.Multiline = False
        Me.RichTextBox_ErrInfo_GetBladeType.Name = "RichTextBox_ErrInfo_GetBladeType"
        Me.RichTextBox_ErrInfo_GetBladeType.ReadOnly = True
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
    End Sub

#End Region

End Class
