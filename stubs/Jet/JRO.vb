' Stand-in for JRO (Microsoft Jet and Replication Objects, COM): JetEngine.CompactDatabase writes a
' compacted copy of a database of the Jet stand-in (a SQLite file) to the target, by SQLite's VACUUM INTO.
Imports Mono.Data.Sqlite

Namespace JRO
    Public Interface JetEngine
        Sub CompactDatabase(SourceConnection As String, Destconnection As String)
    End Interface

    Public Class JetEngineClass
        Implements JetEngine

        Public Sub CompactDatabase(SourceConnection As String, Destconnection As String) Implements JetEngine.CompactDatabase
            Dim target As String = JetStandIn.JetConnection.fileOf(Destconnection)
            If IO.File.Exists(target) Then Throw New IO.IOException("Die Datenbank '" & target & "' existiert bereits.")
            Using cn As New JetStandIn.JetConnection With {.ConnectionString = SourceConnection}
                cn.Open()
                Using cmd = cn.CreateCommand()
                    cmd.CommandText = "VACUUM INTO '" & target.Replace("'", "''") & "'"
                    cmd.ExecuteNonQuery()
                End Using
            End Using
        End Sub
    End Class
End Namespace
