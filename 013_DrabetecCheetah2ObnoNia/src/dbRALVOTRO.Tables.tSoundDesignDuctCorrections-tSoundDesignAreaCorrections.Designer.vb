Option Strict Off
Option Explicit On

Partial Public Class dbRALVOTRO
    Inherits Global.System.Data.DataSet
    
    Partial Public Class tSoundDesignDuctCorrectionsDataTable
        Inherits Global.System.Data.TypedTableBase(Of tSoundDesignDuctCorrectionsRow)
        
        Private columnfDuctTypeId As Global.System.Data.DataColumn
        
        Private columnfSubDuctTypeId As Global.System.Data.DataColumn
        
        Private columnf63 As Global.System.Data.DataColumn
        
        Private columnf125 As Global.System.Data.DataColumn
        
        Private columnf250 As Global.System.Data.DataColumn
        
        Private columnf500 As Global.System.Data.DataColumn
        
        Private columnf1000 As Global.System.Data.DataColumn
        
        Private columnf2000 As Global.System.Data.DataColumn
        
        Private columnf4000 As Global.System.Data.DataColumn
        
        Private columnf8000 As Global.System.Data.DataColumn
        
        Private columnfMinimumWidth As Global.System.Data.DataColumn
        
        Private columnfMaximumWidth As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnfDuctTypeId = New Global.System.Data.DataColumn("fDuctTypeId", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfDuctTypeId)
            Me.columnfSubDuctTypeId = New Global.System.Data.DataColumn("fSubDuctTypeId", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfSubDuctTypeId)
            Me.columnf63 = New Global.System.Data.DataColumn("f63", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnf63)
            Me.columnf125 = New Global.System.Data.DataColumn("f125", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnf125)
            Me.columnf250 = New Global.System.Data.DataColumn("f250", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnf250)
            Me.columnf500 = New Global.System.Data.DataColumn("f500", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnf500)
            Me.columnf1000 = New Global.System.Data.DataColumn("f1000", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnf1000)
            Me.columnf2000 = New Global.System.Data.DataColumn("f2000", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnf2000)
            Me.columnf4000 = New Global.System.Data.DataColumn("f4000", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnf4000)
            Me.columnf8000 = New Global.System.Data.DataColumn("f8000", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnf8000)
            Me.columnfMinimumWidth = New Global.System.Data.DataColumn("fMinimumWidth", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfMinimumWidth)
            Me.columnfMaximumWidth = New Global.System.Data.DataColumn("fMaximumWidth", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfMaximumWidth)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnfDuctTypeId, Me.columnfSubDuctTypeId, Me.columnfMinimumWidth, Me.columnfMaximumWidth}, true))
            Me.columnfDuctTypeId.AllowDBNull = false
            Me.columnfSubDuctTypeId.AllowDBNull = false
            Me.columnfMinimumWidth.AllowDBNull = false
            Me.columnfMaximumWidth.AllowDBNull = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewtSoundDesignDuctCorrectionsRow() As tSoundDesignDuctCorrectionsRow
            Return CType(Me.NewRow,tSoundDesignDuctCorrectionsRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New tSoundDesignDuctCorrectionsRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(tSoundDesignDuctCorrectionsRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.tSoundDesignDuctCorrectionsRowChangedEvent) Is Nothing) Then
                RaiseEvent tSoundDesignDuctCorrectionsRowChanged(Me, New tSoundDesignDuctCorrectionsRowChangeEvent(CType(e.Row,tSoundDesignDuctCorrectionsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.tSoundDesignDuctCorrectionsRowChangingEvent) Is Nothing) Then
                RaiseEvent tSoundDesignDuctCorrectionsRowChanging(Me, New tSoundDesignDuctCorrectionsRowChangeEvent(CType(e.Row,tSoundDesignDuctCorrectionsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.tSoundDesignDuctCorrectionsRowDeletedEvent) Is Nothing) Then
                RaiseEvent tSoundDesignDuctCorrectionsRowDeleted(Me, New tSoundDesignDuctCorrectionsRowChangeEvent(CType(e.Row,tSoundDesignDuctCorrectionsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.tSoundDesignDuctCorrectionsRowDeletingEvent) Is Nothing) Then
                RaiseEvent tSoundDesignDuctCorrectionsRowDeleting(Me, New tSoundDesignDuctCorrectionsRowChangeEvent(CType(e.Row,tSoundDesignDuctCorrectionsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemovetSoundDesignDuctCorrectionsRow(ByVal row As tSoundDesignDuctCorrectionsRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As dbRALVOTRO = New dbRALVOTRO
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "tSoundDesignDuctCorrectionsDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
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
    Partial Public Class tSoundDesignAreaCorrectionsDataTable
        Inherits Global.System.Data.TypedTableBase(Of tSoundDesignAreaCorrectionsRow)
        
        Private columnfCorrectionType As Global.System.Data.DataColumn
        
        Private columnfArea As Global.System.Data.DataColumn
        
        Private columnf63 As Global.System.Data.DataColumn
        
        Private columnf125 As Global.System.Data.DataColumn
        
        Private columnf250 As Global.System.Data.DataColumn
        
        Private columnf500 As Global.System.Data.DataColumn
        
        Private columnf1000 As Global.System.Data.DataColumn
        
        Private columnf2000 As Global.System.Data.DataColumn
        
        Private columnf4000 As Global.System.Data.DataColumn
        
        Private columnf8000 As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "tSoundDesignAreaCorrections"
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
        Public ReadOnly Property fCorrectionTypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfCorrectionType
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property fAreaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfArea
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property f63Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnf63
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property f125Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnf125
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property f250Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnf250
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property f500Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnf500
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property f1000Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnf1000
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property f2000Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnf2000
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property f4000Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnf4000
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property f8000Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnf8000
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As tSoundDesignAreaCorrectionsRow
            Get
                Return CType(Me.Rows(index),tSoundDesignAreaCorrectionsRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event tSoundDesignAreaCorrectionsRowChanging As tSoundDesignAreaCorrectionsRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event tSoundDesignAreaCorrectionsRowChanged As tSoundDesignAreaCorrectionsRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event tSoundDesignAreaCorrectionsRowDeleting As tSoundDesignAreaCorrectionsRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event tSoundDesignAreaCorrectionsRowDeleted As tSoundDesignAreaCorrectionsRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddtSoundDesignAreaCorrectionsRow(ByVal row As tSoundDesignAreaCorrectionsRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddtSoundDesignAreaCorrectionsRow(ByVal fCorrectionType As String, ByVal fArea As Single, ByVal f63 As Single, ByVal f125 As Single, ByVal f250 As Single, ByVal f500 As Single, ByVal f1000 As Single, ByVal f2000 As Single, ByVal f4000 As Single, ByVal f8000 As Single) As tSoundDesignAreaCorrectionsRow
            Dim rowtSoundDesignAreaCorrectionsRow As tSoundDesignAreaCorrectionsRow = CType(Me.NewRow,tSoundDesignAreaCorrectionsRow)
            Dim columnValuesArray() As Object = New Object() {fCorrectionType, fArea, f63, f125, f250, f500, f1000, f2000, f4000, f8000}
            rowtSoundDesignAreaCorrectionsRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowtSoundDesignAreaCorrectionsRow)
            Return rowtSoundDesignAreaCorrectionsRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function FindByfCorrectionTypefArea(ByVal fCorrectionType As String, ByVal fArea As Single) As tSoundDesignAreaCorrectionsRow
            Return CType(Me.Rows.Find(New Object() {fCorrectionType, fArea}),tSoundDesignAreaCorrectionsRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As tSoundDesignAreaCorrectionsDataTable = CType(MyBase.Clone,tSoundDesignAreaCorrectionsDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New tSoundDesignAreaCorrectionsDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnfCorrectionType = MyBase.Columns("fCorrectionType")
            Me.columnfArea = MyBase.Columns("fArea")
            Me.columnf63 = MyBase.Columns("f63")
            Me.columnf125 = MyBase.Columns("f125")
            Me.columnf250 = MyBase.Columns("f250")
            Me.columnf500 = MyBase.Columns("f500")
            Me.columnf1000 = MyBase.Columns("f1000")
            Me.columnf2000 = MyBase.Columns("f2000")
            Me.columnf4000 = MyBase.Columns("f4000")
            Me.columnf8000 = MyBase.Columns("f8000")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnfCorrectionType = New Global.System.Data.DataColumn("fCorrectionType", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfCorrectionType)
            Me.columnfArea = New Global.System.Data.DataColumn("fArea", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfArea)
            Me.columnf63 = New Global.System.Data.DataColumn("f63", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnf63)
            Me.columnf125 = New Global.System.Data.DataColumn("f125", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnf125)
            Me.columnf250 = New Global.System.Data.DataColumn("f250", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnf250)
            Me.columnf500 = New Global.System.Data.DataColumn("f500", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnf500)
            Me.columnf1000 = New Global.System.Data.DataColumn("f1000", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnf1000)
            Me.columnf2000 = New Global.System.Data.DataColumn("f2000", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnf2000)
            Me.columnf4000 = New Global.System.Data.DataColumn("f4000", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnf4000)
            Me.columnf8000 = New Global.System.Data.DataColumn("f8000", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnf8000)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnfCorrectionType, Me.columnfArea}, true))
            Me.columnfCorrectionType.AllowDBNull = false
            Me.columnfCorrectionType.MaxLength = 255
            Me.columnfArea.AllowDBNull = false
        End Sub
        
    End Class
    
End Class
