Partial Public Class dbRALVOTRO
    Inherits Global.System.Data.DataSet
    
    '''<summary>
    '''Inicializa las variables miembro.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tabletFanHeader = CType(MyBase.Tables("tFanHeader"),tFanHeaderDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletFanHeader) Is Nothing) Then
                Me.tabletFanHeader.InitVars
            End If
        End If
        Me.tabletBeltLengths = CType(MyBase.Tables("tBeltLengths"),tBeltLengthsDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletBeltLengths) Is Nothing) Then
                Me.tabletBeltLengths.InitVars
            End If
        End If
        Me.tabletBushes = CType(MyBase.Tables("tBushes"),tBushesDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletBushes) Is Nothing) Then
                Me.tabletBushes.InitVars
            End If
        End If
        Me.tabletDrawing = CType(MyBase.Tables("tDrawing"),tDrawingDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletDrawing) Is Nothing) Then
                Me.tabletDrawing.InitVars
            End If
        End If
        Me.tabletFanTests = CType(MyBase.Tables("tFanTests"),tFanTestsDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletFanTests) Is Nothing) Then
                Me.tabletFanTests.InitVars
            End If
        End If
        Me.tabletIsolatorCG = CType(MyBase.Tables("tIsolatorCG"),tIsolatorCGDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletIsolatorCG) Is Nothing) Then
                Me.tabletIsolatorCG.InitVars
            End If
        End If
        Me.tabletLimits = CType(MyBase.Tables("tLimits"),tLimitsDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletLimits) Is Nothing) Then
                Me.tabletLimits.InitVars
            End If
        End If
        Me.tabletPulleys = CType(MyBase.Tables("tPulleys"),tPulleysDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletPulleys) Is Nothing) Then
                Me.tabletPulleys.InitVars
            End If
        End If
        Me.tabletSounds = CType(MyBase.Tables("tSounds"),tSoundsDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletSounds) Is Nothing) Then
                Me.tabletSounds.InitVars
            End If
        End If
        Me.tabletDimensions = CType(MyBase.Tables("tDimensions"),tDimensionsDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletDimensions) Is Nothing) Then
                Me.tabletDimensions.InitVars
            End If
        End If
        Me.tabletPoints = CType(MyBase.Tables("tPoints"),tPointsDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletPoints) Is Nothing) Then
                Me.tabletPoints.InitVars
            End If
        End If
        Me.tabletFanSelection = CType(MyBase.Tables("tFanSelection"),tFanSelectionDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletFanSelection) Is Nothing) Then
                Me.tabletFanSelection.InitVars
            End If
        End If
        Me.tabletMotors = CType(MyBase.Tables("tMotors"),tMotorsDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletMotors) Is Nothing) Then
                Me.tabletMotors.InitVars
            End If
        End If
        Me.tablevMotorBrands = CType(MyBase.Tables("vMotorBrands"),vMotorBrandsDataTable)
        If (initTable = true) Then
            If (Not (Me.tablevMotorBrands) Is Nothing) Then
                Me.tablevMotorBrands.InitVars
            End If
        End If
        Me.tabletClasses = CType(MyBase.Tables("tClasses"),tClassesDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletClasses) Is Nothing) Then
                Me.tabletClasses.InitVars
            End If
        End If
        Me.tableLimitFilters = CType(MyBase.Tables("LimitFilters"),LimitFiltersDataTable)
        If (initTable = true) Then
            If (Not (Me.tableLimitFilters) Is Nothing) Then
                Me.tableLimitFilters.InitVars
            End If
        End If
        Me.tablevFanGroups = CType(MyBase.Tables("vFanGroups"),vFanGroupsDataTable)
        If (initTable = true) Then
            If (Not (Me.tablevFanGroups) Is Nothing) Then
                Me.tablevFanGroups.InitVars
            End If
        End If
        Me.tabletFanGroups = CType(MyBase.Tables("tFanGroups"),tFanGroupsDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletFanGroups) Is Nothing) Then
                Me.tabletFanGroups.InitVars
            End If
        End If
        Me.tableDistinctFanSize = CType(MyBase.Tables("DistinctFanSize"),DistinctFanSizeDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDistinctFanSize) Is Nothing) Then
                Me.tableDistinctFanSize.InitVars
            End If
        End If
        Me.tableDistinctRating = CType(MyBase.Tables("DistinctRating"),DistinctRatingDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDistinctRating) Is Nothing) Then
                Me.tableDistinctRating.InitVars
            End If
        End If
        Me.tabletLexicon = CType(MyBase.Tables("tLexicon"),tLexiconDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletLexicon) Is Nothing) Then
                Me.tabletLexicon.InitVars
            End If
        End If
        Me.tabletLexiconLabels = CType(MyBase.Tables("tLexiconLabels"),tLexiconLabelsDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletLexiconLabels) Is Nothing) Then
                Me.tabletLexiconLabels.InitVars
            End If
        End If
        Me.tabletBeltRatings = CType(MyBase.Tables("tBeltRatings"),tBeltRatingsDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletBeltRatings) Is Nothing) Then
                Me.tabletBeltRatings.InitVars
            End If
        End If
        Me.tabletDriveAdditionalBeltPowers = CType(MyBase.Tables("tDriveAdditionalBeltPowers"),tDriveAdditionalBeltPowersDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletDriveAdditionalBeltPowers) Is Nothing) Then
                Me.tabletDriveAdditionalBeltPowers.InitVars
            End If
        End If
        Me.tabletIsolatorModels = CType(MyBase.Tables("tIsolatorModels"),tIsolatorModelsDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletIsolatorModels) Is Nothing) Then
                Me.tabletIsolatorModels.InitVars
            End If
        End If
        Me.tabletUnits = CType(MyBase.Tables("tUnits"),tUnitsDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletUnits) Is Nothing) Then
                Me.tabletUnits.InitVars
            End If
        End If
        Me.tabletDuctWork = CType(MyBase.Tables("tDuctWork"),tDuctWorkDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletDuctWork) Is Nothing) Then
                Me.tabletDuctWork.InitVars
            End If
        End If
        Me.tabletDuctType = CType(MyBase.Tables("tDuctType"),tDuctTypeDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletDuctType) Is Nothing) Then
                Me.tabletDuctType.InitVars
            End If
        End If
        Me.tabletSubDuctType = CType(MyBase.Tables("tSubDuctType"),tSubDuctTypeDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletSubDuctType) Is Nothing) Then
                Me.tabletSubDuctType.InitVars
            End If
        End If
        Me.tabletNoiseRatingCriterion = CType(MyBase.Tables("tNoiseRatingCriterion"),tNoiseRatingCriterionDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletNoiseRatingCriterion) Is Nothing) Then
                Me.tabletNoiseRatingCriterion.InitVars
            End If
        End If
        Me.tabletOutletType = CType(MyBase.Tables("tOutletType"),tOutletTypeDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletOutletType) Is Nothing) Then
                Me.tabletOutletType.InitVars
            End If
        End If
        Me.tabletSoundDesignDuctCorrections = CType(MyBase.Tables("tSoundDesignDuctCorrections"),tSoundDesignDuctCorrectionsDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletSoundDesignDuctCorrections) Is Nothing) Then
                Me.tabletSoundDesignDuctCorrections.InitVars
            End If
        End If
        Me.tabletSoundDesignAreaCorrections = CType(MyBase.Tables("tSoundDesignAreaCorrections"),tSoundDesignAreaCorrectionsDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletSoundDesignAreaCorrections) Is Nothing) Then
                Me.tabletSoundDesignAreaCorrections.InitVars
            End If
        End If
        Me.tabletSoundDesignOverallCorrections = CType(MyBase.Tables("tSoundDesignOverallCorrections"),tSoundDesignOverallCorrectionsDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletSoundDesignOverallCorrections) Is Nothing) Then
                Me.tabletSoundDesignOverallCorrections.InitVars
            End If
        End If
        Me.tabletSoundDesignStaticInsertionLoss = CType(MyBase.Tables("tSoundDesignStaticInsertionLoss"),tSoundDesignStaticInsertionLossDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletSoundDesignStaticInsertionLoss) Is Nothing) Then
                Me.tabletSoundDesignStaticInsertionLoss.InitVars
            End If
        End If
        Me.tabletSoundDesignAttenuatorModules = CType(MyBase.Tables("tSoundDesignAttenuatorModules"),tSoundDesignAttenuatorModulesDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletSoundDesignAttenuatorModules) Is Nothing) Then
                Me.tabletSoundDesignAttenuatorModules.InitVars
            End If
        End If
        Me.tabletSoundDesignPressureLosses = CType(MyBase.Tables("tSoundDesignPressureLosses"),tSoundDesignPressureLossesDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletSoundDesignPressureLosses) Is Nothing) Then
                Me.tabletSoundDesignPressureLosses.InitVars
            End If
        End If
        Me.tabletSoundDesignCylindricalAttenuators = CType(MyBase.Tables("tSoundDesignCylindricalAttenuators"),tSoundDesignCylindricalAttenuatorsDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletSoundDesignCylindricalAttenuators) Is Nothing) Then
                Me.tabletSoundDesignCylindricalAttenuators.InitVars
            End If
        End If
        Me.tableDistinctFanStyles = CType(MyBase.Tables("DistinctFanStyles"),DistinctFanStylesDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDistinctFanStyles) Is Nothing) Then
                Me.tableDistinctFanStyles.InitVars
            End If
        End If
        Me.tabletFanGroupCategory = CType(MyBase.Tables("tFanGroupCategory"),tFanGroupCategoryDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletFanGroupCategory) Is Nothing) Then
                Me.tabletFanGroupCategory.InitVars
            End If
        End If
        Me.tabletLexiconLanguage = CType(MyBase.Tables("tLexiconLanguage"),tLexiconLanguageDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletLexiconLanguage) Is Nothing) Then
                Me.tabletLexiconLanguage.InitVars
            End If
        End If
        Me.tabletBearingLoads = CType(MyBase.Tables("tBearingLoads"),tBearingLoadsDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletBearingLoads) Is Nothing) Then
                Me.tabletBearingLoads.InitVars
            End If
        End If
        Me.tabletVersion = CType(MyBase.Tables("tVersion"),tVersionDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletVersion) Is Nothing) Then
                Me.tabletVersion.InitVars
            End If
        End If
        Me.tabletFanTypeSelection = CType(MyBase.Tables("tFanTypeSelection"),tFanTypeSelectionDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletFanTypeSelection) Is Nothing) Then
                Me.tabletFanTypeSelection.InitVars
            End If
        End If
        Me.tabletPlugRatings = CType(MyBase.Tables("tPlugRatings"),tPlugRatingsDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletPlugRatings) Is Nothing) Then
                Me.tabletPlugRatings.InitVars
            End If
        End If
        Me.tabletblTransModeloGrafica = CType(MyBase.Tables("tblTransModeloGrafica"),tblTransModeloGraficaDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletblTransModeloGrafica) Is Nothing) Then
                Me.tabletblTransModeloGrafica.InitVars
            End If
        End If
        Me.tabletblTransPointSound = CType(MyBase.Tables("tblTransPointSound"),tblTransPointSoundDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletblTransPointSound) Is Nothing) Then
                Me.tabletblTransPointSound.InitVars
            End If
        End If
        Me.tabletDriveDimensions = CType(MyBase.Tables("tDriveDimensions"),tDriveDimensionsDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletDriveDimensions) Is Nothing) Then
                Me.tabletDriveDimensions.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Sub InitClass()
        Me.DataSetName = "dbRALVOTRO"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/dsObraLix.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tabletFanHeader = New tFanHeaderDataTable()
        MyBase.Tables.Add(Me.tabletFanHeader)
        Me.tabletBeltLengths = New tBeltLengthsDataTable()
        MyBase.Tables.Add(Me.tabletBeltLengths)
        Me.tabletBushes = New tBushesDataTable()
        MyBase.Tables.Add(Me.tabletBushes)
        Me.tabletDrawing = New tDrawingDataTable()
        MyBase.Tables.Add(Me.tabletDrawing)
        Me.tabletFanTests = New tFanTestsDataTable()
        MyBase.Tables.Add(Me.tabletFanTests)
        Me.tabletIsolatorCG = New tIsolatorCGDataTable()
        MyBase.Tables.Add(Me.tabletIsolatorCG)
        Me.tabletLimits = New tLimitsDataTable()
        MyBase.Tables.Add(Me.tabletLimits)
        Me.tabletPulleys = New tPulleysDataTable()
        MyBase.Tables.Add(Me.tabletPulleys)
        Me.tabletSounds = New tSoundsDataTable()
        MyBase.Tables.Add(Me.tabletSounds)
        Me.tabletDimensions = New tDimensionsDataTable()
        MyBase.Tables.Add(Me.tabletDimensions)
        Me.tabletPoints = New tPointsDataTable()
        MyBase.Tables.Add(Me.tabletPoints)
        Me.tabletFanSelection = New tFanSelectionDataTable()
        MyBase.Tables.Add(Me.tabletFanSelection)
        Me.tabletMotors = New tMotorsDataTable()
        MyBase.Tables.Add(Me.tabletMotors)
        Me.tablevMotorBrands = New vMotorBrandsDataTable()
        MyBase.Tables.Add(Me.tablevMotorBrands)
        Me.tabletClasses = New tClassesDataTable()
        MyBase.Tables.Add(Me.tabletClasses)
        Me.tableLimitFilters = New LimitFiltersDataTable()
        MyBase.Tables.Add(Me.tableLimitFilters)
        Me.tablevFanGroups = New vFanGroupsDataTable()
        MyBase.Tables.Add(Me.tablevFanGroups)
        Me.tabletFanGroups = New tFanGroupsDataTable()
        MyBase.Tables.Add(Me.tabletFanGroups)
        Me.tableDistinctFanSize = New DistinctFanSizeDataTable()
        MyBase.Tables.Add(Me.tableDistinctFanSize)
        Me.tableDistinctRating = New DistinctRatingDataTable()
        MyBase.Tables.Add(Me.tableDistinctRating)
        Me.tabletLexicon = New tLexiconDataTable()
        MyBase.Tables.Add(Me.tabletLexicon)
        Me.tabletLexiconLabels = New tLexiconLabelsDataTable()
        MyBase.Tables.Add(Me.tabletLexiconLabels)
        Me.tabletBeltRatings = New tBeltRatingsDataTable()
        MyBase.Tables.Add(Me.tabletBeltRatings)
        Me.tabletDriveAdditionalBeltPowers = New tDriveAdditionalBeltPowersDataTable()
        MyBase.Tables.Add(Me.tabletDriveAdditionalBeltPowers)
        Me.tabletIsolatorModels = New tIsolatorModelsDataTable()
        MyBase.Tables.Add(Me.tabletIsolatorModels)
        Me.tabletUnits = New tUnitsDataTable()
        MyBase.Tables.Add(Me.tabletUnits)
        Me.tabletDuctWork = New tDuctWorkDataTable()
        MyBase.Tables.Add(Me.tabletDuctWork)
        Me.tabletDuctType = New tDuctTypeDataTable()
        MyBase.Tables.Add(Me.tabletDuctType)
        Me.tabletSubDuctType = New tSubDuctTypeDataTable()
        MyBase.Tables.Add(Me.tabletSubDuctType)
        Me.tabletNoiseRatingCriterion = New tNoiseRatingCriterionDataTable()
        MyBase.Tables.Add(Me.tabletNoiseRatingCriterion)
        Me.tabletOutletType = New tOutletTypeDataTable()
        MyBase.Tables.Add(Me.tabletOutletType)
        Me.tabletSoundDesignDuctCorrections = New tSoundDesignDuctCorrectionsDataTable()
        MyBase.Tables.Add(Me.tabletSoundDesignDuctCorrections)
        Me.tabletSoundDesignAreaCorrections = New tSoundDesignAreaCorrectionsDataTable()
        MyBase.Tables.Add(Me.tabletSoundDesignAreaCorrections)
        Me.tabletSoundDesignOverallCorrections = New tSoundDesignOverallCorrectionsDataTable()
        MyBase.Tables.Add(Me.tabletSoundDesignOverallCorrections)
        Me.tabletSoundDesignStaticInsertionLoss = New tSoundDesignStaticInsertionLossDataTable()
        MyBase.Tables.Add(Me.tabletSoundDesignStaticInsertionLoss)
        Me.tabletSoundDesignAttenuatorModules = New tSoundDesignAttenuatorModulesDataTable()
        MyBase.Tables.Add(Me.tabletSoundDesignAttenuatorModules)
        Me.tabletSoundDesignPressureLosses = New tSoundDesignPressureLossesDataTable()
        MyBase.Tables.Add(Me.tabletSoundDesignPressureLosses)
        Me.tabletSoundDesignCylindricalAttenuators = New tSoundDesignCylindricalAttenuatorsDataTable()
        MyBase.Tables.Add(Me.tabletSoundDesignCylindricalAttenuators)
        Me.tableDistinctFanStyles = New DistinctFanStylesDataTable()
        MyBase.Tables.Add(Me.tableDistinctFanStyles)
        Me.tabletFanGroupCategory = New tFanGroupCategoryDataTable()
        MyBase.Tables.Add(Me.tabletFanGroupCategory)
        Me.tabletLexiconLanguage = New tLexiconLanguageDataTable()
        MyBase.Tables.Add(Me.tabletLexiconLanguage)
        Me.tabletBearingLoads = New tBearingLoadsDataTable()
        MyBase.Tables.Add(Me.tabletBearingLoads)
        Me.tabletVersion = New tVersionDataTable()
        MyBase.Tables.Add(Me.tabletVersion)
        Me.tabletFanTypeSelection = New tFanTypeSelectionDataTable()
        MyBase.Tables.Add(Me.tabletFanTypeSelection)
        Me.tabletPlugRatings = New tPlugRatingsDataTable()
        MyBase.Tables.Add(Me.tabletPlugRatings)
        Me.tabletblTransModeloGrafica = New tblTransModeloGraficaDataTable()
        MyBase.Tables.Add(Me.tabletblTransModeloGrafica)
        Me.tabletblTransPointSound = New tblTransPointSoundDataTable()
        MyBase.Tables.Add(Me.tabletblTransPointSound)
        Me.tabletDriveDimensions = New tDriveDimensionsDataTable()
        MyBase.Tables.Add(Me.tabletDriveDimensions)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializetFanHeader() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializetBeltLengths() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializetBushes() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializetDrawing() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializetFanTests() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializetIsolatorCG() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializetLimits() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializetPulleys() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializetSounds() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializetDimensions() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializetPoints() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializetFanSelection() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializetMotors() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializevMotorBrands() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializetClasses() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeLimitFilters() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializevFanGroups() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializetFanGroups() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeDistinctFanSize() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeDistinctRating() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializetLexicon() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializetLexiconLabels() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializetBeltRatings() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializetDriveAdditionalBeltPowers() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializetIsolatorModels() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializetUnits() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializetDuctWork() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializetDuctType() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializetSubDuctType() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializetNoiseRatingCriterion() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializetOutletType() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializetSoundDesignDuctCorrections() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializetSoundDesignAreaCorrections() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializetSoundDesignOverallCorrections() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializetSoundDesignStaticInsertionLoss() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializetSoundDesignAttenuatorModules() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializetSoundDesignPressureLosses() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializetSoundDesignCylindricalAttenuators() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeDistinctFanStyles() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializetFanGroupCategory() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializetLexiconLanguage() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializetBearingLoads() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializetVersion() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializetFanTypeSelection() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializetPlugRatings() As Boolean
        Return false
    End Function
    
End Class
