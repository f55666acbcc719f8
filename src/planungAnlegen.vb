' Builds a planning-scenario copy of a HPR database and then starts hpr6.exe to calculate it.
' doAnlegen runs the steps in a fixed order. It copies the database into a year folder, writes the
' scenario's calculation bases (setRG), creates planned persons from the "zugang" rows
' (addPersonen) and replaces forecast adjustments (addPrognoseAnpassungen). Scenario settings are
' read through SettingsPlanung, and the zugang and prognose rows come from privConn. The scenario
' copy is reached through the global hpr5Conn. colRG is shared state: addPersonen loads it before
' addVektor reads it.
Imports System.IO
Imports SharedClasses

Module planungAnlegen
    ''' <summary>
    ''' Holds the "vektor" table whose first row gives the Ar dynamic settings for DYN persons. It
    ''' is read here but never filled here, so it must be loaded before doAnlegen runs.
    ''' </summary>
    Friend mdsMain As clsMultiDS
    ''' <summary>
    ''' Calculation process for scenario "s1". WithEvents lets handlers elsewhere in the program
    ''' react to its events. ps2 and ps3 play the same role for "s2" and "s3".
    ''' </summary>
    Friend WithEvents ps1 As Process
    Friend ps2 As Process
    Friend ps3 As Process
    Friend globFrmBestand As frmBestand
    ''' <summary>
    ''' Calculation bases of the scenario copy. addPersonen loads them and addVektor reads them, and
    ''' they are set to Nothing only when addPersonen succeeds.
    ''' </summary>
    Private colRG As Collection
    ''' <summary>
    ''' Returns the year of the copy's folder. The Stichtag of the original database's first
    ''' RechengrundlagenAllgemein row gives the year, or the previous calendar year if that table
    ''' has no rows. A valid date in the scenario setting "stichtag"&amp;sz overrides both. For
    ''' example, a Stichtag of 31.12.2023 gives 2023, but a setting "31.12.2024" gives 2024. On any
    ''' exception it shows a message and returns 0, the Integer default.
    ''' </summary>
    Private Function getJahrBestand(db As String, sz As String) As Integer
        Dim loginB As clsLogin
        Dim connBestand As clsConn = Nothing
        Dim dt As DataTable
        Dim mds As clsMultiDS
        Try
            Dim szStichtag As String
            ' Opens the original database, not a copy, as admin with the password from
            ' HPRDB.hppw().
            loginB = New clsLogin("admin", HPRDB.hppw(), "", db, HPRDB.getProvider(db), "", False, False)
            connBestand = loginB.GetConn
            connBestand.Provider = HPRDB.getProvider(db)
            connBestand.SetConn(loginB.GetConnStr)
            mds = New clsMultiDS("select Stichtag from RechengrundlagenAllgemein", "RechengrundlagenAllgemein", connBestand, False, Nothing, False)
            dt = mds.DataTable("RechengrundlagenAllgemein")
            ' An empty table still gives a year, so the copy path stays usable before any Stichtag
            ' is entered.
            If dt.Rows.Count = 0 Then
                getJahrBestand = Now.Year - 1
            Else
                getJahrBestand = CType(dt.Rows(0)("Stichtag"), DateTime).Year
            End If
            ' Appending "" below turns a Nothing result into an empty string before the
            ' comparison.
            szStichtag = SettingsPlanung.getSysPar("stichtag" & sz, "")
            If (szStichtag & "") <> "" Then
                If IsDate(szStichtag) Then
                    getJahrBestand = CType(szStichtag, DateTime).Year
                End If
            End If
        Catch ex As Exception
            MsgBox("Fehler beim Öffnen der Bestandsdaten: " & ex.Message, MsgBoxStyle.Exclamation, "HPR Planungsbaustein")
        Finally
            mds = Nothing
        End Try
    End Function
    ''' <summary>
    ''' Order matters. The copy must exist before the bases, persons and forecasts are written into
    ''' it, and the connection is closed before hpr6.exe opens the same file. A step that returns
    ''' False or Nothing ends the run without starting a calculation.
    ''' </summary>
    Friend Sub doAnlegen(db As String, sz As String, technRentner As Boolean)
        ' A non-zero "ret" entry from the HPR6 check means the source database is not accepted, so
        ' nothing is copied.
        If HPRDB.isHPR6ValidDB(db)("ret") <> 0 Then Exit Sub
        Try
            hpr5Conn = dbKopieren(db, sz)
            If hpr5Conn Is Nothing Then Exit Sub
            ' setRG has no error handling of its own. Its exceptions end here in the Catch block,
            ' so the persons are not created.
            setRG(hpr5Conn, sz)
            ' addPersonen closes the connection in its Finally block, whether it succeeds or
            ' fails.
            If Not addPersonen(sz, hpr5Conn, technRentner) Then Exit Sub
            If Not addPrognoseAnpassungen(sz, hpr5Conn) Then Exit Sub
            hpr5Conn.CloseConn()
            Dim hpr6Path = hpr6ApplicationPath
            With hpr5Conn
                ' Only "s1", "s2" and "s3" start a process. Any other scenario code builds the
                ' copy but never calculates it.
                Select Case sz
                    Case "s1"
                        ' The argument is "berechne|" followed by the path of the scenario copy,
                        ' and the Process object is kept in the field for this scenario.
                        ps1 = System.Diagnostics.Process.Start(hpr6Path & "\hpr6.exe", "berechne|" & .db)
                    Case "s2"
                        ps2 = System.Diagnostics.Process.Start(hpr6Path & "\hpr6.exe", "berechne|" & .db)
                    Case "s3"
                        ps3 = System.Diagnostics.Process.Start(hpr6Path & "\hpr6.exe", "berechne|" & .db)
                End Select
            End With
        Catch ex As Exception
            ' Also shows the stack trace. The Finally block below still closes and clears the
            ' global connection.
            MsgBox("Fehler in Zeile 73: " & ex.Message & vbNewLine & ex.StackTrace, MsgBoxStyle.Information, "HPR Planungsbaustein")
        Finally
            ' Clears the global hpr5Conn on every path, so no later caller sees a connection left
            ' from this run.
            If hpr5Conn IsNot Nothing Then
                If Not hpr5Conn.isClosed Then hpr5Conn.CloseConn()
                hpr5Conn = Nothing
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Replaces or adds forecast rows in the scenario copy from the planning rows for this
    ''' scenario. It returns True without any change when glob_beamt is off, and it returns False
    ''' after showing a message on an exception.
    ''' </summary>
    Private Function addPrognoseAnpassungen(sz As String, cn As clsConn) As Boolean
        Dim mdsTemp As clsMultiDS
        Dim mds As clsMultiDS
        Dim dtTemp, dt As DataTable
        Dim dv As DataView
        Dim drTemp, dr As DataRow
        Try
            If Not glob_beamt Then Return True
            ' The scenario code is quoted with doubled single quotes, so an apostrophe in it
            ' cannot end the SQL string early.
            mdsTemp = New clsMultiDS("select * from prognose where sz=" & "'" & Replace(sz, "'", "''") & "'", "prognose", privConn, False, Nothing, False)
            dtTemp = mdsTemp.DataTable("prognose")
            Application.DoEvents()
            mds = New clsMultiDS("select * from prognose", "Prognose", cn, False, Nothing, False)
            dt = mds.DataTable("Prognose")
            dv = dt.DefaultView
            ' With no setting the default is "D". All existing prognose rows in the copy are then
            ' removed, and only another value keeps them.
            If SettingsPlanung.getSysPar("vorhPrognosen" & sz, "D") = "D" Then
                ' Deleting index 0 repeatedly empties the view, because each delete shifts the
                ' remaining rows down.
                Do While dv.Count > 0
                    dv.Delete(0)
                Loop
            End If

            For Each drTemp In dtTemp.Rows
                ' A row needs a numeric wert and a date in gueltig. Any other row is skipped with
                ' one message per row, and the loop goes on.
                If IsNumeric(drTemp.Item("wert") & "") And IsDate(drTemp.Item("gueltig") & "") Then
                    dr = dt.NewRow
                    dt.Rows.Add(dr)
                    ' Rounded to two decimals, so for example 1.237 is stored as 1.24.
                    dr.Item("wert") = Math.Round(drTemp.Item("wert"), 2)
                    ' The copy's prognose table may or may not have a stichtag column, so the same
                    ' date is written there only when the column exists.
                    If dt.Columns.Contains("stichtag") Then dr.Item("stichtag") = drTemp.Item("gueltig")
                    dr.Item("gueltig") = drTemp.Item("gueltig")
                    dr.Item("abStichtag") = drTemp.Item("abStichtag")
                    dr.Item("aktive") = drTemp.Item("aktive")
                    dr.Item("la") = drTemp.Item("la")
                Else
                    MsgBox("Wert oder Stichtag falsch", MsgBoxStyle.Information, "HPR Planungsbaustein")
                End If
            Next
            ' Writes the deletions and the new rows together in a single update.
            mds.Update("Prognose")
            mds = Nothing
            Return True
        Catch ex As Exception
            MsgBox("Fehler in Zeile 128: " & ex.Message, MsgBoxStyle.Information, "HPR Planungsbaustein")
            addPrognoseAnpassungen = False
        End Try
    End Function
    ''' <summary>
    ''' Upsert into Syspar. It counts the rows with this code, updates wert if there is at least
    ''' one, and otherwise inserts a new row. Both values have their single quotes doubled.
    ''' </summary>
    Private Sub setSyspar(code As String, wert As String, cn As clsConn)
        If cn.CallSQL("SELECT Count(*) FROM Syspar  WHERE code='" & Replace(code, "'", "''") & "'", True, True) > 0 Then
            cn.CallSQL("UPDATE Syspar set wert='" & Replace(wert, "'", "''") & "' WHERE code='" & Replace(code, "'", "''") & "'", True, True)
        Else
            cn.CallSQL("INSERT INTO Syspar (wert, code) VALUES('" & Replace(wert, "'", "''") & "','" & Replace(code, "'", "''") & "')", True, True)
        End If
    End Sub
    ''' <summary>
    ''' Writes the scenario's overrides into the copy's Rechengrundlagen row, chosen by
    ''' bewertungsverfahren, and into the first RechengrundlagenAllgemein row. It assumes both rows
    ''' exist. Rows(0) on an empty table throws, and doAnlegen catches that exception.
    ''' </summary>
    Private Sub setRG(cn As clsConn, sz As String)
        Dim bew As String
        ' All Syspar entries from privConn are fetched once, and most of the reads below take
        ' their value from this collection.
        Dim colSysPar As Collection = Hpr5Kompatibel.getSysParAllItems(-1, privConn)
        bew = SettingsPlanung.getSysPar("bewertungsverfahren" & sz, colSysPar, "")
        ' A bewertungsverfahren set for the scenario becomes the copy's active template. Without
        ' one, the template already active in the copy decides which Rechengrundlagen row is
        ' changed.
        If Not bew = "" Then
            setSyspar(SettingsPlanung.codeAktVorlage, bew, cn)

        Else
            bew = SettingsPlanung.getAktVorlage(cn)
        End If
        Dim mds As New clsMultiDS("SELECT * FROM Rechengrundlagen WHERE bewertungsverfahren ='" & Replace(bew, "'", "''") & "'", "Rechengrundlagen", cn, False, Nothing, True)
        mds.Add("SELECT * FROM RechengrundlagenAllgemein", "RechengrundlagenAllgemein", False, Nothing, True)
        Dim drRG As DataRow = mds.DataTable("Rechengrundlagen").Rows(0)
        Dim drRGA As DataRow = mds.DataTable("RechengrundlagenAllgemein").Rows(0)
        ' A demo licence always gets "Demorichttafel", whatever the source database holds.
        If isDemoLizenz Then drRGA.Item("Richttafel") = "Demorichttafel"
        ' From here on, bew is reused for each setting in turn and no longer holds the evaluation
        ' method.
        bew = SettingsPlanung.getSysPar("stichtag" & sz, colSysPar, "")
        If Not bew = "" Then If IsDate(bew) Then drRGA.Item("Stichtag") = bew
        ' A rate of 0 is accepted. In contrast, Gehaltstrend and Rententrend below change only
        ' when the value is greater than 0, so their default "0" leaves the copy's value as it is.
        bew = SettingsPlanung.getSysPar("zinsVers" & sz, colSysPar, "")
        If IsNumeric(bew) Then If CDbl(bew) >= 0 Then drRG.Item("RechnungsZinsVers") = bew
        bew = SettingsPlanung.getSysPar("Gehaltstrend" & sz, colSysPar, "0")
        If IsNumeric(bew) Then If CDbl(bew) > 0 Then drRG.Item("Gehaltstrend") = bew
        bew = SettingsPlanung.getSysPar("Rententrend" & sz, colSysPar, "0")
        If IsNumeric(bew) Then If CDbl(bew) > 0 Then drRG.Item("Rententrend") = bew
        ' A numeric setting greater than 0 sets the retirement age, and "G" in any case sets the
        ' marker "G". Any other non-numeric value leaves RenteAb unchanged.
        If IsNumeric(SettingsPlanung.getSysPar("RGRenteAb" & sz, colSysPar, "0")) Then
            bew = SettingsPlanung.getSysPar("RGRenteAb" & sz, colSysPar, "0")
            If IsNumeric(bew) Then If CDbl(bew) > 0 Then drRGA.Item("RenteAb") = bew
        Else
            If SettingsPlanung.getSysPar("RGRenteAb" & sz, colSysPar, "0").ToUpper = "G" Then drRGA.Item("RenteAb") = "G"
        End If
        If glob_AltersVerschiebung Then
            bew = SettingsPlanung.getSysPar("altersVerschiebung" & sz, colSysPar, "")
            If bew <> "" Then
            End If
        End If
        ' This check and the variant read use the overload without colSysPar. Fluctuation values
        ' are written only when a variant is set for the scenario.
        bew = SettingsPlanung.getSysPar("FluktuationVariante" & sz, "")
        If bew <> "" Then
            bew = SettingsPlanung.getSysPar("FluktuationVariante" & sz, "Keine")
            If bew <> "" Then drRG.Item("FluktuationVariante") = bew
            bew = SettingsPlanung.getSysPar("flWert" & sz, colSysPar, "")
            If IsNumeric(bew) Then drRG.Item("flWert") = bew
            bew = SettingsPlanung.getSysPar("flEndAlter" & sz, colSysPar, "")
            If IsNumeric(bew) Then drRG.Item("flEndAlter") = bew
        End If
        ' besTab is written only together with a Bundesland. A besTab setting without a Bundesland
        ' is ignored.
        bew = SettingsPlanung.getSysPar("Bundesland" & sz, "")
        If bew <> "" Then
            drRGA.Item("BundesLand") = bew
            bew = SettingsPlanung.getSysPar("besTab" & sz, "")
            If bew <> "" Then drRGA.Item("besTab") = bew
        End If
        ' Both tables are written back separately, each through its own update.
        mds.Update("Rechengrundlagen")
        mds.Update("RechengrundlagenAllgemein")

    End Sub
    ''' <summary>
    ''' Writes the scenario's interest rate and trends into the rgvorlagen rows of the copy's active
    ''' template, and RenteAb and prognoseSttagHandling into Syspar.
    ''' </summary>
    Private Sub setRGx(cn As clsConn, sz As String)
        Dim bew As String
        Dim s As Single
        bew = SettingsPlanung.getAktVorlage(cn)
        Dim mds As New clsMultiDS("Select * from rgvorlagen where vorlage='" & Replace(bew, "'", "''") & "'", "rgvorlagen", cn, False, Nothing, False)
        Dim dt As DataTable = mds.DataTable("rgvorlagen")
        Dim dr As DataRow
        Dim dv As DataView = dt.DefaultView
        ' The "0" prefix makes an empty setting convert to 0. For example, "" becomes "0" → 0, and
        ' a value of 3.5 becomes 03.5 → 3.5. Because s is already a Single, IsNumeric is true for
        ' it, so only s > 0 decides.
        s = CSng("0" & SettingsPlanung.getSysPar("zinsVers" & sz, "0"))
        If IsNumeric(s) AndAlso s > 0 Then
            dv.RowFilter = "Code='RechnungsZinsVers'"
            If dv.Count > 0 Then
                CType(dv(0), DataRowView).Item("wert") = s
            Else
                dr = dt.NewRow
                dr.Item("wert") = s
                dt.Rows.Add(dr)
            End If
        End If
        s = CSng("0" & SettingsPlanung.getSysPar("Gehaltstrend" & sz, "0"))
        If IsNumeric(s) AndAlso s > 0 Then
            ' The row filter matches Code values exactly as written here, so the spelling must
            ' agree with the codes stored in rgvorlagen.
            dv.RowFilter = "Code='Gehaltstrent'"
            If dv.Count > 0 Then
                CType(dv(0), DataRowView).Item("wert") = s
            Else
                dr = dt.NewRow
                dr.Item("wert") = s
                dt.Rows.Add(dr)
            End If
        End If
        s = CSng("0" & SettingsPlanung.getSysPar("Rententrend" & sz, "0"))
        If IsNumeric(s) AndAlso s > 0 Then
            dv.RowFilter = "Code='Rententrent'"
            If dv.Count > 0 Then
                CType(dv(0), DataRowView).Item("wert") = s
            Else
                dr = dt.NewRow
                dr.Item("wert") = s
                dt.Rows.Add(dr)
            End If
        End If
        ' Korrektur Renteab
        If IsNumeric(SettingsPlanung.getSysPar("RGRenteAb" & sz, "0")) Then
            ' The same rules as in setRG: a numeric value greater than 0 or the letter "G" is
            ' written, and anything else leaves RenteAb unchanged.
            s = CSng(SettingsPlanung.getSysPar("RGRenteAb" & sz, "0"))
            If IsNumeric(s) AndAlso s > 0 Then setSysParCN("RenteAb", CStr(s), cn)
        Else
            If SettingsPlanung.getSysPar("RGRenteAb" & sz, "0").ToUpper = "G" Then setSysParCN("RenteAb", "G", cn)
        End If
        ' The Integer 1 is converted to the string "1" for the String parameter.
        setSysParCN("prognoseSttagHandling", 1, cn)
        mds.Update("rgvorlagen")
    End Sub
    ''' <summary>
    ''' Upserts one Syspar value through a DataTable instead of SQL. It cuts param to 50 characters
    ''' before trimming, so a 60-character value keeps its first 50. Exceptions are swallowed, and
    ''' cn is closed afterwards in every case.
    ''' </summary>
    Private Sub setSysParCN(name As String, param As String, cn As clsConn)
        Dim dr As DataRow
        Try
            Dim mds As New clsMultiDS("Select * from Syspar where Code='" & Replace(name, "'", "''") & "'", "Syspar", cn, False, Nothing, False)
            If param.Length > 50 Then param = param.Substring(0, 50)
            Dim dt As DataTable = mds.DataTable("Syspar")
            If dt.Rows.Count > 0 Then
                dr = dt.Rows(0)
                dr.Item("Wert") = param.Trim
            Else
                dr = dt.NewRow
                dr.Item("Wert") = param.Trim
                dr.Item("Code") = name.Trim
                dt.Rows.Add(dr)
            End If
            mds.Update("Syspar")
        Catch ex As Exception

        End Try
        ' The close happens after the Try block, so callers that reuse cn find it closed after
        ' this call.
        If Not cn.isClosed Then cn.CloseConn()
    End Sub
    ''' <summary>
    ''' Builds the path of the scenario copy from the original's folder, the year and the scenario
    ''' code. For example, C:\daten\bestand.mdb with year 2024 and "s1" gives
    ''' C:\daten\2024\s1_bestand.mdb.
    ''' </summary>
    Friend Function getSzenarioDBPath(db As String, sz As String) As String
        Dim zs As String = Path.DirectorySeparatorChar
        Dim jahr As Integer = getJahrBestand(db, sz)
        ' Without a usable year (getJahrBestand has shown its message) there is no path.
        If jahr = 0 Then Return Nothing
        getSzenarioDBPath = Path.GetDirectoryName(db) & zs & jahr & zs & sz & "_" & Path.GetFileName(db)
    End Function
    ''' <summary>
    ''' Makes a fresh file copy of the source database at the scenario path and opens a connection
    ''' to it. It returns Nothing, the Function default, when copying or opening fails, and it shows
    ''' a message in both cases.
    ''' </summary>
    Private Function dbKopieren(db As String, sz As String) As clsConn
        Dim loginB As clsLogin
        Dim connBestand As clsConn = Nothing
        Dim spath As String = getSzenarioDBPath(db, sz)
        Dim dirP As String = Path.GetDirectoryName(spath)
        If spath Is Nothing Then Return Nothing
        ' The year folder is created on first use, so FileCopy has a target directory.
        If Not Directory.Exists(dirP) Then Directory.CreateDirectory(dirP)
        Try
            ' An existing scenario copy is replaced. If it cannot be deleted or copied, the run
            ' stops with a message instead of using the old copy.
            If File.Exists(spath) Then FileSystem.Kill(spath)
            FileSystem.FileCopy(db, spath)
        Catch ex2 As Exception
            MsgBox("Fehler beim Kopieren der Datenbank: " & ex2.Message, MsgBoxStyle.Exclamation, "HPR Planungsbaustein")
            Exit Function
        End Try
        Try
            ' The copy is opened with the same admin login as the original, and the provider is
            ' chosen from the copy's path.
            loginB = New clsLogin("admin", HPRDB.hppw(), "", spath, HPRDB.getProvider(spath), "", False, False)
            connBestand = loginB.GetConn
            connBestand.Provider = HPRDB.getProvider(spath)
            connBestand.SetConn(loginB.GetConnStr)
        Catch ex As Exception
            MsgBox("Fehler beim Öffnen der Datenbank': " & ex.Message, MsgBoxStyle.Exclamation, "HPR Planungsbaustein")
            Exit Function
        End Try

        Return connBestand
    End Function
    ''' <summary>
    ''' Replaces the planning mandant's persons with newly generated ones. Each "zugang" row of the
    ''' scenario gives anzahl persons, each with a persdyn row, and DYN persons also get 115 Ar
    ''' vector rows. With technRentner, persons whose retirement date falls before the Stichtag are
    ''' then reclassified. It returns False after a message on any exception, and cn is closed in
    ''' every case.
    ''' </summary>
    Private Function addPersonen(sz As String, cn As clsConn, technRentner As Boolean) As Boolean
        Dim drDyn, drANZ As DataRow
        Dim mds As clsMultiDS
        Dim anzP As Integer
        Dim szRenteAb As String = ""
        Dim zugangsAlter As Integer
        Dim gesch, laufbahn, beso As String
        Dim zulage, famZuschlag As String
        Dim recht, persGruppe As String
        Dim drPers As DataRow
        Dim ar, ir, hr, stg As Single
        Dim plMandantId As Long
        Dim hblSatz As String
        Dim dtDyn, dtPers, dtVek, dtANZ As DataTable
        Dim drVek As DataRow
        Dim zugangsJahr As Integer
        Dim anzZ As String
        Dim renteabI, anfBetrag As Single
        Dim rentenBeginn As DateTime
        Dim persId As Long
        Dim lfdNr As Integer
        Try
            ' Fills the module field read by addVektor. It must be set before the loop.
            colRG = SettingsPlanung.getRechengrundlagenSZDB(cn)
            mds = New clsMultiDS("select * from zugang where sz=" & "'" & Replace(sz, "'", "''") & "'", "zugang", privConn, False, Nothing, True)
            dtANZ = mds.DataTable("zugang")
            ' A retirement age below 60 is dropped. For example, "58" becomes empty and "63"
            ' stays, and a non-numeric value leaves it empty.
            If IsNumeric(SettingsPlanung.getSysPar("renteab" & sz, "")) Then
                szRenteAb = SettingsPlanung.getSysPar("renteab" & sz, "")
                If CInt(szRenteAb) < 60 Then szRenteAb = ""
            End If

            ' Number of payments: "1" is kept, other numbers below 12 are cleared (for example "6"
            ' becomes empty), and 12 or more is kept. A non-numeric value passes through
            ' unchanged.
            anzZ = SettingsPlanung.getSysPar("anzZahlungen" & sz, "")
            If IsNumeric(anzZ) Then
                If CSng(anzZ) = 1 Then
                ElseIf CDbl(anzZ) < 12 Then
                    anzZ = ""
                End If
            End If
            ' A numeric rate below 55 is cleared, while a non-numeric value is kept. The result
            ' becomes HrWert for Beamte.
            hblSatz = SettingsPlanung.getSysPar("hblSatz" & sz, "")
            If IsNumeric(hblSatz) Then
                If CInt(hblSatz) < 55 Then hblSatz = ""
            End If
            mds = New clsMultiDS("select * from mandant where isPlanungsMandant=true", "mandant", cn, False, Nothing, True)
            dtPers = mds.DataTable("mandant")
            ' Without a planning mandant, one is created under the configured name, with
            ' "_Planungsmandant" when the setting is blank. It is then reloaded so that its id
            ' assigned by the database can be read.
            If dtPers.Rows.Count = 0 Then
                drPers = dtPers.NewRow
                If My.Settings.plMantanName.Trim = "" Then My.Settings.plMantanName = "_Planungsmandant"
                drPers.Item("mandantname") = My.Settings.plMantanName
                drPers.Item("mitglied") = "0"
                drPers.Item("isPlanungsMandant") = True
                dtPers.Rows.Add(drPers)
                mds.Update("mandant")
                mds = New clsMultiDS("select * from mandant where isPlanungsMandant =true", "mandant", cn, False, Nothing, True)
                dtPers = mds.DataTable("mandant")
            End If
            ' The first planning mandant is the default owner, and only its persons are deleted
            ' below.
            drPers = dtPers.Rows(0)
            plMandantId = drPers.Item("id")
            ' alle Personen löschen
            cn.CallSQL("delete from persdyn where persid in(select id from person where mid=" & plMandantId & ")", True, True)
            cn.CallSQL("delete from person where mid=" & plMandantId, True, True)
            ' "1=2" loads no rows, only the table schemas, so new rows can be added and written
            ' with Update.
            mds.Add("select * from person where 1=2", "person", False, Nothing, False)
            mds.Add("select * from persdyn where 1=2", "persdyn", False, Nothing, False)
            mds.Add("select * from persVek where 1=2", "persVek", False, Nothing, False)
            dtPers = mds.DataTable("person")
            dtDyn = mds.DataTable("persdyn")
            lfdNr = 1
            For Each drANZ In dtANZ.Rows
                ' A named mandant that exists gives its id to this row's persons, "PlanungsMandant"
                ' the planning mandant's. If the name is not found, the previous row's id stays.
                If (drANZ.Item("mandant") & "") <> "PlanungsMandant" Then
                    Dim mds2 As New clsMultiDS("SELECT id FROM Mandant WHERE MandantName='" & Replace(drANZ.Item("mandant") & "", "'", "''") & "'", "Mandant", cn, False, Nothing, False)
                    If mds2.DataTable("Mandant").Rows.Count <> 0 Then
                        plMandantId = mds2.DataTable("Mandant").Rows(0).Item("id")
                    End If
                Else
                    plMandantId = mds.DataTable("mandant").Rows(0).Item("id")
                End If
                ' anzahl, jahr and alterX must be numeric. An empty or invalid value throws, and
                ' addPersonen then returns False.
                anzP = CInt(drANZ.Item("anzahl") & "")
                zugangsJahr = CInt(drANZ.Item("jahr") & "")
                gesch = drANZ.Item("geschl") & ""
                zugangsAlter = CInt(drANZ.Item("alterX") & "")
                recht = drANZ.Item("recht") & ""
                ' "BEA" or an empty recht gives civil-servant pensions with salary data, while any
                ' other value gives "Dynamik" with the AR/IR/HR/stg percentages of the row.
                If recht = "BEA" Or recht = "" Then
                    persGruppe = "Beamtenversorgung"
                    laufbahn = drANZ.Item("laufBahn") & ""
                    beso = drANZ.Item("besoldungsGruppe") & ""
                    famZuschlag = drANZ.Item("famZuschlag") & ""
                    zulage = drANZ.Item("zulage") & ""
                    ar = 0 : ir = 0 : hr = 0 : stg = 0
                    ' The "0" prefix turns an empty betrag into 0. The amount is used only for the
                    ' Beamte person groups handled below.
                    anfBetrag = CSng(0 & drANZ.Item("betrag"))
                Else
                    persGruppe = "Dynamik"
                    laufbahn = "" : beso = "" : famZuschlag = "" : zulage = ""
                    ar = CSng(drANZ.Item("AR"))
                    ir = CSng(drANZ.Item("IR"))
                    hr = CSng(drANZ.Item("HR"))
                    stg = CSng(drANZ.Item("stg"))
                End If
                ' lfdNr runs across all zugang rows. For example, a first row with anzahl 3 gives
                ' Planung1 to Planung3, and a second row with anzahl 2 gives Planung4 and
                ' Planung5.
                For i As Integer = 1 To anzP
                    drPers = dtPers.NewRow
                    ' The id is taken from mds.GetNextSeqAccess, because persdyn and the vector
                    ' rows need it before anything is written.
                    persId = mds.GetNextSeqAccess("Person", True)
                    drPers.Item("id") = persId
                    drPers.Item("persnr") = "Planung" & lfdNr
                    drPers.Item("mid") = plMandantId
                    drPers.Item("name") = "P" & lfdNr
                    ' Entry, commitment and service start all fall on 1 January of the entry year.
                    drPers.Item("DatumErstZugang") = DateSerial(zugangsJahr, 1, 1)
                    drPers.Item("DatumZusage") = DateSerial(zugangsJahr, 1, 1)
                    drPers.Item("DatumAnrBeg") = DateSerial(zugangsJahr, 1, 1)
                    ' Upper-casing accepts "m", "1" and "männlich" in any case. Everything else,
                    ' including an empty value, becomes "weiblich".
                    Select Case gesch.ToUpper
                        Case "M", "1", "MÄNNLICH"
                            drPers.Item("Geschlecht") = "männlich"
                        Case Else
                            drPers.Item("Geschlecht") = "weiblich"
                    End Select
                    ' Birth on 1 July of entry year minus entry age. For example, 2025 and age 30
                    ' give 1 July 1995.
                    drPers.Item("GebDat") = DateSerial(zugangsJahr - zugangsAlter, 7, 1)
                    drPers.Item("versorgungsart") = persGruppe
                    drPers.Item("personengruppe") = Trim("" & drANZ.Item("personengruppe"))
                    ' The values come from the prepared strings, so a setting cleared above goes
                    ' through screenToDb as an empty string.
                    drPers.Item("RenteAb") = screenToDb(szRenteAb)
                    drPers.Item("AnzZahlungen") = screenToDb(anzZ)
                    drPers.Item("RgfGehaltErrechnen") = True
                    drPers.Item("Familienzuschlag") = screenToDb(famZuschlag)
                    drPers.Item("Laufbahn") = screenToDb(laufbahn)
                    drPers.Item("Besoldungsgruppe") = screenToDb(beso)
                    drPers.Item("Zulage") = screenToDb(zulage)
                    dtPers.Rows.Add(drPers)
                    'Dynamik
                    drDyn = dtDyn.NewRow
                    ' Only "BEA", "" and "DYN" fill the benefit columns. For any other recht, the
                    ' row gets just persid and ArNurAktiver.
                    drDyn.Item("persid") = persId
                    Select Case recht
                        Case "BEA", ""
                            ' Beamte

                            drDyn.Item("ArJN") = True
                            ' Ar is switched on without an amount. Of the person groups below,
                            ' only Versorgungsempfänger gets one.
                            drDyn.Item("ArWert") = DBNull.Value

                            drDyn.Item("ArhJN") = False
                            drDyn.Item("ArhWert") = DBNull.Value
                            drDyn.Item("ArhWertArt") = DBNull.Value

                            drDyn.Item("IrJN") = True
                            ' Beamte get disability at 100 %, survivors at the prepared hblSatz
                            ' percentage and Stg at 200 %.
                            drDyn.Item("IrWert") = "100"
                            drDyn.Item("IrWertArt") = "%"
                            drDyn.Item("IrAbgekuerzt") = False

                            drDyn.Item("IrhJN") = False
                            drDyn.Item("IrhWert") = DBNull.Value
                            drDyn.Item("IrhWertArt") = DBNull.Value

                            drDyn.Item("HrJN") = True
                            drDyn.Item("HrWert") = screenToDb(hblSatz)
                            drDyn.Item("HrWertArt") = "%"

                            drDyn.Item("StgJN") = True
                            drDyn.Item("StgWert") = 200
                            drDyn.Item("StgWertArt") = "%"

                            drDyn.Item("ArAnwDynArt") = "Keine"
                            drDyn.Item("ArAnwDynBetrag") = DBNull.Value
                            drDyn.Item("ArBegrArt") = "Keine Begrenzung"
                            drDyn.Item("ArBegrWert") = DBNull.Value
                            drDyn.Item("ArWartezeit") = DBNull.Value
                            drDyn.Item("ArDynWartezeit") = DBNull.Value
                            drDyn.Item("ArRenDynProz") = DBNull.Value

                            drDyn.Item("ArhAnwDynArt") = "Keine"
                            drDyn.Item("ArhAnwDynBetrag") = DBNull.Value
                            drDyn.Item("ArhBegrArt") = "Keine Begrenzung"
                            drDyn.Item("ArhBegrWert") = DBNull.Value
                            drDyn.Item("ArhWartezeit") = DBNull.Value
                            drDyn.Item("ArhDynWartezeit") = DBNull.Value
                            drDyn.Item("ArhRenDynProz") = DBNull.Value

                            drDyn.Item("IrAnwDynArt") = "Keine"
                            drDyn.Item("IrAnwDynBetrag") = DBNull.Value
                            drDyn.Item("IrBegrArt") = "Keine Begrenzung"
                            drDyn.Item("IrBegrWert") = DBNull.Value
                            drDyn.Item("IrWartezeit") = DBNull.Value
                            drDyn.Item("IrDynWartezeit") = DBNull.Value
                            drDyn.Item("IrRenDynProz") = DBNull.Value

                            drDyn.Item("IrhAnwDynArt") = "Keine"
                            drDyn.Item("IrhAnwDynBetrag") = DBNull.Value
                            drDyn.Item("IrhBegrArt") = "Keine Begrenzung"
                            drDyn.Item("IrhBegrWert") = DBNull.Value
                            drDyn.Item("IrhWartezeit") = DBNull.Value
                            drDyn.Item("IrhDynWartezeit") = DBNull.Value
                            drDyn.Item("IrhRenDynProz") = DBNull.Value

                            drDyn.Item("HrAnwDynArt") = "Keine"
                            drDyn.Item("HrAnwDynBetrag") = DBNull.Value
                            drDyn.Item("HrBegrArt") = "Keine Begrenzung"
                            drDyn.Item("HrBegrWert") = DBNull.Value
                            drDyn.Item("HrWartezeit") = DBNull.Value
                            drDyn.Item("HrDynWartezeit") = DBNull.Value
                            drDyn.Item("HrRenDynProz") = DBNull.Value

                            drDyn.Item("StgAnwDynArt") = "Keine"
                            drDyn.Item("StgAnwDynBetrag") = DBNull.Value
                            drDyn.Item("StgBegrArt") = "Keine Begrenzung"
                            drDyn.Item("StgBegrWert") = DBNull.Value
                            drDyn.Item("StgWartezeit") = DBNull.Value
                            drDyn.Item("StgDynWartezeit") = DBNull.Value
                            drDyn.Item("StgRenDynProz") = DBNull.Value
                            ' For these groups, the start amount from betrag replaces the default
                            ' of one benefit, and Waise, Witwe(r) and Invalide amounts are stored
                            ' in EUR instead of %.
                            Select Case drPers.Item("personengruppe")
                                Case "Versorgungsempfänger"
                                    drDyn.Item("ArWert") = anfBetrag
                                Case "Waise", "Waise (lebensl. Zahlung)", "Witwe(r)"
                                    drDyn.Item("HrWert") = anfBetrag
                                    drDyn.Item("HrWertArt") = "EUR"
                                Case "Invalide"
                                    drDyn.Item("IrWert") = anfBetrag
                                    drDyn.Item("IrWertArt") = "EUR"
                            End Select
                        Case "DYN"
                            drDyn.Item("ArJN") = True
                            drDyn.Item("ArWert") = ar
                            drDyn.Item("ArhJN") = False
                            drDyn.Item("ArhWert") = DBNull.Value
                            drDyn.Item("ArhWertArt") = DBNull.Value

                            drDyn.Item("IrJN") = True
                            drDyn.Item("IrWert") = ir
                            drDyn.Item("IrWertArt") = "%"
                            drDyn.Item("IrAbgekuerzt") = False
                            drDyn.Item("IrhJN") = False
                            drDyn.Item("IrhWert") = DBNull.Value
                            drDyn.Item("IrhWertArt") = DBNull.Value

                            drDyn.Item("HrJN") = True
                            drDyn.Item("HrWert") = hr
                            drDyn.Item("HrWertArt") = "%"

                            drDyn.Item("StgJN") = True
                            drDyn.Item("StgWert") = stg
                            drDyn.Item("StgWertArt") = "%"
                            ' This call must come after ArWert is set, because addVektor reads it
                            ' as the start amount. It also needs the module-level colRG loaded at
                            ' the top of addPersonen, since colRG is cleared at its end.
                            addVektor(mds, persId, drDyn, drPers)
                            ' The Ar dynamic settings come from the first row of the vektor table,
                            ' and persons get no dynamics at all when it is empty.
                            dtVek = mdsMain.DataTable("vektor")
                            If dtVek.Rows.Count > 0 Then
                                drVek = dtVek.Rows(0)
                                drDyn.Item("ArAnwDynArt") = drVek.Item("ArAnwDynArt")
                                drDyn.Item("ArAnwDynBetrag") = drVek.Item("ArAnwDynBetrag")
                                drDyn.Item("ArBegrArt") = drVek.Item("ArBegrArt")
                                drDyn.Item("ArBegrWert") = drVek.Item("ArBegrWert")
                                drDyn.Item("ArWartezeit") = drVek.Item("ArWartezeit")
                                drDyn.Item("ArDynWartezeit") = drVek.Item("ArDynWartezeit")
                                drDyn.Item("ArRenDynProz") = DBNull.Value
                            Else
                                drDyn.Item("ArAnwDynArt") = "Keine"
                                drDyn.Item("ArAnwDynBetrag") = DBNull.Value
                                drDyn.Item("ArBegrArt") = "Keine Begrenzung"
                                drDyn.Item("ArBegrWert") = DBNull.Value
                                drDyn.Item("ArWartezeit") = DBNull.Value
                                drDyn.Item("ArDynWartezeit") = DBNull.Value
                                drDyn.Item("ArRenDynProz") = DBNull.Value
                            End If
                            drDyn.Item("ArhAnwDynArt") = "Keine"
                            drDyn.Item("ArhAnwDynBetrag") = DBNull.Value
                            drDyn.Item("ArhBegrArt") = "Keine Begrenzung"
                            drDyn.Item("ArhBegrWert") = DBNull.Value
                            drDyn.Item("ArhWartezeit") = DBNull.Value
                            drDyn.Item("ArhDynWartezeit") = DBNull.Value
                            drDyn.Item("ArhRenDynProz") = DBNull.Value

                            drDyn.Item("IrAnwDynArt") = "Keine"
                            drDyn.Item("IrAnwDynBetrag") = DBNull.Value
                            drDyn.Item("IrBegrArt") = "Keine Begrenzung"
                            drDyn.Item("IrBegrWert") = DBNull.Value
                            drDyn.Item("IrWartezeit") = DBNull.Value
                            drDyn.Item("IrDynWartezeit") = DBNull.Value
                            drDyn.Item("IrRenDynProz") = DBNull.Value


                            drDyn.Item("IrhAnwDynArt") = "Keine"
                            drDyn.Item("IrhAnwDynBetrag") = DBNull.Value
                            drDyn.Item("IrhBegrArt") = "Keine Begrenzung"
                            drDyn.Item("IrhBegrWert") = DBNull.Value
                            drDyn.Item("IrhWartezeit") = DBNull.Value
                            drDyn.Item("IrhDynWartezeit") = DBNull.Value
                            drDyn.Item("IrhRenDynProz") = DBNull.Value

                            drDyn.Item("HrAnwDynArt") = "Keine"
                            drDyn.Item("HrAnwDynBetrag") = DBNull.Value
                            drDyn.Item("HrBegrArt") = "Keine Begrenzung"
                            drDyn.Item("HrBegrWert") = DBNull.Value
                            drDyn.Item("HrWartezeit") = DBNull.Value
                            drDyn.Item("HrDynWartezeit") = DBNull.Value
                            drDyn.Item("HrRenDynProz") = DBNull.Value

                            drDyn.Item("StgAnwDynArt") = "Keine"
                            drDyn.Item("StgAnwDynBetrag") = DBNull.Value
                            drDyn.Item("StgBegrArt") = "Keine Begrenzung"
                            drDyn.Item("StgBegrWert") = DBNull.Value
                            drDyn.Item("StgWartezeit") = DBNull.Value
                            drDyn.Item("StgDynWartezeit") = DBNull.Value
                            drDyn.Item("StgRenDynProz") = DBNull.Value

                    End Select
                    drDyn.Item("ArNurAktiver") = False
                    dtDyn.Rows.Add(drDyn)
                    lfdNr += 1
                Next
            Next
            ' person is written before persdyn and persVek, which refer to its ids.
            mds.Update("person")
            mds.Update("persdyn")
            mds.Update("persVek")
            ' Runs on all persons in the copy, not only the new ones. A person whose retirement
            ' date lies before the copy's Stichtag becomes Versorgungsempfänger under glob_beamt
            ' and Rentner(in) otherwise.
            If technRentner Then
                mds = Nothing
                mds = New clsMultiDS("select Stichtag from RechengrundlagenAllgemein", "RechengrundlagenAllgemein", cn, False, Nothing, True)
                dtPers = mds.DataTable("RechengrundlagenAllgemein")
                Dim stichtagPl As Date = dtPers.Rows(0).Item("Stichtag")
                mds.Add("SELECT id, Versorgungsart, Personengruppe, gebdat, renteab FROM Person", "Person", False, Nothing, False)
                For Each drPers In mds.DataTable("Person").Rows
                    ' The age rule is the same as in addVektor. For example, birth on 1 July 1958
                    ' with renteab "G" gives 66 and 1 July 2024, and a Stichtag of 31 Dec 2024
                    ' then reclassifies the person.
                    If IsNumeric(drPers.Item("renteab")) AndAlso drPers.Item("renteab") > 20 Then
                        renteabI = drPers.Item("renteab")
                    ElseIf SettingsPlanung.getSysPar("renteab", colRG, "") = "G" Or SettingsPlanung.getSysPar("renteab", colRG, "") = "" Then
                        renteabI = getRenteAbmitAnhebung(drPers.Item("gebdat"))
                    Else
                        renteabI = SettingsPlanung.getSysPar("renteab", colRG, "")
                    End If
                    rentenBeginn = getRentenEintrittsDatum(renteabI, drPers.Item("gebdat"))
                    If rentenBeginn < stichtagPl Then
                        If glob_beamt Then
                            drPers.Item("Personengruppe") = "Versorgungsempfänger"
                        Else
                            drPers.Item("Personengruppe") = "Rentner(in)"
                        End If

                    End If
                Next
                mds.Update("Person")
            End If
            ' Reached only on success, so after an exception colRG keeps the previous bases.
            colRG = Nothing
            Return True

        Catch ex As Exception
            MsgBox(ex.Message & vbNewLine & ex.StackTrace, MsgBoxStyle.Information, "HPR Planungsbaustein")
            Return False
        Finally
            ' Closed on success and on failure alike, which is why doAnlegen closes only a
            ' connection that is still open.
            If Not cn.isClosed Then cn.CloseConn()
        End Try
    End Function
    ''' <summary>
    ''' Adds 115 Ar vector rows for one person to the persVek table of mdsPerson.
    ''' doComputeBasisVektor builds the rows from the vektor row's settings, the person's dates and
    ''' the current ArWert as start amount. It adds nothing when the vektor table is empty.
    ''' </summary>
    Private Sub addVektor(mdsPerson As clsMultiDS, persId As Long, drDyn As DataRow, drPers As DataRow)
        Dim dtPersVek, dtVek As DataTable
        Dim drVektor, drPersVek As DataRow
        Dim startDatum, begrArt, bgwert, awz, dynWartezeit, anwDynart, anwDynBetrag As String
        Dim eintrittDatum As DateTime
        Dim anfbetrag As String
        Dim renteae As DateTime
        Dim gebdat As DateTime
        Dim vek(,) As String = New String(116, 3) {}
        dtVek = mdsMain.DataTable("vektor")
        ' Without a vektor row there is nothing to base the dynamics on, so the person simply gets
        ' no vector rows.
        If dtVek.Rows.Count = 0 Then Exit Sub
        drVektor = dtVek.Rows(0)

        dtPersVek = mdsPerson.DataTable("persVek")
        anwDynart = drVektor.Item("ArAnwDynArt") & ""
        anwDynBetrag = drVektor.Item("ArAnwDynBetrag") & ""
        begrArt = drVektor.Item("ArBegrArt") & ""
        bgwert = drVektor.Item("ArBegrWert") & ""
        awz = drVektor.Item("ArWartezeit") & ""
        dynWartezeit = drVektor.Item("ArDynWartezeit") & ""
        startDatum = drPers.Item("datumErstZugang") & ""
        gebdat = drPers.Item("gebdat")
        ' The Single ArWert is read into a String for doComputeBasisVektor.
        anfbetrag = drDyn.Item("Arwert")
        eintrittDatum = drPers.Item("datumErstZugang")
        Dim DatumZ As DateTime = drPers.Item("datumZusage")


        Dim renteAbI As Single
        ' A renteab above 20 counts as an explicit age. Otherwise "G" or empty selects the age from
        ' getRenteAbmitAnhebung. Any other value goes through as it stands.
        If IsNumeric(drPers.Item("renteab")) AndAlso drPers.Item("renteab") > 20 Then
            renteAbI = drPers.Item("renteab")
        ElseIf SettingsPlanung.getSysPar("renteab", colRG, "") = "G" Or SettingsPlanung.getSysPar("renteab", colRG, "") = "" Then
            renteAbI = getRenteAbmitAnhebung(gebdat)
        Else
            renteAbI = SettingsPlanung.getSysPar("renteab", colRG, "")
        End If
        renteae = getRentenEintrittsDatum(renteAbI, gebdat)
        ' The retirement date from renteAbI, and the date at age 65, are passed separately next to
        ' renteAbI itself.
        vek = vektorBerechnung.doComputeBasisVektor(anfbetrag, startDatum, gebdat, awz, dynWartezeit, anwDynart, anwDynBetrag, _
                                     eintrittDatum, DatumZ, begrArt, bgwert, renteae, renteAbI, getRentenEintrittsDatum(65, gebdat))

        ' The array is sized 0 to 116 in its first dimension, but only rows 1 to 115 are stored.
        ' Each persVek row takes its year from the date in column cjahr and its value from column
        ' cprozent.
        For i As Integer = 1 To 115
            drPersVek = dtPersVek.NewRow
            dtPersVek.Rows.Add(drPersVek)
            drPersVek.Item("persid") = persId
            drPersVek.Item("vektorart") = "Ar"
            drPersVek.Item("jahr") = CDate(vek(i, cjahr)).Year
            drPersVek.Item("wert") = vek(i, cprozent)
            drPersVek.Item("datum") = vek(i, cjahr)
        Next
    End Sub
    ''' <summary>
    ''' Standard retirement age by birth year: before 1953 it is 65, from 1953 to 1961 it is 66, and
    ''' from 1962 on it is 67. For example, 1960 gives 66. A value that is not a date gives 0. The
    ''' result is a String that callers convert to Single.
    ''' </summary>
    Private Function getRenteAbmitAnhebung(gebDat As String) As String
        Dim GebJahr As Integer
        If Not IsDate(gebDat) Then Return 0
        GebJahr = CDate(gebDat).Year
        If GebJahr < 1953 Then
            Return 65
        ElseIf GebJahr < 1962 Then
            Return 66
        Else
            Return 67
        End If
    End Function
    ''' <summary>
    ''' Turns an age in years and a birth date into a pension start on the first day of a month. For
    ''' example, age 66 and birth on 15 March 1960 give 15 March 2026, which moves to 1 April 2026.
    ''' Birth on 1 March 1960 stays on 1 March 2026.
    ''' </summary>
    Friend Function getRentenEintrittsDatum(renteAb As Single, gebDat As Date) As DateTime
        Dim rab As Single = Fix(renteAb)
        ' The fraction of a year is converted to days at 365 per year. For example, 65.5 gives 65
        ' years plus 0.5 × 365 days.
        Dim raTage As Single = (renteAb - rab) * 365
        getRentenEintrittsDatum = DateAdd(DateInterval.Year, rab, gebDat)
        If raTage > 0 Then getRentenEintrittsDatum = DateAdd(DateInterval.Day, raTage, getRentenEintrittsDatum)
        ' Only a birth date that is not on the 1st moves the date to the first day of the
        ' following month, while a birth on the 1st keeps the computed day.
        If gebDat.Day <> 1 Then getRentenEintrittsDatum = DateAdd(DateInterval.Month, 1, getRentenEintrittsDatum) : getRentenEintrittsDatum = DateSerial(getRentenEintrittsDatum.Year, getRentenEintrittsDatum.Month, 1)
    End Function
End Module
