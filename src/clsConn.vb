Imports System.Data.Common

''' <summary>
''' A connection to one database (db, the file). It opens when it is used and can be used again after
''' CloseConn.
''' </summary>
Friend Class clsConn
    Friend Provider As providerFactory.AdoNetProvider
    Friend server As HPRDB.serverTyp = HPRDB.serverTyp.ACCESS
    Friend db As String
    Private connStr As String
    Private conn As DbConnection

    Friend Sub SetConn(connStr As String)
        CloseConn()
        Me.connStr = connStr
    End Sub

    Friend ReadOnly Property isClosed As Boolean
        Get
            Return conn Is Nothing OrElse conn.State = ConnectionState.Closed
        End Get
    End Property

    Friend Sub CloseConn()
        If conn IsNot Nothing Then conn.Close()
        conn = Nothing
    End Sub

    ''' <summary>The open connection (opened here if it is closed).</summary>
    Friend Function open() As DbConnection
        If conn Is Nothing Then
            conn = Provider.Factory.CreateConnection()
            conn.ConnectionString = connStr
        End If
        If conn.State <> ConnectionState.Open Then conn.Open()
        Return conn
    End Function

    Friend Function command(sql As String) As DbCommand
        Dim cmd As DbCommand = open().CreateCommand()
        cmd.CommandText = sql
        Return cmd
    End Function

    ''' <summary>
    ''' Runs one statement and returns the first value of its result (Nothing for a statement without one).
    ''' A failing statement returns its exception, shown first when showMsg is set. It closes the
    ''' connection afterwards (closeAfter).
    ''' </summary>
    Friend Function CallSQL(sql As String, Optional closeAfter As Boolean = True, Optional showMsg As Boolean = False) As Object
        Try
            Return command(sql).ExecuteScalar()
        Catch ex As Exception
            If showMsg Then MsgBox(ex.Message, MsgBoxStyle.Exclamation, "HPR Planungsbaustein")
            Return ex
        Finally
            If closeAfter Then CloseConn()
        End Try
    End Function
End Class
