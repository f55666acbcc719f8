' Runs the start-up of the main holdings form and backs its report output. The Load handler
' detects the development environment, migrates user settings, restores the window geometry, fills
' the client (Mandant) grid columns and then calls start(). start() resolves and opens the
' databases, fills the start screen, shows the form, loads the main dataset and the report list,
' and narrows the salary-table choices. openDatabases must succeed before openMainMds and
' getVorhandeneBesoldung, because they use the privConn and hpr5SystemConn it sets. start() also
' sets buf_maxBekanntAB, which fillCMBBesTab later reads. fillPnlCRX runs the evaluation and shows
' the chosen report, with its parameters filled in by putReportParams.
Imports FastReportViewer
Imports Planungsbaustein.frmImportBestand


Partial Friend Class frmBestand
    Inherits System.Windows.Forms.Form

    Private Sub frmBestand_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            ' The development flag is set only when the vshost helper file sits in the current
            ' directory. Any exception while checking leaves the flag False.
            isEntwUmgebung = System.IO.File.Exists(My.Computer.FileSystem.CurrentDirectory & "\" & "HPR6.vshost.application")
            Application.DoEvents()
        Catch ex As Exception
            isEntwUmgebung = False
        End Try

        'Hier steht die globale Variable, auf die der Zugriff von den anderen Fenstern möglich sein soll
        planungAnlegen.globFrmBestand = Me

        ' Check, ob settings schon upgedated werden müssen
        Try
            ' The flag is stored as the text "False" or "True", not as a Boolean.
            ' My.Settings.Upgrade pulls earlier user settings forward, and flipping the flag keeps
            ' this from running again.
            If My.Settings.SettingsUpgraded = "False" Then
                My.Settings.Upgrade()
                My.Settings.SettingsUpgraded = "True"
            End If

        Catch ex As Exception
            ' Upgrade fails when the settings folder is not writable. The hint names the local
            ' application-data path in the form getOS reports, and End then stops the whole
            ' application.
            Dim windows As String = getOS()
            If windows = "Windows 7" OrElse windows = "Windows 8" Then
                MsgBox("Fehler in Zeile 372: " + ex.Message + vbCrLf + vbCrLf + "Bitte prüfen Sie ob Sie im Verzeichnis 'Benutzer\[Benutzer]\Appdata\Local' Schreibrechte besitzen", MsgBoxStyle.Critical, "HPR Planungsbaustein")
            Else
                MsgBox("Fehler in Zeile 374: " + ex.Message + vbCrLf + vbCrLf + "Bitte prüfen Sie ob Sie im Verzeichnis 'Dokumente und Einstellungen\[Benutzer]\Lokale Einstellungen\Anwendungsdaten' Schreibrechte besitzen", MsgBoxStyle.Critical, "HPR Planungsbaustein")
            End If
            End
        End Try

        ' global Var setzen, die geprüft werden beim Ausklappen

        panel3Left = Panel3.Left
        ' The original positions of Panel3 and cmdPrint are kept so that expanding and collapsing
        ' can put them back later.
        cmdPrintLeft = cmdPrint.Left

        ''letzte Größe einstellen
        If (My.Settings.frmBestandHeight > 500) Then
            ' Stored sizes are used only above 500 pixels and stored positions only above 0. For
            ' example, a saved height of 300 is ignored and the designer height stays.
            Height = My.Settings.frmBestandHeight
        End If
        If (My.Settings.frmBestandLeft > 0) Then
            Left = My.Settings.frmBestandLeft
        End If
        If (My.Settings.frmBestandTop > 0) Then
            Top = My.Settings.frmBestandTop
        End If
        If (My.Settings.frmBestandWidth > 500) Then
            Width = My.Settings.frmBestandWidth
        End If
        Application.DoEvents()

        ' The license check runs before any grid or database work.
        doLizenzPruefung()

        ' This runs before startScreen fills txtDatenbank. If the box is still empty here, both
        ' Mandant lists are just cleared.
        fillGridColumnMandant()

        'Startscreen zusammen bauen
        buildStartScreen()

        'Alle Lohnarten von DB nach Const-Daten übertragen 
        PrConst.init()

        ' ##################################################################################
        'Positionierung Tabcontrol
        tabControl1.Top = -1
        tabControl1.Left = 0
        ' The tab control fills its parent, less a small margin. The anchor on all four sides
        ' makes it resize with the form afterwards.
        tabControl1.Width = tabControl1.Parent.Width - 6
        tabControl1.Height = tabControl1.Parent.Height - 50
        tabControl1.Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top Or AnchorStyles.Bottom

        ' The release string is added to the caption. startScreen may later add the database path
        ' after it.
        Text = Text & " " & getRelease()
        start()
    End Sub

    ''' <summary>
    ''' Builds the Mandant choices as "PlanungsMandant" followed by every MandantName from the
    ''' Mandant table of the database named in txtDatenbank.
    ''' </summary>
    Private Sub fillGridColumnMandant()
        colPlMandant.Items.Clear()
        colDYNMandant.Items.Clear()
        If txtDatenbank.Text.Trim <> "" Then
            Dim conn As clsConn = planungAuswertung.connect(txtDatenbank.Text)
            Dim mds As New clsMultiDS("SELECT MandantName FROM Mandant", "Mandant", conn, False, Nothing, False)
            colPlMandant.Items.Add("PlanungsMandant")
            colDYNMandant.Items.Add("PlanungsMandant")
            For Each dsRow As Data.DataRow In mds.DataTable("Mandant").Rows
                colPlMandant.Items.Add(dsRow("MandantName"))
                colDYNMandant.Items.Add(dsRow("MandantName"))
            Next
            ' The combo cells of rows that already exist keep their own item lists, so each one is
            ' cleared and refilled.
            For Each row As Windows.Forms.DataGridViewRow In grdPlanungBeamt.Rows
                CType(row.Cells("colPlMandant"), DataGridViewComboBoxCell).Items.Clear()
                CType(row.Cells("colPlMandant"), DataGridViewComboBoxCell).Items.AddRange(colPlMandant.Items)
            Next
            For Each row As DataGridViewRow In grdPlanungDynamik.Rows
                CType(row.Cells("colDYNMandant"), DataGridViewComboBoxCell).Items.Clear()
                ' The Dynamik cells are filled from colPlMandant.Items, which were filled with the
                ' same entries as colDYNMandant.
                CType(row.Cells("colDYNMandant"), DataGridViewComboBoxCell).Items.AddRange(colPlMandant.Items)
            Next
        End If

    End Sub

    Private Sub start()

        Try

            ' A false result ends start-up by closing the form.
            If Not setDatabasesPath(Me) Then
                Me.Close()
                Exit Sub
            End If
            ' openDatabases has said why it failed; nothing below works without the database.
            If Not openDatabases() Then Exit Sub
            ' Sets txtDatenbank from the command line or the last used database. The later
            ' Stichtag lookup and fillCMBBesTab depend on it.
            startScreen()

            ' Handling Downgrades Landesbesoldung
            buf_maxBekanntAB = handleDownGradesLandesbesoldung()

            System.Windows.Forms.Application.DoEvents()

            ' TOP: Settings lesen, hier erst, da ReportVerwaltung zuvor noch übernehmen muss Verzeichnis

            ''letzten windowstate 
            Select Case My.Settings.windowstate
                Case FormWindowState.Maximized
                    Me.WindowState = FormWindowState.Maximized
            End Select

            ' The form is shown before the main dataset and the report list are loaded.
            Show()

            openMainMds()

            ' Printing is enabled only when the report library folder exists. Otherwise the report
            ' combo stays unfilled.
            If System.IO.Directory.Exists(crx_lib) Then
                fillCmbReports()
                cmdPrint.Enabled = True
                cmbReports.Text = My.Settings.bericht
            Else
                cmdPrint.Enabled = False
            End If
            ' Failures while reading these checkbox settings are ignored, and the boxes keep their
            ' designer values.
            Try
                chkShowStichtag.Checked = My.Settings.showStichtag
                chkUseBw.Checked = My.Settings.useBW
                chkMandanten.Checked = My.Settings.mandant
                chkPersonenGruppen.Checked = My.Settings.gruppe
            Catch ex As Exception
            End Try

            'Jahr ermitteln für Berichte 
            Try
                ' Opens a separate connection to the database in txtDatenbank to read the first
                ' Stichtag. If the table is empty or the read fails, the exception is swallowed
                ' and txtRGStichtag is left as it was.
                Dim path As String = txtDatenbank.Text
                Dim login = New clsLogin("admin", hppw, "", path, getProvider(path), "", False, False)
                Dim conn As clsConn = login.GetConn
                conn.Provider = getProvider(path)
                conn.SetConn(login.GetConnStr)
                Dim mdsStichtag As New clsMultiDS("select Stichtag from RechengrundlagenAllgemein", "RechengrundlagenAllgemein", conn, False, Nothing, False)
                Dim dt As DataTable = mdsStichtag.DataTable("RechengrundlagenAllgemein")
                txtRGStichtag.Text = CType(dt.Rows(0).Item("Stichtag"), String)
            Catch ex As Exception
            End Try

            ' Besoldungstabelle Begrenzen bei Downgrades
            fillCMBBesTab()

        Catch ex As Exception
            ' Any other start-up error is reported together with the stack trace, and the form
            ' stays open.
            MsgBox("Fehler beim Öffnen der Datenbank: " & ex.Message & vbCrLf & ex.StackTrace, MsgBoxStyle.Information, "HPR Planungsbaustein")
        End Try

    End Sub

    ''' <summary>
    ''' Returns the latest allowed "ab" date for salary tables. The customer name is compared in
    ''' upper case. The text literals are converted to DateTime implicitly, so they are read with
    ''' the current culture's date format.
    ''' </summary>
    Private Function handleDownGradesLandesbesoldung() As DateTime
        ' Downgrades aus Kundenanforderungen
        Select Case customer.ToUpper
            Case "SPSS"
                Return "31.12.2010"
        End Select
        Return "01.01.9999"
    End Function

    ''' <summary>
    ''' Fills the fixed choice lists. Most of them begin with an empty entry so that no choice is
    ''' preselected.
    ''' </summary>
    Private Sub fillCMBWhileStarting()
        cmbVorhPRognosen.Items.Clear()
        cmbVorhPRognosen.Items.Add("gelöscht werden")
        cmbVorhPRognosen.Items.Add("bleiben")

        ' ##################################################################################
        cmbFluktuation.Items.Clear()
        cmbFluktuation.Items.Add("")
        cmbFluktuation.Items.Add("Keine")
        cmbFluktuation.Items.Add("Linear")

        ' ##################################################################################
        ' Rechengrundlagen Bewertungsverfahren füllen
        cmbBewertungsVerfahren.Items.Clear()
        cmbBewertungsVerfahren.Items.Add("")
        cmbBewertungsVerfahren.Items.Add("EStG Teilwertverfahren")
        cmbBewertungsVerfahren.Items.Add("HGB Teilwertverfahren")
        cmbBewertungsVerfahren.Items.Add("HGB Anwartschaftsbarwertverfahren (PUC)")
        cmbBewertungsVerfahren.Items.Add("IFRS (IAS 19) Anwartschaftsbarwertverfahren")

        ' ##################################################################################
        ' Rechengrundlagen Besoldungstabelle Bundesland füllen
        If glob_beamt Then
            cmbRGBundesLand.Items.Clear()
            cmbRGBundesLand.Items.Add("")
            ' Without the state subscription only "Bund" is offered. With it, every entry of
            ' PrConst.bundesLand is offered.
            If glob_haslandesabo Then
                For Each land As Object In PrConst.bundesLand
                    cmbRGBundesLand.Items.Add(land)
                Next
            Else
                cmbRGBundesLand.Items.Add("Bund")
            End If

            ' ##################################################################################
            ' Rechengrundlagen Besoldungsdaten füllen  '
            cmbBesTabelle.Items.Clear()
            cmbBesTabelle.Items.Add("")
            cmbBesTabelle.Items.Add("zum Stichtag gültige")
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the salary-table list for the chosen Bundesland and keeps the user's earlier pick
    ''' if it is still in the list. When the lookup returns Nothing, the combo is left untouched.
    ''' </summary>
    Private Sub fillCMBBesTab()
        Dim dt As DataTable = getVorhandeneBesoldung(cmbRGBundesLand.Text)
        If dt IsNot Nothing Then
            Dim selected As String = cmbBesTabelle.Text
            cmbBesTabelle.Items.Clear()
            cmbBesTabelle.Items.Add("zum Stichtag gültige")
            For Each dr As DataRow In dt.Rows
                ' Only rows whose "ab" date lies before buf_maxBekanntAB are offered. For example,
                ' with a cutoff at the end of one year, a row starting in the following spring is
                ' dropped and a row starting that January is kept. Each entry is the Bundesland
                ' text, a space and the "zum" value.
                If dr("ab") < buf_maxBekanntAB Then
                    cmbBesTabelle.Items.Add(cmbRGBundesLand.Text & " " & dr("zum"))
                End If
            Next
            ' If the earlier pick is gone, the list falls back to the table valid at the Stichtag,
            ' which is always the first item.
            If cmbBesTabelle.Items.Contains(selected) Then
                cmbBesTabelle.Text = selected
            Else
                cmbBesTabelle.Text = "zum Stichtag gültige"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns the existing salary adjustments for a Bundesland, newest "zum" first. Results are
    ''' held in a Static Collection keyed by Bundesland, so each Bundesland is queried at most once
    ''' for the life of this form instance. The cache is never refreshed.
    ''' </summary>
    Friend Function getVorhandeneBesoldung(pBundesland As String) As DataTable
        Static vorhandeneBesoldungCache As New Collection
        Dim SQL As String
        Dim lBundesland As String = pBundesland
        Try
            If Not vorhandeneBesoldungCache.Contains(lBundesland) Then
                ' The first entry of PrConst.bundesLand selects the federal table anpassungenBund.
                ' Every other name is read from anpassungenland, filtered by Bundesland.
                If pBundesland = PrConst.bundesLand(0) Then
                    SQL = "select ab,zum from anpassungenBund where not zum is null AND vorhanden=-1 order by zum DESC"
                    Dim mds As New clsMultiDS(SQL, "anpassungenBund", hpr5SystemConn, False, Nothing, False)
                    Dim dt As DataTable = mds.DataTable("anpassungenBund")
                    vorhandeneBesoldungCache.Add(dt, lBundesland)
                Else
                    ' Single quotes in the name are doubled so that the text can be placed inside
                    ' the SQL string literal.
                    SQL = "select ab,zum from anpassungenland where not zum is null AND Bundesland='" & Replace(pBundesland, "'", "''") & "' AND vorhanden=-1 order by zum DESC"
                    Dim mds As New clsMultiDS(SQL, "anpassungenland", hpr5SystemConn, False, Nothing, False)
                    Dim dt As DataTable = mds.DataTable("anpassungenland")
                    vorhandeneBesoldungCache.Add(dt, lBundesland)
                End If
            End If
            getVorhandeneBesoldung = CType(vorhandeneBesoldungCache(lBundesland), DataTable)
        Catch ex As Exception
            ' On any failure the user sees a message and the caller receives Nothing, which
            ' fillCMBBesTab treats as "leave the list alone".
            MsgBox("Fehler in Zeile 1726: " & ex.Message, MsgBoxStyle.Information, "HPR Planungsbaustein")
            Return Nothing
        End Try
    End Function

    Private Sub openMainMds()
        ' Loads every row of the vektor table through privConn, so openDatabases must have run
        ' first.
        mdsMain = New clsMultiDS("Select * from vektor", "vektor", privConn, False, Nothing, False)
    End Sub

    Private Sub startScreen()

        ' A command line such as "DATA_MDB=x.mdb" gives the path after the 9-character prefix,
        ' here x.mdb. That path also goes into the caption. Without the prefix, the last used
        ' database from the settings is used.
        If Command().StartsWith("DATA_MDB=") Then
            txtDatenbank.Text = Command().Substring(9)
            Text = Text & " " & txtDatenbank.Text
        Else
            txtDatenbank.Text = My.Settings.letzteDatenbank
        End If

        ' Scenario names come from the system parameters, with the user settings as the default.
        txtSzenario1Name.Text = getSysPar("Szenario1Name", My.Settings.Szenario1Name)
        txtSzenario2Name.Text = getSysPar("Szenario2Name", My.Settings.Szenario2Name)
        txtSzenario3Name.Text = getSysPar("Szenario3Name", My.Settings.Szenario3Name)

        ' Without civil servant data, the Beamte grid, the prognosis panel and the salary-table
        ' controls are hidden. The Dynamik grid then fills the space, and its hire label text
        ' moves to the Beamte label.
        If (Not glob_beamt) Then
            grdPlanungBeamt.Visible = False
            grdPlanungDynamik.Dock = DockStyle.Fill
            lblPrognose.Visible = False
            pnlPrognose.Visible = False
            pnlBesTab.Visible = False
            lblBesTab.Visible = False

            lblHrWertBeamte.Visible = False
            txtPlHrWertBeamte.Visible = False
            lblZugBEA.Text = lblZugDYN.Text
            lblZugDYN.Visible = False
        Else
            lblPrognose.Visible = True
            pnlPrognose.Visible = True
            pnlPrognose.Dock = DockStyle.Bottom
            lblZugDYN.Visible = True
            grdPlanungDynamik.Visible = True
        End If

        ' The first tab is selected before the combos and the panel are filled.
        tabControl1.SelectTab(0)

        fillCMBWhileStarting()

        fillPnlBC()

        toggleDebugMode()
    End Sub

    ''' <summary>
    ''' Refills the report combo from the ReportsPB folder and skips entries with no name.
    ''' </summary>
    Private Sub fillCmbReports()
        Dim letzterBericht As String = My.Settings.letzterReport
        Dim jetzigerBericht As String = cmbReports.Text

        Dim listeReports As List(Of ReportElement) = ReportVerwaltung.getReports(IO.Path.Combine(getProgramData, "ReportsPB"), "H", True)

        cmbReports.Items.Clear()
        For Each r As ReportElement In listeReports
            If Not r Is Nothing AndAlso Not r.Name Is Nothing AndAlso r.Name <> "" Then
                cmbReports.Items.Add(r.Name)
            End If
        Next
        Try
            If cmbReports.Items.Count > 0 Then
                ' The last chosen report wins, else the one shown before, else the first one.
                For Each r As ReportElement In listeReports
                    ' For reports A, B, C with last report C and current report B: A sets index 0
                    ' because nothing is selected, B sets the text B, and C sets C and stops. The
                    ' result is C. Without a match for the last report, the result would stay B.
                    If r Is Nothing OrElse r.Name Is Nothing OrElse r.Name = "" Then Continue For
                    If r.Name = letzterBericht Then
                        cmbReports.Text = letzterBericht
                        Exit For
                    Else
                        If r.Name = jetzigerBericht Then
                            cmbReports.Text = jetzigerBericht
                        ElseIf cmbReports.SelectedIndex = -1 Then
                            cmbReports.SelectedIndex = 0
                        End If
                    End If
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Opens the holdings database and the hpr5System database, and returns False after telling the
    ''' user why it failed.
    ''' </summary>
    Private Function openDatabases() As Boolean
        Dim login As clsLogin

        Try
            Cursor = System.Windows.Forms.Cursors.WaitCursor
            ' Dir returns an empty string when the file does not exist, and that case stops here
            ' before any connection is tried.
            Dim FileName As String = Dir(DATA_MDB)   ' Testen, ob Bestandsdaten mdb vorhanden!!!
            If FileName = "" Then
                MsgBox("Datenbank '" + DATA_MDB + "' nicht vorhanden")
                Return (False)
            End If

            ' Verbindung zur Datenbank aufbauen
            Try
                login = New clsLogin("admin", hppw, "", DATA_MDB, getProvider(DATA_MDB), "", False, False)
                privConn = login.GetConn
                privConn.Provider = getProvider(DATA_MDB)
                privConn.SetConn(login.GetConnStr)
            Catch ex As Exception
                MsgBox("Fehler beim Öffnen der Datenbank '" + DATA_MDB + "': " + ex.Message, MsgBoxStyle.Exclamation, "HPR Planungsbaustein")
                ' A failed connection to the holdings database also closes the form, in addition
                ' to returning False.
                Me.Close()
                Return (False)
            End Try

            ' Tabellen vorhanden? anlegen, prüfen + updaten
            StartModulPlanung.checkDatabases(privConn)

            ' Verbindung zur hpr5System.mdb aufbauen
            Dim hpr5SystemPath As String = General.getProgramData & "\Daten\hpr5System.mdb"
            ' The system database is always expected at Daten\hpr5System.mdb under the program
            ' data folder.
            login = New clsLogin("admin", hppw, "", hpr5SystemPath, getProvider(hpr5SystemPath), "", False, False)
            hpr5SystemConn = login.GetConn
            hpr5SystemConn.Provider = getProvider(hpr5SystemPath)
            hpr5SystemConn.SetConn(login.GetConnStr)
        Catch ex As Exception
            MsgBox("Fehler in Zeile 487: " + ex.Message, MsgBoxStyle.Information, "HPR Planungsbaustein")
            Return (False)
        Finally
            ' The wait cursor is reset on every path, including the early returns.
            Cursor = System.Windows.Forms.Cursors.Default
        End Try

        Return (True)

    End Function

    ''' <summary>
    ''' Runs the evaluation for 21 years with the current scenario and checkbox options. It then
    ''' opens the report last chosen in the settings with that data.
    ''' </summary>
    Private Sub fillPnlCRX()
        Dim reportName As String = Nothing
        Dim anzJahre As Integer = 21

        ' crx - Dokumente neu übertragen
        If Not System.IO.File.Exists(txtDatenbank.Text) Then
            MsgBox("Bestandsdaten nicht vorhanden", MsgBoxStyle.Information, "HPR Planungsbaustein")
            Exit Sub
        End If
        ' RTF Auswertung aufrufen
        Dim ds As dsPlanung = doAuswertung(txtDatenbank.Text,
                                           txtSzenario1Name.Text, txtSzenario2Name.Text, txtSzenario3Name.Text,
                                           chkShowStichtag.Checked, anzJahre, chkUseBw.Checked,
                                           chkPersonenGruppen.Checked, chkMandanten.Checked)
        ' A Nothing result from the evaluation ends the method without a message here.
        If ds Is Nothing Then Exit Sub

        ' If several reports match the saved name, the last match in the list wins.
        For Each r As ReportElement In ReportVerwaltung.getReports(IO.Path.Combine(getProgramData, "ReportsPB"), "H", True)
            If Not r Is Nothing AndAlso r.Name = My.Settings.letzterReport Then
                reportName = getProgramData & "\ReportsPB\" & r.FileName
            End If
        Next
        If reportName Is Nothing OrElse Not System.IO.File.Exists(reportName) Then
            MsgBox("Bericht " & reportName & " nicht vorhanden",
                        MsgBoxStyle.Information, "HPR Planungsbaustein")
            Exit Sub
        End If
        ' The report is loaded before its parameters are set, and the data source is swapped in
        ' before the report is shown.
        viewer.loadReport(reportName)
        putReportParams()
        viewer.changeConnection(ds)
        viewer.showReport()
    End Sub

    Friend Sub goBack()

    End Sub

    Friend Sub refreshPnlMandant(id As Long)

    End Sub

    ''' <summary>
    ''' Returns -1 for every id and flag.
    ''' </summary>
    Friend Function get_new_persnr(ByVal id As Long,
                                   ByVal b As Boolean) As Long
        Return -1
    End Function

    ''' <summary>
    ''' Sets globJahr, which putReportParams passes on as JAHR. A Stichtag in year N gives N. An
    ''' empty table gives the year before the current one.
    ''' </summary>
    Private Function getJahr() As Integer
        Dim pathBD As String = Me.txtDatenbank.Text

        Dim login = New clsLogin("admin", hppw, "", pathBD, getProvider(pathBD), "", False, False)
        Dim conn As clsConn = login.GetConn
        conn.Provider = getProvider(pathBD)
        conn.SetConn(login.GetConnStr)

        Dim mds As New clsMultiDS("select Stichtag from RechengrundlagenAllgemein", "RechengrundlagenAllgemein", conn, False, Nothing, True)
        Dim dt As DataTable = mds.DataTable("RechengrundlagenAllgemein")
        If dt.Rows.Count = 0 Then
            globJahr = Now().Year - 1
        Else
            Dim stichtag As Date = CDate(dt.Rows(0).Item("Stichtag"))
            globJahr = stichtag.Year
        End If
    End Function

    'Parameter für den Report einsetzen  
    Private Function putReportParams() As Boolean
        Dim key As String
        Dim def As String = getSysPar("AnzTeilwertZeilen", "5")

        Try
            ' Para für den Report einsetzen 
            If viewer.getParams.Count > 0 Then
                For Each key In viewer.getParams
                    Select Case UCase(key)

                        ' Page count and print date are switched off.
                        Case "SEITENANZAHL", "DRUCKDATUM"
                            viewer.setParam(key, False)
                        Case "VERSION"
                            viewer.setParam(key, getRelease)
                        Case "HEADLINE"
                            viewer.setParam(key, "")
                        Case "JAHR"
                            viewer.setParam(key, globJahr)

                        Case "SZENARIO1NAME"
                            viewer.setParam(key, txtSzenario1Name.Text.Trim)
                        Case "SZENARIO2NAME"
                            viewer.setParam(key, txtSzenario2Name.Text.Trim)
                        Case "SZENARIO3NAME"
                            viewer.setParam(key, txtSzenario3Name.Text.Trim)
                        Case "STICHTAG"
                            ' STICHTAG gets the earliest of the three stored scenario dates and
                            ' ignores unset ones, which compare equal to Nothing. With none set it
                            ' gets the current time. For example, if d1 is unset and d2 is later
                            ' than d3, d3 is used.
                            Dim d1 As DateTime = getDate("stichtags1")
                            Dim d2 As DateTime = getDate("stichtags2")
                            Dim d3 As DateTime = getDate("stichtags3")
                            If d1 = Nothing And d2 = Nothing And d3 = Nothing Then
                                viewer.setParam(key, Now)
                            ElseIf d1 = Nothing And d2 = Nothing Then
                                viewer.setParam(key, d3)
                            ElseIf d1 = Nothing And d3 = Nothing Then
                                viewer.setParam(key, d2)
                            ElseIf d2 = Nothing And d3 = Nothing Then
                                viewer.setParam(key, d1)
                            ElseIf d1 = Nothing Then
                                If d2 > d3 Then
                                    viewer.setParam(key, d3)
                                Else
                                    viewer.setParam(key, d2)
                                End If
                            ElseIf d2 = Nothing Then
                                If d1 > d3 Then
                                    viewer.setParam(key, d3)
                                Else
                                    viewer.setParam(key, d1)
                                End If
                            ElseIf d3 = Nothing Then
                                If d2 > d1 Then
                                    viewer.setParam(key, d1)
                                Else
                                    viewer.setParam(key, d2)
                                End If
                            ElseIf d1 <= d2 And d1 <= d3 Then
                                viewer.setParam(key, d1)
                            ElseIf d2 <= d1 And d2 <= d3 Then
                                viewer.setParam(key, d2)
                            Else
                                viewer.setParam(key, d3)
                            End If
                        Case "GLOB_BEAMT"
                            viewer.setParam(key, glob_beamt)
                        Case "ISDEMO"
                            viewer.setParam(key, isDemoLizenz)
                        Case "USEBW"
                            viewer.setParam(key, chkUseBw.Checked)
                    End Select
                Next
            End If
            Return True
        Catch ex As Exception
            show_msg("Fehler beim Setzen des Parameters für den Bericht: " + ex.Message, Nothing, True, MsgBoxStyle.Exclamation)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Reads a system parameter as a date. An empty or unparsable value returns Nothing, which is
    ''' DateTime.MinValue.
    ''' </summary>
    Private Function getDate(key As String) As DateTime
        Try
            Dim s As String = getSysPar(key, "")
            If s = "" Then
                Return Nothing
            Else
                Return CDate(s)
            End If
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
End Class
