Partial Class OrdiniCompilazione
    Inherits System.Windows.Forms.UserControl

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._tabCompilazione = New System.Windows.Forms.TabControl()
        Me._pgIntestazione = New System.Windows.Forms.TabPage()
        Me._gridIntestazioni = New ElriTor.DataGridPlus()
        Me._grbTempistica = New System.Windows.Forms.GroupBox()
        Me._lblDataRicezione = New System.Windows.Forms.Label()
        Me._dtpDataCreazione = New System.Windows.Forms.DateTimePicker()
        Me._dtpDataRicezione = New System.Windows.Forms.DateTimePicker()
        Me._lblDataCreazione = New System.Windows.Forms.Label()
        Me._gbEmittente = New System.Windows.Forms.GroupBox()
        Me._cmbAzienda = New System.Windows.Forms.ComboBox()
        Me._lblAzienda = New System.Windows.Forms.Label()
        Me._gbInfoFornitori = New System.Windows.Forms.GroupBox()
        Me._cmbPagamenti = New System.Windows.Forms.ComboBox()
        Me._lblTipologiaPagamento = New System.Windows.Forms.Label()
        Me._gbIntestazioneOrdini = New System.Windows.Forms.GroupBox()
        Me._txtNOrdPrec = New System.Windows.Forms.TextBox()
        Me._lblNumOrdPrec = New System.Windows.Forms.Label()
        Me._txtNOrd = New System.Windows.Forms.TextBox()
        Me._txtDenFornitore = New System.Windows.Forms.TextBox()
        Me._lblDenominazione = New System.Windows.Forms.Label()
        Me._lblNumOrdine = New System.Windows.Forms.Label()
        Me._pgInsert = New System.Windows.Forms.TabPage()
        Me._gridUltimiArticoli = New ElriTor.DataGridPlus()
        Me._txtInsertTotOrdine = New System.Windows.Forms.TextBox()
        Me._lblIntertTotOrdine = New System.Windows.Forms.Label()
        Me._gbInfoArt = New System.Windows.Forms.GroupBox()
        Me._txtAgio = New System.Windows.Forms.TextBox()
        Me._lblAGIO = New System.Windows.Forms.Label()
        Me._txtPrzVendita = New System.Windows.Forms.TextBox()
        Me._chkInPromozione = New System.Windows.Forms.CheckBox()
        Me._lblPreUniVendita = New System.Windows.Forms.Label()
        Me._gbInserimentoArt = New System.Windows.Forms.GroupBox()
        Me._lstDenominazioneArticolo = New System.Windows.Forms.ListBox()
        Me._txtDenArticolo = New System.Windows.Forms.TextBox()
        Me._lblDenArticolo = New System.Windows.Forms.Label()
        Me._txtBarcodeArticolo = New System.Windows.Forms.TextBox()
        Me._lstClienti = New System.Windows.Forms.ListBox()
        Me._lstCodiceArtForn = New System.Windows.Forms.ListBox()
        Me._cmbClienti = New System.Windows.Forms.ComboBox()
        Me._lblCliente = New System.Windows.Forms.Label()
        Me._cmbUnita = New System.Windows.Forms.ComboBox()
        Me._lblUdm = New System.Windows.Forms.Label()
        Me._txtQta = New System.Windows.Forms.TextBox()
        Me._lblQta = New System.Windows.Forms.Label()
        Me._txtPrzTot = New System.Windows.Forms.TextBox()
        Me._lblPreTot = New System.Windows.Forms.Label()
        Me._txtPrzAcq = New System.Windows.Forms.TextBox()
        Me._lblPreUni = New System.Windows.Forms.Label()
        Me._lblCodiceBarre = New System.Windows.Forms.Label()
        Me._txtCodArtForn = New System.Windows.Forms.TextBox()
        Me._lblCodice = New System.Windows.Forms.Label()
        Me._cmbInsertOrdineSelezionato = New System.Windows.Forms.ComboBox()
        Me._gbGiacenzeArt = New System.Windows.Forms.GroupBox()
        Me._txtGiacPezziSingoli = New System.Windows.Forms.TextBox()
        Me._txtGiacConfezioni = New System.Windows.Forms.TextBox()
        Me._txtGiacInUdmRiord = New System.Windows.Forms.TextBox()
        Me._txtUdmRiordino = New System.Windows.Forms.TextBox()
        Me._lblGiacenze = New System.Windows.Forms.Label()
        Me._gbPrzFornAlternativo = New System.Windows.Forms.GroupBox()
        Me._gridFornitoreAlternativo = New ElriTor.DataGridPlus()
        Me._bnCreaOrdineAlternativo = New System.Windows.Forms.Button()
        Me._gbTotQtaArt = New System.Windows.Forms.GroupBox()
        Me._txtTotArticolo = New System.Windows.Forms.TextBox()
        Me._lblInsertOrdine = New System.Windows.Forms.Label()
        Me._pgLista = New System.Windows.Forms.TabPage()
        Me._gridLista = New ElriTor.DataGridPlus()
        Me._txtListaTotOrdine = New System.Windows.Forms.TextBox()
        Me._lblListaTotOrdine = New System.Windows.Forms.Label()
        Me._cmbListaOrdineSelezionato = New System.Windows.Forms.ComboBox()
        Me._lblListaOrdineSel = New System.Windows.Forms.Label()
        Me._pgTotali = New System.Windows.Forms.TabPage()
        Me._txtTotaliTotOrdine = New System.Windows.Forms.TextBox()
        Me._lblTotaliTotOrdine = New System.Windows.Forms.Label()
        Me._cmbTotaliOrdineSelezionato = New System.Windows.Forms.ComboBox()
        Me._lblTotaliOrdineSel = New System.Windows.Forms.Label()
        Me._gbTotaliDettaglio = New System.Windows.Forms.GroupBox()
        Me._txtTotaleLordoOrdine = New System.Windows.Forms.TextBox()
        Me._txtTotaleVenti = New System.Windows.Forms.TextBox()
        Me._txtTotaleDieci = New System.Windows.Forms.TextBox()
        Me._txtTotaleQuattro = New System.Windows.Forms.TextBox()
        Me._txtTotaleEsente = New System.Windows.Forms.TextBox()
        Me._lblTotaliLordo = New System.Windows.Forms.Label()
        Me._lblTotaliTotaleEsente = New System.Windows.Forms.Label()
        Me._lblTotaliTotaleQuattro = New System.Windows.Forms.Label()
        Me._lblTotaliTotaleDieci = New System.Windows.Forms.Label()
        Me._lblTotaliTotaleVenti = New System.Windows.Forms.Label()
        Me._txtTotaleIva = New System.Windows.Forms.TextBox()
        Me._lblTotaliIva = New System.Windows.Forms.Label()
        Me._txtIvaVenti = New System.Windows.Forms.TextBox()
        Me._txtIvaDieci = New System.Windows.Forms.TextBox()
        Me._txtIvaQuattro = New System.Windows.Forms.TextBox()
        Me._txtIvaEsente = New System.Windows.Forms.TextBox()
        Me._lblTotaliIvaEsente = New System.Windows.Forms.Label()
        Me._lblTotaliIvaQuattro = New System.Windows.Forms.Label()
        Me._lblTotaliIvaDieci = New System.Windows.Forms.Label()
        Me._lblTotaliIvaVenti = New System.Windows.Forms.Label()
        Me._txtTotaleImponibile = New System.Windows.Forms.TextBox()
        Me._lblTotaliImponibile = New System.Windows.Forms.Label()
        Me._txtImponibileVenti = New System.Windows.Forms.TextBox()
        Me._txtImponibileDieci = New System.Windows.Forms.TextBox()
        Me._txtImponibileQuattro = New System.Windows.Forms.TextBox()
        Me._txtImponibileEsente = New System.Windows.Forms.TextBox()
        Me._lblTotaliImpEsente = New System.Windows.Forms.Label()
        Me._lblTotaliImpQuattro = New System.Windows.Forms.Label()
        Me._lblTotaliImpDieci = New System.Windows.Forms.Label()
        Me._lblTotaliImpVenti = New System.Windows.Forms.Label()
        Me._gbTotaliInfoOrdine = New System.Windows.Forms.GroupBox()
        Me._lblTotaliLordoPrzVen = New System.Windows.Forms.Label()
        Me._txtTotPrezzoVendite = New System.Windows.Forms.TextBox()
        Me._lblTotaliNumArticoli = New System.Windows.Forms.Label()
        Me._txtTotArticoliOrdine = New System.Windows.Forms.TextBox()
        Me._txtTipoPagamentoOrdine = New System.Windows.Forms.TextBox()
        Me._lblTotaliPagamento = New System.Windows.Forms.Label()
        Me._gbTotaliStampe = New System.Windows.Forms.GroupBox()
        Me._bnU88Pat = New System.Windows.Forms.Button()
        Me._bn_valori_bollati = New System.Windows.Forms.Button()
        Me._chk_urgente = New System.Windows.Forms.CheckBox()
        Me._lbl_n_conf = New System.Windows.Forms.Label()
        Me._txt_tot_conf = New System.Windows.Forms.TextBox()
        Me._bnStampaReportTabacchi = New System.Windows.Forms.Button()
        Me._bnU88DataFax = New System.Windows.Forms.Button()
        Me._bnStampaReport = New System.Windows.Forms.Button()
        Me._tabCompilazione.SuspendLayout()
        Me._pgIntestazione.SuspendLayout()
        CType(Me._gridIntestazioni, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._grbTempistica.SuspendLayout()
        Me._gbEmittente.SuspendLayout()
        Me._gbInfoFornitori.SuspendLayout()
        Me._gbIntestazioneOrdini.SuspendLayout()
        Me._pgInsert.SuspendLayout()
        CType(Me._gridUltimiArticoli, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._gbInfoArt.SuspendLayout()
        Me._gbInserimentoArt.SuspendLayout()
        Me._gbGiacenzeArt.SuspendLayout()
        Me._gbPrzFornAlternativo.SuspendLayout()
        CType(Me._gridFornitoreAlternativo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._gbTotQtaArt.SuspendLayout()
        Me._pgLista.SuspendLayout()
        CType(Me._gridLista, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._pgTotali.SuspendLayout()
        Me._gbTotaliDettaglio.SuspendLayout()
        Me._gbTotaliInfoOrdine.SuspendLayout()
        Me._gbTotaliStampe.SuspendLayout()
        Me.SuspendLayout()
        '
        '_tabCompilazione
        '
        Me._tabCompilazione.Controls.Add(Me._pgIntestazione)
        Me._tabCompilazione.Controls.Add(Me._pgInsert)
        Me._tabCompilazione.Controls.Add(Me._pgLista)
        Me._tabCompilazione.Controls.Add(Me._pgTotali)
        Me._tabCompilazione.ImeMode = System.Windows.Forms.ImeMode.AlphaFull
        Me._tabCompilazione.ItemSize = New System.Drawing.Size(259, 22)
        Me._tabCompilazione.Location = New System.Drawing.Point(4, 4)
        Me._tabCompilazione.Name = "_tabCompilazione"
        Me._tabCompilazione.Padding = New System.Drawing.Point(42, 5)
        Me._tabCompilazione.SelectedIndex = 0
        Me._tabCompilazione.ShowToolTips = True
        Me._tabCompilazione.Size = New System.Drawing.Size(739, 517)
        Me._tabCompilazione.TabIndex = 0
        '
        '_pgIntestazione
        '
        Me._pgIntestazione.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._pgIntestazione.Controls.Add(Me._gridIntestazioni)
        Me._pgIntestazione.Controls.Add(Me._grbTempistica)
        Me._pgIntestazione.Controls.Add(Me._gbEmittente)
        Me._pgIntestazione.Controls.Add(Me._gbInfoFornitori)
        Me._pgIntestazione.Controls.Add(Me._gbIntestazioneOrdini)
        Me._pgIntestazione.Location = New System.Drawing.Point(4, 26)
        Me._pgIntestazione.Name = "_pgIntestazione"
        Me._pgIntestazione.Padding = New System.Windows.Forms.Padding(3)
        Me._pgIntestazione.Size = New System.Drawing.Size(731, 487)
        Me._pgIntestazione.TabIndex = 0
        Me._pgIntestazione.Text = "INTESTAZIONE"
        '
        '_gridIntestazioni
        '
        Me._gridIntestazioni.CaptionVisible = False
        Me._gridIntestazioni.DataMember = ""
        Me._gridIntestazioni.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me._gridIntestazioni.Location = New System.Drawing.Point(15, 14)
        Me._gridIntestazioni.Name = "_gridIntestazioni"
        Me._gridIntestazioni.ReadOnly = True
        Me._gridIntestazioni.Size = New System.Drawing.Size(596, 329)
        Me._gridIntestazioni.TabIndex = 19
        '
        '_grbTempistica
        '
        Me._grbTempistica.Controls.Add(Me._lblDataRicezione)
        Me._grbTempistica.Controls.Add(Me._dtpDataCreazione)
        Me._grbTempistica.Controls.Add(Me._dtpDataRicezione)
        Me._grbTempistica.Controls.Add(Me._lblDataCreazione)
        Me._grbTempistica.ForeColor = System.Drawing.Color.White
        Me._grbTempistica.Location = New System.Drawing.Point(500, 349)
        Me._grbTempistica.Name = "_grbTempistica"
        Me._grbTempistica.Size = New System.Drawing.Size(225, 126)
        Me._grbTempistica.TabIndex = 18
        Me._grbTempistica.TabStop = False
        Me._grbTempistica.Text = "Tempistica"
        '
        '_lblDataRicezione
        '
        Me._lblDataRicezione.ForeColor = System.Drawing.Color.White
        Me._lblDataRicezione.Location = New System.Drawing.Point(11, 72)
        Me._lblDataRicezione.Name = "_lblDataRicezione"
        Me._lblDataRicezione.Size = New System.Drawing.Size(100, 20)
        Me._lblDataRicezione.TabIndex = 18
        Me._lblDataRicezione.Text = "Data Ricezione"
        '
        '_dtpDataCreazione
        '
        Me._dtpDataCreazione.Location = New System.Drawing.Point(14, 33)
        Me._dtpDataCreazione.Name = "_dtpDataCreazione"
        Me._dtpDataCreazione.Size = New System.Drawing.Size(200, 20)
        Me._dtpDataCreazione.TabIndex = 10
        '
        '_dtpDataRicezione
        '
        Me._dtpDataRicezione.Location = New System.Drawing.Point(14, 93)
        Me._dtpDataRicezione.Name = "_dtpDataRicezione"
        Me._dtpDataRicezione.Size = New System.Drawing.Size(200, 20)
        Me._dtpDataRicezione.TabIndex = 17
        '
        '_lblDataCreazione
        '
        Me._lblDataCreazione.ForeColor = System.Drawing.Color.White
        Me._lblDataCreazione.Location = New System.Drawing.Point(11, 16)
        Me._lblDataCreazione.Name = "_lblDataCreazione"
        Me._lblDataCreazione.Size = New System.Drawing.Size(100, 20)
        Me._lblDataCreazione.TabIndex = 9
        Me._lblDataCreazione.Text = "Data Creazione"
        '
        '_gbEmittente
        '
        Me._gbEmittente.Controls.Add(Me._cmbAzienda)
        Me._gbEmittente.Controls.Add(Me._lblAzienda)
        Me._gbEmittente.ForeColor = System.Drawing.Color.White
        Me._gbEmittente.Location = New System.Drawing.Point(315, 421)
        Me._gbEmittente.Name = "_gbEmittente"
        Me._gbEmittente.Size = New System.Drawing.Size(179, 54)
        Me._gbEmittente.TabIndex = 14
        Me._gbEmittente.TabStop = False
        Me._gbEmittente.Text = "Emittente"
        '
        '_cmbAzienda
        '
        Me._cmbAzienda.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbAzienda.FormattingEnabled = True
        Me._cmbAzienda.Location = New System.Drawing.Point(63, 21)
        Me._cmbAzienda.Name = "_cmbAzienda"
        Me._cmbAzienda.Size = New System.Drawing.Size(105, 21)
        Me._cmbAzienda.TabIndex = 16
        '
        '_lblAzienda
        '
        Me._lblAzienda.ForeColor = System.Drawing.Color.White
        Me._lblAzienda.Location = New System.Drawing.Point(12, 24)
        Me._lblAzienda.Name = "_lblAzienda"
        Me._lblAzienda.Size = New System.Drawing.Size(50, 20)
        Me._lblAzienda.TabIndex = 15
        Me._lblAzienda.Text = "Azienda"
        '
        '_gbInfoFornitori
        '
        Me._gbInfoFornitori.Controls.Add(Me._cmbPagamenti)
        Me._gbInfoFornitori.Controls.Add(Me._lblTipologiaPagamento)
        Me._gbInfoFornitori.ForeColor = System.Drawing.Color.White
        Me._gbInfoFornitori.Location = New System.Drawing.Point(15, 421)
        Me._gbInfoFornitori.Name = "_gbInfoFornitori"
        Me._gbInfoFornitori.Size = New System.Drawing.Size(294, 54)
        Me._gbInfoFornitori.TabIndex = 11
        Me._gbInfoFornitori.TabStop = False
        Me._gbInfoFornitori.Text = "Info Aggiuntive Fornitore"
        '
        '_cmbPagamenti
        '
        Me._cmbPagamenti.FormattingEnabled = True
        Me._cmbPagamenti.Location = New System.Drawing.Point(78, 21)
        Me._cmbPagamenti.Name = "_cmbPagamenti"
        Me._cmbPagamenti.Size = New System.Drawing.Size(200, 21)
        Me._cmbPagamenti.TabIndex = 13
        Me._cmbPagamenti.Text = "PAGAMENTO GENERICO"
        '
        '_lblTipologiaPagamento
        '
        Me._lblTipologiaPagamento.ForeColor = System.Drawing.Color.White
        Me._lblTipologiaPagamento.Location = New System.Drawing.Point(11, 24)
        Me._lblTipologiaPagamento.Name = "_lblTipologiaPagamento"
        Me._lblTipologiaPagamento.Size = New System.Drawing.Size(50, 20)
        Me._lblTipologiaPagamento.TabIndex = 12
        Me._lblTipologiaPagamento.Text = "Tipologia Pagamento"
        '
        '_gbIntestazioneOrdini
        '
        Me._gbIntestazioneOrdini.Controls.Add(Me._txtNOrdPrec)
        Me._gbIntestazioneOrdini.Controls.Add(Me._lblNumOrdPrec)
        Me._gbIntestazioneOrdini.Controls.Add(Me._txtNOrd)
        Me._gbIntestazioneOrdini.Controls.Add(Me._txtDenFornitore)
        Me._gbIntestazioneOrdini.Controls.Add(Me._lblDenominazione)
        Me._gbIntestazioneOrdini.Controls.Add(Me._lblNumOrdine)
        Me._gbIntestazioneOrdini.ForeColor = System.Drawing.Color.White
        Me._gbIntestazioneOrdini.Location = New System.Drawing.Point(15, 349)
        Me._gbIntestazioneOrdini.Name = "_gbIntestazioneOrdini"
        Me._gbIntestazioneOrdini.Size = New System.Drawing.Size(479, 66)
        Me._gbIntestazioneOrdini.TabIndex = 2
        Me._gbIntestazioneOrdini.TabStop = False
        Me._gbIntestazioneOrdini.Text = "Inserimento Intestazione Ordine"
        '
        '_txtNOrdPrec
        '
        Me._txtNOrdPrec.Location = New System.Drawing.Point(12, 34)
        Me._txtNOrdPrec.MaxLength = 100
        Me._txtNOrdPrec.Name = "_txtNOrdPrec"
        Me._txtNOrdPrec.Size = New System.Drawing.Size(50, 20)
        Me._txtNOrdPrec.TabIndex = 4
        '
        '_lblNumOrdPrec
        '
        Me._lblNumOrdPrec.ForeColor = System.Drawing.Color.White
        Me._lblNumOrdPrec.Location = New System.Drawing.Point(10, 17)
        Me._lblNumOrdPrec.Name = "_lblNumOrdPrec"
        Me._lblNumOrdPrec.Size = New System.Drawing.Size(100, 20)
        Me._lblNumOrdPrec.TabIndex = 3
        Me._lblNumOrdPrec.Text = "N. Ordine Prec."
        '
        '_txtNOrd
        '
        Me._txtNOrd.Location = New System.Drawing.Point(118, 34)
        Me._txtNOrd.MaxLength = 100
        Me._txtNOrd.Name = "_txtNOrd"
        Me._txtNOrd.Size = New System.Drawing.Size(50, 20)
        Me._txtNOrd.TabIndex = 6
        '
        '_txtDenFornitore
        '
        Me._txtDenFornitore.Location = New System.Drawing.Point(221, 34)
        Me._txtDenFornitore.MaxLength = 100
        Me._txtDenFornitore.Name = "_txtDenFornitore"
        Me._txtDenFornitore.Size = New System.Drawing.Size(250, 20)
        Me._txtDenFornitore.TabIndex = 8
        '
        '_lblDenominazione
        '
        Me._lblDenominazione.ForeColor = System.Drawing.Color.White
        Me._lblDenominazione.Location = New System.Drawing.Point(219, 17)
        Me._lblDenominazione.Name = "_lblDenominazione"
        Me._lblDenominazione.Size = New System.Drawing.Size(229, 20)
        Me._lblDenominazione.TabIndex = 7
        Me._lblDenominazione.Text = "Denominazione"
        '
        '_lblNumOrdine
        '
        Me._lblNumOrdine.ForeColor = System.Drawing.Color.White
        Me._lblNumOrdine.Location = New System.Drawing.Point(116, 17)
        Me._lblNumOrdine.Name = "_lblNumOrdine"
        Me._lblNumOrdine.Size = New System.Drawing.Size(100, 20)
        Me._lblNumOrdine.TabIndex = 5
        Me._lblNumOrdine.Text = "Numero Ordine"
        '
        '_pgInsert
        '
        Me._pgInsert.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._pgInsert.Controls.Add(Me._gridUltimiArticoli)
        Me._pgInsert.Controls.Add(Me._txtInsertTotOrdine)
        Me._pgInsert.Controls.Add(Me._lblIntertTotOrdine)
        Me._pgInsert.Controls.Add(Me._gbInfoArt)
        Me._pgInsert.Controls.Add(Me._gbInserimentoArt)
        Me._pgInsert.Controls.Add(Me._cmbInsertOrdineSelezionato)
        Me._pgInsert.Controls.Add(Me._gbGiacenzeArt)
        Me._pgInsert.Controls.Add(Me._gbPrzFornAlternativo)
        Me._pgInsert.Controls.Add(Me._gbTotQtaArt)
        Me._pgInsert.Controls.Add(Me._lblInsertOrdine)
        Me._pgInsert.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._pgInsert.Location = New System.Drawing.Point(4, 26)
        Me._pgInsert.Name = "_pgInsert"
        Me._pgInsert.Size = New System.Drawing.Size(731, 487)
        Me._pgInsert.TabIndex = 3
        Me._pgInsert.Text = "INSERIMENTO ARTICOLI"
        '
        '_gridUltimiArticoli
        '
        Me._gridUltimiArticoli.CaptionVisible = False
        Me._gridUltimiArticoli.DataMember = ""
        Me._gridUltimiArticoli.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me._gridUltimiArticoli.Location = New System.Drawing.Point(10, 43)
        Me._gridUltimiArticoli.Name = "_gridUltimiArticoli"
        Me._gridUltimiArticoli.ReadOnly = True
        Me._gridUltimiArticoli.Size = New System.Drawing.Size(711, 167)
        Me._gridUltimiArticoli.TabIndex = 57
        '
        '_txtInsertTotOrdine
        '
        Me._txtInsertTotOrdine.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtInsertTotOrdine.Location = New System.Drawing.Point(620, 11)
        Me._txtInsertTotOrdine.Name = "_txtInsertTotOrdine"
        Me._txtInsertTotOrdine.Size = New System.Drawing.Size(100, 20)
        Me._txtInsertTotOrdine.TabIndex = 22
        '
        '_lblIntertTotOrdine
        '
        Me._lblIntertTotOrdine.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblIntertTotOrdine.ForeColor = System.Drawing.Color.White
        Me._lblIntertTotOrdine.Location = New System.Drawing.Point(565, 13)
        Me._lblIntertTotOrdine.Name = "_lblIntertTotOrdine"
        Me._lblIntertTotOrdine.Size = New System.Drawing.Size(50, 20)
        Me._lblIntertTotOrdine.TabIndex = 21
        Me._lblIntertTotOrdine.Text = "Totale:"
        '
        '_gbInfoArt
        '
        Me._gbInfoArt.Controls.Add(Me._txtAgio)
        Me._gbInfoArt.Controls.Add(Me._lblAGIO)
        Me._gbInfoArt.Controls.Add(Me._txtPrzVendita)
        Me._gbInfoArt.Controls.Add(Me._chkInPromozione)
        Me._gbInfoArt.Controls.Add(Me._lblPreUniVendita)
        Me._gbInfoArt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._gbInfoArt.ForeColor = System.Drawing.Color.White
        Me._gbInfoArt.Location = New System.Drawing.Point(552, 320)
        Me._gbInfoArt.Name = "_gbInfoArt"
        Me._gbInfoArt.Size = New System.Drawing.Size(166, 98)
        Me._gbInfoArt.TabIndex = 50
        Me._gbInfoArt.TabStop = False
        Me._gbInfoArt.Text = "Info Articolo"
        '
        '_txtAgio
        '
        Me._txtAgio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtAgio.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtAgio.Location = New System.Drawing.Point(94, 34)
        Me._txtAgio.Name = "_txtAgio"
        Me._txtAgio.Size = New System.Drawing.Size(50, 20)
        Me._txtAgio.TabIndex = 54
        '
        '_lblAGIO
        '
        Me._lblAGIO.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblAGIO.ForeColor = System.Drawing.Color.White
        Me._lblAGIO.Location = New System.Drawing.Point(92, 17)
        Me._lblAGIO.Name = "_lblAGIO"
        Me._lblAGIO.Size = New System.Drawing.Size(41, 14)
        Me._lblAGIO.TabIndex = 52
        Me._lblAGIO.Text = "AGIO"
        '
        '_txtPrzVendita
        '
        Me._txtPrzVendita.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPrzVendita.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtPrzVendita.Location = New System.Drawing.Point(12, 34)
        Me._txtPrzVendita.Name = "_txtPrzVendita"
        Me._txtPrzVendita.Size = New System.Drawing.Size(50, 20)
        Me._txtPrzVendita.TabIndex = 53
        '
        '_chkInPromozione
        '
        Me._chkInPromozione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkInPromozione.ForeColor = System.Drawing.Color.White
        Me._chkInPromozione.Location = New System.Drawing.Point(12, 66)
        Me._chkInPromozione.Name = "_chkInPromozione"
        Me._chkInPromozione.Size = New System.Drawing.Size(100, 20)
        Me._chkInPromozione.TabIndex = 55
        Me._chkInPromozione.Text = "Promozione"
        '
        '_lblPreUniVendita
        '
        Me._lblPreUniVendita.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblPreUniVendita.ForeColor = System.Drawing.Color.White
        Me._lblPreUniVendita.Location = New System.Drawing.Point(10, 17)
        Me._lblPreUniVendita.Name = "_lblPreUniVendita"
        Me._lblPreUniVendita.Size = New System.Drawing.Size(75, 14)
        Me._lblPreUniVendita.TabIndex = 51
        Me._lblPreUniVendita.Text = "Prz Vendita"
        '
        '_gbInserimentoArt
        '
        Me._gbInserimentoArt.Controls.Add(Me._lstDenominazioneArticolo)
        Me._gbInserimentoArt.Controls.Add(Me._txtDenArticolo)
        Me._gbInserimentoArt.Controls.Add(Me._lblDenArticolo)
        Me._gbInserimentoArt.Controls.Add(Me._txtBarcodeArticolo)
        Me._gbInserimentoArt.Controls.Add(Me._lstClienti)
        Me._gbInserimentoArt.Controls.Add(Me._lstCodiceArtForn)
        Me._gbInserimentoArt.Controls.Add(Me._cmbClienti)
        Me._gbInserimentoArt.Controls.Add(Me._lblCliente)
        Me._gbInserimentoArt.Controls.Add(Me._cmbUnita)
        Me._gbInserimentoArt.Controls.Add(Me._lblUdm)
        Me._gbInserimentoArt.Controls.Add(Me._txtQta)
        Me._gbInserimentoArt.Controls.Add(Me._lblQta)
        Me._gbInserimentoArt.Controls.Add(Me._txtPrzTot)
        Me._gbInserimentoArt.Controls.Add(Me._lblPreTot)
        Me._gbInserimentoArt.Controls.Add(Me._txtPrzAcq)
        Me._gbInserimentoArt.Controls.Add(Me._lblPreUni)
        Me._gbInserimentoArt.Controls.Add(Me._lblCodiceBarre)
        Me._gbInserimentoArt.Controls.Add(Me._txtCodArtForn)
        Me._gbInserimentoArt.Controls.Add(Me._lblCodice)
        Me._gbInserimentoArt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._gbInserimentoArt.ForeColor = System.Drawing.Color.White
        Me._gbInserimentoArt.Location = New System.Drawing.Point(9, 321)
        Me._gbInserimentoArt.Name = "_gbInserimentoArt"
        Me._gbInserimentoArt.Size = New System.Drawing.Size(536, 154)
        Me._gbInserimentoArt.TabIndex = 24
        Me._gbInserimentoArt.TabStop = False
        Me._gbInserimentoArt.Text = "Articolo Diviso per Cliente Associato"
        '
        '_lstDenominazioneArticolo
        '
        Me._lstDenominazioneArticolo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lstDenominazioneArticolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lstDenominazioneArticolo.FormattingEnabled = True
        Me._lstDenominazioneArticolo.Location = New System.Drawing.Point(88, 56)
        Me._lstDenominazioneArticolo.Name = "_lstDenominazioneArticolo"
        Me._lstDenominazioneArticolo.Size = New System.Drawing.Size(280, 54)
        Me._lstDenominazioneArticolo.TabIndex = 60
        '
        '_txtDenArticolo
        '
        Me._txtDenArticolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtDenArticolo.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtDenArticolo.Location = New System.Drawing.Point(88, 37)
        Me._txtDenArticolo.MaxLength = 100
        Me._txtDenArticolo.Name = "_txtDenArticolo"
        Me._txtDenArticolo.Size = New System.Drawing.Size(280, 20)
        Me._txtDenArticolo.TabIndex = 28
        '
        '_lblDenArticolo
        '
        Me._lblDenArticolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDenArticolo.ForeColor = System.Drawing.Color.White
        Me._lblDenArticolo.Location = New System.Drawing.Point(88, 20)
        Me._lblDenArticolo.Name = "_lblDenArticolo"
        Me._lblDenArticolo.Size = New System.Drawing.Size(100, 20)
        Me._lblDenArticolo.TabIndex = 27
        Me._lblDenArticolo.Text = "Denominazione"
        '
        '_txtBarcodeArticolo
        '
        Me._txtBarcodeArticolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtBarcodeArticolo.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtBarcodeArticolo.Location = New System.Drawing.Point(376, 37)
        Me._txtBarcodeArticolo.MaxLength = 100
        Me._txtBarcodeArticolo.Name = "_txtBarcodeArticolo"
        Me._txtBarcodeArticolo.Size = New System.Drawing.Size(150, 20)
        Me._txtBarcodeArticolo.TabIndex = 30
        '
        '_lstClienti
        '
        Me._lstClienti.BackColor = System.Drawing.SystemColors.Window
        Me._lstClienti.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lstClienti.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lstClienti.FormattingEnabled = True
        Me._lstClienti.Location = New System.Drawing.Point(375, 114)
        Me._lstClienti.Name = "_lstClienti"
        Me._lstClienti.Size = New System.Drawing.Size(150, 28)
        Me._lstClienti.TabIndex = 61
        '
        '_lstCodiceArtForn
        '
        Me._lstCodiceArtForn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lstCodiceArtForn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lstCodiceArtForn.FormattingEnabled = True
        Me._lstCodiceArtForn.Location = New System.Drawing.Point(12, 56)
        Me._lstCodiceArtForn.Name = "_lstCodiceArtForn"
        Me._lstCodiceArtForn.Size = New System.Drawing.Size(70, 54)
        Me._lstCodiceArtForn.TabIndex = 59
        '
        '_cmbClienti
        '
        Me._cmbClienti.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmbClienti.FormattingEnabled = True
        Me._cmbClienti.Location = New System.Drawing.Point(375, 94)
        Me._cmbClienti.Name = "_cmbClienti"
        Me._cmbClienti.Size = New System.Drawing.Size(150, 21)
        Me._cmbClienti.TabIndex = 40
        '
        '_lblCliente
        '
        Me._lblCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCliente.ForeColor = System.Drawing.Color.White
        Me._lblCliente.Location = New System.Drawing.Point(372, 77)
        Me._lblCliente.Name = "_lblCliente"
        Me._lblCliente.Size = New System.Drawing.Size(100, 20)
        Me._lblCliente.TabIndex = 39
        Me._lblCliente.Text = "Cliente"
        '
        '_cmbUnita
        '
        Me._cmbUnita.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbUnita.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmbUnita.FormattingEnabled = True
        Me._cmbUnita.Location = New System.Drawing.Point(80, 94)
        Me._cmbUnita.Name = "_cmbUnita"
        Me._cmbUnita.Size = New System.Drawing.Size(50, 21)
        Me._cmbUnita.TabIndex = 34
        '
        '_lblUdm
        '
        Me._lblUdm.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblUdm.ForeColor = System.Drawing.Color.White
        Me._lblUdm.Location = New System.Drawing.Point(77, 77)
        Me._lblUdm.Name = "_lblUdm"
        Me._lblUdm.Size = New System.Drawing.Size(50, 20)
        Me._lblUdm.TabIndex = 33
        Me._lblUdm.Text = "Udm"
        '
        '_txtQta
        '
        Me._txtQta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtQta.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtQta.Location = New System.Drawing.Point(12, 94)
        Me._txtQta.MaxLength = 100
        Me._txtQta.Name = "_txtQta"
        Me._txtQta.Size = New System.Drawing.Size(50, 20)
        Me._txtQta.TabIndex = 32
        '
        '_lblQta
        '
        Me._lblQta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblQta.ForeColor = System.Drawing.Color.White
        Me._lblQta.Location = New System.Drawing.Point(8, 77)
        Me._lblQta.Name = "_lblQta"
        Me._lblQta.Size = New System.Drawing.Size(50, 20)
        Me._lblQta.TabIndex = 31
        Me._lblQta.Text = "Quantità"
        '
        '_txtPrzTot
        '
        Me._txtPrzTot.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPrzTot.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtPrzTot.Location = New System.Drawing.Point(253, 94)
        Me._txtPrzTot.MaxLength = 100
        Me._txtPrzTot.Name = "_txtPrzTot"
        Me._txtPrzTot.Size = New System.Drawing.Size(100, 20)
        Me._txtPrzTot.TabIndex = 38
        '
        '_lblPreTot
        '
        Me._lblPreTot.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblPreTot.ForeColor = System.Drawing.Color.White
        Me._lblPreTot.Location = New System.Drawing.Point(250, 77)
        Me._lblPreTot.Name = "_lblPreTot"
        Me._lblPreTot.Size = New System.Drawing.Size(100, 20)
        Me._lblPreTot.TabIndex = 37
        Me._lblPreTot.Text = "Prezzo Totale"
        '
        '_txtPrzAcq
        '
        Me._txtPrzAcq.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPrzAcq.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtPrzAcq.Location = New System.Drawing.Point(139, 94)
        Me._txtPrzAcq.MaxLength = 100
        Me._txtPrzAcq.Name = "_txtPrzAcq"
        Me._txtPrzAcq.Size = New System.Drawing.Size(100, 20)
        Me._txtPrzAcq.TabIndex = 36
        '
        '_lblPreUni
        '
        Me._lblPreUni.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblPreUni.ForeColor = System.Drawing.Color.White
        Me._lblPreUni.Location = New System.Drawing.Point(136, 77)
        Me._lblPreUni.Name = "_lblPreUni"
        Me._lblPreUni.Size = New System.Drawing.Size(100, 20)
        Me._lblPreUni.TabIndex = 35
        Me._lblPreUni.Text = "Prezzo Unitario"
        '
        '_lblCodiceBarre
        '
        Me._lblCodiceBarre.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCodiceBarre.ForeColor = System.Drawing.Color.White
        Me._lblCodiceBarre.Location = New System.Drawing.Point(374, 20)
        Me._lblCodiceBarre.Name = "_lblCodiceBarre"
        Me._lblCodiceBarre.Size = New System.Drawing.Size(100, 20)
        Me._lblCodiceBarre.TabIndex = 29
        Me._lblCodiceBarre.Text = "Codice a barre"
        '
        '_txtCodArtForn
        '
        Me._txtCodArtForn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtCodArtForn.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtCodArtForn.Location = New System.Drawing.Point(12, 37)
        Me._txtCodArtForn.MaxLength = 100
        Me._txtCodArtForn.Name = "_txtCodArtForn"
        Me._txtCodArtForn.Size = New System.Drawing.Size(70, 20)
        Me._txtCodArtForn.TabIndex = 26
        '
        '_lblCodice
        '
        Me._lblCodice.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCodice.ForeColor = System.Drawing.Color.White
        Me._lblCodice.Location = New System.Drawing.Point(10, 20)
        Me._lblCodice.Name = "_lblCodice"
        Me._lblCodice.Size = New System.Drawing.Size(100, 20)
        Me._lblCodice.TabIndex = 25
        Me._lblCodice.Text = "Codice "
        '
        '_cmbInsertOrdineSelezionato
        '
        Me._cmbInsertOrdineSelezionato.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbInsertOrdineSelezionato.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmbInsertOrdineSelezionato.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmbInsertOrdineSelezionato.FormattingEnabled = True
        Me._cmbInsertOrdineSelezionato.Location = New System.Drawing.Point(113, 10)
        Me._cmbInsertOrdineSelezionato.Name = "_cmbInsertOrdineSelezionato"
        Me._cmbInsertOrdineSelezionato.Size = New System.Drawing.Size(400, 21)
        Me._cmbInsertOrdineSelezionato.TabIndex = 20
        '
        '_gbGiacenzeArt
        '
        Me._gbGiacenzeArt.Controls.Add(Me._txtGiacPezziSingoli)
        Me._gbGiacenzeArt.Controls.Add(Me._txtGiacConfezioni)
        Me._gbGiacenzeArt.Controls.Add(Me._txtGiacInUdmRiord)
        Me._gbGiacenzeArt.Controls.Add(Me._txtUdmRiordino)
        Me._gbGiacenzeArt.Controls.Add(Me._lblGiacenze)
        Me._gbGiacenzeArt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._gbGiacenzeArt.ForeColor = System.Drawing.Color.White
        Me._gbGiacenzeArt.Location = New System.Drawing.Point(552, 216)
        Me._gbGiacenzeArt.Name = "_gbGiacenzeArt"
        Me._gbGiacenzeArt.Size = New System.Drawing.Size(168, 98)
        Me._gbGiacenzeArt.TabIndex = 44
        Me._gbGiacenzeArt.TabStop = False
        Me._gbGiacenzeArt.Text = "Visualizzazione Giacenze"
        '
        '_txtGiacPezziSingoli
        '
        Me._txtGiacPezziSingoli.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtGiacPezziSingoli.Location = New System.Drawing.Point(93, 34)
        Me._txtGiacPezziSingoli.Name = "_txtGiacPezziSingoli"
        Me._txtGiacPezziSingoli.Size = New System.Drawing.Size(50, 20)
        Me._txtGiacPezziSingoli.TabIndex = 47
        '
        '_txtGiacConfezioni
        '
        Me._txtGiacConfezioni.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtGiacConfezioni.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtGiacConfezioni.Location = New System.Drawing.Point(10, 34)
        Me._txtGiacConfezioni.Name = "_txtGiacConfezioni"
        Me._txtGiacConfezioni.Size = New System.Drawing.Size(50, 20)
        Me._txtGiacConfezioni.TabIndex = 46
        '
        '_txtGiacInUdmRiord
        '
        Me._txtGiacInUdmRiord.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtGiacInUdmRiord.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtGiacInUdmRiord.Location = New System.Drawing.Point(10, 66)
        Me._txtGiacInUdmRiord.Name = "_txtGiacInUdmRiord"
        Me._txtGiacInUdmRiord.Size = New System.Drawing.Size(50, 20)
        Me._txtGiacInUdmRiord.TabIndex = 48
        '
        '_txtUdmRiordino
        '
        Me._txtUdmRiordino.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtUdmRiordino.Location = New System.Drawing.Point(93, 66)
        Me._txtUdmRiordino.Name = "_txtUdmRiordino"
        Me._txtUdmRiordino.Size = New System.Drawing.Size(50, 20)
        Me._txtUdmRiordino.TabIndex = 49
        '
        '_lblGiacenze
        '
        Me._lblGiacenze.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblGiacenze.ForeColor = System.Drawing.Color.White
        Me._lblGiacenze.Location = New System.Drawing.Point(8, 17)
        Me._lblGiacenze.Name = "_lblGiacenze"
        Me._lblGiacenze.Size = New System.Drawing.Size(150, 20)
        Me._lblGiacenze.TabIndex = 45
        Me._lblGiacenze.Text = "Pezzi in Conf. +  Pezzi Singoli"
        '
        '_gbPrzFornAlternativo
        '
        Me._gbPrzFornAlternativo.Controls.Add(Me._gridFornitoreAlternativo)
        Me._gbPrzFornAlternativo.Controls.Add(Me._bnCreaOrdineAlternativo)
        Me._gbPrzFornAlternativo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._gbPrzFornAlternativo.ForeColor = System.Drawing.Color.White
        Me._gbPrzFornAlternativo.Location = New System.Drawing.Point(10, 216)
        Me._gbPrzFornAlternativo.Name = "_gbPrzFornAlternativo"
        Me._gbPrzFornAlternativo.Size = New System.Drawing.Size(535, 98)
        Me._gbPrzFornAlternativo.TabIndex = 41
        Me._gbPrzFornAlternativo.TabStop = False
        Me._gbPrzFornAlternativo.Text = "Prezzo Fornitori Alternativi"
        '
        '_gridFornitoreAlternativo
        '
        Me._gridFornitoreAlternativo.CaptionVisible = False
        Me._gridFornitoreAlternativo.DataMember = ""
        Me._gridFornitoreAlternativo.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me._gridFornitoreAlternativo.Location = New System.Drawing.Point(10, 17)
        Me._gridFornitoreAlternativo.Name = "_gridFornitoreAlternativo"
        Me._gridFornitoreAlternativo.ReadOnly = True
        Me._gridFornitoreAlternativo.Size = New System.Drawing.Size(397, 69)
        Me._gridFornitoreAlternativo.TabIndex = 44
        '
        '_bnCreaOrdineAlternativo
        '
        Me._bnCreaOrdineAlternativo.BackColor = System.Drawing.SystemColors.Window
        Me._bnCreaOrdineAlternativo.ForeColor = System.Drawing.SystemColors.ControlText
        Me._bnCreaOrdineAlternativo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnCreaOrdineAlternativo.Location = New System.Drawing.Point(417, 52)
        Me._bnCreaOrdineAlternativo.Name = "_bnCreaOrdineAlternativo"
        Me._bnCreaOrdineAlternativo.Size = New System.Drawing.Size(107, 34)
        Me._bnCreaOrdineAlternativo.TabIndex = 43
        Me._bnCreaOrdineAlternativo.Text = "Crea Ordine Alternativo"
        Me._bnCreaOrdineAlternativo.UseVisualStyleBackColor = False
        '
        '_gbTotQtaArt
        '
        Me._gbTotQtaArt.Controls.Add(Me._txtTotArticolo)
        Me._gbTotQtaArt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._gbTotQtaArt.ForeColor = System.Drawing.Color.Blue
        Me._gbTotQtaArt.Location = New System.Drawing.Point(551, 424)
        Me._gbTotQtaArt.Name = "_gbTotQtaArt"
        Me._gbTotQtaArt.Size = New System.Drawing.Size(167, 51)
        Me._gbTotQtaArt.TabIndex = 56
        Me._gbTotQtaArt.TabStop = False
        Me._gbTotQtaArt.Text = "TOTALE QTA RICHIESTA"
        '
        '_txtTotArticolo
        '
        Me._txtTotArticolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtTotArticolo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._txtTotArticolo.Location = New System.Drawing.Point(58, 19)
        Me._txtTotArticolo.Name = "_txtTotArticolo"
        Me._txtTotArticolo.Size = New System.Drawing.Size(50, 20)
        Me._txtTotArticolo.TabIndex = 57
        '
        '_lblInsertOrdine
        '
        Me._lblInsertOrdine.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblInsertOrdine.ForeColor = System.Drawing.Color.White
        Me._lblInsertOrdine.Location = New System.Drawing.Point(8, 14)
        Me._lblInsertOrdine.Name = "_lblInsertOrdine"
        Me._lblInsertOrdine.Size = New System.Drawing.Size(100, 20)
        Me._lblInsertOrdine.TabIndex = 19
        Me._lblInsertOrdine.Text = "Ordine Selezionato"
        '
        '_pgLista
        '
        Me._pgLista.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._pgLista.Controls.Add(Me._gridLista)
        Me._pgLista.Controls.Add(Me._txtListaTotOrdine)
        Me._pgLista.Controls.Add(Me._lblListaTotOrdine)
        Me._pgLista.Controls.Add(Me._cmbListaOrdineSelezionato)
        Me._pgLista.Controls.Add(Me._lblListaOrdineSel)
        Me._pgLista.Location = New System.Drawing.Point(4, 26)
        Me._pgLista.Name = "_pgLista"
        Me._pgLista.Padding = New System.Windows.Forms.Padding(3)
        Me._pgLista.Size = New System.Drawing.Size(731, 487)
        Me._pgLista.TabIndex = 1
        Me._pgLista.Text = "LISTA ARTICOLI INSERITI"
        '
        '_gridLista
        '
        Me._gridLista.CaptionVisible = False
        Me._gridLista.DataMember = ""
        Me._gridLista.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me._gridLista.Location = New System.Drawing.Point(10, 45)
        Me._gridLista.Name = "_gridLista"
        Me._gridLista.ReadOnly = True
        Me._gridLista.Size = New System.Drawing.Size(710, 423)
        Me._gridLista.TabIndex = 63
        '
        '_txtListaTotOrdine
        '
        Me._txtListaTotOrdine.Location = New System.Drawing.Point(620, 11)
        Me._txtListaTotOrdine.Name = "_txtListaTotOrdine"
        Me._txtListaTotOrdine.Size = New System.Drawing.Size(100, 20)
        Me._txtListaTotOrdine.TabIndex = 61
        '
        '_lblListaTotOrdine
        '
        Me._lblListaTotOrdine.ForeColor = System.Drawing.Color.White
        Me._lblListaTotOrdine.Location = New System.Drawing.Point(565, 13)
        Me._lblListaTotOrdine.Name = "_lblListaTotOrdine"
        Me._lblListaTotOrdine.Size = New System.Drawing.Size(50, 20)
        Me._lblListaTotOrdine.TabIndex = 60
        Me._lblListaTotOrdine.Text = "Totale:"
        '
        '_cmbListaOrdineSelezionato
        '
        Me._cmbListaOrdineSelezionato.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbListaOrdineSelezionato.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmbListaOrdineSelezionato.FormattingEnabled = True
        Me._cmbListaOrdineSelezionato.Location = New System.Drawing.Point(113, 10)
        Me._cmbListaOrdineSelezionato.Name = "_cmbListaOrdineSelezionato"
        Me._cmbListaOrdineSelezionato.Size = New System.Drawing.Size(400, 21)
        Me._cmbListaOrdineSelezionato.TabIndex = 59
        '
        '_lblListaOrdineSel
        '
        Me._lblListaOrdineSel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblListaOrdineSel.ForeColor = System.Drawing.Color.White
        Me._lblListaOrdineSel.Location = New System.Drawing.Point(8, 14)
        Me._lblListaOrdineSel.Name = "_lblListaOrdineSel"
        Me._lblListaOrdineSel.Size = New System.Drawing.Size(100, 20)
        Me._lblListaOrdineSel.TabIndex = 58
        Me._lblListaOrdineSel.Text = "Ordine Selezionato"
        '
        '_pgTotali
        '
        Me._pgTotali.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._pgTotali.Controls.Add(Me._txtTotaliTotOrdine)
        Me._pgTotali.Controls.Add(Me._lblTotaliTotOrdine)
        Me._pgTotali.Controls.Add(Me._cmbTotaliOrdineSelezionato)
        Me._pgTotali.Controls.Add(Me._lblTotaliOrdineSel)
        Me._pgTotali.Controls.Add(Me._gbTotaliDettaglio)
        Me._pgTotali.Controls.Add(Me._gbTotaliInfoOrdine)
        Me._pgTotali.Controls.Add(Me._gbTotaliStampe)
        Me._pgTotali.ForeColor = System.Drawing.Color.White
        Me._pgTotali.Location = New System.Drawing.Point(4, 26)
        Me._pgTotali.Name = "_pgTotali"
        Me._pgTotali.Size = New System.Drawing.Size(731, 487)
        Me._pgTotali.TabIndex = 2
        Me._pgTotali.Text = "TOTALI"
        '
        '_txtTotaliTotOrdine
        '
        Me._txtTotaliTotOrdine.ForeColor = System.Drawing.Color.Black
        Me._txtTotaliTotOrdine.Location = New System.Drawing.Point(620, 11)
        Me._txtTotaliTotOrdine.Name = "_txtTotaliTotOrdine"
        Me._txtTotaliTotOrdine.Size = New System.Drawing.Size(100, 20)
        Me._txtTotaliTotOrdine.TabIndex = 66
        '
        '_lblTotaliTotOrdine
        '
        Me._lblTotaliTotOrdine.ForeColor = System.Drawing.Color.White
        Me._lblTotaliTotOrdine.Location = New System.Drawing.Point(565, 13)
        Me._lblTotaliTotOrdine.Name = "_lblTotaliTotOrdine"
        Me._lblTotaliTotOrdine.Size = New System.Drawing.Size(50, 20)
        Me._lblTotaliTotOrdine.TabIndex = 65
        Me._lblTotaliTotOrdine.Text = "Totale:"
        '
        '_cmbTotaliOrdineSelezionato
        '
        Me._cmbTotaliOrdineSelezionato.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbTotaliOrdineSelezionato.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmbTotaliOrdineSelezionato.FormattingEnabled = True
        Me._cmbTotaliOrdineSelezionato.Location = New System.Drawing.Point(113, 10)
        Me._cmbTotaliOrdineSelezionato.Name = "_cmbTotaliOrdineSelezionato"
        Me._cmbTotaliOrdineSelezionato.Size = New System.Drawing.Size(400, 21)
        Me._cmbTotaliOrdineSelezionato.TabIndex = 64
        '
        '_lblTotaliOrdineSel
        '
        Me._lblTotaliOrdineSel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTotaliOrdineSel.ForeColor = System.Drawing.Color.White
        Me._lblTotaliOrdineSel.Location = New System.Drawing.Point(8, 14)
        Me._lblTotaliOrdineSel.Name = "_lblTotaliOrdineSel"
        Me._lblTotaliOrdineSel.Size = New System.Drawing.Size(100, 20)
        Me._lblTotaliOrdineSel.TabIndex = 63
        Me._lblTotaliOrdineSel.Text = "Ordine Selezionato"
        '
        '_gbTotaliDettaglio
        '
        Me._gbTotaliDettaglio.Controls.Add(Me._txtTotaleLordoOrdine)
        Me._gbTotaliDettaglio.Controls.Add(Me._txtTotaleVenti)
        Me._gbTotaliDettaglio.Controls.Add(Me._txtTotaleDieci)
        Me._gbTotaliDettaglio.Controls.Add(Me._txtTotaleQuattro)
        Me._gbTotaliDettaglio.Controls.Add(Me._txtTotaleEsente)
        Me._gbTotaliDettaglio.Controls.Add(Me._lblTotaliLordo)
        Me._gbTotaliDettaglio.Controls.Add(Me._lblTotaliTotaleEsente)
        Me._gbTotaliDettaglio.Controls.Add(Me._lblTotaliTotaleQuattro)
        Me._gbTotaliDettaglio.Controls.Add(Me._lblTotaliTotaleDieci)
        Me._gbTotaliDettaglio.Controls.Add(Me._lblTotaliTotaleVenti)
        Me._gbTotaliDettaglio.Controls.Add(Me._txtTotaleIva)
        Me._gbTotaliDettaglio.Controls.Add(Me._lblTotaliIva)
        Me._gbTotaliDettaglio.Controls.Add(Me._txtIvaVenti)
        Me._gbTotaliDettaglio.Controls.Add(Me._txtIvaDieci)
        Me._gbTotaliDettaglio.Controls.Add(Me._txtIvaQuattro)
        Me._gbTotaliDettaglio.Controls.Add(Me._txtIvaEsente)
        Me._gbTotaliDettaglio.Controls.Add(Me._lblTotaliIvaEsente)
        Me._gbTotaliDettaglio.Controls.Add(Me._lblTotaliIvaQuattro)
        Me._gbTotaliDettaglio.Controls.Add(Me._lblTotaliIvaDieci)
        Me._gbTotaliDettaglio.Controls.Add(Me._lblTotaliIvaVenti)
        Me._gbTotaliDettaglio.Controls.Add(Me._txtTotaleImponibile)
        Me._gbTotaliDettaglio.Controls.Add(Me._lblTotaliImponibile)
        Me._gbTotaliDettaglio.Controls.Add(Me._txtImponibileVenti)
        Me._gbTotaliDettaglio.Controls.Add(Me._txtImponibileDieci)
        Me._gbTotaliDettaglio.Controls.Add(Me._txtImponibileQuattro)
        Me._gbTotaliDettaglio.Controls.Add(Me._txtImponibileEsente)
        Me._gbTotaliDettaglio.Controls.Add(Me._lblTotaliImpEsente)
        Me._gbTotaliDettaglio.Controls.Add(Me._lblTotaliImpQuattro)
        Me._gbTotaliDettaglio.Controls.Add(Me._lblTotaliImpDieci)
        Me._gbTotaliDettaglio.Controls.Add(Me._lblTotaliImpVenti)
        Me._gbTotaliDettaglio.ForeColor = System.Drawing.Color.White
        Me._gbTotaliDettaglio.Location = New System.Drawing.Point(10, 42)
        Me._gbTotaliDettaglio.Name = "_gbTotaliDettaglio"
        Me._gbTotaliDettaglio.Size = New System.Drawing.Size(710, 234)
        Me._gbTotaliDettaglio.TabIndex = 67
        Me._gbTotaliDettaglio.TabStop = False
        Me._gbTotaliDettaglio.Text = "DETTAGLIO TOTALI "
        '
        '_txtTotaleLordoOrdine
        '
        Me._txtTotaleLordoOrdine.ForeColor = System.Drawing.Color.Black
        Me._txtTotaleLordoOrdine.Location = New System.Drawing.Point(571, 200)
        Me._txtTotaleLordoOrdine.Name = "_txtTotaleLordoOrdine"
        Me._txtTotaleLordoOrdine.Size = New System.Drawing.Size(100, 20)
        Me._txtTotaleLordoOrdine.TabIndex = 97
        '
        '_txtTotaleVenti
        '
        Me._txtTotaleVenti.ForeColor = System.Drawing.Color.Black
        Me._txtTotaleVenti.Location = New System.Drawing.Point(572, 125)
        Me._txtTotaleVenti.Name = "_txtTotaleVenti"
        Me._txtTotaleVenti.Size = New System.Drawing.Size(100, 20)
        Me._txtTotaleVenti.TabIndex = 91
        '
        '_txtTotaleDieci
        '
        Me._txtTotaleDieci.ForeColor = System.Drawing.Color.Black
        Me._txtTotaleDieci.Location = New System.Drawing.Point(572, 93)
        Me._txtTotaleDieci.Name = "_txtTotaleDieci"
        Me._txtTotaleDieci.Size = New System.Drawing.Size(100, 20)
        Me._txtTotaleDieci.TabIndex = 89
        '
        '_txtTotaleQuattro
        '
        Me._txtTotaleQuattro.ForeColor = System.Drawing.Color.Black
        Me._txtTotaleQuattro.Location = New System.Drawing.Point(572, 61)
        Me._txtTotaleQuattro.Name = "_txtTotaleQuattro"
        Me._txtTotaleQuattro.Size = New System.Drawing.Size(100, 20)
        Me._txtTotaleQuattro.TabIndex = 87
        '
        '_txtTotaleEsente
        '
        Me._txtTotaleEsente.ForeColor = System.Drawing.Color.Black
        Me._txtTotaleEsente.Location = New System.Drawing.Point(572, 29)
        Me._txtTotaleEsente.Name = "_txtTotaleEsente"
        Me._txtTotaleEsente.Size = New System.Drawing.Size(100, 20)
        Me._txtTotaleEsente.TabIndex = 85
        '
        '_lblTotaliLordo
        '
        Me._lblTotaliLordo.ForeColor = System.Drawing.Color.Blue
        Me._lblTotaliLordo.Location = New System.Drawing.Point(447, 201)
        Me._lblTotaliLordo.Name = "_lblTotaliLordo"
        Me._lblTotaliLordo.Size = New System.Drawing.Size(120, 20)
        Me._lblTotaliLordo.TabIndex = 96
        Me._lblTotaliLordo.Text = "TOTALE LORDO"
        '
        '_lblTotaliTotaleEsente
        '
        Me._lblTotaliTotaleEsente.ForeColor = System.Drawing.Color.White
        Me._lblTotaliTotaleEsente.Location = New System.Drawing.Point(446, 31)
        Me._lblTotaliTotaleEsente.Name = "_lblTotaliTotaleEsente"
        Me._lblTotaliTotaleEsente.Size = New System.Drawing.Size(120, 20)
        Me._lblTotaliTotaleEsente.TabIndex = 84
        Me._lblTotaliTotaleEsente.Text = "TOTALE IVA ESENTE"
        '
        '_lblTotaliTotaleQuattro
        '
        Me._lblTotaliTotaleQuattro.ForeColor = System.Drawing.Color.White
        Me._lblTotaliTotaleQuattro.Location = New System.Drawing.Point(446, 63)
        Me._lblTotaliTotaleQuattro.Name = "_lblTotaliTotaleQuattro"
        Me._lblTotaliTotaleQuattro.Size = New System.Drawing.Size(120, 20)
        Me._lblTotaliTotaleQuattro.TabIndex = 86
        Me._lblTotaliTotaleQuattro.Text = "TOTALE IVA 4 %"
        '
        '_lblTotaliTotaleDieci
        '
        Me._lblTotaliTotaleDieci.ForeColor = System.Drawing.Color.White
        Me._lblTotaliTotaleDieci.Location = New System.Drawing.Point(446, 95)
        Me._lblTotaliTotaleDieci.Name = "_lblTotaliTotaleDieci"
        Me._lblTotaliTotaleDieci.Size = New System.Drawing.Size(120, 20)
        Me._lblTotaliTotaleDieci.TabIndex = 88
        Me._lblTotaliTotaleDieci.Text = "TOTALE IVA 10 %"
        '
        '_lblTotaliTotaleVenti
        '
        Me._lblTotaliTotaleVenti.ForeColor = System.Drawing.Color.White
        Me._lblTotaliTotaleVenti.Location = New System.Drawing.Point(446, 127)
        Me._lblTotaliTotaleVenti.Name = "_lblTotaliTotaleVenti"
        Me._lblTotaliTotaleVenti.Size = New System.Drawing.Size(120, 20)
        Me._lblTotaliTotaleVenti.TabIndex = 90
        Me._lblTotaliTotaleVenti.Text = "TOTALE IVA 21%"
        '
        '_txtTotaleIva
        '
        Me._txtTotaleIva.ForeColor = System.Drawing.Color.Black
        Me._txtTotaleIva.Location = New System.Drawing.Point(347, 201)
        Me._txtTotaleIva.Name = "_txtTotaleIva"
        Me._txtTotaleIva.Size = New System.Drawing.Size(69, 20)
        Me._txtTotaleIva.TabIndex = 95
        '
        '_lblTotaliIva
        '
        Me._lblTotaliIva.ForeColor = System.Drawing.Color.Blue
        Me._lblTotaliIva.Location = New System.Drawing.Point(262, 202)
        Me._lblTotaliIva.Name = "_lblTotaliIva"
        Me._lblTotaliIva.Size = New System.Drawing.Size(79, 20)
        Me._lblTotaliIva.TabIndex = 94
        Me._lblTotaliIva.Text = "TOTALE IVA"
        '
        '_txtIvaVenti
        '
        Me._txtIvaVenti.ForeColor = System.Drawing.Color.Black
        Me._txtIvaVenti.Location = New System.Drawing.Point(348, 125)
        Me._txtIvaVenti.Name = "_txtIvaVenti"
        Me._txtIvaVenti.Size = New System.Drawing.Size(69, 20)
        Me._txtIvaVenti.TabIndex = 83
        '
        '_txtIvaDieci
        '
        Me._txtIvaDieci.ForeColor = System.Drawing.Color.Black
        Me._txtIvaDieci.Location = New System.Drawing.Point(348, 93)
        Me._txtIvaDieci.Name = "_txtIvaDieci"
        Me._txtIvaDieci.Size = New System.Drawing.Size(69, 20)
        Me._txtIvaDieci.TabIndex = 81
        '
        '_txtIvaQuattro
        '
        Me._txtIvaQuattro.ForeColor = System.Drawing.Color.Black
        Me._txtIvaQuattro.Location = New System.Drawing.Point(348, 61)
        Me._txtIvaQuattro.Name = "_txtIvaQuattro"
        Me._txtIvaQuattro.Size = New System.Drawing.Size(69, 20)
        Me._txtIvaQuattro.TabIndex = 79
        '
        '_txtIvaEsente
        '
        Me._txtIvaEsente.ForeColor = System.Drawing.Color.Black
        Me._txtIvaEsente.Location = New System.Drawing.Point(348, 29)
        Me._txtIvaEsente.Name = "_txtIvaEsente"
        Me._txtIvaEsente.Size = New System.Drawing.Size(69, 20)
        Me._txtIvaEsente.TabIndex = 77
        Me._txtIvaEsente.Visible = False
        '
        '_lblTotaliIvaEsente
        '
        Me._lblTotaliIvaEsente.ForeColor = System.Drawing.Color.White
        Me._lblTotaliIvaEsente.Location = New System.Drawing.Point(263, 31)
        Me._lblTotaliIvaEsente.Name = "_lblTotaliIvaEsente"
        Me._lblTotaliIvaEsente.Size = New System.Drawing.Size(79, 20)
        Me._lblTotaliIvaEsente.TabIndex = 76
        Me._lblTotaliIvaEsente.Text = "IVA ESENTE"
        Me._lblTotaliIvaEsente.Visible = False
        '
        '_lblTotaliIvaQuattro
        '
        Me._lblTotaliIvaQuattro.ForeColor = System.Drawing.Color.White
        Me._lblTotaliIvaQuattro.Location = New System.Drawing.Point(263, 63)
        Me._lblTotaliIvaQuattro.Name = "_lblTotaliIvaQuattro"
        Me._lblTotaliIvaQuattro.Size = New System.Drawing.Size(79, 20)
        Me._lblTotaliIvaQuattro.TabIndex = 78
        Me._lblTotaliIvaQuattro.Text = "IVA 4 %"
        '
        '_lblTotaliIvaDieci
        '
        Me._lblTotaliIvaDieci.ForeColor = System.Drawing.Color.White
        Me._lblTotaliIvaDieci.Location = New System.Drawing.Point(263, 95)
        Me._lblTotaliIvaDieci.Name = "_lblTotaliIvaDieci"
        Me._lblTotaliIvaDieci.Size = New System.Drawing.Size(79, 20)
        Me._lblTotaliIvaDieci.TabIndex = 80
        Me._lblTotaliIvaDieci.Text = "IVA 10 %"
        '
        '_lblTotaliIvaVenti
        '
        Me._lblTotaliIvaVenti.ForeColor = System.Drawing.Color.White
        Me._lblTotaliIvaVenti.Location = New System.Drawing.Point(263, 127)
        Me._lblTotaliIvaVenti.Name = "_lblTotaliIvaVenti"
        Me._lblTotaliIvaVenti.Size = New System.Drawing.Size(79, 20)
        Me._lblTotaliIvaVenti.TabIndex = 82
        Me._lblTotaliIvaVenti.Text = "IVA 21%"
        '
        '_txtTotaleImponibile
        '
        Me._txtTotaleImponibile.ForeColor = System.Drawing.Color.Black
        Me._txtTotaleImponibile.Location = New System.Drawing.Point(139, 202)
        Me._txtTotaleImponibile.Name = "_txtTotaleImponibile"
        Me._txtTotaleImponibile.Size = New System.Drawing.Size(100, 20)
        Me._txtTotaleImponibile.TabIndex = 93
        '
        '_lblTotaliImponibile
        '
        Me._lblTotaliImponibile.ForeColor = System.Drawing.Color.Blue
        Me._lblTotaliImponibile.Location = New System.Drawing.Point(7, 204)
        Me._lblTotaliImponibile.Name = "_lblTotaliImponibile"
        Me._lblTotaliImponibile.Size = New System.Drawing.Size(126, 20)
        Me._lblTotaliImponibile.TabIndex = 92
        Me._lblTotaliImponibile.Text = "TOTALE IMPONIBILE"
        '
        '_txtImponibileVenti
        '
        Me._txtImponibileVenti.ForeColor = System.Drawing.Color.Black
        Me._txtImponibileVenti.Location = New System.Drawing.Point(140, 125)
        Me._txtImponibileVenti.Name = "_txtImponibileVenti"
        Me._txtImponibileVenti.Size = New System.Drawing.Size(100, 20)
        Me._txtImponibileVenti.TabIndex = 75
        '
        '_txtImponibileDieci
        '
        Me._txtImponibileDieci.ForeColor = System.Drawing.Color.Black
        Me._txtImponibileDieci.Location = New System.Drawing.Point(140, 93)
        Me._txtImponibileDieci.Name = "_txtImponibileDieci"
        Me._txtImponibileDieci.Size = New System.Drawing.Size(100, 20)
        Me._txtImponibileDieci.TabIndex = 73
        '
        '_txtImponibileQuattro
        '
        Me._txtImponibileQuattro.ForeColor = System.Drawing.Color.Black
        Me._txtImponibileQuattro.Location = New System.Drawing.Point(140, 61)
        Me._txtImponibileQuattro.Name = "_txtImponibileQuattro"
        Me._txtImponibileQuattro.Size = New System.Drawing.Size(100, 20)
        Me._txtImponibileQuattro.TabIndex = 71
        '
        '_txtImponibileEsente
        '
        Me._txtImponibileEsente.ForeColor = System.Drawing.Color.Black
        Me._txtImponibileEsente.Location = New System.Drawing.Point(140, 29)
        Me._txtImponibileEsente.Name = "_txtImponibileEsente"
        Me._txtImponibileEsente.Size = New System.Drawing.Size(100, 20)
        Me._txtImponibileEsente.TabIndex = 69
        '
        '_lblTotaliImpEsente
        '
        Me._lblTotaliImpEsente.ForeColor = System.Drawing.Color.White
        Me._lblTotaliImpEsente.Location = New System.Drawing.Point(8, 31)
        Me._lblTotaliImpEsente.Name = "_lblTotaliImpEsente"
        Me._lblTotaliImpEsente.Size = New System.Drawing.Size(126, 20)
        Me._lblTotaliImpEsente.TabIndex = 68
        Me._lblTotaliImpEsente.Text = "IMPONIBILE ESENTE"
        '
        '_lblTotaliImpQuattro
        '
        Me._lblTotaliImpQuattro.ForeColor = System.Drawing.Color.White
        Me._lblTotaliImpQuattro.Location = New System.Drawing.Point(8, 63)
        Me._lblTotaliImpQuattro.Name = "_lblTotaliImpQuattro"
        Me._lblTotaliImpQuattro.Size = New System.Drawing.Size(126, 20)
        Me._lblTotaliImpQuattro.TabIndex = 70
        Me._lblTotaliImpQuattro.Text = "IMPONIBILE IVA 4 %"
        '
        '_lblTotaliImpDieci
        '
        Me._lblTotaliImpDieci.ForeColor = System.Drawing.Color.White
        Me._lblTotaliImpDieci.Location = New System.Drawing.Point(8, 95)
        Me._lblTotaliImpDieci.Name = "_lblTotaliImpDieci"
        Me._lblTotaliImpDieci.Size = New System.Drawing.Size(126, 20)
        Me._lblTotaliImpDieci.TabIndex = 72
        Me._lblTotaliImpDieci.Text = "IMPONIBILE IVA 10 %"
        '
        '_lblTotaliImpVenti
        '
        Me._lblTotaliImpVenti.ForeColor = System.Drawing.Color.White
        Me._lblTotaliImpVenti.Location = New System.Drawing.Point(8, 127)
        Me._lblTotaliImpVenti.Name = "_lblTotaliImpVenti"
        Me._lblTotaliImpVenti.Size = New System.Drawing.Size(126, 20)
        Me._lblTotaliImpVenti.TabIndex = 74
        Me._lblTotaliImpVenti.Text = "IMPONIBILE IVA 21%"
        '
        '_gbTotaliInfoOrdine
        '
        Me._gbTotaliInfoOrdine.Controls.Add(Me._lblTotaliLordoPrzVen)
        Me._gbTotaliInfoOrdine.Controls.Add(Me._txtTotPrezzoVendite)
        Me._gbTotaliInfoOrdine.Controls.Add(Me._lblTotaliNumArticoli)
        Me._gbTotaliInfoOrdine.Controls.Add(Me._txtTotArticoliOrdine)
        Me._gbTotaliInfoOrdine.Controls.Add(Me._txtTipoPagamentoOrdine)
        Me._gbTotaliInfoOrdine.Controls.Add(Me._lblTotaliPagamento)
        Me._gbTotaliInfoOrdine.ForeColor = System.Drawing.Color.White
        Me._gbTotaliInfoOrdine.Location = New System.Drawing.Point(10, 282)
        Me._gbTotaliInfoOrdine.Name = "_gbTotaliInfoOrdine"
        Me._gbTotaliInfoOrdine.Size = New System.Drawing.Size(710, 79)
        Me._gbTotaliInfoOrdine.TabIndex = 98
        Me._gbTotaliInfoOrdine.TabStop = False
        Me._gbTotaliInfoOrdine.Text = "INFO ORDINE"
        '
        '_lblTotaliLordoPrzVen
        '
        Me._lblTotaliLordoPrzVen.ForeColor = System.Drawing.Color.Blue
        Me._lblTotaliLordoPrzVen.Location = New System.Drawing.Point(421, 48)
        Me._lblTotaliLordoPrzVen.Name = "_lblTotaliLordoPrzVen"
        Me._lblTotaliLordoPrzVen.Size = New System.Drawing.Size(145, 20)
        Me._lblTotaliLordoPrzVen.TabIndex = 104
        Me._lblTotaliLordoPrzVen.Text = "TOTALE LORDO  VENDITE"
        '
        '_txtTotPrezzoVendite
        '
        Me._txtTotPrezzoVendite.Location = New System.Drawing.Point(572, 45)
        Me._txtTotPrezzoVendite.Name = "_txtTotPrezzoVendite"
        Me._txtTotPrezzoVendite.Size = New System.Drawing.Size(100, 20)
        Me._txtTotPrezzoVendite.TabIndex = 103
        '
        '_lblTotaliNumArticoli
        '
        Me._lblTotaliNumArticoli.ForeColor = System.Drawing.Color.White
        Me._lblTotaliNumArticoli.Location = New System.Drawing.Point(12, 50)
        Me._lblTotaliNumArticoli.Name = "_lblTotaliNumArticoli"
        Me._lblTotaliNumArticoli.Size = New System.Drawing.Size(129, 17)
        Me._lblTotaliNumArticoli.TabIndex = 101
        Me._lblTotaliNumArticoli.Text = "Num. Articoli ordinati"
        '
        '_txtTotArticoliOrdine
        '
        Me._txtTotArticoliOrdine.ForeColor = System.Drawing.Color.Black
        Me._txtTotArticoliOrdine.Location = New System.Drawing.Point(146, 47)
        Me._txtTotArticoliOrdine.Name = "_txtTotArticoliOrdine"
        Me._txtTotArticoliOrdine.Size = New System.Drawing.Size(50, 20)
        Me._txtTotArticoliOrdine.TabIndex = 102
        '
        '_txtTipoPagamentoOrdine
        '
        Me._txtTipoPagamentoOrdine.ForeColor = System.Drawing.Color.Black
        Me._txtTipoPagamentoOrdine.Location = New System.Drawing.Point(146, 15)
        Me._txtTipoPagamentoOrdine.Name = "_txtTipoPagamentoOrdine"
        Me._txtTipoPagamentoOrdine.Size = New System.Drawing.Size(200, 20)
        Me._txtTipoPagamentoOrdine.TabIndex = 10
        '
        '_lblTotaliPagamento
        '
        Me._lblTotaliPagamento.ForeColor = System.Drawing.Color.White
        Me._lblTotaliPagamento.Location = New System.Drawing.Point(10, 17)
        Me._lblTotaliPagamento.Name = "_lblTotaliPagamento"
        Me._lblTotaliPagamento.Size = New System.Drawing.Size(120, 20)
        Me._lblTotaliPagamento.TabIndex = 99
        Me._lblTotaliPagamento.Text = "Tipologia Pagamento"
        '
        '_gbTotaliStampe
        '
        Me._gbTotaliStampe.Controls.Add(Me._bnU88Pat)
        Me._gbTotaliStampe.Controls.Add(Me._bn_valori_bollati)
        Me._gbTotaliStampe.Controls.Add(Me._chk_urgente)
        Me._gbTotaliStampe.Controls.Add(Me._lbl_n_conf)
        Me._gbTotaliStampe.Controls.Add(Me._txt_tot_conf)
        Me._gbTotaliStampe.Controls.Add(Me._bnStampaReportTabacchi)
        Me._gbTotaliStampe.Controls.Add(Me._bnU88DataFax)
        Me._gbTotaliStampe.Controls.Add(Me._bnStampaReport)
        Me._gbTotaliStampe.ForeColor = System.Drawing.Color.White
        Me._gbTotaliStampe.Location = New System.Drawing.Point(10, 367)
        Me._gbTotaliStampe.Name = "_gbTotaliStampe"
        Me._gbTotaliStampe.Size = New System.Drawing.Size(710, 108)
        Me._gbTotaliStampe.TabIndex = 103
        Me._gbTotaliStampe.TabStop = False
        Me._gbTotaliStampe.Text = "Tipi Stampe"
        '
        '_bnU88Pat
        '
        Me._bnU88Pat.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnU88Pat.ForeColor = System.Drawing.Color.White
        Me._bnU88Pat.Location = New System.Drawing.Point(223, 62)
        Me._bnU88Pat.Name = "_bnU88Pat"
        Me._bnU88Pat.Size = New System.Drawing.Size(148, 38)
        Me._bnU88Pat.TabIndex = 109
        Me._bnU88Pat.Text = "Richiesta Tabacchi da Patentino"
        Me._bnU88Pat.UseVisualStyleBackColor = False
        '
        '_bn_valori_bollati
        '
        Me._bn_valori_bollati.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_valori_bollati.ForeColor = System.Drawing.Color.White
        Me._bn_valori_bollati.Location = New System.Drawing.Point(117, 62)
        Me._bn_valori_bollati.Name = "_bn_valori_bollati"
        Me._bn_valori_bollati.Size = New System.Drawing.Size(100, 38)
        Me._bn_valori_bollati.TabIndex = 108
        Me._bn_valori_bollati.Text = "Prenotazione Valori Bollati"
        Me._bn_valori_bollati.UseVisualStyleBackColor = False
        '
        '_chk_urgente
        '
        Me._chk_urgente.AutoSize = True
        Me._chk_urgente.Location = New System.Drawing.Point(223, 33)
        Me._chk_urgente.Name = "_chk_urgente"
        Me._chk_urgente.Size = New System.Drawing.Size(84, 17)
        Me._chk_urgente.TabIndex = 107
        Me._chk_urgente.Text = "Fax Urgente"
        Me._chk_urgente.UseVisualStyleBackColor = True
        '
        '_lbl_n_conf
        '
        Me._lbl_n_conf.ForeColor = System.Drawing.Color.White
        Me._lbl_n_conf.Location = New System.Drawing.Point(471, 44)
        Me._lbl_n_conf.Name = "_lbl_n_conf"
        Me._lbl_n_conf.Size = New System.Drawing.Size(93, 17)
        Me._lbl_n_conf.TabIndex = 106
        Me._lbl_n_conf.Text = "Num.  Confezioni"
        '
        '_txt_tot_conf
        '
        Me._txt_tot_conf.Location = New System.Drawing.Point(572, 41)
        Me._txt_tot_conf.Name = "_txt_tot_conf"
        Me._txt_tot_conf.Size = New System.Drawing.Size(99, 20)
        Me._txt_tot_conf.TabIndex = 105
        '
        '_bnStampaReportTabacchi
        '
        Me._bnStampaReportTabacchi.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnStampaReportTabacchi.ForeColor = System.Drawing.Color.White
        Me._bnStampaReportTabacchi.Location = New System.Drawing.Point(15, 61)
        Me._bnStampaReportTabacchi.Name = "_bnStampaReportTabacchi"
        Me._bnStampaReportTabacchi.Size = New System.Drawing.Size(100, 39)
        Me._bnStampaReportTabacchi.TabIndex = 75
        Me._bnStampaReportTabacchi.Text = "Report TABACCHI"
        Me._bnStampaReportTabacchi.UseVisualStyleBackColor = False
        '
        '_bnU88DataFax
        '
        Me._bnU88DataFax.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnU88DataFax.ForeColor = System.Drawing.Color.White
        Me._bnU88DataFax.Location = New System.Drawing.Point(117, 21)
        Me._bnU88DataFax.Name = "_bnU88DataFax"
        Me._bnU88DataFax.Size = New System.Drawing.Size(100, 39)
        Me._bnU88DataFax.TabIndex = 74
        Me._bnU88DataFax.Text = "U88 Data Fax"
        Me._bnU88DataFax.UseVisualStyleBackColor = False
        '
        '_bnStampaReport
        '
        Me._bnStampaReport.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnStampaReport.ForeColor = System.Drawing.Color.White
        Me._bnStampaReport.Location = New System.Drawing.Point(15, 21)
        Me._bnStampaReport.Name = "_bnStampaReport"
        Me._bnStampaReport.Size = New System.Drawing.Size(100, 39)
        Me._bnStampaReport.TabIndex = 73
        Me._bnStampaReport.Text = "Stampa Report"
        Me._bnStampaReport.UseVisualStyleBackColor = False
        '
        'OrdiniCompilazione
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Controls.Add(Me._tabCompilazione)
        Me.Name = "OrdiniCompilazione"
        Me.Size = New System.Drawing.Size(747, 525)
        Me._tabCompilazione.ResumeLayout(False)
        Me._pgIntestazione.ResumeLayout(False)
        CType(Me._gridIntestazioni, System.ComponentModel.ISupportInitialize).EndInit()
        Me._grbTempistica.ResumeLayout(False)
        Me._gbEmittente.ResumeLayout(False)
        Me._gbInfoFornitori.ResumeLayout(False)
        Me._gbIntestazioneOrdini.ResumeLayout(False)
        Me._gbIntestazioneOrdini.PerformLayout()
        Me._pgInsert.ResumeLayout(False)
        Me._pgInsert.PerformLayout()
        CType(Me._gridUltimiArticoli, System.ComponentModel.ISupportInitialize).EndInit()
        Me._gbInfoArt.ResumeLayout(False)
        Me._gbInfoArt.PerformLayout()
        Me._gbInserimentoArt.ResumeLayout(False)
        Me._gbInserimentoArt.PerformLayout()
        Me._gbGiacenzeArt.ResumeLayout(False)
        Me._gbGiacenzeArt.PerformLayout()
        Me._gbPrzFornAlternativo.ResumeLayout(False)
        CType(Me._gridFornitoreAlternativo, System.ComponentModel.ISupportInitialize).EndInit()
        Me._gbTotQtaArt.ResumeLayout(False)
        Me._gbTotQtaArt.PerformLayout()
        Me._pgLista.ResumeLayout(False)
        Me._pgLista.PerformLayout()
        CType(Me._gridLista, System.ComponentModel.ISupportInitialize).EndInit()
        Me._pgTotali.ResumeLayout(False)
        Me._pgTotali.PerformLayout()
        Me._gbTotaliDettaglio.ResumeLayout(False)
        Me._gbTotaliDettaglio.PerformLayout()
        Me._gbTotaliInfoOrdine.ResumeLayout(False)
        Me._gbTotaliInfoOrdine.PerformLayout()
        Me._gbTotaliStampe.ResumeLayout(False)
        Me._gbTotaliStampe.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
