Imports System.Data.Common

Namespace providerFactory
    ''' <summary>
    ''' The ADO.NET provider for one kind of database file; HPRDB.provider holds one per file extension
    ''' (HPRDB.getProvider). The program's start and the tests fill it with register.
    ''' </summary>
    Friend Class AdoNetProvider
        Friend ReadOnly Factory As DbProviderFactory
        Private ReadOnly connStrFormat As String

        Friend Sub New(factory As DbProviderFactory, connStrFormat As String)
            Me.Factory = factory
            Me.connStrFormat = connStrFormat
        End Sub

        ''' <summary>Connection string for database file db ({0}), user ({1}) and password ({2}).</summary>
        Friend Function connStr(db As String, user As String, pw As String) As String
            Return String.Format(connStrFormat, db, user, pw)
        End Function

        ''' <summary>Access databases (.mdb, .accdb) through the Jet/ACE provider; a second call changes nothing.</summary>
        Friend Shared Sub register()
            SyncLock HPRDB.provider
                If Not HPRDB.provider.Contains("mdb") Then HPRDB.provider.Add(New AdoNetProvider(JetStandIn.JetProviderFactory.Instance, "Provider=Microsoft.Jet.OLEDB.4.0;Data Source={0};User ID={1};Jet OLEDB:Database Password={2}"), "mdb")
                If Not HPRDB.provider.Contains("accdb") Then HPRDB.provider.Add(New AdoNetProvider(JetStandIn.JetProviderFactory.Instance, "Provider=Microsoft.ACE.OLEDB.12.0;Data Source={0};User ID={1};Jet OLEDB:Database Password={2}"), "accdb")
            End SyncLock
        End Sub
    End Class
End Namespace
