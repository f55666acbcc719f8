' Builds the data set for a planning report that compares up to three scenarios, each kept as a
' copy of the base database in a year-named subfolder. doAuswertung reads the base database, then
' for each scenario copy that exists asks getWhereClause for one person filter per client, group
' or pair. For each filter, addZuf and addAnzPersonen add yearly sums and head counts into shared
' rows keyed by year, client and group, while addPrognose and addRG run once per copy.
' addDurchschnitt then adds forward 5- and 10-year means, and zugang rows and one Global row are
' appended. Module fields carry the Stichtag, Richttafel, year window and Stichtag-year switch
' between these calls, so plausiPlanung's year check depends on an earlier doAuswertung run.
Imports System.Data.OleDb
Imports HPRDB

Module planungAuswertung
    ''' <summary>
    ''' Shared between calls: getJahrFromStichtag and each scenario loop of doAuswertung overwrite
    ''' it with the Stichtag read last, and plausiPlanung uses its year for the upper bound of valid
    ''' entry years. Until one of them runs it holds the default Date, whose year is 1.
    ''' </summary>
    Private stichtag As Date
    ''' <summary>
    ''' Set from the base database's RechengrundlagenAllgemein in doAuswertung, or to "" when that
    ''' table is empty; addRG copies it into each RG row before the copy's own value may replace it.
    ''' </summary>
    Private richttafel As String
    ''' <summary>
    ''' Overwritten for the base database and again for every entry of every scenario copy, so after
    ''' doAuswertung it holds the Stichtag year read last (or the previous calendar year for an
    ''' empty table), and that value goes into the Global row.
    ''' </summary>
    Friend globJahr As Integer
    ''' <summary>
    ''' Copied from doAuswertung's argument; when False, addZuf skips the Stichtag year and no
    ''' perstw sums for that year are fetched, so addAnzPersonen skips it too.
    ''' </summary>
    Private showStichJahr As Boolean
    ''' <summary>
    ''' Length of the year window used by addZuf and addAnzPersonen; the 15 holds only until
    ''' doAuswertung copies its pAnzJahre argument in.
    ''' </summary>
    Private anzJahre As Integer = 15
    ''' <summary>
    ''' Checks each grid row that has something in the count or year column and stops at the first
    ''' bad one, showing a message and returning False; rows with both cells blank are skipped, and
    ''' True means every filled row passed. Columns are read by position: 1 count, 2 year, 3 sex
    ''' code, 4 entry age.
    ''' </summary>
    Friend Function plausiPlanung(grdPlanung As DataGridView) As Boolean
        Dim anz As String
        For Each dr As DataGridViewRow In grdPlanung.Rows
            ' Concatenating with "" turns Nothing or DBNull cells into "", so such cells count as
            ' blank.
            If ("" & dr.Cells(1).Value & dr.Cells(2).Value).Trim <> "" Then
                ' The row is selected while it is checked and deselected only after all checks
                ' pass, so a failing row stays selected and shows the user which row the message
                ' refers to.
                dr.Selected = True
                anz = CStr(dr.Cells(1).Value)
                ' CStr of an empty cell gives "", which IsNumeric rejects, so a row with only a
                ' year filled fails here with the count message.
                If Not IsNumeric(anz) Then
                    MsgBox("Anzahl Neuzugänge erwartet", MsgBoxStyle.Information, "HPR Planungsbaustein")
                    Return False
                Else
                    Dim Jahr As String = CStr(dr.Cells(2).Value)
                    If Not IsNumeric(Jahr) Then
                        MsgBox("Jahreszahl erwartet", MsgBoxStyle.Information, "HPR Planungsbaustein")
                        Return False
                    Else
                        ' Valid years run from 2010 to the Stichtag year plus 30; with a Stichtag
                        ' in 2023 that is 2010 to 2053.
                        If CDbl(Jahr) < 2010 Or CDbl(Jahr) > stichtag.Year + 30 Then
                            MsgBox("Jahreszahl erwartet", MsgBoxStyle.Information, "HPR Planungsbaustein")
                            Return False
                        End If
                    End If
                    Dim geschl As String = CStr(dr.Cells(3).Value)
                    ' Only the exact strings M and W pass; an empty cell or any other text fails.
                    Select Case geschl
                        Case "M", "W"
                        Case Else
                            MsgBox("Geschlechtsmerkmal fehlt", MsgBoxStyle.Information, "HPR Planungsbaustein")
                            Return False
                    End Select
                    Dim alter As String = CStr(dr.Cells(4).Value)
                    If Not IsNumeric(alter) Then
                        MsgBox("Alter bei Zugang erwartet", MsgBoxStyle.Information, "HPR Planungsbaustein")
                        Return False
                    Else
                        ' Ages 17 and 65 pass, while 16 or 66 fail.
                        If CDbl(alter) < 17 Or CDbl(alter) > 65 Then
                            MsgBox("Alter bei Zugang nicht korrekt", MsgBoxStyle.Information, "HPR Planungsbaustein")
                            Return False
                        End If
                    End If
                    dr.Selected = False
                End If
            End If
        Next
        Return True
    End Function
    ''' <summary>
    ''' Maps the column codes bc, wc and rc to s1, s2 and s3, so both forms read the same syspar
    ''' entry, stichtags1 to stichtags3. A syspar value wins. Otherwise a dt of Nothing or an empty
    ''' dt gives the previous calendar year, and a filled dt gives the year of its first Stichtag.
    ''' </summary>
    Private Function getJahrFromStichtag(sz As String, dt As DataTable) As Integer
        If sz = "bc" Then
            sz = "s1"
        End If
        If sz = "wc" Then
            sz = "s2"
        End If
        If sz = "rc" Then
            sz = "s3"
        End If
        Dim szStichtag As String = getSysPar("stichtag" & sz, "")
        ' CDate parses the syspar text with the current culture; text it cannot parse throws to
        ' the caller.
        If Not szStichtag Is Nothing AndAlso szStichtag.Trim <> "" Then
            Return CDate(szStichtag).Year
        Else
            If dt Is Nothing Then
                Return Now().Year - 1
            Else
                If dt.Rows.Count <> 0 Then
                    ' Reading the fallback year also stores the Stichtag in the module field, so a
                    ' call with a filled dt and no syspar entry changes what plausiPlanung later
                    ' checks against. A syspar hit leaves the field unchanged.
                    stichtag = dt.Rows(0)("Stichtag")
                    If dt.Rows.Count = 0 Then
                        Return Now().Year - 1
                    Else
                        Return stichtag.Year
                    End If

                Else
                    Return Now().Year - 1
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Builds, for one scenario copy, a dictionary from an entry key to an SQL fragment that limits
    ''' perstw queries to that entry's persons. Keys are "ID:Name:Group" when both flags are set,
    ''' "ID:Name" for clients only, the group name for groups only, and "" with an empty fragment
    ''' when neither is set. getMandant and getGruppe take the keys apart again. An unreachable
    ''' database gives an empty dictionary, so doAuswertung adds nothing for that scenario.
    ''' </summary>
    Private Function getWhereClause(ByVal db As String, mandanten As Boolean, gruppen As Boolean) As Dictionary(Of String, String)
        Dim cn As clsConn
        cn = connect(db)
        Dim gruppenListe As List(Of String)
        Dim MandantListe As Dictionary(Of String, Integer)

        If Not cn Is Nothing Then
            MandantListe = New Dictionary(Of String, Integer)
            gruppenListe = New List(Of String)

            ' Client and group lists are read once up front; each table is deleted from the
            ' multi-dataset after use so the next Add can reuse the name Person.
            Dim mds As New clsMultiDS("SELECT ID, MandantName FROM Mandant", "Mandant", cn, False, Nothing, False)
            mds.Add("SELECT distinct Personengruppe FROM Person", "Person", False, Nothing, False)
            '-------------- Alle Mandanten holen ----------------
            For Each mandant As DataRow In mds.DataTable("Mandant").Rows
                ' Clients are keyed by name, so two clients with the same name make Dictionary.Add
                ' throw.
                MandantListe.Add(CStr(mandant("MandantName")), CInt(mandant("ID")))
            Next
            '-------------- Alle Gruppen holen ------------------
            For Each gruppe As DataRow In mds.DataTable("Person").Rows
                gruppenListe.Add(CStr(gruppe("Personengruppe")))
            Next
            mds.DeleteTable("Mandant")
            mds.DeleteTable("Person")
            '-------------- Alle IDs holen die im Statement auftauchen dürfen ------------------
            Dim personIDs As String
            Dim returnList As New Dictionary(Of String, String)
            If mandanten And gruppen Then
                ' Every client is paired with every group of the whole database, one query per
                ' pair; pairs without persons are dropped below, so only combinations that exist
                ' become entries.
                For Each man As KeyValuePair(Of String, Integer) In MandantListe

                    For Each gr As String In gruppenListe
                        mds.Add("SELECT ID FROM Person WHERE MID=" & man.Value & " AND Personengruppe='" & gr.Replace("'", "''") & "'", "Person", False, Nothing, False)
                        personIDs = " AND PersId in ("
                        For Each pers As DataRow In mds.DataTable("Person").Rows
                            personIDs = personIDs & pers("ID") & ", "
                        Next
                        ' The trailing separator is removed by replacing ", )". Example: persons 4
                        ' and 7 give " AND PersId in (4, 7, )", which becomes " AND PersId in (4,
                        ' 7)".
                        personIDs = (personIDs & ")").Replace(", )", ")")
                        ' An entry with no persons leaves " AND PersId in ()"; such entries are
                        ' left out and produce no rows in the report.
                        If personIDs <> " AND PersId in ()" Then
                            returnList.Add(man.Value & ":" & man.Key & ":" & gr, personIDs)
                        End If
                        mds.DeleteTable("Person")
                    Next
                Next
            Else
                If mandanten = True Then
                    For Each man As KeyValuePair(Of String, Integer) In MandantListe
                        mds.Add("SELECT ID FROM Person WHERE MID=" & man.Value, "Person", False, Nothing, False)
                        personIDs = " AND PersId in ("
                        For Each pers As DataRow In mds.DataTable("Person").Rows
                            personIDs = personIDs & pers("ID") & ", "
                        Next
                        personIDs = (personIDs & ")").Replace(", )", ")")
                        If personIDs <> " AND PersId in ()" Then
                            returnList.Add(man.Value & ":" & man.Key, personIDs)
                        End If
                        mds.DeleteTable("Person")
                    Next

                Else
                    If gruppen = True Then
                        For Each gr As String In gruppenListe
                            mds.Add("SELECT ID FROM Person WHERE Personengruppe='" & gr.Replace("'", "''") & "'", "Person", False, Nothing, False)
                            personIDs = " AND PersId in ("
                            For Each pers As DataRow In mds.DataTable("Person").Rows
                                personIDs = personIDs & pers("ID") & ", "
                            Next
                            personIDs = (personIDs & ")").Replace(", )", ")")
                            If personIDs <> " AND PersId in ()" Then returnList.Add(gr, personIDs)
                            mds.DeleteTable("Person")
                        Next
                    Else
                        ' The single empty pair makes the caller run once with no person
                        ' restriction and with empty client and group values.
                        returnList.Add("", "")
                    End If
                End If
            End If
            mds = Nothing
            Return returnList
        Else
            Return New Dictionary(Of String, String)
        End If
    End Function

    ''' <summary>
    ''' Opens a connection object for the database file at db, using the login helper and the
    ''' provider chosen for that file. Any exception yields Nothing, which each caller tests before
    ''' use.
    ''' </summary>
    Friend Function connect(ByVal db As String) As clsConn
        Try
            Dim cn As clsConn
            Dim login As New clsLogin("admin", hppw(), "", db, getProvider(db), "", False, False)
            cn = login.GetConn
            cn.Provider = getProvider(db)
            cn.SetConn(login.GetConnStr)
            Return cn
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Returns the "ID:Name" part of an entry key from getWhereClause, or "" for the all-data key
    ''' and for a group-only key without a colon. A key that splits into anything other than two or
    ''' three parts, as when a name contains a colon, also gives "".
    ''' </summary>
    Private Function getMandant(entry As KeyValuePair(Of String, String)) As String
        Dim rueckgabewert As String = ""
        If entry.Key <> "" Then 'fall alle
            If entry.Key.Contains(":") Then
                Dim inhalt() As String = entry.Key.Split(":"c)
                If inhalt.Length = 3 Then
                    rueckgabewert = inhalt(0) & ":" & inhalt(1)
                ElseIf inhalt.Length = 2 Then 'nach Mandant Untergliedert
                    rueckgabewert = inhalt(0) & ":" & inhalt(1)
                End If
            Else
                rueckgabewert = ""
            End If
        End If
        Return rueckgabewert
    End Function
    ''' <summary>
    ''' Returns the group part of an entry key: the third part of "ID:Name:Group", "" for a
    ''' client-only key or the all-data key, and the whole key when it has no colon, which is the
    ''' group-only case. Example: "3:Nord:Beamte" gives "Beamte".
    ''' </summary>
    Private Function getGruppe(entry As KeyValuePair(Of String, String)) As String
        Dim rueckgabewert As String = ""
        If entry.Key <> "" Then 'fall alle
            If entry.Key.Contains(":") Then
                Dim inhalt() As String = entry.Key.Split(":"c)
                If inhalt.Length = 3 Then
                    rueckgabewert = inhalt(2)
                ElseIf inhalt.Length = 2 Then 'nach Mandant Untergliedert
                    rueckgabewert = ""
                End If
            Else
                rueckgabewert = entry.Key
            End If
        End If
        Return rueckgabewert
    End Function
    ''' <summary>
    ''' Returns a dsPlanung filled from the base database at dbBestand and its scenario copies s1,
    ''' s2 and s3, or Nothing after a message if the base or a copy cannot be opened or read. sz1 to
    ''' sz3 are only the display names stored in the Global row. useBW switches sums and counts to
    ''' the bwg columns, and gruppen and mandanten choose how the results are split.
    ''' </summary>
    Friend Function doAuswertung(dbBestand As String, sz1 As String, sz2 As String, sz3 As String, pShowStichjahr As Boolean, pAnzJahre As Integer, useBW As Boolean, gruppen As Boolean, mandanten As Boolean) As dsPlanung
        Dim ds As New dsPlanung
        Dim cn As clsConn
        cn = Nothing
        Dim drStichjahr As DataRow
        Dim slash As String
        ' The separator from Path joins directory and year, while the year and the copy's file
        ' name are joined with a literal backslash.
        slash = System.IO.Path.DirectorySeparatorChar
        Dim dr, drNew As DataRow
        dr = Nothing
        anzJahre = pAnzJahre
        showStichJahr = pShowStichjahr
        Dim dtDSRG As DataTable = ds.Tables("RG")
        Dim szDbPfad As String
        szDbPfad = System.IO.Path.GetDirectoryName(dbBestand) & slash
        cn = connect(dbBestand)
        If cn Is Nothing Then
            MsgBox("Fehler beim Öffnen der Bestandsdaten '" & dbBestand & "'", MsgBoxStyle.Exclamation, "HPR Planungsbaustein")
            Return Nothing
        End If
        ' The base database supplies the Richttafel and the fallback year for all three copy
        ' paths.
        Dim mds As New clsMultiDS("select Stichtag, Richttafel from RechengrundlagenAllgemein", "RechengrundlagenAllgemein", cn, False, Nothing, True)
        Dim dtAllg As DataTable = mds.DataTable("RechengrundlagenAllgemein")
        ' dtAllg is reassigned inside each scenario loop, so dtBestand keeps the base database's
        ' table for the s2 and s3 year lookups below.
        Dim dtBestand As DataTable = dtAllg
        Dim sti As Date
        If dtAllg.Rows.Count = 0 Then
            richttafel = ""
            globJahr = Now().Year - 1
        Else
            sti = dtAllg.Rows(0)("Stichtag")
            richttafel = CStr(dtAllg.Rows(0)("Richttafel"))
            globJahr = sti.Year
        End If
        ' The s1 file sits in a subfolder named after the Stichtag year. The year comes from the
        ' stichtags1 syspar entry, or else from the base database's Stichtag, or else it is the
        ' previous calendar year.
        szDbPfad = szDbPfad & slash & getJahrFromStichtag("s1", dtAllg) & "\s1_" & System.IO.Path.GetFileName(dbBestand)
        Dim dt As DataTable = ds.Tables("planung")
        Dim DTprognose As DataTable
        DTprognose = ds.Tables("prognose")
        Dim ersterEintrag As Boolean = True
        Dim mandantGruppeID As New Dictionary(Of String, String)
        ' A missing copy file is skipped without a message and adds nothing for that scenario.
        If My.Computer.FileSystem.FileExists(szDbPfad) Then
            mandantGruppeID = getWhereClause(szDbPfad, mandanten, gruppen)

            ' Each entry is one client, group or client-group pair; all entries write into the
            ' same planung rows, kept apart by their mandant and gruppe values.
            For Each entry As KeyValuePair(Of String, String) In mandantGruppeID
                Dim Mandant As String = getMandant(entry)
                Dim Gruppe As String = getGruppe(entry)
                Try
                    ' This first connection reads the copy's Stichtag into globJahr and the module
                    ' field and, when showStichJahr is set, fetches the perstw sums of the
                    ' Stichtag year for this entry's persons.
                    cn = connect(szDbPfad)
                    If Not cn Is Nothing Then
                        mds = New clsMultiDS("select Stichtag from RechengrundlagenAllgemein", "RechengrundlagenAllgemein", cn, False, Nothing, True)
                        dtAllg = mds.DataTable("RechengrundlagenAllgemein")

                        If dtAllg.Rows.Count = 0 Then
                            globJahr = Now().Year - 1
                        Else
                            stichtag = dtAllg.Rows(0)("Stichtag")
                            globJahr = stichtag.Year
                        End If
                        If showStichJahr Then
                            ' The query groups by stichtag, so drStichjahr is the first group of
                            ' that year, or Nothing when the year has no perstw rows;
                            ' addAnzPersonen counts the Stichtag year only when it is not Nothing.
                            mds.Add("select sum(twg) as TWG ,sum(bwg)as BWG, sum(zufTw) as zufTW ,sum(zufBw)as zufBW ,stichtag from perstw where Year(stichtag)=" & getJahrFromStichtag("s1", dtAllg) & getNotArchivedPersons(cn) & entry.Value & " group by stichtag", "perstw", False, Nothing, False)
                            If mds.DataTable("perstw").Rows.Count > 0 Then
                                drStichjahr = mds.DataTable("perstw").Rows(0)
                            Else
                                drStichjahr = Nothing
                            End If
                        Else
                            drStichjahr = Nothing
                        End If
                        mds = Nothing
                    End If
                Catch ex As Exception
                    ' Any failure here ends the whole evaluation and returns Nothing, dropping the
                    ' rows already added.
                    MsgBox("Fehler beim Öffnen der Bestandsdaten': " & ex.Message, MsgBoxStyle.Exclamation, "HPR Planungsbaustein")
                    Return Nothing
                End Try

                Try
                    If System.IO.File.Exists(szDbPfad) Then
                        ' A second connection does the writes; the Finally block closes it before
                        ' the next entry.
                        cn = connect(szDbPfad)
                        If Not cn Is Nothing Then

                            ' Both calls use the code "bc", so scenario s1 fills the bc columns:
                            ' first the isanw=-1 rows into the Aktive columns, then the isanw=0
                            ' rows into the LE columns, both also into bc itself.
                            addZuf(cn, dt, ds.planungDiag, "bc", drStichjahr, True, useBW, Mandant, Gruppe, entry.Value)
                            addZuf(cn, dt, ds.planungDiag, "bc", drStichjahr, False, useBW, Mandant, Gruppe, entry.Value)
                            addAnzPersonen(cn, dt, drStichjahr, "bc", useBW, Mandant, Gruppe, entry.Value)
                            ' Forecast and calculation-basis rows do not depend on client or
                            ' group, so they are added once per copy, with its first entry.
                            If ersterEintrag Then
                                addPrognose(cn, DTprognose, "s1")
                                addRG(cn, dtDSRG, "s1")
                            End If
                        End If
                    End If
                Catch ex As Exception
                    MsgBox("Fehler beim Öffnen der Datenbank': " & ex.Message, MsgBoxStyle.Exclamation, "HPR Planungsbaustein")
                    Return Nothing
                Finally
                    If Not cn Is Nothing Then
                        If Not cn.isClosed Then cn.CloseConn()
                    End If
                    cn = Nothing
                End Try
                If ersterEintrag Then ersterEintrag = False
            Next

        End If


        ' Example: C:\Daten\bestand.mdb with year 2023 gives C:\Daten\2023\s2_bestand.mdb. Without
        ' a stichtags2 syspar entry the year comes from the base database's Stichtag, as for s1.
        szDbPfad = System.IO.Path.GetDirectoryName(dbBestand) & slash & getJahrFromStichtag("s2", dtBestand) & "\s2_" & System.IO.Path.GetFileName(dbBestand)

        ' Reset so the s2 copy also adds its forecast and RG rows with its first entry.
        ersterEintrag = True
        If My.Computer.FileSystem.FileExists(szDbPfad) Then
            mandantGruppeID = getWhereClause(szDbPfad, mandanten, gruppen)
            For Each entry As KeyValuePair(Of String, String) In mandantGruppeID
                Dim Mandant As String = getMandant(entry)
                Dim Gruppe As String = getGruppe(entry)
                Try
                    cn = connect(szDbPfad)
                    If Not cn Is Nothing Then
                        mds = New clsMultiDS("select Stichtag from RechengrundlagenAllgemein", "RechengrundlagenAllgemein", cn, False, Nothing, True)
                        dtAllg = mds.DataTable("RechengrundlagenAllgemein")

                        If dtAllg.Rows.Count = 0 Then
                            globJahr = Now().Year - 1
                        Else
                            stichtag = dtAllg.Rows(0)("Stichtag")
                            globJahr = stichtag.Year
                        End If
                        If showStichJahr Then
                            mds.Add("select sum(twg) as TWG ,sum(bwg)as BWG, sum(zufTw) as zufTW ,sum(zufBw)as zufBW ,stichtag from perstw where Year(stichtag)=" & getJahrFromStichtag("s2", dtAllg) & getNotArchivedPersons(cn) & entry.Value & " group by stichtag", "perstw", False, Nothing, False)
                            If mds.DataTable("perstw").Rows.Count > 0 Then
                                drStichjahr = mds.DataTable("perstw").Rows(0)
                            Else
                                drStichjahr = Nothing
                            End If
                        Else
                            drStichjahr = Nothing
                        End If
                        mds = Nothing
                    End If
                Catch ex As Exception
                    MsgBox("Fehler beim Öffnen der Bestandsdaten': " & ex.Message, MsgBoxStyle.Exclamation, "HPR Planungsbaustein")
                    Return Nothing
                End Try

                Try
                    If System.IO.File.Exists(szDbPfad) Then
                        cn = connect(szDbPfad)
                        If Not cn Is Nothing Then

                            ' Same sequence as for s1, writing into the wc columns.
                            addZuf(cn, dt, ds.planungDiag, "wc", drStichjahr, True, useBW, Mandant, Gruppe, entry.Value)
                            addZuf(cn, dt, ds.planungDiag, "wc", drStichjahr, False, useBW, Mandant, Gruppe, entry.Value)
                            addAnzPersonen(cn, dt, drStichjahr, "wc", useBW, Mandant, Gruppe, entry.Value)
                            If ersterEintrag Then
                                addPrognose(cn, DTprognose, "s2")
                                addRG(cn, dtDSRG, "s2")
                            End If
                        End If
                    End If
                Catch ex As Exception
                    MsgBox("Fehler beim Öffnen der Datenbank': " & ex.Message, MsgBoxStyle.Exclamation, "HPR Planungsbaustein")
                    Return Nothing
                Finally
                    If Not cn Is Nothing Then
                        If Not cn.isClosed Then cn.CloseConn()
                    End If
                    cn = Nothing
                End Try
                If ersterEintrag Then ersterEintrag = False
            Next
        End If
        ' The s3 copy sits in the same kind of year folder and fills the rc columns.
        szDbPfad = System.IO.Path.GetDirectoryName(dbBestand) & slash & getJahrFromStichtag("s3", dtBestand) & "\s3_" & System.IO.Path.GetFileName(dbBestand)

        ersterEintrag = True
        If My.Computer.FileSystem.FileExists(szDbPfad) Then
            mandantGruppeID = getWhereClause(szDbPfad, mandanten, gruppen)
            For Each entry As KeyValuePair(Of String, String) In mandantGruppeID
                Dim Mandant As String = getMandant(entry)
                Dim Gruppe As String = getGruppe(entry)
                Try
                    cn = connect(szDbPfad)
                    If Not cn Is Nothing Then
                        mds = New clsMultiDS("select Stichtag from RechengrundlagenAllgemein", "RechengrundlagenAllgemein", cn, False, Nothing, True)
                        dtAllg = mds.DataTable("RechengrundlagenAllgemein")

                        If dtAllg.Rows.Count = 0 Then
                            globJahr = Now().Year - 1
                        Else
                            stichtag = dtAllg.Rows(0)("Stichtag")
                            globJahr = stichtag.Year
                        End If

                        If showStichJahr Then
                            mds.Add("select sum(twg) as TWG ,sum(bwg)as BWG, sum(zufTw) as zufTW ,sum(zufBw)as zufBW ,stichtag from perstw where Year(stichtag)=" & getJahrFromStichtag("s3", dtAllg) & getNotArchivedPersons(cn) & entry.Value & " group by stichtag", "perstw", False, Nothing, False)
                            If mds.DataTable("perstw").Rows.Count > 0 Then
                                drStichjahr = mds.DataTable("perstw").Rows(0)
                            Else
                                drStichjahr = Nothing
                            End If
                        Else
                            drStichjahr = Nothing
                        End If
                        mds = Nothing
                    End If
                Catch ex As Exception
                    MsgBox("Fehler beim Öffnen der Bestandsdaten': " & ex.Message, MsgBoxStyle.Exclamation, "HPR Planungsbaustein")
                    Return Nothing
                End Try

                Try
                    If System.IO.File.Exists(szDbPfad) Then
                        cn = connect(szDbPfad)
                        If Not cn Is Nothing Then

                            ' Here the isanw=0 pass runs before the isanw=-1 pass; both add into
                            ' the same rows, so the sums end the same as with the other order.
                            addZuf(cn, dt, ds.planungDiag, "rc", drStichjahr, False, useBW, Mandant, Gruppe, entry.Value)

                            addZuf(cn, dt, ds.planungDiag, "rc", drStichjahr, True, useBW, Mandant, Gruppe, entry.Value)
                            addAnzPersonen(cn, dt, drStichjahr, "rc", useBW, Mandant, Gruppe, entry.Value)
                            If ersterEintrag Then
                                addPrognose(cn, DTprognose, "s3")
                                addRG(cn, dtDSRG, "s3")
                            End If
                        End If
                    End If
                Catch ex As Exception
                    MsgBox("Fehler beim Öffnen der Datenbank': " & ex.Message, MsgBoxStyle.Exclamation, "HPR Planungsbaustein")
                    Return Nothing
                Finally
                    If Not cn Is Nothing Then
                        If Not cn.isClosed Then cn.CloseConn()
                    End If
                    cn = Nothing
                End Try
                If ersterEintrag Then ersterEintrag = False
            Next
        End If

        dtDSRG = Nothing
        DTprognose = Nothing
        ' The averages need all three scenarios' values in place, so they are computed after the
        ' last copy.
        addDurchschnitt(dt)
        dt = ds.Tables("zugang")
        ' zugang rows come from privConn, not from the scenario copies, so they are added once
        ' however many scenarios exist; only rows with a positive anzahl are taken, ordered by
        ' jahr.
        mds = New clsMultiDS("select * from zugang where not anzahl is null and anzahl>0 order by jahr", "zugang", privConn, False, Nothing, False)
        Dim dt2 As DataTable = mds.DataTable("zugang")

        For Each dr In dt2.Rows
            drNew = dt.NewRow
            dt.Rows.Add(drNew)
            drNew("sz") = dr("sz")
            drNew("anzahl") = dr("anzahl")
            drNew("jahr") = dr("jahr")
            drNew("geschl") = dr("geschl")
            drNew("alterx") = dr("alterx")
            drNew("besoldungsGruppe") = dr("besoldungsGruppe")
            drNew("laufBahn") = dr("laufBahn")
            drNew("famZuschlag") = dr("famZuschlag")
            drNew("zulage") = dr("zulage")
            drNew("personengruppe") = dr("personengruppe")
            drNew("betrag") = dr("betrag")
            ' Concatenating with "" turns DBNull into "", so a missing or empty recht becomes BEA.
            If dr("recht") & "" = "" Then
                drNew("recht") = "BEA"
            Else
                drNew("recht") = dr("recht")
            End If
            drNew("AR") = dr("AR")
            drNew("iR") = dr("iR")
            drNew("hR") = dr("HR")

        Next
        ' The single Global row carries the scenario names and globJahr, which at this point is
        ' the Stichtag year read last.
        Dim dtE As DataTable = ds.Tables("Global")
        drNew = dtE.NewRow
        drNew("szenario1Name") = sz1
        drNew("szenario2Name") = sz2
        drNew("szenario3Name") = sz3
        drNew("stichtag") = globJahr
        dtE.Rows.Add(drNew)
        Return ds
    End Function
    ''' <summary>
    ''' Builds a filter that removes persons of archived clients: it collects the IDs of all persons
    ''' whose client has archiviert=1 and returns them in a NOT IN clause. Example: persons 5 and 9
    ''' give " AND NOT PersId IN (5, 9)". With none it returns "", so callers can append the result
    ''' without a check. It runs one query per archived client on every call.
    ''' </summary>
    Private Function getNotArchivedPersons(cn As clsConn) As String
        Dim ids As String
        Dim mds = New clsMultiDS("SELECT id FROM Mandant WHERE archiviert=1", "Mandant", cn, False, Nothing, False)
        ids = "("
        For Each dr As DataRow In mds.DataTable("Mandant").Rows
            mds.Add("SELECT id FROM Person WHERE MID=" & dr("id"), "Person", False, Nothing, False)
            For Each pers As DataRow In mds.DataTable("Person").Rows
                ids = ids & pers("id") & ", "
            Next
            mds.DeleteTable("Person")
        Next
        mds.DeleteTable("Mandant")
        mds = Nothing
        ids = (ids & ")").Replace(", )", ")")
        If ids.Trim = "()" Then
            Return ""
        Else
            Return " AND NOT PersId IN " & ids
        End If
    End Function
    ''' <summary>
    ''' Fills the forward mean columns bc5, wc5, rc5, bc10, wc10 and rc10 on the planung rows after
    ''' all scenarios have written bc, wc and rc.
    ''' </summary>
    Private Sub addDurchschnitt(dtDSP As DataTable)
        Dim dv As DataView = dtDSP.DefaultView
        ' The filter is cleared because addAnzPersonen leaves the shared DefaultView filtered on
        ' its last year, client and group; without this the loop would see only that row.
        dv.RowFilter = ""
        ' Sorting is by client, group and Jahr, so when results are split by client or group each
        ' client's and group's rows follow one another year by year.
        dv.Sort = "mandant, gruppe, Jahr"
        Dim x As Integer
        ' Sums are Single; each read of bc, wc or rc relies on addZuf or addAnzPersonen having set
        ' these to 0 on row creation, because a DBNull there would throw and end the loop.
        Dim rsuma10, rsuma5, wsuma10, wsuma5, bsuma10, bsuma5 As Single
        Try
            ' The averages look forward: row x gets the mean of rows x to x+4 and of rows x to
            ' x+9, when row x+9 belongs to the same client and group. The loop stops at Count-10 so
            ' every row it reads exists. With 15 rows of a client and group only its first 6 rows
            ' get averages, and with fewer than 10 rows none do.
            For x = 0 To dv.Count - 10
                ' Example: bc values 10 to 100 in steps of 10 on rows x to x+9 give bc5 = 30 and
                ' bc10 = 55.
                If dv.Item(x)("mandant") & "" <> dv.Item(x + 9)("mandant") & "" OrElse dv.Item(x)("gruppe") & "" <> dv.Item(x + 9)("gruppe") & "" Then Continue For
                rsuma5 = dv.Item(x)("rc")
                rsuma5 = rsuma5 + dv.Item(x + 1)("rc")
                rsuma5 = rsuma5 + dv.Item(x + 2)("rc")
                rsuma5 = rsuma5 + dv.Item(x + 3)("rc")
                rsuma5 = rsuma5 + dv.Item(x + 4)("rc")
                dv.Item(x)("rc5") = rsuma5 / 5
                wsuma5 = dv.Item(x)("wc")
                wsuma5 = wsuma5 + dv.Item(x + 1)("wc")
                wsuma5 = wsuma5 + dv.Item(x + 2)("wc")
                wsuma5 = wsuma5 + dv.Item(x + 3)("wc")
                wsuma5 = wsuma5 + dv.Item(x + 4)("wc")
                dv.Item(x)("wc5") = wsuma5 / 5
                bsuma5 = dv.Item(x)("bc")
                bsuma5 = bsuma5 + dv.Item(x + 1)("bc")
                bsuma5 = bsuma5 + dv.Item(x + 2)("bc")
                bsuma5 = bsuma5 + dv.Item(x + 3)("bc")
                bsuma5 = bsuma5 + dv.Item(x + 4)("bc")
                dv.Item(x)("bc5") = bsuma5 / 5
                ' The 10-year sums reuse the 5-year sums and add rows x+5 to x+9.
                rsuma10 = rsuma5 + dv.Item(x + 5)("rc")
                rsuma10 = rsuma10 + dv.Item(x + 6)("rc")
                rsuma10 = rsuma10 + dv.Item(x + 7)("rc")
                rsuma10 = rsuma10 + dv.Item(x + 8)("rc")
                rsuma10 = rsuma10 + dv.Item(x + 9)("rc")
                dv.Item(x)("rc10") = rsuma10 / 10
                wsuma10 = wsuma5 + dv.Item(x + 5)("wc")
                wsuma10 = wsuma10 + dv.Item(x + 6)("wc")
                wsuma10 = wsuma10 + dv.Item(x + 7)("wc")
                wsuma10 = wsuma10 + dv.Item(x + 8)("wc")
                wsuma10 = wsuma10 + dv.Item(x + 9)("wc")
                dv.Item(x)("wc10") = wsuma10 / 10
                bsuma10 = bsuma5 + dv.Item(x + 5)("bc")
                bsuma10 = bsuma10 + dv.Item(x + 6)("bc")
                bsuma10 = bsuma10 + dv.Item(x + 7)("bc")
                bsuma10 = bsuma10 + dv.Item(x + 8)("bc")
                bsuma10 = bsuma10 + dv.Item(x + 9)("bc")
                dv.Item(x)("bc10") = bsuma10 / 10
            Next
        Catch ex As Exception
            ' An error stops the loop, so later rows keep empty averages; the message is
            ' informational and the caller continues.
            MsgBox("Fehler in Zeile 367: " & ex.Message, MsgBoxStyle.Information, "HPR Planungsbaustein")
        End Try
        ' The rows stay in Jahr order for the report.
        dv.Sort = "Jahr"
    End Sub

    ''' <summary>
    ''' Adds one row of calculation bases for scenario sz from the open copy. It first sets values
    ''' from the current template, fixed defaults or syspar entries, then overwrites them with the
    ''' first row of Rechengrundlagen for that template and of RechengrundlagenAllgemein where those
    ''' exist. Last it sets a notice text from the resulting Richttafel name.
    ''' </summary>
    Private Sub addRG(cn As clsConn, dtDSRG As DataTable, sz As String)
        '#####holt die Rechengrundlagen für verfahren######
        Dim vorlage As String = getAktVorlage(cn)
        Dim mds As New clsMultiDS("select * from RGVorlagen where vorlage='" & Replace(vorlage, "'", "''") & "'", "RGVorlagen", cn, False, Nothing, True)
        Dim dtRGV As DataTable = mds.DataTable("RGVorlagen")
        Dim dvRGV As DataView = dtRGV.DefaultView

        Dim drR = dtDSRG.NewRow
        dtDSRG.Rows.Add(drR)
        drR("sz") = sz
        drR("verfahren") = vorlage
        ' For the template in vorlageESTGSAVE fixed values are used and RGVorlagen is not
        ' consulted; flEndAlter and flWert are then left to the addData calls below.
        If vorlage = vorlageESTGSAVE Then
            drR("Rechenzins") = "6"
            drR("Gehaltstrend") = 0
            drR("Rententrend") = 0
            drR("FluktuationVariante") = "Keine"
        Else
            ' Each RowFilter replaces the previous one, and the first matching row's wert is
            ' taken; a missing code leaves Rechenzins unset while the two trends default to 0.
            dvRGV.RowFilter = "Code='RechnungsZinsVers'"
            If dvRGV.Count > 0 Then drR("Rechenzins") = dvRGV(0)("wert")
            dvRGV.RowFilter = "Code='Gehaltstrent'"
            If dvRGV.Count > 0 Then
                drR("Gehaltstrend") = dvRGV(0)("wert")
            Else
                drR("Gehaltstrend") = 0
            End If
            dvRGV.RowFilter = "Code='Rententrent'"
            If dvRGV.Count > 0 Then
                drR("Rententrend") = dvRGV(0)("wert")
            Else
                drR("Rententrend") = 0
            End If
            drR("FluktuationVariante") = getSysParCN("FluktuationVariante", "Keine", cn)
            drR("flEndAlter") = getSysParCN("flEndAlter", "40", cn)
            drR("flWert") = getSysParCN("flWert", "5", cn)
        End If
        drR("renteAb") = getSysParCN("RenteAb", "G", cn)
        drR("bundesland") = getSysParCN("bundesland", "", cn)
        drR("besTab") = getSysParCN("besTab", "", cn)
        drR("richttafel") = richttafel

        ' Both tables join the same multi-dataset; addData reads row 0 of each.
        mds.Add("SELECT * FROM Rechengrundlagen WHERE Bewertungsverfahren='" & Replace(vorlage, "'", "''") & "'", "Rechengrundlagen", False, Nothing, False)
        mds.Add("SELECT * FROM RechengrundlagenAllgemein", "RechengrundlagenAllgemein", False, Nothing, False)
        ' These run after the defaults, so any value found in the copy's tables wins, also over
        ' the fixed values of the vorlageESTGSAVE branch.
        addData(mds, "Rechengrundlagen", "Bewertungsverfahren", drR, "verfahren")
        addData(mds, "Rechengrundlagen", "RechnungsZinsVers", drR, "Rechenzins")
        addData(mds, "Rechengrundlagen", "Rententrend", drR, "Rententrend")
        addData(mds, "Rechengrundlagen", "Gehaltstrend", drR, "Gehaltstrend")
        addData(mds, "Rechengrundlagen", "FluktuationVariante", drR, "FluktuationVariante")
        addData(mds, "Rechengrundlagen", "flEndAlter", drR, "flEndAlter")
        addData(mds, "Rechengrundlagen", "flWert", drR, "flWert")

        addData(mds, "RechengrundlagenAllgemein", "RenteAb", drR, "renteAb")
        addData(mds, "RechengrundlagenAllgemein", "Bundesland", drR, "bundesland")
        addData(mds, "RechengrundlagenAllgemein", "besTab", drR, "besTab")
        addData(mds, "RechengrundlagenAllgemein", "Richttafel", drR, "richttafel")

        ' Three known table names map to a fixed notice text; any other name, including "", is
        ' shown as it stands.
        Select Case drR("richttafel") & ""
            Case "Heubeck2018G"
                drR("heubeckHinweis") = "Berechnet unter Verwendung der (c) Richttafeln 2018 G von Klaus Heubeck - Lizenz Heubeck Richttafeln-GmbH,Köln"
            Case "Heubeck2005G"
                drR("heubeckHinweis") = "Berechnet unter Verwendung der (c) Richttafeln 2005 G von Klaus Heubeck - Lizenz Heubeck Richttafeln-GmbH,Köln"
            Case "Heubeck1998"
                drR("heubeckHinweis") = "Berechnet unter Verwendung der (c) Richttafeln 1998 von Klaus Heubeck - Lizenz Heubeck Richttafeln-GmbH,Köln"
            Case Else
                drR("heubeckHinweis") = drR("richttafel")
        End Select

    End Sub

    ''' <summary>
    ''' Copies row 0 of the named table's column into row(item) as text, with DBNull becoming "". A
    ''' missing table, an empty table or a missing column throws inside and is ignored, so row(item)
    ''' keeps whatever it held before.
    ''' </summary>
    Private Sub addData(mds As clsMultiDS, table As String, column As String, row As DataRow, item As String)
        Try
            row(item) = "" & mds.DataTable(table).Rows(0)(column)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Counts persons per year in the copy behind cn and stores the counts in the sz-prefixed
    ''' anzAktive and anzLE columns of the planung rows for this client and group, creating rows
    ''' that do not exist yet. Unlike addZuf it joins person, so it can also filter by client ID and
    ''' group; where still carries getWhereClause's person IDs.
    ''' </summary>
    Private Sub addAnzPersonen(cn As clsConn, dtDSP As DataTable,
                               drStichjahr As DataRow, sz As String, useBW As Boolean,
                               mandant As String, gruppe As String, where As String)
        Dim drRet, dr As DataRow
        ' The year comes from the scenario's stichtag syspar entry, or else from the copy's Stichtag.
        Dim dtd As DataTable = New clsMultiDS("select Stichtag from RechengrundlagenAllgemein", "RechengrundlagenAllgemein", cn, False, Nothing, True).DataTable("RechengrundlagenAllgemein")
        Dim stichJahr As Integer = getJahrFromStichtag(sz, dtd)
        Dim mandantGruppe As String = ""
        ' The client ID is the part before the first colon of the "ID:Name" key, so "3:Nord" adds
        ' " AND mid=3".
        If mandant.Trim <> "" Then mandantGruppe = " AND mid=" & mandant.Split(":"c)(0)
        If gruppe.Trim <> "" Then mandantGruppe = mandantGruppe & " AND Personengruppe='" & gruppe.Replace("'", "''") & "'"

        Try
            ' Active counts need a positive twg, or a positive bwg when useBW is set; the second
            ' query always uses bwg.
            Dim bwcondition As String = ""
            If useBW = True Then
                bwcondition = "bwg>0"
            Else
                bwcondition = "twg>0"
            End If
            '#Isanw kann True oder False sein  ; mixed Wert (AL,BL,AR,BR) ist M bei perstw
            Dim dv As DataView = dtDSP.DefaultView
            ' The window runs from stichJahr to stichJahr+anzJahre-1 and takes only isanw True;
            ' count(*) comes back under the name PERSID.
            Dim mds As New clsMultiDS("Select count(*) as PERSID,stichtag from perstw inner join person on perstw.persid=person.id where " & bwcondition & " AND year(stichtag) >= " & stichJahr & " AND year(stichtag) < " & (stichJahr + anzJahre) & " AND isanw=True" & getNotArchivedPersons(cn) & where & mandantGruppe & " group by stichtag", "perstw", cn, False, Nothing, True)
            dtd = mds.DataTable("perstw")
            For Each dr In dtd.Rows
                Dim stichtag As Date = dr("stichtag")
                Dim jahr As Integer = stichtag.Year
                ' The Stichtag year itself counts only when doAuswertung found perstw sums for it,
                ' which needs showStichJahr; later years always count. Example: stichJahr 2023
                ' without drStichjahr fills 2024 onward.
                If jahr > stichJahr Or (jahr = stichJahr And drStichjahr IsNot Nothing) Then
                    dv.RowFilter = "jahr=" & jahr & " AND mandant='" & mandant.Replace("'", "''") & "' AND gruppe='" & gruppe.Replace("'", "''") & "'"
                    If dv.Count = 0 Then
                        drRet = dtDSP.NewRow
                        dtDSP.Rows.Add(drRet)
                        drRet("jahr") = jahr : drRet("mandant") = mandant : drRet("gruppe") = gruppe
                        drRet("wc") = 0
                        drRet("bc") = 0
                        drRet("rc") = 0
                        ' A later scenario's addZuf adds into these columns as well.
                        For Each c As String In {"wcLE", "bcLE", "rcLE", "wcAktive", "bcAktive", "rcAktive", "rstwc", "rstbc", "rstrc",
                                                 "rstwcLE", "rstbcLE", "rstrcLE", "rstwcAktive", "rstbcAktive", "rstrcAktive"}
                            drRet(c) = 0
                        Next
                    Else
                        ' An existing row for the same year, client and group, usually made by
                        ' addZuf, receives the count.
                        drRet = dv(0).Row
                    End If
                    ' With sz "bc" this writes the bcanzAktive column.
                    drRet(sz & "anzAktive") = dr("PERSID")
                End If
            Next
            ' The second pass counts the rows with isanw False into the anzLE column, using the
            ' same window and filters.
            mds = New clsMultiDS("Select count(*) as PERSID,stichtag from perstw inner join person on perstw.persid=person.id where bwg>0 AND year(stichtag) >= " & stichJahr & " AND year(stichtag) < " & (stichJahr + anzJahre) & " AND isanw=False" & getNotArchivedPersons(cn) & where & mandantGruppe & " group by stichtag", "perstw", cn, False, Nothing, True)
            dtd = mds.DataTable("perstw")
            For Each dr In dtd.Rows
                Dim stichtag As Date = dr("stichtag")
                Dim jahr As Integer = stichtag.Year
                If jahr > stichJahr Or (jahr = stichJahr And drStichjahr IsNot Nothing) Then
                    dv.RowFilter = "jahr=" & jahr & " AND mandant='" & mandant.Replace("'", "''") & "' AND gruppe='" & gruppe.Replace("'", "''") & "'"
                    If dv.Count = 0 Then
                        drRet = dtDSP.NewRow
                        dtDSP.Rows.Add(drRet)
                        drRet("jahr") = jahr : drRet("mandant") = mandant : drRet("gruppe") = gruppe
                        drRet("wc") = 0
                        drRet("bc") = 0
                        drRet("rc") = 0
                        ' A later scenario's addZuf adds into these columns as well.
                        For Each c As String In {"wcLE", "bcLE", "rcLE", "wcAktive", "bcAktive", "rcAktive", "rstwc", "rstbc", "rstrc",
                                                 "rstwcLE", "rstbcLE", "rstrcLE", "rstwcAktive", "rstbcAktive", "rstrcAktive"}
                            drRet(c) = 0
                        Next
                    Else
                        drRet = dv(0).Row
                    End If
                    drRet(sz & "anzLE") = dr("PERSID")
                End If
            Next
            Return
        Catch ex As Exception
            ' Any failure shows a message asking for a program update and keeps the counts already
            ' written; doAuswertung carries on.
            MsgBox("Die Anzahl Personen kann nicht ermittelt werden. Bitte aktualisieren Sie HPR 5 auf die aktuelle Version", MsgBoxStyle.Information, "HPR Planungsbaustein")
        End Try
    End Sub
    ''' <summary>
    ''' Adds per-year sums from the copy's perstw into the planung rows, in columns named by sz, and
    ''' into the planungDiag rows for this client and group. isAnw chooses the isanw=-1 or isanw=0
    ''' rows and with them the Aktive or LE column suffix. Values are added, not assigned, so both
    ''' passes and several entries sharing a row accumulate.
    ''' </summary>
    Private Sub addZuf(cn As clsConn, dtDSP As DataTable, dtDiag As DataTable, sz As String, drStichtag As DataRow, isAnw As Boolean, useBW As Boolean, mandant As String, gruppe As String, where As String)
        Dim drNew As DataRow
        Dim drNewDiag As DataRow
        ' The year comes from this scenario's stichtag syspar entry, or else from the copy's Stichtag.
        Dim dtd As DataTable = New clsMultiDS("select Stichtag from RechengrundlagenAllgemein", "RechengrundlagenAllgemein", cn, False, Nothing, True).DataTable("RechengrundlagenAllgemein")
        Dim dv As DataView = dtDSP.DefaultView
        Dim dvDiag As DataView = dtDiag.DefaultView
        Dim stichJahr As Integer = getJahrFromStichtag(sz, dtd)
        Dim mds As clsMultiDS
        Dim spaltenSuffix As String
        Dim jahr As Integer
        Dim sqlTWG, sqlZufTW As String
        ' With useBW the TW sums are replaced by 0, so below every result row takes the BW branch.
        If useBW Then
            sqlTWG = " 0 as TWG"
            sqlZufTW = " 0 as zufTW"
        Else
            sqlTWG = "sum(twg) as TWG"
            sqlZufTW = "sum(zufTw) as zufTW"
        End If
        If isAnw Then
            ' isanw=-1 selects the rows that addAnzPersonen reaches with isanw=True, and 0 selects
            ' the others. The window covers stichJahr to stichJahr+anzJahre-1, so 2023 and 15 give
            ' 2023 to 2037.
            mds = New clsMultiDS("select " & sqlTWG & " ,sum(bwg)as BWG, " & sqlZufTW & " ,sum(zufBw)as zufBW ,stichtag from perstw where isanw=-1 AND year(stichtag) >= " & stichJahr & " AND year(stichtag) < " & (stichJahr + anzJahre) & " AND not zufBW is null " & getNotArchivedPersons(cn) & where & " group by stichtag", "perstw", cn, False, Nothing, True)
            spaltenSuffix = "Aktive"
        Else
            mds = New clsMultiDS("select " & sqlTWG & " ,sum(bwg)as BWG, " & sqlZufTW & ",sum(zufBw)as zufBW ,stichtag from perstw where isanw=0 AND year(stichtag) >= " & stichJahr & " AND year(stichtag) < " & (stichJahr + anzJahre) & " AND not zufBW is null " & getNotArchivedPersons(cn) & where & " group by stichtag", "perstw", cn, False, Nothing, True)
            spaltenSuffix = "LE"
        End If

        ' One result row per stichtag date; two dates in the same year land in the same planung
        ' row and add up.
        dtd = mds.DataTable("perstw")

        For Each dr As DataRow In dtd.Rows
            Dim Datum As Date = dr("stichtag")
            jahr = Datum.Year

            ' The Stichtag year is written only when showStichJahr is set; later years are always
            ' written.
            If jahr = stichJahr Then

                If showStichJahr Then
                    dv.RowFilter = "jahr=" & jahr & " AND mandant='" & mandant.Replace("'", "''") & "' AND gruppe='" & gruppe.Replace("'", "''") & "'"
                    dvDiag.RowFilter = "jahr=" & jahr & " AND mandant='" & mandant.Replace("'", "''") & "' AND gruppe='" & gruppe.Replace("'", "''") & "'"
                    ' A new row starts all counters at 0 because the additions below would fail on
                    ' DBNull.
                    If dv.Count = 0 Then
                        drNew = dtDSP.NewRow
                        dtDSP.Rows.Add(drNew)
                        drNew("wc") = 0
                        drNew("bc") = 0
                        drNew("rc") = 0
                        drNew("wcLE") = 0
                        drNew("bcLE") = 0
                        drNew("rcLE") = 0
                        drNew("wcAktive") = 0
                        drNew("bcAktive") = 0
                        drNew("rcAktive") = 0
                        drNew("rstwc") = 0
                        drNew("rstbc") = 0
                        drNew("rstrc") = 0
                        drNew("rstwcLE") = 0
                        drNew("rstbcLE") = 0
                        drNew("rstrcLE") = 0
                        drNew("rstwcAktive") = 0
                        drNew("rstbcAktive") = 0
                        drNew("rstrcAktive") = 0
                        drNew("bcAnzLE") = 0
                        drNew("bcAnzAktive") = 0
                        drNew("wcAnzLE") = 0
                        drNew("wcAnzAktive") = 0
                        drNew("rcAnzLE") = 0
                        drNew("rcAnzAktive") = 0
                    Else
                        drNew = dv(0).Row
                    End If
                    ' The diagram table keeps only the three scenario totals per year, client and
                    ' group.
                    If dvDiag.Count = 0 Then
                        drNewDiag = dtDiag.NewRow
                        dtDiag.Rows.Add(drNewDiag)
                        drNewDiag("wc") = 0
                        drNewDiag("bc") = 0
                        drNewDiag("rc") = 0
                    Else
                        drNewDiag = dvDiag(0).Row
                    End If
                    drNew("jahr") = jahr
                    drNewDiag("jahr") = jahr
                    drNew("jahrCSTR") = jahr.ToString()
                    drNewDiag("jahrCSTR") = jahr.ToString()

                    drNew("stichtag") = stichJahr
                    ' The TW figures are used unless zufTW is missing or 0; then zufBW and BWG are
                    ' used, and a missing zufBW adds nothing. Example for sz "bc" with isAnw True:
                    ' zufTW 120 and TWG 3000 add 120 to bc and bcAktive and 3000 to rstbc and
                    ' rstbcAktive.
                    If dr("zufTW") Is DBNull.Value OrElse dr("zufTW") = 0 Then
                        If dr("zufBW") IsNot DBNull.Value Then
                            drNew(sz) = drNew(sz) + dr("zufBW")
                            drNewDiag(sz) = drNewDiag(sz) + dr("zufBW")
                            drNew(sz & spaltenSuffix) = drNew(sz & spaltenSuffix) + dr("zufBW")

                            drNew("rst" & sz) = drNew("rst" & sz) + dr("BWG")
                            drNew("rst" & sz & spaltenSuffix) = drNew("rst" & sz & spaltenSuffix) + dr("BWG")
                        End If
                    Else
                        drNew(sz) = drNew(sz) + dr("zufTW")
                        drNewDiag(sz) = drNewDiag(sz) + dr("zufTW")
                        drNew(sz & spaltenSuffix) = drNew(sz & spaltenSuffix) + dr("zufTW")

                        drNew("rst" & sz) = drNew("rst" & sz) + dr("TWG")
                        drNew("rst" & sz & spaltenSuffix) = drNew("rst" & sz & spaltenSuffix) + dr("TWG")
                    End If
                    drNew("mandant") = mandant 'Setzen der Mandanten-ID
                    drNewDiag("mandant") = mandant 'Setzen der Mandanten-ID
                    drNew("gruppe") = gruppe 'Setzen der Personengruppe
                    drNewDiag("gruppe") = gruppe 'Setzen der Personengruppe
                End If
            Else
                ' Later years follow the same steps without the showStichJahr condition.
                dv.RowFilter = "jahr=" & jahr & " AND mandant='" & mandant.Replace("'", "''") & "' AND gruppe='" & gruppe.Replace("'", "''") & "'"
                dvDiag.RowFilter = "jahr=" & jahr & " AND mandant='" & mandant.Replace("'", "''") & "' AND gruppe='" & gruppe.Replace("'", "''") & "'"
                If dv.Count = 0 Then
                    drNew = dtDSP.NewRow
                    dtDSP.Rows.Add(drNew)
                    drNew("wc") = 0
                    drNew("bc") = 0
                    drNew("rc") = 0
                    drNew("wcLE") = 0
                    drNew("bcLE") = 0
                    drNew("rcLE") = 0
                    drNew("wcAktive") = 0
                    drNew("bcAktive") = 0
                    drNew("rcAktive") = 0
                    drNew("rstwc") = 0
                    drNew("rstbc") = 0
                    drNew("rstrc") = 0
                    drNew("rstwcLE") = 0
                    drNew("rstbcLE") = 0
                    drNew("rstrcLE") = 0
                    drNew("rstwcAktive") = 0
                    drNew("rstbcAktive") = 0
                    drNew("rstrcAktive") = 0
                    drNew("bcAnzLE") = 0
                    drNew("bcAnzAktive") = 0
                    drNew("wcAnzLE") = 0
                    drNew("wcAnzAktive") = 0
                    drNew("rcAnzLE") = 0
                    drNew("rcAnzAktive") = 0
                Else
                    drNew = dv(0).Row
                End If
                If dvDiag.Count = 0 Then
                    drNewDiag = dtDiag.NewRow
                    dtDiag.Rows.Add(drNewDiag)
                    drNewDiag("wc") = 0
                    drNewDiag("bc") = 0
                    drNewDiag("rc") = 0
                Else
                    drNewDiag = dvDiag(0).Row
                End If
                drNew("jahr") = jahr
                drNewDiag("jahr") = jahr
                drNew("jahrCSTR") = jahr.ToString()
                drNewDiag("jahrCSTR") = jahr.ToString()

                drNew("stichtag") = stichJahr
                If dr("zufTW") Is DBNull.Value OrElse dr("zufTW") = 0 Then
                    If dr("zufBW") IsNot DBNull.Value Then
                        drNew(sz) = drNew(sz) + dr("zufBW")
                        drNewDiag(sz) = drNewDiag(sz) + dr("zufBW")
                        drNew(sz & spaltenSuffix) = drNew(sz & spaltenSuffix) + dr("zufBW")

                        drNew("rst" & sz) = drNew("rst" & sz) + dr("BWG")
                        drNew("rst" & sz & spaltenSuffix) = drNew("rst" & sz & spaltenSuffix) + dr("BWG")
                    End If
                Else
                    drNew(sz) = drNew(sz) + dr("zufTW")
                    drNewDiag(sz) = drNewDiag(sz) + dr("zufTW")
                    drNew(sz & spaltenSuffix) = drNew(sz & spaltenSuffix) + dr("zufTW")

                    drNew("rst" & sz) = drNew("rst" & sz) + dr("TWG")
                    drNew("rst" & sz & spaltenSuffix) = drNew("rst" & sz & spaltenSuffix) + dr("TWG")
                End If
                drNew("mandant") = mandant 'Setzen der Mandanten-ID
                drNewDiag("mandant") = mandant 'Setzen der Mandanten-ID
                drNew("gruppe") = gruppe 'Setzen der Personengruppe
                drNewDiag("gruppe") = gruppe 'Setzen der Personengruppe

            End If
        Next
        ' Rows before this copy's Stichtag year are removed from the whole planung table, for
        ' every client and group and whichever scenario made them; stichJahr 2024 drops any 2023
        ' row. Each Delete takes the row out of the filtered view, so the loop ends when none are
        ' left; planungDiag is not pruned.
        dv.RowFilter = "jahr<" & stichJahr
        While dv.Count > 0
            dv.Delete(0)
        End While
        ' The filter is cleared so later callers see every row.
        dv.RowFilter = ""
    End Sub

    ''' <summary>
    ''' Appends every prognose row of the copy, in stichtag order, with its wert and stichtag and
    ''' the scenario code sz, so the rows of all scenarios share one table and are told apart by sz.
    ''' </summary>
    Private Sub addPrognose(cn As clsConn, dtProg As DataTable, sz As String)
        Dim drRet, dr As DataRow
        Dim dtx As DataTable
        Dim mds As New clsMultiDS("select * from prognose order by stichtag", "prognose", cn, False, Nothing, True)
        dtx = mds.DataTable("prognose")
        For Each dr In dtx.Rows
            drRet = dtProg.NewRow
            dtProg.Rows.Add(drRet)
            drRet("wert") = dr("wert")
            drRet("stichtag") = dr("stichtag")
            drRet("sz") = sz
        Next
    End Sub

    ''' <summary>
    ''' Reads a Syspar value from the database behind cn rather than through getSysPar: the first
    ''' row whose Code equals name gives its Wert as text, and no row gives defaultWert. An error,
    ''' including a Wert of DBNull that CStr cannot convert, shows a message and also returns
    ''' defaultWert.
    ''' </summary>
    Private Function getSysParCN(ByVal name As String, ByVal defaultWert As String, cn As clsConn) As String
        Dim dr As DataRow
        Dim dt As DataTable
        Try
            Dim mds As New clsMultiDS("Select * from Syspar where Code='" & name & "'", "Syspar", cn, False, Nothing, True)
            dt = mds.DataTable("Syspar")
            If dt.Rows.Count > 0 Then
                dr = dt.Rows(0)
                Return CStr(dr("Wert"))
            Else
                Return defaultWert
            End If

        Catch ex As Exception
            MsgBox("Fehler in Zeile 694: " & ex.Message, MsgBoxStyle.Information, "HPR Planungsbaustein")
            Return defaultWert
        End Try

    End Function
End Module
