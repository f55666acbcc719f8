''' <summary>
''' Keeps the calculation bases in memory: one row per valuation method from Rechengrundlagen, and
''' one general row from RechengrundlagenAllgemein. rgInit loads both tables into one clsMultiDS.
''' setBewertungsverfahren picks the current method and caches its row in drRG and the general row
''' in drRGa, which getRGa, getSettetRG and setSettedRG then use. getRG instead looks up the method
''' row for each client through cache. Every lookup by column name tries the general table first and
''' falls back to the method table. saveRGToDB writes both tables back, and most members need rgInit
''' to have run first because they use dtRG or dtRGa.
''' </summary>
Module rechengrundlagen
    Dim mdsVorlagen As clsMultiDS
    Friend dtRG As DataTable
    Friend dtRGa As DataTable
    Dim drRG As DataRow
    Dim drRGa As DataRow
    Dim retDrRg As DataRow
    Dim privbewertungsverfahren As String = ""
    Dim privRowFilter As String = ""

    Friend Function getDrRg(Bewertungsverfahren As String) As DataRow
        Dim neuFilter = "Bewertungsverfahren='" & Bewertungsverfahren & "'"
        ' Returns the row from the previous lookup when the filter text equals privRowFilter,
        ' without touching the view.
        If neuFilter = privRowFilter Then
            getDrRg = retDrRg
            Exit Function
        End If
        Dim dv As DataView = dtRG.DefaultView
        ' The filter is set on the table's shared DefaultView, so other code that reads
        ' dtRG.DefaultView sees only the matching rows afterwards.
        dv.RowFilter = neuFilter
        If dv.Count = 0 Then
            'Die gesuchte Rechengrundlage ist in der Datenbank nicht vorhanden
            retDrRg = dtRG.Rows.Add
            retDrRg("Bewertungsverfahren") = Bewertungsverfahren
            If retDrRg.Table.Columns.Contains("SQLBestand") Then
                retDrRg("SQLBestand") = -1
            End If
        Else
            ' If several rows share the method name, only the first one in view order is used.
            retDrRg = dv(0).Row
        End If
        getDrRg = retDrRg
    End Function

    ''' <summary>
    ''' Falls back to def when the column is missing (the exception is caught), when the value is
    ''' DBNull, or when it is an empty string; for example, a DBNull field returns def.
    ''' </summary>
    Friend Function getDrRGa(field As String, def As String) As String
        Try
            Dim dr As DataRow = getDrRGa()
            If dr(field) Is DBNull.Value Then Return def
            Dim ret = CStr(dr(field))
            If ret = "" Then Return def
            Return ret
        Catch ex As Exception
            Return def
        End Try
    End Function

    Friend Function getDrRGa() As DataRow
        Dim dr As DataRow
        ' Creates the general row on demand, so callers always get a row to read or write; only
        ' the first row is ever used.
        If dtRGa.Rows.Count = 0 Then
            dr = dtRGa.Rows.Add
        Else
            dr = dtRGa.Rows(0)
        End If
        Return dr
    End Function

    ''' <summary>
    ''' If loading fails, the error is shown and dtRG and dtRGa are Nothing, so the getters return
    ''' their defaults instead of another database's values.
    ''' </summary>
    Friend Sub rgInit()
        privRowFilter = ""
        Dim sqlRG = "select * from Rechengrundlagen"
        Dim sqlRGa = "select * from RechengrundlagenAllgemein"
        Try
            ' Both tables share one clsMultiDS, which saveRGToDB later updates table by table
            ' using the table name.
            mdsVorlagen = New clsMultiDS(sqlRG, "Rechengrundlagen", norrerio5Conn)
            mdsVorlagen.Add(sqlRGa, "RechengrundlagenAllgemein")

            dtRG = mdsVorlagen.DataTable("Rechengrundlagen")
            dtRGa = mdsVorlagen.DataTable("RechengrundlagenAllgemein")
        Catch ex As Exception
            mdsVorlagen = Nothing : dtRG = Nothing : dtRGa = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "NORRERIO Planungsbaustein")
        End Try
    End Sub

    ''' <summary>
    ''' Writes the value into every table that has a column named code, so a name present in both
    ''' tables is set twice. Errors, for example when dtRG is Nothing after a failed load, are
    ''' swallowed.
    ''' </summary>
    Friend Sub setSysParAusSupport(code As String, wert As String, bewertungsverfahren As String)
        Try
            If dtRG.Columns.Contains(code) Then
                Dim drTmp As DataRow = getDrRg(bewertungsverfahren)
                drTmp(code) = wert
            End If
            If dtRGa.Columns.Contains(code) Then
                'PJ ist momentan (29.03.2017) als NORRERIO System Paramtere hinterlegt, da die Frage jedoch ist, ob das so bleibt
                Dim drTmp As DataRow = getDrRGa()
                drTmp(code) = wert
            End If
        Catch ex As Exception
            'Nichts tun falls die Tabelle Rechegrundlagen nicht vorhanden ist
        End Try
    End Sub

    ''' <summary>
    ''' Resolves the client's method through cache, then caches its row and the general row for the
    ''' getters that take no client id.
    ''' </summary>
    Friend Sub setBewertungsverfahren(mid As Int64, cache As cache)
        Dim aktBewertungsverfahren As String = cache.getAktVorlageMandant(mid)
        privbewertungsverfahren = aktBewertungsverfahren
        drRG = getDrRg(aktBewertungsverfahren)
        drRGa = getDrRGa()
    End Sub
    Friend Function getBewertungsverfahren() As String
        If isEntwUmgebung Then
        End If
        Return privbewertungsverfahren
    End Function

    Friend Sub resetBewertungsverfahren()
        privbewertungsverfahren = ""
    End Sub
    Friend Sub setBewertungsverfahren(bewertungsverfahren As String)
        Select Case privbewertungsverfahren
            Case "BilMoG", "PUC", "IFRS"
                privbewertungsverfahren = RGVorlage2Show(privbewertungsverfahren)
            Case Else
                privbewertungsverfahren = bewertungsverfahren
        End Select

        privbewertungsverfahren = bewertungsverfahren
        ' These cached rows are what getSettetRG and setSettedRG read and write.
        drRG = getDrRg(bewertungsverfahren)
        drRGa = getDrRGa()
    End Sub

    Friend Function getRGa(name As String, defaultWert As String) As String
        Dim wert As String = ""
        Try
            If dtRGa.Columns.Contains(name) Then
                ' Appending "" turns DBNull into an empty string, so both a null value and an
                ' empty value fall back to defaultWert.
                wert = drRGa(name) & ""
                If wert = "" Then
                    getRGa = defaultWert
                    Exit Function
                Else
                    getRGa = wert
                    Exit Function
                End If
            Else
                ' Only general columns are found here; a name that exists only in Rechengrundlagen
                ' halts in the development environment and otherwise returns the default.
                If isEntwUmgebung Then Stop
            End If
        Catch ex As Exception

        End Try
        getRGa = defaultWert
    End Function

    ''' <summary>
    ''' Unlike getSettetRG, this fetches the method row for the given client on every call instead
    ''' of using the cached drRG.
    ''' </summary>
    Friend Function getRG(name As String, defaultWert As String, mid As Int64, cache As cache) As String
        Dim wert As String = ""
        Try
            If dtRGa.Columns.Contains(name) Then
                wert = drRGa(name) & ""
                If wert = "" Then
                    getRG = defaultWert
                    Exit Function
                Else
                    getRG = wert
                    Exit Function
                End If
            Else
                If dtRG.Columns.Contains(name) Then
                    Dim dr As DataRow
                    ' A mid of -1 falls back to the template cached in cache instead of a
                    ' client-specific one.
                    If mid = -1 Then
                        'hier ist etwas schief gelaufen, aber ohne Gewalt kommt das System nicht in den Griff zu kriegen
                        If isEntwUmgebung Then Stop
                        dr = getDrRg(cache.getCachedAktVorlage)
                    Else
                        dr = getDrRg(cache.getAktVorlageMandant(mid))
                    End If
                    wert = dr(name) & ""
                    If wert = "" Then
                        getRG = defaultWert
                        Exit Function
                    Else
                        getRG = wert
                        Exit Function
                    End If
                Else
                    If isEntwUmgebung Then Stop
                End If
            End If
        Catch ex As Exception

        End Try
        getRG = defaultWert
    End Function

    Friend Function getSettetRG(name As String, defaultWert As String) As String
        Dim wert As String = ""
        Try
            ' When both tables have the column, the general value is read, as setSettedRG writes
            ' only the general row.
            If dtRGa.Columns.Contains(name) Then
                wert = drRGa(name) & ""
            ElseIf dtRG.Columns.Contains(name) Then
                If isEntwUmgebung Then
                    If privbewertungsverfahren = "" Then
                        Stop
                    End If
                End If
                ' Uses drRG as set by setBewertungsverfahren; if none was set, the exception is
                ' caught and defaultWert is returned.
                wert = drRG(name) & ""
            End If
            If wert = "" Then
                getSettetRG = defaultWert
                Exit Function
            Else
                getSettetRG = wert
                Exit Function
            End If
        Catch ex As Exception

        End Try
        getSettetRG = defaultWert
    End Function

    Friend Sub setSettedRG(name As String, wert As String)
        If dtRGa.Columns.Contains(name) Then
            ' An empty value is stored as DBNull, so a later getSettetRG for this name returns its
            ' default. Exceptions are not caught here.
            If wert = "" Then
                drRGa(name) = DBNull.Value
            Else
                drRGa(name) = wert
            End If
        ElseIf dtRG.Columns.Contains(name) Then
            If isEntwUmgebung Then
                If privbewertungsverfahren = "" Then
                    Stop
                End If
            End If

            If wert = "" Then
                drRG(name) = DBNull.Value
            Else
                drRG(name) = wert
            End If
        Else
            If isEntwUmgebung Then Stop
        End If
    End Sub

    Friend Sub saveRGToDB()
        ' Nothing is saved when rgInit failed or closeRG already ran.
        If mdsVorlagen Is Nothing Then Exit Sub


        Try
            mdsVorlagen.Update(dtRG.TableName)
        Catch ex As Exception
            ' Fallback: reloads the current database rows, matches each in-memory row by
            ' Bewertungsverfahren, adds rows for methods that are missing, and then saves once.
            Dim mds As New clsMultiDS("select * from Rechengrundlagen", "Rechengrundlagen", norrerio5Conn)
            Dim dt As DataTable = mds.DataTable("Rechengrundlagen")
            Dim dv As DataView = mds.DataTable("Rechengrundlagen").DefaultView
            Dim dr As DataRow
            Dim drTmp As DataRow
            For Each dr In dtRG.Rows
                dv.RowFilter = "Bewertungsverfahren ='" & dr("Bewertungsverfahren") & "'"

                If dv.Count = 0 Then
                    drTmp = dt.Rows.Add
                Else
                    drTmp = dv(0).Row
                End If
                For Each dc As DataColumn In dtRG.Columns
                    ' The id column is skipped (compared case-insensitively) so the database keeps
                    ' its own keys. Caption is used as the column name and equals ColumnName
                    ' unless it was set explicitly.
                    Select Case dc.Caption.ToLower
                        Case "id"
                        Case Else
                            drTmp(dc.Caption) = dr(dc.Caption)
                    End Select
                Next
            Next
            mds.Update("Rechengrundlagen")
        End Try

        Try
            mdsVorlagen.Update(dtRGa.TableName)
        Catch ex As Exception
            ' Fallback for the general table: copies the first in-memory row into the first
            ' database row, adding a database row if the table is empty.
            Dim mds As New clsMultiDS("select * from RechengrundlagenAllgemein", "RechengrundlagenAllgemein", norrerio5Conn)
            Dim dt As DataTable = mds.DataTable("RechengrundlagenAllgemein")
            Dim drTmp As DataRow
            If dt.Rows.Count = 0 Then
                drTmp = dt.Rows.Add
            Else
                drTmp = dt.Rows(0)
            End If
            ' Requires at least one in-memory row, which getDrRGa creates when needed.
            Dim dr As DataRow = dtRGa.Rows(0)
            For Each dc As DataColumn In dtRGa.Columns
                Select Case dc.Caption.ToLower

                    Case "id"
                    Case Else
                        drTmp(dc.Caption) = dr(dc.Caption)
                        Try
                            ' Saves after each copied column and shows any error without stopping
                            ' the loop, so the remaining columns are still copied.
                            mds.Update("RechengrundlagenAllgemein")
                        Catch ex2 As Exception
                            MsgBox("Fehler in Zeile 427: " & ex2.Message, MsgBoxStyle.Exclamation, "NORRERIO Planungsbaustein")
                        End Try
                End Select
            Next
            mds.Update("RechengrundlagenAllgemein")

        End Try
    End Sub


    ''' <summary>
    ''' Saves first and then drops the tables, so the getters return their defaults until rgInit
    ''' runs again.
    ''' </summary>
    Friend Sub closeRG()
        saveRGToDB()
        mdsVorlagen = Nothing
        dtRG = Nothing
        dtRGa = Nothing
    End Sub
End Module
