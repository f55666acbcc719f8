' Handles the context menus of the two planning grids and several other form events: copying all
' or marked rows, inserting them, deleting rows, loading and saving scenario parameters, layout
' and licence checks. Copy and insert share state through personKopieSource. The copy handlers
' stamp each row's recht column with BEA or DYN, and the insert handler reads the first row's
' recht to pick the target grid, so a copy must come before an insert. The Opening handler enables
' or disables each menu item from that shared table, the grid's DefaultView and its selected rows.
' Scenario parameters go through getSysPar and setSysPar, keyed by a name plus an s1, s2 or s3
' suffix.
Partial Friend Class frmBestand
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Passes "s3", the same suffix that tabRC and "Szenario 3" map to elsewhere in this class, to
    ''' starteHPRMitSzDB.
    ''' </summary>
    Private Sub cmdStartHPR3_Click(sender As Object, e As EventArgs) Handles cmdStartHPR3.Click
        starteHPRMitSzDB("s3")
    End Sub

    ''' <summary>
    ''' Copies every row of the right-clicked grid into personKopieSource, replacing any earlier
    ''' copy; the recht stamp written first is what ctxPersonenInsert later uses to choose the
    ''' target grid.
    ''' </summary>
    Private Sub ctxPersonenKopie_Click(sender As Object, e As EventArgs) Handles ctxPersonenKopie.Click
        ' sender is the menu item, its owner is the context menu strip, and SourceControl is the
        ' grid the menu was opened on; all of this is resolved late-bound.
        With CType(sender.owner.sourcecontrol, DataGridView)
            ' Any grid other than grdPlanungBeamt gets the DYN stamp.
            If .Name = grdPlanungBeamt.Name Then
                For Each row As DataGridViewRow In .Rows
                    If Not row.IsNewRow Then row.Cells(colPLRecht.Name).Value = "BEA" ' Mono cannot set a cell of the new row
                Next
            Else
                For Each row As DataGridViewRow In .Rows
                    If Not row.IsNewRow Then row.Cells(colDYNRecht.Name).Value = "DYN" ' Mono cannot set a cell of the new row
                Next
            End If
            ' Copy duplicates schema and data together with each row's RowState, so later edits in
            ' the grid do not change the copied rows.
            personKopieSource = DirectCast(.DataSource.copy, DataTable)
            personKopieSource.AcceptChanges() ' drops the rows deleted in the grid
        End With
    End Sub

    ''' <summary>
    ''' Appends every copied row to one of the two planning tables and sets its sz to the scenario
    ''' of the selected tab; on an exception the message is shown, and rows added before the failure
    ''' stay in the table.
    ''' </summary>
    Private Sub ctxPersonenInsert_Click(sender As Object, e As EventArgs) Handles ctxPersonenInsert.Click
        Dim newRow As DataRow
        Dim targetData As DataTable
        Dim recht As String

        Try
            If personKopieSource IsNot Nothing AndAlso personKopieSource.Rows.Count > 0 Then
                ' Concatenating with "" turns a DBNull recht into an empty string, which falls to
                ' the Dynamik branch.
                recht = personKopieSource.Rows(0)("recht") & ""
                ' Only the first row decides the target; both copy handlers stamp all rows of a
                ' copy with the same value.
                If recht = "BEA" Then
                    targetData = CType(grdPlanungBeamt.DataSource, DataTable)
                Else
                    targetData = CType(grdPlanungDynamik.DataSource, DataTable)
                End If
                For Each row As DataRow In personKopieSource.Rows

                    ' ImportRow keeps each row's RowState, so a deleted row is skipped here;
                    ' the copy of all rows has dropped the deleted ones already.
                    If row.RowState <> DataRowState.Deleted Then
                        ' ItemArray copies values by column position, so the copied and target
                        ' tables need matching column order; sz is written after Add, and if the
                        ' selected tab is none of the three, sz keeps the copied value.
                        newRow = targetData.NewRow()
                        newRow.ItemArray = row.ItemArray
                        targetData.Rows().Add(newRow)
                        Select Case tabSzenarien.SelectedTab.Name
                            Case tabBC.Name
                                newRow("sz") = "s1"
                            Case tabWC.Name
                                newRow("sz") = "s2"
                            Case tabRC.Name
                                newRow("sz") = "s3"
                        End Select
                    End If
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes every row visible through the source table's DefaultView. Deleting index 0 again and
    ''' again works because the default row-state filter hides deleted rows, so Count drops by one
    ''' each pass; rows hidden by a view filter remain.
    ''' </summary>
    Private Sub ctxPersonenDel_Click(sender As Object, e As EventArgs) Handles ctxPersonenDel.Click
        Dim dataT As DataTable = sender.owner.sourcecontrol.DataSource
        Dim dv As DataView = dataT.DefaultView
        While dv.Count > 0
            dv.Delete(0)
        End While
    End Sub

    ''' <summary>
    ''' Sets the enabled state and text of all five items each time the menu opens; e.g. after
    ''' copying 4 rows from the Beamt grid, the insert item reads "4 Zeilen in der Beamtenversorgung
    ''' einfügen".
    ''' </summary>
    Private Sub ctxPersonenKopieren_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxPersonenKopieren.Opening
        Dim dgr As DataGridView = sender.sourcecontrol
        Dim dv As DataView = sender.sourcecontrol.datasource.DefaultView
        If dv.Count > 0 Then
            ctxPersonenKopie.Enabled = True
            ctxPersonenKopie.Text = " alle Zeilen kopieren"
        Else
            ctxPersonenKopie.Enabled = False
            ctxPersonenKopie.Text = "Zeilen kopieren"
        End If
        ' Insert starts disabled and becomes enabled only when a non-empty copy exists, whichever
        ' grid the menu is opened on.
        ctxPersonenInsert.Enabled = False
        ctxPersonenInsert.Text = "Zeilen einfügen"
        If personKopieSource IsNot Nothing AndAlso personKopieSource.Rows.Count > 0 Then
            Dim recht As String = personKopieSource.Rows(0)("recht") & ""
            If recht = "BEA" Then
                ctxPersonenInsert.Text = personKopieSource.Rows.Count & " Zeilen in der Beamtenversorgung einfügen"
            Else
                ctxPersonenInsert.Text = personKopieSource.Rows.Count & " Zeilen im Dynamik einfügen"
            End If
            ctxPersonenInsert.Enabled = True
        End If
        If dv.Count > 0 Then
            ctxPersonenDel.Enabled = True
            ctxPersonenDel.Text = " alle Zeilen löschen"
        Else
            ctxPersonenDel.Enabled = False
            ctxPersonenDel.Text = "Zeilen löschen"
        End If
        ' SelectedRows holds only fully selected rows, so selecting single cells leaves both
        ' marked-row items disabled.
        If dgr.SelectedRows.Count = 0 Then
            ctxDeleteMark.Text = "markierte Zeilen löschen"
            ctxDeleteMark.Enabled = False

            ctxCopyMark.Text = "markierte Zeilen kopieren"
            ctxCopyMark.Enabled = False
        Else
            ctxDeleteMark.Enabled = True
            ctxDeleteMark.Text = "markierte Zeilen löschen"

            ctxCopyMark.Text = "markierte Zeilen kopieren"
            ctxCopyMark.Enabled = True
        End If
    End Sub

    Private Sub cmbRGBundesLand_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbRGBundesLand.SelectedIndexChanged
        fillCMBBesTab()
    End Sub

    ''' <summary>
    ''' Deleting through the bound DataRowView marks the DataRow as Deleted in the underlying table,
    ''' so the deletion reaches the data and not only the grid.
    ''' </summary>
    Private Sub ctxDeleteMark_Click(sender As Object, e As EventArgs) Handles ctxDeleteMark.Click
        With CType(sender.owner.sourcecontrol, DataGridView)
            For Each row As DataGridViewRow In .SelectedRows
                row.DataBoundItem.Delete() ' what Rows.Remove does in a bound grid on Windows; Mono's leaves the table row
            Next
        End With
    End Sub

    ''' <summary>
    ''' Copies only the selected rows. Clone gives an empty table with the same schema, and
    ''' ImportRow adds each selected row's DataRow with its values; copyIDs is reset to a new empty
    ''' Collection.
    ''' </summary>
    Private Sub ctxCopyMark_Click(sender As Object, e As EventArgs) Handles ctxCopyMark.Click
        copyIDs = New Collection
        With CType(sender.owner.sourcecontrol, DataGridView)
            If .Name = grdPlanungBeamt.Name Then
                For Each row As DataGridViewRow In .Rows
                    If Not row.IsNewRow Then row.Cells(colPLRecht.Name).Value = "BEA" ' Mono cannot set a cell of the new row
                Next
            Else
                For Each row As DataGridViewRow In .Rows
                    If Not row.IsNewRow Then row.Cells(colDYNRecht.Name).Value = "DYN" ' Mono cannot set a cell of the new row
                Next
            End If
            ' The stamps above go into the DataRows themselves, so the imported rows carry them
            ' too.
            personKopieSource = DirectCast(sender.owner.sourcecontrol.datasource.clone, DataTable)
            For Each row As DataGridViewRow In .SelectedRows
                personKopieSource.ImportRow(row.DataBoundItem.row)
            Next
        End With
    End Sub

    ''' <summary>
    ''' Starts hpr6.exe from General.hpr6ApplicationPath and falls back to hpr5.exe, passing the
    ''' database path in double quotes so a path with spaces stays one argument; if neither file
    ''' exists, nothing happens.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Dim appPath As String = General.hpr6ApplicationPath
        Dim dbFilePath As String = txtDatenbank.Text
        If System.IO.File.Exists(appPath & "\hpr6.exe") Then
            Process.Start(appPath & "\hpr6.exe", """" & dbFilePath & """")
        ElseIf System.IO.File.Exists(appPath & "\hpr5.exe") Then
            Process.Start(appPath & "\hpr5.exe", """" & dbFilePath & """")
        End If
    End Sub

#Region "other Methods"
    ''' <summary>
    ''' Centers the first Panel on the selected tab whose Tag is "Panel" or "Container"; for any
    ''' other Panel it searches one level down for a child tagged "Panel". The tab named
    ''' tabPersonenDaten is never centered.
    ''' </summary>
    Friend Sub centerActivePanel(ByVal tabCtl As TabControl)
        If tabCtl.SelectedTab.Name = "tabPersonenDaten" Then Return
        For Each ctl As Control In tabCtl.SelectedTab.Controls
            If TypeOf ctl Is Panel Then
                If ctl.Tag = "Panel" OrElse ctl.Tag = "Container" Then
                    centerPanel(ctl, tabCtl)
                    Exit For
                Else
                    ' A panel named tabPersonenDaten ends the whole search, so Panels after it on
                    ' the tab are not examined.
                    If ctl.Name = "tabPersonenDaten" Then Exit For
                    For Each pnl As Control In ctl.Controls
                        If pnl.Tag = "Panel" Then
                            centerPanel(pnl, tabCtl)
                            Return
                        End If
                    Next
                End If
            End If
        Next
    End Sub

    Private Sub centerPanel(ByVal pnl As Panel, ByVal tabCtl As TabControl)
        Try
            ' Integer division halves the free space, then offsets it; e.g. a tab 600 high and a
            ' panel 400 high gives 200 \ 2 - 13 = 87, and widths 900 and 700 give 100 \ 2 - 7 =
            ' 93.
            pnl.Top = (tabCtl.Height - pnl.Height) \ 2 - 13
            pnl.Left = (tabCtl.Width - pnl.Width) \ 2 - 7
        Catch ex As Exception

        End Try
    End Sub

#End Region

    Private Sub btnLicenceCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Visible = False
        Me.Close()
    End Sub

    Private Sub tabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabControl1.SelectedIndexChanged
        centerActivePanel(tabControl1)
    End Sub

    ''' <summary>
    ''' Applies licence flags: the demo hint shows only for a demo licence, and the Bundesland combo
    ''' is enabled only with glob_haslandesabo; the age-shift panel is always hidden, and its text
    ''' is cleared when glob_AltersVerschiebung is off.
    ''' </summary>
    Private Sub buildStartScreen()
        lblDemoHinweis.Visible = isDemoLizenz
        cmbRGBundesLand.Enabled = glob_haslandesabo
        pnlRGAltersVerschiebung.Visible = False
        If Not glob_AltersVerschiebung Then
            txtRgAltersVerschiebung.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Checks General.licenceString: an expired or invalid licence shows a message and closes the
    ''' form, while demo and ok load the licence properties with Date.MinValue.
    ''' </summary>
    Private Function doLizenzPruefung() As Boolean
        Dim licenceString As String = General.licenceString

        Select Case StartModulPlanung.checkLicence(licenceString)
            Case StartModulPlanung.licenceState.abgelaufen
                MsgBox("HPR Lizenz ist abgelaufen.", MsgBoxStyle.Exclamation, "HPR Planungsbaustein")
                Close()
            Case StartModulPlanung.licenceState.demo
                StartModulPlanung.readLicenceProperties(licenceString, Date.MinValue)

            Case StartModulPlanung.licenceState.ok
                StartModulPlanung.readLicenceProperties(licenceString, Date.MinValue)

            Case StartModulPlanung.licenceState.ungültig
                MsgBox("HPR Lizenz ungültig", MsgBoxStyle.Information, "HPR Planungsbaustein")
                Close()
                Return False
        End Select
        ' Reached for every outcome except ungültig, which has already returned.
        If glob_standard Then
            MsgBox("Eine HPR Standardlizenz reicht nicht aus, um den Planungsbaustein zu starten" & vbCrLf & licenceString, MsgBoxStyle.Information, "HPR Planungsbaustein")
            Close()
        End If
        Return False
    End Function

    ''' <summary>
    ''' Three width bands: above 1269 the saved positions come back once panel3Left has been
    ''' recorded; below 1100 Panel3 moves to 520 and cmdPrint sits 25 below cmbReports; e.g. a width
    ''' of 1150 keeps Panel3 at 520 with cmdPrint level with cmbReports.
    ''' </summary>
    Private Sub frmBestand_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        If Me.Width > 1269 Then
            If panel3Left > 0 Then
                Panel3.Left = panel3Left
                cmdPrint.Left = cmdPrintLeft
                cmdPrint.Top = cmbReports.Top - 2
            End If
        ElseIf Me.Width < 1100 Then
            Panel3.Left = 520
            cmdPrint.Left = cmbReports.Left
            cmdPrint.Top = cmbReports.Top + 25
        ElseIf Me.Width < 1270 Then
            Panel3.Left = 520
            cmdPrint.Left = cmdPrintLeft
            cmdPrint.Top = cmbReports.Top - 2
        End If
    End Sub

    Private Sub mnuZurAuswertung_Click(sender As Object, e As EventArgs) Handles mnuZurAuswertung.Click
        zurAuswertung()
    End Sub

    ''' <summary>
    ''' Labels each calculation item with its scenario name, or "Szenario n" when the name is blank
    ''' or only spaces; a given name is used untrimmed.
    ''' </summary>
    Private Sub mnuSzenarien_DropDownOpening(sender As Object, e As EventArgs) Handles mnuSzenarien.DropDownOpening
        If txtSzenario1Name.Text.Trim = "" Then
            mnuSz1Anlegen.Text = "Szenario 1 rechnen"
        Else
            mnuSz1Anlegen.Text = txtSzenario1Name.Text & " rechnen"
        End If
        If txtSzenario2Name.Text.Trim = "" Then
            mnuSz2Anlegen.Text = "Szenario 2 rechnen"
        Else
            mnuSz2Anlegen.Text = txtSzenario2Name.Text & " rechnen"
        End If
        If txtSzenario3Name.Text.Trim = "" Then
            mnuSz3Anlegen.Text = "Szenario 3 rechnen"
        Else
            mnuSz3Anlegen.Text = txtSzenario3Name.Text & " rechnen"
        End If
    End Sub

    ''' <summary>
    ''' Issues one DELETE on Prognose for each grid row whose id cell is numeric, then empties the
    ''' grid; rows without a numeric id are only removed from the grid.
    ''' </summary>
    Private Sub mnuProgAlleDelete_Click(sender As Object, e As EventArgs) Handles mnuProgAlleDelete.Click
        Dim id As Long
        For Each zeile As DataGridViewRow In dgrPrognose.Rows
            If IsNumeric(zeile.Cells(cPrognoseId.Name).Value) Then
                id = CLng(zeile.Cells(cPrognoseId.Name).Value)
                With privConn
                    .CallSQL("DELETE FROM Prognose WHERE id=" & id, True, False)
                End With
            End If
        Next
        dgrPrognose.ClearSelection()
        dgrPrognose.Rows.Clear()
    End Sub

    ''' <summary>
    ''' Acts only when exactly one row is selected; CType throws if that row's id cell holds
    ''' non-numeric text.
    ''' </summary>
    Private Sub mnuProgDelete_Click(sender As Object, e As EventArgs) Handles mnuProgDelete.Click
        If dgrPrognose.SelectedRows.Count = 1 Then
            Dim zeile As DataGridViewRow = dgrPrognose.SelectedRows(0)
            Dim id As Long = CType(zeile.Cells(cPrognoseId.Name).Value, Long)
            With privConn
                .CallSQL("DELETE FROM Prognose WHERE id=" & id, True, False)
            End With
            dgrPrognose.Rows.Remove(dgrPrognose.SelectedRows.Item(0))
        End If
    End Sub

    ''' <summary>
    ''' On a parse or commit error, assigns the trimmed cell text back; if that throws, as it does
    ''' when Value is Nothing, the row is reported 1-based (index 4 shows as Zeile 5) and e.Cancel
    ''' is set.
    ''' </summary>
    Private Sub grdPlanungDynamik_DataError(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdPlanungDynamik.DataError
        Try
            grdPlanungDynamik.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = grdPlanungDynamik.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString.Trim
        Catch ex As Exception
            MsgBox("Fehler bei der Eingabe der erwarteten Zugänge in Zeile " & (e.RowIndex + 1) & vbCrLf & ex.Message)
            e.Cancel = True
        End Try
    End Sub

    Private Sub dgrPrognose_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs)
    End Sub

    Private Sub grdPlanungBeamt_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles grdPlanungBeamt.CellEndEdit

    End Sub

    ''' <summary>
    ''' Disabling also blanks the cell before making it read-only; enabling keeps its value.
    ''' </summary>
    Private Sub enDisCell(ByVal row As DataGridViewRow, ByVal index As Integer, ByVal enabled As Boolean)
        If enabled = True Then
            row.Cells(index).ReadOnly = Not enabled
        Else
            row.Cells(index).Value = ""
            row.Cells(index).ReadOnly = Not enabled
        End If

    End Sub


    ''' <summary>
    ''' Loads the stored parameters of the scenario chosen in cmbUebernehmen into the input fields;
    ''' the key is the name plus the suffix, e.g. "Szenario 2" reads zinsVerss2. Any other text
    ''' leaves the fields untouched.
    ''' </summary>
    Private Sub cmdUebernehmen_Click(sender As Object, e As EventArgs) Handles cmdUebernehmen.Click
        Dim szen As String = ""
        Select Case cmbUebernehmen.Text.Trim
            Case "Szenario 1"
                szen = "s1"
            Case "Szenario 2"
                szen = "s2"
            Case "Szenario 3"
                szen = "s3"
            Case Else
                szen = ""
        End Select
        If szen = "" Then Exit Sub

        ' Loads all parameters once; the lookups up to flWert read from this collection, and the
        ' later ones use the two-argument getSysPar overload.
        Dim allSysparColl As Collection = getSysParAllItems(-1, privConn)
        txtRGZinsVers.Text = getSysPar("zinsVers" & szen, allSysparColl, "")
        txtRGBilmogGehaltstrend.Text = getSysPar("gehaltsTrend" & szen, allSysparColl, "")
        txtRGBilmogRententrend.Text = getSysPar("rentenTrend" & szen, allSysparColl, "")
        txtRGAktEndAlter.Text = getSysPar("RGRenteAb" & szen, allSysparColl, "")
        cmbBewertungsVerfahren.Text = getSysPar("bewertungsverfahren" & szen, allSysparColl, "")
        txtRGStichtag.Text = getSysPar("stichtag" & szen, allSysparColl, "")
        ' The stored string is converted to Boolean late-bound; text that is not a Boolean throws,
        ' and the box keeps its previous state.
        Try
            chkTechnRentner.Checked = getSysPar("technRentner" & szen, allSysparColl, "False")
        Catch ex As Exception
        End Try
        txtFlukAlter.Text = getSysPar("flEndAlter" & szen, allSysparColl, "")
        txtFlukWert.Text = getSysPar("flWert" & szen, allSysparColl, "")
        cmbFluktuation.Text = getSysPar("FluktuationVariante" & szen, "")
        ' Without glob_haslandesabo the stored Bundesland is ignored and "Bund" is shown, matching
        ' what cmdFuerAlleUebernehmen stores.
        If glob_haslandesabo Then
            cmbRGBundesLand.Text = getSysPar("BundesLand" & szen, "")
        Else
            cmbRGBundesLand.Text = "Bund"
        End If

        cmbBesTabelle.Text = getSysPar("besTab" & szen, "")
        ' AltersVerschiebung
        If glob_AltersVerschiebung Then
            ' Defaults to "0" when nothing is stored; stored text that is not numeric is blanked.
            txtRgAltersVerschiebung.Text = getSysPar("altersVerschiebung" & szen, "0")
            If Not IsNumeric(txtRgAltersVerschiebung.Text) Then
                txtRgAltersVerschiebung.Text = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes the current field values under all three suffixes, so s1, s2 and s3 end up identical;
    ''' the keys match those cmdUebernehmen reads back.
    ''' </summary>
    Private Sub cmdFuerAlleUebernehmen_Click(sender As Object, e As EventArgs) Handles cmdFuerAlleUebernehmen.Click
        Dim zielSzenarien As String() = {"s1", "s2", "s3"}
        For Each s As String In zielSzenarien
            setSysPar("zinsVers" & s, txtRGZinsVers.Text)
            setSysPar("gehaltsTrend" & s, txtRGBilmogGehaltstrend.Text)
            setSysPar("rentenTrend" & s, txtRGBilmogRententrend.Text)
            setSysPar("RGRenteAb" & s, txtRGAktEndAlter.Text)
            setSysPar("bewertungsverfahren" & s, cmbBewertungsVerfahren.Text)
            setSysPar("stichtag" & s, txtRGStichtag.Text)
            ' CStr gives "True" or "False", which the Boolean conversion in cmdUebernehmen reads
            ' back.
            setSysPar("technRentner" & s, CStr(chkTechnRentner.Checked))
            setSysPar("flEndAlter" & s, txtFlukAlter.Text)
            setSysPar("flWert" & s, txtFlukWert.Text)
            setSysPar("FluktuationVariante" & s, cmbFluktuation.Text)
            If glob_haslandesabo Then
                setSysPar("BundesLand" & s, cmbRGBundesLand.Text)
            Else
                setSysPar("BundesLand" & s, "Bund")
            End If
            setSysPar("besTab" & s, cmbBesTabelle.Text)
            ' With the flag off, existing altersVerschiebung keys are left as they are.
            If glob_AltersVerschiebung Then
                ' AltersVerschiebung
                setSysPar("altersVerschiebung" & s, txtRgAltersVerschiebung.Text)
            End If
        Next
    End Sub

    ''' <summary>
    ''' An existing file triggers fillGridColumnMandant; any other text, including a partly typed
    ''' path, is cleared at once, so the box only keeps a path to an existing file.
    ''' </summary>
    Private Sub txtDatenbank_TextChanged(sender As Object, e As EventArgs) Handles txtDatenbank.TextChanged
        Try
            If My.Computer.FileSystem.FileExists(txtDatenbank.Text) Then
                fillGridColumnMandant()
            Else
                txtDatenbank.Text = ""
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Looks only at the first row of an added block (e.RowIndex) and writes its Mandant cell to
    ''' the console when that cell is a combo-box cell.
    ''' </summary>
    Private Sub grdPlanungBeamt_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles grdPlanungBeamt.RowsAdded
        If TypeOf grdPlanungBeamt.Rows(e.RowIndex).Cells(colPlMandant.Index) Is DataGridViewComboBoxCell Then
            Dim comboCell As DataGridViewComboBoxCell = CType(grdPlanungBeamt.Rows(e.RowIndex).Cells(colPlMandant.Index), DataGridViewComboBoxCell)
            Console.WriteLine(comboCell)

        End If
    End Sub
End Class
