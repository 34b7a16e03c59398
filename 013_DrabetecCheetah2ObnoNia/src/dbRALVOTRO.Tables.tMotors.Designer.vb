Option Strict Off
Option Explicit On

Partial Public Class dbRALVOTRO
    Inherits Global.System.Data.DataSet
    
    Partial Public Class tMotorsDataTable
        Inherits Global.System.Data.TypedTableBase(Of tMotorsRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property fEnclosureColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfEnclosure
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property fDescriptionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfDescription
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property fPolesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfPoles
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
        Public ReadOnly Property fFrameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfFrame
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property fVoltsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfVolts
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property fHzColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfHz
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property fPhaseColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfPhase
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property fRatingColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfRating
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property fFLCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfFLC
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property fSTCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfSTC
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property fSTMotorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfSTMotor
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property fjMotorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfjMotor
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property fShaftColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfShaft
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property fWeightColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfWeight
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property fKeyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfKey
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property fEmColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfEm
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property fCmColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfCm
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property fBmColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfBm
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property fHmColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfHm
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property fLmColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfLm
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property fPriceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfPrice
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property COMPILEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOMPILE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property fEfficiency_100Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnfEfficiency_100
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property fEfficiency_75Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnfEfficiency_75
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property fEfficiency_50Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnfEfficiency_50
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property fEfficiency_25Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnfEfficiency_25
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As tMotorsRow
            Get
                Return CType(Me.Rows(index),tMotorsRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event tMotorsRowChanging As tMotorsRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event tMotorsRowChanged As tMotorsRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event tMotorsRowDeleting As tMotorsRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event tMotorsRowDeleted As tMotorsRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddtMotorsRow(ByVal row As tMotorsRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddtMotorsRow( _
                    ByVal fMotorID As Integer,  _
                    ByVal fBrand As String,  _
                    ByVal fEnclosure As String,  _
                    ByVal fDescription As String,  _
                    ByVal fPoles As Short,  _
                    ByVal fSpeed As Short,  _
                    ByVal fFrame As Short,  _
                    ByVal fVolts As Short,  _
                    ByVal fHz As Short,  _
                    ByVal fPhase As Short,  _
                    ByVal fRating As Single,  _
                    ByVal fFLC As Single,  _
                    ByVal fSTC As Single,  _
                    ByVal fSTMotor As Single,  _
                    ByVal fjMotor As Single,  _
                    ByVal fShaft As Short,  _
                    ByVal fWeight As Short,  _
                    ByVal fKey As String,  _
                    ByVal fEm As Short,  _
                    ByVal fCm As Short,  _
                    ByVal fBm As Short,  _
                    ByVal fHm As Short,  _
                    ByVal fLm As Short,  _
                    ByVal fPrice As Decimal,  _
                    ByVal COMPILE As Boolean,  _
                    ByVal fEfficiency_100 As Double,  _
                    ByVal fEfficiency_75 As Double,  _
                    ByVal fEfficiency_50 As Double,  _
                    ByVal fEfficiency_25 As Double) As tMotorsRow
            Dim rowtMotorsRow As tMotorsRow = CType(Me.NewRow,tMotorsRow)
            Dim columnValuesArray() As Object = New Object() { fMotorID, fBrand, fEnclosure, fDescription, fPoles, fSpeed, fFrame, fVolts, fHz, fPhase, fRating, fFLC, fSTC, fSTMotor, fjMotor, fShaft, fWeight, fKey, fEm, fCm, fBm, fHm, fLm, fPrice, COMPILE, fEfficiency_100, fEfficiency_75, fEfficiency_50, fEfficiency_25}
            rowtMotorsRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowtMotorsRow)
            Return rowtMotorsRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function FindByfMotorID(ByVal fMotorID As Integer) As tMotorsRow
            Return CType(Me.Rows.Find(New Object() {fMotorID}),tMotorsRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As tMotorsDataTable = CType(MyBase.Clone,tMotorsDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New tMotorsDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnfMotorID = MyBase.Columns("fMotorID")
            Me.columnfBrand = MyBase.Columns("fBrand")
            Me.columnfEnclosure = MyBase.Columns("fEnclosure")
            Me.columnfDescription = MyBase.Columns("fDescription")
            Me.columnfPoles = MyBase.Columns("fPoles")
            Me.columnfSpeed = MyBase.Columns("fSpeed")
            Me.columnfFrame = MyBase.Columns("fFrame")
            Me.columnfVolts = MyBase.Columns("fVolts")
            Me.columnfHz = MyBase.Columns("fHz")
            Me.columnfPhase = MyBase.Columns("fPhase")
            Me.columnfRating = MyBase.Columns("fRating")
            Me.columnfFLC = MyBase.Columns("fFLC")
            Me.columnfSTC = MyBase.Columns("fSTC")
            Me.columnfSTMotor = MyBase.Columns("fSTMotor")
            Me.columnfjMotor = MyBase.Columns("fjMotor")
            Me.columnfShaft = MyBase.Columns("fShaft")
            Me.columnfWeight = MyBase.Columns("fWeight")
            Me.columnfKey = MyBase.Columns("fKey")
            Me.columnfEm = MyBase.Columns("fEm")
            Me.columnfCm = MyBase.Columns("fCm")
            Me.columnfBm = MyBase.Columns("fBm")
            Me.columnfHm = MyBase.Columns("fHm")
            Me.columnfLm = MyBase.Columns("fLm")
            Me.columnfPrice = MyBase.Columns("fPrice")
            Me.columnCOMPILE = MyBase.Columns("COMPILE")
            Me.columnfEfficiency_100 = MyBase.Columns("fEfficiency_100")
            Me.columnfEfficiency_75 = MyBase.Columns("fEfficiency_75")
            Me.columnfEfficiency_50 = MyBase.Columns("fEfficiency_50")
            Me.columnfEfficiency_25 = MyBase.Columns("fEfficiency_25")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnfMotorID = New Global.System.Data.DataColumn("fMotorID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfMotorID)
            Me.columnfBrand = New Global.System.Data.DataColumn("fBrand", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfBrand)
            Me.columnfEnclosure = New Global.System.Data.DataColumn("fEnclosure", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfEnclosure)
            Me.columnfDescription = New Global.System.Data.DataColumn("fDescription", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfDescription)
            Me.columnfPoles = New Global.System.Data.DataColumn("fPoles", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfPoles)
            Me.columnfSpeed = New Global.System.Data.DataColumn("fSpeed", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfSpeed)
            Me.columnfFrame = New Global.System.Data.DataColumn("fFrame", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfFrame)
            Me.columnfVolts = New Global.System.Data.DataColumn("fVolts", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfVolts)
            Me.columnfHz = New Global.System.Data.DataColumn("fHz", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfHz)
            Me.columnfPhase = New Global.System.Data.DataColumn("fPhase", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfPhase)
            Me.columnfRating = New Global.System.Data.DataColumn("fRating", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfRating)
            Me.columnfFLC = New Global.System.Data.DataColumn("fFLC", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfFLC)
            Me.columnfSTC = New Global.System.Data.DataColumn("fSTC", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfSTC)
            Me.columnfSTMotor = New Global.System.Data.DataColumn("fSTMotor", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfSTMotor)
            Me.columnfjMotor = New Global.System.Data.DataColumn("fjMotor", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfjMotor)
            Me.columnfShaft = New Global.System.Data.DataColumn("fShaft", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfShaft)
            Me.columnfWeight = New Global.System.Data.DataColumn("fWeight", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfWeight)
            Me.columnfKey = New Global.System.Data.DataColumn("fKey", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfKey)
            Me.columnfEm = New Global.System.Data.DataColumn("fEm", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfEm)
            Me.columnfCm = New Global.System.Data.DataColumn("fCm", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfCm)
            Me.columnfBm = New Global.System.Data.DataColumn("fBm", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfBm)
            Me.columnfHm = New Global.System.Data.DataColumn("fHm", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfHm)
            Me.columnfLm = New Global.System.Data.DataColumn("fLm", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfLm)
            Me.columnfPrice = New Global.System.Data.DataColumn("fPrice", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfPrice)
            Me.columnCOMPILE = New Global.System.Data.DataColumn("COMPILE", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOMPILE)
            Me.columnfEfficiency_100 = New Global.System.Data.DataColumn("fEfficiency_100", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfEfficiency_100)
            Me.columnfEfficiency_75 = New Global.System.Data.DataColumn("fEfficiency_75", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfEfficiency_75)
            Me.columnfEfficiency_50 = New Global.System.Data.DataColumn("fEfficiency_50", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfEfficiency_50)
            Me.columnfEfficiency_25 = New Global.System.Data.DataColumn("fEfficiency_25", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfEfficiency_25)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnfMotorID}, true))
            Me.columnfMotorID.AllowDBNull = false
            Me.columnfMotorID.Unique = true
            Me.columnfBrand.MaxLength = 50
            Me.columnfEnclosure.MaxLength = 50
            Me.columnfDescription.MaxLength = 50
            Me.columnfKey.MaxLength = 50
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewtMotorsRow() As tMotorsRow
            Return CType(Me.NewRow,tMotorsRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New tMotorsRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(tMotorsRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.tMotorsRowChangedEvent) Is Nothing) Then
                RaiseEvent tMotorsRowChanged(Me, New tMotorsRowChangeEvent(CType(e.Row,tMotorsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.tMotorsRowChangingEvent) Is Nothing) Then
                RaiseEvent tMotorsRowChanging(Me, New tMotorsRowChangeEvent(CType(e.Row,tMotorsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.tMotorsRowDeletedEvent) Is Nothing) Then
                RaiseEvent tMotorsRowDeleted(Me, New tMotorsRowChangeEvent(CType(e.Row,tMotorsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.tMotorsRowDeletingEvent) Is Nothing) Then
                RaiseEvent tMotorsRowDeleting(Me, New tMotorsRowChangeEvent(CType(e.Row,tMotorsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemovetMotorsRow(ByVal row As tMotorsRow)
            Me.Rows.Remove(row)
        End Sub
        
    End Class
    
End Class
