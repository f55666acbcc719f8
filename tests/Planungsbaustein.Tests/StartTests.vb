''' <summary>
''' The start: the licence check refuses, and behind it the scenario database is set up, brought up to
''' date and shown in the main window.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub checkLicence_refuses_a_licence_string()
        Using m As New MsgAnswer
            ' Any string is refused here, and the string itself becomes the message.
            Assert.Equal(StartModulPlanung.licenceState.ungültig, StartModulPlanung.checkLicence("PR65-4711-0815-BEAMT"))
            Assert.Equal("PR65-4711-0815-BEAMT", m.AllText)
        End Using
    End Sub

    <Fact>
    Public Sub start_copies_the_template_and_fills_the_window()
        Dim dir = newFolder()
        Using m As New MsgAnswer, f = openWindow(True, dir)
            Assert.Equal("", m.AllText)
            ' The start copies the template under this name into the folder taken from the
            ' settings.
            Assert.True(File.Exists(Path.Combine(dir, "HPR5Planung.mdb")))
            Assert.Equal("Best Case", field(f, "txtSzenario1Name").Text)
            Assert.Equal(3, field(f, "cmbReports").Items.Count)
            Assert.True(field(f, "grdPlanungBeamt").Visible)
            Dim laender As ComboBox.ObjectCollection = field(f, "cmbRGBundesLand").Items
            Assert.Equal(18, laender.Count) ' "", Bund and the 16 Länder
            Assert.Contains("Bund", laender.Cast(Of String))
        End Using
        Dim blocked = Path.Combine(dir, "bestand.mdb") ' a file where the scenario database's folder should be
        Using m As New MsgAnswer, f = openWindow(True, blocked)
            ' The folder for the scenario database cannot be made, so the start reports it in a
            ' message box.
            Assert.Equal("Das Verzeichnis '" & blocked & "' kann nicht erstellt werden!", m.AllText)
        End Using
    End Sub

    <Fact>
    Public Sub start_brings_the_oldest_schema_up_to_date_and_shows_its_scenarios()
        Dim dir = newFolder()
        Dim db = Path.Combine(dir, "HPR5Planung.mdb")
        ' The template is copied and then rewritten below into the oldest layout the start must
        ' bring up to date.
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Daten/hpr5Planung.mdb"), db)
        providerFactory.AdoNetProvider.register()
        Dim cn = HPRDB.getAccessConn(db)
        ' zugang loses Recht, Mandant and the other new columns, prognose keeps stichtag instead
        ' of gueltig, and vektor is dropped. The start has to recreate each of these.
        For Each stmt In {"DROP TABLE zugang", "DROP TABLE prognose", "DROP TABLE vektor",
                         "CREATE TABLE zugang (id INTEGER PRIMARY KEY, sz VARCHAR(10), anzahl INTEGER, jahr INTEGER, geschl VARCHAR(10), alterX INTEGER, besoldungsGruppe VARCHAR(10), laufBahn VARCHAR(50), famZuschlag VARCHAR(50), zulage VARCHAR(50))",
                         "CREATE TABLE prognose (id INTEGER PRIMARY KEY, sz VARCHAR(10), stichtag DATETIME, Wert DOUBLE, SQLBestand INTEGER)",
                         "INSERT INTO prognose (sz, stichtag, Wert) VALUES ('s1', '2026-01-01', 2.5)",
                         "INSERT INTO syspar (Code, Wert) VALUES ('Szenario1Name', 'Ausbau')",
                         "INSERT INTO syspar (Code, Wert) VALUES ('zinsVerss1', '1,9')"}
            ' CallSQL returns Nothing for a statement that yields no value.
            Assert.Null(cn.CallSQL(stmt))
        Next
        ' openWindow runs without the Beamten licence and reuses dir, so the start finds the
        ' database prepared above.
        Using m As New MsgAnswer, f = openWindow(False, dir)
            Assert.Equal("", m.AllText)
            ' WHERE 1=2 reads only the columns of zugang, not its rows.
            Dim schema As New clsMultiDS("SELECT * FROM zugang WHERE 1=2", "zugang", privConn)
            schema.Add("SELECT * FROM prognose", "prognose")
            schema.Add("SELECT * FROM vektor", "vektor")
            For Each col In {"Recht", "AR", "IR", "HR", "STG", "personengruppe", "betrag", "mandant"}
                Assert.True(schema.DataTable("zugang").Columns.Contains(col), col)
            Next
            Dim prognose As DataRow = schema.DataTable("prognose").Rows(0)
            ' The new gueltig column is filled from the old stichtag, and abStichtag starts at 0.
            Assert.Equal(prognose("stichtag"), prognose("gueltig"))
            Assert.Equal(0, CInt(prognose("abStichtag")))
            Assert.Equal("Ausbau", field(f, "txtSzenario1Name").Text)
            Assert.Equal("1,9", field(f, "txtRGZinsVers").Text)
            ' Without the Beamten licence, the Beamten grid and the forecast panel stay hidden.
            Assert.False(field(f, "grdPlanungBeamt").Visible)
            Assert.False(field(f, "pnlPrognose").Visible)
        End Using
    End Sub
End Class
