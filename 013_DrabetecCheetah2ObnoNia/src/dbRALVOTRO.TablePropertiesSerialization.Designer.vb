Option Strict Off
Option Explicit On

Partial Public Class dbRALVOTRO
    Inherits Global.System.Data.DataSet
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tNoiseRatingCriterion() As tNoiseRatingCriterionDataTable
        Get
            Return Me.tabletNoiseRatingCriterion
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tOutletType() As tOutletTypeDataTable
        Get
            Return Me.tabletOutletType
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tSoundDesignDuctCorrections() As tSoundDesignDuctCorrectionsDataTable
        Get
            Return Me.tabletSoundDesignDuctCorrections
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tSoundDesignAreaCorrections() As tSoundDesignAreaCorrectionsDataTable
        Get
            Return Me.tabletSoundDesignAreaCorrections
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tSoundDesignOverallCorrections() As tSoundDesignOverallCorrectionsDataTable
        Get
            Return Me.tabletSoundDesignOverallCorrections
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tSoundDesignStaticInsertionLoss() As tSoundDesignStaticInsertionLossDataTable
        Get
            Return Me.tabletSoundDesignStaticInsertionLoss
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tSoundDesignAttenuatorModules() As tSoundDesignAttenuatorModulesDataTable
        Get
            Return Me.tabletSoundDesignAttenuatorModules
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tSoundDesignPressureLosses() As tSoundDesignPressureLossesDataTable
        Get
            Return Me.tabletSoundDesignPressureLosses
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tSoundDesignCylindricalAttenuators() As tSoundDesignCylindricalAttenuatorsDataTable
        Get
            Return Me.tabletSoundDesignCylindricalAttenuators
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property DistinctFanStyles() As DistinctFanStylesDataTable
        Get
            Return Me.tableDistinctFanStyles
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tFanGroupCategory() As tFanGroupCategoryDataTable
        Get
            Return Me.tabletFanGroupCategory
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tLexiconLanguage() As tLexiconLanguageDataTable
        Get
            Return Me.tabletLexiconLanguage
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tBearingLoads() As tBearingLoadsDataTable
        Get
            Return Me.tabletBearingLoads
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tVersion() As tVersionDataTable
        Get
            Return Me.tabletVersion
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tFanTypeSelection() As tFanTypeSelectionDataTable
        Get
            Return Me.tabletFanTypeSelection
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tPlugRatings() As tPlugRatingsDataTable
        Get
            Return Me.tabletPlugRatings
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tblTransModeloGrafica() As tblTransModeloGraficaDataTable
        Get
            Return Me.tabletblTransModeloGrafica
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tblTransPointSound() As tblTransPointSoundDataTable
        Get
            Return Me.tabletblTransPointSound
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tDriveDimensions() As tDriveDimensionsDataTable
        Get
            Return Me.tabletDriveDimensions
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.BrowsableAttribute(true),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Visible)>  _
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set
            Me._schemaSerializationMode = value
        End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As dbRALVOTRO = CType(MyBase.Clone,dbRALVOTRO)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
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
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
End Class
