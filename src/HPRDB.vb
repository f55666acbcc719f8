''' <summary>
''' Opens password-protected database files and classifies whether one is a usable HPR 6 data store.
''' getAccessConn accepts a path or a semicolon-separated string, chooses the provider from the file
''' extension via getProvider and logs in with the hppw password. isHPR6ValidDB builds on it: it
''' probes the Syspar and vektoren tables, tests write access, reads the release and closes the
''' connection in its Finally block.
''' </summary>
Friend Module HPRDB

    ''' <summary>
    ''' Provider objects keyed by file extension, e.g. "mdb"; getProvider fails for an extension
    ''' with no entry.
    ''' </summary>
    Friend provider As New Collection

    Friend Enum serverTyp
        ACCESS = 0
        SQLServer9 = 1
        SQLServer10 = 2
    End Enum

    ''' <summary>
    ''' A semicolon marks a key/value string, of which only the "DATA Source" entry is used as the
    ''' file; otherwise the argument is the path itself.
    ''' </summary>
    Friend Function getAccessConn(ByVal pMdb As String) As clsConn
        Dim mdb As String
        Dim login As clsLogin
        'strinikey immer vorsehen
        If pMdb.IndexOf(";") > -1 Then
            mdb = General.getIniStrKey(pMdb, "DATA Source", "")
        Else
            mdb = pMdb
        End If
        login = New clsLogin("admin", HPRDB.hppw, "", mdb, HPRDB.getProvider(mdb), "", False, False)
        getAccessConn = login.GetConn
        getAccessConn.Provider = HPRDB.getProvider(mdb)
        getAccessConn.SetConn(login.GetConnStr)
    End Function
    ''' <summary>
    ''' Returns a Collection with "ret" and "message". ret is 0 for a release above 49 (e.g. 140 or
    ''' 60), 1 for 49 or below (e.g. 40), and 2 when a table is missing or any step throws. A Syspar
    ''' error that names the table yields an empty message.
    ''' </summary>
    Friend Function isHPR6ValidDB(ByVal filePath As String) As Collection
        Dim ret As New Collection
        Dim release As Integer
        Dim cn As clsConn = Nothing
        Dim data As clsMultiDS = Nothing
        Dim dt As DataTable
        Try
            cn = getAccessConn(filePath)
            Try
                data = New clsMultiDS("Select * from syspar where Code='Release'", "Syspar", cn, False, Nothing, True)

            Catch ex As Exception
                If ex.Message.ToLower.IndexOf("syspar") > -1 Then
                    ret.Add("", "message")
                Else
                    ret.Add(ex.Message, "message")
                End If
                ret.Add(2, "ret")
                Return ret
            End Try
            Try

                data.Add("Select * from vektoren where 1=2", "vektoren", False, Nothing, True)
            Catch ex As Exception
                ret.Add("Es handelt sich ggf. um eine HPR5Auswertung.mdb", "message")
                ret.Add(2, "ret")
                Return ret

            End Try
            'Übungsdatenbank kommt nicht mit schreibschutz ausgestattet
            'wenn nicht readonly?
            Try

                ' A dummy update probes write access. A DbException result only warns the user and
                ' the check goes on, while a thrown exception ends it with ret 2.
                Dim result = cn.CallSQL("UPDATE syspar SET wert='' WHERE code='X'", True, False)
                If TypeOf result Is Common.DbException Then
                    MsgBox("Sie haben keine Schreibrechte auf die Datenbank '" & filePath & "'" & vbCrLf & vbCrLf & "Legen Sie eine neue Datenbank über den Menüpunkt 'Bestand > Neuen Bestand anlegen' an", MsgBoxStyle.Exclamation + MsgBoxStyle.ApplicationModal, "HPR Planungsbaustein")
                End If

            Catch ex As Exception
                ret.Add("Es handelt sich ggf. um eine HPR5Auswertung.mdb", "message")
                ret.Add(2, "ret")
                Return ret

            End Try
            dt = data.get_DataTable("Syspar")
            release = dt.Rows(0).Item("Wert")

            If release > 139 Then
                ret.Add(0, "ret")
                ret.Add("", "message")
                Return ret

            End If
            If release > 49 Then


                ret.Add(0, "ret")
            Else
                ret.Add(1, "ret")
            End If
            ret.Add("", "message")

        Catch ex As Exception
            ret.Add(ex.Message, "message")
            ret.Add(2, "ret")
        Finally
            If Not cn Is Nothing AndAlso Not cn.isClosed Then cn.CloseConn()
        End Try
        Return ret
    End Function
    ''' <summary>
    ''' On the first call it builds the login password by overlapping two-character Mid writes into
    ''' a blank buffer, then trims it; the Static local keeps it for later calls.
    ''' </summary>
    Friend Function hppw() As String
        Static pw As String = ""
        If pw.Length = 0 Then

            pw = "         "
            Mid(pw, 1, 2) = "db"
            Mid(pw, 2, 2) = "bp"
            Mid(pw, 3, 2) = "pa"
            Mid(pw, 4, 2) = "as"
            Mid(pw, 5, 2) = "ss"
            Mid(pw, 6, 2) = "s "
            Mid(pw, 7, 1) = " "
            pw = pw.Trim
        End If
        Return pw
    End Function


    ''' <summary>
    ''' On the first call only, it fills a ten-character buffer one position at a time, out of
    ''' order.
    ''' </summary>
    Friend Function rtpw() As String
        Static rtp As String = ""
        If rtp.Length = 0 Then

            rtp = "          "
            Mid(rtp, 9, 1) = "R"
            Mid(rtp, 2, 1) = "B"
            Mid(rtp, 4, 1) = "A"
            Mid(rtp, 7, 1) = "W"
            Mid(rtp, 5, 1) = "S"
            Mid(rtp, 8, 1) = "O"

            Mid(rtp, 10, 1) = "D"
            Mid(rtp, 1, 1) = "D"
            Mid(rtp, 6, 1) = "S"
            Mid(rtp, 3, 1) = "P"
        End If
        Return rtp
    End Function
    Friend Function getProvider(ByVal datenBankName As String) As providerFactory.AdoNetProvider
        Dim pos As Integer
        Dim ext As String
        ' The extension is everything after the last dot, e.g. "daten.mdb" gives "mdb". With no
        ' dot, pos is 0 and the whole name becomes the key.
        pos = datenBankName.LastIndexOf(".") + 1
        ext = datenBankName.Substring(pos)
        Return HPRDB.provider(ext)
    End Function
End Module
