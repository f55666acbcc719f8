' Loads, checks and stores the planning inputs of scenarios s1, s2 and s3, and starts the
' calculation of scenario s1. Each scenario is loaded through fillPnlSz into the one shared
' Panel1. fillPnlSz binds the two entrant grids to queries on table zugang and fills the fields
' from system parameters, each keyed by a base name plus the scenario code. On saving,
' plausiSaveSZ checks the grids, and grdToDB then replaces the stored entrants with the grid rows
' through the fillDT overloads. The save routines write the fields back under the same keys they
' were read from. screenwait locks the form around long work and is always undone with False.
#Region "Imports"

Imports System.IO
Imports System.Data.SqlClient
Imports System.Windows.Forms.DataGridView
Imports System.Windows.Forms.DataGridViewCellStyle
Imports System.Drawing

#End Region

Partial Friend Class frmBestand
    Inherits System.Windows.Forms.Form
#Enable Warning BC42105 ' Bei der Funktion fehlt ein Rückgabewert.

#Region "Buttons zum anlegen starten"

    ''' <summary>
    ''' Starts scenario s1 from either the button or the menu entry. The planning assumptions are
    ''' saved first. A start is refused while the process held in planungAnlegen.ps1 is still
    ''' running; a process that has exited is dropped so a new one can begin. Every Exit Sub inside
    ''' the Try still runs the Finally, so the form is unlocked again on every path.
    ''' </summary>
    Private Sub cmdWCAnlegen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSz1Anlegen.Click, mnuSz1Anlegen.Click
        Try
            screenwait(True)

            ' When saving the assumptions reports failure, nothing is started and no process state
            ' is touched.
            If Not savePlanungsAnnahmen(False) Then
                Exit Sub
            End If

            If planungAnlegen.ps1 IsNot Nothing Then
                If Not planungAnlegen.ps1.HasExited Then
                    MsgBox("Das Szenario '" & txtSzenario1Name.Text & "' wird noch berechnet", vbOKOnly + vbInformation, "NORRERIO Planungsbaustein")
                    Exit Sub
                Else
                    planungAnlegen.ps1 = Nothing
                End If
            End If
            ' The path may have been typed by hand as well as chosen through cmdDatenbank_Click,
            ' so its existence is checked only here, just before use.
            If Not File.Exists(txtDatenbank.Text) Then
                MsgBox("Bestandsdatenbank nicht vorhanden", vbOKOnly + vbInformation, "NORRERIO Planungsbaustein")
                Exit Sub
            Else
                ' The scenario code is fixed to s1, and the technical-pensioner checkbox is passed
                ' in the state currently shown on the form.
                planungAnlegen.doAnlegen(txtDatenbank.Text, "s1", chkTechnRentner.Checked)
            End If
        Catch ex As Exception
            ' Any failure, including one raised inside doAnlegen, is shown together with its stack
            ' trace; the Finally then unlocks the form.
            MsgBox("Fehler in Zeile 1706: " & ex.Message & vbNewLine & ex.StackTrace, vbOKOnly + vbInformation, "NORRERIO Planungsbaustein")
        Finally
            screenwait(False)
        End Try

    End Sub

#End Region
#Region "Buttons gridplanung"
    ''' <summary>
    ''' Handling this event keeps the grid from showing its own error dialog for values it cannot
    ''' convert, and Cancel drops the failing operation instead of applying the value.
    ''' </summary>
    Private Sub grdPlanung_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdPlanungBeamt.DataError
        e.Cancel = True
    End Sub

    ''' <summary>
    ''' Entering the Beamte grid or one of the planning text boxes enables the start button again.
    ''' </summary>
    Private Sub grdPlanung_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdPlanungBeamt.Enter
        cmdSz1Anlegen.Enabled = True
    End Sub

    Private Sub pnlPlVorgaben_Enter(ByVal sender As Object, ByVal e As System.EventArgs)
        cmdSz1Anlegen.Enabled = True
    End Sub

    Private Sub txtPlRenteAb_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPlAnzZahlungen.Enter, txtPlHrWertBeamte.Enter, txtPlRenteAb.Enter
        cmdSz1Anlegen.Enabled = True
    End Sub

#End Region

    ''' <summary>
    ''' True shows the wait cursor and disables the scenario tabs and the button panel; False
    ''' restores both. Callers pair the two calls, mostly via Finally, so the form is not left
    ''' locked after an error.
    ''' </summary>
    Private Sub screenwait(ByVal wait As Boolean)
        If wait = True Then
            Me.Cursor = Cursors.WaitCursor
            tabSzenarien.Enabled = False
            pnlButtons.Enabled = False
            tabSzenarien.Enabled = False
            ' DoEvents lets the cursor change and the disabled controls be painted before the
            ' caller blocks the UI thread with its work.
            Application.DoEvents()
        Else
            Me.Cursor = Cursors.Default
            tabSzenarien.Enabled = True
            pnlButtons.Enabled = True
            tabSzenarien.Enabled = True
            Application.DoEvents()
        End If
    End Sub

#Region "Tabcontrol Deselect"
    Private Sub TabControl1_Deselecting(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles tabControl1.Deselecting
        ' Tab changes are refused unless allowTabControlDeselect is set; cmdOPTCancel sets it
        ' only around its own SelectTab.
        If Not allowTabControlDeselect Then
            e.Cancel = True
        End If
        ' During Deselecting, SelectedTab is still the tab being left. Leaving tabCRX unlocks the
        ' form even when the change itself is cancelled above.
        Select Case Me.tabControl1.SelectedTab.Name
            Case tabCRX.Name

                Try
                Catch ex As Exception
                End Try
                screenwait(False)

        End Select
    End Sub


    ''' <summary>
    ''' Returns to tabPersonenDaten. The deselect block is lifted only for the SelectTab call, which
    ''' raises Deselecting synchronously. Errors are swallowed, and the form is unlocked afterwards
    ''' in either case.
    ''' </summary>
    Private Sub cmdOPTCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            screenwait(True)
            allowTabControlDeselect = True
            Me.tabControl1.SelectTab(Me.tabPersonenDaten)
            allowTabControlDeselect = False
        Catch ex As Exception
        End Try
        screenwait(False)

    End Sub
#End Region

    Private Sub cmdDatenbank_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDatenbank.Click
        ' Using disposes the dialog. Only Access files (.mdb or .accdb) that exist can be picked.
        ' Cancel leaves the previous path in the text box unchanged.
        Using ofd As New OpenFileDialog()
            With ofd
                .Filter = " NORRERIO Bestand|*.mdb; *.accdb"
                .Title = "NORRERIO Planungsbaustein   Bestandsdaten für Planung"
                .CheckFileExists = True
                .Multiselect = False
                If .ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                    Exit Sub
                End If
            End With 'ofd

            txtDatenbank.Text = ofd.FileName
        End Using
    End Sub

#Region "Subs zum Einlesen der Planungsdaten aus der DB bzw. von User-Eingaben in die DB"

    ''' <summary>
    ''' Rebuilds the forecast grid from a prognose table, one grid row per data row. The id column
    ''' is kept so each row can be matched to its source record. The grid is cleared first, so
    ''' calling it again for another scenario never mixes rows.
    ''' </summary>
    Private Sub fillPnlPrognose(ByVal dtPrognose As DataTable, ByVal sz As String)
        ' A failure is shown; the grid stays filled only up to the failing row.
        Try
            With dgrPrognose
                .Rows.Clear()
                For Each row As DataRow In dtPrognose.Rows
                    Dim I As Integer = .Rows.Add()
                    Me.dgrPrognose.Rows(I).Cells(cPrognoseId.Name).Value = row("id")
                    ' Prefixing with an empty string turns DBNull into "", which IsDate rejects. A
                    ' missing date therefore becomes an empty cell instead of an error, and a
                    ' valid one is shown as two-digit day and month with a four-digit year.
                    If IsDate("" & row("gueltig")) Then
                        Me.dgrPrognose.Rows(I).Cells(cProgGueltig.Name).Value = Microsoft.VisualBasic.Strings.Format(row("gueltig"), "dd.MM.yyyy")
                    Else
                        Me.dgrPrognose.Rows(I).Cells(cProgGueltig.Name).Value = ""
                    End If

                    Me.dgrPrognose.Rows(I).Cells(cProgProzent.Name).Value = row("wert")
                    Me.dgrPrognose.Rows(I).Cells(cProgAbBerStichtag.Name).Value = row("abStichtag")
                    Me.dgrPrognose.Rows(I).Cells(cProgAktive.Name).Value = row("aktive")
                    Me.dgrPrognose.Rows(I).Cells(cProgLe.Name).Value = row("la")
                Next
                .RefreshEdit() ' Mono's editing cell keeps the empty text of the former new row
                ' fillPnlSz sets this combo box again right after this call and falls back to
                ' "bleiben" when the text is empty.
                Me.cmbVorhPRognosen.Text = switchVorhPrognosen(getSysPar("vorhPrognosen" & sz, "L"))
            End With
        Catch ex As Exception
            MsgBox("Fehler beim Lesen der Prognosen: " & ex.Message, vbOKOnly + vbInformation, "NORRERIO Planungsbaustein")
        End Try
    End Sub
    ''' <summary>
    ''' Loads everything shown in Panel1 for one scenario code. It binds the Beamte and dynamic
    ''' entrant grids to their own clsMultiDS instances, kept in form fields. It then sets the label
    ''' and fills every field from system parameters named by a base key plus sz. Fields whose
    ''' parameter is missing are set to an empty string or to the given default.
    ''' </summary>
    Private Sub fillPnlSz(ByVal sz As String)
        ' Rows with no Recht are counted as Beamte here, and mandant is trimmed before it reaches
        ' the grid.
        mdsZugangBEA = New clsMultiDS("select id,sz,Anzahl,jahr,geschl,alterX,besoldungsGruppe,laufBahn,famZuschlag,zulage,Recht,personengruppe,betrag,trim(mandant) as mandant from zugang where (Recht is null or Recht='BEA') AND sz='" & sz & "'", "zugang", privConn, False, Nothing, True)
        Me.grdPlanungBeamt.DataSource = mdsZugangBEA.DataTable("zugang")

        mdsZugangDyn = New clsMultiDS("select id,sz,Anzahl,jahr,geschl,alterX,AR,IR,HR,STG,Recht,personengruppe,trim(mandant) as mandant from zugang where Recht='DYN' AND sz='" & sz & "'", "zugang", privConn, False, Nothing, True)
        Me.grdPlanungDynamik.DataSource = Me.mdsZugangDyn.DataTable("zugang")

        ' All system parameters are read once into a collection for the lookups that take it; the
        ' lookups with two arguments fetch their value separately.
        Dim mysyspar As Collection = getSysParAllItems(-1, privConn)

        ' Only s1, s2 and s3 set the label; any other code leaves the label of the previously
        ' loaded scenario.
        Select Case sz
            Case "s1"
                Me.lblSzName.Text = Me.txtSzenario1Name.Text

            Case "s2"
                Me.lblSzName.Text = Me.txtSzenario2Name.Text

            Case "s3"
                Me.lblSzName.Text = Me.txtSzenario3Name.Text

        End Select
        ' A key is the base name plus the scenario code, so for sz = "s2" this reads "renteabs2";
        ' savePnlRechengrundlagen writes the same key.
        Me.txtPlRenteAb.Text = getSysPar("renteab" & sz, mysyspar, "")

        Me.txtPlAnzZahlungen.Text = getSysPar("anzZahlungen" & sz, mysyspar, "")
        Me.txtPlHrWertBeamte.Text = getSysPar("hblSatz" & sz, mysyspar, "")

        ' The prognose rows of the scenario are loaded into the Beamte data set as a second table
        ' and passed on to fillPnlPrognose.
        mdsZugangBEA.Add("select * from prognose where sz='" & sz & "'", "prognose", False, Nothing, False)
        fillPnlPrognose(mdsZugangBEA.DataTable("prognose"), sz)
        Me.cmbVorhPRognosen.Text = switchVorhPrognosen(getSysPar("vorhPrognosen" & sz, "L"))
        If Me.cmbVorhPRognosen.Text = "" Then
            Me.cmbVorhPRognosen.Text = "bleiben"
        End If

        Me.txtRGZinsVers.Text = getSysPar("zinsVers" & sz, mysyspar, "")

        Me.txtRGBilmogGehaltstrend.Text = getSysPar("gehaltsTrend" & sz, mysyspar, "")
        Me.txtRGBilmogRententrend.Text = getSysPar("rentenTrend" & sz, mysyspar, "")
        Me.txtRGAktEndAlter.Text = getSysPar("RGRenteAb" & sz, mysyspar, "")
        Me.cmbBewertungsVerfahren.Text = getSysPar("bewertungsverfahren" & sz, mysyspar, "")
        Me.txtRGStichtag.Text = getSysPar("stichtag" & sz, mysyspar, "")
        ' When the stored text is not a Boolean, CBool throws and the checkbox keeps the state of
        ' the scenario shown before.
        Try
            Me.chkTechnRentner.Checked = CBool(getSysPar("technRentner" & sz, mysyspar, "False"))
        Catch ex As Exception
        End Try
        Me.txtFlukAlter.Text = getSysPar("flEndAlter" & sz, mysyspar, "")
        Me.txtFlukWert.Text = getSysPar("flWert" & sz, mysyspar, "")
        Me.cmbFluktuation.Text = getSysPar("FluktuationVariante" & sz, "")
        'disable für MA ohne Landesabostlg.
        If glob_haslandesabo Then
            Me.cmbRGBundesLand.Text = getSysPar("BundesLand" & sz, "")
        Else
            Me.cmbRGBundesLand.Text = "Bund"

        End If


        Me.cmbBesTabelle.Text = getSysPar("besTab" & sz, "")
        ' When the flag is off, the text box is not touched at all. When it is on, non-numeric
        ' stored text is cleared so that only a number or nothing is shown.
        If glob_AltersVerschiebung Then
            Me.txtRgAltersVerschiebung.Text = getSysPar("altersVerschiebung" & sz, "0")
            If Not IsNumeric(Me.txtRgAltersVerschiebung.Text) Then
                Me.txtRgAltersVerschiebung.Text = ""
            End If
        End If

    End Sub
    ''' <summary>
    ''' Each of the three fill routines loads one scenario and then moves the single Panel1 into its
    ''' own tab: BC shows s1, WC shows s2 and RC shows s3. Because the panel is shared, its controls
    ''' always hold the scenario loaded last, so any save must use that same code.
    ''' </summary>
    Private Sub fillPnlBC()
        fillPnlSz("s1")
        Me.Panel1.Parent = Me.tabBC

    End Sub
    Private Sub fillPnlWC()
        fillPnlSz("s2")
        Me.Panel1.Parent = Me.tabWC
    End Sub
    Private Sub fillPnlRC()
        fillPnlSz("s3")
        Me.Panel1.Parent = Me.tabRC
    End Sub
    ''' <summary>
    ''' Checks both entrant grids before saving and stops at the first bad row, selecting it and
    ''' showing a message. The sz argument is not used in the checks.
    ''' </summary>
    Private Function plausiSaveSZ(ByVal sz As String) As Boolean
        'zugang
        Me.grdPlanungBeamt.EndEdit()

        ' The grid's empty new-row placeholder has no DataBoundItem and is skipped, so it is never
        ' reported as missing data.
        For Each row As DataGridViewRow In Me.grdPlanungBeamt.Rows
            If Not row.DataBoundItem Is Nothing Then
                If Not IsNumeric(row.Cells(Me.colPlAnzahl.Name).Value) Then
                    MsgBox("Fehler bei der Eingabe: Anzahl Personen fehlt", vbInformation + vbOKOnly, "NORRERIO Planungsbaustein")
                    row.Selected = True
                    Return False
                End If
                If Not IsNumeric(row.Cells(Me.colPlJahr.Name).Value) Then
                    MsgBox("Fehler bei der Eingabe: Zugangsjahr fehlt", vbInformation + vbOKOnly, "NORRERIO Planungsbaustein")
                    row.Selected = True
                    Return False
                End If
                ' IsNumeric accepts decimals, and the conversion to Integer rounds them before the
                ' range check.
                Dim zugangsJahr As Integer = row.Cells(Me.colPlJahr.Name).Value
                ' The accepted range runs from the previous year to 25 years ahead, both ends
                ' included. With current year Y, the years Y-1 and Y+25 pass, while Y-2 and Y+26
                ' are rejected.
                If zugangsJahr > (Now.Year + 25) Or zugangsJahr < Now.Year - 1 Then
                    MsgBox("Fehler bei der Eingabe: Zugangsjahr muss zwischen dem letzen Jahr und den nächsten 25 Jahren liegen", vbInformation + vbOKOnly, "NORRERIO Planungsbaustein")
                    row.Selected = True
                    Return False
                End If
            End If
        Next

        'Dynamik
        Me.grdPlanungDynamik.EndEdit()

        For Each row As DataGridViewRow In Me.grdPlanungDynamik.Rows
            If Not row.DataBoundItem Is Nothing Then
                If Not IsNumeric(row.Cells(Me.colDYNAnz.Name).Value) Then
                    MsgBox("Fehler bei der Eingabe: Anzahl Personen fehlt", vbInformation + vbOKOnly, "NORRERIO Planungsbaustein")
                    row.Selected = True
                    Return False
                End If
                If Not IsNumeric(row.Cells(Me.colDYNJahr.Name).Value) Then
                    MsgBox("Fehler bei der Eingabe: Zugangsjahr fehlt", vbInformation + vbOKOnly, "NORRERIO Planungsbaustein")
                    row.Selected = True
                    Return False
                End If
                Dim zugangsJahr As Integer = row.Cells(Me.colDYNJahr.Name).Value
                If zugangsJahr > (Now.Year + 25) Or zugangsJahr < Now.Year - 1 Then
                    MsgBox("Fehler bei der Eingabe: Zugangsjahr muss zwischen dem letzen Jahr und den nächsten 25 Jahren liegen", vbInformation + vbOKOnly, "NORRERIO Planungsbaustein")
                    row.Selected = True
                    Return False
                End If
            End If
        Next

        'end dynamik 
        Return True
    End Function
    ''' <summary>
    ''' Writes one grid to table zugang for scenario sz: the Beamte grid when recht is "BEA",
    ''' otherwise the dynamic grid. It uses a fresh clsMultiDS instead of the bound one, so the
    ''' grid's own binding is not changed. Every column falls back to a default or a system
    ''' parameter when its cell is blank.
    ''' </summary>
    Private Sub grdToDB(ByVal sz As String, ByVal recht As String)
        'es wird für das Szenario szenario  der Personenbestand korrigiert
        Dim mdsBEA As clsMultiDS
        Dim dbRow As DataRow
        If recht = "BEA" Then
            Me.grdPlanungBeamt.EndEdit()
            mdsBEA = New clsMultiDS("select id,sz,anzahl,jahr,geschl,alterX,besoldungsGruppe,laufBahn,famZuschlag,zulage,Recht,personengruppe,betrag,mandant from zugang where (Recht is null or Recht='BEA') AND sz='" & sz & "'", "zugang", privConn, False, Nothing, True)
            ' All entrants of this scenario are marked deleted first, so the grid content replaces
            ' them entirely instead of being merged with what was stored. The Update below deletes
            ' them in one transaction with writing the grid rows, so a failure keeps them stored.
            For Each stored As DataRow In mdsBEA.DataTable("zugang").Select() : stored.Delete() : Next

            For Each grdrow As DataGridViewRow In Me.grdPlanungBeamt.Rows
                ' Rows with a blank count are left out; for these rows the stored records stay
                ' deleted. The new-row placeholder holds no value and is skipped here as well.
                If "" & Me.grdPlanungBeamt.Rows(grdrow.Index).Cells(colPlAnzahl.Name).Value = "" Then
                    'nicht berücksichtigen
                Else
                    ' Select leaves out the rows marked deleted above, so the id lookup finds
                    ' none and each kept grid row goes to NewRow.
                    If Not (Me.grdPlanungBeamt.Rows(grdrow.Index).Cells(Me.colPlID.Name).Value Is System.DBNull.Value) AndAlso Me.grdPlanungBeamt.Rows(grdrow.Index).Cells(Me.colPlID.Name).Value <> 0 AndAlso Not mdsBEA.DataTable("zugang").Rows.Count = 0 Then
                        Dim zugangrows As DataRow() = mdsBEA.DataTable("zugang").Select("id=" & Me.grdPlanungBeamt.Rows(grdrow.Index).Cells(Me.colPlID.Name).Value)
                        If zugangrows.Length <> 0 Then
                            dbRow = zugangrows(0)
                        Else
                            dbRow = mdsBEA.DataTable("zugang").NewRow()
                            mdsBEA.DataTable("zugang").Rows.Add(dbRow)
                        End If
                    Else
                        dbRow = mdsBEA.DataTable("zugang").NewRow()
                        mdsBEA.DataTable("zugang").Rows.Add(dbRow)
                    End If

                    ' The fillDT overload is chosen by its extra arguments. A literal fallback is
                    ' used for sz and Recht, no fallback for anzahl and jahr, and a system
                    ' parameter with a built-in default for the rest. For example, a blank sex
                    ' cell takes parameter zuGeschl, with "M" as its default.
                    fillDT(Me.grdPlanungBeamt.Rows(grdrow.Index), dbRow, "sz", Me.colCase.Name, sz)
                    fillDT(Me.grdPlanungBeamt.Rows(grdrow.Index), dbRow, "anzahl", Me.colPlAnzahl.Name)
                    fillDT(Me.grdPlanungBeamt.Rows(grdrow.Index), dbRow, "jahr", Me.colPlJahr.Name)
                    fillDT(Me.grdPlanungBeamt.Rows(grdrow.Index), dbRow, "geschl", Me.colPlGeschl.Name, "zuGeschl", "M")
                    fillDT(Me.grdPlanungBeamt.Rows(grdrow.Index), dbRow, "alterX", Me.colPlAlter.Name, "zuAlter", "22")
                    fillDT(Me.grdPlanungBeamt.Rows(grdrow.Index), dbRow, "besoldungsGruppe", Me.colBesGruppe.Name, "zuBSG", "A10")
                    fillDT(Me.grdPlanungBeamt.Rows(grdrow.Index), dbRow, "laufBahn", Me.colLaufbahn.Name, "zuLFB", "mittlerer Dienst bis A09")
                    fillDT(Me.grdPlanungBeamt.Rows(grdrow.Index), dbRow, "famZuschlag", Me.colFamZu.Name, "zuFamZu", "verheiratet")
                    fillDT(Me.grdPlanungBeamt.Rows(grdrow.Index), dbRow, "zulage", Me.colZulage.Name, "zuZulage", "keine")
                    fillDT(Me.grdPlanungBeamt.Rows(grdrow.Index), dbRow, "Recht", Me.colPLRecht.Name, "BEA")
                    fillDT(Me.grdPlanungBeamt.Rows(grdrow.Index), dbRow, "personengruppe", Me.colPlPersonengruppe.Name, "zuPersonengruppe", "Aktive(r)")
                    fillDT(Me.grdPlanungBeamt.Rows(grdrow.Index), dbRow, "betrag", Me.colPlBetrag.Name, "defBetrag", "0")
                    fillDT(Me.grdPlanungBeamt.Rows(grdrow.Index), dbRow, "mandant", colPlMandant.Name, "defMandant", "PlanungsMandant")
                End If

            Next

            ' The stored rows are deleted and the rows added above are written by this update.
            mdsBEA.Update("zugang")

        Else
            ' Same replacement as the BEA branch, limited to rows whose Recht is DYN, with the
            ' dynamics columns AR, IR, HR and STG instead of the salary columns.
            Me.grdPlanungDynamik.EndEdit()
            Dim mdsDYN As New clsMultiDS("select id,sz,anzahl,jahr,geschl,alterX,AR,IR,HR,STG,Recht,personengruppe,mandant from zugang where Recht='DYN' AND sz='" & sz & "'", "zugang", privConn, False, Nothing, True)
            ' As for BEA, the stored DYN entrants are deleted by the Update below. Rows with a null
            ' Recht were already replaced by the BEA call before it.
            For Each stored As DataRow In mdsDYN.DataTable("zugang").Select() : stored.Delete() : Next

            For Each grdrow As DataGridViewRow In Me.grdPlanungDynamik.Rows
                If "" & Me.grdPlanungDynamik.Rows(grdrow.Index).Cells(colDYNAnz.Name).Value = "" Then
                    'nicht berücksichtigen
                Else
                    If Not (Me.grdPlanungDynamik.Rows(grdrow.Index).Cells(Me.colDYNId.Name).Value Is System.DBNull.Value) AndAlso Me.grdPlanungDynamik.Rows(grdrow.Index).Cells(Me.colDYNId.Name).Value <> 0 AndAlso Not mdsDYN.DataTable("zugang").Rows.Count = 0 Then
                        Dim zugangrows As DataRow() = mdsDYN.DataTable("zugang").Select("id=" & Me.grdPlanungDynamik.Rows(grdrow.Index).Cells(Me.colDYNId.Name).Value)
                        If zugangrows.Length <> 0 Then
                            dbRow = zugangrows(0)
                        Else
                            dbRow = mdsDYN.DataTable("zugang").NewRow()
                            mdsDYN.DataTable("zugang").Rows.Add(dbRow)
                        End If
                    Else
                        dbRow = mdsDYN.DataTable("zugang").NewRow()
                        mdsDYN.DataTable("zugang").Rows.Add(dbRow)
                    End If

                    fillDT(Me.grdPlanungDynamik.Rows(grdrow.Index), dbRow, "sz", Me.colDYNSz.Name, sz)
                    fillDT(Me.grdPlanungDynamik.Rows(grdrow.Index), dbRow, "anzahl", Me.colDYNAnz.Name)
                    fillDT(Me.grdPlanungDynamik.Rows(grdrow.Index), dbRow, "jahr", Me.colDYNJahr.Name)
                    fillDT(Me.grdPlanungDynamik.Rows(grdrow.Index), dbRow, "geschl", Me.colDYNGeschl.Name, "zuGeschl", "M")
                    fillDT(Me.grdPlanungDynamik.Rows(grdrow.Index), dbRow, "alterX", Me.colDYNAlter.Name, "zuAlter", "22")
                    ' AR falls back to the literal "0", not to a system parameter, because the
                    ' five-argument overload is used.
                    fillDT(Me.grdPlanungDynamik.Rows(grdrow.Index), dbRow, "AR", Me.colDYNAR.Name, "0")
                    fillDT(Me.grdPlanungDynamik.Rows(grdrow.Index), dbRow, "IR", Me.colDYNIR.Name, "defIR", "100")
                    fillDT(Me.grdPlanungDynamik.Rows(grdrow.Index), dbRow, "HR", Me.colDYNHBL.Name, "defHR", "60")
                    fillDT(Me.grdPlanungDynamik.Rows(grdrow.Index), dbRow, "STG", Me.colDYNSTG.Name, "defSTG", "0")
                    fillDT(Me.grdPlanungDynamik.Rows(grdrow.Index), dbRow, "Recht", Me.colDYNRecht.Name, "DYN")
                    fillDT(Me.grdPlanungDynamik.Rows(grdrow.Index), dbRow, "personengruppe", Me.colDYNPersonengruppe.Name, "zuPersonengruppe", "Aktive(r)")
                    fillDT(Me.grdPlanungDynamik.Rows(grdrow.Index), dbRow, "mandant", Me.colDYNMandant.Name, "defMandant", "PlanungsMandant")

                End If
            Next

            mdsDYN.Update("zugang")
        End If


    End Sub
    ''' <summary>
    ''' Uses the trimmed cell text. A blank cell falls back to system parameter sysPar, with def
    ''' passed as that lookup's default. A DBNull cell gives "" through ToString and so takes the
    ''' fallback. The cell Value must not be Nothing, because ToString is called on it.
    ''' </summary>
    Private Sub fillDT(ByVal gridRow As DataGridViewRow, ByVal row As DataRow, ByVal key As String, ByVal column As String, ByVal sysPar As String, ByVal def As String)
        If gridRow.Cells(column).Value.ToString.Trim = "" Then
            row.Item(key) = getSysPar(sysPar, def).Trim
        Else
            row.Item(key) = gridRow.Cells(column).Value.ToString.Trim
        End If
    End Sub
    ''' <summary>
    ''' A blank cell is stored as an empty string. This is only used for anzahl, which grdToDB has
    ''' already checked is not blank, and for jahr.
    ''' </summary>
    Private Sub fillDT(ByVal gridRow As DataGridViewRow, ByVal row As DataRow, ByVal key As String, ByVal column As String)
        If gridRow.Cells(column).Value.ToString.Trim = "" Then
            row.Item(key) = ""
        Else
            row.Item(key) = gridRow.Cells(column).Value.ToString.Trim
        End If
    End Sub
    ''' <summary>
    ''' A blank cell takes the given literal value after trimming, for example the scenario code or
    ''' the fixed Recht.
    ''' </summary>
    Private Sub fillDT(ByVal gridRow As DataGridViewRow, ByVal row As DataRow, ByVal key As String, ByVal column As String, ByVal value As String)
        If gridRow.Cells(column).Value.ToString.Trim = "" Then
            row.Item(key) = value.Trim
        Else
            row.Item(key) = gridRow.Cells(column).Value.ToString.Trim
        End If
    End Sub
    ''' <summary>
    ''' BEA and DYN are written by two separate updates, so a failure in the DYN update leaves the
    ''' BEA entrants already saved.
    ''' </summary>
    Private Sub saveZugang(ByVal sz As String)
        grdToDB(sz, "BEA")
        grdToDB(sz, "DYN")
    End Sub
    ''' <summary>
    ''' Collects the calculation-basis fields under their scenario keys and passes them to setSysPar
    ''' in one call. keys holds the names in order, and vals holds the values keyed by the same
    ''' names, so each name may be added only once. These are the keys fillPnlSz reads back.
    ''' </summary>
    Private Sub savePnlRechengrundlagen(ByVal sz As String)
        Dim keys As New Collection
        Dim vals As New Collection

        keys.Add("renteab" & sz, Key:=Nothing)
        vals.Add(Me.txtPlRenteAb.Text, "renteab" & sz)

        keys.Add("anzZahlungen" & sz, Key:=Nothing)
        vals.Add(Me.txtPlAnzZahlungen.Text, "anzZahlungen" & sz)

        keys.Add("hblSatz" & sz, Key:=Nothing)
        vals.Add(Me.txtPlHrWertBeamte.Text, "hblSatz" & sz)

        keys.Add("zinsVers" & sz, Key:=Nothing)
        vals.Add(Me.txtRGZinsVers.Text, "zinsVers" & sz)

        keys.Add("gehaltsTrend" & sz, Key:=Nothing)
        vals.Add(Me.txtRGBilmogGehaltstrend.Text, "gehaltsTrend" & sz)
        keys.Add("rentenTrend" & sz, Key:=Nothing)
        vals.Add(Me.txtRGBilmogRententrend.Text, "rentenTrend" & sz)
        keys.Add("RGRenteAb" & sz, Key:=Nothing)
        vals.Add(Me.txtRGAktEndAlter.Text, "RGRenteAb" & sz)

        keys.Add("technRentner" & sz, Key:=Nothing)
        ' The checkbox value is stored as a Boolean, which fillPnlSz turns back into a checkbox
        ' state with CBool.
        vals.Add(Me.chkTechnRentner.Checked, "technRentner" & sz)

        keys.Add("stichtag" & sz, Key:=Nothing)
        vals.Add(Me.txtRGStichtag.Text, "stichtag" & sz)

        keys.Add("bewertungsverfahren" & sz, Key:=Nothing)
        vals.Add(Me.cmbBewertungsVerfahren.Text, "bewertungsverfahren" & sz)

        ' When the flag is off, the age-shift key is not passed to setSysPar at all.
        If glob_AltersVerschiebung Then
            keys.Add("altersVerschiebung" & sz, Key:=Nothing)
            vals.Add(Me.txtRgAltersVerschiebung.Text, "altersVerschiebung" & sz)
        End If

        setSysPar(keys, vals)
    End Sub
    ''' <summary>
    ''' Stores the federal state and the salary table of the scenario. Without the global flag, the
    ''' federal state written here is the "Bund" set by fillPnlSz.
    ''' </summary>
    Private Sub saveBesTab(ByVal sz As String)
        Dim keys As New Collection
        Dim vals As New Collection

        keys.Add("BundesLand" & sz, Key:=Nothing)
        vals.Add(Me.cmbRGBundesLand.Text, "BundesLand" & sz)

        keys.Add("besTab" & sz, Key:=Nothing)
        vals.Add(Me.cmbBesTabelle.Text, "besTab" & sz)

        setSysPar(keys, vals)
    End Sub
    ''' <summary>
    ''' Stores the fluctuation end age, the fluctuation value and the chosen variant. They use the
    ''' same keys that fillPnlSz reads, so a saved scenario reloads with these values.
    ''' </summary>
    Private Sub saveFluktuation(ByVal sz As String)
        Dim keys As New Collection
        Dim vals As New Collection

        keys.Add("flEndAlter" & sz, Key:=Nothing)
        vals.Add(Me.txtFlukAlter.Text, "flEndAlter" & sz)
        keys.Add("flWert" & sz, Key:=Nothing)
        vals.Add(Me.txtFlukWert.Text, "flWert" & sz)

        keys.Add("FluktuationVariante" & sz, Key:=Nothing)
        vals.Add(Me.cmbFluktuation.Text, "FluktuationVariante" & sz)

        setSysPar(keys, vals)
    End Sub
#End Region
End Class
