''' <summary>
''' Entering the planning assumptions in the main window behind the licence check: the Bestand,
''' the scenario tabs, the grids' context menu, taking over assumptions, the forecast increases.
''' </summary>
Public Class EingabeTests
    ''' <summary>
    ''' field returns Object, so Items is reached late-bound and cast to IEnumerable. Joining with
    ''' "|" lets a whole item list be compared in one assertion.
    ''' </summary>
    Private Shared Function items(f As frmBestand, col As String) As String
        Return String.Join("|", CType(field(f, col).Items, IEnumerable).Cast(Of Object))
    End Function

    ''' <summary>Opens the grid's context menu as the context-menu key does.</summary>
    Private Shared Sub menuKey(grd As Control)
        ' &H7B is the Windows WM_CONTEXTMENU message, and an lParam of -1 marks it as raised from
        ' the keyboard rather than at a mouse position.
        run(grd, "WndProc", Message.Create(grd.Handle, &H7B, grd.Handle, New IntPtr(-1)))
    End Sub

    Private Shared Function tab(f As frmBestand, name As String) As TabPage
        ' Tab pages are private fields of the window, so they are reached by name through
        ' reflection.
        Return field(f, name)
    End Function

    <Fact>
    Public Sub Bestand_from_the_dialog_fills_the_Mandanten_and_a_path_to_no_file_is_cleared()
        ' newFolder has already put bestand.mdb in dir. The second copy is another valid Bestand
        ' for the dialog to pick.
        Dim dir = newFolder(), other = Path.Combine(dir, "zweiter.mdb")
        File.Copy(Path.Combine(dir, "bestand.mdb"), other)
        Using m As New MsgAnswer, f = openWindow(True, dir)
            ' With the items cleared first, the assertions below only pass if choosing the file
            ' refilled the Mandant column.
            field(f, "colPlMandant").Items.Clear()
            ' FileAnswer types the path into the open dialog and accepts it while the handler
            ' waits on the dialog. Leaving the Using block stops its timer.
            Using d As New FileAnswer(other)
                click(f, "cmdDatenbank_Click")
            End Using
            Assert.Equal(other, field(f, "txtDatenbank").Text)
            Assert.Equal("PlanungsMandant|Stadt Musterstadt|Zweckverband Altstadt", items(f, "colPlMandant"))
            Assert.Equal(items(f, "colPlMandant"), items(f, "colDYNMandant"))
            ' Assigning a path to a missing file empties the box again, and no message box
            ' appears.
            field(f, "txtDatenbank").Text = Path.Combine(dir, "fehlt.mdb")
            Assert.Equal("", field(f, "txtDatenbank").Text)
            Assert.Equal("", m.AllText)
        End Using
    End Sub

    ''' <summary>Stores a new-hire row of scenario s1 (other fields empty) and shows s1 again, as after a start.</summary>
    Private Shared Sub zugang(f As frmBestand, recht As String, anzahl As Object, Optional jahr As Integer = 0)
        ' Nothing becomes SQL NULL and jahr 0 becomes the current year. Geschlecht, Alter and the
        ' other columns stay NULL until the window saves the row. fillPnlBC then reloads scenario
        ' s1 from the database into the grids.
        privConn.CallSQL("INSERT INTO zugang (sz, anzahl, jahr, Recht, mandant) VALUES ('s1', " & If(anzahl, "NULL") & ", " & If(jahr = 0, Now.Year, jahr) & ", '" & recht & "', NULL)")
        run(f, "fillPnlBC")
    End Sub

    <Fact>
    Public Sub switching_the_scenario_tab_saves_the_one_left_and_shows_the_chosen_one()
        Using m As New MsgAnswer, f = openWindow()
            Dim tabs = CType(field(f, "tabSzenarien"), TabControl), bea = CType(field(f, "grdPlanungBeamt"), DataGridView)
            zugang(f, "DYN", 3)
            zugang(f, "BEA", 1)
            ' The count is changed in the grid, not in the database, so the value asserted later
            ' can only come from the save on leaving the tab.
            bea.Rows(0).Cells("colPlAnzahl").Value = 2
            field(f, "txtRGZinsVers").Text = "1,5"
            field(f, "txtFlukWert").Text = "2"
            field(f, "cmbRGBundesLand").Text = "Bayern"
            ' The Besoldungstabellen list is filled for the Bundesland just chosen.
            Assert.Equal("zum Stichtag gültige|Bayern 01.03.2024|Bayern 01.12.2022|Bayern 01.01.2021", items(f, "cmbBesTabelle"))
            field(f, "cmbBesTabelle").Text = "Bayern 01.12.2022"
            ' Leaving the tab saves s1 and then loads s2, which the assertions below check in that
            ' order.
            tabs.SelectTab(tab(f, "tabWC"))
            Assert.Equal("", m.AllText)
            Assert.Same(tab(f, "tabWC"), tabs.SelectedTab)
            Assert.Equal("1,5", getSysPar("zinsVerss1"))
            Assert.Equal("2", getSysPar("flWerts1"))
            Assert.Equal("Bayern 01.12.2022", getSysPar("besTabs1"))
            ' The empty fields of the BEA row come back as M, 22, A10 and the first Mandant. The
            ' save therefore fills defaults into empty cells. The DYN row gets 0, 100 and 60.
            Assert.Equal("2|M|22|A10|BEA|PlanungsMandant", privConn.CallSQL("SELECT anzahl||'|'||geschl||'|'||alterX||'|'||besoldungsGruppe||'|'||Recht||'|'||trim(mandant) FROM zugang WHERE sz='s1' AND Recht='BEA'"))
            Assert.Equal("3|0.0|100.0|60.0|DYN", privConn.CallSQL("SELECT anzahl||'|'||AR||'|'||IR||'|'||HR||'|'||Recht FROM zugang WHERE sz='s1' AND Recht='DYN'"))
            ' s2 has no rows and no interest rate of its own, so nothing of s1 is left on screen.
            Assert.Equal(0, CType(bea.DataSource, DataTable).Rows.Count)
            Assert.Equal("", field(f, "txtRGZinsVers").Text)
            Assert.Equal(field(f, "txtSzenario2Name").Text, field(f, "lblSzName").Text)
            ' Coming back reloads s1 from what was saved, including the grid edit and the chosen
            ' table.
            tabs.SelectTab(tab(f, "tabBC"))
            Assert.Equal("1,5", field(f, "txtRGZinsVers").Text)
            Assert.Equal("Bayern 01.12.2022", field(f, "cmbBesTabelle").Text)
            Assert.Equal(2, CInt(bea.Rows(0).Cells("colPlAnzahl").Value))
        End Using
    End Sub

    <Fact>
    Public Sub a_row_without_Anzahl_or_with_an_entry_year_too_late_keeps_the_tab()
        Using m As New MsgAnswer, f = openWindow()
            Dim tabs = CType(field(f, "tabSzenarien"), TabControl), grd = CType(field(f, "grdPlanungDynamik"), DataGridView)
            zugang(f, "DYN", 1)
            zugang(f, "DYN", Nothing)
            ' With no selection beforehand, the assertion that the row is selected proves the
            ' check selected the faulty row.
            grd.ClearSelection()
            tabs.SelectTab(tab(f, "tabRC"))
            ' A failed check shows the message, marks the faulty row and keeps tab BC, so the
            ' switch does not happen.
            Assert.Equal("Fehler bei der Eingabe: Anzahl Personen fehlt", m.AllText)
            Assert.True(grd.Rows(1).Selected)
            Assert.Same(tab(f, "tabBC"), tabs.SelectedTab)
            grd.Rows(1).Cells("colDYNAnz").Value = 1
            ' Now.Year + 26 is one year past the 25-year range that the message names.
            grd.Rows(1).Cells("colDYNJahr").Value = Now.Year + 26
            tabs.SelectTab(tab(f, "tabRC"))
            Assert.Equal("Fehler bei der Eingabe: Zugangsjahr muss zwischen dem letzen Jahr und den nächsten 25 Jahren liegen", m.Texts(1))
            Assert.Same(tab(f, "tabBC"), tabs.SelectedTab)
            ' No row with a year after this one was written, so the refused switch stored nothing
            ' of the later year.
            Assert.Equal(0L, CLng(privConn.CallSQL("SELECT Count(*) FROM zugang WHERE anzahl=1 AND jahr>" & Now.Year)))
        End Using
    End Sub

    <Fact>
    Public Sub forecast_increases_saved_twice_are_stored_once_and_an_unsaved_scenario_keeps_them()
        Using m As New MsgAnswer, f = openWindow()
            Dim grd = CType(field(f, "dgrPrognose"), DataGridView)
            ' Rows.Add throws on a data-bound DataGridView, so the forecast grid holds its rows
            ' itself.
            Dim i = grd.Rows.Add()
            grd.Rows(i).Cells("cProgGueltig").Value = "01.03.2026"
            grd.Rows(i).Cells("cProgProzent").Value = "2,5"
            field(f, "cmbVorhPRognosen").Text = "gelöscht werden"
            ' Saving the same row twice must still leave one record in prognose.
            run(f, "savePlanungsAnnahmen", False)
            run(f, "savePlanungsAnnahmen", False)
            Assert.Equal(1L, CLng(privConn.CallSQL("SELECT Count(*) FROM prognose")))
            ' After the switch, the choice for existing forecasts is back at "bleiben" for the
            ' scenario now shown.
            CType(field(f, "tabSzenarien"), TabControl).SelectTab(tab(f, "tabWC"))
            Assert.Equal("bleiben", field(f, "cmbVorhPRognosen").Text)
            Assert.Equal("", m.AllText)
        End Using
    End Sub

    <Fact>
    Public Sub a_shown_forecast_increase_keeps_its_date_when_the_user_edits_it()
        Using m As New MsgAnswer, f = openWindow()
            ' Dates are stored as ISO text and shown as dd.MM.yyyy in the grid.
            privConn.CallSQL("INSERT INTO prognose (sz, gueltig, Wert) VALUES ('s1', '2026-03-01', 2.5)")
            run(f, "fillPnlBC")
            Dim grd = CType(field(f, "dgrPrognose"), DataGridView)
            grd.CurrentCell = grd.Rows(0).Cells("cProgProzent")
            ' The new value sits only in the editing control, not yet committed to the cell. The
            ' save must take it over and keep the row's date.
            grd.EditingControl.Text = "4"
            run(f, "savePlanungsAnnahmen", False)
            ' printf('%g') prints 4 without decimals, so the expected text is exactly "4".
            Assert.Equal("01.03.2026|4", privConn.CallSQL("SELECT strftime('%d.%m.%Y', gueltig)||'|'||printf('%g', wert) FROM prognose"))
            Assert.Equal("", m.AllText)
        End Using
    End Sub

    <Fact>
    Public Sub context_menu_copies_inserts_and_deletes_rows()
        Using m As New MsgAnswer, f = openWindow()
            Dim ctx = CType(field(f, "ctxPersonenKopieren"), ContextMenuStrip)
            Dim bea = CType(field(f, "grdPlanungBeamt"), DataGridView), dyn = CType(field(f, "grdPlanungDynamik"), DataGridView)
            zugang(f, "DYN", 5)
            zugang(f, "BEA", 1)
            zugang(f, "BEA", 2)
            Dim beaDt = CType(bea.DataSource, DataTable), dynDt = CType(dyn.DataSource, DataTable)
            ' With no row selected, the copy item covers all rows, and the items that need copied
            ' or marked rows are disabled.
            bea.ClearSelection()
            menuKey(bea)
            Assert.Equal(" alle Zeilen kopieren", field(f, "ctxPersonenKopie").Text)
            Assert.False(field(f, "ctxPersonenInsert").Enabled)
            Assert.False(field(f, "ctxCopyMark").Enabled)
            field(f, "ctxPersonenKopie").PerformClick()
            ctx.Close()
            menuKey(dyn)
            ' The menu of the other grid offers the copied rows and names the grid they came from.
            Assert.Equal("2 Zeilen in der Beamtenversorgung einfügen", field(f, "ctxPersonenInsert").Text)
            field(f, "ctxPersonenInsert").PerformClick()
            ctx.Close()
            ' The insert puts the copies back into their source grid, whichever grid's menu was
            ' used: BEA goes from 2 to 4 rows, DYN stays at 1.
            Assert.Equal(4, beaDt.Rows.Count)
            Assert.Equal(1, dynDt.Rows.Count)
            bea.ClearSelection()
            bea.Rows(0).Selected = True
            menuKey(bea)
            Assert.True(field(f, "ctxDeleteMark").Enabled)
            field(f, "ctxDeleteMark").PerformClick()
            ctx.Close()
            ' A deleted DataRow stays in Rows with state Deleted. Only DefaultView, at 3, leaves
            ' it out.
            Assert.Equal(3, beaDt.DefaultView.Count)
            menuKey(bea) ' copying all after a stored row was deleted leaves that row out
            field(f, "ctxPersonenKopie").PerformClick()
            ctx.Close()
            menuKey(dyn)
            ' Three rows, not four, were copied after the deletion.
            Assert.Equal("3 Zeilen in der Beamtenversorgung einfügen", field(f, "ctxPersonenInsert").Text)
            ctx.Close()
            dyn.ClearSelection()
            dyn.Rows(0).Selected = True
            menuKey(dyn)
            ' Copies only the marked DYN row, the one with Anzahl 5.
            field(f, "ctxCopyMark").PerformClick()
            ctx.Close()
            menuKey(bea)
            Assert.Equal("1 Zeilen im Dynamik einfügen", field(f, "ctxPersonenInsert").Text)
            field(f, "ctxPersonenInsert").PerformClick()
            ' From the BEA menu, the copied DYN row is inserted into DYN and every BEA row is
            ' deleted.
            field(f, "ctxPersonenDel").PerformClick()
            ctx.Close()
            Assert.Equal(0, beaDt.DefaultView.Count)
            ' DYN now holds the original row and its copy, both with Anzahl 5.
            Assert.Equal({5, 5}, dynDt.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("anzahl"))).ToArray())
            Assert.Equal("", m.AllText)
        End Using
    End Sub

    <Fact>
    Public Sub takes_over_another_scenario_and_writes_the_shown_values_into_all_three()
        Using m As New MsgAnswer, f = openWindow()
            ' The s2 values go straight into syspar, so taking over must read them from the
            ' database.
            setSysPar("zinsVerss2", "3,1")
            setSysPar("flEndAlters2", "40")
            field(f, "cmbUebernehmen").Text = "Szenario 2"
            click(f, "cmdUebernehmen_Click")
            Assert.Equal("3,1", field(f, "txtRGZinsVers").Text)
            Assert.Equal("40", field(f, "txtFlukAlter").Text)
            field(f, "txtRGBilmogGehaltstrend").Text = "2,5"
            ' Each shown value is written under its code with s1, s2 and s3 appended, including
            ' the one just edited.
            click(f, "cmdFuerAlleUebernehmen_Click")
            For Each s In {"s1", "s2", "s3"}
                Assert.Equal("3,1", getSysPar("zinsVers" & s))
                Assert.Equal("2,5", getSysPar("gehaltsTrend" & s))
            Next
            Assert.Equal("", m.AllText)
        End Using
    End Sub

    <Fact>
    Public Sub deletes_the_marked_forecast_increase_or_all()
        Using m As New MsgAnswer, f = openWindow()
            For Each d In {"2026-01-01", "2027-01-01", "2028-01-01"}
                privConn.CallSQL("INSERT INTO prognose (sz, gueltig, Wert) VALUES ('s1', '" & d & "', 2)")
            Next
            ' A row of scenario s2 shows whether deleting all stays inside the scenario shown.
            privConn.CallSQL("INSERT INTO prognose (sz, gueltig, Wert) VALUES ('s2', '2026-01-01', 2)")
            run(f, "fillPnlBC")
            Dim grd = CType(field(f, "dgrPrognose"), DataGridView)
            grd.ClearSelection()
            ' Marks the middle row, the one dated 2027.
            grd.Rows(1).Selected = True
            click(f, "mnuProgDelete_Click")
            Assert.Equal("01.01.2026|01.01.2028", String.Join("|", grd.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) r.Cells(1).Value)))
            Assert.Equal(0L, CLng(privConn.CallSQL("SELECT Count(*) FROM prognose WHERE gueltig LIKE '2027%'")))
            click(f, "mnuProgAlleDelete_Click")
            ' Deleting all removes the three s1 rows, and the s2 row is left.
            Assert.Equal(1L, CLng(privConn.CallSQL("SELECT Count(*) FROM prognose")))
            Assert.Equal(0, grd.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
            Assert.Equal("", m.AllText)
        End Using
    End Sub
End Class
