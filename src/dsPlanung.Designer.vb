Option Strict Off
Option Explicit On

Partial Class dsPlanung
    Inherits Global.System.Data.DataSet
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    Partial Public Class planungDataTable
        Inherits Global.System.Data.TypedTableBase(Of planungRow)
        
        Private columnid As Global.System.Data.DataColumn
        
        Private columnjahr As Global.System.Data.DataColumn
        
        Private columnbcanzAktive As Global.System.Data.DataColumn
        
        Private columnbcanzLE As Global.System.Data.DataColumn
        
        Private columnbc As Global.System.Data.DataColumn
        
        Private columnwc As Global.System.Data.DataColumn
        
        Private columnrc As Global.System.Data.DataColumn
        
        Private columnbc5 As Global.System.Data.DataColumn
        
        Private columnwc5 As Global.System.Data.DataColumn
        
        Private columnrc5 As Global.System.Data.DataColumn
        
        Private columnbc10 As Global.System.Data.DataColumn
        
        Private columnwc10 As Global.System.Data.DataColumn
        
        Private columnrc10 As Global.System.Data.DataColumn
        
        Private columnwcanzAktive As Global.System.Data.DataColumn
        
        Private columnrcanzAktive As Global.System.Data.DataColumn
        
        Private columnwcanzLE As Global.System.Data.DataColumn
        
        Private columnrcanzLE As Global.System.Data.DataColumn
        
        Private columnrstbc As Global.System.Data.DataColumn
        
        Private columnrstwc As Global.System.Data.DataColumn
        
        Private columnrstrc As Global.System.Data.DataColumn
        
        Private columnJahrCSTR As Global.System.Data.DataColumn
        
        Private columnstichtag As Global.System.Data.DataColumn
        
        Private columnbcAktive As Global.System.Data.DataColumn
        
        Private columnbcLE As Global.System.Data.DataColumn
        
        Private columnwcAktive As Global.System.Data.DataColumn
        
        Private columnwcLE As Global.System.Data.DataColumn
        
        Private columnrcAktive As Global.System.Data.DataColumn
        
        Private columnrcLE As Global.System.Data.DataColumn
        
        Private columnrstbcAktive As Global.System.Data.DataColumn
        
        Private columnrstbcLE As Global.System.Data.DataColumn
        
        Private columnrstwcAktive As Global.System.Data.DataColumn
        
        Private columnrstwcLE As Global.System.Data.DataColumn
        
        Private columnrstrcAktive As Global.System.Data.DataColumn
        
        Private columnrstrcLE As Global.System.Data.DataColumn
        
        Private columnmandant As Global.System.Data.DataColumn
        
        Private columngruppe As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property wcLEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnwcLE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property rcAktiveColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrcAktive
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property rcLEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrcLE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property rstbcAktiveColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrstbcAktive
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property rstbcLEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrstbcLE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property rstwcAktiveColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrstwcAktive
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property rstwcLEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrstwcLE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property rstrcAktiveColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrstrcAktive
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property rstrcLEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrstrcLE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property mandantColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmandant
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property gruppeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columngruppe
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As planungRow
            Get
                Return CType(Me.Rows(index),planungRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event planungRowChanging As planungRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event planungRowChanged As planungRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event planungRowDeleting As planungRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event planungRowDeleted As planungRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddplanungRow(ByVal row As planungRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddplanungRow(ByVal jahr As Short, ByVal bcanzAktive As Integer, ByVal bcanzLE As Integer, ByVal bc As Decimal, ByVal wc As Decimal, ByVal rc As Decimal, ByVal bc5 As Decimal, ByVal wc5 As Decimal, ByVal rc5 As Decimal, ByVal bc10 As Decimal, ByVal wc10 As Decimal, ByVal rc10 As Decimal, ByVal wcanzAktive As Integer, ByVal rcanzAktive As Integer, ByVal wcanzLE As Integer, ByVal rcanzLE As Integer, ByVal rstbc As Decimal, ByVal rstwc As Decimal, ByVal rstrc As Decimal, ByVal JahrCSTR As String, ByVal stichtag As String, ByVal bcAktive As Decimal, ByVal bcLE As Decimal, ByVal wcAktive As Decimal, ByVal wcLE As Decimal, ByVal rcAktive As Decimal, ByVal rcLE As Decimal, ByVal rstbcAktive As Decimal, ByVal rstbcLE As Decimal, ByVal rstwcAktive As Decimal, ByVal rstwcLE As Decimal, ByVal rstrcAktive As Decimal, ByVal rstrcLE As Decimal, ByVal mandant As String, ByVal gruppe As String) As planungRow
            Dim rowplanungRow As planungRow = CType(Me.NewRow,planungRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, jahr, bcanzAktive, bcanzLE, bc, wc, rc, bc5, wc5, rc5, bc10, wc10, rc10, wcanzAktive, rcanzAktive, wcanzLE, rcanzLE, rstbc, rstwc, rstrc, JahrCSTR, stichtag, bcAktive, bcLE, wcAktive, wcLE, rcAktive, rcLE, rstbcAktive, rstbcLE, rstwcAktive, rstwcLE, rstrcAktive, rstrcLE, mandant, gruppe}
            rowplanungRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowplanungRow)
            Return rowplanungRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function FindByid(ByVal id As Long) As planungRow
            Return CType(Me.Rows.Find(New Object() {id}),planungRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As planungDataTable = CType(MyBase.Clone,planungDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New planungDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnid = MyBase.Columns("id")
            Me.columnjahr = MyBase.Columns("jahr")
            Me.columnbcanzAktive = MyBase.Columns("bcanzAktive")
            Me.columnbcanzLE = MyBase.Columns("bcanzLE")
            Me.columnbc = MyBase.Columns("bc")
            Me.columnwc = MyBase.Columns("wc")
            Me.columnrc = MyBase.Columns("rc")
            Me.columnbc5 = MyBase.Columns("bc5")
            Me.columnwc5 = MyBase.Columns("wc5")
            Me.columnrc5 = MyBase.Columns("rc5")
            Me.columnbc10 = MyBase.Columns("bc10")
            Me.columnwc10 = MyBase.Columns("wc10")
            Me.columnrc10 = MyBase.Columns("rc10")
            Me.columnwcanzAktive = MyBase.Columns("wcanzAktive")
            Me.columnrcanzAktive = MyBase.Columns("rcanzAktive")
            Me.columnwcanzLE = MyBase.Columns("wcanzLE")
            Me.columnrcanzLE = MyBase.Columns("rcanzLE")
            Me.columnrstbc = MyBase.Columns("rstbc")
            Me.columnrstwc = MyBase.Columns("rstwc")
            Me.columnrstrc = MyBase.Columns("rstrc")
            Me.columnJahrCSTR = MyBase.Columns("JahrCSTR")
            Me.columnstichtag = MyBase.Columns("stichtag")
            Me.columnbcAktive = MyBase.Columns("bcAktive")
            Me.columnbcLE = MyBase.Columns("bcLE")
            Me.columnwcAktive = MyBase.Columns("wcAktive")
            Me.columnwcLE = MyBase.Columns("wcLE")
            Me.columnrcAktive = MyBase.Columns("rcAktive")
            Me.columnrcLE = MyBase.Columns("rcLE")
            Me.columnrstbcAktive = MyBase.Columns("rstbcAktive")
            Me.columnrstbcLE = MyBase.Columns("rstbcLE")
            Me.columnrstwcAktive = MyBase.Columns("rstwcAktive")
            Me.columnrstwcLE = MyBase.Columns("rstwcLE")
            Me.columnrstrcAktive = MyBase.Columns("rstrcAktive")
            Me.columnrstrcLE = MyBase.Columns("rstrcLE")
            Me.columnmandant = MyBase.Columns("mandant")
            Me.columngruppe = MyBase.Columns("gruppe")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnid = New Global.System.Data.DataColumn("id", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid)
            Me.columnjahr = New Global.System.Data.DataColumn("jahr", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnjahr)
            Me.columnbcanzAktive = New Global.System.Data.DataColumn("bcanzAktive", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbcanzAktive)
            Me.columnbcanzLE = New Global.System.Data.DataColumn("bcanzLE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbcanzLE)
            Me.columnbc = New Global.System.Data.DataColumn("bc", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbc)
            Me.columnwc = New Global.System.Data.DataColumn("wc", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnwc)
            Me.columnrc = New Global.System.Data.DataColumn("rc", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrc)
            Me.columnbc5 = New Global.System.Data.DataColumn("bc5", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbc5)
            Me.columnwc5 = New Global.System.Data.DataColumn("wc5", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnwc5)
            Me.columnrc5 = New Global.System.Data.DataColumn("rc5", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrc5)
            Me.columnbc10 = New Global.System.Data.DataColumn("bc10", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbc10)
            Me.columnwc10 = New Global.System.Data.DataColumn("wc10", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnwc10)
            Me.columnrc10 = New Global.System.Data.DataColumn("rc10", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrc10)
            Me.columnwcanzAktive = New Global.System.Data.DataColumn("wcanzAktive", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnwcanzAktive)
            Me.columnrcanzAktive = New Global.System.Data.DataColumn("rcanzAktive", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrcanzAktive)
            Me.columnwcanzLE = New Global.System.Data.DataColumn("wcanzLE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnwcanzLE)
            Me.columnrcanzLE = New Global.System.Data.DataColumn("rcanzLE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrcanzLE)
            Me.columnrstbc = New Global.System.Data.DataColumn("rstbc", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrstbc)
            Me.columnrstwc = New Global.System.Data.DataColumn("rstwc", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrstwc)
            Me.columnrstrc = New Global.System.Data.DataColumn("rstrc", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrstrc)
            Me.columnJahrCSTR = New Global.System.Data.DataColumn("JahrCSTR", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnJahrCSTR)
            Me.columnstichtag = New Global.System.Data.DataColumn("stichtag", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstichtag)
            Me.columnbcAktive = New Global.System.Data.DataColumn("bcAktive", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbcAktive)
            Me.columnbcLE = New Global.System.Data.DataColumn("bcLE", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbcLE)
            Me.columnwcAktive = New Global.System.Data.DataColumn("wcAktive", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnwcAktive)
            Me.columnwcLE = New Global.System.Data.DataColumn("wcLE", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnwcLE)
            Me.columnrcAktive = New Global.System.Data.DataColumn("rcAktive", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrcAktive)
            Me.columnrcLE = New Global.System.Data.DataColumn("rcLE", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrcLE)
            Me.columnrstbcAktive = New Global.System.Data.DataColumn("rstbcAktive", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrstbcAktive)
            Me.columnrstbcLE = New Global.System.Data.DataColumn("rstbcLE", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrstbcLE)
            Me.columnrstwcAktive = New Global.System.Data.DataColumn("rstwcAktive", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrstwcAktive)
            Me.columnrstwcLE = New Global.System.Data.DataColumn("rstwcLE", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrstwcLE)
            Me.columnrstrcAktive = New Global.System.Data.DataColumn("rstrcAktive", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrstrcAktive)
            Me.columnrstrcLE = New Global.System.Data.DataColumn("rstrcLE", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrstrcLE)
            Me.columnmandant = New Global.System.Data.DataColumn("mandant", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmandant)
            Me.columngruppe = New Global.System.Data.DataColumn("gruppe", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columngruppe)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnid}, true))
            Me.columnid.AutoIncrement = true
            Me.columnid.AllowDBNull = false
            Me.columnid.Unique = true
            Me.columnmandant.MaxLength = 500
            Me.columngruppe.MaxLength = 500
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewplanungRow() As planungRow
            Return CType(Me.NewRow,planungRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New planungRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(planungRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent planungRowChanged(Me, New planungRowChangeEvent(CType(e.Row,planungRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent planungRowChanging(Me, New planungRowChangeEvent(CType(e.Row,planungRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent planungRowDeleted(Me, New planungRowChangeEvent(CType(e.Row,planungRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent planungRowDeleting(Me, New planungRowChangeEvent(CType(e.Row,planungRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveplanungRow(ByVal row As planungRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dsPlanung = New dsPlanung()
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
            attribute2.FixedValue = "planungDataTable"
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
    Partial Public Class PrognoseDataTable
        Inherits Global.System.Data.TypedTableBase(Of PrognoseRow)
        
        Private columnid As Global.System.Data.DataColumn
        
        Private columnstichtag As Global.System.Data.DataColumn
        
        Private columnwert As Global.System.Data.DataColumn
        
        Private columnsz As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "Prognose"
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
        Public ReadOnly Property idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property stichtagColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnstichtag
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property wertColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnwert
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property szColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsz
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As PrognoseRow
            Get
                Return CType(Me.Rows(index),PrognoseRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event PrognoseRowChanging As PrognoseRowChangeEventHandler
        
    End Class
    
End Class
