' Keeps a key/value store from the DBInfo table (columns Code and Wert) cached in a clsMultiDS,
' used for display colours and a per-login SQLBestand number. On SQL Server, init must run first
' to fill the cache. getDBInfo then reads only from that cache, while setDBInfo changes the cached
' row and writes the same change to the database. On Access connections reads return the default
' and writes are skipped. closeDBInfo drops the cache.
Option Strict Off
Option Explicit On
Module DBInfo
    Private mdsDBInfo As clsMultiDS
    Friend Sub init(ByVal hpr5conn As clsConn)
        Dim farbeBezeichner As Color
        Dim FarbeGruppe As Color
        Dim FarbeHintergrund As Color
        ' Without glob_SQLSERVER, init returns at once and leaves mdsDBInfo as it was.
        If Not glob_SQLSERVER Then Exit Sub

        ' For Access the colours come straight from My.Settings, with no table lookup.
        If hpr5conn.server = HPRDB.serverTyp.ACCESS Then
            mdsDBInfo = Nothing
            With My.Settings
                farbeBezeichner = .FarbeBezeichner
                FarbeGruppe = .FarbeGruppe
                FarbeHintergrund = .FarbeHintergrund
            End With
            sf(planungAnlegen.globFrmBestand, farbeBezeichner, FarbeGruppe, FarbeHintergrund)

        Else
            mdsDBInfo = New clsMultiDS("SELECT * FROM DBInfo", "DBInfo", hpr5conn, False, Nothing, False)
            With My.Settings
                ' Colours are stored as ARGB integers in text form, and the setting's own ARGB
                ' value is the default. Option Strict Off lets the string result convert to
                ' Integer for FromArgb.
                farbeBezeichner = Color.FromArgb(getDBInfo("FarbeBezeichner", .FarbeBezeichner.ToArgb))
                FarbeGruppe = Color.FromArgb(getDBInfo("FarbeGruppe", .FarbeGruppe.ToArgb))
                FarbeHintergrund = Color.FromArgb(getDBInfo("FarbeHintergrund", .FarbeHintergrund.ToArgb))
            End With
            sf(planungAnlegen.globFrmBestand, farbeBezeichner, FarbeGruppe, FarbeHintergrund)
        End If
    End Sub
    Friend Function getDBInfo(ByVal name As String, Optional ByVal defaultWert As String = "") As String
        Dim Rows() As DataRow
        If (hpr5Conn.server = HPRDB.serverTyp.ACCESS) Then
            Return defaultWert
        End If
        Try
            ' Quotes in name are doubled so the filter stays valid, e.g. O'X becomes code='O''X'.
            Rows = mdsDBInfo.get_DataTable("DBInfo").Select("code='" & name.Replace("'", "''") & "'")
            If Rows.Length = 0 Then Return defaultWert
            Return CStr(Rows(0).Item("Wert"))
        Catch exc As Exception
            'klar, dass hier mal ein null-wert kommen kann
        End Try

        ' Reached when the lookup throws, e.g. Wert is DBNull or mdsDBInfo is Nothing.
        Return defaultWert
    End Function
    Friend Sub setDBInfo(ByVal name As String, ByVal param As String)
        Dim row As DataRow
        Dim table As DataTable
        Dim dv As DataView
        Dim strSQL As String

        If hpr5Conn Is Nothing Then Exit Sub
        If (hpr5Conn.server = HPRDB.serverTyp.ACCESS) Then Exit Sub
        Try
            name = name.Trim
            param = param.Trim
            table = mdsDBInfo.get_DataTable("DBInfo")
            dv = table.DefaultView
            dv.RowFilter = "Code='" & name.Replace("'", "''") & "'"
            ' Both the cached row and the database row change, so later getDBInfo calls see the
            ' value without a reload.
            If dv.Count > 0 Then
                row = dv(0).Row
                row.Item("Wert") = param
                strSQL = "UPDATE DBInfo set wert='" & param.Replace("'", "''") & "' WHERE code='" & name.Replace("'", "''") & "'"
                hpr5Conn.CallSQL(strSQL, True, False)
            Else
                row = table.NewRow
                row.Item("Wert") = param
                row.Item("Code") = name
                table.Rows.Add(row)
                strSQL = "INSERT INTO DBInfo (code,wert) VALUES ('" & name.Replace("'", "''") & "' ,'" & param.Replace("'", "''") & "')"
                hpr5Conn.CallSQL(strSQL, True, False)
            End If
            ' Clears the filter so the table's DefaultView is not left restricted.
            dv.RowFilter = ""
        Catch exc As Exception
            'klar, dass hier mal ein null-wert kommen kann
        End Try
    End Sub
    Friend Sub closeDBInfo()
        mdsDBInfo = Nothing
    End Sub
    Friend Function getSQLBestand() As Integer
        Dim SQLBestand As Integer

        If hpr5Conn Is Nothing Then Return -1
        If (hpr5Conn.server = HPRDB.serverTyp.ACCESS) Then Return -1
        ' The key is the login name plus ".SQLBestand", e.g. "abc.SQLBestand". CInt is outside any
        ' Try, so a non-numeric stored value throws to the caller.
        SQLBestand = CInt(getDBInfo(hpr5Conn.getAnmeldeName & ".SQLBestand", "-1"))
        If SQLBestand = -1 Then
            ' With no stored value it falls back to the highest id in SQLBESTAND. If that is NULL,
            ' for example on an empty table, the result stays -1.
            Dim maxId = hpr5Conn.CallSQL("SELECT max(id)" & " FROM SQLBESTAND", True, False)
            If Not IsDBNull(maxId) Then Return CInt(maxId)
        End If
        Return SQLBestand

    End Function
    Friend Sub saveSQLBestand(ByVal SQLBestand As Integer)
        Call setDBInfo(hpr5Conn.getAnmeldeName & ".SQLBestand", CStr(SQLBestand))
    End Sub

End Module
