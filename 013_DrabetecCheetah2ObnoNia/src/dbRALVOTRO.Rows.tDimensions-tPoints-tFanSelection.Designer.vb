Partial Public Class dbRALVOTRO
    Inherits Global.System.Data.DataSet
    
    Partial Public Class tDimensionsRow
        Inherits Global.System.Data.DataRow
        
        Private tabletDimensions As tDimensionsDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fKey() As String
            Get
                Return CType(Me(Me.tabletDimensions.fKeyColumn),String)
            End Get
            Set
                Me(Me.tabletDimensions.fKeyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fValue() As String
            Get
                Try 
                    Return CType(Me(Me.tabletDimensions.fValueColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fValue' in table 'tDimensions' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletDimensions.fValueColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fFanDimensionId() As String
            Get
                Return CType(Me(Me.tabletDimensions.fFanDimensionIdColumn),String)
            End Get
            Set
                Me(Me.tabletDimensions.fFanDimensionIdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fArrangement() As String
            Get
                Return CType(Me(Me.tabletDimensions.fArrangementColumn),String)
            End Get
            Set
                Me(Me.tabletDimensions.fArrangementColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsCOMPILENull() As Boolean
            Return Me.IsNull(Me.tabletDimensions.COMPILEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetCOMPILENull()
            Me(Me.tabletDimensions.COMPILEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsfValueNull() As Boolean
            Return Me.IsNull(Me.tabletDimensions.fValueColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetfValueNull()
            Me(Me.tabletDimensions.fValueColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class tPointsRow
        Inherits Global.System.Data.DataRow
        
        Private tabletPoints As tPointsDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabletPoints = CType(Me.Table,tPointsDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property COMPILE() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tabletPoints.COMPILEColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'COMPILE' in table 'tPoints' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletPoints.COMPILEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fFanTestId() As String
            Get
                Return CType(Me(Me.tabletPoints.fFanTestIdColumn),String)
            End Get
            Set
                Me(Me.tabletPoints.fFanTestIdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fPitchAngle() As Short
            Get
                Return CType(Me(Me.tabletPoints.fPitchAngleColumn),Short)
            End Get
            Set
                Me(Me.tabletPoints.fPitchAngleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fVolume() As Double
            Get
                Return CType(Me(Me.tabletPoints.fVolumeColumn),Double)
            End Get
            Set
                Me(Me.tabletPoints.fVolumeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fStaticPressure() As Double
            Get
                Try 
                    Return CType(Me(Me.tabletPoints.fStaticPressureColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fStaticPressure' in table 'tPoints' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletPoints.fStaticPressureColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fAbsorbedPower() As Double
            Get
                Try 
                    Return CType(Me(Me.tabletPoints.fAbsorbedPowerColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fAbsorbedPower' in table 'tPoints' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletPoints.fAbsorbedPowerColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsCOMPILENull() As Boolean
            Return Me.IsNull(Me.tabletPoints.COMPILEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetCOMPILENull()
            Me(Me.tabletPoints.COMPILEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsfStaticPressureNull() As Boolean
            Return Me.IsNull(Me.tabletPoints.fStaticPressureColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetfStaticPressureNull()
            Me(Me.tabletPoints.fStaticPressureColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsfAbsorbedPowerNull() As Boolean
            Return Me.IsNull(Me.tabletPoints.fAbsorbedPowerColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetfAbsorbedPowerNull()
            Me(Me.tabletPoints.fAbsorbedPowerColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class tFanSelectionRow
        Inherits Global.System.Data.DataRow
        
        Private tabletFanSelection As tFanSelectionDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabletFanSelection = CType(Me.Table,tFanSelectionDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property COMPILE() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tabletFanSelection.COMPILEColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'COMPILE' in table 'tFanSelection' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletFanSelection.COMPILEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fFanModelId() As String
            Get
                Try 
                    Return CType(Me(Me.tabletFanSelection.fFanModelIdColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fFanModelId' in table 'tFanSelection' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletFanSelection.fFanModelIdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fFanTestId() As String
            Get
                Try 
                    Return CType(Me(Me.tabletFanSelection.fFanTestIdColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fFanTestId' in table 'tFanSelection' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletFanSelection.fFanTestIdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fPoles() As Short
            Get
                Try 
                    Return CType(Me(Me.tabletFanSelection.fPolesColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fPoles' in table 'tFanSelection' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletFanSelection.fPolesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fHz() As Short
            Get
                Try 
                    Return CType(Me(Me.tabletFanSelection.fHzColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fHz' in table 'tFanSelection' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletFanSelection.fHzColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fFanGroupId() As String
            Get
                Try 
                    Return CType(Me(Me.tabletFanSelection.fFanGroupIdColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fFanGroupId' in table 'tFanSelection' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletFanSelection.fFanGroupIdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fFanDesign() As String
            Get
                Try 
                    Return CType(Me(Me.tabletFanSelection.fFanDesignColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fFanDesign' in table 'tFanSelection' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletFanSelection.fFanDesignColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fFanSize() As Short
            Get
                Try 
                    Return CType(Me(Me.tabletFanSelection.fFanSizeColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fFanSize' in table 'tFanSelection' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletFanSelection.fFanSizeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fImpellerWidth() As Short
            Get
                Try 
                    Return CType(Me(Me.tabletFanSelection.fImpellerWidthColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fImpellerWidth' in table 'tFanSelection' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletFanSelection.fImpellerWidthColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fFanSpeed() As Short
            Get
                Try 
                    Return CType(Me(Me.tabletFanSelection.fFanSpeedColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fFanSpeed' in table 'tFanSelection' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletFanSelection.fFanSpeedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fMaxStyle() As String
            Get
                Try 
                    Return CType(Me(Me.tabletFanSelection.fMaxStyleColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fMaxStyle' in table 'tFanSelection' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletFanSelection.fMaxStyleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fImpellerDesign() As String
            Get
                Try 
                    Return CType(Me(Me.tabletFanSelection.fImpellerDesignColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fImpellerDesign' in table 'tFanSelection' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletFanSelection.fImpellerDesignColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fImpellerDiameter() As Short
            Get
                Try 
                    Return CType(Me(Me.tabletFanSelection.fImpellerDiameterColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fImpellerDiameter' in table 'tFanSelection' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletFanSelection.fImpellerDiameterColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fFanWidth() As String
            Get
                Try 
                    Return CType(Me(Me.tabletFanSelection.fFanWidthColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fFanWidth' in table 'tFanSelection' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletFanSelection.fFanWidthColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fHubText() As String
            Get
                Try 
                    Return CType(Me(Me.tabletFanSelection.fHubTextColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fHubText' in table 'tFanSelection' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletFanSelection.fHubTextColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fBlades() As Short
            Get
                Try 
                    Return CType(Me(Me.tabletFanSelection.fBladesColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fBlades' in table 'tFanSelection' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletFanSelection.fBladesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fBladeText() As String
            Get
                Try 
                    Return CType(Me(Me.tabletFanSelection.fBladeTextColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fBladeText' in table 'tFanSelection' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletFanSelection.fBladeTextColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fTestSpeed() As Short
            Get
                Try 
                    Return CType(Me(Me.tabletFanSelection.fTestSpeedColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fTestSpeed' in table 'tFanSelection' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletFanSelection.fTestSpeedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fFanJ() As Double
            Get
                Try 
                    Return CType(Me(Me.tabletFanSelection.fFanJColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fFanJ' in table 'tFanSelection' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletFanSelection.fFanJColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fFreeVP() As Double
            Get
                Try 
                    Return CType(Me(Me.tabletFanSelection.fFreeVPColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fFreeVP' in table 'tFanSelection' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletFanSelection.fFreeVPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fAMCA() As String
            Get
                Try 
                    Return CType(Me(Me.tabletFanSelection.fAMCAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fAMCA' in table 'tFanSelection' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletFanSelection.fAMCAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fFanStyle() As String
            Get
                Try 
                    Return CType(Me(Me.tabletFanSelection.fFanStyleColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fFanStyle' in table 'tFanSelection' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletFanSelection.fFanStyleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fFanClass() As String
            Get
                Try 
                    Return CType(Me(Me.tabletFanSelection.fFanClassColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fFanClass' in table 'tFanSelection' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletFanSelection.fFanClassColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fStandard() As Boolean
            Get
                If Me.IsfStandardNull Then
                    Return true
                Else
                    Return CType(Me(Me.tabletFanSelection.fStandardColumn),Boolean)
                End If
            End Get
            Set
                Me(Me.tabletFanSelection.fStandardColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fOutletArea() As Double
            Get
                Try 
                    Return CType(Me(Me.tabletFanSelection.fOutletAreaColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fOutletArea' in table 'tFanSelection' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletFanSelection.fOutletAreaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fInletDiameter() As Double
            Get
                Try 
                    Return CType(Me(Me.tabletFanSelection.fInletDiameterColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fInletDiameter' in table 'tFanSelection' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletFanSelection.fInletDiameterColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
