Option Strict Off
Option Explicit On

Partial Public Class dbRALVOTRO
    Inherits Global.System.Data.DataSet
    
    Partial Public Class tblTransModeloGraficaRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property WMIN() As Double
            Get
                Try 
                    Return CType(Me(Me.tabletblTransModeloGrafica.WMINColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WMIN' in table 'tblTransModeloGrafica' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblTransModeloGrafica.WMINColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property WMAX() As Double
            Get
                Try 
                    Return CType(Me(Me.tabletblTransModeloGrafica.WMAXColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WMAX' in table 'tblTransModeloGrafica' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblTransModeloGrafica.WMAXColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property WMINHP() As Double
            Get
                Try 
                    Return CType(Me(Me.tabletblTransModeloGrafica.WMINHPColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WMINHP' in table 'tblTransModeloGrafica' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblTransModeloGrafica.WMINHPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property WMAXHP() As Double
            Get
                Try 
                    Return CType(Me(Me.tabletblTransModeloGrafica.WMAXHPColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WMAXHP' in table 'tblTransModeloGrafica' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblTransModeloGrafica.WMAXHPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property RPMMIN() As Double
            Get
                Try 
                    Return CType(Me(Me.tabletblTransModeloGrafica.RPMMINColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RPMMIN' in table 'tblTransModeloGrafica' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblTransModeloGrafica.RPMMINColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property RPMMAX() As Double
            Get
                Try 
                    Return CType(Me(Me.tabletblTransModeloGrafica.RPMMAXColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RPMMAX' in table 'tblTransModeloGrafica' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblTransModeloGrafica.RPMMAXColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property FMIN() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletblTransModeloGrafica.FMINColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FMIN' in table 'tblTransModeloGrafica' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblTransModeloGrafica.FMINColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property FMAX() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletblTransModeloGrafica.FMAXColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FMAX' in table 'tblTransModeloGrafica' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblTransModeloGrafica.FMAXColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property FMIN_NEMA() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletblTransModeloGrafica.FMIN_NEMAColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FMIN_NEMA' in table 'tblTransModeloGrafica' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblTransModeloGrafica.FMIN_NEMAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property FMAX_NEMA() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletblTransModeloGrafica.FMAX_NEMAColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FMAX_NEMA' in table 'tblTransModeloGrafica' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblTransModeloGrafica.FMAX_NEMAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SECCION() As Double
            Get
                Try 
                    Return CType(Me(Me.tabletblTransModeloGrafica.SECCIONColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SECCION' in table 'tblTransModeloGrafica' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblTransModeloGrafica.SECCIONColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property HZ63() As Double
            Get
                Try 
                    Return CType(Me(Me.tabletblTransModeloGrafica.HZ63Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HZ63' in table 'tblTransModeloGrafica' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblTransModeloGrafica.HZ63Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property HZ125() As Double
            Get
                Try 
                    Return CType(Me(Me.tabletblTransModeloGrafica.HZ125Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HZ125' in table 'tblTransModeloGrafica' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblTransModeloGrafica.HZ125Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property HZ250() As Double
            Get
                Try 
                    Return CType(Me(Me.tabletblTransModeloGrafica.HZ250Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HZ250' in table 'tblTransModeloGrafica' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblTransModeloGrafica.HZ250Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property HZ500() As Double
            Get
                Try 
                    Return CType(Me(Me.tabletblTransModeloGrafica.HZ500Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HZ500' in table 'tblTransModeloGrafica' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblTransModeloGrafica.HZ500Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property HZ1000() As Double
            Get
                Try 
                    Return CType(Me(Me.tabletblTransModeloGrafica.HZ1000Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HZ1000' in table 'tblTransModeloGrafica' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblTransModeloGrafica.HZ1000Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property HZ2000() As Double
            Get
                Try 
                    Return CType(Me(Me.tabletblTransModeloGrafica.HZ2000Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HZ2000' in table 'tblTransModeloGrafica' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblTransModeloGrafica.HZ2000Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property HZ4000() As Double
            Get
                Try 
                    Return CType(Me(Me.tabletblTransModeloGrafica.HZ4000Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HZ4000' in table 'tblTransModeloGrafica' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblTransModeloGrafica.HZ4000Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property HZ8000() As Double
            Get
                Try 
                    Return CType(Me(Me.tabletblTransModeloGrafica.HZ8000Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HZ8000' in table 'tblTransModeloGrafica' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblTransModeloGrafica.HZ8000Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CodSerieCurva() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletblTransModeloGrafica.CodSerieCurvaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CodSerieCurva' in table 'tblTransModeloGrafica' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblTransModeloGrafica.CodSerieCurvaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SerieCurva() As String
            Get
                Try 
                    Return CType(Me(Me.tabletblTransModeloGrafica.SerieCurvaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SerieCurva' in table 'tblTransModeloGrafica' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblTransModeloGrafica.SerieCurvaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SerieTrans() As String
            Get
                Try 
                    Return CType(Me(Me.tabletblTransModeloGrafica.SerieTransColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SerieTrans' in table 'tblTransModeloGrafica' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblTransModeloGrafica.SerieTransColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property IncRPM() As Double
            Get
                Try 
                    Return CType(Me(Me.tabletblTransModeloGrafica.IncRPMColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IncRPM' in table 'tblTransModeloGrafica' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblTransModeloGrafica.IncRPMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PotMagn() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletblTransModeloGrafica.PotMagnColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PotMagn' in table 'tblTransModeloGrafica' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblTransModeloGrafica.PotMagnColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PotMagnText() As String
            Get
                Try 
                    Return CType(Me(Me.tabletblTransModeloGrafica.PotMagnTextColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PotMagnText' in table 'tblTransModeloGrafica' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblTransModeloGrafica.PotMagnTextColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property rpmPolos() As Double
            Get
                Try 
                    Return CType(Me(Me.tabletblTransModeloGrafica.rpmPolosColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'rpmPolos' in table 'tblTransModeloGrafica' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblTransModeloGrafica.rpmPolosColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dateupdate() As Date
            Get
                Try 
                    Return CType(Me(Me.tabletblTransModeloGrafica.dateupdateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dateupdate' in table 'tblTransModeloGrafica' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblTransModeloGrafica.dateupdateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Activo() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tabletblTransModeloGrafica.ActivoColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Activo' in table 'tblTransModeloGrafica' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblTransModeloGrafica.ActivoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AddMotorWeight() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tabletblTransModeloGrafica.AddMotorWeightColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AddMotorWeight' in table 'tblTransModeloGrafica' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tabletblTransModeloGrafica.AddMotorWeightColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ModeloGrupoCurva() As String
            Get
                Try 
                    Return CType(Me(Me.tabletblTransModeloGrafica.ModeloGrupoCurvaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ModeloGrupoCurva' in table 'tblTransModeloGrafica' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblTransModeloGrafica.ModeloGrupoCurvaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property TipoVentilador() As String
            Get
                Try 
                    Return CType(Me(Me.tabletblTransModeloGrafica.TipoVentiladorColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TipoVentilador' in table 'tblTransModeloGrafica' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tabletblTransModeloGrafica.TipoVentiladorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CodMarcasMotor() As String
            Get
                Try 
                    Return CType(Me(Me.tabletblTransModeloGrafica.CodMarcasMotorColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CodMarcasMotor' in table 'tblTransModeloGrafica' is DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tabletblTransModeloGrafica.CodMarcasMotorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PolesEnable() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tabletblTransModeloGrafica.PolesEnableColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PolesEnable' in table 'tblTransModeloGrafica' is DBNull.", _ 
                            e)
                End Try
            End Get
            Set
                Me(Me.tabletblTransModeloGrafica.PolesEnableColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property flagIncreaseRPM() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletblTransModeloGrafica.flagIncreaseRPMColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'flagIncreaseRPM' in table 'tblTransModeloGrafica' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblTransModeloGrafica.flagIncreaseRPMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsCOMPILENull() As Boolean
            Return Me.IsNull(Me.tabletblTransModeloGrafica.COMPILEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetCOMPILENull()
            Me(Me.tabletblTransModeloGrafica.COMPILEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsIDMODELONull() As Boolean
            Return Me.IsNull(Me.tabletblTransModeloGrafica.IDMODELOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetIDMODELONull()
            Me(Me.tabletblTransModeloGrafica.IDMODELOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsCodModeloDatoNull() As Boolean
            Return Me.IsNull(Me.tabletblTransModeloGrafica.CodModeloDatoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetCodModeloDatoNull()
            Me(Me.tabletblTransModeloGrafica.CodModeloDatoColumn) = Global.System.Convert.DBNull
        End Sub
        
    End Class
    
End Class
