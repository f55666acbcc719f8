''' <summary>
''' Managing the scenario database (open, back up, delete all), closing and the debug actions of the
''' main window, through its menu and button handlers behind the licence check.
''' </summary>
Public Class VerwaltungTests
    ''' <summary>
    ''' Opens its own connection on each call. The table argument may carry a WHERE clause, which
    ''' later tests use to count filtered rows.
    ''' </summary>
    Private Shared Function count(file As String, table As String) As Long
        Return CLng(HPRDB.getAccessConn(file).CallSQL("SELECT Count(*) FROM " & table))
    End Function

    <Fact>
    Public Sub Oeffnen_makes_another_scenario_database_the_open_one()
        ' A copy of the shipped planning database serves as the second database to open.
        Dim dir = newFolder(), other = Path.Combine(dir, "zweite.mdb")
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Daten/hpr5Planung.mdb"), other)
        ' FileAnswer supplies the given path to the file dialog that the menu handler shows.
        Using m As New MsgAnswer, f = openWindow(True, dir), d As New FileAnswer(other)
            field(f, "txtSzenario1Name").Text = "Alt"
            click(f, "mnuSzOpen_Click")
            Assert.Equal("", m.AllText)
            Assert.Equal(other, Global.Planungsbaustein.My.MySettings.Default.SzenarienDB)
            Assert.Equal(other, privConn.db)
            Assert.Equal("Best Case", field(f, "txtSzenario1Name").Text)
            ' The name typed before opening is written into the previously open database, and the
            ' window then shows the new database's own name.
            Assert.Equal("Alt", HPRDB.getAccessConn(Path.Combine(dir, "HPR5Planung.mdb")).CallSQL("SELECT Wert FROM syspar WHERE code='Szenario1Name'"))
        End Using
    End Sub

    <Fact>
    Public Sub Oeffnen_refuses_a_Bestand_and_a_file_without_syspar()
        ' A zero-byte file is used to test a database that has no syspar table.
        Dim dir = newFolder(), empty = Path.Combine(dir, "leer.mdb")
        File.WriteAllBytes(empty, {})
        Using m As New MsgAnswer, f = openWindow(True, dir)
            Dim open As String = privConn.db
            For Each file In {Path.Combine(dir, "bestand.mdb"), empty}
                Using d As New FileAnswer(file)
                    click(f, "mnuSzOpen_Click")
                End Using
            Next
            ' Each refused file produces exactly one message, and neither refusal switches the
            ' open database.
            Assert.Equal(2, m.Texts.Count)
            Assert.Contains("bestand.mdb' ist KEINE HPR Planungsbaustein Datenbank!" & vbNewLine & vbNewLine & "Es handelt sich ggf. um eine HPR5 Bestandsdatenbank", m.Texts(0))
            Assert.EndsWith("leer.mdb' ist KEINE HPR Planungsbaustein Datenbank!" & vbNewLine & vbNewLine, m.Texts(1))
            Assert.Equal(open, Global.Planungsbaustein.My.MySettings.Default.SzenarienDB)
            Assert.Equal(open, privConn.db)
        End Using
    End Sub

    <Fact>
    Public Sub Sichern_writes_a_compacted_copy_without_locks()
        Dim dir = newFolder(), backup = Path.Combine(dir, "sicherung.mdb")
        Using m As New MsgAnswer, f = openWindow(True, dir), d As New FileAnswer(backup)
            ' A lock row and a new-hire row are added so the backup's contents can be told apart.
            privConn.CallSQL("INSERT INTO Sperren (Datum) VALUES ('2024-05-02')")
            privConn.CallSQL("INSERT INTO zugang (sz, anzahl, jahr) VALUES ('s1', 3, 2025)")
            click(f, "mnuSZSichern_Click")
            Assert.Equal("", m.AllText)
            ' The copy drops the lock rows but keeps the data, while the open database keeps its
            ' lock.
            Assert.Equal(0L, count(backup, "Sperren"))
            Assert.Equal(1L, count(backup, "zugang"))
            Assert.Equal(1L, count(privConn.db, "Sperren"))
        End Using
    End Sub

    <Fact>
    Public Sub Sichern_refuses_the_open_database_as_target()
        ' Yes answers any confirmation, so only the check on the target name can stop the copy.
        Using m As New MsgAnswer(DialogResult.Yes), f = openWindow()
            Dim open As String = privConn.db
            Using d As New FileAnswer(open)
                click(f, "mnuSZSichern_Click")
            End Using
            Assert.Contains("Der Name der Sicherungskopie ist die aktuell geöffnete Datenbank.", m.AllText)
            ' The Release row is still there, which shows that the open database was not
            ' overwritten or emptied.
            Assert.Equal(1L, count(open, "syspar WHERE code='Release'"))
        End Using
    End Sub

    <Fact>
    Public Sub Alle_loeschen_empties_the_scenarios_after_Ja_and_keeps_them_after_Nein()
        Using m As New MsgAnswer(DialogResult.No), f = openWindow()
            privConn.CallSQL("INSERT INTO Sperren (Datum) VALUES ('2024-05-02')")
            privConn.CallSQL("INSERT INTO zugang (sz, anzahl, jahr) VALUES ('s1', 3, 2025)")
            privConn.CallSQL("INSERT INTO prognose (sz, stichtag) VALUES ('s1', '2025-01-01')")
            SettingsPlanung.setSysPar("Szenario1Name", "Plan")
            field(f, "txtSzenario1Name").Text = "Plan"
            click(f, "mnuSzenDelete_Click")
            ' After No, the data and the typed name are unchanged.
            Assert.Equal(1L, count(privConn.db, "zugang"))
            Assert.Equal("Plan", field(f, "txtSzenario1Name").Text)
            m.Answer = DialogResult.Yes
            click(f, "mnuSzenDelete_Click")
            ' The question appears once per click, joined here by vbLf.
            Assert.Equal("Wollen Sie wirklich alle Szenarien löschen?" & vbLf & "Wollen Sie wirklich alle Szenarien löschen?", m.AllText)
            For Each t In {"zugang", "Sperren", "prognose", "syspar WHERE code<>'Release'"}
                Assert.Equal(0L, count(privConn.db, t))
            Next
            Assert.Equal(1L, count(privConn.db, "syspar"))
            ' After the deletion the scenario name falls back to its default.
            Assert.Equal("Best Case", field(f, "txtSzenario1Name").Text)
        End Using
    End Sub

    <Fact>
    Public Sub Beenden_keeps_names_assumptions_window_and_options_for_the_next_start()
        Dim dir = newFolder(), other = Path.Combine(dir, "zweit.mdb")
        File.Copy(Path.Combine(dir, "bestand.mdb"), other)
        ' The options start as False and are then set to the opposite of each box's current state,
        ' so the test checks a real change whatever the defaults are.
        Dim checks = {"chkShowStichtag", "chkUseBw", "chkMandanten", "chkPersonenGruppen"}, options = checks.Select(Function(c) False).ToArray()
        Using m As New MsgAnswer
            Using f = openWindow(True, dir)
                field(f, "txtSzenario2Name").Text = "Plan B"
                field(f, "txtRGZinsVers").Text = "2,5"
                options = checks.Select(Function(c) Not CBool(field(f, c).Checked)).ToArray()
                For i = 0 To 3
                    field(f, checks(i)).Checked = options(i)
                Next
                field(f, "cmbReports").SelectedIndex = 1
                field(f, "txtDatenbank").Text = other
                ' The window state is set to Normal so that SetBounds takes effect and these
                ' bounds are what gets saved.
                f.WindowState = FormWindowState.Normal
                f.SetBounds(30, 40, 900, 700)
                click(f, "mnuBeenden_Click")
                Assert.True(f.IsDisposed)
            End Using
            Dim s = Global.Planungsbaustein.My.MySettings.Default
            ' Reload reads the stored settings again, which shows the bounds were persisted and
            ' not only held in memory.
            s.Reload()
            Assert.Equal({30, 40, 900, 700}, {s.frmBestandLeft, s.frmBestandTop, s.frmBestandWidth, s.frmBestandHeight})
            Using f = openWindow(True, dir, True)
                Assert.Equal("Plan B", field(f, "txtSzenario2Name").Text)
                Assert.Equal("2,5", field(f, "txtRGZinsVers").Text)
                Assert.Equal(other, field(f, "txtDatenbank").Text)
                Assert.Equal(field(f, "cmbReports").Items(1).ToString, field(f, "cmbReports").Text)
                Assert.Equal(options, checks.Select(Function(c) CBool(field(f, c).Checked)).ToArray())
            End Using
            Assert.Equal("", m.AllText)
        End Using
    End Sub

    <Fact>
    Public Sub Ctrl_D_shows_the_debug_buttons_that_start_the_valuation_program()
        ' The log in the output folder is deleted so it only shows the calls made by this test.
        Dim log = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "hpr6.log")
        File.Delete(log)
        Using m As New MsgAnswer, f = openWindow()
            General.hpr6ApplicationPath = AppDomain.CurrentDomain.BaseDirectory
            Dim buttons = {"cmdStartHPR1", "cmdStartHPR2", "cmdStartHPR3", "Button1"}
            ' Ctrl+D toggles the debug mode; the second press near the end hides the buttons
            ' again.
            run(f, "frmBestand_KeyUp", f, New KeyEventArgs(Keys.Control Or Keys.D))
            Assert.All(buttons, Sub(b) Assert.True(field(f, b).Visible, b))
            Assert.EndsWith("  --DEBUG--", f.Text)
            Dim lines As String() = {}
            For Each b In buttons
                click(f, b & "_Click")
                ' Waits up to 200 * 50 ms = 10 seconds until the log has one line per button
                ' clicked so far, so the calls are recorded in button order.
                For i = 1 To 200 ' the stand-in notes its call; one at a time
                    If File.Exists(log) Then lines = File.ReadAllLines(log)
                    If lines.Length > Array.IndexOf(buttons, b) Then Exit For
                    Threading.Thread.Sleep(50)
                Next
            Next
            Dim db As String = field(f, "txtDatenbank").Text
            ' The expected log is the s1, s2 and s3 database paths, then the open database.
            Assert.Equal({"s1", "s2", "s3"}.Select(Function(sz) planungAnlegen.getSzenarioDBPath(db, sz)).Concat({db}), lines)
            AuswertungTests.scenarios(Path.GetDirectoryName(db), "s1", "s2", "s3") ' as valued
            Dim shown As TextBox = field(field(f, "viewer"), "anzeige")
            ' The report viewer must be empty before the new valuation.
            Assert.Equal("", shown.Text)
            field(f, "cmbReports").SelectedIndex = 0
            ' Re-valuing with the first report fills the viewer without any message.
            click(f, "cmdDebugNeuAuswerten_Click")
            Assert.Equal("", m.AllText)
            Assert.Contains("SZENARIO1NAME: Best Case", shown.Text)
            Assert.Contains("[planung]", shown.Text)
            Assert.Contains(vbLf & "2025", shown.Text)
            run(f, "frmBestand_KeyUp", f, New KeyEventArgs(Keys.Control Or Keys.D))
            Assert.All(buttons, Sub(b) Assert.False(field(f, b).Visible, b))
            Assert.DoesNotContain("--DEBUG--", f.Text)
        End Using
    End Sub
End Class
