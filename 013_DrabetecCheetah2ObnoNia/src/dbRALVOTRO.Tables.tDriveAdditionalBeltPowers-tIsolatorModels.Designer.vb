Partial Public Class dbRALVOTRO
    Inherits Global.System.Data.DataSet
    
    Partial Public Class tDriveAdditionalBeltPowersDataTable
        Inherits Global.System.Data.TypedTableBase(Of tDriveAdditionalBeltPowersRow)
        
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
        Public ReadOnly Property fStyleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfStyle
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property fSpeedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfSpeed
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property _r1_01Column() As Global.System.Data.DataColumn
            Get
                Return Me._columnr1_01
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property _r1_05Column() As Global.System.Data.DataColumn
            Get
                Return Me._columnr1_05
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property _r1_11Column() As Global.System.Data.DataColumn
            Get
                Return Me._columnr1_11
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property _r1_18Column() As Global.System.Data.DataColumn
            Get
                Return Me._columnr1_18
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property _r1_26Column() As Global.System.Data.DataColumn
            Get
                Return Me._columnr1_26
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property _r1_38Column() As Global.System.Data.DataColumn
            Get
                Return Me._columnr1_38
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property _r1_57Column() As Global.System.Data.DataColumn
            Get
                Return Me._columnr1_57
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property _r1_94Column() As Global.System.Data.DataColumn
            Get
                Return Me._columnr1_94
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property _r3_38Column() As Global.System.Data.DataColumn
            Get
                Return Me._columnr3_38
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property fPlusColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfPlus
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As tDriveAdditionalBeltPowersRow
            Get
                Return CType(Me.Rows(index),tDriveAdditionalBeltPowersRow)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddtDriveAdditionalBeltPowersRow(ByVal row As tDriveAdditionalBeltPowersRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddtDriveAdditionalBeltPowersRow(ByVal COMPILE As Boolean, ByVal fStyle As String, ByVal fSpeed As Integer, ByVal _r1_01 As Integer, ByVal _r1_05 As Integer, ByVal _r1_11 As Integer, ByVal _r1_18 As Integer, ByVal _r1_26 As Integer, ByVal _r1_38 As Integer, ByVal _r1_57 As Integer, ByVal _r1_94 As Integer, ByVal _r3_38 As Integer, ByVal fPlus As Integer) As tDriveAdditionalBeltPowersRow
            Dim rowtDriveAdditionalBeltPowersRow As tDriveAdditionalBeltPowersRow = CType(Me.NewRow,tDriveAdditionalBeltPowersRow)
            Dim columnValuesArray() As Object = New Object() {COMPILE, fStyle, fSpeed, _r1_01, _r1_05, _r1_11, _r1_18, _r1_26, _r1_38, _r1_57, _r1_94, _r3_38, fPlus}
            rowtDriveAdditionalBeltPowersRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowtDriveAdditionalBeltPowersRow)
            Return rowtDriveAdditionalBeltPowersRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function FindByfStylefSpeed(ByVal fStyle As String, ByVal fSpeed As Integer) As tDriveAdditionalBeltPowersRow
            Return CType(Me.Rows.Find(New Object() {fStyle, fSpeed}),tDriveAdditionalBeltPowersRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As tDriveAdditionalBeltPowersDataTable = CType(MyBase.Clone,tDriveAdditionalBeltPowersDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New tDriveAdditionalBeltPowersDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnCOMPILE = MyBase.Columns("COMPILE")
            Me.columnfStyle = MyBase.Columns("fStyle")
            Me.columnfSpeed = MyBase.Columns("fSpeed")
            Me._columnr1_01 = MyBase.Columns("r1-01")
            Me._columnr1_05 = MyBase.Columns("r1-05")
            Me._columnr1_11 = MyBase.Columns("r1-11")
            Me._columnr1_18 = MyBase.Columns("r1-18")
            Me._columnr1_26 = MyBase.Columns("r1-26")
            Me._columnr1_38 = MyBase.Columns("r1-38")
            Me._columnr1_57 = MyBase.Columns("r1-57")
            Me._columnr1_94 = MyBase.Columns("r1-94")
            Me._columnr3_38 = MyBase.Columns("r3-38")
            Me.columnfPlus = MyBase.Columns("fPlus")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnCOMPILE = New Global.System.Data.DataColumn("COMPILE", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOMPILE)
            Me.columnfStyle = New Global.System.Data.DataColumn("fStyle", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfStyle)
            Me.columnfSpeed = New Global.System.Data.DataColumn("fSpeed", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfSpeed)
            Me._columnr1_01 = New Global.System.Data.DataColumn("r1-01", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me._columnr1_01.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "_columnr1_01")
            Me._columnr1_01.ExtendedProperties.Add("Generator_UserColumnName", "r1-01")
            MyBase.Columns.Add(Me._columnr1_01)
            Me._columnr1_05 = New Global.System.Data.DataColumn("r1-05", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me._columnr1_05.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "_columnr1_05")
            Me._columnr1_05.ExtendedProperties.Add("Generator_UserColumnName", "r1-05")
            MyBase.Columns.Add(Me._columnr1_05)
            Me._columnr1_11 = New Global.System.Data.DataColumn("r1-11", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me._columnr1_11.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "_columnr1_11")
            Me._columnr1_11.ExtendedProperties.Add("Generator_UserColumnName", "r1-11")
            MyBase.Columns.Add(Me._columnr1_11)
            Me._columnr1_18 = New Global.System.Data.DataColumn("r1-18", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me._columnr1_18.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "_columnr1_18")
            Me._columnr1_18.ExtendedProperties.Add("Generator_UserColumnName", "r1-18")
            MyBase.Columns.Add(Me._columnr1_18)
            Me._columnr1_26 = New Global.System.Data.DataColumn("r1-26", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me._columnr1_26.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "_columnr1_26")
            Me._columnr1_26.ExtendedProperties.Add("Generator_UserColumnName", "r1-26")
            MyBase.Columns.Add(Me._columnr1_26)
            Me._columnr1_38 = New Global.System.Data.DataColumn("r1-38", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me._columnr1_38.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "_columnr1_38")
            Me._columnr1_38.ExtendedProperties.Add("Generator_UserColumnName", "r1-38")
            MyBase.Columns.Add(Me._columnr1_38)
            Me._columnr1_57 = New Global.System.Data.DataColumn("r1-57", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me._columnr1_57.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "_columnr1_57")
            Me._columnr1_57.ExtendedProperties.Add("Generator_UserColumnName", "r1-57")
            MyBase.Columns.Add(Me._columnr1_57)
            Me._columnr1_94 = New Global.System.Data.DataColumn("r1-94", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me._columnr1_94.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "_columnr1_94")
            Me._columnr1_94.ExtendedProperties.Add("Generator_UserColumnName", "r1-94")
            MyBase.Columns.Add(Me._columnr1_94)
            Me._columnr3_38 = New Global.System.Data.DataColumn("r3-38", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me._columnr3_38.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "_columnr3_38")
            Me._columnr3_38.ExtendedProperties.Add("Generator_UserColumnName", "r3-38")
            MyBase.Columns.Add(Me._columnr3_38)
            Me.columnfPlus = New Global.System.Data.DataColumn("fPlus", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfPlus)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnfStyle, Me.columnfSpeed}, true))
            Me.columnfStyle.AllowDBNull = false
            Me.columnfStyle.MaxLength = 255
            Me.columnfSpeed.AllowDBNull = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewtDriveAdditionalBeltPowersRow() As tDriveAdditionalBeltPowersRow
            Return CType(Me.NewRow,tDriveAdditionalBeltPowersRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New tDriveAdditionalBeltPowersRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(tDriveAdditionalBeltPowersRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.tDriveAdditionalBeltPowersRowChangedEvent) Is Nothing) Then
                RaiseEvent tDriveAdditionalBeltPowersRowChanged(Me, New tDriveAdditionalBeltPowersRowChangeEvent(CType(e.Row,tDriveAdditionalBeltPowersRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.tDriveAdditionalBeltPowersRowChangingEvent) Is Nothing) Then
                RaiseEvent tDriveAdditionalBeltPowersRowChanging(Me, New tDriveAdditionalBeltPowersRowChangeEvent(CType(e.Row,tDriveAdditionalBeltPowersRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.tDriveAdditionalBeltPowersRowDeletedEvent) Is Nothing) Then
                RaiseEvent tDriveAdditionalBeltPowersRowDeleted(Me, New tDriveAdditionalBeltPowersRowChangeEvent(CType(e.Row,tDriveAdditionalBeltPowersRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.tDriveAdditionalBeltPowersRowDeletingEvent) Is Nothing) Then
                RaiseEvent tDriveAdditionalBeltPowersRowDeleting(Me, New tDriveAdditionalBeltPowersRowChangeEvent(CType(e.Row,tDriveAdditionalBeltPowersRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemovetDriveAdditionalBeltPowersRow(ByVal row As tDriveAdditionalBeltPowersRow)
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
            attribute2.FixedValue = "tDriveAdditionalBeltPowersDataTable"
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
    Partial Public Class tIsolatorModelsDataTable
        Inherits Global.System.Data.TypedTableBase(Of tIsolatorModelsRow)
        
        Private columnCOMPILE As Global.System.Data.DataColumn
        
        Private columnfDeflection As Global.System.Data.DataColumn
        
        Private columnfModel As Global.System.Data.DataColumn
        
        Private columnfRatedLoad As Global.System.Data.DataColumn
        
        Private columnfSomething As Global.System.Data.DataColumn
        
        Private columnfSpring As Global.System.Data.DataColumn
        
        Private columnfFreeHeight As Global.System.Data.DataColumn
        
        Private columnfCheck As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "tIsolatorModels"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
    End Class
    
End Class
