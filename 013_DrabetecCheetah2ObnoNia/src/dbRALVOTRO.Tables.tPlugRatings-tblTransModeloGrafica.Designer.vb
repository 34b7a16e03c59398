Option Strict Off
Option Explicit On

Partial Public Class dbRALVOTRO
    Inherits Global.System.Data.DataSet
    
    Partial Public Class tPlugRatingsDataTable
        Inherits Global.System.Data.TypedTableBase(Of tPlugRatingsRow)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event tPlugRatingsRowChanging As tPlugRatingsRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event tPlugRatingsRowChanged As tPlugRatingsRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event tPlugRatingsRowDeleting As tPlugRatingsRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event tPlugRatingsRowDeleted As tPlugRatingsRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddtPlugRatingsRow(ByVal row As tPlugRatingsRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddtPlugRatingsRow( _
                    ByVal COMPILE As Boolean,  _
                    ByVal fFanTestId As String,  _
                    ByVal fMotorkW As Single,  _
                    ByVal fPoles As Integer,  _
                    ByVal fBrand As String,  _
                    ByVal fSpeed As Integer,  _
                    ByVal fRatedHz As Integer,  _
                    ByVal fFLC As Double,  _
                    ByVal fSTC As Double,  _
                    ByVal fMotorEfficiency As Double,  _
                    ByVal fMaxSpeed As Integer,  _
                    ByVal fMaxPower As Double,  _
                    ByVal fWeight As Integer,  _
                    ByVal fModelName As String,  _
                    ByVal fFrameSize As Integer,  _
                    ByVal fFrame As String,  _
                    ByVal fMinSpeed As Integer) As tPlugRatingsRow
            Dim rowtPlugRatingsRow As tPlugRatingsRow = CType(Me.NewRow,tPlugRatingsRow)
            Dim columnValuesArray() As Object = New Object() {COMPILE, fFanTestId, fMotorkW, fPoles, fBrand, fSpeed, fRatedHz, fFLC, fSTC, fMotorEfficiency, fMaxSpeed, fMaxPower, fWeight, fModelName, fFrameSize, fFrame, fMinSpeed}
            rowtPlugRatingsRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowtPlugRatingsRow)
            Return rowtPlugRatingsRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function FindByfFanTestIdfBrandfPolesfMotorkW(ByVal fFanTestId As String, ByVal fBrand As String, ByVal fPoles As Integer, ByVal fMotorkW As Single) As tPlugRatingsRow
            Return CType(Me.Rows.Find(New Object() {fFanTestId, fBrand, fPoles, fMotorkW}),tPlugRatingsRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As tPlugRatingsDataTable = CType(MyBase.Clone,tPlugRatingsDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New tPlugRatingsDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnCOMPILE = MyBase.Columns("COMPILE")
            Me.columnfFanTestId = MyBase.Columns("fFanTestId")
            Me.columnfMotorkW = MyBase.Columns("fMotorkW")
            Me.columnfPoles = MyBase.Columns("fPoles")
            Me.columnfBrand = MyBase.Columns("fBrand")
            Me.columnfSpeed = MyBase.Columns("fSpeed")
            Me.columnfRatedHz = MyBase.Columns("fRatedHz")
            Me.columnfFLC = MyBase.Columns("fFLC")
            Me.columnfSTC = MyBase.Columns("fSTC")
            Me.columnfMotorEfficiency = MyBase.Columns("fMotorEfficiency")
            Me.columnfMaxSpeed = MyBase.Columns("fMaxSpeed")
            Me.columnfMaxPower = MyBase.Columns("fMaxPower")
            Me.columnfWeight = MyBase.Columns("fWeight")
            Me.columnfModelName = MyBase.Columns("fModelName")
            Me.columnfFrameSize = MyBase.Columns("fFrameSize")
            Me.columnfFrame = MyBase.Columns("fFrame")
            Me.columnfMinSpeed = MyBase.Columns("fMinSpeed")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnCOMPILE = New Global.System.Data.DataColumn("COMPILE", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOMPILE)
            Me.columnfFanTestId = New Global.System.Data.DataColumn("fFanTestId", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfFanTestId)
            Me.columnfMotorkW = New Global.System.Data.DataColumn("fMotorkW", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfMotorkW)
            Me.columnfPoles = New Global.System.Data.DataColumn("fPoles", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfPoles)
            Me.columnfBrand = New Global.System.Data.DataColumn("fBrand", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfBrand)
            Me.columnfSpeed = New Global.System.Data.DataColumn("fSpeed", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfSpeed)
            Me.columnfRatedHz = New Global.System.Data.DataColumn("fRatedHz", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfRatedHz)
            Me.columnfFLC = New Global.System.Data.DataColumn("fFLC", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfFLC)
            Me.columnfSTC = New Global.System.Data.DataColumn("fSTC", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfSTC)
            Me.columnfMotorEfficiency = New Global.System.Data.DataColumn("fMotorEfficiency", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfMotorEfficiency)
            Me.columnfMaxSpeed = New Global.System.Data.DataColumn("fMaxSpeed", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfMaxSpeed)
            Me.columnfMaxPower = New Global.System.Data.DataColumn("fMaxPower", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfMaxPower)
            Me.columnfWeight = New Global.System.Data.DataColumn("fWeight", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfWeight)
            Me.columnfModelName = New Global.System.Data.DataColumn("fModelName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfModelName)
            Me.columnfFrameSize = New Global.System.Data.DataColumn("fFrameSize", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfFrameSize)
            Me.columnfFrame = New Global.System.Data.DataColumn("fFrame", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfFrame)
            Me.columnfMinSpeed = New Global.System.Data.DataColumn("fMinSpeed", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfMinSpeed)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnfFanTestId, Me.columnfBrand, Me.columnfPoles, Me.columnfMotorkW}, true))
            Me.columnfFanTestId.AllowDBNull = false
            Me.columnfMotorkW.AllowDBNull = false
            Me.columnfPoles.AllowDBNull = false
            Me.columnfBrand.AllowDBNull = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewtPlugRatingsRow() As tPlugRatingsRow
            Return CType(Me.NewRow,tPlugRatingsRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New tPlugRatingsRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(tPlugRatingsRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.tPlugRatingsRowChangedEvent) Is Nothing) Then
                RaiseEvent tPlugRatingsRowChanged(Me, New tPlugRatingsRowChangeEvent(CType(e.Row,tPlugRatingsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.tPlugRatingsRowChangingEvent) Is Nothing) Then
                RaiseEvent tPlugRatingsRowChanging(Me, New tPlugRatingsRowChangeEvent(CType(e.Row,tPlugRatingsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.tPlugRatingsRowDeletedEvent) Is Nothing) Then
                RaiseEvent tPlugRatingsRowDeleted(Me, New tPlugRatingsRowChangeEvent(CType(e.Row,tPlugRatingsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.tPlugRatingsRowDeletingEvent) Is Nothing) Then
                RaiseEvent tPlugRatingsRowDeleting(Me, New tPlugRatingsRowChangeEvent(CType(e.Row,tPlugRatingsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemovetPlugRatingsRow(ByVal row As tPlugRatingsRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dbRALVOTRO = New dbRALVOTRO()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "tPlugRatingsDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class tblTransModeloGraficaDataTable
        Inherits Global.System.Data.TypedTableBase(Of tblTransModeloGraficaRow)
        
        Private columnCOMPILE As Global.System.Data.DataColumn
        
        Private columnIDMODELO As Global.System.Data.DataColumn
        
        Private columnCodModeloDato As Global.System.Data.DataColumn
        
        Private columnModeloDato As Global.System.Data.DataColumn
        
        Private columnQMIN As Global.System.Data.DataColumn
        
        Private columnQMAX As Global.System.Data.DataColumn
        
        Private columnPMIN As Global.System.Data.DataColumn
        
        Private columnPMAX As Global.System.Data.DataColumn
        
        Private columnWMIN As Global.System.Data.DataColumn
        
        Private columnWMAX As Global.System.Data.DataColumn
        
        Private columnWMINHP As Global.System.Data.DataColumn
        
        Private columnWMAXHP As Global.System.Data.DataColumn
        
        Private columnRPMMIN As Global.System.Data.DataColumn
        
        Private columnRPMMAX As Global.System.Data.DataColumn
        
        Private columnFMIN As Global.System.Data.DataColumn
        
        Private columnFMAX As Global.System.Data.DataColumn
        
        Private columnFMIN_NEMA As Global.System.Data.DataColumn
        
        Private columnFMAX_NEMA As Global.System.Data.DataColumn
        
        Private columnSECCION As Global.System.Data.DataColumn
        
        Private columnHZ63 As Global.System.Data.DataColumn
        
        Private columnHZ125 As Global.System.Data.DataColumn
        
        Private columnHZ250 As Global.System.Data.DataColumn
        
        Private columnHZ500 As Global.System.Data.DataColumn
        
        Private columnHZ1000 As Global.System.Data.DataColumn
        
        Private columnHZ2000 As Global.System.Data.DataColumn
        
        Private columnHZ4000 As Global.System.Data.DataColumn
        
        Private columnHZ8000 As Global.System.Data.DataColumn
        
        Private columnCodSerieCurva As Global.System.Data.DataColumn
        
        Private columnSerieCurva As Global.System.Data.DataColumn
        
        Private columnSerieTrans As Global.System.Data.DataColumn
        
        Private columnIncRPM As Global.System.Data.DataColumn
        
        Private columnPotMagn As Global.System.Data.DataColumn
        
        Private columnPotMagnText As Global.System.Data.DataColumn
        
        Private columnrpmPolos As Global.System.Data.DataColumn
        
        Private columndateupdate As Global.System.Data.DataColumn
        
        Private columnActivo As Global.System.Data.DataColumn
        
        Private columnAddMotorWeight As Global.System.Data.DataColumn
        
        Private columnModeloGrupoCurva As Global.System.Data.DataColumn
        
        Private columnTipoVentilador As Global.System.Data.DataColumn
        
        Private columnCodMarcasMotor As Global.System.Data.DataColumn
        
        Private columnPolesEnable As Global.System.Data.DataColumn
        
        Private columnflagIncreaseRPM As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "tblTransModeloGrafica"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property COMPILEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOMPILE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property IDMODELOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDMODELO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CodModeloDatoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCodModeloDato
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ModeloDatoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnModeloDato
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property QMINColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQMIN
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property QMAXColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQMAX
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PMINColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPMIN
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PMAXColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPMAX
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property WMINColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWMIN
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property WMAXColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWMAX
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property WMINHPColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWMINHP
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property WMAXHPColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWMAXHP
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property RPMMINColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRPMMIN
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property RPMMAXColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRPMMAX
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property FMINColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFMIN
            End Get
        End Property
        
    End Class
    
End Class
