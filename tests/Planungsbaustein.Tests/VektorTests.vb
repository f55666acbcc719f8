''' <summary>
''' The rules of vektorBerechnung.doComputeBasisVektor that the vectors of Dynamik new hires rest on, and
''' the vector template edited in frmVektor is used by the next Dynamik computation.
''' Row i of a vector is the birth year + i; column 0 its date, 1 the percentage, 2 the amount.
''' Here: born 1.7.1990, start 1.1.2020 (row 30), amount 1000, retirement 1.7.2057 (row 67), 65 on 1.7.2055.
''' </summary>
Public Class VektorTests
    ''' <summary>
    ''' Builds one vector through doComputeBasisVektor with the fixed data from the header, varying
    ''' only the type, step, waiting periods, cap and entry date. It copies the string cells of rows
    ''' 0 to 116 into a Double array in which column 1 holds the percentage, column 2 the amount,
    ''' and column 0 stays 0.
    ''' </summary>
    Private Shared Function vektor(art As String, dyn As String, Optional wartezeit As String = "", Optional dynWartezeit As String = "",
                                   Optional begrArt As String = "Keine Begrenzung", Optional begrWert As String = "",
                                   Optional eintritt As Date = Nothing) As Double(,)
        ' An omitted entry date arrives as the zero Date and becomes the start date, so entry and
        ' start coincide unless a test passes another entry date.
        If eintritt = Nothing Then eintritt = #1/1/2020#
        Dim v = vektorBerechnung.doComputeBasisVektor("1000", #1/1/2020#, #7/1/1990#, wartezeit, dynWartezeit, art, dyn, eintritt, #1/1/2015#,
                                                      begrArt, begrWert, #7/1/2057#, 67, #7/1/2055#)
        ' Checks that row 30 holds the start date as dd.MM.yyyy, which confirms the
        ' row-equals-birth-year-plus-index layout before any values are read.
        Assert.Equal("01.01.2020", v(30, vektorBerechnung.cjahr))
        Dim r(116, 2) As Double
        For i = 0 To 116
            r(i, 1) = CDbl(v(i, vektorBerechnung.cprozent)) : r(i, 2) = CDbl(v(i, vektorBerechnung.cbetrag))
        Next
        Return r
    End Function

    ''' <summary>
    ''' Rounds column 1 of the given rows to two decimals and returns them in the order the rows are
    ''' passed.
    ''' </summary>
    Private Shared Function prozent(v As Double(,), ParamArray rows() As Integer) As Double()
        Return rows.Select(Function(i) Math.Round(v(i, 1), 2)).ToArray()
    End Function

    <Fact>
    Public Sub none_is_100_percent_after_the_waiting_period()
        ' Without a waiting period every row is 100, even row 29 before the start. With a waiting
        ' period of 3, rows 30 to 32 are 0, row 33 is 100, and row 29 before the start is still
        ' 100.
        Assert.Equal({100.0, 100, 100, 100}, prozent(vektor("Keine", ""), 29, 30, 67, 115))
        Assert.Equal({100.0, 0, 0, 0, 100}, prozent(vektor("Keine", "", "3"), 29, 30, 31, 32, 33))
    End Sub

    <Fact>
    Public Sub amount_adds_its_step_each_year_within_count_and_cap()
        ' A step of 50 on 1000 is 5 points a year, so row 31 is 105 and row 32 is 110. Rows 30 to
        ' 67 give 37 steps, 1000 + 37*50 = 2850, and row 68 adds the part step.
        Dim v = vektor("Steigerung (Betrag)", "50")
        ' past retirement (1.7.2057) the first row gets the part of a step up to it
        Assert.Equal({100.0, 105, 110, Math.Round(1000 + 37 * 50 + 50 * 180 / 365.0)}, {v(30, 1), v(31, 1), v(32, 1), Math.Round(v(68, 2))})
        ' With a cap of two increases, row 33 stays at row 32's 110.
        Assert.Equal({105.0, 110, 110}, prozent(vektor("Steigerung (Betrag)", "50", begrArt:="(maximale) Anzahl Steigerungen", begrWert:="2"), 31, 32, 33))
        ' A maximum of 1120 cuts the third step short, at 112 percent instead of 115.
        Assert.Equal({105.0, 110, 112, 112}, prozent(vektor("Steigerung (Betrag)", "50", begrArt:="Begrenzung auf Höchstbetrag", begrWert:="1120"), 31, 32, 33, 34))
        ' During a waiting period of 2, rows 30 and 31 are 0, yet row 32 shows 110, so the steps
        ' kept accruing while the percentage was held at 0.
        Assert.Equal({0.0, 0, 110}, prozent(vektor("Steigerung (Betrag)", "50", "2"), 30, 31, 32))
        ' A dynamic waiting period of 2 postpones the first step, so row 32 gets only 105.
        Assert.Equal({100.0, 100, 105}, prozent(vektor("Steigerung (Betrag)", "50", dynWartezeit:="2"), 30, 31, 32))
        ' without a waiting period the years from the entry to the start are reckoned backwards
        Assert.Equal({0.0, 90, 95}, prozent(vektor("Steigerung (Betrag)", "50", eintritt:=#1/1/2018#), 27, 28, 29))
    End Sub

    <Fact>
    Public Sub percentage_compounds_within_its_cap()
        ' Compounds the percentage: 103 * 1.03 = 106.09.
        Assert.Equal({100.0, 103, 106.09}, prozent(vektor("Steigerung (Prozent)", "3"), 30, 31, 32))
        Assert.Equal({100.0, 103}, prozent(vektor("Steigerung (Prozent)", "3", dynWartezeit:="2"), 31, 32))
        ' A maximum of 1050 on 1000 caps the percentage at 105.
        Assert.Equal({103.0, 105, 105}, prozent(vektor("Steigerung (Prozent)", "3", begrArt:="Begrenzung auf Höchstbetrag", begrWert:="1050"), 31, 32, 33))
        ' One year back from the start, 100 / 1.03 = 97.087, which rounds to 97.09.
        Assert.Equal({97.09}, prozent(vektor("Steigerung (Prozent)", "3", eintritt:=#1/1/2018#), 29))
    End Sub

    <Fact>
    Public Sub salary_linked_grows_by_its_points_each_year()
        Dim v = vektor("Gehaltsabhängig (Steigerung %)", "3")
        Assert.Equal({3.0, 3}, {v(31, 1) - v(30, 1), v(32, 1) - v(31, 1)})
        ' from 100 at the start; past retirement (row 67 = 211) one more step, then the amount follows
        Assert.Equal({100.0, 214, 2140}, {Math.Round(v(30, 1), 2), Math.Round(v(69, 1), 2), Math.Round(v(69, 2))})
        Assert.Equal({106.0, 109, 109}, prozent(vektor("Gehaltsabhängig (Steigerung %)", "3", begrArt:="Begrenzung auf Höchstbetrag", begrWert:="1090"), 32, 33, 34))
        ' With a waiting period of 1 and a single increase, row 30 is 0 and rows 31 and 32 no
        ' longer differ.
        v = vektor("Gehaltsabhängig (Steigerung %)", "3", "1", begrArt:="(maximale) Anzahl Steigerungen", begrWert:="1")
        Assert.Equal({0.0, 0}, {v(30, 1), v(32, 1) - v(31, 1)})
    End Sub

    <Fact>
    Public Sub target_value_is_reached_at_retirement_whatever_the_cap()
        ' The target is checked both without and with a dynamic waiting period.
        For Each dynWartezeit In {"", "3"}
            Dim v = vektor("Zielwert", "1500", dynWartezeit:=dynWartezeit, begrArt:="Begrenzung auf Höchstbetrag", begrWert:="1200")
            ' Row 68 reaches 1500 / 1000 = 150 percent although the maximum is 1200.
            Assert.Equal({100.0, 150}, prozent(v, 30, 68))
            Assert.Equal(1500, Math.Round(v(115, 2)))
        Next
        ' A dynamic waiting period of 3 holds the target vector at 100 in rows 31 and 32.
        Assert.Equal({100.0, 100}, prozent(vektor("Zielwert", "1500", dynWartezeit:="3"), 31, 32))
    End Sub

    <Fact>
    Public Sub m_n_tel_accrues_from_its_start_to_retirement()
        ' The start year 2020 is a leap year, so row 31 accrues 366 of these days.
        Dim tage = (#7/1/2057# - #1/1/2020#).TotalDays
        Assert.Equal({0.0, Math.Round(366 / tage * 100, 2), 100}, prozent(vektor("m/n-tel ab Startdatum", ""), 30, 31, 67))
        ' Accrual from the commitment is the share of commitment-to-start days in
        ' commitment-to-retirement days.
        Assert.Equal(Math.Round((#1/1/2020# - #1/1/2015#).TotalDays / (#7/1/2057# - #1/1/2015#).TotalDays * 100, 2), prozent(vektor("m/n-tel ab Zusage", ""), 30)(0))
        Assert.Equal({0.0, Math.Round(365 / (#7/1/2057# - #1/1/2018#).TotalDays * 100, 2)}, prozent(vektor("m/n-tel ab Eintritt", "", eintritt:=#1/1/2018#), 28, 29))
        ' up to 65 only, then the increase in points each year up to retirement
        Dim v = vektor("m/n-tel bis 65 + Steigerung %", "2")
        ' Row 65 (age 65) is 100, then 2 points a year up to row 67; row 68, past retirement,
        ' stays at 104.
        Assert.Equal({100.0, 102, 104, 104}, prozent(v, 65, 66, 67, 68))
        Assert.Equal({1000.0, 1020, 1040, 1040}, {65, 66, 67, 68}.Select(Function(i) Math.Round(v(i, 2))))
    End Sub

    <Fact>
    Public Sub the_edited_template_is_used_by_the_next_Dynamik_computation()
        ' The new folder gets a vector template written by AnlegenTests.vektorTemplate before the
        ' window opens.
        Dim dir = newFolder()
        AnlegenTests.vektorTemplate(dir)
        ' The dialog opened by cmdVektor_Click is modal, so click blocks; the timer polls every 50
        ' ms, edits row 0 once the dialog is visible, and confirms it.
        Using m As New MsgAnswer, f = openWindow(False, dir), edit As New Timer With {.Interval = 50}
            AddHandler edit.Tick, Sub()
                                      Dim dlg = Application.OpenForms.OfType(Of frmVektor).FirstOrDefault()
                                      If dlg Is Nothing OrElse Not dlg.Visible Then Return
                                      ' Stops the timer first so a later tick cannot edit again or
                                      ' press OK twice.
                                      edit.Stop()
                                      dlg.grdVektor.Rows(0).Cells("ArAnwDynArt").Value = "Steigerung (Prozent)"
                                      dlg.grdVektor.Rows(0).Cells("ArAnwDynBetrag").Value = 3
                                      dlg.cmdOK.PerformClick()
                                  End Sub
            edit.Start()
            click(f, "cmdVektor_Click")
            Dim saved = AnlegenTests.table(privConn, "SELECT * FROM vektor")
            Assert.Equal({"Steigerung (Prozent)", "3"}, {saved.Rows(0)("ArAnwDynArt"), CStr(saved.Rows(0)("ArAnwDynBetrag"))})
            General.hpr6ApplicationPath = AppDomain.CurrentDomain.BaseDirectory
            ' Adds one new hire for next year in scenario s1 with the right DYN, which makes the
            ' creation take the vector template.
            privConn.CallSQL("INSERT INTO zugang (sz, anzahl, jahr, geschl, alterX, AR, IR, HR, STG, Recht, personengruppe, mandant) VALUES ('s1', 1, " & Now.Year + 1 & ", 'W', 30, 1000, 100, 60, 0, 'DYN', 'Aktive(r)', 'PlanungsMandant')")
            run(f, "fillPnlBC")
            click(f, "cmdWCAnlegen_Click")
            Assert.Equal("", m.AllText)
            Dim cn = AnlegenTests.scenarioConn(dir, "s1")
            Dim dyn = AnlegenTests.table(cn, "SELECT * FROM persdyn WHERE persid > 5").Rows(0)
            Assert.Equal({"Steigerung (Prozent)", "3"}, {dyn("ArAnwDynArt"), CStr(dyn("ArAnwDynBetrag"))})
            Dim vek = AnlegenTests.table(cn, "SELECT jahr, wert FROM persVek WHERE persid > 5 AND jahr >= " & Now.Year + 1 & " ORDER BY jahr").Rows
            ' The first three years from next year must show the edited 3 percent compounding:
            ' 100, 103 and 106.09.
            Assert.Equal({100.0, 103, 106.09}, {0, 1, 2}.Select(Function(i) Math.Round(CDbl(vek(i)("wert")), 2)))
        End Using
    End Sub
End Class
