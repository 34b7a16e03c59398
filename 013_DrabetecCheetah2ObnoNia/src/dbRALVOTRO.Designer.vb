'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("dbRALVOTRO"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class dbRALVOTRO
    Inherits Global.System.Data.DataSet
    
    Private tabletFanHeader As tFanHeaderDataTable
    
    Private tabletBeltLengths As tBeltLengthsDataTable
    
    Private tabletBushes As tBushesDataTable
    
    Private tabletDrawing As tDrawingDataTable
    
    Private tabletFanTests As tFanTestsDataTable
    
    Private tabletIsolatorCG As tIsolatorCGDataTable
    
    Private tabletLimits As tLimitsDataTable
    
    Private tabletPulleys As tPulleysDataTable
    
    Private tabletSounds As tSoundsDataTable
    
    Private tabletDimensions As tDimensionsDataTable
    
    Private tabletPoints As tPointsDataTable
    
    Private tabletFanSelection As tFanSelectionDataTable
    
    Private tabletMotors As tMotorsDataTable
    
    Private tablevMotorBrands As vMotorBrandsDataTable
    
    Private tabletClasses As tClassesDataTable
    
    Private tableLimitFilters As LimitFiltersDataTable
    
    Private tablevFanGroups As vFanGroupsDataTable
    
    Private tabletFanGroups As tFanGroupsDataTable
    
    Private tableDistinctFanSize As DistinctFanSizeDataTable
    
    Private tableDistinctRating As DistinctRatingDataTable
    
    Private tabletLexicon As tLexiconDataTable
    
    Private tabletLexiconLabels As tLexiconLabelsDataTable
    
    Private tabletBeltRatings As tBeltRatingsDataTable
    
    Private tabletDriveAdditionalBeltPowers As tDriveAdditionalBeltPowersDataTable
    
    Private tabletIsolatorModels As tIsolatorModelsDataTable
    
    Private tabletUnits As tUnitsDataTable
    
    Private tabletDuctWork As tDuctWorkDataTable
    
    Private tabletDuctType As tDuctTypeDataTable
    
    Private tabletSubDuctType As tSubDuctTypeDataTable
    
    Private tabletNoiseRatingCriterion As tNoiseRatingCriterionDataTable
    
    Private tabletOutletType As tOutletTypeDataTable
    
    Private tabletSoundDesignDuctCorrections As tSoundDesignDuctCorrectionsDataTable
    
    Private tabletSoundDesignAreaCorrections As tSoundDesignAreaCorrectionsDataTable
    
    Private tabletSoundDesignOverallCorrections As tSoundDesignOverallCorrectionsDataTable
    
    Private tabletSoundDesignStaticInsertionLoss As tSoundDesignStaticInsertionLossDataTable
    
    Private tabletSoundDesignAttenuatorModules As tSoundDesignAttenuatorModulesDataTable
    
    Private tabletSoundDesignPressureLosses As tSoundDesignPressureLossesDataTable
    
    Private tabletSoundDesignCylindricalAttenuators As tSoundDesignCylindricalAttenuatorsDataTable
    
    Private tableDistinctFanStyles As DistinctFanStylesDataTable
    
    Private tabletFanGroupCategory As tFanGroupCategoryDataTable
    
    Private tabletLexiconLanguage As tLexiconLanguageDataTable
    
    Private tabletBearingLoads As tBearingLoadsDataTable
    
    Private tabletVersion As tVersionDataTable
    
    Private tabletFanTypeSelection As tFanTypeSelectionDataTable
    
    Private tabletPlugRatings As tPlugRatingsDataTable
    
    Private tabletblTransModeloGrafica As tblTransModeloGraficaDataTable
    
    Private tabletblTransPointSound As tblTransPointSoundDataTable
    
    Private tabletDriveDimensions As tDriveDimensionsDataTable
    
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, false)
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("tFanHeader")) Is Nothing) Then
                MyBase.Tables.Add(New tFanHeaderDataTable(ds.Tables("tFanHeader")))
            End If
            If (Not (ds.Tables("tBeltLengths")) Is Nothing) Then
                MyBase.Tables.Add(New tBeltLengthsDataTable(ds.Tables("tBeltLengths")))
            End If
            If (Not (ds.Tables("tBushes")) Is Nothing) Then
                MyBase.Tables.Add(New tBushesDataTable(ds.Tables("tBushes")))
            End If
            If (Not (ds.Tables("tDrawing")) Is Nothing) Then
                MyBase.Tables.Add(New tDrawingDataTable(ds.Tables("tDrawing")))
            End If
            If (Not (ds.Tables("tFanTests")) Is Nothing) Then
                MyBase.Tables.Add(New tFanTestsDataTable(ds.Tables("tFanTests")))
            End If
            If (Not (ds.Tables("tIsolatorCG")) Is Nothing) Then
                MyBase.Tables.Add(New tIsolatorCGDataTable(ds.Tables("tIsolatorCG")))
            End If
            If (Not (ds.Tables("tLimits")) Is Nothing) Then
                MyBase.Tables.Add(New tLimitsDataTable(ds.Tables("tLimits")))
            End If
            If (Not (ds.Tables("tPulleys")) Is Nothing) Then
                MyBase.Tables.Add(New tPulleysDataTable(ds.Tables("tPulleys")))
            End If
            If (Not (ds.Tables("tSounds")) Is Nothing) Then
                MyBase.Tables.Add(New tSoundsDataTable(ds.Tables("tSounds")))
            End If
            If (Not (ds.Tables("tDimensions")) Is Nothing) Then
                MyBase.Tables.Add(New tDimensionsDataTable(ds.Tables("tDimensions")))
            End If
            If (Not (ds.Tables("tPoints")) Is Nothing) Then
                MyBase.Tables.Add(New tPointsDataTable(ds.Tables("tPoints")))
            End If
            If (Not (ds.Tables("tFanSelection")) Is Nothing) Then
                MyBase.Tables.Add(New tFanSelectionDataTable(ds.Tables("tFanSelection")))
            End If
            If (Not (ds.Tables("tMotors")) Is Nothing) Then
                MyBase.Tables.Add(New tMotorsDataTable(ds.Tables("tMotors")))
            End If
            If (Not (ds.Tables("vMotorBrands")) Is Nothing) Then
                MyBase.Tables.Add(New vMotorBrandsDataTable(ds.Tables("vMotorBrands")))
            End If
            If (Not (ds.Tables("tClasses")) Is Nothing) Then
                MyBase.Tables.Add(New tClassesDataTable(ds.Tables("tClasses")))
            End If
            If (Not (ds.Tables("LimitFilters")) Is Nothing) Then
                MyBase.Tables.Add(New LimitFiltersDataTable(ds.Tables("LimitFilters")))
            End If
            If (Not (ds.Tables("vFanGroups")) Is Nothing) Then
                MyBase.Tables.Add(New vFanGroupsDataTable(ds.Tables("vFanGroups")))
            End If
            If (Not (ds.Tables("tFanGroups")) Is Nothing) Then
                MyBase.Tables.Add(New tFanGroupsDataTable(ds.Tables("tFanGroups")))
            End If
            If (Not (ds.Tables("DistinctFanSize")) Is Nothing) Then
                MyBase.Tables.Add(New DistinctFanSizeDataTable(ds.Tables("DistinctFanSize")))
            End If
            If (Not (ds.Tables("DistinctRating")) Is Nothing) Then
                MyBase.Tables.Add(New DistinctRatingDataTable(ds.Tables("DistinctRating")))
            End If
            If (Not (ds.Tables("tLexicon")) Is Nothing) Then
                MyBase.Tables.Add(New tLexiconDataTable(ds.Tables("tLexicon")))
            End If
            If (Not (ds.Tables("tLexiconLabels")) Is Nothing) Then
                MyBase.Tables.Add(New tLexiconLabelsDataTable(ds.Tables("tLexiconLabels")))
            End If
            If (Not (ds.Tables("tBeltRatings")) Is Nothing) Then
                MyBase.Tables.Add(New tBeltRatingsDataTable(ds.Tables("tBeltRatings")))
            End If
            If (Not (ds.Tables("tDriveAdditionalBeltPowers")) Is Nothing) Then
                MyBase.Tables.Add(New tDriveAdditionalBeltPowersDataTable(ds.Tables("tDriveAdditionalBeltPowers")))
            End If
            If (Not (ds.Tables("tIsolatorModels")) Is Nothing) Then
                MyBase.Tables.Add(New tIsolatorModelsDataTable(ds.Tables("tIsolatorModels")))
            End If
            If (Not (ds.Tables("tUnits")) Is Nothing) Then
                MyBase.Tables.Add(New tUnitsDataTable(ds.Tables("tUnits")))
            End If
            If (Not (ds.Tables("tDuctWork")) Is Nothing) Then
                MyBase.Tables.Add(New tDuctWorkDataTable(ds.Tables("tDuctWork")))
            End If
            If (Not (ds.Tables("tDuctType")) Is Nothing) Then
                MyBase.Tables.Add(New tDuctTypeDataTable(ds.Tables("tDuctType")))
            End If
            If (Not (ds.Tables("tSubDuctType")) Is Nothing) Then
                MyBase.Tables.Add(New tSubDuctTypeDataTable(ds.Tables("tSubDuctType")))
            End If
            If (Not (ds.Tables("tNoiseRatingCriterion")) Is Nothing) Then
                MyBase.Tables.Add(New tNoiseRatingCriterionDataTable(ds.Tables("tNoiseRatingCriterion")))
            End If
            If (Not (ds.Tables("tOutletType")) Is Nothing) Then
                MyBase.Tables.Add(New tOutletTypeDataTable(ds.Tables("tOutletType")))
            End If
            If (Not (ds.Tables("tSoundDesignDuctCorrections")) Is Nothing) Then
                MyBase.Tables.Add(New tSoundDesignDuctCorrectionsDataTable(ds.Tables("tSoundDesignDuctCorrections")))
            End If
            If (Not (ds.Tables("tSoundDesignAreaCorrections")) Is Nothing) Then
                MyBase.Tables.Add(New tSoundDesignAreaCorrectionsDataTable(ds.Tables("tSoundDesignAreaCorrections")))
            End If
            If (Not (ds.Tables("tSoundDesignOverallCorrections")) Is Nothing) Then
                MyBase.Tables.Add(New tSoundDesignOverallCorrectionsDataTable(ds.Tables("tSoundDesignOverallCorrections")))
            End If
            If (Not (ds.Tables("tSoundDesignStaticInsertionLoss")) Is Nothing) Then
                MyBase.Tables.Add(New tSoundDesignStaticInsertionLossDataTable(ds.Tables("tSoundDesignStaticInsertionLoss")))
            End If
            If (Not (ds.Tables("tSoundDesignAttenuatorModules")) Is Nothing) Then
                MyBase.Tables.Add(New tSoundDesignAttenuatorModulesDataTable(ds.Tables("tSoundDesignAttenuatorModules")))
            End If
            If (Not (ds.Tables("tSoundDesignPressureLosses")) Is Nothing) Then
                MyBase.Tables.Add(New tSoundDesignPressureLossesDataTable(ds.Tables("tSoundDesignPressureLosses")))
            End If
            If (Not (ds.Tables("tSoundDesignCylindricalAttenuators")) Is Nothing) Then
                MyBase.Tables.Add(New tSoundDesignCylindricalAttenuatorsDataTable(ds.Tables("tSoundDesignCylindricalAttenuators")))
            End If
            If (Not (ds.Tables("DistinctFanStyles")) Is Nothing) Then
                MyBase.Tables.Add(New DistinctFanStylesDataTable(ds.Tables("DistinctFanStyles")))
            End If
            If (Not (ds.Tables("tFanGroupCategory")) Is Nothing) Then
                MyBase.Tables.Add(New tFanGroupCategoryDataTable(ds.Tables("tFanGroupCategory")))
            End If
            If (Not (ds.Tables("tLexiconLanguage")) Is Nothing) Then
                MyBase.Tables.Add(New tLexiconLanguageDataTable(ds.Tables("tLexiconLanguage")))
            End If
            If (Not (ds.Tables("tBearingLoads")) Is Nothing) Then
                MyBase.Tables.Add(New tBearingLoadsDataTable(ds.Tables("tBearingLoads")))
            End If
            If (Not (ds.Tables("tVersion")) Is Nothing) Then
                MyBase.Tables.Add(New tVersionDataTable(ds.Tables("tVersion")))
            End If
            If (Not (ds.Tables("tFanTypeSelection")) Is Nothing) Then
                MyBase.Tables.Add(New tFanTypeSelectionDataTable(ds.Tables("tFanTypeSelection")))
            End If
            If (Not (ds.Tables("tPlugRatings")) Is Nothing) Then
                MyBase.Tables.Add(New tPlugRatingsDataTable(ds.Tables("tPlugRatings")))
            End If
            If (Not (ds.Tables("tblTransModeloGrafica")) Is Nothing) Then
                MyBase.Tables.Add(New tblTransModeloGraficaDataTable(ds.Tables("tblTransModeloGrafica")))
            End If
            If (Not (ds.Tables("tblTransPointSound")) Is Nothing) Then
                MyBase.Tables.Add(New tblTransPointSoundDataTable(ds.Tables("tblTransPointSound")))
            End If
            If (Not (ds.Tables("tDriveDimensions")) Is Nothing) Then
                MyBase.Tables.Add(New tDriveDimensionsDataTable(ds.Tables("tDriveDimensions")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tFanHeader() As tFanHeaderDataTable
        Get
            Return Me.tabletFanHeader
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tBeltLengths() As tBeltLengthsDataTable
        Get
            Return Me.tabletBeltLengths
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tBushes() As tBushesDataTable
        Get
            Return Me.tabletBushes
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tDrawing() As tDrawingDataTable
        Get
            Return Me.tabletDrawing
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tFanTests() As tFanTestsDataTable
        Get
            Return Me.tabletFanTests
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tIsolatorCG() As tIsolatorCGDataTable
        Get
            Return Me.tabletIsolatorCG
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tLimits() As tLimitsDataTable
        Get
            Return Me.tabletLimits
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tPulleys() As tPulleysDataTable
        Get
            Return Me.tabletPulleys
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tSounds() As tSoundsDataTable
        Get
            Return Me.tabletSounds
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tDimensions() As tDimensionsDataTable
        Get
            Return Me.tabletDimensions
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tPoints() As tPointsDataTable
        Get
            Return Me.tabletPoints
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tFanSelection() As tFanSelectionDataTable
        Get
            Return Me.tabletFanSelection
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tMotors() As tMotorsDataTable
        Get
            Return Me.tabletMotors
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property vMotorBrands() As vMotorBrandsDataTable
        Get
            Return Me.tablevMotorBrands
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tClasses() As tClassesDataTable
        Get
            Return Me.tabletClasses
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property LimitFilters() As LimitFiltersDataTable
        Get
            Return Me.tableLimitFilters
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property vFanGroups() As vFanGroupsDataTable
        Get
            Return Me.tablevFanGroups
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tFanGroups() As tFanGroupsDataTable
        Get
            Return Me.tabletFanGroups
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property DistinctFanSize() As DistinctFanSizeDataTable
        Get
            Return Me.tableDistinctFanSize
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property DistinctRating() As DistinctRatingDataTable
        Get
            Return Me.tableDistinctRating
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tLexicon() As tLexiconDataTable
        Get
            Return Me.tabletLexicon
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tLexiconLabels() As tLexiconLabelsDataTable
        Get
            Return Me.tabletLexiconLabels
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tBeltRatings() As tBeltRatingsDataTable
        Get
            Return Me.tabletBeltRatings
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tDriveAdditionalBeltPowers() As tDriveAdditionalBeltPowersDataTable
        Get
            Return Me.tabletDriveAdditionalBeltPowers
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tIsolatorModels() As tIsolatorModelsDataTable
        Get
            Return Me.tabletIsolatorModels
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tUnits() As tUnitsDataTable
        Get
            Return Me.tabletUnits
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tDuctWork() As tDuctWorkDataTable
        Get
            Return Me.tabletDuctWork
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tDuctType() As tDuctTypeDataTable
        Get
            Return Me.tabletDuctType
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tSubDuctType() As tSubDuctTypeDataTable
        Get
            Return Me.tabletSubDuctType
        End Get
    End Property
    
End Class
