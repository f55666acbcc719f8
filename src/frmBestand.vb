' Designer half of a Windows Forms form that is hidden from COM. It declares the form's controls:
' two data grids with combo-box columns, a grid of forecast flags, a report viewer with three
' reports, a print preview dialog, and buttons, checkboxes and inputs for taking over settings. It
' also holds private state for the form's logic, such as data sources, a connection and saved
' layout positions. The constructor builds the controls, and Dispose releases the component
' container before the base form.
Imports System.Windows.Forms
Imports COMDB

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.Runtime.InteropServices.ComVisible(False)> _
Partial Friend Class frmBestand
    Inherits System.Windows.Forms.Form

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers with a Handles clause attach automatically, and assigning a new
    ''' instance to any of these fields moves those handlers to it.
    ''' </summary>
    Friend WithEvents ctxDeleteMark As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxCopyMark As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblZugBEA As System.Windows.Forms.Label
    Friend WithEvents lblZugDYN As System.Windows.Forms.Label
    Friend WithEvents pnlRGAltersVerschiebung As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    ''' <summary>
    ''' These columns make up a grid of forecast rows, with checkbox columns for the boolean flags
    ''' and text columns for the rest.
    ''' </summary>
    Friend WithEvents cPrognoseId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cProgGueltig As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cProgAbBerStichtag As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents cProgProzent As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cProgAktive As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents cProgLe As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents cPCase As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chkTechnRentner As System.Windows.Forms.CheckBox
    Friend WithEvents cmbRGBundesLand As System.Windows.Forms.ComboBox
    Friend WithEvents txtRGStichtag As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmdUebernehmen As System.Windows.Forms.Button
    Friend WithEvents cmbUebernehmen As System.Windows.Forms.ComboBox
    Friend WithEvents chkMandanten As System.Windows.Forms.CheckBox
    Friend WithEvents chkPersonenGruppen As System.Windows.Forms.CheckBox
    Friend WithEvents cmdFuerAlleUebernehmen As System.Windows.Forms.Button
    ''' <summary>
    ''' In DataGridView combo-box columns such as gender, person group and client, each cell value
    ''' must match one of the column's items, or the grid raises its DataError event.
    ''' </summary>
    Friend WithEvents colDYNId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDYNAnz As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDYNJahr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDYNAlter As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDYNGeschl As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents colDYNPersonengruppe As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents colDYNMandant As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents colDYNSz As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDYNAR As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDYNIR As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDYNHBL As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDYNSTG As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDYNRecht As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' The report viewer and the three FastReport reports sit beside a standard print preview
    ''' dialog, so output can be shown either way.
    ''' </summary>
    Friend WithEvents viewer As FastReportViewer.FRViewer
    Friend WithEvents HPRP01 As FastReport.Report
    Friend WithEvents HPRP02 As FastReport.Report
    Friend WithEvents HPRP03 As FastReport.Report
    Friend WithEvents PrintPreviewDialog1 As PrintPreviewDialog
    ''' <summary>
    ''' The second grid mirrors the DYN column set and adds amount, career, pay group, family
    ''' allowance and supplement columns.
    ''' </summary>
    Friend WithEvents colCase As DataGridViewTextBoxColumn
    Friend WithEvents colPlID As DataGridViewTextBoxColumn
    Friend WithEvents colPlAnzahl As DataGridViewTextBoxColumn
    Friend WithEvents colPlJahr As DataGridViewTextBoxColumn
    Friend WithEvents colPlAlter As DataGridViewTextBoxColumn
    Friend WithEvents colPlGeschl As DataGridViewComboBoxColumn
    Friend WithEvents colPlPersonengruppe As DataGridViewComboBoxColumn
    Friend WithEvents colPlMandant As DataGridViewComboBoxColumn
    Friend WithEvents colPlBetrag As DataGridViewTextBoxColumn
    Friend WithEvents colLaufbahn As DataGridViewComboBoxColumn
    Friend WithEvents colBesGruppe As DataGridViewComboBoxColumn
    Friend WithEvents colFamZu As DataGridViewComboBoxColumn
    Friend WithEvents colZulage As DataGridViewComboBoxColumn
    Friend WithEvents colPLRecht As DataGridViewTextBoxColumn

    Private allowTabControlDeselect As Boolean = False 'Tab control kann nicht verlassen werden, wenn Daten ungespeichert.

    Private mdsZugangBEA As clsMultiDS
    Private mdsZugangDyn As clsMultiDS

    Private personKopieSource As DataTable
    Private buf_maxBekanntAB As DateTime 'Date der letzten Zahlung in die bekannt Planung

    Private hpr5SystemConn As clsConn

    Private panel3Left As Integer
    Private cmdPrintLeft As Integer

    ''' <summary>
    ''' This is a Microsoft.VisualBasic.Collection, which is 1-based and stays Nothing until
    ''' assigned, so reading it earlier throws.
    ''' </summary>
    Private copyIDs As Collection

    ''' <summary>
    ''' InitializeComponent must run before any other code touches the control fields, because it
    ''' creates them and wires their events.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally ensures the base form is disposed even if disposing the components throws.
        Try
            ' When disposing is False the call comes from the finalizer, and managed objects like
            ' the container must not be touched.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base call releases the window handle and the child controls.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
