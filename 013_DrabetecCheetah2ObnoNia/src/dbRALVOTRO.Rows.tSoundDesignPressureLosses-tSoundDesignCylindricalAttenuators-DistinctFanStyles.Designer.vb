Option Strict Off
Option Explicit On

Partial Public Class dbRALVOTRO
    Inherits Global.System.Data.DataSet
    
    Partial Public Class tSoundDesignPressureLossesRow
        Inherits Global.System.Data.DataRow
        
        Private tabletSoundDesignPressureLosses As tSoundDesignPressureLossesDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabletSoundDesignPressureLosses = CType(Me.Table,tSoundDesignPressureLossesDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fModule() As Integer
            Get
                Return CType(Me(Me.tabletSoundDesignPressureLosses.fModuleColumn),Integer)
            End Get
            Set
                Me(Me.tabletSoundDesignPressureLosses.fModuleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fLength() As Integer
            Get
                Return CType(Me(Me.tabletSoundDesignPressureLosses.fLengthColumn),Integer)
            End Get
            Set
                Me(Me.tabletSoundDesignPressureLosses.fLengthColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fDescription() As String
            Get
                Try 
                    Return CType(Me(Me.tabletSoundDesignPressureLosses.fDescriptionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fDescription' in table 'tSoundDesignPressureLosses' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletSoundDesignPressureLosses.fDescriptionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fLoss1() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletSoundDesignPressureLosses.fLoss1Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fLoss1' in table 'tSoundDesignPressureLosses' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletSoundDesignPressureLosses.fLoss1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fLoss2() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletSoundDesignPressureLosses.fLoss2Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fLoss2' in table 'tSoundDesignPressureLosses' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletSoundDesignPressureLosses.fLoss2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fLoss3() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletSoundDesignPressureLosses.fLoss3Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fLoss3' in table 'tSoundDesignPressureLosses' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletSoundDesignPressureLosses.fLoss3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fLoss4() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletSoundDesignPressureLosses.fLoss4Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fLoss4' in table 'tSoundDesignPressureLosses' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletSoundDesignPressureLosses.fLoss4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fLoss5() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletSoundDesignPressureLosses.fLoss5Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fLoss5' in table 'tSoundDesignPressureLosses' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletSoundDesignPressureLosses.fLoss5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsfDescriptionNull() As Boolean
            Return Me.IsNull(Me.tabletSoundDesignPressureLosses.fDescriptionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetfDescriptionNull()
            Me(Me.tabletSoundDesignPressureLosses.fDescriptionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsfLoss1Null() As Boolean
            Return Me.IsNull(Me.tabletSoundDesignPressureLosses.fLoss1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetfLoss1Null()
            Me(Me.tabletSoundDesignPressureLosses.fLoss1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsfLoss2Null() As Boolean
            Return Me.IsNull(Me.tabletSoundDesignPressureLosses.fLoss2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetfLoss2Null()
            Me(Me.tabletSoundDesignPressureLosses.fLoss2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsfLoss3Null() As Boolean
            Return Me.IsNull(Me.tabletSoundDesignPressureLosses.fLoss3Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetfLoss3Null()
            Me(Me.tabletSoundDesignPressureLosses.fLoss3Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsfLoss4Null() As Boolean
            Return Me.IsNull(Me.tabletSoundDesignPressureLosses.fLoss4Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetfLoss4Null()
            Me(Me.tabletSoundDesignPressureLosses.fLoss4Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsfLoss5Null() As Boolean
            Return Me.IsNull(Me.tabletSoundDesignPressureLosses.fLoss5Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetfLoss5Null()
            Me(Me.tabletSoundDesignPressureLosses.fLoss5Column) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class tSoundDesignCylindricalAttenuatorsRow
        Inherits Global.System.Data.DataRow
        
        Private tabletSoundDesignCylindricalAttenuators As tSoundDesignCylindricalAttenuatorsDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabletSoundDesignCylindricalAttenuators = CType(Me.Table,tSoundDesignCylindricalAttenuatorsDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fMinimumDiameter() As Integer
            Get
                Return CType(Me(Me.tabletSoundDesignCylindricalAttenuators.fMinimumDiameterColumn),Integer)
            End Get
            Set
                Me(Me.tabletSoundDesignCylindricalAttenuators.fMinimumDiameterColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fMaximumDiameter() As Integer
            Get
                Return CType(Me(Me.tabletSoundDesignCylindricalAttenuators.fMaximumDiameterColumn),Integer)
            End Get
            Set
                Me(Me.tabletSoundDesignCylindricalAttenuators.fMaximumDiameterColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fDescription() As String
            Get
                Return CType(Me(Me.tabletSoundDesignCylindricalAttenuators.fDescriptionColumn),String)
            End Get
            Set
                Me(Me.tabletSoundDesignCylindricalAttenuators.fDescriptionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fLengthXDiameter() As Integer
            Get
                Return CType(Me(Me.tabletSoundDesignCylindricalAttenuators.fLengthXDiameterColumn),Integer)
            End Get
            Set
                Me(Me.tabletSoundDesignCylindricalAttenuators.fLengthXDiameterColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fPitchAngle() As String
            Get
                Return CType(Me(Me.tabletSoundDesignCylindricalAttenuators.fPitchAngleColumn),String)
            End Get
            Set
                Me(Me.tabletSoundDesignCylindricalAttenuators.fPitchAngleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property f63() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletSoundDesignCylindricalAttenuators.f63Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'f63' in table 'tSoundDesignCylindricalAttenuators' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tabletSoundDesignCylindricalAttenuators.f63Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property f125() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletSoundDesignCylindricalAttenuators.f125Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'f125' in table 'tSoundDesignCylindricalAttenuators' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tabletSoundDesignCylindricalAttenuators.f125Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property f250() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletSoundDesignCylindricalAttenuators.f250Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'f250' in table 'tSoundDesignCylindricalAttenuators' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tabletSoundDesignCylindricalAttenuators.f250Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property f500() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletSoundDesignCylindricalAttenuators.f500Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'f500' in table 'tSoundDesignCylindricalAttenuators' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tabletSoundDesignCylindricalAttenuators.f500Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property f1000() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletSoundDesignCylindricalAttenuators.f1000Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'f1000' in table 'tSoundDesignCylindricalAttenuators' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletSoundDesignCylindricalAttenuators.f1000Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property f2000() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletSoundDesignCylindricalAttenuators.f2000Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'f2000' in table 'tSoundDesignCylindricalAttenuators' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletSoundDesignCylindricalAttenuators.f2000Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property f4000() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletSoundDesignCylindricalAttenuators.f4000Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'f4000' in table 'tSoundDesignCylindricalAttenuators' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletSoundDesignCylindricalAttenuators.f4000Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property f8000() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletSoundDesignCylindricalAttenuators.f8000Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'f8000' in table 'tSoundDesignCylindricalAttenuators' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletSoundDesignCylindricalAttenuators.f8000Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Isf63Null() As Boolean
            Return Me.IsNull(Me.tabletSoundDesignCylindricalAttenuators.f63Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Setf63Null()
            Me(Me.tabletSoundDesignCylindricalAttenuators.f63Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Isf125Null() As Boolean
            Return Me.IsNull(Me.tabletSoundDesignCylindricalAttenuators.f125Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Setf125Null()
            Me(Me.tabletSoundDesignCylindricalAttenuators.f125Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Isf250Null() As Boolean
            Return Me.IsNull(Me.tabletSoundDesignCylindricalAttenuators.f250Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Setf250Null()
            Me(Me.tabletSoundDesignCylindricalAttenuators.f250Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Isf500Null() As Boolean
            Return Me.IsNull(Me.tabletSoundDesignCylindricalAttenuators.f500Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Setf500Null()
            Me(Me.tabletSoundDesignCylindricalAttenuators.f500Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Isf1000Null() As Boolean
            Return Me.IsNull(Me.tabletSoundDesignCylindricalAttenuators.f1000Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Setf1000Null()
            Me(Me.tabletSoundDesignCylindricalAttenuators.f1000Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Isf2000Null() As Boolean
            Return Me.IsNull(Me.tabletSoundDesignCylindricalAttenuators.f2000Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Setf2000Null()
            Me(Me.tabletSoundDesignCylindricalAttenuators.f2000Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Isf4000Null() As Boolean
            Return Me.IsNull(Me.tabletSoundDesignCylindricalAttenuators.f4000Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Setf4000Null()
            Me(Me.tabletSoundDesignCylindricalAttenuators.f4000Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Isf8000Null() As Boolean
            Return Me.IsNull(Me.tabletSoundDesignCylindricalAttenuators.f8000Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Setf8000Null()
            Me(Me.tabletSoundDesignCylindricalAttenuators.f8000Column) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class DistinctFanStylesRow
        Inherits Global.System.Data.DataRow
        
        Private tableDistinctFanStyles As DistinctFanStylesDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDistinctFanStyles = CType(Me.Table,DistinctFanStylesDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fFanStyle() As String
            Get
                Try 
                    Return CType(Me(Me.tableDistinctFanStyles.fFanStyleColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fFanStyle' in table 'DistinctFanStyles' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDistinctFanStyles.fFanStyleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fMaxSpeed() As Short
            Get
                Try 
                    Return CType(Me(Me.tableDistinctFanStyles.fMaxSpeedColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fMaxSpeed' in table 'DistinctFanStyles' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDistinctFanStyles.fMaxSpeedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fMaxPower() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDistinctFanStyles.fMaxPowerColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fMaxPower' in table 'DistinctFanStyles' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDistinctFanStyles.fMaxPowerColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fMinSpeed() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableDistinctFanStyles.fMinSpeedColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fMinSpeed' in table 'DistinctFanStyles' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDistinctFanStyles.fMinSpeedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsfFanStyleNull() As Boolean
            Return Me.IsNull(Me.tableDistinctFanStyles.fFanStyleColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetfFanStyleNull()
            Me(Me.tableDistinctFanStyles.fFanStyleColumn) = Global.System.Convert.DBNull
        End Sub
        
    End Class
    
End Class
