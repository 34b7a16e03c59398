Partial Public Class dbRALVOTRO
    Inherits Global.System.Data.DataSet
    
    Partial Public Class tIsolatorCGDataTable
        Inherits Global.System.Data.TypedTableBase(Of tIsolatorCGRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnCOMPILE = New Global.System.Data.DataColumn("COMPILE", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOMPILE)
            Me.columnfFanTestId = New Global.System.Data.DataColumn("fFanTestId", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfFanTestId)
            Me.columnfStyle = New Global.System.Data.DataColumn("fStyle", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfStyle)
            Me._columnfcw90_x = New Global.System.Data.DataColumn("fcw90-x", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            Me._columnfcw90_x.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "_columnfcw90_x")
            Me._columnfcw90_x.ExtendedProperties.Add("Generator_UserColumnName", "fcw90-x")
            MyBase.Columns.Add(Me._columnfcw90_x)
            Me._columnfcw90_y = New Global.System.Data.DataColumn("fcw90-y", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            Me._columnfcw90_y.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "_columnfcw90_y")
            Me._columnfcw90_y.ExtendedProperties.Add("Generator_UserColumnName", "fcw90-y")
            MyBase.Columns.Add(Me._columnfcw90_y)
            Me._columnfccw90_x = New Global.System.Data.DataColumn("fccw90-x", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            Me._columnfccw90_x.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "_columnfccw90_x")
            Me._columnfccw90_x.ExtendedProperties.Add("Generator_UserColumnName", "fccw90-x")
            MyBase.Columns.Add(Me._columnfccw90_x)
            Me._columnfccw90_y = New Global.System.Data.DataColumn("fccw90-y", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            Me._columnfccw90_y.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "_columnfccw90_y")
            Me._columnfccw90_y.ExtendedProperties.Add("Generator_UserColumnName", "fccw90-y")
            MyBase.Columns.Add(Me._columnfccw90_y)
            Me._columnfcw270_x = New Global.System.Data.DataColumn("fcw270-x", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            Me._columnfcw270_x.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "_columnfcw270_x")
            Me._columnfcw270_x.ExtendedProperties.Add("Generator_UserColumnName", "fcw270-x")
            MyBase.Columns.Add(Me._columnfcw270_x)
            Me._columnfcw270_y = New Global.System.Data.DataColumn("fcw270-y", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            Me._columnfcw270_y.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "_columnfcw270_y")
            Me._columnfcw270_y.ExtendedProperties.Add("Generator_UserColumnName", "fcw270-y")
            MyBase.Columns.Add(Me._columnfcw270_y)
            Me._columnfccw270_x = New Global.System.Data.DataColumn("fccw270-x", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            Me._columnfccw270_x.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "_columnfccw270_x")
            Me._columnfccw270_x.ExtendedProperties.Add("Generator_UserColumnName", "fccw270-x")
            MyBase.Columns.Add(Me._columnfccw270_x)
            Me._columnfccw270_y = New Global.System.Data.DataColumn("fccw270-y", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            Me._columnfccw270_y.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "_columnfccw270_y")
            Me._columnfccw270_y.ExtendedProperties.Add("Generator_UserColumnName", "fccw270-y")
            MyBase.Columns.Add(Me._columnfccw270_y)
            Me._columnfcw360_x = New Global.System.Data.DataColumn("fcw360-x", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            Me._columnfcw360_x.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "_columnfcw360_x")
            Me._columnfcw360_x.ExtendedProperties.Add("Generator_UserColumnName", "fcw360-x")
            MyBase.Columns.Add(Me._columnfcw360_x)
            Me._columnfcw360_y = New Global.System.Data.DataColumn("fcw360-y", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            Me._columnfcw360_y.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "_columnfcw360_y")
            Me._columnfcw360_y.ExtendedProperties.Add("Generator_UserColumnName", "fcw360-y")
            MyBase.Columns.Add(Me._columnfcw360_y)
            Me._columnfccw360_x = New Global.System.Data.DataColumn("fccw360-x", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            Me._columnfccw360_x.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "_columnfccw360_x")
            Me._columnfccw360_x.ExtendedProperties.Add("Generator_UserColumnName", "fccw360-x")
            MyBase.Columns.Add(Me._columnfccw360_x)
            Me._columnfccw360_y = New Global.System.Data.DataColumn("fccw360-y", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            Me._columnfccw360_y.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "_columnfccw360_y")
            Me._columnfccw360_y.ExtendedProperties.Add("Generator_UserColumnName", "fccw360-y")
            MyBase.Columns.Add(Me._columnfccw360_y)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnfFanTestId, Me.columnfStyle}, true))
            Me.columnfFanTestId.AllowDBNull = false
            Me.columnfStyle.AllowDBNull = false
            Me.columnfStyle.MaxLength = 2
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewtIsolatorCGRow() As tIsolatorCGRow
            Return CType(Me.NewRow,tIsolatorCGRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New tIsolatorCGRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(tIsolatorCGRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.tIsolatorCGRowChangedEvent) Is Nothing) Then
                RaiseEvent tIsolatorCGRowChanged(Me, New tIsolatorCGRowChangeEvent(CType(e.Row,tIsolatorCGRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.tIsolatorCGRowChangingEvent) Is Nothing) Then
                RaiseEvent tIsolatorCGRowChanging(Me, New tIsolatorCGRowChangeEvent(CType(e.Row,tIsolatorCGRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.tIsolatorCGRowDeletedEvent) Is Nothing) Then
                RaiseEvent tIsolatorCGRowDeleted(Me, New tIsolatorCGRowChangeEvent(CType(e.Row,tIsolatorCGRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.tIsolatorCGRowDeletingEvent) Is Nothing) Then
                RaiseEvent tIsolatorCGRowDeleting(Me, New tIsolatorCGRowChangeEvent(CType(e.Row,tIsolatorCGRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemovetIsolatorCGRow(ByVal row As tIsolatorCGRow)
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
            attribute2.FixedValue = "tIsolatorCGDataTable"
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
    Partial Public Class tLimitsDataTable
        Inherits Global.System.Data.TypedTableBase(Of tLimitsRow)
        
        Private columnCOMPILE As Global.System.Data.DataColumn
        
        Private columnfFanTestId As Global.System.Data.DataColumn
        
        Private columnfFanStyle As Global.System.Data.DataColumn
        
        Private columnfMaxSpeed As Global.System.Data.DataColumn
        
        Private columnfMaxPower As Global.System.Data.DataColumn
        
        Private columnfMaxClass As Global.System.Data.DataColumn
        
        Private columnfFanWeight As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "tLimits"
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
        Public ReadOnly Property fFanStyleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfFanStyle
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property fMaxSpeedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfMaxSpeed
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property fMaxPowerColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfMaxPower
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property fMaxClassColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfMaxClass
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property fFanWeightColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfFanWeight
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As tLimitsRow
            Get
                Return CType(Me.Rows(index),tLimitsRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event tLimitsRowChanging As tLimitsRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event tLimitsRowChanged As tLimitsRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event tLimitsRowDeleting As tLimitsRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event tLimitsRowDeleted As tLimitsRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddtLimitsRow(ByVal row As tLimitsRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddtLimitsRow(ByVal COMPILE As Boolean, ByVal fFanTestId As String, ByVal fFanStyle As String, ByVal fMaxSpeed As Short, ByVal fMaxPower As Double, ByVal fMaxClass As Double, ByVal fFanWeight As Double) As tLimitsRow
            Dim rowtLimitsRow As tLimitsRow = CType(Me.NewRow,tLimitsRow)
            Dim columnValuesArray() As Object = New Object() {COMPILE, fFanTestId, fFanStyle, fMaxSpeed, fMaxPower, fMaxClass, fFanWeight}
            rowtLimitsRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowtLimitsRow)
            Return rowtLimitsRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function FindByfFanTestIdfFanStyle(ByVal fFanTestId As String, ByVal fFanStyle As String) As tLimitsRow
            Return CType(Me.Rows.Find(New Object() {fFanTestId, fFanStyle}),tLimitsRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As tLimitsDataTable = CType(MyBase.Clone,tLimitsDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New tLimitsDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnCOMPILE = MyBase.Columns("COMPILE")
            Me.columnfFanTestId = MyBase.Columns("fFanTestId")
            Me.columnfFanStyle = MyBase.Columns("fFanStyle")
            Me.columnfMaxSpeed = MyBase.Columns("fMaxSpeed")
            Me.columnfMaxPower = MyBase.Columns("fMaxPower")
            Me.columnfMaxClass = MyBase.Columns("fMaxClass")
            Me.columnfFanWeight = MyBase.Columns("fFanWeight")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnCOMPILE = New Global.System.Data.DataColumn("COMPILE", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOMPILE)
            Me.columnfFanTestId = New Global.System.Data.DataColumn("fFanTestId", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfFanTestId)
            Me.columnfFanStyle = New Global.System.Data.DataColumn("fFanStyle", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfFanStyle)
            Me.columnfMaxSpeed = New Global.System.Data.DataColumn("fMaxSpeed", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfMaxSpeed)
            Me.columnfMaxPower = New Global.System.Data.DataColumn("fMaxPower", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfMaxPower)
            Me.columnfMaxClass = New Global.System.Data.DataColumn("fMaxClass", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfMaxClass)
            Me.columnfFanWeight = New Global.System.Data.DataColumn("fFanWeight", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfFanWeight)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnfFanTestId, Me.columnfFanStyle}, true))
            Me.columnfFanTestId.AllowDBNull = false
            Me.columnfFanStyle.AllowDBNull = false
            Me.columnfFanStyle.MaxLength = 2
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewtLimitsRow() As tLimitsRow
            Return CType(Me.NewRow,tLimitsRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New tLimitsRow(builder)
        End Function
        
    End Class
    
End Class
