''' <summary>
''' Computing a scenario: the scenario copy of the Bestand with its calculation bases, the planned
''' persons and forecast increases, handed to the valuation program's stand-in.
''' </summary>
Public Class AnlegenTests
    ''' <summary>
    ''' Builds the path of a scenario copy under the 2024 folder from the scenario code, so "s1"
    ''' gives dir/2024/s1_bestand.mdb; technical_pensioners_at_a_later_Stichtag opens its 2043 copy
    ''' directly instead.
    ''' </summary>
    Friend Shared Function scenarioConn(dir As String, sz As String) As clsConn
        Return HPRDB.getAccessConn(Path.Combine(dir, "2024", sz & "_bestand.mdb"))
    End Function

    ''' <summary>A scenario database from the template in dir whose vector template holds one row without dynamics.</summary>
    Friend Shared Sub vektorTemplate(dir As String)
        ' The provider is registered before this helper opens the copied template through
        ' getAccessConn.
        providerFactory.AdoNetProvider.register()
        ' The template is copied into dir as HPR5Planung.mdb, and one vector row is added to it;
        ' Dynamik_persons_get_their_vectors later finds that row's ArAnwDynArt 'Keine' on the
        ' created persdyn row.
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Daten/hpr5Planung.mdb"), Path.Combine(dir, "HPR5Planung.mdb"))
        HPRDB.getAccessConn(Path.Combine(dir, "HPR5Planung.mdb")).CallSQL("INSERT INTO vektor (ArAnwDynArt, ArBegrArt) VALUES ('Keine', 'Keine Begrenzung')")
    End Sub

    ''' <summary>
    ''' Fills a clsMultiDS with the query under the table name "t" and returns that table.
    ''' </summary>
    Friend Shared Function table(cn As clsConn, sql As String) As DataTable
        Return New clsMultiDS(sql, "t", cn).DataTable("t")
    End Function

    <Fact>
    Public Sub Beamte_from_the_menu()
        Dim dir = newFolder()
        Using m As New MsgAnswer, f = openWindow(True, dir)
            General.hpr6ApplicationPath = AppDomain.CurrentDomain.BaseDirectory
            Dim log = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "hpr6.log")
            ' Scenario s1 gets two female actives aged 30 from next year (anzahl 2 gives two
            ' person rows) and one male pensioner aged 70 from this year with betrag 2500, so
            ' three planned persons are expected in total; it also gets one forecast of 2.8.
            For Each q In {"INSERT INTO zugang (sz, anzahl, jahr, geschl, alterX, besoldungsGruppe, laufBahn, Recht, personengruppe, betrag, mandant) VALUES ('s1', 2, " & Now.Year + 1 & ", 'W', 30, 'A09', 'gehobener Dienst ab A09', 'BEA', 'Aktive(r)', 0, 'Stadt Musterstadt')",
                           "INSERT INTO zugang (sz, anzahl, jahr, geschl, alterX, besoldungsGruppe, laufBahn, Recht, personengruppe, betrag, mandant) VALUES ('s1', 1, " & Now.Year & ", 'M', 70, 'A12', 'höherer Dienst', 'BEA', 'Versorgungsempfänger', 2500, 'PlanungsMandant')",
                           "INSERT INTO prognose (sz, gueltig, wert, abStichtag, aktive, la) VALUES ('s1', '2026-03-01', 2.8, 0, -1, -1)"}
                privConn.CallSQL(q)
            Next
            run(f, "fillPnlBC") ' the first row for a Mandant of the Bestand, the second for the planning Mandant
            field(f, "txtRGZinsVers").Text = "2,5"
            field(f, "txtPlHrWertBeamte").Text = "60"
            field(f, "txtRGAktEndAlter").Text = "63"
            field(f, "cmbBewertungsVerfahren").Text = "IFRS (IAS 19) Anwartschaftsbarwertverfahren"
            field(f, "cmbRGBundesLand").Text = "Hessen"
            ' With existing forecasts deleted, the scenario ends up holding only the one forecast
            ' inserted above, as the assertions on prognose check.
            field(f, "cmbVorhPRognosen").Text = "gelöscht werden"
            DirectCast(field(f, "mnuSz1Anlegen"), ToolStripMenuItem).PerformClick()
            ' m.AllText holds the messages raised during the click, as the missing-Bestand test
            ' shows, so an empty text means the scenario was built without any message.
            Assert.Equal("", m.AllText)
            Dim cn = scenarioConn(dir, "s1")
            ' The sample Bestand's own persons have low ids (ids 1 and 4 are used below), so id >
            ' 5 selects only the persons added from zugang.
            Dim pers = table(cn, "SELECT * FROM person WHERE id > 5 ORDER BY id")
            Dim dyn = table(cn, "SELECT * FROM persdyn WHERE persid > 5 ORDER BY persid")
            Assert.Equal(3, pers.Rows.Count)
            Assert.Equal(3, dyn.Rows.Count)
            Dim plm = table(cn, "SELECT id FROM mandant WHERE isPlanungsMandant=true")
            Assert.Equal(1, plm.Rows.Count)
            ' Sex 'W' becomes "weiblich", and both actives get mid 1, the Bestand's Mandant named
            ' in the first zugang row.
            Assert.Equal({"weiblich", "1", "weiblich", "1"}, {pers.Rows(0)("Geschlecht"), CStr(pers.Rows(0)("mid")), pers.Rows(1)("Geschlecht"), CStr(pers.Rows(1)("mid"))})
            ' The pensioner's birth date is derived as 1 July of this year minus 70; in 2025, for
            ' example, that is 1955-07-01. Its mid is the planning Mandant's id, because its
            ' zugang row names 'PlanungsMandant'.
            Assert.Equal({"Versorgungsempfänger", "männlich", plm.Rows(0)("id"), (Now.Year - 70) & "-07-01", "A12"}, {pers.Rows(2)("personengruppe"), pers.Rows(2)("Geschlecht"), pers.Rows(2)("mid"), CDate(pers.Rows(2)("GebDat")).ToString("yyyy-MM-dd"), pers.Rows(2)("Besoldungsgruppe")})
            ' ArWert 2500 comes from betrag, and HrWert 60 comes from txtPlHrWertBeamte; the
            ' actives' betrag of 0 leaves ArWert null.
            Assert.Equal({2500.0, 60.0}, {CDbl(dyn.Rows(2)("ArWert")), CDbl(dyn.Rows(2)("HrWert"))})
            Assert.Equal(DBNull.Value, dyn.Rows(0)("ArWert"))
            Dim pr = table(cn, "SELECT * FROM prognose")
            Assert.Equal(1, pr.Rows.Count)
            Assert.Equal(2.8, CDbl(pr.Rows(0)("wert")))
            ' Only the method chosen in cmbBewertungsVerfahren gets the 2.5 typed in; HGB
            ' Teilwertverfahren keeps the 1.9 it already had.
            Assert.Equal(2.5, CDbl(table(cn, "SELECT RechnungsZinsVers FROM Rechengrundlagen WHERE Bewertungsverfahren='IFRS (IAS 19) Anwartschaftsbarwertverfahren'").Rows(0)(0)))
            Assert.Equal(1.9, CDbl(table(cn, "SELECT RechnungsZinsVers FROM Rechengrundlagen WHERE Bewertungsverfahren='HGB Teilwertverfahren'").Rows(0)(0)))
            Assert.Equal("IFRS (IAS 19) Anwartschaftsbarwertverfahren", table(cn, "SELECT Wert FROM syspar WHERE Code='aktVorlage60'").Rows(0)(0))
            Dim rga = table(cn, "SELECT * FROM RechengrundlagenAllgemein").Rows(0)
            Assert.Equal({"63", "Hessen"}, {rga("RenteAb"), rga("Bundesland")})
            planungAnlegen.ps1.WaitForExit()
            Assert.Contains("berechne|" & Path.Combine(dir, "2024", "s1_bestand.mdb"), File.ReadAllLines(log))
            ' a stored row of scenario 2 without Laufbahn, computed from the menu while scenario 1 is shown
            privConn.CallSQL("INSERT INTO zugang (sz, anzahl, jahr, geschl, alterX, besoldungsGruppe, Recht, personengruppe) VALUES ('s2', 1, " & Now.Year + 1 & ", 'W', 30, 'A09', 'BEA', 'Aktive(r)')")
            DirectCast(field(f, "mnuSz2Anlegen"), ToolStripMenuItem).PerformClick()
            Assert.Equal("", m.AllText)
            ' A zugang row without Laufbahn gives a null Laufbahn and no message.
            Assert.Equal(DBNull.Value, table(scenarioConn(dir, "s2"), "SELECT Laufbahn FROM person WHERE id > 5").Rows(0)(0))
        End Using
    End Sub

    <Fact>
    Public Sub Dynamik_persons_get_their_vectors()
        Dim dir = newFolder()
        ' The vector template must exist before the window is opened and the scenario is built.
        vektorTemplate(dir)
        Using m As New MsgAnswer, f = openWindow(False, dir)
            General.hpr6ApplicationPath = AppDomain.CurrentDomain.BaseDirectory
            HPRDB.getAccessConn(Path.Combine(dir, "bestand.mdb")).CallSQL("DELETE FROM syspar WHERE Code='RenteAb'") ' no retirement age: as G
            ' Two dynamic actives aged 25 from next year, with AR 1200, IR 100 and HR 60.
            privConn.CallSQL("INSERT INTO zugang (sz, anzahl, jahr, geschl, alterX, AR, IR, HR, STG, Recht, personengruppe, mandant) VALUES ('s2', 2, " & Now.Year + 1 & ", 'M', 25, 1200, 100, 60, 0, 'DYN', 'Aktive(r)', 'PlanungsMandant')")
            field(f, "tabSzenarien").SelectedTab = field(f, "tabWC")
            run(f, "fillPnlWC")
            field(f, "cmbBewertungsVerfahren").Text = "HGB Anwartschaftsbarwertverfahren (PUC)"
            HPRDB.getAccessConn(Path.Combine(dir, "bestand.mdb")).CallSQL("INSERT INTO syspar (Code, Wert) VALUES ('Mandantenfilter', NULL)") ' a code without a value
            click(f, "cmdBestCaseAnlegen_Click")
            Assert.Equal("", m.AllText)
            Dim cn = scenarioConn(dir, "s2")
            Dim pers = table(cn, "SELECT * FROM person WHERE id > 5 ORDER BY id")
            Dim dyn = table(cn, "SELECT * FROM persdyn WHERE persid > 5 ORDER BY persid")
            Assert.Equal(2, pers.Rows.Count)
            ' versorgungsart becomes "Dynamik", ArWert and HrWert are taken from AR and HR, and
            ' ArAnwDynArt comes from the template's vector row.
            Assert.Equal({"Dynamik", "1200", "60", "Keine"}, {pers.Rows(0)("versorgungsart"), CStr(dyn.Rows(0)("ArWert")), CStr(dyn.Rows(0)("HrWert")), dyn.Rows(0)("ArAnwDynArt")})
            Dim vek = table(cn, "SELECT * FROM persVek WHERE persid=" & pers.Rows(1)("id") & " ORDER BY jahr")
            ' The second person gets 115 yearly vector rows. The first year is the birth year plus
            ' one: in 2025 the person is 25 in 2026, is born in 2001, and starts in 2002. The last
            ' row's wert is IR, 100.
            Assert.Equal(115, vek.Rows.Count)
            Assert.Equal({Now.Year + 1 - 25 + 1, 100}, {CInt(vek.Rows(0)("jahr")), CInt(vek.Rows(114)("wert"))})
        End Using
    End Sub

    <Fact>
    Public Sub technical_pensioners_at_a_later_Stichtag()
        Dim dir = newFolder()
        Using m As New MsgAnswer, f = openWindow(True, dir)
            General.hpr6ApplicationPath = AppDomain.CurrentDomain.BaseDirectory
            field(f, "tabSzenarien").SelectedTab = field(f, "tabRC")
            run(f, "fillPnlRC")
            ' A Stichtag in 2043 places the copy under the 2043 folder rather than 2024.
            field(f, "txtRGStichtag").Text = "31.12.2043"
            field(f, "txtRGZinsVers").Text = "2,5" ' goes to the template that the older code RGVorlage names
            HPRDB.getAccessConn(Path.Combine(dir, "bestand.mdb")).CallSQL("UPDATE syspar SET Code='RGVorlage' WHERE Code='aktVorlage60'")
            field(f, "chkTechnRentner").Checked = True
            Directory.CreateDirectory(Path.Combine(dir, "2043"))
            File.WriteAllText(Path.Combine(dir, "2043", "s3_bestand.mdb"), "eine ältere Kopie") ' is replaced
            click(f, "cmdRCAnlegen_Click")
            Assert.Equal("", m.AllText)
            Dim cn = HPRDB.getAccessConn(Path.Combine(dir, "2043", "s3_bestand.mdb"))
            Assert.Equal(New Date(2043, 12, 31), CDate(table(cn, "SELECT Stichtag FROM RechengrundlagenAllgemein").Rows(0)(0)))
            Assert.Equal(2.5, CDbl(table(cn, "SELECT RechnungsZinsVers FROM Rechengrundlagen WHERE Bewertungsverfahren='HGB Teilwertverfahren'").Rows(0)(0)))
            ' Becker (born 1.7.1975) reaches 67 in 2042, Hoffmann (born 1.9.1978) only in 2045
            Dim gruppe = table(cn, "SELECT personengruppe FROM person WHERE id IN (1, 4) ORDER BY id").Rows
            ' Becker has id 1 and Hoffmann id 4, so the order is pensioner, then active: 1975 + 67
            ' = 2042, which is not after 2043, while 1978 + 67 = 2045 is.
            Assert.Equal({"Versorgungsempfänger", "Aktive(r)"}, {gruppe(0)(0), gruppe(1)(0)})
            ' a Bestand retiring at 63: Hoffmann reaches it in 2041
            HPRDB.getAccessConn(Path.Combine(dir, "bestand.mdb")).CallSQL("UPDATE syspar SET Wert='63' WHERE Code='RenteAb'")
            ' The second run writes to the same s3 copy, so cn sees the new data. Hoffmann now
            ' reaches 63 in 1978 + 63 = 2041, which falls before the Stichtag.
            click(f, "cmdRCAnlegen_Click")
            Assert.Equal("", m.AllText)
            Assert.Equal("Versorgungsempfänger", table(cn, "SELECT personengruppe FROM person WHERE id=4").Rows(0)(0))
        End Using
    End Sub

    <Fact>
    Public Sub a_missing_Bestand_gives_its_message()
        Dim dir = newFolder()
        Using m As New MsgAnswer, f = openWindow(True, dir)
            field(f, "txtDatenbank").Text = Path.Combine(dir, "fehlt.mdb")
            DirectCast(field(f, "mnuSz3Anlegen"), ToolStripMenuItem).PerformClick()
            Assert.Equal("Bestandsdatenbank nicht vorhanden", m.AllText)
            ' The missing Bestand is reported before anything is copied, so not even the year
            ' folder is created.
            Assert.False(Directory.Exists(Path.Combine(dir, "2024")))
        End Using
    End Sub
End Class
