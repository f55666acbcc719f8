Option Strict Off
Option Explicit On

'''<summary>
'''The DataSet's own part of the typed DataSet dsPlanung (the evaluation's data), with what joins
'''the generated pieces dsPlanung*.Designer.vb: the first columns of planung, the typed rows,
'''the row change events and the parts of global and Mandant that the pieces leave out.
'''</summary>
Partial Class dsPlanung
    Inherits Global.System.Data.DataSet
    
    ''' <summary>
    ''' Typed references to the seven tables that InitClass adds to Tables. The read-only properties
    ''' return these fields directly, and InitVars looks them up again by table name after Clone.
    ''' </summary>
    Private tableplanung As planungDataTable
    
    ''' <summary>
    ''' Set like tableplanung; after InitVars it is Nothing if the set holds no table named
    ''' Prognose.
    ''' </summary>
    Private tablePrognose As PrognoseDataTable
    
    ''' <summary>
    ''' Set like tableplanung, from the table named zugang.
    ''' </summary>
    Private tablezugang As zugangDataTable
    
    ''' <summary>
    ''' Holds the table added under the name RG, which the RG property returns as it is.
    ''' </summary>
    Private tableRG As RGDataTable
    
    ''' <summary>
    ''' Holds the table named global. InitVars sets this field but does not call InitVars on the
    ''' table.
    ''' </summary>
    Private tableglobal As globalDataTable
    
    ''' <summary>
    ''' Holds the table named Mandant; like tableglobal, InitVars rebinds it without calling the
    ''' table's own InitVars.
    ''' </summary>
    Private tableMandant As MandantDataTable
    
    ''' <summary>
    ''' Holds the table named planungDiag, added last by InitClass.
    ''' </summary>
    Private tableplanungDiag As planungDiagDataTable
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Sub New()
        ' MyBase.New creates an empty DataSet; InitClass then adds all seven tables, so a set made
        ' by New always starts with them.
        MyBase.New
        ' BeginInit and EndInit bracket InitClass, so the tables and settings made in between are
        ' completed together at EndInit.
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public ReadOnly Property planung() As planungDataTable
        Get
            ' Returns the cached field rather than looking up Tables("planung"). Both are the same
            ' object for a set built by New or by Clone.
            Return Me.tableplanung
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public ReadOnly Property Prognose() As PrognoseDataTable
        Get
            ' No lookup and no null check here; on a set whose Tables lacks Prognose after
            ' InitVars, this returns Nothing.
            Return Me.tablePrognose
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public ReadOnly Property zugang() As zugangDataTable
        Get
            ' Gives the zugangDataTable directly, where ds.Tables("zugang") would need a CType to
            ' reach its typed members.
            Return Me.tablezugang
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public ReadOnly Property RG() As RGDataTable
        Get
            ' Returns tableRG as InitClass or InitVars last set it.
            Return Me.tableRG
        End Get
    End Property
    
    ''' <summary>
    ''' The name is bracketed because Global is a Visual Basic keyword.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public ReadOnly Property [global]() As globalDataTable
        Get
            Return Me.tableglobal
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public ReadOnly Property Mandant() As MandantDataTable
        Get
            ' Returns the Mandant table; its columns id and MandantName are created by the table's
            ' own InitClass.
            Return Me.tableMandant
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public ReadOnly Property planungDiag() As planungDiagDataTable
        Get
            ' Returns tableplanungDiag, the table with index 6 in Tables.
            Return Me.tableplanungDiag
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        ' MyBase.Clone copies the schema and not the rows, so the clone's tables start empty.
        Dim cln As dsPlanung = CType(MyBase.Clone,dsPlanung)
        ' Points the clone's typed fields at the clone's own tables, so that planung and the other
        ' properties return tables of the clone and not of this set.
        cln.InitVars
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Friend Sub InitVars()
        ' Looks the table up by name. A missing table gives Nothing, while a table of that name
        ' but another class makes CType throw InvalidCastException.
        Me.tableplanung = CType(MyBase.Tables("planung"),planungDataTable)
        If (Not (Me.tableplanung) Is Nothing) Then
            ' Called only when the lookup found a table, so a set without planung leaves the field
            ' Nothing instead of throwing.
            Me.tableplanung.InitVars
        End If
        Me.tablePrognose = CType(MyBase.Tables("Prognose"),PrognoseDataTable)
        If (Not (Me.tablePrognose) Is Nothing) Then
            Me.tablePrognose.InitVars
        End If
        Me.tablezugang = CType(MyBase.Tables("zugang"),zugangDataTable)
        If (Not (Me.tablezugang) Is Nothing) Then
            Me.tablezugang.InitVars
        End If
        Me.tableRG = CType(MyBase.Tables("RG"),RGDataTable)
        If (Not (Me.tableRG) Is Nothing) Then
            Me.tableRG.InitVars
        End If
        ' For global and Mandant only the table fields are set; neither has InitVars called on it
        ' here.
        Me.tableglobal = CType(MyBase.Tables("global"),globalDataTable)
        Me.tableMandant = CType(MyBase.Tables("Mandant"),MandantDataTable)
        Me.tableplanungDiag = CType(MyBase.Tables("planungDiag"),planungDiagDataTable)
        If (Not (Me.tableplanungDiag) Is Nothing) Then
            Me.tableplanungDiag.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Sub InitClass()
        ' DataSetName is the name the set carries when it is written as XML.
        Me.DataSetName = "dsPlanung"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/dsPlanung.xsd"
        ' With EnforceConstraints True, a change that breaks a table's constraints throws at once
        ' instead of being checked later.
        Me.EnforceConstraints = true
        ' IncludeSchema writes the table definitions along with the data when the set is
        ' serialized, so the reading side can rebuild all seven tables.
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        ' The order of the adds fixes each table's index in Tables: planung 0, Prognose 1, zugang
        ' 2, RG 3, global 4, Mandant 5, planungDiag 6. Each constructor has already set the
        ' TableName that InitVars looks up.
        Me.tableplanung = New planungDataTable()
        MyBase.Tables.Add(Me.tableplanung)
        Me.tablePrognose = New PrognoseDataTable()
        MyBase.Tables.Add(Me.tablePrognose)
        Me.tablezugang = New zugangDataTable()
        MyBase.Tables.Add(Me.tablezugang)
        Me.tableRG = New RGDataTable()
        MyBase.Tables.Add(Me.tableRG)
        ' The global table's four String columns exist from here on, created by its InitClass.
        Me.tableglobal = New globalDataTable()
        MyBase.Tables.Add(Me.tableglobal)
        ' Mandant comes in with its id and MandantName columns and no key.
        Me.tableMandant = New MandantDataTable()
        MyBase.Tables.Add(Me.tableMandant)
        Me.tableplanungDiag = New planungDiagDataTable()
        MyBase.Tables.Add(Me.tableplanungDiag)
    End Sub
    
    ''' <summary>
    ''' The handler's second argument carries the planungRow and its DataRowAction, typed, instead
    ''' of a plain DataRowChangeEventArgs.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Delegate Sub planungRowChangeEventHandler(ByVal sender As Object, ByVal e As planungRowChangeEvent)
    
    ''' <summary>
    ''' Same shape for Prognose: a sender plus a PrognoseRowChangeEvent with the typed row.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Delegate Sub PrognoseRowChangeEventHandler(ByVal sender As Object, ByVal e As PrognoseRowChangeEvent)
    
    ''' <summary>
    ''' Handler type for zugang, whose argument carries a zugangRow.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Delegate Sub zugangRowChangeEventHandler(ByVal sender As Object, ByVal e As zugangRowChangeEvent)
    
    ''' <summary>
    ''' Handler type for RG, whose argument carries an RGRow and the action.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Delegate Sub RGRowChangeEventHandler(ByVal sender As Object, ByVal e As RGRowChangeEvent)
    
    ''' <summary>
    ''' Handler type for global, whose argument carries a globalRow.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Delegate Sub globalRowChangeEventHandler(ByVal sender As Object, ByVal e As globalRowChangeEvent)
    
    ''' <summary>
    ''' Handler type for planungDiag, whose argument carries a planungDiagRow.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Delegate Sub planungDiagRowChangeEventHandler(ByVal sender As Object, ByVal e As planungDiagRowChangeEvent)
    
    Partial Public Class planungDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            ' TableName is set before InitClass, so the table already carries the name under which
            ' the set's InitVars finds it.
            Me.TableName = "planung"
            ' BeginInit and EndInit bracket the column setup, so it is completed together at
            ' EndInit.
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        ''' <summary>
        ''' Each ...Column property returns the DataColumn object itself, not a value. It serves as
        ''' an index, as in row(table.idColumn), or to read the column's settings.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid
            End Get
        End Property
        
        ''' <summary>
        ''' Indexing a row by this object, row(jahrColumn), finds the column directly, where
        ''' row("jahr") first looks it up by name.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property jahrColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnjahr
            End Get
        End Property
        
        ''' <summary>
        ''' bcanzAktive and bcanzLE are separate columns with separate fields; mixing up the two
        ''' properties changes which value a caller reads or writes.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property bcanzAktiveColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnbcanzAktive
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property bcanzLEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnbcanzLE
            End Get
        End Property
        
        ''' <summary>
        ''' bc, wc and rc, with their 5 and 10 variants, are nine separate columns, each returned
        ''' from its own field.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property bcColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnbc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property wcColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnwc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property rcColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property bc5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnbc5
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property wc5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnwc5
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property rc5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnrc5
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property bc10Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnbc10
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property wc10Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnwc10
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property rc10Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnrc10
            End Get
        End Property
        
        ''' <summary>
        ''' wcanzAktive and rcanzAktive sit beside bcanzAktive as separate columns of the same
        ''' table.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property wcanzAktiveColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnwcanzAktive
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property rcanzAktiveColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrcanzAktive
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property wcanzLEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnwcanzLE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property rcanzLEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrcanzLE
            End Get
        End Property
        
        ''' <summary>
        ''' rstbc, rstwc and rstrc are three further columns, distinct from bc, wc and rc.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property rstbcColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrstbc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property rstwcColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrstwc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property rstrcColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrstrc
            End Get
        End Property
        
        ''' <summary>
        ''' JahrCSTR is a column of its own beside jahr; each property returns a different
        ''' DataColumn.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JahrCSTRColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnJahrCSTR
            End Get
        End Property
        
        ''' <summary>
        ''' planung has its own stichtag column, separate from the stichtag column of global.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property stichtagColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnstichtag
            End Get
        End Property
        
        ''' <summary>
        ''' bcAktive, bcLE and wcAktive are columns of their own, not the bcanzAktive and bcanzLE
        ''' columns above.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property bcAktiveColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnbcAktive
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property bcLEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnbcLE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property wcAktiveColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnwcAktive
            End Get
        End Property
        
    End Class
    
    Partial Public Class globalDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            ' The expression Nothing makes the column stored rather than computed, and
            ' MappingType.Element writes it as a child element in XML.
            Me.columnszenario1Name = New Global.System.Data.DataColumn("szenario1Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnszenario1Name)
            ' All four columns of global are String, and none is given a key or a default.
            Me.columnszenario2Name = New Global.System.Data.DataColumn("szenario2Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnszenario2Name)
            Me.columnszenario3Name = New Global.System.Data.DataColumn("szenario3Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnszenario3Name)
            ' stichtag is stored as String here, so it holds whatever text the caller puts in, not
            ' a typed date.
            Me.columnstichtag = New Global.System.Data.DataColumn("stichtag", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstichtag)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' Called when a row is created, for example by NewRow, so the rows of this table are
            ' globalRow and can be cast with CType.
            Return New globalRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            ' Tells the table which class its rows have; it must match the class NewRowFromBuilder
            ' creates.
            Return GetType(globalRow)
        End Function
    End Class
    
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class MandantDataTable
        
        ''' <summary>
        ''' Set by InitClass; the column named id, typed Integer.
        ''' </summary>
        Private columnid As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' Set by InitClass; the column named MandantName, typed String.
        ''' </summary>
        Private columnMandantName As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            ' The name Mandant is what the set's InitVars looks up with Tables("Mandant").
            Me.TableName = "Mandant"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            ' InitClass sets no key and no AutoIncrement, so two rows with the same id are
            ' accepted and a new row's id stays DBNull until it is set.
            Me.columnid = New Global.System.Data.DataColumn("id", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid)
            ' MandantName is a plain String column with no length limit set here.
            Me.columnMandantName = New Global.System.Data.DataColumn("MandantName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMandantName)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' Makes NewRow return a MandantRow, which lets callers cast the result.
            Return New MandantRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            ' Matches the class NewRowFromBuilder returns for this table.
            Return GetType(MandantRow)
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class zugangRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            ' Friend, so zugang rows are made only through the table, which passes its
            ' DataRowBuilder on to DataRow.
            MyBase.New(rb)
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class PrognoseRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            ' Prognose rows come only from PrognoseDataTable, which supplies the builder.
            MyBase.New(rb)
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class planungDiagRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            ' planungDiag rows are created through their table, which hands this builder to
            ' DataRow.
            MyBase.New(rb)
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class RGRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            ' RGRow instances come from RGDataTable through its builder.
            MyBase.New(rb)
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class globalRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            ' Reached from globalDataTable.NewRowFromBuilder whenever the table creates a row.
            MyBase.New(rb)
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class MandantRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            ' Reached from MandantDataTable.NewRowFromBuilder; the builder ties the row to that
            ' table.
            MyBase.New(rb)
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Class planungRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' The row the change refers to; it is set once in the constructor and only read
        ''' afterwards.
        ''' </summary>
        Private eventRow As planungRow
        
        ''' <summary>
        ''' The kind of change, such as Add, Change, Delete or Commit.
        ''' </summary>
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New(ByVal row As planungRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            ' Both values are stored as given; a Nothing row is stored as well.
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Row() As planungRow
            Get
                ' The row as a typed planungRow, so handlers need no cast.
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                ' Lets handlers tell apart the kinds of change made to the row.
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Class PrognoseRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' The Prognose row the change refers to, fixed at construction.
        ''' </summary>
        Private eventRow As PrognoseRow
        
        ''' <summary>
        ''' The DataRowAction of this change.
        ''' </summary>
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New(ByVal row As PrognoseRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            ' Stores row and action unchanged for the read-only properties.
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Row() As PrognoseRow
            Get
                ' The typed PrognoseRow the change refers to.
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                ' The action given to the constructor.
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Class zugangRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' The zugang row of this change.
        ''' </summary>
        Private eventRow As zugangRow
        
        ''' <summary>
        ''' What happened to that row.
        ''' </summary>
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New(ByVal row As zugangRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            ' Stores the row and the action once; neither can be changed afterwards.
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Row() As zugangRow
            Get
                ' Handlers get the zugangRow without a cast.
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                ' Returns the stored DataRowAction.
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Class RGRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' The RG row of this change.
        ''' </summary>
        Private eventRow As RGRow
        
        ''' <summary>
        ''' What happened to that RG row.
        ''' </summary>
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New(ByVal row As RGRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            ' Stores the row and action for the read-only properties.
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Row() As RGRow
            Get
                ' The typed RGRow.
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                ' The DataRowAction given to the constructor.
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Class globalRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' The global row the change refers to.
        ''' </summary>
        Private eventRow As globalRow
        
        ''' <summary>
        ''' The kind of change made to it.
        ''' </summary>
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New(ByVal row As globalRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            ' Keeps row and action as passed in.
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Row() As globalRow
            Get
                ' The typed globalRow of the change.
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                ' Returns the stored action.
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Class planungDiagRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' The planungDiag row of this change.
        ''' </summary>
        Private eventRow As planungDiagRow
        
        ''' <summary>
        ''' What happened to that row.
        ''' </summary>
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New(ByVal row As planungDiagRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            ' Stores row and action once; the class has no setters.
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Row() As planungDiagRow
            Get
                ' The typed planungDiagRow, with no cast needed.
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                ' Returns the DataRowAction given to the constructor.
                Return Me.eventAction
            End Get
        End Property
    End Class
    
End Class
