''' <summary>
''' Login data for a database: GetConnStr gives its connection string, GetConn a clsConn for it.
''' </summary>
Friend Class clsLogin
    Private ReadOnly user As String, pw As String, db As String
    Private ReadOnly provider As providerFactory.AdoNetProvider

    Friend Sub New(user As String, pw As String, server As String, db As String, provider As providerFactory.AdoNetProvider, dsn As String, trusted As Boolean, sqlServer As Boolean)
        Me.user = user
        Me.pw = pw
        Me.db = db
        Me.provider = provider
    End Sub

    Friend Function GetConnStr() As String
        Return provider.connStr(db, user, pw)
    End Function

    Friend Function GetConn() As clsConn
        Dim cn As New clsConn With {.db = db, .Provider = provider, .server = HPRDB.serverTyp.ACCESS}
        cn.SetConn(GetConnStr())
        Return cn
    End Function
End Class
