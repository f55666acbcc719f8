Imports System.Data.Common
Imports System.Text.RegularExpressions

''' <summary>
''' Named tables, each filled from a SELECT on one connection, written back to the database by Update.
''' Each call leaves the connection open or closes it as its leaveOpen says.
''' </summary>
Friend Class clsMultiDS
    ''' <summary>
    ''' The one connection that every fill, schema read, id query and update of this object goes
    ''' through. Whether it ends a call open or closed depends on that call's leaveOpen, or in
    ''' Update on whether it was closed at the start.
    ''' </summary>
    Private ReadOnly conn As clsConn
    ''' <summary>
    ''' Holds one DataTable per name given to Add; the same name is the key into sqls, so both stay
    ''' in step through Add and DeleteTable.
    ''' </summary>
    Private ReadOnly ds As New DataSet
    ''' <summary>
    ''' The SELECT each table was filled from, keyed by table name without regard to case. Item
    ''' reruns it to read the schema, and Update takes the table to write to from its FROM clause.
    ''' </summary>
    Private ReadOnly sqls As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    ''' <summary>
    ''' Per table, the last id GetNextSeqAccess handed out. After the first query the counter runs
    ''' on in memory and is never reset, so ids stay distinct within this object even before any row
    ''' is saved.
    ''' </summary>
    Private ReadOnly nextIds As New Dictionary(Of String, Long)(StringComparer.OrdinalIgnoreCase)

    Friend Sub New(sql As String, table As String, conn As clsConn, Optional withKey As Boolean = False, Optional tx As Object = Nothing, Optional leaveOpen As Boolean = False)
        Me.conn = conn
        ' conn is assigned before Add, because Add builds its command on it.
        Add(sql, table, withKey, tx, leaveOpen)
    End Sub

    Friend Sub Add(sql As String, table As String, Optional withKey As Boolean = False, Optional tx As Object = Nothing, Optional leaveOpen As Boolean = False)
        Try
            Dim da As DbDataAdapter = conn.Provider.Factory.CreateDataAdapter()
            ' conn.command opens the connection if it is closed. Fill then leaves it open, because
            ' it was already open when Fill started, so only the Finally below closes it.
            da.SelectCommand = conn.command(sql)
            Dim dt As New System.Data.DataTable(table)
            da.Fill(dt)
            ' The old table and its SQL are removed only after the fill has succeeded. A failing
            ' SELECT therefore leaves any earlier table of this name in place.
            DeleteTable(table)
            ds.Tables.Add(dt)
            sqls(table) = sql
        Finally
            If Not leaveOpen Then conn.CloseConn()
        End Try
    End Sub

    Friend Function DataTable(name As String) As System.Data.DataTable
        ' Returns Nothing for a name that was never added, as ds.Tables does for an unknown name.
        Return ds.Tables(name)
    End Function

    Friend Function get_DataTable(name As String) As System.Data.DataTable
        ' Same lookup as DataTable; both return the identical object.
        Return ds.Tables(name)
    End Function

    Friend Sub DeleteTable(name As String)
        ' A name that is not present is ignored by both removals, so calling this before any Add
        ' is harmless.
        If ds.Tables.Contains(name) Then ds.Tables.Remove(name)
        sqls.Remove(name)
    End Sub

    ''' <summary>Schema of a named table (one row per column: ColumnName as key, DataType, ColumnSize).</summary>
    Default Friend ReadOnly Property Item(table As String, leaveOpen As Boolean) As System.Data.DataTable
        Get
            Try
                Dim schema As System.Data.DataTable
                ' SchemaOnly runs the stored SELECT without reading rows. A table never passed to
                ' Add has no entry in sqls, and the lookup throws KeyNotFoundException.
                Using rd As DbDataReader = conn.command(sqls(table)).ExecuteReader(CommandBehavior.SchemaOnly)
                    schema = rd.GetSchemaTable()
                End Using
                ' Keying on ColumnName lets callers find a column's row with
                ' schema.Rows.Find("jahr"). A SELECT that returns two columns of one name makes
                ' this assignment throw.
                schema.PrimaryKey = {schema.Columns("ColumnName")}
                Return schema
            Finally
                If Not leaveOpen Then conn.CloseConn()
            End Try
        End Get
    End Property

    ''' <summary>
    ''' A new id for a row of table that is added before it is saved: each call one more than the last,
    ''' starting above the highest id in the table.
    ''' </summary>
    Friend Function GetNextSeqAccess(table As String, leaveOpen As Boolean) As Long
        If Not nextIds.ContainsKey(table) Then
            ' Only the first call per table queries the database. Not leaveOpen is passed as
            ' CallSQL's closeAfter, so leaveOpen True keeps the connection open.
            Dim max As Object = conn.CallSQL("SELECT max(id) FROM " & table, Not leaveOpen)
            ' CallSQL returns a failure instead of throwing it, so it is rethrown here. This
            ' happens before nextIds is set, so the next call queries again.
            If TypeOf max Is Exception Then Throw CType(max, Exception)
            ' An empty table gives DBNull from max(id), which counts as 0, so its first id is 1.
            ' With a highest id of 41, the calls return 42, then 43.
            nextIds(table) = If(IsDBNull(max) OrElse max Is Nothing, 0L, CLng(max))
        End If
        nextIds(table) += 1
        Return nextIds(table)
    End Function

    ''' <summary>
    ''' Writes the added, changed and deleted rows of a named table to the table its SELECT reads from
    ''' (the columns named like one of that table's columns; rows found by its key).
    ''' </summary>
    Friend Sub Update(name As String)
        Dim dt As System.Data.DataTable = ds.Tables(name)
        ' With no added, changed or deleted rows, the method returns before the connection is
        ' touched at all.
        If dt.GetChanges() Is Nothing Then Return
        ' Remembers whether the caller had the connection open; only a connection that was closed
        ' here at the start is closed again at the end.
        Dim wasClosed As Boolean = conn.isClosed
        ' Takes the first word after FROM, skipping one opening bracket. "SELECT * FROM [planung]
        ' WHERE jahr=2" gives planung, and "select z.x from zugang z" gives zugang.
        Dim baseTable As String = Regex.Match(sqls(name), "\bfrom\s+\[?(\w+)", RegexOptions.IgnoreCase).Groups(1).Value
        Try
            Dim cols As New List(Of String), key As String = Nothing
            ' WHERE 1=2 returns no rows. KeyInfo makes the schema fill IsKey, which the loop below
            ' reads to find the key column.
            Using rd As DbDataReader = conn.command("SELECT * FROM " & baseTable & " WHERE 1=2").ExecuteReader(CommandBehavior.KeyInfo Or CommandBehavior.SchemaOnly)
                For Each sr As DataRow In rd.GetSchemaTable().Rows
                    Dim c As String = CStr(sr("ColumnName"))
                    If Not dt.Columns.Contains(c) Then Continue For
                    ' Only base-table columns that also exist in dt are written, and dt's own
                    ' spelling of the name is used; columns that come only from a join or an
                    ' expression are left out.
                    cols.Add(dt.Columns(c).ColumnName)
                    ' The first column the schema marks as key becomes key. IsKey can be DBNull,
                    ' which is why it is tested before CBool.
                    If key Is Nothing AndAlso sr("IsKey") IsNot DBNull.Value AndAlso CBool(sr("IsKey")) Then key = dt.Columns(c).ColumnName
                Next
            End Using
            ' All statements run in one transaction. If any of them throws, tx is disposed without
            ' Commit, which rolls the work back, and AcceptChanges below is skipped, so dt keeps
            ' its pending changes.
            Using tx As DbTransaction = conn.open().BeginTransaction()
                For Each dr As DataRow In dt.Rows
                    Dim names As New List(Of String), values As New List(Of Object), sql As String
                    ' Only added rows can be written without a key, since updates and deletes find
                    ' their row through it.
                    If key Is Nothing AndAlso (dr.RowState = DataRowState.Modified OrElse dr.RowState = DataRowState.Deleted) Then Throw New InvalidOperationException("Tabelle " & baseTable & " hat keinen Schlüssel")
                    Select Case dr.RowState
                        Case DataRowState.Added
                            For Each c In cols
                                ' Null values are left out of the INSERT so that database defaults
                                ' apply. An added row with id DBNull and bc 3 gives "INSERT INTO
                                ' planung (bc) VALUES (?)".
                                If Not IsDBNull(dr(c)) Then names.Add(c) : values.Add(dr(c))
                            Next
                            ' The ? placeholders are positional, so the parameters further down
                            ' are added in the same order as names.
                            sql = "INSERT INTO " & baseTable & " (" & String.Join(",", names) & ") VALUES (" & String.Join(",", names.Select(Function(n) "?")) & ")"
                        Case DataRowState.Modified
                            For Each c In cols
                                ' Every non-key column is set, nulls included. For a table with
                                ' columns id and bc this gives "UPDATE planung SET bc=? WHERE
                                ' id=?".
                                If c <> key Then names.Add(c & "=?") : values.Add(dr(c))
                            Next
                            ' The original key value is used, so a row whose key was edited is
                            ' still found. It is added last to match the final ?.
                            values.Add(dr(key, DataRowVersion.Original))
                            sql = "UPDATE " & baseTable & " SET " & String.Join(",", names) & " WHERE " & key & "=?"
                        Case DataRowState.Deleted
                            ' A deleted row only keeps its Original version; reading its current
                            ' values would throw.
                            values.Add(dr(key, DataRowVersion.Original))
                            sql = "DELETE FROM " & baseTable & " WHERE " & key & "=?"
                        Case Else
                            ' Unchanged rows send nothing.
                            Continue For
                    End Select
                    Dim cmd As DbCommand = conn.command(sql)
                    ' The command must join the pending transaction on this connection, or it
                    ' would run outside the rollback.
                    cmd.Transaction = tx
                    For Each v In values
                        Dim p As DbParameter = cmd.CreateParameter()
                        ' Unnamed parameters bind by position to the ? marks.
                        p.Value = v
                        cmd.Parameters.Add(p)
                    Next
                    cmd.ExecuteNonQuery()
                    ' An added row sent without a key value got one from the database. SELECT
                    ' @@IDENTITY, run on the same connection and transaction, reads that value
                    ' back into the row; RowState is still Added until AcceptChanges.
                    If dr.RowState = DataRowState.Added AndAlso key IsNot Nothing AndAlso IsDBNull(dr(key)) Then
                        Dim idCmd As DbCommand = conn.command("SELECT @@IDENTITY")
                        idCmd.Transaction = tx
                        dr(key) = idCmd.ExecuteScalar()
                    End If
                Next
                tx.Commit()
            End Using
            ' Runs only after Commit. Added and modified rows become Unchanged and deleted rows
            ' leave dt, so a second Update sends nothing.
            dt.AcceptChanges()
        Finally
            ' Closes only when the caller had not opened the connection, whether the update
            ' succeeded or threw.
            If wasClosed Then conn.CloseConn()
        End Try
    End Sub
End Class
