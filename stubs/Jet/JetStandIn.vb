' Stand-in for the Access/Jet database engine (Microsoft.Jet.OLEDB / ACE OLEDB for .mdb and .accdb files),
' which cannot be had here. An ADO.NET provider that hands on to SQLite through Mono.Data.Sqlite: a .mdb
' file is a SQLite file. It adds what Jet does and SQLite does not, as far as the program's SQL needs it:
' True is -1 and False 0 (in SQL text and in Boolean values written), Year(), Month(), Day(), @@IDENTITY,
' the column types counter and smalldatetime; paths with "\" are opened with "/" where that is the separator.
Imports System.Data.Common
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace JetStandIn

    Public NotInheritable Class JetProviderFactory
        Inherits DbProviderFactory
        Public Shared ReadOnly Instance As New JetProviderFactory

        Public Overrides Function CreateConnection() As DbConnection
            Return New JetConnection
        End Function
        Public Overrides Function CreateCommand() As DbCommand
            Return New JetCommand
        End Function
        Public Overrides Function CreateParameter() As DbParameter
            Return New SqliteParameter
        End Function
        Public Overrides Function CreateDataAdapter() As DbDataAdapter
            Return New JetDataAdapter
        End Function
    End Class

    Public Class JetDataAdapter
        Inherits DbDataAdapter
    End Class

    Public Class JetConnection
        Inherits DbConnection
        Private connStr As String = ""
        Friend Inner As SqliteConnection

        Shared Sub New()
            SqliteFunction.RegisterFunction(GetType(JetYear))
            SqliteFunction.RegisterFunction(GetType(JetMonth))
            SqliteFunction.RegisterFunction(GetType(JetDay))
        End Sub

        ''' <summary>The file named by "Data Source" of a Jet connection string.</summary>
        Public Shared Function fileOf(jetConnStr As String) As String
            Dim b As New DbConnectionStringBuilder With {.ConnectionString = jetConnStr}
            Dim file As String = CStr(b("Data Source"))
            If IO.Path.DirectorySeparatorChar = "/"c Then file = file.Replace("\", "/")
            Return file
        End Function

        Public Overrides Property ConnectionString As String
            Get
                Return connStr
            End Get
            Set(value As String)
                connStr = value
            End Set
        End Property
        Public Overrides ReadOnly Property Database As String
            Get
                Return ""
            End Get
        End Property
        Public Overrides ReadOnly Property DataSource As String
            Get
                Return fileOf(connStr)
            End Get
        End Property
        Public Overrides ReadOnly Property ServerVersion As String
            Get
                ' This stub returns the fixed text "4.0" even while the connection is closed,
                ' unlike OleDbConnection, which throws InvalidOperationException when
                ' ServerVersion is read on a closed connection.
                Return "4.0"
            End Get
        End Property
        Public Overrides ReadOnly Property State As ConnectionState
            Get
                If Inner Is Nothing Then Return ConnectionState.Closed
                Return Inner.State
            End Get
        End Property
        Public Overrides Sub ChangeDatabase(databaseName As String)
            Throw New NotSupportedException
        End Sub
        Public Overrides Sub Open()
            ' Jet does not create a missing file on opening it.
            Inner = New SqliteConnection("Data Source=" & fileOf(connStr) & ";FailIfMissing=True")
            Inner.Open()
        End Sub
        Public Overrides Sub Close()
            If Inner IsNot Nothing Then Inner.Close() : Inner.Dispose() : Inner = Nothing
        End Sub
        ''' <summary>
        ''' The isolation level argument is ignored here and SQLite's default transaction is
        ''' started, unlike OleDb, which hands the level on to the provider.
        ''' </summary>
        Protected Overrides Function BeginDbTransaction(isolationLevel As IsolationLevel) As DbTransaction
            Return Inner.BeginTransaction()
        End Function
        Protected Overrides Function CreateDbCommand() As DbCommand
            Return New JetCommand With {.Connection = Me}
        End Function
    End Class

    Public Class JetCommand
        Inherits DbCommand
        Private ReadOnly inner As New SqliteCommand
        Private conn As JetConnection
        Private tx As DbTransaction

        Public Overrides Property CommandText As String
        ''' <summary>
        ''' This stub never passes CommandTimeout to the SQLite command, and its default is 0,
        ''' unlike OleDbCommand, whose default is 30 seconds.
        ''' </summary>
        Public Overrides Property CommandTimeout As Integer
        ''' <summary>
        ''' This stub never passes CommandType to the SQLite command, so every command runs as plain
        ''' text, unlike OleDbCommand, which also supports TableDirect and StoredProcedure.
        ''' </summary>
        Public Overrides Property CommandType As CommandType = CommandType.Text
        Public Overrides Property DesignTimeVisible As Boolean
        Public Overrides Property UpdatedRowSource As UpdateRowSource
        Protected Overrides Property DbConnection As DbConnection
            Get
                Return conn
            End Get
            Set(value As DbConnection)
                conn = CType(value, JetConnection)
            End Set
        End Property
        Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
            Get
                Return inner.Parameters
            End Get
        End Property
        Protected Overrides Property DbTransaction As DbTransaction
            Get
                Return tx
            End Get
            Set(value As DbTransaction)
                tx = value
            End Set
        End Property
        Public Overrides Sub Cancel()
            inner.Cancel()
        End Sub
        ''' <summary>
        ''' Prepare does nothing in this stub, unlike OleDbCommand, which asks the provider for a
        ''' prepared version of the command.
        ''' </summary>
        Public Overrides Sub Prepare()
        End Sub
        Protected Overrides Function CreateDbParameter() As DbParameter
            Return New SqliteParameter
        End Function

        ''' <summary>Hands the command on to SQLite: Jet SQL translated, Boolean values as -1/0.</summary>
        Private Function prepared() As SqliteCommand
            inner.Connection = conn.Inner
            inner.Transaction = CType(tx, SqliteTransaction)
            inner.CommandText = translate(CommandText)
            For Each p As SqliteParameter In inner.Parameters
                If TypeOf p.Value Is Boolean Then
                    p.Value = If(CBool(p.Value), -1L, 0L)
                    p.DbType = DbType.Int64
                End If
            Next
            Return inner
        End Function
        Protected Overrides Function ExecuteDbDataReader(behavior As CommandBehavior) As DbDataReader
            Return prepared().ExecuteReader(behavior)
        End Function
        Public Overrides Function ExecuteNonQuery() As Integer
            Return prepared().ExecuteNonQuery()
        End Function
        Public Overrides Function ExecuteScalar() As Object
            Return prepared().ExecuteScalar()
        End Function

        ''' <summary>Jet SQL to SQLite, outside string literals only.</summary>
        Public Shared Function translate(sql As String) As String
            Dim parts() As String = Regex.Split(sql, "('(?:[^']|'')*')")
            For i As Integer = 0 To parts.Length - 1 Step 2
                Dim p As String = parts(i)
                p = Regex.Replace(p, "\bTrue\b", "-1", RegexOptions.IgnoreCase)
                p = Regex.Replace(p, "\bFalse\b", "0", RegexOptions.IgnoreCase)
                p = Regex.Replace(p, "@@IDENTITY", "last_insert_rowid()", RegexOptions.IgnoreCase)
                p = Regex.Replace(p, "\bcounter\b", "integer", RegexOptions.IgnoreCase)
                p = Regex.Replace(p, "\bsmalldatetime\b", "datetime", RegexOptions.IgnoreCase)
                parts(i) = p
            Next
            Return String.Concat(parts)
        End Function
    End Class

    ''' <summary>Jet's Year(), Month(), Day() of a date column (stored as text) or literal.</summary>
    Public MustInherit Class JetDatePart
        Inherits SqliteFunction
        Protected MustOverride Function part(d As Date) As Integer
        Public Overrides Function Invoke(args() As Object) As Object
            Dim v As Object = args(0), d As Date
            If v Is Nothing OrElse IsDBNull(v) Then Return DBNull.Value
            If TypeOf v Is Date Then Return CLng(part(CDate(v)))
            Dim s As String = v.ToString
            If Date.TryParse(s, CultureInfo.InvariantCulture, DateTimeStyles.None, d) OrElse
               Date.TryParse(s, New CultureInfo("de-DE"), DateTimeStyles.None, d) Then Return CLng(part(d))
            Return DBNull.Value
        End Function
    End Class
    <SqliteFunction(Name:="Year", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Public Class JetYear
        Inherits JetDatePart
        Protected Overrides Function part(d As Date) As Integer
            Return d.Year
        End Function
    End Class
    <SqliteFunction(Name:="Month", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Public Class JetMonth
        Inherits JetDatePart
        Protected Overrides Function part(d As Date) As Integer
            Return d.Month
        End Function
    End Class
    <SqliteFunction(Name:="Day", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Public Class JetDay
        Inherits JetDatePart
        Protected Overrides Function part(d As Date) As Integer
            Return d.Day
        End Function
    End Class
End Namespace
