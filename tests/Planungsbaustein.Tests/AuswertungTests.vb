Imports Planungsbaustein.planungAuswertung

''' <summary>
''' doAuswertung on scenario copies of the sample Bestand (Stichtag 31.12.2024; actives Becker, Schulz
''' of Mandant 1 with 240000 and Hoffmann of the archived Mandant 2; benefit recipients Wagner of
''' Mandant 1 with 420000 and Koch of Mandant 2, no increase in the Stichtag year). The archived
''' Mandant's persons are left out.
''' </summary>
Public Class AuswertungTests

    ''' <summary>Copies the Bestand to dir/2024/sN_bestand.mdb for the scenarios given; their Stichtag
    ''' fields are left empty, as usual.</summary>
    Friend Shared Function scenarios(dir As String, ParamArray sz() As String) As String
        Dim db = Path.Combine(dir, "bestand.mdb")
        Directory.CreateDirectory(Path.Combine(dir, "2024"))
        For Each s In sz
            File.Copy(db, Path.Combine(dir, "2024", s & "_bestand.mdb"))
        Next
        Return db
    End Function

    Private Shared Function vals(r As DataRow, ParamArray cols() As String) As Decimal()
        Return cols.Select(Function(c) CDec(r(c))).ToArray
    End Function

    <Fact>
    Public Sub TW_je_Jahr_mit_Aktiven_LE_Koepfen_Durchschnitten_fehlendes_Szenario_3_ohne_Fehler()
        Dim dir = newFolder()
        Using m As New MsgAnswer, f = openWindow(True, dir)
            Dim db = scenarios(dir, "s1", "s2")
            connect(Path.Combine(dir, "2024", "s2_bestand.mdb")).CallSQL("UPDATE perstw SET zufTw=2*zufTw, zufBw=2*zufBw")
            Dim ds = doAuswertung(db, "A", "B", "C", False, 15, False, False, False)
            Assert.Equal("", m.AllText)
            Dim rows = ds.Tables("planung").Select("", "jahr")
            Assert.Equal(Enumerable.Range(2025, 14), rows.Select(Function(r) CInt(r("jahr"))))
            ' 2025: actives 240000 * 0.064, benefit recipients 420000 * -0.05; s2 doubled, s3 missing
            Assert.Equal({-5640D, 15360D, -21000D, 654360D, -11280D, 0D}, vals(rows(0), "bc", "bcAktive", "bcLE", "rstbc", "wc", "rc"))
            Assert.Equal({2D, 1D, 2D, 1D, 0D, 0D}, vals(rows(0), "bcanzAktive", "bcanzLE", "wcanzAktive", "wcanzLE", "rcanzAktive", "rcanzLE"))
            ' bc rises by 960 a year: means over 2025-2029 and 2025-2034; the last rows have none
            Assert.Equal({-3720D, -1320D, -7440D, 0D}, vals(rows(0), "bc5", "bc10", "wc5", "rc10"))
            Assert.Equal(120D, CDec(rows(4)("bc5")))
            Assert.True(rows(5).IsNull("bc5"))
        End Using
    End Sub

    <Fact>
    Public Sub BW_mit_Stichtagsjahr()
        Dim dir = newFolder()
        Using m As New MsgAnswer, f = openWindow(True, dir)
            Dim ds = doAuswertung(scenarios(dir, "s1"), "A", "B", "C", True, 15, True, False, False)
            Dim rows = ds.Tables("planung").Select("", "jahr")
            Assert.Equal(Enumerable.Range(2024, 15), rows.Select(Function(r) CInt(r("jahr"))))
            ' 2024: only the actives' Barwert increase; 2025 with the benefit recipients'
            Assert.Equal({19200D, 0D, 288000D, 2D, 1D}, vals(rows(0), "bc", "bcLE", "rstbc", "bcanzAktive", "bcanzLE"))
            Assert.Equal({-1800D, 706200D}, vals(rows(1), "bc", "rstbc"))
            Assert.Equal("", m.AllText)
        End Using
    End Sub

    <Fact>
    Public Sub je_Mandant_je_Gruppe_und_beides_eine_Zeile_je_Jahr_und_Schluessel()
        Dim dir = newFolder()
        Using m As New MsgAnswer, f = openWindow(True, dir)
            Dim db = scenarios(dir, "s1")
            Dim ds = doAuswertung(db, "A", "B", "C", False, 15, False, False, True)
            Assert.Equal(14, ds.Tables("planung").Rows.Count) ' the archived Mandant has no rows
            Dim r = ds.Tables("planung").Select("jahr=2025", "mandant")
            Assert.Equal({"1:Stadt Musterstadt"}, r.Select(Function(x) CStr(x("mandant"))))
            Assert.Equal({-5640D, 2D, 1D}, vals(r(0), "bc", "bcanzAktive", "bcanzLE"))
            ' by group with the Stichtag year: the benefit recipients have heads but no increase in 2024
            ds = doAuswertung(db, "A", "B", "C", True, 15, False, True, False)
            r = ds.Tables("planung").Select("jahr=2024", "gruppe")
            Assert.Equal({"Aktive(r)", "Versorgungsempfänger"}, r.Select(Function(x) CStr(x("gruppe"))))
            Assert.Equal({14400D, 2D, 0D}, vals(r(0), "bc", "bcanzAktive", "bcanzLE"))
            Assert.Equal({0D, 1D}, vals(r(1), "bc", "bcanzLE"))
            ' the means over 2024-2028 stay within each group
            Assert.Equal({16320D, -16800D}, r.Select(Function(x) CDec(x("bc5"))))
            ds = doAuswertung(db, "A", "B", "C", False, 15, False, True, True)
            Assert.Equal(2, ds.Tables("planung").Select("jahr=2025").Length)
            Assert.Equal(-21000D, CDec(ds.Tables("planung").Select("jahr=2025 AND mandant='1:Stadt Musterstadt' AND gruppe='Versorgungsempfänger'")(0)("bc")))
            Assert.Equal("", m.AllText)
        End Using
    End Sub

    <Fact>
    Public Sub Bestand_ohne_Stichtag_Apostroph_Jahr_ohne_Zufuehrung_und_nicht_zu_oeffnen()
        Dim dir = newFolder()
        Using m As New MsgAnswer, f = openWindow(True, dir)
            ' a Bestand without a Stichtag, so its copies lie under the previous year, and a Mandant
            ' name with an apostrophe
            Dim db = Path.Combine(dir, "bestand.mdb"), jahr = Now.Year, ordner = Path.Combine(dir, CStr(Now.Year - 1))
            connect(db).CallSQL("DELETE FROM RechengrundlagenAllgemein")
            connect(db).CallSQL("UPDATE Mandant SET MandantName='Stadt O''Hara' WHERE id=1")
            Directory.CreateDirectory(ordner)
            For Each s In {"s1", "s2", "s3"}
                File.Copy(db, Path.Combine(ordner, s & "_bestand.mdb"))
            Next
            ' s1 has heads but no increase in this year, s2 and s3 have both
            connect(Path.Combine(ordner, "s1_bestand.mdb")).CallSQL("UPDATE perstw SET zufTw=NULL, zufBw=NULL WHERE year(stichtag)=" & jahr)
            Dim ds = doAuswertung(db, "A", "B", "C", False, 15, False, False, True)
            Assert.Equal("", m.AllText)
            Dim r = ds.Tables("planung").Select("jahr=" & jahr)
            Assert.Equal({"1:Stadt O'Hara"}, r.Select(Function(x) CStr(x("mandant"))))
            Assert.Equal({0D, 2D, 2D}, vals(r(0), "bc", "bcanzAktive", "wcanzAktive"))
            Assert.NotEqual(0D, CDec(r(0)("wc")))
            Assert.Equal(CDec(r(0)("rc")), CDec(r(0)("wc")))
            ' a Bestand the program cannot open
            Assert.Null(doAuswertung(Path.Combine(dir, "bestand.dat"), "A", "B", "C", False, 15, False, False, False))
            Assert.StartsWith("Fehler beim Öffnen der Bestandsdaten", m.AllText)
        End Using
    End Sub

    <Fact>
    Public Sub Global_RG_und_Prognose_je_vorhandenem_Szenario()
        Dim dir = newFolder()
        Using m As New MsgAnswer, f = openWindow(True, dir)
            Dim db = scenarios(dir, "s1", "s2")
            connect(Path.Combine(dir, "2024", "s1_bestand.mdb")).CallSQL("UPDATE syspar SET Wert='EStG Teilwertverfahren' WHERE Code='aktVorlage60'")
            connect(Path.Combine(dir, "2024", "s2_bestand.mdb")).CallSQL("UPDATE Rechengrundlagen SET RechnungsZinsVers=1.7 WHERE Bewertungsverfahren='HGB Teilwertverfahren'")
            Dim ds = doAuswertung(db, "A", "B", "C", False, 15, False, False, False)
            Dim g = ds.Tables("global").Rows(0)
            Assert.Equal({"A", "B", "C", "2024"}, {g("szenario1Name"), g("szenario2Name"), g("szenario3Name"), g("stichtag")}.Select(Function(x) CStr(x)))
            Dim rg = ds.Tables("RG").Select("", "sz")
            Assert.Equal({"s1", "s2"}, rg.Select(Function(x) CStr(x("sz"))))
            Assert.Equal({"EStG Teilwertverfahren", "6", "0", "Keine"}, {rg(0)("verfahren"), rg(0)("Rechenzins"), rg(0)("Gehaltstrend"), rg(0)("FluktuationVariante")}.Select(Function(x) CStr(x)))
            Assert.Equal({"HGB Teilwertverfahren", "1,7", "2,5", "2"}, {rg(1)("verfahren"), rg(1)("Rechenzins"), rg(1)("Gehaltstrend"), rg(1)("Rententrend")}.Select(Function(x) CStr(x)))
            Assert.StartsWith("Berechnet unter Verwendung der (c) Richttafeln 2018 G", CStr(rg(1)("heubeckHinweis")))
            Assert.Equal({"s1:3", "s2:3"}, ds.Tables("prognose").Select("", "sz").Select(Function(x) x("sz") & ":" & x("wert")))
            ' scenario 1 with a Stichtag of its own lies under its year, scenario 2 still under the Bestand's
            Directory.CreateDirectory(Path.Combine(dir, "2025"))
            File.Move(Path.Combine(dir, "2024", "s1_bestand.mdb"), Path.Combine(dir, "2025", "s1_bestand.mdb"))
            connect(Path.Combine(dir, "2025", "s1_bestand.mdb")).CallSQL("UPDATE RechengrundlagenAllgemein SET Stichtag='2025-12-31'")
            SettingsPlanung.setSysPar("stichtags1", "31.12.2025")
            ds = doAuswertung(db, "A", "B", "C", False, 15, False, False, False)
            Assert.Equal({"s1", "s2"}, ds.Tables("RG").Select("", "sz").Select(Function(x) CStr(x("sz"))))
            Assert.Equal("", m.AllText)
        End Using
    End Sub
End Class
