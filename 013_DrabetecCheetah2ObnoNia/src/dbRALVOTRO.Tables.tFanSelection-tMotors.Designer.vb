Option Strict Off
Option Explicit On

Partial Public Class dbRALVOTRO
    Inherits Global.System.Data.DataSet
    
    Partial Public Class tFanSelectionDataTable
        Inherits Global.System.Data.TypedTableBase(Of tFanSelectionRow)
        
        Private columnCOMPILE As Global.System.Data.DataColumn
        
        Private columnfFanModelId As Global.System.Data.DataColumn
        
        Private columnfFanTestId As Global.System.Data.DataColumn
        
        Private columnfPoles As Global.System.Data.DataColumn
        
        Private columnfHz As Global.System.Data.DataColumn
        
        Private columnfFanGroupId As Global.System.Data.DataColumn
        
        Private columnfFanDesign As Global.System.Data.DataColumn
        
        Private columnfFanSize As Global.System.Data.DataColumn
        
        Private columnfImpellerWidth As Global.System.Data.DataColumn
        
        Private columnfFanSpeed As Global.System.Data.DataColumn
        
        Private columnfMaxStyle As Global.System.Data.DataColumn
        
        Private columnfImpellerDesign As Global.System.Data.DataColumn
        
        Private columnfImpellerDiameter As Global.System.Data.DataColumn
        
        Private columnfFanWidth As Global.System.Data.DataColumn
        
        Private columnfHubText As Global.System.Data.DataColumn
        
        Private columnfBlades As Global.System.Data.DataColumn
        
        Private columnfBladeText As Global.System.Data.DataColumn
        
        Private columnfTestSpeed As Global.System.Data.DataColumn
        
        Private columnfFanJ As Global.System.Data.DataColumn
        
        Private columnfFreeVP As Global.System.Data.DataColumn
        
        Private columnfAMCA As Global.System.Data.DataColumn
        
        Private columnfFanStyle As Global.System.Data.DataColumn
        
        Private columnfFanClass As Global.System.Data.DataColumn
        
        Private columnfStandard As Global.System.Data.DataColumn
        
        Private columnfOutletArea As Global.System.Data.DataColumn
        
        Private columnfInletDiameter As Global.System.Data.DataColumn
        
        Private columntFanHeader_fFanTestId As Global.System.Data.DataColumn
        
        Private columnfKfactor As Global.System.Data.DataColumn
        
        Private columnfPloss As Global.System.Data.DataColumn
        
        Private columnfFanDimensionId As Global.System.Data.DataColumn
        
        Private columnfFanModelCode As Global.System.Data.DataColumn
        
        Private columnfSelectionType As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property fFanModelCodeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfFanModelCode
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property fSelectionTypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfSelectionType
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
        Default Public ReadOnly Property Item(ByVal index As Integer) As tFanSelectionRow
            Get
                Return CType(Me.Rows(index),tFanSelectionRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event tFanSelectionRowChanging As tFanSelectionRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event tFanSelectionRowChanged As tFanSelectionRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event tFanSelectionRowDeleting As tFanSelectionRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event tFanSelectionRowDeleted As tFanSelectionRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddtFanSelectionRow(ByVal row As tFanSelectionRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddtFanSelectionRow( _
                    ByVal COMPILE As Boolean,  _
                    ByVal fFanModelId As String,  _
                    ByVal fFanTestId As String,  _
                    ByVal fPoles As Short,  _
                    ByVal fHz As Short,  _
                    ByVal fFanGroupId As String,  _
                    ByVal fFanDesign As String,  _
                    ByVal fFanSize As Short,  _
                    ByVal fImpellerWidth As Short,  _
                    ByVal fFanSpeed As Short,  _
                    ByVal fMaxStyle As String,  _
                    ByVal fImpellerDesign As String,  _
                    ByVal fImpellerDiameter As Short,  _
                    ByVal fFanWidth As String,  _
                    ByVal fHubText As String,  _
                    ByVal fBlades As Short,  _
                    ByVal fBladeText As String,  _
                    ByVal fTestSpeed As Short,  _
                    ByVal fFanJ As Double,  _
                    ByVal fFreeVP As Double,  _
                    ByVal fAMCA As String,  _
                    ByVal fFanStyle As String,  _
                    ByVal fFanClass As String,  _
                    ByVal fStandard As Boolean,  _
                    ByVal fOutletArea As Double,  _
                    ByVal fInletDiameter As Double,  _
                    ByVal tFanHeader_fFanTestId As String,  _
                    ByVal fKfactor As Single,  _
                    ByVal fPloss As Single,  _
                    ByVal fFanDimensionId As String,  _
                    ByVal fFanModelCode As String,  _
                    ByVal fSelectionType As String) As tFanSelectionRow
            Dim tFanSelectionRow As tFanSelectionRow = CType(Me.NewRow,tFanSelectionRow)
            Dim columnValuesArray() As Object = New Object() {COMPILE, fFanModelId, fFanTestId, fPoles, fHz, fFanGroupId, fFanDesign, fFanSize, fImpellerWidth, fFanSpeed, fMaxStyle, fImpellerDesign, fImpellerDiameter, fFanWidth, fHubText, fBlades, fBladeText, fTestSpeed, fFanJ, fFreeVP, fAMCA, fFanStyle, fFanClass, fStandard, fOutletArea, fInletDiameter, tFanHeader_fFanTestId, fKfactor, fPloss, fFanDimensionId, fFanModelCode, fSelectionType}
            tFanSelectionRow.ItemArray = columnValuesArray
            Me.Rows.Add(tFanSelectionRow)
            Return tFanSelectionRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As tFanSelectionDataTable = CType(MyBase.Clone,tFanSelectionDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New tFanSelectionDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnCOMPILE = MyBase.Columns("COMPILE")
            Me.columnfFanModelId = MyBase.Columns("fFanModelId")
            Me.columnfFanTestId = MyBase.Columns("fFanTestId")
            Me.columnfPoles = MyBase.Columns("fPoles")
            Me.columnfHz = MyBase.Columns("fHz")
            Me.columnfFanGroupId = MyBase.Columns("fFanGroupId")
            Me.columnfFanDesign = MyBase.Columns("fFanDesign")
            Me.columnfFanSize = MyBase.Columns("fFanSize")
            Me.columnfImpellerWidth = MyBase.Columns("fImpellerWidth")
            Me.columnfFanSpeed = MyBase.Columns("fFanSpeed")
            Me.columnfMaxStyle = MyBase.Columns("fMaxStyle")
            Me.columnfImpellerDesign = MyBase.Columns("fImpellerDesign")
            Me.columnfImpellerDiameter = MyBase.Columns("fImpellerDiameter")
            Me.columnfFanWidth = MyBase.Columns("fFanWidth")
            Me.columnfHubText = MyBase.Columns("fHubText")
            Me.columnfBlades = MyBase.Columns("fBlades")
            Me.columnfBladeText = MyBase.Columns("fBladeText")
            Me.columnfTestSpeed = MyBase.Columns("fTestSpeed")
            Me.columnfFanJ = MyBase.Columns("fFanJ")
            Me.columnfFreeVP = MyBase.Columns("fFreeVP")
            Me.columnfAMCA = MyBase.Columns("fAMCA")
            Me.columnfFanStyle = MyBase.Columns("fFanStyle")
            Me.columnfFanClass = MyBase.Columns("fFanClass")
            Me.columnfStandard = MyBase.Columns("fStandard")
            Me.columnfOutletArea = MyBase.Columns("fOutletArea")
            Me.columnfInletDiameter = MyBase.Columns("fInletDiameter")
            Me.columntFanHeader_fFanTestId = MyBase.Columns("tFanHeader_fFanTestId")
            Me.columnfKfactor = MyBase.Columns("fKfactor")
            Me.columnfPloss = MyBase.Columns("fPloss")
            Me.columnfFanDimensionId = MyBase.Columns("fFanDimensionId")
            Me.columnfFanModelCode = MyBase.Columns("fFanModelCode")
            Me.columnfSelectionType = MyBase.Columns("fSelectionType")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnCOMPILE = New Global.System.Data.DataColumn("COMPILE", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOMPILE)
            Me.columnfFanModelId = New Global.System.Data.DataColumn("fFanModelId", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfFanModelId)
            Me.columnfFanTestId = New Global.System.Data.DataColumn("fFanTestId", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfFanTestId)
            Me.columnfPoles = New Global.System.Data.DataColumn("fPoles", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfPoles)
            Me.columnfHz = New Global.System.Data.DataColumn("fHz", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfHz)
            Me.columnfFanGroupId = New Global.System.Data.DataColumn("fFanGroupId", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfFanGroupId)
            Me.columnfFanDesign = New Global.System.Data.DataColumn("fFanDesign", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfFanDesign)
            Me.columnfFanSize = New Global.System.Data.DataColumn("fFanSize", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfFanSize)
            Me.columnfImpellerWidth = New Global.System.Data.DataColumn("fImpellerWidth", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfImpellerWidth)
            Me.columnfFanSpeed = New Global.System.Data.DataColumn("fFanSpeed", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfFanSpeed)
            Me.columnfMaxStyle = New Global.System.Data.DataColumn("fMaxStyle", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfMaxStyle)
            Me.columnfImpellerDesign = New Global.System.Data.DataColumn("fImpellerDesign", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfImpellerDesign)
            Me.columnfImpellerDiameter = New Global.System.Data.DataColumn("fImpellerDiameter", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfImpellerDiameter)
            Me.columnfFanWidth = New Global.System.Data.DataColumn("fFanWidth", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfFanWidth)
            Me.columnfHubText = New Global.System.Data.DataColumn("fHubText", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfHubText)
            Me.columnfBlades = New Global.System.Data.DataColumn("fBlades", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfBlades)
            Me.columnfBladeText = New Global.System.Data.DataColumn("fBladeText", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfBladeText)
            Me.columnfTestSpeed = New Global.System.Data.DataColumn("fTestSpeed", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfTestSpeed)
            Me.columnfFanJ = New Global.System.Data.DataColumn("fFanJ", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfFanJ)
            Me.columnfFreeVP = New Global.System.Data.DataColumn("fFreeVP", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfFreeVP)
            Me.columnfAMCA = New Global.System.Data.DataColumn("fAMCA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfAMCA)
            Me.columnfFanStyle = New Global.System.Data.DataColumn("fFanStyle", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfFanStyle)
            Me.columnfFanClass = New Global.System.Data.DataColumn("fFanClass", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfFanClass)
            Me.columnfStandard = New Global.System.Data.DataColumn("fStandard", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfStandard)
            Me.columnfOutletArea = New Global.System.Data.DataColumn("fOutletArea", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfOutletArea)
            Me.columnfInletDiameter = New Global.System.Data.DataColumn("fInletDiameter", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfInletDiameter)
            Me.columntFanHeader_fFanTestId = New Global.System.Data.DataColumn("tFanHeader_fFanTestId", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntFanHeader_fFanTestId)
            Me.columnfKfactor = New Global.System.Data.DataColumn("fKfactor", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfKfactor)
            Me.columnfPloss = New Global.System.Data.DataColumn("fPloss", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfPloss)
            Me.columnfFanDimensionId = New Global.System.Data.DataColumn("fFanDimensionId", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfFanDimensionId)
            Me.columnfFanModelCode = New Global.System.Data.DataColumn("fFanModelCode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfFanModelCode)
            Me.columnfSelectionType = New Global.System.Data.DataColumn("fSelectionType", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfSelectionType)
            Me.columnCOMPILE.Caption = "tFanHeader.COMPILE"
            Me.columnfFanTestId.Caption = "tFanHeader.fFanTestId"
            Me.columnfImpellerWidth.Caption = "tFanHeader.fImpellerWidth"
            Me.columntFanHeader_fFanTestId.Caption = "tFanHeader.fFanTestId"
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewtFanSelectionRow() As tFanSelectionRow
            Return CType(Me.NewRow,tFanSelectionRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New tFanSelectionRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(tFanSelectionRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.tFanSelectionRowChangedEvent) Is Nothing) Then
                RaiseEvent tFanSelectionRowChanged(Me, New tFanSelectionRowChangeEvent(CType(e.Row,tFanSelectionRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.tFanSelectionRowChangingEvent) Is Nothing) Then
                RaiseEvent tFanSelectionRowChanging(Me, New tFanSelectionRowChangeEvent(CType(e.Row,tFanSelectionRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.tFanSelectionRowDeletedEvent) Is Nothing) Then
                RaiseEvent tFanSelectionRowDeleted(Me, New tFanSelectionRowChangeEvent(CType(e.Row,tFanSelectionRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.tFanSelectionRowDeletingEvent) Is Nothing) Then
                RaiseEvent tFanSelectionRowDeleting(Me, New tFanSelectionRowChangeEvent(CType(e.Row,tFanSelectionRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemovetFanSelectionRow(ByVal row As tFanSelectionRow)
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
            attribute2.FixedValue = "tFanSelectionDataTable"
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
    Partial Public Class tMotorsDataTable
        Inherits Global.System.Data.TypedTableBase(Of tMotorsRow)
        
        Private columnfMotorID As Global.System.Data.DataColumn
        
        Private columnfBrand As Global.System.Data.DataColumn
        
        Private columnfEnclosure As Global.System.Data.DataColumn
        
        Private columnfDescription As Global.System.Data.DataColumn
        
        Private columnfPoles As Global.System.Data.DataColumn
        
        Private columnfSpeed As Global.System.Data.DataColumn
        
        Private columnfFrame As Global.System.Data.DataColumn
        
        Private columnfVolts As Global.System.Data.DataColumn
        
        Private columnfHz As Global.System.Data.DataColumn
        
        Private columnfPhase As Global.System.Data.DataColumn
        
        Private columnfRating As Global.System.Data.DataColumn
        
        Private columnfFLC As Global.System.Data.DataColumn
        
        Private columnfSTC As Global.System.Data.DataColumn
        
        Private columnfSTMotor As Global.System.Data.DataColumn
        
        Private columnfjMotor As Global.System.Data.DataColumn
        
        Private columnfShaft As Global.System.Data.DataColumn
        
        Private columnfWeight As Global.System.Data.DataColumn
        
        Private columnfKey As Global.System.Data.DataColumn
        
        Private columnfEm As Global.System.Data.DataColumn
        
        Private columnfCm As Global.System.Data.DataColumn
        
        Private columnfBm As Global.System.Data.DataColumn
        
        Private columnfHm As Global.System.Data.DataColumn
        
        Private columnfLm As Global.System.Data.DataColumn
        
        Private columnfPrice As Global.System.Data.DataColumn
        
        Private columnCOMPILE As Global.System.Data.DataColumn
        
        Private columnfEfficiency_100 As Global.System.Data.DataColumn
        
        Private columnfEfficiency_75 As Global.System.Data.DataColumn
        
        Private columnfEfficiency_50 As Global.System.Data.DataColumn
        
        Private columnfEfficiency_25 As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "tMotors"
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
        Public ReadOnly Property fMotorIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfMotorID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property fBrandColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfBrand
            End Get
        End Property
        
    End Class
    
End Class
