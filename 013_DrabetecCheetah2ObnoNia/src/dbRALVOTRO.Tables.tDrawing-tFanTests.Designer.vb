Partial Public Class dbRALVOTRO
    Inherits Global.System.Data.DataSet
    
    Partial Public Class tDrawingDataTable
        Inherits Global.System.Data.TypedTableBase(Of tDrawingRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnCOMPILE = New Global.System.Data.DataColumn("COMPILE", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOMPILE)
            Me.columnfArrangement = New Global.System.Data.DataColumn("fArrangement", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfArrangement)
            Me.columnfStyle = New Global.System.Data.DataColumn("fStyle", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfStyle)
            Me.columnfMaxSize = New Global.System.Data.DataColumn("fMaxSize", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfMaxSize)
            Me.columnfHanding = New Global.System.Data.DataColumn("fHanding", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfHanding)
            Me.columnfPosition = New Global.System.Data.DataColumn("fPosition", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfPosition)
            Me.columnfDrawing = New Global.System.Data.DataColumn("fDrawing", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfDrawing)
            Me.columnfFanGroupId = New Global.System.Data.DataColumn("fFanGroupId", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfFanGroupId)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnfFanGroupId, Me.columnfArrangement, Me.columnfStyle, Me.columnfMaxSize, Me.columnfHanding, Me.columnfPosition}, true))
            Me.columnfArrangement.AllowDBNull = false
            Me.columnfArrangement.MaxLength = 6
            Me.columnfStyle.AllowDBNull = false
            Me.columnfStyle.MaxLength = 4
            Me.columnfMaxSize.AllowDBNull = false
            Me.columnfHanding.AllowDBNull = false
            Me.columnfHanding.MaxLength = 6
            Me.columnfPosition.AllowDBNull = false
            Me.columnfPosition.MaxLength = 3
            Me.columnfDrawing.MaxLength = 50
            Me.columnfFanGroupId.AllowDBNull = false
            Me.columnfFanGroupId.MaxLength = 10
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewtDrawingRow() As tDrawingRow
            Return CType(Me.NewRow,tDrawingRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New tDrawingRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(tDrawingRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.tDrawingRowChangedEvent) Is Nothing) Then
                RaiseEvent tDrawingRowChanged(Me, New tDrawingRowChangeEvent(CType(e.Row,tDrawingRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.tDrawingRowChangingEvent) Is Nothing) Then
                RaiseEvent tDrawingRowChanging(Me, New tDrawingRowChangeEvent(CType(e.Row,tDrawingRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.tDrawingRowDeletedEvent) Is Nothing) Then
                RaiseEvent tDrawingRowDeleted(Me, New tDrawingRowChangeEvent(CType(e.Row,tDrawingRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.tDrawingRowDeletingEvent) Is Nothing) Then
                RaiseEvent tDrawingRowDeleting(Me, New tDrawingRowChangeEvent(CType(e.Row,tDrawingRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemovetDrawingRow(ByVal row As tDrawingRow)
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
            attribute2.FixedValue = "tDrawingDataTable"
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
    Partial Public Class tFanTestsDataTable
        Inherits Global.System.Data.TypedTableBase(Of tFanTestsRow)
        
        Private columnCOMPILE As Global.System.Data.DataColumn
        
        Private columnfFanTestId As Global.System.Data.DataColumn
        
        Private columnfMaxStyle As Global.System.Data.DataColumn
        
        Private columnfImpellerDesign As Global.System.Data.DataColumn
        
        Private columnfImpellerDiameter As Global.System.Data.DataColumn
        
        Private columnfImpellerWidth As Global.System.Data.DataColumn
        
        Private columnfFanWidth As Global.System.Data.DataColumn
        
        Private columnfHubText As Global.System.Data.DataColumn
        
        Private columnfBlades As Global.System.Data.DataColumn
        
        Private columnfBladeText As Global.System.Data.DataColumn
        
        Private columnfTestSpeed As Global.System.Data.DataColumn
        
        Private columnfFanJ As Global.System.Data.DataColumn
        
        Private columnfFreeVP As Global.System.Data.DataColumn
        
        Private columnfAMCA As Global.System.Data.DataColumn
        
        Private columnfOutletArea As Global.System.Data.DataColumn
        
        Private columnfInletDiameter As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "tFanTests"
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
        Public ReadOnly Property fFanTestIdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfFanTestId
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property fMaxStyleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfMaxStyle
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property fImpellerDesignColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfImpellerDesign
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property fImpellerDiameterColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfImpellerDiameter
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property fImpellerWidthColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfImpellerWidth
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property fFanWidthColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfFanWidth
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property fHubTextColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfHubText
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property fBladesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfBlades
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property fBladeTextColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfBladeText
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property fTestSpeedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfTestSpeed
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property fFanJColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfFanJ
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property fFreeVPColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfFreeVP
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property fAMCAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfAMCA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property fOutletAreaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfOutletArea
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property fInletDiameterColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfInletDiameter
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As tFanTestsRow
            Get
                Return CType(Me.Rows(index),tFanTestsRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event tFanTestsRowChanging As tFanTestsRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event tFanTestsRowChanged As tFanTestsRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event tFanTestsRowDeleting As tFanTestsRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event tFanTestsRowDeleted As tFanTestsRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddtFanTestsRow(ByVal row As tFanTestsRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddtFanTestsRow( _
                    ByVal COMPILE As Boolean,  _
                    ByVal fFanTestId As String,  _
                    ByVal fMaxStyle As String,  _
                    ByVal fImpellerDesign As String,  _
                    ByVal fImpellerDiameter As Short,  _
                    ByVal fImpellerWidth As Short,  _
                    ByVal fFanWidth As String,  _
                    ByVal fHubText As String,  _
                    ByVal fBlades As Short,  _
                    ByVal fBladeText As String,  _
                    ByVal fTestSpeed As Short,  _
                    ByVal fFanJ As Double,  _
                    ByVal fFreeVP As Double,  _
                    ByVal fAMCA As String,  _
                    ByVal fOutletArea As Double,  _
                    ByVal fInletDiameter As Double) As tFanTestsRow
            Dim ttFanTestsRow As tFanTestsRow = CType(Me.NewRow,tFanTestsRow)
            Dim columnValuesArray() As Object = New Object() {COMPILE, fFanTestId, fMaxStyle, fImpellerDesign, fImpellerDiameter, fImpellerWidth, fFanWidth, fHubText, fBlades, fBladeText, fTestSpeed, fFanJ, fFreeVP, fAMCA, fOutletArea, fInletDiameter}
            ttFanTestsRow.ItemArray = columnValuesArray
            Me.Rows.Add(ttFanTestsRow)
            Return ttFanTestsRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function FindByfFanTestId(ByVal fFanTestId As String) As tFanTestsRow
            Return CType(Me.Rows.Find(New Object() {fFanTestId}),tFanTestsRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As tFanTestsDataTable = CType(MyBase.Clone,tFanTestsDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New tFanTestsDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnCOMPILE = MyBase.Columns("COMPILE")
            Me.columnfFanTestId = MyBase.Columns("fFanTestId")
            Me.columnfMaxStyle = MyBase.Columns("fMaxStyle")
            Me.columnfImpellerDesign = MyBase.Columns("fImpellerDesign")
            Me.columnfImpellerDiameter = MyBase.Columns("fImpellerDiameter")
            Me.columnfImpellerWidth = MyBase.Columns("fImpellerWidth")
            Me.columnfFanWidth = MyBase.Columns("fFanWidth")
            Me.columnfHubText = MyBase.Columns("fHubText")
            Me.columnfBlades = MyBase.Columns("fBlades")
            Me.columnfBladeText = MyBase.Columns("fBladeText")
            Me.columnfTestSpeed = MyBase.Columns("fTestSpeed")
            Me.columnfFanJ = MyBase.Columns("fFanJ")
            Me.columnfFreeVP = MyBase.Columns("fFreeVP")
            Me.columnfAMCA = MyBase.Columns("fAMCA")
            Me.columnfOutletArea = MyBase.Columns("fOutletArea")
            Me.columnfInletDiameter = MyBase.Columns("fInletDiameter")
        End Sub
        
    End Class
    
End Class
