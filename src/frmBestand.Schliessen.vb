Partial Friend Class frmBestand
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents lets Handles clauses in this class attach handlers to these controls' events.
    ''' </summary>
    Private WithEvents cmbBesTabelle As System.Windows.Forms.ComboBox
    Private WithEvents Panel8 As System.Windows.Forms.Panel
    Private WithEvents lblBesTab As System.Windows.Forms.Label
    Private WithEvents pnlBesTab As System.Windows.Forms.Panel
    Private WithEvents Label26 As System.Windows.Forms.Label
    Private WithEvents Button1 As System.Windows.Forms.Button
    Private WithEvents lblDemoHinweis As System.Windows.Forms.Label
    Private WithEvents txtRgAltersVerschiebung As System.Windows.Forms.TextBox
    Private WithEvents lblRgRisiko As System.Windows.Forms.Label
    Private WithEvents lblRgRisiko2 As System.Windows.Forms.Label
    Private WithEvents mnuZurAuswertung As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuSz1Anlegen As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuSz2Anlegen As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuSz3Anlegen As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents chkShowStichtag As System.Windows.Forms.CheckBox
    Private WithEvents chkUseBw As System.Windows.Forms.CheckBox
    Private WithEvents ctxPrognose As System.Windows.Forms.ContextMenuStrip
    Private WithEvents mnuProgAlleDelete As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuProgDelete As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents lblAutoScrollbisHier As System.Windows.Forms.Label
    Private WithEvents dgrPrognose As System.Windows.Forms.DataGridView
    Private WithEvents cmbBewertungsVerfahren As System.Windows.Forms.ComboBox

    Private Sub frmBestand_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Cursor.Current = Cursors.WaitCursor
        ' With this in effect, any assignment below that raises an error is skipped, and the
        ' handler still reaches the database close check.
        On Error Resume Next
        My.Settings.showStichtag = chkShowStichtag.Checked
        My.Settings.useBW = chkUseBw.Checked
        My.Settings.mandant = chkMandanten.Checked
        My.Settings.gruppe = chkPersonenGruppen.Checked
        ' The current state is stored before the maximized case changes it, so the cancel path
        ' restores the state the user actually had.
        My.Settings.windowstate = WindowState
        Select Case WindowState
            ' Minimized windows store no size or position, so the last saved bounds stay in the
            ' settings.
            Case FormWindowState.Minimized
            Case FormWindowState.Maximized
                ' Switching to Normal first makes Height, Width, Top and Left report the restored
                ' bounds. Example: a window maximized from 800x600 saves 800x600. Hiding it keeps
                ' the resize from showing.
                WindowState = FormWindowState.Normal
                Visible = False : Application.DoEvents()
                My.Settings.frmBestandHeight = Height
                My.Settings.frmBestandWidth = Width
                My.Settings.frmBestandTop = Top
                My.Settings.frmBestandLeft = Left
            Case FormWindowState.Normal
                My.Settings.frmBestandHeight = Height
                My.Settings.frmBestandWidth = Width
                My.Settings.frmBestandTop = Top
                My.Settings.frmBestandLeft = Left
        End Select
        ' If the database cannot be closed, closing is cancelled, the window is shown again in the
        ' state it had and the cursor is reset. The values assigned above stay in memory unsaved,
        ' because Save is only reached after this check.
        If closeSZDB() = False Then e.Cancel = True : WindowState = My.Settings.windowstate : Visible = True : Cursor.Current = Cursors.Default : Exit Sub

        Visible = False
        ' A blank or whitespace-only path keeps the database remembered from an earlier session.
        If txtDatenbank.Text.Trim <> "" Then My.Settings.letzteDatenbank = txtDatenbank.Text
        If cmbReports.Text <> "" Then My.Settings.bericht = cmbReports.Text
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Shows debug buttons and a title marker when debug mode is on, and hides them otherwise.
    ''' </summary>
    Private Sub toggleDebugMode()
        If GlobalVars.isDebugMode = False Then
            cmdDebugNeuAuswerten.Visible = False
            cmdStartHPR1.Visible = False
            cmdStartHPR2.Visible = False
            cmdStartHPR3.Visible = False
            Button1.Visible = False
            ' Removes the marker appended in the other branch.
            Text = Text.Replace("  --DEBUG--", "")
        Else
            ' The relative path is resolved against the current working directory. If the file is
            ' absent, the flag is cleared and the controls are left untouched.
            If System.IO.File.Exists("Planungsbaustein.pdb") Then
                cmdDebugNeuAuswerten.Visible = True
                cmdStartHPR1.Visible = True
                cmdStartHPR2.Visible = True
                cmdStartHPR3.Visible = True
                Button1.Visible = True
                Text = Text & "  --DEBUG--"
            Else
                GlobalVars.isDebugMode = False
            End If
        End If
    End Sub
End Class
