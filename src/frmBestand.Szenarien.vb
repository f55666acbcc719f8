' Saves and reloads the planning assumptions of the three scenario tabs, starts scenario creation
' and the evaluation tab, and manages the scenario database file (backup by compaction, opening
' another file, closing). savePlanungsAnnahmen is the hub: tab deselection, scenario creation and
' closing all call it, and a False result stops them. The process fields ps1 to ps3 are shared
' state: a process that has not exited blocks creation or evaluation, and one that has exited is
' set to Nothing. allowTabControlDeselect is set to True only around programmatic switches of
' tabControl1.
Option Strict Off
Option Explicit On

Partial Friend Class frmBestand
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Writes the forecast grid into the prognose table for scenario sz. Each row is matched by id
	''' to a record of this scenario, or gets a new record with an id from GetNextSeqAccess. All
	''' changes go to the database in one Update. Exceptions are rethrown to savePlanungsAnnahmen,
	''' and the forecast option is stored only after a successful save.
	''' </summary>
	Private Sub savePNLPrognose(ByVal sz As String)
		
		
		' Commits a cell still being edited, so the loops below read its value and not the value
		' it had before the edit.
		dgrPrognose.EndEdit()
		Dim row As DataGridViewRow
		Dim crow As DataRow
        Dim dt As DataTable
        Dim dv As DataView
		Dim mds As clsMultiDS
		
		' Stamps every row with the scenario, including rows that the save loop below skips.
		For Each row In dgrPrognose.Rows
			row.Cells(cPCase.Name).Value = sz
		Next 
        dgrPrognose.EndEdit()


        Try
            System.Windows.Forms.Application.DoEvents()
            ' Loads only this scenario's records, so the id filter below can never match a record
            ' of another scenario.
            Dim sqlS As String = "select * from prognose where sz='" & sz & "'"
            mds = New clsMultiDS(sqlS, "Prognose", privConn, False, Nothing, False)
            dt = mds.DataTable("Prognose")
            dv = dt.DefaultView
            For Each row In dgrPrognose.Rows
                crow = Nothing
                ' A row whose validity cell is empty or not a date is skipped entirely: it is
                ' neither inserted nor updated, and an existing record for it is left unchanged.
                If IsDate(row.Cells(cProgGueltig.Name).Value & "") Then
                    ' An empty or non-numeric percentage becomes "0" in the grid itself, so the
                    ' value written to wert is numeric.
                    If Not IsNumeric(row.Cells(cProgProzent.Name).Value & "") Then
                        row.Cells(cProgProzent.Name).Value = "0"
                    End If
                    If IsNumeric(row.Cells(cPrognoseId.Name).Value & "") Then
                        ' A numeric id that has no record in this scenario (for example an id from
                        ' another scenario) leaves crow Nothing, and a new record is created
                        ' below.
                        dv.RowFilter = "id=" & row.Cells(cPrognoseId.Name).Value
                        If dv.Count > 0 Then
                            crow = dv(0).Row
                        End If
                    End If

                    If crow Is Nothing Then
                        crow = dt.NewRow
                        crow("id") = mds.GetNextSeqAccess("prognose", False)
                        ' The new id goes back into the grid, so a second save of the same row
                        ' updates the record instead of inserting it again.
                        row.Cells(cPrognoseId.Name).Value = crow("id")
                        dt.Rows.Add(crow)
                    End If
                    crow("sz") = sz
                    crow("gueltig") = row.Cells(cProgGueltig.Name).Value
                    crow("wert") = row.Cells(cProgProzent.Name).Value
                    ' Check cells that were never touched hold Nothing and are stored as False.
                    ' The same rule applies to aktive and la below.
                    If row.Cells(cProgAbBerStichtag.Name).Value Is Nothing Then
                        crow("abStichtag") = False
                    Else
                        crow("abStichtag") = row.Cells(cProgAbBerStichtag.Name).Value
                    End If
                    If row.Cells(cProgAktive.Name).Value Is Nothing Then
                        crow("aktive") = False
                    Else
                        crow("aktive") = row.Cells(cProgAktive.Name).Value
                    End If
                    If row.Cells(cProgLe.Name).Value Is Nothing Then
                        crow("la") = False
                    Else
                        crow("la") = row.Cells(cProgLe.Name).Value
                    End If
                End If
            Next
            ' A single Update writes both the new rows and the changed rows of this scenario.
            mds.Update("Prognose")
        Catch ex As Exception
            ' savePlanungsAnnahmen shows the error and reports the save as failed.
            Throw
        End Try
        ' This runs only when the save above succeeded.
        SettingsPlanung.setSysPar("vorhPrognosen" & sz, switchVorhPrognosen(cmbVorhPRognosen.Text))
	End Sub
	
	''' <summary>
	''' Maps in both directions between the combo text and the stored code: "gelöscht werden" gives
	''' "D" and "bleiben" gives "L", and each code maps back to its text. Any other input gives "",
	''' so the same function encodes on save and decodes on load.
	''' </summary>
	Private Function switchVorhPrognosen(ByVal p As String) As String
		Select Case p
			Case "gelöscht werden"
				Return "D"
			Case "bleiben"
				Return "L"
			Case "D"
				Return "gelöscht werden"
			Case "L"
				Return "bleiben"
			Case Else
				Return ""
		End Select
		
	End Function
	' Zugang, Rechengrundlagen, Fluktion,Prognose, Bestandstabelle
	Private Function savePlanungsAnnahmen(Optional ByVal beimSchliessen As Boolean = False) As Boolean
		' per default save sz1 annahmen
		Dim sz As String = "s1"
		' The scenario follows the selected tab, and an unknown tab keeps "s1". The result is True
		' only when every save step finishes. Any exception is shown in a message box and the
		' result is False.
		Try
			Select Case tabSzenarien.SelectedTab.Name
				Case tabBC.Name 'beamt sz1
					sz = "s1"
				Case tabWC.Name 'versorgungsempfänger sz2
					sz = "s2"
				Case tabRC.Name 'rC sz3
					sz = "s3"
			End Select
			' When called on closing, the plausibility check is skipped and its prompts never
			' appear.
			If Not beimSchliessen Then
				If Not plausiSaveSZ(sz) Then
					Return False
				End If
			End If
			' The saves run in sequence, so if a later step throws, the earlier steps have already
			' been written. The forecast and the stock table are saved only when glob_beamt is
			' set.
			saveZugang(sz)
			savePnlRechengrundlagen(sz)
			If glob_beamt Then
				savePNLPrognose(sz)
				saveBesTab(sz)
			End If
			saveFluktuation(sz)
			Return True
		Catch ex As Exception
			MsgBox("Fehler in Zeile 783: " & ex.Message, MsgBoxStyle.Information, "HPR Planungsbaustein")
		Finally
			
		End Try
		Return False
	End Function
	
	''' <summary>
	''' Saves the assumptions before the tab changes. Setting Cancel keeps the user on the current
	''' tab when validation fails or a save fails.
	''' </summary>
	Private Sub tcCases_Deselecting(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles tabSzenarien.Deselecting
		screenwait(True)
		Try
			If Not savePlanungsAnnahmen() Then
				e.Cancel = True
			End If
			
		Catch ex As Exception
			
		Finally
			screenwait(False)
		End Try
		
	End Sub
	
	
    ''' <summary>
    ''' Reloads the panel that belongs to the tab reported by SelectedTab. The wait cursor is reset
    ''' even when loading throws.
    ''' </summary>
    Private Sub tcCases_Selecting(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles tabSzenarien.Selecting
        Try
            screenwait(True)
            Select Case tabSzenarien.SelectedTab.Name
                Case tabWC.Name 'versorgungsempfängeer sz2
                    fillPnlWC()
                Case tabBC.Name 'beamt sz1 
                    fillPnlBC()
                Case tabRC.Name 'rC sz3
                    fillPnlRC()
            End Select
        Catch ex As Exception
            MsgBox("Fehler in Zeile 802: " & ex.Message, MsgBoxStyle.Information, "HPR Planungsbaustein")
        Finally
            screenwait(False)
        End Try

    End Sub
	
	''' <summary>
	''' Creates scenario 2, but only after a successful save, an existing stock database file and an
	''' exited earlier run of ps2. An exited process is set to Nothing so the next call skips the
	''' check. The technical-retiree checkbox is passed on to doAnlegen.
	''' </summary>
	Private Sub cmdBestCaseAnlegen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSZ2Anlegen.Click, mnuSz2Anlegen.Click
		Try
			screenwait(True)
			
			If Not savePlanungsAnnahmen() Then
				
				Exit Sub
			End If
			If Not System.IO.File.Exists(txtDatenbank.Text) Then
				MsgBox("Bestandsdatenbank nicht vorhanden", MsgBoxStyle.Information, "HPR Planungsbaustein")
				Exit Sub
			End If
			If ps2 IsNot Nothing Then
				If Not ps2.HasExited Then
					MsgBox("Das Szenario '" & txtSzenario2Name.Text & "' wird noch berechnet", MsgBoxStyle.Information, "HPR Planungsbaustein")
					Exit Sub
				Else
					ps2 = Nothing
				End If
			End If
			
			doAnlegen(txtDatenbank.Text, "s2", chkTechnRentner.Checked)
			
		Catch ex As Exception
			MsgBox("Fehler in Zeile 1706: " & ex.Message, MsgBoxStyle.Information, "HPR Planungsbaustein")
		Finally
			screenwait(False)
		End Try
	End Sub
	
	''' <summary>
	''' Creates scenario 3 under the same rules as scenario 2, checking ps3.
	''' </summary>
	Private Sub cmdRCAnlegen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSz3Anlegen.Click, mnuSz3Anlegen.Click
		Try
			screenwait(True)
			
			If Not savePlanungsAnnahmen() Then
				Exit Sub
			End If
			
			If Not System.IO.File.Exists(txtDatenbank.Text) Then
				MsgBox("Bestandsdatenbank nicht vorhanden", MsgBoxStyle.Information, "HPR Planungsbaustein")
				Exit Sub
			End If
			If ps3 IsNot Nothing Then
				If Not ps3.HasExited Then
					MsgBox("Das Szenario '" & txtSzenario3Name.Text & "' wird noch berechnet", MsgBoxStyle.Information, "HPR Planungsbaustein")
					Exit Sub
				Else
					ps3 = Nothing
				End If
			End If
			
			doAnlegen(txtDatenbank.Text, "s3", chkTechnRentner.Checked)
			
		Catch ex As Exception
			MsgBox("Fehler in Zeile 680: " & ex.Message, MsgBoxStyle.Information, "HPR Planungsbaustein")
		Finally
			screenwait(False)
		End Try
	End Sub
	
	Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
		zurAuswertung()
	End Sub
	''' <summary>
	''' Opens the evaluation tab only when none of the three scenario processes is still running.
	''' The first process still running shows its message and stops the method. The cancel button is
	''' disabled during loading, so the user cannot leave the tab while it fills.
	''' </summary>
	Private Sub zurAuswertung()
		Try
			screenwait(True)
			cmdCRXCancel.Enabled = False
			
			If ps1 IsNot Nothing Then
				If Not ps1.HasExited Then
					MsgBox("Das Szenario '" & txtSzenario1Name.Text & "' wird noch berechnet", MsgBoxStyle.Information, "HPR Planungsbaustein")
					Exit Sub
				Else
					ps1 = Nothing
				End If
			End If
			
			If ps2 IsNot Nothing Then
				If Not ps2.HasExited Then
					MsgBox("Das Szenario '" & txtSzenario2Name.Text & "' wird noch berechnet", MsgBoxStyle.Information, "HPR Planungsbaustein")
					Exit Sub
				Else
					ps2 = Nothing
				End If
			End If
			
			If ps3 IsNot Nothing Then
				If Not ps3.HasExited Then
					MsgBox("Das Szenario '" & txtSzenario3Name.Text & "' wird noch berechnet", MsgBoxStyle.Information, "HPR Planungsbaustein")
					Exit Sub
				Else
					ps3 = Nothing
				End If
			End If
			
			' The flag allows this programmatic tab switch, and Finally resets it.
			allowTabControlDeselect = True
			
			tabControl1.SelectTab(tabCRX)
			' Lets the newly selected tab paint before the evaluation panel is filled.
			System.Windows.Forms.Application.DoEvents()
			fillPnlCRX()
			
		Catch ex As Exception
			MsgBox("Fehler in Zeile 760: " & ex.Message, MsgBoxStyle.Information, "HPR Planungsbaustein")
		Finally
			allowTabControlDeselect = False
			cmdCRXCancel.Enabled = True
			screenwait(False)
		End Try
		
	End Sub
	
	Private Sub cmdCRXCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCRXCancel.Click
		Try
			screenwait(True)
			
			' The flag allows this programmatic switch back to the person data tab, and is cleared
			' right after it.
			allowTabControlDeselect = True
			
			tabControl1.SelectTab(tabPersonenDaten)
			
			allowTabControlDeselect = False
			
		Catch ex As Exception
			
		End Try
		
		screenwait(False)
	End Sub
	
	Private Sub txtPlRenteAb_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPlRenteAb.KeyPress
		' Only digits, the three listed control characters, the letters v, c and x, and the letter
		' g are accepted. Any other key is marked handled, so it never reaches the box.
		If ("1234567890" & ChrW(8) & ChrW(22) & ChrW(3) & "vcx").IndexOf(e.KeyChar) = -1 AndAlso e.KeyChar <> "g" Then
			e.Handled = True
		End If
	End Sub
	
	Private Sub txtPlAnzZahlungen_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPlAnzZahlungen.KeyPress
		' Same filter as above without g, plus comma and dot so decimal values can be entered.
		If ("1234567890,." & ChrW(8) & ChrW(22) & ChrW(3) & "vcx").IndexOf(e.KeyChar) = -1 Then
			e.Handled = True
		End If
	End Sub
	
	Private Sub txtPlHrWertBeamte_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPlHrWertBeamte.KeyPress
		If ("1234567890" & ChrW(8) & ChrW(22) & ChrW(3) & "vcx").IndexOf(e.KeyChar) = -1 Then
			e.Handled = True
		End If
	End Sub
	
	Private Sub dgrPrognose_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs)
	End Sub
	
	Private Sub cmbReports_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbReports.SelectedIndexChanged
		' Remembers the chosen report in the user settings.
		My.Settings.letzterReport = cmbReports.Text
	End Sub
	
	''' <summary>
	''' After a confirmation, deletes every row of zugang, sperren and prognose, and every syspar
	''' row except Release. The Release row is what isHPR5ValidSZDB checks, so the file is still
	''' accepted as a scenario database. The panel and the scenario names are then reloaded from
	''' My.Settings.
	''' </summary>
	Private Sub mnuSzenDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSzenDelete.Click
		Try
			screenwait(True)
			If MsgBox("Wollen Sie wirklich alle Szenarien löschen?", MsgBoxStyle.YesNo, "HPR Planungsbaustein") = MsgBoxResult.No Then
				Exit Sub
			End If
			privConn.CallSQL("delete from zugang", True, False)
			privConn.CallSQL("delete from syspar where code<>'Release'", True, False)
			privConn.CallSQL("delete from sperren", True, False)
			privConn.CallSQL("delete from prognose", True, False)
			
			Select Case tabSzenarien.SelectedTab.Name
				Case tabBC.Name 'beamt sz1
					fillPnlBC()
					lblSzName.Text = My.Settings.Szenario1Name
				Case tabWC.Name 'versorgungsempfänger sz2
					fillPnlWC()
					lblSzName.Text = My.Settings.Szenario2Name
				Case tabRC.Name 'rC sz3
					fillPnlRC()
					lblSzName.Text = My.Settings.Szenario3Name
			End Select
			txtSzenario1Name.Text = My.Settings.Szenario1Name
			txtSzenario2Name.Text = My.Settings.Szenario2Name
			txtSzenario3Name.Text = My.Settings.Szenario3Name
			
		Catch ex As Exception
			MsgBox("Fehler in Zeile 1136: " & ex.Message, MsgBoxStyle.Information, "HPR Planungsbaustein")
		Finally
			screenwait(False)
		End Try
	End Sub
	
	Private Sub cmdVektor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdVektor.Click
		Try
			Dim frmVektor As New frmVektor
			' The dialog edits the shared vektor table in place. Update writes it back however the
			' dialog was closed.
			frmVektor.init(planungAnlegen.mdsMain.DataTable("vektor"))
			frmVektor.ShowDialog()
			planungAnlegen.mdsMain.Update("vektor")
		Catch ex As Exception
			MsgBox("Fehler in Zeile 1249: " & ex.Message, MsgBoxStyle.Information, "HPR Planungsbaustein")
		End Try
	End Sub
	
	
	''' <summary>
	''' Backs up DATA_MDB into a file the user chooses, by compaction. Pooled OLE DB connections are
	''' released (when not running on Mono) and garbage is collected first, so fewer handles on the
	''' file remain open. The current database is refused as a target. After a successful
	''' compaction, Sperren is emptied in the copy so the backup carries no locks.
	''' </summary>
	Private Sub mnuSZSichern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSZSichern.Click
		Dim cnBackup As clsConn = Nothing
		Dim sfd As SaveFileDialog = New SaveFileDialog()
		Dim login As clsLogin
		Dim dlgResult As System.Windows.Forms.DialogResult
		
		If Type.GetType("Mono.Runtime") Is Nothing Then OleDb.OleDbConnection.ReleaseObjectPool() ' Mono has no OLE DB
		System.GC.Collect()  'MDAC 77916
		
		globFrmBestand.screenwait(True)
		
		sfd.InitialDirectory = System.IO.Path.GetDirectoryName(DATA_MDB)
		sfd.DefaultExt = "mdb"
		sfd.Title = "Datensicherung Szenarien"
		sfd.Filter = " (*.mdb)|*.mdb"
		sfd.OverwritePrompt = True
		dlgResult = sfd.ShowDialog()
		If dlgResult = DialogResult.Cancel Then
			globFrmBestand.screenwait(False)
			Exit Sub
		End If
		
		System.Windows.Forms.Application.DoEvents()
		If sfd.FileName = privConn.db Then
			globFrmBestand.screenwait(False)
            MsgBox("Der Name der Sicherungskopie ist die aktuell geöffnete Datenbank." & vbNewLine & _
                       "Wählen Sie einen anderen Namen/Pfad aus.", MsgBoxStyle.Exclamation)
			Exit Sub
		End If
		
		If Dir(sfd.FileName) <> "" Then
			' From here on, any runtime error in this method, including one while opening the
			' backup, jumps to endeGfehler.
			On Error GoTo endeGfehler
			
			Kill(sfd.FileName)
		End If
		
		' When compaction fails, komprimieren has already shown its own message and the backup is
		' not opened.
		If komprimieren(sfd.FileName, DATA_MDB) Then
			login = New clsLogin("admin", HPRDB.hppw(), "", sfd.FileName, HPRDB.getProvider(sfd.FileName), "", False, False)
			cnBackup = login.GetConn
			cnBackup.Provider = HPRDB.getProvider(sfd.FileName)
			cnBackup.SetConn(login.GetConnStr)
			cnBackup.CallSQL("Delete from Sperren", True, False)
		End If
		
		globFrmBestand.screenwait(False)
        Exit Sub
endeGfehler: 
		MsgBox("Die Datei " & sfd.FileName & " kann nicht gelöscht werden", MsgBoxStyle.Critical)
		
		globFrmBestand.screenwait(False)
	End Sub
	
	''' <summary>
	''' Compacts dataSource into komprimierteDB with the Jet engine, using the same password for
	''' both files. The result stays True unless one of the two error handlers runs, and each
	''' handler shows its message before returning False.
	''' </summary>
	Private Function komprimieren(ByVal komprimierteDB As String, ByVal dataSource As String) As Boolean
        Dim engine As JRO.JetEngine
        Dim pw As String = HPRDB.hppw()
        komprimieren = True
        On Error GoTo fehlerLoeschen

        If Dir(komprimierteDB) <> "" Then
            Kill(komprimierteDB)
        End If
        On Error GoTo fehlerKomprimieren
        engine = New JRO.JetEngineClass
		
        ' The form's connection is closed because Jet compaction needs the source not to be open.
        ' It is not reopened here.
        If Not privConn.isClosed Then
            privConn.CloseConn()
            System.GC.Collect()
        End If
        engine.CompactDatabase("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dataSource & ";Jet OLEDB:Database Password=" & pw, "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & komprimierteDB & ";Jet OLEDB:Database Password=" & pw)
		
		Exit Function
fehlerKomprimieren: 
		Dim s As String
		s = "Datenbank kann nicht komprimiert werden"
		s = s & vbNewLine & "Fehler-Nr: " & Err.Number
		s = s & vbNewLine & "Beschreibung: " & Err.Description
        MsgBox(s, MsgBoxStyle.Critical, "(10017) DB komprimieren")
		
		komprimieren = False
		Exit Function
fehlerLoeschen: 
        MsgBox("Die vorhandene Datensicherung " & komprimierteDB & " kann nicht gelöscht werden", MsgBoxStyle.Critical, "(10017) DB komprimieren")
		
		komprimieren = False
		
	End Function
	
	Private Sub mnuSzOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSzOpen.Click
		searchDatabase()
		
	End Sub
	''' <summary>
	''' Lets the user pick a database. The extension is checked case-insensitively, and an existing
	''' file is handed to changeDb.
	''' </summary>
	Private Sub searchDatabase()
		Dim ofd As New OpenFileDialog
		mnuSzenarien.HideDropDown()
		ofd.Title = "Öffnen"
		ofd.Filter = " HPR Bestand|*.mdb; *.accdb"
		ofd.CheckFileExists = True
		ofd.Multiselect = False
		If ofd.ShowDialog() = DialogResult.Cancel Then
			Exit Sub
		End If
		If Not ofd.FileName.ToLower.EndsWith(".mdb") And Not ofd.FileName.ToLower.EndsWith(".accdb") Then
			MsgBox("Die Datei ist keine Datenbank!", MsgBoxStyle.Exclamation, "HPR Planungsbaustein")
		Else
			If System.IO.File.Exists(ofd.FileName) Then
				changeDb(ofd.FileName)
			End If
		End If
	End Sub
	''' <summary>
	''' Returns a Collection with the keys "ret" and "message". ret is 0 when both the syspar
	''' Release query and the zugang.sz probe succeed; otherwise it is 2. The message is left empty
	''' when a syspar error mentions that table.
	''' </summary>
	Friend Function isHPR5ValidSZDB(ByVal filePath As String) As Collection
            Dim cnTarget As clsConn = Nothing
            Dim mdsTarget As clsMultiDS = Nothing

            Dim res As New Collection

            Try
                Dim login As New clsLogin("admin", HPRDB.hppw(), "", filePath, HPRDB.getProvider(filePath), "", False, False)
                cnTarget = login.GetConn
                cnTarget.Provider = HPRDB.getProvider(filePath)
                cnTarget.SetConn(login.GetConnStr)
                Try
                    mdsTarget = New clsMultiDS("Select * from syspar where Code='Release'", "Syspar", cnTarget, False, Nothing, False)
                Catch ex As Exception
                    If ex.Message.ToLower.IndexOf("syspar") > -1 Then
                        res.Add("", "message")
                    Else
                        res.Add(ex.Message, "message")
                    End If
                    res.Add(2, "ret")
                    Return res
                End Try
                Try
                    ' The condition 1=2 returns no rows, so the query only tests that table zugang
                    ' with column sz exists.
                    mdsTarget.Add("Select sz from zugang where 1=2", "zugang", False, Nothing, False)
                Catch ex As Exception
                    res.Add("Es handelt sich ggf. um eine HPR5 Bestandsdatenbank", "message")
                    res.Add(2, "ret")
                    Return res
                End Try
                Dim dt As DataTable = mdsTarget.DataTable("Syspar")
                ' A file without a Release row throws here, and the outer Catch turns that into
                ' ret 2.
                Dim releaseNr As Integer = CInt(dt.Rows(0)("Wert"))
                res.Add(0, "ret")
                res.Add("", "message")
            Catch ex As Exception
                res.Add(ex.Message, "message")
                res.Add(2, "ret")
            End Try
            Return res
	End Function
	
	''' <summary>
	''' Validates the file, then closes the current database (saving without the plausibility
	''' check), stores the new path in the settings and restarts with start(). ret 1 continues the
	''' same way as 0.
	''' </summary>
	Private Sub changeDb(ByVal filepath As String)
		Try
			Dim coll As Collection
			coll = isHPR5ValidSZDB(filepath)
			Select Case CShort(coll.Item("ret"))
                Case 0
                    'isValid
				Case 2
					MsgBox("Die Datei '" & filepath & "' ist KEINE HPR Planungsbaustein Datenbank!" & _
					vbNewLine & _
					vbNewLine & coll.Item("message"), MsgBoxStyle.Exclamation, "HPR Planungsbaustein")
					Exit Sub
				Case 1
			End Select
		Catch ex As Exception
			MsgBox("Fehler beim Wechsel der Datenbank: " & ex.Message, MsgBoxStyle.Information, "HPR Planungsbaustein")
			Exit Sub
		End Try
		
		Try
			If Not closeSZDB() Then
				Exit Sub
			End If
		Catch ex As Exception
			
		End Try
		
		My.Settings.SzenarienDB = filepath
		start()
		
	End Sub
	
	Private Function closeSZDB() As Boolean
		' Errors from setSysPar and from closing are skipped. Only a failed save returns False,
		' and with no open connection the result is True.
		On Error Resume Next
		If privConn IsNot Nothing Then
			setSysPar("Szenario1Name", txtSzenario1Name.Text)
			setSysPar("Szenario2Name", txtSzenario2Name.Text)
			setSysPar("Szenario3Name", txtSzenario3Name.Text)
			
			If Not savePlanungsAnnahmen(True) Then
				Return False
			End If
            StartModulPlanung.closeDatabases()
			mdsZugangBEA = Nothing
			mdsZugangDyn = Nothing
			mdsMain = Nothing
		End If
		Return True
	End Function
	
	Private Sub mnuBeenden_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not closeSZDB() Then
            Exit Sub
        End If

        Me.Close()
    End Sub

    Private Sub cmdDebugNeuAuswerten_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDebugNeuAuswerten.Click
        Try
            screenwait(True)
            fillPnlCRX()
        Catch ex As Exception
        End Try
        screenwait(False)
    End Sub
	
	Private Sub frmBestand_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
		' Ctrl+D toggles debug mode.
		If e.Control Then
			Select Case e.KeyCode
				Case System.Windows.Forms.Keys.D
					isDebugMode = Not isDebugMode
					toggleDebugMode()
			End Select
		End If
	End Sub
	
    ''' <summary>
    ''' Starts the external program with the database path of scenario sz as its argument. The newer
    ''' executable in the application folder is used when present, otherwise the older one, and
    ''' nothing starts when neither exists.
    ''' </summary>
    Private Sub starteHPRMitSzDB(ByVal sz As String)
        Dim hpr6Path As String = General.hpr6ApplicationPath()
        Dim szPath As String = getSzenarioDBPath(txtDatenbank.Text, sz)
        If IO.File.Exists(hpr6Path & "\hpr6.exe") Then
            System.Diagnostics.Process.Start(hpr6Path & "\hpr6.exe", szPath)
        ElseIf IO.File.Exists(hpr6Path & "\hpr5.exe") Then
            System.Diagnostics.Process.Start(hpr6Path & "\hpr5.exe", szPath)
        End If
    End Sub
    Public Sub cmdStartHPR1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStartHPR1.Click
        starteHPRMitSzDB("s1")
    End Sub

    Private Sub cmdStartHPR2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStartHPR2.Click
        starteHPRMitSzDB("s2")
    End Sub

End Class
