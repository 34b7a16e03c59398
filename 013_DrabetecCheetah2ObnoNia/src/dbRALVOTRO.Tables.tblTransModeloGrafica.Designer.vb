Option Strict Off
Option Explicit On

Partial Public Class dbRALVOTRO
    Inherits Global.System.Data.DataSet
    
    Partial Public Class tblTransModeloGraficaDataTable
        Inherits Global.System.Data.TypedTableBase(Of tblTransModeloGraficaRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property FMAXColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFMAX
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property FMIN_NEMAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFMIN_NEMA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property FMAX_NEMAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFMAX_NEMA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SECCIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSECCION
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property HZ63Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHZ63
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property HZ125Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHZ125
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property HZ250Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHZ250
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property HZ500Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHZ500
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property HZ1000Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHZ1000
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property HZ2000Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHZ2000
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property HZ4000Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHZ4000
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property HZ8000Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHZ8000
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CodSerieCurvaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCodSerieCurva
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SerieCurvaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSerieCurva
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SerieTransColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSerieTrans
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property IncRPMColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIncRPM
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PotMagnColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPotMagn
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PotMagnTextColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPotMagnText
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property rpmPolosColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrpmPolos
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property dateupdateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndateupdate
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ActivoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnActivo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property AddMotorWeightColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAddMotorWeight
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ModeloGrupoCurvaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnModeloGrupoCurva
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property TipoVentiladorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTipoVentilador
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CodMarcasMotorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCodMarcasMotor
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PolesEnableColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPolesEnable
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property flagIncreaseRPMColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnflagIncreaseRPM
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As tblTransModeloGraficaRow
            Get
                Return CType(Me.Rows(index),tblTransModeloGraficaRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event tblTransModeloGraficaRowChanging As tblTransModeloGraficaRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event tblTransModeloGraficaRowChanged As tblTransModeloGraficaRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event tblTransModeloGraficaRowDeleting As tblTransModeloGraficaRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event tblTransModeloGraficaRowDeleted As tblTransModeloGraficaRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddtblTransModeloGraficaRow(ByVal row As tblTransModeloGraficaRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddtblTransModeloGraficaRow( _
                    ByVal COMPILE As Boolean,  _
                    ByVal IDMODELO As Integer,  _
                    ByVal CodModeloDato As Integer,  _
                    ByVal ModeloDato As String,  _
                    ByVal QMIN As Double,  _
                    ByVal QMAX As Double,  _
                    ByVal PMIN As Double,  _
                    ByVal PMAX As Double,  _
                    ByVal WMIN As Double,  _
                    ByVal WMAX As Double,  _
                    ByVal WMINHP As Double,  _
                    ByVal WMAXHP As Double,  _
                    ByVal RPMMIN As Double,  _
                    ByVal RPMMAX As Double,  _
                    ByVal FMIN As Integer,  _
                    ByVal FMAX As Integer,  _
                    ByVal FMIN_NEMA As Integer,  _
                    ByVal FMAX_NEMA As Integer,  _
                    ByVal SECCION As Double,  _
                    ByVal HZ63 As Double,  _
                    ByVal HZ125 As Double,  _
                    ByVal HZ250 As Double,  _
                    ByVal HZ500 As Double,  _
                    ByVal HZ1000 As Double,  _
                    ByVal HZ2000 As Double,  _
                    ByVal HZ4000 As Double,  _
                    ByVal HZ8000 As Double,  _
                    ByVal CodSerieCurva As Integer,  _
                    ByVal SerieCurva As String,  _
                    ByVal SerieTrans As String,  _
                    ByVal IncRPM As Double,  _
                    ByVal PotMagn As Integer,  _
                    ByVal PotMagnText As String,  _
                    ByVal rpmPolos As Double,  _
                    ByVal dateupdate As Date,  _
                    ByVal Activo As Boolean,  _
                    ByVal AddMotorWeight As Boolean,  _
                    ByVal ModeloGrupoCurva As String,  _
                    ByVal TipoVentilador As String,  _
                    ByVal CodMarcasMotor As String,  _
                    ByVal PolesEnable As Boolean,  _
                    ByVal flagIncreaseRPM As Integer) As tblTransModeloGraficaRow
            Dim rowtblTransModeloGraficaRow As tblTransModeloGraficaRow = CType(Me.NewRow,tblTransModeloGraficaRow)
            Dim columnValuesArray() As Object = New Object() {COMPILE, IDMODELO, CodModeloDato, ModeloDato, QMIN, QMAX, PMIN, PMAX, WMIN, WMAX, WMINHP, WMAXHP, RPMMIN, RPMMAX, FMIN, FMAX, FMIN_NEMA, FMAX_NEMA, SECCION, HZ63, HZ125, HZ250, HZ500, HZ1000, HZ2000, HZ4000, HZ8000, CodSerieCurva, SerieCurva, SerieTrans, IncRPM, PotMagn, PotMagnText, rpmPolos, dateupdate, Activo, AddMotorWeight, ModeloGrupoCurva, TipoVentilador, CodMarcasMotor, PolesEnable, flagIncreaseRPM}
            rowtblTransModeloGraficaRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowtblTransModeloGraficaRow)
            Return rowtblTransModeloGraficaRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function FindByModeloDato(ByVal ModeloDato As String) As tblTransModeloGraficaRow
            Return CType(Me.Rows.Find(New Object() {ModeloDato}),tblTransModeloGraficaRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As tblTransModeloGraficaDataTable = CType(MyBase.Clone,tblTransModeloGraficaDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New tblTransModeloGraficaDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnCOMPILE = MyBase.Columns("COMPILE")
            Me.columnIDMODELO = MyBase.Columns("IDMODELO")
            Me.columnCodModeloDato = MyBase.Columns("CodModeloDato")
            Me.columnModeloDato = MyBase.Columns("ModeloDato")
            Me.columnQMIN = MyBase.Columns("QMIN")
            Me.columnQMAX = MyBase.Columns("QMAX")
            Me.columnPMIN = MyBase.Columns("PMIN")
            Me.columnPMAX = MyBase.Columns("PMAX")
            Me.columnWMIN = MyBase.Columns("WMIN")
            Me.columnWMAX = MyBase.Columns("WMAX")
            Me.columnWMINHP = MyBase.Columns("WMINHP")
            Me.columnWMAXHP = MyBase.Columns("WMAXHP")
            Me.columnRPMMIN = MyBase.Columns("RPMMIN")
            Me.columnRPMMAX = MyBase.Columns("RPMMAX")
            Me.columnFMIN = MyBase.Columns("FMIN")
            Me.columnFMAX = MyBase.Columns("FMAX")
            Me.columnFMIN_NEMA = MyBase.Columns("FMIN_NEMA")
            Me.columnFMAX_NEMA = MyBase.Columns("FMAX_NEMA")
            Me.columnSECCION = MyBase.Columns("SECCION")
            Me.columnHZ63 = MyBase.Columns("HZ63")
            Me.columnHZ125 = MyBase.Columns("HZ125")
            Me.columnHZ250 = MyBase.Columns("HZ250")
            Me.columnHZ500 = MyBase.Columns("HZ500")
            Me.columnHZ1000 = MyBase.Columns("HZ1000")
            Me.columnHZ2000 = MyBase.Columns("HZ2000")
            Me.columnHZ4000 = MyBase.Columns("HZ4000")
            Me.columnHZ8000 = MyBase.Columns("HZ8000")
            Me.columnCodSerieCurva = MyBase.Columns("CodSerieCurva")
            Me.columnSerieCurva = MyBase.Columns("SerieCurva")
            Me.columnSerieTrans = MyBase.Columns("SerieTrans")
            Me.columnIncRPM = MyBase.Columns("IncRPM")
            Me.columnPotMagn = MyBase.Columns("PotMagn")
            Me.columnPotMagnText = MyBase.Columns("PotMagnText")
            Me.columnrpmPolos = MyBase.Columns("rpmPolos")
            Me.columndateupdate = MyBase.Columns("dateupdate")
            Me.columnActivo = MyBase.Columns("Activo")
            Me.columnAddMotorWeight = MyBase.Columns("AddMotorWeight")
            Me.columnModeloGrupoCurva = MyBase.Columns("ModeloGrupoCurva")
            Me.columnTipoVentilador = MyBase.Columns("TipoVentilador")
            Me.columnCodMarcasMotor = MyBase.Columns("CodMarcasMotor")
            Me.columnPolesEnable = MyBase.Columns("PolesEnable")
            Me.columnflagIncreaseRPM = MyBase.Columns("flagIncreaseRPM")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnCOMPILE = New Global.System.Data.DataColumn("COMPILE", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOMPILE)
            Me.columnIDMODELO = New Global.System.Data.DataColumn("IDMODELO", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDMODELO)
            Me.columnCodModeloDato = New Global.System.Data.DataColumn("CodModeloDato", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCodModeloDato)
            Me.columnModeloDato = New Global.System.Data.DataColumn("ModeloDato", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnModeloDato)
            Me.columnQMIN = New Global.System.Data.DataColumn("QMIN", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQMIN)
            Me.columnQMAX = New Global.System.Data.DataColumn("QMAX", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQMAX)
            Me.columnPMIN = New Global.System.Data.DataColumn("PMIN", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPMIN)
            Me.columnPMAX = New Global.System.Data.DataColumn("PMAX", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPMAX)
            Me.columnWMIN = New Global.System.Data.DataColumn("WMIN", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWMIN)
            Me.columnWMAX = New Global.System.Data.DataColumn("WMAX", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWMAX)
            Me.columnWMINHP = New Global.System.Data.DataColumn("WMINHP", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWMINHP)
            Me.columnWMAXHP = New Global.System.Data.DataColumn("WMAXHP", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWMAXHP)
            Me.columnRPMMIN = New Global.System.Data.DataColumn("RPMMIN", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRPMMIN)
            Me.columnRPMMAX = New Global.System.Data.DataColumn("RPMMAX", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRPMMAX)
            Me.columnFMIN = New Global.System.Data.DataColumn("FMIN", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFMIN)
            Me.columnFMAX = New Global.System.Data.DataColumn("FMAX", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFMAX)
            Me.columnFMIN_NEMA = New Global.System.Data.DataColumn("FMIN_NEMA", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFMIN_NEMA)
            Me.columnFMAX_NEMA = New Global.System.Data.DataColumn("FMAX_NEMA", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFMAX_NEMA)
            Me.columnSECCION = New Global.System.Data.DataColumn("SECCION", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSECCION)
            Me.columnHZ63 = New Global.System.Data.DataColumn("HZ63", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHZ63)
            Me.columnHZ125 = New Global.System.Data.DataColumn("HZ125", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHZ125)
            Me.columnHZ250 = New Global.System.Data.DataColumn("HZ250", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHZ250)
            Me.columnHZ500 = New Global.System.Data.DataColumn("HZ500", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHZ500)
            Me.columnHZ1000 = New Global.System.Data.DataColumn("HZ1000", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHZ1000)
            Me.columnHZ2000 = New Global.System.Data.DataColumn("HZ2000", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHZ2000)
            Me.columnHZ4000 = New Global.System.Data.DataColumn("HZ4000", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHZ4000)
            Me.columnHZ8000 = New Global.System.Data.DataColumn("HZ8000", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHZ8000)
            Me.columnCodSerieCurva = New Global.System.Data.DataColumn("CodSerieCurva", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCodSerieCurva)
            Me.columnSerieCurva = New Global.System.Data.DataColumn("SerieCurva", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSerieCurva)
            Me.columnSerieTrans = New Global.System.Data.DataColumn("SerieTrans", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSerieTrans)
            Me.columnIncRPM = New Global.System.Data.DataColumn("IncRPM", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIncRPM)
            Me.columnPotMagn = New Global.System.Data.DataColumn("PotMagn", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPotMagn)
            Me.columnPotMagnText = New Global.System.Data.DataColumn("PotMagnText", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPotMagnText)
            Me.columnrpmPolos = New Global.System.Data.DataColumn("rpmPolos", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrpmPolos)
            Me.columndateupdate = New Global.System.Data.DataColumn("dateupdate", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndateupdate)
            Me.columnActivo = New Global.System.Data.DataColumn("Activo", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnActivo)
            Me.columnAddMotorWeight = New Global.System.Data.DataColumn("AddMotorWeight", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAddMotorWeight)
            Me.columnModeloGrupoCurva = New Global.System.Data.DataColumn("ModeloGrupoCurva", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnModeloGrupoCurva)
            Me.columnTipoVentilador = New Global.System.Data.DataColumn("TipoVentilador", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTipoVentilador)
            Me.columnCodMarcasMotor = New Global.System.Data.DataColumn("CodMarcasMotor", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCodMarcasMotor)
            Me.columnPolesEnable = New Global.System.Data.DataColumn("PolesEnable", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPolesEnable)
            Me.columnflagIncreaseRPM = New Global.System.Data.DataColumn("flagIncreaseRPM", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnflagIncreaseRPM)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnModeloDato}, true))
            Me.columnModeloDato.AllowDBNull = false
            Me.columnModeloDato.Unique = true
            Me.columnModeloDato.MaxLength = 25
            Me.columnSerieCurva.MaxLength = 25
            Me.columnSerieTrans.MaxLength = 25
            Me.columnPotMagnText.MaxLength = 25
            Me.columnModeloGrupoCurva.MaxLength = 25
            Me.columnTipoVentilador.MaxLength = 15
            Me.columnCodMarcasMotor.MaxLength = 15
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewtblTransModeloGraficaRow() As tblTransModeloGraficaRow
            Return CType(Me.NewRow,tblTransModeloGraficaRow)
        End Function
        
    End Class
    
End Class
