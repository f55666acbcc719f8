Partial Class frmBestand
    Inherits System.Windows.Forms.Form

    'HINWEIS: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich. Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBestand))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim mnuProgramm As System.Windows.Forms.ToolStripMenuItem
        Dim mnuBeenden As System.Windows.Forms.ToolStripMenuItem
        Dim Label47 As System.Windows.Forms.Label
        Dim Label4 As System.Windows.Forms.Label
        Dim Label5 As System.Windows.Forms.Label
        Dim Label6 As System.Windows.Forms.Label
        Dim Label7 As System.Windows.Forms.Label
        Dim Label100 As System.Windows.Forms.Label
        Dim Label101 As System.Windows.Forms.Label
        Dim Label85 As System.Windows.Forms.Label
        Dim Label77 As System.Windows.Forms.Label
        Dim Label144 As System.Windows.Forms.Label
        Dim Label143 As System.Windows.Forms.Label
        Dim Label89 As System.Windows.Forms.Label
        Dim Label15 As System.Windows.Forms.Label
        Dim Label2 As System.Windows.Forms.Label
        Dim Label19 As System.Windows.Forms.Label
        Dim Label20 As System.Windows.Forms.Label
        Dim Label21 As System.Windows.Forms.Label
        Dim ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
        Dim Label10 As System.Windows.Forms.Label
        Dim ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
        Dim lblRgBundesland As System.Windows.Forms.Label
        Dim Label145 As System.Windows.Forms.Label
        Dim ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
        Dim ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
        Dim Label3 As System.Windows.Forms.Label
        Me.lblZugBEA = New System.Windows.Forms.Label()
        Me.lblZugDYN = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lblRG = New System.Windows.Forms.Label()
        Me.lblPrognose = New System.Windows.Forms.Label()
        Me.cmdCRXCancel = New System.Windows.Forms.Button()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.cmdDatenbank = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.StatusStripInfo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusStripDatenbank = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtRGBilmogRententrend = New System.Windows.Forms.TextBox()
        Me.txtRGBilmogGehaltstrend = New System.Windows.Forms.TextBox()
        Me.txtRGZinsVers = New System.Windows.Forms.TextBox()
        Me.txtFlukWert = New System.Windows.Forms.TextBox()
        Me.txtFlukAlter = New System.Windows.Forms.TextBox()
        Me.cmdDebugNeuAuswerten = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnuHilfe = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSzenarien = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSzenDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSzOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSZSichern = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSz1Anlegen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSz2Anlegen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSz3Anlegen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuZurAuswertung = New System.Windows.Forms.ToolStripMenuItem()
        Me.tabControl1 = New System.Windows.Forms.TabControl()
        Me.tabPersonenDaten = New System.Windows.Forms.TabPage()
        Me.pnlButtons = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.chkMandanten = New System.Windows.Forms.CheckBox()
        Me.chkPersonenGruppen = New System.Windows.Forms.CheckBox()
        Me.chkShowStichtag = New System.Windows.Forms.CheckBox()
        Me.cmbReports = New System.Windows.Forms.ComboBox()
        Me.chkUseBw = New System.Windows.Forms.CheckBox()
        Me.txtSzenario1Name = New System.Windows.Forms.TextBox()
        Me.txtSzenario3Name = New System.Windows.Forms.TextBox()
        Me.txtSzenario2Name = New System.Windows.Forms.TextBox()
        Me.cmdPrint = New System.Windows.Forms.Button()
        Me.cmdStartHPR3 = New System.Windows.Forms.Button()
        Me.cmdSz3Anlegen = New System.Windows.Forms.Button()
        Me.cmdStartHPR2 = New System.Windows.Forms.Button()
        Me.cmdSZ2Anlegen = New System.Windows.Forms.Button()
        Me.cmdStartHPR1 = New System.Windows.Forms.Button()
        Me.cmdSz1Anlegen = New System.Windows.Forms.Button()
        Me.lblDemoHinweis = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.txtDatenbank = New System.Windows.Forms.Label()
        Me.tabSzenarien = New System.Windows.Forms.TabControl()
        Me.tabBC = New System.Windows.Forms.TabPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.lblBesTab = New System.Windows.Forms.Label()
        Me.pnlBesTab = New System.Windows.Forms.Panel()
        Me.cmbRGBundesLand = New System.Windows.Forms.ComboBox()
        Me.cmbBesTabelle = New System.Windows.Forms.ComboBox()
        Me.pnlRG = New System.Windows.Forms.Panel()
        Me.cmdFuerAlleUebernehmen = New System.Windows.Forms.Button()
        Me.cmdUebernehmen = New System.Windows.Forms.Button()
        Me.cmbUebernehmen = New System.Windows.Forms.ComboBox()
        Me.txtRGStichtag = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.chkTechnRentner = New System.Windows.Forms.CheckBox()
        Me.cmbBewertungsVerfahren = New System.Windows.Forms.ComboBox()
        Me.pnlRGAltersVerschiebung = New System.Windows.Forms.Panel()
        Me.txtRgAltersVerschiebung = New System.Windows.Forms.TextBox()
        Me.lblRgRisiko = New System.Windows.Forms.Label()
        Me.lblRgRisiko2 = New System.Windows.Forms.Label()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtRGAktEndAlter = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.lblProz = New System.Windows.Forms.Label()
        Me.pnlRgFluktuation = New System.Windows.Forms.Panel()
        Me.cmbFluktuation = New System.Windows.Forms.ComboBox()
        Me.Label121 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.txtPlHrWertBeamte = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdVektor = New System.Windows.Forms.Button()
        Me.lblRenteAb = New System.Windows.Forms.Label()
        Me.lblHrWertBeamte = New System.Windows.Forms.Label()
        Me.txtPlRenteAb = New System.Windows.Forms.TextBox()
        Me.lblAnzahlZahlungen = New System.Windows.Forms.Label()
        Me.txtPlAnzZahlungen = New System.Windows.Forms.TextBox()
        Me.lblSzName = New System.Windows.Forms.Label()
        Me.pnlZugang = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.grdPlanungBeamt = New System.Windows.Forms.DataGridView()
        Me.colCase = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPlID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPlAnzahl = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPlJahr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPlAlter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPlGeschl = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.colPlPersonengruppe = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.colPlMandant = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.colPlBetrag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLaufbahn = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.colBesGruppe = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.colFamZu = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.colZulage = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.colPLRecht = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ctxPersonenKopieren = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ctxCopyMark = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxPersonenKopie = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxPersonenInsert = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxDeleteMark = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxPersonenDel = New System.Windows.Forms.ToolStripMenuItem()
        Me.grdPlanungDynamik = New System.Windows.Forms.DataGridView()
        Me.colDYNId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDYNAnz = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDYNJahr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDYNAlter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDYNGeschl = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.colDYNPersonengruppe = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.colDYNMandant = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.colDYNSz = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDYNAR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDYNIR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDYNHBL = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDYNSTG = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDYNRecht = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlPrognose = New System.Windows.Forms.Panel()
        Me.dgrPrognose = New System.Windows.Forms.DataGridView()
        Me.cPrognoseId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cProgGueltig = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cProgAbBerStichtag = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.cProgProzent = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cProgAktive = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.cProgLe = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.cPCase = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ctxPrognose = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuProgAlleDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProgDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmbVorhPRognosen = New System.Windows.Forms.ComboBox()
        Me.lblAutoScrollbisHier = New System.Windows.Forms.Label()
        Me.tabWC = New System.Windows.Forms.TabPage()
        Me.tabRC = New System.Windows.Forms.TabPage()
        Me.tabCRX = New System.Windows.Forms.TabPage()
        Me.viewer = New FastReportViewer.FRViewer()
        Me.HPRP01 = New FastReport.Report()
        Me.HPRP02 = New FastReport.Report()
        Me.HPRP03 = New FastReport.Report()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        mnuProgramm = New System.Windows.Forms.ToolStripMenuItem()
        mnuBeenden = New System.Windows.Forms.ToolStripMenuItem()
        Label47 = New System.Windows.Forms.Label()
        Label4 = New System.Windows.Forms.Label()
        Label5 = New System.Windows.Forms.Label()
        Label6 = New System.Windows.Forms.Label()
        Label7 = New System.Windows.Forms.Label()
        Label100 = New System.Windows.Forms.Label()
        Label101 = New System.Windows.Forms.Label()
        Label85 = New System.Windows.Forms.Label()
        Label77 = New System.Windows.Forms.Label()
        Label144 = New System.Windows.Forms.Label()
        Label143 = New System.Windows.Forms.Label()
        Label89 = New System.Windows.Forms.Label()
        Label15 = New System.Windows.Forms.Label()
        Label2 = New System.Windows.Forms.Label()
        Label19 = New System.Windows.Forms.Label()
        Label20 = New System.Windows.Forms.Label()
        Label21 = New System.Windows.Forms.Label()
        ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Label10 = New System.Windows.Forms.Label()
        ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        lblRgBundesland = New System.Windows.Forms.Label()
        Label145 = New System.Windows.Forms.Label()
        ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Label3 = New System.Windows.Forms.Label()
        Me.StatusStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.tabControl1.SuspendLayout()
        Me.tabPersonenDaten.SuspendLayout()
        Me.pnlButtons.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.tabSzenarien.SuspendLayout()
        Me.tabBC.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pnlBesTab.SuspendLayout()
        Me.pnlRG.SuspendLayout()
        Me.pnlRGAltersVerschiebung.SuspendLayout()
        Me.pnlRgFluktuation.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.pnlZugang.SuspendLayout()
        Me.Panel7.SuspendLayout()
        CType(Me.grdPlanungBeamt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctxPersonenKopieren.SuspendLayout()
        CType(Me.grdPlanungDynamik, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlPrognose.SuspendLayout()
        CType(Me.dgrPrognose, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctxPrognose.SuspendLayout()
        Me.tabCRX.SuspendLayout()
        CType(Me.HPRP01, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HPRP02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HPRP03, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblZugBEA
        '
        Me.lblZugBEA.AutoSize = True
        Me.lblZugBEA.BackColor = System.Drawing.Color.Gold
        Me.lblZugBEA.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblZugBEA.Location = New System.Drawing.Point(11, 49)
        Me.lblZugBEA.Name = "lblZugBEA"
        Me.lblZugBEA.Size = New System.Drawing.Size(269, 13)
        Me.lblZugBEA.TabIndex = 14
        Me.lblZugBEA.Tag = "PanelLabel"
        Me.lblZugBEA.Text = "Erwartete Zugänge in der Beamtenversorgung"
        Me.lblZugBEA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblZugDYN
        '
        Me.lblZugDYN.AutoSize = True
        Me.lblZugDYN.BackColor = System.Drawing.Color.Gold
        Me.lblZugDYN.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblZugDYN.Location = New System.Drawing.Point(3, 173)
        Me.lblZugDYN.Name = "lblZugDYN"
        Me.lblZugDYN.Size = New System.Drawing.Size(168, 13)
        Me.lblZugDYN.TabIndex = 310
        Me.lblZugDYN.Tag = "PanelLabel"
        Me.lblZugDYN.Text = "Erwartete Zugänge Dynamik"
        Me.lblZugDYN.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Gold
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(783, 445)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(71, 13)
        Me.Label14.TabIndex = 260
        Me.Label14.Tag = "PanelLabel"
        Me.Label14.Text = "Fluktuation"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblRG
        '
        Me.lblRG.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRG.AutoSize = True
        Me.lblRG.BackColor = System.Drawing.Color.Gold
        Me.lblRG.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRG.Location = New System.Drawing.Point(754, 10)
        Me.lblRG.Name = "lblRG"
        Me.lblRG.Size = New System.Drawing.Size(246, 13)
        Me.lblRG.TabIndex = 259
        Me.lblRG.Tag = "PanelLabel"
        Me.lblRG.Text = "Abweichungen von den Rechengrundlagen"
        Me.lblRG.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblRG.Visible = False
        '
        'lblPrognose
        '
        Me.lblPrognose.AutoSize = True
        Me.lblPrognose.BackColor = System.Drawing.Color.Gold
        Me.lblPrognose.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrognose.Location = New System.Drawing.Point(1, 3)
        Me.lblPrognose.Name = "lblPrognose"
        Me.lblPrognose.Size = New System.Drawing.Size(60, 13)
        Me.lblPrognose.TabIndex = 257
        Me.lblPrognose.Tag = "PanelLabel"
        Me.lblPrognose.Text = "Prognose"
        Me.lblPrognose.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdCRXCancel
        '
        Me.cmdCRXCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCRXCancel.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.cmdCRXCancel.Enabled = False
        Me.cmdCRXCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdCRXCancel.Location = New System.Drawing.Point(1226, 3)
        Me.cmdCRXCancel.Name = "cmdCRXCancel"
        Me.cmdCRXCancel.Size = New System.Drawing.Size(145, 30)
        Me.cmdCRXCancel.TabIndex = 276
        Me.cmdCRXCancel.TabStop = False
        Me.cmdCRXCancel.Text = "<-- Zurück"
        Me.ToolTip1.SetToolTip(Me.cmdCRXCancel, "Importlauf unterbrechen")
        Me.cmdCRXCancel.UseVisualStyleBackColor = True
        '
        'lblInfo
        '
        Me.lblInfo.CausesValidation = False
        Me.lblInfo.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfo.Location = New System.Drawing.Point(10, 13)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(339, 21)
        Me.lblInfo.TabIndex = 299
        Me.lblInfo.Text = "HPR 6 Planungsbaustein"
        '
        'cmdDatenbank
        '
        Me.cmdDatenbank.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdDatenbank.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDatenbank.Location = New System.Drawing.Point(480, 66)
        Me.cmdDatenbank.Name = "cmdDatenbank"
        Me.cmdDatenbank.Size = New System.Drawing.Size(24, 24)
        Me.cmdDatenbank.TabIndex = 51
        Me.cmdDatenbank.Text = "..."
        Me.cmdDatenbank.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusStripInfo, Me.StatusStripDatenbank})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 797)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1396, 22)
        Me.StatusStrip1.Stretch = False
        Me.StatusStrip1.TabIndex = 0
        '
        'StatusStripInfo
        '
        Me.StatusStripInfo.Name = "StatusStripInfo"
        Me.StatusStripInfo.Size = New System.Drawing.Size(0, 17)
        '
        'StatusStripDatenbank
        '
        Me.StatusStripDatenbank.AutoSize = False
        Me.StatusStripDatenbank.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.StatusStripDatenbank.Name = "StatusStripDatenbank"
        Me.StatusStripDatenbank.Size = New System.Drawing.Size(1381, 17)
        Me.StatusStripDatenbank.Spring = True
        Me.StatusStripDatenbank.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtRGBilmogRententrend
        '
        Me.txtRGBilmogRententrend.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRGBilmogRententrend.Location = New System.Drawing.Point(168, 123)
        Me.txtRGBilmogRententrend.MaxLength = 5
        Me.txtRGBilmogRententrend.Name = "txtRGBilmogRententrend"
        Me.txtRGBilmogRententrend.Size = New System.Drawing.Size(36, 21)
        Me.txtRGBilmogRententrend.TabIndex = 115
        Me.ToolTip1.SetToolTip(Me.txtRGBilmogRententrend, "Rentensteigerung für Berechnung nach BilMoG")
        Me.txtRGBilmogRententrend.WordWrap = False
        '
        'txtRGBilmogGehaltstrend
        '
        Me.txtRGBilmogGehaltstrend.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRGBilmogGehaltstrend.Location = New System.Drawing.Point(168, 100)
        Me.txtRGBilmogGehaltstrend.MaxLength = 5
        Me.txtRGBilmogGehaltstrend.Name = "txtRGBilmogGehaltstrend"
        Me.txtRGBilmogGehaltstrend.Size = New System.Drawing.Size(36, 21)
        Me.txtRGBilmogGehaltstrend.TabIndex = 114
        Me.ToolTip1.SetToolTip(Me.txtRGBilmogGehaltstrend, "Gehaltstrend für Berechnung nach BilMoG bei Beamtenversorgung oder Gehaltsabhängi" &
        "g")
        Me.txtRGBilmogGehaltstrend.WordWrap = False
        '
        'txtRGZinsVers
        '
        Me.txtRGZinsVers.AcceptsReturn = True
        Me.txtRGZinsVers.Location = New System.Drawing.Point(168, 76)
        Me.txtRGZinsVers.MaxLength = 7
        Me.txtRGZinsVers.Name = "txtRGZinsVers"
        Me.txtRGZinsVers.Size = New System.Drawing.Size(36, 21)
        Me.txtRGZinsVers.TabIndex = 120
        Me.txtRGZinsVers.Tag = "doppik"
        Me.ToolTip1.SetToolTip(Me.txtRGZinsVers, "Zins Versorgung")
        Me.txtRGZinsVers.WordWrap = False
        '
        'txtFlukWert
        '
        Me.txtFlukWert.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFlukWert.Location = New System.Drawing.Point(170, 63)
        Me.txtFlukWert.MaxLength = 5
        Me.txtFlukWert.Name = "txtFlukWert"
        Me.txtFlukWert.Size = New System.Drawing.Size(36, 21)
        Me.txtFlukWert.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.txtFlukWert, "Gehaltstrend für Berechnung nach BilMoG bei Beamtenversorgung oder Gehaltsabhängi" &
        "g")
        Me.txtFlukWert.WordWrap = False
        '
        'txtFlukAlter
        '
        Me.txtFlukAlter.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFlukAlter.Location = New System.Drawing.Point(170, 37)
        Me.txtFlukAlter.MaxLength = 5
        Me.txtFlukAlter.Name = "txtFlukAlter"
        Me.txtFlukAlter.Size = New System.Drawing.Size(36, 21)
        Me.txtFlukAlter.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txtFlukAlter, "Gehaltstrend für Berechnung nach BilMoG bei Beamtenversorgung oder Gehaltsabhängi" &
        "g")
        Me.txtFlukAlter.WordWrap = False
        '
        'cmdDebugNeuAuswerten
        '
        Me.cmdDebugNeuAuswerten.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdDebugNeuAuswerten.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.cmdDebugNeuAuswerten.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdDebugNeuAuswerten.Location = New System.Drawing.Point(1226, 31)
        Me.cmdDebugNeuAuswerten.Name = "cmdDebugNeuAuswerten"
        Me.cmdDebugNeuAuswerten.Size = New System.Drawing.Size(145, 30)
        Me.cmdDebugNeuAuswerten.TabIndex = 277
        Me.cmdDebugNeuAuswerten.TabStop = False
        Me.cmdDebugNeuAuswerten.Text = "Neu Auswerten"
        Me.ToolTip1.SetToolTip(Me.cmdDebugNeuAuswerten, "Importlauf unterbrechen")
        Me.cmdDebugNeuAuswerten.UseVisualStyleBackColor = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {mnuProgramm, Me.mnuHilfe, Me.mnuSzenarien})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1396, 24)
        Me.MenuStrip1.TabIndex = 101
        '
        'mnuHilfe
        '
        Me.mnuHilfe.Name = "mnuHilfe"
        Me.mnuHilfe.Size = New System.Drawing.Size(44, 20)
        Me.mnuHilfe.Text = "Hilfe"
        Me.mnuHilfe.Visible = False
        '
        'mnuSzenarien
        '
        Me.mnuSzenarien.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSzenDelete, ToolStripSeparator1, Me.mnuSzOpen, Me.mnuSZSichern, Me.mnuSz1Anlegen, Me.mnuSz2Anlegen, Me.mnuSz3Anlegen, ToolStripSeparator4, Me.mnuZurAuswertung})
        Me.mnuSzenarien.Name = "mnuSzenarien"
        Me.mnuSzenarien.Size = New System.Drawing.Size(69, 20)
        Me.mnuSzenarien.Text = "Szenarien"
        '
        'mnuSzenDelete
        '
        Me.mnuSzenDelete.Image = CType(resources.GetObject("mnuSzenDelete.Image"), System.Drawing.Image)
        Me.mnuSzenDelete.Name = "mnuSzenDelete"
        Me.mnuSzenDelete.Size = New System.Drawing.Size(177, 26)
        Me.mnuSzenDelete.Text = "Alle löschen"
        '
        'mnuSzOpen
        '
        Me.mnuSzOpen.Name = "mnuSzOpen"
        Me.mnuSzOpen.Size = New System.Drawing.Size(177, 26)
        Me.mnuSzOpen.Text = "Öffnen"
        Me.mnuSzOpen.Visible = False
        '
        'mnuSZSichern
        '
        Me.mnuSZSichern.Name = "mnuSZSichern"
        Me.mnuSZSichern.Size = New System.Drawing.Size(177, 26)
        Me.mnuSZSichern.Text = "Sichern"
        Me.mnuSZSichern.Visible = False
        '
        'mnuSz1Anlegen
        '
        Me.mnuSz1Anlegen.Name = "mnuSz1Anlegen"
        Me.mnuSz1Anlegen.Size = New System.Drawing.Size(177, 26)
        Me.mnuSz1Anlegen.Text = "Szenario1 rechnen"
        '
        'mnuSz2Anlegen
        '
        Me.mnuSz2Anlegen.Name = "mnuSz2Anlegen"
        Me.mnuSz2Anlegen.Size = New System.Drawing.Size(177, 26)
        Me.mnuSz2Anlegen.Text = "Szenario2 rechnen"
        '
        'mnuSz3Anlegen
        '
        Me.mnuSz3Anlegen.Name = "mnuSz3Anlegen"
        Me.mnuSz3Anlegen.Size = New System.Drawing.Size(177, 26)
        Me.mnuSz3Anlegen.Text = "Szenario 3 rechnen"
        '
        'mnuZurAuswertung
        '
        Me.mnuZurAuswertung.Name = "mnuZurAuswertung"
        Me.mnuZurAuswertung.Size = New System.Drawing.Size(177, 26)
        Me.mnuZurAuswertung.Text = "zur Auswertung"
        '
        'tabControl1
        '
        Me.tabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabControl1.CausesValidation = False
        Me.tabControl1.Controls.Add(Me.tabPersonenDaten)
        Me.tabControl1.Controls.Add(Me.tabCRX)
        Me.tabControl1.Location = New System.Drawing.Point(12, 27)
        Me.tabControl1.Multiline = True
        Me.tabControl1.Name = "tabControl1"
        Me.tabControl1.SelectedIndex = 0
        Me.tabControl1.Size = New System.Drawing.Size(1384, 767)
        Me.tabControl1.TabIndex = 102
        Me.tabControl1.TabStop = False
        '
        'tabPersonenDaten
        '
        Me.tabPersonenDaten.AutoScroll = True
        Me.tabPersonenDaten.BackColor = System.Drawing.SystemColors.Control
        Me.tabPersonenDaten.CausesValidation = False
        Me.tabPersonenDaten.Controls.Add(Me.pnlButtons)
        Me.tabPersonenDaten.Controls.Add(Me.tabSzenarien)
        Me.tabPersonenDaten.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabPersonenDaten.Location = New System.Drawing.Point(4, 22)
        Me.tabPersonenDaten.Name = "tabPersonenDaten"
        Me.tabPersonenDaten.Size = New System.Drawing.Size(1376, 741)
        Me.tabPersonenDaten.TabIndex = 3
        Me.tabPersonenDaten.Text = "Start"
        '
        'pnlButtons
        '
        Me.pnlButtons.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlButtons.BackColor = System.Drawing.SystemColors.Control
        Me.pnlButtons.Controls.Add(Me.Panel3)
        Me.pnlButtons.Controls.Add(Me.lblDemoHinweis)
        Me.pnlButtons.Controls.Add(Me.Button1)
        Me.pnlButtons.Controls.Add(Me.txtDatenbank)
        Me.pnlButtons.Controls.Add(Label2)
        Me.pnlButtons.Controls.Add(Me.cmdDatenbank)
        Me.pnlButtons.Controls.Add(Label47)
        Me.pnlButtons.Controls.Add(Me.lblInfo)
        Me.pnlButtons.Location = New System.Drawing.Point(0, 0)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(1376, 113)
        Me.pnlButtons.TabIndex = 310
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.Controls.Add(Me.chkMandanten)
        Me.Panel3.Controls.Add(Me.chkPersonenGruppen)
        Me.Panel3.Controls.Add(Me.chkShowStichtag)
        Me.Panel3.Controls.Add(Me.cmbReports)
        Me.Panel3.Controls.Add(Me.chkUseBw)
        Me.Panel3.Controls.Add(Me.txtSzenario1Name)
        Me.Panel3.Controls.Add(Me.txtSzenario3Name)
        Me.Panel3.Controls.Add(Me.txtSzenario2Name)
        Me.Panel3.Controls.Add(Label15)
        Me.Panel3.Controls.Add(Me.cmdPrint)
        Me.Panel3.Controls.Add(Label5)
        Me.Panel3.Controls.Add(Me.cmdStartHPR3)
        Me.Panel3.Controls.Add(Me.cmdSz3Anlegen)
        Me.Panel3.Controls.Add(Me.cmdStartHPR2)
        Me.Panel3.Controls.Add(Me.cmdSZ2Anlegen)
        Me.Panel3.Controls.Add(Me.cmdStartHPR1)
        Me.Panel3.Controls.Add(Label6)
        Me.Panel3.Controls.Add(Me.cmdSz1Anlegen)
        Me.Panel3.Controls.Add(Label4)
        Me.Panel3.Location = New System.Drawing.Point(637, 3)
        Me.Panel3.MinimumSize = New System.Drawing.Size(0, 100)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(736, 107)
        Me.Panel3.TabIndex = 320
        '
        'chkMandanten
        '
        Me.chkMandanten.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkMandanten.Location = New System.Drawing.Point(546, 28)
        Me.chkMandanten.Name = "chkMandanten"
        Me.chkMandanten.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkMandanten.Size = New System.Drawing.Size(183, 21)
        Me.chkMandanten.TabIndex = 321
        Me.chkMandanten.Text = "Nach Mandanten"
        Me.chkMandanten.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkMandanten.UseVisualStyleBackColor = True
        '
        'chkPersonenGruppen
        '
        Me.chkPersonenGruppen.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkPersonenGruppen.Location = New System.Drawing.Point(347, 28)
        Me.chkPersonenGruppen.Name = "chkPersonenGruppen"
        Me.chkPersonenGruppen.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkPersonenGruppen.Size = New System.Drawing.Size(185, 21)
        Me.chkPersonenGruppen.TabIndex = 320
        Me.chkPersonenGruppen.Text = "Nach Personengruppen"
        Me.chkPersonenGruppen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkPersonenGruppen.UseVisualStyleBackColor = True
        '
        'chkShowStichtag
        '
        Me.chkShowStichtag.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkShowStichtag.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkShowStichtag.Location = New System.Drawing.Point(347, 3)
        Me.chkShowStichtag.Name = "chkShowStichtag"
        Me.chkShowStichtag.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkShowStichtag.Size = New System.Drawing.Size(185, 20)
        Me.chkShowStichtag.TabIndex = 318
        Me.chkShowStichtag.Text = "Erstes Folgejahr anzeigen"
        Me.chkShowStichtag.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkShowStichtag.UseVisualStyleBackColor = True
        '
        'cmbReports
        '
        Me.cmbReports.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbReports.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbReports.FormattingEnabled = True
        Me.cmbReports.Location = New System.Drawing.Point(347, 55)
        Me.cmbReports.Name = "cmbReports"
        Me.cmbReports.Size = New System.Drawing.Size(164, 21)
        Me.cmbReports.TabIndex = 313
        '
        'chkUseBw
        '
        Me.chkUseBw.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkUseBw.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkUseBw.Location = New System.Drawing.Point(546, 3)
        Me.chkUseBw.Name = "chkUseBw"
        Me.chkUseBw.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkUseBw.Size = New System.Drawing.Size(183, 20)
        Me.chkUseBw.TabIndex = 319
        Me.chkUseBw.Text = "Barwerte verwenden"
        Me.chkUseBw.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkUseBw.UseVisualStyleBackColor = True
        '
        'txtSzenario1Name
        '
        Me.txtSzenario1Name.Location = New System.Drawing.Point(82, 20)
        Me.txtSzenario1Name.MaxLength = 50
        Me.txtSzenario1Name.Name = "txtSzenario1Name"
        Me.txtSzenario1Name.Size = New System.Drawing.Size(83, 21)
        Me.txtSzenario1Name.TabIndex = 0
        '
        'txtSzenario3Name
        '
        Me.txtSzenario3Name.Location = New System.Drawing.Point(82, 74)
        Me.txtSzenario3Name.MaxLength = 50
        Me.txtSzenario3Name.Name = "txtSzenario3Name"
        Me.txtSzenario3Name.Size = New System.Drawing.Size(83, 21)
        Me.txtSzenario3Name.TabIndex = 2
        '
        'txtSzenario2Name
        '
        Me.txtSzenario2Name.Location = New System.Drawing.Point(82, 47)
        Me.txtSzenario2Name.MaxLength = 50
        Me.txtSzenario2Name.Name = "txtSzenario2Name"
        Me.txtSzenario2Name.Size = New System.Drawing.Size(83, 21)
        Me.txtSzenario2Name.TabIndex = 1
        '
        'cmdPrint
        '
        Me.cmdPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdPrint.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdPrint.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrint.Location = New System.Drawing.Point(518, 55)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(211, 25)
        Me.cmdPrint.TabIndex = 6
        Me.cmdPrint.Text = "Zur Auswertung-->"
        Me.cmdPrint.UseVisualStyleBackColor = True
        '
        'cmdStartHPR3
        '
        Me.cmdStartHPR3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdStartHPR3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdStartHPR3.Location = New System.Drawing.Point(270, 74)
        Me.cmdStartHPR3.Name = "cmdStartHPR3"
        Me.cmdStartHPR3.Size = New System.Drawing.Size(13, 24)
        Me.cmdStartHPR3.TabIndex = 317
        Me.cmdStartHPR3.Text = "S"
        Me.cmdStartHPR3.UseVisualStyleBackColor = True
        '
        'cmdSz3Anlegen
        '
        Me.cmdSz3Anlegen.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdSz3Anlegen.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSz3Anlegen.Location = New System.Drawing.Point(171, 74)
        Me.cmdSz3Anlegen.Name = "cmdSz3Anlegen"
        Me.cmdSz3Anlegen.Size = New System.Drawing.Size(93, 24)
        Me.cmdSz3Anlegen.TabIndex = 5
        Me.cmdSz3Anlegen.Text = "rechnen"
        Me.cmdSz3Anlegen.UseVisualStyleBackColor = True
        '
        'cmdStartHPR2
        '
        Me.cmdStartHPR2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdStartHPR2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdStartHPR2.Location = New System.Drawing.Point(270, 47)
        Me.cmdStartHPR2.Name = "cmdStartHPR2"
        Me.cmdStartHPR2.Size = New System.Drawing.Size(13, 24)
        Me.cmdStartHPR2.TabIndex = 316
        Me.cmdStartHPR2.Text = "S"
        Me.cmdStartHPR2.UseVisualStyleBackColor = True
        '
        'cmdSZ2Anlegen
        '
        Me.cmdSZ2Anlegen.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdSZ2Anlegen.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSZ2Anlegen.Location = New System.Drawing.Point(171, 47)
        Me.cmdSZ2Anlegen.Name = "cmdSZ2Anlegen"
        Me.cmdSZ2Anlegen.Size = New System.Drawing.Size(93, 24)
        Me.cmdSZ2Anlegen.TabIndex = 4
        Me.cmdSZ2Anlegen.Text = "rechnen"
        Me.cmdSZ2Anlegen.UseVisualStyleBackColor = True
        '
        'cmdStartHPR1
        '
        Me.cmdStartHPR1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdStartHPR1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdStartHPR1.Location = New System.Drawing.Point(270, 20)
        Me.cmdStartHPR1.Name = "cmdStartHPR1"
        Me.cmdStartHPR1.Size = New System.Drawing.Size(13, 24)
        Me.cmdStartHPR1.TabIndex = 315
        Me.cmdStartHPR1.Text = "S"
        Me.cmdStartHPR1.UseVisualStyleBackColor = True
        '
        'cmdSz1Anlegen
        '
        Me.cmdSz1Anlegen.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdSz1Anlegen.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSz1Anlegen.Image = My.Resources.Resources.Löschen
        Me.cmdSz1Anlegen.Location = New System.Drawing.Point(171, 20)
        Me.cmdSz1Anlegen.Name = "cmdSz1Anlegen"
        Me.cmdSz1Anlegen.Size = New System.Drawing.Size(93, 24)
        Me.cmdSz1Anlegen.TabIndex = 3
        Me.cmdSz1Anlegen.Text = "rechnen"
        Me.cmdSz1Anlegen.UseVisualStyleBackColor = True
        '
        'lblDemoHinweis
        '
        Me.lblDemoHinweis.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDemoHinweis.ForeColor = System.Drawing.Color.Red
        Me.lblDemoHinweis.Location = New System.Drawing.Point(21, 93)
        Me.lblDemoHinweis.Name = "lblDemoHinweis"
        Me.lblDemoHinweis.Size = New System.Drawing.Size(459, 30)
        Me.lblDemoHinweis.TabIndex = 319
        Me.lblDemoHinweis.Text = "Demoversion! Die Ergebnisse sind nicht verwertbar!"
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(510, 65)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(22, 24)
        Me.Button1.TabIndex = 318
        Me.Button1.Text = "S"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'txtDatenbank
        '
        Me.txtDatenbank.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDatenbank.CausesValidation = False
        Me.txtDatenbank.Location = New System.Drawing.Point(21, 68)
        Me.txtDatenbank.Name = "txtDatenbank"
        Me.txtDatenbank.Size = New System.Drawing.Size(456, 21)
        Me.txtDatenbank.TabIndex = 269
        Me.txtDatenbank.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tabSzenarien
        '
        Me.tabSzenarien.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabSzenarien.Controls.Add(Me.tabBC)
        Me.tabSzenarien.Controls.Add(Me.tabWC)
        Me.tabSzenarien.Controls.Add(Me.tabRC)
        Me.tabSzenarien.Location = New System.Drawing.Point(1, 122)
        Me.tabSzenarien.Name = "tabSzenarien"
        Me.tabSzenarien.SelectedIndex = 0
        Me.tabSzenarien.Size = New System.Drawing.Size(1375, 619)
        Me.tabSzenarien.TabIndex = 300
        '
        'tabBC
        '
        Me.tabBC.AutoScroll = True
        Me.tabBC.BackColor = System.Drawing.Color.Gray
        Me.tabBC.Controls.Add(Me.Panel1)
        Me.tabBC.Location = New System.Drawing.Point(4, 22)
        Me.tabBC.Name = "tabBC"
        Me.tabBC.Padding = New System.Windows.Forms.Padding(3)
        Me.tabBC.Size = New System.Drawing.Size(1367, 593)
        Me.tabBC.TabIndex = 0
        Me.tabBC.Text = "Szenario 1"
        Me.tabBC.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.Label26)
        Me.Panel1.Controls.Add(Me.lblBesTab)
        Me.Panel1.Controls.Add(Me.pnlBesTab)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.lblZugBEA)
        Me.Panel1.Controls.Add(Me.pnlRG)
        Me.Panel1.Controls.Add(Me.pnlRgFluktuation)
        Me.Panel1.Controls.Add(Label7)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.pnlZugang)
        Me.Panel1.Controls.Add(Me.lblAutoScrollbisHier)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1361, 587)
        Me.Panel1.TabIndex = 258
        '
        'Label26
        '
        Me.Label26.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Gold
        Me.Label26.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(785, 49)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(113, 13)
        Me.Label26.TabIndex = 309
        Me.Label26.Tag = "PanelLabel"
        Me.Label26.Text = "Rechengrundlagen"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblBesTab
        '
        Me.lblBesTab.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblBesTab.AutoSize = True
        Me.lblBesTab.BackColor = System.Drawing.Color.Gold
        Me.lblBesTab.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBesTab.Location = New System.Drawing.Point(1066, 445)
        Me.lblBesTab.Name = "lblBesTab"
        Me.lblBesTab.Size = New System.Drawing.Size(153, 13)
        Me.lblBesTab.TabIndex = 308
        Me.lblBesTab.Tag = "PanelLabel"
        Me.lblBesTab.Text = "Besoldungstabelle ändern"
        Me.lblBesTab.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlBesTab
        '
        Me.pnlBesTab.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlBesTab.BackColor = System.Drawing.SystemColors.ControlLight
        Me.pnlBesTab.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlBesTab.Controls.Add(Me.cmbRGBundesLand)
        Me.pnlBesTab.Controls.Add(Me.cmbBesTabelle)
        Me.pnlBesTab.Controls.Add(lblRgBundesland)
        Me.pnlBesTab.Controls.Add(Label145)
        Me.pnlBesTab.Location = New System.Drawing.Point(1064, 450)
        Me.pnlBesTab.MinimumSize = New System.Drawing.Size(4, 50)
        Me.pnlBesTab.Name = "pnlBesTab"
        Me.pnlBesTab.Size = New System.Drawing.Size(294, 133)
        Me.pnlBesTab.TabIndex = 307
        '
        'cmbRGBundesLand
        '
        Me.cmbRGBundesLand.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cmbRGBundesLand.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbRGBundesLand.CausesValidation = False
        Me.cmbRGBundesLand.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRGBundesLand.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbRGBundesLand.FormattingEnabled = True
        Me.cmbRGBundesLand.Items.AddRange(New Object() {"Bund"})
        Me.cmbRGBundesLand.Location = New System.Drawing.Point(115, 35)
        Me.cmbRGBundesLand.Name = "cmbRGBundesLand"
        Me.cmbRGBundesLand.Size = New System.Drawing.Size(172, 21)
        Me.cmbRGBundesLand.Sorted = True
        Me.cmbRGBundesLand.TabIndex = 0
        '
        'cmbBesTabelle
        '
        Me.cmbBesTabelle.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cmbBesTabelle.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbBesTabelle.CausesValidation = False
        Me.cmbBesTabelle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBesTabelle.DropDownWidth = 162
        Me.cmbBesTabelle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbBesTabelle.FormattingEnabled = True
        Me.cmbBesTabelle.Location = New System.Drawing.Point(115, 58)
        Me.cmbBesTabelle.Name = "cmbBesTabelle"
        Me.cmbBesTabelle.Size = New System.Drawing.Size(172, 21)
        Me.cmbBesTabelle.TabIndex = 117
        '
        'pnlRG
        '
        Me.pnlRG.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlRG.BackColor = System.Drawing.SystemColors.ControlLight
        Me.pnlRG.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlRG.Controls.Add(Me.cmdFuerAlleUebernehmen)
        Me.pnlRG.Controls.Add(Me.cmdUebernehmen)
        Me.pnlRG.Controls.Add(Me.cmbUebernehmen)
        Me.pnlRG.Controls.Add(Me.txtRGStichtag)
        Me.pnlRG.Controls.Add(Me.Label8)
        Me.pnlRG.Controls.Add(Me.chkTechnRentner)
        Me.pnlRG.Controls.Add(Me.cmbBewertungsVerfahren)
        Me.pnlRG.Controls.Add(Label3)
        Me.pnlRG.Controls.Add(Me.pnlRGAltersVerschiebung)
        Me.pnlRG.Controls.Add(Me.Label83)
        Me.pnlRG.Controls.Add(Me.txtRGZinsVers)
        Me.pnlRG.Controls.Add(Label19)
        Me.pnlRG.Controls.Add(Me.Label33)
        Me.pnlRG.Controls.Add(Me.txtRGAktEndAlter)
        Me.pnlRG.Controls.Add(Me.Label17)
        Me.pnlRG.Controls.Add(Me.lblProz)
        Me.pnlRG.Controls.Add(Me.txtRGBilmogRententrend)
        Me.pnlRG.Controls.Add(Label100)
        Me.pnlRG.Controls.Add(Label101)
        Me.pnlRG.Controls.Add(Me.txtRGBilmogGehaltstrend)
        Me.pnlRG.Controls.Add(Label85)
        Me.pnlRG.Controls.Add(Label77)
        Me.pnlRG.Location = New System.Drawing.Point(783, 54)
        Me.pnlRG.Name = "pnlRG"
        Me.pnlRG.Size = New System.Drawing.Size(575, 390)
        Me.pnlRG.TabIndex = 258
        '
        'cmdFuerAlleUebernehmen
        '
        Me.cmdFuerAlleUebernehmen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdFuerAlleUebernehmen.Location = New System.Drawing.Point(321, 360)
        Me.cmdFuerAlleUebernehmen.Name = "cmdFuerAlleUebernehmen"
        Me.cmdFuerAlleUebernehmen.Size = New System.Drawing.Size(173, 23)
        Me.cmdFuerAlleUebernehmen.TabIndex = 316
        Me.cmdFuerAlleUebernehmen.Text = "Für alle Szenarien übernehmen"
        Me.cmdFuerAlleUebernehmen.UseVisualStyleBackColor = True
        '
        'cmdUebernehmen
        '
        Me.cmdUebernehmen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdUebernehmen.Location = New System.Drawing.Point(142, 360)
        Me.cmdUebernehmen.Name = "cmdUebernehmen"
        Me.cmdUebernehmen.Size = New System.Drawing.Size(173, 23)
        Me.cmdUebernehmen.TabIndex = 315
        Me.cmdUebernehmen.Text = "Einstellungen übernehmen von"
        Me.cmdUebernehmen.UseVisualStyleBackColor = True
        '
        'cmbUebernehmen
        '
        Me.cmbUebernehmen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmbUebernehmen.FormattingEnabled = True
        Me.cmbUebernehmen.Items.AddRange(New Object() {"Szenario 1", "Szenario 2", "Szenario 3"})
        Me.cmbUebernehmen.Location = New System.Drawing.Point(15, 362)
        Me.cmbUebernehmen.Name = "cmbUebernehmen"
        Me.cmbUebernehmen.Size = New System.Drawing.Size(121, 21)
        Me.cmbUebernehmen.TabIndex = 314
        '
        'txtRGStichtag
        '
        Me.txtRGStichtag.Location = New System.Drawing.Point(169, 171)
        Me.txtRGStichtag.Name = "txtRGStichtag"
        Me.txtRGStichtag.Size = New System.Drawing.Size(100, 21)
        Me.txtRGStichtag.TabIndex = 313
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(18, 171)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(153, 20)
        Me.Label8.TabIndex = 312
        Me.Label8.Text = "Stichtag"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkTechnRentner
        '
        Me.chkTechnRentner.AutoSize = True
        Me.chkTechnRentner.Location = New System.Drawing.Point(22, 205)
        Me.chkTechnRentner.Name = "chkTechnRentner"
        Me.chkTechnRentner.Size = New System.Drawing.Size(277, 17)
        Me.chkTechnRentner.TabIndex = 311
        Me.chkTechnRentner.Text = "neue Technische Rentner zu Versorgungsempfänger"
        Me.chkTechnRentner.UseVisualStyleBackColor = True
        Me.chkTechnRentner.Visible = False
        '
        'cmbBewertungsVerfahren
        '
        Me.cmbBewertungsVerfahren.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cmbBewertungsVerfahren.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbBewertungsVerfahren.CausesValidation = False
        Me.cmbBewertungsVerfahren.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBewertungsVerfahren.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbBewertungsVerfahren.FormattingEnabled = True
        Me.cmbBewertungsVerfahren.Location = New System.Drawing.Point(130, 51)
        Me.cmbBewertungsVerfahren.Name = "cmbBewertungsVerfahren"
        Me.cmbBewertungsVerfahren.Size = New System.Drawing.Size(249, 21)
        Me.cmbBewertungsVerfahren.TabIndex = 308
        '
        'pnlRGAltersVerschiebung
        '
        Me.pnlRGAltersVerschiebung.Controls.Add(Me.txtRgAltersVerschiebung)
        Me.pnlRGAltersVerschiebung.Controls.Add(Me.lblRgRisiko)
        Me.pnlRGAltersVerschiebung.Controls.Add(Me.lblRgRisiko2)
        Me.pnlRGAltersVerschiebung.Location = New System.Drawing.Point(156, 255)
        Me.pnlRGAltersVerschiebung.Name = "pnlRGAltersVerschiebung"
        Me.pnlRGAltersVerschiebung.Size = New System.Drawing.Size(257, 29)
        Me.pnlRGAltersVerschiebung.TabIndex = 307
        Me.pnlRGAltersVerschiebung.Visible = False
        '
        'txtRgAltersVerschiebung
        '
        Me.txtRgAltersVerschiebung.Location = New System.Drawing.Point(165, 0)
        Me.txtRgAltersVerschiebung.MaxLength = 10
        Me.txtRgAltersVerschiebung.Name = "txtRgAltersVerschiebung"
        Me.txtRgAltersVerschiebung.Size = New System.Drawing.Size(36, 21)
        Me.txtRgAltersVerschiebung.TabIndex = 117
        Me.txtRgAltersVerschiebung.WordWrap = False
        '
        'lblRgRisiko
        '
        Me.lblRgRisiko.Location = New System.Drawing.Point(15, 0)
        Me.lblRgRisiko.Name = "lblRgRisiko"
        Me.lblRgRisiko.Size = New System.Drawing.Size(113, 20)
        Me.lblRgRisiko.TabIndex = 119
        Me.lblRgRisiko.Text = "Altersverschiebung"
        Me.lblRgRisiko.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblRgRisiko2
        '
        Me.lblRgRisiko2.Location = New System.Drawing.Point(203, 0)
        Me.lblRgRisiko2.Name = "lblRgRisiko2"
        Me.lblRgRisiko2.Size = New System.Drawing.Size(46, 21)
        Me.lblRgRisiko2.TabIndex = 118
        Me.lblRgRisiko2.Text = "Jahre"
        Me.lblRgRisiko2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label83
        '
        Me.Label83.Location = New System.Drawing.Point(18, 76)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(143, 21)
        Me.Label83.TabIndex = 121
        Me.Label83.Tag = ""
        Me.Label83.Text = "Zins Versorgung"
        Me.Label83.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(206, 147)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(65, 21)
        Me.Label33.TabIndex = 124
        Me.Label33.Tag = ""
        Me.Label33.Text = "Jahre"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtRGAktEndAlter
        '
        Me.txtRGAktEndAlter.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtRGAktEndAlter.Location = New System.Drawing.Point(168, 147)
        Me.txtRGAktEndAlter.MaxLength = 10
        Me.txtRGAktEndAlter.Name = "txtRGAktEndAlter"
        Me.txtRGAktEndAlter.Size = New System.Drawing.Size(36, 21)
        Me.txtRGAktEndAlter.TabIndex = 123
        Me.txtRGAktEndAlter.Tag = "doppik"
        Me.txtRGAktEndAlter.WordWrap = False
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(18, 147)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(153, 20)
        Me.Label17.TabIndex = 125
        Me.Label17.Tag = ""
        Me.Label17.Text = "Aktivenendalter"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblProz
        '
        Me.lblProz.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProz.Location = New System.Drawing.Point(206, 76)
        Me.lblProz.Name = "lblProz"
        Me.lblProz.Size = New System.Drawing.Size(18, 21)
        Me.lblProz.TabIndex = 122
        Me.lblProz.Tag = ""
        Me.lblProz.Text = "%"
        Me.lblProz.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlRgFluktuation
        '
        Me.pnlRgFluktuation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlRgFluktuation.BackColor = System.Drawing.SystemColors.ControlLight
        Me.pnlRgFluktuation.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlRgFluktuation.Controls.Add(Me.cmbFluktuation)
        Me.pnlRgFluktuation.Controls.Add(Me.Label121)
        Me.pnlRgFluktuation.Controls.Add(Label144)
        Me.pnlRgFluktuation.Controls.Add(Me.txtFlukWert)
        Me.pnlRgFluktuation.Controls.Add(Label143)
        Me.pnlRgFluktuation.Controls.Add(Me.txtFlukAlter)
        Me.pnlRgFluktuation.Controls.Add(Label89)
        Me.pnlRgFluktuation.Location = New System.Drawing.Point(781, 450)
        Me.pnlRgFluktuation.MinimumSize = New System.Drawing.Size(4, 50)
        Me.pnlRgFluktuation.Name = "pnlRgFluktuation"
        Me.pnlRgFluktuation.Size = New System.Drawing.Size(278, 133)
        Me.pnlRgFluktuation.TabIndex = 254
        Me.pnlRgFluktuation.Tag = "Panel"
        '
        'cmbFluktuation
        '
        Me.cmbFluktuation.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cmbFluktuation.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbFluktuation.CausesValidation = False
        Me.cmbFluktuation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFluktuation.DropDownWidth = 162
        Me.cmbFluktuation.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFluktuation.FormattingEnabled = True
        Me.cmbFluktuation.Location = New System.Drawing.Point(102, 10)
        Me.cmbFluktuation.Name = "cmbFluktuation"
        Me.cmbFluktuation.Size = New System.Drawing.Size(158, 21)
        Me.cmbFluktuation.TabIndex = 115
        '
        'Label121
        '
        Me.Label121.Location = New System.Drawing.Point(21, 11)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(141, 20)
        Me.Label121.TabIndex = 116
        Me.Label121.Tag = ""
        Me.Label121.Text = "Fluktuation"
        Me.Label121.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.lblRG)
        Me.Panel2.Controls.Add(Me.Panel8)
        Me.Panel2.Controls.Add(Me.lblSzName)
        Me.Panel2.Location = New System.Drawing.Point(4, 8)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1354, 40)
        Me.Panel2.TabIndex = 258
        '
        'Panel8
        '
        Me.Panel8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel8.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel8.Controls.Add(Me.txtPlHrWertBeamte)
        Me.Panel8.Controls.Add(Me.Label1)
        Me.Panel8.Controls.Add(Me.cmdVektor)
        Me.Panel8.Controls.Add(Label21)
        Me.Panel8.Controls.Add(Me.lblRenteAb)
        Me.Panel8.Controls.Add(Me.lblHrWertBeamte)
        Me.Panel8.Controls.Add(Me.txtPlRenteAb)
        Me.Panel8.Controls.Add(Me.lblAnzahlZahlungen)
        Me.Panel8.Controls.Add(Me.txtPlAnzZahlungen)
        Me.Panel8.Location = New System.Drawing.Point(752, 15)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(277, 196)
        Me.Panel8.TabIndex = 307
        Me.Panel8.Visible = False
        '
        'txtPlHrWertBeamte
        '
        Me.txtPlHrWertBeamte.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlHrWertBeamte.Location = New System.Drawing.Point(181, 134)
        Me.txtPlHrWertBeamte.Name = "txtPlHrWertBeamte"
        Me.txtPlHrWertBeamte.Size = New System.Drawing.Size(29, 21)
        Me.txtPlHrWertBeamte.TabIndex = 250
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(211, 134)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(18, 21)
        Me.Label1.TabIndex = 317
        Me.Label1.Tag = ""
        Me.Label1.Text = "%"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdVektor
        '
        Me.cmdVektor.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdVektor.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdVektor.Location = New System.Drawing.Point(27, 165)
        Me.cmdVektor.Name = "cmdVektor"
        Me.cmdVektor.Size = New System.Drawing.Size(93, 24)
        Me.cmdVektor.TabIndex = 316
        Me.cmdVektor.Text = "Vektor"
        Me.cmdVektor.UseVisualStyleBackColor = True
        '
        'lblRenteAb
        '
        Me.lblRenteAb.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRenteAb.Location = New System.Drawing.Point(24, 80)
        Me.lblRenteAb.Name = "lblRenteAb"
        Me.lblRenteAb.Size = New System.Drawing.Size(132, 20)
        Me.lblRenteAb.TabIndex = 233
        Me.lblRenteAb.Text = "Renteneintrittsalter"
        Me.lblRenteAb.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblHrWertBeamte
        '
        Me.lblHrWertBeamte.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHrWertBeamte.Location = New System.Drawing.Point(24, 134)
        Me.lblHrWertBeamte.Name = "lblHrWertBeamte"
        Me.lblHrWertBeamte.Size = New System.Drawing.Size(162, 20)
        Me.lblHrWertBeamte.TabIndex = 251
        Me.lblHrWertBeamte.Text = "Hinterbl-Versorgungssatz"
        Me.lblHrWertBeamte.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPlRenteAb
        '
        Me.txtPlRenteAb.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlRenteAb.Location = New System.Drawing.Point(181, 80)
        Me.txtPlRenteAb.MaxLength = 5
        Me.txtPlRenteAb.Name = "txtPlRenteAb"
        Me.txtPlRenteAb.Size = New System.Drawing.Size(29, 21)
        Me.txtPlRenteAb.TabIndex = 232
        '
        'lblAnzahlZahlungen
        '
        Me.lblAnzahlZahlungen.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAnzahlZahlungen.Location = New System.Drawing.Point(24, 107)
        Me.lblAnzahlZahlungen.Name = "lblAnzahlZahlungen"
        Me.lblAnzahlZahlungen.Size = New System.Drawing.Size(132, 20)
        Me.lblAnzahlZahlungen.TabIndex = 249
        Me.lblAnzahlZahlungen.Text = "Anzahl Zahlungen p.a."
        Me.lblAnzahlZahlungen.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPlAnzZahlungen
        '
        Me.txtPlAnzZahlungen.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlAnzZahlungen.Location = New System.Drawing.Point(181, 107)
        Me.txtPlAnzZahlungen.MaxLength = 8
        Me.txtPlAnzZahlungen.Name = "txtPlAnzZahlungen"
        Me.txtPlAnzZahlungen.Size = New System.Drawing.Size(29, 21)
        Me.txtPlAnzZahlungen.TabIndex = 248
        '
        'lblSzName
        '
        Me.lblSzName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSzName.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSzName.Location = New System.Drawing.Point(3, 4)
        Me.lblSzName.Name = "lblSzName"
        Me.lblSzName.Size = New System.Drawing.Size(1235, 32)
        Me.lblSzName.TabIndex = 310
        Me.lblSzName.Text = "NAME"
        Me.lblSzName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlZugang
        '
        Me.pnlZugang.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlZugang.BackColor = System.Drawing.SystemColors.ControlLight
        Me.pnlZugang.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlZugang.Controls.Add(Me.Panel7)
        Me.pnlZugang.Location = New System.Drawing.Point(3, 54)
        Me.pnlZugang.Name = "pnlZugang"
        Me.pnlZugang.Size = New System.Drawing.Size(774, 529)
        Me.pnlZugang.TabIndex = 255
        Me.pnlZugang.TabStop = True
        Me.pnlZugang.Tag = "Panel"
        '
        'Panel7
        '
        Me.Panel7.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel7.Controls.Add(Me.lblZugDYN)
        Me.Panel7.Controls.Add(Me.grdPlanungBeamt)
        Me.Panel7.Controls.Add(Me.grdPlanungDynamik)
        Me.Panel7.Controls.Add(Me.pnlPrognose)
        Me.Panel7.Location = New System.Drawing.Point(3, 6)
        Me.Panel7.MinimumSize = New System.Drawing.Size(0, 480)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(764, 510)
        Me.Panel7.TabIndex = 309
        '
        'grdPlanungBeamt
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdPlanungBeamt.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdPlanungBeamt.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdPlanungBeamt.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colCase, Me.colPlID, Me.colPlAnzahl, Me.colPlJahr, Me.colPlAlter, Me.colPlGeschl, Me.colPlPersonengruppe, Me.colPlMandant, Me.colPlBetrag, Me.colLaufbahn, Me.colBesGruppe, Me.colFamZu, Me.colZulage, Me.colPLRecht})
        Me.grdPlanungBeamt.ContextMenuStrip = Me.ctxPersonenKopieren
        Me.grdPlanungBeamt.Dock = System.Windows.Forms.DockStyle.Top
        Me.grdPlanungBeamt.Location = New System.Drawing.Point(0, 0)
        Me.grdPlanungBeamt.Name = "grdPlanungBeamt"
        Me.grdPlanungBeamt.RowHeadersWidth = 15
        Me.grdPlanungBeamt.Size = New System.Drawing.Size(764, 170)
        Me.grdPlanungBeamt.TabIndex = 15
        Me.grdPlanungBeamt.Tag = "panel"
        '
        'colCase
        '
        Me.colCase.DataPropertyName = "sz"
        Me.colCase.HeaderText = "Szenario"
        Me.colCase.Name = "colCase"
        Me.colCase.Visible = False
        '
        'colPlID
        '
        Me.colPlID.DataPropertyName = "id"
        Me.colPlID.HeaderText = "id"
        Me.colPlID.Name = "colPlID"
        Me.colPlID.ReadOnly = True
        Me.colPlID.Visible = False
        '
        'colPlAnzahl
        '
        Me.colPlAnzahl.DataPropertyName = "Anzahl"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colPlAnzahl.DefaultCellStyle = DataGridViewCellStyle2
        Me.colPlAnzahl.HeaderText = "Anzahl"
        Me.colPlAnzahl.MaxInputLength = 2
        Me.colPlAnzahl.Name = "colPlAnzahl"
        Me.colPlAnzahl.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colPlAnzahl.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colPlAnzahl.Width = 50
        '
        'colPlJahr
        '
        Me.colPlJahr.DataPropertyName = "jahr"
        Me.colPlJahr.HeaderText = "Zugangsjahr"
        Me.colPlJahr.MaxInputLength = 4
        Me.colPlJahr.Name = "colPlJahr"
        Me.colPlJahr.Width = 80
        '
        'colPlAlter
        '
        Me.colPlAlter.DataPropertyName = "alterX"
        Me.colPlAlter.HeaderText = "im Alter"
        Me.colPlAlter.MaxInputLength = 2
        Me.colPlAlter.Name = "colPlAlter"
        Me.colPlAlter.Width = 60
        '
        'colPlGeschl
        '
        Me.colPlGeschl.DataPropertyName = "geschl"
        Me.colPlGeschl.HeaderText = "Geschl."
        Me.colPlGeschl.Items.AddRange(New Object() {"M", "W"})
        Me.colPlGeschl.Name = "colPlGeschl"
        Me.colPlGeschl.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colPlGeschl.Width = 50
        '
        'colPlPersonengruppe
        '
        Me.colPlPersonengruppe.DataPropertyName = "personengruppe"
        Me.colPlPersonengruppe.HeaderText = "Personengruppe"
        Me.colPlPersonengruppe.Items.AddRange(New Object() {"Aktive(r)", "Versorgungsempfänger", "Waise", "Waise (lebensl. Zahlung)", "Witwe(r)", "Invalide"})
        Me.colPlPersonengruppe.Name = "colPlPersonengruppe"
        Me.colPlPersonengruppe.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'colPlMandant
        '
        Me.colPlMandant.DataPropertyName = "mandant"
        Me.colPlMandant.HeaderText = "Mandant"
        Me.colPlMandant.Name = "colPlMandant"
        '
        'colPlBetrag
        '
        Me.colPlBetrag.DataPropertyName = "betrag"
        Me.colPlBetrag.HeaderText = "Betrag"
        Me.colPlBetrag.Name = "colPlBetrag"
        '
        'colLaufbahn
        '
        Me.colLaufbahn.DataPropertyName = "laufBahn"
        Me.colLaufbahn.HeaderText = "Laufbahn"
        Me.colLaufbahn.Items.AddRange(New Object() {"einfacher Dienst", "mittlerer Dienst bis A09", "gehobener Dienst ab A09", "höherer Dienst", "mittl. Dienst mit Amtszul. A09", "geh. Dienst mit Amtszul. A13"})
        Me.colLaufbahn.Name = "colLaufbahn"
        Me.colLaufbahn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colLaufbahn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colLaufbahn.Width = 170
        '
        'colBesGruppe
        '
        Me.colBesGruppe.DataPropertyName = "besoldungsGruppe"
        Me.colBesGruppe.HeaderText = "BSG"
        Me.colBesGruppe.Items.AddRange(New Object() {"A01", "A02", "A03", "A04", "A05", "A06", "A07", "A08", "A09", "A10", "A11", "A12", "A13", "A14", "A15", "A16", "B01", "B02", "B03", "B04", "B05", "B06", "B07", "B08", "B09", "B10", "B11", "C01", "C02", "C03", "C04"})
        Me.colBesGruppe.Name = "colBesGruppe"
        Me.colBesGruppe.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colBesGruppe.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colBesGruppe.Width = 50
        '
        'colFamZu
        '
        Me.colFamZu.DataPropertyName = "famZuschlag"
        Me.colFamZu.HeaderText = "Familienzuschlag"
        Me.colFamZu.Items.AddRange(New Object() {"ledig", "verheiratet", "verh. beide im öff. Dienst"})
        Me.colFamZu.Name = "colFamZu"
        Me.colFamZu.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colFamZu.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colFamZu.Width = 160
        '
        'colZulage
        '
        Me.colZulage.DataPropertyName = "zulage"
        Me.colZulage.HeaderText = "Zulage"
        Me.colZulage.Items.AddRange(New Object() {"keine", "Feuerwehrzulage", "Feuerwehrbeamter ohne Feuerwehrzulage"})
        Me.colZulage.Name = "colZulage"
        Me.colZulage.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colZulage.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colZulage.Width = 110
        '
        'colPLRecht
        '
        Me.colPLRecht.DataPropertyName = "Recht"
        Me.colPLRecht.HeaderText = "Recht"
        Me.colPLRecht.Name = "colPLRecht"
        Me.colPLRecht.Visible = False
        '
        'ctxPersonenKopieren
        '
        Me.ctxPersonenKopieren.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ctxPersonenKopieren.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctxCopyMark, Me.ctxPersonenKopie, ToolStripSeparator2, Me.ctxPersonenInsert, ToolStripSeparator3, Me.ctxDeleteMark, Me.ctxPersonenDel})
        Me.ctxPersonenKopieren.Name = "ctxPersonenKopieren"
        Me.ctxPersonenKopieren.Size = New System.Drawing.Size(213, 146)
        '
        'ctxCopyMark
        '
        Me.ctxCopyMark.Image = My.Resources.Resources.Copy
        Me.ctxCopyMark.Name = "ctxCopyMark"
        Me.ctxCopyMark.Size = New System.Drawing.Size(212, 26)
        Me.ctxCopyMark.Text = "markierte Zeilen kopieren"
        '
        'ctxPersonenKopie
        '
        Me.ctxPersonenKopie.Image = My.Resources.Resources.Copy
        Me.ctxPersonenKopie.Name = "ctxPersonenKopie"
        Me.ctxPersonenKopie.Size = New System.Drawing.Size(212, 26)
        Me.ctxPersonenKopie.Text = "Zeilen kopieren"
        '
        'ctxPersonenInsert
        '
        Me.ctxPersonenInsert.Image = My.Resources.Resources.Copy_to
        Me.ctxPersonenInsert.Name = "ctxPersonenInsert"
        Me.ctxPersonenInsert.Size = New System.Drawing.Size(212, 26)
        Me.ctxPersonenInsert.Text = "Zeilen einfügen"
        '
        'ctxDeleteMark
        '
        Me.ctxDeleteMark.Image = My.Resources.Resources.Löschen
        Me.ctxDeleteMark.Name = "ctxDeleteMark"
        Me.ctxDeleteMark.Size = New System.Drawing.Size(212, 26)
        Me.ctxDeleteMark.Text = "markierte Zeilen löschen"
        '
        'ctxPersonenDel
        '
        Me.ctxPersonenDel.Image = My.Resources.Resources.Löschen
        Me.ctxPersonenDel.Name = "ctxPersonenDel"
        Me.ctxPersonenDel.Size = New System.Drawing.Size(212, 26)
        Me.ctxPersonenDel.Text = "alle Zeilen löschen"
        '
        'grdPlanungDynamik
        '
        Me.grdPlanungDynamik.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdPlanungDynamik.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.grdPlanungDynamik.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdPlanungDynamik.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colDYNId, Me.colDYNAnz, Me.colDYNJahr, Me.colDYNAlter, Me.colDYNGeschl, Me.colDYNPersonengruppe, Me.colDYNMandant, Me.colDYNSz, Me.colDYNAR, Me.colDYNIR, Me.colDYNHBL, Me.colDYNSTG, Me.colDYNRecht})
        Me.grdPlanungDynamik.ContextMenuStrip = Me.ctxPersonenKopieren
        Me.grdPlanungDynamik.Location = New System.Drawing.Point(0, 185)
        Me.grdPlanungDynamik.MinimumSize = New System.Drawing.Size(0, 10)
        Me.grdPlanungDynamik.Name = "grdPlanungDynamik"
        Me.grdPlanungDynamik.RowHeadersWidth = 15
        Me.grdPlanungDynamik.Size = New System.Drawing.Size(761, 109)
        Me.grdPlanungDynamik.TabIndex = 308
        Me.grdPlanungDynamik.Tag = "panel"
        '
        'colDYNId
        '
        Me.colDYNId.DataPropertyName = "id"
        Me.colDYNId.HeaderText = "id"
        Me.colDYNId.Name = "colDYNId"
        Me.colDYNId.ReadOnly = True
        Me.colDYNId.Visible = False
        '
        'colDYNAnz
        '
        Me.colDYNAnz.DataPropertyName = "Anzahl"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colDYNAnz.DefaultCellStyle = DataGridViewCellStyle4
        Me.colDYNAnz.HeaderText = "Anzahl"
        Me.colDYNAnz.MaxInputLength = 2
        Me.colDYNAnz.Name = "colDYNAnz"
        Me.colDYNAnz.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colDYNAnz.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colDYNAnz.Width = 50
        '
        'colDYNJahr
        '
        Me.colDYNJahr.DataPropertyName = "jahr"
        Me.colDYNJahr.HeaderText = "Zugangsjahr"
        Me.colDYNJahr.MaxInputLength = 4
        Me.colDYNJahr.Name = "colDYNJahr"
        Me.colDYNJahr.Width = 80
        '
        'colDYNAlter
        '
        Me.colDYNAlter.DataPropertyName = "alterX"
        Me.colDYNAlter.HeaderText = "im Alter"
        Me.colDYNAlter.MaxInputLength = 2
        Me.colDYNAlter.Name = "colDYNAlter"
        Me.colDYNAlter.Width = 60
        '
        'colDYNGeschl
        '
        Me.colDYNGeschl.DataPropertyName = "geschl"
        Me.colDYNGeschl.HeaderText = "Geschl."
        Me.colDYNGeschl.Items.AddRange(New Object() {"M", "W"})
        Me.colDYNGeschl.Name = "colDYNGeschl"
        Me.colDYNGeschl.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colDYNGeschl.Width = 50
        '
        'colDYNPersonengruppe
        '
        Me.colDYNPersonengruppe.DataPropertyName = "personengruppe"
        Me.colDYNPersonengruppe.HeaderText = "Personengruppe"
        Me.colDYNPersonengruppe.Items.AddRange(New Object() {"Aktive(r)", "ehem. Aktive(r)", "Rentner(in)", "Waise", "Waise (lebensl. Zahlung)", "Witwe(r)", "Invalide"})
        Me.colDYNPersonengruppe.Name = "colDYNPersonengruppe"
        '
        'colDYNMandant
        '
        Me.colDYNMandant.DataPropertyName = "mandant"
        Me.colDYNMandant.HeaderText = "Mandant"
        Me.colDYNMandant.Name = "colDYNMandant"
        '
        'colDYNSz
        '
        Me.colDYNSz.DataPropertyName = "sz"
        Me.colDYNSz.HeaderText = "Szenario"
        Me.colDYNSz.Name = "colDYNSz"
        Me.colDYNSz.Visible = False
        '
        'colDYNAR
        '
        Me.colDYNAR.DataPropertyName = "AR"
        Me.colDYNAR.HeaderText = "Altersrente EUR"
        Me.colDYNAR.Name = "colDYNAR"
        '
        'colDYNIR
        '
        Me.colDYNIR.DataPropertyName = "IR"
        Me.colDYNIR.HeaderText = "Invalidenrente %"
        Me.colDYNIR.Name = "colDYNIR"
        '
        'colDYNHBL
        '
        Me.colDYNHBL.DataPropertyName = "HR"
        Me.colDYNHBL.HeaderText = "HBL-Rente %"
        Me.colDYNHBL.Name = "colDYNHBL"
        '
        'colDYNSTG
        '
        Me.colDYNSTG.DataPropertyName = "STG"
        Me.colDYNSTG.HeaderText = "Sterbegeld %"
        Me.colDYNSTG.Name = "colDYNSTG"
        '
        'colDYNRecht
        '
        Me.colDYNRecht.DataPropertyName = "Recht"
        Me.colDYNRecht.HeaderText = "Recht"
        Me.colDYNRecht.Name = "colDYNRecht"
        Me.colDYNRecht.Visible = False
        '
        'pnlPrognose
        '
        Me.pnlPrognose.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlPrognose.BackColor = System.Drawing.SystemColors.ControlLight
        Me.pnlPrognose.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlPrognose.Controls.Add(Me.lblPrognose)
        Me.pnlPrognose.Controls.Add(Me.dgrPrognose)
        Me.pnlPrognose.Controls.Add(Me.cmbVorhPRognosen)
        Me.pnlPrognose.Controls.Add(Label10)
        Me.pnlPrognose.Controls.Add(Label20)
        Me.pnlPrognose.Location = New System.Drawing.Point(0, 300)
        Me.pnlPrognose.Name = "pnlPrognose"
        Me.pnlPrognose.Size = New System.Drawing.Size(764, 221)
        Me.pnlPrognose.TabIndex = 256
        '
        'dgrPrognose
        '
        Me.dgrPrognose.AllowUserToDeleteRows = False
        Me.dgrPrognose.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgrPrognose.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgrPrognose.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.dgrPrognose.ColumnHeadersHeight = 20
        Me.dgrPrognose.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgrPrognose.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cPrognoseId, Me.cProgGueltig, Me.cProgAbBerStichtag, Me.cProgProzent, Me.cProgAktive, Me.cProgLe, Me.cPCase})
        Me.dgrPrognose.ContextMenuStrip = Me.ctxPrognose
        Me.dgrPrognose.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgrPrognose.Location = New System.Drawing.Point(3, 42)
        Me.dgrPrognose.MultiSelect = False
        Me.dgrPrognose.Name = "dgrPrognose"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgrPrognose.RowHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.dgrPrognose.RowHeadersWidth = 15
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.dgrPrognose.RowsDefaultCellStyle = DataGridViewCellStyle12
        Me.dgrPrognose.RowTemplate.Height = 24
        Me.dgrPrognose.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgrPrognose.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgrPrognose.Size = New System.Drawing.Size(552, 100)
        Me.dgrPrognose.TabIndex = 317
        Me.dgrPrognose.Tag = "Panel"
        '
        'cPrognoseId
        '
        Me.cPrognoseId.DataPropertyName = "id"
        Me.cPrognoseId.HeaderText = "id"
        Me.cPrognoseId.Name = "cPrognoseId"
        Me.cPrognoseId.ReadOnly = True
        Me.cPrognoseId.Visible = False
        Me.cPrognoseId.Width = 40
        '
        'cProgGueltig
        '
        Me.cProgGueltig.DataPropertyName = "stichtag"
        DataGridViewCellStyle10.Format = "d"
        DataGridViewCellStyle10.NullValue = Nothing
        Me.cProgGueltig.DefaultCellStyle = DataGridViewCellStyle10
        Me.cProgGueltig.HeaderText = "Stichtag gültig"
        Me.cProgGueltig.MaxInputLength = 10
        Me.cProgGueltig.MinimumWidth = 90
        Me.cProgGueltig.Name = "cProgGueltig"
        Me.cProgGueltig.Width = 90
        '
        'cProgAbBerStichtag
        '
        Me.cProgAbBerStichtag.HeaderText = "Anwenden ab Stichtag"
        Me.cProgAbBerStichtag.Name = "cProgAbBerStichtag"
        Me.cProgAbBerStichtag.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.cProgAbBerStichtag.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.cProgAbBerStichtag.Width = 130
        '
        'cProgProzent
        '
        Me.cProgProzent.DataPropertyName = "wert"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.Format = "N2"
        DataGridViewCellStyle13.NullValue = Nothing
        Me.cProgProzent.DefaultCellStyle = DataGridViewCellStyle13
        Me.cProgProzent.HeaderText = "Erhöhung %"
        Me.cProgProzent.MaxInputLength = 10
        Me.cProgProzent.Name = "cProgProzent"
        Me.cProgProzent.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.cProgProzent.Width = 73
        '
        'cProgAktive
        '
        Me.cProgAktive.HeaderText = "Aktive"
        Me.cProgAktive.Name = "cProgAktive"
        Me.cProgAktive.ToolTipText = "Erhöhung gilt für Aktive"
        Me.cProgAktive.Width = 43
        '
        'cProgLe
        '
        Me.cProgLe.HeaderText = "Versorgungsempfänger"
        Me.cProgLe.Name = "cProgLe"
        Me.cProgLe.ToolTipText = "Erhöhung gilt für Versorgungsempfänger"
        Me.cProgLe.Width = 135
        '
        'cPCase
        '
        Me.cPCase.HeaderText = "cPCase"
        Me.cPCase.Name = "cPCase"
        Me.cPCase.Visible = False
        '
        'ctxPrognose
        '
        Me.ctxPrognose.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ctxPrognose.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuProgAlleDelete, Me.mnuProgDelete})
        Me.ctxPrognose.Name = "ctxPrognose"
        Me.ctxPrognose.Size = New System.Drawing.Size(224, 48)
        '
        'mnuProgAlleDelete
        '
        Me.mnuProgAlleDelete.Name = "mnuProgAlleDelete"
        Me.mnuProgAlleDelete.Size = New System.Drawing.Size(223, 22)
        Me.mnuProgAlleDelete.Text = "alle Erhöhungen löschen"
        '
        'mnuProgDelete
        '
        Me.mnuProgDelete.Name = "mnuProgDelete"
        Me.mnuProgDelete.Size = New System.Drawing.Size(223, 22)
        Me.mnuProgDelete.Text = "markierte Erhöhung löschen"
        '
        'cmbVorhPRognosen
        '
        Me.cmbVorhPRognosen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVorhPRognosen.FormattingEnabled = True
        Me.cmbVorhPRognosen.Location = New System.Drawing.Point(6, 180)
        Me.cmbVorhPRognosen.Name = "cmbVorhPRognosen"
        Me.cmbVorhPRognosen.Size = New System.Drawing.Size(233, 21)
        Me.cmbVorhPRognosen.TabIndex = 315
        '
        'lblAutoScrollbisHier
        '
        Me.lblAutoScrollbisHier.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAutoScrollbisHier.AutoSize = True
        Me.lblAutoScrollbisHier.BackColor = System.Drawing.Color.Transparent
        Me.lblAutoScrollbisHier.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAutoScrollbisHier.Location = New System.Drawing.Point(1062, 533)
        Me.lblAutoScrollbisHier.Name = "lblAutoScrollbisHier"
        Me.lblAutoScrollbisHier.Size = New System.Drawing.Size(10, 13)
        Me.lblAutoScrollbisHier.TabIndex = 310
        Me.lblAutoScrollbisHier.Tag = "PanelLabel"
        Me.lblAutoScrollbisHier.Text = " "
        Me.lblAutoScrollbisHier.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tabWC
        '
        Me.tabWC.BackColor = System.Drawing.Color.Gray
        Me.tabWC.Location = New System.Drawing.Point(4, 22)
        Me.tabWC.Name = "tabWC"
        Me.tabWC.Padding = New System.Windows.Forms.Padding(3)
        Me.tabWC.Size = New System.Drawing.Size(1367, 593)
        Me.tabWC.TabIndex = 1
        Me.tabWC.Text = "Szenario 2"
        Me.tabWC.UseVisualStyleBackColor = True
        '
        'tabRC
        '
        Me.tabRC.BackColor = System.Drawing.Color.Gray
        Me.tabRC.Location = New System.Drawing.Point(4, 22)
        Me.tabRC.Name = "tabRC"
        Me.tabRC.Padding = New System.Windows.Forms.Padding(3)
        Me.tabRC.Size = New System.Drawing.Size(1367, 593)
        Me.tabRC.TabIndex = 2
        Me.tabRC.Text = "Szenario 3"
        Me.tabRC.UseVisualStyleBackColor = True
        '
        'tabCRX
        '
        Me.tabCRX.BackColor = System.Drawing.Color.Gray
        Me.tabCRX.Controls.Add(Me.cmdDebugNeuAuswerten)
        Me.tabCRX.Controls.Add(Me.cmdCRXCancel)
        Me.tabCRX.Controls.Add(Me.viewer)
        Me.tabCRX.Location = New System.Drawing.Point(4, 22)
        Me.tabCRX.Name = "tabCRX"
        Me.tabCRX.Padding = New System.Windows.Forms.Padding(3)
        Me.tabCRX.Size = New System.Drawing.Size(1376, 741)
        Me.tabCRX.TabIndex = 12
        Me.tabCRX.Text = "CRX"
        '
        'viewer
        '
        Me.viewer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.viewer.Location = New System.Drawing.Point(3, 3)
        Me.viewer.Name = "viewer"
        Me.viewer.Size = New System.Drawing.Size(1370, 735)
        Me.viewer.TabIndex = 278
        '
        'HPRP01
        '
        Me.HPRP01.NeedRefresh = False
        Me.HPRP01.ReportResourceString = resources.GetString("HPRP01.ReportResourceString")
        Me.HPRP01.Tag = Nothing
        '
        'HPRP02
        '
        Me.HPRP02.NeedRefresh = False
        Me.HPRP02.ReportResourceString = resources.GetString("HPRP02.ReportResourceString")
        Me.HPRP02.Tag = Nothing
        '
        'HPRP03
        '
        Me.HPRP03.NeedRefresh = False
        Me.HPRP03.ReportResourceString = resources.GetString("HPRP03.ReportResourceString")
        Me.HPRP03.Tag = Nothing
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'mnuProgramm
        '
        mnuProgramm.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {mnuBeenden})
        mnuProgramm.Name = "mnuProgramm"
        mnuProgramm.Size = New System.Drawing.Size(76, 20)
        mnuProgramm.Text = "&Programm"
        '
        'mnuBeenden
        '
        mnuBeenden.Image = My.Resources.Resources._exit
        mnuBeenden.Name = "mnuBeenden"
        mnuBeenden.Size = New System.Drawing.Size(124, 26)
        mnuBeenden.Text = "&Beenden"
        AddHandler mnuBeenden.Click, AddressOf Me.mnuBeenden_Click
        '
        'Label47
        '
        Label47.CausesValidation = False
        Label47.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label47.Location = New System.Drawing.Point(21, 34)
        Label47.Name = "Label47"
        Label47.Size = New System.Drawing.Size(325, 21)
        Label47.TabIndex = 48
        Label47.Text = "Bestandsdaten"
        '
        'Label4
        '
        Label4.Location = New System.Drawing.Point(16, 20)
        Label4.Name = "Label4"
        Label4.Size = New System.Drawing.Size(113, 18)
        Label4.TabIndex = 305
        Label4.Text = "Szenario 1"
        Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Label5.Location = New System.Drawing.Point(16, 74)
        Label5.Name = "Label5"
        Label5.Size = New System.Drawing.Size(113, 18)
        Label5.TabIndex = 307
        Label5.Text = "Szenario 3"
        Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Label6.Location = New System.Drawing.Point(16, 47)
        Label6.Name = "Label6"
        Label6.Size = New System.Drawing.Size(113, 18)
        Label6.TabIndex = 309
        Label6.Text = "Szenario 2"
        Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Label7.AutoSize = True
        Label7.BackColor = System.Drawing.Color.Gold
        Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label7.Location = New System.Drawing.Point(6, 1)
        Label7.Name = "Label7"
        Label7.Size = New System.Drawing.Size(56, 13)
        Label7.TabIndex = 259
        Label7.Tag = "PanelLabel"
        Label7.Text = "Szenario"
        Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label100
        '
        Label100.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label100.Location = New System.Drawing.Point(206, 123)
        Label100.Name = "Label100"
        Label100.Size = New System.Drawing.Size(52, 21)
        Label100.TabIndex = 119
        Label100.Text = "%"
        Label100.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label101
        '
        Label101.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label101.Location = New System.Drawing.Point(18, 122)
        Label101.Name = "Label101"
        Label101.Size = New System.Drawing.Size(107, 20)
        Label101.TabIndex = 118
        Label101.Text = "Rententrend"
        Label101.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label85
        '
        Label85.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label85.Location = New System.Drawing.Point(206, 100)
        Label85.Name = "Label85"
        Label85.Size = New System.Drawing.Size(52, 21)
        Label85.TabIndex = 117
        Label85.Text = "%"
        Label85.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label77
        '
        Label77.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label77.Location = New System.Drawing.Point(18, 99)
        Label77.Name = "Label77"
        Label77.Size = New System.Drawing.Size(145, 20)
        Label77.TabIndex = 116
        Label77.Text = "Gehaltstrend"
        Label77.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label144
        '
        Label144.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label144.Location = New System.Drawing.Point(208, 62)
        Label144.Name = "Label144"
        Label144.Size = New System.Drawing.Size(52, 21)
        Label144.TabIndex = 114
        Label144.Text = "%"
        Label144.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label143
        '
        Label143.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label143.Location = New System.Drawing.Point(21, 62)
        Label143.Name = "Label143"
        Label143.Size = New System.Drawing.Size(159, 20)
        Label143.TabIndex = 73
        Label143.Text = "Fluktuationswahrscheinlichkeit"
        Label143.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label89
        '
        Label89.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label89.Location = New System.Drawing.Point(21, 36)
        Label89.Name = "Label89"
        Label89.Size = New System.Drawing.Size(145, 20)
        Label89.TabIndex = 71
        Label89.Text = "Höchstalter Fluktuation"
        Label89.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Label15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label15.Location = New System.Drawing.Point(79, -1)
        Label15.Name = "Label15"
        Label15.Size = New System.Drawing.Size(113, 18)
        Label15.TabIndex = 310
        Label15.Text = "Benennung"
        Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Label2.Location = New System.Drawing.Point(21, 50)
        Label2.Name = "Label2"
        Label2.Size = New System.Drawing.Size(459, 30)
        Label2.TabIndex = 314
        Label2.Text = "Die angegebene Datenbank dient als Basis der Szenarien"
        '
        'Label19
        '
        Label19.Location = New System.Drawing.Point(18, 15)
        Label19.Name = "Label19"
        Label19.Size = New System.Drawing.Size(259, 36)
        Label19.TabIndex = 306
        Label19.Text = "Hier können abweichende Rechengrundlagen angegeben werden"
        '
        'Label20
        '
        Label20.Location = New System.Drawing.Point(1, 16)
        Label20.Name = "Label20"
        Label20.Size = New System.Drawing.Size(668, 43)
        Label20.TabIndex = 307
        Label20.Text = "Es können gezielte Erhöhungen angegeben werden." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Diese sind nicht mit dem Gehaltstrend z" &
    "u verwechseln!"
        '
        'Label21
        '
        Label21.Location = New System.Drawing.Point(12, 11)
        Label21.Name = "Label21"
        Label21.Size = New System.Drawing.Size(258, 69)
        Label21.TabIndex = 307
        Label21.Text = "Zukünftig zu erwartende Zugänge zum Bestand werden in einem eigenen Mandanten ange" &
    "legt." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Werden die allgemeinen Vorgaben nicht ausgefüllt, gelten weiterhin die Angaben in den " &
    "Rechengrundlagen."
        '
        'ToolStripSeparator1
        '
        ToolStripSeparator1.Name = "ToolStripSeparator1"
        ToolStripSeparator1.Size = New System.Drawing.Size(174, 6)
        '
        'Label10
        '
        Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label10.Location = New System.Drawing.Point(3, 145)
        Label10.Name = "Label10"
        Label10.Size = New System.Drawing.Size(236, 33)
        Label10.TabIndex = 316
        Label10.Text = "Bereits vorhandene Prognoseerhöhungen aus der Bestandsdatenbank sollen"
        Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripSeparator2
        '
        ToolStripSeparator2.Name = "ToolStripSeparator2"
        ToolStripSeparator2.Size = New System.Drawing.Size(209, 6)
        '
        'lblRgBundesland
        '
        lblRgBundesland.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblRgBundesland.Location = New System.Drawing.Point(15, 35)
        lblRgBundesland.Name = "lblRgBundesland"
        lblRgBundesland.Size = New System.Drawing.Size(148, 20)
        lblRgBundesland.TabIndex = 69
        lblRgBundesland.Text = "Bundesland"
        lblRgBundesland.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label145
        '
        Label145.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Label145.Location = New System.Drawing.Point(15, 60)
        Label145.Name = "Label145"
        Label145.Size = New System.Drawing.Size(150, 20)
        Label145.TabIndex = 118
        Label145.Tag = ""
        Label145.Text = "Besoldungstabelle"
        Label145.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripSeparator3
        '
        ToolStripSeparator3.Name = "ToolStripSeparator3"
        ToolStripSeparator3.Size = New System.Drawing.Size(209, 6)
        '
        'ToolStripSeparator4
        '
        ToolStripSeparator4.Name = "ToolStripSeparator4"
        ToolStripSeparator4.Size = New System.Drawing.Size(174, 6)
        '
        'Label3
        '
        Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label3.Location = New System.Drawing.Point(18, 50)
        Label3.Name = "Label3"
        Label3.Size = New System.Drawing.Size(148, 20)
        Label3.TabIndex = 309
        Label3.Text = "Bewertungsverfahren"
        Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmBestand
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1396, 819)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.tabControl1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimumSize = New System.Drawing.Size(850, 590)
        Me.Name = "frmBestand"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "HPR 6 Planungsbaustein"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.tabControl1.ResumeLayout(False)
        Me.tabPersonenDaten.ResumeLayout(False)
        Me.pnlButtons.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.tabSzenarien.ResumeLayout(False)
        Me.tabBC.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.pnlBesTab.ResumeLayout(False)
        Me.pnlRG.ResumeLayout(False)
        Me.pnlRG.PerformLayout()
        Me.pnlRGAltersVerschiebung.ResumeLayout(False)
        Me.pnlRGAltersVerschiebung.PerformLayout()
        Me.pnlRgFluktuation.ResumeLayout(False)
        Me.pnlRgFluktuation.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.pnlZugang.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        CType(Me.grdPlanungBeamt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctxPersonenKopieren.ResumeLayout(False)
        CType(Me.grdPlanungDynamik, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlPrognose.ResumeLayout(False)
        Me.pnlPrognose.PerformLayout()
        CType(Me.dgrPrognose, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctxPrognose.ResumeLayout(False)
        Me.tabCRX.ResumeLayout(False)
        CType(Me.HPRP01, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HPRP02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HPRP03, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
