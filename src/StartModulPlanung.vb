' Prepares the planning module at startup. It checks a licence string and copies its properties
' into shared globals such as GlobalVars and PrAllg. It resolves the scenario Access database
' path, copying a template file if the database is missing. It also tracks per-day user sessions
' against the licensed user count and adds missing columns to an existing database. checkLicence
' grades the licence, the readLicence routines set edition and module flags from it,
' addMyDbAccount and removeMyDbAccount work through the shared privConn, and checkDatabases
' upgrades the schema through the connection passed to it.
Imports System.IO
Imports System.Runtime.InteropServices

Module StartModulPlanung

    <ComVisible(False)>
    Enum licenceState
        abgelaufen
        demo
        ok
        ungültig
    End Enum

    ''' <summary>
    ''' Only ever switches GlobalVars.isDemoLizenz on, never off. A null or empty licence returns
    ''' before any flag changes. Any other licence sets glob_Planungsbaustein to True whatever its
    ''' content.
    ''' </summary>
    Friend Sub readLicencePropertiesPL(ByVal licence As String, Optional ByVal d As Date = #12:00:00 AM#)
        Dim lic As New lizenz
        Dim lz As New lizenz
        Dim customer As String = General.licenceString
        If licence Is Nothing Then Exit Sub
        If licence.Length = 0 Then Exit Sub
        lic.extract_lizinfo(licence.Trim())

        ' Once the demo flag is set it stays set, so the licence is not inspected again.
        If GlobalVars.isDemoLizenz Then

        Else
            If lic.isDemo() Then
                GlobalVars.isDemoLizenz = True
            End If
        End If
        GlobalVars.glob_Planungsbaustein = True
    End Sub

    ''' <summary>
    ''' Unlike readLicencePropertiesPL, this overwrites every licence-derived global, so
    ''' isDemoLizenz is reset to the licence's own state. The early Exit Sub for null or empty input
    ''' sits inside Try, so Finally still restores the cursor.
    ''' </summary>
    Friend Sub readLicenceProperties(ByVal licence As String,
                                      Optional ByVal d As Date = #12:00:00 AM#)
        Dim lic As New lizenz

        Cursor.Current = Cursors.WaitCursor
        Try
            If licence Is Nothing Then Exit Sub
            If licence.Length = 0 Then Exit Sub
            lic.extract_lizinfo(licence.Trim())
            PrConst.customer = lic.customer
            ' CInt throws if NoOfLicences is not numeric. The Catch then shows a message, and
            ' globals set before this step keep their new values while later ones stay unchanged.
            GlobalVars.noOfLicences = CInt(lic.NoOfLicences)
            If lic.isDemo() Then
                GlobalVars.isDemoLizenz = True
            Else
                GlobalVars.isDemoLizenz = False
            End If

            ausbauStufe(lic)

            ' The Beamten property wins over the Angestellten property. A licence with both yields
            ' glob_beamt True and glob_standard False, and a licence with neither gives the
            ' standard edition.
            If lic.PropertiesAsBool(licenceProperties.isBeamtenversion) Then
                GlobalVars.glob_standard = False
                GlobalVars.glob_beamt = True
            Else
                If lic.PropertiesAsBool(licenceProperties.isAngestelltenversion) Then
                    GlobalVars.glob_standard = False
                    GlobalVars.glob_beamt = False
                Else
                    GlobalVars.glob_standard = True
                    GlobalVars.glob_beamt = False
                End If
            End If

            PrAllg.lizenzierteKomponenten = ""

            ' Both conditions are required. A trimmed licence of 19 characters or fewer always
            ' gets "Nein", even if the property is set.
            If licence.Trim.Length > 19 AndAlso lic.PropertiesAsBool(licenceProperties.Planungsbaustein) Then
                PrAllg.lizenzierteKomponenten &= "Planungsbaustein: Ja" & vbCrLf
                GlobalVars.glob_Planungsbaustein = True
            Else
                GlobalVars.glob_Planungsbaustein = False
                PrAllg.lizenzierteKomponenten &= "Planungsbaustein: Nein" & vbCrLf
            End If

            ' This override for one customer value runs after the text was written, so the
            ' component text can still read "Nein" while the flag is True.
            If lic.customer = "EVDELIN" Then GlobalVars.glob_Planungsbaustein = True

            ' Removes the trailing CRLF. For the Beamten edition a Landesbesoldung line is
            ' appended afterwards with its own CRLF, giving for example "Planungsbaustein: Ja"
            ' CRLF "Landesbesoldung: Nein" CRLF.
            If PrAllg.lizenzierteKomponenten.EndsWith(vbCrLf) Then
                PrAllg.lizenzierteKomponenten = PrAllg.lizenzierteKomponenten.Substring(0,
                                                                                        PrAllg.lizenzierteKomponenten.Length - 2)
            End If
            ' The state subscription is only read for the Beamten edition. Other editions always
            ' get glob_haslandesabo False and no second text line.
            If GlobalVars.glob_beamt = True Then
                If lic.PropertiesAsBool(TVoeD.licenceProperties.landeslizenz) Then
                    GlobalVars.glob_haslandesabo = True
                    PrAllg.lizenzierteKomponenten &= "Landesbesoldung: Ja" & vbCrLf
                Else
                    GlobalVars.glob_haslandesabo = False
                    PrAllg.lizenzierteKomponenten &= "Landesbesoldung: Nein" & vbCrLf
                End If
            Else
                GlobalVars.glob_haslandesabo = False
            End If
            If licence.Trim.Length > 18 Then
            End If

        Catch ex As Exception
            MsgBox("Fehler in Zeile 162: " & ex.Message, vbCritical, "HPR Planungsbaustein")
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Concatenating "" turns a Nothing licence into an empty string before it is checked against
    ''' the product code. Expiry is only tested after a successful check, and any exception falls
    ''' through to the final ungültig.
    ''' </summary>
    Friend Function checkLicence(ByVal licence As String) As StartModulPlanung.licenceState
        Try
            Dim b As Boolean = False
            Dim lic As lizenz
            lic = New lizenz
            b = lic.CheckLicence(licence & "", "PR65", True)

            If Not b Then
                ' On a failed check the raw licence string is shown in a message box before
                ' returning ungültig.
                MsgBox(licence)
                Return licenceState.ungültig
            End If

            If lic.Expired Then
                Return licenceState.abgelaufen
            End If
            ' b is necessarily True here, because the False case has already returned. The Return
            ' after the Try is reached only through an exception.
            If b Then
                Return licenceState.ok
            End If
        Catch ex As Exception
        End Try
        Return licenceState.ungültig
    End Function

    ''' <summary>
    ''' Stores the report folder and database path in GlobalVars. An empty SzenarienDB setting
    ''' defaults to HPR5Planung.mdb in the working path. Every failure shows a message and returns
    ''' False. True means DATA_MDB exists, and the path is then shown in the form's status strip.
    ''' </summary>
    Friend Function setDatabasesPath(ByVal frmBestand As frmBestand) As Boolean
        GlobalVars.crx_lib = General.getProgramData & "\ReportsPB"

        If My.Settings.SzenarienDB = "" Then
            My.Settings.SzenarienDB = getWorkingPath() & "HPR5Planung.mdb"
        End If
        GlobalVars.DATA_MDB = My.Settings.SzenarienDB

        If Not File.Exists(GlobalVars.DATA_MDB) Then
            ' The template is checked before any folder is created, so a missing template leaves
            ' the file system untouched.
            If Not File.Exists(General.getProgramData & "\Daten\hpr5Planung.mdb") Then
                MsgBox("Datenbank '\Daten\hpr5Planung.mdb' nicht vorhanden" &
                       vbCrLf & "Das Programm kann nicht ausgeführt werden",
                                vbCritical, "HPR Planungsbaustein")
                Return False
            End If
            Try
                If Not Directory.Exists(Path.GetDirectoryName(GlobalVars.DATA_MDB)) Then
                    MkDir(Path.GetDirectoryName(GlobalVars.DATA_MDB))
                End If
            Catch ex As Exception
                MsgBox("Das Verzeichnis '" & Path.GetDirectoryName(GlobalVars.DATA_MDB) &
                                   "' kann nicht erstellt werden!",
                       vbExclamation, "HPR Planungsbaustein")
                Return False

            End Try
            Try
                FileCopy(General.getProgramData & "\Daten\hpr5Planung.mdb", GlobalVars.DATA_MDB)
            Catch ex As Exception
                MsgBox("Die Datei '" & General.getProgramData & "\Daten\hpr5Planung.mdb" &
                       "' kann nicht nach " & Path.GetDirectoryName(GlobalVars.DATA_MDB) &
                                   " kopiert werden!",
                       vbExclamation, "HPR Planungsbaustein")
                Return False

            End Try

            If Not File.Exists(GlobalVars.DATA_MDB) Then
                MsgBox("Einrichten der Datenbank fehlgeschlagen",
                       vbCritical, "HPR Planungsbaustein")
                Return False
            End If
            ' Clears any read-only or other attribute carried over from the template, so the
            ' copied database is writable as a normal file.
            File.SetAttributes(GlobalVars.DATA_MDB, FileAttributes.Normal)
        End If

        frmBestand.StatusStripDatenbank.Text = GlobalVars.DATA_MDB


        Return True
    End Function

    ''' <summary>
    ''' frage commandline nach Vorlagennamen
    ''' </summary>
    ''' <returns>Vorlagennamen</returns>
    ''' <remarks>bezuglos</remarks>
    Private Function parsecommand(ByVal cmdstr As String, ByVal srchstr As String) As String
        Dim ipos As Integer
        Dim outstr As String
        ' InStr is 1-based, and Mid skips the search string plus one separator character. For
        ' "a;vorlage=X1;b" with "vorlage", ipos is 3 and Mid starts at 11, giving "X1;b". The next
        ' ";" is at 3, so Left takes 2 characters and returns "X1".
        ipos = InStr(cmdstr, srchstr)

        If ipos > 0 Then
            outstr = Mid(cmdstr, ipos + srchstr.Length + 1)

            ipos = InStr(outstr, ";") - 1
            ' When no ";" follows, InStr gives 0 and ipos becomes -1, so the whole remainder is
            ' returned. A ";" right at the start gives ipos 0 and an empty result.
            If ipos >= 0 Then
                parsecommand = Left(outstr, ipos)

            Else
                parsecommand = outstr

            End If
        Else
            parsecommand = ""

        End If

    End Function

    ''' <summary>
    ''' On Error Resume Next lets privConn be cleared even if closing fails. A second call does
    ''' nothing because privConn is then Nothing.
    ''' </summary>
    Friend Sub closeDatabases()

        On Error Resume Next
        If privConn IsNot Nothing Then
            If Not privConn.isClosed Then
                privConn.CloseConn()
            End If
            privConn = Nothing
        End If


    End Sub
    Friend Function addMyDbAccount() As Boolean
        Dim drBenutzer As DataRow
        Dim benutzerRows() As DataRow
        Dim tbBenutzer As DataTable
        Dim xMultiDS As clsMultiDS
        Dim maxLicences As Integer
        Try

            ' Only the day of month is compared. On the 5th, rows dated the 5th of any month are
            ' kept, while rows from the 4th are deleted.
            privConn.CallSQL("Delete from Benutzer where Day(Datum ) <>  " &
                             System.DateTime.Today.Day & " ", True, False)
            privConn.CallSQL("Delete from Sperren where Day(Datum ) <>  " &
                             System.DateTime.Today.Day & " ", True, False)


            ' Single quotes are doubled so the values stay inside the SQL and filter string
            ' literals.
            xMultiDS = New clsMultiDS("Select * from Benutzer where Lizenz='" &
                                      (General.licenceString & "").Replace("'", "''") & "'",
                                      "Benutzer", privConn)
            tbBenutzer = xMultiDS.DataTable("Benutzer")
            benutzerRows = tbBenutzer.Select("BenutzerName='" &
                                             (registrierterBenutzerName & "").Replace("'", "''") & "' AND RechnerName='" &
                                             My.Computer.Name.Replace("'", "''") & "'")

            ' A user already registered on this machine is accepted without counting. Otherwise a
            ' new row needs free capacity, and a licence count of 0 is treated as 1. With 3
            ' licences, 3 existing rows refuse the login, while 2 rows let a fourth row be added.
            If benutzerRows.Length = 0 Then

                maxLicences = noOfLicences
                If maxLicences = 0 Then maxLicences = 1
                If tbBenutzer.Rows.Count >= maxLicences Then
                    MsgBox("Ihre Lizenz erlaubt nur eine Anmeldung von " &
                           noOfLicences.ToString & " Benutzer!", vbExclamation, "HPR Planungsbaustein")
                    Return False
                End If

                drBenutzer = tbBenutzer.NewRow
                drBenutzer("BenutzerName") = registrierterBenutzerName
                drBenutzer("RechnerName") = My.Computer.Name
                drBenutzer("Datum") = Today
                drBenutzer("Lizenz") = licenceString
                tbBenutzer.Rows.Add(drBenutzer)
                xMultiDS.Update("Benutzer")
            End If
        Catch ex As Exception
        Finally
            ' privConn is left closed on every path once the Try has been entered.
            If Not privConn.isClosed Then
                privConn.CloseConn()
            End If
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Removes only the first row matching this user and machine. Errors are shown through
    ''' PrAllg.show_msg, and unlike addMyDbAccount the connection is not closed here.
    ''' </summary>
    Private Sub removeMyDbAccount()
        Dim drBenutzer As DataRow
        Dim tbBenutzer As DataTable
        Dim xMultiDS As clsMultiDS
        Try
            xMultiDS = New clsMultiDS("Select * from Benutzer where BenutzerName='" &
                                      (registrierterBenutzerName & "").Replace("'", "''") & "' and RechnerName='" &
                                      My.Computer.Name.Replace("'", "''") & "'",
                                      "Benutzer", privConn)
            tbBenutzer = xMultiDS.DataTable("Benutzer")
            If tbBenutzer.Rows.Count > 0 Then
                drBenutzer = tbBenutzer.Rows(0)
                drBenutzer.Delete()
                xMultiDS.Update("Benutzer")
            End If

        Catch ex As Exception
            PrAllg.show_msg(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' On Error Resume Next means a failing statement is skipped and the upgrade carries on, for
    ''' example when no sysPar Release row exists. The vektor table is created only together with
    ''' the Recht column, so it is made just when Recht is absent.
    ''' </summary>
    Friend Function checkDatabases(ByVal privConn As clsConn) As Boolean

        ' hier könnte man primitiv anhand der Anzahl der spalten oder Tabellen feststellen, was noch fehlt...
        On Error Resume Next
        Dim dr As DataRow
        Dim dt As DataTable
        Dim mds As New clsMultiDS("Select * from sysPar where Code='Release'", "sysPar", privConn)
        dr = mds.DataTable("sysPar").Rows(0)
        ' The 1=2 condition returns no rows, so only the table's column list is loaded for the
        ' Contains checks.
        mds.Add("Select * from zugang where 1=2", "zugang")
        dt = mds.DataTable("zugang")
        If Not dt.Columns.Contains("Recht") Then
            privConn.CallSQL("alter table zugang add Recht char(3)", True)
            privConn.CallSQL("alter table zugang add AR single", True)
            privConn.CallSQL("alter table zugang add IR single", True)
            privConn.CallSQL("alter table zugang add HR single", True)
            privConn.CallSQL("alter table zugang add STG single", True)
            privConn.CallSQL("CREATE table vektor (id counter primary key not null," &
                             "ArAnwDynArt varchar(30),ArAnwDynBetrag single,ArBegrArt varchar(30)," &
                             "ArBegrWert single,ArWartezeit integer, ArDynWartezeit integer,ArStartDatum datetime)", True)

        End If
        If Not dt.Columns.Contains("personengruppe") Then
            privConn.CallSQL("alter table zugang add personengruppe char(20)", True)
        End If
        If Not dt.Columns.Contains("betrag") Then
            privConn.CallSQL("alter table zugang add betrag single", True)
        End If
        If Not dt.Columns.Contains("mandant") Then
            privConn.CallSQL("alter table zugang add mandant char(100) default 'PlanungsMandant'", True)
        End If
        Dim changed As Boolean = False
        mds.Add("SELECT * FROM Prognose WHERE 1=2", "Prognose")
        dt = mds.DataTable("Prognose")
        If Not dt.Columns.Contains("gueltig") Then
            privConn.CallSQL("ALTER TABLE Prognose ADD gueltig smalldatetime", True, True)
            changed = True
        End If
        If Not dt.Columns.Contains("abStichtag") Then
            privConn.CallSQL("ALTER TABLE Prognose ADD abStichtag bit", True, True)
            changed = True
        End If
        If Not dt.Columns.Contains("aktive") Then
            privConn.CallSQL("ALTER TABLE Prognose ADD aktive bit", True, True)
            changed = True
        End If
        If Not dt.Columns.Contains("la") Then
            privConn.CallSQL("ALTER TABLE Prognose ADD la bit", True, True)
            changed = True
        End If

        ' Existing Prognose rows are initialised only when at least one column was just added.
        ' abStichtag is set to 1 or 0 by comparing the sysPar text, and gueltig is copied from
        ' stichtag.
        If changed Then
            If SettingsPlanung.getSysPar("prognoseSttagHandling", "") = "alle angegebenen Erhöhungen werden ab dem Berechnungsstichtag verwendet" Then
                privConn.CallSQL("UPDATE Prognose set abStichtag =1", True, True)
            Else
                privConn.CallSQL("UPDATE Prognose set abStichtag =0", True, True)
            End If
            privConn.CallSQL("UPDATE prognose set gueltig=stichtag", True, True)
            If SettingsPlanung.getSysPar("prognoseSttagHandling", "") = "alle angegebenen Erhöhungen werden ab dem Berechnungsstichtag verwendet" Then
                privConn.CallSQL("UPDATE Prognose set abStichtag =1", True, True)
            Else
                privConn.CallSQL("UPDATE Prognose set abStichtag =0", True, True)
            End If
            privConn.CallSQL("UPDATE prognose set gueltig=stichtag", True, True)
            ' The PrognoseLaDyn value is placed unquoted into the SQL as the Wert literal. The row
            ' is inserted with la set to 1, aktive set to 0 and SQLBestand set to -1.
            If SettingsPlanung.getSysPar("PrognoseLaDyn", "") <> "" Then
                Dim wert = SettingsPlanung.getSysPar("PrognoseLaDyn", "")
                privConn.CallSQL("INSERT INTO Prognose (gueltig,stichtag,abStichtag,aktive,la,Wert,SQLBestand)" & "VALUES('01.01.2017','01.01.2017',1,0,1," & wert & "," & -1 & ")", True, True)
            End If


        End If
    End Function

End Module
