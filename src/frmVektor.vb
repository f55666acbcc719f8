''' <summary>
''' Dialog for the vektor template (table vektor of the scenario database). addPersonen and
''' addVektor take its first row for every Dynamik new hire. The two kinds are offered with the
''' texts that vektorBerechnung.doComputeBasisVektor knows; cmdVektor_Click writes the table back.
''' </summary>
Public Class frmVektor

    Public Sub init(dtVektor As DataTable)
        grdVektor.AutoGenerateColumns = False
        For Each col As DataColumn In dtVektor.Columns
            Dim gc As DataGridViewColumn
            Select Case col.ColumnName.ToLower
                Case "aranwdynart"
                    gc = New DataGridViewComboBoxColumn
                    CType(gc, DataGridViewComboBoxColumn).Items.AddRange("Keine", "Steigerung (Betrag)", "Steigerung (Prozent)", _
                        "Gehaltsabhängig (Steigerung %)", "Zielwert", "m/n-tel ab Startdatum", "m/n-tel bis 65 + Steigerung %", _
                        "m/n-tel ab Eintritt", "m/n-tel ab Zusage")
                Case "arbegrart"
                    gc = New DataGridViewComboBoxColumn
                    CType(gc, DataGridViewComboBoxColumn).Items.AddRange("Keine Begrenzung", "(maximale) Anzahl Steigerungen", "Begrenzung auf Höchstbetrag")
                Case Else
                    gc = New DataGridViewTextBoxColumn
            End Select
            If TypeOf gc Is DataGridViewComboBoxColumn Then gc.Width = 180
            gc.Name = col.ColumnName
            gc.DataPropertyName = col.ColumnName
            gc.HeaderText = col.ColumnName
            ' The id is the table's counter.
            gc.Visible = col.ColumnName.ToLower <> "id"
            grdVektor.Columns.Add(gc)
        Next
        grdVektor.DataSource = dtVektor
    End Sub

    Private Sub frmVektor_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' A cell or row still being edited goes into the table before the caller saves it.
        grdVektor.EndEdit()
        BindingContext(grdVektor.DataSource).EndCurrentEdit()
    End Sub
End Class
